Imports System.IO
Imports System.Text
Imports Newtonsoft.Json

Public NotInheritable Class OfflineStorage

    ''' <summary>
    ''' Create the per-user data directories and, once, seed the editable
    ''' course registry with the .crs files the installer shipped under the
    ''' read-only tree.
    ''' </summary>
    Public Shared Sub EnsureDirectories()
        Directory.CreateDirectory(FrmMenu.DataRoot)
        Directory.CreateDirectory(Path.Combine(FrmMenu.DataRoot, "section3", "audio"))

        Dim coursesDir = Path.Combine(FrmMenu.DataRoot, "courses")
        Dim firstCreation = Not Directory.Exists(coursesDir)
        Directory.CreateDirectory(coursesDir)

        Dim seedDir = Path.Combine(CStr(LLN4U.Root), "courses")
        If firstCreation AndAlso Directory.Exists(seedDir) Then
            For Each crs In Directory.GetFiles(seedDir, "*.crs")
                File.Copy(crs, Path.Combine(coursesDir, Path.GetFileName(crs)), False)
            Next
        End If
    End Sub

    ''' <summary>Write a file through a temp file + Flush(flushToDisk) +
    ''' Replace/Move, so a mid-write process death can never leave a partial
    ''' or empty file.</summary>
    Public Shared Sub WriteAtomic(ByVal filename As String, ByVal write As Action(Of FileStream))
        Dim fullName = Path.GetFullPath(filename)
        Dim temp = fullName & "." & Guid.NewGuid().ToString("N") & ".tmp"
        Try
            Using stream As New FileStream(
                temp, FileMode.CreateNew, FileAccess.Write, FileShare.None)
                write(stream)
                stream.Flush(True)
            End Using
            If File.Exists(fullName) Then
                File.Replace(temp, fullName, Nothing)
            Else
                File.Move(temp, fullName)
            End If
        Finally
            If File.Exists(temp) Then File.Delete(temp)
        End Try
    End Sub

    Public Shared Sub WriteTextAtomic(
        ByVal filename As String, ByVal text As String)

        WriteAtomic(
            filename,
            Sub(stream)
                Dim bytes = New UTF8Encoding(False).GetBytes(text)
                stream.Write(bytes, 0, bytes.Length)
            End Sub)
    End Sub

    ' Serialize a value to a <script> fragment that assigns "txtContent". Any
    ' XML text inside the subject's content, including CDATA delimiters, remains
    ' an inert string and cannot close the document or inject subsequent markup.
    Public Shared Function CargoScript(ByVal text As String) As String
        Return "txtContent = " & JsonConvert.SerializeObject(If(text, ""),
            New JsonSerializerSettings With {.StringEscapeHandling = StringEscapeHandling.EscapeHtml}) & ";"
    End Function

    Public Shared Function IsNewerVersion(ByVal candidate As String,
                                          ByVal current As String) As Boolean
        Dim candidateVersion As Version = Nothing, currentVersion As Version = Nothing
        If Not TryVersion(candidate, candidateVersion) OrElse
           Not TryVersion(current, currentVersion) Then Return False
        Return candidateVersion.CompareTo(currentVersion) > 0
    End Function

    Public Shared Function TryVersion(ByVal text As String,
                                      ByRef result As Version) As Boolean
        Dim parsed As Version = Nothing
        If text Is Nothing OrElse
           Not Version.TryParse(text.Trim(), parsed) Then Return False
        result = New Version(
            parsed.Major, parsed.Minor, Math.Max(0, parsed.Build),
            Math.Max(0, parsed.Revision))
        Return True
    End Function
End Class
