' Collects report data through a call protocol and shows it in the FrmAnteprima preview form,
' using FastReport for the on-the-fly table report. Apri opens a root row at level 0. NuovaRiga,
' StCampo and FineRiga then build a tree of DataTables, one per nesting level, linked by
' ID/IDPadre relations inside Ds. FineStampa closes the root level, attaches an optional image and
' RTF text, and finds the report definition either in the Report table of the company database or
' in a text file. It hands a copy of the data set to the preview and then empties the tree for the
' next print. StampaTabella is a separate path that lays out a column report directly from an SQL
' query, and ModificaRTF prepares an RTF file whose path can be passed to FineStampa.
Imports GeneralCls
Imports MdbSQL
Imports FastReport
Imports FastReport.Utils
Imports System.IO


''' <summary>
''' One instance serves one print at a time: Liv, Dati and Ds carry the row tree between calls until
''' FineStampa empties it, and the e-mail fields set by Email are read by both FineStampa and
''' StampaTabella.
''' </summary>
Public Class Mpu
    ''' <summary>
    ''' Late-bound: only its MpuStrConn member is read; Nothing makes FineStampa look for the report
    ''' in a text file instead of the database.
    ''' </summary>
    Public DbDitta
    Public Tipo As String
    Public Modello As String
    Private TitoloFinestra As String = ""
    Dim nPrimaPagina As Integer
    Dim nSaltoPaginaGroupHeader1 As Integer
    Public db As New Mdb
    Public En As New Mengine
    Dim RelReport As Integer = 0
    Dim PdfConsentiNoLic As Boolean = False
    ''' <summary>
    ''' Slot n holds the table for nesting level n, named "Dati" &amp; n; slots run from 0 to 100.
    ''' </summary>
    Private Dati(100) As DataTable
    Private Ds As New DataSet

    ''' <summary>
    ''' Current nesting level; -1 means no row is open, 0 is the root row created by Apri.
    ''' </summary>
    Private Liv As Integer = -1
    Private nPagina As Integer
    Private nSezione As Integer = 0
    Private SezioneIniziata As Boolean = False
    Private nPagineDaSommareAsezione As Decimal = 0

    Private InteRow As DataRow
    ''' <summary>
    ''' Filled only after a modal preview, with a copy of the preview table that has a
    ''' NumeroPaginaGruppo column.
    ''' </summary>
    Public TaPagine As New DataTable
    Dim _EmailDestinatario As String
    Dim _EmailMessaggio As String
    Dim _EmailOggetto As String

    ''' <summary>
    ''' Must be called first: it stores the print settings and opens the root row, so every StCampo
    ''' before the first NuovaRiga writes to the root table.
    ''' </summary>
    Public Sub Apri(DbDittax As Object, Tipox As String, Modellox As String, Optional SelezionaModello As Boolean = False,
                    Optional nPrimaPagina As Integer = 1, Optional TitoloFinestraX As String = "Anteprima di stampa",
                    Optional NumeroCopie As Integer = 1, Optional Attendere As Boolean = True,
                    Optional NumerazionePagineSezione As Boolean = False, Optional SaltoPaginaGroupHeader1 As Boolean = False,
                    Optional PdfConsentiNoLic As Boolean = False)
        DbDitta = DbDittax
        Modello = Modellox
        Tipo = Tipox
        nPrimaPagina = nPrimaPagina
        ' CInt(True) is -1 in VB, so -1 means the page break was requested and 0 means it was not.
        nSaltoPaginaGroupHeader1 = CInt(SaltoPaginaGroupHeader1)
        TitoloFinestra = TitoloFinestraX
        Me.PdfConsentiNoLic = PdfConsentiNoLic

        NuovaRiga()

        ' The root row always gets nPrimaPagina; nSaltoPaginaGroupHeader1 becomes a column only
        ' when requested, so a report must cope with it missing.
        StCampo("nPrimaPagina", nPrimaPagina)
        If nSaltoPaginaGroupHeader1 = -1 Then
            StCampo("nSaltoPaginaGroupHeader1", nSaltoPaginaGroupHeader1)
        End If


    End Sub


    ''' <summary>
    ''' Each call adds one row at the next level down. A level's table is created the first time
    ''' that level is reached, and its relation to the level above whenever it is missing.
    ''' </summary>
    Public Sub NuovaRiga()
        ' Example: after Apri Liv is 0; a NuovaRiga makes Liv 1 and adds a child of the root row;
        ' FineRiga then NuovaRiga adds a sibling at level 1.
        Liv += 1
        If Liv > 100 Then MsgBox("Mpu NuovaRiga: superato limite di 100") : Exit Sub

        Dim Row As DataRow
        If Dati(Liv) Is Nothing Then
            Dati(Liv) = New DataTable("Dati" & Liv.ToString)
            Dim ID As DataColumn = Dati(Liv).Columns.Add("ID", Type.GetType("System.Int32"))
            ID.AutoIncrement = True
            ID.AutoIncrementStep = 1
            ID.AllowDBNull = False
            ' ID numbers itself from the table's seed, so callers never set it; it is the key the
            ' child level's IDPadre points to.
            Dati(Liv).PrimaryKey = New DataColumn() { ID }
            Dati(Liv).Columns.Add("IDPadre", Type.GetType("System.Int32"))
            Ds.Tables.Add(Dati(Liv))
        End If
        ' The relation is checked on every call, not only when the table is new, because
        ' FineStampa clears Ds.Relations while keeping the tables.
        If Liv > 0 AndAlso Not Ds.Relations.Contains("Relazione" & Liv.ToString) Then
            Dim PrimaryKeyColumn2(0) As DataColumn
            Dim ForeignKeyColumn2(0) As DataColumn

            PrimaryKeyColumn2(0) = Ds.Tables(Liv - 1).Columns("ID")
            ForeignKeyColumn2(0) = Ds.Tables(Liv).Columns("IDPadre")
            Ds.Relations.Add(New DataRelation("Relazione" & Liv.ToString, PrimaryKeyColumn2, ForeignKeyColumn2))
        End If


        Row = Dati(Liv).NewRow()
        If Liv > 0 Then
            ' The parent is always the last row added one level up, so rows must be added
            ' depth-first: children right after their parent, before the parent's next sibling.
            Row("IDPadre") = Dati(Liv - 1).Rows(Dati(Liv - 1).Rows.Count - 1)("ID")
        Else
            Row("IDPadre") = 0
        End If
        Dati(Liv).Rows.Add(Row)
    End Sub

    ''' <summary>
    ''' Steps back up one level, so the next StCampo writes to the parent's last row and the next
    ''' NuovaRiga adds a sibling of the closed row.
    ''' </summary>
    Public Function FineRiga() As Decimal
        Liv -= 1
    End Function


    Public Sub InizioSezione(Optional ByVal nPagineDaSommareAsezioneX As Decimal = 1)

    End Sub

    Public Sub FineSezione()

    End Sub

    ''' <summary>
    ''' Writes one value into the last row of the current level, adding the column the first time
    ''' that name appears in the level's table.
    ''' </summary>
    Public Function StCampo(ByVal NomeCampo As String, ByVal Valore As Object, Optional ByVal Maschera As String = "", Optional Immagine As Boolean = False)

        If NomeCampo.ToUpper = "LINEA" Then
            MsgBox("Passato campo LINEA a MpuRe2")
        End If
        ' With a mask, dates are always formatted; other values become an empty string when zero
        ' and go through FormattaCampo otherwise.
        If Maschera <> "" Then
            If TypeOf Valore Is Date OrElse Valore <> 0 Then
                Valore = FormattaCampo(Valore, Maschera)
            Else
                Valore = ""
            End If
        End If


        With Dati(Liv)
            Dim row As DataRow = .Rows(.Rows.Count - 1)
            If Not Immagine Then

                If Valore IsNot Nothing Then
                    ' The column type is fixed by the first value stored under that name; a first
                    ' value of Nothing gives a String column.
                    If Not .Columns.Contains(NomeCampo) Then .Columns.Add(NomeCampo, Valore.GetType)
                Else
                    If Not .Columns.Contains(NomeCampo) Then .Columns.Add(NomeCampo, "X".GetType)
                End If


                row.Item(NomeCampo) = Valore
            Else
                ' In image mode Valore is a file path and the file's bytes are stored in a Byte()
                ' column.
                If Not .Columns.Contains(NomeCampo) Then .Columns.Add(NomeCampo, Type.GetType("System.Byte[]"))
                Try
                    Dim fs As New FileStream(Valore, FileMode.Open, FileAccess.Read)
                    Dim bytes(fs.Length - 1) As Byte
                    fs.Read(bytes, 0, fs.Length)
                    row.Item(NomeCampo) = bytes
                    fs.Close()
                Catch ex As Exception
                    ' Any read failure stores a 250x150 JPEG with the error text in white on
                    ' black, so the report shows the message in place of the picture.
                    Dim b As New Bitmap(250, 150)
                    Dim g As Graphics = Graphics.FromImage(b)
                    g.FillRectangle(Brushes.Black, 1, 1, 245, 145)
                    g.DrawString(ex.Message, New Font("Arial", 11), Brushes.White, New Rectangle(0, 0, 245, 145))

                    Dim stream1 As New MemoryStream
                    b.Save(stream1, System.Drawing.Imaging.ImageFormat.Jpeg)
                    row.Item(NomeCampo) = stream1.ToArray
                    stream1.Close()


                End Try
            End If
        End With

    End Function

    ''' <summary>
    ''' Returns the last page reported by a modal preview; it returns -1 after a non-modal preview,
    ''' when no report is found, or when the preview fails.
    ''' </summary>
    Public Function FineStampa(Optional ByVal ShowDialogX As Boolean = False,
                               Optional ByVal ValoreIMM As String = "", Optional ByVal PercorsoIMM As String = "",
                               Optional ByVal RTFpaginaAggiuntiva As String = "",
                               Optional StampoEChiudo As Boolean = False) As Integer

        ' Closes the root level opened by Apri; Liv is back at -1 only if every NuovaRiga was
        ' matched by a FineRiga.
        FineRiga()
        If Liv <> -1 Then
            MsgBox("Manca FineRiga in FineStampa")
        End If

        Dim UltimaPagina As Integer = -1

        ' Tables(0) is the root table Dati0; both columns are always present so a report can bind
        ' them even when no image or RTF is given.
        With Ds.Tables(0)
            If Not .Columns.Contains("Immagine") Then .Columns.Add("Immagine", Type.GetType("System.Byte[]"))
            If Not .Columns.Contains("RTF") Then .Columns.Add("RTF", Type.GetType("System.String"))
            ' DefaultValue affects only rows created after it is set, such as the empty root row
            ' added just below when none exists.
            .Columns("RTF").DefaultValue = "X"

        End With


        ' The image goes into the first root row; on a read error the same error JPEG as in
        ' StCampo is stored.
        If PercorsoIMM <> "" Then
            With Ds.Tables(0)
                If .Rows.Count = 0 Then
                    .Rows.Add()
                End If
                Try
                    Dim fs As New FileStream(PercorsoIMM, FileMode.Open, FileAccess.Read)
                    Dim bytes(fs.Length - 1) As Byte
                    fs.Read(bytes, 0, fs.Length)
                    .Rows(0).Item("Immagine") = bytes
                    fs.Close()
                Catch ex As Exception
                    Dim b As New Bitmap(250, 150)
                    Dim g As Graphics = Graphics.FromImage(b)
                    g.FillRectangle(Brushes.Black, 1, 1, 245, 145)
                    g.DrawString(ex.Message, New Font("Arial", 11), Brushes.White, New Rectangle(0, 0, 245, 145))

                    Dim stream1 As New MemoryStream
                    b.Save(stream1, System.Drawing.Imaging.ImageFormat.Jpeg)
                    .Rows(0).Item("Immagine") = stream1.ToArray
                    stream1.Close()


                End Try
            End With
        End If
        If RTFpaginaAggiuntiva <> "" Then
            With Ds.Tables(0)
                If .Rows.Count = 0 Then
                    .Rows.Add()
                End If
                Try
                    'Utilizzando il metodo ReadToEnd della classe System.IO.StreamReader leggiamo tutto il contenuto del file RTF
                    Dim sr As New System.IO.StreamReader(RTFpaginaAggiuntiva)
                    .Rows(0).Item("RTF") = sr.ReadToEnd
                    sr.Close()
                Catch ex As Exception
                    MsgBox("MPU FineStampa - Impossibile leggere il file RTF: " & RTFpaginaAggiuntiva)
                End Try
            End With
        End If


        Dim TBstruttura As New DataTable

        Dim ReportTrovati As Boolean = False
        Dim StrReportSenzaSQL As String = ""

        If DbDitta IsNot Nothing Then
            db.Open(En, DbDitta.MpuStrConn)
            Dim tb As New Recordset
            ' Single quotes are doubled so that Tipo and Modello stay inside their string
            ' literals; the report counts as found when any row matches.
            tb.Open(db, "Select ID from Report where Tipo='" & Replace(Tipo, "'", "''") & "' and Modello='" & Replace(Modello, "'", "''") & "'")
            ReportTrovati = Not tb.Eof
            tb.Dispose()
            db.mClose()
        Else
            Dim pFileReport As String = ""
            Dim GEN As New GeneralCls.GeneralCls
            If Not GEN.DaNoi Then
                ' Without a database the report layout is read from a text file named Tipo &
                ' Modello & ".txt", next to the executable unless GEN.DaNoi selects a fixed
                ' folder.
                pFileReport = My.Application.Info.DirectoryPath & "\" & Tipo & Modello & ".txt"
            Else
                pFileReport = "c:\a33\ComunicazioniAEdll\ComunicazioniAEdll\" & Tipo & Modello & ".txt"
            End If
            If IO.File.Exists(pFileReport) Then
                StrReportSenzaSQL = My.Computer.FileSystem.ReadAllText(pFileReport)
                ReportTrovati = True
            Else
                ' A missing file leaves ReportTrovati False, so the blank string is never handed
                ' to a preview.
                StrReportSenzaSQL = " "
            End If
        End If
        If ReportTrovati Then

            Dim GEN As New GeneralCls.GeneralCls
            Dim A As New FrmAnteprima
            A.PdfConsentiNoLic = PdfConsentiNoLic
            A.Tipo = Tipo
            A.modello = Modello
            A.DbDitta = DbDitta
            ' The form gets its own copy, so the clearing of Ds at the end of this function does
            ' not empty the preview.
            A.Ds = Ds.Copy
            A.Text = TitoloFinestra
            A.EmailDestinatario = _EmailDestinatario
            A.EmailOggetto = _EmailOggetto
            A.EmailMessaggio = _EmailMessaggio
            If StampoEChiudo Then
                A.StampaEchiudo = True
            End If
            A.StrReportSenzaSQL = StrReportSenzaSQL
            Try
                If ShowDialogX Then
                    A.ShowDialog()
                Else

                    ' Show returns at once, so Exit Try skips reading UltimaPagina and TaPagine,
                    ' which only a closed modal preview can provide.
                    A.Show()
                    Exit Try
                End If

                UltimaPagina = A.UltimaPagina

                ' If several tables have the column, the last one wins; if none has it, TaPagine
                ' keeps its previous contents.
                For Each TA As DataTable In A.Ds.Tables
                    If TA.Columns.Contains("NumeroPaginaGruppo") Then
                        TaPagine = TA.Copy
                    End If
                Next


            Catch exc As Exception
                MsgBox("Il report tipo " & Tipo & " modello " & Modello & " esiste ma con errori" & vbCrLf & exc.Message)
                ReportTrovati = False
            End Try
        Else
            MsgBox("NON TROVATO il report tipo " & Tipo & " modello " & Modello, vbInformation)
        End If


        ' Relations go first, then the rows; the tables and their columns stay in Dati, so the
        ' next print reuses them and NuovaRiga adds the relations again. Columns from an earlier
        ' print remain and hold DBNull when not filled.
        Ds.Relations.Clear()
        Ds.Clear()
        For u As Integer = 0 To Ds.Tables.Count - 1
            Ds.Tables(u).Clear()
        Next
        Ds.Clear()

        Return UltimaPagina

    End Function


    Public Sub SaltaRighe(Optional ByVal RigheSeparazione As Integer = 10)


    End Sub


    ''' <summary>
    ''' Always returns Nothing, so callers must handle a missing array.
    ''' </summary>
    Public Function UltimePagineSezioni() As Integer()

        Return Nothing

    End Function

    ''' <summary>
    ''' Returns the Modello values for the given Tipo in sort order, or Nothing when there are none,
    ''' because the array is only created inside the loop.
    ''' </summary>
    Public Function LeggeModelli(DbDitta As Object, Tipo As String) As String()
        db.Open(En, DbDitta.MpuStrConn)
        db.Open(En, DbDitta.MpuStrConn)
        Dim Tb As Recordset
        Dim Modelli() As String
        Dim UltimoModello As Integer
        Try
            Tb = New Recordset(db, "select Modello from report where tipo='" & Replace(Tipo, "'", "''") & "' order by Modello")
            Tb.MoveFirst()
            While Not Tb.Eof
                ' The array grows by one slot per record, keeping the earlier entries.
                ReDim Preserve Modelli(UltimoModello)
                Modelli(UltimoModello) = CStr(Tb.Field("Modello").Value)
                Tb.MoveNext()
                UltimoModello += 1
            End While
        Finally
            If Tb IsNot Nothing Then Tb.Dispose()
            db.mClose()
        End Try
        Return Modelli
    End Function

    ''' <summary>
    ''' Must be called before FineStampa or StampaTabella, which pass these values to the preview
    ''' form.
    ''' </summary>
    Public Sub Email(EmailDestinatario As String, EmailOggetto As String, EmailMessaggio As String)
        _EmailDestinatario = EmailDestinatario
        _EmailOggetto = EmailOggetto
        _EmailMessaggio = EmailMessaggio

    End Sub

    ''' <summary>
    ''' Builds a report from the SQL result alone, without using the Dati tree: one data row per
    ''' record and one header row of captions, with paper width and orientation chosen from the
    ''' total column width.
    ''' </summary>
    Public Sub StampaTabella(Db As Mdb, Sql As String, Optional DimensioniFont As Single = 8.25,
                             Optional RigaIntestaSuPagina As Boolean = True,
                             Optional Titolo As String = "", Optional RigaFinale As String = "")

        Dim Tb As New Recordset(Db, Sql)
        Dim Ta As New DataTable("Tabella")
        Ta = Tb.GetDataTable.Copy
        Tb.Dispose()
        Ta.TableName = "Tabella"

        ' This local Ds hides the field of the same name, so the row tree built by NuovaRiga is
        ' left untouched.
        Dim Ds As New DataSet("Dati")
        Ds.Tables.Add(Ta)

        Dim Report As New Report 'Nuova istanza del report
        ' The template from ReportPerTabella supplies empty ReportTitle, PageHeader, Data and
        ' PageFooter bands, which the code fills below.
        Report.LoadFromString(ReportPerTabella())
        Report.RegisterData(Ds)
        Report.GetDataSource("Tabella").Enabled = True


        Dim PaginaReport As ReportPage = Report.Pages(0)
        Dim Band As DataBand = PaginaReport.Bands(0)
        Band.DataSource = Report.GetDataSource("Tabella")

        ' Fixed character count used to size long string columns, so one long text does not make
        ' its column very wide.
        Dim BitQualEra As Integer = 35
        ' Running left edge: each column starts where the previous one ended.
        Dim xOverflow As Integer = 0
        For Each C As DataColumn In Ta.Columns
            ' ID and ASPRIGA columns are never printed, neither as data nor as header.
            If C.ColumnName.ToUpper = "ID" Then GoTo SaltaCicloFor
            If C.ColumnName.ToUpper = "ASPRIGA" Then GoTo SaltaCicloFor
            ' Width in characters is the longest value or caption plus 5%; New String below turns
            ' it into a whole count.
            Dim Lun As Decimal = MaXCrtLen(Ta, C.Caption)


            Dim ColonnaObject As New TextObject
            ColonnaObject.Parent = Band
            ColonnaObject.Top = 0
            ColonnaObject.Left = xOverflow
            ColonnaObject.Height = Units.Millimeters * 3
            ColonnaObject.CanGrow = True
            ColonnaObject.Name = C.Caption
            ColonnaObject.Font = New Drawing.Font(ColonnaObject.Font.FontFamily, DimensioniFont)
            ColonnaObject.HideZeros = True
            Select Case C.DataType
                Case GetType(String)

                    ' Short strings are sized on their own length (at least the caption's); 20
                    ' characters or more get the fixed 35-character width.
                    If Lun < 20 Then
                        If C.Caption.Length > Lun Then Lun = C.Caption.Length
                        ' Each column is measured by filling it with sample text and calling
                        ' CalcWidth, then the text is swapped for the data expression.
                        ColonnaObject.Text = New String("X", Lun)
                        ColonnaObject.Width = ColonnaObject.CalcWidth
                    Else
                        ColonnaObject.Text = New String("1", BitQualEra)
                        ColonnaObject.Width = ColonnaObject.CalcWidth
                    End If
                    ColonnaObject.Text = "[Tabella." & C.Caption & "]"
                    xOverflow = ColonnaObject.Left + ColonnaObject.Width
                Case GetType(Integer), GetType(Short)

                    ' Integers print right-aligned with no decimals and no group separator,
                    ' whatever the locale.
                    Dim nfrep As New FastReport.Format.NumberFormat()
                    nfrep.DecimalDigits = 0
                    nfrep.UseLocale = False
                    nfrep.GroupSeparator = ""
                    ColonnaObject.Format = nfrep
                    ColonnaObject.HorzAlign = HorzAlign.Right

                    ColonnaObject.Text = New String("X", Lun)
                    ColonnaObject.Width = ColonnaObject.CalcWidth
                    ColonnaObject.Text = "[Tabella." & C.Caption & "]"
                    xOverflow = ColonnaObject.Left + ColonnaObject.Width

                Case GetType(Decimal)

                    ' Decimals use a comma for decimals, a dot for thousands and no currency
                    ' symbol.
                    Dim nfrep As New FastReport.Format.CurrencyFormat()
                    nfrep.UseLocale = False
                    nfrep.CurrencySymbol = ""
                    nfrep.DecimalSeparator = ","
                    nfrep.GroupSeparator = "."
                    nfrep.NegativePattern = 1

                    Dim DecimaliMassimi As Integer = 0

                    ' Finds how many decimals the column really needs. Example: 12.50 reads as
                    ' "12.50" (or "12,50", which becomes "12.50"), splits to "50", trims to "5",
                    ' giving 1 digit; 7 has no decimal part and adds nothing.
                    Try
                        ' Loop through the DataTable
                        For Each Riga As DataRow In Ta.Rows
                            ' Check if the value in the specified column is not DBNull
                            If Not IsDBNull(Riga(C)) Then
                                ' Get the decimal value from the row
                                Dim DecimalValue As Decimal = CDec(Riga(C))


                                ' Check if the value is not zero
                                If DecimalValue <> 0 Then
                                    ' Convert the decimal value to a string and replace the comma with a dot
                                    Dim ValueString As String = DecimalValue.ToString().Replace(",", ".")

                                    ' Check if the string contains a decimal part and calculate its length
                                    If ValueString.Contains(".") Then
                                        Dim Decimali As String = ValueString.Split(".")(1)

                                        ' Trim trailing zeros from the decimal part
                                        Decimali = Decimali.TrimEnd("0")

                                        ' Update the maximum decimal length
                                        DecimaliMassimi = Math.Max(DecimaliMassimi, Decimali.Length)
                                    End If
                                End If
                            End If
                        Next
                    Catch ex As Exception

                        ' On any conversion error the column falls back to 4 decimals.
                        DecimaliMassimi = 4
                    End Try


                    nfrep.DecimalDigits = DecimaliMassimi

                    ColonnaObject.Format = nfrep
                    ColonnaObject.HorzAlign = HorzAlign.Right

                    ColonnaObject.Text = New String("X", Lun)
                    ColonnaObject.Width = ColonnaObject.CalcWidth
                    ColonnaObject.Text = "[Tabella." & C.Caption & "]"
                    xOverflow = ColonnaObject.Left + ColonnaObject.Width

                Case GetType(Boolean)

                    ColonnaObject.Text = New String("a", Lun)
                    ColonnaObject.Width = ColonnaObject.CalcWidth
                    ColonnaObject.Text = "[Tabella." & C.Caption & "]"
                    xOverflow = ColonnaObject.Left + ColonnaObject.Width

                Case GetType(Date)

                    ' Dates print as dd/MM/yy, with a width measured on 11 characters.
                    Dim nfrep As New FastReport.Format.DateFormat()
                    nfrep.Format = "dd/MM/yy"
                    ColonnaObject.Format = nfrep
                    ColonnaObject.Text = New String("5", 11)
                    ColonnaObject.Width = ColonnaObject.CalcWidth
                    ColonnaObject.Text = "[Tabella." & C.Caption & "]"
                    xOverflow = ColonnaObject.Left + ColonnaObject.Width

                    For Each R As DataRow In Ta.Rows
                        ' Values on exactly the day tested here are replaced with DBNull, so those
                        ' cells print empty.
                        If Not IsDBNull(R(C.Caption)) AndAlso (Year(R(C.Caption)) = 1980 And Month(R(C.Caption)) = 1 And DateAndTime.Day(R(C.Caption)) = 1) Then
                            R(C.Caption) = DBNull.Value
                        End If
                    Next

                Case Else
                    MsgBox("Tipo non previsto in StampaTabella")

            End Select

            ' Left and Width are kept on the column so the header loop can put each caption
            ' exactly above its data.
            C.ExtendedProperties.Add("Left", ColonnaObject.Left)
            C.ExtendedProperties.Add("Width", ColonnaObject.Width)
SaltaCicloFor:

        Next


        ' Divides the summed width by 3.8 to compare it with PaperWidth and adds 20 for margins.
        ' Example: 1140 gives 320; on a 210-wide page that switches to landscape, and if the width
        ' read again is still under 320 it is set to 320.
        Dim RiduzioneAlA3 As Double = xOverflow / 3.8
        RiduzioneAlA3 += 20

        If RiduzioneAlA3 > PaginaReport.PaperWidth Then
            PaginaReport.Landscape = True
            If RiduzioneAlA3 > PaginaReport.PaperWidth Then
                PaginaReport.PaperWidth = RiduzioneAlA3
            End If
        End If

        PaginaReport.PageHeader.CanGrow = True
        PaginaReport.PageHeader.CanShrink = True
        Dim IncPosizione As Integer = 0
        ' A title placed in PageHeader repeats on each page, one in ReportTitle prints once; when
        ' present it pushes the captions down by 20.
        If Titolo <> "" Then
            Dim TitoloObject As New TextObject
            If Not RigaIntestaSuPagina Then
                TitoloObject.Parent = PaginaReport.ReportTitle
            Else
                TitoloObject.Parent = PaginaReport.PageHeader
            End If
            TitoloObject.Top = 0
            TitoloObject.Left = 0
            TitoloObject.Width = PaginaReport.ReportTitle.Width
            TitoloObject.HorzAlign = HorzAlign.Center
            TitoloObject.CanGrow = True
            TitoloObject.CanShrink = True
            TitoloObject.Font = New Drawing.Font(TitoloObject.Font.Name, TitoloObject.Font.Size, FontStyle.Bold)
            TitoloObject.Text = Titolo
            IncPosizione = 20
        End If

        ' Second pass: the headers reuse the positions stored in ExtendedProperties during the
        ' first pass, and ID and ASPRIGA are skipped again.
        For Each C As DataColumn In Ta.Columns
            If C.ColumnName.ToUpper = "ID" Then GoTo SaltaCicloFor2
            If C.ColumnName.ToUpper = "ASPRIGA" Then GoTo SaltaCicloFor2
            Dim ColonnaObject = New TextObject
            ColonnaObject.Parent = PaginaReport.ReportTitle
            If Not RigaIntestaSuPagina Then
                ColonnaObject.Parent = PaginaReport.ReportTitle
            Else
                ColonnaObject.Parent = PaginaReport.PageHeader
            End If
            ColonnaObject.CanGrow = True
            ColonnaObject.CanShrink = True
            ColonnaObject.Top = IncPosizione
            ColonnaObject.Left = xOverflow
            ColonnaObject.Height = Units.Millimeters * 4
            ColonnaObject.Font = New Drawing.Font(ColonnaObject.Font.FontFamily, DimensioniFont, FontStyle.Bold)

            ' These override the Left set above, aligning the caption with its data column.
            ColonnaObject.Left = C.ExtendedProperties("Left")
            ColonnaObject.Width = C.ExtendedProperties("Width")
            If C.DataType Is GetType(Short) Or C.DataType Is GetType(Decimal) Then
                ColonnaObject.HorzAlign = HorzAlign.Right
            End If
            ColonnaObject.Text = C.Caption
SaltaCicloFor2:

        Next

        ' The closing line goes in the page footer, so it prints at the bottom of each page.
        If RigaFinale <> "" Then
            Dim TitoloObject As New TextObject
            TitoloObject.Parent = PaginaReport.PageFooter
            TitoloObject.Top = 0
            TitoloObject.Left = 0
            TitoloObject.Width = PaginaReport.ReportTitle.Width
            TitoloObject.HorzAlign = HorzAlign.Center
            TitoloObject.CanGrow = True
            TitoloObject.CanShrink = True
            TitoloObject.Font = New Drawing.Font(TitoloObject.Font.Name, TitoloObject.Font.Size, FontStyle.Regular)
            TitoloObject.Text = RigaFinale
            IncPosizione = 20
        End If

        Dim A As New FrmAnteprima
        A.Tipo = Tipo
        A.modello = Modello
        A.DbDitta = DbDitta
        A.Ds = Ds.Copy
        ' The ready-built report object is passed to the preview together with the copy of the
        ' local data set.
        A.ReportPerTabella1 = Report
        A.EmailDestinatario = _EmailDestinatario
        A.EmailOggetto = _EmailOggetto
        A.EmailMessaggio = _EmailMessaggio
        Try
            A.Show()
        Catch ex As Exception
            MsgBox("Errori Report stampa Tabella" & vbCrLf & ex.Message)
        End Try


    End Sub


    ''' <summary>
    ''' Example: caption "Qta" (3) with values "5" and "12" gives 3, plus 5% = 3.15; Decimal values
    ''' are measured in their grouped format with two decimals.
    ''' </summary>
    Private Function MaXCrtLen(Ta As DataTable, C As String) As Decimal
        Dim Mx As Decimal = C.Length
        For Each R As DataRow In Ta.Rows
            If R(C).GetType Is GetType(Decimal) Then
                If Mx < Strings.Format(R(C), "###,###,###.00").Length Then
                    Mx = Strings.Format(R(C), "###,###,###.00").Length
                End If
            Else
                If Mx < R(C).ToString.Length Then Mx = R(C).ToString.Length
            End If

        Next
        ' A width of 1 is raised to 1.5 before the 5% margin, giving 1.575.
        If Mx = 1 Then Mx = 1.5
        Mx += Mx * 5 / 100 '5% maggiorato
        Return Mx
    End Function

    ''' <summary>
    ''' Minimal FastReport layout with the four empty bands StampaTabella fills; the data band name
    ''' is not used, because binding is done in code.
    ''' </summary>
    Private Function ReportPerTabella() As String
        Return "<?xml version=""1.0"" encoding=""utf-8""?>
                <Report ScriptLanguage=""CSharp"" ReportInfo.Created=""11/28/2016 10:27:13"" ReportInfo.Modified=""11/28/2016 10:28:13"" ReportInfo.CreatorVersion=""2016.4.27.0"">
                <Dictionary/>
                <ReportPage Name=""Page1"">
                    <ReportTitleBand Name=""ReportTitle1"" Width=""718.2"" Height=""37.8"" CanGrow=""true"" CanShrink=""true"" CanBreak=""true""/>
                    <PageHeaderBand Name=""PageHeader1"" Top=""41"" Width=""718.2"" Height=""28.35"" CanGrow=""true"" CanShrink=""true"" CanBreak=""true""/>
                    <DataBand Name=""Data1"" Top=""72.55"" Width=""718.2"" Height=""75.6"" CanGrow=""true"" CanShrink=""true"" CanBreak=""true""/>
                    <PageFooterBand Name=""PageFooter1"" Top=""151.35"" Width=""718.2"" Height=""18.9""/>
                </ReportPage>
            </Report>"
    End Function
    ''' <summary>
    ''' Applies a mask to numbers, builds dates as dd/mm/yy, and converts any other type with
    ''' ToString.
    ''' </summary>
    Private Function FormattaCampo(Valore As Object, Maschera As String) As String
        Dim RET As String
        Select Case Valore.GetType.Name.ToUpper
            Case "INT32", "INT64", "DECIMAL"

                Dim DefCultureInfo As System.Globalization.NumberFormatInfo = New System.Globalization.NumberFormatInfo()
                ' A new NumberFormatInfo is culture-invariant and its currency group separator is
                ' a comma, so the swap runs here. It exchanges dots and commas through a
                ' placeholder, e.g. "#.##0,00" becomes "#,##0.00".
                If DefCultureInfo.CurrencyGroupSeparator = "," Then 'sistemi tipo Windows 7/8 in cui il numero viene visualizzato col . invece della ,
                    Maschera = Maschera.Replace(".", "!")
                    Maschera = Maschera.Replace(",", ".")
                    Maschera = Maschera.Replace("!", ",")
                End If


                RET = Strings.Format(Valore, Maschera)
            Case "DATETIME"
                ' Two-digit year: years from 2000 lose 2000, earlier ones lose 1900; month and day
                ' are padded, so month 3 becomes "03".
                Dim aaa As Integer = Year(Valore)
                If aaa >= 2000 Then
                    aaa -= 2000
                Else
                    aaa -= 1900
                End If

                Dim mmm As String = Month(Valore).ToString
                If Len(mmm) = 1 Then mmm = "0" & mmm
                Dim ggg As String = DateAndTime.Day(Valore).ToString
                If Len(ggg) = 1 Then ggg = "0" & ggg
                RET = ggg & "/" & mmm & "/" & aaa.ToString("00")
            Case Else
                RET = Valore.ToString
        End Select


        Return RET
    End Function

    ''' <summary>
    ''' CampoValore is an n x 2 array: column 0 holds the text to find and column 1 its replacement.
    ''' Only the first occurrence of each text is replaced. Every call writes to the same tmp.rtf in
    ''' the temp folder and returns that path, which can be passed to FineStampa as
    ''' RTFpaginaAggiuntiva.
    ''' </summary>
    Public Function ModificaRTF(FileRTF As String, CampoValore(,) As String) As String

        Dim RTFmodificato As New RichTextBox
        RTFmodificato.LoadFile(FileRTF)

        For x As Integer = 0 To UBound(CampoValore)
            RTFmodificato = RTFmod(RTFmodificato, CampoValore(x, 0), CampoValore(x, 1))
        Next
        Dim NomeFileLibero As String
        NomeFileLibero = My.Computer.FileSystem.SpecialDirectories.Temp & "\tmp.rtf"
        RTFmodificato.SaveFile(NomeFileLibero)

        Return NomeFileLibero

    End Function

    ''' <summary>
    ''' Replaces only the first match of Campo; when Campo is not found, or the selection comes back
    ''' empty, the box is returned unchanged.
    ''' </summary>
    Private Function RTFmod(RTF As RichTextBox, Campo As String, Valore As String) As RichTextBox
        Dim SitoCampo As Integer = RTF.Find(Campo)
        If SitoCampo = -1 Then
            Return RTF
        Else
            RTF.Select(SitoCampo, Campo.Length)
            If RTF.SelectedText = "" Then Return RTF
            RTF.SelectedText = Valore
        End If


        Return RTF
    End Function

End Class
