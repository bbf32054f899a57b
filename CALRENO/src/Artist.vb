''' <summary>
''' Builds the report's chart bitmaps with GDI+. These are an overall six-skill profile, a per-skill
''' profile, a grid map of section-one task scores and an activity path map, plus small key, logo
''' and resize helpers. Each drawing function creates a new Bitmap, draws into it inside a Using
''' Graphics block and returns it to the caller. Scores come from LLN4U, FrmBenchmarks and the
''' Report form; ScoreToHeight and Report.LevelToY turn them into heights, and GetBlockColour
''' supplies per-column gradient brushes. DrawSpikyProfile calls
''' FrmBenchmarks.ImportBenchmarkSummary before reading BenchmarkSummary, but DrawSection1Map reads
''' BenchmarkSummary without importing it first.
''' </summary>
Public Class Artist

#Region "Spiky Bitmaps"
    ''' <summary>
    ''' Draws a grey page holding a white chart body with four full level lines and two sub-level
    ''' lines in the lowest band, labelled on the left, and six skill captions below. It adds one
    ''' gradient bar per simplified score. When the settings checkbox is ticked and a course is
    ''' chosen, it also draws a dashed benchmark line per skill. The caller receives the bitmap.
    ''' </summary>
    Public Shared Function DrawSpikyProfile(PageW As Integer, PageH As Integer) As Bitmap
        'init brushes
        Dim plain As Brush = Brushes.Black
        Dim pl As Pen = Pens.Black
        'init spikey pic brushes
        Dim LightGreyBrush As New SolidBrush(Color.FromArgb(247, 247, 247))
        Dim BorderPen As New Pen(New SolidBrush(Color.Gray), 3)
        Dim FillBrush As New SolidBrush(Color.White)
        Dim MedFont As New Font("arial", 10, FontStyle.Regular)
        Dim SmallFont As New Font("arial", 8, FontStyle.Regular)
        Dim sf As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
        Dim sg As New StringFormat With {.Alignment = StringAlignment.Far}

        Dim spiky As New Bitmap(PageW, PageH)
        Dim x As Single = 0
        Dim y As Single = 0
        Dim w As Single = PageW
        Dim h As Single = PageH
        ' TotalMargin drives the layout: a three-margin left gutter for level labels, a one-margin
        ' top gap, and a body four margins narrower than the page, which leaves one margin on the
        ' right.
        Dim TotalMargin As Single = 20

IncrementedSection:
        Dim mInner As Single = TotalMargin * 3
        Dim mOuter As Single = TotalMargin * 1
        Dim x1 As Single = x + mInner
        Dim y1 As Single = y + mOuter
        Dim w1 As Single = w - (TotalMargin * 4)
        ' The body takes 70% of the page height, and the space below it holds the skill captions;
        ' for example PageH 400 gives h1 280 and stepH 70.
        Dim h1 As Single = PageH * 0.7
        ' The body is split into four bands of stepH; ScoreToHeight maps each whole level to one
        ' band, so a score of 4 fills the full body height.
        Dim stepH As Single = h1 / 4
        ' Labels run top to bottom: the first four name the full bands and the last two name the
        ' sub-bands of the bottom band, so the index must carry on from the first loop into the
        ' second.
        Dim LevelArr() As String = {"Lvl 4", "Lvl 3", "Lvl 2", "Lvl 1", "Pre-1b", "Pre-1a"}
        ' l is shared by both label loops and ends at 6, one past the last label.
        Dim l As Byte = 0

OverallStepsSection:
        Using g As Graphics = Graphics.FromImage(spiky)
            'draw content
            g.FillRectangle(LightGreyBrush, x, y, w, h)
            g.DrawRectangle(BorderPen, x, y, w, h)
            'draw main body
            g.FillRectangle(FillBrush, x1, y1, w1, h1)
            g.DrawRectangle(pl, x1, y1, w1, h1)

            'draw main section
            For m = 1 To 4
                ' Line m sits m bands below the body top, so the m = 4 line lies on the body's
                ' bottom edge, over the outline already drawn.
                Dim yPoint As Single = y1 + (stepH * m)
                g.DrawLine(pl, x1, yPoint, x1 + w1, yPoint)
                ' The label box fills the left gutter, is one band tall and ends 15 + m pixels
                ' above its line; with stepH 70 and m 1 it spans yPoint-86 to yPoint-16.
                Dim r As New RectangleF(x, yPoint - (15 + stepH + m), x1 - x, stepH)
                g.DrawString(LevelArr(l), MedFont, plain, r, sf)
                l += 1
            Next

            'draw sub section
            Dim subY As Single = y1 + (stepH * 3)
            ' The two sub-lines split the lowest band (from three bands down to the body bottom)
            ' into thirds; substepW is one third of stepH and is used as a height.
            Dim substepW As Single = stepH / 3
            For n = 1 To 2
                Dim SubPointY As Single = subY + (substepW * n)
                g.DrawLine(pl, x1, SubPointY, x1 + w1, SubPointY)
                ' Each small label is a 15 px box whose top is half a sub-band above its sub-line.
                Dim r1 As New RectangleF(x, SubPointY - (substepW / 2), x1 - x, 15)
                g.DrawString(LevelArr(l), SmallFont, plain, r1, sf)
                l += 1
            Next

SkillsSection:
            ' Captions are spread in six equal columns across the body, the same column width the
            ' bars below use, so caption n sits over bar n.
            Dim SkillArr() As String = {"Learning", "Reading", "Writing", "Oral" + vbNewLine + "Communication", "Numeracy", "Digital" + vbNewLine + "Literacy"}
            Dim SkillStep As Byte = 0
            Dim SkillW As Single = w1 / SkillArr.Length
            Dim SkillLM As Integer = 20

            For m = 0 To SkillArr.Length - 1
                Dim x2 As Single = x1 + (SkillW * m)
                Dim yAlter As Short = 0
                ' The four single-line captions are lifted 7 px, while the two-line ones at
                ' indices 3 and 5 keep the box position, because centring inside the 30 px box
                ' would otherwise drop short captions to the middle of the taller ones.
                If Not (m = 3 Or m = 5) Then yAlter += 7
                ' Each caption box overhangs its column by SkillLM on both sides, so wider words
                ' can spill into neighbouring columns instead of wrapping.
                Dim SkillRec As New RectangleF(x2 - SkillLM, y1 + h1 + 5 - yAlter, SkillW + (SkillLM * 2), 30)
                g.DrawString(SkillArr(SkillStep), SmallFont, plain, SkillRec, sf)
                SkillStep += 1
            Next

