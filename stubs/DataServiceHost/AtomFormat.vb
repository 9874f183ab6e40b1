' Stand-in for the WCF Data Services runtime: entities written and read in OData's Atom format.
''' <summary>
''' Writes entities as Atom entries and feeds, and converts property values and URI literals for
''' the types the model uses.
''' </summary>
Public Class AtomFormat
    Public Shared ReadOnly Atom As XNamespace = "http://www.w3.org/2005/Atom"
    Public Shared ReadOnly D As XNamespace = "http://schemas.microsoft.com/ado/2007/08/dataservices"
    Public Shared ReadOnly M As XNamespace = "http://schemas.microsoft.com/ado/2007/08/dataservices/metadata"
    Private Const Scheme As String = "http://schemas.microsoft.com/ado/2007/08/dataservices/scheme"

    ''' <summary>
    ''' Only these types are written here: a property of another type, such as Int64, Double, Byte
    ''' or Guid, is left out of every entry, whereas the runtime writes those as Edm.Int64,
    ''' Edm.Double, Edm.Byte and Edm.Guid.
    ''' </summary>
    Private Shared ReadOnly EdmTypes As New Dictionary(Of Type, String) From {
        {GetType(String), Nothing}, {GetType(Short), "Edm.Int16"}, {GetType(Integer), "Edm.Int32"},
        {GetType(Single), "Edm.Single"}, {GetType(Decimal), "Edm.Decimal"}, {GetType(Boolean), "Edm.Boolean"},
        {GetType(DateTime), "Edm.DateTime"}, {GetType(Byte()), "Edm.Binary"}}

    Private ReadOnly address As Uri
    Private ReadOnly editLink As Func(Of Object, String)

    ''' <param name="editLink">Gives an entity's address relative to the service, such as Orders(10248).</param>
    Public Sub New(ByVal address As Uri, ByVal editLink As Func(Of Object, String))
        Me.address = address
        Me.editLink = editLink
    End Sub

    Public Shared Function IsPrimitive(ByVal type As Type) As Boolean
        Return EdmTypes.ContainsKey(If(Nullable.GetUnderlyingType(type), type))
    End Function

    Public Function Feed(ByVal title As String, ByVal entities As IEnumerable) As XElement
        Return Me.Root(New XElement(Atom + "feed",
            New XElement(Atom + "title", title),
            New XElement(Atom + "id", Me.address.ToString() & title),
            New XElement(Atom + "updated", XmlConvert.ToString(DateTime.UtcNow, XmlDateTimeSerializationMode.Utc)),
            New XElement(Atom + "link", New XAttribute("rel", "self"), New XAttribute("title", title), New XAttribute("href", title)),
            entities.Cast(Of Object)().Select(AddressOf Me.EntryOf)))
    End Function

    Public Function Entry(ByVal entity As Object) As XElement
        Return Me.Root(Me.EntryOf(entity))
    End Function

    Private Function EntryOf(ByVal entity As Object) As XElement
        Dim type As Type = entity.GetType()
        Dim link As String = Me.editLink(entity)
        Return New XElement(Atom + "entry",
            New XElement(Atom + "id", Me.address.ToString() & link),
            New XElement(Atom + "title"),
            New XElement(Atom + "updated", XmlConvert.ToString(DateTime.UtcNow, XmlDateTimeSerializationMode.Utc)),
            New XElement(Atom + "author", New XElement(Atom + "name")),
            New XElement(Atom + "link", New XAttribute("rel", "edit"), New XAttribute("title", type.Name), New XAttribute("href", link)),
            New XElement(Atom + "category", New XAttribute("term", type.FullName), New XAttribute("scheme", Scheme)),
            New XElement(Atom + "content", New XAttribute("type", "application/xml"),
                New XElement(M + "properties", type.GetProperties().Where(Function(p) IsPrimitive(p.PropertyType)).Select(Function(p) Value(p, p.GetValue(entity, Nothing))))))
    End Function

    Private Function Root(ByVal element As XElement) As XElement
        element.Add(New XAttribute(XNamespace.Xml + "base", Me.address.ToString()), New XAttribute("xmlns", Atom.NamespaceName),
                    New XAttribute(XNamespace.Xmlns + "d", D.NamespaceName), New XAttribute(XNamespace.Xmlns + "m", M.NamespaceName))
        Return element
    End Function

    Private Shared Function Value(ByVal p As PropertyInfo, ByVal v As Object) As XElement
        Dim edmType As String = EdmTypes(If(Nullable.GetUnderlyingType(p.PropertyType), p.PropertyType))
        Return New XElement(D + p.Name,
            If(edmType Is Nothing, Nothing, New XAttribute(M + "type", edmType)),
            If(v Is Nothing, New XAttribute(M + "null", "true"), CObj(ToText(v))))
    End Function

    Public Shared Function [Error](ByVal message As String) As XElement
        Return New XElement(M + "error", New XAttribute(XNamespace.Xmlns + "m", M.NamespaceName),
            New XElement(M + "code"),
            New XElement(M + "message", New XAttribute(XNamespace.Xml + "lang", "en-US"), message))
    End Function

    ''' <summary>
    ''' The properties of an Atom entry: each name with its text, or Nothing where m:null is set.
    ''' </summary>
    Public Shared Function Properties(ByVal entry As XElement) As IEnumerable(Of KeyValuePair(Of String, String))
        Return entry.Descendants(M + "properties").Elements().Select(Function(e) New KeyValuePair(Of String, String)(e.Name.LocalName, If(CStr(e.Attribute(M + "null")) = "true", Nothing, e.Value)))
    End Function

    Public Shared Function ToText(ByVal v As Object) As String
        If TypeOf v Is Byte() Then Return Convert.ToBase64String(CType(v, Byte()))
        If TypeOf v Is DateTime Then Return XmlConvert.ToString(CDate(v), XmlDateTimeSerializationMode.RoundtripKind)
        If TypeOf v Is Boolean Then Return XmlConvert.ToString(CBool(v))
        Return Convert.ToString(v, CultureInfo.InvariantCulture)
    End Function

    Public Shared Function FromText(ByVal text As String, ByVal type As Type) As Object
        If text Is Nothing Then Return Nothing
        type = If(Nullable.GetUnderlyingType(type), type)
        If type Is GetType(Byte()) Then Return Convert.FromBase64String(text)
        If type Is GetType(DateTime) Then Return XmlConvert.ToDateTime(text, XmlDateTimeSerializationMode.RoundtripKind)
        If type Is GetType(Boolean) Then Return XmlConvert.ToBoolean(text)
        Return Convert.ChangeType(text, type, CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' A URI literal: 'text' (with '' for a quote), null, true, false, or a number with an optional
    ''' type suffix such as 1.5M.
    ''' </summary>
    Public Shared Function FromLiteral(ByVal literal As String, ByVal type As Type) As Object
        ' A typed literal such as datetime'1996-07-04T00:00:00' is not read in this stub and fails
        ' as a bad literal, whereas the runtime accepts it.
        If literal = "null" Then Return Nothing
        If literal.StartsWith("'") AndAlso literal.EndsWith("'") AndAlso literal.Length > 1 Then
            Return FromText(literal.Substring(1, literal.Length - 2).Replace("''", "'"), type)
        End If
        Return FromText(literal.TrimEnd("M"c, "m"c, "L"c, "l"c, "F"c, "f"c, "D"c, "d"c), type)
    End Function

    Public Shared Function ToLiteral(ByVal v As Object) As String
        If TypeOf v Is String Then Return "'" & CStr(v).Replace("'", "''") & "'"
        Return ToText(v)
    End Function
End Class
