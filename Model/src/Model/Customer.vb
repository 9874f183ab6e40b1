' Defines a persistent customer record whose public properties route every read and write through
' shared accessor functions that consult an attached OpenAccess state manager. With no state
' manager attached, the accessors use the private backing fields directly, so a plain instance
' behaves as an ordinary object. Once a manager is attached, reads of unloaded fields are fetched
' from it and writes are reported to it by field number. A field number is the slot index plus
' OpenAccessEnhancedInheritedFieldCount, and the same slot order must hold in the accessors, in
' OpenAccessEnhancedReplaceField and OpenAccessEnhancedProvideField, and in the fields array that
' the shared constructor registers. The identity is a string key held in customerID_Renamed and
' wrapped in a StringIdentity.
Imports Telerik.OpenAccess

Namespace Model

''' <summary>
''' The identity field named here is customerID_Renamed. OpenAccessEnhancedNewObjectIdInstance wraps
''' that field into a StringIdentity, and OpenAccessEnhancedCopyKeyFieldsFromObjectId fills it back
''' from one. Renaming the field means changing this attribute, the GetField call in the shared
''' constructor and those two methods together.
''' </summary>
<Persistent(IdentityField:="customerID_Renamed"), System.Serializable()> 
Public Class Customer 
Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable

	''' <summary>
	''' FieldAlias names the private field behind this property. Getter and setter pass Me to shared
	''' accessor functions, so one piece of static code serves every instance.
	''' </summary>
	<FieldAlias("customerID_Renamed")> _
	Public Property CustomerID() As String
		Get
			Return OpenAccessEnhancedGetcustomerID_Renamed(Me)
		End Get
		Set(ByVal value As String)
			OpenAccessEnhancedSetcustomerID_Renamed(Me, value)
		End Set
	End Property 
	''' <summary>
	''' Slot 7. Slots follow the alphabetical order of the field names, so the key sits between
	''' country_Renamed (6) and fax_Renamed (8), even though its property is declared first.
	''' </summary>
	Private customerID_Renamed As String
	<FieldAlias("address_Renamed")> _
	Public Property Address() As String
		Get
			Return OpenAccessEnhancedGetaddress_Renamed(Me)
		End Get
		Set(ByVal value As String)
			OpenAccessEnhancedSetaddress_Renamed(Me, value)
		End Set
	End Property 
	Private address_Renamed As String
	''' <summary>
	''' This Nullable Boolean travels through the state manager's object-field calls instead of the
	''' string ones, and is cast back with CType. A Nothing object from the manager becomes a
	''' Nullable without a value.
	''' </summary>
	<FieldAlias("bool1_Renamed")> _
	Public Property Bool1() As System.Nullable(Of System.Boolean)
		Get
			Return OpenAccessEnhancedGetbool1_Renamed(Me)
		End Get
		Set(ByVal value As System.Nullable(Of System.Boolean))
			OpenAccessEnhancedSetbool1_Renamed(Me, value)
		End Set
	End Property 
	Private bool1_Renamed As System.Nullable(Of System.Boolean)
	<FieldAlias("city_Renamed")> _
	Public Property City() As String
		Get
			Return OpenAccessEnhancedGetcity_Renamed(Me)
		End Get
		Set(ByVal value As String)
			OpenAccessEnhancedSetcity_Renamed(Me, value)
		End Set
	End Property 
	Private city_Renamed As String
	<FieldAlias("companyName_Renamed")> _
	Public Property CompanyName() As String
		Get
			Return OpenAccessEnhancedGetcompanyName_Renamed(Me)
		End Get
		Set(ByVal value As String)
			OpenAccessEnhancedSetcompanyName_Renamed(Me, value)
		End Set
	End Property 
	Private companyName_Renamed As String
	<FieldAlias("contactName_Renamed")> _
	Public Property ContactName() As String
		Get
			Return OpenAccessEnhancedGetcontactName_Renamed(Me)
		End Get
		Set(ByVal value As String)
			OpenAccessEnhancedSetcontactName_Renamed(Me, value)
		End Set
	End Property 
	Private contactName_Renamed As String
	<FieldAlias("contactTitle_Renamed")> _
	Public Property ContactTitle() As String
		Get
			Return OpenAccessEnhancedGetcontactTitle_Renamed(Me)
		End Get
		Set(ByVal value As String)
			OpenAccessEnhancedSetcontactTitle_Renamed(Me, value)
		End Set
	End Property 
	Private contactTitle_Renamed As String
	<FieldAlias("country_Renamed")> _
	Public Property Country() As String
		Get
			Return OpenAccessEnhancedGetcountry_Renamed(Me)
		End Get
		Set(ByVal value As String)
			OpenAccessEnhancedSetcountry_Renamed(Me, value)
		End Set
	End Property 
	Private country_Renamed As String
	<FieldAlias("fax_Renamed")> _
	Public Property Fax() As String
		Get
			Return OpenAccessEnhancedGetfax_Renamed(Me)
		End Get
		Set(ByVal value As String)
			OpenAccessEnhancedSetfax_Renamed(Me, value)
		End Set
	End Property 
	Private fax_Renamed As String
	<FieldAlias("phone_Renamed")> _
	Public Property Phone() As String
		Get
			Return OpenAccessEnhancedGetphone_Renamed(Me)
		End Get
		Set(ByVal value As String)
			OpenAccessEnhancedSetphone_Renamed(Me, value)
		End Set
	End Property 
	Private phone_Renamed As String
	<FieldAlias("postalCode_Renamed")> _
	Public Property PostalCode() As String
		Get
			Return OpenAccessEnhancedGetpostalCode_Renamed(Me)
		End Get
		Set(ByVal value As String)
			OpenAccessEnhancedSetpostalCode_Renamed(Me, value)
		End Set
	End Property 
	Private postalCode_Renamed As String
	<FieldAlias("region_Renamed")> _
	Public Property Region() As String
		Get
			Return OpenAccessEnhancedGetregion_Renamed(Me)
		End Get
		Set(ByVal value As String)
			OpenAccessEnhancedSetregion_Renamed(Me, value)
		End Set
	End Property 
	Private region_Renamed As String

	''' <summary>
	''' Parameterless constructor needed by OpenAccessEnhancedNewInstance and by the shared
	''' constructor. It leaves the state manager Nothing and the flags 0, so every accessor works on
	''' the private fields.
	''' </summary>
	Public Sub New()
	End Sub


