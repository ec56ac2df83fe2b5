' Sends every unhandled exception to one error screen. Startup subscribes to the AppDomain and
' Windows Forms thread-exception events, and the application's own UnhandledException event is
' handled as well. Each handler calls ShowDebugOutput, which shows the exception text in a modal
' frmError and then ends the process.
Imports System.Threading, System.Security.Permissions, System.Reflection, System.ComponentModel, ExArchiving

Namespace My

    Partial Friend Class MyApplication

#Region "Show Error Screen"

        ''' <summary>
        ''' Matches app_ThreadException so that it can be passed to MainForm.Invoke.
        ''' </summary>
        Private Delegate Sub SafeApplicationThreadException(ByVal sender As Object, ByVal e As ThreadExceptionEventArgs)

        Private Sub ShowDebugOutput(ByVal ex As Exception)
            Dim frm As New frmError
            frm.rtfError.AppendText(ex.ToString)
            frm.ShowDialog()
            ' The process ends with exit code 0 once the dialog closes, even though an error
            ' occurred.
            EXIT_APPLICATION(0)
        End Sub

        ''' <summary>
        ''' Initializes unhandled exception events.
        ''' </summary>
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            AddHandler AppDomain.CurrentDomain.UnhandledException, AddressOf AppDomain_UnhandledException
            AddHandler System.Windows.Forms.Application.ThreadException, AddressOf app_ThreadException
        End Sub

        Private Sub app_ThreadException(ByVal sender As Object, ByVal e As System.Threading.ThreadExceptionEventArgs)
            ' When called off the main form's thread, the handler re-runs itself on that thread,
            ' so frmError is created on the UI thread.
            If MainForm.InvokeRequired Then
                MainForm.Invoke(New SafeApplicationThreadException(AddressOf app_ThreadException), sender, e)
            Else
                ShowDebugOutput(e.Exception)
            End If
        End Sub

        Private Sub AppDomain_UnhandledException(ByVal sender As Object, ByVal e As System.UnhandledExceptionEventArgs)
            ' ExceptionObject is typed as Object; DirectCast throws InvalidCastException if it is
            ' not an Exception.
            ShowDebugOutput(DirectCast(e.ExceptionObject, Exception))
        End Sub

        Private Sub MyApplication_UnhandledException(ByVal sender As Object, ByVal e As ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            ShowDebugOutput(e.Exception)
        End Sub

#End Region

    End Class

End Namespace
