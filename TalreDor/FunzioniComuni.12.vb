' Helpers for an accounting program: an interactive account lookup through the VisPDC dialog, blue
' highlighting of a field while a message is shown, numeric masks, a percentage change, a
' multi-line name and address block, and database readers for account balances, open due amounts,
' stock on hand and last or average costs. LeggeSaldo and LeggeSaldoScadenze share one pattern.
' When a "P" account has contoriepcf C or F, they loop over every anagrafiche row whose conto
' equals it and add up each row's own totals. Otherwise they query the account directly.
' Conditions are built with Ge.Cw, and each Recordset is opened, read while NoMatch is false, then
' disposed. Option Strict Off is what lets late-bound calls on Object parameters such as
' Conto.Value compile.
Option Strict Off
Option Explicit On

Imports MdbSQL
Imports GeneralCls

Partial Module FunzioniComuni

    ''' <summary>
    ''' Conto is late bound and must expose zcaption and Value. The dialog is seeded with the
    ''' current value. NoCliFor is always checked, and NoContiRiep follows NoCf, which defaults to
    ''' True.
    ''' </summary>
    Public Sub ContoZbinocolo(Conto As Object, Optional NoCf As Boolean = True)
        'Ricerca Interattiva Di Un Conto
        VisPDC.Text = "Ricerca " + Conto.zcaption
        VisPDC.TestoDaCercareAllEntrata = Conto.Value
        VisPDC.NoCliFor.Checked = True
        If NoCf Then
            VisPDC.NoContiRiep.Checked = True
        Else
            VisPDC.NoContiRiep.Checked = False
        End If
        ' ShowDialog blocks until the form closes, so ContoRestituito is read only after the user
        ' has finished, and it always overwrites Conto.Value.
        VisPDC.ShowDialog()
        Conto.Value = VisPDC.ContoRestituito
    End Sub
    Public Sub MsgBlu(Campo As Object, Caption As String, Frm As Form, Optional Xspost As Integer = 0, Optional Yspost As Integer = 0)
        Dim IdaTiText As Boolean
        IdaTiText = False
        ' The type-name check ignores case. Only IDATITEXT or RT controls get the blue colour and
        ' the focus reset; any other control just gets the message.
        If Campo.GetType().Name.ToUpper() = "IDATITEXT" Or Campo.GetType().Name.ToUpper() = "RT" Then IdaTiText = True
        If IdaTiText Then
            Campo.zColoreBlu = True
        End If
        ' Highlighting is switched on before this call and cleared after it, so it brackets the
        ' message display.
        Ge.McMsgbox(Caption, Frm, Xspost, Yspost)
        If IdaTiText Then
            Campo.zColoreBlu = False
            Campo.focus()
        End If
    End Sub
    ''' <summary>
    ''' Returns a mask with dot grouping and a comma before NDec decimal zeros; for example, NDec 2
    ''' gives "###.###.##0,00". Any NDec outside 0 to 5 shows a message box and returns an empty
    ''' string.
    ''' </summary>
    Public Function MascheraConDecimali(NDec As Integer) As String
        Select Case NDec
            Case 0 : MascheraConDecimali = "###.###.##0,"
            Case 1 : MascheraConDecimali = "###.###.##0,0"
            Case 2 : MascheraConDecimali = "###.###.##0,00"
            Case 3 : MascheraConDecimali = "###.###.##0,000"
            Case 4 : MascheraConDecimali = "###.###.##0,0000"
            Case 5 : MascheraConDecimali = "###.###.##0,00000"
            Case Else
                MsgBox("MascheraConDecimali: n.decimali " & NDec.ToString() & " errato")
                MascheraConDecimali = String.Empty
        End Select
    End Function
    ''' <summary>
    ''' Returns the percentage change of Valore1 relative to Valore2. For example, 150 and 120 give
    ''' (30 / 120) * 100 = 25. Equal values, including both zero, give 0. A zero Valore2 with a
    ''' different Valore1 gives 100. The If chain below decides the result in every case.
    ''' </summary>
    Public Function CalcolaPerc(Valore1 As Decimal, Valore2 As Decimal) As Decimal
        CalcolaPerc = 0
        If Valore2 <> 0 Then CalcolaPerc = (Valore1 / Valore2) * 100
        If Valore1 - Valore2 <> 0 And Valore2 <> 0 Then
            CalcolaPerc = ((Valore1 - Valore2) / Valore2) * 100
        ElseIf Valore1 = Valore2 Then
            CalcolaPerc = 0
        Else
            CalcolaPerc = 100
        End If
    End Function
    ''' <summary>
    ''' Builds a multi-line block from one anagrafiche record matched on cod = Conto and cfp = Cfp,
    ''' with one RicTabN lookup per field. ragsoc1 is always the first line. The order is ragsoc2,
    ''' Indirizzo, a line made of Cap Localita Prov, then Nazione, and empty fields add no line.
    ''' </summary>
    Public Function ImpostaRagSocA(Cfp As String, Conto As String, db As Mdb) As String
        Dim RagSoc1, RagSoc2 As String
        Dim RigaIndirizzo As String
        RagSoc1 = ""
        RagSoc2 = ""
        RigaIndirizzo = ""
        RagSoc1 = db.RicTabN("anagrafiche", "ragsoc1", "cod", Conto, "cfp", Cfp)
        RagSoc2 = db.RicTabN("anagrafiche", "ragsoc2", "cod", Conto, "cfp", Cfp)
        If RagSoc2 <> "" Then RagSoc1 = RagSoc1 & vbCrLf & RagSoc2
        RagSoc2 = db.RicTabN("anagrafiche", "Indirizzo", "cod", Conto, "cfp", Cfp)
        If RagSoc2 <> "" Then RagSoc1 = RagSoc1 & vbCrLf & RagSoc2
        RagSoc2 = db.RicTabN("anagrafiche", "Cap", "cod", Conto, "cfp", Cfp)
        If RagSoc2 <> "" Then RigaIndirizzo = RigaIndirizzo & RagSoc2
        RagSoc2 = db.RicTabN("anagrafiche", "Localita", "cod", Conto, "cfp", Cfp)
        ' A space is prepended even when RigaIndirizzo is still empty, so a missing Cap makes the
        ' line start with a space.
        If RagSoc2 <> "" Then RigaIndirizzo = RigaIndirizzo & " " & RagSoc2
        RagSoc2 = db.RicTabN("anagrafiche", "Prov", "cod", Conto, "cfp", Cfp)
        If RagSoc2 <> "" Then RigaIndirizzo = RigaIndirizzo & " " & RagSoc2
        If RigaIndirizzo <> "" Then RagSoc1 = RagSoc1 & vbCrLf & RigaIndirizzo
        RagSoc2 = db.RicTabN("anagrafiche", "Nazione", "cod", Conto, "cfp", Cfp)
        If RagSoc2 <> "" Then RagSoc1 = RagSoc1 & vbCrLf & RagSoc2
        ImpostaRagSocA = RagSoc1
    End Function
    ''' <summary>
    ''' All four outputs are zeroed first. SaldoIniz gets debit minus credit of movements with
    ''' causale APE or APEX. Dare and Avere get the sums of all other movements. Both queries filter
    ''' Articoli.dt between DaData and AaData, so opening entries must also fall in that range.
    ''' Example: SaldoIniz 100, Dare 50, Avere 30 gives Saldo 120.
    ''' </summary>
    Public Sub LeggeSaldo(EscludoChiusure As Boolean, cfp As String, Conto As String, DaData As Date, AaData As Date, ByRef SaldoIniz As Decimal, ByRef Dare As Decimal, ByRef Avere As Decimal, ByRef Saldo As Decimal, db As Mdb)
        'Legge saldo conto
        Dim Rs As New Recordset
        Dim Sql As String
        SaldoIniz = 0
        Dare = 0
        Avere = 0
        Saldo = 0
        Dim ContoRiepCF As String
        ContoRiepCF = ""
        ' Only "P" accounts are looked up for contoriepcf. For any other cfp, ContoRiepCF stays
        ' empty and the direct branch is taken.
        If cfp = "P" Then
            ContoRiepCF = db.RicTabN("anagrafiche", "contoriepcf", "cfp", cfp, "cod", Conto)
        End If
        If ContoRiepCF <> "C" And ContoRiepCF <> "F" Then
            'È Un Conto Di Primanota
            Sql = "SELECT Sum(Movimenti.ImpoDare) AS SommaDiImpoDare, Sum(Movimenti.ImpoAvere) AS SommaDiImpoAvere"
            ' The conditions on Articoli columns drop movements with no matching Articoli row,
            ' even though the join is a LEFT JOIN.
            Sql &= " FROM Movimenti LEFT JOIN Articoli ON (Movimenti.Articolo = Articoli.Articolo)"
            Sql &= " where " &
                    Ge.Cw("movimenti.CFP", "=", cfp)
            Sql &= " AND " &
                    Ge.Cw("movimenti.Conto", "=", Conto)
            Sql &= " AND " &
                    Ge.Cw("Articoli.dt", ">=", DaData)
            Sql &= " AND " &
                    Ge.Cw("Articoli.dt", "<=", AaData)
            ' No connector is added here, so the fragment from cwChiusureAutomatiche must be empty
            ' or begin with its own AND for the SQL to stay valid.
            Sql &= cwChiusureAutomatiche(EscludoChiusure)
            Sql &= " AND ( " &
                    Ge.Cw("Articoli.CausaleArt", "=", "APE")
            Sql &= " or " &
                    Ge.Cw("Articoli.CausaleArt", "=", "APEX") & ")"
            ' CFP and Conto are both fixed by the WHERE clause, so the grouping yields at most one
            ' row and a single read is enough.
            Sql &= " GROUP BY Movimenti.CFP, Movimenti.Conto"
            Rs.Open(db, Sql)
            If Not Rs.NoMatch Then
                SaldoIniz = Rs.Field("SommaDiImpoDare").Value - Rs.Field("SommaDiImpoAvere").Value
            End If
            Rs.Dispose()
            ' This query repeats the previous one except that it keeps every causale other than
            ' APE and APEX, so the two queries split the movements without overlap.
            Sql = "SELECT Sum(Movimenti.ImpoDare) AS SommaDiImpoDare, Sum(Movimenti.ImpoAvere) AS SommaDiImpoAvere"
            Sql &= " FROM Movimenti LEFT JOIN Articoli ON (Movimenti.Articolo = Articoli.Articolo)"
            Sql &= " where " &
                    Ge.Cw("movimenti.CFP", "=", cfp)
            Sql &= " AND " &
                    Ge.Cw("movimenti.Conto", "=", Conto)
            Sql &= " AND " &
                    Ge.Cw("Articoli.dt", ">=", DaData)
            Sql &= " AND " &
                    Ge.Cw("Articoli.dt", "<=", AaData)
            Sql &= cwChiusureAutomatiche(EscludoChiusure)
            Sql &= " AND " &
                    Ge.Cw("Articoli.CausaleArt", "<>", "APE")
            Sql &= " AND " &
                    Ge.Cw("Articoli.CausaleArt", "<>", "APEX")
            Sql &= " GROUP BY Movimenti.CFP, Movimenti.Conto"
            Rs.Open(db, Sql)
            If Not Rs.NoMatch Then
                Dare = Rs.Field("SommaDiImpoDare").Value
                Avere = Rs.Field("SommaDiImpoAvere").Value
            End If
            Rs.Dispose()
        Else
            'è Un Conto Anagrafico (fra C e F)
            Dim Rs1 As New Recordset
            ' Summary branch. Each anagrafiche row linked to this account is queried with its own
            ' cfp and cod, and the results are added with += into the outputs that were zeroed
            ' above.
            Sql = "select Cod,CFP from anagrafiche Where " &
                    Ge.Cw("conto", "=", Conto)
            Rs1.Open(db, Sql, False, "", Nothing, False, True, Nothing, 30)
            While Not Rs1.NoMatch
                'Calcola Saldiniz
                Sql = "SELECT Sum(Movimenti.ImpoDare) AS SommaDiImpoDare, Sum(Movimenti.ImpoAvere) AS SommaDiImpoAvere"
                Sql &= " FROM Movimenti LEFT JOIN Articoli ON (Movimenti.Articolo = Articoli.Articolo)"
                Sql &= " where " &
                        Ge.Cw("movimenti.CFP", "=", Rs1.Field("cfp").Value)
                Sql &= " AND " &
                        Ge.Cw("movimenti.Conto", "=", Rs1.Field("COD").Value)
                Sql &= " AND " &
                        Ge.Cw("Articoli.dt", ">=", DaData)
                Sql &= " AND " &
                        Ge.Cw("Articoli.dt", "<=", AaData)
                Sql &= cwChiusureAutomatiche(EscludoChiusure)
                Sql &= " AND ( " &
                        Ge.Cw("Articoli.CausaleArt", "=", "APE")
                Sql &= " or " &
                        Ge.Cw("Articoli.CausaleArt", "=", "APEX") & ")"
                Sql &= " GROUP BY Movimenti.CFP, Movimenti.Conto"
                Rs.Open(db, Sql)
                If Not Rs.NoMatch Then
                    ' Here the value accumulates instead of being assigned, so every linked record
                    ' contributes to SaldoIniz.
                    SaldoIniz += Rs.Field("SommaDiImpoDare").Value - Rs.Field("SommaDiImpoAvere").Value
                End If
                Rs.Dispose()
                'Calcola Movimenti Dare/Avere
                Sql = "SELECT Sum(Movimenti.ImpoDare) AS SommaDiImpoDare, Sum(Movimenti.ImpoAvere) AS SommaDiImpoAvere"
                Sql &= " FROM Movimenti LEFT JOIN Articoli ON (Movimenti.Articolo = Articoli.Articolo)"
                Sql &= " where " &
                        Ge.Cw("movimenti.CFP", "=", Rs1.Field("cfp").Value)
                Sql &= " AND " &
                        Ge.Cw("movimenti.Conto", "=", Rs1.Field("COD").Value)
                Sql &= " AND " &
                        Ge.Cw("Articoli.dt", ">=", DaData)
                Sql &= " AND " &
                        Ge.Cw("Articoli.dt", "<=", AaData)
                Sql &= cwChiusureAutomatiche(EscludoChiusure)
                Sql &= " AND " &
                        Ge.Cw("Articoli.CausaleArt", "<>", "APE")
                Sql &= " AND " &
                        Ge.Cw("Articoli.CausaleArt", "<>", "APEX")
                Sql &= " GROUP BY Movimenti.CFP, Movimenti.Conto"
                Rs.Open(db, Sql)
                If Not Rs.NoMatch Then
                    Dare += Rs.Field("SommaDiImpoDare").Value
                    Avere += Rs.Field("SommaDiImpoAvere").Value
                End If
                Rs.Dispose()
                ' Rs1 must be advanced at the end of each pass, or the While loop would never
                ' reach NoMatch.
                Rs1.MoveNext()
            End While
            Rs1.Dispose()
        End If
        ' Saldo is computed the same way in both branches, from the accumulated SaldoIniz, Dare
        ' and Avere.
        Saldo = SaldoIniz + (Dare - Avere)
    End Sub
    ''' <summary>
    ''' Sums unsettled due dates (Saldo = False) for the account, or for each linked record in the
    ''' summary case. The remaining amount of each AP group, Importo minus paid, goes to SaldoScadA
    ''' when AP is "A" and to SaldoScadP for any other AP value.
    ''' </summary>
    Public Sub LeggeSaldoScadenze(cfp As String, Conto As String, ByRef SaldoScadA As Decimal, ByRef SaldoScadP As Decimal, db As Mdb)
        'Legge saldo scadenze
        Dim Rs As New Recordset
        Dim Sql As String
        SaldoScadA = 0
        SaldoScadP = 0
        Dim ContoRiepCF As String
        ContoRiepCF = ""
        If cfp = "P" Then
            ContoRiepCF = db.RicTabN("anagrafiche", "contoriepcf", "cfp", cfp, "cod", Conto)
        End If
        If ContoRiepCF <> "C" And ContoRiepCF <> "F" Then
            'È Un Conto Di Primanota
            Sql = "SELECT Sum(Scadenze.Importo) AS SommaDiImporto, Sum(Pagamenti.ImportoPagato) AS SommaDiImportoPagato, Sum(Pagamenti.Arrot) AS SommaDiArrot, Scadenze.AP, Scadenze.CFP, Scadenze.Conto"
            ' Pagamenti is pre-aggregated per nlScadenza, so each Scadenze row joins to at most
            ' one payment row and its Importo is not counted once per payment.
            Sql &= " FROM Scadenze LEFT JOIN (SELECT Pagamenti.nlScadenza, Sum(Pagamenti.ImportoPagato) AS ImportoPagato, Sum(Pagamenti.Arrot) AS Arrot FROM Pagamenti GROUP BY Pagamenti.nlScadenza) AS Pagamenti ON Scadenze.nl = Pagamenti.nlScadenza"
            Sql &= " WHERE Scadenze.Saldo=False "
            Sql &= "  AND " & Ge.Cw("Scadenze.cfp", "=", cfp) & " AND " & Ge.Cw("Scadenze.conto", "=", Conto)
            Sql &= " GROUP BY Scadenze.AP, Scadenze.CFP, Scadenze.Conto;"
            Rs.Open(db, Sql)
            ' The grouping gives one row per AP value for this account, so the loop can add to
            ' both outputs.
            While Not Rs.NoMatch
                If Rs.Field("AP").Value = "A" Then
                    SaldoScadA = (SaldoScadA + Rs.Field("SommaDiImporto").Value) - Rs.Field("SommaDiImportoPagato").Value
                Else
                    SaldoScadP = (SaldoScadP + Rs.Field("SommaDiImporto").Value) - Rs.Field("SommaDiImportoPagato").Value
                End If
                Rs.MoveNext()
            End While
            Rs.Dispose()
        Else
            'è Un Conto Anagrafico (fra C e F)
            Dim Rs1 As New Recordset
            Sql = "select Cod,CFP from anagrafiche Where " &
                    Ge.Cw("conto", "=", Conto)
            ' Outer loop over the linked anagrafiche records. Rs is reopened inside it for each
            ' record, and its AP rows are added into the same two totals.
            Rs1.Open(db, Sql, False, "", Nothing, False, True, Nothing, 30)
            While Not Rs1.NoMatch
                Sql = "SELECT Sum(Scadenze.Importo) AS SommaDiImporto, Sum(Pagamenti.ImportoPagato) AS SommaDiImportoPagato, Sum(Pagamenti.Arrot) AS SommaDiArrot, Scadenze.AP, Scadenze.CFP, Scadenze.Conto"
                Sql &= " FROM Scadenze LEFT JOIN (SELECT Pagamenti.nlScadenza, Sum(Pagamenti.ImportoPagato) AS ImportoPagato, Sum(Pagamenti.Arrot) AS Arrot FROM Pagamenti GROUP BY Pagamenti.nlScadenza) AS Pagamenti ON Scadenze.nl = Pagamenti.nlScadenza"
                Sql &= " WHERE Scadenze.Saldo=False "
                Sql &= "  AND " & Ge.Cw("Scadenze.cfp", "=", Rs1.Field("cfp").Value) & " AND " & Ge.Cw("Scadenze.conto", "=", Rs1.Field("COD").Value)
                Sql &= " GROUP BY Scadenze.AP, Scadenze.CFP, Scadenze.Conto;"
                Rs.Open(db, Sql)
                While Not Rs.NoMatch
                    If Rs.Field("AP").Value = "A" Then
                        SaldoScadA = (SaldoScadA + Rs.Field("SommaDiImporto").Value) - Rs.Field("SommaDiImportoPagato").Value
                    Else
                        SaldoScadP = (SaldoScadP + Rs.Field("SommaDiImporto").Value) - Rs.Field("SommaDiImportoPagato").Value
                    End If
                    Rs.MoveNext()
                End While
                Rs.Dispose()
                Rs1.MoveNext()
            End While
            Rs1.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Returns stock on hand up to AaData. Quantities summed per CS are added for "C" and
    ''' subtracted for "S"; for example, C 10 and S 4 give 6. Rows with empty CS are excluded, and
    ''' any other CS value is ignored.
    ''' </summary>
    Public Sub xxLeggeEsistenza(Prodotto As String, AaData As Date, ByRef Giacenza As Decimal, db As Mdb)
        Dim Rs As New Recordset
        Dim SQL As String
        SQL = "Select CodiceRiga, CS, SUM(Quantita) As SommaDiQuantita From Q_MovimentiPerProdotto "
        SQL &= " Where CS <> '' and " & Ge.Cw("DT", "<=", AaData)
        SQL &= " and " & Ge.Cw("CodiceRiga", "=", Prodotto)
        SQL &= " Group By CodiceRiga, CS  HAVING(CS<>'') "

        Rs.Open(db, SQL)
        Giacenza = 0
        While Not Rs.NoMatch
            If Rs.Field("CS").Value = "C" Then
                Giacenza += Rs.Field("SommaDiQuantita").Value
            End If
            If Rs.Field("CS").Value = "S" Then
                Giacenza -= Rs.Field("SommaDiQuantita").Value
            End If
            Rs.MoveNext()
        End While
        Rs.Dispose()
    End Sub
    ''' <summary>
    ''' Computes average cost and price and the last cost and price, using only rows with NoVal = 0
    ''' and DT up to AaData. An average is the summed Importo divided by the summed Quantita; for
    ''' example, 200 over 40 gives 5. A zero quantity leaves the average at 0.
    ''' </summary>
    Public Sub LeggeCosti(Prodotto As String, AaData As Date, DecP As Integer, ByRef CostoUltimoConSconti As String, ByRef CostoUltimo As Decimal, ByRef CostoMedio As Decimal, ByRef PrezzoUltimoConSconti As String, ByRef PrezzoUltimo As Decimal, ByRef PrezzoMedio As Decimal, db As Mdb)
        Dim Rs As New Recordset, Rs1 As New Recordset, Rs2 As New Recordset
        Dim SQL As String
        SQL = "Select CodiceRiga, CS, NoVal, SUM(Quantita) As SommaDiQuantita, SUM(Importo) As SommaDiImporto From Q_MovimentiPerProdotto "
        SQL &= " Where CS <> '' and NoVal = 0 and " & Ge.Cw("DT", "<=", AaData)
        SQL &= " and " & Ge.Cw("CodiceRiga", "=", Prodotto)
        SQL &= " GROUP BY CodiceRiga, CS, NoVal"
        Rs.Open(db, SQL)
        CostoMedio = 0
        PrezzoMedio = 0
        Do While Not Rs.NoMatch
            If Rs.Field("CS").Value = "C" And Rs.Field("SommaDiQuantita").Value <> 0 Then
                CostoMedio = Rs.Field("SommaDiImporto").Value / Rs.Field("SommaDiQuantita").Value
            End If
            If Rs.Field("CS").Value = "S" And Rs.Field("SommaDiQuantita").Value <> 0 Then
                PrezzoMedio = Rs.Field("SommaDiImporto").Value / Rs.Field("SommaDiQuantita").Value
            End If
            Rs.MoveNext()
        Loop
        Rs.Dispose()
        ' Selects the rows at the latest C date for the product. If several rows share that date,
        ' only the first one returned is read below.
        SQL = "Select Dt, Prezzo, sc1, sc2, sc3, Importo, nl From dbo.Q_MovimentiPerProdotto Where (Dt ="
        SQL &= "     (Select Max(Dt) As MaxDiDt From dbo.Q_MovimentiPerProdotto AS Q_MovimentiPerProdotto_1 "
        SQL &= "      Where " & Ge.Cw("CodiceRiga", "=", Prodotto) & " AND CS = 'C' AND NoVal = 0 AND " & Ge.Cw("DT", "<=", AaData) & "))"
        SQL &= " And        " & Ge.Cw("CodiceRiga", "=", Prodotto) & " AND CS = 'C' AND NoVal = 0 AND " & Ge.Cw("DT", "<=", AaData)

        Rs1.Open(db, SQL)
        CostoUltimo = 0
        CostoUltimoConSconti = ""
        If Not Rs1.NoMatch Then
            CostoUltimo = Rs1.Field("Prezzo").Value
            ' When Sc1 and Sc2 are both zero, the text stays empty and CostoUltimo is the plain
            ' Prezzo.
            If Rs1.Field("Sc1").Value = 0 And Rs1.Field("Sc2").Value = 0 Then
                CostoUltimoConSconti = ""
            Else
                ' The text is built before the discounts are applied, so it shows the undiscounted
                ' price followed by the output of StringaSconti.
                CostoUltimoConSconti = Format(CostoUltimo, "###,###,##0.00") & " sc%" & StringaSconti(Rs1, db)
                ' Discounts compound: Sc2 applies to the price already reduced by Sc1. For
                ' example, 100 with 10 and 5 gives 90, then 85.5.
                CostoUltimo -= CostoUltimo * Rs1.Field("Sc1").Value / 100
                CostoUltimo -= CostoUltimo * Rs1.Field("Sc2").Value / 100
            End If
        End If
        Rs1.Dispose()
        ' Same lookup as the cost, but for CS = 'S', filling PrezzoUltimo and
        ' PrezzoUltimoConSconti with the same discount rules.
        SQL = "Select Dt, Prezzo, sc1, sc2, sc3, Importo, nl From dbo.Q_MovimentiPerProdotto Where (Dt ="
        SQL &= "     (Select Max(Dt) As MaxDiDt From dbo.Q_MovimentiPerProdotto AS Q_MovimentiPerProdotto_1 "
        SQL &= "      Where " & Ge.Cw("CodiceRiga", "=", Prodotto) & " AND CS = 'S' AND NoVal = 0 AND " & Ge.Cw("DT", "<=", AaData) & "))"
        SQL &= " And        " & Ge.Cw("CodiceRiga", "=", Prodotto) & " AND CS = 'S' AND NoVal = 0 AND " & Ge.Cw("DT", "<=", AaData)
        Rs2.Open(db, SQL)
        PrezzoUltimo = 0
        PrezzoUltimoConSconti = ""
        If Not Rs2.NoMatch Then
            PrezzoUltimo = Rs2.Field("Prezzo").Value
            If Rs2.Field("Sc1").Value = 0 And Rs2.Field("Sc2").Value = 0 Then
                PrezzoUltimoConSconti = ""
            Else
                PrezzoUltimoConSconti = Format(PrezzoUltimo, "###,###,##0.00") & " sc%" & StringaSconti(Rs2, db)
                PrezzoUltimo -= PrezzoUltimo * Rs2.Field("Sc1").Value / 100
                PrezzoUltimo -= PrezzoUltimo * Rs2.Field("Sc2").Value / 100
            End If
        End If
        Rs2.Dispose()
    End Sub

End Module
