' Registers a payment against selected due dates: each selected due date is a row in TaRighePag,
' and the accounting lines are built from them into TaRigheMov under the header record TaInte, all
' through db. On confirm, the form checks open rows, the balance, the journal and protocol rules
' and the accounts, and for a new document it regenerates the lines first. It then copies each
' payment's SALDO flag onto its due date, re-keys movimenti and Pagamenti to the header's article
' number, saves the header and archive, and commits the open transaction. Deleting reverses those
' SALDO flags before removing the records, or rolls back when the document is new. Tot and
' DareAvere keep the manual line entry consistent: one side per line, and the imbalance in
' Sbilancio that confirm rejects when it is not zero.
Imports BrariZa
Imports Extensions
Imports GeneralCls
Imports System.Data.SqlClient
Imports MdbSQL
Imports System.Data
Imports System.Linq
Imports System.Runtime.CompilerServices

Partial Public Class RegistrazioniPagamNew
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Handles the lines grid's Trovato event only by warning that the lines come from the selected
    ''' due dates; it changes no data itself.
    ''' </summary>
    Private Sub GrigliaRigheMov_Trovato(ByVal ID As Long) Handles GrigliaRigheMov.Trovato
        MsgBox("si tratta di una registrazione automatica in base alle scadenze selezionate: non è possibile modificare le righe della registrazione contabile")
    End Sub


    Sub Tot()
        TotDare.Value = 0
        TotAvere.Value = 0
        Sbilancio.Value = 0

        TaRigheMov.Refresh()
        ' The loop runs until NoMatch turns true past the last row; an empty recordset leaves all
        ' three totals at zero.
        Do While TaRigheMov.NoMatch = False
            TotDare.Value = TotDare.Value + TaRigheMov.Field("impodare").Value
            TotAvere.Value = TotAvere.Value + TaRigheMov.Field("impoavere").Value
            TaRigheMov.MoveNext()
        Loop

        Sbilancio.Value = TotDare.Value - TotAvere.Value
    End Sub
    Private Sub cfpR1_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles cfpR1.Trovato
        FunzioniComuni.CFPTrovato(cfpR1.Value, ContoR1, True)
    End Sub

    Private Sub ImpoDare_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImpoDare.Leave
        Call DareAvere()
    End Sub

    Private Sub ImpoAvere_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImpoAvere.Leave
        Call DareAvere()
    End Sub

    Private Sub CfpControp_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles CfpControp.Trovato
        FunzioniComuni.CFPTrovato(CfpControp.Value, ContoControp, True)
    End Sub

    ''' <summary>
    ''' Keeps a line on one side only. Dare is tested first, so if both are filled Dare wins: 50
    ''' dare and 30 avere become 50 and 0. A zero Dare leaves Avere untouched, and Avere then clears
    ''' Dare.
    ''' </summary>
    Private Sub DareAvere()
        If ImpoDare.Value <> 0 Then
            ImpoAvere.Value = 0
        End If
        If ImpoAvere.Value <> 0 Then
            ImpoDare.Value = 0
        End If
    End Sub

    ''' <summary>
    ''' The checks run in a fixed order, and any failure leaves with nothing written. The article
    ''' table is locked only after the lines exist and at least one due date is selected.
    ''' </summary>
    Private Sub PConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PConferma.Click
        ' RigaAperta returning 0 is the condition to continue, tested for the movement frame and
        ' then the payment frame.
        If FunzioniComuni.RigaAperta(FrameRigaMov, TaRigheMov, "", True) = 0 Then
            If FunzioniComuni.RigaAperta(FrameRigaPagamento, TaRighePag, "scadenza selezionata aperta", True) = 0 Then
                ' Sbilancio is the value Tot last computed from the lines.
                If Sbilancio.Value <> 0 Then
                    MsgBox("sbilancio: il totale dare deve essere uguale all'avere", MsgBoxStyle.Information)
                    Exit Sub
                End If

                If FunzioniComuni.GiaStampSuGiornale(Data.Value, AnnoX.Value, False, Me.Text, db) Then Exit Sub

                If Not FunzioniComuni.ControlliAllaConfermaDelleRegistrazioniN(False, Data, DtDoc, AnnoX.Value, CausaleArt, db, Me, 0, 0) Then
                    Exit Sub
                End If

                If Not FunzioniComuni.VerifRegimeDiCassa(AnnoX.Value, CausaleArt.Value, db) Then
                    Exit Sub
                End If


                ' Only a new document regenerates its lines. The accounts the generators write
                ' into (cash/bank, expenses, rounding) are validated first so the generated lines
                ' never carry a missing account.
                If NuovoDoc = True Then
                    If FunzioniComuni.EsisteConto("P", ContoCassaBanca, db, Me, 0, 0, False) = False Then
                        FunzioniComuni.MsgBlu(ContoCassaBanca, " inserire conto (cassa, banca, ...)", Me, 0, 0)
                        Exit Sub
                    End If

                    ' The expenses account is required only when ImportoSpese is not zero,
                    ' matching the expense pair the generator adds only in that case.
                    If ImportoSpese.Value <> 0 And FunzioniComuni.EsisteConto("P", ContoSpese, db, Me, 0, 0, False) = False Then
                        FunzioniComuni.MsgBlu(ContoSpese, "inserire conto spese", Me, 0, 0)
                        Exit Sub
                    End If

                    If TotArrot.Value <> 0 Then
                        If FunzioniComuni.EsisteConto("P", ContoArrot, db, Me, 0, 0, False) = False Then
                            MsgBox("inserire conto arrotondamenti", MsgBoxStyle.Information)
                            Exit Sub
                        End If
                    End If

                    ' The grouping checkbox chooses between the two generators; both receive
                    ' False, so rows are rebuilt rather than only cleared.
                    If CheckRaggruppo.Checked = False Then
                        CreaMovimentiDaScadenzeSelezionateSenzaRaggrupp(False)
                    Else
                        CreaMovimentiDaScadenzeSelezionateConRaggrupp(False)
                    End If


                End If

                ' Checked after generation, so a new document with no selected due dates stops
                ' here with no lines written.
                TaRighePag.Refresh()
                If TaRighePag.NoMatch = True Then
                    MsgBox("non è stata selezionata alcuna scadenza", MsgBoxStyle.Information)
                    Exit Sub
                End If

                TaRigheMov.Refresh()
                If TaRigheMov.NoMatch = True Then
                    MsgBox("compilare la schermata 'registrazione contabile'", MsgBoxStyle.Information)
                    Exit Sub
                End If

                db.LockTabella("articoli")


                ' A failed article-number check releases the lock taken just above and returns to
                ' the first tab.
                If Not FunzioniComuni.ControlliNArticolo(NuovoDoc, Articolo.Value, TaInte, AnnoX.Value, db) Then
                    db.UnLockTabella("articoli")
                    TabControlInserimentoDati.ActivatePage(TabDati1)
                    Exit Sub
                End If

                If FunzioniComuni.VerificaProtGiaEsistente(NuovoDoc, AnnoX.Value, RIvaX.Value, "", NProt, Est, TaInte, db) Then
                    TabControlInserimentoDati.ActivatePage(TabDati1)
                    Exit Sub
                End If

                ' Copies each payment row's SALDO onto the due date whose NL equals NLSCADENZA, so
                ' a due date paid "a saldo" is marked settled.
                TaRighePag.Refresh()
                Do While TaRighePag.NoMatch = False
                    Dim TaSca As New MdbSQL.Recordset
                    TaSca.Open(db, "select * from SCADENZE where " & Ge.Cw("NL", "=", TaRighePag.Field("NLSCADENZA").Value), False, "", Nothing, False, False, Nothing, 30)
                    TaSca.Field("SALDO").Value = TaRighePag.Field("SALDO").Value
                    TaSca.Update()
                    TaSca.Dispose()
                    TaRighePag.MoveNext()
                Loop


                Dim al As Long

                ' TipoArtCorrelato is "RegPag" followed by APX's value.
                TaInte.Field("TipoArtCorrelato").Value = "RegPag" + APX.Value
                ' Both updates select rows by the article number still held in TaInte, so they
                ' must run before AggiornaDati copies the form's Articolo and Anno into the
                ' header.
                db.Execute("update movimenti set Articolo=" & Articolo.Value.ToString & ", Anno=" & Anno.Value.ToString & " where " & Ge.Cw("Articolo", TaInte.Field("Articolo").Value), True)
                db.Execute("update Pagamenti set Articolo=" & Articolo.Value.ToString & ", Anno=" & Anno.Value.ToString & " where " & Ge.Cw("Articolo", TaInte.Field("Articolo").Value), True)


                TaInte.AggiornaDati(Me)

                FunzioniComuni.DiversiX_Sql(Articolo.Value, TaInte.Field("CfpD").Value, TaInte.Field("ContoD").Value, TaInte.Field("CfpA").Value, TaInte.Field("ContoA").Value, db)

                ' The value returned by the header update is kept in al and becomes the key under
                ' which ArcDoc1 saves its archive.
                al = TaInte.Update()

                ' The message is built now because the recordsets and header are disposed before
                ' it is shown.
                Dim Messaggio As String = "Salvata registrazione: " & vbCrLf & " - N.Protocollo " & NProt.Value.ToString + Est.Value + " dei movimenti non iva" + "  (" + Articolo.Value.ToString + ")"
                TaRigheMov.Dispose()
                TaRighePag.Dispose()

                FunzioniComuni.SettaNlDappertutto(db)


                ' Exactly one of the two Salva calls runs: inside the transaction when
                ' ByteFattXmlNelDB is True, after the commit otherwise.
                If ByteFattXmlNelDB = True Then
                    ArcDoc1.Salva(al)
                End If

                db.TransactionCommit()

                If ByteFattXmlNelDB = False Then
                    ArcDoc1.Salva(al)
                End If

                ' The article lock is released only after the commit.
                db.UnLockTabella("articoli")
                TaInte.Dispose()


                MsgBox(Messaggio, MsgBoxStyle.Information, Me.Text)

                Call VideataIniziale(1)

                ' For a new document the date is kept in DataR after the screen reset.
                If NuovoDoc = True Then
                    DataR = Data.Value
                End If

                ' Builds the protocol key typed by the user, e.g. NProt 12 with Est "B" gives
                ' "12/B", or "12" when Est is empty; the key-up handler is then called with
                ' Nothing to reload the saved registration.
                NprotEst.Value = NProt.Value.ToString

                If Est.Value <> "" Then
                    NprotEst.Value = NprotEst.Value + "/" + Est.Value
                End If

                NprotEst_zKeyUp1(Nothing, Nothing)



            End If
        End If
    End Sub


    ''' <summary>
    ''' Deletes the registration shown, provided no movement row is open. Saved documents are undone
    ''' record by record and committed; new ones are discarded by rolling back the transaction.
    ''' </summary>
    Private Sub PElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PElimina.Click
        If FunzioniComuni.RigaAperta(FrameRigaMov, TaRigheMov, "riga", True) = 0 Then

            ' First pass: refuses when any partial payment (SALDO False) points to a due date
            ' already marked settled. The confirmation prompt comes only after this check passes.
            If NuovoDoc = False Then
                TaRighePag.Refresh()
                Do While TaRighePag.NoMatch = False
                    If TaRighePag.Field("SALDO").Value = False Then
                        Dim TaSca As New MdbSQL.Recordset
                        TaSca.Open(db, "Select * from SCADENZE where " & Ge.Cw("NL", "=", TaRighePag.Field("NLSCADENZA").Value), False, "", Nothing, False, False, Nothing, 30)
                        If TaSca.Field("SALDO").Value = True Then
                            MsgBox("non è possibile eliminare un pagamento In acconto su scadenze che sono saldate")
                            TaSca.Dispose()
                            Exit Sub
                        Else
                            TaSca.Dispose()
                        End If
                    End If
                    TaRighePag.MoveNext()
                Loop

                ' The journal check uses the header's saved date (Dt), not the date field on
                ' screen.
                If FunzioniComuni.GiaStampSuGiornale(TaInte.Field("Dt").Value, AnnoX.Value, False, Me.Text, db) Then Exit Sub
                If MsgBox("CONFERMA ELIMINAZIONE N.PROTOCOLLO " & NProt.Value.ToString + Est.Value, MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, Me.Text) = vbNo Then
                    Exit Sub
                End If

                ' Second pass: due dates settled by this payment (its row has SALDO True) are
                ' reopened; due dates from partial payments are left as they are.
                TaRighePag.Refresh()
                Do While TaRighePag.NoMatch = False
                    Dim TaSca As New MdbSQL.Recordset
                    TaSca.Open(db, "Select * from SCADENZE where " & Ge.Cw("NL", "=", TaRighePag.Field("NLSCADENZA").Value), False, "", Nothing, False, False, Nothing, 30)
                    If TaRighePag.Field("SALDO").Value = True Then
                        TaSca.Field("SALDO").Value = False
                        TaSca.Update()
                    End If
                    TaSca.Dispose()
                    TaRighePag.MoveNext()
                Loop


                ' Header, movements and payments are removed by the article number in ArticoloX,
                ' then the archive entry, before a single commit.
                TaInte.Delete()
                db.Delete("movimenti", "Articolo", ArticoloX.Value)
                db.Delete("Pagamenti", "Articolo", ArticoloX.Value)
                ArcDoc1.Elimina()
                TaRigheMov.Dispose()
                TaRighePag.Dispose()
                db.TransactionCommit()
            Else
                If MsgBox("Conferma eliminazione nuova registrazione", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, Me.Text) = vbNo Then
                    Exit Sub
                End If
                TaRigheMov.Dispose()
                TaRighePag.Dispose()
                ' A new document has nothing committed, so rolling back the transaction discards
                ' the generated lines and payments.
                db.TransactionRollback()
            End If
            ' Runs in both branches; clears the lookup fields so the initial screen starts empty.
            TaInte.Dispose()
            NprotEst.Value = ""
            NprotX.Value = ""
            ArticoloX.Value = ""
            LabelDescrArt.zText = ""
            VideataIniziale(1)
        End If


    End Sub

    Private Function SettaDescrizioneConNfatDtFat() As String
        Dim Descr As String = ""

        Return Descr

    End Function

    ''' <summary>
    ''' Rebuilds the lines of the current article. It first deletes the existing movimenti rows,
    ''' then, unless Elimina is True, adds one customer/supplier line per payment (plus a rounding
    ''' line when needed), one cash/bank line for the total paid, and an expenses pair. Either way
    ''' it ends by creating automatic counterparts and refreshing the grid.
    ''' </summary>
    Public Sub CreaMovimentiDaScadenzeSelezionateSenzaRaggrupp(ByVal Elimina As Boolean)
        Dim Desc1 As String = ""
        Dim ImpoDa As Decimal
        Dim ImpoAv As Decimal
        Dim ImpoTot As Decimal
        Dim PosiRiga As Integer

        db.Execute("delete from movimenti where " & Ge.Cw("Articolo", "=", TaInte.Field("Articolo").Value), True)

        ' PosiRiga starts 10 above the highest Posi that UltimoValore reports, and each line adds
        ' 10 before it is written. Example: a result of 0 gives the first line Posi 20, then 30,
        ' 40.
        PosiRiga = db.UltimoValore("movimenti", "Posi", New Object() {"Articolo", TaInte.Field("Articolo").Value}, False) + 10
        If Elimina = False Then
            TaRighePag.Refresh()
            Do While TaRighePag.NoMatch = False
                Dim Desc As String = ""
                Dim NumSca As Integer
                Dim DiversiSca As Integer
                Dim Scad As String = ""


                NumSca = db.RicTabN("scadenze", "nsc", "NL", TaRighePag.Field("NLscadenza").Value)
                DiversiSca = db.RicTabN("scadenze", "disc", "NL", TaRighePag.Field("NLscadenza").Value)
                ' Adds an instalment label only when both numbers are not zero and not both 1,
                ' e.g. 2 and 3 give "scad.2di3".
                If NumSca <> 0 And DiversiSca <> 0 Then
                    If NumSca = 1 And DiversiSca = 1 Then
                        Scad = ""
                    Else
                        Scad = "scad." & NumSca.ToString & "di" & DiversiSca.ToString
                    End If
                End If

                Dim Articolo As Integer = db.RicTabN("scadenze", "articolo", "NL", TaRighePag.Field("NLscadenza").Value)
                Dim Anno As Integer = db.RicTabN("scadenze", "anno", "NL", TaRighePag.Field("NLscadenza").Value)

                ' Prefix by payment kind: "In conto " for a partial payment, "a saldo " for a
                ' settling one.
                If TaRighePag.Field("saldo").Value = False Then
                    Desc &= "In conto "
                Else
                    Desc &= "a saldo "
                End If

                Desc += Scad

                Desc &= FunzioniComuni.Fat_NC(Anno, Articolo, db)

                Desc = Desc + db.RicTabN("articoli", "NDoc", "anno", Anno, "articolo", Articolo)
                Desc = Desc + " del " + db.RicTabN("articoli", "DtDoc", "anno", Anno, "articolo", Articolo)
                Desc = Desc + " " + db.RicTabN("scadenze", "descrizione", "NL", TaRighePag.Field("NLscadenza").Value)


                ' Keeps the description within 255 characters: 248 characters plus the 7 of "
                ' ECC..." make exactly 255.
                If Len(Desc) > 255 Then
                    Desc = Mid$(Desc, 1, 248) & " ECC..."
                End If

                If Desc1 <> "" Then
                    Desc1 &= vbCrLf
                End If

                Desc1 &= Desc
                ' ImpoTot adds only the amount paid, while the customer/supplier line below
                ' carries the amount paid plus rounding. Example: paid 98 with rounding 2 gives a
                ' 100 customer line, a 2 rounding line and, later, a 98 cash line.
                ImpoTot = ImpoTot + TaRighePag.Field("importoPagato").Value

                PosiRiga += 10
                TaRigheMov.AddNew()

                TaRigheMov.Field("Posi").Value = PosiRiga

                TaRigheMov.Field("posirigaiva").Value = 0
                TaRigheMov.Field("CFP").Value = db.RicTabN("scadenze", "cfp", "NL", TaRighePag.Field("NLscadenza").Value)
                TaRigheMov.Field("CONTO").Value = db.RicTabN("scadenze", "CONTO", "NL", TaRighePag.Field("NLscadenza").Value)

                ' DareAverePagamentiDaScad returns through ImpoDa and ImpoAv the side of the
                ' amount, based on the role passed ("CLIFOR" or "CONTROP") and DaScadAP.
                DareAverePagamentiDaScad("CLIFOR", TaRighePag.Field("IMPORTOPAGATO").Value + TaRighePag.Field("ARROT").Value, DaScadAP.Value, ImpoDa, ImpoAv)

                TaRigheMov.Field("impodare").Value = ImpoDa
                TaRigheMov.Field("impoavere").Value = ImpoAv

                TaRigheMov.Field("Rit").Value = ""
                TaRigheMov.Field("tiporiga").Value = 0
                TaRigheMov.Field("descrizione").Value = Desc
                TaRigheMov.Field("CFPControp").Value = ""
                TaRigheMov.Field("ContoControp").Value = ""
                TaRigheMov.Field("DiversiControp").Value = True
                TaRigheMov.Field("Articolo").Value = TaInte.Field("Articolo").Value

                TaRigheMov.Update()

                'modifica del 26/01/2009
                If TaRighePag.Field("arrot").Value <> 0 Then
                    PosiRiga += 10
                    TaRigheMov.AddNew()

                    TaRigheMov.Field("Posi").Value = PosiRiga

                    TaRigheMov.Field("CFP").Value = "P"
                    TaRigheMov.Field("Conto").Value = ContoArrot.Value
                    DareAverePagamentiDaScad("CONTROP", TaRighePag.Field("arrot").Value, DaScadAP.Value, ImpoDa, ImpoAv)

                    TaRigheMov.Field("impodare").Value = ImpoDa
                    TaRigheMov.Field("impoavere").Value = ImpoAv

                    TaRigheMov.Field("Rit").Value = ""
                    TaRigheMov.Field("tiporiga").Value = 0
                    TaRigheMov.Field("descrizione").Value = Desc
                    TaRigheMov.Field("CFPControp").Value = ""
                    TaRigheMov.Field("ContoControp").Value = ""
                    TaRigheMov.Field("DiversiControp").Value = True
                    TaRigheMov.Field("Articolo").Value = TaInte.Field("Articolo").Value

                    TaRigheMov.Update()
                End If

                TaRighePag.MoveNext()
            Loop
            If Len(Desc1) > 255 Then
                Desc1 = Mid$(Desc1, 1, 248) & " ECC..."
            End If

            ' One cash/bank line (tiporiga 10) covers all payments together, and its description
            ' joins the per-payment descriptions line by line, truncated like each of them.
            If ImpoTot <> 0 Then
                PosiRiga += 10
                TaRigheMov.AddNew()

                TaRigheMov.Field("Posi").Value = PosiRiga

                TaRigheMov.Field("CFP").Value = "P"
                TaRigheMov.Field("Conto").Value = ContoCassaBanca.Value
                DareAverePagamentiDaScad("CONTROP", ImpoTot, DaScadAP.Value, ImpoDa, ImpoAv)

                TaRigheMov.Field("impodare").Value = ImpoDa
                TaRigheMov.Field("impoavere").Value = ImpoAv

                TaRigheMov.Field("tiporiga").Value = 10
                TaRigheMov.Field("descrizione").Value = Desc1
                TaRigheMov.Field("CFPControp").Value = ""
                TaRigheMov.Field("ContoControp").Value = ""
                TaRigheMov.Field("DiversiControp").Value = True
                TaRigheMov.Field("Articolo").Value = TaInte.Field("Articolo").Value

                TaRigheMov.Update()
            End If

            ' Expenses are posted as a pair that balances itself: ImportoSpese in dare on the
            ' expenses account and in avere on cash/bank (tiporiga 15).
            If ImportoSpese.Value <> 0 Then
                PosiRiga += 10
                TaRigheMov.AddNew()

                TaRigheMov.Field("Posi").Value = PosiRiga

                TaRigheMov.Field("CFP").Value = "P"
                TaRigheMov.Field("Conto").Value = ContoSpese.Value
                TaRigheMov.Field("impodare").Value = ImportoSpese.Value
                TaRigheMov.Field("impoavere").Value = 0

                TaRigheMov.Field("tiporiga").Value = 0
                TaRigheMov.Field("descrizione").Value = ""
                TaRigheMov.Field("CFPControp").Value = ""
                TaRigheMov.Field("ContoControp").Value = ""
                TaRigheMov.Field("DiversiControp").Value = True
                TaRigheMov.Field("Articolo").Value = TaInte.Field("Articolo").Value

                TaRigheMov.Update()

                PosiRiga += 10
                TaRigheMov.AddNew()

                TaRigheMov.Field("Posi").Value = PosiRiga

                TaRigheMov.Field("CFP").Value = "P"
                TaRigheMov.Field("Conto").Value = ContoCassaBanca.Value
                TaRigheMov.Field("impodare").Value = 0
                TaRigheMov.Field("impoavere").Value = ImportoSpese.Value

                TaRigheMov.Field("tiporiga").Value = 15
                TaRigheMov.Field("descrizione").Value = ""
                TaRigheMov.Field("CFPControp").Value = ""
                TaRigheMov.Field("ContoControp").Value = ""
                TaRigheMov.Field("DiversiControp").Value = True
                TaRigheMov.Field("Articolo").Value = TaInte.Field("Articolo").Value

                TaRigheMov.Update()
            End If

        End If
        ' Also reached when Elimina is True, so the counterparts and grid reflect the emptied
        ' lines.
        FunzioniComuni.CreaContropAutomaticheNuovo(TaRigheMov, True)

        GrigliaRigheMov.McRefresh1(False)
    End Sub


End Class
