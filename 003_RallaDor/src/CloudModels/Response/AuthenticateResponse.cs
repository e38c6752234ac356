/*
 * Result of an authenticate call: access and refresh tokens with their lifetimes, plus the user's
 * id, names, e-mail and gender.
 */
namespace RallaDor.CloudModels.Response
{
    public class AuthenticateResponse
    {
        public string Result { get; set; }
        public string AccessToken { get; set; }
        public string RefreshToken { get; set; }
        /// <summary>
        /// Lifetimes are second counts; adding one to the time the response arrived gives the
        /// expiry, for example 3600 means one hour later.
        /// </summary>
        public long ExpireInSeconds { get; set; }
        public long RefreshInSeconds { get; set; }
        public int UserId { get; set; }
        public string UserFullName { get; set; }
        public string UserName { get; set; }
        public string UserEMail { get; set; }
        public string Gender { get; set; }
    }
}
