/*
 * Full sale request: header fields, double gross and total prices, item lines, payment splits,
 * key/value entries and an optional sale-level PriceEffect. CompleteSaleeAdditionalInfo is the
 * type of those key/value entries.
 */
using RallaDor.RestModels.Request.Enums;
using System.Collections.Generic;

namespace RallaDor.RestModels.Request.SubModels
{
    public class Sale
    {
        public string RefererApp { get; set; }

        public string RefererAppVersion { get; set; }

        public string OrderNo { get; set; }

        public MainDocumentType MainDocumentType { get; set; }

        public double GrossPrice { get; set; }

        public double TotalPrice { get; set; }

        public bool SendPhoneNotification { get; set; } = false;

        public bool SendEMailNotification { get; set; } = false;

        public bool ShowCreditCardMenu { get; set; } = false;

        public bool SendResponseBeforePrint { get; set; } = false;

        /// <summary>
        /// Initialized to 300. After Json.NET deserialization, JSON without CardReadTimeout keeps
        /// 300, while an explicit 0 replaces it.
        /// </summary>
        public int CardReadTimeout { get; set; } = 300;

        /// <summary>
        /// Has no initializer, but a bool still starts false, like the flags above it.
        /// </summary>
        public bool TryAgainOnPaymentFailure { get; set; }


        public CustomerParty CustomerParty { get; set; }

        public List<string> SelectedTerminals { get; set; }

        public List<AddedSaleItems> AddedSaleItems { get; set; }

        public List<PaymentInformations> PaymentInformations { get; set; }

        public List<CompleteSaleeAdditionalInfo> AdditionalInfo { get; set; }

        public PriceEffect PriceEffect { get; set; }
    }

    public class CompleteSaleeAdditionalInfo
    {
        public string Key { get; set; }

        public string Value { get; set; }

        /// <summary>
        /// Print starts true, so a new entry is marked for printing unless it is set to false.
        /// </summary>
        public bool Print { get; set; } = true;
    }
}
