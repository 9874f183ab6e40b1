Option Strict On
Option Explicit On

Imports System
Imports System.Data.Services.Common
Imports System.Collections.ObjectModel

Namespace ServiceReference1
    
    '''<summary>
    '''There are no comments for OASilverlightTestApp.ServiceReference1.Order in the schema.
    '''</summary>
    <DataServiceKeyAttribute("OrderID")>  _
    Public Class Order
        
        ''' <summary>
        ''' The DataServiceKey attribute makes OrderID alone the identity the data service client
        ''' uses for an Order.
        ''' </summary>
        Private _OrderID As Integer
        
        ''' <summary>
        ''' Freight and the three dates are Nullable, so Nothing means no value is present. It does
        ''' not mean zero or the minimum date.
        ''' </summary>
        Private _Freight As Nullable(Of Decimal)
        
        Private _OrderDate As Nullable(Of Date)
        
        Private _RequiredDate As Nullable(Of Date)
        
        Private _ShipAddress As String
        
        Private _ShipCity As String
        
        Private _ShipCountry As String
        
        Private _ShipName As String
        
        Private _ShipPostalCode As String
        
        Private _ShipRegion As String
        
        Private _ShippedDate As Nullable(Of Date)
        
        Private _Shipper As Shipper
        
        Private _ShipperInitialized As Boolean
        
        Private _Customer As Customer
        
        Private _Employee As Employee
        
        ''' <summary>
        ''' The collection starts out empty rather than Nothing, and its setter refuses Nothing, so
        ''' callers can enumerate OrderDetails without a null check.
        ''' </summary>
        Private _OrderDetails As Collection(Of OrderDetail) = New Collection(Of OrderDetail)()
        
        '''<summary>
        '''Create a new Order object.
        '''</summary>
        '''<param name="orderID">Initial value of OrderID.</param>
        '''<param name="shipper">Initial value of Shipper.</param>
        Public Shared Function CreateOrder(ByVal orderID As Integer, ByVal shipper As Shipper) As Order
            ' The factory fills in the key and the one link this type requires. OrderID is
            ' assigned before the shipper is checked, but on Nothing the exception discards the
            ' new object, so no caller receives an Order without a Shipper.
            Dim newOrder As Order = New Order()
            newOrder.OrderID = orderID
            If (shipper Is Nothing) Then
                Throw New ArgumentNullException("shipper")
            End If
            ' Assigning through the property also sets the initialized flag, so the getter keeps
            ' this shipper instead of creating a default one.
            newOrder.Shipper = shipper
            Return newOrder
        End Function
        
        '''<summary>
        '''There are no comments for Property OrderID in the schema.
        '''</summary>
        Public Property OrderID() As Integer
            Get
                Return Me._OrderID
            End Get
            Set
                Me._OrderID = value
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property Freight in the schema.
        '''</summary>
        Public Property Freight() As Nullable(Of Decimal)
            Get
                Return Me._Freight
            End Get
            Set
                Me._Freight = value
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property OrderDate in the schema.
        '''</summary>
        Public Property OrderDate() As Nullable(Of Date)
            Get
                Return Me._OrderDate
            End Get
            Set
                Me._OrderDate = value
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property RequiredDate in the schema.
        '''</summary>
        Public Property RequiredDate() As Nullable(Of Date)
            Get
                Return Me._RequiredDate
            End Get
            Set
                Me._RequiredDate = value
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property ShipAddress in the schema.
        '''</summary>
        Public Property ShipAddress() As String
            Get
                Return Me._ShipAddress
            End Get
            Set
                Me._ShipAddress = value
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property ShipCity in the schema.
        '''</summary>
        Public Property ShipCity() As String
            Get
                Return Me._ShipCity
            End Get
            Set
                Me._ShipCity = value
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property ShipCountry in the schema.
        '''</summary>
        Public Property ShipCountry() As String
            Get
                Return Me._ShipCountry
            End Get
            Set
                Me._ShipCountry = value
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property ShipName in the schema.
        '''</summary>
        Public Property ShipName() As String
            Get
                Return Me._ShipName
            End Get
            Set
                Me._ShipName = value
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property ShipPostalCode in the schema.
        '''</summary>
        Public Property ShipPostalCode() As String
            Get
                Return Me._ShipPostalCode
            End Get
            Set
                Me._ShipPostalCode = value
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property ShipRegion in the schema.
        '''</summary>
        Public Property ShipRegion() As String
            Get
                Return Me._ShipRegion
            End Get
            Set
                Me._ShipRegion = value
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property ShippedDate in the schema.
        '''</summary>
        Public Property ShippedDate() As Nullable(Of Date)
            Get
                Return Me._ShippedDate
            End Get
            Set
                Me._ShippedDate = value
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property Shipper in the schema.
        '''</summary>
        Public Property Shipper() As Shipper
            Get
                ' The first read of an Order whose Shipper was never assigned creates an empty
                ' Shipper and keeps it, so later reads return that same instance. The flag makes
                ' this happen at most once. After that, or after any assignment, the stored value
                ' is returned as it is, even when it is Nothing.
                If ((Me._Shipper Is Nothing)  _
                            AndAlso (Me._ShipperInitialized = false)) Then
                    Me._Shipper = New Shipper()
                    Me._ShipperInitialized = true
                End If
                Return Me._Shipper
            End Get
            Set
                ' Setting the flag here means an assigned Nothing stays Nothing, because the
                ' getter will no longer put a new empty Shipper in its place.
                Me._Shipper = value
                Me._ShipperInitialized = true
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property Customer in the schema.
        '''</summary>
        Public Property Customer() As Customer
            Get
                Return Me._Customer
            End Get
            Set
                Me._Customer = value
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property Employee in the schema.
        '''</summary>
        Public Property Employee() As Employee
            Get
                Return Me._Employee
            End Get
            Set
                Me._Employee = value
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property OrderDetails in the schema.
        '''</summary>
        Public Property OrderDetails() As Collection(Of OrderDetail)
            Get
                Return Me._OrderDetails
            End Get
            Set
                ' A Nothing value is ignored rather than stored, so OrderDetails can never become
                ' Nothing. To empty it, clear the existing collection.
                If (Not (value) Is Nothing) Then
                    Me._OrderDetails = value
                End If
            End Set
        End Property
    End Class
    
    '''<summary>
    '''There are no comments for OASilverlightTestApp.ServiceReference1.OrderDetail in the schema.
    '''</summary>
    <DataServiceKeyAttribute(New String() {"OrderID", "ProductID"})>  _
    Public Class OrderDetail
        
        ''' <summary>
        ''' The key is OrderID and ProductID together, so neither is unique alone, and an order
        ''' holds at most one line per product.
        ''' </summary>
        Private _OrderID As Integer
        
        Private _ProductID As Integer
        
        Private _Discount As Single
        
        Private _Quantity As Short
        
        Private _UnitPrice As Decimal
        
        ''' <summary>
        ''' This reference to the parent Order is separate from OrderID. Setting one does not change
        ''' the other.
        ''' </summary>
        Private _Order As Order
        
        '''<summary>
        '''Create a new OrderDetail object.
        '''</summary>
        '''<param name="orderID">Initial value of OrderID.</param>
        '''<param name="productID">Initial value of ProductID.</param>
        '''<param name="discount">Initial value of Discount.</param>
        '''<param name="quantity">Initial value of Quantity.</param>
        '''<param name="unitPrice">Initial value of UnitPrice.</param>
        Public Shared Function CreateOrderDetail(ByVal orderID As Integer, ByVal productID As Integer, ByVal discount As Single, ByVal quantity As Short, ByVal unitPrice As Decimal) As OrderDetail
            ' All five arguments are value types, so no null checks are needed. Discount, quantity
            ' and unit price are not range-checked, so zero or negative values are stored as
            ' given.
            Dim newOrderDetail As OrderDetail = New OrderDetail()
            newOrderDetail.OrderID = orderID
            newOrderDetail.ProductID = productID
            newOrderDetail.Discount = discount
            newOrderDetail.Quantity = quantity
            newOrderDetail.UnitPrice = unitPrice
            Return newOrderDetail
        End Function
        
        '''<summary>
        '''There are no comments for Property OrderID in the schema.
        '''</summary>
        Public Property OrderID() As Integer
            Get
                Return Me._OrderID
            End Get
            Set
                Me._OrderID = value
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property ProductID in the schema.
        '''</summary>
        Public Property ProductID() As Integer
            Get
                Return Me._ProductID
            End Get
            Set
                Me._ProductID = value
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property Discount in the schema.
        '''</summary>
        Public Property Discount() As Single
            Get
                Return Me._Discount
            End Get
            Set
                Me._Discount = value
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property Quantity in the schema.
        '''</summary>
        Public Property Quantity() As Short
            Get
                Return Me._Quantity
            End Get
            Set
                Me._Quantity = value
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property UnitPrice in the schema.
        '''</summary>
        Public Property UnitPrice() As Decimal
            Get
                Return Me._UnitPrice
            End Get
            Set
                Me._UnitPrice = value
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property Order in the schema.
        '''</summary>
        Public Property Order() As Order
            Get
                Return Me._Order
            End Get
            Set
                Me._Order = value
            End Set
        End Property
    End Class
    
    '''<summary>
    '''There are no comments for OASilverlightTestApp.ServiceReference1.Employee in the schema.
    '''</summary>
    <DataServiceKeyAttribute("EmployeeID")>  _
    Public Class Employee
        
        ''' <summary>
        ''' The DataServiceKey attribute makes EmployeeID alone the identity of an Employee.
        ''' BirthDate and HireDate are Nullable, so Nothing means the date is unknown.
        ''' </summary>
        Private _EmployeeID As Integer
        
        Private _Address As String
        
        Private _BirthDate As Nullable(Of Date)
        
        Private _City As String
        
        Private _Country As String
        
        Private _Extension As String
        
        Private _FirstName As String
        
        Private _HireDate As Nullable(Of Date)
        
        Private _HomePhone As String
        
        Private _LastName As String
        
        Private _Notes As String
        
        Private _Photo() As Byte
        
        Private _PhotoPath As String
        
        Private _PostalCode As String
        
        Private _Region As String
        
        Private _Title As String
        
        Private _TitleOfCourtesy As String
        
        Private _Employee1 As Employee
        
        ''' <summary>
        ''' The collection starts out empty, and the EmployeeTerritories setter ignores Nothing, so
        ''' this collection is never Nothing.
        ''' </summary>
        Private _EmployeeTerritories As Collection(Of Territory) = New Collection(Of Territory)()
        
        '''<summary>
        '''Create a new Employee object.
        '''</summary>
        '''<param name="employeeID">Initial value of EmployeeID.</param>
        Public Shared Function CreateEmployee(ByVal employeeID As Integer) As Employee
            ' Only the key is required. Every other field stays Nothing or empty until it is
            ' assigned.
            Dim newEmployee As Employee = New Employee()
            newEmployee.EmployeeID = employeeID
            Return newEmployee
        End Function
        
        '''<summary>
        '''There are no comments for Property EmployeeID in the schema.
        '''</summary>
        Public Property EmployeeID() As Integer
            Get
                Return Me._EmployeeID
            End Get
            Set
                Me._EmployeeID = value
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property Address in the schema.
        '''</summary>
        Public Property Address() As String
            Get
                Return Me._Address
            End Get
            Set
                Me._Address = value
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property BirthDate in the schema.
        '''</summary>
        Public Property BirthDate() As Nullable(Of Date)
            Get
                Return Me._BirthDate
            End Get
            Set
                Me._BirthDate = value
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property City in the schema.
        '''</summary>
        Public Property City() As String
            Get
                Return Me._City
            End Get
            Set
                Me._City = value
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property Country in the schema.
        '''</summary>
        Public Property Country() As String
            Get
                Return Me._Country
            End Get
            Set
                Me._Country = value
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property Extension in the schema.
        '''</summary>
        Public Property Extension() As String
            Get
                Return Me._Extension
            End Get
            Set
                Me._Extension = value
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property FirstName in the schema.
        '''</summary>
        Public Property FirstName() As String
            Get
                Return Me._FirstName
            End Get
            Set
                Me._FirstName = value
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property HireDate in the schema.
        '''</summary>
        Public Property HireDate() As Nullable(Of Date)
            Get
                Return Me._HireDate
            End Get
            Set
                Me._HireDate = value
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property HomePhone in the schema.
        '''</summary>
        Public Property HomePhone() As String
            Get
                Return Me._HomePhone
            End Get
            Set
                Me._HomePhone = value
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property LastName in the schema.
        '''</summary>
        Public Property LastName() As String
            Get
                Return Me._LastName
            End Get
            Set
                Me._LastName = value
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property Notes in the schema.
        '''</summary>
        Public Property Notes() As String
            Get
                Return Me._Notes
            End Get
            Set
                Me._Notes = value
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property Photo in the schema.
        '''</summary>
        Public Property Photo() As Byte()
            Get
                ' Each read returns a fresh copy of the stored bytes, so changing the returned
                ' array does not alter the photo held here. Each read also allocates an array as
                ' large as the whole photo, so repeated reads in a loop are costly. Nothing is
                ' returned as Nothing, without a copy.
                If (Not (Me._Photo) Is Nothing) Then
                    Return CType(Me._Photo.Clone,Byte())
                Else
                    Return Nothing
                End If
            End Get
            Set
                ' The given array is stored itself, not copied, so later changes the caller makes
                ' to that same array are seen through this Employee.
                Me._Photo = value
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property PhotoPath in the schema.
        '''</summary>
        Public Property PhotoPath() As String
            Get
                Return Me._PhotoPath
            End Get
            Set
                Me._PhotoPath = value
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property PostalCode in the schema.
        '''</summary>
        Public Property PostalCode() As String
            Get
                Return Me._PostalCode
            End Get
            Set
                Me._PostalCode = value
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property Region in the schema.
        '''</summary>
        Public Property Region() As String
            Get
                Return Me._Region
            End Get
            Set
                Me._Region = value
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property Title in the schema.
        '''</summary>
        Public Property Title() As String
            Get
                Return Me._Title
            End Get
            Set
                Me._Title = value
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property TitleOfCourtesy in the schema.
        '''</summary>
        Public Property TitleOfCourtesy() As String
            Get
                Return Me._TitleOfCourtesy
            End Get
            Set
                Me._TitleOfCourtesy = value
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property Employee1 in the schema.
        '''</summary>
        Public Property Employee1() As Employee
            Get
                Return Me._Employee1
            End Get
            Set
                Me._Employee1 = value
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property EmployeeTerritories in the schema.
        '''</summary>
        Public Property EmployeeTerritories() As Collection(Of Territory)
            Get
                Return Me._EmployeeTerritories
            End Get
            Set
                ' A Nothing value is dropped, as in Order.OrderDetails, so the existing collection
                ' stays in place.
                If (Not (value) Is Nothing) Then
                    Me._EmployeeTerritories = value
                End If
            End Set
        End Property
    End Class
    
    '''<summary>
    '''There are no comments for OASilverlightTestApp.ServiceReference1.Region in the schema.
    '''</summary>
    Public Class Region
        
        Private _RegionID As Integer
        
        Private _RegionDescription As String
        
        '''<summary>
        '''Create a new Region object.
        '''</summary>
        '''<param name="regionID">Initial value of RegionID.</param>
        Public Shared Function CreateRegion(ByVal regionID As Integer) As Region
            ' Only RegionID is set here. RegionDescription stays Nothing until it is assigned.
            Dim newRegion As Region = New Region()
            newRegion.RegionID = regionID
            Return newRegion
        End Function
        
        '''<summary>
        '''There are no comments for Property RegionID in the schema.
        '''</summary>
        Public Property RegionID() As Integer
            Get
                Return Me._RegionID
            End Get
            Set
                Me._RegionID = value
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property RegionDescription in the schema.
        '''</summary>
        Public Property RegionDescription() As String
            Get
                Return Me._RegionDescription
            End Get
            Set
                Me._RegionDescription = value
            End Set
        End Property
    End Class
    
    '''<summary>
    '''There are no comments for OASilverlightTestApp.ServiceReference1.Territory in the schema.
    '''</summary>
    <DataServiceKeyAttribute("TerritoryID")>  _
    Public Class Territory
        
        ''' <summary>
        ''' TerritoryID is the key and is a String, unlike the Integer keys of Order and Employee.
        ''' </summary>
        Private _TerritoryID As String
        
        Private _TerritoryDescription As String
        
        Private _Region As Region
        
        Private _RegionInitialized As Boolean
        
        '''<summary>
        '''Create a new Territory object.
        '''</summary>
        '''<param name="territoryID">Initial value of TerritoryID.</param>
        '''<param name="region">Initial value of Region.</param>
        Public Shared Function CreateTerritory(ByVal territoryID As String, ByVal region As Region) As Territory
            ' TerritoryID is assigned before the region check, but if region is Nothing the
            ' exception discards the new object, so a caller never receives a Territory without a
            ' Region. The ID itself is not checked, so Nothing or an empty string is accepted.
            Dim newTerritory As Territory = New Territory()
            newTerritory.TerritoryID = territoryID
            If (region Is Nothing) Then
                Throw New ArgumentNullException("region")
            End If
            ' Going through the property sets the initialized flag, so the getter returns this
            ' region and not a new empty one.
            newTerritory.Region = region
            Return newTerritory
        End Function
        
        '''<summary>
        '''There are no comments for Property TerritoryID in the schema.
        '''</summary>
        Public Property TerritoryID() As String
            Get
                Return Me._TerritoryID
            End Get
            Set
                Me._TerritoryID = value
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property TerritoryDescription in the schema.
        '''</summary>
        Public Property TerritoryDescription() As String
            Get
                Return Me._TerritoryDescription
            End Get
            Set
                Me._TerritoryDescription = value
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property Region in the schema.
        '''</summary>
        Public Property Region() As Region
            Get
                ' The first read of a Territory whose Region was never assigned creates an empty
                ' Region and keeps it, so repeated reads return the same instance. The flag limits
                ' this to once, and after any assignment the stored value is returned unchanged,
                ' including Nothing.
                If ((Me._Region Is Nothing)  _
                            AndAlso (Me._RegionInitialized = false)) Then
                    Me._Region = New Region()
                    Me._RegionInitialized = true
                End If
                Return Me._Region
            End Get
            Set
                ' Setting the flag here keeps an assigned Nothing as Nothing, because the getter
                ' then skips creating a default Region.
                Me._Region = value
                Me._RegionInitialized = true
            End Set
        End Property
    End Class
    
    '''<summary>
    '''There are no comments for OASilverlightTestApp.ServiceReference1.Customer in the schema.
    '''</summary>
    <DataServiceKeyAttribute("CustomerID")>  _
    Public Class Customer
        
        Private _CustomerID As String
        
        Private _Address As String
        
        Private _Bool1 As Nullable(Of Boolean)
        
        Private _City As String
        
        Private _CompanyName As String
        
        Private _ContactName As String
        
        Private _ContactTitle As String
        
        Private _Country As String
        
        Private _Fax As String
        
        Private _Phone As String
        
        Private _PostalCode As String
        
        Private _Region As String
        
        '''<summary>
        '''Create a new Customer object.
        '''</summary>
        '''<param name="customerID">Initial value of CustomerID.</param>
        Public Shared Function CreateCustomer(ByVal customerID As String) As Customer
            Dim newCustomer As Customer = New Customer()
            newCustomer.CustomerID = customerID
            Return newCustomer
        End Function
        
        '''<summary>
        '''There are no comments for Property CustomerID in the schema.
        '''</summary>
        Public Property CustomerID() As String
            Get
                Return Me._CustomerID
            End Get
            Set
                Me._CustomerID = value
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property Address in the schema.
        '''</summary>
        Public Property Address() As String
            Get
                Return Me._Address
            End Get
            Set
                Me._Address = value
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property Bool1 in the schema.
        '''</summary>
        Public Property Bool1() As Nullable(Of Boolean)
            Get
                Return Me._Bool1
            End Get
            Set
                Me._Bool1 = value
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property City in the schema.
        '''</summary>
        Public Property City() As String
            Get
                Return Me._City
            End Get
            Set
                Me._City = value
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property CompanyName in the schema.
        '''</summary>
        Public Property CompanyName() As String
            Get
                Return Me._CompanyName
            End Get
            Set
                Me._CompanyName = value
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property ContactName in the schema.
        '''</summary>
        Public Property ContactName() As String
            Get
                Return Me._ContactName
            End Get
            Set
                Me._ContactName = value
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property ContactTitle in the schema.
        '''</summary>
        Public Property ContactTitle() As String
            Get
                Return Me._ContactTitle
            End Get
            Set
                Me._ContactTitle = value
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property Country in the schema.
        '''</summary>
        Public Property Country() As String
            Get
                Return Me._Country
            End Get
            Set
                Me._Country = value
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property Fax in the schema.
        '''</summary>
        Public Property Fax() As String
            Get
                Return Me._Fax
            End Get
            Set
                Me._Fax = value
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property Phone in the schema.
        '''</summary>
        Public Property Phone() As String
            Get
                Return Me._Phone
            End Get
            Set
                Me._Phone = value
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property PostalCode in the schema.
        '''</summary>
        Public Property PostalCode() As String
            Get
                Return Me._PostalCode
            End Get
            Set
                Me._PostalCode = value
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property Region in the schema.
        '''</summary>
        Public Property Region() As String
            Get
                Return Me._Region
            End Get
            Set
                Me._Region = value
            End Set
        End Property
    End Class
    
    '''<summary>
    '''There are no comments for OASilverlightTestApp.ServiceReference1.Supplier in the schema.
    '''</summary>
    <DataServiceKeyAttribute("SupplierID")>  _
    Public Class Supplier
        
        Private _SupplierID As Integer
        
        Private _Address As String
        
        Private _City As String
        
        Private _CompanyName As String
        
        Private _ContactName As String
        
        Private _ContactTitle As String
        
        Private _Country As String
        
        Private _Fax As String
        
        Private _HomePage As String
        
        Private _Phone As String
        
        Private _PostalCode As String
        
        Private _Region As String
        
        '''<summary>
        '''Create a new Supplier object.
        '''</summary>
        '''<param name="supplierID">Initial value of SupplierID.</param>
        Public Shared Function CreateSupplier(ByVal supplierID As Integer) As Supplier
            Dim newSupplier As Supplier = New Supplier()
            newSupplier.SupplierID = supplierID
            Return newSupplier
        End Function
        
        '''<summary>
        '''There are no comments for Property SupplierID in the schema.
        '''</summary>
        Public Property SupplierID() As Integer
            Get
                Return Me._SupplierID
            End Get
            Set
                Me._SupplierID = value
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property Address in the schema.
        '''</summary>
        Public Property Address() As String
            Get
                Return Me._Address
            End Get
            Set
                Me._Address = value
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property City in the schema.
        '''</summary>
        Public Property City() As String
            Get
                Return Me._City
            End Get
            Set
                Me._City = value
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property CompanyName in the schema.
        '''</summary>
        Public Property CompanyName() As String
            Get
                Return Me._CompanyName
            End Get
            Set
                Me._CompanyName = value
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property ContactName in the schema.
        '''</summary>
        Public Property ContactName() As String
            Get
                Return Me._ContactName
            End Get
            Set
                Me._ContactName = value
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property ContactTitle in the schema.
        '''</summary>
        Public Property ContactTitle() As String
            Get
                Return Me._ContactTitle
            End Get
            Set
                Me._ContactTitle = value
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property Country in the schema.
        '''</summary>
        Public Property Country() As String
            Get
                Return Me._Country
            End Get
            Set
                Me._Country = value
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property Fax in the schema.
        '''</summary>
        Public Property Fax() As String
            Get
                Return Me._Fax
            End Get
            Set
                Me._Fax = value
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property HomePage in the schema.
        '''</summary>
        Public Property HomePage() As String
            Get
                Return Me._HomePage
            End Get
            Set
                Me._HomePage = value
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property Phone in the schema.
        '''</summary>
        Public Property Phone() As String
            Get
                Return Me._Phone
            End Get
            Set
                Me._Phone = value
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property PostalCode in the schema.
        '''</summary>
        Public Property PostalCode() As String
            Get
                Return Me._PostalCode
            End Get
            Set
                Me._PostalCode = value
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property Region in the schema.
        '''</summary>
        Public Property Region() As String
            Get
                Return Me._Region
            End Get
            Set
                Me._Region = value
            End Set
        End Property
    End Class
    
    '''<summary>
    '''There are no comments for OASilverlightTestApp.ServiceReference1.Shipper in the schema.
    '''</summary>
    <DataServiceKeyAttribute("ShipperID")>  _
    Public Class Shipper
        
        Private _ShipperID As Integer
        
        Private _CompanyName As String
        
        Private _Phone As String
        
        '''<summary>
        '''Create a new Shipper object.
        '''</summary>
        '''<param name="shipperID">Initial value of ShipperID.</param>
        Public Shared Function CreateShipper(ByVal shipperID As Integer) As Shipper
            Dim newShipper As Shipper = New Shipper()
            newShipper.ShipperID = shipperID
            Return newShipper
        End Function
        
        '''<summary>
        '''There are no comments for Property ShipperID in the schema.
        '''</summary>
        Public Property ShipperID() As Integer
            Get
                Return Me._ShipperID
            End Get
            Set
                Me._ShipperID = value
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property CompanyName in the schema.
        '''</summary>
        Public Property CompanyName() As String
            Get
                Return Me._CompanyName
            End Get
            Set
                Me._CompanyName = value
            End Set
        End Property
        
        '''<summary>
        '''There are no comments for Property Phone in the schema.
        '''</summary>
        Public Property Phone() As String
            Get
                Return Me._Phone
            End Get
            Set
                Me._Phone = value
            End Set
        End Property
    End Class
End Namespace
