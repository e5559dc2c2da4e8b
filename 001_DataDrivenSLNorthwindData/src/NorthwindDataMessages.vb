''' <summary>
''' The request and response messages of the NorthwindDataSoap operations, and the Customer they
''' carry. Their XML namespaces stay at the defaults, so each body element takes the namespace of
''' the contract that sends it; 003 compiles this same file.
''' </summary>
<System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
Public Class GetCustomerRequest
    <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetCustomer", Order:=0)>  _
    Public Body As GetCustomerRequestBody
End Class

<System.Runtime.Serialization.DataContractAttribute()>  _
Public Class GetCustomerRequestBody
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
    Public CustomerId As String
End Class

<System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
Public Class GetCustomerResponse
    <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetCustomerResponse", Order:=0)>  _
    Public Body As GetCustomerResponseBody
End Class

<System.Runtime.Serialization.DataContractAttribute()>  _
Public Class GetCustomerResponseBody
    ''' <summary>
    ''' A nil result reads as Nothing, which is how an unknown ID comes back.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
    Public GetCustomerResult As Customer
End Class

<System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
Public Class GetCustomersRequest
    <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetCustomers", Order:=0)>  _
    Public Body As GetCustomersRequestBody
End Class

''' <summary>
''' It has no members, but it supplies the empty GetCustomers element that names the operation.
''' </summary>
<System.Runtime.Serialization.DataContractAttribute()>  _
Public Class GetCustomersRequestBody
End Class

<System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
Public Class GetCustomersResponse
    <System.ServiceModel.MessageBodyMemberAttribute(Name:="GetCustomersResponse", Order:=0)>  _
    Public Body As GetCustomersResponseBody
End Class

<System.Runtime.Serialization.DataContractAttribute()>  _
Public Class GetCustomersResponseBody
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
    Public GetCustomersResult As System.Collections.ObjectModel.ObservableCollection(Of Customer)
End Class

<System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
Public Class UpdateCustomerRequest
    <System.ServiceModel.MessageBodyMemberAttribute(Name:="UpdateCustomer", Order:=0)>  _
    Public Body As UpdateCustomerRequestBody
End Class

<System.Runtime.Serialization.DataContractAttribute()>  _
Public Class UpdateCustomerRequestBody
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
    Public Cust As Customer
End Class

<System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
Public Class UpdateCustomerResponse
    <System.ServiceModel.MessageBodyMemberAttribute(Name:="UpdateCustomerResponse", Order:=0)>  _
    Public Body As UpdateCustomerResponseBody
End Class

<System.Runtime.Serialization.DataContractAttribute()>  _
Public Class UpdateCustomerResponseBody
    ''' <summary>
    ''' Without EmitDefaultValue false, a False result is still written, so the element is there for
    ''' both outcomes.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public UpdateCustomerResult As Boolean
End Class

''' <summary>
''' A row of Northwind's Customers table. The serializer writes and reads the members in
''' alphabetical order.
''' </summary>
<System.Runtime.Serialization.DataContractAttribute()>  _
Public Class Customer
    <System.Runtime.Serialization.DataMemberAttribute()> Public Property CustomerID As String
    <System.Runtime.Serialization.DataMemberAttribute()> Public Property CompanyName As String
    <System.Runtime.Serialization.DataMemberAttribute()> Public Property ContactName As String
    <System.Runtime.Serialization.DataMemberAttribute()> Public Property ContactTitle As String
    <System.Runtime.Serialization.DataMemberAttribute()> Public Property Address As String
    <System.Runtime.Serialization.DataMemberAttribute()> Public Property City As String
    <System.Runtime.Serialization.DataMemberAttribute()> Public Property Region As String
    <System.Runtime.Serialization.DataMemberAttribute()> Public Property PostalCode As String
    <System.Runtime.Serialization.DataMemberAttribute()> Public Property Country As String
    <System.Runtime.Serialization.DataMemberAttribute()> Public Property Phone As String
    <System.Runtime.Serialization.DataMemberAttribute()> Public Property Fax As String
End Class
