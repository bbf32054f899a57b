' Export from the report window (DlgExport): the report, the writing tasks and the learning plan to
' PDF and DOCX, and the speaking recording to WAV, for an assessment walked through sections 1 to 3.
Public Class ExportTests
    Implements IDisposable

    ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "CALRENO.Export." & Guid.NewGuid().ToString("N"))

    Public Sub New()
        ' Installed content: the tick and cross that mark activity pictures, and a topic picture.
        For Each p In {"section3/img/tick.png", "section3/img/cross.png", "section2/images/topics/forklift.png"}
            Dim f = IO.Path.Combine(CStr(LLN4U.Root), "content", p)
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(f))
            Using b As New Bitmap(40, 30), g = Graphics.FromImage(b)
                g.Clear(Color.SteelBlue)
                b.Save(f, Imaging.ImageFormat.Png)
            End Using
        Next
        IO.Directory.CreateDirectory(Folder)
        ' The first activity of section 2 hands over writing with a topic picture and a line break after it.
        Assessment.Begin()
        Assessment.Section1()
        Assessment.Send("061", "1011301|answer|Practise LRG|data|[h]Forklift topic[img:forklift] \n [h]Forklift safety")
        Assessment.Click(Assessment.Home.BtnNext)
        Assessment.Section2()
        Assessment.Section3()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        IO.Directory.Delete(Folder, True)
    End Sub

    ''' <summary>Opens the report window from the report page, presses Export, picks the content, the
    ''' file type and the file (in the save dialog), exports and closes. Returns the file written.</summary>
    Private Function Export(content As String, type As String, name As String) As String
        Dim target = IO.Path.Combine(Folder, name)
        Dim seen = Answer(Sub() Assessment.Home.MainScreen.PostWebMessage("R1"),
            Function(f)
                If TypeOf f Is Report Then
                    CType(f, Report).BtnExport.PerformClick()
                    f.Close()
                ElseIf TypeOf f Is DlgExport Then
                    With CType(f, DlgExport)
                        .CbxContent.SelectedItem = content
                        .CbxFileType.SelectedItem = type
                        .BtnLoc.PerformClick()
                        .BtnExport.PerformClick()
                        .Close()
                    End With
                Else
                    Dim box = f.Controls.OfType(Of ComboBox).FirstOrDefault(Function(x) x.DropDownStyle = ComboBoxStyle.DropDown)
                    If box IsNot Nothing Then box.Text = target
                    Return False
                End If
                Return True
            End Function)
        Assert.DoesNotContain(NameOf(FrmDebugPrint), seen)
        Return target
    End Function

    Private Shared Function PdfText(file As String) As String
        Using p = Process.Start(New ProcessStartInfo("pdftotext", $"-layout ""{file}"" -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Return p.StandardOutput.ReadToEnd()
        End Using
    End Function

    ''' <summary>The list of pictures in a PDF, one line each with its width and height.</summary>
    Private Shared Function PdfImages(file As String) As String
        Using p = Process.Start(New ProcessStartInfo("pdfimages", $"-list ""{file}""") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Return p.StandardOutput.ReadToEnd()
        End Using
    End Function

    Private Shared Function DocxText(file As String) As String
        Using d = DocumentFormat.OpenXml.Packaging.WordprocessingDocument.Open(file, False)
            Return d.MainDocumentPart.HeaderParts.Single().Header.InnerText & "|" & d.MainDocumentPart.Document.Body.InnerText
        End Using
    End Function

    <Fact>
    Public Sub PdfExportsWriteTheReportWritingTasksAndLearningPlan()
        Dim pdf = "Portable Document Format (PDF)"
        Dim report = PdfText(Export("Assessment Report", pdf, "report.pdf"))
        For Each s In {"Kim's Assessment", "Skills Assessment", "Section 1", "Learn to weld", "Note on WTG", "Section 2", "Activity 1", "Section 3", "Response 1", "Page 2"}
            Assert.Contains(s, report)
        Next
        Dim writing = PdfText(Export("Writing Tasks", pdf, "writing.pdf"))
        For Each s In {"Kim's Writing Tasks", "Candidate name: Kim", "Writing task 2", "Step one", "Forklift topic", "Page 1"}
            Assert.Contains(s, writing)
        Next
        Assert.Matches("image +40 +30 ", PdfImages(IO.Path.Combine(Folder, "writing.pdf")))
        Dim plan = PdfText(Export("Learning Plan", pdf, "plan.pdf"))
        For Each s In {"Kim's Learning Plan", "Learning Plan details", "Learn to weld", "Page 1"}
            Assert.Contains(s, plan)
        Next
    End Sub

    <Fact>
    Public Sub DocxExportsWriteTheReportWritingTasksAndLearningPlan()
        Dim docx = "Word Document (DOCX)"
        Dim report = DocxText(Export("Assessment Report", docx, "report.docx"))
        For Each s In {"Kim's AssessmentCALRENO|", "Skills Assessment", "Section 1", "Learn to weld", "Note on WTG", "Section 2", "Activity 1", "Section 3", "Response 1"}
            Assert.Contains(s, report)
        Next
        Dim writing = DocxText(Export("Writing Tasks", docx, "writing.docx"))
        For Each s In {"Kim's Writing TasksCALRENO|", "Writing task 2", "Step one", "Forklift topic"}
            Assert.Contains(s, writing)
        Next
        Using d = DocumentFormat.OpenXml.Packaging.WordprocessingDocument.Open(IO.Path.Combine(Folder, "writing.docx"), False)
            Assert.Equal(2, d.MainDocumentPart.ImageParts.Count()) ' the topic picture and the logos
        End Using
        Dim plan = DocxText(Export("Learning Plan", docx, "plan.docx"))
        For Each s In {"Kim's Learning PlanCALRENO|", "Learning Plan details", "Learn to weld"}
            Assert.Contains(s, plan)
        Next
    End Sub

    <Fact>
    Public Sub RecordingExportsAsWav()
        Dim wav = IO.File.ReadAllBytes(Export("Speaking Exercises", "Wave file (WAV)", "Kim.wav"))
        Assert.Equal("RIFF", Text.Encoding.ASCII.GetString(wav, 0, 4))
        Assert.True(wav.Length > 44)
        Assert.Equal(Recording.StoredRecording, wav)
        ' A Word name typed in the save dialog still saves the recording, as WAV, its one file type.
        Export("Speaking Exercises", "Wave file (WAV)", "Kim2.docx")
        Assert.Equal(wav, IO.File.ReadAllBytes(IO.Path.Combine(Folder, "Kim2.wav")))
    End Sub

    <Fact>
    Public Sub PdfExporterPickedInItsDialogIsThePrinterUsed()
        ' The report's print shows FrmPrinter when no PDF printer it knows is installed, as here.
        Dim printer = ""
        Answer(Sub() Assessment.Home.MainScreen.PostWebMessage("R1"),
            Function(f)
                If TypeOf f Is Report Then
                    Global.CALRENO.My.MyProject.Forms.FrmPrinter.ShowDialog()
                    printer = CType(f, Report).DocReport.PrinterSettings.PrinterName
                    f.Close()
                ElseIf TypeOf f Is FrmPrinter Then
                    CType(f, FrmPrinter).BtnAlready.PerformClick()
                ElseIf TypeOf f Is FrmSelectPdf Then
                    CType(f, FrmSelectPdf).CbxPrinter.SelectedItem = "PDF"
                    CType(f, FrmSelectPdf).BtnPrint.PerformClick()
                Else
                    Return False
                End If
                Return True
            End Function)
        Assert.Equal("PDF", printer)
    End Sub
End Class
