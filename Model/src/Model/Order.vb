Imports Telerik.OpenAccess
Imports System.Reflection
Imports Telerik.OpenAccess.Query

Namespace Model
''' <summary>
''' IdentityField names the key field by string. It must stay orderID_Renamed, the same field that
''' NewObjectIdInstance and CopyKeyFieldsFromObjectId use for the IntIdentity key.
''' </summary>
<Telerik.OpenAccess.PersistentAttribute(IdentityField:="orderID_Renamed"), System.Serializable()>  _
Public Class Order
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged, Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable
	#Region "Fields"

    ''' <summary>
    ''' The _Renamed fields are referenced by string in the identity attribute, the registration
    ''' list and the FieldAlias attributes, so a rename must be made in all of them.
    ''' </summary>
    Private orderID_Renamed As Integer
    ''' <summary>
    ''' Slot numbers come from the name order in the shared constructor, not from this declaration
    ''' order. So freight_Renamed is slot 2, while orderID_Renamed, declared first, is slot 5. The
    ''' nullable Decimal and DateTime fields travel through the object variants of the state manager
    ''' calls and are cast back to their nullable type with CType when they come in.
    ''' </summary>
    Private freight_Renamed As System.Nullable(Of Decimal)
    Private orderDate_Renamed As System.Nullable(Of DateTime)
    Private requiredDate_Renamed As System.Nullable(Of DateTime)
    ''' <summary>
    ''' The six string fields hold slots 7 to 12. They are the only fields that use the string
    ''' variants of the state manager calls, in ReplaceField and ProvideField as well as in their
    ''' own getters and setters.
    ''' </summary>
    Private shipAddress_Renamed As String
    Private shipCity_Renamed As String
    Private shipCountry_Renamed As String
    Private shipName_Renamed As String
    Private shipPostalCode_Renamed As String
    Private shipRegion_Renamed As String
    Private shippedDate_Renamed As System.Nullable(Of DateTime)
    ''' <summary>
    ''' The three single references are customer_Renamed in slot 0, employee_Renamed in slot 1 and
    ''' shipper_Renamed in slot 14. Their accessors ignore the flags and depend only on whether a
    ''' state manager is attached.
    ''' </summary>
    Private customer_Renamed As Customer
    Private employee_Renamed As Employee
    Private shipper_Renamed As Shipper
	''' <summary>
	''' Slot 4. The public constructor fills it with an empty List, and OrderDetails exposes it
	''' read-only. Outside code can change the contents of the list, but it can replace the list
	''' itself only through OpenAccessEnhancedSetorderDetail or ReplaceField.
	''' </summary>
	<Telerik.OpenAccess.DependAttribute()>  _
    Private orderDetail As System.Collections.Generic.IList(Of OrderDetail)
	''' <summary>
	''' Added to every own slot number before that number reaches the state manager, and subtracted
	''' again in ReplaceField and ProvideField. The shared constructor sets it to 0, so absolute and
	''' own slot numbers are equal for Order.
	''' </summary>
	Private Shared ReadOnly OpenAccessEnhancedInheritedFieldCount As Integer
	<System.NonSerialized()>  _
	Protected OpenAccessEnhancedStateManager As  Telerik.OpenAccess.SPI.dataobjects.StateManager
	<System.NonSerialized()>  _
	Protected OpenAccessEnhancedFlags As Short
	''' <summary>
	''' The number of slots Order declares itself, 15. It matches the FieldInfo array and the cases
	''' 0 to 14 in ReplaceField and ProvideField.
	''' </summary>
	Private Shared ReadOnly OpenAccessEnhancedSlotCount As Integer
	

	'========================================================================
	'= For OpenAccess internal usage only.                                  =
	'= Do not add, change or remove any of the next attributes or methods!  =
	'===================================================================BO===

#Region "Inserted by OpenAccess: DO NOT CHANGE"
#Region "OpenAccess Interface"
<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
Public Function OpenAccessEnhancedIsPersistent() As Boolean Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedIsPersistent
		' With no state manager attached, as on a new or deserialized order, every status query
		' returns False and the id and manager lookups return Nothing.
		If (OpenAccessEnhancedStateManager Is Nothing) Then Return False
		' Order keeps no status of its own, so the answer comes entirely from the attached state
		' manager.
		Return OpenAccessEnhancedStateManager.isPersistent(Me)
End Function

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
Public Function OpenAccessEnhancedIsTransactional() As Boolean Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedIsTransactional
		If (OpenAccessEnhancedStateManager Is Nothing) Then Return False
		Return OpenAccessEnhancedStateManager.isTransactional(Me)
End Function

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
Public Function OpenAccessEnhancedIsNew() As Boolean Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedIsNew
		If (OpenAccessEnhancedStateManager Is Nothing) Then Return False
		Return OpenAccessEnhancedStateManager.isNew(Me)
End Function

''' <summary>
''' The state manager can track changes because, when it is engaged, each setter below hands the
''' write to it through its set calls and does not assign the field on this instance.
''' </summary>
<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
Public Function OpenAccessEnhancedIsDirty() As Boolean Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedIsDirty
		If (OpenAccessEnhancedStateManager Is Nothing) Then Return False
		Return OpenAccessEnhancedStateManager.isDirty(Me)
End Function

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
Public Function OpenAccessEnhancedIsDeleted() As Boolean Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedIsDeleted
		If (OpenAccessEnhancedStateManager Is Nothing) Then Return False
		Return OpenAccessEnhancedStateManager.isDeleted(Me)
End Function

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
Public Sub OpenAccessEnhancedMakeDirty(ByVal s As String) Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedMakeDirty
		' Does nothing on a detached instance.
		If (OpenAccessEnhancedStateManager Is Nothing) Then Return
		' The field name s is passed on unchanged. Order neither checks it nor maps it to a slot.
		OpenAccessEnhancedStateManager.makeDirty(Me, s)
End Sub

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
Public Function OpenAccessEnhancedGetPersistenceManager() As Telerik.OpenAccess.SPI.IPersistenceManager Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedGetPersistenceManager
		If (OpenAccessEnhancedStateManager Is Nothing) Then Return Nothing
		' Returns Nothing on a detached order, so callers must check the result before using the
		' manager.
		Return OpenAccessEnhancedStateManager.GetPersistenceManager(Me)		
End Function

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
Public Function OpenAccessEnhancedGetObjectId() As Object Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedGetObjectId
		If (OpenAccessEnhancedStateManager Is Nothing) Then Return Nothing
		' This id is whatever the state manager holds. NewObjectIdInstance instead builds a fresh
		' one from the current orderID_Renamed.
		Return OpenAccessEnhancedStateManager.getObjectId(Me)	
