' Deletes whole payment registrations and rebuilds the accounting movement rows of a payment from
' the due items it settles. The delete handler first checks the payment rows against the SCADENZE
' table. It then reopens the due items and undoes cash-basis VAT collection data where it can.
' Finally it removes the header, movements, payments and archived document and commits the
' transaction, or rolls it back for an unsaved new registration. The builder regenerates the
' movimenti rows from TaRighePag for the current header, then lets CreaContropAutomaticheNuovo
' complete the counter-entries.
Imports MdbSQL
Imports BrariZa
Imports GeneralCls

Partial Public Class ResistrazioniPagamento
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both branches end by disposing TaInte and returning the form to its initial view, so the
    ''' next registration starts from blank keys.
    ''' </summary>
    Private Sub PElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PElimina.Click

        ' Nothing is deleted while RigaAperta reports a non-zero result for the movement row
        ' frame.
        If RigaAperta(FrameRigaMov, TaRigheMov, "riga", True) <> 0 Then Return
        ' An existing registration needs validation, VAT date rollback and explicit deletes; a
        ' provisional one is only discarded.
        If Not NuovoDoc Then
            TaRighePag.Refresh()
            While Not TaRighePag.NoMatch
                ' First pass only validates and changes nothing. An on-account payment whose due
                ' item is already marked settled blocks the whole deletion, and the handler leaves
                ' before any confirmation or update.
                If TaRighePag.Field("SALDO").Value = False Then
                    Dim rsScad As New Recordset
                    rsScad.Open(db, "Select * from SCADENZE where " & Ge.Cw("NL", "=", TaRighePag.Field("NLSCADENZA").Value))
                    If rsScad.Field("SALDO").Value = True Then
                        MsgBox("non è possibile eliminare un pagamento In acconto su scadenze che sono saldate")
                        rsScad.Dispose()
                        Exit Sub
                    End If
                    rsScad.Dispose()
                End If
                TaRighePag.MoveNext()
            End While

            ' A registration already printed on the journal for its date and year cannot be
            ' deleted.
            If GiaStampSuGiornale(TaInte.Field("Dt").Value, AnnoX.Value, False, Me.Text, db) Then Return
            If MsgBox("CONFERMA ELIMINAZIONE N.PROTOCOLLO " + NProt.Value.ToString + Est.Value, vbQuestion Or vbYesNo Or vbDefaultButton2, Me.Text) = vbNo Then Return

            ' StRit holds the invoice caption used as the title of the warning shown when the
            ' collection date cannot be reset.
            Dim StRit As String = ""
            TaRighePag.Refresh()
            While Not TaRighePag.NoMatch
                Dim RsScad As New Recordset
                RsScad.Open(db, "Select * from SCADENZE where " & Ge.Cw("NL", "=", TaRighePag.Field("NLSCADENZA").Value))
                ' Only payments made "a saldo" had closed their due item, so only those reopen it
                ' by setting SALDO back to False.
                If TaRighePag.Field("SALDO").Value = True Then
                    RsScad.Field("SALDO").Value = False
                    RsScad.Update()

                    ' The collection date work runs only when the invoice's Articoli row has EP
                    ' set; other invoices only get the due item reopened.
                    If db.RicTabN("Articoli", "EP", "Articolo", RsScad.Field("Articolo").Value) Then

                        StRit = "Fattura " + db.RicTabN("Articoli", "TipoDoc", "Articolo", RsScad.Field("Articolo").Value)
                        StRit = StRit + " n.prot. " + db.RicTabN("Articoli", "Nprot", "Articolo", RsScad.Field("Articolo").Value).ToString + db.RicTabN("Articoli", "Est", "Articolo", RsScad.Field("Articolo").Value)
                        StRit = StRit + " data reg. " + Ge.DtToString(db.RicTabN("Articoli", "Dt", "Articolo", RsScad.Field("Articolo").Value))

                        Dim D1 As Date = Ge.Dt010180
                        Dim dtincasso_imponibile As Date = Ge.Dt010180
                        Dim dtincasso_iva As Date = Ge.Dt010180
                        Dim dtincasso_esigibile As Date = Ge.Dt010180
                        Dim dtincasso_inde As Date = Ge.Dt010180
                        Dim PercImponibile As Decimal = 0
                        Dim PercIva As Decimal = 0
                        Dim PercEsigibile As Decimal = 0
                        Dim PercIndeducibile As Decimal = 0
                        Dim PercInde As Decimal = 0
                        ' Reads the current collection date and percentages so that all values
                        ' except the first date and PercImponibile can be written back unchanged.
                        Call LeggeDtIncasso_e_PercPag(RsScad.Field("Articolo").Value, D1, dtincasso_imponibile, dtincasso_iva, dtincasso_inde, dtincasso_esigibile,
                                                      PercImponibile, PercIva, PercEsigibile, PercIndeducibile, PercInde, db)

                        ' The date is cleared only when this payment collected the whole taxable
                        ' amount on this registration's date. For example, D1 equal to Data.Value
                        ' with PercImponibile 100 resets to Dt010180 and 0, while PercImponibile
                        ' 60 or a different D1 leads to the warning.
                        If TaRighePag.Field("SALDO").Value = True AndAlso D1 = Data.Value AndAlso PercImponibile = 100 Then

                            Call MemorizzaDtIncasso_e_PercPag(RsScad.Field("Articolo").Value, Ge.Dt010180, dtincasso_imponibile, dtincasso_iva, dtincasso_inde, dtincasso_esigibile,
                                                              0, PercIva, PercEsigibile, PercIndeducibile, PercInde, db)
                        Else


                            ' The due item has already been reopened at this point, so only the
                            ' invoice's collection data is left for manual correction.
                            MsgBox("IVA per cassa: non posso eliminare la data incasso" & vbCrLf & "potrebbe essere necessario verificare/eliminare/correggere manualmente la data incasso sulla fattura",
                                   MsgBoxStyle.Critical, StRit)

                        End If
                    End If
                End If
                RsScad.Dispose()
                TaRighePag.MoveNext()
            End While
            ' Deletion order is header, then movimenti and Pagamenti rows keyed by ArticoloX, then
            ' the archived document, all inside the transaction committed below.
            TaInte.Delete()
            db.Delete("movimenti", "Articolo", ArticoloX.Value)
            db.Delete("Pagamenti", "Articolo", ArticoloX.Value)
            ArcDoc1.Elimina()

            TaRigheMov.Dispose()
            TaRighePag.Dispose()
            db.TransactionCommit()
        Else
            'elimina inserimento provvisorio

            If MsgBox("Conferma eliminazione nuova registrazione", MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.No Then Return
            TaRigheMov.Dispose()
            TaRighePag.Dispose()
            ' Rolling back discards whatever the provisional registration wrote in the open
            ' transaction, so no per-table deletes are needed.
            db.TransactionRollback()
        End If
        TaInte.Dispose()


        'prepara nuova registrazione,sfondo normale (togliere immagine non modificabile, ecc..)
        NprotEst.Value = ""
        NprotX.Value = ""
        ArticoloX.Value = ""
        LabelDescrArt.zText = ""
        ' The protocol and article fields are cleared first so the initial view does not show the
        ' deleted registration's keys.
        VideataIniziale(1)
    End Sub
    ''' <summary>
    ''' Always returns an empty string.
    ''' </summary>
    Private Function SettaDescrizioneConNfatDtFat() As String
        Dim res As String = ""

        Return res
    End Function
    ''' <summary>
    ''' When Elimina is True only the delete and the final counter-entry and grid refresh run,
    ''' leaving the header with no generated rows.
    ''' </summary>
    Sub CreaMovimentiDaScadenzeSelezionateSenzaRaggrupp(ByVal Elimina As Boolean)
        ' Deleting first makes each call a full rebuild, so repeated calls do not duplicate rows.
        db.Execute("delete from movimenti where " & Ge.Cw("Articolo", "=", TaInte.Field("Articolo").Value), True)
        ' Posi is raised by 10 before every insert, so the first row gets the last existing Posi
        ' plus 20 and the rows stay 10 apart.
        Dim Posi As Integer = db.UltimoValore("movimenti", "Posi", New Object() {"Articolo", TaInte.Field("Articolo").Value}, False) + 10
        Dim A, D As Decimal
        Dim StRit As String = ""
        Dim ipagato As Decimal = 0

        If Elimina = False Then
            TaRighePag.Refresh()
            While Not TaRighePag.NoMatch
                Dim StRit1 As String = ""
                Dim scadaint As Integer = 0, DiscadaInt As Integer = 0
                Dim Rit1 As String = ""
                scadaint = db.RicTabN("scadenze", "nsc", "NL", TaRighePag.Field("NLscadenza").Value)
                DiscadaInt = db.RicTabN("scadenze", "disc", "NL", TaRighePag.Field("NLscadenza").Value)
                ' "scad.XdiY" is added only when both numbers are known and the due item is not
                ' the single installment 1 of 1. For example, 2 and 3 gives "scad.2di3", while 1
                ' and 1 adds nothing.
                If scadaint <> 0 And DiscadaInt <> 0 Then
                    If scadaint = 1 And DiscadaInt = 1 Then
                        Rit1 = ""
                    Else
                        Rit1 = "scad." + scadaint.ToString + "di" + DiscadaInt.ToString
                    End If
                End If

                Dim Artdaint As Integer = db.RicTabN("scadenze", "articolo", "NL", TaRighePag.Field("NLscadenza").Value)
                Dim annodaint As Integer = db.RicTabN("scadenze", "anno", "NL", TaRighePag.Field("NLscadenza").Value)
                If TaRighePag.Field("saldo").Value = False Then
                    StRit1 = StRit1 + "In conto "
                Else
                    StRit1 = StRit1 + "a saldo "
                End If
                StRit1 = StRit1 + Rit1
                StRit1 = StRit1 + FunzioniComuni.Fat_NC(annodaint, Artdaint, db)
                StRit1 = StRit1 + db.RicTabN("articoli", "NDoc", "anno", annodaint, "articolo", Artdaint)
                StRit1 = StRit1 + " del " + db.RicTabN("articoli", "DtDoc", "anno", annodaint, "articolo", Artdaint)
                If CkNoDescrScad.Value = False Then
                    StRit1 = StRit1 + " " + db.RicTabN("scadenze", "descrizione", "NL", TaRighePag.Field("NLscadenza").Value)
                End If
                ' The cut keeps 248 characters plus " ECC..." and so yields exactly 255. The same
                ' rule is applied to the combined text after the loop.
                If Len(StRit1) > 255 Then
                    StRit1 = Mid(StRit1, 1, 248) + " " + "ECC..."
                End If
                ' Descriptions of all due items are joined with line breaks into the text for the
                ' cash/bank row.
                If StRit <> "" Then StRit += vbCrLf
                StRit = StRit + StRit1
                ' The total excludes rounding, because rounding gets its own row.
                ipagato = ipagato + TaRighePag.Field("importoPagato").Value

                Posi += 10
                TaRigheMov.AddNew()

                TaRigheMov.Field("Posi").Value = Posi
                TaRigheMov.Field("posirigaiva").Value = 0
                TaRigheMov.Field("CFP").Value = db.RicTabN("scadenze", "cfp", "NL", TaRighePag.Field("NLscadenza").Value)
                TaRigheMov.Field("CONTO").Value = db.RicTabN("scadenze", "CONTO", "NL", TaRighePag.Field("NLscadenza").Value)


                ' The customer/supplier row carries the amount paid plus rounding. The A output
                ' goes to impodare and D goes to impoavere.
                DareAverePagamentiDaScad("CLIFOR", TaRighePag.Field("IMPORTOPAGATO").Value + TaRighePag.Field("ARROT").Value, DaScadAP.Value, A, D)
                TaRigheMov.Field("impodare").Value = A
                TaRigheMov.Field("impoavere").Value = D

                TaRigheMov.Field("Rit").Value = ""
                TaRigheMov.Field("tiporiga").Value = 0
                TaRigheMov.Field("descrizione").Value = StRit1
                TaRigheMov.Field("CFPControp").Value = ""
                TaRigheMov.Field("ContoControp").Value = ""
                TaRigheMov.Field("DiversiControp").Value = True
                TaRigheMov.Field("Articolo").Value = TaInte.Field("Articolo").Value
                TaRigheMov.Update()

                ' With, for example, 100 paid and 2 rounding, the customer/supplier row holds 102.
                ' That is balanced by this 2 on ContoArrot and by the 100 on the cash/bank row
                ' built after the loop, both computed with "CONTROP".
                If TaRighePag.Field("arrot").Value <> 0 Then
                    Posi += 10
                    TaRigheMov.AddNew()

                    TaRigheMov.Field("Posi").Value = Posi
                    TaRigheMov.Field("CFP").Value = "P"
                    TaRigheMov.Field("Conto").Value = ContoArrot.Value

                    DareAverePagamentiDaScad("CONTROP", TaRighePag.Field("arrot").Value, DaScadAP.Value, A, D)

                    TaRigheMov.Field("impodare").Value = A
                    TaRigheMov.Field("impoavere").Value = D

                    TaRigheMov.Field("Rit").Value = ""
                    TaRigheMov.Field("tiporiga").Value = 0
                    TaRigheMov.Field("descrizione").Value = StRit1
                    TaRigheMov.Field("CFPControp").Value = ""
                    TaRigheMov.Field("ContoControp").Value = ""
                    TaRigheMov.Field("DiversiControp").Value = True
                    TaRigheMov.Field("Articolo").Value = TaInte.Field("Articolo").Value


                    TaRigheMov.Update()

                End If
                TaRighePag.MoveNext()
            End While


            If Len(StRit) > 255 Then
                StRit = Mid(StRit, 1, 248) + " " + "ECC..."
            End If
            ' One cash/bank row covers every paid due item together, with tiporiga 10 and the
            ' joined description.
            If ipagato <> 0 Then
                Posi += 10
                TaRigheMov.AddNew()

                TaRigheMov.Field("Posi").Value = Posi
                TaRigheMov.Field("CFP").Value = "P"
                TaRigheMov.Field("Conto").Value = ContoCassaBanca.Value
                DareAverePagamentiDaScad("CONTROP", ipagato, DaScadAP.Value, A, D)
                TaRigheMov.Field("impodare").Value = A
                TaRigheMov.Field("impoavere").Value = D
                TaRigheMov.Field("tiporiga").Value = 10
                TaRigheMov.Field("descrizione").Value = StRit
                TaRigheMov.Field("CFPControp").Value = ""
                TaRigheMov.Field("ContoControp").Value = ""
                TaRigheMov.Field("DiversiControp").Value = True
                TaRigheMov.Field("Articolo").Value = TaInte.Field("Articolo").Value
                TaRigheMov.Update()

            End If
            ' Bank charges are a self-balancing pair: debit on ContoSpese here and the same amount
            ' in credit on ContoCassaBanca with tiporiga 15.
            If ImportoSpese.Value <> 0 Then
                Posi += 10
                TaRigheMov.AddNew()

                TaRigheMov.Field("Posi").Value = Posi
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

                Posi += 10
                TaRigheMov.AddNew()

                TaRigheMov.Field("Posi").Value = Posi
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
        ' Runs in both modes, after all rows exist, so the automatic counter-entries see the final
        ' row set before the grid is refreshed.
        CreaContropAutomaticheNuovo(TaRigheMov, True)

        GrigliaRigheMov.McRefresh1()



    End Sub


End Class
