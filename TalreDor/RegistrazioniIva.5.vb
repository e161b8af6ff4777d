' Loads the IVA-registration form for either a new document or an existing one. SettaDati reads
' the selected register from registriIva and clears every reverse-charge, payment and giro panel.
' It then either starts an empty Articoli record or loads the chosen one, refusing it when it is
' missing or when a FATTURE row shares its Articolo. Next it binds the three grids and the
' TaRigheIva, TaRigheMov and TaRigheScad recordsets to the document's article. It fills defaults
' for a new document, or runs the printed-register, payment and withholding checks for an existing
' one, and finally recomputes totals. SettaDatiInCorso is true only in the middle of this load,
' and TaInte stays open after the method returns.
Partial Public Class RegistrazioniIva
    Inherits System.Windows.Forms.Form

    Public Sub SettaDati()
        Dim TaReg1 As New MdbSQL.Recordset
        Dim PagamentoRiconciliato As Boolean = False

        ' The register record stays open until the end of the method. Its fields supply the
        ' description for the tab title and the giro defaults, and for a new document the CFP,
        ' account, causal and auto-numbering flags.
        Call TaReg1.Open(db, "Select * from registriIva where " & Ge.Cw("COD", RIvaX.Value))

        ' Every linked panel is reset before anything is loaded, so values from the previously
        ' shown registration never carry over. Date fields go back to the value returned by
        ' Ge.Dt010180 rather than being left empty.
        LabelContoRiepCF.Text = ""
        CKRevChargeAutofattura.Enabled = True
        CKRevChargeAutofattura.Checked = False
        FrameRevChargeAutofattura.Visible = False
        ArticoloRevChargeAutofattura.Value = 0
        NprotRevChargeAutofattura.Value = 0
        EstRevChargeAutofattura.Value = ""
        RivaRevCharge.Value = ""
        CausaleRevChargeAutofattura.Value = ""
        DataRevChargeAutofattura.Value = Ge.Dt010180()
        RivaRevCharge.Enabled = True
        NDocRevChargeAutofattura.Value = ""
        DtDocRevChargeAutofattura.Value = Ge.Dt010180()
        QuadroRevChargeAutofattura.Value = ""
        NomeFileXmlRevChargeAutofattura.Value = ""
        StatoXmlRevChargeAutofattura.Value = ""
        CKRevChargeCosto.Checked = False
        FrameRevChargeCosto.Visible = False
        ArticoloRevChargeCosto.Value = 0
        NProtRevChargeCosto.Value = 0
        CausaleArtRevCharge.Value = ""
        DescrizioneRevCharge.Value = ""
        DataRevChargeCosto.Value = Ge.Dt010180()

        CKPagamento.Checked = False
        FramePagamento.Visible = False
        ArticoloPagamento.Value = 0
        NProtPagamento.Value = 0
        CausalePagamento.Value = ""
        DescrizionePagamento.Value = ""
        DataPagamento.Value = Ge.Dt010180()
        ContoPagamento.Value = ""
        ImpPagamento.Value = 0
        ' The contextual payment total starts equal to the zeroed amount before the difference is
        ' calculated. For an existing document it is copied again after
        ' LeggeArticoliCorrelati_e_Scadenze has run.
        TotPagamentoContestuale.Value = ImpPagamento.Value
        CalcoloDifferenzaPagamento()

        CkGiroCorrisp.Checked = False
        nProtGiroCorrisp.Value = 0
        ArticoloGiroCorrisp.Value = 0
        CausaleGiroCorrisp.Value = ""
        Conto1GiroCorrisp.Value = ""
        Conto2GiroCorrisp.Value = ""
        Importo1GiroCorrisp.Value = 0
        Importo2GiroCorrisp.Value = 0

        ' Only register types 02, 07 and 09 take the giro flag, causal and two accounts from the
        ' register record. For any other type these keep the blank values set just above.
        Select Case TipoRiva
            Case "02", "07", "09"
                CkGiroCorrisp.Checked = TaReg1.Field("GiroCorrisp").Value
                CausaleGiroCorrisp.Value = TaReg1.Field("CausaleGiroCorrisp").Value
                Conto1GiroCorrisp.Value = TaReg1.Field("Conto1GiroCorrisp").Value
                Conto2GiroCorrisp.Value = TaReg1.Field("Conto2GiroCorrisp").Value
        End Select

        LabelRegCorrelate.zText = ""
        LabelPagamenti.zText = ""
        LabelNoElenco.Text = ""

        ' A transaction is opened here unless an automatic operation is running. Each early exit
        ' below calls VideataIniziale(2), rolls back any transaction opened here and disposes
        ' TaReg1 before leaving.
        If Not OperazAutomInCorso Then db.TransactionBegin()
        ' For a new document TaInte is opened on a query that can return no rows (1=0), and AddNew
        ' starts a blank record. Later reads of Articolo and id therefore come from that new
        ' record.
        If NuovoDoc Then
            TaInte.Open(db, "Select * from Articoli where 1=0")
            TaInte.AddNew()

            TabInserimentoDati.zText = "NUOVA REGISTRAZIONE: registro iva " + RIvaX.Value + " " + TaReg1.Field("descrizione").Value
            ' The button is shown only when TipoDocPerSegnaDdtFatt holds a value.
            If TipoDocPerSegnaDdtFatt = "" Then pApreRegFatture.Visible = False Else pApreRegFatture.Visible = True
        Else
            ' A zero protocol means no registration was chosen, so loading stops before any
            ' article record is opened.
            If NprotX.Value = 0 Then
                MsgBox("Selezionare una registrazione")

                VideataIniziale(2)
                If Not OperazAutomInCorso Then db.TransactionRollback()
                TaReg1.Dispose()
                Exit Sub
            End If

            TaInte.Open(db, "Select * from articoli where " & Ge.Cw("Articolo", "=", ArticoloX.Value), True)
            If TaInte.NoMatch Then
                MsgBox("La registrazione  non esiste")
                TaInte.Dispose()

                VideataIniziale(2)
                If Not OperazAutomInCorso Then db.TransactionRollback()
                TaReg1.Dispose()
                Exit Sub
            Else
                Dim TaFa As New MdbSQL.Recordset()
                ' A matching FATTURE row for this Articolo means the entry must be reopened from
                ' the invoice window. The message names its tipodoc, and both recordsets are
                ' disposed before the common exit steps.
                Call TaFa.Open(db, "Select * from FATTURE where " & Ge.Cw("Articolo", "=", ArticoloX.Value), True)
                If Not TaFa.NoMatch Then
                    MsgBox("La registrazione non è stata effettuata da 'Registrazioni iva', per riaprirla è necessario usare la finestra 'fatture, ddt, ordini e movimentazione magazzino' tipo documento " + TaFa.Field("tipodoc").Value, MsgBoxStyle.Information)
                    TaFa.Dispose()
                    TaInte.Dispose()

                    VideataIniziale(2)
                    If Not OperazAutomInCorso Then db.TransactionRollback()
                    TaReg1.Dispose()
                    Exit Sub
                End If
                TaFa.Dispose()

                pApreRegFatture.Visible = False
            End If

            TabInserimentoDati.zText = "MODIFICA REGISTRAZIONE: registro iva " + RIvaX.Value + " " + TaReg1.Field("descrizione").Value + " N.prot. " + NprotX.Value.ToString


            ' The reset values set above are what this call starts from. The text it returns
            ' becomes LabelRegCorrelate, which is hidden at the end of the method if it is still
            ' empty.
            LabelRegCorrelate.zText = LeggeArticoliCorrelati_e_Scadenze(ArticoloRevChargeAutofattura.Value,
                                                                        NprotRevChargeAutofattura.Value,
                                                                        EstRevChargeAutofattura.Value,
                                                                        RivaRevCharge.Value,
                                                                        CausaleRevChargeAutofattura.Value,
                                                                        DataRevChargeAutofattura.Value,
                                                                        FrameRevChargeAutofattura.Visible,
                                                                        RivaRevCharge.Enabled,
                                                                        NDocRevChargeAutofattura.Value,
                                                                        DtDocRevChargeAutofattura.Value,
                                                                        QuadroRevChargeAutofattura.Value,
                                                                        NomeFileXmlRevChargeAutofattura.Value,
                                                                        StatoXmlRevChargeAutofattura.Value,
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
                                                                        CkGiroCorrisp.Checked, ArticoloGiroCorrisp.Value, nProtGiroCorrisp.Value, CausaleGiroCorrisp.Value, DescrizioneGiroCorrisp.Value, Conto1GiroCorrisp.Value, Importo1GiroCorrisp.Value, Conto2GiroCorrisp.Value, Importo2GiroCorrisp.Value, Data.Value, TaInte, db)

            ' ImpPagamento is copied again here because it may differ from the zero set during the
            ' reset.
            TotPagamentoContestuale.Value = ImpPagamento.Value

            ' When a payment article is linked, its movements are checked for reconciliation. A
            ' reconciled payment disables both delete and confirm further down.
            If ArticoloPagamento.Value <> 0 Then
                Dim TaMov1 As New MdbSQL.Recordset()
                Call TaMov1.Open(db, "Select * from movimenti where " & Ge.Cw("Articolo", "=", ArticoloPagamento.Value))
                If VerifSeRicon(TaMov1, db) Then
                    PagamentoRiconciliato = True
                End If
                TaMov1.Dispose()
            End If
        End If
        ' SettaDatiInCorso stays true while the controls are filled and is cleared just before the
        ' totals are recomputed.
        Cursor = Cursors.WaitCursor
        SettaDatiInCorso = True

        ' The document archive is bound to the id of TaInte's current record, which for a new
        ' document is the record just added.
        Call ArcDoc1.Init(DbDitta.DirArcDoc, Ge, "RegistrazioniIva", 0, TaInte.Field("id").Value, ByteFattXmlNelDB, db)

        TabInserimentoDati.zEnabled = True
        TabControl1.SelectedPage = TabInserimentoDati
        TabControlInserimentoDati.SelectedPage = TabDati1
        Label15.zText = ""
        Label16.zText = ""
        Pagamento.Value = ""

        TaInte.CaricaDati(Me)

        ' The collection-date panel is shown only when ep is true. Its five percentage and date
        ' pairs are then reset, and for an existing document LeggeDtIncasso_e_PercPag refills them
        ' further down.
        If ep.Value = True Then PanelDtIncasso.Visible = True Else PanelDtIncasso.Visible = False
        PercPag1.Value = 0 : DtIncasso1.Value = Ge.Dt010180()
        PercPag2.Value = 0 : DtIncasso2.Value = Ge.Dt010180()
        PercPag3.Value = 0 : DtIncasso3.Value = Ge.Dt010180()
        PercPag4.Value = 0 : DtIncasso4.Value = Ge.Dt010180()
        PercPag5.Value = 0 : DtIncasso5.Value = Ge.Dt010180()

        ' Each grid and its matching recordset filter on the same Articolo. The grid reads a R_z
        ' view with its own temp table and order, while the recordset opens the base table ordered
        ' by posi. Later code walks the recordset, as with TaRigheMov and TaRigheScad below.
        GrigliaRigheIva.ZRecordSource = "select * from R_zRigheIva where " & Ge.Cw("articolo", "=", TaInte.Field("Articolo").Value)
        GrigliaRigheIva.ZTabTemp = "MovIva"
        GrigliaRigheIva.ZOrderBy = "POS1"
        Call GrigliaRigheIva.McRefresh1()

        TaRigheIva.Open(db, "select * from moviva  where " & Ge.Cw("articolo", "=", TaInte.Field("Articolo").Value) & " order by posi")

        GrigliaRigheMov.ZRecordSource = "select * from R_zRigheMovPerRegistrazioniIva where " & Ge.Cw("articolo", "=", TaInte.Field("Articolo").Value)
        GrigliaRigheMov.ZTabTemp = "Movimenti"
        GrigliaRigheMov.ZOrderBy = "POS2"
        Call GrigliaRigheMov.McRefresh1()

        TaRigheMov.Open(db, "select * from movimenti  where " & Ge.Cw("articolo", "=", TaInte.Field("Articolo").Value) & " order by posi")

        GrigliaRigheScad.ZRecordSource = "select * from R_zScadenze  where " & Ge.Cw("articolo", "=", TaInte.Field("Articolo").Value)
        GrigliaRigheScad.ZTabTemp = "Scadenze"
        GrigliaRigheScad.ZOrderBy = "POSI"
        Call GrigliaRigheScad.McRefresh1()

        TaRigheScad.Open(db, "select * from Scadenze  where " & Ge.Cw("articolo", "=", TaInte.Field("Articolo").Value) & " order by posi")

        pImpostaPagamento_e_scadenze.Enabled = True
        CFPInte.Enabled = True : ContoInte.Enabled = True
        ' Delete and confirm start enabled unless the linked payment is reconciled. For an
        ' existing document, later checks can still disable delete.
        PElimina.Enabled = Not PagamentoRiconciliato
        PConferma.Enabled = Not PagamentoRiconciliato

        ' CalcoloDifferenzaPagamento runs right after this call and again at the end, once totals
        ' and scheduled instalments are known, so the difference takes in the advances read here.
        Call LeggeAnticipi(GrigliaAnticipi, NuovoDoc, Articolo.Value, CFPInte.Value, ContoInte.Value, TipoRiva,
                           NotaVar.Value, TotAnticipi.Value, db)
        CalcoloDifferenzaPagamento()

        If NuovoDoc Then
            pVisualizzaXml.Visible = False
            Anno.Value = AnnoX.Value
            Riva.Value = RIvaX.Value
            CFPInte.Value = TaReg1.Field("cfp").Value
            ContoInte.Value = TaReg1.Field("conto").Value
            NotaVar.Value = "0"
            CausaleArt.Value = TaReg1.Field("causaleArt").Value
            ' The new article number is one above the current highest Articolo, so 1540 gives
            ' 1541. Both it and the protocol are assigned inside the transaction opened above.
            Articolo.Value = db.UltimoValore("articoli", "Articolo") + 1
            Dim Prot As Long = AssegnaNProt(AnnoX.Value, "", RIvaX.Value, db)
            NProt.Value = Prot
            ' With nfatauto set, the document number starts as the protocol, so protocol 37 gives
            ' NDoc "37". It is then passed through SettaPrefissoSuffisso with the register and
            ' year in every case.
            If TaReg1.Field("nfatauto").Value = True Then NDoc.Value = Prot.ToString

            NDoc.Value = SettaPrefissoSuffisso(NDoc.Value, RIvaX.Value, AnnoX.Value, db)

            ' The registration date comes from DataR, and with dtfatauto set the document date
            ' copies it.
            Data.Value = DataR
            If TaReg1.Field("dtfatauto").Value Then DtDoc.Value = Data.Value

            ' Both types fill the linked register and its causal, but only 05 ticks the
            ' self-invoice box. Only 05 ticks the cost box, and then only when the register
            ' defines a cost causal.
            If TipoRiva = "05" Or TipoRiva = "03" Then              '05=reverCharge 03=autofatture reverCharge
                If TipoRiva = "05" Then CKRevChargeAutofattura.Checked = True

                RivaRevCharge.Value = TaReg1.Field("RivaautofattureRevCharge").Value
                CausaleRevChargeAutofattura.Value = db.RicTabN("registriiva", "causaleArt", "cod", RivaRevCharge.Value)

                CausaleArtRevCharge.Value = TaReg1.Field("CausaleArtRevChargecosto").Value
                If TipoRiva = "05" Then           'reverCharge
                    If CausaleArtRevCharge.Value <> "" Then
                        CKRevChargeCosto.Checked = True
                    End If
                End If
            End If

            pVisualizzaXmlRevChargeAutofattura.Visible = True
            pCollegaTD16.Visible = True
            Label14.Visible = True

            NotaVar.Enabled = True
            CausaleArt.Enabled = True
            Data.Focus()
        Else
            pVisualizzaXml.Visible = True

            ' The two printed-register checks only warn; editing and deleting remain possible.
            If VerifSeGiaStampSuRegistriIva(NProt.Value, Est.Value, AnnoX.Value, RIvaX.Value, db) Then
                MsgBox("protocollo gia stampato sul regstro iva" & vbLf & "attenzione: eventuali variazioni o eliminazione potrebbero creare discordanze con la liquidazione iva e registri", MsgBoxStyle.Exclamation, Me.Text)
            End If

            If VerifSeGiaStampSuRegistri08e08A(ep.Value, Articolo.Value, AnnoX.Value, db) Then
                MsgBox("si tratta di fattura esigibilità iva differita," & vbLf & "la data incasso è inclusa in un periodo già stampato sul regstro iva" & vbLf & "attenzione: eventuali variazioni o eliminazione potrebbero creare discordanze con la liquidazione iva e registri", MsgBoxStyle.Exclamation, Me.Text)
            End If

            GiaStampSuGiornale(Data.Value, AnnoX.Value, True, Me.Text, db)

            ' Once an instalment is paid, the payment terms, counterparty and delete button are
            ' locked. PNuovaRigaScad is re-enabled right after and is disabled only when payments
            ' came from invoice selection.
            If VerficaSeScadenzePagate(TaInte.Field("articolo").Value, TaRigheScad, db) Then
                pImpostaPagamento_e_scadenze.Enabled = False
                CFPInte.Enabled = False
                ContoInte.Enabled = False
                PElimina.Enabled = False
            End If
            PNuovaRigaScad.Enabled = True

            If VerficaSeEsistonoPagamDaSelezioneFatture(TaInte.Field("articolo").Value, db) Then
                PNuovaRigaScad.Enabled = False
            End If

            LabelPagamenti.zText = "PAGAMENTI REGISTRATI:" & vbLf & VerficaSeFatturaPagataNuovo(Articolo.Value, NotaVar.Value, db, 0, 0)

            ' These controls are hidden here, and pVisualizzaXmlRevChargeAutofattura is shown
            ' again at the end of this branch. Only that one therefore ends up visible for an
            ' existing document.
            pVisualizzaXmlRevChargeAutofattura.Visible = False
            pCollegaTD16.Visible = False
            Label14.Visible = False
            ' An existing registration whose self-invoice box is already checked cannot have it
            ' unchecked.
            CKRevChargeAutofattura.Enabled = True
            If NuovoDoc = False And CKRevChargeAutofattura.Checked Then
                CKRevChargeAutofattura.Enabled = False
            End If

            NotaVar.Enabled = False
            CausaleArt.Enabled = False

            LeggeDtIncasso_e_PercPag(Articolo.Value, DtIncasso1.Value, DtIncasso2.Value, DtIncasso3.Value, DtIncasso4.Value, DtIncasso5.Value,
                                     PercPag1.Value, PercPag2.Value, PercPag3.Value, PercPag4.Value, PercPag5.Value, db)

            TaRigheMov.Refresh()
            ' The scan stops at the first movement row whose ArtPagRit is nonzero. It then adds a
            ' single note to the related label and disables delete.
            Do While Not TaRigheMov.NoMatch
                If Not TaRigheMov.Field("ArtPagRit").Value = 0 Then
                    LabelRegCorrelate.zText = LabelRegCorrelate.zText & vbLf & "PAGAMENTO RITENUTA già registrato"
                    PElimina.Enabled = False
                    Exit Do
                End If
                TaRigheMov.MoveNext()
            Loop

            ' For counterparties other than P, the anagrafiche noelenco flag for this account and
            ' type sets the exclusion label.
            If CFPInte.Value <> "P" Then
                If db.RicTabN("anagrafiche", "noelenco", "cod", ContoInte.Value, "cfp", CFPInte.Value) Then
                    LabelNoElenco.Text = "soggetto escluso da trasm.fatture"
                End If
            End If

            pVisualizzaXmlRevChargeAutofattura.Visible = True
            PConferma.Focus()
        End If

        FrameRigaIva.Visible = False
        FrameRigaScad.Visible = False

        SettaDatiInCorso = False

        ' Totals are computed after SettaDatiInCorso is cleared. TotDiControllo then takes the
        ' invoice total as its control figure, so a computed 1220.00 becomes the value to match.
        Call Tot()
        TotDiControllo.Value = TotFat.Value

        Call TotaliScadenze(TotScad.Value, LabelScadenzeCreate.Text, TaRigheScad)

        Call CalcoloDifferenzaPagamento()
        If LabelRegCorrelate.zText = "" Then LabelRegCorrelate.Visible = False Else LabelRegCorrelate.Visible = True
        ' The button text is set first, so the direct call to its Click handler below starts from
        ' the same text on every load.
        RiduciEspandiLicenza.Text = "Ù"        '4/2/2011 per default ripristino la grand
        RiduciEspandiLicenza_Click(Nothing, Nothing)

        ' The transaction begun at the start is not ended here, so it stays open after this method
        ' returns.
        TaReg1.Dispose()
        Cursor = Cursors.Default
    End Sub

End Class
