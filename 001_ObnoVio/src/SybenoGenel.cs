using System;
using System.Text;
using System.Threading;
using System.Windows.Forms;

namespace ObnoVio
{
    /// <summary>
    /// Shared static state: one interface handle, one active transaction handle and one unique id
    /// buffer. Only one receipt transaction is tracked at a time, and nothing here locks.
    /// </summary>
    public static class SybenoGenel
    {
        internal const int TIMEOUT_DEFAULT = 10000; //[ms] Bluetooth default response timeout (if the response is not received let it wait for 10 seconds)
        internal const int TIMEOUT_CARD_TRANSACTIONS = 120000; //[ms] PaymentReceived response timeout ([ms] 2 minutes - bank approval should be waited)
        internal const int TIMEOUT_ECHO = 1000; //[ms] Bluetooth Polling message (Message send to interface to get response if there is a response from interface for DATA ready wating cases)
        internal const int TIMEOUT_PRINT_MF = 20000; //[ms] Bluetooth MF printing response timeout
        internal const int TIMEOUT_DATABASE_EXECUTE = 20000; //[ms] Transaction saving database execution timeout
        internal const int MAX_UNIQUE_ID = 256;//Max identifier length 32 byte
        internal const string DLL_VERSION_MIN = "1602030800"; // MINIMUM DLL VERSION

        /// <summary>
        /// Export interface handle
        /// Export Arayuz Handle
        /// </summary>
        internal static uint CurrentInterface = 0; //Local Communication Interface Handle

        /// <summary>
        /// Designates the current transactions.
        /// Aktif islemleri belirler.
        /// </summary>
        internal static ulong ActiveTransactionHandle = 0; // Transaction Handle

        /// <summary>
        /// Transaksiyonlari icra eden Thread'in calistigi uygulamada, MessageBox islemleri desteklenmemektedir.
        /// Bu nedenle MessageBox metodlari bu sinif uzerinden cagirilmalidir.
        /// </summary>
        public static MsgBoxInstance MSGBOX = null;

        /// <summary>
        /// Builds the command packet (type, length and data).
        /// Komut paketini olusturur (tip, uzunluk ve veri).
        /// </summary>
        internal static void AddIntoCommandBatch(string commandName, int commandType, byte[] buffer, int bufferLen)
        {
            byte[] packetBuf = new byte[bufferLen + 6]; // 4 Byte Type + 2 Byte Length

            byte[] type = (commandType.ToString("X2")).ToByteArray();
            System.Buffer.BlockCopy(type, 0, packetBuf, 0, 4);

            byte[] len = bufferLen.ToString("X2").ToByteArray();
            System.Buffer.BlockCopy(len, 0, packetBuf, 4, 2);

            System.Buffer.BlockCopy(buffer, 0, packetBuf, 6, bufferLen);
        }

        /// <summary>
        /// This buffer is sent with its full length to every FP3_Start. It is cleared after a
        /// receipt is closed or voided, and before starting any ticket type other than sale or
        /// invoice.
        /// </summary>
        internal static byte[] uniqueId = new byte[24]; // Ieslem benzersiz Uniqueid
        internal static byte isBackground; // Whether the transaction is transaction on the monitor or background'da operation Transaction running on the monitor or the background

        /// <summary>
        /// It clears the transactions (It only works when the transaction is TProcessSale, THesap and TMesaj Type)
        /// Döküman siler (Silinebilecek döküman tipleri TProcessSale, THesap ve TMesaj'tır)
        /// </summary>
        internal static uint OnBnClickedButtonVoidAll()
        {
            // Voids the open receipt, then always closes it and forgets the handle, even when the
            // void fails. The caller gets the void's code, not the close's.
            uint retVal;
            ST_TICKET ticket = new ST_TICKET();
            retVal = Json_GMPSmartDLL.FP3_VoidAll(CurrentInterface, GetTransactionHandle(CurrentInterface), ref ticket, TIMEOUT_DEFAULT);

            // Cleared so the voided receipt's id is not sent with the next FP3_Start.
            Array.Clear(uniqueId, 0, uniqueId.Length);

            // Read before DeleteTrxHandles zeroes the active handle.
            ulong hTrx = GetTransactionHandle(CurrentInterface);
            GMPSmartDLL.FP3_Close(CurrentInterface, hTrx, TIMEOUT_DEFAULT);
            DeleteTrxHandles(CurrentInterface, hTrx);
            return retVal;
        }

