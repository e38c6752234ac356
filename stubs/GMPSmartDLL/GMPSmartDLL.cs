// Stand-in for the fiscal cash register's vendor SDK (GMPSmartDLL, a native Windows DLL): one
// register kept in memory. It has one interface (handle 1), one transaction at a time and that
// transaction's receipt: its type (set by the header), items with quantity, unit price and VAT
// group, discounts, payments, the amount due. It prints nothing; every call answers with its own
// result code (ENumber), and GetErrorMessage gives each code's text as "TEXT [code]".
// A register refuses: a sale or payment with no receipt open, a payment with nothing due, a void of
// a line or payment that isn't there, printing or closing a receipt with an amount still due, a
// line past the receipt's amount limit (2067), a department VAT change after a receipt since the
// last Z report. The amount limit holds for sale receipts only (invoices and vouchers have none).
// Plain statics for tests: FisLimiti (receipt amount limit, kuruş), ZNo (current Z number),
// FisSayisi (receipts printed since the last Z report; 0 stands for a Z report just taken),
// Hata (function name -> code: that function's next call answers with the code, once).
// SonFis reads back the receipt last worked on (kept until the next FP3_Start), as a test would
// read the register's journal.
using System;
using System.Collections.Generic;
using System.Linq;
using System.Runtime.CompilerServices;
using System.Text;

namespace ObnoVio
{
    public static class GMPSmartDLL
    {
        public static uint FisLimiti = 5000000;
        public static ushort ZNo = 5;
        public static int FisSayisi;
        public static Dictionary<string, uint> Hata = new Dictionary<string, uint>();

        internal class Kalem { public ST_ITEM Urun; public byte Kdv; public bool Iptal; public uint Tutar => (uint)Math.Round(Urun.amount * (double)Urun.count / Math.Pow(10, Urun.countPrecition)); }

        internal static readonly ushort[] Oranlar = { 0, 100, 1000, 2000 };
        internal static readonly byte[] Kisimlar = { 3, 2, 1, 0, 3, 3, 3, 3, 3, 3, 3, 3 };
        static ulong sonHandle, maske;
        internal static ulong Handle;
        internal static TTicketType Tip;
        internal static bool Basildi, Bitti;
        internal static uint Indirim, Fatura, ParaUstu;
        internal static List<Kalem> Kalemler = new List<Kalem>();
        internal static List<KeyValuePair<uint, bool>> Odemeler = new List<KeyValuePair<uint, bool>>(); // amount, reverse
        internal static List<EPaymentTypes> OdemeTurleri = new List<EPaymentTypes>();
        internal static string Belge; // the invoice's or expense voucher's data, as printed at its head

        /// <summary>The last receipt, one line each: its type, its document data (if any), each item as
        /// "name|department|VAT %|quantity|amount", the discount, each payment as "type|amount".</summary>
        public static string[] SonFis => new[] { Tip.ToString(), Belge }.Where(b => b != null)
            .Concat(Kalemler.Select(k => string.Join("|", (k.Urun.name ?? "").Trim(), k.Urun.deptIndex + 1, Oranlar[k.Kdv] / 100,
                k.Urun.count / Math.Pow(10, k.Urun.countPrecition), TL(k.Tutar)) + (k.Iptal ? "|IPTAL" : "")))
            .Concat(Indirim > 0 ? new[] { "INDIRIM|" + TL(Indirim) } : new string[0])
            .Concat(OdemeTurleri.Select((t, i) => t + "|" + TL(Odemeler[i].Key))).ToArray();

        static string TL(uint kurus) => (kurus / 100.0).ToString("0.00", System.Globalization.CultureInfo.InvariantCulture);

        internal static uint Toplam => (uint)(Kalemler.Where(k => !k.Iptal).Sum(k => (long)k.Tutar) - Indirim);
        internal static long Kalan => Toplam - Odemeler.Sum(o => (long)o.Key);

