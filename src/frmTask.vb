''' <summary>
''' Asks for the task of a file being added and hands it back in TaskEditResult.
''' </summary>
Public Class frmTask

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If rndExecute.Checked Then
            TaskEditResult = OtherConstants.TASK_EXECUTE
        ElseIf rndExtractZip.Checked Then
            TaskEditResult = OtherConstants.TASK_EXTRACT_ZIP
        Else
            TaskEditResult = OtherConstants.TASK_NONE
        End If
        Me.Close()
    End Sub

End Class
