' Builds Word documents through Office interop: a full skills assessment report, a learning plan
' and a writing-task sheet, each saved to a path the caller gives. Each Write method runs the same
' sequence. It starts a new Word instance with alerts off, adds headers, footers, a title and a
' candidate table, and appends body content through the shared helpers. It then adds the closing
' credit and logos, sets the built-in properties and saves, and a Finally block always hands the
' document and application to CleanupWord. The body helpers add paragraphs with
' document.Content.Paragraphs.Add and return the Document they were given, so call order is
' document order. Content comes from the Settings check boxes, the Report and Artist modules, and
' FrmFont's font and size arrays (index 0 for headings, 1 for subheadings, 2 for body text);
' images reach Word either through a temporary file beside the output or through the Windows
' clipboard.
Imports System.IO
Imports Microsoft.Office.Interop.Word
Imports System.Runtime.InteropServices
Public Class ExportToDocx

    ''' <summary>
    ''' Writes the full assessment report, with each block gated by its Settings check box, and
    ''' advances prg once per finished block or per activity.
    ''' </summary>
    Public Shared Sub WriteReport(ByVal FilePath As String,
                                  ByVal prg As ProgressBar)

        ' Maximum must be set before any increment, because a WinForms ProgressBar throws if Value
        ' goes past Maximum; every prg.Value += 1 below draws on the count built by
        ' FindProgressSteps.
        prg.Maximum = FindProgressSteps()

        Dim wordApp As Application = Nothing
        Dim document As Document = Nothing

        Try
            wordApp = New Application()
            ' With alerts off, Word raises no dialogs that would block this unattended automation.
            wordApp.DisplayAlerts = WdAlertLevel.wdAlertsNone
            document = wordApp.Documents.Add() 'Create new Microsoft Word document
            Dim PageWidth As Single = document.PageSetup.PageWidth
            Dim PageHeight As Single = document.PageSetup.PageHeight
            ' Headers and footers are set per section rather than as body paragraphs, so they are
            ' added once before any body text and repeat on every page.
            document = AddHeadersAndFooters(document, "Assessment")
            document = AddText(FrmFont.Fonts(0), 24, True, True, "Skills Assessment", document)
            ' If both the profile and the candidate boxes are ticked, the profile image is placed
            ' inside the candidate table; otherwise whichever one is ticked is added on its own.
            If Settings.ChkRepSpike1.Checked And Settings.ChkRepCand.Checked Then
                Dim newPar As Paragraph = document.Content.Paragraphs.Add()

                ' Six rows by two columns: column 1 alternates label and value rows, and
                ' MakeTableVert merges column 2 into one cell that holds the spiky profile.
                MakeTableVert(document.Tables.Add(newPar.Range, 6, 2), PageWidth)

                prg.Value += 1
            ElseIf Settings.ChkRepSpike1.Checked Then
                ' Draw and add Spiky profile
                document = AddImage(Artist.DrawSpikyProfile(PageWidth, 200), document, True, FilePath)
                prg.Value += 1
            ElseIf Settings.ChkRepCand.Checked Then
                Dim newPar As Paragraph = document.Content.Paragraphs.Add()

                ' Three rows by two columns with labels on the left and values on the right;
                ' MakeTableHor fills the cells.
                MakeTableHor(document.Tables.Add(newPar.Range, 3, 2))
                prg.Value += 1
            End If

            ' Draw and add benchmark key
            If Settings.ChkRepBench.Checked And (FrmBenchmarks.CourseName <> "") And Settings.ChkRepSpike1.Checked Then
                ' The key is only drawn alongside the spiky profile and when a course name is set,
                ' which matches the condition FindProgressSteps counts. For example, a
                ' 612-point-wide page gives a key 367.2 points wide.
                document = AddImage(Artist.DrawBenchmarkKey(PageWidth * 0.6, PageHeight * 0.1), document, True, FilePath)
                prg.Value += 1
            End If

            ' Report overview
            If Settings.ChkRepOverview.Checked Then
                document = AddText(FrmFont.Fonts(0), FrmFont.Sizes(0), True, False, "Overview", document)
                ' Body text from Report.WriteOverview goes under the heading in body font; AddText
                ' halves any doubled line breaks in it.
                document = AddText(FrmFont.Fonts(2), FrmFont.Sizes(2), False, False, Report.WriteOverview(), document)
                prg.Value += 1
            End If

            ' Report on skills
            If Settings.ChkBrkSkill.Checked Then
                ' The headings array is indexed directly by indicator number, so every number from
                ' Report.FindIndicators must be a valid index into it.
                Dim headings() As String = Report.MakeIndicatorHeadings()
                ' Skills come out in a fixed order, and only those whose boxes are ticked are
                ' included; if none are ticked the loop body never runs.
                Dim skills() As String = MakeSkillList()
                For ctr As Integer = 0 To skills.Length - 1
                    ' Heading (Skill)
                    document = AddText(FrmFont.Fonts(0), FrmFont.Sizes(0), True, False, skills(ctr), document)
                    If Settings.ChkBrkSkillOverview.Checked Then
                        ' Describe Skill
                        document = AddText(FrmFont.Fonts(2), FrmFont.Sizes(2), False, False, Report.DescribeSkill(skills(ctr)), document)
                    End If
                    If Settings.ChkBrkSkillSpiky.Checked Then ' Draw Spike
                        document = AddImage(Artist.DrawSubSpiky(skills(ctr), PageWidth * 0.4, PageHeight * 0.15), document, True, FilePath)
                    End If
                    If Settings.ChkBrkInd.Checked Then
                        Dim Indicators() As Short = Report.FindIndicators(skills(ctr))
                        For ctr2 As Integer = 0 To Indicators.Length - 1
                            ' Converting the Short to Byte throws OverflowException for numbers
                            ' outside 0 to 255.
                            Dim Indicator As Byte = Indicators(ctr2)
                            Dim heading As String = headings(Indicator)
                            document = AddText(FrmFont.Fonts(1), FrmFont.Sizes(1), False, False, heading, document)
                            If Settings.ChkBrkIndOverview.Checked Then
                                ' Describe Indicator
                                Dim indTxt As String = Report.GetIndicatorSubheading(Indicator)
                                document = AddText(FrmFont.Fonts(2), FrmFont.Sizes(2), False, False, indTxt, document)
                            End If
                        Next
                    End If
                Next
                ' The whole skills block counts as one progress step, however many skills and
                ' indicators it writes.
                prg.Value += 1
            End If

            ' Section 1 stuff
            If HasSection1() Then
                document = AddText(FrmFont.Fonts(0), FrmFont.Sizes(0), True, False, "Section 1", document)
                Dim sec1Txt As String
                ' The doubled vbCrLf becomes one line break when AddText collapses each CRLF CRLF
                ' pair.
                sec1Txt = $"In Section 1, {CandidateName} was presented with three tasks. The initial task required the {CandidateName} to engage in a conversation with the guide, while the second task involved creating a learning plan. The third task involved a series of two writing exercises." & vbCrLf & vbCrLf
                sec1Txt &= "In Section 3, the assessor evaluated all three activities."
                If Settings.ChkMap.Checked Then sec1Txt &= " The results of this evaluation are shown in the following chart."
                document = AddText(FrmFont.Fonts(2), FrmFont.Sizes(2), False, False, sec1Txt, document)

                ' Add section 1 activity map
                If Settings.ChkMap.Checked Then document = AddImage(Artist.DrawSection1Map(800, 600), document, True, FilePath)

                ' Speaking section
                If Settings.CheckSpkAct.Checked Then
                    ' Speaking with the guide
                    document = AddText(FrmFont.Fonts(1), FrmFont.Sizes(1), False, False, "Speaking with the guide", document)
                    ' An empty description means no speaking evidence, so a fixed sentence
                    ' replaces it; otherwise the guide's notes from AssessorNotes(3) are appended.
                    sec1Txt = Report.DescribeSpeaking()
                    If sec1Txt = "" Then
                        sec1Txt = "Did not do a speaking task."
                    Else
                        sec1Txt &= $"{vbCrLf}{vbCrLf}{GuideName}'s notes:{vbCrLf}{AssessorNotes(3)}"
                    End If
                    document = AddText(FrmFont.Fonts(2), FrmFont.Sizes(2), False, False, sec1Txt, document)
                End If

                ' Learning plan
                If Settings.ChkLrgPlan.Checked Then
                    document = AddText(FrmFont.Fonts(1), FrmFont.Sizes(1), False, False, "Learning plan", document)
                    ' The text is built before the empty check and is replaced wholesale when the
                    ' cleaned plan is empty; notes come from AssessorNotes(1).
                    sec1Txt = $"{CandidateName}'s Learning Plan:" & vbCrLf & Report.CleanLearningPlan()
                    If Report.CleanLearningPlan() = "" Then
                        sec1Txt = "Did not do a learning plan"
                    Else
                        sec1Txt &= $"{vbCrLf}{vbCrLf}{GuideName}'s notes:{vbCrLf}{AssessorNotes(1)}"
                    End If
                    document = AddText(FrmFont.Fonts(2), FrmFont.Sizes(2), False, False, sec1Txt, document)
                End If

                ' Writing tasks
                If Settings.ChkWtgTask.Checked Then
                    document = AddText(FrmFont.Fonts(1), FrmFont.Sizes(1), False, False, "Writing activities", document)
                    ' Same pattern as the learning plan, using the cleaned writing task and
                    ' AssessorNotes(2).
                    sec1Txt = $"{CandidateName}'s Writing activity:" & vbCrLf & Report.CleanWritingTask()
                    If Report.CleanWritingTask() = "" Then
                        sec1Txt = "Did not do a writing task."
                    Else
                        sec1Txt &= $"{vbCrLf}{vbCrLf}{GuideName}'s notes:{vbCrLf}{AssessorNotes(2)}"
                    End If
                    document = AddText(FrmFont.Fonts(2), FrmFont.Sizes(2), False, False, sec1Txt, document)
                End If
            End If

            ' Section 2 work
            If Settings.ChkS2.Checked And FinishedSection2 Then
                ' Section 2 is written only when its box is ticked and FinishedSection2 is true.
                document = AddText(FrmFont.Fonts(0), FrmFont.Sizes(0), True, False, "Section 2", document)
                Dim sec2Str As String = $"{CandidateName} carried out a sequence of tasks in section 2, and the subsequent map illustrates {CandidateName}'s overall advancement."
                If Settings.ChkRepAssCand.Checked Then sec2Str &= " Below the map, there are particulars about each specific activity."
                document = AddText(FrmFont.Fonts(2), FrmFont.Sizes(2), False, False, sec2Str, document)
                ' Draw activity map and key
                If Settings.ChkMap.Checked Then
                    document = AddImage(Artist.DrawActivityMap(PageWidth, PageHeight * 0.3), document, True, FilePath)
                    document = AddImage(Artist.DrawActivityKey(PageWidth * 0.8, PageHeight * 0.05), document, True, FilePath)
                End If

                ' For each Activity create a table with its image and notes
                If Settings.ChkRepAssCand.Checked Then
                    ' This call fills Report.UniqueActivitiesImg and Report.UniqueActivitiesLbl
                    ' for section 2; the loop reads both by the same index, so it must come first.
                    Report.MakeUniqueActivities(2)
                    For ctr As Integer = 0 To Report.UniqueActivitiesImg.Count - 1
                        Dim ActivityHeading As String = $"Activity {ctr + 1}"
                        ' Line breaks are removed and one pass of double-space collapsing follows.
                        ' For example, "a" & vbCrLf & "  b" becomes "a  b" and then "a b", while
                        ' three spaces in a row would still leave two.
                        Dim notes As String = Report.UniqueActivitiesLbl(ctr).Replace(vbCr, "").Replace(vbLf, "").Replace("  ", " ")
                        ' Only section 2 images go through Report.OverlayImage; section 3 images
                        ' are used as drawn.
                        document = MakeActivityTable(Report.OverlayImage(CType(Report.UniqueActivitiesImg(ctr), Bitmap)), document, ActivityHeading, notes)
                        prg.Value += 1
                    Next
                End If
            End If

            ' Section 3 work
            If Settings.ChkRepAssAss.Checked And Settings.ChkS3.Checked And FinishedSection3() Then
                document = AddText(FrmFont.Fonts(0), FrmFont.Sizes(0), True, False, "Section 3", document)
                Dim sec3Str As String = $"In Section 3, {GuideName} completed the following activities to assess {CandidateName}'s learning plans, writing tasks and speaking skills."
                document = AddText(FrmFont.Fonts(2), FrmFont.Sizes(2), False, False, sec3Str, document)

                ' This refills the same shared activity lists for section 3, replacing the section
                ' 2 contents.
                Report.MakeUniqueActivities(3)
                For ctr As Integer = 0 To Report.UniqueActivitiesImg.Count - 1
                    ' Passing an empty notes string makes MakeActivityTable skip its notes
                    ' paragraph, so each response gets only a numbered heading and its image.
                    document = MakeActivityTable(Report.UniqueActivitiesImg(ctr), document, $"Response {ctr + 1}", "")
                    prg.Value += 1
                Next
            End If

            ' Recommendations (Particular)
            If Settings.ChkBrkSkillRec.Checked Then
                document = AddText(FrmFont.Fonts(0), FrmFont.Sizes(0), True, False, "Recommended activities", document)
                Dim recs() As String = CompileRecommendations()
                For ctr = 0 To recs.Length - 1
                    ' Empty recommendation entries are skipped, so they leave no blank paragraphs.
                    If recs(ctr) <> "" Then document = AddText(FrmFont.Fonts(2), FrmFont.Sizes(2), False, False, recs(ctr), document)
                Next
                prg.Value += 1
            End If

            'Closing
            Dim txt As String = $"Compiled using
