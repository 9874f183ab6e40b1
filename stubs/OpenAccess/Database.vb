' Stand-in for the Telerik.OpenAccess library: an object database kept in memory for the process,
' and the object scopes that read and change it.
Namespace Telerik.OpenAccess

''' <summary>
''' The objects stored under one connection id, with the field values recorded at the last commit.
''' </summary>
Public Class Database
    Private Shared ReadOnly databases As New Dictionary(Of String, Database)
    Private ReadOnly storedObjects As New List(Of Object)
    Private ReadOnly recorded As New Dictionary(Of Object, RecordedValues)

    ''' <summary>
    ''' The one Database of this connection id for the process.
    ''' </summary>
    Public Shared Function [Get](ByVal connectionId As String) As Database
        SyncLock databases
            Dim db As Database = Nothing
            If Not databases.TryGetValue(connectionId, db) Then
                db = New Database()
                databases(connectionId) = db
            End If
            Return db
        End SyncLock
    End Function

    Public Shared Function [Get](ByVal connectionId As String, ByVal backendConfiguration As Xml.XmlElement, ByVal assemblies As Assembly()) As Database
        Return [Get](connectionId)
    End Function

    Public Function GetObjectScope() As IObjectScope
        Return New ObjectScope(Me)
    End Function

    Friend Function Stored() As Object()
        SyncLock Me
            Return Me.storedObjects.ToArray()
        End SyncLock
    End Function

    ''' <summary>
    ''' Stores the adds and drops the removes, then records every stored object's values. Refuses,
    ''' writing nothing, when two objects of one class would share an identity.
    ''' </summary>
    Friend Sub Write(ByVal adds As List(Of Object), ByVal removes As List(Of Object))
        SyncLock Me
            Dim result As List(Of Object) = Me.storedObjects.Except(removes).Concat(adds).ToList()
            For Each sameClass In result.GroupBy(Function(o) o.GetType())
                Dim seen As New HashSet(Of String)
                For Each o As Object In sameClass
                    Dim identity As String = IdentityOf(o)
                    If identity IsNot Nothing AndAlso Not seen.Add(identity) Then
                        Throw New Exceptions.InvalidOperationException("Two objects of " & sameClass.Key.FullName & " have the identity '" & identity & "'.")
                    End If
                Next
            Next
            Me.storedObjects.Clear()
            Me.storedObjects.AddRange(result)
            Me.recorded.Clear()
            For Each o As Object In result
                Me.recorded(o) = New RecordedValues(o)
            Next
        End SyncLock
    End Sub

    ''' <summary>
    ''' Puts back the values recorded for one stored object; others are left as they are.
    ''' </summary>
    Friend Sub Restore(ByVal o As Object)
        SyncLock Me
            Dim values As RecordedValues = Nothing
            If Me.recorded.TryGetValue(o, values) Then values.PutBack(o)
        End SyncLock
    End Sub

    Friend Sub RestoreAll()
        SyncLock Me
            For Each entry In Me.recorded
                entry.Value.PutBack(entry.Key)
            Next
        End SyncLock
    End Sub

    ''' <summary>
    ''' The field values that make the identity: the field that IdentityField names, or the fields
    ''' named by the public fields of the Identity class. Nothing for a class without one.
    ''' </summary>
    Private Shared Function IdentityOf(ByVal o As Object) As String
        Dim persistent As PersistentAttribute = CType(Attribute.GetCustomAttribute(o.GetType(), GetType(PersistentAttribute)), PersistentAttribute)
        Dim names As IEnumerable(Of String)
        If persistent Is Nothing Then
            Return Nothing
        ElseIf persistent.IdentityField IsNot Nothing Then
            names = {persistent.IdentityField}
        ElseIf persistent.Identity IsNot Nothing Then
            names = persistent.Identity.GetFields().Select(Function(f) f.Name)
        Else
            Return Nothing
        End If
        Dim fields As List(Of FieldInfo) = FieldsOf(o.GetType())
        Return String.Join(vbNullChar, names.Select(Function(n) Convert.ToString(fields.First(Function(f) f.Name = n).GetValue(o), Globalization.CultureInfo.InvariantCulture)))
    End Function

    Private Shared Function FieldsOf(ByVal type As Type) As List(Of FieldInfo)
        Dim result As New List(Of FieldInfo)
        While type IsNot Nothing
            result.AddRange(type.GetFields(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly).Where(Function(f) Not GetType([Delegate]).IsAssignableFrom(f.FieldType)))
            type = type.BaseType
        End While
        Return result
    End Function

    ''' <summary>
    ''' One object's field values; a list is kept by its content and put back into the same list.
    ''' </summary>
    Private Class RecordedValues
        Private ReadOnly values As New Dictionary(Of FieldInfo, Object)
        Private ReadOnly contents As New Dictionary(Of FieldInfo, Object())

        Public Sub New(ByVal o As Object)
            For Each f As FieldInfo In FieldsOf(o.GetType())
                Dim value As Object = f.GetValue(o)
                Me.values(f) = value
                If TypeOf value Is IList AndAlso Not TypeOf value Is Array Then
                    Me.contents(f) = CType(value, IList).Cast(Of Object)().ToArray()
                End If
            Next
        End Sub

        Public Sub PutBack(ByVal o As Object)
            For Each entry In Me.values
                entry.Key.SetValue(o, entry.Value)
            Next
            For Each entry In Me.contents
                Dim list As IList = CType(Me.values(entry.Key), IList)
                list.Clear()
                For Each item As Object In entry.Value
                    list.Add(item)
                Next
            Next
        End Sub
    End Class
