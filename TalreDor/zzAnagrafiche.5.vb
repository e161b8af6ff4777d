' Validates and saves a customer, supplier or account record (Anagrafiche) edited on this form,
' and opens linked records from three account fields. The save handler runs a long chain of
' checks; each check either shows a message and leaves, or asks the user whether to continue. Only
' after all checks pass does it lock the table, re-key the child rows, update the header record,
' and commit. The attached archive is saved either before or after the commit, depending on
' ByteFattXmlNelDB. Afterwards the saved code is reloaded into Rt1.
Imports GeneralCls
Imports MdbSQL

Partial Public Class zzAnagrafiche
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Table name shared by the lock, the unlock and the duplicate-code check in the save handler,
    ''' so all three act on the same table.
    ''' </summary>
    Private Const Tabe As String = "Anagrafiche"

    ''' <summary>
    ''' Each of the three handlers passes its own Cfp/Conto pair (1 with 1, 2 with 2, 3 with 3)
    ''' together with the MDI parent, so the record opens inside the same parent window.
    ''' </summary>
    Private Sub Conto1_zTrePtPremuto() Handles Conto1.zTrePtPremuto
        FunzioniComuni.ApreAnagrafiche(Cfp1.Value, Conto1.Value, MdiParent)
    End Sub
    Private Sub Conto2_zTrePtPremuto() Handles Conto2.zTrePtPremuto
        FunzioniComuni.ApreAnagrafiche(Cfp2.Value, Conto2.Value, MdiParent)
    End Sub
    Private Sub Conto3_zTrePtPremuto() Handles Conto3.zTrePtPremuto
        FunzioniComuni.ApreAnagrafiche(Cfp3.Value, Conto3.Value, MdiParent)
    End Sub

    Private Sub PConferma_Click(sender As Object, e As EventArgs) Handles PConferma.Click
        ' An empty code stops the save before any other validation or lookup runs.
        If Cod.Value = "" Then
            MsgBlu(Cod, "Inserire il codice", Me, 0, 0)
            Exit Sub
        End If

        Dim Err As String
        Dim Stw As IO.StreamWriter = Nothing
        Dim CodiceFiscaleAzienda As String = ""
        Dim Denominazione As String = ""
        Dim Nome As String = ""
        Dim Cognome As String = ""
        ' For a company, the two name fields are joined with no separator into one denomination.
        ' For a natural person, RagSoc1 is the surname and RagSoc2 the first name, and the
        ' denomination stays empty.
        If PersonaFisica.Value = False Then
            Denominazione = RagSoc1.Value + RagSoc2.Value
        Else
            Cognome = RagSoc1.Value
            Nome = RagSoc2.Value
        End If

        ' Both tests return message text that is concatenated into Err. An empty Err at the check
        ' below means nothing was reported.
        Err = TestPivaCf(0, CodiceFiscaleAzienda, IdPaese.Value, Piva.Value, CodFisc.Value, Stw, db, False)
        Err = Err + TestDenominazione(0, CodiceFiscaleAzienda, Denominazione, Nome, Cognome, Stw, db, False)

        ' Example: IdPaese "IT" with an empty Provincia makes Err non-empty, so the user is asked
        ' to confirm even when both tests returned nothing.
        If IdPaese.Value = "IT" AndAlso Provincia.Value = "" Then
            Err = Err & vbCrLf & "Manca la provincia"
        End If

        ' OrElse means the confirmation box appears only when Err has text. The following CU check
        ' asks again only for a CU-subject supplier with a 16-character fiscal code whose
        ' natural-person box is unticked.
        If Err = "" OrElse MsgBox(Err + vbCrLf & vbCrLf & "Proseguo ugualmente ?", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Information, MsgBoxStyle), "Verifica dati anagrafici per trasmissione fatture") = MsgBoxResult.Yes Then
            'Controllo di coerenza CU
            If Not (SoggCU.Value = True AndAlso CodFisc.Value.ToString.Length = 16 AndAlso PersonaFisica.Value = False) OrElse MsgBox("Non è stata selezionata la casella 'Persona fisica' ma si tratta di fornitore soggetto a CU con codice fiscale " & vbCrLf & "Proseguo ugualmente ?", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Information, MsgBoxStyle), "Verifica dati anagrafici per trasmissione fatture") = MsgBoxResult.Yes Then
                ' And and AndAlso have equal precedence, so this reads (NuovoDoc And Piva not
                ' empty) AndAlso the lookup. The lookup therefore runs only for new records with a
                ' VAT number. Err is reused here to hold the code of the existing record.
                If NuovoDoc And Piva.Value <> "" AndAlso db.Esiste("anagrafiche", "cfp", CFP.Value, "piva", Piva.Value) Then
                    Err = db.RicTabN("anagrafiche", "cod", "cfp", CFP.Value, "piva", Piva.Value)
                    If MsgBox("Attenzione: cè già il codice " & Err & " con la medesima partita iva " & vbLf & "proseguo ugualmente", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then
                        Exit Sub
                    End If
                End If

                ' Same duplicate test as above, applied to the fiscal code within the same CFP.
                ' Answering No, which is the default button, cancels the save.
                If NuovoDoc And CodFisc.Value <> "" AndAlso db.Esiste("anagrafiche", "cfp", CFP.Value, "codfisc", CodFisc.Value) Then
                    Err = db.RicTabN("anagrafiche", "cod", "cfp", CFP.Value, "codfisc", CodFisc.Value)
                    If MsgBox("Attenzione: cè già il codice " & Err & " con il medesimo codice fiscale" & vbLf & "proseguo ugualmente", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then
                        Exit Sub
                    End If
                End If

                ' With automatic coding the code must have exactly the configured length and be
                ' numeric. Example: with length 6, "00123" fails the length test and "00A123"
                ' fails IsNumeric.
                If CodificaAutoCliFor.Value = True Then
                    If Cod.Value.Length <> CodificaAutoCliForLunCod.Value Then
                        MsgBox("essendo selezionata la codifica automatica non è accettato il codice " + Cod.Value + " perchè di lunghezzacon diversa da " + CodificaAutoCliForLunCod.Value.ToString, MsgBoxStyle.Information)
                        Exit Sub
                    End If
                    If Not IsNumeric(Cod.Value) Then
                        MsgBox("essendo selezionata la codifica automatica non è accettato il codice " + Cod.Value, MsgBoxStyle.Information)
                        Exit Sub
                    End If
                End If

                'Controllo coordinate bancarie
                If Iban.Value <> "" AndAlso Not TestIban(Iban.Value, db, True, False, True) Then
                    Exit Sub
                End If

                ' The value is upper-cased before the test, so "m" is stored and accepted as "M".
                ' An empty value is allowed.
                sesso.Value = UCase(sesso.Value)
                If sesso.Value <> "" And sesso.Value <> "M" And sesso.Value <> "F" Then
                    MsgBlu(sesso, "campo Sesso: inserire M o F", Me, 0, 0)
                    Exit Sub
                End If

                If Conto.Value = "" Then
                    MsgBlu(Conto, "impostare conto riepilogativo", Me, 0, 0)
                    Exit Sub
                End If

                ' Conto is already known to be non-empty at this point. EsisteConto looks it up
                ' under CFP "P", and on failure focus returns to the field.
                If Conto.Value <> "" AndAlso Not EsisteConto("P", Conto, db, Me, 0, 0, True) Then
                    Conto.Focus()
                    Exit Sub
                End If

                ' The chosen P account is accepted only if its CONTORIEPCF value equals CFPX. This
                ' ensures that the summary account matches this record's type.
                If CStr(db.RicTabN("ANAGRAFICHE", "CONTORIEPCF", "CFP", "P", "COD", Conto.Value)) <> CFPX.Value Then
                    MsgBlu(Conto, "il conto " + Conto.Value + " non è un conto riepilogativo " + db.RicTabN("cfp", "descrizione", "COD", CFPX.Value), Me, 0, 0)
                    Exit Sub
                End If

                ' Each of the optional defaults below (payment, counter-account, VAT code,
                ' withholding) is checked only when filled in. An empty value skips its check.
                If Pagamento.Value <> "" AndAlso Not db.Esiste("pagamento", "COD", Pagamento.Value) Then
                    MsgBlu(Pagamento, "codice pagamento non esistente", Me, 0, 0)
                    Exit Sub
                End If

                If ContropFatture.Value <> "" AndAlso Not EsisteConto(CfpFatture.Value, ContropFatture, db, Me, 0, 0, True) Then
                    ContropFatture.Focus()
                    Exit Sub
                End If

                If CodIvaFatture.Value <> "" AndAlso Not db.Esiste("codiciiva", "COD", CodIvaFatture.Value) Then
                    MsgBlu(CodIvaFatture, "codice iva non esistente", Me, 0, 0)
                    Exit Sub
                End If

                If RitenutaAFatture.Value <> "" AndAlso Not db.Esiste("ritenute", "COD", RitenutaAFatture.Value) Then
                    MsgBlu(RitenutaAFatture, "codice ritenuta non esistente", Me, 0, 0)
                    Exit Sub
                End If

                'Test di coerenza
                Dim ControlloCFPCodice As Boolean = db.Esiste("movimenti", "cfp", CFP.Value, "conto", TaInte.Field("cod").Value)
                ' Both lookups use the code stored when the record was loaded, not the edited Cod.
                ' A record whose code is being renamed is therefore still checked against its old
                ' postings.
                Dim ControlloCFPCodiceContrp As Boolean = db.Esiste("movimenti", "cfpcontrop", CFP.Value, "contocontrop", TaInte.Field("cod").Value)
                ' The comparison is with the values stored when the record was loaded. The
                ' question is asked only when movements already use this code as main account or
                ' counterpart.
                If ControlloCFPCodice OrElse ControlloCFPCodiceContrp Then
                    If Piva.Value <> TaInte.Field("piva").Value Then
                        If MsgBox("Attenzione: ci sono già registrazioni contabili attibuite al codice " + TaInte.Field("cod").Value + vbLf + "sei sicuro di voler modificare la partita iva", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then
                            Exit Sub
                        End If
                    End If

                    If CodFisc.Value <> TaInte.Field("CodFisc").Value Then
                        If MsgBox("Attenzione: ci sono già registrazioni contabili attibuite al codice " + TaInte.Field("cod").Value + vbLf + "sei sicuro di voler modificare il codice fiscale", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then
                            Exit Sub
                        End If
                    End If
                End If

                ' A placeholder record for summary documents must have both VAT number and fiscal
                ' code empty. Either one present blocks the save with no option to continue.
                If (Piva.Value <> "" Or CodFisc.Value <> "") And DocRiep.Value = True Then
                    MsgBox("Se si tratta di 'Elemento fittizio per registrare documenti riepligativi (es. schede carburanti)' non bisogna inserire patita iva e/o codice fiscale", MsgBoxStyle.Information)
                    Exit Sub
                End If


                ' A missing VAT number only asks for confirmation. An Italian VAT number starting
                ' with 8 or 9 also asks, suggesting that the value belongs in the fiscal code
                ' field.
                If Piva.Value = "" Then
                    If MsgBox("PARTITA IVA MANCANTE" & vbLf & "se si tratta di:" & vbLf & "- soggetto fittizio (es. per schede carburante)" & vbLf & "- soggetto estero senza partita iva" & vbLf & "- persona fisica" & vbLf & "potrebbe essere corretto non inserire la partita iva" & vbLf & vbLf & "proseguo ugualmente", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then
                        Exit Sub
                    End If
                ElseIf IdPaese.Value = "IT" AndAlso (Mid(Piva.Value, 1, 1) = "9" Or Mid(Piva.Value, 1, 1) = "8") Then
                    If MsgBox("Quando la PARTITA IVA inizia con 8 o 9 (codice fiscale di associazioni, istituzioni statali, ecc.)" & vbLf & "dovrebbe essere inserita nella casella 'codice fiscale'" & vbLf & vbLf & "proseguo ugualmente", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then
                        Exit Sub
                    End If
                End If

                ' Only customers (CFP "C") go through the e-invoice delivery checks. When both PEC
                ' and recipient code are empty, the code only warns and continues; because of the
                ' ElseIf, none of the stricter checks below run in that case.
                If CFP.Value = "C" Then
                    If PecFatXml.Value = "" And CodDestFatXml.Value = "" Then
                        MsgBox("Attenzione: manca Pec o Codice destinatario per la fattura elettronica")
                    ElseIf PA.Value = False Then
                        ' Outside the PA, 999999 is rejected, and an empty code is rejected with a
                        ' hint to use 0000000 or XXXXXXX. Without a PEC the code must be 7
                        ' characters long, for example "0000000".
                        If CodDestFatXml.Value = "999999" Then
                            MsgBox("il codice destinatario 999999 è riservato alla PA")
                            Exit Sub
                        End If
                        If CodDestFatXml.Value = "" Then
                            MsgBox("se non si dispone del codice destinatario bisogna inserire 0000000 oppure XXXXXXX per gli esteri")
                            Exit Sub
                        End If
                        If PecFatXml.Value = "" And CodDestFatXml.Value.ToString.Length <> 7 Then
                            MsgBox("quando la pec non è inserita bisogna inserire un codice destinatario di 7 caratteri")
                            Exit Sub
                        End If
                        ' This blocks a record that has an IdPaese, no VAT number and a fiscal
                        ' code.
                        If IdPaese.Value <> "" And Piva.Value = "" And CodFisc.Value <> "" Then
                            MsgBox("se si tratta di soggetto italiano senza partita non bisogna inserire IT nella casella IDPaese")
                            Exit Sub
                        End If
                    Else
                        ' For PA customers a PEC requires code 999999, 0000000 is rejected, and
                        ' 999999 requires a PEC. Without a PEC the code must be 6 characters long.
                        If PecFatXml.Value <> "" And CodDestFatXml.Value <> "999999" Then
                            MsgBox("Se inserita la pec per invio fatture il codice destinatario deve essere 999999 (6 volte 9)")
                            Exit Sub
                        End If
                        If CodDestFatXml.Value = "0000000" Then
                            MsgBox("il codice destinatario 0000000 è riservato al B2B")
                            Exit Sub
                        End If
                        If PecFatXml.Value = "" And CodDestFatXml.Value = "999999" Then
                            MsgBox("quando il codice destinatario è 999999 bisogna inserire la pec")
                            Exit Sub
                        End If
                        If PecFatXml.Value = "" And CodDestFatXml.Value.ToString.Length <> 6 Then
                            MsgBox("quando la pec non è inserita bisogna inserire un codice destinatario di 6 caratteri")
                            Exit Sub
                        End If
                    End If
                End If
                ' A foreign subject (IdPaese neither empty nor IT) whose Cap is not 00000 gets a
                ' confirmation box with No as the default. For an Italian or empty IdPaese,
                ' AndAlso skips the box.
                If (IdPaese.Value <> "IT" And IdPaese.Value <> "" And Cap.Value <> "00000") AndAlso MsgBox("Si tratta di soggetto estero (IdPaese diverso da IT):" & vbCrLf & "bisogna inserire 00000 nel Cap" & vbCrLf & "proseguo ugualmente?", MsgBoxStyle.YesNo + MsgBoxStyle.Information + MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then
                    Exit Sub
                End If
                ' All three row grids must return 0 from RigaAperta; AndAlso stops at the first
                ' non-zero result. When any grid returns non-zero, the handler reaches its end
                ' without saving.
                If RigaAperta(FrameRigaX, TaRigheX, "Indirizzo", True) = 0 AndAlso RigaAperta(FrameRigaNote, TaRigheNote, "Note", True) = 0 AndAlso RigaAperta(FrameRigaAutoAppr, TaRigheAutoAppr, "AutoAppr", True) = 0 Then
                    ' Set before AggiornaDati and Update run below.
                    Descrizione1.Value = RagSoc1.Value

                    ' The lock is taken before the duplicate-code check. Each exit below releases
                    ' it before leaving.
                    db.LockTabella(Tabe)

                    ' These checks run only when the code differs from the loaded one. The new
                    ' code must not exist under the same CFP, and IntegritaReferenzialeAnagrafica
                    ' is called with the old code; a True result aborts the save.
                    If Cod.Value <> TaInte.Field("cod").Value Then
                        If db.Esiste(Tabe, "cod", Cod.Value, "CFP", CFP.Value) Then
                            MsgBlu(Cod, "E' stato inserito un codice già esistente", Me, 0, 0)
                            db.UnLockTabella(Tabe)
                            Exit Sub
                        End If
                        Dim Messaggio As String = ""
                        If IntegritaReferenzialeAnagrafica(CFP.Value, TaInte.Field("cod").Value, db, Messaggio, True) Then
                            db.UnLockTabella(Tabe)
                            Cod.Focus()
                            Exit Sub
                        End If
                    End If

                    ' The three child tables are re-keyed from the loaded cfp/cod to the current
                    ' values before the header Update. This runs even when nothing changed, in
                    ' which case the rows are rewritten with the same keys.
                    db.Execute("update Anagrafiche_R set " & Ge.Cw("cfp", "=", CFP.Value) & "," & Ge.Cw("Cod", "=", Cod.Value) & " where " & Ge.Cw("cfp", TaInte.Field("cfp").Value) & " and " & Ge.Cw("Cod", "=", TaInte.Field("cod").Value), True)
                    db.Execute("update AnagraficheNote_R set " & Ge.Cw("cfp", "=", CFP.Value) & "," & Ge.Cw("Cod", "=", Cod.Value) & " where " & Ge.Cw("cfp", TaInte.Field("cfp").Value) & " and " & Ge.Cw("Cod", "=", TaInte.Field("cod").Value), True)
                    db.Execute("update AutoApprFattXml_r set " & Ge.Cw("cfp", "=", CFP.Value) & "," & Ge.Cw("Cod", "=", Cod.Value) & " where " & Ge.Cw("cfp", TaInte.Field("cfp").Value) & " and " & Ge.Cw("Cod", "=", TaInte.Field("cod").Value), True)

                    TaInte.AggiornaDati(Me)
                    ' The value returned by Update is the key passed to ArcDoc1.Salva further
                    ' down.
                    Dim Codice As Long = TaInte.Update()

                    TaRigheX.Dispose()
                    TaRigheNote.Dispose()
                    TaRigheAutoAppr.Dispose()

                    SettaNlDappertutto(db)

                    ' When ByteFattXmlNelDB is set, the archive is saved before TransactionCommit,
                    ' so it falls inside the committed work. Otherwise it is saved only after the
                    ' commit call returns.
                    If ByteFattXmlNelDB Then
                        ArcDoc1.Salva(Codice)
                    End If

                    db.TransactionCommit()

                    If Not ByteFattXmlNelDB Then
                        ArcDoc1.Salva(Codice)
                    End If

                    ' The table lock is held until after the commit and is released only on this
                    ' successful path.
                    db.UnLockTabella(Tabe)

                    TaInte.Dispose()
                    MsgBox("Salvato " + Scritta + " " + Cod.Value, MsgBoxStyle.Information)

                    ' Clearing Rt1 first means the next assignment changes its value even when Rt1
                    ' already held the same code.
                    Rt1.Value = ""
                    Rt1.Value = Cod.Value
                    VideataIniziale(1)
                End If
            End If
        End If
    End Sub

End Class
