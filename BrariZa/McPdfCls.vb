' Wraps iTextSharp to write PDF pages using screen-style coordinates and to rework existing PDF
' files. ApreScrittura or ApreLettura must run first: they set the shared Document, Writer or
' Reader, and Top, the page height used to flip a downward pixel Y into PDF's upward point Y.
' DrawText, DrawImage and DrawLine convert 96-dpi pixels to 72-dpi points and draw on the open
' document, AddPage starts a new page, and Chiudi releases everything. The manipulation methods
' open and close their own readers and writers, building a new or temporary file by importing
' pages.
Imports MdbSQL.Extensions
Imports Vintasoft.Twain
Imports iTextSharp
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.IO

Public Class McPdfCls
    'Dichiarazione variabili reader-writer -doc e  tutto il resto del pdf
    Public Reader As PdfReader
    Public Document As New Document()
    Public Writer As PdfWriter
    ' The PDF library flushes the output file on close but leaves it open, so it is closed here.
    Private Fs As FileStream

    Private Cb As PdfContentByte
    'Canvas
    'Dichiarazione asse verticale da cui calcolare le coordinate delle scritture
    Private Top As Integer
    ''' <summary>
    ''' Untyped, so calls on it are late bound; set by the constructor and asked by MergePDF whether
    ''' LicenzaValida(4) holds.
    ''' </summary>
    Public Ge

#Region "Apertura e chiusura dei file"
    Sub ApreScrittura(ByVal NomeFile As String)
        'crea un nuovo pdf
        Fs = New FileStream(NomeFile, FileMode.Create) : Writer = PdfWriter.GetInstance(Document, Fs)
        Writer.Info.Put(New PdfName("Producer"), New PdfString("McPdf"))
        Document.Open()
        Document.SetPageSize(PageSize.A4)
        Cb = Writer.DirectContent
        ' A4 is 842 points high, so a pixel Y of 96 becomes 72 points and lands at 842 - 72 = 770
        ' from the bottom.
        Top = Document.PageSize.Height
    End Sub
    Sub ApreLettura(ByVal NomeFile As String)
        Reader = New PdfReader(NomeFile)
        Document = New Document(Reader.GetPageSizeWithRotation(1))
        Document.Open()
        Top = Document.PageSize.Height
    End Sub
    ''' <summary>
    ''' In read mode Writer and Fs are Nothing, and in write mode Reader is; each Try swallows the
    ''' resulting exception so one Chiudi serves both modes.
    ''' </summary>
    Sub Chiudi()
        Document.Close()
        Try
            Writer.Close() : Fs.Close()
        Catch ex As Exception
        End Try
        Try
            Reader.Close()
        Catch ex As Exception
        End Try
    End Sub
