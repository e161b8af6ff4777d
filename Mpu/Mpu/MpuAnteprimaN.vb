' Builds a paginated print layout from a report model stored in the database, filling the tables
' in DsStampa with positioned, formatted values. Apri must run first: it loads the model XML and
' prepares the page, row and control tables. The caller then opens sections with
' InizioSezione/FineSezione, and inside each section wraps every printed line in
' NuovaRiga/FineRiga, placing values with StCampo. A vertical cursor, a line counter, the page and
' section numbers, and the tallest field of the current line are shared across these calls and
' decide where each line lands and when a page breaks. FineStampa closes the database and returns
' each section's last page number.
Imports System.IO

Namespace Mpu
Public Class MpuAnteprimaN
    Public DsModello As New DataSet
    Public DsStampa As DataSet
    Private TaFoglio As New DataTable("TaFoglio")
    Private TaRighe As New DataTable("TaRighe")
    ''' <summary>
    ''' TaControlli_I holds sheet-level controls, with one copy per section; TaControlli_R holds one
    ''' row per field printed inside a line, keyed by line number plus an auto-increment counter.
    ''' </summary>
    Private TaControlli As DataTable
    Public TaControlli_R As New DataTable("TaControlli_R")
    Private TaControlli_I As New DataTable("TaControlli_I")

    ''' <summary>
    ''' Counter of lines opened so far; rows in TaControlli_R are matched to their line through it.
    ''' </summary>
    Private RigaX As Integer
    Private _Apri As String
    Public Tipo As String
    Public NomeModello As String
    Public db As New MdbSQL.Mdb
    Public En As New MdbSQL.Mengine
    Public DbDitta As Object
    Private TitoloFinestra As String = ""

    Private RigaIniziata As Boolean = False
    ''' <summary>
    ''' Vertical cursor: the Top of the current line on the current page.
    ''' </summary>
    Private UltY As Integer
    Private nPagina As Integer
    Private nPrimaPagina As Integer

    Private nSezione As Integer = 0
    Private SezioneIniziata As Boolean = False
    ''' <summary>
    ''' Offset added to page numbers in the current section; InizioSezione stores its argument minus
    ''' one.
    ''' </summary>
    Private nPagineDaSommareAsezione As Decimal = 0

    Private P As New PictureBox
    ''' <summary>
    ''' Off-screen graphics used only to measure text heights and widths.
    ''' </summary>
    Private G As Graphics = P.CreateGraphics
    ''' <summary>
    ''' Height of the tallest field placed in the current line; NuovaRiga adds it to UltY.
    ''' </summary>
    Private MaxHeightRiga As Integer
    Public UltPagSezioni(0) As Integer

    ''' <summary>
    ''' Model rows are concatenated in "riga" order because the XML is split across records; a
    ''' missing model shows a message, closes the connection and raises error 2860.
    ''' </summary>
    Public Sub Apri(ByVal DbDittax As Object, ByVal Tipox As String, ByVal NomeModellox As String, Optional ByVal SelezionaModello As Boolean = False, Optional ByVal NumeroPrimaPagina As Integer = 1, Optional ByVal TitoloFinestraX As String = "", Optional ByVal NumerazionePagineSezione As Boolean = False)
        DbDitta = DbDittax
        NomeModello = NomeModellox
        Tipo = Tipox
        nPrimaPagina = NumeroPrimaPagina
        TitoloFinestra = TitoloFinestraX

        db.Open(En, DbDitta.MpuStrConn)

        Dim RsModello As New MdbSQL.Recordset
        RsModello.Open(db, "Select * from McrModelli where Tipo='" & Replace(Tipo, "'", "''") & "' and Nome='" & Replace(NomeModello, "'", "''") & "' order by riga")
        RsModello.MoveFirst()
        If Not RsModello.NoMatch Then
            Dim DatiModello As String = ""
            While Not RsModello.NoMatch
                DatiModello += RsModello.Field("Modello1").Value
                RsModello.MoveNext()
            End While
            Dim sr As New StringReader(DatiModello)
            DsModello.ReadXml(sr, XmlReadMode.ReadSchema)
            sr.Close()
        Else
            MsgBox("il modello: " & NomeModello & " del tipo: " & Tipo & " non esiste")
            RsModello.Dispose()
            db.mClose()
            Err.Raise(2860, "Mpu", "il modello: " & NomeModello & " del tipo: " & Tipo & " non esiste")
            Exit Sub
        End If

        RsModello.Dispose()

        ' Page settings are read from row 0 of Foglio and Righe, so the model is expected to have
        ' at least one row in each.
        TaFoglio = DsModello.Tables("Foglio").Copy()
        TaFoglio.Columns.Add("nPrimaPagina", GetType(Decimal))
        TaFoglio(0)("nPrimaPagina") = NumeroPrimaPagina
        TaFoglio.Columns.Add("NumerazionePagineSezione", GetType(Boolean))
        TaFoglio(0)("NumerazionePagineSezione") = NumerazionePagineSezione

        TaRighe = DsModello.Tables("Righe").Copy()
        TaControlli_I = DsModello.Tables("Controlli").Clone()

        TaControlli_I.TableName = "Controlli_I"
        TaControlli_I.Columns.Add("RigaX", GetType(Decimal))
        TaControlli_I.Columns.Add("TopX", GetType(Decimal))
        TaControlli_I.Columns.Add("ValoreFormattato", "".GetType())
        TaControlli_I.Columns.Add("nPagina", GetType(Decimal))
        TaControlli_I.Columns.Add("nSezione", GetType(Decimal))
        TaControlli_I.Columns.Add("nPagineDaSommareAsezione", GetType(Decimal))

        ' The row-field table is cloned after the extra columns are added, so both control tables
        ' share the same schema.
        TaControlli_R = TaControlli_I.Clone()
        TaControlli_R.TableName = "Controlli_R"

        Dim Contatore As DataColumn
        Contatore = TaControlli_R.Columns.Add("Contatore", Type.GetType("System.Int32"))
        Contatore.AutoIncrement = True

        Dim PrimaryKeyColumns(1) As DataColumn
        PrimaryKeyColumns(0) = TaControlli_R.Columns("Rigax")
        PrimaryKeyColumns(1) = Contatore
        TaControlli_R.PrimaryKey = PrimaryKeyColumns

        DsStampa = New DataSet
        DsStampa.Tables.Add(TaFoglio)
        DsStampa.Tables.Add(TaRighe)
        DsStampa.Tables.Add(TaControlli_I)
        DsStampa.Tables.Add(TaControlli_R)

        ' Layout starts on page 1 at the top margin.
        UltY = TaRighe(0)("MargineSuperiore")
        nPagina = 1

    End Sub

    ''' <summary>
    ''' A line must be closed by FineRiga before another is opened, otherwise error 2001 is raised.
    ''' </summary>
    Public Sub NuovaRiga()
        If RigaIniziata Then
            Err.Raise(2001, "MPU", "MPU: Attenzione si sta facendo 'NuovaRiga' senza 'FineRiga'")
        Else
            RigaX += 1

            ' Moves down by the previous line's tallest field; the spacing is added from the
            ' second line onward.
            UltY = UltY + MaxHeightRiga
            If RigaX > 1 Then
                UltY += TaRighe(0)("Interlinea")
            End If

            MaxHeightRiga = 0
            RigaIniziata = True
        End If
    End Sub

    ''' <summary>
    ''' Closes the current line, moving it to a new page when its bottom would pass Height minus
    ''' MargineInferiore, then stamps page, Top and offset on the line's fields. RetX is never
    ''' assigned, so 0 is returned.
    ''' </summary>
    Public Function FineRiga() As Decimal
        Dim RetX As Decimal
        If Not RigaIniziata Then
            Err.Raise(2001, "MPU", "MPU: Attenzione si sta facendo 'FineRiga' senza 'NuovaRiga'")
        Else
            If UltY + MaxHeightRiga > TaRighe(0)("Height") - TaRighe(0)("MargineInferiore") Then
                nPagina = nPagina + 1
                UltY = TaRighe(0)("MargineSuperiore")
            End If
            ' Only the last 50 rows are scanned, so one line's fields are expected to be among the
            ' 50 most recently added.
            Dim NK As Integer = TaControlli_R.Rows.Count - 50
            If NK < 0 Then NK = 0
            For k = NK To TaControlli_R.Rows.Count - 1
                If TaControlli_R.Rows(k)("RigaX") = RigaX Then
                    TaControlli_R.Rows(k)("nPagina") = nPagina
                    TaControlli_R.Rows(k)("Top") = UltY
                    TaControlli_R.Rows(k)("nPagineDaSommareAsezione") = nPagineDaSommareAsezione
                End If
            Next
            RigaIniziata = False
        End If
        Return RetX
    End Function

    ''' <summary>
    ''' Sections cannot nest: a second InizioSezione without FineSezione raises error 2002. With the
    ''' default argument 1 the offset is 0; InizioSezione(4) makes the section's pages start at 4.
    ''' </summary>
    Public Sub InizioSezione(Optional ByVal nPagineDaSommareAsezioneX As Decimal = 1)
        If SezioneIniziata Then
            Err.Raise(2002, "MPU", "MPU: Attenzione 'InizioSezione' ma senza 'FineSezione' precedente")
        Else
            SezioneIniziata = True
            nSezione += 1
            MaxHeightRiga = 0

            nPagineDaSommareAsezione = nPagineDaSommareAsezioneX - 1

            ' Every section after the first starts on a new page at the top margin.
            If nSezione > 1 Then
                nPagina = nPagina + 1
                UltY = TaRighe(0)("MargineSuperiore")
            End If

            ' Copies into TaControlli_I every model control on the sheet, plus any control with an
            ' empty ID, tagging each with this section's number.
            For s = 0 To DsModello.Tables("Controlli").Rows.Count - 1
                If DsModello.Tables("Controlli").Rows(s)("Contenitore").ToString.ToUpper = "FOGLIO" _
                 Or DsModello.Tables("Controlli").Rows(s)("ID").ToString = "" Then

                    Dim dr As DataRow
                    dr = TaControlli_I.NewRow
                    For i = 0 To DsModello.Tables("Controlli").Columns.Count - 1
                        Dim Colonna As String = DsModello.Tables("Controlli").Columns(i).ColumnName
                        dr(Colonna) = DsModello.Tables("Controlli").Rows(s)(i)
                    Next
                    dr("ValoreFormattato") = FormattaCampo(dr("Valore"), dr("Maschera"), dr("NonStampoSeZero"))
                    If DsModello.Tables("Controlli").Rows(s)("Contenitore").ToString.ToUpper = "RIGHE" Then
                        dr("left") = dr("left") + TaRighe(0)("left")
                    End If
                    dr("nPagineDaSommareAsezione") = nPagineDaSommareAsezione
                    dr("nSezione") = nSezione
                    TaControlli_I.Rows.Add(dr)
                End If
            Next

            ' Sheet values set in the previous section carry over to the new one. The two views
            ' are paired by position, relying on both sections having the same controls in model
            ' order.
            If nSezione > 1 Then
                Dim Ds1 As New DataView(TaControlli_I)
                Ds1.RowFilter = "nSezione=" & nSezione & " and Contenitore='FOGLIO'"

                Dim Ds0 As New DataView(TaControlli_I)
                Ds0.RowFilter = "nSezione=" & (nSezione - 1) & " and Contenitore='FOGLIO'"

                For l As Integer = 0 To Ds1.Count - 1
                    Ds1(l)("Valore") = Ds0(l)("Valore")
                    Ds1(l)("ValoreFormattato") = Ds0(l)("ValoreFormattato")
                Next

            End If

            SezioneIniziata = True

        End If
    End Sub

    Public Sub FineSezione()
        If Not SezioneIniziata Then
            Err.Raise(2002, "MPU", "MPU: Attenzione 'FineoSezione' ma senza 'InizioSezione' precedente")
        Else
            SezioneIniziata = False
        End If
    End Sub

    ''' <summary>
    ''' Sets a field's value. A sheet control of the current section is updated in place; a RIGHE
    ''' model control gets a new row in TaControlli_R for the current line, so it should be called
    ''' between NuovaRiga and FineRiga. Unknown names exit returning Nothing.
    ''' </summary>
    Public Function StCampo(ByVal NomeCampo As String, ByVal Valore As Object, Optional ByVal Maschera As String = "") As Object
        Dim ControlloEsiste As Boolean = False
        Dim ControlloRigoX As DataRow

        Dim drc() As DataRow = TaControlli_I.Select("ID='" & NomeCampo & "' and nSezione=" & nSezione)
        If drc.Length > 0 Then
            ControlloEsiste = True
            ControlloRigoX = drc(0)
        ElseIf DsModello.Tables("Controlli").Select("ID='" & NomeCampo & "' and Contenitore='RIGHE'").Count > 0 Then
            ControlloRigoX = TaControlli_R.NewRow

            Dim drc1() As DataRow = DsModello.Tables("Controlli").Select("ID='" & NomeCampo & "'")
            For i = 0 To DsModello.Tables("Controlli").Columns.Count - 1
                Dim Colonna As String = DsModello.Tables("Controlli").Columns(i).ColumnName
                ControlloRigoX(Colonna) = drc1(0)(i)
            Next
            ControlloRigoX("nSezione") = nSezione
            ControlloRigoX("RigaX") = RigaX

            TaControlli_R.Rows.Add(ControlloRigoX)
        Else
            If GetSetting("TalreDor", "DaNoi", "DaNoi") = "SI" Then MsgBox("Il campo " & NomeCampo & " non esiste sul modello", MsgBoxStyle.Information, "MpuAnteprimaN")
            Exit Function
        End If
        If Maschera <> "" Then ControlloRigoX("Maschera") = Maschera

        ' The mask override is applied before formatting, so the new mask takes effect
        ' immediately.
        ControlloRigoX("ValoreFormattato") = FormattaCampo(Valore, ControlloRigoX("Maschera"), ControlloRigoX("NonStampoSeZero"))

        ControlloRigoX("Valore") = Valore
        ControlloRigoX("nPagina") = 0
        ControlloRigoX("nPagineDaSommareAsezione") = 0
        Dim dim1 As SizeF
        If ControlloRigoX("Tipo") = RepProp.Tipi.Linea Then
        End If
        ' Page-number controls return 0 without measuring or affecting line height.
        If ControlloRigoX("Tipo") = RepProp.Tipi.Pagina Or ControlloRigoX("Tipo") = RepProp.Tipi.PaginaDiPagine Then
            Return (0)
        Else
            If ControlloRigoX("Tipo") = RepProp.Tipi.Multilinea Or ControlloRigoX("Tipo") = RepProp.Tipi.Campo Then

                Dim mySizeF As Object

                If ControlloRigoX("Tipo") = RepProp.Tipi.Multilinea Then
                    mySizeF = G.MeasureString(ControlloRigoX("ValoreFormattato"), Funzioni.DecodificaFont(ControlloRigoX("FontX")), ControlloRigoX("Width"))
                    dim1 = CType(mySizeF, SizeF)
                    ' Wrapped multiline text gets 4% extra height, e.g. a measured 50 becomes 52.
                    dim1.Height = dim1.Height + dim1.Height * 4 / 100
                Else
                    ' Single-line fields take the height of one character, whatever their content.
                    mySizeF = G.MeasureString("X", Funzioni.DecodificaFont(ControlloRigoX("FontX")), ControlloRigoX("Width"))
                    dim1 = CType(mySizeF, SizeF)

                    Select Case Valore.GetType.Name.ToUpper
                        Case "INT32", "INT64", "DECIMAL"
                            mySizeF = G.MeasureString(ControlloRigoX("ValoreFormattato"), Funzioni.DecodificaFont(ControlloRigoX("FontX")), ControlloRigoX("Width"))
                            Dim Dim2 As SizeF = CType(mySizeF, SizeF)
                            ' Numbers are right-aligned in the box: left 100, width 80, text width
                            ' 30 gives left 150.
                            ControlloRigoX("left") = ControlloRigoX("left") + ControlloRigoX("width") - Dim2.Width
                    End Select
                End If

                ControlloRigoX("Height") = dim1.Height
            End If

            If Not ControlloEsiste Then
                ' New row fields are shifted by the Righe container's left edge, matching what
                ' InizioSezione does for sheet controls.
                ControlloRigoX("left") = ControlloRigoX("left") + TaRighe(0)("left")
            End If
            ' Header-row fields do not count toward the line height used to advance UltY.
            If _
            Not ControlloEsiste _
            And ControlloRigoX("IntestazioneRighe") = False Then
                If MaxHeightRiga < dim1.Height Then MaxHeightRiga = dim1.Height
            End If
        End If
    End Function

    ''' <summary>
    ''' Image controls whose Valore matches ValoreIMM (case-insensitive) get PercorsoIMM as their
    ''' image path.
    ''' </summary>
    Public Function FineStampa(Optional ByVal ValoreIMM As String = "", Optional ByVal PercorsoIMM As String = "") As Integer()
        For i = 0 To TaControlli_I.Rows.Count - 1
            If TaControlli_I(i)("Tipo") = RepProp.Tipi.Immagine And ValoreIMM <> "" Then
                If TaControlli_I(i)("Valore").toupper = ValoreIMM.ToUpper Then
                    TaControlli_I(i)("immagine") = PercorsoIMM
                End If
            End If
        Next

        db.mClose()

        Dim Ds As New DataView(TaControlli_R)
        Ds.Sort = "nPagina DESC"
        Dim NumeroPagine As Integer = Ds(0)("nPagina")

        ' These local arrays shadow the public field, which is why it is referred to through Me
        ' below.
        Dim UltPagSezioni(1000) As Integer
        Dim PrimaPagSezioni(1000) As Integer

        ' Walks sections from 1 until one has no row fields, using only TaControlli_R rows to find
        ' each section's page range.
        Dim nSez As Integer = 1
        Do
            Ds = New DataView(TaControlli_R)
            Ds.RowFilter = "nSezione=" & nSez
            If Ds.Count = 0 Then Exit Do
            Ds.Sort = "nPagina"
            Dim Pag1 As Integer = Ds(0)("nPagina")
            PrimaPagSezioni(nSez) = (Ds(0)("nPagineDaSommareAsezione") + 1)

            Ds.Sort = "nPagina DESC"
            Dim Pag2 As Integer = Ds(0)("nPagina")
            ' Last page = pages spanned plus offset plus one: pages 3 to 5 with offset 3 give
            ' (5-3)+3+1 = 6.
            UltPagSezioni(nSez) = (Pag2 - Pag1) + Ds(0)("nPagineDaSommareAsezione") + 1

            nSez += 1
        Loop Until nSez > 1000
        UltPagSezioni(0) = 0
        nSez = 1
        ' Copies consecutive nonzero results into the public array, growing it one slot at a time;
        ' index 0 is left at 0.
        Do
            If UltPagSezioni(nSez) = 0 Then Exit Do
            ReDim Preserve Me.UltPagSezioni(nSez)
            Me.UltPagSezioni(nSez) = UltPagSezioni(nSez)
            nSez += 1
        Loop Until nSez > 1000
        Return Me.UltPagSezioni
    End Function

    ''' <summary>
    ''' Adds vertical space to the cursor one unit per step; a page break is only checked at the
    ''' next FineRiga.
    ''' </summary>
    Public Sub SaltaRighe(Optional ByVal RigheSeparazione As Integer = 10)
        For jjj As Integer = 1 To RigheSeparazione
            UltY += 1
        Next
    End Sub

    Private Function FormattaCampo(ByVal Valore As Object, ByVal Maschera As String, ByVal NonStampoSeZero As Boolean) As String
        Select Case Valore.GetType.Name.ToUpper
            Case "INT32", "INT64", "DECIMAL"
                ' A newly constructed NumberFormatInfo carries invariant settings, whose group
                ' separator is a comma, so the mask's '.' and ',' are swapped through the '!'
                ' placeholder: "#.##0,00" becomes "#,##0.00".
                Dim Nfi As New System.Globalization.NumberFormatInfo
                If Nfi.CurrencyGroupSeparator = "," Then
                    Maschera = Maschera.Replace(".", "!")
                    Maschera = Maschera.Replace(",", ".")
                    Maschera = Maschera.Replace("!", ",")
                End If
                Dim Testo As String = Format(Valore, Maschera)
                ' With NonStampoSeZero a zero prints as a single space, so the cell stays blank.
                If Valore = 0 And NonStampoSeZero Then
                    Testo = " "
                End If
                Return Testo
            ' Dates become dd/MM/yy with the year reduced by 2000 or 1900, e.g. 5 March 2007 gives
            ' "05/03/07".
            Case "DATETIME"
                Dim Anno As Integer = Year(Valore)
                If Anno >= 2000 Then
                    Anno = Anno - 2000
                Else
                    Anno = Anno - 1900
                End If
                Dim Mese As String = Month(Valore).ToString
                If Len(Mese) = 1 Then Mese = "0" & Mese
                Dim Giorno As String = DateAndTime.Day(Valore).ToString
                If Len(Giorno) = 1 Then Giorno = "0" & Giorno
                Return Giorno & "/" & Mese & "/" & Anno.ToString("00")
            Case Else
                Return Valore.ToString
        End Select
    End Function

End Class
End Namespace
