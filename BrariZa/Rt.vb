Imports MdbSQL
''' <summary>
''' Because of the DefaultEvent attribute, the designer treats Trovato as the control's default
''' event. TrovaRecord raises Trovato, and it does so only when it is called with True, which
''' happens only from T1_TextChanged.
''' </summary>
<System.ComponentModel.DefaultEvent("Trovato")> _
Public Class Rt
    ''' <summary>
    ''' Every lookup (TrovaRecord, the grid in Button1_Click and the write in ScriveFileINI) goes
    ''' through Db. TrovaRecord returns False without querying when Db is Nothing or Db.Aperto is
    ''' False. T1_TextChanged reads Db.Aperto directly, so at runtime Db must be assigned before the
    ''' text first changes.
    ''' </summary>
    Public Db As Mdb
    Public Event zKeyDown(ByVal K As KeyEventArgs)
    Public Event zLostFocus()
    ''' <summary>
    ''' Holds the value when zTipo is Short, Long, Integer or Decimal. The Value getter returns it
    ''' instead of the text, and formatta writes it back into T1.Text.
    ''' </summary>
    Dim ValoreNum As Decimal
    ''' <summary>
    ''' Raised with the matched row's ID column, its zNomeCampoDescr column (or "" when no
    ''' description column is set) and the current T1 text.
    ''' </summary>
    Public Event Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String)
    ''' <summary>
    ''' Raised at the end of Rt_Leave when the entry is accepted. It passes the current Value, the
    ''' value held on Enter (T1v), and whether TrovaRecord matched a row.
    ''' </summary>
    Public Event zLeave(ByVal Valore As Object, ByVal ValorePrec As Object, ByVal Esiste As Boolean)
    Public Event zTrePtPremuto()
    Public Event zIDgriglia(ByVal ID As Long)
    Public Event zBinocolo()
    Public Event zInBianco()
    ''' <summary>
    ''' When True, Button1 only raises zBinocolo and no lookup grid is opened.
    ''' </summary>
    Private _EventoBinocolo As Boolean = False
    <System.ComponentModel.Category(".Mc"), _
     System.ComponentModel.Description("Se true non apre la griglia ma genera EventoBinocolo")> _
     Public Property zEventoBinocolo() As Boolean
        Get
            zEventoBinocolo = _EventoBinocolo
        End Get
        Set(ByVal value As Boolean)
            _EventoBinocolo = value
        End Set
    End Property
    Private _TrePt As Boolean = False
    <System.ComponentModel.Description("Se true fa diventare blu il campo"), _
     System.ComponentModel.Category(".Mc")> _
    Public Property zColoreBlu() As Boolean
        Get
            Try
                ' The getter compares the current back colour with the fixed RGB highlight. Any
                ' other colour reads as False, including the moment after Rt_Leave has restored
                ' the colour it saved.
                If T1.BackColor = System.Drawing.Color.FromArgb(255, 158, 0) Then zColoreBlu = True Else zColoreBlu = False

            Catch ex As Exception
                MsgBox("Rt 'zColoreBlu get'" & vbCrLf & Err.Description)
                zColoreBlu = False
            End Try
        End Get
        Set(ByVal value As Boolean)
            Try
                ' Until zTipo is assigned the setter does nothing. Nothing is stored, because the
                ' getter reads the colour back rather than a field.
                If _Tipo Is Nothing Then Exit Property
                If value = True Then
                    T1.BackColor = System.Drawing.Color.FromArgb(255, 158, 0)
                Else
                    T1.BackColor = System.Drawing.SystemColors.Window
                End If
            Catch ex As Exception
                MsgBox("Rt 'zColoreBlu set'" & vbCrLf & Err.Description)
            End Try
        End Set
    End Property
    <System.ComponentModel.Category(".Mc")> _
    Public Property zTrePt() As Boolean
        Get
            Return _TrePt
        End Get
        Set(ByVal value As Boolean)
            Try
                _TrePt = value
                ' Rt_Paint also reads _TrePt, and when it is True it moves Label2 past BtnTrePt.
                BtnTrePt.Visible = _TrePt
            Catch ex As Exception
                MsgBox("Rt 'zTrePt set'" & vbCrLf & Err.Description)
            End Try
        End Set
    End Property
    ''' <summary>
    ''' _Tipo drives Value, formatta, zMaxLength and zColoreBlu. Value and formatta accept only
    ''' Short, Long, Integer, Decimal and String at runtime; any other type, and an unset type in
    ''' the Value getter, lands in Case Else and raises an error.
    ''' </summary>
    Public _Tipo As Type
    ''' <summary>
    ''' The property grid edits this Type through the TestDesignProperty editor.
    ''' </summary>
    <System.ComponentModel.Editor(GetType(TestDesignProperty), GetType(System.Drawing.Design.UITypeEditor)), System.ComponentModel.Category(".Mc")> _
    Public Property zTipo() As Type

        Get
            Return _Tipo
        End Get
        Set(ByVal Value As Type)
            _Tipo = Value
        End Set
    End Property
    ''' <summary>
    ''' For an Integer, Nothing is 0, so the starting priority is 0.
    ''' </summary>
    Private _Priorita As Integer = Nothing
    <System.ComponentModel.Category(".Mc")> _
    Public Property zPriorita() As Integer
        Get
            Return _Priorita
        End Get
        Set(ByVal value As Integer)
            ' The accepted range is 0 to 5 inclusive. Setting 6 or -1 shows the message and keeps
            ' the previous value.
            If value > 5 Or value < 0 Then MsgBox("La priporità non può essere superiore a 5 o inferiore a 0") : Exit Property
            _Priorita = value
        End Set
    End Property
    <System.ComponentModel.Category(".Mc")> _
    Public Property zMaxLength() As Integer
        Get
            Return T1.MaxLength
        End Get
        Set(ByVal value As Integer)
            ' MaxLength is applied only when zTipo is String. When zTipo is numeric or not yet
            ' assigned, the assignment is dropped, so zTipo has to be set first for this to take
            ' effect.
            If Not Me.zTipo Is Nothing Then
                If Me.zTipo = GetType(String) Then T1.MaxLength = value
            End If
        End Set
    End Property
    Private _NomeCampoField As String
    <System.ComponentModel.Category(".Mc")> _
    Public Property zNomeCampoField() As String
        Get
            Return _NomeCampoField
        End Get
        Set(ByVal value As String)
            _NomeCampoField = value
        End Set
    End Property
    ''' <summary>
    ''' The getter never reads _Value; it returns ValoreNum or T1.Text. _Value only records what the
    ''' setter last stored.
    ''' </summary>
    Private _Value As Object = ""
    <System.ComponentModel.Category(".Mc")> _
    Public Property Value() As Object
        Get
            ' At design time the getter returns "", so the designer never reaches the type check
            ' while zTipo may still be unset.
            If Not Me.DesignMode Then
                Select Case (zTipo)

                    ' Select Case compares Type objects with =, so a derived or nullable type does
                    ' not match these cases.
                    Case GetType(Short), GetType(Long), GetType(Integer), GetType(Decimal)
                        Value = ValoreNum
                    Case GetType(String)
                        Value = T1.Text
                    Case Else
                        Err.Raise(2205, "RT", "Tipo non previsto in RT: " & Me.Name)
                End Select
            Else
                Value = ""

            End If
        End Get
        Set(value As Object)
            If (Not Me.DesignMode And Not Me.zTipo Is Nothing) Then
                Select Case _Tipo
                    Case GetType(Short), GetType(Long), GetType(Integer), GetType(Decimal)
                        ' A non-numeric value zeroes ValoreNum but leaves T1.Text alone. formatta
                        ' then rewrites the text as Format(0, "#########"), which is empty, so
                        ' assigning "abc" leaves T1 blank.
                        If Not IsNumeric(value) Then
                            _Value = 0 : ValoreNum = 0
                        Else
                            ' For example, "42" gives T1.Text "42" and ValoreNum 42. A Decimal
                            ' 12.6 is kept as 12.6, but formatta displays "13".
                            T1.Text = value : ValoreNum = value
                        End If
                    Case GetType(String)
                        ' When this really changes the text, T1_TextChanged runs and looks up the
                        ' record, raising Trovato.
                        T1.Text = value : _Value = value
                    Case Else
                        Err.Raise(2205, "RT", "Tipo non previstro in RT :" & Me.Name)

                End Select
                ' This runs after every runtime assignment, so the display always follows the
                ' formatting rule for the current type.
                formatta()
            Else
                ' In design mode, or before zTipo is set, only _Value is reset and T1 is not
                ' touched.
                _Value = ""
            End If

        End Set
    End Property
    <System.ComponentModel.Category(".Mc")> _
    Public Property zCaption() As String
        Get
            ' Rt_Leave falls back to the control's Name for its message when this is empty.
            zCaption = Label1.Text
        End Get
        Set(ByVal Value As String)
            Label1.Text = Value
        End Set
    End Property
    ''' <summary>
    ''' _LunLabel serves as both Label1's width (plus 3) and T1's left edge in Rt_Paint. A value of
    ''' 0 hides Label1.
    ''' </summary>
    Private _LunLabel As Integer = 100
    <System.ComponentModel.Category(".Mc")> _
    Public Property zLunLabel() As Integer
        Get

            Return _LunLabel

        End Get
        Set(ByVal Value As Integer)
            _LunLabel = Value
            If Value = 0 Then Label1.Visible = False Else Label1.Visible = True
            ' Layout is computed in Rt_Paint, so geometry changes appear only after this repaint.
            Me.Refresh()
        End Set
    End Property
    ''' <summary>
    ''' Rt_Paint uses this as T1's width, and Button1 is placed immediately to its right.
    ''' </summary>
    Private _LunCod As Integer = 60
    <System.ComponentModel.Category(".Mc")> _
    Public Property zLunCod() As Integer
        Get

            Return _LunCod


        End Get
        Set(ByVal Value As Integer)
            _LunCod = Value
            Me.Refresh()
        End Set
    End Property
    ''' <summary>
    ''' Stored as an Integer and converted to and from Varie.Dimensioni. Rt_Paint rebuilds the fonts
    ''' only when this differs from the size it last applied. The constructor sets Normale.
    ''' </summary>
    Dim _Dimensione As Integer
    <System.ComponentModel.Category(".Mc")> _
    Public Property zDimensione() As Varie.Dimensioni
        Get
            Return _Dimensione
        End Get
        Set(ByVal Value As Varie.Dimensioni)
            _Dimensione = Value
            Me.Refresh()

        End Set
    End Property
    ''' <summary>
    ''' Used only at design time: when it is non-empty, Rt_Paint draws a small marker, and
    ''' OnComponentRename passes it through the properties dialog. The getter turns Nothing into "".
    ''' </summary>
    Private _RsData As String = ""
    <System.ComponentModel.Category(".Mc")> _
    Public Property zRsData() As String

        Get
            If _RsData Is Nothing Then _RsData = ""
            Return _RsData


        End Get
        Set(ByVal Value As String)
            _RsData = Value
        End Set
    End Property
    ''' <summary>
    ''' This is a SELECT statement. TrovaRecord appends the match condition to it. When it is empty,
    ''' Button1 does nothing, T1_KeyDown marks every key handled, and TrovaRecord raises an error.
    ''' </summary>
    Private _RecordSource As String
    <System.ComponentModel.Category(".Mc")> _
    Public Property zRecordSource() As String

        Get
            Return _RecordSource


        End Get
        Set(ByVal Value As String)
            _RecordSource = Value
        End Set
    End Property
    ''' <summary>
    ''' This names the column shown in Label2 after a lookup or a grid choice. In design mode,
    ''' Label2 previews the column names themselves.
    ''' </summary>
    <System.ComponentModel.Category(".Mc")> _
    Public Property zNomeCampoDescr() As String
        Get
            Return _NomeCampoDescr
        End Get
        Set(ByVal value As String)
            _NomeCampoDescr = value
            If Me.DesignMode Then
                Label2.Text = Me.zNomeCampoDescr
                ' A second description column is shown on its own line below the first.
                If zNomeCampoDescr1 <> "" Then Label2.Text = Label2.Text & vbNewLine & Me.zNomeCampoDescr1
                Me.Refresh()
            End If
        End Set
    End Property
    Private _NomeCampoDescr As String
    Private ToolTipDescrizione As String
    <System.ComponentModel.Category(".Mc")> _
     Public Property zToolTipDescrizione() As String
        Get
            Return ToolTipDescrizione
        End Get
        Set(ByVal value As String)
            ' An empty value is ignored, so the tooltip cannot be cleared through this property.
            ' Otherwise the same text goes on Label2, BtnTrePt and T1.
            If value <> "" Then
                ToolTipDescrizione = value
                ToolTip1.SetToolTip(Label2, Me.zToolTipDescrizione)
                ToolTip1.SetToolTip(BtnTrePt, Me.zToolTipDescrizione)

                ToolTip1.SetToolTip(T1, Me.zToolTipDescrizione)
                Me.Refresh()
            End If
        End Set
    End Property
    Private _NomeCampoDescr1 As String
    <System.ComponentModel.Category(".Mc")> _
    Public Property zNomeCampoDescr1() As String
        Get

            ' Nothing is turned into "", so callers always get a string.
            If _NomeCampoDescr1 Is Nothing Then _NomeCampoDescr1 = ""
            Return _NomeCampoDescr1


        End Get
        Set(ByVal Value As String)
            _NomeCampoDescr1 = Value
            If Me.DesignMode Then
                Label2.Text = Me.zNomeCampoDescr
                If zNomeCampoDescr1 <> "" Then Label2.Text = Label2.Text & vbNewLine & Me.zNomeCampoDescr1
            End If
            Me.Refresh()
        End Set
    End Property
    ''' <summary>
    ''' This column is compared with Value in TrovaRecord's WHERE, read from the chosen row in
    ''' Button1_Click, and handed to the grid as its entry field.
    ''' </summary>
    Private _NomeCampoIngresso As String
    <System.ComponentModel.Category(".Mc")> _
    Public Property zNomeCampoIngresso() As String
        Get
            Return _NomeCampoIngresso
        End Get
        Set(ByVal value As String)
            _NomeCampoIngresso = value
        End Set
    End Property


    Private _OrderBy As String
    <System.ComponentModel.Category(".Mc")> _
    Public Property zOrderBy() As String
        Get
            Return _OrderBy
        End Get
        Set(ByVal Value As String)
            _OrderBy = Value
        End Set
    End Property
    ''' <summary>
    ''' Passed unchanged to the grid together with zOrderBy.
    ''' </summary>
    Public _OrdineDescrescente As Boolean
    <System.ComponentModel.Category(".Mc")> _
    Public Property zOrdineDescrescente() As Boolean
        Get
            Return _OrdineDescrescente
        End Get
        Set(ByVal Value As Boolean)
            _OrdineDescrescente = Value
        End Set
    End Property

    Private _AllineaDx As Boolean = False
    <System.ComponentModel.Category(".Mc")> _
    Public Property zAllineaDx() As Boolean
        Get
            Return _AllineaDx
        End Get
        Set(ByVal Value As Boolean)
            _AllineaDx = Value
            Me.Refresh()
        End Set
    End Property
    ''' <summary>
    ''' When True, Rt_Leave refuses to let the field be left empty.
    ''' </summary>
    Private _Obbligatorio As Boolean = False
    <System.ComponentModel.Category(".Mc")> _
    Public Property zObbligatorio() As Boolean
        Get
            Return _Obbligatorio
        End Get
        Set(ByVal Value As Boolean)
            _Obbligatorio = Value
        End Set
    End Property
    ''' <summary>
    ''' Defaults to True. T1_KeyPress then upper-cases each typed character before it reaches T1.
    ''' </summary>
    Private _Maiuscolo As Boolean = True
    <System.ComponentModel.Category(".Mc")> _
    Public Property zMaiuscolo() As Boolean
        Get
            Return _Maiuscolo
        End Get
        Set(ByVal Value As Boolean)
            _Maiuscolo = Value
        End Set
    End Property
    ''' <summary>
    ''' When True, Rt_Leave accepts a value that matches no row and raises zLeave with Esiste False.
    ''' </summary>
    Private _EsceAncheSeNonEsiste As Boolean = False
    <System.ComponentModel.Category(".Mc")> _
    Public Property zEsceAncheSeNonEsiste() As Boolean
        Get
            Return _EsceAncheSeNonEsiste
        End Get
        Set(ByVal Value As Boolean)
            _EsceAncheSeNonEsiste = Value
        End Set
    End Property
    ''' <summary>
    ''' Used as the title of the lookup grid window.
    ''' </summary>
    Private _Titolo As String = ""
    <System.ComponentModel.Category(".Mc")> _
    Public Property zTitolo() As String
        Get
            Return _Titolo
        End Get
        Set(ByVal Value As String)
            _Titolo = Value
        End Set
    End Property

    ''' <summary>
    ''' Expected in the form "section,name", both parts at most 30 characters. For example,
    ''' "Main,Code" stores the default under Sezione "Main" and Nome "Code".
    ''' </summary>
    Private _INIfile As String = ""
    <System.ComponentModel.Category(".Mc")> _
    Public Property zINIfile() As String
        Get
            Return _INIfile
        End Get
        Set(ByVal value As String)
            _INIfile = value
        End Set
    End Property
    <System.ComponentModel.Category(".Mc")> Public Property zTabella As String
    ''' <summary>
    ''' Handed unchanged to the grid's St property before the dialog is shown.
    ''' </summary>
    Private _St As Object = Nothing
    <System.ComponentModel.Category(".Mc")> _
    Public Property zSt() As Object
        Get
            Return _St
        End Get
        Set(ByVal value As Object)
            _St = value
        End Set
    End Property

    ''' <summary>
    ''' For numeric types, the text becomes Format(ValoreNum, "#########"): digits only, no group
    ''' separators, rounded, and zero shown as empty. For example, 1234.7 displays as "1235".
    ''' </summary>
    Private Sub formatta()

        ' Uses the same guard as the Value setter: no work in the designer or before zTipo is set.
        If Not Me.DesignMode And Not Me._Tipo Is Nothing Then
            Select Case _Tipo
                Case GetType(Short), GetType(Long), GetType(Integer), GetType(Decimal)
                    T1.Text = Format(ValoreNum, "#########")
                Case GetType(String)
                    If (T1.Text <> Value) Then T1.Text = Value
                Case Else
                    Err.Raise(2205, "RT", "Tipo non previstro in RT :" & Me.Name)
            End Select

        End If
    End Sub
    ''' <summary>
    ''' Configures an RtGriglia from this control's properties and shows it modally. On a choice it
    ''' copies the entry column into Value, raises zIDgriglia and shows the description. T1_KeyPress
    ''' also calls this with sender Nothing when Enter is pressed.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' With no record source there is nothing to browse, and that includes the Enter key.
        If Me.zRecordSource = "" Then Exit Sub
        Dim RtG As RtGriglia
        Dim myID As Long


        If _EventoBinocolo Then
            RaiseEvent zBinocolo()
        Else


            ' The wait cursor covers the query and the dialog. It is set back at the end of the
            ' Else branch.
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor


            Dim KK As New MdbSQL.Mengine
            RtG = New RtGriglia
            RtG.G1.Db = Me.Db
            RtG.G1.ZRecordSource = Me.zRecordSource
            RtG.G1.ZOrderBy = Me.zOrderBy
            RtG.G1.zOrdineDescrescente = Me.zOrdineDescrescente
            RtG.G1.zNomeCampoIngresso = Me.zNomeCampoIngresso
            ' The grid starts from the current Value, which is ValoreNum for numeric types.
            RtG.G1.zValoreIniziale = Me.Value

            RtG.zTitolo = Me.zTitolo
            RtG.G1.zAbilitaFiltra = True

            RtG.G1.McRefresh1(False)
            RtG.G1.St = zSt
            ' sender is Nothing only on the Enter key path, so typed text pre-fills the grid
            ' filter; a mouse click leaves the filter empty.
            If sender Is Nothing Then RtG.G1.Tfiltra.Text = T1.Text
            RtG.ShowDialog()
            ' myID stays -1 unless the chosen row has a positive ID, and zIDgriglia then receives
            ' -1.
            myID = -1
            ' An IDx of 0 means nothing was taken from the grid: Value, Label2 and the events are
            ' left untouched.
            If Not (RtG.IDx = 0) Then

                Dim myDescr As String = ""
                If CLng(RtG.G1.G1.CurrentRow.Cells("ID").Value) > 0 Then myID = RtG.G1.G1.CurrentRow.Cells("ID").Value


                If zNomeCampoDescr <> "" Then
                    ' TestNulls turns a DBNull description into "", so the label shows empty text.
                    myDescr = TestNulls(RtG.G1.G1.CurrentRow.Cells.Item(Me.zNomeCampoDescr).Value)
                    ' The two description columns are joined with a newline, and TestNulls is
                    ' applied to the joined result.
                    If zNomeCampoDescr1 <> "" Then myDescr = TestNulls(myDescr + vbNewLine + RtG.G1.G1.CurrentRow.Cells.Item(Me.zNomeCampoDescr1).Value)
                End If

                ' Going through the Value setter changes T1.Text, which runs T1_TextChanged and
                ' TrovaRecord(True). Trovato is therefore raised before zIDgriglia, and Label2 is
                ' written once by the lookup before the line below overwrites it.
                Value = RtG.G1.G1.CurrentRow.Cells.Item(Me.zNomeCampoIngresso).Value
                RaiseEvent zIDgriglia(myID)


                ' Set after Value, so the grid's description (including a second column) replaces
                ' what the lookup wrote.
                Label2.Text = myDescr

            End If
            ' The dialog is disposed after each use, and focus goes back to T1.
            RtG.Dispose()
            RtG = Nothing
            T1.Focus()
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        End If
    End Sub

    ''' <summary>
    ''' DBNull becomes ""; any other value is converted to String on return.
    ''' </summary>
    Private Function TestNulls(ByVal Str As Object) As String
        If Str Is DBNull.Value Then Str = ""
        Return Str
    End Function

    ''' <summary>
    ''' Every resize repaints because all child positions are computed in Rt_Paint.
    ''' </summary>
    Private Sub Rt_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ClientSizeChanged
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' At runtime, empty text clears the column-name preview from Label2. In design mode, the
    ''' preview is rebuilt.
    ''' </summary>
    Private Sub Rt_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not Me.DesignMode Then

            If T1.Text = "" Then Label2.Text = "" : Exit Sub
        Else

            Label2.Text = Me.zNomeCampoDescr
            If _NomeCampoDescr1 <> "" Then Label2.Text = Label2.Text & vbNewLine & _NomeCampoDescr1
            Me.Refresh()
        End If
    End Sub
    ''' <summary>
    ''' Set while Rt_Leave selects the tab pages holding the control. A Leave raised again during
    ''' that walk returns at once.
    ''' </summary>
    Dim NoRtLeave As Boolean = False
    Private Sub Rt_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave
        Try
            ' Leave is ignored when there is no parent form, while the form is disposing, or when
            ' the form is an MDI child that is not the active child.
            If Me.ParentForm Is Nothing Then Exit Sub
            If NoRtLeave Or Me.ParentForm.Disposing Then Exit Sub
            If Not Me.ParentForm.MdiParent Is Nothing Then
                If Not Me.ParentForm.MdiParent.ActiveMdiChild Is Me.ParentForm Then Exit Sub
            End If
            NoRtLeave = False
            If Me.DesignMode Then Exit Sub
            ' Under Mono Leave can arrive without Enter: the value then counts as the one entered with.
            If T1v Is Nothing Then T1v = Value
            ' A required field left empty brings its tabs to the front, shows the highlight colour
            ' while FrmMsgBox is built, then restores the value held on Enter and takes focus
            ' back.
            If Me.zObbligatorio And T1.Text = "" Then

                NoRtLeave = True
                Dim Genitore As Object
                Genitore = Me.Parent
                ' Walks from the direct parent to the top. Each TabPage or McTabPage on the way is
                ' selected in its container, so nested tabs all end up showing this control.
                Do While Not Genitore Is Nothing
                    If Genitore.GetType Is GetType(System.Windows.Forms.TabPage) Then
                        Dim myTabPage As System.Windows.Forms.TabPage
                        myTabPage = Genitore
                        Dim TabControl As System.Windows.Forms.TabControl
                        TabControl = myTabPage.Parent
                        TabControl.SelectTab(myTabPage)
                    End If
                    If Genitore.GetType Is GetType(McTabPage) Then
                        Dim myTabPage As McTabPage
                        myTabPage = Genitore
                        Dim TabControl As McTab = myTabPage.Parent
                        TabControl.SelectedPage = myTabPage
                    End If
                    Genitore = Genitore.parent
                Loop
                NoRtLeave = False
                Dim MyCaption As String
                MyCaption = Me.zCaption : If MyCaption = "" Then MyCaption = Me.Name
                ' The colour is saved here and restored after the message, so the highlight is
                ' temporary.
                Dim Mycolor As Color = Me.T1.BackColor
                Me.T1.BackColor = Color.FromArgb(255, 158, 0)
                ' The Enter value is copied as a String before the text is cleared. For example,
                ' entering with "A12" and leaving empty puts "A12" back.
                Dim myTv As String = T1v
                Dim l As New FrmMsgBox(MyCaption & vbCrLf & Me.T1.Text & " non esistente", Me.FindForm)
                T1.Text = ""
                Me.Focus()
                Me.Value = myTv
                Me.T1.BackColor = Mycolor

            End If
            ' Empty text that is not required skips the lookup: it may only save the INI default,
            ' and zLeave is not raised.
            If T1.Text = "" Then ScriveFileINI() : Exit Sub
            ' Trimming changes the text only when it had spaces; in that case T1_TextChanged runs
            ' and may raise Trovato.
            T1.Text = T1.Text.Trim
            ' Looks up the row without raising Trovato; as a side effect, Label2 is updated.
            Dim Esiste As Boolean = TrovaRecord(False)
            ' A missing row is rejected only while Db is open and zEsceAncheSeNonEsiste is False.
            ' With a closed Db, TrovaRecord returns False and the value is accepted with Esiste
            ' False.
            If Not Esiste And Db.Aperto And Not Me.zEsceAncheSeNonEsiste Then
                ' The Try ensures that a failure while selecting tabs still clears NoRtLeave and
                ' goes on to the message.
                Try
                    NoRtLeave = True
                    Dim Genitore As Object
                    Genitore = Me.Parent
                    Do While Not Genitore Is Nothing
                        If Genitore.GetType Is GetType(System.Windows.Forms.TabPage) Then
                            Dim myTabPage As System.Windows.Forms.TabPage
                            myTabPage = Genitore
                            Dim TabControl As System.Windows.Forms.TabControl
                            TabControl = myTabPage.Parent
                            TabControl.SelectTab(myTabPage)
                        End If
                        If Genitore.GetType Is GetType(McTabPage) Then
                            Dim myTabPage As McTabPage
                            myTabPage = Genitore
                            Dim TabControl As McTab = myTabPage.Parent
                            TabControl.SelectedPage = myTabPage
                        End If
                        Genitore = Genitore.parent
                    Loop
                    NoRtLeave = False
                Catch ex As Exception
                    NoRtLeave = False
                End Try
                Dim MyCaption As String
                MyCaption = Me.zCaption : If MyCaption = "" Then MyCaption = Me.Name
                Dim Mycolor As Color = Me.T1.BackColor
                Me.T1.BackColor = Color.FromArgb(255, 158, 0)
                Dim myTv As String = T1v
                Dim l As New FrmMsgBox(MyCaption & vbCrLf & Me.T1.Text & " non esistente", Me.FindForm)
                T1.Text = ""
                Me.Focus()
                Me.Value = myTv
                Me.T1.BackColor = Mycolor
            Else
                ' The accepted value may be saved as a default before zLeave reports it.
                ScriveFileINI()
                RaiseEvent zLeave(Me.Value, T1v, Esiste)

            End If
        Catch ex As Exception
            MsgBox("Rt 'Leave'" & vbCrLf & Err.Description)
        End Try

    End Sub
    ''' <summary>
    ''' Acts only when the text differs from the Enter value, zINIfile is set and Db is assigned.
    ''' After a Yes/No question, it inserts or updates the INIfile row keyed by Sezione and Nome,
    ''' storing the text in Valore.
    ''' </summary>
    Private Sub ScriveFileINI()
        Try
            ' For example, entering with "5" and leaving with "5" asks nothing.
            If T1v.ToString <> T1.Text And Me.zINIfile <> "" And Not Db Is Nothing Then
                ' Without a comma an error is raised, and the Catch below shows it as a message.
                ' Parts after a second comma are ignored: "A,B,C" uses section "A" and name "B".
                If InStr(Me.zINIfile, ",") = 0 Then Err.Raise(2210, "RT", "Rt: " & Me.Name & " proprietà zINIFile manca la virgola")
                Dim UI() As String = Me.zINIfile.Split(",")
                If UI(0).Length > 30 Then Err.Raise(2210, "RT", "Rt: " & Me.Name & " proprietà zINIFile sezione più lunga di 30 crt")
                If UI(1).Length > 30 Then Err.Raise(2210, "RT", "Rt: " & Me.Name & " proprietà zINIFile nome più lungo di 30 crt")
                If MsgBox("Salvo " & Me.T1.Text & " come valore preimpostato ", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.zCaption) = MsgBoxResult.Yes Then
                    Dim rs As New MdbSQL.Recordset
                    ' Cw quotes both keys as string literals, so Sezione and Nome must match
                    ' exactly.
                    Dim Sql As String = "select * from INIfile where " & Me.Cw("Sezione", "=", UI(0)) & " AND " & Me.Cw("Nome", "=", UI(1))
                    rs.Open(Db, Sql, False, "", Nothing, False, False, Nothing)

                    ' A missing row is created with both keys; an existing row only gets a new
                    ' Valore.
                    If rs.NoMatch Then
                        rs.AddNew()
                        rs.Field("Sezione").Value = UI(0)
                        rs.Field("Nome").Value = UI(1)
                    End If
                    rs.Field("Valore").Value = Me.T1.Text
                    rs.Update()
                    rs.Dispose()
                End If
            End If
        Catch ex As Exception
            MsgBox("Rt 'ScriveFileIni'" & vbCrLf & Err.Description)
        End Try
    End Sub
    ''' <summary>
    ''' DebuggerNonUserCode makes the debugger treat the paint handler as non-user code.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub Rt_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Try
            ' Layout is suspended while every child position is reassigned, and resumed at the
            ' end.
            Me.SuspendLayout()

            If Me.DesignMode Then
                ' In design mode, T1 shows the part of the control's ToString text before its
                ' first space.
                T1.Text = sender.ToString.Substring(0, InStr(sender.ToString, " ") - 1)
                ' Draws a light gray baseline from Button1 to the right edge along the bottom.
                e.Graphics.DrawLine(Pens.LightGray, Button1.Left, Me.Height - 1, Me.Width, Me.Height - 1)
                If _RsData <> "" AndAlso Me.DesignMode Then
                    ' A 5x5 square at (2,2) marks a control whose zRsData is set.
                    e.Graphics.FillRectangle(New SolidBrush(Varie.ColSeCollegatoConTaInte), 2, 2, 5, 5)

                End If
            End If
            '---------- FONT
            Static LaDim As Integer
            ' LaDim is a Static local, so it keeps the last size this instance applied. Fonts are
            ' rebuilt only when zDimensione changes.
            If LaDim <> _Dimensione Then
                ' Label1, Label2 and T1 all get the same face. The sizes are 7, 8, 9, 10 and 11
                ' points, and Grande_Bold uses 11 points bold.
                Select Case _Dimensione
                    Case Varie.Dimensioni.MoltoPiccolo
                        T1.Height = 2
                        ImpostaFont(Label1, New System.Drawing.Font("Microsoft Sans Serif", 7))                        ''A capo
                        ImpostaFont(Label2, New System.Drawing.Font("Microsoft Sans Serif", 7))
                        ImpostaFont(T1, New System.Drawing.Font("Microsoft Sans Serif", 7))
                    Case Varie.Dimensioni.Piccolo
                        T1.Height = 2
                        ImpostaFont(Label1, New System.Drawing.Font("Microsoft Sans Serif", 8))                        ''PICCOLA
                        ImpostaFont(Label2, New System.Drawing.Font("Microsoft Sans Serif", 8))
                        ImpostaFont(T1, New System.Drawing.Font("Microsoft Sans Serif", 8))
                    Case Varie.Dimensioni.Intermedio
                        T1.Height = 2
                        ImpostaFont(Label1, New System.Drawing.Font("Microsoft Sans Serif", 9))                        ''PICCOLA
                        ImpostaFont(Label2, New System.Drawing.Font("Microsoft Sans Serif", 9))
                        ImpostaFont(T1, New System.Drawing.Font("Microsoft Sans Serif", 9))
                    Case Varie.Dimensioni.Normale
                        T1.Height = 2
                        ImpostaFont(Label1, New System.Drawing.Font("Microsoft Sans Serif", 10))                        ''NORMALE
                        ImpostaFont(Label2, New System.Drawing.Font("Microsoft Sans Serif", 10))
                        ImpostaFont(T1, New System.Drawing.Font("Microsoft Sans Serif", 10))
                    Case Varie.Dimensioni.Grande
                        T1.Height = 2
                        ImpostaFont(Label1, New System.Drawing.Font("Microsoft Sans Serif", 11))                        ''GRANDE
                        ImpostaFont(Label2, New System.Drawing.Font("Microsoft Sans Serif", 11))
                        ImpostaFont(T1, New System.Drawing.Font("Microsoft Sans Serif", 11))
                    Case Varie.Dimensioni.Grande_Bold
                        T1.Height = 2
                        ImpostaFont(Label1, New System.Drawing.Font("Microsoft Sans Serif", 11, FontStyle.Bold))        'acB
                        ImpostaFont(Label2, New System.Drawing.Font("Microsoft Sans Serif", 11, FontStyle.Bold))
                        ImpostaFont(T1, New System.Drawing.Font("Microsoft Sans Serif", 11, FontStyle.Bold))
                End Select
                LaDim = _Dimensione
            End If
            T1.Height = T1.Height - 15
            ' In design mode the control grows to be at least as tall as T1.
            If Me.Height < T1.Height And Me.DesignMode Then Me.Height = T1.Height

            ' zAllineaDx affects only Label1's text alignment.
            If _AllineaDx Then Label1.TextAlign = ContentAlignment.TopRight Else Label1.TextAlign = ContentAlignment.TopLeft
            Label1.Top = 2
            Label1.Left = 0
            ' Lays out left to right. With LunLabel 100 and LunCod 60, T1 spans 100 to 160 and
            ' Button1 starts at 160. Button1 is 24 wide, so BtnTrePt and Label2 start at 184, and
            ' Label2 moves right by BtnTrePt's width when _TrePt is set.
            Label1.Width = Me.zLunLabel + 3
            T1.Left = _LunLabel
            T1.Width = _LunCod
            Button1.Left = T1.Left + T1.Width
            BtnTrePt.Left = Button1.Left + Button1.Width
            If _TrePt Then Label2.Left = Button1.Left + Button1.Width + BtnTrePt.Width Else Label2.Left = Button1.Left + Button1.Width
            ' The buttons are centred vertically, using Button1's height at the time of this
            ' paint.
            Button1.Top = (Me.Height / 2 - Button1.Height / 2)
            BtnTrePt.Top = Button1.Top

            ' T1 sits at the top when the control is exactly T1's height; otherwise it aligns with
            ' the buttons.
            If Me.Height = T1.Height Then T1.Top = 0 Else T1.Top = Button1.Top

            Label2.Top = Me.Height / 2 - Label2.Height / 2
            Label1.Height = Me.Height
            Button1.Height = 21
            Button1.Width = 24

            BtnTrePt.Height = 21

            Me.ResumeLayout()
        Catch ex As Exception
            MsgBox("Rt 'Paint'" & vbCrLf & Err.Description)
        End Try

    End Sub
    ''' <summary>
    ''' Returns True when the record source has a row whose zNomeCampoIngresso equals Value. Along
    ''' the way it sets Label2 from the description column and can raise Trovato. Any error is shown
    ''' as a message, and the function returns False.
    ''' </summary>
    Private Function TrovaRecord(ByVal GeneraTrovato As Boolean) As Boolean
        Try

            If Db Is Nothing Then Return False
            If Not Db.Aperto Then Return False
            ' Empty text clears the description and matches nothing, without querying.
            If T1.Text = "" Then Label2.Text = "" : Return False
            If Value.ToString = "" Then Label2.Text = ""
            If _RecordSource = "" Then Err.Raise(2205, "RT", "RT: Manca RecordSource su: " & Me.Name)

            Dim SQu As String
            SQu = _RecordSource.ToUpper
            ' The whole statement is upper-cased, so "where" is found in any case. For example,
            ' "select * from Articoli" becomes "SELECT * FROM ARTICOLI WHERE Codice='A1' ".
            If InStr(SQu, "WHERE") Then SQu = SQu & " AND " Else SQu = SQu & " WHERE "

            Dim zValore As Object = Value
            ' Single quotes become spaces, so "O'NEIL" is searched as "O NEIL" and the literal Cw
            ' builds stays closed.
            If zValore.GetType Is GetType(String) Then zValore = zValore.Replace("'", " ")
            SQu = SQu & Me.Cw(_NomeCampoIngresso, "=", zValore)

            Dim PRS As New MdbSQL.Recordset

            Try
                ' If opening fails, the recordset is disposed and the error is raised again with
                ' the record source and the control name; the outer Catch shows it.
                PRS.Open(Db, SQu, False, "", Nothing, False, False, Nothing)
            Catch ex As Exception
                PRS.Dispose()
                Err.Raise(2205, "RT", "Rt.TrovaRecord: probabilmente il RecordSource" & vbCrLf & _
                          "Recordsource:" & Me.zRecordSource & vbCrLf & _
                          "Nome controllo: " & Me.Name & " e' errato" & vbCrLf & ex.Message)
                Return False
            End Try
            ' No rows clears Label2 and returns False.
            If PRS.RecordCount = 0 Then

                PRS.Dispose()
                Label2.Text = "" : Return False
            End If

            Try
                ' A description column absent from the result raises an error naming that column.
                If _NomeCampoDescr <> "" Then Label2.Text = PRS.Field(_NomeCampoDescr).Value
            Catch ex As Exception
                PRS.Dispose()
                Err.Raise(2205, "RT", "RT-TrovaRecord: " & Me.Name & vbCrLf & "campo NomeCampoDescr: " & _NomeCampoDescr & vbCrLf & "Probabilmente non esiste")
            End Try
            Try
                If GeneraTrovato Then
                    ' When GeneraTrovato is True, the record source must return a column named ID.
                    RaiseEvent Trovato(PRS.Field("ID").Value, If(_NomeCampoDescr <> "", PRS.Field(_NomeCampoDescr).Value.ToString, ""), T1.Text)
                End If
            Finally
                ' Also when a Trovato handler throws: an open recordset stops the database closing.
                PRS.Dispose()
            End Try
            Return True
        Catch ex As Exception
            MsgBox("Rt 'TrovaRecord'" & vbCrLf & Err.Description)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' On focus, the caret goes to the start with nothing selected.
    ''' </summary>
    Private Sub T1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T1.GotFocus

        T1.SelectionStart = 0
        T1.SelectionLength = 0
    End Sub

    Private Sub T1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T1.KeyDown
        ' Without a record source, every KeyDown is reported as handled.
        If _RecordSource = "" Then e.Handled = True : Exit Sub

    End Sub

    Private Sub T1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles T1.KeyPress

        If _Maiuscolo = True Then e.KeyChar = Char.ToUpper(e.KeyChar)

        ' Enter opens the lookup through the Enter key path, which pre-fills the grid filter.
        ' Handled keeps the character out of T1.
        If Asc(e.KeyChar) = Keys.Enter Then
            e.Handled = True
            Button1_Click(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Reassigning the text through Value makes numeric types parse and reformat. The base
    ''' LostFocus runs next, then zLostFocus.
    ''' </summary>
    Private Sub T1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T1.LostFocus
        Value = T1.Text
        Me.OnLostFocus(Nothing)
        RaiseEvent zLostFocus()
    End Sub
    ''' <summary>
    ''' On every runtime text change: Value is synced, zInBianco is raised when the text empties,
    ''' and the record is looked up with Trovato raised.
    ''' </summary>
    Private Sub T1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles T1.TextChanged
        If Not Me.DesignMode Then

            If Db.Aperto Then
                ' Value is reassigned only when it differs, because the setter writes T1.Text and
                ' would run this handler again. For numeric types the comparison uses ValoreNum's
                ' text, so "12" against 12 is equal.
                If Value.ToString <> T1.Text Then Value = Me.T1.Text
                If T1.Text = "" Then RaiseEvent zInBianco()
                TrovaRecord(True)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Builds a "field op literal " fragment with no space after the operator. Numbers use format
    ''' "G" with commas turned into dots (12,5 gives "=12.5 "). Strings go in single quotes without
    ''' escaping. Booleans become True or False, and Dates become DateValue('year-month-day')
    ''' without zero padding. Any other type returns Nothing.
    ''' </summary>
    Public Function Cw(ByVal NomeCampo As String, ByVal Operatore As String, ByVal Valore As Object) As String
        If TypeOf (Valore) Is Decimal Or TypeOf (Valore) Is Integer Or TypeOf (Valore) Is Long Or TypeOf (Valore) Is Int16 Or TypeOf (Valore) Is Int32 Or TypeOf (Valore) Is Int64 Then
            Return (NomeCampo & " " & Operatore & Format(Valore, "G") & " ").Replace(",", ".")
        ElseIf TypeOf (Valore) Is String Then
            Return (NomeCampo & " " & Operatore & "'") + Valore + "'" + " "
        ElseIf TypeOf (Valore) Is Boolean Then
            If Valore = True Then
                Return NomeCampo & " " & Operatore & "True "

            ElseIf Valore = False Then
                Return NomeCampo & " " & Operatore & "False "

            End If
        ElseIf TypeOf Valore Is Date Then
            Dim M, g, a As Integer
            M = Valore.Month
            g = Valore.day
            a = Valore.year()
            Return NomeCampo & " " & Operatore & "DateValue('" & a & "-" & M & "-" & g & "')" & " "

        End If
        Return Nothing
    End Function
    ''' <summary>
    ''' Enables double-buffered user painting with a full repaint on resize. zDimensione is set
    ''' after InitializeComponent so that the child controls exist when it triggers Refresh.
    ''' </summary>
    Sub New()

        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.SetStyle(ControlStyles.DoubleBuffer, True)
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
        Me.SetStyle(ControlStyles.UserPaint, True)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        zDimensione = Varie.Dimensioni.Normale
    End Sub

    ''' <summary>
    ''' Holds Value as it was on Enter. ScriveFileINI compares against it, Rt_Leave restores it
    ''' after a rejection, and zLeave reports it as the previous value.
    ''' </summary>
    Private T1v
    Private Sub Rt_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter
        T1v = Value
    End Sub

    ''' <summary>
    ''' Only raises zTrePtPremuto; the button is visible only while zTrePt is True.
    ''' </summary>
    Private Sub BtnTrePt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTrePt.Click
        RaiseEvent zTrePtPremuto()

    End Sub
    ''' <summary>
    ''' The designer's change service, found through Site; it is Nothing when the control is not
    ''' sited in a designer.
    ''' </summary>
    Private m_changeService As System.ComponentModel.Design.IComponentChangeService

