Imports System.IO
Imports System.Text.RegularExpressions
''' <summary>
''' Holds one saved assessment session. Read fills it from a binary file, and Dispose releases the
''' history images it owns.
''' </summary>
Public Class AssessmentState
    Implements IDisposable

    Public Screen As String
    Public Candidate As String
    Public Guide As String
    Public AssessmentDate As String
    Public Industry As String
    Public Gender As String
    Public UserCode As String
    Public VersionCode As String
    Public Cargo As String
    Public CourseName As String
    Public BenchmarkString As String
    Public LearningPlan As String
    Public WritingTask As String
    Public DoingActivities As Boolean
    Public BackEnabled As Boolean
    Public FinishedSection1 As Boolean
    Public FinishedSection2 As Boolean
    ''' <summary>
    ''' In VB the number is the upper bound, so Benchmarks has 6 elements, Notes has 4 and Settings
    ''' has 21. Read fills every index in order.
    ''' </summary>
    Public Benchmarks(5) As Short
    Public Notes(3) As String
    Public Settings(20) As Boolean
    Public HighestSpeaking As Short
    Public HighestLearning As Byte
    Public ActivityMode As Byte
    ''' <summary>
    ''' This starts as an empty array, so it stays empty when the file's recording flag is False.
    ''' </summary>
    Public Recording(-1) As Byte
    ''' <summary>
    ''' Each entry is a 10-slot Object array. Slot 4 holds a Bitmap owned by this instance and
    ''' released in Dispose. The other slots hold the Int16, Boolean, Byte and String values read in
    ''' Read.
    ''' </summary>
    Public History As New List(Of Object())

    ''' <summary>
    ''' Fields must be read in exactly the order they were written, because one misplaced read
    ''' shifts every later field. On any failure, images already loaded are disposed before the
    ''' exception propagates.
    ''' </summary>
    Public Shared Function Read(ByVal filename As String) As AssessmentState
        Dim state As New AssessmentState
        Try
            Using stream = File.OpenRead(filename)
                Using reader As New BinaryReader(stream)
                    ' The header string must match exactly, so any other format version is
                    ' rejected before any field is read.
                    If Not reader.ReadString = "CALRENO v1.15" Then Throw New InvalidDataException("Unsupported assessment file.")
                    state.Screen = NormalizeScreen(reader.ReadString)
                    state.Candidate = reader.ReadString
                    state.Guide = reader.ReadString
                    state.AssessmentDate = reader.ReadString
                    state.Industry = reader.ReadString
                    state.Gender = reader.ReadString
                    state.UserCode = Decode(reader.ReadString)
                    state.VersionCode = Decode(reader.ReadString)
                    state.DoingActivities = reader.ReadBoolean
                    state.BackEnabled = reader.ReadBoolean
                    state.Cargo = reader.ReadString
                    state.CourseName = reader.ReadString
                    For I = 0 To 5
                        ' CShort rounds to the nearest value, with halves going to even: 2.5 gives
                        ' 2 and 3.6 gives 4. Values outside the Short range throw
                        ' OverflowException.
                        state.Benchmarks(I) = CShort(reader.ReadSingle)
                    Next
                    state.BenchmarkString = reader.ReadString
                    For I = 0 To 3
                        state.Notes(I) = reader.ReadString
                    Next
                    For I = 0 To 20
                        state.Settings(I) = reader.ReadBoolean
                    Next
                    state.LearningPlan = reader.ReadString
                    state.WritingTask = reader.ReadString
                    state.FinishedSection1 = reader.ReadBoolean
                    state.FinishedSection2 = reader.ReadBoolean
                    ' The byte is stored one higher than the value so that -1 fits: a stored 0
                    ' gives -1, and a stored 3 gives 2.
                    state.HighestSpeaking = CShort(reader.ReadByte - 1)
                    state.HighestLearning = reader.ReadByte
                    state.ActivityMode = reader.ReadByte
                    ' A Boolean flag comes before the optional length-prefixed recording bytes.
                    If reader.ReadBoolean Then state.Recording = ReadBytes(reader)
                    ' Each history record is preceded by True, and a False ends the list.
                    While reader.ReadBoolean
                        Dim item(9) As Object
                        item(0) = reader.ReadInt16()
                        item(1) = reader.ReadBoolean()
                        item(2) = reader.ReadInt16()
                        item(3) = reader.ReadInt16()
                        ' Slot 4 is skipped here because the image bytes come after the four
                        ' strings in the file.
                        item(5) = reader.ReadByte()
                        item(6) = reader.ReadString()
                        item(7) = reader.ReadString()
                        item(8) = reader.ReadString()
                        item(9) = reader.ReadString()
                        ' The picture is copied into a new Bitmap so the result no longer depends
                        ' on the stream, which Image.FromStream needs to stay open. This lets both
                        ' the stream and the source image be disposed here.
                        Using imageStream = New MemoryStream(ReadBytes(reader))
                            Using picture = Image.FromStream(imageStream)
                                item(4) = New Bitmap(picture)
                            End Using
                        End Using
                        state.History.Add(item)
                    End While
                End Using
            End Using
            Return state
        Catch
            state.Dispose()
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Turns a stored screen reference, which may be an absolute URI, into a relative path under
    ''' main or section1 to section3. Any query suffix is kept, and anything else throws.
    ''' </summary>
    Public Shared Function NormalizeScreen(ByVal screen As String) As String
        Dim location As Uri = Nothing, suffixIndex = screen.IndexOf("?"c)
        Dim screenPath = If(suffixIndex >= 0, screen.Substring(0, suffixIndex), screen),
            suffix = If(suffixIndex >= 0, screen.Substring(suffixIndex), "")

        If Uri.TryCreate(screenPath, UriKind.Absolute, location) Then
            ' Non-file URIs are accepted only for the single application host.
            If Not location.IsFile AndAlso location.Host <> "app.calreno.local" Then
                Throw New InvalidDataException("Invalid saved assessment location.")
            End If
            screenPath = location.AbsolutePath
            Dim contentLocation = screenPath.IndexOf(
                "/content/", StringComparison.OrdinalIgnoreCase)
            If contentLocation >= 0 Then
                screenPath = screenPath.Substring(contentLocation + "/content/".Length)
            Else
                ' RightToLeft takes the last matching folder, so "/a/main/x/section1/b.html"
                ' yields "section1/b.html".
                Dim localLocation = Regex.Match(
                    screenPath, "/(?:main|section[123])/",
                    RegexOptions.RightToLeft)
                If Not localLocation.Success Then
                    Throw New InvalidDataException("Invalid saved assessment location.")
                End If
                ' The +1 drops the leading slash.
                screenPath = screenPath.Substring(localLocation.Index + 1)
            End If
            screen = screenPath & suffix
        End If

        ' This check also applies to relative input that skipped the URI branch. It rejects names
        ' such as "section4/a.html" or "main/a.htm".
        If Not Regex.IsMatch(screen.Split("?"c)(0), "^(?:main|section[123])/[a-zA-Z0-9_/-]+\.html$") Then
            Throw New InvalidDataException("Invalid saved assessment location.")
        End If
        Return screen
    End Function

    Private Shared Function Decode(ByVal text As String) As String
        Dim value = CopyProtection.DecryptText(text, "HDrhdLpuSU")
        ' A Nothing result from decryption is treated as a corrupt identifier.
        If value Is Nothing Then Throw New InvalidDataException("Invalid assessment identifier.")
        Return value
    End Function

    Private Shared Function ReadBytes(ByVal reader As BinaryReader) As Byte()
        Dim length = reader.ReadInt32()
        ' The length is checked against the bytes left in the stream, so a corrupt prefix cannot
        ' cause a huge allocation or a silently short read.
        If length < 0 OrElse length > reader.BaseStream.Length - reader.BaseStream.Position Then
            Throw New InvalidDataException("Incomplete assessment data.")
        End If
        Return reader.ReadBytes(length)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Every entry created by Read has an image in slot 4.
        For Each item In History
            DirectCast(item(4), Image).Dispose()
        Next
        History.Clear()
    End Sub
End Class
