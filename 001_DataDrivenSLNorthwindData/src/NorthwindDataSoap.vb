' Defines the client-side contract for calling three remote customer operations asynchronously.
' Each operation is split into a Begin method, which sends a request message and returns an
' IAsyncResult, and a matching End method. That End method is given the same IAsyncResult and
' yields the typed response.
Option Strict On
Option Explicit On



''' <summary>
''' ConfigurationName is the name that client endpoint configuration uses to select this contract.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
 System.ServiceModel.ServiceContractAttribute(Namespace:="http://service.example/DataDrivenSL/", ConfigurationName:="NorthwindData.NorthwindDataSoap")>  _
Public Interface NorthwindDataSoap
    
    ''' <summary>
    ''' With AsyncPattern true, WCF pairs this method with EndGetCustomer by name. ReplyAction "*"
    ''' accepts a reply with any action.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://service.example/DataDrivenSL/GetCustomer", ReplyAction:="*")>  _
    Function BeginGetCustomer(ByVal request As GetCustomerRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
    
    ''' <summary>
    ''' Takes the IAsyncResult returned by BeginGetCustomer.
    ''' </summary>
    Function EndGetCustomer(ByVal result As System.IAsyncResult) As GetCustomerResponse
    
    <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://service.example/DataDrivenSL/GetCustomers", ReplyAction:="*")>  _
    Function BeginGetCustomers(ByVal request As GetCustomersRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
    
    Function EndGetCustomers(ByVal result As System.IAsyncResult) As GetCustomersResponse
    
    ''' <summary>
    ''' Follows the same Begin/End pairing as the other two operations.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://service.example/DataDrivenSL/UpdateCustomer", ReplyAction:="*")>  _
    Function BeginUpdateCustomer(ByVal request As UpdateCustomerRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
    
    Function EndUpdateCustomer(ByVal result As System.IAsyncResult) As UpdateCustomerResponse
End Interface
