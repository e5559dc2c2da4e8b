namespace DataDrivenSL.NorthwindDataWCF {
    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0")]
    [System.ServiceModel.ServiceContractAttribute(ConfigurationName="NorthwindDataWCF.ICustomerServices")]
    public interface ICustomerServices {
        
        [System.ServiceModel.OperationContractAttribute(AsyncPattern=true, Action="http://tempuri.org/ICustomerServices/Update", ReplyAction="http://tempuri.org/ICustomerServices/UpdateResponse")]
        System.IAsyncResult BeginUpdate(DataDrivenSL.NorthwindDataWCF.NWCustomer Cust, System.AsyncCallback callback, object asyncState);
        
        bool EndUpdate(System.IAsyncResult result);
        
        [System.ServiceModel.OperationContractAttribute(AsyncPattern=true, Action="http://tempuri.org/ICustomerServices/GetCustomers", ReplyAction="http://tempuri.org/ICustomerServices/GetCustomersResponse")]
        System.IAsyncResult BeginGetCustomers(System.AsyncCallback callback, object asyncState);
        
        System.Collections.ObjectModel.ObservableCollection<DataDrivenSL.NorthwindDataWCF.NWCustomer> EndGetCustomers(System.IAsyncResult result);
        
        [System.ServiceModel.OperationContractAttribute(AsyncPattern=true, Action="http://tempuri.org/ICustomerServices/GetCustomer", ReplyAction="http://tempuri.org/ICustomerServices/GetCustomerResponse")]
        System.IAsyncResult BeginGetCustomer(System.AsyncCallback callback, object asyncState);
        
        DataDrivenSL.NorthwindDataWCF.NWCustomer EndGetCustomer(System.IAsyncResult result);
    }
}
