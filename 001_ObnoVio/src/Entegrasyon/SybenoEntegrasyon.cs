using ObnoVio.Sybeno;
using Newtonsoft.Json;
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Text;
using System.Threading;
using System.Windows.Forms;

namespace ObnoVio.Entegrasyon
{
    /// <summary>
    /// Sybeno IWE280 dllini kullanarak nesne oluşturur.
    /// </summary>
    public sealed class SybenoEntegrasyon
    {
        //Bu değişken cihazın versiyon, model gibi bilgilerini kaydeder.
        ST_GMP_PAIR_RESP cihazBilgisiYanit;

        // Cihaz bağlandı.
        public bool IsBaglandi = false;

        //kişim kodu sayısı
        int toplamKisimKoduSayisi;

        //KDV Oranı sayısı
        int toplamKdvOraniSayisi;

        /// <summary>
        /// Sınıf kurucusu
        /// </summary>
        public SybenoEntegrasyon() { }

        #region Özel Fonksiyonlar

        #region Baglanti Sorunlari

        /// <summary>
        /// Cihaza Bağlanmak için gerekli fonksiyonlar
        /// </summary>
        /// <returns>Başarılı Dönüldü</returns>
        public SybenoDonusKodu CihazaBaglan()
        {
            /* Obtain the list of interface handles */ 
            UInt32[] ifaceHandleList = new UInt32[20];
            // Opens the link: picks an interface, checks it with an echo, pairs, then opens and
            // closes a session so that no transaction is left open. IsBaglandi becomes true only
            // when the last session call returns FP3_OK. The interface and transaction handles are
            // kept in SybenoGenel, so every instance of this class shares them.
            UInt32 noOfInterfaces = GMPSmartDLL.FP3_GetInterfaceHandleList(ifaceHandleList, (UInt32)ifaceHandleList.Length);
            for (UInt32 i = 0; i < noOfInterfaces; i++)
            {
        
                /* Get the terminal IP or serial port interface identifier (COM1, COM2,\Device, etc) */
                Byte[] ifaceId = new Byte[64];
                GMPSmartDLL.FP3_GetInterfaceID(ifaceHandleList[i], ifaceId, (UInt32)ifaceId.Length);
                
                String strIfaceId = ifaceHandleList[i].ToString("X8") + "-" + GMP_Tools.SetEncoding(ifaceId);
                
            }
            // Default 1st is Current Interface
            SybenoGenel.CurrentInterface = ifaceHandleList[0];
            /* Reset the transaction handle */
            SybenoGenel.ActiveTransactionHandle = 0;
            // The first listed interface is always used. If the DLL lists none, the handle is the
            // zero left in the array.
            SybenoGenel.isBackground = (Byte)ENumber.FP_OPTION_FOREGROUND;

             /* Proceed with the selected terminal connection  */
            ST_ECHO stEcho = new ST_ECHO();

            // A 1-second echo checks the link before the 10-second pairing call.
            UInt32 retCode = Json_GMPSmartDLL.FP3_Echo(SybenoGenel.CurrentInterface, ref stEcho, (Int32)Timeouts.GMP_TIMEOUT_1sC);
            if (retCode != (UInt32)ENumber.FP3_OK)
            {
              return SybenoGenel.HataKontrol(retCode);
            }

            // Pair the the device
            ST_GMP_PAIR stPair = new ST_GMP_PAIR();

            stPair.szExternalDeviceBrand = "SYBENO";
            stPair.szExternalDeviceModel = "IWE280";
            stPair.szExternalDeviceSerialNumber = "12344567";
            stPair.szEcrSerialNumber = "JHWE20000079";
            stPair.szProcOrderNumber = "000001";
            // Day, month and the last two year digits, e.g. "171226".
            stPair.szProcDate = DateTime.Now.ToString("ddMMyy");
            // Hours and minutes come from the short time text, and seconds are always 00. For
            // example, "14:07" gives "140700".
            stPair.szProcTime = DateTime.Now.ToShortTimeString().Substring(0, 2) + DateTime.Now.ToShortTimeString().Substring(3, 2) + "00";

            ST_GMP_PAIR_RESP stPairResp = new ST_GMP_PAIR_RESP();

            retCode = Json_GMPSmartDLL.FP3_StartPairingInit(SybenoGenel.CurrentInterface, ref stPair, ref stPairResp, (Int32)Timeouts.GMP_TIMEOUT_10sC);
            // The pairing response is kept even when pairing fails. CihazBilgisiniGetir reads this
            // copy and doesn't ask the device again.
            cihazBilgisiYanit = stPairResp;

            if (retCode != (UInt32)ENumber.FP3_OK) 
            {
                return SybenoGenel.HataKontrol(retCode);
            }

            Thread.Sleep(100);

            // Every FP3_Start call in this class passes the same 24-byte block filled with 0xFF.
            byte[] applicationSpecificPluginDescriptorAndMetadata = new byte[24];
            for (int j = 0; j < applicationSpecificPluginDescriptorAndMetadata.Length; j++) applicationSpecificPluginDescriptorAndMetadata[j] = (Byte)0xFF;

            /* Start an NRJ session */
            ulong tempTransaction = 0;
            retCode = GMPSmartDLL.FP3_Start(SybenoGenel.CurrentInterface,
                                            ref tempTransaction,
                                            SybenoGenel.isBackground,
                                            applicationSpecificPluginDescriptorAndMetadata, applicationSpecificPluginDescriptorAndMetadata.Length, null, 0, null, 0,
                                            (Int32)Timeouts.GMP_TIMEOUT_10sC);

            int ret = 0;
            // The handle is registered before the result is checked, so the close below can find
            // it.
            SybenoGenel.AddTrxHandles(SybenoGenel.CurrentInterface, tempTransaction, SybenoGenel.isBackground);

            // A transaction already open on the device is voided in full. The void's result then
            // decides the connection.
            if (retCode == (UInt32)ENumber.APP_ERR_GMP3_ALREADY_IN_TRXN)
            {
                ret = 1;
                retCode = SybenoGenel.OnBnClickedButtonVoidAll();
            }
            // In the normal path, the session just opened is closed at once and its handle
            // dropped. StartTicket opens the ticket for the next sale.
            if (!(ret == 1))
            {
                /* Close the iterface. 
                 * You can close the interface when you are at the end of a programme only (if you connected by network)
                 * as you will need to Unpair your terminal if you choose not to close the interface. 
                 * When you have an open NRJ transaction you should close.^the NRJ session.
                 */
                ulong transactionHandle = SybenoGenel.GetTransactionHandle(SybenoGenel.CurrentInterface);
                retCode = GMPSmartDLL.FP3_Close(SybenoGenel.CurrentInterface, transactionHandle, (Int32)Timeouts.GMP_TIMEOUT_10sC);
                SybenoGenel.DeleteTrxHandles(SybenoGenel.CurrentInterface, transactionHandle);
                ret = 0;

                IsBaglandi = false;
            }
            // retCode here comes from the void or the close, depending on the path taken.
            if (retCode == (UInt32)ENumber.FP3_OK)
            {
                IsBaglandi = true;
                return SybenoDonusKodu.Ok;
            }
            else
            {
               return SybenoGenel.HataKontrol(retCode);
            }
        }

        /// <summary>
        /// Transaction la bağlantı kopması durumunda, reload transactionı çalıştırmak için.
        /// </summary>
        /// <returns>Başarılı Dönüldü</returns>
        public SybenoDonusKodu ReloadTranaction()
        {
            SybenoDonusKodu retVal;            

            // Calls the status helper in SybenoGenel. ReloadTransaction further down calls a
            // different helper.
            retVal = SybenoGenel.HataKontrol((UInt32)SybenoGenel.OnBnClickedButtonStatus());
            
            return retVal;
        }
        
        #endregion Baglanti Sorunlari

        #region Baglanti Testleri ve Ayarlar

        /// <summary>
        /// Bağlantının kuruldugunu test eder
        /// </summary>
        /// <returns>Başarılı Dönüldü</returns>
        public SybenoDonusKodu CihazaEcho()
        {
            /* Obtain the list of interface handles */
            UInt32[] ifaceHandleList = new UInt32[20];
            // Selects the interface the same way CihazaBaglan does but doesn't pair and doesn't
            // reset the transaction handle. Only the echo result is returned.
            UInt32 noOfInterfaces = GMPSmartDLL.FP3_GetInterfaceHandleList(ifaceHandleList, (UInt32)ifaceHandleList.Length);
            for (UInt32 i = 0; i < noOfInterfaces; i++)
            {

                /* Get the terminal IP or serial port interface identifier (COM1, COM2,\Device, etc) */
                Byte[] ifaceId = new Byte[64];
                GMPSmartDLL.FP3_GetInterfaceID(ifaceHandleList[i], ifaceId, (UInt32)ifaceId.Length);

                String strIfaceId = ifaceHandleList[i].ToString("X8") + "-" + GMP_Tools.SetEncoding(ifaceId);

            }
            // Default 1st is Current Interface
            SybenoGenel.CurrentInterface = ifaceHandleList[0];

            SybenoGenel.isBackground = (Byte)ENumber.FP_OPTION_FOREGROUND;

            /* Proceed with the selected terminal connection  */
            ST_ECHO stEcho = new ST_ECHO();

            UInt32 retCode = Json_GMPSmartDLL.FP3_Echo(SybenoGenel.CurrentInterface, ref stEcho, (Int32)Timeouts.GMP_TIMEOUT_1sC);
            return SybenoGenel.HataKontrol(retCode);
        }
        
        /// <summary>
        /// Uygulamanızın IWE280 den alabileceği geçerli ZRapor sıralarını döndüren fonksiyon. 1 aydan fazla süredir açılmamış ZRaporları döndürmez.
        /// </summary>
        /// <returns>Açılabilecek ZRaporların sıra nolarını (en yeni ZRapordan en eskiye doğru) bir listede döndürür.</returns>
        public List<int> ZBilgisi()
        {
            UInt16 GTCurZ = 0;
            UInt16 GTLasZ = 0;
            UInt16 GTMaxZ = 0;
            List<int> listInt = new List<int>();

            UInt32 retcode = GMPSmartDLL.FP3_GetCurrentFiscalCounters(SybenoGenel.CurrentInterface, ref GTCurZ, ref GTLasZ, ref GTMaxZ);
            if (retcode == (UInt32)ENumber.FP3_OK)
            {
                // The current Z number itself is left out. For example, a counter of 5 returns [4,
                // 3, 2, 1], and a counter of 0 or 1 returns an empty list.
                for (int i = GTCurZ - 1; i > 0; i--) //bir önceki zrapor değerinden başlatılır.
                {
                    listInt.Add(i);
                }
            }

            // A failed counter read also gives an empty list, so the caller can't tell it apart
            // from "no reports".
            return listInt;

        }
        #endregion Baglanti Testleri

        #region Cihaz Bilgileri

            

        /// <summary>
        /// Sybeno cihazının bilgilerini döndürür.
        /// </summary>
        /// <param name="cihazBilgisi">Tüm cihaz bilgilerini geriye döndürüyor.</param>
        /// <returns>Başarılı Dönüldü</returns>
        public SybenoDonusKodu CihazBilgisiniGetir(ref KasaBilgisi cihazBilgisi)
        {
            if (!IsBaglandi) return SybenoDonusKodu.BaglantiAcilmamis;

            // These fields come from the pairing response stored at connect time.
            cihazBilgisi.HataCevapKodu = cihazBilgisiYanit.ErrorCode;
            cihazBilgisi.CihazMarkasi = cihazBilgisiYanit.szEcrBrand;
            cihazBilgisi.CihazModeli = cihazBilgisiYanit.szEcrModel;
            cihazBilgisi.CihazSeriNo = cihazBilgisiYanit.szEcrSerialNumber;
            cihazBilgisi.SurumNo = cihazBilgisiYanit.szVersionNumber;

            return SybenoDonusKodu.Ok;
        }

        /// <summary>
        /// Bağlı Sybeno cihazıdan kisim bilgilerini alır.
        /// </summary>
        /// <param name="listKisimKodlari"> cihazdaki tanımlı kişim kodlarını döndürür. </param>
        /// <returns>Başarılı Dönüldü</returns>
        public SybenoDonusKodu KisimBilgileriniGetir(ref List<ST_DEPARTMENT> listKisimKodlari)
        {
            if (!IsBaglandi) return SybenoDonusKodu.BaglantiAcilmamis;

            // The device is read into 12 fixed slots. All 12 are returned whatever count the
            // device reports, and that count is stored in toplamKisimKoduSayisi.
            ST_DEPARTMENT[] stDepArr = new ST_DEPARTMENT[12];

            for (int i = 0; i < stDepArr.Length; i++) stDepArr[i] = new ST_DEPARTMENT();

            uint retCode = 0;
            int toplamDepsay = 0;

            // Get all departments
            retCode = Json_GMPSmartDLL.FP3_GetDepartments(SybenoGenel.CurrentInterface, ref toplamKisimKoduSayisi, ref toplamDepsay, ref stDepArr, 12);
            if (retCode != (UInt32)ENumber.FP3_OK)
                return SybenoGenel.HataKontrol(retCode);

            listKisimKodlari = stDepArr.ToList();

            return SybenoDonusKodu.Ok;
        }


