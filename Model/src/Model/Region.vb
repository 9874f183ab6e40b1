' Defines a persistable region record with an integer identity and a text description, mapped to
' storage through Telerik OpenAccess attributes. Each property setter brackets its field write
' with a changing notification before and a changed notification after, so bound listeners see
' both the old and the new value.
Option Strict On
Option Explicit On

Imports System.ComponentModel
Imports Telerik.OpenAccess

Namespace Model
''' <summary>
''' The identity is declared on the private field, and each public property carries a FieldAlias
''' naming the field it maps to.
''' </summary>
<Persistent(IdentityField:="regionID_Renamed")> _
Public Class Region
	Implements INotifyPropertyChanging
	Implements INotifyPropertyChanged

	#Region "Persistent Fields"

	Private regionID_Renamed As Integer
	Private regionDescription_Renamed As String

	#End Region

	Public Sub New()
	End Sub

	#Region "Bindable Members"

	Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	Protected Overridable Sub OnPropertyChanging(ByVal propertyName As String)
		' PropertyChangingEvent is the event's implicit backing delegate, which is Nothing while
		' no handler is subscribed.
		If Me.PropertyChangingEvent IsNot Nothing Then
			RaiseEvent PropertyChanging(Me, New PropertyChangingEventArgs(propertyName))
		End If
	End Sub
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	Protected Overridable Sub OnPropertyChanged(ByVal propertyName As String)
		If Me.PropertyChangedEvent IsNot Nothing Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub

	#End Region

	#Region "Persistent Properties"

	<FieldAlias("regionID_Renamed")> _
	Public Property RegionID() As Integer
		Get
		Return Me.regionID_Renamed
		End Get
		Set(ByVal value As Integer)
			' Notifications fire even when the new value equals the stored one.
			OnPropertyChanging("RegionID")
			Me.regionID_Renamed = value
			OnPropertyChanged("RegionID")
		End Set
	End Property

	<FieldAlias("regionDescription_Renamed")> _
	Public Property RegionDescription() As String
		Get
		Return Me.regionDescription_Renamed
		End Get
		Set(ByVal value As String)
			OnPropertyChanging("RegionDescription")
			Me.regionDescription_Renamed = value
			OnPropertyChanged("RegionDescription")
		End Set
	End Property

	#End Region

End Class
End Namespace