End Function

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
Public Function OpenAccessEnhancedGetTransactionalObjectId() As Object Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedGetTransactionalObjectId
		If (OpenAccessEnhancedStateManager Is Nothing) Then Return Nothing
		' The transactional id also comes only from the state manager and is Nothing when none is
		' attached.
		Return OpenAccessEnhancedStateManager.getTransactionalObjectId(Me)		
End Function

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
Public Overridable Sub OpenAccessEnhancedReplaceStateManager(ByVal sm As Telerik.OpenAccess.SPI.dataobjects.StateManager) Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedReplaceStateManager
		' When a manager is already attached, the field takes whatever that manager's
		' replacingStateManager returns, not sm itself.
		If (Not Me.OpenAccessEnhancedStateManager Is Nothing) Then
			Me.OpenAccessEnhancedStateManager = Me.OpenAccessEnhancedStateManager.replacingStateManager(Me, sm)
		Else 
			' A detached instance, such as one just built by NewInstance or a clone, takes sm as
			' given, including Nothing.
			Me.OpenAccessEnhancedStateManager = sm
		End If
End Sub

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
Public Overridable Sub OpenAccessEnhancedReplaceField(ByVal index As Integer) Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedReplaceField
		' index is the absolute slot number. Subtracting the inherited count gives the slot within
		' Order, while the state manager still receives the absolute index. With no inherited
		' fields both are the same, so index 5 is orderID_Renamed. Numbers outside 0 to 14 throw
		' MemberAccessException.
		Dim fieldNumberWithInhericance As Integer = index - OpenAccessEnhancedInheritedFieldCount
		Select Case fieldNumberWithInhericance
			' Each CType throws InvalidCastException if the state manager hands back a value of
			' another type for that slot. For that reason the slot order here, in ProvideField and
			' in the registered field list must agree.
			Case 0 : customer_Renamed = CType(Me.OpenAccessEnhancedStateManager.replacingObjectField(Me, index), Model.Customer) 
			Case 1 : employee_Renamed = CType(Me.OpenAccessEnhancedStateManager.replacingObjectField(Me, index), Model.Employee) 
			Case 2 : freight_Renamed = CType(Me.OpenAccessEnhancedStateManager.replacingObjectField(Me, index), System.Nullable(Of System.Decimal)) 
			Case 3 : orderDate_Renamed = CType(Me.OpenAccessEnhancedStateManager.replacingObjectField(Me, index), System.Nullable(Of System.DateTime)) 
			Case 4 : orderDetail = CType(Me.OpenAccessEnhancedStateManager.replacingObjectField(Me, index), System.Collections.Generic.IList(Of Model.OrderDetail)) 
			' orderID_Renamed is the only Integer slot and uses the int variant. Strings use the
			' string variant, and everything else, including the nullable values, goes through the
			' object variant with a cast. ProvideField must use the same variant for each slot.
			Case 5 : orderID_Renamed = Me.OpenAccessEnhancedStateManager.replacingIntField(Me, index) 
			' Slots 6 and 13 hold DateTime values but go through the object variant. A returned
			' Nothing becomes an empty nullable after CType.
			Case 6 : requiredDate_Renamed = CType(Me.OpenAccessEnhancedStateManager.replacingObjectField(Me, index), System.Nullable(Of System.DateTime)) 
			Case 7 : shipAddress_Renamed = Me.OpenAccessEnhancedStateManager.replacingStringField(Me, index) 
			Case 8 : shipCity_Renamed = Me.OpenAccessEnhancedStateManager.replacingStringField(Me, index) 
			Case 9 : shipCountry_Renamed = Me.OpenAccessEnhancedStateManager.replacingStringField(Me, index) 
			Case 10 : shipName_Renamed = Me.OpenAccessEnhancedStateManager.replacingStringField(Me, index) 
			Case 11 : shipPostalCode_Renamed = Me.OpenAccessEnhancedStateManager.replacingStringField(Me, index) 
			Case 12 : shipRegion_Renamed = Me.OpenAccessEnhancedStateManager.replacingStringField(Me, index) 
			Case 13 : shippedDate_Renamed = CType(Me.OpenAccessEnhancedStateManager.replacingObjectField(Me, index), System.Nullable(Of System.DateTime)) 
			' Slot 14 is the last case. Adding a persistent field means adding a case here and in
			' ProvideField, adding an entry in the shared constructor and raising the slot count.
			Case 14 : shipper_Renamed = CType(Me.OpenAccessEnhancedStateManager.replacingObjectField(Me, index), Model.Shipper) 
			Case Else
				' Reached for any own slot below 0 or above 14. With no inherited fields that
				' means an index such as 15 or -1.
				Throw New System.MemberAccessException("Internal error: struct slot access (replaceField_invalidSlotNumber, slot=-1)")
		End Select
End Sub

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
Public Overridable Sub OpenAccessEnhancedProvideField(ByVal index As Integer) Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedProvideField
		' Hands each field's current value to the state manager. The mapping from slot to field
		' must mirror ReplaceField exactly.
		Dim fieldNumberWithInhericance As Integer = index - OpenAccessEnhancedInheritedFieldCount
		Select Case fieldNumberWithInhericance
			' ProvideField only reads fields and never assigns them, so calling it leaves the
			' instance unchanged.
			Case 0 : Me.OpenAccessEnhancedStateManager.providedObjectField(Me, index, customer_Renamed) 
			Case 1 : Me.OpenAccessEnhancedStateManager.providedObjectField(Me, index, employee_Renamed) 
			Case 2 : Me.OpenAccessEnhancedStateManager.providedObjectField(Me, index, freight_Renamed) 
			Case 3 : Me.OpenAccessEnhancedStateManager.providedObjectField(Me, index, orderDate_Renamed) 
			Case 4 : Me.OpenAccessEnhancedStateManager.providedObjectField(Me, index, orderDetail) 
			' The ID goes out through providedIntField, which matches replacingIntField in
			' ReplaceField for the same slot.
			Case 5 : Me.OpenAccessEnhancedStateManager.providedIntField(Me, index, orderID_Renamed) 
			Case 6 : Me.OpenAccessEnhancedStateManager.providedObjectField(Me, index, requiredDate_Renamed) 
			Case 7 : Me.OpenAccessEnhancedStateManager.providedStringField(Me, index, shipAddress_Renamed) 
			Case 8 : Me.OpenAccessEnhancedStateManager.providedStringField(Me, index, shipCity_Renamed) 
			Case 9 : Me.OpenAccessEnhancedStateManager.providedStringField(Me, index, shipCountry_Renamed) 
			Case 10 : Me.OpenAccessEnhancedStateManager.providedStringField(Me, index, shipName_Renamed) 
			Case 11 : Me.OpenAccessEnhancedStateManager.providedStringField(Me, index, shipPostalCode_Renamed) 
			Case 12 : Me.OpenAccessEnhancedStateManager.providedStringField(Me, index, shipRegion_Renamed) 
			Case 13 : Me.OpenAccessEnhancedStateManager.providedObjectField(Me, index, shippedDate_Renamed) 
			Case 14 : Me.OpenAccessEnhancedStateManager.providedObjectField(Me, index, shipper_Renamed) 
			Case Else
				' The same range rule as ReplaceField applies: any own slot outside 0 to 14
				' throws.
				Throw New System.MemberAccessException("Internal error: struct slot access (provideField_invalidSlotNumber, slot=-1)")
		End Select
