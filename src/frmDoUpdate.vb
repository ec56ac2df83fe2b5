Imports System.IO
Imports System.Net
Imports MetroFramework

''' <summary>
''' Downloads an updater executable into the user's application-data folder and launches it, showing
''' progress while it downloads. Load checks the network and starts an asynchronous WebClient
''' download; the progress handler updates the label and bar, and the completion handler either
''' starts the downloaded file and exits the application or reports a failure. The __cancelUpdate
''' flag is shared with the cancel path, so a download completing after the user cancels neither
''' launches nor reports an error. Every exit path resets UpdateRunning to 0.
''' </summary>
Public Class frmDoUpdate
    Dim __downloadClient As WebClient
    Dim __runTime, __cancelUpdate As Integer

    Private Sub doUpdate_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A second Load event returns at once, so only one download is ever started.
        If __runTime = 1 Then Exit Sub Else __runTime = 1
        If Core.CheckForInternetConnection(My.Settings.UpdateHost) = False Then
            MetroMessageBox.Show(Me, "Updating failed: no stable network connection found", "ExArchiving Update", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' UpdateRunning is cleared on every path that abandons the update.
            UpdateRunning = 0
            Me.Close()
            Exit Sub
        End If

        lblDownloaded.TextAlign = ContentAlignment.TopRight
        lblDownloaded.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        prgDownload.Value = 0
        lblStatus.Text = "ExArchiving Updater"
        ' Showing the form and pumping messages lets it paint before the download begins.
        Me.Show()
        Application.DoEvents()
        __downloadClient = New WebClient
        DownloadUpdater()
    End Sub

    Private Sub DownloadUpdater()
        If Not Directory.Exists(appdata + "\ExArchiving\updater") Then
            Directory.CreateDirectory(appdata + "\ExArchiving\updater")
        End If

        Try
            ' Deleting any earlier copy means the existence check at completion does not find a
            ' leftover file from a previous run.
            If File.Exists(appdata + "\ExArchiving\updater\update.exe") Then
                File.Delete(appdata + "\ExArchiving\updater\update.exe")
            End If
        Catch ex As Exception
            MetroMessageBox.Show(Me, "Access to " + appdata + "\ExArchiving\updater\update.exe is denied.", "Access Denied", MessageBoxButtons.OK, MessageBoxIcon.Error)
            UpdateRunning = 0
            Me.Close()
            Exit Sub
        End Try

        AddHandler __downloadClient.DownloadProgressChanged, New DownloadProgressChangedEventHandler(AddressOf DownloadUpdater_ProgressChanged)
        AddHandler __downloadClient.DownloadFileCompleted, New ComponentModel.AsyncCompletedEventHandler(AddressOf DownloadUpdater_DownloadCompleted)
        __downloadClient.DownloadFileAsync(New Uri(Link), appdata + "\ExArchiving\updater\update.exe")
    End Sub

    Private Sub DownloadUpdater_ProgressChanged(sender As Object, e As DownloadProgressChangedEventArgs)
        Dim bytesIn As Double = e.BytesReceived
        Dim totalBytes As Double = e.TotalBytesToReceive
        Dim percentage As Double = bytesIn / totalBytes * 100

        ' Sizes are rounded to whole megabytes, e.g. 5242880 of 10485760 bytes shows "5 / 10 MB"
        ' and the bar reaches 50.
        lblDownloaded.Text = Convert.ToInt32(bytesIn / 1024 / 1024) & " / " & Convert.ToInt32(totalBytes / 1024 / 1024) & " MB"
        ' The bar is updated only when the server reports a total size.
        If totalBytes > 0 Then prgDownload.Value = Math.Truncate(percentage)
    End Sub

    Private Sub DownloadUpdater_DownloadCompleted(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)
        If File.Exists(appdata + "\ExArchiving\updater\update.exe") Then
            ' The client is disposed here, which is why the catch below calls StopUpdate without
            ' disposing again.
            __downloadClient.Dispose()
            Try
                ' A cancelled update leaves the downloaded file unused and simply ends.
                If __cancelUpdate = 0 Then
                    System.Diagnostics.Process.Start(appdata + "\ExArchiving\updater\update.exe")
                    GoTo ExitApplication
                End If
            Catch
                MetroMessageBox.Show(Me, "Updating failed: error starting the updater", "ExArchiving Update", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                StopUpdate(False, False)
                Me.Close()
            End Try
            Exit Sub
ExitApplication:
            EXIT_APPLICATION(0)
        ElseIf __cancelUpdate = 0 Then
            MetroMessageBox.Show(Me, "Updating failed: download error (file not found)", "ExArchiving Update", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            StopUpdate(False)
            Me.Close()
            Exit Sub
        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        If MetroMessageBox.Show(Me, "Cancel update?", "ExArchiving Update", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            StopUpdate(True)
            Me.Close()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' The flag is set before cancelling so the completion handler that follows takes the silent
    ''' path.
    ''' </summary>
    Private Sub StopUpdate(CancelAsync As Boolean, Optional ByVal DisposeClient As Boolean = True)
        __cancelUpdate = 1
        If CancelAsync = True Then __downloadClient.CancelAsync()
        If DisposeClient = True Then __downloadClient.Dispose()
        UpdateRunning = 0
    End Sub

End Class
