Imports System.IO
Imports Xunit
Imports ComunicazioniAEdll

''' <summary>
''' The tests drive ComunFattureDll and ComunLiqIvaDLL on shown forms and answer their dialogs with
''' a timer. They then check the XML files written and the print preview left open.
''' </summary>
Public Class ComunicazioniTests
    ''' <summary>
    ''' The folder where the invoice-data XML files are expected. The trailing backslash lets file
    ''' names be appended directly.
    ''' </summary>
    Private ReadOnly DirArchivi As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\ComunicazioniAE\"

    ' Answers every message and file dialog that the control opens (the save dialog with its proposed
    ' name); the print preview stays open.
    Private Function Rispondi(Host As Form) As Timer
        ' The timer ticks on the UI message loop, so it keeps running while a modal dialog opened
        ' by the control is waiting.
        Dim T As New Timer With {.Interval = 200}
        AddHandler T.Tick, Sub()
                               ' The ToArray copy is needed because closing forms changes
                               ' OpenForms while the loop is still running.
                               For Each F As Form In Application.OpenForms.Cast(Of Form).ToArray
                                   ' The host form and the preview are skipped, so PagineStampate
                                   ' can still find the preview later.
                                   If F Is Host OrElse TypeOf F Is MpuRe2.FrmAnteprima Then Continue For
                                   ' Pressing a dialog's AcceptButton accepts whatever it
                                   ' proposes, such as the save dialog's name. Forms without an
                                   ' AcceptButton are simply closed.
                                   If F.AcceptButton IsNot Nothing Then CType(F.AcceptButton, Button).PerformClick() Else F.Close()
                               Next
                           End Sub
        T.Start()
        ' Returned so the caller can stop it once its action has finished.
        Return T
    End Function

    ' The pages of the print preview that the control opened, which is then closed.
    Private Function PagineStampate(Tipo As String) As Integer
        ' Single fails the test unless exactly one preview is open, and the preview's caption must
        ' name the report.
        Dim Anteprima As Form = Application.OpenForms.OfType(Of MpuRe2.FrmAnteprima)().Single()
        Assert.Equal(Tipo, Anteprima.Text)
        ' The page count is read from the FastReport preview control inside the preview form.
        PagineStampate = Anteprima.Controls.OfType(Of FastReport.Preview.PreviewControl)().Single().PageCount
        Anteprima.Close()
    End Function

    ' The control on a shown form, after importing the CSV file Nome with the DITTA line and these
    ' DTE lines.
    Private Function ImportaCsv(Nome As String, ParamArray Dte() As String) As ComunFattureDll
        Dim Csv As String = Path.Combine(Path.GetTempPath(), Nome)
        ' The file starts with the DITTA line, followed by each DTE line given, each ending in
        ' CRLF.
        File.WriteAllText(Csv, "DITTA;;;IT;01234567897;;Ditta Prova srl;;;;;;;;;" & vbCrLf & String.Concat(Dte.Select(Function(Riga) Riga & vbCrLf)))
        Dim F As New Form, C As New ComunFattureDll
        F.Controls.Add(C)
        F.Show()
        Dim T As Timer = Rispondi(F)
        ' OptDTEx is checked before the file name is filled in and the import is started.
        C.OptDTEx.Checked = True
        C.NomeFileCsvDaTalreDor.Text = Csv
        ' The click handler is called directly. Any dialog it opens is answered by the timer.
        C.pImportaCsv_Click(Nothing, Nothing)
        ' The timer is stopped before returning, and the form stays open for the caller to close.
        T.Stop()
        Return C
    End Function

    <Fact>
    Public Sub ComunFatture_CsvDiDueFatture_DiventaIlFileXml()
        Dim Csv As String = Path.Combine(Path.GetTempPath(), "TrasmFatt prova.CSV")
        File.WriteAllText(Csv, "DITTA;;;IT;01234567897;;Ditta Prova srl;;;;;;;;;" & vbCrLf &
            "DTE;IT;12345678903;;Bianchi srl;;;;;;;;;TD01;2018-01-15;2018-01-15;1;1000.00;22.00;;220.00;0.00;;I;" & vbCrLf &
            "DTE;;;BNCNNA75B41F205W;;Anna;Bianchi;;;;;;;TD04;2018-02-10;2018-02-10;2;500.00;10.00;;50.00;0.00;;;" & vbCrLf)
        ' The new file must carry the saved progressive plus one: for example, 41 saved gives a
        ' name ending in _DF_00042.xml.
        Dim Progressivo As Integer = Val(GetSetting("TalreDor", "Cartelle", "ProgressivoInvioFileFatture", "")) + 1
        Dim F As New Form, C As New ComunFattureDll, Fine As Boolean
        ' The confirm step must raise FineLavoro.
        AddHandler C.FineLavoro, Sub() Fine = True
        F.Controls.Add(C)
        F.Show()
        Dim T As Timer = Rispondi(F)
        C.OptDTEx.Checked = True
        C.NomeFileCsvDaTalreDor.Text = Csv
        C.pImportaCsv_Click(Nothing, Nothing)
        ' The timer is still running during the confirm step, so any dialog it opens is answered.
        CType(C.Controls.Find("pConferma", True)(0), Button).PerformClick()
        T.Stop()
        F.Close()

        Assert.True(Fine)
        Assert.Equal(1, PagineStampate("StTrasmDatiFatture"))
        Dim NomeXml As String = DirArchivi & "IT01234567897_DF_" & Format(Progressivo, "00000") & ".xml"
        ' The XML is loaded and both files are deleted before the checks, so a failed assertion
        ' does not leave them behind for the next run.
        Dim Dte As XElement = XDocument.Load(NomeXml).Root.Element("DTE")
        File.Delete(NomeXml)
        File.Delete(DirArchivi & Format(Progressivo, "00000") & ".DTEcomfat")
        Assert.Equal("01234567897", Dte.Element("CedentePrestatoreDTE").Descendants("IdCodice").Single.Value)
        ' There is one CessionarioCommittenteDTE per DTE line, in file order. The first identifies
        ' the buyer by IdCodice, the second only by CodiceFiscale.
        Dim Fatture = Dte.Elements("CessionarioCommittenteDTE").ToList
        Assert.Equal(2, Fatture.Count)
        Assert.Equal("12345678903", Fatture(0).Descendants("IdCodice").Single.Value)
        Assert.Equal("BNCNNA75B41F205W", Fatture(1).Descendants("CodiceFiscale").Single.Value)
        Assert.Equal({"TD01", "TD04"}, Fatture.Select(Function(x) x.Descendants("TipoDocumento").Single.Value))
        Assert.Equal({"2018-01-15", "2018-02-10"}, Fatture.Select(Function(x) x.Descendants("Data").Single.Value))
        ' The amounts keep the two decimals written in the CSV.
        Assert.Equal({"1000.00", "500.00"}, Fatture.Select(Function(x) x.Descendants("ImponibileImporto").Single.Value))
        Assert.Equal({"220.00", "50.00"}, Fatture.Select(Function(x) x.Descendants("Imposta").Single.Value))
    End Sub

    <Fact>
    Public Sub ComunFatture_FileDiAnnullamento_PortaIlProgressivoDelSuoNome()
        Dim F As New Form, C As New ComunFattureDll
        F.Controls.Add(C)
        F.Show()
        CType(C.Controls.Find("PivaAnnullamento", True)(0), BrariZa.iDatiText).Value = "01234567897"
        CType(C.Controls.Find("IdFileAnnullamento", True)(0), BrariZa.iDatiText).Value = "123456"
        Dim T As Timer = Rispondi(F)
        CType(C.Controls.Find("pAnnuallamento", True)(0), Button).PerformClick()
        T.Stop()
        F.Close()

        ' The setting is read after the click, with no +1: the cancellation file must use the
        ' progressive that was just saved.
        Dim Progressivo As Integer = Val(GetSetting("TalreDor", "Cartelle", "ProgressivoInvioFileFatture", ""))
        Dim NomeXml As String = DirArchivi & "IT01234567897_DF_" & Format(Progressivo, "00000") & ".xml"
        Dim Header As XElement = XDocument.Load(NomeXml).Root.Element("DatiFatturaHeader")
        File.Delete(NomeXml)
        ' ProgressivoInvio must hold the same number as the file name, but without the zero
        ' padding.
        Assert.Equal(CStr(Progressivo), Header.Element("ProgressivoInvio").Value)
    End Sub

    <Fact>
    Public Sub ComunFatture_CsvConEstensioneMinuscola_SiImporta()
        Dim C As ComunFattureDll = ImportaCsv("TrasmFatt minuscolo.csv", "DTE;IT;12345678903;;Bianchi srl;;;;;;;;;TD01;2018-01-15;2018-01-15;1;1000.00;22.00;;220.00;0.00;;I;")
        ' Descrizione must end with the CSV name without its lower-case extension.
        Assert.EndsWith("TrasmFatt minuscolo", CStr(CType(C.Controls.Find("Descrizione", True)(0), iDatiX).Value))
        C.FindForm().Close()
    End Sub

    <Fact>
    Public Sub ComunFatture_EliminaRigaConGrigliaOrdinata_TogliLaRigaAperta()
        Dim C As ComunFattureDll = ImportaCsv("TrasmFatt due.CSV",
            "DTE;IT;12345678903;;Bianchi srl;;;;;;;;;TD01;2018-01-15;2018-01-15;1;1000.00;22.00;;220.00;0.00;;I;",
            "DTE;IT;12345678903;;Bianchi srl;;;;;;;;;TD01;2018-01-16;2018-01-16;2;500.00;22.00;;110.00;0.00;;I;")
        ' pDatiFatture fills GrRighe with the imported invoices.
        CType(C.Controls.Find("pDatiFatture", True)(0), Button).PerformClick()
        Dim Grd As DataGridView = CType(C.Controls.Find("GrRighe", True)(0), DataGridView)
        ' The column 0 values are taken before sorting, so they are in import order.
        Dim Righe As Object() = Grd.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value).ToArray
        ' Sorted by Riga descending, the first grid row is the second invoice: that one is opened
        ' and deleted.
        Grd.Sort(Grd.Columns(0), ComponentModel.ListSortDirection.Descending)
        Grd.Rows(0).Selected = True
        ' A double click on cell 0,0 is simulated by invoking the protected
        ' OnCellMouseDoubleClick, which opens that row.
        GetType(DataGridView).GetMethod("OnCellMouseDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Grd, {New DataGridViewCellMouseEventArgs(0, 0, 0, 0, New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))})
        CType(C.Controls.Find("pEliminaRiga", True)(0), Button).PerformClick()
        ' Only the first-imported row may remain. This proves the deletion hit the opened row and
        ' not the row that held index 0 before sorting.
        Assert.Equal({Righe(0)}, Grd.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value))
        C.FindForm().Close()
    End Sub

    <Fact>
    Public Sub ComunLiqIva_CampiDellaLiquidazione_DiventanoIlFileXml()
        Dim Cartella As String = Path.Combine(Path.GetTempPath(), "ComunLiqIvaTest")
        ' The folder is emptied on every run, so the file search below can only find this test's
        ' file.
        If Directory.Exists(Cartella) Then Directory.Delete(Cartella, True)
        Directory.CreateDirectory(Cartella)
        Dim F As New Form, C As New ComunLiqIvaDLL
        F.Controls.Add(C)
        F.Show()
        C.Licenza.Text = "OK"
        C.CartComunLiqIva.Value = Cartella
        C.CodiceFornitura.Value = "IVP18"
        C.CodiceFiscale.Value = "01234567897"
        ' The year and the amounts are set as typed values, and the XML must carry them as text.
        C.AnnoImposta.Value = 2018
        C.PartitaIVA.Value = "01234567897"
        C.CFDichiarante.Value = "RSSMRA80A01H501U"
        C.CodiceCaricaDichiarante.Value = "1"
        C.FirmaDichiarazione.Value = True
        C.L1Mese.Value = "1"
        C.L1IvaEsigibile.Value = 1000D
        C.L1IvaDetratta.Value = 300D
        C.L1IvaDovuta.Value = 700D
        C.L1ImportoDaVersare.Value = 700D
        Dim T As Timer = Rispondi(F)
        ' pCreaFile writes the XML and opens the preview, while the timer answers any dialog along
        ' the way.
        C.pCreaFile.PerformClick()
        T.Stop()
        F.Close()

        Assert.Equal(1, PagineStampate("StComunicazLiqIva"))
        ' The part of the name after the prefix is not fixed, so the file is found by pattern, and
        ' Single requires exactly one match.
        Dim Xml As XDocument = XDocument.Load(Directory.GetFiles(Cartella, "IT01234567897_LI_*.xml").Single)
        ' Every element is in this namespace, so each lookup joins it to the local name.
        Dim Iv As XNamespace = "urn:www.agenziaentrate.gov.it:specificheTecniche:sco:ivp"
        Assert.Equal("IVP18", Xml.Descendants(Iv + "CodiceFornitura").Single.Value)
        Assert.Equal("RSSMRA80A01H501U", Xml.Descendants(Iv + "CodiceFiscaleDichiarante").Single.Value)
        Dim Frontespizio As XElement = Xml.Descendants(Iv + "Frontespizio").Single
        ' The FirmaDichiarazione value True must appear as 1.
        Assert.Equal({"01234567897", "2018", "01234567897", "RSSMRA80A01H501U", "1", "1"},
                     {"CodiceFiscale", "AnnoImposta", "PartitaIVA", "CFDichiarante", "CodiceCaricaDichiarante", "FirmaDichiarazione"}.Select(Function(n) Frontespizio.Element(Iv + n).Value))
        Dim Modulo As XElement = Xml.Descendants(Iv + "Modulo").Single
        ' The amounts are compared with Format 0.00 applied to the same values, so the expected
        ' decimal separator follows the current culture.
        Assert.Equal({"1", "1", Format(1000D, "0.00"), Format(300D, "0.00"), Format(700D, "0.00"), Format(700D, "0.00")},
                     {"NumeroModulo", "Mese", "IvaEsigibile", "IvaDetratta", "IvaDovuta", "ImportoDaVersare"}.Select(Function(n) Modulo.Element(Iv + n).Value))
        Directory.Delete(Cartella, True)
    End Sub
End Class