        /// <summary>
        /// kisim bilgilerini Sybeno cihazına yükler.
        /// </summary>
        /// <param name="listKisimKodlar"></param>
        /// <returns></returns>
        public SybenoDonusKodu KisimKodlariGonder(ref List<ST_DEPARTMENT> listKisimKodlar)
        {
            if (!IsBaglandi) return SybenoDonusKodu.BaglantiAcilmamis;

            ST_DEPARTMENT[] stDepArr = new ST_DEPARTMENT[12];

            // The list must hold at least 12 entries, or the indexer throws. Entries past the
            // twelfth are ignored.
            for (int i = 0; i < stDepArr.Length; i++)
            {
                stDepArr[i] = new ST_DEPARTMENT();
                stDepArr[i] = listKisimKodlar[i];
            }

            uint retCode = 0;

            // Set all departments   
            retCode = Json_GMPSmartDLL.FP3_SetDepartments(SybenoGenel.CurrentInterface, ref stDepArr, 12, "0000");
            // This status means a Z report is due before departments can change.
            if (retCode == (UInt32)ENumber.FP3_ERR_ALREADY_Z_TODAY) 
            {
                return SybenoDonusKodu.ZRaporuAlinmali;            
            }
            if (retCode != (UInt32)ENumber.FP3_OK)
                return SybenoGenel.HataKontrol(retCode);

            return SybenoDonusKodu.Ok;
        }


        /// <summary>
        /// Sybeno cihazının kdv bilgilerini döndürür.
        /// </summary>
        /// <param name="listKDVOranlari">Cihaza kayıtlı kdv oranlarının listesi</param>
        /// <returns>Başarılı Dönüldü</returns>
        public SybenoDonusKodu KdvOranlariniGetir(ref List<ST_TAX_RATE> listKDVOranlari)
        {
            if (!IsBaglandi) return SybenoDonusKodu.BaglantiAcilmamis;

            // Tax rates are read into 8 fixed slots. All 8 are returned, and the reported count
            // goes to toplamKdvOraniSayisi.
            ST_TAX_RATE[] stTaxRateArr = new ST_TAX_RATE[8];
            uint retCode = 0;
            int ecrTaxRateIndicator = 0;

            // Get all tax rates
            retCode = Json_GMPSmartDLL.FP3_GetTaxRates(SybenoGenel.CurrentInterface, ref toplamKdvOraniSayisi, ref ecrTaxRateIndicator, ref stTaxRateArr, 8);
            if (retCode != (UInt32)ENumber.FP3_OK)
                return SybenoGenel.HataKontrol(retCode);

            listKDVOranlari = stTaxRateArr.ToList();

            return SybenoDonusKodu.Ok;
        }
        #endregion Cihaz Bilgileri     

        #region Fis Islemleri

        /// <summary>
        /// Sybeno Cihazına tutar ve kısım kodu göndererek satış yapar.
        /// </summary>
        /// <param name="tutar"></param>
        /// <param name="kalemSayisi"></param>
        /// <param name="kisimKodu"></param>
        /// <param name="urunBirim">Ürünün miktar birimi</param>
        /// <param name="_StokAdi"></param>
        /// <param name="_barkod"></param>
        /// <param name="doviz"></param>
        /// <returns>Başarılı Dönüldü</returns>
        public SybenoDonusKodu KisimKoduIleSatis(double tutar, double kalemSayisi, int kisimKodu, SybenoUrunBirim urunBirim, string _StokAdi = null, string _barkod = null, ECurrency doviz = ECurrency.CURRENCY_TL)
        {
            // Sells a single line in its own sale ticket. A missing handle or a refused command
            // makes the code reconnect and try again, up to three attempts in all. Any other error
            // stops at once.
            int count = 0;
            SybenoDonusKodu ret;
            while (true)
            {
                if (!IsBaglandi)
                {
                    CihazaBaglan();

                    if (!IsBaglandi) return SybenoDonusKodu.BaglantiAcilmamis;
                }

                // CURRENCY_NONE is treated as TL here and in the payment methods.
                if (doviz == ECurrency.CURRENCY_NONE) doviz = ECurrency.CURRENCY_TL;

                UInt16 currency = (UInt16)doviz;
                Byte unit_type = System.Convert.ToByte(urunBirim);
                Byte countPrecision = 0;

                switch (urunBirim)
                {
                    case SybenoUrunBirim.Gram:
                        countPrecision = 3;
                        break;
                    case SybenoUrunBirim.Kilogram:
                        countPrecision = 3;
                        break;
                    case SybenoUrunBirim.Adet:
                    default:
                        countPrecision = 0;
                        break;
                }

                // The amount is turned into a unit price and the quantity scaled by the unit. For
                // example, 30 for 1.5 kg gives a unit price of 20 and count 1500 with precision 3.
                // kalemSayisi must not be 0. Both go into new values, so a retry starts from the
                // amount and quantity it was given.
                double birimTutar = tutar / kalemSayisi;
                double olcekliSayi = kalemSayisi * Math.Pow(10, countPrecision);
                // Convert.ToUInt32 rounds to the nearest whole number and throws OverflowException
                // for a negative quantity.
                UInt32 adet = System.Convert.ToUInt32(olcekliSayi);

                ST_TICKET stTicket = new ST_TICKET();
                ST_ITEM stItem = new ST_ITEM();

                stItem.type = (Byte)SybenoItemType.ITEM_TYPE_DIRECT;
                stItem.subType = 0;
                // kisimKodu is 1-based. Code 1 becomes index 0, and 0 wraps around to 255.
                stItem.deptIndex = (Byte)((Byte)kisimKodu - 1);
                stItem.amount = birimTutar.ToSybenoTutar();
                stItem.currency = currency;
                stItem.count = adet;
                stItem.unitType = unit_type;
                stItem.pluPriceIndex = 0;
                stItem.countPrecition = countPrecision;
                stItem.name = _StokAdi;
                stItem.barcode = _barkod;

                // Start Ticket as a Sale
                SybenoTanimKodu retCode = SybenoGenel.StartTicket(TTicketType.TProcessSale);
                // Marking the link as down makes the next pass call CihazaBaglan before trying
                // again.
                if (retCode == SybenoTanimKodu.APP_ERR_GMP3_NO_HANDLE)
                {
                    IsBaglandi = false;
                    count++;
                    if (count < 3)
                    {
                        continue;
                    }

                    ret = SybenoGenel.HataKontrol((UInt32)retCode);
                    break;
                }
                else if (retCode == SybenoTanimKodu.APP_ERR_GMP3_REFUSED)
                {
                    IsBaglandi = false;
                    count++;
                    if (count < 3)
                    {
                        continue;
                    }

                    ret = SybenoGenel.HataKontrol((UInt32)retCode);
                    break;
                }
                else if (retCode != SybenoTanimKodu.FP3_OK)
                {
                    ret = SybenoGenel.HataKontrol((UInt32)retCode);
                    break;
                }

                // A zero handle only shows a message; the sale is still sent.
                if (SybenoGenel.GetTransactionHandle(SybenoGenel.CurrentInterface) == 0) SybenoGenel.MesajGoster("handle alındı  değer = 0", null, MessageBoxButtons.OK);

                // Sale is the default transaction after pairing the terminal
                retCode = (SybenoTanimKodu)Enum.Parse(typeof(SybenoTanimKodu), Json_GMPSmartDLL.FP3_ItemSale(SybenoGenel.CurrentInterface,
                    SybenoGenel.GetTransactionHandle(SybenoGenel.CurrentInterface), ref stItem, ref stTicket, (Int32)Timeouts.GMP_TIMEOUT_10sC).ToString());
                // The FP3_ItemSale status above goes through Enum.Parse on its numeric text.
                // Values that SybenoTanimKodu doesn't define still parse and fall through to the
                // last branch.
                if (retCode == SybenoTanimKodu.APP_ERR_GMP3_NO_HANDLE)
                {
                    IsBaglandi = false;
                    count++;
                    if (count < 3)
                    {
                        continue;
                    }

                    ret = SybenoGenel.HataKontrol((UInt32)retCode);
                    break;
                }
                else if (retCode == SybenoTanimKodu.APP_ERR_GMP3_REFUSED)
                {
                    IsBaglandi = false;
                    count++;
                    if (count < 3)
                    {
                        continue;
                    }

                    ret = SybenoGenel.HataKontrol((UInt32)retCode);
                    break;
                }
                else if (retCode != SybenoTanimKodu.FP3_OK)
                {
                    ret = SybenoGenel.HataKontrol((UInt32)retCode);
                    break;
                }

                ret = SybenoDonusKodu.Ok;
                break;
            }
            return ret;
        }
        
        /// <summary>
        /// Parametre olarak tablo alarak toplu satış yapar.
        /// "3" dönüdgünde ZRaporu Alınması gerekiyor.
        /// </summary>
        /// <param name="UrunDT"></param>
        /// <returns>Başarılı Dönüldü</returns>
        public SybenoDonusKodu Satis(System.Data.DataTable UrunDT)
        {
            // Sends every row queued by SybenoUrunEkle in chunks of about 3500 payload bytes,
            // all inside one sale ticket. The row list must already be filled, and the device must
            // be connected, because this method doesn't reconnect.
            if (!IsBaglandi) 
            {
                WaitingForm.IsVisible = false;
                return SybenoDonusKodu.BaglantiAcilmamis;
            }

            UInt32 retCode = 0;

            // Start Ticket as a Sale
            retCode  = (UInt32)SybenoGenel.StartTicket(TTicketType.TProcessSale);
            // The wait form is hidden before the ticket result is checked, so it's closed on both
            // paths.
            WaitingForm.IsVisible = false;

            if (retCode != (UInt32)ENumber.FP3_OK)
            {
                SybenoDonusKodu ret = SybenoGenel.HataKontrol(retCode);
                // A failed ticket start marks the link as down, so methods that reconnect will
                // pair again on their next call.
                IsBaglandi = false;
                return ret;
            }

            int totalSatisRow = 0;
            // The loop counter is reset at the end of each pass, so the bound of 10 is never
            // reached. The loop only ends when all rows are sent or a call fails.
            for (int loop = 0; loop < 10; loop++)
            {
                byte[] sendBuffer = new byte[16384];
                UInt16 buffer_length = 0;
                ST_MULTIPLE_RETURN_CODE[] outMultipleCodesArray = new ST_MULTIPLE_RETURN_CODE[1024];
                ST_TICKET stTicket = new ST_TICKET();

                UInt32 subcommand = 0;
                byte[] subCommnd = new byte[16384];
                UInt16 subCommndLen = 0;

                // This is the capacity passed to the DLL for result codes, while the array itself
                // has 1024 slots.
                UInt16 in_out_numberOfCodes = 512;

                // totalSatisRow carries the resume row from one chunk to the next.
                buffer_length = (UInt16)GetBatchCommand(sendBuffer, UrunDT, ref totalSatisRow);

                // No bytes left to send means every row has been sent.
                if (buffer_length == 0) return SybenoDonusKodu.Ok;

                UInt16 batchPointer = 0;
                UInt64 transactionHandle = 0;

                // Reads the chunk TLV by TLV and stops at the first failed command.
                while ((batchPointer < buffer_length) && (retCode == (UInt32)ENumber.FP3_OK))
                {
                    // Each TLV is a tag, a two-byte length and that many payload bytes, and the
                    // pointer moves past each part in turn.
                    batchPointer += GMPSmartDLL.gmpReadTLVtag(ref subcommand, sendBuffer, batchPointer);
                    batchPointer += GMPSmartDLL.gmpReadTLVlen_HL(ref subCommndLen, sendBuffer, batchPointer);
                    Buffer.BlockCopy(sendBuffer, batchPointer, subCommnd, 0, (Int32)subCommndLen);

                    batchPointer += subCommndLen;
                    switch (subcommand)
                    {
                        // Only sale-item runs are sent to the device. Tags that match no case are
                        // passed over without a call.
                        case (UInt32)ECommand.FP3_CMD_CODE_ProcessSaleItem:
                        case (UInt32)ECommand.FP3_CODE_P01_ProcessSaleItem:

                            transactionHandle = SybenoGenel.GetTransactionHandle(SybenoGenel.CurrentInterface);
                            retCode = Json_GMPSmartDLL.FP3_MultipleCommand(SybenoGenel.CurrentInterface, ref transactionHandle, ref outMultipleCodesArray,
                                        ref in_out_numberOfCodes, subCommnd, subCommndLen, ref stTicket, 100000);
                            // The handle the DLL passes back becomes the active transaction for
                            // the next commands.
                            SybenoGenel.ActiveTransactionHandle = transactionHandle;
                            break;

                        // Return items aren't accepted in a batch; this code fails the chunk, and
                        // the receipt is then voided below.
                        case (UInt32)ECommand.FP3_CMD_CODE_ProcessRetItem:
                        case (UInt32)ECommand.FP3_CODE_P01_ProcessRetItem:
                            retCode = (UInt32)SybenoTanimKodu.BATCH_FAILED;
                            break;
                    }
                }

                if (retCode == (UInt32)ENumber.FP3_OK)
                {
                    // Only the results the DLL reported are walked, and no more than the array holds.
                    in_out_numberOfCodes = (ushort)Math.Min(in_out_numberOfCodes, outMultipleCodesArray.Length);

                    for (int repCount = 0; repCount < in_out_numberOfCodes; repCount++)
                    {
                        Byte[] faultDescription = new Byte[256];
                        if (outMultipleCodesArray[repCount] != null)
                        {
                            // Entries with a zero subcommand or index carry no item result.
                            if ((outMultipleCodesArray[repCount].indexOfSubCommand == 0) || (outMultipleCodesArray[repCount].subCommand == 0))
                                continue;

                            GMPSmartDLL.GetErrorMessage(outMultipleCodesArray[repCount].retcode, faultDescription);
                        }
                        // The device's message text for each result is written into column 2 of
                        // the row at the same position.
                        UrunDT.Rows[repCount][2] = GMP_Tools.SetEncoding(faultDescription);
                    }
                }                
                else
                {
                    // Any failure voids the whole open receipt, including chunks that were already
                    // accepted.
                    FisIptal();

                    return SybenoGenel.HataKontrol(retCode);
                }

                // All rows are sent once the resume index reaches the row count.
                if (totalSatisRow == UrunDT.Rows.Count)
                {
                    return SybenoDonusKodu.Ok;
                }
                // The reset keeps the outer loop going for the next chunk.
                loop = 0;
            }
            return SybenoDonusKodu.Ok;

        }

