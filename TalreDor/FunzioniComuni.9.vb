' Advance payments for one counterparty are gathered into the temp table #TmpAnticipi, shown in a
' grid, attached to or detached from the current invoice one at a time, and then written back to
' Movimenti and Pagamenti. The calls run in order: LeggeAnticipi fills the table,
' GrigliaAnticipiTrovato toggles one row, and ScaricaAnticipi saves every row. TotAnticipi is
' passed ByRef between the first two, so the caller's running total of attached advances stays in
' step with the table. CreaMovimentiX_Nuovo separately rebuilds the movement rows of one VAT line:
' up to three counterpart rows, their withholding rows, and then the client/supplier and VAT rows.
Imports MdbSQL
Imports GeneralCls
Imports BrariZa
Imports Database
Imports itextsharp.text
Imports Extensions


Partial Module FunzioniComuni


    ''' <summary>
    ''' Rebuilds #TmpAnticipi and sets TotAnticipi to the sum of the rows already marked AntFatt. If
    ''' CfpInte and ContoInte are both empty, the table stays empty, but the grid is still bound to
    ''' it and refreshed.
    ''' </summary>
    Public Sub LeggeAnticipi(ByVal GrigliaAnticipi As GrigliaX, ByVal NuovoDoc As Boolean, ByVal Articolo As String, ByVal CfpInte As String, ByVal ContoInte As String, ByVal TipoRiva As String, ByVal NotaVar As String, ByRef TotAnticipi As Decimal, ByVal db As Mdb)
        Dim Selezione As String
        Dim rs As New Recordset
        Dim TipoRiga As String

        TotAnticipi = 0

        db.CreaTabellaTmp("#TmpAnticipi", New Mdb.TabTemp() {New Mdb.TabTemp("Articolo", GetType(Long), 0),
                                                             New Mdb.TabTemp("ImportoPagato", GetType(Decimal), 0),
                                                             New Mdb.TabTemp("Posi", GetType(Long), 0),
                                                             New Mdb.TabTemp("AntFatt", GetType(Boolean), 0),
                                                             New Mdb.TabTemp("Saldo", GetType(Boolean), 0),
                                                             New Mdb.TabTemp("AspRiga", GetType(Long), 0)})

        Dim RsTmpAnticipi As New Recordset

        ' The rows are cleared before anything else, so advances from an earlier counterparty or
        ' document never mix into this list. This runs even when no counterparty is given, which
        ' empties the grid.
        db.Execute("Delete from #tmpanticipi where 1=1", True)


        ' True when at least one of the two is non-empty. Not (a And b) is not the same as
        ' requiring both to be set.
        If Not (CfpInte = "" And ContoInte = "") Then

            ' The 1=0 filter opens an empty recordset that is used only to AddNew rows into the
            ' temp table.
            RsTmpAnticipi.Open(db, "select * from #tmpanticipi where 1=0", , , , , , , 30)

            Selezione = "SELECT Movimenti.Articolo, Movimenti.Posi, Pagamenti.ArticoloFattPagata, Movimenti.ImpoDare, Movimenti.ImpoAvere, Movimenti.Ant, Movimenti.AntFatt, "
            Selezione = Selezione & " Pagamenti.Saldo "
            Selezione = Selezione & "FROM Movimenti INNER JOIN Pagamenti ON (Movimenti.Posi = Pagamenti.Posi) AND (Movimenti.Articolo = Pagamenti.Articolo) "
            Selezione = Selezione & " where " & Ge.Cw("Movimenti.CFP", "=", CfpInte) & " and " & Ge.Cw("Movimenti.CONTO", "=", ContoInte)
            Selezione = Selezione & " and " & Ge.Cw("Movimenti.Ant", "=", True)

            'vediamo se devo escludere le righe con importo pagato = 0 (es. le righe che in prima nota pagano rit/sq)
            TipoRiga = ""
            ' Picks which side of the movement must be non-zero. A keeps rows with ImpoAvere <> 0,
            ' P keeps rows with ImpoDare <> 0, and NotaVar "1" swaps the side. For example, "03"
            ' gives P, but "03" with NotaVar "1" gives A. Any other TipoRiva leaves TipoRiga
            ' empty, and then no amount filter is added.
            Select Case TipoRiva
                Case "01", "11", "02", "07", "04", "06", "09"
                    If Not NotaVar = "1" Then
                        TipoRiga = "A"
                    Else
                        TipoRiga = "P"
                    End If
                Case "03", "05"
                    If Not NotaVar = "1" Then
                        TipoRiga = "P"
                    Else
                        TipoRiga = "A"
                    End If
            End Select

            If TipoRiga = "A" Then Selezione = Selezione & " and " & Ge.Cw("Movimenti.Impoavere", "<>", 0)
            If TipoRiga = "P" Then Selezione = Selezione & " and " & Ge.Cw("Movimenti.Impodare", "<>", 0)

            'e tutti quelli che pagano l'articolo attuale
            If Not NuovoDoc Then
                ' For an existing document, the list shows advances already linked to this
                ' Articolo plus those not linked to any document (0). A new document sees only the
                ' unlinked ones.
                Selezione = Selezione & " and (" & Ge.Cw("Pagamenti.ArticoloFattPagata", "=", Articolo) & " OR " & Ge.Cw("Pagamenti.ArticoloFattPagata", "=", 0) & " )"
            Else
                Selezione = Selezione & " and " & Ge.Cw("Pagamenti.ArticoloFattPagata", "=", 0)
            End If

            'queste righe vanno scritte nella tabella temporanea
            rs.Open(db, Selezione, , , , , , , 30)

            Do While Not rs.NoMatch

                RsTmpAnticipi.AddNew()
                RsTmpAnticipi.Field("articolo").Value = rs.Field("ARTICOLO").Value
                ' The paid amount is Dare plus Avere. The side filter normally leaves one of them
                ' at zero, so a row with Dare 0 and Avere 250 stores 250.
                RsTmpAnticipi.Field("importopagato").Value = rs.Field("impodare").Value + rs.Field("impoavere").Value
                RsTmpAnticipi.Field("posi").Value = rs.Field("posi").Value
                RsTmpAnticipi.Field("antfatt").Value = rs.Field("antfatt").Value
                RsTmpAnticipi.Field("Saldo").Value = rs.Field("Saldo").Value
                ' Only advances already attributed count toward the starting total. Unattributed
                ' ones are listed but add nothing until the user attaches them.
                If RsTmpAnticipi.Field("ANTFATT").Value = True Then
                    TotAnticipi = TotAnticipi + RsTmpAnticipi.Field("importopagato").Value
                End If
                RsTmpAnticipi.Update()

                rs.MoveNext()

            Loop

            rs.Dispose()
            RsTmpAnticipi.Dispose()

        End If

            ' The grid reads the temp table through an inner join with Articoli, which supplies
            ' the date and NProt. A temp row whose Articolo has no Articoli record does not
            ' appear. The advance's own Articolo is shown as Nreg.
            GrigliaAnticipi.Db = db

            Selezione = "SELECT Articoli.Dt AS Data, #TmpAnticipi.ImportoPagato, #TmpAnticipi.AntFatt, #TmpAnticipi.Saldo, Articoli.NProt, #TmpAnticipi.Articolo AS Nreg, #TmpAnticipi.Posi, #TmpAnticipi.ID, #TmpAnticipi.AspRiga "
            Selezione = Selezione & "FROM #TmpAnticipi INNER JOIN Articoli On #TmpAnticipi.Articolo = Articoli.Articolo"

            GrigliaAnticipi.ZRecordSource = Selezione
            GrigliaAnticipi.McRefresh1()

    End Sub

    ''' <summary>
    ''' Handles a choice on one grid row, found by its temp-table ID. After confirmation it flips
    ''' AntFatt, adjusts TotAnticipi by the advance amount, and refreshes the grid. Only the temp
    ''' table changes; nothing reaches Movimenti or Pagamenti until ScaricaAnticipi runs.
    ''' </summary>
    Public Sub GrigliaAnticipiTrovato(ByVal ID As Long, ByVal TotDaPagare As Decimal, ByRef TotAnticipi As Decimal, ByVal GrigliaAnticipi As GrigliaX, ByVal db As Mdb)
        Dim RsTmpAnticipi As New Recordset

        RsTmpAnticipi.Open(db, "Select * from #tmpanticipi where " & Ge.Cw("id", "=", ID), , , , , , , 30)

        If RsTmpAnticipi.NoMatch Then
            MsgBox("impossibile leggere RsTmpAnticipi")
        Else
            If RsTmpAnticipi.Field("antfatt").Value = False Then
                If MsgBox("Vuoi attribuire l'anticipo a questa fattura?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                    ' An attachment is refused when the advance exceeds what is still unpaid. For
                    ' example, with 1000 to pay and 700 already attached, a 400 advance is more
                    ' than 300 and is rejected, and the total is left unchanged.
                    If RsTmpAnticipi.Field("importopagato").Value > (TotDaPagare - TotAnticipi) Then
                        MsgBox("l'importo dell'anticipo è superiore: impossibile attribuirlo alla fattura", MsgBoxStyle.Information)
                    Else
                        TotAnticipi = TotAnticipi + RsTmpAnticipi.Field("importopagato").Value
                        RsTmpAnticipi.Field("antfatt").Value = True
                        ' TotAnticipi already includes this advance here. Example: 1000 to pay and
                        ' a 400 advance leave 600, which is above 0 and gives Saldo False.
                        If (TotDaPagare - TotAnticipi) > 0 Then
                            RsTmpAnticipi.Field("saldo").Value = False
                        Else
                            RsTmpAnticipi.Field("saldo").Value = True
                        End If
                        RsTmpAnticipi.Update()
                    End If
                End If

            Else

                ' Detaching leaves Saldo as it was in the temp table. ScaricaAnticipi writes Saldo
                ' False to Pagamenti for any row whose AntFatt is false.
                If MsgBox("Non vuoi più attribuire l'anticipo a questa fattura?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                    TotAnticipi = TotAnticipi - RsTmpAnticipi.Field("importopagato").Value
                    RsTmpAnticipi.Field("antfatt").Value = False
                    RsTmpAnticipi.Update()
                End If

            End If

            GrigliaAnticipi.McRefresh1()

        End If

        RsTmpAnticipi.Dispose()

    End Sub

    ''' <summary>
    ''' Saves every temp row. AntFatt goes to the Movimenti row with the same Articolo and Posi. On
    ''' the matching Pagamenti row, it either links ArticoloFattPagata to this invoice's Articolo
    ''' with the row's Saldo, or resets the link to 0 and Saldo to False. It needs the #TmpAnticipi
    ''' built by LeggeAnticipi on the same db.
    ''' </summary>
    Public Sub ScaricaAnticipi(ByVal Articolo As Long, ByVal db As Mdb)
        Dim Posi As Integer
        Dim ArticoloF As Long
        Dim Selezione As String
        Dim rsTmpAnticipi As New Recordset
        Dim rs As Recordset

        rsTmpAnticipi.Open(db, "SELECT * FROM #tmpanticipi", , , , , , , 30)

        Do While Not rsTmpAnticipi.NoMatch
            ArticoloF = CLng(rsTmpAnticipi.Field("articolo").Value)
            Posi = CInt(rsTmpAnticipi.Field("posi").Value)
            Dim _antFatt As Boolean = CBool(rsTmpAnticipi.Field("ANTFATT").Value)
            Dim Saldo = rsTmpAnticipi.Field("Saldo").Value

            ' Both tables are looked up by the advance's own Articolo and Posi from the temp row.
            ' The Articolo parameter is only the invoice being paid.
            Selezione = Ge.Cw("ARTICOLO", ArticoloF) & " AND " & Ge.Cw("POSI", Posi)

            rs = New Recordset

            rs.Open(db, "SELECT * FROM MOVIMENTI WHERE " & Selezione, , , , , , , 30)

            ' When no matching row exists, it is skipped without any message.
            If Not rs.NoMatch Then
                rs.Field("ANTFATT").Value = _antFatt
                rs.Update()
            End If

            rs.Dispose()

            rs = New Recordset

            rs.Open(db, "SELECT * FROM PAGAMENTI WHERE " & Selezione, , , , , , , 30)

            If Not rs.NoMatch Then
                If _antFatt Then
                    rs.Field("ARTICOLOFATTPAGATA").Value = Articolo
                    rs.Field("Saldo").Value = Saldo
                Else
                    rs.Field("ARTICOLOFATTPAGATA").Value = 0
                    rs.Field("Saldo").Value = False
                End If

                rs.Update()
            End If

            rs.Dispose()

            rsTmpAnticipi.MoveNext()
        Loop

        rsTmpAnticipi.Dispose()

    End Sub

    Public Sub CreaMovimentiX_Nuovo(ByVal Riva As String, ByVal Elimina As Boolean, ByVal ImportoR1 As Decimal, ByVal cfpR1 As String, ByVal ContoR1 As String, ByVal CdCR1 As String, ByVal CassaPrevR1 As Boolean,
                                    ByVal ImportoR2 As Decimal, ByVal cfpR2 As String, ByVal ContoR2 As String, ByVal CdCR2 As String, ByVal CassaPrevR2 As Boolean,
                                    ByVal ImportoR3 As Decimal, ByVal cfpR3 As String, ByVal ContoR3 As String, ByVal CdCR3 As String, ByVal CassaPrevR3 As Boolean,
                                    ByVal RitR1A As String, ByVal ImpRitR1A As Decimal, ByVal ContoRitR1A As String, ByVal RitR1B As String, ByVal ImpRitR1B As Decimal, ByVal ContoRitR1B As String, ByVal PaImportoSc As Decimal, ByVal ContoPaImportoSc As String, ByVal TipoRiva As String, ByVal NotaVar As String, ByVal CFPInte As String, ByVal ContoInte As String, ByVal DescrizioneMov As String, ByVal ep As Boolean, ByVal posi As Integer, ByVal TaRigheMov As Recordset, ByVal TaRigheIva As Recordset, ByVal db As Mdb, ByVal Articolo As Long)

        ' Removes the earlier movement rows of this VAT line for this document, so rebuilding does
        ' not duplicate them. When Elimina is True, this deletion plus the call to
        ' CreaRigheIvaCliFor_Nuovo is all that happens.
        db.Execute("delete from movimenti where " & Ge.Cw("posirigaiva", "=", posi) + " And " + Ge.Cw("Articolo", "=", Articolo), True)

        If Not Elimina Then
            ' A counterpart row is written when it has an account or a non-zero amount. Only row 1
            ' passes withholding data; rows 2 and 3 pass zero amounts, so their withholding blocks
            ' are skipped.
            If ContoR1 <> "" Or ImportoR1 <> 0 Then
                CreaRigheContropartiteX_Nuovo(1, cfpR1, ContoR1, ImportoR1, CdCR1, CassaPrevR1, RitR1A, ImpRitR1A, ContoRitR1A, RitR1B, ImpRitR1B, ContoRitR1B, posi, TipoRiva, NotaVar, CFPInte, ContoInte, DescrizioneMov, TaRigheMov, Articolo)
            End If
            If ContoR2 <> "" Or ImportoR2 <> 0 Then
                CreaRigheContropartiteX_Nuovo(2, cfpR2, ContoR2, ImportoR2, CdCR2, CassaPrevR2, "", 0, "", "", 0, "", posi, TipoRiva, NotaVar, CFPInte, ContoInte, DescrizioneMov, TaRigheMov, Articolo)
            End If
            If ContoR3 <> "" Or ImportoR3 <> 0 Then
                CreaRigheContropartiteX_Nuovo(3, cfpR3, ContoR3, ImportoR3, CdCR3, CassaPrevR3, "", 0, "", "", 0, "", posi, TipoRiva, NotaVar, CFPInte, ContoInte, DescrizioneMov, TaRigheMov, Articolo)
            End If
        End If

        ' Runs after the counterpart rows have been added to TaRigheMov, whether or not Elimina is
        ' set.
        CreaRigheIvaCliFor_Nuovo(Riva, TipoRiva, CFPInte, ContoInte, ep, NotaVar, 0, "", TaRigheMov, TaRigheIva, db, Articolo)

    End Sub

    ''' <summary>
    ''' Appends one counterpart row to TaRigheMov, plus one withholding row for each of the A and B
    ''' withholdings whose amount is non-zero. Every row carries the invoice's counterparty as its
    ''' contra account and the Articolo.
    ''' </summary>
    Public Sub CreaRigheContropartiteX_Nuovo(ByVal NRiga As Integer, ByVal cfpR As String, ByVal ContoR As String, ByVal ImportoR As Decimal, ByVal CdCR As String, ByVal CassaPrevR As Boolean, ByVal RitRA As String, ByVal ImpRitRA As Decimal, ByVal ContoRitRA As String, ByVal RitRB As String, ByVal ImpRitRB As Decimal, ByVal ContoRitRB As String, ByVal PosiRigaIva As Long, ByVal TipoRiva As String, ByVal NotaVar As String, ByVal CFPInte As String, ByVal ContoInte As String, ByVal DescrizioneMov As String, ByVal TaRigheMov As Recordset, ByVal Articolo As Long)
        Dim ImpoDare As Decimal
        Dim ImpoAvere As Decimal
        Dim Posi As Long

        TaRigheMov.AddNew()

        ' Encodes the position from the VAT line and the row number. For PosiRigaIva 3 and NRiga
        ' 2, this gives 100003020. The withholding rows below use base 600000000 plus 1 or 2,
        ' giving 600003021 and 600003022, so all three stay distinct.
        Posi = 100000000 + PosiRigaIva * 1000 + NRiga * 10
        TaRigheMov.Field("Posi").Value = Posi
        TaRigheMov.Field("posirigaiva").Value = PosiRigaIva
        TaRigheMov.Field("CFP").Value = cfpR
        TaRigheMov.Field("Conto").Value = ContoR

        ' ImpoDare and ImpoAvere are passed to DareAvereFattureN and then written to the row, so
        ' that call decides the Dare/Avere split from NotaVar, TipoRiva and the "IMP" kind.
        DareAvereFattureN("IMP", NotaVar, ImportoR, TipoRiva, ImpoDare, ImpoAvere)

        TaRigheMov.Field("impodare").Value = ImpoDare
        TaRigheMov.Field("impoavere").Value = ImpoAvere

        TaRigheMov.Field("CdC").Value = CdCR
        TaRigheMov.Field("CassaPrev").Value = CassaPrevR
        'va messo proprio se no nei temporanei risulta null
        TaRigheMov.Field("Rit").Value = ""
        ' Counterpart rows get tiporiga 0 and withholding rows get 3, which tells the two kinds
        ' apart within the same posirigaiva.
        TaRigheMov.Field("tiporiga").Value = 0
        TaRigheMov.Field("descrizione").Value = DescrizioneMov
        TaRigheMov.Field("CFPControp").Value = CFPInte
        TaRigheMov.Field("ContoControp").Value = ContoInte
        TaRigheMov.Field("DiversiControp").Value = True
        TaRigheMov.Field("Articolo").Value = Articolo

        TaRigheMov.Update()

        ' ImpoDare and ImpoAvere are reused here. They are filled again by DareAvereFattureN with
        ' "RIT" before being written, so the counterpart values do not carry over.
        If ImpRitRA <> 0 Then
            TaRigheMov.AddNew()

            ' The last digit 1 marks withholding A under the same VAT line and row number as the
            ' counterpart row above.
            Posi = 600000000 + PosiRigaIva * 1000 + NRiga * 10 + 1
            TaRigheMov.Field("Posi").Value = Posi
            TaRigheMov.Field("posirigaiva").Value = PosiRigaIva
            TaRigheMov.Field("CFP").Value = "P"
            TaRigheMov.Field("Conto").Value = ContoRitRA

            DareAvereFattureN("RIT", NotaVar, ImpRitRA, TipoRiva, ImpoDare, ImpoAvere)

            TaRigheMov.Field("impodare").Value = ImpoDare
            TaRigheMov.Field("impoavere").Value = ImpoAvere
            TaRigheMov.Field("Rit").Value = RitRA
            TaRigheMov.Field("tiporiga").Value = 3
            TaRigheMov.Field("descrizione").Value = DescrizioneMov
            TaRigheMov.Field("CFPControp").Value = CFPInte
            TaRigheMov.Field("ContoControp").Value = ContoInte
            TaRigheMov.Field("DiversiControp").Value = True
            TaRigheMov.Field("Articolo").Value = Articolo
            TaRigheMov.Update()
        End If

        If ImpRitRB <> 0 Then
            TaRigheMov.AddNew()

            ' The last digit 2 marks withholding B, which keeps it apart from withholding A on the
            ' same row.
            Posi = 600000000 + PosiRigaIva * 1000 + NRiga * 10 + 2
            TaRigheMov.Field("Posi").Value = Posi
            TaRigheMov.Field("posirigaiva").Value = PosiRigaIva
            TaRigheMov.Field("CFP").Value = "P"
            TaRigheMov.Field("Conto").Value = ContoRitRB

            DareAvereFattureN("RIT", NotaVar, ImpRitRB, TipoRiva, ImpoDare, ImpoAvere)

            TaRigheMov.Field("impodare").Value = ImpoDare
            TaRigheMov.Field("impoavere").Value = ImpoAvere
            TaRigheMov.Field("Rit").Value = RitRB
            TaRigheMov.Field("tiporiga").Value = 3
            TaRigheMov.Field("descrizione").Value = DescrizioneMov
            TaRigheMov.Field("CFPControp").Value = CFPInte
            TaRigheMov.Field("ContoControp").Value = ContoInte
            TaRigheMov.Field("DiversiControp").Value = True
            TaRigheMov.Field("Articolo").Value = Articolo
            TaRigheMov.Update()
        End If

    End Sub


End Module
