/*
 * Flat record of a payment link as returned by a link check: ids and status, fingerprints and
 * serial number, request and response text, timing, amount and currency. Newtonsoft binds each
 * JSON key to the property of the same name, matching case-insensitively, so renaming a property
 * changes which key it reads.
 */
using System;
using System.ComponentModel.DataAnnotations;

namespace RallaDor.CloudModels.Response
{
    public class CheckLinkResponseData
    {
        public int Id { get; set; }
        public int StatusId { get; set; }
        public string SourceFingerPrint { get; set; }
        public string TargetFingerPrint { get; set; }
        public string TargetSerialNo { get; set; }
        public string Request { get; set; }
        public string Response { get; set; }
        /// <summary>
        /// This is double here, while PaymentLinkData keeps the same field as decimal; otherwise
        /// the two classes carry the same properties.
        /// </summary>
        public double PaymentAmount { get; set; }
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