        /// <summary>
        /// String olarak verilen kodu byte[] dizisine 
        /// Origianl: ' 0A 00 22 24 06 1F 00 70 2F 00 ' 
        /// 10 10'arlı tersten olmalı: 
        /// ' 06 00 24 2F 00 2A 00 1F 70 22' 
        /// yapıyor
        /// </summary>
        /// <param name="s"></param>
        /// <param name="Out_byteArr"></param>
        /// <param name="Out_byteArrLen"></param>
        public void StringToByteArray(string s, byte[] Out_byteArr, ref int Out_byteArrLen)
        {
            // Turns pairs of hex digits into bytes in reverse order. For example, "0A0022" becomes
            // 22 00 0A. An odd final digit is ignored, non-hex text throws FormatException, and
            // Out_byteArr must hold s.Length / 2 bytes.
            byte[] byteArr = new byte[s.Length / 2];

            for (int i = 0; i < byteArr.Length; i++)
            {
                string Value = s.Substring(i * 2, 2);
                // The reversal makes GetBatchCommand read header fields low byte first and lets
                // SybenoUrunEkle store numbers low byte first.
                byteArr[byteArr.Length - 1 - i] = System.Convert.ToByte(Value, 16);
            }
            Out_byteArrLen = byteArr.Length;
            Array.Copy(byteArr, 0, Out_byteArr, 0, byteArr.Length);
        }

        /// <summary>
        /// String olarak verilen kodu byte[] dizisine 
        /// Origianl: ' 0A 00 22 24 06 1F 00 70 2F 00 ' 
        /// Yapıyor
        /// </summary>
        /// <param name="s"></param>
        /// <param name="Out_byteArr"></param>
        /// <param name="Out_byteArrLen"></param>
        public void StringToByteArray_Rev(string s, byte[] Out_byteArr, ref int Out_byteArrLen)
        {
            // Same parsing as StringToByteArray but keeps the written order. For example, "0A0022"
            // becomes 0A 00 22. This is the inverse of ByteArrayToString.
            byte[] byteArr = new byte[s.Length / 2];

            for (int i = 0; i < byteArr.Length; i++)
            {
                string Value = s.Substring(i * 2, 2);
                byteArr[i] = System.Convert.ToByte(Value, 16);
            }
            Out_byteArrLen = byteArr.Length;
            Array.Copy(byteArr, 0, Out_byteArr, 0, byteArr.Length);
        }

        /// <summary>
        /// Bütün satırları tek bir çağrıda gönderilecek şekilde byte[] dönderen fonksiyon.
        /// Max uzunluk 16384
        /// </summary>
        /// <param name="sendBuffer"></param>
        /// <param name="UrunDT"></param>
        /// <param name="GetBatchCommandSay"></param>
        /// <returns></returns>
        int GetBatchCommand(byte[] sendBuffer, DataTable UrunDT, ref int GetBatchCommandSay)
        {
            // Packs the queued rows from GetBatchCommandSay onward into sendBuffer as one TLV per
            // run of rows that share a subcommand. Each row's column 2 holds the hex text that
            // SybenoUrunEkle writes: 4 subcommand bytes, 2 length bytes, then the payload. Rows
            // with the same subcommand are joined into one TLV, and a new TLV starts whenever the
            // subcommand changes. Returns the number of bytes written, which is 0 when no row from
            // the start index has data.
            int subCommandsay = UrunDT.Rows.Count;
            bool breakFor = false;
            UInt32 subCmdCommand = 0x00;
            int sendBufferLen = 0;

            byte[] subCmdBuffer = new byte[16384];
            UInt16 subCmdBufferlen = 0;

            // GetBatchCommandSay is both the start row and, on return, the first row not yet
            // packed. The caller keeps calling until it equals UrunDT.Rows.Count.
            for (int Kacinci = GetBatchCommandSay; Kacinci < subCommandsay; Kacinci++)
            {

                byte[] tempByte = new byte[1024];
                int tempByteLen = 0;

                // Embedded null characters are removed because Convert.ToByte would throw on them
                // as hex digits.
                string test = UrunDT.Rows[Kacinci][2].ToString().Replace("\0", "");
                StringToByteArray(test, tempByte, ref tempByteLen);

                // Empty cells give zero bytes and are skipped without ending the current run.
                if (tempByteLen == 0) continue;

                #region subcommand olusturma

                string strLen = "";
                // StringToByteArray reversed the bytes, so the last four entries are the row's
                // first four bytes in reverse order. Joining them as hex reads the subcommand low
                // byte first: row bytes b0 b1 b2 b3 give the value b3b2b1b0.
                for (int i = tempByteLen - 4; i < tempByteLen; i++)
                {
                    strLen += tempByte[i].ToString("X2");
                }
                UInt32 currentSubCmdCommand = UInt32.Parse(strLen, System.Globalization.NumberStyles.HexNumber);

                strLen = "";

                // The two bytes before those are row bytes 4 and 5, also read low byte first. Row
                // bytes 2C 01 give "012C", a payload length of 300.
                for (int i = tempByteLen - 6; i < (tempByteLen - 4); i++)
                {
                    strLen += tempByte[i].ToString("X2");
                }

                UInt16 subCmdLen = UInt16.Parse(strLen, System.Globalization.NumberStyles.HexNumber);
                // Zero marks that no run has started yet, so the first non-empty row opens the
                // first run.
                if (subCmdCommand == 0)
                    subCmdCommand = currentSubCmdCommand;

                //önceki subcommand değilse bunu file
                if (subCmdCommand != currentSubCmdCommand)
                {
                    // Flushes the finished run as one TLV before the new subcommand's payload is
                    // collected.
                    sendBufferLen += GMPSmartDLL.gmpSetTLV_HL(sendBuffer, sendBufferLen, subCmdCommand, subCmdBuffer, subCmdBufferlen);
                    subCmdBufferlen = 0;
                    subCmdCommand = currentSubCmdCommand;
                }

                // Parses the same text again, this time in written order, so the payload starts at
                // offset 6.
                StringToByteArray_Rev(test, tempByte, ref tempByteLen);

                // tempByte holds 1024 bytes, so a row's hex text must be at most 2048 characters;
                // a longer payload makes BlockCopy throw.
                Buffer.BlockCopy(tempByte, 6, subCmdBuffer, subCmdBufferlen, subCmdLen);
                subCmdBufferlen += subCmdLen;

                // The limit is checked after the row is appended, so a chunk can pass 3500 bytes
                // by one row's payload. For example, 3400 collected plus a 200-byte row gives
                // 3600; the chunk ends there and the next call starts at the following row.
                if (subCmdBufferlen > 3500)
                {
                    // Setting Kacinci to the row count ends the for loop after its increment, and
                    // the resume index is already stored.
                    GetBatchCommandSay = Kacinci + 1;
                    Kacinci = UrunDT.Rows.Count;
                    breakFor = true;
                }

                #endregion

            }
            // The last open run is always flushed, whether the loop ended early or ran out of
            // rows.
            if (subCmdBufferlen != 0)
            {
                sendBufferLen += GMPSmartDLL.gmpSetTLV_HL(sendBuffer, sendBufferLen, subCmdCommand, subCmdBuffer, subCmdBufferlen);
                subCmdBufferlen = 0;
                // After an early stop, GetBatchCommandSay must keep the resume index, so the
                // method returns before the line below sets it to the row count.
                if (breakFor)
                {
                    return sendBufferLen;
                }
            }

            // Every row from the start index has been consumed.
            GetBatchCommandSay = UrunDT.Rows.Count;
            return sendBufferLen;
        }

        #region Ilave Satis Kodlari

        #region ÖKC Fiş gösterimi
        /// <summary>
        /// Cihazda yemek çeki ödemesi yapabilmek için öncelikle bu fonksiyon çağrılır.
        /// </summary>
        /// <returns>Başarılı Dönüldü</returns>
        public SybenoDonusKodu YemekCeki()
        {
            if (!IsBaglandi) return SybenoDonusKodu.BaglantiAcilmamis;

            // Opens the meal-voucher ticket that YemekCekiKapat later pays and closes.
            UInt32 retCode = (UInt32)SybenoGenel.StartTicket(TTicketType.TYemekceki);
            if (retCode  != (UInt32)ENumber.FP3_OK)
            {
                return SybenoGenel.HataKontrol(retCode);
            }

            return SybenoDonusKodu.Ok;
        }

        /// <summary>
        /// Gider pusulası oluşturmak için kullanılan fonksiyon
        /// </summary>
        /// <param name="AliciAdiSoyadi">Gider pusulasında gözükmesini istediğiniz Alıcı Adı Soyadı bilgisi</param>
        /// <param name="AliciAdres">Gider Pusulasında gözükmesini istediğiniz Alıcı Adres bilgisi</param>
        /// <param name="AliciUnvan">Gider Pusulasında gözükmesini istediğiniz Alıcı Unvan bilgisi</param>
        /// <param name="SaticiAdiSoyadi">Gider Pusulasında gözükmesini istediğiniz Satıcı Adı  Soyadı bilgisi</param>
        /// <param name="FaturaSeri">Gider Pusulasının Fatura Serisi</param>
        /// <param name="FaturaSira">Gider Pusulasının Fatura sıra Numarası</param>
        /// <param name="Stopaj">Gider Pusulasının üzerinden kesinti yapılsa kesilecek oranı belirtmek için kullanılır</param>
        /// <returns>Gider Pusulasının olumlu tamamlanma durumunu döndürür.</returns>
        public SybenoDonusKodu GiderPusulasi(String AliciAdiSoyadi, String AliciAdres, String AliciUnvan, String SaticiAdiSoyadi,
            String FaturaSeri, String FaturaSira, UInt16 Stopaj)
        {
            // Reconnects when needed, then prints an expense slip. If no transaction is open, a
            // session is started first, and the slip data is sent before its ticket header.
            if (!IsBaglandi)
            {
                 CihazaBaglan();
                IsBaglandi = true;
            }

                /* Receipt Structure Definition */
                ST_TICKET stTicket = new ST_TICKET();
                ulong transactionHandle = 0;

                ST_Gider_Pusulasi stGider = new ST_Gider_Pusulasi();
                stGider.AliciAdiSoyadi = AliciAdiSoyadi;
                stGider.AliciAdres = AliciAdres;
                stGider.AliciUnvan = AliciUnvan;
                stGider.SaticiAdiSoyadi = SaticiAdiSoyadi;
                stGider.FaturaSeri = FaturaSeri;
                stGider.FaturaSira = FaturaSira;
                // The slip date uses the culture's short date format.
                stGider.FaturaTarih = DateTime.Now.ToShortDateString();
                stGider.KDVDahil = true;
                stGider.StopajOrani = Stopaj;

                UInt32 retCode = (UInt32)ENumber.FP3_OK;

                // Option flags 7 and 0 are set on a new session, the same call used before the
                // invoice and ticket reads.
                if (SybenoGenel.GetTransactionHandle(SybenoGenel.CurrentInterface) == 0)
                {
                    ulong tempTransaction = 0;
                    Byte[] applicationSpecificPluginDescriptorAndMetadata = new Byte[24];
                    for (int j = 0; j < applicationSpecificPluginDescriptorAndMetadata.Length; j++) applicationSpecificPluginDescriptorAndMetadata[j] = (Byte)0xFF;

                    retCode = GMPSmartDLL.FP3_Start(SybenoGenel.CurrentInterface,
                                                             ref tempTransaction,
                                                             SybenoGenel.isBackground,
                                                             applicationSpecificPluginDescriptorAndMetadata,
                                                             applicationSpecificPluginDescriptorAndMetadata.Length,
                                                             null, 0, null, 0,
                                                             (Int32)Timeouts.GMP_TIMEOUT_10sC);
                    SybenoGenel.AddTrxHandles(SybenoGenel.CurrentInterface, tempTransaction, SybenoGenel.isBackground);
                    if (retCode != (UInt32)ENumber.FP3_OK)
                        SybenoGenel.HataKontrol(retCode);

                    retCode = GMPSmartDLL.FP3_OptionFlags(SybenoGenel.CurrentInterface, SybenoGenel.GetTransactionHandle(SybenoGenel.CurrentInterface),
                                                            ref transactionHandle, 7, 0,
                                                     (Int32)Timeouts.GMP_TIMEOUT_10sC);
                    if (retCode != (UInt32)ENumber.FP3_OK)
                        SybenoGenel.HataKontrol(retCode);
                }

                // The slip contents must reach the device before the header that starts its
                // printout.
                retCode = Json_GMPSmartDLL.FP3_SendGiderPusulasi(SybenoGenel.CurrentInterface, SybenoGenel.GetTransactionHandle(SybenoGenel.CurrentInterface), ref stGider, ref stTicket, (Int32)Timeouts.GMP_TIMEOUT_10sC);

                if (retCode != (UInt32)ENumber.FP3_OK)
                {
                    return SybenoGenel.HataKontrol(retCode);
                }

                retCode = GMPSmartDLL.FP3_TicketHeader(SybenoGenel.CurrentInterface, SybenoGenel.GetTransactionHandle(SybenoGenel.CurrentInterface),
                                                                 TTicketType.TGiderPusulasi, (Int32)Timeouts.GMP_TIMEOUT_10sC);
                if (retCode != (UInt32)ENumber.FP3_OK)
                {
                    // Both branches return the same value, so every header result is passed
                    // through HataKontrol.
                    if (retCode == (UInt32)SybenoTanimKodu.APP_ERR_GMP3_ALREADY_3_TODAY)
                    {
                        return SybenoGenel.HataKontrol(retCode);
                    }
                }

                return SybenoGenel.HataKontrol(retCode);
        }
        #endregion