#Region "Component Change Notifications Registration"

    ''' <summary>
    ''' Detaching happens before the base Site changes, so the old service is still the one found.
    ''' The new service is then looked up and attached.
    ''' </summary>
    Public Overrides Property Site() As System.ComponentModel.ISite
        Set(ByVal Value As System.ComponentModel.ISite)
            ClearChangeNotifications()
            MyBase.Site = Value
            m_changeService = CType(Me.GetService(GetType(System.ComponentModel.Design.IComponentChangeService)), _
                System.ComponentModel.Design.IComponentChangeService)
            RegisterChangeNotifications()
        End Set
        Get
            Return MyBase.Site
        End Get
    End Property
    Private Sub ClearChangeNotifications()

        m_changeService = _
            CType(Me.GetService(GetType(System.ComponentModel.Design.IComponentChangeService)), _
            System.ComponentModel.Design.IComponentChangeService)

        ' RemoveHandler with a new delegate works here because delegates to the same method on the
        ' same instance compare equal.
        If Not m_changeService Is Nothing Then
            RemoveHandler m_changeService.ComponentChanged, _
                New System.ComponentModel.Design.ComponentChangedEventHandler(AddressOf OnComponentChanged)
            RemoveHandler m_changeService.ComponentChanging, _
                New System.ComponentModel.Design.ComponentChangingEventHandler(AddressOf OnComponentChanging)
            RemoveHandler m_changeService.ComponentAdded, _
                New System.ComponentModel.Design.ComponentEventHandler(AddressOf OnComponentAdded)
            RemoveHandler m_changeService.ComponentAdding, _
                New System.ComponentModel.Design.ComponentEventHandler(AddressOf OnComponentAdding)
            RemoveHandler m_changeService.ComponentRemoved, _
                New System.ComponentModel.Design.ComponentEventHandler(AddressOf OnComponentRemoved)
            RemoveHandler m_changeService.ComponentRemoving, _
                New System.ComponentModel.Design.ComponentEventHandler(AddressOf OnComponentRemoving)
            RemoveHandler m_changeService.ComponentRename, _
                New System.ComponentModel.Design.ComponentRenameEventHandler(AddressOf OnComponentRename)
        End If
    End Sub
    Private Sub RegisterChangeNotifications()
        If Not m_changeService Is Nothing Then
            AddHandler m_changeService.ComponentChanged, _
            New System.ComponentModel.Design.ComponentChangedEventHandler(AddressOf OnComponentChanged)
            AddHandler m_changeService.ComponentChanging, _
                New System.ComponentModel.Design.ComponentChangingEventHandler(AddressOf OnComponentChanging)
            AddHandler m_changeService.ComponentAdded, _
                    New System.ComponentModel.Design.ComponentEventHandler(AddressOf OnComponentAdded)
            AddHandler m_changeService.ComponentAdding, _
                New System.ComponentModel.Design.ComponentEventHandler(AddressOf OnComponentAdding)
            AddHandler m_changeService.ComponentRemoved, _
                New System.ComponentModel.Design.ComponentEventHandler(AddressOf OnComponentRemoved)
            AddHandler m_changeService.ComponentRemoving, _
                New System.ComponentModel.Design.ComponentEventHandler(AddressOf OnComponentRemoving)
            AddHandler m_changeService.ComponentRename, _
                New System.ComponentModel.Design.ComponentRenameEventHandler(AddressOf OnComponentRename)
        End If
    End Sub
