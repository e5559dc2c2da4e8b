' Exposes a SOAP service with three customer operations (fetch one customer by id, fetch the full
' customer list, update one customer) as event-based asynchronous calls on a ClientBase client.
' Each XxxAsync method caches three delegates on first use and hands them to InvokeAsync, which
' runs the Begin delegate to start the call and the End delegate to unwrap the reply into an
' object array, then runs the completed callback that raises the matching XxxCompleted event. The
' Begin/End pairs wrap plain arguments into request envelopes and take results out of response
' envelopes. The nested channel class sends those envelopes by operation name. OpenAsync and
' CloseAsync follow the same three-delegate path, but against the channel's ICommunicationObject
' open and close steps instead of a service operation.
Imports System.ServiceModel


''' <summary>
''' Every public operation here returns at once, and its outcome arrives only through the matching
''' XxxCompleted event, so callers must subscribe before calling XxxAsync or the result is lost.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0")>  _
Public Class NorthwindDataSoapClient
    Inherits System.ServiceModel.ClientBase(Of DataDrivenSL.NorthwindData.NorthwindDataSoap)
    Implements DataDrivenSL.NorthwindData.NorthwindDataSoap
    
    ''' <summary>
    ''' Each operation gets a begin, end and completed delegate, stored once per client instance and
    ''' created on the first XxxAsync call, so repeated calls reuse the same delegate objects
    ''' instead of allocating new ones.
    ''' </summary>
    Private onBeginGetCustomerDelegate As BeginOperationDelegate
    
    Private onEndGetCustomerDelegate As EndOperationDelegate
    
    ''' <summary>
    ''' InvokeAsync runs this callback with an InvokeAsyncCompletedEventArgs as its state, through
    ''' the AsyncOperation it creates when the call starts.
    ''' </summary>
    Private onGetCustomerCompletedDelegate As System.Threading.SendOrPostCallback
    
    Private onBeginGetCustomersDelegate As BeginOperationDelegate
    
    Private onEndGetCustomersDelegate As EndOperationDelegate
    
    Private onGetCustomersCompletedDelegate As System.Threading.SendOrPostCallback
    
    Private onBeginUpdateCustomerDelegate As BeginOperationDelegate
    
    Private onEndUpdateCustomerDelegate As EndOperationDelegate
    
    Private onUpdateCustomerCompletedDelegate As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Open and close reuse the same begin/end/completed pattern as the service operations, even
    ''' though they carry no arguments and return no results.
    ''' </summary>
    Private onBeginOpenDelegate As BeginOperationDelegate
    
    Private onEndOpenDelegate As EndOperationDelegate
    
    Private onOpenCompletedDelegate As System.Threading.SendOrPostCallback
    
    Private onBeginCloseDelegate As BeginOperationDelegate
    
    Private onEndCloseDelegate As EndOperationDelegate
    
    Private onCloseCompletedDelegate As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Takes the endpoint from configuration, so a client endpoint entry for this contract must
    ''' exist or construction fails.
    ''' </summary>
    Public Sub New()
        MyBase.New
    End Sub
    
    ''' <summary>
    ''' The name selects one client endpoint entry, which matters when configuration holds several
    ''' endpoints for the same contract.
    ''' </summary>
    Public Sub New(ByVal endpointConfigurationName As String)
        MyBase.New(endpointConfigurationName)
    End Sub
    
    ''' <summary>
    ''' Keeps the binding from the named configuration entry but replaces its address with the given
    ''' string.
    ''' </summary>
    Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
        MyBase.New(endpointConfigurationName, remoteAddress)
    End Sub
    
    Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
        MyBase.New(endpointConfigurationName, remoteAddress)
    End Sub
    
    ''' <summary>
    ''' Needs no configuration at all, because the caller supplies both the binding and the address
    ''' in code.
    ''' </summary>
    Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
        MyBase.New(binding, remoteAddress)
    End Sub
    
    ''' <summary>
    ''' Raised from OnGetCustomerCompleted with the results array, error, cancellation flag and
    ''' userState taken from InvokeAsync's completion arguments.
    ''' </summary>
    Public Event GetCustomerCompleted As System.EventHandler(Of GetCustomerCompletedEventArgs)
    
    Public Event GetCustomersCompleted As System.EventHandler(Of GetCustomersCompletedEventArgs)
    
    Public Event UpdateCustomerCompleted As System.EventHandler(Of UpdateCustomerCompletedEventArgs)
    
    ''' <summary>
    ''' Open and close events use plain AsyncCompletedEventArgs because those steps produce no
    ''' result values.
    ''' </summary>
    Public Event OpenCompleted As System.EventHandler(Of System.ComponentModel.AsyncCompletedEventArgs)
    
    Public Event CloseCompleted As System.EventHandler(Of System.ComponentModel.AsyncCompletedEventArgs)
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function NorthwindData_NorthwindDataSoap_BeginGetCustomer(ByVal request As DataDrivenSL.NorthwindData.GetCustomerRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements DataDrivenSL.NorthwindData.NorthwindDataSoap.BeginGetCustomer
        Return MyBase.Channel.BeginGetCustomer(request, callback, asyncState)
    End Function
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Private Function BeginGetCustomer(ByVal CustomerId As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Dim inValue As DataDrivenSL.NorthwindData.GetCustomerRequest = New DataDrivenSL.NorthwindData.GetCustomerRequest()
        inValue.Body = New DataDrivenSL.NorthwindData.GetCustomerRequestBody()
        inValue.Body.CustomerId = CustomerId
        Return CType(Me,DataDrivenSL.NorthwindData.NorthwindDataSoap).BeginGetCustomer(inValue, callback, asyncState)
    End Function
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function NorthwindData_NorthwindDataSoap_EndGetCustomer(ByVal result As System.IAsyncResult) As DataDrivenSL.NorthwindData.GetCustomerResponse Implements DataDrivenSL.NorthwindData.NorthwindDataSoap.EndGetCustomer
        Return MyBase.Channel.EndGetCustomer(result)
    End Function
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Private Function EndGetCustomer(ByVal result As System.IAsyncResult) As DataDrivenSL.NorthwindData.Customer
        ' Takes the Customer out of the response envelope. The IAsyncResult must be the one
        ' returned by the matching BeginGetCustomer call.
        Return CType(Me,DataDrivenSL.NorthwindData.NorthwindDataSoap).EndGetCustomer(result).Body.GetCustomerResult
    End Function
    
    ''' <summary>
    ''' InvokeAsync passes back the array built in GetCustomerAsync, so index 0 holds the
    ''' CustomerId. If the packing there changes, this cast breaks.
    ''' </summary>
    Private Function OnBeginGetCustomer(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginGetCustomer(CType(inValues(0),String), callback, asyncState)
    End Function
    
    ''' <summary>
    ''' A one-element array carries the customer, and it reaches subscribers as e.Results, so index
    ''' 0 is where the customer is read.
    ''' </summary>
    Private Function OnEndGetCustomer(ByVal result As System.IAsyncResult) As Object()
        Return New Object() {Me.EndGetCustomer(result)}
    End Function
    
    ''' <summary>
    ''' GetCustomerCompletedEvent is the hidden backing field of the event. With no subscriber the
    ''' result is dropped, errors included.
    ''' </summary>
    Private Sub OnGetCustomerCompleted(ByVal state As Object)
        If (Not (Me.GetCustomerCompletedEvent) Is Nothing) Then
            Dim e As System.ServiceModel.ClientBase(Of DataDrivenSL.NorthwindData.NorthwindDataSoap).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of DataDrivenSL.NorthwindData.NorthwindDataSoap).InvokeAsyncCompletedEventArgs)
            RaiseEvent GetCustomerCompleted(Me, New GetCustomerCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Passes Nothing as userState, so handlers cannot tell concurrent calls apart by that value.
    ''' </summary>
    Public Overloads Sub GetCustomerAsync(ByVal CustomerId As String)
        Me.GetCustomerAsync(CustomerId, Nothing)
    End Sub
    
    ''' <summary>
    ''' userState comes back on the completed event unchanged and lets a handler match a reply to
    ''' the call that started it.
    ''' </summary>
    Public Overloads Sub GetCustomerAsync(ByVal CustomerId As String, ByVal userState As Object)
        If (Me.onBeginGetCustomerDelegate Is Nothing) Then
            Me.onBeginGetCustomerDelegate = AddressOf Me.OnBeginGetCustomer
        End If
        If (Me.onEndGetCustomerDelegate Is Nothing) Then
            Me.onEndGetCustomerDelegate = AddressOf Me.OnEndGetCustomer
        End If
        If (Me.onGetCustomerCompletedDelegate Is Nothing) Then
            Me.onGetCustomerCompletedDelegate = AddressOf Me.OnGetCustomerCompleted
        End If
        ' The id travels boxed in a one-element array, which OnBeginGetCustomer unpacks by
        ' position.
        MyBase.InvokeAsync(Me.onBeginGetCustomerDelegate, New Object() {CustomerId}, Me.onEndGetCustomerDelegate, Me.onGetCustomerCompletedDelegate, userState)
    End Sub
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function BeginGetCustomers(ByVal request As DataDrivenSL.NorthwindData.GetCustomersRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements DataDrivenSL.NorthwindData.NorthwindDataSoap.BeginGetCustomers
        Return MyBase.Channel.BeginGetCustomers(request, callback, asyncState)
    End Function
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Private Function BeginGetCustomers(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' GetCustomers takes no parameters, so the body is left empty and only the envelope is
        ' sent.
        Dim inValue As DataDrivenSL.NorthwindData.GetCustomersRequest = New DataDrivenSL.NorthwindData.GetCustomersRequest()
        inValue.Body = New DataDrivenSL.NorthwindData.GetCustomersRequestBody()
        Return CType(Me,DataDrivenSL.NorthwindData.NorthwindDataSoap).BeginGetCustomers(inValue, callback, asyncState)
    End Function
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function NorthwindData_NorthwindDataSoap_EndGetCustomers(ByVal result As System.IAsyncResult) As DataDrivenSL.NorthwindData.GetCustomersResponse Implements DataDrivenSL.NorthwindData.NorthwindDataSoap.EndGetCustomers
        Return MyBase.Channel.EndGetCustomers(result)
    End Function
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Private Function EndGetCustomers(ByVal result As System.IAsyncResult) As System.Collections.ObjectModel.ObservableCollection(Of DataDrivenSL.NorthwindData.Customer)
        ' The list comes back as an ObservableCollection, so it can be bound directly and later
        ' changes to it raise collection notifications.
        Return CType(Me,DataDrivenSL.NorthwindData.NorthwindDataSoap).EndGetCustomers(result).Body.GetCustomersResult
    End Function
    
    ''' <summary>
    ''' inValues is ignored here because GetCustomersAsync passes Nothing for it.
    ''' </summary>
    Private Function OnBeginGetCustomers(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginGetCustomers(callback, asyncState)
    End Function
    
    Private Function OnEndGetCustomers(ByVal result As System.IAsyncResult) As Object()
        Return New Object() {Me.EndGetCustomers(result)}
    End Function
    
    Private Sub OnGetCustomersCompleted(ByVal state As Object)
        If (Not (Me.GetCustomersCompletedEvent) Is Nothing) Then
            Dim e As System.ServiceModel.ClientBase(Of DataDrivenSL.NorthwindData.NorthwindDataSoap).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of DataDrivenSL.NorthwindData.NorthwindDataSoap).InvokeAsyncCompletedEventArgs)
            RaiseEvent GetCustomersCompleted(Me, New GetCustomersCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
        End If
    End Sub
    
    Public Overloads Sub GetCustomersAsync()
        Me.GetCustomersAsync(Nothing)
    End Sub
    
    ''' <summary>
    ''' The one-argument overload exists only to carry userState, since the operation itself has no
    ''' inputs.
    ''' </summary>
    Public Overloads Sub GetCustomersAsync(ByVal userState As Object)
        If (Me.onBeginGetCustomersDelegate Is Nothing) Then
            Me.onBeginGetCustomersDelegate = AddressOf Me.OnBeginGetCustomers
        End If
        If (Me.onEndGetCustomersDelegate Is Nothing) Then
            Me.onEndGetCustomersDelegate = AddressOf Me.OnEndGetCustomers
        End If
        If (Me.onGetCustomersCompletedDelegate Is Nothing) Then
            Me.onGetCustomersCompletedDelegate = AddressOf Me.OnGetCustomersCompleted
        End If
        ' Nothing is passed instead of an empty array, which is consistent with
        ' OnBeginGetCustomers never reading it.
        MyBase.InvokeAsync(Me.onBeginGetCustomersDelegate, Nothing, Me.onEndGetCustomersDelegate, Me.onGetCustomersCompletedDelegate, userState)
    End Sub
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function NorthwindData_NorthwindDataSoap_BeginUpdateCustomer(ByVal request As DataDrivenSL.NorthwindData.UpdateCustomerRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements DataDrivenSL.NorthwindData.NorthwindDataSoap.BeginUpdateCustomer
        Return MyBase.Channel.BeginUpdateCustomer(request, callback, asyncState)
    End Function
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Private Function BeginUpdateCustomer(ByVal Cust As DataDrivenSL.NorthwindData.Customer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Dim inValue As DataDrivenSL.NorthwindData.UpdateCustomerRequest = New DataDrivenSL.NorthwindData.UpdateCustomerRequest()
        inValue.Body = New DataDrivenSL.NorthwindData.UpdateCustomerRequestBody()
        inValue.Body.Cust = Cust
        Return CType(Me,DataDrivenSL.NorthwindData.NorthwindDataSoap).BeginUpdateCustomer(inValue, callback, asyncState)
    End Function
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Function NorthwindData_NorthwindDataSoap_EndUpdateCustomer(ByVal result As System.IAsyncResult) As DataDrivenSL.NorthwindData.UpdateCustomerResponse Implements DataDrivenSL.NorthwindData.NorthwindDataSoap.EndUpdateCustomer
        Return MyBase.Channel.EndUpdateCustomer(result)
    End Function
    
    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Private Function EndUpdateCustomer(ByVal result As System.IAsyncResult) As Boolean
        ' Returns the service's Boolean reply unchanged; this client gives true and false no
        ' further meaning.
        Return CType(Me,DataDrivenSL.NorthwindData.NorthwindDataSoap).EndUpdateCustomer(result).Body.UpdateCustomerResult
    End Function
    
    Private Function OnBeginUpdateCustomer(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Index 0 is the Customer packed by UpdateCustomerAsync, so the two must stay in step.
        Return Me.BeginUpdateCustomer(CType(inValues(0),DataDrivenSL.NorthwindData.Customer), callback, asyncState)
    End Function
    
    Private Function OnEndUpdateCustomer(ByVal result As System.IAsyncResult) As Object()
        Return New Object() {Me.EndUpdateCustomer(result)}
    End Function
    
    Private Sub OnUpdateCustomerCompleted(ByVal state As Object)
        If (Not (Me.UpdateCustomerCompletedEvent) Is Nothing) Then
            Dim e As System.ServiceModel.ClientBase(Of DataDrivenSL.NorthwindData.NorthwindDataSoap).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of DataDrivenSL.NorthwindData.NorthwindDataSoap).InvokeAsyncCompletedEventArgs)
            RaiseEvent UpdateCustomerCompleted(Me, New UpdateCustomerCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
        End If
    End Sub
    
    Public Overloads Sub UpdateCustomerAsync(ByVal Cust As DataDrivenSL.NorthwindData.Customer)
        Me.UpdateCustomerAsync(Cust, Nothing)
    End Sub
    
    Public Overloads Sub UpdateCustomerAsync(ByVal Cust As DataDrivenSL.NorthwindData.Customer, ByVal userState As Object)
        If (Me.onBeginUpdateCustomerDelegate Is Nothing) Then
            Me.onBeginUpdateCustomerDelegate = AddressOf Me.OnBeginUpdateCustomer
        End If
        If (Me.onEndUpdateCustomerDelegate Is Nothing) Then
            Me.onEndUpdateCustomerDelegate = AddressOf Me.OnEndUpdateCustomer
        End If
        If (Me.onUpdateCustomerCompletedDelegate Is Nothing) Then
            Me.onUpdateCustomerCompletedDelegate = AddressOf Me.OnUpdateCustomerCompleted
        End If
        ' The Customer is handed over by reference, so changing it before the request is
        ' serialized could change what gets sent.
        MyBase.InvokeAsync(Me.onBeginUpdateCustomerDelegate, New Object() {Cust}, Me.onEndUpdateCustomerDelegate, Me.onUpdateCustomerCompletedDelegate, userState)
    End Sub
    
    Private Function OnBeginOpen(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Opening goes through ICommunicationObject, which ClientBase implements, so the open runs
        ' asynchronously and does not block the caller's thread.
        Return CType(Me,System.ServiceModel.ICommunicationObject).BeginOpen(callback, asyncState)
    End Function
    
    Private Function OnEndOpen(ByVal result As System.IAsyncResult) As Object()
        ' If EndOpen throws, InvokeAsync catches the exception and reports it to OpenCompleted
        ' subscribers as e.Error.
        CType(Me,System.ServiceModel.ICommunicationObject).EndOpen(result)
        ' Returning Nothing is fine because OnOpenCompleted never reads e.Results.
        Return Nothing
    End Function
    
    Private Sub OnOpenCompleted(ByVal state As Object)
        If (Not (Me.OpenCompletedEvent) Is Nothing) Then
            Dim e As System.ServiceModel.ClientBase(Of DataDrivenSL.NorthwindData.NorthwindDataSoap).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of DataDrivenSL.NorthwindData.NorthwindDataSoap).InvokeAsyncCompletedEventArgs)
            ' Only the error, cancellation flag and userState are forwarded, since opening yields
            ' no values.
            RaiseEvent OpenCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(e.Error, e.Cancelled, e.UserState))
        End If
    End Sub
    
    Public Overloads Sub OpenAsync()
        Me.OpenAsync(Nothing)
    End Sub
    
    Public Overloads Sub OpenAsync(ByVal userState As Object)
        If (Me.onBeginOpenDelegate Is Nothing) Then
            Me.onBeginOpenDelegate = AddressOf Me.OnBeginOpen
        End If
        If (Me.onEndOpenDelegate Is Nothing) Then
            Me.onEndOpenDelegate = AddressOf Me.OnEndOpen
        End If
        If (Me.onOpenCompletedDelegate Is Nothing) Then
            Me.onOpenCompletedDelegate = AddressOf Me.OnOpenCompleted
        End If
        ' Calling OpenAsync first is optional for the operations above, because ClientBase opens
        ' the channel itself on the first call; this exists to open ahead of time or to observe
        ' open failures separately.
        MyBase.InvokeAsync(Me.onBeginOpenDelegate, Nothing, Me.onEndOpenDelegate, Me.onOpenCompletedDelegate, userState)
    End Sub
    
    Private Function OnBeginClose(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        ' Closing mirrors opening. After it completes the client cannot be reopened, so a new
        ' instance is needed for further calls.
        Return CType(Me,System.ServiceModel.ICommunicationObject).BeginClose(callback, asyncState)
    End Function
    
    Private Function OnEndClose(ByVal result As System.IAsyncResult) As Object()
        CType(Me,System.ServiceModel.ICommunicationObject).EndClose(result)
        Return Nothing
    End Function
    
    Private Sub OnCloseCompleted(ByVal state As Object)
        If (Not (Me.CloseCompletedEvent) Is Nothing) Then
            Dim e As System.ServiceModel.ClientBase(Of DataDrivenSL.NorthwindData.NorthwindDataSoap).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of DataDrivenSL.NorthwindData.NorthwindDataSoap).InvokeAsyncCompletedEventArgs)
            RaiseEvent CloseCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(e.Error, e.Cancelled, e.UserState))
        End If
    End Sub
    
    Public Overloads Sub CloseAsync()
        Me.CloseAsync(Nothing)
    End Sub
    
    Public Overloads Sub CloseAsync(ByVal userState As Object)
        If (Me.onBeginCloseDelegate Is Nothing) Then
            Me.onBeginCloseDelegate = AddressOf Me.OnBeginClose
        End If
        If (Me.onEndCloseDelegate Is Nothing) Then
            Me.onEndCloseDelegate = AddressOf Me.OnEndClose
        End If
        If (Me.onCloseCompletedDelegate Is Nothing) Then
            Me.onCloseCompletedDelegate = AddressOf Me.OnCloseCompleted
        End If
        ' Calls still in flight when CloseAsync runs are affected by the channel's close, so wait
        ' for their completed events first if their results matter.
        MyBase.InvokeAsync(Me.onBeginCloseDelegate, Nothing, Me.onEndCloseDelegate, Me.onCloseCompletedDelegate, userState)
    End Sub
    
    ''' <summary>
    ''' Supplies the hand-written channel below in place of a runtime-built proxy, so every Channel
    ''' call in this class lands in NorthwindDataSoapClientChannel.
    ''' </summary>
    Protected Overrides Function CreateChannel() As DataDrivenSL.NorthwindData.NorthwindDataSoap
        Return New NorthwindDataSoapClientChannel(Me)
    End Function
    
    ''' <summary>
    ''' Each method turns a typed call into ChannelBase's BeginInvoke or EndInvoke by operation
    ''' name, passing the request as an object array and casting the reply back.
    ''' </summary>
    Private Class NorthwindDataSoapClientChannel
        Inherits System.ServiceModel.ClientBase(Of DataDrivenSL.NorthwindData.NorthwindDataSoap).ChannelBase(Of DataDrivenSL.NorthwindData.NorthwindDataSoap)
        Implements DataDrivenSL.NorthwindData.NorthwindDataSoap
        
        Public Sub New(ByVal client As System.ServiceModel.ClientBase(Of DataDrivenSL.NorthwindData.NorthwindDataSoap))
            MyBase.New(client)
        End Sub
        
        Public Function BeginGetCustomer(ByVal request As DataDrivenSL.NorthwindData.GetCustomerRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements DataDrivenSL.NorthwindData.NorthwindDataSoap.BeginGetCustomer
            ' A one-slot array holds the single request envelope. The operation name string must
            ' match the contract operation, or the message cannot be sent.
            Dim _args(0) As Object
            _args(0) = request
            Return MyBase.BeginInvoke("GetCustomer", _args, callback, asyncState)
        End Function
        
        Public Function EndGetCustomer(ByVal result As System.IAsyncResult) As DataDrivenSL.NorthwindData.GetCustomerResponse Implements DataDrivenSL.NorthwindData.NorthwindDataSoap.EndGetCustomer
            ' An empty array is passed because the operation has no out parameters; the response
            ' envelope arrives only as the return value.
            Dim _args(-1) As Object
            Return CType(MyBase.EndInvoke("GetCustomer", _args, result),DataDrivenSL.NorthwindData.GetCustomerResponse)
        End Function
        
        Public Function BeginGetCustomers(ByVal request As DataDrivenSL.NorthwindData.GetCustomersRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements DataDrivenSL.NorthwindData.NorthwindDataSoap.BeginGetCustomers
            Dim _args(0) As Object
            ' The request travels even with an empty body, because the envelope itself is the
            ' message.
            _args(0) = request
            Return MyBase.BeginInvoke("GetCustomers", _args, callback, asyncState)
        End Function
        
        Public Function EndGetCustomers(ByVal result As System.IAsyncResult) As DataDrivenSL.NorthwindData.GetCustomersResponse Implements DataDrivenSL.NorthwindData.NorthwindDataSoap.EndGetCustomers
            ' The cast fails if the reply cannot be read as a GetCustomersResponse.
            Dim _args(-1) As Object
            Return CType(MyBase.EndInvoke("GetCustomers", _args, result),DataDrivenSL.NorthwindData.GetCustomersResponse)
        End Function
        
        Public Function BeginUpdateCustomer(ByVal request As DataDrivenSL.NorthwindData.UpdateCustomerRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements DataDrivenSL.NorthwindData.NorthwindDataSoap.BeginUpdateCustomer
            Dim _args(0) As Object
            ' The Customer is already inside the envelope here, so only the envelope needs to go
            ' into the array.
            _args(0) = request
            Return MyBase.BeginInvoke("UpdateCustomer", _args, callback, asyncState)
        End Function
        
        Public Function EndUpdateCustomer(ByVal result As System.IAsyncResult) As DataDrivenSL.NorthwindData.UpdateCustomerResponse Implements DataDrivenSL.NorthwindData.NorthwindDataSoap.EndUpdateCustomer
            ' The Boolean result stays inside the response body until the outer EndUpdateCustomer
            ' unwraps it.
            Dim _args(-1) As Object
            Return CType(MyBase.EndInvoke("UpdateCustomer", _args, result),DataDrivenSL.NorthwindData.UpdateCustomerResponse)
        End Function
    End Class
End Class

''' <summary>
''' A client endpoint entry must use this contract's configuration name exactly for the
''' config-based constructors to find it.
''' </summary>
<System.ServiceModel.ServiceContractAttribute(Namespace:="http://publisher.example/DataDrivenSL/", ConfigurationName:="NorthwindData.NorthwindDataSoap"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0")>  _
Public Interface NorthwindDataSoap
    
    ''' <summary>
    ''' AsyncPattern pairs this Begin method with EndGetCustomer by name. Action must match what the
    ''' service expects, while ReplyAction "*" accepts a reply with any action.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://publisher.example/DataDrivenSL/GetCustomer", ReplyAction:="*")>  _
    Function BeginGetCustomer(ByVal request As GetCustomerRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
    
    ''' <summary>
    ''' Has no attribute of its own because the async pattern attaches it to BeginGetCustomer by its
    ''' name.
    ''' </summary>
    Function EndGetCustomer(ByVal result As System.IAsyncResult) As GetCustomerResponse
    
    ''' <summary>
    ''' Same Begin/End pairing as GetCustomer, with a request that has no parameters.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://publisher.example/DataDrivenSL/GetCustomers", ReplyAction:="*")>  _
    Function BeginGetCustomers(ByVal request As GetCustomersRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
    
    Function EndGetCustomers(ByVal result As System.IAsyncResult) As GetCustomersResponse
    
    ''' <summary>
    ''' The reply carries only a Boolean, but it still travels in an UpdateCustomerResponse
    ''' envelope.
    ''' </summary>
    <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://publisher.example/DataDrivenSL/UpdateCustomer", ReplyAction:="*")>  _
    Function BeginUpdateCustomer(ByVal request As UpdateCustomerRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
    
    Function EndUpdateCustomer(ByVal result As System.IAsyncResult) As UpdateCustomerResponse
End Interface
