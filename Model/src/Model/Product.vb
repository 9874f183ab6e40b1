' Holds one product record as a persistent object for the Telerik OpenAccess ORM and reports every
' property assignment to listeners. Each public property wraps one private field, and the
' FieldAlias attribute on it names that field so the mapping can tie the property to the stored
' member. Every setter follows the same order: raise PropertyChanging, store the value, then raise
' PropertyChanged. This lets listeners read the old value during the first event and the new one
' during the second.
Option Strict On
Imports System.ComponentModel
Imports Telerik.OpenAccess

Namespace Model
''' <summary>
''' IdentityField names the private field rather than the ProductID property. Renaming that field
''' means updating this string and the FieldAlias on ProductID together.
''' </summary>
<PersistentAttribute(IdentityField:="productID_Renamed")>
Public Class Product
    Implements INotifyPropertyChanging, INotifyPropertyChanged

    ''' <summary>
    ''' The identity value is a non-nullable Integer, so it reads 0 until assigned.
    ''' </summary>
    Private productID_Renamed As Integer
    ''' <summary>
    ''' The nullable fields hold Nothing when no value is stored, and HasValue tells that apart from
    ''' a stored zero.
    ''' </summary>
    Private categoryID_Renamed As Integer?
    Private classType_Renamed As Integer
    Private discontinued_Renamed As Boolean
    Private pges_Renamed As Integer?
    Private productName_Renamed As String
    Private quantityPerUnit_Renamed As String
    Private reorderLevel_Renamed As Short?
    Private supplierID_Renamed As Integer?
    Private unitPrice_Renamed As Decimal?
    Private unitsInStock_Renamed As Short?
    Private unitsOnOrder_Renamed As Short?

    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

    ''' <summary>
    ''' A subclass can override this to see every change notice. RaiseEvent with no subscribers does
    ''' nothing, so the setters need no handler check.
    ''' </summary>
    Protected Overridable Sub OnPropertyChanging(ByVal propertyName As String)
        RaiseEvent PropertyChanging(Me, New PropertyChangingEventArgs(propertyName))
    End Sub

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' This is called only after the field is written, so handlers that read the property get the
    ''' new value.
    ''' </summary>
    Protected Overridable Sub OnPropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
    End Sub

    <FieldAlias("productID_Renamed")>
    Public Property ProductID() As Integer
        Get
            Return productID_Renamed
        End Get
        Set(ByVal value As Integer)
            ' Setters do no equality check, so setting ProductID to 5 when it is already 5 still
            ' raises both events.
            OnPropertyChanging("ProductID")
            productID_Renamed = value
            ' The name string is all handlers learn about which property changed, so it must match
            ' the property name exactly.
            OnPropertyChanged("ProductID")
        End Set
    End Property

    <FieldAlias("categoryID_Renamed")>
    Public Property CategoryID() As Integer?
        Get
            Return categoryID_Renamed
        End Get
        Set(ByVal value As Integer?)
            OnPropertyChanging("CategoryID")
            categoryID_Renamed = value
            OnPropertyChanged("CategoryID")
        End Set
    End Property

    <FieldAlias("classType_Renamed")>
    Public Property ClassType() As Integer
        Get
            Return classType_Renamed
        End Get
        Set(ByVal value As Integer)
            OnPropertyChanging("ClassType")
            classType_Renamed = value
            OnPropertyChanged("ClassType")
        End Set
    End Property

    <FieldAlias("discontinued_Renamed")>
    Public Property Discontinued() As Boolean
        Get
            Return discontinued_Renamed
        End Get
        Set(ByVal value As Boolean)
            OnPropertyChanging("Discontinued")
            discontinued_Renamed = value
            OnPropertyChanged("Discontinued")
        End Set
    End Property

    <FieldAlias("pges_Renamed")>
    Public Property Pges() As Integer?
        Get
            Return pges_Renamed
        End Get
        Set(ByVal value As Integer?)
            OnPropertyChanging("Pges")
            pges_Renamed = value
            OnPropertyChanged("Pges")
        End Set
    End Property

    <FieldAlias("productName_Renamed")>
    Public Property ProductName() As String
        Get
            Return productName_Renamed
        End Get
        Set(ByVal value As String)
            OnPropertyChanging("ProductName")
            productName_Renamed = value
            OnPropertyChanged("ProductName")
        End Set
    End Property

    <FieldAlias("quantityPerUnit_Renamed")>
    Public Property QuantityPerUnit() As String
        Get
            Return quantityPerUnit_Renamed
        End Get
        Set(ByVal value As String)
            OnPropertyChanging("QuantityPerUnit")
            quantityPerUnit_Renamed = value
            OnPropertyChanged("QuantityPerUnit")
        End Set
    End Property

    ''' <summary>
    ''' Short? limits values to -32768 through 32767. Under Option Strict, an Integer such as 40000
    ''' needs an explicit CShort, which throws OverflowException.
    ''' </summary>
    <FieldAlias("reorderLevel_Renamed")>
    Public Property ReorderLevel() As Short?
        Get
            Return reorderLevel_Renamed
        End Get
        Set(ByVal value As Short?)
            OnPropertyChanging("ReorderLevel")
            reorderLevel_Renamed = value
            OnPropertyChanged("ReorderLevel")
        End Set
    End Property

    <FieldAlias("supplierID_Renamed")>
    Public Property SupplierID() As Integer?
        Get
            Return supplierID_Renamed
        End Get
        Set(ByVal value As Integer?)
            OnPropertyChanging("SupplierID")
            supplierID_Renamed = value
            OnPropertyChanged("SupplierID")
        End Set
    End Property

    <FieldAlias("unitPrice_Renamed")>
    Public Property UnitPrice() As Decimal?
        Get
            Return unitPrice_Renamed
        End Get
        Set(ByVal value As Decimal?)
            ' Decimal? keeps prices exact, so 0.1 plus 0.2 gives exactly 0.3, which Double would
            ' not.
            OnPropertyChanging("UnitPrice")
            unitPrice_Renamed = value
            OnPropertyChanged("UnitPrice")
        End Set
    End Property

    <FieldAlias("unitsInStock_Renamed")>
    Public Property UnitsInStock() As Short?
        Get
            Return unitsInStock_Renamed
        End Get
        Set(ByVal value As Short?)
            OnPropertyChanging("UnitsInStock")
            unitsInStock_Renamed = value
            OnPropertyChanged("UnitsInStock")
        End Set
    End Property

    <FieldAlias("unitsOnOrder_Renamed")>
    Public Property UnitsOnOrder() As Short?
        Get
            Return unitsOnOrder_Renamed
        End Get
        Set(ByVal value As Short?)
            ' Like the other Short? counts, this setter accepts any value in range, including
            ' negatives, so any stricter limit has to be applied by callers.
            OnPropertyChanging("UnitsOnOrder")
            unitsOnOrder_Renamed = value
            OnPropertyChanged("UnitsOnOrder")
        End Set
    End Property
End Class
End Namespace
