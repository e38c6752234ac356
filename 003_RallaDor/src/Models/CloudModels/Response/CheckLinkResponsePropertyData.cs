/*
 * Full sale record from the response Data: header fields, totals, currency, terminal and referrer
 * details, then lists of sale items, price effects, payments, financial documents and tax totals.
 * Each nested list uses its own CheckLinkResponseProperty class from this namespace. All amounts
 * are double, so comparing them with the decimal request prices needs a cast and can differ in the
 * last digits.
 */
using System;
using System.Collections.Generic;

namespace RallaDor.Models.CloudModels.Response
{
    public class CheckLinkResponsePropertyData
    {
        public int Id { get; set; }
        public string SaleNumber { get; set; }
        public bool IsOffline { get; set; }
        public int TypeId { get; set; }
        public int StatusId { get; set; }
        public DateTime SaleDate { get; set; }
        public Double GrossPrice { get; set; }
        public Double TotalPrice { get; set; }
        public string CurrencyCode { get; set; }
        /// <summary>
        /// ExchangeRate sits beside CurrencyCode, while items and payments each carry their own
        /// ConvertedTotal.
        /// </summary>
        public double ExchangeRate { get; set; }
        public double TotalVATAmount { get; set; }
        public int MerchantId { get; set; }
        public int TerminalId { get; set; }
        public string TerminalSerialNo { get; set; }
        public int ApplicationId { get; set; }
        public bool MultiPayment { get; set; }
        public bool MultiDocument { get; set; }
        public string GMUVersion { get; set; }
        public string RefererApp { get; set; }
        public string RefererAppVersion { get; set; }
        public bool SendPhoneNotification { get; set; }
        public bool SendEMailNotification { get; set; }
        /// <summary>
        /// These lists stay null when the JSON omits them, so check them before looping.
        /// </summary>
        public List<CheckLinkResponsePropertySaleItem> AddedSaleItems { get; set; }
        public List<CheckLinkResponsePropertyPriceEffect> AddedPriceEffects { get; set; }
        public List<CheckLinkResponsePropertyPayment> AddedPayments { get; set; }
        public List<CheckLinkResponsePropertyFinancialDocument> FinancialDocuments { get; set; }
        public string SaleUid { get; set; }
        public bool IsInFlightSale { get; set; }
        public bool CancelRequested { get; set; }
        public string SaleInquieryLink { get; set; }
        public bool IsSuspendedSale { get; set; }
        public double RemainingPaymentAmount { get; set; }
        public List<CheckLinkResponsePropertyTax> Taxes { get; set; }

    }
}