CALRENO Literacy and Numeracy Assessment Software
© 2022 Nortetra Training Ltd
Developed by Example Software House"
            ' The credit is centred body text; AddText keeps its embedded single line breaks.
            document = AddText(FrmFont.Fonts(2), FrmFont.Sizes(2), False, True, txt, document)
            document = AddImage(Artist.DrawLogos(PageWidth * 0.6, PageHeight * 0.12), document, True, FilePath)
            document = EditDocumentProperties(document, "Skills Assessment")

            ' Saving happens before CleanupWord closes the document without saving, so the file is
            ' exactly what is written here. An exception before this line skips the save, still
            ' runs the cleanup, and then reaches the caller because there is no Catch.
            document.SaveAs2(FileName:=FilePath)
        Finally
            'That was the end of the document Clean up
            CleanupWord(document, wordApp)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the Word built-in properties by name through late binding: Title and Comments combine
    ''' the candidate, guide, date and doctype, and the same Document is returned for chaining.
    ''' </summary>
    Public Shared Function EditDocumentProperties(ByVal doc As Document, ByVal doctype As String) As Document
        doc.BuiltInDocumentProperties("Title").Value = $"{CandidateName}'s {doctype}"
        doc.BuiltInDocumentProperties("Author").Value = GuideName
        doc.BuiltInDocumentProperties("Company").Value = "Nortetra Training"
        doc.BuiltInDocumentProperties("Comments").Value = $"{doctype} conducted for {CandidateName} using CALRENO Language, Literacy and Numeracy assessment software. The assessment was conducted on {DateStr} by {GuideName}."
        ' An empty Industry falls back to a fixed subject string.
        If Industry = "" Then
            doc.BuiltInDocumentProperties("Subject").Value = "CALRENO Skills Assessment"
        Else
            doc.BuiltInDocumentProperties("Subject").Value = Industry
        End If
        Return doc
    End Function

    ''' <summary>
    ''' Writes a short document: a header, a title, the candidate table, the learning plan in a
    ''' bordered box, and then the closing credit and logos.
    ''' </summary>
    Public Shared Sub WriteLearningPlan(ByVal FilePath As String,
                                        ByVal prg As ProgressBar)

        'Create new Microsoft Word document
        prg.Maximum = 3
        Dim DocType As String = "Learning Plan"
        ' The bar has three steps, and this method advances it twice: once here and once before
        ' the properties are set.
        prg.Value += 1
        Dim wordApp As Application = Nothing
        Dim document As Document = Nothing

        Try
            wordApp = New Application()
            wordApp.DisplayAlerts = WdAlertLevel.wdAlertsNone
            document = wordApp.Documents.Add()
            Dim PageWidth As Single = document.PageSetup.PageWidth
            Dim PageHeight As Single = document.PageSetup.PageHeight
            document = AddHeadersAndFooters(document, DocType)
            document = AddText(FrmFont.Fonts(0), 24, True, True, DocType, document)
            Dim newPar As Paragraph = document.Content.Paragraphs.Add()
            MakeTableHor(document.Tables.Add(newPar.Range, 3, 2))
            Dim txt As String = $"{CandidateName}'s Learning Plan:" & vbCrLf & Report.CleanLearningPlan()
            ' Blank lines in the plan text are removed inside MakeBoxParagraph, so the box holds
            ' one paragraph line per text line.
            document = MakeBoxParagraph("Learning Plan details", txt, document)

            txt = $"Compiled using
