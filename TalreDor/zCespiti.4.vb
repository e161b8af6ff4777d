' Runs the automatic calculation of depreciation quotas, category by category, and handles editing
' of an asset's movement rows. The automatic pass reuses the same row-entry path a user follows.
' SettaDati loads an asset, SettaDatiRiga opens a new row and pre-selects a causale, and the
' confirm routines save it, all inside one database transaction. That transaction is rolled back
' for a simulated run and committed for a definitive one. NuovaRiga tells SettaDatiRiga whether
' TaRigheMov holds a new or an existing row, and OperazAutomInCorso marks that the batch is
' running.
Imports MdbSQL

Partial Public Class zCespiti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Walks the categories in code order, and for each one its assets in code order. Each asset
    ''' that is not revalued gets a new row from SettaDatiRiga. That row is confirmed and its
    ''' Importo400 added to the category total only when it came out with causale 400 for the chosen
    ''' year. Otherwise the row is discarded and the form is reset with VideataIniziale(1).
    ''' </summary>
    Private Sub pCalocoAutoQuote_Click(sender As System.Object, e As System.EventArgs) Handles pCalocoAutoQuote.Click
        ' y collects the whole report text: FunzioniComuni.CC appends to it and SalvaReport saves
        ' it at the end.
        Dim y As String = ""
        If AnnoCalcAut.Value = 0 Then
            MsgBox("inserire 'anno calcolo automatico quote'")
            Exit Sub
        End If
        If LabelUltAnno.Text <> "mai stampato" Then
            ' Both sides are strings, so this is a text comparison; for four-digit years it orders
            ' like numbers, e.g. 2023 against "2022" passes while 2022 against "2022" is refused.
            If AnnoCalcAut.Value.ToString <= LabelUltAnno.Text Then
                MsgBox("Bisogna selezionare anno superiore all'ultimo anno già stampato definitivamente sul registro cespiti", MsgBoxStyle.Information)
                Exit Sub
            End If
        End If

        TabControlInserimentoDati.Visible = False
        Dim T As String = "Procedo con il calcolo automatico quote ammortamento "
        If OptSimulata.Checked = True Then
            T = T & " simulato "
        Else
            T = T & "DEFINITIVO"
        End If
        LabelOperazAutomInCorso.Visible = True
        LabelOperazAutomInCorso.Text = "calcolo quote ammortamento in corso ..."
        ' Set before any row is opened; SettaDatiRiga shows its warning box only while this flag
        ' is False.
        OperazAutomInCorso = True

        ' Every change made by the loop below sits in this transaction; the option buttons at the
        ' end decide rollback or commit, so a simulated run still produces the full report but
        ' leaves the data unchanged.
        db.TransactionBegin()
        Me.Cursor = Cursors.WaitCursor

        FunzioniComuni.CC(y, "Calcolo automatico quote ammortamento anno " & AnnoCalcAut.Value.ToString)

        If OptSimulata.Checked = True Then
            FunzioniComuni.CC(y, "operazione SIMULATA")
        Else
            FunzioniComuni.CC(y, "operazione DEFINITIVA")
        End If

        Dim Sql As String = "select * from CategorieCespiti "
        Sql = Sql & " order by cod"

        Dim TaCat As New Recordset
        TaCat.Open(db, Sql, False, "", Nothing, False, True, Nothing, 30)
        Dim TotCat As Decimal
        Do While Not TaCat.NoMatch

            TotCat = 0
            Dim Trovato As Boolean = False
            Dim RsCesp As New Recordset
            ' Assets are fetched per category, so an asset whose category code has no row in
            ' CategorieCespiti is never visited.
            Sql = "select * from cespiti Where " & Ge.Cw("Categoria", "=", TaCat.Field("cod").Value)
            Sql = Sql & " order by cod"

            RsCesp.Open(db, Sql, False, "", Nothing, False, True, Nothing, 30)
            Do While Not RsCesp.NoMatch
                Dim CodCesp As String
                CodCesp = RsCesp.Field("cod").Value
                Rt1.Value = RsCesp.Field("cod").Value
                NuovoDoc = False

                SettaDati()

                ' Revalued assets get no calculated row: they are only logged as needing a manual
                ' quota, and the form is reset.
                If CeRival.Value = False Then
                    TaRigheMov.AddNew()
                    NuovaRiga = True

                    SettaDatiRiga()

                    ' SettaDatiRiga leaves causale 400 only for an asset that is not dismissed,
                    ' not fully depreciated, already has a 100 row and is not flagged NoAmm; the
                    ' year check further requires the row year to equal the requested year.
                    If Causale.Value = "400" And AnnoRiga.Value = AnnoCalcAut.Value Then
                        If Trovato = False Then
                            Trovato = True
                        End If
                        FunzioniComuni.CC(y, "----------------------------------------------------------------------------------------")
                        FunzioniComuni.CC(y, "cod." + Cod.Value + " " + Descrizione.Value + " cat. " + Categoria.Value)
                        FunzioniComuni.CC(y, "perc." & Perc.Value.ToString & " quota.amm." & Importo400.Value.ToString)

                        ' TotCat is reset for each category; e.g. two assets with quotas 150 and
                        ' 250 give a category total of 400.
                        TotCat = TotCat + Importo400.Value

                        ' The row is confirmed first and then the whole document, both writing
                        ' inside the open transaction.
                        ConfermaRigaXClick()
                        ConfermaClick()

                    Else
                        ' Row not applicable: drop the pending new row, release the recordsets and
                        ' return the form to its starting screen before the next asset is loaded.
                        EliminaRigaXClick()
                        TaInte.Dispose()
                        TaRigheMov.Dispose()

                        VideataIniziale(1)
                    End If
                Else
                    'cespite rivalutato, bisogna inserire manualmente la quota di amm.to
                    FunzioniComuni.CC(y, "----------------------------------------------------------------------------------------")
                    FunzioniComuni.CC(y, "cod." + Cod.Value + " " + Descrizione.Value + " cat. " + Categoria.Value)
                    FunzioniComuni.CC(y, "Cespite RIVALUTATO: bisogna inserire manualmente la quota amm.to")

                    TaInte.Dispose()
                    TaRigheMov.Dispose()

                    VideataIniziale(1)
                End If

                RsCesp.MoveNext()
            Loop
            RsCesp.Dispose()

            ' Categories where no quota was calculated print no total line.
            If TotCat <> 0 Then
                FunzioniComuni.CC(y, "----------------------------------------------------------------------------------------")
                FunzioniComuni.CC(y, "Totale categoria " + TaCat.Field("COD").Value + " quota.amm." + TotCat.ToString)
            End If

            TaCat.MoveNext()
        Loop
        TaCat.Dispose()

        FunzioniComuni.CC(y, "----------------------------------------------------------------------------------------")

        If OptSimulata.Checked = True Then
            FunzioniComuni.CC(y, "operazione SIMULATA terminata")
            db.TransactionRollback()
        Else
            FunzioniComuni.CC(y, "operazione DEFINITIVA terminata")
            db.TransactionCommit()
        End If

        Me.Cursor = Cursors.Default
        LabelOperazAutomInCorso.Visible = False
        OperazAutomInCorso = False

        ' Saved after the transaction has been closed, so the report is produced for simulated and
        ' definitive runs alike.
        FunzioniComuni.SalvaReport(y, "Calcolo automatico quote ammortamento", True)

        Rt1.Value = ""

        TabControlInserimentoDati.Visible = True
    End Sub

    Private Sub TabControlInserimentoDati_Selecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs)
        ' Cancel the event if the page `enable` property is set to False.
        If e.TabPage.Enabled = False Then
            e.Cancel = True
        End If
    End Sub

    Private Sub PSchedaAmmortamento_Click(sender As System.Object, e As System.EventArgs) Handles PSchedaAmmortamento.Click
        TabControlInserimentoDati.SelectedPage = TabDati2
    End Sub

    Private Sub Conto_zBinocolo() Handles Conto.zBinocolo
        FunzioniComuni.ContoZbinocolo(Conto, True)
    End Sub

    Private Sub Conto_zTrePtPremuto() Handles Conto.zTrePtPremuto
        FunzioniComuni.ApreAnagrafiche("P", Conto.Value, Me.MdiParent)
    End Sub

    Private Sub CausaleArt_zTrePtPremuto() Handles CausaleArt.zTrePtPremuto
        FunzioniComuni.ApreCausaliArt(CausaleArt.Value, Me.MdiParent)
    End Sub

    Private Sub DataEntrInFunz_zLeave(Valore As Object, ValorePrec As Object) Handles DataEntrInFunz.zLeave
        Dim AnnoRiga As Integer
        ' Looks up the year of the asset's causale 100 row, and zero is taken as no such row. When
        ' the row exists, the entry date may only change within that year. E.g. a 100 row in 2021
        ' accepts 2021-03-01, but 2022-01-10 is reverted to the previous value.
        AnnoRiga = db.RicTabN("MovCesp_r", "AnnoRiga", "Causale", "100", "COD", TaInte.Field("COD").Value)
        If AnnoRiga <> 0 Then
            If AnnoRiga <> Year(DataEntrInFunz.Value) Then
                MsgBox("Non si può variare l'anno della data entrata in funzione in quanto il costo originario è gia inserito", MsgBoxStyle.Information)
                DataEntrInFunz.Value = ValorePrec
            End If
        End If
    End Sub

    Private Sub NoAmm_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles NoAmm.zLeave
        ' Only the switch from amortizable to non-amortizable is checked: the asset may then keep
        ' causale 100 rows only, so any other causale restores the previous value; the opposite
        ' switch passes unchecked.
        If ValorePrec <> Valore Then
            Dim Rs2 As New Recordset
            If ValorePrec = False Then
                'era Ammortizzabile e si è deciso che è non ammortizzabile:
                'causale deve essere solo uno e deve essere la 100
                Rs2.Open(db, "select * from MovCesp_r where " & Ge.Cw("cod", "=", TaInte.Field("COD").Value) & " and " & Ge.Cw("causale", "<>", "100"), False, "", Nothing, False, False, Nothing, 30)
                If Rs2.NoMatch = False Then
                    Rs2.Dispose()
                    MsgBox("La casella 'non ammortizzabile' non si può modificare in quanto ci sono righe con causale diversa da 100", MsgBoxStyle.Information)
                    NoAmm.Value = ValorePrec
                    Exit Sub
                End If
                Rs2.Dispose()
            End If


        End If


    End Sub

    Private Sub pNuovaRigaX_Click(sender As System.Object, e As System.EventArgs) Handles PNuovaRigaX.Click
        Dim Var As Integer

        ' A row is opened only when RigaAperta returns 0; any other result leaves the current row
        ' frame as it is.
        Var = FunzioniComuni.RigaAperta(FrameRigaX, TaRigheMov, "Riga", True)
        If Var = 0 Then

            ' The category must exist before any row with amounts can be added.
            If db.Esiste("CategorieCespiti", "Cod", Categoria.Value) = False Then
                MsgBox("Per inserire righe con importi e'necessario inserire prima la categoria", MsgBoxStyle.Information)
                Exit Sub
            End If
            TaRigheMov.AddNew()
            NuovaRiga = True

            SettaDatiRiga()
        End If
    End Sub

    Private Sub GrigliaRigheX_Trovato(ID As Long) Handles GrigliaRigheX.Trovato
        Dim Var As Integer

        Var = FunzioniComuni.RigaAperta(FrameRigaX, TaRigheMov, "Riga", True)
        If Var = 0 Then

            TaRigheMov.Find("id", ID)
            NuovaRiga = False

            SettaDatiRiga()
        End If
    End Sub

    Private Sub GrigliaSkCesp_Trovato(ID As Long) Handles GrigliaSkCesp.Trovato
        Dim RsMov As New Recordset
        ' The clicked TmpSkCesp row is read only for its Posi, which is matched to the current
        ' asset's MovCesp_r row with the same Posi; a zero Posi or no match opens nothing.
        RsMov.Open(db, "select * from TmpSkCesp where " & Ge.Cw("ID", "=", ID), False, "", Nothing, False, False, Nothing, 30)
        If RsMov.NoMatch = True Then
            MsgBox("Errore: non trovo id " & ID.ToString, MsgBoxStyle.Critical)
            RsMov.Dispose()
            Exit Sub
        End If
        Dim Posizione As Long
        Posizione = RsMov.Field("Posi").Value
        RsMov.Dispose()
        If Posizione <> 0 Then
            Dim iPos As Long

            iPos = db.RicTabN("MovCesp_r", "ID", "Posi", Posizione, "Cod", TaInte.Field("Cod").Value)
            If iPos <> 0 Then
                Dim Var As Integer
                Var = FunzioniComuni.RigaAperta(FrameRigaX, TaRigheMov, "Riga", True)
                If Var = 0 Then

                    TaRigheMov.Find("id", iPos)

                    NuovaRiga = False
                    SettaDatiRiga()
                End If
            End If

        End If
    End Sub

    Private Sub SettaDatiRiga()

        LabelIstruzRiga.zText = ""


        Causale.Value = ""
        TaRigheMov.CaricaDati(Me)

        If NuovaRiga = True Then
            ' New rows are numbered 10 past the asset's highest Posi, e.g. existing 10, 20, 30
            ' gives 40.
            Posi.Value = db.UltimoValore("MovCesp_r", "Posi", New Object() {"COD", TaInte.Field("COD").Value}, False) + 10
            FrameRigaX.zCaption = "Inserimento nuova riga"
        Else
            FrameRigaX.zCaption = "Modifica riga"
        End If

        If NuovaRiga = True Then
            Causale.Enabled = True
            Causale.Focus()
        Else
            Causale.Enabled = False
            PConfermaRigaX.Focus()
        End If

        ' Default causale for a new row: blank for dismissed or fully depreciated assets, 100
        ' while the asset has no original-cost row, otherwise 400 unless it is flagged
        ' non-amortizable, in which case it stays blank.
        If NuovaRiga = True Then
            If Dismesso.Value = True Or AmmCompl.Value = True Then
                Causale.Value = ""
                Causale.Focus()
            ElseIf db.Esiste("mOVcESP_R", "Causale", "100", "COD", TaInte.Field("COD").Value) = False Then
                Causale.Value = "100"
                Estremi.Value = "inserire qui estremi fattura acquisto"
                AnnoRiga.Value = Year(DataEntrInFunz.Value)
                DescrAgg.Value = ""
                ImportoAltro.Focus()
            ElseIf NoAmm.Value = False Then
                Causale.Value = "400"
                Importo400.Focus()
            End If
            ' Evaluated after the chain above, so a fully depreciated asset that is not dismissed
            ' ends up with 500 instead of blank, and focus moves to ImportoAltro.
            If Dismesso.Value = False And AmmCompl.Value = True Then
                'Cespite 100% ammortizzato
                Causale.Value = "500"
                ImportoAltro.Focus()
            End If
        End If

        If NuovaRiga = False Then
            Dim StrAmmComplDismesso As String = ""
            If AmmCompl.Value = True Then
                StrAmmComplDismesso = "con AMMORTAMENTO COMPLETATO"
            End If
            If Dismesso.Value = True Then
                If StrAmmComplDismesso <> "" Then
                    StrAmmComplDismesso = StrAmmComplDismesso & " e "
                End If
                StrAmmComplDismesso = StrAmmComplDismesso & "DISMESSO"
            End If
            ' The warning about completed or dismissed assets appears only for existing rows and
            ' only when no automatic operation is running.
            If OperazAutomInCorso = False Then
                If StrAmmComplDismesso <> "" Then
                    MsgBox("Attenzione alle variazioni: si tratta di un cespite " & StrAmmComplDismesso, MsgBoxStyle.Information)
                End If
            End If
        End If

        FrameRigaX.Visible = True

        'torno alla griglia e disabilito la griglia causa invio temp.
        GrigliaSkCesp.Enabled = False
        GrigliaSkCesp.ForeColor = Color.Gray

    End Sub


    Private Sub PConfermaRigaX_Click(sender As System.Object, e As System.EventArgs) Handles PConfermaRigaX.Click
        ConfermaRigaXClick()
    End Sub
End Class
