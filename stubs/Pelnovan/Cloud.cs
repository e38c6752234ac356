// Stand-in for the cloud payment-link service (what RallaDor's PelnovanCloudService calls): sign-in
// with the app token and API key it knows, bearer tokens that expire, and payment links that are
// created, checked and cancelled.
using System;
using System.Collections.Generic;
using Newtonsoft.Json;
using Newtonsoft.Json.Linq;

namespace Pelnovan
{
    public class Cloud
    {
        // The one application account the service knows.
        public const string AppToken = "demo-app-token", ApiKey = "demo-api-key";
        const int Waiting = 1, Cancelled = 2, TokenSeconds = 3600;
        static readonly Dictionary<string, int> Currencies = new Dictionary<string, int> { { "TRY", 949 }, { "USD", 840 }, { "EUR", 978 } };

        readonly Dictionary<string, DateTime> tokens = new Dictionary<string, DateTime>();
        readonly List<Link> links = new List<Link>();
        readonly Random random = new Random();

        internal object Handle(string path, string body, string authorization, out int status)
        {
            status = 200;
            var j = JObject.Parse(body);
            if (path == "/api/ApiAuthentication/Authenticate")
            {
                if ((string)j["AppToken"] != AppToken || (string)j["ApiKey"] != ApiKey) { status = 401; return new { Result = "Unauthorized" }; }
                string token = Guid.NewGuid().ToString("N");
                tokens[token] = DateTime.Now.AddSeconds(TokenSeconds);
                return new { Result = "Success", AccessToken = token, RefreshToken = Guid.NewGuid().ToString("N"), ExpireInSeconds = TokenSeconds, RefreshInSeconds = TokenSeconds / 2 };
            }
            if (path != "/api/PaymentLinkIntegration/PaymentLinkRequest" && path != "/api/PaymentLinkIntegration/CheckLinkRequest") return null;
            string bearer = authorization != null && authorization.StartsWith("Bearer ") ? authorization.Substring(7) : "";
            if (!tokens.TryGetValue(bearer, out DateTime until) || until < DateTime.Now) { status = 401; return new { Success = false, Message = "Invalid or expired access token" }; }
            if (path.EndsWith("/CheckLinkRequest"))
            {
                long id = (long?)j["PaymentLinkId"] ?? 0;
                string reference = (string)j["PaymentLinkReference"];
                var link = links.Find(l => (id == 0 || l.Id == id) && (reference == null || l.PaymentLinkReference == reference));
                return link == null ? Fail("Payment link not found") : new { Success = true, Message = link.StatusId == Cancelled ? "Payment link cancelled" : "Waiting for payment", Data = link };
            }
            // Cancel and create share this endpoint: a cancel names a sale number instead of a sale.
            if (j.SelectToken("Request.Sale.SaleNumber") != null)
            {
                var link = links.Find(l => l.PaymentLinkReference == (string)j["PaymentLinkReference"]);
                if (link == null) return Fail("Payment link not found");
                if (link.StatusId == Cancelled) return Fail($"Payment link {link.PaymentLinkReference} is already cancelled");
                link.StatusId = Cancelled;
                link.ResponseTime = DateTime.Now;
                link.Response = j.ToString(Formatting.None);
                return new { Success = true, Message = "Payment link cancelled", Data = link };
            }
            decimal amount = (decimal?)j["PaymentAmount"] ?? 0;
            string refNo = (string)j["PaymentLinkReference"], currency = (string)j["CurrencyCode"] ?? "TRY";
            if (string.IsNullOrEmpty(refNo) || links.Exists(l => l.PaymentLinkReference == refNo)) return Fail($"Payment link reference '{refNo}' is missing or already used");
            if (amount <= 0 || amount != ((decimal?)j.SelectToken("Request.Sale.TotalPrice") ?? 0)) return Fail("Payment amount must be positive and equal to the sale's total price");
            if (!Currencies.ContainsKey(currency)) return Fail($"Unknown currency {currency}");
            var created = new Link
            {
                Id = links.Count + 1, StatusId = Waiting, PaymentAmount = amount, PaymentLinkReference = refNo, CurrencyId = Currencies[currency],
                LinkType = (string)j["LinkType"], RequestedMethod = (string)j["RequestedMethod"], ApplicationName = (string)j["ApplicationName"],
                TargetSerialNo = (string)j.SelectToken("Request.Sale.SelectedTerminals[0]"), Request = j.ToString(Formatting.None), RequestTime = DateTime.Now,
                PaymentCode = random.Next(100000, 1000000).ToString()
            };
            links.Add(created);
            return new { Success = true, Message = "Payment link created", Data = created };
        }

        static object Fail(string message) => new { Success = false, Message = message };

        class Link
        {
            public int Id, StatusId, CurrencyId;
            public decimal PaymentAmount;
            public string TargetSerialNo, Request, Response, LinkType, PaymentCode, PaymentLinkReference, RequestedMethod, ApplicationName;
            public DateTime RequestTime, ResponseTime;
        }
    }
}
