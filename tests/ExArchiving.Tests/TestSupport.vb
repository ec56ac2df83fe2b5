Imports System.Net

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Points APPDATA (as the program reads it) at a new empty folder, and answers the windows the
''' program opens: each modal window, and the Update Found window, is handed to Answer (or closed)
''' and its title recorded in Seen.
''' </summary>
Public Class ProgramSession
    Implements IDisposable

    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "exarchiving-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly Seen As New List(Of String)
    Public Answer As Action(Of Form)
    Private WithEvents tmrAnswer As New Timer With {.Interval = 50}

    Public Sub New()
        Directory.CreateDirectory(Path.Combine(Folder, "ExArchiving"))
        Environment.SetEnvironmentVariable("APPDATA", Folder)
        Data.appdata = Folder
        Data.files.Clear()
        ' A closed port on this machine, so no check reaches out unless a test points it at its server.
        Settings("UpdateServer") = "http://127.0.0.1:9"
        Settings("UpdateHost") = "http://127.0.0.1:9"
        tmrAnswer.Start()
    End Sub

    Public ReadOnly Property IniFile As String
        Get
            Return Path.Combine(Folder, "ExArchiving", "ExArchiving.ini")
        End Get
    End Property

    Private Sub tmrAnswer_Tick(sender As Object, e As EventArgs) Handles tmrAnswer.Tick
        For Each window In Application.OpenForms.Cast(Of Form)().ToList()
            If window.Visible AndAlso (window.Modal OrElse TypeOf window Is frmUpdate) Then
                Seen.Add(window.Text)
                If Answer Is Nothing Then window.Close() Else Answer(window)
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        tmrAnswer.Dispose()
        For Each window In Application.OpenForms.Cast(Of Form)().ToList()
            window.Dispose()
        Next
        ' The main window keeps its values between tests on a thread even when it was never shown.
        Forms.frmMain.Dispose()
        Directory.Delete(Folder, True)
    End Sub
End Class

Friend Module Program
    Public ReadOnly Property Forms As ExArchiving.My.MyProject.MyForms
        Get
            Return ExArchiving.My.MyProject.Forms
        End Get
    End Property

    Public ReadOnly Property Settings As ExArchiving.My.MySettings
        Get
            Return ExArchiving.My.MySettings.Default
        End Get
    End Property

    ''' <summary>
    ''' Pumps messages until the condition holds or ten seconds pass.
    ''' </summary>
    Public Function WaitFor(condition As Func(Of Boolean)) As Boolean
        Dim deadline = DateTime.Now.AddSeconds(10)
        Do Until condition() OrElse DateTime.Now > deadline
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return condition()
    End Function
End Module

''' <summary>
''' A plain HTTP server on 127.0.0.1 that serves the given files by path and 404 for the rest.
''' </summary>
Public Class LocalServer
    Implements IDisposable

    Public ReadOnly Url As String
    Public ReadOnly Files As New Dictionary(Of String, Byte())
    Private ReadOnly listener As New HttpListener

    Public Sub New()
        Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Url = "http://127.0.0.1:" & CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        Files("/") = {}
        listener.Prefixes.Add(Url & "/")
        listener.Start()
        listener.BeginGetContext(AddressOf Serve, Nothing)
    End Sub

    Private Sub Serve(result As IAsyncResult)
        If Not listener.IsListening Then Exit Sub
        Dim context = listener.EndGetContext(result)
        listener.BeginGetContext(AddressOf Serve, Nothing)
        Dim body As Byte() = Nothing
        If Files.TryGetValue(context.Request.Url.AbsolutePath, body) Then
            context.Response.OutputStream.Write(body, 0, body.Length)
        Else
            context.Response.StatusCode = 404
        End If
        context.Response.Close()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        listener.Close()
    End Sub
End Class
