' Defines a persisted order line, identified by the pair of order ID and product ID. Its public
' properties raise change notifications around each write. They send every read and write through
' shared accessors, which pass the value to the attached Telerik OpenAccess state manager when
' there is one and otherwise use the private field directly. The nested ID class holds the same
' two key values, converts to and from the text "orderID-productID", and supplies equality and
' hashing for identity lookups. The runtime builds instances through the NewInstance methods and
' then moves values in and out by slot number through ReplaceField and ProvideField.
Imports System
Imports System.ComponentModel
Imports System.Text
Imports Telerik.OpenAccess
Imports System.Xml.Serialization
Imports System.Data.Services.Common

Namespace Model
''' <summary>
''' The identity type and the data service key both name the same two values, order ID and product
''' ID, so they must stay in step with the ID class and with both key-copy methods further down.
''' </summary>
<Persistent([Identity] := GetType(OrderDetail.ID)), System.Serializable()> _
<DataServiceKey("OrderID","ProductID")> _
Public Class OrderDetail
    Implements System.ComponentModel.INotifyPropertyChanging
    Implements System.ComponentModel.INotifyPropertyChanged
    Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable

	''' <summary>
	''' The backing fields are read and written only by the shared accessors and the slot-based
	''' replace, provide and key-copy methods, never by the properties themselves.
	''' </summary>
	Private orderID_Renamed As Integer
	Private productID_Renamed As Integer
	Private discount_Renamed As Single
	Private quantity_Renamed As Short
	Private unitPrice_Renamed As Decimal
	''' <summary>
	''' Reference to the parent order; when a state manager is attached, the getter can have it
	''' supply this value on demand, whatever the flags hold.
	''' </summary>
	Private order_Renamed As Model.Order

	Public Sub New()
	End Sub

	Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	''' <summary>
	''' PropertyChangingEvent is the hidden delegate field that Visual Basic creates for the event,
	''' so checking it skips building the event arguments when nobody is subscribed.
	''' </summary>
	Protected Overridable Sub OnPropertyChanging(propertyName As String)
		If Not PropertyChangingEvent Is Nothing Then
			RaiseEvent PropertyChanging(Me, New System.ComponentModel.PropertyChangingEventArgs(propertyName))
		End If
	End Sub
	
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

	
	''' <summary>
	''' Each setter calls this after the accessor call returns, so a handler that reads the property
	''' back goes through the same accessor as any other caller.
	''' </summary>
	Protected Overridable Sub OnPropertyChanged(propertyName As String)
		If Not PropertyChangedEvent Is Nothing Then
			RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
    ''' <summary>
    ''' Identity object for the composite key. The outer class reads and writes its public fields
    ''' directly in the key-copy methods, so their names and types must match the backing fields of
    ''' the entity.
    ''' </summary>
    Public Class ID
          Implements Telerik.OpenAccess.IObjectId
        Public orderID_Renamed As Integer
        Public productID_Renamed As Integer
        Public Sub New ()
        End Sub
        ''' <summary>
        ''' Splits at the first hyphen: "10248-11" gives idx 5, order ID from Substring(0, 5) =
        ''' 10248, then start 6 and product ID from the rest = 11. With no hyphen, IndexOf returns
        ''' -1 and Substring throws ArgumentOutOfRangeException. A leading minus, as in "-5-3",
        ''' splits at index 0, and Integer.Parse("") throws FormatException.
        ''' </summary>
        Public Sub New (s As String)
            Dim idx As Integer
            Dim start As Integer = 0
            idx = s.IndexOf("-"c, start)
            Me.orderID_Renamed = Integer.Parse(s.Substring(start, idx - start))
            start = idx + 1
            Me.productID_Renamed = Integer.Parse(s.Substring(start))
        End Sub

		''' <summary>
		''' Checks reference identity first, then type, then both key parts. TypeOf is False for
		''' Nothing, so comparing with Nothing returns False, and an object of any other type is
		''' never equal.
		''' </summary>
		Public Overrides Function Equals(o As Object) As Boolean
            If Me Is o Then
                Return True
            End If
            If Not (TypeOf(o) Is OrderDetail.ID) Then
                Return False
            End If
            Dim k As OrderDetail.ID = DirectCast(o, OrderDetail.ID)
            If Not (Me.orderID_Renamed = k.orderID_Renamed) Then
                Return False
            End If
            If Not (Me.productID_Renamed = k.productID_Renamed) Then
                Return False
            End If
            Return True
        End Function

		''' <summary>
		''' Integer.GetHashCode returns the value itself, so order 10248 and product 11 give 29 *
		''' 10248 + 11 = 297203. Visual Basic checks integer overflow by default, so unless that
		''' check is turned off an order ID above about 74 million makes the multiplication throw
		''' OverflowException.
		''' </summary>
		Public Overrides Function GetHashCode() As Integer
            Dim result As Int32 = 0
            result = (29 * result) + Me.orderID_Renamed.GetHashCode
            result = (29 * result) + Me.productID_Renamed.GetHashCode
            Return result
        End Function

        ''' <summary>
        ''' Produces the form that the string constructor parses, for example order 10248 and
        ''' product 11 give "10248-11".
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim returnValue As StringBuilder = New StringBuilder
            returnValue.Append(Me.orderID_Renamed).Append("-")
            returnValue.Append(Me.productID_Renamed)
            Return returnValue.ToString
        End Function
    End Class
	
	''' <summary>
	''' Like every property here, the setter raises Changing, calls the accessor, then raises
	''' Changed, even when the new value equals the old one. The order ID getter never asks the
	''' state manager; the setter hands slot 1 to setIntField when a manager is attached.
	''' </summary>
	<FieldAlias("orderID_Renamed")> _