GetScores:
            ' SimplifyResults always returns six values; BenchmarkScores is indexed by the same n
            ' below, so it needs at least six entries.
            Dim SimpleScores() As Short = SimplifyResults()
            ' Refreshes FrmBenchmarks.BenchmarkSummary so the next line reads the current course's
            ' benchmarks.
            FrmBenchmarks.ImportBenchmarkSummary()
            Dim BenchmarkScores() As Short = FrmBenchmarks.BenchmarkSummary


DrawScorePoint:
            Dim leftmargin As Single = 5
            Dim rightmargin As Single = 10
            Dim CurrentX As Single = x1 + leftmargin
            Dim CurrentY As Single = y1 + h1
            ' The bar width is the column width minus two left margins, and the stride adds
            ' rightmargin (twice leftmargin), so the stride equals one column and each bar starts
            ' 5 px into it; w1 600 gives bars 90 wide every 100 px.
            Dim PerSkillW As Single = (w1 / SimpleScores.Length) - (leftmargin * 2)
            ' DashPattern values are multiples of the pen width, so {1, 1} at width 5 gives 5 px
            ' dashes with 5 px gaps.
            Dim BenchmarkPen As New Pen(plain)
            BenchmarkPen.Width = 5
            BenchmarkPen.DashPattern = {1, 1}

            For n = 0 To SimpleScores.Length - 1
                ' stepH is passed to a Short parameter, so it is rounded to a whole number of
                ' pixels before scaling.
                Dim HGT As Single = ScoreToHeight(SimpleScores(n), stepH)
                ' Scores that map to no height (0 or any value outside ScoreToHeight's cases) draw
                ' no bar, but the column is still stepped over.
                If Not HGT <= 0 Then
                    Dim block As New Rectangle(CurrentX, CurrentY - HGT, PerSkillW, HGT)
                    ' The column index picks the colour, so column n always takes GetBlockColour
                    ' case n; the brush is new per bar and is disposed right after filling.
                    Dim BlockBrush As Drawing2D.LinearGradientBrush = GetBlockColour(n, block)
                    g.FillRectangle(BlockBrush, block)
                    BlockBrush.Dispose()
                End If
                ' All three conditions must hold: the report setting is ticked, a course name is
                ' set, and this skill has a nonzero benchmark.
                If My.Forms.Settings.ChkRepBench.Checked And FrmBenchmarks.CourseName <> "" And BenchmarkScores(n) <> 0 Then
                    Dim bmHGT As Single = ScoreToHeight(BenchmarkScores(n), stepH)
                    ' A nonzero benchmark outside ScoreToHeight's cases still gives height 0, so
                    ' it is checked again before drawing.
                    If bmHGT <> 0 Then
                        g.DrawLine(BenchmarkPen, CurrentX, CurrentY - bmHGT, CurrentX + PerSkillW, CurrentY - bmHGT)
                    End If
                End If
                ' Moves one full column to the right whether or not a bar was drawn, so columns
                ' stay aligned with the captions.
                CurrentX += PerSkillW + rightmargin
            Next

