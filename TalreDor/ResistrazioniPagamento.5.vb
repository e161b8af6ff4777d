' Handles the payment-registration form's flow. Picking a due item from the due grid opens a
' payment row filled with the amount still open. The row's confirm button checks that amount
' against the settled flag and the rounding, then saves it. TotPagamento then recomputes the paid
' and rounding totals. Movement rows cannot be edited by hand, and Tot sums their debit and credit
' into an imbalance that PConferma_Click requires to be zero. PConferma_Click generates movements
' for a new document, marks each due item settled, updates cash-basis VAT data on invoices, moves
' all rows to the final Articolo and commits, with TaRighePag, TaRigheMov and TaInte shared by
' every handler.
#Region "Imports"
Imports System.Drawing
Imports System.Data
Imports System.Windows.Forms

Imports MdbSQL
Imports BrariZa
Imports Newtonsoft.Json
Imports System.Xml
#End Region
Partial Public Class ResistrazioniPagamento
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Loads the chosen due item (SCADENZE row by id) into the payment-row frame and refuses while
    ''' another payment row is open. If the item already has a payment row in this registration,
    ''' that row is opened for editing; otherwise a new row is added. In both cases Importo shows
    ''' the amount still open after payments recorded under other articles.
    ''' </summary>
    Private Sub GrigliaRigheScad_Trovato(ByVal ID As Long) Handles GrigliaRigheScad.Trovato
        'Aggiunta per gestione combinazione Regime Di Cassa e Causali nei Prag
        Dim rs As Recordset
        If RigaAperta(FrameRigaPagamento, TaRighePag, "scadenza selezionata aperta", True) Then Exit Sub

        rs = New Recordset
        rs.Open(db, "select * from SCADENZE where " & Ge.Cw("id", "=", ID), False, "", Nothing, False, False, Nothing, 30)

        'scelta articolo/frame/grigliaRighePag
        If db.RicTabN("ANNI", "RegimeDiCassa", "ANNO", Anno.Value) Then
            ' In a cash-basis year the causale's RegimeDiCassa code is compared with the item's
            ' party type. A supplier item ("F") expects "PA" and a client item ("C") expects "IN";
            ' a mismatch asks for confirmation with No as default, and any answer but Yes closes
            ' the recordset and leaves.
            Dim defCausaleRc As String = db.RicTabN("causaliart", "RegimeDiCassa", "cod", CausaleArt.Value)
            If defCausaleRc <> "" Then
                If rs.Field("CFP").Value = "F" AndAlso defCausaleRc <> "PA" Then
                    If MsgBox(CStr("Si sta selezionando una scadenza riferita ad un fornirore ma la causale " + CausaleArt.Value) & " sarebbe da utilizzarsi per i clienti essendo impostato registro incassi/pagamenti=" & defCausaleRc & vbCrLf & "Si vuole proseguire ugualmente", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) <> vbYes Then
                        rs.Dispose()
                        Exit Sub
                    End If
                ElseIf rs.Field("CFP").Value = "C" AndAlso defCausaleRc <> "IN" Then
                    If MsgBox(CStr("Si sta selezionando una scadenza riferita ad un cliente ma la causale " + CausaleArt.Value) & " sarebbe da utilizzarsi per i fornitori essendo impostato registro incassi/pagamenti=" & defCausaleRc & vbCrLf & "Si vuole proseguire ugualmente", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) <> vbYes Then
                        rs.Dispose()
                        Exit Sub
                    End If
                End If
            End If
        End If
        'Fine Aggiunta per gestione combinazione Regime Di Cassa e Causali nei Prag


        Dim PagatoPrecedente As Decimal
        Dim DaCapoConto As String

        ' The due item's NL links it to its payment row; NoMatch after this Find decides between a
        ' new row and editing the existing one.
        TaRighePag.Find("NLSCADENZA", rs.Field("NL").Value)
        PagatoPrecedente = LeggePagatoPrecedente(rs.Field("NL").Value)
        If TaRighePag.NoMatch Then
            NuovaRigaPagamento = True
            FrameRigaPagamento.zCaption = "nuovo pagamento"
            TaRighePag.AddNew()
            TaRighePag.CaricaDati(Me)
            ' A new row gets the next position, ten above the highest Posi stored in Pagamenti for
            ' the current TaInte Articolo.
            PosiPagamento.Value = db.UltimoValore("Pagamenti", "Posi", New Object() {"Articolo", TaInte.Field("Articolo").Value}, False) + 10
            If FrmRiconNew.Visible = False Then
                ' Without the reconciliation form shown, the proposed payment is the whole open
                ' balance.
                ImportoPagato.Value = rs.Field("importo").Value - PagatoPrecedente
            Else
                ' With the reconciliation form shown, its label amount is made positive, reduced
                ' by what this registration already pays (McTotali1) and capped at the open
                ' balance. Example: label -500 and McTotali1 200 give 300; with an open balance of
                ' 250 the row proposes 250.
                Dim ImportoDaRicon As Decimal
                ImportoDaRicon = 0
                If FrmRiconNew.LbImporto.Text <> "" Then
                    ImportoDaRicon = FrmRiconNew.LbImporto.Text
                End If
                If ImportoDaRicon < 0 Then ImportoDaRicon = -ImportoDaRicon
                ImportoDaRicon -= McTotali1.Value
                If ImportoDaRicon <= rs.Field("importo").Value - PagatoPrecedente Then
                    ImportoPagato.Value = ImportoDaRicon
                Else
                    ImportoPagato.Value = rs.Field("importo").Value - PagatoPrecedente
                End If
            End If
            ArticoloFattPagata.Value = rs.Field("articolo").Value
        Else
            NuovaRigaPagamento = False
            FrameRigaPagamento.zCaption = "modifica pagamento"
            TaRighePag.CaricaDati(Me)
        End If

        ' Importo is set for new and edited rows alike and is the value the confirm checks and
        ' Arrot_Enter compare against.
        Importo.Value = rs.Field("importo").Value - PagatoPrecedente
        DaCapoConto = db.RicTabN("anagrafiche", "descrizione1", "cfp", rs.Field("cfp").Value, "cod", rs.Field("conto").Value)
        ' Shows the account code followed by its registry description, looked up by party type and
        ' code.
        Nomey.Text = rs.Field("Conto").Value + " " + DaCapoConto
        Descrizioney.Text = rs.Field("descrizione").Value
        nlScadenza.Value = rs.Field("NL").Value

        rs.Dispose()

        FrameRigaPagamento.Visible = True
        ' A new row focuses the paid amount for entry; an existing row goes straight to the
        ' confirm button.
        If NuovaRigaPagamento Then
            ImportoPagato.Focus()
        Else
            PConfermaRigaPagamento.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Reopens a payment row of this registration from the payment grid, only while NuovoDoc is
    ''' set, since PConferma_Click generates movements only for new documents. It fills the same
    ''' display fields as GrigliaRigheScad_Trovato, but reads the due item by NL and leaves the
    ''' stored paid amount as it is.
    ''' </summary>
    Private Sub GrigliaRighePag_Trovato(ByVal ID As Long) Handles GrigliaRighePag.Trovato
        Dim PagatoPrecedente As Decimal
        Dim Rs As Recordset

        If Not NuovoDoc Then
            MsgBox("si tratta di una registrazione già confermata: non è possibile modificare le scadenze selezionate")
            Exit Sub
        End If
        If RigaAperta(FrameRigaPagamento, TaRighePag, "scadenza selezionata aperta", True) Then Exit Sub

        TaRighePag.Find("id", ID)
        TaRighePag.CaricaDati(Me)

        PagatoPrecedente = LeggePagatoPrecedente(TaRighePag.Field("NLSCADENZA").Value)
        NuovaRigaPagamento = False
        FrameRigaPagamento.zCaption = "modifica pagamento"
        Rs = New Recordset
        Rs.Open(db, "select * from SCADENZE where " & Ge.Cw("NL", "=", TaRighePag.Field("NLSCADENZA").Value), False, "", Nothing, False, False, Nothing, 30)
        Dim DaCapoConto As String = db.RicTabN("anagrafiche", "descrizione1", "cfp", Rs.Field("cfp").Value, "cod", Rs.Field("conto").Value)
        Nomey.Text = Rs.Field("Conto").Value + " " + DaCapoConto
        Descrizioney.Text = Rs.Field("descrizione").Value
        Importo.Value = Rs.Field("importo").Value - PagatoPrecedente
        nlScadenza.Value = Rs.Field("NL").Value
        Rs.Dispose()
        FrameRigaPagamento.Visible = True
        PConfermaRigaPagamento.Focus()
    End Sub

    ''' <summary>
    ''' Sums importoPagato over the PAGAMENTI rows for the due item whose Articolo differs from the
    ''' current TaInte Articolo, so rows of this registration are not counted twice when editing. It
    ''' returns 0 when there are none. Example: payments of 300 and 200 elsewhere on a 1000 item
    ''' leave 500 open.
    ''' </summary>
    Private Function LeggePagatoPrecedente(ByVal NlScadenza As Long) As Decimal
        Dim Pagato As Decimal
        Dim rsLett As MdbSQL.Recordset

        Pagato = 0
        rsLett = New Recordset
        rsLett.Open(db, "select * from PAGAMENTI where " & Ge.Cw("NLSCADENZA", "=", NlScadenza) & " and " & Ge.Cw("Articolo", "<>", TaInte.Field("Articolo").Value), False, "", Nothing, False, False, Nothing, 30)
        ' Reads until NoMatch signals the end of the result set.
        Do Until rsLett.NoMatch
            Pagato += rsLett.Field("importoPagato").Value
            rsLett.MoveNext()
        Loop
        rsLett.Dispose()
        Return Pagato
    End Function

    ''' <summary>
    ''' Checks the open payment row, then saves it. With Saldo checked, the paid amount plus
    ''' rounding must equal Importo exactly. Without Saldo, rounding must be zero and the paid
    ''' amount must differ from Importo, so a full payment has to be flagged as settled. Example:
    ''' Importo 100.02, paid 100.00 and rounding 0.02 with Saldo passes.
    ''' </summary>
    Private Sub PConfermaRigaPagamento_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PConfermaRigaPagamento.Click
        If Arrot.Value <> 0 Then 'conto arrotondamenti
            If Not EsisteConto("P", ContoArrot, db, Me, 0, 0, False) Then
                MsgBox("Prima di selezionare scadenze con arrotondamento inserire il conto arrotondamenti nella schermata 'dati intestazione'")
                ' Without a rounding account the row cannot be kept: a new row is removed and the
                ' totals are recomputed, an edit of a saved row is dropped.
                If NuovaRigaPagamento Then pEliminaRigaPagamento_Click(pEliminaRigaPagamento, Nothing) Else FrameRigaPagamento.Visible = False
                Exit Sub
            End If
        End If

        If TaRighePag.VerificaPosiDoppia(PosiPagamento.Value, TaRighePag.Field("Posi").Value) Then Exit Sub
        If Saldo.Value = True Then
            If ImportoPagato.Value + Arrot.Value <> Importo.Value Then
                MsgBlu(ImportoPagato, "importo pagato+arrotondamento" & vbLf & "diverso da importo da saldare", Me, 0, 0)
                Exit Sub
            End If
        Else
            If Arrot.Value <> 0 Then
                MsgBlu(Arrot, "l'arrotondamento e'valido solo" & vbLf & "se la scadenza e'saldata", Me, 0, 0)
                Exit Sub
            End If
            If ImportoPagato.Value = Importo.Value Then
                MsgBlu(Saldo, "se l'importo pagato è uguale all'importo scadenza inserire spunta su" & vbCrLf & "'scadenza saldata'", Me, 0, 0)
                Exit Sub
            End If
        End If

        ' The row is tied to the current TaInte Articolo before saving; PConferma_Click later
        ' moves these rows to the final Articolo.
        TaRighePag.Field("Articolo").Value = TaInte.Field("Articolo").Value
        TaRighePag.AggiornaDati(Me)
        TaRighePag.Update()

        GrigliaRighePag.McRefresh1(False)
        FrameRigaPagamento.Visible = False

        'totali del pagamento
        TotPagamento()

        GrigliaRigheScad.Focus()
    End Sub
    ''' <summary>
    ''' Deletes the current payment row. The confirm handler also calls it to discard a new row when
    ''' no rounding account exists, and the totals are recomputed afterwards so McTotali1 stays in
    ''' step with the rows.
    ''' </summary>
    Private Sub pEliminaRigaPagamento_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pEliminaRigaPagamento.Click
        TaRighePag.Delete()
        GrigliaRighePag.McRefresh1(False)
        FrameRigaPagamento.Visible = False
        'totali del pagamento
        TotPagamento()
    End Sub
    ''' <summary>
    ''' Recomputes McTotali1 (paid) and TotArrot (rounding) over every row; Refresh starts from the
    ''' first row and the loop leaves TaRighePag past the last one. McTotali1 feeds the
    ''' reconciliation proposal, and TotArrot decides whether PConferma_Click requires a rounding
    ''' account.
    ''' </summary>
    Public Sub TotPagamento()
        McTotali1.Value = 0
        TotArrot.Value = 0
        TaRighePag.Refresh()
        While Not TaRighePag.NoMatch
            McTotali1.Value += TaRighePag.Field("importoPagato").Value
            TotArrot.Value += TaRighePag.Field("arrot").Value
            TaRighePag.MoveNext()
        End While
    End Sub

    ''' <summary>
    ''' On entry, proposes the rounding that makes a settled payment balance: Importo 100.02 with
    ''' 100.00 paid gives 0.02. Without Saldo it resets to 0, the only value the confirm check then
    ''' accepts.
    ''' </summary>
    Private Sub Arrot_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Arrot.Enter
        If Saldo.Value = True Then
            Arrot.Value = Importo.Value - ImportoPagato.Value
        Else
            Arrot.Value = 0
        End If
    End Sub


    Private Sub pNuovaRiga_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PNuovaRiga.Click
    End Sub

    ''' <summary>
    ''' Movement rows are generated from the selected due items, so selecting one in its grid only
    ''' shows a message.
    ''' </summary>
    Private Sub GrigliaRigheMov_Trovato(ByVal ID As Long) Handles GrigliaRigheMov.Trovato 'CHIAMATA QUANDO CLICCO SU UN BTrovato NELLA GRIGLIA Dei MOVIMENTI
        MsgBox("si tratta di una registrazione automatica in base alle scadenze selezionate: non è possibile modificare le righe della registrazione contabile")
    End Sub

    ''' <summary>
    ''' Sums debit and credit over every movement row; Sbilancio is debit minus credit and must be
    ''' zero for PConferma_Click to proceed.
    ''' </summary>
    Public Sub Tot()
        TotDare.Value = 0
        TotAvere.Value = 0
        Sbilancio.Value = 0
        TaRigheMov.Refresh()
        Do Until TaRigheMov.NoMatch
            TotDare.Value += TaRigheMov.Field("impodare").Value
            TotAvere.Value += TaRigheMov.Field("impoavere").Value
            TaRigheMov.MoveNext()
        Loop
        Sbilancio.Value = TotDare.Value - TotAvere.Value
    End Sub


    Private Sub cfpR1_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles cfpR1.Trovato
        ' Passes the chosen party type and its account control to CFPTrovato.
        CFPTrovato(cfpR1.Value, ContoR1, True)
    End Sub

    Private Sub ImpoDare_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImpoDare.Leave
        DareAvere()
    End Sub

    Private Sub ImpoAvere_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImpoAvere.Leave
        DareAvere()
    End Sub

    Private Sub CfpControp_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles CfpControp.Trovato
        CFPTrovato(CfpControp.Value, ContoControp, True)
    End Sub

    ''' <summary>
    ''' Keeps only one side of an amount. When both sides are nonzero the debit is kept and the
    ''' credit zeroed, whichever field was left: debit 50 with credit 30 ends as 50 and 0.
    ''' </summary>
    Private Sub DareAvere()
        If ImpoDare.Value <> 0 Then ImpoAvere.Value = 0
        If ImpoAvere.Value <> 0 Then ImpoDare.Value = 0
    End Sub

    ''' <summary>
    ''' Confirms the whole registration in this order: no open rows, zero imbalance, then the
    ''' journal, general and cash-regime checks. For a new document it checks the required accounts
    ''' and generates the movements. It then needs at least one payment row, and movement rows
    ''' unless NoRegCont is set. Last come the articoli lock, the article and protocol checks, the
    ''' due-item and invoice updates, the row renumbering, the header save and the commit.
    ''' </summary>
    Private Sub PConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PConferma.Click
        Dim NL As Long
        Dim Messaggio As String
        Dim IvaPerCassa As String
        Dim rs As Recordset

        If RigaAperta(FrameRigaMov, TaRigheMov, "", True) Then Exit Sub
        If RigaAperta(FrameRigaPagamento, TaRighePag, "scadenza selezionata aperta", True) Then Exit Sub

        'verifica parametri generali comuni a tutta la registrazione
        If Sbilancio.Value <> 0 Then
            MsgBox("sbilancio: il totale dare deve essere uguale all'avere", MsgBoxStyle.Information)
            Exit Sub
        End If

        If GiaStampSuGiornale(Data.Value, AnnoX.Value, False, Text, db) Then Exit Sub
        If Not ControlliAllaConfermaDelleRegistrazioniN(False, Data, DtDoc, AnnoX.Value, CausaleArt, db, Me, 0, 0) Then Exit Sub
        If Not VerifRegimeDiCassa(AnnoX.Value, CausaleArt.Value, db) Then Exit Sub

        ' Movements are generated only for new documents; NoRegCont is passed as SenzaRegistr, and
        ' CheckRaggruppo chooses grouped or per-item generation.
        If NuovoDoc Then

            If Not EsisteConto("P", ContoCassaBanca, db, Me, 0, 0, False) Then
                MsgBlu(ContoCassaBanca, " inserire conto (cassa, banca, ...)", Me, 0, 0)
                Exit Sub
            End If
            If ImportoSpese.Value <> 0 And Not EsisteConto("P", ContoSpese, db, Me, 0, 0, False) Then
                MsgBlu(ContoSpese, "inserire conto spese", Me, 0, 0)
                Exit Sub
            End If

            ' A rounding account is required only when some row carries rounding.
            If TotArrot.Value <> 0 AndAlso Not EsisteConto("P", ContoArrot, db, Me, 0, 0, False) Then
                MsgBox("inserire conto arrotondamenti", MsgBoxStyle.Information)
                Exit Sub
            End If

            Dim SenzaRegistr As Boolean = False
            If NoRegCont.Value = True Then SenzaRegistr = True
            If CheckRaggruppo.Checked = False Then
                CreaMovimentiDaScadenzeSelezionateSenzaRaggrupp(SenzaRegistr)
            Else
                CreaMovimentiDaScadenzeSelezionateConRaggrupp(SenzaRegistr)
            End If
        End If

        TaRighePag.Refresh()
        If TaRighePag.NoMatch Then
            MsgBox("non è stata selezionata alcuna scadenza", MsgBoxStyle.Information)
            Exit Sub
        End If

        TaRigheMov.Refresh()
        ' With NoRegCont set, the registration may be saved with payment rows only.
        If NoRegCont.Value = False Then
            If TaRigheMov.NoMatch Then
                MsgBox("compilare la schermata 'registrazione contabile'", MsgBoxStyle.Information)
                Exit Sub
            End If
        End If

        'blocco di tutta la tabella articoli
        db.LockTabella("articoli")

        'controlli in base a dati nel campo articolo
        If Not ControlliNArticolo(NuovoDoc, Articolo.Value, TaInte, AnnoX.Value, db) Then
            ' When the article checks fail, the articoli lock is released and the first data page
            ' is shown.
            db.UnLockTabella("articoli")
            TabControlInserimentoDati.ActivatePage(TabDati1)
            Exit Sub
        End If
        If VerificaProtGiaEsistente(NuovoDoc, AnnoX.Value, "", RIvaX.Value, NProt, Est, TaInte, db) Then
            TabControlInserimentoDati.ActivatePage(TabDati1)
            Exit Sub
        End If

        Messaggio = ""
        IvaPerCassa = ""
        TaRighePag.Refresh()
        While Not TaRighePag.NoMatch
            rs = New Recordset
            ' For each payment row, the due item's SALDO is overwritten with the row's flag, so
            ' clearing Saldo on a row reopens the item. Invoices whose EP field is true then get
            ' cash-basis VAT handling.
            rs.Open(db, "select * from SCADENZE where " & Ge.Cw("NL", "=", TaRighePag.Field("NLSCADENZA").Value), False, "", Nothing, False, False, Nothing, 30)
            rs.Field("SALDO").Value = TaRighePag.Field("SALDO").Value
            rs.Update()
            If db.RicTabN("Articoli", "EP", "Articolo", rs.Field("Articolo").Value) Then
                Messaggio = "Fattura " & db.RicTabN("Articoli", "TipoDoc", "Articolo", rs.Field("Articolo").Value)
                Messaggio += " n.prot. " & db.RicTabN("Articoli", "Nprot", "Articolo", rs.Field("Articolo").Value).ToString & db.RicTabN("Articoli", "Est", "Articolo", rs.Field("Articolo").Value)
                Dim DtFatt As Date = db.RicTabN("Articoli", "Dt", "Articolo", rs.Field("Articolo").Value)
                Messaggio += " data reg. " & Ge.DtToString(DtFatt)
                Dim DtIncFatt01 As Date = Ge.Dt010180()
                Dim DtIncFatt02 As Date = Ge.Dt010180()
                Dim DtIncFatt03 As Date = Ge.Dt010180()
                Dim DtIncFatt04 As Date = Ge.Dt010180()
                Dim DtIncFatt05 As Date = Ge.Dt010180()
                Dim P1 As Decimal = 0
                Dim P2 As Decimal = 0
                Dim P3 As Decimal = 0
                Dim P4 As Decimal = 0
                Dim P5 As Decimal = 0
                LeggeDtIncasso_e_PercPag(rs.Field("Articolo").Value, DtIncFatt01, DtIncFatt02, DtIncFatt03, DtIncFatt04, DtIncFatt05, P1, P2, P3, P4, P5, db)
                ' Ge.Dt010180 marks an unset date. If any of the five collection dates is already
                ' filled, nothing is written and the user must adjust the invoice by hand; the
                ' same holds for an unsettled payment or an invoice dated after the payment.
                If DtIncFatt01 <> Ge.Dt010180() Or DtIncFatt02 <> Ge.Dt010180() Or DtIncFatt03 <> Ge.Dt010180() Or DtIncFatt04 <> Ge.Dt010180() Or DtIncFatt05 <> Ge.Dt010180() Then
                    IvaPerCassa = "IVA per cassa: la data posticipo IVA è già inserita" & vbCrLf & "è necessario verificare/correggere/inserire manualmente la data incasso sulla fattura"
                    MsgBox(IvaPerCassa, MsgBoxStyle.Critical, Messaggio)
                ElseIf TaRighePag.Field("SALDO").Value = False Then
                    IvaPerCassa = "IVA per cassa: la fattura non è pagata a saldo" & vbCrLf & "è necessario verificare/correggere/inserire manualmente la data incasso e la percentuale incassata sulla fattura"
                    MsgBox(IvaPerCassa, MsgBoxStyle.Critical, Messaggio)
                Else
                    If DtFatt > Data.Value Then
                        IvaPerCassa = "IVA per cassa: la fattura ha data successiva al pagamento" & vbCrLf & "impossibile aggiornare automaticamente la data incasso"
                        MsgBox(IvaPerCassa, MsgBoxStyle.Critical, Messaggio)
                    Else
                        ' Otherwise the payment date becomes the first collection date at 100
                        ' percent, and the other four dates and percentages are written back
                        ' unchanged.
                        MemorizzaDtIncasso_e_PercPag(rs.Field("Articolo").Value, Data.Value, DtIncFatt02, DtIncFatt03, DtIncFatt04, DtIncFatt05, 100, P2, P3, P4, P5, db)
                    End If
                End If
            End If
            rs.Dispose()
            TaRighePag.MoveNext()
        End While

        'correzioni e razionalizzazioni del riferimento che sarà assegnato a tutti i movimenti del pagamento (tutti i valori devono essere coerenti)
        TaInte.Field("TipoArtCorrelato").Value = "RegPag" & APX.Value
        ' Movements and payment rows written under the temporary TaInte Articolo are moved to the
        ' final Articolo and Anno, so every row of the payment shares one reference.
        db.Execute("update movimenti set Articolo=" & Articolo.Value.ToString & ", Anno=" & Anno.Value.ToString & " where " & Ge.Cw("Articolo", TaInte.Field("Articolo").Value), True)
        db.Execute("update Pagamenti set Articolo=" & Articolo.Value.ToString & ", Anno=" & Anno.Value.ToString & " where " & Ge.Cw("Articolo", TaInte.Field("Articolo").Value), True)

        TaInte.AggiornaDati(Me)
        DiversiX_Sql(Articolo.Value, TaInte.Field("CfpD").Value, TaInte.Field("ContoD").Value, TaInte.Field("CfpA").Value, TaInte.Field("ContoA").Value, db)

        ' Update returns the NL that the archive save uses as its key.
        NL = TaInte.Update()

        Messaggio = "Salvata registrazione: " & vbCrLf & " - N.Protocollo " & NProt.Value.ToString & Est.Value & " dei movimenti non iva" & "  (" & Articolo.Value.ToString & ")"
        If IvaPerCassa <> "" Then Messaggio += vbCrLf & "-------------" & vbCrLf & "è necessario verificare/correggere/inserire manualmente la data incasso e la percentuale incassata sulla/sulle fatture"
        ' The row tables are released before SettaNlDappertutto realigns the NL values.
        TaRigheMov.Dispose()
        TaRighePag.Dispose()

        'correzione e razionalizzazione di tutti i valori Nl che puoessere cambiato col TaInte.Update()
        SettaNlDappertutto(db)

        ' When the file bytes are stored in the database, the archive save happens inside the
        ' transaction, before the commit.
        If ByteFattXmlNelDB Then ArcDoc1.Salva(NL)

        db.TransactionCommit()
        If Not ByteFattXmlNelDB Then ArcDoc1.Salva(NL)  ' il doc xml deve essere salvato dopo il commit delle transazioni altrimenti la stored procedure non trova aenora scritto il file e ne setta la dimensione a 0

        db.UnLockTabella("articoli")
        TaInte.Dispose()
        MsgBox(Messaggio, MsgBoxStyle.Information, Text)
        VideataIniziale(1)
        ' Only a new document updates DataR.
        If NuovoDoc Then DataR = Data.Value
        'aggiornamento nella frmRicon
        NprotEst.Value = NProt.Value.ToString
        ' The protocol is shown as number, slash, suffix: 123 and "A" give "123/A", and an empty
        ' suffix leaves "123".
        If Est.Value <> "" Then NprotEst.Value += "/" + Est.Value
        NprotEst_zKeyUp1(Nothing, Nothing)
        AggiornaFrmRiconNew(ArticoloX.Value, db)
    End Sub
End Class