        /// <summary>
        /// Meal voucher payment
        /// Yemek çeki ödemesi
        /// </summary>
        /// <returns></returns>
        internal static SybenoTanimKodu YemekCeki(ST_PAYMENT_REQUEST[] odemeler, int odemeSayisi)
        {
            ST_TICKET ticket = new ST_TICKET();

            ST_PAYMENT_REQUEST[] odeme = new ST_PAYMENT_REQUEST[1];

            return SybenoTanimKodu.TRAN_RESULT_OK;
        }

        /// <summary>
        /// Receive payment
        /// Ödeme al
        /// </summary>
        /// <returns></returns>
        internal static SybenoTanimKodu OdemeAl(ST_PAYMENT_REQUEST[] odemeler, int odemeSayisi)
        {
            // Only odemeler[0] is sent to the device; an empty array throws
            // IndexOutOfRangeException.
            uint retVal;
            ST_TICKET ticket = new ST_TICKET();

            retVal = Json_GMPSmartDLL.FP3_Payment(CurrentInterface, GetTransactionHandle(CurrentInterface), ref odemeler[0], ref ticket, TIMEOUT_CARD_TRANSACTIONS);
            // The amount due is the receipt total plus KatkiPayi, e.g. 1000 + 50 = 1050. A
            // non-zero KasaAvansAmount replaces it; failing that, a non-zero invoiceAmount does.
            uint nInvoiceTotalAmount = ticket.TotalReceiptAmount + ticket.KatkiPayiAmount;

            switch (retVal)
            {
                case 0:
                    if (ticket.KasaAvansAmount != 0) nInvoiceTotalAmount = ticket.KasaAvansAmount;
                    else if (ticket.invoiceAmount != 0) nInvoiceTotalAmount = ticket.invoiceAmount;
                    // The receipt is printed and closed only once payments cover the amount due. A
                    // partial payment returns OK with the transaction still open for further
                    // payments.
                    if (ticket.TotalReceiptPayment >= nInvoiceTotalAmount)
                    {
                        retVal = GMPSmartDLL.FP3_PrintTotalsAndPayments(CurrentInterface, GetTransactionHandle(CurrentInterface), TIMEOUT_DEFAULT); //Print ticket totals and payments
                        // RESUME counts as success at each print step. Any other code stops here
                        // and leaves the transaction open.
                        if (retVal != (uint)SybenoTanimKodu.TRAN_RESULT_OK && retVal != (uint)SybenoTanimKodu.RESUME)
                        {
                            break;
                        }

                        retVal = GMPSmartDLL.FP3_PrintBeforeMF(CurrentInterface, GetTransactionHandle(CurrentInterface), TIMEOUT_DEFAULT); //Should be printed before printing MF (to check all the data during printing)
                        if (retVal != (uint)SybenoTanimKodu.TRAN_RESULT_OK && retVal != (uint)SybenoTanimKodu.RESUME)
                        {
                            break;
                        }

                        ST_USER_MESSAGE[] userMessage = new ST_USER_MESSAGE[3];
                        for (int cnt = 0; cnt < userMessage.Length; cnt++)
                            userMessage[cnt] = new ST_USER_MESSAGE();//Stack initialization

                        userMessage[0].flag = (uint)USER_MESSAGE_PRINT.USER_MESSAGE_PRINT_INSIDE_IMAGE |
                                    (uint)USER_MESSAGE_PRINT.USER_MESSAGE_PRINT_SETTINGS_BOLD | //Just in case if someone changes the printer settings and forgets
                                    (uint)USER_MESSAGE_PRINT.USER_MESSAGE_PRINT_SETTING_Y;// 0 is aligned to left, 1 - to right
                        userMessage[0].message = "Teşekkür Ederiz.";
                        userMessage[0].len = (byte)userMessage[0].message.Length;

                        string strPath = "/Bitmap/sybeno.bmp";  //Resource file path on Zeus OS File System
                        userMessage[1].flag = (uint)USER_MESSAGE_PRINT.USER_MESSAGE_PRINT_IMAGE;
                        byte[] PathByteArray = Encoding.Default.GetBytes(strPath);
                        userMessage[1].message = strPath;
                        userMessage[1].len = (byte)PathByteArray.Length;

                        string strLineFeed = "\n"; //Print empty receipt
                        userMessage[2].flag = (uint)USER_MESSAGE_PRINT.USER_MESSAGE_PRINT_MESSAGE;
                        byte[] LineFeedArray = Encoding.Default.GetBytes(strLineFeed);
                        userMessage[2].message = strLineFeed;
                        userMessage[2].len = (byte)LineFeedArray.Length;

                        // Retries PrintMF every TIMEOUT_ECHO ms while the register is busy, asks
                        // to print again or times out. There is no retry limit, so a device that
                        // stays busy keeps this thread in the loop.
                        do
                        {
                            retVal = GMPSmartDLL.FP3_PrintMF(CurrentInterface, GetTransactionHandle(CurrentInterface), TIMEOUT_DEFAULT);
                            if (retVal == (uint)SybenoTanimKodu.TRAN_RESULT_OK || retVal == (uint)SybenoTanimKodu.RESUME)
                            {
                                // After the fiscal receipt prints, the id is cleared so the next
                                // start is not tied to this receipt.
                                Array.Clear(uniqueId, 0, uniqueId.Length);

                                ulong hTrx = GetTransactionHandle(CurrentInterface);
                                // retVal now holds the close result, so a failed close is reported
                                // even though the fiscal receipt printed.
                                retVal = GMPSmartDLL.FP3_Close(CurrentInterface, GetTransactionHandle(CurrentInterface), TIMEOUT_DEFAULT);
                                DeleteTrxHandles(CurrentInterface, hTrx);
                                break;
                            }
                            else if (retVal == (uint)SybenoTanimKodu.YAZAR_KASA_MESGUL || retVal == (uint)SybenoTanimKodu.PRINT_AGAIN || retVal == (uint)SybenoTanimKodu.COMMUNICATION_TIMEOUT)
                            {
                                Thread.Sleep(SybenoGenel.TIMEOUT_ECHO);
                            }
                            else
                                break;
                        }
                        while (true);
                    }
                    break;
                // The pause only delays the return. The payment is not repeated here, and the code
                // goes back to the caller.
                case (uint)SybenoTanimKodu.COMMUNICATION_TIMEOUT:
                case 61440:
                    Thread.Sleep(SybenoGenel.TIMEOUT_ECHO);
                    break;
            }
            // Enum.Parse on a numeric string returns the value even when it has no named member,
            // so unknown device codes pass through instead of throwing.
            return (SybenoTanimKodu)Enum.Parse(typeof(SybenoTanimKodu), retVal.ToString());
        }

