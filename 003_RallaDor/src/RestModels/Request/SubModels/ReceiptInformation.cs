/*
 * Receipt options whose initializers start a new instance with only PrintMerchantReceipt true and
 * ReceiptWidth set to "58mm"; the other three flags start false.
 */
namespace RallaDor.RestModels.Request.SubModels
{
    public class ReceiptInformation
    {
        public bool ReceiptImageEnabled { get; set; } = false;

        public string ReceiptWidth { get; set; } = "58mm";

        public bool PrintCustomerReceipt { get; set; } = false;

        public bool PrintMerchantReceipt { get; set; } = true;

        public bool EnableExchangeRateField { get; set; } = false;
    }
}
