' Stand-in for the WCF Data Services runtime and the web server that hosts it, which cannot be had
' here: serves a DataService(Of T) through HttpListener in OData's Atom format, doing the runtime's
' part with the data source's entity sets and its IUpdatable members.
''' <summary>
''' Serves one data service type at one address, such as http://localhost:8080/OADataService.svc/.
''' </summary>
Public Class Host
    Public Const DefaultPort As Integer = 8080

    Private ReadOnly dataSourceType As Type
    Private ReadOnly address As Uri
    Private ReadOnly configuration As New ServiceConfiguration()
    Private ReadOnly listener As New HttpListener()
    Private ReadOnly format As AtomFormat

    ''' <summary>
    ''' Serves every .svc file beside this program, as the web server serves a site: on the port
    ''' given as the first argument, else on DefaultPort.
    ''' </summary>
    Public Shared Sub Main(ByVal args As String())
        Dim port As Integer = If(args.Length > 0, Integer.Parse(args(0)), DefaultPort)
        Dim folder As String = AppDomain.CurrentDomain.BaseDirectory
        For Each svc As String In Directory.GetFiles(folder, "*.svc")
            Dim name As String = Regex.Match(File.ReadAllText(svc), "Service=""([^""]+)""").Groups(1).Value
            Dim type As Type = Directory.GetFiles(folder, "*.dll").Select(Function(f) Assembly.LoadFrom(f).GetType(name, False)).First(Function(t) t IsNot Nothing)
            Dim host As New Host(type, New Uri("http://localhost:" & port & "/" & Path.GetFileName(svc) & "/"))
            host.Open()
            Console.WriteLine("Serving " & name & " at " & host.address.ToString())
        Next
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

    ''' <summary>
    ''' Calls the service's Shared InitializeService with this host's configuration.
    ''' </summary>
    Public Sub New(ByVal serviceType As Type, ByVal address As Uri)
        Me.address = address
        Dim baseType As Type = serviceType
        While Not (baseType.IsGenericType AndAlso baseType.GetGenericTypeDefinition() Is GetType(DataService(Of )))
            baseType = baseType.BaseType
        End While
        Me.dataSourceType = baseType.GetGenericArguments()(0)
        Me.format = New AtomFormat(address, AddressOf Me.EditLink)
        Dim initialize As MethodInfo = serviceType.GetMethod("InitializeService", BindingFlags.Public Or BindingFlags.Static)
        If initialize IsNot Nothing Then initialize.Invoke(Nothing, New Object() {Me.configuration})
        Me.listener.Prefixes.Add(address.ToString())
    End Sub

    Public Sub Open()
        Me.listener.Start()
        Me.listener.BeginGetContext(AddressOf Me.Serve, Nothing)
    End Sub

    Public Sub Close()
        Me.listener.Close()
    End Sub

    ''' <summary>
    ''' Answers one request at a time: the next is awaited once this one is answered, and none
    ''' after Close.
    ''' </summary>
    Private Sub Serve(ByVal result As IAsyncResult)
        Try
            Me.Handle(Me.listener.EndGetContext(result))
        Catch ex As Exception
            ' Close ends the wait for a request; a request that the listener has answered itself,
            ' such as one refused for a missing length, cannot be answered again.
        End Try
        If Me.listener.IsListening Then Me.listener.BeginGetContext(AddressOf Me.Serve, Nothing)
    End Sub

    ''' <summary>
    ''' Creates the data source for the request as the runtime does, with its parameterless
    ''' constructor, and disposes it at the end.
    ''' </summary>
    Private Sub Handle(ByVal http As HttpListenerContext)
        Dim source As Object = Nothing
        Try
            Dim method As String = If(http.Request.Headers("X-HTTP-Method"), http.Request.HttpMethod)
            Dim path As String = http.Request.Url.AbsolutePath
            If Not path.StartsWith(Me.address.AbsolutePath) Then Throw New RequestError(404, "Resource not found.")
            Dim segments As String() = path.Substring(Me.address.AbsolutePath.Length).Split("/"c).Select(AddressOf Uri.UnescapeDataString).ToArray()
            ' A CreateDataSource that the service overrides is not called in this stub, unlike the
            ' runtime, which gets the data source from it.
            source = Activator.CreateInstance(Me.dataSourceType)
            Me.Process(http, method, segments, source)
        Catch ex As RequestError
            Respond(http.Response, ex.Status, AtomFormat.Error(ex.Message))
        Catch ex As Exception
            ' Every exception's own message goes into the body here, whereas the runtime, unless
            ' verbose errors are turned on, answers an exception that is not a
            ' DataServiceException with a general message.
            Respond(http.Response, 500, AtomFormat.Error(ex.Message))
        Finally
            If TypeOf source Is IDisposable Then CType(source, IDisposable).Dispose()
            http.Response.Close()
        End Try
    End Sub

    Private Sub Process(ByVal http As HttpListenerContext, ByVal method As String, ByVal segments As String(), ByVal source As Object)
        Dim updatable As IUpdatable = CType(source, IUpdatable)
        Dim setName As String = Nothing
        Dim key As String = Nothing
        Split(segments(0), setName, key)
        ' The service root, $metadata and $batch are taken as set names in this stub and answered
        ' 404, whereas the runtime answers them with the service document, the metadata and
        ' batched requests.
        Dim query As IQueryable = Me.SetQuery(source, setName)
        Me.Authorize(setName, method, key)

        If method = "POST" AndAlso segments.Length = 1 AndAlso key Is Nothing Then
            Dim entry As XElement = ReadBody(http.Request).Root
            Dim term As XAttribute = entry.Elements(AtomFormat.Atom + "category").Attributes("term").FirstOrDefault()
            Dim resource As Object = Nothing
            Change(updatable, Sub()
                                  resource = updatable.CreateResource(setName, If(term Is Nothing, query.ElementType.FullName, term.Value))
                                  SetProperties(updatable, resource, entry)
                              End Sub)
            resource = updatable.ResolveResource(resource)
            http.Response.AddHeader("Location", Me.address.ToString() & Me.EditLink(resource))
            Respond(http.Response, 201, Me.format.Entry(resource))
            Return
        End If
        If key Is Nothing Then
            If method <> "GET" OrElse segments.Length > 1 Then Throw New RequestError(400, "A key is needed for this request.")
            ' Only $filter is applied in this stub; $orderby, $top, $skip and $expand are ignored,
            ' whereas the runtime applies them.
            Dim filter As String = http.Request.QueryString("$filter")
            If filter IsNot Nothing Then query = Where(query, ParseFilter(filter))
            Respond(http.Response, 200, Me.format.Feed(setName, query))
            Return
        End If

        query = Where(query, KeyValues(query.ElementType, key))
        Dim target As Object = query.Cast(Of Object)().FirstOrDefault()
        If target Is Nothing Then Throw New RequestError(404, "Resource not found for the segment '" & segments(0) & "'.")
        If segments.Length = 1 Then
            Select Case method
                Case "GET"
                    Respond(http.Response, 200, Me.format.Entry(target))
                Case "MERGE", "PUT"
                    Dim entry As XElement = ReadBody(http.Request).Root
                    Change(updatable, Sub()
                                          target = updatable.GetResource(query, Nothing)
                                          If method = "PUT" Then target = updatable.ResetResource(target)
                                          SetProperties(updatable, target, entry)
                                      End Sub)
                    Respond(http.Response, 204, Nothing)
                Case "DELETE"
                    Change(updatable, Sub() updatable.DeleteResource(updatable.GetResource(query, Nothing)))
                    Respond(http.Response, 204, Nothing)
                Case Else
                    Throw New RequestError(405, "Method " & method & " is not allowed here.")
            End Select
            Return
        End If

        If segments(1) = "$links" AndAlso segments.Length = 3 Then
            Dim navigation As String = Nothing
            Dim linkedKey As String = Nothing
            Split(segments(2), navigation, linkedKey)
            Dim navigationProperty As PropertyInfo = NavigationPropertyOf(target, navigation)
            Dim linked As Object
            If method = "DELETE" Then
                linked = Me.Resolve(source, Me.SetOf(navigationProperty.PropertyType.GetGenericArguments()(0)).Name, linkedKey)
            Else
                Dim uri As String = ReadBody(http.Request).Root.Value
                If uri.StartsWith(Me.address.ToString()) Then uri = uri.Substring(Me.address.ToString().Length)
                Dim linkedSet As String = Nothing
                Split(Global.System.Uri.UnescapeDataString(uri), linkedSet, linkedKey)
                linked = Me.Resolve(source, linkedSet, linkedKey)
            End If
            Select Case method
                Case "PUT", "MERGE"
                    Change(updatable, Sub() updatable.SetReference(updatable.GetResource(query, Nothing), navigation, linked))
                Case "POST"
                    Change(updatable, Sub() updatable.AddReferenceToCollection(updatable.GetResource(query, Nothing), navigation, linked))
                Case "DELETE"
                    Change(updatable, Sub() updatable.RemoveReferenceFromCollection(updatable.GetResource(query, Nothing), navigation, linked))
                Case Else
                    Throw New RequestError(405, "Method " & method & " is not allowed here.")
            End Select
            Respond(http.Response, 204, Nothing)
            Return
        End If

        If method <> "GET" OrElse segments.Length > 2 Then Throw New RequestError(400, "The request is not supported.")
        Dim value As Object = NavigationPropertyOf(target, segments(1)).GetValue(target, Nothing)
        If value Is Nothing Then Throw New RequestError(404, "Resource not found for the segment '" & segments(1) & "'.")
        If TypeOf value Is IEnumerable Then
            Respond(http.Response, 200, Me.format.Feed(segments(1), CType(value, IEnumerable)))
        Else
            Respond(http.Response, 200, Me.format.Entry(value))
        End If
    End Sub

    ''' <summary>
    ''' Refuses a request on a set that the rules set in InitializeService do not open to it.
    ''' </summary>
    Private Sub Authorize(ByVal setName As String, ByVal method As String, ByVal key As String)
        Dim needed As EntitySetRights
        Select Case method
            Case "GET" : needed = If(key Is Nothing, EntitySetRights.ReadMultiple, EntitySetRights.ReadSingle)
            Case "POST" : needed = If(key Is Nothing, EntitySetRights.WriteAppend, EntitySetRights.WriteMerge)
            Case "MERGE" : needed = EntitySetRights.WriteMerge
            Case "PUT" : needed = EntitySetRights.WriteReplace
            Case "DELETE" : needed = EntitySetRights.WriteDelete
            Case Else : Throw New RequestError(405, "Method " & method & " is not allowed.")
        End Select
        If (Me.configuration.RightsFor(setName) And needed) <> needed Then Throw New RequestError(403, "Forbidden.")
    End Sub

    ''' <summary>
    ''' Runs the changes and SaveChanges; when the data source throws, ClearChanges is called and
    ''' the error answered.
    ''' </summary>
    Private Shared Sub Change(ByVal updatable As IUpdatable, ByVal changes As Action)
        Try
            changes()
            updatable.SaveChanges()
        Catch ex As Exception
            updatable.ClearChanges()
            Dim cause As Exception = If(TypeOf ex Is TargetInvocationException, ex.InnerException, ex)
            Throw New RequestError(If(TypeOf cause Is FormatException OrElse TypeOf cause Is OverflowException, 400, 500), cause.Message)
        End Try
    End Sub

    Private Shared Sub SetProperties(ByVal updatable As IUpdatable, ByVal resource As Object, ByVal entry As XElement)
        For Each p As KeyValuePair(Of String, String) In AtomFormat.Properties(entry)
            Dim target As PropertyInfo = resource.GetType().GetProperty(p.Key)
            updatable.SetValue(resource, p.Key, If(target Is Nothing, p.Value, AtomFormat.FromText(p.Value, target.PropertyType)))
        Next
    End Sub

    Private Shared Function ReadBody(ByVal request As HttpListenerRequest) As XDocument
        Try
            Return XDocument.Load(request.InputStream)
        Catch ex As XmlException
            Throw New RequestError(400, "The request body could not be read: " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' The query of an entity set of the data source; an unknown set is not found.
    ''' </summary>
    Private Function SetQuery(ByVal source As Object, ByVal setName As String) As IQueryable
        Dim setProperty As PropertyInfo = Me.dataSourceType.GetProperty(setName)
        If setProperty Is Nothing OrElse Not IsEntitySet(setProperty) Then Throw New RequestError(404, "Resource not found for the segment '" & setName & "'.")
        Return CType(setProperty.GetValue(source, Nothing), IQueryable)
    End Function

    ''' <summary>
    ''' The entity of a set with a key, such as Customers and 'ALFKI', through GetResource.
    ''' </summary>
    Private Function Resolve(ByVal source As Object, ByVal setName As String, ByVal key As String) As Object
        If key Is Nothing Then Throw New RequestError(404, "A key is needed for '" & setName & "'.")
        Dim query As IQueryable = Me.SetQuery(source, setName)
        query = Where(query, KeyValues(query.ElementType, key))
        If Not query.Cast(Of Object)().Any() Then Throw New RequestError(404, "Resource not found for '" & setName & "(" & key & ")'.")
        Return CType(source, IUpdatable).GetResource(query, Nothing)
    End Function

    Private Shared Function IsEntitySet(ByVal p As PropertyInfo) As Boolean
        Return p.PropertyType.IsGenericType AndAlso p.PropertyType.GetGenericTypeDefinition() Is GetType(IQueryable(Of ))
    End Function

    ''' <summary>
    ''' The entity set whose element type the entity's type is.
    ''' </summary>
    Private Function SetOf(ByVal type As Type) As PropertyInfo
        Return Me.dataSourceType.GetProperties().First(Function(p) IsEntitySet(p) AndAlso p.PropertyType.GetGenericArguments()(0).IsAssignableFrom(type))
    End Function

    Private Function EditLink(ByVal entity As Object) As String
        Dim keys As PropertyInfo() = KeyProperties(entity.GetType())
        If keys.Length = 1 Then Return Me.SetOf(entity.GetType()).Name & "(" & AtomFormat.ToLiteral(keys(0).GetValue(entity, Nothing)) & ")"
        Return Me.SetOf(entity.GetType()).Name & "(" & String.Join(",", keys.Select(Function(k) k.Name & "=" & AtomFormat.ToLiteral(k.GetValue(entity, Nothing)))) & ")"
    End Function

    ''' <summary>
    ''' The properties named by DataServiceKeyAttribute, else the property named ID or TypeNameID.
    ''' </summary>
    Private Shared Function KeyProperties(ByVal type As Type) As PropertyInfo()
        Dim attribute As Common.DataServiceKeyAttribute = CType(System.Attribute.GetCustomAttribute(type, GetType(Common.DataServiceKeyAttribute)), Common.DataServiceKeyAttribute)
        If attribute IsNot Nothing Then Return attribute.KeyNames.Select(Function(n) type.GetProperty(n)).ToArray()
        Return {If(type.GetProperty("ID"), type.GetProperty(type.Name & "ID"))}
    End Function

    Private Shared Function NavigationPropertyOf(ByVal entity As Object, ByVal name As String) As PropertyInfo
        Dim p As PropertyInfo = entity.GetType().GetProperty(name)
        If p Is Nothing OrElse AtomFormat.IsPrimitive(p.PropertyType) Then Throw New RequestError(404, "Resource not found for the segment '" & name & "'.")
        Return p
    End Function

    ''' <summary>
    ''' Splits a segment such as Orders(10248) into the name and the key text.
    ''' </summary>
    Private Shared Sub Split(ByVal segment As String, ByRef name As String, ByRef key As String)
        Dim parts As Match = Regex.Match(segment, "^([^(]*)(?:\((.*)\))?$")
        name = parts.Groups(1).Value
        key = If(parts.Groups(2).Success, parts.Groups(2).Value, Nothing)
    End Sub

    ''' <summary>
    ''' The key's values by property: 10248, 'ALFKI', or OrderID=10248,ProductID=11.
    ''' </summary>
    Private Shared Function KeyValues(ByVal type As Type, ByVal key As String) As List(Of KeyValuePair(Of String, String))
        Dim result As New List(Of KeyValuePair(Of String, String))
        For Each part As Match In Regex.Matches(key, "(?:(\w+)=)?('(?:[^']|'')*'|[^,]+)")
            result.Add(New KeyValuePair(Of String, String)(If(part.Groups(1).Success, part.Groups(1).Value, KeyProperties(type)(0).Name), part.Groups(2).Value))
        Next
        Return result
    End Function

    ''' <summary>
    ''' Reads Prop eq literal conditions joined by and.
    ''' </summary>
    Private Shared Function ParseFilter(ByVal filter As String) As List(Of KeyValuePair(Of String, String))
        Const condition As String = "(\w+)\s+eq\s+('(?:[^']|'')*'|[^\s']+)"
        If Not Regex.IsMatch(filter, "^\s*" & condition & "(\s+and\s+" & condition & ")*\s*$") Then Throw New RequestError(400, "Only Prop eq value conditions joined by and can be read: " & filter)
        Return Regex.Matches(filter, condition).Cast(Of Match)().Select(Function(m) New KeyValuePair(Of String, String)(m.Groups(1).Value, m.Groups(2).Value)).ToList()
    End Function

    Private Shared Function Where(ByVal query As IQueryable, ByVal conditions As List(Of KeyValuePair(Of String, String))) As IQueryable
        Dim x As ParameterExpression = Expression.Parameter(query.ElementType, "x")
        Dim body As Expression = Expression.Constant(True)
        For Each c As KeyValuePair(Of String, String) In conditions
            Dim p As PropertyInfo = query.ElementType.GetProperty(c.Key)
            If p Is Nothing Then Throw New RequestError(400, "No property '" & c.Key & "' on " & query.ElementType.FullName & ".")
            Dim value As Object
            Try
                value = AtomFormat.FromLiteral(c.Value, p.PropertyType)
            Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is OverflowException OrElse TypeOf ex Is InvalidCastException
                Throw New RequestError(400, "Bad literal " & c.Value & " for " & c.Key & ".")
            End Try
            body = Expression.AndAlso(body, Expression.Equal(Expression.Property(x, p), Expression.Constant(value, p.PropertyType)))
        Next
        Return query.Provider.CreateQuery(Expression.Call(GetType(Queryable), "Where", {query.ElementType}, query.Expression, Expression.Quote(Expression.Lambda(body, x))))
    End Function

    Private Shared Sub Respond(ByVal response As HttpListenerResponse, ByVal status As Integer, ByVal body As XElement)
        response.StatusCode = status
        response.AddHeader("DataServiceVersion", "1.0;")
        If body Is Nothing Then Return
        response.ContentType = If(body.Name.Namespace = AtomFormat.M, "application/xml", "application/atom+xml") & ";charset=utf-8"
        Dim bytes As Byte() = Text.Encoding.UTF8.GetBytes("<?xml version=""1.0"" encoding=""utf-8"" standalone=""yes""?>" & body.ToString(SaveOptions.DisableFormatting))
        response.ContentLength64 = bytes.Length
        response.OutputStream.Write(bytes, 0, bytes.Length)
    End Sub

    ''' <summary>
    ''' A request answered with an HTTP error status and an OData error body.
    ''' </summary>
    Private Class RequestError
        Inherits Exception

        Public ReadOnly Status As Integer

        Public Sub New(ByVal status As Integer, ByVal message As String)
            MyBase.New(message)
            Me.Status = status
        End Sub
    End Class
End Class
