/*
 * Invoice and document numbers of one financial document, with its type in a nested object.
 */
using System;

namespace RallaDor.Models.CloudModels.Response
{
    public class CheckLinkResponsePropertyFinancialDocument
    {
        public int Id { get; set; }
        public string InvoiceNo { get; set; }
        public string DocumentNo { get; set; }
        public CheckLinkResponsePropertyDocumentType Type { get; set; }
    }
}
