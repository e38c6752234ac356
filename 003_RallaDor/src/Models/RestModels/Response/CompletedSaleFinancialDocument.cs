/*
 * Like CheckLinkResponsePropertyFinancialDocument, but adds an InquiryLink string and uses
 * CompletedSaleDocumentType.
 */
using System;

namespace RallaDor.Models.RestModels.Response
{
    public class CompletedSaleFinancialDocument
    {
        public int Id { get; set; }
        public string InvoiceNo { get; set; }
        public string InquiryLink { get; set; }
        public string DocumentNo { get; set; }
        public CompletedSaleDocumentType Type { get; set; } 
    }
}
