' Holds one supplier record as a persistent object for Telerik OpenAccess. The private fields are
' what the ORM stores, and each public property reads or writes exactly one of them without checks
' or conversion. The attributes tie properties to fields so that queries on properties resolve to
' stored fields, with the integer field as the identity.
Namespace Model
''' <summary>
''' IdentityField names the field, not the property, so this string must match the declared field
''' exactly; renaming supplierID_Renamed without updating it breaks identity mapping.
''' </summary>
<Telerik.OpenAccess.Persistent(IdentityField:="supplierID_Renamed")> _
Public Class Supplier

    ''' <summary>
    ''' These fields are the persisted state: string fields stay Nothing until assigned or loaded,
    ''' and the identity starts at 0.
    ''' </summary>
    Private supplierID_Renamed As Integer
    Private address_Renamed As String
    Private city_Renamed As String
    Private companyName_Renamed As String
    Private contactName_Renamed As String
    Private contactTitle_Renamed As String
    Private country_Renamed As String
    Private fax_Renamed As String
    Private homePage_Renamed As String
    Private phone_Renamed As String
    Private postalCode_Renamed As String
    Private region_Renamed As String

    ''' <summary>
    ''' Empty parameterless constructor lets the ORM create an instance and then fill its fields
    ''' from storage.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Each FieldAlias string must name the backing field its property wraps, so queries filtering
    ''' or sorting on the property translate to the stored field; a mismatched name breaks that
    ''' translation.
    ''' </summary>
    <Telerik.OpenAccess.FieldAlias("supplierID_Renamed")> _
    Public Property SupplierID() As Integer
        Get
            Return supplierID_Renamed
        End Get
        Set(ByVal value As Integer)
            ' Any integer is accepted, including 0 or a value another supplier already uses; this
            ' class does no uniqueness check.
            supplierID_Renamed = value
        End Set
    End Property

    <Telerik.OpenAccess.FieldAlias("address_Renamed")> _
    Public Property Address() As String
        Get
            Return address_Renamed
        End Get
        Set(ByVal value As String)
            address_Renamed = value
        End Set
    End Property

    <Telerik.OpenAccess.FieldAlias("city_Renamed")> _
    Public Property City() As String
        Get
            Return city_Renamed
        End Get
        Set(ByVal value As String)
            city_Renamed = value
        End Set
    End Property

    <Telerik.OpenAccess.FieldAlias("companyName_Renamed")> _
    Public Property CompanyName() As String
        Get
            Return companyName_Renamed
        End Get
        Set(ByVal value As String)
            companyName_Renamed = value
        End Set
    End Property

    <Telerik.OpenAccess.FieldAlias("contactName_Renamed")> _
    Public Property ContactName() As String
        Get
            Return contactName_Renamed
        End Get
        Set(ByVal value As String)
            contactName_Renamed = value
        End Set
    End Property

    <Telerik.OpenAccess.FieldAlias("contactTitle_Renamed")> _
    Public Property ContactTitle() As String
        Get
            Return contactTitle_Renamed
        End Get
        Set(ByVal value As String)
            contactTitle_Renamed = value
        End Set
    End Property

    <Telerik.OpenAccess.FieldAlias("country_Renamed")> _
    Public Property Country() As String
        Get
            Return country_Renamed
        End Get
        Set(ByVal value As String)
            country_Renamed = value
        End Set
    End Property

    <Telerik.OpenAccess.FieldAlias("fax_Renamed")> _
    Public Property Fax() As String
        Get
            Return fax_Renamed
        End Get
        Set(ByVal value As String)
            fax_Renamed = value
        End Set
    End Property

    <Telerik.OpenAccess.FieldAlias("homePage_Renamed")> _
    Public Property HomePage() As String
        Get
            Return homePage_Renamed
        End Get
        Set(ByVal value As String)
            homePage_Renamed = value
        End Set
    End Property

    <Telerik.OpenAccess.FieldAlias("phone_Renamed")> _
    Public Property Phone() As String
        Get
            Return phone_Renamed
        End Get
        Set(ByVal value As String)
            phone_Renamed = value
        End Set
    End Property

    <Telerik.OpenAccess.FieldAlias("postalCode_Renamed")> _
    Public Property PostalCode() As String
        Get
            Return postalCode_Renamed
        End Get
        Set(ByVal value As String)
            postalCode_Renamed = value
        End Set
    End Property

    <Telerik.OpenAccess.FieldAlias("region_Renamed")> _
    Public Property Region() As String
        Get
            Return region_Renamed
        End Get
        Set(ByVal value As String)
            ' Stores the value as given, Nothing included, with no trimming or length check, like
            ' every other setter here.
            region_Renamed = value
        End Set
    End Property

End Class
End Namespace
