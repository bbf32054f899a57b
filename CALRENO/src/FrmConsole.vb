' A debug console form that reads the activity history in LLN4U.History and the stored speaking
' recording, then shows or exports them. Each history entry is read by slot index: 0 activity, 1
' result, 2 level, 3 indicator, 4 screenshot and 5 to 9 text fields. Export writes everything into
' one chosen folder, while the History button prints every slot of each entry into TxtConsole. The
' Target button fills the console with random level labels.
Imports System.IO

Public Class FrmConsole
    ''' <summary>
    ''' One Random instance is kept for the form, so repeated RandomTarget calls draw from a single
    ''' sequence.
    ''' </summary>
    Dim rnd As New Random

    ''' <summary>
    ''' Writes the recording, a screenshot per attempt, the history text and the learning plan into
    ''' the chosen folder, then opens that folder and closes the form.
    ''' </summary>
    Private Sub BtnExport_Click(sender As Object, e As EventArgs)
        If DlgDebug.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim Path As String = DlgDebug.SelectedPath
            Dim HistoryText As String = "Activity History"
            Dim CountInt As Integer = 1

            'Export recording
            File.WriteAllBytes($"{Path}\Speaking.wav", Recording.StoredRecording)

            'Export text
            For Each ActivityAttempt In LLN4U.History
                Dim Result As Boolean = ActivityAttempt(1)
                Dim Level As Short = ActivityAttempt(2)
                Dim Indicator As Short = ActivityAttempt(3)
                Dim Screenshot As Image = ActivityAttempt(4)

                ' Example: an attempt with indicator 4 and level -1 gives "Skill: 2 Pre-1b.4".
                HistoryText = HistoryText & $"{vbNewLine}{vbNewLine}Activity {CountInt}:{vbNewLine}Skill: {SkillFromIndicator(Indicator)} {LevelToTxt(Level)}.{Indicator}{vbNewLine}Result: {BooleanToPass(Result)}"

                ' The null-conditional skips attempts with no screenshot, but CountInt still
                ' advances, so image numbers always match the activity numbers in the text.
                Screenshot?.Save(IO.Path.Combine(Path, $"Activity {CountInt}.bmp"))
                CountInt += 1
            Next

            File.WriteAllText($"{Path}\Activity history.txt", HistoryText)
            File.WriteAllText($"{Path}\Learning plan.txt", LLN4U.LearningPlan)

            MsgBox("Saved", MsgBoxStyle.Information)
            Process.Start(Path)
            Close()
        End If
    End Sub

    ''' <summary>
    ''' Only -2 and -1 have names; any other level comes back as its plain number, such as 3 giving
    ''' "3".
    ''' </summary>
    Shared Function LevelToTxt(Level As Short) As String
        Select Case Level
            Case -2
                Return "Pre-1a"
            Case -1
                Return "Pre-1b"
        End Select
        Return Level.ToString
    End Function

    ''' <summary>
    ''' Indicators map in pairs to skills (1 and 2 give 1, through 7 and 8 give 4), with 9 to 11
    ''' giving 5; values outside 0 to 11 give -1.
    ''' </summary>
    Shared Function SkillFromIndicator(Indicator As Short) As Short
        Select Case Indicator
            Case 0
                Return 0
            Case 1, 2
                Return 1
            Case 3, 4
                Return 2
            Case 5, 6
                Return 3
            Case 7, 8
                Return 4
            Case 9, 10, 11
                Return 5
        End Select
        Return -1
    End Function

    Function BooleanToPass(Result As Boolean) As String
        If Result Then
            Return "CORRECT"
        Else
            Return "INCORRECT"
        End If
    End Function

    Private Sub BtnClear_Click(sender As Object, e As EventArgs) Handles BtnClear.Click
        TxtConsole.Clear()
    End Sub

    Private Sub BtnHist_Click(sender As Object, e As EventArgs) Handles BtnHist.Click
        TxtConsole.Clear()

        For Each ActivityAttempt In LLN4U.History
            Dim Screenshot As Bitmap = ActivityAttempt(4)

            TxtConsole.AppendText(vbNewLine)
            TxtConsole.AppendText(vbNewLine)

            ' Slots are printed as they are stored, with no label conversion, unlike the export.
            TxtConsole.AppendText($"{vbNewLine}Activity: {ActivityAttempt(0)}")
            TxtConsole.AppendText($"{vbNewLine}Result: {ActivityAttempt(1)}")
            TxtConsole.AppendText($"{vbNewLine}level: {ActivityAttempt(2)}")
            TxtConsole.AppendText($"{vbNewLine}indicator: {ActivityAttempt(3)}")
            TxtConsole.AppendText($"{vbNewLine}screenshot: {CheckBitmap(Screenshot)}")
            TxtConsole.AppendText($"{vbNewLine}mode: {ActivityAttempt(5)}")
            TxtConsole.AppendText($"{vbNewLine}notes: {ActivityAttempt(6)}")
            TxtConsole.AppendText($"{vbNewLine}recommendations: {ActivityAttempt(7)}")
            TxtConsole.AppendText($"{vbNewLine}reason for wrong: {ActivityAttempt(8)}")
            TxtConsole.AppendText($"{vbNewLine}writing: {ActivityAttempt(9)}")
        Next
    End Sub

    ''' <summary>
    ''' Reading Size on a missing bitmap throws, and the catch turns that into "No image!".
    ''' </summary>
    Private Function CheckBitmap(img As Bitmap) As String
        Try
            Return img.Size.ToString
        Catch ex As Exception
            Return "No image!"
        End Try
    End Function

    Private Sub BtnTarget_Click(sender As Object, e As EventArgs) Handles BtnTarget.Click
        ' Each placeholder calls RandomTarget separately, so each of the eight lines gets its own
        ' draw.
        TxtConsole.Text =
            $"RANDOM TARGET:{vbNewLine}Learning plan: {RandomTarget()}{vbNewLine}Learning tasks: {RandomTarget()}{vbNewLine}Reading: {RandomTarget()}{vbNewLine}Writing: {RandomTarget()}{vbNewLine}Speaking: {RandomTarget()}{vbNewLine}Listening: {RandomTarget()}{vbNewLine}Numeracy: {RandomTarget()}{vbNewLine}Digital technology: {RandomTarget()}"
    End Sub

    Private Function RandomTarget() As String
        ' Next(0, 7) returns 0 to 6, so Case Else is never reached.
        Select Case rnd.Next(0, 7)
            Case 0
                Return "no result"
            Case 1
                Return "Pre-1a"
            Case 2
                Return "Pre-1b"
            Case 3
                Return "level 1"
            Case 4
                Return "level 2"
            Case 5
                Return "level 3"
            Case 6
                Return "level 4"
            Case Else
                Return "no result"
        End Select
    End Function
End Class
