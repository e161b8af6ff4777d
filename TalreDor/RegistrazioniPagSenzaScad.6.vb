' Builds the accounting movement rows (table movimenti) for the registration held in TaInte from
' its selected payment rows in TaRighePag, then handles the lookup buttons of the form's account
' fields. The two builders differ only in granularity: one writes a client/supplier line per paid
' document, the other one line per CFP/Conto group of paid documents. Both first delete every
' movimenti row of the current Articolo, number new rows in steps of 10 from the last stored Posi,
' and send each signed amount through DareAverePagamentiDaScad, which chooses the dare or avere
' column from the line's role and AP. Rounding, cash/bank and expense lines follow the client
' lines, and CreaContropAutomaticheNuovo plus a grid refresh always close the run, even when
' Elimina only clears the rows.
Imports MdbSQL
Imports GeneralCls
Imports SelriTix

Partial Public Class RegistrazioniPagSenzaScad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes one client/supplier line per payment row, a rounding line for each row with a nonzero
    ''' Arrot, a single cash/bank line for the total paid, and an optional pair of expense lines.
    ''' When Elimina is True only the existing rows are deleted before the final contra-entry pass
    ''' and refresh.
    ''' </summary>
    Public Sub CreaMovimentiDaScadenzeSelezionateSenzaRaggrupp(ByVal Elimina As Boolean)
        ' stringa per creare la descrizione
        Dim DescSalSal As String = ""


        Dim ImpoDare As Decimal
        Dim ImpoAvere As Decimal
        Dim Posi As Integer
        Dim SommaDiImportoPagato As Decimal
        Dim SommaDiArrot As Decimal
        ' Existing movements of this registration are always removed first, so a rebuild never
        ' stacks new lines on old ones.
        db.Execute("delete from movimenti where " & Ge.Cw("Articolo", "=", TaInte.Field("Articolo").Value), True)
        ' Base position is the last stored Posi plus 10; because each row adds another 10 before
        ' it is written, the first new row lands at last Posi + 20.
        Posi = db.UltimoValore("movimenti", "Posi", New Object() {"Articolo", TaInte.Field("Articolo").Value}, False) + 10
        If Elimina = False Then
            TaRighePag.Refresh()
            ' Walks every payment row of the registration; Refresh above repositions TaRighePag so
            ' the loop starts from its first row.
            While Not TaRighePag.NoMatch
                Dim Descrizione As String = ""
                Dim Articolo As Integer = TaRighePag.Field("ArticoloFattPagata").Value
                Dim Anno As Integer = db.RicTabN("Articoli", "Anno", "Articolo", Articolo)
                ' Saldo False means a partial payment ("In conto "), True a full settlement ("a
                ' saldo "); the document label, number and date are appended after it.
                If TaRighePag.Field("saldo").Value = False Then
                    Descrizione = "In conto "
                Else
                    Descrizione = "a saldo "
                End If
                Descrizione += FunzioniComuni.Fat_NC(Anno, Articolo, db)
                Descrizione += db.RicTabN("articoli", "NDoc", "articolo", Articolo)
                Descrizione = Descrizione + " del " + db.RicTabN("articoli", "DtDoc", "articolo", Articolo)
                ' Keeps the text within 255 characters: 248 kept characters plus the 7 of "
                ' ECC..." give exactly 255.
                If Len(Descrizione) > 255 Then
                    Descrizione = Mid(Descrizione, 1, 248) & " ECC..."
                End If
                ' DescSalSal gathers every row's description, one per line, for the single
                ' cash/bank line written after the loop.
                If DescSalSal <> "" Then
                    DescSalSal += vbCrLf
                End If
                DescSalSal += Descrizione


                ' Only ImportoPagato is totalled for the cash line; Arrot is posted apart on the
                ' rounding account, so the client line below carries ImportoPagato + Arrot.
                SommaDiImportoPagato += TaRighePag.Field("importoPagato").Value
                Posi = Posi + 10
                TaRigheMov.AddNew()
                TaRigheMov.Field("Posi").Value = Posi
                TaRigheMov.Field("posirigaiva").Value = 0
                TaRigheMov.Field("CFP").Value = db.RicTabN("articoli", "cfp", "articolo", Articolo)
                TaRigheMov.Field("CONTO").Value = db.RicTabN("articoli", "CONTO", "articolo", Articolo)

                ' Example with AP "P", ImportoPagato 100 and Arrot 0.50: client line dare 100.50,
                ' rounding line avere 0.50, cash line avere 100, so dare and avere both total
                ' 100.50.
                DareAverePagamentiDaScad("CLIFOR", TaRighePag.Field("IMPORTOPAGATO").Value + TaRighePag.Field("ARROT").Value, AP, ImpoDare, ImpoAvere)

                TaRigheMov.Field("impodare").Value = ImpoDare
                TaRigheMov.Field("impoavere").Value = ImpoAvere
                TaRigheMov.Field("Rit").Value = ""
                TaRigheMov.Field("tiporiga").Value = 0
                TaRigheMov.Field("descrizione").Value = Descrizione
                TaRigheMov.Field("CFPControp").Value = ""
                TaRigheMov.Field("ContoControp").Value = ""
                TaRigheMov.Field("DiversiControp").Value = True
                TaRigheMov.Field("Articolo").Value = TaInte.Field("Articolo").Value
                TaRigheMov.Update()
                ' A rounding line exists only for rows with a nonzero Arrot; its sign decides
                ' which column it takes.
                If TaRighePag.Field("arrot").Value <> 0 Then
                    Posi = Posi + 10
                    TaRigheMov.AddNew()
                    TaRigheMov.Field("Posi").Value = Posi
                    TaRigheMov.Field("CFP").Value = "P"
                    TaRigheMov.Field("Conto").Value = ContoArrot.Value

                    ' "CONTROP" reverses the column used for the client line, which keeps the
                    ' rounding on the opposite side of the entry.
                    DareAverePagamentiDaScad("CONTROP", TaRighePag.Field("arrot").Value, AP, ImpoDare, ImpoAvere)

                    TaRigheMov.Field("impodare").Value = ImpoDare
                    TaRigheMov.Field("impoavere").Value = ImpoAvere
                    TaRigheMov.Field("Rit").Value = ""
                    TaRigheMov.Field("tiporiga").Value = 0
                    TaRigheMov.Field("descrizione").Value = Descrizione
                    TaRigheMov.Field("CFPControp").Value = ""
                    TaRigheMov.Field("ContoControp").Value = ""
                    TaRigheMov.Field("DiversiControp").Value = True
                    TaRigheMov.Field("Articolo").Value = TaInte.Field("Articolo").Value
                    TaRigheMov.Update()
                End If


                TaRighePag.MoveNext()

            End While

            ' DescSalSal can span many payment rows, so it gets the same 255-character cut as each
            ' single description.
            If Len(DescSalSal) > 255 Then
                DescSalSal = Mid(DescSalSal, 1, 248) & " ECC..."
            End If
            ' With a zero total no cash/bank line is written; the expense pair below is still
            ' checked on its own.
            If SommaDiImportoPagato <> 0 Then
                Posi += 10
                TaRigheMov.AddNew()
                TaRigheMov.Field("Posi").Value = Posi
                TaRigheMov.Field("CFP").Value = "P"
                TaRigheMov.Field("Conto").Value = ContoCassaBanca.Value

                ' Same role as the rounding line, so the cash total lands opposite the client
                ' lines.
                DareAverePagamentiDaScad("CONTROP", SommaDiImportoPagato, AP, ImpoDare, ImpoAvere)

                TaRigheMov.Field("impodare").Value = ImpoDare
                TaRigheMov.Field("impoavere").Value = ImpoAvere
                TaRigheMov.Field("tiporiga").Value = 10
                TaRigheMov.Field("descrizione").Value = DescSalSal
                TaRigheMov.Field("CFPControp").Value = ""
                TaRigheMov.Field("ContoControp").Value = ""
                TaRigheMov.Field("DiversiControp").Value = True
                TaRigheMov.Field("Articolo").Value = TaInte.Field("Articolo").Value
                TaRigheMov.Update()
            End If
            ' Bank charges are a self-balancing pair: dare on ContoSpese and avere on
            ' ContoCassaBanca for the same amount. They bypass DareAverePagamentiDaScad, so their
            ' columns do not depend on AP, and they do not enter SommaDiImportoPagato.
            If ImportoSpese.Value <> 0 Then
                Posi = Posi + 10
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
                Posi = Posi + 10
                TaRigheMov.AddNew()
                TaRigheMov.Field("Posi").Value = Posi
                TaRigheMov.Field("CFP").Value = "P"
                TaRigheMov.Field("Conto").Value = ContoCassaBanca.Value
                TaRigheMov.Field("impodare").Value = 0
                TaRigheMov.Field("impoavere").Value = ImportoSpese.Value
                ' Tiporiga 15 marks the cash side of the expense pair, distinct from the 10 of the
                ' payment cash line.
                TaRigheMov.Field("tiporiga").Value = 15

                TaRigheMov.Field("descrizione").Value = ""
                TaRigheMov.Field("CFPControp").Value = ""
                TaRigheMov.Field("ContoControp").Value = ""
                TaRigheMov.Field("DiversiControp").Value = True
                TaRigheMov.Field("Articolo").Value = TaInte.Field("Articolo").Value
                TaRigheMov.Update()
            End If

        End If



        ' Runs in both branches, so with Elimina True it works on a freshly emptied set of rows.
        FunzioniComuni.CreaContropAutomaticheNuovo(TaRigheMov, True)
        GrigliaRigheMov.McRefresh1(False)
    End Sub
    ''' <summary>
    ''' Grouped variant: payment rows whose paid documents share the same CFP and Conto become one
    ''' client line with summed amounts and a joined description. Shows the wait cursor while it
    ''' runs.
    ''' </summary>
    Public Sub CreaMovimentiDaScadenzeSelezionateConRaggrupp(ByVal Elimina As Boolean)
        Me.Cursor = Cursors.WaitCursor
        ' stringa per creare la descrizione
        Dim DescSalSal As String = ""
        Dim ImpoDare As Decimal
        Dim ImpoAvere As Decimal
        Dim Posi As Integer
        Dim Articolo As Integer
        Dim Anno As Integer
        Dim SommaDiImportoPagato As Decimal
        Dim SommaDiArrot As Decimal
        ' Same clear-and-renumber start as the ungrouped method, so both can rebuild the same
        ' registration interchangeably.
        db.Execute("delete from movimenti where " & Ge.Cw("Articolo", "=", TaInte.Field("Articolo").Value), True)
        Posi = db.UltimoValore("movimenti", "Posi", New Object() {"Articolo", TaInte.Field("Articolo").Value}, False) + 10
        If Elimina = False Then
            Dim sSql As String
            ' Sums ImportoPagato and Arrot per CFP/Conto of the paid documents, joining Pagamenti
            ' to Articoli through ArticoloFattPagata and limiting to the current registration.
            sSql = "Select Sum(Pagamenti.ImportoPagato) As SommaDiImportoPagato, Sum(Pagamenti.Arrot) As SommaDiArrot, Articoli.CFP, Articoli.Conto"
            sSql += " from Pagamenti INNER JOIN Articoli On Pagamenti.ArticoloFattPagata = Articoli.Articolo"
            sSql += " Where " & Ge.Cw("Pagamenti.Articolo", "=", TaInte.Field("Articolo").Value)
            sSql += " GROUP BY Articoli.CFP, Articoli.Conto"
            Dim Rs1 As New Recordset(sSql)
            Rs1.Open(db, sSql, False, "", Nothing, False, False, Nothing, 30)
            ' One pass per group; each group yields a client line and, if its summed Arrot is
            ' nonzero, a rounding line.
            While Not Rs1.NoMatch
                Dim DescSol As String = ""
                ' The payment rows are rescanned from the start for every group, to collect the
                ' descriptions of the documents that belong to it.
                TaRighePag.Refresh()
                While Not TaRighePag.NoMatch
                    Dim cfp As String = db.RicTabN("Articoli", "cfp", "Articolo", TaRighePag.Field("ArticoloFattPagata").Value)
                    Dim Conto As String = db.RicTabN("Articoli", "conto", "Articolo", TaRighePag.Field("ArticoloFattPagata").Value)
                    ' A row joins the group's description only when both CFP and Conto of its paid
                    ' document match the group's values.
                    If Rs1.Field("cfp").Value = cfp And Rs1.Field("conto").Value = Conto Then
                        Articolo = TaRighePag.Field("ArticoloFattPagata").Value
                        Anno = db.RicTabN("Articoli", "Anno", "Articolo", Articolo)
                        If DescSol <> "" Then
                            DescSol += vbCrLf
                        End If
                        Dim ContSegno As String = ""
                        If TaRighePag.Field("saldo").Value = False Then
                            DescSol += "In conto "
                        Else
                            DescSol += "a saldo "
                        End If
                        DescSol += ContSegno
                        DescSol += FunzioniComuni.Fat_NC(Anno, Articolo, db)
                        DescSol += db.RicTabN("articoli", "NDoc", "articolo", Articolo)
                        DescSol = DescSol + " del " + db.RicTabN("articoli", "DtDoc", "articolo", Articolo)
                        ' The cut follows every appended document, so DescSol leaves the inner
                        ' loop at 255 characters at most, though earlier text may already have
                        ' been trimmed.
                        If Len(DescSol) > 255 Then
                            DescSol = Mid(DescSol, 1, 248) & " ECC..."
                        End If
                    End If
                    TaRighePag.MoveNext()
                End While
                If DescSalSal <> "" Then
                    DescSalSal += vbCrLf
                End If
                DescSalSal += DescSol

                ' Running totals over all groups; SommaDiImportoPagato feeds the single cash/bank
                ' line after the loop.
                SommaDiImportoPagato += Rs1.Field("SommaDiImportoPagato").Value
                SommaDiArrot += Rs1.Field("SommaDiArrot").Value
                Posi += 10
                TaRigheMov.AddNew()
                TaRigheMov.Field("Posi").Value = Posi
                TaRigheMov.Field("posirigaiva").Value = 0
                TaRigheMov.Field("CFP").Value = Rs1.Field("cfp").Value
                TaRigheMov.Field("CONTO").Value = Rs1.Field("conto").Value
                ' Example with AP "P", a group of two payments 60 and 40 and Arrot 0.20: client
                ' line dare 100.20, rounding line avere 0.20, and 100 added to the cash total.
                DareAverePagamentiDaScad _
                ("CLIFOR", Rs1.Field("SommaDiImportoPagato").Value + Rs1.Field("SommaDiArrot").Value, AP, ImpoDare, ImpoAvere)

                TaRigheMov.Field("impodare").Value = ImpoDare
                TaRigheMov.Field("impoavere").Value = ImpoAvere
                TaRigheMov.Field("Rit").Value = ""
                TaRigheMov.Field("tiporiga").Value = 0
                TaRigheMov.Field("descrizione").Value = DescSol
                TaRigheMov.Field("CFPControp").Value = ""
                TaRigheMov.Field("ContoControp").Value = ""
                TaRigheMov.Field("DiversiControp").Value = True
                TaRigheMov.Field("Articolo").Value = TaInte.Field("Articolo").Value
                TaRigheMov.Update()
                If Rs1.Field("SommaDiArrot").Value <> 0 Then
                    Posi += 10
                    TaRigheMov.AddNew()
                    TaRigheMov.Field("Posi").Value = Posi
                    TaRigheMov.Field("posirigaiva").Value = 0
                    TaRigheMov.Field("CFP").Value = "P"
                    TaRigheMov.Field("Conto").Value = ContoArrot.Value
                    DareAverePagamentiDaScad("CONTROP", Rs1.Field("SommaDiArrot").Value, AP, ImpoDare, ImpoAvere)

                    TaRigheMov.Field("impodare").Value = ImpoDare
                    TaRigheMov.Field("impoavere").Value = ImpoAvere
                    TaRigheMov.Field("tiporiga").Value = 0
                    TaRigheMov.Field("descrizione").Value = DescSol
                    TaRigheMov.Field("CFPControp").Value = ""
                    TaRigheMov.Field("ContoControp").Value = ""
                    TaRigheMov.Field("DiversiControp").Value = True
                    TaRigheMov.Field("Articolo").Value = TaInte.Field("Articolo").Value
                    TaRigheMov.Update()
                End If

                Rs1.MoveNext()
            End While
            ' The grouped recordset is released before the remaining lines are written.
            Rs1.Dispose()
            If Len(DescSalSal) > 255 Then
                DescSalSal = Mid(DescSalSal, 1, 248) & " ECC..."
            End If

            ' Unlike the ungrouped method, this cash/bank line is written even when the total is
            ' zero; DareAverePagamentiDaScad then sets both columns to 0.
            Posi += 10
            TaRigheMov.AddNew()
            TaRigheMov.Field("Posi").Value = Posi
            TaRigheMov.Field("CFP").Value = "P"
            TaRigheMov.Field("Conto").Value = ContoCassaBanca.Value

            DareAverePagamentiDaScad("CONTROP", SommaDiImportoPagato, AP, ImpoDare, ImpoAvere)

            TaRigheMov.Field("impodare").Value = ImpoDare
            TaRigheMov.Field("impoavere").Value = ImpoAvere
            TaRigheMov.Field("tiporiga").Value = 10
            TaRigheMov.Field("descrizione").Value = DescSalSal
            TaRigheMov.Field("CFPControp").Value = ""
            TaRigheMov.Field("ContoControp").Value = ""
            TaRigheMov.Field("DiversiControp").Value = True
            TaRigheMov.Field("Articolo").Value = TaInte.Field("Articolo").Value
            TaRigheMov.Update()
            ' Expense pair as in the ungrouped method: dare on ContoSpese, avere on
            ' ContoCassaBanca for the same amount.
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
        ' Contra-entries are rebuilt from whatever rows TaRigheMov now holds, then the grid is
        ' redrawn before the cursor is restored.
        FunzioniComuni.CreaContropAutomaticheNuovo(TaRigheMov, True)
        GrigliaRigheMov.McRefresh1(False)
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Maps a signed amount to the dare/avere pair. The role (CLIFOR for the client/supplier line,
    ''' CONTROP or ARROT for the other side) and AP ("A" or "P") pick the column, and a negative
    ''' amount moves to the opposite column as a positive value. For an unmatched role or AP the
    ''' ByRef outputs are not assigned, so the caller keeps the values left from its previous call.
    ''' </summary>
    Public Sub DareAverePagamentiDaScad(ByVal CLIFOR_CONTROP As String, ByVal Importo As Decimal, ByVal AP As String, ByRef impodare As Decimal, ByRef impoavere As Decimal)
        ' Client/supplier side: with AP "A" a positive amount goes to avere, with "P" to dare.
        If CLIFOR_CONTROP = "CLIFOR" Then
            Select Case AP
                Case "A"
                    ' Acquisto
                    ' Clifor/dare/Avere

                    If Importo >= 0 Then
                        ' normale
                        impoavere = Importo
                        impodare = 0
                    Else
                        ' caso di adeguamento negativo di una fattura appena inserita
                        impoavere = 0
                        ' Example: AP "A" and Importo -30 give dare 30 and avere 0.
                        impodare = Importo * -1
                    End If
                Case "P"
                    ' Pagamento
                    ' Clifor/Avere/dare

                    If Importo >= 0 Then
                        impoavere = 0
                        ' Example: AP "P" and Importo 100.50 give dare 100.50 and avere 0.
                        impodare = Importo
                    Else
                        ' caso di resi in negativo di una fattura appena inserita
                        impoavere = Importo * -1
                        impodare = 0
                    End If
            End Select
        End If
        ' The other side mirrors the client side, so a CLIFOR line and a CONTROP line for the same
        ' amount and AP always land in opposite columns. "ARROT" is handled exactly like
        ' "CONTROP".
        If CLIFOR_CONTROP = "CONTROP" Or CLIFOR_CONTROP = "ARROT" Then
            Select Case AP
                Case "A"
                    ' Acquisto

                    If Importo >= 0 Then
                        ' normale
                        impodare = Importo
                        impoavere = 0
                    Else
                        ' caso di adeguamento negativo di una fattura appena inserita
                        impodare = 0
                        impoavere = Importo * -1
                    End If
                Case "P"
                    ' Pagamento

                    If Importo >= 0 Then
                        impodare = 0
                        ' Example: AP "P" and Importo 100 give avere 100, balancing a CLIFOR line
                        ' with dare 100.
                        impoavere = Importo
                    Else
                        ' caso di resi in negativo di una fattura appena inserita
                        impodare = Importo * -1
                        impoavere = 0
                    End If
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Opens the causal list at the value currently in CausaleArt, inside the same MDI parent.
    ''' </summary>
    Private Sub CausaleArt_zTrePtPremuto() Handles CausaleArt.zTrePtPremuto
        FunzioniComuni.ApreCausaliArt(CausaleArt.Value, MdiParent)
    End Sub

    ''' <summary>
    ''' The lookup buttons of the account fields all go through ContoZbinocolo with True as the
    ''' second argument.
    ''' </summary>
    Private Sub ContoCassaBanca_zBinocolo() Handles ContoCassaBanca.zBinocolo
        FunzioniComuni.ContoZbinocolo(ContoCassaBanca, True)
    End Sub

    Private Sub ContoCassaBanca_zTrePtPremuto() Handles ContoCassaBanca.zTrePtPremuto
        ' Opens the master-data window of kind "P" at the chosen cash/bank account; the rounding
        ' and expense fields below do the same.
        FunzioniComuni.ApreAnagrafiche("P", ContoCassaBanca.Value, MdiParent)
    End Sub

    Private Sub ContoArrot_zBinocolo() Handles ContoArrot.zBinocolo
        FunzioniComuni.ContoZbinocolo(ContoArrot, True)
    End Sub

    Private Sub ContoArrot_zTrePtPremuto() Handles ContoArrot.zTrePtPremuto
        FunzioniComuni.ApreAnagrafiche("P", ContoArrot.Value, MdiParent)
    End Sub
    Private Sub ContoSpese_zBinocolo() Handles ContoSpese.zBinocolo
        FunzioniComuni.ContoZbinocolo(ContoSpese, True)
    End Sub

    Private Sub ContoSpese_zTrePtPremuto() Handles ContoSpese.zTrePtPremuto
        FunzioniComuni.ApreAnagrafiche("P", ContoSpese.Value, MdiParent)
    End Sub
    Private Sub ContoControp_zBinocolo() Handles ContoControp.zBinocolo
        FunzioniComuni.ContoZbinocolo(ContoControp, True)
    End Sub
    Private Sub ContoInte_zBinocolo() Handles ContoInte.zBinocolo
        FunzioniComuni.ContoZbinocolo(ContoInte, True)
    End Sub

    Private Sub ContoR1_zBinocolo() Handles ContoR1.zBinocolo
        FunzioniComuni.ContoZbinocolo(ContoR1, True)
    End Sub

    Private Sub ContoCassaBanca_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles ContoCassaBanca.Trovato

    End Sub

    ''' <summary>
    ''' Moves the focus to PNuovo once the form is first displayed.
    ''' </summary>
    Private Sub RegistrazioniPagSenzaScad_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        PNuovo.Focus()

    End Sub

    Private Sub TabNuovoApri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabNuovoApri.Click

    End Sub

    Private Sub ContoInte_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object, ByVal Esiste As Boolean) Handles ContoInte.zLeave

    End Sub

    Private Sub ContoInte_zLostFocus() Handles ContoInte.zLostFocus

    End Sub

    Private Sub TabControl1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.Load

    End Sub

    ''' <summary>
    ''' When NuovoDoc is False the user is told the registration is already confirmed and its
    ''' selected invoices cannot change; otherwise the handler does nothing.
    ''' </summary>
    Private Sub GrigliaRigheXXX_Trovato(ByVal ID As Long) Handles GrigliaRigheXXX.Trovato
        If NuovoDoc = False Then
            MsgBox("si tratta di una registrazione già confermata: non è possibile modificare le fatture selezionate")
            Exit Sub
        End If

    End Sub

    Private Sub TabControlInserimentoDati_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControlInserimentoDati.Load

    End Sub
End Class
