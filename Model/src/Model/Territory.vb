' Persistent territory entity for Telerik OpenAccess, holding an ID, a description and a reference
' to a Region. Each setter raises PropertyChanging before storing the value and PropertyChanged
' after it, so listeners can read the old value and then the new one. The FieldAlias attributes
' link each public property to the private field that OpenAccess stores.
Imports System
Imports System.ComponentModel
Imports Telerik.OpenAccess

Namespace Model
''' <summary>
''' The object's persistent identity is the private ID string field, not the public TerritoryID
''' property.
''' </summary>
<Telerik.OpenAccess.PersistentAttribute(IdentityField:="territoryID_Renamed")>
Public Class Territory
    Implements INotifyPropertyChanging, INotifyPropertyChanged

    Private territoryID_Renamed As String
    Private territoryDescription_Renamed As String
    Private region_Renamed As Region

#Region "Event Handlers"

    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

    Protected Overridable Sub OnPropertyChanging(ByVal propertyName As String)
        ' PropertyChangingEvent is the delegate VB generates behind the event; testing it first
        ' skips building the event args when nobody is subscribed.
        If Not (Me.PropertyChangingEvent Is Nothing) Then
            RaiseEvent PropertyChanging(Me, New PropertyChangingEventArgs(propertyName))
        End If
    End Sub

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Protected Overridable Sub OnPropertyChanged(ByVal propertyName As String)
        If Not (Me.PropertyChangedEvent Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub

#End Region

#Region "Property Overrides"
    <Telerik.OpenAccess.FieldAlias("territoryID_Renamed")>
    Public Property TerritoryID() As String
        Get
            Return Me.territoryID_Renamed
        End Get
        Set(ByVal value As String)
            ' No equality check is made, so assigning the same ID again still raises both events.
            OnPropertyChanging("TerritoryID")
            Me.territoryID_Renamed = value
            OnPropertyChanged("TerritoryID")
        End Set
    End Property

    <Telerik.OpenAccess.FieldAlias("territoryDescription_Renamed")>
    Public Property TerritoryDescription() As String
        Get
            Return Me.territoryDescription_Renamed
        End Get
        Set(ByVal value As String)
            OnPropertyChanging("TerritoryDescription")
            Me.territoryDescription_Renamed = value
            OnPropertyChanged("TerritoryDescription")
        End Set
    End Property

    <Telerik.OpenAccess.FieldAlias("region_Renamed")>
    Public Property Region() As Region
        Get
            Return Me.region_Renamed
        End Get
        Set(ByVal value As Region)
            ' Only the reference is replaced; the Region object itself is not modified here.
            OnPropertyChanging("Region")
            Me.region_Renamed = value
            OnPropertyChanged("Region")
        End Set
    End Property

#End Region


#Region "Persistence-By-Reachability Property Overrides"
#End Region


#Region "Query Customizations"
#End Region

End Class

End Namespace
