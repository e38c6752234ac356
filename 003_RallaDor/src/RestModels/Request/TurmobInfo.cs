/*
 * Request body pairing a TransactionHandle with a TurmobInput that holds the Tckn and Vkn strings.
 * IpAddress and PortNumber are [JsonIgnore] and never reach the JSON.
 */
using Newtonsoft.Json;
using RallaDor.RestModels.Request.SubModels;

namespace RallaDor.RestModels.Request
{
    public class TurmobInfo
    {
        [JsonIgnore]
        public string IpAddress { get; set; }

        [JsonIgnore]
        public string PortNumber { get; set; }

        public TransactionHandle TransactionHandle { get; set; }

        public TurmobInput TurmobInput { get; set; }
    }

    public class TurmobInput
    {
        public string Tckn { get; set; }
        public string Vkn { get; set; }
    }
}