End Class

''' <summary>
''' A unit of work on a Database: adds and removes stay pending until the transaction commits.
''' </summary>
Public Interface IObjectScope
    Inherits IDisposable

    Function Extent(Of T)() As IQueryable(Of T)
    Sub Add(ByVal o As Object)
    Sub Remove(ByVal o As Object)
    Sub Refresh(ByVal o As Object)
    Sub Retrieve(ByVal o As Object)
    ReadOnly Property Transaction() As ITransaction
    ReadOnly Property TransactionProperties() As TransactionProperties
End Interface

Public Interface ITransaction
    Sub Commit()
    Sub Rollback()
End Interface

Public Class TransactionProperties
    Public Property AutomaticBegin() As Boolean
End Class

Friend Class ObjectScope
    Implements IObjectScope, ITransaction

    Private ReadOnly database As Database
    Private ReadOnly adds As New List(Of Object)
    Private ReadOnly removes As New List(Of Object)
    Private ReadOnly properties As New TransactionProperties()

    Public Sub New(ByVal database As Database)
        Me.database = database
    End Sub

    ''' <summary>
    ''' The stored objects of T and this scope's pending adds, less its pending removes, read when
    ''' the query is run.
    ''' </summary>
    Public Function Extent(Of T)() As IQueryable(Of T) Implements IObjectScope.Extent
        Return Me.Held().OfType(Of T)().AsQueryable()
    End Function

    Private Iterator Function Held() As IEnumerable(Of Object)
        For Each o As Object In Me.database.Stored().Except(Me.removes.ToArray()).Concat(Me.adds.ToArray())
            Yield o
        Next
    End Function

    Public Sub Add(ByVal o As Object) Implements IObjectScope.Add
        If Not Me.Held().Contains(o) Then Me.adds.Add(o)
    End Sub

    Public Sub Remove(ByVal o As Object) Implements IObjectScope.Remove
        If Me.adds.Remove(o) Then Return
        If Not Me.Held().Contains(o) Then
            Throw New Exceptions.NoSuchObjectException("The object is not held by this scope.", o)
        End If
        Me.removes.Add(o)
    End Sub

    Public Sub Refresh(ByVal o As Object) Implements IObjectScope.Refresh
        Me.database.Restore(o)
    End Sub

    ''' <summary>
    ''' Held in memory, an object has nothing more to load.
    ''' </summary>
    Public Sub Retrieve(ByVal o As Object) Implements IObjectScope.Retrieve
    End Sub

    Public ReadOnly Property Transaction() As ITransaction Implements IObjectScope.Transaction
        Get
            Return Me
        End Get
    End Property

    Public ReadOnly Property TransactionProperties() As TransactionProperties Implements IObjectScope.TransactionProperties
        Get
            Return Me.properties
        End Get
    End Property

    Public Sub Commit() Implements ITransaction.Commit
        Me.database.Write(Me.adds, Me.removes)
        Me.adds.Clear()
        Me.removes.Clear()
    End Sub

    ''' <summary>
    ''' Drops what is pending and puts back every stored object's recorded values.
    ''' </summary>
    Public Sub Rollback() Implements ITransaction.Rollback
        Me.adds.Clear()
        Me.removes.Clear()
        Me.database.RestoreAll()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Me.Rollback()
    End Sub
End Class

End Namespace
