''' <summary>
''' Records the speaking section (and the microphone test) from the microphone as 16-bit mono PCM
''' at 16 kHz. The microphone hands over samples only while recording, not while paused.
''' IsRecording stays True from StartRecording until StopRecording, paused or not.
''' </summary>
Module Recording
    Const Rate As Integer = 16000
    Public StoredRecording(-1) As Byte
    Public IsRecording As Boolean
    Dim WithEvents Mic As New Microphone(Rate)
    ReadOnly Captured As New IO.MemoryStream

    ''' <summary>
    ''' Asks for consent when Settings.ChkRecAsk is ticked, then records if Settings.ChkRecord is
    ''' ticked. Closing the consent dialog without answering returns False: no speaking section.
    ''' </summary>
    Public Function SetupRecording() As Boolean
        If Settings.ChkRecAsk.Checked AndAlso DlgRecStart.ShowDialog() = DialogResult.Cancel Then Return False
        If Settings.ChkRecord.Checked Then StartRecording() Else Discard()
        Return True
    End Function

    Public Sub StartRecording()
        Discard()
        IsRecording = True
        Mic.Start()
    End Sub

    Public Sub PauseRecording()
        Mic.Stop()
    End Sub

    Public Sub ResumeRecording()
        If IsRecording Then Mic.Start()
    End Sub

    Public Sub StopRecording()
        Mic.Stop()
        IsRecording = False
    End Sub

    ''' <summary>
    ''' Ends the speaking recording and keeps it in StoredRecording (empty when nothing was
    ''' recorded), writing it to path and telling the user when Settings.ChkRecTell is ticked.
    ''' </summary>
    Public Sub SaveRecording(path As String)
        StopRecording()
        StoredRecording = If(Captured.Length > 0, Wav(), New Byte() {})
        Discard()
        FrmMenu.InvalidateRecordingCache()
        If StoredRecording.Length = 0 Then Return
        IO.File.WriteAllBytes(path, StoredRecording)
        If Settings.ChkRecTell.Checked Then DlgRecFin.ShowDialog()
    End Sub

    ''' <summary>
    ''' Writes the microphone test to path and plays it back, returning once its length has passed;
    ''' the player is then stopped, as without a sound device Mono's player never finishes.
    ''' </summary>
    Public Sub SaveTestRecording(path As String)
        StopRecording()
        Dim test = Wav()
        IO.File.WriteAllBytes(path, test)
        Discard()
        My.Computer.Audio.Play(path, AudioPlayMode.Background)
        Threading.Thread.Sleep((test.Length - 44) * 1000 \ (Rate * 2))
        My.Computer.Audio.Stop()
    End Sub

    Public Sub ClearForAssessment()
        Discard()
        StoredRecording = New Byte() {}
        FrmMenu.InvalidateRecordingCache()
    End Sub

    Private Sub Discard()
        StopRecording()
        SyncLock Captured
            Captured.SetLength(0)
        End SyncLock
    End Sub

    Private Sub Mic_DataAvailable(pcm As Byte()) Handles Mic.DataAvailable
        SyncLock Captured
            Captured.Write(pcm, 0, pcm.Length)
        End SyncLock
    End Sub

    ''' <summary>The captured samples as a WAV file: a RIFF header, a PCM format chunk, the data.</summary>
    Private Function Wav() As Byte()
        Dim pcm As Byte()
        SyncLock Captured
            pcm = Captured.ToArray
        End SyncLock
        Using ms As New IO.MemoryStream, w As New IO.BinaryWriter(ms)
            w.Write("RIFF".ToCharArray) : w.Write(36 + pcm.Length) : w.Write("WAVEfmt ".ToCharArray) : w.Write(16)
            w.Write(1S) : w.Write(1S) : w.Write(Rate) : w.Write(Rate * 2) : w.Write(2S) : w.Write(16S)
            w.Write("data".ToCharArray) : w.Write(pcm.Length) : w.Write(pcm)
            w.Flush()
            Return ms.ToArray
        End Using
    End Function
End Module
