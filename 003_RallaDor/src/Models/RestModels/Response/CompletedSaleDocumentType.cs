/*
 * Same shape as CheckLinkResponsePropertyDocumentType: id, name, cancellable flag.
 */
namespace RallaDor.Models.RestModels.Response
{
    public class CompletedSaleDocumentType
    {
        public int Id { get; set; }
        public string Name { get; set; }
        public bool Cancellable { get; set; }

    }
}
