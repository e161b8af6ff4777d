' A user control that loads the rows of a SQL query into a grid and lets the user filter, search,
' restyle and pick rows by their ID column. McRefresh1 is the entry point: it unbinds and clears
' the grid, then ImpostaColonne opens an MdbSQL recordset on Db and ZRecordSource, binds its table
' through Bs and sizes and formats each column by field type. McRefresh1 then applies the ZOrderBy
' sort and positions on zValoreIniziale. AggiornaRiga reloads a single row by ID, and
' G1_RowStateChanged styles rows from an optional AspRiga code column. The Paint handler lays out
' the grid, filter panel and search box and draws the bordered caption frame; mouse and Enter
' handlers raise the Trovato events with the current row's ID.
Imports Extensions
Imports System.ComponentModel
''' <summary>
''' DefaultEventAttribute makes Trovato the event the form designer wires up when the control is
''' double-clicked.
''' </summary>
<DefaultEvent("Trovato")> _
Public Class GrigliaX
    Dim _NomeCampoRitorno As String
    ''' <summary>
    ''' Read only inside ImpostaColonne, so a change shows after the next refresh; when it is False
    ''' the alternating style is left as it was.
    ''' </summary>
    Dim _zAlternateColor As Boolean = True
    Dim _zBackColorCells As Color = Color.White
    <Category(".Mc")> _
Public Property zAlternateColor() As Boolean
        Get
            Return _zAlternateColor
        End Get
        Set(ByVal value As Boolean)
            _zAlternateColor = value
        End Set
    End Property
    <Category(".Mc")> _
Public Property zBackColorCells() As Color
        Get
            Return _zBackColorCells
        End Get
        Set(ByVal value As Color)
            _zBackColorCells = value
            ' The grid background changes at once, but header colours are set here only at design
            ' time; at run time ImpostaColonne applies them on each refresh.
            G1.BackgroundColor = zBackColorCells
            If Me.DesignMode Then
                If zBackColorCells <> Color.White Then
                    ' Header BackColor only shows once visual styles are off for headers, so both
                    ' are switched together, and white restores the themed headers.
                    G1.EnableHeadersVisualStyles = False
                    G1.ColumnHeadersDefaultCellStyle.BackColor = zBackColorCells
                Else
                    G1.EnableHeadersVisualStyles = True
                End If
            End If
        End Set
    End Property
    Dim _zTred As Boolean = False

    <Category(".Mc")> _
Public Property zTred() As Boolean
        Get
            Return _zTred
        End Get
        Set(ByVal value As Boolean)
            ' Repaints only on a real change; the value is handed to RoundedRectangle.Create in
            ' the Paint handler.
            If _zTred <> value Then
                _zTred = value
                Refresh()
            End If
        End Set
    End Property
    Dim _zSelezBluConAspRiga As Boolean = True
    <Category(".Mc")> _
Public Property zSelezBluConAspRiga() As Boolean
        Get
            Return _zSelezBluConAspRiga
        End Get
        Set(ByVal value As Boolean)
            ' Read by G1_RowStateChanged: when True, a row's selection colours are taken from the
            ' colours its AspRiga code gave it.
            If _zSelezBluConAspRiga <> value Then
                _zSelezBluConAspRiga = value
                Refresh()
            End If
        End Set
    End Property
    Dim _RecordSource As String
    <Category(".Mc")> _
Public Property ZRecordSource() As String
        Get
            Return _RecordSource
        End Get
        Set(ByVal value As String)
            _RecordSource = value
        End Set
    End Property
    Dim _OrderBy As String
    <Category(".Mc")> _
Public Property ZOrderBy() As String
        Get
            If _OrderBy Is Nothing Then
                Return Nothing
            Else
                Return _OrderBy
            End If
        End Get
        Set(ByVal value As String)
            _OrderBy = value
        End Set
    End Property
    ''' <summary>
    ''' Chooses Descending instead of Ascending when McRefresh1 sorts on ZOrderBy.
    ''' </summary>
    Public _OrdineDescrescente As Boolean
    <Category(".Mc")> _
Public Property zOrdineDescrescente() As Boolean
        Get
            Return _OrdineDescrescente
        End Get
        Set(ByVal value As Boolean)
            _OrdineDescrescente = value
        End Set
    End Property
    Dim _TabTemp As String = ""
    <Category(".Mc")> _
Public Property ZTabTemp() As String
        Get
            Return _TabTemp
        End Get
        Set(ByVal value As String)
            _TabTemp = value
        End Set
    End Property

    Dim _NomeCampoIngresso As String
    <Category(".Mc")> _
Public Property zNomeCampoIngresso() As String
        Get
            Return _NomeCampoIngresso
        End Get
        Set(ByVal value As String)
            _NomeCampoIngresso = value
        End Set
    End Property
    Dim _ValoreIniziale As Object
    <Category(".Mc")> _
Public Property zValoreIniziale() As Object
        Get
            Return _ValoreIniziale
        End Get
        Set(ByVal value As Object)
            _ValoreIniziale = value
        End Set
    End Property
    Dim _AbilitaFiltra As Boolean = False
    <Category(".Mc")> _
Public Property zAbilitaFiltra() As Boolean
        Get
            Return _AbilitaFiltra
        End Get
        Set(ByVal value As Boolean)
            _AbilitaFiltra = value
            ' RaisePaintEvent with a Nothing argument reaches GrigliaX_Paint, which only redoes
            ' the layout and stops before drawing, so the grid is resized to fill or free the
            ' filter panel's space.
            P1.Visible = value
            RaisePaintEvent(Nothing, Nothing)
        End Set
    End Property

    Dim _AbilitaCerca As Boolean = True
    <Category(".Mc")> _
Public Property zAbilitaCerca() As Boolean
        Get
            Return _AbilitaCerca
        End Get
        Set(ByVal value As Boolean)
            _AbilitaCerca = value
            ' Same layout-only pass as zAbilitaFiltra, so the "Posiziona" label and the print
            ' button line up again next to the search box.
            tCerca.Visible = value
            RaisePaintEvent(Nothing, Nothing)
        End Set
    End Property
    Dim _Font As New Font("Microsoft Sans Serif", 9.75)
    <Category(".Mc")> _
Public Property zFont() As Font
        Get
            ' A font set to Nothing is replaced by an Arial 8 font on the next read.
            If _Font Is Nothing Then
                _Font = New Font("Arial", 8)
            End If
            Return _Font
        End Get
        Set(ByVal value As Font)
            _Font = value
            ' Headers get a bold copy of the same family and size; the grid's cell fonts take
            ' _Font only in the next ImpostaColonne.
            G1.ColumnHeadersDefaultCellStyle.Font = New Font(_Font.FontFamily.Name, _Font.Size, FontStyle.Bold)
            Refresh()
        End Set
    End Property
    Dim _SpessoreBordo As Integer = 1
    <Category(".Mc")> _
Public Property zSpessoreBordo() As Integer
        Get
            Return _SpessoreBordo
        End Get
        Set(ByVal value As Integer)
            ' Values outside 0..10 fall back to 1: 15 becomes 1, and so does -2. The border width
            ' drives every offset in the Paint layout.
            If value < 0 Or value > 10 Then
                value = 1
            End If
            If _SpessoreBordo <> value Then
                _SpessoreBordo = value
                Refresh()
            End If
        End Set
    End Property

    Dim _Caption As String = ""
    <Category(".Mc")> _
Public Property zCaption() As String
        Get
            Return _Caption
        End Get
        Set(ByVal value As String)
            ' A non-empty caption is drawn in the top border line and also pushes the grid down in
            ' the Paint layout.
            _Caption = value
            Refresh()
        End Set
    End Property


    Dim _FontCaption As New Font("Microsoft Sans Serif", 10)
    <Category(".Mc")> _
Public Property zFontCaption() As Font
        Get
            If _FontCaption Is Nothing Then
                _FontCaption = New Font("Microsoft Sans Serif", 9.75)
            End If
            Return _FontCaption
        End Get
        Set(ByVal value As Font)
            _FontCaption = value
            Refresh()
        End Set
    End Property
    ''' <summary>
    ''' Used both for the border pen and for the caption text brush.
    ''' </summary>
    Dim _ColoreLabel As Color = Color.Blue
    <Category(".Mc")> _
