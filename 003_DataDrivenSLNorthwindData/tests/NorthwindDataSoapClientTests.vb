Public Class NorthwindDataSoapClientTests
    Implements IClassFixture(Of StandInFixture)
    
    Private client As NorthwindDataSoapClient
    
    Public Sub New(ByVal fixture As StandInFixture)
        ' The first argument names an endpoint configuration, and the address given here replaces
        ' its configured address.
        client = New NorthwindDataSoapClient("NorthwindDataSoap", fixture.Address & "NorthwindData.asmx")
    End Sub
    
    ' Starts one Async call and gives the args of the Completed event that it raises.
    Private Shared Function Completion(Of T)(ByVal subscribe As Action(Of EventHandler(Of T)), ByVal start As Action) As Task(Of T)
        Dim done As New TaskCompletionSource(Of T)()
        ' Subscribing before starting catches even a call that completes at once. The handler is
        ' never removed, so a later call of the same operation reaches it too, and TrySetResult
        ' ignores that extra completion.
        subscribe(Sub(sender, e) done.TrySetResult(e))
        start()
        Return done.Task
    End Function
    
    Private Function GetCustomer(ByVal id As String) As Task(Of GetCustomerCompletedEventArgs)
        Return Completion(Of GetCustomerCompletedEventArgs)((Sub(handler) AddHandler client.GetCustomerCompleted, handler), Sub() client.GetCustomerAsync(id))
    End Function
    
    Private Function GetCustomers() As Task(Of GetCustomersCompletedEventArgs)
        Return Completion(Of GetCustomersCompletedEventArgs)((Sub(handler) AddHandler client.GetCustomersCompleted, handler), Sub() client.GetCustomersAsync())
    End Function
    
    Private Function UpdateCustomer(ByVal cust As Customer) As Task(Of UpdateCustomerCompletedEventArgs)
        Return Completion(Of UpdateCustomerCompletedEventArgs)((Sub(handler) AddHandler client.UpdateCustomerCompleted, handler), Sub() client.UpdateCustomerAsync(cust))
    End Function
    
    <Fact>
    Public Async Function GetCustomerAsyncGivesTheStoredCustomerOrNothing() As Task
        Dim alfki = (Await GetCustomer("ALFKI")).Result
        Assert.Equal("Alfreds Futterkiste", alfki.CompanyName)
        Assert.Equal("Maria Anders", alfki.ContactName)
        Assert.Null((Await GetCustomer("NONE")).Result)
        ' An empty ID is still sent, because only Nothing is left out, and it matches no stored
        ' customer.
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
        ' No stored row has this ID, so the update finds nothing to replace and answers False.
        cust.CustomerID = "NONE"
        Assert.False((Await UpdateCustomer(cust)).Result)
    End Function
    
    <Fact>
    Public Async Function OpenAsyncAndCloseAsyncCompleteWithoutError() As Task
        Dim opened = Await Completion(Of System.ComponentModel.AsyncCompletedEventArgs)((Sub(handler) AddHandler client.OpenCompleted, handler), Sub() client.OpenAsync())
        Assert.Null(opened.Error)
        Assert.Equal(CommunicationState.Opened, client.State)
        Dim closed = Await Completion(Of System.ComponentModel.AsyncCompletedEventArgs)((Sub(handler) AddHandler client.CloseCompleted, handler), Sub() client.CloseAsync())
        Assert.Null(closed.Error)
        Assert.Equal(CommunicationState.Closed, client.State)
    End Function
    
    <Fact>
    Public Async Function ErrorSurfacesInEAndResultThrows() As Task
        ' Replaces the fixture's client with one aimed at a port where nothing listens.
        client = New NorthwindDataSoapClient("NorthwindDataSoap", StandInFixture.FreeAddress() & "NorthwindData.asmx")
        Dim e = Await GetCustomers()
        Assert.IsAssignableFrom(Of CommunicationException)(e.Error)
        ' Result rethrows the stored error wrapped in TargetInvocationException.
        Assert.Throws(Of System.Reflection.TargetInvocationException)(Function() e.Result)
    End Function
End Class
