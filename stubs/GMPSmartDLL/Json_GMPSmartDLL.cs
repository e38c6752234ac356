// Stand-in for the fiscal cash register SDK's structure-marshalling wrapper (Json_GMPSmartDLL):
// the calls that take or fill ST_* structures, answered by the in-memory register of GMPSmartDLL.cs.
// It fills what the caller leaves to the device: the pairing reply, 12 departments, the tax-rate
// table (8 entries), the payment and meal-voucher application lists, the ticket after each command.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Runtime.CompilerServices;
using System.Text;
using D = ObnoVio.GMPSmartDLL;

namespace ObnoVio
{
    public static class Json_GMPSmartDLL
    {
        public static uint FP3_Echo(uint hInt, ref ST_ECHO echo, int timeout) => D.Denetle(hInt);

        public static uint FP3_StartPairingInit(uint hInt, ref ST_GMP_PAIR pair, ref ST_GMP_PAIR_RESP resp, int timeout)
        {
            uint r = D.Denetle(hInt);
            resp = new ST_GMP_PAIR_RESP { ErrorCode = r, szEcrBrand = "OKC", szEcrModel = "SIM", szEcrSerialNumber = "SIM00000001", szVersionNumber = "1.0" };
            return r;
        }

        public static uint FP3_GetDepartments(uint hInt, ref int total, ref int received, ref ST_DEPARTMENT[] deps, int max)
        {
            uint r = D.Denetle(hInt);
            if (r != 0) return r;
            total = D.Kisimlar.Length;
            received = Math.Min(Math.Min(max, deps.Length), total);
            for (int i = 0; i < received; i++) deps[i] = new ST_DEPARTMENT { u8TaxIndex = D.Kisimlar[i] };
            return 0;
        }

        public static uint FP3_SetDepartments(uint hInt, ref ST_DEPARTMENT[] deps, int count, string password)
        {
            uint r = D.Denetle(hInt);
            if (r != 0) return r;
            byte[] yeni = deps.Take(Math.Min(count, D.Kisimlar.Length)).Select(d => d.u8TaxIndex).ToArray();
            if (yeni.Any(k => k >= D.Oranlar.Length)) return (uint)ENumber.FP3_ERR_INVALID_DEPARTMENT;
            if (D.FisSayisi > 0 && !yeni.SequenceEqual(D.Kisimlar.Take(yeni.Length))) return (uint)ENumber.FP3_ERR_ALREADY_Z_TODAY;
            yeni.CopyTo(D.Kisimlar, 0);
            return 0;
        }

        public static uint FP3_GetTaxRates(uint hInt, ref int total, ref int indicator, ref ST_TAX_RATE[] rates, int max)
        {
            uint r = D.Denetle(hInt);
            if (r != 0) return r;
            total = D.Oranlar.Length;
            for (int i = 0; i < Math.Min(max, rates.Length); i++) rates[i] = new ST_TAX_RATE { taxRate = i < total ? D.Oranlar[i] : (ushort)0 };
            return 0;
        }

        public static uint FP3_ItemSale(uint hInt, ulong hTrx, ref ST_ITEM item, ref ST_TICKET ticket, int timeout)
        {
            uint r = D.Denetle(hInt, hTrx, true);
            if (r == 0) r = D.Sat(item);
            ticket = D.Bilet();
            return r;
        }

