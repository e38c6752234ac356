/*
 * Object graph serialized with Newtonsoft to ask for a payment link: top-level link settings and
 * amount, then Request.Sale with sale lines, payment splits, terminal list and a price effect. The
 * sale and each of its lines take their own PriceEffect, built from the same
 * PaymentLinkRequestPriceEffect type. Money fields are decimal while quantities, rates and effect
 * amounts are double, so mixing them in arithmetic needs explicit casts, since C# converts neither
 * way implicitly.
 */
using Newtonsoft.Json;
using RallaDor.RestModels.Request.Enums;
using System;
using System.Collections.Generic;

namespace RallaDor.CloudModels.Request
{
    public class PaymentLinkRequest
    {
        /// <summary>
        /// JsonIgnore keeps the token out of the serialized body, unlike every other property in
        /// these classes.
        /// </summary>
        [JsonIgnore]
        public string AccessToken { get; set; }
        public string LinkType { get; set; }
        public string PaymentLinkReference { get; set; }
        public decimal PaymentAmount { get; set; }
        public string CurrencyCode { get; set; }
        public string RequestedMethod { get; set; }
        public string DisplayLayout { get; set; }

        public string ApplicationName { get; set; }
        public PaymentLinkRequestRequest Request { get; set; }
    }

    public class PaymentLinkRequestRequest
    {
        public PaymentLinkRequestSale Sale { get; set; }
    }

    public class PaymentLinkRequestSale
    {
        public string RefererApp { get; set; }
        public string RefererAppVersion { get; set; }
        public bool SendEMailNotification { get; set; }
        public bool SendPhoneNotification { get; set; }

        //Toplam Satış Aktarım Bedeli
        public decimal TotalPrice { get; set; }

        //Toplam Alış Aktarım Bedeli
        public decimal GrossPrice { get; set; }
        /// <summary>
        /// A plain int rather than the MainDocumentType enum from the imported namespace, so any
        /// number serializes unchecked; that enum's named values are 1 and 9.
        /// </summary>
        public int MainDocumentType { get; set; }

        public bool ShowCreditCardMenu { get; set; }

        /// <summary>
        /// These lists default to null, and with default serializer settings Newtonsoft writes an
        /// unset list as null rather than as an empty array.
        /// </summary>
        public List<string> SelectedTerminals { get; set; }
        public List<PaymentLinkRequestAddedSaleItem> AddedSaleItems { get; set; }
        public List<PaymentLinkRequestPaymentInformation> PaymentInformations { get; set; }
        public PaymentLinkRequestPriceEffect PriceEffect { get; set; }
    }

    public class PaymentLinkRequestAddedSaleItem
    {
        public string ReservedText { get; set; }

        //Satış Aktarım Bedeli
        public decimal GrossPriceAmount { get; set; }

        public bool IsGeneric { get; set; }
        public double ItemQuantity { get; set; }
        public string Name { get; set; }

        //Vergi Oranı/Numarası
        public string TaxGroupCode { get; set; }

        //Satır Toplamı
        public decimal TotalPriceAmount { get; set; }

        //Birim Tipi
        public string UnitCode { get; set; }

        //Satış Alış Bedeli
        public decimal UnitPriceAmount { get; set; }

        /// <summary>
        /// Per-line price effect, separate from the sale-level PriceEffect on
        /// PaymentLinkRequestSale.
        /// </summary>
        public PaymentLinkRequestPriceEffect PriceEffect { get; set; }
    }

    public class PaymentLinkRequestPaymentInformation
    {
        /// <summary>
        /// Amount is decimal like the other request money fields, while Mediator is a bare int
        /// code.
        /// </summary>
        public int Mediator { get; set; }
        public decimal Amount { get; set; }
    }

    public class PaymentLinkRequestPriceEffect
    {
        public int Type { get; set; }
        /// <summary>
        /// Rate and Amount are double, unlike the decimal prices on the sale and its lines.
        /// </summary>
        public double Rate { get; set; }
        public double Amount { get; set; }
    }
}
