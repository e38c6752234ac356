/*
 * Tax rate with its total tax amount and total amount.
 */
namespace RallaDor.Models.CloudModels.Response
{
    public class CheckLinkResponsePropertyTax
    {
        public double TaxRate { get; set; }
        public double TotalTaxAmount { get; set; }
        public double TotalAmount { get; set; }
    }
}
