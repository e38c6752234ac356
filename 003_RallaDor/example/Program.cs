// Example: pairs with the payment terminal, logs in, reads its device info, completes a sale,
// fetches it, takes an amount-only sale for a customer, looks the customer up, cancels that sale,
// returns part of the first and performs the end of day, then signs in to the cloud service and creates, checks and
// cancels a payment link, printing each response. The terminal's address and the credentials come
// from PelnovanConnect.json next to this program; the cloud's address is the first argument.
using System;
using System.Collections.Generic;
using Newtonsoft.Json;
using RallaDor.CloudModels.Request;
using RallaDor.RestModels;
using RallaDor.RestModels.Request;
using RallaDor.RestModels.Request.Enums;
using RallaDor.RestModels.Request.SubModels;
using RallaDor.Services;

/// <summary>
/// Each terminal request after Pairing asks UpdateTransactionHandle(true) for a fresh handle
/// instead of reusing h, while IpAddress and PortNumber are repeated on every request from the
/// first handle.
/// </summary>
class Program
{
    /// <summary>
    /// The whole response is serialized with Newtonsoft's default settings, so null fields are
    /// printed too, and the trailing newline leaves a blank line between calls.
    /// </summary>
    static void Show(string call, object response) => Console.WriteLine($"{call}: {JsonConvert.SerializeObject(response)}\n");

