' Handles the tab navigation, the header-field lookups and the editing of daily-takings VAT rows
' on this corrispettivi registration form. Before the current tab changes, BeforeSwitchPages
' checks the header or the open row frame and can cancel the switch; AfterSwitchPages sends the
' user back to the rows tab while TaRigheIva is empty. Picking a row in either grid loads the VAT
' row from TaRigheIva and rebuilds up to three counterparts and two withholding lines from the
' TaRigheMov entries that share its Posi. New rows take consecutive daily dates kept in
' DtCorrispR, starting from the first day of the selected month.
Imports MdbSQL

Partial Public Class RegistrazioneCorrispettivi
    Inherits System.Windows.Forms.Form

#Region "Dichiarazione variabili"

#End Region

#Region "Tab Control Inserimento dati"

    ''' <summary>
    ''' Checks are keyed on the page that is selected while the switch is pending; setting e.Cancel
    ''' keeps the user on it, and Exit Sub stops at the first failing check.
    ''' </summary>
    Private Sub TabControlInserimentoDati_BeforeSwitchPages(ByVal sender As Object, ByVal e As BrariZa.McTab.BeforeSwitchPagesEventArgs) Handles TabControlInserimentoDati.BeforeSwitchPages

        If UCase(TabControlInserimentoDati.SelectedPage.Name) = UCase("TABDATI1") Then
            ' The header account must exist for the type held in CFPInte before the first tab can
            ' be left.
            If Not EsisteConto(CFPInte.Value, ContoInte, db, Me, 0, 0, False) Then
                MsgBlu(ContoInte, "inserire " & CFPInte.zCaption, Me, 0, 0)
                e.Cancel = True
                Exit Sub
            End If
            If Not db.Esiste("causaliart", New Object() {"cod", CausaleArt.Value}) Then
                MsgBlu(CausaleArt, "inserire causale contabile", Me, 0, 0)
                e.Cancel = True
                Exit Sub
            End If
            ' A document number is required for every register type except 02, 07 and 09.
            If TipoRiva <> "02" And TipoRiva <> "07" And TipoRiva <> "09" Then
                If NDoc.Value = "" Then
                    MsgBlu(NDoc, "inserire n.fattura/documento", Me, 0, 0)
                    e.Cancel = True
                    Exit Sub
                End If
            End If

            ' The month is mandatory because pNuovaRiga_Click builds the first takings date from
            ' Anno and Mese.
            If Mese.Value = "" Then
                MsgBlu(Mese, "selezionare il mese di registrazione dei corrispettivi", Me, 0, 0)
                e.Cancel = True
                Exit Sub
            End If

        End If

        If UCase(TabControlInserimentoDati.SelectedPage.Name) = UCase("TABDATI2") Then
            If RigaAperta(FrameRigaIva, TaRigheIva, "con incassi giornalieri", True) Then
                e.Cancel = True
                Exit Sub
            End If
        End If

        ' Only reached when every first-tab check passed, so NotaVar and CausaleArt are locked
        ' once the header has been validated.
        If UCase(TabControlInserimentoDati.SelectedPage.Name) = UCase("TABDATI1") Then
            NotaVar.Enabled = False
            CausaleArt.Enabled = False
        End If

    End Sub

    Private Sub TabControlInserimentoDati_AfterSwitchPages(ByVal sender As Object, ByVal e As BrariZa.McTab.AfterSwitchPagesEventArgs) Handles TabControlInserimentoDati.AfterSwitchPages

        ' When the user moves to any page other than the two data tabs, the VAT rows are reloaded;
        ' with none present, the form forces the user back to TabDati2.
        If UCase(TabControlInserimentoDati.SelectedPage.Name) <> UCase("TABDATI1") And UCase(TabControlInserimentoDati.SelectedPage.Name) <> UCase("TABDATI2") Then

            TaRigheIva.Refresh()
            If TaRigheIva.NoMatch Then
                MsgBox("prima di procedere:" + vbLf + _
                       "inserire righe con incassi giornalieri", MsgBoxStyle.Information)
                TabControlInserimentoDati.SelectedPage = TabDati2
                Exit Sub
            End If

        End If

        If UCase(TabControlInserimentoDati.SelectedPage.Name) = UCase("TABDATI2") Then
            PNuovaRiga.Focus()
        End If

    End Sub

