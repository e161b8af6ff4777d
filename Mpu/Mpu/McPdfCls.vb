' Writes and edits PDF files with iTextSharp. Callers give coordinates as 96-DPI screen pixels
' measured from the top-left, and the code turns them into 72-DPI points measured from the bottom
' of the page. ApreScrittura must run before DrawText, DrawImage or DrawLine, because it creates
' the Writer, the shared content byte Cb and the page height Top that those methods use; Chiudi
' later closes the shared Document, Writer and Reader. ApreLettura opens only a Reader, which
' TotPagine queries. CopiaPaginaSuNuovoPDF, MergePDF and DeletePage use their own local readers
' and writers and leave the shared fields alone.
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.IO
Imports System.Drawing

Namespace Mpu
Public Class McPdfCls
    Public Reader As iTextSharp.text.pdf.PdfReader
    Public Document As New iTextSharp.text.Document
    Public Writer As iTextSharp.text.pdf.PdfWriter


    ''' <summary>
    ''' Direct content layer of Writer, set only by ApreScrittura; DrawText draws its borders and
    ''' text on it.
    ''' </summary>
    Dim Cb As iTextSharp.text.pdf.PdfContentByte
    ''' <summary>
    ''' Flips the y axis: a pixel y measured down from the top becomes Top minus y in PDF points.
    ''' </summary>
    Dim Top As Integer ' Altezza Pagina
    'x File da stampare
    Public Sub ApreScrittura(ByVal NomeFile As String)
        ' FileMode.Create overwrites any existing file with that name.
        Writer = iTextSharp.text.pdf.PdfWriter.GetInstance(Document, New FileStream(NomeFile, FileMode.Create))
        Document.Open()


        Document.SetPageSize(iTextSharp.text.PageSize.A4)
        Cb = Writer.DirectContent
        ' Height is in points; for A4 it is about 842.
        Top = Document.PageSize.Height


    End Sub
    'x File esistente da modificare
    Public Sub ApreLettura(ByVal NomeFile As String)
        Reader = New iTextSharp.text.pdf.PdfReader(NomeFile)
        ' The page size is taken from page 1 with its rotation applied, so Top is the height of
        ' that page as displayed.
        Document = New iTextSharp.text.Document(Reader.GetPageSizeWithRotation(1))
        Document.Open()
        Top = Document.PageSize.Height
    End Sub

    Public Sub DrawText(ByVal Testo As String, ByVal RectA As System.Drawing.Rectangle, ByVal FontA As System.Drawing.Font, ByVal Colore As System.Drawing.Color, ByVal Bordo As Decimal, ByVal ColoreBordo As System.Drawing.Color)
        Dim Frase As iTextSharp.text.Phrase
        Dim Res As iTextSharp.text.Font
        Dim Sx As Integer


        ' Pixels at 96 DPI become points at 72 DPI, and the result is rounded back to Integer with
        ' banker's rounding: X=200 gives 150, X=10 gives 7.5 and then 8, and X=14 gives 10.5 and
        ' then 10.
        RectA.X = RectA.X * 72 / 96
        RectA.Y = RectA.Y * 72 / 96
        RectA.Width = RectA.Width * 72 / 96
        RectA.Height = RectA.Height * 72 / 96

        ' The PDF line width is half the value passed; a value of zero or less skips the border.
        Bordo = Bordo / 2
        If Bordo > 0 Then
            ' The corners are flipped through Top: with Top 842, Y 100 and Height 50, the box runs
            ' from 742 down to 692.
            Dim rect As New iTextSharp.text.Rectangle(RectA.X, Top - RectA.Y, RectA.X + RectA.Width, Top - RectA.Y - RectA.Height)
            rect.BorderColor = New iTextSharp.text.BaseColor(ColoreBordo.R, ColoreBordo.G, ColoreBordo.B)
            rect.BorderWidth = Bordo
            ' 15 combines the iText top, bottom, left and right border flags, so all four sides
            ' are stroked.
            rect.Border = 15
            Cb.Rectangle(rect)
            Cb.Stroke()
        End If

        Dim ColText As New iTextSharp.text.pdf.ColumnText(Cb)

        ' FontStyle bits are passed straight through as iText style flags, which use the same
        ' values for bold, italic, underline and strikeout; the font size is not scaled by 72/96.
        Res = New iTextSharp.text.Font(FontFactory.GetFont(FontA.Name, FontA.Size, FontA.Style, New iTextSharp.text.BaseColor(Colore.R, Colore.G, Colore.B)))

        Frase = New iTextSharp.text.Phrase(Testo, Res)
        ' An extra one-point left inset keeps the text off the border.
        Sx = 1
        ' The column sits inside the half-width border on the left and right, but its top and
        ' bottom are the box edges; text that does not fit the height is not drawn.
        ColText.SetSimpleColumn(RectA.X + Bordo + Sx, Top - RectA.Y, ((RectA.X) + (RectA.Width)) - Bordo, Top - RectA.Y - RectA.Height)

        ColText.Alignment = 4
        ' Leading is 0 fixed plus 1 times the font size.
        ColText.SetLeading(0, 1)
        ColText.SetText(Frase)
        ColText.Go()
    End Sub

    Public Sub DrawImage(ByVal PercorsoImmagine As String, ByVal RectA As System.Drawing.Rectangle)
        RectA.X = RectA.X * 72 / 96
        RectA.Y = RectA.Y * 72 / 96
        RectA.Width = RectA.Width * 72 / 96
        RectA.Height = RectA.Height * 72 / 96

        Dim Img As iTextSharp.text.Image
        Img = iTextSharp.text.Image.GetInstance(PercorsoImmagine)
        ' ScaleToFit keeps the aspect ratio, so the image may be smaller than the box in one
        ' direction.
        Img.ScaleToFit(RectA.Width, RectA.Height)
        ' Places the image's bottom-left corner at the box's bottom-left, so a shorter scaled
        ' image sits at the bottom of the box and a narrower one at its left.
        Img.SetAbsolutePosition(RectA.X, Top - RectA.Y - RectA.Height)
        ' Adds the image through the shared Document, so it lands on the current page.
        Document.Add(Img)
    End Sub

    Public Sub DrawLine(ByVal Spessore As Decimal, ByVal Colore As System.Drawing.Color, ByVal Xa As Integer, ByVal Ya As Integer, ByVal Xb As Integer, ByVal Yb As Integer)
        Xa = Xa * 72 / 96
        Ya = Ya * 72 / 96
        Xb = Xb * 72 / 96
        Yb = Yb * 72 / 96


        ' This local Cb hides the field of the same name and is read again from Writer, so Writer
        ' must already have been set by ApreScrittura.
        Dim Cb As iTextSharp.text.pdf.PdfContentByte

        ' As in DrawText, the stroke width is half the value passed, in points.
        Spessore = Spessore / 2
        Cb = Writer.DirectContent
        Cb.SetRGBColorStroke(Colore.R, Colore.G, Colore.B)
        Cb.SetLineWidth(Spessore)
        Cb.MoveTo(Xa, Top - Ya)
        Cb.LineTo(Xb, Top - Yb)
        Cb.Stroke()

    End Sub

#Region "Settaggi pagina"
    Public Sub AddPage()
        ' Later drawing goes to the new page and is still measured against the same Top.
        Document.NewPage()
    End Sub
#End Region


    Public Function TotPagine() As Integer
        Dim Ris As Integer

        ' Returns -1 when Reader is Nothing because ApreLettura was not called, or when reading
        ' the page count throws.
        Try
            Ris = Reader.NumberOfPages
        Catch ex As Exception
            Ris = -1
        End Try
        Return Ris
    End Function

    ''' <summary>
    ''' nPag is 1-based. The page is stamped at the origin of a single page in a new Document, whose
    ''' default size may differ from the source page.
    ''' </summary>
    Public Sub CopiaPaginaSuNuovoPDF(ByVal FileOrigine As String, ByVal FileDestinazione As String, ByVal nPag As Integer)
        Dim ReaderX As iTextSharp.text.pdf.PdfReader
        Dim DocumentX As iTextSharp.text.Document
        Dim WriterX As iTextSharp.text.pdf.PdfWriter
        Dim Page As iTextSharp.text.pdf.PdfImportedPage

        ReaderX = New iTextSharp.text.pdf.PdfReader(FileOrigine)

        DocumentX = New iTextSharp.text.Document
        WriterX = iTextSharp.text.pdf.PdfWriter.GetInstance(DocumentX, New FileStream(FileDestinazione, FileMode.Create))
        DocumentX.Open()

        Page = WriterX.GetImportedPage(ReaderX, nPag)
        WriterX.DirectContent.AddTemplate(Page, 0, 0)


        DocumentX.Close()
        WriterX.Close()
        ReaderX.Close()

    End Sub

    ''' <summary>
    ''' Pages of FileDestinazione, if that file exists, are copied first and the pages of
    ''' FileOrigine after them, all into a temporary file that finally overwrites FileDestinazione;
    ''' if the destination is missing, it simply receives a copy of FileOrigine.
    ''' </summary>
    Public Sub MergePDF(ByVal FileOrigine As String, ByVal FileDestinazione As String, ByVal Licenza As Boolean)
        'inserisce il FileOrigine nn coda a FileDestinazione
        Dim i As Integer
        Dim File As String
        ' The local Document, Writer and Reader hide the fields of the same names; every output
        ' page is A4, with the imported page placed at its origin.
        Dim Document As New iTextSharp.text.Document(iTextSharp.text.PageSize.A4)
        Dim Writer As iTextSharp.text.pdf.PdfWriter
        Dim cb As iTextSharp.text.pdf.PdfContentByte
        Dim Import As iTextSharp.text.pdf.PdfImportedPage

        Dim Reader As iTextSharp.text.pdf.PdfReader

        ' Fixed temporary path under the Temp environment variable, recreated on each call.
        File = Environ("Temp") & "\ArcDoc2TmpMerge.pdf"

        Writer = iTextSharp.text.pdf.PdfWriter.GetInstance(Document, New FileStream(File, FileMode.Create))
        Document.Open()
        cb = Writer.DirectContent

        If System.IO.File.Exists(FileDestinazione) Then
            Reader = New iTextSharp.text.pdf.PdfReader(FileDestinazione)

            If System.IO.File.Exists(FileDestinazione) Then
                Dim numberOfPages As Integer = Reader.NumberOfPages
                For i = 1 To numberOfPages
                    Import = Writer.GetImportedPage(Reader, i)
                    Document.NewPage()
                    cb.AddTemplate(Import, 0, 0)
                Next
            End If
        End If

        Dim ReaderNew As iTextSharp.text.pdf.PdfReader
        ReaderNew = New iTextSharp.text.pdf.PdfReader(FileOrigine)


        Dim NPagine As Integer = ReaderNew.NumberOfPages
        For i = 1 To NPagine
            Dim page As iTextSharp.text.pdf.PdfImportedPage = Writer.GetImportedPage(ReaderNew, i)
            Document.NewPage()

            cb.AddTemplate(page, 0, 0)

            ' The linked notice is drawn only on pages that come from FileOrigine, not on those
            ' kept from FileDestinazione.
            If Licenza = True Then
                Dim ColText As New iTextSharp.text.pdf.ColumnText(cb)

                Dim Res As New iTextSharp.text.Font(FontFactory.GetFont("arial", 32, iTextSharp.text.Font.BOLD, New iTextSharp.text.BaseColor(Drawing.Color.Blue.R, Drawing.Color.Blue.G, Drawing.Color.Blue.B)))

                Dim Frase As New iTextSharp.text.Phrase("", Res)
                Dim Frase1 As New iTextSharp.text.Anchor("Per eliminare questa scritta occorre la licenza XPDF", Res)
                Frase1.Reference = "http://itextsharp.sourceforge.net"
                Frase.Add(Frase1)
                ' The column spans x 10 to 550 and y 500 to 700 points, measured from the bottom
                ' of the page.
                ColText.SetSimpleColumn(10, 700, (550), (500))
                ColText.Alignment = 4
                ColText.SetLeading(0, 1)
                ColText.SetText(Frase)
                ColText.Go()
            End If


        Next
        Document.Close()
        Writer.Close()
        ' Reader was assigned only when the destination existed, so the same test guards its
        ' Close.
        If System.IO.File.Exists(FileDestinazione) Then
            Reader.Close()
        End If
        ReaderNew.Close()

        ' Runs after every reader and the writer have been closed, so the temporary file is
        ' complete and the destination is no longer held open.
        FileSystem.FileCopy(File, FileDestinazione)

    End Sub

    ''' <summary>
    ''' Example: a 3-page file with Pagina 2 keeps pages 1 and 3; a Pagina outside the range 1 to
    ''' the page count keeps every page and rewrites the file.
    ''' </summary>
    Public Sub DeletePage(ByVal Pagina As Integer, ByVal File As String)
        Dim i As Integer
        Dim FileTmp As String
        Dim Document As New iTextSharp.text.Document(iTextSharp.text.PageSize.A4)
        Dim Writer As iTextSharp.text.pdf.PdfWriter
        Dim cb As iTextSharp.text.pdf.PdfContentByte
        Dim Import As iTextSharp.text.pdf.PdfImportedPage
        ' Stays True when no page is copied, for example when the file has one page and Pagina is
        ' 1.
        Dim NoCopy As Boolean = True

        Dim Reader As iTextSharp.text.pdf.PdfReader

        FileTmp = System.Environment.GetEnvironmentVariable("Temp") & "\ArcDoc2TmpDelete.pdf"

        Dim TmpFs As New FileStream(FileTmp, FileMode.Create)
        Writer = iTextSharp.text.pdf.PdfWriter.GetInstance(Document, TmpFs)
        Document.Open()
        cb = Writer.DirectContent

        Reader = New iTextSharp.text.pdf.PdfReader(File)

        Dim numberOfPages As Integer = Reader.NumberOfPages
        For i = 1 To numberOfPages
            If Pagina <> i Then
                Import = Writer.GetImportedPage(Reader, i)
                Document.NewPage()
                cb.AddTemplate(Import, 0, 0)
                NoCopy = False
            End If
        Next

        ' When no page has been added, the Document is not closed; only the bare stream is closed
        ' below.
        If NoCopy = False Then
            Document.Close()
            Writer.Close()
        End If
        TmpFs.Close()

        Reader.Close()

        If NoCopy = False Then
            FileSystem.FileCopy(FileTmp, File)
        Else
            ' A file whose only page is removed is deleted instead of rewritten.
            System.IO.File.Delete(File)
        End If

    End Sub

#Region "Chiusura e Distruzione"
    ''' <summary>
    ''' Writer is Nothing after ApreLettura and Reader is Nothing after ApreScrittura, so each close
    ''' is wrapped in Try and any error is ignored.
    ''' </summary>
    Public Sub Chiudi()
        Document.Close()
        Try
            Writer.Close()
        Catch ex As Exception

        End Try

        Try
            Reader.Close()
        Catch ex As Exception

        End Try

    End Sub
#End Region
End Class
End Namespace
