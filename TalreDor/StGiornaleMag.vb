' Prints a warehouse journal for one year and date range. On load the form opens the company
' database and picks the year whose predef column is -1. SettaDate then sets the range to the
' first and last movement dates of that year. Stampax reads the movements in document order and
' groups consecutive rows by document type, protocol and article. It writes the document heading
' once per group, puts each quantity in the load or unload column, and ends with the totals. The
' database stays open from Load until FormClosing.
Imports Extensions

Public Class StGiornaleMag

    Private Shared mylogger As Logger = Utility.LOGGERINIT.myLogger

    Private EN As New MdbSQL.Mengine
    Private db As New MdbSQL.Mdb
    Private Ge As New GeneralCls.GeneralCls
    '
    Private Sub StGiornaleMag_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '
        McHelp1.zCaption = "clicca qui per istruzioni su " & Me.Text
        '
        db.Open(EN, FunzioniComuni.DbDitta.StrConn, Start, Me, Nothing, False, False)
        Ge.SettaDbSuTuttiGliRt(Me, db)
        ' The default year is the anni row whose predef column equals -1, and SettaDate right
        ' below depends on it.
        AnnoX.Value = db.RicTabN("anni", "anno", "predef", -1)
        SettaDate()
        ' These controls are hidden at load, and the print path never reads PAzzera, DaArticolo or
        ' AaArticolo.
        PAzzera.Visible = False
        NPrimaRiga.Visible = False
        Visualizza.Visible = False
        DaArticolo.Visible = False
        AaArticolo.Visible = False
        '
    End Sub
    Private Sub StGiornaleMag_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closes the connection opened in Load, so no query may run after the form starts closing.
        db.mClose()
    End Sub
    Private Sub AnnoX_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles AnnoX.Trovato
        SettaDate()
    End Sub
    Private Sub AnnoX_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object, ByVal Esiste As Boolean) Handles AnnoX.zLeave
        ' The range is recomputed only when the entered year exists; otherwise the previous dates
        ' stay.
        If Esiste Then SettaDate()
    End Sub
    ''' <summary>
    ''' Sets DaData/AaData from the movements of the selected year that have a non-empty CS, and
    ''' resets the first page and row numbers to 1.
    ''' </summary>
    Private Sub SettaDate()
        Dim Sel As String
        Dim rs As New MdbSQL.Recordset
        Dim Anno As Integer = Val(AnnoX.Value)
        '
        Sel = "SELECT MIN(Dt) AS MinDt, MAX(Dt) AS MaxDt FROM Q_MovimentiPerProdotto"
        Sel &= " WHERE " & Ge.Cw("Anno", "=", Anno)
        Sel &= " AND ISNULL(CS,'')<>''"
        rs.Open(db, Sel, False, "", Nothing, False, False, Nothing, 30)
        ' MIN/MAX over no rows still returns one row with NULLs, so the DBNull check is what
        ' detects a year without movements and sends it to SettaDalAl.
        If Not rs.NoMatch AndAlso Not IsDBNull(rs.Field("MinDt").Value) AndAlso rs.Field("MinDt").Value IsNot Nothing Then
            DaData.Value = CDate(rs.Field("MinDt").Value)
            ' MaxDt comes from the same rows as MinDt, so it is not NULL when MinDt is not.
            AaData.Value = CDate(rs.Field("MaxDt").Value)
        Else
            Call SettaDalAl(DaData.Value, AaData.Value, Anno, db)
        End If
        rs.Dispose()
        NPrimaPag.Value = 1
        NPrimaRiga.Value = 1
        '
    End Sub
    Private Sub DaData_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles DaData.zLeave
        ' A start date whose year differs from AnnoX is refused and the field goes back to its
        ' previous value.
        If Year(DaData.Value) <> Val(AnnoX.Value) Then
            MsgBox("data non inclusa nell'anno " & AnnoX.Value.ToString, MsgBoxStyle.Information, Me.Text)
            DaData.Value = ValorePrec
        End If
    End Sub
    Private Sub AaData_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles AaData.zLeave
        ' Same rule as the start date: the end date must fall in the selected year.
        If Year(AaData.Value) <> Val(AnnoX.Value) Then
            MsgBox("data non inclusa nell'anno " & AnnoX.Value.ToString, MsgBoxStyle.Information, Me.Text)
            AaData.Value = ValorePrec
        End If
    End Sub
    Private Sub ConfermaStampaCompattaNuovo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ConfermaStampaCompattaNuovo.Click
        ' The button stays disabled while printing, which blocks a second click from starting a
        ' parallel print; Finally re-enables it even if Stampax throws.
        Me.Cursor = Cursors.WaitCursor
        ConfermaStampaCompattaNuovo.Enabled = False
        Try
            Call Stampax()
        Finally
            Me.Cursor = Cursors.Default
            ConfermaStampaCompattaNuovo.Enabled = True
        End Try
    End Sub

    Private Sub Stampax()
        Dim AnnoPar As Integer = Val(AnnoX.Value)
        Dim DataDa As Date = DaData.Value
        Dim DataA As Date = AaData.Value
        ' Checked again here because the zLeave checks run only when a field is left, and dates
        ' from SettaDalAl are never validated.
        If Year(DataDa) <> AnnoPar OrElse Year(DataA) <> AnnoPar Then
            MsgBox("Le date devono essere comprese nell'anno " & AnnoPar.ToString, MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        '
        Dim MM As New MpuRe2.Mpu
        '
        Dim Sel = ""
        ' The unit falls back from the movement's own um (when empty) to the row code's um, and
        ' the description prefers the row code's. A movement without a matching CodiciRiga row
        ' gets NoMovMag 0 and is printed.
        Sel = "SELECT Q.*, ISNULL(Anagrafiche.Descrizione1,'') AS DescrAnag, ISNULL(Fatture.RagSocA,'') AS RagSocA," &
            " ISNULL(Fatture.PaCommessa,'') AS PaCommessa, ISNULL(CodiciRiga.NoMovMag,0) AS NoMovMag," &
            " ISNULL(NULLIF(Q.um,''), ISNULL(CodiciRiga.um,'')) AS UmProd," &
            " ISNULL(CodiciRiga.Descrizione, Q.Descrizione) AS DescrProd" &
            " FROM Q_MovimentiPerProdotto Q" &
            " LEFT JOIN Fatture ON Fatture.Articolo=Q.Articolo" &
            " LEFT JOIN Anagrafiche ON Anagrafiche.CFP=Q.CFP AND Anagrafiche.Cod=Q.Conto" &
            " LEFT JOIN CodiciRiga ON CodiciRiga.Cod=Q.CodiceRiga"
        Sel &= " WHERE " & Ge.Cw("Q.Anno", "=", AnnoPar)
        Sel &= " AND " & Ge.Cw("Q.Dt", ">=", DataDa)
        Sel &= " AND " & Ge.Cw("Q.Dt", "<=", DataA)
        Sel &= " AND ISNULL(Q.CS,'')<>''"
        Sel &= " AND ISNULL(Q.CodiceRiga,'')<>''"
        ' Grouping in the loop compares each row only with the previous one, so this order is what
        ' keeps rows of one document and article together.
        Sel &= " ORDER BY Q.Dt, Q.TipoDoc, Q.NProt, Q.Articolo, Q.Posi"
        '
        Dim rs As New MdbSQL.Recordset
        rs.Open(db, Sel, False, "", Nothing, False, True, Nothing, 30)
        '
        Dim TotDare As Decimal = 0D
        Dim TotAvere As Decimal = 0D
        Dim KeyP As String = ""
        Dim TestataStampata = False
        Dim IntestazioneStampata As Boolean = False
        Dim NRecRT As Integer = 0
        '
        If rs.NoMatch Then
            rs.Dispose()
            MsgBox("Nessuna operazione nel periodo selezionato", MsgBoxStyle.Information)
            Exit Sub
        Else
            ' The starting page comes from NPrimaPag and is forced to at least 1.
            Dim Pag As Integer = Val(NPrimaPag.Value)
            If Pag < 1 Then Pag = 1
            MM.Apri(FunzioniComuni.DbDitta, "StGiornaleMag", "Base", False, Pag, "Giornale di magazzino", 1, False, False, False, False)
            MM.NuovaRiga()
            '
            Dim SottoT As String = "Periodo dal " & Ge.DtToString(DataDa) & " al " & Ge.DtToString(DataA)
            SottoT &= ControlChars.NewLine & "Carico = entrate magazzino    Scarico = uscite magazzino"
            Call FunzioniComuni.IntestaFoglio2(db, MM, "GIORNALE DI MAGAZZINO", SottoT, AnnoPar.ToString, "", "Anno/Pagina  " & AnnoPar.ToString & " / ", False, False)
            '
        End If
        '
        Do Until rs.NoMatch
            ' Rows whose row code is flagged NoMovMag jump to MoveNext; skipping that call would
            ' loop forever. A skipped row opens no group, so it does not count in NRecRT.
            If Val(rs.Field("NoMovMag").Value) <> 0 Then GoTo Riprova
            '
            Dim KP As String = rs.Field("TipoDoc").Value.ToString & "|" & rs.Field("NProt").Value.ToString & "|" & rs.Field("Articolo").Value.ToString
            If KP <> KeyP Then
                If TestataStampata Then MM.FineRiga()
                MM.NuovaRiga()
                KeyP = KP
                IntestazioneStampata = False
                TestataStampata = True
                NRecRT += 1
            End If
            '
            Dim C As String = UCase(Nz(rs.Field("CS").Value))
            Dim q As Decimal = 0D
            ' A quantity that cannot be converted, such as DBNull, is printed and summed as 0.
            Try
                q = CDec(rs.Field("Quantita").Value)
            Catch
            End Try
            ' nuovo formato: conto e descrizione unica colonna
            Dim Conto As String = Nz(rs.Field("CodiceRiga").Value)
            Dim DescrConto As String = UnaRiga(rs.Field("DescrProd").Value.ToString)
            Dim Um As String = Nz(rs.Field("UmProd").Value)
            '
            MM.NuovaRiga()
            If Not IntestazioneStampata Then
                Dim AnagrNome As String = NomeAnagrafica(rs.Field("DescrAnag").Value.ToString, rs.Field("RagSocA").Value.ToString)
                Dim CFP As String = Nz(rs.Field("CFP").Value)
                Dim Conto2 As String = Nz(rs.Field("Conto").Value)
                Dim TipoDoc As String = Nz(rs.Field("TipoDoc").Value)
                '
                '
                Dim Descr As String = ""
                ' If the query has no DescrTipoDoc column, the error is swallowed and the type
                ' description is taken from TipiFatture; if that is empty too, the raw TipoDoc is
                ' used below.
                Try
                    Descr = Nz(rs.Field("DescrTipoDoc").Value)
                Catch
                End Try
                If Descr = "" Then
                    Try
                        Descr = Nz(db.RicTabN("TipiFatture", "Descrizione", "cod", TipoDoc))
                    Catch
                    End Try
                End If
                '
                Dim NumDoc As String = Nz(rs.Field("NDoc").Value)
                Dim AnagrRi As String = CFP & Conto2 & " " & AnagrNome
                AnagrRi = AnagrRi.Trim
                Dim DtDoc_ As String = ""
                Try
                    Dim DtDoc As Date = rs.Field("DtDoc").Value
                    ' A document date is shown only when it differs from Ge.Dt010180 and its year
                    ' is after 1980; otherwise DtDoc_ stays empty.
                    If DtDoc <> Ge.Dt010180 AndAlso Year(DtDoc) > 1980 Then
                        DtDoc_ = Ge.DtToString(DtDoc)
                    End If
                Catch
                End Try
                MM.StCampo("NRiga", TipoDoc, "", False)
                MM.StCampo("DataReg", Ge.DtToString(rs.Field("Dt").Value), "", False)
                MM.StCampo("riva", "", "", False)
                MM.StCampo("Nprot", rs.Field("NProt").Value, "", False)
                '
                Try
                    MM.StCampo("est", Nz(rs.Field("Est").Value), "", False)
                Catch
                    MM.StCampo("est", "", "", False)
                End Try
                ' CauDescr holds up to three lines, each cut to 52 characters: the type
                ' description, the number and date, then the party. With NumDoc "45" and no date,
                ' the second line is "n.doc. 45".
                Dim CauD As String = Tronca(If(Descr <> "", Descr, TipoDoc), 52)
                Dim NumDtDoc As String = ""
                If NumDoc <> "" AndAlso DtDoc_ <> "" Then
                    NumDtDoc = "n.doc. " & NumDoc & " del " & DtDoc_
                ElseIf NumDoc <> "" Then
                    NumDtDoc = "n.doc. " & NumDoc
                ElseIf DtDoc_ <> "" Then
                    NumDtDoc = "del " & DtDoc_
                End If
                If NumDtDoc <> "" Then
                    CauD &= vbCrLf & Tronca(NumDtDoc, 52)
                End If
                If AnagrRi <> "" Then
                    CauD &= vbCrLf & Tronca(AnagrRi, 52)
                End If
                MM.StCampo("CauDescr", CauD, "", False)
                IntestazioneStampata = True
            Else
                ' Later rows of the same group leave the document column empty, so the heading
                ' appears only once per group.
                MM.StCampo("NRiga", "", "", False)
            End If
            '
            Dim RigaConto As String = Conto & " " & DescrConto
            MM.StCampo("Conto_e_Descrizione", Tronca(RigaConto.Trim, 58), "", False)
            MM.StCampo("Controp", Um, "", False)
            ' CS "C" is a load and goes to Dare; any other non-empty CS is an unload and goes to
            ' Avere, and the matching total grows with it.
            If C = "C" Then
                MM.StCampo("Dare", q, "", False)
                TotDare += q
            Else
                MM.StCampo("Avere", q, "", False)
                TotAvere += q
            End If
            '
            MM.FineRiga()
            '
Riprova:
            rs.MoveNext()
        Loop
        rs.Dispose()
        ' Closes the line opened for the last group, which the loop itself never closes.
        If TestataStampata Then MM.FineRiga()
        ' NRecRT is 0 when every fetched row was flagged NoMovMag, so a placeholder line with the
        ' period is printed instead of totals.
        If NRecRT = 0 Then
            MM.NuovaRiga()
            MM.StCampo("CauDescr", "Nessun movimento di magazzino", "", False)
            MM.StCampo("Conto_e_Descrizione", "Periodo " & Ge.DtToString(DataDa) & " - " & Ge.DtToString(DataA), "", False)
            MM.FineRiga()
            MM.FineRiga()
        Else
            ' The totals cover only the printed rows, because flagged rows skipped the
            ' accumulation.
            MM.StCampo("TotDescrizione", "Totali carico/scarico dal " & Ge.DtToString(DataDa) & " al " & Ge.DtToString(DataA), "", False)
            MM.StCampo("TotDare", TotDare, "", False)
            MM.StCampo("TotAvere", TotAvere, "", False)
        End If
        MM.FineRiga()
        MM.FineStampa(True, "", "", "", False)
        '
    End Sub
    ''' <summary>
    ''' Nome anagrafica: prima riga di Descrizione1, fallback a prima riga RagSocA.
    ''' </summary>
    Private Function NomeAnagrafica(Descr1 As String, RagSocA As String) As String
        ' For example, an empty Descr1 with RagSocA "Rossi Srl" gives "Rossi Srl".
        Dim n As String = UnaRiga(Descr1)
        If n <> "" Then Return n
        Return UnaRiga(RagSocA)
    End Function
    ''' <summary>
    ''' Restituisce solo la prima riga del testo (no a capo).
    ''' </summary>
    Private Function UnaRiga(t As String) As String
        If t Is Nothing Then Return ""
        ' Empty pieces are dropped, so "\r\n ABC \r\nDEF" gives "ABC"; a first line of only spaces
        ' still becomes "" after Trim.
        Dim lines = t.Split(New String() {vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
        If lines.Length = 0 Then Return ""
        Return lines(0).Trim()
    End Function
    ''' <summary>
    ''' Tronca la stringa a maxLen caratteri, aggiungendo "..." se troncata.
    ''' </summary>
    Private Function Tronca(t As String, maxLen As Integer) As String
        If t Is Nothing Then Return ""
        t = t.Trim()
        ' The text is trimmed before the length test. A maxLen of 0 or less returns it uncut, and
        ' "abcdefgh" with maxLen 5 gives "ab...".
        If maxLen <= 0 OrElse t.Length <= maxLen Then Return t
        ' With room for 3 or fewer characters there is no space for the dots, so the text is just
        ' cut.
        If maxLen <= 3 Then Return t.Substring(0, maxLen)
        Return t.Substring(0, maxLen - 3) & "..."
    End Function
    Private Function Nz(v As Object) As String
        ' Nothing and DBNull both become "", and other values are trimmed, which makes the
        ' emptiness tests in Stampax work.
        If v Is Nothing OrElse IsDBNull(v) Then Return ""
        Return v.ToString().Trim()
    End Function
    Private Sub Visualizza_Click(sender As Object, e As EventArgs) Handles Visualizza.Click


    End Sub
End Class
