' Wraps a single OpenAccess object scope and exposes it both for LINQ queries and for data service
' updates through IUpdatable. The scope is set once, by a constructor or the Scope property, and
' from then on every query, add, remove, refresh and commit goes through it. IUpdatable members
' find properties by name through reflection, and SaveChanges and ClearChanges become a commit or
' rollback of the scope's transaction. Dispose releases the scope.
Imports System.Data.Services
Imports System.Data.Services.Common
Imports System.Diagnostics
Imports System.Reflection
Imports System.Runtime.CompilerServices
Imports Telerik.OpenAccess
Imports Telerik.OpenAccess.Exceptions
Imports Telerik.OpenAccess.Query
Imports System.Linq.Expressions
Imports System.Collections.Generic



Namespace Telerik.OpenAccess.Helper
Public Class OpenAccessDataContext
    Implements IDisposable
    Implements System.ICloneable
    Implements System.Data.Services.IUpdatable

    Public Sub New()
    End Sub

    Public Sub New(ByVal _scope As IObjectScope)
        Me.Scope = _scope
    End Sub

    ''' <summary>
    ''' Gets all objects of type <c>T</c> from the current object scope.
    ''' </summary>
    Public Function GetAll(Of T)() As IQueryable(Of T)
        ' Returns a deferred query over the scope's extent of T; nothing is read until the result
        ' is enumerated.
        Return (From c In Scope.Extent(Of T)() Select c)
    End Function

    Public Function GetMatching() As IQueryable(Of Model.OrderDetail)
        ' Filters OrderDetail rows to OrderID 10256; ToList runs the query once here, and the
        ' returned query runs again when the caller enumerates it.
        Dim query = (From c In Scope.Extent(Of Model.OrderDetail)() Where c.OrderID = 10256).Select(Function(c) c)
        Dim results = query.ToList()
        Return query
    End Function

    ''' <summary>
    ''' The accociated ObjectScope.
    ''' </summary>
    Public Property Scope() As IObjectScope
        Get
            ' Reading before a scope is set, or after Dispose cleared it, throws instead of
            ' returning Nothing.
            If scope_Renamed Is Nothing Then
                Throw New Telerik.OpenAccess.Exceptions.InvalidOperationException("ObjectScope is not set!")
            End If
            Return scope_Renamed
        End Get
        Set(ByVal value As IObjectScope)
            ' Only the first assignment is accepted; after Dispose resets the field, a new scope
            ' can be assigned.
            If scope_Renamed IsNot Nothing Then
                Throw New Telerik.OpenAccess.Exceptions.InvalidOperationException("You should not set the scope twice.")
            End If
            scope_Renamed = value
			' Turns on automatic begin for the scope's transaction, which SaveChanges and
			' ClearChanges later commit or roll back.
			scope_Renamed.TransactionProperties.AutomaticBegin = True
        End Set
    End Property

    Private scope_Renamed As IObjectScope