Draw:
        End Using

        DrawSpikyProfile = spiky
    End Function

    Public Shared Function SimplifyResults() As Short()
        ' LLN4U returns a pipe-separated string. The first six fields are parsed into Shorts and
        ' any extra fields are ignored. Fewer than six fields raises IndexOutOfRangeException, and
        ' a non-numeric field makes Short.Parse throw FormatException.
        Dim Simple() As String = LLN4U.SimplifyResults(LLN4U.ResultScores).Split("|"c)
        Dim ShortVer(5) As Short
        For n = 0 To 5
            ShortVer(n) = Short.Parse(Simple(n))
        Next
        SimplifyResults = ShortVer
    End Function

    ''' <summary>
    ''' Returns a new vertical gradient brush for a column index, going from the first colour at the
    ''' top to the second at the bottom (angle 90). Each call allocates a brush that the caller must
    ''' dispose.
    ''' </summary>
    Public Shared Function GetBlockColour([ref] As Short, rect As Rectangle) As Drawing2D.LinearGradientBrush
        Dim refBlockDim() As Short = {
            rect.X,
            rect.Y,
            rect.Width,
            rect.Height}

        ' Ensure valid rectangle dimensions
        If rect.Width <= 0 OrElse rect.Height <= 0 Then
            ' LinearGradientBrush rejects zero-width or zero-height rectangles, so each dimension
            ' is raised to at least 1; this matters when a score of 0 produces an empty bar in
            ' DrawSection1Map.
            rect = New Rectangle(rect.X, rect.Y, Math.Max(1, rect.Width), Math.Max(1, rect.Height))
        End If

        ' Indices 0 to 5 each have their own colour pair; any other index gets a flat white brush.
        Select Case [ref]
            Case 0 '"Learning"        "Medium orange"
                Dim lightOrange As Color = Color.FromArgb(255, 200, 65)
                Dim mediumOrange As Color = Color.FromArgb(218, 171, 0)
                Return New Drawing2D.LinearGradientBrush(rect, lightOrange, mediumOrange, 90)

            Case 1 '"Reading"          "DarkRed"
                Dim LightRed As Color = Color.FromArgb(199, 101, 99)
                Dim MediumRed As Color = Color.FromArgb(140, 46, 44)
                Return New Drawing2D.LinearGradientBrush(rect, LightRed, MediumRed, 90)

            Case 2 '"Writing"          "DarkBlue"
                Dim LightBlue As Color = Color.FromArgb(70, 148, 235)
                Dim MediumBlue As Color = Color.FromArgb(3, 82, 147)
                Return New Drawing2D.LinearGradientBrush(rect, LightBlue, MediumBlue, 90)

            Case 3 '"Oral"            "Purple"
                Dim LightPurple As Color = Color.FromArgb(140, 114, 171)
                Dim MediumPurple As Color = Color.FromArgb(97, 72, 128)
                Return New Drawing2D.LinearGradientBrush(rect, LightPurple, MediumPurple, 90)

            Case 4 '"Numeracy"        "DarkGreen"
                Dim LightGreen As Color = Color.FromArgb(164, 194, 106)
                Dim MediumGreen As Color = Color.FromArgb(108, 136, 52)
                Return New Drawing2D.LinearGradientBrush(rect, LightGreen, MediumGreen, 90)

            Case 5 '"Digital Literacy"      "Navy Blue"
                Dim LightNavy As Color = Color.FromArgb(47, 84, 121)
                Dim MediumNavy As Color = Color.FromArgb(24, 43, 62)
                Return New Drawing2D.LinearGradientBrush(rect, LightNavy, MediumNavy, 90)
            Case Else
                Return New Drawing2D.LinearGradientBrush(rect, Color.White, Color.White, 90)
        End Select
    End Function
    Public Shared Function ScoreToHeight(score As Short, h As Short) As Single
        ' Levels 1 to 4 give that many bands. Level -1 gives two thirds of a band and -2 gives one
        ' third, matching the two sub-lines in the bottom band. Score 0 and all other values
        ' return the default 0. With h 70: 3 gives 210, -1 gives about 46.7 and -2 about 23.3.
        Select Case score
            Case 0
            Case 1, 2, 3, 4
                ScoreToHeight = ((score * h))
            Case -1
                ScoreToHeight = (h / 3 * 2)
            Case -2
                ScoreToHeight = (h / 3)
            Case Else
                ScoreToHeight = 0
        End Select
    End Function

#End Region
#Region "Benchmark Bitmaps"
    ''' <summary>
    ''' Draws a white strip with a short dashed sample line, styled like the chart's benchmark
    ''' lines, followed by a caption naming FrmBenchmarks.CourseName.
    ''' </summary>
    Public Shared Function DrawBenchmarkKey(PageW As Integer, PageH As Integer) As Bitmap
        Dim Font As New Font("arial", 10, FontStyle.Regular)
        Dim key As New Bitmap(PageW, PageH)
        Dim plain As Brush = Brushes.Black

        Dim BenchmarkPen As New Pen(plain)

        BenchmarkPen.Width = 5
        BenchmarkPen.DashPattern = {1, 1}

        Using g As Graphics = Graphics.FromImage(key)
            g.Clear(Color.White)
            ' The sample line starts at 10% of the width and is another 10% long, and the text
            ' starts 25 px after it; PageW 500 puts the line at 50 to 100 and the text from 125.
            Dim sectionStart As Single = PageW * 0.1
            Dim sectionHeight As Single = PageH / 2
            Dim sectionWidth As Single = PageW * 0.1
            g.DrawLine(BenchmarkPen, sectionStart, sectionHeight, sectionStart + sectionWidth, sectionHeight)
            Dim BenchmarkName As String = $"Benchmark for {FrmBenchmarks.CourseName}"
            Dim x As Single = sectionStart + sectionWidth + 25
            Dim w As Single = PageW - x
            Dim Rec As New RectangleF(x, 0, w, PageH)
            Dim x1 As Single = Rec.Top
            Dim w1 As Single = Rec.Height / 2
            Dim TextSize = g.MeasureString(BenchmarkName, Font)
            ' Measures the caption and sets the text box top to half the leftover height, so a
            ' single line is vertically centred in the strip.
            Dim y1 = Rec.Top + ((Rec.Height - TextSize.Height) / 2)

            Rec.Y = y1
            g.DrawString(BenchmarkName, Font, plain, Rec)

        End Using


        DrawBenchmarkKey = key
    End Function

#End Region

#Region "Single Spiky Bitmaps"
    ''' <summary>
    ''' Draws the same stepped chart as DrawSpikyProfile, anchored at 0,0 with smaller fonts, for
    ''' one skill. Its columns are that skill's indicators, all filled with Report.GetSkillColour
    ''' for the skill. A single benchmark line spans the whole body width instead of one per column.
    ''' </summary>
    Public Shared Function DrawSubSpiky(skill As String, PageW As Integer, PageH As Integer) As Bitmap
        'init bitmap
        Dim spiky As New Bitmap(PageW, PageH)
        'init brushes
        Dim plain As Brush = Brushes.Black
        Dim pl As Pen = Pens.Black
        'init spikey pic brushes
        Dim LightGreyBrush As New SolidBrush(Color.FromArgb(247, 247, 247))
        Dim BorderPen As New Pen(New SolidBrush(Color.Gray), 3)
        Dim FillBrush As New SolidBrush(Color.White)
        Dim MedFont As New Font("arial", 8, FontStyle.Regular)
        Dim SmallFont As New Font("arial", 6, FontStyle.Regular)
        Dim sf As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}

IncrementedSection:
        'set page
        Dim x As Single = PageW
        Dim y As Single = PageH
        Dim TotalMargin As Single = 20

        'set inner and set outer
        Dim mInner As Single = TotalMargin * 3
        Dim mOuter As Single = TotalMargin * 1
        Dim w1 As Single = x - (TotalMargin * 4)
        Dim h1 As Single = PageH * 0.7
        ' With PageH 400, h1 is 280 and each band is 70, as in the overall chart.
        Dim stepH As Single = h1 / 4
        Dim LevelArr() As String = {"Lvl 4", "Lvl 3", "Lvl 2", "Lvl 1", "pre-1b", "pre-a"}
        Dim l As Byte = 0

        Using g As Graphics = Graphics.FromImage(spiky)
