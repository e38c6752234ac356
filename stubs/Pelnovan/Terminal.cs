// Stand-in for the payment terminal's local REST service (what RallaDor's PelnovanRestService
// calls): pairing, cashier login, device info, sales kept with their items and payments, cancel,
// partial return, tax-id lookup among the customers it has seen, and end of day.
using System;
using System.Collections.Generic;
using System.Linq;
using Newtonsoft.Json;
using Newtonsoft.Json.Linq;
using RallaDor.RestModels;
using RallaDor.RestModels.Request;
using RallaDor.RestModels.Request.SubModels;

namespace Pelnovan
{
    public class Terminal
    {
        // The device's own serial number and its cashier account.
        public const string SerialNo = "PLN0000001", User = "kasiyer", Password = "1234";
        const int SaleType = 1, ReturnType = 2, Done = 1, Cancelled = 2;
        static readonly string[] Paths = { "/Login", "/GetDeviceInfo", "/GetTurmobInfo", "/CompleteSale", "/CompletedSale", "/CurrentSale", "/CancelSale", "/GetReturnableSale", "/PartialReturn", "/PerformEOD" };

        readonly HashSet<string> paired = new HashSet<string>();
        readonly List<SaleRec> sales = new List<SaleRec>();
        string cashier;
        int day = 1, lastId;

        internal object Handle(string path, string body)
        {
            var h = JObject.Parse(body)["TransactionHandle"]?.ToObject<TransactionHandle>();
            if (path == "/Pairing")
            {
                if (h?.SerialNumber != SerialNo || string.IsNullOrEmpty(h.Fingerprint))
                    return Fail(h, 10, $"Pairing refused: serial number must be {SerialNo} and a fingerprint is needed");
                paired.Add(h.Fingerprint);
                return Ok(h, null, "Paired");
            }
            if (!Paths.Contains(path)) return null;
            if (h?.SerialNumber != SerialNo || !paired.Contains(h.Fingerprint)) return Fail(h, 11, "Device is not paired");
            if (path == "/Login") return Login(h, Read<Login>(body).LoginInfo);
            if (path == "/GetDeviceInfo") return DeviceInfo(h, Read<GetDeviceInfo>(body).DeviceInfo.AdditionalInfo);
            if (path == "/GetTurmobInfo") return Turmob(h, Read<TurmobInfo>(body).TurmobInput);
            if (cashier == null) return Fail(h, 12, "No cashier is logged in");
            switch (path)
            {
                case "/CompleteSale": return CompleteSale(h, Read<CompleteSale>(body).Sale);
                case "/CurrentSale": return CurrentSale(h, Read<CurrentSale>(body).Sale);
                case "/CompletedSale": return Found(h, Read<CompletedSale>(body).Sale.OrderNo, false, s => Ok(h, s));
                case "/GetReturnableSale": return Found(h, Read<GetReturnableSale>(body).Sale.OrderNo, true, s => Ok(h, s));
                case "/CancelSale": return Found(h, Read<CancelSale>(body).Sale.OrderNo, true, s => Cancel(h, s));
                case "/PartialReturn": return PartialReturn(h, Read<PartialReturn>(body).Sale);
                default: return EndOfDay(h);
            }
        }

        static T Read<T>(string body) => JsonConvert.DeserializeObject<T>(body);
        static decimal M(double d) => Math.Round((decimal)d, 2);
        static object Ok(TransactionHandle h, object data, string message = null) => new { HasError = false, Message = message, TransactionHandle = h, Data = data };
        static object Fail(TransactionHandle h, int code, string message) => new { HasError = true, ErrorCode = code, Message = message, Errors = new[] { message }, TransactionHandle = h };

        object Login(TransactionHandle h, LoginInfo login)
        {
            if (login?.UserName != User || login.Password != Password) return Fail(h, 81, "Wrong user name or password");
            if (cashier == login.UserName) return Fail(h, 82, $"{cashier} is already logged in");
            cashier = login.UserName;
            return Ok(h, null, $"{cashier} logged in");
        }

