/*
 * Id, name and cancellable flag of a financial document's type.
 */
namespace RallaDor.Models.CloudModels.Response
{
    public class CheckLinkResponsePropertyDocumentType
    {
        public int Id { get; set; }
        public string Name { get; set; }
        public bool Cancellable { get; set; }
    }
}
