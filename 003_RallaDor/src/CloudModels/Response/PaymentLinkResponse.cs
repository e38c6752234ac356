/*
 * Envelope of a PaymentLinkData record with Success and Message.
 */
namespace RallaDor.CloudModels.Response
{
    public class PaymentLinkResponse
    {
        public PaymentLinkData Data { get; set; }
        public bool Success { get; set; }
        public string Message { get; set; }
    }
}
