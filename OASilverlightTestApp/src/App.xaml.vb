Imports System.Windows

Partial Public Class App
    Inherits Application

    Public Sub New()

        InitializeComponent()

    End Sub

    Private Sub Application_Startup(ByVal sender As Object, ByVal e As StartupEventArgs) Handles Me.Startup
        Me.RootVisual = New Page()
    End Sub

    Private Sub Application_Exit(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Exit
    End Sub

    Private Sub Application_UnhandledException(ByVal sender As Object, ByVal e As ApplicationUnhandledExceptionEventArgs) Handles Me.UnhandledException
        ' With no debugger attached, marking the exception handled keeps the plug-in running, and
        ' the error is reported to the page. With a debugger attached it stays unhandled, so the
        ' debugger sees it.
        If Not System.Diagnostics.Debugger.IsAttached Then

            ' NOTE: This will allow the application to continue running after an exception has been thrown
            ' but not handled. 
            e.Handled = True
            ReportErrorToDOM(e)
        End If
    End Sub

    Private Sub ReportErrorToDOM(ByVal e As ApplicationUnhandledExceptionEventArgs)
        Try
            Dim errorMsg As String = e.ExceptionObject.Message + e.ExceptionObject.StackTrace
            ' Double quotes become single quotes and each line break becomes the escape \n, so the
            ' message cannot end the double-quoted JavaScript string passed to Eval.
            errorMsg = errorMsg.Replace(""""c, "'"c).Replace(ControlChars.CrLf, "\n").Replace(ControlChars.Lf, "\n")

            System.Windows.Browser.HtmlPage.Window.Eval("throw new Error(""Unhandled Error in Silverlight 2 Application " + errorMsg + """);")
        Catch
        End Try
    End Sub

End Class
