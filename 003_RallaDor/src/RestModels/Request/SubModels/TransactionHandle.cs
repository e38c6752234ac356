/*
 * Carried in requests and replies. Seven properties are [JsonIgnore], so Json.NET writes and reads
 * only SerialNumber, Fingerprint, TransactionSequence and TransactionDate; address, credentials,
 * tokens and the offline flag stay in memory.
 */
using Newtonsoft.Json;
using System;

namespace RallaDor.RestModels.Request.SubModels
{
    public class TransactionHandle
    {
        [JsonIgnore]
        public string IpAddress { get; set; }

        /// <summary>
        /// The blank line after the attribute does not detach it; [JsonIgnore] still applies to the
        /// property below.
        /// </summary>
        [JsonIgnore]

        public string PortNumber { get; set; }

        [JsonIgnore]

        public string Username { get; set; }

        [JsonIgnore]

        public string Password { get; set; }

        public string SerialNumber { get; set; }

        public string Fingerprint { get; set; }

        /// <summary>
        /// TransactionSequence is also kept in PelnovanConnectFile, which holds the saved
        /// connection state.
        /// </summary>
        public System.Int32 TransactionSequence { get; set; }

        public System.DateTime TransactionDate { get; set; }

        [JsonIgnore]

        public string AppToken { get; set; }

        [JsonIgnore]

        public string ApiKey { get; set; }

        [JsonIgnore]

        public bool IsOffline { get; set; } = false;
    }
}
