' Stand-in for MetroFramework.MetroMessageBox: shows WinForms' modal message box.
Namespace MetroFramework
    Public NotInheritable Class MetroMessageBox
        Public Shared Function Show(owner As IWin32Window, text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon) As DialogResult
            Return MessageBox.Show(owner, text, caption, buttons, icon)
        End Function
    End Class
End Namespace
