' Stand-in for the PDF library's kernel and IO types that ExportToPdf calls, which this machine lacks.
' PdfSharpCore writes the pages that MigraDocCore lays out (see Layout.vb).
Namespace iText.Kernel.Pdf
    Public Class PdfWriter
        Friend ReadOnly Path As String
        Public Sub New(path As String)
            ' Only the path is kept. iText's PdfWriter opens the file as soon as it is built, but
            ' here nothing is created or checked until PdfDocument.Write saves.
            Me.Path = path
        End Sub
    End Class

    Public Class PdfDocument
        Private ReadOnly Writer As PdfWriter
        Private ReadOnly Handlers As New List(Of KeyValuePair(Of String, IEventHandler))
        Private ReadOnly Pages As New List(Of PdfPage)
        Public Sub New(writer As PdfWriter)
            Me.Writer = writer
        End Sub
        Public Sub AddEventHandler(type As String, handler As IEventHandler)
            Handlers.Add(New KeyValuePair(Of String, IEventHandler)(type, handler))
        End Sub
        Public Function GetDefaultPageSize() As PageSize
            Return New PageSize(595, 842)
        End Function
        Public Function GetPageNumber(page As PdfPage) As Integer
            Return Pages.IndexOf(page) + 1
        End Function
        ' Takes the rendered pages, lets the END_PAGE handlers draw on each in turn, and writes the file.
        Friend Sub Write(pdf As PdfSharpCore.Pdf.PdfDocument)
            For Each p In pdf.Pages
                Pages.Add(New PdfPage(p))
            Next
            For Each pg In Pages
                ' Handlers registered under any other event type are stored but never called here,
                ' whereas iText dispatches its other document events too.
                For Each h In Handlers.Where(Function(x) x.Key = PdfDocumentEvent.END_PAGE)
                    h.Value.HandleEvent(New PdfDocumentEvent(pg, Me))
                Next
            Next
            pdf.Save(Writer.Path)
        End Sub
    End Class

    Public Class PdfPage
        Private ReadOnly Page As PdfSharpCore.Pdf.PdfPage
        Friend Sub New(page As PdfSharpCore.Pdf.PdfPage)
            Me.Page = page
        End Sub
        Public Function GetPageSize() As Rectangle
            Return New Rectangle(0, 0, Page.Width.Point, Page.Height.Point)
        End Function
        ' Drawing through this goes beneath what the page already shows.
        Public Function NewContentStreamBefore() As XGraphics
            Return XGraphics.FromPdfPage(Page, XGraphicsPdfPageOptions.Prepend)
        End Function
        Public Function GetResources() As PdfSharpCore.Pdf.Advanced.PdfResources
            Return Page.Resources
        End Function
    End Class
End Namespace

Namespace iText.Kernel.Pdf.Canvas
    Public Class PdfCanvas
        Private ReadOnly Gfx As XGraphics
        Private Face As XFont, X As Double, Y As Double
        ''' <summary>
        ''' The resources and the document are ignored, and all drawing goes straight to the
        ''' XGraphics given.
        ''' </summary>
        Public Sub New(stream As XGraphics, resources As PdfSharpCore.Pdf.Advanced.PdfResources, document As PdfDocument)
            Gfx = stream
        End Sub
        ''' <summary>
        ''' This is empty here, as is EndText, where iText writes the PDF operators that open and
        ''' close a text object.
        ''' </summary>
        Public Sub BeginText()
        End Sub
        Public Sub SetFontAndSize(font As PdfFont, size As Single)
            ' The style is always regular, and this canvas has no way to set a fill colour, so
            ' ShowText always draws in black.
            Face = New XFont(font.Family, size, XFontStyle.Regular, New XPdfFontOptions(PdfSharpCore.Pdf.PdfFontEncoding.Unicode))
        End Sub
        ' x and y count from the bottom left corner of the page, as PDF text does.
        Public Sub SetTextMatrix(left As Single, bottom As Single)
            X = left
            Y = bottom
        End Sub
        Public Sub ShowText(text As String)
            ' PDF text drawing moves the text position on past the glyphs, but here X stays put,
            ' so a second ShowText without a new SetTextMatrix draws over the first.
            Gfx.DrawString(text, Face, XBrushes.Black, X, Gfx.PageSize.Height - Y, XStringFormats.BaseLineLeft)
        End Sub
        Public Sub EndText()
        End Sub
        Public Sub Release()
            Gfx.Dispose()
        End Sub
    End Class
End Namespace

