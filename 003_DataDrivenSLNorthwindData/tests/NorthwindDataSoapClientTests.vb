Public Class NorthwindDataSoapClientTests
    Implements IClassFixture(Of StandInFixture)
    
    Private client As NorthwindDataSoapClient
    
    Public Sub New(ByVal fixture As StandInFixture)
        client = New NorthwindDataSoapClient(New BasicHttpBinding(), New EndpointAddress(fixture.Address & "NorthwindData.asmx"))
    End Sub
    
    ' Each of these starts one Async call and gives the args of its Completed event.
    Private Function GetCustomer(ByVal id As String) As Task(Of GetCustomerCompletedEventArgs)
        Dim done As New TaskCompletionSource(Of GetCustomerCompletedEventArgs)()
        AddHandler client.GetCustomerCompleted, Sub(sender, e) done.TrySetResult(e)
        client.GetCustomerAsync(id)
        Return done.Task
    End Function
    
    Private Function GetCustomers() As Task(Of GetCustomersCompletedEventArgs)
        Dim done As New TaskCompletionSource(Of GetCustomersCompletedEventArgs)()
        AddHandler client.GetCustomersCompleted, Sub(sender, e) done.TrySetResult(e)
        client.GetCustomersAsync()
        Return done.Task
    End Function
    
    Private Function UpdateCustomer(ByVal cust As Customer) As Task(Of UpdateCustomerCompletedEventArgs)
        Dim done As New TaskCompletionSource(Of UpdateCustomerCompletedEventArgs)()
        AddHandler client.UpdateCustomerCompleted, Sub(sender, e) done.TrySetResult(e)
        client.UpdateCustomerAsync(cust)
        Return done.Task
    End Function
    
    <Fact>
    Public Async Function GetCustomerAsyncGivesTheStoredCustomerOrNothing() As Task
        Dim alfki = (Await GetCustomer("ALFKI")).Result
        Assert.Equal("Alfreds Futterkiste", alfki.CompanyName)
        Assert.Equal("Maria Anders", alfki.ContactName)
        Assert.Null((Await GetCustomer("NONE")).Result)
        Assert.Null((Await GetCustomer("")).Result)
    End Function
    
    <Fact>
    Public Async Function GetCustomersAsyncGivesEveryStoredCustomer() As Task
        Dim list = (Await GetCustomers()).Result
        Assert.Equal({"ALFKI", "ANATR", "AROUT", "GREAL"}, list.Select(Function(c) c.CustomerID))
        Assert.Equal("Around the Horn", list(2).CompanyName)
    End Function
    
    <Fact>
    Public Async Function UpdateCustomerAsyncSavesAChangeOrAnswersFalse() As Task
        Dim cust = (Await GetCustomer("AROUT")).Result
        cust.ContactName = "Ann Devon"
        Assert.True((Await UpdateCustomer(cust)).Result)
        Assert.Equal("Ann Devon", (Await GetCustomer("AROUT")).Result.ContactName)
        cust.CustomerID = "NONE"
        Assert.False((Await UpdateCustomer(cust)).Result)
    End Function
    
    <Fact>
    Public Async Function OpenAsyncAndCloseAsyncCompleteWithoutError() As Task
        Dim opened As New TaskCompletionSource(Of System.ComponentModel.AsyncCompletedEventArgs)()
        AddHandler client.OpenCompleted, Sub(sender, e) opened.TrySetResult(e)
        client.OpenAsync()
        Assert.Null((Await opened.Task).Error)
        Assert.Equal(CommunicationState.Opened, client.State)
        Dim closed As New TaskCompletionSource(Of System.ComponentModel.AsyncCompletedEventArgs)()
        AddHandler client.CloseCompleted, Sub(sender, e) closed.TrySetResult(e)
        client.CloseAsync()
        Assert.Null((Await closed.Task).Error)
        Assert.Equal(CommunicationState.Closed, client.State)
    End Function
    
    <Fact>
    Public Async Function ErrorSurfacesInEAndResultThrows() As Task
        client = New NorthwindDataSoapClient(New BasicHttpBinding(), New EndpointAddress(StandInFixture.FreeAddress() & "NorthwindData.asmx"))
        Dim e = Await GetCustomers()
        Assert.IsAssignableFrom(Of CommunicationException)(e.Error)
        Assert.Throws(Of System.Reflection.TargetInvocationException)(Function() e.Result)
    End Function
End Class