#End Region

    Sub DrawText(ByVal Testo As String, ByVal RectA As System.Drawing.Rectangle, ByVal FontA As System.Drawing.Font, ByVal Colore As System.Drawing.Color, ByVal Bordo As Decimal, ByVal ColoreBordo As System.Drawing.Color)
        'Modifiche a causa dei 72 dpi del pdf
        RectA.X = RectA.X * 72 / 96
        ' Rectangle fields are Integer, so each converted value is rounded: 200 px gives 150, and
        ' 10 px gives 7.5, stored as 8.
        RectA.Y = RectA.Y * 72 / 96
        RectA.Width = RectA.Width * 72 / 96
        RectA.Height = RectA.Height * 72 / 96
        ' The border width is halved, so a width of 2 draws a 1-point line, matching DrawLine.
        Bordo = Bordo / 2
        If Bordo > 0 Then
            ' The box runs from the flipped top edge down by the converted height.
            Dim RectE As New iTextSharp.text.Rectangle(RectA.X, Top - RectA.Y, RectA.X + RectA.Width, Top - RectA.Y - RectA.Height)
            RectE.BorderColor = New BaseColor(ColoreBordo)
            RectE.BorderWidth = Bordo
            RectE.Border = iTextSharp.text.Rectangle.BOX
            Cb.Rectangle(RectE)
            Cb.Stroke()
        End If


        'Ora la scrittura ::::::::::::::::::::::::::::::::::::::::::::::::::

        Dim colText As New ColumnText(Cb)
        ' The GDI font's name, size and style are passed through; the style value is cast from the
        ' FontStyle flags.
        Dim FontP As New iTextSharp.text.Font(FontFactory.GetFont(FontA.Name, FontA.Size, FontA.Style, New BaseColor(Colore)))
        Dim Phrase As New Phrase(Testo, FontP)
        Dim iBordoUlt As Integer = 1

        ' The left edge is inset by the half-border plus one point, the right edge only by the
        ' half-border, so text clears the stroked frame.
        colText.SetSimpleColumn(RectA.X + Bordo + iBordoUlt, Top - RectA.Y, RectA.X + RectA.Width - Bordo, Top - RectA.Y - RectA.Height)
        colText.Alignment = 4
        ' A fixed leading of 0 and a multiplier of 1 make the line spacing equal the font size.
        colText.SetLeading(0, 1)
        colText.SetText(Phrase)
        colText.Go()
    End Sub
    Sub DrawImage(ByVal PercorsoImmagine As String, ByVal RectA As System.Drawing.Rectangle)
        RectA.X = RectA.X * 72 / 96
        RectA.Y = RectA.Y * 72 / 96
        RectA.Width = RectA.Width * 72 / 96
        RectA.Height = RectA.Height * 72 / 96
        Dim img As iTextSharp.text.Image
        img = iTextSharp.text.Image.GetInstance(PercorsoImmagine)

        ' ScaleToFit keeps the aspect ratio, so the image may be narrower or shorter than the box.
        img.ScaleToFit(RectA.Width, RectA.Height)
        ' The absolute position is the image's lower-left corner: Y 96 px and height 192 px give
        ' 842 - 72 - 144 = 626. A shrunk image therefore sits at the box's bottom-left.
        img.SetAbsolutePosition(RectA.X, Top - RectA.Y - RectA.Height)
        Me.Document.Add(img)
    End Sub
    Sub DrawLine(ByVal Spessore As Decimal, ByVal Colore As System.Drawing.Color, ByVal Xa As Integer, ByVal Ya As Integer, ByVal Xb As Integer, ByVal Yb As Integer)
        ' The parameters are Integer, so converted coordinates are rounded as in DrawText.
        Xa = Xa * 72 / 96
        Ya = Ya * 72 / 96
        Xb = Xb * 72 / 96
        Yb = Yb * 72 / 96
        Spessore = Spessore / 2
        ' This is the same direct content as Cb, fetched again from the writer.
        Dim cb1 As PdfContentByte = Writer.DirectContent
        cb1.SetRGBColorStroke(Colore.R, Colore.G, Colore.B)
        cb1.SetLineWidth(Spessore)
        cb1.MoveTo(Xa, Top - Ya)
        cb1.LineTo(Xb, Top - Yb)
        cb1.Stroke()
    End Sub

    Sub AddPage()

        Document.NewPage()
    End Sub
    ''' <summary>
    ''' Returns -1 when no reader is open, because the Reader access then throws.
    ''' </summary>
    Function TotPagine() As Integer
        Try
            TotPagine = Reader.NumberOfPages
        Catch ex As Exception
            TotPagine = -1
        End Try
    End Function
#Region "Manipolazione Pdf"
    Sub CopiaPaginaSuNuovoPDF(ByVal FileOrigine As String, ByVal FileDestinazione As String, ByVal nPag As Integer)
        Dim srcReader As PdfReader = New PdfReader(FileOrigine)

        ' step 1: creation of a document-object
        Dim destDocument As Document = New Document()

        ' step 2:
        ' we create a writer that listens to the document
        ' and directs a PDF-stream to a file
        Dim DestFs As New FileStream(FileDestinazione, FileMode.Create), destWriter As PdfWriter = PdfWriter.GetInstance(destDocument, DestFs)
        destWriter.Info.Put(New PdfName("Producer"), New PdfString("McPdf"))

        ' step 3: we open the document
        destDocument.Open()

        ' nPag is 1-based and the page is stamped at the origin of a default-size page.
        Dim page As PdfImportedPage = destWriter.GetImportedPage(srcReader, nPag)

        destWriter.DirectContent.AddTemplate(page, 0, 0)


        ' step 5: we close the document
        destDocument.Close()
        ' The document is closed before the writer and the stream, and the source reader is closed
        ' last.
        destWriter.Close() : DestFs.Close()
        srcReader.Close()

    End Sub
    Sub MergePDF(ByVal FileOrigine As String, ByVal FileDestinazione As String)
        Dim Temp As String
        Dim i As Integer

        ' Pages are assembled in a fixed temporary file, then copied over the destination.
        Temp = (Environ$("Temp") & "\" _
                    & "ArcDoc2TmpMerge.pdf")

        Dim doc As Document = New Document(PageSize.A4)
        Dim TmpFs As New FileStream(Temp, FileMode.Create), tmpWriter As PdfWriter = PdfWriter.GetInstance(doc, TmpFs)
        tmpWriter.Info.Put(New PdfName("Producer"), New PdfString("McPdf"))

        doc.Open()
        Dim tmpCb As PdfContentByte = tmpWriter.DirectContent
        Dim n As Integer

        Dim DestFile As PdfReader = Nothing
        ' Existing destination pages go first, so the source pages are appended after them.
        If File.Exists(FileDestinazione) Then

            DestFile = New PdfReader(FileDestinazione)
            n = DestFile.NumberOfPages
            For i = 1 To n
                Dim page As PdfImportedPage = tmpWriter.GetImportedPage(DestFile, i)
                doc.NewPage()
                tmpCb.AddTemplate(page, 0, 0)
            Next
        End If

        Dim FilePin As PdfReader = New PdfReader(FileOrigine)
        Dim n2 As Integer = FilePin.NumberOfPages
        For i = 1 To n2
            Dim page As PdfImportedPage = tmpWriter.GetImportedPage(FilePin, i)
            doc.NewPage()
            tmpCb.AddTemplate(page, 0, 0)
            ' Without a valid licence, each appended page gets a clickable text block in a fixed
            ' column near the top.
            If Ge.LicenzaValida(4) = False Then
                Dim MyColumntext As New ColumnText(tmpCb)
                Dim MyFontP As New iTextSharp.text.Font(FontFactory.GetFont("arial", 32, 1, New BaseColor(System.Drawing.Color.Blue)))

                Dim MyPhrase As New Phrase(" ", MyFontP)


                'Testo del link
                Dim MyAnchor As New Anchor("Per allegare documenti occorre la licenza ArcDoc" & vbCrLf & " con tale licenza non apparirà piu questa scritta sui prossimi documenti allegati", MyFontP)
                MyAnchor.Reference = "http://www.vendor-shop.example/ordini"

                'Inseriamo questa parte non vista di testo al paragrafo
                MyPhrase.Add(MyAnchor)

                'Definisci il tipo di colonna per completare e renderizzare correttamente il paragrafo
                MyColumntext.SetSimpleColumn(10, 700, 550, 500)
                MyColumntext.Alignment = 4
                MyColumntext.SetLeading(0, 1)
                MyColumntext.SetText(MyPhrase)

                'Renderizza le modifiche
                MyColumntext.Go()


            End If

        Next
        doc.Close()
        tmpWriter.Close() : TmpFs.Close()
        ' DestFile exists only when the destination existed; it must be closed to release the file
        ' before FileCopy overwrites it.
        If File.Exists(FileDestinazione) Then

            DestFile.Close()
        End If
        FilePin.Close()

        ' FileCopy replaces the destination with the merged temporary file.
        FileCopy(Temp, FileDestinazione)

    End Sub
    Sub DeletePage(ByVal Pagina As Integer, ByVal File As String)
        Dim Temp As String
        Dim i As Integer

        Temp = (Environ$("Temp") & "\" _
                    & "ArcDoc2TmpDelete.pdf")
        Dim doc As Document = New Document(PageSize.A4)
        Dim TmpFs As New FileStream(Temp, FileMode.Create), tmpWriter As PdfWriter = PdfWriter.GetInstance(doc, TmpFs)
        tmpWriter.Info.Put(New PdfName("Producer"), New PdfString("McPdf"))

        doc.Open()
        Dim tmpCb As PdfContentByte = tmpWriter.DirectContent
        ' Stays True only if no page was copied, i.e. the file had just the page being deleted.
        Dim NonVi As Boolean = True

        Dim srcReader As New PdfReader(File)
        Dim n As Integer = srcReader.NumberOfPages
        For i = 1 To n
            ' Pagina is 1-based: with 3 pages and Pagina 2, pages 1 and 3 are kept; an
            ' out-of-range Pagina keeps every page.
            If Pagina <> i Then
                Dim page As PdfImportedPage = tmpWriter.GetImportedPage(srcReader, i)
                doc.NewPage()
                tmpCb.AddTemplate(page, 0, 0)
                NonVi = False
            End If
        Next
        If NonVi = False Then
            doc.Close()
            tmpWriter.Close()
        End If
        TmpFs.Close()
        srcReader.Close()
        ' With pages left, the temporary file replaces the original; otherwise the original file
        ' is removed.
        If NonVi = False Then
            FileCopy(Temp, File)
        Else
            System.IO.File.Delete(File)
        End If


    End Sub
#End Region

    ''' <summary>
    ''' Stores the object used for the licence check in MergePDF.
    ''' </summary>
    Public Sub New(ByVal Gex)

        Ge = Gex

    End Sub
End Class
