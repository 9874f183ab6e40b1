Imports Model
Imports Telerik.OpenAccess.Helper

''' <summary>
''' The data source as a data service uses it: a new OADataContext for each request, disposed after.
''' </summary>
Public Class DataContextTests

    ''' <summary>
    ''' Adds each given object to one new context's Scope and stores them all with a single
    ''' SaveChanges, so a test can seed rows that later contexts read; the Using disposes the
    ''' context even when saving throws.
    ''' </summary>
    Private Shared Sub Save(ByVal ParamArray resources As Object())
        Using context As New OADataContext()
            For Each resource As Object In resources
                context.Scope.Add(resource)
            Next
            context.SaveChanges()
        End Using
    End Sub

    ''' <summary>
    ''' Sets only the key and ShipCity; every other field keeps whatever default Order gives it.
    ''' </summary>
    Private Shared Function NewOrder(ByVal id As Integer, ByVal city As String) As Order
        Dim order As New Order()
        order.OrderID = id
        order.ShipCity = city
        Return order
    End Function

    ''' <summary>
    ''' Reads in a new context, so only what was saved shows; SingleOrDefault gives Nothing when no
    ''' row has the ID, which the tests use to check that an order was not stored.
    ''' </summary>
    Private Shared Function StoredOrder(ByVal id As Integer) As Order
        Using context As New OADataContext()
            Return context.Orders.Where(Function(o) o.OrderID = id).SingleOrDefault()
        End Using
    End Function

    <Fact>
    Public Sub GetMatchingReturnsTheDetailsOfOrder10256()
        ' Two details of order 10256 and one of 10257 are seeded; the product IDs are sorted
        ' before the check, so the order in which GetMatching yields them does not matter, but 27
        ' must not be among them.
        Save(New OrderDetail() With {.OrderID = 10256, .ProductID = 53}, New OrderDetail() With {.OrderID = 10256, .ProductID = 77},
             New OrderDetail() With {.OrderID = 10257, .ProductID = 27})
        Using context As New OADataContext()
            Assert.Equal({53, 77}, context.GetMatching().Select(Function(d) d.ProductID).OrderBy(Function(p) p).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub ClearChangesDiscardsPendingCreatesChangesAndDeletes()
        Save(NewOrder(11001, "Reims"), NewOrder(11002, "Lyon"))
        Using context As New OADataContext()
            ' A create, an edit of 11001 and a delete of 11002 are left pending, then ClearChanges
            ' runs before SaveChanges, so the checks below expect none of the three in the store.
            context.SetValue(context.CreateResource("Orders", "Model.Order"), "OrderID", 11003)
            context.SetValue(context.GetResource(context.Orders.Where(Function(o) o.OrderID = 11001), "Model.Order"), "ShipCity", "Bern")
            ' Nothing is given as the type name; GetResource is expected to accept it, while a
            ' wrong name such as Model.Customer is refused further down.
            context.DeleteResource(context.GetResource(context.Orders.Where(Function(o) o.OrderID = 11002), Nothing))
            context.ClearChanges()
            context.SaveChanges()
        End Using
        Assert.Null(StoredOrder(11003))
        Assert.Equal("Reims", StoredOrder(11001).ShipCity)
        Assert.NotNull(StoredOrder(11002))
    End Sub

    <Fact>
    Public Sub ResetResourcePutsBackTheStoredValues()
        Dim order As Order = NewOrder(11011, "Reims")
        Dim detail As New OrderDetail() With {.OrderID = 11011, .ProductID = 1}
        order.OrderDetails.Add(detail)
        Save(order, detail)
        Using context As New OADataContext()
            ' The order was saved by another context; this context is expected to change it in
            ' memory and then, through ResetResource, give back that same instance with ShipCity
            ' and OrderDetails as stored.
            context.SetValue(order, "ShipCity", "Bern")
            context.AddReferenceToCollection(order, "OrderDetails", New OrderDetail())
            Assert.Same(order, context.ResetResource(order))
        End Using
        ' Checked on the object itself after the context is disposed: the edit to Bern and the
        ' added detail must both be gone.
        Assert.Equal("Reims", order.ShipCity)
        Assert.Equal({detail}, order.OrderDetails.ToArray())
    End Sub

    <Fact>
    Public Sub SaveChangesRefusesADuplicateIdentityAndStoresNothingOfIt()
        Save(NewOrder(11021, "Reims"), New OrderDetail() With {.OrderID = 11021, .ProductID = 5})
        Using context As New OADataContext()
            ' The duplicate gets the stored ID 11021, and a second new detail with no fields set
            ' joins the same save; SaveChanges is expected to throw, and ClearChanges to drop both
            ' before disposal.
            Dim duplicate As Object = context.CreateResource("Orders", "Model.Order")
            context.SetValue(duplicate, "OrderID", 11021)
            context.SetValue(duplicate, "ShipCity", "Bern")
            context.CreateResource("OrderDetails", "Model.OrderDetail")
            Assert.Throws(Of Telerik.OpenAccess.Exceptions.InvalidOperationException)(Sub() context.SaveChanges())
            context.ClearChanges()
        End Using
        Using context As New OADataContext()
            ' A fresh context checks that the stored order kept Reims and that the detail whose
            ' fields were never set, looked for by OrderID 0, was not written by the failed save.
            Assert.Equal("Reims", context.Orders.Where(Function(o) o.OrderID = 11021).Single().ShipCity)
            Assert.Empty(context.OrderDetails.Where(Function(d) d.OrderID = 0))
        End Using
        ' A composite identity is refused the same way, by all of its fields together.
        Assert.Throws(Of Telerik.OpenAccess.Exceptions.InvalidOperationException)(Sub() Save(New OrderDetail() With {.OrderID = 11021, .ProductID = 5}))
        ' Differs from the stored detail only in ProductID, so it is expected to save: a composite
        ' identity clashes only when every field matches.
        Save(New OrderDetail() With {.OrderID = 11021, .ProductID = 6})
    End Sub

    <Fact>
    Public Sub GetResourceRefusesNoRowTwoRowsAndTheWrongType()
        Save(NewOrder(11031, "Reims"), NewOrder(11032, "Reims"))
        Using context As New OADataContext()
            ' No row, two rows and a row of the wrong type name each fail differently;
            ' Assert.Throws matches the exact type, so the last two checks need a plain Exception,
            ' not a subclass.
            Dim none As IQueryable = context.Orders.Where(Function(o) o.OrderID = 11039)
            Assert.Throws(Of Telerik.OpenAccess.Exceptions.NoSuchObjectException)(Function() context.GetResource(none, Nothing))
            Dim both As IQueryable = context.Orders.Where(Function(o) o.OrderID = 11031 OrElse o.OrderID = 11032)
            Assert.Equal("Expected a single response", Assert.Throws(Of Exception)(Function() context.GetResource(both, Nothing)).Message)
            Dim one As IQueryable = context.Orders.Where(Function(o) o.OrderID = 11031)
            Assert.Equal("Unexpected type for resource", Assert.Throws(Of Exception)(Function() context.GetResource(one, "Model.Customer")).Message)
        End Using
    End Sub

    <Fact>
    Public Sub SetValueAndGetValueRefuseAMissingProperty()
        Using context As New OADataContext()
            Dim order As New Order()
            ' Town is expected not to be a property of Order, and SetValue and GetValue must both
            ' refuse it with the same message.
            Assert.Equal("Can't find property", Assert.Throws(Of Exception)(Sub() context.SetValue(order, "Town", "Bern")).Message)
            Assert.Equal("Can't find property", Assert.Throws(Of Exception)(Function() context.GetValue(order, "Town")).Message)
        End Using
    End Sub

    <Fact>
    Public Sub ScopeIsSetOnceAndCannotBeReadUnset()
        Using context As New OADataContext()
            ' A context made with no arguments is expected to have a scope that begins
            ' transactions by itself and that cannot be replaced once set.
            Assert.True(context.Scope.TransactionProperties.AutomaticBegin)
            Assert.Throws(Of Telerik.OpenAccess.Exceptions.InvalidOperationException)(Sub() context.Scope = ObjectScopeProvider1.GetNewObjectScope())
        End Using
        ' An OpenAccessDataContext made without a scope is expected to throw when Scope is read,
        ' rather than give Nothing.
        Assert.Throws(Of Telerik.OpenAccess.Exceptions.InvalidOperationException)(Function() New OpenAccessDataContext().Scope)
    End Sub

    <Fact>
    Public Sub DisposeTwiceLeavesTheScopeUnsetAndRollsBack()
        ' Order 11041 is created but never saved; disposing twice must not throw, must leave Scope
        ' unset, and must leave no such order in the store.
        Dim context As New OADataContext()
        context.CreateResource("Orders", "Model.Order").OrderID = 11041
        context.Dispose()
        context.Dispose()
        Assert.Throws(Of Telerik.OpenAccess.Exceptions.InvalidOperationException)(Function() context.Scope)
        Assert.Null(StoredOrder(11041))
    End Sub

    <Fact>
    Public Sub CloneSharesTheScope()
        ' A clone is expected to be a new context over the same scope object, both for a context
        ' given a scope and for one made with no arguments.
        Dim context As New OpenAccessDataContext(ObjectScopeProvider1.GetNewObjectScope())
        Dim clone As OpenAccessDataContext = CType(context.Clone(), OpenAccessDataContext)
        Assert.NotSame(context, clone)
        Assert.Same(context.Scope, clone.Scope)
        Using data As New OADataContext()
            Assert.Same(data.Scope, CType(data.Clone(), OADataContext).Scope)
        End Using
    End Sub

    <Fact>
    Public Sub ObjectScopeIsSharedWhereGetNewObjectScopeIsNew()
        ' ObjectScope is expected to give one shared scope on every call, while GetNewObjectScope
        ' gives a new one each time, distinct from the shared one.
        Assert.Same(ObjectScopeProvider1.ObjectScope(), ObjectScopeProvider1.ObjectScope())
        Assert.NotSame(ObjectScopeProvider1.GetNewObjectScope(), ObjectScopeProvider1.GetNewObjectScope())
        Assert.NotSame(ObjectScopeProvider1.ObjectScope(), ObjectScopeProvider1.GetNewObjectScope())
    End Sub
End Class
