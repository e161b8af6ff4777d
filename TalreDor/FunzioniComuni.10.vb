' Builds the accounting rows of the movimenti table for one document (Articolo), working through
' the MdbSQL recordsets and database passed in by the caller. CreaRigheIvaCliFor_Nuovo reads the
' VAT rows and the existing movement rows, then rebuilds the summary lines: VAT, client/supplier
' total, withholding total and the PaImportoSc pair. CorrispCreaMovimentiX_Nuovo clears the rows
' of one VAT position and date and calls CorrispCreaRigheContropartiteX_Nuovo once for each
' non-zero amount, up to three times. It then always calls CorrispCreaRigheIvaCliFor_Nuovo. Posi
' places each line in a block (1xx contra lines, 4xx VAT, 5xx total, 6xx withholdings, 8xx
' PaImportoSc), and DareAvereFattureN gives every amount its dare/avere split.
Partial Module FunzioniComuni


    ''' <summary>
    ''' Totals the VAT rows and scans the movement rows before adding anything, because the new
    ''' lines need those totals and also the contra accounts picked by the scan. If TaRigheIva
    ''' yields no row, nothing is added, so a second run only clears the old summary lines.
    ''' </summary>
    Public Sub CreaRigheIvaCliFor_Nuovo(ByVal Riva As String, ByVal TipoRiva As String, ByVal CFPInte As String, ByVal ContoInte As String, ByVal ep As Boolean, ByVal NotaVar As String, ByVal PaImportoSc As Decimal, ByVal ContoPaImportoSc As String,
                                        TaRigheMov As MdbSQL.Recordset, TaRigheIva As MdbSQL.Recordset, db As MdbSQL.Mdb, Articolo As Long)
        ' Old VAT, total, withholding-total and split-payment lines (tiporiga 4, 5, 6, 8, 9) are
        ' removed first, so running this again rebuilds them instead of adding duplicates.
        db.Execute("delete from movimenti where (tiporiga=4 or tiporiga=5 or tiporiga=6 or tiporiga=8 or tiporiga=9) and " & Ge.Cw("Articolo", "=", Articolo), True)

        ' Shared by every DareAvereFattureN call below and read back right after each one, so each
        ' row gets the split of its own call.
        Dim ImpoDare As Decimal = Nothing
        Dim ImpoAvere As Decimal = Nothing
        ' Set only inside the VAT loop, so it is true only when TaRigheIva yields at least one
        ' row; it gates all line creation further down.
        Dim EseguitoRegIva As Boolean = False

        'totale dell'iva
        TaRigheIva.Refresh() 'richiesto con le multi istanze di accessbio
        Dim TotLordoIntero As Decimal
        Dim IvaNC As Decimal
        Dim IvaDC As Decimal
        Dim IvaNDNC As Decimal
        Dim ImponibileRevch As Decimal
        Dim TotIva As Decimal
        ' Loops until NoMatch. One row with imponibile 100, iva 22 and ivaInd 0 adds 122 to TotIva
        ' and 22 to IvaNC, or to IvaDC when revch is true.
        While Not TaRigheIva.NoMatch
            EseguitoRegIva = True
            TotLordoIntero = TotLordoIntero + (TaRigheIva.Field("totlordo").Value)
            ' TotIva is the gross VAT-register total: imponibile, deductible VAT and
            ' non-deductible VAT together. Deductible VAT then goes either to IvaNC (normal) or
            ' IvaDC (reverse charge), so each gets its own VAT line.
            TotIva = TotIva + TaRigheIva.Field("imponibile").Value + TaRigheIva.Field("iva").Value + TaRigheIva.Field("ivaInd").Value
            'imponibile iva non detraibile nel registro iva
            If TaRigheIva.Field("revch").Value = False Then IvaNC = IvaNC + TaRigheIva.Field("iva").Value Else IvaDC = IvaDC + TaRigheIva.Field("iva").Value
            IvaNDNC = IvaNDNC + TaRigheIva.Field("ivaInd").Value 'imponibile iva non detraibile nel registro iva
            ImponibileRevch = ImponibileRevch + TaRigheIva.Field("imponibile").Value 'imponibile revers charge
            TaRigheIva.MoveNext()
        End While

        ' Sum of all tiporiga 3 withholding rows, written below as a single tiporiga 6 line.
        Dim ImpoRitReg As Decimal = 0
        '1
        'ciclo per trovare l'importo Intero maggiormente a Debito, e anche la Contropartita
        Dim ImpoMagg As Decimal = 0
        Dim ContoMagg As String = ""
        Dim CfpMagg As String = ""
        '2
        'ciclo per trovare l'importo della RIT maggiorente a Debito, e anche la Contropartita
        Dim ImpoMaggR As Decimal = 0
        Dim ContoMaggR As String = ""
        Dim CfpMaggR As String = ""

        TaRigheMov.Refresh() 'richiesto con le multi istanze di accessbio
        ' One pass over the movement rows serves two searches: the withholding sum and the single
        ' largest line.
        While Not TaRigheMov.NoMatch

            '2
            'ciclo per trovare l'importo della RIT maggiorente a Debito, e anche la Contropartita
            If TaRigheMov.Field("TIPORIGA").Value = 3 Then
                ' Adds both sides, so the sum works whichever side the row was booked on. CfpMaggR
                ' and ContoMaggR keep the values of the last tiporiga 3 row read, not the largest
                ' one.
                ImpoRitReg = ImpoRitReg + TaRigheMov.Field("IMPODARE").Value + TaRigheMov.Field("IMPOAVERE").Value
                CfpMaggR = TaRigheMov.Field("cfp").Value
                ContoMaggR = TaRigheMov.Field("conto").Value
            End If

            '1
            'ciclo per trovare l'importo Intero maggiormente a Debito, e anche la Contropartita
            If TaRigheMov.Field("impodare").Value + TaRigheMov.Field("impoavere").Value > ImpoMagg Then
                ' The strict > keeps the first row on a tie. If no row has a positive dare+avere,
                ' CfpMagg and ContoMagg stay "" and the total line gets an empty contra account.
                ImpoMagg = TaRigheMov.Field("impodare").Value + TaRigheMov.Field("impoavere").Value
                CfpMagg = TaRigheMov.Field("CFP").Value
                ContoMagg = TaRigheMov.Field("CONTO").Value
            End If

            TaRigheMov.MoveNext()
        End While

        ' Without VAT rows, none of the blocks below run, not even the total line.
        If EseguitoRegIva Then
            Dim xPos As Long

            '43
            If IvaNC <> 0 Then
                ' 400000000 puts normal VAT ahead of the reverse-charge VAT line at 400000010, and
                ' both ahead of the 5xx total line.
                xPos = 400000000
                'se esiste Cosi' pozzo sicuramente sull'originale
                TaRigheMov.AddNew()
                TaRigheMov.Field("Posi").Value = xPos
                TaRigheMov.Field("CFP").Value = "P"
                ' With ep the suspended-VAT account is used, but only when the register has one;
                ' an empty ContoIvaSosp falls back to contoIva.
                If ep = False Then
                    TaRigheMov.Field("Conto").Value = db.RicTabN("registriIva", "contoIva", "cod", Riva)
                Else
                    TaRigheMov.Field("Conto").Value = db.RicTabN("registriIva", "ContoIvaSosp", "cod", Riva)
                    If TaRigheMov.Field("Conto").Value = "" Then
                        TaRigheMov.Field("Conto").Value = db.RicTabN("registriIva", "contoIva", "cod", Riva)

                    End If
                End If
                DareAvereFattureN("IVA", NotaVar, IvaNC, TipoRiva, ImpoDare, ImpoAvere)
                TaRigheMov.Field("impodare").Value = ImpoDare
                TaRigheMov.Field("impoavere").Value = ImpoAvere
                TaRigheMov.Field("tiporiga").Value = 4
                TaRigheMov.Field("descrizione").Value = ""
                TaRigheMov.Field("CFPControp").Value = CFPInte
                TaRigheMov.Field("ContoControp").Value = ContoInte
                TaRigheMov.Field("DiversiControp").Value = True
                TaRigheMov.Field("Articolo").Value = Articolo
                TaRigheMov.Update()
            End If

            '44
            If IvaDC <> 0 Then
                ' The +10 keeps this line separate from, and right after, the normal VAT line at
                ' 400000000.
                xPos = 400000000 + 10
                'se esiste Cosi' pozzo sicuramente sull'originale
                TaRigheMov.AddNew()
                TaRigheMov.Field("Posi").Value = xPos
                TaRigheMov.Field("CFP").Value = "P"
                If ep = True Then
                    ' Reverse-charge VAT is never suspended: the message is shown and the line
                    ' takes the same account as without ep.
                    MsgBox("le fatt. rev charge non possono essere In sospensione iva")
                End If
                ' An empty reverse-charge account in the register falls back to the normal VAT
                ' account.
                TaRigheMov.Field("Conto").Value = db.RicTabN("registriIva", "contoIvarevch", "cod", Riva)
                If TaRigheMov.Field("Conto").Value = "" Then
                    TaRigheMov.Field("Conto").Value = db.RicTabN("registriIva", "contoIva", "cod", Riva)
                End If

                DareAvereFattureN("IVA", NotaVar, IvaDC, TipoRiva, ImpoDare, ImpoAvere)
                TaRigheMov.Field("impodare").Value = ImpoDare
                TaRigheMov.Field("impoavere").Value = ImpoAvere
                TaRigheMov.Field("tiporiga").Value = 4
                TaRigheMov.Field("descrizione").Value = ""
                TaRigheMov.Field("CFPControp").Value = CFPInte
                TaRigheMov.Field("ContoControp").Value = ContoInte
                TaRigheMov.Field("DiversiControp").Value = True
                TaRigheMov.Field("Articolo").Value = Articolo
                TaRigheMov.Update()
            End If

            '45
            xPos = CLng(500000000)
            ' Added whenever VAT rows exist, even if both VAT amounts are zero. It books the
            ' document total on the intestatario's account.
            TaRigheMov.AddNew()
            TaRigheMov.Field("Posi").Value = xPos
            TaRigheMov.Field("CFP").Value = CFPInte
            TaRigheMov.Field("Conto").Value = ContoInte

            ' For register types "02" and "07" the total is the sum of totlordo. For any other
            ' type it is TotIva (imponibile + iva + ivaInd).
            If TipoRiva = "02" Or TipoRiva = "07" Then
                DareAvereFattureN("CLIFOR", NotaVar, TotLordoIntero, TipoRiva, ImpoDare, ImpoAvere)
            Else
                DareAvereFattureN("CLIFOR", NotaVar, TotIva, TipoRiva, ImpoDare, ImpoAvere)
            End If
            TaRigheMov.Field("impodare").Value = ImpoDare
            TaRigheMov.Field("impoavere").Value = ImpoAvere
            TaRigheMov.Field("tiporiga").Value = 5
            TaRigheMov.Field("descrizione").Value = ""
            ' The contra account is the largest movement line found in the scan.
            TaRigheMov.Field("CFPControp").Value = CfpMagg
            TaRigheMov.Field("ContoControp").Value = ContoMagg
            TaRigheMov.Field("DiversiControp").Value = True
            TaRigheMov.Field("Articolo").Value = Articolo
            TaRigheMov.Update()

            '46
            If ImpoRitReg <> 0 Then
                ' The 600000000 block keeps the withholding total after the 5xx total line. Its
                ' contra account is the last tiporiga 3 row found.
                xPos = CLng(600000000)
                TaRigheMov.AddNew()
                TaRigheMov.Field("Posi").Value = xPos
                TaRigheMov.Field("CFP").Value = CFPInte
                TaRigheMov.Field("Conto").Value = ContoInte
                If TipoRiva = "02" Or TipoRiva = "07" Then
                    DareAvereFattureN("RITCLIFOR", NotaVar, ImpoRitReg, TipoRiva, ImpoDare, ImpoAvere)
                Else
                    DareAvereFattureN("RITCLIFOR", NotaVar, ImpoRitReg, TipoRiva, ImpoDare, ImpoAvere) 'v102
                End If
                TaRigheMov.Field("impodare").Value = ImpoDare
                TaRigheMov.Field("impoavere").Value = ImpoAvere
                TaRigheMov.Field("tiporiga").Value = 6
                TaRigheMov.Field("descrizione").Value = ""
                TaRigheMov.Field("CFPControp").Value = CfpMaggR
                TaRigheMov.Field("ContoControp").Value = ContoMaggR
                TaRigheMov.Field("DiversiControp").Value = True
                TaRigheMov.Field("Articolo").Value = Articolo
                TaRigheMov.Update()
            End If

            '4X
            If PaImportoSc <> 0 Then
                ' Two rows point at each other: a tiporiga 9 row on ContoPaImportoSc, whose contra
                ' is the intestatario, then a tiporiga 8 row on the intestatario, whose contra is
                ' ContoPaImportoSc. Both are given Posi 800000000.
                TaRigheMov.AddNew()
                xPos = 800000000
                TaRigheMov.Field("Posi").Value = xPos
                TaRigheMov.Field("CFP").Value = "P"
                TaRigheMov.Field("Conto").Value = ContoPaImportoSc
                ' The "RIT" split is used here, while the matching tiporiga 8 row below uses
                ' "RITCLIFOR".
                DareAvereFattureN("RIT", NotaVar, PaImportoSc, TipoRiva, ImpoDare, ImpoAvere)
                TaRigheMov.Field("impodare").Value = ImpoDare
                TaRigheMov.Field("impoavere").Value = ImpoAvere
                TaRigheMov.Field("Rit").Value = ""
                TaRigheMov.Field("tiporiga").Value = 9
                TaRigheMov.Field("descrizione").Value = ""
                TaRigheMov.Field("CFPControp").Value = CFPInte
                TaRigheMov.Field("ContoControp").Value = ContoInte
                TaRigheMov.Field("DiversiControp").Value = True
                TaRigheMov.Field("Articolo").Value = Articolo
                TaRigheMov.Update()

                xPos = 800000000
                TaRigheMov.AddNew()
                TaRigheMov.Field("Posi").Value = xPos
                TaRigheMov.Field("CFP").Value = CFPInte
                TaRigheMov.Field("Conto").Value = ContoInte
                If TipoRiva = "02" Or TipoRiva = "07" Then
                    DareAvereFattureN("RITCLIFOR", NotaVar, PaImportoSc, TipoRiva, ImpoDare, ImpoAvere)
                Else
                    DareAvereFattureN("RITCLIFOR", NotaVar, PaImportoSc, TipoRiva, ImpoDare, ImpoAvere) 'v102
                End If
                TaRigheMov.Field("impodare").Value = ImpoDare
                TaRigheMov.Field("impoavere").Value = ImpoAvere
                TaRigheMov.Field("tiporiga").Value = 8
                TaRigheMov.Field("descrizione").Value = ""
                ' This row's contra account is the ContoPaImportoSc row written just above.
                TaRigheMov.Field("CFPControp").Value = "P"
                TaRigheMov.Field("ContoControp").Value = ContoPaImportoSc
                TaRigheMov.Field("DiversiControp").Value = True
                TaRigheMov.Field("Articolo").Value = Articolo
                TaRigheMov.Update()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Rebuilds all rows for one corrispettivo position: it clears them, writes up to three contra
    ''' lines, and then recalculates the summary lines.
    ''' </summary>
    Public Sub CorrispCreaMovimentiX_Nuovo(ByVal Riva As String, ByVal Elimina As Boolean, ByVal ImportoR1 As Decimal, ByVal cfpR1 As String, ByVal ContoR1 As String, ByVal ImportoR2 As Decimal, ByVal cfpR2 As String, ByVal ContoR2 As String, ByVal ImportoR3 As Decimal, ByVal cfpR3 As String, ByVal ContoR3 As String,
                                           ByVal RitR1A As String, ByVal ImpRitR1A As Decimal, ByVal ContoRitR1A As String,
                                           ByVal RitR1B As String, ByVal ImpRitR1B As Decimal, ByVal ContoRitR1B As String,
                                           ByVal TipoRiva As String, ByVal NotaVar As String, ByVal CFPInte As String, ByVal ContoInte As String, ByVal DescrizioneMov As String, ByVal ep As Boolean, ByVal posi As Integer,
                                           TaRigheMov As MdbSQL.Recordset, TaRigheIva As MdbSQL.Recordset, db As MdbSQL.Mdb, Articolo As Long, DtCorrisp As Date)

        ' Matches on posirigaiva, Articolo and DtCorrisp together, with no tiporiga filter, so
        ' every row earlier written for this position and date is removed before the rebuild.
        db.Execute("delete from movimenti where " & Ge.Cw("posirigaiva", "=", posi) & " And " & Ge.Cw("Articolo", "=", Articolo) & " And " & Ge.Cw("DtCorrisp", "=", DtCorrisp), True)

        ' With Elimina true only the deletion happens, but the summary lines are still rebuilt by
        ' the call at the end.
        If Elimina = False Then
            If ImportoR1 <> 0 Then CorrispCreaRigheContropartiteX_Nuovo(1, cfpR1, ContoR1, ImportoR1, RitR1A, ImpRitR1A, ContoRitR1A, RitR1B, ImpRitR1B, ContoRitR1B, CLng(posi), TipoRiva, NotaVar, CFPInte, ContoInte, DescrizioneMov, TaRigheMov, Articolo, DtCorrisp)
            If ImportoR2 <> 0 Then CorrispCreaRigheContropartiteX_Nuovo(2, cfpR2, ContoR2, ImportoR2, "", 0, "", "", 0, "", CLng(posi), TipoRiva, NotaVar, CFPInte, ContoInte, DescrizioneMov, TaRigheMov, Articolo, DtCorrisp)
            If ImportoR3 <> 0 Then CorrispCreaRigheContropartiteX_Nuovo(3, cfpR3, ContoR3, ImportoR3, "", 0, "", "", 0, "", CLng(posi), TipoRiva, NotaVar, CFPInte, ContoInte, DescrizioneMov, TaRigheMov, Articolo, DtCorrisp)
        End If

        ' Runs whatever the value of Elimina, so the summary lines always follow the rows that are
        ' left.
        CorrispCreaRigheIvaCliFor_Nuovo(Riva, TipoRiva, CFPInte, ContoInte, ep, NotaVar, TaRigheMov, TaRigheIva, db, Articolo, DtCorrisp)

    End Sub

    ''' <summary>
    ''' Writes one contra line (tiporiga 0) and up to two withholding rows (tiporiga 3) for contra
    ''' number NRiga of VAT position PosiRigaIva. Each row carries Articolo and DtCorrisp, the
    ''' fields the deletion in CorrispCreaMovimentiX_Nuovo matches on.
    ''' </summary>
    Public Sub CorrispCreaRigheContropartiteX_Nuovo(ByVal NRiga As Integer, ByVal cfpR As String, ByVal ContoR As String, ByVal ImportoR As Decimal, ByVal RitRA As String, ByVal ImpRitRA As Decimal,
                                                    ByVal ContoRitRA As String, ByVal RitRB As String, ByVal ImpRitRB As Decimal, ByVal ContoRitRB As String,
                                                    ByVal PosiRigaIva As Long, ByVal TipoRiva As String, ByVal NotaVar As String, ByVal CFPInte As String, ByVal ContoInte As String,
                                                    ByVal DescrizioneMov As String, TaRigheMov As MdbSQL.Recordset, Articolo As Long, DtCorrisp As Date)
        ' Reused by each DareAvereFattureN call in this method and read back right after it.
        Dim ImpoDare As Decimal = Nothing
        Dim ImpoAvere As Decimal = Nothing

        TaRigheMov.AddNew()
        '41
        '100 posiriga_iva NRiga 0
        Dim xPosizione As Long = CLng(100000000 + PosiRigaIva * 1000 + NRiga * 10)
        ' Posi = 100000000 + PosiRigaIva*1000 + NRiga*10. For position 3 and NRiga 2 this gives
        ' 100003020, so lines sort by position and then by contra number. PosiRigaIva below 100000
        ' keeps the value inside the 1xx block.
        TaRigheMov.Field("Posi").Value = xPosizione
        TaRigheMov.Field("posirigaiva").Value = PosiRigaIva

        TaRigheMov.Field("CFP").Value = cfpR
        TaRigheMov.Field("Conto").Value = ContoR
        ' "IMP" picks the contra-line split; the withholding rows below use "RIT".
        DareAvereFattureN("IMP", NotaVar, ImportoR, TipoRiva, ImpoDare, ImpoAvere)
        TaRigheMov.Field("impodare").Value = ImpoDare
        TaRigheMov.Field("impoavere").Value = ImpoAvere
        TaRigheMov.Field("Rit").Value = ""
        ' tiporiga 0 marks a contra line. It is not among the types (4, 5, 6, 8, 9) that
        ' CreaRigheIvaCliFor_Nuovo deletes, so that method leaves it alone.
        TaRigheMov.Field("tiporiga").Value = 0
        TaRigheMov.Field("descrizione").Value = DescrizioneMov
        TaRigheMov.Field("CFPControp").Value = CFPInte
        TaRigheMov.Field("ContoControp").Value = ContoInte
        TaRigheMov.Field("DiversiControp").Value = True
        TaRigheMov.Field("Articolo").Value = Articolo
        TaRigheMov.Field("DtCorrisp").Value = DtCorrisp
        TaRigheMov.Update()

        '42
        '600 posiriga_iva NRiga 1,2  *Ritenute su Imponibile
        If ImpRitRA <> 0 Then
            TaRigheMov.AddNew()
            ' Same layout in the 600000000 block, with final digit 1: position 3, NRiga 2 gives
            ' 600003021. The +1 and +2 keep withholdings A and B separate when both are present.
            xPosizione = CLng(600000000 + PosiRigaIva * 1000 + NRiga * 10 + 1)
            TaRigheMov.Field("Posi").Value = xPosizione
            TaRigheMov.Field("posirigaiva").Value = PosiRigaIva

            TaRigheMov.Field("CFP").Value = "P"
            TaRigheMov.Field("Conto").Value = ContoRitRA
            DareAvereFattureN("RIT", NotaVar, ImpRitRA, TipoRiva, ImpoDare, ImpoAvere)
            TaRigheMov.Field("impodare").Value = ImpoDare
            TaRigheMov.Field("impoavere").Value = ImpoAvere
            TaRigheMov.Field("Rit").Value = RitRA  '="RIT"
            ' tiporiga 3 is the type that CreaRigheIvaCliFor_Nuovo adds into its withholding
            ' total.
            TaRigheMov.Field("tiporiga").Value = 3
            TaRigheMov.Field("descrizione").Value = DescrizioneMov
            TaRigheMov.Field("CFPControp").Value = CFPInte
            TaRigheMov.Field("ContoControp").Value = ContoInte
            TaRigheMov.Field("DiversiControp").Value = True
            TaRigheMov.Field("Articolo").Value = Articolo
            TaRigheMov.Field("DtCorrisp").Value = DtCorrisp
            TaRigheMov.Update()
        End If

        '42
        '600 posiriga_iva NRiga 1,2  *RitRevCh
        If ImpRitRB <> 0 Then
            TaRigheMov.AddNew()
            ' Final digit 2 sets withholding B apart from withholding A (digit 1) of the same
            ' contra line.
            xPosizione = CLng(600000000 + PosiRigaIva * 1000 + NRiga * 10 + 2)
            TaRigheMov.Field("Posi").Value = xPosizione
            TaRigheMov.Field("posirigaiva").Value = PosiRigaIva

            TaRigheMov.Field("CFP").Value = "P"
            TaRigheMov.Field("Conto").Value = ContoRitRB
            DareAvereFattureN("RIT", NotaVar, ImpRitRB, TipoRiva, ImpoDare, ImpoAvere)
            TaRigheMov.Field("impodare").Value = ImpoDare
            TaRigheMov.Field("impoavere").Value = ImpoAvere
            TaRigheMov.Field("Rit").Value = RitRB '="RRIT"
            TaRigheMov.Field("tiporiga").Value = 3
            TaRigheMov.Field("descrizione").Value = DescrizioneMov
            TaRigheMov.Field("CFPControp").Value = CFPInte
            TaRigheMov.Field("ContoControp").Value = ContoInte
            TaRigheMov.Field("DiversiControp").Value = True
            TaRigheMov.Field("Articolo").Value = Articolo
            TaRigheMov.Field("DtCorrisp").Value = DtCorrisp
            TaRigheMov.Update()
        End If
    End Sub

End Module