        /// <summary>An injected code first; then the interface, the transaction handle and, for
        /// receipt commands, an open receipt.</summary>
        internal static uint Denetle(uint hInt, ulong? hTrx = null, bool fis = false, [CallerMemberName] string ad = "")
        {
            if (Hata.TryGetValue(ad, out uint kod)) { Hata.Remove(ad); return kod; }
            if (hInt != 1) return (uint)ENumber.FP3_ERR_NOT_CONNECTED;
            if (hTrx.HasValue && (hTrx == 0 || hTrx != Handle)) return (uint)ENumber.APP_ERR_GMP3_NO_HANDLE;
            if (fis && (Tip == 0 || Bitti)) return (uint)ENumber.FP3_ERR_NO_TICKET;
            return 0;
        }

        internal static ST_TICKET Bilet() => new ST_TICKET
        {
            ticketType = Tip, TotalReceiptAmount = Toplam, invoiceAmount = Fatura, CashBackAmount = ParaUstu,
            TotalReceiptPayment = (uint)Odemeler.Where(o => !o.Value).Sum(o => o.Key),
            TotalReceiptReversedPayment = (uint)Odemeler.Where(o => o.Value).Sum(o => o.Key),
            totalNumberOfItems = (ushort)Kalemler.Count, numberOfItemsInThis = (ushort)Kalemler.Count,
            totalNumberOfPayments = (ushort)Odemeler.Count, numberOfPaymentsInThis = (ushort)Odemeler.Count,
            stPayment = Odemeler.Select(o => new ST_PAYMENT()).ToArray()
        };

        internal static uint Sat(ST_ITEM urun)
        {
            if (urun.deptIndex >= Kisimlar.Length) return (uint)ENumber.FP3_ERR_INVALID_DEPARTMENT;
            Kalem k = new Kalem { Urun = urun, Kdv = Kisimlar[urun.deptIndex] };
            if (Tip == TTicketType.TProcessSale && Toplam + k.Tutar > FisLimiti) return (uint)ENumber.FP3_ERR_RECEIPT_LIMIT;
            Kalemler.Add(k);
            return 0;
        }

        /// <summary>A payment or reverse payment against the amount due; 0 pays all of it. Cash
        /// may pay more (the rest is change), other types may not.</summary>
        internal static uint Ode(ST_PAYMENT_REQUEST odeme, bool iade)
        {
            long kalan = Kalan;
            uint tutar = odeme.payAmount == 0 ? (uint)Math.Max(kalan, 0) : odeme.payAmount;
            if (kalan <= 0) return (uint)ENumber.FP3_ERR_NOTHING_DUE;
            if (tutar > kalan && (iade || odeme.typeOfPayment != (uint)EPaymentTypes.PAYMENT_CASH)) return (uint)ENumber.FP3_ERR_AMOUNT_TOO_LARGE;
            ParaUstu = (uint)Math.Max(tutar - kalan, 0);
            Odemeler.Add(new KeyValuePair<uint, bool>(tutar, iade));
            OdemeTurleri.Add((EPaymentTypes)odeme.typeOfPayment);
            return 0;
        }

        public static uint FP3_GetInterfaceHandleList(uint[] handles, uint max)
        {
            handles[0] = 1;
            return 1;
        }

        public static uint FP3_GetInterfaceID(uint hInt, byte[] id, uint len)
        {
            Encoding.Default.GetBytes("SIM1").CopyTo(id, 0);
            return Denetle(hInt);
        }

        /// <summary>Opens a transaction. While one is open its handle comes back with
        /// APP_ERR_GMP3_ALREADY_IN_TRXN, so the caller can void and close it.</summary>
        public static uint FP3_Start(uint hInt, ref ulong hTrx, byte isBackground, byte[] uniqueId, int uniqueIdLen, byte[] a, int aLen, byte[] b, int bLen, int timeout)
        {
            uint r = Denetle(hInt);
            if (r != 0) return r;
            if (Handle != 0) { hTrx = Handle; return (uint)ENumber.APP_ERR_GMP3_ALREADY_IN_TRXN; }
            Tip = 0; Basildi = Bitti = false; Indirim = Fatura = ParaUstu = 0; maske = 0; Belge = null;
            Kalemler.Clear(); Odemeler.Clear(); OdemeTurleri.Clear();
            hTrx = Handle = ++sonHandle;
            return 0;
        }

