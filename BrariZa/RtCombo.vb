' A Windows Forms user control that lets the user pick a database record by code: a caption label,
' a text box (T1) and a button that drops down a context menu of rows. The button or a click on T1
' reloads the menu from zRecordSource through Db and shows it. Picking an item, or setting Value,
' puts the description in T1.Text and the code in T1.Tag, then raises Trovato. The Paint handler
' applies the font size and lays out the children on every repaint, so the layout setters call
' Refresh. In the designer, the Site property hooks the change service so T1 shows the component's
' name and a rename can prompt for zRsData.
Imports System.ComponentModel.Design
Imports System.ComponentModel
Imports MdbSQL

<DefaultEvent("Trovato")> _
Public Class RtCombo

    ''' <summary>
    ''' Connection that McRefresh passes to Recordset.Open; the host must set it before the list can
    ''' load. The Value setter loads the list by itself only when Db is not Nothing.
    ''' </summary>
    Public Db As Mdb
    Dim _RecordSource As String
    Dim _OrderBy As String
    Dim _Value As String = ""
    Dim _RsData As String = ""
    Dim _NomeCampoField As String = ""
    Dim _Priorita As Integer = 0
    ''' <summary>
    ''' Caption width in pixels; Paint also uses it as T1's left edge.
    ''' </summary>
    Dim _LunLabel As Integer = 100
    Event zLostFocus()
    ''' <summary>
    ''' Font size selector read by Paint; the default, Normale, gives 10 pt.
    ''' </summary>
    Dim _Dimensione As Integer = Varie.Dimensioni.Normale
    Dim _AllineaDx As Boolean = False
    ''' <summary>
    ''' When True, Paint hides T1, and the caption shows the chosen description in its place.
    ''' </summary>
    Dim _T1Invisible As Boolean = False

    'Richiamato al Controllo è associato o messo in un Contenitore
    Public Event Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String)
    ''' <summary>
    ''' Drop-down list: each item's Text is a description and its Tag is the matching code. It is
    ''' created in New and filled by McRefresh.
    ''' </summary>
    Friend WithEvents CMenu As System.Windows.Forms.ContextMenuStrip
    ''' <summary>
    ''' The Refresh forces a repaint, and Paint then recomputes the positions of T1 and the button
    ''' from the new width.
    ''' </summary>
    <Category(".Mc")> Public Property zLunLabel() As Integer
        Get
            Return _LunLabel
        End Get
        Set(ByVal value As Integer)
            _LunLabel = value
            Me.Refresh()
        End Set
    End Property
    <Category(".Mc")> Public Property zCaption() As String
        Get
            Return (Me.Label1.Text)
        End Get
        Set(ByVal value As String)
            Me.Label1.Text = value
        End Set
    End Property

    <Category(".Mc")> Public Property zNomeCampoField() As String
        Get
            Return _NomeCampoField
        End Get
        Set(ByVal value As String)
            _NomeCampoField = value
        End Set
    End Property

    ''' <summary>
    ''' The getter returns the selected code kept in T1.Tag. It returns "" when T1 is empty or in
    ''' design mode, so a failed match reads as "".
    ''' </summary>
    <Category(".Mc")> Public Property Value() As Object
        Get
            If Not Me.DesignMode Then
                If Me.T1.Text <> "" Then
                    Return Me.T1.Tag
                Else
                    Return ""
                End If
            Else
                Return ""
            End If
        End Get
        Set(ByVal value As Object)
            Dim i As Integer, Lung As Integer
            If Not Me.DesignMode Then
                If Me.CMenu Is Nothing Then Exit Property
                ' The list is loaded only the first time; later calls match against the items
                ' already loaded, so new rows appear only after McRefresh.
                If Me.CMenu.Items.Count = 0 And Me.Db IsNot Nothing Then Me.McRefresh()
                ' Prefix match on the code: the first Len(value) characters of each Tag are
                ' compared. An item whose code is the value itself wins; otherwise the first hit
                ' does. For example, "01" matches an item coded "0123" only if no item is coded
                ' "01". An empty value gets a length of 1, so it matches only an item whose code
                ' is empty.
                Lung = Len(value)
                If Lung = 0 Then Lung = 1

                Dim found As Boolean = False
                Dim Esatto As Boolean = False
                ' First pass only checks whether some item's code equals the value exactly, so the
                ' second pass can prefer that item over an earlier prefix match.
                For i = 0 To Me.CMenu.Items.Count - 1
                    If Me.CMenu.Items(i).Tag = value Then Esatto = True : Exit For
                Next
                For i = 0 To Me.CMenu.Items.Count - 1
                    ' With Esatto set, only the exact item passes; otherwise the first item whose
                    ' code starts with the value is taken.
                    If Microsoft.VisualBasic.Mid(Me.CMenu.Items(i).Tag, 1, Lung) = value And (Not Esatto Or Me.CMenu.Items(i).Tag = value) Then
                        found = True
                        Me.T1.Text = Me.CMenu.Items(i).Text
                        Me.T1.Tag = Me.CMenu.Items(i).Tag
                        If _T1Invisible Then Me.Label1.Text = Me.T1.Text
                        ' The code is passed as CampoIngresso; the ID argument is 0 here and in
                        ' CMenu_ItemClicked.
                        RaiseEvent Trovato(0, Me.T1.Text, Me.T1.Tag)
                        Exit For
                    End If
                Next
                ' On no match T1.Text is cleared but T1.Tag keeps the previous code; the Value
                ' getter still returns "" because it checks Text first.
                If Not found Then
                    T1.Text = ""
                    If _T1Invisible Then Me.Label1.Text = ""
                End If
            End If
        End Set
    End Property

    <Category(".Mc")> Public Property zDimensione() As Varie.Dimensioni
        Get
            Return _Dimensione
        End Get
        Set(ByVal value As Varie.Dimensioni)
            _Dimensione = value
            Me.Refresh()
        End Set
    End Property

    ''' <summary>
    ''' In design mode a non-empty value makes Paint draw a marker square. OnComponentRename asks
    ''' for a value when this is empty.
    ''' </summary>
    <Category(".Mc")> Public Property zRsData() As String
        Get
            If _RsData Is Nothing Then _RsData = ""
            Return (_RsData)
        End Get
        Set(ByVal value As String)
            _RsData = value
        End Set
    End Property

    <Category(".Mc")> Public Property zPriorita() As Integer
        Get
            Return (_Priorita)
        End Get
        Set(ByVal value As Integer)
            ' Values outside 0 to 5 are refused with a message box and the old value is kept; no
            ' exception is thrown.
            If value > 5 Or value < 0 Then
                MsgBox("La priporità non può essere superiore a 5 o inferiore a 0")
            Else
                _Priorita = value
            End If
        End Set
    End Property

    <Category(".Mc")> Public Property zRecordSource() As String
        Get
            Return _RecordSource
        End Get
        Set(ByVal value As String)
            _RecordSource = value
        End Set
    End Property

    ''' <summary>
    ''' Sets the caption alignment at once, right or left, then repaints.
    ''' </summary>
    <Category(".Mc")> Public Property zAllineaDx() As Boolean
        Get
            Return _AllineaDx
        End Get
        Set(ByVal value As Boolean)
            _AllineaDx = value
            If value Then
                Me.Label1.TextAlign = ContentAlignment.MiddleRight
            Else
                Me.Label1.TextAlign = ContentAlignment.MiddleLeft
            End If
            Me.Refresh()
        End Set
    End Property

    <Category(".Mc")> Public Property zT1Invisible() As Boolean
        Get
            Return _T1Invisible
        End Get
        Set(ByVal value As Boolean)
            _T1Invisible = value
            Me.Refresh()
        End Set
    End Property

    ''' <summary>
    ''' Rebuilds CMenu from the query in zRecordSource. Each row must expose the fields Descrizione
    ''' and Cod. Error 2210 is raised when the record source is empty or cannot be opened.
    ''' </summary>
    Public Sub McRefresh()
        Dim rs As Recordset
        Dim ss As String

        If Not Me.DesignMode Then
            ' Err.Raise throws, so the caller gets error 2210 and the current list is left
            ' unchanged.
            If _RecordSource Is Nothing Or _RecordSource = "" Then
                Err.Raise(2210, "RtCombo", "Manca recordSource su: " & Me.Name)
                Exit Sub
            End If
            ' The whole query text is uppercased before opening, any literals inside it included.
            ss = _RecordSource.ToUpper
            rs = New Recordset
            ' The outer Try/Finally disposes the recordset on every path, including when the open
            ' fails and error 2210 is raised.
            Try
            Try
                rs.Open(Db, ss, False, "", Nothing, False, False, Nothing, 30)
            Catch ex As Exception
                ' The open failure is raised again with the record source, the control name and
                ' the original message joined into one text.
                Err.Raise(2210, "RtCombo", "RtCombo.McRefresh: Probabilmente il RecordSource" & vbCrLf & _
                          Me.zRecordSource & vbCrLf & "su: " & Me.Name & " e' errato" & vbCrLf & ex.Message)
            End Try


            ' Items are cleared only after the open succeeded, so a failing query keeps the
            ' previous list.
            Me.CMenu.Items.Clear()
            While Not rs.Eof
                Dim t As ToolStripItem
                t = Me.CMenu.Items.Add(rs.Field("Descrizione").Value.ToString)
                t.Tag = rs.Field("Cod").Value.ToString
                ' The item whose description equals the text now shown is selected, so the current
                ' choice is highlighted when the menu opens.
                If t.Text = Me.T1.Text Then
                    t.Select()
                End If

                rs.MoveNext()
            End While
            Finally
            rs.Dispose()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Besides drawing, this does the layout: each repaint reapplies fonts and places Label1, T1
    ''' and Button1 from Width, zLunLabel and _T1Invisible. Any error is shown in a message box
    ''' rather than thrown out of Paint.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> Private Sub RtComboN_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Try

            If Me.DesignMode Then
                ' Draws a 5 by 5 square at (2,2) in Varie.ColSeCollegatoConTaInte to mark, in the
                ' designer, a control whose zRsData is set.
                If Me.zRsData <> "" Then
                    If Me.DesignMode Then e.Graphics.FillRectangle((New SolidBrush(Varie.ColSeCollegatoConTaInte)), 2, 2, 5, 5)
                End If
            End If

            ' Sizes map to 7, 8, 9, 10 and 11 pt, and Grande to 11 pt bold. Any other value raises
            ' 2210, which the Catch below turns into a message box.
            Select Case _Dimensione
                Case Varie.Dimensioni.Piccolo
                    ImpostaFont(Me.Label1, New System.Drawing.Font("Microsoft Sans Serif", 7.0!))
                    ImpostaFont(Me.T1, New System.Drawing.Font("Microsoft Sans Serif", 7.0!))
                Case Varie.Dimensioni.PiccoloGrande
                    ImpostaFont(Me.Label1, New System.Drawing.Font("Microsoft Sans Serif", 8.0!))
                    ImpostaFont(Me.T1, New System.Drawing.Font("Microsoft Sans Serif", 8.0!))
                Case Varie.Dimensioni.Grandino
                    ImpostaFont(Me.Label1, New System.Drawing.Font("Microsoft Sans Serif", 9.0!))
                    ImpostaFont(Me.T1, New System.Drawing.Font("Microsoft Sans Serif", 9.0!))
                Case Varie.Dimensioni.Normale
                    ImpostaFont(Me.Label1, New System.Drawing.Font("Microsoft Sans Serif", 10.0!))
                    ImpostaFont(Me.T1, New System.Drawing.Font("Microsoft Sans Serif", 10.0!))
                Case Varie.Dimensioni.GNormale
                    ImpostaFont(Me.Label1, New System.Drawing.Font("Microsoft Sans Serif", 11.0!))
                    ImpostaFont(Me.T1, New System.Drawing.Font("Microsoft Sans Serif", 11.0!))
                Case Varie.Dimensioni.Grande
                    ImpostaFont(Me.Label1, New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold))
                    ImpostaFont(Me.T1, New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold))
                Case Else
                    Err.Raise(2210, "RtCombo", zDimensione.ToString & "  :" & Me.Name)
            End Select


            ' The control grows to at least T1's height; it is never shrunk here.
            If Me.Height < Me.T1.Height Then Me.Height = Me.T1.Height
            Me.Button1.Height = 21
            Me.Button1.Width = 24
            Me.Label1.Top = 0
            Me.Label1.Left = 0
            ' For example, with Width 300 and zLunLabel 100, T1 starts at x 100 and is 300 - 100 -
            ' 24 = 176 wide, so the button lands at x 276.
            Me.Label1.Width = _LunLabel
            Me.T1.Left = Me.zLunLabel
            Me.T1.Width = Me.Width - Me.zLunLabel - Me.Button1.Width
            If _T1Invisible Then
                Me.T1.Width = 0
                Me.T1.Visible = False
                ' With T1 hidden, the caption takes everything but the button. For example,
                ' 167 - 24 = 143, while _LunLabel keeps its value.
                Me.Label1.Width = Me.Width - Me.Button1.Width
                Me.T1.Left = Me.Label1.Width
            Else
                Me.T1.Visible = True
            End If
            Me.Button1.Left = Me.T1.Left + Me.T1.Width

            ' Centers T1 using its height before it is set to 21 on the next lines. For example,
            ' Height 30 and T1 height 20 give a top of 5; the button then takes the same top.
            Me.T1.Top = (Me.Height / 2) - (Me.T1.Height / 2)
            Me.Button1.Top = Me.T1.Top
            Me.T1.Height = Me.Button1.Height
            ' The caption keeps 2 pixels free below it.
            Me.Label1.Height = Me.Height - 2
        Catch ex As Exception
            MsgBox("RtCombo 'Paint'" & vbCrLf & Err.Description)
        End Try


    End Sub

    ''' <summary>
    ''' Copies the picked description and code into T1, shows the code as T1's tooltip, hides the
    ''' menu and raises Trovato. The Static ToolTip is created on the first click and reused after
    ''' that.
    ''' </summary>
    Private Sub CMenu_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles CMenu.ItemClicked
        Me.T1.Text = e.ClickedItem.ToString
        Me.T1.Tag = e.ClickedItem.Tag.ToString
        Static c As New ToolTip(components)
        c.SetToolTip(Me.T1, Me.T1.Tag)
        If _T1Invisible Then Me.Label1.Text = Me.T1.Text
        Me.CMenu.Hide()
        RaiseEvent Trovato(0, Me.T1.Text, Me.T1.Tag)
    End Sub

#Region " Astrazioni"


    ''' <summary>
    ''' After InitializeComponent, this creates the components container and the drop-down menu.
    ''' Both margins are turned off, so menu items show only their text. Errors are shown in a
    ''' message box instead of failing construction.
    ''' </summary>
    Sub New()
        MyBase.New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        Try

            ' Going through the property also calls Refresh.
            Me.zDimensione = Varie.Dimensioni.Normale
            components = New System.ComponentModel.Container()
            Me.CMenu = New System.Windows.Forms.ContextMenuStrip
            CMenu.ShowCheckMargin = False
            CMenu.ShowImageMargin = False
            Me.T1.Text = ""
            If _T1Invisible Then Me.Label1.Text = ""

        Catch ex As Exception
            MsgBox("RtCombo 'New'" & vbCrLf & Err.Description)
        End Try

    End Sub


