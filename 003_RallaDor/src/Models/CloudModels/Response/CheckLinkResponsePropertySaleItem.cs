/*
 * One sale line as returned: quantity, unit, gross and total prices, VAT amount and rate, tax
 * group id and converted total, all numbers as double. Unlike the request's sale item, it carries
 * UnitName and TaxGroupId in place of UnitCode and TaxGroupCode.
 */
namespace RallaDor.Models.CloudModels.Response
{
    public class CheckLinkResponsePropertySaleItem
    {
        public int Id { get; set; }
        public int StatusId { get; set; }
        public string Name { get; set; }
        public double ItemQuantity { get; set; }
        public double UnitPriceAmount { get; set; }
        public double GrossPriceAmount { get; set; }
        public double TotalPriceAmount { get; set; }
        public double VATAmount { get; set; }
        public double VATRate { get; set; }
        public string UnitName { get; set; }
        public string ReservedText { get; set; }
        public int TaxGroupId { get; set; }
        public bool IsGeneric { get; set; }
        public double ConvertedTotal { get; set; }
    }
}
