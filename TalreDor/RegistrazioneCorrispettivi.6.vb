' Two event handlers on the receipts-register form confirm or delete one VAT row and keep the
' accounting movements in step with it. Confirming runs a chain of checks. The early ones stop at
' the first failure, while the later ones gather every error before deciding. Only when all checks
' pass is the row written to TaRigheIva. CorrispCreaMovimentiX_Nuovo then rebuilds the movements
' in TaRigheMov from the same form fields, and Tot refreshes the totals. Deleting removes the
' current row and calls the same builder with its second argument True, and in both paths the row
' table changes before the movements are rebuilt.
Imports BrariZa
Imports MdbSQL
Imports Extensions
Imports GeneralCls
Imports MpuRe2

Partial Public Class RegistrazioneCorrispettivi
    Inherits System.Windows.Forms.Form

#Region "Dichiarazioni"
#End Region

#Region "Indistinto di Registrazione"
    ''' <summary>
    ''' Every Exit Sub before the write leaves TaRigheIva and the movements untouched, and the row
    ''' frame stays visible for correction.
    ''' </summary>
    Private Sub PConfermaRiga_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PConfermaRiga.Click
        Dim Errore As Boolean
        Dim RCBase As Decimal
        Dim IvaCalc As Decimal
        Dim TotaleR As Decimal
        Dim PercIvaX As Decimal
        Dim PercIvaXInd As Decimal

        ' A date still equal to Ge.Dt010180 counts as not entered.
        If DtCorrisp.Value = Ge.Dt010180 Then
            MsgBlu(CodIva, "inserire data", Me)
            Exit Sub
        End If

        ' The VAT code must exist in codiciiva, since its perc and percind columns drive the VAT
        ' check below.
        If Not db.Esiste("codiciiva", "cod", CodIva.Value) Then
            MsgBlu(CodIva, "inserire codice iva", Me)
            Exit Sub
        End If

        ' The save stops when VerificaPosiDoppia reports true for Posi compared with the value
        ' stored in the current record.
        If TaRigheIva.VerificaPosiDoppia(Posi.Value, TaRigheIva.Field("Posi").Value) Then Exit Sub
        ' Each counter-account goes through VerificaCheNonSiaUnContoIva with its type code, and a
        ' True result aborts the save.
        If VerificaCheNonSiaUnContoIva(cfpR1.Value, ContoR1, db) Then Exit Sub
        If VerificaCheNonSiaUnContoIva(cfpR2.Value, ContoR2, db) Then Exit Sub
        If VerificaCheNonSiaUnContoIva(cfpR3.Value, ContoR3, db) Then Exit Sub

        'Improvisa il calcolo dell'imponibile
        If TotLordo.Value <> 0 And Imponibile.Value = 0 And Iva.Value = 0 And IvaInd.Value = 0 And ImportoR1.Value = 0 And ImportoR2.Value = 0 And ImportoR3.Value = 0 And ImpRitR1A.Value = 0 And ImpRitR1B.Value = 0 Then PScorpora_Click(PScorpora, Nothing)
        ' This check runs after the automatic scorporo attempt, so if gross, taxable and VAT are
        ' all still zero there is nothing to register.
        If TotLordo.Value = 0 And Imponibile.Value = 0 And Iva.Value = 0 Then
            MsgBox("I campi:" & vbLf & "totale lordo - imponibile - iva" & vbLf & "non sono stati compilati", MsgBoxStyle.Information)
            Exit Sub
        End If

        'Verifica imponibile/iva/TotaleRiga che lordo
        If PanelImponibileIva.Visible = True Then
            ' Expected VAT is split into deductible and non-deductible parts. For example, if
            ' CalcoloIva gives 22.22 and percind is 40, RCBase = Int(888.8)/100 = 8.88 (truncated,
            ' not rounded) and IvaCalc = 13.34, which Iva and IvaInd must match exactly.
            PercIvaX = db.RicTabN("codiciiva", "perc", "cod", CodIva.Value)
            PercIvaXInd = db.RicTabN("codiciiva", "percind", "cod", CodIva.Value)
            IvaCalc = CalcoloIva(Imponibile.Value, PercIvaX)
            RCBase = IvaCalc * PercIvaXInd / 100
            RCBase = Int(RCBase * 100) / 100
            IvaCalc = IvaCalc - RCBase
            If Iva.Value <> IvaCalc Or IvaInd.Value <> RCBase Then
                ' DefaultButton2 makes No the default, so pressing Enter aborts, and only an
                ' explicit Yes keeps the entered VAT.
                If MsgBox("L'importo IVA, colcolato sull'imponibile, non è corretto, proseguo ugualmente ?", CType(MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, MsgBoxStyle)) <> MsgBoxResult.Yes Then Exit Sub
            End If
            ' This is an exact equality with no tolerance: with a taxable of 100, VAT of 13.34 and
            ' non-deductible VAT of 8.88, the gross must be 122.22.
            If TotLordo.Value <> Imponibile.Value + Iva.Value + IvaInd.Value Then
                MsgBlu(TotLordo, "totale lordo diverso da imponibile + iva + eventuale iva non deducibile ", Me)
                Exit Sub
            End If
            ' Non-deductible VAT is charged to the counter-accounts together with the taxable, so
            ' in the example R1+R2+R3 must total 108.88.
            If ImportoR1.Value + ImportoR2.Value + ImportoR3.Value <> Imponibile.Value + IvaInd.Value Then
                MsgBlu(ImportoR1, "importo contropartite diverso da imponibile (ed eventuale iva non detraibile)", Me)
                Exit Sub
            End If
        Else
            ' With the taxable/VAT panel hidden only the gross is entered, and the
            ' counter-accounts must sum to it.
            If ImportoR1.Value + ImportoR2.Value + ImportoR3.Value <> TotLordo.Value Then
                MsgBlu(TotLordo, "importo contropartite diverso da importo lordo", Me)
                Exit Sub
            End If
        End If

        'Se reverse charge
        If RevCh.Value = True Then
            ' Under reverse charge, a withholding, non-deductible VAT or a non-zero ep is each
            ' refused at once, without collecting further errors.
            If CheckRit.Checked Then
                MsgBox("Se si tratta di operazione soggetta al reverse charge non si può inserire la ritenuta d'acconto", MsgBoxStyle.Information) : Exit Sub
            End If
            If IvaInd.Value <> 0 Then
                MsgBox("Se si tratta di operazione soggetta al reverse charge non è consentita l'iva indetraibile", MsgBoxStyle.Information) : Exit Sub
            End If
            If ep.Value <> 0 Then
                MsgBox("Le fatture con iva ad esigibilità differita non possono essere operazioni soggette al reverse charge", MsgBoxStyle.Information) : Exit Sub
            End If
        End If

        ' From here on, errors are collected so that each missing field gets its message in one
        ' pass. Nothing is saved if any error was found. A counter-account is looked up (with its
        ' own message) only when it has an amount.
        Errore = False

        If ImportoR1.Value <> 0 AndAlso Not EsisteConto(cfpR1.Value, ContoR1, db, Me) Then
            MsgBlu(ContoR1, "manca contropartita 1", Me)
            Errore = True
        End If
        If ImportoR2.Value <> 0 AndAlso Not EsisteConto(cfpR2.Value, ContoR2, db, Me) Then
            MsgBlu(ContoR2, "manca contropartita 2", Me)
            Errore = True
        End If
        If ImportoR3.Value <> 0 AndAlso Not EsisteConto(cfpR3.Value, ContoR3, db, Me) Then
            MsgBlu(ContoR3, "manca contropartita 3", Me)
            Errore = True
        End If

        ' Withholdings are always computed on ImportoR1, so both the A and B withholdings need a
        ' non-zero R1 amount.
        If ImpRitR1A.Value <> 0 And ImportoR1.Value = 0 Then
            MsgBlu(ImportoR1, "se si inserisce l'importo ritenuta 1A bisogna anche inserire l'importo sul quale è stata calcolata la ritenuta", Me)
            Errore = True
        End If
        If ImpRitR1B.Value <> 0 And ImportoR1.Value = 0 Then
            MsgBlu(ImportoR1, "se si inserisce l'importo ritenuta 1B bisogna anche inserire l'importo sul quale è stata calcolata la ritenuta", Me)
            Errore = True
        End If

        ' This line uses And, not AndAlso, so the ritenute lookup runs even when the amount is
        ' zero, and only the combined result matters.
        If ImpRitR1A.Value <> 0 And Not db.Esiste("ritenute", "cod", RitR1A.Value) Then
            MsgBlu(RitR1A, "se si inserisce l'importo ritenuta 1A bisogna anche inserire il codice ritenuta", Me)
            Errore = True
        End If
        If ImpRitR1B.Value <> 0 And Not db.Esiste("ritenute", "cod", RitR1B.Value) Then
            MsgBlu(RitR1B, "se si inserisce l'importo ritenuta 1B bisogna anche inserire il codice ritenuta", Me)
            Errore = True
        End If

        If RitR1A.Value <> "" Then
            ' The register type decides which withholding codes fit. Type "01" needs a code with a
            ' non-empty DescrPerFat, type "03" needs one with an empty DescrPerFat, and any other
            ' type accepts every code.
            Select Case TipoRiva
                Case "01"
                    If db.RicTabN("ritenute", "DescrPerFat", "cod", RitR1A.Value) = "" Then
                        MsgBlu(RitR1A, "codice ritenuta " & RitR1A.Value & " non adatto per registro iva di tipo " & TipoRiva, Me)
                        Errore = True
                    End If
                Case "03"
                    If db.RicTabN("ritenute", "DescrPerFat", "cod", RitR1A.Value) <> "" Then
                        MsgBlu(RitR1A, "codice ritenuta " & RitR1A.Value & " non adatto per registro iva di tipo " & TipoRiva, Me)
                        Errore = True
                    End If
            End Select
        End If
        If RitR1B.Value <> "" Then
            Select Case TipoRiva
                Case "01"
                    If db.RicTabN("ritenute", "DescrPerFat", "cod", RitR1B.Value) = "" Then
                        MsgBlu(RitR1B, "codice ritenuta " & RitR1B.Value & " non adatto per registro iva di tipo " & TipoRiva, Me)
                        Errore = True
                    End If
                Case "03"
                    If db.RicTabN("ritenute", "DescrPerFat", "cod", RitR1B.Value) <> "" Then
                        MsgBlu(RitR1B, "codice ritenuta " & RitR1B.Value & " non adatto per registro iva di tipo " & TipoRiva, Me)
                        Errore = True
                    End If
            End Select
        End If

        ' This is the converse of the checks above: a code without an amount is also an error.
        If ImpRitR1A.Value = 0 And RitR1A.Value <> "" Then
            MsgBlu(ImpRitR1A, "se si inserisce il codice ritenuta 1A bisogna anche inserire l'importo ritenuta", Me)
            Errore = True
        End If
        If ImpRitR1B.Value = 0 And RitR1B.Value <> "" Then
            MsgBlu(ImpRitR1B, "se si inserisce il codice ritenuta 1B bisogna anche inserire l'importo ritenuta", Me)
            Errore = True
        End If

        ' Withholding counter-accounts are always looked up with the fixed type "P", not with one
        ' of the cfp fields.
        If ImpRitR1A.Value <> 0 AndAlso Not EsisteConto("P", ContoRitR1A, db, Me) Then
            MsgBlu(ContoRitR1A, "se si inserisce l'importo ritenuta 1A bisogna anche inserire la contropartita", Me)
            Errore = True
        End If

        If ImpRitR1B.Value <> 0 AndAlso Not EsisteConto("P", ContoRitR1B, db, Me) Then
            MsgBlu(ContoRitR1B, "se si inserisce l'importo ritenuta 1B bisogna anche inserire la contropartita", Me)
            Errore = True
        End If
        ' If any error was collected, nothing is written and no movement is built.
        If Not Errore Then
            ' The entered withholding is compared with CalcoloRitenutaN applied to ImportoR1 and
            ' the code. A difference only asks for confirmation, and any answer but Yes aborts
            ' before the write.
            TotaleR = CalcoloRitenutaN(ImportoR1.Value, RitR1A.Value, db)
            If ImpRitR1A.Value <> TotaleR Then
                If MsgBox("importo ritenuta " & RitR1A.Value & " errato, proseguo ugualmente ?", CType(MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, MsgBoxStyle)) = MsgBoxResult.Yes Then
                Else
                    Exit Sub
                End If
            End If

            ' Withholding B gets the same check, also based on ImportoR1.
            TotaleR = CalcoloRitenutaN(ImportoR1.Value, RitR1B.Value, db)
            If ImpRitR1B.Value <> TotaleR Then
                If MsgBox("importo ritenuta " & RitR1B.Value & " errato, proseguo ugualmente ?", CType(MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, MsgBoxStyle)) = MsgBoxResult.Yes Then
                Else
                    Exit Sub
                End If
            End If

            'Tscr1/2/3 basta che ci sia l'articolo
            TaRigheIva.Field("Articolo").Value = TaInte.Field("Articolo").Value

            'Aggiorna e scrive i dati della riga di sola iva
            TaRigheIva.AggiornaDati(Me)
            ' AggiornaDati copies the form fields into the current record and Update persists it.
            ' This must happen before the movement rebuild, which receives TaRigheIva.
            TaRigheIva.Update()

            GrigliaRigheIva.McRefresh1()
            FrameRigaIva.Visible = False

            ' The movements for this row are rebuilt from the form values with False as the second
            ' argument. The builder also receives the register, position, header account, TaInte's
            ' Articolo and the date.
            CorrispCreaMovimentiX_Nuovo(RIvaX.Value, False, ImportoR1.Value, cfpR1.Value, ContoR1.Value, ImportoR2.Value, cfpR2.Value, ContoR2.Value, ImportoR3.Value, cfpR3.Value, ContoR3.Value, RitR1A.Value, ImpRitR1A.Value, ContoRitR1A.Value, RitR1B.Value, ImpRitR1B.Value, ContoRitR1B.Value, TipoRiva, NotaVar.Value, CFPInte.Value, ContoInte.Value, DescrizioneMov.Value, ep.Value, Posi.Value, TaRigheMov, TaRigheIva, db, TaInte.Field("Articolo").Value, DtCorrisp.Value)
            GrigliaRigheMov.McRefresh1()

            ' Totals are recomputed only after both tables have changed.
            Tot()

            PNuovaRiga.Focus()

            ' The date is kept in DtCorrispR only after a successful save.
            DtCorrispR = DtCorrisp.Value
        End If
    End Sub

    Private Sub pEliminaRiga_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pEliminaRiga.Click
        ' The current row is deleted first, with no validation or confirmation, and the movement
        ' builder runs afterwards.
        TaRigheIva.Delete()
        GrigliaRigheIva.McRefresh1()
        FrameRigaIva.Visible = False

        ' The builder is called with True as the second argument and with the values still held by
        ' the hidden row fields, including Posi.
        CorrispCreaMovimentiX_Nuovo(RIvaX.Value, True, ImportoR1.Value, cfpR1.Value, ContoR1.Value, ImportoR2.Value, cfpR2.Value, ContoR2.Value, ImportoR3.Value, cfpR3.Value, ContoR3.Value, RitR1A.Value, ImpRitR1A.Value, ContoRitR1A.Value, RitR1B.Value, ImpRitR1B.Value, ContoRitR1B.Value, TipoRiva, NotaVar.Value, CFPInte.Value, ContoInte.Value, DescrizioneMov.Value, ep.Value, Posi.Value, TaRigheMov, TaRigheIva, db, TaInte.Field("aRTICOLO").Value, DtCorrisp.Value)
        GrigliaRigheMov.McRefresh1()

        ' Totals are refreshed after both the deletion and the movement rebuild.
        Tot()

        PNuovaRiga.Focus()
    End Sub
#End Region

End Class
