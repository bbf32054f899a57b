' Builds PDF documents with iText: a full assessment report, a learning-plan sheet and a
' writing-task transcript. Each writer follows the same sequence. It opens a writer, a PDF
' document and a layout document on the target path, then registers the shared PageEnded handler,
' sets 70-point side margins and adds a title. Next it appends blocks chosen by the Settings
' form's checkboxes, and it closes the document in a Finally block. The shared Doctype field is
' set first, because the page handler reads it to write the header on every finished page. Text
' goes through WriteParagraph, which takes fonts and sizes from FrmFont by index; bitmaps go
' through ConvertImage before iText can place them.
Imports iText.IO.Font
Imports iText.IO.Image
Imports iText.Kernel.Events
Imports iText.Kernel.Font
Imports iText.Kernel.Geom
Imports iText.Kernel.Pdf
Imports iText.Kernel.Pdf.Canvas
Imports iText.Layout
Imports iText.Layout.Borders
Imports iText.Layout.Element
Imports iText.Layout.Properties
Imports System.Drawing.Imaging
Imports System.IO
Imports ColorConstants = iText.Kernel.Colors.ColorConstants

Public Class ExportToPdf
    ''' <summary>
    ''' Shared label that the page handler prints in each page header after the candidate name.
    ''' Every writer overwrites it before adding content, so this initial value only shows if the
    ''' handler runs before any writer sets it.
    ''' </summary>
    Public Shared Doctype As String = "assessment"

    ''' <summary>
    ''' Writes the assessment report section by section, with each block gated by its Settings
    ''' checkbox. Each finished block advances the progress bar by one step, and the Section 2 and
    ''' Section 3 loops advance it once per activity.
    ''' </summary>
    Public Shared Sub WriteReport(FilePath As String, prg As ProgressBar)
        ' The step count comes from FindProgressSteps, whose conditions mirror the blocks below. A
        ' new or changed block must be counted there too, because a WinForms ProgressBar throws if
        ' Value goes past Maximum.
        prg.Maximum = FindProgressSteps()
        ' This must be set before any page is finished, because END_PAGE fires as pages complete
        ' and the header text is built from Doctype at that moment.
        Doctype = "Assessment"
        Dim Wt As New PdfWriter(FilePath)
        Dim Pd As New PdfDocument(Wt)
        Dim doc As New Document(Pd)
        ' The Finally block closes the document even if a block throws, which flushes the pages
        ' written so far and releases the output file.
        Try
            ' The handler is registered before any content is added, so the first page also gets
            ' its header and footer.
            Pd.AddEventHandler(PdfDocumentEvent.END_PAGE, PageEnded)

            ' Only the left and right margins change; the top and bottom keep iText's defaults.
            ' The same margin value positions the pinned candidate table below.
            Dim margin As Single = 70
            doc.SetLeftMargin(margin)
            doc.SetRightMargin(margin)

            'page dimensions
            Dim PageSize As PageSize = Pd.GetDefaultPageSize
            ' Sizes are taken from the default page size, which is A4 (about 595 by 842 points)
            ' unless set elsewhere. On A4, for example, PageWidth * 0.6 is about 357 points.
            Dim PageWidth As Single = PageSize.GetWidth
            Dim PageHeight As Single = PageSize.GetHeight

            'Title
            doc.Add(WriteParagraph(0, 24, True, True, "Skills Assessment"))

            Dim tx As String

            'spiky profiles & candidate table
            If My.Forms.Settings.ChkRepSpike1.Checked And My.Forms.Settings.ChkRepCand.Checked Then
                'spiky & candidate table
                Dim Img As Image = ConvertImage(Artist.DrawSpikyProfile(PageWidth * 0.6, 200))
                ' The profile is drawn at 60% of page width and then scaled into a box 50% wide
                ' and 20% high. It is right-aligned so that it sits beside the candidate table on
                ' the left.
                Img.SetWidth(PageWidth * 0.5)
                Img.SetHeight(PageHeight * 0.2)
                Img.SetHorizontalAlignment(HorizontalAlignment.RIGHT)

                ' A non-zero y pins the table in absolute coordinates, measured from the page
                ' bottom. On A4 it lands at x = 80 and y ≈ 602 with a width of ≈198, so it floats
                ' near the top-left and takes no space in the normal flow.
                Dim objtable As Table = MakeTable(PageWidth / 3, margin + 10, PageHeight * 0.2, PageHeight * 0.715, 1)
                doc.Add(objtable)
                ' Because the pinned table takes no flow space, the image becomes the first
                ' flowing element and lines up next to the table.
                doc.Add(Img)
                prg.Value += 1

            ElseIf My.Forms.Settings.ChkRepSpike1.Checked Then
                ' With no candidate table beside it, the profile is drawn wider and centred.
                Dim Img As Image = ConvertImage(Artist.DrawSpikyProfile(PageWidth * 0.8, 200)) 'only spiky
                Img.SetWidth(PageWidth)
                Img.SetHeight(PageHeight * 0.2)
                Img.SetHorizontalAlignment(HorizontalAlignment.CENTER)
                doc.Add(Img)
                prg.Value += 1

            ElseIf My.Forms.Settings.ChkRepCand.Checked Then
                ' Passing y = 0 leaves the table in the normal flow. Two columns put each label
                ' and its value on one row.
                Dim objtable As Table = MakeTable(PageWidth, margin, PageHeight * 0.1, 0, 2) 'only candidate 2 columns
                objtable.SetHorizontalAlignment(HorizontalAlignment.CENTER)
                doc.Add(objtable)
                prg.Value += 1
            End If

            'benchmark key
            If My.Forms.Settings.ChkRepBench.Checked And FrmBenchmarks.CourseName <> "" And My.Forms.Settings.ChkRepSpike1.Checked Then
                ' These conditions match the benchmark check in FindProgressSteps. The key is only
                ' shown when a course is selected and the spiky profile it explains is included.
                Dim BenchImg As Image = ConvertImage(Artist.DrawBenchmarkKey(PageWidth * 0.6, PageHeight * 0.1))
                ' An empty paragraph acts as vertical spacing before the key.
                doc.Add(New Paragraph)
                With BenchImg
                    .SetHorizontalAlignment(HorizontalAlignment.CENTER)
                    .SetWidth(PageWidth * 0.4)
                    .SetHeight(PageHeight * 0.066)
                End With
                doc.Add(BenchImg)
                prg.Value += 1
            End If

            'Overview
            If My.Forms.Settings.ChkRepOverview.Checked Then
                ' Throughout this file, font index 0 is used for headings, 1 for sub-headings and
                ' 2 for body text; size indexes follow the same scheme.
                doc.Add(WriteParagraph(0, FrmFont.Sizes(0), True, False, "Overview"))
                doc.Add(WriteParagraph(2, FrmFont.Sizes(2), False, False, Report.WriteOverview))
                prg.Value += 1
            End If

            'break down by skill and indicator
            If My.Forms.Settings.ChkBrkSkill.Checked Then
                ' The heading array is indexed by the indicator numbers that FindIndicators
                ' returns for each skill.
                Dim IndByInd As String() = Report.MakeIndicatorHeadings
                Dim IndByskill As String() = MakeSkillList()
                ' Skills appear in the fixed order set by MakeSkillList, and only those whose
                ' checkboxes are ticked are included.
                For Each skill In IndByskill
                    doc.Add(WriteParagraph(0, FrmFont.Sizes(0), True, False, skill))
                    'overview
                    If My.Forms.Settings.ChkBrkSkillOverview.Checked Then doc.Add(WriteParagraph(2, FrmFont.Sizes(2), False, False, Report.DescribeSkill(skill)))
                    'spiky
                    If My.Forms.Settings.ChkBrkSkillSpiky.Checked Then
                        ' Each skill's sub-profile is drawn directly at 40% of page width and 15%
                        ' of page height, then centred, with an empty paragraph added as spacing
                        ' after it.
                        Dim Img As Image = ConvertImage(Artist.DrawSubSpiky(skill, PageWidth * 0.4, PageHeight * 0.15))
                        Img.SetHorizontalAlignment(HorizontalAlignment.CENTER)
                        doc.Add(Img)
                        doc.Add(New Paragraph)
                    End If
                    'individual indicators
                    If My.Forms.Settings.ChkBrkInd.Checked Then
                        Dim IndicatorList As Short() = Report.FindIndicators(skill)
                        For Each ind In IndicatorList
                            ' Converting Short to Byte throws an OverflowException for values
                            ' outside 0–255, so indicator numbers must stay within that range.
                            Dim ThisInd As Byte = ind
                            Dim IndText As String = IndByInd(ThisInd)
                            doc.Add(WriteParagraph(1, FrmFont.Sizes(1), False, False, IndText))
                            If My.Forms.Settings.ChkBrkIndOverview.Checked = True Then
                                Dim Indoverview As String = Report.GetIndicatorSubheading(ThisInd)
                                doc.Add(WriteParagraph(2, FrmFont.Sizes(2), False, False, Indoverview))
                            End If
                        Next
                    End If
                Next
                ' The whole skill breakdown counts as a single progress step, however many skills
                ' or indicators it contains.
                prg.Value += 1
            End If

            ' HasSection1 combines the Section 1 checkboxes with whether there is speaking or
            ' learning evidence.
            If HasSection1() Then
                doc.Add(WriteParagraph(0, FrmFont.Sizes(0), True, False, "Section 1"))
                tx = $"In Section 1, {CandidateName} was presented with three tasks. The initial task required the {CandidateName} to engage in a conversation with the guide, while the second task involved creating a learning plan. The third task involved a series of two writing exercises.{vbNewLine}{vbNewLine}In Section 3, the assessor evaluated all three activities."
                ' The sentence pointing to a chart is only added when the map is actually drawn
                ' below.
                If My.Forms.Settings.ChkMap.Checked Then tx &= " The results of this evaluation are shown in the following chart."
                doc.Add(WriteParagraph(2, FrmFont.Sizes(2), False, False, tx))
                'add map section1
                If My.Forms.Settings.ChkMap.Checked Then
                    ' The map is rendered at 800 by 600 pixels and placed in a box 80% wide and
                    ' 40% high. Its aspect ratio follows the page proportions rather than the 4:3
                    ' bitmap.
                    Dim MapImg As Image = ConvertImage(Artist.DrawSection1Map(800, 600))
                    With MapImg
                        .SetHorizontalAlignment(HorizontalAlignment.CENTER)
                        .SetWidth(PageWidth * 0.8)
                        .SetHeight(PageHeight * 0.4)
                    End With
                    doc.Add(MapImg)
                End If
                If My.Forms.Settings.CheckSpkAct.Checked Then
                    'speaking activity
                    doc.Add(WriteParagraph(1, FrmFont.Sizes(1), False, False, "Speaking with the guide"))
                    ' An empty description means no speaking task was done, and in that case the
                    ' assessor notes are left out. Speaking uses notes slot 3, the learning plan
                    ' uses slot 1 and writing uses slot 2.
                    tx = Report.DescribeSpeaking
                    If tx = "" Then
                        tx = "Did not do a speaking task."
                    Else
                        'append assessor notes
                        tx &= $"{vbNewLine}{vbNewLine}{Guidename}'s notes:{vbNewLine}{AssessorNotes(3)}"
                    End If
                    doc.Add(WriteParagraph(2, FrmFont.Sizes(2), False, False, tx))
                End If
                If My.Forms.Settings.ChkLrgPlan.Checked Then
                    'learning plan
                    doc.Add(WriteParagraph(1, FrmFont.Sizes(1), False, False, "Learning plan"))
                    ' The text is built first and then replaced entirely if the cleaned plan is
                    ' empty, so an empty plan never shows the heading line.
                    tx = $"{CandidateName}'s Learning Plan:{vbNewLine}{Report.CleanLearningPlan}"
                    If Report.CleanLearningPlan = "" Then
                        tx = "Did not do a learning plan"
                    Else
                        'append assessor notes
                        tx &= $"{vbNewLine}{vbNewLine}{Guidename}'s notes:{vbNewLine}{AssessorNotes(1)}"
                    End If
                    doc.Add(WriteParagraph(2, FrmFont.Sizes(2), False, False, tx))
                End If
                If My.Forms.Settings.ChkWtgTask.Checked Then
                    'writing activity
                    doc.Add(WriteParagraph(1, FrmFont.Sizes(1), False, False, "Writing activities"))
                    ' The writing task follows the same pattern: build the text, replace it if the
                    ' cleaned task is empty, and otherwise append the notes from slot 2.
                    tx = $"{CandidateName}'s Writing activity:{vbNewLine}{Report.CleanWritingTask}"
                    If Report.CleanWritingTask = "" Then
                        tx = "Did not do a writing task."
                    Else
                        'append assessor notes
                        tx &= $"{vbNewLine}{vbNewLine}{Guidename}'s notes:{vbNewLine}{AssessorNotes(2)}"
                    End If
                    doc.Add(WriteParagraph(2, FrmFont.Sizes(2), False, False, tx))
                End If
                prg.Value += 1
            End If

            ' Section 2 appears only when its checkbox is ticked and FinishedSection2 is true.
            If My.Forms.Settings.ChkS2.Checked And FinishedSection2 Then
                doc.Add(WriteParagraph(0, FrmFont.Sizes(0), True, False, "Section 2"))
                If My.Forms.Settings.ChkMap.Checked Then
                    'section2 story
                    tx = $"{CandidateName} carried out a sequence of tasks in section 2, and the subsequent map illustrates {CandidateName}'s overall advancement."
                    If My.Forms.Settings.ChkRepAssCand.Checked Then
                        tx &= " Below the map, there are particulars about each specific activity."
                    End If
                    doc.Add(WriteParagraph(2, FrmFont.Sizes(2), False, False, tx))
                    'add the map
                    Dim ActivityMapImg As Image = MakeImageBorder(ConvertImage(Artist.DrawActivityMap(PageWidth * 0.8, PageHeight * 0.3)))
                    doc.Add(ActivityMapImg)
                    'add Activity key
                    Dim ImgKey As Image = ConvertImage(Artist.DrawActivityKey(PageWidth * 0.8, PageHeight * 0.05))
                    With ImgKey
                        .SetHorizontalAlignment(HorizontalAlignment.CENTER)
                        .SetWidth(PageWidth * 0.6)
                        .SetHeight(PageHeight * 0.0375)
                    End With
                    doc.Add(ImgKey)
                End If
                If My.Forms.Settings.ChkRepAssCand.Checked Then
                    'the activities
                    Report.MakeUniqueActivities(2)
                    For x = 0 To Report.UniqueActivitiesImg.Count - 1
                        ' The "Activity" type makes ActivityImage overlay the picture, and the
                        ' image is scaled to 60% of page width.
                        doc.Add(MakeActivityTable(x, PageWidth, 0.6, "Activity"))
                        doc.Add(New Paragraph)
                        doc.Add(New Paragraph)
                        ' Progress advances once per activity, so long sections move the bar
                        ' steadily.
                        prg.Value += 1
                    Next
                End If
            End If

            ' Section 3 requires both report checkboxes and a completed Section 3.
            If My.Forms.Settings.ChkRepAssAss.Checked And My.Forms.Settings.ChkS3.Checked And FinishedSection3() Then
                'Section 3
                'spaces
                doc.Add(New Paragraph)
                doc.Add(New Paragraph)

                doc.Add(WriteParagraph(0, FrmFont.Sizes(0), True, False, "Section 3"))
                'story
                tx = $"In Section 3, {GuideName} completed the following activities to assess {CandidateName}'s learning plans, writing tasks and speaking skills."
                doc.Add(WriteParagraph(2, FrmFont.Sizes(2), False, False, tx))
                ' Rebuilding the lists for section 3 replaces the section 2 entries, so the two
                ' loops never share data.
                Report.MakeUniqueActivities(3)
                For x = 0 To Report.UniqueActivitiesImg.Count - 1
                    ' The "Response" type shows the raw image without an overlay, at 75% of page
                    ' width.
                    doc.Add(MakeActivityTable(x, PageWidth, 0.75, "Response"))
                    doc.Add(New Paragraph)
                    doc.Add(New Paragraph)
                    prg.Value += 1
                Next

            End If

            If My.Forms.Settings.ChkBrkSkillRec.Checked Then
                doc.Add(WriteParagraph(0, FrmFont.Sizes(0), True, False, "Recommended activities"))
                ' Empty recommendation strings are skipped, so gaps in the array produce no blank
                ' paragraphs.
                Dim Recommends As String() = CompileRecommendations()
                For x = 0 To Recommends.Length - 1
                    If Recommends(x) <> "" Then doc.Add(WriteParagraph(2, FrmFont.Sizes(2), False, False, Recommends(x)))
                Next
                prg.Value += 1
            End If

            'body
            tx = "Compiled using" & vbNewLine & "CALRENO Literacy and Numeracy Assessment Software" & vbNewLine & "© 2022 Nortetra Training Ltd" & vbNewLine & "Developed by Sample Software Studio"
            ' The credits are centred body text at the end of the document.
            doc.Add(WriteParagraph(2, FrmFont.Sizes(2), False, True, tx))

            ' Logos are drawn at 60% by 12% of the page and centred under the credits.
            Dim Img2 As Image = ConvertImage(Artist.DrawLogos(PageWidth * 0.6, PageHeight * 0.12))
            Img2.SetHorizontalAlignment(HorizontalAlignment.CENTER)
            doc.Add(Img2)

        Finally
            ' Closing the layout document also closes the underlying PDF document and writer,
            ' which completes the file.
            doc.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Writes a single-page learning plan: title, candidate table, the plan in a bordered box, then
    ''' the credits and logos. The progress maximum is fixed at 3.
    ''' </summary>
    Public Shared Sub WriteLearningPlan(FilePath As String, prg As ProgressBar)
        'initialise progress bar
        prg.Maximum = 3
        'create a new document
        Doctype = "Learning Plan"
        prg.Value += 1
        Dim Wt As New PdfWriter(FilePath)
        Dim Pd As New PdfDocument(Wt)
        Dim doc As New Document(Pd)
        Try
            Pd.AddEventHandler(PdfDocumentEvent.END_PAGE, PageEnded)

            Dim margin As Single = 70
            doc.SetLeftMargin(margin)
            doc.SetRightMargin(margin)

            'page dimensions
            Dim PageSize As PageSize = Pd.GetDefaultPageSize
            Dim PageWidth As Single = PageSize.GetWidth
            Dim PageHeight As Single = PageSize.GetHeight

            'Title
            doc.Add(WriteParagraph(0, 24, True, True, Doctype))

            'candidate table
            Dim objtable As Table = MakeTable(PageWidth, margin, PageHeight * 0.1, 0, 2) 'only candidate 2 columns
            objtable.SetHorizontalAlignment(HorizontalAlignment.CENTER)
            doc.Add(objtable)

            'learning plan
            Dim LearningPlanContent As String = $"{CandidateName}'s Learning Plan:{vbNewLine}{Report.CleanLearningPlan}"
            If Report.CleanLearningPlan = "" Then LearningPlanContent = "Did not do a learning plan"
            ' MakeBoxParagraph wraps the heading and the plan text in one gray-bordered, padded
            ' Div.
            doc.Add(MakeBoxParagraph("Learning Plan details", LearningPlanContent))

            prg.Value += 1

            'notes
            Dim txt As String = "Compiled using" & vbNewLine & "CALRENO Literacy and Numeracy Assessment Software" & vbNewLine & "© 2022 Nortetra Training Ltd" & vbNewLine & "Developed by Sample Software Studio"
            doc.Add(WriteParagraph(2, FrmFont.Sizes(2), False, True, txt))
            Dim Img As Image = ConvertImage(Artist.DrawLogos(PageWidth * 0.6, PageHeight * 0.12))
            Img.SetHorizontalAlignment(HorizontalAlignment.CENTER)
            doc.Add(Img)
        Finally
            doc.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Renders the tagged WritingTask string as paragraphs and images. The progress maximum is set
    ''' only once the number of pieces is known.
    ''' </summary>
    Public Shared Sub WriteWritingTask(FilePath As String, prg As ProgressBar)
        Doctype = "Writing Tasks"
        Dim Wt As New PdfWriter(FilePath)
        Dim Pd As New PdfDocument(Wt)
        Dim doc As New Document(Pd)
        Try
            Pd.AddEventHandler(PdfDocumentEvent.END_PAGE, PageEnded)

            Dim margin As Single = 70
            doc.SetLeftMargin(margin)
            doc.SetRightMargin(margin)

            'page dimensions
            Dim PageSize As PageSize = Pd.GetDefaultPageSize
            Dim PageWidth As Single = PageSize.GetWidth
            Dim PageHeight As Single = PageSize.GetHeight

            'Title
            doc.Add(WriteParagraph(0, 24, True, True, Doctype))

            'candidate table
            Dim objtable As Table = MakeTable(PageWidth, margin, PageHeight * 0.1, 0, 2) 'only candidate 2 columns
            objtable.SetHorizontalAlignment(HorizontalAlignment.CENTER)
            doc.Add(objtable)

            'process writing task html
            Dim text As String = WritingTask
            ' Literal backslash-n markers become real line breaks. " \n " is collapsed first so
            ' that no spaces are left around the break: "a \n b" becomes "a\nb", then "a" and "b"
            ' separated by a CRLF.
            text = text.Replace(" \n ", "\n").Replace("\n", vbNewLine)
            ' Each piece is expected to start with a tag: "b]" for bold body, "h]" for a sub-heading,
            ' "m]" for a comment, "r]" for a response, or "img:name]". Text before the first "[" and
            ' pieces with other tags are dropped.
            Dim items As String() = text.Split("[")
            prg.Maximum = items.Length + 1
            ' Images are looked up in these folders in order, and the first existing file wins.
            Dim picls As New List(Of String) From {
                $"{Root}\content\section2\images\topics\",
                $"{Root}\content\section2\storyboards\incidents\"
            }
            For Each bit In items
                ' Replace removes every "b]" in the piece, not only the leading tag; the "m]" and
                ' "r]" branch uses Substring(2), which removes only the first two characters.
                If bit.StartsWith("b]") Then
                    'body
                    doc.Add(WriteParagraph(2, FrmFont.Sizes(2), True, False, bit.Replace("b]", "")))
                ElseIf bit.StartsWith("h]") Then
                    'sub-heading
                    doc.Add(WriteParagraph(1, FrmFont.Sizes(1), False, False, bit.Replace("h]", "")))
                ElseIf bit.StartsWith("m]") OrElse bit.StartsWith("r]") Then
                    'comment, or the candidate's response
                    doc.Add(WriteParagraph(2, FrmFont.Sizes(2), False, False, bit.Substring(2)))
                ElseIf bit.StartsWith("img:") Then
                    'image
                    Dim PicName As String = bit.Replace("img:", "").Replace("]", "")
                    ' Only line breaks and spaces are removed, so the rest of the name must match
                    ' the file name exactly.
                    PicName = RemoveBadAsciiCharacters(PicName)
                    ' If no folder holds the file, nothing is added for that piece and no error is
                    ' raised.
                    For Each loc As String In picls
                        Dim fullpath As String = $"{loc}{PicName}.png"
                        If IO.File.Exists(fullpath) Then
                            Dim PicBitMap As Bitmap = Bitmap.FromStream(IO.File.OpenRead(fullpath))
                            Dim TopicImage As Image = ConvertImage(PicBitMap)
                            ' The height is derived from the bitmap's own ratio so the picture is
                            ' not stretched. A 400 by 300 image gives a ratio of 0.75, so on A4 it
                            ' is placed at about 357 by 268 points.
                            Dim ratio As Double = PicBitMap.Height / PicBitMap.Width
                            Dim w As Double = PageWidth * 0.6
                            Dim h As Double = w * ratio
                            TopicImage.SetWidth(w)
                            TopicImage.SetHeight(h)
                            doc.Add(TopicImage)
                            ' The loop stops after the first match, so a file of the same name in
                            ' a later folder is ignored.
                            Exit For
                        End If
                    Next
                End If
            Next

            'notes
            Dim tx As String = "Compiled using" & vbNewLine & "CALRENO Literacy and Numeracy Assessment Software" & vbNewLine & "© 2022 Nortetra Training Ltd" & vbNewLine & "Developed by Sample Software Studio"
            doc.Add(WriteParagraph(2, FrmFont.Sizes(2), False, True, tx))
            Dim Img As Image = ConvertImage(Artist.DrawLogos(PageWidth * 0.6, PageHeight * 0.12))
            Img.SetHorizontalAlignment(HorizontalAlignment.CENTER)
            doc.Add(Img)

        Finally
            doc.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Drops character codes 10, 13 and 32 and keeps everything else unchanged. An empty input
    ''' gives an empty result.
    ''' </summary>
    Public Shared Function RemoveBadAsciiCharacters(input As String) As String
        Dim output As String = ""
        For Each ch In input
            ' Asc returns the character code, so only exact LF, CR and space characters match;
            ' tabs and other whitespace are kept.
            Select Case Asc(ch)
                Case Is = 10, Is = 13 'line breaks
                Case Is = 32 'spaces
                Case Else
                    output &= ch
            End Select
        Next
        Return output
    End Function
    ''' <summary>
    ''' Counts the progress steps WriteReport can take: History.Count, plus one for each optional
    ''' block whose condition is met, plus one final step. For example, 5 history entries with only
    ''' the spiky profile and overview ticked give 5 + 1 + 1 + 1 = 8.
    ''' </summary>
    Public Shared Function FindProgressSteps() As Integer
        Dim Result As Integer = History.Count
        ' report
        If My.Forms.Settings.ChkRepSpike1.Checked Or My.Forms.Settings.ChkRepCand.Checked Then Result += 1
        If My.Forms.Settings.ChkRepBench.Checked And FrmBenchmarks.CourseName <> "" And My.Forms.Settings.ChkRepSpike1.Checked Then Result += 1
        If My.Forms.Settings.ChkRepOverview.Checked Then Result += 1
        If My.Forms.Settings.ChkBrkSkill.Checked Then Result += 1
        If HasSection1() Then Result += 1
        If My.Forms.Settings.ChkBrkSkillRec.Checked Then Result += 1
        Return Result + 1
    End Function

    ''' <summary>
    ''' Builds one unbreakable block for an activity, stacked in a single column: a numbered label,
    ''' an optional description, then the bordered picture. SetKeepTogether moves the whole block to
    ''' the next page rather than splitting it.
    ''' </summary>
    Public Shared Function MakeActivityTable(x As Integer, pageWidth As Single, ZoomFactor As Single, type As String) As Table
        Dim ActivityTable As New Table(1)
        ActivityTable.SetBorder(Border.NO_BORDER)
        ActivityTable.SetWidth(UnitValue.CreatePercentValue(100))
        ActivityTable.SetKeepTogether(True)

        Dim Label1 As New Cell()
        Dim Label2 As New Cell()
        Dim Activity As New Cell()

        'column1
        Label1.Add(WriteParagraph(1, FrmFont.Sizes(1), False, False, $"{type} {x + 1}"))
        Label1.SetBorder(Border.NO_BORDER)
        ActivityTable.AddCell(Label1)

        'column2
        Dim Description As String = Report.UniqueActivitiesLbl(x).Replace(vbCr, "").Replace(vbLf, "").Replace("  ", " ")
        ' An empty label or a lone "*" means there is no description, and the row is left out.
        If Description <> "" And Description <> "*" Then
            Label2.Add(WriteParagraph(2, FrmFont.Sizes(2), False, False, Description))
            Label2.SetBorder(Border.NO_BORDER)
            ActivityTable.AddCell(Label2)
        End If

        'column3
        Dim ActivityImg As Image = MakeImageBorder(ConvertImage(ActivityImage(type, x)))
        ActivityImg.SetWidth(pageWidth * ZoomFactor)
        Activity.Add(ActivityImg)
        Activity.SetBorder(Border.NO_BORDER)
        ActivityTable.AddCell(Activity)
        Return ActivityTable
    End Function
    ''' <summary>
    ''' Only the "Activity" type gets the overlay from Report.OverlayImage; any other type returns
    ''' the stored bitmap unchanged.
    ''' </summary>
    Public Shared Function ActivityImage(type As String, x As Integer) As Bitmap
        Select Case type
            Case Is = "Activity"
                Return Report.OverlayImage(Report.UniqueActivitiesImg(x))
            Case Else
                Return Report.UniqueActivitiesImg(x)
        End Select
    End Function
    ''' <summary>
    ''' Changes the image passed in and returns that same instance.
    ''' </summary>
    Public Shared Function MakeImageBorder(img As Image) As Image
        img.SetBorder(New SolidBorder(ColorConstants.GRAY, 2))
        Return img
    End Function
    ''' <summary>
    ''' The heading and content use the body font, with only the heading in bold. The gray border
    ''' and 15-point padding make the box.
    ''' </summary>
    Public Shared Function MakeBoxParagraph(heading As String, content As String) As Div
        Dim containerDiv As Div = New Div()
        Dim headingParagraph As Paragraph = ExportToPdf.WriteParagraph(2, FrmFont.Sizes(2), True, False, heading)
        Dim contentParagraph As Paragraph = ExportToPdf.WriteParagraph(2, FrmFont.Sizes(2), False, False, content)
        containerDiv.Add(headingParagraph)
        containerDiv.Add(contentParagraph)
        containerDiv.SetBorder(New SolidBorder(ColorConstants.GRAY, 2))
        containerDiv.SetPadding(15)
        Return containerDiv
    End Function
    ''' <summary>
    ''' Both flags require the Section 1 checkbox and either the speaking or the learning-plan
    ''' checkbox. They differ only in the evidence test, so Section 1 appears when either kind of
    ''' evidence exists.
    ''' </summary>
    Public Shared Function HasSection1() As Boolean
        Dim HasSpeaking As Boolean = My.Forms.Settings.ChkS1.Checked And (My.Forms.Settings.CheckSpkAct.Checked Or My.Forms.Settings.ChkLrgPlan.Checked) And HasSpeakingEvidence()
        Dim HasLearning As Boolean = My.Forms.Settings.ChkS1.Checked And (My.Forms.Settings.CheckSpkAct.Checked Or My.Forms.Settings.ChkLrgPlan.Checked) And HasLearningEvidence()
        Return HasSpeaking Or HasLearning
    End Function

    ''' <summary>
    ''' The order of these checks sets the order in which skills appear in the report.
    ''' </summary>
    Public Shared Function MakeSkillList() As String()
        Dim IDs As New List(Of String)
        If My.Forms.Settings.ChkLRG.Checked Then IDs.Add("Learning")
        If My.Forms.Settings.ChkRDG.Checked Then IDs.Add("Reading")
        If My.Forms.Settings.ChkWTG.Checked Then IDs.Add("Writing")
        If My.Forms.Settings.ChkOCM.Checked Then IDs.Add("Oral Communication")
        If My.Forms.Settings.ChkNUM.Checked Then IDs.Add("Numeracy")
        If My.Forms.Settings.ChkDLG.Checked Then IDs.Add("Digital Literacy")
        Return IDs.ToArray
    End Function
    ''' <summary>
    ''' Builds the candidate, assessor and date table as three label/value pairs. With 2 columns,
    ''' each pair shares a row; with 1 column, the labels and values stack.
    ''' </summary>
    Public Shared Function MakeTable(w As Single, margin As Single, h As Single, y As Single, cols As Byte) As Table
        Dim tbl As Table = New Table(cols)
        ' A positive y pins the table at (margin, y) in page coordinates; y = 0 leaves it in the
        ' normal flow.
        If y > 0 Then tbl.SetFixedPosition(margin, y, tbl.GetWidth)
        With tbl
            .SetBorder(Border.NO_BORDER)
            .AddCell(MakeCell("Candidate name:", False, cols))
            .AddCell(MakeCell(CandidateName, True, cols))
            .AddCell(MakeCell("Assessor name:", False, cols))
            .AddCell(MakeCell(GuideName, True, cols))
            .AddCell(MakeCell("Assessment date:", False, cols))
            .AddCell(MakeCell(DateStr, True, cols))
            .SetHorizontalAlignment(HorizontalAlignment.LEFT)
            .SetWidth(w)
            .SetHeight(h)
        End With
        Return tbl
    End Function
    ''' <summary>
    ''' Labels sit at the bottom of their cells and bold values at the top, so in the one-column
    ''' stack each value sits close to its label.
    ''' </summary>
    Public Shared Function MakeCell(txt As String, IsBold As Boolean, cols As Byte) As Cell
        Dim objCell As New Cell
        With objCell
            .Add(New Paragraph(txt))
            .SetBorder(Border.NO_BORDER)
        End With
        If IsBold Then
            With objCell
                .SetBold
                .SetVerticalAlignment(VerticalAlignment.TOP)
            End With
        Else
            With objCell
                .SetVerticalAlignment(VerticalAlignment.BOTTOM)
                ' In the two-column layout, label cells get a fixed width of 100 points.
                If cols = 2 Then .SetWidth(100)
            End With
        End If
        ' This runs after the branches above, so two-column tables always end up middle-aligned,
        ' overriding the top or bottom setting.
        If cols = 2 Then objCell.SetVerticalAlignment(VerticalAlignment.MIDDLE)
        Return objCell
    End Function
    ''' <summary>
    ''' Copies the bitmap onto a white canvas of the same size, encodes it as PNG and wraps the
    ''' bytes in an iText Image. The caller keeps the input bitmap.
    ''' </summary>
    Public Shared Function ConvertImage(ImageAsBitmap As Bitmap) As Image
        Dim Output As Image
        'flatten transparency in image
        Dim NewBitMap As New Bitmap(ImageAsBitmap.Width, ImageAsBitmap.Height, PixelFormat.Format32bppArgb)
        Using g As Graphics = Graphics.FromImage(NewBitMap)
            ' Clearing to white first makes semi-transparent pixels blend with white rather than
            ' showing as black or transparent in the PDF.
            g.Clear(Color.White)
            g.DrawImage(ImageAsBitmap, New Drawing.Rectangle(0, 0, NewBitMap.Width, NewBitMap.Height))
        End Using
        'convert to image
        Using ImageStream As New MemoryStream()
            NewBitMap.Save(ImageStream, Imaging.ImageFormat.Png)
            ' ToArray copies the bytes out before the stream is disposed at the end of the Using
            ' block.
            Output = New Image(ImageDataFactory.Create(ImageStream.ToArray))
        End Using
        NewBitMap.Dispose()
        Return Output
    End Function
    ''' <summary>
    ''' Returns the bitmap encoded as JPEG bytes, which drops any transparency.
    ''' </summary>
    Public Shared Function ConvertImageToByteArray(input As Bitmap) As Byte()
        Dim ms As New MemoryStream
        input.Save(ms, Drawing.Imaging.ImageFormat.Jpeg)
        Return ms.ToArray()
    End Function
    ''' <summary>
    ''' All text in this file is built here. FontInd selects the font face through MakeFont, while
    ''' FontSize is passed separately, so callers pair the two indexes themselves.
    ''' </summary>
    Public Shared Function WriteParagraph(FontInd As Byte, FontSize As Integer, IsBold As Boolean, Centre As Boolean, txt As String) As Paragraph
        'specs for paragraphs
        Dim para As New Paragraph(txt)
        ' Each call creates a new PdfFont from the embedded font bytes.
        para.SetFont(MakeFont(FontInd))
        If Centre Then
            para.SetTextAlignment(TextAlignment.CENTER)
        Else
            para.SetTextAlignment(TextAlignment.LEFT)
        End If
        If IsBold Then para.SetBold()
        para.SetFontSize(FontSize)
        Return para
    End Function
    ''' <summary>
    ''' Looks up the face name configured at FrmFont.Fonts(i), maps it to embedded font bytes with
    ''' MatchFont, then builds a PDF font from them.
    ''' </summary>
    Public Shared Function MakeFont(i As Byte) As PdfFont
        Return PdfFontFactory.CreateFont(FontProgramFactory.CreateFont(MatchFont(FrmFont.Fonts(i))))
    End Function
    ''' <summary>
    ''' Unknown face names fall back to the Arial resource, so a name that is not supported still
    ''' produces a usable font.
    ''' </summary>
    Public Shared Function MatchFont(i As String) As Byte()
        Select Case i
            Case Is = "Arial"
                Return My.Resources.arial
            Case Is = "Calibri"
                Return My.Resources.calibri
            Case Is = "Times New Roman"
                Return My.Resources.times
            Case Is = "Verdana"
                Return My.Resources.verdana
            Case Is = "Comic Sans"
                Return My.Resources.comic
            Case Else
                Return My.Resources.arial
        End Select
    End Function

    ''' <summary>
    ''' A single shared handler instance is registered by every writer, so all three document types
    ''' get the same header and footer.
    ''' </summary>
    Public Shared PageEnded As IEventHandler = New EventHandlerClass()
    Public Class EventHandlerClass
        Implements IEventHandler

        ''' <summary>
        ''' For each finished page, four strings are written 20 points in from the page edges: the
        ''' date at bottom-left, the page number at bottom-right, the candidate name with Doctype at
        ''' top-left, and fixed brand text at top-right.
        ''' </summary>
        Public Sub HandleEvent(evnt As [Event]) Implements IEventHandler.HandleEvent
            If TypeOf evnt Is PdfDocumentEvent Then
                Dim docEvent As PdfDocumentEvent = DirectCast(evnt, PdfDocumentEvent)
                Dim Pg As PdfPage = docEvent.GetPage()
                ' Page numbers are one-based and come from the page's position in the document.
                Dim PageID As Int32 = docEvent.GetDocument().GetPageNumber(Pg)
                Dim txt As New Paragraph($"Page " & PageID.ToString)
                Dim r As Rectangle = Pg.GetPageSize()
                txt.SetFixedPosition(r.GetRight(), r.GetBottom(), 50)

                'Add date
                Dim canvasPart1 As PdfCanvas = New PdfCanvas(Pg.NewContentStreamBefore(), Pg.GetResources(), docEvent.GetDocument())
                canvasPart1.BeginText()
                canvasPart1.SetFontAndSize(MakeFont(0), 10)
                ' On A4, the date starts at (20, 20) and the page number at (515, 20); the
                ' right-hand items start 80 points in from the right edge.
                canvasPart1.SetTextMatrix(r.GetLeft() + 20, r.GetBottom() + 20)
                canvasPart1.ShowText(DateStr)
                canvasPart1.EndText()
                canvasPart1.Release()
                'Add page no
                Dim canvasPart2 As PdfCanvas = New PdfCanvas(Pg.NewContentStreamBefore(), Pg.GetResources(), docEvent.GetDocument())
                canvasPart2.BeginText()
                canvasPart2.SetFontAndSize(MakeFont(0), 10)
                canvasPart2.SetTextMatrix(r.GetRight() - 80, r.GetBottom() + 20)
                canvasPart2.ShowText("Page " & PageID.ToString)
                canvasPart2.EndText()
                canvasPart2.Release()
                'Add candidate name
                Dim canvasPart3 As PdfCanvas = New PdfCanvas(Pg.NewContentStreamBefore(), Pg.GetResources(), docEvent.GetDocument())
                canvasPart3.BeginText()
                canvasPart3.SetFontAndSize(MakeFont(0), 10)
                canvasPart3.SetTextMatrix(r.GetLeft() + 20, r.GetTop() - 20)
                ' Doctype is read here, so the header uses whichever value the current writer set.
                canvasPart3.ShowText($"{CandidateName}'s {Doctype}")
                canvasPart3.EndText()
                canvasPart3.Release()
                'Add brand
                Dim canvasPart4 As PdfCanvas = New PdfCanvas(Pg.NewContentStreamBefore(), Pg.GetResources(), docEvent.GetDocument())
                canvasPart4.BeginText()
                canvasPart4.SetFontAndSize(MakeFont(0), 10)
                canvasPart4.SetTextMatrix(r.GetRight() - 80, r.GetTop() - 20)
                canvasPart4.ShowText($"CALRENO")
                canvasPart4.EndText()
                canvasPart4.Release()

            End If
        End Sub
    End Class

End Class