        #region Yemek Ceki ÖKC Fiş gösterimi
        /// <summary>
        /// Ödemenin yemek çeki üzerinden yapılması için kullanılan fonksiyon.
        /// Bu fonksiyon YemekÇeki task unu üretmesi için öncelikle YemekCeki() fonksiyonunun çağrılmış olması gerekir.
        /// </summary>
        /// <param name="tutar">yemek çeki üzerinde ödeme alınacak tutarı ifade eder</param>
        /// <param name="entegrasyon">Entegrasyon sınıfı nesnesidir</param>
        /// <param name="doviz">Geçerli para birimi kodu (her zaman TL)</param>
        /// <returns>Yemek çekinden fişin tamamlanma durumunu döndürür</returns>
        public SybenoDonusKodu YemekCekiKapat(double tutar, SybenoEntegrasyon entegrasyon, bool otoUygulamaSec = true, int bankBKMID = 0, ECurrency doviz = ECurrency.CURRENCY_TL)
        {
            // Pays the open meal-voucher ticket with one payment request. YemekCeki must have been
            // called first. The wait form's bank-selection state is shared and is restored after
            // the payment call.
            WaitingForm.Start();
            // Get the available payment Apps defined in FVA
            Byte numberOfReceivedVasApplications = (Byte)ENumber.FP_NONE, totalNumberOfVasApplications = 24;
            ST_PAYMENT_APPLICATION_INFO[] stPaymentApplicationInfoArr = new ST_PAYMENT_APPLICATION_INFO[24];

            WaitingForm.BodyText = "...";

            // Entegrasyon sinifi bankasecim yapildiktan sonra fisi kapatiyor.
            WaitingForm.entegreSinif = entegrasyon;

            // bu flag yemek ceki oldugunu belirtmek icin
            WaitingForm.IsYemekCeki = true;

            // bank secim yapilmadan once bu degisken false yapilmazsa 
            // bank secim kodlari sonlaninca bank adlari wait form ustune basiliyordu.
            bool OldAutoSecimOption = WaitingForm.IsAutoBankSelected;
            // The previous auto-selection flag is saved above and put back after OdemeAl.
            WaitingForm.IsAutoBankSelected = otoUygulamaSec;
            WaitingForm.IsVisible = true;

            UInt32 retCode = (UInt32)ENumber.FP3_OK;
            for (int i = 0; i < stPaymentApplicationInfoArr.Length; i++) stPaymentApplicationInfoArr[i] = new ST_PAYMENT_APPLICATION_INFO();
            // Up to 8 payment applications are read into a 24-slot array.
            retCode = Json_GMPSmartDLL.FP3_GetVasApplicationInfo(SybenoGenel.CurrentInterface, ref totalNumberOfVasApplications, ref numberOfReceivedVasApplications, ref stPaymentApplicationInfoArr, 8);
            if (retCode != (UInt32)ENumber.FP3_OK)
            {
                WaitingForm.IsVisible = false;
                SybenoGenel.HataKontrol(retCode);
                retCode = 999999;
                return SybenoDonusKodu.HataOlustu;
            }
            else
            {
                // With no payment application on the device, no payment is attempted.
                if (numberOfReceivedVasApplications == (Byte)ENumber.FP_NONE)
                {
                    WaitingForm.IsVisible = false;
                    MessageBox.Show("ÖKC üzerinde ödeme uygulaması bulunamadı.", "HATA", MessageBoxButtons.OK);
                    retCode = 999999;
                    return SybenoDonusKodu.HataOlustu;
                }

                // Without auto selection, the application list is handed to the wait form, and
                // this call blocks until its selection thread ends.
                if (otoUygulamaSec == false)
                {
                    WaitingForm.numberOfTotalRecords = totalNumberOfVasApplications;
                    WaitingForm.numberOfTotalRecordsReceived = numberOfReceivedVasApplications;
                    WaitingForm.stPaymentApplicationInfo = stPaymentApplicationInfoArr;
                    WaitingForm.threadBankSelected.Join();
                }

                /* Payment Structure Definition */
                ST_PAYMENT_REQUEST[] stPayment = new ST_PAYMENT_REQUEST[1];

                stPayment[0] = new ST_PAYMENT_REQUEST();

                stPayment[0].typeOfPayment = (UInt32)EPaymentTypes.PAYMENT_YEMEKCEKI;

                // numberOfinstallments >0 önemli olduğundan ödeme alırken ayarlanmalı
                stPayment[0].subtypeOfPayment = (UInt32)EPaymentSubtypes.PAYMENT_SUBTYPE_PROCESS_ON_POS;
                stPayment[0].payAmount = tutar.ToSybenoTutar();
                stPayment[0].payAmountCurrencyCode = (UInt16)doviz;

                if (otoUygulamaSec == false)
                {
                    if (WaitingForm.pstPaypmentApplicationInfoSelected == null) stPayment[0].bankBkmId = 0;
                    else stPayment[0].bankBkmId = WaitingForm.pstPaypmentApplicationInfoSelected.u16BKMId;
                }
                else
                {
                    // A bankBKMID of 0 is sent as 0; any other value is narrowed to ushort.
                    if (bankBKMID == 0) stPayment[0].bankBkmId = 0;
                    else stPayment[0].bankBkmId = (ushort)bankBKMID;
                }

                // Meal-voucher payments are always sent with no installments.
                stPayment[0].numberOfinstallments = 0;


                retCode = 999999;

                // OdemeAl returns a device code. Only FP3_OK counts as success, and every other
                // code becomes HataOlustu.
                retCode = (UInt32)SybenoGenel.OdemeAl(stPayment, 1);

                WaitingForm.IsAutoBankSelected = OldAutoSecimOption;
                WaitingForm.IsYemekCeki = false;

                if (retCode == (UInt32)ENumber.FP3_OK)
                {
                    WaitingForm.IsVisible = false;
                    return SybenoDonusKodu.Ok;
                }
                WaitingForm.IsVisible = false;
                return SybenoDonusKodu.HataOlustu;
            }
        }


        #endregion

        #region Fis Toplam ve Odeme True Yazarkasa metodları

        /// <summary>
        /// Eğer tutar parametresi 0 dan farklı verilirse ödeme
        /// "0" verilirse iade
        /// </summary>
        /// <param name="tutar"></param>
        /// <param name="doviz"></param>
        /// <returns>Başarılı Dönüldü</returns>
        public SybenoDonusKodu FisNakitOdeme(double tutar, ECurrency doviz = ECurrency.CURRENCY_TL)
        {
            if (!IsBaglandi) return SybenoDonusKodu.BaglantiAcilmamis;

            if (doviz == ECurrency.CURRENCY_NONE) doviz = ECurrency.CURRENCY_TL;
            ushort currencyCode = (ushort)doviz;
            // A single cash payment request for the open ticket. Any result other than FP3_OK
            // becomes HataOlustu, and the device code isn't passed on.
            ST_PAYMENT_REQUEST[] stPayment = new ST_PAYMENT_REQUEST[1];

            stPayment[0] = new ST_PAYMENT_REQUEST();
            stPayment[0].typeOfPayment = (uint)EPaymentTypes.PAYMENT_CASH;
            stPayment[0].subtypeOfPayment = (uint)EPaymentSubtypes.PAYMENT_SUBTYPE_PROCESS_ON_POS;
            stPayment[0].payAmount = tutar.ToSybenoTutar();
            stPayment[0].payAmountCurrencyCode = currencyCode;
            
            SybenoTanimKodu retCode = SybenoGenel.OdemeAl(stPayment, 1);
            if (retCode != SybenoTanimKodu.FP3_OK)
            { 
                return SybenoDonusKodu.HataOlustu;
            }
            else
                return SybenoDonusKodu.Ok;
        }

        /// <summary>
        /// IWE280 üzerinde sanal nakit iade ödeme gerçekleştirilir eğer tutar parametresi 0 dan farklı verilirse ödeme
        /// 0 veya belirtilmezse tamamı iade yapılır
        /// </summary>
        /// <param name="tutar">IWE280 üzerinde iade edilecek tutar</param>
        /// <param name="doviz">0</param>
        /// <returns>Başarılı Dönüldü</returns>
        public SybenoDonusKodu FisNakitIade(double tutar, ECurrency doviz = ECurrency.CURRENCY_TL)
        {
            if (!IsBaglandi) return SybenoDonusKodu.BaglantiAcilmamis;

            if (doviz == ECurrency.CURRENCY_NONE) doviz = ECurrency.CURRENCY_TL;
            ushort currencyCode = (ushort)doviz;

            // Cash Back Structure Definition 
            ST_PAYMENT_REQUEST stPayment = new ST_PAYMENT_REQUEST();
            // A single reverse-cash request is passed to IadeYap as one structure, not as an
            // array.
            stPayment.typeOfPayment = (uint)EPaymentTypes.REVERSE_PAYMENT_CASH;
            stPayment.subtypeOfPayment = (uint)EPaymentSubtypes.PAYMENT_SUBTYPE_PROCESS_ON_POS;
            stPayment.payAmount = tutar.ToSybenoTutar();
            stPayment.payAmountCurrencyCode = (UInt16)currencyCode;
            if (SybenoGenel.IadeYap(stPayment, 1) != SybenoTanimKodu.FP3_OK)
                return SybenoDonusKodu.HataOlustu;
            return SybenoDonusKodu.Ok;
        }

