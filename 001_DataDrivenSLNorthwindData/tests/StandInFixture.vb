''' <summary>Starts the Northwind stand-in on a free loopback port for one test class.</summary>
Public Class StandInFixture
    Public ReadOnly Address As String = FreeAddress()
    
    Public Sub New()
        Call New NorthwindStandIn.StandInServer().Start(Address)
    End Sub
    
    ''' <summary>An address prefix on a loopback port where nothing listens.</summary>
    Public Shared Function FreeAddress() As String
        Dim probe As New System.Net.Sockets.TcpListener(System.Net.IPAddress.Loopback, 0)
        probe.Start()
        Dim port = CType(probe.LocalEndpoint, System.Net.IPEndPoint).Port
        probe.Stop()
        Return "http://127.0.0.1:" & port & "/DataDrivenSL/"
    End Function
End Class
