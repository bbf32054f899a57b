' Stand-in for the PDF library's layout types that ExportToPdf calls, which this machine lacks.
' The elements become a MigraDocCore document, laid out and rendered when the Document closes;
' text whose font is not set takes the first font handed over.
Namespace iText.Layout
    Public Class Document
        Private ReadOnly Pdf As PdfDocument
        Private ReadOnly Elements As New List(Of BlockElement)
        Private LeftMargin As Single = 36, RightMargin As Single = 36
        Public Sub New(pdfDoc As PdfDocument)
            Pdf = pdfDoc
        End Sub
        Public Sub SetLeftMargin(margin As Single)
            LeftMargin = margin
        End Sub
        Public Sub SetRightMargin(margin As Single)
            RightMargin = margin
        End Sub
        Public Sub Add(element As BlockElement)
            Elements.Add(element)
        End Sub
        Public Sub Close()
            Dim size = Pdf.GetDefaultPageSize, doc As New MD.Document, sec = doc.AddSection()
            With sec.PageSetup
                .PageWidth = MD.Unit.FromPoint(size.GetWidth)
                .PageHeight = MD.Unit.FromPoint(size.GetHeight)
                .LeftMargin = MD.Unit.FromPoint(LeftMargin)
                .RightMargin = MD.Unit.FromPoint(RightMargin)
                .TopMargin = MD.Unit.FromPoint(36)
                .BottomMargin = MD.Unit.FromPoint(36)
            End With
            doc.Styles("Normal").Font.Name = FontFiles.First
            doc.Styles("Normal").Font.Size = MD.Unit.FromPoint(12)
            Dim width As Double = size.GetWidth - LeftMargin - RightMargin
            For Each e In Elements
                If e.FixBottom.HasValue Then
                    ' Placed out of the flow, its bottom left corner at the point given from the page's bottom left
                    ' (MigraDocCore places a frame across from the margin, not the page edge).
                    Dim w = If(e.FixWidth, e.Width).Points(width), f = sec.AddTextFrame()
                    f.RelativeHorizontal = MD.Shapes.RelativeHorizontal.Margin
                    f.RelativeVertical = MD.Shapes.RelativeVertical.Page
                    f.Left = MD.Unit.FromPoint(e.FixLeft - LeftMargin)
                    f.Top = MD.Unit.FromPoint(size.GetHeight - e.FixBottom.Value - e.Height)
                    f.Width = MD.Unit.FromPoint(w)
                    f.Height = MD.Unit.FromPoint(e.Height)
                    f.WrapFormat.Style = MD.Shapes.WrapStyle.Through
                    e.Render(f.Elements, w)
                Else
                    e.Render(sec.Elements, width)
                End If
            Next
            Dim r As New MigraDocCore.Rendering.PdfDocumentRenderer(True) With {.Document = doc}
            r.RenderDocument()
            Pdf.Write(r.PdfDocument)
        End Sub
    End Class
End Namespace

