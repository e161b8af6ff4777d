Imports System.IO
Imports BrariZa
Imports Xunit

Public Class McPdfClsTests

    ' Ge of the program: only what McPdfCls and ArcDoc ask of it.
    Public Class GeProva
        ''' <summary>
        ''' Always False, so no licence type ever counts as valid.
        ''' </summary>
        Public Function LicenzaValida(ByVal Tipo As Integer) As Boolean
            Return False
        End Function
        ''' <summary>
        ''' Answers from the real file system.
        ''' </summary>
        Public Function EsisteFile(ByVal Nome As String) As Boolean
            Return File.Exists(Nome)
        End Function
    End Class

    ''' <summary>
    ''' Writes a PDF with the given number of pages, each holding its page number and a red line.
    ''' AddPage is called only before pages 2 and above, so the file opened by ApreScrittura is
    ''' expected to start with one page.
    ''' </summary>
    Private Shared Function Crea(ByVal Nome As String, ByVal Pagine As Integer) As String
        Dim Pdf As New McPdfCls(New GeProva)
        Pdf.ApreScrittura(Nome)
        For i = 1 To Pagine
            If i > 1 Then Pdf.AddPage()
            Pdf.DrawText("Pagina " & i, New Rectangle(10, 10, 300, 40), New Font("Arial", 10), Color.Black, 1, Color.Blue)
            Pdf.DrawLine(1, Color.Red, 10, 60, 300, 60)
        Next
        Pdf.Chiudi()
        Return Nome
    End Function

    ''' <summary>
    ''' Opens the file only to read TotPagine and closes it before returning the count.
    ''' </summary>
    Private Shared Function Pagine(ByVal Nome As String) As Integer
        Dim Pdf As New McPdfCls(New GeProva)
        Pdf.ApreLettura(Nome)
        Pagine = Pdf.TotPagine
        Pdf.Chiudi()
    End Function

    <Fact>
    Public Sub ScriveUniscePaginaEElimina()
        Dim Dir = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        ' The Temp environment variable points at this test's own random folder before any
        ' McPdfCls call, so anything placed through that variable stays apart from other tests.
        Environment.SetEnvironmentVariable("Temp", Dir)
        Dim Doc = Crea(Path.Combine(Dir, "doc.pdf"), 1)
        Dim Nuove = Crea(Path.Combine(Dir, "nuove.pdf"), 2)
        Assert.Equal(2, Pagine(Nuove))

        Dim Pdf As New McPdfCls(New GeProva)
        ' Appends the two pages of Nuove to Doc, which grows from 1 to 1 + 2 = 3 pages.
        Pdf.MergePDF(Nuove, Doc)
        Assert.Equal(3, Pagine(Doc))
        ' Page 2 of Doc is copied into p2.pdf, a new file that must hold exactly one page.
        Pdf.CopiaPaginaSuNuovoPDF(Doc, Path.Combine(Dir, "p2.pdf"), 2)
        Assert.Equal(1, Pagine(Path.Combine(Dir, "p2.pdf")))
        ' Removing page 1 leaves 3 − 1 = 2 pages.
        Pdf.DeletePage(1, Doc)
        Assert.Equal(2, Pagine(Doc))
    End Sub

    ' Eliminata l'unica pagina, il file se ne va e il temporaneo resta libero per l'eliminazione
    ' successiva.
    <Fact>
    Public Sub DeletePage_UnicaPagina_LiberaIlTemporaneo()
        Dim Dir = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        Environment.SetEnvironmentVariable("Temp", Dir)
        Dim Uno = Crea(Path.Combine(Dir, "uno.pdf"), 1), Due = Crea(Path.Combine(Dir, "due.pdf"), 2)
        Dim Pdf As New McPdfCls(New GeProva)
        ' When the only page is removed, the file itself must disappear.
        Pdf.DeletePage(1, Uno)
        Assert.False(File.Exists(Uno))
        ' This second deletion runs in the same Temp folder right after the first, and the
        ' two-page file must end with one page.
        Pdf.DeletePage(1, Due)
        Assert.Equal(1, Pagine(Due))
    End Sub

    <Fact>
    Public Sub ArcDoc_TrovaIlDocumentoArchiviatoDelRecord()
        Dim Dir = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        Environment.SetEnvironmentVariable("Temp", Dir)
        ' The archive layout the test relies on is Arc, then the Tipo, then the second number,
        ' then the third number with .pdf; here that means A, 7 and 15.
        Directory.CreateDirectory(Path.Combine(Dir, "Arc", "A", "7"))
        Crea(Path.Combine(Dir, "Arc", "A", "7", "15.pdf"), 1)
        Dim Doc As New ArcDoc
        Doc.Init(Path.Combine(Dir, "Arc"), New GeProva, "A", 7, 15, False, Nothing)
        Assert.True(Doc.EsisteNomePdf)
        ' NomePdfTmp must name a readable PDF that holds the archived document's single page.
        Assert.Equal(1, Pagine(Doc.NomePdfTmp))
        ' Record 16 has no file, so the same ArcDoc must now report that none exists.
        Doc.Init(Path.Combine(Dir, "Arc"), New GeProva, "A", 7, 16, False, Nothing)
        Assert.False(Doc.EsisteNomePdf)
    End Sub

    ' Two records of the same Tipo open at once: the second Init leaves the first one's document.
    <Fact>
    Public Sub ArcDoc_DueControlliDelloStessoTipo_TengonoCiascunoIlSuo()
        Dim Dir = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        Environment.SetEnvironmentVariable("Temp", Dir)
        Directory.CreateDirectory(Path.Combine(Dir, "Arc", "A", "7"))
        Crea(Path.Combine(Dir, "Arc", "A", "7", "15.pdf"), 1)
        Dim Doc1 As New ArcDoc, Doc2 As New ArcDoc
        Doc1.Init(Path.Combine(Dir, "Arc"), New GeProva, "A", 7, 15, False, Nothing)
        ' Doc2 is given record 16, which has no file. Doc1's temporary PDF must still hold record
        ' 15's page afterwards.
        Doc2.Init(Path.Combine(Dir, "Arc"), New GeProva, "A", 7, 16, False, Nothing)
        Assert.Equal(1, Pagine(Doc1.NomePdfTmp))
    End Sub

    ' Un .docx (i suoi paragrafi in word/document.xml) diventa un PDF con il suo testo.
    <Fact>
    Public Sub ConvertWordToPdf_IlPdfHaIParagrafiDelDocumento()
        Dim Dir = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        ' Builds a minimal .docx: a zip containing only word/document.xml, with two paragraphs.
        ' The second paragraph is split into two runs.
        Using Z = IO.Compression.ZipFile.Open(Path.Combine(Dir, "lettera.docx"), IO.Compression.ZipArchiveMode.Create), W As New StreamWriter(Z.CreateEntry("word/document.xml").Open())
            W.Write("<w:document xmlns:w=""http://schemas.openxmlformats.org/wordprocessingml/2006/main""><w:body><w:p><w:r><w:t>Gentile cliente,</w:t></w:r></w:p><w:p><w:r><w:t>la fattura è </w:t></w:r><w:r><w:t>pagata.</w:t></w:r></w:p></w:body></w:document>")
        End Using
        Assert.True(New McConversion().ConvertWordToPdf(Path.Combine(Dir, "lettera.docx"), Path.Combine(Dir, "lettera.pdf")))
        ' Reads page 1's raw content stream, decoded as Windows-1252 so the accented letter
        ' compares correctly. Text shows there as literal strings in parentheses.
        Dim Testo = Text.Encoding.GetEncoding(1252).GetString(New iTextSharp.text.pdf.PdfReader(Path.Combine(Dir, "lettera.pdf")).GetPageContent(1))
        Assert.Contains("(Gentile cliente,)", Testo)
        ' The two runs of the second paragraph must come out joined as one string.
        Assert.Contains("(la fattura è pagata.)", Testo)
    End Sub

End Class