    static void Main(string[] args)
    {
        // The cloud address is set on a static property before any PelnovanCloudService is
        // created; with no argument the property is left as it is.
        if (args.Length > 0) PelnovanCloudService.BaseUrl = args[0];
        var rest = new PelnovanRestService();
        // h supplies everything the run needs besides the order number: terminal address and port,
        // login user and password, the cloud app token and API key, and the serial number later
        // put in SelectedTerminals.
        var h = rest.UpdateTransactionHandle(true);
        // The order number is "ORD-" followed by fourteen digits of local time down to the second,
        // so two runs within the same second produce the same number; CompletedSale and
        // GetReturnableSale look the sale up by it, and the link reference is derived from it.
        string ip = h.IpAddress, port = h.PortNumber, orderNo = "ORD-" + DateTime.Now.ToString("yyyyMMddHHmmss");

        Show("Pairing", rest.Pairing(new Pairing { IpAddress = ip, PortNumber = port, TransactionHandle = h }));
        Show("PelnovanConnectionIsPaired", rest.PelnovanConnectionIsPaired());
        Show("Login", rest.Login(new Login { IpAddress = ip, PortNumber = port, TransactionHandle = rest.UpdateTransactionHandle(true), LoginInfo = new LoginInfo { UserName = h.Username, Password = h.Password } }));
        Show("GetDeviceInfo", rest.GetDeviceInfo(new GetDeviceInfo { IpAddress = ip, PortNumber = port, TransactionHandle = rest.UpdateTransactionHandle(true), DeviceInfo = new DeviceInfo { AdditionalInfo = new DeviceInfoAdditionalInfo { serialNumber = true, terminalSettings = true, networkStatus = true } } }));

        // The totals agree line by line: Çay 2 × 25 = 50 and Kahve 1 × 100 = 100, giving
        // GrossPrice and TotalPrice of 150, which the single payment of 150 covers.
        var sale = rest.CompleteSale(new CompleteSale
        {
            IpAddress = ip, PortNumber = port, TransactionHandle = rest.UpdateTransactionHandle(true),
            Sale = new Sale
            {
                RefererApp = "RallaDor.Example", RefererAppVersion = "1.0", OrderNo = orderNo, MainDocumentType = MainDocumentType.EFatura, GrossPrice = 150, TotalPrice = 150,
                AddedSaleItems = new List<AddedSaleItems>
                {
                    new AddedSaleItems { Name = "Çay", UnitCode = "C62", TaxGroupCode = "10", ItemQuantity = 2, UnitPriceAmount = 25, GrossPriceAmount = 50, TotalPriceAmount = 50 },
                    new AddedSaleItems { Name = "Kahve", UnitCode = "C62", TaxGroupCode = "20", ItemQuantity = 1, UnitPriceAmount = 100, GrossPriceAmount = 100, TotalPriceAmount = 100 }
                },
                PaymentInformations = new List<PaymentInformations> { new PaymentInformations { Mediator = 1, Amount = 150 } }
            }
        });
        // sale is kept because PartialReturn reads from it the sale id, the first item's id and
        // the first payment's id, so those reads need Data and both lists to be filled.
        Show("CompleteSale", sale);
        Show("CompletedSale", rest.CompletedSale(new CompletedSale { IpAddress = ip, PortNumber = port, TransactionHandle = rest.UpdateTransactionHandle(true), Sale = new CompletedSaleModel { OrderNo = orderNo } }));
        // This sale carries only a total of 40 and a payment of 40, with no items, plus a customer
        // of type GercekKisi; the OrderNo in its response is what CancelSale later cancels.
        var current = rest.CurrentSale(new CurrentSale { IpAddress = ip, PortNumber = port, TransactionHandle = rest.UpdateTransactionHandle(true), Sale = new CurrentSales { RefererApp = "RallaDor.Example", RefererAppVersion = "1.0", TotalAmount = 40, PaymentInformations = new List<PaymentInformations> { new PaymentInformations { Mediator = 1, Amount = 40 } }, CustomerParty = new CustomerParty { CustomerType = CustomerType.GercekKisi, FirstName = "Ayşe", FamilyName = "Yılmaz", TaxNumber = "11111111111" } } });
        Show("CurrentSale", current);
        // The lookup uses the same 11-digit number given above as the customer's tax number.
        Show("GetTurmobInfo", rest.GetTurmobInfo(new TurmobInfo { IpAddress = ip, PortNumber = port, TransactionHandle = rest.UpdateTransactionHandle(true), TurmobInput = new TurmobInput { Tckn = "11111111111" } }));
        Show("CancelSale", rest.CancelSale(new CancelSale { IpAddress = ip, PortNumber = port, TransactionHandle = rest.UpdateTransactionHandle(true), Sale = new CancelSales { OrderNo = current.Data.OrderNo } }));
        // One of the two Çay is taken back: ReturnAmount 25 = 1 × 25, and the refund of 25 is set
        // against the first payment of the sale; items and payments are named by the ids the
        // terminal returned, not by the request's values.
        Show("PartialReturn", rest.PartialReturn(new PartialReturn
        {
            IpAddress = ip, PortNumber = port, TransactionHandle = rest.UpdateTransactionHandle(true),
            Sale = new ReturnSale
            {
                RefererApp = "RallaDor.Example", RefererAppVersion = "1.0", RelatedSaleId = sale.Data.Id,
                AddedSaleItems = new List<ReturnAddedSaleItems> { new ReturnAddedSaleItems { RelatedSaleItemId = sale.Data.AddedSaleItems[0].Id, ItemQuantity = 1, UnitPriceAmount = 25, ReturnAmount = 25 } },
                PaymentInformations = new List<ReturnPaymentInformations> { new ReturnPaymentInformations { Mediator = 1, RelatedPaymentId = sale.Data.AddedPayments[0].Id, Amount = 25 } }
            }
        }));
        // This is asked after PartialReturn, by the first sale's order number.
        Show("GetReturnableSale", rest.GetReturnableSale(new GetReturnableSale { IpAddress = ip, PortNumber = port, TransactionHandle = rest.UpdateTransactionHandle(true), Sale = new GetReturnableSaleModel { OrderNo = orderNo } }));
        // End of day runs last among the terminal calls, with an empty AdditionalInfo.
        Show("PerformEod", rest.PerformEod(new PerformEODs { IpAddress = ip, PortNumber = port, TransactionHandle = rest.UpdateTransactionHandle(true), PerformEOD = new PerformEodSale { AdditionalInfo = new PerformEodSaleAdditionalInfo() } }));

        var cloud = new PelnovanCloudService();
        // The cloud calls carry no terminal address; the AccessToken from this response goes into
        // every following cloud request.
        var auth = cloud.Authenticate(new AuthenticateRequest { AppToken = h.AppToken, ApiKey = h.ApiKey });
        Show("Authenticate", auth);
        // The link sells one item at 80, so gross, total and payment are all 80; MainDocumentType
        // is sent here as the enum's int value, while CompleteSale takes the enum itself.
        var link = cloud.PaymentLink(new PaymentLinkRequest
        {
            AccessToken = auth.AccessToken, LinkType = "Sale", PaymentLinkReference = "LNK-" + orderNo, PaymentAmount = 80, CurrencyCode = "TRY", ApplicationName = "RallaDor.Example",
            Request = new PaymentLinkRequestRequest
            {
                Sale = new PaymentLinkRequestSale
                {
                    RefererApp = "RallaDor.Example", RefererAppVersion = "1.0", TotalPrice = 80, GrossPrice = 80, MainDocumentType = (int)MainDocumentType.EFatura, SelectedTerminals = new List<string> { h.SerialNumber },
                    AddedSaleItems = new List<PaymentLinkRequestAddedSaleItem> { new PaymentLinkRequestAddedSaleItem { Name = "Pasta", UnitCode = "C62", TaxGroupCode = "10", ItemQuantity = 1, UnitPriceAmount = 80, GrossPriceAmount = 80, TotalPriceAmount = 80 } },
                    PaymentInformations = new List<PaymentLinkRequestPaymentInformation> { new PaymentLinkRequestPaymentInformation { Mediator = 1, Amount = 80 } }
                }
            }
        });
        Show("PaymentLink", link);
        // check is built once from the created link's id and reference and sent both before and
        // after the cancel, so the two printed results can be compared.
        var check = new CheckLinkRequest { AccessToken = auth.AccessToken, PaymentLinkId = link.Data.Id, PaymentLinkReference = link.Data.PaymentLinkReference };
        Show("CheckLink", cloud.CheckLink(check));
        // The cancel request repeats the link reference and the amount of 80 with LinkType
        // "Cancel", and names the sale by the link's PaymentCode.
        Show("PaymentLinkIptal", cloud.PaymentLinkIptal(new PaymentLinkIptalRequest
        {
            AccessToken = auth.AccessToken, LinkType = "Cancel", PaymentLinkReference = link.Data.PaymentLinkReference, PaymentAmount = 80, CurrencyCode = "TRY", ApplicationName = "RallaDor.Example",
            Request = new PaymentLinkIptalRequestRequest { Sale = new PaymentLinkIptalRequestSale { SaleNumber = link.Data.PaymentCode } }
        }));
        Show("CheckLink", cloud.CheckLink(check));
    }
}
