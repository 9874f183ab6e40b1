' Defines an employee entity that Telerik OpenAccess persists, with seventeen primitive fields, a
' reference to another Employee and a list of Territory objects. Each public property reads and
' writes one private field. FieldAlias links each property to that field by name. Every setter
' raises PropertyChanging, assigns the value and then raises PropertyChanged, so bound views or
' change trackers see the old state first and the new state second. Setters never compare the old
' and new values, so assigning an unchanged value still raises both events.
Option Strict On
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Collections
Namespace Model
	''' <summary>
	''' identityField names the private field that holds the object's identity. If that field is
	''' renamed, this string and the FieldAlias on EmployeeID must change with it.
	''' </summary>
	<Telerik.OpenAccess.Persistent(identityField := "employeeID_Renamed")> _
	Public Class Employee
		Implements INotifyPropertyChanging, INotifyPropertyChanged

#Region " Primitive Fields "

		Private employeeID_Renamed As System.Int32
		Private address_Renamed As System.String
		''' <summary>
		''' Nullable lets a record have no birth date, instead of a placeholder DateTime value.
		''' </summary>
		Private birthDate_Renamed As Nullable(Of System.DateTime)
		Private city_Renamed As System.String
		Private country_Renamed As System.String
		Private extension_Renamed As System.String
		Private firstName_Renamed As System.String
		Private hireDate_Renamed As Nullable(Of System.DateTime)
		Private homePhone_Renamed As System.String
		Private lastName_Renamed As System.String
		Private notes_Renamed As System.String
		''' <summary>
		''' Arrays are reference types and the getter returns this field itself, so editing the
		''' array's elements changes the stored photo without raising any change event.
		''' </summary>
		Private photo_Renamed As Byte()
		Private photoPath_Renamed As System.String
		Private postalCode_Renamed As System.String
		Private region_Renamed As System.String
		Private title_Renamed As System.String
		Private titleOfCourtesy_Renamed As System.String

#End Region

#Region " Navigation Slots "

		''' <summary>
		''' Points to another instance of the same class. The setter changes only this object and
		''' leaves the referenced Employee untouched.
		''' </summary>
		Private employee1_Renamed As Employee
		''' <summary>
		''' The property has no setter, so this list is only replaced here and in the constructor.
		''' Callers add or remove territories through the list's own methods.
		''' </summary>
		Private employeeTerritories_Renamed As IList(Of Territory)

#End Region

#Region " Constructors "

		Public Sub New()
			MyBase.New
			' Creating the list here means a newly constructed Employee never exposes Nothing for
			' EmployeeTerritories.
			Me.employeeTerritories_Renamed = New System.Collections.Generic.List(Of Territory)()
		End Sub

#End Region

#Region " String Conversion "

#End Region


#Region " INotifyPropertyChanged "

		Public Event PropertyChanging(ByVal sender As Object, ByVal e As PropertyChangingEventArgs) Implements INotifyPropertyChanging.PropertyChanging

		''' <summary>
		''' PropertyChangingEvent is the backing delegate VB creates for the event, and it is
		''' Nothing while no handler is attached. Copying it to a local before invoking means the
		''' call uses one fixed delegate, even if handlers are added or removed during the call.
		''' </summary>
		Protected Overridable Sub OnPropertyChanging(ByVal propertyName As String)
			If (Not (PropertyChangingEvent) Is Nothing) Then
				Dim handler As PropertyChangingEventHandler = PropertyChangingEvent
				If (Not (handler) Is Nothing) Then
					handler(Me, New PropertyChangingEventArgs(propertyName))
				End If
			End If
		End Sub

		Public Event PropertyChanged(ByVal sender As Object, ByVal e As PropertyChangedEventArgs) Implements INotifyPropertyChanged.PropertyChanged

		''' <summary>
		''' Uses the same pattern as OnPropertyChanging. The name passed in must match the public
		''' property name so that data binding can find the property.
		''' </summary>
		Protected Overridable Sub OnPropertyChanged(ByVal propertyName As String)
			If (Not (PropertyChangedEvent) Is Nothing) Then
				Dim handler As PropertyChangedEventHandler = PropertyChangedEvent
				If (Not (handler) Is Nothing) Then
					handler(Me, New PropertyChangedEventArgs(propertyName))
				End If
			End If
		End Sub

#End Region

