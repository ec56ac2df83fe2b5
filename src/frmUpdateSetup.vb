Public Class frmUpdateSetup

    Private Sub frmUpdateSetup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Stored codes are 0 no updates, 1 all, 2 important only, 3 beta; any other value leaves
        ' every button unchecked.
        If AutoUpdate = 1 Then
            SelectRND(1)
        ElseIf AutoUpdate = 2 Then
            SelectRND(2)
        ElseIf AutoUpdate = 0 Then
            SelectRND(0)
        ElseIf AutoUpdate = 3 Then
            SelectRND(3)
        End If

    End Sub

    ''' <summary>
    ''' Sets all four buttons explicitly so exactly one is checked for codes 0 to 3; other codes
    ''' change nothing.
    ''' </summary>
    Private Sub SelectRND(ByVal InstallVar As Integer)

        If InstallVar = 1 Then
            rndSafe.Checked = True
            rndSafe2.Checked = False
            rndUnsafe.Checked = False
            rndBeta.Checked = False
        ElseIf InstallVar = 2 Then
            rndSafe.Checked = False
            rndSafe2.Checked = True
            rndUnsafe.Checked = False
            rndBeta.Checked = False
        ElseIf InstallVar = 0 Then
            rndSafe.Checked = False
            rndSafe2.Checked = False
            rndUnsafe.Checked = True
            rndBeta.Checked = False
        ElseIf InstallVar = 3 Then
            rndSafe.Checked = False
            rndSafe2.Checked = False
            rndUnsafe.Checked = False
            rndBeta.Checked = True
        End If

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Dim AutoStr As Integer

        ' If no button is checked, nothing is saved and the dialog still closes. The setup file is
        ' written before AutoUpdate changes.
        If rndSafe.Checked = True Then
            AutoStr = 1
            Call IO.WriteLineSetup(1, "autoupdate=" & AutoStr.ToString)
            AutoUpdate = 1
        ElseIf rndSafe2.Checked = True Then
            AutoStr = 2
            Call IO.WriteLineSetup(1, "autoupdate=" & AutoStr.ToString)
            AutoUpdate = 2
        ElseIf rndUnsafe.Checked = True Then
            AutoStr = 0
            Call IO.WriteLineSetup(1, "autoupdate=" & AutoStr.ToString)
            AutoUpdate = 0
        ElseIf rndBeta.Checked = True Then
            AutoStr = 3
            Call IO.WriteLineSetup(1, "autoupdate=" & AutoStr.ToString)
            AutoUpdate = 3
        End If

        Me.Close()

    End Sub

End Class