        /// <summary>
        /// Reverse the payment
        /// Ödeme iptali
        /// </summary>
        /// <returns></returns>
        internal static SybenoTanimKodu IadeYap(ST_PAYMENT_REQUEST odemeler, int odemeSayisi)
        {
            // Reverses a single payment, then applies a coverage test and the same print, retry
            // and close sequence as OdemeAl.
            uint retVal = 0;
            ST_TICKET ticket = new ST_TICKET();

            retVal = Json_GMPSmartDLL.FP3_ReversePayment(CurrentInterface, GetTransactionHandle(CurrentInterface), ref odemeler, 1, ref ticket, 100000);
            switch (retVal)
            {
                case 0:
                    uint nInvoiceTotalAmount = ticket.TotalReceiptAmount + ticket.KatkiPayiAmount;
                    if (ticket.KasaAvansAmount != 0) nInvoiceTotalAmount = ticket.KasaAvansAmount;
                    else if (ticket.invoiceAmount != 0) nInvoiceTotalAmount = ticket.invoiceAmount;
                    if (ticket.TotalReceiptReversedPayment >= nInvoiceTotalAmount)
                    {
                        retVal = GMPSmartDLL.FP3_PrintTotalsAndPayments(CurrentInterface, GetTransactionHandle(CurrentInterface), TIMEOUT_DEFAULT); //Print ticket totals and payments
                        if (retVal != (uint)SybenoTanimKodu.TRAN_RESULT_OK && retVal != (uint)SybenoTanimKodu.RESUME)
                        {
                            break;
                        }

                        retVal = GMPSmartDLL.FP3_PrintBeforeMF(CurrentInterface, GetTransactionHandle(CurrentInterface), TIMEOUT_DEFAULT); //Should be printed before printing MF (to check all the data during printing)
                        if (retVal != (uint)SybenoTanimKodu.TRAN_RESULT_OK && retVal != (uint)SybenoTanimKodu.RESUME)
                        {
                            break;
                        }

                        ST_USER_MESSAGE[] userMessage = new ST_USER_MESSAGE[3];
                        for (int cnt = 0; cnt < userMessage.Length; cnt++)
                            userMessage[cnt] = new ST_USER_MESSAGE();//Stack initialization

                        userMessage[0].flag = (uint)USER_MESSAGE_PRINT.USER_MESSAGE_PRINT_INSIDE_IMAGE |
                                    (uint)USER_MESSAGE_PRINT.USER_MESSAGE_PRINT_SETTINGS_BOLD | //Just in case if someone changes the printer settings and forgets
                                    (uint)USER_MESSAGE_PRINT.USER_MESSAGE_PRINT_SETTING_Y;// 0 is aligned to left, 1 - to right
                        userMessage[0].message = "Teşekkür Ederiz.";
                        userMessage[0].len = (byte)userMessage[0].message.Length;

                        string strPath = "/Bitmap/sybeno.bmp";  //Resource file path on Zeus OS File System
                        userMessage[1].flag = (uint)USER_MESSAGE_PRINT.USER_MESSAGE_PRINT_IMAGE;
                        byte[] PathByteArray = Encoding.Default.GetBytes(strPath);
                        userMessage[1].message = strPath;
                        userMessage[1].len = (byte)PathByteArray.Length;

                        string strLineFeed = "\n"; //Print empty receipt
                        userMessage[2].flag = (uint)USER_MESSAGE_PRINT.USER_MESSAGE_PRINT_MESSAGE;
                        byte[] LineFeedArray = Encoding.Default.GetBytes(strLineFeed);
                        userMessage[2].message = strLineFeed;
                        userMessage[2].len = (byte)LineFeedArray.Length;

                        do
                        {
                            retVal = GMPSmartDLL.FP3_PrintMF(CurrentInterface, GetTransactionHandle(CurrentInterface), TIMEOUT_DEFAULT);
                            if (retVal == (uint)SybenoTanimKodu.TRAN_RESULT_OK || retVal == (uint)SybenoTanimKodu.RESUME)
                            {
                                Array.Clear(uniqueId, 0, uniqueId.Length);

                                ulong hTrx = GetTransactionHandle(CurrentInterface);
                                retVal = GMPSmartDLL.FP3_Close(CurrentInterface, GetTransactionHandle(CurrentInterface), TIMEOUT_DEFAULT);
                                DeleteTrxHandles(CurrentInterface, hTrx);
                                break;
                            }
                            else if (retVal == (uint)SybenoTanimKodu.YAZAR_KASA_MESGUL || retVal == (uint)SybenoTanimKodu.PRINT_AGAIN || retVal == (uint)SybenoTanimKodu.COMMUNICATION_TIMEOUT)
                            {
                                Thread.Sleep(SybenoGenel.TIMEOUT_ECHO);
                            }
                            else
                                break;
                        }
                        while (true);
                    }
                    break;
                // These refund errors return unchanged and leave the transaction open.
                case (uint)TRANSACTION_ERROR.TRANSACTION_ERROR_BANKING_REVERSAL_UNKNOWN_STATUS:
                case (uint)TRANSACTION_ERROR.TRANSACTION_ERROR_PRODUCT_REFUND_AMOUNT_RETURN_NOT_EXIST:
                    break;
                case (uint)TRANSACTION_ERROR.TRANSACTION_ERROR_PRODUCT_REFUND_QUANTITY_RETURN_NOT_EXIST:
                    break;
            }

            return (SybenoTanimKodu)Enum.Parse(typeof(SybenoTanimKodu), retVal.ToString());
        }

