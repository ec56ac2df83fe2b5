' Manages a one-line settings file in the app data folder and the export and import of the main
' form's build fields. CheckAndLoadSettings reads the file with ReadSettings and checks it with
' VerifySettings. Only a file that passes is applied through UpdateValues and UpdateControls; a
' missing or failing file is replaced by a default. Export and import must keep the same field
' order, because the file is matched purely by line position.
Imports MetroFramework

Public Class SettingsIO
    ''' <summary>
    ''' Only a valid file exits early; both an absent file and a failing one fall through to writing
    ''' the default.
    ''' </summary>
    Public Sub CheckAndLoadSettings()
        If System.IO.File.Exists(appdata & "\ExArchiving\ExArchiving.ini") = True Then
            Dim settingscorrupted = False
            Dim settings() As String = IO.ReadSettings()


            If settings Is Nothing Then
                settingscorrupted = True
            End If

            If settingscorrupted = False Then
                settingscorrupted = IO.VerifySettings(settings)
            End If

            If settingscorrupted = False Then
                IO.UpdateValues(settings)
                IO.UpdateControls(settings)
                Exit Sub
            End If
        End If

        'Create Settings
        If Not System.IO.Directory.Exists(appdata & "\ExArchiving") Then
            System.IO.Directory.CreateDirectory(appdata & "\ExArchiving")
        End If
        ' Writing to the path overwrites the file, discarding any rejected content.
        Dim writer As New IO.StreamWriter(appdata & "\ExArchiving\ExArchiving.ini")
        writer.WriteLine("autoupdate=1")
        writer.Close()

        ' The in-memory level matches the default line just written, and frmUpdateSetup is then
        ' shown.
        AutoUpdate = UpdateConstants.INSTALLSECFUNC_UPDATES

        frmUpdateSetup.Show()

    End Sub

    ''' <summary>
    ''' Reads only the first line, into index 1 of a two-element array whose index 0 stays unused.
    ''' An empty file or a read error returns Nothing, and later lines are ignored.
    ''' </summary>
    Public Function ReadSettings() As String()
        Dim corrupted = False
        Dim reader As New IO.StreamReader(appdata & "\ExArchiving\ExArchiving.ini")
        Dim settings() As String = Nothing

        For a = 1 To 1
            ReDim Preserve settings(a)
            Try
                If reader.EndOfStream Then
                    corrupted = True
                    Exit For
                Else
                    settings(a) = reader.ReadLine
                End If
            Catch ex As Exception
                corrupted = True
                Exit For
            End Try
        Next

        reader.Close()

        If corrupted = True Then
            Return Nothing
        Else
            Return settings
        End If
    End Function

    Public Sub UpdateControls(ByRef settings() As String)
    End Sub

    ''' <summary>
    ''' Only the last character becomes the level, so autoupdate=3 gives 3 and a non-digit gives 0
    ''' via Val. This relies on VerifySettings having passed.
    ''' </summary>
    Public Sub UpdateValues(ByRef settings() As String)
        AutoUpdate = Nothing

        AutoUpdate = Convert.ToInt32(Val(settings(1).Substring(settings(1).Length - 1, 1)))
    End Sub

    ''' <summary>
    ''' True means corrupt. The line without its last character must
    ''' equal "autoupdate=" ignoring case, so "autoupdate=12" is rejected. An empty line makes
    ''' Substring throw, which is also treated as corrupt.
    ''' </summary>
    Public Function VerifySettings(ByRef settings() As String) As Boolean

        Try
            If settings(1).ToLower.Substring(0, settings(1).Length - 1) <> "autoupdate=" Then
                Return True
            End If
        Catch
            Return True
        End Try

        Return False
    End Function

    ''' <summary>
    ''' Only the first line of the file is read and rewritten. With linenumber 1 it is replaced by
    ''' value; any other linenumber writes it back unchanged.
    ''' </summary>
    Public Sub WriteLineSetup(ByVal linenumber As Integer, ByVal value As String)
        'Read file
        Dim reader As New IO.StreamReader(appdata & "\ExArchiving\ExArchiving.ini")
        Dim settings() As String = Nothing

        Dim a = 0
        Do Until reader.EndOfStream
            If a >= 1 Then
                Exit Do
            End If
            ReDim Preserve settings(a)
            settings(a) = reader.ReadLine
            a += 1
        Loop
        reader.Close()
        'change line
        a = 0

        Dim writer As New IO.StreamWriter(appdata & "\ExArchiving\ExArchiving.ini")

        Do While a < settings.Length
            If a = linenumber - 1 Then
                writer.WriteLine(value)
            Else
                writer.WriteLine(settings(a))
            End If
            a += 1
        Loop

        writer.Close()
        settings = Nothing
    End Sub

    ''' <summary>
    ''' Writes 22 lines in a fixed order. Checkbox states are written as True or False, which
    ''' ImportSettings converts back when assigning Checked.
    ''' </summary>
    Public Sub ExportSettings(ByVal Path As String)
        Dim writer As New IO.StreamWriter(Path)
        'write
        '-Ainfo
        '-FileInfo
        '-Location
        '-ExtractTo
        '-ChooseParameters
        '-IconPath
        writer.WriteLine(frmMain.txtTitle.Text)
        writer.WriteLine(frmMain.txtDescription.Text)
        writer.WriteLine(frmMain.txtCompany.Text)
        writer.WriteLine(frmMain.txtProduct.Text)
        writer.WriteLine(frmMain.txtCopyright.Text)
        writer.WriteLine(frmMain.txtTrademark.Text)
        writer.WriteLine(frmMain.txtAsmVerMajor.Text)
        writer.WriteLine(frmMain.txtAsmVerMinor.Text)
        writer.WriteLine(frmMain.txtAsmVerBuild.Text)
        writer.WriteLine(frmMain.txtAsmVerRevision.Text)
        writer.WriteLine(frmMain.txtFileVerMajor.Text)
        writer.WriteLine(frmMain.txtFileVerMinor.Text)
        writer.WriteLine(frmMain.txtFileVerBuild.Text)
        writer.WriteLine(frmMain.txtFileVerRevision.Text)
        writer.WriteLine(frmMain.picIcon.ImageLocation)
        writer.WriteLine(frmMain.chkAllowToChangePath.Checked)
        writer.WriteLine(frmMain.txtExtractTo.Text)
        writer.WriteLine(frmMain.chkShowExPrg.Checked)
        writer.WriteLine(frmMain.chkShowBeginPrompt.Checked)
        writer.WriteLine(frmMain.chkShowFinishMessage.Checked)
        writer.WriteLine(frmMain.txtBeginPromptText.Text)
        writer.WriteLine(frmMain.txtFinishMessage.Text)

        writer.Close()
    End Sub

    ''' <summary>
    ''' Reads the same 22 lines by position. Past the end of the file ReadLine gives Nothing, and a
    ''' text that cannot convert to Boolean throws and shows the error box. Fields assigned before
    ''' the failure keep their new values.
    ''' </summary>
    Public Sub ImportSettings(ByVal Path As String)
        Dim reader As IO.StreamReader = Nothing
        Try
            reader = New IO.StreamReader(Path)
            'read
            frmMain.txtTitle.Text = reader.ReadLine
            frmMain.txtDescription.Text = reader.ReadLine
            frmMain.txtCompany.Text = reader.ReadLine
            frmMain.txtProduct.Text = reader.ReadLine
            frmMain.txtCopyright.Text = reader.ReadLine
            frmMain.txtTrademark.Text = reader.ReadLine
            frmMain.txtAsmVerMajor.Text = reader.ReadLine
            frmMain.txtAsmVerMinor.Text = reader.ReadLine
            frmMain.txtAsmVerBuild.Text = reader.ReadLine
            frmMain.txtAsmVerRevision.Text = reader.ReadLine
            frmMain.txtFileVerMajor.Text = reader.ReadLine
            frmMain.txtFileVerMinor.Text = reader.ReadLine
            frmMain.txtFileVerBuild.Text = reader.ReadLine
            frmMain.txtFileVerRevision.Text = reader.ReadLine
            frmMain.picIcon.ImageLocation = reader.ReadLine
            frmMain.chkAllowToChangePath.Checked = reader.ReadLine
            frmMain.txtExtractTo.Text = reader.ReadLine
            frmMain.chkShowExPrg.Checked = reader.ReadLine
            frmMain.chkShowBeginPrompt.Checked = reader.ReadLine
            frmMain.chkShowFinishMessage.Checked = reader.ReadLine
            frmMain.txtBeginPromptText.Text = reader.ReadLine
            frmMain.txtFinishMessage.Text = reader.ReadLine

            reader.Close()
        Catch ex As Exception
            If reader IsNot Nothing Then reader.Close()
            MetroMessageBox.Show(frmMain, "Invalid settings file", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
