' Handles the asset form's movement-row logic and its save and delete actions. Choosing a causale
' reshapes the row fields, and for a new row it proposes the row year; for causale 400 it also
' computes the amount through CalcolaImporto. Confirm validates the header, moves the MovCesp_r
' rows to a changed code and saves, while delete removes the asset and its rows or discards a new
' one. Both actions stop when RigaAperta returns True, and they commit or roll back only when
' OperazAutomInCorso is False. Legge_UltimiAnni derives per-causale row years into the Anno
' controls and UltAnno.
Imports BrariZa.DllAnag
Imports File = System.IO.File
Imports BrariZa.Extensions
Partial Public Class zCespiti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reconfigures the row panel after the causale changes: it sets the instruction text, decides
    ''' which amount control holds the row amount and which extra fields are visible, and for a new
    ''' row proposes AnnoRiga.
    ''' </summary>
    Private Sub CausaleTrovato()
        Select Case Causale.value
            Case "100"
                LabelIstruzRiga.zText = "causale 100: Inserire l'importo ammortizzabile, se non ammortizzabile al 100% mettere in 'note' il costo totale."
                LabelIstruzRiga.zText &= " Nella casella Estremi inserire i riferimenti alla fattura. "
                LabelIstruzRiga.zText &= " Se ci sono più fatture che compongono il cespite si possono inserire più righe."
            Case "300"
                LabelIstruzRiga.zText = "causale 300 dismissione parziale: inserire l'importo della cessione,"
                LabelIstruzRiga.zText &= " l'importo da stornare dal fondo e gli estremi della fattura di cessione."
            Case "200"
                LabelIstruzRiga.zText = "causale 200 rivalutazione/svalutazione: inserire l'importo della rivalutazione "
                LabelIstruzRiga.zText &= "e l'eventuale importo per variare il fondo. (se svalutazione inserire il segno meno)"
            Case "390"
                LabelIstruzRiga.zText = "causale 390: serve nella fase iniziale di caricamento dei dati per inserire la somma delle quote ammortamento degli anni precedenti."
            Case "400"
                LabelIstruzRiga.zText = "causale 400: in base alla categoria viene calcolata la quota; l'importo e la % si possono forzare."
                LabelIstruzRiga.zText &= " Nelle note si può scrivere ordinario,anticipato,..."
                LabelIstruzRiga.zText &= vbLf & "Si può suddividere la quota totale in più righe."
            Case "500"
                LabelIstruzRiga.zText = "causale 500: dismissione (vendita) del bene: inserire l'importo e gli estremi della fattura. "
                LabelIstruzRiga.zText &= "Il progamma calcolerà la munusvalenza o plusavalenza."
        End Select
        ' The caption is "Importo " followed by the result of db.RicTabN for the chosen causale.
        ImportoAltro.zCaption = "Importo " + db.RicTabN("CausaliCespiti", "descrizione", "cod", Causale.value)
        ' Importo is copied into Importo400 for causale 400 and into ImportoAltro otherwise, and
        ' the other one is zeroed, so only one control carries the amount at a time.
        If Causale.value = "400" Then
            PanelImporto400.Visible = True
            Importo400.value = Importo.value
            ImportoAltro.Visible = False
            ImportoAltro.value = 0
            ' The percentage and the recalculate button appear only on a new row with CeRival
            ' False; on existing rows the amount is kept as entered.
            If NuovaRiga And CeRival.value = False Then
                Perc.Visible = True
                pCalcolaImporto.Visible = True
            Else
                Perc.Visible = False
                pCalcolaImporto.Visible = False
            End If
        Else
            PanelImporto400.Visible = False
            Importo400.value = 0
            ImportoAltro.Visible = True
            ImportoAltro.value = Importo.value
        End If
        ' StornoFondoDismParz is hidden first, then shown with a different caption for 300 (fund
        ' reversal on partial disposal) or 200 (fund variation).
        StornoFondoDismParz.Visible = False
        If Causale.value = "300" Then
            StornoFondoDismParz.Visible = True
            StornoFondoDismParz.zCaption = "importo da stornare dal fondo"
        End If
        If Causale.value = "200" Then
            StornoFondoDismParz.Visible = True
            StornoFondoDismParz.zCaption = "importo variazione fondo"
        End If
        ImportoAgFisc.Visible = False
        If Causale.value = "400" Or Causale.value = "390" Then
            ImportoAgFisc.Visible = True
        End If
        StornoCostoStorico.Visible = False
        If Causale.value = "300" Then
            StornoCostoStorico.Visible = True
        End If
        ' AnnoRiga for a new row is one past the latest 400 year, falling back to 390, then to the
        ' 100 year, then to the entry-into-service year. It is then raised to any later 300 or 200
        ' year. Example: 400 rows up to year N give N+1, but a 300 row at N+3 makes it N+3.
        If NuovaRiga Then
            Dim AnnoRigaM, AnnoRigaD, AnnoRigaR As Integer
            AnnoRigaM = db.UltimoValore("MovCesp_r", "AnnoRiga", "Causale", "100", "COD", TaInte.Field("COD").Value)
            AnnoRigaD = db.UltimoValore("MovCesp_r", "AnnoRiga", "Causale", "300", "COD", TaInte.Field("COD").Value)
            AnnoRigaR = db.UltimoValore("MovCesp_r", "AnnoRiga", "Causale", "200", "COD", TaInte.Field("COD").Value)
            Dim Anno390, Anno400, Anno500 As Integer
            Anno390 = db.UltimoValore("MovCesp_r", "AnnoRiga", "Causale", "390", "COD", TaInte.Field("COD").Value)
            Anno400 = db.UltimoValore("MovCesp_r", "AnnoRiga", "Causale", "400", "COD", TaInte.Field("COD").Value)
            Anno500 = db.UltimoValore("MovCesp_r", "AnnoRiga", "Causale", "500", "COD", TaInte.Field("COD").Value)
            If Anno400 = 0 Then
                Anno400 = Anno390
            End If
            If Anno400 = 0 Then
                AnnoRiga.value = AnnoRigaM
            Else
                AnnoRiga.value = Anno400 + 1
            End If
            If AnnoRiga.value = 0 Then
                AnnoRiga.value = Year(DataEntrInFunz.value)
            End If
            If AnnoRigaD > AnnoRiga.value Then
                AnnoRiga.value = AnnoRigaD
            End If
            If AnnoRigaR > AnnoRiga.value Then
                AnnoRiga.value = AnnoRigaR
            End If


            If Causale.value = "400" Then
                CalcolaImporto()
                Importo400.Focus()
            End If
            ' Estremi is kept for 400, which CalcolaImporto has just filled, and for 100. For
            ' every other causale it is cleared so that a new row does not inherit it.
            If Causale.value <> "400" And Causale.value <> "100" Then
                Estremi.value = ""
            End If
        End If
    End Sub
    Private Sub pCalcolaImporto_Click(sender As Object, e As EventArgs) Handles pCalcolaImporto.Click
        CalcolaImporto()
    End Sub
    ''' <summary>
    ''' Computes the causale-400 quota into Importo400 from LeggeCosto and Perc, capped by Residuo.
    ''' It does nothing for other causali and stops with a message when Categoria is not in
    ''' CategorieCespiti.
    ''' </summary>
    Private Sub CalcolaImporto()
        If Causale.value = "400" Then
            If db.Esiste("CategorieCespiti", "Cod", Categoria.value) = False Then
                MsgBox("Per calcolare l'importo e'necessario inserire la categoria", vbInformation)
            Else
                Dim Costo As Decimal
                Costo = LeggeCosto()
                Dim wInfo As String = ""
                ' The 516.46 shortcut applies only in the entry-into-service year and only with a
                ' nonzero cost. If the user declines, the normal percentage calculation runs.
                If Costo <> 0 And Costo <= 516.46 And AnnoRiga.value = Year(DataEntrInFunz.value) Then
                    If MsgBox("Il bene è di importo fino ad euro 516.46, applico la percentuale 100%", vbYesNo) = vbYes Then
                        Perc.value = 100
                        Estremi.value = " bene < €516.46 100%"
                        Importo400.value = Costo
                        Exit Sub
                    End If
                End If
                ' A Perc already entered is kept, which lets the user force the rate. Only a zero
                ' Perc is read from the category: perc1 in the first year, perc afterwards.
                If Perc.value = 0 Then
                    If Year(DataEntrInFunz.value) = AnnoRiga.value Then
                        Perc.value = db.RicTabN("categoriecespiti", "perc1", "cod", Categoria.value)
                        wInfo = " primo anno"
                    Else
                        Perc.value = db.RicTabN("categoriecespiti", "perc", "cod", Categoria.value)
                        wInfo = " ordinario"
                    End If
                End If
                Importo400.value = Costo * Perc.value / 100
                Importo400.value = Arrotonda(Importo400.value, 2, 3)
                ' The quota cannot exceed Residuo, and when capped Perc is recomputed from the
                ' cost. Example: cost 10000 at 20% gives 2000, but with Residuo 1500 the amount
                ' becomes 1500 and Perc 1500/10000*10000/100 = 15.
                If Residuo.value < Importo400.value Then
                    Importo400.value = Residuo.value
                    Perc.value = Importo400.value / Costo * 10000 / 100
                    Estremi.value = Format(Perc.value, "#.#") & "%"
                Else
                    Estremi.value = Format(Perc.value, "#.#") & "%" & wInfo
                End If
                ' With CeRival True the computed quota and Estremi are discarded and the amount is
                ' left at zero.
                If CeRival.value = True Then
                    Estremi.value = ""
                    Importo400.value = 0
                End If
            End If
        End If
    End Sub
    Private Sub PConferma_Click(sender As Object, e As EventArgs) Handles PConferma.Click
        ConfermaClick()
    End Sub
    ''' <summary>
    ''' Validates the asset header in order, then saves. After the table lock, each early exit calls
    ''' UnLockTabella, so any new exit after that point must do the same.
    ''' </summary>
    Private Sub ConfermaClick()
        If RigaAperta(FrameRigaX, TaRigheMov, "Riga", True) Then Exit Sub

        If Cod.value = "" Then
            MsgBlu(Cod, "Inserire il codice", Me, 0, 0)
            Exit Sub
        End If
        If Conto.value <> "" Then
            If Not EsisteConto("P", Conto, db, Me, 0, 0, True) Then
                Conto.Focus()
                Exit Sub
            End If
        End If
        If db.Esiste("CategorieCespiti", "Cod", Categoria.value) = False Then
            MsgBox("manca categoria", vbInformation)
            Exit Sub
        End If
        If DataEntrInFunz.value = Ge.Dt010180 Then
            MsgBox("manca data entrata in funzione", vbInformation)
            Exit Sub
        End If
        ' An existing movement row requires a causale 100 row for this code in MovCesp_r.
        TaRigheMov.MoveFirst()
        If TaRigheMov.RecordCount <> 0 Then
            If db.Esiste("MovCesp_r", "Causale", "100", "COD", TaInte.Field("COD").Value) = False Then
                MsgBox("Manca la registrazione del costo originario", vbInformation)
                Exit Sub
            End If
        End If


        If CausaleArt.value <> "" Then
            If db.Esiste("CAUSALIART", "COD", CausaleArt.value) = False Then
                MsgBlu(CausaleArt, "causale non esistente", Me, 0, 0)
                Exit Sub
            End If
        End If
        db.LockTabella("Cespiti")
        ' Only a changed code is checked for duplicates and for IntegritaReferenziale, because the
        ' unchanged code already belongs to this record.
        If Cod.value <> TaInte.Field("cod").Value Then
            'Integrità referenziale su primary key
            If db.Esiste("Cespiti", "cod", Cod.value) Then
                MsgBlu(Cod, "E' stato inserito un codice già esistente", Me, 0, 0)
                db.UnLockTabella("Cespiti")
                Exit Sub
            End If
            If IntegritaReferenziale() Then
                db.UnLockTabella("Cespiti")
                Cod.Focus()
                Exit Sub
            End If
        End If
        ' MovCesp_r rows are moved from the old code to the value in Cod before the header is
        ' updated, so they stay attached to the renamed asset.
        db.Execute("update MovCesp_r set " & Ge.Cw("COD", "=", Cod.value) & " where " & Ge.Cw("Cod", TaInte.Field("Cod").Value), True)
        TaInte.AggiornaDati(Me)
        TaInte.Update()
        TaRigheMov.Dispose()
        If OperazAutomInCorso = False Then
            db.TransactionCommit()
        End If
        db.UnLockTabella("Cespiti")
        'Chiude il recordset
        TaInte.Dispose()
        If OperazAutomInCorso = False Then
            MsgBox("Salvato Cespite " + Cod.Value, vbInformation)
        End If
        ' Rt1 is cleared and then set, so the assignment of Cod always differs from the previous
        ' value before VideataIniziale(1) runs.
        Rt1.Value = ""
        Rt1.Value = Cod.Value
        VideataIniziale(1)
    End Sub
    Private Sub PElimina_Click(sender As Object, e As EventArgs) Handles PElimina.Click
        EliminaClick()
    End Sub
    ''' <summary>
    ''' Deletes an existing asset together with its MovCesp_r rows, or abandons a new one by rolling
    ''' back. In both cases the row set and header are disposed and the form returns to
    ''' VideataIniziale(1).
    ''' </summary>
    Private Sub EliminaClick()
        If RigaAperta(FrameRigaX, TaRigheMov, "Riga", True) Then Exit Sub
        If NuovoDoc = False Then
            'verificare che non sia già stato stampato definitivamente 
            If LabelUltAnno.Text <> "mai stampato" Then
                ' The check runs only when LabelUltAnno is not "mai stampato". It compares
                ' AnnoRiga and the label as text, and during an automatic operation it exits
                ' without a message.
                If AnnoRiga.value.ToString <= LabelUltAnno.Text Then
                    If OperazAutomInCorso Then Exit Sub
                    MsgBox("Non si può eliminare il cespite in quanto contiene una o più righe con anno minore o uguale all'ultimo anno già stampato definitivamente sul registro cespiti", MsgBoxStyle.Information)
                    Exit Sub
                End If
            End If
            If IntegritaReferenziale() Then Exit Sub
            If MsgBox("CONFERMA ELIMINAZIONE Cespite " + TaInte.Field("cod").Value + vbLf, MsgBoxStyle.Question + vbYesNo + vbDefaultButton2) = vbNo Then
                Exit Sub
            End If
            TaInte.Delete()
            ' Rows are deleted by Rt1.Value, while the confirmation shows TaInte's cod.
            db.Delete("MovCesp_r", "COD", Rt1.Value)
            TaRigheMov.Dispose()
            If OperazAutomInCorso = False Then
                db.TransactionCommit()
            End If
        Else
            If MsgBox("Conferma eliminazione nuovo inserimento Cespite", MsgBoxStyle.Question + vbYesNo + vbDefaultButton2) = vbNo Then
                Exit Sub
            End If
            TaRigheMov.Dispose()
            If OperazAutomInCorso = False Then
                db.TransactionRollback()
            End If
        End If
        TaInte.Dispose()
        Rt1.Value = ""
        VideataIniziale(1)
    End Sub
    ''' <summary>
    ''' Returns True, after showing the list in msg, when msg is not empty. An empty header cod
    ''' returns False at once.
    ''' </summary>
    Private Function IntegritaReferenziale() As Boolean
        Dim msg As String = String.Empty

        If TaInte.Field("cod").Value = "" Then Return False

        If msg <> "" Then
            MsgBox("il codice non si può modificare o eliminare perchè è stato utilizzato in:" & msg, MsgBoxStyle.Exclamation)
            IntegritaReferenziale = True
        Else
            IntegritaReferenziale = False
        End If
    End Function
    ''' <summary>
    ''' Fills UltAnno and the Anno100 through Anno500 controls from the MovCesp_r years for this
    ''' code. UltAnno is the later of the 500 year and the 400 year (390 when there is no 400 row).
    ''' It falls back to the 100 year and is then raised by the 300 and 200 years. Example: 400 at N
    ''' and 500 at N+1 give N+1, and a 200 row at N+2 raises it to N+2.
    ''' </summary>
    Private Sub Legge_UltimiAnni()
        Dim AnnoRigaM, AnnoRigaD, AnnoRigaR As Integer

        AnnoRigaM = db.UltimoValore("MovCesp_r", "AnnoRiga", "Causale", "100", "COD", TaInte.Field("COD").Value)
        AnnoRigaD = db.UltimoValore("MovCesp_r", "AnnoRiga", "Causale", "300", "COD", TaInte.Field("COD").Value)
        AnnoRigaR = db.UltimoValore("MovCesp_r", "AnnoRiga", "Causale", "200", "COD", TaInte.Field("COD").Value)
        Dim AnnoRiga390, AnnoRiga400, AnnoRiga500 As Integer
        AnnoRiga390 = db.UltimoValore("MovCesp_r", "AnnoRiga", "Causale", "390", "COD", TaInte.Field("COD").Value)
        AnnoRiga400 = db.UltimoValore("MovCesp_r", "AnnoRiga", "Causale", "400", "COD", TaInte.Field("COD").Value)
        AnnoRiga500 = db.UltimoValore("MovCesp_r", "AnnoRiga", "Causale", "500", "COD", TaInte.Field("COD").Value)

        If AnnoRiga400 = 0 Then
            AnnoRiga400 = AnnoRiga390
        End If
        UltAnno.value = 0
        If AnnoRiga500 > AnnoRiga400 Then
            UltAnno.value = AnnoRiga500
        Else
            UltAnno.value = AnnoRiga400
        End If
        If UltAnno.value = 0 Then
            UltAnno.value = AnnoRigaM
        End If
        If AnnoRigaD > UltAnno.value Then
            UltAnno.value = AnnoRigaD
        End If
        If AnnoRigaR > UltAnno.value Then
            UltAnno.value = AnnoRigaR
        End If
        Anno100.value = AnnoRigaM
        Anno300.value = AnnoRigaD
        Anno200.value = AnnoRigaR
        Anno390.value = AnnoRiga390
        ' Anno400 receives the 390 fallback, not only a real causale-400 year.
        Anno400.value = AnnoRiga400
        Anno500.value = AnnoRiga500
    End Sub

End Class
