Imports System.IO
Imports Xunit
Imports FastReport.Preview

Public Class MpuTests
    ' Without a company database Mpu reads the layout from <Tipo><Modello>.txt beside the program.
    Private Const Layout As String =
        "<Report><ReportPage><DataBand DataSource=""Dati0""><DataBand DataSource=""Dati1"">" &
        "<TextObject Width=""400"" Text=""[Dati1.Cliente] [Dati1.Importo]""/></DataBand></DataBand>" &
        "<PageFooterBand Height=""20""><TextObject Text=""Pagina [Page]""/></PageFooterBand></ReportPage></Report>"

    <Fact>
    Public Sub FineStampa_ShowsThePreview_AndThePrintReachesAPdf()
        Dim Dir As String = Path.GetDirectoryName(GetType(MpuRe2.Mpu).Assembly.Location)
        File.WriteAllText(Path.Combine(Dir, "TestElencoBase.txt"), Layout)

        Dim St As New MpuRe2.Mpu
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

        Dim Pdf As String = Path.Combine(Path.GetTempPath(), "MpuRe2Test.pdf")
        Pc.Report.Export(New FastReport.Export.Pdf.PDFExport(), Pdf)
        Anteprima.Close()
        Dim Reader As New iTextSharp.text.pdf.PdfReader(Pdf)
        Dim Testo As String = Text.Encoding.GetEncoding(1252).GetString(Reader.GetPageContent(1))
        Reader.Close()
        Assert.Contains("Rossi Mario " & 12.5D.ToString(), Testo)
        Assert.Contains("Bianchi Anna " & 12.5D.ToString(), Testo)
        Assert.Contains("Pagina 7", Testo)
    End Sub
End Class
