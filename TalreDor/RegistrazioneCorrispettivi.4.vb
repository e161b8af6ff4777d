' Starts a new VAT register entry on the receipts form or reopens an existing one. Both paths set
' NuovoDoc and then call SettaDati. SettaDati clears the reverse-charge and payment sub-frames and
' opens a database transaction. It then obtains the header record in TaInte, either an empty new
' row or the selected articoli row, and loads it into the controls. Next it binds the VAT-line,
' movement and due-date grids and their recordsets to the same Articolo. Finally it applies either
' the chosen register's defaults or the checks that restrict editing, then recomputes totals; the
' transaction is rolled back on each early exit and left open on success.
Imports System.Data.OleDb
Imports Microsoft.VisualBasic.FileIO
Imports BrariZa.Styles
Imports BrariZa
Imports TalreDor.FunzioniComuni
Imports Newtonsoft.Json

Partial Public Class RegistrazioneCorrispettivi
    Inherits Form

    ''' <summary>
    ''' Any notice returned in msg by SegnalaOltre100Articoli is shown even when the operation goes
    ''' ahead. Only a False return lets a new entry start, and only once a register is chosen in
    ''' RIvaX, because SettaDati reads that register's defaults.
    ''' </summary>
    Private Sub PNuovo_Click(sender As Object, e As EventArgs) Handles PNuovo.Click
        Dim msg As String = ""
        Dim Annullamento As Boolean = SegnalaOltre100Articoli(db, Me.Name, GeneralCls.GeneralCls.TipiLic.HM, "", "", False, msg)
        If msg <> "" Then
            MsgBox(msg, MsgBoxStyle.Information)
        End If

        If Not Annullamento Then
            If RIvaX.Value = "" Then
                MsgBox("selezionare un registro iva", MsgBoxStyle.Information)
                Exit Sub
            End If

            NuovoDoc = True
            SettaDati()
        End If
    End Sub

    ''' <summary>
    ''' An entry whose articoli row, matched on ArticoloX and AnnoX, is locked by another session is
    ''' not reopened; otherwise it is loaded with NuovoDoc False.
    ''' </summary>
    Private Sub PApri_Click(sender As Object, e As EventArgs) Handles PApri.Click
        Dim r As Boolean = db.TestLockTabella("Select * from articoli where " & Ge.Cw("Articolo", "=", ArticoloX.Value) & " and " & Ge.Cw("anno", AnnoX.Value))
        If r Then
            MsgBox("Registrazione già aperta da altro utente", MsgBoxStyle.Information)
            Exit Sub
        End If

        NuovoDoc = False
        SettaDati()
    End Sub

    ''' <summary>
    ''' Reads NuovoDoc, so the caller must set it first; the sub-frames are reset here so nothing
    ''' from the previously shown entry survives, and the new-entry branch may later re-tick the
    ''' reverse-charge boxes.
    ''' </summary>
    Public Sub SettaDati()
        DtCorrispR = Ge.Dt010180()
        CKRevChargeAutofattura.Checked = False
        FrameRevChargeAutofattura.Visible = False
        ArticoloRevChargeAutofattura.Value = 0
        NprotRevChargeAutofattura.Value = 0
        EstRevChargeAutofattura.Value = ""
        RivaRevCharge.Value = ""
        CausaleRevChargeAutofattura.Value = ""
        DataRevChargeAutofattura.Value = Now
        RivaRevCharge.Enabled = True

        CKRevChargeCosto.Checked = False
        FrameRevChargeCosto.Visible = False
        ArticoloRevChargeCosto.Value = 0
        NProtRevChargeCosto.Value = 0
        CausaleArtRevCharge.Value = ""
        DescrizioneRevCharge.Value = ""
        DataRevChargeAutofattura.Value = Now
        DataRevChargeCosto.Value = Now


        CKPagamento.Checked = False
        FramePagamento.Visible = False
        ArticoloPagamento.Value = 0
        NProtPagamento.Value = 0
        CausalePagamento.Value = ""
        DescrizionePagamento.Value = ""
        DataPagamento.Value = Ge.Dt010180()
        ContoPagamento.Value = ""
        ImpPagamento.Value = 0

        LabelRegCorrelate.zText = ""
        LabelPagamenti.zText = ""
        LabelNoElenco.Text = ""

        ' Everything below runs inside this transaction; each early exit of the reopen path rolls
        ' it back before leaving, while a completed load leaves it open.
        db.TransactionBegin()

        If NuovoDoc Then

            ' The 1=0 filter returns no rows, giving an empty recordset with the articoli columns
            ' on which AddNew creates the header row.
            TaInte.Open(db, "Select * from Articoli where 1=0", False)
            TaInte.AddNew()
            TabInserimentoDati.zText = "NUOVA REGISTRAZIONE: registro iva " & RIvaX.Value & " " & db.RicTabN("registriIva", "descrizione", "cod", RIvaX.Value)
        Else
            ' A protocol of 0 means no entry was picked from the list, so the form goes back to
            ' screen 2.
            If NprotX.Value = 0 Then
                MsgBox("Selezionare una registrazione")
                VideataIniziale(2)
                db.TransactionRollback()
                Exit Sub
            End If
            TaInte.Open(db, "Select * from articoli where " & Ge.Cw("Articolo", "=", ArticoloX.Value), True)
            If TaInte.NoMatch Then
                MsgBox("La registrazione  non esiste")
                TaInte.Dispose()

                VideataIniziale(2)
                db.TransactionRollback()
                Exit Sub
            End If

            ' An Articolo that also has a FATTURE row was produced by invoice emission and can
            ' only be reopened from there, so loading stops.
            Dim Ta1 As New MdbSQL.Recordset
            Ta1.Open(db, "Select * from FATTURE where " & Ge.Cw("Articolo", "=", ArticoloX.Value), True)
            If Not Ta1.NoMatch Then
                MsgBox("La registrazione non è stata effettuata da 'Registrazioni iva', per riaprirla è necessario usare la finestra 'emissione fatture'", MsgBoxStyle.Information)
                Ta1.Dispose()
                TaInte.Dispose()

                VideataIniziale(2)
                db.TransactionRollback()
                Exit Sub
            End If
            Ta1.Dispose()

            TabInserimentoDati.zText = "MODIFICA REGISTRAZIONE: registro iva " & RIvaX.Value & " " & db.RicTabN("registriIva", "descrizione", "cod", RIvaX.Value) & " N.prot. " & NprotX.Value.ToString
            ' Receives the cleared reverse-charge and payment controls along with TaInte; the
            ' returned text lists linked entries and is shown in LabelRegCorrelate, which is
            ' hidden at the end when empty.
            LabelRegCorrelate.zText = LeggeArticoliCorrelati_e_Scadenze(ArticoloRevChargeAutofattura.Value, NprotRevChargeAutofattura.Value, EstRevChargeAutofattura.Value, RivaRevCharge.Value, CausaleRevChargeAutofattura.Value, DataRevChargeAutofattura.Value, FrameRevChargeAutofattura.Visible, RivaRevCharge.Enabled, "", Ge.Dt010180, "", "", "", CKRevChargeAutofattura.Checked, ArticoloRevChargeCosto.Value, NProtRevChargeCosto.Value, CausaleArtRevCharge.Value, DescrizioneRevCharge.Value, DataRevChargeCosto.Value, FrameRevChargeCosto.Visible, CKRevChargeCosto.Checked, ArticoloPagamento.Value, NProtPagamento.Value, CausalePagamento.Value, DescrizionePagamento.Value, DataPagamento.Value, ContoPagamento.Value, ImpPagamento.Value, CKPagamento.Checked, FramePagamento.Visible, False, 0, 0, "", "", "", 0, "", 0, CDate(Data.Value), TaInte, db)

        End If

        Me.Cursor = Cursors.WaitCursor
        ' Stays True while the controls are being filled and is reset just before Tot() recomputes
        ' the totals.
        SettaDatiInCorso = True

        ' Keyed on the header row's id, which for a new entry is the row just added.
        ArcDoc1.Init(DbDitta.DirArcDoc, Ge, Me.Name, 0, TaInte.Field("id").Value, ByteFattXmlNelDB, db)

        TabInserimentoDati.zEnabled = True
        TabControl1.SelectedPage = TabInserimentoDati
        TabControlInserimentoDati.SelectedPage = TabDati1

        Label15.zText = ""
        Label16.zText = ""
        Pagamento.Value = ""

        ' Copies the header row into the form's controls; the new-entry defaults further down are
        ' assigned afterwards and overwrite what was loaded.
        TaInte.CaricaDati(Me)

        ' The collection-date panel shows only when ep is set; its five percentage/date pairs are
        ' cleared here and, for an existing entry, refilled by LeggeDtIncasso_e_PercPag.
        If ep.Value = True Then
            PanelDtIncasso.Visible = True
        Else
            PanelDtIncasso.Visible = False
        End If

        PercPag1.Value = 0
        DtIncasso1.Value = Ge.Dt010180
        PercPag2.Value = 0
        DtIncasso2.Value = Ge.Dt010180
        PercPag3.Value = 0
        DtIncasso3.Value = Ge.Dt010180
        PercPag4.Value = 0
        DtIncasso4.Value = Ge.Dt010180
        PercPag5.Value = 0
        DtIncasso5.Value = Ge.Dt010180

        ' Each grid and its matching recordset read the same Articolo: the grids display the R_z
        ' views, while TaRigheIva, TaRigheMov and TaRigheScad hold the moviva, movimenti and
        ' Scadenze rows in posi order.
        GrigliaRigheIva.ZRecordSource = "select * from R_zRigheIvaCorrisp where " & Ge.Cw("articolo", "=", TaInte.Field("Articolo").Value)
        GrigliaRigheIva.ZTabTemp = "MovIva"
        GrigliaRigheIva.ZOrderBy = "POS1"
        GrigliaRigheIva.McRefresh1(False)
        TaRigheIva.Open(db, "select * from moviva  where " & Ge.Cw("articolo", "=", TaInte.Field("Articolo").Value) & " order by posi", False)

        GrigliaRigheMov.ZRecordSource = "select * from R_zRigheMovPerRegistrazioniIvaCorrisp where " & Ge.Cw("articolo", "=", TaInte.Field("Articolo").Value)
        GrigliaRigheMov.ZTabTemp = "Movimenti"
        GrigliaRigheMov.ZOrderBy = "DATA"
        GrigliaRigheMov.McRefresh1(False)
        TaRigheMov.Open(db, "select * from movimenti  where " & Ge.Cw("articolo", "=", TaInte.Field("Articolo").Value) & " order by posi", False)

        GrigliaRigheScad.ZRecordSource = "select * from R_zScadenze  where " & Ge.Cw("articolo", "=", TaInte.Field("Articolo").Value)
        GrigliaRigheScad.ZTabTemp = "Scadenze"
        GrigliaRigheScad.ZOrderBy = "POSI"
        GrigliaRigheScad.McRefresh1(False)
        TaRigheScad.Open(db, "select * from Scadenze  where " & Ge.Cw("articolo", "=", TaInte.Field("Articolo").Value) & " order by posi", False)

        ' Editing and deletion start enabled; the reopen branch below may switch them off.
        pImpostaPagamento_e_scadenze.Enabled = True
        CFPInte.Enabled = True
        ContoInte.Enabled = True

        PElimina.Enabled = True
        PConferma.Enabled = True

        ' Runs before the new-entry defaults, so it sees Articolo, CFPInte and ContoInte as loaded
        ' from TaInte.
        LeggeAnticipi(GrigliaAnticipi, NuovoDoc, Articolo.Value, CFPInte.Value, ContoInte.Value, TipoRiva, NotaVar.Value, TotAnticipi.Value, db)


        If NuovoDoc Then

            Anno.Value = AnnoX.Value
            Riva.Value = RIvaX.Value
            CFPInte.Value = db.RicTabN("registriIva", "cfp", "cod", RIvaX.Value)
            ContoInte.Value = db.RicTabN("registriIva", "conto", "cod", RIvaX.Value)
            NotaVar.Value = "0"
            CausaleArt.Value = db.RicTabN("registriIva", "causaleArt", "cod", RIvaX.Value)
            ' The new key is the highest existing Articolo plus one, e.g. 1204 gives 1205.
            Articolo.Value = db.UltimoValore("articoli", "Articolo", , False) + 1

            ' The protocol is assigned for the year and register; the document number copies it
            ' only when the register's nfatauto flag is set, but the prefix and suffix are applied
            ' in either case.
            Dim ProtVera As Long = AssegnaNProt(AnnoX.Value, "", RIvaX.Value, db)
            NProt.Value = ProtVera

            If db.RicTabN("registriiva", "nfatauto", "cod", RIvaX.Value) = True Then
                NDoc.Value = ProtVera.ToString
            End If
            NDoc.Value = SettaPrefissoSuffisso(NDoc.Value, RIvaX.Value, AnnoX.Value, db)

            ' DtDoc follows the posting date only when the register's dtfatauto flag is set.
            Data.Value = DataR
            If db.RicTabN("registriiva", "dtfatauto", "cod", RIvaX.Value) = True Then
                DtDoc.Value = Data.Value
            End If

            DataRevChargeAutofattura.Value = DataR
            DataRevChargeCosto.Value = DataR

            ' For register types "05" and "03" the reverse-charge register and causali are
            ' prefilled. Only "05" ticks the autofattura box, and it ticks the cost box too when a
            ' cost causale exists. With "03" both boxes stay unticked. The autofattura causale is
            ' read using RivaRevCharge as the register code.
            If TipoRiva = "05" Or TipoRiva = "03" Then
                If TipoRiva = "05" Then
                    CKRevChargeAutofattura.Checked = True
                End If
                RivaRevCharge.Value = db.RicTabN("registriiva", "RivaautofattureRevCharge", "cod", RIvaX.Value)
                CausaleRevChargeAutofattura.Value = db.RicTabN("registriiva", "causaleArt", "cod", RivaRevCharge.Value)
                CausaleArtRevCharge.Value = db.RicTabN("registriIva", "CausaleArtRevChargecosto", "cod", RIvaX.Value)
                If TipoRiva = "05" AndAlso CausaleArtRevCharge.Value <> "" Then
                    CKRevChargeCosto.Checked = True
                End If
            End If

            NotaVar.Enabled = True
            CausaleArt.Enabled = True
            Data.Focus()

        Else
            ' These warnings do not block editing; they only alert that changes may disagree with
            ' printed registers.
            If VerifSeGiaStampSuRegistriIva(NProt.Value, Est.Value, AnnoX.Value, RIvaX.Value, db) Then
                MsgBox("protocollo gia stampato sul regstro iva" & Chr(10) & "attenzione: eventuali variazioni o eliminazione potrebbero creare discordanze con la liquidazione iva e registri", MsgBoxStyle.Exclamation, Me.Text)
            End If
            If VerifSeGiaStampSuRegistri08e08A(ep.Value, Articolo.Value, AnnoX.Value, db) Then
                MsgBox("si tratta di fattura esigibilità iva differita," & Chr(10) & "la data incasso è inclusa in un periodo già stampato sul regstro iva" & Chr(10) & "attenzione: eventuali variazioni o eliminazione potrebbero creare discordanze con la liquidazione iva e registri", MsgBoxStyle.Exclamation, Me.Text)
            End If
            GiaStampSuGiornale(Data.Value, AnnoX.Value, True, Me.Text, db)

            ' Once any due date is paid, payment terms, counterpart and deletion are locked.
            If VerficaSeScadenzePagate(TaInte.Field("articolo").Value, TaRigheScad, db) Then
                pImpostaPagamento_e_scadenze.Enabled = False
                CFPInte.Enabled = False
                ContoInte.Enabled = False
                PElimina.Enabled = False
            End If

            PNuovaRigaScad.Enabled = True
            ' New due-date rows are blocked when payments recorded from invoice selection exist.
            If VerficaSeEsistonoPagamDaSelezioneFatture(TaInte.Field("articolo").Value, db) Then
                PNuovaRigaScad.Enabled = False
            End If

            LabelPagamenti.zText = "PAGAMENTI REGISTRATI:" & Chr(10) & VerficaSeFatturaPagataNuovo(Articolo.Value, NotaVar.Value, db, 0, 0)

            ' NotaVar and CausaleArt can be set only on a new entry.
            NotaVar.Enabled = False
            CausaleArt.Enabled = False

            LeggeDtIncasso_e_PercPag(Articolo.Value, DtIncasso1.Value, DtIncasso2.Value, DtIncasso3.Value, DtIncasso4.Value, DtIncasso5.Value, PercPag1.Value, PercPag2.Value, PercPag3.Value, PercPag4.Value, PercPag5.Value, db)

            ' Scans the movement rows from the first one; the first row with a nonzero ArtPagRit
            ' appends a note and disables deletion, and the scan stops there.
            TaRigheMov.Refresh()
            Do Until TaRigheMov.NoMatch
                If TaRigheMov.Field("ArtPagRit").Value <> 0 Then
                    LabelRegCorrelate.zText = LabelRegCorrelate.zText & Chr(10) & "PAGAMENTO RITENUTA già registrato"
                    PElimina.Enabled = False
                    Exit Do
                End If
                TaRigheMov.MoveNext()
            Loop

            ' The anagrafiche lookup is keyed by code and type and is skipped for type "P".
            If CFPInte.Value <> "P" AndAlso db.RicTabN("anagrafiche", "noelenco", "cod", ContoInte.Value, "cfp", CFPInte.Value) Then
                LabelNoElenco.Text = "soggetto escluso da spesometro"
            End If
            PConferma.Focus()
        End If

        FrameRigaIva.Visible = False
        FrameRigaScad.Visible = False

        SettaDatiInCorso = False
        Tot()

        ' TotDiControllo starts equal to the freshly computed TotFat.
        TotDiControllo.Value = TotFat.Value

        TotaliScadenze(TotScad.Value, LabelScadenzeCreate.Text, TaRigheScad)
        If LabelRegCorrelate.zText = "" Then
            LabelRegCorrelate.Visible = False
        Else
            LabelRegCorrelate.Visible = True
        End If

        Me.Cursor = Cursors.Default
    End Sub

End Class
