/*
 * Return request body tied to a prior sale by the int RelatedSaleId. It lists the returned lines
 * and payment entries, and its three notification and print flags start false.
 */
using System.Collections.Generic;

namespace RallaDor.RestModels.Request.SubModels
{
    public class ReturnSale
    {
        public string RefererApp { get; set; }

        public string RefererAppVersion { get; set; }

        public int RelatedSaleId { get; set; }

        public bool SendPhoneNotification { get; set; } = false;

        public bool SendEMailNotification { get; set; } = false;

        public bool SendResponseBeforePrint { get; set; } = false;

        public List<ReturnAddedSaleItems> AddedSaleItems { get; set; }

        public CustomerParty CustomerParty { get; set; }

        public List<ReturnPaymentInformations> PaymentInformations { get; set; }
    }

}
