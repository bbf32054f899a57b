' Benchmarks (courses in DataRoot\courses), reasonable adjustments, report fonts and the debug
' console, each run from its button on an assessment begun through the program (Assessment.Begin).
Public Class BenchmarkTests
    ''' <summary>
    ''' The project's shared form instances, used to reach the console that the Settings button
    ''' opens with Shift held.
    ''' </summary>
    ReadOnly Forms As Global.CALRENO.My.MyProject.MyForms = Global.CALRENO.My.MyProject.Forms

    ''' <summary>
    ''' Reads DataRoot\courses\&lt;code&gt;.crs as XML; the tests check its default and ocm
    ''' elements. A course that was never written makes the load throw.
    ''' </summary>
    Private Function Course(code As String) As XElement
        Return XElement.Load(IO.Path.Combine(FrmMenu.DataRoot, "courses", code & ".crs"))
    End Function

    ''' <summary>Plays the user once at FrmBenchmarks (act), filling each EditBenchmark from courses
    ''' and answering Yes to the delete question.</summary>
    Private Function Benchmarks(msg As String, act As Action(Of FrmBenchmarks), ParamArray courses As String()()) As List(Of String)
        ' The queue holds one row per EditBenchmark window in the order they open: code, name,
        ' default choice, OCM level. acted lets act run only at the first FrmBenchmarks; a later
        ' showing returns False, so Answer presses its AcceptButton or closes it.
        Dim todo As New Queue(Of String())(courses), acted = False
        Return Answer(Sub() Home.MainScreen.PostWebMessage(msg),
                      Function(f)
                          If TypeOf f Is FrmBenchmarks AndAlso Not acted Then
                              acted = True
                              act(f)
                          ElseIf TypeOf f Is EditBenchmark Then
                              ' More EditBenchmark windows than rows makes Dequeue throw, which
                              ' Answer turns into a failed test once act returns.
                              Dim c = todo.Dequeue()
                              With CType(f, EditBenchmark)
                                  .TxtCode.Text = c(0) : .TxtName.Text = c(1) : .CbxDefault.SelectedItem = c(2) : .CbxOcm.SelectedItem = c(3)
                                  .BtnOk.PerformClick()
                              End With
                          ElseIf f.GetType().Name = "MessageBoxForm" Then
                              f.Controls.OfType(Of Button).First(Function(b) b.Text = "Yes").PerformClick()
                          Else
                              Return False
                          End If
                          Return True
                      End Function)
    End Function

    ''' <summary>
    ''' Searches only under the tree's fourth top node, the one each test selects before Add, by
    ''' text prefix, so "MIN1" finds "MIN1 - Drilling". First throws when nothing matches.
    ''' </summary>
    Private Function Node(b As FrmBenchmarks, text As String) As TreeNode
        Return b.TrBenchmark.Nodes(3).Nodes.Cast(Of TreeNode).First(Function(n) n.Text.StartsWith(text))
    End Function

    <Fact>
    Public Sub CoursesAreAddedEditedMadeDefaultDeletedAndApplied()
        ' Begin buys credits and starts an assessment, so the benchmark message has an assessment
        ' to act on.
        Begin()
        Dim seen = Benchmarks("R3",
            Sub(b)
                b.TrBenchmark.SelectedNode = b.TrBenchmark.Nodes(3)
                b.BtnAdd.PerformClick()
                b.BtnAdd.PerformClick()
                ' Both added rows ask for default Yes, yet MIN1 reads false once MIN2 is added:
                ' the later default displaces the earlier one.
                Assert.Equal("false", Course("MIN1").<default>.Value)
                b.TrBenchmark.SelectedNode = Node(b, "MIN2")
                ' The third row changes MIN2 to default No and Level 4.
                b.BtnEdit.PerformClick()
                Assert.Equal("Level 4", Course("MIN2").<ocm>.Value)
                b.TrBenchmark.SelectedNode = Node(b, "MIN1")
                b.BtnDefault.PerformClick()
                ' Making MIN1 the default clears MIN2's flag, so only one is true.
                Assert.Equal({"true", "false"}, {Course("MIN1").<default>.Value, Course("MIN2").<default>.Value})
                b.TrBenchmark.SelectedNode = Node(b, "MIN2")
                ' The delete question is the MessageBoxForm answered Yes in Benchmarks.
                b.BtnDelete.PerformClick()
                b.TrBenchmark.SelectedNode = Node(b, "MIN1")
                b.BtnOk.PerformClick()
            End Sub,
            {"MIN1", "Drilling", "Yes", "Level 2"}, {"MIN2", "Processing", "Yes", "Level 3"}, {"MIN2", "Processing", "No", "Level 4"})
        Assert.Equal({"FrmBenchmarks", "EditBenchmark", "EditBenchmark", "EditBenchmark", "MessageBoxForm"}, seen)
        Assert.Equal({"MIN1.crs"}, IO.Directory.GetFiles(IO.Path.Combine(FrmMenu.DataRoot, "courses")).Select(AddressOf IO.Path.GetFileName))
        ' The fourth bm field is 2, from MIN1's "Level 2", because MIN1 was selected when OK was
        ' pressed.
        Assert.EndsWith("&bm=0|0|0|2|0|0&cn=MIN1 - Drilling", Address())
    End Sub

    <Fact>
    Public Sub RenamingACourseToAnotherAsksBeforeOverwritingIt()
        Begin()
        ' The third row renames MIN2 to MIN1, an existing course. The MessageBoxForm is the
        ' overwrite question, answered Yes.
        Dim seen = Benchmarks("R3",
            Sub(b)
                b.TrBenchmark.SelectedNode = b.TrBenchmark.Nodes(3)
                b.BtnAdd.PerformClick()
                b.BtnAdd.PerformClick()
                b.TrBenchmark.SelectedNode = Node(b, "MIN2")
                b.BtnEdit.PerformClick()
                ' Closing without OK applies no benchmark; the files are already written.
                b.Close()
            End Sub,
            {"MIN1", "Drilling", "No", "Level 2"}, {"MIN2", "Processing", "No", "Level 3"}, {"MIN1", "Processing", "No", "Level 4"})
        Assert.Equal({"FrmBenchmarks", "EditBenchmark", "EditBenchmark", "EditBenchmark", "MessageBoxForm"}, seen)
        ' Only MIN1.crs is left, and it carries Level 4 from the edit, so the renamed course
        ' replaced the old MIN1.
        Assert.Equal({"MIN1.crs"}, IO.Directory.GetFiles(IO.Path.Combine(FrmMenu.DataRoot, "courses")).Select(AddressOf IO.Path.GetFileName))
        Assert.Equal("Level 4", Course("MIN1").<ocm>.Value)
    End Sub

    <Fact>
    Public Sub BeginningTakesTheIndustrysDefaultCourse()
        ' Start rather than Begin, so the courses exist before the assessment begins and picks
        ' one.
        Start()
        Benchmarks("R3",
            Sub(b)
                b.TrBenchmark.SelectedNode = b.TrBenchmark.Nodes(3)
                b.BtnAdd.PerformClick()
                b.BtnAdd.PerformClick()
                b.Close()
            End Sub,
            {"AAA", "Other", "No", "Level 1"}, {"ZZZ", "Default", "Yes", "Level 3"})
        Send("00|Kim|Guide|1/1/2025||Mining|F")
        ' The fourth bm field is 3, from ZZZ's "Level 3".
        Assert.Equal("&bm=0|0|0|3|0|0&cn=ZZZ - Default", FrmBenchmarks.BenchmarkStr)
        Assert.Equal(3, LLN4U.MakeSingleBenchmark(3))
    End Sub

    <Fact>
    Public Sub AdjustmentsChangeTheResultsShown()
        WalkToReport()
        ' These are captured before the changes to prove later that note 1 is restored and that
        ' the page address changes.
        Dim before = Address(), notes = LLN4U.ResultNotes(1)
        Dim seen = Answer(Sub() Home.MainScreen.PostWebMessage("R2"),
                          Function(f)
                              If TypeOf f IsNot Adjustments Then Return False
                              With CType(f, Adjustments)
                                  .Txt01.Text = "typed"
                                  ' Pressing BtnOrig01 after typing puts note 1 back, which the
                                  ' check on notes confirms.
                                  .BtnOrig01.PerformClick()
                                  .TabControl1.SelectedIndex = 2
                                  .Cbx05.SelectedItem = "Level 4"
                                  ' BtnDef05 sets note 5 to text beginning "Communicates complex
                                  ' relationships" for the chosen Level 4.
                                  .BtnDef05.PerformClick()
                                  .Cbx13.SelectedItem = "Level 3"
                                  .BtnOk.PerformClick()
                              End With
                              Return True
                          End Function)
        Assert.Equal({"Adjustments"}, seen)
        Assert.Equal(notes, LLN4U.ResultNotes(1))
        Assert.Equal({4S, 3S}, {LLN4U.ResultScores(5), LLN4U.ResultScores(13)})
        Assert.StartsWith("Communicates complex relationships", LLN4U.ResultNotes(5))
        Assert.NotEqual(before, Address())
        ' The report page address carries every score joined by "|", so it reflects the adjusted
        ' scores.
        Assert.Contains($"js=RPT&sc={String.Join("|", LLN4U.ResultScores)}&", Address())
    End Sub

    <Fact>
    Public Sub FormatFontsRedrawTheReport()
        WalkToReport()
        ' formatted sends the first Report to Format and any later one to Close.
        Dim formatted = False, fontAtDraw = ""
        Dim seen = Answer(Sub() Home.MainScreen.PostWebMessage("R1"),
                          Function(f)
                              If TypeOf f Is RptSize Then
                                  CType(f, RptSize).BtnMed.PerformClick()
                              ElseIf TypeOf f Is Report AndAlso Not formatted Then
                                  formatted = True
                                  ' Records the first font as the report draws, to prove the
                                  ' redraw used the new font.
                                  AddHandler CType(f, Report).DocReport.PrintPage, Sub() fontAtDraw = FrmFont.Fonts(0)
                                  CType(f, Report).BtnFormat.PerformClick()
                              ElseIf TypeOf f Is Report Then
                                  ' Once FrmFont closes, Answer can meet the Report again, as the
                                  ' last visible window, and this branch closes it.
                                  CType(f, Report).BtnClose.PerformClick()
                              ElseIf TypeOf f Is FrmFont Then
                                  With CType(f, FrmFont)
                                      .CbxFont1.SelectedItem = "Times New Roman"
                                      .NumSize1.Value = 24
                                      .BtnApply.PerformClick()
                                  End With
                              Else
                                  Return False
                              End If
                              Return True
                          End Function)
        Assert.Equal({"RptSize", "Report", "FrmFont", "Report"}, seen)
        Assert.Equal("Times New Roman", fontAtDraw)
        Assert.Equal(24, FrmFont.Sizes(0))
        ' These fields are shared by all tests, so 24-point Times is replaced with Arial 18 before
        ' later tests draw.
        FrmFont.Fonts(0) = "Arial" : FrmFont.Sizes(0) = 18
    End Sub

    <Fact>
    Public Sub ShiftWithSettingsOpensTheConsole()
        Begin()
        ' Section2 fills LLN4U.History, which the history button needs.
        Section2()
        Dim xdotool = Sub(args As String) Process.Start("xdotool", args).WaitForExit()
        ' A real Shift key-down is sent to the window whose title equals Home.Text, because the
        ' program reads the keyboard state.
        xdotool($"search --name ""^{Home.Text}$"" windowfocus --sync keydown shift")
        Try
            ' Waits at most 50 × 50 ms = 2.5 s, pumping events until the key-down is seen.
            For i = 1 To 50
                Application.DoEvents()
                If My.Computer.Keyboard.ShiftKeyDown Then Exit For
                Threading.Thread.Sleep(50)
            Next
            Home.BtnSettings.PerformClick()
        Finally
            ' Finally releases Shift even when the click throws, so the key is not left held.
            xdotool("keyup shift")
        End Try
        Dim console = Forms.FrmConsole
        Assert.True(console.Visible)
        console.BtnTarget.PerformClick()
        ' The random target is a header line and exactly eight lines, each with one of the listed
        ' results.
        Assert.Matches("^RANDOM TARGET:(\r?\n[A-Za-z ]+: (no result|Pre-1a|Pre-1b|level [1-4])){8}$", console.TxtConsole.Text)
        console.BtnClear.PerformClick()
        Assert.Equal("", console.TxtConsole.Text)
        Assert.NotEmpty(LLN4U.History)
        console.BtnHist.PerformClick()
        ' History writes one "Activity: " per entry.
        Assert.Equal(LLN4U.History.Count, Text.RegularExpressions.Regex.Matches(console.TxtConsole.Text, "Activity: ").Count)
        console.Close()
    End Sub
End Class
