' Helpers for a form that builds RiBa batches from open due dates. Wherex is the shared filter: it
' selects the due dates, and AlmenoUnaScadenzaSelezionata narrows it to the rows marked as
' selected. InserisceInTmpRiba copies a prepared due date into a temporary recordset that the
' caller owns. The padding, zero-fill, date and amount formatters turn values into fixed-width or
' ISO-style text. A file can be stored as bytes against a payment registration.
Imports System.Data.OleDb
Imports System.IO
Imports System.Web
Imports System.Xml.Serialization
Imports Newtonsoft.Json
Imports ConfrDb

Partial Public Class WinRibaNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds one row to the recordset the caller has already opened, then commits it with Update.
    ''' Parameters map to columns by name, not by position: AP is written to "ap" after the link
    ''' fields.
    ''' </summary>
    Private Sub InserisceInTmpRiba(Cfp As String, Conto As String, Nome As String, Piva As String, CodFisc As String, Localita As String, IdPaese As String, T As String, Tipo As String, Ndoc As String, DtDoc As Date, DataScad As Date, AP As String, Importo As Decimal, EstremiFatture As String, Iban As String, Banca As String, PaCup As String, PaCig As String, NL As Long, Nl_Raggr As String, Nreg As Long, Nreg_Raggr As String, RsTmpRiba As MdbSQL.Recordset)
        RsTmpRiba.AddNew()
        RsTmpRiba.Field("Cfp").Value = Cfp
        RsTmpRiba.Field("Conto").Value = Conto
        RsTmpRiba.Field("Nome").Value = Nome
        RsTmpRiba.Field("Piva").Value = Piva
        RsTmpRiba.Field("CodFisc").Value = CodFisc
        RsTmpRiba.Field("Localita").Value = Localita
        RsTmpRiba.Field("IdPaese").Value = IdPaese
        RsTmpRiba.Field("T").Value = T
        RsTmpRiba.Field("Tipo").Value = Tipo
        RsTmpRiba.Field("NDoc").Value = Ndoc
        RsTmpRiba.Field("DtDoc").Value = DtDoc
        RsTmpRiba.Field("DataScad").Value = DataScad
        RsTmpRiba.Field("Importo").Value = Importo
        RsTmpRiba.Field("Estremi").Value = EstremiFatture
        RsTmpRiba.Field("Iban").Value = Iban
        RsTmpRiba.Field("Banca").Value = Banca
        RsTmpRiba.Field("PaCup").Value = PaCup
        RsTmpRiba.Field("PaCig").Value = PaCig
        RsTmpRiba.Field("nl").Value = NL
        RsTmpRiba.Field("nl_raggr").Value = Nl_Raggr
        RsTmpRiba.Field("ap").Value = AP
        RsTmpRiba.Field("nreg").Value = Nreg
        RsTmpRiba.Field("nreg_raggr").Value = Nreg_Raggr
        RsTmpRiba.Update()
    End Sub


    ''' <summary>
    ''' The clause starts with a space and with WHERE, so callers can append further conditions with
    ''' " and ". Both branches keep only unpaid rows whose due date lies between the two pickers,
    ''' bounds included. With OptRiba checked, the filter takes type '03' with AP='A'. Otherwise it
    ''' takes the other types with AP='P'.
    ''' </summary>
    Private Function Wherex() As String
        Dim Wx As String
        If OptRiba.Checked Then
            Wx = " WHERE T='03' AND " & Ge.Cw("AP", "=", "A") & " AND " & Ge.Cw("SALDO", "=", False) & " AND " & Ge.Cw("DataScad", ">=", DaDataSc.Value) & " AND " & Ge.Cw("DataScad", "<=", AaDataSc.Value)
        Else
            Wx = " WHERE T<>'03' AND " & Ge.Cw("SALDO", "=", False) & " AND " & Ge.Cw("DataScad", ">=", DaDataSc.Value) & " AND " & Ge.Cw("DataScad", "<=", AaDataSc.Value)
            Wx = Wx & " AND " & Ge.Cw("AP", "=", "P")
        End If
        Return Wx
    End Function


    ''' <summary>
    ''' This is true when the query finds at least one row that Wherex accepts and that has
    ''' selezionato set to 'X'.
    ''' </summary>
    Private Function AlmenoUnaScadenzaSelezionata() As Boolean
        Dim dbRs As New MdbSQL.Recordset
        Dim ok As Boolean = False
        dbRs.Open(db, "select * from R_zScadenzePerDistintaRiba " & Wherex() & " and " & Ge.Cw("selezionato", "=", "X"))
        If dbRs.NoMatch = False Then ok = True
        dbRs.Dispose()
        Return ok
    End Function

    Private Function DataLong(mydate As Date) As String
        Return Format(mydate, "yyyy-MM-dd")
    End Function

    Private Function DataIso(mydate As Date) As String
        ' Writes a local timestamp and always adds the offset text +01:00, whatever the date.
        Return Format(mydate, "yyyy-MM-dd\THH:mm:ss") & "+01:00"
    End Function

    Private Function X(StringaPrec As String, stringa As String) As String
        Dim Stringa_ As String = ""
        Stringa_ = StringaPrec & stringa
        Return Stringa_
    End Function


    ''' <summary>
    ''' Str puts a space or a minus before the digits, and Mid from position 2 drops it. Example:
    ''' -42 with Lun 6 and segno -1 gives "42". Lun drops to 5 to leave room for the sign. The text
    ''' is zero-padded to 5 digits and "-" is added at the end, for 6 characters in all. When the
    ''' value is too long, its leftmost digits are kept.
    ''' </summary>
    Private Function ZeriaSX1(Numero As Double, Lun As Integer, segno As Integer, Descr As String) As String
        'segno = -1 tiene conto del segno-
        'segno diverso da -1 non tiene conto del segno-
        'Esempio ZeriaSX(100,6) restituisce stringa 000100
        Dim app As String = Mid(Str(Numero), 2, 20)
        If segno = -1 Then Lun = Lun - 1
        If app.Length > Lun Then
            MsgBox("dato numerico " & Descr & " " & Str(Numero) & " più lungo di" & Str(Lun) & " verrà troncato")
            app = Mid(app, 1, Lun)
        End If
        If app.Length < Lun Then
            app = Ge.RiempieDiZeriSx(CLng(app), Lun)
        End If
        If segno = -1 Then
            If Numero < 0 Then
                app = app & "-"
            Else
                app = app & "+"
            End If
        End If
        Return app
    End Function

    ''' <summary>
    ''' Removes trailing spaces only. If the input is empty or all spaces, i ends at 0 and the
    ''' result is "".
    ''' </summary>
    Private Function togliespazi(stringa As Object) As String
        Dim ret As String = CStr(stringa)
        Dim i As Integer
        For i = Len(stringa) To 1 Step -1
            If Mid(CStr(stringa), i, 1) <> " " Then Exit For
        Next i
        ret = Mid(CStr(stringa), 1, i)
        Return ret
    End Function

    ''' <summary>
    ''' Trailing spaces are removed first. Text that is too long is cut to Lun with a warning, and
    ''' empty text raises a warning unless Segnalo is False. The result is always exactly Lun
    ''' characters wide.
    ''' </summary>
    Private Function SpaziaDX1(s As Object, Lun As Integer, Descr As String, Optional Segnalo As Boolean = True) As String
        'Esempio SpaziaDx("a",3) restituisce stringa "a  "
        Dim app As String = togliespazi(s)
        If Len(app) > Lun Then
            MsgBox("dato : " & Descr & vbLf & app & vbLf & " più lungo di" & Str(Lun) & " verrà troncato")
            app = Mid(app, 1, Lun)
        End If
        If Len(app) = 0 Then
            If Segnalo = True Then
                MsgBox("dato : " & Descr & vbLf & app & vbLf & " mancante ")
            End If
            app = Mid(app, 1, Lun)
        End If
        If Len(app) < Lun Then
            app = app & Space(Lun - Len(app))
        End If
        Return app
    End Function

    ''' <summary>
    ''' Works like SpaziaDX1 but shows no messages. For example, ("ab", 4) gives "ab  ", and
    ''' ("abcdef", 4) gives "abcd".
    ''' </summary>
    Function creaspazisetroppocorta(stringa As String, ByVal n As Integer) As String
        Dim sp As String = " "
        Dim indice As Integer
        If stringa.Length <= n Then
            For indice = 0 To n - stringa.Length - 1
                stringa = stringa + sp
            Next
        Else
            stringa = stringa.Substring(0, n)
        End If
        Return stringa
    End Function

    ''' <summary>
    ''' Only pads and never cuts: (42, 5) gives "00042", and a number longer than nmax is returned
    ''' unchanged.
    ''' </summary>
    Function inseriscizeriprimadelnumero(n As Long, nmax As Integer) As String
        'inserisce degli zeri all'inizio del numero n finchè nn arriva alle nmax cifre 
        'serve per poter generare riferimenti di 17 caratteri
        Dim stringa As String = n.ToString
        Dim s = stringa.Length
        For i = 0 To nmax - s - 1
            stringa = 0 & stringa
        Next
        Return stringa
    End Function


    Private Sub AllegoDistinta_zLeave(Valore As Object, ValorePrec As Object) Handles AllegoDistinta.zLeave
        ' Saves the control's numeric value as a setting, under section WinRiba and key
        ' AllegoDistinta, each time the focus leaves it.
        Ge.WriteINIfile(db, "WinRiba", "AllegoDistinta", CStr(Val(AllegoDistinta.Value)))
    End Sub

    ''' <summary>
    ''' Any failure, such as an unreadable file or a database error, is shown in a message box and
    ''' not rethrown. The Finally block releases the recordset in every case.
    ''' </summary>
    Public Sub ArcodocSalvaSpecialePerRiBa(ID As Long, Nome_e_persorso_FilePdf As String)
        Dim dbRs As New MdbSQL.Recordset
        Try

            dbRs.Open(db, "select * from ByteArcDoc where 1=1")
            dbRs.AddNew()
            dbRs.Field("Tipo").Value = "RegistrazioniPagamento"
            dbRs.Field("IdTipo").Value = ID
            Dim f() As Byte = File.ReadAllBytes(Nome_e_persorso_FilePdf)
            dbRs.Field("ByteArcDoc").Value = f
            dbRs.Update()
        Catch ex As Exception
            MsgBox("Impossibile allegare file " & Nome_e_persorso_FilePdf & vbCrLf & ex.Message)
        Finally
            dbRs.Dispose()
        End Try
    End Sub
    Private Function FormattaNumeroConDueDecimaliSeparatiDaPunto(Importo As Decimal) As String
        ' Format uses the culture's decimal separator, and "0.00" has no grouping. Example: 1234.5
        ' becomes "1234,50" on a comma culture, and then "1234.50".
        Return Format(Importo, "0.00").Replace(",", ".")
    End Function
    Private Sub pAvantiInsMan_Click(sender As Object, e As EventArgs) Handles pAvantiInsMan.Click
        ' Runs the same handler as the pAvanti2 button.
        pAvanti2.PerformClick()
    End Sub

End Class
