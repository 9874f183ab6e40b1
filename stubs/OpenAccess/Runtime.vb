' Stand-in for the Telerik.OpenAccess library: the class registry, object ids and exceptions.
Namespace Telerik.OpenAccess.RT

''' <summary>
''' Records each enhanced class as it registers itself.
''' </summary>
Public NotInheritable Class PersistentClassesRegistry
    Private Shared ReadOnly registered As New Dictionary(Of Type, FieldInfo())

    Public Shared Sub RegisterType(ByVal type As Type, ByVal fields As FieldInfo(), ByVal superclass As Type, ByVal prototype As SPI.dataobjects.PersistenceCapable)
        SyncLock registered
            registered(type) = fields
        End SyncLock
    End Sub
End Class

End Namespace

Namespace Telerik.OpenAccess.RT.OID

Public Class IntIdentity
    Private ReadOnly key As Integer

    Public Sub New(ByVal type As Type, ByVal key As Integer)
        Me.key = key
    End Sub

    Public Sub New(ByVal type As Type, ByVal key As String)
        Me.key = Integer.Parse(key, Globalization.CultureInfo.InvariantCulture)
    End Sub

    Public Function getKey() As Integer
        Return Me.key
    End Function
End Class

Public Class StringIdentity
    Private ReadOnly key As String

    Public Sub New(ByVal type As Type, ByVal key As String)
        Me.key = key
    End Sub

    Public Function getKey() As String
        Return Me.key
    End Function
End Class

End Namespace

Namespace Telerik.OpenAccess.Exceptions

Public Class InvalidOperationException
    Inherits Exception

    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub
End Class

Public Class NoSuchObjectException
    Inherits Exception

    Public Sub New(ByVal message As String, ByVal failed As Object)
        MyBase.New(message)
    End Sub
End Class

End Namespace
