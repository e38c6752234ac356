/*
 * Envelope of Data, Success and Message, shaped like PaymentLinkResponse but holding
 * CheckLinkResponseData.
 */
namespace RallaDor.CloudModels.Response
{
    public class CheckLinkResponse
    {
        public CheckLinkResponseData Data { get; set; }
        public bool Success { get; set; }
        public string Message { get; set; }
    }
}
