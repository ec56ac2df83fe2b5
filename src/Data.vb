' Shared program state and helpers, kept in one module so every form sees the same values. It
' holds the update and task constants, loose global variables, the bound `files` list of
' IconFileInfo entries, and CompileData, which copies the current frmMain settings. Shutdown runs
' as a chain: CloseProgram calls ExitProgram, which calls KillAllOpenForms, then Application.Exit,
' then EXIT_APPLICATION, which ends the process. MainIsRunning uses Core.GetProcessFullPath to
' tell a second copy of this program apart from an unrelated process that has the same name.
Imports System.Reflection, Microsoft.Win32

Public Module Data

#Region "Vars"
    Public Class UpdateConstants
        Public Const NO_UPDATE As Integer = 1
        ''' <summary>
        ''' Must be greater than 1
        ''' </summary>
        Public Const CRITICAL_UPDATE As Integer = 2
        ''' <summary>
        ''' Must be greater than 1
        ''' </summary>
        Public Const FUNCTIONAL_UPDATE As Integer = 3
        ''' <summary>
        ''' Must be greater than 1
        ''' </summary>
        Public Const BETA_UPDATE As Integer = 4

        ''' <summary>
        ''' The install levels are a separate scale from the update kinds above and overlap them in
        ''' value: 1 is both NO_UPDATE and INSTALLSECFUNC_UPDATES, so an integer alone does not say
        ''' which group it belongs to.
        ''' </summary>
        Public Const INSTALLNO_UPDATES As Integer = 0
        ''' <summary>
        ''' Must be set to 1.
        ''' </summary>
        Public Const INSTALLSECFUNC_UPDATES As Integer = 1
        ''' <summary>
        ''' Must be set to 2.
        ''' </summary>
        Public Const INSTALLSEC_UPDATES As Integer = 2
        ''' <summary>
        ''' Must be set to 3.
        ''' </summary>
        Public Const INSTALLBETA_UPDATES As Integer = 3

    End Class

    Public Class OtherConstants
        ''' <summary>
        ''' How many lines does a setup start at the file? Must be set to 1.
        ''' </summary>
        Public Const SetupLines As Integer = 1

        ''' <summary>
        ''' Task values are plain text labels, so any comparison against them must match the exact
        ''' spelling, including the space and parentheses in "Extract (ZIP)".
        ''' </summary>
        Public Const TASK_NONE As String = "None"
        Public Const TASK_EXECUTE As String = "Execute"
        Public Const TASK_EXTRACT_ZIP As String = "Extract (ZIP)"
    End Class

#End Region

#Region "Variables that didn't fit any category"
    Public AutoUpdate As Integer
    ''' <summary>
    ''' appdata is read from the APPDATA environment variable once, when the module is first used,
    ''' and is not refreshed afterwards.
    ''' </summary>
    Public Link As String, appdata As String = Environ("APPDATA")
    Public UpdateCheckResult As Integer
    Public TaskEditResult As String
    Public UpdateRunning As Integer
    Public SaveArchiveLocation As String
#End Region

