Option Strict On
Option Explicit On


Namespace ServiceReference1
'''<summary>
'''There are no comments for ServiceReference1.OADataContext in the schema.
'''</summary>
Public Class OADataContext
    Inherits Global.System.Data.Services.Client.DataServiceContext
    
    '''<summary>
    '''Initialize a new OADataContext object.
    '''</summary>
    Public Sub New(ByVal serviceRoot As Global.System.Uri)
        ' Data context for the service root. For each entity set it has a lazily created query and
        ' an AddTo method that names the set.
        MyBase.New(serviceRoot)
        ' These resolvers map server type names under "Model" to client types under
        ' OASilverlightTestApp.ServiceReference1, and map client types back again.
        Me.ResolveName = AddressOf Me.ResolveNameFromType
        Me.ResolveType = AddressOf Me.ResolveTypeFromName
    End Sub
    
    '''<summary>
    '''Since the namespace configured for this service reference
    '''in Visual Studio is different from the one indicated in the
    '''server schema, use type-mappers to map between the two.
    '''</summary>
    Protected Function ResolveTypeFromName(ByVal typeName As String) As Global.System.Type
        ' Example: "Model.Order" becomes ".Order" after Substring(5), giving
        ' "OASilverlightTestApp.ServiceReference1.Order". The match is ordinal and case-sensitive.
        ' Passing True makes GetType throw if no such client type exists. Names not starting with
        ' "Model" return Nothing.
        If typeName.StartsWith("Model", Global.System.StringComparison.Ordinal) Then
            Return Me.GetType().Assembly.GetType(String.Concat("OASilverlightTestApp.ServiceReference1", typeName.Substring(5)), true)
        End If
        Return Nothing
    End Function
    
    '''<summary>
    '''Since the namespace configured for this service reference
    '''in Visual Studio is different from the one indicated in the
    '''server schema, use type-mappers to map between the two.
    '''</summary>
    Protected Function ResolveNameFromType(ByVal clientType As Global.System.Type) As String
        ' Reverse of the mapping above. Client type Order gives "Model.Order". The namespace must
        ' match exactly, so types in any other namespace, nested ones included, return Nothing.
        If clientType.Namespace.Equals("OASilverlightTestApp.ServiceReference1", Global.System.StringComparison.Ordinal) Then
            Return String.Concat("Model.", clientType.Name)
        End If
        Return Nothing
    End Function
    
    '''<summary>
    '''There are no comments for Customers in the schema.
    '''</summary>
    Public ReadOnly Property Customers() As Global.System.Data.Services.Client.DataServiceQuery(Of Customer)
        Get
            ' The query is created on first access and then reused, so every read of this property
            ' returns the same DataServiceQuery instance.
            If (Me._Customers Is Nothing) Then
                Me._Customers = MyBase.CreateQuery(Of Customer)("Customers")
            End If
            Return Me._Customers
        End Get
    End Property
    Private _Customers As Global.System.Data.Services.Client.DataServiceQuery(Of Customer)
    
    '''<summary>
    '''There are no comments for Suppliers in the schema.
    '''</summary>
    Public ReadOnly Property Suppliers() As Global.System.Data.Services.Client.DataServiceQuery(Of Supplier)
        Get
            If (Me._Suppliers Is Nothing) Then
                Me._Suppliers = MyBase.CreateQuery(Of Supplier)("Suppliers")
            End If
            Return Me._Suppliers
        End Get
    End Property
    Private _Suppliers As Global.System.Data.Services.Client.DataServiceQuery(Of Supplier)
    
    '''<summary>
    '''There are no comments for Orders in the schema.
    '''</summary>
    Public ReadOnly Property Orders() As Global.System.Data.Services.Client.DataServiceQuery(Of Order)
        Get
            If (Me._Orders Is Nothing) Then
                Me._Orders = MyBase.CreateQuery(Of Order)("Orders")
            End If
            Return Me._Orders
        End Get
    End Property
    Private _Orders As Global.System.Data.Services.Client.DataServiceQuery(Of Order)
    
    '''<summary>
    '''There are no comments for OrderDetails in the schema.
    '''</summary>
    Public ReadOnly Property OrderDetails() As Global.System.Data.Services.Client.DataServiceQuery(Of OrderDetail)
        Get
            If (Me._OrderDetails Is Nothing) Then
                Me._OrderDetails = MyBase.CreateQuery(Of OrderDetail)("OrderDetails")
            End If
            Return Me._OrderDetails
        End Get
    End Property
    Private _OrderDetails As Global.System.Data.Services.Client.DataServiceQuery(Of OrderDetail)
    
    '''<summary>
    '''There are no comments for Employees1 in the schema.
    '''</summary>
    Public ReadOnly Property Employees1() As Global.System.Data.Services.Client.DataServiceQuery(Of Employee)
        Get
            If (Me._Employees1 Is Nothing) Then
                Me._Employees1 = MyBase.CreateQuery(Of Employee)("Employees1")
            End If
            Return Me._Employees1
        End Get
    End Property
    Private _Employees1 As Global.System.Data.Services.Client.DataServiceQuery(Of Employee)
    
    '''<summary>
    '''There are no comments for Territories in the schema.
    '''</summary>
    Public ReadOnly Property Territories() As Global.System.Data.Services.Client.DataServiceQuery(Of Territory)
        Get
            If (Me._Territories Is Nothing) Then
                Me._Territories = MyBase.CreateQuery(Of Territory)("Territories")
            End If
            Return Me._Territories
        End Get
    End Property
    Private _Territories As Global.System.Data.Services.Client.DataServiceQuery(Of Territory)
    
    '''<summary>
    '''There are no comments for Customers in the schema.
    '''</summary>
    Public Sub AddToCustomers(ByVal customer As Customer)
        ' The string is the entity set name the insert is posted to and must match the set name on
        ' the service. AddObject only marks the entity as added. Nothing is sent until
        ' SaveChanges.
        MyBase.AddObject("Customers", customer)
    End Sub
    
    '''<summary>
    '''There are no comments for Suppliers in the schema.
    '''</summary>
    Public Sub AddToSuppliers(ByVal supplier As Supplier)
        MyBase.AddObject("Suppliers", supplier)
    End Sub
    
    '''<summary>
    '''There are no comments for Orders in the schema.
    '''</summary>
    Public Sub AddToOrders(ByVal order As Order)
        MyBase.AddObject("Orders", order)
    End Sub
    
    '''<summary>
    '''There are no comments for OrderDetails in the schema.
    '''</summary>
    Public Sub AddToOrderDetails(ByVal orderDetail As OrderDetail)
        MyBase.AddObject("OrderDetails", orderDetail)
    End Sub
    
    '''<summary>
    '''There are no comments for Employees1 in the schema.
    '''</summary>
    Public Sub AddToEmployees1(ByVal employee As Employee)
        MyBase.AddObject("Employees1", employee)
    End Sub
    
    '''<summary>
    '''There are no comments for Territories in the schema.
    '''</summary>
    Public Sub AddToTerritories(ByVal territory As Territory)
        MyBase.AddObject("Territories", territory)
    End Sub
End Class
End Namespace
