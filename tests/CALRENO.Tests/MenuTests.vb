' The jobs the pages drive, each through FrmMenu's WebMessageReceived as a page posts it (Assessment).
Public Class MenuTests
    ''' <summary>
    ''' Each expected page address is this root followed by the content path and its query.
    ''' </summary>
    Const Site = "https://app.calreno.local/content/"

    <Fact>
    Public Sub BeginChargesACreditTakesTheIndustrysDefaultBenchmarkAndShowsTheMenu()
        Start()
        ' Four Mining courses are saved, and only MIN3 is marked default, because i = 3 is true
        ' only on the third pass.
        For i = 1 To 4
            ' The wtg level follows i, and the expected bm values match MIN3's fields in order:
            ' lrg Level 2 gives 2, rdg and wtg Level 3 give 3, ocm None gives 0, num Level 1 gives
            ' 1 and dig Pre-1b gives -1.
            Dim course = <course><code>MIN<%= i %></code><name>Mining <%= i %></name><ind>Mining</ind><default><%= i = 3 %></default>
                             <lrg>Level 2</lrg><rdg>Level 3</rdg><wtg>Level <%= i %></wtg><ocm>None</ocm><num>Level 1</num><dig>Pre-1b</dig></course>
            course.Save(IO.Path.Combine(FrmMenu.DataRoot, "courses", $"MIN{i}.crs"))
        Next
        ' The 00 message carries pipe-separated candidate fields; Mining picks among the courses
        ' just saved, and the trailing F returns as g=F in the menu address.
        Send("00|Kim|Guide|1/1/2025||Mining|F")
        ' After the credit is charged, 2 credits remain.
        Assert.Equal(2, CreditRegistry.FindCurrentCredits())
        Assert.Equal("&bm=2|3|3|0|1|-1&cn=MIN3 - Mining 3", FrmBenchmarks.BenchmarkStr)
        Assert.Equal(Site & "main/menu/menu.html?s1=1&s2=1&s3=0&g=F", Address)
    End Sub

    <Fact>
    Public Sub Section1RecordsSpeakingThenTakesThePlanAndBothWritingTasks()
        Begin()
        ' Message 01 opens the consent dialog as the only window, and recording is running
        ' afterwards.
        Assert.Equal({"DlgRecStart"}, Send("01"))
        Assert.True(Recording.IsRecording)
        Assert.Equal(Site & "section1/Speaking/Speaking.html?g=F", Address)
        ' 023 ends speaking; the stored recording is written to rec.wav in the data root, then the
        ' learning page follows.
        Send("023")
        Assert.Equal(Recording.StoredRecording, IO.File.ReadAllBytes(IO.Path.Combine(FrmMenu.DataRoot, "rec.wav")))
        Assert.Equal(Site & "section1/Learning/Learning.html", Address)
        ' 032 carries the learning plan after the pipe, with [l1!] and [l2!] marking its items;
        ' the first writing page gets the industry in its query.
        Send("032|[l1!]Weld[l2!]Course")
        Assert.Equal(Site & "section1/Writing/Writing.html?js=WTG01&industry=Mining", Address)
        Send("07Instructions/Step one")
        Assert.Equal(Site & "section1/Writing/Writing.html?js=WTG02&name=Kim", Address)
        ' 08 posts the second writing task and ends section 1, so the menu comes back.
        Send("08Email/Hi/Bye")
        Assert.Equal(Site & "main/menu/menu.html?s1=0&s2=1&s3=1&g=F", Address)
        ' 3 and 2 equal the last digit of 023 and the digit after 03 in 032.
        Assert.Equal("3 2 [l1!]Weld[l2!]Course", $"{LLN4U.HighestSpeaking} {LLN4U.HighestLearning} {LLN4U.LearningPlan}")
        ' Lines of WritingTask are joined with vbLf, while each candidate response keeps vbNewLine
        ' between its parts, and an empty line separates the two tasks.
        Assert.Equal(String.Join(vbLf, "[h]Writing task 1", "[b]Type:", "[r]Procedural", "[b]Purpose:", "[r]Explain instructions", "[b]Candidate response:", "[r]Instructions" & vbNewLine & "Step one", "",
                                 "[h]Writing task 2", "[b]Type:", "[r]Email", "[b]Purpose:", "[r]Email", "[b]Candidate response:", "[r]Hi" & vbNewLine & "Bye"), LLN4U.WritingTask)
    End Sub

    <Fact>
    Public Sub Section2FollowsTheRouteWithNextBackAndWritingLevels()
        Begin()
        ' The first page carries explain=some twice, while later section 2 pages carry it once at
        ' the end.
        Dim page = Site & "section2/scenarios/LRG101/LRG101.html?explain=some&name=Kim&industry=Mining&explain=some"
        Send("061")
        Assert.Equal(page, Address)
        ' A result for the current activity; Next then moves from LRG101 to LRG102, and Back
        ' returns to LRG101.
        Send("1011101|answer|Practise|data")
        Click(Home.BtnNext)
        Assert.Equal(page.Replace("LRG101", "LRG102"), Address)
        Click(Home.BtnBack)
        Assert.Equal(page, Address)
        ' The same result ending in [*next*] moves on without a Next click.
        Send("1011101|answer|Practise|data[*next*]")
        Assert.Equal(page.Replace("LRG101", "LRG102"), Address)
        ' W3 jumps to writing at level 3, the WTG301 page.
        Send("W3")
        Assert.Equal(Site & "section2/section2.html?js=WTG301&name=Kim&industry=Mining&explain=some", Address)
        Send("1010305|answer|Practise|data")
        ' After a WTG301 result, Next lands on WTG201 rather than WTG302.
        Click(Home.BtnNext)
        Assert.Equal(Site & "section2/section2.html?js=WTG201&name=Kim&industry=Mining&explain=some", Address)
        Section2()
        Assert.Equal(Site & "main/menu/menu.html?s1=1&s2=0&s3=1&g=F", Address)
        ' Once section 2 is back at the menu, both navigation buttons are disabled.
        Assert.False(Home.BtnNext.Enabled Or Home.BtnBack.Enabled)
        Assert.Equal("History:11,35,25,25,27,27,37,29,29,39,212,212,312,", LLN4U.SummariseHistory())
        Send("3X", "3Y")
        ' The report's sc string has 14 pipe-separated scores.
        Assert.Contains("js=RPT&sc=0|0|0|0|0|2|0|0|0|2|0|0|2|0&", Address)
    End Sub

    <Fact>
    Public Sub Section2GoesOnPastAMissingPreLevelActivity()
        Begin()
        ' Deleting RDGb01.js from the installed content removes one pre-level activity.
        IO.File.Delete(IO.Path.Combine(CStr(LLN4U.Root), "content", "section2", "code", "RDGb01.js"))
        Send("061", "1010101|answer|Practise|data")
        Click(Home.BtnNext)
        Send("1011701|answer|Practise|data")
        Click(Home.BtnNext)
        Send("1021701|answer|Practise|data")
        ' The third Next opens no window at all, so the missing script raises no error dialog, and
        ' the route goes on to RDGa01.
        Assert.Empty(Click(Home.BtnNext))
        Assert.Equal(Site & "section2/section2.html?js=RDGa01&name=Kim&industry=Mining&explain=some", Address)
    End Sub

    <Fact>
    Public Sub Section3GoesThroughTheGuidesBackAndNextToTheReport()
        Begin()
        Section1()
        Send("3X")
        ' 3X opens section 3's intro page, keeping g=F.
        Assert.Equal(Site & "section3/intro/intro.html?g=F", Address)
        ' 3Y, then a section 3 result, leads to the first learning guide page, LRG01.
        Send("3Y", "3011101|Sets goals|Practise|data")
        Assert.Equal(Site & "section3/section3.html?js=LRG01", Address)
        Click(Home.BtnNext)
        Assert.Equal(Site & "section3/section3.html?js=LRG02", Address)
        Click(Home.BtnBack)
        Assert.Equal(Site & "section3/section3.html?js=LRG01", Address)
        Section3()
        Assert.Equal(Site & "section3/section3.html?js=RPT&sc=0|4|0|0|0|1|0|1|0|0|0|0|0|0&canditate=Kim&bm=null", Address)
        Assert.Equal("History:11,21,31,41,15,25,35,45,45,17,27,37,", LLN4U.SummariseHistory())
        Assert.False(Home.BtnNext.Enabled)
    End Sub

    <Fact>
    Public Sub TheButtonsVideoMusicAndRestart()
        Begin()
        Assert.Equal({"Settings"}, Click(Home.BtnSettings))
        ' xdotool holds Shift for the whole display; pumping messages ten times, 50 ms apart, lets
        ' the form see the key before the click.
        Process.Start("xdotool", "keydown Shift_L").WaitForExit()
        For i = 1 To 10 : Application.DoEvents() : Threading.Thread.Sleep(50) : Next
        ' With Shift held, Settings opens no dialog and shows the console instead.
        Assert.Empty(Click(Home.BtnSettings))
        Process.Start("xdotool", "keyup Shift_L").WaitForExit()
        Assert.True(Global.CALRENO.My.MyProject.Forms.FrmConsole.Visible)
        Global.CALRENO.My.MyProject.Forms.FrmConsole.Close()
        ' Save opens a dialog, which is answered with Cancel.
        Assert.Equal({"DialogForm"}, Answer(Sub() Home.BtnSave.PerformClick(), Function(f) Press(f, "Cancel")))
        Send("01")
        ' V1 enables Back and disables Next until V0; M1 and M0 open no window.
        Assert.Empty(Send("V1", "M1", "M0"))
        Assert.True(Home.BtnBack.Enabled And Not Home.BtnNext.Enabled)
        Send("V0")
        Assert.False(Home.BtnBack.Enabled)
        Send("R4")
        ' R4 returns to the opening page, which shows 2 credits.
        Assert.Equal(Site & "main/opening/opening.html?credits=2&version=3.0", Address)
        Send("00|Lee|Guide|1/1/2025||Mining|M")
        ' After a second start, Menu asks for confirmation, and on Yes the opening page shows one
        ' credit fewer.
        Assert.Equal({"MessageBoxForm"}, Answer(Sub() Home.BtnMenu.PerformClick(), Function(f) Press(f, "Yes")))
        Assert.Equal(Site & "main/opening/opening.html?credits=1&version=3.0", Address)
    End Sub

    Private Function Press(f As Form, text As String) As Boolean
        ' Captions are compared with & removed, since & marks an access key; First throws if no
        ' button matches.
        f.Controls.OfType(Of Button)().First(Function(x) x.Text.Replace("&", "") = text).PerformClick()
        ' True marks the window as handled, as in the other answer callbacks.
        Return True
    End Function

    <Fact>
    Public Sub ShortOrUnreadableMessagesEndInTheBugDialog()
        Begin()
        ' Each message is too short or unreadable: empty, a lone 0, 02 and 03x with missing or
        ' non-numeric parts, and the unknown W code WZ.
        For Each m In {"", "0", "02", "03x", "WZ"}
            Dim text = ""
            Assert.Equal({"FrmDebug"}, Answer(Sub() Home.MainScreen.PostWebMessage(m),
                                              Function(f)
                                                  ' The bug text is read before any button is clicked
                                                  ' or the form is closed.
                                                  text = CType(f, FrmDebug).TxtBug.Text
                                                  CType(f, FrmDebug).BtnShowme.PerformClick()
                                                  f.Close()
                                                  Return True
                                              End Function))
            Assert.StartsWith("Whoops", text)
            Assert.StartsWith("Error#3: ", FrmDebug.reportSml)
        Next
    End Sub

    <Fact>
    Public Sub ReportBugInTheBugDialogReachesTheServer()
        Begin()
        Dim log = IO.Path.Combine(VendorServer.Server.DataDir, "bugreports.txt")
        ' The old log is removed, so the pattern below can only match this report.
        If IO.File.Exists(log) Then IO.File.Delete(log)
        Dim seen = Answer(Sub() Home.MainScreen.PostWebMessage("0"),
                          Function(f)
                              ' The message box shown after reporting is left unanswered here, yet
                              ' it still appears in seen.
                              If TypeOf f IsNot FrmDebug Then Return False
                              CType(f, FrmDebug).BtnReport.PerformClick()
                              f.Close()
                              Return True
                          End Function)
        Assert.Equal({"FrmDebug", "MessageBoxForm"}, seen)
        ' The logged entry holds the error code, the posted message in quotes and the history,
        ' with underscores between them.
        Assert.Matches("(?s)Error#3:_!.+msg:_'0'_History:", IO.File.ReadAllText(log))
    End Sub

    <Fact>
    Public Sub OnTheReportPageR1R2AndR3OpenTheirWindows()
        Begin()
        Section1()
        Section3()
        ' Once sections 1 and 3 reach the report page, R1 opens RptSize and then Report.
        Assert.Equal({"RptSize", "Report"}, Send("R1"))
        Assert.Equal({"Adjustments"}, Send("R2"))
        Assert.Equal({"FrmBenchmarks"}, Send("R3"))
    End Sub
End Class
