Public Class NorthwindDataSoapTests
    Implements IClassFixture(Of StandInFixture)
    
    Private ReadOnly address As String
    
    Public Sub New(ByVal fixture As StandInFixture)
        address = fixture.Address
    End Sub
    
    Private Shared Function Channel(ByVal prefix As String) As NorthwindDataSoap
        Return New ChannelFactory(Of NorthwindDataSoap)(New BasicHttpBinding(), prefix & "NorthwindData.asmx").CreateChannel()
    End Function
    
    Private Shared Function GetCustomer(ByVal soap As NorthwindDataSoap, ByVal id As String) As Customer
        Dim request As New GetCustomerRequest With {.Body = New GetCustomerRequestBody With {.CustomerId = id}}
        Return soap.EndGetCustomer(soap.BeginGetCustomer(request, Nothing, Nothing)).Body.GetCustomerResult
    End Function
    
    Private Shared Function UpdateCustomer(ByVal soap As NorthwindDataSoap, ByVal cust As Customer) As Boolean
        Dim request As New UpdateCustomerRequest With {.Body = New UpdateCustomerRequestBody With {.Cust = cust}}
        Return soap.EndUpdateCustomer(soap.BeginUpdateCustomer(request, Nothing, Nothing)).Body.UpdateCustomerResult
    End Function
    
    <Fact>
    Public Sub BeginEndPairsGetListAndSaveCustomers()
        Dim soap = Channel(address)
        Dim cust = GetCustomer(soap, "GREAL")
        Assert.Equal("Great Lakes Food Market", cust.CompanyName)
        Assert.Equal("OR", cust.Region)
        Assert.Null(cust.Fax)
        ' NONE matches no stored ID, so the reply's result is nil and reads as Nothing.
        Assert.Null(GetCustomer(soap, "NONE"))
        
        Dim list = soap.EndGetCustomers(soap.BeginGetCustomers(New GetCustomersRequest With {.Body = New GetCustomersRequestBody()}, Nothing, Nothing))
        Assert.Equal({"ALFKI", "ANATR", "AROUT", "GREAL"}, list.Body.GetCustomersResult.Select(Function(c) c.CustomerID))
        
        cust.Phone = "(503) 555-0101"
        Assert.True(UpdateCustomer(soap, cust))
        Assert.Equal("(503) 555-0101", GetCustomer(soap, "GREAL").Phone)
        cust.CustomerID = "NONE"
        Assert.False(UpdateCustomer(soap, cust))
    End Sub
    
    <Fact>
    Public Sub EndMethodThrowsWhenNothingListens()
        ' FreeAddress stops its probe before returning, so the connection fails and End throws a
        ' CommunicationException or a subclass of it.
        Dim soap = Channel(StandInFixture.FreeAddress())
        Assert.ThrowsAny(Of CommunicationException)(Function() GetCustomer(soap, "ALFKI"))
    End Sub
End Class