#Region "OpenAccess Enhanced"
	''' <summary>
	''' Added to every slot number to form the field number passed to the state manager, and
	''' subtracted again in the Select Case statements. The shared constructor sets it to 0, so slot
	''' and field number coincide; for example, Phone is slot 9 and field 9.
	''' </summary>
	Private Shared ReadOnly OpenAccessEnhancedInheritedFieldCount As Integer
	''' <summary>
	''' Excluded from serialization, so a deserialized copy starts with no state manager and its
	''' accessors fall back to its own fields.
	''' </summary>
	<NonSerialized()> _
	Protected OpenAccessEnhancedStateManager As Telerik.OpenAccess.SPI.dataobjects.StateManager
	''' <summary>
	''' The accessors compare this value with zero. Getters consult the state manager only when it
	''' is above 0; setters consult it whenever it is not 0. With -1, a read returns the local field
	''' while a write still goes to the manager. With 0, both use the field. It is 0 after
	''' deserialization.
	''' </summary>
	<NonSerialized()> _
	Protected OpenAccessEnhancedFlags As Short
	''' <summary>
	''' Number of persistent slots declared here, 12. It matches the twelve-element fields array and
	''' the Case 0 to 11 branches.
	''' </summary>
	Private Shared ReadOnly OpenAccessEnhancedSlotCount As Integer

	''' <summary>
	''' Returns the backing field with no flag or state manager check, so reading the key never
	''' triggers a fetch. All other getters below go through the load check.
	''' </summary>
	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Shared Function OpenAccessEnhancedGetcustomerID_Renamed(ByVal instance As Customer) As String
		Return instance.customerID_Renamed
	End Function

	''' <summary>
	''' The key setter tests only for an attached state manager and ignores the flags. With a
	''' manager, it passes the instance, field number 7, the old value and the new value, then
	''' returns without assigning the field itself.
	''' </summary>
	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Shared Sub OpenAccessEnhancedSetcustomerID_Renamed(ByVal instance As Customer, ByVal value As String)
		Dim sm As Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
		If sm IsNot Nothing Then
			sm.setStringField(instance, 7 + OpenAccessEnhancedInheritedFieldCount, instance.customerID_Renamed, value)
			Return
		End If
		instance.customerID_Renamed = value
	End Sub

	''' <summary>
	''' Pattern shared by the other non-key getters. With flags above 0 and a manager attached, a
	''' field the manager reports as not loaded is fetched with getStringField, which is passed the
	''' current local value; in every other case the local field is returned. Address is slot 0.
	''' </summary>
	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Shared Function OpenAccessEnhancedGetaddress_Renamed(ByVal instance As Customer) As String
		If instance.OpenAccessEnhancedFlags > 0 Then
			Dim sm As Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
			If sm IsNot Nothing Then
				Dim fieldNo As Integer = 0 + OpenAccessEnhancedInheritedFieldCount
				' The fetched value is returned directly; this function itself does not write it
				' into address_Renamed.
				If Not sm.isLoaded(instance, fieldNo) Then Return sm.getStringField(instance, fieldNo, instance.address_Renamed)
			End If
		End If
		Return instance.address_Renamed
	End Function

	''' <summary>
	''' Pattern shared by the other non-key setters. With nonzero flags and a manager attached, the
	''' change is reported through setStringField with the old and new values, and the local field
	''' is not assigned here. Otherwise the value is stored directly in the field.
	''' </summary>
	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Shared Sub OpenAccessEnhancedSetaddress_Renamed(ByVal instance As Customer, ByVal value As String)
		If instance.OpenAccessEnhancedFlags <> 0 Then
			Dim sm As Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
			If sm IsNot Nothing Then
				sm.setStringField(instance, 0 + OpenAccessEnhancedInheritedFieldCount, instance.address_Renamed, value)
				Return
			End If
		End If
		instance.address_Renamed = value
	End Sub

	''' <summary>
	''' Slot 1, fetched through getObjectField because the type is Nullable(Of Boolean) rather than
	''' String.
	''' </summary>
	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Shared Function OpenAccessEnhancedGetbool1_Renamed(ByVal instance As Customer) As System.Nullable(Of System.Boolean)
		If instance.OpenAccessEnhancedFlags > 0 Then
			Dim sm As Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
			If sm IsNot Nothing Then
				Dim fieldNo As Integer = 1 + OpenAccessEnhancedInheritedFieldCount
				If Not sm.isLoaded(instance, fieldNo) Then Return CType(sm.getObjectField(instance, fieldNo, instance.bool1_Renamed), System.Nullable(Of System.Boolean))
			End If
		End If
		Return instance.bool1_Renamed
	End Function

	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Shared Sub OpenAccessEnhancedSetbool1_Renamed(ByVal instance As Customer, ByVal value As System.Nullable(Of System.Boolean))
		If instance.OpenAccessEnhancedFlags <> 0 Then
			Dim sm As Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
			If sm IsNot Nothing Then
				' The old and new Nullable values are boxed into object parameters. A Nullable
				' without a value boxes to Nothing.
				sm.setObjectField(instance, 1 + OpenAccessEnhancedInheritedFieldCount, instance.bool1_Renamed, value)
				Return
			End If
		End If
		instance.bool1_Renamed = value
	End Sub

	''' <summary>
	''' City is slot 2. With an inherited count of 0, the field number is 2.
	''' </summary>
	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Shared Function OpenAccessEnhancedGetcity_Renamed(ByVal instance As Customer) As String
		If instance.OpenAccessEnhancedFlags > 0 Then
			Dim sm As Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
			If sm IsNot Nothing Then
				Dim fieldNo As Integer = 2 + OpenAccessEnhancedInheritedFieldCount
				If Not sm.isLoaded(instance, fieldNo) Then Return sm.getStringField(instance, fieldNo, instance.city_Renamed)
			End If
		End If
		Return instance.city_Renamed
	End Function

	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Shared Sub OpenAccessEnhancedSetcity_Renamed(ByVal instance As Customer, ByVal value As String)
		If instance.OpenAccessEnhancedFlags <> 0 Then
			Dim sm As Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
			If sm IsNot Nothing Then
				sm.setStringField(instance, 2 + OpenAccessEnhancedInheritedFieldCount, instance.city_Renamed, value)
				Return
			End If
		End If
		instance.city_Renamed = value
	End Sub

	''' <summary>
	''' CompanyName is slot 3, field number 3.
	''' </summary>
	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Shared Function OpenAccessEnhancedGetcompanyName_Renamed(ByVal instance As Customer) As String
		If instance.OpenAccessEnhancedFlags > 0 Then
			Dim sm As Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
			If sm IsNot Nothing Then
				Dim fieldNo As Integer = 3 + OpenAccessEnhancedInheritedFieldCount
				If Not sm.isLoaded(instance, fieldNo) Then Return sm.getStringField(instance, fieldNo, instance.companyName_Renamed)
			End If
		End If
		Return instance.companyName_Renamed
	End Function

	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Shared Sub OpenAccessEnhancedSetcompanyName_Renamed(ByVal instance As Customer, ByVal value As String)
		If instance.OpenAccessEnhancedFlags <> 0 Then
			Dim sm As Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
			If sm IsNot Nothing Then
				sm.setStringField(instance, 3 + OpenAccessEnhancedInheritedFieldCount, instance.companyName_Renamed, value)
				Return
			End If
		End If
		instance.companyName_Renamed = value
	End Sub

	''' <summary>
	''' ContactName is slot 4, field number 4.
	''' </summary>
	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Shared Function OpenAccessEnhancedGetcontactName_Renamed(ByVal instance As Customer) As String
		If instance.OpenAccessEnhancedFlags > 0 Then
			Dim sm As Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
			If sm IsNot Nothing Then
				Dim fieldNo As Integer = 4 + OpenAccessEnhancedInheritedFieldCount
				If Not sm.isLoaded(instance, fieldNo) Then Return sm.getStringField(instance, fieldNo, instance.contactName_Renamed)
			End If
		End If
		Return instance.contactName_Renamed
	End Function

	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Shared Sub OpenAccessEnhancedSetcontactName_Renamed(ByVal instance As Customer, ByVal value As String)
		If instance.OpenAccessEnhancedFlags <> 0 Then
			Dim sm As Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
			If sm IsNot Nothing Then
				sm.setStringField(instance, 4 + OpenAccessEnhancedInheritedFieldCount, instance.contactName_Renamed, value)
				Return
			End If
		End If
		instance.contactName_Renamed = value
	End Sub

	''' <summary>
	''' ContactTitle is slot 5, field number 5.
	''' </summary>
	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Shared Function OpenAccessEnhancedGetcontactTitle_Renamed(ByVal instance As Customer) As String
		If instance.OpenAccessEnhancedFlags > 0 Then
			Dim sm As Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
			If sm IsNot Nothing Then
				Dim fieldNo As Integer = 5 + OpenAccessEnhancedInheritedFieldCount
				If Not sm.isLoaded(instance, fieldNo) Then Return sm.getStringField(instance, fieldNo, instance.contactTitle_Renamed)
			End If
		End If
		Return instance.contactTitle_Renamed
	End Function

	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Shared Sub OpenAccessEnhancedSetcontactTitle_Renamed(ByVal instance As Customer, ByVal value As String)
		If instance.OpenAccessEnhancedFlags <> 0 Then
			Dim sm As Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
			If sm IsNot Nothing Then
				sm.setStringField(instance, 5 + OpenAccessEnhancedInheritedFieldCount, instance.contactTitle_Renamed, value)
				Return
			End If
		End If
		instance.contactTitle_Renamed = value
	End Sub

	''' <summary>
	''' Country is slot 6, field number 6.
	''' </summary>
	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Shared Function OpenAccessEnhancedGetcountry_Renamed(ByVal instance As Customer) As String
		If instance.OpenAccessEnhancedFlags > 0 Then
			Dim sm As Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
			If sm IsNot Nothing Then
				Dim fieldNo As Integer = 6 + OpenAccessEnhancedInheritedFieldCount
				If Not sm.isLoaded(instance, fieldNo) Then Return sm.getStringField(instance, fieldNo, instance.country_Renamed)
			End If
		End If
		Return instance.country_Renamed
	End Function

	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Shared Sub OpenAccessEnhancedSetcountry_Renamed(ByVal instance As Customer, ByVal value As String)
		If instance.OpenAccessEnhancedFlags <> 0 Then
			Dim sm As Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
			If sm IsNot Nothing Then
				sm.setStringField(instance, 6 + OpenAccessEnhancedInheritedFieldCount, instance.country_Renamed, value)
				Return
			End If
		End If
		instance.country_Renamed = value
	End Sub

	''' <summary>
	''' Fax is slot 8. Number 7 belongs to the key, so the sequence here jumps from 6 to 8.
	''' </summary>
	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Shared Function OpenAccessEnhancedGetfax_Renamed(ByVal instance As Customer) As String
		If instance.OpenAccessEnhancedFlags > 0 Then
			Dim sm As Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
			If sm IsNot Nothing Then
				Dim fieldNo As Integer = 8 + OpenAccessEnhancedInheritedFieldCount
				If Not sm.isLoaded(instance, fieldNo) Then Return sm.getStringField(instance, fieldNo, instance.fax_Renamed)
			End If
		End If
		Return instance.fax_Renamed
	End Function

	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Shared Sub OpenAccessEnhancedSetfax_Renamed(ByVal instance As Customer, ByVal value As String)
		If instance.OpenAccessEnhancedFlags <> 0 Then
			Dim sm As Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
			If sm IsNot Nothing Then
				sm.setStringField(instance, 8 + OpenAccessEnhancedInheritedFieldCount, instance.fax_Renamed, value)
				Return
			End If
		End If
		instance.fax_Renamed = value
	End Sub

	''' <summary>
	''' Phone is slot 9, field number 9.
	''' </summary>
	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Shared Function OpenAccessEnhancedGetphone_Renamed(ByVal instance As Customer) As String
		If instance.OpenAccessEnhancedFlags > 0 Then
			Dim sm As Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
			If sm IsNot Nothing Then
				Dim fieldNo As Integer = 9 + OpenAccessEnhancedInheritedFieldCount
				If Not sm.isLoaded(instance, fieldNo) Then Return sm.getStringField(instance, fieldNo, instance.phone_Renamed)
			End If
		End If
		Return instance.phone_Renamed
	End Function

	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Shared Sub OpenAccessEnhancedSetphone_Renamed(ByVal instance As Customer, ByVal value As String)
		If instance.OpenAccessEnhancedFlags <> 0 Then
			Dim sm As Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
			If sm IsNot Nothing Then
				sm.setStringField(instance, 9 + OpenAccessEnhancedInheritedFieldCount, instance.phone_Renamed, value)
				Return
			End If
		End If
		instance.phone_Renamed = value
	End Sub

	''' <summary>
	''' PostalCode is slot 10, field number 10.
	''' </summary>
	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Shared Function OpenAccessEnhancedGetpostalCode_Renamed(ByVal instance As Customer) As String
		If instance.OpenAccessEnhancedFlags > 0 Then
			Dim sm As Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
			If sm IsNot Nothing Then
				Dim fieldNo As Integer = 10 + OpenAccessEnhancedInheritedFieldCount
				If Not sm.isLoaded(instance, fieldNo) Then Return sm.getStringField(instance, fieldNo, instance.postalCode_Renamed)
			End If
		End If
		Return instance.postalCode_Renamed
	End Function

	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Shared Sub OpenAccessEnhancedSetpostalCode_Renamed(ByVal instance As Customer, ByVal value As String)
		If instance.OpenAccessEnhancedFlags <> 0 Then
			Dim sm As Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
			If sm IsNot Nothing Then
				sm.setStringField(instance, 10 + OpenAccessEnhancedInheritedFieldCount, instance.postalCode_Renamed, value)
				Return
			End If
		End If
		instance.postalCode_Renamed = value
	End Sub

	''' <summary>
	''' Region is slot 11, the highest. Adding a field means choosing its slot, renumbering every
	''' later slot in all places, and raising OpenAccessEnhancedSlotCount (13 for thirteen fields).
	''' </summary>
	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Shared Function OpenAccessEnhancedGetregion_Renamed(ByVal instance As Customer) As String
		If instance.OpenAccessEnhancedFlags > 0 Then
			Dim sm As Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
			If sm IsNot Nothing Then
				Dim fieldNo As Integer = 11 + OpenAccessEnhancedInheritedFieldCount
				If Not sm.isLoaded(instance, fieldNo) Then Return sm.getStringField(instance, fieldNo, instance.region_Renamed)
			End If
		End If
		Return instance.region_Renamed
	End Function

	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Shared Sub OpenAccessEnhancedSetregion_Renamed(ByVal instance As Customer, ByVal value As String)
		If instance.OpenAccessEnhancedFlags <> 0 Then
			Dim sm As Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
			If sm IsNot Nothing Then
				sm.setStringField(instance, 11 + OpenAccessEnhancedInheritedFieldCount, instance.region_Renamed, value)
				Return
			End If
		End If
		instance.region_Renamed = value
	End Sub

	''' <summary>
	''' Each of these state queries returns False when no manager is attached. A detached or freshly
	''' constructed Customer therefore reports not persistent, not transactional, not new, not dirty
	''' and not deleted. Otherwise the answer comes from the manager.
	''' </summary>
	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Function OpenAccessEnhancedIsPersistent() As Boolean Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedIsPersistent
		If OpenAccessEnhancedStateManager Is Nothing Then
			Return False
		End If
		Return OpenAccessEnhancedStateManager.isPersistent(Me)
	End Function

	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Function OpenAccessEnhancedIsTransactional() As Boolean Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedIsTransactional
		If OpenAccessEnhancedStateManager Is Nothing Then
			Return False
		End If
		Return OpenAccessEnhancedStateManager.isTransactional(Me)
	End Function

	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Function OpenAccessEnhancedIsNew() As Boolean Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedIsNew
		If OpenAccessEnhancedStateManager Is Nothing Then
			Return False
		End If
		Return OpenAccessEnhancedStateManager.isNew(Me)
	End Function

	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Function OpenAccessEnhancedIsDirty() As Boolean Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedIsDirty
		If OpenAccessEnhancedStateManager Is Nothing Then
			Return False
		End If
		Return OpenAccessEnhancedStateManager.isDirty(Me)
	End Function

	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Function OpenAccessEnhancedIsDeleted() As Boolean Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedIsDeleted
		If OpenAccessEnhancedStateManager Is Nothing Then
			Return False
		End If
		Return OpenAccessEnhancedStateManager.isDeleted(Me)
	End Function

	''' <summary>
	''' Ignored without a state manager. With one, the aspect string is passed unchanged to
	''' makeDirty.
	''' </summary>
	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Sub OpenAccessEnhancedMakeDirty(ByVal aspect As String) Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedMakeDirty
		If OpenAccessEnhancedStateManager Is Nothing Then
			Return
		End If
		OpenAccessEnhancedStateManager.makeDirty(Me, aspect)
	End Sub

	''' <summary>
	''' Returns Nothing for a detached instance rather than throwing.
	''' </summary>
	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Function OpenAccessEnhancedGetPersistenceManager() As Telerik.OpenAccess.SPI.IPersistenceManager Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedGetPersistenceManager
		If OpenAccessEnhancedStateManager Is Nothing Then
			Return Nothing
		End If
		Return OpenAccessEnhancedStateManager.GetPersistenceManager(Me)
	End Function

	''' <summary>
	''' The object id comes from the state manager, not from customerID_Renamed. A detached instance
	''' yields Nothing even when its key is set.
	''' </summary>
	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Function OpenAccessEnhancedGetObjectId() As Object Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedGetObjectId
		If OpenAccessEnhancedStateManager Is Nothing Then
			Return Nothing
		End If
		Return OpenAccessEnhancedStateManager.getObjectId(Me)
	End Function

	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Function OpenAccessEnhancedGetTransactionalObjectId() As Object Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedGetTransactionalObjectId
		If OpenAccessEnhancedStateManager Is Nothing Then
			Return Nothing
		End If
		Return OpenAccessEnhancedStateManager.getTransactionalObjectId(Me)
	End Function


	''' <summary>
	''' With a manager already attached, the current one is asked through replacingStateManager, and
	''' its answer becomes the new manager, so the old manager decides the hand-over. Only a
	''' detached instance takes sm directly. Passing Nothing to a detached instance leaves it
	''' detached.
	''' </summary>
	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Overridable Sub OpenAccessEnhancedReplaceStateManager(ByVal sm As Telerik.OpenAccess.SPI.dataobjects.StateManager) Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedReplaceStateManager
		If OpenAccessEnhancedStateManager IsNot Nothing Then
			OpenAccessEnhancedStateManager = OpenAccessEnhancedStateManager.replacingStateManager(Me, sm)
		Else
			OpenAccessEnhancedStateManager = sm
		End If
	End Sub

	''' <summary>
	''' Pulls a value from the state manager into the private field for field number no, bypassing
	''' the setters so the assignment is not reported back as a change. Needs an attached manager;
	''' with none, a valid slot raises NullReferenceException. For example, no 10 gives slot 10 and
	''' postalCode_Renamed; any slot outside 0 to 11 throws MemberAccessException.
	''' </summary>
	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Overridable Sub OpenAccessEnhancedReplaceField(ByVal no As Integer) Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedReplaceField
		Select Case no - OpenAccessEnhancedInheritedFieldCount
			Case 0
				address_Renamed = Me.OpenAccessEnhancedStateManager.replacingStringField(Me, no)
			Case 1
				' The object from the manager is cast back to Nullable(Of Boolean); a Nothing
				' result gives a Nullable without a value.
				bool1_Renamed = CType(Me.OpenAccessEnhancedStateManager.replacingObjectField(Me, no), System.Nullable(Of System.Boolean))
			Case 2
				city_Renamed = Me.OpenAccessEnhancedStateManager.replacingStringField(Me, no)
			Case 3
				companyName_Renamed = Me.OpenAccessEnhancedStateManager.replacingStringField(Me, no)
			Case 4
				contactName_Renamed = Me.OpenAccessEnhancedStateManager.replacingStringField(Me, no)
			Case 5
				contactTitle_Renamed = Me.OpenAccessEnhancedStateManager.replacingStringField(Me, no)
			Case 6
				country_Renamed = Me.OpenAccessEnhancedStateManager.replacingStringField(Me, no)
			' Case 7 sits between country and fax, matching the key's number in its accessors and
			' in fields(7).
			Case 7
				customerID_Renamed = Me.OpenAccessEnhancedStateManager.replacingStringField(Me, no)
			Case 8
				fax_Renamed = Me.OpenAccessEnhancedStateManager.replacingStringField(Me, no)
			Case 9
				phone_Renamed = Me.OpenAccessEnhancedStateManager.replacingStringField(Me, no)
			Case 10
				postalCode_Renamed = Me.OpenAccessEnhancedStateManager.replacingStringField(Me, no)
			Case 11
				region_Renamed = Me.OpenAccessEnhancedStateManager.replacingStringField(Me, no)
			Case Else
				Throw New MemberAccessException("Internal error: struct slot access (replaceField_invalidSlotNumber, slot=-1)")
		End Select
	End Sub

	''' <summary>
	''' Reverse of OpenAccessEnhancedReplaceField: it hands the current private field value to the
	''' manager for field number no. It reads the field directly, so no load check or fetch runs.
	''' The slot mapping is the same, as is the exception for slots outside 0 to 11.
	''' </summary>
	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Overridable Sub OpenAccessEnhancedProvideField(ByVal no As Integer) Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedProvideField
		Select Case no - OpenAccessEnhancedInheritedFieldCount
			Case 0
				Me.OpenAccessEnhancedStateManager.providedStringField(Me, no, address_Renamed)
			Case 1
				' The Nullable is boxed for the object overload; no value becomes Nothing.
				Me.OpenAccessEnhancedStateManager.providedObjectField(Me, no, bool1_Renamed)
			Case 2
				Me.OpenAccessEnhancedStateManager.providedStringField(Me, no, city_Renamed)
			Case 3
				Me.OpenAccessEnhancedStateManager.providedStringField(Me, no, companyName_Renamed)
			Case 4
				Me.OpenAccessEnhancedStateManager.providedStringField(Me, no, contactName_Renamed)
			Case 5
				Me.OpenAccessEnhancedStateManager.providedStringField(Me, no, contactTitle_Renamed)
			Case 6
				Me.OpenAccessEnhancedStateManager.providedStringField(Me, no, country_Renamed)
			Case 7
				Me.OpenAccessEnhancedStateManager.providedStringField(Me, no, customerID_Renamed)
			Case 8
				Me.OpenAccessEnhancedStateManager.providedStringField(Me, no, fax_Renamed)
			Case 9
				Me.OpenAccessEnhancedStateManager.providedStringField(Me, no, phone_Renamed)
			Case 10
				Me.OpenAccessEnhancedStateManager.providedStringField(Me, no, postalCode_Renamed)
			Case 11
				Me.OpenAccessEnhancedStateManager.providedStringField(Me, no, region_Renamed)
			Case Else
				Throw New MemberAccessException("Internal error: struct slot access (provideField_invalidSlotNumber, slot=-1)")
		End Select
	End Sub

	''' <summary>
	''' The body is empty, so a request to copy a field leaves this instance unchanged.
	''' </summary>
	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Overridable Sub OpenAccessEnhancedCopyField(ByVal no As Integer) Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedCopyField
	End Sub

	''' <summary>
	''' Lets the attached manager act on the instance before serialization or cloning; a detached
	''' instance skips the call. OpenAccessEnhancedMemberwiseClone calls this first.
	''' </summary>
	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Sub OpenAccessEnhancedPreSerialize() Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedPreSerialize
		If OpenAccessEnhancedStateManager Is Nothing Then
			Return
		End If
		OpenAccessEnhancedStateManager.preSerialize(Me)
	End Sub

	''' <summary>
	''' Needs the manager attached first, which is why OpenAccessEnhancedNewInstance calls
	''' OpenAccessEnhancedReplaceStateManager before this. On a detached instance it returns early
	''' and the flags keep their value (0 for a new object), so the accessors keep using the local
	''' fields.
	''' </summary>
	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Overridable Sub OpenAccessEnhancedReplaceFlags() Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedReplaceFlags
		If OpenAccessEnhancedStateManager Is Nothing Then
			Return
		End If
		OpenAccessEnhancedFlags = OpenAccessEnhancedStateManager.replacingFlags(Me)
	End Sub

	''' <summary>
	''' Replaces the listed fields in array order through OpenAccessEnhancedReplaceField. An empty
	''' array does nothing. An out-of-range number throws after the earlier entries have already
	''' been replaced.
	''' </summary>
	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Sub OpenAccessEnhancedReplaceFields(ByVal nos() As Integer) Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedReplaceFields
		For i As Integer = 0 To nos.Length - 1 Step 1
			OpenAccessEnhancedReplaceField(nos(i))
		Next i
	End Sub

	''' <summary>
	''' Provides the listed fields in array order through OpenAccessEnhancedProvideField. An empty
	''' array does nothing, and an out-of-range number stops the loop with a MemberAccessException.
	''' </summary>
	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Sub OpenAccessEnhancedProvideFields(ByVal nos() As Integer) Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedProvideFields
		For i As Integer = 0 To nos.Length - 1 Step 1
			OpenAccessEnhancedProvideField(nos(i))
		Next i
	End Sub

	''' <summary>
	''' The body is empty, so neither callerObject nor nos is read and no field changes.
	''' </summary>
	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Sub OpenAccessEnhancedCopyFields(ByVal callerObject As Object, ByVal nos() As Integer) Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedCopyFields
	End Sub

	''' <summary>
	''' Runs once before the type is first used. It sets both counts, collects the FieldInfo of each
	''' private persistent field indexed by slot, and registers them with PersistentClassesRegistry
	''' along with a new Customer instance.
	''' </summary>
	Shared Sub New()
		' This count and the size of the fields array must change together when a persistent field
		' is added or removed.
		OpenAccessEnhancedSlotCount = 12
		' Zero because superClass below is Nothing, so field numbers start at 0.
		OpenAccessEnhancedInheritedFieldCount = 0
		' Declares indices 0 to 11. Each entry's index must equal the slot the accessors and
		' Select Case blocks use for that field, because the same numbers address the same field
		' everywhere.
		Dim fields(11) As System.Reflection.FieldInfo
		' GetField with Instance and NonPublic finds the private field by its exact name. A
		' misspelled or renamed field returns Nothing here, and that Nothing is what gets stored
		' in the array.
		fields(0) = GetType(Customer).GetField("address_Renamed", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
		fields(1) = GetType(Customer).GetField("bool1_Renamed", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
		fields(2) = GetType(Customer).GetField("city_Renamed", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
		fields(3) = GetType(Customer).GetField("companyName_Renamed", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
		fields(4) = GetType(Customer).GetField("contactName_Renamed", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
		fields(5) = GetType(Customer).GetField("contactTitle_Renamed", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
		fields(6) = GetType(Customer).GetField("country_Renamed", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
		fields(7) = GetType(Customer).GetField("customerID_Renamed", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
		fields(8) = GetType(Customer).GetField("fax_Renamed", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
		fields(9) = GetType(Customer).GetField("phone_Renamed", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
		fields(10) = GetType(Customer).GetField("postalCode_Renamed", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
		fields(11) = GetType(Customer).GetField("region_Renamed", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
		' Nothing registers Customer with no persistent base type, consistent with an inherited
		' count of 0.
		Dim superClass As System.Type = Nothing
		' Constructing a Customer inside the shared constructor is allowed because the shared
		' constructor is already running. The new instance has no state manager and flags 0.
		Telerik.OpenAccess.RT.PersistentClassesRegistry.RegisterType(GetType(Customer), fields, superClass, New Customer)
	End Sub

	''' <summary>
	''' 12 slots plus 0 inherited gives 12, one more than the highest field number, 11.
	''' </summary>
	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Shared Function OpenAccessEnhancedGetManagedFieldCount() As Integer
		Return OpenAccessEnhancedSlotCount + OpenAccessEnhancedInheritedFieldCount
	End Function

	''' <summary>
	''' The body is empty, so neither ofs nor oid is read.
	''' </summary>
	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Overridable Sub OpenAccessEnhancedCopyKeyFieldsToObjectId(ByVal ofs As Telerik.OpenAccess.SPI.dataobjects.ObjectIdFieldSupplier, ByVal oid As Object) Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedCopyKeyFieldsToObjectId
	End Sub

	''' <summary>
	''' The cast runs before the throw. An oid that is not a StringIdentity raises
	''' InvalidCastException, while any StringIdentity, or Nothing, reaches the
	''' MemberAccessException. No path copies a key.
	''' </summary>
	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Overridable Sub OpenAccessEnhancedCopyKeyFieldsToObjectId(ByVal oid As Object) Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedCopyKeyFieldsToObjectId
		Dim id As Telerik.OpenAccess.RT.OID.StringIdentity = CType(oid, Telerik.OpenAccess.RT.OID.StringIdentity)
		Throw New MemberAccessException("Called CopyKeyFieldsToOjectId with Single Field Id.")
	End Sub

	''' <summary>
	''' The body is empty; keys are copied through the one-argument overload below.
	''' </summary>
	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Overridable Sub OpenAccessEnhancedCopyKeyFieldsFromObjectId(ByVal ofc As Telerik.OpenAccess.SPI.dataobjects.ObjectIdFieldConsumer, ByVal oid As Object) Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedCopyKeyFieldsFromObjectId
	End Sub

	''' <summary>
	''' Sets the key from a StringIdentity by assigning the private field directly, so no change is
	''' reported to the manager. Nothing as oid makes getKey fail with NullReferenceException, and
	''' another identity type fails the cast.
	''' </summary>
	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Protected Overridable Sub OpenAccessEnhancedCopyKeyFieldsFromObjectId(ByVal oid As Object)
		Dim id As Telerik.OpenAccess.RT.OID.StringIdentity = CType(oid, Telerik.OpenAccess.RT.OID.StringIdentity)
		customerID_Renamed = id.getKey()
	End Sub

	''' <summary>
	''' Builds a StringIdentity from the type and the key field, read directly. A Customer whose
	''' CustomerID was never set passes Nothing as the key.
	''' </summary>
	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Overridable Function OpenAccessEnhancedNewObjectIdInstance() As Object Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedNewObjectIdInstance
		Return New Telerik.OpenAccess.RT.OID.StringIdentity(GetType(Customer), customerID_Renamed)
	End Function

	''' <summary>
	''' Builds an identity from a key supplied by the caller, without reading or changing this
	''' instance.
	''' </summary>
	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Overridable Function OpenAccessEnhancedNewObjectIdInstance(ByVal key As String) As Object Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedNewObjectIdInstance
		Return New Telerik.OpenAccess.RT.OID.StringIdentity(GetType(Customer), key)
	End Function

	''' <summary>
	''' Creates an instance bound to sm in three ordered steps: attach the manager, read the flags
	''' from it, then copy the key out of oid. Swapping the first two steps would make
	''' OpenAccessEnhancedReplaceFlags return early and leave the flags at 0.
	''' </summary>
	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Overridable Function OpenAccessEnhancedNewInstance(ByVal sm As Telerik.OpenAccess.SPI.dataobjects.StateManager, ByVal oid As Object) As Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedNewInstance
		Dim result As Customer = New Customer()
		result.OpenAccessEnhancedReplaceStateManager(sm)
		result.OpenAccessEnhancedReplaceFlags()
		result.OpenAccessEnhancedCopyKeyFieldsFromObjectId(oid)
		Return result
	End Function

	''' <summary>
	''' Same steps as the overload above but without a key, so customerID_Renamed stays Nothing
	''' unless the manager supplies it.
	''' </summary>
	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Overridable Function OpenAccessEnhancedNewInstance(ByVal sm As Telerik.OpenAccess.SPI.dataobjects.StateManager) As Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedNewInstance
		Dim result As Customer = New Customer()
		result.OpenAccessEnhancedReplaceStateManager(sm)
		result.OpenAccessEnhancedReplaceFlags()
		Return result
	End Function

	''' <summary>
	''' Returns a detached shallow copy. OpenAccessEnhancedPreSerialize runs on the source first;
	''' then the copy's manager is cleared and its flags are set to 1. With no manager, every
	''' accessor on the copy falls back to the copy's own fields. The source keeps its manager.
	''' </summary>
	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Protected Overridable Function OpenAccessEnhancedMemberwiseClone() As Object Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedMemberwiseClone
		Me.OpenAccessEnhancedPreSerialize()
		' MemberwiseClone copies field values, including the manager reference, which is why the
		' copy's manager is cleared two lines below.
		Dim result As Customer = CType(Me.MemberwiseClone(), Customer)
		result.OpenAccessEnhancedFlags = 1
		result.OpenAccessEnhancedStateManager = Nothing
		Return result
	End Function

#End Region
End Class

End Namespace
