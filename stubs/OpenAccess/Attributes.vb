' Stand-in for the Telerik.OpenAccess library: the mapping attributes that the model classes carry.
Namespace Telerik.OpenAccess

''' <summary>
''' Marks a persistent class. IdentityField names the field that holds its identity; Identity names
''' a class whose public fields name the fields of a composite identity.
''' </summary>
<AttributeUsage(AttributeTargets.Class, Inherited:=True)> _
Public Class PersistentAttribute
    Inherits Attribute

    Public Property IdentityField() As String
    Public Property Identity() As Type
End Class

''' <summary>
''' Ties a property to the field that stores it.
''' </summary>
Public Class FieldAliasAttribute
    Inherits Attribute

    Public Sub New(ByVal fieldName As String)
    End Sub
End Class

''' <summary>
''' Marks a field whose objects depend on the owner.
''' </summary>
<AttributeUsage(AttributeTargets.Field)> _
Public Class DependAttribute
    Inherits Attribute
End Class

End Namespace