Public Property OrderID() As Integer
		Get
			Return OpenAccessEnhancedGetorderID_Renamed(Me)
		End Get

		Set
			Me.OnPropertyChanging("OrderID")
			OpenAccessEnhancedSetorderID_Renamed(Me, value)
			Me.OnPropertyChanged("OrderID")

		End Set

	End Property
	
	''' <summary>
	''' Key property using slot 3; it follows the same rules as OrderID, with a direct read and a
	''' write that goes through the state manager when one is attached.
	''' </summary>
	<FieldAlias("productID_Renamed")> _
Public Property ProductID() As Integer
		Get
			Return OpenAccessEnhancedGetproductID_Renamed(Me)
		End Get

		Set
			Me.OnPropertyChanging("ProductID")
			OpenAccessEnhancedSetproductID_Renamed(Me, value)
			Me.OnPropertyChanged("ProductID")

		End Set

	End Property
	
	''' <summary>
	''' Slot 0; the getter may fetch an unloaded value from the state manager, but only while the
	''' flags are above zero.
	''' </summary>
	<FieldAlias("discount_Renamed")> _
Public Property Discount() As Single
		Get
			Return OpenAccessEnhancedGetdiscount_Renamed(Me)
		End Get

		Set
			Me.OnPropertyChanging("Discount")
			OpenAccessEnhancedSetdiscount_Renamed(Me, value)
			Me.OnPropertyChanged("Discount")

		End Set

	End Property
	
	''' <summary>
	''' Slot 4; Int16 here is the same type as the Short backing field, so no conversion takes
	''' place.
	''' </summary>
	<FieldAlias("quantity_Renamed")> _