#Region "Classes"
    ''' <summary>
    ''' Pairs a file path with its shell-associated icon and a task label; the icon and task are
    ''' captured in the constructor, while name, size and date are read through FileInfo.
    ''' </summary>
    Public Class IconFileInfo
        Private fi As System.IO.FileInfo
        Private m_icon As System.Drawing.Icon
        Private task_info As String
        Private _filename As String

        Sub New(ByVal filename As String, ByVal task As String)
            fi = New System.IO.FileInfo(filename)
            ' ExtractAssociatedIcon throws when the file does not exist, so an IconFileInfo can
            ' only be built for a path that exists at that moment.
            m_icon = Drawing.Icon.ExtractAssociatedIcon(filename)
            task_info = task
        End Sub

        ReadOnly Property Icon() As System.Drawing.Icon
            Get
                Return m_icon
            End Get
        End Property

        ReadOnly Property Name() As String
            Get
                Return fi.Name
            End Get
        End Property

        ReadOnly Property Size() As Int32
            Get
                ' Length is a Long; under VB's default overflow checking, a file of 2 GiB or more
                ' (2,147,483,648 bytes and up) makes this conversion throw OverflowException.
                Return CType(fi.Length, Int32)
            End Get
        End Property

        ReadOnly Property FullName() As String
            Get
                Return fi.FullName
            End Get
        End Property

        ReadOnly Property [Date]() As DateTime
            Get
                Return fi.LastWriteTime
            End Get
        End Property

        ReadOnly Property Task() As String
            Get
                Return task_info
            End Get
        End Property

    End Class
    ''' <summary>
    ''' A BindingList raises ListChanged on each add or remove, so controls bound to it update
    ''' without extra code; ContainsItem scans this list.
    ''' </summary>
    Public files As New ComponentModel.BindingList(Of IconFileInfo)
    ''' <summary>
    ''' A one-time snapshot of frmMain's controls, taken in the constructor; later edits on the form
    ''' are not reflected, so create it right before it is used.
    ''' </summary>
    Public Class CompileData
        Private __showProgress As Boolean, __allowUsersToChangePath As Boolean

        Private __ArchiveFileName As String, __ExtractDefaultPath As String
        Private __BeginPrompt As String, __FinishMessage As String

        Private __ImageLocation As String, __Title_Text As String
        Private __Description_Text As String, __Company_Text As String
        Private __Product_Text As String, __Copyright_Text As String
        Private __Trademark_Text As String

        Private __ASM_ver As String, __File_ver As String

        Sub New(ByVal ArchiveFileName)
            __ArchiveFileName = ArchiveFileName

            __ExtractDefaultPath = frmMain.txtExtractTo.Text

            ' Options that are left unchecked keep their defaults: the flags stay False and
            ' BeginPrompt or FinishMessage stay Nothing rather than holding the textbox text.
            If frmMain.chkShowExPrg.CheckState = CheckState.Checked Then
                __showProgress = True
            End If

            If frmMain.chkShowBeginPrompt.CheckState = CheckState.Checked Then
                __BeginPrompt = frmMain.txtBeginPromptText.Text
            End If

            If frmMain.chkShowFinishMessage.CheckState = CheckState.Checked Then
                __FinishMessage = frmMain.txtFinishMessage.Text
            End If

            If frmMain.chkAllowToChangePath.CheckState = CheckState.Checked Then
                __allowUsersToChangePath = True
            End If

            __ImageLocation = frmMain.picIcon.ImageLocation
            __Title_Text = frmMain.txtTitle.Text
            __Description_Text = frmMain.txtDescription.Text
            __Company_Text = frmMain.txtCompany.Text
            __Product_Text = frmMain.txtProduct.Text
            __Copyright_Text = frmMain.txtCopyright.Text
            __Trademark_Text = frmMain.txtTrademark.Text
            __ASM_ver = frmMain.txtAsmVerMajor.Text & "." & frmMain.txtAsmVerMinor.Text & "." & frmMain.txtAsmVerBuild.Text & "." & frmMain.txtAsmVerRevision.Text
            __File_ver = frmMain.txtFileVerMajor.Text & "." & frmMain.txtFileVerMinor.Text & "." & frmMain.txtFileVerBuild.Text & "." & frmMain.txtFileVerRevision.Text
        End Sub

        ReadOnly Property ArchiveFileName() As String
            Get
                Return __ArchiveFileName
            End Get
        End Property

        ''' <summary>
        ''' The Boolean field is returned through a String property, so callers receive "True" or
        ''' "False".
        ''' </summary>
        ReadOnly Property showProgress() As String
            Get
                Return __showProgress
            End Get
        End Property

        ReadOnly Property BeginPrompt() As String
            Get
                Return __BeginPrompt
            End Get
        End Property

        ReadOnly Property FinishMessage() As String
            Get
                Return __FinishMessage
            End Get
        End Property

        ''' <summary>
        ''' Like showProgress, this returns the flag as the text "True" or "False".
        ''' </summary>
        ReadOnly Property allowUsersToChangePath() As String
            Get
                Return __allowUsersToChangePath
            End Get
        End Property

        ReadOnly Property ExtractDefaultPath() As String
            Get
                Return __ExtractDefaultPath
            End Get
        End Property

        ReadOnly Property IconImageLocation() As String
            Get
                Return __ImageLocation
            End Get
        End Property

        ReadOnly Property Title() As String
            Get
                Return __Title_Text
            End Get
        End Property

        ReadOnly Property Description() As String
            Get
                Return __Description_Text
            End Get
        End Property

        ReadOnly Property Company() As String
            Get
                Return __Company_Text
            End Get
        End Property

        ReadOnly Property Product() As String
            Get
                Return __Product_Text
            End Get
        End Property

        ReadOnly Property Copyright() As String
            Get
                Return __Copyright_Text
            End Get
        End Property

        ReadOnly Property Trademark() As String
            Get
                Return __Trademark_Text
            End Get
        End Property

        ReadOnly Property AssemblyVersion() As String
            Get
                Return __ASM_ver
            End Get
        End Property

        ReadOnly Property FileVersion() As String
            Get
                Return __File_ver
            End Get
        End Property

    End Class

#End Region

    ''' <summary>
    ''' The Core, Verify and IO classes.
    ''' </summary>
    Public Core As New ProgramCore, IO As New SettingsIO, prgVerify As New ProgramVerify

    ''' <summary>
    ''' A copy of the code to be compiled with the created self-extractor.
    ''' </summary>
    Public CsCodeFile As String = My.Application.Info.DirectoryPath & "\SelfExtractor.cs"

    ''' <summary>
    ''' Used to exit the program. Calls KillAllOpenForms().
    ''' </summary>
    Public Sub ExitProgram()
        ' This only closes secondary forms; it does not end the process, which CloseProgram does
        ' afterwards.
        KillAllOpenForms()
    End Sub

    ''' <summary>
    ''' Closes all forms begin opened. Called from ExitProgram()
    ''' </summary>
    Public Sub KillAllOpenForms()
        ' The open forms are copied into a list first, because closing a form while enumerating
        ' Application.OpenForms changes that collection and would throw InvalidOperationException.
        Dim AllForms As New List(Of Form)
        Dim openForm As Form
        For Each openForm In Application.OpenForms
            AllForms.Add(openForm)
        Next

        For Each iForm As Form In AllForms
            ' frmMain is left open. VB compares a string with Nothing as if it were "", so forms
            ' whose Name is empty are skipped as well.
            If iForm.Name <> "frmMain" AndAlso iForm.Name <> Nothing Then
                iForm.Close()
            End If
        Next

        AllForms = Nothing
    End Sub

    Public Sub MainIsRunning()
        ' Any count above 1 means another process with this executable's name is running, whether
        ' or not it is this program.
        If Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName).Length > 1 Then
            Dim ProcessPath As String() = Core.GetProcessFullPath()
            If ProcessPath IsNot Nothing AndAlso ProcessPath.Length > 1 Then
                ' Paths that differ in a case-insensitive compare belong to a different program
                ' that shares the name, so the user is warned and this instance keeps running.
                ' Matching paths, or fewer than two paths, fall through to the shutdown below.
                If ProcessPath(0).ToLower <> ProcessPath(1).ToLower Then
                    MetroFramework.MetroMessageBox.Show(frmMain, "A process name conflict is detected. Please close all other processes called " & Process.GetCurrentProcess.ProcessName & " to prevent future problems.", "Process Name Conflict", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            End If

            MetroFramework.MetroMessageBox.Show(frmMain, "Another Instance of this process is already running", "Multiple Instances Forbidden", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            CloseProgram()
        End If
    End Sub

    ''' <summary>
    ''' Forms are closed first, Application.Exit then ends the message loops, and EXIT_APPLICATION
    ''' forces the process to end in case anything is still running.
    ''' </summary>
    Public Sub CloseProgram()
        ExitProgram()
        Application.Exit()
        EXIT_APPLICATION(0)
    End Sub

    ''' <summary>
    ''' Does Thread Sleep for 250ms and then closes the program with the given exit code
    ''' </summary>
    ''' <param name="EXITCODE">0 = Success, 1 = Error</param>
    ''' <remarks>If a 'System.Security.SecurityException' occurs or the call to System.Environment.Exit() fails, it calls System.Environment.FailFast()'</remarks>
    Public Sub EXIT_APPLICATION(ByVal EXITCODE As Integer)
        Try
            System.Threading.Thread.Sleep(250)
            ' On success, Environment.Exit does not return, so the Catch runs only when Exit
            ' throws; FailFast then ends the process without running finally blocks.
            System.Environment.Exit(EXITCODE)
        Catch
            System.Environment.FailFast(Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Only the file name without its folder is compared, case-sensitively, so C:\a\x.txt and
    ''' D:\b\x.txt count as the same item.
    ''' </summary>
    Public Function ContainsItem(ByVal item As IconFileInfo) As Boolean
        For i As Integer = 0 To files.Count - 1
            If files.Item(i).Name = item.Name Then
                Return True
            End If
        Next
        Return False
    End Function
End Module
