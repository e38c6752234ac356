/*
 * Plain data classes for the reply to a sale cancellation: an envelope with an error flag, an
 * optional code, a message and a TransactionHandle, wrapping one sale record. The sale record
 * holds lists of items, payments, financial documents and tax totals, plus one customer party.
 * None of the classes has behavior or validation. They only carry the values set by whatever fills
 * them, so every check on content falls to the caller.
 */
using RallaDor.RestModels.Request.SubModels;
using System;
using System.Collections.Generic;

public class CancelSaleResponse
{
    public bool HasError { get; set; }
    /// <summary>
    /// Nullable, so a reply without a code leaves it null rather than zero; read HasError first and
    /// treat ErrorCode as extra detail.
    /// </summary>
    public int? ErrorCode { get; set; }
    public string Message { get; set; }
    public TransactionHandle TransactionHandle { get; set; }
    /// <summary>
    /// Data stays null unless something sets it, so check it before reading any sale field.
    /// </summary>
    public CancelSaleResponseData Data { get; set; }
}

public class CancelSaleResponseData
{
    public int Id { get; set; }
    public string OrderNo { get; set; }
    public string SaleNumber { get; set; }
    public bool IsOffline { get; set; }
    public int TypeId { get; set; }
    public int StatusId { get; set; }
    /// <summary>
    /// Every price and amount in this file is decimal, so sums keep exact cents: 0.1m + 0.2m is
    /// exactly 0.3m, where double would drift.
    /// </summary>
    public decimal GrossPrice { get; set; }
    public decimal TotalPrice { get; set; }
    public decimal TotalVATAmount { get; set; }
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
    /// None of the lists is created here, so each stays null, not empty, until assigned; check for
    /// null before looping.
    /// </summary>
    public List<CancelSaleResponseAddedSaleItem> AddedSaleItems { get; set; }
    public List<CancelSaleResponseAddedPayment> AddedPayments { get; set; }
    public CancelSaleResponseCustomerParty CustomerParty { get; set; }
    public List<CancelSaleResponseFinancialDocument> FinancialDocuments { get; set; }
    public string SaleUid { get; set; }
    public bool IsInFlightSale { get; set; }
    public bool CancelRequested { get; set; }
    public List<CancelSaleResponseTax> Taxes { get; set; }
}

public class CancelSaleResponseAddedSaleItem
{
    public int Id { get; set; }
    public int StatusId { get; set; }
    public string Name { get; set; }
    /// <summary>
    /// ItemQuantity is a double while the prices are decimal, so quantity times UnitPriceAmount
    /// needs an explicit cast, e.g. (decimal)2.5 * 4.00m gives 10.000m.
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
}

public class CancelSaleResponseAddedPayment
{
    public int Id { get; set; }
    public int SaleId { get; set; }
    public int StatusId { get; set; }
    public int MerchantId { get; set; }
    public decimal PaymentAmount { get; set; }
    public string ReservedText { get; set; }
    public int PaymentTypeId { get; set; }
    public int PaymentMediatorId { get; set; }
    public int OperationTypeId { get; set; }
    public bool IsExternal { get; set; }
    /// <summary>
    /// A nested object that, like the lists, stays null until set, so reading its fields needs a
    /// null check first.
    /// </summary>
    public CancelSaleResponseOnlinePayment OnlinePayment { get; set; }
    public decimal ConvertedTotal { get; set; }
    public string MediatorPaymentReference { get; set; }
}

public class CancelSaleResponseOnlinePayment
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

public class CancelSaleResponseFinancialDocument
{
    public int Id { get; set; }
    public string InvoiceNo { get; set; }
    public string DocumentNo { get; set; }
    public CancelSaleResponseType Type { get; set; }
}

public class CancelSaleResponseType
{
    public int Id { get; set; }
    public string Name { get; set; }
    public bool Cancellable { get; set; }
}

/// <summary>
/// Pairs a rate with two totals; nothing here ties them to the items' VATAmount values, so any
/// cross-check is left to the caller.
/// </summary>
public class CancelSaleResponseTax
{
    public decimal TaxRate { get; set; }
    public decimal TotalTaxAmount { get; set; }
    public decimal TotalAmount { get; set; }
}

/// <summary>
/// Adds no members, so it has exactly the base class's shape, and any code written against the base
/// type accepts it.
/// </summary>
public class CancelSaleResponseCustomerParty : RallaDor.RestModels.Response.CompleteSaleResponseCustomerParty
{
}