        internal static SybenoTanimKodu IadeYap(ST_PAYMENT_REQUEST odeme)
        {
            // Only reverse payment types reach the device. Any other type returns code 0 without a
            // device call. Nothing is printed or closed here, so the caller must finish the
            // receipt.
            uint retVal = 0;
            ST_TICKET ticket = new ST_TICKET();

            switch ((EPaymentTypes)odeme.typeOfPayment)
            {
                case EPaymentTypes.REVERSE_PAYMENT_CASH:
                case EPaymentTypes.REVERSE_PAYMENT_BANK_CARD_VOID:
                case EPaymentTypes.REVERSE_PAYMENT_BANK_CARD_REFUND:
                case EPaymentTypes.REVERSE_PAYMENT_YEMEKCEKI:
                case EPaymentTypes.REVERSE_PAYMENT_MOBILE:
                case EPaymentTypes.REVERSE_PAYMENT_HEDIYE_CEKI:
                    retVal = Json_GMPSmartDLL.FP3_ReversePayment(CurrentInterface, GetTransactionHandle(CurrentInterface), ref odeme, 1, ref ticket, TIMEOUT_CARD_TRANSACTIONS);
                    break;
            }

            return (SybenoTanimKodu)retVal;
        }

        internal static SybenoTanimKodu KrediKartiIptal(ST_PAYMENT_REQUEST odeme)
        {
            // The bank refund is sent on the interface alone, with no transaction handle, so no
            // open receipt is involved.
            uint retVal = 0;
            ST_PAYMENT_RESPONSE resp = new ST_PAYMENT_RESPONSE();
            retVal = Json_GMPSmartDLL.FP3_FunctionBankingRefundExt(CurrentInterface, ref odeme, ref resp, TIMEOUT_CARD_TRANSACTIONS);
            return (SybenoTanimKodu)retVal;
        }

