''' <summary>
''' The event args that NorthwindDataSoapClient raises when an Async call completes. Result
''' throws the call's error, if any, and else gives results(0) as the operation's type.
''' </summary>
Public Class CompletedEventArgs(Of T)
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Holds the operation's return value at index 0, the only element Result reads.
    ''' </summary>
    Private ReadOnly results() As Object
    
    Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As T
        Get
            ' Throws a TargetInvocationException wrapping Error when the call failed, or an
            ' InvalidOperationException when it was cancelled, before results is read.
            MyBase.RaiseExceptionIfNecessary()
            ' A Nothing result gives Nothing for a Customer or collection and False for Boolean.
            Return CType(Me.results(0), T)
        End Get
    End Property
End Class

''' <summary>
''' Each subclass fixes T for one operation and passes its arguments on unchanged.
''' </summary>
Public Class GetCustomerCompletedEventArgs
    Inherits CompletedEventArgs(Of DataDrivenSL.NorthwindData.Customer)
    
    Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(results, exception, cancelled, userState)
    End Sub
End Class

Public Class GetCustomersCompletedEventArgs
    Inherits CompletedEventArgs(Of System.Collections.ObjectModel.ObservableCollection(Of DataDrivenSL.NorthwindData.Customer))
    
    Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(results, exception, cancelled, userState)
    End Sub
End Class

Public Class UpdateCustomerCompletedEventArgs
    Inherits CompletedEventArgs(Of Boolean)
    
    Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(results, exception, cancelled, userState)
    End Sub
End Class
