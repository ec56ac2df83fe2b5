Imports System.Text

Public Class UpdateTests

    Private Const VersionFilePath As String = "/software_updates/ExArchivingVersion.ini"

    ''' <summary>
    ''' A version file whose critical, functional and beta builds are this build plus the offsets.
    ''' </summary>
    Private Shared Function VersionFile(server As LocalServer, critical As Integer, functional As Integer, beta As Integer) As Byte()
        ' Offsets are counted from the running build, so an offset of 1 is one build newer and 0
        ' is the same build, which is not newer.
        Dim build = ExArchiving.My.MyProject.Application.Info.Version.Build
        Dim link = server.Url & "/update.exe"
        ' Lines are joined with LF: a title line, then for each of critical, functional and beta a
        ' name, a build and a link, with a blank line between sections.
        Return Encoding.ASCII.GetBytes(String.Join(vbLf, {"ExArchiving", "2.0 critical", build + critical, link, "", "1.5 functional", build + functional, link, "", "1.6 beta", build + beta, link}))
    End Function

    ''' <summary>
    ''' Each row gives the level, the critical, functional and beta offsets, and the expected
    ''' result. For example, level 1 reports a newer functional build, but level 2 does not.
    ''' </summary>
    <Theory>
    <InlineData(1, 1, 0, 0, UpdateConstants.CRITICAL_UPDATE)>
    <InlineData(1, 0, 1, 0, UpdateConstants.FUNCTIONAL_UPDATE)>
    <InlineData(2, 0, 1, 0, UpdateConstants.NO_UPDATE)>
    <InlineData(3, 0, 0, 1, UpdateConstants.BETA_UPDATE)>
    <InlineData(3, 0, 0, 0, UpdateConstants.NO_UPDATE)>
    <InlineData(1, 0, 0, 1, UpdateConstants.NO_UPDATE)>
    Public Sub OnDemandCheckFollowsLevel(level As Integer, critical As Integer, functional As Integer, beta As Integer, expected As Integer)
        Using session As New ProgramSession, server As New LocalServer
            server.Files(VersionFilePath) = VersionFile(server, critical, functional, beta)
            Settings("UpdateServer") = server.Url
            AutoUpdate = level

            Core.RealTimeUpdateCheck()

            Assert.Equal(expected, UpdateCheckResult)
        End Using
    End Sub

    <Fact>
    Public Sub OnDemandCheckWithoutServerFindsNoUpdate()
        Using session As New ProgramSession
            ' Reset first, so the assertion shows that this check wrote NO_UPDATE rather than a
            ' value left over from another test.
            UpdateCheckResult = 0

            Core.RealTimeUpdateCheck()

            Assert.Equal(UpdateConstants.NO_UPDATE, UpdateCheckResult)
        End Using
    End Sub

    <Fact>
    Public Sub VersionFileLinesAreNumberedFromOne()
        Dim lines = Core.GetUpdateData(New StreamReader(New MemoryStream(Encoding.ASCII.GetBytes("a" & vbLf & "b" & vbLf & "c"))))

        ' Index 0 is Nothing, so line n of the file sits at index n.
        Assert.Equal({Nothing, "a", "b", "c"}, lines)
    End Sub

    <Fact>
    Public Sub AutomaticCheckShowsBetaNameAndLink()
        Using session As New ProgramSession, server As New LocalServer
            server.Files(VersionFilePath) = VersionFile(server, 0, 0, 1)
            Settings("UpdateServer") = server.Url
            ' Level 3 is stored before the window is shown, so the automatic check at start-up
            ' considers the beta build.
            File.WriteAllText(session.IniFile, "autoupdate=3")
            Dim shown As String = Nothing
            ' The answer records the text shown in the Update Found window and then declines the
            ' update.
            session.Answer = Sub(window)
                                 shown = DirectCast(window, frmUpdate).lstInfo.Text
                                 DirectCast(window, frmUpdate).btnNotUpdate.PerformClick()
                             End Sub

            Forms.frmMain.Show()

            ' WaitFor pumps messages so that the check timer can fire and the Update Found window
            ' can open.
            Assert.True(WaitFor(Function() shown IsNot Nothing))
            Assert.Contains("New version: 1.6 beta [Beta]", shown)
            Assert.Contains("Link: " & server.Url & "/update.exe", shown)
            Assert.False(Forms.frmMain.tmrChkUpdates.Enabled)
        End Using
    End Sub

    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub FailedDownloadIsReported(serverRuns As Boolean)
        Using session As New ProgramSession, server As New LocalServer
            ' Without the server, UpdateHost stays on the closed port. With it, the host answers
            ' 404 because no update.exe is served. Either way the download fails.
            If serverRuns Then Settings("UpdateHost") = server.Url
            Link = server.Url & "/update.exe"
            UpdateRunning = 1

            Forms.frmDoUpdate.Show()

            ' The download is done once UpdateRunning is back to 0. The one message seen must be
            ' the "ExArchiving Update" report.
            Assert.True(WaitFor(Function() session.Seen.Count > 0 AndAlso UpdateRunning = 0))
            Assert.Equal({"ExArchiving Update"}, session.Seen)
        End Using
    End Sub

End Class
