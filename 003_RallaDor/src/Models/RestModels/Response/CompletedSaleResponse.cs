/*
 * Shapes the JSON reply for a completed sale. CompletedSaleResponse carries an error flag, a
 * string code, a message, a TransactionHandle and a CompletedSaleData body. The body nests lists
 * of sale items, price effects and payments, each payment with optional external or online detail,
 * plus the customer party and financial documents. The classes hold no logic; every property is a
 * public auto-property. When a deserializer sets only the fields present, any part the reply omits
 * keeps its type default: null for references and lists, 0 or false for values.
 */
using RallaDor.RestModels.Request.SubModels;
using System;
using System.Collections.Generic;

namespace RallaDor.Models.RestModels.Response
{
    /// <summary>
    /// Nothing in the class links HasError to whether Data is set; the two are filled
    /// independently. ErrorCode is a string here, unlike the int? used in the return and Turmob
    /// replies, so code that compares codes across replies needs a conversion.
    /// </summary>
    public class CompletedSaleResponse
    {
        public bool HasError { get; set; }
        public string ErrorCode { get; set; }
        public string Message { get; set; }
        /// <summary>
        /// Reuses the request-side TransactionHandle. When read with Json.NET, only its fields
        /// without [JsonIgnore] can be filled from the reply: serial number, fingerprint, sequence
        /// and date.
        /// </summary>
        public TransactionHandle TransactionHandle { get; set; }
        public CompletedSaleData Data { get; set; }
    }

    public class CompletedSaleData
    {
        public int Id { get; set; }
        public string SaleNumber { get; set; }
        public bool IsOffline { get; set; }
        public string OrderNo { get; set; }
        public int TypeId { get; set; }
        public int StatusId { get; set; }
        /// <summary>
        /// Money fields are decimal, unlike the double amounts of the request models. Moving a
        /// value between them takes an explicit cast; for example, (double)10.50m gives 10.5.
        /// </summary>
        public decimal GrossPrice { get; set; }
        public decimal TotalPrice { get; set; }
        public decimal TotalVATAmount { get; set; }
        public int MerchantId { get; set; }
        public int TerminalId { get; set; }
        public int ApplicationId { get; set; }
        public string Reserved01 { get; set; }
        public int RawDocumentId { get; set; }
        public int SignedDocumentId { get; set; }
        public bool MultiPayment { get; set; }
        public bool MultiDocument { get; set; }
        public string GMUVersion { get; set; }
        public string RefererApp { get; set; }
        public string RefererAppVersion { get; set; }
        public bool SendPhoneNotification { get; set; }
        public string NotificationEMail { get; set; }
        public bool SendEMailNotification { get; set; }
        /// <summary>
        /// The item, price-effect and payment lists stay null rather than empty when the reply
        /// omits them, and a foreach over a null list throws.
        /// </summary>
        public List<CompletedSaleAddedSaleItem> AddedSaleItems { get; set; }
        public List<CompletedSaleAddedPriceEffect> AddedPriceEffects { get; set; }
        public List<CompletedSaleAddedPayment> AddedPayments { get; set; }
        public CompletedSaleCustomerParty CustomerParty { get; set; }
        public List<CompletedSaleFinancialDocument> FinancialDocuments { get; set; }        
        /// <summary>
        /// SaleUid is a string here, whereas the returnable-sale Data types it as Guid; comparing
        /// the two needs Guid.Parse or ToString.
        /// </summary>
        public string SaleUid { get; set; }
    }

    public class CompletedSaleAddedSaleItem
    {
        public int Id { get; set; }
        public int SaleId { get; set; }
        public int StatusId { get; set; }
        public string Name { get; set; }
        /// <summary>
        /// Quantity is double while the amounts beside it are decimal, so multiplying by
        /// UnitPriceAmount needs a cast: (decimal)2.0 * 5.25m gives 10.50m.
        /// </summary>
        public double ItemQuantity { get; set; }
        public decimal UnitPriceAmount { get; set; }
        public decimal GrossPriceAmount { get; set; }
        public decimal TotalPriceAmount { get; set; }
        public decimal VATAmount { get; set; }
        public decimal VATRate { get; set; }
        public string ReservedText { get; set; }
        public string UnitName { get; set; }
        public int TaxGroupId { get; set; }
        public bool IsGeneric { get; set; }
        public decimal ConvertedTotal { get; set; }
    }

    public class CompletedSaleAddedPriceEffect
    {
        public int Id { get; set; }
        public int SaleId { get; set; }
        /// <summary>
        /// Nullable, so a JSON null or a missing SaleItemId stays null instead of reading as 0; the
        /// int ids around it become 0 when absent.
        /// </summary>
        public int? SaleItemId { get; set; }
        public int StatusId { get; set; }
        public int PriceEffectTypeId { get; set; }
        public decimal PriceEffectAmount { get; set; }
        public decimal PriceEffectRate { get; set; }
        public decimal ConvertedEffectAmount { get; set; }
    }

    public class CompletedSaleAddedPayment
    {
        public int Id { get; set; }
        public int SaleId { get; set; }
        public int StatusId { get; set; }
        public int MerchantId { get; set; }
        public decimal PaymentAmount { get; set; }
        public string CardNo { get; set; }
        public int PaymentTypeId { get; set; }
        public int PaymentMediatorId { get; set; }
        public int OperationTypeId { get; set; }
        public bool IsExternal { get; set; }
        /// <summary>
        /// ExternalPayment and OnlinePayment are separate nested objects. Each is null when the
        /// reply leaves it out, and nothing here requires exactly one of them to be set.
        /// </summary>
        public CompletedSaleExternalPayment ExternalPayment { get; set; }
        public CompletedSaleOnlinePayment OnlinePayment { get; set; }
        public decimal ConvertedTotal { get; set; }
    }

    public class CompletedSaleExternalPayment
    {
        public int Id { get; set; }
        public int PaymentId { get; set; }
        public int PaymentMediatorId { get; set; }
        public string AuthorizationCode { get; set; }
        public string CardNo { get; set; }
        public int PaymentProviderBrandId { get; set; }
        public int SaleId { get; set; }
    }

    public class CompletedSaleOnlinePayment
    {
        public int Id { get; set; }
        public int PaymentId { get; set; }
        public int SaleId { get; set; }
        public int PaymentMediatorId { get; set; }
        public string CardNo { get; set; }
        public string TransactionNo { get; set; }
        public string BatchNo { get; set; }
        public string AuthorizationCode { get; set; }
        public string Online { get; set; }
        public string AcquirerTransaction { get; set; }
        public string AcquirerName { get; set; }
        public string AcquirerId { get; set; }
        public string AdditionalData { get; set; }
    }

    /// <summary>
    /// Customer details returned with the sale. This is a different type from the request-side
    /// CustomerParty: it has a numeric CustomerTypeId in place of the CustomerType enum, and adds
    /// middle name, phone and address fields.
    /// </summary>
    public class CompletedSaleCustomerParty
    {
        public int Id { get; set; }
        public int CustomerTypeId { get; set; }
        public string TaxNumber { get; set; }
        public string FirstName { get; set; }
        public string MiddleName { get; set; }
        public string FamilyName { get; set; }
        public string PhoneNo { get; set; }
        public string EMail { get; set; }
        public string Country { get; set; }
        public string City { get; set; }
        public string District { get; set; }
        public string Neighborhood { get; set; }
        public string Address { get; set; }
    }
}
