/*
 * Customer details attached to Sale, CurrentSales and ReturnSale requests. Every field is an
 * optional string except the CustomerType enum, which holds its zero value when unset.
 */
using RallaDor.RestModels.Request.Enums;

namespace RallaDor.RestModels.Request.SubModels
{
    public class CustomerParty
    {
        public CustomerType CustomerType { get; set; }

        public string FirstName { get; set; }

        public string FamilyName { get; set; }

        public string CompanyName { get; set; }

        public string Email { get; set; }

        public string TaxNumber { get; set; }

        public string Country { get; set; }

        public string City { get; set; }

        public string District { get; set; }
    }
}