Public Property Quantity() As Int16
		Get
			Return OpenAccessEnhancedGetquantity_Renamed(Me)
		End Get

		Set
			Me.OnPropertyChanging("Quantity")
			OpenAccessEnhancedSetquantity_Renamed(Me, value)
			Me.OnPropertyChanged("Quantity")

		End Set

	End Property

	
	''' <summary>
	''' Slot 5; it follows the same flag-gated load and store rules as Discount and Quantity.
	''' </summary>
	<FieldAlias("unitPrice_Renamed")> _
Public Property UnitPrice() As Decimal
		Get
			Return OpenAccessEnhancedGetunitPrice_Renamed(Me)
		End Get

		Set
			Me.OnPropertyChanging("UnitPrice")
			OpenAccessEnhancedSetunitPrice_Renamed(Me, value)
			Me.OnPropertyChanged("UnitPrice")

		End Set

	End Property
	
	''' <summary>
	''' Slot 2; unlike the other non-key properties, its getter ignores the flags and asks any
	''' attached state manager whether the value is loaded.
	''' </summary>
	<FieldAlias("order_Renamed")> _
Public Property [Order]() As Model.Order
		Get
			Return OpenAccessEnhancedGetorder_Renamed(Me)
		End Get

		Set
			Me.OnPropertyChanging("Order")
			OpenAccessEnhancedSetorder_Renamed(Me, value)
			Me.OnPropertyChanged("Order")

		End Set

	End Property

#Region "Enhanced Methods by OpenAccess Enhancer"

	<NonSerialized()> _
	Protected OpenAccessEnhancedStateManager As Telerik.OpenAccess.SPI.dataobjects.StateManager
	''' <summary>
	''' Set from the state manager by ReplaceFlags and set to 1 on clones. The Discount, Quantity
	''' and UnitPrice getters consult the manager only when this is above zero, while their setters
	''' do so whenever it is non-zero, so a negative value routes writes but not reads.
	''' </summary>
	<NonSerialized()> _
	Protected OpenAccessEnhancedFlags As Int16
	''' <summary>
	''' The six slots are numbered by field name in alphabetical order: discount 0, orderID 1, order
	''' 2, productID 3, quantity 4, unitPrice 5. The FieldInfo array in the shared constructor, both
	''' Select Case blocks and every index passed to the state manager must use this same numbering.
	''' </summary>
	Private Shared ReadOnly OpenAccessEnhancedSlotCount As Integer = 6
    ''' <summary>
    ''' Zero because the registry call passes Nothing as the superclass. Every slot index adds this
    ''' count, so the local numbers 0 to 5 become global field numbers.
    ''' </summary>
    Private Shared ReadOnly OpenAccessEnhancedInheritedFieldCount As Integer = 0

	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Shared Function OpenAccessEnhancedGetorderID_Renamed(instance As OrderDetail) As Int32
		Return instance.orderID_Renamed
	End Function 

	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Shared Sub OpenAccessEnhancedSetorderID_Renamed(instance As OrderDetail, value As Int32)
		 Dim sm As Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
         If sm Is Nothing
            instance.orderID_Renamed = value
         Else
			sm.setIntField(instance, 1 + OpenAccessEnhancedInheritedFieldCount, instance.orderID_Renamed, value)
		End If
	End Sub
	
	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Shared Function OpenAccessEnhancedGetproductID_Renamed(instance As OrderDetail) As Int32
		Return instance.productID_Renamed
	End Function 

	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Shared Sub OpenAccessEnhancedSetproductID_Renamed(instance As OrderDetail, value As Int32)
		 Dim sm As Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
         If sm Is Nothing
            instance.productID_Renamed = value
         Else
			sm.setIntField(instance, 3 + OpenAccessEnhancedInheritedFieldCount, instance.productID_Renamed, value)
		End If
	End Sub
	
	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Shared Function OpenAccessEnhancedGetdiscount_Renamed(instance As OrderDetail) As Single
		If instance.OpenAccessEnhancedFlags > 0 Then
			Dim sm As Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
            If sm IsNot Nothing
				Dim fieldNo As Integer = 0 + OpenAccessEnhancedInheritedFieldCount
				If Not sm.isLoaded(instance, fieldNo) Then
					Return sm.getFloatField(instance, fieldNo, instance.discount_Renamed)
				End If
			End If
		End If
		Return instance.discount_Renamed
	End Function 

	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Shared Sub OpenAccessEnhancedSetdiscount_Renamed(instance As OrderDetail, value As Single)
		If Not instance.OpenAccessEnhancedFlags = 0 Then
			Dim sm As Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
            If sm isNot Nothing
				sm.setFloatField(instance, 0 + OpenAccessEnhancedInheritedFieldCount, instance.discount_Renamed, value)
                Return
            End If
		End If
		instance.discount_Renamed = value
	End Sub
	
	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Shared Function OpenAccessEnhancedGetquantity_Renamed(instance As OrderDetail) As Int16
		If instance.OpenAccessEnhancedFlags > 0 Then
			Dim sm As Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
            If sm IsNot Nothing
				Dim fieldNo As Integer = 4 + OpenAccessEnhancedInheritedFieldCount
				If Not sm.isLoaded(instance, fieldNo) Then
					Return sm.getShortField(instance, fieldNo, instance.quantity_Renamed)
				End If
			End If
		End If
		Return instance.quantity_Renamed
	End Function 

	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Shared Sub OpenAccessEnhancedSetquantity_Renamed(instance As OrderDetail, value As Int16)
		If Not instance.OpenAccessEnhancedFlags = 0 Then
			Dim sm As Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
            If sm IsNot Nothing
				sm.setShortField(instance, 4 + OpenAccessEnhancedInheritedFieldCount, instance.quantity_Renamed, value)
                Return
            End If
		End If
		instance.quantity_Renamed = value
	End Sub
	
	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Shared Function OpenAccessEnhancedGetunitPrice_Renamed(instance As OrderDetail) As Decimal
		If instance.OpenAccessEnhancedFlags > 0 Then
			Dim sm As Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
            If sm IsNot Nothing
				Dim fieldNo As Integer = 5 + OpenAccessEnhancedInheritedFieldCount
				If Not sm.isLoaded(instance, fieldNo) Then
					Return sm.getDecimalField(instance, fieldNo, instance.unitPrice_Renamed)
				End If
			End If
		End If
		Return instance.unitPrice_Renamed
	End Function 

	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Shared Sub OpenAccessEnhancedSetunitPrice_Renamed(instance As OrderDetail, value As Decimal)
		If Not instance.OpenAccessEnhancedFlags = 0 Then
			Dim sm As Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
            If sm IsNot Nothing
				sm.setDecimalField(instance, 5 + OpenAccessEnhancedInheritedFieldCount, instance.unitPrice_Renamed, value)
                Return
            End If
		End If
        instance.unitPrice_Renamed = value
	End Sub
	
	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Shared Function OpenAccessEnhancedGetorder_Renamed(instance As OrderDetail) As Model.Order
		Dim sm As Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
		If sm IsNot Nothing
			Dim fieldNo As Integer = 2 + OpenAccessEnhancedInheritedFieldCount
			If Not sm.isLoaded(instance, fieldNo) Then
				Return DirectCast(sm.getObjectField(instance, fieldNo, instance.order_Renamed), Model.Order)
			End If
		End If
		Return instance.order_Renamed
	End Function 

	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Shared Sub OpenAccessEnhancedSetorder_Renamed(instance As OrderDetail, value As Model.Order)
		 Dim sm As Telerik.OpenAccess.SPI.dataobjects.StateManager = instance.OpenAccessEnhancedStateManager
         If sm Is Nothing
            instance.order_Renamed = value
         Else
			sm.setObjectField(instance, 2 + OpenAccessEnhancedInheritedFieldCount, instance.order_Renamed, value)
		End If
	End Sub
	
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

	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Sub OpenAccessEnhancedMakeDirty(fieldName As String) Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedMakeDirty
		If OpenAccessEnhancedStateManager Is Nothing Then
			Return
		End If
		OpenAccessEnhancedStateManager.makeDirty(Me, fieldName)
	End Sub

	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Function OpenAccessEnhancedGetPersistenceManager() As Telerik.OpenAccess.SPI.IPersistenceManager Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedGetPersistenceManager
		If OpenAccessEnhancedStateManager Is Nothing Then
			Return Nothing
		End If
 		Return OpenAccessEnhancedStateManager.GetPersistenceManager(Me)
	End Function 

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

	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Overridable Sub OpenAccessEnhancedReplaceStateManager(sm As Telerik.OpenAccess.SPI.dataobjects.StateManager) Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedReplaceStateManager
		If OpenAccessEnhancedStateManager IsNot Nothing Then
			OpenAccessEnhancedStateManager = OpenAccessEnhancedStateManager.replacingStateManager(Me, sm)
		Else
			OpenAccessEnhancedStateManager = sm
		End If
	End Sub

	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Overridable Sub OpenAccessEnhancedReplaceField(fieldNumber As Integer) Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedReplaceField
		Select Case fieldNumber - OpenAccessEnhancedInheritedFieldCount
			Case 0
				Me.discount_Renamed = Me.OpenAccessEnhancedStateManager.replacingFloatField(Me, fieldNumber)
				Return
			Case 1
				Me.orderID_Renamed = Me.OpenAccessEnhancedStateManager.replacingIntField(Me, fieldNumber)
				Return
			Case 2
				Me.order_Renamed = DirectCast(Me.OpenAccessEnhancedStateManager.replacingObjectField(Me, fieldNumber), Model.Order)
				Return
			Case 3
				Me.productID_Renamed = Me.OpenAccessEnhancedStateManager.replacingIntField(Me, fieldNumber)
				Return
			Case 4
				Me.quantity_Renamed = Me.OpenAccessEnhancedStateManager.replacingShortField(Me, fieldNumber)
				Return
			Case 5
				Me.unitPrice_Renamed = Me.OpenAccessEnhancedStateManager.replacingDecimalField(Me, fieldNumber)
				Return
		End Select
		Throw New System.MemberAccessException("Internal error: struct slot access (replaceField_invalidSlotNumber, slot=-1)")
	End Sub

	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Overridable Sub OpenAccessEnhancedProvideField(fieldNumber As Integer) Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedProvideField
		Select Case fieldNumber - OpenAccessEnhancedInheritedFieldCount
			Case 0
				Me.OpenAccessEnhancedStateManager.providedFloatField(Me, fieldNumber, Me.discount_Renamed)
				Return
			Case 1
				Me.OpenAccessEnhancedStateManager.providedIntField(Me, fieldNumber, Me.orderID_Renamed)
				Return
			Case 2
				Me.OpenAccessEnhancedStateManager.providedObjectField(Me, fieldNumber, Me.order_Renamed)
				Return
			Case 3
				Me.OpenAccessEnhancedStateManager.providedIntField(Me, fieldNumber, Me.productID_Renamed)
				Return
			Case 4
				Me.OpenAccessEnhancedStateManager.providedShortField(Me, fieldNumber, Me.quantity_Renamed)
				Return
			Case 5
				Me.OpenAccessEnhancedStateManager.providedDecimalField(Me, fieldNumber, Me.unitPrice_Renamed)
				Return
		End Select
		Throw New System.MemberAccessException("Internal error: struct slot access (provideField_invalidSlotNumber, slot=-1)")
	End Sub

	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Overridable Sub OpenAccessEnhancedCopyField(fieldNumber As Integer) Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedCopyField
	End Sub

	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Sub OpenAccessEnhancedPreSerialize() Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedPreSerialize
		If OpenAccessEnhancedStateManager Is Nothing Then
			Return
		End If
		OpenAccessEnhancedStateManager.preSerialize(Me)
	End Sub

	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Overridable Sub OpenAccessEnhancedReplaceFlags() Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedReplaceFlags
		If OpenAccessEnhancedStateManager Is Nothing Then
			Return
		End If
		OpenAccessEnhancedFlags = OpenAccessEnhancedStateManager.replacingFlags(Me)
	End Sub

	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Sub OpenAccessEnhancedReplaceFields(fieldNumbers As Integer()) Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedReplaceFields
		Dim i As Integer = 0
		While i < fieldNumbers.Length
			Me.OpenAccessEnhancedReplaceField(fieldNumbers(i))
			i += 1
		End While
	End Sub 

	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Sub OpenAccessEnhancedProvideFields(fieldNumbers As Integer()) Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedProvideFields
		Dim i As Integer = 0
		While i < fieldNumbers.Length
			Me.OpenAccessEnhancedProvideField(fieldNumbers(i))
			i += 1
		End While
	End Sub 

	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Sub OpenAccessEnhancedCopyFields(source As Object, fieldNumbers As Integer()) Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedCopyFields
	End Sub 

	''' <summary>
	''' Registers the type with the runtime, passing the FieldInfo array in slot order. fields(5) gives
	''' six elements, indexes 0 to 5. Reordering this array without changing the slot numbers
	''' elsewhere would route values into the wrong fields.
	''' </summary>
	Shared Sub New()
		Dim fields(5) As Reflection.FieldInfo
        ' GetField returns Nothing when no field has that name, so these strings must match the
        ' field declarations exactly.
        fields(0) = GetType(OrderDetail).GetField("discount_Renamed", System.Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        fields(1) = GetType(OrderDetail).GetField("orderID_Renamed", System.Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        fields(2) = GetType(OrderDetail).GetField("order_Renamed", System.Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        fields(3) = GetType(OrderDetail).GetField("productID_Renamed", System.Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        fields(4) = GetType(OrderDetail).GetField("quantity_Renamed", System.Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        fields(5) = GetType(OrderDetail).GetField("unitPrice_Renamed", System.Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
		Dim superclass As Type = Nothing
		' Passing Nothing as the superclass agrees with the inherited field count of 0.
		Telerik.OpenAccess.RT.PersistentClassesRegistry.RegisterType(GetType(OrderDetail), fields, superclass, New OrderDetail)
	End Sub

	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Shared Function OpenAccessEnhancedGetManagedFieldCount() As Int32
		' The six managed fields plus the inherited count.
		Return OpenAccessEnhancedSlotCount + OpenAccessEnhancedInheritedFieldCount
	End Function

	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Overridable Sub OpenAccessEnhancedCopyKeyFieldsToObjectId(supplier As Telerik.OpenAccess.SPI.dataobjects.ObjectIdFieldSupplier, oid As Object) Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedCopyKeyFieldsToObjectId
	End Sub

	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Overridable Sub OpenAccessEnhancedCopyKeyFieldsToObjectId(oid As Object) Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedCopyKeyFieldsToObjectId
		Dim objectId As Model.OrderDetail.ID = DirectCast(oid, Model.OrderDetail.ID)
		objectId.orderID_Renamed = Me.orderID_Renamed
		objectId.productID_Renamed = Me.productID_Renamed
	End Sub

	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Overridable Sub OpenAccessEnhancedCopyKeyFieldsFromObjectId(consumer As Telerik.OpenAccess.SPI.dataobjects.ObjectIdFieldConsumer, oid As Object) Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedCopyKeyFieldsFromObjectId
	End Sub

	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Protected Overridable Sub OpenAccessEnhancedCopyKeyFieldsFromObjectId(oid As Object)
		Dim objectId As Model.OrderDetail.ID = DirectCast(oid, Model.OrderDetail.ID)
		Me.orderID_Renamed = objectId.orderID_Renamed
		Me.productID_Renamed = objectId.productID_Renamed
	End Sub

	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Overridable Function OpenAccessEnhancedNewObjectIdInstance() As Object Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedNewObjectIdInstance
		Return New Model.OrderDetail.ID
	End Function

	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Overridable Function OpenAccessEnhancedNewObjectIdInstance(s As String) As Object Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedNewObjectIdInstance
		Return New Model.OrderDetail.ID(s)
	End Function

	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Overridable Function OpenAccessEnhancedNewInstance(sm As Telerik.OpenAccess.SPI.dataobjects.StateManager, oid As Object) As Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedNewInstance
		Dim instance As OrderDetail = New OrderDetail
		instance.OpenAccessEnhancedReplaceStateManager(sm)
		instance.OpenAccessEnhancedReplaceFlags()
		instance.OpenAccessEnhancedCopyKeyFieldsFromObjectId(oid)
		Return instance
	End Function

	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Public Overridable Function OpenAccessEnhancedNewInstance(sm As Telerik.OpenAccess.SPI.dataobjects.StateManager) As Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedNewInstance
		Dim instance As OrderDetail = New OrderDetail
		instance.OpenAccessEnhancedReplaceStateManager(sm)
		instance.OpenAccessEnhancedReplaceFlags()
		Return instance
	End Function

	<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)> _
	Protected Overridable Function OpenAccessEnhancedMemberwiseClone() As Object Implements Telerik.OpenAccess.SPI.dataobjects.PersistenceCapable.OpenAccessEnhancedMemberwiseClone
		Me.OpenAccessEnhancedPreSerialize()
		 Dim clone As OrderDetail = DirectCast(Me.MemberwiseClone, OrderDetail)
		clone.OpenAccessEnhancedFlags = 1
		clone.OpenAccessEnhancedStateManager = Nothing
		Return clone
	End Function

#End Region

End Class
End Namespace