Namespace iText.Layout.Element
    ' What the elements keep of the settings they are given, until the Document closes.
    Public MustInherit Class BlockElement
        Friend FontFamily As String, FontSize As Single, Bold As Boolean, Edge As Border, Width As UnitValue, Height As Single, Padding As Single
        Friend TextAlign As TextAlignment?, HAlign As HorizontalAlignment?, VAlign As VerticalAlignment?
        Friend FixLeft As Single, FixBottom As Single?, FixWidth As UnitValue
        Friend ReadOnly Items As New List(Of BlockElement)
        Public Sub SetFont(font As PdfFont)
            FontFamily = font.Family
        End Sub
        Public Sub SetFontSize(size As Single)
            FontSize = size
        End Sub
        Public Sub SetBold()
            Bold = True
        End Sub
        Public Sub SetTextAlignment(alignment As TextAlignment)
            TextAlign = alignment
        End Sub
        Public Sub SetHorizontalAlignment(alignment As HorizontalAlignment)
            HAlign = alignment
        End Sub
        Public Sub SetVerticalAlignment(alignment As VerticalAlignment)
            VAlign = alignment
        End Sub
        Public Sub SetBorder(border As Border)
            Edge = border
        End Sub
        Public Sub SetWidth(points As Single)
            Width = New UnitValue(points, False)
        End Sub
        Public Sub SetWidth(value As UnitValue)
            Width = value
        End Sub
        Public Sub SetHeight(points As Single)
            Height = points
        End Sub
        Public Sub SetPadding(points As Single)
            Padding = points
        End Sub
        Public Sub SetFixedPosition(left As Single, bottom As Single, width As Single)
            SetFixedPosition(left, bottom, New UnitValue(width, False))
        End Sub
        Public Sub SetFixedPosition(left As Single, bottom As Single, width As UnitValue)
            FixLeft = left
            FixBottom = bottom
            FixWidth = width
        End Sub
        Friend Sub Style(format As MD.ParagraphFormat)
            If FontFamily IsNot Nothing Then format.Font.Name = FontFamily
            If FontSize > 0 Then format.Font.Size = MD.Unit.FromPoint(FontSize)
            If Bold Then format.Font.Bold = True
            If TextAlign.HasValue Then format.Alignment = CType(TextAlign.Value, MD.ParagraphAlignment)
        End Sub
        ' Adds the element to a MigraDocCore body, cell or frame the given number of points wide.
        Friend MustOverride Sub Render(into As MD.DocumentElements, space As Double)
    End Class

    Public Class Paragraph
        Inherits BlockElement
        Private ReadOnly Text As String
        Public Sub New(Optional content As String = "")
            Text = content
        End Sub
        Friend Overrides Sub Render(into As MD.DocumentElements, space As Double)
            ' Only the font, size, bold and text alignment reach the paragraph in the flow. A
            ' border, padding or horizontal alignment set on it is dropped, whereas iText applies
            ' them.
            Dim p = into.AddParagraph(Text.Replace(vbCr, ""))
            p.Format.SpaceAfter = MD.Unit.FromPoint(4)
            Style(p.Format)
        End Sub
    End Class

    Public Class Image
        Inherits BlockElement
        Private ReadOnly Data As ImageData
        Public Sub New(img As ImageData)
            Data = img
        End Sub
        ' Without a width it is a point a pixel; either way it is kept within the space it is given.
        Friend Overrides Sub Render(into As MD.DocumentElements, space As Double)
            Dim p = into.AddParagraph(), img = p.AddImage(Data.Source)
            If HAlign.HasValue Then p.Format.Alignment = CType(HAlign.Value, MD.ParagraphAlignment)
            Dim w As Double = If(Width Is Nothing, Data.Source.Width, Width.Points(space))
            Dim h As Double = If(Height > 0, Height, w * Data.Source.Height / Data.Source.Width)
            If w > space Then
                h *= space / w
                w = space
            End If
            img.LockAspectRatio = False
            img.Width = MD.Unit.FromPoint(w)
            img.Height = MD.Unit.FromPoint(h)
            If Edge IsNot Nothing Then
                img.LineFormat.Width = MD.Unit.FromPoint(Edge.Width)
                img.LineFormat.Color = Edge.Shade
            End If
        End Sub
    End Class

    Public Class Cell
        Inherits BlockElement
        Public Sub Add(element As BlockElement)
            Items.Add(element)
        End Sub
        Friend Overrides Sub Render(into As MD.DocumentElements, space As Double)
            For Each e In Items
                e.Render(into, space)
            Next
        End Sub
    End Class

    Public Class Div
        Inherits BlockElement
        Public Sub Add(element As BlockElement)
            Items.Add(element)
        End Sub
        ' A table of one cell, which carries the border and the padding.
        Friend Overrides Sub Render(into As MD.DocumentElements, space As Double)
            Dim t = into.AddTable()
            ' The column always takes the whole space given. A width set on the Div is not used
            ' here, unlike iText, where a Div keeps the width it is set to.
            t.AddColumn(MD.Unit.FromPoint(space))
            t.TopPadding = MD.Unit.FromPoint(Padding)
            t.BottomPadding = t.TopPadding
            t.LeftPadding = t.TopPadding
            t.RightPadding = t.TopPadding
            Dim c = t.AddRow().Cells(0)
            Edge?.Apply(c.Borders)
            Style(c.Format)
            For Each e In Items
                e.Render(c.Elements, space - 2 * Padding)
            Next
        End Sub
    End Class

    Public Class Table
        Inherits BlockElement
        Private ReadOnly Columns As Integer
        Private KeepTogether As Boolean
        Public Sub New(numColumns As Integer)
            Columns = numColumns
        End Sub
        Public Sub AddCell(c As Cell)
            Items.Add(c)
        End Sub
        Public Sub SetKeepTogether(keep As Boolean)
            KeepTogether = keep
        End Sub
        Public Function GetWidth() As UnitValue
            Return Width
        End Function
        ' Cells fill the rows left to right. A column whose cells give a width keeps it; the others share the rest.
        Friend Overrides Sub Render(into As MD.DocumentElements, space As Double)
            Dim t = into.AddTable(), total = If(Width Is Nothing, space, Math.Min(Width.Points(space), space))
            Dim cw(Columns - 1) As Double, rows = (Items.Count + Columns - 1) \ Columns
            For i = 0 To Items.Count - 1
                If Items(i).Width IsNot Nothing Then cw(i Mod Columns) = Math.Max(cw(i Mod Columns), Items(i).Width.Points(total))
            Next
            Dim rest = (total - cw.Sum()) / Math.Max(1, cw.Count(Function(x) x = 0))
            For c = 0 To Columns - 1
                If cw(c) = 0 Then cw(c) = rest
                t.AddColumn(MD.Unit.FromPoint(cw(c)))
            Next
            t.TopPadding = MD.Unit.FromPoint(2)
            t.BottomPadding = t.TopPadding
            t.LeftPadding = t.TopPadding
            t.RightPadding = t.TopPadding
            Dim row As MD.Tables.Row = Nothing
            For i = 0 To Items.Count - 1
                If i Mod Columns = 0 Then
                    row = t.AddRow()
                    row.HeightRule = MD.Tables.RowHeightRule.AtLeast
                    row.Height = MD.Unit.FromPoint(Height / rows)
                End If
                Dim item = Items(i), c = row.Cells(i Mod Columns)
                item.Style(c.Format)
                If item.VAlign.HasValue Then c.VerticalAlignment = CType(item.VAlign.Value, MD.Tables.VerticalAlignment)
                ' A cell with no border set gets none, while an iText Cell draws a 0.5 point solid
                ' border by default.
                item.Edge?.Apply(c.Borders)
                item.Render(c.Elements, cw(i Mod Columns) - 4)
            Next
            Edge?.Apply(t.Borders)
            If HAlign.HasValue Then t.Rows.Alignment = CType(HAlign.Value, MD.Tables.RowAlignment)
            If KeepTogether AndAlso rows > 1 Then t.Rows(0).KeepWith = rows - 1
        End Sub
    End Class
