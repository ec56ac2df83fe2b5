' Warns through a message box owned by the main form when either of two files expected in the
' program's own folder is absent. It only warns and lets startup continue.
Imports MetroFramework

Public Class ProgramVerify
    Public Sub CheckAppFiles()
        If System.IO.File.Exists(My.Application.Info.DirectoryPath & "\ExArchiving.exe") = False Then
            MetroMessageBox.Show(frmMain, My.Application.Info.DirectoryPath & "\ExArchiving.exe is missing. This can cause the program to work incorrectly. Please reinstall ExArchiving to solve this problem.", "File Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

        If System.IO.File.Exists(My.Application.Info.DirectoryPath & "\SelfExtractor.cs") = False Then
            MetroMessageBox.Show(frmMain, My.Application.Info.DirectoryPath & "\SelfExtractor.cs is missing. This can cause the program to work incorrectly. Please reinstall ExArchiving to solve this problem.", "File Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub
End Class