OverallStepsSection:
            'draw content
            g.FillRectangle(LightGreyBrush, 0, 0, x, y)
            g.DrawRectangle(BorderPen, 0, 0, x, y)
            'draw main body
            g.FillRectangle(FillBrush, mInner, mOuter, w1, h1)
            g.DrawRectangle(pl, mInner, mOuter, w1, h1)

            'draw main section
            For m = 1 To 4
                Dim yPoint As Single = mOuter + (stepH * m)
                ' The label box starts 1.5 bands above its line and is one band tall, so its
                ' centre is a full band above the line; for m = 1 the "Lvl 4" label centres on the
                ' body's top edge.
                Dim textPoint As Single = yPoint - (stepH * 1.5)
                g.DrawLine(pl, mInner, yPoint, mInner + w1, yPoint)
                Dim r As New RectangleF(0, textPoint, mInner, stepH)
                g.DrawString(LevelArr(l), MedFont, plain, r, sf)
                l += 1
            Next

            'draw sub section
            Dim subY As Single = mOuter + (stepH * 3)
            ' Same thirds split of the lowest band as in DrawSpikyProfile.
            Dim substepW As Single = stepH / 3
            For n = 1 To 2
                Dim SubPointY As Single = subY + (substepW * n)
                g.DrawLine(pl, mInner, SubPointY, mInner + w1, SubPointY)
                Dim r1 As New RectangleF(0, SubPointY - (substepW / 2), mInner, 15)
                g.DrawString(LevelArr(l), SmallFont, plain, r1, sf)
                l += 1
            Next

SkillsSection:
            ' Captions are spaced by the label count and bars by the indicator count, so the two
            ' arrays from Report line up only when they have equal length.
            Dim SkillArr() As String = My.Forms.Report.LabelsFromIndicators(skill)
            Dim SkillRel() As Short = My.Forms.Report.FindIndicators(skill)
            Dim IndStep As Byte = 0
            Dim SkillW As Single = w1 / SkillArr.Length
            Dim SkillLM As Integer = 20

            For n = 0 To SkillArr.Length - 1
                Dim x2 As Single = mInner + (SkillW * n)
                ' Captions sit 5 px above the body bottom and are all placed alike, with no
                ' per-line lift.
                Dim SkillRec As New RectangleF(x2 - SkillLM, mOuter + h1 - 5, SkillW + (SkillLM * 2), 30)
                g.DrawString(SkillArr(IndStep), MedFont, plain, SkillRec, sf)
                IndStep += 1
            Next

            Dim leftmargin As Single = 10
            Dim rightmargin As Single = 20
            Dim CurrentX As Single = mInner + leftmargin
            Dim CurrentY As Single = mOuter + h1
            ' As in the overall chart, rightmargin is twice leftmargin, so the stride is exactly
            ' one column (w1 divided by the indicator count).
            Dim PerSkillW As Single = (w1 / SkillRel.Length) - (leftmargin * 2)

            For n = 0 To SkillRel.Length - 1
                Dim indct As Short = SkillRel(n)
                ' Each SkillRel entry is an index into LLN4U.ResultScores, and that raw score goes
                ' straight to ScoreToHeight.
                Dim SkillScore As Short = LLN4U.ResultScores(indct)
                Dim HGT As Single = ScoreToHeight(SkillScore, stepH)
                If Not HGT <= 0 Then
                    Dim block As New Rectangle(CurrentX, CurrentY - HGT, PerSkillW, HGT)
                    Dim BlockBrush As Drawing2D.LinearGradientBrush = My.Forms.Report.GetSkillColour(skill, block)
                    g.FillRectangle(BlockBrush, block)
                    BlockBrush.Dispose()
                End If
                CurrentX += PerSkillW + rightmargin
            Next

Benchmark:
            ' One benchmark value covers the whole skill, so its line runs across the full body
            ' width.
            Dim BenchScore As Short = My.Forms.Report.SkillToBenchmark(skill)
            If My.Forms.Settings.ChkRepBench.Checked And FrmBenchmarks.CourseName <> "" And BenchScore <> 0 Then
                Dim BenchmarkPen As New Pen(Brushes.Black)
                BenchmarkPen.Width = 5
                BenchmarkPen.DashPattern = {1, 1}
                Dim BenchHeight As Single = ScoreToHeight(BenchScore, stepH)
                ' A benchmark outside ScoreToHeight's cases gives height 0 and is skipped.
                If Not BenchHeight = 0 Then
                    g.DrawLine(BenchmarkPen, mInner, mOuter + h1 - (BenchHeight), mInner + w1, mOuter + h1 - (BenchHeight))
                End If
            End If

        End Using


        DrawSubSpiky = spiky
    End Function


#End Region

