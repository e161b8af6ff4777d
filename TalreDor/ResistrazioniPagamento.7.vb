' Turns the payments selected for the current Articolo into accounting movement rows, and also
' holds the form's lookup handlers and a check on the Pagamenti table.
' CreaMovimentiDaScadenzeSelezionateConRaggrupp first deletes the Articolo's movimenti. It then
' groups the payments by the scadenza's CFP and Conto and writes one customer/supplier row per
' group, plus an optional rounding row per group. After the groups it writes one cash-bank total
' row and an optional pair of expense rows. Every debit/credit split goes through
' DareAverePagamentiDaScad, which picks the side from the row role and the AP value. TaInte,
' TaRighePag, TaRigheMov and db are shared by the methods, and the grid is refreshed only after
' all rows are written.
Imports MdbSQL
Imports MpuRE2
Imports BrariZa

Partial Public Class ResistrazioniPagamento
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' With Elimina True only the delete, the automatic contropartite call and the grid refresh
    ''' run, so the Articolo is left with no payment rows. The wait cursor set here is restored only
    ''' on the last line.
    ''' </summary>
    Public Sub CreaMovimentiDaScadenzeSelezionateConRaggrupp(ByVal Elimina As Boolean)
        Cursor = Cursors.WaitCursor
        Dim impoda, impoav As Decimal
        Dim DescrRiga As String = ""
        Dim Posi As Integer

        Dim SommaDiImportoPagato As Decimal = 0
        Dim Sommadiarrot As Decimal = 0

        'elimina tutte le righe movimento dell'articolo
        db.Execute("delete from movimenti where " & Ge.Cw("Articolo", "=", TaInte.Field("Articolo").Value), True)

        ' Positions start 10 above the value db.UltimoValore returns for this Articolo, and each
        ' row added below takes the next step of 10.
        Posi = db.UltimoValore("movimenti", "Posi", New Object() {"Articolo", TaInte.Field("Articolo").Value}, False) + 10

        'cerco e creo un record per ognuna
        If Elimina = False Then
            Dim str = ""
            ' One result row per CFP/Conto pair among this Articolo's payments, with the paid
            ' amounts and the rounding amounts summed separately.
            str = "Select Sum(Pagamenti.ImportoPagato) As SommaDiImportoPagato, Sum(Pagamenti.Arrot) As SommaDiArrot, scadenze.CFP, Scadenze.Conto"
            str &= " from Pagamenti INNER JOIN Scadenze On Pagamenti.nlScadenza = Scadenze.nl"
            str = str & " Where " & Ge.Cw("Pagamenti.Articolo", "=", TaInte.Field("Articolo").Value)
            str &= " GROUP BY Scadenze.CFP, Scadenze.Conto"
            Dim rs As New Recordset(str)
            rs.Open(db, str, False, "", Nothing, False, False, Nothing, 30)
            Dim NScad As Integer
            Dim DiScad As Integer
            Dim NAnno As Integer
            Dim NArt As Integer
            Do While rs.NoMatch = False

                Dim descr As String = ""
                ' TaRighePag is re-read for every group, so each group scans all selected payment
                ' rows from the start.
                TaRighePag.Refresh()

                Do Until TaRighePag.NoMatch

                    ' CFP and Conto are read from scadenze through the payment's NLscadenza so the
                    ' payment can be matched to the current group.
                    Dim CfpScad As String = db.RicTabN("scadenze", "cfp", "NL", TaRighePag.Field("NLscadenza").Value)
                    Dim ContoScad As String = db.RicTabN("scadenze", "CONTO", "NL", TaRighePag.Field("NLscadenza").Value)

                    ' Only payments whose scadenza has the same CFP and Conto as the group add
                    ' text to descr, so each group's description lists just its own scadenze.
                    If rs.Field("cfp").Value = CfpScad And rs.Field("conto").Value = ContoScad Then

                        If descr <> "" Then descr &= vbCrLf

                        Dim Scad = ""
                        NScad = db.RicTabN("scadenze", "nsc", "NL", TaRighePag.Field("NLscadenza").Value)
                        DiScad = db.RicTabN("scadenze", "disc", "NL", TaRighePag.Field("NLscadenza").Value)
                        ' The "scad.N di M" part is added only when both numbers are non-zero and
                        ' the scadenza is not 1 of 1. For example, NScad 2 and DiScad 3 give
                        ' "scad.2di3", which follows "a saldo " or "In conto " with no extra
                        ' space.
                        If NScad <> 0 And DiScad <> 0 Then
                            If NScad = 1 And DiScad = 1 Then
                                Scad = ""
                            Else
                                Scad = "scad." & NScad.ToString & "di" & DiScad.ToString
                            End If
                        End If

                        NAnno = db.RicTabN("scadenze", "anno", "NL", TaRighePag.Field("NLscadenza").Value)
                        NArt = db.RicTabN("scadenze", "articolo", "NL", TaRighePag.Field("NLscadenza").Value)
                        ' An unpaid-balance payment is described as "In conto ", and a balance
                        ' payment as "a saldo ".
                        If TaRighePag.Field("saldo").Value = False Then descr &= "In conto " Else descr &= "a saldo "
                        descr &= Scad
                        descr &= FunzioniComuni.Fat_NC(NAnno, NArt, db)

                        'cerco il numero doc. dell'articolo dove si trova la Scadenza selezionata
                        descr += db.RicTabN("articoli", "NDoc", "anno", NAnno, "articolo", NArt)

                        ' The document number and date come from articoli, keyed by the scadenza's
                        ' anno and articolo.
                        descr = descr + " del " + db.RicTabN("articoli", "DtDoc", "anno", NAnno, "articolo", NArt)

                        ' The scadenza's own description is appended only when CkNoDescrScad is
                        ' unchecked.
                        If CkNoDescrScad.Value = False Then
                            descr = descr + " " + db.RicTabN("scadenze", "descrizione", "NL", TaRighePag.Field("NLscadenza").Value)
                        End If
                        ' Each added line keeps descr within 255 characters, using " Ecc..." as
                        ' the tail passed to Ge.TroncaStringa.
                        descr = Ge.TroncaStringa(descr, 255, " Ecc...")
                    End If
                    TaRighePag.MoveNext()
                Loop 'scadenze
                ' DescrRiga gathers the descriptions of all groups, one per line, for the single
                ' cash-bank row written after the loop.
                If DescrRiga <> "" Then DescrRiga &= vbCrLf
                DescrRiga &= descr

                ' Only these running totals feed the cash-bank row. The per-group rows use this
                ' group's own sums.
                SommaDiImportoPagato += rs.Field("SommaDiImportoPagato").Value
                Sommadiarrot += rs.Field("SommaDiArrot").Value
                Posi = Posi + 10
                TaRigheMov.AddNew()
                TaRigheMov.Field("Posi").Value = Posi
                TaRigheMov.Field("posirigaiva").Value = 0
                TaRigheMov.Field("CFP").Value = rs.Field("cfp").Value
                TaRigheMov.Field("CONTO").Value = rs.Field("conto").Value
                ' The customer/supplier row carries paid plus rounding. For example, paid 100 and
                ' rounding 2 with AP "A" give avere 102 here, dare 2 on the rounding row and dare
                ' 100 on the cash-bank row, so the rows balance.
                DareAverePagamentiDaScad("CLIFOR", rs.Field("SommaDiImportoPagato").Value + rs.Field("SommaDiArrot").Value, DaScadAP.Value, impoda, impoav)
                TaRigheMov.Field("impodare").Value = impoda
                TaRigheMov.Field("impoavere").Value = impoav
                TaRigheMov.Field("Rit").Value = ""
                TaRigheMov.Field("tiporiga").Value = 0
                TaRigheMov.Field("descrizione").Value = descr
                TaRigheMov.Field("CFPControp").Value = ""
                TaRigheMov.Field("ContoControp").Value = ""
                TaRigheMov.Field("DiversiControp").Value = True
                TaRigheMov.Field("Articolo").Value = TaInte.Field("Articolo").Value
                TaRigheMov.Update()

                ' A rounding row is written only for groups with non-zero rounding. It is booked
                ' on ContoArrot with the CONTROP side, opposite to the customer/supplier row.
                If rs.Field("SommaDiArrot").Value <> 0 Then
                    Posi = Posi + 10
                    TaRigheMov.AddNew()
                    TaRigheMov.Field("Posi").Value = Posi
                    TaRigheMov.Field("posirigaiva").Value = 0
                    TaRigheMov.Field("CFP").Value = "P"
                    TaRigheMov.Field("Conto").Value = ContoArrot.Value

                    ' impoda and impoav are reused across calls, so they carry the values this
                    ' call sets.
                    DareAverePagamentiDaScad("CONTROP", rs.Field("SommaDiArrot").Value, DaScadAP.Value, impoda, impoav)
                    TaRigheMov.Field("impodare").Value = impoda
                    TaRigheMov.Field("impoavere").Value = impoav
                    TaRigheMov.Field("tiporiga").Value = 0
                    TaRigheMov.Field("descrizione").Value = descr
                    TaRigheMov.Field("CFPControp").Value = ""
                    TaRigheMov.Field("ContoControp").Value = ""
                    TaRigheMov.Field("DiversiControp").Value = True
                    TaRigheMov.Field("Articolo").Value = TaInte.Field("Articolo").Value
                    TaRigheMov.Update()
                End If

                rs.MoveNext()
            Loop
            ' The recordset is disposed before the total rows are written; from here on only the
            ' accumulated sums and DescrRiga are used.
            rs.Dispose()

            'creo una riga di cassa-Banca totale
            If Len(DescrRiga) > 255 Then
                ' 248 characters plus the 7-character " ECC..." tail gives exactly 255.
                DescrRiga = Mid(DescrRiga, 1, 248) & " ECC..."
            End If

            ' No cash-bank row is written when the paid amounts sum to zero, even if rounding rows
            ' exist.
            If SommaDiImportoPagato <> 0 Then
                Posi = Posi + 10
                TaRigheMov.AddNew()
                TaRigheMov.Field("Posi").Value = Posi
                TaRigheMov.Field("CFP").Value = "P"
                TaRigheMov.Field("Conto").Value = ContoCassaBanca.Value

                DareAverePagamentiDaScad("CONTROP", SommaDiImportoPagato, DaScadAP.Value, impoda, impoav)
                TaRigheMov.Field("impodare").Value = impoda
                TaRigheMov.Field("impoavere").Value = impoav

                ' Tiporiga 10 marks this as the cash-bank row; the expense cash row below uses 15.
                TaRigheMov.Field("tiporiga").Value = 10  'cassa-banca
                TaRigheMov.Field("descrizione").Value = DescrRiga
                TaRigheMov.Field("CFPControp").Value = ""
                TaRigheMov.Field("ContoControp").Value = ""
                TaRigheMov.Field("DiversiControp").Value = True
                TaRigheMov.Field("Articolo").Value = TaInte.Field("Articolo").Value
                TaRigheMov.Update()
            End If

            ' Expenses make a fixed pair that skips DareAverePagamentiDaScad: ContoSpese in dare
            ' and ContoCassaBanca in avere, each for ImportoSpese, whatever AP holds.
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
                TaRigheMov.Field("tiporiga").Value = 15
                TaRigheMov.Field("descrizione").Value = ""
                TaRigheMov.Field("CFPControp").Value = ""
                TaRigheMov.Field("ContoControp").Value = ""
                TaRigheMov.Field("DiversiControp").Value = True
                TaRigheMov.Field("Articolo").Value = TaInte.Field("Articolo").Value
                TaRigheMov.Update()
            End If

        End If
        'Aggiunta 8 ottobre 2007
        FunzioniComuni.CreaContropAutomaticheNuovo(TaRigheMov, True)

        ' The grid is refreshed only once all rows, including the automatic contropartite, have
        ' been written.
        GrigliaRigheMov.McRefresh1(False)

        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Builds one text line per selected payment, made of the saldo wording, the document number
    ''' from articoli and the scadenza description. The result is capped at 255 characters the same
    ''' way as the cash-bank description.
    ''' </summary>
    Public Function CreaDescrizioneArticolo() As String
        Dim DescrRiga As String = ""
        TaRighePag.Refresh()

        Do Until TaRighePag.NoMatch
            If DescrRiga <> "" Then DescrRiga &= vbCrLf
            If TaRighePag.Field("saldo").Value = False Then DescrRiga &= "In conto N." Else DescrRiga &= "a saldo N."

            ' nl receives the scadenza's articolo and nlConto its anno, and the articoli lookup
            ' uses them in that order.
            Dim nl As Integer = db.RicTabN("scadenze", "articolo", "NL", TaRighePag.Field("NLscadenza").Value)
            Dim nlConto As Integer = db.RicTabN("scadenze", "anno", "NL", TaRighePag.Field("NLscadenza").Value)
            DescrRiga += db.RicTabN("articoli", "NDoc", "anno", nlConto, "articolo", nl)
            DescrRiga = DescrRiga + " " + db.RicTabN("scadenze", "descrizione", "NL", TaRighePag.Field("NLscadenza").Value)

            TaRighePag.MoveNext()

        Loop
        ' The same 248 + " ECC..." cut keeps the result at 255 characters.
        If Len(DescrRiga) > 255 Then
            DescrRiga = Mid(DescrRiga, 1, 248) & " ECC..."
        End If

        Return DescrRiga

    End Function


    ''' <summary>
    ''' Sets impodare and impoavere from a signed amount, the row role and AP. A negative amount is
    ''' moved to the opposite side as a positive value. For example, CLIFOR with AP "A" and Importo
    ''' -30 gives dare 30 and avere 0, while CONTROP with AP "A" and Importo 30 gives dare 30. Any
    ''' other role or AP leaves both ByRef values as the caller passed them.
    ''' </summary>
    Public Sub DareAverePagamentiDaScad(ByVal CLIFOR_CONTROP As String, ByVal Importo As Decimal, ByVal AP As String,
                            ByRef impodare As Decimal, ByRef impoavere As Decimal)

        ' For the customer/supplier row, AP "A" books a positive amount in avere and AP "P" books
        ' it in dare.
        If CLIFOR_CONTROP = "CLIFOR" Then
            Select Case AP
                Case "A"
                    If Importo >= 0 Then
                        impoavere = Importo
                        impodare = 0
                    Else
                        impoavere = 0
                        impodare = Importo * -1
                    End If
                Case "P"
                    If Importo >= 0 Then
                        impoavere = 0
                        impodare = Importo
                    Else
                        impoavere = Importo * -1
                        impodare = 0
                    End If
            End Select
        End If


        ' CONTROP and ARROT share the mirror rule: AP "A" books a positive amount in dare and AP
        ' "P" books it in avere, so they balance a CLIFOR row of the same amount.
        If CLIFOR_CONTROP = "CONTROP" Or CLIFOR_CONTROP = "ARROT" Then
            Select Case AP
                Case "A"
                    If Importo >= 0 Then
                        impodare = Importo
                        impoavere = 0
                    Else
                        impodare = 0
                        impoavere = Importo * -1
                    End If
                Case "P"
                    If Importo >= 0 Then
                        impodare = 0
                        impoavere = Importo
                    Else
                        impodare = Importo * -1
                        impoavere = 0
                    End If
                ' This exit has the same effect as falling through, since nothing follows the
                ' block.
                Case Else
                    Exit Sub
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Opens the causali view for the current CausaleArt value inside this form's MDI parent.
    ''' </summary>
    Private Sub CausaleArt_zTrePtPremuto() Handles CausaleArt.zTrePtPremuto
        FunzioniComuni.ApreCausaliArt(CausaleArt.Value, MdiParent)
    End Sub

    ''' <summary>
    ''' Each zBinocolo handler passes its account control to FunzioniComuni.ContoZbinocolo with
    ''' True, and each zTrePtPremuto handler opens the "P" anagrafica for the control's value.
    ''' </summary>
    Private Sub ContoCassaBanca_zBinocolo() Handles ContoCassaBanca.zBinocolo
        FunzioniComuni.ContoZbinocolo(ContoCassaBanca, True)
    End Sub

    Private Sub ContoCassaBanca_zTrePtPremuto() Handles ContoCassaBanca.zTrePtPremuto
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
    ''' Focus goes to PNuovo once the form is first shown.
    ''' </summary>
    Private Sub ResistrazioniPagamento_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        PNuovo.Focus()
    End Sub

    Private Sub TabNuovoApri_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabNuovoApri.Click

    End Sub


    Private Sub ContoInte_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object, ByVal Esiste As Boolean) Handles ContoInte.zLeave

    End Sub

    Private Sub ContoInte_zLostFocus() Handles ContoInte.zLostFocus

    End Sub

    Private Sub TabControl1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.Load

    End Sub


    ''' <summary>
    ''' When NuovoDoc is False this handler only shows a warning; it does not undo or block anything
    ''' in the grid.
    ''' </summary>
    Private Sub GrigliaRigheXXX_Trovato(ByVal ID As Long) Handles GrigliaRigheXXX.Trovato
        If NuovoDoc = False Then
            MsgBox("si tratta di una registrazione già confermata: non è possibile modificare le scadenze selezionate")

        End If
    End Sub

    Private Sub TabControlInserimentoDati_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlInserimentoDati.Load

    End Sub


    ''' <summary>
    ''' Opens the RegistrazioniPagamNew form through FunzioniComuni.ApreForm, passing Start and True
    ''' for both flags.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        FunzioniComuni.ApreForm(RegistrazioniPagamNew, Start, True, True)

    End Sub

    ''' <summary>
    ''' Scans every Pagamenti row by ID and checks that its Articolo, ArticoloFattPagata and, where
    ''' applicable, nlScadenza exist in their tables. Each row with missing references gets its own
    ''' message box, and one summary message follows at the end.
    ''' </summary>
    Private Sub pVerifPagamenti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pVerifPagamenti.Click
        Dim Errore As Boolean = False
        Dim rs As New Recordset
        rs.Open(db, "SELECT * FROM PAGAMENTI ORDER BY ID", False, "", Nothing, False, False, Nothing, 30)
        Do While Not rs.NoMatch
            Dim EsisteAtIn As String = ""
            With rs
                If db.Esiste("Articoli", "Articolo", .Field("Articolo").Value) = False Then
                    EsisteAtIn &= vbCrLf & "- su tabella Articoli non esiste Articolo=" & .Field("Articolo").Value.ToString
                    Errore = True
                End If
                ' nlScadenza values of 777777777 or more are not looked up in Scadenze, so they
                ' never count as anomalies.
                If .Field("nlScadenza").Value < 777777777 Then
                    If db.Esiste("Scadenze", "nl", .Field("nlScadenza").Value) = False Then
                        EsisteAtIn &= vbCrLf & "- su tabella Scadenze non esiste Nl=" & .Field("nlScadenza").Value.ToString
                        Errore = True
                    End If
                End If
                If db.Esiste("Articoli", "Articolo", .Field("ArticoloFattPagata").Value) = False Then
                    EsisteAtIn &= vbCrLf & "- su tabella Articoli non esiste ArticoloFattPagata=" & .Field("ArticoloFattPagata").Value.ToString
                    Errore = True
                End If
            End With
            ' The message names the Pagamenti nl and lists all missing references found for that
            ' row.
            If EsisteAtIn <> "" Then
                MsgBox("nl della tabella Pagamenti " & rs.Field("nl").Value.ToString & vbCrLf & EsisteAtIn)
            End If
            rs.MoveNext()
        Loop
        rs.Dispose()
        ' Errore stays True once any row fails, so a single bad row makes the summary report
        ' anomalies.
        If Errore Then
            MsgBox("Test eseguito: ci sono anomalie!")
        Else
            MsgBox("Test eseguito: tutto OK")
        End If
    End Sub
End Class
