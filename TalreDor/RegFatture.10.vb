' Fills the header fields of this document form from the account master record (anagrafiche) and
' the payment-code table, keeps the document date in step with the registration date, and opens
' related lookup forms. Values are read one field at a time with db.RicTabN, keyed on ContoInte
' plus CFPInte, or in one pass with MdbSQL.Recordset. An empty field is filled silently, but a
' differing value already typed is replaced only after a Yes/No prompt. The account handler sets
' CfpInteTrovatoInCorso while it writes Pagamento, so that the payment handler skips its own IBAN
' and bank refill. NuovoDoc and SettaDatiInCorso stop these handlers from overwriting an existing
' document while it is being loaded.
Partial Public Class RegFatture
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The two labels and three fields are blanked first, so an empty Pagamento leaves all five
    ''' empty rather than keeping values from the previous code.
    ''' </summary>
    Private Sub ImpostaDescrPagamentoIbanbanca()
        Label15.zText = ""
        Label16.zText = ""
        DescrPagamento.Value = ""
        Iban.Value = ""
        Banca.Value = ""
        If Not Pagamento.Value = "" Then
            Dim tm As New MdbSQL.Recordset
            ' Reads the payment row by its code; Ge.Cw builds the WHERE condition for the column
            ' and value.
            tm.Open(db, "Select * from Pagamento where " & Ge.Cw("COD", Pagamento.Value), False, "", Nothing, False, False, Nothing, 30)
            Dim ta As New MdbSQL.Recordset
            ' The master record is keyed on both the code and the cfp value, so both must match.
            ta.Open(db, "Select * from anagrafiche where " & Ge.Cw("COD", ContoInte.Value) & " and " & Ge.Cw("cfp", CFPInte.Value), False, "", Nothing, False, False, Nothing, 30)
            Label15.zText = "impostazioni del codice di pagamento " + Pagamento.Value + " :" + vbLf + tm("descrizioneestesa").Value
            Label16.zText = Label15.zText
            DescrPagamento.Value = tm("DescrPerFat").Value
            ' The account's IbanDaPagamento flag picks where the IBAN and bank come from: the
            ' account record when False, the payment record otherwise.
            If ta("IbanDaPagamento").Value = False Then
                'Nel caso in cui è spuntato "IbanDaPagamento" vado in fondo perchè leggo iban e banca da pagamento
                Iban.Value = ta("iban").Value
                Dim bic As String = ta("bic").Value
                ' A non-empty BIC is appended after one space, so IBAN "AAA" with BIC "BBB"
                ' becomes "AAA BBB". An empty BIC leaves the IBAN alone.
                If Not bic = "" Then Iban.Value = Iban.Value + " " + bic
                Banca.Value = ta("banca").Value
            Else
                Iban.Value = tm("iban").Value
                Dim bic As String = tm("bic").Value
                If Not bic = "" Then Iban.Value = Iban.Value + " " + bic
                Banca.Value = tm("banca").Value
            End If
            ' Both recordsets are released only after every field has been read from them.
            tm.Dispose()
            ta.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Builds a multi-line name and address block. ragsoc1 comes first, then ragsoc2 and Indirizzo,
    ''' each on its own line when not empty. Cap, Localita and Prov are joined on one line with
    ''' spaces, and Nazione goes last.
    ''' </summary>
    Private Function ImpostaRagSocAxxxxxxxxxxxxxxxx() As String
        Dim RagSoc As String = ""
        Dim Aa As String = ""
        Dim indirizzo As String = ""
        RagSoc = db.RicTabN("anagrafiche", "ragsoc1", "cod", ContoInte.Value, "cfp", CFPInte.Value)
        Aa = db.RicTabN("anagrafiche", "ragsoc2", "cod", ContoInte.Value, "cfp", CFPInte.Value)
        If Not Aa = "" Then RagSoc &= vbNewLine & Aa
        Aa = db.RicTabN("anagrafiche", "Indirizzo", "cod", ContoInte.Value, "cfp", CFPInte.Value)
        If Not Aa = "" Then RagSoc &= vbNewLine & Aa
        Aa = db.RicTabN("anagrafiche", "Cap", "cod", ContoInte.Value, "cfp", CFPInte.Value)
        If Not Aa = "" Then
            ' Cap opens the locality line with no leading space. If Cap is empty, Localita "X"
            ' with Prov "Y" gives the line " X Y".
            indirizzo &= Aa
        End If
        Aa = db.RicTabN("anagrafiche", "Localita", "cod", ContoInte.Value, "cfp", CFPInte.Value)
        If Not Aa = "" Then indirizzo &= " " & Aa
        Aa = db.RicTabN("anagrafiche", "Prov", "cod", ContoInte.Value, "cfp", CFPInte.Value)
        If Not Aa = "" Then indirizzo &= " " & Aa
        ' The locality line is added only when at least one of Cap, Localita or Prov was found.
        If Not indirizzo = "" Then RagSoc &= vbNewLine & indirizzo
        Aa = db.RicTabN("anagrafiche", "Nazione", "cod", ContoInte.Value, "cfp", CFPInte.Value)
        If Not Aa = "" Then RagSoc &= vbNewLine & Aa
        Return RagSoc
    End Function

    Private Sub ContoInte_TrovatoOldXXXX(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String)
        ' The destination lookup is re-pointed at the new account's destinations before the early
        ' exit, so the list is right even while an existing document is loading.
        CodDest.zRecordSource = "SELECT  CodDest ,ragsocb as Indirizzo ,  tipo,posi, id from Anagrafiche_R where " & Ge.Cw("cfp", CFPInte.Value) & " and " & Ge.Cw("cod", "=", ContoInte.Value)
        ' While an existing document is being loaded, its stored header values are kept.
        If NuovoDoc = False And SettaDatiInCorso = True Then Exit Sub
        ' The account's ep flag is copied only for a new document, and only when the control is
        ' visible and the accounting panel is enabled.
        If NuovoDoc And ep.Visible = True And PanelDatiContabili.Enabled = True Then
            ep.Value = db.RicTabN("anagrafiche", "ep", "cod", ContoInte.Value, "cfp", CFPInte.Value)
        End If
        ' A destination chosen for the previous account is cleared with a notice. Clearing both
        ' fields here keeps the next check from firing a second message.
        If Not CodDest.Value = "" Then
            MsgBox("Il codice destinazione destinazione impostato verrà azzerato")
            CodDest.Value = ""
            RagSocB.Value = ""
        End If
        If Not RagSocB.Value = "" Then
            MsgBox("Il l'indirizzo destinazione impostato verrà azzerato")
            CodDest.Value = ""
            RagSocB.Value = ""
        End If
        ' The address block follows the same rule as the fields below: fill it when empty,
        ' otherwise ask before replacing a different value.
        Dim Tes As String = FunzioniComuni.ImpostaRagSocA(CFPInte.Value, ContoInte.Value, db)
        If RagSocA.Value = "" Then
            RagSocA.Value = Tes
        Else
            If Not RagSocA.Value = Tes Then
                If MsgBox(("       - campo " & RagSocA.zCaption & vbLf) + RagSocA.Value &
                          vbLf & "        - lo modifico con : " & vbLf & Tes, MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                    RagSocA.Value = Tes
                End If
            End If
        End If

        ' Varie1, Varie2, Attenz and RifCli each repeat the fill-or-confirm rule against their own
        ' column of the account record.
        Tes = db.RicTabN("anagrafiche", "VARIE1", "cod", ContoInte.Value, "cfp", CFPInte.Value)
        If Varie1.Value = "" Then
            Varie1.Value = Tes
        Else
            If Not Varie1.Value = Tes Then
                If MsgBox(("       - campo " & Varie1.zCaption & " : " & vbLf) + Varie1.Value &
                          vbLf & "        - lo modifico con : " & vbLf & Tes, MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                    Varie1.Value = Tes
                End If
            End If
        End If
        Tes = db.RicTabN("anagrafiche", "Varie2", "cod", ContoInte.Value, "cfp", CFPInte.Value)
        If Varie2.Value = "" Then
            Varie2.Value = Tes
        Else
            If Not Varie2.Value = Tes Then
                If MsgBox(("       - campo " & Varie2.zCaption & " : " & vbLf) + Varie2.Value &
                          vbLf & "        - lo modifico con : " & vbLf & Tes, MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                    Varie2.Value = Tes
                End If
            End If
        End If


        Tes = db.RicTabN("anagrafiche", "Attenz", "cod", ContoInte.Value, "cfp", CFPInte.Value)
        If Attenz.Value = "" Then
            Attenz.Value = Tes
        Else
            If Not Attenz.Value = Tes Then
                If MsgBox(("       - campo " & Attenz.zCaption & " : " & vbLf) + Attenz.Value &
                        vbLf & "        - lo modifico con : " & vbLf & Tes, MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                    Attenz.Value = Tes
                End If
            End If
        End If


        Tes = db.RicTabN("anagrafiche", "RifCli", "cod", ContoInte.Value, "cfp", CFPInte.Value)
        If RifCli.Value = "" Then
            RifCli.Value = Tes
        Else
            If Not RifCli.Value = Tes Then
                If MsgBox(("       - campo " & RifCli.zCaption & " : " & vbLf) + RifCli.Value &
                        vbLf & "        - lo modifico con : " & vbLf & Tes, MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                    RifCli.Value = Tes
                End If
            End If
        End If

        ' For an existing document the prompt defaults to No. Answering No exits before payment,
        ' IBAN, bank, agent and advances are touched, and before the flag below is set.
        If Not NuovoDoc Then
            If MsgBox("Hai modificato il codice cliente:" & vbLf & "vuoi modificare pagamento, descr.pagamento, iban e banca in base a quanto impostato in anagrafica clienti e pagamenti?",
                      MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        ' While this flag is True, Pagamento_TrovatoOld, if triggered by the assignment below,
        ' only refreshes its labels and returns, so the refill happens once, here.
        CfpInteTrovatoInCorso = True
        Pagamento.Value = db.RicTabN("anagrafiche", "PAGAMENTO", "cod", ContoInte.Value, "cfp", CFPInte.Value)

        ' With no payment code on the account, description, IBAN and bank keep their current
        ' values.
        If Not Pagamento.Value = ("") Then
            ImpostaDescrizione(Pagamento.Value, "descrperfat", DescrPagamento, "Pagamento")
            If db.RicTabN("anagrafiche", "IbanDaPagamento", "cod", ContoInte.Value, "cfp", CFPInte.Value) = False Then
                Tes = db.RicTabN("anagrafiche", "iban", "cod", ContoInte.Value, "cfp", CFPInte.Value)
                ImpostaCampiVari(Tes, Iban)
                Tes = db.RicTabN("anagrafiche", "banca", "cod", ContoInte.Value, "cfp", CFPInte.Value)
                ImpostaCampiVari(Tes, Banca)
            Else
                Tes = db.RicTabN("pagamento", "iban", "cod", Pagamento.Value)
                ImpostaCampiVari(Tes, Iban)
                Tes = db.RicTabN("pagamento", "banca", "cod", Pagamento.Value)
                ImpostaCampiVari(Tes, Banca)
            End If
        End If
        ' The agent uses the same rule, but with its own prompt text.
        Dim tc As String = db.RicTabN("anagrafiche", "Agente", "cod", ContoInte.Value, "cfp", CFPInte.Value)
        If Agente.Value = "" Then
            Agente.Value = tc
        Else
            If Not Agente.Value = tc Then
                If MsgBox("vuoi modificare l'agente " + Agente.Value + " con " + tc, MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                    Agente.Value = tc
                End If
            End If
        End If
        ' The flag is reset after the payment and agent steps, so later edits to Pagamento run the
        ' full payment handler again.
        CfpInteTrovatoInCorso = False


        ' Advances are loaded into GrigliaAnticipi only when TipoRiva is set.
        If Not TipoRiva = "" Then
            FunzioniComuni.LeggeAnticipi(GrigliaAnticipi, NuovoDoc, Articolo.Value, CFPInte.Value, ContoInte.Value, TipoRiva, NotaVar.Value, TotAnticipi.Value, db)
        End If
    End Sub


    ''' <summary>
    ''' Reads the destination address by the row ID of the chosen destination. An empty field takes
    ''' it directly, and a different value is replaced only on Yes.
    ''' </summary>
    Private Sub CodDest_TrovatoOld(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String)
        If NuovoDoc = False And SettaDatiInCorso = True Then Exit Sub
        Dim Tes As String = db.RicTabN("Anagrafiche_r", "RagSocB", "ID", ID)
        If RagSocB.Value = "" Then
            RagSocB.Value = Tes
        Else
            If Not RagSocB.Value = Tes Then
                If MsgBox(("       - campo Destinazione Merce" & vbLf) + RagSocB.Value &
                            vbLf & "       - lo modifico con : " & vbLf & Tes, MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                    RagSocB.Value = Tes
                End If
            End If
        End If
    End Sub


    Private Sub Pagamento_TrovatoOld(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String)
        ' The labels are refreshed before the flag check, so they update even while the account
        ' handler is writing Pagamento.
        Label15.zText = "impostazioni del codice di pagamento " + Pagamento.Value + " :" + vbLf + db.RicTabN("pagamento", "descrizioneestesa", "cod", Pagamento.Value)
        Label16.zText = Label15.zText
        If CfpInteTrovatoInCorso Then Exit Sub
        ImpostaDescrizione(Pagamento.Value, "descrperfat", DescrPagamento, "Pagamento")
        Dim Tes As String
        ' Same IBAN and bank source choice as the account handler, driven by the account's
        ' IbanDaPagamento flag.
        If db.RicTabN("anagrafiche", "IbanDaPagamento", "cod", ContoInte.Value, "cfp", CFPInte.Value) = False Then
            Tes = db.RicTabN("anagrafiche", "iban", "cod", ContoInte.Value, "cfp", CFPInte.Value)
            ImpostaCampiVari(Tes, Iban)
            Tes = db.RicTabN("anagrafiche", "banca", "cod", ContoInte.Value, "cfp", CFPInte.Value)
            ImpostaCampiVari(Tes, Banca)
        Else
            Tes = db.RicTabN("pagamento", "iban", "cod", Pagamento.Value)
            ImpostaCampiVari(Tes, Iban)
            Tes = db.RicTabN("pagamento", "banca", "cod", Pagamento.Value)
            ImpostaCampiVari(Tes, Banca)
        End If
    End Sub

    Private Sub Dtdoc_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles DtDoc.Enter
        ' On entry, a new document whose date still equals Ge.Dt010180 takes the registration
        ' date.
        If NuovoDoc = True And DtDoc.Value = Ge.Dt010180 Then DtDoc.Value = Data.Value
    End Sub

    ''' <summary>
    ''' The collection-date panel follows ep. When ep turns False, Varie5 keeps whatever text it
    ''' had.
    ''' </summary>
    Private Sub ep_zChange(ByVal Valore As Object, ByVal ValorePrec As Object) Handles ep.zChange
        If ep.Value = True Then
            PanelDtIncasso.Visible = True
        Else
            PanelDtIncasso.Visible = False
        End If
        If ep.Value = True Then
            Varie5.Value = "IVA per cassa ai sensi dell’art.32-bis del d.l. 22 giugno 2012, n.83"
        End If
    End Sub

    ''' <summary>
    ''' Unlike the handler above, this variant passes an empty text to ImpostaCampiVari when ep is
    ''' False.
    ''' </summary>
    Private Sub ep_zChangeOld(ByVal Valore As Object, ByVal ValorePrec As Object)
        If ep.Value = True Then
            PanelDtIncasso.Visible = True
        Else
            PanelDtIncasso.Visible = False
        End If
        Dim Tes As String
        If ep.Value = True Then
            Tes = "IVA per cassa ai sensi dell’art.32-bis del d.l. 22 giugno 2012, n.83"
        Else
            Tes = ""
        End If
        ImpostaCampiVari(Tes, Varie5)
    End Sub

    ''' <summary>
    ''' Only for new documents. The dtfatauto flag of the VAT register (RIvaX) is used when TipoRiva
    ''' is set, otherwise the flag of the document type (TipoDocX), and a True flag copies Data into
    ''' DtDoc.
    ''' </summary>
    Private Sub Data_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles Data.zLeave
        If NuovoDoc Then
            If Not TipoRiva = "" Then
                If db.RicTabN("registriiva", "dtfatauto", "cod", RIvaX.Value) = True Then
                    DtDoc.Value = Data.Value
                End If
            Else
                If db.RicTabN("tipifatture", "dtfatauto", "cod", TipoDocX.Value) = True Then
                    DtDoc.Value = Data.Value
                End If
            End If
        End If
    End Sub

    Private Sub ContoInte_zBinocolo() Handles ContoInte.zBinocolo
        FunzioniComuni.ContoZbinocolo(ContoInte, True)
    End Sub
    Private Sub ContoInte_zTrePtPremuto() Handles ContoInte.zTrePtPremuto
        FunzioniComuni.ApreAnagrafiche(CFPInte.Value, ContoInte.Value, MdiParent)
    End Sub
    Private Sub Pagamento_zTrePtPremuto() Handles Pagamento.zTrePtPremuto
        FunzioniComuni.ApreCodiciiPagamento(Pagamento.Value, MdiParent)
    End Sub


    ''' <summary>
    ''' The hand cursor serves as the enabled marker; with any other cursor the click does nothing.
    ''' The target form is opened, its filters are set, and only then is its confirm button clicked
    ''' to run the search.
    ''' </summary>
    Private Sub LabelRegCorrelate_McClick() Handles LabelRegCorrelate.McClick
        If LabelRegCorrelate.Cursor = Cursors.Hand Then
            FunzioniComuni.ApreForm(DocumentiScaricati, Start, True, True)
            DocumentiScaricati.OptSingolo.Checked = True
            DocumentiScaricati.AnnoX.Value = AnnoX.Value
            DocumentiScaricati.TipoDocX.Value = TipoDocX.Value
            DocumentiScaricati.ArticoloX.Value = Articolo.Value
            DocumentiScaricati.Nprot.Value = NProt.Value
            DocumentiScaricati.SoloDocumentiDaScaricare.Value = False
            DocumentiScaricati.pConferma.PerformClick()
        End If
    End Sub

    Private Sub AllFattCort_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles AllFattCort.zLeave
        ' Val turns non-numeric text into 0, so the stored INI value is always a number string.
        Ge.WriteINIfile(db, "RegFatture", "AllFattCort", CStr(Val(AllFattCort.Value)))
    End Sub

    Private Sub pNuovaRigaCorpo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PNuovaRigaCorpo.Click
        ' A non-zero result from RigaAperta means a row is already open for editing, so no new row
        ' is started.
        If FunzioniComuni.RigaAperta(FrameRigaCorpo, TaRigheCorpo, "con prodotti e servizi", True) <> 0 Then Exit Sub
        FrameRigaCorpo.Visible = True
        NuovaRigaCorpo = True
        CodIvaCorpo.Value = ""
        TbDescrCodIva.Text = ""
        ContoCorpo.Value = ""
        LabelDescrContoCorpo.Text = ""
        VediPrezzi.Visible = False
        PanelRitCorpo.Visible = False
        CheckRitCorpo.Checked = False
        ' Switching AutoScroll off and back on resets the panel's scroll state.
        PanelRitCorpo.AutoScroll = False
        PanelRitCorpo.AutoScroll = True
        TabControlDatiRiga.SelectedTab = TabPageDatiPrincipali
        ' Called after the fields are cleared and before the caption and focus are set.
        FunzNuovaRigaCorpo()
        FrameRigaCorpo.zCaption = "Inserimento Nuova riga"
        PanelRetInv.Visible = False
        CodiceRigaCorpo.Focus()
    End Sub
End Class
