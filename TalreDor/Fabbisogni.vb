Imports MdbSQL

''' <summary>
''' Requirements from the open customer orders (Start menu: report magazzino > calcolo fabbisogni).
''' The quantity still to deliver of every product (SituazOrdinatoCls, customers) is exploded through
''' its bill of materials (DB_r): at the first level, or down to the components that have no bill of
''' their own. A product without a bill is required as itself. Each required code is set against its
''' stock in the period (SituazMagCls) and what is on order from suppliers.
''' </summary>
Public Class Fabbisogni
    Private EN As New MdbSQL.Mengine
    Private db As New MdbSQL.Mdb
    Private Ge As New GeneralCls.GeneralCls
    Private Shared myLogger As Extensions.Logger = Utility.LOGGERINIT.myLogger

    Private Sub Fabbisogni_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        db.Open(EN, FunzioniComuni.DbDitta.StrConn, Start, Me, Nothing, False, False)
        Ge.SettaDbSuTuttiGliRt(Me, db)
        Dim DataInizio As Date = DataInizioMovMag.Value
        Dim DaData As Date = DataInizioMovMag.Value
        Dim AData As Date = AaData.Value
        RestPrimaEdUltimaDataMovMag(DataInizio, DaData, AData, "CS", db)
        DataInizioMovMag.Value = DataInizio
        AaData.Value = AData
        CkEsplodoLivelli.Checked = True
    End Sub

    Private Sub Fabbisogni_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        db.mClose()
    End Sub

    Private Sub pCalcola_Click(sender As Object, e As EventArgs) Handles pCalcola.Click
        Cursor = Cursors.WaitCursor
        GrigliaFabbisogni.DataSource = CalcolaFabbisogni(db, DataInizioMovMag.Value, AaData.Value, CkEsplodoLivelli.Checked)
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' One row per required code, in code order: Codice, Descrizione, UM, Fabbisogno, Giacenza,
    ''' OrdinatoFor, Disponibile (stock + on order from suppliers - requirement) and DaOrdinare (what
    ''' is missing, 0 when the availability covers it).
    ''' </summary>
    Public Function CalcolaFabbisogni(ByVal Dbx As Mdb, ByVal DaData As Date, ByVal AData As Date, ByVal TuttiILivelli As Boolean) As DataTable
        ' Products and bill of materials are read once; the explosion runs in memory.
        Dim Descrizioni As New Dictionary(Of String, String())
        Dim NoMovMag As New Dictionary(Of String, Boolean)
        Dim Prodotti As New List(Of String)
        Dim rs As New Recordset
        rs.Open(Dbx, "Select Cod, Descrizione, Um, NoMovMag from CodiciRiga order by Cod", False, "", Nothing, False, False, Nothing, 30)
        Do While Not rs.NoMatch
            Dim Cod As String = rs.Field("Cod").Value
            Prodotti.Add(Cod)
            Descrizioni(Cod) = New String() {rs.Field("Descrizione").Value, rs.Field("Um").Value}
            NoMovMag(Cod) = rs.Field("NoMovMag").Value
            rs.MoveNext()
        Loop
        rs.Dispose()

        Dim Distinta As New Dictionary(Of String, List(Of KeyValuePair(Of String, Decimal)))
        rs = New Recordset
        rs.Open(Dbx, "Select CodPadre, CodFiglio, QuantitaDB from DB_r order by CodPadre, Posi", False, "", Nothing, False, False, Nothing, 30)
        Do While Not rs.NoMatch
            Dim Padre As String = rs.Field("CodPadre").Value
            If Not Distinta.ContainsKey(Padre) Then Distinta(Padre) = New List(Of KeyValuePair(Of String, Decimal))
            Distinta(Padre).Add(New KeyValuePair(Of String, Decimal)(rs.Field("CodFiglio").Value, rs.Field("QuantitaDB").Value))
            rs.MoveNext()
        Loop
        rs.Dispose()

        ' Quantity still to deliver on customer orders, exploded into the required codes.
        Dim Fabbisogno As New SortedDictionary(Of String, Decimal)
        Dim SitOrdinatoCli As New SituazOrdinatoCls(Dbx, "", "C")
        For Each Cod As String In Prodotti
            Dim Ordinato As Decimal = SitOrdinatoCli.LeggeSituazOrdinato(Cod).Ordinato
            If Ordinato <= 0 Then Continue For
            If Distinta.ContainsKey(Cod) Then
                Esplode(Cod, Ordinato, 1, TuttiILivelli, Distinta, Fabbisogno)
            Else
                Aggiunge(Fabbisogno, Cod, Ordinato)
            End If
        Next
        SitOrdinatoCli.Dispose()

        Dim Ris As New DataTable
        Ris.Columns.Add("Codice", GetType(String))
        Ris.Columns.Add("Descrizione", GetType(String))
        Ris.Columns.Add("UM", GetType(String))
        Ris.Columns.Add("Fabbisogno", GetType(Decimal))
        Ris.Columns.Add("Giacenza", GetType(Decimal))
        Ris.Columns.Add("OrdinatoFor", GetType(Decimal))
        Ris.Columns.Add("Disponibile", GetType(Decimal))
        Ris.Columns.Add("DaOrdinare", GetType(Decimal))

        Dim SitMag As New SituazMagCls(Dbx, "", DaData, AData, "")
        Dim SitOrdinatoFor As New SituazOrdinatoCls(Dbx, "", "F")
        For Each Riga As KeyValuePair(Of String, Decimal) In Fabbisogno
            Dim Giacenza As Decimal = 0
            Dim OrdinatoFor As Decimal = 0
            ' Products kept out of stock movements have no stock and no supplier orders to count.
            If Not (NoMovMag.ContainsKey(Riga.Key) AndAlso NoMovMag(Riga.Key)) Then
                Giacenza = SitMag.LeggeSituazMag(Riga.Key).Giacenza
                OrdinatoFor = SitOrdinatoFor.LeggeSituazOrdinato(Riga.Key).Ordinato
            End If
            Dim Disponibile As Decimal = Giacenza + OrdinatoFor - Riga.Value
            Dim Descr() As String = New String() {"", ""}
            If Descrizioni.ContainsKey(Riga.Key) Then Descr = Descrizioni(Riga.Key)
            Ris.Rows.Add(Riga.Key, Descr(0), Descr(1), Riga.Value, Giacenza, OrdinatoFor, Disponibile, If(Disponibile < 0, -Disponibile, 0D))
        Next
        SitMag.Dispose()
        SitOrdinatoFor.Dispose()
        Return Ris
    End Function

    ''' <summary>
    ''' Adds the components of Cod for Quantita pieces. With TuttiILivelli a component that has its own
    ''' bill is exploded in turn instead of being counted; the depth stops at 20, as in zCodiciRiga,
    ''' since a product that contains itself would never end.
    ''' </summary>
    Private Sub Esplode(ByVal Cod As String, ByVal Quantita As Decimal, ByVal Livello As Integer, ByVal TuttiILivelli As Boolean,
                        ByVal Distinta As Dictionary(Of String, List(Of KeyValuePair(Of String, Decimal))), ByVal Fabbisogno As SortedDictionary(Of String, Decimal))
        For Each Componente As KeyValuePair(Of String, Decimal) In Distinta(Cod)
            Dim Q As Decimal = Quantita * Componente.Value
            If TuttiILivelli AndAlso Distinta.ContainsKey(Componente.Key) Then
                If Livello = 20 Then
                    MsgBox("troppi livelli di DB (potrebbe esitere un prodotto che contiene se stesso)")
                    Aggiunge(Fabbisogno, Componente.Key, Q)
                Else
                    Esplode(Componente.Key, Q, Livello + 1, TuttiILivelli, Distinta, Fabbisogno)
                End If
            Else
                Aggiunge(Fabbisogno, Componente.Key, Q)
            End If
        Next
    End Sub

    Private Sub Aggiunge(ByVal Fabbisogno As SortedDictionary(Of String, Decimal), ByVal Cod As String, ByVal Quantita As Decimal)
        If Fabbisogno.ContainsKey(Cod) Then
            Fabbisogno(Cod) += Quantita
        Else
            Fabbisogno(Cod) = Quantita
        End If
    End Sub

End Class
