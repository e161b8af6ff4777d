' Imports data from another accounting archive into the current company database, driven by this
' form's controls. ArticoliRitenuta reads the source Articoli and MOVIMENTI tables for the
' selected year. For each source document it turns the rows with tiporiga 6 or 7 into a new
' ARTICOLI header with renumbered MOVIMENTI rows, and it returns how many documents it wrote.
' pSoloCespiti_Click takes the .INI chosen in the list that ComboDitte_Enter fills, derives
' NomeFileCont32 from the file's CONTABILITA= line and opens the report writer Fi. It then clears
' the fixed-asset tables and runs Categoriecespiti and Cespiti in that order. MemLog writes every
' message to Fi, so Fi must be open before any import step logs.
Partial Public Class zImportazioni
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' NArticolo is the last registration number the caller has already used; it grows by one for
    ''' each document that passes every check, so the first imported document gets NArticolo+1. The
    ''' return value counts the documents for which an ARTICOLI row was written.
    ''' </summary>
    Public Function ArticoliRitenuta(ByVal NArticolo As Long) As Long
        Dim StrC As String, StrS As String
        Dim D As DataTable
        StrC = StrCon & NomeFileCont32
        StrS = StrCon & NomeFileScad32
        D = EN.ConverteInDataTable(StrC, "Articoli")
        Dim DvDoc As New DataView(D)
        ' Only source documents of the chosen year with a non-empty RIVA are candidates, and they
        ' are processed in numdoc order.
        DvDoc.RowFilter = Ge.Cw("ANNO", "=", AnnoX.Value) & " and RIVA<>''"
        DvDoc.Sort = "numdoc"
        Dim MSono As Boolean, MSocChiusa As Boolean, Causale As String, CausaleRiga As String, Descrizione As String, DescrizioneEff As Boolean, Testo As String
        Dim DvMov As DataView
        Dim J As Integer
        Dim MovTmp As DataTable = EN.ConverteInDataTable(StrC, "MOVIMENTI")
        Dim ScaTmp As DataTable = EN.ConverteInDataTable(StrS, "SCADENZE")
        Dim nArti As Integer, nMov As Long, NScad As Long, NScadVa As Long, Conta As Integer
        Dim RsArticolo As New MdbSQL.Recordset()
        ' Each recordset is opened with a filter that matches no rows, so it starts empty and is
        ' used only to append new rows through AddNew and Update.
        RsArticolo.Open(db, "SELECT * FROM ARTICOLI WHERE 1=0", False, "", Nothing, False, False, Nothing, 30)
        Dim RsMovimenti As New MdbSQL.Recordset()
        RsMovimenti.Open(db, "SELECT * FROM MOVIMENTI WHERE 1=0", False, "", Nothing, False, False, Nothing, 30)
        Dim RsIva As New MdbSQL.Recordset()
        RsIva.Open(db, "SELECT * FROM MOVIVA WHERE 1=0", False, "", Nothing, False, False, Nothing, 30)
        Dim RsScadenze As New MdbSQL.Recordset()
        RsScadenze.Open(db, "SELECT * FROM SCADENZE WHERE 1=0", False, "", Nothing, False, False, Nothing, 30)
        ' The counters start at the highest existing NPROT for the year and the highest nl in
        ' movimenti; each new row takes the counter plus one, so numbering continues after the
        ' existing data.
        nArti = db.UltimoValore("articoli", "NPROT", {"Anno", AnnoX.Value}, False)
        nMov = db.UltimoValore("movimenti", "nl", New Object() {}, False)
        NScad = db.UltimoValore("moviva", "nl", New Object() {}, False)
        NScadVa = db.UltimoValore("moviva", "nl", New Object() {}, False)
        DvMov = New DataView(MovTmp)
        For Dc As Integer = 0 To DvDoc.Count - 1
            ' Keeps only this document's rows of the same year with tiporiga 6 or 7; a document
            ' without such rows is skipped without a log line.
            DvMov.RowFilter = Ge.Cw("ANNO", "=", AnnoX.Value) & " and " & Ge.Cw("numdoc", "=", DvDoc.Item(Dc).Item("numdoc")) & " and tiporiga>=6 and tiporiga<=7"
            DvMov.Sort = "NUMDOC"
            If DvMov.Count = 0 Then Continue For
            ' A document whose registration date falls in another year is logged and skipped, even
            ' though its ANNO matches.
            If Year(DvDoc.Item(Dc).Item("Dt")) <> AnnoX.Value Then
                MemLog("***   NON IMPORTATO : data registrazione " & Year(DvDoc.Item(Dc).Item("Dt")).ToString & " diversa da anno " & AnnoX.Value.ToString, DvDoc.Item(Dc).Item("NUMDOC"))
                Continue For
            End If
            ' Per-document state: MSocChiusa and DescrizioneEff start True and are cleared by the
            ' next loop as soon as a row's causale or description differs from the first row's;
            ' Causale stays 0000 unless all causali agree.
            MSono = False : MSocChiusa = True : Causale = "0000" : CausaleRiga = "" : Descrizione = "" : DescrizioneEff = True
            Testo = ""
            For J = 0 To DvMov.Count - 1
                ' Testo and CausaleRiga hold the first row's values; for example, causali A, A, B
                ' leave CausaleRiga at A but set MSocChiusa False.
                If Testo = "" Then Testo = DvMov.Item(J).Item("Descrizione")
                If Testo <> DvMov.Item(J).Item("Descrizione") Then DescrizioneEff = False
                If CausaleRiga = "" Then CausaleRiga = DvMov.Item(J).Item("Causale")
                If CausaleRiga <> DvMov.Item(J).Item("Causale") Then MSocChiusa = False
                Select Case J
                    Case Else
                        Dim lazioni As Boolean = False
                        ' Any row whose account is missing from anagrafiche abandons the whole
                        ' document by jumping to the label before Next, so no row or header is
                        ' written and NArticolo is not advanced.
                        If Not db.Esiste("anagrafiche", {"cfp", DvMov.Item(J).Item("CFP"), "cod", DvMov.Item(J).Item("Conto")}) Then
                            MemLog("***   conto " + DvMov.Item(J).Item("CFP") + DvMov.Item(J).Item("Conto") + " non esistente: la registrazione non viene importata", DvDoc.Item(Dc).Item("NUMDOC"), DvDoc.Item(Dc).Item("Riva"), DvDoc.Item(Dc).Item("NProt"))
                            lazioni = True
                        End If
                        If lazioni Then GoTo ProssimaRegistrazione
                End Select
            Next J
            ' The header description is the shared row text only when every row has the same text;
            ' otherwise it stays empty and each row carries its own text.
            If DescrizioneEff Then Descrizione = Testo
            If MSocChiusa Then
                Causale = CausaleRiga
            Else
                MemLog("      ci sono diverse causali, sulla registrazone viene inserita la causale 0000 e nel campo descrizione aggiuntiva delle righe viene inserita la causale", DvDoc.Item(Dc).Item("NUMDOC"), DvDoc.Item(Dc).Item("Riva"), DvDoc.Item(Dc).Item("NProt"))
            End If
            ' With mixed causali the value checked here is 0000; a missing causale logs and skips
            ' the document before any movement row is written.
            If Not db.Esiste("causaliart", {"cod", Causale}) Then MemLog("      causale " + Causale + " non esistente", DvDoc.Item(Dc).Item("NUMDOC"), DvDoc.Item(Dc).Item("Riva"), DvDoc.Item(Dc).Item("NProt")) : Continue For
            NArticolo = NArticolo + 1
            For J = 0 To DvMov.Count - 1
                RsMovimenti.AddNew()
                RsMovimenti.Item("Anno").Value = DvMov.Item(J).Item("Anno")
                RsMovimenti.Item("Articolo").Value = NArticolo
                Dim TipoRiga As Object = DvMov.Item(J).Item("TipoRiga")
                Select Case TipoRiga
                    Case 6 To 7
                        ' Every row here has tiporiga 6 or 7 because of the filter, so each one is
                        ' stored as tiporiga 0 and keeps its position.
                        RsMovimenti.Item("TipoRiga").Value = 0
                        RsMovimenti.Item("Posi").Value = DvMov.Item(J).Item("posi")
                End Select
                RsMovimenti.Item("CFP").Value = DvMov.Item(J).Item("CFP")
                RsMovimenti.Item("Conto").Value = DvMov.Item(J).Item("Conto")
                RsMovimenti.Item("ImpoDare").Value = DvMov.Item(J).Item("ImpoDare")
                RsMovimenti.Item("ImpoAvere").Value = DvMov.Item(J).Item("ImpoAvere")
                ' A counterpart account is copied only if it exists in anagrafiche; an unknown one
                ' is logged and blanked while the row is still imported. An empty source value
                ' leaves both target fields unset.
                If DvMov.Item(J).Item("ContoControp") <> "" Then
                    If Not db.Esiste("anagrafiche", {"cfp", DvMov.Item(J).Item("CFPControp"), "cod", DvMov.Item(J).Item("ContoControp")}) Then
                        MemLog("      conto controp. " + DvMov.Item(J).Item("CFPControp") + DvMov.Item(J).Item("ContoControp") + " non esistente", DvDoc.Item(Dc).Item("NUMDOC"), DvDoc.Item(Dc).Item("Riva"), DvDoc.Item(Dc).Item("NProt"))
                        RsMovimenti.Item("CFPControp").Value = ""
                        RsMovimenti.Item("ContoControp").Value = ""
                    Else
                        RsMovimenti.Item("CFPControp").Value = DvMov.Item(J).Item("CFPControp")
                        RsMovimenti.Item("ContoControp").Value = DvMov.Item(J).Item("ContoControp")
                    End If
                End If
                RsMovimenti.Item("DiversiControp").Value = DvMov.Item(J).Item("DiversiControp")
                RsMovimenti.Item("PosiRigaIva").Value = 0
                RsMovimenti.Item("Rit").Value = ""
                nMov = nMov + 1
                RsMovimenti.Item("nl").Value = nMov
                Dim Desc As String = ""
                ' With mixed causali, the row text starts with the row's causale code and its
                ' description from causaliart; with differing descriptions, the row's own text
                ' follows on a new line. Example: causale 0123 described as X and row text Y gives
                ' "0123 X", CRLF, "Y". The result is cut to 255 characters.
                If Not MSocChiusa Then
                    Desc = DvMov.Item(J).Item("causale") + " " + db.RicTabN("causaliart", "descrizione", {"cod", DvMov.Item(J).Item("causale")})
                End If
                If Not DescrizioneEff Then
                    If Desc <> "" Then Desc = Desc & vbCrLf
                    Desc = Desc + DvMov.Item(J).Item("Descrizione")
                End If
                RsMovimenti.Item("Descrizione").Value = Mid(Desc, 1, 255)
                RsMovimenti.Update()
                MSono = True
            Next
            MovTmp.Dispose()
            ' MSono is set whenever the movement loop ran, so the header is written after its rows
            ' and carries the same NArticolo.
            If MSono Then
                RsArticolo.AddNew()
                RsArticolo.Item("Anno").Value = DvDoc.Item(Dc).Item("Anno")
                RsArticolo.Item("Articolo").Value = NArticolo
                RsArticolo.Item("Dt").Value = DvDoc.Item(Dc).Item("Dt")
                RsArticolo.Item("CausaleArt").Value = Causale
                RsArticolo.Item("Riva").Value = ""
                nArti = nArti + 1
                RsArticolo.Item("NProt").Value = nArti
                RsArticolo.Item("Est").Value = ""
                If DvDoc.Item(Dc).Item("Nfat") <> "" Then RsArticolo.Item("NDoc").Value = DvDoc.Item(Dc).Item("Nfat") Else RsArticolo.Item("NDoc").Value = ""
                RsArticolo.Item("DtDoc").Value = DvDoc.Item(Dc).Item("Dtfat")
                ' A source document date equal to Ge.Dt010180 is replaced by the registration
                ' date.
                If RsArticolo.Item("DtDoc").Value = Ge.Dt010180 Then RsArticolo.Item("DtDoc").Value = DvDoc.Item(Dc).Item("Dt")
                RsArticolo.Item("CFP").Value = DvDoc.Item(Dc).Item("CFP")
                RsArticolo.Item("Conto").Value = DvDoc.Item(Dc).Item("Conto")
                ' The CFPd/Contod pair repeats the document's CFP and Conto, while CFPa/Contoa
                ' come from the source's own fields.
                RsArticolo.Item("CFPd").Value = DvDoc.Item(Dc).Item("CFP")
                RsArticolo.Item("Contod").Value = DvDoc.Item(Dc).Item("Conto")
                RsArticolo.Item("CFPa").Value = DvDoc.Item(Dc).Item("CFPa")
                RsArticolo.Item("Contoa").Value = DvDoc.Item(Dc).Item("Contoa")
                RsArticolo.Item("NotaVar").Value = "0"
                RsArticolo.Item("Descrizione").Value = Descrizione
                RsArticolo.Item("Pagamento").Value = ""
                RsArticolo.Item("Ep").Value = False
                RsArticolo.Item("TipoArtCorrelato").Value = ""
                RsArticolo.Item("RegistrazioniCorrelate").Value = ""
                RsArticolo.Item("DaScadAP").Value = ""
                RsArticolo.Update()
                Conta = Conta + 1 : Label1.Text = "RITENUTE ACCONTO " + Conta.ToString : Label1.Refresh()
            End If
ProssimaRegistrazione:
        Next
        DvMov.Dispose()
        RsMovimenti.Dispose() : RsIva.Dispose() : RsScadenze.Dispose() : RsArticolo.Dispose() : DvDoc.Dispose() : D.Dispose()
        ' If Conta treats a non-zero count as True, so the summary is logged only when at least
        ' one document was imported.
        If Conta Then MemLog("Importazione registrazioni di 'ritenute acconto' incluse nella registrazione fatture (importate in scritture separate dalle fatture):  n.rec.importati " + Conta.ToString)
        Return Conta
    End Function
    Private Sub AnnoX_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles AnnoX.Trovato
    End Sub
    ''' <summary>
    ''' Builds a prefix from the identifiers that are non-zero or non-empty, adds the message and
    ''' writes the line to Fi. Example: Articolo 12, Riva "A", NProt 0 gives " n.registrazione 12
    ''' registro iva A &lt;message&gt;". Testo always holds at least a space, so the box appears
    ''' whenever VisualizzoMessaggi is set, even for MemLog("").
    ''' </summary>
    Private Sub MemLog(ByVal Stringa As String, Optional ByVal Articolo As Long = 0, Optional ByVal Riva As String = "", Optional ByVal NProt As Long = 0)
        Dim Testo As String = ""
        If Articolo <> 0 Then
            Testo = Testo + " n.registrazione " + Articolo.ToString
        End If
        If Riva <> "" Then
            Testo = Testo + " registro iva " + Riva
        End If
        If NProt <> 0 Then
            Testo = Testo + " n.protocollo " + NProt.ToString
        End If
        Testo = Testo + " " + Stringa
        Fi.WriteLine(Testo)
        If VisualizzoMessaggi.Value = True And Testo <> "" Then
            MsgBox(Testo, MsgBoxStyle.Information)
        End If
    End Sub

    ''' <summary>
    ''' Switches modes: when SoloCliForProdotti is set, the account panel is enabled while the year
    ''' controls and ImportaRegistrazioni are disabled; clearing it reverses each of them.
    ''' </summary>
    Private Sub SoloCliFor_zChange(ByVal Valore As Object, ByVal ValorePrec As Object) Handles SoloCliForProdotti.zChange
        If SoloCliForProdotti.Value = True Then
            PanelContiRiep.Enabled = True
            AnnoX.Enabled = False : Label4.Enabled = False : Label5.Enabled = False
            ImportaRegistrazioni.Enabled = False
        Else
            PanelContiRiep.Enabled = False
            AnnoX.Enabled = True : Label4.Enabled = True : Label5.Enabled = True
            ImportaRegistrazioni.Enabled = True
        End If
    End Sub
    Private Sub Sfoglia1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Sfoglia1.Click
        Dim Cartella As String
        ' An empty result from the folder browser leaves CartellaTI unchanged.
        Cartella = Ge.SfogliaCartelle(CartellaTI.Value, "")
        If Cartella <> "" Then CartellaTI.Value = Cartella
    End Sub
    Private Sub ComboDitte_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboDitte.Enter
        Dim Riferimento As String = ""
        ' Recomputed each time the list is entered; pSoloCespiti_Click later builds the path of
        ' the selected .INI from this folder.
        CartellaTIContabilita = CartellaTI.Value + "\contabilita"
        ComboDitte.Items.Clear()
        Try
            ' The name after the folder's separator, '/' under Mono, and any case of .ini (Mono's
            ' "*.ini" would miss an archive's EDITTA.INI).
            For Each foundFile As String In IO.Directory.GetFiles(CartellaTIContabilita).Where(Function(F) F.ToUpper.EndsWith(".INI"))
                ' The first file found becomes the preselected item; names are upper-cased so the
                ' later searches for ".INI" in the selected name match.
                If Riferimento = "" Then Riferimento = IO.Path.GetFileName(foundFile).ToUpper
                ComboDitte.Items.Add(IO.Path.GetFileName(foundFile).ToUpper)
            Next
        Catch exc As System.Exception
            ' Any exception, such as a missing folder, shows this message and leaves the list
            ' empty.
            MsgBox("non è stata selezionata una cartella esistente", MsgBoxStyle.Information)
        End Try
        If Not ComboDitte.Items.Count = 0 Then
            ComboDitte.SelectedItem = Riferimento
        End If
    End Sub

    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label4.Click

    End Sub

    Private Sub SoloCliForProdotti_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles SoloCliForProdotti.zLeave

    End Sub

    Private Sub McHelp1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles McHelp1.Load

    End Sub
    Private Sub pSoloCespiti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pSoloCespiti.Click
        Dim NomeFile As String, S As String
        ' Import is refused when the current company directory's name contains the literal tested
        ' here.
        If UCase(FunzioniComuni.DbDitta.DirDittaCorrente).Contains("DITTAESEMPIO") Then
            MsgBox("Sulla ditta " + FunzioniComuni.DbDitta.DirDittaCorrente + " non è consentita l'importazione", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Not Ge.EsisteFile(CartellaTIContabilita + "\" + ComboDitte.SelectedItem) Then
            MsgBox("Non è stata selezionata una ditta valida (file " + CartellaTIContabilita + "\" + ComboDitte.SelectedItem + " non esistente)", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' File number 1 must start with a line [ARCHIVI] followed by a line CONTABILITA=<path>;
        ' every early exit closes it.
        FileOpen(1, CartellaTIContabilita + "\" + ComboDitte.SelectedItem, OpenMode.Binary)
        Try
        S = LineInput(1)
        If UCase(S) <> "[ARCHIVI]" Then MsgBox("file incompatibile", MsgBoxStyle.Information) : FileClose(1) : Exit Sub
        S = LineInput(1)
        If UCase(Mid(S, 1, 12)) <> "CONTABILITA=" Then MsgBox("file incompatibile", MsgBoxStyle.Information) : FileClose(1) : Exit Sub
        ' A value with no backslash is a bare file name, looked up in a folder named after the
        ' .INI beside the contabilita folder. Example: C:\X\contabilita, ABC.INI and dati.mdb give
        ' C:\X\ABC\dati.mdb. Otherwise the value after the 12-character key is used as a full
        ' path.
        If S.LastIndexOf("\") = -1 Then
            NomeFileCont32 = Mid(CartellaTIContabilita, 1, CartellaTIContabilita.ToString.LastIndexOf("\")) + "\" + Mid(ComboDitte.SelectedItem, 1, ComboDitte.SelectedItem.ToString.LastIndexOf(".INI")) + "\" + Mid(S, 13, 1000)
        Else
            NomeFileCont32 = Mid(S, 13, 1000)
        End If
        FileClose(1)
        Catch ex As IO.EndOfStreamException
            FileClose(1)
            MsgBox("file incompatibile", MsgBoxStyle.Information)
            Exit Sub
        End Try
        If Not Ge.EsisteFile(NomeFileCont32) Then MsgBox("Il file " + NomeFileCont32 + " non esiste", MsgBoxStyle.Information) : Exit Sub
        If PreparaMdbOrigineAccess2000(False) = False Then Exit Sub
        Try
            ' The first read of the source archive; if it fails, a message is shown and the import
            ' stops before any table is cleared.
            LeggeAnniVecchio()
        Catch exc As Exception
            MsgBox("Impossibile aprire " + NomeFileCont32 + Chr(10) + "potrebbe essere protetto da password, un file non valido oppure Access 97 non convertibile su questo PC", MsgBoxStyle.Information)
            Exit Sub
        End Try
        ' The default button is No; only an explicit Yes deletes the existing Cespiti and
        ' MovCesp_r rows.
        If MsgBox("Atenzione: nelle tabelle Cespiti ,MovCesp_r e CategorieCespiti verranno cancellati e sostituiti i dati" + Chr(13) + Chr(10) + "proseguo ugualmente", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
            ' The report goes to the user's documents folder as "Importazione <company>.txt" and
            ' replaces any earlier report of that name.
            NomeFile = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) + "\Importazione " + Mid(ComboDitte.SelectedItem, 1, ComboDitte.SelectedItem.ToString.LastIndexOf(".INI")) + ".txt"
            Cursor = Cursors.WaitCursor
            db.Execute("delete from Cespiti where 1=1", True)
            db.Execute("delete from MovCesp_r where 1=1", True)
            ' Fi is opened before the first MemLog; the Finally block closes it and restores the
            ' cursor even if an import step throws.
            Fi = New IO.StreamWriter(NomeFile, False)
            Try
            Fi.WriteLine("Importazione CESPITI da WinCoge a TALREDOR")
            Fi.WriteLine("File origine " + NomeFileCont32)
            Fi.WriteLine("Destinazione " + FunzioniComuni.DbDitta.DirDittaCorrente)
            MemLog("")
            ' Categories are imported before the assets.
            Categoriecespiti()
            Cespiti()
            Fi.WriteLine("Importazione CESPITI completata")
            Finally
            Fi.Close()
            Cursor = Cursors.Default
            End Try
            MsgBox("Importazione CESPITI completata" + Chr(10) + "Verificare il file " + NomeFile + Chr(10) + "contenente il report dell'importazione", MsgBoxStyle.Information)
            Label1.Text = "Importazione CESPITI completata"
            ' Opens the finished report for the user.
            GeneralCls.GeneralCls.Execute(NomeFile)
        End If
    End Sub
    ''' <summary>
    ''' Empties CategorieCespiti, then copies each source category in COD order, mapping DescrCat to
    ''' Descrizione and storing every new row with Fisso False.
    ''' </summary>
    Private Sub Categoriecespiti()
        Dim NomeTab As String
        NomeTab = "CategorieCespiti"
        db.Execute("delete from " + NomeTab + " where 1=1", True)
        Dim StrC As String, D As DataTable, Rs As MdbSQL.Recordset, Remapper As DataView
        StrC = StrCon & NomeFileCont32
        D = EN.ConverteInDataTable(StrC, "CategorieCespiti")
        Remapper = New DataView(D)
        Remapper.RowFilter = ""
        Remapper.Sort = "COD"
        Rs = New MdbSQL.Recordset()
        Rs.Open(db, "select * from " + NomeTab + " where 1=0", False, "", Nothing, False, False, Nothing, 30)
        MemLog("Importazione " + NomeTab.ToUpper)
        Dim Conta As Integer
        For Dc As Integer = 0 To Remapper.Count - 1
            ' A code that is already present is skipped; it is logged only when its Fisso flag is
            ' False, so codes already present with Fisso set are passed over silently.
            If db.Esiste(NomeTab, {"cod", Remapper.Item(Dc).Item("Cod")}) Then
                If db.RicTabN(NomeTab, "Fisso", {"cod", Remapper.Item(Dc).Item("Cod")}) = False Then
                    MemLog("***   NON IMPORTATO codice " + Remapper.Item(Dc).Item("Cod") + ": già esistente")
                End If
                Continue For
            End If
            Dim AA As Object = Remapper.Item(Dc).Item("COD")
            Rs.AddNew()
            Rs.Item("Cod").Value = Remapper.Item(Dc).Item("Cod")
            Rs.Item("Descrizione").Value = Remapper.Item(Dc).Item("DescrCat")
            Rs.Item("Perc").Value = Remapper.Item(Dc).Item("Perc")
            Rs.Item("Perc1").Value = Remapper.Item(Dc).Item("Perc1")
            Rs.Item("Fisso").Value = False
            Rs.Update()
            Conta = Conta + 1 : Label1.Text = NomeTab.ToUpper + " " + Conta.ToString : Label1.Refresh()


        Next
        Rs.Dispose()
        Remapper.Dispose()
        D.Dispose()
        MemLog(NomeTab.ToUpper + " n.rec.importati " + Conta.ToString + Chr(32) + Chr(32) + Chr(32) + Chr(32) + Chr(32) + Chr(32) + Chr(32) + Chr(32))
        ' Writes a near-empty line that separates this table's section in the report.
        MemLog("")
    End Sub
End Class