CALRENO Literacy and Numeracy Assessment Software
© 2022 Nortetra Training Ltd
Developed by Example Software House"
            document = AddText(FrmFont.Fonts(2), FrmFont.Sizes(2), False, True, txt, document)
            document = AddImage(Artist.DrawLogos(PageWidth * 0.6, PageHeight * 0.12), document, True, FilePath)

            prg.Value += 1
            document = EditDocumentProperties(document, "Learning Plan")

            document.SaveAs2(FileName:=FilePath)

        Finally
            'That was the end of the document Clean up
            CleanupWord(document, wordApp)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the candidate's writing task from its bracket markup, adding text paragraphs and
    ''' any referenced picture files, then adds the closing credit and logos.
    ''' </summary>
    Public Shared Sub WriteWritingTask(ByVal FilePath As String,
                                       ByVal prg As ProgressBar)
        'Create new Microsoft Word document
        Dim DocType As String = "Writing Tasks"
        Dim wordApp As Application = Nothing
        Dim document As Document = Nothing

        Try
            wordApp = New Application()
            wordApp.DisplayAlerts = WdAlertLevel.wdAlertsNone
            document = wordApp.Documents.Add()
            Dim PageWidth As Single = document.PageSetup.PageWidth
            Dim PageHeight As Single = document.PageSetup.PageHeight
            document = AddHeadersAndFooters(document, DocType)
            document = AddText(FrmFont.Fonts(0), 24, True, True, DocType, document)
            Dim newPar As Paragraph = document.Content.Paragraphs.Add()
            MakeTableHor(document.Tables.Add(newPar.Range, 3, 2))

            ' Writing tasks can include images and headings
            ' Prior to adding the image remove any space and line feed characters from its name

            Dim arrWtg() As String = WritingTask.Replace(" \n ", "\n").Replace("\n", vbCrLf).Split("[")
            ' The maximum is one more than the number of markup segments found.
            prg.Maximum = arrWtg.Length + 1
            ' The text is split on "[" and each segment's tag picks its treatment. For example,
            ' "[h]Task 1[m]Write here[img:my pic]" gives "", "h]Task 1", "m]Write here" and
            ' "img:my pic]". A segment with no known tag, such as the empty leading one, adds
            ' nothing.
            For Each segmt As String In arrWtg
                If segmt.StartsWith("b]") Then
                    ' AddText returns the document it was given, so discarding its result loses
                    ' nothing. Replace removes every "b]" in the segment, not just the leading
                    ' tag.
                    AddText(FrmFont.Fonts(2), FrmFont.Sizes(2), True, False, segmt.Replace("b]", ""), document)
                ElseIf segmt.StartsWith("h]") Then
                    AddText(FrmFont.Fonts(1), FrmFont.Sizes(1), False, False, segmt.Replace("h]", ""), document)
                ElseIf segmt.StartsWith("m]") OrElse segmt.StartsWith("r]") Then
                    ' Two characters are cut, which removes exactly the "m]" or "r]" tag.
                    AddText(FrmFont.Fonts(2), FrmFont.Sizes(2), False, False, segmt.Substring(2), document)
                ElseIf segmt.StartsWith("img:") Then
                    ' "img:my pic]" becomes "my pic", and RemoveBadAsciiCharacters then makes it
                    ' "mypic".
                    Dim imgName As String = segmt.Replace("img:", "").Replace("]", "")
                    imgName = RemoveBadAsciiCharacters(imgName)
                    Dim topicsdir As String = $"{Root}\content\section2\images\topics\"
                    Dim incidentsdir As String = $"{Root}\content\section2\storyboards\incidents\"
                    ' The topics folder is checked before the incidents folder; the first file
                    ' that exists is inserted, and if neither exists the image is silently left
                    ' out.
                    Dim imgPaths() As String = {topicsdir & $"{imgName}.png", incidentsdir & $"{imgName}.png"}
                    For Each imgPath As String In imgPaths
                        If File.Exists(imgPath) Then
                            ' The picture is inserted straight from disk into a new paragraph,
                            ' without the centring AddImage applies.
                            document.Content.Paragraphs.Add().Range.InlineShapes.AddPicture(imgPath)
                            Exit For
                        End If
                    Next
                End If
            Next

            Dim txt As String = $"Compiled using