        object DeviceInfo(TransactionHandle h, DeviceInfoAdditionalInfo a) => Ok(h, new
        {
            serialNumber = a.serialNumber ? SerialNo : null,
            fingerPrint = a.fingerPrint ? h.Fingerprint : null,
            networkStatus = a.networkStatus,
            terminalSettings = a.terminalSettings ? new { terminalId = "T" + SerialNo, serialNumber = SerialNo, model = "stand-in", applicationVersion = "1.0", isActive = "true", terminalSalesType = "sale", isUnattendedMode = false } : null,
            listTerminals = a.listTerminals ? new[] { new { acquirerId = 1, acquirerName = "stand-in bank", terminalLabel = "POS", terminalId = "T" + SerialNo, merchantId = "M" + SerialNo, loyaltyIndex = 0, availableCurrencyList = new[] { "TRY" } } } : null
        });

        object Turmob(TransactionHandle h, TurmobInput q)
        {
            string no = q?.Vkn ?? q?.Tckn;
            var c = sales.Select(s => s.Customer).LastOrDefault(x => no != null && x?.TaxNumber == no);
            if (c == null) return Fail(h, 50, $"No taxpayer record for {no}");
            return Ok(h, new { TurmobInfo = new { vkn = q.Vkn, tckn = q.Tckn, ad = c.FirstName, soyad = c.FamilyName, unvan = c.CompanyName, kimlikUnvani = c.CompanyName ?? $"{c.FirstName} {c.FamilyName}" } });
        }

        object CompleteSale(TransactionHandle h, Sale s)
        {
            if (s?.AddedSaleItems == null || s.AddedSaleItems.Count == 0) return Fail(h, 20, "The sale has no items");
            if (sales.Any(x => x.TypeId == SaleType && x.OrderNo == s.OrderNo)) return Fail(h, 21, $"Order {s.OrderNo} is already completed");
            decimal total = M(s.TotalPrice), items = s.AddedSaleItems.Sum(i => M(i.TotalPriceAmount)), paid = (s.PaymentInformations ?? new List<PaymentInformations>()).Sum(p => M(p.Amount));
            if (items != total || paid != total) return Fail(h, 22, $"Items ({items}) and payments ({paid}) must both come to the total ({total})");
            if (s.AddedSaleItems.Any(i => !int.TryParse(i.TaxGroupCode, out int r) || r < 0 || r > 100)) return Fail(h, 23, "Tax group code must be the VAT percent");
            var sale = NewSale(SaleType, s.OrderNo, s.RefererApp, s.RefererAppVersion, total, M(s.GrossPrice), (int)s.MainDocumentType);
            sale.Customer = s.CustomerParty;
            foreach (var i in s.AddedSaleItems)
            {
                decimal rate = int.Parse(i.TaxGroupCode), line = M(i.TotalPriceAmount);
                sale.AddedSaleItems.Add(new ItemRec { Id = ++lastId, SaleId = sale.Id, Name = i.Name, ItemQuantity = i.ItemQuantity, UnitPriceAmount = M(i.UnitPriceAmount), GrossPriceAmount = M(i.GrossPriceAmount), TotalPriceAmount = line, VATRate = rate, VATAmount = Math.Round(line * rate / (100 + rate), 2), TaxGroupId = (int)rate, UnitName = i.UnitCode, IsGeneric = i.IsGeneric, ReservedText = i.ReservedText });
            }
            AddPayments(sale, s.PaymentInformations.Select(p => (p.Mediator, M(p.Amount))));
            return Ok(h, Keep(sale));
        }

        object CurrentSale(TransactionHandle h, CurrentSales s)
        {
            decimal paid = (s?.PaymentInformations ?? new List<PaymentInformations>()).Sum(p => M(p.Amount));
            if (s == null || s.TotalAmount <= 0 || paid != s.TotalAmount) return Fail(h, 22, $"Payments ({paid}) must come to the amount ({s?.TotalAmount})");
            var sale = NewSale(SaleType, null, s.RefererApp, s.RefererAppVersion, s.TotalAmount, s.TotalAmount, 0);
            sale.OrderNo = sale.SaleNumber;
            sale.Customer = s.CustomerParty;
            AddPayments(sale, s.PaymentInformations.Select(p => (p.Mediator, M(p.Amount))));
            return Ok(h, Keep(sale));
        }

        object Found(TransactionHandle h, string orderNo, bool mustBeOpen, Func<SaleRec, object> then)
        {
            var s = sales.Find(x => x.TypeId == SaleType && x.OrderNo == orderNo);
            if (s == null) return Fail(h, 30, $"No sale with order {orderNo}");
            if (mustBeOpen && s.StatusId == Cancelled) return Fail(h, 31, $"Sale {s.SaleNumber} is cancelled");
            return then(s);
        }

