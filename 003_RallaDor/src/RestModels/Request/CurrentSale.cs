/*
 * Builds a sale request body described by a total amount, invoice data and payment splits, with no
 * item lines. CurrentSale wraps a TransactionHandle and a CurrentSales payload. Its own IpAddress
 * and PortNumber are [JsonIgnore], so they carry the target address in memory only and never go
 * into the JSON.
 */
using Newtonsoft.Json;
using System.Collections.Generic;
using RallaDor.RestModels.Request.SubModels;
using System;

namespace RallaDor.RestModels.Request
{
    public class CurrentSale
    {
        [JsonIgnore]
        public string IpAddress { get; set; }

        [JsonIgnore]
        public string PortNumber { get; set; }

        public TransactionHandle TransactionHandle { get; set; }

        public CurrentSales Sale { get; set; }
    }

    public class CurrentSales
    {
        public string RefererApp { get; set; }
        public string RefererAppVersion { get; set; }
        /// <summary>
        /// TotalAmount is decimal while each PaymentInformations.Amount is double; nothing here
        /// checks that the payments add up to the total.
        /// </summary>
        public decimal TotalAmount { get; set; }
        public string SaleReason { get; set; }
        public List<CurrentSaleInvoiceData> InvoiceData { get; set; }
        /// <summary>
        /// Each of these flags starts false, so a new CurrentSales holds false for every one of
        /// them until it is set.
        /// </summary>
        public bool SendPhoneNotification { get; set; } = false;
        public List<PaymentInformations> PaymentInformations { get; set; }
        public bool SendEMailNotification { get; set; } = false;
        public bool ShowCreditCardMenu { get; set; } = false;
        public bool AllowDismissCardRead { get; set; } = false;
        public bool CancelPaymentLater { get; set; } = false;
        public bool SendResponseBeforePrint { get; set; } = false;
        public bool TryAgainOnPaymentFailure { get; set; } = false;
        public bool AskCustomer { get; set; } = false;
        public CustomerParty CustomerParty { get; set; }
    }

    /// <summary>
    /// InvoiceDate is a non-nullable DateTime, so an entry whose date is never set carries
    /// DateTime.MinValue.
    /// </summary>
    public class CurrentSaleInvoiceData
    {
        public string InvoiceNo { get; set; }
        public DateTime InvoiceDate { get; set; }
    }

}
