// Stand-in for the fiscal cash register SDK's (GMPSmartDLL) structures, enums and helpers, with
// the members 001_ObnoVio uses. Amounts are in kuruş (1/100 TL), tax rates in 1/100 percent.
using System;
using System.Text;

namespace ObnoVio
{
    /// <summary>Device result codes (0 = OK) and option values.</summary>
    public enum ENumber : uint
    {
        FP3_OK = 0, FP_NONE = 0, FP_OPTION_FOREGROUND = 0,
        FP3_ERR_NOT_CONNECTED = 2001, APP_ERR_GMP3_NO_HANDLE, APP_ERR_GMP3_ALREADY_IN_TRXN, FP3_ERR_NO_TICKET,
        FP3_ERR_TICKET_OPEN, FP3_ERR_NOT_PAID, FP3_ERR_NOTHING_DUE, FP3_ERR_AMOUNT_TOO_LARGE, FP3_ERR_NO_ITEM,
        FP3_ERR_NO_PAYMENT, FP3_ERR_INVALID_DEPARTMENT, FP3_ERR_ALREADY_Z_TODAY, GMP3_ERR_INVOICE_TODAY,
        APP_ERR_CANCEL_CURRENT_TRX, APP_ERR_BANK_CON_TOUT,
        FP3_ERR_RECEIPT_LIMIT = 2067
    }

    public enum TRANSACTION_ERROR : uint
    {
        TRANSACTION_ERROR_BANKING_REVERSAL_UNKNOWN_STATUS = 2201, TRANSACTION_ERROR_PRODUCT_REFUND_AMOUNT_RETURN_NOT_EXIST,
        TRANSACTION_ERROR_PRODUCT_REFUND_QUANTITY_RETURN_NOT_EXIST
    }

    public enum ECurrency { CURRENCY_NONE = 0, CURRENCY_TL = 949, TRY = CURRENCY_TL }

    public enum EPaymentTypes : uint
    {
        PAYMENT_CASH = 1, PAYMENT_CASH_CURRENCY, PAYMENT_BANK_CARD, PAYMENT_YEMEKCEKI, PointOfSale,
        REVERSE_PAYMENT_CASH, REVERSE_PAYMENT_BANK_CARD, REVERSE_PAYMENT_BANK_CARD_VOID, REVERSE_PAYMENT_BANK_CARD_REFUND,
        REVERSE_PAYMENT_YEMEKCEKI, REVERSE_PAYMENT_MOBILE, REVERSE_PAYMENT_HEDIYE_CEKI, PointOfSales
    }

    public enum EPaymentSubtypes : uint { PAYMENT_SUBTYPE_PROCESS_ON_POS = 1, PointOfSale_Others = 8, PointOfSales_Others }

    public enum TTicketType { TProcessSale = 1, TInvoice, TGiderPusulasi, TRefund, TYemekceki, TVoidSale, TPayment, TAvans }

    public enum Timeouts { GMP_TIMEOUT_1sC = 1000, GMP_TIMEOUT_10sC = 10000, GMP_TIMEOUT_1mn = 60000 }

    public enum ECommand : uint
    {
        FP3_CMD_CODE_ProcessSaleItem = 0x1001, FP3_CODE_P01_ProcessSaleItem, FP3_CMD_CODE_ProcessRetItem, FP3_CODE_P01_ProcessRetItem
    }

    public enum USER_MESSAGE_PRINT : uint
    {
        USER_MESSAGE_PRINT_IMAGE = 1, USER_MESSAGE_PRINT_INSIDE_IMAGE = 2, USER_MESSAGE_PRINT_MESSAGE = 4,
        USER_MESSAGE_PRINT_SETTINGS_BOLD = 8, USER_MESSAGE_PRINT_SETTING_Y = 16
    }

    public class ST_TICKET
    {
        public TTicketType ticketType;
        public uint TotalReceiptAmount, KatkiPayiAmount, KasaAvansAmount, invoiceAmount, TotalReceiptPayment,
            KasaPaymentAmount, TotalReceiptReversedPayment, CashBackAmount;
        public ushort totalNumberOfPrinterLines, numberOfPrinterLinesInThis, totalNumberOfItems, numberOfItemsInThis,
            totalNumberOfPayments, numberOfPaymentsInThis;
        public ST_PAYMENT[] stPayment = new ST_PAYMENT[0];
    }

    public class ST_ITEM
    {
        public byte type, subType, deptIndex, unitType, pluPriceIndex, countPrecition;
        public uint amount, count;
        public ushort currency;
        public string name, barcode;
    }

    public struct ST_ORG_TRANS_DATA { public byte TransactionType; }

    public class ST_PAYMENT_REQUEST
    {
        public uint typeOfPayment, subtypeOfPayment, payAmount, batchNo, stanNo;
        public ushort payAmountCurrencyCode, bankBkmId, numberOfinstallments, rawDataLen;
        public byte[] rawData, terminalId;
        public ST_ORG_TRANS_DATA OrgTransData;
    }

    public class ST_MULTIPLE_RETURN_CODE { public ushort indexOfSubCommand; public uint subCommand, retcode; }

    public class ST_PAYMENT_APPLICATION_INFO { public byte[] name = new byte[24]; public ushort u16BKMId, u16AppId; }

    public class ST_DEPARTMENT { public byte u8TaxIndex; }

    public class ST_TAX_RATE { public ushort taxRate; }

    public class ST_USER_MESSAGE { public uint flag; public string message; public byte len; }

    public class ST_Gider_Pusulasi
    {
        public string AliciAdiSoyadi, AliciAdres, AliciUnvan, SaticiAdiSoyadi, FaturaSeri, FaturaSira, FaturaTarih;
        public bool KDVDahil;
        public ushort StopajOrani;
    }

    public class ST_INVIOCE_INFO { public byte source; public uint amount; public ushort currency; public byte[] no, tck_no, vk_no, date; }

    public class ST_GMP_PAIR
    {
        public string szExternalDeviceBrand, szExternalDeviceModel, szExternalDeviceSerialNumber, szEcrSerialNumber,
            szProcOrderNumber, szProcDate, szProcTime;
    }

    public class ST_GMP_PAIR_RESP { public uint ErrorCode; public string szEcrBrand, szEcrModel, szEcrSerialNumber, szVersionNumber; }

    public class ST_PAYMENT { }
    public class ST_ECHO { }
    public class ST_PAYMENT_RESPONSE { }
    public class ST_LOYALTY_SERVICE_INFO { }

    public static class Extensions
    {
        public static uint ToSybenoTutar(this double tutar) => (uint)Math.Round(tutar * 100, MidpointRounding.AwayFromZero);

        public static double ToDoubleTutar(this uint tutar) => tutar / 100.0;

        public static byte[] ToByteArray(this string s) => Encoding.ASCII.GetBytes(s);

        /// <summary>"141226" → 14 12 26: each pair of digits is one byte.</summary>
        public static byte[] GMP_HexArray(string s)
        {
            byte[] b = new byte[s.Length / 2];
            for (int i = 0; i < b.Length; i++) b[i] = Convert.ToByte(s.Substring(i * 2, 2), 16);
            return b;
        }
    }
}

namespace ObnoVio.Sybeno
{
    public static class GMP_Tools
    {
        /// <summary>Device text to string, without the trailing NULs of its fixed-size buffer.</summary>
        public static string SetEncoding(byte[] text) => Encoding.Default.GetString(text).TrimEnd('\0');
    }
}