#Region "Unique Bitmaps"

    ''' <summary>
    ''' Draws a 7-row by 10-column grid in the top 9/16 of the page. Row 0 holds group headers,
    ''' column 0 holds level labels, and a 6 by 9 cell area is coloured by group: learning plan,
    ''' writing and speaking. The nine section-one scores become bars. Each group gets a dash-dot
    ''' line for its final score and a dotted line for its benchmark. Rotated captions sit under the
    ''' columns, with a legend row below.
    ''' </summary>
    Public Shared Function DrawSection1Map(PageW As Integer, PageH As Integer) As Bitmap
        ' Create a new bitmap using the specified page dimensions
        Dim map As New Bitmap(PageW, PageH)
        ' Define black brushes for text and other elements
        Dim plain As Brush = Brushes.Black

        Dim RectPen As Pen = Pens.Black

        ' Set up brushes and pens for various elements
        Dim LineBrush As New SolidBrush(Color.Gray)
        Dim NonLevBrush As New SolidBrush(Color.FromArgb(247, 247, 247))
        Dim BorderPen As New Pen(LineBrush, 3)
        Dim MedFont As New Font("arial", 10, FontStyle.Regular)

        'localized vars
        Dim y As Integer = 0
        Dim x As Integer = 0

        'layout vars
        Dim MainH As Single = PageW * 0.5625
        ' The legend font comes from the third entries of FrmFont's font and size lists.
        Dim pointFont As New Font(FrmFont.Fonts(2), FrmFont.Sizes(2), FontStyle.Regular)
        Dim c As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}

IncrementedSection:
        Using g As Graphics = Graphics.FromImage(map)
            g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias
            ' Set up pens for grid lines and data
            Dim FramePen As New Pen(Color.Black) With {.Width = 5, .DashStyle = Drawing2D.DashStyle.DashDot}
            Dim HeaderPen As New Pen(color:=Color.Black) With {.Width = 3, .DashStyle = Drawing2D.DashStyle.Dot}


            ' draw base itenarial
            ' Draw the filled rectangle for the main section
            Dim sectionRect As New Rectangle(x, y, PageW, MainH)
            g.FillRectangle(NonLevBrush, sectionRect)
            g.DrawRectangle(BorderPen, sectionRect)

            ' draw grid
            Dim sunkenColor As New SolidBrush(Color.DarkGray)
            Dim numSquares As Integer = 9
            Dim numlevels As Integer = 6
            ' The width is split into ten units: one for labels and nine for cells. The height is
            ' split into seven: one header row and six level rows.
            Dim Unit As Double = PageW / 10
            Dim UnitH As Single = (MainH / 7)
            Dim newx As Double = Unit + x
            ' newx and newy walk the cells. After the loops, newx is back at the first grid column
            ' and newy is at y + 7*UnitH, the grid's bottom edge; the bars below depend on both.
            Dim newy As Single = UnitH + y

            'draw blocks
            'create brushes
            Dim lighter As New SolidBrush(Color.FromArgb(255, 248, 229))
            Dim BlueFade As New SolidBrush(Color.FromArgb(242, 247, 252))
            Dim pinkFade As New SolidBrush(Color.FromArgb(247, 227, 253))
            Dim CellBrush As SolidBrush
            Dim LGDiag As New Pen(New SolidBrush(Color.LightGray))
            For i = 1 To numlevels
                For n = 1 To numSquares
                    ' Column 1 is cream, columns 2 to 6 are blue and columns 7 to 9 are pink, the
                    ' same grouping as the headers and as GatherA1scores (one learning score, five
                    ' indicator-5 scores, three indicator-7 scores).
                    Select Case n
                        Case 1
                            CellBrush = lighter
                        Case > 6
                            CellBrush = pinkFade
                        Case Else
                            CellBrush = BlueFade
                    End Select
                    'blocks
                    Dim block As New Rectangle(newx, newy, Unit, UnitH)
                    g.FillRectangle(CellBrush, block)
                    g.DrawRectangle(LGDiag, block)

                    newx += Unit
                Next
                newx = Unit + x
                newy += UnitH
            Next
            'draw spikes
            ' Variable to track x position for data representation

            Dim A1Scores As Short() = GatherA1scores()

            ' A1Scores has nine entries in column order, so bar n lands in grid column n + 1
            ' because newx starts at the first grid column.
            For n = 0 To numSquares - 1
                Dim SkScore As Short = A1Scores(n)
                ' Converts a level to a row count counted up from the grid bottom: negatives add 3
                ' and positives add 2, so -2 fills 1 row, -1 fills 2, 1 fills 3 and 4 fills all 6;
                ' 0 stays empty.
                If Not SkScore = 0 Then
                    If SkScore < 0 Then
                        SkScore += 3
                    Else
                        SkScore += 2
                    End If
                End If
                ' With UnitH 64.3, a score of 1 gives about 193 px and the bar top lands on the
                ' top of the Lvl 1 row.
                Dim HGT As Single = SkScore * UnitH
                Dim YSPACE As Single = newy - HGT

                ' A zero score gives a zero-height rectangle; GetBlockColour enlarges its own copy
                ' to build a valid brush, and the outline collapses to a line on the grid bottom.
                Dim Rec As New Rectangle(newx + (Unit * n), YSPACE, Unit, HGT)

                Dim grad As Drawing2D.LinearGradientBrush
                ' Colour 0 goes to the learning-plan bar, colour 2 to the five writing bars (n 1
                ' to 5) and colour 3 to the three speaking bars (n above 5).
                Select Case n
                    Case 0
                        grad = GetBlockColour(0, Rec)
                    Case > 5
                        grad = GetBlockColour(3, Rec)
                    Case Else
                        grad = GetBlockColour(2, Rec)
                End Select

                g.FillRectangle(grad, Rec)
                grad.Dispose()
                g.DrawRectangle(RectPen, Rec)

            Next 'shape

Section1Lines:
            Dim LProg() As Integer = {1, 5, 7}
            ' XPos holds each group's first column offset and Wid its column span, so the learning
            ' line covers one column, the writing line five and the speaking line three.
            Dim XPos() As Integer = {0, 1, 6}
            ' FindFinalScores gives the learning score, the lowest writing score and the lowest
            ' speaking score, in that order.
            Dim FinalScores() As Short = FindFinalScores(A1Scores)
            ' Summary entries 0, 2 and 3 are the benchmarks for the three groups; this function
            ' does not call ImportBenchmarkSummary.
            Dim BenchmarkScores() As Short = {FrmBenchmarks.BenchmarkSummary(0), FrmBenchmarks.BenchmarkSummary(2), FrmBenchmarks.BenchmarkSummary(3)}
            Dim Wid() As Integer = {1, 5, 3}

            'Sec1 lines
            For n = 0 To 2
                Dim Score As Short = FinalScores(n)
                Dim BSS As Short = BenchmarkScores(n)
                ' The same +2 or +3 shift as the bars, so each line meets the top of a bar of
                ' equal score; 0 stays on the grid bottom.
                Select Case Score
                    Case > 0
                        Score += 2
                    Case < 0
                        Score += 3
                End Select

                Dim x1 As Single = (XPos(n) * Unit) + (Unit + x)
                ' Heights are measured up from the grid bottom at y + MainH; a shifted score of 3
                ' puts the line three rows up.
                Dim y1 As Single = y + MainH - (Score * UnitH)
                ' LevelToY gives the benchmark the same +2 or +3 shift applied to Score.
                Dim y11 As Single = y + MainH - (Report.LevelToY(BSS) * UnitH)
                Dim w2 As Single = Wid(n) * Unit
                g.DrawLine(FramePen, x1, y1, w2 + x1, y1)
                g.DrawLine(HeaderPen, x1, y11, w2 + x1, y11)
            Next
            Dim LProg2() As Integer = {0, 2, 7}
            Dim Wid2() As Integer = {2, 5, 3}
            Dim DStr() As String = {"Learning Plan" + vbNewLine + "(.01)",
                                     "Writing Tasks" + vbNewLine + "(.05)",
                                     "Speaking Tasks" + vbNewLine + "(.07)"}


            For n = 0 To 2
                ' Header cells sit in row 0. Each starts at its LProg2 column and spans Wid2
                ' columns; the first also covers the label column, the second spans columns 2 to 6
                ' and the third columns 7 to 9.
                Dim rect As New Rectangle(x + (LProg2(n) * Unit), y, Unit * Wid2(n), UnitH)
                Select Case n
                    Case 0
                        CellBrush = lighter
                    Case 1
                        CellBrush = BlueFade
                    Case 2
                        CellBrush = pinkFade
                End Select

                Dim txtBox As New RectangleF(rect.X, rect.Y, rect.Width, rect.Height)
                g.FillRectangle(CellBrush, rect)
                g.DrawString(DStr(n), MedFont, plain, txtBox, c)
                g.DrawRectangle(RectPen, rect)
            Next

            ' Moves back to the left edge and the first level row to place the level labels.
            newx = x
            newy = UnitH + y


LStr:
            Dim LStr() As String = {"Lvl 4", "Lvl 3", "Lvl 2", "Lvl 1", "Pre-1b", "Pre1-a"}

            ' Labels go top to bottom, one per row; the loop leaves newy at the grid bottom, where
            ' the rotated captions start.
            For n = 1 To numlevels
                Dim recText As New RectangleF(newx, newy, Unit, UnitH)
                g.DrawString(LStr(n - 1), MedFont, plain, recText, c)
                newy += UnitH
            Next

            ' The captions start over the first grid column, one per column.
            newx = Unit + x
            Dim ystr As Integer = 0
            Dim xstr As Integer = 20
            Dim SStr() As String = {"Learning" + vbNewLine + "Plan",
                                    "Range",
                                    "Audience and" + vbNewLine + "Purpose",
                                    "Independence",
                                    "Use of" + vbNewLine + "Structure",
                                    "Drafting and" + vbNewLine + "Reviewing",
                                    "Vocabulary" + vbNewLine + "and grammar",
                                    "Fluency",
                                    "Independence"}

STR:
            For n = 0 To numSquares - 1
                ' Each caption is rotated 45 degrees about the centre of a cell-sized box just
                ' below its column, and the text starts xstr pixels right of that box's top-left
                ' corner.
                g.TranslateTransform(newx + (Unit / 2), newy + (UnitH / 2))
                g.RotateTransform(45)
                g.DrawString($"{SStr(n)}", MedFont, plain, New PointF((-Unit / 2) + xstr, (-UnitH / 2) + (ystr)))
                ' The transform must be reset each time, or the next translate and rotate would
                ' stack on this one.
                g.ResetTransform()
                newx += Unit
            Next

            'draw scores
            Dim UIColour As New SolidBrush(Color.Gray)
            ' The legend row sits 120 px below the grid.
            Dim YPoint As Single = MainH + y + 120
            Dim cent() As Single = {x + 20, 60, 150, 60, 150, 60, 150}
            Dim YBox As New Rectangle(SumToInd(cent, 0), YPoint - 20, cent(1) - 10, 20)
            Dim RecScore As New RectangleF(SumToInd(cent, 1), YPoint - 20, cent(2) - 10, 40)
            Dim RecBench As New RectangleF(SumToInd(cent, 3), YPoint - 20, cent(4) - 10, 40)
            Dim RecRank As New RectangleF(SumToInd(cent, 5), YPoint - 20, cent(6), 40)


            g.FillRectangle(UIColour, YBox)
            g.DrawRectangle(RectPen, YBox)

            g.DrawString("Assessor score", pointFont, plain, RecScore)
            g.DrawLine(HeaderPen, SumToInd(cent, 2), YPoint - 10, SumToInd(cent, 3) - 10, YPoint - 10)
            g.DrawString("Benchmark", pointFont, plain, RecBench)
            g.DrawLine(FramePen, SumToInd(cent, 4), YPoint - 10, SumToInd(cent, 5), YPoint - 10)
            g.DrawString("Overall ranking", pointFont, plain, RecRank)

Dataset:


        End Using
        DrawSection1Map = map
    End Function

#Region "Section 1 Support Drawing2D"

    ''' <summary>
    ''' Returns the inclusive sum of x(0) to x(y). The Single bound is converted for the loop, and a
    ''' bound beyond the array's last index throws.
    ''' </summary>
    Public Shared Function SumToInd(x() As Single, y As Single) As Single
        Dim OV As Single = 0
        For j = 0 To y
            OV += x(j)
        Next
        SumToInd = OV

    End Function

    Public Shared Function FindFinalScores(AllScores() As Short) As Short()
        ' With the nine scores from GatherA1scores, elements 1 to 5 are the writing scores.
        ' Skip(6).Take(8) simply takes whatever follows, here the three speaking scores.
        Dim WT As Short() = AllScores.Skip(1).Take(5).ToArray
        Dim ST As Short() = AllScores.Skip(6).Take(8).ToArray

        ' Min on an empty sequence throws InvalidOperationException, so the input needs at least
        ' seven elements.
        FindFinalScores = {AllScores(0), WT.Min, ST.Min}
        '(.01)  (.05) (.07)
    End Function

    ''' <summary>
    ''' The nine scores are the highest learning score from LLN4U, then activities 1 to 5 of
    ''' indicator 5, then activities 1 to 3 of indicator 7. This order must match the grid's column
    ''' layout.
    ''' </summary>
    Public Shared Function GatherA1scores() As Short()
        Return {LLN4U.SetHighestLearning,
            SearchForScore(5, 1),
            SearchForScore(5, 2),
            SearchForScore(5, 3),
            SearchForScore(5, 4),
            SearchForScore(5, 5),
            SearchForScore(7, 1),
            SearchForScore(7, 2),
            SearchForScore(7, 3)}
    End Function

    Public Shared Function SearchForScore(IndicatorA As Short, ActivityA As Short) As Short

        ' Scans LLN4U.History from the start; the first entry whose field 5 equals 3 and whose
        ' fields 3 and 0 match the indicator and activity gives the score.
        For Each item In LLN4U.History
            Dim IndicatorB As Short = item(3)
            Dim ActivityB As Short = item(0)
            Dim ScoreB As Short = item(2)
            If CType(item(5), Short) = 3 Then
                If IndicatorA = IndicatorB And ActivityA = ActivityB Then
                    Return ScoreB
                End If
            End If
        Next
        ' No match returns 0, which DrawSection1Map draws as an empty column.
        Return 0
    End Function

