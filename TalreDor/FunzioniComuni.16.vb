' Validates lot and serial-number rules for a document row, generates new lot codes, detects
' invoices already registered, and gathers VAT, withholding and payment-schedule data for one
' invoice identified by its Articolo number. Every routine reads through the MdbSQL.Mdb it is
' given, using RicTabN or Esiste lookups or a Recordset query, and several show message boxes that
' block until the user answers. The validators report a problem through their return value: True
' from VerificheLottiNew, a non-empty message from VerifSeFatturaGiaRegistrata. The totals
' routines write into ByRef arrays owned by the caller, which must be large enough for the indexes
' written.
Partial Module FunzioniComuni


    ''' <summary>
    ''' Returns True when the row breaks a rule and False when it passes. CS selects the movement
    ''' type: "" means no stock movement, "C" a load and "S" an unload.
    ''' </summary>
    Public Function VerificheLottiNew(ByVal CodiceRiga As String, ByVal Quantita As Decimal, ByVal Lotto As String, _
                                     ByVal NLlottoScar As Long, ByVal CS As String, ByVal NuovoDoc As Boolean, _
                                     ByVal pSelezioneLotto As Object, ByVal Mex As Form, ByVal EN As MdbSQL.Mengine, ByVal db As MdbSQL.Mdb, _
                                     Optional ByVal Scritta As String = "", _
                                     Optional ByVal NoVerifLottiSeScarOrdCli As Boolean = False) As Boolean
        VerificheLottiNew = False
        ' Both flags come from the CodiciRiga record of the product; RicTabN's result is converted
        ' to Boolean.
        Dim GestLotti As Boolean = db.RicTabN("CodiciRiga", "GestLotti", "Cod", CodiceRiga)
        Dim GestSN As Boolean = db.RicTabN("CodiciRiga", "GestSN", "Cod", CodiceRiga)

        Select Case CS
            Case ""
                '/ articolo senza movimentazioni di magazzino (commento o intestazione doc)
                '/ Non devo far nulla
            Case "C"
                '/ controlli sul carico
                If Not GestLotti And Lotto <> "" Then
                    MsgBlu(CodiceRiga, Scritta & " Se si indica il n.lotto è necessario inserire un codice prodotto sul quale, in anagrafica, sia selezionata la casella 'Movimentazione magazzino a lotti'", Mex)
                    VerificheLottiNew = True
                    Exit Function
                End If

                ' In the load branch, each of the first two failures exits at once, so only one
                ' message is shown.
                If GestLotti And Lotto = "" Then
                    MsgBlu(Lotto, Scritta & " E' obbligatorio inserire il numero lotto in quanto in anagrafica prodotti è selezionata la casella 'Movimentazione magazzino a lotti'", Mex)
                    VerificheLottiNew = True
                    Exit Function
                End If

                ' The duplicate-lot search runs only for new documents, on a second connection
                ' opened with DbDitta.StrConn and closed after the check. Because DefaultButton2
                ' makes No the default, pressing Enter counts as a failure; only Yes lets the row
                ' pass.
                If NuovoDoc AndAlso GestLotti Then
                    'se è un nuovo doc verifico che il num lotto non sia già esistente in Fatture_R
                    Dim dbx As New MdbSQL.Mdb
                    dbx.Open(EN, DbDitta.StrConn)
                    If dbx.Esiste("Fatture_r", "CodiceRiga", CodiceRiga, "Lotto", Lotto) Then
                        If MsgBox("Esiste già un altro carico del prodotto " & CodiceRiga & " che riporta il n.lotto " & Lotto & vbNewLine & "proseguo ugualmente?", MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then
                            VerificheLottiNew = True
                        End If
                    End If
                    dbx.mClose()
                End If

            Case "S"
                '/ controlli sullo scarico
                If Not GestLotti And NLlottoScar <> 0 Then
                    MsgBlu(CodiceRiga, Scritta & " Non si può selezionare un lotto da scaricare in quanto in anagrafica prodotti non è selezionata la casella 'Movimentazione magazzino a lotti'", Mex)
                    VerificheLottiNew = True
                End If

                ' NoVerifLottiSeScarOrdCli lifts only the requirement to pick a lot; the check
                ' above, for a lot picked on a product without lots, still applies.
                If Not NoVerifLottiSeScarOrdCli Then
                    If GestLotti And NLlottoScar = 0 Then
                        MsgBlu(pSelezioneLotto, Scritta & " E' obbligatorio selezionare un lotto da scaricare in quanto in anagrafica prodotti è selezionata la casella 'Movimentazione magazzino a lotti'", Mex)
                        ' pSelezioneLotto is late-bound, so whatever is passed must expose Focus
                        ' or this call fails at run time.
                        pSelezioneLotto.Focus()
                        VerificheLottiNew = True
                    End If
                End If
        End Select
        ' This runs for any non-empty CS, including values other than "C" and "S". It fails any
        ' quantity other than exactly 1, for example 2, 0 or 0.5.
        If CS <> "" Then
            If GestSN And Quantita <> 1 Then
                MsgBlu(Lotto, Scritta & " Il codice " & CodiceRiga & " è un prodotto gestito a Serial Number: la quantità movimentata deve essere 1", Mex)
                VerificheLottiNew = True
            End If
        End If
    End Function


    ''' <summary>
    ''' Builds a candidate code from the current clock plus a random number, and repeats until no
    ''' Fatture_r row already holds it.
    ''' </summary>
    Public Function GeneraNumeroLotto(ByVal db As MdbSQL.Mdb) As String
        GeneraNumeroLotto = "" : '../INMAGAZ.PRG riga 198
        'DOC 19/10/2009 Formato lotto: giorno (GG) + mese (A=1,B=2..) + anno (AA) + "." + ora corrente (A=1,B=2..) + 1 numero random da 000 a 999
        'DOC 20/10/2009 la ricerca del new lotto finchè non è univoco si esegue solo all'interno delle fatt.fornit. di qs ditta
        '               nel resto di winCOGE per questioni di tempi di risposta non faccio il controllo perchè i lotti per me sono
        '               univoci sin da quando li genero 
        Do
            ' Each pass reads Now again. With day 5, month 3, hour 14 and a random value of 7, the
            ' code is day "05", month Chr(67) = "C", the last two digits of the year, ".", hour
            ' Chr(78) = "N", then "007". Hour 0 gives Chr(64) = "@".
            GeneraNumeroLotto = Ge.RiempieDiZeriSx(Now.Day, 2)
            GeneraNumeroLotto &= Chr(Now.Month + 64)
            GeneraNumeroLotto &= Mid(Year(Now), 3, 2)
            GeneraNumeroLotto &= "."
            GeneraNumeroLotto &= Chr(Now.Hour + 64)
            ' Int(Rnd() * 1000) ranges from 0 to 999, so padding always yields exactly three
            ' digits.
            GeneraNumeroLotto &= Ge.RiempieDiZeriSx(Int(Rnd() * 1000), 3)
        Loop Until Not db.Esiste("fatture_r", "lotto", GeneraNumeroLotto)

    End Function


    ''' <summary>
    ''' Returns "" when no match exists or the user confirms. It returns the built message when a
    ''' match exists and the user declines, or when MostraMsg is False.
    ''' </summary>
    Public Function VerifSeFatturaGiaRegistrata(ByVal TipoRiva As String, ByVal Rivax As String, _
                                                ByVal cfpinte As String, ByVal ContoInte As String, _
                                                ByVal Ndoc As String, ByVal DtDoc As Date, ByVal db As MdbSQL.Mdb, _
                                                Optional ByVal MostraMsg As Boolean = True) As String
        VerifSeFatturaGiaRegistrata = ""
        Dim ArticoloDoppioni As Long = 0
        'vedo se già esiste (sulla stessa reg.iva) articolo con stessi dati di testata 
        ArticoloDoppioni = db.RicTabN("ARTICOLI", "Articolo", "CFP", cfpinte, "CONTO", _
                                      ContoInte, "NDOC", Ndoc, "DTDOC", DtDoc, "Riva", Rivax)
        ' A match requires the same CFP, CONTO, NDOC, DTDOC and Riva. A result of 0 means no row
        ' was found.
        If ArticoloDoppioni <> 0 Then
            Dim MsgDoppie As String = "Controllo doppie registrazioni: " & vbLf
            ' Each detail is read back from the matching ARTICOLI row with a separate lookup keyed
            ' on its Articolo number.
            MsgDoppie = MsgDoppie + "ESISTE GIA' la registrazione " + db.RicTabN("ARTICOLI", "TIPODOC", "articolo", ArticoloDoppioni)
            MsgDoppie += " del " & Ge.DtToString(db.RicTabN("ARTICOLI", "dt", "articolo", ArticoloDoppioni))
            MsgDoppie += " N.Prot." & db.RicTabN("ARTICOLI", "nprot", "articolo", ArticoloDoppioni).ToString
            MsgDoppie += " Anno " & db.RicTabN("ARTICOLI", "anno", "articolo", ArticoloDoppioni).ToString
            MsgDoppie += " Reg.Iva " & db.RicTabN("ARTICOLI", "riva", "articolo", ArticoloDoppioni).ToString
            MsgDoppie += vbLf & "riferita al conto " & cfpinte & ContoInte
            MsgDoppie += " n.documento " & Ndoc & " del " & Ge.DtToString(DtDoc)
            ' With MostraMsg False the duplicate is reported silently, through the return value
            ' alone.
            If MostraMsg Then
                If MsgBox(MsgDoppie & vbLf & "proseguo ugualmente", MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then
                    VerifSeFatturaGiaRegistrata = MsgDoppie
                Else
                    VerifSeFatturaGiaRegistrata = ""
                End If
            Else
                VerifSeFatturaGiaRegistrata = MsgDoppie
            End If
        End If
    End Function

    '/ routine MOVASS\TotaliImponibileEdIva.PRG
    Public Sub TotaliImponibileEdIva(ByVal Articolo As Long, ByRef Imponibile() As Decimal, ByRef Iva() As Decimal, ByRef CodIva() As String, ByRef DescrIva() As String, ByRef TotImp As Decimal, ByRef TotIva As Decimal, ByVal db As MdbSQL.Mdb)
        ' One moviva row is read per VAT code of the invoice. TotImp and TotIva are added to,
        ' never reset here, so they keep whatever value the caller passes in.
        Dim rs As New MdbSQL.Recordset
        rs.Open(db, "select * from moviva where " & Ge.Cw("articolo", "=", Articolo))
        Do Until rs.NoMatch
            ' Rows at positions 0 to 5 are stored at indexes 1 to 6, which matches the six codes
            ' the message below allows. Array slots not reached keep their earlier contents.
            If rs.AbsolutePosition() <= 5 Then
                Imponibile(rs.AbsolutePosition + 1) = rs.Field("IMPONIBILE").Value
                Iva(rs.AbsolutePosition + 1) = rs.Field("IVA").Value + rs.Field("IVAIND").Value
                CodIva(rs.AbsolutePosition + 1) = rs.Field("CODIVA").Value
                DescrIva(rs.AbsolutePosition + 1) = db.RicTabN("CODICIIVA", "DESCRIZIONE", "COD", rs.Field("CODIVA").Value)
            Else
                ' This message appears once for every extra row, yet those rows are still added to
                ' the totals below.
                MsgBox("ci sono più di sei diversi codici iva, la stampa della fattura o l'esportazione fattura elettronica non sarà corretta ", MsgBoxStyle.Critical)
            End If
            ' Both totals count the deductible IVA together with IVAIND, just as the per-row Iva
            ' values do.
            TotImp += rs.Field("IMPONIBILE").Value
            TotIva += rs.Field("IVA").Value + rs.Field("IVAIND").Value
            rs.MoveNext()
        Loop
        rs.Dispose()
    End Sub


    '/ routine MOVASS\TotaliRitenute.PRG
    Public Sub TotaliRitenute(ByVal Articolo As Long, ByRef CodRitenuta() As String, ByRef DescrRitenuta() As String, ByRef ImportoRitenuta() As Decimal, ByVal db As MdbSQL.Mdb)
        ' Slots 0 to 2 are cleared, but only slots 1 and 2 are filled, because Conta starts at 1.
        Dim i As Short
        For i = 0 To 2
            CodRitenuta(i) = ""
            DescrRitenuta(i) = ""
            ImportoRitenuta(i) = 0
        Next
        Dim rs As New MdbSQL.Recordset
        Dim Conta As Integer = 0
        Dim NonTrovatoRitA As Boolean, NonTrovatoRitB As Boolean
        Dim Sql As String
        ' Grouping by the (RitA, RitB) pair returns one row per distinct pair, so a code can
        ' appear in several rows. The loop below merges these rows by code.
        Sql = "SELECT RitA, Sum(ImpRitA) AS SommaDiImpRitA, RitB, Sum(ImpRitB) AS SommaDiImpRitB FROM Fatture_R"
        Sql &= " where " & Ge.Cw("articolo", "=", Articolo)
        Sql &= " GROUP BY RitA, RitB"
        rs.Open(db, Sql)
        Do Until rs.NoMatch
            NonTrovatoRitA = False
            ' The NonTrovato flags turn True when the code is already among slots 1 to Conta, and
            ' its amount is then added to that slot.
            If rs.Field("RITA").Value <> "" Then
                For indice As Integer = 1 To Conta
                    If CodRitenuta(indice) = rs.Field("RITA").Value Then
                        ImportoRitenuta(indice) += rs.Field("SommaDiImpRitA").Value
                        NonTrovatoRitA = True
                    End If
                Next
            End If
            NonTrovatoRitB = False
            If rs.Field("RITB").Value <> "" Then
                For indice As Integer = 1 To Conta
                    If CodRitenuta(indice) = rs.Field("RITB").Value Then
                        ImportoRitenuta(indice) += rs.Field("SommaDiImpRitB").Value
                        NonTrovatoRitB = True
                    End If
                Next
            End If

            ' A code not yet stored takes the next slot. For example, rows (R1, "") and (R1, R2)
            ' give slot 1 = R1 holding both R1 sums, and slot 2 = R2.
            If Not NonTrovatoRitA And rs.Field("RITA").Value <> "" Then
                Conta += 1
                ' From a third distinct code onward, Conta still grows but nothing is stored, and
                ' the warning repeats.
                If Conta < 3 Then
                    CodRitenuta(Conta) = rs.Field("RITA").Value
                    ImportoRitenuta(Conta) = rs.Field("SommaDiImpRitA").Value
                    DescrRitenuta(Conta) = db.RicTabN("RITENUTE", "DESCRPERFAT", "COD", rs.Field("RITA").Value)
                Else
                    MsgBox("ci sono più di due diversi tipi di ritenuta, sul modello fattura si possono stampare fino a max 2 ritenute (la stampa dell fattura non sarà corretta)", MsgBoxStyle.Critical)
                End If
            End If

            If Not NonTrovatoRitB And rs.Field("RITB").Value <> "" Then
                Conta += 1
                If Conta < 3 Then
                    CodRitenuta(Conta) = rs.Field("RITB").Value
                    ImportoRitenuta(Conta) = rs.Field("SommaDiImpRitB").Value
                    DescrRitenuta(Conta) = db.RicTabN("RITENUTE", "DESCRPERFAT", "COD", rs.Field("RITB").Value)
                Else
                    MsgBox("ci sono più di due diversi tipi di ritenuta, sul modello fattura si possono stampare fino a max 2 ritenute (la stampa dell fattura non sarà corretta)", MsgBoxStyle.Critical)
                End If
            End If
            rs.MoveNext()
        Loop
        rs.Dispose()
    End Sub


    'ScadenzePagamento
    ''' <summary>
    ''' Attenzione: questa routine va bene per la stampa generica: le scadenze separate dai pagamenti
    ''' </summary>
    Public Sub ScadenzePagamento(ByVal Articolo As Long, ByRef DataScad() As Date, ByRef Importoscad() As Decimal, ByRef TipoScad() As String, ByRef ModoPagamento() As String, ByRef StringaScad As String, ByRef StringaPag As String, ByRef DescrizioneScadenzePagamento As String, ByVal db As MdbSQL.Mdb)
        '/ routine MOVASS\ScadenzePagamento.PRG
        Dim i As Integer
        ' Indexes 0 to 50 are reset, and schedule rows are written from index 1, so at most 50
        ' rows fit.
        For i = 0 To 50
            DataScad(i) = Ge.Dt010180
            Importoscad(i) = 0
            TipoScad(i) = ""
            ModoPagamento(i) = ""
        Next
        StringaScad = ""
        StringaPag = ""
        Dim rs As New MdbSQL.Recordset

        rs.Open(db, "select * from Scadenze where " & Ge.Cw("articolo", "=", Articolo))
        i = 0
        Do Until rs.NoMatch
            i += 1
            DataScad(i) = rs.Field("datascad").Value
            Importoscad(i) = rs.Field("importo").Value
            TipoScad(i) = rs.Field("tipo").Value
            ModoPagamento(i) = rs.Field("ModoPagamento").Value
            ' Entries are joined with "  -  ", so 500 due on one date and 300 on another become
            ' "500.00 al <date>  -  300.00 al <date>". The group and decimal separators follow the
            ' current culture.
            If StringaScad <> "" Then StringaScad &= "  -  "
            StringaScad &= Format(rs.Field("importo").Value, "###,###,##0.00")
            StringaScad &= " al " & Ge.DtToString(rs.Field("datascad").Value)
            rs.MoveNext()
        Loop
        rs.Dispose()

        Dim Sql As String
        Sql = "SELECT Pagamenti.ImportoPagato, Pagamenti.Arrot, Pagamenti.nlScadenza, Pagamenti.ArticoloFattPagata "
        Sql &= " FROM Pagamenti"
        Sql &= " WHERE " & Ge.Cw("Pagamenti.ArticoloFattPagata", Articolo)
        Dim rs2 As New MdbSQL.Recordset
        rs2.Open(db, Sql)
        Do Until rs2.NoMatch
            ' Only payments whose NLSCADENZA equals 888888888 are listed as advances; other
            ' payments on the invoice are ignored here.
            If rs2.Field("NLSCADENZA").Value = 888888888 Then
                If StringaPag <> "" Then StringaPag &= " - "
                StringaPag &= Format(rs2.Field("ImportoPagato").Value, "###,###,##0.00")
            End If
            rs2.MoveNext()
        Loop
        rs2.Dispose()

        ' The result is the schedule text, followed by " (Anticipi ricevuti …)" only when at least
        ' one payment matched.
        DescrizioneScadenzePagamento = StringaScad
        If StringaPag <> "" Then DescrizioneScadenzePagamento &= " (Anticipi ricevuti " & StringaPag & ")"
    End Sub

End Module
