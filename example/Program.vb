''' <summary>
''' Shows the library's calls against the endpoints in App.config: NorthwindExample ID CONTACTNAME
''' lists the customers, shows customer ID, saves it with CONTACTNAME as its ContactName and
''' lists the customers again through ICustomerServices.
''' </summary>
Module Program
    ''' <summary>
    ''' WithEvents lets the Handles clauses below attach each Completed handler to this client.
    ''' </summary>
    Private WithEvents client As New NorthwindDataSoapClient()
    ''' <summary>
    ''' Each handler ends by setting this through Report, and WaitOne resets it on release, so Main
    ''' starts a call only after the previous one is reported.
    ''' </summary>
    Private ReadOnly completed As New AutoResetEvent(False)
    ''' <summary>
    ''' OnGetCustomerCompleted sets this before it signals, so Main reads it only after the lookup
    ''' ends. It is Nothing when the lookup failed or found no customer.
    ''' </summary>
    Private chosen As Customer
    
    Sub Main(ByVal args() As String)
        client.OpenAsync() : completed.WaitOne()
        client.GetCustomersAsync() : completed.WaitOne()
        ' args(0) is the ID to look up; args(1) is read only when a customer was found.
        client.GetCustomerAsync(args(0)) : completed.WaitOne()
        If chosen IsNot Nothing Then
            chosen.ContactName = args(1)
            client.UpdateCustomerAsync(chosen) : completed.WaitOne()
        End If
        Dim service = New ChannelFactory(Of ICustomerServices)("ICustomerServices").CreateChannel()
        ' Begin with no callback followed by End runs synchronously here. A CommunicationException
        ' is printed instead of ending Main, so CloseAsync still runs.
        Try
            Console.WriteLine("ICustomerServices.GetCustomers: " & Describe(service.EndGetCustomers(service.BeginGetCustomers(Nothing, Nothing))))
        Catch ex As CommunicationException
            Console.WriteLine("ICustomerServices.GetCustomers: failed: " & ex.Message)
        End Try
        client.CloseAsync() : completed.WaitOne()
    End Sub
    
    ''' <summary>Prints a call's error, or else what it returned, and lets Main go on.</summary>
    Private Sub Report(ByVal operation As String, ByVal e As System.ComponentModel.AsyncCompletedEventArgs, ByVal result As Func(Of String))
        ' result is a function so that e.Result, which throws after a failed call, is evaluated
        ' only when Error is Nothing.
        Console.WriteLine(operation & ": " & If(e.Error IsNot Nothing, "failed: " & e.Error.Message, result()))
        completed.Set()
    End Sub
    
    Private Function Describe(ByVal customers As IEnumerable) As String
        Return String.Concat(customers.Cast(Of Object)().Select(Function(cust) Environment.NewLine & "  " & Describe(cust)))
    End Function
    
    ''' <summary>A Customer or NWCustomer in one line.</summary>
    Private Function Describe(ByVal cust As Object) As String
        If cust Is Nothing Then Return "no customer was found"
        ' These members are bound late, at run time, so any object with these three properties can
        ' be described.
        Return cust.CustomerID & ", " & cust.CompanyName & ", " & cust.ContactName
    End Function
    
    Private Sub OnOpenCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles client.OpenCompleted
        Report("OpenAsync", e, Function() client.State.ToString())
    End Sub
    
    Private Sub OnGetCustomersCompleted(ByVal sender As Object, ByVal e As GetCustomersCompletedEventArgs) Handles client.GetCustomersCompleted
        Report("GetCustomersAsync", e, Function() Describe(e.Result))
    End Sub
    
    Private Sub OnGetCustomerCompleted(ByVal sender As Object, ByVal e As GetCustomerCompletedEventArgs) Handles client.GetCustomerCompleted
        ' e.Result would throw after an error, so a failed lookup leaves chosen Nothing and Main
        ' skips the update.
        chosen = If(e.Error Is Nothing, e.Result, Nothing)
        Report("GetCustomerAsync", e, Function() Describe(e.Result))
    End Sub
    
    Private Sub OnUpdateCustomerCompleted(ByVal sender As Object, ByVal e As UpdateCustomerCompletedEventArgs) Handles client.UpdateCustomerCompleted
        Report("UpdateCustomerAsync", e, Function() e.Result.ToString())
    End Sub
    
    Private Sub OnCloseCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles client.CloseCompleted
        Report("CloseAsync", e, Function() client.State.ToString())
    End Sub
End Module