        /// <summary>
        /// Creating a new receipt
        /// Fiş açar
        /// </summary>
        /// <returns></returns>
        internal static SybenoTanimKodu StartTicket(TTicketType ticketType)
        {
            // If a handle is already stored, this returns OK at once, with no new start and no
            // header. Otherwise it starts a transaction, and an unfinished one left on the device
            // is voided before starting again.
            uint retVal = 0;
            do
            {
                if (GetTransactionHandle(CurrentInterface) == 0)
                {
                    if (ticketType != TTicketType.TProcessSale && ticketType != TTicketType.TInvoice)
                        //For processes other than satis and fatura since there are no references to unique id need to clear the unique id
                        //Fiş iptali ve toplu silme icin Unique id ile iliginiz yok bu nedenle unique id silinmelidir.
                        Array.Clear(uniqueId, 0, uniqueId.Length);
                    ulong handle = 0;
                    // The handle is stored even when FP3_Start fails, so the failure path below
                    // closes whatever was returned.
                    retVal = GMPSmartDLL.FP3_Start(CurrentInterface, ref handle, isBackground, uniqueId, uniqueId.Length, null, 0, null, 0, TIMEOUT_DEFAULT);
                    AddTrxHandles(CurrentInterface, handle, isBackground);
                    // Invoices and expense slips return straight after the start: no
                    // void-and-retry, no header, no option flags and no close on failure.
                    switch (ticketType)
                    {
                        case TTicketType.TInvoice:
                        case TTicketType.TGiderPusulasi:
                            return (SybenoTanimKodu)retVal;
                    }

                    // Loops until the start result is anything but
                    // NONCONTINUATION_TRANSACTION_EXIST, with no limit.
                    if (retVal == (uint)SybenoTanimKodu.NONCONTINUATION_TRANSACTION_EXIST)
                    {
                        OnBnClickedButtonVoidAll();
                    }
                    else
                        break;
                }
                else
                    return SybenoTanimKodu.TRAN_RESULT_OK;
            }
            while (true);

            if (retVal == (uint)SybenoTanimKodu.TRAN_RESULT_OK)
                retVal = GMPSmartDLL.FP3_TicketHeader(CurrentInterface, GetTransactionHandle(CurrentInterface), ticketType, TIMEOUT_DEFAULT);//Write ticket header

            if (retVal == (uint)SybenoTanimKodu.TRAN_RESULT_OK)
            {
                ulong outMask = 0;
                retVal = GMPSmartDLL.FP3_OptionFlags(CurrentInterface, GetTransactionHandle(CurrentInterface), ref outMask, 0x0007UL, 0, TIMEOUT_DEFAULT);//This information displays the bank name which payment has been received
            }

            // Any failure in start, header or flags closes the transaction and clears the handle,
            // then waits 5 seconds before returning the code.
            if (retVal != (uint)SybenoTanimKodu.TRAN_RESULT_OK)
            {
                ulong hTrx = GetTransactionHandle(CurrentInterface);
                GMPSmartDLL.FP3_Close(CurrentInterface, hTrx, TIMEOUT_DEFAULT);
                DeleteTrxHandles(CurrentInterface, hTrx);
                System.Threading.Thread.Sleep(5000);
            }

            return (SybenoTanimKodu)Enum.Parse(typeof(SybenoTanimKodu), retVal.ToString());
        }

