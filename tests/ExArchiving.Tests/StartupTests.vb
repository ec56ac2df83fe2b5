''' <summary>
''' Tests start-up and the update level kept in ExArchiving.ini under APPDATA. Showing frmMain runs
''' Core.StartUp, which on a first start writes autoupdate=1, opens frmUpdateSetup, deletes an
''' update.exe left in the updater folder, binds the grid to files, shows CsCodeFile and enables the
''' update timer. A valid ini only sets AutoUpdate. CheckAndLoadSettings replaces an ini holding
''' autoupdate=12 or nothing with level 1. frmUpdateSetup checks the stored level and writes the one
''' chosen. ExitProgram disposes the other windows while frmMain stays visible.
''' </summary>
Public Class StartupTests

    <Fact>
    Public Sub FirstStartCreatesLevelOneAndShowsLevelWindow()
        Using session As New ProgramSession
            Dim staleUpdater = Path.Combine(session.Folder, "ExArchiving", "updater", "update.exe")
            Directory.CreateDirectory(Path.GetDirectoryName(staleUpdater))
            File.WriteAllText(staleUpdater, "old")

            Forms.frmMain.Show()

            Assert.Equal("autoupdate=1", File.ReadAllText(session.IniFile).Trim())
            Assert.Equal(1, AutoUpdate)
            Assert.True(Forms.frmUpdateSetup.Visible)
            Assert.False(File.Exists(staleUpdater))
            Assert.Same(files, Forms.frmMain.gridFiles.DataSource)
            Assert.Equal(CsCodeFile, Forms.frmMain.lblSourceCodeData.Text)
            Assert.True(Forms.frmMain.tmrChkUpdates.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ValidIniSetsLevelWithoutLevelWindow()
        Using session As New ProgramSession
            File.WriteAllText(session.IniFile, "autoupdate=3" & Environment.NewLine)

            Core.StartUp()

            Assert.Equal(3, AutoUpdate)
            Assert.False(Forms.frmUpdateSetup.Visible)
            Assert.Equal("autoupdate=3", File.ReadAllText(session.IniFile).Trim())
        End Using
    End Sub

    <Theory>
    <InlineData("autoupdate=12")>
    <InlineData("")>
    Public Sub CorruptOrEmptyIniIsReplacedWithLevelOne(content As String)
        Using session As New ProgramSession
            File.WriteAllText(session.IniFile, content)
            AutoUpdate = 3

            Data.IO.CheckAndLoadSettings()

            Assert.Equal("autoupdate=1", File.ReadAllText(session.IniFile).Trim())
            Assert.Equal(1, AutoUpdate)
        End Using
    End Sub

    <Fact>
    Public Sub LevelWindowShowsStoredLevelAndWritesChosenOne()
        Using session As New ProgramSession
            File.WriteAllText(session.IniFile, "autoupdate=0")
            Data.IO.CheckAndLoadSettings()
            Dim setup = Forms.frmUpdateSetup

            setup.Show()
            Assert.True(setup.rndUnsafe.Checked)
            setup.rndSafe2.Checked = True
            setup.btnOK.PerformClick()

            Assert.Equal("autoupdate=2", File.ReadAllText(session.IniFile).Trim())
            Assert.Equal(2, AutoUpdate)
        End Using
    End Sub

    <Fact>
    Public Sub ExitClosesEveryWindowButTheMainOne()
        Using session As New ProgramSession
            Forms.frmMain.Show()
            Dim levelWindow = Forms.frmUpdateSetup

            ExitProgram()

            Assert.True(Forms.frmMain.Visible)
            Assert.True(levelWindow.IsDisposed)
        End Using
    End Sub

End Class
