/*
 * One line of a ReturnSale: an int RelatedSaleItemId with double quantity, unit price and return
 * amount.
 */
namespace RallaDor.RestModels.Request.SubModels
{
    public class ReturnAddedSaleItems
    {
        public int RelatedSaleItemId { get; set; }

        public double ItemQuantity { get; set; }

        public double UnitPriceAmount { get; set; }

        public double ReturnAmount { get; set; }
    }
}
