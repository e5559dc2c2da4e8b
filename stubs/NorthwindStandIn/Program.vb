''' <summary>
''' Starts the Northwind stand-in (see StandInServer) at the address prefix given as the first
''' argument, or at http://127.0.0.1:8731/DataDrivenSL/, and serves until stopped.
''' </summary>
Module Program
    Sub Main(ByVal args() As String)
        Dim prefix = If(args.Length > 0, args(0), "http://127.0.0.1:8731/DataDrivenSL/")
        Call New StandInServer().Start(prefix)
        Console.WriteLine("Northwind stand-in: {0}NorthwindData.asmx and {0}CustomerServices.svc", prefix)
        Thread.Sleep(Timeout.Infinite)
    End Sub
End Module
