/*
 * Holds HasError, the sale record in Data, and ErrorCode and Message as object, so any JSON type
 * binds.
 */
using RallaDor.CloudModels;

namespace RallaDor.Models.CloudModels.Response
{
    public class CheckLinkResponseProperty
    {
        public bool HasError { get; set; }
        public object ErrorCode { get; set; }
        public object Message { get; set; }
        public CheckLinkResponsePropertyData Data { get; set; }
    }
}
