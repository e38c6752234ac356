/*
 * One price effect on a sale, linked by SaleId, with type id, amount, rate and converted amount,
 * all double.
 */
namespace RallaDor.Models.CloudModels.Response
{
    public class CheckLinkResponsePropertyPriceEffect
    {
        public int Id { get; set; }
        public int SaleId { get; set; }
        public int StatusId { get; set; }
        public int PriceEffectTypeId { get; set; }
        public double PriceEffectAmount { get; set; }
        public double PriceEffectRate { get; set; }
        public double ConvertedEffectAmount { get; set; }
    }
}
