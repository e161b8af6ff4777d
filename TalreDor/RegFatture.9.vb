' Handles the page switching and lookup events of a document-entry form: tab changes are validated
' before they happen, and picking a counterpart, destination, note or payment fills dependent
' fields. The first page checks counterpart, date, accounting reason and number; the second blocks
' while a row is open, and later pages need at least one body row. Choosing an account reads its
' master record and, through ImpostaDatiDaAnagrafica, copies defaults by document type, while
' CfpIntePrec and ContoIntePrec keep the last accepted code so a declined change can be undone.
' NuovoDoc and SettaDatiInCorso let handlers skip prompts and defaulting while an existing
' document is loaded.
Partial Public Class RegFatture
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs before the page changes; setting e.Cancel keeps the user on the current page, and each
    ''' check exits on the first failing field so only one message appears. Page names are compared
    ''' case-insensitively through UCase on both sides.
    ''' </summary>
    Private Sub TabControlInserimentoDati_BeforeSwitchPages(sender As Object, e As BrariZa.McTab.BeforeSwitchPagesEventArgs) Handles TabControlInserimentoDati.BeforeSwitchPages
        If UCase(TabControlInserimentoDati.SelectedPage.Name) = UCase("TABDATI1") Then
            If Not FunzioniComuni.EsisteConto(CFPInte.Value, ContoInte, db, Me, 0, 0, False) Then
                FunzioniComuni.MsgBlu(ContoInte, "inserire " & CFPInte.zCaption, Me, 0, 0)
                e.Cancel = True
                Exit Sub
            End If
            ' A document type reserved for self-invoices needs a type code in Quadro before moving
            ' on.
            If RiservatoAutofatture And Quadro.Value = "" Then
                FunzioniComuni.MsgBlu(Quadro, "Trattandosi di un documento riservato alle autofatture bisogna inserire il tipo TD16, TD17, TD18, TD19, ecc. ", Me, 0, 0)
                e.Cancel = True
                Exit Sub
            End If
            ' A date still equal to the value returned by Ge.Dt010180 is treated as not entered.
            If DtDoc.Value = Ge.Dt010180() Then
                FunzioniComuni.MsgBlu(DtDoc, "inserire data fattura/documento", Me, 0, 0)
                e.Cancel = True
                Exit Sub
            End If
            ' The accounting reason is required only when a register type is set, and must exist
            ' as a code in the causaliart table.
            If TipoRiva <> "" Then
                If Not db.Esiste("causaliart", "cod", CausaleArt.Value) Then
                    FunzioniComuni.MsgBlu(CausaleArt, "inserire causale contabile", Me, 0, 0)
                    e.Cancel = True
                    Exit Sub
                End If
            End If
            ' Register types 02, 07 and 09 may leave the number empty; any other type, including
            ' an empty one, needs it. Example: TipoRiva "01" with NDoc empty cancels the switch.
            If Not (TipoRiva = "02" Or TipoRiva = "07" Or TipoRiva = "09") AndAlso NDoc.Value = "" Then
                FunzioniComuni.MsgBlu(NDoc, "inserire n.documento (n.fattura, n.ddt, ...)", Me, 0, 0)
                e.Cancel = True
                Exit Sub
            End If
        End If
        If UCase(TabControlInserimentoDati.SelectedPage.Name) = UCase("TABDATI2") Then
            ' A non-zero result from RigaAperta means a body row is still being edited, so the
            ' page cannot be left until it is closed.
            If FunzioniComuni.RigaAperta(FrameRigaCorpo, TaRigheCorpo, "con prodotti e servizi", True) <> 0 Then
                e.Cancel = True
                Exit Sub
            End If
        End If
        ' Reached only when no check above cancelled the switch: after the first page passes, the
        ' note and reason fields are disabled.
        If UCase(TabControlInserimentoDati.SelectedPage.Name) = UCase("TABDATI1") Then
            NotaVar.Enabled = False
            CausaleArt.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Runs after the page has changed. Any page other than the first two requires body rows; if
    ''' the refreshed table reports NoMatch, the user is sent back to the second page and no
    ''' accounting rows are built.
    ''' </summary>
    Private Sub TabControlInserimentoDati_AfterSwitchPages(sender As Object, e As BrariZa.McTab.AfterSwitchPagesEventArgs) Handles TabControlInserimentoDati.AfterSwitchPages
        If UCase(TabControlInserimentoDati.SelectedPage.Name) <> UCase("TABDATI1") And Not UCase(TabControlInserimentoDati.SelectedPage.Name) = UCase("TABDATI2") Then
            TaRigheCorpo.Refresh()
            If TaRigheCorpo.NoMatch Then
                MsgBox("prima di procedere" & vbLf & "inserire righe con prodotti e servizi", MsgBoxStyle.Information)
                TabControlInserimentoDati.SelectedPage = TabDati2
                Exit Sub
            End If
        End If
        ' Entering pages four to seven rebuilds the accounting rows each time, after the body-row
        ' check above has passed.
        If UCase(TabControlInserimentoDati.SelectedPage.Name) = UCase("TABDATI4") Or
           UCase(TabControlInserimentoDati.SelectedPage.Name) = UCase("TABDATI5") Or
           UCase(TabControlInserimentoDati.SelectedPage.Name) = UCase("TABDATI6") Or
           UCase(TabControlInserimentoDati.SelectedPage.Name) = UCase("TABDATI7") Then
            CreaRigheContabili()
        End If
        If UCase(TabControlInserimentoDati.SelectedPage.Name) = UCase("TABDATI2") Then
            PNuovaRigaCorpo.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Delegates the update of the register-dependent fields to NotaVarTrovato before deciding
    ''' whether advances need reloading.
    ''' </summary>
    Private Sub NotaVar_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles NotaVar.Trovato
        FunzioniComuni.NotaVarTrovato(NuovoDoc, NotaVar.Value, RIvaX.Value, TipoRiva, CausaleArt.Value, LabelDA.Text, Label10.Text, ContoPagamento.zCaption, db)
        ' Advances are reloaded only outside loading and with a register type;
        ' CalcoloDifferenzaPagamento runs after the grid is reloaded.
        If Not SettaDatiInCorso And Not TipoRiva = "" Then
            FunzioniComuni.LeggeAnticipi(GrigliaAnticipi, NuovoDoc, Articolo.Value, CFPInte.Value, ContoInte.Value, TipoRiva, NotaVar.Value, TotAnticipi.Value, db)
            CalcoloDifferenzaPagamento()
        End If
    End Sub

    Private Sub CfpInte_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles CFPInte.Trovato
        FunzioniComuni.CFPTrovato(CFPInte.Value, ContoInte, True)
    End Sub


    ''' <summary>
    ''' Reads the chosen account's master record by both code and counterpart type, then refreshes
    ''' country, the destination lookup source and the VAT and tax-code label before deciding
    ''' whether to reapply defaults.
    ''' </summary>
    Private Sub ContoInte_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles ContoInte.Trovato
        Dim rsAnag As New MdbSQL.Recordset
        rsAnag.Open(db, "Select * from anagrafiche where " & Ge.Cw("COD", ContoInte.Value) & " and " & Ge.Cw("cfp", CFPInte.Value))
        IdPaese.Text = rsAnag.Field("IdPaese").Value
        CodDest.zRecordSource = "SELECT  CodDest ,ragsocb as Indirizzo ,DestPredfDdt as Predef,  tipo,posi, id from Anagrafiche_R" _
             & " where " & Ge.Cw("cfp", CFPInte.Value) & " And " & Ge.Cw("cod", "=", ContoInte.Value)

        LabelPiva.Text = "P.IVA " + rsAnag.Field("PIVA").Value + ControlChars.NewLine + "CF " + rsAnag.Field("CODFISC").Value
        ' While an existing document is being loaded only the display fields above change;
        ' defaults, prompts and the previous-code fields are left as they are.
        If Not NuovoDoc And SettaDatiInCorso Then
            rsAnag.Dispose()
            Exit Sub
        End If

        ' A new document always takes the record's defaults; the obsolete and arrears warnings
        ' appear only on this path.
        If NuovoDoc Then
            ImpostaDatiDaAnagrafica(rsAnag)
            If rsAnag.Field("Obsoleto").Value And NuovoDoc Then MsgBox("L'elemento è obsoleto", MsgBoxStyle.Information)
            ' In self-invoice mode the type code comes from the counterpart's TdPredefAutofatt
            ' default, and may still be replaced by the check below.
            If RiservatoAutofatture Then Quadro.Value = rsAnag.Field("TdPredefAutofatt").Value
            ' For c-FF and c-FA documents, when the company VAT number equals this fixed value and
            ' the counterpart's VAT number is the same as the company's, the type is forced to
            ' TD26.
            If PivaDitta = "01234567897" AndAlso (TipoLogiaDoc = "c-FF" Or TipoLogiaDoc = "c-FA") Then
                If rsAnag.Field("Piva").Value = PivaDitta Then
                    Quadro.Value = "TD26"
                End If
            End If
            ' The Moroso text is shown only when no automatic operation is running
            ' (OperazAutomInCorso is 0) and the text is not empty.
            If OperazAutomInCorso = 0 Then
                Dim xmsg As String = rsAnag.Field("Moroso").Value
                If xmsg <> "" And NuovoDoc Then
                    MsgBox("Attenzione" & ControlChars.CrLf & xmsg, MsgBoxStyle.Exclamation, "Alert morosità ed altre info sul soggetto")
                End If
            End If
        Else
            ' On an existing document a changed type-plus-code pair asks for confirmation, because
            ' reapplying the record overwrites destination, agent, payment and other defaults;
            ' answering No restores both previous values and stops here.
            If CFPInte.Value + ContoInte.Value <> CfpIntePrec + ContoIntePrec Then
                If MsgBox("Sicuro di modificare il codice cliente (vengono di conseguenza modificati i dati provenienti dall'anagrafica: destinatario, destinazione, Agente, Pagamento, Varie, ecc) ", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) = vbYes Then
                    ImpostaDatiDaAnagrafica(rsAnag)
                Else
                    CFPInte.Value = CfpIntePrec
                    ContoInte.Value = ContoIntePrec
                    rsAnag.Dispose()
                    Exit Sub
                End If
            End If
        End If


        ' Stores the accepted pair so the next change can be compared and, if declined, rolled
        ' back.
        CfpIntePrec = CFPInte.Value
        ContoIntePrec = ContoInte.Value
        CfpInteTrovatoInCorso = False

        If Not TipoRiva = "" Then
            FunzioniComuni.LeggeAnticipi(GrigliaAnticipi, NuovoDoc, Articolo.Value, CFPInte.Value, ContoInte.Value, TipoRiva, NotaVar.Value, TotAnticipi.Value, db)
            CalcoloDifferenzaPagamento()
        End If


        rsAnag.Dispose()
    End Sub

    ''' <summary>
    ''' Clearing the account also clears the VAT label, which ContoInte_Trovato sets.
    ''' </summary>
    Private Sub ContoInte_LostFocus(sender As Object, e As EventArgs) Handles ContoInte.LostFocus
        If ContoInte.Value = "" Then LabelPiva.Text = ""
    End Sub

    ''' <summary>
    ''' Copies defaults from a master record already opened on the current counterpart, as
    ''' ContoInte_Trovato does. For documents reserved to self-invoices only ep and RagSocA are
    ''' filled.
    ''' </summary>
    Private Sub ImpostaDatiDaAnagrafica(RsAnagrafiche As MdbSQL.Recordset)
        ' ep is filled only when visible and the accounting panel is enabled.
        If ep.Visible And Me.PanelDatiContabili.Enabled Then
            ep.Value = RsAnagrafiche.Field("ep").Value
        End If
        RagSocA.Value = FunzioniComuni.ImpostaRagSocA(CFPInte.Value, ContoInte.Value, db)

        If Not RiservatoAutofatture Then
            ' For sales invoices the counterpart's split-payment flag is compared with the
            ' register's; a mismatch either way only warns and does not block.
            If TipoLogiaDoc = "c-FA" Or TipoLogiaDoc = "c-FF" Then
                Dim SceltaFatturaSplitPayment As Boolean = RsAnagrafiche.Field("SplitPayment").Value
                If Not RivaSplitPayment And SceltaFatturaSplitPayment Then
                    MsgBox("Attenzione: si tratta di un cliente soggetto allo SPLIT PYMENT ma si sta utilizzando un tipo documento non collegato con registro iva SplitPayment", MsgBoxStyle.Information)
                End If
                If RivaSplitPayment And Not SceltaFatturaSplitPayment Then
                    MsgBox("Attenzione: si tratta di un cliente non soggetto allo SPLIT PYMENT ma si sta utilizzando un tipo documento collegato con registro iva SplitPayment", MsgBoxStyle.Information)
                End If
            End If

            ' Orders and offers use the ORD columns; DDTs use the ddt columns only when
            ' AbilitoVarieDdt is set, otherwise the general ones; invoices use the general ones.
            ' Other types leave these fields unchanged.
            Select Case TipoLogiaDoc

                Case "c-ORD", "f-ORD", "c-OFF", "f-OFF"
                    Varie1.Value = RsAnagrafiche.Field("VARIE1ORD").Value
                    Varie2.Value = RsAnagrafiche.Field("Varie2ORD").Value
                    Attenz.Value = RsAnagrafiche.Field("AttenzORD").Value
                    RifCli.Value = RsAnagrafiche.Field("RifCliORD").Value
                Case "c-DDT", "f-DDT"
                    If RsAnagrafiche.Field("AbilitoVarieDdt").Value = False Then
                        Varie1.Value = RsAnagrafiche.Field("VARIE1").Value
                        Varie2.Value = RsAnagrafiche.Field("Varie2").Value
                        Attenz.Value = RsAnagrafiche.Field("Attenz").Value
                        RifCli.Value = RsAnagrafiche.Field("RifCli").Value
                    Else
                        Varie1.Value = RsAnagrafiche.Field("VARIE1ddt").Value
                        Varie2.Value = RsAnagrafiche.Field("Varie2ddt").Value
                        Attenz.Value = RsAnagrafiche.Field("Attenzddt").Value
                        RifCli.Value = RsAnagrafiche.Field("RifCliddt").Value
                    End If

                Case "c-FA", "c-FF", "f-FA", "f-FF"
                    Varie1.Value = RsAnagrafiche.Field("VARIE1").Value
                    Varie2.Value = RsAnagrafiche.Field("Varie2").Value
                    Attenz.Value = RsAnagrafiche.Field("Attenz").Value
                    RifCli.Value = RsAnagrafiche.Field("RifCli").Value
            End Select


            ' Transport fields are overwritten only with non-empty values, so an empty column
            ' keeps what the form shows; types outside the list, such as f-ORD, keep them
            ' untouched.
            Select Case TipoLogiaDoc
                Case "c-FF", "c-FA", "c-DDT", "c-ORD", "c-OFF", "f-FF", "f-FA", "f-DDT", "f-OFF"
                    Dim x As String = RsAnagrafiche.Field("CauTrasp").Value
                    If x <> "" Then CauTrasp.Value = x
                    x = RsAnagrafiche.Field("Trasporto").Value
                    If x <> "" Then Trasporto.Value = x
                    x = RsAnagrafiche.Field("Porto").Value
                    If x <> "" Then Porto.Value = x
                    x = RsAnagrafiche.Field("Vettore").Value
                    If x <> "" Then Vettore.Value = x
                    x = RsAnagrafiche.Field("Aspetto").Value
                    If x <> "" Then Aspetto.Value = x
            End Select
            Agente.Value = RsAnagrafiche.Field("Agente").Value
            Pagamento.Value = RsAnagrafiche.Field("PAGAMENTO").Value
            ' Only c-DDT and c-FA take the destination flagged DestPredfDdt for this counterpart.
            If TipoLogiaDoc = "c-DDT" Or TipoLogiaDoc = "c-FA" Then
                CodDest.Value = db.RicTabN("Anagrafiche_r", "CodDest", "cfp", CFPInte.Value, "cod", ContoInte.Value, "DestPredfDdt", True)
            End If
            ' Called after Pagamento is set so the payment description and bank data match the new
            ' code.
            ImpostaDescrPagamentoIbanbanca()
        End If


    End Sub
    ''' <summary>
    ''' Loading an existing document or having no account skips the update. The name is looked up by
    ''' the row ID; an empty RagSocB is filled silently, a different one only after the user
    ''' confirms.
    ''' </summary>
    Private Sub CodDest_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles CodDest.Trovato
        If NuovoDoc = False And SettaDatiInCorso = True Then Exit Sub
        If ContoInte.Value = "" Then Exit Sub
        Dim DestNew As String = db.RicTabN("Anagrafiche_r", "RagSocB", "ID", ID)
        If RagSocB.Value = "" Then
            RagSocB.Value = DestNew
            Exit Sub
        End If
        If RagSocB.Value <> DestNew Then
            If MsgBox("       - campo " + RagSocB.zCaption + vbLf + RagSocB.Value + vbLf +
                  "       - lo modifico con : " + vbLf + DestNew, MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                RagSocB.Value = DestNew
            End If
        End If

    End Sub

    ''' <summary>
    ''' Picking a payment code refreshes its description and bank data.
    ''' </summary>
    Private Sub Pagamento_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles Pagamento.Trovato

        ImpostaDescrPagamentoIbanbanca()
    End Sub

    ''' <summary>
    ''' An empty payment code clears both payment labels.
    ''' </summary>
    Private Sub Pagamento_LostFocus(sender As Object, e As EventArgs) Handles Pagamento.LostFocus
        If Pagamento.Value = "" Then
            Label15.zText = ""
            Label16.zText = ""
        End If
    End Sub
End Class
