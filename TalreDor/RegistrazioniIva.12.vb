' Handles events of a VAT-registration entry form: it checks header data before the first data tab
' is left, blocks leaving the rows tab while a row is open, and sends the user back to the rows
' tab when no rows exist. Lookups on the counterpart, payment and credit-note fields fill labels
' and defaults and, while SettaDatiInCorso is False, reload advances and recompute the payment
' difference. Other handlers show the linked electronic invoice file, set the document date and
' prepare a new VAT row through FunzNuovaRiga. Much of the behaviour depends on the shared
' TipoRiva code and the NuovoDoc flag.
Imports EngineXml
Imports MdbSQL

Partial Public Class RegistrazioniIva
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs before the tab changes; setting e.Cancel keeps the user on the current page, and each
    ''' Exit Sub stops at the first failed check so only one message appears.
    ''' </summary>
    Private Sub TabControlInserimentoDati_BeforeSwitchPages(ByVal sender As Object, ByVal e As BrariZa.McTab.BeforeSwitchPagesEventArgs) Handles TabControlInserimentoDati.BeforeSwitchPages
        If UCase(CType(TabControlInserimentoDati.SelectedPage, System.Windows.Forms.Control).Name) = UCase("TABDATI1") Then
            ' The checks run in order: counterpart account, then accounting cause in causaliart,
            ' then document number.
            If EsisteConto(CFPInte.Value, ContoInte, db, Me) = False Then
                MsgBlu(ContoInte, "inserire " & CFPInte.zCaption, Me) : e.Cancel = True : Exit Sub
            ElseIf db.Esiste("causaliart", "cod", CausaleArt.Value) = False Then
                MsgBlu(CausaleArt, "inserire causale contabile", Me) : e.Cancel = True : Exit Sub
            ElseIf TipoRiva <> "02" And TipoRiva <> "07" And TipoRiva <> "09" And CFPInte.Value <> "P" AndAlso NDoc.Value = "" Then
                MsgBlu(NDoc, "inserire n.fattura/documento", Me) : e.Cancel = True : Exit Sub
            End If
        End If
        If UCase(CType(TabControlInserimentoDati.SelectedPage, System.Windows.Forms.Control).Name) = UCase("TABDATI2") Then
            ' A non-zero result from RigaAperta means a row is still being edited in FrameRigaIva,
            ' so the switch is cancelled rather than leaving it half-entered.
            If RigaAperta(FrameRigaIva, TaRigheIva, "con imponibile, Iva e contropartite") <> 0 Then e.Cancel = True : Exit Sub
        End If

        ' Reached only if the first-tab checks passed, so NotaVar and CausaleArt are locked only
        ' once the header is valid.
        If UCase(CType(TabControlInserimentoDati.SelectedPage, System.Windows.Forms.Control).Name) = UCase("TABDATI1") Then
            NotaVar.Enabled = False
            CausaleArt.Enabled = False
        End If


    End Sub
    ''' <summary>
    ''' Runs after the switch; on any page other than the two data tabs, an empty row table forces
    ''' the user back to TabDati2.
    ''' </summary>
    Private Sub TabControlInserimentoDati_AfterSwitchPages(ByVal sender As Object, ByVal e As BrariZa.McTab.AfterSwitchPagesEventArgs) Handles TabControlInserimentoDati.AfterSwitchPages
        If UCase(CType(TabControlInserimentoDati.SelectedPage, System.Windows.Forms.Control).Name) <> UCase("TABDATI1") And UCase(CType(TabControlInserimentoDati.SelectedPage, System.Windows.Forms.Control).Name) <> UCase("TABDATI2") Then
            ' Re-reading before testing NoMatch makes the check see rows saved since the last
            ' read.
            TaRigheIva.Refresh()
            If TaRigheIva.NoMatch Then
                MsgBox("prima di procedere:" & vbLf & "inserire righe con imponibile, iva e contropartite", MsgBoxStyle.Information)
                TabControlInserimentoDati.SelectedPage = TabDati2
                Exit Sub
            End If
        End If
        If UCase(CType(TabControlInserimentoDati.SelectedPage, System.Windows.Forms.Control).Name) = UCase("TABDATI2") Then
            PNuovaRiga.Focus()
        End If

    End Sub

    Private Sub NotaVar_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles NotaVar.Trovato

        ' NotaVarTrovato receives the current document, register and cause values together with
        ' label texts and the database connection.
        NotaVarTrovato(NuovoDoc, NotaVar.Value, RIvaX.Value, TipoRiva, CausaleArt.Value, LabelDA.Text, Label110.Text, ContoPagamento.zCaption, db)
        ' Both calls are skipped while SettaDatiInCorso is True; the recalculation comes after the
        ' reload so it uses the refreshed advances.
        If SettaDatiInCorso = False Then LeggeAnticipi(GrigliaAnticipi, NuovoDoc, Articolo.Value, CFPInte.Value, ContoInte.Value, TipoRiva, NotaVar.Value, TotAnticipi.Value, db)
        If SettaDatiInCorso = False Then CalcoloDifferenzaPagamento()

    End Sub

    Private Sub CfpInte_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles CFPInte.Trovato
        CFPTrovato(CFPInte.Value, ContoInte, True)
    End Sub
    Private Sub ContoInte_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles ContoInte.Trovato
        Dim Tarif As Recordset

        Tarif = New Recordset
        ' The registry row is selected by both code and counterpart type, built with Ge.Cw
        ' conditions.
        Tarif.Open(db, "Select * from anagrafiche where " &
                   Ge.Cw("COD", ContoInte.Value) & " and " &
                   Ge.Cw("cfp", CFPInte.Value))

        LabelContoRiepCF.Text = Tarif.Field("Conto").Value
        ' The " CU" suffix is always added for flagged entries, but the messages below appear only
        ' for new documents.
        If Tarif.Field("SoggCU").Value Then
            LabelContoRiepCF.Text = LabelContoRiepCF.Text & " CU"
            If NuovoDoc Then
                MsgBox("L'elemento selezionato è soggetto a CU (Certificazione Unica)", MsgBoxStyle.Information)
            End If
        End If
        If Tarif.Field("Obsoleto").Value Then
            If NuovoDoc Then
                MsgBox("L'elemento è obsoleto", MsgBoxStyle.Information)
            End If
        End If
        IdPaese.Text = Tarif.Field("IdPaese").Value

        ' Cleared first so a previous counterpart's note does not remain; for type "P" it stays
        ' cleared.
        LabelNoElenco.Text = ""
        If CFPInte.Value <> "P" Then
            If Tarif.Field("noelenco").Value Then
                LabelNoElenco.Text = "soggetto escluso da trasm.fatture"
            End If
        End If

        ' Registry defaults are copied only into a new document, so editing an existing one keeps
        ' its stored values.
        If NuovoDoc Then
            If ep.Visible Then
                ep.Value = Tarif.Field("ep").Value
            End If
            If TipoRiva = "03" Then
                Dim TipoFattpreImpostato As String = Tarif.Field("Quadro").Value
                If TipoFattpreImpostato <> "" Then
                    ' The registry document type is applied only on Yes; the default button is No.
                    If MsgBox("Esterometro: Inserisco il tipo documento " + vbCrLf + TipoFattpreImpostato + " " + db.RicTabN("Quadri", "descrizione", "cod", TipoFattpreImpostato) + vbCrLf + " impostato nell'anagrafica del soggetto " + CFPInte.Value + ContoInte.Value + vbCrLf, vbQuestion + vbYesNo + vbDefaultButton2) = vbYes Then
                        Quadro.Value = TipoFattpreImpostato
                    End If
                End If
            End If

            ' The payment code is copied only when TabDati5 has a non-empty caption.
            If TabDati5.zText <> "" Then
                Pagamento.Value = Tarif.Field("pagamento").Value
            End If

        End If

        ' The rows grid is updated only once it has a record source.
        If GrigliaRigheMov.ZRecordSource <> Nothing Then
            CambiaCliFor()
            GrigliaRigheMov.McRefresh1()
        End If
        If SettaDatiInCorso = False Then LeggeAnticipi(GrigliaAnticipi, NuovoDoc, Articolo.Value, CFPInte.Value, ContoInte.Value, TipoRiva, NotaVar.Value, TotAnticipi.Value, db)
        If SettaDatiInCorso = False Then CalcoloDifferenzaPagamento()

        Tarif.Dispose()

    End Sub
    Private Sub Dtdoc_Enter(sender As Object, e As System.EventArgs) Handles DtDoc.Enter
        ' Fills only an empty date on a new document; a date already typed is kept.
        If NuovoDoc And DtDoc.Value = Ge.Dt010180() Then 'DATA VUOTA
            DtDoc.Value = Data.Value
        End If
    End Sub

    Private Sub ep_zChange(ByVal Valore As Object, ByVal ValorePrec As Object) Handles ep.zChange
        ' The collection-date panel is shown only while ep is True.
        If ep.Value = True Then
            PanelDtIncasso.Visible = True
        Else
            PanelDtIncasso.Visible = False
        End If
    End Sub

    Private Sub Data_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles Data.zLeave
        'se flag "data doc auto" impostato in tabella registriiva: la dt.doc prende il valore dalla data reg.ne
        If NuovoDoc AndAlso db.RicTabN("registriiva", "dtfatauto", "cod", RIvaX.Value) = True Then
            ' Unlike Dtdoc_Enter, this overwrites any date already in DtDoc.
            DtDoc.Value = Data.Value
        End If
    End Sub

    Private Sub ContoInte_zBinocolo() Handles ContoInte.zBinocolo
        ContoZbinocolo(ContoInte, True)
    End Sub

    Private Sub ContoInte_zTrePtPremuto() Handles ContoInte.zTrePtPremuto
        ApreAnagrafiche(CFPInte.Value, ContoInte.Value, MdiParent)
    End Sub

    Private Sub Pagamento_zTrePtPremuto() Handles Pagamento.zTrePtPremuto
        ApreCodiciiPagamento(Pagamento.Value, MdiParent)

    End Sub

    Private Sub Pagamento_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles Pagamento.Trovato
        Label15.zText = "impostazioni del codice di pagamento " + Pagamento.Value + " :" + vbLf + db.RicTabN("pagamento", "descrizioneestesa", "cod", Pagamento.Value)
        ' Both labels show the same payment description.
        Label16.zText = Label15.zText
    End Sub

    Private Sub Pagamento_LostFocus(sender As Object, e As EventArgs) Handles Pagamento.LostFocus
        ' Clears the description labels once the payment code is emptied.
        If Pagamento.Value = "" Then
            Label15.zText = ""
            Label16.zText = ""
        End If
    End Sub

    Private Sub pVisualizzaXml_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pVisualizzaXml.Click
        Dim DirFileXml, DirFileXmlContenutoNelDB As String
        Dim OpenSSL As Boolean
        Dim MapiObj As EngineXml.MAPIobjects

        If NomeFileXml.Value <> "" Then
            DirFileXml = ""

            ' The folder is chosen by TipoRiva: passive accounted invoices for "03", active ones
            ' for "01".
            Select Case TipoRiva
                Case "03"
                    DirFileXml = Ge.CartFattElettrPassiveContabilizzate(DbDitta.DirDittaCorrente) + "\" + NomeFileXml.Value
                Case "01"
                    DirFileXml = Ge.CartFattElettrAttiveContabilizzate(DbDitta.DirDittaCorrente) + "\" + NomeFileXml.Value
                Case Else
                    MsgBox("Registro iva di tipo " & TipoRiva & " per il quale non è previsto collegamento con fatture elettroniche")

            End Select

            DirFileXmlContenutoNelDB = ""
            ' When ByteFattXmlNelDB is set, the path from CaricaFileXmlDalDB replaces the folder
            ' path and "DB" is passed on to ShowFileXml.
            If ByteFattXmlNelDB Then
                DirFileXml = CaricaFileXmlDalDB(Articolo.Value, db)
                DirFileXmlContenutoNelDB = "DB"
            End If

            If Ge.EsisteFile(DirFileXml) Then
                MapiObj = New MAPIobjects
                MapiObj = Nothing
                ' Any non-zero number in the Varie/OpenSSL setting enables it; for example "1"
                ' gives True.
                OpenSSL = Val(Ge.ReadINIfile(db, "Varie", "OpenSSL", "")) <> 0
                ShowFileXml(Me, DirFileXml, DirFileXmlContenutoNelDB, "", OpenSSL, "", MapiObj, False)
            Else
                MsgBox("Non trovo il file " & DirFileXml, MsgBoxStyle.Exclamation)
            End If
        End If
    End Sub

    Private Sub SbloccaNomeFileXml_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SbloccaNomeFileXml.Click
        If InputBox("psw", "Sblocca campo NomeFileXml: inserire password") = "⌂" Then
            NomeFileXml.Enabled = True
        End If
    End Sub

    Private Sub pNuovaRiga_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PNuovaRiga.Click
        FunzNuovaRiga()
    End Sub

    ''' <summary>
    ''' A new row starts only when RigaAperta reports no open row; otherwise nothing happens.
    ''' </summary>
    Private Sub FunzNuovaRiga()
        If RigaAperta(FrameRigaIva, TaRigheIva, "con imponibile, Iva e contropartite") = 0 Then
            FrameRigaIva.Visible = True
            NuovaRiga = True
            FrameRigaIva.zCaption = "Nuova riga"
            ' The new record is created and loaded into the form before the defaults below are
            ' written into its controls.
            TaRigheIva.AddNew()
            TaRigheIva.CaricaDati(Me)

            ' The position is the highest Posi already stored for this Articolo plus 10; for
            ' example rows at 10 and 20 give 30.
            Posi.Value = db.UltimoValore("moviva", "Posi", "Articolo", TaInte.Field("Articolo").Value) + 10

            TbDescrCodIva.Text = ""

            LabelRighi.Text = ""
            PanelRit.Visible = False
            CheckRit.Checked = False

            ' Resets the three counterpart lines to type "P" with zero amounts, then the two
            ' withholding lines.
            cfpR1.Value = "P" : ContoR1.Value = "" : ImportoR1.Value = 0 : CdCR1.Value = "" : CassaPrevR1.Value = False
            cfpR2.Value = "P" : ContoR2.Value = "" : ImportoR2.Value = 0 : CdCR2.Value = "" : CassaPrevR2.Value = False
            cfpR3.Value = "P" : ContoR3.Value = "" : ImportoR3.Value = 0 : CdCR3.Value = "" : CassaPrevR3.Value = False
            RitR1A.Value = "" : ImpRitR1A.Value = 0 : ContoRitR1A.Value = ""
            RitR1B.Value = "" : ImpRitR1B.Value = 0 : ContoRitR1B.Value = ""

            ' setta la lunghezza del pannello nella visualizzazione con le ritenute (obbligatorio x\ visualizzazione..)
            PanelRit.AutoScroll = False
            PanelRit.AutoScroll = True

            ' The deductible-cost button is shown only for TipoRiva "03", the accruals button only
            ' for "01" and "03".
            If TipoRiva <> "03" Then
                PCostoDed.Visible = False           ' pulsante X bottone di visualizz/nasc pannello altre contropartite
            Else
                PCostoDed.Visible = True
            End If

            If TipoRiva <> "03" And TipoRiva <> "01" Then
                PRisconti.Visible = False           ' pulsante X bottone di visualizz/nasc pannello risconti\rettifiche+ 2 - 3
            Else
                PRisconti.Visible = True
            End If
            CkAltreContropartite.Checked = False
            PanelControp2e3.Enabled = False

            If TipoRiva = "05" Then                     'fatture di autofattura reversed charge
                RevCh.Value = True
            End If
            ' Runs after the resets so the counterpart it proposes in cfpR1 and ContoR1 is not
            ' cleared; reverse charge is then set for TipoRiva "05" or when RivaRiservatoRevCharge
            ' is True.
            LeggeCodiva_e_Controp(CodIva.Value, cfpR1, ContoR1, CodRipAcq, RIvaX.Value, TipoRiva, "", CFPInte.Value, ContoInte.Value, db)
            If RivaRiservatoRevCharge Then RevCh.Value = True
            CodIva.Focus()

        End If
    End Sub

End Class
