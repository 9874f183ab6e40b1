' Shipper is a persistent entity with three stored values (company name, phone and an integer id)
' whose reads and writes go through an OpenAccess state manager when one is attached, and fall
' back to the plain private fields when none is. Each public property raises PropertyChanging,
' calls a shared accessor that either hands the value to the state manager by slot number or
' touches the field directly, then raises PropertyChanged. The state manager drives the object
' through the PersistenceCapable members: it attaches itself, sets the flags, and pushes or pulls
' field values by absolute field number. Slots are fixed as 0 company name, 1 phone and 2 id, each
' offset by the inherited field count, and the shared constructor registers the fields in that
' same order. The id also serves as the single-field integer object identity.
Imports Telerik.OpenAccess

Namespace Model
<PersistentAttribute(IdentityField:="shipperID_Renamed"), System.Serializable()> _
Public Class Shipper
    Implements ComponentModel.INotifyPropertyChanging, ComponentModel.INotifyPropertyChanged, Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable

    ''' <summary>
    ''' Identity field named by PersistentAttribute, slot 2. Its value is read from the IntIdentity
    ''' object id and used to build one.
    ''' </summary>
    Private shipperID_Renamed As Integer

    ''' <summary>
    ''' Slot 0. While a state manager is attached this field may not hold the loaded value yet, so
    ''' reads should go through the shared getter rather than the field.
    ''' </summary>
    Private companyName_Renamed As String

    Private phone_Renamed As String

    ''' <summary>
    ''' Offset added to every local slot number to get the absolute field number the state manager
    ''' uses. The shared constructor sets it to 0, because no persistent superclass is registered.
    ''' </summary>
    Private Shared ReadOnly OpenAccessEnhancedInheritedFieldCount As Integer

    ''' <summary>
    ''' Not serialized, so a serialized copy carries no link to the state manager. Nothing means the
    ''' instance is transient, and every accessor then uses the plain fields.
    ''' </summary>
    <System.NonSerialized()> _
    Protected OpenAccessEnhancedStateManager As SPI.dataobjects.StateManager

    ''' <summary>
    ''' Set from the state manager by OpenAccessEnhancedReplaceFlags. The string getters consult the
    ''' manager only when this is positive; the string setters do so when it is nonzero.
    ''' </summary>
    <System.NonSerialized()> _
    Protected OpenAccessEnhancedFlags As Short

    ''' <summary>
    ''' Number of slots this class declares, 3. OpenAccessEnhancedGetManagedFieldCount adds it to
    ''' the inherited count.
    ''' </summary>
    Private Shared ReadOnly OpenAccessEnhancedSlotCount As Integer

    <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Never)> _
    Public Shared Function OpenAccessEnhancedGetshipperID_Renamed(ByVal instance As Shipper) As Integer
        Return instance.shipperID_Renamed
    End Function

    <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Never)> _
    Public Shared Sub OpenAccessEnhancedSetshipperID_Renamed(ByVal instance As Shipper, ByVal value As Integer)
        ' Writes go to the state manager whenever one is attached, without looking at the flags.
        ' The call passes absolute field number 2 + offset, the current field value and the new
        ' value, and returns without assigning the field here.
        Dim sm As SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
        If (sm IsNot Nothing) Then
            sm.setIntField(instance, 2 + Shipper.OpenAccessEnhancedInheritedFieldCount, instance.shipperID_Renamed, value)
            Exit Sub
        End If
        instance.shipperID_Renamed = value
    End Sub

    <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Never)> _
    Public Shared Function OpenAccessEnhancedGetcompanyName_Renamed(ByVal instance As Shipper) As String
        ' Goes to the state manager only when the flags are positive, a manager is attached and
        ' slot 0 is not yet loaded; the manager receives the current field value alongside the
        ' request. In every other case the raw field is returned. For example, a freshly
        ' constructed Shipper has flags 0 and no manager, so it returns its own field.
        If instance.OpenAccessEnhancedFlags > 0 Then
            Dim sm As SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
            If sm IsNot Nothing Then
                Dim fieldNo As Integer = 0 + OpenAccessEnhancedInheritedFieldCount
                If Not sm.isLoaded(instance, fieldNo) Then
                    Return sm.getStringField(instance, fieldNo, instance.companyName_Renamed)
                End If
            End If
        End If
        Return instance.companyName_Renamed
    End Function

    <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Never)> _
    Public Shared Sub OpenAccessEnhancedSetcompanyName_Renamed(ByVal instance As Shipper, ByVal value As String)
        ' With nonzero flags and an attached manager, setStringField receives slot 0 + offset with
        ' the old and new value, and Exit Sub leaves the field untouched. Otherwise, for example
        ' on a transient object, the field is assigned directly.
        If instance.OpenAccessEnhancedFlags <> 0S Then
            Dim sm As SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
            If sm IsNot Nothing Then
                sm.setStringField(instance, 0 + Shipper.OpenAccessEnhancedInheritedFieldCount, instance.companyName_Renamed, value)
                Exit Sub
            End If
        End If
        instance.companyName_Renamed = value
    End Sub

    <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Never)> _
    Public Shared Function OpenAccessEnhancedGetphone_Renamed(ByVal instance As Shipper) As String
        ' Same lazy-load path as the company name getter, but for slot 1 + offset.
        If instance.OpenAccessEnhancedFlags > 0 Then
            Dim sm As SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
            If sm IsNot Nothing Then
                Dim fieldNo As Integer = 1 + OpenAccessEnhancedInheritedFieldCount
                If Not sm.isLoaded(instance, fieldNo) Then
                    Return sm.getStringField(instance, fieldNo, instance.phone_Renamed)
                End If
            End If
        End If
        Return instance.phone_Renamed
    End Function

    <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Never)> _
    Public Shared Sub OpenAccessEnhancedSetphone_Renamed(ByVal instance As Shipper, ByVal value As String)
        ' Same routing as the company name setter, for slot 1.
        If instance.OpenAccessEnhancedFlags <> 0S Then
            Dim sm As SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
            If sm IsNot Nothing Then
                sm.setStringField(instance, 1 + Shipper.OpenAccessEnhancedInheritedFieldCount, instance.phone_Renamed, value)
                Exit Sub
            End If
        End If
        instance.phone_Renamed = value
    End Sub

    Public Sub New()
    End Sub

    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements ComponentModel.INotifyPropertyChanging.PropertyChanging
    ''' <summary>
    ''' Testing the backing delegate first avoids allocating event arguments when no handler is
    ''' attached.
    ''' </summary>
    Protected Overridable Sub OnPropertyChanging(ByVal propertyName As String)
        If Not (PropertyChangingEvent Is Nothing) Then
            RaiseEvent PropertyChanging(Me, New System.ComponentModel.PropertyChangingEventArgs(propertyName))
        End If
    End Sub

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements ComponentModel.INotifyPropertyChanged.PropertyChanged
    Protected Overridable Sub OnPropertyChanged(ByVal propertyName As String)
        If Not (PropertyChangedEvent Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub

    <FieldAliasAttribute("shipperID_Renamed")> _
    Public Property ShipperID() As Integer
        Get
            Return OpenAccessEnhancedGetshipperID_Renamed(Me)
        End Get
        Set(ByVal value As Integer)
            OnPropertyChanging("ShipperID")
            OpenAccessEnhancedSetshipperID_Renamed(Me, value)
            OnPropertyChanged("ShipperID")
        End Set
    End Property

    <FieldAliasAttribute("companyName_Renamed")> _
    Public Property CompanyName() As String
        Get
            Return OpenAccessEnhancedGetcompanyName_Renamed(Me)
        End Get
        Set(ByVal value As String)
            OnPropertyChanging("CompanyName")
            OpenAccessEnhancedSetcompanyName_Renamed(Me, value)
            OnPropertyChanged("CompanyName")
        End Set
    End Property

    <FieldAliasAttribute("phone_Renamed")> _
    Public Property Phone() As String
        Get
            Return OpenAccessEnhancedGetphone_Renamed(Me)
        End Get
        Set(ByVal value As String)
            OnPropertyChanging("Phone")
            OpenAccessEnhancedSetphone_Renamed(Me, value)
            OnPropertyChanged("Phone")
        End Set
    End Property

    <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Never)> _
    Public Function OpenAccessEnhancedIsPersistent() As Boolean Implements SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedIsPersistent
        If (OpenAccessEnhancedStateManager Is Nothing) Then
            Return False
        End If
        Return OpenAccessEnhancedStateManager.isPersistent(Me)
    End Function

    <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Never)> _
    Public Function OpenAccessEnhancedIsTransactional() As Boolean Implements SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedIsTransactional
        If (OpenAccessEnhancedStateManager Is Nothing) Then
            Return False
        End If
        Return OpenAccessEnhancedStateManager.isTransactional(Me)
    End Function

    <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Never)> _
    Public Function OpenAccessEnhancedIsNew() As Boolean Implements SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedIsNew
        If (OpenAccessEnhancedStateManager Is Nothing) Then
            Return False
        End If
        Return OpenAccessEnhancedStateManager.isNew(Me)
    End Function

    <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Never)> _
    Public Function OpenAccessEnhancedIsDirty() As Boolean Implements SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedIsDirty
        If (OpenAccessEnhancedStateManager Is Nothing) Then
            Return False
        End If
        Return OpenAccessEnhancedStateManager.isDirty(Me)
    End Function

    <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Never)> _
    Public Function OpenAccessEnhancedIsDeleted() As Boolean Implements SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedIsDeleted
        If (OpenAccessEnhancedStateManager Is Nothing) Then
            Return False
        End If
        Return OpenAccessEnhancedStateManager.isDeleted(Me)
    End Function

    <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Never)> _
    Public Sub OpenAccessEnhancedMakeDirty(ByVal fieldName As String) Implements SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedMakeDirty
        If (OpenAccessEnhancedStateManager Is Nothing) Then
            Exit Sub
        End If
        OpenAccessEnhancedStateManager.makeDirty(Me, fieldName)
    End Sub

    <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Never)> _
    Public Function OpenAccessEnhancedGetPersistenceManager() As SPI.IPersistenceManager Implements SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedGetPersistenceManager
        If (OpenAccessEnhancedStateManager Is Nothing) Then
            Return Nothing
        End If
        Return OpenAccessEnhancedStateManager.GetPersistenceManager(Me)
    End Function

    <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Never)> _
    Public Function OpenAccessEnhancedGetObjectId() As Object Implements SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedGetObjectId
        If (OpenAccessEnhancedStateManager Is Nothing) Then
            Return Nothing
        End If
        Return OpenAccessEnhancedStateManager.getObjectId(Me)
    End Function

    <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Never)> _
    Public Function OpenAccessEnhancedGetTransactionalObjectId() As Object Implements SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedGetTransactionalObjectId
        If (OpenAccessEnhancedStateManager Is Nothing) Then
            Return Nothing
        End If
        Return OpenAccessEnhancedStateManager.getTransactionalObjectId(Me)
    End Function

    <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Never)> _
    Public Overridable Sub OpenAccessEnhancedReplaceStateManager(ByVal sm As SPI.dataobjects.StateManager) Implements SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedReplaceStateManager
        If (OpenAccessEnhancedStateManager IsNot Nothing) Then
            Me.OpenAccessEnhancedStateManager = Me.OpenAccessEnhancedStateManager.replacingStateManager(Me, sm)
            Exit Sub
        End If
        Me.OpenAccessEnhancedStateManager = sm
    End Sub

    <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Never)> _
    Public Overridable Sub OpenAccessEnhancedReplaceField(ByVal fieldNumber As Integer) Implements SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedReplaceField
        Select Case fieldNumber - OpenAccessEnhancedInheritedFieldCount
            Case 0
                companyName_Renamed = OpenAccessEnhancedStateManager.replacingStringField(Me, fieldNumber)
            Case 1
                phone_Renamed = OpenAccessEnhancedStateManager.replacingStringField(Me, fieldNumber)
            Case 2
                shipperID_Renamed = OpenAccessEnhancedStateManager.replacingIntField(Me, fieldNumber)
            Case Else
                Throw New System.MemberAccessException("Internal error: struct slot access (replaceField_invalidSlotNumber, slot=-1)")
        End Select
    End Sub

    <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Never)> _
    Public Overridable Sub OpenAccessEnhancedProvideField(ByVal fieldNumber As Integer) Implements SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedProvideField
        Select Case fieldNumber - OpenAccessEnhancedInheritedFieldCount
            Case 0
                OpenAccessEnhancedStateManager.providedStringField(Me, fieldNumber, companyName_Renamed)
            Case 1
                OpenAccessEnhancedStateManager.providedStringField(Me, fieldNumber, phone_Renamed)
            Case 2
                OpenAccessEnhancedStateManager.providedIntField(Me, fieldNumber, shipperID_Renamed)
            Case Else
                Throw New System.MemberAccessException("Internal error: struct slot access (provideField_invalidSlotNumber, slot=-1)")
        End Select
    End Sub

    <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Never)> _
    Public Overridable Sub OpenAccessEnhancedCopyField(ByVal fieldNumber As Integer) Implements SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedCopyField
    End Sub

    <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Never)> _
    Public Sub OpenAccessEnhancedPreSerialize() Implements SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedPreSerialize
        If (Me.OpenAccessEnhancedStateManager Is Nothing) Then
            Exit Sub
        End If
        OpenAccessEnhancedStateManager.preSerialize(Me)
    End Sub

    <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Never)> _
    Public Overridable Sub OpenAccessEnhancedReplaceFlags() Implements SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedReplaceFlags
        If (Me.OpenAccessEnhancedStateManager Is Nothing) Then
            Exit Sub
        End If
        Me.OpenAccessEnhancedFlags = Me.OpenAccessEnhancedStateManager.replacingFlags(Me)
    End Sub

    <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Never)> _
    Public Sub OpenAccessEnhancedReplaceFields(ByVal fieldNumbers As Integer()) Implements SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedReplaceFields
        Dim i As Integer
        For i = 0 To fieldNumbers.Length - 1
            OpenAccessEnhancedReplaceField(fieldNumbers(i))
        Next
    End Sub

    <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Never)> _
    Public Sub OpenAccessEnhancedProvideFields(ByVal fieldNumbers As Integer()) Implements SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedProvideFields
        Dim i As Integer
        For i = 0 To fieldNumbers.Length - 1
            OpenAccessEnhancedProvideField(fieldNumbers(i))
        Next
    End Sub

    <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Never)> _
    Public Sub OpenAccessEnhancedCopyFields(ByVal source As Object, ByVal fieldNumbers As Integer()) Implements SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedCopyFields
    End Sub

    ''' <summary>
    ''' The order of the fields array must match the slot numbers in the Select Case blocks and
    ''' accessors: companyName 0, phone 1, shipperID 2. The type is registered with no superclass
    ''' and a prototype instance, which runs the instance constructor inside this shared
    ''' constructor.
    ''' </summary>
    Shared Sub New()
        OpenAccessEnhancedSlotCount = 3
        OpenAccessEnhancedInheritedFieldCount = 0
        Dim fields(2) As System.Reflection.FieldInfo
        fields(0) = GetType(Shipper).GetField("companyName_Renamed", System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance)
        fields(1) = GetType(Shipper).GetField("phone_Renamed", System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance)
        fields(2) = GetType(Shipper).GetField("shipperID_Renamed", System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance)
        Dim superclass As Type = Nothing
        RT.PersistentClassesRegistry.RegisterType(GetType(Shipper), fields, superclass, New Shipper())
    End Sub

    <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Never)> _
    Public Shared Function OpenAccessEnhancedGetManagedFieldCount() As Integer
        Return OpenAccessEnhancedSlotCount + OpenAccessEnhancedInheritedFieldCount
    End Function

    <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Never)> _
    Public Overridable Sub OpenAccessEnhancedCopyKeyFieldsToObjectId(ByVal supplier As SPI.dataobjects.ObjectIdFieldSupplier, ByVal oid As Object) Implements SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedCopyKeyFieldsToObjectId
    End Sub

    <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Never)> _
    Public Overridable Sub OpenAccessEnhancedCopyKeyFieldsToObjectId(ByVal oid As Object) Implements SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedCopyKeyFieldsToObjectId
        Dim typedId As RT.OID.IntIdentity = CType(oid, RT.OID.IntIdentity)
        Throw New System.MemberAccessException("Called CopyKeyFieldsToOjectId with Single Field Id.")
    End Sub

    <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Never)> _
    Public Overridable Sub OpenAccessEnhancedCopyKeyFieldsFromObjectId(ByVal consumer As SPI.dataobjects.ObjectIdFieldConsumer, ByVal oid As Object) Implements SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedCopyKeyFieldsFromObjectId
    End Sub

    <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Never)> _
    Protected Overridable Sub OpenAccessEnhancedCopyKeyFieldsFromObjectId(ByVal oid As Object)
        Dim typedId As RT.OID.IntIdentity = CType(oid, RT.OID.IntIdentity)
        shipperID_Renamed = typedId.getKey()
    End Sub

    <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Never)> _
    Public Overridable Function OpenAccessEnhancedNewObjectIdInstance() As Object Implements SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedNewObjectIdInstance
        Return New RT.OID.IntIdentity(GetType(Shipper), shipperID_Renamed)
    End Function

    <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Never)> _
    Public Overridable Function OpenAccessEnhancedNewObjectIdInstance(ByVal key As String) As Object Implements SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedNewObjectIdInstance
        Return New RT.OID.IntIdentity(GetType(Shipper), key)
    End Function

    <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Never)> _
    Public Overridable Function OpenAccessEnhancedNewInstance(ByVal sm As SPI.dataobjects.StateManager, ByVal oid As Object) As SPI.dataobjects.PersistenceCapable Implements SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedNewInstance
        Dim instance As Shipper = New Shipper()
        instance.OpenAccessEnhancedReplaceStateManager(sm)
        instance.OpenAccessEnhancedReplaceFlags()
        instance.OpenAccessEnhancedCopyKeyFieldsFromObjectId(oid)
        Return instance
    End Function

    <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Never)> _
    Public Overridable Function OpenAccessEnhancedNewInstance(ByVal sm As SPI.dataobjects.StateManager) As SPI.dataobjects.PersistenceCapable Implements SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedNewInstance
        Dim instance As Shipper = New Shipper()
        instance.OpenAccessEnhancedReplaceStateManager(sm)
        instance.OpenAccessEnhancedReplaceFlags()
        Return instance
    End Function

    <System.ComponentModel.EditorBrowsableAttribute(ComponentModel.EditorBrowsableState.Never)> _
    Protected Overridable Function OpenAccessEnhancedMemberwiseClone() As Object Implements SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedMemberwiseClone
        OpenAccessEnhancedPreSerialize()
        Dim clone As Shipper = DirectCast(MemberwiseClone(), Shipper)
        clone.OpenAccessEnhancedFlags = 1S
        clone.OpenAccessEnhancedStateManager = Nothing
        Return clone
    End Function
End Class
End Namespace
