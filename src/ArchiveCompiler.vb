' Builds a self-extracting Windows executable. Each input file is gzip-compressed beside its
' original, and the compressed copies are embedded as resources. A C# template is then patched and
' compiled with the CodeDom C# provider. Call AddFile for every file before CompileArchive,
' because the filenames list carries the compressed paths between them. Dispose deletes those
' copies, so it belongs after compilation.
Imports System.IO
Imports System.Collections.Generic
Imports System.CodeDom.Compiler

Public Class ArchiveCompiler
    Implements IDisposable
    ''' <summary>
    ''' Every instance writes, compiles and deletes the patched template at this same path under the
    ''' APPDATA folder.
    ''' </summary>
    Private ReadOnly sourceNameWithAssemblyInfo As String = Microsoft.VisualBasic.Environ("APPDATA") & "\ExArchiving\sourceCodeWithAssembly.cs"

    Private filenames As List(Of String) = New List(Of String)

    ''' <summary>
    ''' The task string follows the .gz suffix, so file a.txt with task 7 is compressed to
    ''' a.txt.gz7, and that full name is what gets embedded.
    ''' </summary>
    Public Sub AddFile(ByVal filename As String, ByVal task As String)
        Using f As Stream = File.OpenRead(filename)
            Dim data As Byte() = New Byte(CInt(f.Length - 1)) {}
            ' A single Read may return fewer bytes than asked for, so a short read raises an
            ' IOException instead of compressing a truncated buffer.
            If f.Length <> f.Read(data, 0, data.Length) Then Throw New IOException("Unable to read " & filename)

            Using cf As Stream = File.Create(filename & ".gz" & task)

                ' Disposing the gzip stream before the file stream flushes the gzip trailer into
                ' the file, and the nesting of the Using blocks gives that order.
                Using cg As Stream = New System.IO.Compression.GZipStream(cf, System.IO.Compression.CompressionMode.Compress)
                    cg.Write(data, 0, data.Length)
                End Using
            End Using
        End Using

        filenames.Add(filename & ".gz" & task)
    End Sub

    Public Sub CompileArchive(ByVal CompileData As CompileData, ByVal sourceName As String)
        UpdateSourceCode(sourceName, sourceNameWithAssemblyInfo, CompileData.ExtractDefaultPath, CompileData.BeginPrompt, CompileData.FinishMessage, CompileData.Title, CompileData.Description, CompileData.Company, CompileData.Product, CompileData.Copyright, CompileData.Trademark, CompileData.AssemblyVersion, CompileData.FileVersion)

        Dim provider As CodeDomProvider = New Microsoft.CSharp.CSharpCodeProvider()
        Dim parameters As CompilerParameters = New CompilerParameters()
        parameters.GenerateExecutable = True
        parameters.OutputAssembly = CompileData.ArchiveFileName
        ' winexe builds a GUI executable with no console window, and each /define appended below
        ' adds a compilation symbol the template can test.
        parameters.CompilerOptions = "/target:winexe"

        If CompileData.allowUsersToChangePath Then
            parameters.CompilerOptions += " /define:ALLOW_PATH_CHANGE"
        End If

        ' The prompt and message symbols depend only on the text not being Nothing, so an empty
        ' string still defines them.
        If CompileData.BeginPrompt IsNot Nothing Then parameters.CompilerOptions += " /define:SHOW_BEGIN_PROMPT"

        If CompileData.FinishMessage IsNot Nothing Then parameters.CompilerOptions += " /define:SHOW_FINISH_MESSAGE"

        If CompileData.showProgress Then parameters.CompilerOptions += " /define:SHOW_EXTRACTION_PROGRESS"

        If Not String.IsNullOrEmpty(CompileData.IconImageLocation) Then
            parameters.CompilerOptions += " /win32icon:""" & CompileData.IconImageLocation & """"
        End If

        parameters.ReferencedAssemblies.Add("System.dll")
        parameters.ReferencedAssemblies.Add("System.Windows.Forms.dll")
        parameters.ReferencedAssemblies.Add("System.Drawing.dll")

        parameters.EmbeddedResources.AddRange(filenames.ToArray())
        Dim results = provider.CompileAssemblyFromFile(parameters, sourceNameWithAssemblyInfo)

        ' The patched template is deleted whether or not compilation succeeded, before any errors
        ' are examined.
        If File.Exists(sourceNameWithAssemblyInfo) Then
            File.Delete(sourceNameWithAssemblyInfo)
        End If

        ' Errors also holds compiler warnings, so a warning alone raises the exception too.
        If results.Errors.Count > 0 Then
            Dim ret As String = "Errors building " & results.PathToAssembly

            For Each e As CompilerError In results.Errors
                ret += System.Environment.NewLine & e.ToString()
            Next

            Throw New ApplicationException(ret)
        End If
    End Sub
    Private Sub UpdateSourceCode(ByVal sourceFile As String, ByVal newSourceFile As String, ByVal extractToDefaultPath As String, ByVal beginPromptText As String, ByVal finishMessageText As String, ByVal Title As String, ByVal Description As String, ByVal Company As String, ByVal Product As String, ByVal Copyright As String, ByVal Trademark As String, ByVal AssemblyVersion As String, ByVal FileVersion As String)

        Dim AssemblyInfo As String = vbNewLine & "[assembly: AssemblyTitle(""" & EscapeRegularLiteral(Title) & """)]" & vbNewLine &
            "[assembly: AssemblyDescription(""" & EscapeRegularLiteral(Description) & """)]" & vbNewLine &
            "[assembly: AssemblyCompany(""" & EscapeRegularLiteral(Company) & """)]" & vbNewLine &
            "[assembly: AssemblyProduct(""" & EscapeRegularLiteral(Product) & """)]" & vbNewLine &
            "[assembly: AssemblyCopyright(""" & EscapeRegularLiteral(Copyright) & """)]" & vbNewLine &
            "[assembly: AssemblyTrademark(""" & EscapeRegularLiteral(Trademark) & """)]" & vbNewLine &
            "[assembly: AssemblyVersion(""" & EscapeRegularLiteral(AssemblyVersion) & """)]" & vbNewLine &
            "[assembly: AssemblyFileVersion(""" & EscapeRegularLiteral(FileVersion) & """)]" & vbNewLine

        'Write AssemblyInfo as new line to file
        'Read File
        Dim lines() As String = Nothing
        'Add Assembly Info
        Dim c As Integer = 0
        Dim assemblyInfoAdded As Boolean = False
        Dim reader As New IO.StreamReader(sourceFile)
        Do Until reader.EndOfStream
            ReDim Preserve lines(c)
            lines(c) = reader.ReadLine
            ' The match is a case-insensitive substring test, so the first line with "namespace"
            ' anywhere in it triggers the insertion. The attributes are appended to the previous
            ' line, so they land before the namespace declaration, where C# requires global
            ' attributes.
            If lines(c).ToLower.Contains("namespace") AndAlso assemblyInfoAdded = False Then
                lines(c - 1) &= AssemblyInfo
                assemblyInfoAdded = True
            End If
            ' A matching line is replaced whole, dropping its indentation and anything else on it.
            ' Example: a path C:\a"b becomes @"C:\a""b".
            If lines(c).Contains("string defaultExtractPath") Then
                lines(c) = "string defaultExtractPath = @""" & EscapeVerbatimLiteral(extractToDefaultPath) & """;"
            ElseIf lines(c).Contains("const string beginPromptText") Then
                lines(c) = "const string beginPromptText = @""" & EscapeVerbatimLiteral(beginPromptText) & """;"
            ElseIf lines(c).Contains("const string finishMessageText") Then
                lines(c) = "const string finishMessageText = @""" & EscapeVerbatimLiteral(finishMessageText) & """;"
            End If
            c += 1
        Loop
        reader.Close()

        'Rewrite File

        c = 0
        ' The template must have at least one line; otherwise lines stays Nothing.
        Dim writer As New IO.StreamWriter(newSourceFile, False)
        Do While c < lines.Length
            writer.WriteLine(lines(c))
            c += 1
        Loop
        writer.Close()
        lines = Nothing
    End Sub

    ''' <summary>
    ''' Verbatim literals keep backslashes as they are and only need quotes doubled, so paths pass
    ''' through unchanged; Nothing becomes an empty literal.
    ''' </summary>
    Private Shared Function EscapeVerbatimLiteral(ByVal value As String) As String
        If value Is Nothing Then Return String.Empty
        Return value.Replace("""", """""")
    End Function

    Private Shared Function EscapeRegularLiteral(ByVal value As String) As String
        If value Is Nothing Then Return String.Empty
        Dim sb As New System.Text.StringBuilder()
        For Each ch As Char In value
            Select Case ch
                Case "\"c
                    sb.Append("\\")
                Case """"c
                    sb.Append("\""")
                Case ControlChars.Cr
                    sb.Append("\r")
                Case ControlChars.Lf
                    sb.Append("\n")
                Case ControlChars.Tab
                    sb.Append("\t")
                Case Else
                    If Char.IsControl(ch) OrElse ch = ChrW(&H2028) OrElse ch = ChrW(&H2029) Then
                        sb.Append("\u" & AscW(ch).ToString("x4"))
                    Else
                        sb.Append(ch)
                    End If
            End Select
        Next
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Clearing the list after deleting means a second Dispose has nothing left to delete.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each filename As String In filenames
            File.Delete(filename)
        Next

        filenames.Clear()
        GC.SuppressFinalize(Me)
    End Sub
End Class