End Sub

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
Public Overridable Sub OpenAccessEnhancedCopyField(ByVal index As Integer) Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedCopyField
End Sub

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
Public Sub OpenAccessEnhancedPreSerialize() Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedPreSerialize
		' MemberwiseClone calls this before copying. On a detached order there is no manager to
		' prepare, so the call does nothing.
		If Not Me.OpenAccessEnhancedStateManager Is Nothing Then 
			Me.OpenAccessEnhancedStateManager.preSerialize(Me)
		End If
End Sub

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
Public Overridable Sub OpenAccessEnhancedReplaceFlags() Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedReplaceFlags
		' The flags value comes from the state manager, and that value decides whether the scalar
		' getters and setters below consult the manager at all.
		If NOT Me.OpenAccessEnhancedStateManager Is Nothing Then
			Me.OpenAccessEnhancedFlags = Me.OpenAccessEnhancedStateManager.replacingFlags(Me)
		Else
			Me.OpenAccessEnhancedFlags = OpenAccessEnhancedFlags
		End If
End Sub

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
Public Sub OpenAccessEnhancedReplaceFields(ByVal fieldNumbers As System.Int32()) Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedReplaceFields
		dim i as Integer
		' Fields are replaced in array order. An empty array does nothing, and Nothing throws
		' NullReferenceException at Length. An invalid number stops the loop partway: for {5, 7,
		' 20}, orderID_Renamed and shipAddress_Renamed are already replaced when slot 20 throws.
		for i = 0 To fieldNumbers.Length - 1 Step 1		
			OpenAccessEnhancedReplaceField(fieldNumbers(i))
		Next i		
End Sub

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
Public Sub OpenAccessEnhancedProvideFields(ByVal fieldNumbers As System.Int32()) Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedProvideFields
		dim i as Integer
		' The order and the failure behaviour are the same as in ReplaceFields. For {0, 99}, the
		' customer reference has already been handed over when 99 throws MemberAccessException.
		for i = 0 To fieldNumbers.Length - 1 Step 1		
			OpenAccessEnhancedProvideField(fieldNumbers(i))
		Next i		
End Sub

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
Public Sub OpenAccessEnhancedCopyFields(ByVal sourceObject As Object, ByVal fieldNumbers As System.Int32()) Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedCopyFields
		' Do nothing
End Sub

''' <summary>
''' Registers Order with the mapping library. The slot count, the inherited count and the 15
''' FieldInfo entries must all agree with the slot numbers used in ReplaceField, ProvideField and
''' every accessor below. Dim fields(14) gives indices 0 to 14, which is 15 entries.
''' </summary>
Shared Sub New()
		' Shared ReadOnly fields can be assigned only in the shared constructor, which runs once
		' before Order is first used.
		OpenAccessEnhancedSlotCount = 15
		OpenAccessEnhancedInheritedFieldCount = 0
		Dim fields(14) As System.Reflection.FieldInfo
		' Entries are listed in ordinal order of field name, so slot 0 is customer_Renamed and
		' slot 14 is shipper_Renamed. Keeping that order means a new field shifts every later slot
		' number, and each numbered accessor must change with it. Fields are looked up by name
		' string, so renaming a field without changing its string here leaves Nothing in that
		' slot.
		fields(0) = GetType(Model.Order).GetField("customer_Renamed", System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance)
		fields(1) = GetType(Model.Order).GetField("employee_Renamed", System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance)
		fields(2) = GetType(Model.Order).GetField("freight_Renamed", System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance)
		fields(3) = GetType(Model.Order).GetField("orderDate_Renamed", System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance)
		fields(4) = GetType(Model.Order).GetField("orderDetail", System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance)
		fields(5) = GetType(Model.Order).GetField("orderID_Renamed", System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance)
		fields(6) = GetType(Model.Order).GetField("requiredDate_Renamed", System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance)
		' Every lookup uses the NonPublic and Instance binding flags, which match the Private
		' instance fields declared above. A field made Public or Shared would not be found, and
		' GetField would return Nothing for it.
		fields(7) = GetType(Model.Order).GetField("shipAddress_Renamed", System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance)
		fields(8) = GetType(Model.Order).GetField("shipCity_Renamed", System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance)
		fields(9) = GetType(Model.Order).GetField("shipCountry_Renamed", System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance)
		fields(10) = GetType(Model.Order).GetField("shipName_Renamed", System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance)
		fields(11) = GetType(Model.Order).GetField("shipPostalCode_Renamed", System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance)
		fields(12) = GetType(Model.Order).GetField("shipRegion_Renamed", System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance)
		fields(13) = GetType(Model.Order).GetField("shippedDate_Renamed", System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance)
		fields(14) = GetType(Model.Order).GetField("shipper_Renamed", System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance)
		Dim superclass As System.Type = Nothing
		' Both counts are assigned before this line because New Model.Order() runs the instance
		' constructor while the shared constructor is still running. Superclass is Nothing because
		' Order has no persistent base type, which matches the inherited field count of 0.
		Telerik.OpenAccess.RT.PersistentClassesRegistry.RegisterType(GetType(Model.Order), fields, superclass, New Model.Order())
End Sub

''' <summary>
''' Shared, so it is called on the type rather than on an instance and needs no state manager.
''' </summary>
<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
Public Shared Function OpenAccessEnhancedGetManagedFieldCount() As Integer
			' 15 own slots plus 0 inherited gives 15, the size of the registered field array.
			return OpenAccessEnhancedSlotCount + OpenAccessEnhancedInheritedFieldCount
End Function

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
Public Overridable Sub OpenAccessEnhancedCopyKeyFieldsToObjectId(ByVal [of] As Telerik.OpenAccess.SPI.dataobjects.ObjectIdFieldSupplier, ByVal oid as Object) Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedCopyKeyFieldsToObjectId
	' Do nothing