        /// <summary>
        /// Refreshes the transaction status
        /// İşlemin durumunu yeniler
        /// </summary>
        internal static SybenoTanimKodu OnBnClickedButtonStatus()
        {
            // Only non-zero codes go through HataKontrol. The raw code is returned, not the mapped
            // one.
            SybenoTanimKodu retVal = ReloadTransaction();
            if ((uint)retVal != 0)
                HataKontrol((uint)retVal);
            return retVal;
        }

        /// <summary>
        /// Update the final status of the receipt
        /// Fişin son durumunu günceller
        /// </summary>
        internal static SybenoTanimKodu ReloadTransaction()
        {
            uint retVal;

            ST_TICKET ticket = new ST_TICKET();
            ulong outMask = 0;
            retVal = GMPSmartDLL.FP3_OptionFlags(CurrentInterface, GetTransactionHandle(CurrentInterface), ref outMask, 0x0007UL, 0, TIMEOUT_DEFAULT);//This information displays the bank name which payment has been received

            // Fetches the ticket again until a single reply holds all printer lines, items and
            // payments; there is no fetch limit. A fetch error returns at once.
            do
            {
                retVal = Json_GMPSmartDLL.FP3_GetTicket(CurrentInterface, GetTransactionHandle(CurrentInterface), ref ticket, TIMEOUT_DEFAULT);
                if (retVal != (uint)SybenoTanimKodu.TRAN_RESULT_OK)
                    return (SybenoTanimKodu)Enum.Parse(typeof(SybenoTanimKodu), retVal.ToString());

                if (ticket.totalNumberOfPrinterLines > ticket.numberOfPrinterLinesInThis)
                {

                    continue;
                }

                if (ticket.totalNumberOfItems > ticket.numberOfItemsInThis)
                {
                    continue;
                }

                if (ticket.totalNumberOfPayments > ticket.numberOfPaymentsInThis)
                {
                    continue;
                }

                break;
            }
            while (true);

            return SybenoTanimKodu.TRAN_RESULT_OK;
        }

        /// <summary>
        /// Maps the device result code to a return code
        /// Cihaz sonuc kodunu donus koduna cevirir
        /// </summary>
        public static SybenoDonusKodu HataKontrol(uint hataKodu)
        {
            // Only these codes get their own result. Every other value, unknown ones included,
            // becomes HataOlustu.
            switch (hataKodu)
            {
                case (uint)SybenoTanimKodu.OKC_SALE_TICKET_UPDATED_WILLBE_READOPENED:
                    return SybenoDonusKodu.OKCFisiGuncellendiYenidenYuklenecek;
                case (uint)SybenoTanimKodu.TRAN_RESULT_OK:
                    return SybenoDonusKodu.Ok;
                case (uint)SybenoTanimKodu.NOT_CONNECTED:
                    return SybenoDonusKodu.BaglantiAcilmamis;
                case (uint)SybenoTanimKodu.PAPER_END:
                    return SybenoDonusKodu.KagitBitti;
                case (uint)SybenoTanimKodu.COMMUNICATION_TIMEOUT:
                    return SybenoDonusKodu.BaglantiZamanAsiminaUgradi;
                case (uint)SybenoTanimKodu.TRANSACTION_CANCELLED_BY_USER:
                    return SybenoDonusKodu.IslemKullaniciTarafindanReddedildi;
                case (uint)SybenoTanimKodu.YAZAR_KASA_MESGUL:
                    return SybenoDonusKodu.YazarkasaMesgul;
                default:
                    SybenoTanimKodu error = (SybenoTanimKodu)Enum.Parse(typeof(SybenoTanimKodu), hataKodu.ToString());
                    return SybenoDonusKodu.HataOlustu;
            }
        }

