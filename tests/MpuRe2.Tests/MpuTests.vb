Imports System.IO
Imports Xunit
Imports FastReport.Preview

''' <summary>
''' Each test drives Mpu through Apri, nested NuovaRiga/StCampo/FineRiga and FineStampa, then finds
''' the preview among the open forms; the Single() lookups need every earlier preview to be closed.
''' </summary>
Public Class MpuTests
    ' Without a company database Mpu reads the layout from <Tipo><Modello>.txt beside the program.
    Private Const Layout As String =
        "<Report><ReportPage><DataBand DataSource=""Dati0""><DataBand DataSource=""Dati1"">" &
        "<TextObject Width=""400"" Text=""[Dati1.Cliente] [Dati1.Importo]""/></DataBand></DataBand>" &
        "<PageFooterBand Height=""20""><TextObject Text=""Pagina [Page]""/></PageFooterBand></ReportPage></Report>"

    ' Three levels: each Dati1 row with its own Dati2 row, joined by the relation Mpu adds.
    Private Const LayoutDettaglio As String =
        "<Report><ReportPage><DataBand DataSource=""Dati0""><DataBand DataSource=""Dati1""><DataBand DataSource=""Dati2"">" &
        "<TextObject Width=""400"" Text=""[Dati1.Cliente] [Dati2.Articolo]""/></DataBand></DataBand></DataBand></ReportPage></Report>"

    ' Exports the preview's report to a PDF, closes the preview and gives the text of the first page.
    Private Shared Function TestoStampato(Anteprima As Form) As String
        ' A fixed path, overwritten by every call.
        Dim Pdf As String = Path.Combine(Path.GetTempPath(), "MpuRe2Test.pdf")
        Anteprima.Controls.OfType(Of PreviewControl)().Single().Report.Export(New FastReport.Export.Pdf.PDFExport(), Pdf)
        ' Closing the preview here keeps the next test's Single() lookup limited to its own
        ' preview.
        Anteprima.Close()
        Dim Reader As New iTextSharp.text.pdf.PdfReader(Pdf)
        ' The raw content stream of page 1 is decoded as Windows-1252, so the assertions find text
        ' only in the form the export writes into that stream.
        Dim Testo As String = Text.Encoding.GetEncoding(1252).GetString(Reader.GetPageContent(1))
        Reader.Close()
        Return Testo
    End Function

    <Fact>
    Public Sub FineStampa_TwiceOnTheSameInstance_KeepsEachRowWithItsOwnDetail()
        Dim Dir As String = Path.GetDirectoryName(GetType(MpuRe2.Mpu).Assembly.Location)
        ' Apri("TestDettaglio", "Base") reads this TestDettaglioBase.txt.
        File.WriteAllText(Path.Combine(Dir, "TestDettaglioBase.txt"), LayoutDettaglio)

        ' One instance prints twice, to show that the second print does not reuse the first
        ' print's detail rows.
        Dim St As New MpuRe2.Mpu
        For Stampa = 1 To 2
            St.Apri(Nothing, "TestDettaglio", "Base")
            For Each Cliente In {"Rossi", "Bianchi"}
                St.NuovaRiga()
                St.StCampo("Cliente", Cliente)
                ' A second NuovaRiga before FineRiga nests the Articolo row under the current
                ' Cliente row; the two FineRiga calls close the inner row first.
                St.NuovaRiga()
                St.StCampo("Articolo", "Art" & Cliente)
                St.FineRiga()
                St.FineRiga()
            Next
            St.FineStampa()
        Next

        Dim Anteprime = Application.OpenForms.OfType(Of MpuRe2.FrmAnteprima)().ToList()
        Assert.Equal(2, Anteprime.Count)
        ' Each FineStampa opened its own preview; only the second print's output is checked.
        Anteprime(0).Close()
        Dim Testo As String = TestoStampato(Anteprime(1))
        Assert.Contains("Rossi ArtRossi", Testo)
        Assert.Contains("Bianchi ArtBianchi", Testo)
        ' A row paired with the wrong detail row would produce this text.
        Assert.DoesNotContain("Rossi ArtBianchi", Testo)
    End Sub

    <Fact>
    Public Sub StCampo_DateWithAMask_PrintsDayMonthAndTwoDigitYear()
        Dim Dir As String = Path.GetDirectoryName(GetType(MpuRe2.Mpu).Assembly.Location)
        File.WriteAllText(Path.Combine(Dir, "TestElencoBase.txt"), Layout)

        Dim St As New MpuRe2.Mpu
        St.Apri(Nothing, "TestElenco", "Base")
        St.NuovaRiga()
        St.StCampo("Cliente", "Rossi Mario")
        ' #3/5/2007# is 5 March 2007, which the mask prints as 05/03/07.
        St.StCampo("Importo", #3/5/2007#, "dd/MM/yy")
        St.FineRiga()
        St.FineStampa()

        Assert.Contains("Rossi Mario 05/03/07", TestoStampato(Application.OpenForms.OfType(Of MpuRe2.FrmAnteprima)().Single()))
    End Sub

    <Fact>
    Public Sub StampaTabella_DateColumnWithANull_ShowsTheTable()
        Dim Db As New MdbSQL.Mdb
        ' Unlike the others, this test needs a server at 127.0.0.1.
        Db.Open(New MdbSQL.Mengine, "Data Source=127.0.0.1;Initial Catalog=master;User ID=sa;Password=x")
        Dim St As New MpuRe2.Mpu
        ' StampaTabella builds its own layout from the query, so no layout file is written; the
        ' first row's date is null.
        St.StampaTabella(Db, "select 'Rossi' as Cliente, cast(null as datetime) as Data union all select 'Bianchi', cast('20240305' as datetime)")
        Db.mClose()

        Dim Testo As String = TestoStampato(Application.OpenForms.OfType(Of MpuRe2.FrmAnteprima)().Single())
        Assert.Contains("Rossi", Testo)
        Assert.Contains("Bianchi", Testo)
    End Sub

    <Fact>
    Public Sub FineStampa_ShowsThePreview_AndThePrintReachesAPdf()
        Dim Dir As String = Path.GetDirectoryName(GetType(MpuRe2.Mpu).Assembly.Location)
        File.WriteAllText(Path.Combine(Dir, "TestElencoBase.txt"), Layout)

        Dim St As New MpuRe2.Mpu
        ' nPrimaPagina:=7 starts page numbering at 7, so the footer "Pagina [Page]" prints "Pagina
        ' 7" on the single page.
        St.Apri(Nothing, "TestElenco", "Base", nPrimaPagina:=7)
        For Each Cliente In {"Rossi Mario", "Bianchi Anna"}
            St.NuovaRiga()
            St.StCampo("Cliente", Cliente)
            St.StCampo("Importo", 12.5D)
            St.FineRiga()
        Next
        St.FineStampa()

        Dim Anteprima As Form = Application.OpenForms.OfType(Of MpuRe2.FrmAnteprima)().Single()
        Dim Pc As PreviewControl = Anteprima.Controls.OfType(Of PreviewControl)().Single()
        Assert.True(Anteprima.Visible)
        Assert.Equal(1, Pc.PageCount)

        Dim Testo As String = TestoStampato(Anteprima)
        ' The expected text uses the current culture's formatting of 12.5, for example "12,5"
        ' under Italian settings.
        Assert.Contains("Rossi Mario " & 12.5D.ToString(), Testo)
        Assert.Contains("Bianchi Anna " & 12.5D.ToString(), Testo)
        Assert.Contains("Pagina 7", Testo)
    End Sub
End Class
