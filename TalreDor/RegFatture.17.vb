' Validates a registered invoice when the user confirms it, then hands the save to FunzConferma.
' It first recalculates weight and packages. It then runs the checks in a fixed order: a warning
' when the send state still allows edits, a ban on protocol zero, a prompt for negative totals,
' and confirmations of manual changes to the electronic-invoice fields. After that it checks the
' self-invoice codes, the discount contra account and the haulage VAT deferral. Refusal at the
' first two steps disposes every table object and rolls back the transaction; every later refusal
' just leaves the handler with the form still open for correction.
Imports System.IO
Imports System.Data.OleDb
Imports System.Web.Script.Serialization
Imports System.Math
Imports Utility
Partial Public Class RegFatture
    Inherits System.Windows.Forms.Form

    Private Sub PConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PConferma.Click

        Dim msg As String
        Dim DtDovutaIva As DateTime

        ' Runs before any check, so weight and package totals are refreshed even when the
        ' confirmation is later abandoned.
        CalcoloPeso_e_Colli()

        If RiservatoAutofatture = True Then
            ' RICORDO CHE RIENTRO NEL GIRO delle AUTOFATTURE
            FunzioniComuni.Track("", FunzioniComuni.DbDitta, "RegFatture> Confermato TipoDoc=" + TipoDocX.Value + "RiservatoAutofatture", OperazioneTracciatura.Conferma)
        End If

        ' nel caso lo stato consente modifiche, fornisco una avvertenza e chiedo conferma
        msg = ""
        ' A non-empty result describes the current send state and is embedded in the warning; an
        ' empty result skips the prompt entirely.
        Dim scons As String = FunzioniComuni.VerificaSeStatoConsenteModifica(StatoXml.Value, db)
        If scons <> "" Then
            scons = "Attenzione: è stato premuto 'SALVA'" + vbCrLf + "trattandosi di " + scons + vbCrLf + "le eventuali modifiche apportate potrebbero creare discordanze con il file inviato all'SDI"
            ' DefaultButton2 makes No the default answer. Refusing disposes all seven table
            ' objects and resets the form with VideataIniziale(1). The rollback happens only when
            ' OperazAutomInCorso is 0, so an automatic operation keeps its transaction.
            If MsgBox(scons + vbCrLf + vbCrLf + "Si vuole comunque salvare ?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then
                TaInte.Dispose()
                TaInteFatt.Dispose()
                TaRigheCorpo.Dispose()
                TaRigheADG.Dispose()
                TaRigheIva.Dispose()
                TaRigheMov.Dispose()
                TaRigheScad.Dispose()
                If OperazAutomInCorso = 0 Then db.TransactionRollback()
                VideataIniziale(1)
                Exit Sub
            End If
        Else
            If NomeFileXml.Value <> "" Then
            End If
        End If

        Dim msg1 As String

        ' Protocol zero gets the same full teardown as a refused save above, not a plain exit.
        If NProt.Value = 0 Then
            MsgBox("Impossibile forzare protocollo = 0", MsgBoxStyle.Information)
            TaInte.Dispose()
            TaInteFatt.Dispose()
            TaRigheCorpo.Dispose()
            TaRigheADG.Dispose()
            TaRigheIva.Dispose()
            TaRigheMov.Dispose()
            TaRigheScad.Dispose()
            If OperazAutomInCorso = 0 Then db.TransactionRollback()
            VideataIniziale(1)
            Exit Sub
        ElseIf TotDovuto.Value < 0 Then
            ' A negative total is allowed only after an explicit Yes; No leaves the form as it is.
            If MsgBox("Il totale " + TotDovuto.Value.ToString + " ha il segno NEGATIVO" + vbCrLf + "proseguo ugualmente", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then
                Exit Sub
            End If
        End If

        ' Only for c-FF and c-FA types, each field is compared with its stored value in TaInte.
        ' Every change the user accepts is traced under its own operation code, so the log records
        ' which field was altered.
        If TipoLogiaDoc = "c-FF" Or TipoLogiaDoc = "c-FA" Then

            ' NomeFileXml
            If TaInte("NomeFileXml").Value <> NomeFileXml.Value Then
                msg1 = "Il NomeFileXml è stato modificato manualmente" + vbCrLf + _
                       "da " + TaInte("NomeFileXml").Value + vbCrLf + " a " + NomeFileXml.Value + vbCrLf + _
                       vbCrLf + vbCrLf + "Sei conscio di quello che stai facendo ?"

                If MsgBox(msg1, MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then
                    Exit Sub
                Else
                    FunzioniComuni.Track("", FunzioniComuni.DbDitta, "RegFatture>" + msg1 + "=Yes", OperazioneTracciatura.ModificaNomeFileXml)
                End If
            End If

            ' StatoXml
            If TaInte("StatoXml").Value <> StatoXml.Value Then
                msg1 = "Lo stato di invio è stato modificato manualmente" + vbCrLf + _
                       "da " + TaInte("StatoXml").Value + vbCrLf + " a " + StatoXml.Value + vbCrLf + _
                       vbCrLf + "Sei conscio di quello che stai facendo ?"
                If MsgBox(msg1, MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then
                    Exit Sub
                Else
                    FunzioniComuni.Track("", FunzioniComuni.DbDitta, "RegFatture>" + msg1 + "=Yes", OperazioneTracciatura.ModificaStatoXml)
                End If
            End If


            ' A confirmed manual send forces StatoXml to "9999". This overrides any status change
            ' confirmed just above.
            If InvioManuale.Value = True Then
                If MsgBox("Si conferma che l'invio della fattura elettronica è avvenuto o avverrà tramite portale o piattaforma al di fuori di WinCoge ?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                    StatoXml.Value = "9999"
                Else
                    Exit Sub
                End If
            Else
                ' The stored flag differs from the form here only when the box was previously
                ' ticked. Continuing still sets "9999", because the earlier state cannot be
                ' restored.
                If TaInte("InvioManuale").Value <> InvioManuale.Value Then
                    msg1 = "Sulla casella 'InvioManuale' è stata tolta la spunta: non è possibile ripristinare lo 'stato' originale" + vbCrLf + vbCrLf + "proseguo ugualmente ?"
                    If MsgBox(msg1, MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                        StatoXml.Value = "9999"
                    Else
                        Exit Sub
                    End If
                End If
            End If


        End If


        ' The two branches mirror each other: a type not reserved for self-invoices must not use
        ' codes TD16–TD21, TD28 or TD29, and a reserved type must use one of them.
        If RiservatoAutofatture = False Then

            ' CONTROLLO VALIDITA' QUADRO TIPO DOC
            If Quadro.Value = "TD16" Or _
               Quadro.Value = "TD17" Or _
               Quadro.Value = "TD18" Or _
               Quadro.Value = "TD19" Or _
               Quadro.Value = "TD20" Or _
               Quadro.Value = "TD21" Or _
               Quadro.Value = "TD28" Or _
               Quadro.Value = "TD29" Then
                MsgBox("Autofattura: per le fatture integrazione ed autofatture dal TD16 al TD21 e TD28 E TD29 bisogna utilizzare un apposito tipo documento con la spunta su 'riservato autofatture' (esempio F09)", MsgBoxStyle.Information)
                Exit Sub
            End If

        Else

            If Quadro.Value <> "TD16" _
                    And Quadro.Value <> "TD17" _
                    And Quadro.Value <> "TD18" _
                    And Quadro.Value <> "TD19" _
                    And Quadro.Value <> "TD20" _
                    And Quadro.Value <> "TD21" _
                    And Quadro.Value <> "TD28" _
                    And Quadro.Value <> "TD29" Then
                MsgBox("Autofattura: bisogna impostare un tipo documento relativo alle autofatture (TD16, TD17, TD18 TD19, TD20, TD21, TD28)", MsgBoxStyle.Information)
                Exit Sub
            End If

            ' Looks up the supplier's IDPAESE in anagrafiche by cod and cfp. Any value other than
            ' "IT" combined with TD16 is rejected.
            If db.RicTabN("anagrafiche", "IDPAESE", "cod", ContoInte.Value, "cfp", CFPInte.Value) <> "IT" And Quadro.Value = "TD16" Then
                MsgBox("Autofattura: essendo il fornitore estero bisogna impostare tipo documento=TD17)", MsgBoxStyle.Information)
                Exit Sub
            End If

            ' Every self-invoice code except TD29 needs the linked invoice number and date.
            If Quadro.Value <> "TD29" And IdDocumentoFatColl.Value = "" Then
                MsgBox("Autofattura: bisogna impostare il numero e data fattura nella casella 'n.fattura collegata'", MsgBoxStyle.Information)
                Exit Sub
            End If

        End If


        ' A non-zero discount cannot be posted without the account for its transfer entry.
        If PaImportoSc.Value <> 0 And ContoPaImportoSc.Value = "" Then
            MsgBox("Inserire contropartita per il giroconto dello sconto", MsgBoxStyle.Exclamation)
            Exit Sub
        End If


        ' eventuale controllo per la tassazione differita dell'iva in autotrasporto
        If NuovoDoc = True And TipoRiva = "01" And IvaAutotrasportatori = True And DtIncasso1.Value = Ge.Dt010180() Then
            Dim mm As Integer = DatePart("m", DtDoc.Value)
            Dim yy As Integer = DatePart("yyyy", DtDoc.Value)
            Select Case mm
                Case 1 To 3
                    DtDovutaIva = DateSerial(yy, 6, 30)
                Case 4 To 6
                    DtDovutaIva = DateSerial(yy, 9, 30)
                Case 7 To 9
                    DtDovutaIva = DateSerial(yy, 12, 31)
                Case 10 To 12
                    DtDovutaIva = DateSerial(yy + 1, 3, 31)
            End Select
            If MsgBox("Iva autotrasportatori: differisco IVA al " + Ge.DtToString(DtDovutaIva) + " (trimestre successivo)", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' On Yes, the whole amount (100%) goes on the first instalment with the deferred
                ' date, and ep is flagged.
                ep.Value = True
                PercPag1.Value = 100
                DtIncasso1.Value = DtDovutaIva
            End If
        End If


        ' Only for this one customised-functions code, an extra reminder about transport costs is
        ' shown; No stops the save.
        If UtenteFunzioniPersonalizzate = "42875" Then
            If MsgBox("Hai inserito le spese di trasporto?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then
                Exit Sub
            End If
        End If


        Dim Msg3 As String = ""
        ' All checks have passed at this point; saving is delegated with an empty Msg3.
        FunzConferma(Msg3)


    End Sub


End Class