        /// <summary>
        /// True Yazarkasa Tipi Fatura Basma Fonksiyonu Stoka Aktarmadan Islendigi surece aktarma yapilmayacaktir. Sadece Gorunur Fatura Islenir
        /// </summary>
        /// <param name="Ftur">0=no invoice, 1=Gider Pusulasi(E-Fatura),
        /// 2=Musteri Faturasi(E-Fatura),3=e-Satış;
        /// 4=Gider Pusulası(E-Fatura Degil), 5=Firma Faturası(E-Fatura Degil).
        /// </param>
        /// <param name="faturaNo"></param>
        /// <param name="tckNo"></param>
        /// <param name="vkNo"></param>
        /// <param name="faturaTutar"></param>
        /// <returns>Başarılı Dönüldü</returns>
        public SybenoDonusKodu FaturaKes(Byte Ftur, String faturaNo, String tckNo = null, String vkNo = null, double faturaTutar = 0)
        {
            // Reconnects when needed, then attaches invoice data to the open ticket and prints its
            // header. While the device returns GMP3_ERR_INVOICE_TODAY, the loop reconnects and
            // tries again, up to three attempts in all.
            int count = 0;
            while (true)
            {
                if (!IsBaglandi)
                {
                     CihazaBaglan();
                    IsBaglandi = true;
                }

                ST_TICKET stTicket = new ST_TICKET();
                ulong transactionHandle = 0;

                ST_INVIOCE_INFO info = new ST_INVIOCE_INFO();
                info.source = Ftur;
                info.amount = faturaTutar.ToSybenoTutar();
                // 949 is the ISO 4217 numeric code for Turkish lira; the invoice currency doesn't
                // depend on any parameter.
                info.currency = 949;
                info.no = Encoding.Default.GetBytes(faturaNo); ;
                // A null TC or VK number is sent as an empty byte array, and every text uses the
                // system ANSI code page.
                info.tck_no = tckNo == null ? Encoding.Default.GetBytes(string.Empty) : Encoding.Default.GetBytes(tckNo);
                info.vk_no = vkNo == null ? Encoding.Default.GetBytes(string.Empty) : Encoding.Default.GetBytes(vkNo);
                // The date is built as day, month and the last two year digits, each two
                // characters wide.
                info.date = Extensions.GMP_HexArray(DateTime.Now.Day.ToString().PadLeft(2, '0') +
                                                                   DateTime.Now.Month.ToString().PadLeft(2, '0') + DateTime.Now.Year.ToString().Substring(2, 2).PadLeft(2, '0'));
                // The byte order from GMP_HexArray is reversed before sending.
                Array.Reverse(info.date);


                UInt32 retCode = (UInt32)ENumber.FP3_OK;

                if (SybenoGenel.GetTransactionHandle(SybenoGenel.CurrentInterface) == 0)
                {
                    ulong tempTransaction = 0;
                    Byte[] applicationSpecificPluginDescriptorAndMetadata = new Byte[24];
                    for (int j = 0; j < applicationSpecificPluginDescriptorAndMetadata.Length; j++) applicationSpecificPluginDescriptorAndMetadata[j] = (Byte)0xFF;

                    retCode = GMPSmartDLL.FP3_Start(SybenoGenel.CurrentInterface,
                                                             ref tempTransaction, SybenoGenel.isBackground,
                                                             applicationSpecificPluginDescriptorAndMetadata,
                                                             applicationSpecificPluginDescriptorAndMetadata.Length, null, 0, null, 0, (Int32)Timeouts.GMP_TIMEOUT_10sC);
                    SybenoGenel.AddTrxHandles(SybenoGenel.CurrentInterface, tempTransaction, SybenoGenel.isBackground);
                    if (retCode != (UInt32)ENumber.FP3_OK)
                        SybenoGenel.HataKontrol(retCode);

                    // A new session gets option flags 7 and 0 before the invoice is set, as in
                    // GiderPusulasi.
                    retCode = GMPSmartDLL.FP3_OptionFlags(SybenoGenel.CurrentInterface, SybenoGenel.GetTransactionHandle(SybenoGenel.CurrentInterface), ref transactionHandle, 7, 0, (Int32)Timeouts.GMP_TIMEOUT_10sC);
                    if (retCode != (UInt32)ENumber.FP3_OK)
                        return SybenoGenel.HataKontrol(retCode);
                }
                retCode = Json_GMPSmartDLL.FP3_SetInvoice(SybenoGenel.CurrentInterface, SybenoGenel.GetTransactionHandle(SybenoGenel.CurrentInterface), ref info, ref stTicket, (Int32)Timeouts.GMP_TIMEOUT_10sC);

                if (retCode == (UInt32)ENumber.GMP3_ERR_INVOICE_TODAY)
                {
                    IsBaglandi = false;
                    count++;
                    if (count < 3)
                    {
                        continue;
                    }
                }

                if (retCode != (UInt32)ENumber.FP3_OK)
                {
                    return SybenoGenel.HataKontrol(retCode);
                }

                // The invoice data must be set before the TInvoice header.
                retCode = GMPSmartDLL.FP3_TicketHeader(SybenoGenel.CurrentInterface, SybenoGenel.GetTransactionHandle(SybenoGenel.CurrentInterface), TTicketType.TInvoice, (Int32)Timeouts.GMP_TIMEOUT_10sC);
                if (retCode != (UInt32)ENumber.FP3_OK)
                {
                    // APP_ERR_GMP3_ALREADY_3_TODAY from the header still counts as success here.
                    // GiderPusulasi passes the same code on as an error.
                    if (retCode != (UInt32)SybenoTanimKodu.APP_ERR_GMP3_ALREADY_3_TODAY)
                    {
                        return SybenoGenel.HataKontrol(retCode);
                    }
                }

                return SybenoDonusKodu.Ok;
            }
        }

        /// <summary>
        /// Halihazırda kapatılmamış bir e-ou fişi varsa onu void yapıyor
        /// </summary>
        /// <returns>Başarılı Dönüldü</returns>
        public SybenoDonusKodu FisIptal()
        {
            if (!IsBaglandi) return SybenoDonusKodu.BaglantiAcilmamis;

          
                
                // Voids every item of the open receipt. Any failure becomes HataOlustu, and the
                // device code isn't passed on.
                UInt32 retCode = SybenoGenel.OnBnClickedButtonVoidAll();
                if (retCode != (UInt32)ENumber.FP3_OK)
                {
                    return SybenoDonusKodu.HataOlustu;
                }

                return SybenoDonusKodu.Ok;
            
        }

        /// <summary>
        /// Fiş kağıdında bulunan fiş kalemleri arasından belirlenen kalemi iptal etmek için kullanılan fonksiyon
        /// </summary>
        /// <param name="kalemSira">İptal edilecek fiş kaleminin sıra numarası</param>
        /// <returns>Fiş Kaleminin iptali sonucu bilgisi</returns>
        public SybenoDonusKodu FisKalemIptal(int kalemSira)
        {   //SATIR SIRA NUMARASI GONDERIYOR
            if (!IsBaglandi) return SybenoDonusKodu.BaglantiAcilmamis;

            ST_TICKET stTicket = new ST_TICKET();
            UInt32 retCode = Json_GMPSmartDLL.FP3_VoidItem(SybenoGenel.CurrentInterface,
                                 SybenoGenel.GetTransactionHandle(SybenoGenel.CurrentInterface), (ushort)(kalemSira - 1), 512,
                                 0, ref stTicket, (int)Timeouts.GMP_TIMEOUT_10sC);
            if(retCode != (UInt32)ENumber.FP3_OK)
                return SybenoGenel.HataKontrol(retCode);
            else
                return SybenoDonusKodu.Ok;
        }

        /// <summary>
        /// Halihazırdaki fişe Sadakat İndirim Hesapla işlemi uygulatır ..
        /// Bu fonksiyon Sadakat IndirimUygula(Kayitli Platin Üye sil) den farklı olarak kart okutmaz indirimi kendisi direkt fişe yazar
        /// </summary>
        /// <param name="indirimTutar">artışla birlikte uygulanacak tutar</param>
        /// <returns>İşlem sonucu bilgisi</returns>
        public SybenoDonusKodu IndirimUygula(double indirimTutar)
        {
            if (!IsBaglandi) return SybenoDonusKodu.BaglantiAcilmamis;

            // Sent to FP3_Minus as the discount type, together with the fixed printed label below.
            ushort indirimArtirimType = 65535;  //0xFFFF
            int amount = (int)indirimTutar.ToSybenoTutar();
            ST_TICKET stTicket = new ST_TICKET();

            UInt32 retCode  = Json_GMPSmartDLL.FP3_Minus(SybenoGenel.CurrentInterface, SybenoGenel.GetTransactionHandle(SybenoGenel.CurrentInterface), amount,
                                                                  "Sadakat Indirimi", ref stTicket, indirimArtirimType, (Int32)Timeouts.GMP_TIMEOUT_10sC);
            if(retCode != (UInt32)ENumber.FP3_OK)
                return SybenoGenel.HataKontrol(retCode);
            else
                return SybenoDonusKodu.Ok;
        }

        /// <summary>
        /// IWE280 üzerine e-ou fişini Ara Toplam Gösterir
        /// </summary>
        /// <param name="fis_tutari">Fiş tutarını hesaplar.</param>
        /// <returns>Başarılı Dönüldü</returns>
        public SybenoDonusKodu AraToplamYazdir(ref double fis_tutari)
        {
            if (!IsBaglandi) return SybenoDonusKodu.BaglantiAcilmamis;

            ST_TICKET stTicket = new ST_TICKET();

            UInt32 retCode = Json_GMPSmartDLL.FP3_Pretotal(SybenoGenel.CurrentInterface, SybenoGenel.GetTransactionHandle(SybenoGenel.CurrentInterface), ref stTicket, (int)Timeouts.GMP_TIMEOUT_10sC);
            if (retCode != (UInt32)ENumber.FP3_OK)
                return SybenoGenel.HataKontrol(retCode);
            else
            {
                // fis_tutari changes only on success and is converted back from the device's
                // integer amount.
                fis_tutari = stTicket.TotalReceiptAmount.ToDoubleTutar();
                return SybenoDonusKodu.Ok;
            }
        }

        /// <summary>
        /// CheckList ödeme tipleri dışında bir ödeme tipi için ödeme alma
        /// </summary>
        /// <param name="tutar">Ödeme Tutarı</param>
        /// <param name="odemeTur"> ödeme türü</param>
        /// <param name="doviz">Ödeme para birimi</param>
        /// <returns>Başarılı Dönüldü</returns>
        public SybenoDonusKodu DigerOdeme(double tutar,
                                            EPaymentTypes odemeTur,
                                            EPaymentSubtypes odemeAltTur = EPaymentSubtypes.PAYMENT_SUBTYPE_PROCESS_ON_POS,
                                            ECurrency doviz = ECurrency.CURRENCY_TL)
        {
            if (!IsBaglandi) return SybenoDonusKodu.BaglantiAcilmamis;

            if (doviz == ECurrency.CURRENCY_NONE) doviz = ECurrency.CURRENCY_TL;
            ushort currencyCode = (ushort)doviz;
            
            // Cash and bank-card types are refused here; this class has separate methods for cash
            // and card payments.
            switch (odemeTur)
            {
                case EPaymentTypes.PAYMENT_CASH:
                case EPaymentTypes.PAYMENT_CASH_CURRENCY:
                case EPaymentTypes.PAYMENT_BANK_CARD:
                    return SybenoDonusKodu.FonksiyonDesteklenmiyor;                        
            }

            ST_PAYMENT_REQUEST[] stPayment = new ST_PAYMENT_REQUEST[1];
            stPayment[0] = new ST_PAYMENT_REQUEST();
            stPayment[0].typeOfPayment = (uint)odemeTur;
            stPayment[0].subtypeOfPayment = (uint)odemeAltTur;
            stPayment[0].payAmount = tutar.ToSybenoTutar();
            stPayment[0].payAmountCurrencyCode = currencyCode;
            
            if (SybenoGenel.OdemeAl(stPayment, 1) != SybenoTanimKodu.FP3_OK)
                return SybenoDonusKodu.HataOlustu;
            return SybenoDonusKodu.Ok;
        }

        /// <summary>
        /// Checklist Ödeme tipleri dışında bir ödeme için iade yapmak
        /// </summary>
        /// <param name="tutar">Ödeme Tutarı</param>
        /// <param name="odemeTur"> ödeme türü</param>
        /// <param name="doviz">Ödeme para birimi</param>
        /// <returns>Başarılı Dönüldü</returns>
        public SybenoDonusKodu DigerIade(double tutar, 
                                           EPaymentTypes odemeTur,
                                           EPaymentSubtypes odemeAltTur = EPaymentSubtypes.PAYMENT_SUBTYPE_PROCESS_ON_POS,
                                           ECurrency doviz = ECurrency.CURRENCY_TL)
        {
            if (!IsBaglandi) return SybenoDonusKodu.BaglantiAcilmamis;

            if (doviz == ECurrency.CURRENCY_NONE) doviz = ECurrency.CURRENCY_TL;
            ushort currencyCode = (ushort)doviz;

            // These reverse types are refused here; this class has separate methods for cash, card
            // and meal-voucher refunds.
            switch (odemeTur)
            {
                case EPaymentTypes.REVERSE_PAYMENT_CASH:
                case EPaymentTypes.REVERSE_PAYMENT_BANK_CARD_VOID:
                case EPaymentTypes.REVERSE_PAYMENT_YEMEKCEKI:
                    return SybenoDonusKodu.FonksiyonDesteklenmiyor;                                            
            }

            // Cash Back Structure Definition 
            ST_PAYMENT_REQUEST stPayment = new ST_PAYMENT_REQUEST();
            stPayment.typeOfPayment = (uint)odemeTur;
            stPayment.subtypeOfPayment = (uint)odemeAltTur;
            stPayment.payAmount = tutar.ToSybenoTutar();
            stPayment.payAmountCurrencyCode = currencyCode;
            
            if (SybenoGenel.IadeYap(stPayment, 1) != SybenoTanimKodu.FP3_OK)
                return SybenoDonusKodu.HataOlustu;
            return SybenoDonusKodu.Ok;
        }

