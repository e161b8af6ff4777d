' Computes the quantity still outstanding on customer or supplier orders and offers for products.
' The constructor opens the matching document rows once. LeggeSituazOrdinato then walks one code's
' rows. For each row it checks the delivered quantity and balanced flag in OrdiniScaricati and
' adds the undelivered rest.
Imports MdbSQL
Imports GeneralCls

Public Class SituazOrdinatoCls
    Public Structure SituazOrdinatoStruct
        Dim Ordinato As Decimal
    End Structure
    Public SituazOrdinato As SituazOrdinatoStruct
    Dim Ge As New GeneralCls.GeneralCls
    Dim RsStuazioneOrdini As New Recordset
    Dim Db As Mdb
    Private Shared mylogger As Extensions.Logger = Utility.LOGGERINIT.myLogger
    Sub New(ByVal Dbx As Mdb, ByVal CodiceRiga As String, ByVal CF As String)
        Db = Dbx
        ApreRsStuazioneOrdini(CodiceRiga, CF)
    End Sub
    Private Sub ApreRsStuazioneOrdini(ByVal CodiceRiga As String, ByVal CF As String)
        Dim Sql As String = "Select * from Q_MovimentiPerTipoDoc "
        ' CF picks the side: "C" selects customer orders and offers, "F" selects supplier orders
        ' and offers.
        If CF = "C" Then
            Sql = Sql & " where (" & Ge.Cw("TipologiaDoc", "=", "c-ORD") & " or " & Ge.Cw("TipologiaDoc", "=", "c-OFF") & ") "
        End If
        If CF = "F" Then
            Sql = Sql & " where (" & Ge.Cw("TipologiaDoc", "=", "f-ORD") & " or " & Ge.Cw("TipologiaDoc", "=", "f-OFF") & ") "
        End If
        ' Rows flagged NoOrdImp are excluded from the outstanding total.
        Sql = Sql & " and NoOrdImp<>true "
        If CodiceRiga <> "" Then Sql = Sql & " And " & Ge.Cw("CodiceRiga", "=", CodiceRiga)
        Sql = Sql & " ORDER BY CodiceRiga,TipoDoc, Anno, Nprot, Est, Posi"
        RsStuazioneOrdini.Open(Db, Sql, , , , , , , 30)
    End Sub
    ''' <summary>
    ''' Resets the total first, so a code without order rows returns 0.
    ''' </summary>
    Public Function LeggeSituazOrdinato(ByVal CodiceRiga As String) As SituazOrdinatoStruct
        SituazOrdinato.Ordinato = 0
        RsStuazioneOrdini.Find("Codiceriga", CodiceRiga)
        Do While Not RsStuazioneOrdini.NoMatch AndAlso RsStuazioneOrdini("CodiceRiga").Value = CodiceRiga
            Dim Consegnato As Decimal = 0
            Dim SaldatoCF As Boolean = False
            Dim RsOrdScar As New Recordset
            ' Runs one extra query per order row, matched through the row's NL value.
            RsOrdScar.Open(Db, "Select * from OrdiniScaricati Where " & Ge.Cw("NlordFat", "=", RsStuazioneOrdini("NL").Value), , , , , , , 30)
            If Not RsOrdScar.NoMatch Then
                Consegnato = RsOrdScar("Consegnato").Value
                SaldatoCF = RsOrdScar("aSaldo").Value
            End If
            RsOrdScar.Dispose()
            ' A balanced row adds nothing. Otherwise Quantita 10 with Consegnato 4 adds 6. A row
            ' missing from OrdiniScaricati adds its full quantity.
            If Not SaldatoCF Then
                SituazOrdinato.Ordinato = SituazOrdinato.Ordinato + RsStuazioneOrdini("Quantita").Value - Consegnato
            End If
            RsStuazioneOrdini.MoveNext()
        Loop
        Return SituazOrdinato
    End Function
    Public Overloads Sub Dispose()
        Dispose(True)
    End Sub
    ''' <summary>
    ''' Releases the order result set opened by the constructor.
    ''' </summary>
    Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ' If disposing equals true, dispose all managed
            ' and unmanaged resources.
            RsStuazioneOrdini.Dispose()
        End If
    End Sub
End Class
