' A stand-in for a microphone, a capture device this machine lacks. Between Start and Stop it hands
' Recording its samples (16-bit mono PCM at the rate asked) as time passes, every 100 ms and once more
' on Stop: a 440 Hz tone, or, looped, the 16-bit PCM WAV file named by the environment variable
' CALRENO_MIC_WAV.
Public Class Microphone
    Public Event DataAvailable(pcm As Byte())
    ReadOnly Rate As Integer
    ReadOnly Clock As New Stopwatch
    Dim Ticker As Threading.Timer
    Dim Sent, Position As Long
    Dim Source As Short()

    Public Sub New(rate As Integer)
        Me.Rate = rate
    End Sub

    Public Sub Start()
        SyncLock Clock
            If Ticker IsNot Nothing Then Return
            Dim file = Environment.GetEnvironmentVariable("CALRENO_MIC_WAV")
            If Source Is Nothing AndAlso file <> "" Then Source = LoadWav(file)
            Sent = 0
            Clock.Restart()
            Ticker = New Threading.Timer(Sub(state) Deliver(), Nothing, 100, 100)
        End SyncLock
    End Sub

    Public Sub [Stop]()
        SyncLock Clock
            If Ticker Is Nothing Then Return
            Ticker.Dispose()
            Ticker = Nothing
            Deliver()
            Clock.Stop()
        End SyncLock
    End Sub

    ''' <summary>Hands over the samples due since Start that were not handed over yet.</summary>
    Private Sub Deliver()
        SyncLock Clock
            Dim n = CInt(Math.Floor(Clock.Elapsed.TotalSeconds * Rate) - Sent)
            If Not Clock.IsRunning OrElse n <= 0 Then Return
            Dim samples(n - 1) As Short
            For i = 0 To n - 1
                samples(i) = If(Source Is Nothing, CShort(8000 * Math.Sin(2 * Math.PI * 440 * Position / Rate)), Source(CInt(Position Mod Source.Length)))
                Position += 1
            Next
            Sent += n
            Dim pcm(n * 2 - 1) As Byte
            Buffer.BlockCopy(samples, 0, pcm, 0, pcm.Length)
            RaiseEvent DataAvailable(pcm)
        End SyncLock
    End Sub

    ''' <summary>Reads the first channel of a 16-bit PCM WAV file, resampled to Rate.</summary>
    Private Function LoadWav(path As String) As Short()
        Dim b = IO.File.ReadAllBytes(path)
        Dim i = 12, channels = 1, fileRate = Rate
        While i + 8 <= b.Length
            Dim id = Text.Encoding.ASCII.GetString(b, i, 4), size = Math.Min(BitConverter.ToInt32(b, i + 4), b.Length - i - 8)
            If id = "fmt " Then
                If BitConverter.ToInt16(b, i + 22) <> 16 Then Exit While
                channels = BitConverter.ToInt16(b, i + 10)
                fileRate = BitConverter.ToInt32(b, i + 12)
            ElseIf id = "data" Then
                Dim samples(CInt(CLng(size \ (2 * channels)) * Rate \ fileRate) - 1) As Short
                For k = 0 To samples.Length - 1
                    samples(k) = BitConverter.ToInt16(b, i + 8 + CInt(k * CLng(fileRate) \ Rate) * 2 * channels)
                Next
                If samples.Length > 0 Then Return samples
            End If
            i += 8 + size + (size And 1)
        End While
        Throw New IO.InvalidDataException($"{path} holds no 16-bit PCM sound")
    End Function
End Class