End Sub

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
Public Overridable Sub OpenAccessEnhancedCopyKeyFieldsToObjectId(ByVal oid as Object) Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedCopyKeyFieldsToObjectId
	  ' Every call ends in an exception. An oid that is not an IntIdentity throws
	  ' InvalidCastException here; Nothing or an IntIdentity reaches the MemberAccessException on
	  ' the next line.
	  Dim typedId As Telerik.OpenAccess.RT.OID.IntIdentity = CType(oid, Telerik.OpenAccess.RT.OID.IntIdentity)
	  Throw New System.MemberAccessException("Called CopyKeyFieldsToOjectId with Single Field Id.")
End Sub

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
Public Overridable Sub OpenAccessEnhancedCopyKeyFieldsFromObjectId(ByVal [of] As Telerik.OpenAccess.SPI.dataobjects.ObjectIdFieldConsumer, ByVal oid as Object) Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedCopyKeyFieldsFromObjectId
	' Do nothing
End Sub

''' <summary>
''' Protected and not part of the interface. Within this class only NewInstance with keys calls it,
''' after the state manager and flags are set.
''' </summary>
<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
Protected Overridable Sub OpenAccessEnhancedCopyKeyFieldsFromObjectId(ByVal oid as Object)
	' The object id must be an IntIdentity, and its key becomes orderID_Renamed. Any other type
	' throws InvalidCastException, and Nothing throws NullReferenceException at getKey.
	Dim typedId As Telerik.OpenAccess.RT.OID.IntIdentity = CType(oid, Telerik.OpenAccess.RT.OID.IntIdentity)
	' Assigned straight to the field, bypassing OpenAccessEnhancedSetorderID_Renamed, so the state
	' manager is not told of this write.
	Me.orderID_Renamed = typedId.getKey()
End Sub

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
Public Overridable Function OpenAccessEnhancedNewObjectIdInstance() As Object Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedNewObjectIdInstance
	' Builds the object id from the current orderID_Renamed, so an order whose ID is still 0
	' yields an id with key 0.
	Return New Telerik.OpenAccess.RT.OID.IntIdentity(GetType(Model.Order), Me.orderID_Renamed)
End Function

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
Public Overridable Function OpenAccessEnhancedNewObjectIdInstance(ByVal id as String) As Object Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedNewObjectIdInstance
	' The string id is handed to IntIdentity unchanged. Order does not parse or check it, and
	' orderID_Renamed is left untouched.
	Return New Telerik.OpenAccess.RT.OID.IntIdentity(GetType(Model.Order), id)
End Function

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
Public Overridable Function OpenAccessEnhancedNewInstance(ByVal sm As Telerik.OpenAccess.SPI.dataobjects.StateManager, ByVal keys as Object) As Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedNewInstance
	' The steps run in a fixed order. The constructor first fills orderDetail directly while no
	' manager is attached, then sm and its flags are set, and only then is the key copied. With
	' keys an IntIdentity of key 42, the result has orderID_Renamed 42 and whatever flags sm
	' supplied.
	Dim instance As Model.Order = New Model.Order()
	instance.OpenAccessEnhancedReplaceStateManager(sm)
	' Flags are fetched after the manager is attached, so ReplaceFlags takes the manager branch.
	' Called before that point, it would leave the flags at 0.
	instance.OpenAccessEnhancedReplaceFlags()
	instance.OpenAccessEnhancedCopyKeyFieldsFromObjectId(keys)
	Return instance
End Function

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
Public Overridable Function OpenAccessEnhancedNewInstance(ByVal sm As Telerik.OpenAccess.SPI.dataobjects.StateManager) As Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedNewInstance
	' Creates an instance for the state manager with no key. Unlike the overload with keys,
	' orderID_Renamed stays 0 until it is set.
	Dim instance As Model.Order = New Model.Order		
	' The parameterless constructor has already filled orderDetail with an empty list before the
	' state manager is attached here.
	instance.OpenAccessEnhancedReplaceStateManager(sm)
	instance.OpenAccessEnhancedReplaceFlags()
	Return instance
End Function

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
Protected Overridable Function OpenAccessEnhancedMemberwiseClone() As Object Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedMemberwiseClone
	' Lets any attached state manager prepare this instance before its fields are copied.
	Me.OpenAccessEnhancedPreSerialize()	
	' MemberwiseClone copies fields shallowly. The clone therefore shares this order's detail list
	' and its customer, employee and shipper objects rather than getting copies of them.
	Dim clone As Model.Order = CType(Me.MemberwiseClone(), Model.Order)
	' A flags value of 1 is positive, so the clone's scalar getters and setters take the
	' state-manager branch. With the manager cleared on the next line, they fall back to the
	' fields.
	clone.OpenAccessEnhancedFlags = 1
	' The clone starts detached, and its status queries return False until ReplaceStateManager
	' attaches a manager.
	clone.OpenAccessEnhancedStateManager = Nothing
	Return clone
End Function

#End Region
#End Region

#End Region

#Region " Field Access "

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
Public Shared Function OpenAccessEnhancedGetorderID_Renamed(ByVal instance As Order) As Integer
		' Unlike the other getters, this one reads the field directly with no load check, so
		' reading OrderID never fetches through the state manager.
		Return instance.orderID_Renamed
End Function

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
Public Shared Sub OpenAccessEnhancedSetorderID_Renamed(ByVal instance As Order, ByVal value As Integer)
		' Unlike the other scalar setters, this one ignores the flags and routes through any
		' attached state manager. Slot 5 is orderID_Renamed.
		Dim sm As Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
		' With a manager attached, the field is not assigned here and setIntField receives both
		' the old and the new ID. Without a manager, the new value is stored directly.
		If Not sm Is Nothing Then sm.setIntField(Instance, 5 + OpenAccessEnhancedInheritedFieldCount, instance.orderID_Renamed, Value) Else instance.orderID_Renamed = Value
End Sub

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
Public Shared Function OpenAccessEnhancedGetfreight_Renamed(ByVal instance As Order) As System.Nullable(Of Decimal)
		' A flags value of 0 or less reads the field directly even when a state manager is
		' attached. Otherwise, a slot the state manager reports as not loaded is read through
		' getObjectField, and a loaded slot returns the field as it is.
		if instance.OpenAccessEnhancedFlags > 0 then 
			Dim sm As Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
			if not sm Is Nothing then
				Dim fieldNumberWithInhericance As Integer = 2 + OpenAccessEnhancedInheritedFieldCount
				' The current field value is passed as the third argument, and the result is cast
				' back to the nullable type. The field on this instance is not updated by this
				' read.
				if not sm.isLoaded(Instance, fieldNumberWithInhericance) then return 	CType(sm.getObjectField(Instance, fieldNumberWithInhericance, instance.freight_Renamed), System.Nullable(Of System.Decimal))
			End If
		End If
		' Reached when flags are 0 or less, when no manager is attached, or when slot 2 is already
		' loaded. For example, flags 1 with a manager that reports slot 2 as loaded returns the
		' field.
		Return instance.freight_Renamed
