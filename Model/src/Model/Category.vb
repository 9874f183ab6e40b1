' Defines a persistent category entity mapped by Telerik OpenAccess, with an integer identity, a
' name, a description and picture bytes. Each public property wraps a private field tied to it by
' a FieldAlias attribute. Every setter raises PropertyChanging before storing the new value and
' PropertyChanged after it, so listeners see the old state first and the new state second.
Namespace Model
''' <summary>
''' IdentityField names the private field, not the CategoryID property, so renaming that field
''' requires changing this string and the alias on CategoryID.
''' </summary>
<Telerik.OpenAccess.Persistent(IdentityField:="categoryID_Renamed")> _
Public Class Category
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

#Region "Persistent Fields"

    Private categoryID_Renamed As Integer
    Private categoryName_Renamed As String
    Private description_Renamed As String
    Private picture_Renamed As Byte()

#End Region

#Region "Transient Fields and Events"

    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    Protected Overridable Sub OnPropertyChanging(ByVal propertyName As String)
        ' PropertyChangingEvent is the backing delegate Visual Basic generates for the event, and
        ' checking it avoids allocating event arguments when no handler is attached.
        If Me.PropertyChangingEvent IsNot Nothing Then
            RaiseEvent PropertyChanging(Me, New System.ComponentModel.PropertyChangingEventArgs(propertyName))
        End If
    End Sub

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    Protected Overridable Sub OnPropertyChanged(ByVal propertyName As String)
        If Me.PropertyChangedEvent IsNot Nothing Then
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub

#End Region

#Region "Persistent Properties"

    <Telerik.OpenAccess.FieldAlias("categoryID_Renamed")> _
    Public Property CategoryID() As Integer
        Get
            Return categoryID_Renamed
        End Get
        Set(ByVal value As Integer)
            ' The field is not yet assigned here, so handlers can still read the old value. The
            ' setters do not compare old and new values, so assigning an equal value still raises
            ' both events.
            OnPropertyChanging("CategoryID")
            categoryID_Renamed = value
            OnPropertyChanged("CategoryID")
        End Set
    End Property

    <Telerik.OpenAccess.FieldAlias("categoryName_Renamed")> _
    Public Property CategoryName() As String
        Get
            Return categoryName_Renamed
        End Get
        Set(ByVal value As String)
            OnPropertyChanging("CategoryName")
            categoryName_Renamed = value
            OnPropertyChanged("CategoryName")
        End Set
    End Property

    <Telerik.OpenAccess.FieldAlias("description_Renamed")> _
    Public Property Description() As String
        Get
            Return description_Renamed
        End Get
        Set(ByVal value As String)
            OnPropertyChanging("Description")
            description_Renamed = value
            OnPropertyChanged("Description")
        End Set
    End Property

    <Telerik.OpenAccess.FieldAlias("picture_Renamed")> _
    Public Property Picture() As Byte()
        Get
            ' The stored array itself is returned, so changing its bytes through the caller's
            ' reference raises neither event.
            Return picture_Renamed
        End Get
        Set(ByVal value As Byte())
            OnPropertyChanging("Picture")
            picture_Renamed = value
            OnPropertyChanged("Picture")
        End Set
    End Property

#End Region

End Class
End Namespace
