' Part of the invoice entry form: it handles row withholding fields, the lot and recent-product
' pickers, filling the "AltriDatiGestionali" slots from customer data, the contextual payment
' panel, due-date rows, and weight and package totals for DDT documents. Due-date rows follow a
' fixed path: RigaAperta must return 0, then a new or chosen TaRigheScad record is loaded into the
' controls with CaricaDati. FunzConfermaRigaScad validates the row, writes it back with
' AggiornaDati and Update, and refreshes the grid and totals. Rows are tied to the header through
' TaInte's "Articolo" field. Ge.Dt010180() serves throughout as the "no date" value.
Partial Public Class RegFatture
    Inherits System.Windows.Forms.Form

#Region " Events "
    Private Sub ImpRitACorpo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImpRitACorpo.Enter
        ' The computed withholding is filled in only while the field is zero, so entering the
        ' field again never overwrites an amount the user typed.
        If ImpRitACorpo.Value = 0 Then
            ImpRitACorpo.Value = FunzioniComuni.CalcoloRitenutaN(ImportoCorpo.Value, RitACorpo.Value, db)
        End If
    End Sub
    Private Sub ImpRitbCorpo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImpRitBCorpo.Enter
        If ImpRitBCorpo.Value = 0 Then
            ImpRitBCorpo.Value = FunzioniComuni.CalcoloRitenutaN(ImportoCorpo.Value, RitBCorpo.Value, db)
        End If
    End Sub
    Private Sub RitACorpo_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles RitACorpo.Trovato
        ' Only new body rows take the default account from the RITENUTE table, so an account
        ' already saved on an existing row is kept when its code is looked up again.
        If NuovaRigaCorpo Then ContoRitACorpo.Value = db.RicTabN("RITENUTE", "CONTO", "COD", RitACorpo.Value)
    End Sub
    Private Sub RitBCorpo_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles RitBCorpo.Trovato
        If NuovaRigaCorpo Then ContoRitBCorpo.Value = db.RicTabN("RITENUTE", "CONTO", "COD", RitBCorpo.Value)
    End Sub

    Private Sub ContoRitACorpo_zBinocolo() Handles ContoRitACorpo.zBinocolo
        FunzioniComuni.ContoZbinocolo(ContoRitACorpo, True)
    End Sub

    Private Sub ContoRitBCorpo_zBinocolo() Handles ContoRitBCorpo.zBinocolo
        FunzioniComuni.ContoZbinocolo(ContoRitBCorpo, True)
    End Sub

    Private Sub pChiudiRiga_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pChiudiRiga.Click
        FrameRigaCorpo.Visible = False
    End Sub

    Private Sub pSelezioneLotto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pSelezioneLotto.Click
        ' A lot can only be chosen for a known product. A nonzero NLlottoScar means a lot is
        ' already linked to the row, so a second selection is refused.
        If CodiceRigaCorpo.Value = "" Then FunzioniComuni.MsgBlu(CodiceRigaCorpo, "Per selezionare il Lotto da scaricare è ncessario inserire un codice prodotto", Me, 0, 0) : Exit Sub
        If NLlottoScar.Value <> 0 Then MsgBox("Il lotto è già stato selezionato", MsgBoxStyle.Exclamation) : Exit Sub
        Dim Frm As New SelezioneLotti
        ' The picker gets a reference to this form so it can write the chosen lot back into its
        ' controls.
        Frm.FrmRegFatture = Me
        Frm.ShowDialog()
    End Sub

    Private Sub LProdottiRecenti_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LProdottiRecenti.Click
        Dim x = New FrmProdottiRecenti()
        x.FrmRegFatture = Me
        ' This label text tells the shared recent-products form which caller opened it.
        x.LabelDaDoveVieneRichiamato.Text = "DaProdottiRecenti"
        x.ShowDialog()

    End Sub


    Private Sub pCaricaLetteraIntento_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pCaricaLetteraIntento.Click
        CaricaLetteraIntento()
    End Sub
    Private Function CaricaLetteraIntento() As Boolean
        CaricaLetteraIntento = True
        ' The letter of intent is accepted only when the row's VAT code has nature "N3.5". Any
        ' other nature returns False without touching the fields.
        If db.RicTabN("CodiciIva", "Natura", "Cod", CodIvaCorpo.Value) <> "N3.5" Then
            MsgBox("La lettera d'intento si può inserire solo se il codice iva ha NATURA=N3.5", MsgBoxStyle.Information) : Return False
        End If
        Dim Lintento As String = db.RicTabN("anagrafiche", "Lintento", "CFP", CFPInte.Value, "COD", ContoInte.Value)
        Dim DtLintento As Date = db.RicTabN("anagrafiche", "DtLintento", "CFP", CFPInte.Value, "COD", ContoInte.Value)
        ' Both the number and the date must be present in the customer record. A date equal to
        ' Ge.Dt010180() counts as missing.
        If Lintento = "" Or DtLintento = Ge.Dt010180() Then MsgBox("Il numero o la data della lettera d'intento non sono inseriti in anagrafica cliente", MsgBoxStyle.Information) : Return False
        ' Slot 1 is filled only when all four of its fields are empty, so existing data is never
        ' overwritten.
        If ADG_TipoDato1.Value <> "" _
            Or ADG_RiferimentoTesto1.Value <> "" _
            Or ADG_RiferimentoNumero1.Value <> 0 _
            Or ADG_RiferimentoData1.Value <> Ge.Dt010180() Then
            MsgBox("La lettera d'intento non si può inserire in quanto i campi TipoDato, Testo, Numero o data sono già compilati", MsgBoxStyle.Information)
            Return False
        End If
        ADG_TipoDato1.Value = "INTENTO"
        ADG_RiferimentoTesto1.Value = Lintento
        ADG_RiferimentoNumero1.Value = 0
        ADG_RiferimentoData1.Value = DtLintento
        Return True
    End Function

    Private Function CaricaADGUnipol() As Boolean
        CaricaADGUnipol = True

        ' When the customer has no activity code there is nothing to load, and the function
        ' returns True because its result was set to True on entry.
        Dim CodAttivita As String = db.RicTabN("anagrafiche", "CodAttivita", "cod", ContoInte.Value, "cfp", CFPInte.Value)
        If CodAttivita = "" Then Exit Function

        ' Slots 2 and 3 must both be completely empty. If any single field is filled, the load is
        ' refused with False.
        If ADG_TipoDato2.Value <> "" _
            Or ADG_RiferimentoTesto2.Value <> "" _
            Or ADG_RiferimentoNumero2.Value <> 0 _
            Or ADG_RiferimentoData2.Value <> Ge.Dt010180() _
            Or ADG_TipoDato3.Value <> "" _
            Or ADG_RiferimentoTesto3.Value <> "" _
            Or ADG_RiferimentoNumero3.Value <> 0 _
            Or ADG_RiferimentoData3.Value <> Ge.Dt010180() _
            Then
                MsgBox("'AltriDatiGestionali' > 'TipoDato ATTEMIT' e 'ATTRICEV' (gruppo Unipol) non si possono inserire in quanto i campi sono già impegnati", MsgBoxStyle.Information)
                Return False
        End If
        ADG_TipoDato2.Value = "ATTEMITT"
        ' Slot 2 takes the issuer's activity code from the company INI settings. Slot 3 takes the
        ' customer's code read above.
        ADG_RiferimentoTesto2.Value = Ge.ReadINIfile(db, "DatiDitta", "CodiceAttivita", "")
        ADG_RiferimentoNumero2.Value = 0
        ADG_RiferimentoData2.Value = Ge.Dt010180()
        ADG_TipoDato3.Value = "ATTRICEV"
        ADG_RiferimentoTesto3.Value = CodAttivita
        ADG_RiferimentoNumero3.Value = 0
        ADG_RiferimentoData3.Value = Ge.Dt010180()
        CaricaADGUnipol = True
        MsgBox("Inseriti 'AltriDatiGestionali' in quanto si tratta di un soggetto del gruppo IVA Unipol", MsgBoxStyle.Information)

    End Function

    Private Function CaricaADGpiva01971010184() As Boolean
        CaricaADGpiva01971010184 = True
        ' TipoDato and RiferimentoTesto are read from the customer record for the current account
        ' and CFP.
        Dim TipoDato01971010184 As Object = db.RicTabN("anagrafiche", "ADG_TipoDato", "cod", ContoInte.Value, "cfp", CFPInte.Value)
        Dim RiferimentoTesto01971010184 As Object = db.RicTabN("anagrafiche", "ADG_RiferimentoTesto", "cod", ContoInte.Value, "cfp", CFPInte.Value)
        ' The copy runs only if the customer has at least one of the two values and slot 2 does
        ' not already hold exactly that pair. Running it twice therefore reports nothing the
        ' second time and returns True.
        If (TipoDato01971010184 <> "" Or RiferimentoTesto01971010184 <> "") _
            AndAlso Not (ADG_TipoDato2.Value = TipoDato01971010184 And ADG_RiferimentoTesto2.Value = RiferimentoTesto01971010184) Then

            ' Slot 2 may be filled only when it is completely empty. Any other content there makes
            ' the load fail with False.
            If ADG_TipoDato2.Value <> "" _
                Or ADG_RiferimentoTesto2.Value <> "" _
                Or ADG_RiferimentoNumero2.Value <> 0 _
                Or ADG_RiferimentoData2.Value <> Ge.Dt010180() _
                    Then
                MsgBox("'AltriDatiGestionali' > non si possono inserire TipoDato e RiferimentoTesto inseriti sul cliente quanto i campi sono già impegnati", MsgBoxStyle.Information)
                Return False
            End If
            ADG_TipoDato2.Value = TipoDato01971010184
            ADG_RiferimentoTesto2.Value = RiferimentoTesto01971010184
            ADG_RiferimentoNumero2.Value = 0
            ADG_RiferimentoData2.Value = Ge.Dt010180()
            CaricaADGpiva01971010184 = True
            MsgBox("Compilati campi 'AltriDatiGestionali': TipoDato " + TipoDato01971010184 + " rif.testo " + RiferimentoTesto01971010184, MsgBoxStyle.Information)
        End If
    End Function

    Private Sub CKPagamento_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CKPagamento.CheckedChanged

        If CKPagamento.Checked = True Then
            FramePagamento.Visible = True
        Else
            ' When the payment is unchecked, a blank payment date defaults to the document date.
            ' The amount is then zeroed, and the contextual total and the difference are
            ' recalculated before the panel is hidden.
            If DataPagamento.Value = Ge.Dt010180() Then
                DataPagamento.Value = Data.Value
            End If
            ImpPagamento.Value = 0
            TotPagamentoContestuale.Value = ImpPagamento.Value
            CalcoloDifferenzaPagamento()
            FramePagamento.Visible = False
        End If

    End Sub

    Private Sub pImpostaPagamento_e_scadenze_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pImpostaPagamento_e_scadenze.Click

        pImpostaPagamento_e_scadenzeClick(Pagamento.Value, Data.Value,
                                          TotDaPagare.Value, TotAnticipi.Value, NotaVar.Value, NDoc.Value, DtDoc.Value, TipoRiva, GrigliaRigheScad, FrameRigaIva, FrameRigaScad, TaRigheIva, TaRigheScad,
                                          CKPagamento.Checked, ContoPagamento.Value, CausalePagamento.Value, ImpPagamento.Value, DescrizionePagamento.Value,
                                          DataPagamento.Value, TotScad.Value, LabelScadenzeCreate.Text,
                                          TaInte, db, CFPInte.Value)

        ' After payment and due dates are set up, the contextual total is copied from the payment
        ' amount, and the remaining difference is recalculated.
        TotPagamentoContestuale.Value = ImpPagamento.Value
        CalcoloDifferenzaPagamento()

    End Sub

    Private Sub PNuovaRigaScad_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PNuovaRigaScad.Click
        ' A new due-date row opens only when RigaAperta reports no other row currently open.
        If RigaAperta(FrameRigaScad, TaRigheScad, "scadenza", True) = 0 Then
            FrameRigaScad.Visible = True
            FunzNuovaRigaScad()
            DataScad.Focus()
        End If
    End Sub
    Private Sub FunzNuovaRigaScad()
        NuovaRigaScad = True
        TaRigheScad.AddNew()
        TaRigheScad.CaricaDati(Me)
        pEliminaRigaScad.Enabled = True
        ImportoScad.Enabled = True
        ' The A/P flag depends on the register type. Types 01, 11, 02, 07, 04, 06 and 09 give "A",
        ' and types 03 and 05 give "P". A credit note (NotaVar = "1") reverses either result. For
        ' any other type, AP keeps whatever CaricaDati loaded.
        Select Case TipoRiva
            Case "01", "11", "02", "07", "04", "06", "09"
                If NotaVar.Value <> "1" Then
                    AP.Value = "A"
                Else
                    AP.Value = "P"
                End If
            Case "03", "05"
                If NotaVar.Value <> "1" Then
                    AP.Value = "P"
                Else
                    AP.Value = "A"
                End If
        End Select

        AutoScad.Value = False
        TipoScad.Value = "01"
        ModoPagamentoScad.Value = ""

        DataScad.Value = DtDoc.Value
        ' The position is the highest Posi already saved for this document's Articolo plus 10. For
        ' example, a last position of 30 gives 40.
        PosiScad.Value = db.UltimoValore("Scadenze", "Posi", New Object() {"Articolo", TaInte.Field("Articolo").Value}, False) + 10
    End Sub

    Private Sub GrigliaRigheScad_Trovato1(ByVal ID As Long) Handles GrigliaRigheScad.Trovato
        If RigaAperta(FrameRigaScad, TaRigheScad, "scadenza", True) = 0 Then
            FrameRigaScad.Visible = True
            NuovaRigaScad = False
            TaRigheScad.Find("id", ID)
            TaRigheScad.CaricaDati(Me)
            pEliminaRigaScad.Enabled = True
            ImportoScad.Enabled = True

            ' The check runs after the row is loaded, so a row already paid in full is shown but
            ' closed immediately and cannot be edited or deleted.
            If Saldo.Value = True Then
                MsgBox("impossibile modificare o eliminare una scadenza della quale è già registrato il pagamento a saldo")
                FrameRigaScad.Visible = False : Exit Sub
            End If

            ' A row that has partial payments in Pagamenti, linked through its NL, can still be
            ' edited. However, deleting it and changing its amount are disabled.
            If Not db.Esiste("Pagamenti", "NlScadenza", TaRigheScad.Field("NL").Value) Then
                pConfermaRigaScad.Focus()
            Else
                MsgBox("attenzione alle variazioni: scadenza già parzialmente pagata", MsgBoxStyle.Information)
                pEliminaRigaScad.Enabled = False
                ImportoScad.Enabled = False

            End If

        End If
    End Sub
    Private Sub pConfermaRigaScad_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pConfermaRigaScad.Click
        FunzConfermaRigaScad()
        ' The grid is repositioned on the row's position so the row just confirmed stays selected.
        GrigliaRigheScad.Posiziona(PosiScad.Value, "posi")
    End Sub
    ''' <summary>
    ''' Returns 0 when validation fails, adding the reason to MsgRest so a caller can gather
    ''' messages across several rows. On success it returns the value from TaRigheScad.Update.
    ''' </summary>
    Private Function FunzConfermaRigaScad(Optional ByVal Scritta As String = "", Optional ByRef MsgRest As String = "") As Long

        If TipoScad.Value = "" Then
            FunzioniComuni.MsgBlu(TipoScad, "Selezionare tipo di scadenza", Me, 0, 0) : MsgRest = MsgRest & vbCrLf & "manca tipo scadenza" : Return 0
        End If

        If DataScad.Value = Ge.Dt010180() Then
            FunzioniComuni.MsgBlu(DataScad, "Impostare data scadenza", Me, 0, 0) : MsgRest = MsgRest & vbCrLf & "manca data scadenza" : Return 0
        End If

        ' Two due-date rows may not share a position. The row's own stored Posi is passed so that
        ' it is not counted as a duplicate of itself.
        If TaRigheScad.VerificaPosiDoppia(CInt(PosiScad.Value), TaRigheScad.Field("Posi").Value) Then
            MsgRest = MsgRest & vbCrLf & "scadenza: posi doppia" : Return 0
        End If

        ' A confirmed row is marked as not automatic, and it is linked to the header through
        ' Articolo before the controls are written back to the record.
        AutoScad.Value = False
        TaRigheScad.Field("Articolo").Value = TaInte.Field("Articolo").Value
        TaRigheScad.AggiornaDati(Me)

        Dim Saldo As Long = TaRigheScad.Update

        GrigliaRigheScad.McRefresh1(False)

        FrameRigaScad.Visible = False

        ' Due-date totals and the label are recalculated from TaRigheScad after each save, so they
        ' match the stored rows.
        TotaliScadenze(TotScad.Value, LabelScadenzeCreate.Text, TaRigheScad)
        FunzConfermaRigaScad = Saldo

    End Function
    Private Sub pEliminaRigaScad_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pEliminaRigaScad.Click
        FunzEliminaRigaScad()
        GrigliaRigheScad.McRefresh1(False)
        FrameRigaScad.Visible = False
    End Sub
    Private Sub FunzEliminaRigaScad()
        ' Deletes the current TaRigheScad record, which is the row last loaded by a new-row or
        ' grid selection. Totals and the payment difference are then recalculated.
        TaRigheScad.Delete()

        TotaliScadenze(TotScad.Value, LabelScadenzeCreate.Text, TaRigheScad)

        CalcoloDifferenzaPagamento()
    End Sub

    Private Sub pChiudiRigaScad_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pChiudiRigaScad.Click
        FrameRigaScad.Visible = False
    End Sub
