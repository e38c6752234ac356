/*
 * Request bodies for the device's HTTP endpoints, one class per operation. Each operation class
 * pairs a TransactionHandle with an optional operation payload. It also carries IpAddress and
 * PortNumber, which the service uses only to build the base URL. Those two are marked JsonIgnore,
 * so they never appear in the posted JSON. The payload classes hold only the fields each shown
 * operation sends, such as a bare order number.
 */
using Newtonsoft.Json;
using RallaDor.RestModels.Request.SubModels;

namespace RallaDor.RestModels
{
    public class CancelSale
    {
        [JsonIgnore]
        public string IpAddress { get; set; }

        [JsonIgnore]
        public string PortNumber { get; set; }

        public TransactionHandle TransactionHandle { get; set; }
        /// <summary>
        /// Serialized under the Sale key, so the cancel body holds the handle plus an object whose
        /// only field is OrderNo.
        /// </summary>
        public CancelSales Sale { get; set; }
    }

    public class CancelSales
    {
        public string OrderNo { get; set; }
    }

    public class CompletedSale
    {
        [JsonIgnore]
        public string IpAddress { get; set; }

        [JsonIgnore]
        public string PortNumber { get; set; }

        public TransactionHandle TransactionHandle { get; set; }
        public CompletedSaleModel Sale { get; set; }
    }

    public class CompletedSaleModel
    {
        public string OrderNo { get; set; }
    }

    /// <summary>
    /// The sale payload sits under the same Sale key as in the cancel and completed-sale bodies,
    /// but its type is the full sale model rather than an order-number holder.
    /// </summary>
    public class CompleteSale
    {
        [JsonIgnore]
        public string IpAddress { get; set; }

        [JsonIgnore]
        public string PortNumber { get; set; }

        public TransactionHandle TransactionHandle { get; set; }
        public Request.SubModels.Sale Sale { get; set; }
    }

    public class GetDeviceInfo
    {
        [JsonIgnore]
        public string IpAddress { get; set; }

        [JsonIgnore]
        public string PortNumber { get; set; }

        public TransactionHandle TransactionHandle { get; set; }
        public Request.SubModels.DeviceInfo DeviceInfo { get; set; }
    }

    public class GetReturnableSale
    {
        [JsonIgnore]
        public string IpAddress { get; set; }

        [JsonIgnore]
        public string PortNumber { get; set; }

        public TransactionHandle TransactionHandle { get; set; }
        public GetReturnableSaleModel Sale { get; set; }
    }

    public class Login
    {
        [JsonIgnore]
        public string IpAddress { get; set; }

        [JsonIgnore]
        public string PortNumber { get; set; }

        /// <summary>
        /// Declared before the handle, so Newtonsoft writes LoginInfo first and TransactionHandle
        /// second in the body.
        /// </summary>
        public LoginInfo LoginInfo { get; set; }
        public TransactionHandle TransactionHandle { get; set; }
    }

    public class LoginInfo
    {
        public string UserName { get; set; }
        public string Password { get; set; }
        /// <summary>
        /// Sent as the string "False", not a JSON boolean, unless the caller sets another value.
        /// </summary>
        public string EnabledOTPVerification { get; set; } = "False";
    }

    /// <summary>
    /// Pairing has no payload object; the body carries only the transaction handle.
    /// </summary>
    public class Pairing
    {
        [JsonIgnore]
        public string IpAddress { get; set; }

        [JsonIgnore]
        public string PortNumber { get; set; }

        public TransactionHandle TransactionHandle { get; set; }
    }

    public class PartialReturn
    {
        [JsonIgnore]
        public string IpAddress { get; set; }

        [JsonIgnore]
        public string PortNumber { get; set; }

        public TransactionHandle TransactionHandle { get; set; }
        public ReturnSale Sale { get; set; }
    }

    public class PerformEODs
    {
        [JsonIgnore]
        public string IpAddress { get; set; }

        [JsonIgnore]
        public string PortNumber { get; set; }

        public TransactionHandle TransactionHandle { get; set; }
        public PerformEodSale PerformEOD { get; set; }
    }

    public class PerformEodSale
    {
        public PerformEodSaleAdditionalInfo AdditionalInfo { get; set; }
    }

    public class PerformEodSaleAdditionalInfo
    {
        /// <summary>
        /// These defaults go into every end-of-day request the caller does not override: a 58mm
        /// width and 4 for each unmask length, while the bool flags start as false.
        /// </summary>
        public string receiptWidth { get; set; } = "58mm";
        public bool print { get; set; }
        public bool receiptImage { get; set; }
        public int headUnmaskLength { get; set; } = 4;
        public int tailUnmaskLength { get; set; } = 4;
        public bool useSummary { get; set; }
    }

}