#Region "IUpdateable implementation"

    Public Function CreateResource(ByVal containerName As String, ByVal fullTypeName As String) As Object Implements System.Data.Services.IUpdatable.CreateResource
        ' fullTypeName must resolve through Type.GetType, and the type needs a public
        ' parameterless constructor for CreateInstance below.
        Dim targetType As Type = Type.GetType(fullTypeName)

        Debug.Assert(targetType IsNot Nothing)

        Dim newResource As Object = System.Activator.CreateInstance(targetType)

        ' Registering the new object with the scope makes the next SaveChanges store it.
        Scope.Add(newResource)

        Return newResource
    End Function

    Public Function GetResource(ByVal query As IQueryable, ByVal fullTypeName As String) As Object Implements System.Data.Services.IUpdatable.GetResource
        Dim targetObject As Object = Nothing
        ' Enumerating runs the query, and exactly one result is accepted: with two rows the second
        ' iteration throws, and with none the check after the loop throws NoSuchObjectException.
        For Each o As Object In query
            If (targetObject IsNot Nothing) Then
                Throw New Exception("Expected a single response")
            Else
                targetObject = o
            End If
        Next
        If (targetObject Is Nothing) Then
            Throw New NoSuchObjectException("Object cannot be found.", Nothing)
        End If

        ' The comparison is on the exact runtime type, so an instance of a subclass of the named
        ' type is rejected; a Nothing type name skips the check.
        If fullTypeName IsNot Nothing AndAlso targetObject.[GetType]() IsNot Type.GetType(fullTypeName) Then
            Throw New Exception("Unexpected type for resource")
        End If
        Return targetObject
    End Function

    Public Function ResetResource(ByVal resource As Object) As Object Implements System.Data.Services.IUpdatable.ResetResource
        Debug.Assert(resource IsNot Nothing)

        Scope.Refresh(resource)

        Return resource
    End Function

    Public Sub SetValue(ByVal targetResource As Object, ByVal propertyName As String, ByVal propertyValue As Object) Implements System.Data.Services.IUpdatable.SetValue
        ' The lookup is by name on the object's runtime type; propertyValue must be assignable to
        ' the property or PropertyInfo.SetValue throws.
        Dim pi As PropertyInfo = targetResource.[GetType]().GetProperty(propertyName)
        If (pi Is Nothing) Then
            Throw New Exception("Can't find property")
        End If
        pi.SetValue(targetResource, propertyValue, Nothing)
    End Sub

    Public Function GetValue(ByVal targetResource As Object, ByVal propertyName As String) As Object Implements System.Data.Services.IUpdatable.GetValue
        Dim pi As PropertyInfo = targetResource.[GetType]().GetProperty(propertyName)
        If (pi Is Nothing) Then
            Throw New Exception("Can't find property")
        End If
        Return pi.GetValue(targetResource, Nothing)
    End Function

    Public Sub SetReference(ByVal targetResource As Object, ByVal propertyName As String, ByVal propertyValue As Object) Implements System.Data.Services.IUpdatable.SetReference
        SetValue(targetResource, propertyName, propertyValue)
    End Sub

    Public Sub AddReferenceToCollection(ByVal targetResource As Object, ByVal propertyName As String, ByVal resourceToBeAdded As Object) Implements System.Data.Services.IUpdatable.AddReferenceToCollection
        Dim pi As PropertyInfo = targetResource.[GetType]().GetProperty(propertyName)
        If (pi Is Nothing) Then
            Throw New Exception("Can't find property")
        End If
        ' The property must hold a non-null IList; otherwise the cast or the Add call fails.
        Dim collection As IList = CType(pi.GetValue(targetResource, Nothing), IList)
        collection.Add(resourceToBeAdded)
    End Sub

    Public Sub RemoveReferenceFromCollection(ByVal targetResource As Object, ByVal propertyName As String, ByVal resourceToBeRemoved As Object) Implements System.Data.Services.IUpdatable.RemoveReferenceFromCollection
        Dim pi As PropertyInfo = targetResource.[GetType]().GetProperty(propertyName)
        If (pi Is Nothing) Then
            Throw New Exception("Can't find property")
        End If
        Dim collection As IList = CType(pi.GetValue(targetResource, Nothing), IList)
        collection.Remove(resourceToBeRemoved)
    End Sub

    Public Sub DeleteResource(ByVal targetResource As Object) Implements System.Data.Services.IUpdatable.DeleteResource
        Scope.Remove(targetResource)
    End Sub

    Public Sub SaveChanges() Implements System.Data.Services.IUpdatable.SaveChanges
        Scope.Transaction.Commit()
    End Sub

    Public Function ResolveResource(ByVal resource As Object) As Object Implements System.Data.Services.IUpdatable.ResolveResource
        Scope.Retrieve(resource)
        Return resource
    End Function

    Public Sub ClearChanges() Implements System.Data.Services.IUpdatable.ClearChanges
        Scope.Transaction.Rollback()
    End Sub

#End Region

#Region "IDisposable"
	''' <summary>Clones this object.</summary>
	''' <returns>A clone of this object.</returns>
	Public Overridable Function Clone() As Object Implements System.ICloneable.Clone
		' Picks the runtime type's constructor that takes one IObjectScope, so every subclass
		' needs such a constructor.
		Return Activator.CreateInstance(Me.GetType(), Me.Scope)
	End Function

    ''' <summary>
    ''' Realize IDisposable.Dispose
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' The null check lets Dispose be called more than once; clearing the field makes the Scope
        ' getter throw afterwards.
        If scope_Renamed IsNot Nothing Then
            scope_Renamed.Dispose()
            scope_Renamed = Nothing
        End If
    End Sub
#End Region

End Class
End Namespace
