' Builds a captioned input field whose visible editor follows the type assigned through zTipo: the
' text box T1 for strings and numbers, the masked box M1 for dates in dd/mm/yy form, and the check
' box Ck1 for booleans. Value reads and writes through the active editor, keeping numbers in
' ValoreNum and dates in ValoreData, and formatta redraws the text after each commit. On Enter the
' current Value is saved in T1v; setting Value raises zChange, and leaving the control raises
' zLeave, both passing the new value and that saved one. The Paint handler does the layout and
' font sizing. In the designer the control listens to IComponentChangeService to grey itself out
' when hidden and to offer caption and RsData updates when renamed.
Imports System.ComponentModel.Design
Imports System.ComponentModel
''' <summary>
''' Makes zLeave the event the designer wires up when the control is double-clicked.
''' </summary>
<DefaultEvent("zLeave")> _
Public Class iDatiText

#Region "VARIABILI e EVENTI"
    ''' <summary>
    ''' Raised from the Value setter with the new value and T1v, the value saved when focus entered
    ''' the control.
    ''' </summary>
    Public Event zChange(ByVal Valore As Object, ByVal ValorePrec As Object)
    ''' <summary>
    ''' Raised from the control's Leave handler, again paired with T1v as the previous value.
    ''' </summary>
    Public Event zLeave(ByVal Valore As Object, ByVal ValorePrec As Object)
    ''' <summary>
    ''' Numeric cache for Short, Long, Integer and Decimal types; the Value getter returns this
    ''' field and does not parse T1.Text, so typed text counts only once T1_Leave or the setter has
    ''' stored it here.
    ''' </summary>
    Private ValoreNum As Decimal
    ''' <summary>
    ''' Refreshed from M1's text by LeggeData whenever Value is read or formatta runs for a Date.
    ''' </summary>
    Private ValoreData As Date
    Private T1TextPrec As String
    ''' <summary>
    ''' Set once by the locale probe in the constructor and used by T1_Leave to rewrite the other
    ''' separator.
    ''' </summary>
    Private SepMigliaia As String
    Private SepDec As String
    Private zTipoSettato As Boolean = False
    Private ToolTipDescrizione As String
    ''' <summary>
    ''' Set back to Nothing by the constructor, so every member that checks it stays inert until
    ''' zTipo is assigned.
    ''' </summary>
    Public _Tipo As Type = GetType(String)
    Private _Priorita As Integer = 0
    ''' <summary>
    ''' Holds the Boolean from zMultiLine as an Integer: VB stores True as -1 and False as 0, and
    ''' Paint compares against those two numbers.
    ''' </summary>
    Private _MultiLine As Integer
    Private _NomeCampoField As String
    Private _Value As Object = ""
    ''' <summary>
    ''' Width in pixels of the caption area; Paint places T1 and M1 at this x offset.
    ''' </summary>
    Private _LunLabel As Integer = 100
    Public Enum zLunLabelClass : predefinita = 100 : End Enum
    ''' <summary>
    ''' Number of decimals formatta shows for Decimal values, unless _MaxDecimali is zero or
    ''' positive.
    ''' </summary>
    Public _NumDecimali As Integer = 2
    Private _Dimensioni As Integer
    Private _RsData As String = ""
    Private _AllineaDx As Boolean = False
    Private _Maiuscolo As Boolean = False
    ''' <summary>
    ''' -1 means use _NumDecimali, 0 means no decimals, and a positive value fixes the decimal
    ''' count.
    ''' </summary>
    Private _MaxDecimali As Integer = -1
    ''' <summary>
    ''' Value saved in iDatiText_Enter; passed as the previous value to zChange and zLeave and
    ''' compared with the new one to decide whether they fire.
    ''' </summary>
    Private T1v As Object
    Private _Visible As Boolean = False
    Private _DimensioneApplicata As Integer
#End Region

#Region "GESTIONE VERSIONI"
    Public Sub New()
        ' La chiamata è richiesta dalla finestra di progettazione.
        InitializeComponent()
        ' Val always reads a dot as the decimal point, while CStr writes in the current culture;
        ' under a comma culture 2.5 becomes "2,5", the strings differ, and the separators are set
        ' to comma for decimals and dot for thousands.
        If "2.5" <> CStr(Val("2.5")) Then
            Me.SepDec = ","
            Me.SepMigliaia = "."
        Else
            Me.SepDec = "."
            Me.SepMigliaia = ","
        End If
        ' Overrides the field initializer, so Paint and zColoreBlu do nothing until zTipo is set,
        ' while the zTipo getter still reports String.
        _Tipo = Nothing
        ' Only stores the size and asks for a repaint; the fonts are built by Paint once a type
        ' exists.
        zDimensione = Varie.Dimensioni.Normale
    End Sub

#End Region

#Region "GESTIONE PROPRIETA' PERSONALIZZATE"

    <System.ComponentModel.Category(".Mc")> _
    Public Property zColoreBlu() As Boolean
        Get
            ' Reads True only while T1 has exactly the colour 255,158,0 that the setter applies;
            ' any other back colour reads False.
            If Me.T1.BackColor = Color.FromArgb(255, 158, 0) Then
                Return True
            Else
                Return False
            End If

        End Get
        Set(ByVal value As Boolean)
            Try
                ' Ignored before a type is assigned.
                If _Tipo Is Nothing Then Exit Property
                If value = True Then
                    Me.T1.BackColor = Color.FromArgb(255, 158, 0)
                    Me.M1.BackColor = Color.FromArgb(255, 158, 0)
                    Me.Ck1.BackColor = Color.FromArgb(255, 158, 0)
                Else
                    Me.T1.BackColor = System.Drawing.SystemColors.Window
                    Me.M1.BackColor = System.Drawing.SystemColors.Window
                    Me.Ck1.BackColor = System.Drawing.SystemColors.Window
                End If
            Catch ex As Exception
                MsgBox("iDatiText 'zColoreBlu set'" & vbCrLf & Err.Description)
            End Try
        End Set
    End Property

    <System.ComponentModel.Category(".Mc")> _
    Public Property zToolTipDescrizione() As String
        Get
            Return Me.ToolTipDescrizione
        End Get
        Set(ByVal value As String)
            ' An empty string is ignored, so the previous tooltip text stays on T1 and Ck1.
            If value <> "" Then
                Me.ToolTipDescrizione = value
                Me.ToolTip1.SetToolTip(Me.T1, Me.zToolTipDescrizione)
                Me.ToolTip1.SetToolTip(Me.Ck1, Me.zToolTipDescrizione)
                Me.Refresh()
            End If
        End Set
    End Property

    <Category(".Mc"), _
    Browsable(True), _
    Editor(GetType(TestDesignProperty), GetType(System.Drawing.Design.UITypeEditor))> _
    Public Property zTipo() As Type
        Get
            ' Returns the String type when unset but leaves _Tipo as Nothing, so the setter-side
            ' checks on _Tipo still see no type.
            If _Tipo Is Nothing Then Return "x".GetType Else Return _Tipo
        End Get
        Set(ByVal value As Type)
            Try
                _Tipo = value

                ' Select Case compares Type objects for equality; a type not listed here leaves
                ' every editor's visibility as it was. Only the Date case gives M1 a tab stop.
                Select Case _Tipo
                    Case GetType(String)
                        Me.T1.Visible = True
                        Me.M1.Visible = False
                        Me.M1.TabStop = False
                        Me.Ck1.Visible = False
                        Me.Label1.Visible = True
                    Case GetType(Decimal)
                        Me.T1.Visible = True
                        Me.M1.Visible = False
                        Me.M1.TabStop = False
                        Me.Ck1.Visible = False
                        Me.Label1.Visible = True
                    Case GetType(Short), GetType(Long), GetType(Integer)
                        Me.T1.Visible = True
                        Me.M1.Visible = False
                        Me.M1.TabStop = False
                        Me.Ck1.Visible = False
                        Me.Label1.Visible = True
                    Case GetType(Date)
                        Me.T1.Visible = False
                        Me.M1.TabStop = False
                        Me.M1.Visible = True
                        Me.M1.TabStop = True
                        Me.Ck1.Visible = False
                        Me.Label1.Visible = True
                    Case GetType(Boolean)
                        Me.T1.Visible = False
                        Me.M1.Visible = False
                        Me.M1.TabStop = False
                        Me.Ck1.Visible = True
                        Me.Label1.Visible = False
                End Select
                ' Forces Paint to lay out the editor that was just made visible.
                Me.Refresh()
            Catch ex As Exception
                MsgBox("iDatiText 'zTipo set'" & vbCrLf & Err.Description)
            End Try
        End Set
    End Property

    <System.ComponentModel.Category(".Mc")> _
    Public Property zPriorita() As Integer
        Get
            Return Me._Priorita
        End Get
        Set(ByVal value As Integer)
            ' Accepts 0 to 5; outside that range it shows a message and keeps the old priority.
            If value > 5 Or value < 0 Then
                MsgBox("La priporità non può essere superiore a 5 o inferiore a 0")
                Exit Property
            End If
            Me._Priorita = value
        End Set
    End Property

    <System.ComponentModel.Category(".Mc")> _
    Public Property zMultiLine() As Boolean
        Get
            ' Converts the stored -1 or 0 back to True or False.
            Return Me._MultiLine
        End Get
        Set(ByVal value As Boolean)
            Me.T1.Multiline = value
            Me._MultiLine = value
            Me.Refresh()
        End Set
    End Property

    <System.ComponentModel.Category(".Mc")> _
    Public Property zMaxLength() As Integer
        Get
            Return Me.T1.MaxLength
        End Get
        Set(ByVal value As Integer)
            ' Only String fields take a length limit; for other types the call does nothing.
            If zTipo IsNot Nothing AndAlso zTipo = GetType(String) Then Me.T1.MaxLength = value
        End Set
    End Property

    <System.ComponentModel.Category(".Mc")> _
    Public Property zNomeCampoField() As String
        Get
            Return Me._NomeCampoField
        End Get
        Set(ByVal value As String)
            Me._NomeCampoField = value
        End Set
    End Property

    <System.ComponentModel.Category(".Mc")> _
    Public Property Value() As Object
        Get
            Try
                ' In the designer the getter always returns an empty string.
                If Me.DesignMode = False Then
                    Select Case Me.zTipo
                        Case GetType(Date)
                            ' Re-parses M1 on every read; text that is not a valid dd/mm/yy date
                            ' yields 01/01/1980 through LeggeData's fallback.
                            LeggeData(M1.Text, Me.ValoreData)
                            Return Me.ValoreData
                        Case GetType(Short), GetType(Long), GetType(Integer)
                            Return ValoreNum
                        Case GetType(Decimal)
                            Return ValoreNum
                        Case GetType(String)
                            Return Me.T1.Text
                        Case GetType(Boolean)
                            Return Me.Ck1.Checked

                        Case Else
                            ' The raised error is caught below, shown in a message box, and the
                            ' getter returns an empty string.
                            Err.Raise(2200, "IdatiText", "IDATITEXT :" & Me.Name & vbLf & "Tipo non previsto in oggetto" & Me.zNomeCampoField)
                    End Select
                Else
                    Return ""
                End If
                Return ""
            Catch ex As Exception
                MsgBox("iDatiText 'Value get'" & vbCrLf & Err.Description)
                Return ""
            End Try
        End Get
        Set(ByVal value As Object)
            ' In design mode, or before a type is set, the visible editors are left alone and only
            ' _Value is cleared.
            If Me.DesignMode = False And _Tipo IsNot Nothing Then

                Select Case Me.zTipo
                    Case GetType(Date)
                        ' The incoming object is converted implicitly to Date; the masked box is
                        ' then rewritten in dd/mm/yy form.
                        Me.ValoreData = value
                        ScriveData(Me.M1, ValoreData)

                        ' zChange fires only when the new value differs from the value saved on
                        ' Enter, so several assignments during one focus each fire if they differ
                        ' from that same snapshot.
                        If _Tipo IsNot Nothing And value <> T1v Then
                            RaiseEvent zChange(ValoreData, T1v)
                        End If

                    Case GetType(Short), GetType(Long), GetType(Integer), GetType(Decimal)
                        ' Zero writes "0" into T1, and formatta then blanks it for Decimal but
                        ' leaves "0" for the integer types.
                        If value = 0 Then
                            _Value = 0
                            ValoreNum = 0
                            T1.Text = ValoreNum
                        Else
                            ' The text is written before ValoreNum; if value cannot convert to
                            ' Decimal the conversion throws out of the setter after T1 has already
                            ' changed.
                            T1.Text = value
                            'verifico che il valore sia numerico e poi lo dissemino
                            ValoreNum = value
                        End If

                        ' Normalises a missing or empty snapshot, such as the empty string Value
                        ' returns in design mode, to 0 so the comparison below is numeric.
                        If T1v Is Nothing Then T1v = 0
                        If T1v.ToString = "" Then T1v = 0
                        If _Tipo IsNot Nothing And value <> T1v Then
                            RaiseEvent zChange(ValoreNum, T1v)
                        End If

                    Case GetType(String)
                        T1.Text = value
                        Me._Value = value
                        If _Tipo IsNot Nothing And value <> T1v Then
                            RaiseEvent zChange(value, T1v)
                        End If

                    Case GetType(Boolean)
                        ' For booleans zChange fires on every assignment, with no comparison to
                        ' T1v. When Checked really changes, Ck1_CheckedChanged re-enters this
                        ' setter, so one assignment such as Value = True on an unchecked box
                        ' raises zChange twice.
                        If T1v Is Nothing Then T1v = False
                        Me.Ck1.Checked = Convert.ToBoolean(value)

                        If _Tipo IsNot Nothing Then
                            RaiseEvent zChange(value, T1v)
                        End If

                    Case Else
                        Err.Raise(2201, "IdatiText", "IDATITEXT :" & Me.Name & vbLf & "Tipo non previsto in oggetto" & Me.zNomeCampoField)
                End Select
                ' Brings visibility and display text into line with the committed value after
                ' every accepted assignment.
                formatta()
            Else
                Me._Value = ""
            End If
        End Set
    End Property

    <System.ComponentModel.Category(".Mc")> _
    Public Property zCaption() As String
        Get
            Return Me.Label1.Text
        End Get
        Set(ByVal value As String)
            ' The same caption is used by the label and by the check box, since only one of them
            ' is visible for a given type.
            Me.Label1.Text = value
            Me.Ck1.Text = value
        End Set
    End Property

    <System.ComponentModel.Category(".Mc")> _
    Public Property zLunLabel() As Integer
        Get
            Return Me._LunLabel
        End Get
        Set(ByVal value As Integer)
            Me._LunLabel = value
            ' A width of zero hides the caption, and Paint then starts the editor at x = 0 so it
            ' fills the width.
            If value = 0 Then
                Me.Label1.Visible = False
            Else
                Me.Label1.Visible = True
            End If
            Me.Refresh()
        End Set
    End Property

    <System.ComponentModel.Description("Viene settata automaticamente da CaricaDati, per impostare manualmente il numero di decimali usare zMaxDecimali"), _
        System.ComponentModel.Category(".Mc")> _
    Public Property zNumDecimali() As Integer
        Get
            Return Me._NumDecimali
        End Get
        Set(ByVal value As Integer)
            Me._NumDecimali = value
        End Set
    End Property

    <System.ComponentModel.Category(".Mc")> _
    Public Property zDimensione() As Varie.Dimensioni
        Get
            Return _Dimensioni
        End Get
        Set(ByVal value As Varie.Dimensioni)
            ' Fonts are rebuilt in Paint only when this differs from _DimensioneApplicata.
            _Dimensioni = value
            Me.Refresh()
        End Set
    End Property

    <System.ComponentModel.Category(".Mc")> _
    Public Property zRsData() As String
        Get
            ' Normalises Nothing to an empty string, so callers can compare with "" directly.
            If _RsData Is Nothing Then _RsData = ""
            Return Me._RsData
        End Get
        Set(ByVal value As String)
            ' A non-empty value makes the design-time Paint draw a small marker square in the
            ' corner.
            _RsData = value
        End Set
    End Property

    <System.ComponentModel.Category(".Mc")> _
    Public Property zAllineaDx() As Boolean
        Get
            Return _AllineaDx
        End Get
        Set(ByVal value As Boolean)
            ' Right-aligns the caption text; Paint applies it on the next redraw.
            Me._AllineaDx = value
            Me.Refresh()
        End Set
    End Property

    <System.ComponentModel.Category(".Mc"), _
    System.ComponentModel.Description("Se TRUE trasforma tutto in maiuscolo e non accetta caratteri speciali")> _
    Public Property zMaiuscolo() As Boolean
        Get
            Return _Maiuscolo
        End Get
        Set(ByVal value As Boolean)
            ' Enforced key by key in T1_KeyPress.
            Me._Maiuscolo = value
        End Set
    End Property

    <System.ComponentModel.Category(".Mc"), _
        System.ComponentModel.Description("-1 automatico in base a DataBase")> _
    Public Property zMaxDecimali() As Integer
        Get
            Return _MaxDecimali
        End Get
        Set(ByVal value As Integer)
            ' -1 is the lowest accepted value; anything lower is refused with a message and the
            ' old setting is kept.
            If value < -1 Then
                MsgBox("Valore non ammesso")
                Exit Property
            End If
            _MaxDecimali = value
        End Set
    End Property

#End Region

#Region "EVENTI CONTROLLO"

    Private Sub iDatiText_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter
        ' Saves the value at focus entry; it is the "previous value" for every zChange and zLeave
        ' raised until focus leaves.
        Me.T1v = Me.Value
    End Sub

    Private Sub iDatiText_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave
        Try
            ' With no parent form, for example while the control is not on a form, leaving raises
            ' nothing.
            If Me.ParentForm Is Nothing Then Exit Sub
            If Me.DesignMode = True Or Me.ParentForm.Disposing = True Then Exit Sub
            ' An unchanged value raises no zLeave, except for booleans, which always raise it.
            ' T1_Leave has already stored typed numbers, since the inner text box's Leave fires
            ' before the container's.
            If Me.Value = T1v And zTipo <> GetType(Boolean) Then Exit Sub
            Select Case Me.zTipo
                Case GetType(Date)
                    LeggeData(Me.M1.Text, Me.ValoreData)
                    RaiseEvent zLeave(Me.ValoreData, T1v)
                    Exit Select
                Case GetType(Short), GetType(Long), GetType(Integer)
                    RaiseEvent zLeave(ValoreNum, T1v)
                    Exit Select
                Case GetType(Decimal)
                    RaiseEvent zLeave(ValoreNum, T1v)
                    Exit Select
                Case GetType(String)
                    ' The trimmed text is written straight to T1 and not through Value, so
                    ' trimming raises no zChange.
                    T1.Text = T1.Text.Trim
                    RaiseEvent zLeave(Me.T1.Text, T1v)
                    Exit Select
                Case GetType(Boolean)
                    RaiseEvent zLeave(Me.Ck1.Checked, T1v)
                    Exit Select
                Case Else
                    ' Caught below and shown as a message box.
                    Err.Raise(2202, "IdatiText", "IDATITEXT :" & Me.Name & vbLf & "Tipo non previsto in oggetto" & Me.zNomeCampoField)
            End Select

        Catch ex As Exception
            MsgBox("iDatiText 'Leave set'" & vbCrLf & Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Tells the debugger to step over this handler.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub iDatiText_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Try
            ' Nothing is laid out or sized until a type has been assigned.
            If _Tipo Is Nothing Then Exit Sub
            If Me.DesignMode = True Then
                ' Shows the component's text up to its first space in the designer; for a sited
                ' component that is its design-time name.
                Me.T1.Text = sender.ToString.Substring(0, InStr(sender.ToString, " ") - 1)
                Me.Ck1.Text = Me.Label1.Text
                Me.Ck1.Width = Me.Width
                Me.Ck1.Height = Me.Height

                ' Marks fields bound through zRsData with a small coloured square, only in the
                ' designer.
                If _RsData <> "" AndAlso Me.DesignMode = True Then
                    Using Br As New SolidBrush(Varie.ColSeCollegatoConTaInte)
                        e.Graphics.FillRectangle(Br, 2, 2, 5, 5)
                    End Using
                End If
                ' Reads Visible through TypeDescriptor to get the design-time value the designer
                ' keeps, not the runtime property, and greys out the field when it is hidden.
                If TypeDescriptor.GetProperties(Me).Find("Visible", True).GetValue(Me) = False Then
                    Me.Label1.BackColor = Color.LightGray
                    Me.Label1.ForeColor = Color.White
                    Me.T1.BackColor = Color.LightGray
                    Me.T1.ForeColor = Color.White
                Else
                    Me.Label1.BackColor = Color.Transparent
                    Me.Label1.ForeColor = Color.Black
                    Me.T1.BackColor = Color.White
                    Me.T1.ForeColor = Color.Black
                End If
            End If


            ' _DimensioneApplicata holds the last size applied, so fonts are rebuilt only when
            ' zDimensione changes.
            If _Dimensioni <> _DimensioneApplicata Then
                ' Maps each size to 7, 8, 9, 10 or 11 points, the last also bold; a value not
                ' listed keeps the current fonts.
                Select Case _Dimensioni
                    Case Varie.Dimensioni.Piccolo
                        Me.Label1.Font = New Font("Microsoft Sans Serif", 7)
                        Me.T1.Font = New Font("Microsoft Sans Serif", 7)
                        Me.M1.Font = New Font("Microsoft Sans Serif", 7)
                        Me.Ck1.Font = New Font("Microsoft Sans Serif", 7)
                    Case Varie.Dimensioni.Normale
                        Me.Label1.Font = New Font("Microsoft Sans Serif", 8)
                        Me.T1.Font = New Font("Microsoft Sans Serif", 8)
                        Me.M1.Font = New Font("Microsoft Sans Serif", 8)
                        Me.Ck1.Font = New Font("Microsoft Sans Serif", 8)
                    Case Varie.Dimensioni.Media
                        Me.Label1.Font = New Font("Microsoft Sans Serif", 9)
                        Me.T1.Font = New Font("Microsoft Sans Serif", 9)
                        Me.M1.Font = New Font("Microsoft Sans Serif", 9)
                        Me.Ck1.Font = New Font("Microsoft Sans Serif", 9)
                    Case Varie.Dimensioni.Grande
                        Me.Label1.Font = New Font("Microsoft Sans Serif", 10)
                        Me.T1.Font = New Font("Microsoft Sans Serif", 10)
                        Me.M1.Font = New Font("Microsoft Sans Serif", 10)
                        Me.Ck1.Font = New Font("Microsoft Sans Serif", 10)
                    Case Varie.Dimensioni.Grandissimo
                        Me.Label1.Font = New Font("Microsoft Sans Serif", 11)
                        Me.T1.Font = New Font("Microsoft Sans Serif", 11)
                        Me.M1.Font = New Font("Microsoft Sans Serif", 11)
                        Me.Ck1.Font = New Font("Microsoft Sans Serif", 11)
                    Case Varie.Dimensioni.GrandissimoGrassetto
                        Me.Label1.Font = New Font("Microsoft Sans Serif", 11, FontStyle.Bold)
                        Me.T1.Font = New Font("Microsoft Sans Serif", 11, FontStyle.Bold)
                        Me.M1.Font = New Font("Microsoft Sans Serif", 11, FontStyle.Bold)
                        Me.Ck1.Font = New Font("Microsoft Sans Serif", 11, FontStyle.Bold)
                End Select
                _DimensioneApplicata = _Dimensioni
            End If
            ' Layout for text, number and date fields: caption on the left, editor filling the
            ' rest.
            If Me._Tipo <> GetType(Boolean) Then
                If _AllineaDx = True Then
                    Me.Label1.TextAlign = ContentAlignment.TopRight
                Else
                    Me.Label1.TextAlign = ContentAlignment.TopLeft
                End If
                Label1.Top = 2
                Me.Label1.Left = 0
                Me.Label1.Width = _LunLabel + 3

                ' A temporary TextBox with T1's font measures the single-line height; in the
                ' designer the control grows to at least that height, then the measuring box is
                ' disposed.
                Dim T As New TextBox
                T.Font = Me.T1.Font
                If Me.Height < T.Height And Me.DesignMode = True Then
                    Me.Height = T.Height
                End If
                T.Dispose()

                ' The editor takes the remaining width: with Width 300 and _LunLabel 100, T1 and
                ' M1 start at x = 100 and are 200 wide.
                Me.T1.Left = _LunLabel
                Me.T1.Width = Me.Width - _LunLabel
                Me.M1.Left = _LunLabel
                Me.M1.Width = Me.Width - _LunLabel
                ' A single-line box is centred vertically: Height 30 and a T1 height of 20 give
                ' Top = 5.
                If _MultiLine = 0 Then
                    Me.T1.Top = (Me.Height / 2) - (Me.T1.Height / 2)
                    Me.Label1.Height = Me.Height
                Else
                    Me.T1.Top = 0
                    Me.Label1.Height = Me.T1.Height
                End If
                ' -1 is the stored True, so a multiline box takes the full control height.
                If _MultiLine = -1 Then Me.T1.Height = Me.Height

                ' Overrides both branch settings above, so the caption always spans the full
                ' control height.
                Me.Label1.Height = Me.Height

            Else
                ' Boolean layout: the check box covers the whole control and carries the caption
                ' itself.
                If Me.Height < Me.T1.Height And Me.DesignMode = True Then
                    Me.Height = Me.T1.Height
                End If

                Me.Ck1.Top = 0
                Me.Ck1.Left = 0
                Me.Ck1.Width = Me.Width
                Me.Ck1.Height = Me.Height

            End If

        Catch ex As Exception
            MsgBox("iDatiText 'Paint'" & vbCrLf & Err.Description)
        End Try
    End Sub
#End Region

#Region "EVENTI MASKED"

    Private Sub M1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles M1.GotFocus
        If Me.DesignMode = True Then Exit Sub
        If Me.zTipo Is Nothing Then Exit Sub

        ' Raises the control's own GotFocus so its subscribers see focus arriving in the masked
        ' box.
        Me.OnGotFocus(Nothing)
        ' Puts the caret at the start with nothing selected.
        Me.M1.SelectionStart = 0
        Me.M1.SelectionLength = 0

    End Sub

    Private Sub M1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles M1.LostFocus
        ' Rewrites the mask with the parsed date, so invalid input such as "31/02/24" makes the
        ' constructor throw and is replaced by 01/01/80.
        If Me.zTipo = GetType(Date) Then ScriveData(Me.M1, Me.Value)
        Me.OnLostFocus(Nothing)
        Me.formatta()
    End Sub

#End Region

#Region "EVENTI CHECKBOX"

    Private Sub Ck1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ck1.CheckedChanged
        ' Routes every check box toggle through the Value setter so zChange and formatta run.
        Me.Value = Me.Ck1.Checked
    End Sub

#End Region

#Region "EVENTI TXT"

    ''' <summary>
    ''' With zMaiuscolo set, letters are upper-cased first. Every code up to 44 except backspace (8)
    ''' is blanked, which includes space and Enter, and so are 58-64, 91-96 and 123 up. That leaves
    ''' letters, digits, '-', '.', '/' and backspace.
    ''' </summary>
    Private Sub T1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles T1.KeyPress
        If zMaiuscolo Then
            e.KeyChar = UCase(e.KeyChar)
            If Asc(e.KeyChar) <= 44 And Asc(e.KeyChar) <> 8 Then
                e.KeyChar = ""
            End If
            If Asc(e.KeyChar) >= 58 And Asc(e.KeyChar) <= 64 Then
                e.KeyChar = ""
            End If
            If Asc(e.KeyChar) >= 91 And Asc(e.KeyChar) <= 96 Then
                e.KeyChar = ""
            End If
            If Asc(e.KeyChar) >= 123 Then
                e.KeyChar = ""
            End If
        End If
    End Sub

    Private Sub T1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles T1.Leave
        Try
            Select Case Me.zTipo
                Case GetType(Date)
                    'è tutto gestito nel m1
                Case GetType(Short), GetType(Long), GetType(Integer), GetType(Decimal)
                    ' And binds tighter than Or, so input is rejected when it is non-blank and not
                    ' numeric, or when it holds both separators, as in "1.234,5". The text is then
                    ' cleared and focus kept.
                    If IsNumeric(T1.Text) = False And Me.T1.Text <> "" Or _
                    (Me.T1.Text.Contains(".") And Me.T1.Text.Contains(",")) Then

                        ' The parent form's title is used as the message box title.
                        MsgBox(Me.zCaption & ": Valore non numerico", , Me.ParentForm.Text)
                        Me.T1.Text = ""
                        Me.Focus()

                        Exit Sub
                    End If
                    ' Rewrites the other separator to the local decimal one: typing "2,5" under a
                    ' dot culture becomes "2.5" and CDec reads 2.5.
                    If Me.SepDec = "." Then
                        Me.T1.Text = Me.T1.Text.Replace(",", ".")
                    Else
                        Me.T1.Text = Me.T1.Text.Replace(".", ",")
                    End If
                    ' Blank text commits zero.
                    If Me.T1.Text = "" Then
                        Me.Value = 0
                    Else
                        Try
                            Me.Value = CDec(Me.T1.Text)
                        Catch ex As Exception
                            ' Only overflow (error 6) resets the field to 0; any other conversion
                            ' error is absorbed here and Value keeps its previous number.
                            If Err.Number = 6 Then 'Overflow
                                MsgBox("Il numero è troppo grande")
                                Me.T1.Text = "0"
                                Me.Value = 0
                            End If
                        End Try
                    End If

                Case GetType(String)
                    ' Commits the typed text, which raises zChange if it differs from the Enter
                    ' snapshot.
                    Me.Value = Me.T1.Text
                Case GetType(Boolean)
                Case Else
                    Err.Raise(2203, "IdatiText", "IDATITEXT :" & Me.Name & vbLf & "Tipo non previsto in oggetto" & Me.zNomeCampoField)
            End Select
            ' Raises the control's own LostFocus before the display is reformatted.
            Me.OnLostFocus(Nothing)
            formatta()
        Catch ex As Exception
            MsgBox("iDatiText 'T1_Leave'" & vbCrLf & Err.Description)
        End Try

    End Sub

    Private Sub T1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles T1.Enter
    End Sub

    ''' <summary>
    ''' Re-raised after each key release in T1, unless a numeric field holds non-numeric text.
    ''' </summary>
    Public Event zKeyUp(ByVal sender As Object, ByVal e As EventArgs)
    Private Sub T1_KeyUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles T1.KeyUp
        Try
            Select Case Me.zTipo
                Case GetType(Short), GetType(Long), GetType(Integer), GetType(Decimal)
                    ' While a numeric field holds invalid text, focus stays in T1 and neither
                    ' KeyUp nor zKeyUp is raised.
                    If IsNumeric(T1.Text) = False And Me.T1.Text <> "" Then
                        Me.T1.Focus()
                        Exit Sub
                    End If
            End Select
            Me.OnKeyUp(Nothing)
            RaiseEvent zKeyUp(Me, e)
        Catch ex As Exception
            MsgBox("iDatiText 'T1_KeyUp'" & vbCrLf & Err.Description)
        End Try
    End Sub

    Private Sub T1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T1.GotFocus
        If Me.DesignMode = True Then Exit Sub
        If Me.zTipo Is Nothing Then Exit Sub

        Select Case Me.zTipo
            Case GetType(Date)
                'non fa nulla il masked
            Case GetType(Short), GetType(Long), GetType(Integer), GetType(Decimal)
                ' For editing, shows the raw number without grouping and with up to six decimals:
                ' 1234.5 appears as "1234.5" and 0.5 as ".5". Zero leaves the text as it is.
                If ValoreNum <> 0 Then T1.Text = Format(ValoreNum, "#.######")
            Case GetType(String)
            Case GetType(Boolean)
            Case Else
                Err.Raise(2203, "IdatiText", "IDATITEXT :" & Me.Name & vbLf & "Tipo non previsto in oggetto" & Me.zNomeCampoField)
        End Select


        ' Caret at the start with nothing selected, overriding any selection from the click or
        ' tab.
        Me.T1.SelectionStart = 0
        Me.T1.SelectionLength = 0

    End Sub

#End Region

#Region "FUNCTION"

    ''' <summary>
    ''' Called after Value is set and when T1 or M1 loses focus; it resets visibility for the type
    ''' and rewrites the editor's text in display form.
    ''' </summary>
    Private Sub formatta()
        If DesignMode = True Then Exit Sub
        If _Tipo Is Nothing Then Exit Sub
        ' Both tests check Date; a date field re-parses M1 so ValoreData matches the mask.
        If Me._Tipo = GetType(Date) OrElse Me._Tipo = GetType(Date) Then
            Me.T1.Visible = False
            Me.M1.Visible = True
            Me.Label1.Visible = True
            LeggeData(Me.M1.Text, Me.ValoreData)
        ElseIf Me._Tipo = GetType(Short) OrElse Me._Tipo = GetType(Long) OrElse Me._Tipo = GetType(Integer) Then
            Me.M1.Visible = False
            Me.T1.Visible = True
            Me.Label1.Visible = True
        ElseIf Me._Tipo = GetType(Decimal) Then
            Me.M1.Visible = False
            Me.T1.Visible = True
            Me.Label1.Visible = True
            ' Non-numeric text becomes "0"; ValoreNum is then re-read from the text, so it always
            ' matches what is displayed.
            If Not IsNumeric(Me.T1.Text) Then Me.T1.Text = "0"
            ValoreNum = CType(Me.T1.Text, Decimal)
            ' Builds the decimal part of the pattern: _NumDecimali 2 with _MaxDecimali -1 gives
            ' "00", so 1234.5 shows as "1,234.50" with the culture's symbols and 0.5 as ".50".
            ' _MaxDecimali 0 rounds to a whole number, and a zero value shows an empty box.
            Dim S As String = ""
            If Me._NumDecimali > 0 Then
                S = StrDup(Me._NumDecimali, "0")
            End If
            If Me._MaxDecimali = 0 Then S = ""
            If Me._MaxDecimali > 0 Then S = StrDup(Me._MaxDecimali, "0")
            If ValoreNum <> 0 Then T1.Text = Format(ValoreNum, "###,###,###,###." & S) Else T1.Text = ""

        ElseIf Me._Tipo = GetType(String) Then
            Me.M1.Visible = False
            Me.T1.Visible = True
            Me.Label1.Visible = True
            ' Value returns T1.Text for strings, so the text is written back unchanged.
            Me.T1.Text = Me.Value
        ElseIf Me._Tipo = GetType(Boolean) Then
            Me.M1.Visible = False
            Me.T1.Visible = False
            Me.Ck1.Visible = True
            Me.Label1.Visible = False
            ' Value returns Ck1.Checked here, so this re-applies the box's own state.
            Me.Ck1.Checked = Me.Value
        Else
            Err.Raise(2203, "IdatiText", "IDATITEXT :" & Me.Name & vbLf & "Tipo non previsto in oggetto" & Me._NomeCampoField)
        End If
    End Sub

    ''' <summary>
    ''' Reads fixed positions dd/mm/yy: characters 1-2 day, 4-5 month, 7-8 year. Years above 40 go
    ''' to the 1900s and the rest to the 2000s, so "15/03/41" gives 1941 and "15/03/40" gives 2040.
    ''' Blank or impossible text falls to the catch. The Boolean result is ignored by the callers
    ''' shown here.
    ''' </summary>
    Public Function LeggeData(ByVal S As String, ByRef d As Date) As Boolean
        Dim Giorno, Mese, Anno As Integer
        Try
            Giorno = Mid(S, 1, 2)
            Mese = Mid(S, 4, 2)
            Anno = Mid(S, 7, 2)
            If Anno > 40 Then Anno = Anno + 1900 Else Anno = Anno + 2000
            d = New Date(Anno, Mese, Giorno)
            Return True
        Catch ex As Exception
            d = New Date(1980, 1, 1) 'con 1900 mi da errore
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes the dd/mm/yy form LeggeData reads: 5 March 2024 becomes "05/03/24". Only two year
    ''' digits survive, so a 1930 date read back becomes 2030.
    ''' </summary>
    Public Sub ScriveData(ByVal Mtb As MaskedTextBox, ByVal d As Date)
        Mtb.Text = Format(d.Day, "00") & "/" & Format(d.Month, "00") & "/" & Mid((Format(d.Year, "0000")), 3, 2)
    End Sub

#End Region

#Region " Gestione notifiche modifiche "

    ''' <summary>
    ''' Handlers are detached from the old site's change service before the base site changes, then
    ''' attached to the new site's service, so a re-sited control never stays subscribed twice.
    ''' </summary>
    Public Overrides Property Site() As System.ComponentModel.ISite
        Get
            Return MyBase.Site
        End Get
        Set(ByVal Value As System.ComponentModel.ISite)
            ClearChangeNotifications()
            MyBase.Site = Value
            Me.m_changeService = CType(Me.GetService(GetType(ComponentModel.Design.IComponentChangeService)), IComponentChangeService)
            RegisterChangeNotifications()
        End Set
    End Property

    Private m_changeService As IComponentChangeService

    ''' <summary>
    ''' Fetches the service again from the current site so the handlers come off the same service
    ''' they were added to.
    ''' </summary>
    Private Sub ClearChangeNotifications()

        Me.m_changeService = _
            CType(Me.GetService(GetType(IComponentChangeService)), _
            IComponentChangeService)
        ' Clear changed and changing event handlers.
        If Not Me.m_changeService Is Nothing Then
            RemoveHandler Me.m_changeService.ComponentChanged, _
                AddressOf OnComponentChanged

            RemoveHandler Me.m_changeService.ComponentChanging, _
                AddressOf OnComponentChanging

            RemoveHandler Me.m_changeService.ComponentAdded, _
                AddressOf OnComponentAdded

            RemoveHandler Me.m_changeService.ComponentAdding, _
                AddressOf OnComponentAdding

            RemoveHandler Me.m_changeService.ComponentRemoved, _
                AddressOf OnComponentRemoved

            RemoveHandler Me.m_changeService.ComponentRemoving, _
                AddressOf OnComponentRemoving

            RemoveHandler Me.m_changeService.ComponentRename, _
                AddressOf OnComponentRename

        End If

    End Sub

    ''' <summary>
    ''' Subscribes only when the site provides a change service, which in practice means design
    ''' time.
    ''' </summary>
    Private Sub RegisterChangeNotifications()

        ' Add event handlers for the IComponentChangeService events.
        If Not Me.m_changeService Is Nothing Then
            AddHandler Me.m_changeService.ComponentChanged, _
                AddressOf OnComponentChanged

            AddHandler Me.m_changeService.ComponentChanging, _
                AddressOf OnComponentChanging

            AddHandler Me.m_changeService.ComponentAdded, _
                AddressOf OnComponentAdded

            AddHandler Me.m_changeService.ComponentAdding, _
                AddressOf OnComponentAdding

            AddHandler Me.m_changeService.ComponentRemoved, _
                AddressOf OnComponentRemoved

            AddHandler Me.m_changeService.ComponentRemoving, _
                AddressOf OnComponentRemoving

            AddHandler Me.m_changeService.ComponentRename, _
                AddressOf OnComponentRename

        End If

    End Sub

    ''' <summary>
    ''' Reacts only to changes of this instance, recolouring the label, text box and check box from
    ''' the design-time Visible value as Paint does.
    ''' </summary>
    Private Sub OnComponentChanged(ByVal sender As Object, _
            ByVal ce As ComponentChangedEventArgs)
        If Object.ReferenceEquals(ce.Component, Me) Then
            If TypeDescriptor.GetProperties(Me).Find("Visible", True).GetValue(Me) = False Then
                Me.Label1.BackColor = Color.LightGray
                Me.Label1.ForeColor = Color.White
                Me.T1.BackColor = Color.LightGray
                Me.T1.ForeColor = Color.White
                Me.Ck1.BackColor = Color.LightGray
                Me.Ck1.ForeColor = Color.White
            Else
                Me.Label1.BackColor = Color.Transparent
                Me.Label1.ForeColor = Color.Black
                Me.T1.BackColor = Color.White
                Me.T1.ForeColor = Color.Black
                Me.Ck1.BackColor = Color.Transparent
                Me.Ck1.ForeColor = Color.Black
            End If
        End If

    End Sub

    Private Sub OnComponentChanging(ByVal sender As Object, _
            ByVal ce As ComponentChangingEventArgs)
    End Sub

    Private Sub OnComponentAdded(ByVal sender As Object, _
            ByVal ce As ComponentEventArgs)
    End Sub

    Private Sub OnComponentAdding(ByVal sender As Object, _
            ByVal ce As ComponentEventArgs)
    End Sub

    Private Sub OnComponentRemoved(ByVal sender As Object, _
            ByVal ce As ComponentEventArgs)
    End Sub

    Private Sub OnComponentRemoving(ByVal sender As Object, _
            ByVal ce As ComponentEventArgs)
    End Sub

    ''' <summary>
    ''' Renaming this control to a name that does not start with "IDATITEXT" (any case) offers to
    ''' copy the new name into the caption. A caption still starting with that prefix is replaced
    ''' without asking, even after a No. An empty zRsData then triggers a prompt for it.
    ''' </summary>
    Private Sub OnComponentRename(ByVal sender As Object, _
            ByVal ce As ComponentRenameEventArgs)
        If Object.ReferenceEquals(ce.Component, Me) Then
            If Mid(ce.NewName, 1, 9).ToUpper <> "IDATITEXT" Then
                If MsgBox("Modifico caption" & vbCrLf & _
                                     "da: " & ce.OldName & vbCrLf & _
                                     "a: " & ce.NewName & " - ", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    Me.zCaption = ce.NewName
                End If
            End If
            If Mid(Me.zCaption, 1, 9).ToUpper = "IDATITEXT" Then Me.zCaption = ce.NewName
            If Me.zRsData = "" Then
                ' InputBox returns an empty string on cancel, so zRsData stays empty and the
                ' prompt comes back on the next rename.
                Me.zRsData = InputBox("RsData: ")
            End If
        End If
    End Sub

#End Region


End Class
