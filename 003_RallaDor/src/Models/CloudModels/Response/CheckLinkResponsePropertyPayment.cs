/*
 * One payment on a sale: ids, status, amount, type and mediator codes, currency with exchange rate
 * and converted total, and a nested cash record.
 */
namespace RallaDor.Models.CloudModels.Response
{
    public class CheckLinkResponsePropertyPayment
    {
        public int Id { get; set; }
        public int SaleId { get; set; }
        public int StatusId { get; set; }
        public int MerchantId { get; set; }
        public double PaymentAmount { get; set; }
        public int PaymentTypeId { get; set; }
        public int PaymentMediatorId { get; set; }
        public int OperationTypeId { get; set; }
        public bool IsExternal { get; set; }
        /// <summary>
        /// CashPayment is null when the JSON omits it.
        /// </summary>
        public CheckLinkResponsePropertyCashPayment CashPayment { get; set; }
        public string CurrencyCode { get; set; }
        public double ExchangeRate { get; set; }
        public double ConvertedTotal { get; set; }
        public string MediatorPaymentReference { get; set; }
    }
}