        /// <summary>Sells every item that prepare_ItemSale wrote into cmd; the codes array is
        /// replaced by one result per item.</summary>
        public static uint FP3_MultipleCommand(uint hInt, ref ulong hTrx, ref ST_MULTIPLE_RETURN_CODE[] codes, ref ushort numberOfCodes, byte[] cmd, ushort cmdLen, ref ST_TICKET ticket, int timeout)
        {
            uint r = D.Denetle(hInt, hTrx, true);
            if (r != 0) return r;
            List<ST_MULTIPLE_RETURN_CODE> sonuc = new List<ST_MULTIPLE_RETURN_CODE>();
            BinaryReader br = new BinaryReader(new MemoryStream(cmd, 0, cmdLen));
            while (br.BaseStream.Position < cmdLen)
            {
                ST_ITEM urun = new ST_ITEM { type = br.ReadByte(), subType = br.ReadByte(), deptIndex = br.ReadByte(), amount = br.ReadUInt32(), currency = br.ReadUInt16(), count = br.ReadUInt32(), unitType = br.ReadByte(), pluPriceIndex = br.ReadByte(), countPrecition = br.ReadByte(), name = br.ReadString(), barcode = br.ReadString() };
                sonuc.Add(new ST_MULTIPLE_RETURN_CODE { indexOfSubCommand = (ushort)(sonuc.Count + 1), subCommand = (uint)ECommand.FP3_CMD_CODE_ProcessSaleItem, retcode = D.Sat(urun) });
            }
            codes = sonuc.ToArray();
            numberOfCodes = (ushort)codes.Length;
            ticket = D.Bilet();
            return 0;
        }

        /// <summary>Writes one item as FP3_MultipleCommand reads it back; returns its length.</summary>
        public static int prepare_ItemSale(byte[] buf, int bufLen, ref ST_ITEM item)
        {
            MemoryStream ms = new MemoryStream(buf, 0, bufLen);
            BinaryWriter bw = new BinaryWriter(ms);
            bw.Write(item.type); bw.Write(item.subType); bw.Write(item.deptIndex); bw.Write(item.amount); bw.Write(item.currency);
            bw.Write(item.count); bw.Write(item.unitType); bw.Write(item.pluPriceIndex); bw.Write(item.countPrecition);
            bw.Write(item.name ?? ""); bw.Write(item.barcode ?? "");
            return (int)ms.Position;
        }

        /// <summary>Expense-voucher and invoice data go before the receipt's header.</summary>
        public static uint FP3_SendGiderPusulasi(uint hInt, ulong hTrx, ref ST_Gider_Pusulasi g, ref ST_TICKET ticket, int timeout) => BelgeBilgisi(hInt, hTrx, 0,
            string.Join("|", "GIDER PUSULASI", g.AliciAdiSoyadi, g.AliciAdres, g.AliciUnvan, g.SaticiAdiSoyadi, g.FaturaSeri, g.FaturaSira, g.StopajOrani));

        public static uint FP3_SetInvoice(uint hInt, ulong hTrx, ref ST_INVIOCE_INFO info, ref ST_TICKET ticket, int timeout) => BelgeBilgisi(hInt, hTrx, info.amount,
            string.Join("|", "FATURA " + info.source, Encoding.Default.GetString(info.no), Encoding.Default.GetString(info.tck_no), Encoding.Default.GetString(info.vk_no)));

        static uint BelgeBilgisi(uint hInt, ulong hTrx, uint tutar, string belge, [CallerMemberName] string ad = "")
        {
            uint r = D.Denetle(hInt, hTrx, false, ad);
            if (r == 0 && D.Tip != 0) r = (uint)ENumber.FP3_ERR_TICKET_OPEN;
            if (r == 0) { D.Fatura = tutar; D.Belge = belge; }
            return r;
        }

        public static uint FP3_GetVasApplicationInfo(uint hInt, ref byte total, ref byte received, ref ST_PAYMENT_APPLICATION_INFO[] apps, int max) => Uygulamalar(hInt, ref total, ref received, apps, max, new[] { "YEMEK CEKI" });

        public static uint FP3_GetPaymentApplicationInfo(uint hInt, ref byte total, ref byte received, ref ST_PAYMENT_APPLICATION_INFO[] apps, int max) => Uygulamalar(hInt, ref total, ref received, apps, max, new[] { "BANKA 1", "BANKA 2" });