#End Region
#End Region
#Region "Activity Map"
    ''' <summary>
    ''' Draws a 7 by 7 layout: skill headers in row 0, level labels in column 0 and a 6 by 6 dark
    ''' grey grid. It then plots the leading run of LLN4U.History entries as green (passed) or pink
    ''' cells at their skill column and level row. A thick line joins the cells in order, from the
    ''' grid's left edge to half a cell past the last cell.
    ''' </summary>
    Public Shared Function DrawActivityMap(PageW As Integer, PageH As Integer) As Bitmap
        Dim map As New Bitmap(PageW, PageH)
        ' Define black brushes for text and other elements
        Dim plain As Brush = Brushes.Black

        Dim RectPen As Pen = Pens.Black

        ' Set up brushes and pens for various elements
        Dim LineBrush As New SolidBrush(Color.Gray)
        Dim NonLevBrush As New SolidBrush(Color.FromArgb(247, 247, 247))
        Dim BorderPen As New Pen(LineBrush, 3)
        Dim MedFont As New Font("arial", 10, FontStyle.Regular)
        Dim FillBrush As New SolidBrush(Color.LightGreen)
        Dim sf As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}

IncrementedSection:

        ' Draw the filled rectangle for the main section
        Using g As Graphics = Graphics.FromImage(map)


            Dim OuterRect As New Rectangle(0, 0, PageW, PageH)
            g.FillRectangle(NonLevBrush, OuterRect)
            g.DrawRectangle(BorderPen, OuterRect)

            Dim block As New SolidBrush(Color.DarkGray)
            Dim CountX As Integer = 6
            Dim CountY As Integer = 6
            ' Seven equal units each way, so the label row and column are one cell thick.
            Dim RectW As Double = PageW / 7
            Dim RectH As Double = PageH / 7
            Dim LeftPoint1 As Double = RectW
            Dim Height1 As Double = RectH
            'grey box and white box
            For k = 1 To CountY
                For m = 1 To CountX
                    Dim GridRect As New Rectangle(LeftPoint1, Height1, RectW, RectH)
                    g.FillRectangle(block, GridRect)
                    g.DrawRectangle(RectPen, GridRect)
                    LeftPoint1 += RectW
                Next
                LeftPoint1 = RectW
                Height1 += RectH
            Next

