/*
 * Names a payment link by id and reference; JsonIgnore keeps AccessToken out of the Newtonsoft
 * JSON.
 */
using Newtonsoft.Json;

namespace RallaDor.CloudModels.Request
{
    public class CheckLinkRequest
    {
        [JsonIgnore]
        public string AccessToken { get; set; }
        public long PaymentLinkId { get; set; }
        public string PaymentLinkReference { get; set; }
    }
}