        public static uint FP3_Close(uint hInt, ulong hTrx, int timeout)
        {
            uint r = Denetle(hInt, hTrx);
            if (r != 0) return r;
            if (!Bitti && Kalan > 0) return (uint)ENumber.FP3_ERR_NOT_PAID;
            Handle = 0;
            return 0;
        }

        public static uint FP3_TicketHeader(uint hInt, ulong hTrx, TTicketType type, int timeout)
        {
            uint r = Denetle(hInt, hTrx);
            if (r != 0) return r;
            if (Tip != 0) return (uint)ENumber.FP3_ERR_TICKET_OPEN;
            Tip = type;
            return 0;
        }

        public static uint FP3_OptionFlags(uint hInt, ulong hTrx, ref ulong outMask, ulong setMask, ulong clearMask, int timeout)
        {
            uint r = Denetle(hInt, hTrx);
            if (r == 0) outMask = maske = (maske | setMask) & ~clearMask;
            return r;
        }

        public static uint FP3_PrintTotalsAndPayments(uint hInt, ulong hTrx, int timeout) => Yazdir(hInt, hTrx, false);

        public static uint FP3_PrintBeforeMF(uint hInt, ulong hTrx, int timeout) => Yazdir(hInt, hTrx, false);

        public static uint FP3_PrintMF(uint hInt, ulong hTrx, int timeout) => Yazdir(hInt, hTrx, true);

        static uint Yazdir(uint hInt, ulong hTrx, bool mf, [CallerMemberName] string ad = "")
        {
            uint r = Denetle(hInt, hTrx, true, ad);
            if (r != 0) return r;
            if (Kalan > 0) return (uint)ENumber.FP3_ERR_NOT_PAID;
            if (mf) { Basildi = Bitti = true; FisSayisi++; }
            return 0;
        }

        public static uint FP3_GetCurrentFiscalCounters(uint hInt, ref ushort curZ, ref ushort lastZ, ref ushort maxZ)
        {
            curZ = ZNo; lastZ = (ushort)(ZNo - 1); maxZ = 3650;
            return Denetle(hInt);
        }

        public static uint FP3_FunctionOpenDrawer(uint hInt) => Denetle(hInt);

        public static uint FP3_FunctionEcrParameter(uint hInt, int timeout) => Denetle(hInt);

        public static uint FP3_FunctionBankingParameter(uint hInt, int timeout) => Denetle(hInt);

        // TLV: a 4-byte tag and a 2-byte length, both high byte first, then the value.
        public static ushort gmpReadTLVtag(ref uint tag, byte[] buf, ushort offset)
        {
            tag = (uint)(buf[offset] << 24 | buf[offset + 1] << 16 | buf[offset + 2] << 8 | buf[offset + 3]);
            return 4;
        }

        public static ushort gmpReadTLVlen_HL(ref ushort len, byte[] buf, ushort offset)
        {
            len = (ushort)(buf[offset] << 8 | buf[offset + 1]);
            return 2;
        }

        public static int gmpSetTLV_HL(byte[] buf, int offset, uint tag, byte[] value, ushort valueLen)
        {
            for (int i = 0; i < 4; i++) buf[offset + i] = (byte)(tag >> (24 - 8 * i));
            buf[offset + 4] = (byte)(valueLen >> 8);
            buf[offset + 5] = (byte)valueLen;
            Buffer.BlockCopy(value, 0, buf, offset + 6, valueLen);
            return valueLen + 6;
        }

        public static void GetErrorMessage(uint code, byte[] text)
        {
            byte[] b = Encoding.Default.GetBytes((code == 0 ? "ISLEM TAMAM" : ((ENumber)code).ToString()) + " [" + code + "]");
            Array.Copy(b, text, Math.Min(b.Length, text.Length - 1));
        }
    }
}