#End Region

#Region "Component Change Event Handlers"
    ''' <summary>
    ''' Reacts only to changes of this control. When its design-time Visible reads False, Label1 and
    ''' T1 turn gray with white text; otherwise the normal colours are set.
    ''' </summary>
    Private Sub OnComponentChanged(ByVal sender As Object, ByVal ce As System.ComponentModel.Design.ComponentChangedEventArgs)
        If Object.ReferenceEquals(ce.Component, Me) Then
            If System.ComponentModel.TypeDescriptor.GetProperties(Me).Find("Visible", True).GetValue(Me) = False Then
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
    End Sub
    Private Sub OnComponentChanging(ByVal sender As Object, ByVal ce As System.ComponentModel.Design.ComponentChangingEventArgs)
    End Sub
    Private Sub OnComponentAdded(ByVal sender As Object, ByVal ce As System.ComponentModel.Design.ComponentEventArgs)
    End Sub
    Private Sub OnComponentAdding(ByVal sender As Object, ByVal ce As System.ComponentModel.Design.ComponentEventArgs)
    End Sub
    Private Sub OnComponentRemoved(ByVal sender As Object, ByVal ce As System.ComponentModel.Design.ComponentEventArgs)
    End Sub
    Private Sub OnComponentRemoving(ByVal sender As Object, ByVal ce As System.ComponentModel.Design.ComponentEventArgs)
    End Sub

    ''' <summary>
    ''' Renaming this control to a name that does not start with "RT" in any case opens the
    ''' RtProperties dialog, with the new name as caption. Every field is copied back after the
    ''' dialog closes. For example, "Rt1" renamed to "Cliente" opens it, while "rtCliente" does not.
    ''' </summary>
    Private Sub OnComponentRename(ByVal sender As Object, ByVal ce As System.ComponentModel.Design.ComponentRenameEventArgs)
        If Object.ReferenceEquals(ce.Component, Me) Then
            If Mid(ce.NewName, 1, 2).ToUpper <> "RT" Then

                RtProperties.TxTCaption.Text = ce.NewName
                RtProperties.TxTRsData.Text = Me.zRsData
                RtProperties.TxTRecordSource.Text = Me.zRecordSource
                RtProperties.TxTNomeCampoIngreso.Text = Me.zNomeCampoIngresso
                RtProperties.TxTNomeCampoDescr.Text = Me.zNomeCampoDescr
                RtProperties.TxTNomeCampoDescr1.Text = Me.zNomeCampoDescr1
                RtProperties.TxTOrderBy.Text = Me.zOrderBy
                RtProperties.TxTNomeCampoField.Text = Me.zNomeCampoField
                RtProperties.ShowDialog()
                Me.zCaption = RtProperties.TxTCaption.Text
                Me.zRsData = RtProperties.TxTRsData.Text
                Me.zRecordSource = RtProperties.TxTRecordSource.Text
                Me.zNomeCampoIngresso = RtProperties.TxTNomeCampoIngreso.Text
                Me.zNomeCampoDescr = RtProperties.TxTNomeCampoDescr.Text
                Me.zNomeCampoDescr1 = RtProperties.TxTNomeCampoDescr1.Text
                Me.zOrderBy = RtProperties.TxTOrderBy.Text
                Me.zNomeCampoField = RtProperties.TxTNomeCampoField.Text
            End If
        End If
    End Sub
#End Region


End Class