        static uint Uygulamalar(uint hInt, ref byte total, ref byte received, ST_PAYMENT_APPLICATION_INFO[] apps, int max, string[] adlar, [CallerMemberName] string ad = "")
        {
            uint r = D.Denetle(hInt, null, false, ad);
            if (r != 0) return r;
            total = (byte)adlar.Length;
            received = (byte)Math.Min(Math.Min(max, apps.Length), adlar.Length);
            for (int i = 0; i < received; i++)
            {
                apps[i] = new ST_PAYMENT_APPLICATION_INFO { u16BKMId = (ushort)(100 + i), u16AppId = (ushort)(i + 1) };
                Encoding.Default.GetBytes(adlar[i]).CopyTo(apps[i].name, 0);
            }
            return 0;
        }

        public static uint FP3_Payment(uint hInt, ulong hTrx, ref ST_PAYMENT_REQUEST req, ref ST_TICKET ticket, int timeout)
        {
            uint r = D.Denetle(hInt, hTrx, true);
            if (r == 0) r = D.Ode(req, false);
            ticket = D.Bilet();
            return r;
        }

        public static uint FP3_ReversePayment(uint hInt, ulong hTrx, ref ST_PAYMENT_REQUEST req, int count, ref ST_TICKET ticket, int timeout)
        {
            uint r = D.Denetle(hInt, hTrx, true);
            if (r == 0) r = D.Ode(req, true);
            ticket = D.Bilet();
            return r;
        }

        /// <summary>A bank refund outside any receipt.</summary>
        public static uint FP3_FunctionBankingRefundExt(uint hInt, ref ST_PAYMENT_REQUEST req, ref ST_PAYMENT_RESPONSE resp, int timeout) => D.Denetle(hInt);

        /// <summary>Voids the open receipt; a printed one can't be voided.</summary>
        public static uint FP3_VoidAll(uint hInt, ulong hTrx, ref ST_TICKET ticket, int timeout)
        {
            uint r = D.Denetle(hInt, hTrx);
            if (r == 0 && D.Basildi) r = (uint)ENumber.FP3_ERR_NO_TICKET;
            if (r == 0) D.Bitti = true;
            ticket = D.Bilet();
            return r;
        }

        public static uint FP3_VoidItem(uint hInt, ulong hTrx, ushort index, ushort a, ushort b, ref ST_TICKET ticket, int timeout)
        {
            uint r = D.Denetle(hInt, hTrx, true);
            if (r == 0 && (index >= D.Kalemler.Count || D.Kalemler[index].Iptal)) r = (uint)ENumber.FP3_ERR_NO_ITEM;
            if (r == 0) D.Kalemler[index].Iptal = true;
            ticket = D.Bilet();
            return r;
        }

        /// <summary>Takes a payment back off the receipt; its amount is handed back as CashBackAmount.</summary>
        public static uint FP3_VoidPayment(uint hInt, ulong hTrx, ushort index, ref ST_TICKET ticket, int timeout)
        {
            uint r = D.Denetle(hInt, hTrx, true);
            if (r == 0 && index >= D.Odemeler.Count) r = (uint)ENumber.FP3_ERR_NO_PAYMENT;
            if (r == 0) { D.ParaUstu = D.Odemeler[index].Key; D.Odemeler.RemoveAt(index); D.OdemeTurleri.RemoveAt(index); }
            ticket = D.Bilet();
            return r;
        }

        public static uint FP3_Minus(uint hInt, ulong hTrx, int amount, string text, ref ST_TICKET ticket, ushort type, int timeout)
        {
            uint r = D.Denetle(hInt, hTrx, true);
            if (r == 0 && (amount <= 0 || amount > D.Toplam)) r = (uint)ENumber.FP3_ERR_AMOUNT_TOO_LARGE;
            if (r == 0) D.Indirim += (uint)amount;
            ticket = D.Bilet();
            return r;
        }

        public static uint FP3_Pretotal(uint hInt, ulong hTrx, ref ST_TICKET ticket, int timeout)
        {
            ticket = D.Bilet();
            return D.Denetle(hInt, hTrx, true);
        }

        public static uint FP3_GetTicket(uint hInt, ulong hTrx, ref ST_TICKET ticket, int timeout)
        {
            ticket = D.Bilet();
            return D.Denetle(hInt, hTrx);
        }
    }
}
