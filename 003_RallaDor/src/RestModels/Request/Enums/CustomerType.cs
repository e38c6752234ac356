/*
 * Values start at 1, so default(CustomerType) is 0 and matches no named member.
 */
namespace RallaDor.RestModels.Request.Enums
{
    public enum CustomerType
    {
        GercekKisi = 1,
        TuzelKisi = 2
    }
}
