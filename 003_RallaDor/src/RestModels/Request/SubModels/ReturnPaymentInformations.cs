/*
 * One payment entry of a ReturnSale: mediator, related payment id, a double amount and an IsVoid
 * flag.
 */
namespace RallaDor.RestModels.Request.SubModels
{
    public class ReturnPaymentInformations
    {
        public int Mediator { get; set; }

        public int RelatedPaymentId { get; set; }

        public double Amount { get; set; }

        public bool IsVoid { get; set; }
    }
}
