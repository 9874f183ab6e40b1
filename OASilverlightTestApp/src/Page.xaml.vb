' Shows orders in RadGridView1 and the selected order's details in RadGridView2, reading and
' writing both through one data service context. The constructor starts the orders query, and
' GetOrdersCallback binds the result; each selection change then queries the details filtered by
' OrderID, and GetOrderDetailsCallBack binds only the reply to the latest request. Row context
' menus and grid edit events turn Add, Edit and Delete into context changes, and each change is
' followed by BeginSaveChanges with ContinueOnError. OnSaveAllComplete reports the outcome in
' TextBoxForOrders. The local collections are changed alongside the context, so the grids update
' without querying again.
Imports System.Collections.ObjectModel
Imports System.Windows
Imports System.Windows.Controls
Imports Telerik.Windows
Imports Telerik.Windows.Controls
Imports Telerik.Windows.Controls.GridView
Imports Telerik.Windows.Data
Imports System.Data.Services.Client
Imports System.Text


Partial Public Class Page
    Inherits UserControl

    ''' <summary>
    ''' Shared by every query, change and save on the page; the query callbacks get it back through
    ''' AsyncState.
    ''' </summary>
    Private ReadOnly context As ServiceReference1.OADataContext
    ''' <summary>
    ''' Nothing until GetOrdersCallback runs, so handlers that add to it or remove from it depend on
    ''' the first reply having arrived.
    ''' </summary>
    Private orders As ObservableCollection(Of ServiceReference1.Order)

    ''' <summary>
    ''' Replaced by a new collection for each accepted details reply, so adds and removes affect
    ''' only the rows currently bound to RadGridView2.
    ''' </summary>
    Private orderDetails As ObservableCollection(Of ServiceReference1.OrderDetail)
    ''' <summary>
    ''' The latest request for the selected order's details. GetOrderDetailsCallBack reads only
    ''' the reply to it, so an older reply that arrives late cannot replace the details.
    ''' </summary>
    Private orderDetailsRequest As IAsyncResult

    Public Sub New()
        InitializeComponent()
        ' The relative root names the OADataService.svc endpoint; entity set paths such as
        ' "Orders" are resolved against it.
        context = New ServiceReference1.OADataContext(New Uri("OADataService.svc", UriKind.Relative))

        ' The context is passed as state so the callback can call EndExecute on the same object
        ' that started the request.
        context.BeginExecute(Of ServiceReference1.Order)(New Uri("Orders", UriKind.Relative), AddressOf GetOrdersCallback, context)
        ' Attached after InitializeComponent because the grids exist only once the markup has been
        ' loaded.
        AddHandler RadGridView1.RowLoaded, AddressOf Me.RadGridView1_RowLoaded
        AddHandler RadGridView2.RowLoaded, AddressOf Me.RadGridView2_RowLoaded

    End Sub

    Private Sub RadGridView1_RowLoaded(ByVal sender As Object, ByVal e As RowLoadedEventArgs)
        ' The header row and the new-row placeholder get no menu, so every menu belongs to a row
        ' bound to an Order.
        If Not TypeOf e.Row Is GridViewHeaderRow AndAlso Not TypeOf e.Row Is GridViewNewRow Then
            Dim contextMenu As RadContextMenu = New RadContextMenu()
            StyleManager.SetTheme(contextMenu, StyleManager.GetTheme(RadGridView1))

            contextMenu.Items.Add(New RadMenuItem() With {.Header = "Add"})
            contextMenu.Items.Add(New RadMenuItem() With {.Header = "Edit"})
            contextMenu.Items.Add(New RadMenuItem() With {.Header = "Delete"})
            ' add handlers for Click events                
            contextMenu.AddHandler(RadMenuItem.ClickEvent, New RoutedEventHandler(AddressOf OnMenuItem1Click))

            ' add handler for the Opened event of the RadContextMenu
            AddHandler contextMenu.Opened, AddressOf OnMenu1Opened

            ' associate the RadContextMenu with the RowControl
            RadContextMenu.SetContextMenu(e.Row, contextMenu)
        End If
    End Sub

    Private Sub RadGridView2_RowLoaded(ByVal sender As Object, ByVal e As RowLoadedEventArgs)
        If Not TypeOf e.Row Is GridViewHeaderRow AndAlso Not TypeOf e.Row Is GridViewNewRow Then
            Dim contextMenu As RadContextMenu = New RadContextMenu()
            ' Takes the order grid's theme, so the menus of both grids look alike.
            StyleManager.SetTheme(contextMenu, StyleManager.GetTheme(RadGridView1))

            ' Only Edit and Delete; OnMenuItem2Click matches exactly these header strings.
            contextMenu.Items.Add(New RadMenuItem() With {.Header = "Edit"})
            contextMenu.Items.Add(New RadMenuItem() With {.Header = "Delete"})
            ' add handlers for Click events                
            contextMenu.AddHandler(RadMenuItem.ClickEvent, New RoutedEventHandler(AddressOf OnMenuItem2Click))

            ' add handler for the Opened event of the RadContextMenu
            AddHandler contextMenu.Opened, AddressOf OnMenu1Opened

            ' associate the RadContextMenu with the RowControl
            RadContextMenu.SetContextMenu(e.Row, contextMenu)
        End If
    End Sub


    ''' <summary>
    ''' Runs for the menus of both grids. It makes the right-clicked row current and selected, so a
    ''' later BeginEdit works on that row rather than on the row that was current before.
    ''' </summary>
    Private Sub OnMenu1Opened(ByVal sender As Object, ByVal e As RoutedEventArgs)
        ' UIElement is the row the menu was attached to by SetContextMenu; TryCast yields Nothing
        ' for any other element.
        Dim row As GridViewRow = TryCast(CType(sender, RadContextMenu).UIElement, GridViewRow)
        If row IsNot Nothing Then
            CType(row.Cells(0), GridViewCell).IsCurrent = True
            row.IsCurrent = CType(row.Cells(0), GridViewCell).IsCurrent
            row.IsSelected = row.IsCurrent
        End If
    End Sub

    ''' <summary>
    ''' One handler on the menu receives the routed Click of every item. The sender is the menu, and
    ''' OriginalSource is the item that was clicked.
    ''' </summary>
    Private Sub OnMenuItem1Click(ByVal sender As Object, ByVal e As RoutedEventArgs)
        Dim contextMenu As RadContextMenu = CType(sender, RadContextMenu)
        Dim menuItem As RadMenuItem = TryCast(CType(e, RadRoutedEventArgs).OriginalSource, RadMenuItem)
        Dim row As GridViewRow = CType(contextMenu.UIElement, GridViewRow)
        If menuItem IsNot Nothing Then
            ' Dispatch goes by header text, so these strings must match those set in
            ' RadGridView1_RowLoaded; any other header does nothing.
            Select Case Convert.ToString(menuItem.Header)
                Case "Add"
                    RadGridView1.BeginInsert()
                Case "Edit"
                    RadGridView1.BeginEdit()
                Case "Delete"
                    ' The row's DataContext is the Order bound to the right-clicked row.
                    DeleteOrder(CType(row.DataContext, ServiceReference1.Order))
                Case Else
            End Select
        End If
    End Sub

    Private Sub OnMenuItem2Click(ByVal sender As Object, ByVal e As RoutedEventArgs)
        Dim contextMenu As RadContextMenu = CType(sender, RadContextMenu)
        Dim menuItem As RadMenuItem = TryCast(CType(e, RadRoutedEventArgs).OriginalSource, RadMenuItem)
        Dim row As GridViewRow = CType(contextMenu.UIElement, GridViewRow)
        If menuItem IsNot Nothing Then
            Select Case Convert.ToString(menuItem.Header)
                Case "Edit"
                    RadGridView2.BeginEdit()
                Case "Delete"
                    ' The DataContext here is the OrderDetail bound to that row.
                    DeleteOrderDetail(CType(row.DataContext, ServiceReference1.OrderDetail))
                Case Else
            End Select
        End If
    End Sub

    ''' <summary>
    ''' A disconnected record is treated as new and is added; any other record is marked modified.
    ''' Each path queues one change and saves it.
    ''' </summary>
    Private Sub OnRadGridView1RowEditEnded(ByVal sender As Object, ByVal e As Telerik.Windows.Controls.GridView.Rows.RecordRoutedEventArgs)
        Dim rec As DataRecord = CType(e.Record, DataRecord)
        Dim ord As ServiceReference1.Order = CType(rec.Data, ServiceReference1.Order)
        If rec.IsDisconnected Then
            orders.Add(ord)
            context.AddToOrders(ord)
            context.BeginSaveChanges(SaveChangesOptions.ContinueOnError, AddressOf OnSaveAllComplete, Nothing)
        Else
            context.UpdateObject(ord)
            context.BeginSaveChanges(SaveChangesOptions.ContinueOnError, AddressOf OnSaveAllComplete, Nothing)

        End If


    End Sub

    ''' <summary>
    ''' Same split as for orders: a disconnected record is inserted into both orderDetails and the
    ''' context, and any other record is marked modified.
    ''' </summary>
    Private Sub OnRadGridView2RowEditEnded(ByVal sender As Object, ByVal e As Telerik.Windows.Controls.GridView.Rows.RecordRoutedEventArgs)
        Dim rec As DataRecord = CType(e.Record, DataRecord)
        Dim od As ServiceReference1.OrderDetail = CType(rec.Data, ServiceReference1.OrderDetail)
        If rec.IsDisconnected Then
            orderDetails.Add(od)
            context.AddToOrderDetails(od)
            context.BeginSaveChanges(SaveChangesOptions.ContinueOnError, AddressOf OnSaveAllComplete, Nothing)
        Else
            context.UpdateObject(od)
            context.BeginSaveChanges(SaveChangesOptions.ContinueOnError, AddressOf OnSaveAllComplete, Nothing)
        End If


    End Sub


    ''' <summary>
    ''' Supplies the object that the grid's insert row edits.
    ''' </summary>
    Private Sub RadGridView1AddingNewDataItem(ByVal sender As Object, ByVal e As Telerik.Windows.Controls.GridView.GridViewAddingNewEventArgs)
        e.NewObject = New ServiceReference1.Order()
    End Sub

    Private Sub RadGridView2AddingNewDataItem(ByVal sender As Object, ByVal e As Telerik.Windows.Controls.GridView.GridViewAddingNewEventArgs)
        ' With no order selected, NewObject is left unset, because a detail has no order to belong
        ' to.
        If RadGridView1.SelectedRecords.Count > 0 Then
            e.NewObject = New ServiceReference1.OrderDetail()
        End If
    End Sub

    ''' <summary>
    ''' Acts only on the first selected record. The delete is queued and sent before the local
    ''' removal, which updates the grid without waiting for the reply.
    ''' </summary>
    Private Sub DeleteClicked(ByVal sender As Object, ByVal e As RoutedEventArgs)
        If RadGridView1.SelectedRecords.Count > 0 Then
            Dim toDelete As ServiceReference1.Order = CType(CType(RadGridView1.SelectedRecords(0), DataRecord).Data, ServiceReference1.Order)
            context.DeleteObject(toDelete)
            context.BeginSaveChanges(SaveChangesOptions.ContinueOnError, AddressOf OnSaveAllComplete, Nothing)
            orders.Remove(toDelete)
        End If
    End Sub

    Private Sub RadGridView_SelectionChanged(ByVal sender As Object, ByVal e As SelectionChangeEventArgs)
        If RadGridView1.SelectedRecords.Count > 0 Then
            Dim ord As ServiceReference1.Order = CType(CType(RadGridView1.SelectedRecords(0), DataRecord).Data, ServiceReference1.Order)
            ' Builds an OData filter; for OrderID 10248 the path is "OrderDetails?$filter=OrderID
            ' eq 10248". The stored IAsyncResult lets the callback ignore replies to earlier
            ' selections.
            orderDetailsRequest = context.BeginExecute(Of ServiceReference1.OrderDetail)(New Uri("OrderDetails?$filter=OrderID eq " & ord.OrderID, UriKind.Relative), AddressOf GetOrderDetailsCallBack, context)
        End If
    End Sub


    Private Sub RadGridView_CellEditEnded(ByVal sender As Object, ByVal e As GridViewCellEditEndedEventArgs)
        Dim grid As RadGridView = CType(e.Source, RadGridView)
        ' The grid's SelectedItem is taken as the detail that was just edited.
        Dim detail As ServiceReference1.OrderDetail = CType(grid.SelectedItem, ServiceReference1.OrderDetail)

        context.UpdateObject(detail)
        ' Each finished cell edit sends its own save.
        context.BeginSaveChanges(SaveChangesOptions.ContinueOnError, AddressOf OnSaveAllComplete, Nothing)
    End Sub


    Private Sub GetOrdersCallback(ByVal asyncResult As IAsyncResult)
        Dim service As DataServiceContext = CType(asyncResult.AsyncState, DataServiceContext)

        orders = New ObservableCollection(Of ServiceReference1.Order)()
        ' EndExecute yields the materialized entities, which are copied into an observable list so
        ' later adds and removes show in the grid.
        For Each o As ServiceReference1.Order In service.EndExecute(Of ServiceReference1.Order)(asyncResult)
            orders.Add(o)
        Next

        RadGridView1.ItemsSource = orders
    End Sub

    Private Sub GetOrderDetailsCallBack(ByVal asyncResult As IAsyncResult)
        ' If no order is selected by the time the response arrives, or a later selection has sent
        ' its own request, the result is not read and the detail grid keeps its current rows.
        If asyncResult Is orderDetailsRequest AndAlso RadGridView1.SelectedRecords.Count > 0 Then
            Dim service As DataServiceContext = CType(asyncResult.AsyncState, DataServiceContext)

            ' A fresh collection each time, so rows of a previously selected order never mix with
            ' the new ones.
            orderDetails = New ObservableCollection(Of ServiceReference1.OrderDetail)()
            For Each od As ServiceReference1.OrderDetail In service.EndExecute(Of ServiceReference1.OrderDetail)(asyncResult)
                orderDetails.Add(od)
            Next

            RadGridView2.ItemsSource = orderDetails

        End If
    End Sub

    ''' <summary>
    ''' With ContinueOnError, each queued operation gets its own response, and every failed one adds
    ''' a line; for example, two failures out of three give two lines. An exception from
    ''' EndSaveChanges is reported the same way.
    ''' </summary>
    Private Sub OnSaveAllComplete(ByVal result As IAsyncResult)
        Dim errors As StringBuilder = New StringBuilder()
        Try

            Dim response As DataServiceResponse = context.EndSaveChanges(result)
            For Each opResponse As OperationResponse In response
                If opResponse.[Error] IsNot Nothing Then
                    errors.AppendLine(opResponse.[Error].ToString())
                End If
            Next
        Catch ex As Exception
            errors.AppendLine(ex.ToString())

        End Try


        ' An empty builder means that no operation failed and nothing was thrown.
        If errors.Length > 0 Then
            TextBoxForOrders.Text = errors.ToString()
        Else
            TextBoxForOrders.Text = "Operation completed successfully."
        End If

    End Sub

    Private Sub DeleteOrder(ByVal ord As ServiceReference1.Order)
        context.DeleteObject(ord)
        context.BeginSaveChanges(SaveChangesOptions.ContinueOnError, AddressOf OnSaveAllComplete, Nothing)
        ' Removing the order locally makes it disappear from RadGridView1 at once, before the
        ' server confirms the delete.
        orders.Remove(ord)

        ' Clears the detail grid, which was showing the deleted order's details.
        RadGridView2.ItemsSource = Nothing
    End Sub
    Private Sub DeleteOrderDetail(ByVal ordDetail As ServiceReference1.OrderDetail)
        context.DeleteObject(ordDetail)
        context.BeginSaveChanges(SaveChangesOptions.ContinueOnError, AddressOf OnSaveAllComplete, Nothing)
        ' The detail is removed from the collection currently bound to RadGridView2.
        orderDetails.Remove(ordDetail)
    End Sub


    ''' <summary>
    ''' A committed insert takes the selected order's ID; the detail is added to the context and
    ''' then to the local list. A committed edit marks the existing detail modified. A cancelled
    ''' edit saves nothing.
    ''' </summary>
    Private Sub RadGridView2_RowEditEnded(ByVal sender As Object, ByVal e As Telerik.Windows.Controls.GridViewRowEditEndedEventArgs)
        If e.EditAction = GridViewEditAction.Cancel Then Return
        Dim detail As ServiceReference1.OrderDetail = CType(e.NewData, ServiceReference1.OrderDetail)
        ' An order must be selected here, since the first selected record supplies the OrderID for
        ' an insert.
        Dim ord As ServiceReference1.Order = CType(CType(RadGridView1.SelectedRecords(0), DataRecord).Data, ServiceReference1.Order)
        If e.EditOperationType = GridViewEditOperationType.Insert Then
            ' Copies the foreign key; with order 10248 selected, the new detail gets OrderID
            ' 10248.
            detail.OrderID = ord.OrderID
            context.AddToOrderDetails(detail)
            orderDetails.Add(detail)
        Else
            context.UpdateObject(detail)
        End If
        ' One save covers either path.
        context.BeginSaveChanges(SaveChangesOptions.ContinueOnError, AddressOf OnSaveAllComplete, Nothing)
    End Sub

    ''' <summary>
    ''' A committed insert adds the new order to the context and the local list. A committed edit
    ''' marks the existing order modified. A cancelled edit saves nothing.
    ''' </summary>
    Private Sub RadGridView1_RowEditEnded(ByVal sender As Object, ByVal e As Telerik.Windows.Controls.GridViewRowEditEndedEventArgs)
        If e.EditAction = GridViewEditAction.Cancel Then Return
        ' NewData is the Order the grid edited, which for an insert is the object created in
        ' RadGridView1AddingNewDataItem.
        Dim ord As ServiceReference1.Order = CType(e.NewData, ServiceReference1.Order)
        If e.EditOperationType = GridViewEditOperationType.Insert Then
            context.AddToOrders(ord)
            orders.Add(ord)
        Else
            context.UpdateObject(ord)
        End If
        context.BeginSaveChanges(SaveChangesOptions.ContinueOnError, AddressOf OnSaveAllComplete, Nothing)
    End Sub

    ''' <summary>
    ''' Every finished cell edit marks the selected order modified and saves it, independently of
    ''' any row-level save.
    ''' </summary>
    Private Sub RadGridView1_CellEditEnded(ByVal sender As Object, ByVal e As Telerik.Windows.Controls.GridViewCellEditEndedEventArgs)
        Dim grid As RadGridView = CType(e.Source, RadGridView)
        Dim ord As ServiceReference1.Order = CType(grid.SelectedItem, ServiceReference1.Order)

        context.UpdateObject(ord)
        context.BeginSaveChanges(SaveChangesOptions.ContinueOnError, AddressOf OnSaveAllComplete, Nothing)
    End Sub

End Class