        /// <summary>
        /// IWE280 de halihazırda açık fişimiz var ise iade fişine dönüştürür kapatmaz kaldığımız yerden işlem yapmak için kullanıyoruz
        /// </summary>
        /// <returns>Başarılı Dönüldü</returns>
        public SybenoDonusKodu IadeFisi()
        {
           
            // Doesn't check IsBaglandi and calls StartTicket with TRefund on the current
            // interface.
            UInt32 retCode = (UInt32)SybenoGenel.StartTicket(TTicketType.TRefund);
            if (retCode != (UInt32)ENumber.FP3_OK)
            {
                return SybenoGenel.HataKontrol(retCode);
            }

            return SybenoDonusKodu.Ok;
        }


        /// <summary>
        /// IWE280 de açık bir fış var ise belirlenen fişi kapatarak ödemesini almak için kullanılan fonksiyon
        /// </summary>
        /// <returns>Fiş Kapatma Sonucu bilgisi</returns>
        public SybenoDonusKodu FisKapat()
        {
            
            // The unique id buffer is cleared before the close, so it is empty after every call,
            // whether the close succeeds or fails.
            Array.Clear(SybenoGenel.uniqueId, 0, SybenoGenel.uniqueId.Length);

            UInt32 retCode;
            ulong transactionHandle = SybenoGenel.GetTransactionHandle(SybenoGenel.CurrentInterface);
            retCode = GMPSmartDLL.FP3_Close(SybenoGenel.CurrentInterface, transactionHandle, (Int32)Timeouts.GMP_TIMEOUT_10sC);
            // The handle is dropped only after a successful close. After a failure the handle is
            // still registered, so a later close can use it.
            if (retCode == (int)ENumber.FP3_OK)
                SybenoGenel.DeleteTrxHandles(SybenoGenel.CurrentInterface, transactionHandle);
            return SybenoGenel.HataKontrol(retCode);
        }

        #endregion
             
        /// <summary>
        /// IWE280 de açık bir fişin ödeme satır numarasına göre iptalini gerçekleştirmek için kullanılan fonksiyon
        /// - 0 – 95.
        /// - FFFF, all (from last to first),
        /// - FFFE, last one (last registered).
        /// İptal edilebilecek ödemelerin sıra numaraları getPoslog fonksiyonu ile öğrenilebilir;
        /// </summary>
        /// <param name="odemeSira">İptal edilecek ödemenin sıra numarasını belirtir.</param>
        /// <param name="paraIadeTutar"> önceki bir ödemeyi geri almak için TType TRefund içinde çağrılan bir GMP3 fonksiyonunu tanımlar.</param>
        /// <returns>Başarılı Dönüldü</returns>
        public SybenoDonusKodu OdemeIptal(int odemeSira, ref double paraIadeTutar)
        {
            if (!IsBaglandi) return SybenoDonusKodu.BaglantiAcilmamis;

                UInt32 retCode;
            ST_TICKET stTicket = new ST_TICKET();
                // odemeSira is 1-based. 0 wraps to 0xFFFF and 65535 becomes 0xFFFE. The timeout is
                // twice GMP_TIMEOUT_1mn.
                retCode = Json_GMPSmartDLL.FP3_VoidPayment(SybenoGenel.CurrentInterface,
                                                                     SybenoGenel.GetTransactionHandle(SybenoGenel.CurrentInterface), (UInt16)(odemeSira - 1),
                                                                     ref stTicket, (Int32)Timeouts.GMP_TIMEOUT_1mn * 2);

                if (retCode != (UInt32)ENumber.FP3_OK)
                {
                    return SybenoGenel.HataKontrol(retCode);
                }
                else
                {
                    UInt32 TotalReceiptAmount = stTicket.TotalReceiptAmount;
                    UInt32 TotalReceiptPayment = stTicket.TotalReceiptPayment;

                    // Each ticket type keeps its amount and paid total in different fields, and
                    // this switch picks the pair used for the change.
                    switch ((TTicketType)stTicket.ticketType)
                    {
                        case TTicketType.TAvans:
                            TotalReceiptAmount = stTicket.KasaAvansAmount;
                            break;
                        case TTicketType.TPayment:
                            TotalReceiptAmount = stTicket.KasaPaymentAmount;
                            TotalReceiptPayment = stTicket.TotalReceiptReversedPayment;
                            break;
                        case TTicketType.TInvoice:
                            TotalReceiptAmount = stTicket.invoiceAmount;
                            break;
                        case TTicketType.TVoidSale:
                            break;
                        case TTicketType.TRefund:
                            TotalReceiptAmount = stTicket.TotalReceiptAmount;
                            TotalReceiptPayment = stTicket.TotalReceiptReversedPayment;
                            break;
                        default:
                            TotalReceiptAmount = stTicket.TotalReceiptAmount;
                            break;
                    }

                    // paraIadeTutar changes only when the device reports a non-zero cash-back
                    // amount.
                    if (stTicket.CashBackAmount != 0)
                        paraIadeTutar = stTicket.CashBackAmount.ToDoubleTutar() != 0
                                            ? stTicket.CashBackAmount.ToDoubleTutar()
                                            : (TotalReceiptAmount - TotalReceiptPayment).ToDoubleTutar();

                    return SybenoDonusKodu.Ok;
                }
        }

        public SybenoDonusKodu CekmeceyiAc()
        {
            // The drawer call's result is only shown to the user as the name of the enum value.
            MessageBox.Show(((SybenoTanimKodu)GMPSmartDLL.FP3_FunctionOpenDrawer(SybenoGenel.CurrentInterface)).ToString());
            return SybenoDonusKodu.Ok;
        }

        /// <summary>
        /// Tüm Parametre ekranlarını direkt cihaz üzerinden birer şekilde açmaya yaraı fonksiyon
        /// </summary>
        /// <param name="parametreTur">parametre türü</param>
        public SybenoDonusKodu ParametreYukle(SybenoParametreTur parametreTur)
        {
             if (!IsBaglandi) return SybenoDonusKodu.BaglantiAcilmamis;

            UInt32 retCode = 0;
            // Parameter loads use a timeout of twice GMP_TIMEOUT_1mn, and each load's result goes
            // through HataKontrol.
            int timeOut = (int)Timeouts.GMP_TIMEOUT_1mn * 2;
            switch (parametreTur)
            {
                case SybenoParametreTur.YazarKasaParametreYukle:
                    retCode = GMPSmartDLL.FP3_FunctionEcrParameter(SybenoGenel.CurrentInterface, timeOut);
                    SybenoGenel.HataKontrol(retCode);
                    break;
                case SybenoParametreTur.BankaParametreYukle:
                    retCode = GMPSmartDLL.FP3_FunctionBankingParameter(SybenoGenel.CurrentInterface, timeOut);
                    SybenoGenel.HataKontrol(retCode);
                    break;
                case SybenoParametreTur.BankaGunSonu:
                    SybenoGenel.HataKontrol(retCode);
                    break;
            }
            return SybenoDonusKodu.Ok;
        }

        /// <summary>
        /// Open olan bir ticket kart ile ödeme almaya yarar.
        /// Eger Banka seciminden sonra ödeme almadan çıkılırsa, 
        /// uygulama donmaması için IsAutoBankSelected özelliği true yapılmalı
        /// </summary>
        /// <param name="taksitSayisi">taksit sayısı</param>
        /// <param name="tutar">açık olan ticketın kapatılacağı tutar</param>
        /// <param name="doviz">para birimi</param>
        /// <param name="otoBankaSec">true ise ekranda bankalar açılınca ilk bankayı otomatik seçer</param>
        /// <param name="bankBKMID">BankaBKM ID</param>
        /// <returns>Başarılı Dönüldü</returns>
        public SybenoDonusKodu FisKrediKartiOdeme(ushort taksitSayisi, double tutar, SybenoEntegrasyon entegrasyon, 
            ECurrency doviz = ECurrency.CURRENCY_TL, bool otoBankaSec = true, short bankBKMID = 0)
        {  
            // Pays the open ticket by bank card. The payment applications are read first, and a
            // bank is optionally picked in the wait form. OdemeAl's code is then mapped to a
            // result. Every path that sends no payment returns HataOlustu.
            WaitingForm.Start();
            
            Byte totalNumberOfAppsInFVAFile = (Byte)ENumber.FP_NONE, numberOfReceivedApps = (Byte)ENumber.FP_NONE;
            ST_PAYMENT_APPLICATION_INFO[] stPaymentApplicationInfoArr = new ST_PAYMENT_APPLICATION_INFO[24];
            
            // Get the available payment Apps defined in FVA
            UInt32  retCode = Json_GMPSmartDLL.FP3_GetPaymentApplicationInfo(SybenoGenel.CurrentInterface, ref totalNumberOfAppsInFVAFile, ref numberOfReceivedApps, ref stPaymentApplicationInfoArr, 24);
            // Up to 24 payment applications are read.
            if (retCode != (UInt32)ENumber.FP3_OK)
            {
                WaitingForm.IsVisible = false;
                SybenoGenel.HataKontrol(retCode);
            }

            else
            {
                if (numberOfReceivedApps == (Byte)ENumber.FP_NONE)
                {
                    WaitingForm.IsVisible = false;
                    SybenoGenel.MesajGoster("sıkıntı var kredi kartı gelen ödeme satır sayısı 0", null, MessageBoxButtons.OK);
                }
                else
                {
                    WaitingForm.IsVisible = true;
                    WaitingForm.entegreSinif = entegrasyon;

                    // Without auto selection, this blocks until the wait form's bank-selection
                    // thread ends. A null selection sends BKM id 0.
                    if (otoBankaSec == false)
                    {
                        WaitingForm.numberOfTotalRecords = totalNumberOfAppsInFVAFile;
                        WaitingForm.numberOfTotalRecordsReceived = numberOfReceivedApps;
                        WaitingForm.stPaymentApplicationInfo = stPaymentApplicationInfoArr;
                        WaitingForm.threadBankSelected.Join();
                    }
                    // Payment Structure Definition 
                    ST_PAYMENT_REQUEST[] stPayment = new ST_PAYMENT_REQUEST[1];

                    stPayment[0] = new ST_PAYMENT_REQUEST();
                    stPayment[0].typeOfPayment = (UInt32)EPaymentTypes.PAYMENT_BANK_CARD;
                    stPayment[0].subtypeOfPayment = 7;
                    stPayment[0].payAmount = tutar.ToSybenoTutar();
                    stPayment[0].payAmountCurrencyCode = (UInt16)doviz;

                    // The BKM id comes from the selected application only when auto selection is
                    // off.
                    if (otoBankaSec == false) stPayment[0].bankBkmId = WaitingForm.pstPaypmentApplicationInfoSelected == null ? (UInt16)0 : WaitingForm.pstPaypmentApplicationInfoSelected.u16BKMId;
                    else stPayment[0].bankBkmId = bankBKMID == 0 ? (UInt16)0 : (UInt16)bankBKMID;
                    stPayment[0].numberOfinstallments = taksitSayisi;
                    // The raw data  is sent to bank through POS                          
                    // The next two blocks is only in the case of external banking app!!!
                    stPayment[0].rawData = System.Text.Encoding.Default.GetBytes("RawData from external application for the payment application");
                    stPayment[0].rawDataLen = (UInt16)stPayment[0].rawData.Length;
                    // The wait form is hidden before OdemeAl, so the card terminal's own prompts
                    // aren't covered.
                    WaitingForm.IsVisible = false;
                    // Only the listed device codes get their own result; every other code is
                    // HataOlustu.
                    switch ((int)SybenoGenel.OdemeAl(stPayment, 1))
                    {
                        case (int)ENumber.APP_ERR_CANCEL_CURRENT_TRX: return SybenoDonusKodu.HataFisIptalGereklidir;
                        case (int)ENumber.FP3_OK: return SybenoDonusKodu.Ok;
                        case (int)SybenoTanimKodu.PAYMENT_BANK_ERROR: return SybenoDonusKodu.KrediKartiOdemeHatasi;
                        case (int)SybenoTanimKodu.CREDIT_CARD_CANCEL_NO_PROV: return SybenoDonusKodu.KrediKartiProvizyonVermedi;
                        case (int)SybenoTanimKodu.AMOUNT_TOO_LARGE: return SybenoDonusKodu.KrediKartiOdenmekIstenenTutarKalanTutardanBuyuk;
                        case (int)ENumber.APP_ERR_BANK_CON_TOUT: return SybenoDonusKodu.BaglantiZamanAsiminaUgradi;

                        default: return SybenoDonusKodu.HataOlustu;
                    }

                }
            }

            return SybenoDonusKodu.HataOlustu;
        }

