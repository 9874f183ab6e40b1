' Stand-in for the Telerik.OpenAccess library: the interfaces that the model classes implement and call.
Namespace Telerik.OpenAccess

''' <summary>
''' An object identity class, such as a composite key.
''' </summary>
Public Interface IObjectId
End Interface

End Namespace

Namespace Telerik.OpenAccess.Util
Public Interface IObjectScopeProvider
End Interface

Public Interface IObjectContextProvider
End Interface
End Namespace

Namespace Telerik.OpenAccess.SPI
Public Interface IPersistenceManager
End Interface
End Namespace

Namespace Telerik.OpenAccess.SPI.dataobjects

Public Interface ObjectIdFieldSupplier
End Interface

Public Interface ObjectIdFieldConsumer
End Interface

''' <summary>
''' The members that an enhanced persistent class carries for the runtime.
''' </summary>
Public Interface PersistenceCapable
    Function OpenAccessEnhancedIsPersistent() As Boolean
    Function OpenAccessEnhancedIsTransactional() As Boolean
    Function OpenAccessEnhancedIsNew() As Boolean
    Function OpenAccessEnhancedIsDirty() As Boolean
    Function OpenAccessEnhancedIsDeleted() As Boolean
    Sub OpenAccessEnhancedMakeDirty(ByVal fieldName As String)
    Function OpenAccessEnhancedGetPersistenceManager() As IPersistenceManager
    Function OpenAccessEnhancedGetObjectId() As Object
    Function OpenAccessEnhancedGetTransactionalObjectId() As Object
    Sub OpenAccessEnhancedReplaceStateManager(ByVal sm As StateManager)
    Sub OpenAccessEnhancedReplaceField(ByVal fieldNumber As Integer)
    Sub OpenAccessEnhancedProvideField(ByVal fieldNumber As Integer)
    Sub OpenAccessEnhancedCopyField(ByVal fieldNumber As Integer)
    Sub OpenAccessEnhancedPreSerialize()
    Sub OpenAccessEnhancedReplaceFlags()
    Sub OpenAccessEnhancedReplaceFields(ByVal fieldNumbers As Integer())
    Sub OpenAccessEnhancedProvideFields(ByVal fieldNumbers As Integer())
    Sub OpenAccessEnhancedCopyFields(ByVal source As Object, ByVal fieldNumbers As Integer())
    Sub OpenAccessEnhancedCopyKeyFieldsToObjectId(ByVal supplier As ObjectIdFieldSupplier, ByVal oid As Object)
    Sub OpenAccessEnhancedCopyKeyFieldsToObjectId(ByVal oid As Object)
    Sub OpenAccessEnhancedCopyKeyFieldsFromObjectId(ByVal consumer As ObjectIdFieldConsumer, ByVal oid As Object)
    Function OpenAccessEnhancedNewObjectIdInstance() As Object
    Function OpenAccessEnhancedNewObjectIdInstance(ByVal key As String) As Object
    Function OpenAccessEnhancedNewInstance(ByVal sm As StateManager, ByVal oid As Object) As PersistenceCapable
    Function OpenAccessEnhancedNewInstance(ByVal sm As StateManager) As PersistenceCapable
    Function OpenAccessEnhancedMemberwiseClone() As Object
End Interface

''' <summary>
''' What an enhanced class asks of the runtime that manages its fields. This stand-in attaches
''' none, so the classes read and write their plain fields.
''' </summary>
Public Interface StateManager
    Function isPersistent(ByVal pc As PersistenceCapable) As Boolean
    Function isTransactional(ByVal pc As PersistenceCapable) As Boolean
    Function isNew(ByVal pc As PersistenceCapable) As Boolean
    Function isDirty(ByVal pc As PersistenceCapable) As Boolean
    Function isDeleted(ByVal pc As PersistenceCapable) As Boolean
    Sub makeDirty(ByVal pc As PersistenceCapable, ByVal fieldName As String)
    Function GetPersistenceManager(ByVal pc As PersistenceCapable) As IPersistenceManager
    Function getObjectId(ByVal pc As PersistenceCapable) As Object
    Function getTransactionalObjectId(ByVal pc As PersistenceCapable) As Object
    Function replacingStateManager(ByVal pc As PersistenceCapable, ByVal sm As StateManager) As StateManager
    Function replacingFlags(ByVal pc As PersistenceCapable) As Short
    Sub preSerialize(ByVal pc As PersistenceCapable)
    Function isLoaded(ByVal pc As PersistenceCapable, ByVal field As Integer) As Boolean
    Function getStringField(ByVal pc As PersistenceCapable, ByVal field As Integer, ByVal current As String) As String
    Function getObjectField(ByVal pc As PersistenceCapable, ByVal field As Integer, ByVal current As Object) As Object
    Function getFloatField(ByVal pc As PersistenceCapable, ByVal field As Integer, ByVal current As Single) As Single
    Function getShortField(ByVal pc As PersistenceCapable, ByVal field As Integer, ByVal current As Short) As Short
    Function getDecimalField(ByVal pc As PersistenceCapable, ByVal field As Integer, ByVal current As Decimal) As Decimal
    Sub setStringField(ByVal pc As PersistenceCapable, ByVal field As Integer, ByVal current As String, ByVal value As String)
    Sub setObjectField(ByVal pc As PersistenceCapable, ByVal field As Integer, ByVal current As Object, ByVal value As Object)
    Sub setIntField(ByVal pc As PersistenceCapable, ByVal field As Integer, ByVal current As Integer, ByVal value As Integer)
    Sub setFloatField(ByVal pc As PersistenceCapable, ByVal field As Integer, ByVal current As Single, ByVal value As Single)
    Sub setShortField(ByVal pc As PersistenceCapable, ByVal field As Integer, ByVal current As Short, ByVal value As Short)
    Sub setDecimalField(ByVal pc As PersistenceCapable, ByVal field As Integer, ByVal current As Decimal, ByVal value As Decimal)
    Function replacingStringField(ByVal pc As PersistenceCapable, ByVal field As Integer) As String
    Function replacingObjectField(ByVal pc As PersistenceCapable, ByVal field As Integer) As Object
    Function replacingIntField(ByVal pc As PersistenceCapable, ByVal field As Integer) As Integer
    Function replacingFloatField(ByVal pc As PersistenceCapable, ByVal field As Integer) As Single
    Function replacingShortField(ByVal pc As PersistenceCapable, ByVal field As Integer) As Short
    Function replacingDecimalField(ByVal pc As PersistenceCapable, ByVal field As Integer) As Decimal
    Sub providedStringField(ByVal pc As PersistenceCapable, ByVal field As Integer, ByVal value As String)
    Sub providedObjectField(ByVal pc As PersistenceCapable, ByVal field As Integer, ByVal value As Object)
    Sub providedIntField(ByVal pc As PersistenceCapable, ByVal field As Integer, ByVal value As Integer)
    Sub providedFloatField(ByVal pc As PersistenceCapable, ByVal field As Integer, ByVal value As Single)
    Sub providedShortField(ByVal pc As PersistenceCapable, ByVal field As Integer, ByVal value As Short)
    Sub providedDecimalField(ByVal pc As PersistenceCapable, ByVal field As Integer, ByVal value As Decimal)
End Interface

End Namespace