End Function

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
Public Shared Sub OpenAccessEnhancedSetfreight_Renamed(ByVal instance As Order, ByVal value As System.Nullable(Of Decimal))
		' Writes go through the state manager whenever flags are non-zero and one is attached. In
		' that case the field is not assigned here; the state manager receives the old and the new
		' value. A negative flags value therefore reads directly in the getter but still routes
		' writes through the state manager.
		if instance.OpenAccessEnhancedFlags <> 0 then
			Dim sm as Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
			if not sm Is Nothing then
				' setObjectField receives the old freight value and the new one, and this method
				' then returns without assigning the field.
				sm.setObjectField(Instance, 2 + OpenAccessEnhancedInheritedFieldCount, instance.freight_Renamed, Value)
				Return 
			End If
		End If	
		' Reached when flags are 0 or no manager is attached, as on a new or deserialized order.
		instance.freight_Renamed = Value
End Sub

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
Public Shared Function OpenAccessEnhancedGetorderDate_Renamed(ByVal instance As Order) As System.Nullable(Of DateTime)
		if instance.OpenAccessEnhancedFlags > 0 then 
			Dim sm As Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
			if not sm Is Nothing then
				' Slot 3 is orderDate_Renamed. With flags 1 and slot 3 not loaded, the date comes
				' from getObjectField; in every other case the field is returned.
				Dim fieldNumberWithInhericance As Integer = 3 + OpenAccessEnhancedInheritedFieldCount
				if not sm.isLoaded(Instance, fieldNumberWithInhericance) then return 	CType(sm.getObjectField(Instance, fieldNumberWithInhericance, instance.orderDate_Renamed), System.Nullable(Of System.DateTime))
			End If
		End If
		Return instance.orderDate_Renamed
End Function

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
Public Shared Sub OpenAccessEnhancedSetorderDate_Renamed(ByVal instance As Order, ByVal value As System.Nullable(Of DateTime))
		if instance.OpenAccessEnhancedFlags <> 0 then
			Dim sm as Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
			if not sm Is Nothing then
				' Routed the same way as freight. With non-zero flags and a manager attached, the
				' manager receives slot 3 with the old and the new date, and this method leaves
				' the field as it is.
				sm.setObjectField(Instance, 3 + OpenAccessEnhancedInheritedFieldCount, instance.orderDate_Renamed, Value)
				Return 
			End If
		End If	
		instance.orderDate_Renamed = Value
End Sub

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
Public Shared Function OpenAccessEnhancedGetrequiredDate_Renamed(ByVal instance As Order) As System.Nullable(Of DateTime)
		if instance.OpenAccessEnhancedFlags > 0 then 
			Dim sm As Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
			if not sm Is Nothing then
				' Slot 6, requiredDate_Renamed, uses the same load check as the other scalar
				' getters.
				Dim fieldNumberWithInhericance As Integer = 6 + OpenAccessEnhancedInheritedFieldCount
				if not sm.isLoaded(Instance, fieldNumberWithInhericance) then return 	CType(sm.getObjectField(Instance, fieldNumberWithInhericance, instance.requiredDate_Renamed), System.Nullable(Of System.DateTime))
			End If
		End If
		Return instance.requiredDate_Renamed
End Function

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
Public Shared Sub OpenAccessEnhancedSetrequiredDate_Renamed(ByVal instance As Order, ByVal value As System.Nullable(Of DateTime))
		if instance.OpenAccessEnhancedFlags <> 0 then
			Dim sm as Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
			if not sm Is Nothing then
				sm.setObjectField(Instance, 6 + OpenAccessEnhancedInheritedFieldCount, instance.requiredDate_Renamed, Value)
				Return 
			End If
		End If	
		instance.requiredDate_Renamed = Value
End Sub

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
Public Shared Function OpenAccessEnhancedGetshipAddress_Renamed(ByVal instance As Order) As String
		if instance.OpenAccessEnhancedFlags > 0 then 
			Dim sm As Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
			if not sm Is Nothing then
				Dim fieldNumberWithInhericance As Integer = 7 + OpenAccessEnhancedInheritedFieldCount
				' Strings are read through getStringField, so no cast is needed, unlike for the
				' nullable fields.
				if not sm.isLoaded(Instance, fieldNumberWithInhericance) then return 	sm.getStringField(Instance, fieldNumberWithInhericance, instance.shipAddress_Renamed)
			End If
		End If
		Return instance.shipAddress_Renamed
End Function

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
Public Shared Sub OpenAccessEnhancedSetshipAddress_Renamed(ByVal instance As Order, ByVal value As String)
		if instance.OpenAccessEnhancedFlags <> 0 then
			Dim sm as Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
			if not sm Is Nothing then
				' String writes go through setStringField, the same variant that ProvideField and
				' ReplaceField use for slots 7 to 12.
				sm.setStringField(Instance, 7 + OpenAccessEnhancedInheritedFieldCount, instance.shipAddress_Renamed, Value)
				Return 
			End If
		End If	
		instance.shipAddress_Renamed = Value
End Sub

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
Public Shared Function OpenAccessEnhancedGetshipCity_Renamed(ByVal instance As Order) As String
		if instance.OpenAccessEnhancedFlags > 0 then 
			Dim sm As Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
			if not sm Is Nothing then
				Dim fieldNumberWithInhericance As Integer = 8 + OpenAccessEnhancedInheritedFieldCount
				if not sm.isLoaded(Instance, fieldNumberWithInhericance) then return 	sm.getStringField(Instance, fieldNumberWithInhericance, instance.shipCity_Renamed)
			End If
		End If
		Return instance.shipCity_Renamed
End Function

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
Public Shared Sub OpenAccessEnhancedSetshipCity_Renamed(ByVal instance As Order, ByVal value As String)
		if instance.OpenAccessEnhancedFlags <> 0 then
			Dim sm as Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
			if not sm Is Nothing then
				sm.setStringField(Instance, 8 + OpenAccessEnhancedInheritedFieldCount, instance.shipCity_Renamed, Value)
				Return 
			End If
		End If	
		instance.shipCity_Renamed = Value
