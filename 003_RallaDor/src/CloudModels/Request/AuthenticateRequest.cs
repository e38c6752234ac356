/*
 * Holds the two credential strings, AppToken and ApiKey, for an authenticate call.
 */
namespace RallaDor.CloudModels.Request
{
    public class AuthenticateRequest
    {
        public string AppToken { get; set; }
        public string ApiKey { get; set; }
    }
}
