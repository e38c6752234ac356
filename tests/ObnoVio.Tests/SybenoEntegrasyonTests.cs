/*
 * Exercises the public calls of SybenoEntegrasyon, SybenoGenel and SybenoBakim against
 * GMPSmartDLL, and checks the SybenoDonusKodu each call answers. KasaTesti resets the shared
 * device before each test: it clears the per-function error codes in GMPSmartDLL.Hata, restores
 * the receipt limit and connects. It also gives tests helpers for a one-line sale, the subtotal,
 * an empty receipt table, answering modal windows and polling. Tests set GMPSmartDLL.Hata,
 * FisLimiti or FisSayisi so the device answers with a chosen code, then assert how the integration
 * maps that code. OdemeFormuTests adds the card and voucher payments, whose WaitingForm has to be
 * stopped after each test.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Windows.Forms;
using ObnoVio.Entegrasyon;
using Xunit;
using static ObnoVio.SybenoDonusKodu;

namespace ObnoVio.Tests
{
    // Each test drives 001's public calls against the register stand-in (stubs/GMPSmartDLL), which is
    // one static device shared by all tests: every test connects first, which voids a receipt left open.
    public abstract class KasaTesti : IDisposable
    {
        /// <summary>
        /// xUnit builds a new test-class instance for each test, so each test gets its own
        /// SybenoEntegrasyon while the static device behind it stays shared.
        /// </summary>
        protected readonly SybenoEntegrasyon k = new SybenoEntegrasyon();

        protected KasaTesti()
        {
            // Error codes injected by an earlier test would otherwise still answer this test's
            // calls, because GMPSmartDLL keeps them in static state.
            GMPSmartDLL.Hata.Clear();
            // Restores the limit that Satis_PastTheReceiptLimit_Answers2067ForThatRow lowers to
            // 5000, for the same reason.
            GMPSmartDLL.FisLimiti = 5000000;
            // A failed connection fails the test here, before its body runs.
            Assert.Equal(Ok, k.CihazaBaglan());
        }

        /// <summary>
        /// Empty here; OdemeFormuTests overrides it to stop WaitingForm after each of its tests.
        /// </summary>
        public virtual void Dispose() { }

        /// <summary>
        /// Sells one line of quantity 1 in Adet units, with kisim defaulting to department 1. tutar
        /// is the line's amount, not a unit price: in KisimKoduIleSatis_Discount_AndSubtotal, 30
        /// for 1.5 kg adds 30 to the subtotal.
        /// </summary>
        protected SybenoDonusKodu Sat(double tutar, int kisim = 1) => k.KisimKoduIleSatis(tutar, 1, kisim, SybenoUrunBirim.Adet);

        /// <summary>
        /// Starts at -1, so a call that leaves the ref untouched shows as -1 rather than as a
        /// plausible total of 0.
        /// </summary>
        protected double AraToplam() { double t = -1; k.AraToplamYazdir(ref t); return t; }

        /// <summary>
        /// Receipt rows for SybenoUrunEkle and Satis; Columns.Add with a name alone makes string
        /// columns. After Satis, each row's Data ends with that row's code in brackets.
        /// </summary>
        protected static DataTable Tablo()
        {
            DataTable t = new DataTable();
            foreach (string c in new[] { "Line", "Command", "Data", "Result" }) t.Columns.Add(c);
            return t;
        }

        // Answers every modal window (here CekmeceyiAc's MessageBox) with OK while the call runs.
        protected static T Onayla<T>(Func<T> islem)
        {
            // The interval is in milliseconds. A Windows Forms timer ticks through the message
            // loop, which the modal window itself runs, so ticks arrive while islem is still
            // blocked in it. Disposing the timer on return stops the ticks.
            using (Timer t = new Timer { Interval = 1 })
            {
                // The modal forms are copied with ToList first, because setting DialogResult
                // closes a modal form, and that can change Application.OpenForms during the loop.
                t.Tick += (s, e) => { foreach (Form f in Application.OpenForms.Cast<Form>().Where(f => f.Modal).ToList()) f.DialogResult = DialogResult.OK; };
                t.Start();
                return islem();
            }
        }

        protected static bool Bekle(Func<bool> kosul)
        {
            // Polls at most 50 times, 100 ms apart (about five seconds), and stops early once the
            // condition holds.
            for (int i = 0; i < 50 && !kosul(); i++) System.Threading.Thread.Sleep(100);
            // Checked once more, so a condition that became true during the last sleep still
            // counts; otherwise the result is false.
            return kosul();
        }
    }

    public class SybenoEntegrasyonTests : KasaTesti
    {
        /// <summary>
        /// After a sale of 10, a second SybenoEntegrasyon connecting to the same device voids that
        /// receipt: the next sale of 5 leaves a subtotal of 5, not 15.
        /// </summary>
        [Fact]
        public void CihazaBaglan_PairsWithTheRegister_AndVoidsAReceiptLeftOpen()
        {
            KasaBilgisi bilgi = new KasaBilgisi();
            Assert.Equal(Ok, k.CihazBilgisiniGetir(ref bilgi));
            Assert.Equal("SIM00000001", bilgi.CihazSeriNo);
            Assert.Equal(Ok, Sat(10));
            Assert.Equal(Ok, new SybenoEntegrasyon().CihazaBaglan());
            Assert.Equal(Ok, Sat(5));
            Assert.Equal(5, AraToplam());
        }

        [Fact]
        public void Echo_ZCounters_AndReload()
        {
            Assert.Equal(Ok, k.CihazaEcho());
            // From here on, FP3_Echo answers NOT_CONNECTED, which the echo call reports as
            // BaglantiAcilmamis.
            GMPSmartDLL.Hata["FP3_Echo"] = (uint)SybenoTanimKodu.NOT_CONNECTED;
            Assert.Equal(BaglantiAcilmamis, k.CihazaEcho());
            Assert.Equal(new[] { 4, 3, 2, 1 }, k.ZBilgisi());
            // With no receipt open, ReloadTransaction answers HataOlustu; after the sale of 10,
            // both it and ReloadTranaction answer Ok.
            Assert.Equal(HataOlustu, k.ReloadTransaction());
            Sat(10);
            Assert.Equal(Ok, k.ReloadTransaction());
            Assert.Equal(Ok, k.ReloadTranaction());
        }

        [Fact]
        public void HataKontrol_MapsRegisterCodes()
        {
            // Raw register codes map to SybenoDonusKodu, with 0 as success.
            Assert.Equal(Ok, SybenoGenel.HataKontrol(0));
            Assert.Equal(KagitBitti, SybenoGenel.HataKontrol((uint)SybenoTanimKodu.PAPER_END));
            Assert.Equal(YazarkasaMesgul, SybenoGenel.HataKontrol((uint)SybenoTanimKodu.YAZAR_KASA_MESGUL));
            Assert.Equal(BaglantiZamanAsiminaUgradi, SybenoGenel.HataKontrol((uint)SybenoTanimKodu.COMMUNICATION_TIMEOUT));
            Assert.Equal(IslemKullaniciTarafindanReddedildi, SybenoGenel.HataKontrol((uint)SybenoTanimKodu.TRANSACTION_CANCELLED_BY_USER));
            Assert.Equal(OKCFisiGuncellendiYenidenYuklenecek, SybenoGenel.HataKontrol((uint)SybenoTanimKodu.OKC_SALE_TICKET_UPDATED_WILLBE_READOPENED));
            // The receipt-limit code has no value of its own and comes back as the general
            // HataOlustu.
            Assert.Equal(HataOlustu, SybenoGenel.HataKontrol((uint)ENumber.FP3_ERR_RECEIPT_LIMIT));
        }

        [Fact]
        public void Departments_AndVatRates_ReadAndWrite_ZReportNeededAfterAReceipt()
        {
            List<ST_TAX_RATE> kdv = new List<ST_TAX_RATE>();
            List<ST_DEPARTMENT> kisim = new List<ST_DEPARTMENT>();
            Assert.Equal(Ok, k.KdvOranlariniGetir(ref kdv));
            // The device holds eight VAT slots, and the last four are 0 here.
            Assert.Equal(new ushort[] { 0, 100, 1000, 2000, 0, 0, 0, 0 }, kdv.Select(r => r.taxRate));
            Assert.Equal(Ok, k.KisimBilgileriniGetir(ref kisim));
            Assert.Equal(12, kisim.Count);
            // With the receipt count at 0 the department write is accepted; after the sale of 10
            // is paid below, the same kind of write answers ZRaporuAlinmali.
            GMPSmartDLL.FisSayisi = 0;
            kisim[0].u8TaxIndex = 2;
            Assert.Equal(Ok, k.KisimKodlariGonder(ref kisim));
            Sat(10);
            k.FisNakitOdeme(10);
            kisim[0].u8TaxIndex = 3;
            Assert.Equal(ZRaporuAlinmali, k.KisimKodlariGonder(ref kisim));
            Assert.Equal(Ok, k.KisimBilgileriniGetir(ref kisim));
            // Rereading replaces the local list, so the first department shows index 2 again: the
            // refused write changed nothing on the device.
            Assert.Equal(2, kisim[0].u8TaxIndex);
            GMPSmartDLL.FisSayisi = 0;
            kisim[0].u8TaxIndex = 9;
            // With the count reset again, tax index 9 is refused while 3 is accepted.
            Assert.Equal(HataOlustu, k.KisimKodlariGonder(ref kisim));
            kisim[0].u8TaxIndex = 3;
            Assert.Equal(Ok, k.KisimKodlariGonder(ref kisim));
        }

        [Fact]
        public void KisimKoduIleSatis_Discount_AndSubtotal()
        {
            // A lost handle makes it pair again and sell the same 1.5 kg for 30 once more.
            GMPSmartDLL.Hata["FP3_ItemSale"] = (uint)SybenoTanimKodu.APP_ERR_GMP3_NO_HANDLE;
            // The subtotal below is 30 + 12 − 2 = 40. So each line counts its amount, not amount
            // times quantity, the discount of 2 is taken off as an amount, and the retry after the
            // lost handle sold the first line only once.
            Assert.Equal(Ok, k.KisimKoduIleSatis(30, 1.5, 1, SybenoUrunBirim.KG, "ELMA"));
            Assert.Equal(Ok, k.KisimKoduIleSatis(12, 3, 2, SybenoUrunBirim.Adet));
            Assert.Equal(Ok, k.IndirimUygula(2));
            Assert.Equal(40, AraToplam());
            // Department 13 is refused (the device lists 12 departments), and so is a discount of
            // 100, more than the 40 subtotal.
            Assert.Equal(HataOlustu, Sat(5, 13));
            Assert.Equal(HataOlustu, k.IndirimUygula(100));
        }

        [Fact]
        public void SybenoUrunEkle_ThenSatis_SellsTheBatch_WithOneResultPerRow()
        {
            DataTable fis = Tablo();
            Assert.Equal(Ok, k.SybenoUrunEkle(ref fis, 25, 0, 2, 1, SybenoUrunBirim.Adet, "KALEM", "", ECurrency.TRY));
            Assert.Equal(Ok, k.SybenoUrunEkle(ref fis, 10, 0, 1, 2, SybenoUrunBirim.Adet, null, "", ECurrency.TRY));
            // Satis sends the collected rows to the device; the subtotal of 35 is 25 + 10, the
            // amounts of the two rows.
            Assert.Equal(Ok, k.Satis(fis));
            Assert.All(fis.Rows.Cast<DataRow>(), r => Assert.EndsWith("[0]", (string)r["Data"]));
            Assert.Equal(35, AraToplam());
        }

        [Fact]
        public void Satis_PastTheReceiptLimit_Answers2067ForThatRow()
        {
            // At this limit the first row of 30 is accepted and the second refused. Satis still
            // answers Ok overall, so the refusal shows only as code 2067 in that row's Data.
            GMPSmartDLL.FisLimiti = 5000;
            DataTable fis = Tablo();
            k.SybenoUrunEkle(ref fis, 30, 0, 1, 1, SybenoUrunBirim.Adet);
            k.SybenoUrunEkle(ref fis, 30, 0, 1, 1, SybenoUrunBirim.Adet);
            Assert.Equal(Ok, k.Satis(fis));
            Assert.EndsWith("[0]", (string)fis.Rows[0]["Data"]);
            Assert.EndsWith("[2067]", (string)fis.Rows[1]["Data"]);
            Assert.Equal(30, AraToplam());
        }

        [Fact]
        public void FisNakitOdeme_PartialLeavesAmountDue_FullClosesTheReceipt_ThenVoidIsRefused()
        {
            Sat(100);
            // A cash payment of 40 leaves 60 due and keeps the receipt open, and AraToplam still
            // reports the full 100.
            Assert.Equal(Ok, k.FisNakitOdeme(40));
            Assert.Equal(100, AraToplam());
            // 70 more than covers the 60 due and closes the receipt, so voiding the receipt or one
            // of its lines is then refused.
            Assert.Equal(Ok, k.FisNakitOdeme(70));
            Assert.Equal(HataOlustu, k.FisIptal());
            Assert.Equal(HataOlustu, k.FisKalemIptal(1));
            Assert.Equal(Ok, k.YemekCeki());
            // On the receipt YemekCeki has just opened, with no sale on it, a cash payment is
            // refused.
            Assert.Equal(HataOlustu, k.FisNakitOdeme(5));
        }

        [Fact]
        public void OtherPayments_AndCashRefund_CloseTheirReceipts()
        {
            Sat(50);
            // Cash is refused through DigerOdeme, and 60 on a receipt of 50 is refused, unlike the
            // overpaid cash in the previous test; the exact 50 closes the receipt.
            Assert.Equal(FonksiyonDesteklenmiyor, k.DigerOdeme(50, EPaymentTypes.PAYMENT_CASH));
            Assert.Equal(HataOlustu, k.DigerOdeme(60, EPaymentTypes.PointOfSale, EPaymentSubtypes.PointOfSale_Others));
            Assert.Equal(Ok, k.DigerOdeme(50, EPaymentTypes.PointOfSale, EPaymentSubtypes.PointOfSale_Others));
            Assert.Equal(HataOlustu, k.FisIptal());
            k.IadeFisi();
            Sat(50);
            // A refund above the sale is refused in the same way, and the exact 50 closes the
            // refund receipt.
            Assert.Equal(HataOlustu, k.DigerIade(60, EPaymentTypes.PointOfSales, EPaymentSubtypes.PointOfSales_Others));
            Assert.Equal(Ok, k.DigerIade(50, EPaymentTypes.PointOfSales, EPaymentSubtypes.PointOfSales_Others));
            Assert.Equal(HataOlustu, k.FisIptal());
            k.IadeFisi();
            Sat(30);
            // A cash refund of 40 on a receipt of 30 is refused, while 0 is accepted and closes
            // it.
            Assert.Equal(HataOlustu, k.FisNakitIade(40));
            Assert.Equal(Ok, k.FisNakitIade(0));
            Assert.Equal(HataOlustu, k.FisIptal());
        }

        [Fact]
        public void FaturaKes_AndGiderPusulasi_CarryTheirReceipts()
        {
            // FaturaKes answers Ok even though FP3_SetInvoice reports GMP3_ERR_INVOICE_TODAY, so
            // that code does not count as a failure for it.
            GMPSmartDLL.Hata["FP3_SetInvoice"] = (uint)ENumber.GMP3_ERR_INVOICE_TODAY;
            Assert.Equal(Ok, k.FaturaKes(2, "A000001", null, "1234567890"));
            DataTable fis = Tablo();
            k.SybenoUrunEkle(ref fis, 80, 0, 1, 1, SybenoUrunBirim.Adet, "HIZMET");
            Assert.Equal(Ok, k.Satis(fis));
            Assert.Equal(Ok, k.FisNakitOdeme(80));
            Assert.Equal(Ok, k.GiderPusulasi("ALICI", "ADRES", "", "SATICI", "A", "1", 20));
            fis = Tablo();
            // The HURDA row, added with 1 as the second argument, already counts in the subtotal
            // of 30 without a call to Satis, and a cash refund of 30 closes it.
            Assert.Equal(Ok, k.SybenoUrunEkle(ref fis, 30, 1, 1, 1, SybenoUrunBirim.Adet, "HURDA"));
            Assert.Equal(30, AraToplam());
            Assert.Equal(Ok, k.FisNakitIade(30));
            Assert.Equal(HataOlustu, k.FisIptal());
        }

        [Fact]
        public void VoidLine_VoidReceipt_Close_Drawer_AndParameters()
        {
            Sat(10);
            Sat(20);
            Assert.Equal(Ok, k.FisKalemIptal(2));
            Assert.Equal(HataOlustu, k.FisKalemIptal(2));
            Assert.Equal(HataOlustu, k.FisKalemIptal(3));
            // FisKapat is refused while the line of 10 is unpaid; after the void, the receipt
            // YemekCeki opens closes with no sale on it.
            Assert.Equal(HataOlustu, k.FisKapat());
            Assert.Equal(Ok, k.FisIptal());
            Assert.Equal(Ok, k.YemekCeki());
            Assert.Equal(Ok, k.FisKapat());
            // Without Onayla, the test would wait on CekmeceyiAc's box until someone closed it.
            Assert.Equal(Ok, Onayla(() => k.CekmeceyiAc()));
            Assert.Equal(Ok, k.ParametreYukle(SybenoParametreTur.YazarKasaParametreYukle));
            Assert.Equal(Ok, k.ParametreYukle(SybenoParametreTur.BankaParametreYukle));
        }

        [Fact]
        public void SybenoBakim_PrintsAReceiptStepByStep()
        {
            // The static steps work between HandleAc and HandleKapat; after HandleKapat, the
            // header call answers BaglantiAcilmamis.
            Assert.Equal(Ok, SybenoBakim.HandleAc());
            Assert.Equal(Ok, SybenoBakim.FisBaslikYazdir());
            Assert.Equal(Ok, SybenoBakim.ToplamYazdir());
            Assert.Equal(Ok, SybenoBakim.MFdenOnceYazdir());
            Assert.Equal(Ok, SybenoBakim.MFYazdir());
            Assert.Equal(Ok, SybenoBakim.HandleKapat());
            Assert.Equal(BaglantiAcilmamis, SybenoBakim.FisBaslikYazdir());
        }
    }

    // The payment calls that show WaitingForm. Its window runs on a thread of its own; each test
    // waits until that thread has let go of it, so that no two threads draw at once.
    public class OdemeFormuTests : KasaTesti
    {
        // Mono sets up its windowing with the first form. It is made here, on the test thread, so
        // that WaitingForm's checker and a test's KartBilgi do not make that first form at once,
        // which can leave the display unopened (or crash Mono) for the rest of the run.
        static OdemeFormuTests() => new Form().Dispose();

        /// <summary>
        /// Replaces KasaTesti's empty Dispose. StopX ends the form's checker, and the fixed 700 ms
        /// pause after it gives the form's thread time to close the window before the next test
        /// starts.
        /// </summary>
        public override void Dispose()
        {
            WaitingForm.StopX();
            System.Threading.Thread.Sleep(700);
        }

        [Fact]
        public void WaitingForm_OpensAndCloses()
        {
            // SybenoEntegrasyon's finalizer calls StopX. Those of earlier tests' objects run here,
            // before Start, so that none of them stops the checker this test starts.
            GC.Collect();
            GC.WaitForPendingFinalizers();
            WaitingForm.BodyText = "Ödeme bekleniyor...";
            WaitingForm.Start();
            // Bekle waits up to about five seconds for the form to show. After IsVisible is
            // cleared, it waits for the form to leave Application.OpenForms entirely, not just to
            // hide.
            WaitingForm.IsVisible = true;
            Assert.True(Bekle(() => Application.OpenForms.OfType<WaitingForm>().Any(f => f.Visible)));
            WaitingForm.IsVisible = false;
            Assert.True(Bekle(() => !Application.OpenForms.OfType<WaitingForm>().Any()));
        }

        [Fact]
        public void FisKrediKartiOdeme_WithInstalments_MapsBankAndAmountErrors()
        {
            Sat(100);
            // The test expects the injected bank error to fail only the first payment. 150 is then
            // refused for exceeding the 100 due, and the third call pays in 3 instalments and
            // closes the receipt.
            GMPSmartDLL.Hata["FP3_Payment"] = (uint)SybenoTanimKodu.PAYMENT_BANK_ERROR;
            Assert.Equal(KrediKartiOdemeHatasi, k.FisKrediKartiOdeme(3, 100, k));
            Assert.Equal(KrediKartiOdenmekIstenenTutarKalanTutardanBuyuk, k.FisKrediKartiOdeme(3, 150, k));
            Assert.Equal(Ok, k.FisKrediKartiOdeme(3, 100, k));
            Assert.Equal(HataOlustu, k.FisIptal());
        }

        [Fact]
        public void CardRefundAndVoids_TakeCardDataFromKartBilgi()
        {
            // KartBilgi.Yanit sets the answer of the card-data window. With OK, the refund and the
            // void each go through on their own sale of 20; with Cancel, the void answers
            // KrediKartiOdemeHatasi.
            KartBilgi.Yanit = DialogResult.OK;
            Assert.Equal(Ok, k.IadeFisi());
            Sat(20);
            Assert.Equal(Ok, k.FisKrediKartiIade(0, 20, k));
            Assert.Equal(Ok, k.IadeFisi());
            Sat(20);
            Assert.Equal(Ok, k.FisKrediKartiIptalY(0, 20, k));
            Assert.Equal(Ok, k.IadeFisi());
            Sat(20);
            KartBilgi.Yanit = DialogResult.Cancel;
            Assert.Equal(KrediKartiOdemeHatasi, k.FisKrediKartiIptalY(0, 20, k));
            KartBilgi.Yanit = null;
            WaitingForm.IsVisible = false;
            // FisKrediKartiIptal takes no third argument; it succeeds with Yanit cleared and
            // closes the receipt, so the void after it is refused.
            Assert.Equal(Ok, k.FisKrediKartiIptal(0, 20));
            Assert.Equal(HataOlustu, k.FisIptal());
        }

        [Fact]
        public void RecordedPayments_ListedAndVoided()
        {
            // 100 is sold, then 30 is paid in cash and 20 by card, which leaves the receipt open
            // with two payments recorded.
            Sat(100);
            k.FisNakitOdeme(30);
            Assert.Equal(Ok, k.FisKrediKartiOdeme(0, 20, k));
            List<ST_PAYMENT> odemeler = new List<ST_PAYMENT>();
            Assert.Equal(Ok, k.KayitliOdemeBilgisi(ref odemeler));
            Assert.Equal(2, odemeler.Count);
            Assert.Equal(Ok, k.KrediKartiIptal(odemeler));
            double iade = 0;
            // OdemeIptal(1) gives back 20, the card amount. The same index is refused afterwards,
            // and no payment is listed after that.
            Assert.Equal(Ok, k.OdemeIptal(1, ref iade));
            Assert.Equal(20, iade);
            Assert.Equal(HataOlustu, k.OdemeIptal(1, ref iade));
            Assert.Equal(Ok, k.KayitliOdemeBilgisi(ref odemeler));
            Assert.Empty(odemeler);
        }

        [Fact]
        public void YemekCeki_ThenYemekCekiKapat_PaysAndCloses()
        {
            // YemekCeki opens the voucher receipt before the sale, and YemekCekiKapat with the
            // exact 40 closes it.
            Assert.Equal(Ok, k.YemekCeki());
            Sat(40);
            Assert.Equal(Ok, k.YemekCekiKapat(40, k));
            Assert.Equal(HataOlustu, k.FisIptal());
        }
    }
}
