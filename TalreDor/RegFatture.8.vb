' Prepares the invoice-entry form for one document type, either as a blank new registration or as
' an existing one found by article number. SettaDati first checks the inputs and sets which
' controls are enabled from the document typology and the flags of the document type. When no
' automatic operation is running, it opens a transaction. It then loads the header records and
' binds the grids and recordsets for body, VAT, movement and due-date rows, all filtered on the
' same Articolo. A new document gets defaults for numbering, dates and reverse charge. An existing
' one is checked for printed registers, payments and downstream documents, and actions are locked
' to match. Totals are computed last, every warning collected along the way is shown in a single
' message, and the elapsed time is written to Start.LabelTempo.
Imports System.Data.OleDb
Imports BrariZa
Imports SelriTix
Imports Utility

Partial Public Class RegFatture
    Inherits System.Windows.Forms.Form

#Region "SET_DATI"

    Public Sub SettaDati(ByVal TipoDocXValue As String, ByVal ArticoloXValue As Long, ByVal NprotXValue As Long, ByVal AnnoXValue As Integer)
        ' Times the whole load. The seconds measured here are shown at the end of the method,
        ' after every step including the warnings have been built.
        Dim TempoInizio As New Stopwatch
        TempoInizio.Start()


        ' These three lists are filled only by the row scan for an existing document further down.
        ' Clearing them first means they hold only the source documents of the registration now
        ' being opened, never those of one opened earlier.
        ListaArtOffFat.Clear()
        ListaArtOrdFat.Clear()
        ListaArtDdtFat.Clear()


        ' An empty document type stops the method before any recordset or transaction exists, so
        ' nothing has to be disposed or rolled back here.
        If TipoDocXValue = "" Then
            MsgBox("Selezionare un tipo documento", vbInformation)
            VideataIniziale(3)
            Exit Sub
        End If

        ' This also returns before the transaction is begun and before any recordset is opened, so
        ' the early exit needs no cleanup.
        If Not SettaggiInBaseAlRegistroIva() Then
            Exit Sub
        End If

        ' Only the typologies that take rows from delivery notes, orders or offers get the
        ' exclusion control. Both FF and FA typologies can still select documents to unload,
        ' through the second Select below.
        Select Case TipoLogiaDoc
            Case "c-DDT", "c-ORD", "c-OFF", "f-DDT", "f-ORD", "f-OFF"
                Escludo.Enabled = True
            Case Else
                Escludo.Enabled = False
        End Select
        Select Case TipoLogiaDoc
            Case "c-FF", "c-FA", "c-DDT", "c-ORD", "c-OFF", "f-FF", "f-FA", "f-DDT", "f-ORD", "f-OFF"
                PSelezioneDocumentiDaScaricare.Enabled = True
            Case Else
                PSelezioneDocumentiDaScaricare.Enabled = False
        End Select

        ' TaTipiDoc and TaRegIva are local to this method. Each early exit below disposes them,
        ' and so does the normal end of the method.
        Dim TaTipiDoc As New MdbSQL.Recordset
        TaTipiDoc.Open(db, "Select * from TIPIFATTURE where " & Ge.Cw("COD", TipoDocXValue))

        Dim TaRegIva As New MdbSQL.Recordset
        TaRegIva.Open(db, "Select * from registriIva where " & Ge.Cw("COD", RIvaX.Value))


        PrezziIvati.Visible = False



        ' When both flags are True, the second If runs last and wins. In that case
        ' pScaricoUnoCaricoMolti ends enabled and pScaricoDBlotti disabled. In either unloading
        ' case, manual body rows are blocked and all five total fields are hidden.
        If TaTipiDoc.Field("scaricodb").Value = True Or TaTipiDoc.Field("ScaricoUnoCaricoMolti").Value = True Then

            If TaTipiDoc.Field("scaricodb").Value = True Then
                pScaricoDBlotti.Enabled = True
                pScaricoUnoCaricoMolti.Enabled = False
            End If

            If TaTipiDoc.Field("ScaricoUnoCaricoMolti").Value = True Then
                pScaricoDBlotti.Enabled = False
                pScaricoUnoCaricoMolti.Enabled = True
            End If

            PNuovaRigaCorpo.Enabled = False

            TotImponibile.Visible = False
            TotIva.Visible = False
            TotFat.Visible = False
            TotRitenuta.Visible = False
            TotDovuto.Visible = False
        Else
            pScaricoDBlotti.Enabled = False
            pScaricoUnoCaricoMolti.Enabled = False
            PNuovaRigaCorpo.Enabled = True

            TotImponibile.Visible = True
            TotIva.Visible = True
            TotFat.Visible = True
            TotRitenuta.Visible = True
            TotDovuto.Visible = True
        End If


        ' Resets every reverse-charge and contextual-payment control to empty values. A new
        ' document starts blank this way, and for an existing one
        ' LeggeArticoliCorrelati_e_Scadenze receives these reset values further down.
        OKSpRiba = False
        OkBollo = False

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
        ContoRevCharge.Value = ""
        ImpRevCharge.Value = 0
        DataRevChargeCosto.Value = Now

        CKPagamento.Checked = False
        FramePagamento.Visible = False
        ArticoloPagamento.Value = 0
        NProtPagamento.Value = 0
        CausalePagamento.Value = ""
        DescrizionePagamento.Value = ""
        DataPagamento.Value = Ge.Dt010180
        ContoPagamento.Value = ""
        ImpPagamento.Value = 0
        TotPagamentoContestuale.Value = ImpPagamento.Value
        ' Scrolls the accounting panel back to the top, so a document opened after another one
        ' does not appear already scrolled.
        If PanelDatiContabili.VerticalScroll.Value > 0 Then
            PanelDatiContabili.VerticalScroll.Value = 0
        End If

        LabelRegCorrelate.zText = ""
        LabelPagamenti.zText = ""
        LabelPiva.Text = ""

        ' The transaction is opened here only when no automatic operation is running. Every early
        ' exit below disposes its recordsets and rolls back the transaction opened here, if any,
        ' before returning.
        If OperazAutomInCorso = 0 Then
            db.TransactionBegin()
        End If

        ' A query with the condition 1=0 returns no rows, only the table layout. AddNew then
        ' creates one blank record in TaInte and one in TaInteFatt, and the new registration is
        ' built on those records.
        If NuovoDoc Then
            TaInte.Open(db, "Select * from Articoli where 1=0")
            TaInte.AddNew()

            TaInteFatt.Open(db, "Select * from FATTURE where 1=0")
            TaInteFatt.AddNew()

            TabInserimentoDati.zText = "NUOVA REGISTRAZIONE"
        Else
            ' An existing registration needs a protocol number. From this point on, every exit
            ' disposes whatever it has opened so far and, when the transaction was begun above,
            ' rolls it back.
            If NprotXValue = 0 Then
                MsgBox("Selezionare una registrazione")
                TaTipiDoc.Dispose()
                TaRegIva.Dispose()
                VideataIniziale(2)
                If OperazAutomInCorso = 0 Then db.TransactionRollback()
                Exit Sub
            End If

            TaInte.Open(db, "Select * from articoli where " & Ge.Cw("Articolo", "=", ArticoloXValue), True)

            If TaInte.NoMatch Then
                MsgBox("La registrazione non esiste")
                TaTipiDoc.Dispose()
                TaRegIva.Dispose()
                TaInte.Dispose()
                VideataIniziale(2)
                If OperazAutomInCorso = 0 Then db.TransactionRollback()
                Exit Sub
            End If

            ' If the article exists but has no FATTURE record, it was registered elsewhere. The
            ' message sends the user to the 'Registrazioni iva' window instead.
            TaInteFatt.Open(db, "Select * from FATTURE where " & Ge.Cw("Articolo", "=", ArticoloXValue), True)

            If TaInteFatt.NoMatch Then
                MsgBox("La registrazione non è stata effettuata dalla emissione fatture, per riaprirla è necessario usare la finestra 'Registrazioni iva'", vbInformation)
                TaInteFatt.Dispose()
                TaInte.Dispose()
                TaTipiDoc.Dispose()
                TaRegIva.Dispose()
                VideataIniziale(2)
                If OperazAutomInCorso = 0 Then db.TransactionRollback()
                Exit Sub
            End If

            ' The registration was saved under a different document type. The message names that
            ' type together with its description looked up in TIPIFATTURE, and focus moves to
            ' TipoDocX so the user can pick it.
            If TaInteFatt.Field("tipodoc").Value <> TipoDocXValue Then
                MsgBox("Per aprire la registrazione è necessario selezionare il tipo documento: " & vbLf & _
                       TaInteFatt.Field("tipodoc").Value & " " & db.RicTabN("TIPIFATTURE", "descrizione", "COD", TaInteFatt.Field("tipodoc").Value), vbInformation)

                TaInteFatt.Dispose()
                TaInte.Dispose()
                TaTipiDoc.Dispose()
                TaRegIva.Dispose()
                VideataIniziale(2)
                TipoDocX.Focus()
                If OperazAutomInCorso = 0 Then db.TransactionRollback()
                Exit Sub
            End If

            TabInserimentoDati.zText = "MODIFICA REGISTRAZIONE: N.prot. " & NprotXValue.ToString

            ' The call gets the values of the freshly reset reverse-charge and payment controls,
            ' plus the record date and TaInte. Its return value becomes the text of the
            ' correlated-registrations label, which later steps extend.
            LabelRegCorrelate.zText = LeggeArticoliCorrelati_e_Scadenze(ArticoloRevChargeAutofattura.Value,
                                                                        NprotRevChargeAutofattura.Value,
                                                                        EstRevChargeAutofattura.Value,
                                                                        RivaRevCharge.Value,
                                                                        CausaleRevChargeAutofattura.Value,
                                                                        DataRevChargeAutofattura.Value,
                                                                        FrameRevChargeAutofattura.Visible,
                                                                        RivaRevCharge.Enabled,
                                                                        "", Ge.Dt010180, "", "", "",
                                                                        CKRevChargeAutofattura.Checked,
                                                                        ArticoloRevChargeCosto.Value,
                                                                        NProtRevChargeCosto.Value,
                                                                        CausaleArtRevCharge.Value,
                                                                        DescrizioneRevCharge.Value,
                                                                        DataRevChargeCosto.Value,
                                                                        FrameRevChargeCosto.Visible,
                                                                        CKRevChargeCosto.Checked,
                                                                        ArticoloPagamento.Value,
                                                                        NProtPagamento.Value,
                                                                        CausalePagamento.Value,
                                                                        DescrizionePagamento.Value,
                                                                        DataPagamento.Value,
                                                                        ContoPagamento.Value,
                                                                        ImpPagamento.Value,
                                                                        CKPagamento.Checked,
                                                                        FramePagamento.Visible,
                                                                        False, 0, 0, "", "", "", 0, "", 0,
                                                                        Data.Value,
                                                                        TaInte,
                                                                        db)
            ' Copied again after the call, so the contextual-payment total matches ImpPagamento as
            ' it stands at that point.
            TotPagamentoContestuale.Value = ImpPagamento.Value
        End If


        Cursor = Cursors.WaitCursor
        ' The flag stays True for the loading steps below and is cleared just before the totals
        ' are computed near the end.
        SettaDatiInCorso = True

        Dim Avviso As String
        Avviso = ""

        ' For a new document the id comes from the blank record added above. For an existing one
        ' it comes from the FATTURE record that was found.
        ArcDoc1.Init(DbDitta.DirArcDoc, Ge, "EmissioneFatture", 0, TaInteFatt.Field("id").Value, ByteFattXmlNelDB, db)

        TabInserimentoDati.zEnabled = True
        TabControl1.SelectedPage = TabInserimentoDati

        TabControlInserimentoDati.SelectedPage = TabDati1
        Label15.zText = ""
        Label16.zText = ""

        Pagamento.Value = ""
        IdPaese.Text = ""

        ' The new-document defaults further down are assigned after these two calls. Any control
        ' they also set ends up with the default value.
        TaInte.CaricaDati(Me)
        TaInteFatt.CaricaDati(Me)

        ' The incasso-date panel is visible only when ep.Value is True.
        If ep.Value = True Then
            PanelDtIncasso.Visible = True
        Else
            PanelDtIncasso.Visible = False
        End If

        ' All five percentage/date pairs are zeroed before loading. For an existing registration
        ' they are then passed to LeggeDtIncasso_e_PercPag, while a new one keeps these zero
        ' values.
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

        Dim TabCorpo As String
        TabCorpo = ""
        ' Picks the view that feeds the body grid. For example, f-DDT with CS equal to "C" gives
        ' R_zFATTURE_R_MovimentiC. f-DDT with CS equal to "S" or empty gives
        ' R_zFATTURE_R_MovimentiS. c-FF falls to the Else case and gives R_zFATTURE_R.
        Select Case TipoLogiaDoc
            Case "c-OFF", "c-ORD", "f-OFF", "f-ORD"
                TabCorpo = "R_zFATTURE_R_Ordini"
            Case "c-DDT", "f-DDT", "f-MOV"
                If CS = "S" Or CS = "" Then
                    TabCorpo = "R_zFATTURE_R_MovimentiS"
                Else
                    TabCorpo = "R_zFATTURE_R_MovimentiC"
                End If
            Case Else
                TabCorpo = "R_zFATTURE_R"
        End Select


        ' Each grid shows a view, while the matching recordset is opened on the base table ordered
        ' by posi. Grid and recordset share the same Articolo filter, so they cover the same rows.
        GrigliaRigheCorpo.ZRecordSource = "select * from " & TabCorpo & " where " & Ge.Cw("articolo", "=", TaInte.Field("Articolo").Value)
        GrigliaRigheCorpo.ZTabTemp = "FATTURE_R"
        GrigliaRigheCorpo.ZOrderBy = "POS1"
        GrigliaRigheCorpo.McRefresh1()
        TaRigheCorpo.Open(db, "select * from FATTURE_R  where " & Ge.Cw("articolo", "=", TaInte.Field("Articolo").Value) & " order by posi")

        TaRigheADG.Open(db, "select * from ADG_r  where " & Ge.Cw("articolo", "=", TaInte.Field("Articolo").Value))

        GrigliaRigheIva.ZRecordSource = "select * from R_zRigheIva where " & Ge.Cw("articolo", "=", TaInte.Field("Articolo").Value)
        GrigliaRigheIva.ZTabTemp = "MovIva"
        GrigliaRigheIva.ZOrderBy = "POS1"
        GrigliaRigheIva.McRefresh1()
        TaRigheIva.Open(db, "select * from moviva  where " & Ge.Cw("articolo", "=", TaInte.Field("Articolo").Value) & " order by posi")


        GrigliaRigheMov.ZRecordSource = "select * from R_zRigheMovPerRegistrazioniIva where " & Ge.Cw("articolo", "=", TaInte.Field("Articolo").Value)
        GrigliaRigheMov.ZTabTemp = "Movimenti"
        GrigliaRigheMov.ZOrderBy = "POS2"
        GrigliaRigheMov.McRefresh1()
        TaRigheMov.Open(db, "select * from movimenti  where " & Ge.Cw("articolo", "=", TaInte.Field("Articolo").Value) & " order by posi")

        GrigliaRigheScad.ZRecordSource = "select * from R_zScadenze  where " & Ge.Cw("articolo", "=", TaInte.Field("Articolo").Value)
        GrigliaRigheScad.ZTabTemp = "Scadenze"
        GrigliaRigheScad.ZOrderBy = "POSI"
        GrigliaRigheScad.McRefresh1()
        TaRigheScad.Open(db, "select * from Scadenze  where " & Ge.Cw("articolo", "=", TaInte.Field("Articolo").Value) & " order by posi")


        pImpostaPagamento_e_scadenze.Enabled = True

        CFPInte.Enabled = True
        ContoInte.Enabled = True
        PElimina.Enabled = True
        PConferma.Enabled = True

        ' Advances are read only for documents tied to a VAT register. CalcoloDifferenzaPagamento
        ' then runs on the loaded advance total.
        If TipoRiva <> "" Then
            FunzioniComuni.LeggeAnticipi(GrigliaAnticipi, NuovoDoc,
                                         Articolo.Value, CFPInte.Value, ContoInte.Value,
                                         TipoRiva,
                                         NotaVar.Value,
                                         TotAnticipi.Value, db)
            CalcoloDifferenzaPagamento()
        End If

        LabelRegCorrelate.Cursor = Cursors.Default


        If NuovoDoc Then
            Anno.Value = AnnoXValue
            Riva.Value = RIvaX.Value
            CFPInte.Value = TaTipiDoc.Field("cfp").Value
            ContoInte.Value = TaTipiDoc.Field("conto").Value
            TipoDoc.Value = TipoDocXValue
            ' The article number is the highest existing value plus one. For example, if the last
            ' one is 1520, the new registration gets 1521.
            Articolo.Value = db.UltimoValore("articoli", "Articolo") + 1
            Dim NuovoNProt As Long
            If TipoRiva <> "" Then
                ' With a register, protocols are assigned per year and register. NDoc takes the
                ' protocol only when the register has nfatauto set, but the register prefix and
                ' suffix are applied in either case.
                NuovoNProt = FunzioniComuni.AssegnaNProt(AnnoXValue, "", RIvaX.Value, db)
                NProt.Value = NuovoNProt

                If TaRegIva.Field("nfatauto").Value = True Then
                    NDoc.Value = NuovoNProt.ToString
                End If
                NDoc.Value = FunzioniComuni.SettaPrefissoSuffisso(NDoc.Value, RIvaX.Value, AnnoX.Value, db)

                If CFPInte.Value = "" Then CFPInte.Value = TaRegIva.Field("cfp").Value
                If ContoInte.Value = "" Then ContoInte.Value = TaRegIva.Field("conto").Value
                CausaleArt.Value = TaRegIva.Field("causaleArt").Value
                NotaVar.Value = TaTipiDoc.Field("NOTAVAR").Value
                If NotaVar.Value = "" Then
                    NotaVar.Value = "0"
                End If
            Else
                NotaVar.Value = "0"
                ' Without a register, protocols are assigned per year and document type. NDoc
                ' takes the protocol for doc types whose CFP is "C", for f-ORD, or when nfatauto
                ' is set, and the document-type prefix and suffix are then applied.
                NuovoNProt = FunzioniComuni.AssegnaNProt(AnnoXValue, TipoDocXValue, "", db)
                NProt.Value = NuovoNProt
                If TaTipiDoc.Field("CFP").Value = "C" Or (TipoLogiaDoc = "f-ORD") Then
                    NDoc.Value = NuovoNProt.ToString
                End If
                If TaTipiDoc.Field("nfatauto").Value = True Then
                    NDoc.Value = NuovoNProt.ToString
                End If
                NDoc.Value = FunzioniComuni.SettaPrefissoSuffissoNoRiva(NDoc.Value, TipoDocXValue, TaTipiDoc)

                If CFPInte.Value = "" Then CFPInte.Value = "C"
                If ContoInte.Value = "" Then ContoInte.Value = ""
                CausaleArt.Value = ""
                Fatturo.Value = TaTipiDoc.Field("fatturo").Value
            End If

            Data.Value = DataR


            ' The document type is passed through AggiungeTipoDocAlNdoc after the prefix and
            ' suffix are applied, so the length check below covers the final text.
            NDoc.Value = FunzioniComuni.AggiungeTipoDocAlNdoc(NDoc.Value, TipoDocXValue, db)


            ' NDoc is capped at 20 characters. A 23-character number keeps only its first 20, and
            ' the full untruncated value is quoted in the warning added to Avviso.
            If NDoc.Value.Length > 20 Then
                Avviso &= vbCrLf & "- il numero documento " & NDoc.Value & " generato in base alle impostazioni del registro iva o del tipo documento è troppo lungo e viene troncato"
                NDoc.Value = NDoc.Value.Substring(0, 20)
            End If

            StScadPag.Value = TaTipiDoc.Field("StScadPag").Value

            'inizio controlla se autofattura in corso
            If TipoRiva <> "" Then
                If TaRegIva.Field("dtfatauto").Value = True Then
                    DtDoc.Value = Data.Value
                End If
            Else
                If TaTipiDoc.Field("dtfatauto").Value = True Then
                    DtDoc.Value = Data.Value
                End If
            End If
            If TipoRiva = "" Then
                DtDoc.Value = Data.Value
            End If
            If OperazAutomInCorso Then
                DtDoc.Value = DtFatture.Value
            End If

            ' The start date and time is filled only for c-DDT and c-FA typologies, and only when
            ' the document type asks for it.
            If TipoLogiaDoc = "c-DDT" Or TipoLogiaDoc = "c-FA" Then
                If TaTipiDoc.Field("InseriscoDataOraInizio").Value = True Then
                    DataOraInizio.Value = DataR
                End If
            End If

            DataRevChargeAutofattura.Value = DataR
            DataRevChargeCosto.Value = DataR

            ' With 03 the user may choose the reverse-charge self-invoice. With 05 it is forced
            ' on, using the linked register from TaRegIva and that register's causale.
            If TipoRiva = "03" Then ' 03 autofattura ue CEE,se 05 = san marino
                CKRevChargeAutofattura.Enabled = True
            End If

            If TipoRiva = "05" Then ' 05 autofattura VEN
                CKRevChargeAutofattura.Checked = True
                RivaRevCharge.Value = db.RicTabN("registriiva", "RivaautofattureRevCharge", "cod", RIvaX.Value)
                RivaRevCharge.Value = TaRegIva.Field("RivaautofattureRevCharge").Value
                CausaleRevChargeAutofattura.Value = db.RicTabN("registriiva", "causaleArt", "cod", RivaRevCharge.Value)

                ' The cost-side reverse charge is checked only when the register supplies a
                ' non-empty causale for it.
                CausaleArtRevCharge.Value = TaRegIva.Field("CausaleArtRevChargecosto").Value

                If CausaleArtRevCharge.Value <> "" Then
                    CKRevChargeCosto.Checked = True
                End If
                If TipoRiva = "05" Then
                    If CausaleArtRevCharge.Value <> "" Then
                        CKRevChargeCosto.Checked = True
                    End If
                End If
            End If
            ' NotaVar and CausaleArt can be edited only on a new document. For an existing one
            ' they are disabled in the Else branch below.
            NotaVar.Enabled = True
            CausaleArt.Enabled = True

            PrezziIvati.Value = TaTipiDoc.Field("PrezziIvati").Value

            ' Default transport data are copied from the document type only for the typologies
            ' listed here.
            Select Case TipoLogiaDoc
                Case "c-FF", "c-FA", "c-DDT", "c-ORD", "c-OFF", "f-FF", "f-FA", "f-DDT", "f-ORD", "f-OFF"
                    CauTrasp.Value = TaTipiDoc.Field("cauTrasp").Value
                    Trasporto.Value = TaTipiDoc.Field("Trasporto").Value
                    Porto.Value = TaTipiDoc.Field("Porto").Value
                    Vettore.Value = TaTipiDoc.Field("Vettore").Value
                    Aspetto.Value = TaTipiDoc.Field("Aspetto").Value
                    Varie3.Value = TaTipiDoc.Field("VARIE3").Value
                    Varie4.Value = TaTipiDoc.Field("VARIE4").Value
            End Select

            Data.Focus()
        Else
            ' Both register checks only add text to Avviso, and editing stays allowed.
            ' GiaStampSuGiornale is called for the record's date.
            If TipoRiva <> "" Then
                If VerifSeGiaStampSuRegistriIva(NProt.Value, Est.Value, AnnoXValue, RIvaX.Value, db) Then
                    Avviso &= vbCrLf & "- protocollo gia stampato sul regstro iva" & vbLf &
                    "attenzione: eventuali variazioni o eliminazione potrebbero creare discordanze con la liquidazione iva e registri"
                End If

                If VerifSeGiaStampSuRegistri08e08A(ep.Value, Articolo.Value, AnnoXValue, db) Then
                    Avviso &= vbCrLf & "- si tratta di fattura esigibilità iva differita," & vbLf &
                    "la data incasso è inclusa in un periodo già stampato sul regstro iva" & vbLf &
                    "attenzione: eventuali variazioni o eliminazione potrebbero creare discordanze con la liquidazione iva e registri"
                End If
                GiaStampSuGiornale(Data.Value, AnnoXValue, True, Me.Text, db)
            End If

            ' Once any due date is paid, payment setup, the customer/supplier fields and deletion
            ' are locked.
            If FunzioniComuni.VerficaSeScadenzePagate(TaInte.Field("articolo").Value, TaRigheScad, db) = True Then
                'bloccato
                pImpostaPagamento_e_scadenze.Enabled = False

                CFPInte.Enabled = False
                ContoInte.Enabled = False
                PElimina.Enabled = False
            End If

            PNuovaRigaScad.Enabled = True

            ' Adding due-date rows is blocked when payments already exist from the
            ' invoice-selection flow.
            If FunzioniComuni.VerficaSeEsistonoPagamDaSelezioneFatture(TaInte.Field("articolo").Value, db) Then
                'bloccato
                PNuovaRigaScad.Enabled = False
            End If

            LabelPagamenti.zText = "PAGAMENTI REGISTRATI:" & vbLf & FunzioniComuni.VerficaSeFatturaPagataNuovo(TaInte.Field("ARTICOLO").Value, NotaVar.Value, db, 0, 0, False)

            NotaVar.Enabled = False
            CausaleArt.Enabled = False

            FunzioniComuni.LeggeDtIncasso_e_PercPag(Articolo.Value,
                                                    DtIncasso1.Value, DtIncasso2.Value,
                                                    DtIncasso3.Value, DtIncasso4.Value,
                                                    DtIncasso5.Value,
                                                    PercPag1.Value, PercPag2.Value,
                                                    PercPag3.Value, PercPag4.Value, PercPag5.Value, db)
            ' Each flag records whether any body row came from a delivery note, an order or an
            ' offer. The lists keep each source article only once. For example, rows with
            ' ArtDdtFat values 100, 100, 0 and 205 leave ListaArtDdtFat holding 100 and 205.
            Dim RighePrecedentiGiaScaricateDdt, RighePrecedentiGiaScaricateOrd, RighePrecedentiGiaScaricateOff As Boolean
            RighePrecedentiGiaScaricateDdt = False
            RighePrecedentiGiaScaricateOrd = False
            RighePrecedentiGiaScaricateOff = False

            TaRigheCorpo.Refresh() 'xchè dopo post null su righeXmlDaAcq perde la pos trova il recorde corrente
            Do While TaRigheCorpo.NoMatch = False
                'ddt
                If TaRigheCorpo.Field("ArtDdtFat").Value <> 0 Then
                    RighePrecedentiGiaScaricateDdt = True
                    If ListaArtDdtFat.Contains(TaRigheCorpo.Field("ArtDdtFat").Value) = False Then
                        ListaArtDdtFat.Add(TaRigheCorpo.Field("ArtDdtFat").Value)
                    End If
                End If

                'ord
                If TaRigheCorpo.Field("ArtOrdFat").Value <> 0 Then
                    RighePrecedentiGiaScaricateOrd = True
                    If ListaArtOrdFat.Contains(TaRigheCorpo.Field("ArtOrdFat").Value) = False Then
                        ListaArtOrdFat.Add(TaRigheCorpo.Field("ArtOrdFat").Value)
                    End If
                End If

                'off
                If TaRigheCorpo.Field("ArtOffFat").Value <> 0 Then
                    RighePrecedentiGiaScaricateOff = True
                    If ListaArtOffFat.Contains(TaRigheCorpo.Field("ArtOffFat").Value) = False Then
                        ListaArtOffFat.Add(TaRigheCorpo.Field("ArtOffFat").Value)
                    End If
                End If
                TaRigheCorpo.MoveNext()
            Loop


            If RighePrecedentiGiaScaricateDdt Then
                LabelRegCorrelate.zText &= vbLf & "Fattura differita di DDT emessi"
            End If

            If RighePrecedentiGiaScaricateOrd Then
                LabelRegCorrelate.zText &= vbLf & "Documento che ha scaricato ordini"
            End If

            If RighePrecedentiGiaScaricateOff Then
                LabelRegCorrelate.zText &= vbLf & "Ordine da offerta"
            End If

            ' A nonzero result means this document has itself been unloaded into others. Codes 1
            ' to 5 add their own line. Any nonzero code adds the click hint, turns the label
            ' cursor into a hand and disables deletion.
            Dim VerifSeDocScaric As Integer = VerficaSeDocumentoFatturato(TaInte.Field("articolo").Value, TipoLogiaDoc, db)
            If VerifSeDocScaric <> 0 Then
                If VerifSeDocScaric = 1 Then
                    LabelRegCorrelate.zText &= vbLf & "Documento già parzialmente scaricato"
                End If
                If VerifSeDocScaric = 2 Then
                    LabelRegCorrelate.zText &= vbLf & "Documento già totalmente scaricato"
                End If
                If VerifSeDocScaric = 3 Then
                    LabelRegCorrelate.zText &= vbLf & "Documento già scaricato con raggruppamento righe"
                End If
                If VerifSeDocScaric = 4 Then
                    LabelRegCorrelate.zText &= vbLf & "Documento già scaricato in parte senza raggruppamento righe ed in parte con raggruppamento righe"
                End If
                If VerifSeDocScaric = 5 Then
                    LabelRegCorrelate.zText &= vbLf & "Documento con sole righe da non scaricare/fatturare"
                End If
                LabelRegCorrelate.zText &= vbLf & "---clicca qui per visualizzare dettagli---" & vbLf

                LabelRegCorrelate.Cursor = Cursors.Hand
                PElimina.Enabled = False
            End If

            ' Deletion is blocked when other body rows reference this article in ArtLottoScar.
            If db.Esiste("Fatture_r", "ArtLottoScar", TaInte.Field("articolo").Value) Then
                LabelRegCorrelate.zText &= vbLf & "Documento di carico lotti che sono già parzialmente o totalmente scaricati"
                PElimina.Enabled = False
            End If


            ' Scans this document's own rows from the start again. It stops at the first
            ' lot-unloading row, so the line is added to the label at most once.
            TaRigheCorpo.Refresh()
            Do While TaRigheCorpo.NoMatch = False
                If TaRigheCorpo.Field("ArtLottoScar").Value <> 0 Then
                    LabelRegCorrelate.zText &= vbLf & "Documento relativo a scarico lotti"
                    Exit Do
                End If
                TaRigheCorpo.MoveNext()
            Loop

            ' If the movements of the contextual payment are reconciled, both confirm and delete
            ' are disabled. The temporary recordset is disposed right away.
            If ArticoloPagamento.Value <> 0 Then
                Dim TaRighMov As New MdbSQL.Recordset
                TaRighMov.Open(db, "Select * from movimenti where " & Ge.Cw("Articolo", "=", ArticoloPagamento.Value))
                If FunzioniComuni.VerifSeRicon(TaRighMov, db) Then
                    PConferma.Enabled = False
                    PElimina.Enabled = False
                End If
                TaRighMov.Dispose()
            End If


            PConferma.Focus()
        End If

        If TipoRiva <> "09" Then '005 't set in regsitri iva '09 r.ca veniva usato come dicitura x acquisti san marino
            PrezziIvati.Enabled = True
        Else
            PrezziIvati.Enabled = False
        End If

        If TipoRiva = "" Then
            LabelDA.Text = ""
        End If

        FrameRigaCorpo.Visible = False
        FrameRigaIva.Visible = False
        FrameRigaScad.Visible = False

        ' Totals, scadenze totals and the payment difference are computed after the flag is
        ' cleared. They run once over the complete loaded data.
        SettaDatiInCorso = False

        TotaliFattura()
        TotaliScadenze(TotScad.Value, LabelScadenzeCreate.Text, TaRigheScad)

        CalcoloDifferenzaPagamento()

        ' The label is shown only when some earlier step gave it text.
        If LabelRegCorrelate.zText = "" Then
            LabelRegCorrelate.Visible = False
        Else
            LabelRegCorrelate.Visible = True
        End If


        LabelDescrTipoDoc.Visible = True

        ' Records the customer/supplier type and account as they stand at the end of loading.
        CfpIntePrec = CFPInte.Value
        ContoIntePrec = ContoInte.Value

        ' Only one electronic-invoice warning is added. A non-empty state message gives the strong
        ' warning. Otherwise, an existing XML file name gives the informational text.
        Dim TalvazoFattStato As String
        TalvazoFattStato = VerificaSeStatoConsenteModifica(StatoXml.Value, db)

        If TalvazoFattStato <> "" Then
            Avviso &= vbCrLf & "- " & TalvazoFattStato & ": " & vbCrLf & "SI CONSIGLIA DI NON EFFETTUARE MODIFICHE SULLA FATTURA E DI NON ELIMINARE LA FATTURA"
        ElseIf NomeFileXml.Value <> "" Then
            Dim MsgXmlGenerato As String
            MsgXmlGenerato = "Stato " & StatoXml.Value
            MsgXmlGenerato &= vbCrLf & "Il file della fattura elettronica è già stato generato:"
            MsgXmlGenerato &= vbCrLf & "- Se non ancora effettuato invio a SDI oppure l'SDI lo ha scartato "
            MsgXmlGenerato &= "si può modificare la fattura e generare nuovamente la fattura elettronica"
            MsgXmlGenerato &= vbCrLf & "- Se già inviato a SDI è opportuno non modificare la fattura"
            Avviso &= vbCrLf & " -" & MsgXmlGenerato
        End If


        ' Read from the INI settings under section RegFatture, with an empty string as default.
        ContoPaImportoSc.Value = Ge.ReadINIfile(db, "RegFatture", "ContoPaImportoSc", "")

        ' The transport panel is always enabled for c-DDT, c-FA and f-DDT. For other typologies it
        ' follows AttivoDatiTrasp.
        Select Case TipoLogiaDoc
            Case "c-DDT", "c-FA", "f-DDT"
                PanelDatiTrasp.Enabled = True
            Case Else
                If AttivoDatiTrasp = False Then 'sono da online
                    PanelDatiTrasp.Enabled = False
                Else
                    PanelDatiTrasp.Enabled = True
                End If
        End Select
        ' TaInte, TaInteFatt and the row recordsets stay open for the rest of the form. Only the
        ' two lookup recordsets opened in this method are disposed. On this normal path the method
        ' ends without committing or rolling back, so the transaction begun above stays open.
        Cursor = Cursors.Default

        TaTipiDoc.Dispose()
        TaRegIva.Dispose()

        ' For example, 2350 elapsed milliseconds are shown as "sec.2.35".
        Dim SecondiTrascorsi As Decimal = (TempoInizio.ElapsedMilliseconds) / 1000
        Start.LabelTempo.Text = "sec." & SecondiTrascorsi.ToString
        Start.LabelTempo.Visible = True
        ' All warnings come together in one box at the end. Each one starts with a line break, so
        ' the message opens on a blank line.
        If Avviso <> "" Then
            MsgBox(Avviso, vbInformation, Me.Text)
        End If

    End Sub

#End Region

End Class
