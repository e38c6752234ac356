/*
 * Runs PelnovanRestService and PelnovanCloudService as a client program would, against a
 * PelnovanServer started for each test. The constructor picks a free loopback port, starts the
 * server on it, points the cloud service's static BaseUrl there and writes the settings file the
 * rest service reads. Dispose stops the server and deletes the file, so each test begins unpaired.
 * Each rest call takes a TransactionHandle from H() and copies the handle's address and port into
 * the request; helpers build one fixed sale of 150, its cancel, a partial return of tea and an end
 * of day. Most tests pair and log in first, then check HasError, Message and Data.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Net;
using System.Net.Sockets;
using Newtonsoft.Json;
using Pelnovan;
using RallaDor.CloudModels.Request;
using RallaDor.RestModels;
using RallaDor.RestModels.JSON;
using RallaDor.RestModels.Request;
using RallaDor.RestModels.Request.Enums;
using RallaDor.RestModels.Request.SubModels;
using RallaDor.RestModels.Response;
using RallaDor.Services;
using Xunit;

namespace RallaDor.Tests
{
    // Each test drives RallaDor's two services against a fresh stand-in (stubs/Pelnovan) on a free
    // 127.0.0.1 port; the settings file is written where the service reads it (next to the host
    // program, which under the console runner is the runner's folder) and removed afterwards.
    public class PelnovanServiceTests : IDisposable
    {
        /// <summary>
        /// One path is shared by all tests of the class; xUnit runs a class's tests one after
        /// another, so no two tests write this file at once.
        /// </summary>
        static readonly string SettingsFile = AppDomain.CurrentDomain.BaseDirectory + "\\PelnovanConnect.json";
        readonly PelnovanServer server;
        readonly PelnovanRestService rest = new PelnovanRestService();
        readonly PelnovanCloudService cloud = new PelnovanCloudService();

        public PelnovanServiceTests()
        {
            // xUnit makes a new instance for each test, so each test has its own server on its own
            // port.
            int port = FreePort();
            server = new PelnovanServer(port);
            // BaseUrl is static, so setting it here retargets every PelnovanCloudService,
            // including the field created above.
            PelnovanCloudService.BaseUrl = "http://127.0.0.1:" + port;
            // The new file holds no pairing yet; pairing marks it, and PelnovanConnectionIsPaired
            // reads that mark. The fingerprint TEST-POS is what GetDeviceInfo later reports back.
            File.WriteAllText(SettingsFile, JsonConvert.SerializeObject(new PelnovanConnectFile
            {
                IpAddress = "127.0.0.1", PortNumber = port.ToString(), SerialNumber = Terminal.SerialNo, Fingerprint = "TEST-POS",
                UserName = Terminal.User, Password = Terminal.Password, AppToken = Cloud.AppToken, ApiKey = Cloud.ApiKey
            }));
        }

        public void Dispose()
        {
            // Deleting the file drops the pairing, so the next test's pairing check starts from
            // false.
            server.Dispose();
            File.Delete(SettingsFile);
        }

        static int FreePort()
        {
            // Port 0 asks the system for any free port. The listener is stopped again at once, so
            // the number is free but not held when the server or a test uses it.
            var l = new TcpListener(IPAddress.Loopback, 0);
            l.Start();
            int port = ((IPEndPoint)l.LocalEndpoint).Port;
            l.Stop();
            return port;
        }

        /// <summary>
        /// Each helper takes a fresh handle; a handle taken after pairing has a TransactionSequence
        /// one above the handle used for the pairing.
        /// </summary>
        TransactionHandle H() => rest.UpdateTransactionHandle(true);

        PairingResponse Pair(TransactionHandle h) => rest.Pairing(new Pairing { IpAddress = h.IpAddress, PortNumber = h.PortNumber, TransactionHandle = h });

        /// <summary>
        /// Logs in as the handle's Username, so only the password varies between calls.
        /// </summary>
        LoginResponse LogIn(string password)
        {
            var h = H();
            return rest.Login(new Login { IpAddress = h.IpAddress, PortNumber = h.PortNumber, TransactionHandle = h, LoginInfo = new LoginInfo { UserName = h.Username, Password = password } });
        }

        /// <summary>
        /// Results are not checked; tests that need a paired, logged-in terminal start with this.
        /// </summary>
        void PairAndLogIn()
        {
            Pair(H());
            LogIn(Terminal.Password);
        }

        /// <summary>
        /// The sale is 2 teas at 25 (50) plus 1 coffee at 100, 150 in all, paid in full through
        /// mediator 1; later calls look the sale up by its order number.
        /// </summary>
        CompleteSaleResponse Sell(string orderNo, CustomerParty customer = null)
        {
            var h = H();
            return rest.CompleteSale(new CompleteSale
            {
                IpAddress = h.IpAddress, PortNumber = h.PortNumber, TransactionHandle = h,
                Sale = new Sale
                {
                    OrderNo = orderNo, MainDocumentType = MainDocumentType.EFatura, GrossPrice = 150, TotalPrice = 150, CustomerParty = customer,
                    AddedSaleItems = new List<AddedSaleItems>
                    {
                        new AddedSaleItems { Name = "Tea", TaxGroupCode = "10", ItemQuantity = 2, UnitPriceAmount = 25, GrossPriceAmount = 50, TotalPriceAmount = 50 },
                        new AddedSaleItems { Name = "Coffee", TaxGroupCode = "20", ItemQuantity = 1, UnitPriceAmount = 100, GrossPriceAmount = 100, TotalPriceAmount = 100 }
                    },
                    PaymentInformations = new List<PaymentInformations> { new PaymentInformations { Mediator = 1, Amount = 150 } }
                }
            });
        }

        CancelSaleResponse Cancel(string orderNo)
        {
            var h = H();
            return rest.CancelSale(new CancelSale { IpAddress = h.IpAddress, PortNumber = h.PortNumber, TransactionHandle = h, Sale = new CancelSales { OrderNo = orderNo } });
        }

        GetReturnableSaleResponse Returnable(string orderNo)
        {
            var h = H();
            // A null orderNo sends no Sale at all, which Server_error_comes_back_as_an_error
            // relies on.
            return rest.GetReturnableSale(new GetReturnableSale { IpAddress = h.IpAddress, PortNumber = h.PortNumber, TransactionHandle = h, Sale = orderNo == null ? null : new GetReturnableSaleModel { OrderNo = orderNo } });
        }

        ReturnSaleResponse Return(CompleteSaleResponseData sale, double teas)
        {
            var h = H();
            // Returns teas of the first line, the tea at 25, against the sale's first payment;
            // with teas = 1, both the return amount and the refund are 25.
            return rest.PartialReturn(new PartialReturn
            {
                IpAddress = h.IpAddress, PortNumber = h.PortNumber, TransactionHandle = h,
                Sale = new ReturnSale
                {
                    RelatedSaleId = sale.Id,
                    AddedSaleItems = new List<ReturnAddedSaleItems> { new ReturnAddedSaleItems { RelatedSaleItemId = sale.AddedSaleItems[0].Id, ItemQuantity = teas, UnitPriceAmount = 25, ReturnAmount = 25 * teas } },
                    PaymentInformations = new List<ReturnPaymentInformations> { new ReturnPaymentInformations { Mediator = 1, RelatedPaymentId = sale.AddedPayments[0].Id, Amount = 25 * teas } }
                }
            });
        }

        PerformEodResponse EndOfDay()
        {
            var h = H();
            return rest.PerformEod(new PerformEODs { IpAddress = h.IpAddress, PortNumber = h.PortNumber, TransactionHandle = h, PerformEOD = new PerformEodSale { AdditionalInfo = new PerformEodSaleAdditionalInfo() } });
        }

        [Fact]
        public void Pairing_marks_the_settings_file_and_login_opens_the_session()
        {
            Assert.False(rest.PelnovanConnectionIsPaired());
            var h = H();
            Assert.False(Pair(h).HasError);
            Assert.True(rest.PelnovanConnectionIsPaired());
            Assert.Equal(h.TransactionSequence + 1, H().TransactionSequence);

            // A wrong password gives an error, and the right one opens the session.
            Assert.True(LogIn("wrong").HasError);
            Assert.False(LogIn(Terminal.Password).HasError);
            var again = LogIn(Terminal.Password);   // "already logged in" (82) counts as success
            Assert.False(again.HasError);
            Assert.Equal(82, again.ErrorCode);
        }

        [Fact]
        public void Unpaired_calls_and_a_refused_pairing_come_back_as_errors()
        {
            var h = H();
            // Before pairing, the terminal answers with an error whose message is "Device is not
            // paired".
            var info = rest.GetDeviceInfo(new GetDeviceInfo { IpAddress = h.IpAddress, PortNumber = h.PortNumber, TransactionHandle = h, DeviceInfo = new DeviceInfo { AdditionalInfo = new DeviceInfoAdditionalInfo() } });
            Assert.True(info.HasError);
            Assert.Equal("Device is not paired", info.Message);

            // With a serial number other than the terminal's, pairing is refused and the service
            // stays unpaired; Message repeats the first entry of Errors.
            h.SerialNumber = "OTHER";
            var pairing = Pair(h);
            Assert.True(pairing.HasError);
            Assert.Equal(pairing.Errors[0], pairing.Message);
            Assert.False(rest.PelnovanConnectionIsPaired());
        }

        [Fact]
        public void GetDeviceInfo_reports_the_paired_terminal()
        {
            PairAndLogIn();
            var h = H();
            // Only serialNumber, fingerPrint and terminalSettings are asked for, so listTerminals
            // comes back null.
            var info = rest.GetDeviceInfo(new GetDeviceInfo { IpAddress = h.IpAddress, PortNumber = h.PortNumber, TransactionHandle = h, DeviceInfo = new DeviceInfo { AdditionalInfo = new DeviceInfoAdditionalInfo { serialNumber = true, fingerPrint = true, terminalSettings = true } } });
            Assert.False(info.HasError);
            Assert.Equal(Terminal.SerialNo, info.Data.serialNumber);
            Assert.Equal("TEST-POS", info.Data.fingerPrint);
            Assert.Equal(Terminal.SerialNo, info.Data.terminalSettings.serialNumber);
            Assert.Null(info.Data.listTerminals);
        }

        [Fact]
        public void CompleteSale_is_kept_and_CompletedSale_fetches_it_by_order()
        {
            PairAndLogIn();
            var sale = Sell("A1");
            Assert.False(sale.HasError);
            Assert.Equal(21.22m, sale.Data.TotalVATAmount);
            var h = H();
            var fetched = rest.CompletedSale(new CompletedSale { IpAddress = h.IpAddress, PortNumber = h.PortNumber, TransactionHandle = h, Sale = new CompletedSaleModel { OrderNo = "A1" } });
            Assert.Equal(sale.Data.Id, fetched.Data.Id);
            Assert.Equal(new[] { "Tea", "Coffee" }, fetched.Data.AddedSaleItems.ConvertAll(i => i.Name));
            Assert.Equal(150m, fetched.Data.AddedPayments[0].PaymentAmount);
            // Selling order A1 a second time is refused.
            Assert.True(Sell("A1").HasError);
        }

        [Fact]
        public void CurrentSale_takes_a_payment()
        {
            PairAndLogIn();
            var h = H();
            // A current sale carries only a total and its payment, with no order number or items:
            // 40 paid against 40.
            var sale = rest.CurrentSale(new CurrentSale { IpAddress = h.IpAddress, PortNumber = h.PortNumber, TransactionHandle = h, Sale = new CurrentSales { TotalAmount = 40, PaymentInformations = new List<PaymentInformations> { new PaymentInformations { Mediator = 1, Amount = 40 } } } });
            Assert.False(sale.HasError);
            Assert.Equal(40m, sale.Data.TotalPrice);
            Assert.Equal(40m, sale.Data.AddedPayments[0].PaymentAmount);
        }

        [Fact]
        public void CancelSale_cancels_a_sale_once()
        {
            PairAndLogIn();
            Sell("C1");
            var cancelled = Cancel("C1");
            Assert.False(cancelled.HasError);
            // The cancelled sale comes back with StatusId 2, and cancelling it again is refused.
            Assert.Equal(2, cancelled.Data.StatusId);
            Assert.True(Cancel("C1").HasError);
        }

        [Fact]
        public void PartialReturn_takes_part_GetReturnableSale_shows_the_rest_and_more_is_refused()
        {
            PairAndLogIn();
            var sale = Sell("R1").Data;
            // Returning 1 of the 2 teas gives 25, linked to the sale through RelatedSaleId.
            var returned = Return(sale, 1);
            Assert.False(returned.HasError);
            Assert.Equal(sale.Id, returned.Data.RelatedSaleId);
            Assert.Equal(25m, returned.Data.TotalPrice);

            var left = Returnable("R1").Data;
            // One tea stays returnable and MediatorRefundableAmount[1] is 150 − 25 = 125;
            // returning 2 more teas exceeds the 1 left and is refused.
            Assert.Equal(1, left.AddedSaleItems[0].ReturnableQuantity);
            Assert.Equal(125m, left.MediatorRefundableAmount[1]);
            Assert.True(Return(sale, 2).HasError);
        }

        [Fact]
        public void GetTurmobInfo_finds_a_customer_the_terminal_has_seen()
        {
            PairAndLogIn();
            // The customer comes from this sale: GetTurmobInfo finds its name by tax number, and
            // an unseen number gives an error.
            Sell("T1", new CustomerParty { CustomerType = CustomerType.TuzelKisi, CompanyName = "Acme Ltd", TaxNumber = "1234567890" });
            var h = H();
            var found = rest.GetTurmobInfo(new TurmobInfo { IpAddress = h.IpAddress, PortNumber = h.PortNumber, TransactionHandle = h, TurmobInput = new TurmobInput { Vkn = "1234567890" } });
            Assert.Equal("Acme Ltd", found.Data.TurmobInfo.unvan);
            var unknown = rest.GetTurmobInfo(new TurmobInfo { IpAddress = h.IpAddress, PortNumber = h.PortNumber, TransactionHandle = h, TurmobInput = new TurmobInput { Vkn = "999" } });
            Assert.True(unknown.HasError);
        }

        [Fact]
        public void PerformEod_totals_the_day_and_starts_a_new_one()
        {
            PairAndLogIn();
            Return(Sell("E1").Data, 1);
            Sell("E2");
            var eod = EndOfDay();
            Assert.False(eod.HasError);
            // E1 and E2 make 2 sales of 150 each (300), returning one tea makes 1 return of 25,
            // and 300 − 25 = 275 net; nothing was cancelled.
            Assert.Equal("Day 1 closed: 2 sales 300.00, 0 cancelled, 1 returns 25.00, net 275.00", eod.Message);
            Assert.True(Cancel("E2").HasError);   // a closed day's sale can no longer be cancelled
            // The second end of day counts from zero, because the first one started day 2.
            Assert.StartsWith("Day 2 closed: 0 sales", EndOfDay().Message);
        }

        [Fact]
        public void Payment_link_is_created_checked_and_cancelled()
        {
            // Valid credentials give the token that authorizes the link calls below.
            var token = cloud.Authenticate(new AuthenticateRequest { AppToken = Cloud.AppToken, ApiKey = Cloud.ApiKey }).AccessToken;
            var link = cloud.PaymentLink(new PaymentLinkRequest
            {
                AccessToken = token, PaymentLinkReference = "L1", PaymentAmount = 80, CurrencyCode = "TRY",
                Request = new PaymentLinkRequestRequest { Sale = new PaymentLinkRequestSale { TotalPrice = 80, GrossPrice = 80, SelectedTerminals = new List<string> { Terminal.SerialNo } } }
            });
            Assert.True(link.Success);
            var check = new CheckLinkRequest { AccessToken = token, PaymentLinkId = link.Data.Id, PaymentLinkReference = "L1" };
            var waiting = cloud.CheckLink(check);
            // Right after creation, the check reports the same status the link was created with
            // and an amount of 80.
            Assert.Equal(link.Data.StatusId, waiting.Data.StatusId);
            Assert.Equal(80, waiting.Data.PaymentAmount);

            // The cancel names the sale by the link's PaymentCode. After it, the check reports
            // "Payment link cancelled", a second cancel fails, and an unknown reference also
            // fails.
            var cancel = new PaymentLinkIptalRequest { AccessToken = token, PaymentLinkReference = "L1", PaymentAmount = 80, Request = new PaymentLinkIptalRequestRequest { Sale = new PaymentLinkIptalRequestSale { SaleNumber = link.Data.PaymentCode } } };
            Assert.True(cloud.PaymentLinkIptal(cancel).Success);
            Assert.Equal("Payment link cancelled", cloud.CheckLink(check).Message);
            Assert.False(cloud.PaymentLinkIptal(cancel).Success);
            Assert.False(cloud.CheckLink(new CheckLinkRequest { AccessToken = token, PaymentLinkReference = "NONE" }).Success);
        }

        [Fact]
        public void Wrong_credentials_and_a_wrong_token_are_refused()
        {
            // A wrong ApiKey yields a null token rather than a thrown error; a wrong token on
            // CheckLink yields Success false and no Data.
            Assert.Null(cloud.Authenticate(new AuthenticateRequest { AppToken = Cloud.AppToken, ApiKey = "wrong" }).AccessToken);
            var link = cloud.CheckLink(new CheckLinkRequest { AccessToken = "wrong", PaymentLinkId = 1 });
            Assert.False(link.Success);
            Assert.Null(link.Data);
        }

        [Fact]
        public void Terminal_not_listening_comes_back_as_the_service_reports_it()
        {
            var h = H();
            // FreePort gives a port where nothing listens; the failed connection comes back as an
            // error response with a message and no Data, not as an exception.
            var sale = rest.CompletedSale(new CompletedSale { IpAddress = "127.0.0.1", PortNumber = FreePort().ToString(), TransactionHandle = h, Sale = new CompletedSaleModel { OrderNo = "X" } });
            Assert.True(sale.HasError);
            Assert.False(string.IsNullOrEmpty(sale.Message));
            Assert.Null(sale.Data);
        }

        [Fact]
        public void Server_error_comes_back_as_an_error()
        {
            PairAndLogIn();
            // The server's failure reply comes back as HasError with null Data, not as a thrown
            // exception.
            var r = Returnable(null);   // the terminal cannot read a request without a sale: HTTP 500
            Assert.True(r.HasError);
            Assert.Null(r.Data);
        }
    }
}
