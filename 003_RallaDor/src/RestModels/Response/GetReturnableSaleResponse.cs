/*
 * Models the data of a returnable-sale reply. Data holds the sale header, its item, price-effect
 * and payment lists, financial documents, per-mediator refundable amounts and tax totals. Each
 * item carries returned and returnable quantities and amounts beside its sale values, and each
 * payment carries a remaining voidable amount. The int Ids of items and payments have the same
 * type as the Related ids sent in ReturnSale requests. Header prices are double while item and
 * payment amounts are decimal.
 */
using System;
using System.Collections.Generic;

namespace RallaDor.RestModels.Response
{
    /// <summary>
    /// Body type of the returnable-sale reply. It shares the RallaDor.RestModels.Response namespace
    /// with ReturnSaleData and Data2, so code there refers to it simply as Data.
    /// </summary>
    public class Data
    {
        public int Id { get; set; }
        public string SaleNumber { get; set; }
        public bool IsOffline { get; set; }
        public string OrderNo { get; set; }

        public int TypeId { get; set; }

        public int StatusId { get; set; }

        /// <summary>
        /// Header prices are double here, while the per-item and per-payment amounts below are
        /// decimal. Summing item TotalPriceAmount to compare with TotalPrice needs a cast, for
        /// example (double)19.99m.
        /// </summary>
        public double GrossPrice { get; set; }

        public double TotalPrice { get; set; }

        public double TotalVATAmount { get; set; }

        public int MerchantId { get; set; }

        public int TerminalId { get; set; }

        public string TerminalSerialNo { get; set; }

        public int ApplicationId { get; set; }

        public string Reserved01 { get; set; }

        public string Reserved02 { get; set; }

        public bool MultiPayment { get; set; }

        public bool MultiDocument { get; set; }

        public string GMUVersion { get; set; }

        public string RefererApp { get; set; }

        public string RefererAppVersion { get; set; }

        public string NotificationPhone { get; set; }

        public bool SendPhoneNotification { get; set; }

        public string NotificationEMail { get; set; }

        public bool SendEMailNotification { get; set; }

        public List<GetReturnableSaleResponseAddedSaleItems> AddedSaleItems { get; set; }

        public List<GetReturnableSaleResponseAddedPriceEffect> AddedPriceEffects { get; set; }

        public List<GetReturnableSaleResponseAddedPayment> AddedPayments { get; set; }

        public List<GetReturnableSaleResponseFinancialDocument> FinancialDocuments { get; set; }

        /// <summary>
        /// SaleUid is a Guid, so Json.NET must parse it from a GUID string. A malformed string or a
        /// null fails deserialization, and an absent field leaves default(Guid).
        /// </summary>
        public Guid SaleUid { get; set; }

        public bool IsInFlightSale { get; set; }

        public bool CancelRequested { get; set; }

        /// <summary>
        /// Keyed by int. JSON object keys are strings, which Json.NET converts, so {"1": 25.00}
        /// becomes key 1 with value 25.00m, and a key that is not an integer fails the conversion.
        /// </summary>
        public Dictionary<int, decimal> MediatorRefundableAmount { get; set; }

        public List<Tax> Taxes { get; set; }
    }

    public class Tax
    {
        /// <summary>
        /// TaxRate is double while both totals are decimal; ReturnSaleTax keeps all three as
        /// decimal.
        /// </summary>
        public double TaxRate { get; set; }
        public decimal TotalTaxAmount { get; set; }
        public decimal TotalAmount { get; set; }

    }

    public class GetReturnableSaleResponseAddedSaleItems
    {
        public int Id { get; set; }

        public int SaleId { get; set; }

        public int StatusId { get; set; }

        public string Name { get; set; }

        public double ItemQuantity { get; set; }

        public decimal UnitPriceAmount { get; set; }

        public decimal GrossPriceAmount { get; set; }

        public decimal TotalPriceAmount { get; set; }

        public decimal VATAmount { get; set; }

        /// <summary>
        /// VATRate is double here but decimal in CompletedSaleAddedSaleItem and ReturnSaleItem, so
        /// rate logic shared across the replies must convert between the two.
        /// </summary>
        public double VATRate { get; set; }

        public string ReservedText { get; set; }

        public string UnitName { get; set; }

        public int TaxGroupId { get; set; }

        public bool IsGeneric { get; set; }

        public decimal ConvertedTotal { get; set; }

        /// <summary>
        /// The Returned and Returnable pairs sit beside the sold quantity and amounts, with
        /// quantities as double and amounts as decimal. Nothing here ties ReturnableQuantity to
        /// ItemQuantity minus ReturnedQuantity.
        /// </summary>
        public double ReturnedQuantity { get; set; }

        public decimal ReturnedAmount { get; set; }

        public double ReturnableQuantity { get; set; }

        public decimal ReturnableAmount { get; set; }
    }

    public class GetReturnableSaleResponseAddedPriceEffect
    {
        public int Id { get; set; }

        public int SaleId { get; set; }

        public int StatusId { get; set; }

        public int PriceEffectTypeId { get; set; }

        public decimal PriceEffectAmount { get; set; }

        public decimal PriceEffectRate { get; set; }

        public decimal ConvertedEffectAmount { get; set; }
    }

    public class GetReturnableSaleResponseAddedPayment
    {
        public int Id { get; set; }

        public int SaleId { get; set; }

        public int StatusId { get; set; }

        public int MerchantId { get; set; }

        public decimal PaymentAmount { get; set; }

        public int PaymentTypeId { get; set; }

        public int PaymentMediatorId { get; set; }

        public int OperationTypeId { get; set; }

        public bool IsExternal { get; set; }

        /// <summary>
        /// CashPayment and OnlinePayment are separate nested objects, each null when absent; no
        /// property here says which one a payment uses.
        /// </summary>
        public CashPayment CashPayment { get; set; }

        public OnlinePayment OnlinePayment { get; set; }

        public decimal ConvertedTotal { get; set; }

        public string MediatorPaymentReference { get; set; }

        /// <summary>
        /// RemainingVoidableAmount comes from the reply as its own value; nothing here derives it
        /// from PaymentAmount.
        /// </summary>
        public decimal RemainingVoidableAmount { get; set; }
    }

    public class CashPayment
    {
        public int Id { get; set; }

        public int PaymentId { get; set; }

        public int SaleId { get; set; }

        public decimal GivenAmount { get; set; }

        public decimal ChangeAmount { get; set; }
    }

    public class OnlinePayment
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

        public string ResponseCode { get; set; }

        public string AdditionalData { get; set; }
    }

    /// <summary>
    /// Cancellable is a plain bool, so it reads false when the reply omits it.
    /// </summary>
    public class FinancialDocumentType
    {
        public int Id { get; set; }

        public string Name { get; set; }

        public bool Cancellable { get; set; }
    }

    public class GetReturnableSaleResponseFinancialDocument
    {
        public int Id { get; set; }

        public string InvoiceNo { get; set; }

        /// <summary>
        /// InquiryLink exists only on this document type, not on ReturnSaleFinancialDocument.
        /// </summary>
        public string InquiryLink { get; set; }

        public string DocumentNo { get; set; }

        public FinancialDocumentType Type { get; set; }
    }
}