        object Cancel(TransactionHandle h, SaleRec s)
        {
            if (s.Day != day) return Fail(h, 32, $"Day {s.Day} is closed: sale {s.SaleNumber} can only be returned");
            if (s.AddedSaleItems.Any(i => i.ReturnedQuantity > 0)) return Fail(h, 33, $"Sale {s.SaleNumber} has returns and cannot be cancelled");
            s.StatusId = Cancelled;
            s.AddedSaleItems.ForEach(i => i.StatusId = Cancelled);
            s.AddedPayments.ForEach(p => { p.StatusId = Cancelled; p.RemainingVoidableAmount = 0; });
            return Ok(h, s);
        }

        object PartialReturn(TransactionHandle h, ReturnSale r)
        {
            var s = sales.Find(x => x.TypeId == SaleType && x.Id == r.RelatedSaleId);
            if (s == null || s.StatusId == Cancelled) return Fail(h, 30, $"No open sale with id {r.RelatedSaleId}");
            var lines = new List<(ItemRec item, double qty, decimal amount)>();
            foreach (var ri in r.AddedSaleItems ?? new List<ReturnAddedSaleItems>())
            {
                var item = s.AddedSaleItems.Find(i => i.Id == ri.RelatedSaleItemId);
                if (item == null) return Fail(h, 40, $"Sale {s.SaleNumber} has no item {ri.RelatedSaleItemId}");
                decimal amount = ri.ReturnAmount > 0 ? M(ri.ReturnAmount) : Math.Round(item.UnitPriceAmount * (decimal)ri.ItemQuantity, 2);
                if (ri.ItemQuantity <= 0 || ri.ItemQuantity > item.ReturnableQuantity + 1e-9 || amount > item.ReturnableAmount)
                    return Fail(h, 41, $"Only {item.ReturnableQuantity} of {item.Name} ({item.ReturnableAmount}) can be returned");
                lines.Add((item, ri.ItemQuantity, amount));
            }
            var pays = new List<(PayRec pay, decimal amount)>();
            foreach (var rp in r.PaymentInformations ?? new List<ReturnPaymentInformations>())
            {
                var pay = s.AddedPayments.Find(p => p.Id == rp.RelatedPaymentId);
                if (pay == null || M(rp.Amount) > pay.RemainingVoidableAmount) return Fail(h, 42, $"Payment {rp.RelatedPaymentId} cannot refund {rp.Amount}");
                pays.Add((pay, M(rp.Amount)));
            }
            decimal total = lines.Sum(l => l.amount);
            if (lines.Count == 0 || pays.Sum(p => p.amount) != total) return Fail(h, 43, $"Refunds ({pays.Sum(p => p.amount)}) must come to the returned amount ({total})");
            var ret = NewSale(ReturnType, s.OrderNo, r.RefererApp, r.RefererAppVersion, total, total, 0);
            ret.RelatedSaleId = s.Id;
            foreach (var l in lines)
            {
                l.item.ReturnedQuantity += l.qty;
                l.item.ReturnedAmount += l.amount;
                ret.AddedSaleItems.Add(new ItemRec { Id = ++lastId, SaleId = ret.Id, RelatedSaleItemId = l.item.Id, Name = l.item.Name, ItemQuantity = l.qty, UnitPriceAmount = l.item.UnitPriceAmount, GrossPriceAmount = l.amount, TotalPriceAmount = l.amount, VATRate = l.item.VATRate, VATAmount = Math.Round(l.amount * l.item.VATRate / (100 + l.item.VATRate), 2), TaxGroupId = l.item.TaxGroupId, UnitName = l.item.UnitName });
            }
            pays.ForEach(p => p.pay.RemainingVoidableAmount -= p.amount);
            AddPayments(ret, pays.Select(p => (p.pay.PaymentMediatorId, p.amount)));
            return Ok(h, Keep(ret));
        }

        object EndOfDay(TransactionHandle h)
        {
            var today = sales.Where(s => s.Day == day && s.StatusId == Done).ToList();
            decimal sold = today.Where(s => s.TypeId == SaleType).Sum(s => s.TotalPrice), returned = today.Where(s => s.TypeId == ReturnType).Sum(s => s.TotalPrice);
            string message = FormattableString.Invariant($"Day {day} closed: {today.Count(s => s.TypeId == SaleType)} sales {sold:0.00}, {sales.Count(s => s.Day == day && s.StatusId == Cancelled)} cancelled, {today.Count(s => s.TypeId == ReturnType)} returns {returned:0.00}, net {sold - returned:0.00}");
            day++;
            return Ok(h, null, message);
        }

