/*
 * Request body holding one field, the OrderNo string, and nothing else.
 */
namespace RallaDor.RestModels.Request.SubModels
{
    public class GetReturnableSaleModel
    { 
        public string OrderNo { get; set; }
    }
}