#Region " Primitive Properties "

		''' <summary>
		''' FieldAlias gives the field name as a plain string, so it must match the private field
		''' exactly. Renaming either side without the other breaks the mapping.
		''' </summary>
		<Telerik.OpenAccess.FieldAlias("employeeID_Renamed")> _
		Public Property EmployeeID() As System.Int32
			Get
				Return Me.employeeID_Renamed
			End Get
			Set
				' Raising PropertyChanging before the assignment lets handlers still read the old
				' value through the getter. PropertyChanged is raised after, so handlers see the
				' new value.
				OnPropertyChanging("EmployeeID")
				Me.employeeID_Renamed = value
				OnPropertyChanged("EmployeeID")
			End Set
		End Property

		<Telerik.OpenAccess.FieldAlias("address_Renamed")> _
		Public Property Address() As System.String
			Get
				Return Me.address_Renamed
			End Get
			Set
				OnPropertyChanging("Address")
				Me.address_Renamed = value
				OnPropertyChanged("Address")
			End Set
		End Property

		<Telerik.OpenAccess.FieldAlias("birthDate_Renamed")> _
		Public Property BirthDate() As Nullable(Of System.DateTime)
			Get
				' Returns Nothing when no birth date is set, so callers must check HasValue before
				' reading Value.
				Return Me.birthDate_Renamed
			End Get
			Set
				OnPropertyChanging("BirthDate")
				Me.birthDate_Renamed = value
				OnPropertyChanged("BirthDate")
			End Set
		End Property

		<Telerik.OpenAccess.FieldAlias("city_Renamed")> _
		Public Property City() As System.String
			Get
				Return Me.city_Renamed
			End Get
			Set
				OnPropertyChanging("City")
				Me.city_Renamed = value
				OnPropertyChanged("City")
			End Set
		End Property

		<Telerik.OpenAccess.FieldAlias("country_Renamed")> _
		Public Property Country() As System.String
			Get
				Return Me.country_Renamed
			End Get
			Set
				OnPropertyChanging("Country")
				Me.country_Renamed = value
				OnPropertyChanged("Country")
			End Set
		End Property

		<Telerik.OpenAccess.FieldAlias("extension_Renamed")> _
		Public Property Extension() As System.String
			Get
				Return Me.extension_Renamed
			End Get
			Set
				OnPropertyChanging("Extension")
				Me.extension_Renamed = value
				OnPropertyChanged("Extension")
			End Set
		End Property

		<Telerik.OpenAccess.FieldAlias("firstName_Renamed")> _
		Public Property FirstName() As System.String
			Get
				Return Me.firstName_Renamed
			End Get
			Set
				OnPropertyChanging("FirstName")
				Me.firstName_Renamed = value
				OnPropertyChanged("FirstName")
			End Set
		End Property

		<Telerik.OpenAccess.FieldAlias("hireDate_Renamed")> _
		Public Property HireDate() As Nullable(Of System.DateTime)
			Get
				Return Me.hireDate_Renamed
			End Get
			Set
				OnPropertyChanging("HireDate")
				Me.hireDate_Renamed = value
				OnPropertyChanged("HireDate")
			End Set
		End Property

		<Telerik.OpenAccess.FieldAlias("homePhone_Renamed")> _
		Public Property HomePhone() As System.String
			Get
				Return Me.homePhone_Renamed
			End Get
			Set
				OnPropertyChanging("HomePhone")
				Me.homePhone_Renamed = value
				OnPropertyChanged("HomePhone")
			End Set
		End Property

		<Telerik.OpenAccess.FieldAlias("lastName_Renamed")> _
		Public Property LastName() As System.String
			Get
				Return Me.lastName_Renamed
			End Get
			Set
				OnPropertyChanging("LastName")
				Me.lastName_Renamed = value
				OnPropertyChanged("LastName")
			End Set
		End Property

		<Telerik.OpenAccess.FieldAlias("notes_Renamed")> _
		Public Property Notes() As System.String
			Get
				Return Me.notes_Renamed
			End Get
			Set
				OnPropertyChanging("Notes")
				Me.notes_Renamed = value
				OnPropertyChanged("Notes")
			End Set
		End Property

		<Telerik.OpenAccess.FieldAlias("photo_Renamed")> _
		Public Property Photo() As Byte()
			Get
				' Can return Nothing when no photo has been assigned.
				Return Me.photo_Renamed
			End Get
			Set
				OnPropertyChanging("Photo")
				Me.photo_Renamed = value
				OnPropertyChanged("Photo")
			End Set
		End Property

		<Telerik.OpenAccess.FieldAlias("photoPath_Renamed")> _
		Public Property PhotoPath() As System.String
			Get
				Return Me.photoPath_Renamed
			End Get
			Set
				OnPropertyChanging("PhotoPath")
				Me.photoPath_Renamed = value
				OnPropertyChanged("PhotoPath")
			End Set
		End Property

		<Telerik.OpenAccess.FieldAlias("postalCode_Renamed")> _
		Public Property PostalCode() As System.String
			Get
				Return Me.postalCode_Renamed
			End Get
			Set
				OnPropertyChanging("PostalCode")
				Me.postalCode_Renamed = value
				OnPropertyChanged("PostalCode")
			End Set
		End Property

		<Telerik.OpenAccess.FieldAlias("region_Renamed")> _
		Public Property Region() As System.String
			Get
				Return Me.region_Renamed
			End Get
			Set
				OnPropertyChanging("Region")
				Me.region_Renamed = value
				OnPropertyChanged("Region")
			End Set
		End Property

		<Telerik.OpenAccess.FieldAlias("title_Renamed")> _
		Public Property Title() As System.String
			Get
				Return Me.title_Renamed
			End Get
			Set
				OnPropertyChanging("Title")
				Me.title_Renamed = value
				OnPropertyChanged("Title")
			End Set
		End Property

		<Telerik.OpenAccess.FieldAlias("titleOfCourtesy_Renamed")> _
		Public Property TitleOfCourtesy() As System.String
			Get
				Return Me.titleOfCourtesy_Renamed
			End Get
			Set
				OnPropertyChanging("TitleOfCourtesy")
				Me.titleOfCourtesy_Renamed = value
				OnPropertyChanged("TitleOfCourtesy")
			End Set
		End Property

#End Region

#Region " Navigation Properties "

		<Telerik.OpenAccess.FieldAlias("employee1_Renamed")> _
		Public Property Employee1() As Employee
			Get
				Return Me.employee1_Renamed
			End Get
			Set
				' Assigning Nothing clears the link and still raises both events with the name
				' "Employee1".
				OnPropertyChanging("Employee1")
				Me.employee1_Renamed = value
				OnPropertyChanged("Employee1")
			End Set
		End Property

		''' <summary>
		''' There is only a getter, so only PropertyChanging and PropertyChanged for other
		''' properties are ever raised. Changes to the list's contents raise no event on this class.
		''' </summary>
		<Telerik.OpenAccess.FieldAlias("employeeTerritories_Renamed")> _
		Public ReadOnly Property EmployeeTerritories() As IList(Of Territory)
			Get
				Return Me.employeeTerritories_Renamed
			End Get
		End Property

#End Region

	End Class
End Namespace
