''' <summary>
''' Asks the user whether to update. Accepting sets UpdateRunning to 1 and opens the download form,
''' which resets it on failure or cancel. Either button closes this dialog.
''' </summary>
Public Class frmUpdate

    Private Sub btnUpdate_Click(eventSender As Object, _
                          eventArgs As EventArgs) _
                      Handles btnUpdate.Click
        UpdateRunning = 1
        frmDoUpdate.Show()
        Me.Close()
    End Sub

    Private Sub btnNotUpdate_Click(eventSender As Object, _
                          eventArgs As EventArgs) _
                      Handles btnNotUpdate.Click
        Me.Close()
    End Sub

    Private Sub frmUpdate_Load(eventSender As Object, _
                          eventArgs As EventArgs) _
                      Handles MyBase.Load
        Me.Show()
        btnUpdate.Focus()
    End Sub

End Class
