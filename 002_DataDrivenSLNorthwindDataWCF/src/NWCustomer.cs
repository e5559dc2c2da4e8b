/*
 * Defines the data contract that carries one customer record between the service and its callers.
 * It has eleven string properties, each marked for the data contract serializer, and no logic or
 * validation of its own.
 */
namespace DataDrivenSL.NorthwindDataWCF {
    
    /// <summary>
    /// A row of Northwind's Customers table as ICustomerServices sends it. The serializer writes
    /// and reads the members in alphabetical order.
    /// </summary>
    [System.Runtime.Serialization.DataContractAttribute()]
    public class NWCustomer {
        /// <summary>
        /// The class neither checks this value nor makes it unique; the tests show an update with
        /// an unknown ID being refused by the service.
        /// </summary>
        [System.Runtime.Serialization.DataMemberAttribute()] public string CustomerID { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()] public string CompanyName { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()] public string ContactName { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()] public string ContactTitle { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()] public string Address { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()] public string City { get; set; }
        /// <summary>
        /// Any of these strings may be null, as Region is for some rows; with the attribute's
        /// defaults a null is still written, as an explicit nil element.
        /// </summary>
        [System.Runtime.Serialization.DataMemberAttribute()] public string Region { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()] public string PostalCode { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()] public string Country { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()] public string Phone { get; set; }
        [System.Runtime.Serialization.DataMemberAttribute()] public string Fax { get; set; }
    }
}
