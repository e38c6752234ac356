/*
 * Request body with the same top-level fields as PaymentLinkRequest, but its nested Request.Sale
 * carries only a SaleNumber. AccessToken is marked JsonIgnore, so Newtonsoft omits it from the
 * JSON, while every other field serializes under its property name.
 */
using Newtonsoft.Json;

namespace RallaDor.CloudModels.Request
{
    public class PaymentLinkIptalRequest
    {
        [JsonIgnore]
        public string AccessToken { get; set; }
        public string LinkType { get; set; }
        public string PaymentLinkReference { get; set; }
        public decimal PaymentAmount { get; set; }
        public string CurrencyCode { get; set; }
        public string RequestedMethod { get; set; }
        public string DisplayLayout { get; set; }
        public string ApplicationName { get; set; }
        public PaymentLinkIptalRequestRequest Request { get; set; }
    }

    /// <summary>
    /// The two wrapper classes give the JSON its nested Request then Sale shape.
    /// </summary>
    public class PaymentLinkIptalRequestRequest
    {
        public PaymentLinkIptalRequestSale Sale { get; set; }
    }

    public class PaymentLinkIptalRequestSale
    {
        public string SaleNumber { get; set; }
    }
}
