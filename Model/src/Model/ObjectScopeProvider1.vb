' Keeps one shared provider instance that lazily gets and caches a single OpenAccess Database for
' the connection named DatabaseConnection1, and hands out object scopes from it.
' AdjustForDynamicLoad and Database both create the instance on first use. Whichever of them first
' fills myDatabase decides how the Database was obtained, so AdjustForDynamicLoad must run before
' Database for its assembly-based configuration to take effect. ObjectScope caches one shared
' scope, while GetNewObjectScope opens a fresh scope on each call.
Imports Telerik.OpenAccess
Imports System.Reflection
Imports System.Xml

Namespace Model
    Public Class ObjectScopeProvider1
        Implements Telerik.OpenAccess.Util.IObjectScopeProvider
        Implements Telerik.OpenAccess.Util.IObjectContextProvider

        Private myDatabase As Database
        Private myScope As IObjectScope
        ''' <summary>
        ''' Created lazily by the shared methods below; the instance fields above are reached only
        ''' through it.
        ''' </summary>
        Private Shared theObjectScopeProvider1 As ObjectScopeProvider1

        Public Shared Sub AdjustForDynamicLoad()
            If theObjectScopeProvider1 Is Nothing Then
                theObjectScopeProvider1 = New ObjectScopeProvider1()
            End If
            ' Skipped once any Database is cached, including one cached by Database(), so a later
            ' call changes nothing.
            If theObjectScopeProvider1.myDatabase Is Nothing Then
                ' ensures, that the connection string of the database is adjusted to point to correct location
                Dim content As String = "<openaccess><references><reference assemblyname='PLACEHOLDER' configrequired='True'/></references></openaccess>"
                Dim callingAssembly As Assembly = theObjectScopeProvider1.GetType().Assembly
                content = content.Replace("PLACEHOLDER", callingAssembly.GetName().Name)
                Dim document As New XmlDocument()
                document.LoadXml(content)
                Dim db As Database = Telerik.OpenAccess.Database.[Get]("DatabaseConnection1", document.DocumentElement, New Assembly() {callingAssembly})
                theObjectScopeProvider1.myDatabase = db
            End If
        End Sub

        Public Shared Function Database() As Database
            If theObjectScopeProvider1 Is Nothing Then
                theObjectScopeProvider1 = New ObjectScopeProvider1()
            End If
            If theObjectScopeProvider1.myDatabase Is Nothing Then
                theObjectScopeProvider1.myDatabase = Telerik.OpenAccess.Database.[Get]("DatabaseConnection1")
            End If
            Return theObjectScopeProvider1.myDatabase
        End Function

        Public Shared Function ObjectScope() As IObjectScope
            ' Called only for its side effect of creating the provider and caching the Database
            ' before myScope is read.
            Database()
            If theObjectScopeProvider1.myScope Is Nothing Then
                theObjectScopeProvider1.myScope = GetNewObjectScope()
            End If
            Return theObjectScopeProvider1.myScope
        End Function

        Public Shared Function GetNewObjectScope() As IObjectScope
            Dim db As Telerik.OpenAccess.Database = Database()
            Dim scope As Telerik.OpenAccess.IObjectScope = db.GetObjectScope()
            Return scope
        End Function

    End Class
End Namespace
