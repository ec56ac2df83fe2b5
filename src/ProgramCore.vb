''' <summary>
''' Holds the application's startup sequence and its update logic. StartUp checks the installed
''' files, loads settings, enables the update timer and binds the file grid. Both update checks
''' download the same version file and turn it into a 1-based array with GetUpdateData. They compare
''' three build numbers with this build, filtered by the AutoUpdate level. UpdateCheck shows the
''' result in frmUpdate, while RealTimeUpdateCheck only stores it in UpdateCheckResult.
''' </summary>
Public Class ProgramCore
    Public Sub StartUp()
        ' Settings load before the update timer is enabled, so AutoUpdate is already set when the
        ' timer starts.
        prgVerify.CheckAppFiles()

        'Update settings
        IO.CheckAndLoadSettings()

        frmMain.tmrChkUpdates.Enabled = True

        'If exists ExArchiving update file then delete
        If System.IO.File.Exists(appdata & "\ExArchiving\updater\update.exe") Then
            Call System.IO.File.Delete(appdata & "\ExArchiving\updater\update.exe")
        End If

        'Setup file grid

        frmMain.gridFiles.AutoGenerateColumns = False
        frmMain.gridFiles.DataSource = files

        'Show last open file

        frmMain.lblSourceCodeData.Text = CsCodeFile
    End Sub

    ''' <summary>
    ''' Tiers are tried in the order critical, functional, beta, and at most one offer is shown: the
    ''' first tier whose build is newer and that AutoUpdate allows.
    ''' </summary>
    Public Sub UpdateCheck()
        ' A stored level of 0 turns the check off.
        If AutoUpdate = UpdateConstants.INSTALLNO_UPDATES Then
            Exit Sub
        End If

        'Check for updates
        Try
            If Core.CheckForInternetConnection(My.Settings.UpdateServer) Then

                Dim update As New Net.WebClient
                Dim updateStream As New IO.StreamReader(update.OpenRead(My.Settings.UpdateServer & "/software_updates/ExArchivingVersion.ini"))
                ' updateInfo starts at index 1. Each tier uses three lines (version text, build
                ' number, link): 2-4 for critical, 6-8 for functional, 10-12 for beta. Val reads
                ' the leading number, so a non-numeric build line gives 0 and never wins.
                Dim updateInfo = GetUpdateData(updateStream)
                Dim newversion As String = Nothing
                Dim updatetype As String = Nothing

                'Verify

                If Val(updateInfo(3)) > My.Application.Info.Version.Build Then
                    'critical
                    Link = updateInfo(4)
                    newversion = updateInfo(2)
                    updatetype = "[Critical]"
                ElseIf Val(updateInfo(7)) > My.Application.Info.Version.Build AndAlso AutoUpdate <> UpdateConstants.INSTALLSEC_UPDATES Then
                    'functional
                    Link = updateInfo(8)
                    ' Functional is skipped at level INSTALLSEC_UPDATES, and beta needs
                    ' INSTALLBETA_UPDATES.
                    newversion = updateInfo(6)
                    updatetype = "[Functional]"

                ElseIf Val(updateInfo(11)) > My.Application.Info.Version.Build AndAlso AutoUpdate = UpdateConstants.INSTALLBETA_UPDATES Then
                    'beta
                    Link = updateInfo(12)
                    newversion = updateInfo(10)
                    updatetype = "[Beta]"

                Else
                    Exit Sub
                End If

                'Show update
                frmUpdate.lstInfo.Text = "Your version: " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Revision &
                    vbNewLine & "New version: " & newversion & " " & updatetype & vbNewLine & "Link: " & Link

                frmUpdate.Show()

                ' Show is modeless, so this loop pumps messages every 5 ms until the user hides
                ' the form, making the call block like a dialog.
                Do
                    Application.DoEvents()
                    Threading.Thread.Sleep(5)
                Loop While frmUpdate.Visible

                frmUpdate.Close()

            End If
            'Disable errors
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Applies the same tier rules as UpdateCheck but records the outcome instead of showing it. No
    ''' connection or any exception leaves NO_UPDATE. It does not return early for
    ''' INSTALLNO_UPDATES.
    ''' </summary>
    Public Sub RealTimeUpdateCheck()
        Try
            If Core.CheckForInternetConnection(My.Settings.UpdateServer) Then

                Dim update As New Net.WebClient
                Dim updateStream As New IO.StreamReader(update.OpenRead(My.Settings.UpdateServer & "/software_updates/ExArchivingVersion.ini"))
                Dim updateInfo = GetUpdateData(updateStream)

                'Verify

                If Val(updateInfo(3)) > My.Application.Info.Version.Build Then
                    'critical
                    UpdateCheckResult = UpdateConstants.CRITICAL_UPDATE
                ElseIf Val(updateInfo(7)) > My.Application.Info.Version.Build AndAlso AutoUpdate <> UpdateConstants.INSTALLSEC_UPDATES Then
                    'functional
                    UpdateCheckResult = UpdateConstants.FUNCTIONAL_UPDATE

                ElseIf Val(updateInfo(11)) > My.Application.Info.Version.Build AndAlso AutoUpdate = UpdateConstants.INSTALLBETA_UPDATES Then
                    'beta
                    UpdateCheckResult = UpdateConstants.BETA_UPDATE
                Else
                    UpdateCheckResult = UpdateConstants.NO_UPDATE
                End If

                Exit Sub
            End If
            'Disable errors
        Catch
            UpdateCheckResult = UpdateConstants.NO_UPDATE
            Exit Sub
        End Try
        UpdateCheckResult = UpdateConstants.NO_UPDATE
    End Sub

    ''' <summary>
    ''' Element 0 is always Nothing, so three lines give an array of length 4, and an empty stream
    ''' returns Nothing. The reader is closed here.
    ''' </summary>
    Public Function GetUpdateData(ByVal updateStream As IO.StreamReader) As String()
        Dim updateInfo() As String = Nothing
        Dim count As Integer = 1
        Do Until updateStream.EndOfStream
            ReDim Preserve updateInfo(count)
            updateInfo(count) = updateStream.ReadLine
            count += 1
        Loop
        updateStream.Close()
        Return updateInfo
    End Function

    ''' <summary>
    ''' Collects the main-module path of every running process with this process's name, including
    ''' itself; returns Nothing when none match.
    ''' </summary>
    Public Function GetProcessFullPath() As String()
        Dim processPaths() As String = Nothing
        Dim count = 0
        For Each proc As Process In Process.GetProcesses
            If proc.ProcessName = Diagnostics.Process.GetCurrentProcess.ProcessName Then
                ReDim Preserve processPaths(count)
                processPaths(count) = proc.Modules(0).FileName
                count += 1
            End If
        Next

        Return processPaths
    End Function

    ''' <summary>
    ''' Any successful open of the URL counts as connected and any exception as not; the response
    ''' body is never read.
    ''' </summary>
    Public Function CheckForInternetConnection(ByVal URL As String) As Boolean
        Try
            Using client = New Net.WebClient()
                Using stream = client.OpenRead(URL)
                    Return True
                End Using
            End Using
        Catch
            Return False
        End Try
    End Function

    Public Sub KillProcess(ByRef NameProcess As String)
        For Each p As Process In Process.GetProcessesByName(NameProcess)
            p.Kill()
        Next
    End Sub

    Public Sub Lock()
        frmMain.Enabled = False
        frmUpdate.Close()
    End Sub

    Public Sub UnLock()
        frmMain.Enabled = True
    End Sub
End Class
