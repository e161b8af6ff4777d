Imports System.IO
Imports BrariZa
Imports Xunit

Public Class McPdfClsTests

    ' Ge of the program: only what McPdfCls and ArcDoc ask of it.
    Public Class GeProva
        Public Function LicenzaValida(ByVal Tipo As Integer) As Boolean
            Return False
        End Function
        Public Function EsisteFile(ByVal Nome As String) As Boolean
            Return File.Exists(Nome)
        End Function
    End Class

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

    Private Shared Function Pagine(ByVal Nome As String) As Integer
        Dim Pdf As New McPdfCls(New GeProva)
        Pdf.ApreLettura(Nome)
        Pagine = Pdf.TotPagine
        Pdf.Chiudi()
    End Function

    <Fact>
    Public Sub ScriveUniscePaginaEElimina()
        Dim Dir = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        Environment.SetEnvironmentVariable("Temp", Dir)
        Dim Doc = Crea(Path.Combine(Dir, "doc.pdf"), 1)
        Dim Nuove = Crea(Path.Combine(Dir, "nuove.pdf"), 2)
        Assert.Equal(2, Pagine(Nuove))

        Dim Pdf As New McPdfCls(New GeProva)
        Pdf.MergePDF(Nuove, Doc)
        Assert.Equal(3, Pagine(Doc))
        Pdf.CopiaPaginaSuNuovoPDF(Doc, Path.Combine(Dir, "p2.pdf"), 2)
        Assert.Equal(1, Pagine(Path.Combine(Dir, "p2.pdf")))
        Pdf.DeletePage(1, Doc)
        Assert.Equal(2, Pagine(Doc))
    End Sub

    <Fact>
    Public Sub ArcDoc_TrovaIlDocumentoArchiviatoDelRecord()
        Dim Dir = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        Environment.SetEnvironmentVariable("Temp", Dir)
        Directory.CreateDirectory(Path.Combine(Dir, "Arc", "A", "7"))
        Crea(Path.Combine(Dir, "Arc", "A", "7", "15.pdf"), 1)
        Dim Doc As New ArcDoc
        Doc.Init(Path.Combine(Dir, "Arc"), New GeProva, "A", 7, 15, False, Nothing)
        Assert.True(Doc.EsisteNomePdf)
        Assert.Equal(1, Pagine(Doc.NomePdfTmp))
        Doc.Init(Path.Combine(Dir, "Arc"), New GeProva, "A", 7, 16, False, Nothing)
        Assert.False(Doc.EsisteNomePdf)
    End Sub

End Class
