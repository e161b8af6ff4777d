' Computes cost and price figures for products from the Q_MovimentiPerProdotto movements between
' two dates. The constructor runs three queries once: per-code sums of quantity and amount for
' each CS kind, and the movements on the latest 'C' date and on the latest 'S' date for each code.
' LeggeSituazCosti then looks up one code in those result sets. It returns average cost and price,
' plus last cost and price with their dates and discounts applied. Dispose releases the three
' result sets.
Imports MdbSQL
Imports GeneralCls
Public Class SituazCostiCls
    ''' <summary>
    ''' Shared buffer that every LeggeSituazCosti call overwrites; because it is a structure, the
    ''' caller receives a copy.
    ''' </summary>
    Public SituazCosti As SituazCostiStruct
    Public Structure SituazCostiStruct
        Dim Giacenza As Decimal
        Dim CostoUltimoConSconti As String
        Dim CostoUltimo As Decimal
        Dim CostoMedio As Decimal
        Dim PrezzoUltimoConSconti As String
        Dim DataPrezzoUltimo As Date
        Dim DataCostoUltimo As Date
        Dim PrezzoUltimo As Decimal
        Dim PrezzoMedio As Decimal
    End Structure
    Dim Ge As New GeneralCls.GeneralCls
    Dim RsMedio As New Recordset
    Dim RsCU As New Recordset
    Dim RsPU As New Recordset
    Dim Db As Mdb
    Private Shared mylogger As Extensions.Logger = Utility.LOGGERINIT.myLogger
    ''' <summary>
    ''' Passing an empty CodiceRiga loads every product, so LeggeSituazCosti can then be called for
    ''' any code without querying again.
    ''' </summary>
    Sub New(ByVal Dbx As Mdb, ByVal CodiceRiga As String, ByVal DataInizioMovMag As Date, ByVal AaData As Date)
        Db = Dbx
        ApreRsXX(CodiceRiga, DataInizioMovMag, AaData)
    End Sub
    Private Sub ApreRsXX(ByVal CodiceRiga As String, ByVal DataInizioMovMag As Date, ByVal AaData As Date)
        ' Grouping by CS gives each code one sum row for 'C' movements and one for 'S' movements,
        ' which become average cost and average price.
        Dim Sql As String = "Select CodiceRiga, CS, NoVal, SUM(Quantita) As SommaDiQuantita, SUM(Importo) As SommaDiImporto From Q_MovimentiPerProdotto "
        Sql = Sql & " Where CS <> '' and NoVal = 0 and " & Ge.Cw("DT", ">=", DataInizioMovMag) & " and " & Ge.Cw("DT", "<=", AaData)
        If CodiceRiga <> "" Then
            Sql = Sql & " and " & Ge.Cw("CodiceRiga", "=", CodiceRiga)
        End If
        Sql = Sql & " GROUP BY CodiceRiga, CS, NoVal"
        Sql = Sql & " ORDER By CodiceRiga"
        ' Ordering by CodiceRiga keeps a code's rows adjacent, which the loop in LeggeSituazCosti
        ' needs to read them in sequence.
        RsMedio.Open(Db, Sql, , , , , , , 30)

        ' The correlated subquery finds each code's latest 'C' date in the range. The outer filter
        ' repeats the conditions so only 'C' rows on that date are returned.
        Sql = "Select CodiceRiga, Dt, Prezzo, sc1, sc2, sc3, Importo, nl From dbo.Q_MovimentiPerProdotto Where (Dt ="
        Sql = Sql & "     (Select Max(Dt) As MaxDiDt From dbo.Q_MovimentiPerProdotto AS Q_MovimentiPerProdotto_1 "
        Sql = Sql & "      Where CS = 'C' AND NoVal = 0 and " & Ge.Cw("DT", ">=", DataInizioMovMag) & " and " & Ge.Cw("DT", "<=", AaData)
        Sql = Sql & " and Q_MovimentiPerProdotto_1.CodiceRiga = dbo.Q_MovimentiPerProdotto.CodiceRiga"
        If CodiceRiga <> "" Then
            Sql = Sql & " and " & Ge.Cw("CodiceRiga", "=", CodiceRiga)
        End If
        Sql = Sql & "         ))"
        Sql = Sql & " And  CS = 'C' AND NoVal = 0 and " & Ge.Cw("DT", ">=", DataInizioMovMag) & " and " & Ge.Cw("DT", "<=", AaData)
        If CodiceRiga <> "" Then
            Sql = Sql & " and " & Ge.Cw("CodiceRiga", "=", CodiceRiga)
        End If
        Sql = Sql & " ORDER By CodiceRiga"
        RsCU.Open(Db, Sql, , , , , , , 30)

        ' Same as the last-cost query, but for 'S' movements, giving the last sale price.
        Sql = "Select CodiceRiga, Dt, Prezzo, sc1, sc2, sc3, Importo, nl From dbo.Q_MovimentiPerProdotto Where (Dt ="
        Sql = Sql & "     (Select Max(Dt) As MaxDiDt From dbo.Q_MovimentiPerProdotto AS Q_MovimentiPerProdotto_1 "
        Sql = Sql & "      Where CS = 'S' AND NoVal = 0 and " & Ge.Cw("DT", ">=", DataInizioMovMag) & " and " & Ge.Cw("DT", "<=", AaData)
        Sql = Sql & " and Q_MovimentiPerProdotto_1.CodiceRiga = dbo.Q_MovimentiPerProdotto.CodiceRiga"
        If CodiceRiga <> "" Then
            Sql = Sql & " and " & Ge.Cw("CodiceRiga", "=", CodiceRiga)
        End If
        Sql = Sql & "))"
        Sql = Sql & " And  CS = 'S' AND NoVal = 0 and " & Ge.Cw("DT", ">=", DataInizioMovMag) & " and " & Ge.Cw("DT", "<=", AaData)
        If CodiceRiga <> "" Then
            Sql = Sql & " and " & Ge.Cw("CodiceRiga", "=", CodiceRiga)
        End If
        Sql = Sql & " ORDER By CodiceRiga"
        RsPU.Open(Db, Sql, , , , , , , 30)
    End Sub
    ''' <summary>
    ''' Resets each figure before the lookup, so a code with no movements returns zeros and the
    ''' 1/1/1980 placeholder dates instead of values left from a previous code.
    ''' </summary>
    Public Function LeggeSituazCosti(ByVal CodiceRiga As String) As SituazCostiStruct

        SituazCosti.CostoMedio = 0
        SituazCosti.PrezzoMedio = 0
        RsMedio.Find("Codiceriga", CodiceRiga)
        ' Stops at the first row with a different code, which depends on the ORDER BY above.
        Do While Not RsMedio.NoMatch And RsMedio("CodiceRiga").Value = CodiceRiga
            ' A zero quantity sum is skipped and leaves the average at 0, avoiding a division by
            ' zero.
            If RsMedio("CS").Value = "C" And RsMedio("SommaDiQuantita").Value <> 0 Then
                SituazCosti.CostoMedio = RsMedio("SommaDiImporto").Value / RsMedio("SommaDiQuantita").Value
            End If
            If RsMedio("CS").Value = "S" And RsMedio("SommaDiQuantita").Value <> 0 Then
                SituazCosti.PrezzoMedio = RsMedio("SommaDiImporto").Value / RsMedio("SommaDiQuantita").Value
            End If
            RsMedio.MoveNext()
        Loop

        RsCU.Find("Codiceriga", CodiceRiga)
        SituazCosti.CostoUltimo = 0
        SituazCosti.CostoUltimoConSconti = ""
        SituazCosti.DataCostoUltimo = #1/1/1980#
        ' Only the first row found is used, even if several 'C' movements share the latest date.
        If Not RsCU.NoMatch And RsCU("CodiceRiga").Value = CodiceRiga Then
            SituazCosti.CostoUltimo = RsCU("Prezzo").Value
            SituazCosti.DataCostoUltimo = RsCU("dt").Value
            ' Without discounts, the "con sconti" text stays empty and the list price is the net
            ' cost.
            If RsCU("Sc1").Value = 0 And RsCU("Sc2").Value = 0 And RsCU("Sc3").Value = 0 Then
                SituazCosti.CostoUltimoConSconti = ""
            Else
                SituazCosti.CostoUltimoConSconti = Format$(SituazCosti.CostoUltimo, "###,###,##0.00") & " sc%" & FunzioniComuni.StringaSconti(RsCU, Db)
                ' Discounts are applied in cascade, each on the already reduced value: Prezzo 100
                ' with Sc1 10 and Sc2 5 gives 90, then 85.5. The text built above keeps the gross
                ' price.
                SituazCosti.CostoUltimo = SituazCosti.CostoUltimo - ((SituazCosti.CostoUltimo * RsCU("Sc1").Value) / 100)
                SituazCosti.CostoUltimo = SituazCosti.CostoUltimo - ((SituazCosti.CostoUltimo * RsCU("Sc2").Value) / 100)
                SituazCosti.CostoUltimo = SituazCosti.CostoUltimo - ((SituazCosti.CostoUltimo * RsCU("Sc3").Value) / 100)
            End If
        End If

        SituazCosti.PrezzoUltimo = 0
        SituazCosti.PrezzoUltimoConSconti = ""
        SituazCosti.DataPrezzoUltimo = #1/1/1980#
        ' Mirrors the last-cost logic for the latest 'S' movement.
        RsPU.Find("Codiceriga", CodiceRiga)
        If Not RsPU.NoMatch And RsPU("CodiceRiga").Value = CodiceRiga Then
            SituazCosti.PrezzoUltimo = RsPU("Prezzo").Value
            SituazCosti.DataPrezzoUltimo = RsPU("dt").Value
            If RsPU("Sc1").Value = 0 And RsPU("Sc2").Value = 0 And RsPU("Sc3").Value = 0 Then
                SituazCosti.PrezzoUltimoConSconti = ""
            Else
                SituazCosti.PrezzoUltimoConSconti = Format$(SituazCosti.PrezzoUltimo, "###,###,##0.00") & " sc%" & FunzioniComuni.StringaSconti(RsPU, Db)
                SituazCosti.PrezzoUltimo = SituazCosti.PrezzoUltimo - ((SituazCosti.PrezzoUltimo * RsPU("Sc1").Value) / 100)
                SituazCosti.PrezzoUltimo = SituazCosti.PrezzoUltimo - ((SituazCosti.PrezzoUltimo * RsPU("Sc2").Value) / 100)
                SituazCosti.PrezzoUltimo = SituazCosti.PrezzoUltimo - ((SituazCosti.PrezzoUltimo * RsPU("Sc3").Value) / 100)
            End If
        End If
        Return SituazCosti

    End Function

    Public Overloads Sub Dispose()
        Dispose(True)
    End Sub

    ''' <summary>
    ''' Releases the three result sets opened by the constructor.
    ''' </summary>
    Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ' If disposing equals true, dispose all managed
            ' and unmanaged resources.
            RsMedio.Dispose()
            RsCU.Dispose()
            RsPU.Dispose()
        End If
    End Sub
End Class
