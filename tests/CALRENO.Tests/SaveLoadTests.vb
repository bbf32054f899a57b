' Save (the Save button), the autosave before each Next, load (message 2) with its credit check, and
' the bug dialog's way back to the last autosave.
Public Class SaveLoadTests

    ''' <summary>Runs act, answering its file dialog (a form under Mono) with path as a user types it,
    ''' and other windows with reply. The dialogs open in DataRoot: Mono's remembered folder may be gone.</summary>
    Private Shared Function Pick(act As Action, path As String, Optional reply As Func(Of Form, Boolean) = Nothing) As List(Of String)
        ' Both dialogs are pointed at DataRoot before act runs, so either the save or the load
        ' that act opens starts in a folder that exists.
        Home.DlgSave.InitialDirectory = FrmMenu.DataRoot
        Home.DlgLoad.InitialDirectory = FrmMenu.DataRoot
        Return Answer(act, Function(f)
                               ' Any window other than the file dialog goes to reply; with no
                               ' reply given, the callback returns False for it and does nothing
                               ' else.
                               If f.GetType().Name <> "DialogForm" Then Return reply IsNot Nothing AndAlso reply(f)
                               ' The path goes into the editable (DropDown style) combo box, the
                               ' one a user types a file name into, and the accept button then
                               ' confirms it.
                               f.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                               f.AcceptButton.PerformClick()
                               Return True
                           End Function)
    End Function

    ''' <summary>Begin(), section 1, a note, then section 2's first activity answered and Next (which
    ''' autosaves) to its second.</summary>
    Private Sub MidSection2()
        Begin()
        Section1()
        ' The note sent here shows up in State's notes as ",,Writes clearly," in the first test's
        ' pattern.
        Send("N2Writes clearly", "061", "1011301|answer|Practise LRG|data")
        ' Next stores the autosave here, on section 2's second page; the bug-dialog test goes back
        ' to section 2's first page, js=LRG301.
        Click(Home.BtnNext)
    End Sub

    ''' <summary>Page, candidate, history with screenshots, a setting, recording, notes, benchmark, plan, code.</summary>
    Private Function State() As String
        ' Everything a save should carry is joined with "|", so one string comparison checks the
        ' whole round trip; each history entry gives its item 6 and the size of its item 4 image,
        ' not the image itself.
        Return String.Join("|", Address(), LLN4U.CandidateName, LLN4U.GuideName,
            String.Join(",", LLN4U.History.Select(Function(h) $"{h(6)} {CType(h(4), Image).Size}")),
            Global.CALRENO.My.MyProject.Forms.Settings.ChkNUM.Checked, Convert.ToBase64String(Recording.StoredRecording),
            String.Join(",", LLN4U.AssessorNotes), FrmBenchmarks.BenchmarkStr, LLN4U.LearningPlan, Home.UserCode)
    End Function

    <Fact>
    Public Sub SavedInSection2LoadsBackToTheSamePage()
        MidSection2()
        ' This default Education course is written before Settings is opened, and it appears in
        ' the benchmark string below as cn=E2 - Cert II Education.
        IO.File.WriteAllText(IO.Path.Combine(FrmMenu.DataRoot, "courses", "ed.crs"),
            "<course><code>E2</code><name>Cert II Education</name><ind>Education</ind><lrg>Level 2</lrg><rdg>Level 2</rdg><wtg>Level 1</wtg><ocm>Level 2</ocm><num>Level 1</num><dig>None</dig><default>true</default></course>")
        Answer(Sub() Home.BtnSettings.PerformClick(),
               Function(f)
                   With CType(f, Settings)
                       .CbxInd.SelectedItem = "Education"
                       ' Clearing ChkNUM makes that slot of State read False, a value the reload
                       ' must bring back.
                       .ChkNUM.Checked = False
                       .BtnApply.PerformClick()
                   End With
                   Return True
               End Function)
        Dim before = State(), file = IO.Path.Combine(FrmMenu.DataRoot, "Kim.lln")
        ' The pattern pins down several things: the page (js=LRG302), the candidate Kim, one
        ' history entry "answer" with an image size, the cleared setting, a nonempty recording,
        ' the note, the benchmark and the code, so a load that drops any of them fails the final
        ' equality.
        Assert.Matches("js=LRG302.*\|Kim\|Guide\|answer \{Width=\d+, Height=\d+}\|False\|.+\|,,Writes clearly,\|&bm=2\|2\|1\|2\|1\|0&cn=E2 - Cert II Education\|\[l1!]", before)
        Assert.Equal({"DialogForm"}, Pick(Sub() Home.BtnSave.PerformClick(), file))
        ' The restart must change the state, otherwise the equality after loading would prove
        ' nothing.
        FrmMenu.RestartFromAway()
        Assert.NotEqual(before, State())
        Assert.Equal({"DialogForm"}, Pick(Sub() Home.MainScreen.PostWebMessage("2"), file))
        Assert.Equal(before, State())
        ' Reloading a file saved in this same run leaves the credits at 2.
        Assert.Equal(2, Home.Credits)
    End Sub

    <Fact>
    Public Sub BugDialogGoesBackToTheLastAutosave()
        MidSection2()
        Dim found = ""
        ' Only FrmDebug makes the callback return True; the Loading form is read for its found
        ' text but left to finish by itself.
        Dim seen = Answer(Sub() Home.MainScreen.PostWebMessage("0"),
                          Function(f)
                              If TypeOf f Is Loading Then found = CType(f, Loading).TxtFound.Text
                              If TypeOf f Is FrmDebug Then CType(f, FrmDebug).BtnBack.PerformClick()
                              Return TypeOf f Is FrmDebug
                          End Function)
        ' FrmDebug comes before Loading, so the autosave is read only after BtnBack is clicked.
        Assert.Equal({"FrmDebug", "Loading"}, seen)
        Assert.Contains("Candidate: Kim", found)
        Assert.Contains("js=LRG301", Address())
        ' The restored history is empty, unlike the one entry held before the first test saved.
        Assert.Empty(LLN4U.History)
    End Sub

    <Fact>
    Public Sub BugDialogWithoutAnAutosaveSaysSoAndOffersToExit()
        Begin()
        Dim text = ""
        Dim seen = Answer(Sub() Home.MainScreen.PostWebMessage("0"),
                          Function(f)
                              If TypeOf f IsNot FrmDebug Then Return False
                              With CType(f, FrmDebug)
                                  ' Text is empty only at the first FrmDebug, so that one gets
                                  ' BtnBack and the second is closed; text ends up holding the
                                  ' second form's message and button caption.
                                  If text = "" Then .BtnBack.PerformClick() Else f.Close()
                                  text = $"{ .TxtBug.Text}|{ .BtnBack.Text}"
                              End With
                              Return True
                          End Function)
        Assert.Equal({"FrmDebug", "FrmDebug"}, seen)
        Assert.Equal("I'm sorry, but I'm unable to locate the autosave file.|Exit application", text)
    End Sub

    <Fact>
    Public Sub FileThatIsNotAnAssessmentShowsFrmDebugLoad()
        Start()
        Dim file = IO.Path.Combine(FrmMenu.DataRoot, "notes.lln"), page = Address()
        IO.File.WriteAllText(file, "Shopping list: bread, milk")
        ' The file is picked in the dialog, but its contents are not an assessment, so
        ' FrmDebugLoad follows and the page stays where it was.
        Assert.Equal({"DialogForm", "FrmDebugLoad"}, Pick(Sub() Home.MainScreen.PostWebMessage("2"), file))
        Assert.Equal(page, Address())
    End Sub

    <Fact>
    Public Sub LoadOnAComputerWithoutCreditsChargesOne()
        MidSection2()
        ' Key with its backslashes turned into dots gives a file name with no folder separators,
        ' in the temp folder outside DataRoot.
        Dim page = Address(), file = IO.Path.Combine(IO.Path.GetTempPath(), Key.Replace("\", ".") & ".lln")
        Pick(Sub() Home.BtnSave.PerformClick(), file)
        Fresh()
        FrmMenu.RestartFromAway()
        Pay("paid-user", 5)
        Dim seen = Pick(Sub() Home.MainScreen.PostWebMessage("2"), file, User())
        IO.File.Delete(file)
        ' The load goes through MsgFish, then FrmCredits1 and CreditRegistry, each answered by
        ' User().
        Assert.Equal({"DialogForm", "MsgFish", "FrmCredits1", "CreditRegistry"}, seen)
        Assert.Equal(2, CreditRegistry.FindCurrentCredits())
        Assert.Equal(page, Address())
    End Sub

    <Fact>
    Public Sub EarlierFileOfAFinishedAssessmentIsChargedFromItsFifthLoad()
        MidSection2()
        Dim file = IO.Path.Combine(FrmMenu.DataRoot, "Kim.lln")
        Pick(Sub() Home.BtnSave.PerformClick(), file)
        Section2()
        Section3()
        ' The same early file is loaded five times after the assessment is finished, and only the
        ' fifth load adds MsgFish.
        Dim seen = Enumerable.Range(1, 5).Select(Function(i) String.Join(",", Pick(Sub() Home.MainScreen.PostWebMessage("2"), file))).ToList()
        Assert.Equal({"DialogForm", "DialogForm", "DialogForm", "DialogForm", "DialogForm,MsgFish"}, seen)
        Assert.Equal(1, Home.Credits)
    End Sub
End Class
