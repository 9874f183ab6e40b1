' Provides the data context over the Model entities: each public property returns a query over all
' persisted objects of one entity type, built by the base class's GetAll on this context's scope.
' The parameterless constructor prepares the shared Database and then opens a scope of its own for
' this context. The scope-taking constructor lets Clone build a context around an existing scope.
Imports System.Data.Services
Imports Telerik.OpenAccess
Imports Model
Imports System.Linq
Imports System.Linq.Expressions
Imports Telerik.OpenAccess.Exceptions
Imports Telerik.OpenAccess.Helper
Imports Telerik.OpenAccess.Metadata
Imports System.Activator

Namespace Telerik.OpenAccess.Helper
Public Class OADataContext
    Inherits OpenAccessDataContext

	Public Sub New()
        ' Must run before GetNewObjectScope, which would otherwise cache a Database obtained
        ' without the assembly reference configuration.
        Model.ObjectScopeProvider1.AdjustForDynamicLoad()
		Me.Scope = Model.ObjectScopeProvider1.GetNewObjectScope()
	End Sub

	''' <summary>
	''' Takes the scope of the context that Clone copies, so the clone shares it.
	''' </summary>
	Public Sub New(ByVal _scope As IObjectScope)
		MyBase.New(_scope)
	End Sub


    Public ReadOnly Property Customers() As IQueryable(Of Model.Customer)
        Get

            Return GetAll(Of Model.Customer)()
        End Get
    End Property

    Public ReadOnly Property Suppliers() As IQueryable(Of Model.Supplier)
        Get

            Return GetAll(Of Model.Supplier)()
        End Get
    End Property


    Public ReadOnly Property Orders() As IQueryable(Of Model.Order)
        Get

            Return GetAll(Of Model.Order)()
        End Get
    End Property


    Public ReadOnly Property OrderDetails() As IQueryable(Of Model.OrderDetail)
        Get

            Return GetAll(Of Model.OrderDetail)()
        End Get
    End Property


    Public ReadOnly Property Employees1() As IQueryable(Of Model.Employee)
        Get

            Return GetAll(Of Model.Employee)()
        End Get
    End Property

    Public ReadOnly Property Territories() As IQueryable(Of Model.Territory)
        Get

            Return GetAll(Of Model.Territory)()
        End Get
    End Property


End Class
End Namespace