        /// <summary>
        ///  Kartlı İade işlemi
        /// </summary>
        /// <param name="taksitSayisi">taksit sayısı</param>
        /// <param name="tutar">iade tutarı</param>
        /// <param name="doviz">para birimi</param>
        /// <param name="otoBankaSec">true ise ekranda bankalar açılınca ilk bankayı otomatik seçer</param>
        /// <param name="bankBKMID">BankaBKM ID</param>
        /// <returns></returns>
        public SybenoDonusKodu FisKrediKartiIade(ushort taksitSayisi, double tutar,SybenoEntegrasyon entegrasyon,
            ECurrency doviz = ECurrency.CURRENCY_TL, bool otoBankaSec = true, short bankBKMID = 0)
        {
            // Card refund. The bank is chosen as in FisKrediKartiOdeme. The terminal id, reference
            // number and STAN of the original sale are then typed in before IadeYap. Cancelling
            // any of these dialogs returns KrediKartiOdemeHatasi.
            WaitingForm.Start();
            
            Byte totalNumberOfAppsInFVAFile = (Byte)ENumber.FP_NONE, numberOfReceivedApps = (Byte)ENumber.FP_NONE,sayi=0;
            KartBilgi frm; DialogResult dg; 
            ST_PAYMENT_APPLICATION_INFO[] stPaymentApplicationInfoArr = new ST_PAYMENT_APPLICATION_INFO[24];

            uint tutarSayisalD = 0;
            tutarSayisalD = tutar.ToSybenoTutar();
             ST_PAYMENT_REQUEST stPayment = new ST_PAYMENT_REQUEST();

             // The request is filled before the application list is read; bank, installments and
             // card data are added after selection.
             stPayment.typeOfPayment = (UInt32)EPaymentTypes.REVERSE_PAYMENT_BANK_CARD;
             stPayment.subtypeOfPayment = (UInt32)EPaymentSubtypes.PAYMENT_SUBTYPE_PROCESS_ON_POS;
             stPayment.payAmount = tutar.ToSybenoTutar();
             stPayment.payAmountCurrencyCode = (UInt16)doviz;
             
           
            // Get the available payment Apps defined in FVA
            UInt32 retCode = Json_GMPSmartDLL.FP3_GetPaymentApplicationInfo(SybenoGenel.CurrentInterface, ref totalNumberOfAppsInFVAFile, ref sayi, ref stPaymentApplicationInfoArr, 24);
            if (retCode != (UInt32)ENumber.FP3_OK)
            {
                WaitingForm.IsVisible = false;
                SybenoGenel.HataKontrol(retCode);
            }
            else
            {
                if (sayi == 0)
                {
                    WaitingForm.IsVisible = false;
                    SybenoGenel.MesajGoster("sıkıntı var kredi kartı gelen ödeme satır sayısı 0", null, MessageBoxButtons.OK);
                }
                else
                {
                    WaitingForm.IsVisible = true;
                    WaitingForm.entegreSinif = entegrasyon;

                    if (otoBankaSec == false)
                    {
                        WaitingForm.numberOfTotalRecords = totalNumberOfAppsInFVAFile;
                        WaitingForm.numberOfTotalRecordsReceived = sayi;
                        WaitingForm.stPaymentApplicationInfo = stPaymentApplicationInfoArr;
                        WaitingForm.threadBankSelected.Join();
                    }
                    // Payment Structure Definition 


                    if (otoBankaSec == false) stPayment.bankBkmId = WaitingForm.pstPaypmentApplicationInfoSelected == null ? (UInt16)0 : WaitingForm.pstPaypmentApplicationInfoSelected.u16BKMId;
                    else stPayment.bankBkmId = bankBKMID == 0 ? (UInt16)0 : (UInt16)bankBKMID;
                    stPayment.numberOfinstallments = taksitSayisi;

                    // The terminal id is sent as the typed text in the system ANSI code page.
                    frm = new KartBilgi("TERMINAL ID (max 8)", "12345678", 2);
                    dg = frm.ShowDialog(); stPayment.terminalId = Encoding.Default.GetBytes(frm.textBox1.Text);
                    if (dg != DialogResult.OK) return SybenoDonusKodu.KrediKartiOdemeHatasi;

                    stPayment.OrgTransData.TransactionType = Convert.ToByte("0");
                    stPayment.numberOfinstallments = taksitSayisi;

                    frm = new KartBilgi("REF NO", "0", 2);
                    // The typed reference number is stored in batchNo, and Convert.ToUInt32 throws
                    // FormatException on text that isn't a number.
                    dg = frm.ShowDialog(); stPayment.batchNo = Convert.ToUInt32(frm.textBox1.Text);
                    if (dg != DialogResult.OK) return SybenoDonusKodu.KrediKartiOdemeHatasi;

                    frm = new KartBilgi("STAN NO", "0", 2);
                    dg = frm.ShowDialog(); stPayment.stanNo = Convert.ToUInt32(frm.textBox1.Text);
                    if (dg != DialogResult.OK) return SybenoDonusKodu.KrediKartiOdemeHatasi;

                    // The raw data  is sent to bank through POS                          
                    // The next two blocks is only in the case of external banking app!!!
                    stPayment.rawData = System.Text.Encoding.Default.GetBytes("RawData from external application for the payment application");
                    stPayment.rawDataLen = (UInt16)stPayment.rawData.Length;

                    // IadeYap's code is mapped the same way as a card payment, except that
                    // APP_ERR_BANK_CON_TOUT and APP_ERR_CANCEL_CURRENT_TRX have no case here.
                    int bb = (int)SybenoGenel.IadeYap(stPayment, 1);

                    WaitingForm.IsVisible = false;
                    switch (bb)
                    {
                        case (int)ENumber.FP3_OK: return SybenoDonusKodu.Ok;
                        case (int)SybenoTanimKodu.PAYMENT_BANK_ERROR: return SybenoDonusKodu.KrediKartiOdemeHatasi;
                        case (int)SybenoTanimKodu.CREDIT_CARD_CANCEL_NO_PROV: return SybenoDonusKodu.KrediKartiProvizyonVermedi;
                        case (int)SybenoTanimKodu.AMOUNT_TOO_LARGE: return SybenoDonusKodu.KrediKartiOdenmekIstenenTutarKalanTutardanBuyuk;

                        default: return SybenoDonusKodu.HataOlustu;
                    }

                }
            }

            WaitingForm.IsVisible = false;
            return SybenoDonusKodu.HataOlustu;
        }

        /// <summary>
        /// Kartlı Ödeme İptali.
        /// Havale Tan Sonra Kartlı İptal.
        /// </summary>
        /// <param name="taksitSayisi"> lütfen sıfır(0) yazın</param>
        /// <param name="tutar">iptal tutarı</param>
        /// <param name="doviz">para birimi</param>
        /// <param name="otoBankaSec">true ise ekranda bankalar açılınca ilk bankayı otomatik seçer</param>
        /// <param name="bankBKMID">BankaBKM ID</param>
        /// <returns></returns>
        public SybenoDonusKodu FisKrediKartiIptalY(ushort taksitSayisi, double tutar, SybenoEntegrasyon entegrasyon,
            ECurrency doviz = ECurrency.CURRENCY_TL, bool otoBankaSec = true, UInt16 bankBKMID = 0)
        {
            /* Get Last VAS Info */
            WaitingForm.Start();
            
            UInt32 retCode;

            Byte totalNumberOfAppsInFVAFile = (Byte)ENumber.FP_NONE, numberOfReceivedApps = (Byte)ENumber.FP_NONE;
            KartBilgi frm; DialogResult dg;
            ST_PAYMENT_APPLICATION_INFO[] stPaymentApplicationInfoArr = new ST_PAYMENT_APPLICATION_INFO[24];
            ST_LOYALTY_SERVICE_INFO[] stLoyaltyServiceInfo = new ST_LOYALTY_SERVICE_INFO[32];

            UInt32 tutarSayisalD = 0;

            tutarSayisalD = tutar.ToSybenoTutar();

            // Payment Structure Definition 
            ST_PAYMENT_REQUEST stPayment = new ST_PAYMENT_REQUEST();

            // A card void with a reverse void type. It follows the same steps as FisKrediKartiIade
            // but asks for the batch number.
            stPayment.typeOfPayment = (UInt32)EPaymentTypes.REVERSE_PAYMENT_BANK_CARD_VOID;
            stPayment.subtypeOfPayment = (UInt32)EPaymentSubtypes.PAYMENT_SUBTYPE_PROCESS_ON_POS; ;
            stPayment.payAmount = tutarSayisalD;
            stPayment.payAmountCurrencyCode = (UInt16)doviz;
            
            // Get the available payment Apps defined in FVA
            retCode = Json_GMPSmartDLL.FP3_GetPaymentApplicationInfo(SybenoGenel.CurrentInterface, ref totalNumberOfAppsInFVAFile, ref numberOfReceivedApps, ref stPaymentApplicationInfoArr, 24);
            if (retCode != (UInt32)ENumber.FP3_OK)
            {
                WaitingForm.IsVisible = false;
                SybenoGenel.HataKontrol(retCode);
            }
            else
            {
                if (numberOfReceivedApps == (Byte)ENumber.FP_NONE)
                {
                    WaitingForm.IsVisible = false;
                    SybenoGenel.MesajGoster("sıkıntı var kredi kartı gelen ödeme satır sayısı 0", null, MessageBoxButtons.OK);
                }
                else
                {
                    WaitingForm.IsVisible = true;
                    WaitingForm.entegreSinif = entegrasyon;
                    if (otoBankaSec == false)
                    {
                        WaitingForm.numberOfTotalRecords = totalNumberOfAppsInFVAFile;
                        WaitingForm.numberOfTotalRecordsReceived = numberOfReceivedApps;
                        WaitingForm.stPaymentApplicationInfo = stPaymentApplicationInfoArr;
                        WaitingForm.threadBankSelected.Join();
                    }

                    if (otoBankaSec == false) stPayment.bankBkmId = WaitingForm.pstPaypmentApplicationInfoSelected == null ? (UInt16)0 : WaitingForm.pstPaypmentApplicationInfoSelected.u16BKMId;
                    else stPayment.bankBkmId = bankBKMID == 0 ? (UInt16)0 : bankBKMID; 

                    frm = new KartBilgi("TERMINAL ID (max 8)", "12345678", 2);
                    dg = frm.ShowDialog(); stPayment.terminalId = Encoding.Default.GetBytes(frm.textBox1.Text);
                    if (dg != DialogResult.OK) return SybenoDonusKodu.KrediKartiOdemeHatasi;

                    stPayment.OrgTransData.TransactionType = Convert.ToByte("0");
                    stPayment.numberOfinstallments = taksitSayisi;

                    // The batch number must be numeric, or Convert.ToUInt32 throws
                    // FormatException.
                    frm = new KartBilgi("BATCH NO", "0", 2);
                    dg = frm.ShowDialog(); stPayment.batchNo = Convert.ToUInt32(frm.textBox1.Text);
                    if (dg != DialogResult.OK) return SybenoDonusKodu.KrediKartiOdemeHatasi;

                    frm = new KartBilgi("STAN NO", "0", 2);
                    dg = frm.ShowDialog(); stPayment.stanNo = Convert.ToUInt32(frm.textBox1.Text);
                    if (dg != DialogResult.OK) return SybenoDonusKodu.KrediKartiOdemeHatasi;

                    // The raw data  is sent to bank through POS                          
                    // The next two blocks is only in the case of external banking app!!!
                    stPayment.rawData = System.Text.Encoding.Default.GetBytes("RawData from external application for the payment application");
                    stPayment.rawDataLen = (UInt16)stPayment.rawData.Length;

                    int bb = (int)SybenoGenel.IadeYap(stPayment, 1);

                    WaitingForm.IsVisible = false;
                    switch (bb)
                    {
                        case (int)ENumber.FP3_OK: return SybenoDonusKodu.Ok;
                        case (int)SybenoTanimKodu.PAYMENT_BANK_ERROR: return SybenoDonusKodu.KrediKartiOdemeHatasi;
                        case (int)SybenoTanimKodu.CREDIT_CARD_CANCEL_NO_PROV: return SybenoDonusKodu.KrediKartiProvizyonVermedi;
                        case (int)SybenoTanimKodu.AMOUNT_TOO_LARGE: return SybenoDonusKodu.KrediKartiOdenmekIstenenTutarKalanTutardanBuyuk;

                        default: return SybenoDonusKodu.HataOlustu;
                    }

                }
            }

            WaitingForm.IsVisible = false;
            return SybenoDonusKodu.HataOlustu;
        }

