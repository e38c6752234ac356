/*
 * Holds only the reply envelope: error flag, nullable code, message and TransactionHandle, with no
 * data payload.
 */
using RallaDor.RestModels.Request.SubModels;

public class PerformEodResponse
{
    public bool HasError { get; set; }
    public int? ErrorCode { get; set; }
    public string Message { get; set; }
    public TransactionHandle TransactionHandle { get; set; }
}
