/*
 * Models a Turmob reply: an error flag, a nullable int code, a message and a TransactionHandle,
 * with Data2 wrapping one TurmobInfo record. That record holds only strings with lowercase names.
 * Json.NET's default resolver writes those names as spelled and matches them case-insensitively
 * when reading.
 */
using RallaDor.RestModels.Request.SubModels;

namespace RallaDor.RestModels.Response
{
    public class TurmobInfoResponse
    {
        public bool HasError { get; set; }
        public int? ErrorCode { get; set; }
        public string Message { get; set; }
        public TransactionHandle TransactionHandle { get; set; }
        public Data2 Data { get; set; }
    }

    /// <summary>
    /// Adds one level of nesting, so callers reach the record as response.Data.TurmobInfo, and
    /// either step can be null when the reply omits it.
    /// </summary>
    public class Data2
    {
        public TurmobInfoResponseDataTurmobInfo TurmobInfo { get; set; }
    }

    public class TurmobInfoResponseDataTurmobInfo
    {
        public string vkn { get; set; }
        public string tckn { get; set; }
        public string ad { get; set; }
        public string soyad { get; set; }
        public string babaAdi { get; set; }
        public string vergiDairesiAdi { get; set; }
        public string vergiDairesiKodu { get; set; }
        public string sirketinTuru { get; set; }
        public string faalTerkDurumu { get; set; }
        public string iseBaslamaTarihi { get; set; }
        public string isiBirakmaTarihi { get; set; }
        public string kimlikUnvani { get; set; }
        public string unvan { get; set; }
        public string kurulusTarihi { get; set; }
        public string tamDarMukellefiyet { get; set; }
        public string kimlikPotansiyel { get; set; }
        public string dogumYeri { get; set; }
    }
}