Namespace iText.Kernel.Events
    Public Class [Event]
    End Class

    Public Interface IEventHandler
        Sub HandleEvent(evnt As [Event])
    End Interface

    Public Class PdfDocumentEvent
        Inherits [Event]
        Public Const END_PAGE As String = "EndPdfPage"
        Private ReadOnly Page As PdfPage, Document As PdfDocument
        Friend Sub New(page As PdfPage, document As PdfDocument)
            Me.Page = page
            Me.Document = document
        End Sub
        Public Function GetPage() As PdfPage
            Return Page
        End Function
        Public Function GetDocument() As PdfDocument
            Return Document
        End Function
    End Class
End Namespace

Namespace iText.Kernel.Geom
    Public Class Rectangle
        Private ReadOnly X, Y, W, H As Single
        Public Sub New(left As Single, bottom As Single, width As Single, height As Single)
            X = left
            Y = bottom
            W = width
            H = height
        End Sub
        Public Function GetLeft() As Single
            Return X
        End Function
        Public Function GetBottom() As Single
            Return Y
        End Function
        Public Function GetRight() As Single
            Return X + W
        End Function
        Public Function GetTop() As Single
            Return Y + H
        End Function
        Public Function GetWidth() As Single
            Return W
        End Function
        Public Function GetHeight() As Single
            Return H
        End Function
    End Class

    Public Class PageSize
        Inherits Rectangle
        Public Sub New(width As Single, height As Single)
            MyBase.New(0, 0, width, height)
        End Sub
    End Class
End Namespace

Namespace iText.Kernel.Colors
    Public Class ColorConstants
        Public Shared ReadOnly GRAY As System.Drawing.Color = System.Drawing.Color.Gray
    End Class
End Namespace

Namespace iText.Kernel.Font
    Public Class PdfFont
        Friend Family As String
    End Class

    Public Class PdfFontFactory
        Public Shared Function CreateFont(program As FontProgram) As PdfFont
            Return New PdfFont With {.Family = program.Family}
        End Function
    End Class
End Namespace

Namespace iText.IO.Font
    Public Class FontProgram
        Friend Family As String
    End Class

    Public Class FontProgramFactory
        Public Shared Function CreateFont(fontData As Byte()) As FontProgram
            Return New FontProgram With {.Family = FontFiles.Add(fontData)}
        End Function
    End Class

    ' Gives PdfSharpCore the TrueType files handed to FontProgramFactory, by their family names.
    ' A name never handed over gets the first file. Bold is simulated: PdfSharpCore 1.3.67 builds its
    ' typefaces without the simulation the resolver asks for, so each bold one is given it here.
    Friend Class FontFiles
        Implements PdfSharpCore.Fonts.IFontResolver
        Private Shared ReadOnly Files As New Dictionary(Of String, Byte())
        Friend Shared Function Add(data As Byte()) As String
            Dim name = SixLabors.Fonts.FontDescription.LoadDescription(New System.IO.MemoryStream(data)).FontFamilyInvariantCulture
            SyncLock Files
                If Files.Count = 0 Then PdfSharpCore.Fonts.GlobalFontSettings.FontResolver = New FontFiles
                If Files.ContainsKey(name) Then Return name
                Files(name) = data
            End SyncLock
            Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
            Dim face = GetType(XFont).GetProperty("GlyphTypeface", flags).GetValue(New XFont(name, 12, XFontStyle.Bold))
            face.GetType().GetField("_styleSimulations", flags).SetValue(face, XStyleSimulations.BoldSimulation)
            Return name
        End Function
        Public Function ResolveTypeface(familyName As String, isBold As Boolean, isItalic As Boolean) As PdfSharpCore.Fonts.FontResolverInfo Implements PdfSharpCore.Fonts.IFontResolver.ResolveTypeface
            Return New PdfSharpCore.Fonts.FontResolverInfo(If(Files.ContainsKey(familyName), familyName, DefaultFontName), isBold, isItalic)
        End Function
        Public Function GetFont(faceName As String) As Byte() Implements PdfSharpCore.Fonts.IFontResolver.GetFont
            Return Files(faceName)
        End Function
        Public ReadOnly Property DefaultFontName As String Implements PdfSharpCore.Fonts.IFontResolver.DefaultFontName
            Get
                Return First
            End Get
        End Property
        Friend Shared Function First() As String
            Return Files.Keys.FirstOrDefault()
        End Function
    End Class
End Namespace

Namespace iText.IO.Image
    Public Class ImageData
        Friend Source As ImageSource.IImageSource
    End Class

    Public Class ImageDataFactory
        Public Shared Function Create(bytes As Byte()) As ImageData
            If ImageSource.ImageSourceImpl Is Nothing Then ImageSource.ImageSourceImpl = New PdfSharpCore.Utils.ImageSharpImageSource(Of SixLabors.ImageSharp.PixelFormats.Rgba32)
            Return New ImageData With {.Source = ImageSource.FromBinary(Guid.NewGuid.ToString, Function() bytes)}
        End Function
    End Class
End Namespace