End Sub

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
Public Shared Function OpenAccessEnhancedGetshipCountry_Renamed(ByVal instance As Order) As String
		if instance.OpenAccessEnhancedFlags > 0 then 
			Dim sm As Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
			if not sm Is Nothing then
				Dim fieldNumberWithInhericance As Integer = 9 + OpenAccessEnhancedInheritedFieldCount
				if not sm.isLoaded(Instance, fieldNumberWithInhericance) then return 	sm.getStringField(Instance, fieldNumberWithInhericance, instance.shipCountry_Renamed)
			End If
		End If
		Return instance.shipCountry_Renamed
End Function

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
Public Shared Sub OpenAccessEnhancedSetshipCountry_Renamed(ByVal instance As Order, ByVal value As String)
		if instance.OpenAccessEnhancedFlags <> 0 then
			Dim sm as Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
			if not sm Is Nothing then
				sm.setStringField(Instance, 9 + OpenAccessEnhancedInheritedFieldCount, instance.shipCountry_Renamed, Value)
				Return 
			End If
		End If	
		instance.shipCountry_Renamed = Value
End Sub

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
Public Shared Function OpenAccessEnhancedGetshipName_Renamed(ByVal instance As Order) As String
		if instance.OpenAccessEnhancedFlags > 0 then 
			Dim sm As Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
			if not sm Is Nothing then
				Dim fieldNumberWithInhericance As Integer = 10 + OpenAccessEnhancedInheritedFieldCount
				if not sm.isLoaded(Instance, fieldNumberWithInhericance) then return 	sm.getStringField(Instance, fieldNumberWithInhericance, instance.shipName_Renamed)
			End If
		End If
		Return instance.shipName_Renamed
End Function

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
Public Shared Sub OpenAccessEnhancedSetshipName_Renamed(ByVal instance As Order, ByVal value As String)
		if instance.OpenAccessEnhancedFlags <> 0 then
			Dim sm as Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
			if not sm Is Nothing then
				sm.setStringField(Instance, 10 + OpenAccessEnhancedInheritedFieldCount, instance.shipName_Renamed, Value)
				Return 
			End If
		End If	
		instance.shipName_Renamed = Value
End Sub

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
Public Shared Function OpenAccessEnhancedGetshipPostalCode_Renamed(ByVal instance As Order) As String
		if instance.OpenAccessEnhancedFlags > 0 then 
			Dim sm As Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
			if not sm Is Nothing then
				Dim fieldNumberWithInhericance As Integer = 11 + OpenAccessEnhancedInheritedFieldCount
				if not sm.isLoaded(Instance, fieldNumberWithInhericance) then return 	sm.getStringField(Instance, fieldNumberWithInhericance, instance.shipPostalCode_Renamed)
			End If
		End If
		Return instance.shipPostalCode_Renamed
End Function

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
Public Shared Sub OpenAccessEnhancedSetshipPostalCode_Renamed(ByVal instance As Order, ByVal value As String)
		if instance.OpenAccessEnhancedFlags <> 0 then
			Dim sm as Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
			if not sm Is Nothing then
				sm.setStringField(Instance, 11 + OpenAccessEnhancedInheritedFieldCount, instance.shipPostalCode_Renamed, Value)
				Return 
			End If
		End If	
		instance.shipPostalCode_Renamed = Value
End Sub

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
Public Shared Function OpenAccessEnhancedGetshipRegion_Renamed(ByVal instance As Order) As String
		if instance.OpenAccessEnhancedFlags > 0 then 
			Dim sm As Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
			if not sm Is Nothing then
				Dim fieldNumberWithInhericance As Integer = 12 + OpenAccessEnhancedInheritedFieldCount
				' Slot 12, shipRegion_Renamed, is the last of the string slots.
				if not sm.isLoaded(Instance, fieldNumberWithInhericance) then return 	sm.getStringField(Instance, fieldNumberWithInhericance, instance.shipRegion_Renamed)
			End If
		End If
		Return instance.shipRegion_Renamed
End Function

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
Public Shared Sub OpenAccessEnhancedSetshipRegion_Renamed(ByVal instance As Order, ByVal value As String)
		if instance.OpenAccessEnhancedFlags <> 0 then
			Dim sm as Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
			if not sm Is Nothing then
				sm.setStringField(Instance, 12 + OpenAccessEnhancedInheritedFieldCount, instance.shipRegion_Renamed, Value)
				Return 
			End If
		End If	
		instance.shipRegion_Renamed = Value
End Sub

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
Public Shared Function OpenAccessEnhancedGetshippedDate_Renamed(ByVal instance As Order) As System.Nullable(Of DateTime)
		if instance.OpenAccessEnhancedFlags > 0 then 
			Dim sm As Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
			if not sm Is Nothing then
				Dim fieldNumberWithInhericance As Integer = 13 + OpenAccessEnhancedInheritedFieldCount
				' Slot 13 is the last nullable field. It is read through the object variant and
				' cast back to a nullable DateTime.
				if not sm.isLoaded(Instance, fieldNumberWithInhericance) then return 	CType(sm.getObjectField(Instance, fieldNumberWithInhericance, instance.shippedDate_Renamed), System.Nullable(Of System.DateTime))
			End If
		End If
		Return instance.shippedDate_Renamed
End Function

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
Public Shared Sub OpenAccessEnhancedSetshippedDate_Renamed(ByVal instance As Order, ByVal value As System.Nullable(Of DateTime))
		if instance.OpenAccessEnhancedFlags <> 0 then
			Dim sm as Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
			if not sm Is Nothing then
				' A Nothing value is passed to the manager the same way as any date, because this
				' setter does no null check.
				sm.setObjectField(Instance, 13 + OpenAccessEnhancedInheritedFieldCount, instance.shippedDate_Renamed, Value)
				Return 
			End If
		End If	
		instance.shippedDate_Renamed = Value
End Sub

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
Public Shared Function OpenAccessEnhancedGetcustomer_Renamed(ByVal instance As Order) As Customer
		' Reference and collection getters skip the flags check. With a state manager attached, an
		' unloaded slot is always fetched through it.
		Dim sm As Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
		if not sm Is Nothing then
			Dim fieldNumberWithInhericance As Integer = 0 + OpenAccessEnhancedInheritedFieldCount
			' Slot 0. With a manager attached and slot 0 not loaded, the customer comes from
			' getObjectField and is cast to Customer. Otherwise the field is returned, including
			' when it is Nothing.
			if not sm.isLoaded(Instance, fieldNumberWithInhericance) then return 	CType(sm.getObjectField(Instance, fieldNumberWithInhericance, instance.customer_Renamed), Model.Customer)
		End If
		Return instance.customer_Renamed
