/*
 * Holds saved connection and pairing state: a field for each TransactionHandle field (UserName has
 * a capital N here) plus a Paired flag. None of them is marked [JsonIgnore], so all of them are
 * part of its JSON form.
 */
using System;

namespace RallaDor.RestModels.JSON
{
    public class PelnovanConnectFile
    {
        public string IpAddress { get; set; }
        public string PortNumber { get; set; }
        public string SerialNumber { get; set; }
        public string Fingerprint { get; set; }
        public DateTime TransactionDate { get; set; }
        public int TransactionSequence { get; set; }
        public string UserName { get; set; }
        public string Password { get; set; }
        public bool Paired { get; set; }
        public string AppToken { get; set; }
        public string ApiKey { get; set; }
        public bool IsOffline { get; set; } = false;
    }
}
