' A stand-in for Microsoft Word driven through Office interop, which this machine lacks: only what
' ExportToDocx calls. The document is kept in memory as paragraphs and tables (in the body, in
' table cells, in the header and the footer) and SaveAs2 writes it as a .docx (see Docx.vb).
Namespace Microsoft.Office.Interop.Word
    Public Enum WdAlertLevel : wdAlertsNone : End Enum
    Public Enum WdParagraphAlignment : wdAlignParagraphLeft : wdAlignParagraphCenter : wdAlignParagraphRight : End Enum
    Public Enum WdCollapseDirection : wdCollapseStart : wdCollapseEnd : End Enum
    Public Enum WdBreakType : wdPageBreak : End Enum
    Public Enum WdInformation : wdVerticalPositionRelativeToPage : End Enum
    Public Enum WdAutoFitBehavior : wdAutoFitWindow : End Enum
    Public Enum WdLineSpacing : wdLineSpaceSingle : End Enum
    Public Enum WdCellVerticalAlignment : wdCellAlignVerticalTop : wdCellAlignVerticalBottom : End Enum
    Public Enum WdHeaderFooterIndex : wdHeaderFooterPrimary : End Enum
    Public Enum WdPreferredWidthType : wdPreferredWidthPercent = 2 : End Enum ' 0: not set
    Public Enum WdFieldType : wdFieldPage : End Enum
    Public Enum WdSaveOptions : wdDoNotSaveChanges : End Enum
    Public Enum WdLineStyle : wdLineStyleNone : wdLineStyleDouble = 7 : End Enum
    Public Enum WdColor : wdColorBlack = 0 : End Enum ' &HBBGGRR
    Public Enum WdLineWidth : wdLineWidth050pt = 4 : End Enum ' eighths of a point

    Public Class Application
        Public Property DisplayAlerts As WdAlertLevel ' no dialogs are ever shown here
        Public ReadOnly Property Documents As New Documents

        ''' <summary>
        ''' SaveChanges is ignored and nothing is closed or saved here, unlike Word; the same holds
        ''' for Document.Close.
        ''' </summary>
        Public Sub Quit(Optional SaveChanges As Object = Nothing)
        End Sub
    End Class

    Public Class Documents
        Public Function Add() As Document
            Return New Document
        End Function
    End Class

    Public Class PageSetup ' Letter, one inch margins
        Public Property PageWidth As Single = 612
        Public Property PageHeight As Single = 792
        Friend Margin As Single = 72
        Friend ReadOnly Property Room As Single
            Get
                Return PageWidth - 2 * Margin
            End Get
        End Property
    End Class

    Public Class DocumentProperty
        Public Property Value As Object
    End Class

    Public Class Document
        Public ReadOnly Property PageSetup As New PageSetup
        Public ReadOnly Property Sections As New List(Of Section)
        Public ReadOnly Property Tables As New Tables
        Friend Body As Story, Props As New Dictionary(Of String, DocumentProperty)

        Friend Sub New()
            Body = New Story(PageSetup, New Paragraph)
            Sections.Add(New Section With {.Header = New HeaderFooter(PageSetup), .Footer = New HeaderFooter(PageSetup)})
        End Sub

        Public ReadOnly Property Content As Range
            Get
                Return New Range With {.St = Body}
            End Get
        End Property

        Public ReadOnly Property BuiltInDocumentProperties(Name As String) As DocumentProperty
            Get
                ' An unknown name is added here as a new property, whereas Word raises an error
                ' for a name that is not one of its built-in properties.
                If Not Props.ContainsKey(Name) Then Props(Name) = New DocumentProperty
                Return Props(Name)
            End Get
        End Property

        Public Sub SaveAs2(FileName As Object)
            Docx.Save(Me, CStr(FileName))
        End Sub

        Public Sub Close(Optional SaveChanges As Object = Nothing)
        End Sub
    End Class

    Public Class Section
        Friend Header, Footer As HeaderFooter

        Public ReadOnly Property Headers(Index As WdHeaderFooterIndex) As HeaderFooter
            Get
                Return Header
            End Get
        End Property

        Public ReadOnly Property Footers(Index As WdHeaderFooterIndex) As HeaderFooter
            Get
                Return Footer
            End Get
        End Property
    End Class

    Public Class HeaderFooter
        Friend St As Story

        Friend Sub New(page As PageSetup)
            St = New Story(page, New Paragraph)
        End Sub

        Public ReadOnly Property Range As Range
            Get
                Return New Range With {.St = St}
            End Get
        End Property
    End Class

    ' A run of blocks (Paragraph or Table): the body, a header, a footer or a table cell.
    Friend Class Story
        Friend Blocks As New List(Of Object), Page As PageSetup

        Sub New(page As PageSetup, first As Paragraph)
            Me.Page = page
            Insert(0, first)
        End Sub

        Sub Insert(i As Integer, b As Object)
            Blocks.Insert(i, b)
            If TypeOf b Is Paragraph Then CType(b, Paragraph).Owner = Me
        End Sub

        Function Pars() As List(Of Paragraph)
            Return Blocks.SelectMany(Function(b) If(TypeOf b Is Table, CType(b, Table).Pars(), New List(Of Paragraph) From {b})).ToList()
        End Function

        ' Rough layout: where a paragraph starts on its page, in points from the top edge.
        Function Top(target As Paragraph) As Single
            Dim y = Page.Margin
            For Each b In Blocks
                If b Is target Then Exit For
                Dim h = Tall(b)
                If y + h > Page.PageHeight - Page.Margin Then y = Page.Margin
                y += h
                If TypeOf b Is Paragraph AndAlso CType(b, Paragraph).Items.Contains(WdBreakType.wdPageBreak) Then y = Page.Margin
            Next
            Return y
        End Function

        Function Tall(b As Object) As Single
            If TypeOf b Is Table Then
                Dim t As Table = b, h As Single
                For r = 0 To t.RowH.Length - 1
                    Dim row = r
                    h += Math.Max(t.RowH(r), Enumerable.Range(0, t.ColW.Length).Max(Function(c) t.Cells(row, c).St.Blocks.Sum(Function(x) Tall(x)) / (t.Cells(row, c).Down + 1)))
                Next
                Return h
            End If
            Dim p As Paragraph = b
            Dim lines = p.Text.Replace(vbCrLf, vbLf).Split(ChrW(13), ChrW(10)).Sum(Function(l) Math.Max(1, Math.Ceiling(l.Length * p.Size * 0.5 / Page.Room)))
            Return lines * p.Size * 1.2 + p.SpaceBefore + p.SpaceAfter + p.Items.OfType(Of InlineShape).Sum(Function(s) s.H)
        End Function
    End Class

    Public Class Paragraph
        ' Items: String, InlineShape, Field or WdBreakType.wdPageBreak
        Friend Owner As Story, Items As New List(Of Object)
        Friend FontName As String = "Calibri", Size As Single = 11, Bold As Boolean, Align As WdParagraphAlignment
        Friend SpaceBefore As Single, SpaceAfter As Single = 8, SingleLine As Boolean
        Friend Box As WdLineStyle, BoxWidth As WdLineWidth = WdLineWidth.wdLineWidth050pt, BoxColor As WdColor

        Friend Sub New()
        End Sub

        Public ReadOnly Property Range As Range
            Get
                Return New Range With {.St = Owner, .Par = Me}
            End Get
        End Property

        ' A new paragraph carries on the formatting of the one it comes from.
        Friend Function Copy() As Paragraph
            Dim p As Paragraph = MemberwiseClone()
            p.Items = New List(Of Object)
            Return p
        End Function

        Friend ReadOnly Property Text As String
            Get
                Return String.Concat(Items.OfType(Of String))
            End Get
        End Property
    End Class

    ' A whole story (St), one paragraph (Par; from item A to B once collapsed), a table (Tbl) or
    ' a cell (Cel, reaching to EndCel).
    Public Class Range
        Friend St As Story, Par As Paragraph, Tbl As Table, Cel As Cell, EndCel As Cell
        Friend A, B As Integer, Whole As Boolean = True

        Friend Function Pars() As List(Of Paragraph)
            If Par IsNot Nothing Then Return New List(Of Paragraph) From {Par}
            Return If(Tbl IsNot Nothing, Tbl.Pars(), St.Pars())
        End Function

        ' Puts an item in place of the range, or after what it holds when Add is set.
        Friend Sub Put(item As Object, Optional add As Boolean = False)
            If Par Is Nothing Then
                Dim p = St.Blocks.OfType(Of Paragraph).First()
                If Not add Then St.Blocks.RemoveAll(Function(x) x IsNot p) : p.Items.Clear()
                p.Items.Add(item)
            ElseIf Whole Then
                If Not add Then Par.Items.Clear()
                Par.Items.Add(item)
            Else
                If add Then A = B Else Par.Items.RemoveRange(A, B - A)
                Par.Items.Insert(A, item)
                B = A + 1
            End If
        End Sub

        Public Property Text As String
            Get
                ' A story's text ends here without a vbCr for its last paragraph mark, unlike
                ' Word, where Content.Text ends with one. A cell's text does end with vbCr and
                ' Chr(7), as in Word.
                Return String.Join(vbCr, Pars().Select(Function(p) p.Text)) & If(Cel Is Nothing, "", vbCr & ChrW(7))
            End Get
            Set(value As String)
                Put(value)
            End Set
        End Property

        Public ReadOnly Property Font As Font
            Get
                Return New Font With {.Pars = Pars()}
            End Get
        End Property

        Public ReadOnly Property ParagraphFormat As ParagraphFormat
            Get
                Return New ParagraphFormat With {.Pars = Pars()}
            End Get
        End Property

        Public ReadOnly Property Borders As Borders
            Get
                Return ParagraphFormat.Borders
            End Get
        End Property

        Public ReadOnly Property Paragraphs As Paragraphs
            Get
                Return New Paragraphs With {.R = Me}
            End Get
        End Property

        Public ReadOnly Property Tables As New Tables

        Public ReadOnly Property InlineShapes As InlineShapes
            Get
                Return New InlineShapes With {.R = Me}
            End Get
        End Property

        Public ReadOnly Property Fields As New Fields

        Public ReadOnly Property Cells As Cells
            Get
                Return New Cells With {.R = Me}
            End Get
        End Property

        ' Within a table a position counts cells, row by row from 1.
        Public Property [End] As Integer
            Get
                If Cel Is Nothing Then Return B
                Dim c = If(EndCel, Cel)
                Return (c.Row - 1) * c.Tbl.ColW.Length + c.Col
            End Get
            Set(value As Integer)
                If Cel Is Nothing Then B = value : Return
                Dim n = Cel.Tbl.ColW.Length
                EndCel = Cel.Tbl.Cells((value - 1) \ n, (value - 1) Mod n)
            End Set
        End Property

        Public Sub InsertParagraphAfter()
            Dim p = Pars().Last()
            p.Owner.Insert(p.Owner.Blocks.IndexOf(p) + 1, p.Copy())
        End Sub

        Public Sub InsertParagraphBefore()
            Dim p = Pars()(0)
            p.Owner.Insert(p.Owner.Blocks.IndexOf(p), p.Copy())
        End Sub

        Public Sub InsertAfter(Text As String)
            ' A vbCr in Text stays inside the one paragraph here and is written to the .docx as a
            ' line break, whereas Word starts a new paragraph at it.
            If Par Is Nothing Or Whole Then Put(Text, True) Else Par.Items.Insert(B, Text) : B += 1
        End Sub

        Public Sub Collapse(Direction As WdCollapseDirection)
            ' Only a paragraph's range can be collapsed here. A story, table or cell range has no
            ' Par and fails at Par.Items, whereas Word collapses any range.
            If Whole Then A = 0 : B = Par.Items.Count : Whole = False
            If Direction = WdCollapseDirection.wdCollapseStart Then B = A Else A = B
        End Sub

        Public Sub InsertBreak(Type As WdBreakType)
            Put(Type)
        End Sub

        Public Function Information(Type As WdInformation) As Object
            Dim p = Pars()(0)
            ' Any Type gives this value here. It is an estimate measured only within the
            ' paragraph's own story, so for text in a table cell it counts from the top of the
            ' cell as if that were the page. Word returns the laid-out position on the page.
            Return p.Owner.Top(p)
        End Function

        Public Sub Paste()
            ' Only a picture can be pasted here: text on the clipboard raises COMException,
            ' whereas Word pastes it.
            Dim img = Clipboard.GetImage()
            ' Mono's X11 clipboard takes a picture but hands back only text, so the picture is read
            ' from the store where it keeps what this process put on the clipboard.
            Dim store = GetType(Clipboard).Assembly.GetType("System.Windows.Forms.XplatUIX11")?.GetField("Clipboard", System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Static)?.GetValue(Nothing)
            If img Is Nothing And store IsNot Nothing Then img = store.GetType().GetMethod("GetImage").Invoke(store, Nothing)
            If img Is Nothing Then Throw New System.Runtime.InteropServices.COMException("The clipboard holds no picture to paste.")
            Put(InlineShape.From(img, Pars()(0).Owner.Page))
        End Sub

        Public Function [Next]() As Range
            Dim i = St.Blocks.IndexOf(Pars().Last()) + 1
            If i >= St.Blocks.Count Then Return Nothing
            Return St.Blocks(i).Range
        End Function
    End Class

    Public Class Font
        Friend Pars As List(Of Paragraph)

        Public WriteOnly Property Name As String
            Set(value As String)
                ' Font and ParagraphFormat settings go to whole paragraphs here, even from a
                ' collapsed or partial range, whereas Word formats only the characters in the
                ' range.
                Pars.ForEach(Sub(p) p.FontName = value)
            End Set
        End Property

        Public WriteOnly Property Size As Single
            Set(value As Single)
                Pars.ForEach(Sub(p) p.Size = value)
            End Set
        End Property

        Public WriteOnly Property Bold As Integer
            Set(value As Integer)
                Pars.ForEach(Sub(p) p.Bold = value <> 0)
            End Set
        End Property
    End Class

    Public Class ParagraphFormat
        Friend Pars As List(Of Paragraph)

        Public WriteOnly Property Alignment As WdParagraphAlignment
            Set(value As WdParagraphAlignment)
                Pars.ForEach(Sub(p) p.Align = value)
            End Set
        End Property

        Public WriteOnly Property SpaceBefore As Single
            Set(value As Single)
                Pars.ForEach(Sub(p) p.SpaceBefore = value)
            End Set
        End Property

        Public WriteOnly Property SpaceAfter As Single
            Set(value As Single)
                Pars.ForEach(Sub(p) p.SpaceAfter = value)
            End Set
        End Property

        Public WriteOnly Property LineSpacingRule As WdLineSpacing
            Set(value As WdLineSpacing)
                Pars.ForEach(Sub(p) p.SingleLine = True)
            End Set
        End Property

        Public ReadOnly Property Borders As Borders
            Get
                Return New Borders With {.Pars = Pars}
            End Get
        End Property
    End Class

    ' The box around paragraphs, or a table's lines.
    Public Class Borders
        Friend Pars As New List(Of Paragraph), Tbl As Table

        Public WriteOnly Property Enable As Integer
            Set(value As Integer)
                If Tbl IsNot Nothing Then Tbl.Lines = value <> 0
                ' Any line style other than double is written as a single line.
                Pars.ForEach(Sub(p) p.Box = If(value = 0, WdLineStyle.wdLineStyleNone, CType(1, WdLineStyle)))
            End Set
        End Property

        Public WriteOnly Property OutsideLineStyle As WdLineStyle
            Set(value As WdLineStyle)
                Pars.ForEach(Sub(p) p.Box = value)
            End Set
        End Property

        Public WriteOnly Property OutsideColor As WdColor
            Set(value As WdColor)
                Pars.ForEach(Sub(p) p.BoxColor = value)
            End Set
        End Property

        Public WriteOnly Property OutsideLineWidth As WdLineWidth
            Set(value As WdLineWidth)
                Pars.ForEach(Sub(p) p.BoxWidth = value)
            End Set
        End Property
    End Class

    Public Class Paragraphs
        Friend R As Range

        ' A new paragraph at the end of the story.
        Public Function Add() As Paragraph
            Dim p = R.St.Blocks.OfType(Of Paragraph).Last().Copy()
            R.St.Insert(R.St.Blocks.Count, p)
            Return p
        End Function

        Public ReadOnly Property First As Paragraph
            Get
                Return R.Pars()(0)
            End Get
        End Property

        Public ReadOnly Property Last As Paragraph
            Get
                Return R.Pars().Last()
            End Get
        End Property
    End Class

    Public Class Tables
        ' The table goes in before the range's (first) paragraph, whose formatting its cells take.
        Public Function Add(Range As Range, NumRows As Integer, NumColumns As Integer) As Table
            ' Nothing in the range is replaced here, whereas Word replaces a range that is not
            ' collapsed with the table.
            Dim anchor = Range.Pars()(0)
            Dim t As New Table(NumRows, NumColumns, anchor)
            anchor.Owner.Insert(anchor.Owner.Blocks.IndexOf(anchor), t)
            Return t
        End Function
    End Class

    Public Class Table
        Friend Cells(,) As Cell, RowH(), ColW() As Single, Lines As Boolean = True, Page As PageSetup
        Public Property PreferredWidthType As WdPreferredWidthType
        Public Property PreferredWidth As Single

        Friend Sub New(rows As Integer, cols As Integer, anchor As Paragraph)
            Page = anchor.Owner.Page
            ReDim Cells(rows - 1, cols - 1), RowH(rows - 1), ColW(cols - 1)
            For c = 0 To cols - 1
                ColW(c) = Page.Room / cols
                For r = 0 To rows - 1
                    Cells(r, c) = New Cell With {.Tbl = Me, .Row = r + 1, .Col = c + 1, .St = New Story(Page, anchor.Copy())}
                Next
            Next
        End Sub

        Friend Function Pars() As List(Of Paragraph)
            Return Cells.Cast(Of Cell).SelectMany(Function(c) c.St.Pars()).ToList()
        End Function

        Public Function Cell(Row As Integer, Column As Integer) As Cell
            Return Cells(Row - 1, Column - 1)
        End Function

        Public ReadOnly Property Rows As Rows
            Get
                Return New Rows With {.Tbl = Me}
            End Get
        End Property

        Public ReadOnly Property Borders As Borders
            Get
                Return New Borders With {.Tbl = Me}
            End Get
        End Property

        Public ReadOnly Property Range As Range
            Get
                Return New Range With {.Tbl = Me}
            End Get
        End Property

        Public Sub AutoFitBehavior(Behavior As WdAutoFitBehavior)
            PreferredWidthType = WdPreferredWidthType.wdPreferredWidthPercent
            PreferredWidth = 100
        End Sub
    End Class

    Public Class Rows
        Friend Tbl As Table

        Public WriteOnly Property Height As Single
            Set(value As Single)
                For r = 0 To Tbl.RowH.Length - 1 : Tbl.RowH(r) = value : Next
            End Set
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return Tbl.RowH.Length
            End Get
        End Property
    End Class

    Public Class Cell
        Friend Tbl As Table, Row, Col As Integer, St As Story, Down, Across As Integer, Into As Cell ' Down, Across: cells merged into it
        Public Property VerticalAlignment As WdCellVerticalAlignment

        Public ReadOnly Property Range As Range
            Get
                Return New Range With {.St = St, .Cel = Me}
            End Get
        End Property

        Public WriteOnly Property Width As Single
            Set(value As Single)
                ' Here the whole column takes the width; in Word only this cell's width changes.
                Tbl.ColW(Col - 1) = value
            End Set
        End Property

        Public WriteOnly Property Height As Single
            Set(value As Single)
                Tbl.RowH(Row - 1) = value
            End Set
        End Property
    End Class

    Public Class Cells
        Friend R As Range

        ' The cells from R's cell to its end cell become one; what the others held moves into it.
        Public Sub Merge()
            Dim a = R.Cel, z = If(R.EndCel, R.Cel)
            a.Down = z.Row - a.Row : a.Across = z.Col - a.Col
            For i = a.Row To z.Row
                For j = a.Col To z.Col
                    Dim x = a.Tbl.Cells(i - 1, j - 1)
                    If x Is a Then Continue For
                    x.Into = a
                    If x.St.Pars().Any(Function(p) p.Items.Count > 0) Then x.St.Blocks.ForEach(Sub(b) a.St.Insert(a.St.Blocks.Count, b))
                Next
            Next
        End Sub
    End Class

    Public Class InlineShapes
        Friend R As Range

        Public Function AddPicture(FileName As String) As InlineShape
            Using img = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(FileName)))
                Dim s = InlineShape.From(img, R.Pars()(0).Owner.Page)
                ' The picture always goes after what the range holds, never in its place, whereas
                ' Word puts it in place of a range that is not collapsed.
                R.Put(s, True)
                Return s
            End Using
        End Function

        Default Public ReadOnly Property Item(Index As Integer) As InlineShape
            Get
                Return R.Pars().SelectMany(Function(p) p.Items.OfType(Of InlineShape)).ElementAt(Index - 1)
            End Get
        End Property
    End Class

    Public Class InlineShape
        Friend Png As Byte(), W, H As Single ' points

        ' Sized by the picture's own resolution, and narrowed to fit between the margins.
        Friend Shared Function From(img As Image, page As PageSetup) As InlineShape
            Dim ms As New IO.MemoryStream
            img.Save(ms, System.Drawing.Imaging.ImageFormat.Png)
            Dim dpi = If(img.HorizontalResolution > 0, img.HorizontalResolution, 96)
            Dim s As New InlineShape With {.Png = ms.ToArray(), .W = img.Width * 72 / dpi, .H = img.Height * 72 / dpi}
            If s.W > page.Room Then s.Width = page.Room
            Return s
        End Function

        ' The height follows, keeping the picture's proportions.
        Public Property Width As Single
            Get
                Return W
            End Get
            Set(value As Single)
                H = H * value / W : W = value
            End Set
        End Property
    End Class

    Public Class Fields
        Public Function Add(Range As Range, Type As WdFieldType) As Field
            Dim f As New Field
            Range.Put(f)
            Return f
        End Function
    End Class

    Public Class Field
        ''' <summary>
        ''' ShowCodes is kept but never read, so the saved file is the same either way.
        ''' </summary>
        Public Property ShowCodes As Boolean
    End Class
End Namespace
