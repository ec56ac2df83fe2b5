''' <summary>
''' Shows the report of an unhandled error; My.MyApplication ends the process when it closes.
''' </summary>
Public Class frmError

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
