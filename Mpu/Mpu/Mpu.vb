' Records a print job as an ordered list of command rows in TaMpu, one row per call, and passes
' that list to an AnteprimaRep form that builds and shows the output. Apri must be called first,
' because it creates TaMpu's columns and stores the opening row. NuovaRiga, FineRiga,
' InizioSezione, FineSezione, StCampo and SaltaRighe each append one row, and FineStampa appends
' the last row and starts the preview. UltimePagineSezioni reads results from the preview, so it
' is meaningful only after FineStampa; LeggeModelli is independent and lists the model names
' stored for a Tipo.
Imports MdbSQL
Imports System.Data.OleDb
Imports GeneralCls
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Text
Imports System.Data.SqlClient

Namespace Mpu
Public Class Mpu
    Private Ge As New GeneralCls.GeneralCls
    Private Ds As New DataSet
    Private TaFoglio As DataTable
    Private TaRighe As DataTable
    Private TaControlli, TaControlli_R, TaIntestazione As DataTable
    Private RigaX As Integer ' Numero di riga al inizio di uno scorrimento pagina
    Private _Apri As String
    Public Tipo As String
    Public NomeModello As String
    Public db As New MdbSQL.Mdb
    Public En As New MdbSQL.Mengine
    Public DbDitta As Object
    Dim _nPrimaPagina As Integer
    Private TitoloFinestra As String = ""
    ''' <summary>
    ''' Command list: Funzione holds the command name and Param1 to Param7 its arguments; the rows
    ''' keep the order of the calls.
    ''' </summary>
    Dim TaMpu As New DataTable("TaMpu")
    Private _Attendere As Boolean
    Public SezioneInCorso As Boolean = False

    ''' <summary>
    ''' One preview form per instance; FineStampa fills and shows it, and UltimePagineSezioni reads
    ''' from it.
    ''' </summary>
    Dim Anteprima As New AnteprimaRep

    Public Sub Apri(ByVal DbDittax As Object, ByVal Tipox As String, ByVal NomeModellox As String, Optional ByVal SelezionaModello As Boolean = False, Optional ByVal nPrimaPagina As Integer = 1, Optional ByVal TitoloFinestraX As String = "", Optional ByVal NumeroCopie As Integer = 1, Optional ByVal Attendere As Boolean = True, Optional NumerazionePagineSezione As Boolean = False)
        _Attendere = Attendere
        If _Attendere = True Then
            Ge.Attendere()
        End If

        DbDitta = DbDittax
        NomeModello = NomeModellox
        Tipo = Tipox
        _nPrimaPagina = nPrimaPagina
        TitoloFinestra = TitoloFinestraX


        ' Because the columns are added here, a second Apri on the same instance would add
        ' duplicate column names and throw.
        TaMpu.Columns.Add("Funzione", GetType(String))
        TaMpu.Columns.Add("Param1", GetType(Object))
        TaMpu.Columns.Add("Param2", GetType(Object))
        TaMpu.Columns.Add("Param3", GetType(Object))
        TaMpu.Columns.Add("Param4", GetType(Object))
        TaMpu.Columns.Add("Param5", GetType(Object))
        TaMpu.Columns.Add("Param6", GetType(Object))
        TaMpu.Columns.Add("Param7", GetType(Object))

        ' The eight values fill Funzione and Param1 to Param7 in order; SelezionaModello is not
        ' stored.
        TaMpu.Rows.Add({"Apri", DbDittax, Tipox, NomeModellox, nPrimaPagina, TitoloFinestraX, NumeroCopie, NumerazionePagineSezione})


    End Sub

    Public Sub NuovaRiga()
        ' Param6 and Param7 are not given and keep their column default, DBNull.
        TaMpu.Rows.Add({"NuovaRiga", "", "", "", "", ""})
    End Sub
    Public Sub FineRiga()
        TaMpu.Rows.Add({"FineRiga", "", "", "", "", ""})
    End Sub
    Public Sub InizioSezione(Optional ByVal nPagineDaSommareAsezione As Decimal = 1)
        TaMpu.Rows.Add({"InizioSezione", nPagineDaSommareAsezione, "", "", "", ""})
        ' The row carries nPagineDaSommareAsezione in Param1; SezioneInCorso only shows whether
        ' the last section call was InizioSezione.
        SezioneInCorso = True
    End Sub
    Public Sub FineSezione()
        TaMpu.Rows.Add({"FineSezione", "", "", "", "", ""})
        SezioneInCorso = False
    End Sub
    Public Function StCampo(ByVal NomeCampo As String, ByVal Valore As Object, Optional ByVal Maschera As String = "")
        TaMpu.Rows.Add({"StCampo", NomeCampo, Valore, Maschera, "", ""})

    End Function
    Public Function FineStampa(Optional ByVal ShowDialogX As Boolean = False, Optional ByVal ValoreIMM As String = "", Optional ByVal PercorsoIMM As String = "") As Integer
        TaMpu.Rows.Add({"FineStampa", ValoreIMM, PercorsoIMM, "", "", ""})

        Anteprima.Text = TitoloFinestra

        Anteprima.TaMpu = TaMpu
        If _Attendere = True Then
            Ge.Attendere()
        End If


        ' When Init reports failure, nothing is shown and 0 is returned.
        If Anteprima.Init() = False Then Return 0

        If ShowDialogX = True Then
            Anteprima.ShowDialog()
        Else
            Anteprima.Show()
            Anteprima.BringToFront()
        End If

        ' Converts the preview's last page to the caller's numbering: 5 pages starting at page 3
        ' give 7.
        Return Anteprima.UltPagina + _nPrimaPagina - 1
    End Function

    Public Function UltimePagineSezioni() As Integer()
        Return Anteprima.MpuAnte.UltPagSezioni
    End Function

    Public Sub SaltaRighe(Optional ByVal RigheSeparazione As Integer = 10)
        TaMpu.Rows.Add({"SaltaRighe", RigheSeparazione, "", "", "", ""})

    End Sub

    Public Function LeggeModelli(ByVal DbDitta As Object, ByVal Tipo As String) As String()
        Dim R As MdbSQL.Recordset
        Dim Modelli() As String
        Dim Appo As Integer = 0

        ' DbDitta is late bound here and must expose MpuStrConn; the parameter hides the field of
        ' the same name.
        db.Open(En, DbDitta.MpuStrConn)
        Try
        R = New MdbSQL.Recordset


        ' Quotes in Tipo are doubled so the value stays inside the SQL string literal, and
        ' grouping by Tipo and Nome returns each name once.
        R.Open(db, "SELECT McrModelli.Tipo, McrModelli.Nome FROM McrModelli GROUP BY McrModelli.Tipo, McrModelli.Nome HAVING McrModelli.Tipo" & "='" & Replace(Tipo, "'", "''") & "'", False, "", Nothing, False, False, Nothing, 30)


        R.MoveFirst()
        If R.NoMatch = False Then
            Do Until R.NoMatch
                ' The array grows by one element per record; with no records it stays Nothing, and
                ' Nothing is returned.
                ReDim Preserve Modelli(Appo)
                Modelli(Appo) = R.Field("Nome").Value
                R.MoveNext()
                Appo = Appo + 1
            Loop

        End If

        Finally
            ' The Finally block disposes the recordset and closes the connection even when the
            ' query or the reading fails.
            If R IsNot Nothing AndAlso R.Name <> "" Then R.Dispose()
            db.mClose()
        End Try

        Return Modelli
    End Function

End Class
End Namespace