Public Property zColoreLabel() As Color
        Get
            Return _ColoreLabel
        End Get
        Set(ByVal value As Color)
            _ColoreLabel = value
            Refresh()
        End Set
    End Property
    Dim _BackColor As Color = Color.White
    ''' <summary>
    ''' Only stored; the constructor copies the initial value to the grid background, while the
    ''' Paint handler fills the frame with DefaultBackColor.
    ''' </summary>
    Overrides Property BackColor() As Color
        Get
            Return _BackColor
        End Get
        Set(ByVal value As Color)
            _BackColor = value
        End Set
    End Property
    ''' <summary>
    ''' Per-field overrides matched against column headers ignoring case: FontX applies to any
    ''' matching column, MaxDecimali only to Decimal columns.
    ''' </summary>
    Public zColonne As New List(Of Colonne)
    ''' <summary>
    ''' A Colonne entry always carries a font, 9.75 pt by default, so listing a field only for its
    ''' decimals also replaces that column's cell font.
    ''' </summary>
    Public Class Colonne
        Dim _NomeField As String
        Dim _FontX As New Font("Microsoft Sans Serif", 9.75)
        Public Sub New(ByVal NomeFieldx As String, ByVal MaxDecimalix As Integer)
            NomeField = NomeFieldx
            MaxDecimali = MaxDecimalix
        End Sub
        Public Sub New()
        End Sub
        Public Property NomeField As String
            Get
                Return _NomeField
            End Get
            Set(value As String)
                _NomeField = value
            End Set
        End Property
        Public Property FontX As Font
            Get
                Return _FontX
            End Get
            Set(value As Font)
                _FontX = value
            End Set
        End Property
        ''' <summary>
        ''' A Colonne made with the empty constructor keeps MaxDecimali 0, which forces a
        ''' whole-number format on a Decimal column; -1 leaves the field's own decimal count.
        ''' </summary>
        <Description("Me.GrigliaRigheIva.ZColonne = New BrariZa.GrigliaX.Colonne() {New BrariZa.GrigliaX.Colonne(''Dare'', 1)}")> _
        Public Property MaxDecimali As Integer
            Get
                Return _MaxDecimali
            End Get
            Set(value As Integer)
                _MaxDecimali = value
            End Set
        End Property
        Dim _MaxDecimali As Integer
    End Class
    Dim _AdattaColonneAlTitolo As Boolean = False
    <Category(".Mc")> _
