' Shows a modal bug dialog and offers the user a way out of a failure. FoundBug stores the report
' text in shared fields, adjusts the button and message, and then shows the form's default
' instance. The report button sends the full text as a GET query to the configured address, and
' counts it as sent only if the reply is "text written". The back button's text decides whether it
' restores the autosave, exits or just closes. A failed restore switches that text to "Exit
' application".
Imports System.Net
Imports System.IO

Public Class FrmDebug
    ''' <summary>
    ''' Full report: the message, a space, then the history summary. This is what BtnReport sends.
    ''' </summary>
    Public Shared reportTxt As String = ""
    ''' <summary>
    ''' Only the message, without the history. BtnShowme displays it.
    ''' </summary>
    Public Shared reportSml As String = ""
    Public Shared Sub FoundBug(msg As String, Optional BtnText As String = "Go back to my last autosave", Optional AlternateTxt As String = "")
        reportTxt = $"{msg} {SummariseHistory()}"
        reportSml = msg
        With FrmDebug
            .BtnBack.Text = BtnText
            ' No restore is offered with these button texts, so the sentence inviting one is
            ' removed.
            Select Case .BtnBack.Text
                Case "Exit application", "Continue"
                    .TxtBug.Text = .TxtBug.Text.Replace("Let's try and backtrack a bit. ", "")
            End Select
            ' Applied after the removal above, so a non-empty AlternateTxt replaces the whole
            ' message.
            If AlternateTxt <> "" Then
                .TxtBug.Text = AlternateTxt
            End If
            .ShowDialog()
            ' Disposed, so the next call gets a fresh form with the designer's text.
            .Dispose()
        End With
    End Sub

    Private Sub BtnReport_Click(sender As Object, e As EventArgs) Handles BtnReport.Click
        Try
            ' The f value is nine characters, because RandomStr loops from 0 to 8 inclusive. Any
            ' other reply, including SendCode's error text, counts as a failure.
            If SendCode($"f={RandomStr(8)}&txt={Uri.EscapeDataString(CleanMessage(reportTxt))}") = "text written" Then
                MsgBox("Message sent", MsgBoxStyle.Information)
            Else
                MsgBox("Could not send message", MsgBoxStyle.Critical)
            End If
        Catch ex As Exception
            MsgBox("Could not send message", MsgBoxStyle.Critical)
        End Try
    End Sub

    Function CleanMessage(txt As String) As String
        ' Line breaks become "!" and spaces become "_" before escaping, so "a b" + CrLf + "c"
        ' becomes "a_b!c".
        Return txt.Replace($"{vbCrLf}", "!").Replace(" ", "_")
    End Function
    Public Function RandomStr(max As Byte) As String
        Dim s = ""
        Dim Alps As String = "1234567890qwertyuiopasfghjjklzxcvbnm"
        ' Runs max + 1 times.
        For i As Integer = 0 To max
            s &= Alps(GetRandom(0, Alps.Length - 1))
        Next
        Return s
    End Function
    Public Function GetRandom(min As Integer, max As Integer) As Integer
        ' Static keeps one generator across calls, so calls in quick succession don't each get a
        ' fresh time-based seed.
        Static generator As System.Random = New System.Random
        ' Random.Next excludes its upper bound, so this makes max inclusive: GetRandom(0, 35)
        ' calls Next(0, 36) and gives 0 to 35.
        max += 1
        ' Reversed bounds are swapped so that Next still receives a valid range.
        If min > max Then
            Return generator.Next(max, min)
        Else
            Return generator.Next(min, max)
        End If
    End Function

    Function SendCode(code As String) As String
        Try
            Dim address = $"{My.Settings.BugReportAddress}?{code}"
            Dim content As String = ""
            Dim request As System.Net.WebRequest = WebRequest.Create(address)
            request.Proxy = Nothing 'for faster start on first request
            Dim response As WebResponse = request.GetResponse()
            Using responseStream As New StreamReader(response.GetResponseStream())
                content = responseStream.ReadToEnd()
                responseStream.Close()
            End Using
            Return content
        Catch ex As Exception
            ' Failures come back as text rather than exceptions, so callers just compare the
            ' string.
            Return $"Error sending the code ({ex.Message})"
        End Try
    End Function

    Public Shared Sub CouldNotRestore(msg)
        With FrmDebug
            .TxtBug.Text = msg
            ' The next click on the back button then exits instead of retrying.
            .BtnBack.Text = "Exit application"
        End With
    End Sub
    Public Shared Sub TryToRestoreProgress()
        ' Checking first lets a missing file get a different message from one that fails to load.
        If IO.File.Exists($"{FrmMenu.DataRoot}\autosave.lln") Then
            Try
                RestoreProgress()
            Catch ex As Exception
                CouldNotRestore("I'm sorry, but I'm unable to open the autosave file.")
            End Try
        Else
            CouldNotRestore("I'm sorry, but I'm unable to locate the autosave file.")
        End If
    End Sub
    Public Shared Sub RestoreProgress()
        Dim location = $"{FrmMenu.DataRoot}\autosave.lln"
        ' An exception here skips the steps below and reaches TryToRestoreProgress's catch.
        FrmMenu.LoadFile(location)
        FrmDebug.Close()
        FrmDebug.Refresh()
        Loading.TxtFound.Text = $"Last autosave was:{vbCrLf}{vbCrLf}Candidate: {CandidateName}{vbCrLf}Assessor: {GuideName}"
        ' Anything other than OK from Loading ends the application.
        If Loading.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
            Application.Exit()
        End If
    End Sub

    Private Sub BtnShowme_Click(sender As Object, e As EventArgs) Handles BtnShowme.Click
        TxtBug.Text = reportSml
    End Sub

    ''' <summary>
    ''' Other texts such as "Continue" just close the dialog. A restore closes it itself, and one
    ''' that fails leaves it open with the reason and "Exit application".
    ''' </summary>
    Private Sub BtnBack_Click(sender As Button, e As EventArgs) Handles BtnBack.Click
        Select Case sender.Text
            Case "Go back to my last autosave"
                TryToRestoreProgress()
            Case "Exit application"
                Application.Exit()
            Case Else
                Close()
        End Select
    End Sub
End Class
