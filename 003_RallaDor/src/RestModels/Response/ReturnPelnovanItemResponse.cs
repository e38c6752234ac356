/*
 * Holds only a double ItemQuantity and a ReservedText string.
 */
namespace RallaDor.RestModels.Response
{
    public class ReturnPelnovanItemResponse
    {
        public double ItemQuantity { get; set; }
        public string ReservedText { get; set; }
    }
}