        /// <summary>
        /// Kartlı 'LOYALTY' ödeme iptali.
        /// Banka işlemi gerektiriyor.
        /// </summary>
        /// <param name="taksitSayisi">lütfen sıfır(0) yazın</param>
        /// <param name="tutar">iptal tutarı</param>
        /// <param name="doviz">para birimi</param>
        /// <param name="otoBankaSec">true ise ekranda bankalar açılınca ilk bankayı otomatik seçer</param>
        /// <param name="bankBKMID">BankaBKM ID</param>
        /// <returns></returns>
        public SybenoDonusKodu FisKrediKartiIptal(ushort taksitSayisi, double tutar, ECurrency doviz = ECurrency.CURRENCY_TL, bool otoBankaSec = true, UInt16 bankBKMID = 0)
        {
            /* Get Last VAS Info */
            Byte totalNumberOfAppsInFVAFile = (Byte)ENumber.FP_NONE, numberOfReceivedApps = (Byte)ENumber.FP_NONE;
            
            // A card void with no typed card data. It doesn't start the wait form or set its
            // integration object, and only FP3_OK from IadeYap returns Ok.
            ST_PAYMENT_APPLICATION_INFO[] stPaymentApplicationInfoArr = new ST_PAYMENT_APPLICATION_INFO[24];
            
            // Get the available payment Apps defined in FVA
            UInt32 retCode = Json_GMPSmartDLL.FP3_GetPaymentApplicationInfo(SybenoGenel.CurrentInterface, ref totalNumberOfAppsInFVAFile, ref numberOfReceivedApps, ref stPaymentApplicationInfoArr, 24);
            if (retCode != (UInt32)ENumber.FP3_OK)
                SybenoGenel.HataKontrol(retCode);
            else
            {
                if (numberOfReceivedApps == (Byte)ENumber.FP_NONE)
                {
                    SybenoGenel.MesajGoster("sıkıntı var kredi kartı gelen ödeme satır sayısı 0", null, MessageBoxButtons.OK);
                }
                else
                {
                    // With auto selection on, bankBKMID is sent as given, including 0.
                    WaitingForm.IsVisible = true;
                    if (otoBankaSec == false)
                    {
                        WaitingForm.numberOfTotalRecords = totalNumberOfAppsInFVAFile;
                        WaitingForm.numberOfTotalRecordsReceived = numberOfReceivedApps;
                        WaitingForm.stPaymentApplicationInfo = stPaymentApplicationInfoArr;
                        WaitingForm.threadBankSelected.Join();
                    }
                    // Payment Structure Definition 
                    ST_PAYMENT_REQUEST[] stPayment = new ST_PAYMENT_REQUEST[1];

                    stPayment[0] = new ST_PAYMENT_REQUEST();

                    stPayment[0].typeOfPayment = (UInt32)EPaymentTypes.REVERSE_PAYMENT_BANK_CARD_VOID;
                    stPayment[0].subtypeOfPayment = (UInt32)EPaymentSubtypes.PAYMENT_SUBTYPE_PROCESS_ON_POS; ;
                    stPayment[0].payAmount = tutar.ToSybenoTutar();
                    stPayment[0].payAmountCurrencyCode = (UInt16)doviz;
              
                    if (otoBankaSec == false) stPayment[0].bankBkmId = WaitingForm.pstPaypmentApplicationInfoSelected == null ? (UInt16)0 : WaitingForm.pstPaypmentApplicationInfoSelected.u16BKMId;
                    else stPayment[0].bankBkmId = bankBKMID;
                    stPayment[0].numberOfinstallments = taksitSayisi;
                    // The raw data  is sent to bank through POS                          
                    // The next two blocks is only in the case of external banking app!!!
                    stPayment[0].rawData = System.Text.Encoding.Default.GetBytes("RawData from external application for the payment application");
                    stPayment[0].rawDataLen = (UInt16)stPayment[0].rawData.Length;

                    int bb = (int)SybenoGenel.IadeYap(stPayment[0], 1);

                    WaitingForm.IsVisible = false;
                    if (bb == (int)ENumber.FP3_OK) return SybenoDonusKodu.Ok;
                }
            }

            return SybenoDonusKodu.HataOlustu;
        }

        /// <summary>
        /// Program kapatılırken mutlak kapanmasını sağlayan fonksiyon.
        /// </summary>
        ~SybenoEntegrasyon()
        {
            // This runs on the GC finalizer thread when the object is collected, not when the
            // caller stops using it, so the time of this call can't be predicted.
            WaitingForm.StopX();
        }
        #endregion Ilave Satis Kodlari


        #endregion Fis Toplam ve Ödeme

        #region Genel Fonksiyonlar
        private string ByteArrayToString(byte[] buffer, int bufferLen)
        {
            // Writes two uppercase hex digits per byte for the first bufferLen bytes.
            // StringToByteArray_Rev reads this text back.
            string rr = "";
            for (int i = 0; i < bufferLen; i++)
            {
                rr += buffer[i].ToString("X2");
            }
            return rr;
        }
        /// <summary>
        /// Ürünü toplu satış tablosuna ekler.
        /// </summary>
        /// <param name="UrunDt"></param>
        /// <param name="tutar"></param>
        /// <param name="iade"> 0: satıs 1 : iade</param>
        /// <param name="kalemSayisi"></param>
        /// <param name="kisimKodu"></param>
        /// <param name="urunBirim"></param>
        /// <param name="_StokAdi"></param>
        /// <param name="_barkod"></param>
        /// <param name="doviz"></param>
        /// <returns>Başarılı Dönüldü</returns>
        public SybenoDonusKodu SybenoUrunEkle(ref DataTable UrunDt,
            double tutar,
            int iade,
            double kalemSayisi,
            int kisimKodu, SybenoUrunBirim urunBirim, string _StokAdi = null, string _barkod = null, ECurrency doviz = ECurrency.CURRENCY_TL)
        {
            UInt32 retCode;
            int count = 0;


            // Up to three reconnect attempts are made. The table is only filled when IsBaglandi
            // ends up true.
            while (true)
            {
                if (!IsBaglandi)
                {
                    CihazaBaglan();
                    if (!IsBaglandi)
                    {
                        count++;
                        if (count < 3)
                        {
                            continue;
                        }
                        return SybenoDonusKodu.BaglantiAcilmamis;
                    }                    
                }
                break;
            }
                ST_ITEM stItem = new ST_ITEM();

                if (doviz == ECurrency.CURRENCY_NONE) doviz = ECurrency.CURRENCY_TL;
                ushort currency = (ushort)doviz;
                byte unit_type = Convert.ToByte(urunBirim);

                byte countPrecition = 0;

                switch (urunBirim)
                {
                    case SybenoUrunBirim.Gram:
                        countPrecition = 3;
                        break;
                    case SybenoUrunBirim.Kilogram:
                        countPrecition = 3;
                        break;
                    case SybenoUrunBirim.Adet:
                    default:
                        countPrecition = 0;
                        break;
                }

                // The unit price is rounded to two decimals with the default midpoint-to-even
                // rule. For example, 10 / 3 gives 3.33. KisimKoduIleSatis divides the same way but
                // doesn't round.
                tutar = Math.Round(tutar / kalemSayisi, 2);
                // Gram and Kilogram quantities are sent as thousandths. For example, 1.25 kg
                // becomes count 1250 with precision 3, and 4 pieces stay 4 with precision 0.
                kalemSayisi *= Math.Pow(10, countPrecition);
                UInt32 count2 = Convert.ToUInt32(kalemSayisi);

                stItem.type = (Byte)SybenoItemType.ITEM_TYPE_DIRECT;
                stItem.subType = 0;
                // kisimKodu is 1-based. Code 1 becomes department index 0, and 0 wraps around to
                // 255.
                stItem.deptIndex = (Byte)((Byte)kisimKodu - 1);
                stItem.amount = tutar.ToSybenoTutar();
                stItem.currency = currency;
                stItem.count = count2;
                stItem.unitType = unit_type;
                stItem.pluPriceIndex = 0;
                stItem.countPrecition = countPrecition;
                stItem.name = _StokAdi;
                stItem.barcode = _barkod;


                // When iade is 1, the line is also sold on the device right away before being
                // queued. A failure there returns HataOlustu and adds no row.
                if (iade == 1)
                {
                    ST_TICKET stTicket = new ST_TICKET();

                    retCode = Json_GMPSmartDLL.FP3_ItemSale(SybenoGenel.CurrentInterface, SybenoGenel.GetTransactionHandle(SybenoGenel.CurrentInterface), ref stItem, ref stTicket, (Int32)Timeouts.GMP_TIMEOUT_10sC);

                    if (retCode != (UInt32)ENumber.FP3_OK)
                    {

                        return SybenoDonusKodu.HataOlustu;
                    }
                }
                byte[] sendBuffer = new byte[1024];
                int sendBufferLen = 0;
                string functionName = "prepare_ItemSale";
                int subCommnd = (int)ECommand.FP3_CMD_CODE_ProcessSaleItem;

                // The item is serialised by the DLL and not sent here; Satis sends it later.
                sendBufferLen = Json_GMPSmartDLL.prepare_ItemSale(sendBuffer, sendBuffer.Length, ref stItem);

                // A queued row is 6 header bytes plus the prepared item: bytes 0-3 hold the
                // subcommand and bytes 4-5 hold the payload length, both low byte first.
                // GetBatchCommand depends on this exact layout.
                byte[] bb = new byte[sendBufferLen + 6];

                byte[] subcommand = new byte[4];
                int subcommpointer = 0;

                // StringToByteArray writes the hex digits low byte first into the 4-byte array,
                // and any bytes it doesn't fill stay zero. The constant's hex text must have an
                // even digit count, or its last digit is dropped.
                StringToByteArray(subCommnd.ToString("X2"), subcommand, ref subcommpointer);

                Buffer.BlockCopy(subcommand, 0, bb, 0, 4);

                byte[] tempByte = new byte[2];
                int tempBytePointer = 0;
                // sendBuffer is 1024 bytes, so the length always fits the two header bytes.
                string strLen = sendBufferLen.ToString("X2");
                // An odd digit count would lose its last digit in StringToByteArray. For example,
                // 300 is "12C", padded to "012C", and stored as 2C 01.
                if ((strLen.Length % 2) == 1) strLen = "0" + strLen;
                StringToByteArray(strLen, tempByte, ref tempBytePointer);

                Buffer.BlockCopy(tempByte, 0, bb, 4, 2);
                Buffer.BlockCopy(sendBuffer, 0, bb, 6, sendBufferLen);


                // Column 0 is the 1-based position, column 1 a label, and column 2 the hex text
                // that GetBatchCommand parses. The table must have at least these three columns.
                UrunDt.Rows.Add(new object[] { UrunDt.Rows.Count + 1, functionName, ByteArrayToString(bb, sendBufferLen + 6) });
                return SybenoDonusKodu.Ok;

            
        }
        /// <summary>
        /// Satilan bir kredi kartı işlemini iptal eder.(Havale Tandan Once).
        /// </summary>
        /// <param name="odemeListe"></param>
        /// <returns></returns>
        public SybenoDonusKodu KrediKartiIptal(List<ST_PAYMENT> odemeListe)
        {
            if (!IsBaglandi) return SybenoDonusKodu.BaglantiAcilmamis;

            UInt32 retCode;

            /* Get Last VAS Info */
            ST_TICKET stTicket = new ST_TICKET();

            // Voids the payment at index 0 of the open ticket, with a timeout of twice
            // GMP_TIMEOUT_1mn.
            retCode = Json_GMPSmartDLL.FP3_VoidPayment(SybenoGenel.CurrentInterface,
                                                                 SybenoGenel.GetTransactionHandle(SybenoGenel.CurrentInterface), 0,
                                                                 ref stTicket, (Int32)Timeouts.GMP_TIMEOUT_1mn * 2);

            if (retCode != (UInt32)ENumber.FP3_OK)
            {
                return SybenoGenel.HataKontrol(retCode);
            }
            return SybenoDonusKodu.Ok;
        }

        /// <summary>
        /// Açık bir işlemde ödeme listesi almak için kullanılan metot.
        /// </summary>
        /// <param name="payments"></param>
        /// <returns></returns>
        public SybenoDonusKodu KayitliOdemeBilgisi(
            ref List<ST_PAYMENT> payments)
        {
            List<ST_PAYMENT> sthh = new List<ST_PAYMENT>();

            if (!IsBaglandi) return SybenoDonusKodu.BaglantiAcilmamis;
            UInt32 retCode = 0;
            ST_TICKET stTicket = new ST_TICKET();
            ulong transactionHandle = 0;

            // The same option flags 7 and 0 are set before the ticket is read.
            retCode = GMPSmartDLL.FP3_OptionFlags(SybenoGenel.CurrentInterface,
                                                           SybenoGenel.GetTransactionHandle(SybenoGenel.CurrentInterface),
                                                           ref transactionHandle,
                                                           7,
                                                           0,
                                                           (Int32)Timeouts.GMP_TIMEOUT_10sC);

            if (retCode != (UInt32)ENumber.FP3_OK)
            {
                return SybenoDonusKodu.HataOlustu;
            }


            retCode = Json_GMPSmartDLL.FP3_GetTicket(SybenoGenel.CurrentInterface,
                SybenoGenel.GetTransactionHandle(SybenoGenel.CurrentInterface), ref stTicket, (Int32)Timeouts.GMP_TIMEOUT_10sC);

            if (retCode != (UInt32)ENumber.FP3_OK)
            {
                return SybenoDonusKodu.HataOlustu;
            }

            // payments is replaced only when both device calls succeed.
            payments = stTicket.stPayment.ToList();
            return SybenoDonusKodu.Ok;

        }

        /// <summary>
        /// Pos report da açık olan ticketı anlaşılır hale getirip gösterir
        /// </summary>
        /// <returns></returns>
        public SybenoDonusKodu ReloadTransaction()
        {
            SybenoDonusKodu retVal;           

            // Calls SybenoGenel.ReloadTransaction. ReloadTranaction above calls the status
            // helper instead.
            retVal = SybenoGenel.HataKontrol((UInt32)SybenoGenel.ReloadTransaction());
            
            return retVal;
        }
        #endregion Genel Fonksiyonlar
    }
    #endregion Özel Fonksiyonlar    
}
