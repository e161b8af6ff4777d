''' <summary>
''' Works out the stock on hand of a product by summing signed movement quantities, both in total
''' and per warehouse code. The constructor builds one grouped query over Q_MovimentiPerProdotto for
''' a date range, with optional product and warehouse filters, and keeps its recordset open.
''' LeggeSituazMag then seeks a product code in that recordset and accumulates its consecutive rows.
''' The recordset is opened once by the constructor and must be read before Dispose releases it.
''' </summary>
Public Class SituazMagCls
    Implements IDisposable


    Private Shared mylogger As Extensions.Logger = Utility.LOGGERINIT.myLogger
    Private Ge As New GeneralCls.GeneralCls
    Private RsCarichiScarichi As New MdbSQL.Recordset
    Private Db As MdbSQL.Mdb
    Private Magx As String
    ''' <summary>
    ''' LeggeSituazMag resets and returns this structure on every call. The returned copy shares the
    ''' same dictionary instance, so a later call clears the per-warehouse figures of an earlier
    ''' result.
    ''' </summary>
    Public SituazMag As SituazMagStruct 'giacenza totale

    Public Structure SituazMagStruct
        Dim Giacenza As Decimal
        Dim GiacenzaPerMag As Dictionary(Of String, Decimal)
    End Structure

    Public Sub New(Dbx As MdbSQL.Mdb, ByVal CodiceRiga As String, ByVal DataInizioMovMag As Date, ByVal AaData As Date, Mag As String)
        Magx = If(Mag, String.Empty)
        Db = Dbx
        SituazMag.Giacenza = 0
        SituazMag.GiacenzaPerMag = New Dictionary(Of String, Decimal)
        ApreRsCarichiScarichi(CodiceRiga, DataInizioMovMag, AaData)
    End Sub
    Private Sub ApreRsCarichiScarichi(CodiceRiga As String, DataInizioMovMag As Date, AaData As Date)

        Dim Sql As String


        Sql = "Select CodiceRiga, Mag, CS, SUM(Quantita) As SommaDiQuantita From Q_MovimentiPerProdotto "
        Sql = Sql & " Where CS <> '' and " & Ge.Cw("DT", ">=", DataInizioMovMag) & " and " & Ge.Cw("DT", "<=", AaData)
        If CodiceRiga <> "" Then
            Sql = Sql & " and " & Ge.Cw("CodiceRiga", "=", CodiceRiga)
        End If
        ' An empty or "*" warehouse adds no Mag condition, so rows for every warehouse are summed.
        If Magx <> "" Then
            If Magx <> "*" Then
                Sql = Sql & " and " & Ge.Cw("Mag", "=", Magx)
            End If
        End If
        Sql = Sql & " Group By CodiceRiga, Mag, CS "

        Sql = Sql & " HAVING (CS <> '') "

        ' This ordering keeps all rows of one CodiceRiga together, which the loop in
        ' LeggeSituazMag relies on to stop at the first row of another code.
        Sql = Sql & " Order by CodiceRiga, Mag"

        RsCarichiScarichi.Open(Db, Sql)


    End Sub

    Public Function LeggeSituazMag(ByVal CodiceRiga As String) As SituazMagStruct
        Dim Mag As String
        Dim SommaDiQuantità As Decimal
        Dim CS As Decimal

        SituazMag.Giacenza = 0

        If SituazMag.GiacenzaPerMag Is Nothing Then
            SituazMag.GiacenzaPerMag = New Dictionary(Of String, Decimal)
        Else
            SituazMag.GiacenzaPerMag.Clear()
        End If

        ' If the code is absent, NoMatch stops the loop at once and both totals stay 0.
        RsCarichiScarichi.Find("CodiceRiga", CodiceRiga)

        Do While RsCarichiScarichi.NoMatch = False AndAlso CStr(RsCarichiScarichi("CodiceRiga").Value) = CodiceRiga
            Mag = If(IsDBNull(RsCarichiScarichi("Mag").Value), "", CStr(RsCarichiScarichi("Mag").Value).Trim())
            SommaDiQuantità = If(IsDBNull(RsCarichiScarichi("SommaDiQuantita").Value), 0, Convert.ToDecimal(RsCarichiScarichi("SommaDiQuantita").Value))
            ' A "C" row adds its sum, any other non-empty CS subtracts it. For example, C=10 and
            ' another CS=4 for the same warehouse give 6.
            CS = If(If(IsDBNull(RsCarichiScarichi("CS").Value), "", CStr(RsCarichiScarichi("CS").Value)) = "C", SommaDiQuantità, -SommaDiQuantità)

            ' A null Mag is stored under the "" key; the key is created at 0 so += has a value to
            ' add to.
            If Not SituazMag.GiacenzaPerMag.ContainsKey(Mag) Then
                SituazMag.GiacenzaPerMag(Mag) = 0
            End If

            SituazMag.GiacenzaPerMag(Mag) += CS
            SituazMag.Giacenza += CS

            RsCarichiScarichi.MoveNext()
        Loop

        Return SituazMag

    End Function

#Region "IDisposable Support"
    Protected Overrides Sub Finalize()
        Dispose(False)
        MyBase.Finalize()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' Only managed disposal is done. Errors raised while releasing the recordset are swallowed.
    ''' </summary>
    Protected Overridable Sub Dispose(disposing As Boolean)
        If disposing Then
            If RsCarichiScarichi IsNot Nothing Then
                Try
                    RsCarichiScarichi.Dispose()
                Catch
                End Try
            End If
            RsCarichiScarichi = Nothing
        End If
    End Sub
#End Region
End Class
