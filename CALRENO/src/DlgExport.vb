Imports System.IO

Public Class DlgExport
    ' Current name of file
    Dim FileName As String = String.Format("{0}.docx", CandidateName)

    ' Current directory of file
    Dim FileDir As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal)

    ' An array of all exensions
    Dim AllExtensions As String() = {".docx", ".wav", ".pdf"}

    ' The current mode of timer
    Dim TimerMode = "docx"

    ' Starting point of dialog
    Private Sub DlgExport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Load the content list
        LoadContentList()
        ' Selecting content rebuilds the file type list. On first load no file type is selected
        ' yet, so it stays unselected until the next line picks one.
        CbxContent.SelectedIndex = 0

        ' Load the file type list
        CbxFileType.SelectedIndex = 0

        ' Update the location
        BtnLoc.Text = String.Format("{0}\{1}", FileDir, FileName)
    End Sub

    '
    ' Update the FILE TYPE of the current file
    '
    Function UpdateFileType(str As String) As String
        ' Strip file extension from string
        For Each ext In AllExtensions
            ' Only the first matching extension is stripped, and EndsWith is case-sensitive. For
            ' example, "Smith.docx" with PDF selected becomes "Smith.pdf".
            If str.EndsWith(ext) Then
                str = str.Substring(0, str.Length - ext.Length)
                Exit For
            End If
        Next

        ' Add file extension appropriately
        Select Case CbxFileType.SelectedItem
            ' If no file type is selected, no case matches and the name is returned with its
            ' extension removed.
            Case "Wave file (WAV)"
                str = String.Format("{0}.wav", str)
            Case "Portable Document Format (PDF)"
                str = String.Format("{0}.pdf", str)
            Case "Word Document (DOCX)"
                str = String.Format("{0}.docx", str)
        End Select

        Return str
    End Function

    '
    ' Load the items available for CONTENT LIST
    '
    Sub LoadContentList()
        CbxContent.Items.Clear()
        CbxContent.Items.Add("Assessment Report")
        ' These labels are compared literally in LoadFileTypeList, BtnLoc_Click and ExportReport,
        ' so the wording must match in all of them.
        If Recording.StoredRecording.Length > 0 Then
            CbxContent.Items.Add("Speaking Exercises")
        End If
        If WritingTask <> "" Then
            CbxContent.Items.Add("Writing Tasks")
        End If
        If LearningPlan <> "" Then
            CbxContent.Items.Add("Learning Plan")
        End If
    End Sub

    '
    ' Load the items available for the FILE TYPE
    '
    Sub LoadFileTypeList()
        CbxFileType.Items.Clear()
        Select Case CbxContent.SelectedItem
            Case "Speaking Exercises"
                CbxFileType.Items.Add("Wave file (WAV)")
            Case Else
                CbxFileType.Items.AddRange({"Portable Document Format (PDF)", "Word Document (DOCX)"})
        End Select
    End Sub

    '
    ' Load file type list after CONTENT is changed
    '
    Private Sub CbxContent_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CbxContent.SelectedIndexChanged
        ' Read the old index before LoadFileTypeList clears the list. A DOCX choice (index 1)
        ' falls back to WAV (index 0) because the speaking list has only one entry.
        Dim Selection = CbxFileType.SelectedIndex
        LoadFileTypeList()
        If Selection > CbxFileType.Items.Count - 1 Then
            CbxFileType.SelectedIndex = 0
        Else
            CbxFileType.SelectedIndex = Selection
        End If
    End Sub

    '
    ' Update file type after FILE TYPE is changed
    '
    Private Sub CbxFileType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CbxFileType.SelectedIndexChanged
        ' The current name is rewritten rather than rebuilt, so a name chosen in the save dialog
        ' keeps its base part.
        FileName = UpdateFileType(FileName)
        BtnLoc.Text = String.Format("{0}\{1}", FileDir, FileName)
    End Sub

    '
    ' Attempt to change the save location
    '
    Private Sub BtnLoc_Click(sender As Button, e As EventArgs) Handles BtnLoc.Click
        ' Generate file extensions
        If CbxContent.SelectedItem = "Speaking Exercises" Then
            DlgSave.Filter = "Wave file|*.wav"
        Else
            DlgSave.Filter = "Portable Document Format|*.pdf|Word Document|*.docx"
        End If

        ' Set default extension
        Select Case CbxFileType.SelectedItem
            Case "Wave file (WAV)"
                DlgSave.DefaultExt = "wav"
            Case "Portable Document Format (PDF)"
                DlgSave.DefaultExt = "pdf"
                DlgSave.FilterIndex = 0
            Case "Word Document (DOCX)"
                DlgSave.DefaultExt = "docx"
                ' FilterIndex is one-based, so 2 selects the DOCX filter.
                DlgSave.FilterIndex = 2
        End Select

        ' Set directory
        DlgSave.InitialDirectory = FileDir
        DlgSave.FileName = FileName

        ' Open dialog and change name
        If DlgSave.ShowDialog = DialogResult.OK Then
            ' GetDirectoryName keeps the trailing backslash only for a root such as "C:\", so it
            ' is trimmed to keep the "dir\name" form. For example, "C:\x.pdf" gives "C:" and
            ' "x.pdf", which rebuild to "C:\x.pdf".
            FileDir = Path.GetDirectoryName(DlgSave.FileName).TrimEnd("\"c)
            FileName = DlgSave.FileName.Replace(FileDir, "").TrimStart("\"c)
            ' The extension checks here and in ExportReport are for lower case, as the dropdown writes it.
            FileName = FileName.Remove(FileName.Length - Path.GetExtension(FileName).Length) & Path.GetExtension(FileName).ToLower()
            BtnLoc.Text = String.Format("{0}\{1}", FileDir, FileName)

            ' Selecting the matching file type raises SelectedIndexChanged, which re-applies the
            ' same extension. An unrecognised extension leaves the dropdown unchanged.
            AlterFileExt(FileName)
            ' Speaking has one file type, WAV, so a name typed with another extension takes .wav.
            If CbxContent.SelectedItem = "Speaking Exercises" Then
                CbxFileType.SelectedIndex = 0
                CbxFileType_SelectedIndexChanged(CbxFileType, EventArgs.Empty)
            End If
        End If
    End Sub

    '
    ' Change the dropdown file extension based on what is given
    '
    Sub AlterFileExt(filename As String)
        If filename.EndsWith(".docx") Then
            CbxFileType.SelectedItem = "Word Document (DOCX)"
        ElseIf filename.EndsWith(".pdf") Then
            CbxFileType.SelectedItem = "Portable Document Format (PDF)"
        ElseIf filename.EndsWith(".wav") Then
            CbxFileType.SelectedItem = "Wave file (WAV)"
        End If
    End Sub

    '
    ' Export the report to DOCX, PDF, or WAV
    '
    Private Sub ExportReport()
        ' Handle message boxes
        Dim HelpMsg = ""

        Try
            ' Full path of file
            Dim FullPath = BtnLoc.Text
            If File.Exists(FullPath) Then
                If MsgBox("That file already exists. Overwrite", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    Return
                End If
            End If

            ' Validate and save file
            Dim result = IsValidFileName(FullPath)
            ' Any result other than "clear" is an error message to show.
            If result = "clear" Then
                ' Attempt to save the file
                Try
                    ' The format follows the extension of FileName, not the dropdown. The change
                    ' handlers keep the two in step.
                    If FileName.EndsWith(".docx") Then
                        ' This is set only for DOCX, so only DOCX failures mention Word.
                        HelpMsg = vbCrLf & vbCrLf & "Please make sure that Microsoft Word is installed on your computer." & vbCrLf & vbCrLf
                        SetTimer("docx")
                        Select Case CbxContent.SelectedItem
                            Case "Assessment Report"
                                ExportToDocx.WriteReport(FullPath, PrgExport)
                            Case "Writing Tasks"
                                ExportToDocx.WriteWritingTask(FullPath, PrgExport)
                            Case "Learning Plan"
                                ExportToDocx.WriteLearningPlan(FullPath, PrgExport)
                        End Select
                        StopTimer()
                        MsgBox("File saved", MsgBoxStyle.Information)
                    ElseIf FileName.EndsWith(".pdf") Then
                        SetTimer("pdf")
                        Select Case CbxContent.SelectedItem
                            Case "Assessment Report"
                                ExportToPdf.WriteReport(FullPath, PrgExport)
                            Case "Writing Tasks"
                                ExportToPdf.WriteWritingTask(FullPath, PrgExport)
                            Case "Learning Plan"
                                ExportToPdf.WriteLearningPlan(FullPath, PrgExport)
                        End Select
                        StopTimer()
                        MsgBox("File saved", MsgBoxStyle.Information)
                    ElseIf FileName.EndsWith(".wav") Then
                        ' A ".wav" name can be typed for any content, so an empty recording is
                        ' checked again here.
                        If Recording.StoredRecording.Length = 0 Then
                            MsgBox("The speaking exercise was not recorded for this assessment.", MsgBoxStyle.Information)
                        Else
                            SetTimer("wav")
                            File.WriteAllBytes(FullPath, Recording.StoredRecording)
                            StopTimer()
                            MsgBox("File saved", MsgBoxStyle.Information)
                        End If
                    End If
                Catch ex As Exception
                    StopTimer()
                    ' This must follow StopTimer, which enables the open button.
                    BtnOpen.Enabled = False
                    With FrmDebugPrint
                        .TxtPrint.Text = $"An error occurred when attempting the export the file.{HelpMsg}" & vbCrLf & $"({ex.Message})"
                        .BtnPrint.Text = "Cancel generating report"
                        .ShowDialog()
                    End With
                End Try
            Else
                With FrmDebugPrint
                    .TxtPrint.Text = $"Unable to save to the following path:" & vbCrLf & $"'{FullPath}'" & vbCrLf & result
                    .BtnPrint.Text = "OK"
                    .ShowDialog()
                End With
            End If
        Catch ex As Exception
            With FrmDebugPrint
                .TxtPrint.Text = ex.Message
                .BtnPrint.Text = "OK"
                .ShowDialog()
            End With
        End Try
    End Sub

    '
    ' Click the export button
    '
    Private Sub BtnExport_Click(sender As Object, e As EventArgs) Handles BtnExport.Click
        ExportReport()
    End Sub

    '
    ' Validate a file name
    '
    Function IsValidFileName(fileName As String) As String
        Try
            ' Get the directory name from the file name
            Dim directoryName As String = Path.GetDirectoryName(fileName)

            ' Get the file name from the file name
            Dim fileNameOnly As String = Path.GetFileName(fileName)

            ' Check that the directory exists
            If Not Directory.Exists(directoryName) Then
                ' GetDirectoryName returns Nothing for a root path, which also fails this check.
                Return "The directory does not exist."
            End If

            ' Check if the file name contains any invalid characters
            For Each invalidChar As Char In Path.GetInvalidFileNameChars()
                ' Only the name part is checked. The directory part is covered by the existence
                ' check.
                If fileNameOnly.Contains(invalidChar) Then
                    Return $"The character '{invalidChar}' is invalid."
                End If
            Next

            ' If no invalid characters are found, return clear
            Return "clear"
        Catch ex As Exception
            ' If an exception is thrown, the file name or the directory does not exist or is invalid
            Return ex.Message
        End Try
    End Function

    '
    ' Set the timer
    '
    Private Sub SetTimer(mode As String)
        ' Turn the save button into the text button
        With BtnExport
            ' Exports run on the UI thread, so controls are repainted now or the change would not
            ' appear until the export ends.
            .Text = "Saving..."
            .Enabled = False
            .Refresh()
        End With

        ' Set the timer mode
        TimerMode = mode
        If TimerMode = "wav" Then
            ' For WAV the bar counts bytes, so a complete write fills it. Other modes leave
            ' Maximum as it is.
            PrgExport.Maximum = Recording.StoredRecording.Length
        End If

        ' Show progress bar
        With PrgExport
            .Value = 0
            .Visible = True
            .Refresh()
        End With

        ' Hide open button
        With BtnOpen
            ' The open button sits in the same place as the progress bar, so only one of them is
            ' shown at a time.
            .Visible = False
            .Refresh()
        End With

        ' Start the timer
        TimerProgress.Start()
    End Sub

    '
    ' Stop the timer
    '
    Private Sub StopTimer()
        ' Stop the timer
        TimerProgress.Stop()

        ' Turn the text button back into the save button and show the open button
        With BtnExport
            .Text = "Export"
            .Enabled = True
            .Refresh()
        End With

        With BtnOpen
            .Enabled = True
            .Visible = True
            .Refresh()
        End With

        ' Hide progress bar
        With PrgExport
            .Visible = False
            .Refresh()
        End With
    End Sub

    '
    ' Update the timer
    '
    Private Sub TimerProgress_Tick(sender As Object, e As EventArgs) Handles TimerProgress.Tick
        If TimerMode = "wav" Then
            Dim fileInfo As New FileInfo(BtnLoc.Text)

            ' For WAV, the bar shows the current size of the file on disk.
            PrgExport.Value = fileInfo.Length
        End If

        PrgExport.Refresh()
    End Sub

    '
    ' If the location has been changed, disable the open button
    '
    Private Sub ChangedLocation(sender As Object, e As EventArgs) Handles BtnLoc.TextChanged
        ' Any path change disables opening until the next completed export re-enables it.
        BtnOpen.Enabled = False
    End Sub

    '
    ' Open the saved file
    '
    Private Sub BtnOpen_Click(sender As Object, e As EventArgs) Handles BtnOpen.Click
        If File.Exists(BtnLoc.Text) Then
            ' With a file path, Process.Start opens the file in its associated application.
            Process.Start(BtnLoc.Text)
        End If
    End Sub
End Class
