/*
 * One payment split: an int Mediator id and a double Amount.
 */
namespace RallaDor.RestModels.Request.SubModels
{
    public class PaymentInformations
    {
        public int Mediator { get; set; }

        public double Amount { get; set; }
    }
}