TextBoxes:
            Dim TitleFont As Font = MedFont
            Dim TLeft As Double = RectW
            Dim THeight As Double = 0

SkillLabels:

            Dim SkillArr() As String = {"Learning", "Reading", "Writing", "Oral" + vbNewLine + "Comm.", "Numeracy", "Digital" + vbNewLine + "Literacy"}
            For n = 1 To CountX
                Dim SkillRec As New RectangleF(TLeft, THeight, RectW, RectH)
                g.DrawString(SkillArr(n - 1), TitleFont, plain, SkillRec, sf)
                TLeft += RectW
            Next

Levels:
            TLeft = 0
            THeight = RectH
            Dim LevelArr() As String = {"Lvl 4", "Lvl 3", "Lvl 2", "Lvl 1", "Pre-1b", "Pre1-a"}
            For n = 1 To CountY
                Dim LRect As New RectangleF(TLeft, THeight, RectW, RectH)
                g.DrawString(LevelArr(n - 1), TitleFont, plain, LRect, sf)
                THeight += RectH
            Next

Line:
            Dim LinePen As New Pen(Brushes.Black, 5)



LineData:
            'format Line
            Dim FirstPoint As Boolean = False
            Dim CenterX As Double = RectW / 2

            'horiz line
            Dim xAxisVals As New List(Of Short)
            Dim yAxisVals As New List(Of Short)
            For Each item In LLN4U.History
                ' Stops at the first entry whose field 5 is not 2, so entries after it are never
                ' plotted even if they would match.
                If Not item(5) = 2 Then
                    Exit For
                End If

                ' The cell centre x is the skill index from Report.IndicatorToSkillInd times RectW
                ' plus half a cell.
                Dim x As Double = My.Forms.Report.IndicatorToSkillInd(item(3)) * RectW + CenterX
                ' THeight is 7 rows here after the label loop, so y = 8R - LevelToY*R - R/2; a
                ' LevelToY result of 3 gives 4.5R, the centre of the Lvl 1 row.
                Dim y As Double = THeight + RectH - (Report.LevelToY(item(2)) * RectH) - (RectH / 2)
                ' Passed is kept as Object and converted to Boolean at the If by late binding.
                Dim Passed As Object = item(1)

                'get first points
                If FirstPoint = False Then
                    ' The first plotted entry also adds a start point at the grid's left edge and
                    ' at that entry's height, so the line enters from the left.
                    FirstPoint = True
                    xAxisVals.Add(TLeft + RectW)
                    yAxisVals.Add(y)
                End If

                ' The coloured cell covers one grid cell centred on the point and is drawn over
                ' the grey grid; the line is drawn after all cells, so it lies on top.
                Dim Rec As New Rectangle(x - CenterX, y - (RectH / 2), RectW, RectH)
                If Passed Then
                    g.FillRectangle(Brushes.LightGreen, Rec)
                Else
                    g.FillRectangle(Brushes.LightPink, Rec)
                End If
                g.DrawRectangle(RectPen, Rec)

                xAxisVals.Add(x)
                yAxisVals.Add(y)

            Next

            ' Adds an end point half a cell right of the last centre. If no entry was plotted the
            ' lists are empty and Last throws InvalidOperationException.
            xAxisVals.Add(xAxisVals.Last + CenterX)
            yAxisVals.Add(yAxisVals.Last)
            ' Each segment joins a point to the one before it, so n entries give n + 1 segments
            ' including the entry and exit stubs.
            For n = 1 To xAxisVals.Count - 1
                g.DrawLine(LinePen, xAxisVals(n - 1), yAxisVals(n - 1), xAxisVals(n), yAxisVals(n))

            Next

        End Using

        DrawActivityMap = map
    End Function
