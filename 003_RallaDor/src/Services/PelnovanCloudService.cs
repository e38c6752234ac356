/*
 * Wraps four POST calls to a cloud payment API: one authentication call and three link calls that
 * send a bearer token taken from the request object. Each call serializes its request with
 * Newtonsoft.Json, sends it through RestSharp and deserializes a 2xx reply into the matching
 * response type. No state survives between calls apart from the static BaseUrl, which each call
 * reads when it builds its client. Authenticate signals failure only by returning a default-valued
 * object, while the link calls set Success to false and copy the transport error text.
 */
using Newtonsoft.Json;
using RallaDor.CloudModels.Request;
using RallaDor.CloudModels.Response;
using RestSharp;
using System;

namespace RallaDor.Services
{
    /// <summary>
    /// Each method builds a new RestClient against BaseUrl and runs the call synchronously, so
    /// the calling thread blocks until the reply arrives.
    /// </summary>
    public class PelnovanCloudService
    {
        /// <summary>
        /// Address of the cloud service; a run may point it elsewhere, such as a local stand-in.
        /// </summary>
        public static string BaseUrl { get; set; } = "https://payws.cloudpay.example";

        /// <summary>
        /// The input is not checked; a null request serializes to the JSON literal null and is
        /// still sent.
        /// </summary>
        public AuthenticateResponse Authenticate(AuthenticateRequest authenticate)
        {
            AuthenticateResponse response = new AuthenticateResponse();

            // The client address is BaseUrl plus the controller path, and the request adds the
            // action path, so the call goes to BaseUrl followed by
            // /api/ApiAuthentication/Authenticate.
            RestClient client = new RestClient(BaseUrl + "/api/ApiAuthentication");

            var request = new RestRequest("/Authenticate", Method.POST);
            request.RequestFormat = DataFormat.Json;

            // Indented formatting only adds whitespace; the finished JSON string, not the object,
            // is what gets handed to AddJsonBody.
            var jsonRequest = JsonConvert.SerializeObject(authenticate, Formatting.Indented);
            request.AddJsonBody(jsonRequest);

            IRestResponse result = client.Execute(request);

            // On a non-2xx status or a transport failure, the fresh default object comes back
            // unchanged, so a caller can spot failure only by its default field values.
            if (result.IsSuccessful)
            {
                // A successful reply replaces the default object entirely, so every field comes
                // from the body; a body that is not valid JSON throws here instead of returning.
                response = JsonConvert.DeserializeObject<AuthenticateResponse>(result.Content);
            }

            return response;
        }

        /// <summary>
        /// Link LLS üzerinden online ödeme linki talebi.
        /// </summary>
        public PaymentLinkResponse PaymentLink(PaymentLinkRequest paymentLinkRequest)
        {
            PaymentLinkResponse response = new PaymentLinkResponse();

            RestClient client = new RestClient(BaseUrl + "/api/PaymentLinkIntegration");

            var request = new RestRequest("/PaymentLinkRequest", Method.POST);
            request.RequestFormat = DataFormat.Json;
            request.AddHeader("Content-Type", "application/json");
            // AccessToken is concatenated as it is; a null token yields the header value "Bearer "
            // with nothing after it.
            request.AddHeader("Authorization", "Bearer " + paymentLinkRequest.AccessToken);

            // Ignore leaves null properties out of the body instead of sending them as null, so
            // request fields that are not set are simply absent.
            var settings = new JsonSerializerSettings
            {
                NullValueHandling = NullValueHandling.Ignore,
                Formatting = Formatting.Indented
            };

            var jsonRequest = JsonConvert.SerializeObject(paymentLinkRequest, settings);
            request.AddJsonBody(jsonRequest);

            IRestResponse result = client.Execute(request);

            if (result.IsSuccessful)
            {
                response = JsonConvert.DeserializeObject<PaymentLinkResponse>(result.Content);
            }
            else
            {
                response.Success = false;
                // ErrorMessage comes from the transport layer; when the server did answer with a
                // non-2xx status it may be null, which leaves Message null too.
                response.Message = result.ErrorMessage;
            }

            return response;
        }

        /// <summary>
        /// Link LLS üzerinden online ödeme iptal linki talebi.
        /// </summary>
        public PaymentLinkResponse PaymentLinkIptal(PaymentLinkIptalRequest paymentLinkIptalRequest)
        {
            // Follows the same flow as PaymentLink, with the same controller, resource path,
            // headers and null-skipping settings; only the request type differs.
            PaymentLinkResponse response = new PaymentLinkResponse();

            RestClient client = new RestClient(BaseUrl + "/api/PaymentLinkIntegration");

            var request = new RestRequest("/PaymentLinkRequest", Method.POST);
            request.RequestFormat = DataFormat.Json;
            request.AddHeader("Content-Type", "application/json");
            request.AddHeader("Authorization", "Bearer " + paymentLinkIptalRequest.AccessToken);

            var settings = new JsonSerializerSettings
            {
                NullValueHandling = NullValueHandling.Ignore,
                Formatting = Formatting.Indented
            };

            var jsonRequest = JsonConvert.SerializeObject(paymentLinkIptalRequest, settings);
            request.AddJsonBody(jsonRequest);

            IRestResponse result = client.Execute(request);

            if (result.IsSuccessful)
            {
                response = JsonConvert.DeserializeObject<PaymentLinkResponse>(result.Content);
            }
            else
            {
                response.Success = false;
                response.Message = result.ErrorMessage;
            }

            return response;
        }

        /// <summary>
        /// Link LLS üzerinden online ödeme sorgulama linki talebi.
        /// </summary>
        public CheckLinkResponse CheckLink(CheckLinkRequest CheckLinkRequest)
        {
            CheckLinkResponse response = new CheckLinkResponse();

            RestClient client = new RestClient(BaseUrl + "/api/PaymentLinkIntegration");

            var request = new RestRequest("/CheckLinkRequest", Method.POST);
            request.RequestFormat = DataFormat.Json;
            request.AddHeader("Content-Type", "application/json");
            request.AddHeader("Authorization", "Bearer " + CheckLinkRequest.AccessToken);

            // Unlike the two link calls above, this one uses no null-skipping settings, so request
            // properties that are not set are sent as explicit JSON nulls.
            var jsonRequest = JsonConvert.SerializeObject(CheckLinkRequest, Formatting.Indented);
            request.AddJsonBody(jsonRequest);

            IRestResponse result = client.Execute(request);

            if (result.IsSuccessful)
            {
                response = JsonConvert.DeserializeObject<CheckLinkResponse>(result.Content);
            }
            else
            {
                // The same failure handling as the link calls: Success is set to false and Message
                // takes the transport error text, which may be null.
                response.Success = false;
                response.Message = result.ErrorMessage;
            }

            return response;
        }
    }
}