#End Region

#Region "Controlli Dati Intestazione Documento"

    Private Sub NotaVar_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles NotaVar.Trovato
        ' SettaDatiInCorso suppresses the advances reload while fields are being filled by code,
        ' so LeggeAnticipi runs only for changes the user makes.
        NotaVarTrovato(NuovoDoc, NotaVar.Value, RIvaX.Value, TipoRiva, CausaleArt.Value, LabelDA.Text, Label110.Text, ContoPagamento.zCaption, db)
        If Not SettaDatiInCorso Then
            LeggeAnticipi(GrigliaAnticipi, NuovoDoc, Articolo.Value, CFPInte.Value, ContoInte.Value, TipoRiva, NotaVar.Value, TotAnticipi.Value, db)
        End If
    End Sub

    Private Sub CfpInte_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles CFPInte.Trovato
        CFPTrovato(CFPInte.Value, ContoInte, True)
    End Sub

    Private Sub ContoInte_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles ContoInte.Trovato
        LabelNoElenco.Text = ""
        ' The spesometro exclusion flag is looked up only when CFPInte is not "P".
        If CFPInte.Value <> "P" Then
            If db.RicTabN("anagrafiche", "noelenco", New Object() {"cod", ContoInte.Value, "cfp", CFPInte.Value}) Then
                LabelNoElenco.Text = "soggetto escluso da spesometro"
            End If
        End If
        ' Only new documents take their defaults from the subject's record: ep only when that
        ' field is shown, and Pagamento only when TabDati5 has caption text.
        If NuovoDoc Then
            If ep.Visible Then ep.Value = db.RicTabN("anagrafiche", "ep", New Object() {"cod", ContoInte.Value, "cfp", CFPInte.Value})
            If TabDati5.zText <> "" Then Pagamento.Value = db.RicTabN("anagrafiche", "pagamento", New Object() {"cod", ContoInte.Value, "cfp", CFPInte.Value})
        End If
        ' Existing movement rows are re-pointed to the new customer/supplier and the grid is
        ' refreshed, but only once the grid has a record source.
        If GrigliaRigheMov.ZRecordSource <> Nothing Then
            CambiaCliFor()
            GrigliaRigheMov.McRefresh1(False)
        End If

        If Not SettaDatiInCorso Then
            LeggeAnticipi(GrigliaAnticipi, NuovoDoc, Articolo.Value, CFPInte.Value, ContoInte.Value, TipoRiva, NotaVar.Value, TotAnticipi.Value, db)
        End If

    End Sub

    Private Sub Dtdoc_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles DtDoc.Enter
        ' Ge.Dt010180 marks a document date that has not been set yet; on entry it is replaced by
        ' the registration date.
        If NuovoDoc And DtDoc.Value = Ge.Dt010180 Then
            DtDoc.Value = Data.Value
        End If
    End Sub

    ''' <summary>
    ''' The collection-date panel follows the ep flag.
    ''' </summary>
    Private Sub ep_zChange(ByVal Valore As Object, ByVal ValorePrec As Object) Handles ep.zChange
        If ep.Value = True Then
            PanelDtIncasso.Visible = True
        Else
            PanelDtIncasso.Visible = False
        End If
    End Sub

    Private Sub Data_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles Data.zLeave
        If NuovoDoc Then
            ' Registers flagged dtfatauto make the document date follow the registration date each
            ' time a new document's Data field is left.
            If db.RicTabN("registriiva", "dtfatauto", New Object() {"cod", RIvaX.Value}) = True Then
                DtDoc.Value = Data.Value
            End If
        End If
    End Sub

#End Region

#Region "Controlli Dati Variazione Documento - 3B - tbx"

#End Region

#Region "Controlli Dati Cliente/Fornitore - 2A"

    Private Sub ContoInte_zBinocolo() Handles ContoInte.zBinocolo
        ContoZbinocolo(ContoInte, True)
    End Sub

    Private Sub ContoInte_zTrePtPremuto() Handles ContoInte.zTrePtPremuto
        ApreAnagrafiche(CFPInte.Value, ContoInte.Value, Me.MdiParent)
    End Sub

    Private Sub Pagamento_zTrePtPremuto() Handles Pagamento.zTrePtPremuto
        ApreCodiciiPagamento(Pagamento.Value, Me.MdiParent)
    End Sub

    Private Sub Pagamento_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles Pagamento.Trovato
        Label15.zText = "impostazioni del codice di pagamento " + Pagamento.Value + " :" + vbLf + db.RicTabN("pagamento", "descrizioneestesa", New Object() {"cod", Pagamento.Value})
        ' Both labels show the same extended payment description, and Pagamento_LostFocus clears
        ' them together.
        Label16.zText = Label15.zText
    End Sub

    Private Sub Pagamento_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pagamento.LostFocus
        If Pagamento.Value = "" Then
            Label15.zText = ""
            Label16.zText = ""
        End If
    End Sub


#End Region

#Region "Bottoni per la gestione delle righe: Nuova/Conferma/Elimina"

    ''' <summary>
    ''' Refuses to start while another row frame is still open, then adds a blank VAT row and resets
    ''' every counterpart and withholding field.
    ''' </summary>
    Private Sub pNuovaRiga_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PNuovaRiga.Click

        If RigaAperta(FrameRigaIva, TaRigheIva, "con incassi giornalieri", True) Then Exit Sub
        FrameRigaIva.Visible = True
        NuovaRiga = True
        FrameRigaIva.zCaption = "Nuova riga"
        TaRigheIva.AddNew()
        TaRigheIva.CaricaDati(Me)
        ' The new row's position is 10 above the highest Posi in moviva for this document's
        ' Articolo, e.g. a last Posi of 30 gives 40.
        Posi.Value = db.UltimoValore("moviva", "Posi", New Object() {"Articolo", TaInte("Articolo").Value}, False) + 10
        PanelRit.Visible = False
        CheckRit.Checked = False

        cfpR1.Value = "P" : ContoR1.Value = "" : ImportoR1.Value = 0
        cfpR2.Value = "P" : ContoR2.Value = "" : ImportoR2.Value = 0
        cfpR3.Value = "P" : ContoR3.Value = "" : ImportoR3.Value = 0
        RitR1A.Value = "" : ImpRitR1A.Value = 0 : ContoRitR1A.Value = ""
        RitR1B.Value = "" : ImpRitR1B.Value = 0 : ContoRitR1B.Value = ""

        ' AutoScroll is switched off and back on so the panel recalculates its scroll area after
        ' the fields are cleared.
        PanelRit.AutoScroll = False
        PanelRit.AutoScroll = True

        ' The deductible-cost panel is shown only for type 03, the accruals panel only for types
        ' 01 and 03.
        If TipoRiva <> "03" Then
            PCostoDed.Visible = False
        Else
            PCostoDed.Visible = True
        End If

        If TipoRiva <> "03" And TipoRiva <> "01" Then
            PRisconti.Visible = False
        Else
            PRisconti.Visible = True
        End If

        CkAltreContropartite.Checked = False
        PanelControp2e3.Enabled = False

        ' Register type 05 presets the reverse-charge flag on the new row.
        If TipoRiva = "05" Then
            RevCh.Value = True
        End If

        ' Fills the first counterpart from the VAT code and register settings.
        LeggeCodiva_e_Controp(CodIva.Value, cfpR1, ContoR1, CodRipAcq, RIvaX.Value, TipoRiva, "", CFPInte.Value, ContoInte.Value, db)

        ' DtCorrispR keeps the last date used: the first new row gets day 1 of the chosen month
        ' and year, and each later new row gets the next day, e.g. day 5 after day 4.
        If DtCorrispR = Ge.Dt010180 Then
            DtCorrispR = New Date(Val(Anno.Value), Val(Mese.Value), 1)
        Else
            DtCorrispR = DateAdd(DateInterval.Day, 1, DtCorrispR)
        End If

        DtCorrisp.Value = DtCorrispR
        DtCorrisp.Focus()

    End Sub

    ''' <summary>
    ''' Opens an existing VAT row and rebuilds its counterparts from the movement entries; rows
    ''' whose withholding payment is already recorded are shown with Confirm and Delete disabled.
    ''' </summary>
    Private Sub GrigliaRigheIva_Trovato(ByVal ID As Long) Handles GrigliaRigheIva.Trovato

        If RigaAperta(FrameRigaIva, TaRigheIva, "con incassi giornalieri", True) Then Exit Sub

        FrameRigaIva.Visible = True : NuovaRiga = False : FrameRigaIva.zCaption = "Dati riga"
        cfpR1.Value = "P" : ContoR1.Value = "" : ImportoR1.Value = 0
        cfpR2.Value = "P" : ContoR2.Value = "" : ImportoR2.Value = 0
        cfpR3.Value = "P" : ContoR3.Value = "" : ImportoR3.Value = 0
        RitR1A.Value = "" : ImpRitR1A.Value = 0 : ContoRitR1A.Value = ""
        RitR1B.Value = "" : ImpRitR1B.Value = 0 : ContoRitR1B.Value = ""

        TaRigheIva.Find("id", ID)
        TaRigheIva.CaricaDati(Me)
        PanelRit.AutoScroll = False : PanelRit.AutoScroll = True

        ' ImpBase is not reset inside the loop, so a TipoRiva outside both Case lists reuses the
        ' previous entry's amount, or 0 for the first.
        Dim cnt As Integer = 0 : Dim ImpBase As Decimal
        TaRigheMov.Refresh()
        PConfermaRiga.Enabled = True
        pEliminaRiga.Enabled = True
        Do Until TaRigheMov.NoMatch ' per i controponenti
            ' The check runs for every movement entry, so each entry with artpagrit set shows its
            ' own message.
            If TaRigheMov("artpagrit").Value <> 0 Then
                PConfermaRiga.Enabled = False : pEliminaRiga.Enabled = False
                MsgBox("si tratta di fattura con ritenuta d'acconto," + vbLf + _
                       "della quale il pagamento della ritenuta è già stato registrato:" + vbLf + _
                       "non è possibile modificare o eliminare questa riga", MsgBoxStyle.Exclamation, Me.Text)
            End If
            Dim ContoOrig = TaRigheMov("conto").Value
            ' Only entries tied to this row's Posi count; tiporiga 3 entries are left to the
            ' withholding pass below.
            If TaRigheMov("PosiRigaIva").Value = Posi.Value And TaRigheMov("tiporiga").Value <> 3 Then

                cnt += 1

                ' Sales-type registers take avere minus dare, while 03 and 05 take dare minus
                ' avere; e.g. dare 0 and avere 100 on type 01 gives 100, or -100 when NotaVar is
                ' "1".
                Select Case TipoRiva

                    Case "01", "02", "04", "07", "09"
                        ImpBase = (TaRigheMov("impodare").Value - TaRigheMov("impoavere").Value) * -1

                    Case "03", "05"
                        ImpBase = (TaRigheMov("impodare").Value - TaRigheMov("impoavere").Value)

                End Select

                If NotaVar.Value = "1" Then
                    ImpBase *= -1
                End If

                ' The first three matching entries fill slots R1 to R3 in order; any further ones
                ' are not shown.
                If cnt = 1 Then
                    cfpR1.Value = TaRigheMov("cfp").Value : ContoR1.Value = TaRigheMov("conto").Value
                    ImportoR1.Value = ImpBase
                End If
                If cnt = 2 Then
                    cfpR2.Value = TaRigheMov("cfp").Value : ContoR2.Value = TaRigheMov("conto").Value
                    ImportoR2.Value = ImpBase
                End If
                If cnt = 3 Then
                    cfpR3.Value = TaRigheMov("cfp").Value : ContoR3.Value = TaRigheMov("conto").Value
                    ImportoR3.Value = ImpBase
                End If

            End If
            TaRigheMov.MoveNext()
        Loop

        ' Second pass over the same entries for withholding lines (tiporiga 3); the first two fill
        ' A and B, with the amount summing both sides.
        Dim cnt1 As Integer = 0
        TaRigheMov.Refresh()
        Do Until TaRigheMov.NoMatch ' per la ritenuta
            If TaRigheMov("PosiRigaIva").Value = Posi.Value And TaRigheMov("tiporiga").Value = 3 Then

                cnt1 += 1
                If cnt1 = 1 Then
                    RitR1A.Value = TaRigheMov("rit").Value : ImpRitR1A.Value = TaRigheMov("impodare").Value + TaRigheMov("impoavere").Value : ContoRitR1A.Value = TaRigheMov("conto").Value
                End If
                If cnt1 = 2 Then
                    RitR1B.Value = TaRigheMov("rit").Value : ImpRitR1B.Value = TaRigheMov("impodare").Value + TaRigheMov("impoavere").Value : ContoRitR1B.Value = TaRigheMov("conto").Value
                End If
            End If

            TaRigheMov.MoveNext()
        Loop


        ' The extra-counterparts panel is enabled only when slot 2 or 3 holds an account or a
        ' non-zero amount.
        If ContoR2.Value = "" And ContoR3.Value = "" And ImportoR2.Value = 0 And ImportoR3.Value = 0 Then
            CkAltreContropartite.Checked = False : PanelControp2e3.Enabled = False
        Else
            CkAltreContropartite.Checked = True : PanelControp2e3.Enabled = True
        End If

        ' Existing rows never show the deductible-cost or accruals panels, whatever the register
        ' type.
        PCostoDed.Visible = False : PRisconti.Visible = False

        ' The withholding panel opens when either withholding code was loaded.
        If RitR1A.Value <> "" Or RitR1B.Value <> "" Then CheckRit.Checked = True : PanelRit.Visible = True Else CheckRit.Checked = False : PanelRit.Visible = False

        PConfermaRiga.Focus()

    End Sub

    ''' <summary>
    ''' Selecting a movement entry redirects to the VAT row it belongs to; automatic entries of
    ''' types 4, 5 and 6 with no linked Posi only explain where their account comes from.
    ''' </summary>
    Private Sub GrigliaRigheMov_Trovato1(ByVal ID As Long) Handles GrigliaRigheMov.Trovato

        TaRigheMov.Find("id", ID)
        If TaRigheMov("posirigaiva").Value = 0 Then
            If TaRigheMov("tiporiga").Value = 4 Then
                MsgBox("Questa riga è automatica:" + vbLf + _
                       "il conto iva è preimpostato nelle impostazioni del registro iva", MsgBoxStyle.Information)
                Exit Sub
            End If
            If TaRigheMov("tiporiga").Value = 5 Then
                MsgBox("Questa riga è automatica:" + vbLf + _
                       "il conto è quello impostato nei dati intestazione", MsgBoxStyle.Information)
                Exit Sub
            End If
            If TaRigheMov("tiporiga").Value = 6 Then
                MsgBox("Questa riga è automatica:" + vbLf + _
                       "il conto è quello impostato nel campo ritenuta", MsgBoxStyle.Information)
                Exit Sub
            End If
        End If

        ' Other entries with posirigaiva 0 still get here and look for a VAT row at position 0.
        Dim PosiRigaIva As Integer = TaRigheMov("posirigaiva").Value
        TaRigheIva.Find("posi", PosiRigaIva)

        GrigliaRigheIva_Trovato(TaRigheIva("id").Value)
        PConfermaRiga.Focus()

    End Sub

#End Region

#Region "Bottoni per Imposta Costi dedotti"



#End Region

End Class