End Namespace

Namespace iText.Layout.Properties
    ''' <summary>
    ''' Only LEFT and CENTER exist here, where iText also offers RIGHT and the justified kinds. The
    ''' casts to MigraDocCore's enums rely on these three enums keeping MigraDocCore's order (Left,
    ''' Center, Right; Top, Center, Bottom).
    ''' </summary>
    Public Enum TextAlignment
        LEFT
        CENTER
    End Enum

    Public Enum HorizontalAlignment
        LEFT
        CENTER
        RIGHT
    End Enum

    Public Enum VerticalAlignment
        TOP
        MIDDLE
        BOTTOM
    End Enum

    Public Class UnitValue
        Private ReadOnly Value As Single, Percent As Boolean
        Friend Sub New(amount As Single, isPercent As Boolean)
            Value = amount
            Percent = isPercent
        End Sub
        Public Shared Function CreatePercentValue(amount As Single) As UnitValue
            Return New UnitValue(amount, True)
        End Function
        Friend Function Points(whole As Double) As Double
            Return If(Percent, whole * Value / 100, Value)
        End Function
    End Class
End Namespace

Namespace iText.Layout.Borders
    Public MustInherit Class Border
        Public Shared ReadOnly NO_BORDER As Border = Nothing
        Friend Shade As MD.Color, Width As Single
        Friend Sub Apply(b As MD.Borders)
            b.Color = Shade
            b.Width = MD.Unit.FromPoint(Width)
        End Sub
    End Class

    Public Class SolidBorder
        Inherits Border
        Public Sub New(color As System.Drawing.Color, size As Single)
            Shade = New MD.Color(color.R, color.G, color.B)
            Width = size
        End Sub
    End Class
End Namespace
