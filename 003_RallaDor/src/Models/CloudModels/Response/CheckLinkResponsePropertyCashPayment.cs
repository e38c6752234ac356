/*
 * Cash details of one payment, linked by PaymentId and SaleId, with given and change amounts as
 * double.
 */
namespace RallaDor.Models.CloudModels.Response
{
    public class CheckLinkResponsePropertyCashPayment
    {
        public int Id { get; set; }
        public int PaymentId { get; set; }
        public int SaleId { get; set; }
        public double GivenAmount { get; set; }
        public double ChangeAmount { get; set; }
    }
}