        public static SybenoDonusKodu FisKapat()
        {
            // Closing steps run in a fixed order: totals, before-MF, MF, close. The first non-zero
            // result returns HataOlustu and skips the remaining steps. Unlike OdemeAl, there is no
            // retry while the device is busy.
            if (GMPSmartDLL.FP3_PrintTotalsAndPayments(CurrentInterface, SybenoGenel.GetTransactionHandle(CurrentInterface), SybenoGenel.TIMEOUT_DEFAULT) != 0) //Print ticket totals and payments
                return SybenoDonusKodu.HataOlustu;

            if (GMPSmartDLL.FP3_PrintBeforeMF(CurrentInterface, SybenoGenel.GetTransactionHandle(CurrentInterface), TIMEOUT_DEFAULT) != 0) //Should be printed before printing MF (to check all the data during printing)
                return SybenoDonusKodu.HataOlustu;

            if (GMPSmartDLL.FP3_PrintMF(CurrentInterface, SybenoGenel.GetTransactionHandle(CurrentInterface), TIMEOUT_DEFAULT) != 0)
                return SybenoDonusKodu.HataOlustu;

            if (GMPSmartDLL.FP3_Close(CurrentInterface, SybenoGenel.GetTransactionHandle(CurrentInterface), TIMEOUT_DEFAULT) != 0)
                return SybenoDonusKodu.HataOlustu;

            Array.Clear(uniqueId, 0, uniqueId.Length);
            DeleteTrxHandles(CurrentInterface, GetTransactionHandle(CurrentInterface));

            return SybenoDonusKodu.Ok;
        }

        public static void AddTrxHandles(uint hInt, ulong hTrx, byte IsBackGround)
        {
            // A single handle is kept for every interface, and a new one overwrites the old. hInt
            // and IsBackGround play no part.
            ActiveTransactionHandle = hTrx;
        }

        public static void DeleteTrxHandles(uint hInt, ulong hTrx)
        {
            // Clears the stored handle whatever hTrx is.
            ActiveTransactionHandle = 0;
        }

        public static ulong GetTransactionHandle(uint InterfaceHandle)
        {
            // Returns the same handle for any interface. A value of 0 means nothing is open, which
            // StartTicket and HandleAc test for.
            return ActiveTransactionHandle;
        }

        /// <summary>
        /// Mesaj görsel ekrana yani telefon veya PDA'ya yazılacaksa true degeri girilmelidir
        /// </summary>
        public static bool WindowsMessageBoxKullan = false;

        /// <summary>
        /// MessageBox metodu(ları) cagirilmak istendiginde, MessageBox class'ı hedef alınmamalıdır..<br />
        /// Bu nedenle MessageBox'a karşılık gelen bu class ile tüm parametreler geçiriliyor.
        /// </summary>
        /// <param name="mesaj">Mesaj</param>
        /// <param name="baslik">Baslik</param>
        /// <param name="buton">Buton secenekleri</param>
        /// <param name="icon">Ikon</param>
        /// <returns></returns>
        public static DialogResult MesajGoster(string mesaj, string baslik = null, MessageBoxButtons buton = MessageBoxButtons.OK, MessageBoxIcon icon = MessageBoxIcon.None)
        {
            // When WindowsMessageBoxKullan is false, MSGBOX must be set first, or this throws
            // NullReferenceException. The result of the named Show is cast to DialogResult.
            return WindowsMessageBoxKullan ? MessageBox.Show(mesaj, baslik, buton, icon) : (DialogResult)MSGBOX.Call("Show", mesaj, baslik, buton, icon);
        }

        /// <summary>
        /// Kasa Manager Şifresi
        /// </summary>
        public static string KasaYoneticiSifresi = "0000";
    }
}
