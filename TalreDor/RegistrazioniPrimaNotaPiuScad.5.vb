' Handles the row and header logic of a journal entry form whose rows carry dare/avere amounts and
' linked rows in the Pagamenti table. Row edits keep the TaRigheMov recordset, the totals shown by
' Tot and the automatic counterpart rows in step. Confirming runs a chain of checks, fixes the
' rounding row, reapplies balances from the payments, saves the TaInte header and commits the open
' db transaction. Deleting commits removals for an existing entry or rolls back a new one.
' RegistazioneNonIvaAutomatica builds the text that marks entries created by other procedures as
' read-only.
Imports MyPackage_GE
Imports WinCogeUtility
Imports TalreDor.CoreProgramma

Partial Public Class RegistrazioniPrimaNotaPiuScad
    Inherits System.Windows.Forms.Form


    Private Sub pEliminaRiga_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pEliminaRiga.Click
        ' The rounding row is not removed by hand: the confirm step calls
        ' AggiornaRigaArrotondamento with the recomputed rounding total and lets it manage that
        ' row.
        If CInt(Val(TaRigheMov.Field("tiporiga").Value.ToString)) = TiporigaArrotPiuScad Then
            MsgBox("La riga arrotondamento si elimina automaticamente al salvataggio se non ci sono piÃƒÆ’Ã‚Â¹ arrotondamenti", MsgBoxStyle.Information)
        Else
            ' The payment links of the current row are matched by Articolo and Posi and are
            ' deleted before the row itself, so no Pagamenti row is left pointing at a position
            ' that no longer exists.
            db.Execute("delete from Pagamenti where " & Ge.Cw("Articolo", "=", Articolo.Value) & " and " & Ge.Cw("Posi", "=", Posi.Value), True)
            TaRigheMov.Delete()
            ' Once the row is gone, the automatic counterparts are rebuilt from the remaining rows
            ' and the grid is redrawn before the row editor is hidden and the totals are
            ' recomputed.
            CreaContropAutomaticheNuovo(TaRigheMov, ContropAutomatiche.Value)
            GrigliaRigheMov.McRefresh1(False)
            FrameRigaMov.Visible = False
            ContropAutomatiche.Enabled = True
            SelezioneScadRigaCorrente = Nothing
            Tot()
        End If
    End Sub

    ''' <summary>
    ''' Recomputes the totals by rewinding TaRigheMov with Refresh and summing every row until
    ''' NoMatch. Example: rows 100/0 and 0/60 give TotDare 100, TotAvere 60 and Sbilancio 40. An
    ''' empty recordset leaves all three at zero. The cursor ends past the last row, so callers that
    ''' loop again call Refresh first.
    ''' </summary>
    Public Sub Tot()
        TotDare.Value = 0
        TotAvere.Value = 0
        Sbilancio.Value = 0
        TaRigheMov.Refresh()
        Do While Not TaRigheMov.NoMatch
            TotDare.Value = TotDare.Value + TaRigheMov.Field("impodare").Value
            TotAvere.Value = TotAvere.Value + TaRigheMov.Field("impoavere").Value
            TaRigheMov.MoveNext()
        Loop
        Sbilancio.Value = TotDare.Value - TotAvere.Value
    End Sub

    Private Sub cfpR1_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles cfpR1.Trovato
        CFPTrovato(cfpR1.Value, ContoR1, True)
    End Sub

    Private Sub ImpoDare_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImpoDare.Leave
        DareAvere()
    End Sub

    Private Sub ImpoAvere_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImpoAvere.Leave
        DareAvere()
    End Sub

    ''' <summary>
    ''' Keeps only one side filled on a row, and dare wins when both are set. With Dare 50 and Avere
    ''' 30, Avere is cleared to 0; the second test then sees 0 and leaves Dare at 50.
    ''' </summary>
    Private Sub DareAvere()
        If ImpoDare.Value <> 0 Then
            ImpoAvere.Value = 0
        End If
        If ImpoAvere.Value <> 0 Then
            ImpoDare.Value = 0
        End If
    End Sub


    Private Sub PConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PConferma.Click

        ' The whole save runs only when RigaAperta reports no open row (0). Each check below
        ' leaves with Exit Sub, so the order decides which message the user sees first.
        If RigaAperta(FrameRigaMov, TaRigheMov, "", True) = 0 Then
            ' Sbilancio holds the value from the last Tot call, so an unbalanced entry is refused
            ' before any database work starts.
            If Sbilancio.Value <> 0 Then
                MsgBox("sbilancio: il totale dare deve essere uguale all'avere", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' In a cash-regime year, a causal flagged for that regime is refused outright. Any
            ' other causal needs an explicit Yes before the save continues.
            If db.RicTabN("ANNI", "RegimeDiCassa", "ANNO", Anno.Value) Then
                If db.RicTabN("causaliart", "RegimeDiCassa", "cod", CausaleArt.Value) <> "" Then
                    MsgBox("Non ÃƒÆ’Ã‚Â¨ consentito utilizzare la causale " + CausaleArt.Value + " in " + vbCrLf + Me.Text + vbCrLf + " in quanto ÃƒÆ’Ã‚Â¨ riservata agli incassi o pagamenti per il Regime di Cassa in semplificata che non devono essere registrati da questa schermata", MsgBoxStyle.Information)
                    Exit Sub
                Else
                    If MsgBox("Regime di cassa:" & vbCrLf & "si desidera comunque inserire una operazione di prima nota che non verrÃƒÆ’Ã‚Â" & ChrW(160) & " presa in considerazione nel 'registro incassi e pagamenti e nel relativi bilancio'", MsgBoxStyle.YesNo + MsgBoxStyle.Information) <> MsgBoxResult.Yes Then
                        Exit Sub
                    End If
                End If
            End If

            If GiaStampSuGiornale(Data.Value, AnnoX.Value, False, Me.Text, db) = True Then
                Exit Sub
            End If

            If ControlliAllaConfermaDelleRegistrazioniN(False, Data, DtDoc, AnnoX.Value, CausaleArt, db, Me, 0, 0) = False Then
                Exit Sub
            End If
            ' Every row's account must exist. The first row that fails stops the save, and
            ' EsisteConto is left to report the error.
            TaRigheMov.Refresh()
            Do While Not TaRigheMov.NoMatch
                If EsisteConto(TaRigheMov.Field("cfp").Value, TaRigheMov.Field("conto"), db, Me, 0, 0, True) = False Then
                    Exit Sub
                End If
                TaRigheMov.MoveNext()
            Loop

            'gestione arrotondamenti ---------------------------
            TaRigheMov.Refresh()
            ' After the rewind, NoMatch means the entry has no rows at all.
            If TaRigheMov.NoMatch Then
                MsgBox("prima di confermare bisogna inserire le 'righe' con gli importi in dare e avere ed i conti", MsgBoxStyle.Information)
                Exit Sub
            End If

            Dim msgRisultato As String = ""
            Dim apProp As String = ""
            ' apProp is filled from the entry's payments and is used later to build
            ' TipoArtCorrelato ("RegPag" & apProp) and DaScadAP.
            If Not DeterminaApDaPagamenti(db, Articolo.Value, apProp, msgRisultato) Then
                MsgBox(msgRisultato, MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ' A nonzero rounding total needs ContoArrot to exist as a "P" account before the
            ' rounding row can be written.
            Dim totArrot As Decimal = TotaleArrotRegistrazione(db, Articolo.Value)
            If totArrot <> 0 Then
                If EsisteConto("P", ContoArrot, db, Me, 0, 0, False) = False Then
                    MsgBox("inserire conto arrotondamenti", MsgBoxStyle.Information)
                    Exit Sub
                End If
            End If

            If Not NuovoDoc Then
                ' For an existing entry, balances are restored before the rows are rewritten.
                ' ApplicaSaldiDaPagamenti applies them again after the movements are renumbered.
                If Not RipristinaSaldiPrimaDiRiscrivere(db, Articolo.Value, msgRisultato) Then
                    MsgBox(msgRisultato, MsgBoxStyle.Critical)
                    Exit Sub
                End If
            End If

            ' The rounding row changes the totals, so the grid and Tot are refreshed and the
            ' balance is checked a second time.
            AggiornaRigaArrotondamento(db, TaRigheMov, Articolo.Value, Anno.Value, ContoArrot.Value, totArrot, apProp)
            GrigliaRigheMov.McRefresh1(False)
            Tot()

            If Sbilancio.Value <> 0 Then
                MsgBox("Dopo la riga arrotondamento lo sbilancio non e zero. Correggere le altre righe (es. banca/cassa).", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ' ----- fine gestione arrotondamento

            db.LockTabella("articoli")
            If ControlliNArticolo(NuovoDoc, Articolo.Value, TaInte, AnnoX.Value, db) = False Then
                db.UnLockTabella("articoli")
                TabControlInserimentoDati.ActivatePage(TabDati1)
                Exit Sub
            End If
            If VerificaProtGiaEsistente(NuovoDoc, AnnoX.Value, RIvaX.Value, "", NProt, Est, TaInte, db) = True Then
                TabControlInserimentoDati.ActivatePage(TabDati1)
                Exit Sub
            End If



            ' Saving as a preset replaces every CausaliArt_r row of this causal with a copy of the
            ' current rows. The account is kept only for "P" rows and blanked for the others. The
            ' causal is then flagged as preset and its automatic journal option is switched off.
            If SalvoRegistrazionePreimpostata.Checked = True Then
                db.Execute("Delete from CausaliArt_r where " & Ge.Cw("Cod", "=", CausaleArt.Value), True)
                Dim TaN As New MdbSQL.Recordset
                TaN.Open(db, "select * from CausaliArt_r", False, "", Nothing, False, False, Nothing, 30)
                TaRigheMov.Refresh()
                Do While Not TaRigheMov.NoMatch
                    TaN.AddNew()
                    TaN.Field("cod").Value = CausaleArt.Value
                    TaN.Field("cfp").Value = TaRigheMov.Field("cfp").Value
                    If TaRigheMov.Field("cfp").Value = "P" Then
                        TaN.Field("conto").Value = TaRigheMov.Field("conto").Value
                    Else
                        TaN.Field("conto").Value = ""
                    End If
                    TaN.Field("ImpoDare").Value = TaRigheMov.Field("ImpoDare").Value
                    TaN.Field("ImpoAvere").Value = TaRigheMov.Field("ImpoAvere").Value
                    TaN.Field("Descrizione").Value = TaRigheMov.Field("Descrizione").Value
                    TaN.Field("cfp").Value = TaRigheMov.Field("cfp").Value
                    TaN.Field("ContoControp").Value = TaRigheMov.Field("ContoControp").Value
                    TaN.Field("DiversiControp").Value = TaRigheMov.Field("DiversiControp").Value
                    TaN.Field("Posi").Value = TaRigheMov.Field("Posi").Value
                    TaN.Update()
                    TaRigheMov.MoveNext()
                Loop
                TaN.Dispose()

                db.UpDtTabN("CausaliArt", "DescrizionePreImp", Descrizione.Value, "Cod", CausaleArt.Value)
                db.UpDtTabN("CausaliArt", "RegPreImp", True, "Cod", CausaleArt.Value)
                db.UpDtTabN("CausaliArt", "AutoPrimaNota", False, "Cod", CausaleArt.Value)

            End If

            ' Rows still filed under the header's current Articolo are moved to the final Articolo
            ' and Anno. ApplicaSaldiDaPagamenti then reads the payments under the new number.
            db.Execute("update movimenti set Articolo=" & CLng(Articolo.Value).ToString & ", Anno=" & CInt(Anno.Value).ToString & " where " & Ge.Cw("Articolo", TaInte.Field("Articolo").Value), True)
            db.Execute("update pagamenti set Articolo=" & CLng(Articolo.Value).ToString & ", Anno=" & CInt(Anno.Value).ToString & " where " & Ge.Cw("Articolo", TaInte.Field("Articolo").Value), True)

            If Not ApplicaSaldiDaPagamenti(db, Articolo.Value, msgRisultato) Then
                MsgBox(msgRisultato, MsgBoxStyle.Critical)
                db.UnLockTabella("articoli")
                Exit Sub
            End If

            TaInte.AggiornaDati(Me)
            TaInte.Field("TipoArtCorrelato").Value = "RegPag" & apProp
            TaInte.Field("DaScadAP").Value = apProp
            ' If writing DaForm throws, AssicuraCampoDaForm is called and the write is retried.
            ' RegistazioneNonIvaAutomatica reads this value to tell entries saved here from
            ' generated ones.
            Try
                TaInte.Field("DaForm").Value = DaFormPiuScad
            Catch
                AssicuraCampoDaForm(db)
                TaInte.Field("DaForm").Value = DaFormPiuScad
            End Try
            DiversiX_Sql(Articolo.Value, TaInte.Field("CfpD").Value, TaInte.Field("ContoD").Value, TaInte.Field("CfpA").Value, TaInte.Field("ContoA").Value, db)
            ' Update returns the article number, and the document archive is saved under that
            ' number.
            Dim articoloSalvato As Long = TaInte.Update
            Dim msgConferma As String = "Salvata registrazione Prima nota + scadenze: " & vbCrLf & "- N.Protocollo " & NProt.Value.ToString + Est.Value + "  (" + Articolo.Value.ToString + ")"
            TaRigheMov.Dispose()
            Me.TarighePag.Dispose()

            SettaNlDappertutto(db)

            ' When ByteFattXmlNelDB is set, the archive is saved inside the transaction before the
            ' commit. Otherwise it is saved after the commit.
            If ByteFattXmlNelDB Then ArcDoc1.Salva(articoloSalvato)
            db.TransactionCommit()
            If Not ByteFattXmlNelDB Then ArcDoc1.Salva(articoloSalvato)
            db.UnLockTabella("articoli")
            TaInte.Dispose()
            MsgBox(msgConferma, MsgBoxStyle.Information, Me.Text)

            VideataIniziale(1)
            If NuovoDoc = True Then DataR = Data.Value
            ' The protocol lookup text is rebuilt as number plus "/" plus suffix, for example 15
            ' and "A" give "15/A". NprotEst_zKeyUp1 then reloads the saved entry into the form.
            NprotEst.Value = NProt.Value.ToString
            If Est.Value <> "" Then NprotEst.Value = NprotEst.Value + "/" + Est.Value
            NprotEst_zKeyUp1(Nothing, Nothing)

            AggiornaFrmRiconNew(ArticoloX.Value, db)

        End If
    End Sub

    Private Sub PElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PElimina.Click
        ' Deleting also requires no open row. An existing entry is checked against the printed
        ' journal, confirmed with No as the default, and has its balances restored before the
        ' header, movements, payments and archive are removed and committed.
        If RigaAperta(FrameRigaMov, TaRigheMov, "riga", True) = 0 Then
            If Not NuovoDoc Then
                If GiaStampSuGiornale(TaInte.Field("Dt").Value, AnnoX.Value, False, Me.Text, db) = True Then
                    Exit Sub
                End If
                If MsgBox("CONFERMA ELIMINAZIONE N.PROTOCOLLO " & NProt.Value.ToString + Est.Value, MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.No Then Exit Sub
                Dim msgElim As String = ""
                If Not RipristinaSaldiInEliminazione(db, ArticoloX.Value, msgElim) Then
                    MsgBox(msgElim, MsgBoxStyle.Critical)
                    Exit Sub
                End If
                TaInte.Delete()
                db.Delete("movimenti", "Articolo", ArticoloX.Value)
                db.Delete("pagamenti", "Articolo", ArticoloX.Value)
                ArcDoc1.Elimina()
                Me.TarighePag.Dispose()
                TaRigheMov.Dispose()
                db.TransactionCommit()
            Else
                ' A new entry has nothing stored yet beyond the open transaction, so it is rolled
                ' back instead of deleted row by row.
                If MsgBox("Conferma eliminazione nuova registrazione", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.No Then Exit Sub
                Me.TarighePag.Dispose()
                TaRigheMov.Dispose()
                db.TransactionRollback()
            End If
            ' Both branches end by disposing the header and clearing the lookup fields before
            ' returning to the initial view.
            TaInte.Dispose()
            NprotEst.Value = ""
            NprotX.Value = ""
            ArticoloX.Value = ""
            LabelDescrArt.zText = ""
            VideataIniziale(1)
        End If
    End Sub

    Private Function SettaDescrizioneConNfatDtFat() As String
        Return ""
    End Function
    ''' <summary>
    ''' Returns "" when the entry may be edited here, or else a description of where it came from
    ''' followed by the read-only notice. With a nonzero ArtCorrelato, the protocol and IVA register
    ''' of the linked article are always appended. That text is returned only if some case sets
    ''' Bloccato.
    ''' </summary>
    Private Function RegistazioneNonIvaAutomatica() As String
        Dim valRieturn As String
        Dim txt As String = "scrittura contabile "
        Dim Bloccato As Boolean = False
        If TaInte.Field("ArtCorrelato").Value <> 0 Then
            Dim rivaCorrelato As String = db.RicTabN("articoli", "riva", "articolo", TaInte.Field("ArtCorrelato").Value)
            Select Case TaInte.Field("TipoArtCorrelato").Value
                Case "RITEN1", "RITEN2"
                    txt = txt & "GIRO RITENUTA D'ACCCONTO" & vbLf & "vecchio sistema che salvava la ritenuta in una registrazione a parte "
                    Bloccato = True
                Case "REVCHARGEAUTOFATTURA"
                    Bloccato = True
                Case "REVCHARGECOSTO"
                    txt = txt & "'COSTO A FORNITORE' DI FATTURA REVERSE CHARGE" & vbLf & "creata automaticamente dalla registrazione fattura: "
                    Bloccato = True
                Case "PAGAM"
                    txt = txt & "PAGAMENTO" & vbLf & "creata automaticamente dalla registrazione fattura:"
                    Bloccato = True
                Case "GIROCORRISP"
                    txt = txt & "Registrazione giro corrispettivi contaniti/elettronici" & vbLf & "creata automaticamente dalla registrazione corrispettivi:"
                    Bloccato = True
            End Select
            txt = txt & vbLf & "n.protocollo " & (db.RicTabN("articoli", "nprot", "articolo", TaInte.Field("ArtCorrelato").Value).ToString + db.RicTabN("articoli", "est", "articolo", TaInte.Field("ArtCorrelato").Value))
            txt = txt & " del registro iva " & rivaCorrelato & " " & db.RicTabN("registriIva", "descrizione", "cod", rivaCorrelato) & vbLf
        End If
        If Bloccato = False Then
            ' The second classification runs only when the linked-article types above did not
            ' already block the entry.
            If TaInte.Field("TipoArtCorrelato").Value <> "" Then
                Select Case TaInte.Field("TipoArtCorrelato").Value
                    Case "InsManScadA"
                        txt = txt & "creata automaticamente dall'inserimento manuale scadenze attive"
                        If db.Esiste("movimenti", "articolo", TaInte.Field("Articolo").Value) = False Then
                            txt = txt & " senza registrazione contabile"
                        End If
                        Bloccato = True
                    Case "InsManScadP"
                        txt = txt & "creata automaticamente dall'inserimento manuale scadenze passive"
                        If db.Esiste("movimenti", "articolo", TaInte.Field("Articolo").Value) = False Then
                            txt = txt & " senza registrazione contabile"
                        End If
                        Bloccato = True
                    Case "StRegistriIva"
                        txt = txt & "creata automaticamente dalla stampa registri iva: "
                        Bloccato = True
                    Case Else
                        ' Any value starting with "RegPag" lands here. "RegPagA" or "RegPagP"
                        ' saved by this form (DaForm = DaFormPiuScad, as PConferma writes) stays
                        ' editable. For example, "RegPagP" with that DaForm returns "". Other
                        ' RegPag values, or a DaForm that cannot be read, are blocked.
                        If TaInte.Field("TipoArtCorrelato").Value.Length >= 6 AndAlso TaInte.Field("TipoArtCorrelato").Value.Substring(0, 6) = "RegPag" Then
                            Dim DaScadenze As Integer = 0
                            ' A DaForm that cannot be read or converted falls back to 0, so such
                            ' entries are treated as generated elsewhere.
                            Try
                                DaScadenze = Val(TaInte.Field("DaForm").Value.ToString)
                            Catch
                                DaScadenze = 0
                            End Try
                            If DaScadenze = DaFormPiuScad AndAlso (TaInte.Field("TipoArtCorrelato").Value = "RegPagA" Or TaInte.Field("TipoArtCorrelato").Value = "RegPagP") Then
                                Bloccato = False
                            Else
                                If TaInte.Field("TipoArtCorrelato").Value = "RegPagA" Or TaInte.Field("TipoArtCorrelato").Value = "RegPagP" Then
                                    txt = txt & "PAGAMENTO DI " + db.RicTabN("scadenzeAP", "Descrizione", "cod", TaInte.Field("dascadAP").Value)
                                    txt = txt & " creata automaticamente da 'registrazione pagamenti tramite selezione scadenze'"
                                Else
                                    txt = txt & "PAGAMENTO "
                                    txt = txt & " creata automaticamente da 'registrazione pagamenti tramite selezione fatture'"
                                End If
                                Bloccato = True
                            End If

                        ElseIf TaInte.Field("TipoArtCorrelato").Value = "PagRiten" Then
                            txt = txt & "PAGAMENTO RITENUTE D'ACCONTO"
                            txt = txt & " creata automaticamente"
                            Bloccato = True
                        ElseIf TaInte.Field("TipoArtCorrelato").Value = "DispRiba" Then
                            txt = txt & "Distinta RiBa"
                            Bloccato = True
                        End If
                End Select
            End If
        End If
        ' Only blocked entries get the read-only notice; for editable ones the collected text is
        ' dropped.
        If Bloccato Then
            txt = txt & vbLf & "da questa finestra ÃƒÆ’Ã‚Â¨ possibile aprire e visualizzare la registrazione ma non ÃƒÆ’Ã‚Â¨ possibile modificarla"
            valRieturn = txt
        Else
            valRieturn = ""
        End If


        Return valRieturn
    End Function


    Private Sub CfpControp_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles CfpControp.Trovato
        CFPTrovato(CfpControp.Value, ContoControp, True)
    End Sub


    Private Sub ContropAutomatiche_zChange(ByVal Valore As Object, ByVal ValorePrec As Object) Handles ContropAutomatiche.zChange
        ' Turning automatic counterparts on locks the manual counterpart frame and rebuilds the
        ' counterpart rows at once. Turning them off only unlocks the frame and leaves the
        ' existing rows unchanged.
        If ContropAutomatiche.Value = True Then
            FrameControp.Enabled = False
            CreaContropAutomaticheNuovo(TaRigheMov, ContropAutomatiche.Value)
            GrigliaRigheMov.McRefresh1(False)
        Else
            FrameControp.Enabled = True
        End If
    End Sub

    Private Sub ContoR1_zBinocolo() Handles ContoR1.zBinocolo
        ContoZbinocolo(ContoR1, True)
    End Sub

    Private Sub ContoR1_zTrePtPremuto() Handles ContoR1.zTrePtPremuto
        ApreAnagrafiche(cfpR1.Value, ContoR1.Value, Me.MdiParent)
    End Sub

    Private Sub CausaleArt_zTrePtPremuto() Handles CausaleArt.zTrePtPremuto
        ApreCausaliArt(CausaleArt.Value, Me.MdiParent)
    End Sub

End Class
