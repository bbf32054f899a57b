Imports System.IO
Imports System.Net.Http

Public Class Form1
    ''' <summary>
    ''' Used as the progress bar's maximum; the loop in DownloadFileAsync only moves the bar while
    ''' the downloaded size stays below this value.
    ''' </summary>
    Dim TotalSpace As Integer = 68236288
    Dim CurrentStatus As String = "Starting"
    ''' <summary>
    ''' Filled during construction from the first command-line argument, but only when that path
    ''' names an existing file; otherwise it is empty and Form1_Load closes the application.
    ''' </summary>
    Dim ParentEXE As String = FindMyParent()
    Dim TemporaryFile As String = "lln4u.tmp"
    Dim StatusMessage As String = ""
    Dim CurrentProgress As Integer = 0
    Private ReadOnly exePath As String = Reflection.Assembly.GetExecutingAssembly.Location
    ''' <summary>
    ''' Holds the full path of the download next to this assembly; CopyNewExe reads it and
    ''' RunNewProgram deletes it.
    ''' </summary>
    Private ReadOnly TempFileFullPath = String.Format("{0}\{1}", Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly.Location), TemporaryFile)

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If ParentEXE = "" Then
            Application.Exit()
            Exit Sub
        End If
        PrgStatus.Maximum = TotalSpace
        PrgStatus.Value = 0
        ' Not awaited, so Load returns while the download continues on the UI thread's
        ' continuations.
        RunAllTasks()
    End Sub

    Private Function FindMyParent() As String
        Dim args() As String = Environment.GetCommandLineArgs
        ' Index 0 is this program's own path, so the caller's executable is expected at index 1.
        If args.Length > 1 Then
            Dim PassedFile As String = args(1)
            If File.Exists(PassedFile) Then
                Return PassedFile
            End If
        End If
        Return ""
    End Function

    Public Function RunNewProgram() As Boolean
        Try
            Try
                ' A failed delete is ignored so that a leftover temporary file never stops the new
                ' version from starting.
                File.Delete(TempFileFullPath)
            Catch ex As Exception

            End Try
            ' The "Updated" argument is passed to the freshly copied executable before this
            ' updater exits.
            Process.Start(ParentEXE, "Updated")
            Application.Exit()
            Return True
        Catch ex As Exception
            CurrentStatus = "Failed"
            StatusMessage = $"Error2: {ex.Message}"
        End Try
        Return False
    End Function

    Public Function CopyNewExe() As Boolean
        Try
            ' The download must be the installed program: same assembly name and key, and the same signer where the installed one is signed.
            Dim Installed = Reflection.AssemblyName.GetAssemblyName(ParentEXE), Downloaded = Reflection.AssemblyName.GetAssemblyName(TempFileFullPath)
            ' GetAssemblyName throws for a file that is not a managed assembly, which the outer
            ' Catch turns into a Failed status.
            If Downloaded.Name <> Installed.Name OrElse Not Downloaded.GetPublicKeyToken().SequenceEqual(Installed.GetPublicKeyToken()) Then Throw New BadImageFormatException($"The download is not {Installed.Name}.")
            Dim Signer As String = ""
            Try
                Signer = X509Certificate.CreateFromSignedFile(ParentEXE).Subject
            Catch ex As Security.Cryptography.CryptographicException
            End Try
            ' If the installed program is signed but the download is not, CreateFromSignedFile
            ' throws and the copy is never made.
            If Signer <> "" AndAlso X509Certificate.CreateFromSignedFile(TempFileFullPath).Subject <> Signer Then Throw New BadImageFormatException($"The download is not signed by {Signer}.")
            ' Overwrites the installed executable in place; this runs only after every identity
            ' check above has passed.
            File.Copy(TempFileFullPath, ParentEXE, True)
            CurrentStatus = "Installed"
            StatusMessage = "Installation successful. Opening new version."
            Return True
        Catch ex As Exception
            CurrentStatus = "Failed"
            StatusMessage = $"Error1: {ex.Message}"
        End Try
        Return False
    End Function

    Public Shared Function GetFileSize(filePath As String) As Long
        If Not File.Exists(filePath) Then
            Throw New IO.FileNotFoundException("The file does not exist.")
        End If

        Return New FileInfo(filePath).Length
    End Function

    Public Async Function RunAllTasks() As Task
        Await DownloadFileAsync()
        TxtStatus.Text = StatusMessage
        PrgStatus.Value = PrgStatus.Maximum
        ' Any other status, including "Fail" from the download, skips installation and hides the
        ' bar with the error text showing.
        If CurrentStatus = "Downloaded" Then
            TxtStatus.Text = "Download successful. Installing new version."
            If CopyNewExe() Then
                If Not RunNewProgram() Then
                    TxtStatus.Text = StatusMessage
                    PrgStatus.Visible = False
                End If
            Else
                PrgStatus.Visible = False
            End If
            ' Replaces the text set above with the message from whichever of CopyNewExe or
            ' RunNewProgram ran last.
            TxtStatus.Text = StatusMessage
        Else
            PrgStatus.Visible = False
        End If
    End Function

    Public Async Function DownloadFileAsync() As Task
        CurrentStatus = "Downloading"

        Using client As New HttpClient()
            Try
                ' Define the URL of the file to download
                Dim fileUrl As String = My.Settings.UpdateAddress
                ' Combine the path with the file name
                Dim currentDirectory As String = AppDomain.CurrentDomain.BaseDirectory
                Dim filePath As String = Path.Combine(currentDirectory, TemporaryFile)

                ' ResponseHeadersRead returns once the headers arrive, so the body is streamed to
                ' disk in chunks instead of being buffered in memory.
                Using response As HttpResponseMessage = Await client.GetAsync(fileUrl, HttpCompletionOption.ResponseHeadersRead)
                    response.EnsureSuccessStatusCode()

                    Using contentStream As Stream = Await response.Content.ReadAsStreamAsync()
                        ' FileMode.Create truncates any earlier temporary file, so a previous
                        ' partial download is never appended to.
                        Using fileStream As New FileStream(filePath, FileMode.Create, FileAccess.Write, FileShare.None)
                            Dim buffer As Byte() = New Byte(8191) {}
                            Dim bytesRead As Integer
                            Dim UpdateTime As TimeSpan = TimeSpan.FromSeconds(1)
                            ' Starting at the current time makes the first chunk update the bar;
                            ' later updates come at least one second apart.
                            Dim TimeNext As DateTime = DateTime.Now
                            Do
                                bytesRead = Await contentStream.ReadAsync(buffer, 0, buffer.Length)
                                If bytesRead = 0 Then
                                    Exit Do
                                End If
                                Await fileStream.WriteAsync(buffer, 0, bytesRead)
                                If DateTime.Now >= TimeNext Then
                                    TimeNext = DateTime.Now.Add(UpdateTime)
                                    ' Progress is taken from the file's size on disk, not from a
                                    ' count of bytes read. For example, after 3,000,000 bytes the
                                    ' bar shows 3,000,000 of 68,236,288.
                                    CurrentProgress = GetFileSize(filePath)
                                    If CurrentProgress >= TotalSpace Then
                                    Else
                                        PrgStatus.Value = CurrentProgress
                                    End If
                                End If
                            Loop
                        End Using
                    End Using
                End Using
                ' Reached only when ReadAsync returns 0 at the end of the stream without any
                ' exception.
                CurrentStatus = "Downloaded"
                StatusMessage = $"File downloaded successfully. ({exePath})"
            Catch ex As Exception
                CurrentStatus = "Fail"
                StatusMessage = $"Error downloading file: {ex.Message}"
            End Try
        End Using
    End Function

End Class
