''' <summary>
''' Stand-in for the Northwind customer back end, which can't be had here; not the real service.
''' One HttpListener serves NorthwindData.asmx (SOAP 1.1 GetCustomer, GetCustomers and
''' UpdateCustomer, answered in the namespace of the request's body element) and
''' CustomerServices.svc (ICustomerServices' operations at http://tempuri.org/) over one
''' in-memory store seeded from Customers.xml.
''' </summary>
Public Class StandInServer
    Private Shared ReadOnly Soap As XNamespace = "http://schemas.xmlsoap.org/soap/envelope/"
    Private Shared ReadOnly Instance As XNamespace = "http://www.w3.org/2001/XMLSchema-instance"
    Private Shared ReadOnly DataContracts As String = "http://schemas.datacontract.org/2004/07/DataDrivenSL."
    ' The members of Customer and NWCustomer, in the order the serializer reads them.
    Private Shared ReadOnly Columns() As String = {"Address", "City", "CompanyName", "ContactName", "ContactTitle", "Country", "CustomerID", "Fax", "Phone", "PostalCode", "Region"}
    
    Private ReadOnly customers As New List(Of Dictionary(Of String, String))
    Private ReadOnly listener As New HttpListener()
    
    Public Sub New()
        Dim seed = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Customers.xml")
        customers.AddRange(XDocument.Load(seed).Root.Elements().Select(AddressOf ReadCustomer))
    End Sub
    
    ''' <summary>Listens at prefix and answers each request in turn on a background thread.</summary>
    Public Sub Start(ByVal prefix As String)
        listener.Prefixes.Add(prefix)
        listener.Start()
        Call New Thread(AddressOf Serve) With {.IsBackground = True}.Start()
    End Sub
    
    Private Sub Serve()
        Do
            Dim context = listener.GetContext()
            Dim reply As XElement
            Try
                Dim operation = XDocument.Load(context.Request.InputStream).Root.Element(Soap + "Body").Elements().First()
                reply = Answer(context.Request.Url.AbsolutePath.EndsWith("/CustomerServices.svc"), operation)
            Catch ex As Exception
                context.Response.StatusCode = 500
                reply = New XElement(Soap + "Fault", New XElement("faultcode", "s:Client"), New XElement("faultstring", ex.Message))
            End Try
            Console.WriteLine("{0} -> {1}", context.Request.Url.AbsolutePath, reply.Name.LocalName)
            Dim envelope As New XElement(Soap + "Envelope", New XAttribute(XNamespace.Xmlns + "s", Soap), New XAttribute(XNamespace.Xmlns + "i", Instance), New XElement(Soap + "Body", reply))
            Dim bytes = System.Text.Encoding.UTF8.GetBytes(envelope.ToString(SaveOptions.DisableFormatting))
            context.Response.ContentType = "text/xml; charset=utf-8"
            context.Response.OutputStream.Write(bytes, 0, bytes.Length)
            context.Response.Close()
        Loop
    End Sub
    
    ''' <summary>
    ''' NorthwindData.asmx sends its results as data-contract members; CustomerServices.svc
    ''' wraps them in elements of its own namespace.
    ''' </summary>
    Private Function Answer(ByVal wcf As Boolean, ByVal operation As XElement) As XElement
        Dim name = operation.Name.LocalName
        Dim members As XNamespace = DataContracts & If(wcf, "NorthwindDataWCF", "NorthwindData")
        Dim result As Object
        Select Case name
            Case "GetCustomer"
                Dim id = Member(operation, "CustomerId")?.Value
                result = Content(If(wcf, customers.FirstOrDefault(), customers.Find(Function(c) c("CustomerID") = id)), members)
            Case "GetCustomers"
                result = customers.Select(Function(c) New XElement(members + If(wcf, "NWCustomer", "Customer"), Content(c, members)))
            Case "UpdateCustomer", "Update"
                Dim changed = ReadCustomer(Member(operation, "Cust"))
                Dim index = customers.FindIndex(Function(c) c("CustomerID") = changed("CustomerID"))
                If index >= 0 Then customers(index) = changed
                result = index >= 0
            Case Else
                Throw New NotSupportedException("No operation " & name)
        End Select
        Return New XElement(operation.Name.Namespace + (name & "Response"), New XElement(If(wcf, operation.Name.Namespace, members) + (name & "Result"), result))
    End Function
    
    Private Shared Function Member(ByVal parent As XElement, ByVal name As String) As XElement
        Return parent.Elements().FirstOrDefault(Function(e) e.Name.LocalName = name AndAlso e.Attribute(Instance + "nil") Is Nothing)
    End Function
    
    Private Shared Function ReadCustomer(ByVal row As XElement) As Dictionary(Of String, String)
        Return Columns.ToDictionary(Function(c) c, Function(c) Member(row, c)?.Value)
    End Function
    
    ''' <summary>The members of a customer, nil where a column is NULL; nil for no customer.</summary>
    Private Shared Function Content(ByVal customer As Dictionary(Of String, String), ByVal members As XNamespace) As Object
        If customer Is Nothing Then Return New XAttribute(Instance + "nil", True)
        Return Columns.Select(Function(c) New XElement(members + c, If(CObj(customer(c)), New XAttribute(Instance + "nil", True))))
    End Function
End Class
