''' <summary>
''' Lets the user view and change the auto-update mode held in the shared AutoUpdate value. On load,
''' the current value is mirrored into four mutually exclusive radio buttons. On OK, the checked
''' button decides which UpdateConstants value is written through IO.WriteLineSetup as an
''' autoupdate= line and stored back into AutoUpdate, and then the form closes.
''' </summary>
Public Class frmUpdateSetup

    Private Sub frmUpdateSetup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Each branch passes AutoUpdate through unchanged, so a value matching none of the four
        ' constants leaves every button as the designer set it.
        If AutoUpdate = UpdateConstants.INSTALLSECFUNC_UPDATES Then
            SelectRND(UpdateConstants.INSTALLSECFUNC_UPDATES)
        ElseIf AutoUpdate = UpdateConstants.INSTALLSEC_UPDATES Then
            SelectRND(UpdateConstants.INSTALLSEC_UPDATES)
        ElseIf AutoUpdate = UpdateConstants.INSTALLNO_UPDATES Then
            SelectRND(UpdateConstants.INSTALLNO_UPDATES)
        ElseIf AutoUpdate = UpdateConstants.INSTALLBETA_UPDATES Then
            SelectRND(UpdateConstants.INSTALLBETA_UPDATES)
        End If

    End Sub

    ''' <summary>
    ''' Checks exactly one of the four buttons for a known constant and clears the other three; an
    ''' unknown value changes nothing.
    ''' </summary>
    Private Sub SelectRND(ByVal InstallVar As Integer)

        If InstallVar = UpdateConstants.INSTALLSECFUNC_UPDATES Then
            rndSafe.Checked = True
            rndSafe2.Checked = False
            rndUnsafe.Checked = False
            rndBeta.Checked = False
        ElseIf InstallVar = UpdateConstants.INSTALLSEC_UPDATES Then
            rndSafe.Checked = False
            rndSafe2.Checked = True
            rndUnsafe.Checked = False
            rndBeta.Checked = False
        ElseIf InstallVar = UpdateConstants.INSTALLNO_UPDATES Then
            rndSafe.Checked = False
            rndSafe2.Checked = False
            rndUnsafe.Checked = True
            rndBeta.Checked = False
        ElseIf InstallVar = UpdateConstants.INSTALLBETA_UPDATES Then
            rndSafe.Checked = False
            rndSafe2.Checked = False
            rndUnsafe.Checked = False
            rndBeta.Checked = True
        End If

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' Only the first checked button counts. If none is checked, nothing is written and
        ' AutoUpdate keeps its old value, but the form still closes.
        If rndSafe.Checked = True Then
            Call IO.WriteLineSetup(1, "autoupdate=" & UpdateConstants.INSTALLSECFUNC_UPDATES)
            AutoUpdate = UpdateConstants.INSTALLSECFUNC_UPDATES
        ElseIf rndSafe2.Checked = True Then
            Call IO.WriteLineSetup(1, "autoupdate=" & UpdateConstants.INSTALLSEC_UPDATES)
            AutoUpdate = UpdateConstants.INSTALLSEC_UPDATES
        ElseIf rndUnsafe.Checked = True Then
            Call IO.WriteLineSetup(1, "autoupdate=" & UpdateConstants.INSTALLNO_UPDATES)
            AutoUpdate = UpdateConstants.INSTALLNO_UPDATES
        ElseIf rndBeta.Checked = True Then
            Call IO.WriteLineSetup(1, "autoupdate=" & UpdateConstants.INSTALLBETA_UPDATES)
            AutoUpdate = UpdateConstants.INSTALLBETA_UPDATES
        End If

        Me.Close()

    End Sub

End Class
