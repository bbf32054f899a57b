' Part of the stand-in for Microsoft Word, which this machine lacks: writes the document held in
' memory as a .docx through DocumentFormat.OpenXml.
Namespace Microsoft.Office.Interop.Word
    Friend Module Docx
        Private Pictures As UInteger

        Sub Save(doc As Document, path As String)
            Pictures = 0
            Using pkg = WordprocessingDocument.Create(path, WordprocessingDocumentType.Document)
                Dim main = pkg.AddMainDocumentPart(), s = doc.Sections(0), pg = doc.PageSetup
                Dim hp = main.AddNewPart(Of HeaderPart)(), fp = main.AddNewPart(Of FooterPart)()
                hp.Header = New W.Header(Blocks(s.Header.St, hp, pg.Room))
                fp.Footer = New W.Footer(Blocks(s.Footer.St, fp, pg.Room))
                Dim body As New W.Body(Blocks(doc.Body, main, pg.Room))
                body.Append(New W.SectionProperties(
                    New W.HeaderReference With {.Type = W.HeaderFooterValues.Default, .Id = main.GetIdOfPart(hp)},
                    New W.FooterReference With {.Type = W.HeaderFooterValues.Default, .Id = main.GetIdOfPart(fp)},
                    New W.PageSize With {.Width = CUInt(pg.PageWidth * 20), .Height = CUInt(pg.PageHeight * 20)},
                    New W.PageMargin With {.Top = pg.Margin * 20, .Bottom = pg.Margin * 20, .Left = CUInt(pg.Margin * 20), .Right = CUInt(pg.Margin * 20), .Header = 720UI, .Footer = 720UI, .Gutter = 0UI}))
                main.Document = New W.Document(body)
                ' Only Title, Author, Subject, Comments and Company reach the saved file here; any
                ' other built-in property set through BuiltInDocumentProperties is dropped,
                ' whereas Word saves them all.
                For Each kv In doc.Props
                    Dim v = CStr(kv.Value.Value)
                    Select Case kv.Key
                        Case "Title" : pkg.PackageProperties.Title = v
                        Case "Author" : pkg.PackageProperties.Creator = v
                        Case "Subject" : pkg.PackageProperties.Subject = v
                        Case "Comments" : pkg.PackageProperties.Description = v
                        Case "Company" : pkg.AddExtendedFilePropertiesPart().Properties = New ExtendedProperties.Properties(New ExtendedProperties.Company(v))
                    End Select
                Next
            End Using
        End Sub

        ' Room: the width pictures are narrowed to, as a cell shows only what fits in it.
        Function Blocks(s As Story, part As OpenXmlPart, room As Single) As List(Of OpenXmlElement)
            Return s.Blocks.Select(Of OpenXmlElement)(Function(b) If(TypeOf b Is Table, Grid(b, part), Para(b, part, room))).ToList()
        End Function

        Function Edge(Of T As {W.BorderType, New})(kind As W.BorderValues, eighths As UInteger, color As Integer) As T
            Return New T With {.Val = kind, .Size = eighths, .Space = 1UI, .Color = String.Format("{0:X2}{1:X2}{2:X2}", color And 255, color >> 8 And 255, color >> 16 And 255)}
        End Function

        Function Look(p As Paragraph) As OpenXmlElement()
            Dim r As New List(Of OpenXmlElement) From {New W.RunFonts With {.Ascii = p.FontName, .HighAnsi = p.FontName, .ComplexScript = p.FontName}}
            If p.Bold Then r.Add(New W.Bold)
            r.Add(New W.FontSize With {.Val = CStr(CInt(p.Size * 2))})
            Return r.ToArray()
        End Function

        Function Para(p As Paragraph, part As OpenXmlPart, room As Single) As W.Paragraph
            Dim pp As New W.ParagraphProperties
            If p.Box <> WdLineStyle.wdLineStyleNone Then
                Dim k = If(p.Box = WdLineStyle.wdLineStyleDouble, W.BorderValues.Double, W.BorderValues.Single)
                pp.Append(New W.ParagraphBorders(Edge(Of W.TopBorder)(k, p.BoxWidth, p.BoxColor), Edge(Of W.LeftBorder)(k, p.BoxWidth, p.BoxColor),
                                                 Edge(Of W.BottomBorder)(k, p.BoxWidth, p.BoxColor), Edge(Of W.RightBorder)(k, p.BoxWidth, p.BoxColor)))
            End If
            pp.Append(New W.SpacingBetweenLines With {.Before = CStr(CInt(p.SpaceBefore * 20)), .After = CStr(CInt(p.SpaceAfter * 20)), .Line = If(p.SingleLine, "240", "259"), .LineRule = W.LineSpacingRuleValues.Auto},
                      New W.Justification With {.Val = If(p.Align = WdParagraphAlignment.wdAlignParagraphCenter, W.JustificationValues.Center, If(p.Align = WdParagraphAlignment.wdAlignParagraphRight, W.JustificationValues.Right, W.JustificationValues.Left))},
                      New W.ParagraphMarkRunProperties(Look(p)))
            Dim x As New W.Paragraph(pp)
            For Each item In p.Items
                If TypeOf item Is String Then
                    Dim r As New W.Run(New W.RunProperties(Look(p)))
                    Dim lines = CStr(item).Replace(vbCrLf, vbLf).Split(ChrW(13), ChrW(10))
                    For i = 0 To lines.Length - 1
                        If i > 0 Then r.Append(New W.Break)
                        r.Append(New W.Text(lines(i)) With {.Space = SpaceProcessingModeValues.Preserve})
                    Next
                    x.Append(r)
                ElseIf TypeOf item Is InlineShape Then
                    x.Append(New W.Run(Picture(item, part, room)))
                ElseIf TypeOf item Is Field Then
                    x.Append(New W.SimpleField(New W.Run(New W.RunProperties(Look(p)), New W.Text("1"))) With {.Instruction = " PAGE "})
                Else
                    x.Append(New W.Run(New W.Break With {.Type = W.BreakValues.Page}))
                End If
            Next
            Return x
        End Function

        Function Picture(s As InlineShape, part As OpenXmlPart, room As Single) As W.Drawing
            ' Every picture is stored as PNG here, whatever format its file had, whereas Word
            ' keeps a picture's own format.
            Dim ip = part.AddNewPart(Of ImagePart)("image/png", Nothing)
            ip.FeedData(New IO.MemoryStream(s.Png))
            Pictures += 1UI
            ' The size is fitted again at save time to the room passed in, whereas Word saves a
            ' picture at the size set on it. For example, a picture 400 points wide in a cell with
            ' 200 points of room gives f = 0.5, so it is written 200 points wide and half as tall.
            Dim f = Math.Min(1, room / s.W), cx = CLng(s.W * f * 12700), cy = CLng(s.H * f * 12700)
            Return New W.Drawing(New WP.Inline(New WP.Extent With {.Cx = cx, .Cy = cy}, New WP.DocProperties With {.Id = Pictures, .Name = "Picture " & Pictures},
                New D.Graphic(New D.GraphicData(New PIC.Picture(
                    New PIC.NonVisualPictureProperties(New PIC.NonVisualDrawingProperties With {.Id = 0UI, .Name = "Picture " & Pictures}, New PIC.NonVisualPictureDrawingProperties),
                    New PIC.BlipFill(New D.Blip With {.Embed = part.GetIdOfPart(ip)}, New D.Stretch(New D.FillRectangle)),
                    New PIC.ShapeProperties(New D.Transform2D(New D.Offset With {.X = 0, .Y = 0}, New D.Extents With {.Cx = cx, .Cy = cy}), New D.PresetGeometry With {.Preset = D.ShapeTypeValues.Rectangle}))
                ) With {.Uri = "http://schemas.openxmlformats.org/drawingml/2006/picture"})))
        End Function

        ' Column widths are scaled to the preferred share of the space between the margins.
        Function Grid(t As Table, part As OpenXmlPart) As W.Table
            Dim k = If(t.PreferredWidthType = WdPreferredWidthType.wdPreferredWidthPercent, t.Page.Room * t.PreferredWidth / 100 / t.ColW.Sum(), 1) * 20
            Dim props As New W.TableProperties(New W.TableWidth With {.Width = CStr(CInt(t.ColW.Sum() * k)), .Type = W.TableWidthUnitValues.Dxa})
            If t.Lines Then props.Append(New W.TableBorders(Edge(Of W.TopBorder)(W.BorderValues.Single, 4, 0), Edge(Of W.LeftBorder)(W.BorderValues.Single, 4, 0), Edge(Of W.BottomBorder)(W.BorderValues.Single, 4, 0),
                                                             Edge(Of W.RightBorder)(W.BorderValues.Single, 4, 0), Edge(Of W.InsideHorizontalBorder)(W.BorderValues.Single, 4, 0), Edge(Of W.InsideVerticalBorder)(W.BorderValues.Single, 4, 0)))
            Dim x As New W.Table(props, New W.TableGrid(t.ColW.Select(Function(cw) New W.GridColumn With {.Width = CStr(CInt(cw * k))})))
            For r = 0 To t.RowH.Length - 1
                Dim row As New W.TableRow
                If t.RowH(r) > 0 Then row.Append(New W.TableRowProperties(New W.TableRowHeight With {.Val = CUInt(t.RowH(r) * 20), .HeightType = W.HeightRuleValues.AtLeast}))
                For c = 0 To t.ColW.Length - 1
                    Dim cel = t.Cells(r, c), o = If(cel.Into, cel)
                    If o.Col < cel.Col Then Continue For ' covered by the span of a cell to its left
                    Dim cw = t.ColW.Skip(c).Take(o.Across + 1).Sum() * k
                    Dim tp As New W.TableCellProperties(New W.TableCellWidth With {.Width = CStr(CInt(cw)), .Type = W.TableWidthUnitValues.Dxa})
                    If o.Across > 0 Then tp.Append(New W.GridSpan With {.Val = o.Across + 1})
                    If o.Down > 0 Then tp.Append(New W.VerticalMerge With {.Val = If(o Is cel, W.MergedCellValues.Restart, W.MergedCellValues.Continue)})
                    tp.Append(New W.TableCellVerticalAlignment With {.Val = If(o.VerticalAlignment = WdCellVerticalAlignment.wdCellAlignVerticalBottom, W.TableVerticalAlignmentValues.Bottom, W.TableVerticalAlignmentValues.Top)})
                    Dim tc As New W.TableCell(tp)
                    If o Is cel Then tc.Append(Blocks(cel.St, part, cw / 20 - 10.8F))
                    If Not TypeOf tc.LastChild Is W.Paragraph Then tc.Append(New W.Paragraph)
                    row.Append(tc)
                Next
                x.Append(row)
            Next
            Return x
        End Function
    End Module
End Namespace
