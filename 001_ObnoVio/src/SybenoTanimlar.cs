namespace ObnoVio
{
    /// <summary>
    /// The integration's result code. 0 is success (callers test "= 0"). Basarili, YaziciMesgul,
    /// KullanıcıİptalEtti and ING_RC_KDV_SET_YAPILAMAZ are the names the Visual Basic callers use
    /// for the same codes.
    /// </summary>
    public enum SybenoDonusKodu
    {
        Ok = 0, HataOlustu, BaglantiAcilmamis, BaglantiZamanAsiminaUgradi, FonksiyonDesteklenmiyor, ZRaporuAlinmali,
        YazarkasaMesgul, KagitBitti, IslemKullaniciTarafindanReddedildi, OKCFisiGuncellendiYenidenYuklenecek,
        HataFisIptalGereklidir, KrediKartiOdemeHatasi, KrediKartiProvizyonVermedi, KrediKartiOdenmekIstenenTutarKalanTutardanBuyuk,
        MesajAliminda, SeriPortHatası1, SeriPortHatası2, SeriPortHatası3, SatisIslemiBaskada, YemekCekiAlindi,
        Basarili = Ok, YaziciMesgul = YazarkasaMesgul, KullanıcıİptalEtti = IslemKullaniciTarafindanReddedildi,
        ING_RC_KDV_SET_YAPILAMAZ = ZRaporuAlinmali
    }

    /// <summary>The register's result codes as the integration names them (0 = OK).</summary>
    public enum SybenoTanimKodu : uint
    {
        TRAN_RESULT_OK = 0, FP3_OK = 0,
        NOT_CONNECTED = (uint)ENumber.FP3_ERR_NOT_CONNECTED, APP_ERR_GMP3_NO_HANDLE = (uint)ENumber.APP_ERR_GMP3_NO_HANDLE,
        NONCONTINUATION_TRANSACTION_EXIST = (uint)ENumber.APP_ERR_GMP3_ALREADY_IN_TRXN, AMOUNT_TOO_LARGE = (uint)ENumber.FP3_ERR_AMOUNT_TOO_LARGE,
        RESUME = 2101, COMMUNICATION_TIMEOUT, YAZAR_KASA_MESGUL, PAPER_END, PRINT_AGAIN, TRANSACTION_CANCELLED_BY_USER,
        OKC_SALE_TICKET_UPDATED_WILLBE_READOPENED, PAYMENT_BANK_ERROR, CREDIT_CARD_CANCEL_NO_PROV, APP_ERR_GMP3_REFUSED,
        APP_ERR_GMP3_ALREADY_3_TODAY, BATCH_FAILED
    }

    /// <summary>Unit of an item's quantity; KG is the Visual Basic callers' name for Kilogram.</summary>
    public enum SybenoUrunBirim { Adet, Gram, Kilogram, Detay, KG = Kilogram }

    public enum SybenoParametreTur { YazarKasaParametreYukle, BankaParametreYukle, BankaGunSonu }

    public enum SybenoItemType : byte { ITEM_TYPE_DIRECT = 1 }

    /// <summary>The register's identity from the pairing reply.</summary>
    public struct KasaBilgisi
    {
        public uint HataCevapKodu;
        public string CihazMarkasi, CihazModeli, CihazSeriNo, SurumNo;
    }
}
