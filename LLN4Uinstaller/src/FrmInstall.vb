' Runs a step-by-step installer window. Each OK click advances a counter that picks the next page:
' choosing a folder, then copying, then a finish page with shortcut and launch options. The copy
' runs on a background task that unpacks the embedded content archive into the install folder and
' the embedded data archive into the per-user application data folder. Meanwhile a UI timer
' watches the install folder's size to drive the progress bar. The task reports back only through
' the HasTransferred and TransferError fields, which the timer polls to move to the finish page or
' the error page.
Imports System.IO
Imports System.IO.Compression
Imports System.Threading
Imports IWshRuntimeLibrary
Public Class FrmInstall
    ''' <summary>
    ''' Wizard step counter. ChangeProgress increments it before dispatching, so the value after a
    ''' click selects the page shown. ShowError parks it at 100 so the next click reaches 101 and
    ''' exits.
    ''' </summary>
    Private progress As Byte = 0
    ''' <summary>
    ''' Default target, shown in BtnPath on load. BtnPath_Click may replace it, and both the worker
    ''' and the progress timer read it.
    ''' </summary>
    Private InstallationFolder = $"{Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86)}\CALRENO"
    ''' <summary>
    ''' Per-user folder that receives the data archive and also holds the temporary copy of the
    ''' content archive.
    ''' </summary>
    Private DataFolder = $"{Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)}\CALRENO"

    ''' <summary>
    ''' Byte count treated as 100 percent by TimerProgress_Tick, so a folder at half this size shows
    ''' 50.
    ''' </summary>
    Private ProgressMax = 1050595302

    Private OverwritePrevious As Boolean = True

    Private Version As String = "3.0"

    ''' <summary>
    ''' Written only by the worker on failure. Any non-empty value makes the timer show the error
    ''' page, and HasTransferred is the success counterpart.
    ''' </summary>
    Private TransferError = ""

    Private HasTransferred = False

    Private Sub BtnOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnOk.Click
        ChangeProgress()
    End Sub

    ''' <summary>
    ''' Advances the wizard one step and builds that page. Step 2 only starts the copy; the timer
    ''' calls back in here to reach step 3 once the worker finishes. Any exception thrown by a step
    ''' becomes the error page.
    ''' </summary>
    Sub ChangeProgress()
        progress += 1

        Try
            Select Case progress
                Case 1
                    LblHeading.Text = "Location"
                    LblText.Text = "Please select the location to install CALRENO."
                    BtnPath.Text = InstallationFolder
                    BtnPath.Visible = True
                    BtnFind.Visible = False
                    PrgInstall.Visible = False
                Case 2
                    BtnPath.Visible = False
                    PrgInstall.Visible = True
                    ' Removes an earlier install so ZipFile.ExtractToDirectory, which does not
                    ' overwrite existing files, unpacks into an empty folder.
                    DeletePrevious(InstallationFolder)
                    PrgInstall.Visible = True
                    InstallSoftware()
                Case 3
                    PrgInstall.Visible = False

                    LblHeading.Text = "Installation complete!"
                    LblText.Text = "Have fun!"

                    BtnOk.Visible = True
                    BtnPath.Visible = False

                    ChkDesktop.Visible = True
                    ChkLaunch.Visible = True
                    BtnFind.Visible = False

                Case 4
                    ' This local shadows the field. BtnPath.Text matches the field because
                    ' BtnPath_Click updates both.
                    Dim InstallationFolder = BtnPath.Text

                    ' Late-bound WScript.Shell object; a shortcut from CreateShortcut is only
                    ' written to disk by Save.
                    Dim WshShell = CreateObject("WScript.Shell")


                    Dim DesktopPath = My.Computer.FileSystem.SpecialDirectories.Desktop

                    Dim MyShortcut

                    If ChkDesktop.Checked Then
                        MyShortcut = WshShell.CreateShortcut(DesktopPath & "\CALRENO.lnk")
                        MyShortcut.TargetPath = InstallationFolder & "\CALRENO.exe"
                        MyShortcut.WindowStyle = 1
                        MyShortcut.Save()
                    End If

                    If ChkLaunch.Checked Then
                        Dim launchpath = Path.Combine(InstallationFolder, "CALRENO.exe")
                        If File.Exists(launchpath) Then
                            Process.Start(launchpath)
                        Else
                            MsgBox($"Unable to launch ({launchpath})")
                        End If

                    End If

                    Me.Close()

                ' Reached only from the error page, where ShowError set the counter to 100.
                Case 101
                    Application.Exit()
            End Select
        Catch ex As Exception
            ShowError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Switches to the error page and hides the path, find and progress controls. The OK button
    ''' becomes Exit because the counter is left at 100.
    ''' </summary>
    Sub ShowError(msg As String)
        progress = 100
        LblHeading.Text = "Error"
        LblText.Text = msg
        BtnPath.Visible = False
        BtnFind.Visible = False
        PrgInstall.Visible = False

        BtnOk.Text = "Exit"

        BtnOk.Visible = True
    End Sub

    ''' <summary>
    ''' Deletes the folder and everything below it; a missing folder is not an error.
    ''' </summary>
    Sub DeletePrevious(folderpath As String)
        If Directory.Exists(folderpath) Then
            Directory.Delete(folderpath, True)
        End If
    End Sub

    ''' <summary>
    ''' Runs on the UI thread: it updates the labels, clears the folder, then hands off to the timer
    ''' and worker and returns at once. Failures in these synchronous steps return the form to the
    ''' location page instead of the error page.
    ''' </summary>
    Sub InstallSoftware()
        Try
            LblHeading.Text = "Installing..."
            LblText.Text = "Please wait while CALRENO installs."
            ' Refresh repaints now, because the UI thread is busy with the deletion that follows
            ' and would not paint before it.
            LblHeading.Refresh()
            LblText.Refresh()

            BtnOk.Visible = False
            BtnPath.Visible = False

            DeletePrevious(InstallationFolder)

            ' Started before the worker so the UI thread polls HasTransferred and TransferError. The
            ' worker never touches controls itself.
            TimerProgress.Start()

            StartTransferThread()
        Catch ex As Exception
            LblHeading.Text = "Location"
            LblText.Text = "Unable to copy to that path." + vbCrLf + "Please try a different one."
            BtnPath.Visible = True
            BtnOk.Visible = True
        End Try


    End Sub

    Private Sub StartTransferThread()
        ' The task is neither awaited nor stored, so its only results are the two fields it sets.
        Task.Factory.StartNew(Sub()
                                  TransferFiles()
                              End Sub)
    End Sub

    ''' <summary>
    ''' Runs on a thread-pool thread. DataFolder is created before unpacking because the temporary
    ''' archive is written into it. HasTransferred is set only after both archives are unpacked; an
    ''' exception at any step records its message instead and leaves whatever was already copied in
    ''' place.
    ''' </summary>
    Private Sub TransferFiles()
        Console.WriteLine("Starting file transfer")

        Try


            EstablishDirectory(InstallationFolder)
            EstablishDirectory(DataFolder)
            UnzipFile(My.Resources.content, InstallationFolder, "lln1")
            ExtractMissingData(My.Resources.data, DataFolder)
            HasTransferred = True
        Catch ex As Exception
            TransferError = ex.Message
        End Try

    End Sub

    ''' <summary>
    ''' Unpacks only entries whose files are not already present, so existing files in the
    ''' destination are left as they are.
    ''' </summary>
    Public Shared Sub ExtractMissingData(data As Byte(), destination As String)

        ' Normalize and get the full path for the destination directory
        Dim fullDestination = Path.GetFullPath(destination).TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar

        ' Create a MemoryStream from the byte array
        Using memoryStream = New MemoryStream(data)
            ' Open the ZIP archive from the MemoryStream
            Using archive = New ZipArchive(memoryStream, ZipArchiveMode.Read)
                For Each entry In archive.Entries
                    ' Get the full path of the entry
                    Dim entryPath = Path.GetFullPath(Path.Combine(fullDestination, entry.FullName))

                    ' Zip Slip Protection: Ensure the entry path is within the destination directory
                    If (entryPath.StartsWith(fullDestination, StringComparison.OrdinalIgnoreCase) = False) Then
                        Throw New IOException("Invalid starter data path.")
                    End If

                    ' Check if the path represents a directory
                    If entry.Name = "" Then
                        ' Create the directory if it doesn't exist
                        Directory.CreateDirectory(entryPath)
                    Else
                        ' Overwrite check
                        If Not File.Exists(entryPath) Then
                            ' Extract the file to the destination path if it doesn't already exist 
                            Directory.CreateDirectory(Path.GetDirectoryName(entryPath))
                            Using stream = entry.Open()
                                ' CreateNew throws rather than overwriting if the file appears
                                ' between the existence check and this call.
                                Using fileStream = New FileStream(entryPath, FileMode.CreateNew, FileAccess.Write)
                                    stream.CopyTo(fileStream)
                                End Using
                            End Using
                        End If

                    End If
                Next
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Creates the directory if missing, then polls every 500 ms for up to 10 seconds until it is
    ''' visible. After the timeout it returns without error whether or not the directory exists.
    ''' </summary>
    Private Sub EstablishDirectory(dirpath As String)
        If Directory.Exists(dirpath) = False Then
            Directory.CreateDirectory(dirpath)

            Dim timeout = TimeSpan.FromSeconds(10)
            Dim startTime = Now

            Do While (Now - startTime < timeout)
                If Directory.Exists(dirpath) = True Then
                    Exit Do
                End If
                Thread.Sleep(500)
            Loop
        End If
    End Sub

    ''' <summary>
    ''' The embedded bytes are written to a temporary file because ZipFile.ExtractToDirectory reads
    ''' from a path.
    ''' </summary>
    Private Sub UnzipFile(data As Byte(), destination As String, zipname As String)
        Console.WriteLine($"Unzipping file {zipname}")
        Dim tempPath = $"{DataFolder}\{zipname}.tmp"
        File.WriteAllBytes(tempPath, data)
        ZipFile.ExtractToDirectory(tempPath, destination)
        ' Not awaited: the delete continues in the background and this method returns once the
        ' first delay starts.
        DeleteFileAsync(tempPath, TimeSpan.FromSeconds(10))
        Console.WriteLine($"Extraction Complete.")
    End Sub

    ''' <summary>
    ''' Polls every 100 ms while the file exists. If the file disappears the loop ends early;
    ''' otherwise, after maxWaitTime, the file is deleted here. As an Async Sub, callers cannot wait
    ''' for it or catch its exceptions.
    ''' </summary>
    Private Async Sub DeleteFileAsync(filePath As String, maxWaitTime As TimeSpan)
        Dim startTime = Now

        Do While (Now - startTime < maxWaitTime)
            If Not File.Exists(filePath) Then
                Exit Do
            End If
            Await Task.Delay(100)
        Loop

        If File.Exists(filePath) Then
            File.Delete(filePath)
        End If
        Console.WriteLine("file deleted.")
    End Sub

    Private Sub BtnPath_Click(sender As Object, e As EventArgs) Handles BtnPath.Click
        DlgLoc.SelectedPath = BtnPath.Text
        If DlgLoc.ShowDialog() = DialogResult.OK Then
            ' Updating the field makes the worker and the timer use the chosen folder. The install deletes
            ' that folder first, so an existing folder that is not a CALRENO install gets CALRENO in a subfolder.
            InstallationFolder = If(Directory.Exists(DlgLoc.SelectedPath) AndAlso Not File.Exists(Path.Combine(DlgLoc.SelectedPath, "CALRENO.exe")), Path.Combine(DlgLoc.SelectedPath, "CALRENO"), DlgLoc.SelectedPath)
            BtnPath.Text = InstallationFolder
        End If
    End Sub
    ''' <summary>
    ''' Removes leftover temporary archives from DataFolder when the form closes, including after an
    ''' install that stopped before its delayed delete ran.
    ''' </summary>
    Private Sub AppIsClosing(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Closing
        'Delete temporary files
        DeleteOnClose($"{DataFolder}\lln1.tmp")
        DeleteOnClose($"{DataFolder}\lln2.tmp")
    End Sub
    ''' <summary>
    ''' Failures are ignored, so closing is never stopped by a locked file.
    ''' </summary>
    Private Sub DeleteOnClose(filename As String)
        If File.Exists(filename) Then
            Try
                File.Delete(filename)
            Catch ex As Exception
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Seeds the path button and the folder dialog from the default install folder.
    ''' </summary>
    Private Sub FrmInstall_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = $"CALRENO installer version {Version}"
        BtnPath.Text = InstallationFolder
        DlgLoc.SelectedPath = BtnPath.Text
    End Sub

    ''' <summary>
    ''' Returns the target of a CALRENO shortcut in the user's Start Menu folder, or an empty string
    ''' when there is none.
    ''' </summary>
    Private Function GetStartMenuShortcutTarget() As String
        Dim shortcutPath As String = Path.Combine(Environment.GetFolderPath(
                                                  Environment.SpecialFolder.StartMenu), "CALRENO.lnk")
        If File.Exists(shortcutPath) Then
            Return GetLnkTargetPath(shortcutPath)
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Same lookup as the Start Menu version, but in the user's desktop folder.
    ''' </summary>
    Private Function GetDesktopShortcutTarget() As String
        Dim shortcutPath As String = Path.Combine(Environment.GetFolderPath(
                                                  Environment.SpecialFolder.Desktop), "CALRENO.lnk")
        If File.Exists(shortcutPath) Then
            Return GetLnkTargetPath(shortcutPath)
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' CreateShortcut on an existing .lnk loads it, so TargetPath reads the stored target without
    ''' changing the file.
    ''' </summary>
    Function GetLnkTargetPath(ByVal lnkFilePath As String) As String

        Dim MyShell As New IWshRuntimeLibrary.WshShell

        If System.IO.File.Exists(lnkFilePath) Then
            Return DirectCast(MyShell.CreateShortcut(lnkFilePath), _
                   IWshShortcut).TargetPath
        End If

        Return String.Empty
    End Function

    ''' <summary>
    ''' Runs on the UI thread, so it is the only place that reacts to the worker's fields. Example:
    ''' with 262,648,826 bytes copied the bar shows 25. The integer conversion rounds, and values
    ''' above 100 are clamped.
    ''' </summary>
    Private Sub TimerProgress_Tick(sender As Object, e As EventArgs) Handles TimerProgress.Tick
        Dim perc As Integer = CDbl(GetFolderSize(InstallationFolder) / ProgressMax) * 100
        If perc > 100 Then perc = 100
        PrgInstall.Value = perc

        PrgInstall.Visible = True
        PrgInstall.Refresh()

        ' Success is checked first. Stopping the timer before ChangeProgress keeps a later tick
        ' from advancing the wizard twice.
        If HasTransferred Then
            TimerProgress.Stop()
            ChangeProgress()
        ElseIf TransferError <> "" Then
            TimerProgress.Stop()

            ShowError(TransferError)
        End If

    End Sub

    ''' <summary>
    ''' Sums file sizes across all subfolders. A missing folder, denied access or other IO failure
    ''' stops the enumeration and returns the total so far, which is 0 when the folder does not
    ''' exist yet.
    ''' </summary>
    Private Function GetFolderSize(folderPath As String) As Long
        Dim dirInfo As New DirectoryInfo(folderPath)
        Dim totalSize As Long = 0

        Try
            ' Enumerate all files and sum their sizes
            For Each file As FileInfo In dirInfo.EnumerateFiles("*", SearchOption.AllDirectories)
                totalSize += file.Length
            Next
        Catch ex As UnauthorizedAccessException
        Catch ex As IOException
        End Try

        Return totalSize
    End Function
End Class
