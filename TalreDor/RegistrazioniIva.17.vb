' FunzConferma validates the VAT registration on the form and, if every check passes, saves it
' together with its linked registrations. It runs a long chain of checks that exit with False,
' some after asking the user to confirm. While checking, it collects in M a short list of the
' linked registrations. It then locks the articoli table and checks the article, protocol and
' document number. Next it re-keys the child rows, writes the totals into the TaInte record and
' updates it. It then creates the reverse charge, payment and cash transfer registrations, stores
' the attachment, commits, unlocks and moves the XML files. It relies on the form controls, the db
' connection and the TaInte, TaRigheIva, TaRigheScad and TaRigheMov cursors. The cursors are
' disposed only after every step that uses them.
Imports System.Math
Imports System.Data.OleDb
Imports MpuRe2

Partial Public Class RegistrazioniIva
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Returns True only after the record has been saved. Every "Return 0" below converts to False,
    ''' so callers see a single failure value.
    ''' </summary>
    Private Function FunzConferma(Optional ByRef MsgRest As String = "") As Boolean

        ' Collects the descriptions of the linked registrations, each starting with vbLf. The
        ' leading vbLf is removed before storing.
        Dim M As String = ""

        ' The received-date check is skipped for the listed Quadro document types. It also needs
        ' xDtRic to differ from Ge.Dt010180 and the registration date to fall before the received
        ' date.
        If Not (Quadro.Value = "TD16" Or
            Quadro.Value = "TD17" Or
            Quadro.Value = "TD18" Or
            Quadro.Value = "TD19" Or
            Quadro.Value = "TD20" Or
            Quadro.Value = "TD21" Or
            Quadro.Value = "TD28" Or
            Quadro.Value = "TD29") AndAlso
            xDtRic.Value <> Ge.Dt010180 AndAlso Data.Value < xDtRic.Value Then
            ' vbDefaultButton2 makes No the default, so pressing Enter stops the save. Any answer
            ' other than Yes returns False.
            If MsgBox("Data registrazione " &
                       Ge.DtToString(Data.Value) &
                       vbCrLf & "antecedente data ricezione " &
                       Ge.DtToString(xDtRic.Value) &
                       vbCrLf & "proseguo ugualmente ?",
                       vbQuestion + vbYesNo + vbDefaultButton2) <> vbYes Then Return False
        End If


        ' A nonzero result from RigaAperta stops the confirmation. This is checked for both the
        ' VAT row frame and the due-date row frame.
        If FunzioniComuni.RigaAperta(FrameRigaIva, TaRigheIva, "con imponibile, Iva e contropartite", True) <> 0 Then Return False
        If FunzioniComuni.RigaAperta(FrameRigaScad, TaRigheScad, "scadenza", True) <> 0 Then Return False

        ' The control total is compared with the gross total only when ObbligoTotFatDiControllo is
        ' set.
        If ObbligoTotFatDiControllo.Value = True AndAlso TotDiControllo.Value <> TotFat.Value Then
            FunzioniComuni.MsgBlu(TotDiControllo, "Totale di controllo diverso da 'Tot.Lordo'", Me, 0, 0)
            Return False
        End If

        ' For document type TD04 a negative total is rejected.
        If Quadro.Value = "TD04" And TotFat.Value < 0 Then
            FunzioniComuni.MsgBlu(TotDiControllo, "Attenzione con il tipo documento TD04='Nota di credito' il totale non deve risultare negativo", Me, 0, 0)
            Return False
        End If

        ' The duplicate-invoice lookup runs only for new documents. Any non-empty string it
        ' returns means the invoice is already registered.
        If NuovoDoc Then
            If VerifSeFatturaGiaRegistrata(TipoRiva, RIvaX.Value, CFPInte.Value,
                                           ContoInte.Value, NDoc.Value,
                                           DtDoc.Value, db, True) <> "" Then Return False
        End If

        ' On failure the first data tab is selected, so the user sees the date fields the checks
        ' refer to.
        If ControlliAllaConfermaDelleRegistrazioniN(False, Data, DtDoc, AnnoX.Value,
                                                    CausaleArt, db, Me, 0, 0) = False Then
            TabControlInserimentoDati.SelectedPage = TabDati1
            Return False
        End If

        ' A registration whose date falls in an already printed VAT register period or journal
        ' period is refused.
        If ControllaSeGiaStampSuRegistri(Data.Value, AnnoX.Value, db) = True Then Return False
        If GiaStampSuGiornale(Data.Value, AnnoX.Value, False, Me.Text, db) = True Then Return False

        ' During automatic operations EsisteConto is called with VerifConto False. Otherwise it is
        ' called with True.
        Dim VerifConto As Boolean = True
        If OperazAutomInCorso Then
            VerifConto = False
        End If
        If EsisteConto(CFPInte.Value, ContoInte, db, Me, 0, 0, VerifConto) = False Then
            ContoInte.Focus()
            Return False
        End If

        ' An empty payment code skips the existence check. A code that is filled in must exist in
        ' Pagamento.
        If Pagamento.Value <> "" AndAlso db.Esiste("Pagamento", "COD", Pagamento.Value) = False Then
            MsgBlu(Pagamento, "Pagamento non esistente", Me, 0, 0)
            Return False
        End If

        ' A register flagged SplitPay cannot be combined with deferred VAT (ep).
        If db.RicTabN("registriiva", "SplitPay", "cod", RIvaX.Value) = True And ep.Value = True Then
            MsgBox("Non is può impostare 'Iva differita' in quanto si tratta di una fattura appartenente al registro iva " &
                   "riservato alle fatture soggette allo 'split payment'", vbInformation)
            Return False
        End If

        ' A True result from ControllaDtIncasso_e_PercPag means the collection dates or
        ' percentages were rejected.
        If ControllaDtIncasso_e_PercPag(NuovoDoc, DtDoc.Value, TaInte, ep.Value, DtIncasso1.Value, DtIncasso2.Value, DtIncasso3.Value, DtIncasso4.Value, DtIncasso5.Value, PercPag1.Value, PercPag2.Value, PercPag3.Value, PercPag4.Value, PercPag5.Value, db) Then Return False

        ' After MoveFirst, NoMatch means the grid holds no VAT rows, and at least one is required.
        TaRigheIva.MoveFirst()

        If TaRigheIva.NoMatch Then
            MsgBox("compilare la schermata con imponibile, iva e contropartite", vbInformation)
            Return False

        Else

            ' Each row's Codiva must exist in codiciiva. This loop leaves the cursor past the last
            ' row, so the next pass calls MoveFirst again.
            Do While TaRigheIva.NoMatch = False

                If db.Esiste("codiciiva", "COD", TaRigheIva.Field("Codiva").Value) = False Then
                    MsgBox("codice iva " + TaRigheIva.Field("Codiva").Value + " non esistente")
                    Return False
                End If

                TaRigheIva.MoveNext()

            Loop

            ' A nonzero withholding adds "- ritenuta d'acconto" to M. M is later stored in
            ' RegistrazioniCorrelate.
            If TotRitenuta.Value <> 0 Then
                M = M & vbLf & "- ritenuta d'acconto"
            End If

            ' The second pass over the rows sets RevCharge if any row has REVCH ticked. It sets
            ' Revchargeagenzie if any row's VAT code has the AV flag.
            Dim RevCharge As Boolean = False
            Dim Revchargeagenzie As Boolean = False


            TaRigheIva.MoveFirst()

            Do While TaRigheIva.NoMatch = False
                If TaRigheIva.Field("REVCH").Value = True Then
                    RevCharge = True
                End If

                If db.RicTabN("CodiciIva", "AV", "cod", TaRigheIva.Field("Codiva").Value) Then
                    Revchargeagenzie = True
                End If

                TaRigheIva.MoveNext()
            Loop

            ' A register reserved for reverse charge needs at least one row marked reverse charge.
            If RevCharge = False And RivaRiservatoRevCharge = True Then
                MsgBox("Si stratta ri un registro iva riservato al reverse charge ma non è stata selezionata la casella 'reverse charge'", vbInformation)
                Return False
            End If

            ' An AV VAT code is incompatible with deferred VAT, and the next check makes it
            ' incompatible with reverse charge too.
            If Revchargeagenzie = True And ep.Value <> 0 Then
                MsgBox("Sulle fatture con iva ad esigibilità differita non può essereci il codice iva 74ter agenzie viaggi", vbInformation)
                Return False
            End If

            If Revchargeagenzie = True And RevCharge = True Then
                MsgBox("Sulle fatture reverse charge non può essereci il codice iva 74ter agenzie viaggi", vbInformation)
                Return False
            End If

            ' Reverse charge rows and deferred VAT exclude each other.
            If RevCharge = True And ep.Value <> 0 Then
                MsgBox("Le fatture con iva ad esigibilità differita non possono essere soggette al reverse charge", vbInformation)
                Return False
            End If

            ' Reverse charge rows and the self-invoice checkbox must agree in both directions.
            ' Ticked rows without the checkbox fail, and the checkbox without ticked rows fails.
            If RevCharge = True And CKRevChargeAutofattura.Checked = False Then
                MsgBox("Ci sono righe con spunta su 'reverse charge' ma non è impostata la registrazione autofattura", vbInformation)
                Return False
            End If

            If RevCharge = False And CKRevChargeAutofattura.Checked = True Then
                MsgBox("Non ci sono righe con spunta su 'reverse charge' ma è impostata la registrazione autofattura", vbInformation)
                Return False
            End If

            ' A self-invoice needs a consistent related date, an existing target register and an
            ' existing accounting causale before it is listed in M.
            If CKRevChargeAutofattura.Checked = True Then

                If ep.Value = True Then
                    MsgBox("La casella 'fattura ad esigibilità differita' con spunta è incompatibile con la fattura soggerra al reverse charge", vbInformation)
                    Return False
                End If

                If VerificaDataRegistrazCorrelate(Data.Value, DataRevChargeAutofattura.Value, "autofattura reverse charge", db) = False Then Return False

                If db.Esiste("registriiva", "cod", RivaRevCharge.Value) = False Then
                    MsgBox("Inserire registro iva autofatture reverse charge", vbInformation)
                    Return False
                End If

                If db.Esiste("causaliart", "cod", CausaleRevChargeAutofattura.Value) = False Then
                    MsgBox("Inserire causale contabile autofatture reverse charge", vbInformation)
                    Return False
                End If

                M = M & vbLf & "- autofattura reverse charge"

            End If

            ' The reverse charge cost registration needs a consistent related date and an existing
            ' causale.
            If CKRevChargeCosto.Checked Then
                If VerificaDataRegistrazCorrelate(Data.Value, DataRevChargeCosto.Value, "registrazione costo reverse charge", db) = False Then Return False

                If db.Esiste("causaliart", "cod", CausaleArtRevCharge.Value) = False Then
                    MsgBox("Inserire Causale contabile in RevCharge, registrazione 'costo a fornitore'", vbInformation)
                    Return False
                End If
                M = M & vbLf & "- costo reverse charge"

            End If

            ' Convert.ToBoolean on the numeric difference is True for any nonzero value. For
            ' example, 1220 due minus 1220 in advances gives 0, and this block is skipped.
            If NuovoDoc Then
                If Convert.ToBoolean(TotDaPagare.Value - TotAnticipi.Value) = True Then

                    Dim deveNoparte1N As Boolean = False
                    ' The payment registration is offered only when no payment amount is filled in
                    ' and the payment code has creoregistrazpagamento set. Declining stops the
                    ' save, while automatic operations proceed without asking.
                    If ImpPagamento.Value = 0 AndAlso db.RicTabN("pagamento", "creoregistrazpagamento", "cod", Pagamento.Value) = True Then
                        If OperazAutomInCorso = False AndAlso
                                MsgBox(("" &
                                       vbLf & "Proseguo compilando automaticamente i dati registrazione pagamento in base alle impostazioni del codice pagamento ") + Pagamento.Value + " ?", MsgBoxStyle.YesNo + vbQuestion + MsgBoxStyle.DefaultButton2) <> vbYes Then Return False
                        deveNoparte1N = True
                    End If

                    ' Due dates are generated only when none exist yet and the payment code has
                    ' rows in pagamento_r.
                    If TotScad.Value = 0 AndAlso
                        db.Esiste("pagamento_r", "cod", Pagamento.Value) = True Then
                        If OperazAutomInCorso = False AndAlso
                                MsgBox(("" &
                                       vbLf & "Proseguo creando automaticamente le scadenze in base alle impostazioni del codice pagamento ") + Pagamento.Value + " ?", MsgBoxStyle.YesNo + vbQuestion + MsgBoxStyle.DefaultButton2) <> vbYes Then Return False
                        deveNoparte1N = True
                    End If

                    ' A single call fills in both the payment registration and the due dates,
                    ' whichever of the two prompts triggered it.
                    If deveNoparte1N Then
                        pImpostaPagamento_e_scadenze_Click(Nothing, Nothing)
                    End If

                End If

            End If

            ' Differenza is recalculated here, so the next check compares current payment data
            ' against the amount to pay.
            CalcoloDifferenzaPagamento()

            ' A mismatch between payment data and the amount due needs explicit confirmation. The
            ' check is skipped in automatic mode and when CFPInte is "P".
            If OperazAutomInCorso = False AndAlso
                    CFPInte.Value <> "P" AndAlso Differenza.Value <> 0 AndAlso
                    MsgBox("" &
                            "I dati del pagamento (registrazione pagamento oppure scadenze oppure selezione anticipi) non sono compilati o non corrispondono all'importo da pagare " &
                            vbCrLf & vbCrLf &
                            "Si segnala che proseguendo la gestione delle scadenze e partite aperte non potrà essere gestita correttamente" &
                            vbCrLf & vbCrLf &
                            "Proseguo ugualmente ?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + vbQuestion + vbCritical) <> vbYes Then Return False

            ' The payment registration needs a valid date, an existing "P" account, an existing
            ' causale, a compatible cash-basis setting and a nonzero amount.
            If CKPagamento.Checked Then
                If VerificaDataRegistrazPagamento(Data.Value, DataPagamento.Value, "registrazione pagamento", db) = False Then Return False

                If EsisteConto("P", ContoPagamento, db, Me, 0, 0, False) = False Then
                    MsgBox("Inserire contropartita per la registrazione del pagamento", vbInformation)
                    Return 0
                End If
                If db.Esiste("causaliart", "cod", CausalePagamento.Value) = False Then
                    MsgBox("Inserire causale contabile per la registrazione del pagamento", vbInformation)
                    Return 0
                End If

                If VerifRegimeDiCassa(AnnoX.Value, CausalePagamento.Value, db) = False Then Return 0
                ' When the year uses cash-basis accounting and the causale has a RegimeDiCassa
                ' type, that type must match the register. Register type "03" requires "PA", and
                ' register type "01" requires "IN".
                If db.RicTabN("ANNI", "RegimeDiCassa", "ANNO", Anno.Value) Then
                    Dim TipoRegimeDiCassa As String = db.RicTabN("causaliart", "RegimeDiCassa", "cod", CausalePagamento.Value)
                    If TipoRegimeDiCassa <> "" Then
                        If TipoRiva = "03" AndAlso
                           TipoRegimeDiCassa <> "PA" Then
                            MsgBox(("Regime di cassa:" & vbCrLf &
                                   "Il registro iva è di tipo " & TipoRiva & " ma nella registrazione pagamento la causale ") + CausalePagamento.Value + " è di tipo " + TipoRegimeDiCassa + "=incassi",
                                   MsgBoxStyle.Information)
                            Return False
                        ElseIf TipoRiva = "01" AndAlso
                                TipoRegimeDiCassa <> "IN" Then
                            MsgBox(("Regime di cassa:" & vbCrLf &
                                   "Il registro iva è di tipo " & TipoRiva & " ma nella registrazione pagamento la causale ") + CausalePagamento.Value + " è di tipo " + TipoRegimeDiCassa + "=pagamenti",
                                   MsgBoxStyle.Information)
                            Return False
                        End If
                    End If
                End If

                If ImpPagamento.Value = 0 Then
                    MsgBox("inserire l'importo nella registrazione per la registrazione del pagamento", vbInformation)
                    Return 0
                End If

                M = M & vbLf & "- registrazione pagamento"
            End If

            ' The cash transfer needs at least one account. Every account that is filled in must
            ' exist as "P".
            If CkGiroCorrisp.Checked Then
                If Conto1GiroCorrisp.Value = "" And Conto2GiroCorrisp.Value = "" Then
                    MsgBox("Giroconto contanti/mezzi elettronici: inserire almeno un conto", vbInformation)
                    Return 0
                End If

                If Conto1GiroCorrisp.Value <> "" Then
                    If EsisteConto("P", Conto1GiroCorrisp, db, Me, 0, 0, False) = 0 Then
                        MsgBox("Giroconto contanti/mezzi elettronici: inserire conto1", vbInformation)
                        Return 0
                    End If
                End If
                If Conto2GiroCorrisp.Value <> "" Then
                    If EsisteConto("P", Conto2GiroCorrisp, db, Me, 0, 0, False) = 0 Then
                        MsgBox("Giroconto contanti/mezzi elettronici: inserire conto2", vbInformation)
                        Return 0
                    End If
                End If

                If db.Esiste("causaliart", "cod", CausaleGiroCorrisp.Value) = False Then
                    MsgBox("Giroconto contanti/mezzi elettronici: inserire causale contabile", vbInformation)
                    Return 0
                End If

                ' The two amounts must add up to the total. For example, 100 and 20 pass against
                ' 120, but not against 110.
                If Importo1GiroCorrisp.Value + Importo2GiroCorrisp.Value <> TotGiroCorrisp.Value Then
                    MsgBox("Giroconto contanti/mezzi elettronici: l'importo non quadra", vbInformation)
                    Return False
                End If
            End If


            Dim DtScad As String = ""

            ' Each due date is added to M as "- scadenza al" followed by the date part of
            ' datascad.
            TaRigheScad.Refresh()

            Do While TaRigheScad.NoMatch = False
                DtScad = DtScad & TaRigheScad.Field("datascad").Value & " - "
                M = (M & vbLf & "- scadenza al ") + TaRigheScad.Field("datascad").Value.date
                TaRigheScad.MoveNext()
            Loop

            Me.CambiaCliFor()


            ' The e-invoice data transmission settings are filled in only when
            ' NonSegnaloSeMancaTipoTrasmDatFatt is off. The RevCharge flag found in the row pass
            ' above is passed along.
            If NonSegnaloSeMancaTipoTrasmDatFatt.Value = False Then
                FunzioniComuni.ImpostaDatiSpesometro(AnnoX.Value, NuovoDoc, TipoRiva, IdPaese.Text, ContoInte.Value, CFPInte.Value, NotaVar.Value, RevCharge, False, Quadro.Value, OpRevCh.Value, DocRiep.Value, db, ImpostoAutomaticamenteTipoTrasmDatFatt.Value)
            End If

            ' For new type "03" registrations with a withholding, the user is offered the chance
            ' to set SoggCu on the subject's record when it is not already set.
            If NuovoDoc And TipoRiva = "03" And TotRitenuta.Value <> 0 Then
                If db.RicTabN("Anagrafiche", "SoggCu", "cod", ContoInte.Value, "cfp", CFPInte.Value) = False Then

                    If MsgBox("Aggiorno sull'anagrafica del soggetto " + ContoInte.Value + " il flag 'Soggetto a CU (certificazione unica)", vbQuestion + vbYesNo) = vbYes Then
                        db.UpDtTabN("Anagrafiche", "SoggCu", True, "cod", ContoInte.Value, "cfp", CFPInte.Value)
                    End If

                End If


            End If

            ' When an XML file is attached and the payment code differs from the one on the
            ' subject's record, the user may copy it there.
            If Pagamento.Value <> "" AndAlso
                NomeFileXml.Value <> "" Then
                Dim PagamAnag As String = db.RicTabN("anagrafiche", "pagamento", "cod", ContoInte.Value, "cfp", CFPInte.Value)
                If Pagamento.Value <> PagamAnag Then
                    If MsgBox("Aggiorno il codice pagamento in anagrafica", vbQuestion + vbYesNo) = vbYes Then
                        db.UpDtTabN("Anagrafiche", "Pagamento", Pagamento.Value, "cod", ContoInte.Value, "cfp", CFPInte.Value)
                    End If

                End If

            End If

            ' Changing the XML file name of an existing registration needs a critical
            ' confirmation, and the accepted change is logged through Track.
            If NuovoDoc = False AndAlso
                    TaInte.Field("NomeFileXml").Value <> NomeFileXml.Value Then
                Dim Ris As String = "Il NomeFileXml è stato modificato manualmente" + vbCrLf +
                        "da " + TaInte.Field("NomeFileXml").Value + vbCrLf +
                        " a " + NomeFileXml.Value + vbCrLf +
                        "(Nota tecnica: sulla tabella ByteFattXml il nome non viene modificato in quanto il riferimento è il n.registrazione)" + vbCrLf + vbCrLf + vbCrLf +
                        "SEI CONSCIO DI QUELLO CHE STAI FACENDO ?"
                If MsgBox(Ris, vbQuestion + vbYesNo + vbCritical + vbDefaultButton2) <> vbYes Then Return 0

                Track("", DbDitta, "RegistrazioniIva " & Ris & "=Yes", 4)
            End If

            ' The articoli lock covers the article, protocol and document-number checks and every
            ' write up to the commit. It is released after the commit. The early exits release
            ' it themselves.
            db.LockTabella("articoli")

            ' When the article check fails, the articoli lock is released before returning.
            If ControlliNArticolo(NuovoDoc, Articolo.Value, TaInte, AnnoX.Value, db) = False Then
                db.UnLockTabella("articoli")
                Return 0
            End If

            ' When the protocol already exists and the register numbers documents automatically,
            ' NDoc is set to NProt. The register's prefix and suffix are then applied, and the
            ' user is sent back to the first tab.
            If VerificaProtGiaEsistente(NuovoDoc, AnnoX.Value, "", RIvaX.Value, NProt, Est, TaInte, db) = True Then
                If db.RicTabN("registriiva", "nfatauto", "cod", RIvaX.Value) = True Then
                    NDoc.Value = NProt.Value.ToString
                End If
                NDoc.Value = SettaPrefissoSuffisso(NDoc.Value, RIvaX.Value, AnnoX.Value, db)
                TabControlInserimentoDati.ActivatePage(TabDati1)
                Return 0

            End If

            ' The document number uniqueness check runs only for type "01" registers.
            If TipoRiva = "01" Then
                If VerificaNDocGiaEsistente(NuovoDoc, AnnoX.Value, "", RIvaX.Value, NDoc.Value, TaInte, db) = True Then
                    db.UnLockTabella("articoli")
                    TabControlInserimentoDati.ActivatePage(TabDati1)
                    Return 0
                End If
            End If
            ' The child rows in moviva, movimenti and Scadenze are matched by the article value
            ' currently held in TaInte. They are moved to the form's article and year, so they
            ' follow a renumbered registration.
            db.Execute("update moviva set " &
                          Ge.Cw("Articolo", Articolo.Value) & "," &
                          Ge.Cw("Anno", Anno.Value) &
                          " Where " & Ge.Cw("Articolo", "=", TaInte.Field("Articolo").Value), True)

            db.Execute("update movimenti set " &
                          Ge.Cw("Articolo", Articolo.Value) & "," &
                          Ge.Cw("Anno", Anno.Value) &
                          " Where " & Ge.Cw("Articolo", "=", TaInte.Field("Articolo").Value), True)

            ' Scadenze also takes the current CFP and account, so the due dates follow a change of
            ' subject.
            db.Execute("update Scadenze set " &
                          Ge.Cw("Articolo", Articolo.Value) & "," &
                          Ge.Cw("Anno", Anno.Value) & "," &
                          Ge.Cw("CFP", CFPInte.Value) & "," &
                          Ge.Cw("conto", "=", ContoInte.Value) &
                          " Where " & Ge.Cw("Articolo", "=", TaInte.Field("Articolo").Value), True)

            ' The totals are copied into the record before AggiornaDati and Update.
            TaInte.Field("TotImponibile").Value = TotImponibile.Value
            TaInte.Field("TotIva").Value = TotIva.Value
            TaInte.Field("TotIvaInd").Value = TotIvaInd.Value
            TaInte.Field("TotFat").Value = TotFat.Value
            TaInte.Field("TotRitenuta").Value = TotRitenuta.Value
            TaInte.Field("TotDovuto").Value = TotDovuto.Value
            TaInte.AggiornaDati(Me)

            DiversiX_Sql(Articolo.Value, TaInte.Field("CfpD").Value, TaInte.Field("ContoD").Value, TaInte.Field("CfpA").Value, TaInte.Field("ContoA").Value, db)

            ' Mid from position 2 drops the leading vbLf and keeps at most 250 characters. For
            ' example, vbLf & "- costo reverse charge" becomes "- costo reverse charge".
            M = Mid(M, 2, 250)

            TaInte.Field("RegistrazioniCorrelate").Value = M
            TaInte.Field("TotDaPagare").Value = TotDaPagare.Value

            If AggiornoAutoApprFattXml.Checked Then
                AggiornaTabellaAutoApprFattXml_r()
            End If

            ' The value returned by Update is passed to ArcDoc1.Salva to link the stored document.
            Dim rc As Long = TaInte.Update
            Dim Ms As String = "Salvato : "

            Ms = (Ms & vbCrLf & "- Registrazione iva N." & "Protocollo " & NProt.Value.ToString) + Est.Value + " del registro iva " + RIvaX.Value + "  (" + Articolo.Value.ToString + ")"


            ' Each linked registration builder appends its own lines to the message Ms.
            CreaRegistrazioneRevChargeAutofattura(Ms)

            ' The payment registration reads TaInte and TaRigheMov, which is why those cursors are
            ' disposed only after this call and the next.
            CreaRegistrazionePagamento(NuovoDoc, ArticoloPagamento.Value,
                                       NProtPagamento.Value, CKPagamento.Checked, Anno.Value,
                                       ContoPagamento.Value, NotaVar.Value, ImpPagamento.Value,
                                       TipoRiva, CFPInte.Value, ContoInte.Value,
                                       DataPagamento.Value, CausalePagamento.Value,
                                       DescrizionePagamento.Value, Articolo.Value, TotDaPagare.Value, TotAnticipi.Value, Ms, TaInte, TaRigheMov, db)

            CreaRegistrazioneGiroCorrisp(NuovoDoc, ArticoloGiroCorrisp.Value,
                                         nProtGiroCorrisp.Value, CkGiroCorrisp.Checked,
                                         Conto1GiroCorrisp.Value, Conto2GiroCorrisp.Value, NotaVar.Value,
                                         Importo1GiroCorrisp.Value, Importo2GiroCorrisp.Value,
                                         TipoRiva, CFPInte.Value, ContoInte.Value,
                                         Data.Value, CausaleGiroCorrisp.Value,
                                         DescrizioneGiroCorrisp.Value, Articolo.Value, Ms, TaInte, TaRigheMov, db)

            ScaricaAnticipi(Articolo.Value, db)
            MemorizzaDtIncasso_e_PercPag(Articolo.Value, DtIncasso1.Value, DtIncasso2.Value, DtIncasso3.Value, DtIncasso4.Value, DtIncasso5.Value, PercPag1.Value, PercPag2.Value, PercPag3.Value, PercPag4.Value, PercPag5.Value, db)
            ' The row cursors are disposed once every builder has used them.
            TaRigheMov.Dispose()
            TaRigheIva.Dispose()
            TaRigheScad.Dispose()

            SettaNlDappertutto(db)
            ' When the invoice bytes are kept in the database, the file is saved before the commit
            ' so it joins the same transaction. Otherwise it is saved after the commit.
            ' During automatic operations no commit is made here.
            If ByteFattXmlNelDB = True Then ArcDoc1.Salva(rc)
            ' Only a non-automatic run commits here. When the bytes are kept in the database,
            ' Salva has already run inside the transaction.
            If OperazAutomInCorso = False Then db.TransactionCommit()




            If ByteFattXmlNelDB = False Then ArcDoc1.Salva(rc)

            ' The articoli lock is released only after the commit and the file save.
            db.UnLockTabella("articoli")

            ' For new documents, the selected XML files of the invoice and of the self-invoice are
            ' moved with their article numbers.
            If NuovoDoc = True Then
                If NomeFileXml.Value <> "" Then SpostaFileSelezionato(Articolo.Value, NomeFileXmlOriginale.Text, NomeFileXml.Value, Ms)
                If NomeFileXmlRevChargeAutofattura.Value <> "" Then
                    SpostaFileSelezionato(ArticoloRevChargeAutofattura.Value, NomeFileXmlOriginaleRevChargeAutofattura.Text, NomeFileXmlRevChargeAutofattura.Value, Ms)
                End If
            End If

            TaInte.Dispose()
            ' The due dates from LabelScadenzeCreate are added to the final message, which is
            ' shown only outside automatic operations.
            If LabelScadenzeCreate.Text <> "" Then Ms = Ms & vbCrLf & "- Scadenze al " & LabelScadenzeCreate.Text
            If OperazAutomInCorso = False Then
                MsgBox(Ms, vbInformation, Me.Text)
            End If
            VideataIniziale(1)

            ' DataR keeps the registration date of a new document.
            If NuovoDoc = True Then
                DataR = Data.Value
            End If

            ' NprotEst is built as protocol plus "/" plus the extension when there is one. For
            ' example, 15 and "A" give "15/A". The key-up handler is then called directly with
            ' Nothing arguments.
            NprotEst.Value = NProt.Value.ToString

            If Est.Value <> "" Then NprotEst.Value = NprotEst.Value + "/" + Est.Value

            NprotEst_zKeyUp1(Nothing, Nothing)
            Return True

        End If

    End Function


End Class
