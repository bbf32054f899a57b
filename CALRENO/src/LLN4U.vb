' Holds the whole assessment state in shared fields and turns each finished page into the link for
' the next one. Pages report results as pipe-delimited strings that SetCurrentAnswer or
' SetCurrentAnswer2 parse into CurrentAnswer. NextActivity (section 2) and NextGuide (section 3)
' then add that array to History through LogResult and choose the next code, which MakeLvl2Code
' and FindNextAvailableFile check against the script files under the content folder. Levels appear
' in three forms, converted by AdjustLevel, FixLevel, ConvertLevel and ConvertLevelInt: internal
' numbers (-2, -1, 1 to 4, with -3 meaning none), the digits "6" and "7" for the two pre-levels,
' and the letters "a" and "b" in file names. Which skills and levels are used depends on
' checkboxes on the Settings form, and PrepareResults later reads History to fill ResultScores,
' ResultNotes and Recommendations for the report.
Imports System.Drawing
Imports System.IO
Class LLN4U
    ''' <summary>
    ''' Folder of the running assembly; every content path below, for code scripts and scenarios
    ''' alike, is built from it.
    ''' </summary>
    Public Shared ReadOnly Root = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)
    ''' <summary>
    ''' Each entry is a ten-element answer array in the CurrentAnswer layout, added in order by
    ''' LogResult; PreviousActivity and PreviousGuide trim it from the end, and every result
    ''' calculation scans it from the start.
    ''' </summary>
    Public Shared History As New List(Of Object())
    ''' <summary>
    ''' Layout: 0 activity number, 1 passed flag, 2 level in internal form, 3 indicator, 4 image, 5
    ''' mode (2 when logged by NextActivity or LogMultiple, 3 when logged by NextGuide), 6 answer
    ''' text, 7 field name (used as recommendation text), 8 field data, 9 writing text.
    ''' </summary>
    Public Shared CurrentAnswer() As Object = {Nothing, Nothing, Nothing, Nothing, My.Resources.blank, Nothing, Nothing, Nothing, Nothing, Nothing}
    ''' <summary>
    ''' Answer strings waiting for LogMultiple; it starts empty and is emptied again after each use
    ''' and by SetCurrentAnswer.
    ''' </summary>
    Public Shared SplitAnswers(-1) As String
    Public Shared CandidateName As String = ""
    Public Shared GuideName As String = ""
    Public Shared Gender As String = ""
    Public Shared DateStr As String = ""
    Public Shared Industry As String = ""
    ''' <summary>
    ''' Passed unchanged as the explain parameter of each section 2 link that MakeLvl2Code builds.
    ''' </summary>
    Public Shared Explanation As String = "all"
    ''' <summary>
    ''' Searched for the markers [l1!], [l2!] and [l3!] by NextGuide and MakeLearningNotes; an empty
    ''' plan means no learning plan was done.
    ''' </summary>
    Public Shared LearningPlan As String = ""
    ''' <summary>
    ''' Collects writing text from answers through AppendWritingData; SetHighestWriting only reads
    ''' the guided writing entries while this holds text.
    ''' </summary>
    Public Shared WritingTask As String = ""
    ''' <summary>
    ''' Starts with 12 slots; PrepareResults replaces it with the 14-slot array from
    ''' CalculateResults, indexed by indicator number.
    ''' </summary>
    Public Shared ResultScores(11) As Short
    ''' <summary>
    ''' One note per indicator slot, 0 to 13, matching the slots of the scores.
    ''' </summary>
    Public Shared ResultNotes() As String = {"", "", "", "", "", "", "", "", "", "", "", "", "", ""}
    Public Shared Recommendations() As String = {"", "", "", "", "", "", "", "", "", "", "", "", "", ""}
    Public Shared AssessorNotes() As String = {"", "", "", ""}
    ''' <summary>
    ''' -1 means no speaking result from section 1; SetHighestSpeaking and HasSpeakingEvidence test
    ''' for it, and FindStartingLevel averages it with HighestLearning.
    ''' </summary>
    Public Shared HighestSpeaking As Short = -1
    Public Shared HighestLearning As Byte = 0
    Public Shared FinishedSection1 As Boolean = False
    Public Shared FinishedSection2 As Boolean = False

    ''' <summary>
    ''' Records the finished answer as a mode 2 entry and returns the next section 2 link.
    ''' FindDirection decides whether the candidate is climbing or descending: while climbing, a
    ''' pass moves to the next activity or level and a fail jumps to the next skill one level lower;
    ''' while descending, a pass finishes the skill at that level and a fail tries the next enabled
    ''' level below. Any exception shows the error form and gives an empty string.
    ''' </summary>
    Public Shared Function NextActivity(img As Image) As String
        Try

            Dim ActivityNum0 As Short
            Dim Passed As Boolean
            Dim Level As Short
            Dim Skill As Short
            Dim Skilltxt As String
            Dim Direction As Short
            ' Logging comes before reading CurrentAnswer back and before FindDirection, which
            ' scans History and so already sees this answer.
            LogResult(img, 2)
            ActivityNum0 = CurrentAnswer(0)
            Passed = CurrentAnswer(1)
            Level = CurrentAnswer(2)
            Skill = SkillFromIndicator(CurrentAnswer(3))
            Direction = FindDirection(Skill, Passed)
            Skilltxt = SkillToText(Skill)
            ' The writing text in element 9 is kept before the array is replaced below.
            AppendWritingData(CurrentAnswer(9))
            ' ReDim without Preserve allocates a new array, so the array just added to History
            ' keeps its values while the next answer is parsed into a different one.
            ReDim CurrentAnswer(9)
            LogDebug($"NEXT ACTIVITY
            Activity:{ActivityNum0}
            Passed:{Passed}
            Level:{Level}
            Skill:{Skill}
            Dir:{Direction}")
            If Direction = 1 Then
                If Passed = True Then

                    ' True when no code file exists for the following activity number at this
                    ' skill and level.
                    If IsLastActivity(Skill, Level, ActivityNum0) Then
                        ' Example: level 2 passed with level 4 the highest enabled; UpLevel gives
                        ' the next enabled level above, here "3", and the activity restarts at 1.
                        If Level < MaximumLevel(Skill) Then
                            LogDebug("route:1")
                            Return $"section2.html?js={MakeLvl2Code(Skilltxt, UpLevel(Level, True), 1, Direction, False)}"
                        Else
                            LogDebug("route:2")
                            ' Already at the top level, so the next enabled skill starts at the
                            ' same level; NextSkill gives "Finished" and sets FinishedSection2
                            ' when no skill is left, which MakeLvl2Code turns into "finished".
                            Return $"section2.html?js={MakeLvl2Code(NextSkill(Skill), FixLevel(Level), 1, Direction, True)}"

                        End If

                    Else
                        LogDebug("route:3")
                        ' Same skill and level, next activity number; activity 2 becomes 3, which
                        ' MakeLvl2Code pads to "03".
                        Return $"section2.html?js={MakeLvl2Code(Skilltxt, FixLevel(Level), ActivityNum0 + 1, Direction, False)}"
                    End If
                Else
                    LogDebug("route:4")
                    ' A fail while climbing ends the skill and the next skill starts one below the
                    ' failed level: level 3 failed gives "2", and level 1 failed gives 0, which
                    ' FixLevel turns into "7".
                    Return $"section2.html?js={MakeLvl2Code(NextSkill(Skill), FixLevel(Level - 1), 1, Direction, True)}"
                End If
            Else
                If Passed = True Then

                    If IsLastActivity(Skill, Level, ActivityNum0) Then
                        LogDebug("route:5")
                        ' While descending, finishing the last activity of a level ends the skill,
                        ' and the next skill starts at the level just passed.
                        Return $"section2.html?js={MakeLvl2Code(NextSkill(Skill), FixLevel(Level), 1, Direction, True)}"
                    Else
                        LogDebug("route:6")
                        Return $"section2.html?js={MakeLvl2Code(Skilltxt, FixLevel(Level), ActivityNum0 + 1, Direction, True)}"
                    End If
                Else
                    ' DownLevel gives the next enabled level below, with pre-levels as "6" or "7",
                    ' or -3 when nothing lower is enabled; the string is compared numerically
                    ' below.
                    Dim down As String = DownLevel(Level, True)
                    If down >= MinimumLevel() Then

                        ' -3 means no enabled level is left below, so the next skill starts at the
                        ' lowest enabled level.
                        If down = -3 Then
                            LogDebug("route:8")
                            Return $"section2.html?js={MakeLvl2Code(NextSkill(Skill), FixLevel(MinimumLevel()), 1, Direction, True)}"
                        Else
                            LogDebug("route:9")
                            ' Same skill one enabled level lower, starting again from activity 1.
                            Return $"section2.html?js={MakeLvl2Code(Skilltxt, FixLevel(down), 1, Direction, True)}"

                        End If
                    Else
                        If down = -3 Then
                            LogDebug("route:10")
                            Return $"section2.html?js={MakeLvl2Code(NextSkill(Skill), FixLevel(MinimumLevel()), 1, Direction, True)}"
                        End If
                        LogDebug("route:11")
                        Return $"section2.html?js={MakeLvl2Code(NextSkill(Skill), FixLevel(down), 1, Direction, True)}"
                    End If

                End If
            End If
        Catch ex As Exception
            FrmDebug.FoundBug($"Error#1. Couldn't set up next activity: {vbNewLine}{ex.Message}", "Go back to my last autosave", "")
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Adds non-empty writing text to WritingTask with no separator, so "Dear Sir" and ", thanks"
    ''' give "Dear Sir, thanks". A Nothing input compares equal to "" under VB string comparison, so
    ''' answers without writing leave WritingTask as it was.
    ''' </summary>
    Public Shared Sub AppendWritingData(input As Object)
        Dim x As String = WritingTask
        If Not (input = "") Then
            x += $"{input}"

        End If
        If Not x = WritingTask Then
            WritingTask = x
        End If
    End Sub
    ''' <summary>
    ''' Direct link to writing activity 1 at the given level, flagged as a skill change so
    ''' FindNextAvailableFile searches other levels and skills if that file is missing. Unlike the
    ''' links from NextActivity, the path carries the section2 folder prefix.
    ''' </summary>
    Public Shared Function NavigateWriting(lvl As String)
        Return $"section2/section2.html?js={MakeLvl2Code("Writing", lvl, 1, 1, True)}"
    End Function
    ''' <summary>
    ''' Returns the shared state to its starting values for a new candidate, clears the stored
    ''' recordings and reloads the credit count from CreditRegistry.
    ''' </summary>
    Public Shared Sub ResetVariables()
        Recording.ClearForAssessment()

        History.Clear()
        ' Slot 4 holds the blank resource image rather than Nothing, as in the field initialiser.
        CurrentAnswer = {Nothing, Nothing, Nothing, Nothing, My.Resources.blank, Nothing, Nothing, Nothing, Nothing, Nothing}
        AssessorNotes = {"", "", "", ""}
        ReDim SplitAnswers(-1)
        CandidateName = ""
        Gender = ""
        GuideName = ""
        DateStr = ""
        Industry = ""
        LearningPlan = ""
        WritingTask = ""
        ReDim ResultScores(11)
        ResultNotes = {"", "", "", "", "", "", "", "", "", "", "", ""}
        Recommendations = {"", "", "", "", "", "", "", "", "", "", "", ""}
        HighestSpeaking = -1
        HighestLearning = 0
        FinishedSection1 = False
        FinishedSection2 = False
        FrmMenu.Credits = CreditRegistry.FindCurrentCredits()
    End Sub

    ''' <summary>
    ''' Parses a page result of the form "codes|answer|field name|field data", with an optional
    ''' fifth writing part. The codes string is read by position: characters 1 and 2 the activity
    ''' number, 3 the pass flag ("1" passes), 4 the level digit, 5 and 6 the indicator; character 0
    ''' is not read. Example: "x031605" gives activity 3, passed, level 6 turned into -2, indicator
    ''' 5. Parse errors are only logged and leave CurrentAnswer as it was.
    ''' </summary>
    Public Shared Sub SetCurrentAnswer(input As String, mode As Byte)
        Try
            ' Clearing here means a batch left from an earlier page is not replayed later by
            ' LogMultiple.
            ReDim SplitAnswers(-1)
            Dim split = input.Split("|")
            Dim Codes As String = split(0)
            Dim ActivityNum0 As Short = Short.Parse($"{Codes(1)}{Codes(2)}")
            Dim Passed As Boolean = (Codes(3) = "1")
            Dim Level As Short = AdjustLevel(Short.Parse(Codes(4)))
            Dim Indicator As Short = Short.Parse($"{Codes(5)}{Codes(6)}")
            Dim Answer As String = split(1) 'user answer need to know what kind of answer (multiple choice, textbox ,etc)
            Dim FieldName As String = split(2)
            Dim FieldData As String = split(3)
            Dim writing As String = ""
            If split.Length > 4 Then
                writing = split(4)
            End If
            ' Slot 4, the image, stays Nothing until LogResult fills it.
            CurrentAnswer = {ActivityNum0, Passed, Level, Indicator, Nothing, mode, Answer, FieldName, FieldData, writing}
        Catch ex As Exception
            LogDebug($"Error#2: {ex.Message}")
        End Try
    End Sub
    ''' <summary>
    ''' Maps the digit codes 6 and 7 used in activity codes to the internal pre-levels -2 and -1;
    ''' every other value passes through. FixLevel converts the other way.
    ''' </summary>
    Public Shared Function AdjustLevel(Level As Short) As Short
        Select Case Level
            Case 6
                Return -2
            Case 7
                Return -1
            Case Else
                Return Level
        End Select
    End Function
    ''' <summary>
    ''' Reads fields by position from a pipe-delimited string, skipping positions 0 and 4; fewer
    ''' than seven parts throws to the caller. The stored industry then selects the default
    ''' benchmark.
    ''' </summary>
    Public Shared Sub StoreUserData(input As String)
        Dim split = input.Split("|")
        CandidateName = split(1)
        GuideName = split(2)
        DateStr = split(3)
        Industry = split(5)
        Gender = split(6)
        FrmBenchmarks.GetDefaultBenchmark(Industry)
    End Sub
    ''' <summary>
    ''' Steps back in section 2: the most recent entry with a non-blank image is removed with every
    ''' entry after it, and its activity is rebuilt as a link. "[mnu]" comes back when History is
    ''' empty or every entry is blank.
    ''' </summary>
    Public Shared Function PreviousActivity() As String
        If History.Count = 0 Then
            Return "[mnu]"
        Else
            Dim index = LatestNonBlank(History.Count - 1)
            If index = -1 Then
                Return "[mnu]"
            Else
                Dim Activity As Object() = History(index)
                ' Level turned back into its digit form for the activity code, so -1 becomes "7".
                Dim Level As String = FixLevel(Activity(2))
                Dim Skill As Short = SkillFromIndicator(Activity(3))
                Dim ActivityNum0 As Object = Activity(0)
                RemoveInHistory(index)
                ' Direction 0 with no skill change means that, if the code file is gone,
                ' FindNextAvailableFile steps one level down.
                Return $"section2.html?js={MakeLvl2Code(SkillToText(Skill), Level, ActivityNum0, 0, False)}"
            End If
        End If
    End Function
    ''' <summary>
    ''' Removes indexes from the end down to x inclusive; going backwards keeps each remaining index
    ''' valid during removal, and an x past the end removes nothing.
    ''' </summary>
    Public Shared Sub RemoveInHistory(x As Integer)
        For i = History.Count - 1 To x Step -1
            History.RemoveAt(i)
        Next
    End Sub
    ''' <summary>
    ''' Returns the index of the nearest entry at or before x whose image width plus height differs
    ''' from 34, or -1 when every entry down to 0 matches.
    ''' </summary>
    Public Shared Function LatestNonBlank(x As Integer)
        While x > -1
            Dim img As Image = History(x)(4)
            If img.Width + img.Height <> 34 Then
                Return x
            End If
            x -= 1
        End While
        Return -1
    End Function
    ''' <summary>
    ''' Steps back one guide page. The last History entry is removed in both branches; if it was a
    ''' guided (mode 3) entry, its guide code is rebuilt from the skill prefix, a "0" and the
    ''' activity number, so writing activity 3 gives "WTG03", and otherwise "[mnu]" comes back.
    ''' </summary>
    Public Shared Function PreviousGuide() As String
        If History.Count = 0 Then
            Return "[mnu]"
        Else
            Dim Activity As Object() = History(History.Count - 1)
            Dim Mode = Activity(5)
            Dim Level As String = FixLevel(Activity(2))
            Dim ActivityNum0 As String = Activity(0)
            Dim Skill = SkillToShort(Activity(3))
            If Mode = 3 Then
                History.RemoveAt(History.Count - 1)
                Return $"{Skill}0{ActivityNum0}"
            Else
                History.RemoveAt(History.Count - 1)
                Return "[mnu]"
            End If
        End If
    End Function
    ''' <summary>
    ''' Logs the finished guide page as a mode 3 entry and picks the next guide page. The key joins
    ''' the prefix from SkillToShort with the unpadded activity number, e.g. "WTG2". The pages
    ''' ending in 00 are summaries given the candidate name and a summary string. Keys not listed,
    ''' and WTG0 without writing text, fall through to FinishSection3, which recalculates results
    ''' and builds the report link.
    ''' </summary>
    Public Shared Function NextGuide(img As Image) As String


        LogResult(img, 3)
        Dim Skill As String = SkillToShort(CurrentAnswer(3))
        Dim ActivityNum0 As String = CurrentAnswer(0)
        Dim Level = CurrentAnswer(2)
        Dim Passed = CurrentAnswer(1)
        Dim h As String = $"{Skill}{ActivityNum0}"
        Dim f As String = $"section3/section3.html?js="
        ' A new array, as in NextActivity, so the entry just logged is not overwritten by the next
        ' answer.
        ReDim CurrentAnswer(9)
        Select Case h
            Case "LRG1"
                ' Learning guide 2 only follows when the plan holds the [l2!] marker and guide 1
                ' was passed at level 1; otherwise the learning summary page follows.
                If (LearningPlan.Contains("[l2!]") And (Level = 1 And Passed)) Then
                    Return $"{f}LRG02"
                Else
                    Return $"{f}LRG00&name={CandidateName}&data={SummariseLearning()}"
                End If
            Case "LRG2"
                If (LearningPlan.Contains("[l3!]") And Passed) Then
                    Return $"{f}LRG03"
                Else
                    Return $"{f}LRG00&name={CandidateName}&data={SummariseLearning()}"
                End If
            Case "LRG3"
                If Passed Then
                    Return $"{f}LRG04"
                Else
                    Return $"{f}LRG00&name={CandidateName}&data={SummariseLearning()}"
                End If
            Case "LRG4"
                Return $"{f}LRG00&name={CandidateName}&data={SummariseLearning()}"
            Case "WTG0"
                ' Without writing text the Select ends here and the report link is built instead.
                If (Not WritingTask = "") Then
                    Return $"{f}WTG01"
                End If
            Case "WTG1"
                Return $"{f}WTG02"
            Case "WTG2"
                Return $"{f}WTG03"
            Case "WTG3"
                Return $"{f}WTG04"
            Case "WTG4"
                Return $"{f}WTG05"
            Case "WTG5"
                ' The writing summary page gets benchmark reference 2 and the five-slot writing
                ' summary.
                Return $"{f}WTG00&name={CandidateName}&bm={ MakeSingleBenchmark(2)}&data={SummariseWriting()}"
            Case "OCM1"
                Return $"{f}OCM02"
            Case "OCM2"
                Return $"{f}OCM03"
            Case "OCM3"
                ' The speaking summary page gets benchmark reference 3 and the three-slot speaking
                ' summary.
                Return $"{f}OCM00&name={CandidateName}&bm={MakeSingleBenchmark(3)}&data={SummariseSpeaking()}"
        End Select
        Return FinishSection3(True)
    End Function
    ''' <summary>
    ''' Returns FrmBenchmarks.BenchmarkSummary for the given reference, 9 when the benchmark string
    ''' is exactly "&amp;bm=null", and 0 when the lookup throws.
    ''' </summary>
    Public Shared Function MakeSingleBenchmark(ref) As Byte
        If FrmBenchmarks.BenchmarkStr = "&bm=null" Then
            Return 9
        Else
            Try
                Return FrmBenchmarks.BenchmarkSummary(ref)
            Catch
                Return 0
            End Try
        End If
    End Function
    ''' <summary>
    ''' Builds a five-character summary of guided writing (mode 3, indicator 5), where slot n holds
    ''' the level of the last entry for activity n. Example: activity 1 at level 2 and activity 3 at
    ''' level 3 give "20300".
    ''' </summary>
    Public Shared Function SummariseWriting() As String
        Try
            Dim w As String() = {"0", "0", "0", "0", "0"}
            For Each act As Object() In History
                Dim Indicator As Short = act(3)
                Dim Passed As Boolean = act(1)
                Dim Level As Short = act(2)
                Dim Mode As Short = act(5)
                Dim Num As Short = act(0)
                If Mode = 3 And Indicator = 5 Then
                    Try
                        ' Later entries for the same activity overwrite earlier ones; activity
                        ' numbers outside 1 to 5 throw here and are skipped.
                        w(Num - 1) = Level.ToString
                    Catch ex As Exception

                    End Try
                End If
            Next
            Return String.Join("", w)
        Catch ex As Exception
            Return "00000"
        End Try
    End Function
    ''' <summary>
    ''' Same scheme as SummariseWriting for guided speaking (indicator 7) with three slots, so
    ''' activity 2 at level 1 gives "010".
    ''' </summary>
    Public Shared Function SummariseSpeaking() As String
        Try
            Dim w As String() = {"0", "0", "0"}
            For Each act As Object() In History
                Dim Indicator As Short = act(3)
                Dim Passed As Boolean = act(1)
                Dim Level As Short = act(2)
                Dim Mode As Short = act(5)
                Dim Num As Short = act(0)
                If Mode = 3 And Indicator = 7 Then
                    Try
                        w(Num - 1) = Level.ToString
                    Catch ex As Exception

                    End Try
                End If
            Next
            Return String.Join("", w)
        Catch ex As Exception
            Return "000"
        End Try
    End Function
    ''' <summary>
    ''' Maps SetHighestLearning onto a 0 to 6 scale for the learning summary: -2 gives 1, -1 gives
    ''' 2, levels 1 to 4 give 3 to 6, and -3, 0 or anything else give 0.
    ''' </summary>
    Public Shared Function SummariseLearning() As Byte
        Select Case SetHighestLearning()
            Case -3, 0 : Return 0
            Case -2 : Return 1
            Case -1 : Return 2
            Case 1 : Return 3
            Case 2 : Return 4
            Case 3 : Return 5
            Case 4 : Return 6
            Case Else
                Return 0
        End Select
    End Function
    ''' <summary>
    ''' purpose is to get a shortened version of skill name from number
    ''' </summary>
    ''' <param name="Indicator"></param>
    ''' <returns></returns>
    Public Shared Function SkillToShort(Indicator) As Object
        ' The indicator is first grouped into a skill, so indicator 6 gives skill 3 and "WTG";
        ' only learning, writing and oral communication have guide prefixes, the rest give "".
        Dim s As Short = SkillFromIndicator(Indicator)
        If s = "1" Then
            Return "LRG"
        ElseIf s = "3" Then
            Return "WTG"
        ElseIf s = "4" Then
            Return "OCM"
        End If
        Return ""
    End Function

    ''' <summary>
    ''' purpose is to get the maximum level the user can do
    ''' </summary>
    ''' <param name="Skill"></param>
    ''' <returns></returns>
    Public Shared Function MaximumLevel(Skill As Object) As Short
        ' Returns the highest checked level box, tested from level 4 down; digital literacy (skill
        ' 6) is held to 3 even with level 4 checked, and 10 comes back when no box is checked.
        If Settings.ChkLvl4.Checked = True Then
            If Skill = 6 Then
                Return 3
            Else
                Return 4

            End If
        ElseIf Settings.ChkLvl3.Checked = True Then
            Return 3

        ElseIf Settings.ChkLvl2.Checked = True Then
            Return 2

        ElseIf Settings.ChkLvl1.Checked = True Then
            Return 1

        ElseIf Settings.ChkPre1b.Checked Then
            Return -1

        ElseIf Settings.ChkPre1a.Checked Then
            Return -2
        End If
        Return 10
    End Function
    ''' <summary>
    ''' purpose is to get the minimum level the user can do
    ''' </summary>
    ''' <returns></returns>
    Public Shared Function MinimumLevel() As Short
        ' Returns the lowest checked level box, tested from pre-level a (-2) up; -10 when no box
        ' is checked.
        If Settings.ChkPre1a.Checked = True Then
            Return -2
        ElseIf Settings.ChkPre1b.Checked = True Then
            Return -1

        ElseIf Settings.ChkLvl1.Checked = True Then
            Return 1

        ElseIf Settings.ChkLvl2.Checked = True Then
            Return 2

        ElseIf Settings.ChkLvl3.Checked = True Then
            Return 3

        ElseIf Settings.ChkLvl4.Checked = True Then
            Return 4

        End If
        Return -10
    End Function
    ''' <summary>
    ''' purpose is to find what the next skill is, called when skill loops
    ''' </summary>
    ''' <param name="Skill"></param>
    ''' <returns></returns>
    Public Shared Function NextSkill(Skill As Short) As String
        ' Besides giving the name, sets FinishedSection2 when no enabled skill follows, so callers
        ' that only want the name still mark section 2 complete.
        Skill = FindNextValidSkill(Skill)
        If Skill = 7 Then
            FinishedSection2 = True
            Return "Finished"
        End If
        Return SkillToText(Skill)

    End Function
    ''' <summary>
    ''' purpose is to find the next valid skill based on skill ints
    ''' </summary>
    ''' <param name="Skill"></param>
    ''' <returns></returns>
    Public Shared Function FindNextValidSkill(Skill As Short) As Short
        ' Starts at the skill after the given one and returns the first one whose boxes are
        ' checked; 7 means none remain. Learning needs both its boxes and oral communication needs
        ' the listening box too. Example: from writing (3) with oral communication off and
        ' numeracy on, the result is 5.
        Skill += 1
        While Skill < 7
            Select Case Skill
                Case 0 ' 0=Digital literacy
                    If Settings.ChkDLG.Checked = True Then
                        Return Skill

                    End If
                Case 1
                    If Settings.ChkLRG.Checked And Settings.ChkLRG02.Checked = True Then
                        Return Skill
                    End If

                Case 2
                    If Settings.ChkRDG.Checked = True Then
                        Return Skill
                    End If
                Case 3
                    If Settings.ChkWTG.Checked = True Then
                        Return Skill
                    End If

                Case 4
                    If Settings.ChkOCM.Checked = True And Settings.ChkListening.Checked Then
                        Return Skill

                    End If

                Case 5
                    If Settings.ChkNUM.Checked = True Then
                        Return Skill
                    End If

                Case 6
                    If Settings.ChkDLG.Checked = True Then
                        Return Skill

                    End If
            End Select
            Skill += 1
        End While
        Return Skill
    End Function
    ''' <summary>
    ''' purpose is to convert ints into strings
    ''' </summary>
    ''' <param name="Level"></param>
    ''' <returns></returns>
    Public Shared Function FixLevel(Level As Short) As String
        ' Turns an internal level into the digit form used in activity codes: -2 gives "6", -1 and
        ' 0 give "7", and other values their own digits, so 3 gives "3" and -3 gives "-3".
        If Level = -2 Then
            Return "6"
        ElseIf Level = -1 Or Level = 0 Then
            Return "7"
        Else
            Return Level.ToString

        End If
    End Function
    ''' <summary>
    ''' purpose is to go up in level and if it doesn't exist, skip it
    ''' </summary>
    ''' <param name="Level"></param>
    ''' <returns></returns>
    Public Shared Function UpLevel(Level As Short, positive As Boolean) As String

        ' Moves to the next enabled level above, skipping the nonexistent level 0. The loop stops
        ' at 4 even when level 4 is off, and a start of 4 returns 5, so callers compare the result
        ' with MaximumLevel or with 5. Example: with levels 1 and 3 enabled, UpLevel(1, True)
        ' steps past 2 and returns "3".
        Level += 1
        Do While Level < 4 And Not ValidateLevel(Level)
            Level += 1
            ' Stepping up from -1 lands on 0, which is not a level.
            If Level = 0 Then
                Level = 1
            End If
        Loop
        ' With positive True pre-levels come back as "6" or "7"; otherwise the numeric level comes
        ' back as text.
        If positive = True Then
            If Level = -2 Then
                Return "6"
            ElseIf Level = -1 Then
                Return "7"
            Else
                Return FixLevel(Level)

            End If
        Else
            If Level = 0 Then
                Level = 1

            End If
            Return Level
        End If

    End Function
    ''' <summary>
    ''' purpose is to go down in level and if it doesn't exist, skip it
    ''' </summary>
    ''' <param name="Level"></param>
    ''' <returns></returns>
    Public Shared Function DownLevel(Level As Short, positive As Boolean) As String
        ' Moves to the next enabled level below, jumping from 0 straight to -1. Example: with only
        ' pre-level a and level 2 enabled, DownLevel(2, True) passes 1, 0 and -1 and returns "6".
        Level -= 1
        If Level = 0 Then
            Level = -1
        End If
        Do While Not ValidateLevel(Level)
            Level -= 1
            ' -3 is the floor: nothing lower is enabled, and callers such as NextActivity and
            ' FindStartingLevel test for it.
            If Level = -3 Then
                Return -3
            End If
        Loop
        If positive = True Then
            If Level = -1 Then
                Return "7"
            ElseIf Level = -2 Then
                Return "6"
            Else
                Return FixLevel(Level)
            End If
        Else
            If Level = 0 Then
                Level = -1
            End If
            Return Level
        End If

    End Function
    ''' <summary>
    ''' purpose is to check if a level exists in the selected level
    ''' </summary>
    ''' <param name="Level"></param>
    ''' <returns></returns>
    Public Shared Function ValidateLevel(Level As Short) As Boolean
        ' -3 always counts as valid so that DownLevel's search has a floor; 0 and any value not
        ' listed are invalid.
        Select Case Level
            Case -3
                Return True
            Case -2
                Return Settings.ChkPre1a.Checked
            Case -1
                Return Settings.ChkPre1b.Checked
            Case 1
                Return Settings.ChkLvl1.Checked
            Case 2
                Return Settings.ChkLvl2.Checked
            Case 3
                Return Settings.ChkLvl3.Checked
            Case 4
                Return Settings.ChkLvl4.Checked
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' purpose is to turn an int into a skill string
    ''' </summary>
    ''' <param name="Skill"></param>
    ''' <returns></returns>
    Public Shared Function SkillToText(Skill As Short) As String

        ' An unknown number gives "", which MakeLvl2Code treats as the end of section 2.
        Select Case Skill
            Case 1
                Return "Learning"
            Case 2
                Return "Reading"
            Case 3
                Return "Writing"
            Case 4
                Return "Oral Communication"
            Case 5
                Return "Numeracy"
            Case 6
                Return "Digital Literacy"
        End Select
        Return ""
    End Function
    ''' <summary>
    ''' purpose is to check if the code exists,i.e. the activity isn't the last activity
    ''' </summary>
    ''' <param name="Skill"></param>
    ''' <param name="Level"></param>
    ''' <param name="Activity"></param>
    ''' <returns></returns>
    Public Shared Function IsLastActivity(Skill As Short, Level As Short, Activity As Short) As Boolean
        ' Builds the code file name of the following activity, so skill 3, level 2, activity 4
        ' give "WTG205", and reports the current activity as last when that file is missing under
        ' content\section2\code. For names containing "LRG10", an existing scenario page in its
        ' own folder also counts as a following activity.
        LogDebug($"Is it the last activity:Skill={Skill}, Level={Level}, Activity={Activity}")
        Dim FileName As String = $"{ShortenSkillNum(Skill)}{ConvertLevelInt(Level)}{ConvertActivity(Activity + 1)}"
        Dim d As String = $"{Root}\content\section2\code\{FileName}.js"
        LogDebug($"FileName:{FileName}={File.Exists(d)}")
        If Not File.Exists(d) And d.Contains("LRG10") Then

            If File.Exists($"{Root}\content\section2\scenarios\{FileName}\{FileName}.html") Then
                Return False
            End If
        End If
        Return (Not File.Exists(d))

    End Function
    ''' <summary>
    ''' purpose is to find if we should keep skilling up or skilling down
    ''' </summary>
    ''' <param name="Skill"></param>
    ''' <returns></returns>
    Public Shared Function FindDirection(Skill As Short, Passed As Boolean) As Short
        ' Compares this skill's History entries with the level of its first entry: a later lower
        ' entry means descending (-1), a higher one climbing (1), and the first difference
        ' decides. Example: writing entries at levels 2, 2, 1 give -1. An entry at level 0 leaves
        ' FirstLevel at 0, so the next entry becomes the reference; with no difference at all the
        ' pass flag decides.
        Dim FirstLevel As Integer = 0
        For Each act As Object() In History
            Dim Skill2 = SkillFromIndicator(act(3))
            If Skill = Skill2 Then
                Dim l = act(2)
                Select Case FirstLevel
                    Case 0
                        FirstLevel = l
                    Case > l
                        Return -1
                    Case < l
                        Return 1
                End Select
            End If
        Next
        If Passed = True Then
            Return 1
        Else
            Return -1

        End If
    End Function
    ''' <summary>
    ''' Purpose is to make a string that shows the history
    ''' </summary>
    Public Shared Sub ShowHistory()
        Dim x As String = ""
        For Each act As Object() In History
            x += $"[skill: {SkillToText(act(3))}, level: {act(2)}, passed: {act(1)}]{vbNewLine}"
        Next
    End Sub
    ''' <summary>
    ''' purpose is to put the activity indicators into groups so it doesn't cause confusion
    ''' </summary>
    ''' <returns></returns>
    Public Shared Function SkillFromIndicator(Indicator As Short) As Short
        ' Groups indicators into the six skills: 1-2 learning, 3-4 reading, 5-6 writing, 7-8 oral
        ' communication, 9-11 numeracy, 12-13 digital literacy; any other value gives -1.
        ' Indicator 10, for example, gives 5.
        Select Case Indicator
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
            Case 12, 13
                Return 6
        End Select
        Return -1
    End Function
    ''' <summary>
    ''' purpose is to record activtity result in the history
    ''' </summary>
    ''' <param name="img"></param>
    ''' <param name="mode"></param>
    Public Shared Sub LogResult(img As Image, mode As Byte)
        ' Adds the CurrentAnswer array itself, not a copy, since arrays are reference types;
        ' callers must give CurrentAnswer a new array before the next answer, as NextActivity,
        ' NextGuide and both SetCurrentAnswer methods do.
        CurrentAnswer(4) = img
        CurrentAnswer(5) = mode


        History.Add(CurrentAnswer)
    End Sub
    ''' <summary>
    ''' purpose is to calculate the user's results
    ''' </summary>
    ''' <param name="type"></param>
    ''' <returns></returns>
    Public Shared Function CalculateResults(type As String) As Short()
        ' Builds one score per indicator slot, 0 to 13, from History. Only type "min" reads
        ' entries; a section 2 entry sets its slot from the level, the latest one winning, and a
        ' guided entry keeps the lowest level passed or reached by DownLevel. Slots 1, 5 and 7 are
        ' finally replaced by the learning, writing and speaking results.
        Dim TempScores(13) As Short
        LogDebug("HISTORY")

        Select Case type
            Case "min"
                For Each act() As Object In History
                    Dim Indicator As Short = act(3)
                    Dim pass As Boolean = act(1)
                    Dim Level As Short = act(2)
                    Dim CurrentScore As Short = TempScores(Indicator)
                    Dim mode As Object = act(5)
                    Select Case mode
                        Case 2
                            If pass Then
                                CurrentScore = Level
                            Else
                                ' Example: failing reading at level 3 scores 2; failing at level 1
                                ' gives 0, turned into -1 since no level 0 exists; failing at -2
                                ' gives -3.
                                CurrentScore = Level - 1
                                If CurrentScore = 0 Then
                                    CurrentScore = -1
                                End If
                            End If
                            TempScores(Indicator) = CurrentScore
                        Case 3
                            If pass Then
                                ' 0 means not yet scored, so the first passed guided level is
                                ' taken and later ones only if lower.
                                If CurrentScore = 0 Or CurrentScore > Level Then
                                    TempScores(Indicator) = Level
                                End If
                            Else
                                ' With positive False, DownLevel returns the numeric level as
                                ' text, or -3, which is compared numerically with the current
                                ' score.
                                Dim ActualLevel As String = DownLevel(Level, False)

                                If (ActualLevel < CurrentScore Or CurrentScore = 0) Then
                                    TempScores(Indicator) = ActualLevel

                                End If
                            End If

                    End Select

                Next


        End Select
        For i = 0 To TempScores.Length - 1
            Dim pass As Boolean = False
            For Each act() As Object In History
                Dim pass2 As Object = act(1)
                Dim indicator As Object = act(3)
                ' Unscored slots (0) are left alone; only a slot with a score and no passing entry
                ' for its indicator becomes -3.
                If (pass2 And indicator = i) Or TempScores(i) = 0 Then
                    pass = True
                End If
            Next
            If Not (pass) Then
                TempScores(i) = -3
            End If
        Next
        TempScores(1) = SetHighestLearning()
        TempScores(5) = SetHighestWriting()
        TempScores(7) = SetHighestSpeaking()
        Return TempScores
    End Function
    ''' <summary>
    ''' purpose is to set the highest learning goal the user has reached
    ''' </summary>
    ''' <returns></returns>
    Public Shared Function SetHighestLearning() As Short
        ' Returns the level of the last guided learning entry (mode 3, indicator 1) that is either
        ' activity 1 or passed, so later entries overwrite earlier ones. -3 when guided learning
        ' was attempted but the kept level is 0; 0 when it was never attempted.
        Dim Highest As Short = 0
        Dim AttemptedLearn As Boolean = False
        For Each act As Object() In History
            Dim Indicator As Short = act(3)
            Dim act0 As Short = act(0)
            Dim level As Short = act(2)
            Dim mode As Short = act(5)
            Dim pass As Boolean = act(1)
            If mode = 3 And Indicator = 1 Then
                AttemptedLearn = True
                If act0 = 1 Or pass Then
                    Highest = level
                End If
            End If
        Next
        If AttemptedLearn = True And Highest = 0 Then
            Return -3
        Else
            Return Highest
        End If

    End Function
    ''' <summary>
    ''' purpose is to set the highest speaking level the user has recieved
    ''' plus adjust some levels that were originally numbers
    ''' </summary>
    ''' <returns></returns>
    Public Shared Function SetHighestSpeaking() As Short
        ' Only reads History when section 1 recorded speaking (HighestSpeaking above -1). Among
        ' guided speaking entries (mode 3, indicator 7) the lowest level is kept, with the digit
        ' forms 6 and 7 read as -2 and -1, and a level 0 entry gives -3 at once. Example: entries
        ' at levels 3 and 2 give 2.
        Dim Highest As Short = 0
        Dim attempted As Boolean = False
        If HighestSpeaking > -1 Then
            For Each act() As Object In History
                Dim Indicator As Short = act(3)
                Dim level As Short = act(2)
                Dim mode As Short = act(5)
                If mode = 3 And Indicator = 7 Then
                    attempted = True
                    Select Case level
                        Case 0
                            Return -3
                        Case 6
                            level = -2
                        Case 7
                            level = -1
                    End Select
                    If level < Highest Or Highest = 0 Then
                        Highest = level
                    End If
                End If
            Next
        End If
        If Highest = 0 And attempted = True Then
            Return -3
        Else
            Return Highest
        End If

    End Function

    ''' <summary>
    ''' purpose is to set the writing level result for the report
    ''' </summary>
    ''' <returns></returns>
    Public Shared Function SetHighestWriting() As Short
        ' Guided writing entries count only while WritingTask holds text: the first level is
        ' taken, then any lower one, and a level 0 entry ends the scan. Example: guided levels 3
        ' then 2 give 2. A result that is not positive, such as a pre-level, is not returned here;
        ' the fallback below starts from it and can only lower it.
        Dim Highest As Short = 0
        Dim attempted As Boolean = False
        If Not WritingTask = "" Then
            Dim foundmin As Boolean = False
            For Each act() As Object In History
                Dim Indicator As Short = act(3)
                Dim level As Short = act(2)
                Dim mode As Short = act(5)
                If mode = 3 And Indicator = 5 Then
                    attempted = True
                    If (level < Highest) Or (Not foundmin) Then
                        Highest = level
                        foundmin = True
                    End If
                    If level = 0 Then Exit For
                End If
            Next
        End If
        If Highest > 0 Then
            Return Highest
        End If
        ' Fallback to section 2 writing entries. Any level 0 entry gives -3; the first level, then
        ' only levels below the current Highest, replace it.
        For Each act() As Object In History
            Dim Indicator As Short = act(3)
            Dim level As Short = act(2)
            Dim mode As Short = act(5)
            If mode = 2 And Indicator = 5 Then
                attempted = True
                If level = 0 Then Return -3
                If level < Highest Or Highest = 0 Then
                    Highest = level
                End If
            End If
        Next
        If Highest = 0 And attempted = True Then
            Return -3
        Else
            Return Highest
        End If

    End Function

    ''' <summary>
    ''' The first marker missing from LearningPlan, tested from [l1!] to [l3!], picks the note; a
    ''' plan holding all three gives "". The leading space separates the note from text already in
    ''' the slot, and MakeResultNotes trims it when it comes first.
    ''' </summary>
    Public Shared Function MakeLearningNotes() As String
        If LearningPlan = "" Then
            Return " Not assessed - did not complete a learning plan."
        ElseIf Not LearningPlan.Contains("[l1!]") Then
            Return " Not yet able to begin to express an extremely simple learning goal (PL1A)."

        ElseIf Not LearningPlan.Contains("[l2!]") Then
            Return " Not yet able to develop a simple learning plan to achieve goals with short term objectives (ACSF 2.01)."
        ElseIf Not LearningPlan.Contains("[l3!]") Then
            Return " Not yet able to identify strengths, limitations and potential for improvement (ACSF 3.01)."
        End If
        Return ""
    End Function
    ''' <summary>
    ''' purpose is to make the string which will state the speaking level
    ''' </summary>
    ''' <param name="CurrentScore"></param>
    ''' <returns></returns>
    Public Shared Function MakeSpeakingNotes(CurrentScore As Short) As String

        ' Takes a score from SetHighestSpeaking; -3 and any other value not listed give "".
        Select Case CurrentScore
            Case 0
                Return " Did not participate in any speaking activity."
            Case -2
                Return " Participates in extremely familiar social exchanges using single words (ACSF PL1A). Not yet able to participate in extremely familiar social exchanges using single words, phrases and occasional, extremely simple sentences (ACSF PL1B)."
            Case -1
                Return " Participates in extremely familiar social exchanges using single words, phrases and occasional, extremely simple sentences (ACSF PL1B). Not yet able to participate in short and simple speaking exercises with highly explicit purpose. (ACSF 1.07)."
            Case 1
                Return " Participates in short and simple speaking exercises with highly explicit purpose (ACSF 1.07). Not yet able to use everyday language to provide information or maintain a conversation in familiar spoken contexts (ACSF 2.07)."
            Case 2
                Return " Uses everyday language to provide information or maintain a conversation in familiar spoken contexts (ACSF 2.07). Not yet able to express tasks involving a number of steps using some specialised vocabulary (ACSF 3.07)."
            Case 3
                Return " Expresses tasks involving a number of steps using some specialised vocabulary (ACSF 3.07). Not yet able to discuss complex texts with embedded information and specialised vocabulary (ACSF 4.07)."
            Case 4
                Return " Discusses complex texts with embedded information and specialised vocabulary (ACSF 4.07)."
        End Select
        Return ""
    End Function
    ''' <summary>
    ''' purpose is to display the fish to get credits and also remove credits
    ''' </summary>
    ''' <returns></returns>
    Public Shared Function ShowTheFish(Optional txtDefault As String = "proceed") As String
        ' Shows the credit prompt and, if accepted, spends one credit, first offering the purchase
        ' forms when none are left. The new count is written through CreditRegistry before
        ' FrmMenu.Credits changes, so the in-memory count only drops once that update succeeds.
        ' Returns txtDefault on success and "restart" on cancel, too few credits, a failed update
        ' or any exception.
        Try
            If MsgFish.ShowDialog = DialogResult.OK Then
                If FrmMenu.Credits < 1 Then
                    If FrmCredits1.ShowDialog = DialogResult.OK Then
                        CreditRegistry.ShowDialog()
                    End If
                End If
                If FrmMenu.Credits > 0 Then
                    Dim NewCreds As Integer = FrmMenu.Credits - 1
                    If NewCreds < 0 Then
                        MsgBox("Error: credits cannot be below 0", MsgBoxStyle.Exclamation)
                        Return "restart"
                    End If
                    If CreditRegistry.UpdateCreditInformation(NewCreds, "") Then
                        With FrmMenu
                            .Credits = NewCreds
                            .PaidExtraCredit = True
                            Return txtDefault
                        End With


                    Else
                        MsgBox("Error: could not update credits", MsgBoxStyle.Exclamation)
                        Return "restart"
                    End If

                Else
                    MsgBox("You don't have enough credits. Please save and restart.", MsgBoxStyle.Exclamation)
                    Return "restart"
                End If

            Else
                Return "restart"
            End If
        Catch
            Return "restart"
        End Try
    End Function
    ''' <summary>
    ''' purpose is to recalulate all the results
    ''' </summary>
    ''' <param name="recalculate"></param>
    ''' <returns></returns>
    Public Shared Function FinishSection3(recalculate As Boolean) As String
        ' Builds the report link from the scores, the candidate name and the benchmark string.
        ' When CreditRegistry.CheckReport(True) reports no payment, a credit is taken through
        ' ShowTheFish; on "restart" the save dialog gets the candidate name and Application.Exit
        ' is called, though the link is still returned.
        If recalculate = True Then
            PrepareResults()
        End If
        Dim s As String = $"&sc={PrintIndicators()}"
        Dim c As String = $"&canditate={CandidateName}"
        ' Example: scores "0|3|2|..." give "section3/section3.html?js=RPT&sc=0|3|2|...&canditate="
        ' plus the name, followed by the benchmark string.
        Dim out As String = $"section3/section3.html?js=RPT{s}{c}{FrmBenchmarks.BenchmarkStr}"
        Dim haspaid = (CreditRegistry.CheckReport(True))
        If haspaid = False Then
            If ShowTheFish(out) = "restart" Then
                FrmMenu.DlgSave.FileName = CandidateName
                Application.Exit()
                Return out
            End If
        End If
        Return out

    End Function
    ''' <summary>
    ''' purpose is to do all the necessary tasks before outputting results
    ''' </summary>
    Public Shared Sub PrepareResults()
        ' Order matters: scores come first because MakeResultNotes reads ResultScores, and
        ' Recommendations is emptied first because MakeRecommendations appends to it, so repeated
        ' calls do not duplicate text.
        LogDebug("PREPARING RESULTS")
        Recommendations = {"", "", "", "", "", "", "", "", "", "", "", "", "", ""}
        ResultScores = CalculateResults("min")
        ResultNotes = MakeResultNotes()
        MakeRecommendations()
    End Sub
    ''' <summary>
    ''' purpose is to put all the recommendations together in each s array location
    ''' </summary>
    Public Shared Sub MakeRecommendations()
        ' Appends each History entry's field name (element 7) to the recommendation slot of its
        ' indicator, then removes stars and extra spaces. Example: slot "Use lists" plus "*" gives
        ' "Use lists *", then "Use lists " once the star is gone; a slot that only ever receives
        ' "*" ends as "".
        For Each act() As Object In History
            Dim indicator As Object = act(3)
            Dim Recommendation As Object = act(7)
            Dim pos As String = Recommendations(indicator)
            pos += $" {Recommendation}"
            pos = pos.Replace("*", "")
            ' Repeats because one Replace pass can leave a double space behind, as three spaces
            ' become two.
            While pos.StartsWith(" ") Or pos.Contains("  ")
                pos = pos.TrimStart(" ").Replace("  ", " ")

            End While
            Recommendations(indicator) = pos
        Next

    End Sub
    ''' <summary>
    ''' purpose is to create all the s notes
    ''' </summary>
    ''' <returns></returns>
    Public Shared Function MakeResultNotes() As String()
        ' Builds one note per indicator slot from the current ResultScores: assessor notes first,
        ' then learning notes for slot 1, speaking notes for slot 7, and for every other slot the
        ' section 2 notes at the scored level plus those at the next enabled level up. This local
        ' array hides the shared ResultNotes field; PrepareResults stores the return value.
        Dim ResultNotes() As String = {"", "", "", "", "", "", "", "", "", "", "", "", "", ""}

        For i = 0 To ResultNotes.Length - 1
            Dim level As Short = ResultScores(i)
            'find assessor notes 
            ResultNotes(i) += FindAssessorNotes(i)
            Select Case i
                Case 1
                    'learning
                    ResultNotes(i) += AssessorNotesLRG(level)
                    ResultNotes(i) += MakeLearningNotes()

                Case 7
                    'speaking
                    ResultNotes(i) += MakeSpeakingNotes(level)
                Case Else
                    'others
                    ResultNotes(i) += FindNotesAtLevel(level, i, False)
                    ' A score of 0 means not assessed, so no next-level notes are added.
                    If level <> 0 Then
                        Dim u As String = UpLevel(level, False)
                        ' Example: a score of 2 with level 3 enabled adds the notes of level 3
                        ' entries, while a score of 4 makes UpLevel return 5, which is skipped.
                        If u < 5 Then
                            ResultNotes(i) += FindNotesAtLevel(u, i, True)
                        End If
                    End If
            End Select
            ' Trims the space that each appended note starts with when it ends up first in the
            ' slot.
            While ResultNotes(i).StartsWith(" ")
                ResultNotes(i) = ResultNotes(i).TrimStart(" ")
            End While
        Next
        Return ResultNotes
    End Function
    ''' <summary>
    ''' purpose is to get assessor notes at the highest level
    ''' </summary>
    ''' <param name="indicator"></param>
    ''' <returns></returns>
    Public Shared Function FindAssessorNotes(indicator As Byte) As String
        ' Only indicators 5, 6 and 7 get assessor notes: the answer text (element 6) of each
        ' guided entry with that indicator, skipping "" and "undefined", each after a space.
        Select Case indicator
            Case 5, 6, 7
                Dim h = ""
                For Each act() As Object In History
                    Dim Passed = act(1)
                    Dim level = act(2)
                    Dim aIndicator = act(3)
                    If act(5) = 3 And aIndicator = indicator Then
                        Dim note As String = act(6)
                        If Not note = "" And Not note = "undefined" Then
                            h += $" {note}"

                        End If
                    End If
                Next
                Return h
            Case Else
                Return ""
        End Select

    End Function
    ''' <summary>
    ''' purpose is to add a specific guided lesson to the assessor notes
    ''' </summary>
    ''' <param name="lvl"></param>
    ''' <returns></returns>
    Public Shared Function AssessorNotesLRG(lvl) As String
        ' Joins the answer text of guided learning entries at exactly the given level; an empty
        ' answer still adds a space, which MakeResultNotes trims when it comes first.
        Dim h As String = ""
        For Each act() As Object In History
            Dim mode = act(5)
            Dim level = act(2)
            Dim indicator = act(3)
            If mode = 3 And indicator = 1 And level = lvl Then
                h += $" {act(6)}"

            End If
        Next
        Return h
    End Function
    ''' <summary>
    ''' purpose is to return all s notes of a certain level
    ''' </summary>
    ''' <param name="level">level to be searched for</param>
    ''' <param name="indicator">the indicator number to be searched for</param>
    ''' <param name="blank">Used to return a blank</param>
    ''' <returns></returns>
    Public Shared Function FindNotesAtLevel(level As Short, indicator As Byte, blank As Boolean) As String
        ' A score of 0 gives the "not assessed" sentence, or "" when blank is True so the
        ' next-level call adds nothing. Otherwise the non-empty answers of section 2 entries
        ' matching both level and indicator are joined, each after a space.
        If level = 0 Then
            If blank = True Then Return ""
            Return $"{CandidateName} was not assessed for this indicator."
        End If

        Dim h = ""
        For Each act() As Object In History
            Dim mode As Object = act(5)
            Dim a_level As Object = act(2)
            Dim aIndicator = act(3)
            If mode = 2 And a_level = level And aIndicator = indicator Then
                Dim note As Object = act(6)
                If Not note = "" Then
                    h += $" {note}"

                End If
            End If
        Next

        Return h


    End Function
    ''' <summary>
    ''' purpose is to put all the results into a 1D array to be able to show simple results
    ''' </summary>
    ''' <param name="dta"></param>
    ''' <returns></returns>
    Public Shared Function SimplifyResults(dta() As Short) As String
        ' Reduces the indicator scores to one per skill, grouped as in SkillFromIndicator, joined
        ' with "|". Example: dta(3) = 2 and dta(4) = 0 give 2 for reading; dta(1) = -3 and dta(2)
        ' = 1 give -3, which FindMinimum turns into 0.
        Return $"{FindMinimum({dta(1), dta(2)})}|" _
             & $"{FindMinimum({dta(3), dta(4)})}|" _
             & $"{FindMinimum({dta(5), dta(6)})}|" _
            & $"{FindMinimum({dta(7), dta(8)})}|" _
            & $"{FindMinimum({dta(9), dta(10), dta(11)})}|" _
            & $"{FindMinimum({dta(12), dta(13)})}"
    End Function
    ''' <summary>
    ''' purpose is to print out the indicators into a string
    ''' </summary>
    ''' <returns></returns>
    Public Shared Function PrintIndicators() As String
        ' Joins every score slot with "|", such as "0|3|2|...", for the sc parameter of the report
        ' link.
        Return String.Join("|", ResultScores)

    End Function

    ''' <summary>
    ''' purpose is to output text into the console
    ''' </summary>
    ''' <param name="input"></param>
    Public Shared Sub LogDebug(input As String)
        ' Route and error tracing from this class goes to FrmConsole's text box, each message
        ' followed by a blank line.
        FrmConsole.TxtConsole.AppendText($"{input}{vbNewLine}{vbNewLine}")
    End Sub
    ''' <summary>
    ''' purpose is to find the lowest value that isnt 0
    ''' if the value is too big it will also turn it into 0
    ''' </summary>
    ''' <param name="dta"></param>
    ''' <returns></returns>
    Public Shared Function FindMinimum(dta() As Short) As Short
        ' Zeros are ignored and the search starts at 10, so an all-zero input gives 10 and then 0;
        ' results below -2 or above 4, -3 included, also become 0.
        Dim lowest As Integer = 10
        For Each s As Short In dta
            If s < lowest And s <> 0 Then
                lowest = s

            End If
        Next
        If (lowest < -2 Or lowest > 4) Then
            lowest = 0
        End If
        Return lowest

    End Function
    ''' <summary>
    ''' purpose is to return the s lines into one line
    ''' </summary>
    ''' <returns></returns>
    Public Shared Function TransportResultNotes() As String
        ' Serialises each slot as score, "¥", note and "|", so score 2 with note "Reads short
        ' texts" gives "2¥Reads short texts|"; the Replace drops one space right after each "¥",
        ' and the string ends with a "|".
        Dim TransportResults = ""

        For i = 0 To ResultNotes.Length - 1
            TransportResults += $"{ResultScores(i)}¥{ResultNotes(i)}|"
        Next
        TransportResults = TransportResults.Replace("¥ ", "¥")
        Return TransportResults
    End Function
    ''' <summary>
    ''' purpose is to log multiple answers 
    ''' </summary>
    Public Shared Sub LogMultiple()
        ' Replays a batch of answers as section 2 entries: all but the last are parsed and logged
        ' at once with the blank image, while the last stays in CurrentAnswer for the next
        ' LogResult call, such as the one at the start of NextActivity. An empty batch leaves
        ' History as it was.
        Dim l As Integer = SplitAnswers.Length - 1
        For b = 0 To l
            SetCurrentAnswer2(SplitAnswers(b), 2)
            If b < l Then
                LogResult(My.Resources.blank, 2)

            End If
        Next
        ReDim SplitAnswers(-1)
    End Sub

    ''' <summary>
    ''' purpose is to set the current answer, without needing the activity code to do it
    ''' </summary>
    ''' <param name="input"></param>
    ''' <param name="mode"></param>
    Public Shared Sub SetCurrentAnswer2(input As String, mode As Byte)
        ' Parses the same codes as SetCurrentAnswer but keeps only the answer and field name,
        ' leaving field data and writing empty. Nothing is caught here, so malformed input throws
        ' to the caller.
        Dim split = input.Split("|")
        Dim Codes As String = split(0)
        Dim ActivityNum0 As Short = Short.Parse($"{Codes(1)}{Codes(2)}")
        Dim Passed As Boolean = (Codes(3) = "1")
        Dim Level As Short = AdjustLevel(Short.Parse(Codes(4)))
        Dim Indicator As Short = Short.Parse($"{Codes(5)}{Codes(6)}")
        Dim Answer As String = split(1) 'user answer need to know what kind of answer (multiple choice, textbox ,etc)
        Dim FieldName As String = split(2)
        CurrentAnswer = {ActivityNum0, Passed, Level, Indicator, Nothing, mode, Answer, FieldName, "", ""}
    End Sub
    ''' <summary>
    ''' purpose is to work out what the next level should be
    ''' </summary>
    ''' <returns></returns>
    Public Shared Function FindStartingLevel() As Short
        ' The base is 2 until section 1 is finished, then the rounded average below, clamped to -2
        ' to 4 with 0 turned into -1. The start is the next enabled level below the base, or, when
        ' nothing lies below, the first enabled level from 1 upward (stopping at 4), returned in
        ' digit form. Example: speaking 3 and learning 2 give 3, and with levels 1 to 4 enabled
        ' DownLevel then gives 2.
        Dim Output As Short = 2
        If FinishedSection1 Then
            ' The Double quotient is rounded to Short with halves going to the even number, so
            ' speaking 2 and learning 2 give 2.5, stored as 2.
            Output = (HighestSpeaking + HighestLearning + 1) / 2
            If Output = 0 Then Output = -1
            If Output < -2 Then Output = -2
            If Output > 4 Then Output = 4
        End If
        Dim level As String = DownLevel(Output, False)
        If level = -3 Then
            level = UpLevel(-1, False)
        End If
        Return FixLevel(level)
    End Function
    ''' <summary>
    ''' purpose is to work out the highest level the user has achieved in speaking
    ''' </summary>
    ''' <returns></returns>
    Public Shared Function AdjustHighestSpeaking() As Short
        ' Maps HighestSpeaking to a level: 1 gives -1, 2 to 5 give 1 to 4, and -1, 0 or any other
        ' value give -2.
        Select Case HighestSpeaking
            Case -1, 0
                Return -2
            Case 1
                Return -1
            Case 2
                Return 1
            Case 3
                Return 2
            Case 4
                Return 3
            Case 5
                Return 4
            Case Else
                Return -2
        End Select
    End Function
    ''' <summary>
    ''' purpose is to make the code
    ''' </summary>
    ''' <param name="Skill"></param>
    ''' <param name="Level"></param>
    ''' <param name="Activity"></param>
    ''' <param name="HasSkillChanged"></param>
    ''' <returns></returns>
    Public Shared Function MakeLvl2Code(Skill As String, Level As String, Activity As Short, dir As Short, HasSkillChanged As Boolean) As String
        ' Turns a skill name, level digit and activity number into a code such as "WTGb01" (from
        ' "Writing", "7", 1) and checks it against the code scripts under content\section2\code. A
        ' missing script sends the name to FindNextAvailableFile until one exists, for at most 30
        ' attempts. A code script gets the name, industry and explain parameters; a scenario
        ' script comes back as the bare file name.
        LogDebug($"MAKE ACTIVITY CODE
            Activity:{Activity}
            Level:{Level}
            Skill:{Skill}
            Dir:{dir}"
       )
        ' An empty skill, from an unknown number in SkillToText, or "Finished" from NextSkill ends
        ' section 2.
        If Skill = "" Or Skill = "finished" Or Skill = "Finished" Then
            Return "finished"
        End If
        Dim FileName As String = $"{ShortenSkill(Skill)}{ConvertLevel(Level)}{ConvertActivity(Activity)}"
        Dim Location As String = $"{Root}\content\section2\code\{FileName}.js"
        Dim chance As Integer = 0
        While Not File.Exists(Location)
            If File.Exists($"{Root}\content\section2\scenarios\{FileName}\{FileName}.js") Then
                Return FileName
            End If
            FileName = FindNextAvailableFile(FileName, dir, HasSkillChanged)
            If FileName = "Finished" Then
                Return FileName
            End If

            Location = $"{Root}\content\section2\code\{FileName}.js"
            chance += 1
            ' Caps the search: after 30 attempts the last candidate name is returned with its
            ' parameters.
            If chance = 30 Then
                Exit While
            End If
        End While
        Return $"{FileName}&name={CandidateName}&industry={Industry}&explain={Explanation}"

    End Function
    ''' <summary>
    ''' purpose is to find the next activity to be used, that exists
    ''' </summary>
    ''' <param name="FileName"></param>
    ''' <param name="dir"></param>
    ''' <param name="SkillHasChanged"></param>
    ''' <returns></returns>
    Public Shared Function FindNextAvailableFile(FileName As String, dir As Short, SkillHasChanged As Boolean) As String
        ' Skill comes from the first three characters and the level from those before the two
        ' activity digits ("a", "b", "1" to "4" or "-3"), held internally (-2, -1); the activity
        ' always restarts at 1.
        Dim Skill As Short = ShortSkillToNumber($"{FileName(0)}{FileName(1)}{FileName(2)}")
        ' Example: "WTGb01" gives "b", then "7", then -1; "LRG201" gives 2.
        Dim Level As Integer = AdjustLevel(Integer.Parse(FileName.Substring(3, FileName.Length - 5).Replace("a", "6").Replace("b", "7")))
        Dim Activity As Integer = 1
        Dim SkillTxt As String = "Finished"
        ' With a skill change the levels are searched step by step: climb (d = 1) until above
        ' MaximumLevel, descend (d = -1) until at or below MinimumLevel, and once both ends are
        ' reached move to the next enabled skill (d = 0) and climb again from the current level.
        ' After each step activity 01 at the new level is tested, and the first name with a code
        ' or scenario script is returned.
        If SkillHasChanged Then
            Dim HasTargetLevelReached As Boolean = False
            Dim HasBaseLevelReached As Boolean = False
            Dim d As Short = dir
            While HasTargetLevelReached = False Or HasBaseLevelReached = False
                Select Case d
                    Case 0
                        ' The next enabled skill is searched afresh, climbing first.
                        HasTargetLevelReached = False
                        HasBaseLevelReached = False
                        SkillTxt = NextSkill(Skill)
                        If SkillTxt = "Finished" Then Return SkillTxt
                        Skill = FindNextValidSkill(Skill)
                        d = 1
                    Case 1

                        Level = UpLevel(Level, False)
                        ' With levels up to 4 enabled, UpLevel from 4 returns 5, which ends the
                        ' climb.
                        If Level > MaximumLevel(Skill) Then
                            HasTargetLevelReached = True
                            If HasBaseLevelReached = True Then
                                d = 0
                            Else
                                d = -1
                            End If
                        Else
                            SkillTxt = SkillToText(Skill)

                        End If
                    Case -1
                        Level = DownLevel(Level, False)
                        ' -3 (nothing lower) also ends the descent.
                        If Level <= MinimumLevel() Then
                            HasBaseLevelReached = True
                            If HasTargetLevelReached = True Then
                                d = 0
                            Else
                                d = 1
                            End If
                        End If
                End Select
                ' Tested after every step, including the step that has just passed an end.
                Dim shortskill As String = ShortenSkill(SkillToText(Skill))
                Dim ActivityLevel As String = ConvertLevelInt(Level)
                Dim ActivityNum As String = ConvertActivity(Activity)
                Dim ActivityFileName As String = $"{shortskill}{ActivityLevel}{ActivityNum}"
                Dim ActivityLocation As String = $"{Root}\content\section2\code\{ActivityFileName}.js"

                Dim ScenarioLocation As String = $"{Root}\content\section2\scenarios\{ActivityFileName}\{ActivityFileName}.js"
                If File.Exists(ActivityLocation) = True Or File.Exists(ScenarioLocation) = True Then
                    Return ActivityFileName
                End If


            End While
        Else
            ' Without a skill change one step is taken, up for dir 1 and down otherwise; the
            ' result is not tested here, because MakeLvl2Code tests it and calls back when it is
            ' missing.
            If dir = 1 Then
                ' Pre-levels come back as "6" or "7" and are held here as 6 or 7, which
                ' ConvertLevelInt also maps to "a" or "b".
                Level = UpLevel(Level, True)
                If Level = MaximumLevel(Skill) Then
                    Level = DownLevel(Level, True)
                    SkillTxt = NextSkill(Skill)
                    Level = DownLevel(Level, True)
                Else
                    SkillTxt = SkillToText(Skill)
                End If

            Else
                Level = DownLevel(Level, True)
                ' -3 means no enabled level below, so the search moves on to the next skill.
                If Level = -3 Then
                    SkillTxt = NextSkill(Skill)
                    Level = UpLevel(Level, True)
                Else
                    SkillTxt = SkillToText(Skill)
                End If
            End If
        End If
        If SkillTxt = "Finished" Then
            Return SkillTxt
        End If
        ' Example: "Reading", level 2 and activity 1 give "RDG201".
        Return $"{ShortenSkill(SkillTxt)}{ConvertLevelInt(Level)}{ConvertActivity(Activity)}"
    End Function

    ''' <summary>
    ''' Purpose is to shorten the name into a 3 letter skill
    ''' </summary>
    ''' <param name="Skill"></param>
    ''' <returns></returns>
    Public Shared Function ShortenSkillNum(Skill As Short) As String
        ' Same prefixes as ShortenSkill, keyed by skill number, as IsLastActivity needs; an
        ' unknown number gives "".
        Select Case Skill
            Case 1
                Return "LRG"
            Case 2
                Return "RDG"
            Case 3
                Return "WTG"
            Case 4
                Return "OCM"
            Case 5
                Return "NUM"
            Case 6
                Return "DIG"
            Case Else
                Return ""
        End Select
    End Function
    ''' <summary>
    ''' purpose is to make the skill shorter
    ''' </summary>
    ''' <param name="Skill"></param>
    ''' <returns></returns>
    Public Shared Function ShortenSkill(Skill As String) As String
        ' Accepts several spellings of each skill name; any other text, including a prefix that is
        ' already short, comes back unchanged.
        Select Case Skill
            Case "Learning"
                Return "LRG"
            Case "Reading"
                Return "RDG"
            Case "Writing"
                Return "WTG"
            Case "Oral communication"
                Return "OCM"
            Case "Oral Communication"
                Return "OCM"
            Case "Numeracy"
                Return "NUM"
            Case "Digital technology"
                Return "DIG"
            Case "Digital Technology"
                Return "DIG"
            Case "Digital literacy"
                Return "DIG"
            Case "Digital Literacy"
                Return "DIG"
            Case Else
                Return Skill
        End Select
    End Function

    ''' <summary>
    ''' purpose is to convert level numbers into level letters
    ''' </summary>
    ''' <param name="Level"></param>
    ''' <returns></returns>
    Public Shared Function ConvertLevel(Level As String) As String
        ' Turns the digit forms "6" and "7" into the file-name letters "a" and "b"; other strings
        ' pass through.
        Select Case Level
            Case "6"
                Return "a"
            Case "7"
                Return "b"
            Case Else
                Return Level
        End Select
    End Function
    ''' <summary>
    ''' purpose is to convert ints into level names
    ''' </summary>
    ''' <param name="Level"></param>
    ''' <returns></returns>
    Public Shared Function ConvertLevelInt(Level As Short) As String
        ' Accepts both the internal pre-levels (-2, -1) and their digit forms (6, 7), since levels
        ' reach here in either form; other values come back as their digits, so -3 gives "-3".
        Select Case Level
            Case -2, 6
                Return "a"
            Case -1, 7
                Return "b"
            Case 1
                Return "1"
            Case 2
                Return "2"
            Case 3
                Return "3"
            Case 4
                Return "4"
            Case Else
                Return Level

        End Select
    End Function
    ''' <summary>
    ''' purpose is to convert activity numbers into a totally 2 digit number
    ''' </summary>
    ''' <param name="Activity"></param>
    ''' <returns></returns>
    Public Shared Function ConvertActivity(Activity As Short) As String
        ' Pads to two digits: 3 gives "03", 12 stays "12".
        If Activity.ToString.Length = 1 Then
            Return $"0{Activity}"
        End If
        Return Activity.ToString
    End Function
    ''' <summary>
    ''' purpose is to convert 3 letter skill names into numbers
    ''' </summary>
    ''' <param name="Skill"></param>
    ''' <returns></returns>
    Public Shared Function ShortSkillToNumber(Skill As String) As Short
        ' Reverse of ShortenSkillNum; an unknown prefix gives 0, which no skill uses.
        Select Case Skill
            Case "LRG"
                Return 1
            Case "RDG"
                Return 2
            Case "WTG"
                Return 3
            Case "OCM"
                Return 4
            Case "NUM"
                Return 5
            Case "DIG"
                Return 6
            Case Else
                Return 0
        End Select
    End Function
    ''' <summary>
    ''' purpose is to find the amount of times t level was attempted in the 5 skill
    ''' </summary>
    ''' <returns></returns>
    Public Shared Function CountTextTypes() As Short
        ' Counts History entries with indicator 6 at levels 2 to 5, in either mode; entries at
        ' levels 1, 2 and 3 give 2.
        Dim Count As Integer = 0
        For Each act() As Object In History
            Dim indicator As Short = act(3)
            Dim level As Short = act(2)
            If indicator = 6 And level > 1 And level < 6 Then
                Count += 1

            End If
        Next
        Return Count
    End Function
    ''' <summary>
    ''' PURPOSE IS to make the writing samples sound a bit better
    ''' </summary>
    ''' <param name="txt"></param>
    Public Shared Function CleanWritingOutput(txt As String) As String
        ' Strips trailing spaces and trailing literal "\n" (a backslash followed by n, not a line
        ' break) until neither remains, then collapses runs of spaces. Example: "Hello  world \n"
        ' gives "Hello world".
        While txt.EndsWith(" ") Or txt.EndsWith("\n")
            If txt.EndsWith(" ") Then
                txt = txt.TrimEnd(" ")
            End If
            If txt.EndsWith("\n") Then
                ' The n is trimmed first so that the backslash before it becomes the last
                ' character and can be trimmed next.
                txt = txt.TrimEnd("n")
                txt = txt.TrimEnd("\")
            End If
        End While
        While txt.Contains("  ")
            txt = txt.Replace("  ", " ")
        End While
        Return txt
    End Function
    ''' <summary>
    ''' Purpose is to make a string that shows the history as well as what level you reached
    ''' </summary>
    ''' <returns></returns>
    Public Shared Function SummariseHistory() As String
        ' Lists each entry as its level followed by its indicator and a comma, so level 2 with
        ' indicator 5 gives "25," and level -1 with indicator 12 gives "-112,".
        Dim s As String = "History:"
        Try
            For Each act() As Object In History
                Dim Indicator As Short = act(3)
                Dim level As Short = act(2)
                s += $"{level}{Indicator},"

            Next
        Catch ex As Exception
            Return "Couldn't summarize history"
        End Try
        Return s
    End Function
    ''' <summary>
    ''' Purpose is to make an array containing all the recommendations
    ''' </summary>
    ''' <returns></returns>
    Public Shared Function CompileRecommendations() As String()
        ' Collects field names other than "" and "*", joined with "|", then splits them again; the
        ' trailing separator leaves an empty last element, and with nothing collected the result
        ' is one empty string. The local string hides the shared Recommendations array.
        Dim Recommendations As String = ""
        For Each act() As Object In History
            Dim Recommendation As String = act(7)
            If Not Recommendation = "*" And Not Recommendation = "" Then
                Recommendations += $"{Recommendation}|"
            End If
        Next
        Return Recommendations.Split("|")
    End Function
    ''' <summary>
    ''' Purpose is to check if the user has evidence for speaking
    ''' </summary>
    ''' <returns></returns>
    Public Shared Function HasSpeakingEvidence() As Boolean
        ' Speaking evidence needs section 1 finished and a speaking result recorded
        ' (HighestSpeaking not -1).
        If Not FinishedSection1 Then Return False
        If HighestSpeaking = -1 Then
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Purpose is to check if the user has evidence for Learning
    ''' </summary>
    ''' <returns></returns>
    Public Shared Function HasLearningEvidence() As Boolean
        ' Learning evidence needs section 1 finished and a learning plan with text.
        If Not FinishedSection1 Then Return False
        If LearningPlan = "" Then
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Purpose is to check if the user has done section 3
    ''' </summary>
    ''' <returns></returns>
    Public Shared Function FinishedSection3() As Boolean
        ' True when any History entry was logged as a guide page (mode 3).
        For Each act() As Object In History
            If act(5) = 3 Then
                Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Purpose is to check that the recommendations arent empty and also arent filled with stars
    ''' </summary>
    ''' <returns></returns>
    Public Shared Function RecommendationsAreReal(input() As String) As Boolean
        ' True when any string holds something other than stars and spaces; an empty array gives
        ' False.
        For Each str As String In input
            If Not str.Replace("*", "").Replace(" ", "") = "" Then Return True
        Next
        Return False
    End Function
End Class
