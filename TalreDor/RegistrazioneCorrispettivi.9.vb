' Confirms a daily-receipts (corrispettivi) VAT entry and splits it into one VAT registration per
' distinct receipt date. PConferma_Click first runs a chain of checks on the form, the IVA rows
' (TaRigheIva), the due-date rows (TaRigheScad) and the database through db. Any failed check or
' declined prompt leaves through Exit Sub or GoTo FINE before anything is written. The last phase
' locks ARTICOLI and gives each date a new article and protocol number. It moves that date's
' moviva/movimenti rows from the current article onto the new one, adds a header record through
' TaInte and creates the linked payment data. It then commits, unlocks and reloads the form on the
' last protocol created.
Imports MdbSQL
Imports Ge = Ge1.Generale

Partial Public Class RegistrazioneCorrispettivi
    Inherits Form

    Private Sub PConferma_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PConferma.Click

        Dim Ritorno As String
        Ritorno = ""

        ' Everything below runs only when both RigaAperta calls return 0 for the IVA-row frame and
        ' the due-date frame; otherwise the click does nothing.
        If FunzioniComuni.RigaAperta(FrameRigaIva, TaRigheIva, "con incassi giornalieri", True) = 0 AndAlso FunzioniComuni.RigaAperta(FrameRigaScad, TaRigheScad, "scadenza", True) = 0 Then
            ' The control total is enforced only when ObbligoTotFatDiControllo is set, and then it
            ' must equal TotFat exactly.
            If ObbligoTotFatDiControllo.Value = True AndAlso TotDiControllo.Value <> TotFat.Value Then
                FunzioniComuni.MsgBlu(TotDiControllo, "Totale di controllo diverso da 'Tot.Lordo'", Me, 0, 0)
                Exit Sub
            End If

            ' The duplicate check runs only for new documents. RicTabN returns the article number
            ' of a matching ARTICOLI row, or 0 when none exists. For register types 02, 07 and 09
            ' the match also requires the same register RIvaX, so identical document data in
            ' another register is not flagged.
            If NuovoDoc Then
                Dim ArticoliFatture As Long
                'modificato aprile 2020
                If TipoRiva <> "02" And TipoRiva <> "07" And TipoRiva <> "09" Then
                    ArticoliFatture = db.RicTabN("ARTICOLI", "Articolo", "CFP", CFPInte.Value, "CONTO", ContoInte.Value, "NDOC", NDoc.Value, "DTDOC", DtDoc.Value)
                Else
                    ArticoliFatture = db.RicTabN("ARTICOLI", "Articolo", "CFP", CFPInte.Value, "CONTO", ContoInte.Value, "NDOC", NDoc.Value, "DTDOC", DtDoc.Value, "Riva", RIvaX.Value)
                End If
                If ArticoliFatture <> 0 Then
                    ' No is the default button, and any answer other than Yes abandons the confirm
                    ' through FINE.
                    If MsgBox("Controllo doppie registrazioni" + vbLf + vbLf +
                              "ESISTE GIA' la registrazione del " + Ge.DtToString(CDate(db.RicTabN("ARTICOLI", "dt", "articolo", ArticoliFatture))) +
                              " N.Prot." + db.RicTabN("ARTICOLI", "nprot", "articolo", ArticoliFatture).ToString +
                              " Anno " + db.RicTabN("ARTICOLI", "anno", "articolo", ArticoliFatture).ToString +
                              " Reg.Iva " + db.RicTabN("ARTICOLI", "riva", "articolo", ArticoliFatture).ToString + vbLf +
                              "riferita al conto " + CFPInte.Value + ContoInte.Value + " n.documento " + NDoc.Value + " del " + Ge.DtToString(CDate(DtDoc.Value)) +
                              vbLf + "proseguo ugualmente", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then GoTo FINE
                End If
            End If
            '-----------------------controllo date incassi giornalirri---------------------------------------
            TaRigheIva.MoveFirst()
            ' Each row's DtCorrisp is copied into Data and DtDoc so the shared date checks run
            ' once per receipt date. After the loop Data holds the last row's date, which the
            ' related-registration checks further down receive.
            Do While Not TaRigheIva.NoMatch
                Data.Value = TaRigheIva.Field("DtCorrisp").Value
                DtDoc.Value = Data.Value
                If Not FunzioniComuni.ControlliAllaConfermaDelleRegistrazioniN(False, Data, DtDoc, AnnoX.Value, CausaleArt, db, Me, 0, 0) Then
                    GoTo FINE
                End If
                ' A True result from either printed-register check stops the confirm without
                ' saving.
                If FunzioniComuni.ControllaSeGiaStampSuRegistri(Data.Value, AnnoX.Value, db) Then
                    GoTo FINE
                End If
                If FunzioniComuni.GiaStampSuGiornale(Data.Value, AnnoX.Value, False, Me.Text, db) Then
                    GoTo FINE
                End If
                TaRigheIva.MoveNext()
            Loop
            '-----------------------------------------------------------------------------------------------
            If Not FunzioniComuni.EsisteConto(CFPInte.Value, ContoInte, db, Me, 0, 0, True) Then
                ContoInte.Focus()
                Exit Sub
            End If
            ' An empty payment code is accepted; only a non-empty code must exist in Pagamento.
            If Pagamento.Value <> "" AndAlso Not db.Esiste("Pagamento", "COD", Pagamento.Value) Then
                FunzioniComuni.MsgBlu(Pagamento, "Pagamento non esistente", Me, 0, 0)
                Exit Sub
            End If
            ' A register flagged SplitPay cannot be combined with deferred VAT (ep).
            If db.RicTabN("registriiva", "SplitPay", "cod", RIvaX.Value) = True And ep.Value = True Then
                MsgBox("Non is può impostare 'Iva differita' in quanto si tratta di una fattura appartenente al registro iva riservato alle fatture soggette allo 'split payment'", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                Exit Sub
            End If
            ' When the collection-date/percentage check fails, the confirm is blocked only if
            ' there are no IVA rows at all; with at least one row it carries on.
            If Not FunzioniComuni.ControllaDtIncasso_e_PercPag(NuovoDoc, DtDoc.Value, TaInte, ep.Value, DtIncasso1.Value, DtIncasso2.Value, DtIncasso3.Value,
                                                               DtIncasso4.Value, DtIncasso5.Value, PercPag1.Value, PercPag2.Value, PercPag3.Value, PercPag4.Value, PercPag5.Value, db) Then
                TaRigheIva.MoveFirst()
                If TaRigheIva.NoMatch Then
                    MsgBox("compilare gli incassi giornalieri", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                    Exit Sub
                End If
            End If
            TaRigheIva.MoveFirst()
            Do While Not TaRigheIva.NoMatch
                ' Every IVA row's code must exist in codiciiva; the first unknown code is reported
                ' and the confirm stops.
                If Not db.Esiste("codiciiva", "COD", TaRigheIva.Field("Codiva").Value) Then
                    MsgBox("codice iva " + TaRigheIva.Field("Codiva").Value + " non esistente")
                    Exit Sub
                End If
                TaRigheIva.MoveNext()
            Loop
            '----------------------------------------------
            '-------- a solo titolo di informazione vengono appesi alla nota var in prima riga
            '----note aggiuntive
            If TotRitenuta.Value <> 0 Then Ritorno &= vbLf & "- ritenuta d'acconto"
            ' One pass over the rows sets RevCharge when any row has REVCH ticked, and AV when any
            ' row's VAT code has the AV flag. The checks that follow forbid AV with deferred VAT,
            ' AV with reverse charge, and reverse charge with deferred VAT.
            Dim RevCharge As Boolean = False
            Dim AV As Boolean = False
            TaRigheIva.MoveFirst()
            Do While Not TaRigheIva.NoMatch
                If TaRigheIva.Field("REVCH").Value = True Then RevCharge = True
                If db.RicTabN("CodiciIva", "AV", "cod", TaRigheIva.Field("Codiva").Value) Then AV = True
                TaRigheIva.MoveNext()
            Loop
            If AV And ep.Value <> 0 Then
                MsgBox("Sulle fatture con iva ad esigibilità differita non può essereci il codice iva 74ter agenzie viaggi", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                Exit Sub
            End If
            If AV And RevCharge Then
                MsgBox("Sulle fatture reverse charge non può essereci il codice iva 74ter agenzie viaggi", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                Exit Sub
            End If

            If RevCharge And ep.Value <> 0 Then
                MsgBox("Le fatture con iva ad esigibilità differita non possono essere soggette al reverse charge", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                Exit Sub
            End If
            ' Reverse-charge rows and the self-invoice checkbox must agree both ways: rows without
            ' the box, or the box without rows, are each rejected.
            If RevCharge And CKRevChargeAutofattura.Checked = False Then
                MsgBox("Ci sono righe con spunta su 'reverse charge' ma non è impostata la registrazione autofattura", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                Exit Sub
            End If
            If RevCharge = False And CKRevChargeAutofattura.Checked = True Then
                MsgBox("Non ci sono righe con spunta su 'reverse charge' ma è impostata la registrazione autofattura", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                Exit Sub
            End If
            If CKRevChargeAutofattura.Checked Then
                If ep.Value = True Then
                    MsgBox("La casella 'fattura ad esigibilità differita' con spunta è incompatibile " &
                           "con la fattura soggerra al reverse charge", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                    Exit Sub
                End If
                ' Data here is the date of the last IVA row read by the date loop above.
                If Not FunzioniComuni.VerificaDataRegistrazCorrelate(Data.Value, DataRevChargeAutofattura.Value, "autofattura reverse charge", db) Then
                    GoTo FINE
                End If
                If Not db.Esiste("registriiva", "cod", RivaRevCharge.Value) Then
                    MsgBox("Inserire registro iva autofatture reverse charge", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                    Exit Sub
                End If
                If Not db.Esiste("causaliart", "cod", CausaleRevChargeAutofattura.Value) Then
                    MsgBox("Inserire causale contabile autofatture reverse charge", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                    Exit Sub
                End If
                Ritorno &= vbLf & "- autofattura reverse charge"
            End If
            If CKRevChargeCosto.Checked Then
                If Not FunzioniComuni.VerificaDataRegistrazCorrelate(Data.Value, DataRevChargeCosto.Value, "registrazione costo reverse charge", db) Then
                    GoTo FINE
                End If
                If Not db.Esiste("causaliart", "cod", CausaleArtRevCharge.Value) Then
                    MsgBox("Inserire Causale contabile in RevCharge, registrazione 'costo a fornitore'", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                    Exit Sub
                End If
                Ritorno &= vbLf & "- costo reverse charge"
            End If
            Dim CompilaPagam As Boolean

            'compila in automatico importo e scad pagam solo se Totdapagare - anticipi <> 0 // aggiunto anticipi
            If NuovoDoc AndAlso CBool(TotDaPagare.Value - TotAnticipi.Value) Then
                CompilaPagam = False
                'proposta automatica registrazione
                If ImpPagamento.Value = 0 AndAlso db.RicTabN("pagamento", "creoregistrazpagamento", "cod", Pagamento.Value) = True Then
                    ' Declining either proposal abandons the whole confirm, not just the automatic
                    ' fill.
                    If MsgBox("" +
                              vbLf + "Proseguo compilando automaticamente i dati registrazione pagamento in base alle impostazioni del codice pagamento " + Pagamento.Value + " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then GoTo FINE
                    CompilaPagam = True
                End If
                If TotScad.Value = 0 AndAlso db.Esiste("pagamento_r", "cod", Pagamento.Value) Then
                    If MsgBox("" +
                              vbLf + "Proseguo creando automaticamente le scadenze in base alle impostazioni del codice pagamento " + Pagamento.Value + " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then GoTo FINE
                    CompilaPagam = True
                End If
                ' The payment-and-due-date routine is called once even when both proposals were
                ' accepted.
                If CompilaPagam Then pImpostaPagamento_e_scadenze_Click(Nothing, Nothing)
            End If

            ' The balance check runs only when at least one of payment, due dates or advances is
            ' non-zero. For example payment 40 + due dates 60 = 100 against total 120 - advances
            ' 20 = 100 passes silently. Any mismatch lists the non-zero parts and asks for
            ' confirmation, with No as default.
            If TotScad.Value <> 0 Or ImpPagamento.Value <> 0 Or TotAnticipi.Value <> 0 Then
                Dim msg As String
                msg = ""
                If ImpPagamento.Value + TotScad.Value <> TotDaPagare.Value - TotAnticipi.Value Then
                    If ImpPagamento.Value <> 0 Then msg = "importo registrazione pagamento"
                    If TotScad.Value <> 0 Then
                        If msg <> "" Then msg &= " + "
                        msg &= "importo scadenze"
                    End If
                    If TotAnticipi.Value <> 0 Then
                        If msg <> "" Then msg &= " + "
                        msg &= "importo anticipi"
                    End If
                    If msg = "" Then
                        msg = "Mancano le scadenze o la registrazione contestuale del pagamento"
                    Else
                        msg &= " diverso dal totale fattura."
                    End If
                    If MsgBox(msg & vbLf &
                              "si vuole comunque confermare la registrazione?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then GoTo FINE
                End If
            End If

            ' With the contextual payment ticked, it needs a valid date, a P-type counter-account,
            ' an existing causal, a non-zero amount and a passing cash-regime check before saving.
            If CKPagamento.Checked Then
                If Not FunzioniComuni.VerificaDataRegistrazPagamento(Data.Value, DataPagamento.Value, "registrazione pagamento", db) Then
                    GoTo FINE
                End If
                If Not FunzioniComuni.EsisteConto("P", ContoPagamento, db, Me, 0, 0, False) Then
                    MsgBox("Inserire contropartita per la registrazione del pagamento", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                    Exit Sub
                End If
                If Not db.Esiste("causaliart", "cod", CausalePagamento.Value) Then
                    MsgBox("Inserire causale contabile per la registrazione del pagamento", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                    Exit Sub
                End If
                If ImpPagamento.Value = 0 Then
                    MsgBox("inserire l'importo nella registrazione per la registrazione del pagamento", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                    Exit Sub
                End If
                If Not FunzioniComuni.VerifRegimeDiCassa(AnnoX.Value, CausalePagamento.Value, db) Then
                    GoTo FINE
                End If
                Ritorno &= vbLf & "- registrazione pagamento"
            End If

            Dim Scad As String
            Scad = ""
            ' Each due date is appended to the note text Ritorno as a separate line.
            TaRigheScad.Refresh()
            Do While Not TaRigheScad.NoMatch
                Scad = Scad & CStr(TaRigheScad.Field("datascad").Value) & " - "
                Ritorno = Ritorno + vbLf + "- scadenza al " + TaRigheScad.Field("datascad").Value.date
                TaRigheScad.MoveNext()
            Loop

            CambiaCliFor() 'er RegistroUltimoConto
            ' ARTICOLI stays locked from here until after the commit, covering the numbering below
            ' that reads the current maxima.
            db.LockTabella("articoli")
            Dim Messa As String = "Salvato : "
            Dim Indici As New McArrayList
            Dim P As Integer
            TaRigheIva.MoveFirst()
            ' Indici collects every row's DtCorrisp. The loop below then creates one registration
            ' per entry left after Group, and its For resets the counter P that this loop
            ' increments.
            Do While Not TaRigheIva.NoMatch
                P = P + 1
                Indici.Add(TaRigheIva.Field("DtCorrisp").Value)
                TaRigheIva.MoveNext()
            Loop
            Indici.Group()
            'registrazioni iva
            Dim OldArticolo As Long
            ' OldArticolo is the article the IVA and movement rows are currently stored under; the
            ' updates below move each date's rows off it.
            OldArticolo = TaInte.Field("Articolo").Value
            ' Drops the leading line feed that every appended note starts with and keeps at most
            ' 250 characters. For example vbLf & "- ritenuta d'acconto" becomes "- ritenuta
            ' d'acconto".
            Ritorno = Mid(Ritorno, 2, 250)
            For P = 0 To Indici.Count - 1
                ' The article number is the global maximum plus one. The protocol is the maximum
                ' within the same year and register plus one, so a last protocol of 57 gives 58.
                Articolo.Value = db.UltimoValore("articoli", "Articolo", New Object() {}, False) + 1
                NProt.Value = db.UltimoValore("articoli", "NProt", New Object() {"Anno", AnnoX.Value, "riva", RIvaX.Value}, False) + 1
                Data.Value = Indici(P)
                DtDoc.Value = Data.Value
                FunzioniComuni.ImpostaDatiSpesometro(AnnoX.Value, NuovoDoc, TipoRiva, "", ContoInte.Value, CFPInte.Value, NotaVar.Value, RevCharge, False, Quadro.Value, OpRevCh.Value, DocRiep.Value, db, True)
                ' Only moviva and movimenti rows of the old article whose DtCorrisp equals this
                ' date are moved to the new article and year. This is what splits the single entry
                ' by date.
                db.Execute("update moviva Set " & Ge.Cw("Articolo", Articolo.Value) & ", " & Ge.Cw("Anno", Anno.Value) & " Where " & Ge.Cw("Articolo", "=", OldArticolo) & " And " & Ge.Cw("DtCorrisp", "=", Indici(P)), True)
                db.Execute("update movimenti Set " & Ge.Cw("Articolo", Articolo.Value) & ", " & Ge.Cw("Anno", Anno.Value) & " Where " & Ge.Cw("Articolo", "=", OldArticolo) & " And " & Ge.Cw("DtCorrisp", "=", Indici(P)), True)

                ' A fresh header record is added for each date and filled through AggiornaDati,
                ' which is passed the form, so all date-specific fields must be set on the form
                ' beforehand.
                TaInte.AddNew()
                TaInte.AggiornaDati(Me)
                FunzioniComuni.CorrispDiversiX_Sql(Articolo.Value, TaInte.Field("CfpD").Value, TaInte.Field("ContoD").Value, TaInte.Field("CfpA").Value, TaInte.Field("ContoA").Value, db, Indici(P))
                'riporta in Registrazione correlate
                ' The collected notes (withholding tax, reverse charge, payment, due dates) are
                ' stored here for information only.
                TaInte.Field("RegistrazioniCorrelate").Value = Ritorno 'campo esistente: note aggiuntive 1
                ' The full TotDaPagare of the form is written on every per-date record.
                TaInte.Field("TotDaPagare").Value = TotDaPagare.Value 'se richiesta 'data incasso/percentuale pagamento' e arrivata qui non ha date incasso perche art.50bis
                Dim ix As Long
                ' The value returned by Update is kept for the document archive call at the end of
                ' this iteration.
                ix = TaInte.Update
                Messa = Messa + vbCrLf + "- Registrazione iva N.Protocollo " + NProt.Value.ToString + Est.Value + " del registro iva " + RIvaX.Value + "  (" + Articolo.Value.ToString + ")"
                ' Messa is passed on so the self-invoice and payment routines can add their own
                ' outcome lines to the summary shown at the end.
                CreaRegistrazioneRevChargeAutofattura(Messa)

                ''''''''''''''''''''''Creazione della registrazione di pagamento
                FunzioniComuni.CreaRegistrazionePagamento(NuovoDoc, ArticoloPagamento.Value, NProtPagamento.Value, CKPagamento.Checked, Anno.Value, ContoPagamento.Value, NotaVar.Value, ImpPagamento.Value, TipoRiva, CFPInte.Value, ContoInte.Value, DataPagamento.Value, CausalePagamento.Value, DescrizionePagamento.Value, Articolo.Value, TotDaPagare.Value, TotAnticipi.Value, Messa, TaInte, TaRigheMov, db)

                ' Advances, collection dates/percentages and the shared numbering are handled per
                ' new article, so they run once for each date.
                FunzioniComuni.ScaricaAnticipi(Articolo.Value, db)

                'memorizza percentuali e date pagamento 
                FunzioniComuni.MemorizzaDtIncasso_e_PercPag(Articolo.Value, DtIncasso1.Value, DtIncasso2.Value, DtIncasso3.Value,
                                                            DtIncasso4.Value, DtIncasso5.Value, PercPag1.Value, PercPag2.Value, PercPag3.Value, PercPag4.Value, PercPag5.Value, db)
                FunzioniComuni.SettaNlDappertutto(db)

                ArcDoc1.Salva(ix)
            Next P
            ' The row tables are released before the commit, while TaInte is disposed only after
            ' the commit and the unlock of ARTICOLI.
            TaRigheMov.Dispose()
            TaRigheIva.Dispose()
            TaRigheScad.Dispose()
            db.TransactionCommit()
            db.UnLockTabella("articoli")
            TaInte.Dispose()
            If LabelScadenzeCreate.Text <> "" Then Messa &= vbCrLf & "- Scadenze al " & LabelScadenzeCreate.Text
            MsgBox(Messa, MsgBoxStyle.Information, Me.Text)
            ' After the reset the form is reloaded on the last registration created. For example
            ' protocol 58 with extension "B" becomes "58/B", which the key-up handler then looks
            ' up.
            VideataIniziale(1)
            If NuovoDoc Then DataR = Data.Value
            NprotEst.Value = NProt.Value.ToString
            If Est.Value <> "" Then NprotEst.Value = NprotEst.Value + "/" + Est.Value
            NprotEst_zKeyUp1(Nothing, Nothing)
        End If
' Both declined prompts and failed checks end here, leaving the database unchanged.
FINE:
    End Sub
End Class