#Region " Change Notifications "

    Private m_changeService As IComponentChangeService

    ''' <summary>
    ''' On each site change, handlers are removed from the old site's change service before the base
    ''' Site is replaced. They are then added to the new site's service, so the same events are
    ''' never handled twice.
    ''' </summary>
    Public Overrides Property Site() As System.ComponentModel.ISite
        Get
            Return MyBase.Site
        End Get
        Set(ByVal Value As System.ComponentModel.ISite)
            ClearChangeNotifications()
            MyBase.Site = Value
            m_changeService = _
                CType(Me.GetService(GetType(IComponentChangeService)), _
                IComponentChangeService)
            RegisterChangeNotifications()
        End Set
    End Property

    ''' <summary>
    ''' Runs before MyBase.Site is replaced, so GetService still returns the old site's service, and
    ''' the handlers come off the object they were added to.
    ''' </summary>
    Private Sub ClearChangeNotifications()
        m_changeService = _
            CType(Me.GetService(GetType(IComponentChangeService)), _
            IComponentChangeService)
        If Not m_changeService Is Nothing Then
            RemoveHandler m_changeService.ComponentChanged, _
                AddressOf OnComponentChanged
            RemoveHandler m_changeService.ComponentChanging, _
                AddressOf OnComponentChanging
            RemoveHandler m_changeService.ComponentAdded, _
                AddressOf OnComponentAdded
            RemoveHandler m_changeService.ComponentAdding, _
                AddressOf OnComponentAdding
            RemoveHandler m_changeService.ComponentRemoved, _
                AddressOf OnComponentRemoved
            RemoveHandler m_changeService.ComponentRemoving, _
                AddressOf OnComponentRemoving
            RemoveHandler m_changeService.ComponentRename, _
                AddressOf OnComponentRename
        End If

    End Sub

    Private Sub RegisterChangeNotifications()
        If Not m_changeService Is Nothing Then
            AddHandler m_changeService.ComponentChanged, _
                AddressOf OnComponentChanged
            AddHandler m_changeService.ComponentChanging, _
                AddressOf OnComponentChanging
            AddHandler m_changeService.ComponentAdded, _
                AddressOf OnComponentAdded
            AddHandler m_changeService.ComponentAdding, _
                AddressOf OnComponentAdding
            AddHandler m_changeService.ComponentRemoved, _
                AddressOf OnComponentRemoved
            AddHandler m_changeService.ComponentRemoving, _
                AddressOf OnComponentRemoving
            AddHandler m_changeService.ComponentRename, _
                AddressOf OnComponentRename
        End If
    End Sub

    ''' <summary>
    ''' When this control is changed in the designer, T1 shows its name and the caption turns red
    ''' while Visible is False.
    ''' </summary>
    Private Sub OnComponentChanged( _
        ByVal sender As Object, _
        ByVal ce As System.ComponentModel.Design.ComponentChangedEventArgs)
        If Object.ReferenceEquals(ce.Component, Me) Then
            With TypeDescriptor.GetProperties(Me)
                Me.T1.Text = CType(.Find("name", True).GetValue(Me), String)
                If .Find("Visible", True).GetValue(Me) = False Then
                    Me.Label1.BackColor = Color.Red
                Else
                    Me.Label1.BackColor = Color.Transparent
                End If
            End With
        End If

    End Sub
    Private Sub OnComponentChanging( _
        ByVal sender As Object, _
        ByVal ce As System.ComponentModel.Design.ComponentChangingEventArgs)
    End Sub
    ''' <summary>
    ''' When this control is placed in the designer, T1 shows the component's name.
    ''' </summary>
    Private Sub OnComponentAdded( _
        ByVal sender As Object, _
        ByVal ce As System.ComponentModel.Design.ComponentEventArgs)
        If Object.ReferenceEquals(ce.Component, Me) Then
            With TypeDescriptor.GetProperties(Me)
                Me.T1.Text = CType(.Find("name", True).GetValue(Me), String)
            End With
        End If
    End Sub
    Private Sub OnComponentAdding( _
        ByVal sender As Object, _
        ByVal ce As System.ComponentModel.Design.ComponentEventArgs)
    End Sub
    Private Sub OnComponentRemoved( _
        ByVal sender As Object, _
        ByVal ce As System.ComponentModel.Design.ComponentEventArgs)
    End Sub
    Private Sub OnComponentRemoving( _
        ByVal sender As Object, _
        ByVal ce As System.ComponentModel.Design.ComponentEventArgs)
    End Sub
    ''' <summary>
    ''' On a rename, T1 shows the new name. If the name does not start with "RTCOMBO", in any case,
    ''' and zRsData is empty, the user is asked for it with "TaInte" as the default.
    ''' </summary>
    Private Sub OnComponentRename( _
        ByVal sender As Object, _
        ByVal ce As System.ComponentModel.Design.ComponentRenameEventArgs)
        If Object.ReferenceEquals(ce.Component, Me) Then
            Me.T1.Text = ce.NewName

            If Microsoft.VisualBasic.Mid(ce.NewName, 1, 7).ToUpper <> "RTCOMBO" Then
                If Me.zRsData = "" Then
                    Me.zRsData = InputBox("RsData: ", "", "TaInte", -1, -1)
                End If
            End If
        End If

    End Sub


#End Region


#End Region


    ''' <summary>
    ''' Every click reloads the list from the database, then shows the menu over T1 at x 0 and y
    ''' equal to the button's width, 24 pixels.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.McRefresh()
        Me.CMenu.Show(Me.T1, 0, Me.Button1.Width)
    End Sub

    ''' <summary>
    ''' A click on the text box behaves like a click on the button.
    ''' </summary>
    Private Sub T1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles T1.Click
        Me.Button1_Click(Me.T1, Nothing)
    End Sub
End Class
