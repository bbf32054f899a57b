' Recording: the speaking section recorded with consent, the idle pause, the microphone test, and
' the recording kept in the .lln, exported and dumped for section 3. Each test has its own DataRoot.
Public Class RecordingTests
    Implements IDisposable

    ReadOnly Forms As Global.CALRENO.My.MyProject.MyForms = Global.CALRENO.My.MyProject.Forms
    ''' <summary>
    ''' Home is the My.Forms FrmMenu instance that receives the posted messages.
    ''' </summary>
    ReadOnly Home As FrmMenu = Forms.FrmMenu

    Public Sub New()
        ' A fresh temp folder for each test keeps rec.wav, test.wav and saved.lln from carrying
        ' over between tests.
        FrmMenu.DataRoot = IO.Path.Combine(IO.Path.GetTempPath(), "CALRENO.Tests." & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(FrmMenu.DataRoot)
        ' Stored audio is cleared and all three recording options are turned on, so 01 shows the
        ' consent dialog DlgRecStart.
        Recording.ClearForAssessment()
        Forms.Settings.ChkRecord.Checked = True
        Forms.Settings.ChkRecAsk.Checked = True
        Forms.Settings.ChkRecTell.Checked = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Recording is stopped before the folder is deleted, so nothing is still writing into it.
        Recording.StopRecording()
        IO.Directory.Delete(FrmMenu.DataRoot, True)
    End Sub

    ''' <summary>The length in seconds that sox reads from the WAV file.</summary>
    Private Function Seconds(path As String) As Double
        ' soxi -D prints the duration in seconds; the invariant culture parses its decimal point
        ' on any locale.
        Dim info As New ProcessStartInfo("soxi", $"-D ""{path}""") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using soxi = Process.Start(info)
            Dim output = soxi.StandardOutput.ReadToEnd()
            soxi.WaitForExit()
            ' A nonzero exit fails the test before the parse.
            Assert.Equal(0, soxi.ExitCode)
            Return Double.Parse(output, Globalization.CultureInfo.InvariantCulture)
        End Using
    End Function

    ''' <summary>Starts the speaking section ("01"), answering the consent dialog with the button named
    ''' consent, and lets it record for a second.</summary>
    Private Sub RecordSpeaking(Optional consent As String = "BtnYes")
        Dim seen = Answer(Sub() Home.MainScreen.PostWebMessage("01"),
                          Function(f)
                              If TypeOf f IsNot DlgRecStart Then Return False
                              ' The consent button is looked up by name, BtnYes or BtnNo,
                              ' searching nested controls too.
                              CType(f.Controls.Find(consent, True)(0), Button).PerformClick()
                              Return True
                          End Function)
        Assert.Equal({"DlgRecStart"}, seen)
        ' A second of recording gives the file a measurable length.
        Threading.Thread.Sleep(1000)
    End Sub

    <Fact>
    Public Sub IdlePausesTheSpeakingRecordingUntilResumed()
        Dim clock = Stopwatch.StartNew()
        RecordSpeaking()
        Assert.True(Recording.IsRecording)
        Dim seen = Answer(Sub()
                              ' Eleven idle checks on the speaking timer are expected to bring up
                              ' the pause dialog.
                              For i = 1 To 11
                                  Idle.CheckForTicks(5, 5, Home.TimerSpk)
                              Next
                          End Sub,
                          Function(f)
                              If TypeOf f IsNot DlgRecPause Then Return False
                              ' A second passes while paused, and the length check below shows it
                              ' is left out of the recording.
                              Threading.Thread.Sleep(1000)
                              CType(f, DlgRecPause).BtnResume.PerformClick()
                              Return True
                          End Function)
        Assert.Equal({"DlgRecPause"}, seen)
        Threading.Thread.Sleep(500)
        ' 029 ends speaking, and DlgRecFin confirms it.
        Assert.Equal({"DlgRecFin"}, Answer(Sub() Home.MainScreen.PostWebMessage("029")))
        Dim saved = IO.Path.Combine(FrmMenu.DataRoot, "rec.wav")
        Assert.Equal(Recording.StoredRecording, IO.File.ReadAllBytes(saved))
        ' At least 1.5 s are expected, the second before the pause plus 0.5 s after resuming, yet
        ' at least 1 s less than the elapsed time, for the paused second.
        Assert.InRange(Seconds(saved), 1.5, clock.Elapsed.TotalSeconds - 1)
    End Sub

    <Fact>
    Public Sub DecliningConsentLeavesNoRecording()
        RecordSpeaking("BtnNo")
        Assert.False(Recording.IsRecording)
        ' With consent declined, 029 opens no DlgRecFin, nothing is stored and no rec.wav is
        ' written.
        Assert.Empty(Answer(Sub() Home.MainScreen.PostWebMessage("029")))
        Assert.Empty(Recording.StoredRecording)
        Assert.False(IO.File.Exists(IO.Path.Combine(FrmMenu.DataRoot, "rec.wav")))
    End Sub

    <Fact>
    Public Sub MicrophoneTestWritesTestWav()
        Answer(Sub() Forms.DlgRecTest.ShowDialog(),
               Function(f)
                   Dim test = TryCast(f, DlgRecTest)
                   If test Is Nothing Then Return False
                   test.BtnRec.PerformClick()
                   ' Two BtnRec clicks 0.5 s apart record a short take, and the 0.45 to 1.5 s
                   ' range allows timing slack.
                   Threading.Thread.Sleep(500)
                   test.BtnRec.PerformClick()
                   test.Close()
                   Return True
               End Function)
        Assert.InRange(Seconds(IO.Path.Combine(FrmMenu.DataRoot, "test.wav")), 0.45, 1.5)
        ' The microphone test writes test.wav only and leaves StoredRecording empty.
        Assert.Empty(Recording.StoredRecording)
    End Sub

    <Fact>
    Public Sub RecordingIsSavedInTheAssessmentAndLoadedBack()
        RecordSpeaking()
        Answer(Sub() Home.MainScreen.PostWebMessage("029"))
        Dim recorded = Recording.StoredRecording
        Dim lln = IO.Path.Combine(FrmMenu.DataRoot, "saved.lln")
        Assert.True(Home.SaveAssessment(lln))
        ' Audio is cleared after saving, so the equality after restoring shows it came back from
        ' the .lln.
        Recording.ClearForAssessment()
        Using state = AssessmentState.Read(lln)
            Home.RestoreAssessment(state)
        End Using
        Assert.Equal(recorded, Recording.StoredRecording)
    End Sub

    <Fact>
    Public Sub RecordingIsExportedAsWav()
        RecordSpeaking()
        Answer(Sub() Home.MainScreen.PostWebMessage("029"))
        ' The unique temp folder name becomes the candidate name, so the exported file can't
        ' collide with an existing one in Personal.
        LLN4U.CandidateName = IO.Path.GetFileName(FrmMenu.DataRoot)
        Dim exported = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), LLN4U.CandidateName & ".wav")
        Try
            Dim seen = Answer(Sub() Call New DlgExport().ShowDialog(),
                              Function(f)
                                  Dim export = TryCast(f, DlgExport)
                                  If export Is Nothing Then Return False
                                  ' Speaking Exercises exports the recording as the candidate's
                                  ' name plus .wav in the Personal folder.
                                  export.CbxContent.SelectedItem = "Speaking Exercises"
                                  export.BtnExport.PerformClick()
                                  export.Close()
                                  Return True
                              End Function)
            ' A message box follows the export.
            Assert.Equal({"DlgExport", "MessageBoxForm"}, seen)
            Assert.Equal(Recording.StoredRecording, IO.File.ReadAllBytes(exported))
            ' About one second was recorded, and 0.9 to 5 s allows slack.
            Assert.InRange(Seconds(exported), 0.9, 5)
        Finally
            ' The export is deleted even if an assertion fails.
            IO.File.Delete(exported)
        End Try
    End Sub

    <Fact>
    Public Sub RecordingIsDumpedForSection3()
        RecordSpeaking()
        Answer(Sub() Home.MainScreen.PostWebMessage("029"))
        ' Opening a section 3 OCM page while a recording is stored adds recording=1 to the address
        ' and writes the audio to section3/audio/audio.wav in the data root.
        Home.ChangeActivity("section3/section3.html?js=OCM01", True)
        Assert.Contains("recording=1", Home.MainScreen.Source.ToString())
        Assert.Equal(Recording.StoredRecording, IO.File.ReadAllBytes(IO.Path.Combine(FrmMenu.DataRoot, "section3", "audio", "audio.wav")))
    End Sub
End Class
