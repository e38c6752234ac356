/*
 * Models the reply to a return. ReturnSaleResponse wraps an error flag, a nullable int error code,
 * a message, a TransactionHandle and a ReturnSaleData body. The body mirrors a sale with a
 * RelatedSaleId, then lists returned items (each with a RelatedSaleItemId), payments with cash or
 * online detail, financial documents and per-rate taxes. Each nested type carries a ReturnSale
 * prefix, which keeps it apart from the similar returnable-sale types in the same namespace.
 */
using RallaDor.RestModels.Request.SubModels;
using System.Collections.Generic;

namespace RallaDor.RestModels.Response
{

    public class ReturnSaleResponse
    {
        public bool HasError { get; set; }
        /// <summary>
        /// int? keeps ErrorCode null, rather than 0, when the reply has none; CompletedSaleResponse
        /// types its code as a string instead.
        /// </summary>
        public int? ErrorCode { get; set; }
        public string Message { get; set; }
        public TransactionHandle TransactionHandle { get; set; }
        public ReturnSaleData Data { get; set; }
    }

    public class ReturnSaleData
    {
        public int Id { get; set; }
        public string SaleNumber { get; set; }
        public bool IsOffline { get; set; }
        public int TypeId { get; set; }
        public int StatusId { get; set; }
        public decimal GrossPrice { get; set; }
        public decimal TotalPrice { get; set; }
        public decimal TotalVATAmount { get; set; }
        public int MerchantId { get; set; }
        public int TerminalId { get; set; }
        public string TerminalSerialNo { get; set; }
        public int ApplicationId { get; set; }
        /// <summary>
        /// RelatedSaleId is an int, the same type as RelatedSaleId in the ReturnSale request.
        /// </summary>
        public int RelatedSaleId { get; set; }
        public bool MultiPayment { get; set; }
        public bool MultiDocument { get; set; }
        public string GMUVersion { get; set; }
        public string RefererApp { get; set; }
        public string RefererAppVersion { get; set; }
        public bool SendPhoneNotification { get; set; }
        public bool SendEMailNotification { get; set; }
        public List<ReturnSaleItem> AddedSaleItems { get; set; }
        public List<ReturnSalePayment> AddedPayments { get; set; }
        public List<ReturnSaleFinancialDocument> FinancialDocuments { get; set; }
        /// <summary>
        /// SaleUid is a string here but a Guid in the returnable-sale Data, so matching the two
        /// needs Guid.Parse or ToString.
        /// </summary>
        public string SaleUid { get; set; }
        public bool IsInFlightSale { get; set; }
        public bool CancelRequested { get; set; }
        /// <summary>
        /// Uses ReturnSaleTax, which is all decimal, unlike Tax with its double TaxRate.
        /// </summary>
        public List<ReturnSaleTax> Taxes { get; set; }
    }

    public class ReturnSaleItem
    {
        public int Id { get; set; }
        public int StatusId { get; set; }
        public string Name { get; set; }
        /// <summary>
        /// ItemQuantity stays double while the amounts are decimal, so multiplying by
        /// UnitPriceAmount needs a cast: (decimal)1.5 * 4.00m gives 6.000m.
        /// </summary>
        public double ItemQuantity { get; set; }
        public decimal UnitPriceAmount { get; set; }
        public decimal GrossPriceAmount { get; set; }
        public decimal TotalPriceAmount { get; set; }
        public decimal VATAmount { get; set; }

        public decimal VATRate { get; set; }
        public string UnitName { get; set; }
        public int TaxGroupId { get; set; }
        public bool IsGeneric { get; set; }
        public decimal ConvertedTotal { get; set; }
        /// <summary>
        /// Unlike GetReturnableSaleResponseAddedSaleItems, this item has no SaleId, ReservedText or
        /// Returned/Returnable fields, and it adds RelatedSaleItemId.
        /// </summary>
        public int RelatedSaleItemId { get; set; }
    }

    public class ReturnSalePayment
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
        /// CashPayment and OnlinePayment are separate optional objects; each is null when absent,
        /// and nothing here requires exactly one of them.
        /// </summary>
        public ReturnSaleCashPayment CashPayment { get; set; }
        public ReturnSaleOnlinePayment OnlinePayment { get; set; }
        public decimal ConvertedTotal { get; set; }
        public string MediatorPaymentReference { get; set; }
    }

    public class ReturnSaleCashPayment
    {
        public int Id { get; set; }
        public int PaymentId { get; set; }
        public int SaleId { get; set; }
        public decimal GivenAmount { get; set; }
        public decimal ChangeAmount { get; set; }
    }

    /// <summary>
    /// This online-payment type has no AcquirerId, which OnlinePayment in the returnable-sale reply
    /// does have.
    /// </summary>
    public class ReturnSaleOnlinePayment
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
        public string ResponseCode { get; set; }
        public string AdditionalData { get; set; }
    }

    /// <summary>
    /// Has no InquiryLink, unlike GetReturnableSaleResponseFinancialDocument.
    /// </summary>
    public class ReturnSaleFinancialDocument
    {
        public int Id { get; set; }
        public string InvoiceNo { get; set; }
        public string DocumentNo { get; set; }
        public ReturnSaleDocumentType Type { get; set; }
    }

    /// <summary>
    /// Has the same three fields as FinancialDocumentType but is declared as a separate type.
    /// </summary>
    public class ReturnSaleDocumentType
    {
        public int Id { get; set; }
        public string Name { get; set; }
        public bool Cancellable { get; set; }
    }

    public class ReturnSaleTax
    {
        /// <summary>
        /// All three fields are decimal, so a rate such as 0.1 is held exactly, whereas Tax stores
        /// its rate as a double.
        /// </summary>
        public decimal TaxRate { get; set; }
        public decimal TotalTaxAmount { get; set; }
        public decimal TotalAmount { get; set; }
    }
}
