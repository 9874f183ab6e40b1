''' <summary>
''' Page's data calls, made as Page makes them, against the back end's host started on a free port.
''' </summary>
Public Class PageCallTests
    Implements IDisposable

    Private ReadOnly host As DataServiceHost.Host
    Private ReadOnly context As ServiceReference1.OADataContext

    Public Sub New()
        ' Each test gets its own host on a free port, since xUnit makes a new instance of the
        ' class for every test and calls Dispose after it.
        Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim address As New Uri("http://localhost:" & CType(probe.LocalEndpoint, IPEndPoint).Port & "/OADataService.svc/")
        probe.Stop()
        Me.host = New DataServiceHost.Host(GetType(OADataService), address)
        Me.host.Open()
        ' The proxy context uses the same address, so relative URIs such as Orders resolve under
        ' OADataService.svc/.
        Me.context = New ServiceReference1.OADataContext(address)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Me.host.Close()
    End Sub

    ''' <summary>
    ''' Begins a call with a callback, as Page does, and waits for what the callback ends it with.
    ''' </summary>
    Private Shared Function Complete(Of T)(ByVal begin As Action(Of AsyncCallback), ByVal [end] As Func(Of IAsyncResult, T)) As T
        ' The callback may run on another thread; it ends the call there and hands over the result
        ' or the exception, and GetResult blocks until then and rethrows that exception itself,
        ' not wrapped in an AggregateException.
        Dim done As New Threading.Tasks.TaskCompletionSource(Of T)()
        begin(Sub(result)
                  Try
                      done.SetResult([end](result))
                  Catch ex As Exception
                      done.SetException(ex)
                  End Try
              End Sub)
        Return done.Task.GetAwaiter().GetResult()
    End Function

    Private Function Execute(Of T)(ByVal uri As String) As List(Of T)
        ' The context goes in as the async state and is read back from it to end the call; ToList
        ' reads every entity before the callback returns.
        Return Complete(Sub(callback) Me.context.BeginExecute(Of T)(New Uri(uri, UriKind.Relative), callback, Me.context),
                        Function(result) CType(result.AsyncState, DataServiceContext).EndExecute(Of T)(result).ToList())
    End Function

    ''' <summary>
    ''' Saves as Page does and reads the result as OnSaveAllComplete writes it into TextBoxForOrders.
    ''' </summary>
    Private Function Save() As String
        ' ContinueOnError sends each change as its own request, so one failure does not stop the
        ' rest and every failed operation's error is collected; an exception from EndSaveChanges
        ' is collected as well.
        Return Complete(Sub(callback) Me.context.BeginSaveChanges(SaveChangesOptions.ContinueOnError, callback, Nothing),
                        Function(result)
                            Dim errors As New Text.StringBuilder()
                            Try
                                For Each opResponse As OperationResponse In Me.context.EndSaveChanges(result)
                                    If opResponse.Error IsNot Nothing Then errors.AppendLine(opResponse.Error.ToString())
                                Next
                            Catch ex As Exception
                                errors.AppendLine(ex.ToString())
                            End Try
                            ' Any collected text means failure; only a save with no errors gives
                            ' the fixed success message that the tests compare against.
                            Return If(errors.Length > 0, errors.ToString(), "Operation completed successfully.")
                        End Function)
    End Function

    ''' <summary>
    ''' Stored and Store go straight to the data source in a new context, bypassing the service, to
    ''' check or seed rows.
    ''' </summary>
    Private Shared Function Stored(ByVal orderID As Integer) As Model.Order
        Using source As New Telerik.OpenAccess.Helper.OADataContext()
            Return source.Orders.Where(Function(o) o.OrderID = orderID).SingleOrDefault()
        End Using
    End Function

    Private Shared Sub Store(ByVal ParamArray resources As Object())
        Using source As New Telerik.OpenAccess.Helper.OADataContext()
            For Each resource As Object In resources
                source.Scope.Add(resource)
            Next
            source.SaveChanges()
        End Using
    End Sub

    <Fact>
    Public Sub LoadsOrders()
        Store(New Model.Order() With {.OrderID = 30001, .ShipCity = "Oslo", .Freight = 4.5D, .OrderDate = New DateTime(1996, 7, 4)})
        ' All orders are loaded, as Page does, and the seeded one is picked by its ID.
        Dim order As ServiceReference1.Order = Me.Execute(Of ServiceReference1.Order)("Orders").Single(Function(o) o.OrderID = 30001)
        Assert.Equal("Oslo", order.ShipCity)
        Assert.Equal(4.5D, order.Freight)
        Assert.Equal(New DateTime(1996, 7, 4), order.OrderDate.Value)
        ' ShippedDate was never set, so the proxy's value is expected to be Nothing.
        Assert.Null(order.ShippedDate)
    End Sub

    <Fact>
    Public Sub LoadsTheSelectedOrdersDetails()
        Store(New Model.OrderDetail() With {.OrderID = 30011, .ProductID = 1, .Quantity = 2, .UnitPrice = 9.5D, .Discount = 0.25F},
              New Model.OrderDetail() With {.OrderID = 30012, .ProductID = 1})
        ' Only the detail of 30011 must come back, not the one of 30012 with the same ProductID.
        Dim details As List(Of ServiceReference1.OrderDetail) = Me.Execute(Of ServiceReference1.OrderDetail)("OrderDetails?$filter=OrderID eq " & 30011)
        Dim detail As ServiceReference1.OrderDetail = Assert.Single(details)
        Assert.Equal({30011, 1, 2}, {detail.OrderID, detail.ProductID, CInt(detail.Quantity)})
        Assert.Equal(9.5D, detail.UnitPrice)
        Assert.Equal(0.25F, detail.Discount)
    End Sub

    <Fact>
    Public Sub SavesAnAddedAnEditedAndADeletedOrder()
        Dim order As New ServiceReference1.Order() With {.OrderID = 30021, .ShipCity = "Oslo"}
        Me.context.AddToOrders(order)
        Assert.Equal("Operation completed successfully.", Me.Save())
        Assert.Equal("Oslo", Stored(30021).ShipCity)

        order.ShipCity = "Bergen"
        ' UpdateObject marks the tracked object as changed so that the next save sends the new
        ' ShipCity.
        Me.context.UpdateObject(order)
        Assert.Equal("Operation completed successfully.", Me.Save())
        Assert.Equal("Bergen", Stored(30021).ShipCity)

        Me.context.DeleteObject(order)
        Assert.Equal("Operation completed successfully.", Me.Save())
        Assert.Null(Stored(30021))
    End Sub

    <Fact>
    Public Sub SavesAnAddedDetail()
        Store(New Model.Order() With {.OrderID = 30031})
        Dim order As ServiceReference1.Order = Me.Execute(Of ServiceReference1.Order)("Orders").Single(Function(o) o.OrderID = 30031)
        ' The detail's OrderID is taken from the order loaded through the service.
        Me.context.AddToOrderDetails(New ServiceReference1.OrderDetail() With {.OrderID = order.OrderID, .ProductID = 7, .Quantity = 3})
        Assert.Equal("Operation completed successfully.", Me.Save())
        Dim stored As ServiceReference1.OrderDetail = Assert.Single(Me.Execute(Of ServiceReference1.OrderDetail)("OrderDetails?$filter=OrderID eq 30031"))
        Assert.Equal(3, stored.Quantity)
    End Sub

    <Fact>
    Public Sub ReportsAFailedSaveAsAnError()
        Store(New Model.Order() With {.OrderID = 30041, .ShipCity = "Oslo"})
        ' A second order with the stored ID 30041 must fail: the save's text is the error, it
        ' names the key, and the stored ShipCity stays Oslo.
        Me.context.AddToOrders(New ServiceReference1.Order() With {.OrderID = 30041, .ShipCity = "Bergen"})
        Dim text As String = Me.Save()
        Assert.NotEqual("Operation completed successfully.", text)
        Assert.Contains("30041", text)
        Assert.Equal("Oslo", Stored(30041).ShipCity)
    End Sub

    <Fact>
    Public Sub MapsModelTypeNamesToTheProxyTypes()
        ' ResolveType maps a Model type name to its proxy type and gives Nothing for another
        ' namespace; ResolveName maps a proxy type back, and gives Nothing for the server's own
        ' Model.Shipper.
        Assert.Same(GetType(ServiceReference1.Customer), Me.context.ResolveType("Model.Customer"))
        Assert.Null(Me.context.ResolveType("Other.Customer"))
        Assert.Equal("Model.Shipper", Me.context.ResolveName(GetType(ServiceReference1.Shipper)))
        Assert.Null(Me.context.ResolveName(GetType(Model.Shipper)))
    End Sub
End Class