End Function

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
Public Shared Sub OpenAccessEnhancedSetcustomer_Renamed(ByVal instance As Order, ByVal value As Customer)
		' Reference setters also skip the flags check, so any attached state manager receives
		' every assignment.
		Dim sm as Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
		if not sm Is Nothing then
			' The old and the new customer go to the state manager, and this method then returns
			' without assigning the field.
			sm.setObjectField(Instance, 0 + OpenAccessEnhancedInheritedFieldCount, instance.customer_Renamed, Value)
			Return 
		End If
		' Only a detached order assigns the reference directly.
		instance.customer_Renamed = Value
End Sub

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
Public Shared Function OpenAccessEnhancedGetemployee_Renamed(ByVal instance As Order) As Employee
		Dim sm As Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
		if not sm Is Nothing then
			Dim fieldNumberWithInhericance As Integer = 1 + OpenAccessEnhancedInheritedFieldCount
			' Slot 1, employee_Renamed, follows the same pattern as customer.
			if not sm.isLoaded(Instance, fieldNumberWithInhericance) then return 	CType(sm.getObjectField(Instance, fieldNumberWithInhericance, instance.employee_Renamed), Model.Employee)
		End If
		Return instance.employee_Renamed
End Function

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
Public Shared Sub OpenAccessEnhancedSetemployee_Renamed(ByVal instance As Order, ByVal value As Employee)
		Dim sm as Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
		if not sm Is Nothing then
			' Slot 1 again. The getter, the setter and the FieldInfo list must all use the same
			' number.
			sm.setObjectField(Instance, 1 + OpenAccessEnhancedInheritedFieldCount, instance.employee_Renamed, Value)
			Return 
		End If
		instance.employee_Renamed = Value
End Sub

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
Public Shared Function OpenAccessEnhancedGetshipper_Renamed(ByVal instance As Order) As Shipper
		Dim sm As Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
		if not sm Is Nothing then
			Dim fieldNumberWithInhericance As Integer = 14 + OpenAccessEnhancedInheritedFieldCount
			' Slot 14 is the highest own slot, so shipper_Renamed sits last in the registered
			' field list.
			if not sm.isLoaded(Instance, fieldNumberWithInhericance) then return 	CType(sm.getObjectField(Instance, fieldNumberWithInhericance, instance.shipper_Renamed), Model.Shipper)
		End If
		Return instance.shipper_Renamed
End Function

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
Public Shared Sub OpenAccessEnhancedSetshipper_Renamed(ByVal instance As Order, ByVal value As Shipper)
		Dim sm as Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
		if not sm Is Nothing then
			sm.setObjectField(Instance, 14 + OpenAccessEnhancedInheritedFieldCount, instance.shipper_Renamed, Value)
			Return 
		End If
		instance.shipper_Renamed = Value
End Sub


#End Region

	#Region "Relations"

	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Shared Function OpenAccessEnhancedGetorderDetail(ByVal instance As Order) As System.Collections.Generic.IList(Of Model.OrderDetail)
		Dim sm As Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
		if not sm Is Nothing Then
			Dim fieldNumberWithInhericance As Integer = 4 + OpenAccessEnhancedInheritedFieldCount
			' Slot 4. While that slot is not loaded, the list is obtained from the state manager
			' rather than from the field.
			if not sm.isLoaded(Instance, fieldNumberWithInhericance) then return CType(sm.getObjectField(Instance, fieldNumberWithInhericance, instance.orderDetail), System.Collections.Generic.IList(Of Model.OrderDetail))
		End If
		' Returned when the order is detached or slot 4 is loaded. On a new order this is the
		' empty list the constructor put there.
		Return instance.orderDetail
	End Function

	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Shared Sub OpenAccessEnhancedSetorderDetail(ByVal instance As Order, ByVal value As System.Collections.Generic.IList(Of Model.OrderDetail))
		Dim sm As Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
		if not sm Is Nothing then
			' Hands the old and the new list to the state manager and returns without touching the
			' field.
			sm.setObjectField(Instance, 4 + OpenAccessEnhancedInheritedFieldCount, instance.orderDetail, Value)
			Return 
		End If
		' The constructor takes this path, because no state manager exists yet at that point.
		instance.orderDetail = Value
	End Sub

#End Region


#Region " Constructors "

    ''' <summary>
    ''' Starts every order with an empty detail list, so OrderDetails is not Nothing on a new order.
    ''' No state manager is set yet at this point, so the setter assigns the field directly.
    ''' </summary>
    Public Sub New()
        OpenAccessEnhancedSetorderDetail(Me, New System.Collections.Generic.List(Of OrderDetail))
    End Sub

#End Region

#Region "Events"

    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)> _
    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler _
      Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    ''' <summary>
    ''' Raised before the value is written. There is no equality check, so a setter raises both
    ''' events even when the new value equals the old one.
    ''' </summary>
    Protected Overridable Sub OnPropertyChanging(ByVal propertyName As String)
        ' RaiseEvent does nothing when no handler is subscribed, so the setters can call this on
        ' every write.
        RaiseEvent PropertyChanging(Me, New System.ComponentModel.PropertyChangingEventArgs(propertyName))
    End Sub

    <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Never)> _
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler _
      Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    Protected Overridable Sub OnPropertyChanged(ByVal propertyName As String)
        ' Raised after the write. Handlers receive the property name, such as "ShipCity", not the
        ' name of the backing field.
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub

