namespace ObnoVio
{
    /// <summary>
    /// Step-by-step wrappers over the single handle kept in SybenoGenel. The usual order is
    /// HandleAc, FisBaslikYazdir, ToplamYazdir, MFdenOnceYazdir, MFYazdir, HandleKapat. Each step
    /// returns the HataKontrol mapping, not the raw code.
    /// </summary>
    public static class SybenoBakim
    {
        /// <summary>
        /// Call this function before printing any fiscal tickets.
        /// Bu fonksiyonu cagirmadan dokuman yazdiramassiniz.
        /// </summary>
        public static SybenoDonusKodu HandleAc()
        {
            // Same start loop as StartTicket, but the unique id is not cleared and no header is
            // written. An existing handle is kept and reported as Ok.
            uint retVal = 0;
            do
            {
                if (SybenoGenel.GetTransactionHandle(SybenoGenel.CurrentInterface) == 0)
                {
                    ulong handle = 0;
                    retVal = GMPSmartDLL.FP3_Start(SybenoGenel.CurrentInterface, ref handle, SybenoGenel.isBackground, SybenoGenel.uniqueId, SybenoGenel.uniqueId.Length, null, 0, null, 0, SybenoGenel.TIMEOUT_DEFAULT);
                    SybenoGenel.AddTrxHandles(SybenoGenel.CurrentInterface, handle, SybenoGenel.isBackground);
                    if (retVal == (uint)SybenoTanimKodu.NONCONTINUATION_TRANSACTION_EXIST)
                    {
                        SybenoGenel.OnBnClickedButtonVoidAll();
                    }
                    else
                        break;
                }
                else
                    break;
            }
            while (true);

            // On failure the transaction is closed and the handle cleared, so the next call starts
            // fresh.
            if (retVal != (uint)SybenoTanimKodu.TRAN_RESULT_OK)
            {
                ulong hTrx = SybenoGenel.GetTransactionHandle(SybenoGenel.CurrentInterface);
                GMPSmartDLL.FP3_Close(SybenoGenel.CurrentInterface, hTrx, SybenoGenel.TIMEOUT_DEFAULT);
                SybenoGenel.DeleteTrxHandles(SybenoGenel.CurrentInterface, hTrx);
            }

            return SybenoGenel.HataKontrol(retVal);
        }

        /// <summary>
        /// Acik olan islem icin satis fisi basligini yazdirir.
        /// </summary>
        /// <returns></returns>
        public static SybenoDonusKodu FisBaslikYazdir()
        {
            // The header is only written when a transaction is open.
            if (SybenoGenel.GetTransactionHandle(SybenoGenel.CurrentInterface) == 0)
                return SybenoDonusKodu.BaglantiAcilmamis;

            uint retVal = GMPSmartDLL.FP3_TicketHeader(SybenoGenel.CurrentInterface, SybenoGenel.GetTransactionHandle(SybenoGenel.CurrentInterface), TTicketType.TProcessSale, SybenoGenel.TIMEOUT_DEFAULT);//Print receipt headder

            return SybenoGenel.HataKontrol(retVal);
        }

        /// <summary>
        /// Su anda acik olan fatura icin yapilan ODEME islemlerini ve toplam fatura tutarini yazdirir
        /// </summary>
        /// <returns></returns>
        public static SybenoDonusKodu ToplamYazdir()
        {
            uint retVal = GMPSmartDLL.FP3_PrintTotalsAndPayments(SybenoGenel.CurrentInterface, SybenoGenel.GetTransactionHandle(SybenoGenel.CurrentInterface), SybenoGenel.TIMEOUT_DEFAULT); //Print ticket totals and payments

            return SybenoGenel.HataKontrol(retVal);
        }

        /// <summary>
        /// Mali fis (MF) oncesi yazdirilmasi gereken bilgileri yazdirir.
        /// </summary>
        /// <returns></returns>
        public static SybenoDonusKodu MFdenOnceYazdir()
        {
            uint retVal = GMPSmartDLL.FP3_PrintBeforeMF(SybenoGenel.CurrentInterface, SybenoGenel.GetTransactionHandle(SybenoGenel.CurrentInterface), SybenoGenel.TIMEOUT_DEFAULT); //Should be printed before printing MF (to check all the data during printing)

            return SybenoGenel.HataKontrol(retVal);
        }

        /// <summary>
        /// Mali fisi (MF) yazdirir.
        /// </summary>
        /// <returns></returns>
        public static SybenoDonusKodu MFYazdir()
        {
            uint retVal = GMPSmartDLL.FP3_PrintMF(SybenoGenel.CurrentInterface, SybenoGenel.GetTransactionHandle(SybenoGenel.CurrentInterface), SybenoGenel.TIMEOUT_DEFAULT);

            return SybenoGenel.HataKontrol(retVal);
        }

        /// <summary>
        /// Handle'i kapatip handle'a ait Transactions'ları bellekten uçurur.
        /// Kapadıktan sonra farklı bir fiş hareketi yapacaksanız tekrar FP3_Start()
        /// metodunu kullanmalısınız, handle zaten değiştiri.
        /// </summary>
        public static SybenoDonusKodu HandleKapat()
        {
            // Read before DeleteTrxHandles zeroes it. The stored handle is cleared even when the
            // close fails.
            ulong hTrx = SybenoGenel.GetTransactionHandle(SybenoGenel.CurrentInterface);
            uint retVal = GMPSmartDLL.FP3_Close(SybenoGenel.CurrentInterface, hTrx, SybenoGenel.TIMEOUT_DEFAULT);
            SybenoGenel.DeleteTrxHandles(SybenoGenel.CurrentInterface, hTrx);
            return SybenoGenel.HataKontrol(retVal);
        }
    }
}