        SaleRec NewSale(int type, string orderNo, string app, string appVersion, decimal total, decimal gross, int documentType)
        {
            int id = ++lastId;
            return new SaleRec { Id = id, TypeId = type, OrderNo = orderNo, SaleNumber = $"{day}-{sales.Count(s => s.Day == day) + 1}", Day = day, RefererApp = app, RefererAppVersion = appVersion, TotalPrice = total, GrossPrice = gross, DocumentType = documentType };
        }

        void AddPayments(SaleRec sale, IEnumerable<(int mediator, decimal amount)> payments)
        {
            foreach (var p in payments)
                sale.AddedPayments.Add(new PayRec { Id = ++lastId, SaleId = sale.Id, PaymentMediatorId = p.mediator, PaymentTypeId = p.mediator, PaymentAmount = p.amount, RemainingVoidableAmount = sale.TypeId == SaleType ? p.amount : 0 });
        }

        SaleRec Keep(SaleRec sale)
        {
            sale.TotalVATAmount = sale.AddedSaleItems.Sum(i => i.VATAmount);
            sales.Add(sale);
            return sale;
        }

        // One record serves every reply's Data shape (CompleteSale, CurrentSale, CancelSale,
        // GetReturnableSale, PartialReturn): each client type reads the fields it has.
        class SaleRec
        {
            public int Id, TypeId, StatusId = Done, RelatedSaleId, MerchantId = 1, TerminalId = 1;
            public string OrderNo, SaleNumber, RefererApp, RefererAppVersion, TerminalSerialNo = SerialNo, SaleUid = Guid.NewGuid().ToString();
            public decimal GrossPrice, TotalPrice, TotalVATAmount;
            public List<ItemRec> AddedSaleItems = new List<ItemRec>();
            public List<PayRec> AddedPayments = new List<PayRec>();
            [JsonIgnore] public int Day, DocumentType;
            [JsonIgnore] public CustomerParty Customer;
            public bool MultiPayment => AddedPayments.Count > 1;
            public object CustomerParty => Customer == null ? null : new { CustomerTypeId = (int)Customer.CustomerType, Customer.TaxNumber, Customer.CompanyName, Customer.FirstName, Customer.FamilyName, Customer.Country, Customer.City, Customer.District };
            public object[] FinancialDocuments => new object[] { new { Id, DocumentNo = SaleNumber, Type = new { Id = DocumentType, Name = DocumentType == 0 ? null : ((RallaDor.RestModels.Request.Enums.MainDocumentType)DocumentType).ToString(), Cancellable = TypeId == SaleType && StatusId == Done } } };
            public Dictionary<int, decimal> MediatorRefundableAmount => AddedPayments.GroupBy(p => p.PaymentMediatorId).ToDictionary(g => g.Key, g => g.Sum(p => p.RemainingVoidableAmount));
            public object[] Taxes => AddedSaleItems.GroupBy(i => i.VATRate).Select(g => (object)new { TaxRate = g.Key, TotalTaxAmount = g.Sum(i => i.VATAmount), TotalAmount = g.Sum(i => i.TotalPriceAmount) }).ToArray();
        }

        class ItemRec
        {
            public int Id, SaleId, StatusId = Done, TaxGroupId, RelatedSaleItemId;
            public string Name, UnitName, ReservedText;
            public bool IsGeneric;
            public double ItemQuantity, ReturnedQuantity;
            public decimal UnitPriceAmount, GrossPriceAmount, TotalPriceAmount, VATAmount, VATRate, ReturnedAmount;
            public double ReturnableQuantity => StatusId == Done ? ItemQuantity - ReturnedQuantity : 0;
            public decimal ReturnableAmount => StatusId == Done ? TotalPriceAmount - ReturnedAmount : 0;
        }

        class PayRec
        {
            public int Id, SaleId, StatusId = Done, MerchantId = 1, PaymentTypeId, PaymentMediatorId;
            public decimal PaymentAmount, RemainingVoidableAmount;
        }
    }
}
