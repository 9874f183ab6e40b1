' A persistent entity holding an integer Id and a text Description, whose setters tell listeners
' before and after each change. OpenAccess stores the backing fields, and the data service treats
' Id and Description together as the key.
Namespace Model
<Global.Telerik.OpenAccess.PersistentAttribute(IdentityField:="id_Renamed")> _
<Global.System.Data.Services.Common.DataServiceKeyAttribute(New String() {"Id", "Description"})> _
Public Class Test
	Implements Global.System.ComponentModel.INotifyPropertyChanging, Global.System.ComponentModel.INotifyPropertyChanged

	Private id_Renamed As Integer
	Private description_Renamed As String

	Public Sub New()
	End Sub

#Region " Events "
	Public Event PropertyChanging As Global.System.ComponentModel.PropertyChangingEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanging.PropertyChanging

	Protected Overridable Sub OnPropertyChanging(ByVal propertyName As String)
		' PropertyChangingEvent is the delegate VB creates for the event. It is Nothing when no
		' handler is attached, so no event args are built then.
		If PropertyChangingEvent IsNot Nothing Then
			RaiseEvent PropertyChanging(Me, New Global.System.ComponentModel.PropertyChangingEventArgs(propertyName))
		End If
	End Sub

	Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged

	Protected Overridable Sub OnPropertyChanged(ByVal propertyName As String)
		If PropertyChangedEvent IsNot Nothing Then
			RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs(propertyName))
		End If
	End Sub
#End Region

#Region " Properties "
	''' <summary>
	''' The alias maps the Id property to the persisted field id_Renamed.
	''' </summary>
	<Global.Telerik.OpenAccess.FieldAliasAttribute("id_Renamed")> _
	Public Property Id() As Integer
		Get
			Return Me.id_Renamed
		End Get
		Set(ByVal value As Integer)
			' Raised before assignment, so handlers still read the old value. Setting an equal
			' value fires both events anyway.
			Me.OnPropertyChanging("Id")
			Me.id_Renamed = value
			Me.OnPropertyChanged("Id")
		End Set
	End Property

	<Global.Telerik.OpenAccess.FieldAliasAttribute("description_Renamed")> _
	Public Property Description() As String
		Get
			Return Me.description_Renamed
		End Get
		Set(ByVal value As String)
			' Same order as Id: changing, store, changed.
			Me.OnPropertyChanging("Description")
			Me.description_Renamed = value
			Me.OnPropertyChanged("Description")
		End Set
	End Property

#End Region

End Class

End Namespace
