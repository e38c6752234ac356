/*
 * Record of a payment link held in PaymentLinkResponse.Data; its fields match
 * CheckLinkResponseData one for one.
 */
using System;
using System.ComponentModel.DataAnnotations;

namespace RallaDor.CloudModels.Response
{
    public class PaymentLinkData
    {
        public int Id { get; set; }
        public int StatusId { get; set; }
        public string SourceFingerPrint { get; set; }
        public string TargetFingerPrint { get; set; }
        public string TargetSerialNo { get; set; }
        public string Request { get; set; }
        public string Response { get; set; }
        /// <summary>
        /// Decimal, so amounts parse without the binary rounding the double field in
        /// CheckLinkResponseData can show; for example 0.1 stays exactly 0.1.
        /// </summary>
        public decimal PaymentAmount { get; set; }
        public DateTime RequestTime { get; set; }
        public DateTime ResponseTime { get; set; }
        public string LinkType { get; set; }
        public string SourceTerminalReference { get; set; }
        public string PaymentCode { get; set; }
        public string PaymentLinkReference { get; set; }
        public int CurrencyId { get; set; }
        public string RequestedMethod { get; set; }
        public string ApplicationName { get; set; }
    }
}
