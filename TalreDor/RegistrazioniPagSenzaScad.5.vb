' Handles a payment registration that is not tied to due dates. The user picks invoices into a
' payment grid and edits each payment row in a frame, while the form keeps running totals of paid
' amounts, roundings and the debit/credit balance. Editing a payment row works out the amount
' still owed as the invoice's TotDaPagare minus payments recorded by other registrations.
' Confirming runs the frame, balance, journal and regime checks, builds the accounting movements
' for new registrations, moves movement and payment rows to the registration number in Articolo,
' saves the header and commits. Deleting either removes a saved registration or rolls back a new
' one, and each completed path disposes TaInte, TaRighePag and TaRigheMov before going back to the
' initial screen.
Imports MdbSQL
Imports BrariZa

Partial Public Class RegistrazioniPagSenzaScad
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Opens the edit frame for a chosen payment row, only while the registration is new. The
    ''' amount still to pay is the invoice total minus what other registrations already paid:
    ''' TotDaPagare 1000 with 300 paid elsewhere gives Importo 700.
    ''' </summary>
    Private Sub GrigliaRighePag_Trovato(ID As Long) Handles GrigliaRighePag.Trovato
        If NuovoDoc = False Then
            MsgBox("si tratta di una registrazione già confermata: non è possibile modificare le fatture selezionate")
            Exit Sub
        End If
        ' A nonzero result stops the selection and leaves the currently open payment row as it is.
        If RigaAperta(FrameRigaPagamento, TaRighePag, "fattura selezionata aperta", True) <> 0 Then
            Exit Sub
        End If
        TaRighePag.Find("id", ID)
        ' CaricaDati fills the form controls from the row, including ArticoloFattPagata, which the
        ' next query reads to find the paid invoice.
        TaRighePag.CaricaDati(Me)
        Dim TaArt As New MdbSQL.Recordset
        TaArt.Open(db, "Select * from Articoli where " & Ge.Cw("Articolo", "=", ArticoloFattPagata.Value), False)
        TaRighePag.Find("ArticoloFattPagata", TaArt.Field("Articolo").Value)
        ' Sums only payments for this invoice saved under other registrations, because
        ' LeggePagatoPrecedente excludes the current header's key.
        Dim PagatoPrecedente As Decimal = LeggePagatoPrecedente(TaArt.Field("Articolo").Value)

        ' Marks the frame as editing an existing row, so a failed rounding check later hides the
        ' frame instead of deleting the row.
        NuovaRigaPagamento = False
        FrameRigaPagamento.zCaption = "modifica pagamento"

        Dim Nomey1 As String = db.RicTabN("anagrafiche", "descrizione1", "cfp", TaArt.Field("cfp").Value, "cod", TaArt.Field("conto").Value)
        Nomey.Text = TaArt.Field("Conto").Value + " " + Nomey1
        Descrizioney.Text = TaArt.Field("descrizione").Value

        Dim ImpoDaSaldare As Decimal : ImpoDaSaldare = 0
        Dim TaArtAgg As New MdbSQL.Recordset
        ' Reads the invoice record again by its key to take TotDaPagare; if it is not found, both
        ' recordsets are released and the frame stays closed.
        TaArtAgg.Open(db, "Select * from Articoli where " & Ge.Cw("Articolo", "=", TaArt.Field("Articolo").Value), False)
        If TaArtAgg.NoMatch = False Then
            ImpoDaSaldare = TaArtAgg.Field("TotDaPagare").Value
        Else
            MsgBox("Non trovo la registrazione " & TaArt.Field("Articolo").Value.ToString, MsgBoxStyle.Exclamation)
            TaArtAgg.Dispose()
            TaArt.Dispose()
            Exit Sub
        End If
        TaArtAgg.Dispose()

        ' Importo becomes the reference that confirmation compares against ImportoPagato plus
        ' Arrot.
        Me.Importo.Value = ImpoDaSaldare - PagatoPrecedente

        TaArt.Dispose()

        Me.FrameRigaPagamento.Visible = True
        PConfermaRigaPagamento.Focus()

    End Sub

    ''' <summary>
    ''' Sums importoPagato over PAGAMENTI rows for the given invoice whose Articolo differs from the
    ''' current header, so a registration being edited never counts its own payments; with no such
    ''' rows the result stays 0.
    ''' </summary>
    Private Function LeggePagatoPrecedente(ArticoloFattPagata As Long) As Decimal
        LeggePagatoPrecedente = 0
        Dim TaPag As New MdbSQL.Recordset
        TaPag.Open(db, "select * from PAGAMENTI where " & Ge.Cw("ArticoloFattPagata", "=", ArticoloFattPagata) & " and " & Ge.Cw("Articolo", "<>", TaInte.Field("Articolo").Value), False)
        Do Until TaPag.NoMatch
            LeggePagatoPrecedente = LeggePagatoPrecedente + TaPag.Field("importoPagato").Value
            TaPag.MoveNext()
        Loop
        TaPag.Dispose()
    End Function

    ''' <summary>
    ''' Validates and saves the payment row in the frame, then refreshes the grid and the totals.
    ''' With Saldo set, paid plus rounding must equal Importo exactly: Importo 700, paid 699.98 and
    ''' Arrot 0.02 passes. Without Saldo, rounding must be 0, and a payment equal to Importo must be
    ''' marked as Saldo instead.
    ''' </summary>
    Private Sub PConfermaRigaPagamento_Click(sender As Object, e As EventArgs) Handles PConfermaRigaPagamento.Click

        ' 20/03/2013: inserire arrotondamento
        If Arrot.Value <> 0 Then    ' se sono stati inseriti arrotondamenti
            ' Without a rounding account an open new row is discarded by the delete handler, and
            ' an open edit of a saved row is dropped, rather than kept.
            If EsisteConto("P", ContoArrot, db, Me) = False Then
                MsgBox("Prima di selezionare scadenze con arrotondamento inserire il conto arrotondamenti nella schermata 'dati intestazione'")
                If NuovaRigaPagamento Then pEliminaRigaPagamento_Click(pEliminaRigaPagamento, Nothing) Else FrameRigaPagamento.Visible = False
                Exit Sub
            End If
        End If

        ' Stops when VerificaPosiDoppia reports the entered position as duplicated; the row's
        ' current Posi is passed along with the new one.
        If TaRighePag.VerificaPosiDoppia(PosiPagamento.Value, TaRighePag.Field("Posi").Value) = True Then
            Exit Sub
        End If
        ' controllo che pagamento totale o in acconto
        If Saldo.Value = True Then
            If ImportoPagato.Value + Arrot.Value <> Importo.Value Then
                MsgBlu(ImportoPagato, "importo pagato+arrotondamento" & vbLf & "diverso da importo da saldare", Me)
                Exit Sub
            End If
        Else    'se il pagamento è parziale
            If Arrot.Value <> 0 Then
                MsgBlu(Arrot, "l'arrotondamento e'valido solo" & vbLf & "se la fattura e'saldata", Me)
                Exit Sub
            End If
            If ImportoPagato.Value = Importo.Value Then
                MsgBlu(Saldo, "se l'importo pagato è uguale all'importo fattura inserire spunta su" & vbCrLf & "'fattura saldata'", Me)
                Exit Sub
            End If
        End If
        ' Links the row to the header's current key; PConferma later rewrites this key on the
        ' PAGAMENTI rows to the final registration number.
        TaRighePag.Field("Articolo").Value = TaInte.Field("Articolo").Value
        TaRighePag.AggiornaDati(Me)
        TaRighePag.Update()

        GrigliaRighePag.McRefresh1()
        FrameRigaPagamento.Visible = False
        ' Recomputing the totals keeps TotArrot current, which PConferma checks to require a
        ' rounding account.
        TotPagamento()

        GrigliaFatturedaPagare.Focus()

    End Sub

    ''' <summary>
    ''' Deletes the current payment row; also called to discard a new row when no rounding account
    ''' exists.
    ''' </summary>
    Private Sub pEliminaRigaPagamento_Click(sender As Object, e As EventArgs) Handles pEliminaRigaPagamento.Click

        TaRighePag.Delete()

        GrigliaRighePag.McRefresh1()
        FrameRigaPagamento.Visible = False
        TotPagamento()

    End Sub

    ''' <summary>
    ''' Recomputes from the recordset instead of adjusting by differences, so the totals stay right
    ''' after inserts, edits and deletes alike; with no rows both totals are 0.
    ''' </summary>
    Public Sub TotPagamento()
        McTotali1.Value = 0
        TotArrot.Value = 0
        TaRighePag.Refresh()

        Do Until TaRighePag.NoMatch
            McTotali1.Value = McTotali1.Value + TaRighePag.Field("importoPagato").Value
            TotArrot.Value = TotArrot.Value + TaRighePag.Field("arrot").Value
            TaRighePag.MoveNext()
        Loop

    End Sub

    ''' <summary>
    ''' Prefills the rounding with what remains unpaid when the invoice is being settled: Importo
    ''' 700 minus paid 699.98 gives 0.02, which then passes the equality check on confirmation.
    ''' Otherwise it forces 0, matching the rule that only settlements take a rounding.
    ''' </summary>
    Private Sub Arrot_Enter(sender As Object, e As EventArgs) Handles Arrot.Enter
        If Saldo.Value = True Then
            Arrot.Value = Importo.Value - ImportoPagato.Value
        Else    'arrotondamento solo se si salda
            Arrot.Value = 0
        End If
    End Sub

    Private Sub pNuovaRiga_Click(sender As Object, e As EventArgs) Handles PNuovaRiga.Click
    End Sub

    ''' <summary>
    ''' Movement rows are generated from the selected invoices, so picking one only shows a message
    ''' and never opens it for editing.
    ''' </summary>
    Private Sub GrigliaRigheMov_Trovato(ID As Long) Handles GrigliaRigheMov.Trovato

        MsgBox("si tratta di una registrazione automatica in base alle scadenze selezionate: non è possibile modificare le righe della registrazione contabile")

    End Sub


    ''' <summary>
    ''' Sums debit and credit over all movement rows, and Sbilancio is their difference: 1000 debit
    ''' and 990 credit give 10. Any nonzero value blocks confirmation.
    ''' </summary>
    Public Sub Tot()
        TotDare.Value = 0
        TotAvere.Value = 0
        Sbilancio.Value = 0
        TaRigheMov.Refresh()
        Do Until TaRigheMov.NoMatch
            TotDare.Value = TotDare.Value + TaRigheMov.Field("impodare").Value
            TotAvere.Value = TotAvere.Value + TaRigheMov.Field("impoavere").Value
            TaRigheMov.MoveNext()
        Loop
        Sbilancio.Value = TotDare.Value - TotAvere.Value
    End Sub

    ''' <summary>
    ''' Passes the chosen value and its account control to CFPTrovato once the lookup finds a match.
    ''' </summary>
    Private Sub cfpR1_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles cfpR1.Trovato
        CFPTrovato(cfpR1.Value, ContoR1, True)

    End Sub

    Private Sub ImpoDare_Leave(sender As Object, e As EventArgs) Handles ImpoDare.Leave
        DareAvere()
    End Sub

    Private Sub ImpoAvere_Leave(sender As Object, e As EventArgs) Handles ImpoAvere.Leave
        DareAvere()
    End Sub

    Private Sub CfpControp_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles CfpControp.Trovato
        CFPTrovato(CfpControp.Value, ContoControp, True)
    End Sub

    ''' <summary>
    ''' Keeps at most one side nonzero, and debit wins: debit 50 with credit 30 clears credit, then
    ''' the second test finds credit 0 and leaves debit at 50.
    ''' </summary>
    Private Sub DareAvere()
        'azzero automaticamente la colonna dell'importo non editato
        If ImpoDare.Value <> 0 Then
            ImpoAvere.Value = 0
        End If
        If ImpoAvere.Value <> 0 Then
            ImpoDare.Value = 0
        End If
    End Sub

    ''' <summary>
    ''' Saves the registration, and any failing check exits before the commit. The checks run in
    ''' this order: no open row frames, zero imbalance, journal, common and cash-regime checks, then
    ''' accounts and movement generation for new registrations, at least one payment row and one
    ''' movement row, and finally number and protocol checks under the table lock.
    ''' </summary>
    Private Sub PConferma_Click(sender As Object, e As EventArgs) Handles PConferma.Click

        If RigaAperta(FrameRigaMov, TaRigheMov, , True) <> 0 Then
            Exit Sub
        End If
        If RigaAperta(FrameRigaPagamento, TaRighePag, "fattura selezionata aperta", True) <> 0 Then
            Exit Sub
        End If

        If Sbilancio.Value <> 0 Then
            MsgBox("sbilancio: il totale dare deve essere uguale all'avere", MsgBoxStyle.Information)
            Exit Sub
        End If

        If GiaStampSuGiornale(Data.Value, AnnoX.Value, False, Text, db) = True Then
            Exit Sub
        End If

        'CONTROLLI COMUNI
        If ControlliAllaConfermaDelleRegistrazioniN(False, Data, DtDoc, AnnoX.Value, CausaleArt, db, Me) = False Then
            Exit Sub
        End If

        ' VERIFICO CHE SIA COMPATIBILE CON LA MODALITA' DI PAGAMENTO
        ' # > PAGAMENTO AL MOMENTO DELLA"CONSEGNA", quindi NO FATTURE
        ' # > PAGAMENTO POSTICIPATO, quindi AMMESSE FATTURE ANCHE QUELLE DI ANNO PRECEDENTE
        If VerifRegimeDiCassa(AnnoX.Value, CausaleArt.Value, db) = False Then
            Exit Sub
        End If

        'VERIFICA FORNITORE/CLIENTE
        If db.RicTabN("ANNI", "RegimeDiCassa", "ANNO", Anno.Value) Then
            Dim Tipo As String = db.RicTabN("causaliart", "RegimeDiCassa", "cod", CausaleArt.Value) 'cliente, fornitore
            If Tipo <> "" Then
                If TipoRiva = "03" Then   'fornitore
                    If Tipo <> "PA" Then
                        If MsgBox("Si sta selezionando una fattura fornirore ma la causale " & CausaleArt.Value & " è di tipo " & Tipo & "=incassi" & vbCrLf & "Si vuole proseguire ugualmente", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question) <> MsgBoxResult.Yes Then
                            Exit Sub
                        End If
                    End If
                End If
                If TipoRiva = "01" Then   'cliente
                    If Tipo <> "IN" Then
                        If MsgBox("Si sta selezionando una fattura cliente ma la causale " & CausaleArt.Value & " è di tipo " & Tipo & "=pagamenti" & vbCrLf & "Si vuole proseguire ugualmente", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question) <> MsgBoxResult.Yes Then
                            Exit Sub
                        End If
                    End If
                End If
            End If
        End If

        If NuovoDoc = True Then

            'CONTROLLI SULLA REGISTRAZIONE
            If EsisteConto("P", ContoCassaBanca, db, Me) = False Then
                MsgBlu(ContoCassaBanca, " inserire conto (cassa, banca, ...)", Me)
                Exit Sub
            End If
            ' The expense account is required only when an expense amount has been entered.
            If ImportoSpese.Value <> 0 And EsisteConto("P", ContoSpese, db, Me) = False Then
                MsgBlu(ContoSpese, "inserire conto spese", Me)
                Exit Sub
            End If
            If TotArrot.Value <> 0 Then
                If EsisteConto("P", ContoArrot, db, Me) = False Then
                    MsgBox("inserire conto arrotondamenti", MsgBoxStyle.Information)
                    Exit Sub
                End If
            End If

            ' Movement rows are generated here only for new registrations, grouped or not as the
            ' check box selects, and this happens before the empty-grid checks below.
            If CheckRaggruppo.Checked = False Then
                CreaMovimentiDaScadenzeSelezionateSenzaRaggrupp(False)
            Else
                CreaMovimentiDaScadenzeSelezionateConRaggrupp(False)
            End If

        End If


        TaRighePag.Refresh()
        If TaRighePag.NoMatch = True Then
            MsgBox("non è stata selezionata alcuna fattura", MsgBoxStyle.Information)
            Exit Sub
        End If
        TaRigheMov.Refresh()
        If TaRigheMov.NoMatch = True Then
            MsgBox("compilare la schermata 'registrazione contabile'", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Locks articoli around the number checks and the header save; when the number check
        ' fails, the lock is released before returning.
        db.LockTabella("articoli")

        If ControlliNArticolo(NuovoDoc, Articolo.Value, TaInte, AnnoX.Value, db) = False Then
            db.UnLockTabella("articoli")
            TabControlInserimentoDati.ActivatePage(TabDati1)
            Exit Sub
        End If

        If VerificaProtGiaEsistente(NuovoDoc, AnnoX.Value, "", RIvaX.Value, NProt, Est, TaInte, db) = True Then
            TabControlInserimentoDati.ActivatePage(TabDati1)
            Exit Sub
        End If

        TaInte.Field("TipoArtCorrelato").Value = RegPagAPriva
        ' Moves movement and payment rows saved under the header's stored key onto the final
        ' Articolo and Anno. These updates run before AggiornaDati, so the where clause still
        ' reads the key held in the header record.
        db.Execute("update movimenti set Articolo=" & Articolo.Value.ToString & ", Anno=" & Anno.Value.ToString & " where " & Ge.Cw("Articolo", TaInte.Field("Articolo").Value))
        db.Execute("update Pagamenti set Articolo=" & Articolo.Value.ToString & ", Anno=" & Anno.Value.ToString & " where " & Ge.Cw("Articolo", TaInte.Field("Articolo").Value))
        TaInte.AggiornaDati(Me)

        DiversiX_Sql(Articolo.Value, TaInte.Field("CfpD").Value, TaInte.Field("ContoD").Value, TaInte.Field("CfpA").Value, TaInte.Field("ContoA").Value, db)


        Dim NewArt As Long
        ' Update returns the saved record's number, which is then used to attach archived
        ' documents.
        NewArt = TaInte.Update()

        Dim Msg As String
        Msg = "Salvata registrazione: " & vbCrLf & " - N.Protocollo " & NProt.Value.ToString & Est.Value & " dei movimenti non iva" & "  (" & Articolo.Value.ToString & ")"

        TaRigheMov.Dispose()
        TaRighePag.Dispose()

        SettaNlDappertutto(db)


        If ByteFattXmlNelDB = False Then
            ArcDoc1.Salva(NewArt)
        End If

        ' The commit makes the updates permanent, and the lock on articoli is released only after
        ' it.
        db.TransactionCommit()
        If ByteFattXmlNelDB = False Then
            ArcDoc1.Salva(NewArt)
        End If
        db.UnLockTabella("articoli")
        TaInte.Dispose()

        MsgBox(Msg, MsgBoxStyle.Information, Me.Text)

        VideataIniziale(1)

        If NuovoDoc = True Then
            ' Remembers the date of the last new registration.
            DataR = Data.Value ' ULTIMA DATA DI REGISTRAZIONE
        End If

        ' Rebuilds the protocol search text as the number, or number/suffix: 15 with suffix A
        ' gives '15/A'. The key-up handler is then called directly with no sender.
        NprotEst.Value = NProt.Value.ToString
        If Est.Value <> "" Then
            NprotEst.Value = NprotEst.Value + "/" + Est.Value
        End If
        NprotEst_zKeyUp1(Nothing, Nothing)

        AggiornaFrmRiconNew(ArticoloX.Value, db)

    End Sub

    ''' <summary>
    ''' Deletes a saved registration or abandons a new one. For a saved one, no partial payment may
    ''' go while its invoice has a settling payment, the journal date must be unprinted and the user
    ''' must confirm; the header, movimenti and Pagamenti rows and archived documents are then
    ''' removed and committed. A new one is simply rolled back.
    ''' </summary>
    Private Sub PElimina_Click(sender As Object, e As EventArgs) Handles PElimina.Click

        If RigaAperta(FrameRigaMov, TaRigheMov, "riga", True) <> 0 Then
            'riga ha come argomento un messaggio di errore e parametro true/false se usato in frame o in griglia
            Exit Sub
        End If
        If NuovoDoc = False Then

            'verifico poi che l'ultima scadenza non sia saldata
            TaRighePag.Refresh()
            ' For each partial payment row, looks up a Saldo=true payment recorded for the same
            ' invoice.
            Do Until TaRighePag.NoMatch
                If TaRighePag.Field("SALDO").Value = False Then
                    Dim TaPag As New MdbSQL.Recordset
                    TaPag.Open(db, "Select * from Pagamenti where " & Ge.Cw("ArticoloFattPagata", "=", TaRighePag.Field("ArticoloFattPagata").Value) & " and Saldo=true", False)
                    If TaPag.Field("SALDO").Value = True Then
                        MsgBox("non è possibile eliminare un pagamento in acconto in quanto esiste un altro pagamento a saldo")
                        TaPag.Dispose()
                        Exit Sub
                    End If
                    TaPag.Dispose()
                End If

                TaRighePag.MoveNext()
            Loop

            ' Confirmation is asked only when the date is not yet on the journal; otherwise
            ' deletion stops.
            If GiaStampSuGiornale(TaInte.Field("Dt").Value, AnnoX.Value, False, Text, db) = False Then
                If MsgBox("CONFERMA ELIMINAZIONE N.PROTOCOLLO " & NProt.Value.ToString & Est.Value, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, Text) = MsgBoxResult.No Then
                    Exit Sub
                End If
            Else
                Exit Sub
            End If

            TaInte.Delete()

            db.Delete("movimenti", "Articolo", ArticoloX.Value)
            db.Delete("Pagamenti", "Articolo", ArticoloX.Value)

            ArcDoc1.Elimina()

            TaRigheMov.Dispose()
            TaRighePag.Dispose()

            db.TransactionCommit()

        Else
            If MsgBox("Conferma eliminazione nuova registrazione", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, Text) = MsgBoxResult.No Then
                Exit Sub
            End If
            TaRigheMov.Dispose()
            TaRighePag.Dispose()
            ' Rolling back discards the rows written to the database for the new registration.
            db.TransactionRollback()
        End If

        TaInte.Dispose()

        ' Clears the search fields so the initial screen no longer shows the removed registration.
        NprotEst.Value = ""
        NprotX.Value = ""
        ArticoloX.Value = ""
        LabelDescrArt.zText = ""
        VideataIniziale(1)

    End Sub

    ''' <summary>
    ''' Builds no text and returns an empty string in every case.
    ''' </summary>
    Private Function SettaDescrizioneConNfatDtFat() As String
        Dim Descrizione As String

        Descrizione = ""

        Return Descrizione
    End Function

End Class
