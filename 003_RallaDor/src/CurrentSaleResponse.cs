/*
 * Plain data classes for the reply that describes a sale in progress: the same error envelope and
 * TransactionHandle around one sale record. The record carries items, payments with an optional
 * cash part, financial documents and a customer party. The fields mirror the cancellation reply,
 * with differences in field types and in which fields are present. Nothing here validates or fills
 * the values.
 */
using RallaDor.RestModels.Request.SubModels;
using System;
using System.Collections.Generic;

public class CurrentSaleResponse
{
    public bool HasError { get; set; }
    /// <summary>
    /// ErrorCode and Message are typed object, not int? and string as in the cancellation reply, so
    /// any value can be stored and reading them needs a type check or conversion.
    /// </summary>
    public object ErrorCode { get; set; }
    public object Message { get; set; }
    public TransactionHandle TransactionHandle { get; set; }
    public CurrentSaleDataResponse Data { get; set; }
}

public class CurrentSaleAddedSaleItemResponse
{
    public int Id { get; set; }
    public int SaleId { get; set; }
    public int StatusId { get; set; }
    public string Name { get; set; }
    public double ItemQuantity { get; set; }
    public decimal UnitPriceAmount { get; set; }
    public decimal GrossPriceAmount { get; set; }
    public decimal TotalPriceAmount { get; set; }
    /// <summary>
    /// VATRate is a double here but decimal in CancelSaleResponseAddedSaleItem, so comparing or
    /// copying rates between the two needs a cast.
    /// </summary>
    public double VATRate { get; set; }
    public bool IsGeneric { get; set; }
    public decimal ConvertedTotal { get; set; }
}

/// <summary>
/// GivenAmount and ChangeAmount are independent fields; nothing here relates them to the parent's
/// PaymentAmount.
/// </summary>
public class CurrentSaleCashPaymentResponse
{
    public int Id { get; set; }
    public int PaymentId { get; set; }
    public int SaleId { get; set; }
    public decimal GivenAmount { get; set; }
    public decimal ChangeAmount { get; set; }
}

public class CurrentSaleAddedPaymentResponse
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
    /// Stays null unless set, so check it before reading the cash amounts.
    /// </summary>
    public CurrentSaleCashPaymentResponse CashPayment { get; set; }
    public decimal ConvertedTotal { get; set; }
}

public class CurrentSaleTypeResponse
{
    public int Id { get; set; }
    public string Name { get; set; }
    public bool Cancellable { get; set; }
}

public class CurrentSaleFinancialDocumentResponse
{
    public int Id { get; set; }
    public string InvoiceNo { get; set; }
    public string DocumentNo { get; set; }
    public CurrentSaleTypeResponse Type { get; set; }
}

public class CurrentSaleDataResponse
{
    public int Id { get; set; }
    public string SaleNumber { get; set; }
    public bool IsOffline { get; set; }
    public string OrderNo { get; set; }
    public int TypeId { get; set; }
    public int StatusId { get; set; }
    public decimal GrossPrice { get; set; }
    public decimal TotalPrice { get; set; }
    public int MerchantId { get; set; }
    public int TerminalId { get; set; }
    public string TerminalSerialNo { get; set; }
    public int ApplicationId { get; set; }
    /// <summary>
    /// Opaque strings carried through as they are; nothing here reads or checks them.
    /// </summary>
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
    /// <summary>
    /// These lists are not created here either, so they are null, not empty, until assigned.
    /// </summary>
    public List<CurrentSaleAddedSaleItemResponse> AddedSaleItems { get; set; }
    public List<CurrentSaleAddedPaymentResponse> AddedPayments { get; set; }
    public CurrentSaleCustomerPartyResponse CustomerParty { get; set; }
    public List<CurrentSaleFinancialDocumentResponse> FinancialDocuments { get; set; }
    public string SaleUid { get; set; }
}

/// <summary>
/// Adds no members, so it shares the base class's shape with the cancellation reply's customer
/// party.
/// </summary>
public class CurrentSaleCustomerPartyResponse : RallaDor.RestModels.Response.CompleteSaleResponseCustomerParty
{
}