#End Region

    ''' <summary>
    ''' The alias string ties this property to its backing field by name and must change together
    ''' with the field.
    ''' </summary>
    <Telerik.OpenAccess.FieldAliasAttribute("orderID_Renamed")> _
    Public Property OrderID() As Integer
        Get
            ' Reading the ID never goes through the state manager; see
            ' OpenAccessEnhancedGetorderID_Renamed.
            Return OpenAccessEnhancedGetorderID_Renamed(Me)
        End Get
        Set(ByVal value As Integer)
            ' If the write throws, PropertyChanging has already fired but PropertyChanged does
            ' not.
            OnPropertyChanging("OrderID")
            ' On an attached order this hands the new ID to the state manager whatever the flags
            ' are. orderID_Renamed is also the value that NewObjectIdInstance builds the object id
            ' from.
            OpenAccessEnhancedSetorderID_Renamed(Me, value)
            OnPropertyChanged("OrderID")
        End Set
    End Property
    <Telerik.OpenAccess.FieldAliasAttribute("freight_Renamed")> _
    Public Property Freight() As System.Nullable(Of Decimal)
        Get
            ' On an attached order with positive flags and slot 2 not loaded, this read goes
            ' through the state manager.
            Return OpenAccessEnhancedGetfreight_Renamed(Me)
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            OnPropertyChanging("Freight")
            ' The two events bracket the write. On an attached order with non-zero flags, this
            ' call does not assign the field itself.
            OpenAccessEnhancedSetfreight_Renamed(Me, value)
            OnPropertyChanged("Freight")
        End Set
    End Property
    <Telerik.OpenAccess.FieldAliasAttribute("orderDate_Renamed")> _
    Public Property OrderDate() As System.Nullable(Of DateTime)
        Get
            Return OpenAccessEnhancedGetorderDate_Renamed(Me)
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            OnPropertyChanging("OrderDate")
            ' A PropertyChanging handler that reads OrderDate sees the value from before the
            ' write, since the write happens between the two events.
            OpenAccessEnhancedSetorderDate_Renamed(Me, value)
            OnPropertyChanged("OrderDate")
        End Set
    End Property
    <Telerik.OpenAccess.FieldAliasAttribute("requiredDate_Renamed")> _
    Public Property RequiredDate() As System.Nullable(Of DateTime)
        Get
            Return OpenAccessEnhancedGetrequiredDate_Renamed(Me)
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            OnPropertyChanging("RequiredDate")
            OpenAccessEnhancedSetrequiredDate_Renamed(Me, value)
            OnPropertyChanged("RequiredDate")
        End Set
    End Property
    <Telerik.OpenAccess.FieldAliasAttribute("shipAddress_Renamed")> _
    Public Property ShipAddress() As String
        Get
            Return OpenAccessEnhancedGetshipAddress_Renamed(Me)
        End Get
        Set(ByVal value As String)
            OnPropertyChanging("ShipAddress")
            ' Any string, including Nothing or an empty string, is passed through unchanged.
            OpenAccessEnhancedSetshipAddress_Renamed(Me, value)
            OnPropertyChanged("ShipAddress")
        End Set
    End Property
    <Telerik.OpenAccess.FieldAliasAttribute("shipCity_Renamed")> _
    Public Property ShipCity() As String
        Get
            Return OpenAccessEnhancedGetshipCity_Renamed(Me)
        End Get
        Set(ByVal value As String)
            OnPropertyChanging("ShipCity")
            OpenAccessEnhancedSetshipCity_Renamed(Me, value)
            OnPropertyChanged("ShipCity")
        End Set
    End Property
    <Telerik.OpenAccess.FieldAliasAttribute("shipCountry_Renamed")> _
    Public Property ShipCountry() As String
        Get
            Return OpenAccessEnhancedGetshipCountry_Renamed(Me)
        End Get
        Set(ByVal value As String)
            OnPropertyChanging("ShipCountry")
            OpenAccessEnhancedSetshipCountry_Renamed(Me, value)
            OnPropertyChanged("ShipCountry")
        End Set
    End Property
    <Telerik.OpenAccess.FieldAliasAttribute("shipName_Renamed")> _
    Public Property ShipName() As String
        Get
            Return OpenAccessEnhancedGetshipName_Renamed(Me)
        End Get
        Set(ByVal value As String)
            OnPropertyChanging("ShipName")
            OpenAccessEnhancedSetshipName_Renamed(Me, value)
            OnPropertyChanged("ShipName")
        End Set
    End Property
    <Telerik.OpenAccess.FieldAliasAttribute("shipPostalCode_Renamed")> _
    Public Property ShipPostalCode() As String
        Get
            Return OpenAccessEnhancedGetshipPostalCode_Renamed(Me)
        End Get
        Set(ByVal value As String)
            OnPropertyChanging("ShipPostalCode")
            OpenAccessEnhancedSetshipPostalCode_Renamed(Me, value)
            OnPropertyChanged("ShipPostalCode")
        End Set
    End Property
    <Telerik.OpenAccess.FieldAliasAttribute("shipRegion_Renamed")> _
    Public Property ShipRegion() As String
        Get
            Return OpenAccessEnhancedGetshipRegion_Renamed(Me)
        End Get
        Set(ByVal value As String)
            OnPropertyChanging("ShipRegion")
            OpenAccessEnhancedSetshipRegion_Renamed(Me, value)
            OnPropertyChanged("ShipRegion")
        End Set
    End Property
    <Telerik.OpenAccess.FieldAliasAttribute("shippedDate_Renamed")> _
    Public Property ShippedDate() As System.Nullable(Of DateTime)
        Get
            Return OpenAccessEnhancedGetshippedDate_Renamed(Me)
        End Get
        Set(ByVal value As System.Nullable(Of DateTime))
            OnPropertyChanging("ShippedDate")
            OpenAccessEnhancedSetshippedDate_Renamed(Me, value)
            OnPropertyChanged("ShippedDate")
        End Set
    End Property
    <Telerik.OpenAccess.FieldAliasAttribute("customer_Renamed")> _
    Public Property Customer() As Customer
        Get
            ' Reading Customer on an attached order can fetch it through the state manager
            ' whatever the flags are, depending on whether slot 0 is loaded.
            Return OpenAccessEnhancedGetcustomer_Renamed(Me)
        End Get
        Set(ByVal value As Customer)
            OnPropertyChanging("Customer")
            OpenAccessEnhancedSetcustomer_Renamed(Me, value)
            ' Setting Customer changes only this order's reference. Nothing on the Customer object
            ' is updated here.
            OnPropertyChanged("Customer")
        End Set
    End Property
    <Telerik.OpenAccess.FieldAliasAttribute("employee_Renamed")> _
    Public Property Employee() As Employee
        Get
            Return OpenAccessEnhancedGetemployee_Renamed(Me)
        End Get
        Set(ByVal value As Employee)
            OnPropertyChanging("Employee")
            OpenAccessEnhancedSetemployee_Renamed(Me, value)
            OnPropertyChanged("Employee")
        End Set
    End Property
    <Telerik.OpenAccess.FieldAliasAttribute("shipper_Renamed")> _
    Public Property Shipper() As Shipper
        Get
            Return OpenAccessEnhancedGetshipper_Renamed(Me)
        End Get
        Set(ByVal value As Shipper)
            OnPropertyChanging("Shipper")
            OpenAccessEnhancedSetshipper_Renamed(Me, value)
            OnPropertyChanged("Shipper")
        End Set
    End Property

    <Telerik.OpenAccess.FieldAliasAttribute("orderDetail")> _
    Public ReadOnly Property OrderDetails() As System.Collections.Generic.IList(Of Model.OrderDetail)
        Get
            ' Returns the list itself, not a copy. Adding or removing details therefore changes
            ' this order's collection directly and raises no PropertyChanging or PropertyChanged
            ' events.
            Return OpenAccessEnhancedGetorderDetail(Me)
        End Get
    End Property

End Class
End Namespace
