' Shared routines for an accounting program that works against an MdbSQL.Mdb database. They
' renumber protocol numbers within one VAT register and year, compute VAT and withholding amounts
' rounded to the cent, derive payment due dates from a payment-terms row, set debit/credit labels
' for invoices and credit notes, and read collection dates and default VAT code and
' counter-account. Each routine takes the connection as a parameter and mostly reads single values
' through RicTabN and Esiste. Several show MsgBox prompts and return early on a failed check, so
' they expect an interactive caller. Riprotocollo is the only routine here that writes to the
' database, and it does so inside a transaction.
Partial Module FunzioniComuni

#Region "Funzioni Miste"

    ''' <summary>
    ''' Renumbers the ARTICOLI rows of register Rivax and year Annox whose Nprot lies between the
    ''' two bounds. New numbers are consecutive from RiprotDaNProt, assigned in date order, and the
    ''' same number is copied to the linked Fatture row. Both bounds must exist, and for a typed
    ''' register neither may be on a definitive register print.
    ''' </summary>
    Public Sub Riprotocollo(RiprotDaNProt As Long, RiprotAaNProt As Long, Rivax As String, Annox As Integer, db As MdbSQL.Mdb)
        Dim TipoRiva As String
        TipoRiva = db.RicTabN("registriIva", "tipo", {"cod", Rivax})
        ' Register type "01" gets an extra confirmation whose default button is No.
        If TipoRiva = "01" Then
            If MsgBox("Attenzione: sei sicuro di riprotocollare le fatture emesse", vbQuestion + vbYesNo + vbDefaultButton2) = vbNo Then Exit Sub
        End If

        If RiprotDaNProt = 0 Or RiprotAaNProt = 0 Then
            MsgBox("impostare da... a... n.protocollo", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The existence check filters on register and year too, so a bound from another register
        ' or year is reported as not existing.
        If Not db.Esiste("ARTICOLI", {"Nprot", RiprotDaNProt, "riva", Rivax, "anno", Annox}) Then
            MsgBox("n. protocollo " & RiprotDaNProt.ToString & " non esistente", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Not db.Esiste("ARTICOLI", {"Nprot", RiprotAaNProt, "riva", Rivax, "anno", Annox}) Then
            MsgBox("n. protocollo " & RiprotAaNProt.ToString & " non esistente", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' When the register has no type, the printed-register checks are skipped.
        If TipoRiva <> "" Then
            If VerifSeGiaStampSuRegistriIva(RiprotDaNProt, "", Annox, Rivax, db) Then
                MsgBox("n. protocollo " & RiprotDaNProt.ToString & " già stampato sul registro iva" & vbLf & _
                       "per riprotocollare è necessario eliminare la stampa definitiva del registro iva del periodo", MsgBoxStyle.Information)
                Exit Sub
            End If
            If VerifSeGiaStampSuRegistriIva(RiprotAaNProt, "", Annox, Rivax, db) Then
                MsgBox("n. protocollo " & RiprotAaNProt.ToString & " già stampato sul registro iva" & vbLf & _
                       "per riprotocollare è necessario eliminare la stampa definitiva del registro iva del periodo", MsgBoxStyle.Information)
                Exit Sub
            End If
        End If


        Dim MessRiprot As String
        If Rivax <> "" Then
            MessRiprot = "Registro iva "
        Else
            MessRiprot = "Registrazioni non iva "
        End If
        Dim MsgParzialeRiProt As String = String.Empty
        ' Negative bounds pass the zero check above and can exist in ARTICOLI, so they are
        ' rejected here.
        If RiprotDaNProt < 1 Or RiprotAaNProt < 1 Then
            MsgBox("Non si possono riprotocollare le registrazioni speciali con n.protocollo -X ", MsgBoxStyle.Information)
            Exit Sub
        End If
        If RiprotDaNProt <> 1 Then MsgParzialeRiProt = "(si è scelto di riprotocollare dal n." & RiprotDaNProt.ToString & " e non da n. 1)"

        If MsgBox(MessRiprot & Rivax & vbLf & "Conferma riprotocollo in ordine di data registrazione delle registrazioni attualmente numerate da n." & RiprotDaNProt.ToString & " a n." & RiprotAaNProt.ToString & vbLf & vbLf & MsgParzialeRiProt, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then Exit Sub
        ' All row updates and the final suffix clean-up run in this one transaction, committed
        ' only after both bulk updates.
        db.TransactionBegin()
        Dim NuovoNprot As Long
        NuovoNprot = RiprotDaNProt
        Dim Sql As String
        Dim Rs As New MdbSQL.Recordset
        Sql = "select * from ARTICOLI "
        Sql = Sql & " where " & Ge.Cw("anno", "=", Annox)
        Sql = Sql & " and " & Ge.Cw("riva", "=", Rivax)
        ' Only rows with an empty TIPODOC are renumbered; other rows in the range keep their
        ' numbers.
        Sql = Sql & " and " & Ge.Cw("TIPODOC", "=", "")
        Sql = Sql & " and " & Ge.Cw("nprot", ">=", RiprotDaNProt)
        Sql = Sql & " and " & Ge.Cw("nprot", "<=", RiprotAaNProt)
        ' This ordering decides the new numbers. Example with bounds 3..5: old 4 (2 Mar) becomes
        ' 3, old 5 (5 Mar) becomes 4, and old 3 (10 Mar) becomes 5.
        Sql = Sql & " order by dt,dtdoc,nprot,est"
        Rs.Open(db, Sql, False, "", Nothing, False, True, Nothing, 30)
        Do While Not Rs.NoMatch
            ' Any suffix is dropped by the renumbering, so the user is told which new number the
            ' suffixed registration receives.
            If Rs.Field("Est").Value <> "" Then MsgBox("la registrazione n. protocollo " + Rs.Field("Nprot").Value.ToString + Rs.Field("Est").Value + " acquisirà il numero " + NuovoNprot.ToString, MsgBoxStyle.Information)
            Dim NrprotX As Object, ArticoloX As Object
            NrprotX = Rs.Field("Nprot").Value : ArticoloX = Rs.Field("Articolo").Value
            db.UpDtTabN("Articoli", "Nprot", NuovoNprot, {"Articolo", Rs.Field("Articolo").Value})
            ' Marking Est with "ZZZ" keeps a renumbered row's Nprot/Est pair distinct from
            ' unprocessed rows that still carry the old numbers with an empty suffix. The marker
            ' is cleared in bulk after the loop.
            db.UpDtTabN("Articoli", "Est", "ZZZ", {"Articolo", Rs.Field("Articolo").Value})
            ' The Fatture row is matched by Articolo only and updated only if one exists.
            If db.Esiste("Fatture", {"Articolo", Rs.Field("Articolo").Value}) Then
                db.UpDtTabN("Fatture", "Nprot", NuovoNprot, {"Articolo", Rs.Field("Articolo").Value})
                db.UpDtTabN("Fatture", "Est", "ZZZ", {"Articolo", Rs.Field("Articolo").Value})
            End If
            Rs.MoveNext()
            ' The counter advances once per row, so gaps close up. Example: bounds 3..10 holding
            ' six rows yields 3..8, and numbers 9 and 10 are left free.
            NuovoNprot = NuovoNprot + 1
        Loop
        Rs.Dispose()
        ' Clears the marker across the whole table, not just this register and year.
        Sql = "update ARTICOLI SET EST='' "
        Sql = Sql & " where " & Ge.Cw("est", "=", "ZZZ")
        db.Execute(Sql, True)
        Sql = "update FATTURE SET EST='' "
        Sql = Sql & " where " & Ge.Cw("est", "=", "ZZZ")
        db.Execute(Sql, True)
        db.TransactionCommit()
        MsgBox("riprotocollo in ordine di data registrazione effettuato" & vbLf & "è necessario stampare i registri iva e rilevare i nuovi numeri di protocollo da annotare sui documenti", MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Returns the text to append after a number: " nota cred." only when NotaVar is "1", otherwise
    ''' " fat.", including for an empty or missing value. The leading space is part of the result.
    ''' </summary>
    Public Function Fat_NC(Anno As Integer, Articolo As Long, db As MdbSQL.Mdb) As String
        Dim NotaVar As String
        NotaVar = db.RicTabN("articoli", "NotaVar", {"anno", Anno, "articolo", Articolo})
        If NotaVar <> "1" Then
            Fat_NC = " fat."
        Else
            Fat_NC = " nota cred."
        End If
    End Function

    ''' <summary>
    ''' Refreshes the recordset, then scans every row. It stops at the first row whose ID is linked
    ''' in RiconColleg, warns, and returns True, leaving the recordset positioned on that row. An
    ''' empty recordset returns False.
    ''' </summary>
    Public Function VerifSeRicon(TaRigheMov As MdbSQL.Recordset, db As MdbSQL.Mdb) As Boolean
        TaRigheMov.Refresh()
        Do While Not TaRigheMov.NoMatch
            If db.Esiste("RiconColleg", {"IdMov", TaRigheMov.Field("ID").Value}) Then
                MsgBox("Registrazione già riconciliata con movimento bancario" & vbCrLf & "Non si può eliminare o modificare", MsgBoxStyle.Information)
                Return True
            End If
            TaRigheMov.MoveNext()
        Loop
        Return False
    End Function

    ''' <summary>
    ''' Applies only to type "P" with a non-empty account. Returns True, after warning and putting
    ''' focus back on the control, when the account is the VAT account of any register.
    ''' </summary>
    Public Function VerificaCheNonSiaUnContoIva(CfprX As String, ContoRX As BrariZa.Rt, db As MdbSQL.Mdb) As Boolean
        Dim rtn As Boolean = False
        If CfprX = "P" And ContoRX.Value <> "" Then
            If db.Esiste("REGISTRIIVA", {"CONTOIVA", ContoRX.Value}) Then
                MsgBox("Non è corretto impostare il conto " + ContoRX.Value + " '" + db.RicTabN("anagrafiche", "descrizione1", {"cod", ContoRX.Value, "cfp", CfprX}) + "'" & "in quanto si tratta di un conto inserto nelle impostazioni dei registri iva;", MsgBoxStyle.Exclamation)
                ContoRX.Focus()
                rtn = True
            End If
        End If
        Return rtn
    End Function

    Public Function CalcoloIva(ByVal Imponibile As Decimal, ByVal Perc As Decimal) As Decimal
        '(troncamento e arrotondamento al centesimo (cent.))
        Dim a As Decimal = (Math.Abs(Imponibile) * Perc / 100) + 0.005
        ' Adding 0.005 before truncating rounds half up on the absolute value. Example: 123.45 at
        ' 22% gives 27.159, plus 0.005 is 27.164, and Int(2716.4)/100 is 27.16. For −123.45 the
        ' result is −27.16.
        Dim b As Decimal = Int(a * 100) / 100
        If Imponibile < 0 Then
            CalcoloIva = b * -1
        Else
            CalcoloIva = b
        End If
    End Function

    ''' <summary>
    ''' Starts from the invoice date, adds DopoMesi months and then DopoGiorni days, and applies
    ''' either the month-end or the fixed-day rule. It then applies up to two optional shift windows
    ''' and returns the resulting due date.
    ''' </summary>
    Public Function CalcoloDataScad(RsPagam_r As MdbSQL.Recordset, DtFat As Date) As Date
        Dim DtScad As Date, MMx As Integer, Aax As Integer, GGx As Integer
        Dim GgFineMese As Integer, GgInizioMese As Integer
        Dim DataRif As Integer, DaData As Integer, AData As Integer
        DtScad = DtFat
        ' DateAdd with months clamps to the target month's last day, so 31 Jan plus one month
        ' gives the end of February.
        DtScad = DateAdd("m", RsPagam_r.Field("DopoMesi").Value, DtScad)
        DtScad = DateAdd("d", RsPagam_r.Field("DopoGiorni").Value, DtScad)
        If RsPagam_r.Field("FineMese").Value = True Then
            GgInizioMese = DatePart("d", DtScad)
            MMx = DatePart("m", DtScad)
            Aax = DatePart("yyyy", DtScad)
            GgFineMese = RestGiorno_31_30_29_28(31, MMx, Aax)
            ' Moves forward by GgFineMese minus the current day, so the date lands on day
            ' GgFineMese of the same month.
            DtScad = DateAdd("d", GgFineMese - GgInizioMese, DtScad)
        ElseIf RsPagam_r.Field("DataFattura").Value <> True AndAlso RsPagam_r.Field("GiornoFisso").Value = True Then
            DtScad = DateAdd("m", 1, DtScad)
            GgInizioMese = DatePart("d", DtScad)
            MMx = DatePart("m", DtScad)
            DtScad = DateAdd("d", RsPagam_r.Field("GGFisso").Value - GgInizioMese, DtScad)
        Else    'lascio cosi se fattura DATA FATTURA e se non ho scelto tra le opzioni DATA FATTURA o GG FISSO
        End If
        ' The window is compared as month*100+day integers. Example: 10 Aug is 810, which falls in
        ' window 801..831. The date then moves to 1 Sep and on to day ggSpost. Because the
        ' comparison is a plain integer range, a window matches only when DaData is not greater
        ' than AData.
        If RsPagam_r.Field("ggSpost").Value <> 0 Then
            GgInizioMese = DatePart("d", DtScad)
            MMx = DatePart("m", DtScad)
            Aax = DatePart("yyyy", DtScad)
            DataRif = MMx * 100 + GgInizioMese
            DaData = RsPagam_r.Field("DaMM").Value * 100 + RsPagam_r.Field("DaGG").Value
            AData = RsPagam_r.Field("AaMM").Value * 100 + RsPagam_r.Field("AaGG").Value
            If DataRif >= DaData And DataRif <= AData Then
                Do While DatePart("m", DtScad) = MMx
                    DtScad = DateAdd("d", 1, DtScad)
                Loop
                ' If ggSpost exceeds the length of the next month, stepping continues into the
                ' following month. With ggSpost 31, a date moved to 1 Sep ends on 31 Oct.
                Do While DatePart("d", DtScad) < RsPagam_r.Field("ggSpost").Value
                    DtScad = DateAdd("d", 1, DtScad)
                Loop
                MsgBox("scadenze spostate al " & RsPagam_r.Field("ggSpost").Value & " del mese succ.", MsgBoxStyle.Information)
            End If
        End If
        ' The second window is tested on the date already produced by the first, so both shifts
        ' can apply in sequence.
        If RsPagam_r.Field("ggSpost2").Value <> 0 Then
            GgInizioMese = DatePart("d", DtScad)
            MMx = DatePart("m", DtScad)
            Aax = DatePart("yyyy", DtScad)
            DataRif = MMx * 100 + GgInizioMese
            DaData = RsPagam_r.Field("DaMM2").Value * 100 + RsPagam_r.Field("DaGG2").Value
            AData = RsPagam_r.Field("AaMM2").Value * 100 + RsPagam_r.Field("AaGG2").Value
            If DataRif >= DaData And DataRif <= AData Then
                Do While DatePart("m", DtScad) = MMx
                    DtScad = DateAdd("d", 1, DtScad)
                Loop
                Do While DatePart("d", DtScad) < RsPagam_r.Field("ggSpost2").Value
                    DtScad = DateAdd("d", 1, DtScad)
                Loop
                MsgBox("scadenze spostate al " & RsPagam_r.Field("ggSpost2").Value & " del mese succ.", MsgBoxStyle.Information)
            End If
        End If
        CalcoloDataScad = DtScad
    End Function

    ''' <summary>
    ''' First takes PercImp percent of Imponibile as the taxable base, then Perc percent of that
    ''' base, rounded half up to the cent as in CalcoloIva. Example: 1000 with PercImp 50 and Perc
    ''' 23 gives 500 × 0.23 = 115.00.
    ''' </summary>
    Public Function CalcoloRitenutaN(Imponibile As Decimal, CodiceRitenuta As String, db As MdbSQL.Mdb) As Decimal
        Dim PercDaApplic As Decimal, PercImpon_Ritenute As Decimal, ImpDaApplicPerc As Decimal
        PercDaApplic = db.RicTabN("Ritenute", "Perc", {"Cod", CodiceRitenuta})
        PercImpon_Ritenute = db.RicTabN("Ritenute", "PercImp", {"Cod", CodiceRitenuta})
        ImpDaApplicPerc = (Imponibile * PercImpon_Ritenute) / 100
        Dim a As Decimal = (Math.Abs(ImpDaApplicPerc) * PercDaApplic / 100) + 0.005
        Dim b As Decimal = Int(a * 100) / 100
        ' The sign comes from Imponibile, so negative amounts round symmetrically away from zero.
        If Imponibile < 0 Then
            CalcoloRitenutaN = b * -1
        Else
            CalcoloRitenutaN = b
        End If
    End Function

    ''' <summary>
    ''' Rounds to the given number of decimals using the absolute value, then restores the sign.
    ''' Mode 1 rounds up, mode 2 truncates, and mode 3 rounds half up. Example with 2.341 and 2
    ''' decimals: mode 1 gives 2.35, mode 2 gives 2.34, mode 3 gives 2.34 (from 2.346). Any other
    ''' mode shows a message and returns Cifra unchanged.
    ''' </summary>
    Public Function Arrotonda(ByVal Cifra As Decimal, ByVal decimali As Integer, ByVal Arr_1Sup_2Inf_3EccessoDifetto As Integer) As Decimal
        Dim Incr As Decimal, Cifra1 As Decimal
        Cifra1 = Math.Abs(Cifra)
        Select Case Arr_1Sup_2Inf_3EccessoDifetto
            Case 1
                Incr = 0.9999 / 10 ^ decimali
                Cifra1 = Cifra1 + Incr
                Cifra1 = Int(Cifra1 * CDec(10 ^ decimali)) / CDec(10 ^ decimali)
            Case 2
                Cifra1 = Int(Cifra1 * CDec(10 ^ decimali)) / CDec(10 ^ decimali)
            Case 3
                Incr = 0.5 / 10 ^ decimali
                Cifra1 = Cifra1 + (Incr)
                Cifra1 = Int(Cifra1 * CDec(10 ^ decimali)) / CDec(10 ^ decimali)
            Case Else
                MsgBox("funz.Arrotonda : Arr_1Sup_2Inf_3EccessoDifetto errato")
        End Select
        If Cifra < 0 Then Cifra1 = Cifra1 * -1
        Arrotonda = Cifra1
    End Function

    ''' <summary>
    ''' passsare NotaVar come 0 e imposta la label che indica l'Articolo Dare e quella che indica l'Articolo Avere, inoltre imposta anche la causale articolo e la scelta del conto
    ''' </summary>
    Public Sub NotaVarTrovato(ByVal NuovoDoc As Boolean, ByVal NotaVar As String, ByVal RivaX As String, ByVal TipoRiva As String, ByRef CausaleArt As String, ByRef LabelDAText As String, ByRef Label10Text As String, ByRef ContoPagamentozCaption As String, ByVal db As MdbSQL.Mdb)
        ' CausaleArt is read only for a new document and only for NotaVar "0", "1" or "2". Any
        ' other value leaves the caller's value untouched.
        If NuovoDoc = True Then
            If NotaVar = "0" Then CausaleArt = db.RicTabN("registriIva", "causaleArt", {"cod", RivaX})
            If NotaVar = "1" Then CausaleArt = db.RicTabN("registriIva", "CausaleArtNVarD", {"cod", RivaX})
            If NotaVar = "2" Then CausaleArt = db.RicTabN("registriIva", "CausaleArtNVarA", {"cod", RivaX})
        End If
        ' For types 01, 02, 04, 07 and 09 the normal side is dare, and a credit note ("1") swaps
        ' it. Types 03 and 05 are the reverse. Any other type leaves all three ByRef labels
        ' unchanged.
        Select Case TipoRiva
            Case "01", "02", "04", "07", "09"
                If NotaVar <> "1" Then
                    LabelDAText = "(dare)"
                    Label10Text = "(avere)"
                    ContoPagamentozCaption = "Conto (dare)"
                Else
                    LabelDAText = "(avere)"
                    Label10Text = "(dare)"
                    ContoPagamentozCaption = "Conto (avere)"
                End If
            Case "03", "05"
                LabelDAText = "(avere)"
                Label10Text = "(dare)"
                If NotaVar <> "1" Then
                    LabelDAText = "(avere)"
                    Label10Text = "(dare)"
                    ContoPagamentozCaption = "Conto (avere)"
                Else
                    LabelDAText = "(dare)"
                    Label10Text = "(avere)"
                    ContoPagamentozCaption = "Conto (dare)"
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Copies up to five DATEINCASSO rows of the paid invoice into the numbered pairs, in the order
    ''' the query returns them, since it has no sort. Rows past the fifth are ignored, and pairs
    ''' with no row keep the caller's values.
    ''' </summary>
    Public Sub LeggeDtIncasso_e_PercPag(ArticoloFattPagata As Long, ByRef DtIncasso1 As Date, ByRef DtIncasso2 As Date, ByRef DtIncasso3 As Date, ByRef DtIncasso4 As Date, ByRef DtIncasso5 As Date, ByRef PercPag1 As Decimal, ByRef PercPag2 As Decimal, ByRef PercPag3 As Decimal, ByRef PercPag4 As Decimal, ByRef PercPag5 As Decimal, db As MdbSQL.Mdb)
        Dim a As Integer
        Dim Rs As New MdbSQL.Recordset
        a = 0
        Rs.Open(db, "select * from DATEINCASSO where " & Ge.Cw("ArticoloFattPagata", "=", ArticoloFattPagata), False, "", Nothing, False, False, Nothing, 30)
        Do While Not Rs.Eof
            a = a + 1
            Select Case a
                Case 1
                    PercPag1 = Rs.Field("percpag").Value
                    DtIncasso1 = Rs.Field("DtIncasso").Value
                Case 2
                    PercPag2 = Rs.Field("percpag").Value
                    DtIncasso2 = Rs.Field("DtIncasso").Value
                Case 3
                    PercPag3 = Rs.Field("percpag").Value
                    DtIncasso3 = Rs.Field("DtIncasso").Value
                Case 4
                    PercPag4 = Rs.Field("percpag").Value
                    DtIncasso4 = Rs.Field("DtIncasso").Value
                Case 5
                    PercPag5 = Rs.Field("percpag").Value
                    DtIncasso5 = Rs.Field("DtIncasso").Value
            End Select
            Rs.MoveNext()
        Loop
        Rs.Dispose()
    End Sub

    ''' <summary>
    ''' CodIva is left unchanged when TipoRiva is empty. For "07" it is fixed, and otherwise it
    ''' takes the register default, overridden by the account holder's own code. If still empty, it
    ''' falls back to the code with predef -1.
    ''' </summary>
    Public Sub LeggeCodiva_e_ContropVecchio(ByRef CodIva As String, Cfp As BrariZa.RtCombo, Conto As BrariZa.Rt, RivaX As String, TipoRiva As String, TipoDocx As String, CfpInte As String, ContoInte As String, db As MdbSQL.Mdb)
        Dim CFP_Tipo As String, ContoPantesca As String
        Dim CFP_Tipo1 As String, ContoPantesca1 As String
        Dim CodIvaInte As String
        If TipoRiva <> "" Then
            If TipoRiva <> "07" Then
                CodIva = db.RicTabN("registriIva", "codivafatture", {"cod", RivaX})
                CodIvaInte = db.RicTabN("anagrafiche", "codivafatture", {"cod", ContoInte, "cfp", CfpInte})
                If CodIvaInte <> "" Then CodIva = CodIvaInte
                If CodIva = "" Then CodIva = db.RicTabN("codiciiva", "cod", {"predef", -1})
            Else
                CodIva = "ZCOR"    'comm 15-9-2015
            End If
        End If
        ' The counter-account comes from the register first. It is then overridden by the document
        ' type's value and finally by the holder's value, each only when that source's account is
        ' non-empty.
        Cfp.Value = db.RicTabN("registriIva", "cfpfatture", {"cod", RivaX})
        Conto.Value = db.RicTabN("registriIva", "contropfatture", {"cod", RivaX})
        ' The "P" default covers only the register value. A later override copies its cfp as read,
        ' even when empty.
        If Cfp.Value = "" Then Cfp.Value = "P"
        If TipoDocx <> "" Then
            'sovrascrivo sul recordset attuale
            CFP_Tipo = db.RicTabN("tipifatture", "cfpfatture", {"cod", TipoDocx})
            ContoPantesca = db.RicTabN("tipifatture", "contropfatture", {"cod", TipoDocx})
            If ContoPantesca <> "" Then
                Cfp.Value = CFP_Tipo
                Conto.Value = ContoPantesca
            End If
        End If
        CFP_Tipo1 = db.RicTabN("anagrafiche", "cfpfatture", {"cod", ContoInte, "cfp", CfpInte})
        ContoPantesca1 = db.RicTabN("anagrafiche", "contropfatture", {"cod", ContoInte, "cfp", CfpInte})
        If ContoPantesca1 <> "" Then
            Cfp.Value = CFP_Tipo1
            Conto.Value = ContoPantesca1
        End If
    End Sub

#End Region

End Module