#End Region

#Region " Functions "
    Private Sub CalcoloPeso_e_Colli()
        ' Weight is recalculated only for "c-DDT" documents when automatic weight is enabled. It
        ' uses either Quantita or QuantitaUmx times PesoUmx for each row. For example, two rows of
        ' 3 × 1.5 and 2 × 4 give 12.5.
        If TotPesoAuto And TipoLogiaDoc = "c-DDT" Then
            If Peso.Value <> 0 Then
                ' Answering No leaves the procedure completely, so the package recount below is
                ' skipped as well.
                If MsgBox("Il peso è già impostato: ricalcolo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then Exit Sub
            End If
            Dim Tp As Decimal
            TaRigheCorpo.MoveFirst()
            Do While Not TaRigheCorpo.NoMatch
                If PesoAutoSuQuantitaUmx = False Then
                    Tp = Tp + (TaRigheCorpo.Field("Quantita").Value * TaRigheCorpo.Field("PesoUmx").Value)
                Else
                    Tp = Tp + (TaRigheCorpo.Field("QuantitaUmx").Value * TaRigheCorpo.Field("PesoUmx").Value)
                End If
                TaRigheCorpo.MoveNext()
            Loop
            Peso.Value = Tp
        End If
        If TotColliAuto And TipoLogiaDoc = "c-DDT" Then
            If Colli.Value <> 0 Then
                If MsgBox("I colli sono già impostati: ricalcolo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then Exit Sub
            End If
            Dim Tc As Decimal
            TaRigheCorpo.MoveFirst()
            Do While Not TaRigheCorpo.NoMatch
                ' The package count is the sum of QuantitaUMX over every body row. For example,
                ' rows with 2 and 5 give 7.
                Tc = Tc + TaRigheCorpo.Field("QuantitaUMX").Value
                TaRigheCorpo.MoveNext()
            Loop
            Colli.Value = Tc
        End If

    End Sub
#End Region

End Class
