''' <summary>
''' Starts the host with OADataService on a free port of this machine for the tests of a class.
''' </summary>
Public Class ServiceFixture
    Implements IDisposable

    ''' <summary>
    ''' The service's base address, ending in a slash as HttpListener prefixes must, to which Send
    ''' appends paths such as Orders(20011).
    ''' </summary>
    Public ReadOnly Address As String
    Private ReadOnly host As DataServiceHost.Host

    Public Sub New()
        ' Port 0 lets the system pick a free port; the probe is stopped once the number is read so
        ' that the host can listen on it.
        Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Me.Address = "http://localhost:" & CType(probe.LocalEndpoint, IPEndPoint).Port & "/OADataService.svc/"
        probe.Stop()
        ' xUnit makes one fixture for all tests of ServiceTests and disposes it after the last of
        ' them, so they all share this one host.
        Me.host = New DataServiceHost.Host(GetType(OADataService), New Uri(Me.Address))
        Me.host.Open()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Me.host.Close()
    End Sub
End Class

''' <summary>
''' The back end's requests over HTTP, in OData's Atom format.
''' </summary>
Public Class ServiceTests
    Implements IClassFixture(Of ServiceFixture)

    Private Shared ReadOnly Atom As XNamespace = "http://www.w3.org/2005/Atom"
    ''' <summary>
    ''' D is the namespace of the property elements; M is that of m:properties, m:null, m:type and
    ''' m:error.
    ''' </summary>
    Private Shared ReadOnly D As XNamespace = "http://schemas.microsoft.com/ado/2007/08/dataservices"
    Private Shared ReadOnly M As XNamespace = "http://schemas.microsoft.com/ado/2007/08/dataservices/metadata"
    Private ReadOnly address As String

    Public Sub New(ByVal fixture As ServiceFixture)
        Me.address = fixture.Address
    End Sub

    ''' <summary>
    ''' Gives the status and the parsed body, or Nothing for an empty body such as a 204 answer.
    ''' </summary>
    Private Function Send(ByVal method As String, ByVal path As String, Optional ByVal body As XElement = Nothing) As (Status As HttpStatusCode, Body As XElement)
        Dim request As HttpWebRequest = CType(WebRequest.Create(Me.address & path), HttpWebRequest)
        request.Method = method
        ' Only a request with a body gets the Atom content type and a written request stream; GET
        ' and DELETE send none.
        If body IsNot Nothing Then
            request.ContentType = "application/atom+xml"
            Using writer As New IO.StreamWriter(request.GetRequestStream())
                writer.Write(body.ToString())
            End Using
        End If
        Dim response As HttpWebResponse
        ' HttpWebRequest throws for a 4xx or 5xx status; the filtered catch takes its response, so
        ' such a status is returned like any other, while a failure with no response still throws.
        Try
            response = CType(request.GetResponse(), HttpWebResponse)
        Catch ex As WebException When ex.Response IsNot Nothing
            response = CType(ex.Response, HttpWebResponse)
        End Try
        Using reader As New IO.StreamReader(response.GetResponseStream())
            Dim text As String = reader.ReadToEnd()
            Return (response.StatusCode, If(text = "", Nothing, XElement.Parse(text)))
        End Using
    End Function

    ''' <summary>
    ''' Builds the smallest entry the service reads: the category term names the type, such as
    ''' Model.Order, and each given d: element becomes one property.
    ''' </summary>
    Private Shared Function Entry(ByVal type As String, ByVal ParamArray properties As Object()) As XElement
        Return New XElement(Atom + "entry",
            New XElement(Atom + "category", New XAttribute("term", type)),
            New XElement(Atom + "content", New XAttribute("type", "application/xml"), New XElement(M + "properties", properties)))
    End Function

    Private Function CreateOrder(ByVal id As Integer, ByVal city As String) As XElement
        ' Freight is sent as the text 12.5, which the filter and checks below expect back as a
        ' decimal.
        Dim created = Me.Send("POST", "Orders", Entry("Model.Order", New XElement(D + "OrderID", id), New XElement(D + "ShipCity", city), New XElement(D + "Freight", "12.5")))
        Assert.Equal(HttpStatusCode.Created, created.Status)
        Return created.Body
    End Function

    Private Shared Function Value(ByVal entry As XElement, ByVal name As String) As String
        ' Single throws when the property is missing or repeated, so on a feed this works only
        ' with one entry, as for the order details below.
        Return entry.Descendants(D + name).Single().Value
    End Function

    Private Shared Function Ids(ByVal feed As XElement) As String()
        Return feed.Elements(Atom + "entry").Select(Function(e) e.Element(Atom + "id").Value.Substring(e.Element(Atom + "id").Value.LastIndexOf("/"c) + 1)).ToArray()
    End Function

    <Fact>
    Public Sub ListsASet()
        Me.CreateOrder(20001, "Reims")
        Dim list = Me.Send("GET", "Orders")
        Assert.Equal(HttpStatusCode.OK, list.Status)
        ' A set without a key is answered with a feed, not an entry.
        Assert.Equal("feed", list.Body.Name.LocalName)
        Assert.Contains("Orders(20001)", Ids(list.Body))
    End Sub

    <Fact>
    Public Sub ReadsByKeyAndByFilter()
        Me.CreateOrder(20011, "Lille")
        Me.CreateOrder(20012, "Lille")
        Dim one = Me.Send("GET", "Orders(20011)")
        Assert.Equal("Model.Order", one.Body.Element(Atom + "category").Attribute("term").Value)
        Assert.Equal("Lille", Value(one.Body, "ShipCity"))
        ' An order created without OrderDate is expected to carry it as an empty element marked
        ' m:null.
        Assert.Equal("true", one.Body.Descendants(D + "OrderDate").Single().Attribute(M + "null").Value)
        Assert.Equal(HttpStatusCode.NotFound, Me.Send("GET", "Orders(29999)").Status)
        ' Assert.Equal compares arrays in order, so the feed must list 20011 before 20012.
        Assert.Equal({"Orders(20011)", "Orders(20012)"}, Ids(Me.Send("GET", "Orders?$filter=ShipCity eq 'Lille'").Body))
        ' 12.5M is a decimal literal, matching the Freight that CreateOrder sends.
        Assert.Equal({"Orders(20012)"}, Ids(Me.Send("GET", "Orders?$filter=ShipCity eq 'Lille' and OrderID eq 20012 and Freight eq 12.5M").Body))
        ' No order matches, since 20012's ShipCity is Lille and not null, so the answer is an
        ' empty feed rather than an error.
        Assert.Empty(Ids(Me.Send("GET", "Orders?$filter=ShipCity eq null and OrderID eq 20012").Body))
    End Sub

    <Fact>
    Public Sub CreatesAnOrderThenReadsIt()
        Dim created As XElement = Me.CreateOrder(20021, "Graz")
        ' The entry's id is the service address followed by the key segment.
        Assert.Equal(Me.address & "Orders(20021)", created.Element(Atom + "id").Value)
        Dim read = Me.Send("GET", "Orders(20021)")
        Assert.Equal("Graz", Value(read.Body, "ShipCity"))
        Assert.Equal("12.5", Value(read.Body, "Freight"))
        Assert.Equal("Edm.Decimal", read.Body.Descendants(D + "Freight").Single().Attribute(M + "type").Value)
    End Sub

    <Fact>
    Public Sub UpdatesByMergeAndPut()
        Me.CreateOrder(20031, "Bern")
        ' MERGE changes only ShipName and keeps ShipCity; the PUT below replaces, and a property
        ' sent with m:null reads back as empty text through Value.
        Assert.Equal(HttpStatusCode.NoContent, Me.Send("MERGE", "Orders(20031)", Entry("Model.Order", New XElement(D + "ShipName", "Alpen"))).Status)
        Dim merged = Me.Send("GET", "Orders(20031)").Body
        Assert.Equal({"Bern", "Alpen"}, {Value(merged, "ShipCity"), Value(merged, "ShipName")})
        Assert.Equal(HttpStatusCode.NoContent, Me.Send("PUT", "Orders(20031)", Entry("Model.Order", New XElement(D + "ShipCity", "Genf"), New XElement(D + "ShipName", New XAttribute(M + "null", "true")))).Status)
        Dim replaced = Me.Send("GET", "Orders(20031)").Body
        Assert.Equal({"Genf", ""}, {Value(replaced, "ShipCity"), Value(replaced, "ShipName")})
    End Sub

    <Fact>
    Public Sub DeletesAnOrder()
        Me.CreateOrder(20041, "Wien")
        ' A second DELETE of the same key is expected to be answered 404, not a repeated success.
        Assert.Equal(HttpStatusCode.NoContent, Me.Send("DELETE", "Orders(20041)").Status)
        Assert.Equal(HttpStatusCode.NotFound, Me.Send("GET", "Orders(20041)").Status)
        Assert.Equal(HttpStatusCode.NotFound, Me.Send("DELETE", "Orders(20041)").Status)
    End Sub

    <Fact>
    Public Sub LinksAndUnlinksThroughLinks()
        Me.CreateOrder(20051, "Paris")
        ' The customer key contains a quote, so in the URI literal below it is doubled: 'O''NEI'.
        Assert.Equal(HttpStatusCode.Created, Me.Send("POST", "Customers", Entry("Model.Customer", New XElement(D + "CustomerID", "O'NEI"), New XElement(D + "City", "Cork"))).Status)
        Assert.Equal(HttpStatusCode.Created, Me.Send("POST", "OrderDetails", Entry("Model.OrderDetail", New XElement(D + "OrderID", 20051), New XElement(D + "ProductID", 11), New XElement(D + "Quantity", 3))).Status)
        ' A $links body is one d:uri element; here it holds an absolute address, further down a
        ' relative one with a composite key.
        Dim customer As New XElement(D + "uri", Me.address & "Customers('O''NEI')")
        ' PUT on $links/Customer sets the single reference, while POST on $links/OrderDetails adds
        ' to the collection.
        Assert.Equal(HttpStatusCode.NoContent, Me.Send("PUT", "Orders(20051)/$links/Customer", customer).Status)
        Assert.Equal("Cork", Value(Me.Send("GET", "Orders(20051)/Customer").Body, "City"))

        Dim detail As New XElement(D + "uri", "OrderDetails(OrderID=20051,ProductID=11)")
        Assert.Equal(HttpStatusCode.NoContent, Me.Send("POST", "Orders(20051)/$links/OrderDetails", detail).Status)
        Dim details = Me.Send("GET", "Orders(20051)/OrderDetails").Body
        Assert.Equal({"OrderDetails(OrderID=20051,ProductID=11)"}, Ids(details))
        Assert.Equal("3", Value(details, "Quantity"))

        ' Deleting the link only takes the detail out of the order's collection; the detail itself
        ' can still be read afterwards.
        Assert.Equal(HttpStatusCode.NoContent, Me.Send("DELETE", "Orders(20051)/$links/OrderDetails(OrderID=20051,ProductID=11)").Status)
        Assert.Empty(Ids(Me.Send("GET", "Orders(20051)/OrderDetails").Body))
        Assert.Equal(HttpStatusCode.OK, Me.Send("GET", "OrderDetails(OrderID=20051,ProductID=11)").Status)
    End Sub

    <Fact>
    Public Sub RefusesADuplicateKeyAndStoresNothingOfIt()
        Me.CreateOrder(20061, "Rom")
        ' The duplicate POST is expected to fail with 500 and an m:error body naming the key, and
        ' the stored order must stay the only one, with ShipCity Rom.
        Dim duplicate = Me.Send("POST", "Orders", Entry("Model.Order", New XElement(D + "OrderID", 20061), New XElement(D + "ShipCity", "Pisa")))
        Assert.Equal(HttpStatusCode.InternalServerError, duplicate.Status)
        Assert.Equal(M + "error", duplicate.Body.Name)
        Assert.Contains("20061", duplicate.Body.Element(M + "message").Value)
        Dim stored As XElement = Me.Send("GET", "Orders?$filter=OrderID eq 20061").Body
        Assert.Equal({"Rom"}, stored.Descendants(D + "ShipCity").Select(Function(e) e.Value).ToArray())
    End Sub
End Class
