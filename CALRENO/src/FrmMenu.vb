' Controls a WebView2 window that shows local assessment pages and turns each page's short text
' messages into changes to the desktop state. Every message is read by its first character (the
' category) and second character (the action); the handler updates shared state such as credits,
' section flags, learning plan, writing task, recording and notes, and then navigates. All
' navigation goes through ChangeActivity, which sets ActivityMode and clears the note owner. Text
' bound for the next page is staged in Cargo by PrepareCargo and injected by TransportCargo once
' navigation completes. Saving writes the state field by field in a fixed order, and loading
' restores it through AssessmentState, RestoreAssessment and a load-count check against the credit
' document. Startup registers assembly resolution, builds the browser, loads settings and checks
' for updates.
Imports System.Text
Imports System.IO
Imports Microsoft.Web.WebView2.Core
Imports System.Reflection


Public Class FrmMenu

    '....................................GLOBAL VARIABLES.............................................
    Public Shared appDataPath As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
    ''' <summary>
    ''' Per-user data folder under roaming application data. It holds the autosave, the speaking
    ''' recording, the WebView2 user data, the update folder and the flag file that
    ''' VetSuspiciousLoad checks.
    ''' </summary>
    Public Shared DataRoot As String = Path.Combine(appDataPath, "CALRENO")
    Dim exePath As String = Assembly.GetExecutingAssembly().Location
    ''' <summary>
    ''' Base address of the virtual host that InitiateBrowser maps to LLN4U.Root. Each page address
    ''' is this value plus "content/" plus a relative path, and SaveAssessment strips that prefix so
    ''' a file stores only the relative path.
    ''' </summary>
    Public root As String = "https://app.calreno.local/"
    ''' <summary>
    ''' Set true only after a successful save or restore, and reset by every ChangeActivity. BtnMenu
    ''' therefore asks for confirmation whenever the page has changed since the last save.
    ''' </summary>
    Public SavedRecently As Boolean = False
    Public DoingActivities As Boolean = False
    ''' <summary>
    ''' Text waiting to be sent to the page that is loading. ChangeActivity empties it right after
    ''' setting Source when removeCargo is True, which happens before NavigationCompleted runs, so
    ''' that page receives nothing.
    ''' </summary>
    Private Cargo As String = ""
    ''' <summary>
    ''' 0 for menu or section 1 pages, 2 for section 2 and 3 for section 3. ChangeActivity derives
    ''' it from the path, and BtnNext and BtnBack branch on it. It is saved as a single byte.
    ''' </summary>
    Private ActivityMode As Byte = 0
    ''' <summary>
    ''' Read from CreditRegistry at load and passed to the opening page in its query string. Message
    ''' "00" lowers it by one.
    ''' </summary>
    Public Credits As Integer = 0
    Public Version As String = "3.0"
    ''' <summary>
    ''' Twelve random characters made each time a credit is spent. It is saved encrypted and is the
    ''' key that CheckForCheating and LoadScore look up in the credit document.
    ''' </summary>
    Public UserCode As String = ""
    ''' <summary>
    ''' Opening any section 1 or section 2 page sets this true. After a file load it is replaced by
    ''' the result of CheckForCheating, and VetSuspiciousLoad only counts loads while it is true.
    ''' </summary>
    Public LoadedBeforeAssessment = False
    Public VersionCode As String = ""
    ''' <summary>
    ''' Set when a credit is spent or when the user chooses to continue past a load prompt. Both
    ''' restart paths set it back to false.
    ''' </summary>
    Public PaidExtraCredit = False
    ''' <summary>
    ''' Stops the recording from being written to audio.wav more than once. InvalidateRecordingCache
    ''' and both restart paths clear it.
    ''' </summary>
    Dim AudioHasBeenDumped = False

    Public Event WebMessageReceived As EventHandler(Of CoreWebView2WebMessageReceivedEventArgs)


    '....................................START....................................................................
    Private Function MakeWebRoot(basepath) As String

        Try
            Dim FilePath As String = Path.GetDirectoryName(basepath) & "\"
            Return String.Format("file:///{0}", FilePath.Replace("\", "/"))
        Catch ex As Exception
            FrmDebug.FoundBug("Error#22: " & vbNewLine & ex.Message, "Go back to my last autosave", "")
            Return ""
        End Try

    End Function

    '............................TRANSFERRING DATA BETWEEN...................................................
    Private Sub MainScreen_NavigationCompleted(sender As Object, e As EventArgs) Handles MainScreen.NavigationCompleted
        ' Each completed navigation gives the new page its staged cargo.
        TransportCargo()
    End Sub
    Private Sub TransportCargo()

        Try

            ' Nothing is staged, so the page is left as it loaded.
            If Cargo = "" Then Exit Sub
            LogDebug("CARGO:'" & Cargo & "'")
            ' The script built by OfflineStorage.CargoScript from the cargo is run in the page.
            ' The call is not awaited, so this sub returns before the script runs.
            MainScreen.ExecuteScriptAsync(OfflineStorage.CargoScript(Cargo))
            Exit Sub


        Catch ex As Exception
            FrmDebug.FoundBug("Error#23: " & vbNewLine & ex.Message & vbLf & "cargo: '" & Cargo & "'", "Go back to my last autosave", "")
        End Try

    End Sub
    Private Sub MainScreen_WebMessageReceived(sender As Object, e As CoreWebView2WebMessageReceivedEventArgs) Handles MainScreen.WebMessageReceived
        ' Message protocol: character 0 picks the category, character 1 the action, and any
        ' remaining characters are payload. A message too short for the branch it selects throws
        ' inside the Try and is reported as Error#3.
        Dim msg As String = e.TryGetWebMessageAsString()
        LogDebug("msg: '" & msg & "'")

        Try
            ' A category character not listed here is ignored.
            Select Case msg.Chars(0)
                Case "0" 'RELATING TO PRIMARY FUNCTION ( 1st digit = 0)
                    Select Case msg.Chars(1)
                        'CASE 00: Opening menu
                        Case "0" 'Deduct Credits by one point
                            ' With Credits at 1, NewCredit is 0 and is allowed. With Credits at 0,
                            ' NewCredit is -1, which is refused before the registry is touched.
                            Dim NewCredit = Credits - 1
                            If NewCredit < 0 Then
                                MsgBox("Error: credits cannot be below 0", vbExclamation)
                            ElseIf CreditRegistry.UpdateCreditInformation(NewCredit, "") Then
                                Credits = NewCredit
                                PaidExtraCredit = True
                                StoreUserData(msg)

                                MenuButtons.Visible = True
                                ChangeActivity(SetMenuStatus, True)
                                DoingActivities = False

                                ' Each spent credit gets a new code, so later load counts and
                                ' progress checks are tied to this assessment.
                                UserCode = MakeRandomCode(12)
                            Else
                                Dim UhOh = "Uh oh! It looks as though there was an error updating your credits." & vbLf &
                                 vbLf &
                                 "Please contact Nortetra One for more assistance."
                                FrmDebug.FoundBug("Error#12: could not update credits", "Exit application", UhOh)
                            End If

                        Case "1" 'User has clicked on activities
                            ' Speaking needs both its checkboxes ticked. If it is off, learning is
                            ' tried next, and if that is also off the buttons are shown without
                            ' navigating.
                            If Settings.ChkOCM.Checked And Settings.ChkSpeaking.Checked Then
                                ' If recording cannot be set up, the page is told through an
                                ' optional global function. The && guard avoids a script error on
                                ' pages that do not define it.
                                If SetupRecording() Then
                                    DoingActivities = False
                                    MenuButtons.Visible = False
                                    ' The idle-check timer only runs while a recording is in
                                    ' progress; TimerSpk_Tick stops it otherwise.
                                    If IsRecording Then TimerSpk.Start()
                                    ChangeActivity("section1/Speaking/Speaking.html?g=" & Gender, True)
                                Else
                                    MainScreen.ExecuteScriptAsync("window.CALRENORecordingCancelled && window.CALRENORecordingCancelled();")
                                End If
                            ElseIf Settings.ChkLRG.Checked And Settings.ChkLRG01.Checked Then
                                ChangeActivity("section1/Learning/Learning.html", True)
                            Else
                                MenuButtons.Visible = True
                            End If

                        Case "2" 'Save user's speaking progress
                            DoingActivities = False
                            TimerSpk.Stop()
                            ' The recording is written to rec.wav before leaving the speaking
                            ' page.
                            SaveRecording(DataRoot & "\rec.wav")
                            ' The third character is a single digit level: "022" gives 2. A
                            ' non-digit throws and is reported. SaveAssessment stores this value
                            ' plus one, so -1 (no speaking) is saved as 0.
                            HighestSpeaking = Short.Parse(msg.Chars(2))
                            If Settings.ChkLRG.Checked And Settings.ChkLRG01.Checked Then
                                ChangeActivity("section1/Learning/Learning.html", True)
                            Else
                                ' With learning off, section 1 ends here. Next and Back are
                                ' disabled because the menu is not reached through them.
                                FinishedSection1 = True
                                ChangeActivity(SetMenuStatus, True)
                                MenuButtons.Visible = True
                                Me.BtnNext.Enabled = False
                                Me.BtnBack.Enabled = False
                            End If

                        Case "3" 'User is saving the setup for learning and writing
                            ' Payload layout is a digit, then text up to "|", then the plan.
                            ' "032x|[l1!]Read[l2!]Write" gives HighestLearning 2 and LearningPlan
                            ' "[l1!]Read[l2!]Write". Only the text up to a second "|" is kept.
                            HighestLearning = Byte.Parse(msg.Chars(2))
                            LearningPlan = msg.Split("|")(1)
                            ChangeActivity("section1/Writing/Writing.html?js=WTG01&industry=" & Industry, True)

                        Case "4" 'User is going to intro to section 2
                            DoingActivities = True
                            ChangeActivity("section2/intro/Intro.html?g=" & Gender, True)
                            Me.BtnBack.Enabled = Settings.ChkBack.Checked

                        Case "5" 'User is going to opnent converstaion
                            DoingActivities = True
                            FrmConsole.ShowDialog()
                            Me.Close()

                        Case "6" 'User has clicked on section 2
                            ' Section 2 needs at least one level enabled. NextSkill(0) returns
                            ' "Finished" when every activity is switched off.
                            If HasValidLevel() Then
                                Dim FirstSkill = NextSkill(0)
                                Dim FirstStartingLevel = FindStartingLevel()
                                LogDebug("Starting point: " & FirstStartingLevel)
                                If FirstSkill = "Finished" Then
                                    MsgBox("You have disabled all of the activities. Please go to settings and enable at least one activity.", vbExclamation)
                                Else
                                    DoingActivities = True
                                    ' The third character selects how much explanation the section
                                    ' 2 scenario pages show, through SetExplanation and
                                    ' AdjustPath.
                                    Explanation = SetExplanation(msg.Chars(2))
                                    ChangeActivity("section2/section2.html?js=" & MakeLvl2Code(FirstSkill, CStr(FirstStartingLevel), 1, 1, False), True)
                                    Me.BtnBack.Enabled = Settings.ChkBack.Checked
                                End If
                            Else
                                MsgBox("You have disabled all of the levels. Please go to settings and enable at least one level.", vbExclamation)
                            End If

                        Case "7" 'User has completed writing for task 1
                            ' Exactly "07" means task 1 was skipped. Otherwise "07Making tea/Boil
                            ' water" gives Type "Making tea" and Response "Making tea", newline,
                            ' "Boil water", so the purpose stays as the response's first line.
                            If msg = "07" Then
                                FinishedSection1 = True
                                MenuButtons.Visible = True
                                ChangeActivity(SetMenuStatus(), True)
                            Else
                                Dim output = CleanWritingOutput(msg.Substring(2))
                                Dim Type = output.Split("/")(0)
                                Dim Response = output.Replace("/", vbNewLine)
                                If Type <> "" Then
                                    ' Assigning rather than appending makes task 1 start a fresh
                                    ' WritingTask. The [h], [b] and [r] markers head lines joined
                                    ' with line feeds.
                                    WritingTask = "[h]Writing task 1" & vbLf &
                                              "[b]Type:" & vbLf &
                                              "[r]Procedural" & vbLf &
                                              "[b]Purpose:" & vbLf &
                                              "[r]Explain " & Type.ToLower & vbLf &
                                              "[b]Candidate response:" & vbLf &
                                              "[r]" & Response
                                Else
                                    WritingTask = ""
                                End If
                                ' The second writing page is opened with the candidate's name in
                                ' its query.
                                ChangeActivity("section1/Writing/Writing.html?js=WTG02&name=" & CandidateName, True)
                            End If

                        Case "8" 'User has completed writing for task 2
                            ' Unlike task 1, the purpose segment is cut off the response:
                            ' "08Complaint/Dear sir/Thanks" gives WritingType "Complaint" and
                            ' Response "Dear sir", newline, "Thanks". Section 1 is marked finished
                            ' before the text is built.
                            FinishedSection1 = True
                            MenuButtons.Visible = True
                            ChangeActivity(SetMenuStatus(), True)

                            Dim output = CleanWritingOutput(msg.Substring(2))
                            Dim WritingType = output.Split("/")(0)
                            Dim Response As String = ""
                            If output.Contains("/") Then
                                Dim PosOfFirstSlash = output.IndexOf("/")
                                Response = output.Substring(PosOfFirstSlash + 1).Replace("/", vbNewLine)
                            Else
                                Response = output
                            End If
                            ' An empty purpose appends nothing. If task 1 left WritingTask empty,
                            ' the appended text starts with two line feeds.
                            If WritingType <> "" Then
                                WritingTask &= vbLf & vbLf &
                                              "[h]Writing task 2" & vbLf &
                                              "[b]Type:" & vbLf &
                                              "[r]Email" & vbLf &
                                              "[b]Purpose:" & vbLf &
                                              "[r]" & WritingType & vbLf &
                                              "[b]Candidate response:" & vbLf &
                                              "[r]" & Response
                            End If

                    End Select


                ' Form answers. The marker may appear anywhere in the message; it is removed
                ' before the answer is stored and makes the form advance afterwards.
                Case "1" 'RELATING TO ADDING FORM INFORMATION ( 1st digit = 1)
                    Dim GoNext = False
                    If Not msg.Contains("[*next*]") Then

                    Else
                        msg = msg.Replace("[*next*]", "")
                        GoNext = True

                    End If

                    SetCurrentAnswer(msg, 2)
                    Me.BtnNext.Enabled = True
                    ' GoToNextActivity autosaves first, so the answer just stored is included in
                    ' that save.
                    If GoNext Then GoToNextActivity()

                Case "2" 'RELATING TO THE ASSESSOR SIDE
                    ' Any message starting with "2" opens the load dialog, whatever follows.
                    LoadAssessment()

                Case "3" 'USER WHEN DOING SECTION 3
                    ' Every section 3 message sets DoingActivities first, so AllowBackButton here
                    ' depends only on the setting.
                    DoingActivities = True
                    Me.BtnBack.Enabled = AllowBackButton()
                    Select Case msg.Chars(1)
                        Case "X" 'GOING TO SECTION 3 MENU
                            ChangeActivity("section3/intro/intro.html?g=" & Gender, False)

                        Case "Y" 'GOING TO SPECIFIC GUIDES
                            ' A plan that is only the first marker counts as no plan.
                            If LearningPlan = "[l1!]" Then LearningPlan = ""
                            ' Guides are offered in a fixed order: learning plan, then writing,
                            ' then speaking, else the results; GoToNextActivity follows the same order.
                            If LearningPlan <> "" Then
                                Dim code = "section3/section3.html?js=LRG01"
                                PrepareCargo(code)
                                ChangeActivity(code, False)
                                ' The buttons are enabled after ChangeActivity, which could
                                ' otherwise be left with Next disabled from the previous page.
                                BtnNext.Enabled = True
                                BtnBack.Enabled = True
                            ElseIf WritingTask <> "" Then
                                Dim code = "section3/section3.html?js=WTG01"
                                PrepareCargo(code)
                                ChangeActivity(code, False)
                                BtnNext.Enabled = True
                                BtnBack.Enabled = True
                            ElseIf HighestSpeaking > -1 Then
                                Dim code = "section3/section3.html?js=OCM01"
                                PrepareCargo(code)
                                ChangeActivity(code, False)
                                BtnNext.Enabled = True
                                BtnBack.Enabled = True
                            Else
                                ' With no guide content the candidate goes straight to the results
                                ' page that FinishSection3 returns.
                                ChangeActivity(FinishSection3(True), False)
                            End If

                        Case Else
                            ' Any other action character is a section 3 answer, stored with offset
                            ' 3 instead of the form offset 2.
                            SetCurrentAnswer(msg, 3)

                    End Select


                Case "M" 'FOR MUSIC AND OTHER SOUNDS
                    ' Audio is stopped for every "M" message, so a new loop never plays over an
                    ' old one. "M0" only needs this stop.
                    My.Computer.Audio.Stop()
                    Select Case msg.Chars(1)
                        Case "0" 'Stop music
                            My.Computer.Audio.Stop()
                        Case "1" 'Play music
                            My.Computer.Audio.Play(My.Resources.quiet, AudioPlayMode.BackgroundLoop)
                    End Select

                Case "R" 'FOR THE ASSESSOR'S FORM TO CHANGE
                    Select Case msg.Chars(1)
                        Case "1" 'Change the report 
                            ' The size dialog always runs before the report dialog.
                            RptSize.ShowDialog()
                            Report.ShowDialog()
                        Case "2" 'Update the learning plan
                            If Adjustments.ShowDialog = DialogResult.OK Then
                                ' The page first goes to the bare content address, then to the
                                ' rebuilt results page, and the cargo kept by removeCargo False is
                                ' also pushed to the page at once.
                                ChangeActivity("", False)
                                ChangeActivity(FinishSection3(False), False)
                                TransportCargo()
                            End If
                        Case "3"
                            If FrmBenchmarks.ShowDialog = DialogResult.OK Then
                                ChangeActivity("", False)
                                ChangeActivity(FinishSection3(True), False)
                            End If
                        Case "4" 'Restarting the assessment
                            RestartApp()
                    End Select

                Case "W" 'RELATING TO WRITING ACTIVITY
                    ' NavigateWriting turns the action character into a page path, and the cargo
                    ' is dropped.
                    ChangeActivity(NavigateWriting(msg.Chars(1)), True)

                Case "N" 'RELATING TO NOTES
                    Select Case msg.Chars(1)
                        Case "1"
                            ' AssessorNotes(0) names the guide a note belongs to; while it is set,
                            ' GoToNextActivity follows the guide order instead of the normal flow.
                            AssessorNotes(0) = "LRG"
                            ' Each guide has its own note slot, 1 to 3, while slot 0 is
                            ' overwritten by whichever guide sent a note last.
                            AssessorNotes(1) = msg.Substring(2)
                        Case "2"
                            AssessorNotes(0) = "WTG"
                            AssessorNotes(2) = msg.Substring(2)
                        Case "3"
                            AssessorNotes(0) = "OCM"
                            AssessorNotes(3) = msg.Substring(2)
                    End Select

                Case "V" 'VIDEO
                    'CUSTOMISED BUTTONS
                    If MainScreen.Source.AbsolutePath.Contains("/section1/Speaking/") Then
                        'Update the next back/next buttons
                        Me.BtnBack.Enabled = msg = "V1"
                        ' On speaking pages Back is enabled only for the exact message "V1" and
                        ' Next is always disabled. Video messages on other pages change nothing.
                        Me.BtnNext.Enabled = False
                    End If

                Case "C" 'CREDIT REGISTRY
                    GetCredits()

            End Select

        Catch ex As Exception
            FrmDebug.FoundBug("Error#3: " & vbNewLine & ex.Message & vbLf & "msg: '" & msg & "'", "Go back to my last autosave", "")
        End Try

    End Sub
    Public Sub GetCredits()
        ' Both dialogs must return OK. The restart then reloads the opening page with the current
        ' Credits and Version.
        If FrmCredits1.ShowDialog <> DialogResult.OK Then Exit Sub
        If CreditRegistry.ShowDialog() <> DialogResult.OK Then Exit Sub

        RestartApp()

    End Sub

    ''' <summary>
    ''' Maps the digit sent by message "06" to the explain value used in scenario pages. Any
    ''' character other than "0", "1" or "2" is treated like "1".
    ''' </summary>
    Function SetExplanation(v As Char)
        Select Case v
            Case "0"
                Return "none"
            Case "1"
                Return "some"
            Case "2"
                Return "all"
            Case Else
                Return "some"
        End Select
    End Function

    ''' <summary>
    ''' Keeps only keyboard characters plus the caller's accepted set. CRLF pairs are removed, tabs
    ''' become spaces, and any other character becomes " \n ". With accepted "", "a—b" gives "a \n
    ''' b". On failure it reports Error#4 and returns "".
    ''' </summary>
    Public Function PlainCharsOnly(input As String, accepted As String) As String
        Try

            Dim validChars = " 1234567890!@#$%^&*()-=_+qwertyuiop[]\asdfghjkl;'zxcvbnm,./QWERTYUIOP|ASDFGHJKL:" & Chr(34) & "ZXCVBNM<>?" & accepted
            Dim output = ""


            ' Only CRLF pairs are removed here, so a lone line feed fails the whitelist and
            ' becomes the " \n " marker.
            Dim temp = input.Replace(vbNewLine, "").Replace(vbTab, " ")

            For Each c In temp
                If validChars.Contains(c) Then
                    output &= c
                Else
                    output &= " \n "
                End If

            Next

            Return output
        Catch ex As Exception
            FrmDebug.FoundBug("Error#4 converting to plain characters: " & vbNewLine & ex.Message & vbLf & "msg: '" & input & "'", "Go back to my last autosave", "")
            Return ""

        End Try

    End Function

    ''' <summary>
    ''' Back is offered only when the setting allows it and an activity is in progress.
    ''' </summary>
    Function AllowBackButton() As Boolean
        If Not Settings.ChkBack.Checked Then Return False
        Return DoingActivities
    End Function

    ''' <summary>
    ''' True if any of the six level checkboxes is ticked.
    ''' </summary>
    Function HasValidLevel() As Boolean
        Return Settings.ChkPre1a.Checked Or
               Settings.ChkPre1b.Checked Or
               Settings.ChkLvl1.Checked Or
               Settings.ChkLvl2.Checked Or
               Settings.ChkLvl3.Checked Or
               Settings.ChkLvl4.Checked
    End Function

    ''' <summary>
    ''' Takes a screenshot of the browser area by copying pixels from the screen, so any window
    ''' overlapping it is captured too. It returns Nothing on failure, and that value is passed on
    ''' to NextActivity or NextGuide.
    ''' </summary>
    Function CaptureScreen() As Image
        Try
            Dim ctrl = MainScreen.Bounds
            ' Screen position is built from the form location plus fixed 8 and 32 pixel offsets
            ' plus the panel and browser offsets inside the form.
            ctrl.X = Location.X + 8 + PnlWhole.Location.X + MainScreen.Location.X
            ctrl.Y = Location.Y + 32 + PnlWhole.Location.Y + MainScreen.Location.Y
            Dim bmp As New Bitmap(ctrl.Width, ctrl.Height, Imaging.PixelFormat.Format32bppArgb)
            Using g = Graphics.FromImage(bmp)
                g.CopyFromScreen(ctrl.X, ctrl.Y, 0, 0, ctrl.Size, CopyPixelOperation.SourceCopy)
            End Using
            Return bmp
        Catch ex As Exception
            FrmDebug.FoundBug("Error#5: " & vbNewLine & ex.Message, "Go back to my last autosave", "")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Rewrites section 2 codes LRG101 to LRG105 to their scenario pages.
    ''' "section2/section2.html?js=LRG103" with Explanation "some" becomes
    ''' "section2/scenarios/LRG103/LRG103.html?explain=some". Any other text is returned unchanged.
    ''' </summary>
    Public Function AdjustPath(txt As String)
        If txt.Contains("js=LRG10") Then
            For i = 1 To 5
                If txt.Contains("js=LRG10" & i) Then
                    Return txt.Replace("section2.html?js=LRG10" & i, "scenarios/LRG10" & i & "/LRG10" & i & ".html?explain=" & Explanation)
                End If
            Next
        End If
        Return txt
    End Function

    Sub ChangeActivity(txt As String, removeCargo As Boolean)

        ' "restart" is a sentinel meaning reset, not a page.
        If txt = "restart" Then
            RestartApp()
            Exit Sub
        End If


        Try
            ' Every navigation clears the note owner, so the guide-order branch in GoToNextActivity
            ' only applies until the next page change.
            AssessorNotes(0) = ""
            ' Scenario rewriting runs before the mode checks so the rewritten path is the one
            ' tested.
            txt = AdjustPath(txt)

            LogDebug("URL:" & root & "content/" & txt)
            If txt.Contains("section3/") Then
                ActivityMode = 3
                ' Any existing recording parameter is stripped first. "?js=OCM01&recording=1"
                ' becomes "?js=OCM01&", then "?js=OCM01" after trimming, so revisiting never
                ' doubles the parameter.
                If txt.Contains("?js=OCM") Then txt = System.Text.RegularExpressions.Regex.Replace(txt, "([?&])recording=[^&#]*&?", "$1").TrimEnd("&"c, "?"c)
                ' The parameter is added only when a recording exists, after DumpAudioIfNeeded has
                ' written audio.wav into the folder served by the recording host.
                If txt.Contains("?js=OCM") AndAlso Recording.StoredRecording.Length > 0 Then
                    DumpAudioIfNeeded()
                    txt &= "&recording=1"
                End If
                ' The results page never gets cargo and never offers Next.
                If txt.Contains("?js=RPT") Then
                    removeCargo = True
                    BtnNext.Enabled = False

                End If

            ElseIf txt.Contains("section2/") Then
                ActivityMode = 2

            Else
                ActivityMode = 0

            End If
            ' Reaching section 1 or section 2 marks the assessment as started for the load checks.
            If txt.Contains("section2/") Or txt.Contains("section1/") Then LoadedBeforeAssessment = True
            SavedRecently = False


            ' A section 2 "finished" page is never shown. Section 2 is marked done and the menu
            ' opens instead, and SetMenuStatus also resets ActivityMode to 0.
            If txt.Contains("js=finished") And ActivityMode = 2 Then
                FinishedSection2 = True
                Me.BtnBack.Enabled = False
                MainScreen.Source = New Uri(root & "content/" & SetMenuStatus())
            Else
                MainScreen.Source = New Uri(root & "content/" & txt)
            End If
            ' Navigation completes after this sub returns, so clearing here stops TransportCargo
            ' from sending anything to the new page.
            If removeCargo Then Cargo = ""
            MainScreen.Focus()
        Catch ex As Exception
            FrmDebug.FoundBug("Error#6: " & vbNewLine & ex.Message & vbLf & "txt: '" & txt & "'", "Go back to my last autosave", "")
        End Try


    End Sub


    '............................SAVING AND LOADING...................................
    Private Sub ClickSaveAssessment(sender As Object, e As EventArgs) Handles BtnSave.Click
        ' The candidate name is offered as the default file name.
        DlgSave.FileName = LLN4U.CandidateName
        If DlgSave.ShowDialog() = DialogResult.OK Then SaveAssessment(DlgSave.FileName, True)
    End Sub
    Public Function AutoSave() As Boolean
        ' Autosave always overwrites the same file in DataRoot. GoToNextActivity does not advance
        ' if this fails.
        Dim AutoSaveFile = DataRoot & "\autosave.lln"
        Return SaveAssessment(AutoSaveFile, True)


    End Function


    ''' <summary>
    ''' Enc and Dec wrap CopyProtection with a fixed key string. They are used for the user and
    ''' version codes in saved files.
    ''' </summary>
    Public Function Enc(txt As String) As String
        Return CopyProtection.EncryptText(txt, "HDrhdLpuSU")
    End Function

    Public Function Dec(txt As String) As String
        Return CopyProtection.DecryptText(txt, "HDrhdLpuSU")

    End Function


    ''' <summary>
    ''' Writes the assessment in a fixed binary order that AssessmentState.Read must follow field
    ''' for field. It returns True only if WriteAtomic completes without an exception; any error
    ''' returns False, with a message box when AlertIfError is set.
    ''' </summary>
    Function SaveAssessment(filepath As String, Optional AlertIfError As Boolean = False) As Boolean

        ' Cleared first, so a failed save never leaves SavedRecently true.
        SavedRecently = False

        Try
            ' The BinaryWriter leaves the stream open, so closing the stream stays with
            ' WriteAtomic, which owns it.
            OfflineStorage.WriteAtomic(filepath, Sub(stream As FileStream)
                                                     Using writer As BinaryWriter = New BinaryWriter(stream, Encoding.UTF8, True)
                                                         LogDebug("SAVING...")

                                                         '***code version - to ensure all this matches***
                                                         'NOTE: any elements added need to match the DeclareVariable in LoadAssessment
                                                         LogDebug(" > 0-14")
                                                         ' Each string is written with a length prefix in
                                                         ' UTF-8. This header string marks the file format.
                                                         writer.Write("CALRENO v1.15")

                                                         'current screen
                                                         writer.Write(MainScreen.Source.ToString.Replace(root & "content/", ""))

                                                         'candidate necessities
                                                         writer.Write(CandidateName)
                                                         writer.Write(GuideName)
                                                         writer.Write(DateStr)
                                                         writer.Write(Industry)
                                                         writer.Write(Gender)

                                                         'Credit information
                                                         writer.Write(Enc(UserCode))
                                                         ' Both codes are stored encrypted. Only UserCode is
                                                         ' restored on load; the saved VersionCode is
                                                         ' compared with this machine's by CheckForCheating.
                                                         writer.Write(Enc(VersionCode))

                                                         'current activity information
                                                         writer.Write(DoingActivities)
                                                         writer.Write(BtnBack.Enabled)

                                                         'Candidate type requirements
                                                         writer.Write(Cargo)

                                                         'benchmarks
                                                         writer.Write(FrmBenchmarks.CourseName)
                                                         ' The six benchmark strings are parsed with the
                                                         ' current culture. A non-numeric entry throws and
                                                         ' aborts the whole save.
                                                         writer.Write(Single.Parse(FrmBenchmarks.BenchmarkSummary(0)))
                                                         writer.Write(Single.Parse(FrmBenchmarks.BenchmarkSummary(1)))
                                                         writer.Write(Single.Parse(FrmBenchmarks.BenchmarkSummary(2)))
                                                         writer.Write(Single.Parse(FrmBenchmarks.BenchmarkSummary(3)))
                                                         writer.Write(Single.Parse(FrmBenchmarks.BenchmarkSummary(4)))
                                                         writer.Write(Single.Parse(FrmBenchmarks.BenchmarkSummary(5)))
                                                         writer.Write(FrmBenchmarks.BenchmarkStr)

                                                         'assessor notes
                                                         writer.Write(AssessorNotes(0))
                                                         writer.Write(AssessorNotes(1))
                                                         writer.Write(AssessorNotes(2))
                                                         writer.Write(AssessorNotes(3))

                                                         '******ASSESSOR FORM SECTION******
                                                         LogDebug(" > 16")

                                                         ' No count is written before the settings, so the
                                                         ' reader must know how many items SaveSettings
                                                         ' yields.
                                                         For Each item In Settings.SaveSettings
                                                             writer.Write(item)

                                                         Next

                                                         LogDebug(" > 17")

                                                         LogDebug(" > 18-24")

                                                         writer.Write(LearningPlan)
                                                         writer.Write(WritingTask)
                                                         writer.Write(FinishedSection1)
                                                         writer.Write(FinishedSection2)
                                                         ' -1 is stored as 0 and 3 as 4, which keeps the
                                                         ' value within a byte.
                                                         writer.Write(Byte.Parse(HighestSpeaking + 1))
                                                         writer.Write(HighestLearning)

                                                         writer.Write(ActivityMode)

                                                         '******AUDIO FILES SECTION******

                                                         LogDebug(" > 25")
                                                         Dim samplesLength As Integer = Recording.StoredRecording.Length
                                                         ' The recording section is a True flag, an Int32
                                                         ' length and the raw bytes, or a single False when
                                                         ' there is no recording.
                                                         If samplesLength > 0 Then
                                                             writer.Write(True)
                                                             writer.Write(samplesLength)
                                                             writer.Write(Recording.StoredRecording)
                                                         Else
                                                             writer.Write(False)
                                                         End If

                                                         '******SAVED DATA FROM PREVIOUS QUESTIONS SECTION******

                                                         LogDebug(" > 25")
                                                         ' Each stored history row is preceded by True, and
                                                         ' the list ends with a single False. Rows with an
                                                         ' empty first field are skipped.
                                                         For Each RowArr In History
                                                             If Not RowArr(0) = Nothing Then


                                                                 writer.Write(True)
                                                                 writer.Write(Short.Parse(RowArr(0)))
                                                                 writer.Write(Boolean.Parse(RowArr(1)))
                                                                 writer.Write(Short.Parse(RowArr(2)))
                                                                 writer.Write(Short.Parse(RowArr(3)))
                                                                 writer.Write(Byte.Parse(RowArr(5)))

                                                                 Dim skill As String = RowArr(6)
                                                                 Dim lvl As String = RowArr(7)
                                                                 Dim qid As String = RowArr(8)
                                                                 Dim ans As String = RowArr(9)

                                                                 ' Empty level and question ID values are stored as
                                                                 ' "*".
                                                                 If lvl = "" Then lvl = "*"
                                                                 If lvl = "" Then lvl = "*"
                                                                 If qid = "" Then qid = "*"
                                                                 writer.Write(skill)
                                                                 writer.Write(lvl)
                                                                 writer.Write(qid)
                                                                 writer.Write(ans)

                                                                 ' BmpToBytes disposes the bitmap it receives, so a
                                                                 ' copy is encoded and the image held in History
                                                                 ' stays usable.
                                                                 Dim bmp As Bitmap = CType(RowArr(4), Bitmap)
                                                                 Dim tempBMP As New Bitmap(bmp)
                                                                 Dim bytes() = BmpToBytes(tempBMP)
                                                                 writer.Write(bytes.Length)
                                                                 writer.Write(bytes)

                                                             End If
                                                         Next
                                                         LogDebug(" > DONE")
                                                         ' End-of-history marker that the reader stops on.
                                                         writer.Write(False)
                                                     End Using
                                                 End Sub)

            ' Set only after the whole file has been written.
            SavedRecently = True

            Return True

        Catch ex As Exception
            If AlertIfError Then
                MsgBox("The assessment could not be saved. The previous saved file has been preserved." & vbNewLine & ex.Message, vbExclamation, "Problem saving")
            End If
            Return False
        End Try

    End Function

    Private Function CheckBitmap(img As Bitmap) As String
        Try
            Return img.Size.ToString
        Catch
            Return "No image!"
        End Try
    End Function


    Sub LoadAssessment()
        If DlgLoad.ShowDialog() = DialogResult.OK Then LoadFile(DlgLoad.FileName)

    End Sub

    Sub LoadFile(filename As String)

        Try
            ' Restore happens while the state is open. LoadedBeforeAssessment is then replaced by
            ' CheckForCheating's answer, overriding what ChangeActivity set during the restore.
            ' Any failure shows ErrorLoading, and audio stops either way.
            Using state = AssessmentState.Read(filename)
                RestoreAssessment(state)
                LoadedBeforeAssessment = CheckForCheating(state.VersionCode)
            End Using
            VetSuspiciousLoad()

        Catch
            ErrorLoading()

        Finally
            My.Computer.Audio.Stop()

        End Try

    End Sub

    ''' <summary>
    ''' Applies a loaded state to the form: it stops the speaking timer and clears the old
    ''' assessment before assigning fields, then navigates to the saved page.
    ''' </summary>
    Friend Sub RestoreAssessment(state As AssessmentState)
        OfflineStorage.EnsureDirectories()
        TimerSpk.Stop()
        ClearForAssessment()

        CandidateName = state.Candidate
        GuideName = state.Guide
        DateStr = state.AssessmentDate
        Industry = state.Industry
        Gender = state.Gender

        ' VersionCode is not restored and keeps this machine's value.
        UserCode = state.UserCode

        FrmBenchmarks.CourseName = state.CourseName
        FrmBenchmarks.BenchmarkSummary = state.Benchmarks
        FrmBenchmarks.BenchmarkStr = state.BenchmarkString

        Settings.LocalSettings(state.Settings)

        LearningPlan = state.LearningPlan
        WritingTask = state.WritingTask
        FinishedSection1 = state.FinishedSection1
        FinishedSection2 = state.FinishedSection2
        HighestSpeaking = state.HighestSpeaking
        HighestLearning = state.HighestLearning
        Recording.StoredRecording = state.Recording

        ' The form gets its own copy of the rows, and the state's list is emptied so History is
        ' the only list holding them.
        History = New List(Of Object())(state.History)
        state.History.Clear()
        ' A fresh ten-slot answer with a blank image in slot 4, matching the history row layout in
        ' which slot 4 is the screenshot.
        CurrentAnswer = {Nothing, Nothing, Nothing, Nothing, My.Resources.blank, Nothing, Nothing, Nothing, Nothing, Nothing}

        ' Cargo is set before navigating and removeCargo is False, so the saved cargo reaches the
        ' restored page.
        Cargo = state.Cargo
        ChangeActivity(state.Screen, False)

        ' Assigned after ChangeActivity because ChangeActivity clears slot 0; this keeps the saved
        ' note owner.
        AssessorNotes = state.Notes

        ' These override the values ChangeActivity derived, so the restored buttons and mode match
        ' the saved file.
        ActivityMode = state.ActivityMode
        DoingActivities = state.DoingActivities
        Me.BtnBack.Enabled = state.BackEnabled
        ' Next is enabled only in section 3 and never on the results page.
        Me.BtnNext.Enabled = (ActivityMode = 3) AndAlso Not state.Screen.Contains("js=RPT")
        MenuButtons.Visible = True

        ' The results page needs PrepareResults to rebuild its content.
        If state.Screen.Contains("js=RPT") Then PrepareResults()

        SavedRecently = True

    End Sub


    ''' <summary>
    ''' Without the CALRENO.hwl file every load prompts; with it, only a started assessment prompts,
    ''' and only from the fifth load by this user code.
    ''' </summary>
    Public Sub VetSuspiciousLoad()
        If File.Exists(DataRoot & "\CALRENO.hwl") Then
            If LoadedBeforeAssessment Then
                ' LoadScore adds one to this user's count and returns it. The first load returns
                ' 1, so loads 1 to 4 pass without a prompt.
                Dim FreeLoads = 4
                If LoadScore() > FreeLoads Then
                    ' "restart" resets the app; any other answer continues and marks the extra
                    ' credit as paid.
                    If ShowTheFish("proceed") = "restart" Then
                        RestartApp()
                    Else
                        PaidExtraCredit = True
                    End If
                End If
            End If
        Else
            If ShowTheFish("proceed") = "restart" Then
                RestartApp()
            Else
                PaidExtraCredit = True
            End If

        End If
    End Sub

    Sub ErrorLoading()
        With FrmDebugLoad
            .Text = "Problem loading"
            .TxtMsg.Text = "Our apologies. We are unable to read this CALRENO assessment file." & vbLf & vbLf &
                        "Files must be saved in version 1.15 of CALRENO." & vbLf & vbLf &
                        "Please contact Nortetra One if you need to recover this file."
            .BtnCancel.Text = "Cancel loading"
            .ShowDialog()
        End With
    End Sub

    ''' <summary>
    ''' Encodes the bitmap as JPEG and disposes the bitmap it was given. On any failure it returns
    ''' an empty array, so SaveAssessment writes length 0.
    ''' </summary>
    Private Function BmpToBytes(bmp As Bitmap) As Byte()
        Try
            Dim tempByteStream As New MemoryStream
            bmp.Save(tempByteStream, System.Drawing.Imaging.ImageFormat.Jpeg)
            BmpToBytes = tempByteStream.GetBuffer
            bmp.Dispose()
            tempByteStream.Close()
        Catch
            BmpToBytes = {}
        End Try
    End Function
    ''' <summary>
    ''' The memory stream is left open because GDI+ needs the source stream for the life of the
    ''' image. Failure reports Error#13 and returns Nothing.
    ''' </summary>
    Private Function BytesToImg(bmpBytes As Byte()) As Image
        Try
            Return Image.FromStream(New MemoryStream(bmpBytes))
        Catch ex As Exception
            FrmDebug.FoundBug("Error#13: " & vbNewLine & ex.Message, "Go back to my last autosave", "")
            Return Nothing
        End Try
    End Function

    '............................WINDOW FEATURES...................................
    Private Sub BaseResize(sender As Object, e As EventArgs) Handles MyBase.Resize
        ' Panel width shrinks from 90% to 80% as the window grows toward the full working area. A
        ' window as wide as a 1920-pixel working area gives scaleFactor 1, resizeBy 0.8 and a
        ' 1536-pixel panel. The browser is always kept at 2:1 with the buttons below it.
        Dim scaleFactor = Me.Width / My.Computer.Screen.WorkingArea.Width
        Dim limitResize = 0.2
        Dim resizeBy = 1 - (limitResize * scaleFactor)

        PnlWhole.Width = Me.Width * resizeBy
        PnlWhole.Left = ((Me.Width / 2) - (PnlWhole.Width / 2)) - 7
        Dim wholeRatio = PnlWhole.Width / PnlWhole.Height
        Dim goalRatio = 1.69
        ' A panel wider than 1.69:1 fills the height: 1536 by 800 with 50-pixel buttons gives a
        ' browser 750 high, 1500 wide and 18 from the left. Otherwise the browser fills the width
        ' and is centred vertically.
        If wholeRatio > goalRatio Then
            MainScreen.Height = PnlWhole.Height - MenuButtons.Height
            MainScreen.Width = MainScreen.Height * 2
            MainScreen.Top = 0
            MainScreen.Left = ((PnlWhole.Width / 2) - (MainScreen.Width / 2))
            MenuButtons.Top = (PnlWhole.Height - MenuButtons.Height)
        Else
            MainScreen.Width = PnlWhole.Width
            MainScreen.Height = MainScreen.Width / 2
            MainScreen.Left = 0
            MainScreen.Top = (PnlWhole.Height / 2) - (MainScreen.Height / 2) - (MenuButtons.Height / 2)
            MenuButtons.Top = MainScreen.Top + MainScreen.Height
        End If
        MenuButtons.Left = MainScreen.Left
        MenuButtons.Width = MainScreen.Width

    End Sub

    Private Sub BtnNext_Click(sender As Object, e As EventArgs) Handles BtnNext.Click
        GoToNextActivity()


    End Sub

    Private Sub GoToNextActivity()
        ' A failed autosave blocks moving forward, so progress is never left unsaved.
        If AutoSave() = False Then Exit Sub
        If AssessorNotes(0) = "" Then
            Try
                Select Case ActivityMode
                    Case 2
                        ' Multiple answers are logged before NextActivity takes the screenshot and
                        ' picks the next page.
                        If SplitAnswers.Length > 1 Then LogMultiple()
                        Dim NewActivity = "section2/" & NextActivity(CaptureScreen)
                        ' A "Finished" result sends the candidate to the menu with both buttons
                        ' off.
                        If NewActivity.Contains("s=Finished") Then
                            NewActivity = SetMenuStatus()
                            Me.BtnNext.Enabled = False
                            Me.BtnBack.Enabled = False
                        Else
                            Me.BtnNext.Enabled = False
                            Me.BtnBack.Enabled = Settings.ChkBack.Checked
                        End If
                        ChangeActivity(NewActivity, True)

                    Case 3
                        ' In section 3 the next guide gets its cargo first, and removeCargo False
                        ' keeps that cargo for the page.
                        Dim NewActivity = NextGuide(CaptureScreen)
                        PrepareCargo(NewActivity)
                        ChangeActivity(NewActivity, False)

                End Select
            Catch ex As Exception
                FrmDebug.FoundBug("Error#14: " & vbNewLine & ex.Message, "Go back to my last autosave", "")

            End Try

        Else
            ' This local root is a relative guide path and hides the form's root field inside this
            ' branch.
            Dim root = "section3/section3.html?js="
            Select Case AssessorNotes(0)
                Case "LRG"
                    If WritingTask <> "" Then
                        ' Guide order is learning, writing, speaking, then results, skipping any
                        ' guide with no content, the same order message "3Y" uses.
                        PrepareCargo("js=WTG")
                        ChangeActivity(root & "WTG01", False)
                    ElseIf HighestSpeaking > -1 Then
                        PrepareCargo("js=OCM")
                        ChangeActivity(root & "OCM01", False)
                    Else
                        ChangeActivity(FinishSection3(True), True)
                    End If

                Case "WTG"
                    If HighestSpeaking > -1 Then
                        PrepareCargo("js=OCM")
                        ChangeActivity(root & "OCM01", False)
                    Else
                        ChangeActivity(FinishSection3(True), True)
                    End If

                Case "OCM"
                    ChangeActivity(FinishSection3(True), True)

            End Select

        End If

    End Sub

    ''' <summary>
    ''' Stages the text a section 3 page needs. The specific learning codes are tested before the
    ''' general one.
    ''' </summary>
    Private Sub PrepareCargo(NewActivity As String)


        Try
            If NewActivity.Contains("js=LRG01") Then
                Cargo = TransportLearningPlan(1)
            ElseIf NewActivity.Contains("js=LRG02") Then
                Cargo = TransportLearningPlan(2)
            ElseIf NewActivity.Contains("js=LRG00") Then
                Cargo = TransportLearningPlan(0)
            ElseIf NewActivity.Contains("js=LRG") Then
                Cargo = TransportLearningPlan(3)
            ElseIf NewActivity.Contains("js=WTG") Then
                Cargo = TransportWritingTask()

            ElseIf NewActivity.Contains("js=OCM") Then
                ' Speaking pages get no cargo; the audio file is written instead and Cargo keeps
                ' its previous value.
                DumpAudioIfNeeded()

            End If
        Catch ex As Exception
            FrmDebug.FoundBug("Error#15: " & vbNewLine & ex.Message & vbLf & "NewActivity: '" & NewActivity & "'", "Go back to my last autosave", "")

        End Try

    End Sub

    Public Sub InvalidateRecordingCache()
        AudioHasBeenDumped = False
    End Sub

    ''' <summary>
    ''' Writes the stored recording to the audio folder that the recording host serves, at most once
    ''' until the flag is cleared.
    ''' </summary>
    Private Sub DumpAudioIfNeeded()
        If AudioHasBeenDumped Then Return
        OfflineStorage.EnsureDirectories()
        If StoredRecording.Length > 0 Then
            Dim audioFile = IO.Path.Combine(DataRoot, "section3", "audio", "audio.wav")
            OfflineStorage.WriteAtomic(audioFile, Sub(stream) stream.Write(StoredRecording, 0, StoredRecording.Length))
        End If
        ' The flag is set even when there was no recording, so a recording made later is not
        ' written until InvalidateRecordingCache or a restart.
        AudioHasBeenDumped = True
    End Sub


    ''' <summary>
    ''' Section 0 returns the whole plan without markers. Otherwise "[l1!]Read[l2!]Write" splits
    ''' into "", "Read" and "Write", and section 1 gives "Read". A missing goal index throws,
    ''' reports Error#17 and returns "".
    ''' </summary>
    Private Function TransportLearningPlan(section As Byte) As String
        Try
            If section = 0 Then
                Dim temp = LearningPlan.Replace("[l1!]", "").Replace("[l2!]", "").Replace("[l3!]", "")
                Return CandidateName & "'s Learning Plan \n \n " & temp
            Else
                ' Each marker is swapped for a single character so one Split call cuts the plan
                ' into goals.
                Dim temp = LearningPlan.Replace("[l1!]", "⓿").Replace("[l2!]", "⓿").Replace("[l3!]", "⓿").Split("⓿")
                Dim Goal = temp(section).Replace("'", "\'")
                Return CandidateName & "'s Learning Plan \n \n " & temp(section)
            End If

        Catch ex As Exception
            FrmDebug.FoundBug("Error#17: " & vbNewLine & ex.Message, "Go back to my last autosave", "")
            Return ""

        End Try

    End Function

    ''' <summary>
    ''' Builds the writing guide cargo with a "[t]" heading line and the trailing markers trimmed.
    ''' </summary>
    Private Function TransportWritingTask() As String
        Try
            ' Only CRLF pairs, such as those from the "/" replacements, become " \n "; the line
            ' feeds between heading lines are left as they are.
            Dim temp = WritingTask.Replace(vbNewLine, " \n ")
            Dim transport = "[t] " & CandidateName & "'s writing tasks: \n " & temp
            Return CleanWritingOutput(transport)
        Catch ex As Exception
            FrmDebug.FoundBug("Error#18: " & vbNewLine & ex.Message, "Go back to my last autosave", "")
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Repeatedly strips trailing spaces and literal "\n" markers: "Hi \n \n " becomes "Hi".
    ''' </summary>
    Private Function CleanWritingOutput(txt As String) As String
        While txt.EndsWith(" ") Or txt.EndsWith("\n")
            If txt.EndsWith(" ") Then txt = txt.TrimEnd(" ")
            If txt.EndsWith("\n") Then
                txt = txt.TrimEnd("n")
                txt = txt.TrimEnd("\")
            End If
        End While
        Return txt
    End Function

    ''' <summary>
    ''' A menu flag is 1 when that section is open: s1 and s2 while unfinished, s3 once either is
    ''' finished. Finishing section 1 alone gives s1=0, s2=1, s3=1. Building the address also stops
    ''' audio and leaves activity mode.
    ''' </summary>
    Private Function SetMenuStatus() As String
        Try

            My.Computer.Audio.Stop()
            Dim S1 = BoolToByte(Not FinishedSection1)
            Dim S2 = BoolToByte(Not FinishedSection2)
            Dim S3 = BoolToByte(FinishedSection1 Or FinishedSection2)

            ActivityMode = 0
            DoingActivities = False

            Return "main/menu/menu.html?s1=" & S1 & "&s2=" & S2 & "&s3=" & S3 & "&g=" & Gender
        Catch ex As Exception
            FrmDebug.FoundBug("Error#19: " & vbNewLine & ex.Message, "Go back to my last autosave", "")
            Return ""

        End Try

    End Function


    Private Function BoolToByte(input As Boolean) As Byte
        If input Then Return 1
        Return 0
    End Function

    ''' <summary>
    ''' Enabled buttons get the light fill and disabled ones the darker fill. Load applies the same
    ''' colours for the starting state.
    ''' </summary>
    Private Sub Btn_EnabledChanged(sender As Object, e As EventArgs) Handles BtnNext.EnabledChanged, BtnBack.EnabledChanged, BtnSave.EnabledChanged
        If sender.Enabled Then
            sender.BackColor = Color.FromArgb(&HEF, &HE4, &HD0)
        Else
            sender.BackColor = Color.FromArgb(&HBE, &HB5, &HA6)
        End If
    End Sub

    Private Sub BtnSettings_Click(sender As Object, e As EventArgs) Handles BtnSettings.Click
        Try
            ' Shift-click opens the console without blocking the form. After the settings dialog
            ' closes, Back is re-evaluated against the new setting. Any exception shows the
            ' settings error dialog.
            If My.Computer.Keyboard.ShiftKeyDown Then
                FrmConsole.Show()
            Else
                Settings.ShowDialog()
                Me.BtnBack.Enabled = AllowBackButton()
            End If

        Catch
            FrmDebugSettings.ShowDialog()
        End Try

    End Sub

    Private Sub BtnBack_Click(sender As Object, e As EventArgs) Handles BtnBack.Click
        ' Speaking pages handle Back themselves, so the page script is called and the form does
        ' nothing more.
        If MainScreen.Source IsNot Nothing AndAlso MainScreen.Source.AbsolutePath.Contains("/section1/Speaking/") Then
            MainScreen.ExecuteScriptAsync("if (window.CALRENOSpeaking && CALRENOSpeaking.navigation) CALRENOSpeaking.navigation.back();")
            Exit Sub
        End If
        Try


            Select Case ActivityMode
                Case 2
                    Dim newActivity = PreviousActivity()
                    ' "[mnu]" means the first activity was reached and Back leads to the menu.
                    If newActivity = "[mnu]" Then
                        newActivity = SetMenuStatus()
                        Me.BtnNext.Enabled = False
                        Me.BtnBack.Enabled = False
                    Else
                        newActivity = "section2/" & newActivity
                    End If
                    ChangeActivity(newActivity, True)
                Case 3
                    ' Section 3 guide codes get the page prefix and their cargo before navigating.
                    Dim newActivity = PreviousGuide()
                    If newActivity = "[mnu]" Then
                        newActivity = SetMenuStatus()
                        Me.BtnNext.Enabled = False
                        Me.BtnBack.Enabled = False
                    Else
                        newActivity = "section3/section3.html?js=" & newActivity
                        Me.BtnNext.Enabled = True
                    End If
                    PrepareCargo(newActivity)
                    ChangeActivity(newActivity, False)
            End Select

        Catch ex As Exception
            FrmDebug.FoundBug("Error#20: " & vbNewLine & ex.Message, "Go back to my last autosave", "")
        End Try
    End Sub

    Private Sub BtnMenu_Click(sender As Object, e As EventArgs) Handles BtnMenu.Click
        ' Skip the warning when nothing changed since the last save or restore.
        If SavedRecently Then
            RestartApp()
        ElseIf MsgBox("Are you sure you want to go back to the main menu? You will lose any progress that you haven't saved.", vbYesNo, "Main menu") = vbYes Then
            RestartApp()
        End If
    End Sub

    ''' <summary>
    ''' Shared version of RestartApp that works through the default form instance. Any field reset
    ''' here must also be reset in RestartApp, and the reverse.
    ''' </summary>
    Public Shared Sub RestartFromAway()
        Try
            With FrmMenu
                .LoadedBeforeAssessment = False
                .SavedRecently = False
                .DoingActivities = False
                .Cargo = ""
                .ActivityMode = 0
                .AudioHasBeenDumped = False
                .PaidExtraCredit = False

                ResetVariables()
                FrmBenchmarks.ResetBenchmarks()

                .MenuButtons.Visible = False
                .MainScreen.Source = New Uri(.root & "content/main/opening/opening.html?credits=" & .Credits & "&version=" & .Version)

                Settings.LoadSettings()

                My.Computer.Audio.Play(My.Resources.loud, AudioPlayMode.BackgroundLoop)

            End With
        Catch ex As Exception
            FrmDebugStartup.ShowDialog()
            Application.Exit()

        End Try

    End Sub

    ''' <summary>
    ''' Resets every assessment field, then reloads the opening page with the current credits,
    ''' settings and opening music. Failure shows the startup error and exits.
    ''' </summary>
    Private Sub RestartApp()
        Try
            LoadedBeforeAssessment = False
            SavedRecently = False
            DoingActivities = False
            Cargo = ""
            ActivityMode = 0
            AudioHasBeenDumped = False
            PaidExtraCredit = False
            ResetVariables()
            FrmBenchmarks.ResetBenchmarks()
            MenuButtons.Visible = False
            MainScreen.Source = New Uri(root & "content/main/opening/opening.html?credits=" & Credits & "&version=" & Version)
            Settings.LoadSettings()
            My.Computer.Audio.Play(My.Resources.loud, AudioPlayMode.BackgroundLoop)
        Catch ex As Exception
            FrmDebugStartup.ShowDialog()
            Application.Exit()

        End Try

    End Sub

    Private Sub MainScreen_CoreWebView2Ready(sender As Object, e As EventArgs)
        MainScreen.CoreWebView2.Settings.AreDefaultContextMenusEnabled = False
    End Sub

    ''' <summary>
    ''' Order matters: assembly resolution is registered before the browser is built, so the
    ''' WebView2 libraries in the drivers folder can be found. Any failure shows the startup error
    ''' and exits.
    ''' </summary>
    Private Sub FrmMenu_Load(sender As Object, e As EventArgs) Handles Me.Load

        Try
            OfflineStorage.EnsureDirectories()

            'TRANSFERRING DATA
            Credits = CreditRegistry.FindCurrentCredits()
            VersionCode = CreditRegistry.FindVersionCode()

            'WINDOW PROPERTIES
            Me.Text = "CALRENO v" & Version
            ' EnabledChanged does not fire for the initial state, so the colours are applied here
            ' once.
            For Each btn In {BtnBack, BtnSettings, BtnSave, BtnMenu, BtnNext}
                With btn
                    .BackColor = If(.Enabled, Color.FromArgb(&HEF, &HE4, &HD0), Color.FromArgb(&HBE, &HB5, &HA6))
                    .ForeColor = Color.FromArgb(&H35, &H2B, &H25)
                    .FlatAppearance.BorderColor = Color.FromArgb(&H8F, &H77, &H5B)
                End With
            Next

            'STARTING MENU
            InitiateAssemblies()
            ' This Async Sub returns at its first Await, so loading carries on before the browser
            ' is ready.
            InitiateBrowser()
            Settings.LoadSettings()
            My.Computer.Audio.Play(My.Resources.loud, AudioPlayMode.BackgroundLoop)
            CheckForUpdates()

            ClearGarbage()

        Catch
            FrmDebugStartup.ShowDialog()
            Application.Exit()

        End Try

    End Sub

    Sub ClearGarbage()

        Try
            'Remove the folder containing the updated files (if it exists)
            Dim folder = DataRoot & "\update"
            If Directory.Exists(folder) Then Directory.Delete(folder, True)
        Catch ex As Exception

        End Try


    End Sub

    Function IsValidVersion(txt As String) As Boolean

        Dim CurrentVersion As System.Version = Nothing
        Return OfflineStorage.TryVersion(txt, CurrentVersion)


    End Function

    Public Sub InitiateAssemblies()
        ' Runs only when the runtime cannot find an assembly by itself.
        AddHandler AppDomain.CurrentDomain.AssemblyResolve, AddressOf HandleAssemblyResolve
    End Sub

    Private Function HandleAssemblyResolve(sender As Object, args As ResolveEventArgs) As Assembly
        ' Looks in the drivers folder by simple name only, ignoring version. Returning Nothing
        ' lets the normal load failure go ahead.
        Dim requestedName = New AssemblyName(args.Name)
        Dim dllPath = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "drivers", requestedName.Name & ".dll")
        Return If(File.Exists(dllPath), Assembly.LoadFrom(dllPath), Nothing)
    End Function


    ''' <summary>
    ''' Loads each WebView2 library from the drivers folder in advance and logs its identity. A
    ''' failure is logged and the loop goes on to the next library.
    ''' </summary>
    Public Sub InitiateAssemblies2()
        LogDebug("Initiating assemblies")
        Dim assemblyList = {"Microsoft.Web.WebView2.Core", "Microsoft.Web.WebView2.WinForms", "Microsoft.Web.WebView2.Wpf"}
        Dim baseFolder As String = Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location)

        For Each libraryName In assemblyList
            Try
                Dim dllPath As String = Path.Combine(baseFolder, "drivers", libraryName & ".dll")

                If File.Exists(dllPath) Then
                    ' Opening the file for reading first makes a lock or permission problem show
                    ' up as its own logged error.
                    File.Open(dllPath, FileMode.Open, FileAccess.Read, FileShare.Read).Close()

                    Dim loadedAssembly = Assembly.LoadFrom(dllPath)
                    LogDebug($"Loaded '{dllPath}' Successfully. " &
                             $"Full Name: '{loadedAssembly.FullName}', " &
                             $"Version: '{loadedAssembly.GetName().Version}', " &
                             $"Culture: '{loadedAssembly.GetName().CultureInfo}', " &
                             $"PublicKeyToken: '{BitConverter.ToString(loadedAssembly.GetName().GetPublicKeyToken())}'")
                Else
                    LogDebug($"Didn't find '{dllPath}'")
                End If
            Catch ex As Exception
                LogDebug($"Error loading '{libraryName}': {ex.Message}")
                If ex.InnerException IsNot Nothing Then
                    LogDebug($"Inner Exception: {ex.InnerException.Message}")
                End If
            End Try
        Next
    End Sub

    Private Sub SetDebugMode()
        My.Computer.Audio.Stop()
        FrmConsole.Show()
        Me.WindowState = FormWindowState.Normal

    End Sub

    Private Sub MainScreen_Loaded(sender As Object, e As CoreWebView2NavigationCompletedEventArgs) Handles MainScreen.NavigationCompleted

    End Sub

    ''' <summary>
    ''' While recording, Idle checks cursor movement and is given the timer. Once recording ends,
    ''' the timer stops itself.
    ''' </summary>
    Private Sub TimerSpk_Tick(sender As Object, e As EventArgs) Handles TimerSpk.Tick

        If IsRecording Then
            Idle.CheckForTicks(Cursor.Position.X, Cursor.Position.Y, TimerSpk)
        Else
            TimerSpk.Stop()
        End If

    End Sub


    ''' <summary>
    ''' Builds a code of l characters drawn from a set of 71 letters, digits and symbols, each
    ''' picked independently, so repeated characters are possible.
    ''' </summary>
    Public Function MakeRandomCode(l As Byte) As String
        Dim valid = "1234567890!@#$%^&*(qwertyuiopasdfghjklzxcvbnmQWERTYUIOPASDFGHJKLZXCVBNM"
        Dim output = ""
        Dim rnd As New Random

        For i = 0 To l - 1
            Dim position = rnd.Next(valid.Length)
            output &= valid.Chars(position)
        Next

        Return output
    End Function


    ''' <summary>
    ''' True marks the load as suspicious, which makes VetSuspiciousLoad count it. Any lookup
    ''' failure, such as a missing log element or a short progress string, also returns True.
    ''' </summary>
    Public Function CheckForCheating(ThisVersionCode As String) As Boolean
        Try


            Dim SavedUsers = CreditRegistry.GetCreditDoc.Descendants("log").ElementAt(0).Descendants("user")

            ' An assessment with both sections finished is never flagged.
            If FinishedSection1 And FinishedSection2 Then
                Return False
            Else
                For Each user In SavedUsers
                    If user.Descendants("code").ElementAt(0).Value = UserCode Then
                        Dim progress = user.Descendants("progress").ElementAt(0).Value
                        If progress(0) = "1" And Not FinishedSection1 Then Return True
                        If progress(1) = "1" And Not FinishedSection2 Then Return True

                    End If
                Next
            End If

            ' For an unfinished file, the result is whether its version code differs from this
            ' machine's.
            If Not FinishedSection1 Or Not FinishedSection2 Then

                Return Not ThisVersionCode = VersionCode
            Else
                Return False
            End If


        Catch
            ' An unreadable credit document counts as suspicious.
            Return True

        End Try

    End Function

    Function LoadScore() As Integer
        Try
            Dim doc As XDocument = CreditRegistry.GetCreditDoc
            Dim expiry = doc.Descendants("expiry").ElementAt(0).Value
            CreditRegistry.DateHasExpired(expiry)

            'Checking and adding
            If doc.Descendants("loads").Count = 0 Then
                ' The first load creates the loads element with an entry for this user set to 1.
                doc.Root.Add(<loads>
                                 <load>
                                     <user><%= UserCode %></user>
                                     <inst>1</inst>
                                 </load>
                             </loads>)
                CreditRegistry.SaveCreditDoc(doc)
                Return 1
            Else
                ' A matching user's count goes up by one and is saved, so "4" becomes 5, which
                ' passes FreeLoads and prompts. A user with no entry is added at 1.
                Dim CreditRoot As XElement = doc.Descendants("loads").ElementAt(0)
                For Each load As XElement In CreditRoot.Descendants("load")
                    If load.Descendants("user").ElementAt(0).Value = UserCode Then
                        Dim currentCount = load.Descendants("inst").ElementAt(0).Value
                        If IsNumeric(currentCount) Then
                            Dim newCount = Integer.Parse(currentCount) + 1
                            load.Descendants("inst").ElementAt(0).Value = newCount
                            CreditRegistry.SaveCreditDoc(doc)
                            Return newCount
                        End If
                    End If
                Next

                CreditRoot.Add(<load>
                                   <user><%= UserCode %></user>
                                   <inst>1</inst>
                               </load>)
                CreditRegistry.SaveCreditDoc(doc)
                Return 1

            End If

        Catch
            ' Errors return 10, which is above the free allowance, so the user is prompted.
            Return 10
        End Try

    End Function


    ''' <summary>
    ''' Builds the WebView2 environment with its user data in DataRoot, maps the two virtual hosts,
    ''' and opens the opening page. Failure is reported through FrmDebug.
    ''' </summary>
    Private Async Sub InitiateBrowser()

        Try

            Dim FolderToLoad As String = IO.Path.Combine(LLN4U.Root, "browser")
            ' A "browser" folder beside the content is used as the runtime when present; Nothing
            ' selects the installed runtime.
            Dim webView2Folder As String = If(IO.Directory.Exists(FolderToLoad), FolderToLoad, Nothing)

            ' Lets pages start audio and video without a click.
            Dim options = New CoreWebView2EnvironmentOptions("--autoplay-policy=no-user-gesture-required")
            Dim environment = Await CoreWebView2Environment.CreateAsync(webView2Folder, DataRoot, options)
            Await MainScreen.EnsureCoreWebView2Async(environment)

            ' Content is served from LLN4U.Root under the app host. DenyCors blocks other origins
            ' from reading it.
            MainScreen.CoreWebView2.SetVirtualHostNameToFolderMapping("app.calreno.local", LLN4U.Root, CoreWebView2HostResourceAccessKind.DenyCors)
            Dim audioRoot = IO.Path.Combine(DataRoot, "section3", "audio")
            IO.Directory.CreateDirectory(audioRoot)
            ' The audio folder is created before mapping so the recording host always has a target
            ' for audio.wav.
            MainScreen.CoreWebView2.SetVirtualHostNameToFolderMapping("recording.calreno.local", audioRoot, CoreWebView2HostResourceAccessKind.DenyCors)
            MainScreen.CoreWebView2.Settings.AreDefaultContextMenusEnabled = False
            MainScreen.Source = New Uri(root & "content/" & "main/opening/opening.html?credits=" & Credits & "&version=" & Version)

        Catch ex As Exception
            FrmDebug.FoundBug("Unable to start the local assessment browser: " & ex.Message, "Go back to my last autosave", "")

        End Try

    End Sub

    Public Async Sub CheckForUpdates()
        Try
            ' The fetch runs off the UI thread. Any failure, including no network, is ignored
            ' silently by the empty Catch.
            Dim LatestVersion As String = Await Task.Run(Function() WebFunctions.FetchDataFromUrl(My.Settings.LatestVersionAddress))
            ' Any "B" in the local version is removed before comparing. The dialog text has its
            ' placeholder replaced with the newer version.
            If OfflineStorage.IsNewerVersion(LatestVersion, Version.Replace("B", "")) Then
                With FrmUpdate
                    .TxtUpdate.Text = .TxtUpdate.Text.Replace("<v>", LatestVersion)
                    .ShowDialog()
                End With
            End If
        Catch
        End Try


    End Sub


End Class
