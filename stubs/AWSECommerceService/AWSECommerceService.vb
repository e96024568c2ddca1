' Stand-in for Amazon's E-Commerce SOAP service (2005-01-19 schema), which can't be reached from here.
' It serves the two operations the program calls, ItemSearch and ItemLookup, as document/literal SOAP 1.1
' on the address given as its argument, from catalogue.xml beside it.
Module AWSECommerceService

    ReadOnly Soap As XNamespace = "http://schemas.xmlsoap.org/soap/envelope/"
    ReadOnly Aws As XNamespace = "http://webservices.amazon.com/AWSECommerceService/2005-01-19"
    Const PageSize As Integer = 10
    Dim Catalogue As XElement

    Sub Main(ByVal args() As String)
        Catalogue = XElement.Load(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "catalogue.xml"))
        Dim listener As New Net.HttpListener
        listener.Prefixes.Add(If(args.Length > 0, args(0), "http://127.0.0.1:8642/"))
        listener.Start()
        Console.WriteLine("AWSECommerceService stand-in listening on " & listener.Prefixes.First())
        Do
            Dim context As Net.HttpListenerContext = listener.GetContext()
            Dim reply As XElement
            Try
                Dim operation As XElement = XDocument.Load(context.Request.InputStream).Root.Element(Soap + "Body").Elements().First()
                reply = Answer(operation)
            Catch ex As Exception
                context.Response.StatusCode = 500
                reply = New XElement(Soap + "Fault", New XElement("faultcode", "soap:Client"), New XElement("faultstring", ex.Message))
            End Try
            Dim body As Byte() = Text.Encoding.UTF8.GetBytes(New XDocument(New XElement(Soap + "Envelope",
                New XAttribute(XNamespace.Xmlns + "soap", Soap), New XElement(Soap + "Body", reply))).ToString())
            context.Response.ContentType = "text/xml; charset=utf-8"
            context.Response.OutputStream.Write(body, 0, body.Length)
            context.Response.Close()
        Loop
    End Sub

    ''' <summary>One Items element for each Request element of the operation.</summary>
    Function Answer(ByVal operation As XElement) As XElement
        ' SubscriptionId is never read, so requests pass with any value or none, whereas the real
        ' service refused requests that lacked a valid one.
        Dim name As String = operation.Name.LocalName
        ' Every other operation comes back here as a SOAP fault, while the real service also
        ' answers the browse-node, list, customer-content, similarity, seller, cart and
        ' transaction operations.
        If name <> "ItemSearch" AndAlso name <> "ItemLookup" Then Throw New NotSupportedException(name & " is not served here.")
        Return New XElement(Aws + (name & "Response"), From request In operation.Elements(Aws + "Request")
                                                        Select If(name = "ItemSearch", Search(request), Lookup(request)))
    End Function

    Function Search(ByVal request As XElement) As XElement
        Dim index As String = Field(request, "SearchIndex")
        Dim found = Catalogue.Elements("Item").Where(Function(item) CStr(item.Attribute("SearchIndex")) = index _
            AndAlso Has(item, "Title", Field(request, "Title")) AndAlso Has(item, "Author", Field(request, "Author")) _
            AndAlso Has(item, "Actor", Field(request, "Actor")) AndAlso Has(item, "Artist", Field(request, "Artist")) _
            AndAlso Field(request, "Keywords").Split(" "c).All(Function(word) Has(item, "*", word)) _
            AndAlso InRange(item, Field(request, "MinimumPrice"), Field(request, "MaximumPrice"))).ToList()
        If found.Count = 0 Then Return Failure("AWS.ECommerceService.NoExactMatches", "We did not find any matches for your request.")
        Dim page As Integer = If(Field(request, "ItemPage") = "", 1, CInt(Field(request, "ItemPage")))
        Return New XElement(Aws + "Items", Valid(),
            New XElement(Aws + "TotalResults", found.Count),
            New XElement(Aws + "TotalPages", (found.Count + PageSize - 1) \ PageSize),
            found.Skip((page - 1) * PageSize).Take(PageSize).Select(AddressOf Answered))
    End Function

    Function Lookup(ByVal request As XElement) As XElement
        Dim items As New List(Of XElement)
        For Each id As XElement In request.Elements(Aws + "ItemId")
            Dim item As XElement = Catalogue.Elements("Item").FirstOrDefault(Function(candidate) CStr(candidate.Element("ASIN")) = id.Value)
            If item Is Nothing Then Return Failure("AWS.InvalidParameterValue", id.Value & " is not a valid value for ItemId. Please change this value and retry your request.")
            items.Add(Answered(item))
        Next
        Return New XElement(Aws + "Items", Valid(), items)
    End Function

    Function Field(ByVal request As XElement, ByVal name As String) As String
        Return If(CStr(request.Element(Aws + name)), "").Trim()
    End Function

    ''' <summary>An empty condition passes; "*" looks in every attribute of the item.</summary>
    Function Has(ByVal item As XElement, ByVal name As String, ByVal text As String) As Boolean
        If text = "" Then Return True
        Dim attributes As XElement = item.Element("ItemAttributes")
        Return If(name = "*", attributes.Descendants(), attributes.Elements(name)).
            Any(Function(value) value.Value.IndexOf(text, StringComparison.OrdinalIgnoreCase) >= 0)
    End Function

    ''' <summary>An item without a list price passes only a search without a price range.</summary>
    Function InRange(ByVal item As XElement, ByVal minimum As String, ByVal maximum As String) As Boolean
        Dim price As XElement = item.Element("ItemAttributes").Element("ListPrice")
        If price Is Nothing Then Return minimum = "" AndAlso maximum = ""
        Dim amount As Integer = CInt(price.Element("Amount"))
        Return (minimum = "" OrElse amount >= CInt(minimum)) AndAlso (maximum = "" OrElse amount <= CInt(maximum))
    End Function

    ''' <summary>The catalogue's item, in the service's namespace and without its SearchIndex.</summary>
    Function Answered(ByVal item As XElement) As XElement
        ' The item comes back whole, whatever ResponseGroup asked for, whereas the real service
        ' shapes each item by the response groups in the request.
        Dim copy As New XElement(item)
        copy.RemoveAttributes()
        For Each element As XElement In copy.DescendantsAndSelf()
            element.Name = Aws + element.Name.LocalName
        Next
        Return copy
    End Function

    Function Valid() As XElement
        Return New XElement(Aws + "Request", New XElement(Aws + "IsValid", "True"))
    End Function

    Function Failure(ByVal code As String, ByVal message As String) As XElement
        Return New XElement(Aws + "Items", New XElement(Aws + "Request", New XElement(Aws + "IsValid", "True"),
            New XElement(Aws + "Errors", New XElement(Aws + "Error", New XElement(Aws + "Code", code), New XElement(Aws + "Message", message)))))
    End Function

End Module
