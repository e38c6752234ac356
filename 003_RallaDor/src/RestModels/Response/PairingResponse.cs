/*
 * Pairing reply: error flag, message, a TransactionHandle, and Errors as a string array that stays
 * null when omitted.
 */
using RallaDor.RestModels.Request.SubModels;

namespace RallaDor.RestModels.Response
{
    public class PairingResponse
    {
        public bool HasError { get; set; }
        public string Message { get; set; }
        public TransactionHandle TransactionHandle { get; set; }
        public string[] Errors { get; set; }
    }
}