Public Property zAdattaColonneAlTitolo() As Boolean
        Get
            Return _AdattaColonneAlTitolo
        End Get
        Set(ByVal value As Boolean)
            _AdattaColonneAlTitolo = value
        End Set
    End Property


    ''' <summary>
    ''' Every raise passes the current row's ID cell, converted to Long.
    ''' </summary>
    Public Event Trovato(ByVal ID As Long)
    Public Event TrovatoClick(ByVal ID As Long)
    Public Event TrovatoClickTastoDx(ByVal ID As Long)
    ''' <summary>
    ''' Sits between the recordset's table and G1: Position moves the current row, Find looks rows
    ''' up by field value, and Filter is what Filtra sets.
    ''' </summary>
    Dim Bs As New BindingSource

    ''' <summary>
    ''' Set to True by ImpostaColonne when the query has an AspRiga column and not set back in this
    ''' class, so G1_RowStateChanged also checks that the column still exists.
    ''' </summary>
    Dim EsisteAspRiga As Boolean = False
    ''' <summary>
    ''' Connection handed to every Rs.Open; it must be set before McRefresh1 or AggiornaRiga runs.
    ''' </summary>
    Public Db As MdbSQL.Mdb
    Sub AggiornaRigaSelezionato()
        Dim X As Object = ""
        Dim IDX As Object = G1.CurrentRow.Cells("ID").Value
        Dim rx As DataGridViewRow = G1.CurrentRow
        Dim T21 As DataGridViewRowCollection = G1.Rows
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch; any error inside is shown in a message box rather than
    ''' thrown to the caller.
    ''' </summary>
    Sub McRefresh1(Optional ByVal Salta As Boolean = False)

        Try
            Dim t1 As Long = Now.Ticks
            Static Endi As Integer = 0
            ' The grid stays hidden while columns are regenerated, sized and sorted, so the
            ' intermediate states are not drawn.
            Me.G1.Visible = False
            ' Unbinding first ends the current cell: under Mono a cell left in edit mode keeps its
            ' row index, and clearing the columns then indexes the removed row. Rebinding from
            ' Nothing also rebuilds the cleared columns (Mono keeps none when the same Bs is set again).
            Me.G1.DataSource = Nothing
            Me.G1.Columns.Clear()
            ImpostaColonne()
            Dim Scr2 = G1.ScrollBars
            ' In VB, Nothing compares equal to "", so an unset ZOrderBy skips sorting altogether.
            If _OrderBy <> "" Then
                'controllo se esiste la colonna in griglia 'OrderBy'
                ' Column names match ignoring case, as under .NET (Mono's lookup is case-sensitive).
                For Each c As DataGridViewColumn In G1.Columns
                    ' Adopts the grid's spelling, so "codice" becomes "Codice" and the stored
                    ' ZOrderBy value changes with it.
                    If String.Compare(c.Name, _OrderBy, True) = 0 Then _OrderBy = c.Name
                Next
                If G1.Columns.Contains(_OrderBy) = False Then
                    ' Only warns; the Sort below then gets no column and throws, and the outer
                    ' Catch reports it, skipping the positioning and the row count.
                    MsgBox("Su RT è impostato 'orderBy'=" & _OrderBy & " ma la colonna non esiste nella griglia")
                End If
                If _OrdineDescrescente = True Then
                    ' Sorting a bound grid sorts through Bs and raises G1_Sorted, which itself
                    ' resets the position and repositions on zValoreIniziale.
                    Me.G1.Sort(Me.G1.Columns(_OrderBy), System.ComponentModel.ListSortDirection.Descending)
                Else
                    Me.G1.Sort(Me.G1.Columns(_OrderBy), System.ComponentModel.ListSortDirection.Ascending)
                End If

            End If
            If Not zValoreIniziale Is Nothing Then
                ' Type names from GetType are compared, so String, Int32, Int64 and Decimal values
                ' are searched; a value of another type, such as Double, leaves the position
                ' untouched.
                Select Case zValoreIniziale.GetType.Name.ToUpper
                    Case "STRING"
                        ' An empty string is skipped, but unlike Nothing it does not clear the
                        ' selection.
                        If zValoreIniziale <> "" Then
                            Bs.Position = Bs.Find(zNomeCampoIngresso, zValoreIniziale)
                        End If
                    Case "INT32", "LONG", "DECIMAL", "INT", "INT64"
                        Bs.Position = Bs.Find(zNomeCampoIngresso, zValoreIniziale)
                End Select
            Else
                Me.G1.ClearSelection()
            End If

            Me.G1.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCells
            ' Counts the rows the grid holds after binding and sorting, prefixed with "n.righe";
            ' Filtra later writes the bare number.
            Label2.Text = "n.righe " & G1.Rows.Count.ToString
        Catch ex As Exception
            MsgBox("GrigliaX 'McRefresh1'" & vbCrLf & Err.Description)
        End Try
        ' Runs even after an error: the grid shows again, and the highlight is cleared but not
        ' Bs.Position.
        Me.G1.Visible = True
        G1.ClearSelection()
    End Sub

 
    ''' <summary>
    ''' Binds a fresh recordset and styles each generated column by the field type that Rs.Field
    ''' reports, then tries to restore the previous sort and current ID.
    ''' </summary>
    Sub ImpostaColonne()
        Dim idselez As Long = 0
        Try
            ' With no current row or no ID column the exception is swallowed and idselez stays 0,
            ' which leads to the ClearSelection at the end.
            idselez = G1.CurrentRow.Cells("ID").Value
        Catch ex As Exception

        End Try
        ' Saved before rebinding and reapplied after the loop. When reached from McRefresh1 the
        ' grid is already unbound and cleared, so no sort and no current row remain and nothing is
        ' restored.
        Dim cx As DataGridViewColumn = G1.SortedColumn
        Dim ordinex As Integer = G1.SortOrder
        Dim Rs = New MdbSQL.Recordset
        If Not Rs.Name = "" Then Rs.Dispose()
        Rs.Open(Db, ZRecordSource, False, ZTabTemp)
        Rs._RsGriglia = True
        Bs.DataSource = Rs.GetDataTable
        ' Binding makes the grid generate one column per table field; the loop below styles those
        ' generated columns.
        Me.G1.DataSource = Bs
        Me.G1.Font = _Font
        ' Every column is read-only, so no cell is ever edited. Under Mono EditOnEnter still opens
        ' the current cell for editing, and a 0 shown blank cannot be read back: the grid stayed on
        ' that row, and a click on another row opened the first one.
        Me.G1.EditMode = DataGridViewEditMode.EditProgrammatically
        Me.G1.ColumnHeadersDefaultCellStyle.Font = _Font
        Me.G1.ColumnHeadersDefaultCellStyle.WrapMode = DataGridViewTriState.True
        Me.G1.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        ' Same rule as the zBackColorCells setter: the header colour shows only with header visual
        ' styles turned off.
        If zBackColorCells <> Color.White Then
            G1.EnableHeadersVisualStyles = False
            Me.G1.ColumnHeadersDefaultCellStyle.BackColor = zBackColorCells
        End If
        Me.G1.DefaultCellStyle.Font = _Font
        Me.G1.DefaultCellStyle.WrapMode = DataGridViewTriState.False
        Me.G1.RowsDefaultCellStyle.BackColor = zBackColorCells
        If zAlternateColor = True Then
            Me.G1.AlternatingRowsDefaultCellStyle.BackColor = Color.LightYellow
        End If
        ' The grid's own Graphics is used so that each measured width matches the surface the text
        ' is drawn on; Using disposes it.
        Using gx As Graphics = Me.G1.CreateGraphics

      ' AspRiga only carries a style code, so it is hidden, and the flag turns on row styling and
      ' wider date columns.
      If G1.Columns("AspRiga") Is Nothing = False Then G1.Columns("AspRiga").Visible = False : EsisteAspRiga = True
        For Each c As DataGridViewColumn In Me.G1.Columns
            'setta larghezze
            c.ReadOnly = True
            ' Fields are looked up by HeaderText, which still equals the field name here because
            ' the SELEZIONATO rename happens later in the same pass. Any unlisted type ends in
            ' Err.Raise, which leaves this method and reaches McRefresh1's Catch.
            Select Case Rs.Field(c.HeaderText).tipo
                Case GetType(Date)
                    c.DefaultCellStyle.Format = "dd/MM/yy"
                    c.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                    Dim ds As SizeF = gx.MeasureString("XX/XX/XX", _Font, 1000)
                    If EsisteAspRiga = True Then
                        ' Width fits the text "XX/XX/XX" in the grid font; with AspRiga present it
                        ' grows by 15%, so 60 px becomes 69.
                        c.Width = ds.Width + ds.Width * 15 / 100
                    Else
                        c.Width = ds.Width
                    End If

                Case GetType(String)
                    ' Fields longer than 20 characters get the width of a fixed 27-character
                    ' sample and wrap inside it.
                    If Rs.Field(c.HeaderText).Lun > 20 Then
                        c.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                        c.DefaultCellStyle.WrapMode = DataGridViewTriState.True
                        Dim ds As SizeF = gx.MeasureString("XXXXXXXXXXXXXXXXXXXXXXXXXXX", G1.DefaultCellStyle.Font, 10000)
                        c.Width = ds.Width
                    Else
                        c.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                        c.DefaultCellStyle.WrapMode = DataGridViewTriState.True
                        ' Shorter fields are sized from a string of Lun "1" digits, then
                        ' corrected. Lun 1 measured at 10 px gives 15 px after the 50% and 25
                        ' after the +10; Lun 10 measured at 80 px loses 15 px and ends at 65.
                        Dim ds As SizeF = gx.MeasureString(New String("1", Rs.Field(c.HeaderText).Lun * 1), G1.DefaultCellStyle.Font, 10000)
                        If Rs.Field(c.HeaderText).Lun = 1 Then ds.Width += ds.Width * 50 / 100
                        c.Width = ds.Width
                        If Rs.Field(c.HeaderText).Lun <= 4 Then
                            c.Width += 10
                        Else

                            Dim dx As Double = 1.5 * Rs.Field(c.HeaderText).Lun
                            c.Width -= dx
                        End If
                    End If
                Case GetType(Decimal)
                    c.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                    c.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    ' Digits after the point follow the field's NumDecimali, so 2 gives
                    ' "###,##0.00".
                    c.DefaultCellStyle.Format = "###,##0." & New String("0", Rs.Field(c.HeaderText).NumDecimali)

                    If zColonne Is Nothing = False Then
                        For Each zX As Colonne In zColonne
                            ' A matching Colonne entry with MaxDecimali 1 changes the format to
                            ' "###,##0.0"; negative values keep the field's format.
                            If zX.NomeField.ToUpper = c.HeaderText.ToUpper AndAlso zX.MaxDecimali > -1 Then
                                c.DefaultCellStyle.Format = "###,##0." & New String("0", zX.MaxDecimali)
                            End If
                        Next
                    End If

                    Dim ds As SizeF = gx.MeasureString("9.000.000,00", G1.DefaultCellStyle.Font, 10000)
                    ' Width fits the sample "9.000.000,00" plus 5%; columns named SC1, SC2 or SC3
                    ' get half of that.
                    c.Width = ds.Width + ds.Width * 5 / 100
                    If c.Name.ToUpper = "SC1" Or _
                        c.Name.ToUpper = "SC2" Or _
                        c.Name.ToUpper = "SC3" Then
                        c.Width = c.Width / 2
                    End If

                Case GetType(Long), GetType(Integer)
                    c.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                    c.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    c.DefaultCellStyle.Format = "####0"
                    ' The five-character format string itself is measured as the digit sample,
                    ' while the header text gets 25% extra. A 40 px header becomes 50 and beats a
                    ' 35 px sample, so the column is 50 px wide.
                    Dim ds As SizeF = gx.MeasureString(c.DefaultCellStyle.Format, G1.DefaultCellStyle.Font, 10000)
                    'carcolo la larghezza del titolo
                    Dim ds2 As SizeF = gx.MeasureString(c.HeaderText, G1.ColumnHeadersDefaultCellStyle.Font, 10000)
                    ds2.Width += ds2.Width * 25 / 100
                    If ds2.Width > ds.Width Then
                        c.Width = ds2.Width
                    Else
                        c.Width = ds.Width
                    End If

                ' Boolean and Short fields get a fixed, centred 20 px column.
                Case GetType(Boolean), GetType(Short)
                    c.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                    c.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    c.Width = 20
                Case Else
                    Err.Raise(2220, "GrigliaX", "GRIGLIAX: tipo non previsto: " & Rs.Field(c.HeaderText).tipo.Name)
            End Select


            If Not zColonne Is Nothing Then
                For Each zX As Colonne In zColonne
                    If zX.NomeField.ToUpper = c.HeaderText.ToUpper Then
                        c.DefaultCellStyle.Font = zX.FontX

                    End If

                Next

            End If
            ' Renamed to "X", halved and frozen so it stays in view during horizontal scrolling;
            ' after the rename HeaderText no longer matches the field name.
            If c.HeaderText.ToUpper = "SELEZIONATO" Then
                c.DefaultCellStyle.ForeColor = Color.Red
                c.HeaderText = "X"
                c.Width = c.Width / 2
                c.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                c.DefaultCellStyle.Font = New Font(_Font, FontStyle.Bold)
                c.Frozen = True
            End If

        Next
        ' Disposed only after the loop, because Rs.Field is read for every column.
        Rs.Dispose()
        ' Each empty Then skips one branch: Descending runs only the second Sort and Ascending
        ' only the first, while SortOrder.None runs both and ends descending.
        If cx Is Nothing = False Then
            If ordinex = SortOrder.Descending Then
            Else
                G1.Sort(G1.Columns(cx.Name), System.ComponentModel.ListSortDirection.Ascending)
            End If
            If ordinex = SortOrder.Ascending Then
            Else
                G1.Sort(G1.Columns(cx.Name), System.ComponentModel.ListSortDirection.Descending)
            End If
        End If
        ' Widens any column narrower than its header text plus 10 px, measured in G1.Font.
        If _AdattaColonneAlTitolo = True Then
            For Each c As DataGridViewColumn In Me.G1.Columns
                c.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                Dim stt As String = New String("X", c.HeaderText.Length)
                Dim dt As SizeF = gx.MeasureString(c.HeaderText, G1.Font, 1000)
                If c.Width < dt.Width + 10 Then
                    c.Width = dt.Width + 10
                End If
            Next
        End If
        End Using
        If idselez > 0 Then
            ' The previously current ID is searched again in the new data; Bs.Find returns -1 when
            ' it is gone.
            Bs.Position = Bs.Find("ID", idselez)
        Else
            G1.ClearSelection()
        End If
    End Sub
    ''' <summary>
    ''' Reloads one record and copies it into the grid row with the same ID, then restyles that row.
    ''' Returns "" on success, otherwise a message that names the ID; an empty result fails at
    ''' Rows(0) and is reported the same way.
    ''' </summary>
    Public Function AggiornaRiga(ByVal ID As Long) As String
        Dim st As String = ""
        Try
            Dim MyQuery As String = Me.ZRecordSource
            Dim TableAlias As String = GetTableAlias(MyQuery)
            ' With query "SELECT * FROM dbo.A a ORDER BY x" and ID 5, the query becomes "SELECT *
            ' FROM dbo.A a WHERE  a.ID = 5  ORDER BY x".
            Dim Cnd As String = " " & TableAlias & ".ID = " & ID & " "
            Dim Select1 As String = ""
            ' Clause keywords are found ignoring case only with a space on each side, so a clause
            ' that starts a line, or follows a tab, is not seen.
            Dim PosGroup = MyQuery.IndexOf(" GROUP BY ", StringComparison.OrdinalIgnoreCase)
            Dim PosHaving = MyQuery.IndexOf(" HAVING ", StringComparison.OrdinalIgnoreCase)
            Dim PosOrder = MyQuery.IndexOf(" ORDER BY ", StringComparison.OrdinalIgnoreCase)
            Dim PosWhere = MyQuery.IndexOf(" WHERE ", StringComparison.OrdinalIgnoreCase)
            ' Existing conditions are wrapped in parentheses so that an OR among them cannot
            ' bypass the ID test: "SELECT * FROM T WHERE a=1 OR b=2" with ID 5 becomes "SELECT *
            ' FROM T WHERE (a=1 OR b=2) AND  T.ID = 5 ".
            If PosWhere > -1 Then 'Where già presente
                'cerco l'indice della struttura dopo la quale aggiungere le condizioni
                Dim Pos = PosGroup
                ' Keeps the earliest of GROUP BY, HAVING and ORDER BY, since the condition has to
                ' go before all of them.
                If Pos = -1 OrElse (PosHaving > -1 AndAlso PosHaving < Pos) Then Pos = PosHaving
                If Pos = -1 OrElse (PosOrder > -1 AndAlso PosOrder < Pos) Then Pos = PosOrder
                If Pos = -1 Then
                    Select1 = MyQuery.Insert(PosWhere + 7, "(") & ") AND " & Cnd
                Else
                    ' The later position is filled first so PosWhere still points at the right
                    ' place: for "... WHERE a=1 ORDER BY x", the ") AND  T.ID = 5 " goes before
                    ' ORDER BY and then "(" right after " WHERE ".
                    Select1 = MyQuery.Insert(Pos, ") AND " & Cnd).Insert(PosWhere + 7, "(")
                End If
            Else
                'cerco l'indice della struttura dopo la quale aggiungere le condizioni
                Dim PosW = PosGroup
                If PosW = -1 OrElse (PosHaving > -1 AndAlso PosHaving < PosW) Then PosW = PosHaving
                If PosW = -1 OrElse (PosOrder > -1 AndAlso PosOrder < PosW) Then PosW = PosOrder
                If PosW = -1 Then
                    Select1 = MyQuery & " WHERE " & Cnd 'aggiungo le condizioni in fondo
                Else
                    ' Without a WHERE, it is placed before the first trailing clause: "SELECT *
                    ' FROM T ORDER BY x" becomes "SELECT * FROM T WHERE  T.ID = 5  ORDER BY x".
                    Select1 = MyQuery.Insert(PosW, " WHERE " & Cnd)
                End If
            End If
            'richiedo la riga al db
            Dim Rs As New MdbSQL.Recordset()
            Try
            Rs.Open(Db, Select1, False, ZTabTemp, Nothing, False, False, Nothing, 30)
            Rs._RsGriglia = True
            ' Only the first returned row is used, and columns are matched by grid column name.
            Dim drx As DataRow = Rs.GetDataTable.Rows(0)
            For Each rz As DataGridViewRow In Me.G1.Rows
                ' Only the first grid row holding this ID is updated, because of the Exit For.
                If rz.Cells("ID").Value = ID Then
                    For Each c As DataGridViewColumn In Me.G1.Columns
                        ' Each grid column must exist in the reloaded row; an unknown name throws
                        ' and ends up in the returned message.
                        rz.Cells(c.Name).Value = drx(c.Name)
                    Next
                    ' Called directly because setting values does not run the style code; it only
                    ' acts when EsisteAspRiga is set.
                    G1_RowStateChanged(Me.G1, New DataGridViewRowStateChangedEventArgs(rz, DataGridViewElementStates.None))
                    Exit For
                End If
            Next
            Finally
            ' Runs also when Rows(0) or the copy throws, before the outer Catch builds the
            ' message.
            Rs.Dispose()
            End Try
        Catch ex As Exception
            st = "Funz. AggiornaRiga Id=" & ID.ToString & vbCrLf & ex.Message
        End Try
        Return st
    End Function

    ''' <summary>
    ''' Returns the alias that follows the first word after " FROM ", or that word itself when there
    ''' is no alias. For "SELECT * FROM dbo.Clienti c WHERE x=1" the result is "c"; for "SELECT *
    ''' FROM dbo.Clienti WHERE x=1" it is "dbo.Clienti". Without " FROM " the fixed name dbo.Ricon is
    ''' returned.
    ''' </summary>
    Private Function GetTableAlias(ByVal query As String) As String
        Dim PosFrom = query.IndexOf(" FROM ", StringComparison.OrdinalIgnoreCase)
        If PosFrom = -1 Then
            Return "dbo.Ricon"
        Else
            Dim Qry As String = query.Substring(PosFrom + 6).Trim 'estraggo tutto dopo FROM
            Dim PosSpace As Integer = Qry.IndexOf(" ", StringComparison.OrdinalIgnoreCase) 'cerco uno spario
            Dim PosDot As Integer = Qry.IndexOf(".") 'cerco un punto
            ' The table name ends at the first space after a dot, so a schema-qualified name like
            ' dbo.Clienti stays in one piece.
            If PosDot > -1 And (PosSpace = -1 Or PosDot < PosSpace) Then
                PosSpace = Qry.IndexOf(" ", PosDot)
                If PosSpace = -1 Then PosSpace = Qry.Length
                Return AliasTabella(Qry, PosSpace)
            Else
                If PosSpace = -1 Then PosSpace = Qry.Length
                Return AliasTabella(Qry, PosSpace)
            End If
        End If
    End Function
    ''' <summary>
    ''' Decides between the first word and the next one. "Clienti AS c WHERE" gives "c", "Clienti c,
    ''' Altri" gives "c", and "Clienti INNER JOIN" gives "Clienti" because a keyword is not an
    ''' alias.
    ''' </summary>
    Private Function AliasTabella(ByVal Qry As String, ByVal PosSpace As Integer) As String
        Dim Tabella As String = Qry.Substring(0, PosSpace).Trim
        ' A first word ending in a comma is returned with the comma still on it.
        If Tabella.EndsWith(",") Then Return Tabella
        Dim Parole() As String = Qry.Substring(PosSpace).Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        Dim I As Integer = 0
        If Parole.Length > I AndAlso Parole(I).ToUpper = "AS" Then I += 1
        If Parole.Length > I Then
            Select Case Parole(I).ToUpper
                Case "WHERE", "GROUP", "HAVING", "ORDER", "INNER", "LEFT", "RIGHT", "FULL", "CROSS", "OUTER", "JOIN", "WITH", "UNION", "ON"
                Case Else
                    Dim NomeAlias As String = Parole(I).TrimEnd(","c)
                    If NomeAlias <> "" Then Return NomeAlias
            End Select
        End If
        Return Tabella
    End Function
    ''' <summary>
    ''' Moves Bs to the first row whose NomeCampo equals Valore, accepting the same value types as
    ''' McRefresh1; the selection highlight is not changed.
    ''' </summary>
    Sub Posiziona(ByVal Valore As Object, Optional ByVal NomeCampo As String = "ID")
        Try
            If Not Valore Is Nothing Then
                Select Case Valore.GetType.Name.ToUpper
                    Case "STRING"
                        If Valore <> "" Then
                            Bs.Position = Bs.Find(NomeCampo, Valore)
                        End If
                    Case "INT32", "LONG", "DECIMAL", "INT", "INT64"
                        Bs.Position = Bs.Find(NomeCampo, Valore)
                End Select
            End If
        Catch ex As Exception
            MsgBox("GrigliaX 'Posizione'" & vbCrLf & Err.Description)
        End Try
    End Sub
    ''' <summary>
    ''' Unlike Posiziona it acts only on a match, and also highlights and scrolls to the row. Find's
    ''' index can be used as the grid row index because the bound grid lists rows in Bs order.
    ''' </summary>
    Sub PosizionaNew(ByVal Valore As Object, Optional ByVal NomeCampo As String = "ID")
        Try
            If Not Valore Is Nothing Then
                Dim Pos As Integer = -1
                Select Case Valore.GetType.Name.ToUpper
                    Case "STRING"
                        If Valore <> "" Then
                            Pos = Bs.Find(NomeCampo, Valore)
                        End If
                    Case "INT32", "LONG", "DECIMAL", "INT", "INT64"
                        Pos = Bs.Find(NomeCampo, Valore)
                End Select
                If Pos >= 0 Then
                    Bs.Position = Pos
                    Me.G1.ClearSelection()
                    Me.G1.Rows(Pos).Selected = True
                    Me.G1.FirstDisplayedScrollingRowIndex = Pos
                End If
            End If

        Catch ex As Exception
            MsgBox("GrigliaX 'Posizione'" & vbCrLf & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Prepares a value for a LIKE pattern in a BindingSource filter: wildcards and brackets go
    ''' inside brackets and quotes are doubled, so "50%" becomes "50[%]" and "l'a" becomes "l''a".
    ''' </summary>
    Private Function EscapeFiltro(ByVal Valore As String) As String
        Dim sb As New System.Text.StringBuilder
        For Each ch As Char In Valore
            Select Case ch
                Case "["c, "]"c, "*"c, "%"c
                    sb.Append("[").Append(ch).Append("]")
                Case "'"c
                    sb.Append("''")
                Case Else
                    sb.Append(ch)
            End Select
        Next
        Return sb.ToString
    End Function
    ''' <summary>
    ''' Shows only rows where any text column contains the value. For columns Nome and Citta and the
    ''' value "ab", the filter is " [Nome] Like '%ab%' OR [Citta] Like '%ab%' " (in brackets, a
    ''' column named with a space such as "Codice Iva" is one name).
    ''' </summary>
    Sub Filtra(ByVal Valore As String)
        Try
            Dim Filtro As String
            'rimuovo il filtro esistente
            Bs.RemoveFilter()
            If Valore = "" Then
                Label2.Text = G1.Rows.Count.ToString
                Exit Sub
            End If
            Filtro = ""
            Dim ValoreFiltro As String = EscapeFiltro(Valore)
            For Each c As DataGridViewColumn In Me.G1.Columns
                ' Only String columns take part; for a value such as "12", numeric and date
                ' columns are not searched.
                If c.ValueType Is GetType(String) Then
                    Filtro = Filtro & " [" & c.Name & "] Like '%" & ValoreFiltro & "%' OR"
                End If
            Next
            If Len(Filtro) > 2 Then
                ' Cuts the last "OR" and leaves its leading space. With no String column the text
                ' stays empty, no filter is set and all rows stay visible.
                Filtro = Mid(Filtro, 1, Len(Filtro) - 2)
                Bs.Filter = Filtro
                Label2.Text = G1.Rows.Count.ToString
            Else
                Label2.Text = G1.Rows.Count.ToString

            End If
        Catch ex As Exception
            MsgBox("GrigliaX 'Filtra'" & vbCrLf & Err.Description)
        End Try
    End Sub


    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call. 
        Label2.Text = ""
        Me.G1.BorderStyle = BorderStyle.None
        ' Copies the BackColor default of white; later BackColor assignments do not reach the
        ' grid.
        Me.G1.BackgroundColor = _BackColor
    End Sub

    Sub AzzeraFiltro()
        ' Clears Tfiltra; if it held text, its TextChanged calls Filtra with "" and the filter is
        ' removed.
        Eliminafiltro.PerformClick()
    End Sub

    Private Sub Eliminafiltro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Eliminafiltro.Click
        Tfiltra.Text = ""
    End Sub

    ''' <summary>
    ''' Numeric zeros show as blank cells, and so does the date 1/1/1980; other values, and DBNull,
    ''' are left to the column formats.
    ''' </summary>
    Private Sub G1_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles G1.CellFormatting
        Dim x As Type = e.Value.GetType
        Select Case x
            Case GetType(Decimal), GetType(Short), GetType(Long), GetType(Integer)
                If e.Value = 0 Then
                    e.Value = ""
                End If
            Case GetType(Date)
                If e.Value = #1/1/1980# Then e.Value = ""

            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' Msg 256 is the Win32 WM_KEYDOWN message, and WParam 13, 38 and 40 are Enter, Up and Down.
    ''' The function returns False, so keys still reach the focused control, and any error here,
    ''' such as having no selected row, is dropped.
    ''' </summary>
    Protected Overrides Function ProcessKeyPreview(ByRef Message As System.Windows.Forms.Message) As Boolean
        Try
            If Message.WParam = 13 And Message.Msg = 256 Then
                Dim Pos As Integer = 0
                ' With the grid focused, the cell is taken from the row above the first selected
                ' row; otherwise from the selected row itself.
                If Me.G1.Focused Then Pos = 1
                Me.G1.CurrentCell = Me.G1.Rows(Me.G1.SelectedRows(0).Index - Pos).Cells("ID")
                If Not Me.G1.CurrentRow Is Nothing Then
                    ' The ID is converted to Boolean, so a row whose ID is 0 raises nothing.
                    If Me.G1.CurrentRow.Cells("ID").Value Then
                        RaiseEvent Trovato(Me.G1.CurrentRow.Cells("ID").Value)
                    End If
                End If

            End If
            ' Up or Down pressed outside the grid, for example in the filter box, moves focus to
            ' the grid and sends the key again so the current row moves.
            If (Message.WParam = 38 Or Message.WParam = 40) And Message.Msg = 256 Then
                If Not Me.G1.Focused Then
                    Me.G1.Focus()
                    If Message.WParam = 40 Then SendKeys.Send("{DOWN}")
                    If Message.WParam = 38 Then SendKeys.Send("{UP}")
                End If
            End If
        Catch ex As Exception

        End Try
    End Function

    Private Sub G1_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles G1.CellMouseDoubleClick
        If sender.CurrentRow Is Nothing = False Then
            ' RowIndex -1 is the header row, so double-clicking a header raises nothing.
            If sender.CurrentRow.Cells("ID").Value Is Nothing = False And e.RowIndex > -1 Then
                RaiseEvent Trovato(sender.CurrentRow.Cells("ID").Value)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Both events report CurrentRow, and a right click does not move the current cell, so
    ''' TrovatoClickTastoDx carries the current row's ID and not necessarily the clicked row's.
    ''' </summary>
    Private Sub G1_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles G1.CellMouseClick
        If e.Button = MouseButtons.Left Then
            If sender.CurrentRow Is Nothing = False Then
                If sender.CurrentRow.Cells("ID").Value Is Nothing = False And e.RowIndex > -1 Then
                    RaiseEvent TrovatoClick(sender.CurrentRow.Cells("ID").Value)
                End If
            End If
        Else
            If e.Button = MouseButtons.Right Then
                If sender.CurrentRow Is Nothing = False Then
                    If sender.CurrentRow.Cells("ID").Value Is Nothing = False And e.RowIndex > -1 Then
                        RaiseEvent TrovatoClickTastoDx(sender.CurrentRow.Cells("ID").Value)
                    End If
                End If
            End If
        End If
    End Sub
    Private Sub G1_CellMouseEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles G1.CellMouseEnter
        If Not sender.CurrentRow Is Nothing Then
            Try
                ' Reading the cell only checks that an ID column exists; when it is missing a
                ' message names the query and the control.
                Dim Rs = sender.CurrentRow.Cells("ID").Value
            Catch ex As Exception
                MsgBox("probabilmente in " & vbCrLf & ZRecordSource & vbCrLf & " non esiste la colonna ID" & vbCrLf & Me.Name)
            End Try

            If sender.CurrentRow.Cells("ID").Value Is Nothing = False And e.RowIndex > -1 Then
                If Not zNomeCampoIngresso Is Nothing Then
                    ' The value comes from the current row, not from the hovered cell, and becomes
                    ' the target that the next refresh or sort returns to.
                    zValoreIniziale = sender.CurrentRow.Cells(zNomeCampoIngresso).Value
                End If
            End If

        End If
    End Sub
    Private Sub G1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles G1.KeyPress

    End Sub

    ''' <summary>
    ''' Sets each row's colours and font from its AspRiga code. Missing, DBNull or non-numeric codes
    ''' are written back as 0 first, and any unlisted code, such as 7, gets the normal look.
    ''' </summary>
    Private Sub G1_RowStateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowStateChangedEventArgs) Handles G1.RowStateChanged
        If EsisteAspRiga = True Then
            Try
                ' EsisteAspRiga stays True after a rebind to a query without AspRiga, so the
                ' column is checked again here.
                If G1.Columns.Contains("AspRiga") = False Then Exit Sub
                Dim Riga As DataGridViewRow = e.Row
                If Riga.Cells("AspRiga").Value Is Nothing Then
                    Riga.Cells("AspRiga").Value = 0
                Else
                    If IsNumeric(Riga.Cells("AspRiga").Value) = False Then

                        Riga.Cells("AspRiga").Value = 0
                    End If

                End If
                '0=Normale/1=Evid/2=Grassetto/4=Rosso/5=Rosso Chiaro/6=GrigioI
                Select Case CInt(Riga.Cells("AspRiga").Value)
                    Case 0
                        Riga.DefaultCellStyle.BackColor = Color.White
                        Riga.DefaultCellStyle.ForeColor = Color.Black
                        Riga.DefaultCellStyle.Font = G1.DefaultCellStyle.Font
                    Case 1
                        Riga.DefaultCellStyle.BackColor = Color.LightYellow
                        Riga.DefaultCellStyle.ForeColor = Color.Black
                        Riga.DefaultCellStyle.Font = G1.DefaultCellStyle.Font
                    Case 2
                        Riga.DefaultCellStyle.BackColor = Color.LightYellow
                        Riga.DefaultCellStyle.ForeColor = Color.Black
                        Riga.DefaultCellStyle.Font = New Font(G1.Font.FontFamily, G1.DefaultCellStyle.Font.Size, FontStyle.Bold)
                    Case 22
                        Riga.DefaultCellStyle.BackColor = Color.LightYellow
                        Riga.DefaultCellStyle.ForeColor = Color.Black
                        Riga.DefaultCellStyle.Font = New Font(G1.Font.FontFamily, G1.DefaultCellStyle.Font.Size + 2, FontStyle.Bold)
                    Case 3
                        Riga.DefaultCellStyle.BackColor = Color.White
                        Riga.DefaultCellStyle.ForeColor = Color.Black
                        Riga.DefaultCellStyle.Font = New Font(G1.Font.FontFamily, G1.DefaultCellStyle.Font.Size, FontStyle.Bold)
                    Case 4
                        Riga.DefaultCellStyle.BackColor = Color.White
                        Riga.DefaultCellStyle.ForeColor = Color.Red
                        Riga.DefaultCellStyle.Font = New Font(G1.Font.FontFamily, G1.DefaultCellStyle.Font.Size, FontStyle.Bold)
                    Case 5
                        Riga.DefaultCellStyle.BackColor = Color.LightYellow
                        Riga.DefaultCellStyle.ForeColor = Color.Red
                        Riga.DefaultCellStyle.Font = New Font(G1.Font.FontFamily, G1.DefaultCellStyle.Font.Size, FontStyle.Bold)
                    Case 6
                        Riga.DefaultCellStyle.BackColor = Color.White
                        Riga.DefaultCellStyle.ForeColor = Color.Gray
                        Riga.DefaultCellStyle.Font = G1.DefaultCellStyle.Font
                    Case 31 'arancio
                        Riga.DefaultCellStyle.BackColor = Color.White
                        Riga.DefaultCellStyle.ForeColor = Color.DarkOrange
                        Riga.DefaultCellStyle.Font = G1.DefaultCellStyle.Font
                    Case 32 'Verde
                        Riga.DefaultCellStyle.BackColor = Color.White
                        Riga.DefaultCellStyle.ForeColor = Color.DarkGreen
                        Riga.DefaultCellStyle.Font = G1.DefaultCellStyle.Font
                    Case Else
                        Riga.DefaultCellStyle.BackColor = Color.White
                        Riga.DefaultCellStyle.ForeColor = Color.Black
                        Riga.DefaultCellStyle.Font = G1.DefaultCellStyle.Font
                End Select
                ' The selected row shows its own colours swapped: code 4, red on white, is
                ' selected as white on red; black text selects as white on slate gray.
                If Me.zSelezBluConAspRiga = True Then
                    If Riga.DefaultCellStyle.ForeColor <> Color.Black Then
                        Riga.DefaultCellStyle.SelectionBackColor = Riga.DefaultCellStyle.ForeColor
                    Else
                        Riga.DefaultCellStyle.SelectionBackColor = Color.SlateGray
                    End If
                    Riga.DefaultCellStyle.SelectionForeColor = Riga.DefaultCellStyle.BackColor
                End If

            Catch ex As Exception
                ' On any error the row falls back to the normal white, black and grid-font style.
                Dim Riga As DataGridViewRow = e.Row
                Riga.DefaultCellStyle.BackColor = Color.White
                Riga.DefaultCellStyle.ForeColor = Color.Black
                Riga.DefaultCellStyle.Font = G1.DefaultCellStyle.Font

            End Try
        End If
    End Sub

    Private Sub G1_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles G1.Sorted
        Try
            ' Clearing the search box also runs tCerca_TextChanged, which resets the position to 0
            ' as well.
            tCerca.Text = ""
            Bs.Position = 0
            If G1.SortedColumn Is Nothing = False Then
                Label3.Text = "Posiziona " & Me.G1.SortedColumn.Name
            Else
                Label3.Text = ""
            End If
            ' Keeps the label right-aligned 5 px to the left of the search box, whose width
            ' changes with the sorted column's name.
            Label3.Left = tCerca.Left - Label3.Width - 5
            If Not zValoreIniziale Is Nothing Then
                Select Case zValoreIniziale.GetType.Name.ToUpper
                    Case "STRING"
                        If zValoreIniziale <> "" Then
                            ' DataSource is Bs, so this is the same search McRefresh1 makes after
                            ' its own sort.
                            Me.G1.DataSource.Position = Me.G1.DataSource.Find(zNomeCampoIngresso, zValoreIniziale)
                        End If
                    Case "INT32", "LONG", "DECIMAL", "INT", "INT64"
                        Me.G1.DataSource.Position = Me.G1.DataSource.Find(zNomeCampoIngresso, zValoreIniziale)

                End Select
            Else
                Me.G1.ClearSelection()
            End If

        Catch ex As Exception
            MsgBox("GrigliaX 'G1_Sorted'" & vbCrLf & Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Every call redoes the layout; a call with e Nothing, from RaisePaintEvent, stops there, and
    ''' only a real paint also draws the frame and caption.
    ''' </summary>
    Private Sub GrigliaX_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Try
            Me.SuspendLayout()
            ' The border is drawn by this handler, so the standard one is kept off.
            If Me.BorderStyle <> BorderStyle.None Then
                Me.BorderStyle = BorderStyle.None
            End If
            ' P1 runs along the bottom inside the border, and the search box sits 60 px from the
            ' right edge with the print button after it.
            P1.Width = Me.Width - (_SpessoreBordo + 3)
            P1.Top = Me.Height - P1.Height - _SpessoreBordo - 1
            P1.Left = _SpessoreBordo + 1
            tCerca.Left = Me.Width - tCerca.Width - 60
            If G1.SortedColumn Is Nothing = False Then
                Label3.Text = "Posiziona " & Me.G1.SortedColumn.Name
            Else
                Label3.Text = ""
            End If
            Label3.Left = tCerca.Left - Label3.Width - 5
            Stampa.Left = tCerca.Left + tCerca.Width + 10
            If e Is Nothing Then Me.ResumeLayout() : Exit Sub
            'ROUNDED BORDER///////////////////////////////////////////////////////
            Dim g As Graphics = e.Graphics
            Dim Dimensioni As SizeF = g.MeasureString(_Caption, _FontCaption)
            Dim StartTop As Integer = _SpessoreBordo + 1 + 1
            If _Caption <> "" Then
                ' A caption pushes the grid below it by half the text height plus 4% of its width:
                ' with border 1 and text 20 high and 100 wide, Top is 3 + 10 + 4 = 17.
                G1.Top = StartTop + Int(Dimensioni.Height / 2) + Int(Dimensioni.Width * 4 / 100)
                If _AbilitaFiltra Then
                    G1.Height = Me.Height - P1.Height - G1.Top - _SpessoreBordo - 1 'dimensionamento griglia
                Else
                    G1.Height = Me.Height - G1.Top - _SpessoreBordo - 1
                End If
            Else
                G1.Top = StartTop
                If _AbilitaFiltra Then
                    ' Without a caption the bottom margin mirrors the top one: height 200 and
                    ' border 1 give Top 3 and a grid height of 200 - 6 + 1 = 195 when the filter
                    ' panel is hidden.
                    G1.Height = Me.Height - P1.Height - G1.Top - G1.Top + 1 'dimensionamento griglia
                Else
                    G1.Height = Me.Height - G1.Top - G1.Top + 1
                End If
            End If
            G1.Left = _SpessoreBordo + 1 + 1
            ' With border 1, Left is 3, so a 300 px wide control gives a 293 px grid.
            G1.Width = Me.Width - G1.Left - G1.Left - 1
            Dim roundedRect As Drawing2D.GraphicsPath
            If _Caption = "" Then
                ' The rectangle is inset by half the border width so a pen that wide stays inside
                ' the control; with a caption its top drops by a third of the text height so the
                ' line meets the text.
                roundedRect = RoundedRectangle.Create(_SpessoreBordo / 2, _SpessoreBordo / 2, Me.Width - _SpessoreBordo, Me.Height - _SpessoreBordo, zTred)
            Else
                roundedRect = RoundedRectangle.Create(_SpessoreBordo / 2, Int(_SpessoreBordo / 2) + Int(Dimensioni.Height / 3), Me.Width - _SpessoreBordo, Me.Height - _SpessoreBordo - Int(Dimensioni.Height / 3), zTred)
            End If
            g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
            Dim myPen As New Pen(_ColoreLabel, _SpessoreBordo)
            ' The frame is filled with DefaultBackColor, not with the BackColor property.
            Using Sfondo As New SolidBrush(DefaultBackColor)
                g.FillPath(Sfondo, roundedRect)
            End Using
            If zCaption <> "" Then 'disegno il bordo tranne che per Label.Text
                If _SpessoreBordo > 0 Then g.DrawPath(myPen, roundedRect)
                ' Thick lines in the fill colour erase the border where the caption goes, from 8
                ' px past the corner to the caption width plus 10, and clear the strip above the
                ' rounded top edge across the whole width.
                Using Penna1 As New Pen(DefaultBackColor, _SpessoreBordo + 11)
                    g.DrawLine(Penna1, CInt(_SpessoreBordo / 2) + 8, CInt(_SpessoreBordo / 2), Dimensioni.Width + 8 + 2, CInt(_SpessoreBordo / 2))
                End Using
                Using Penna2 As New Pen(DefaultBackColor, 9 - _SpessoreBordo)
                    g.DrawLine(Penna2, 0, CInt(_SpessoreBordo / 2), Me.Width, CInt(_SpessoreBordo / 2))
                End Using
                Using Testo As New SolidBrush(_ColoreLabel)
                    ' The caption is drawn last, over the erased gap, in the border colour.
                    g.DrawString(_Caption, _FontCaption, Testo, 10, -2)
                End Using
            Else
                If _SpessoreBordo > 0 Then g.DrawPath(myPen, roundedRect)
            End If
            myPen.Dispose()
            roundedRect.Dispose()
            Me.ResumeLayout()
            ' Every repaint puts focus in the filter box; under Mono, which repaints while one types,
            ' not when a field outside the grid has it.
            If Type.GetType("Mono.Runtime") Is Nothing OrElse Me.ContainsFocus OrElse Not Me.TopLevelControl.ContainsFocus Then Tfiltra.Focus()

        Catch ex As Exception

            MsgBox("GrigliaX 'Paint'" & vbCrLf & Err.Description)
        End Try



    End Sub

    Private Sub Tfiltra_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tfiltra.TextChanged
        ' Runs at each keystroke, so the filter follows the text as it is typed.
        Filtra(Tfiltra.Text)

    End Sub
    ''' <summary>
    ''' Incremental search on the sorted column: it stops at the first row whose value is at least
    ''' the typed text, and moves to and scrolls to that row.
    ''' </summary>
    Private Sub tCerca_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tCerca.TextChanged


        Dim valoreriga As Object, I As Long
        Dim Start As Long = 0
        Dim Fine As Long = 0
        Dim Paso As Integer = 0
        If G1.SortedColumn Is Nothing Then Exit Sub
        Dim Tipo1 As String = G1.SortedColumn.ValueType.Name
        ' Ascending order scans top to bottom and descending bottom to top, so either way the
        ' match is the smallest value not below the text.
        Select Case G1.SortOrder
            Case SortOrder.Ascending 'crescente
                Start = 0
                Fine = G1.Rows.Count - 1
                Paso = 1
            Case SortOrder.Descending 'decrescente
                Start = G1.Rows.Count - 1
                Fine = 0
                Paso = -1
        End Select

        ' An empty box goes back to the first row.
        If tCerca.Text = "" Then Bs.Position = 0 : Exit Sub
        Select Case Tipo1
            Case "String"
                For I = Start To Fine Step Paso
                    ' Strings are compared in upper case: with ANNA, BRUNO and CARLO and the text
                    ' "b", the search stops at BRUNO.
                    valoreriga = G1.Rows(I).Cells(G1.SortedColumn.Name).Value.ToString.ToUpper
                    If valoreriga >= tCerca.Text.ToUpper Then
                        Me.G1.DataSource.Position = I
                        G1.FirstDisplayedScrollingRowIndex = I 'mette in visualizzare la riga j
                        Exit Sub
                    End If
                Next
            Case Else
                For I = Start To Fine Step Paso
                    valoreriga = G1.Rows(I).Cells(G1.SortedColumn.Name).Value
                    Select Case Tipo1
                        Case "DateTime"
                            ' The typed text is turned into a date by the ToDateTime extension
                            ' before the comparison.
                            If valoreriga >= tCerca.Text.ToDateTime Then
                                Me.G1.DataSource.Position = I
                                G1.FirstDisplayedScrollingRowIndex = I 'mette in visualizzare la riga j
                                Exit Sub
                            End If
                       
                        Case Else
                            ' Val reads the leading number, so "12abc" searches for 12 and text
                            ' with no digits for 0.
                            If valoreriga >= Val(tCerca.Text) Then
                                Me.G1.DataSource.Position = I
                                G1.FirstDisplayedScrollingRowIndex = I 'mette in visualizzare la riga j
                                Exit Sub
                            End If
                    End Select
                Next
        End Select
    End Sub
    ''' <summary>
    ''' Sums a column over the visible rows; empty (null) cells are skipped. An unknown column or a
    ''' value CDec cannot convert ends the loop with a message, and the sum so far is returned.
    ''' </summary>
    Function Totale(ByVal NomeColonna As String) As Decimal

        Totale = 0

        Try
            Try
                For Each R2 As DataGridViewRow In G1.Rows
                    ' Rows removed by the filter are not in G1.Rows, so only the rows left in view
                    ' are added up.
                    If Not IsDBNull(R2.Cells(NomeColonna).Value) Then Totale += CDec(R2.Cells(NomeColonna).Value)
                Next
            Catch ex As Exception
                Throw
            End Try
        Catch ex As Exception
            MsgBox("GrigliaX 'Totale'" & vbCrLf & Err.Description)
        End Try
    End Function

    Private Sub Stampa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Stampa.Click
        ' The print button runs the same handler as the context menu's print item.
        MenuDxStampa_Click(Nothing, Nothing)
    End Sub

    Private Sub G1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles G1.MouseUp
        If e.Button = MouseButtons.Right Then
        End If
    End Sub

    
    Private Sub MenuDxStampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuDxStampa.Click
      
    End Sub


    Private Sub GrigliaX_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' A resize only redoes the layout, with no drawing, through the Paint handler's early
        ' exit.
        RaisePaintEvent(Nothing, Nothing)

    End Sub

   Public St As Object = Nothing

    Private Sub G1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles G1.CellContentClick

    End Sub
End Class
