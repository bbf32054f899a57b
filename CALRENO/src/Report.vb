' Renders a multi-page skills assessment report, one page per PrintPage call, for both the
' on-screen preview and real printing, and supplies the text builders, lookups and colour helpers
' the pages are drawn with. Each call runs a numbered step machine. ProgressData names the step to
' resume at, Overflow carries text cut off at the last page break, and pageNo counts pages, so
' ResetVariables must clear these fields before any new rendering pass. Each step measures its
' block; if the block would pass MaxPageYPos, the step sets HasMorePages and leaves the loop, and
' the next call runs it again at the top of a new page. MakeUniqueActivities fills shared arrays
' from the History rows of sections 2 and 3, and the activity steps read them by index.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.IO
Imports System.Text

''' <summary>
''' The form holds a print preview (PrevReport) bound to DocReport, buttons that open settings
''' dialogs and then regenerate the preview, export buttons, and the page renderer. History,
''' ResultScores, CandidateName, GuideName and the Settings check boxes are read each time a page
''' renders, so after changing any of them RefreshPrinting brings the preview up to date.
''' </summary>
Public Class Report
    ''' <summary>
    ''' Parallel with UniqueActivitiesLbl: index i of both arrays describes the same History row.
    ''' MakeUniqueActivities replaces both arrays together, and steps 9–11 (section 2) and 15–16
    ''' (section 3) read them through CActivity. Because the arrays are shared fields, their content
    ''' lasts from one PrintPage call to the next, and resumed pages depend on that.
    ''' </summary>
    Public Shared UniqueActivitiesImg() As Image = {}
    ''' <summary>
    ''' Text for each picture in UniqueActivitiesImg, taken from column 8 of its History row. Step
    ''' 11 prints it unless it is "*".
    ''' </summary>
    Public Shared UniqueActivitiesLbl() As String = {}
    ''' <summary>
    ''' Position in the CompileRecommendations array where step 26 resumes after a page break. Step
    ''' 25 sets it back to 0 each time it runs.
    ''' </summary>
    Private RecommendPrg As Integer = 0
    ''' <summary>
    ''' When True, skill blocks, attempt squares, key swatches, activity pictures and logos are
    ''' drawn in greys instead of colour. It is shared, so one setting applies to every document the
    ''' form prints.
    ''' </summary>
    Public Shared Greyscale As Boolean = False
    ''' <summary>
    ''' Text that did not fit at the bottom of a page. The next PrintPage call prints it first,
    ''' before any step resumes. An empty value means nothing is pending.
    ''' </summary>
    Private Overflow As String = ""
    ''' <summary>
    ''' Number of the page about to be rendered. It starts at 1 and rises by one whenever a page
    ''' ends. The footer prints pageNo - 1 because the rise happens before the footer is drawn. Only
    ''' page 1 gets the title block.
    ''' </summary>
    Private pageNo As Integer = 1
    ''' <summary>
    ''' Resume marker for the step machine. Element 0 is a tag that the Select Case at the top of
    ''' each page maps back to a step number. Element 1 holds a skill name or an activity index.
    ''' Element 2 holds a position in the skill's indicator list. "NONE" means start from the first
    ''' skill.
    ''' </summary>
    Private ProgressData() As Object = {"NONE"}
    ''' <summary>
    ''' Current indicator number (1 to 13), used to index Indicators, GetIndicatorSubheading and
    ''' ResultNotes. It is a field rather than a local so that it lasts between pages.
    ''' FilterReferences also uses it as its loop counter.
    ''' </summary>
    Private indicator As Byte = 1

    'PAGE CONSTRUCTION
    '1. DECIDE WHAT CONTENT WILL GO ON PAGE (IF ANY)
    'DESCRIBE HOW CONTENT FLOWS DOWN PAGE
    '2. total page length, use that amount, not less
    '3. while total not surpassed
    '4. if content next, use that content
    '5. if no content go to next page


    Private Sub BtnAdjust_Click(sender As Object, e As EventArgs) Handles BtnAdjust.Click
        ' The four settings buttons share one pattern: a modal dialog, then a regeneration only
        ' when the dialog closes with OK, so cancelling leaves the preview as it was. Any
        ' exception raised inside the Try opens FrmDebugSettings instead of propagating.
        Try
            If Adjustments.ShowDialog = DialogResult.OK Then RefreshPrinting()
        Catch ex As Exception
            FrmDebugSettings.ShowDialog()
        End Try
    End Sub

    Private Sub BtnBenchmarks_Click(sender As Object, e As EventArgs) Handles BtnBenchmarks.Click
        Try
            ' FrmBenchmarks supplies the course name and the BenchmarkSummary levels behind the
            ' benchmark lines, the legend and several paragraphs, so an OK here can change many
            ' parts of the report.
            If FrmBenchmarks.ShowDialog() = DialogResult.OK Then RefreshPrinting()
        Catch ex As Exception
            FrmDebugSettings.ShowDialog()
        End Try

    End Sub

    Private Sub BtnContent_Click(sender As Object, e As EventArgs) Handles BtnContent.Click
        Try
            ' Settings opens on its third tab, since SelectTab takes a zero-based index.
            Settings.TabSettings.SelectTab(2)
            If Settings.ShowDialog = DialogResult.OK Then RefreshPrinting()
        Catch ex As Exception
            FrmDebugSettings.ShowDialog()
        End Try
    End Sub

    Private Sub BtnFormat_Click(sender As Object, e As EventArgs) Handles BtnFormat.Click
        Try
            ' FrmFont.Fonts and Sizes are read on every page render: index 0 feeds HFont and
            ' SFont, index 1 feeds CFont and LrgCFont, and index 2 feeds QFont. After the refresh,
            ' new choices change both the look and the page breaks.
            If FrmFont.ShowDialog() = DialogResult.OK Then RefreshPrinting()
        Catch ex As Exception
            FrmDebugSettings.ShowDialog()
        End Try

    End Sub

    Private Sub BtnDoc_Click(sender As Object, e As EventArgs) Handles BtnDoc.Click
        FrmDocs.ShowDialog()
    End Sub

    ''' <summary>
    ''' InvalidatePreview makes the preview regenerate its pages. The paging state must be reset
    ''' first, or generation would resume where the last run stopped.
    ''' </summary>
    Private Sub RefreshPrinting()
        ResetVariables()
        PrevReport.Document = DocReport
        PrevReport.InvalidatePreview()
    End Sub

    ''' <summary>
    ''' The print system calls this once per page, both for the preview and for BtnPrint. Each call
    ''' draws one page and finishes by setting e.HasMorePages. Locals such as SkillNo, IndNo and
    ''' CActivity are rebuilt from ProgressData at the start of every call, so only the fields and
    ''' the shared arrays carry state between pages.
    ''' </summary>
    Private Sub DocReport_PrintPage(sender As Object, e As PrintPageEventArgs) Handles DocReport.PrintPage

        Try
            ' Mono's printer graphics place text in points but shapes in hundredths of an inch, and
            ' keep their transform from page to page; points scaled to hundredths put both where
            ' the preview has them.
            If Type.GetType("Mono.Runtime") IsNot Nothing AndAlso TypeOf DocReport.PrintController Is StandardPrintController Then
                e.Graphics.PageUnit = GraphicsUnit.Point
                e.Graphics.Transform = New Matrix(0.72F, 0, 0, 0.72F, 0, 0)
            End If
            ' Saved after the Mono adjustment so that step 39 can undo its label rotations by
            ' restoring exactly this transform, not the identity.
            Dim PageTransform As Matrix = e.Graphics.Transform
            Dim FontBlk As Brush = Brushes.Black
            Dim PenBlk As Pen = Pens.Black
            ' Near-white fill (F7 on each colour channel) goes behind plots and maps; BrushBW is
            ' pure white and fills the inner plot areas. PlotFill is the 3-wide grey frame drawn
            ' around each panel.
            Dim BrushWht As New SolidBrush(Color.FromArgb(&HFF, &HF7, &HF7, &HF7))
            Dim BrushGrey As New SolidBrush(Color.Gray)
            Dim BrushBW As New SolidBrush(Color.White)
            Dim PlotFill As Pen = New Pen(BrushGrey, 3)

            ' The title font is fixed at 24 pt bold, while the other user fonts take their family
            ' and size from FrmFont. Every size here feeds the height calculations below, so a
            ' larger font pushes blocks onto later pages.
            Dim HFont As New Font(FrmFont.Fonts(0), 24, FontStyle.Bold)
            Dim SFont As New Font(FrmFont.Fonts(0), FrmFont.Sizes(0), FontStyle.Bold)
            Dim CFont As New Font(FrmFont.Fonts(1), FrmFont.Sizes(1), FontStyle.Regular)
            Dim QFont As New Font(FrmFont.Fonts(2), FrmFont.Sizes(2), FontStyle.Regular)
            Dim LargerArial As New Font("arial", 10, FontStyle.Bold)
            Dim SubHeadingFont As New Font("arial", 14, FontStyle.Bold)
            Dim LrgCFont As New Font(FrmFont.Fonts(1), 14, FontStyle.Regular)
            Dim DescriptionFont As New Font("arial", 10, FontStyle.Regular)
            Dim IndicatorLabelFont As New Font("arial", 8, FontStyle.Regular)
            Dim IndicatorLabelFontSm As New Font("arial", 6, FontStyle.Regular)

            ' PageBottom serves as the margin on every side: it is the left edge of content and
            ' the top of the first block, and it is subtracted twice from each paper dimension. On
            ' A4 (827 × 1169 hundredths of an inch), content is 627 wide and 969 high.
            Dim PageBottom As Single = 100
            Dim MarginHeight As Single = 20
            Dim PrintContentWidth As Single = DocReport.DefaultPageSettings.PaperSize.Width - (PageBottom * 2)
            Dim PrintContentHeight As Single = DocReport.DefaultPageSettings.PaperSize.Height - (PageBottom * 2) 'subtract margin twice

            ' The lowest Y any block may reach: top margin plus content height, which is 1069 on
            ' A4. Every step compares its planned bottom with this value.
            Dim MaxPageYPos As Single = PrintContentHeight + PageBottom 'the point at which the next block will be too close for page
            Dim YPos As Single = PageBottom 'start printing here


            'SET CONTENT
            Dim Skills() As String = {"Learning", "Reading", "Writing", "Oral Communication", "Numeracy", "Digital Literacy"}
            ' Index 0 is an empty placeholder, so Indicators(n) is the heading for indicator n
            ' with no offset.
            Dim Indicators() As String = MakeIndicatorHeadings()

            'SET PAGE VARIABLES
            Dim HeadingHeight As Integer = 150 'height that a section will require including headings
            Dim AnswerMargin As Integer = 20
            Dim HeadingMargin As Integer = 20


            'SETUP FORMATTING
            Dim FormatCentering As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
            Dim FormatRightAligned As New StringFormat With {.Alignment = StringAlignment.Far}


            ' The default is a final page. Every page-breaking branch sets this back to True
            ' before it leaves the loop.
            e.HasMorePages = False

            ' Title block, drawn once on the first page: title, optional overall spike plot,
            ' optional candidate panel, benchmark legend and overview. None of it is checked
            ' against MaxPageYPos; the step loop then continues below it on the same page.
            If pageNo = 1 Then 'print heading
                Dim HeadingHeightInit As Single = 50
                Dim HeadingRecInit As RectangleF = New RectangleF(PageBottom, YPos, PrintContentWidth, HeadingHeightInit)
                ' Resets the indicator cursor for a fresh document, because the field keeps its
                ' value from the previous rendering pass.
                indicator = 1
                e.Graphics.DrawString("Skills Assessment", HFont, FontBlk, HeadingRecInit, FormatCentering)
                YPos += HeadingHeightInit + MarginHeight


                'insert a spike plot for all skill levels
                Dim SpikePlotSt As Single = YPos
                ' 20% of the content height (193.8 on A4) is the height of both the plot panel and
                ' the candidate panel, so the two can sit side by side.
                Dim SpikePlotHt As Single = DoubleToSingle(PrintContentHeight, 0.2) 'CALCULATE SPIKE HEIGHT
                ' A thick dotted pen (dash and gap of one pen width each) marks benchmark levels
                ' in the plots and in the legend.
                Dim DashPen As New Pen(FontBlk)
                DashPen.Width = 5
                DashPen.DashPattern = New Single() {1, 1}
                If Settings.ChkRepSpike1.Checked Then
                    Dim SpkX As Single = DoubleToSingle(PrintContentWidth, 0.4) + PageBottom
                    Dim SpkY As Single = YPos
                    Dim SpkW As Single = DoubleToSingle(PrintContentWidth, 0.6)
                    Dim SpkMargin As Single = 20
                    If Not Settings.ChkRepCand.Checked Then 'CENTER
                        SpkX = PageBottom
                        SpkW = PrintContentWidth
                    End If

                    ' Insets of the inner plot: 60 on the left for level labels, 20 at the top and
                    ' right, and 40 at the bottom for skill labels, all built from SpkMargin.
                    Dim SpkPlotX As Single = SpkX + SpkMargin * 3
                    Dim SpkPlotY As Single = SpkY + SpkMargin
                    Dim SpkPlotW As Single = SpkW - SpkMargin * 4
                    Dim SpkPlotH As Single = SpikePlotHt - SpkMargin * 3 'HEIGHT(PLOT) = YPOS + (MARGIN * 4)
                    ' Four equal bands, one per level from 1 to 4, with level 1 in the bottom
                    ' band. ScoreToHeight uses this same band height, so block tops meet these
                    ' lines.
                    Dim SpkScoreH As Single = SpkPlotH / 4

                    e.Graphics.FillRectangle(BrushWht, SpkX, SpkY, SpkW, SpikePlotHt)
                    e.Graphics.DrawRectangle(PlotFill, SpkX, SpkY, SpkW, SpikePlotHt)
                    e.Graphics.FillRectangle(BrushBW, SpkPlotX, SpkPlotY, SpkPlotW, SpkPlotH)
                    e.Graphics.DrawRectangle(PenBlk, SpkPlotX, SpkPlotY, SpkPlotW, SpkPlotH)
                    ' YPos moves past the plot here; the labels and blocks below are still
                    ' positioned from the plot's own coordinates.
                    YPos += SpikePlotHt + MarginHeight

                    'LABEL PLOT SCORES
                    Dim PlotScores() As String = {"Lvl 4", "Lvl 3", "Lvl 2", "Lvl 1", "Pre-1b", "Pre-1a"}
                    Dim ScoreLbl As Byte = 0
                    'FOR SIMPLICITY, THROW IN A FOR-LOOP
                    For y As Integer = 1 To 4
                        ' Draws the line under band y; y = 4 is the plot's bottom edge. Each label
                        ' box lies one band plus 20 above its line, so its centre sits where a
                        ' block of that level tops out. With a band of 30, "Lvl 4" is centred 5
                        ' above the plot top.
                        Dim ScoreY As Single = SpkPlotY + SpkScoreH * y
                        e.Graphics.DrawLine(PenBlk, SpkPlotX, ScoreY, SpkPlotX + SpkPlotW, ScoreY)

                        Dim ScoreRec As New RectangleF(SpkX, ScoreY - (20 + SpkScoreH), SpkPlotX - SpkX, SpkScoreH)
                        e.Graphics.DrawString(PlotScores(ScoreLbl), DescriptionFont, FontBlk, ScoreRec, FormatCentering)
                        ScoreLbl += 1
                    Next


                    'LABEL PLOT SCORES (1b INTERVALS)
                    Dim PreLvl1bY As Single = SpkScoreH / 3

                    'FOR SIMPLICITY, THROW IN A FOR-LOOP
                    For z As Integer = 1 To 2
                        ' The two lines at one third and two thirds down the bottom band mark the
                        ' tops of pre-1b blocks (2/3 of a band) and pre-1a blocks (1/3), matching
                        ' ScoreToHeight for -1 and -2.
                        Dim ScoreY As Single = SpkPlotY + SpkScoreH * 3 + (PreLvl1bY * z)
                        e.Graphics.DrawLine(PenBlk, SpkPlotX, ScoreY, SpkPlotX + SpkPlotW, ScoreY)

                        Dim ScoreRec As New RectangleF(SpkX, ScoreY - PreLvl1bY / 2, SpkPlotX - SpkX, 15)
                        e.Graphics.DrawString(PlotScores(ScoreLbl), IndicatorLabelFont, FontBlk, ScoreRec, FormatCentering)

                        ScoreLbl += 1
                    Next

                    'LABEL SKILLS
                    Dim SkillLabels() As String = {"Learning", "Reading", "Writing", $"Oral{vbNewLine}Communication", "Numeracy", $"Digital{vbNewLine}Literacy"}
                    ' The labels follow the Skills array order, which is also the order of
                    ' SimplifyResults, so label x sits over block x.
                    Dim LblNo As Byte = 0
                    Dim LabelW As Single = SpkPlotW / SkillLabels.Length
                    Dim SkillLabelFit As Integer = 20
                    For x As Integer = 0 To SkillLabels.Length - 1
                        Dim LabelX = SpkPlotX + LabelW * x
                        Dim ExtraPdng As Int16 = 0
                        ' Labels 3 and 5 span two lines. The single-line labels are lifted 7
                        ' units, because a vertically centred single line would otherwise sit
                        ' lower than the two-line labels.
                        If Not (x = 3 Or x = 5) Then ExtraPdng += 7
                        ' Each label box extends 20 beyond its column on both sides so that long
                        ' words do not wrap; neighbouring boxes overlap.
                        Dim IndRec As New RectangleF(LabelX - SkillLabelFit, SpkPlotY + SpkPlotH + 5 - ExtraPdng, LabelW + SkillLabelFit * 2, 30)
                        e.Graphics.DrawString(SkillLabels(LblNo), IndicatorLabelFont, FontBlk, IndRec, FormatCentering)
                        LblNo += 1
                    Next

                    'SHOW SCORE BLOCKS
                    Dim TotalSkillScore() As Int16 = SimplifyResults()
                    FrmBenchmarks.ImportBenchmarkSummary()
                    Dim BenchRes() As Int16 = FrmBenchmarks.BenchmarkSummary

                    Dim BlockMargX As Single = 5
                    Dim BlockMargY As Single = 5
                    Dim BlockGapX As Single = 10
                    Dim BlockX As Single = SpkPlotX + BlockMargX
                    Dim BlockY As Single = SpkPlotY + SpkPlotH
                    ' Each skill gets a column of SpkPlotW/6. The block is that width less 5 on
                    ' each side, and stepping by BlockW + 10 lands on the next column. For
                    ' example, SpkPlotW 300 gives 50-wide columns holding 40-wide blocks at
                    ' offsets 5, 55 and 105.
                    Dim BlockW As Single = ((SpkPlotW) / TotalSkillScore.Length) - (BlockMargX * 2)
                    Dim BenchIcon As Single = 5
                    For x As Integer = 0 To TotalSkillScore.Length - 1
                        ' Scores of 0, -3 or anything outside -2..4 have no height and draw no
                        ' block, which also keeps GetBlockColour from receiving an empty
                        ' rectangle.
                        Dim BlockH As Single = ScoreToHeight(TotalSkillScore(x), SpkScoreH)
                        If BlockH > 0 Then
                            ' Rectangle takes whole numbers, so these Single values are rounded.
                            Dim SkillBlock As Rectangle = New Rectangle(BlockX, BlockY - BlockH, BlockW, BlockH)
                            Dim Colour As LinearGradientBrush = GetBlockColour(x, SkillBlock)
                            e.Graphics.FillRectangle(Colour, SkillBlock)
                        End If

                        'SHOW BENCHMARK
                        If Settings.ChkRepBench.Checked And FrmBenchmarks.CourseName <> "" And BenchRes(x) <> 0 Then
                            ' The benchmark mark needs the option, a course name and a non-zero
                            ' benchmark. It spans only this skill's block, at the height a block
                            ' of the required level would reach.
                            Dim BenchH As Single = ScoreToHeight(BenchRes(x), SpkScoreH)
                            If BenchH <> 0 Then
                                e.Graphics.DrawLine(DashPen, BlockX, BlockY - BenchH, BlockX + BlockW, BlockY - BenchH)
                            End If
                        End If
                        BlockX += BlockW + BlockGapX
                    Next


                ElseIf Settings.ChkRepCand.Checked Then
                    'don't print a spikeplot but print the candidate name
                    YPos += SpikePlotHt + MarginHeight
                End If

                ' Candidate panel: three label and value pairs, each row a third of the plot
                ' height.
                If Settings.ChkRepCand.Checked Then
                    Dim CandColW As Single = DoubleToSingle(PrintContentWidth, 0.4)
                    Dim LineHt As Single = DoubleToSingle(SpikePlotHt, 0.33)
                    Dim DiffWthVal As Single = 30
                    Dim DiffMrgn As Single = 0
                    ' Without the plot, the panel spans the full width and each value is drawn on
                    ' its label's row, 150 to the right and nudged up 2. With the plot, each value
                    ' sits 30 below its label inside the left 40% column.
                    If Not Settings.ChkRepSpike1.Checked Then 'CENTER
                        DiffWthVal = -2
                        DiffMrgn = 150
                        CandColW = PrintContentWidth
                    End If


                    Dim TitleRec As New RectangleF(PageBottom, SpikePlotSt, CandColW, LineHt)
                    Dim CandNameRec As New RectangleF(PageBottom + DiffMrgn, SpikePlotSt + DiffWthVal, CandColW, LineHt)
                    Dim GuideNameRec As New RectangleF(PageBottom, SpikePlotSt + LineHt, CandColW, LineHt)
                    Dim GuideNameRecVal As New RectangleF(PageBottom + DiffMrgn, SpikePlotSt + LineHt + DiffWthVal, CandColW, LineHt)
                    Dim CandDateRec As New RectangleF(PageBottom, SpikePlotSt + LineHt * 2, CandColW, LineHt)
                    Dim CandDateRecVal As New RectangleF(PageBottom + DiffMrgn, SpikePlotSt + LineHt * 2 + DiffWthVal, CandColW, LineHt)
                    e.Graphics.DrawString("Candidate name:", QFont, FontBlk, TitleRec)
                    e.Graphics.DrawString(CandidateName, SubHeadingFont, FontBlk, CandNameRec)
                    e.Graphics.DrawString("Assessor name:", QFont, FontBlk, GuideNameRec)
                    e.Graphics.DrawString(GuideName, SubHeadingFont, FontBlk, GuideNameRecVal)
                    e.Graphics.DrawString("Assessment date:", QFont, FontBlk, CandDateRec)
                    e.Graphics.DrawString(DateStr, SubHeadingFont, FontBlk, CandDateRecVal)
                End If

                'insert a line break TO SHOW IDEAL SAMPLE SIZE
                If Settings.ChkRepBench.Checked And FrmBenchmarks.CourseName <> "" And Settings.ChkRepSpike1.Checked Then
                    ' Legend for the dotted benchmark line, shown only when the plot and benchmark
                    ' lines appear. It takes a 70-high strip plus a margin below the plot.
                    Dim IdealSampleSize As Single = 70
                    ' The sample line starts a fifth of the way across the content and is 30 long;
                    ' the caption begins one line length further right.
                    Dim LineX1 = PrintContentWidth / 5 + PageBottom
                    Dim LineY1 = YPos + IdealSampleSize / 2
                    Dim LineL As Single = 30
                    e.Graphics.DrawLine(DashPen, LineX1, LineY1, LineX1 + LineL, LineY1)

                    Dim RecBenchX1 As Single = LineX1 + LineL * 2
                    Dim RecBenchY1 As Single = YPos + IdealSampleSize / 4 + 10
                    Dim RecBenchH As Single = IdealSampleSize / 2
                    Dim RecBenchW As Single = PrintContentWidth - RecBenchX1
                    Dim BenchTitle As String = $"Benchmark for {FrmBenchmarks.CourseName}"
                    Dim RecBench As New RectangleF(RecBenchX1, RecBenchY1, RecBenchW, RecBenchH)
                    e.Graphics.DrawString(BenchTitle, DescriptionFont, FontBlk, RecBench)
                    YPos += IdealSampleSize + MarginHeight
                End If


                ' The overview is measured at the content width so that both the rectangle and the
                ' YPos advance match the wrapped height.
                If Settings.ChkRepOverview.Checked Then
                    Dim SubHeadingH As Single = SFont.Size + HeadingMargin
                    Dim SubHeadingRec As New RectangleF(PageBottom, YPos, PrintContentWidth, SubHeadingH)
                    e.Graphics.DrawString("Overview", SFont, FontBlk, SubHeadingRec)
                    YPos += SubHeadingH

                    Dim OverViewTxt As String = WriteOverview()
                    Dim Sz As SizeF = e.Graphics.MeasureString(OverViewTxt, QFont, CInt(PrintContentWidth))
                    Dim TxtHeight As Single = Sz.Height + MarginHeight
                    Dim TxtRec As New RectangleF(PageBottom, YPos, PrintContentWidth, Sz.Height)
                    e.Graphics.DrawString(OverViewTxt, QFont, FontBlk, TxtRec)
                    YPos += TxtHeight
                End If

            End If

            ' Per-page cursor, rebuilt from ProgressData just below. An ActivityNo of 0 or less
            ' ends the loop.
            Dim ActivityNo As Integer = 0
            Dim SkillNo As Integer = 0
            Dim IndNo As Integer = 0
            Dim SkillTitle As String = ""
            Dim IndPt() As Int16 = {}
            Dim CActivity As Int16 = 0

            ' Text left over from the previous page prints before any step runs. If it still does
            ' not fit, only the characters that fit are drawn and the page ends after its footer.
            ' ProgressData is left untouched, so the steps resume only after the leftover text has
            ' all been printed.
            If Not String.IsNullOrEmpty(Overflow) Then 'there is leftover text due to limited page space. print this text
                Dim CSz As SizeF = e.Graphics.MeasureString(Overflow, QFont, CInt(PrintContentWidth))
                If CSz.Height + YPos + MarginHeight > MaxPageYPos Then 'if its too much too fit
                    ' The height passed is the space left above MaxPageYPos, less the margin and
                    ' 20 more, so the counted characters fit with some slack.
                    Dim CharactersThatFit As Integer = CalculateCharactersThatFit(Overflow, QFont, e.Graphics, PrintContentWidth, MaxPageYPos - YPos - MarginHeight - 20)
                    Dim txtThatFits As String = Overflow.Substring(0, CharactersThatFit)
                    ' The remainder stays in Overflow for the following page, so one long block
                    ' can span several pages, each page starting with its next piece.
                    Overflow = Overflow.Substring(CharactersThatFit)
                    Dim CContRec As New RectangleF(PageBottom, YPos, PrintContentWidth, MaxPageYPos - YPos - MarginHeight)
                    e.Graphics.DrawString(txtThatFits, QFont, FontBlk, CContRec)
                    YPos = MaxPageYPos
                    e.HasMorePages = True

                    pageNo += 1
                    ' Skips the step loop entirely; this page carries only leftover text and the
                    ' footer.
                    GoTo PageFooter
                Else 'it fits
                    Dim CContRec As New RectangleF(PageBottom, YPos, PrintContentWidth, CSz.Height)
                    e.Graphics.DrawString(Overflow, QFont, FontBlk, CContRec)
                    YPos += CSz.Height + MarginHeight
                    Overflow = ""
                End If

            End If
            ' Maps the saved tag back to a step number and restores the cursor that step needs.
            ' Skill and indicator tags carry the skill name, turned back into SkillNo with
            ' Array.IndexOf; indicator tags also carry IndNo, from which indicator is re-derived.
            ' Activity tags carry CActivity. If no case matches, ActivityNo stays 0 and the loop
            ' does not run.
            Select Case ProgressData(0)
                ' A fresh start at the first skill. The indicator field keeps the value page 1
                ' gave it.
                Case "NONE" 'first indicator
                    SkillNo = 0
                    SkillTitle = Skills(SkillNo)
                    IndPt = FindIndicators(SkillTitle)
                    ActivityNo = 1
                Case "SkillHeading"
                    ' For example, {"SkillInfo", "Reading"} gives SkillNo 1 and IndPt {3, 4}, and
                    ' resumes at step 2 for Reading.
                    SkillNo = Array.IndexOf(Skills, ProgressData(1))
                    SkillTitle = Skills(SkillNo)
                    IndPt = FindIndicators(SkillTitle)
                    ActivityNo = 1
                Case "SkillInfo"
                    SkillNo = Array.IndexOf(Skills, ProgressData(1))
                    SkillTitle = Skills(SkillNo)
                    IndPt = FindIndicators(SkillTitle)
                    ActivityNo = 2
                Case "IndicatorHeading"
                    SkillNo = Array.IndexOf(Skills, ProgressData(1))
                    SkillTitle = Skills(SkillNo)
                    IndPt = FindIndicators(SkillTitle)
                    ' IndNo indexes IndPt, so {"IndicatorHeading", "Numeracy", 2} resumes at step
                    ' 3 with indicator 11.
                    IndNo = ProgressData(2)
                    indicator = IndPt(IndNo)
                    ActivityNo = 3
                Case "IndicatorInfo"
                    SkillNo = Array.IndexOf(Skills, ProgressData(1))
                    SkillTitle = Skills(SkillNo)
                    IndPt = FindIndicators(SkillTitle)
                    IndNo = ProgressData(2)
                    indicator = IndPt(IndNo)
                    ActivityNo = 4
                Case "HeadingSection1"
                    ActivityNo = 6
                Case "MapContentAct"
                    ActivityNo = 7
                Case "Activity2HeadingBig"
                    ActivityNo = 8
                Case "Activity2HeadingSmall"
                    ActivityNo = 9
                    CActivity = ProgressData(1)
                Case "History2Content"
                    ActivityNo = 10
                    CActivity = ProgressData(1)
                Case "History2Result"
                    ActivityNo = 11
                    CActivity = ProgressData(1)
                Case "Activity2Txt"
                    ActivityNo = 12
                Case "Activity3HeadingBig"
                    ActivityNo = 13
                Case "Activity3Txt"
                    ActivityNo = 14
                Case "Activity3HeadingSmall"
                    ActivityNo = 15
                    CActivity = ProgressData(1)
                Case "History3Content"
                    ActivityNo = 16
                    CActivity = ProgressData(1)
                Case "WritingActivityHeading"
                    ActivityNo = 17
                Case "WritingActivityContent"
                    ActivityNo = 18
                Case "LearningActivityHeading"
                    ActivityNo = 19
                Case "LearningActivityContent"
                    ActivityNo = 20
                Case "SpeakingActivityHeading"
                    ActivityNo = 21
                Case "SpeakingActivityContent"
                    ActivityNo = 22
                Case "IndicatorSpiky"
                    SkillNo = Array.IndexOf(Skills, ProgressData(1))
                    SkillTitle = Skills(SkillNo)
                    IndPt = FindIndicators(SkillTitle)
                    ActivityNo = 23 'show skill summary
                Case "IndicatorNotes"
                    SkillNo = Array.IndexOf(Skills, ProgressData(1))
                    SkillTitle = Skills(SkillNo)
                    IndPt = FindIndicators(SkillTitle)
                    IndNo = ProgressData(2)
                    indicator = IndPt(IndNo)
                    ActivityNo = 24 'SHOW NOTES
                Case "RecommendHeading"
                    ActivityNo = 25
                Case "RecommendContent"
                    ActivityNo = 26
                Case "MapHeadingSpk"
                    ActivityNo = 27
                Case "MapContentSpk"
                    ActivityNo = 28
                Case "HeadingLearningPlan"
                    ActivityNo = 29
                Case "MapContentLrg"
                    ActivityNo = 30
                Case "HeadingSection2"
                    ActivityNo = 31
                Case "MapKeySpk"
                    ActivityNo = 32
                Case "MapKeyLrg"
                    ActivityNo = 33
                Case "MapKeyAct"
                    ActivityNo = 34
                Case "Epilogue"
                    ActivityNo = 35
                Case "Activity1Txt"
                    ActivityNo = 36
                Case "SpeakingIntro"
                    ActivityNo = 37
                Case "LearningIntro"
                    ActivityNo = 38
                Case "MapSection1"
                    ActivityNo = 39
            End Select
            ' Together with PreviousActivity at the end of each pass, this counter limits how many
            ' steps one page may run.
            Dim CheckLoop As Byte = 0 'PREVENTS INFINITE LOOP
            Dim PreviousActivity As Byte = 0 'PREVENTS INFINITE LOOP
            Dim TxtLst As String = ""
            Do Until ActivityNo <= 0
                ' Logs the last stored tag together with the step number about to run.
                LogDebug($"{ProgressData(0)} ({ActivityNo})")
                TxtLst &= $";{ActivityNo}"
                ' PreviousActivity is set at the end of each pass to the step the next pass will
                ' run, so from the second pass onward this test holds and CheckLoop counts the
                ' passes made on this page. After 100 such passes the debug dialog opens and the
                ' page ends.
                If PreviousActivity = ActivityNo Then
                    CheckLoop += 1
                    If CheckLoop = 100 Then
                        FrmDebugPrint.ShowDialog()
                        Exit Do
                    End If
                Else
                    CheckLoop = 0
                End If

                ' Each step draws at most one block. A step that may break the page stores its
                ' ProgressData tag before measuring; when the block does not fit, it sets
                ' HasMorePages, bumps pageNo and leaves the loop, and the next call runs the same
                ' step at the top of a fresh page. A step whose option is off draws nothing and
                ' only picks the next step.
                Select Case ActivityNo
                    'HEADING
                    'IS THE TITLE ALONE GOING TO GO PAST THE PAGE LENGTH? ADVANCE TO NEXT PAGE. FINISH THE PAGE
                    Case 1
                        If Settings.ChkBrkSkill.Checked Then
                            ProgressData = {"SkillHeading", SkillTitle}
                            Dim HeadingH As Single = SFont.Size + HeadingMargin 'description name
                            Dim YPosh As Single = YPos + HeadingH
                            ' Requires room for the heading plus HeadingHeight (150) below it, so
                            ' a skill title is not left alone at the foot of a page. For example,
                            ' with YPos 950 and a 12 pt SFont, 950 + 32 + 150 = 1132, which
                            ' exceeds 1069, so the title moves to the next page.
                            If YPosh + (HeadingHeight) > MaxPageYPos Then 'if it will be too long then move to next page
                                e.HasMorePages = True
                                pageNo += 1
                                Exit Do
                            End If


                            Dim HeadingRec As New RectangleF(PageBottom, YPos, PrintContentWidth, HeadingH)
                            e.Graphics.DrawString(SkillTitle, SFont, FontBlk, HeadingRec)
                            YPos = YPosh
                            ActivityNo = 2
                        Else
                            ' With skill headings off, the whole skill and indicator part is
                            ' skipped and the section steps begin.
                            ActivityNo = 6
                        End If


                    Case 2
                        If Settings.ChkBrkSkillOverview.Checked Then
                            ProgressData = {"SkillInfo", SkillTitle}
                            ' The DescribeSkill text is measured at the content width. P3, the
                            ' bottom of the wrapped text, serves both as the fit test and as the
                            ' new YPos.
                            Dim DescriptionTxt As String = DescribeSkill(SkillTitle)
                            Dim DescriptionSz As SizeF = e.Graphics.MeasureString(DescriptionTxt, QFont, CInt(PrintContentWidth))
                            Dim P3 As Single = DescriptionSz.Height + YPos
                            If P3 > MaxPageYPos Then 'if page too long
                                e.HasMorePages = True
                                pageNo += 1
                                Exit Do
                            End If
                            Dim DescriptionRec As New RectangleF(PageBottom, YPos, PrintContentWidth, P3)
                            If Settings.ChkBrkSkillOverview.Checked Then
                                e.Graphics.DrawString(DescriptionTxt, QFont, FontBlk, DescriptionRec)
                                YPos = P3
                            End If
                        End If
                        ' After the description comes the skill's spike plot (step 23); the plot
                        ' then leads to the skill's indicators at step 3.
                        ActivityNo = 23 'give the skill its own page

                        'INDICATOR BUILDING
                    Case 3
                        ' Indicator heading, kept together with 150 units of room below it, the
                        ' same rule as the skill heading.
                        If Settings.ChkBrkInd.Checked Then
                            ProgressData = {"IndicatorHeading", SkillTitle, IndNo}
                            IndPt = FindIndicators(SkillTitle)
                            Dim IndTitleH As Single = CFont.GetHeight() 'description name

                            Dim P1 As Single = YPos + IndTitleH + HeadingMargin
                            If P1 + HeadingHeight > MaxPageYPos Then
                                e.HasMorePages = True
                                pageNo += 1
                                Exit Do
                            End If
                            Dim IndicatorRec As New RectangleF(PageBottom, YPos, PrintContentWidth, IndTitleH)

                            Dim IndDesc As String = Indicators(indicator)
                            e.Graphics.DrawString(IndDesc, CFont, FontBlk, IndicatorRec)
                            YPos = P1
                            ActivityNo = 4
                        Else
                            ' With indicator headings off, steps 4, 24 and 5 are not reached for
                            ' this skill, so this branch advances the skill itself. SkillNo 5 is
                            ' the last entry in Skills.
                            If SkillNo = 5 Then
                                ActivityNo = 6 'we've finished parsing all skills. move on
                            Else
                                SkillNo += 1
                                SkillTitle = Skills(SkillNo)
                                IndNo = 0
                                IndPt = FindIndicators(SkillTitle)
                                indicator = IndPt(IndNo)
                                ActivityNo = 1
                            End If
                        End If
                    Case 4
                        If Settings.ChkBrkIndOverview.Checked Then
                            ProgressData = {"IndicatorInfo", SkillTitle, IndNo}
                            IndPt = FindIndicators(SkillTitle)
                            ' The indicator paragraph depends on its score and evidence; P2 adds a
                            ' margin below the text.
                            Dim IndDesc As String = GetIndicatorSubheading(indicator)
                            Dim IndDescSz As SizeF = e.Graphics.MeasureString(IndDesc, QFont, CInt(PrintContentWidth))
                            Dim P2 As Single = YPos + IndDescSz.Height + MarginHeight
                            If P2 > MaxPageYPos Then
                                e.HasMorePages = True
                                pageNo += 1
                                Exit Do
                            End If
                            Dim IndicatorRec As New RectangleF(PageBottom, YPos, PrintContentWidth, IndDescSz.Height)
                            e.Graphics.DrawString(IndDesc, QFont, FontBlk, IndicatorRec)
                            YPos = P2
                        End If
                        ActivityNo = 24

                    Case 5 'ADVANCE TO NEXT INDICATOR, OR SKILL
                        ' Walks IndPt in order. At the end of the list it moves to the next
                        ' skill's first indicator, setting indicator before returning to step 1.
                        ' After the last skill (index 5) it goes on to step 6.
                        If IndNo < IndPt.Length - 1 Then
                            IndNo += 1
                            indicator = IndPt(IndNo)
                            ActivityNo = 3
                        Else
                            If SkillNo < Skills.Length - 1 Then 'if there is another skill
                                SkillNo += 1
                                SkillTitle = Skills(SkillNo)
                                IndNo = 0
                                IndPt = FindIndicators(SkillTitle)
                                indicator = IndPt(IndNo)
                                ActivityNo = 1
                            Else 'the last skill has been reached
                                ActivityNo = 6 'so move onto activity building
                            End If

                        End If
                        'ACTIVITY BUILDING SECTION

                    Case 6
                        ' Section 1 appears only when its option is on and there is some speaking
                        ' or learning evidence; otherwise the report jumps to step 31.
                        If Settings.ChkS1.Checked And (HasSpeakingEvidence() Or HasLearningEvidence()) Then
                            ProgressData = {"HeadingSection1"}
                            Dim HeadingH As Single = SFont.Size + HeadingMargin 'description name
                            Dim YPosh As Single = YPos + HeadingH
                            ' The heading needs half the content height beneath it (484.5 on A4),
                            ' so "Section 1" starts on a page with room for the intro and map that
                            ' follow.
                            Dim totalAdd As Single = PrintContentHeight / 2
                            If YPosh + totalAdd > MaxPageYPos Then 'if it will be too long then move to next page
                                e.HasMorePages = True
                                pageNo += 1
                                Exit Do
                            End If

                            Dim HeadingRec As New RectangleF(PageBottom, YPos, PrintContentWidth, HeadingH)
                            e.Graphics.DrawString("Section 1", SFont, FontBlk, HeadingRec)
                            YPos = YPosh
                            ' Section 1 runs in this order: 36 (intro), 39 (map, if enabled), 27
                            ' and 22 (speaking), 29 and 20 (learning plan), 17 and 18 (writing),
                            ' then 31 (section 2).
                            ActivityNo = 36
                        Else
                            ActivityNo = 31 'skip to section 2
                        End If

                    ' Section 2 attempt map: a grid of skills against levels, with one shaded cell
                    ' per attempt and a line joining the attempts in order.
                    Case 7
                        ProgressData = {"MapContentAct"}
                        ' A 16:9 panel, 352.7 high for 627-wide A4 content. D also includes the
                        ' margin below the panel.
                        Dim MapHt As Single = PrintContentWidth * (9 / 16) 'SET MAP HEIGHT AS A RATIO OF WIDTH FOR ACTIVITY 2
                        Dim D As Single = YPos + MapHt + MarginHeight

                        If D > MaxPageYPos Then
                            e.HasMorePages = True
                            pageNo += 1
                            Exit Do
                        End If

                        Dim MapRec As Rectangle = New Rectangle(PageBottom, YPos, PrintContentWidth, MapHt)
                        e.Graphics.FillRectangle(BrushWht, MapRec)
                        e.Graphics.DrawRectangle(PlotFill, MapRec)

                        'SET MAP VARIABLES AS MULTIPLES OF ACTIVITY 2 IMAGE PIXLES
                        Dim ColourMarker As New SolidBrush(Color.DarkGray)
                        ' A 7 × 7 layout: row 0 holds the skill names, column 0 the level names,
                        ' and the 6 × 6 block of dark grey cells covers six skills by six levels.
                        Dim GridX As Int16 = 6
                        Dim GridY As Int16 = 6 '1A, 1B, Levels 1, 2, 3, 4
                        Dim BoxWt As Single = PrintContentWidth / 7
                        Dim BoxHt As Single = MapHt / 7
                        'DRAWS A NUMBER OF RECTANGLES AND SQUARES
                        Dim CurrentX As Single = BoxWt + PageBottom
                        Dim CurrentY As Single = BoxHt + YPos


                        For y As Integer = 1 To GridY
                            For x As Integer = 1 To GridX
                                Dim SkillPlot As Rectangle = New Rectangle(CurrentX, CurrentY, BoxWt, BoxHt)
                                e.Graphics.FillRectangle(ColourMarker, SkillPlot)
                                e.Graphics.DrawRectangle(PenBlk, SkillPlot)
                                CurrentX += BoxWt
                            Next
                            CurrentX = BoxWt + PageBottom
                            CurrentY += BoxHt
                        Next

                        'LABEL SKILLS
                        CurrentX = BoxWt + PageBottom
                        CurrentY = YPos
                        ' Column order matches IndicatorToSkillInd: column 1 is Learning and
                        ' column 6 is Digital Literacy.
                        Dim Skills90() As String = {"Learning", "Reading", "Writing", $"Oral{vbNewLine}Comm.", "Numeracy", $"Digital{vbNewLine}Literacy"}
                        For S As Integer = 1 To GridX
                            Dim SkillRec As New RectangleF(CurrentX, CurrentY, BoxWt, BoxHt)
                            e.Graphics.DrawString(Skills90(S - 1), DescriptionFont, FontBlk, SkillRec, FormatCentering)
                            CurrentX += BoxWt
                        Next

                        'LABEL LEVELS
                        CurrentX = PageBottom
                        ' Rows run from level 4 at the top down to pre-1a, matching LevelToY,
                        ' which counts rows up from the bottom (1 for pre-1a, 6 for level 4).
                        CurrentY = BoxHt + YPos
                        Dim Levels() As String = {"Lvl 4", "Lvl 3", "Lvl 2", "Lvl 1", "Pre-1b", "Pre1-a"}
                        For L As Integer = 1 To GridY
                            Dim LevelRec As New RectangleF(CurrentX, CurrentY, BoxWt, BoxHt)
                            e.Graphics.DrawString(Levels(L - 1), DescriptionFont, FontBlk, LevelRec, FormatCentering)
                            CurrentY += BoxHt
                        Next

                        'plot attempts
                        Dim LineBlk As Pen = New Pen(Brushes.Black, 5)
                        Dim LineVoid As Boolean = False
                        ' After the level-label loop, CurrentY is the map's bottom edge (YPos plus
                        ' 7 rows) and CurrentX is back at the left margin. The positions below
                        ' rely on both.
                        Dim HMrg As Single = BoxWt / 2
                        Dim XListBuilder As New List(Of Int16)
                        Dim YListBuilder As New List(Of Int16)
                        ' Only the section 2 entries in History are plotted; entries from any
                        ' other section are passed over.
                        For Each Attempt As Object() In History
                            If Attempt(5) <> 2 Then Continue For 'if not section 2, skip
                            ' X is the centre of the attempt's skill column; for example,
                            ' indicator 5 (skill 3) gives 3·BoxWt + 100 + BoxWt/2. Y is the centre
                            ' of the level's row, (LevelToY − 0.5) rows above the bottom, so level
                            ' 2 (row 4) sits 3.5 rows up.
                            Dim X As Single = (IndicatorToSkillInd(Attempt(3)) * BoxWt) + PageBottom + HMrg
                            Dim Y As Single = CurrentY + BoxHt - LevelToY(Attempt(2)) * BoxHt - (BoxHt / 2)
                            Dim Result As Object = Attempt(1)
                            ' The path gets one starting point, at the left edge of the grid and
                            ' level with the first attempt, so the line runs in from the label
                            ' column.
                            If Not LineVoid Then
                                LineVoid = True
                                XListBuilder.Add(CurrentX + BoxWt)
                                YListBuilder.Add(Y)
                            End If

                            ' A full cell centred on the attempt is shaded by its result in column
                            ' 1: True is light green (light grey in greyscale), False is light
                            ' pink (dim grey).
                            Dim InteractionRec As New Rectangle(X - HMrg, Y - (BoxHt / 2), BoxWt, BoxHt)
                            If CBool(Result) Then
                                'Shade activities on graph
                                'A NOTE: THESE ARE CALLED "YES/NO ACTIVITES, BUT ACTUALLY SHOW RESULTS, NOT WHETHER THEY WERE DONE OR NOT
                                If Greyscale Then
                                    e.Graphics.FillRectangle(Brushes.LightGray, InteractionRec)
                                Else
                                    e.Graphics.FillRectangle(Brushes.LightGreen, InteractionRec)
                                End If
                            Else
                                If Greyscale Then
                                    e.Graphics.FillRectangle(Brushes.DimGray, InteractionRec)
                                Else
                                    e.Graphics.FillRectangle(Brushes.LightPink, InteractionRec)
                                End If

                            End If
                            e.Graphics.DrawRectangle(PenBlk, InteractionRec)

                            ' The point lists hold Int16, so each centre is rounded to a whole
                            ' unit.
                            XListBuilder.Add(X)
                            YListBuilder.Add(Y)
                        Next
                        'when the loops done, draw a final line
                        XListBuilder.Add(XListBuilder.Last + HMrg)
                        YListBuilder.Add(YListBuilder.Last)


                        ' Before this loop, the path was extended half a cell right of the last
                        ' attempt at the same height. The loop joins consecutive points in History
                        ' order, so the line traces the sequence of attempts across skills and
                        ' levels.
                        For x As Integer = 1 To XListBuilder.Count - 1
                            e.Graphics.DrawLine(LineBlk, CInt(XListBuilder(x - 1)), CInt(YListBuilder(x - 1)), CInt(XListBuilder(x)), CInt(YListBuilder(x)))
                        Next

                        ' Map done. The key (step 34) follows, then the activity details (step 8).
                        YPos = D
                        ActivityNo = 34
                    Case 8
                        ' Builds the section 2 arrays and enters the per-activity loop 9 → 11 → 10
                        ' → 9. With details off, the report goes straight to section 3.
                        If Settings.ChkRepAssCand.Checked Then 'SHOW ACTIVITY 2 AS AN AMALGAMATION
                            MakeUniqueActivities(2)
                            ActivityNo = 9 'show heading
                        Else
                            ActivityNo = 13
                        End If
                    Case 9 'heading (also gets amalgamated together in a loop, hence the 2 stage counter)
                        ' CActivity starts at 0 on a fresh page and is restored from ProgressData
                        ' on a resumed page.
                        If CActivity < UniqueActivitiesImg.Count Then
                            ' The tag carries CActivity, so a break here resumes at the heading of
                            ' the same activity.
                            ProgressData = {"Activity2HeadingSmall", CActivity}

                            Dim HeadingH As Single = CFont.Size + HeadingMargin 'description name
                            Dim YPosh As Single = YPos + HeadingH
                            ' The heading needs 40% of the content height below it (387.6 on A4),
                            ' enough room for that activity's text and picture.
                            Dim CHt As Single = PrintContentHeight * (2 / 5)
                            If YPosh + CHt > MaxPageYPos Then 'if it will be too long then move to next page
                                e.HasMorePages = True
                                pageNo += 1
                                Exit Do
                            End If


                            Dim HeadingRec As New RectangleF(PageBottom, YPos, PrintContentWidth, HeadingH)
                            e.Graphics.DrawString($"Activity {CActivity + 1}", CFont, FontBlk, HeadingRec)
                            ' The activity's text (step 11) prints before its picture (step 10);
                            ' step 10 then moves CActivity on and returns here.
                            YPos = YPosh
                            ActivityNo = 11
                        Else
                            ActivityNo = 13
                        End If
                    Case 10
                        'Activity 2 image
                        ProgressData = {"History2Content", CActivity}
                        ' The picture is drawn at full content width and half that height,
                        ' whatever the image's own proportions.
                        Dim ImShHt As Single = PrintContentWidth / 2

                        If ImShHt + YPos + MarginHeight > MaxPageYPos Then
                            e.HasMorePages = True
                            pageNo += 1
                            Exit Do
                        End If
                        ' OverlayImage stamps a tick or cross onto a new bitmap; the greyscale
                        ' conversion then applies to that bitmap.
                        Dim ActivityImg As Image = OverlayImage(UniqueActivitiesImg(CActivity))
                        If Greyscale Then ActivityImg = BlackAndWhite(ActivityImg)
                        Dim ImShRec As Rectangle = New Rectangle(PageBottom, YPos, PrintContentWidth, ImShHt)
                        e.Graphics.DrawImage(ActivityImg, ImShRec)
                        e.Graphics.DrawRectangle(PlotFill, ImShRec)
                        YPos += ImShHt + MarginHeight
                        ' Because CActivity moves on only after the picture, a page break between
                        ' text and picture re-runs step 10 for the same activity without repeating
                        ' its text.
                        CActivity += 1
                        ActivityNo = 9
                    Case 11
                        'visibility will have been edited already into a text string
                        ProgressData = {"History2Result", CActivity}
                        ' Strips line breaks and collapses one level of double spaces so the label
                        ' wraps as a single paragraph.
                        Dim Txt As String = UniqueActivitiesLbl(CActivity).Replace(vbCr, "").Replace(vbLf, "").Replace("  ", " ")
                        ' "*" marks a row with no text to show; nothing is drawn and no space is
                        ' used.
                        If Txt <> "*" Then
                            Dim CSz As SizeF = e.Graphics.MeasureString(Txt, QFont, CInt(PrintContentWidth))
                            Dim TxtHt As Single = CSz.Height
                            Dim YHT As Single = YPos + TxtHt
                            If YHT > MaxPageYPos Then
                                e.HasMorePages = True
                                pageNo += 1
                                Exit Do
                            End If
                            Dim TxtRec As New RectangleF(PageBottom, YPos, PrintContentWidth, TxtHt)

                            e.Graphics.DrawString(Txt, QFont, FontBlk, TxtRec)
                            YPos = YHT
                        End If
                        ActivityNo = 10

                    Case 12 'map key content for Activity 2
                        ' The section 2 intro says a map follows, so it is tied to the map option;
                        ' without the map the report skips to the activity details.
                        If Settings.ChkMap.Checked Then
                            ProgressData = {"Activity2Txt"}
                            Dim ActivityTxt As String = $"{CandidateName} carried out a sequence of tasks in section 2, and the subsequent map illustrates {CandidateName}'s overall advancement."
                            If Settings.ChkRepAssCand.Checked Then ActivityTxt &= " Below the map, there are particulars about each specific activity."
                            Dim CSz As SizeF = e.Graphics.MeasureString(ActivityTxt, QFont, CInt(PrintContentWidth))
                            ' Block height is three font sizes plus the measured height less 30.
                            ' For example, 12 pt text measuring 40 gives 36 + 10 = 46.
                            Dim AmendmentX As Single = CSz.Height - 30
                            Dim KeyHt As Single = (QFont.Size * 3) + AmendmentX
                            Dim YHT As Single = YPos + KeyHt
                            If YHT > MaxPageYPos Then
                                e.HasMorePages = True
                                pageNo += 1
                                Exit Do
                            End If
                            Dim APosp2Rec As New RectangleF(PageBottom, YPos, PrintContentWidth, KeyHt)

                            e.Graphics.DrawString(ActivityTxt, QFont, FontBlk, APosp2Rec)
                            YPos = YHT
                            ActivityNo = 7
                        Else
                            ActivityNo = 8
                        End If

                    Case 13
                        ' Section 3 needs ChkS3, ChkRepAssAss and FinishedSection3 together;
                        ' otherwise recommendations come next.
                        If Settings.ChkS3.Checked And Settings.ChkRepAssAss.Checked And FinishedSection3() Then
                            ' CActivity restarts because the shared arrays are replaced with
                            ' section 3 entries. Resumed pages in steps 15 and 16 rely on the
                            ' arrays still holding those entries.
                            CActivity = 0
                            MakeUniqueActivities(3)
                            ProgressData = {"Activity3HeadingBig"}

                            Dim HeadingH As Single = SFont.Size + HeadingMargin 'description name
                            Dim YPosh As Single = YPos + HeadingH
                            If YPosh + HeadingHeight > MaxPageYPos Then
                                e.HasMorePages = True
                                pageNo += 1
                                Exit Do
                            End If


                            Dim HeadingRec As New RectangleF(PageBottom, YPos, PrintContentWidth, HeadingH)
                            e.Graphics.DrawString("Section 3", SFont, FontBlk, HeadingRec)
                            YPos = YPosh
                            ActivityNo = 14
                        Else
                            ActivityNo = 25 'SKIP TO RECOMMENDATIONS
                        End If
                    Case 14 'intro for activity 3
                        ProgressData = {"Activity3Txt"}

                        Dim ActivityTxt As String = $"In Section 3, {GuideName} completed the following activities to assess {CandidateName}'s learning plans, writing tasks and speaking skills."
                        ' A fixed height of three font sizes plus 10 (46 for 12 pt) is reserved
                        ' rather than a measured one.
                        Dim KeyHt As Single = (QFont.Size * 3) + 10
                        Dim YHT As Single = YPos + KeyHt
                        If YHT > MaxPageYPos Then
                            e.HasMorePages = True
                            pageNo += 1
                            Exit Do
                        End If
                        Dim APosp2Rec As New RectangleF(PageBottom, YPos, PrintContentWidth, KeyHt)

                        e.Graphics.DrawString(ActivityTxt, QFont, FontBlk, APosp2Rec)
                        YPos = YHT
                        ActivityNo = 15
                    Case 15
                        ' Same heading and picture pairing as section 2, but the pictures are used
                        ' as stored, with no tick or cross overlay and no text step. Numbering
                        ' starts at "Response 1".
                        If CActivity < UniqueActivitiesImg.Count Then
                            ProgressData = {"Activity3HeadingSmall", CActivity}

                            Dim HeadingH As Single = CFont.Size + HeadingMargin 'description name
                            Dim YPosh As Single = YPos + HeadingH
                            Dim CHt As Single = PrintContentHeight * (2 / 5)
                            If YPosh + CHt > MaxPageYPos Then 'if it will be too long then move to next page
                                e.HasMorePages = True
                                pageNo += 1
                                Exit Do
                            End If


                            Dim HeadingRec As New RectangleF(PageBottom, YPos, PrintContentWidth, HeadingH)
                            e.Graphics.DrawString($"Response {CActivity + 1}", CFont, FontBlk, HeadingRec)
                            YPos = YPosh
                            ActivityNo = 16
                        Else
                            ActivityNo = 25
                        End If
                    Case 16
                        ProgressData = {"History3Content", CActivity}
                        Dim ImShHt As Single = PrintContentWidth / 2

                        If ImShHt + YPos + MarginHeight > MaxPageYPos Then
                            e.HasMorePages = True
                            pageNo += 1
                            Exit Do
                        End If
                        Dim ActivityImg As Image = UniqueActivitiesImg(CActivity)
                        Dim ImShRec As Rectangle = New Rectangle(PageBottom, YPos, PrintContentWidth, ImShHt)
                        If Greyscale Then ActivityImg = BlackAndWhite(ActivityImg)
                        e.Graphics.DrawImage(ActivityImg, ImShRec)
                        e.Graphics.DrawRectangle(PlotFill, ImShRec)
                        YPos += ImShHt + MarginHeight
                        CActivity += 1
                        ActivityNo = 15
                    Case 17
                        ' The writing heading keeps three HeadingHeight units (450) of room below
                        ' it.
                        If Settings.ChkWtgTask.Checked Then
                            ProgressData = {"WritingActivityHeading"}
                            ' Bold version of the content font, used only for this heading.
                            Dim HeadingFont = New Font(CFont.FontFamily, CFont.Size, FontStyle.Bold)
                            Dim HeadingH As Single = CFont.Size + HeadingMargin 'description name
                            Dim YPosh As Single = YPos + HeadingH
                            If YPosh + (HeadingHeight * 3) > MaxPageYPos Then 'if it will be too long then move to next page
                                e.HasMorePages = True
                                pageNo += 1
                                Exit Do
                            End If


                            Dim HeadingRec As New RectangleF(PageBottom, YPos, PrintContentWidth, HeadingH)
                            e.Graphics.DrawString("Writing activities", HeadingFont, FontBlk, HeadingRec)
                            YPos = YPosh
                            ActivityNo = 18
                        Else
                            ActivityNo = 31
                        End If
                    Case 18
                        ProgressData = {"WritingActivityContent"}

                        IndPt = FindIndicators(SkillTitle)

                        ' An empty cleaned task replaces the whole block with one sentence.
                        ' Otherwise the assessor's notes are appended from AssessorNotes(2); the
                        ' learning plan uses index 1 and speaking index 3.
                        Dim ActivityTxt As String = $"{CandidateName}'s Writing activity:{vbNewLine}{CleanWritingTask()}"
                        If CleanWritingTask() = "" Then
                            ActivityTxt = "Did not do a writing task."
                        Else
                            ActivityTxt &= $"{vbNewLine}{vbNewLine}{GuideName}'s notes:{vbNewLine}{AssessorNotes(2)}"
                        End If
                        Dim APosSz As SizeF = e.Graphics.MeasureString(ActivityTxt, QFont, CInt(PrintContentWidth))
                        Dim P5 As Single = YPos + APosSz.Height + MarginHeight

                        'this results at this step are like "indicator result", but are placed here to save the previous spacing effect it had
                        If P5 > MaxPageYPos Then
                            ' The text is split on line breaks and only whole lines are placed, so
                            ' a single line is never split here. The first line that does not fit
                            ' and all after it go to Overflow, which prints at the top of the next
                            ' page.
                            Dim AvailableHeightP5 As Single = MaxPageYPos - YPos - 20

                            Dim PartWhichFitsP5 As New StringBuilder()
                            Dim PartWhichOverflowsP5 As New StringBuilder()

                            Dim LinesP5 As String() = ActivityTxt.Split({Environment.NewLine}, StringSplitOptions.None)
                            Dim OH As New SizeF(0, 0)

                            For Each LineP5 In LinesP5
                                Dim LineSize As SizeF = e.Graphics.MeasureString(LineP5, QFont, CInt(PrintContentWidth))
                                ' The PartWhichOverflowsP5.Length test keeps later short lines
                                ' from jumping ahead of an earlier line that did not fit.
                                If PartWhichOverflowsP5.Length = 0 AndAlso OH.Height + LineSize.Height <= AvailableHeightP5 Then
                                    PartWhichFitsP5.AppendLine(LineP5)
                                    OH.Height += LineSize.Height
                                Else
                                    PartWhichOverflowsP5.AppendLine(LineP5)
                                End If
                            Next

                            ' The rectangle gets one QFont line of height beyond the available
                            ' space, so the last fitted line, whose height was summed from
                            ' per-line measures, is not cut off by the layout box.
                            Dim CRec As New RectangleF(PageBottom, YPos, PrintContentWidth, AvailableHeightP5 + QFont.GetHeight())
                            e.Graphics.DrawString(PartWhichFitsP5.ToString(), QFont, FontBlk, CRec)

                            Overflow = PartWhichOverflowsP5.ToString()
                            e.HasMorePages = True
                            pageNo += 1
                            ' Both the step and the tag point to section 2: the rest of this text
                            ' prints from Overflow at the top of the next page, then the loop
                            ' continues with step 31 instead of re-running this step.
                            ActivityNo = 31
                            ProgressData = {"HeadingSection2"}
                            Exit Do
                        Else
                            Dim APosP5Rec As New RectangleF(PageBottom, YPos, PrintContentWidth, APosSz.Height)
                            e.Graphics.DrawString(ActivityTxt, QFont, FontBlk, APosP5Rec)
                            YPos = P5
                            Overflow = ""
                        End If
                        ActivityNo = 31

                    Case 19
                        ' The learning plan heading must fit together with the whole cleaned plan,
                        ' measured in the 14 pt LrgCFont. From here the flow continues at step 21.
                        If LearningPlan <> "" Then
                            ProgressData = {"LearningActivityHeading"}
                            Dim HeadingH As Single = SFont.Size + HeadingMargin 'description name
                            Dim YPosh As Single = YPos + HeadingH
                            Dim HeadingFont = New Font(CFont.FontFamily, CFont.Size, FontStyle.Bold)
                            Dim Sz As SizeF = e.Graphics.MeasureString(CleanLearningPlan(), LrgCFont, CInt(PrintContentWidth))
                            If YPosh + Sz.Height > MaxPageYPos Then
                                e.HasMorePages = True
                                pageNo += 1
                                Exit Do
                            End If

                            Dim LearningPlanIntro As String = ""
                            Dim CWidth As Single = PageBottom - (AnswerMargin / 2)
                            Dim CHeight As Single = SFont.Size
                            Dim CellPadding As Single = AnswerMargin * 2

                            Dim HeadingRec As New RectangleF(PageBottom, YPos, PrintContentWidth, HeadingH)
                            e.Graphics.DrawString("Learning plan", HeadingFont, FontBlk, HeadingRec)
                            YPos = YPosh

                            ActivityNo = 21
                        Else
                            ActivityNo = 17
                        End If
                    Case 20
                        ProgressData = {"LearningActivityContent"}
                        IndPt = FindIndicators(SkillTitle)

                        Dim ActivityTxt As String = $"{CandidateName}'s Learning Plan:{vbNewLine}{CleanLearningPlan()}"
                        If ActivityTxt = "" Then
                            ActivityTxt = "Did not do a learning plan"
                        Else
                            ActivityTxt &= $"{vbNewLine}{vbNewLine}{GuideName}'s notes:{vbNewLine}{AssessorNotes(1)}"
                        End If
                        Dim APosSz As SizeF = e.Graphics.MeasureString(ActivityTxt, QFont, CInt(PrintContentWidth))
                        Dim P5 As Single = YPos + APosSz.Height + MarginHeight

                        'this results at this step are like "indicator result", but are placed here to save the previous spacing effect it had
                        If P5 > MaxPageYPos Then
                            Dim AvailableHeightP5 As Single = MaxPageYPos - YPos - 20

                            Dim PartWhichFitsP5 As New StringBuilder()
                            Dim PartWhichOverflowsP5 As New StringBuilder()

                            Dim LinesP5 As String() = ActivityTxt.Split({Environment.NewLine}, StringSplitOptions.None)
                            Dim OH As New SizeF(0, 0)

                            For Each LineP5 In LinesP5
                                Dim LineSize As SizeF = e.Graphics.MeasureString(LineP5, QFont, CInt(PrintContentWidth))
                                If PartWhichOverflowsP5.Length = 0 AndAlso OH.Height + LineSize.Height <= AvailableHeightP5 Then
                                    PartWhichFitsP5.AppendLine(LineP5)
                                    OH.Height += LineSize.Height
                                Else
                                    PartWhichOverflowsP5.AppendLine(LineP5)
                                End If
                            Next

                            Dim CRec As New RectangleF(PageBottom, YPos, PrintContentWidth, AvailableHeightP5 + QFont.GetHeight())
                            e.Graphics.DrawString(PartWhichFitsP5.ToString(), QFont, FontBlk, CRec)

                            ' Overflow carries the rest of the text, and the resume point is the
                            ' writing heading (step 17), the same step that follows on the normal
                            ' path.
                            Overflow = PartWhichOverflowsP5.ToString()
                            e.HasMorePages = True
                            pageNo += 1
                            ActivityNo = 17
                            ProgressData = {"WritingActivityHeading"}
                            Exit Do
                        Else
                            Dim APosP5Rec As New RectangleF(PageBottom, YPos, PrintContentWidth, APosSz.Height)
                            e.Graphics.DrawString(ActivityTxt, QFont, FontBlk, APosP5Rec)
                            YPos = P5
                            Overflow = ""
                        End If
                        ActivityNo = 17

                    Case 21
                        ' The speaking heading appears only when the option is on and
                        ' HighestSpeaking shows that at least activity 1 was reached. The fit test
                        ' covers the whole DescribeSpeaking text.
                        If Settings.ChkLrgPlan.Checked And HighestSpeaking > -1 Then
                            CActivity = 0
                            ProgressData = {"SpeakingActivityHeading"}
                            Dim HeadingH As Single = SFont.Size + HeadingMargin 'description name
                            Dim YPosh As Single = YPos + HeadingH
                            Dim HeadingFont = New Font(CFont.FontFamily, CFont.Size, FontStyle.Bold)

                            Dim Sz As SizeF = e.Graphics.MeasureString(DescribeSpeaking(), LrgCFont, CInt(PrintContentWidth))

                            If YPosh + Sz.Height > MaxPageYPos Then
                                e.HasMorePages = True
                                pageNo += 1
                                Exit Do
                            End If

                            Dim LearningPlanIntro As String = ""
                            Dim CWidth As Single = PageBottom - (AnswerMargin / 2)
                            Dim CHeight As Single = SFont.Size
                            Dim CellPadding As Single = AnswerMargin * 2

                            Dim HeadingRec As New RectangleF(PageBottom, YPos, PrintContentWidth, HeadingH)
                            e.Graphics.DrawString("Speaking activity topics", HeadingFont, FontBlk, HeadingRec)
                            YPos = YPosh

                            ActivityNo = 22
                        Else
                            ActivityNo = 35
                        End If
                    Case 22
                        ProgressData = {"SpeakingActivityContent"}

                        Dim ActivityTxt As String = DescribeSpeaking()
                        ' DescribeSpeaking returns "" when no speaking activity was reached, which
                        ' produces the one-line fallback. Otherwise the assessor's notes are added
                        ' from AssessorNotes(3).
                        If ActivityTxt = "" Then
                            ActivityTxt = "Did not do a speaking task."
                        Else
                            ActivityTxt &= $"{vbNewLine}{vbNewLine}{GuideName}'s notes:{vbNewLine}{AssessorNotes(3)}"
                        End If
                        Dim APosSz As SizeF = e.Graphics.MeasureString(ActivityTxt, QFont, CInt(PrintContentWidth))
                        Dim P5 As Single = YPos + APosSz.Height + MarginHeight

                        'this results at this step are like "indicator result", but are placed here to save the previous spacing effect it had
                        If P5 > MaxPageYPos - 20 Then
                            ' This step breaks at MaxPageYPos − 20, earlier than steps 18 and 20,
                            ' but computes the available height the same way they do.
                            Dim AvailableHeightP5 As Single = MaxPageYPos - YPos - 20

                            Dim PartWhichFitsP5 As New StringBuilder()
                            Dim PartWhichOverflowsP5 As New StringBuilder()

                            Dim LinesP5 As String() = ActivityTxt.Split({Environment.NewLine}, StringSplitOptions.None)
                            Dim OH As New SizeF(0, 0)

                            For Each LineP5 In LinesP5
                                Dim LineSize As SizeF = e.Graphics.MeasureString(LineP5, QFont, CInt(PrintContentWidth))
                                If PartWhichOverflowsP5.Length = 0 AndAlso OH.Height + LineSize.Height <= AvailableHeightP5 Then
                                    PartWhichFitsP5.AppendLine(LineP5)
                                    OH.Height += LineSize.Height
                                Else
                                    PartWhichOverflowsP5.AppendLine(LineP5)
                                End If
                            Next

                            Dim CRec As New RectangleF(PageBottom, YPos, PrintContentWidth, AvailableHeightP5 + QFont.GetHeight())
                            e.Graphics.DrawString(PartWhichFitsP5.ToString(), QFont, FontBlk, CRec)

                            Overflow = PartWhichOverflowsP5.ToString()
                            e.HasMorePages = True
                            pageNo += 1
                            ' Resumes at the learning plan heading (step 29), which follows on the
                            ' normal path.
                            ActivityNo = 29
                            ProgressData = {"HeadingLearningPlan"}
                            Exit Do
                        Else
                            Dim APosP5Rec As New RectangleF(PageBottom, YPos, PrintContentWidth, APosSz.Height)
                            e.Graphics.DrawString(ActivityTxt, QFont, FontBlk, APosP5Rec)
                            YPos = P5
                            Overflow = ""
                        End If
                        ActivityNo = 29

                    Case 23 'SHOW SKILL SPIKES
                        ' The tag is stored before the option test, so a resumed page maps back
                        ' here whether or not a plot is drawn.
                        ProgressData = {"IndicatorSpiky", SkillTitle}
                        If Settings.ChkBrkSkillSpiky.Checked Then

                            ' Per-skill plot: a sixth of the content height and half its width,
                            ' centred, and moved to the left margin when the skill description is
                            ' off. On A4 it is 161.5 high, 313.5 wide and starts at x 256.75.
                            Dim SpkPlotH As Single = PrintContentHeight / 6 'CALCULATE SPIKE HEIGHT
                            Dim SpkPlotW As Single = PrintContentWidth / 2
                            Dim SpkLeft As Single = (PrintContentWidth / 2) - (SpkPlotW / 2) + PageBottom
                            Dim SpkMarginY As Single = MarginHeight


                            If Not Settings.ChkBrkSkillOverview.Checked Then 'CENTER
                                SpkLeft = PageBottom
                            End If

                            ' The fit test covers the plot plus one margin.
                            Dim YPosH As Single = YPos + MarginHeight + SpkPlotH
                            If YPosH > MaxPageYPos Then
                                e.HasMorePages = True
                                pageNo += 1
                                Exit Do
                            End If

                            ' Same insets as the page-1 plot (60 left, 20 top and right, 40
                            ' bottom), built from MarginHeight.
                            Dim SpkPlotX As Single = SpkLeft + SpkMarginY * 3
                            Dim SpkPlotY As Single = YPos + SpkMarginY
                            Dim SpkPlotWt As Single = SpkPlotW - SpkMarginY * 4
                            Dim SpkPlotHt As Single = SpkPlotH - SpkMarginY * 3 'HEIGHT(PLOT) = YPOS + (MARGIN * 4)
                            Dim SpkScoreH As Single = SpkPlotHt / 4


                            e.Graphics.FillRectangle(BrushWht, SpkLeft, YPos, SpkPlotW, SpkPlotH)
                            e.Graphics.DrawRectangle(PlotFill, SpkLeft, YPos, SpkPlotW, SpkPlotH)
                            e.Graphics.FillRectangle(BrushBW, SpkPlotX, SpkPlotY, SpkPlotWt, SpkPlotHt)
                            e.Graphics.DrawRectangle(PenBlk, SpkPlotX, SpkPlotY, SpkPlotWt, SpkPlotHt)

                            'LABEL PLOT SCORES
                            Dim PlotScores() As String = {"Lvl 4", "Lvl 3", "Lvl 2", "Lvl 1", "pre-1b", "pre-a"}
                            Dim ScoreLbl As Byte = 0
                            'FOR SIMPLICITY, THROW IN A FOR-LOOP
                            For y As Integer = 1 To 4
                                Dim ScoreY As Single = SpkPlotY + SpkScoreH * y

                                ' Each label is centred one and a half bands above its line, which
                                ' is exactly where a block of that level tops out: with bands of
                                ' 25, "Lvl 4" is centred on the plot top.
                                Dim ScoreLblY As Single = ScoreY - SpkScoreH * 1.5
                                e.Graphics.DrawLine(PenBlk, SpkPlotX, ScoreY, SpkPlotX + SpkPlotWt, ScoreY)

                                Dim ScoreRec As New RectangleF(SpkLeft, ScoreLblY, SpkPlotX - SpkLeft, SpkScoreH)
                                e.Graphics.DrawString(PlotScores(ScoreLbl), IndicatorLabelFont, FontBlk, ScoreRec, FormatCentering)
                                ScoreLbl += 1
                            Next
                            'LABEL PLOT SCORES (1b INTERVALS)
                            Dim PreLvl1bY As Single = SpkScoreH / 3

                            For z As Integer = 1 To 2
                                Dim ScoreY As Single = SpkPlotY + SpkScoreH * 3 + (PreLvl1bY * z)
                                e.Graphics.DrawLine(PenBlk, SpkPlotX, ScoreY, SpkPlotX + SpkPlotWt, ScoreY)

                                Dim ScoreRec As New RectangleF(SpkLeft, ScoreY - PreLvl1bY / 2, SpkPlotX - SpkLeft, 15)
                                e.Graphics.DrawString(PlotScores(ScoreLbl), IndicatorLabelFontSm, FontBlk, ScoreRec, FormatCentering)

                                ScoreLbl += 1
                            Next

                            'LABEL SKILLS
                            Dim SkillLabels() As String = LabelsFromIndicators(SkillTitle)
                            ' LabelsFromIndicators and FindIndicators return lists of the same
                            ' length in the same order, so label x sits over the block for
                            ' indicator x.
                            Dim SkillLabelPlaces() As Int16 = FindIndicators(SkillTitle)
                            Dim LblNo As Byte = 0
                            Dim LabelW As Single = SpkPlotWt / SkillLabels.Length
                            Dim SkillLabelFit As Integer = 20
                            For x As Integer = 0 To SkillLabels.Length - 1
                                Dim LabelX = SpkPlotX + LabelW * x
                                Dim IndRec As New RectangleF(LabelX - SkillLabelFit, SpkPlotY + SpkPlotHt + 5, LabelW + SkillLabelFit * 2, 30)
                                e.Graphics.DrawString(SkillLabels(LblNo), IndicatorLabelFont, FontBlk, IndRec, FormatCentering)
                                LblNo += 1
                            Next

                            'SHOW SCORE BLOCKS
                            Dim BlockMargX As Single = 10
                            Dim BlockMargY As Single = 10
                            Dim BlockGapX As Single = 20
                            Dim BlockX As Single = SpkPlotX + BlockMargX
                            Dim BlockY As Single = SpkPlotY + SpkPlotHt
                            ' Same column scheme as page 1, with margins of 10 and a gap of 20.
                            ' For example, an inner width of 233.5 and three numeracy indicators
                            ' give 77.8-wide columns with 57.8-wide blocks.
                            Dim BlockW As Single = ((SpkPlotWt) / SkillLabelPlaces.Length) - (BlockMargX * 2)

                            ' YPos moves past the plot before the blocks are drawn; the blocks are
                            ' positioned from BlockY, not YPos.
                            YPos = YPosh
                            For x As Integer = 0 To SkillLabelPlaces.Length - 1
                                Dim ResultInd As Int16 = SkillLabelPlaces(x)
                                ' ResultScores is indexed by indicator number, so each block shows
                                ' that indicator's own level.
                                Dim score As Int16 = ResultScores(ResultInd)
                                ' The band height is converted to Short (rounded) because
                                ' ScoreToHeight takes Short parameters.
                                Dim BlockH As Single = ScoreToHeight(score, CType(SpkScoreH, Short)) 'CALCULATE SCORE HEIGHT IN PLOT

                                If BlockH > 0 Then
                                    Dim SkillBlock As Rectangle = New Rectangle(CInt(BlockX), CInt(BlockY - BlockH), CInt(BlockW), CInt(BlockH))
                                    Dim Colour As LinearGradientBrush = GetSkillColour(SkillTitle, SkillBlock)
                                    e.Graphics.FillRectangle(Colour, SkillBlock)
                                End If
                                BlockX += BlockW + BlockGapX
                            Next


                            'SHOW BENCHMARK
                            Dim SkillBm As Int16 = SkillToBenchmark(SkillTitle)
                            ' One benchmark line for the whole skill, drawn across the full inner
                            ' width rather than per indicator.
                            If Settings.ChkRepBench.Checked And FrmBenchmarks.CourseName <> "" And SkillBm <> 0 Then
                                Dim DashPen As New Pen(Brushes.Black)
                                DashPen.Width = 5
                                DashPen.DashPattern = New Single() {1, 1}
                                Dim BenchH As Single = ScoreToHeight(SkillBm, CType(SpkScoreH, Short))
                                If BenchH <> 0 Then e.Graphics.DrawLine(DashPen, SpkPlotX, BlockY - BenchH, SpkPlotX + SpkPlotWt, BlockY - BenchH)
                            End If

                        End If
                        ActivityNo = 3 'move to indicators (either show they have already been done, or ask an activity)
                    Case 24
                        ' Notes print only when both the comment and the indicator-overview
                        ' options are on and ResultNotes has text for this indicator.
                        ' FilterReferences changes the indicator field; step 5 sets it again
                        ' whenever another indicator follows.
                        If Settings.ChkBrkIndComments.Checked Then
                            ProgressData = {"IndicatorNotes", SkillTitle, IndNo}
                            IndPt = FindIndicators(SkillTitle)

                            Dim Summary As String = ResultNotes(indicator)
                            If Settings.ChkBrkIndOverview.Checked And Not Summary = "" Then
                                Summary = $"Notes: {FilterReferences(Summary)}"

                                Dim CSZ As SizeF = e.Graphics.MeasureString(Summary, QFont, CInt(PrintContentWidth))
                                Dim CHT As Single = YPos + CSZ.Height + MarginHeight
                                If CHT > MaxPageYPos Then
                                    e.HasMorePages = True
                                    pageNo += 1
                                    Exit Do
                                End If

                                Dim CAnalysis As RectangleF = New RectangleF(PageBottom, YPos, PrintContentWidth, CSZ.Height)
                                e.Graphics.DrawString(Summary, QFont, FontBlk, CAnalysis)
                                YPos = CHT
                            End If

                        End If
                        ActivityNo = 5

                    Case 25 'recommendations
                        ' CompileRecommendations is called here to decide whether the section
                        ' appears, and again in step 26 to print it.
                        Dim RecStr As String() = CompileRecommendations()
                        If Settings.ChkBrkSkillRec.Checked And RecommendationsAreReal(RecStr) Then
                            ProgressData = {"RecommendHeading"}

                            Dim HeadingH As Single = SFont.Size + HeadingMargin 'description name
                            Dim YPosh As Single = YPos + HeadingH
                            ' Reset before the fit test, so a break at the heading resumes with
                            ' the first recommendation.
                            RecommendPrg = 0
                            If YPosh + HeadingHeight > MaxPageYPos Then 'if it will be too long then move to next page
                                e.HasMorePages = True
                                pageNo += 1
                                Exit Do
                            End If


                            Dim HeadingRec As New RectangleF(PageBottom, YPos, PrintContentWidth, HeadingH)
                            e.Graphics.DrawString("Recommended activities", SFont, FontBlk, HeadingRec)
                            YPos = YPosh
                            ActivityNo = 26
                        Else
                            ActivityNo = 35 'end of report
                        End If

                    Case 26
                        ProgressData = {"RecommendContent"}
                        Dim RecStr As String() = CompileRecommendations()
                        For r As Integer = RecommendPrg To RecStr.Length - 1
                            ' The loop starts at RecommendPrg, so a resumed page skips items
                            ' already printed. Empty entries are passed over without using space.
                            Dim TxtLine As String = RecStr(r)
                            If TxtLine = "" Then Continue For
                            ' Measured 20 narrower than the content so the bullet has a column at
                            ' the left.
                            Dim Sz As SizeF = e.Graphics.MeasureString(TxtLine, QFont, CInt(PrintContentWidth - 20))
                            Dim TxtHt As Single = Sz.Height
                            Dim YPosh As Single = YPos + TxtHt + MarginHeight
                            If YPosh > MaxPageYPos Then
                                ' Stores the index of the item that did not fit; the next page
                                ' prints it first.
                                RecommendPrg = r
                                e.HasMorePages = True
                                pageNo += 1
                                Exit Do
                            End If

                            Dim Txtrec As New RectangleF(PageBottom + 20, YPos, PrintContentWidth - 20, TxtHt)
                            e.Graphics.DrawString(TxtLine, QFont, FontBlk, Txtrec)

                            'round marker in front of each recommendation
                            Dim BulletRec As Rectangle = New Rectangle(PageBottom, YPos + 5, 10, 10)
                            ' A filled 10 × 10 circle at the left margin, 5 below the top of the
                            ' item's first line.
                            e.Graphics.FillEllipse(FontBlk, BulletRec)
                            YPos = YPosh
                        Next
                        ActivityNo = 35 'end of report
                    Case 27
                        ' Speaking heading for section 1, leading to the speaking content at step
                        ' 22; it keeps 150 units of room below it.
                        If Settings.CheckSpkAct.Checked And HasSpeakingEvidence() Then
                            ProgressData = {"MapHeadingSpk"}

                            Dim HeadingH As Single = CFont.Size + HeadingMargin 'description name
                            Dim YPosh As Single = YPos + HeadingH
                            Dim HeadingFont = New Font(CFont.FontFamily, CFont.Size, FontStyle.Bold)
                            If YPosh + HeadingHeight > MaxPageYPos Then 'if it will be too long then move to next page
                                e.HasMorePages = True
                                pageNo += 1
                                Exit Do
                            End If
                            Dim HeadingRec As New RectangleF(PageBottom, YPos, PrintContentWidth, HeadingH)
                            e.Graphics.DrawString("Speaking with the guide", HeadingFont, FontBlk, HeadingRec)
                            YPos = YPosh
                            ActivityNo = 22
                        Else
                            ActivityNo = 29
                        End If
                    Case 29
                        ' Learning-plan heading for section 1, kept with 450 units of room below
                        ' it; it leads to the plan content at step 20.
                        If Settings.ChkLrgPlan.Checked And HasLearningEvidence() Then
                            ProgressData = {"HeadingLearningPlan"}
                            Dim HeadingH As Single = CFont.Size + HeadingMargin 'description name
                            Dim YPosh As Single = YPos + HeadingH
                            Dim HeadingFont = New Font(CFont.FontFamily, CFont.Size, FontStyle.Bold)
                            If YPosh + (HeadingHeight * 3) > MaxPageYPos Then 'if it will be too long then move to next page
                                e.HasMorePages = True
                                pageNo += 1
                                Exit Do
                            End If

                            Dim HeadingRec As New RectangleF(PageBottom, YPos, PrintContentWidth, HeadingH)
                            e.Graphics.DrawString("Developing a learning plan", HeadingFont, FontBlk, HeadingRec)
                            YPos = YPosh

                            ActivityNo = 20
                        Else
                            ActivityNo = 17
                        End If

                    Case 31  'skip to section 2
                        ' Section 2 is drawn only when its option is on, FinishedSection2 is true,
                        ' and either the map or the activity details are wanted, since those are
                        ' its only content.
                        If Settings.ChkS2.Checked And FinishedSection2 And (Settings.ChkMap.Checked Or Settings.ChkRepAssCand.Checked) Then
                            ProgressData = {"HeadingSection2"}
                            Dim HeadingH As Single = SFont.Size + HeadingMargin 'description name
                            Dim YPosh As Single = YPos + HeadingH
                            If YPosh + (HeadingHeight * 3) > MaxPageYPos Then 'if it will be too long then move to next page
                                e.HasMorePages = True
                                pageNo += 1
                                Exit Do
                            End If

                            Dim HeadingRec As New RectangleF(PageBottom, YPos, PrintContentWidth, HeadingH)
                            e.Graphics.DrawString("Section 2", SFont, FontBlk, HeadingRec)
                            YPos = YPosh
                            ' Section 2 runs in this order: 12 (intro), 7 (map), 34 (key), 8
                            ' (details), the 9/11/10 loop, then 13.
                            ActivityNo = 12
                        Else
                            ActivityNo = 13
                        End If


                    Case 34 'add key
                        ProgressData = {"MapKeyAct"}
                        ' The key is 5% of the content height (48.45 on A4). Each swatch is a
                        ' quarter of that high and as long as the key is high.
                        Dim KeyHt As Single = PrintContentHeight * 0.05
                        Dim AWd As Single = PrintContentWidth
                        Dim D As Single = YPos + KeyHt
                        'MAKE A KEY FOR INDICATOR NUMBERS
                        If D > MaxPageYPos Then
                            e.HasMorePages = True
                            pageNo += 1
                            Exit Do
                        End If

                        Dim KeyPartSz As Single = KeyHt / 4
                        Dim KeyPartLen As Single = KeyPartSz * 4
                        Dim APosP1Y As Single = YPos + (KeyHt / 4)
                        Dim APosPwd As Single = PrintContentWidth / 3
                        Dim APosPHt As Single = KeyHt / 2
                        Dim APosNdnt As Integer = -50
                        Dim APosN = $"Progress"

                        'KEY LINE
                        Dim APosP1X As Single = PageBottom + (AWd * 0.25) + APosNdnt
                        ' The three key items sit at 25%, 50% and 75% of the content width, each
                        ' pulled 50 to the left. Each caption starts 10 after its sample, in a box
                        ' a third of the width.
                        Dim APosP2X As Single = APosP1X + KeyPartLen
                        Dim KeyLnSzY As Single = APosP1Y + (KeyPartSz / 2)
                        Dim KeyLnEg As Single = APosP2X + 10
                        Dim KeyLineRec As New RectangleF(KeyLnEg, APosP1Y, APosPwd, APosPHt)
                        Dim KeyLine As New Pen(Brushes.Black, 5)
                        e.Graphics.DrawLine(KeyLine, APosP1X, KeyLnSzY, APosP2X, KeyLnSzY)
                        e.Graphics.DrawString(APosN, DescriptionFont, FontBlk, KeyLineRec)

                        'YES KEY SQUARE
                        Dim APosP3YrX As Single = PageBottom + (AWd * 0.5) + APosNdnt
                        ' Same colours as the attempt cells in step 7, so the key matches the map
                        ' in both colour and greyscale.
                        Dim SquareBrush As SolidBrush = New SolidBrush(Color.LightGreen)
                        If Greyscale Then SquareBrush = New SolidBrush(Color.LightGray)
                        e.Graphics.FillRectangle(SquareBrush, APosP3YrX, APosP1Y, KeyPartLen, KeyPartSz)
                        e.Graphics.DrawRectangle(PenBlk, APosP3YrX, APosP1Y, KeyPartLen, KeyPartSz)
                        Dim APosN3YrY = $"Correct"
                        Dim APosYearRec = New RectangleF(APosP3YrX + KeyPartLen + 10, APosP1Y, APosPwd, APosPHt)
                        e.Graphics.DrawString(APosN3YrY, DescriptionFont, FontBlk, APosYearRec)


                        'NO KEY SQUARE
                        Dim APosP3NoX As Single = PageBottom + (AWd * 0.75) + APosNdnt
                        Dim SquareBrushNo As SolidBrush = New SolidBrush(Color.LightPink)
                        If Greyscale Then SquareBrushNo = New SolidBrush(Color.DimGray)
                        e.Graphics.FillRectangle(SquareBrushNo, APosP3NoX, APosP1Y, KeyPartLen, KeyPartSz)
                        e.Graphics.DrawRectangle(PenBlk, APosP3NoX, APosP1Y, KeyPartLen, KeyPartSz)
                        Dim APosN3NoY = $"Incorrect"
                        Dim APosN3NoX As Single = APosP3NoX + KeyPartLen + 10
                        Dim APosNoRec = New RectangleF(APosN3NoX, APosP1Y, APosPwd, APosPHt)
                        e.Graphics.DrawString(APosN3NoY, DescriptionFont, FontBlk, APosNoRec)

                        YPos = D
                        ' After the key come the activity details (step 8).
                        ActivityNo = 8

                    ' Final step: credit text and two logos. Its fit test covers the measured
                    ' credits, a margin and the logo row.
                    Case 35
                        ProgressData = {"Epilogue"}
                        Dim HeadTray = "Compiled using" & vbNewLine & "CALRENO Literacy and Numeracy Assessment Software" & vbNewLine & "© 2022 Nortetra Training Ltd" & vbNewLine & "Developed by QuariNo"
                        Dim HeadTraySz = e.Graphics.MeasureString(HeadTray, QFont, CInt(PrintContentWidth))

                        ' The logos are a tenth of the content height tall and as wide as their
                        ' own aspect ratio gives; for example, 96.9 high makes a 2:1 image 193.8
                        ' wide. The first logo ends at the page centre and the second begins
                        ' there.
                        Dim LogoWh As Single = PrintContentHeight / 10
                        Dim Logo1Img As Image = My.Resources.logo1
                        Dim Logo1Ratio As Double = Logo1Img.Width / Logo1Img.Height
                        Dim Logo1Wt As Single = CSng(LogoWh * Logo1Ratio)

                        Dim Logo2Img As Image = My.Resources.logo2
                        Dim Logo2Ratio As Double = Logo2Img.Width / Logo2Img.Height
                        Dim Logo2Wt As Single = CSng(LogoWh * Logo2Ratio)

                        Dim LogoAt1 As Single = (PrintContentWidth / 2) - Logo1Wt + PageBottom
                        Dim LogoAt2 As Single = (PrintContentWidth / 2) + PageBottom

                        Dim LogosY As Single = YPos + HeadTraySz.Height + MarginHeight
                        Dim LogoBottom As Single = LogosY + LogoWh

                        If LogoBottom > MaxPageYPos Then
                            e.HasMorePages = True
                            pageNo += 1
                            Exit Do
                        End If

                        'PageBottom & YPos represent X/Y of text box
                        Dim HeadingRec As New RectangleF(PageBottom, YPos, PrintContentWidth, HeadTraySz.Height)
                        e.Graphics.DrawString(HeadTray, QFont, FontBlk, HeadingRec, FormatCentering)

                        If Greyscale Then
                            Logo1Img = BlackAndWhite(Logo1Img)
                            Logo2Img = BlackAndWhite(Logo2Img)
                        End If

                        e.Graphics.DrawImage(Logo1Img, LogoAt1, LogosY, Logo1Wt, LogoWh)
                        e.Graphics.DrawImage(Logo2Img, LogoAt2, LogosY, Logo2Wt, LogoWh)
                        YPos = LogoBottom
                        ' Ends the document. pageNo is still increased so that the footer shows
                        ' this page's own number.
                        e.HasMorePages = False
                        pageNo += 1
                        ActivityNo = 0

                    Case 36
                        ProgressData = {"Activity1Txt"}
                        ' The section 1 intro adds a chart sentence when the map option is on. Its
                        ' height is three font sizes plus the measured text height.
                        Dim ActivityTxt As String = $"In Section 1, {CandidateName} was presented with three tasks. The initial task required the {CandidateName} to engage in a conversation with the guide, while the second task involved creating a learning plan. The third task involved a series of two writing exercises.{vbNewLine}{vbNewLine}In Section 3, the assessor evaluated all three activities."
                        If Settings.ChkMap.Checked Then ActivityTxt &= " The results of this evaluation are shown in the following chart."
                        Dim CSz As SizeF = e.Graphics.MeasureString(ActivityTxt, QFont, CInt(PrintContentWidth))
                        Dim CHt As Single = CSz.Height
                        Dim CText As Single = (QFont.Size * 3) + CHt
                        Dim YHT As Single = YPos + CText
                        If YHT > MaxPageYPos Then
                            e.HasMorePages = True
                            pageNo += 1
                            Exit Do
                        End If

                        Dim APosp2Rec As New RectangleF(PageBottom, YPos, PrintContentWidth, CText)

                        e.Graphics.DrawString(ActivityTxt, QFont, FontBlk, APosp2Rec)
                        YPos = YHT
                        ' With the map off, the flow goes straight to the speaking heading (step
                        ' 27).
                        If Settings.ChkMap.Checked Then
                            ActivityNo = 39 'show map
                        Else
                            ActivityNo = 27
                        End If


                    Case 39
                        ProgressData = {"MapSection1"}
                        Dim MapLine As New Pen(Color.Black) With {
                            .Width = 5,
                            .DashStyle = Drawing2D.DashStyle.DashDot
                        }
                        Dim MapLine2 As New Pen(Color.Black) With {
                            .Width = 3,
                            .DashStyle = Drawing2D.DashStyle.Dot
                        }

                        ' Same 16:9 panel as the section 2 map, but D reserves 150 more below it
                        ' for the rotated labels and the legend row.
                        Dim MapHt As Single = PrintContentWidth * (9 / 16) 'SET MAP HEIGHT AS A RATIO OF WIDTH FOR ACTIVITY 2
                        Dim D As Single = YPos + MapHt + MarginHeight + 150

                        If D > MaxPageYPos Then
                            e.HasMorePages = True
                            pageNo += 1
                            Exit Do
                        End If
                        Dim MapRecHDwn As Rectangle = New Rectangle(PageBottom, YPos, PrintContentWidth, MapHt)
                        With e.Graphics
                            .FillRectangle(BrushWht, MapRecHDwn)
                            .DrawRectangle(PlotFill, MapRecHDwn)
                        End With

                        'SET MAP VARIABLES AS MULTIPLES OF ACTIVITY 2 IMAGE PIXLES
                        Dim ColourMarker As New SolidBrush(Color.DarkGray)
                        ' Ten columns across the width: column 0 for level labels and nine data
                        ' columns. Seven rows of MapHt/7: row 0 for group headers and six for
                        ' levels.
                        Dim GridX As Int16 = 9
                        Dim GridY As Int16 = 6 '1A, 1B, Levels 1, 2, 3, 4
                        Dim BoxWt As Single = PrintContentWidth / 10
                        Dim BoxHt As Single = MapHt / 7
                        Dim CurrentX As Single = BoxWt + PageBottom
                        Dim CurrentY As Single = BoxHt + YPos


                        'CREATE COLOURS
                        Dim WtgColour As New SolidBrush(Color.FromArgb(&HFF, &HFF, &HF8, &HE5))
                        Dim LrnColour As New SolidBrush(Color.FromArgb(242, 247, 252))
                        Dim OralColour As New SolidBrush(Color.FromArgb(247, 227, 253))
                        Dim GreyPen = New Pen(New SolidBrush(Color.LightGray))
                        'PLOT NULL SQUARES
                        For k As Integer = 1 To GridY
                            For l As Integer = 1 To GridX
                                ' Background colours group the data columns as column 1, columns
                                ' 2–6 and columns 7–9, matching the header boxes drawn later.
                                Dim Col = l
                                Select Case Col
                                    Case 1
                                        ColourMarker = WtgColour
                                    Case 2 To 6
                                        ColourMarker = LrnColour
                                    Case Else
                                        ColourMarker = OralColour
                                End Select

                                Dim SkillPlot As Rectangle = New Rectangle(CurrentX, CurrentY, BoxWt, BoxHt)
                                With e.Graphics
                                    .FillRectangle(ColourMarker, SkillPlot)
                                    .DrawRectangle(GreyPen, SkillPlot)
                                End With

                                CurrentX += BoxWt
                            Next
                            CurrentX = BoxWt + PageBottom
                            CurrentY += BoxHt
                        Next

                        ' Artist.GatherA1scores must supply at least nine entries, one for each
                        ' data column, read as x = 0 to 8.
                        Dim SkillA1 = Artist.GatherA1scores()

                        'PLOT SKILL SCORES
                        For x As Integer = 0 To GridX - 1
                            Dim Grade As Int16 = SkillA1(x)

                            ' Turns a level into a row count: values below zero add 3 and values
                            ' above zero add 2. So -2 → 1 row, -1 → 2, 1 → 3 and 4 → 6, the same
                            ' rows as LevelToY; 0 stays 0 and -3 becomes 0, giving a flat bar.
                            If Grade <> 0 Then
                                Grade += If(Grade < 0, 3, 2)
                            End If

                            Dim BarHt As Single = Grade * BoxHt
                            ' After the grid loop, CurrentY is the map bottom, so bars rise from
                            ' there. CurrentX is back at column 1, so bar x fills column x + 1.
                            Dim BaseY As Single = CurrentY - BarHt
                            Dim BlockRec As Rectangle = New Rectangle(CurrentX + (BoxWt * x), BaseY, BoxWt, BarHt)
                            Dim Skl As String

                            ' Bar colours by column: column 0 uses the learning colour, columns
                            ' 1–5 writing, and columns 6–8 oral communication.
                            Select Case x
                                Case 0
                                    Skl = "Learning"
                                Case 1 To 5
                                    Skl = "Writing"
                                Case Else
                                    Skl = "Oral Communication"
                            End Select
                            Dim Colour As LinearGradientBrush = GetSkillColour(Skl, BlockRec)
                            With e.Graphics
                                .FillRectangle(Colour, BlockRec)
                                .DrawRectangle(PenBlk, BlockRec)
                            End With

                        Next

                        'SHOW SKILL APTITUDE
                        Dim Cols As Int32() = {1, 5, 7}
                        ' For the three groups, ColsBenchmark gives the first data column (0, 1,
                        ' 6, i.e. grid columns 1, 2, 7) and ColsBenchRef gives the width in
                        ' columns (1, 5, 3), so each pair of lines spans its own group.
                        Dim ColsBenchmark As Int32() = {0, 1, 6}

                        'CALCULATE FINAL OVERALL
                        Dim SkillFinalScores As Int16() = Artist.FindFinalScores(SkillA1)
                        ' Benchmarks come from BenchmarkSummary indexes 0, 2 and 3, in the same
                        ' group order as the first three entries of SkillFinalScores from
                        ' Artist.FindFinalScores.
                        Dim SkillBenchmarks As Int16() = {FrmBenchmarks.BenchmarkSummary(0), FrmBenchmarks.BenchmarkSummary(2), FrmBenchmarks.BenchmarkSummary(3)}
                        Dim ColsBenchRef As Int32() = {1, 5, 3}

                        'VISUALISE BENCHMARK SUMMARY AND FINAL SCORE
                        For x As Integer = 0 To 2
                            Dim Skill As Int16 = SkillFinalScores(x)
                            Dim Bench As Int16 = SkillBenchmarks(x)

                            ' Same level-to-rows mapping as the bars, with 0 left at 0.
                            Select Case Skill
                                Case Is > 0
                                    Skill += 2
                                Case Is < 0
                                    Skill += 3
                            End Select

                            Dim Up As Single = (ColsBenchmark(x) * BoxWt) + (BoxWt + PageBottom)
                            ' MapHt + YPos is the map bottom, so the dash-dot line lands level
                            ' with the top of a bar with the same score. LevelToY puts the
                            ' benchmark on the same rows.
                            Dim UpL1 As Single = MapHt + YPos - (Skill * BoxHt)
                            Dim UpL2 As Single = MapHt + YPos - (LevelToY(Bench) * BoxHt)
                            Dim ThreeL As Single = (ColsBenchRef(x) * BoxWt)

                            'BENCHMARK
                            With e.Graphics
                                .DrawLine(MapLine, Up, UpL1, ThreeL + Up, UpL1)
                                .DrawLine(MapLine2, Up, UpL2, ThreeL + Up, UpL2)
                            End With
                        Next

                        'LABEL SECTIONS
                        Dim RowAt As Int32() = {0, 2, 7}
                        ' Header boxes on row 0 cover cells 0–1, 2–6 and 7–9, so the first header
                        ' also spans the label column.
                        Dim RowLength As Int32() = {2, 5, 3}
                        Dim MapDetails90 As String() = {$"Learning Plan{vbNewLine}(.01)", $"Writing Tasks{vbNewLine}(.05)", $"Speaking Tasks{vbNewLine}(.07)"}

                        For z As Int32 = 0 To 2
                            Dim NewRecBigHt As New Rectangle(CInt(PageBottom + (RowAt(z) * BoxWt)), CInt(YPos), CInt(BoxWt * RowLength(z)), CInt(BoxHt))

                            Select Case z
                                Case 0
                                    ColourMarker = WtgColour
                                Case 1
                                    ColourMarker = LrnColour
                                Case 2
                                    ColourMarker = OralColour
                            End Select
                            Dim NewRecBigHt_RecF As New RectangleF(NewRecBigHt.X, NewRecBigHt.Y, NewRecBigHt.Width, NewRecBigHt.Height)
                            With e.Graphics
                                .FillRectangle(ColourMarker, NewRecBigHt)
                                .DrawString(MapDetails90(z), DescriptionFont, FontBlk, NewRecBigHt_RecF, FormatCentering)
                                .DrawRectangle(PenBlk, NewRecBigHt)
                            End With
                        Next

                        'LABEL LEVELS
                        CurrentX = PageBottom
                        CurrentY = BoxHt + YPos

                        ' Rows from top to bottom are level 4 down to pre-1a, matching the +2/+3
                        ' row mapping used for the bars.
                        Dim MapDet90 As String() = {"Lvl 4", "Lvl 3", "Lvl 2", "Lvl 1", "Pre-1b", "Pre1-a"}
                        For k = 1 To GridY
                            Dim NewRecBigWd As New RectangleF(CurrentX, CurrentY, BoxWt, BoxHt)
                            e.Graphics.DrawString(MapDet90(k - 1), DescriptionFont, FontBlk, NewRecBigWd, FormatCentering)
                            CurrentY += BoxHt
                        Next

                        'LABEL SKILLS
                        CurrentX = BoxWt + PageBottom
                        Dim ActNumTitlebyWd As Int16 = 0
                        ' Each rotated label starts 20 along the rotated x axis from the cell's
                        ' half-size corner; ActNumTitlebyWd stays 0.
                        Dim ActNumTitlebyHt As Int16 = 20
                        Dim MapDetails8 As String() = {$"Learning{vbNewLine}Plan", "Range", $"Audience and{vbNewLine}Purpose", "Independence", $"Use of{vbNewLine}Structure", $"Drafting and{vbNewLine}Reviewing", $"Vocabulary{vbNewLine}and grammar", "Fluency", "Independence"}

                        For S As Int32 = 1 To GridX
                            With e.Graphics
                                ' Moves the origin to the centre of each label cell below the map
                                ' before rotating 45 degrees. The page transform is put back because
                                ' transforms build on each other on the Graphics object.
                                .TranslateTransform(CurrentX + (BoxWt / 2), CurrentY + (BoxHt / 2))
                                .RotateTransform(45)
                                .DrawString($"{MapDetails8(S - 1)}", DescriptionFont, FontBlk, New PointF((-BoxWt / 2) + ActNumTitlebyHt, (-BoxHt / 2) + ActNumTitlebyWd))
                                .Transform = PageTransform
                            End With

                            CurrentX += BoxWt
                        Next

                        'TABULATE HEADERS
                        Dim ScoreBrush As New SolidBrush(Color.Gray)
                        ' Legend column widths. SumToInd turns them into running left edges: 120,
                        ' 180, 330, 390, 540, 600.
                        Dim HeadWt As Single() = {PageBottom + 20, 60, 150, 60, 150, 60, 150}

                        ' The legend row sits 120 below the map, inside the 150 that D reserves.
                        Dim ScoreBGY As Single = YPos + MapHt + 120
                        Dim ScorePlaceT As Single = ScoreBGY - 20
                        Dim ScoreBGHt As Single = 20
                        Dim ScoreBgWt As Single = HeadWt(1) - 10
                        ' A grey swatch goes beside "Assessor score", a dotted line (MapLine2)
                        ' beside "Benchmark", and a dash-dot line (MapLine) beside "Overall
                        ' ranking", matching the marks drawn on the map.
                        Dim NewRecHAT As New Rectangle(CInt(SumToInd(HeadWt, 0)), CInt(ScorePlaceT), CInt(ScoreBgWt), CInt(ScoreBGHt))
                        Dim NewRecHAT_TXT As New RectangleF(SumToInd(HeadWt, 1), ScoreBGY - 20, HeadWt(2) - 10, 40)

                        Dim NewRecHAT2 As New RectangleF(SumToInd(HeadWt, 3), ScoreBGY - 20, HeadWt(4) - 10, 40)
                        Dim NewRecHAT3 As New RectangleF(SumToInd(HeadWt, 5), ScoreBGY - 20, HeadWt(6), 40)

                        With e.Graphics

                            .FillRectangle(ScoreBrush, NewRecHAT)
                            .DrawRectangle(PenBlk, NewRecHAT)
                            .DrawString("Assessor score", QFont, FontBlk, NewRecHAT_TXT)
                            .DrawLine(MapLine2, SumToInd(HeadWt, 2), ScoreBGY - 10, SumToInd(HeadWt, 3) - 10, ScoreBGY - 10)
                            .DrawString("Benchmark", QFont, FontBlk, NewRecHAT2)
                            .DrawLine(MapLine, SumToInd(HeadWt, 4), ScoreBGY - 10, SumToInd(HeadWt, 5), ScoreBGY - 10)
                            .DrawString("Overall ranking", QFont, FontBlk, NewRecHAT3)
                        End With

                        ' Section 1 map done; the speaking heading (step 27) follows.
                        YPos = D

                        ActivityNo = 27
                End Select

                ' The next pass runs whichever step was chosen during this one.
                PreviousActivity = ActivityNo
            Loop


' Reached when the loop ends or straight from the overflow branch. Every page gets the same four
' corner texts.
PageFooter:
            Dim PageRecW As Single = 150
            Dim PageRecH As Single = 50
            Dim FootMargin As Single = 50
            ' Footer text sits 50 in from the paper edges: the top row at y 50, the bottom row 50
            ' above the paper's bottom edge, and the right-hand boxes ending 50 from the right
            ' edge.
            Dim FootLn As Single = PrintContentHeight + (PageBottom * 2) - FootMargin
            Dim FootRightX As Single = PrintContentWidth + (PageBottom * 2) - PageRecW - FootMargin
            ' pageNo was already increased when this page ended, so pageNo − 1 is this page's
            ' number.
            Dim PageNoTxt As String = $"Page {pageNo - 1}"
            Dim CodeLn As String = LLN4U.DateStr
            Dim CodeIDNoTxt As String = $"{CandidateName}'s assessment"
            Dim SoftwareNo As String = "CALRENO"
            Dim PLn As New RectangleF(FootRightX, FootLn, PageRecW, PageRecH)
            Dim CLn As New RectangleF(FootMargin, FootLn, PageRecW, PageRecH)
            Dim CLn1 As New RectangleF(FootMargin, FootMargin, PageRecW, PageRecH)
            Dim PLn1 As New RectangleF(FootRightX, FootMargin, PageRecW, PageRecH)
            e.Graphics.DrawString(PageNoTxt, DescriptionFont, FontBlk, PLn, FormatRightAligned)
            e.Graphics.DrawString(CodeLn, DescriptionFont, FontBlk, CLn)
            e.Graphics.DrawString(CodeIDNoTxt, DescriptionFont, FontBlk, CLn1)
            e.Graphics.DrawString(SoftwareNo, DescriptionFont, FontBlk, PLn1, FormatRightAligned)

            ' A hard limit: past 100 pages the debug dialog opens and the document stops.
            If pageNo > 100 Then
                FrmDebugPrint.ShowDialog()

                e.HasMorePages = False
                Exit Sub
            End If
        Catch ex As Exception
            ' Any exception stops the document at this page and shows a message; the preview keeps
            ' the pages drawn before it.
            e.HasMorePages = False
            With FrmDebugPrint
                .TxtPrint.Text = $"Oops! It seems there was an error previewing your report.{vbNewLine}{vbNewLine}Don't worry, you still should be able to export it.{vbNewLine}{vbNewLine}Just in case, make sure to save before you do anything."
                .BtnPrint.Text = "Cancel generating report"
                .ShowDialog()
            End With
        End Try
    End Sub

    ''' <summary>
    ''' Returns the score of the first section 3 History row whose indicator (column 3) and activity
    ''' (column 0) both match. Returns 0 when no row matches, which a caller cannot tell apart from
    ''' a stored score of 0.
    ''' </summary>
    Public Function SearchForScore(IndicatorA As Short, ActivityA As Short) As Short
        For Each Attempt As Object() In History
            Dim IndA As Short = Attempt(3) 'GET THE CORRECT INDICATOR AND ACTIVITY NUMBERS FROM SECTION 3
            Dim ActA As Short = Attempt(0)
            Dim ThisScore As Short = Attempt(2)
            Dim SectionA As Short = Attempt(5)
            If SectionA = 3 AndAlso (IndicatorA = IndA And ActivityA = ActA) Then
                Return ThisScore
            End If

        Next
        Return 0
    End Function


    ''' <summary>
    ''' Looks up each indicator's recommendation and joins them with single spaces, trimming the
    ''' last one; an empty array gives "".
    ''' </summary>
    Public Function GetRecommendations(inds As Short()) As String
        Dim RecommendComp As String = ""
        For Each Indicator As String In inds
            Dim Rec As String = Recommendations(Indicator)
            RecommendComp &= $"{Rec} "
        Next
        Return RecommendComp.TrimEnd(" ")
    End Function

    ''' <summary>
    ''' Benchmark level for a skill, read from BenchmarkSummary in Skills order. An unknown name
    ''' returns Nothing, which is 0 for Int16 and is treated by callers as "no benchmark".
    ''' </summary>
    Public Function SkillToBenchmark(skill As String) As Int16
        Select Case skill
            Case "Learning"
                Return FrmBenchmarks.BenchmarkSummary(0)
            Case "Reading"
                Return FrmBenchmarks.BenchmarkSummary(1)
            Case "Writing"
                Return FrmBenchmarks.BenchmarkSummary(2)
            Case "Oral Communication"
                Return FrmBenchmarks.BenchmarkSummary(3)
            Case "Numeracy"
                Return FrmBenchmarks.BenchmarkSummary(4)
            Case "Digital Literacy"
                Return FrmBenchmarks.BenchmarkSummary(5)
            Case Else
                Return Nothing
        End Select
    End Function

    ''' <summary>
    ''' Display labels for a skill's indicators, with the same indicators and order as
    ''' FindIndicators; for example, "Numeracy" gives three labels for indicators 9, 10 and 11. An
    ''' unknown name gives an empty array.
    ''' </summary>
    Public Function LabelsFromIndicators(skill As String) As String()
        Select Case skill
            Case "Learning"
                Return {".01", ".02"}
            Case "Reading"
                Return {".03", ".04"}
            Case "Writing"
                Return {".05", ".06"}
            Case "Oral Communication"
                Return {".07", ".08"}
            Case "Numeracy"
                Return {".09", ".10", ".11"}
            Case "Digital Literacy"
                Return {".12", ".13"}
        End Select
        Return {}
    End Function
    ''' <summary>
    ''' Skill number from 1 (Learning) to 6 (Digital Literacy) for indicators 1–13. Other values
    ''' return Nothing, which is 0 for Byte. The section 2 map uses the result as a column number,
    ''' where column 0 holds the level labels.
    ''' </summary>
    Public Function IndicatorToSkillInd(indicator As Byte) As Byte 'TRANSLATES INDICATOR NO TO SKILL NO

        Select Case indicator
            Case 1, 2
                Return 1 'LEARNING
            Case 3, 4
                Return 2 'READING
            Case 5, 6
                Return 3 'WRITING
            Case 7, 8
                Return 4 'Oral
            Case 9, 10, 11
                Return 5 'Numeracy
            Case 12, 13
                Return 6 'Digital
            Case Else
                Return Nothing
        End Select
    End Function

    ''' <summary>
    ''' Skill name for an indicator number; any other value returns "0".
    ''' </summary>
    Public Function IndicatorToSkillTxt(indicator As Byte) As String 'TRANSLATES INDICATOR NO TO SKILL NAME
        Select Case indicator
            Case 1, 2
                Return "Learning"
            Case 3, 4
                Return "Reading"
            Case 5, 6
                Return "Writing"
            Case 7, 8
                Return "Oral Communication"
            Case 9, 10, 11
                Return "Numeracy"
            Case 12, 13
                Return "Digital Literacy"
            Case Else
                Return CStr(0)
        End Select
    End Function

    ''' <summary>
    ''' Index of the first section 3 row in History. When there is none it returns Nothing, which is
    ''' 0 and so the same result as a first match at row 0.
    ''' </summary>
    Public Function FindFirstSection3() As Short
        For Loc As Integer = 0 To History.Count - 1
            Dim IndSection As Object = History(Loc)(5)
            If IndSection = 3 Then
                Return Loc
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Indicator numbers belonging to a skill, in report order. The step loop walks this list
    ''' through IndNo, and LabelsFromIndicators follows the same order.
    ''' </summary>
    Public Function FindIndicators(skill As String) As Int16()

        Select Case skill
            Case "Learning"
                Return {1, 2}
            Case "Reading"
                Return {3, 4}
            Case "Writing"
                Return {5, 6}
            Case "Oral Communication"
                Return {7, 8}
            Case "Numeracy"
                Return {9, 10, 11}
            Case "Digital Literacy"
                Return {12, 13}
            Case Else
                Return {}
        End Select
        Return {}
    End Function

    ''' <summary>
    ''' Builds the indicator paragraph for step 4: what the indicator covers, an evidence sentence,
    ''' then IndicatorResultTxt(score). Indicators 1, 5, 6 and 7 say the indicator was left out when
    ''' there is no learning plan, writing task or speaking and the score is 0. The others add their
    ''' section 2 sentence only for a non-zero score.
    ''' </summary>
    Public Function GetIndicatorSubheading(ByVal ref As Byte) As String
        Dim IndicatorInfo As String
        Select Case ref
            Case 1
                IndicatorInfo = $"The first learning indicator looks at {CandidateName}'s awareness of self as a learner, as well as the ability to plan and manage."
                Dim s As Int16 = ResultScores(ref)
                If LearningPlan = "" And s = 0 Then
                    IndicatorInfo &= $" {CandidateName} did not develop a learning plan, so this indicator was not included as part of the assessment."
                Else
                    IndicatorInfo &= $" In section 1, {CandidateName} developed a learning plan, describing goals, barriers, strengths and limitations. As the assessor, {GuideName} reviewed the learning plan to determine {CandidateName}'s level. "
                    IndicatorInfo &= IndicatorResultTxt(s)
                End If
            Case 2
                IndicatorInfo = $"The second learning indicator looks at {CandidateName}'s application of practical strategies to facilitate learning."
                Dim s As Int16 = ResultScores(ref)
                If s <> 0 Then
                    IndicatorInfo &= $" In section 2, {CandidateName} participated in a series of activities related to organising tasks. "
                End If
                IndicatorInfo &= IndicatorResultTxt(s)
            Case 3
                IndicatorInfo = $"The first reading indicator looks at {CandidateName}'s recognition of audience, purpose and meaning-making when reading texts."
                Dim s As Int16 = ResultScores(ref)
                If s <> 0 Then
                    IndicatorInfo &= $" In section 2, {CandidateName} participated in a series of reading comprehension activities. "
                End If
                IndicatorInfo &= IndicatorResultTxt(s)
            Case 4
                IndicatorInfo = $"The second reading indicator looks at {CandidateName}'s reading strategies."
                Dim s As Int16 = ResultScores(ref)
                If s <> 0 Then
                    IndicatorInfo &= $" In section 2, {CandidateName} participated in a series of reading comprehension activities. "
                End If
                IndicatorInfo &= IndicatorResultTxt(s)
            Case 5
                IndicatorInfo = $"The first writing indicator looks at {CandidateName}'s recognition of audience, purpose and meaning-making when writing texts. "
                Dim s As Int16 = ResultScores(ref)
                ' Indicator 5 takes its evidence sentence from DescribeWritingProcess, which
                ' chooses its wording by how much of the writing task exists.
                If WritingTask = "" And s = 0 Then
                    IndicatorInfo &= $"{CandidateName} did not complete a writing task, so this indicator was not included as part of the assessment."
                Else
                    'If a writing task was completed in section 1, the template below is used:
                    IndicatorInfo &= DescribeWritingProcess()
                    IndicatorInfo &= IndicatorResultTxt(s)
                End If

            Case 6
                IndicatorInfo = $"The second writing indicator looks at {CandidateName}'s use of writing mechanics, such as spelling and grammar. "
                Dim s As Int16 = ResultScores(ref)
                If WritingTask = "" And s = 0 Then
                    IndicatorInfo &= $"{CandidateName} did not complete a writing task, so this indicator was not included as part of the assessment."
                Else
                    IndicatorInfo &= $" In section 2, {CandidateName} completed a series of writing tasks based around vocabulary, spelling, grammar and punctuation."
                    IndicatorInfo &= IndicatorResultTxt(s)
                End If
            Case 7
                IndicatorInfo = $"The first oral communication indicator looks at {CandidateName}'s speaking ability. "
                Dim s As Int16 = ResultScores(ref)
                If HighestSpeaking = -1 And s = 0 Then
                    IndicatorInfo &= $"{CandidateName} did not complete a speaking activity, so this indicator was not included as part of the assessment."
                Else
                    IndicatorInfo &= $" In section 1, {CandidateName} participated in a series of speaking activities with {GuideName} as the assessor. {GuideName} reviewed the interaction to determine {CandidateName}'s level. "
                    IndicatorInfo &= IndicatorResultTxt(s)
                End If

            Case 8
                IndicatorInfo = $"The second oral communication indicator looks at {CandidateName}'s listening ability. "
                Dim s As Int16 = ResultScores(ref)
                If s <> 0 Then
                    IndicatorInfo &= $" In section 2, {CandidateName} participated in a series of listening comprehension activities. "
                End If
                IndicatorInfo &= IndicatorResultTxt(s)
            Case 9
                IndicatorInfo = $"The first numeracy indicator looks at {CandidateName}'s ability to identify mathematical information and meaning in activities and texts. "
                Dim s As Int16 = ResultScores(ref)
                If s <> 0 Then
                    IndicatorInfo &= $" In section 2, {CandidateName} participated in a series of numeracy activities. "
                End If
                IndicatorInfo &= IndicatorResultTxt(s)
            Case 10
                IndicatorInfo = $"The second numeracy indicator looks at {CandidateName}'s application of mathematical knowledge and problem solving skills. "
                Dim s As Int16 = ResultScores(ref)
                If s <> 0 Then
                    IndicatorInfo &= $" In section 2, {CandidateName} participated in a series of numeracy activities. "
                End If
                IndicatorInfo &= IndicatorResultTxt(s)
            Case 11
                IndicatorInfo = $"The third numeracy indicator looks at {CandidateName}'s ability to communicate mathematical information. "
                Dim s As Int16 = ResultScores(ref)
                If s <> 0 Then
                    IndicatorInfo &= $" In section 2, {CandidateName} participated in a series of numeracy activities. "
                End If
                IndicatorInfo &= IndicatorResultTxt(s)
            Case 12
                IndicatorInfo = $"The first digital literacy indicator looks at {CandidateName}'s active awareness of self as a digital user. "
                Dim s As Int16 = ResultScores(ref)
                If s <> 0 Then
                    IndicatorInfo &= $" In section 2, {CandidateName} participated in a series of digital literacy activities. "
                End If
                IndicatorInfo &= IndicatorResultTxt(s)
            Case 13
                IndicatorInfo = $"The second digital literacy indicator looks at {CandidateName}'s knowledge, use and application of digital literacy skills. "
                Dim s As Int16 = ResultScores(ref)
                If s <> 0 Then
                    IndicatorInfo &= $" In section 2, {CandidateName} participated in a series of digital literacy activities. "
                End If
                IndicatorInfo &= IndicatorResultTxt(s)
            Case Else
                IndicatorInfo = ""
        End Select
        Return IndicatorInfo

    End Function
    ''' <summary>
    ''' Three wordings: no writing task at all, a task without the "Writing task 2" marker (only one
    ''' task), and a task containing the marker (both tasks).
    ''' </summary>
    Public Function DescribeWritingProcess() As String
        If WritingTask = "" Then
            Return $"This writing assessment requires candidates to complete two writing tasks in section 1. However, {CandidateName} did not attempt either task and, as a result, was not assigned a level."
        ElseIf Not WritingTask.Contains("Writing task 2") Then
            Return $"For this assessment, candidates are expected to complete two writing tasks in section 1. {CandidateName} completed only one of these tasks. It was then reviewed by {GuideName} in section 3, evaluating {CandidateName}'s writing range, structure, level of assistance needed, as well as their ability to plan, draft, and tailor content to a specific audience and purpose."
        Else
            'SELECT AND MODIFY TEXT SO IT IS STANDALONE
            Return $"In section 1, {CandidateName} was tasked with two writing assignments. {GuideName}, as the assessor, reviewed these tasks to determine {CandidateName}'s proficiency level. The evaluation considered {CandidateName}'s writing range, structure, level of assistance required, and their capability to plan, draft, and adapt to audience and purpose."
        End If
    End Function
    ''' <summary>
    ''' Sentence for a score from -3 to 4, each starting with a space so callers can append it
    ''' directly; any other value gives "".
    ''' </summary>
    Public Function IndicatorResultTxt(score As Short) As String

        Select Case score
            Case -3
                Return $" Results suggest that {CandidateName} operates below pre-1 levels for this indicator."
            Case -2
                Return $" Results suggest that {CandidateName} can operate at level pre-1a for this indicator."
            Case -1
                Return $" Results suggest that {CandidateName} can operate at level pre-1b for this indicator."
            Case 0
                Return $" {CandidateName} was not assessed for this indicator and has not been assigned a level."
            Case 1
                Return $" Results suggest that {CandidateName} can operate at level 1 for this indicator."
            Case 2
                Return $" Results suggest that {CandidateName} can operate at level 2 for this indicator."
            Case 3
                Return $" Results suggest that {CandidateName} can operate at level 3 for this indicator."
            Case 4
                Return $" Results suggest that {CandidateName} can operate at level 4 for this indicator."
            Case Else
                Return ""
        End Select


        Return ""
    End Function


    ''' <summary>
    ''' Headings indexed by indicator number 1–13; index 0 is an empty placeholder so no offset is
    ''' needed.
    ''' </summary>
    Public Function MakeIndicatorHeadings() As String()
        Return {"", 'index 0
        "Indicator .01: Learning plan",
        "Indicator .02: Organising tasks",
        "Indicator .03: Audience and purpose",
        "Indicator .04: Reading strategies",
        "Indicator .05: Audience and purpose",
        "Indicator .06: Mechanics of writing",
        "Indicator .07: Speaking",
        "Indicator .08: Listening",
        "Indicator .09: Interpreting mathematical information",
        "Indicator .10: Problem solving",
        "Indicator .11: Communicating mathematically",
        "Indicator .12: Active awareness of self as a digital user",
        "Indicator .13: Digital skills and knowledge"}
    End Function


    ''' <summary>
    ''' Vertical (90°) gradient brush for a skill's block, chosen by skill name. Greyscale mode
    ''' gives grey for every skill, and an unknown name gives plain white. A zero or negative height
    ''' is replaced with 1 first, because LinearGradientBrush cannot be built from an empty
    ''' rectangle.
    ''' </summary>
    Public Function GetSkillColour(ref As String, rect As Rectangle) As LinearGradientBrush
        If rect.Height <= 0 Then rect = New Rectangle(rect.X, rect.Y, rect.Width, 1)
        Dim DummyGradientBrush As New LinearGradientBrush(rect, Color.Transparent, Color.Transparent, 0.0F) 'used to sense error
        If rect.Height <= 0 Then Return DummyGradientBrush 'error- rectangle has no height
        If Greyscale Then
            'SHOW GREY SCALED FOR PRINTING
            Return New LinearGradientBrush(rect, Color.LightGray, Color.DarkGray, 90.0F)
        End If
        Dim ColourRect() As Int16 = {rect.X, rect.Y, rect.Width, rect.Height} 'used to generate gradients
        Select Case ref
            Case "Learning"
                Return New LinearGradientBrush(rect, Color.FromArgb(255, 200, 65), Color.FromArgb(218, 171, 0), 90.0F)
            Case "Reading"
                Return New LinearGradientBrush(rect, Color.FromArgb(199, 101, 99), Color.FromArgb(140, 46, 44), 90.0F)
            Case "Writing"
                Return New LinearGradientBrush(rect, Color.FromArgb(70, 148, 235), Color.FromArgb(3, 82, 147), 90.0F)
            Case "Oral Communication"
                Return New LinearGradientBrush(rect, Color.FromArgb(140, 114, 171), Color.FromArgb(97, 72, 128), 90.0F)
            Case "Numeracy"
                Return New LinearGradientBrush(rect, Color.FromArgb(164, 194, 106), Color.FromArgb(108, 136, 52), 90.0F)
            Case "Digital Literacy"
                Return New LinearGradientBrush(rect, Color.FromArgb(47, 84, 121), Color.FromArgb(24, 43, 62), 90.0F)
            Case Else
                Return New LinearGradientBrush(rect, Color.White, Color.White, 90.0F)
        End Select
    End Function

    ''' <summary>
    ''' Same palette as GetSkillColour, but chosen by position in Skills (0 Learning through 5
    ''' Digital Literacy). Callers pass only rectangles with a positive height.
    ''' </summary>
    Public Function GetBlockColour(ref As Int16, rect As Rectangle) As LinearGradientBrush
        Dim ColourRect() As Int16 = {rect.X, rect.Y, rect.Width, rect.Height} 'used to generate gradients
        If Greyscale Then
            'SHOW GREY SCALED FOR PRINTING
            Return New LinearGradientBrush(rect, Color.LightGray, Color.DarkGray, 90.0F)
        End If
        Select Case ref
            Case 0 'learning, yellow
                Return New LinearGradientBrush(rect, Color.FromArgb(255, 200, 65), Color.FromArgb(218, 171, 0), 90.0F)
            Case 1 'reading, red
                Return New LinearGradientBrush(rect, Color.FromArgb(199, 101, 99), Color.FromArgb(140, 46, 44), 90.0F)
            Case 2 'writing, blue
                Return New LinearGradientBrush(rect, Color.FromArgb(70, 148, 235), Color.FromArgb(3, 82, 147), 90.0F)
            Case 3 'oral, purple
                Return New LinearGradientBrush(rect, Color.FromArgb(140, 114, 171), Color.FromArgb(97, 72, 128), 90.0F)
            Case 4 'numeracy, green
                Return New LinearGradientBrush(rect, Color.FromArgb(164, 194, 106), Color.FromArgb(108, 136, 52), 90.0F)

            Case 5 'digital literacy, dark blue
                Return New LinearGradientBrush(rect, Color.FromArgb(47, 84, 121), Color.FromArgb(24, 43, 62), 90.0F)
            Case Else
                Return New LinearGradientBrush(rect, Color.White, Color.White, 90.0F)
        End Select
    End Function


    'GET SCORE'S HEIGHT IN A POINT COMPARED TO THE GRAPH. 4 points in the graph
    Public Function ScoreToHeight(score As Short, h As Short) As Single
        ' Height of a score in a plot whose bands are h high. For h = 30: level 3 → 90, pre-1b
        ' (-1) → 20, pre-1a (-2) → 10. Scores 0 and -3, and all other values, give 0 so that
        ' nothing is drawn.
        Select Case score
            Case 1 To 4
                Return score * h
            Case -1
                Return (h / 3) * 2
            Case -2
                Return h / 3
            Case Else
                Return 0
        End Select
    End Function

    ''' <summary>
    ''' Scales v by the fraction pc; for example, (969, 0.2) → 193.8.
    ''' </summary>
    Public Function DoubleToSingle(v As Single, pc As Double) As Single
        Return CSng(v * pc)
    End Function

    Private Sub BtnZoomIn_Click(sender As Object, e As EventArgs) Handles BtnZoomIn.Click
        ' Each click multiplies the zoom by 1.1 or 0.9, so zooming in and then out leaves 0.99 of
        ' the starting zoom.
        PrevReport.Zoom *= 1.1
    End Sub

    Private Sub BtnZoomOut_Click(sender As Object, e As EventArgs) Handles BtnZoomOut.Click
        PrevReport.Zoom *= 0.9
    End Sub

    Private Sub BtnNext_Click(sender As Object, e As EventArgs) Handles BtnNext.Click
        PrevReport.StartPage += 1
    End Sub

    Private Sub BtnPrev_Click(sender As Object, e As EventArgs) Handles BtnPrev.Click
        ' Keeps the start page from going below 0.
        If PrevReport.StartPage > 0 Then PrevReport.StartPage -= 1
    End Sub

    ''' <summary>
    ''' Opening paragraph of the report. The course sentence and WriteDiscrepancy are included only
    ''' when benchmarks are on and a course is named.
    ''' </summary>
    Public Shared Function WriteOverview() As String
        Dim FirstSentence As String = $"{GuideName} conducted a skills assessment on {DateStr}, for {CandidateName}."
        Dim BroadDescription As String = $"The evaluation covered learning, reading, writing, oral communication, and numeracy skills and mapped them to the Australian Core Skills Framework. Additionally, {CandidateName}'s abilities were compared to the Australian Digital Literacy Skills Framework."
        Dim NarrowDescription As String = ""
        If Settings.ChkRepBench.Checked And FrmBenchmarks.CourseName <> "" Then
            NarrowDescription = $"{vbNewLine}{vbNewLine}The report aims to determine {CandidateName}'s proficiency level in the skills needed to participate in the course '{FrmBenchmarks.CourseName}'. {WriteDiscrepancy()}"

        End If

        Dim BigTxt As String = $"{FirstSentence} {BroadDescription} {NarrowDescription}"
        'CLEAN UP SPACING TO MAKE SURE THERE IS ONE SPACE BETWEEN SENTENCES
        While BigTxt.Contains("  ")
            ' Replacement repeats because one pass can leave a pair behind: "a   b" becomes "a  b"
            ' and then "a b".
            BigTxt = BigTxt.Replace("  ", " ")
        End While
        Return BigTxt
    End Function

    ''' <summary>
    ''' Text for a level. -3 and anything outside -3..4 give "no score", and 0 gives "not assessed".
    ''' DescribeSkillResults and DescribeNumeracyResults compare against these exact strings, so
    ''' changing the wording changes their output.
    ''' </summary>
    Public Shared Function LvlToTxt(lvl As Int16) As String
        Select Case lvl
            Case Is = -3
                Return "no score"
            Case Is = -2
                Return "pre-level 1a"
            Case Is = -1
                Return "pre-level 1b"
            Case Is = 0
                Return "not assessed"
            Case Is = 1
                Return "level 1"
            Case Is = 2
                Return "level 2"
            Case Is = 3
                Return "level 3"
            Case Is = 4
                Return "level 4"
            Case Else
                Return "no score"
        End Select
    End Function

    ''' <summary>
    ''' Skill paragraph for step 2: a definition, a benchmark sentence (a benchmark of 0 means none
    ''' is required), then the indicator summary from DescribeSkillResults, or from
    ''' DescribeNumeracyResults for Numeracy. Each skill reads its own BenchmarkSummary index and
    ''' the ResultScores of the indicators listed in FindIndicators.
    ''' </summary>
    Public Shared Function DescribeSkill(skill As String) As String
        Select Case skill
            Case "Learning"
                Dim Bench As Int16 = FrmBenchmarks.BenchmarkSummary(0)
                Dim D As String = $"Learning refers to the ability to manage learning tasks and activities, including planning, monitoring progress, and reflecting on outcomes."
                If Bench = 0 Then
                    D &= $" {CandidateName} is not required to reach any learning benchmark in order to participate in '{FrmBenchmarks.CourseName}'. "
                Else
                    D &= $" In order to participate in '{FrmBenchmarks.CourseName}', a learning benchmark of {LvlToTxt(Bench)} is required. "
                End If
                Dim Part1 As Short = ResultScores(1)
                Dim Part2 As Short = ResultScores(2)
                D &= $"{vbNewLine}{vbNewLine}Learning is assessed across two indicators (see below), "
                D += DescribeSkillResults(skill.ToLower, Part1, Part2, Bench)
                Return D

            Case "Reading"
                Dim Bench As Int16 = FrmBenchmarks.BenchmarkSummary(1)
                Dim D As String = $"Reading involves the ability to read, comprehend and interpret different types of written texts, such as instructional manuals, technical documents, and online information. "
                If Bench = 0 Then
                    D &= $" {CandidateName} is not required to reach any reading benchmark in order to participate in '{FrmBenchmarks.CourseName}'. "
                Else
                    D &= $" In order to participate in '{FrmBenchmarks.CourseName}', a reading benchmark of {LvlToTxt(Bench)} is required. "
                End If
                Dim Part1 As Short = ResultScores(3)
                Dim Part2 As Short = ResultScores(4)
                D &= $"{vbNewLine}{vbNewLine}Reading is assessed across two indicators (see below), "
                D += DescribeSkillResults(skill.ToLower, Part1, Part2, Bench)
                Return D
            Case "Writing"
                Dim Bench As Int16 = FrmBenchmarks.BenchmarkSummary(2)
                Dim D As String = $"Writing refers to the ability to produce written texts that are clear, well-structured and appropriate for a given audience and purpose. "
                If Bench = 0 Then
                    D &= $" {CandidateName} is not required to reach any writing benchmark in order to participate in '{FrmBenchmarks.CourseName}'. "
                Else
                    D &= $" In order to participate in '{FrmBenchmarks.CourseName}', a writing benchmark of {LvlToTxt(Bench)} is required. "
                End If
                Dim Part1 As Short = ResultScores(5)
                Dim Part2 As Short = ResultScores(6)
                D &= $"{vbNewLine}{vbNewLine}Writing is assessed across two indicators (see below), "
                D += DescribeSkillResults(skill.ToLower, Part1, Part2, Bench)
                Return D
            Case "Oral Communication"
                Dim Bench As Int16 = FrmBenchmarks.BenchmarkSummary(3)
                Dim D As String = $"Oral communication includes the ability to communicate effectively through speech, including listening actively and responding appropriately to others. "
                If Bench = 0 Then
                    D &= $" {CandidateName} is not required to reach any oral communication benchmark in order to participate in '{FrmBenchmarks.CourseName}'. "
                Else
                    D &= $" In order to participate in '{FrmBenchmarks.CourseName}', an oral communication benchmark of {LvlToTxt(Bench)} is required. "
                End If
                Dim Part1 As Short = ResultScores(7)
                Dim Part2 As Short = ResultScores(8)
                D &= $"{vbNewLine}{vbNewLine}Oral communication is assessed across two indicators (speaking and listening), "
                D += DescribeSkillResults(skill.ToLower, Part1, Part2, Bench)
                Return D
            Case "Numeracy"
                Dim Bench As Int16 = FrmBenchmarks.BenchmarkSummary(4)
                Dim D As String = $"Numeracy involves the ability to understand, use, and apply mathematical concepts and reasoning to solve problems in a variety of contexts. "
                If Bench = 0 Then
                    D &= $" {CandidateName} is not required to reach any numeracy benchmark in order to participate in '{FrmBenchmarks.CourseName}'. "
                Else
                    D &= $" In order to participate in '{FrmBenchmarks.CourseName}', a numeracy benchmark of {LvlToTxt(Bench)} is required. "
                End If
                Dim Part1 As Short = ResultScores(9)
                Dim Part2 As Short = ResultScores(10)
                Dim Part3 As Short = ResultScores(11)
                D &= $"{vbNewLine}{vbNewLine}Numeracy is assessed across three indicators (see below), "
                D += DescribeNumeracyResults(Part1, Part2, Part3, Bench)
                Return D
            Case "Digital Literacy"
                Dim Bench As Int16 = FrmBenchmarks.BenchmarkSummary(5)
                Dim D As String = $"Digital literacy is the ability to effectively access, evaluate, and use information and communication technologies. "
                If Bench = 0 Then
                    D &= $" {CandidateName} is not required to reach any digital literacy benchmark in order to participate in '{FrmBenchmarks.CourseName}'. "
                Else
                    D &= $" In order to participate in '{FrmBenchmarks.CourseName}', an digital literacy benchmark of {LvlToTxt(Bench)} is required. "
                End If
                Dim Part1 As Short = ResultScores(12)
                Dim Part2 As Short = ResultScores(13)
                D &= $"{vbNewLine}{vbNewLine}Digital literacy is assessed across two indicators (see below), "
                D += DescribeSkillResults(skill.ToLower, Part1, Part2, Bench)
                Return D
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' The scores arrive as String parameters and are converted back to numbers by LvlToTxt and the
    ''' comparisons. Equal levels, with "no score" and "not assessed" counted as the same, give a
    ''' single "both of which" clause; otherwise each level is listed, with "no score" worded as
    ''' below pre-1.
    ''' </summary>
    Public Shared Function DescribeSkillResults(skillname As String, s1 As String, s2 As String, bm As Int16)
        Dim Txt As String = LvlToTxt(s1)
        Dim Txt2 As String = LvlToTxt(s2)
        Dim Result As String
        If Txt.Replace("no score", "not assessed") = Txt2.Replace("no score", "not assessed") Then 'same results. easy
            If Txt = "not assessed" Then
                Result = $"both of which {CandidateName} was ranked below pre-1."
            Else
                Result = $"both of which {CandidateName} was ranked at {Txt}."
            End If
        Else
            Result = $"in which {CandidateName} was ranked at "
            Select Case Txt
                Case "Not assessed"
                    Result &= "below pre-1 (Not assessed)"
                Case "no score"
                    Result &= "below pre-1"
                Case Else
                    Result &= Txt
            End Select
            Select Case Txt2
                Case "Not assessed"
                    Result &= " and below pre-1 (Not assessed) respectively."
                Case "no score"
                    Result &= " and below pre-1 respectively."
                Case Else
                    Result &= $" and {Txt2} respectively."

            End Select



        End If

        'SKILL SCORE STUFF
        Dim TotalSkillScore As Integer = 0
        ' The overall level is the lower non-zero score. A single 0 is ignored and two zeros give
        ' 0; for example, 2 and -1 give -1 (pre-level 1b), and 0 and 3 give 3.
        If s1 = 0 And s2 = 0 Then TotalSkillScore = 0 Else If s1 = 0 Then TotalSkillScore = CInt(s2) Else If s2 = 0 Then TotalSkillScore = CInt(s1) Else If CInt(s1) < CInt(s2) Then TotalSkillScore = CInt(s1) Else If CInt(s2) < CInt(s1) Then TotalSkillScore = CInt(s2) Else If CInt(s2) = CInt(s1) Then TotalSkillScore = CInt(s1)

        Dim TotalSkillTxt As String = LvlToTxt(TotalSkillScore)
        Select Case TotalSkillTxt
            Case "not assessed"
                Result &= $" Overall, there was not enought data to assign {CandidateName} with a {skillname} score."
            Case "no score"
                Result &= $" This brings {CandidateName}'s overall {skillname} level to below pre-1."
            Case Else
                Result &= $" This brings {CandidateName}'s overall {skillname} level to {TotalSkillTxt}."
        End Select

        'BENCHMARK STUFF

        If bm <> 0 Then
            ' Only a positive benchmark adds this sentence. An overall 0 counts as below it; for
            ' example, a benchmark of 2 with an overall 0 gives "did not meet".
            If TotalSkillScore < bm Then
                Result &= $" Therefore, {CandidateName} did not meet the {LvlToTxt(bm)} {skillname} benchmark required to participate in the program."
            Else
                Result &= $" Therefore, {CandidateName} meets the {skillname} benchmark required to participate in the program."
            End If

        End If
        Return Result
    End Function

    ''' <summary>
    ''' Three-indicator version of DescribeSkillResults, with the overall level taken from
    ''' FindMinimum.
    ''' </summary>
    Public Shared Function DescribeNumeracyResults(s1 As String, s2 As String, s3 As String, bm As Int16)
        Dim Txt As String = LvlToTxt(s1)
        Dim Txt2 As String = LvlToTxt(s2)
        Dim Txt3 As String = LvlToTxt(s3)
        Dim Result As String
        Dim ThisSkill As String = "numeracy"

        If Txt.Replace("no score", "not assessed") = Txt2.Replace("no score", "not assessed") And Txt.Replace("no score", "not assessed") = Txt3.Replace("no score", "not assessed") Then 'same results. easy
            If Txt = "not assessed" Then
                Result = $"all of which {CandidateName} was ranked below pre-1."
            Else
                Result = $"all of which {CandidateName} was ranked at {Txt}."
            End If
        Else
            Result = $"in which {CandidateName} was ranked at "
            Select Case Txt
                Case "Not assessed"
                    Result &= "below pre-1 (Not assessed)"
                Case "no score"
                    Result &= "below pre-1"
                Case Else
                    Result &= Txt
            End Select


            Select Case Txt2
                Case "Not assessed"
                    Result &= ", below pre-1 (Not assessed)"
                Case "no score"
                    Result &= ", below pre-1"
                Case Else
                    Result &= $", {Txt2}"
            End Select

            Select Case Txt3
                Case "Not assessed"
                    Result &= " and below pre-1 (Not assessed) respectively."
                Case "no score"
                    Result &= " and below pre-1 respectively."
                Case Else
                    Result &= $" and {Txt3} respectively."

            End Select
        End If


        'SKILL SCORE STUFF
        Dim MinimumS As Int16 = FindMinimum({CShort(s1), CShort(s2), CShort(s3)})


        Dim TotalSkillTxt As String = LvlToTxt(MinimumS)
        Select Case TotalSkillTxt
            Case "not assessed"
                Result &= $" Overall, there was not enought data to assign {CandidateName} with a {ThisSkill} score."
            Case "no score"
                Result &= $" This brings {CandidateName}'s overall {ThisSkill} level to below pre-1."
            Case Else
                Result &= $" This brings {CandidateName}'s overall {ThisSkill} level to {TotalSkillTxt}."
        End Select

        'BENCHMARK STUFF

        If bm <> 0 Then
            ' An overall level equal to the benchmark counts as meeting it.
            If MinimumS < bm Then
                Result &= $" Therefore, {CandidateName} did not meet the {ThisSkill} benchmark required to participate in the program."
            Else
                Result &= $" Therefore, {CandidateName} meets the {ThisSkill} benchmark required to participate in the program."
            End If
        End If
        Return Result
    End Function

    ''' <summary>
    ''' Lowest non-zero value: {0, 3, 2} → 2 and {2, 0, 3} → 2. All zeros or an empty array give 0.
    ''' </summary>
    Public Shared Function FindMinimum(arr As Int16()) As Int16
        'RETURN LOWEST INTEGER APART FROM 0
        Dim Minimum As Int16 = 0
        For Each T In arr
            ' And binds before Or, so this reads Minimum = 0 Or (T <> 0 And T < Minimum). The
            ' first value is taken even when it is 0, and a later non-zero value then replaces it.
            If Minimum = 0 Or T <> 0 And T < Minimum Then
                Minimum = T
            End If
        Next
        Return Minimum
    End Function

    ''' <summary>
    ''' Compares each skill's overall level from SimplifyResults with its benchmark and returns one
    ''' of three sentences, or "" when no benchmark applies. The loop covers indexes 0–4, so Digital
    ''' Literacy (index 5) is not compared.
    ''' </summary>
    Public Shared Function WriteDiscrepancy() As String
        Dim sArr As Int16() = SimplifyResults()
        Dim SkillNames As String() = {"Learning", "Reading", "Writing", "Oral Communication", "Numeracy", "Digital Literacy"}

        Dim AboveBenchmark As New List(Of String)
        Dim BelowBenchmark As New List(Of String)

        For i As Integer = 0 To 4
            Dim b As Int16 = FrmBenchmarks.BenchmarkSummary(i)
            If b = 0 Then Continue For 'DON'T WORRY ABOUT BENCHMARKS THAT AREN'T NEEDED
            ' A level equal to the benchmark counts as met.
            If b > sArr(i) Then 'INSUFFICIENT. NOT REACHED BENCHMARK LEVEL
                BelowBenchmark.Add(SkillNames(i))
            Else 'REACHED BENCHMARK LEVEL
                AboveBenchmark.Add(SkillNames(i))
            End If
        Next

        Dim Result As String
        If BelowBenchmark.Count = 0 And AboveBenchmark.Count > 0 Then
            Result = $"{vbNewLine}{vbNewLine}Results suggest that {CandidateName} has met all benchmarks ({ResultsAsWrittenLst(AboveBenchmark.ToArray)}) required to commence the course."
        ElseIf BelowBenchmark.Count > 0 And AboveBenchmark.Count > 0 Then
            Result = $"{vbNewLine}{vbNewLine}Results suggest that {CandidateName} has met the {ResultsAsWrittenLst(AboveBenchmark.ToArray)} benchmarks required for this course, but may need some further training in {ResultsAsWrittenLst(BelowBenchmark.ToArray)} before commencing."
        ElseIf BelowBenchmark.Count > 0 And AboveBenchmark.Count = 0 Then
            Result = $"{vbNewLine}{vbNewLine}Results suggest that {CandidateName} may need some further training in {ResultsAsWrittenLst(BelowBenchmark.ToArray)} before commencing the course."
        Else
            Result = ""
        End If
        Return Result
    End Function


    ''' <summary>
    ''' English list of one to six names, lower-cased; for example, {"Reading", "Writing",
    ''' "Numeracy"} → "reading, writing and numeracy". An empty array or more than six names gives
    ''' "".
    ''' </summary>
    Public Shared Function ResultsAsWrittenLst(results As String()) As String
        Select Case results.Count
            Case 1
                Return results(0).ToLower
            Case 2
                Return $"{results(0)} and {results(1)}".ToLower
            Case 3
                Return $"{results(0)}, {results(1)} and {results(2)}".ToLower
            Case 4
                Return $"{results(0)}, {results(1)}, {results(2)} and {results(3)}".ToLower
            Case 5
                Return $"{results(0)}, {results(1)}, {results(2)}, {results(3)} and {results(4)}".ToLower
            Case 6
                Return $"{results(0)}, {results(1)}, {results(2)}, {results(3)}, {results(4)} and {results(5)}".ToLower
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Splits the "|"-separated text from LLN4U.SimplifyResults into six numbers in Skills order.
    ''' The text needs at least six numeric parts, or the index or Int16.Parse throws.
    ''' </summary>
    Public Shared Function SimplifyResults() As Int16()
        Dim Parts As String() = LLN4U.SimplifyResults(ResultScores).Split("|")

        Dim sArr(5) As Int16
        For s As Integer = 0 To 5
            sArr(s) = Int16.Parse(Parts(s))
        Next
        Return sArr
    End Function

    ''' <summary>
    ''' Row number counted up from the bottom of a map: -2 → 1 through 4 → 6. Every other value,
    ''' including 0 and -3, gives 0.
    ''' </summary>
    Public Shared Function LevelToY(lvl As Int16) As Byte
        Select Case lvl
            Case -2
                Return 1
            Case -1
                Return 2
            Case Is = 1
                Return 3
            Case Is = 2
                Return 4
            Case Is = 3
                Return 5
            Case Is = 4
                Return 6
            Case Else
                Return 0
        End Select
    End Function
    'COMPARE ACTIVITIES FOR HISTORIES 2, 3 AND SPEAKING
    Public Shared Sub MakeUniqueActivities(mode As Byte)
        ' Rebuilds the shared arrays from the History rows whose section (column 5) equals mode,
        ' keeping History order. Images whose width plus height equals 34 are left out, together
        ' with their text. Both arrays are replaced, so anything reading them by index has to run
        ' after this call.
        Dim ActivityImages As New List(Of Image)
        Dim ActivityTexts As New List(Of String)

        For Each Attempt As Object() In History
            If Attempt(5) = mode Then

                Dim CurrentImage As Image = Attempt(4)
                Dim ImgMeasurements As Int32 = CurrentImage.Width + CurrentImage.Height

                If ImgMeasurements <> 34 Then 'REMOVE WHITE IMAGES
                    ActivityImages.Add(CurrentImage)
                    ActivityTexts.Add(WriteResultTxt(Attempt))
                End If

            End If
        Next
        UniqueActivitiesImg = ActivityImages.ToArray
        UniqueActivitiesLbl = ActivityTexts.ToArray
    End Sub

    ''' <summary>
    ''' Text stored in column 8 of a History row.
    ''' </summary>
    Public Shared Function WriteResultTxt(i As Object()) As String
        Return i(8)
    End Function
    Private Function ResultToTxt(r As Boolean) As String
        If r Then Return "CORRECT"
        Return "INCORRECT"
    End Function

    ''' <summary>
    ''' Pads an indicator number to a two-digit reference with a leading dot: "7" → ".07", "12" →
    ''' ".12".
    ''' </summary>
    Private Function LongIndicator(i As String) As String
        If i.Length = 1 Then
            Return $".0{i}"
        Else
            Return $".{i}"
        End If
    End Function

    ''' <summary>
    ''' Lists the speaking activities reached. A HighestSpeaking of -1 returns "". Each higher value
    ''' adds the next activity, and the list ends with a line naming the first activity not reached;
    ''' for example, 2 lists activities 1–3 and then says activity 4 was not reached, while 5 or
    ''' more lists all six.
    ''' </summary>
    Public Shared Function DescribeSpeaking() As String
        Dim Level As Short = HighestSpeaking
        Dim ActivityTxt As String = $"{CandidateName} spoke about the following topics with the assessor ({GuideName}):"
        If Level > -1 Then
            ActivityTxt &= $"{vbNewLine}{vbNewLine}ACTIVITY 1:{vbNewLine}Point to these pictures and tell me what you see.{vbNewLine}    - car{vbNewLine}    - dog{vbNewLine}    - house{vbNewLine}    - tree"
        Else
            Return ""
        End If
        If Level > 0 Then
            ActivityTxt &= $"{vbNewLine}{vbNewLine}ACTIVITY 2:{vbNewLine}Answer some questions about yourself.{vbNewLine}    - How are you today?{vbNewLine}    - What is your name?{vbNewLine}    - Where are you from?"
        Else
            ActivityTxt &= $"{vbNewLine}{vbNewLine}{CandidateName} did not reach activity 2 (answer some questions about yourself)"
            Return ActivityTxt
        End If
        If Level > 1 Then
            ActivityTxt &= $"{vbNewLine}{vbNewLine}ACTIVITY 3:{vbNewLine}Tell me about your work.{vbNewLine}    - Where do you work?{vbNewLine}    - What is your job?{vbNewLine}    - What do you do in your job?{vbNewLine}    - How long have you been working there?{vbNewLine}    - How did you get your job?"
        Else
            ActivityTxt &= $"{vbNewLine}{vbNewLine}{CandidateName} did not reach activity 3 (tell me about your work)"
            Return ActivityTxt
        End If
        If Level > 2 Then
            ActivityTxt &= $"{vbNewLine}{vbNewLine}ACTIVITY 4:{vbNewLine}What are the problems in these pictures?{vbNewLine}    - Worker lifting box with back{vbNewLine}    - Overloaded socket{vbNewLine}    - Worker tripping over wire{vbNewLine}    - Cup spilled on computer"
        Else
            ActivityTxt &= $"{vbNewLine}{vbNewLine}{CandidateName} did not reach activity 4 (What are the problems in these pictures?)"
            Return ActivityTxt
        End If
        If Level > 3 Then
            ActivityTxt &= $"{vbNewLine}{vbNewLine}ACTIVITY 5:{vbNewLine}Tell me how to perform two tasks in your workplace, using five steps."

        Else
            ActivityTxt &= $"{vbNewLine}{vbNewLine}{CandidateName} did not reach activity 5 (Tell me how to perform two tasks in your workplace, using five steps.)"
            Return ActivityTxt
        End If
        If Level > 4 Then
            ActivityTxt &= $"{vbNewLine}{vbNewLine}ACTIVITY 6:{vbNewLine}Discuss a specialised topic relating to your industry."

        Else
            ActivityTxt &= $"{vbNewLine}{vbNewLine}{CandidateName} did not reach activity 6 (Discuss a specialised topic relating to your industry.)"
            Return ActivityTxt
        End If
        Return ActivityTxt

    End Function

    ''' <summary>
    ''' Printing runs the same PrintPage handler from page 1, so the paging state must be reset
    ''' first; otherwise the job would continue from where the preview stopped.
    ''' </summary>
    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        Try
            If DlgPrint.ShowDialog = DialogResult.OK Then
                ResetVariables() 'reset variables
                ' The preview leaves its own controller on the document; printing needs the printer's.
                DlgPrint.Document.PrintController = New StandardPrintController()
                DlgPrint.Document.Print()
            End If
        Catch ex As Exception
            With FrmDebugPrint
                .TxtPrint.Text = $"Oops! It seems there was a printing error:{vbNewLine}{vbNewLine}{ex.Message}"
                .BtnPrint.Text = "Cancel printing"
                .ShowDialog()
            End With

        End Try

    End Sub

    ''' <summary>
    ''' Replaces each pixel with the mean of its red, green and blue, written back fully opaque, in
    ''' a copy of the bitmap passed in, which is returned; a shared image keeps its colours.
    ''' </summary>
    Function BlackAndWhite(ByVal bmp As Bitmap) As Bitmap
        bmp = New Bitmap(bmp)
        For x = 0 To bmp.Width - 1
            For y = 0 To bmp.Height - 1
                Dim p As Color = bmp.GetPixel(x, y)
                Dim RGB As Int16() = {p.R, p.G, p.B}
                ' Example: (10, 20, 31) → 61 / 3 = 20.33, stored as 20.
                Dim av As Int16 = (RGB(0) + RGB(1) + RGB(2)) / 3
                bmp.SetPixel(x, y, Color.FromArgb(av, av, av))
            Next
        Next
        Return bmp
    End Function

    ''' <summary>
    ''' Rewinds only the paging fields. RecommendPrg and indicator are reset by the steps that use
    ''' them (step 25 and page 1).
    ''' </summary>
    Private Sub ResetVariables()
        pageNo = 1
        ProgressData = {"NONE"}
        Overflow = ""
    End Sub

    ''' <summary>
    ''' Writes the stored recording bytes unchanged to the chosen file; an empty recording shows a
    ''' message instead.
    ''' </summary>
    Private Sub BtnExpSpk_Click(sender As Object, e As EventArgs)
        If Recording.StoredRecording.Length = 0 Then
            MsgBox("The speaking exercise was not recorded for this assessment.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If DlgSaveSpk.ShowDialog = DialogResult.OK Then
            File.WriteAllBytes(DlgSaveSpk.FileName, Recording.StoredRecording)
        End If
    End Sub

    Private Sub ShowLoader()
        Loader.ShowDialog()
    End Sub


    ''' <summary>
    ''' Tries a fixed list of PDF printer names in order and prints on the first one that
    ''' PrinterSettings.IsValid accepts, resetting the paging state first. FrmPrinter opens when
    ''' none of the names is valid.
    ''' </summary>
    Private Sub PrintThisDocument(doc As PrintDocument)

        Dim PrinterChoices() As String = {"Adobe PDF Printer",
            "Microsoft Print to PDF",
            "PDFCreator",
            "CutePDF Writer",
            "Foxit PDF Printer",
            "Nitro PDF Creator",
            "BullZip PDF Printer",
            "PrimoPDF",
            "doPDF",
            "PDF24 Creator",
            "PDF-XChange Printer",
            "Ghostscript PDF",
            "Mac OS X built-in PDF printer"}

        For Each PrintChoice As String In PrinterChoices
            doc.PrinterSettings.PrinterName = PrintChoice

            If doc.PrinterSettings.IsValid Then
                ResetVariables() 'reset variables
                doc.Print()
                Exit Sub
            End If
        Next

        FrmPrinter.ShowDialog()


    End Sub

    ''' <summary>
    ''' One-page learning plan printout: a title, then the cleaned plan in a panel sized to its
    ''' measured height, using DocReport's paper width. HasMorePages is never set, so the document
    ''' has a single page.
    ''' </summary>
    Private Sub DocLrg_PrintPage(sender As Object, e As PrintPageEventArgs) Handles DocLrg.PrintPage

        Dim FontBlk As Brush = Brushes.Black
        Dim PenBlk As Pen = Pens.Black
        Dim BrushWht As New SolidBrush(Color.FromArgb(&HFF, &HF7, &HF7, &HF7))
        Dim BrushGrey As New SolidBrush(Color.Gray)
        Dim PlotFill As Pen = New Pen(BrushGrey, 3)

        Dim SFont As New Font(FrmFont.Fonts(0), FrmFont.Sizes(0), FontStyle.Bold)
        Dim CFont As New Font(FrmFont.Fonts(1), 14, FontStyle.Regular)

        Dim PageBottom As Single = 100
        Dim PrintContentWidth As Single = DocReport.DefaultPageSettings.PaperSize.Width - (PageBottom * 2)

        Dim YPos As Single = PageBottom
        Dim LrnHeight As Single = SFont.Size + 10
        Dim LrnHeadingRec As RectangleF = New RectangleF(PageBottom, YPos, PrintContentWidth, LrnHeight)
        e.Graphics.DrawString($"{CandidateName}'s Learning Plan", SFont, FontBlk, LrnHeadingRec)


        YPos = LrnHeight + YPos + 30
        Dim LrAcc As String = CleanLearningPlan()
        Dim CSz As SizeF = e.Graphics.MeasureString(LrAcc, CFont, CInt(PrintContentWidth))
        Dim APosp5Rec As New RectangleF(PageBottom, YPos, PrintContentWidth, CSz.Height)
        Dim Rect As Rectangle = New Rectangle(CInt(PageBottom), CInt(YPos), CInt(PrintContentWidth), CInt(CSz.Height))

        e.Graphics.FillRectangle(BrushWht, Rect)
        e.Graphics.DrawRectangle(PlotFill, Rect)
        e.Graphics.DrawString(LrAcc, CFont, FontBlk, APosp5Rec)
    End Sub

    ''' <summary>
    ''' Stored plans mark line breaks with a literal backslash-n pair. " \n " is replaced first so
    ''' that spaces around a break are dropped, then every "\n" becomes a real line break, and the
    ''' [l1!] to [l3!] markers are removed.
    ''' </summary>
    Public Shared Function CleanLearningPlan() As String
        Dim pc As String = LearningPlan.Replace(" \n ", "\n").Replace("\n", vbNewLine)

        pc = pc.Replace("[l1!]", "")
        pc = pc.Replace("[l2!]", "")
        pc = pc.Replace("[l3!]", "")

        Return pc
    End Function


    ''' <summary>
    ''' The "Type:" and "Purpose:" labels are joined to the value on the following line, line breaks
    ''' are converted as in CleanLearningPlan, and the [h], [b] and [r] markers are removed.
    ''' </summary>
    Public Shared Function CleanWritingTask() As String
        Dim pc As String = WritingTask.Replace($"Type:{vbLf}", "Type: ").Replace($"Purpose:{vbLf}", "Purpose: ").Replace(" \n ", "\n").Replace("\n", vbNewLine)
        pc = pc.Replace("[h]", "")
        pc = pc.Replace("[b]", "")
        pc = pc.Replace("[r]", "")
        Return pc
    End Function

    ''' <summary>
    ''' Prints the learning plan document to a fixed PDF printer name. A message appears when there
    ''' is no plan or when that printer is not valid.
    ''' </summary>
    Private Sub BtnExpLrg_Click(sender As Object, e As EventArgs)

        If LearningPlan = "" Then
            MsgBox("No learning plan found", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        DocLrg.PrinterSettings.PrinterName = "Microsoft Print to PDF"
        If DocLrg.PrinterSettings.IsValid Then
            DocLrg.Print()
            Exit Sub
        End If
        MsgBox("Unable to save to PDF", MsgBoxStyle.Exclamation)
    End Sub

    ''' <summary>
    ''' Generates the preview when the form opens and shows it from the first page.
    ''' </summary>
    Private Sub Report_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RefreshPrinting()
        PrevReport.StartPage = 0
    End Sub

    ''' <summary>
    ''' Same as BtnExpLrg_Click, but for the writing task document.
    ''' </summary>
    Private Sub BtnExpWtg_Click(sender As Object, e As EventArgs)
        If WritingTask = "" Then
            MsgBox("No writing task found", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        DocWtg.PrinterSettings.PrinterName = "Microsoft Print to PDF"
        If DocWtg.PrinterSettings.IsValid Then
            DocWtg.Print()
            Exit Sub
        End If
        MsgBox("Unable to save to PDF", MsgBoxStyle.Exclamation)
    End Sub

    'Removes source references (ACSF codes) from indicator notes unless they are meant to be shown
    Private Function FilterReferences(txt As String) As String

        ' When references are hidden, removes the bracketed reference built from each page 1–4 and
        ' each indicator 1–11 (padded by LongIndicator), plus the two pre-level references. It
        ' then closes the " ." gaps the removals leave. The indicator field serves as the loop
        ' counter and ends at 12.
        If Not Settings.ChkBrkIndRef.Checked Then 'remove sources from text
            For Pg = 1 To 4 'there are 4 pages of questions
                indicator = 1 'reset indicator
                Do While indicator < 12 'cycle through each indicator

                    Dim toRemove As String = $"(ACSF {Pg}{LongIndicator(indicator)})"
                    ' A reference is replaced only when the text contains the padded number
                    ' anywhere; for example, ".05" must be present for indicator 5.
                    If txt.Contains(LongIndicator(indicator)) Then 'if it contains a particular source, remove it
                        txt = txt.Replace(toRemove, "")
                    End If
                    indicator += CByte(1)
                Loop


                txt = txt.Replace("(ACSF PL1A)", "")
                txt = txt.Replace("(ACSF PL1B)", "")
            Next
        End If
        Return txt.Replace(" .", ".") 'clean up some dodgy spacing
    End Function

    'Image overlaid on a template
    Public Shared Function OverlayImage(BottomImage As Bitmap) As Bitmap
        ' The mark comes from the History row that holds this picture: a place in
        ' UniqueActivitiesImg, which leaves out other sections and blank images, is not that row.
        Dim HistInd As Short = History.FindIndex(Function(h) h(4) Is BottomImage)
        'GET IMAGE PATH
        Dim ResultPasser As Boolean = History(HistInd)(1)
        ' Loads the "tick" or "cross" image from the content folder under LLN4U.Root, chosen by
        ' the result in column 1 of the matching History row.
        Dim CornerMark As Bitmap = Image.FromStream(IO.File.OpenRead($"{LLN4U.Root}\content\section3\img\{GetCorrectionMark(ResultPasser)}.png"))

        Dim NewImage = New Bitmap(BottomImage.Width, BottomImage.Height)
        Dim NewImageW As Double
        Dim NewImageH As Double

        ' The mark's size is a fraction of the picture width: a tick is 15% × 14% and a cross 13%
        ' × 15%. A 400-wide picture gets a 60 × 56 tick.
        If ResultPasser Then
            NewImageW = BottomImage.Width * 0.15
            NewImageH = BottomImage.Width * 0.14
        Else
            NewImageW = BottomImage.Width * 0.13
            NewImageH = BottomImage.Width * 0.15
        End If

        ' The mark goes in the bottom-right corner, moved left by IsMarkerShifted's share of the
        ' width. For width 400 and a 60-wide tick, x is 340, or 260 when shifted by 0.2.
        Dim NewImageX As Double = (BottomImage.Width - NewImageW - (BottomImage.Width * IsMarkerShifted(HistInd)))
        Dim NewImageY As Double = (BottomImage.Height - NewImageH)

        ' The result is a new bitmap the size of the original; BottomImage itself is not drawn on.
        Using ImagePngFusion As Graphics = Graphics.FromImage(NewImage)
            'CREATE PNG WITH OVERLAY
            'USE THE BASE IMAGE AND GRAPHIC
            ImagePngFusion.DrawImage(BottomImage, New Point(0, 0))
            ImagePngFusion.DrawImage(CornerMark, New Rectangle(NewImageX, NewImageY, NewImageW, NewImageH))
        End Using

        Return NewImage

    End Function
    'SHIFT MARK LEFT IF IT CLASHES WITH AXMARKER
    Public Shared Function IsMarkerShifted(HistInd As Short) As Double
        ' Returns 0.2 (a fifth of the picture width) for rows with level -2, activity 1 and
        ' indicator 6; every other row gives 0.
        Dim Ind As Short = CShort(History(HistInd)(3))
        Dim Lvl As Short = CShort(History(HistInd)(2))
        Dim Act As Short = CShort(History(HistInd)(0))
        Return If(Lvl = -2 And Act = 1 AndAlso Ind = 6, 0.2, 0.0)
    End Function

    ''' <summary>
    ''' Base file name of the mark image loaded by OverlayImage.
    ''' </summary>
    Public Shared Function GetCorrectionMark(passed As Boolean) As String
        Return If(passed, "tick", "cross")
    End Function

    Private Sub BtnExport_Click(sender As Object, e As EventArgs) Handles BtnExport.Click

        DlgExport.ShowDialog()
    End Sub


    ''' <summary>
    ''' Uses the MeasureString overload that reports how many characters fit inside the given box,
    ''' laid out with GenericTypographic. Width and height are whole numbers, so callers' Single
    ''' values are converted.
    ''' </summary>
    Private Function CalculateCharactersThatFit(ByVal text As String, ByVal font As Font, ByVal graphics As Graphics, ByVal width As Integer, ByVal height As Integer) As Integer
        Dim charactersFit As Integer
        Dim linesFit As Integer
        graphics.MeasureString(text, font, New SizeF(width, height), StringFormat.GenericTypographic, charactersFit, linesFit)
        Return charactersFit
    End Function

    Private Sub BtnClose_Click(sender As Object, e As EventArgs) Handles BtnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sum of x(0) through x(y) inclusive; for example, the legend widths {120, 60, 150, …} with y
    ''' = 2 give 330.
    ''' </summary>
    Public Function SumToInd(x As Single(), y As Single) As Single
        Dim SumOfX As Single = 0
        For i As Single = 0 To y
            SumOfX += x(i)
        Next
        Return SumOfX
    End Function

End Class
