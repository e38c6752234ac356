/*
 * One line of a sale request: name, unit and tax group codes, double quantity and amounts, and an
 * optional PriceEffect for this line alone, separate from the sale-level PriceEffect on Sale.
 */
namespace RallaDor.RestModels.Request.SubModels
{
    public class AddedSaleItems
    {
        public string Name { get; set; }

        public bool IsGeneric { get; set; }

        public string UnitCode { get; set; }

        public string TaxGroupCode { get; set; }

        public double ItemQuantity { get; set; }

        public double UnitPriceAmount { get; set; }

        public double GrossPriceAmount { get; set; }

        public double TotalPriceAmount { get; set; }

        public string ReservedText { get; set; }
        public PriceEffect PriceEffect { get; set; }
    }
}
