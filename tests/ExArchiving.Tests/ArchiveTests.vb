Imports System.IO.Compression

Public Class ArchiveTests

    ''' <summary>
    ''' Answers the task window with Extract (ZIP) for .zip files and None for the rest, and closes
    ''' message boxes.
    ''' </summary>
    Private Shared Sub ChooseTask(window As Form)
        ' Message boxes are not frmTask, so they are just closed; the session has already recorded
        ' their titles.
        Dim taskWindow = TryCast(window, frmTask)
        If taskWindow Is Nothing Then
            window.Close()
        Else
            ' rndNone is checked first. Checking rndExtractZip then moves the choice only for .zip
            ' names, and setting it to False leaves None in place.
            taskWindow.rndNone.Checked = True
            taskWindow.rndExtractZip.Checked = taskWindow.Text.EndsWith(".zip")
            taskWindow.btnOK.PerformClick()
        End If
    End Sub

    Private Shared Function MakeInputs(folder As String) As String()
        Dim source = Directory.CreateDirectory(Path.Combine(folder, "in")).FullName
        Dim plain = Path.Combine(source, "plain.bin")
        ' Each byte is i*7 mod 256, for example 40*7 = 280, which gives 24. The pattern is varied,
        ' so the byte comparison after extraction tests real content.
        File.WriteAllBytes(plain, Enumerable.Range(0, 3000).Select(Function(i) CByte(i * 7 Mod 256)).ToArray())
        Dim zip = Path.Combine(source, "pack.zip")
        ' The entry writer closes before the archive, so the entry is complete when disposing the
        ' ZipArchive writes the zip's directory.
        Using archive = New ZipArchive(File.Create(zip), ZipArchiveMode.Create)
            Using writer As New StreamWriter(archive.CreateEntry("inner.txt").Open())
                writer.Write("inside")
            End Using
        End Using
        Return {plain, zip}
    End Function

    <Fact>
    Public Sub AddedFilesCarryTheirTaskAndListedNameIsRefused()
        Using session As New ProgramSession
            session.Answer = AddressOf ChooseTask
            Dim inputs = MakeInputs(session.Folder)

            For Each inputFile In inputs
                Forms.frmMain.AddArchiveFile(inputFile)
            Next
            ' Adding plain.bin a second time must hit the duplicate check. The list keeps two
            ' entries and a "File Exists" box is seen.
            Forms.frmMain.AddArchiveFile(inputs(0))

            ' The task windows are titled plain.bin and then pack.zip, so ChooseTask gives None
            ' and then Extract (ZIP).
            Assert.Equal({OtherConstants.TASK_NONE, OtherConstants.TASK_EXTRACT_ZIP}, files.Select(Function(item) item.Task).ToArray())
            Assert.Contains("File Exists", session.Seen)
        End Using
    End Sub

    <Fact>
    Public Sub BuiltArchiveRunsAndExtractsEachFile()
        Using session As New ProgramSession
            Dim inputs = MakeInputs(session.Folder)
            ' The list is filled directly, skipping the task dialog.
            files.Add(New IconFileInfo(inputs(0), OtherConstants.TASK_NONE))
            files.Add(New IconFileInfo(inputs(1), OtherConstants.TASK_EXTRACT_ZIP))
            Dim main = Forms.frmMain
            Dim target = Path.Combine(session.Folder, "out")
            main.txtExtractTo.Text = target
            main.chkShowExPrg.Checked = True
            ' A title with a double quote in it must still give a built archive.
            main.txtTitle.Text = "Test ""Archive"""
            main.txtAsmVerMajor.Text = "2"
            main.txtAsmVerRevision.Text = "5"
            SaveArchiveLocation = Path.Combine(session.Folder, "archive.exe")

            main.BuildArchive()

            Assert.Equal({"Archive Built"}, session.Seen)
            Assert.Equal(New Version(2, 0, 0, 5), Reflection.AssemblyName.GetAssemblyName(SaveArchiveLocation).Version)
            ' Building must leave no file named as the input plus ".gz" and the task beside the
            ' input.
            Assert.False(File.Exists(inputs(0) & ".gz" & OtherConstants.TASK_NONE))
            ' The built program must end by itself within 60 seconds, so it must not wait on the
            ' user.
            Using run = Process.Start(SaveArchiveLocation)
                Assert.True(run.WaitForExit(60000))
            End Using
            ' The plain file comes back byte for byte in the target folder. The zip is copied as
            ' well, and its entry is also unpacked there because its task is Extract (ZIP).
            Assert.Equal(File.ReadAllBytes(inputs(0)), File.ReadAllBytes(Path.Combine(target, "plain.bin")))
            Assert.Equal(File.ReadAllBytes(inputs(1)), File.ReadAllBytes(Path.Combine(target, "pack.zip")))
            Assert.Equal("inside", File.ReadAllText(Path.Combine(target, "inner.txt")))
        End Using
    End Sub

    <Fact>
    Public Sub ArchiveWithEveryOptionCompiles()
        Using session As New ProgramSession
            Dim main = Forms.frmMain
            ' Every option is on, and the texts hold quotes and a line break. The test asserts
            ' only that the build succeeds.
            files.Add(New IconFileInfo(MakeInputs(session.Folder)(0), OtherConstants.TASK_EXECUTE))
            For Each box In {main.chkAllowToChangePath, main.chkShowExPrg, main.chkShowBeginPrompt, main.chkShowFinishMessage}
                box.Checked = True
            Next
            main.txtBeginPromptText.Text = "Go ""on""?"
            main.txtFinishMessage.Text = "Done" & Environment.NewLine & "now"
            SaveArchiveLocation = Path.Combine(session.Folder, "options.exe")

            main.BuildArchive()

            Assert.Equal({"Archive Built"}, session.Seen)
            Assert.True(File.Exists(SaveArchiveLocation))
        End Using
    End Sub

    <Fact>
    Public Sub FailedBuildReportsAndUnlocksTheWindow()
        Using session As New ProgramSession
            files.Add(New IconFileInfo(MakeInputs(session.Folder)(0), OtherConstants.TASK_NONE))
            ' With the listed file gone the build throws, which exercises the Catch path.
            File.Delete(files(0).FullName)
            SaveArchiveLocation = Path.Combine(session.Folder, "broken.exe")

            Forms.frmMain.BuildArchive()

            Assert.Equal({"Build Failed"}, session.Seen)
            Assert.True(Forms.frmMain.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ExportedSettingsImportBack()
        Using session As New ProgramSession
            Dim main = Forms.frmMain
            Dim settingsFile = Path.Combine(session.Folder, "archive.txt")
            main.txtTitle.Text = "Title"
            main.txtFileVerBuild.Text = "7"
            main.chkAllowToChangePath.Checked = True
            main.txtFinishMessage.Text = "Bye"
            ' Settings are written, the fields are cleared, and then the file is read back; the
            ' round trip must restore each value without showing any message.
            Data.IO.ExportSettings(settingsFile)
            main.txtTitle.Text = ""
            main.txtFileVerBuild.Text = ""
            main.chkAllowToChangePath.Checked = False
            main.txtFinishMessage.Text = ""

            Data.IO.ImportSettings(settingsFile)

            Assert.Equal({"Title", "7", "Bye"}, {main.txtTitle.Text, main.txtFileVerBuild.Text, main.txtFinishMessage.Text})
            Assert.True(main.chkAllowToChangePath.Checked)
            Assert.Empty(session.Seen)
        End Using
    End Sub

    <Fact>
    Public Sub BadSettingsFileShowsMessage()
        Using session As New ProgramSession
            Dim settingsFile = Path.Combine(session.Folder, "bad.txt")
            ' A file of lines that aren't settings.
            File.WriteAllLines(settingsFile, Enumerable.Repeat("not a setting", 22))

            Data.IO.ImportSettings(settingsFile)

            Assert.Equal({"Error"}, session.Seen)
        End Using
    End Sub

End Class
