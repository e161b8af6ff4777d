' Maintains payment-term codes, each a header record in TaInte with its instalment rows in
' TaRigheX (table Pagamento_R), shown in GrigliaRigheX and edited one at a time in FrameRigaX. A
' row edit runs from pNuovaRigaX or a grid pick, through SettaDatiRiga (loads or presets the
' fields), to PConfermaRigaX (validates, writes the row, rebuilds the extended description).
' NuovaRiga is set by the openers and read by SettaDatiRiga; CalcolaPerc moves the TaRigheX
' cursor, so callers reposition afterwards. PConferma checks the percentage totals and references,
' moves the rows to the final code, saves the header and commits. PElimina commits a deletion or
' rolls back a new entry, and pEseguiTest previews due dates and amounts.
Imports SelriTix
Imports BrariZa
Imports MdbSQL

Partial Public Class zCodiciPagamento
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Table name used for the lock and the code-existence check in PConferma; the SQL strings
    ''' elsewhere spell the table names out literally.
    ''' </summary>
    Private Const Tabe As String = "Pagamento"

    Private Sub pDuplica_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pDuplica.Click

        Dim Rs As Recordset
        If Rt1.Value = "" Then
            MsgBox("Selezionare un codice", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Starts a new record first, then fills it from the selected code, so the copy is saved as
        ' a new entry rather than over the source.
        PNuovo.PerformClick()
        TabInserimentoDati.zText = CStr("Duplicazione " + Rt1.Value)

        Rs = New Recordset
        Rs.Open(db, "Select * from Pagamento where " & Ge.Cw("Cod", "=", Rt1.Value), True, "", Nothing, False, False, Nothing, 30)

        ' Cod is copied too; PConferma rejects a code already in Pagamento when it differs from
        ' the record's stored code, so the copy normally needs a new code before it can be saved.
        Cod.Value = Rs("COD").Value
        Fisso.Value = Rs("Fisso").Value
        Descrizione.Value = Rs("DESCRIZIONE").Value
        DescrPerFat.Value = Rs("DescrPerFat").Value
        CreoRegistrazPagamento.Value = Rs("CreoRegistrazPagamento").Value
        Conto.Value = Rs("Conto").Value
        CausaleArt.Value = Rs("CausaleArt").Value
        CausaleArtNotaVar.Value = Rs("CausaleArtNotaVar").Value
        PercImporto.Value = Rs("PercImporto").Value
        ModoPagamentoTaInte.Value = Rs("ModoPagamento").Value

        Iban.Value = Rs("Iban").Value
        Banca.Value = Rs("Banca").Value
        Bic.Value = Rs("Bic").Value
        DescrizioneEstesa.Value = Rs("DescrizioneEstesa").Value
        Label15.zText = DescrizioneEstesa.Value


        Rs.Dispose()

        Rs = New Recordset
        ' Rows are read in posi order so the copies keep the source's sequence of instalments.
        Rs.Open(db, "Select * from Pagamento_R  where " & Ge.Cw("Cod", "=", Rt1.Value) & " order by posi", False, "", Nothing, False, False, Nothing, 30)

        Do Until Rs.NoMatch
            TaRigheX.AddNew()
            ' Copied rows get a blank Cod; on save, PConferma rewrites the code on pagamento_r
            ' rows that carry TaInte's stored code.
            TaRigheX("Cod").Value = ""
            TaRigheX("Rata").Value = Rs("Rata").Value
            TaRigheX("Posi").Value = Rs("Posi").Value
            TaRigheX("Tipo").Value = Rs("Tipo").Value
            TaRigheX("PercImporto").Value = Rs("PercImporto").Value
            TaRigheX("DopoMesi").Value = Rs("DopoMesi").Value
            TaRigheX("DopoGiorni").Value = Rs("DopoGiorni").Value
            TaRigheX("DataFattura").Value = Rs("DataFattura").Value
            TaRigheX("FineMese").Value = Rs("FineMese").Value
            TaRigheX("GiornoFisso").Value = Rs("GiornoFisso").Value

            TaRigheX("ggFisso").Value = Rs("ggFisso").Value
            TaRigheX("Dagg").Value = Rs("Dagg").Value
            TaRigheX("Damm").Value = Rs("Damm").Value
            TaRigheX("Aagg").Value = Rs("Aagg").Value
            TaRigheX("Aamm").Value = Rs("Aamm").Value
            TaRigheX("GgSpost").Value = Rs("GgSpost").Value
            TaRigheX("NUM").Value = Rs("NUM").Value
            TaRigheX("Descrizione").Value = Rs("Descrizione").Value

            TaRigheX("Dagg2").Value = Rs("Dagg2").Value
            TaRigheX("Damm2").Value = Rs("Damm2").Value
            TaRigheX("Aagg2").Value = Rs("Aagg2").Value
            TaRigheX("Aamm2").Value = Rs("Aamm2").Value
            TaRigheX("Ggspost2").Value = Rs("Ggspost2").Value

            TaRigheX("ModoPagamento").Value = Rs("ModoPagamento").Value
            TaRigheX("Fisso").Value = Rs("Fisso").Value

            TaRigheX.Update()

            Rs.MoveNext()
        Loop

        Rs.Dispose()
        ' Redraws the grid once after all rows are added instead of once per row.
        GrigliaRigheX.McRefresh1(False)

    End Sub

    Private Sub TabControlInserimentoDati_Selecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs)
        'TabPages are disabled using e.Cancel = True
        If Not e.TabPage.Enabled Then e.Cancel = True
    End Sub

    Private Sub pNuovaRigaX_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PNuovaRigaX.Click

        ' The same RigaAperta guard runs before every action that opens, saves or discards; a
        ' nonzero result stops the handler and leaves the open row as it is.
        If FunzioniComuni.RigaAperta(FrameRigaX, TaRigheX, "RATA", True) <> 0 Then Exit Sub

        TaRigheX.MoveLast()

        ' Caps the rows at 50, which matches the 1..50 slots pEseguiTest fills in its DtScad and
        ' ImportoScad arrays.
        If TaRigheX.RecordCount >= 50 Then
            MsgBox("Si possono iserire max 12 scadenze", MsgBoxStyle.Information)
            Exit Sub
        End If

        FrameRigaX.Visible = True
        NuovaRiga = True
        FrameTest.Visible = False
        SettaDatiRiga()


    End Sub

    Private Sub GrigliaRigheX_Trovato1(ByVal ID As Long) Handles GrigliaRigheX.Trovato

        If FunzioniComuni.RigaAperta(FrameRigaX, TaRigheX, "RATA", True) <> 0 Then Exit Sub

        FrameRigaX.Visible = True
        NuovaRiga = False
        FrameTest.Visible = False
        SettaDatiRiga(ID)

    End Sub

    ''' <summary>
    ''' ID is used only when editing (NuovaRiga False) to find the row; for a new row it is ignored
    ''' and defaults are derived from the existing rows.
    ''' </summary>
    Private Sub SettaDatiRiga(Optional ByVal ID As Long = 0)
        Dim PercRestante As Decimal
        Dim DopoMesi As Integer

        If NuovaRiga Then
            TaRigheX.Refresh()
            If Not TaRigheX.Eof Then
                ' Remaining share = 100 minus the header percentage plus all row percentages; e.g.
                ' header 0 and rows 30 and 30 give 100 - 60 = 40, and a negative result is clamped
                ' to 0.
                PercRestante = 100 - CalcolaPerc()
                If PercRestante < 0 Then PercRestante = 0

                ' CalcolaPerc leaves the cursor at Eof, so MoveLast is needed before reading the
                ' last row's Posi and DopoMesi.
                TaRigheX.MoveLast()
                Dim Po As Integer
                Po = TaRigheX("Posi").Value + 1
                DopoMesi = TaRigheX("DopoMesi").Value
                TaRigheX.AddNew()
                TaRigheX.CaricaDati(Me)
                Me.Posi.Value = Po
            Else
                TaRigheX.AddNew()
                TaRigheX.CaricaDati(Me)
                Me.Posi.Value = 1
                ' With no rows yet the new row is position 1 and gets whatever the header
                ' percentage leaves; e.g. header 20 gives 80.
                PercRestante = 100 - Me.PercImporto.Value
            End If
        Else
            TaRigheX.Find("id", ID)
            TaRigheX.CaricaDati(Me)
        End If
        If NuovaRiga Then
            Me.FineMese.Value = True
            ' Each new instalment falls one month after the previous last one: last DopoMesi 2
            ' gives 3, and the first row gets 1 because the local DopoMesi stays 0.
            Me.DopoMesi.Value = DopoMesi + 1
            Me.Tipo.Value = "01"
            Me.PercImporto_r.Value = PercRestante

        End If

        ' Combo indexes equal the stored month values; setting them raises SelectedIndexChanged,
        ' which writes the same value back to the field.
        ComboMesi.SelectedIndex = Me.DopoMesi.Value

        ComboDamm.SelectedIndex = Me.Damm.Value
        ComboDamm2.SelectedIndex = Me.Damm2.Value
        ComboAamm.SelectedIndex = Me.Aamm.Value
        ComboAamm2.SelectedIndex = Me.Aamm2.Value

        Rata.Value = Me.Posi.Value

        FrameRigaX.Visible = True
        FrameTest.Visible = False
    End Sub

    Private Sub PConfermaRigaX_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PConfermaRigaX.Click

        ' Stops when VerificaPosiDoppia reports a clash between the entered position and the
        ' current row's.
        If TaRigheX.VerificaPosiDoppia(Me.Posi.Value, TaRigheX("posi").Value) Then
            Exit Sub
        End If
        ' At least one date basis must be chosen; the zChange handlers below keep at most one of
        ' the three set.
        If Me.DataFattura.Value = False And Me.FineMese.Value = False And Me.GiornoFisso.Value = False Then
            MsgBox("Selezionare almeno una opzione: Data fattura, Fine mese o Giorno fisso.")
            Exit Sub
        End If
        ' 0 is the "no day" value (ControllaGiorno also resets out-of-range entries to 0), so a
        ' fixed-day row needs a real day.
        If Me.GiornoFisso.Value = True And Me.GGFisso.Value = 0 Then
            MsgBox("Selezionando giorno fisso bisogna anche impostare il giorno del mese (1-31).")
            Exit Sub
        End If


        If Me.PercImporto_r.Value = 0 Then
            MsgBox("inserire % importo corretta", MsgBoxStyle.Information)
            Exit Sub
        End If

        CreaDescrizioneRate()
        ' The row takes the header's stored code, not the Cod field, so rows stay tied to TaInte
        ' until PConferma moves them to the new code.
        TaRigheX("Cod").Value = TaInte("Cod").Value

        TaRigheX.AggiornaDati(Me)
        TaRigheX.Update()

        GrigliaRigheX.McRefresh1(False)
        FrameRigaX.Visible = False
        FrameTest.Visible = True
        ' The extended description lists the rows, so it is rebuilt after every row save or
        ' delete.
        CreaDescrizioneEstesa()

    End Sub

    Private Sub pEliminaRigaX_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pEliminaRigaX.Click
        TaRigheX.Delete()
        GrigliaRigheX.McRefresh1(False)
        FrameRigaX.Visible = False
        FrameTest.Visible = True
        CreaDescrizioneEstesa()
    End Sub

    ''' <summary>
    ''' Returns the header percentage plus every row's PercImporto and leaves the cursor at Eof;
    ''' with no rows it returns the header value alone.
    ''' </summary>
    Private Function CalcolaPerc() As Decimal
        Dim PercImporto As Decimal
        PercImporto = Me.PercImporto.Value
        TaRigheX.MoveLast()
        If TaRigheX.RecordCount = 0 Then
            Return PercImporto
        End If

        TaRigheX.Refresh()
        Do Until TaRigheX.Eof
            PercImporto = PercImporto + TaRigheX("PercImporto").Value
            TaRigheX.MoveNext()
        Loop
        Return PercImporto
    End Function

    Private Sub pEseguiTest_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pEseguiTest.Click
        Dim Cont As Integer
        Dim Perc As Decimal
        Dim Totale As Decimal
        Dim DtScad(50) As DateTime
        Dim ImportoScad(50) As Decimal


        Cont = 0
        TaRigheX.Refresh()
        ' Each row's amount is Importo * PercImporto / 100, e.g. 1000 at 30 gives 300; its due
        ' date comes from CalcoloDataScad on the current row and the test invoice date DtFat2.
        Do Until TaRigheX.Eof
            Cont = Cont + 1
            Perc = TaRigheX("PercImporto").Value
            ImportoScad(Cont) = (Me.Importo.Value * Perc) / 100
            Totale = Totale + ImportoScad(Cont)
            DtScad(Cont) = FunzioniComuni.CalcoloDataScad(TaRigheX, Me.DtFat2.Value)
            TaRigheX.MoveNext()
        Loop

        ListBox1.Items.Clear()
        Totale = 0
        ' The To bound is evaluated once, so Cont runs from 1 to the row count found above; with
        ' no rows only "tot. 0" is listed.
        For Cont = 1 To Cont
            Totale = Totale + ImportoScad(Cont)
            ListBox1.Items.Add(DtScad(Cont) & "  " & ImportoScad(Cont))
        Next
        ListBox1.Items.Add("tot. " & Totale)
    End Sub


    Private Sub PConferma_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PConferma.Click
        Dim Tot As Decimal
        Dim PercImporto As Decimal

        If FunzioniComuni.RigaAperta(FrameRigaX, TaRigheX, "RATA", True) <> 0 Then Exit Sub

        If Cod.Value = "" Then
            FunzioniComuni.MsgBlu(Cod, "Inserire il codice", Me, 0, 0)
            Exit Sub
        End If

        ' When the payment creates its own accounting entry, the header percentage must be between
        ' 1 and 100.
        If Me.CreoRegistrazPagamento.Value = True Then
            If Me.PercImporto.Value < 1 Or Me.PercImporto.Value > 100 Then
                FunzioniComuni.MsgBlu(Me.PercImporto, "Registrazione contabile del pagamento: la percentuale importo non è corretta", Me, 0, 0)
                Exit Sub
            End If
        End If

        Tot = CalcolaPerc()
        ' The combined header and row percentage must be exactly 0 or 100: rows 50+50 pass, 50+30
        ' (80) is rejected.
        If Tot <> 0 And Tot <> 100 Then
            MsgBox("la percentuale importo non è corretta", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Tot = 0 Then
            ' Only a warning; a 0% code is still saved.
            MsgBox("Questo codice pagamento, in fase di registrazione fatture, non crea la scrittura contabile del pagamento e non crea le scadenze", MsgBoxStyle.Information)
        End If

        If Conto.Value <> "" Then
            If Not FunzioniComuni.EsisteConto("P", Conto, db, Me, 0, 0, True) Then
                Conto.Focus()
                Exit Sub
            End If
        End If


        If CausaleArt.Value <> "" Then

            If Not db.Esiste("CAUSALIART", "COD", CausaleArt.Value) Then
                FunzioniComuni.MsgBlu(CausaleArt, "causale non esistente", Me, 0, 0)
                Exit Sub
            End If

        End If

        PercImporto = CalcolaPerc()
        If PercImporto <> 0 And PercImporto <> 100 Then
            MsgBox("la percentuale impostata sulle rate o sui dati registrazione pagamento è errata", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Me.Descrizione.Value = "" Then
            CreaDescrizione()
        End If

        If Me.DescrPerFat.Value = "" Then
            Me.DescrPerFat.Value = Me.Descrizione.Value
        End If


        CreaDescrizioneEstesa()

        ' The table is locked before the uniqueness check so the check and the save see the same
        ' data; each early exit below unlocks it again.
        db.LockTabella(Tabe)

        ' Checks run only when the code changes: the new code must not exist, and a code already
        ' used in anagrafiche or articoli cannot be renamed.
        If Cod.Value <> TaInte("cod").Value Then
            If db.Esiste(Tabe, "cod", Cod.Value) Then
                FunzioniComuni.MsgBlu(Cod, "E' stato inserito un codice già esistente", Me, 0, 0)
                db.UnLockTabella(Tabe)
                Exit Sub
            End If
            If IntegritaReferenziale() Then
                db.UnLockTabella(Tabe)
                Cod.Focus()
                Exit Sub
            End If
        End If

        ' Moves the instalment rows from the record's stored code to the entered code before the
        ' header is saved with it.
        db.Execute("update pagamento_r set " & Ge.Cw("COD", "=", Cod.Value) & " where " & Ge.Cw("cod", TaInte("cod").Value), True)

        ' Truncated to 248 characters plus " ECC..." (7), which totals 255.
        If Len(DescrizioneEstesa.Value) > 255 Then
            DescrizioneEstesa.Value = Mid(DescrizioneEstesa.Value, 1, 248) & " ECC..."
        End If


        TaInte.AggiornaDati(Me)
        TaInte.Update()

        TaRigheX.Dispose()

        db.TransactionCommit()
        db.UnLockTabella(Tabe)
        TaInte.Dispose()

        MsgBox("Salvato CODICE PAGAMENTO " + Cod.Value, MsgBoxStyle.Information)

        ' Cleared first so the assignment always goes from empty to the saved code, even when Rt1
        ' already held it.
        Me.Rt1.Value = ""
        Me.Rt1.Value = Cod.Value
        VideataIniziale(1)
    End Sub

    Private Sub PElimina_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PElimina.Click

        If FunzioniComuni.RigaAperta(FrameRigaX, TaRigheX, "RATA", True) <> 0 Then Exit Sub

        ' A stored code is deleted with its rows and committed; a new unsaved one is discarded by
        ' rolling back.
        If Not Me.NuovoDoc Then

            If IntegritaReferenziale() = False Then
                ' DefaultButton2 makes No the default, so pressing Enter does not delete.
                If MsgBox("CONFERMA ELIMINAZIONE CODICE PAGAMENTO " + TaInte("cod").Value + vbLf, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
                    ' GoTo Fine skips the disposal and screen reset, leaving the form on the
                    ' current record.
                    GoTo Fine
                End If

                ' Rows are removed by code before the header, then both are committed together.
                db.Delete("pagamento_r", "COD", TaInte("Cod").Value)

                TaInte.Delete()

                db.TransactionCommit()
            Else
                GoTo Fine
            End If

        Else

            If MsgBox("Conferma eliminazione nuovo inserimento CODICE PAGAMENTO", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
                GoTo Fine
            End If

            db.TransactionRollback()

        End If

        TaRigheX.Dispose()
        TaInte.Dispose()

        Me.Rt1.Value = ""

        VideataIniziale(1)
Fine:
    End Sub

    Private Function IntegritaReferenziale() As Boolean
        Dim msg As String = String.Empty

        ' A blank stored code, as on a new record, has nothing referencing it, so the check
        ' passes.
        If TaInte("cod").Value = "" Then Return False

        If db.Esiste("anagrafiche", "pagamento", TaInte("cod").Value) Then
            msg += vbLf + "- anagrafiche"
        End If

        If db.Esiste("articoli", "pagamento", TaInte("cod").Value) Then
            msg += vbLf + "- articoli contabili"
        End If

        ' The message gets one line for each table that uses the code; True means the change or
        ' delete must be refused.
        If msg <> "" Then
            MsgBox("il codice non si può modificare o eliminare perchè è stato utilizzato in:" & msg, MsgBoxStyle.Exclamation)
            Return True
        End If

        Return False
    End Function


    Private Sub ComboMesi_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboMesi.SelectedIndexChanged
        Me.DopoMesi.Value = ComboMesi.SelectedIndex
    End Sub

    Private Sub ComboDamm_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboDamm.SelectedIndexChanged
        Me.Damm.Value = ComboDamm.SelectedIndex
    End Sub

    Private Sub ComboDamm2_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboDamm2.SelectedIndexChanged
        Me.Damm2.Value = ComboDamm2.SelectedIndex
    End Sub

    Private Sub ComboAamm_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboAamm.SelectedIndexChanged
        Me.Aamm.Value = ComboAamm.SelectedIndex
    End Sub

    Private Sub ComboAamm2_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboAamm2.SelectedIndexChanged
        Me.Aamm2.Value = ComboAamm2.SelectedIndex
    End Sub

    ''' <summary>
    ''' The three date options exclude each other: setting one true clears the other two. Clearing
    ''' them fires their own zChange, but those act only on True, so nothing loops.
    ''' </summary>
    Private Sub DataFattura_zChange(ByVal Valore As Object, ByVal ValorePrec As Object) Handles DataFattura.zChange
        If Me.DataFattura.Value = True Then
            Me.FineMese.Value = False
            Me.GiornoFisso.Value = False
            ' GGFisso is zeroed because a day only applies with GiornoFisso; GiornoFisso_zChange
            ' leaves it for the user to fill.
            Me.GGFisso.Value = 0
        End If
    End Sub

    Private Sub FineMese_zChange(ByVal Valore As Object, ByVal ValorePrec As Object) Handles FineMese.zChange
        If Me.FineMese.Value = True Then
            Me.DataFattura.Value = False
            Me.GiornoFisso.Value = False
            Me.GGFisso.Value = 0
        End If
    End Sub

    Private Sub GiornoFisso_zChange(ByVal Valore As Object, ByVal ValorePrec As Object) Handles GiornoFisso.zChange
        If Me.GiornoFisso.Value = True Then
            Me.FineMese.Value = False
            Me.DataFattura.Value = False
        End If
    End Sub

    ''' <summary>
    ''' Late-bound so every day field can share it; any value outside 0..31 becomes 0, e.g. typing
    ''' 35 leaves 0.
    ''' </summary>
    Private Sub ControllaGiorno(ByVal Giorno As Object)
        If Giorno.value < 0 Or Giorno.value > 31 Then
            Giorno.value = 0
        End If
    End Sub

    Private Sub GGFisso_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GGFisso.KeyUp
        ControllaGiorno(GGFisso)
    End Sub

    Private Sub DaGG_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DaGG.KeyUp
        ControllaGiorno(DaGG)
    End Sub

    Private Sub DaGG2_KeyUp1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DaGG2.KeyUp
        ControllaGiorno(DaGG2)
    End Sub

    Private Sub AaGG_KeyUp1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles AaGG.KeyUp
        ControllaGiorno(AaGG)
    End Sub

    Private Sub AaGG2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles AaGG2.KeyUp
        ControllaGiorno(AaGG2)
    End Sub

    Private Sub GGSpost_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GGSpost.KeyUp
        ' The shift-day fields go through the same 0..31 limit as the calendar-day fields.
        ControllaGiorno(GGSpost)
    End Sub

    Private Sub GGSpost2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GGSpost2.KeyUp
        ControllaGiorno(GGSpost2)
    End Sub


End Class