#End Region

#Region "Section 21"

    ''' <summary>
    ''' Draws a white strip with a light green swatch on the left and the caller's text beside it.
    ''' </summary>
    Public Shared Function DrawKey(txt As String, PageW As Integer, PageH As Integer) As Bitmap
        Dim key As New Bitmap(PageW, PageH)
        ' Define black brushes for text and other elements
        Dim plain As Brush = Brushes.Black
        Dim pl As Pen = Pens.Black

        Dim Font As New Font("arial", 10, FontStyle.Regular)
        Dim BlockBrush As New SolidBrush(Color.LightGreen)
        Using g As Graphics = Graphics.FromImage(key)
            ' The swatch is a sixth of the width and a quarter of the height, and starts a quarter
            ' of the way down.
            Dim BoxH As Single = PageH / 4
            Dim BoxW As Single = PageW / 6
            Dim x As Single = 0
            Dim y As Single = PageH / 4
            g.Clear(Color.White)
            g.FillRectangle(BlockBrush, x, y, BoxW, BoxH)
            g.DrawRectangle(pl, x, y, BoxW, BoxH)

            ' The text starts 10 px right of the swatch and 10 px above its top, and may use the
            ' full page height below that.
            Dim x2 As Single = x + BoxW + 10
            Dim y2 As Single = y - 10
            Dim w2 As Single = PageW - x2
            Dim h2 As Single = PageH
            Dim TextRec As New RectangleF(x2, y2, w2, h2)
            g.DrawString(txt, Font, plain, TextRec)
        End Using
        DrawKey = key
    End Function

    ''' <summary>
    ''' Draws the legend for DrawActivityMap: a thick line marked "Progress", a green box marked
    ''' "Correct" and a pink box marked "Incorrect", matching the map's line and cell colours.
    ''' </summary>
    Public Shared Function DrawActivityKey(PageW As Integer, PageH As Integer) As Bitmap
        Dim key As New Bitmap(PageW, PageH)
        ' Define black brushes for text and other elements
        Dim plain As Brush = Brushes.Black
        Dim pl As Pen = Pens.Black
        Dim Font As New Font("arial", 10, FontStyle.Regular)
        Dim BlockBrush As New SolidBrush(Color.LightGreen)
        Dim BlockBrushB As New SolidBrush(Color.LightPink)

        Using g As Graphics = Graphics.FromImage(key)
            ' Positions are in tenths of the width: the line runs from 1/10 to 2/10, the green box
            ' is at 4/10 and the pink box at 7/10, each box one tenth wide and half the height
            ' tall, with labels one fiftieth of the width after it.
            Dim left As Single = PageW / 10
            Dim margin As Single = PageW / 50
            Dim height As Single = PageH / 2
            Dim BoxY As Single = PageH / 4
            Dim BoxW As Single = PageW / 3
            Dim LineY As Single = PageH / 2
            Dim TitText As String = "Progress"

            Dim xline1 = left
            Dim xline2 = left * 2
            Dim yline As Single = PageH / 2

            Dim TitTextRec As New RectangleF(left * 2 + 10, BoxY, BoxW, LineY)

            g.Clear(Color.White)

            Dim ArrowPen As New Pen(Brushes.Black, 5)

            g.DrawLine(ArrowPen, xline1, yline, xline2, yline)

            g.DrawString(TitText, Font, plain, TitTextRec)

            'rectanlges only
            Dim block1 As Single = left * 4
            g.FillRectangle(BlockBrush, block1, BoxY, left, height)
            g.DrawRectangle(pl, block1, BoxY, left, height)

            'correct
            Dim CorText As String = "Correct"
            Dim xCT = left * 5 + margin
            Dim CorTextRec As New RectangleF(xCT, BoxY, BoxW, LineY)
            g.DrawString(CorText, Font, plain, CorTextRec)

            'incorrect
            Dim block2 As Single = left * 7
            g.FillRectangle(BlockBrushB, block2, BoxY, left, height)
            g.DrawRectangle(pl, block2, BoxY, left, height)

            Dim CorTextB = left * 8 + margin
            Dim CorRecB As New RectangleF(CorTextB, BoxY, BoxW, LineY)
            g.DrawString("Incorrect", Font, plain, CorRecB)


        End Using
        DrawActivityKey = key
    End Function

#End Region

    ''' <summary>
    ''' Returns a new bitmap of the given width with the source's aspect ratio, scaled with bicubic
    ''' interpolation; the source image is not changed.
    ''' </summary>
    Public Shared Function ResizeImage(image As Image, width As Integer) As Image
        ' Calculate height to maintain aspect ratio
        Dim aspectRatio As Double = image.Width / image.Height
        ' The height is rounded to an Integer; for example 800 by 600 resized to width 400 gives
        ' ratio 1.333 and height 300.
        Dim height As Integer = width / aspectRatio

        ' Create a new Bitmap with the resized dimensions
        Dim img As New Bitmap(width, height)

        ' Using Graphics object to draw the resized image
        Using graph As Graphics = Graphics.FromImage(img)
            ' Set interpolation mode for better quality
            graph.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            ' Draw the resized image onto the new Bitmap
            graph.DrawImage(image, 0, 0, width, height)
        End Using

        ' Return the resized image
        Return img
    End Function

    ''' <summary>
    ''' Draws two resource logos side by side on white, each stretched to half the width and the
    ''' full height whatever its own proportions.
    ''' </summary>
    Public Shared Function DrawLogos(PageW As Short, PageH As Short) As Image

        ' Halving into a Short rounds, so an odd width such as 301 gives 150 and the second logo
        ' starts at 150.
        Dim w As Short = PageW / 2

        Dim Bit As New Bitmap(PageW, PageH)
        Dim img1 As Image = My.Resources.logo1
        Dim img2 As Image = My.Resources.logo2

        Using g As Graphics = Graphics.FromImage(Bit)
            g.Clear(Color.White)
            g.DrawImage(img1, 0, 0, w, PageH)
            g.DrawImage(img2, w, 0, w, PageH)
        End Using


        DrawLogos = Bit
    End Function
End Class
