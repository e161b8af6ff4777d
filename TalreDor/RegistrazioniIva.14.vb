' Checks and saves one VAT register line typed into the row frame of the VAT registration form,
' then builds the matching journal movements. FunzConfermaRiga runs a fixed sequence of checks
' against the lookup tables in db: the VAT code, the position, the counter-accounts, the amount
' totals, reverse charge, split payment and withholdings. Only when every blocking check passes
' does it write the row through TaRigheIva, call CreaMovimentiX_Nuovo and refresh both grids and
' the totals. The DaXml flag lets the same checks run without most dialogs, with the caller
' reading the returned message instead.
Imports BrariZa.FunzioniComuni
Imports MdbSQL

Partial Public Class RegistrazioniIva
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns "" when the row is saved, or the text of the first blocking problem. With DaXml
    ''' True, MsgBlu and the yes/no prompts are skipped. The withholding-mismatch branch near the
    ''' end still shows an exclamation MsgBox in that mode.
    ''' </summary>
    Private Function FunzConfermaRiga(DaXml As Boolean) As String
        Dim msg As String

        msg = ""

        If Not db.Esiste("codiciiva", "cod", CodIva.Value) Then
            msg = "inserire codice iva"
            If Not DaXml Then MsgBlu(CodIva, msg, Me, 0, 0)
            Return msg
        End If
        ' Passes both the new position and the one stored on the current record, so a row being
        ' edited can keep its own Posi.
        If TaRigheIva.VerificaPosiDoppia(Posi.Value, TaRigheIva.Field("Posi").Value) Then
            msg = "Posi doppia"
            Return msg
        End If
        'verificare contropartite 
        If VerificaCheNonSiaUnContoIva(cfpR1.Value, ContoR1, db) Then
            ' The three counter-accounts are checked separately. Each one is rejected if
            ' VerificaCheNonSiaUnContoIva reports it as a VAT account.
            msg = "VerificaCheNonSiaUnContoIva"
            Return msg
        End If
        If VerificaCheNonSiaUnContoIva(cfpR2.Value, ContoR2, db) Then
            msg = "VerificaCheNonSiaUnContoIva"
            Return msg
        End If
        If VerificaCheNonSiaUnContoIva(cfpR3.Value, ContoR3, db) Then
            msg = "VerificaCheNonSiaUnContoIva"
            Return msg
        End If


        '------------------ scorporo ivato ----------------------
        If True Then
            ' Automatic split of a VAT-inclusive amount. It runs only when the gross total is the
            ' only amount filled in. The row is then split by calling the PScorpora button handler
            ' directly before the totals are checked.
            If TotLordo.Value <> 0 And Imponibile.Value = 0 And Iva.Value = 0 And IvaInd.Value = 0 And
                  ImportoR1.Value = 0 And ImportoR2.Value = 0 And ImportoR3.Value = 0 And
                  ImpRitR1A.Value = 0 And ImpRitR1B.Value = 0 Then

                Me.PScorpora_Click(Me.PScorpora, Nothing)
            End If
        End If

        '-----------------------------------------------------------------

        If Not DaXml Then
            ' This interactive-only prompt defaults to No, so pressing Enter abandons the save.
            If TotLordo.Value = 0 And Imponibile.Value = 0 And Iva.Value = 0 Then
                msg = "I campi:" & vbLf _
                    & "totale lordo - imponibile - iva" & vbLf _
                    & "non sono stati compilati" & vbCrLf & "Proseguo ugualmente?"
                If MsgBox(msg, vbYesNo + vbDefaultButton2) <> vbYes Then
                    Return msg
                End If
            End If
        End If


        ' dionevo calcolare ivaIND e verificare
        If PanelImponibileIva.Visible _
            Then
            Dim PercIva As Decimal
            Dim PercIvaInd As Decimal
            Dim lIva As Decimal
            Dim lIvaInd As Decimal
            ' PercIva and PercIvaInd are read from the codiciiva row for the chosen code.
            PercIva = db.RicTabN("codiciiva", "perc", "cod", CodIva.Value)
            PercIvaInd = db.RicTabN("codiciiva", "percind", "cod", CodIva.Value)
            lIva = CalcoloIva(Imponibile.Value, PercIva)
            ' The non-deductible share is truncated, not rounded, to cents, and the deductible VAT
            ' is the rest. Example: if CalcoloIva gives 22.05 and percind is 50, then 11.025 gives
            ' Int(1102.5)/100 = 11.02 as lIvaInd, leaving lIva = 11.03.
            lIvaInd = lIva * PercIvaInd / 100
            lIvaInd = Int(lIvaInd * 100) / 100
            lIva = lIva - lIvaInd
            If Not DaXml Then
                ' A mismatch with the typed VAT only asks for confirmation; it never blocks a
                ' save. Under DaXml it is not checked at all.
                If Iva.Value <> lIva Or IvaInd.Value <> lIvaInd Then
                    msg = "L'importo IVA, colcolato sull'imponibile, non è corretto, proseguo ugualmente ?"
                    If MsgBox(msg, vbYesNo + vbQuestion + vbDefaultButton2) <> vbYes Then
                        Return msg
                    End If
                End If
            End If
            ' With the taxable/VAT panel shown, the gross must equal taxable + VAT +
            ' non-deductible VAT, for example 122 = 100 + 13.20 + 8.80.
            If TotLordo.Value <> Imponibile.Value + Iva.Value + IvaInd.Value Then
                msg = "totale lordo diverso da imponibile + iva + eventuale iva non deducibile "
                If DaXml Then Return msg
                MsgBlu(TotLordo, msg, Me, 0, 0)
                Return msg
            Else
                ' The counter-accounts carry the taxable amount plus the non-deductible VAT. In
                ' the example above, ImportoR1 + ImportoR2 + ImportoR3 must total 108.80.
                If ImportoR1.Value + ImportoR2.Value + ImportoR3.Value <> Imponibile.Value + IvaInd.Value Then
                    msg = "importo contropartite diverso da imponibile (ed eventuale iva non detraibile)"
                    If DaXml Then Return msg
                    MsgBlu(ImportoR1, msg, Me, 0, 0)
                    Return msg
                End If
            End If
        Else


            ' Without the taxable/VAT panel, the counter-accounts must add up to the whole gross
            ' amount.
            If ImportoR1.Value + ImportoR2.Value + ImportoR3.Value <> TotLordo.Value Then
                msg = "importo contropartite diverso da importo lordo"
                If DaXml Then Return msg
                MsgBlu(TotLordo, msg, Me, 0, 0)
                Return msg
            End If
        End If

        ' A reverse-charge row is refused if it has a withholding or a nonzero ep value.
        If RevCh.Value = True Then
            If CheckRit.Checked Then
                msg = "Se si tratta di operazione soggetta al reverse charge non si può inserire la ritenuta d'acconto"
                If DaXml Then Return msg
                MsgBox(msg, vbInformation)
                Return msg
            End If
            If ep.Value <> 0 Then
                msg = "Le fatture con iva ad esigibilità differita non possono essere operazioni soggette al reverse charge"
                If DaXml Then Return msg
                MsgBox(msg, vbInformation)
                Return msg
            End If
        End If

        If Iva.Value <> 0 Then
            ' verifica se è una ritenuta split payment
            Dim RitRiservataSplitPayment = False
            ' The SplitPay column of each withholding code is used as a flag, and either code
            ' being flagged is enough.
            If db.RicTabN("Ritenute", "SplitPay", "Cod", RitR1A.Value) Then
                RitRiservataSplitPayment = True
            End If
            If db.RicTabN("Ritenute", "SplitPay", "Cod", RitR1B.Value) Then
                RitRiservataSplitPayment = True
            End If
            ' A split-payment register needs a flagged withholding code, and this blocks the save.
            ' A flagged code on any other register only triggers a warning, shown interactively.
            If RivaSplitPayment And (Not RitRiservataSplitPayment) Then
                msg = "Si tratta di fattura 'split payment'" & vbLf _
                      & "il codice ritenuta per lo storno iva deve essere impostato con la spunta nella casella:" & vbCrLf &
                      "'Codice ritenuta speciale riservato alle fatture SplitPayment' "
                If DaXml Then Return msg
                MsgBox(msg, vbInformation)
                Return msg
            ElseIf (Not RivaSplitPayment And RitRiservataSplitPayment) Then
                If Not DaXml Then
                    msg = "Non bisognerebbe inserire un codice ritenuta riservato alle fatture soggette allo split payment"
                    MsgBox(msg, vbInformation)
                End If
            End If
        End If

        ' From here on, problems do not return at once. Each message is appended to msg with no
        ' separator, and ContiMancanti is set. The row is saved only if no flag was set.
        Dim ContiMancanti As Boolean = False
        ' A counter-account is required only when its amount is nonzero. Each account is looked up
        ' with that row's own cfp type.
        If ImportoR1.Value <> 0 And Not EsisteConto(cfpR1.Value, ContoR1, db, Me, 0, 0, False) Then
            Dim MsgMancaConto As String
            MsgMancaConto = "manca contropartita 1"
            If Not DaXml Then MsgBlu(ContoR1, MsgMancaConto, Me, 0, 0)
            msg &= MsgMancaConto
            ContiMancanti = True
        End If
        If ImportoR2.Value <> 0 And Not EsisteConto(cfpR2.Value, ContoR2, db, Me, 0, 0, False) Then
            Dim MsgMancaConto As String
            MsgMancaConto = "manca contropartita 2"
            If Not DaXml Then MsgBlu(ContoR2, MsgMancaConto, Me, 0, 0)
            msg &= MsgMancaConto
            ContiMancanti = True
        End If
        If ImportoR3.Value <> 0 And Not EsisteConto(cfpR3.Value, ContoR3, db, Me, 0, 0, False) Then
            Dim MsgMancaConto As String
            MsgMancaConto = "manca contropartita 3"
            If Not DaXml Then MsgBlu(ContoR3, MsgMancaConto, Me, 0, 0)
            msg &= MsgMancaConto
            ContiMancanti = True
        End If

        ' A withholding amount needs a nonzero ImportoR1, because both withholdings are computed
        ' on counter-account 1.
        If ImpRitR1A.Value <> 0 And ImportoR1.Value = 0 Then
            Dim MsgRitSenzaImponib As String
            MsgRitSenzaImponib = "se si inserisce l'importo ritenuta 1A bisogna anche inserire l'importo sul quale è stata calcolata la ritenuta"
            If Not DaXml Then MsgBlu(ImportoR1, MsgRitSenzaImponib, Me, 0, 0)
            msg &= MsgRitSenzaImponib
            ContiMancanti = True
        End If
        If ImpRitR1B.Value <> 0 And ImportoR1.Value = 0 Then
            Dim MsgRitSenzaImponib As String
            MsgRitSenzaImponib = "se si inserisce l'importo ritenuta 1B bisogna anche inserire l'importo sul quale è stata calcolata la ritenuta"
            If Not DaXml Then MsgBlu(ImportoR1, MsgRitSenzaImponib, Me, 0, 0)
            msg &= MsgRitSenzaImponib
            ContiMancanti = True
        End If


        If ImpRitR1A.Value <> 0 And Not db.Esiste("ritenute", "cod", RitR1A.Value) Then
            Dim MsgMancaRit As String
            MsgMancaRit = "se si inserisce l'importo ritenuta 1A bisogna anche inserire il codice ritenuta"
            If Not DaXml Then MsgBlu(RitR1A, MsgMancaRit, Me, 0, 0)
            msg &= MsgMancaRit
            ContiMancanti = True
        End If
        If ImpRitR1B.Value <> 0 And Not db.Esiste("ritenute", "cod", RitR1B.Value) Then
            Dim MsgMancaRit As String
            MsgMancaRit = "se si inserisce l'importo ritenuta 1B bisogna anche inserire il codice ritenuta"
            If Not DaXml Then MsgBlu(RitR1B, MsgMancaRit, Me, 0, 0)
            msg &= MsgMancaRit
            ContiMancanti = True
        End If

        ' Register type "01" requires the withholding code to have a DescrPerFat text. Type "03"
        ' requires that text to be empty. Other register types skip this check.
        If RitR1A.Value <> "" Then
            Select Case Me.TipoRiva
                Case "01"
                    If db.RicTabN("ritenute", "DescrPerFat", "cod", RitR1A.Value) = "" Then
                        Dim MsgRitNonAdatta As String
                        MsgRitNonAdatta = "codice ritenuta " & RitR1A.Value & " non adatto per registro iva di tipo " & Me.TipoRiva
                        If Not DaXml Then MsgBlu(RitR1A, MsgRitNonAdatta, Me, 0, 0)
                        msg &= MsgRitNonAdatta
                        ContiMancanti = True
                    End If
                Case "03"
                    If db.RicTabN("ritenute", "DescrPerFat", "cod", RitR1A.Value) <> "" Then
                        Dim MsgRitNonAdatta As String
                        MsgRitNonAdatta = "codice ritenuta " & RitR1A.Value & " non adatto per registro iva di tipo " & Me.TipoRiva
                        If Not DaXml Then MsgBlu(RitR1A, MsgRitNonAdatta, Me, 0, 0)
                        msg &= MsgRitNonAdatta
                        ContiMancanti = True
                    End If
            End Select
        End If
        If RitR1B.Value <> "" Then
            Select Case Me.TipoRiva
                Case "01"
                    If db.RicTabN("ritenute", "DescrPerFat", "cod", RitR1B.Value) = "" Then
                        Dim MsgRitNonAdatta As String
                        MsgRitNonAdatta = "codice ritenuta " & RitR1B.Value & " non adatto per registro iva di tipo " & Me.TipoRiva
                        If Not DaXml Then MsgBlu(RitR1B, MsgRitNonAdatta, Me, 0, 0)
                        msg &= MsgRitNonAdatta
                        ContiMancanti = True
                    End If
                Case "03"
                    If db.RicTabN("ritenute", "DescrPerFat", "cod", RitR1B.Value) <> "" Then
                        Dim MsgRitNonAdatta As String
                        MsgRitNonAdatta = "codice ritenuta " & RitR1B.Value & " non adatto per registro iva di tipo " & Me.TipoRiva
                        If Not DaXml Then MsgBlu(RitR1B, MsgRitNonAdatta, Me, 0, 0)
                        msg &= MsgRitNonAdatta
                        ContiMancanti = True
                    End If
            End Select
        End If


        ' This is the reverse of the check above: a withholding code without an amount is also
        ' rejected.
        If ImpRitR1A.Value = 0 And RitR1A.Value <> "" Then
            ' errore
            Dim MsgRitSenzaConto As String
            MsgRitSenzaConto = "se si inserisce il codice ritenuta 1A bisogna anche inserire l'importo ritenuta"
            If Not DaXml Then MsgBlu(ImpRitR1A, MsgRitSenzaConto, Me, 0, 0)
            msg &= MsgRitSenzaConto
            ContiMancanti = True
        End If
        If ImpRitR1B.Value = 0 And RitR1B.Value <> "" Then
            ' errore
            Dim MsgRitSenzaConto As String
            MsgRitSenzaConto = "se si inserisce il codice ritenuta 1B bisogna anche inserire l'importo ritenuta"
            If Not DaXml Then MsgBlu(ImpRitR1B, MsgRitSenzaConto, Me, 0, 0)
            msg &= MsgRitSenzaConto
            ContiMancanti = True
        End If

        ' Withholding accounts are always looked up with type "P", unlike the counter-accounts.
        ' AndAlso skips the lookup when the amount is zero.
        If ImpRitR1A.Value <> 0 AndAlso Not EsisteConto("P", ContoRitR1A, db, Me, 0, 0, False) Then
            ' errore
            Dim MsgRitSenzaConto As String
            MsgRitSenzaConto = "se si inserisce l'importo ritenuta 1A bisogna anche inserire la contropartita"
            If Not DaXml Then MsgBlu(ContoRitR1A, MsgRitSenzaConto, Me, 0, 0)
            msg &= MsgRitSenzaConto
            ContiMancanti = True
        End If
        If ImpRitR1B.Value <> 0 AndAlso Not EsisteConto("P", ContoRitR1B, db, Me, 0, 0, False) Then
            ' errore
            Dim MsgRitSenzaConto As String
            MsgRitSenzaConto = "se si inserisce l'importo ritenuta 1B bisogna anche inserire la contropartita"
            If Not DaXml Then MsgBlu(ContoRitR1B, MsgRitSenzaConto, Me, 0, 0)
            msg &= MsgRitSenzaConto
            ContiMancanti = True
        End If

        If Not ContiMancanti Then ' verifica ritenuta
            ' CalcoloRitenutaN returns the expected withholding amount, not a percentage, for
            ' ImportoR1 and the code. A difference asks for confirmation interactively. Under
            ' DaXml it only warns and still saves.
            Dim PercRit As Decimal = CalcoloRitenutaN(ImportoR1.Value, RitR1A.Value, db)
            If ImpRitR1A.Value <> PercRit Then

                If Not DaXml Then
                    msg = "importo ritenuta " & RitR1A.Value & " errato, proseguo ugualmente ?"
                    If MsgBox(msg, vbYesNo + vbQuestion + vbDefaultButton2) <> vbYes Then
                        Return msg
                    End If
                Else
                    msg = "importo ritenuta " & RitR1A.Value & " errato: " & vbCrLf _
                        & "verificare la registrazione"
                    MsgBox(msg, vbExclamation)
                End If
            End If
            ' Withholding 1B is also computed on ImportoR1, not on a separate base.
            PercRit = CalcoloRitenutaN(ImportoR1.Value, RitR1B.Value, db)
            If ImpRitR1B.Value <> PercRit Then
                If Not DaXml Then
                    msg = "importo ritenuta " & RitR1B.Value & " errato, proseguo ugualmente ?"
                    If MsgBox(msg, vbYesNo + vbQuestion + vbDefaultButton2) <> vbYes Then
                        Return msg
                    End If
                Else
                    msg = "importo ritenuta " & RitR1B.Value & " errato: " & vbCrLf _
                        & " verificare, e, se necessario rettificare la registrazione"
                    MsgBox(msg, vbExclamation)
                End If
            End If
            ' The row inherits Articolo from the header record before AggiornaDati copies the form
            ' fields into it and Update writes it.
            TaRigheIva.Field("Articolo").Value = TaInte.Field("Articolo").Value
            TaRigheIva.AggiornaDati(Me)
            TaRigheIva.Update()
            Me.GrigliaRigheIva.McRefresh1(False)

            ' The frame is hidden before the movements are generated, so the form shows the grids
            ' again.
            Me.FrameRigaIva.Visible = False
            ' The journal movements are built from the same field values that were just validated,
            ' tied to the row through Posi and TaRigheMov.
            CreaMovimentiX_Nuovo(RIvaX.Value, False,
                    ImportoR1.Value, cfpR1.Value, ContoR1.Value, CdCR1.Value, CassaPrevR1.Value,
                    ImportoR2.Value, cfpR2.Value, ContoR2.Value, CdCR2.Value, CassaPrevR2.Value,
                    ImportoR3.Value, cfpR3.Value, ContoR3.Value, CdCR3.Value, CassaPrevR3.Value,
                    RitR1A.Value, ImpRitR1A.Value, ContoRitR1A.Value,
                    RitR1B.Value, ImpRitR1B.Value, ContoRitR1B.Value,
                    0D, "", TipoRiva, NotaVar.Value, CFPInte.Value, ContoInte.Value, DescrizioneMov.Value, ep.Value,
                    Posi.Value, TaRigheMov,
                    TaRigheIva, db, TaInte.Field("Articolo").Value)
            ' The movements grid and the totals are refreshed only after CreaMovimentiX_Nuovo has
            ' run, so they show the new movements.
            Me.GrigliaRigheMov.McRefresh1(False)
            Tot()

            PNuovaRiga.Focus()
        End If
        ' On this path msg can still hold text, such as an answered prompt or an appended message,
        ' even though the row was saved.
        Return msg
    End Function

    ''' <summary>
    ''' Row deletion is delegated to FunzEliminaRiga, called with False.
    ''' </summary>
    Private Sub pEliminaRiga_Click(sender As Object, e As EventArgs) Handles pEliminaRiga.Click
        FunzEliminaRiga(False)
    End Sub
End Class
