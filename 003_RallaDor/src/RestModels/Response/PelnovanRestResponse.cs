/*
 * Response shapes returned by the device's endpoints, filled by the service from the JSON body.
 * Every top-level response shares one envelope: HasError, a nullable ErrorCode, a Message, the
 * echoed TransactionHandle and, for most, a Data payload. When the HTTP call itself fails, the
 * service builds the envelope itself, setting HasError and Message and leaving Data null. A caller
 * therefore checks HasError before reading Data. The sale data nests line items, payments with
 * their card details, the customer party, financial documents and per-rate tax totals.
 */
using Newtonsoft.Json;
using RallaDor.RestModels.Request.SubModels;
using System.Collections.Generic;

namespace RallaDor.RestModels.Response
{
    public class CompleteSaleResponse
    {
        /// <summary>
        /// Starts false, so a body without the field also counts as no error; only the device or
        /// the service sets it to true.
        /// </summary>
        public bool HasError { get; set; } = false;
        /// <summary>
        /// Nullable so an absent code stays null rather than becoming 0; the login call compares
        /// this value against one specific code.
        /// </summary>
        public int? ErrorCode { get; set; }
        public string Message { get; set; }
        public TransactionHandle TransactionHandle { get; set; }
        public CompleteSaleResponseData Data { get; set; }
    }

    /// <summary>
    /// Same shape as CompleteSaleResponse and reuses CompleteSaleResponseData, so results from both
    /// endpoints are read the same way.
    /// </summary>
    public class CompletedSaleResponse
    {
        public bool HasError { get; set; } = false;
        public int? ErrorCode { get; set; }
        public string Message { get; set; }
        public TransactionHandle TransactionHandle { get; set; }
        public CompleteSaleResponseData Data { get; set; }
    }

    /// <summary>
    /// Sale record returned by the completion endpoints. Amounts are decimal, so a value such as
    /// 10.10 keeps exact cents. Any list or nested object missing from the body stays null, since
    /// deserialization leaves absent properties at their defaults.
    /// </summary>
    public class CompleteSaleResponseData
    {
        public int Id { get; set; }
        public string OrderNo { get; set; }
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
        public bool MultiPayment { get; set; }
        public bool MultiDocument { get; set; }
        public string GMUVersion { get; set; }
        public string RefererApp { get; set; }
        public string RefererAppVersion { get; set; }
        public bool SendPhoneNotification { get; set; }
        public bool SendEMailNotification { get; set; }
        /// <summary>
        /// One entry per line of the sale; null rather than empty when the body omits the array.
        /// </summary>
        public List<CompleteSaleResponseAddedSaleItem> AddedSaleItems { get; set; }
        public List<CompleteSaleResponseAddedPayment> AddedPayments { get; set; }
        public CompleteSaleResponseCustomerParty CustomerParty { get; set; }
        public List<CompleteSaleResponseFinancialDocument> FinancialDocuments { get; set; }
        public string SaleUid { get; set; }
        public bool IsInFlightSale { get; set; }
        public bool CancelRequested { get; set; }
        public List<CompleteSaleResponseTax> Taxes { get; set; }
    }

    public class CompleteSaleResponseAddedSaleItem
    {
        public int Id { get; set; }
        public int StatusId { get; set; }
        public string Name { get; set; }
        /// <summary>
        /// Quantity is double, unlike the decimal amounts around it, so fractional quantities such
        /// as 0.25 are accepted.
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

    public class CompleteSaleResponseAddedPayment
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
        /// Card-level details for this payment; null when the body carries none for it.
        /// </summary>
        public CompleteSaleResponseOnlinePayment OnlinePayment { get; set; }
        public decimal ConvertedTotal { get; set; }
        public string MediatorPaymentReference { get; set; }
    }

    public class CompleteSaleResponseOnlinePayment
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

    public class CompleteSaleResponseCustomerParty
    {
        public int Id { get; set; }
        public int CustomerTypeId { get; set; }
        public string TaxNumber { get; set; }
        public string CompanyName { get; set; }
        public string Country { get; set; }
        public string City { get; set; }
        public string District { get; set; }
    }

    /// <summary>
    /// Each document holds its numbers plus a nested type whose Cancellable flag comes from the
    /// device as sent.
    /// </summary>
    public class CompleteSaleResponseFinancialDocument
    {
        public int Id { get; set; }
        public string InvoiceNo { get; set; }
        public string DocumentNo { get; set; }
        public CompleteSaleResponseType Type { get; set; }
    }

    public class CompleteSaleResponseType
    {
        public int Id { get; set; }
        public string Name { get; set; }
        public bool Cancellable { get; set; }
    }

    /// <summary>
    /// One entry per tax rate, holding the tax and total amounts for that rate.
    /// </summary>
    public class CompleteSaleResponseTax
    {
        public decimal TaxRate { get; set; }
        public decimal TotalTaxAmount { get; set; }
        public decimal TotalAmount { get; set; }
    }

    public class GetDeviceInfoResponse
    {
        /// <summary>
        /// No initializer here, but a bool still defaults to false, so the envelope behaves like
        /// the others.
        /// </summary>
        public bool HasError { get; set; }
        public int? ErrorCode { get; set; }
        public string Message { get; set; }
        public TransactionHandle TransactionHandle { get; set; }
        public GetDeviceInfoResponseData Data { get; set; }
    }

    /// <summary>
    /// Property names are lower camel case here, while the other types use Pascal case. Newtonsoft
    /// falls back to case-insensitive name matching when deserializing, so the body binds either
    /// way.
    /// </summary>
    public class GetDeviceInfoResponseData
    {
        public string serialNumber { get; set; }
        public string fingerPrint { get; set; }
        public bool networkStatus { get; set; }
        public GetDeviceInfoResponseDataTerminalSettings terminalSettings { get; set; }
        public List<GetDeviceInfoResponseDataListTerminals> listTerminals { get; set; }
    }

    public class GetDeviceInfoResponseDataTerminalSettings
    {
        public string terminalId { get; set; }
        public string serialNumber { get; set; }
        public string model { get; set; }
        public string applicationVersion { get; set; }
        /// <summary>
        /// isActive is typed as a string while isUnattendedMode is a bool, so the body must supply
        /// text for the first and true or false for the second.
        /// </summary>
        public string isActive { get; set; }
        public string terminalSalesType { get; set; }

        public bool isUnattendedMode { get; set; }
    }

    public class GetDeviceInfoResponseDataListTerminals
    {
        public int acquirerId { get; set; }
        public string acquirerName { get; set; }
        public string terminalLabel { get; set; }
        public string terminalId { get; set; }
        public string merchantId { get; set; }
        public int loyaltyIndex { get; set; }
        /// <summary>
        /// Currency codes listed for this terminal entry; null if the body omits the list.
        /// </summary>
        public List<string> availableCurrencyList { get; set; }
    }

    /// <summary>
    /// The login envelope has no Data, and the service may clear HasError for one error code before
    /// returning it.
    /// </summary>
    public class LoginResponse
    {
        public bool HasError { get; set; } = false;
        public int? ErrorCode { get; set; }
        public string Message { get; set; }
        public TransactionHandle TransactionHandle { get; set; }
    }

    /// <summary>
    /// Carries the returnable sale in Data. Like every envelope here, Data is left null when the
    /// service reports a failed HTTP call.
    /// </summary>
    public class GetReturnableSaleResponse
    {
        public bool HasError { get; set; } = false;
        public int? ErrorCode { get; set; }
        public string Message { get; set; }
        public TransactionHandle TransactionHandle { get; set; }
        public Data Data { get; set; }
    }
}
