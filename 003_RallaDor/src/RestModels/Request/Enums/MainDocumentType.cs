namespace RallaDor.RestModels.Request.Enums
{
    /// <summary>
    /// Main document type; the number is what gets sent on the sale.
    /// </summary>
    public enum MainDocumentType
    {
        EFatura = 1, //GIB'de olsun olmasın
        GiderPusulasi = 9 //GIB'de olmasın
    }
}
