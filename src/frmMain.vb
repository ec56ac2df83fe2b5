Imports MetroFramework

Public Class frmMain

    ''' <summary>
    ''' Showing this window is what starts the program. After Core.StartUp, the grid is bound to the
    ''' shared files list, AutoUpdate holds the stored level and tmrChkUpdates is running.
    ''' </summary>
    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        MainIsRunning()
        Core.StartUp()
    End Sub

    ''' <summary>
    ''' Nothing here starts the timer again, so once the automatic check has run the timer stays
    ''' disabled.
    ''' </summary>
    Private Sub tmrChkUpdates_Tick(sender As Object, e As EventArgs) Handles tmrChkUpdates.Tick
        ' Stopped first: UpdateCheck keeps pumping messages while the Update Found window is open.
        tmrChkUpdates.Stop()
        Core.UpdateCheck()
    End Sub

    ''' <summary>
    ''' RealTimeUpdateCheck stores its answer in UpdateCheckResult according to the AutoUpdate
    ''' level. When the server can't be reached the answer is NO_UPDATE, so the user sees the same
    ''' message as for an up-to-date build.
    ''' </summary>
    Private Sub btnCheckUpdates_Click(sender As Object, e As EventArgs) Handles btnCheckUpdates.Click
        Core.RealTimeUpdateCheck()
        If UpdateCheckResult = UpdateConstants.NO_UPDATE Then
            MetroMessageBox.Show(Me, "No update is available.", "ExArchiving Update", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' For any found update, UpdateCheck opens the Update Found window rather than a
            ' message box.
            Core.UpdateCheck()
        End If
    End Sub

    Private Sub btnUpdateSetup_Click(sender As Object, e As EventArgs) Handles btnUpdateSetup.Click
        frmUpdateSetup.Show()
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        CloseProgram()
    End Sub

    ''' <summary>
    ''' Each chosen file goes through AddArchiveFile in turn, so there is one task dialog per file.
    ''' A name already listed is warned about and skipped without stopping the rest.
    ''' </summary>
    Private Sub btnAddFiles_Click(sender As Object, e As EventArgs) Handles btnAddFiles.Click
        Using dlg As New OpenFileDialog With {.Multiselect = True}
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            For Each filename In dlg.FileNames
                AddArchiveFile(filename)
            Next
        End Using
    End Sub

    ''' <summary>
    ''' A name already listed is refused; otherwise frmTask asks for the task and hands it back in
    ''' TaskEditResult, which stays Nothing when the dialog is cancelled.
    ''' </summary>
    Public Sub AddArchiveFile(ByVal filename As String)
        If ContainsItem(New IconFileInfo(filename, Nothing)) Then
            MetroMessageBox.Show(Me, System.IO.Path.GetFileName(filename) & " is already in the archive.", "File Exists", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' Cleared first so that closing frmTask without OK leaves Nothing, not the task chosen for
        ' the previous file.
        TaskEditResult = Nothing
        ' The title carries only the file name, which is all the task window shows of the file
        ' being added.
        frmTask.Text = System.IO.Path.GetFileName(filename)
        frmTask.ShowDialog(Me)
        ' ShowDialog blocks until frmTask closes. The grid's DataSource is this same files list,
        ' so the new row appears as soon as it is added.
        If TaskEditResult IsNot Nothing Then files.Add(New IconFileInfo(filename, TaskEditResult))
    End Sub

    ''' <summary>
    ''' Mono's image cell can't format an Icon, so the grid is handed a Bitmap of it.
    ''' </summary>
    Private Sub gridFiles_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles gridFiles.CellFormatting
        If TypeOf e.Value Is Icon Then
            e.Value = DirectCast(e.Value, Icon).ToBitmap()
            e.FormattingApplied = True
        End If
    End Sub

    Private Sub btnRemoveFile_Click(sender As Object, e As EventArgs) Handles btnRemoveFile.Click
        ' The grid is bound to files, so the row index is the list index. With no current row
        ' nothing is removed.
        If gridFiles.CurrentRow IsNot Nothing Then files.RemoveAt(gridFiles.CurrentRow.Index)
    End Sub

    Private Sub btnChooseIcon_Click(sender As Object, e As EventArgs) Handles btnChooseIcon.Click
        Using dlg As New OpenFileDialog With {.Filter = "Icons (*.ico)|*.ico"}
            If dlg.ShowDialog(Me) = DialogResult.OK Then picIcon.ImageLocation = dlg.FileName
        End Using
    End Sub

    ''' <summary>
    ''' The chosen path is stored in the shared SaveArchiveLocation, which BuildArchive reads.
    ''' Cancelling keeps the old path and builds nothing.
    ''' </summary>
    Private Sub btnBuild_Click(sender As Object, e As EventArgs) Handles btnBuild.Click
        Using dlg As New SaveFileDialog With {.Filter = "Programs (*.exe)|*.exe"}
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            SaveArchiveLocation = dlg.FileName
        End Using
        BuildArchive()
    End Sub

    ''' <summary>
    ''' Builds the archive at SaveArchiveLocation from the listed files and this window's values.
    ''' </summary>
    Public Sub BuildArchive()
        ' UnLock runs on both paths and before the message box. So a build that throws, for
        ' example because a listed file was deleted after it was added, still leaves the window
        ' enabled.
        Core.Lock()
        Try
            Using compiler As New ArchiveCompiler
                ' Files go to the compiler in list order, each with the task picked when it was
                ' added.
                For Each item In files
                    compiler.AddFile(item.FullName, item.Task)
                Next
                ' The Using block disposes the compiler even when CompileArchive throws, before
                ' the Catch below runs.
                compiler.CompileArchive(New CompileData(SaveArchiveLocation), CsCodeFile)
            End Using
            Core.UnLock()
            MetroMessageBox.Show(Me, "The archive was written to " & SaveArchiveLocation, "Archive Built", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            Core.UnLock()
            MetroMessageBox.Show(Me, ex.Message, "Build Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnExport_Click(sender As Object, e As EventArgs) Handles btnExport.Click
        Using dlg As New SaveFileDialog
            If dlg.ShowDialog(Me) = DialogResult.OK Then IO.ExportSettings(dlg.FileName)
        End Using
    End Sub

    ''' <summary>
    ''' ImportSettings reports a file it can't read with an "Error" message box instead of throwing.
    ''' </summary>
    Private Sub btnImport_Click(sender As Object, e As EventArgs) Handles btnImport.Click
        Using dlg As New OpenFileDialog
            If dlg.ShowDialog(Me) = DialogResult.OK Then IO.ImportSettings(dlg.FileName)
        End Using
    End Sub

End Class