CALRENO Literacy and Numeracy Assessment Software
© 2022 Nortetra Training Ltd
Developed by Example Software House"
            document = AddText(FrmFont.Fonts(2), FrmFont.Sizes(2), False, True, txt, document)
            document = AddImage(Artist.DrawLogos(PageWidth * 0.6, PageHeight * 0.12), document, True, FilePath)

            document = EditDocumentProperties(document, "Writing Task")


            document.SaveAs2(FileName:=FilePath)

        Finally
            'That was the end of the document Clean up
            CleanupWord(document, wordApp)
        End Try
    End Sub

    'This will kill the word object still hanging around after it is closed.
    Friend Shared Sub CleanupWord(ByVal document As Object, ByVal wordApp As Object)
        'First try to close the document, if this had problems
        'then Word is probably already closed, and a new exeption will be throw,
        'so in that case by not doing anything on exception will fix that hopefully.
        ' User cannot do any work after closing w/o checking if they want do save on each open
        Try
            ' Each of the three stages has its own Try, so a failure to close the document does
            ' not stop Word from quitting, and the COM release always runs.
            If document IsNot Nothing Then
                document.Close(WdSaveOptions.wdDoNotSaveChanges)
            End If
        Catch ex As Exception
            'This will fail if the document have been saved/closed already.
            'We will do nothing in this case though
        Finally
            'Then try to quit word.. This will fail if already closed,
            'So again, do nothing on exceptions.
            Try
                If wordApp IsNot Nothing Then
                    wordApp.Quit(WdSaveOptions.wdDoNotSaveChanges)
                End If
            Catch ex As Exception
                'This will fail if word have been closed already.
                'We will do nothing on exceptions.
            Finally
                'If for some reason we got here and still did not clean up Word
                'We will try to release our current word application
                'that will end the word instance(on exit) though if there is other open instances of word it will not release them
                'But we plan that there will never be more than one open anyway
                If document IsNot Nothing AndAlso Marshal.IsComObject(document) Then
                    ' FinalReleaseComObject drops every runtime reference to the COM object at
                    ' once; any later use of these objects from .NET throws
                    ' InvalidComObjectException.
                    Marshal.FinalReleaseComObject(document)
                End If
                If wordApp IsNot Nothing AndAlso Marshal.IsComObject(wordApp) Then
                    Marshal.FinalReleaseComObject(wordApp)
                End If
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Releases one COM reference to obj and then forces a full garbage collection.
    ''' </summary>
    Private Sub ReleaseObject(ByVal obj As Object)
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub

    ''' <summary>
    ''' Drops only LF (10), CR (13) and space (32). Every other character, including tabs, is kept.
    ''' </summary>
    Public Shared Function RemoveBadAsciiCharacters(ByVal input As String) As String
        ' Builds the result one character at a time. For example, "my pic" & vbCrLf becomes
        ' "mypic".
        Dim reply As String = ""
        For Each c In input
            Select Case Asc(c)
                Case 10, 13
                    Continue For
                Case 32
                    Continue For
                Case Else
                    reply &= c
            End Select
        Next
        Return reply
    End Function

    ''' <summary>
    ''' Appends a bold heading paragraph with a double outside border, then the content as plain
    ''' body text, then a trailing paragraph with borders switched off, and returns the same
    ''' Document.
    ''' </summary>
    Public Shared Function MakeBoxParagraph(ByVal heading As String,
                                            ByVal content As String,
                                            ByVal doc As Document) As Document
        Dim par1 As Paragraph = doc.Content.Paragraphs.Add
        content = content.Replace(vbCrLf, vbLf)
        ' Repeats until no doubled LF remains, so any run of blank lines collapses. For example,
        ' "a" & vbCrLf & vbCrLf & vbCrLf & "b" becomes "a" & vbLf & "b".
        While content.Contains($"{vbLf}{vbLf}")
            content = content.Replace($"{vbLf}{vbLf}", vbLf)
        End While
        Dim rng As Range = par1.Range
        Dim fnt As Font = rng.Font
        fnt.Name = FrmFont.Fonts(2)
        fnt.Size = FrmFont.Sizes(2)
        ' Word interop uses -1 for true and 0 for false in Bold.
        fnt.Bold = -1
        rng.Text = heading
        rng.ParagraphFormat.Alignment = WdParagraphAlignment.wdAlignParagraphLeft
        Dim bdr As Borders = rng.ParagraphFormat.Borders
        bdr.Enable = 0
        ' The border settings are made on the heading paragraph's format, so the double black line
        ' surrounds the heading.
        bdr.OutsideLineStyle = WdLineStyle.wdLineStyleDouble
        bdr.OutsideColor = WdColor.wdColorBlack
        bdr.OutsideLineWidth = WdLineWidth.wdLineWidth050pt
        rng.InsertParagraphAfter()

        Dim par2 As Paragraph = doc.Content.Paragraphs.Add
        content = content.Replace(vbCrLf, vbLf)
        While content.Contains($"{vbLf}{vbLf}")
            content = content.Replace($"{vbLf}{vbLf}", vbLf)
        End While
        rng = par2.Range
        fnt = rng.Font
        fnt.Name = FrmFont.Fonts(2)
        fnt.Size = FrmFont.Sizes(2)
        fnt.Bold = 0
        rng.Text = content
        rng.InsertParagraphAfter()

        ' An extra paragraph with its border style set to none, together with the loop below that
        ' clears borders on every following range, keeps the heading's border from carrying on
        ' into later text.
        Dim par3 As Paragraph = doc.Content.Paragraphs.Add()

        bdr = par3.Range.ParagraphFormat.Borders
        bdr.Enable = 0
        bdr.OutsideLineStyle = WdLineStyle.wdLineStyleNone

        Dim nextRange As Range = par3.Range.Next()
        While nextRange IsNot Nothing
            bdr = nextRange.Borders
            bdr.Enable = 0
            bdr.OutsideLineStyle = WdLineStyle.wdLineStyleNone
            nextRange = nextRange.Next()
        End While
        Return doc
    End Function

    ''' <summary>
    ''' Sums the progress steps WriteReport can take: it starts from History.Count, adds one for
    ''' each enabled optional block using the same conditions WriteReport uses, and adds one more.
    ''' </summary>
    Public Shared Function FindProgressSteps() As Integer
        Dim cnt As Integer = History.Count

        If Settings.ChkRepSpike1.Checked Or Settings.ChkRepCand.Checked Then cnt += 1
        If Settings.ChkRepBench.Checked And (FrmBenchmarks.CourseName <> "") And Settings.ChkRepSpike1.Checked Then cnt += 1
        If Settings.ChkRepOverview.Checked Then cnt += 1
        If Settings.ChkBrkSkill.Checked Then cnt += 1
        If HasSection1() Then cnt += 1
        If Settings.ChkBrkSkillRec.Checked Then cnt += 1
        ' For example, 4 history entries with only the overview and recommendations ticked give 4
        ' + 2 + 1 = 7.
        Return cnt + 1
    End Function

    ''' <summary>
    ''' Inserts a bitmap by saving it to a temporary file beside docloc, adding it as an inline
    ''' picture in a new paragraph, and deleting the file again.
    ''' </summary>
    Public Shared Function AddImage(ByVal img As Bitmap,
                                    ByVal document As Document,
                                    ByVal centre As Boolean,
                                    ByVal docloc As String) As Document
        ' The temporary name is fixed, so each call overwrites the previous file, and the output
        ' document's folder must be writable.
        Dim tmpfilepath As String = Path.Combine(Path.GetDirectoryName(docloc), "~tmpimgx.tmp")
        If File.Exists(tmpfilepath) Then File.Delete(tmpfilepath)
        img.Save(tmpfilepath)

        Dim newPar As Paragraph = document.Content.Paragraphs.Add()

        If centre Then
            newPar.Range.ParagraphFormat.Alignment = WdParagraphAlignment.wdAlignParagraphCenter
        Else
            newPar.Range.ParagraphFormat.Alignment = WdParagraphAlignment.wdAlignParagraphLeft
        End If

        newPar.Range.InlineShapes.AddPicture(tmpfilepath)
        If File.Exists(tmpfilepath) Then File.Delete(tmpfilepath)
        Return document
    End Function

    ''' <summary>
    ''' Returns the space in points between the top of the last paragraph and the bottom of the
    ''' page. For example, a page height of 792 with the paragraph at 600 gives 192.
    ''' </summary>
    Public Shared Function GetRemainingSpaceOnLastPage(document As Document) As Single
        Dim lastRange As Range = document.Content.Paragraphs.Last.Range
        Return document.PageSetup.PageHeight - lastRange.Information(WdInformation.wdVerticalPositionRelativeToPage)
    End Function

    ''' <summary>
    ''' Appends a bold txt1 heading, an optional txt2 notes paragraph and the image pasted from the
    ''' clipboard, after first starting a new page if the estimated space will not fit.
    ''' </summary>
    Public Shared Function MakeActivityTable(ByVal img As Bitmap,
                                             ByVal document As Document,
                                             ByVal txt1 As String,
                                             ByVal txt2 As String) As Document
        Dim rng = document.Content
        ' Check to see if we have enough vertical space to create a table.
        Dim RemainingSpace As Single = GetRemainingSpaceOnLastPage(document)

        ' The needed space is estimated as half the page width plus one subheading line and two
        ' body lines. With a width of 612 and sizes 14 and 11 that is 306 + 14 + 22 = 342, so a
        ' remaining 300 points forces a page break.
        If document.PageSetup.PageWidth / 2 + FrmFont.Sizes(1) + (FrmFont.Sizes(2) * 2) > RemainingSpace Then
            'Add page break
            Dim newRange As Range = document.Content.Paragraphs.Last.Range()
            newRange.Collapse(WdCollapseDirection.wdCollapseEnd)
            newRange.InsertBreak(WdBreakType.wdPageBreak)
        End If

        Dim newParagraph As Paragraph = document.Content.Paragraphs.Add
        Dim newRange2 As Range = newParagraph.Range
        newRange2.InsertParagraphBefore()
        Dim fnt As Font = newRange2.Font
        fnt.Name = FrmFont.Fonts(1)
        fnt.Size = FrmFont.Sizes(1)
        fnt.Bold = -1
        newRange2.Text = txt1
        newRange2.InsertParagraphAfter()
        ' An asterisk is treated the same as empty, so it adds no notes paragraph.
        If (txt2 <> "") And (txt2 <> "*") Then
            Dim newParagraph2 As Paragraph = document.Content.Paragraphs.Add
            Dim newRange3 As Range = newParagraph2.Range
            Dim fnt2 As Font = newRange3.Font
            fnt2.Name = FrmFont.Fonts(2)
            fnt2.Size = FrmFont.Sizes(2)
            fnt2.Bold = 0
            newRange3.Text = txt2
            newRange3.InsertParagraphAfter()
        End If

        ' Add image via the clipboard and then paste it
        Dim stream As New IO.MemoryStream
        img.Save(stream, Imaging.ImageFormat.Bmp)
        ' This replaces the user's clipboard contents, and Clipboard calls require an STA thread.
        Clipboard.SetImage(img)

        Dim newParagraph3 As Paragraph = document.Content.Paragraphs.Add
        Dim newRange4 As Range = newParagraph3.Range
        ' Collapsing to the start makes the paste insert the image inside the new paragraph
        ' instead of replacing its mark.
        newRange4.Collapse(WdCollapseDirection.wdCollapseStart)
        newRange4.Paste()

        Return document
    End Function

    ''' <summary>
    ''' Puts the bitmap on the clipboard so that a later Range.Paste can insert it; MakeTableVert
    ''' relies on this.
    ''' </summary>
    Public Shared Sub AddImageCell(ByVal img As Bitmap)
        Dim stream As New IO.MemoryStream
        img.Save(stream, Imaging.ImageFormat.Bmp)

        ' Copy the bitmap image to the clipboard
        Clipboard.SetImage(img)
    End Sub

    ''' <summary>
    ''' Appends one paragraph with the given font, size, bold and alignment, then adds a paragraph
    ''' break so the next call starts on a new line.
    ''' </summary>
    Public Shared Function AddText(ByVal FontName As String,
                                   ByVal FontSize As Integer,
                                   ByVal IsBold As Boolean,
                                   ByVal Centre As Boolean,
                                   ByVal txt As String,
                                   ByVal doc As Document) As Document
        Dim newParagraph As Paragraph = doc.Content.Paragraphs.Add()
        ' This is a single non-overlapping pass, so two CRLFs in a row become one, but three in a
        ' row still leave two.
        txt = txt.Replace(vbCrLf & vbCrLf, vbCrLf)
        With newParagraph.Range
            .Font.Name = FontName
            .Font.Size = FontSize
            .Font.Bold = IsBold
            .Text = txt
            If Centre Then
                .ParagraphFormat.Alignment = WdParagraphAlignment.wdAlignParagraphCenter
            Else
                .ParagraphFormat.Alignment = WdParagraphAlignment.wdAlignParagraphLeft
            End If
            .InsertParagraphAfter()
        End With
        Return doc
    End Function

    ''' <summary>
    ''' Formats a three-row, two-column table as a borderless label/value block with the candidate
    ''' name, assessor name and date, right-aligning the labels against left-aligned bold values.
    ''' </summary>
    Public Shared Function MakeTableHor(ByVal tbl As Table) As Table
        Dim ValueAlign As WdParagraphAlignment = WdParagraphAlignment.wdAlignParagraphLeft
        Dim LabelAlign As WdParagraphAlignment = WdParagraphAlignment.wdAlignParagraphRight
        With tbl
            .Borders.Enable = 0
            .Range.Font.Name = FrmFont.Fonts(2)
            .Range.Font.Size = FrmFont.Sizes(2)
            .AutoFitBehavior(WdAutoFitBehavior.wdAutoFitWindow)
            .Range.ParagraphFormat.SpaceBefore = 0
            .Range.ParagraphFormat.SpaceAfter = 0
            .Range.ParagraphFormat.LineSpacingRule = WdLineSpacing.wdLineSpaceSingle
            ' Inserting a paragraph before the table's first paragraph puts an empty line above
            ' the table.
            .Range.Paragraphs.First.Range.InsertParagraphBefore()

            .Rows.Height = 25

            'Column 1: label, Column 2: value
            .Cell(1, 1).Range.Text = "Candidate name:"
            .Cell(1, 1).Range.Font.Bold = 0
            .Cell(1, 1).Range.ParagraphFormat.Alignment = LabelAlign

            .Cell(1, 2).Range.Text = CandidateName
            .Cell(1, 2).Range.Font.Bold = 1
            .Cell(1, 2).Range.ParagraphFormat.Alignment = ValueAlign

            .Cell(2, 1).Range.Text = "Assessor name:"
            .Cell(2, 1).Range.Font.Bold = 0
            .Cell(2, 1).Range.ParagraphFormat.Alignment = LabelAlign

            .Cell(2, 2).Range.Text = GuideName
            .Cell(2, 2).Range.Font.Bold = 1
            .Cell(2, 2).Range.ParagraphFormat.Alignment = ValueAlign

            .Cell(3, 1).Range.Text = "Assessment date:"
            .Cell(3, 1).Range.Font.Bold = 0
            .Cell(3, 1).Range.ParagraphFormat.Alignment = LabelAlign

            .Cell(3, 2).Range.Text = DateStr
            .Cell(3, 2).Range.Font.Bold = 1
            .Cell(3, 2).Range.ParagraphFormat.Alignment = ValueAlign
        End With

        Return tbl
    End Function

    ''' <summary>
    ''' Fills a six-row, two-column table: column 2 is merged into one cell holding the pasted spiky
    ''' profile, and column 1 stacks each label above its bold value.
    ''' </summary>
    Public Shared Function MakeTableVert(ByVal tbl As Table,
                                         ByVal pageWidth As Single) As Table
        Dim ValueAlign As WdCellVerticalAlignment = WdCellVerticalAlignment.wdCellAlignVerticalTop
        Dim LabelAlign As WdCellVerticalAlignment = WdCellVerticalAlignment.wdCellAlignVerticalBottom
        Dim lastCellValue As String = Nothing
        Dim firstRange As Range = Nothing

        ' Each run of consecutive rows whose column 2 text matches is merged into one cell. On a
        ' newly added table the column 2 cells match, so the run covers every row.
        For row As Integer = 1 To tbl.Rows.Count
            Dim currentCellValue As String = tbl.Cell(row, 2).Range.Text.Trim()

            If currentCellValue = lastCellValue Then
                If firstRange Is Nothing Then
                    firstRange = tbl.Cell(row - 1, 2).Range
                End If
            Else
                If firstRange IsNot Nothing Then
                    firstRange.End = tbl.Cell(row - 1, 2).Range.End
                    firstRange.Cells.Merge()
                    firstRange = Nothing
                End If

                lastCellValue = currentCellValue
            End If
        Next

        ' Draw and add Spiky profile
        Dim img As Bitmap = Artist.DrawSpikyProfile(pageWidth * 0.7, 200)
        ' A run still open when the loop ends is closed here and extended to the last row.
        If firstRange IsNot Nothing Then
            firstRange.End = tbl.Cell(tbl.Rows.Count, 2).Range.End
            firstRange.Cells.Merge()
        End If

        ' The image must be on the clipboard before the paste into Cell(1, 2), which after merging
        ' is the whole column 2 cell.
        AddImageCell(img)

        With tbl.Cell(1, 2)
            .Width = img.Width
            .Height = img.Height
            .Range.Paste()
            Dim currentInlineShape As InlineShape = .Range.InlineShapes(1)
            With currentInlineShape
                ' This widens the pasted image by 30 percent, so an image 100 points wide becomes
                ' 130 points.
                .Width = .Width * 1.3
            End With
        End With

        With tbl
            .Borders.Enable = 0
            .AutoFitBehavior(WdAutoFitBehavior.wdAutoFitWindow)
            With .Range
                .Font.Name = FrmFont.Fonts(2)
                .Font.Size = FrmFont.Sizes(2)
                .ParagraphFormat.SpaceBefore = 0
                .ParagraphFormat.SpaceAfter = 0
                .ParagraphFormat.LineSpacingRule = WdLineSpacing.wdLineSpaceSingle
                ' An empty paragraph is added above the table, as in MakeTableHor.
                .Paragraphs.First.Range.InsertParagraphBefore()
                .ParagraphFormat.Alignment = WdParagraphAlignment.wdAlignParagraphLeft
            End With

            .Rows.Height = 25

            ' Labels align to the bottom and values to the top of their cells, so each label sits
            ' right above its value.
            With .Cell(1, 1)
                .Range.Text = "Candidate name:"
                .Range.Font.Bold = 0
                .VerticalAlignment = LabelAlign
            End With

            With .Cell(2, 1)
                .Range.Text = CandidateName
                .Range.Font.Bold = 1
                .VerticalAlignment = ValueAlign
            End With

            With .Cell(3, 1)
                .Range.Text = "Assessor name:"
                .Range.Font.Bold = 0
                .VerticalAlignment = LabelAlign
            End With

            With .Cell(4, 1)
                .Range.Text = GuideName
                .Range.Font.Bold = 1
                .VerticalAlignment = ValueAlign
            End With

            With .Cell(5, 1)
                .Range.Text = "Assessment date:"
                .Range.Font.Bold = 0
                .VerticalAlignment = LabelAlign
            End With

            With .Cell(6, 1)
                .Range.Text = DateStr
                .Range.Font.Bold = 1
                .VerticalAlignment = ValueAlign
            End With
        End With

        Return tbl
    End Function

    ''' <summary>
    ''' For each section, fills the primary header with a full-width borderless one-row table and
    ''' the primary footer with the date and a "Page N" line, all in 10-point Calibri.
    ''' </summary>
    Public Shared Function AddHeadersAndFooters(ByVal doc As Document,
                                                ByVal docType As String) As Document

        Dim hdrFtrFontSize As Integer = 10
        'Page Header
        For Each section As Section In doc.Sections

            With section.Headers(WdHeaderFooterIndex.wdHeaderFooterPrimary)
                .Range.Font.Name = "Calibri"
                .Range.Font.Size = hdrFtrFontSize
                .Range.ParagraphFormat.Alignment = WdParagraphAlignment.wdAlignParagraphCenter
                ' The left cell holds "<candidate>'s <docType>" and the right cell a fixed product
                ' label; the table is set to 100 percent of the available width.
                With .Range.Tables.Add(.Range, 1, 2)
                    .PreferredWidthType = WdPreferredWidthType.wdPreferredWidthPercent
                    .PreferredWidth = 100

                    With .Cell(1, 1).Range
                        .Text = $"{CandidateName}'s {docType}"
                        .Font.Name = "Calibri"
                        .Font.Size = hdrFtrFontSize
                        .ParagraphFormat.Alignment = WdParagraphAlignment.wdAlignParagraphLeft
                    End With

                    With .Cell(1, 2).Range
                        .Text = "CALRENO"
                        .Font.Name = "Calibri"
                        .Font.Size = hdrFtrFontSize
                        .ParagraphFormat.Alignment = WdParagraphAlignment.wdAlignParagraphRight
                    End With
                End With
            End With
            'Close the header
            'Add footer text and page number
            Dim footerRange As Range
            With section.Footers(WdHeaderFooterIndex.wdHeaderFooterPrimary)
                'Add Date
                .Range.Font.Name = "Calibri"
                .Range.Font.Size = hdrFtrFontSize
                .Range.ParagraphFormat.Alignment = WdParagraphAlignment.wdAlignParagraphCenter
                ' The date goes in its own left-aligned paragraph above the page-number line.
                With .Range.Paragraphs.Add().Range
                    .Text = DateStr
                    .Font.Name = "Calibri"
                    .Font.Size = hdrFtrFontSize
                    .ParagraphFormat.Alignment = WdParagraphAlignment.wdAlignParagraphLeft
                End With
                'Add Page Number
                footerRange = .Range.Paragraphs.Add().Range
                ' The range is collapsed to its end before text is set, so the page-number text
                ' goes into the new last paragraph of the footer.
                footerRange.Collapse(WdCollapseDirection.wdCollapseEnd)
                footerRange.Font.Name = "Calibri"
                footerRange.Font.Size = hdrFtrFontSize
                footerRange.ParagraphFormat.Alignment = WdParagraphAlignment.wdAlignParagraphRight
                footerRange.Text = "Page "
                footerRange.Collapse(WdCollapseDirection.wdCollapseEnd)
                footerRange.InsertAfter(" ")
                ' A PAGE field is added after "Page ", and ShowCodes set to False makes it show
                ' the page number instead of its field code.
                footerRange.Fields.Add(footerRange, WdFieldType.wdFieldPage).ShowCodes = False
            End With

        Next section
        Return doc
    End Function

    ''' <summary>
    ''' Returns the bitmap encoded as BMP file bytes.
    ''' </summary>
    Public Shared Function ConvertImageToByteArray(ByVal input As Bitmap) As Byte()
        Dim stream As New MemoryStream()
        input.Save(stream, Drawing.Imaging.ImageFormat.Bmp)
        Return stream.ToArray()
    End Function

    ''' <summary>
    ''' Turns the ticked skill boxes into display names in a fixed order: Learning, Reading,
    ''' Writing, Oral Communication, Numeracy, Digital Literacy.
    ''' </summary>
    Public Shared Function MakeSkillList() As String()
        Dim array As New List(Of String)

        If Settings.ChkLRG.Checked Then array.Add("Learning")
        If Settings.ChkRDG.Checked Then array.Add("Reading")
        If Settings.ChkWTG.Checked Then array.Add("Writing")
        If Settings.ChkOCM.Checked Then array.Add("Oral Communication")
        If Settings.ChkNUM.Checked Then array.Add("Numeracy")
        If Settings.ChkDLG.Checked Then array.Add("Digital Literacy")

        Return array.ToArray
    End Function

    ''' <summary>
    ''' Section 1 needs its own box, the speaking or learning-plan box, and evidence from either
    ''' speaking or learning. The writing-task box alone does not qualify, and the non-short-circuit
    ''' And and Or evaluate both evidence checks every time.
    ''' </summary>
    Public Shared Function HasSection1() As Boolean
        Return (Settings.ChkS1.Checked And
               (Settings.CheckSpkAct.Checked Or (Settings.ChkLrgPlan.Checked)) And
                (HasSpeakingEvidence() Or HasLearningEvidence))
    End Function
End Class
