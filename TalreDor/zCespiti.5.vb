' Validates, saves and deletes the movement rows of one fixed asset, held in table MovCesp_r under
' the asset's COD. ConfermaRigaXClick checks the edited row against the last year printed on the
' register, the asset's flags and the asset's other rows before writing it through TaRigheMov.
' EliminaRigaXClick and the bulk delete remove rows. After each save or delete they refresh the
' row grid, hide FrameRigaX, re-enable GrigliaSkCesp, and then call Legge_UltimiAnni and
' RiepilogoAmm for UltAnno. While OperazAutomInCorso is set, single-row deletion shows no messages
' and refuses every case that would otherwise ask the user.
Imports Microsoft.VisualBasic.Strings
Imports MdbSQL
Imports ClsDb = Database.Db
Imports System.Data.SqlClient
Imports GeneralCls
Imports Extensions
Imports EngineXml

Partial Public Class zCespiti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each failed check shows a message and leaves with Exit Sub before anything is written. In
    ''' that case the row is not saved, FrameRigaX stays visible and GrigliaSkCesp keeps its current
    ''' state.
    ''' </summary>
    Private Sub ConfermaRigaXClick()
        'Verifica
        Dim Msg As String = ""
        ' For an existing asset every message starts with its code. For a new document the prefix
        ' is empty.
        If Not NuovoDoc Then Msg = "Codice " + TaInte.Field("Cod").Value + vbCrLf

        ' The comparison is between texts: the row year as a string against the label, which holds
        ' a year unless it reads "mai stampato". A row year equal to the label's year gives "<="
        ' true, so the row is refused.
        If LabelUltAnno.Text <> "mai stampato" AndAlso AnnoRiga.Value.ToString <= LabelUltAnno.Text Then
            MsgBox(Msg & "Non si può inserire o modificare una riga con anno minore o uguale all'ultimo anno già stampato definitivamente sul registro cespiti", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' An asset flagged NoAmm accepts only causale 100 rows.
        If NoAmm.Value = True AndAlso Causale.Value <> "100" Then
            MsgBox(Msg & "Impossibile inserire quote ammortamento su cespite non ammortizzabile", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Importo is filled before the checks. It takes Importo400 for causale 400 and
        ' ImportoAltro for any other causale, so the residuo test further down sees the amount
        ' actually entered.
        If Causale.Value = "400" Then
            Importo.Value = Importo400.Value
        Else
            Importo.Value = ImportoAltro.Value
        End If

        'Verifica posi doppia
        If Not TaRigheMov.VerificaPosiDoppia(Posi.Value, TaRigheMov.Field("posi").Value) Then

            ' These checks run only when VerificaPosiDoppia returns False for the position.
            ' Otherwise the sub ends with no message and no save.
            If Causale.Value = "" Then
                MsgBox(Msg & "Inserire Causale", MsgBoxStyle.Information)
                Exit Sub
            End If
            If AnnoRiga.Value = 0 Then
                MsgBox(Msg & "Inserire anno", MsgBoxStyle.Information)
                Exit Sub
            End If

            ' An original-cost row (100) may not be dated after the year of DataEntrInFunz.
            If Causale.Value = "100" And AnnoRiga.Value > Year(CDate(DataEntrInFunz.Value)) Then
                MsgBox(Msg & "Il costo originario deve avere anno uguale o inferiore all'anno della data entrata in funzione", MsgBoxStyle.Information)
                Exit Sub
            End If


            ' For a partial disposal with a zero StornoFondoDismParz the user is asked to confirm.
            ' DefaultButton2 makes No the default, so pressing Enter cancels.
            If Causale.Value = "300" AndAlso StornoFondoDismParz.Value = 0 Then
                If MsgBox(Msg & " Dismissione parziale: bisognerebbe inserire l'Importo da stornare da fondo" & vbCrLf & "si vuole proseguire ugualmente?", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo + MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Exit Sub
            End If

            '"INSERIMENTO"
            If NuovaRiga And AnnoRiga.Value > UltAnno.Value Then
                ' This applies only to new rows later than UltAnno on an asset that is fully
                ' depreciated or disposed. The string test Causale < "500" lets through causali
                ' from "500" up, as well as 300 and 200. Causali such as "390" or "400" are
                ' refused.
                If (AmmCompl.Value = True Or Dismesso.Value = True) AndAlso (Causale.Value <> "300" And Causale.Value <> 200) AndAlso (Causale.Value < "500") Then
                    'non si può inserire un anno futuro per un bene già ammortizzato o dismesso
                    MsgBox(Msg & "Impossibile inserire perchè il cespite è già ammortizzato o è dismesso", MsgBoxStyle.Information)
                    Exit Sub
                End If
            End If

            ' For 390 and 400 rows, a new row whose amount exceeds Residuo is refused.
            If Causale.Value = "400" Or Causale.Value = "390" Then
                'sull'inserimento/modifica del record con causale "400" bisogna segnalare se lìimporto inserito è maggiore del residuo.
                If NuovaRiga AndAlso Importo.Value > Residuo.Value Then
                    MsgBox(Msg & "l'importo della quota ammortamento è maggiore del residuo da ammortizzare", MsgBoxStyle.Information)
                    Exit Sub
                End If
                Dim AnnoDismissione As Integer
                ' RicTabN fetches the AnnoRiga of this asset's causale 500 row. Zero is treated as
                ' no disposal. A disposal year equal to or earlier than the row year blocks the
                ' row.
                AnnoDismissione = db.RicTabN("MovCesp_r", "AnnoRiga", "Causale", "500", "COD", TaInte.Field("COD").Value)
                If AnnoDismissione <> 0 And AnnoDismissione <= AnnoRiga.Value Then
                    MsgBox(Msg & "non si può inserire una quota ammortamento perchè il cespite è già dismesso", MsgBoxStyle.Information)
                    Exit Sub
                End If
            End If

            ' RG1 holds every row of the asset, sorted by year and causale. It is rewound with
            ' MoveFirst before each scan below and disposed on every exit path from here on.
            Dim RG1 As Recordset = New Recordset
            RG1.Open(db, "SELECT * FROM MovCesp_r where " & Ge.Cw("COD", TaInte.Field("COD").Value) & " ORDER BY annoriga,causale")

            If (Causale.Value = "390") Then
                RG1.MoveFirst()
                'Lo storno da fondo (390) deve avere anno uguale o superiore all'anno della quote degli anni precedenti (400) 
                While Not RG1.NoMatch
                    ' Any causale 400 row with a year up to the new row's year blocks a 390 row.
                    If (RG1.Field("Causale").Value = "400" And RG1.Field("AnnoRiga").Value <= AnnoRiga.Value) Then
                        MsgBox(Msg & "non si può inserire la riga con causale 390 con anno " & AnnoRiga.Value & " perchè ci sono quote ammortamento di anni precedenti", MsgBoxStyle.Information)
                        RG1.Dispose()
                        Exit Sub
                    End If
                    RG1.MoveNext()
                End While
            End If
            ' Anno400 is read as already set on the form. It is not computed from RG1 here.
            If Causale.Value = "500" And Anno400.Value > AnnoRiga.Value Then
                'La dismissione parziale (500) deve avere anno uguale o inferiore all'anno della quote degli anni successivi (400) 
                MsgBox(Msg & "non si può inserire la dismissione del " & AnnoRiga.Value & " perchè ci sono quote ammortamento di anni successivi", MsgBoxStyle.Information)
                RG1.Dispose()
                Exit Sub
            End If

            ' Only causali 100, 300 and 500 may carry a year before the year the asset entered
            ' service.
            If Causale.Value <> "100" And Causale.Value <> "300" And Causale.Value <> "500" And AnnoRiga.Value < Year(CDate(DataEntrInFunz.Value)) Then
                'non può essere inserita una riga con anno precedente alla data di entrata in uso del bene
                MsgBox(Msg & "Anno minore di 'data entrata in funzione'", MsgBoxStyle.Information)
                RG1.Dispose()
                Exit Sub
            End If

            If Causale.Value <> "100" Then
                RG1.MoveFirst()
                'Esiste il costo originale? (si potrebbe fare con un semplice db.rictabN("MovCesp","Cod",Cod.Value = 0 ma tanto mi serve lo stesso il rg1 dopo quindi ci metto due minuti in più
                Do While Not RG1.NoMatch
                    ' The loop stops on the first causale 100 row. If there is none, the cursor
                    ' runs off the end, NoMatch becomes true and the row is refused.
                    If RG1.Field("Causale").Value = "100" Then Exit Do
                    RG1.MoveNext()
                Loop
                If RG1.NoMatch Then
                    MsgBox(Msg & "bisogna prima registrare il costo originale (causale 100)", MsgBoxStyle.Information)
                    RG1.Dispose()
                    Exit Sub
                End If
            End If

            If Causale.Value = "500" Then
                'c'è già una dismissione parziale su quell'anno
                RG1.MoveFirst()
                Do While Not RG1.NoMatch
                    ' A total disposal (500) is refused when a partial disposal (300) exists in
                    ' the same year.
                    If RG1.Field("Causale").Value = "300" And RG1.Field("AnnoRiga").Value = AnnoRiga.Value Then
                        MsgBox(Msg & "c'è già una dismissione parziale sull'anno " & AnnoRiga.Value, MsgBoxStyle.Information)
                        RG1.Dispose()
                        Exit Sub
                    End If
                    RG1.MoveNext()
                Loop
            End If

            If Causale.Value = "300" Then
                'se è stata fatta una dismissione totale in anno precedente allora non va bene
                RG1.MoveFirst()
                Do While Not RG1.NoMatch
                    ' A partial disposal is refused when a total disposal exists in an earlier
                    ' year. A total disposal in the same year does not block it.
                    If RG1.Field("Causale").Value = "500" And RG1.Field("AnnoRiga").Value < AnnoRiga.Value Then
                        MsgBox(Msg & "sull'anno " & AnnoRiga.Value & " c'è già la dismissione totale", MsgBoxStyle.Information)
                        RG1.Dispose()
                        Exit Sub
                    End If
                    RG1.MoveNext()
                Loop
            End If

            '"INSERIMENTO"
            If NuovaRiga AndAlso Causale.Value = "500" Then
                RG1.MoveFirst()
                'c'è già un altra dismissione totale
                Do While Not RG1.NoMatch
                    ' Only for new rows: a causale 500 row in a different year blocks, while one
                    ' in the same year passes. When an existing row is modified, this scan is
                    ' skipped.
                    If RG1.Field("Causale").Value = "500" AndAlso RG1.Field("AnnoRiga").Value <> AnnoRiga.Value Then
                        MsgBox(Msg & "c'è già un altra dismissione totale sull'anno " & RG1.Field("AnnoRiga").Value, MsgBoxStyle.Information)
                        RG1.Dispose()
                        Exit Sub
                    End If
                    RG1.MoveNext()
                Loop
            End If
            ' RG1 is released before the write because nothing after this point reads it.
            RG1.Dispose()

            ' The row takes the header's COD so that it belongs to the current asset. AggiornaDati
            ' copies the form's fields into the row before Update writes it.
            TaRigheMov.Field("Cod").Value = TaInte.Field("Cod").Value
            TaRigheMov.AggiornaDati(Me)
            'effettua l'update su database
            TaRigheMov.Update()
            ' The grid is redrawn from the updated data, the row editor closes and the asset grid
            ' becomes usable again.
            GrigliaRigheX.McRefresh1()
            FrameRigaX.Visible = False
            GrigliaSkCesp.Enabled = True
            GrigliaSkCesp.ForeColor = Color.Black
            ' Legge_UltimiAnni and RiepilogoAmm run before the completion message that follows.
            ' That message reads AmmCompl, Dismesso and Residuo after these calls, and is shown
            ' only when no automatic operation is running.
            Legge_UltimiAnni()
            '***********************
            Dim Msg1 As String = ""
            '***********************
            Call RiepilogoAmm(True, UltAnno.Value, 0, 0, 0, 0, 0, 0, 0, Msg1)
            '***********************
            If Dismesso.Value = False And AmmCompl.Value = True And Not (Residuo.Value < 0) AndAlso Not OperazAutomInCorso Then MsgBox("l'ammortamento è stato completato", MsgBoxStyle.Information)
            ' Focus moves to the new-row button, ready for the next entry.
            PNuovaRigaX.Focus()
        End If
    End Sub

    Private Sub pEliminaRigaX_Click(sender As System.Object, e As System.EventArgs) Handles pEliminaRigaX.Click
        EliminaRigaXClick()
    End Sub

    ''' <summary>
    ''' Returns True when the row was deleted and False when it was refused. A row still marked
    ''' NuovaRiga skips every check and is deleted without a recalculation.
    ''' </summary>
    Private Function EliminaRigaXClick() As Boolean
        Dim Msg As String = ""
        If Not NuovoDoc Then Msg = "Codice " + TaInte.Field("Cod").Value + vbCrLf

        If NuovaRiga = False Then
            ' The same text comparison against the last printed year as in ConfermaRigaXClick.
            If LabelUltAnno.Text <> "mai stampato" AndAlso AnnoRiga.Value.ToString <= LabelUltAnno.Text Then
                If Not OperazAutomInCorso Then MsgBox(Msg & "Non si può eliminare una riga con anno minore o uguale all'ultimo anno già stampato definitivamente sul registro cespiti", MsgBoxStyle.Information)
                Return False
            End If
            If Causale.Value = "100" Then
                'if causale=100 si può eliminare solo se non ci sono altre righe con causali diverse da 100 e quindi è l'unico record presente sui movimenti del cespite. in quel caso va eliminato il cespite
                Dim RG1 As Recordset = New Recordset
                ' Any other-causale row of the same asset means quotas or disposals depend on the
                ' original cost, so the cost row cannot be removed.
                RG1.Open(db, "SELECT * FROM MovCesp_r where " & Ge.Cw("Causale", "<>", "100") & " and " & Ge.Cw("COD", "=", TaInte.Field("COD").Value))
                If Not RG1.NoMatch Then
                    If Not OperazAutomInCorso Then MsgBox(Msg & "non si puo eliminare il costo originario quando già ci sono altre righe con quote o dismissioni", MsgBoxStyle.Information)
                    RG1.Dispose()
                    Return False
                End If
                RG1.Dispose()
            End If
            ' An interactive user can confirm, with No as the default. During automatic operations
            ' the deletion is simply refused.
            If AmmCompl.Value = True Then
                'se L'ammortamento è già totalmente completato non ha senso modificare o cancellare la riga
                If Not OperazAutomInCorso Then
                    If MsgBox(Msg & "Si sta eliminando una riga di un cespite con ammortamento già completato" + vbLf + "Proseguo ugualmente", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then
                        AnnoRiga.Focus()
                        Return False
                    End If
                Else
                    Return False
                End If
            End If
            ' A causale 400 row older than UltAnno leaves later quotas in place. The same
            ' confirm-or-refuse rule applies.
            If Causale.Value = "400" AndAlso AnnoRiga.Value < UltAnno.Value Then
                If Not OperazAutomInCorso Then
                    If MsgBox(Msg & "Si sta eliminando quota anno " & AnnoRiga.Value.ToString & " ma ci sono quote ammortamento anni successivi" + vbLf + "Proseguo ugualmente", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then
                        AnnoRiga.Focus()
                        Return False
                    End If
                Else
                    Return False
                End If
            End If

        End If

        ' The row is deleted from TaRigheMov before the grid refresh, so the grid no longer shows
        ' it.
        TaRigheMov.Delete()
        GrigliaRigheX.McRefresh1()
        FrameRigaX.Visible = False
        GrigliaSkCesp.Enabled = True
        GrigliaSkCesp.ForeColor = Color.Black
        ' The last years and the depreciation summary are recomputed only when an already saved
        ' row was removed.
        If Not NuovaRiga Then
            '***********************
            Legge_UltimiAnni()
            '***********************
            Dim Msg1 As String = ""
            '***********************
            Call RiepilogoAmm(True, UltAnno.Value, 0, 0, 0, 0, 0, 0, 0, Msg1)
        End If
        Return True

    End Function

    ''' <summary>
    ''' After a Yes, with No as the default, one statement deletes every row of the asset. None of
    ''' the per-row checks of EliminaRigaXClick are applied.
    ''' </summary>
    Private Sub pEliminaTutteLeRighe_Click(sender As System.Object, e As System.EventArgs) Handles pEliminaTutteLeRighe.Click
        If MsgBox("Vuoi eliminare tutte le righe", MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            db.Execute("delete from MovCesp_r where " & Ge.Cw("COD", "=", TaInte.Field("COD").Value), True)
            ' TaRigheMov is reloaded because the rows were removed outside it.
            TaRigheMov.Refresh()
            GrigliaRigheX.McRefresh1()
            FrameRigaX.Visible = False
            GrigliaSkCesp.Enabled = True
            GrigliaSkCesp.ForeColor = Color.Black
            '***********************
            Legge_UltimiAnni()
            '***********************
            Dim Msg1 As String = ""
            '***********************
            Call RiepilogoAmm(True, UltAnno.Value, 0, 0, 0, 0, 0, 0, 0, Msg1)
        End If
    End Sub

    ''' <summary>
    ''' The lookup event on Causale is forwarded to CausaleTrovato.
    ''' </summary>
    Private Sub Causale_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles Causale.Trovato
        CausaleTrovato()
    End Sub

End Class
