' Implements a Windows Forms user control that draws its own tab strip at the top or bottom and
' shows one page control at a time in the remaining area. OnPaint measures every caption to set
' the strip height (AltezzaTab), draws the frame and one outline per tab, and stores each outline
' on its page as Pa. Runtime mouse clicks and the nested designer's WndProc both hit-test against
' those stored paths, so tabs can only be clicked after a paint has run. A runtime click goes
' through OnBeforeSwitchPages, which lets handlers cancel or redirect the switch before
' ActivatePage and AfterSwitchPages run. ActivatePage, Mresize and OnPaint share the same bounds
' arithmetic for the page area, based on AltezzaTab and _Align.
Imports System.ComponentModel.Design
Imports System.Windows.Forms.Design
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Drawing2D
''' <summary>
''' The nested McTabDesigner is used at design time, so that a click on a drawn tab in the designer
''' selects that page.
''' </summary>
<System.ComponentModel.Designer(GetType(McTab.McTabDesigner))> _
Public Class McTab
    Inherits System.Windows.Forms.UserControl


    ' Declarations
    Private AltezzaTab As Integer = 20
    ''' <summary>
    ''' The single page currently shown; it stays Nothing until ActivatePage accepts a page, and the
    ''' previous one is hidden when it is replaced.
    ''' </summary>
    Private m_selectedPage As McTabPage = Nothing
    ''' <summary>
    ''' Built in the constructor with this control as owner; most members index it without a null
    ''' check, so it has to exist before any paint, click or layout.
    ''' </summary>
    Private m_pages As McTabPagesCollection = Nothing
    Private m_headerImage As Image = Nothing
    Private m_headerFont As Font = Nothing
    Private m_headerTitleFont As Font = Nothing
    ''' <summary>
    ''' Passed as the last argument to RoundedRectangle.Create when the page frame is drawn.
    ''' </summary>
    Private _zTred As Boolean = False
    ''' <summary>
    ''' Sets both the border pen colour and the colour of enabled captions, because the caption
    ''' brush copies the pen's colour.
    ''' </summary>
    Private _ColoreLabel As Color = Color.Blue
    Private AltezzaCaption As Integer
    ''' <summary>
    ''' Used both to measure captions, which sets the strip height, and to draw them.
    ''' </summary>
    Private _FontCaption As Font = New Font("Microsoft Sans Serif", 10)
    ''' <summary>
    ''' Passed as the layout width to MeasureString, so a caption wider than this wraps onto extra
    ''' lines and makes the measured height larger.
    ''' </summary>
    Private _MaxWidthTab As Integer = 10000
    ''' <summary>
    ''' Upper limit applied to AltezzaTab after the captions have been measured in OnPaint.
    ''' </summary>
    Private _MaxHeightTab As Integer = 65
    ''' <summary>
    ''' Width of the border pen; the frame is inset by half of it so the stroke stays inside the
    ''' control.
    ''' </summary>
    Private _SpessoreBordo As Integer = 1
    ''' <summary>
    ''' Only Top or Bottom is ever stored, and every layout Select Case in the class handles just
    ''' those two cases.
    ''' </summary>
    Private _Align As System.Windows.Forms.TabAlignment = System.Windows.Forms.TabAlignment.Top
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        Try
            InitializeComponent()


            ' Add any initialization after the InitializeComponent() call.
            ' Prevents flickering when updating the display.
            SetStyle(ControlStyles.AllPaintingInWmPaint, True)
            ' Double buffering can make the controls look a bit nicer.
            SetStyle(ControlStyles.DoubleBuffer, True)

            ' A resize repaints the whole control, which is needed because the frame and tab strip
            ' are computed from Width and Height.
            SetStyle(ControlStyles.ResizeRedraw, True)

            ' Together with AllPaintingInWmPaint this makes OnPaint responsible for all drawing.
            SetStyle(ControlStyles.UserPaint, True)

            MyBase.Dock = DockStyle.None

            m_pages = New McTabPagesCollection(Me)
        Catch ex As Exception
            MsgBox("McTab 'new'" & vbCrLf & Err.Description)
        End Try

    End Sub

#Region "... usercontrol ...."

    <System.ComponentModel.Category(".Mc")> _
    Property zTred() As Boolean
        Get
            Return _zTred
        End Get
        Set(ByVal value As Boolean)
            ' Repaints only on a real change, since Refresh redraws synchronously.
            If _zTred <> value Then
                _zTred = value
                Me.Refresh()
            End If
        End Set
    End Property

    <System.ComponentModel.Category(".Mc")> _
    Property zColoreLabel() As Color
        Get
            Return _ColoreLabel
        End Get
        Set(ByVal value As Color)
            _ColoreLabel = value
            Me.Refresh()
        End Set
    End Property

    <System.ComponentModel.Category(".Mc")> _
    Property zFontCaption() As Font
        Get
            ' Rebuilds a default font if it was set to Nothing, because OnPaint reads this
            ' property for every tab.
            If _FontCaption Is Nothing Then
                _FontCaption = New Font("Microsoft Sans Serif", 9.75)
            End If
            Return _FontCaption
        End Get
        Set(ByVal value As Font)
            _FontCaption = value
            Dim SizeXXX As SizeF 'l'altezza X x width

            ' A throwaway Label's Graphics is used because the control's own may not exist yet
            ' when the designer sets this. Both are disposed, or the hidden window lives on.
            Using lb As New Label, g As Graphics = lb.CreateGraphics
                lb.Text = "XXX"
                ' Only the height of the sample string is kept; it is measured in the new font
                ' before the control repaints.
                SizeXXX = g.MeasureString("XXXX", value)
            End Using
            ' SizeF.Height is a Single, so it is converted to Integer on assignment, for example
            ' 15.3 becomes 15.
            AltezzaCaption = SizeXXX.Height
            Me.Refresh()
        End Set
    End Property

    <System.ComponentModel.Category(".Mc")> _
    Property zMaxWidthTab() As Integer
        Get
            Return _MaxWidthTab
        End Get
        Set(ByVal value As Integer)
            _MaxWidthTab = value
            Me.Refresh()
        End Set
    End Property

    <System.ComponentModel.Category(".Mc")> _
    Property zMaxHeightTab() As Integer
        Get
            Return _MaxHeightTab
        End Get
        Set(ByVal value As Integer)
            _MaxHeightTab = value
            Me.Refresh()
        End Set
    End Property


    <System.ComponentModel.Category(".Mc")> _
    Property zAlign() As System.Windows.Forms.TabAlignment
        Get
            Return _Align
        End Get
        Set(ByVal value As System.Windows.Forms.TabAlignment)
            ' Left and Right are refused before anything is stored. The setter does not repaint,
            ' so a new alignment appears on the next paint, resize or page activation.
            If value = System.Windows.Forms.TabAlignment.Left Or value = System.Windows.Forms.TabAlignment.Right Then Throw New ArgumentOutOfRangeException("zAlign", value, "McTab draws its tabs only at the Top or the Bottom.")
            _Align = value
        End Set
    End Property

    ''' <summary>
    ''' The designer serializes the pages inside the collection rather than replacing the read-only
    ''' collection object.
    ''' </summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)> _
    <Description("Gets the collection of McTab pages in this tab control.")> _
    <System.ComponentModel.Category(".Mc")> _
    Public ReadOnly Property zPages() As McTabPagesCollection
        Get
            Return m_pages
        End Get
    End Property

    ''' <summary>
    ''' Redeclares Dock with a default of None so the designer writes nothing when the control is
    ''' not docked.
    ''' </summary>
    <DefaultValue(DockStyle.None)> _
    <Category("Layout")> _
    <Description("Gets or sets which edge of the parent container a control is docked to.")> _
    Overloads Property Dock() As DockStyle
        Get
            Return MyBase.Dock
        End Get
        Set(ByVal value As DockStyle)
            Try
                MyBase.Dock = value
            Catch ex As Exception
                MsgBox("McTab 'dock get'" & vbCrLf & Err.Description)
            End Try

        End Set
    End Property

    ' Properties
    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public Property SelectedPage() As McTabPage
        Get
            Return m_selectedPage
        End Get
        Set(ByVal value As McTabPage)
            ' Goes straight to ActivatePage, so BeforeSwitchPages and AfterSwitchPages are not
            ' raised and nothing can cancel the change.
            ActivatePage(value)
        End Set
    End Property

    <Browsable(False)> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public Property SelectedIndex() As Integer
        Get
            Dim index As Integer
            Try

                ' If this call throws, the getter returns the Integer default of 0.
                index = m_pages.IndexOf(m_selectedPage)

            Catch ex As Exception
                MsgBox("McTab 'SelectedIndex get'" & vbCrLf & Err.Description)
            End Try

            Return index

        End Get
        Set(ByVal value As Integer)
            Try
                ' With no pages, ActivatePage(-1) returns at once and the selection is left as it
                ' is.
                If m_pages.Count = 0 Then
                    ActivatePage(-1)
                Else
                    ' With 3 pages, values from -1 to 2 pass and 3 throws. -1 reaches
                    ' ActivatePage, which ignores it, so -1 does not clear the selection.
                    If (value < -1) OrElse (value >= m_pages.Count) Then
                        Throw New ArgumentOutOfRangeException("SelectedIndex", value, "The page index must be between 0 and " & Convert.ToString(m_pages.Count - 1))
                    Else
                        ' Like SelectedPage, this skips the switch events.
                        ActivatePage(value)
                    End If
                End If
            Catch ex As Exception
                MsgBox("McTab 'SelectedIndex set'" & vbCrLf & Err.Description)
            End Try

        End Set
    End Property

    ' Methods

    Public Sub ActivatePage(ByVal index As Integer)
        Try
            ' Out-of-range indexes are ignored silently rather than reported.
            If (index < 0) OrElse (index >= m_pages.Count) Then Return
            ActivatePage(m_pages(index))
        Catch ex As Exception
            MsgBox("McTab 'ActivatePage'" & vbCrLf & Err.Description)
        End Try

    End Sub

    Public Sub ActivatePage(ByVal page As McTabPage)
        Try
            ' A page that m_pages does not hold is ignored, and the current selection stays
            ' unchanged.
            If Not m_pages.Contains(page) Then Return

            If Not m_selectedPage Is Nothing Then
                ' The old page is hidden first, so only the newly selected page remains visible.
                m_selectedPage.Visible = False
            End If

            m_selectedPage = page

            If Not m_selectedPage Is Nothing Then
                m_selectedPage.Parent = Me
                If Not Me.Contains(m_selectedPage) Then
                    ' Page is not yet in our controls collection, do it.
                    Me.Container.Add(m_selectedPage)
                End If

                ' With Top, Width 300, Height 200 and AltezzaTab 20, the page gets bounds (2, 22,
                ' 296, 177), so it sits just below the strip. With Bottom it gets (2, 2, 296,
                ' 177), which leaves the strip free at the bottom.
                Dim PagePadding As Integer = 2
                Select Case _Align
                    Case System.Windows.Forms.TabAlignment.Top
                        m_selectedPage.SetBounds( _
                                                                    PagePadding, _
                                                                    AltezzaTab + PagePadding, _
                                                                    Width - (2 * PagePadding), _
                                                                    Height - 1 - PagePadding - AltezzaTab)
                    Case System.Windows.Forms.TabAlignment.Bottom
                        m_selectedPage.SetBounds( _
                                                            PagePadding, _
                                                           PagePadding, _
                                                           Width - (2 * PagePadding), _
                                                           Height - 1 - PagePadding - AltezzaTab)

                End Select

                m_selectedPage.Visible = True
                m_selectedPage.BringToFront()
                ' Focus moves to the new page's first focusable child, so keyboard input follows
                ' the switch.
                FocusFirstTabIndex(m_selectedPage)
            End If

            If Not (m_selectedPage Is Nothing) Then
                m_selectedPage.Invalidate()
            Else
                Invalidate()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' Runs after the Try block, so the control repaints even when activation failed partway.
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Looks only at direct children. Among those with CanFocus it keeps the lowest TabIndex, and
    ''' ties go to the earlier child because the test is strictly less-than. If none can take focus,
    ''' the container itself is focused.
    ''' </summary>
    Private Sub FocusFirstTabIndex(ByVal container As Control)
        Try

            Dim ctrl As Control = Nothing
            For Each c As Control In container.Controls
                If c.CanFocus Then
                    If (ctrl Is Nothing) OrElse (c.TabIndex < ctrl.TabIndex) Then
                        ctrl = c
                    End If
                End If
            Next
            ' Activate the control with the lowest TabIndex
            If Not (ctrl Is Nothing) Then
                ctrl.Focus()
            Else
                ' Nothing can be activated => Activate McTab
                container.Focus()
            End If
        Catch ex As Exception
            MsgBox("McTab 'FocusFirstTabIndex'" & vbCrLf & Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Handlers may set Cancel or assign another NewPage, and ActivatePage uses e.NewPage, so a
    ''' handler can redirect the switch. The same object then goes to OnAfterSwitchPages, which
    ''' works because the Before arguments inherit from the After arguments.
    ''' </summary>
    Protected Overridable Sub OnBeforeSwitchPages(ByVal e As BeforeSwitchPagesEventArgs)
        Try
            RaiseEvent BeforeSwitchPages(Me, e)
            If Not e.Cancel Then
                ActivatePage(e.NewPage)
                OnAfterSwitchPages(e)
            End If
        Catch ex As Exception
            MsgBox("McTab 'OnBeforeSwitchPages'" & vbCrLf & Err.Description)
        End Try

    End Sub

    ''' <summary>
    ''' Reached only from OnBeforeSwitchPages, and only when the switch was not cancelled.
    ''' </summary>
    Protected Overridable Sub OnAfterSwitchPages(ByVal e As AfterSwitchPagesEventArgs)
        RaiseEvent AfterSwitchPages(Me, e)
    End Sub

#End Region

#Region " Overridden base control methods. "

    ' Overridden base control methods.

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        ' Shows the first page when the control loads, if there are any pages.
        If m_pages.Count > 0 Then ActivatePage(0)
    End Sub
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        MyBase.OnResize(e)
        ' Only the selected page is resized here; OnPaint resizes all pages, and ResizeRedraw
        ' triggers that paint.
        Mresize()
    End Sub

    Private Sub Mresize()
        Try
            If Not m_selectedPage Is Nothing Then
                Dim PagePadding As Integer = 2
                Select Case _Align
                    Case System.Windows.Forms.TabAlignment.Top
                        m_selectedPage.SetBounds( _
                                                                    PagePadding, _
                                                                    AltezzaTab + PagePadding, _
                                                                    Width - (2 * PagePadding), _
                                                                    Height - 1 - PagePadding - AltezzaTab)
                    Case System.Windows.Forms.TabAlignment.Bottom
                        m_selectedPage.SetBounds( _
                                                                    PagePadding, _
                                                                   PagePadding, _
                                                                   Width - (2 * PagePadding), _
                                                                   Height - 1 - PagePadding - AltezzaTab)
                End Select
            End If
        Catch ex As Exception
            MsgBox("McTab 'Mresize'" & vbCrLf & Err.Description)
        End Try

    End Sub

    ''' <summary>
    ''' Keeps the debugger from stepping into this method during step-by-step debugging.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Try
            MyBase.OnPaint(e)

            ' Draw page tabs.
            Dim PagePadding As Integer = 2
            Dim RegolaField1 As Integer = 1
            Dim RegolaField2 As Integer = 0
            Dim G As Graphics = e.Graphics
            Dim Halt As Integer = Me.Height
            Dim Lung As Integer = Me.Width
            Dim ColoreTab As Color
            Dim Space As Integer = 20
            Dim SizeCaption As SizeF 'l'altezza del testo, width del testo
            Dim SizeCaptionALL As SizeF 'l'altezza del testo, width del testo
            Dim X As Integer
            ' Every page is measured, hidden ones included. A caption 18.4 high gives 21.4, which
            ' is above 20, so AltezzaTab becomes 21. The value carries over between paints: this
            ' loop only raises it, and only the cap below lowers it.
            For x = 0 To m_pages.Count - 1
                SizeCaptionALL = G.MeasureString(m_pages(x).zText, zFontCaption, _MaxWidthTab) 'l'altezza X x width

                If SizeCaptionALL.Height + 3 > AltezzaTab Then
                    AltezzaTab = SizeCaptionALL.Height + 3
                End If

            Next
            If AltezzaTab > _MaxHeightTab Then
                AltezzaTab = _MaxHeightTab
            End If

            'Calcola la il perimetro del disegno dei pannelli centrali(page) 
            Dim Pa As GraphicsPath
            ' With Top, the frame starts AltezzaTab below the top edge. With Bottom, it starts at
            ' the top and ends AltezzaTab above the bottom edge. In both cases it is inset by half
            ' the border width.
            Select Case _Align
                Case System.Windows.Forms.TabAlignment.Top
                    Pa = RoundedRectangle.Create(_SpessoreBordo / 2, _
                                                                        Int(_SpessoreBordo / 2) + AltezzaTab, _
                                                                        Me.Width - (_SpessoreBordo), _
                                                                        Me.Height - (_SpessoreBordo) - AltezzaTab, _zTred)
                Case System.Windows.Forms.TabAlignment.Bottom
                    Pa = RoundedRectangle.Create(_SpessoreBordo / 2, _
                                                                        _SpessoreBordo / 2, _
                                                                         Me.Width - (_SpessoreBordo), _
                                                                        Me.Height - (_SpessoreBordo) - AltezzaTab, _zTred)
            End Select
            'DISEGNA TUTTI i pannelli centrali(page)
            G.SmoothingMode = SmoothingMode.HighQuality
            ColoreTab = Color.Transparent
            G.FillPath(New SolidBrush(ColoreTab), Pa)
            ' The same pen is used for the frame, every tab outline and the enabled caption
            ' colour.
            Dim Tabpen As New Pen(zColoreLabel, _SpessoreBordo)
            G.DrawPath(Tabpen, Pa)
            Dim X1 As Integer
            Dim X2 As Integer
            Dim X3 As Integer
            ' X2 is the left edge of the current tab and X1 its right edge; X3 is the strip
            ' height. Tabs are laid out left to right from x = 0.
            X1 = 0
            X2 = X1 + 0
            X3 = AltezzaTab

            Dim TabCaption As String
            'DISEGNA le etichette dei tab 
            For idx As Integer = 0 To m_pages.Count - 1
                ' A fresh path is made for every page. A page skipped below keeps an empty path,
                ' so clicks never hit it.
                Dim Tab2 As GraphicsPath = New GraphicsPath()

                ' In design mode every page gets a tab. At runtime, pages whose zVisible is False
                ' are skipped and take no room in the strip.
                If Me.DesignMode Or m_pages(idx).zVisible Then
                    '--------------------verifica se disaabilitato

                    SizeCaption = G.MeasureString(m_pages(idx).zText, zFontCaption, _MaxWidthTab) 'l'altezza X x width

                    ' The tab is the caption width plus 10, so a caption 63.7 wide gives 73.7,
                    ' stored as 74, and with X2 = 0 the tab ends at X1 = 74.
                    Dim LarghezzaTab As Integer = SizeCaption.Width + 10
                    If LarghezzaTab = 0 And Me.DesignMode Then
                        LarghezzaTab = 20
                    End If
                    X1 = X2 + LarghezzaTab

                    'Lunghezza della Tab
                    TabCaption = ""
                    'DISEGNA le etichette dei tab 
                    Select Case _Align
                        Case System.Windows.Forms.TabAlignment.Top

                            ' With X2 = 0, X1 = 74 and X3 = 20, the open outline runs (0,20),
                            ' (0,5), (6,0), (68,0), (74,5), (74,20), which cuts 6-by-5 corners off
                            ' the top.
                            Tab2.AddLine(X2, X3, X2, 5) '_______________________________________________playment 1
                            Tab2.AddLine(X2, 5, X2 + 6, 0) 'RAGGIO
                            Tab2.AddLine(X2 + 6, 0, X1 - 6, 0) 'Sopra
                            Tab2.AddLine(X1 - 6, 0, X1, 5) 'RAGGIO
                            Tab2.AddLine(X1, 5, X1, X3)
                            G.DrawPath(Tabpen, Tab2)
                            'elimina tutto
                            If m_selectedPage Is m_pages(idx) Then
                                ' A 5-pixel line in the default back colour is drawn over the
                                ' frame's edge under the selected tab, so that tab opens into the
                                ' page. Unselected tabs are filled grey instead.
                                G.DrawLine(New Pen(Control.DefaultBackColor, 5), X2, X3, X1, X3)
                            Else
                                G.FillPath(Brushes.LightGray, Tab2)
                            End If


                        Case System.Windows.Forms.TabAlignment.Bottom

                            ' TopTab is the top of the bottom tab strip. With Height 205, border 1
                            ' and AltezzaTab 20 it is 184.
                            Dim TopTab As Integer = Me.Height - _SpessoreBordo - AltezzaTab
                            ' This mirrors the Top shape: the outline hangs down from TopTab, and
                            ' its cut corners sit at the bottom edge, TopTab + AltezzaTab.
                            Tab2.AddLine(X2, TopTab, X2, TopTab + AltezzaTab - 5) '_______________________________________________playment 1
                            Tab2.AddLine(X2, TopTab + AltezzaTab - 5, X2 + 6, TopTab + AltezzaTab) 'RAGGIO
                            Tab2.AddLine(X2 + 6, TopTab + AltezzaTab, X1 - 6, TopTab + AltezzaTab) 'Sopra
                            Tab2.AddLine(X1 - 6, TopTab + AltezzaTab, X1, TopTab + AltezzaTab - 5) 'RAGGIO
                            Tab2.AddLine(X1, TopTab + AltezzaTab - 5, X1, TopTab)
                            G.DrawPath(Tabpen, Tab2)
                            'elimina tutto
                            If m_selectedPage Is m_pages(idx) Then
                                ' Erases the frame edge at the top of the selected tab, where it
                                ' meets the page area above.
                                G.DrawLine(New Pen(Control.DefaultBackColor, 5), X2, TopTab, X1, TopTab)
                            Else
                                G.FillPath(Brushes.LightGray, Tab2)
                            End If
                    End Select

                    '--------------------verifica se disaabilitato
                    Dim SpazioCaption As Integer = 5 'spazio x capire se vé sù 2 linee per non fare il cliping
                    '--------------------verifica se disaabilitato
                    Dim BrushCaption As Brush
                    ' Captions of disabled pages are drawn in grey, and the click handler also
                    ' ignores those pages.
                    If m_pages(idx).zEnabled Then
                        BrushCaption = New SolidBrush(Tabpen.Color)
                    Else
                        BrushCaption = New SolidBrush(Color.Gray)
                    End If
                    Dim Sf As New StringFormat
                    Sf.Alignment = StringAlignment.Center
                    Sf.LineAlignment = StringAlignment.Center
                    Select Case _Align
                        Case System.Windows.Forms.TabAlignment.Top
                            ' With X2 = 0, X1 = 74 and X3 = 20, the caption box is (5, 2, 69, 20),
                            ' so text is centred 5 pixels in from the tab's left edge.
                            G.DrawString(m_pages(idx).zText, zFontCaption, BrushCaption, New Rectangle(X2 + SpazioCaption, 2, X1 - X2 - SpazioCaption, X3), Sf)
                        Case System.Windows.Forms.TabAlignment.Bottom
                            Dim TopTab As Integer = Me.Height - _SpessoreBordo - AltezzaTab
                            G.DrawString(m_pages(idx).zText, zFontCaption, BrushCaption, New Rectangle(X2 + SpazioCaption, TopTab, X1 - X2 - SpazioCaption, X3), Sf)
                    End Select
                    ' The next tab starts where this one ended; skipped pages do not move X2.
                    X2 = X1
                End If
                'Area TRIGGER
                m_pages(idx).Pa = Tab2

            Next
            ' Every page, hidden or not, gets the same bounds on each paint, so a page already has
            ' the right size when it is later shown.
            If m_pages Is Nothing = False Then

                For Each page As McTabPage In m_pages
                    ' Set page's location, size and docking.

                    Select Case _Align
                        Case System.Windows.Forms.TabAlignment.Top
                            page.SetBounds(PagePadding, _
                                                    AltezzaTab + PagePadding, _
                                                    Width - (2 * PagePadding), _
                                                    Height - 1 - PagePadding - AltezzaTab)
                        Case System.Windows.Forms.TabAlignment.Bottom
                            page.SetBounds(PagePadding, _
                                                    PagePadding, _
                                                    Width - (2 * PagePadding), _
                                                    Height - 1 - PagePadding - AltezzaTab)
                    End Select

                Next
            End If

        Catch ex As Exception
            MsgBox("McTab 'OnPaint'" & vbCrLf & Err.Description)
        End Try

    End Sub

    ''' <summary>
    ''' Pages go through to the base handler. Any other control added directly is moved into the
    ''' selected page. With no selected page, the control stays on McTab and the base handler is not
    ''' called for it.
    ''' </summary>
    Protected Overrides Sub OnControlAdded(ByVal e As ControlEventArgs)
        Try
            If TypeOf e.Control Is McTabPage Then
                MyBase.OnControlAdded(e)
            Else
                If Not m_selectedPage Is Nothing Then
                    ' Don't allow any control other than McTabPage directly.
                    m_selectedPage.Controls.Add(e.Control)
                End If
            End If
        Catch ex As Exception
            MsgBox("McTab 'OnControlAdded'" & vbCrLf & Err.Description)
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' The first enabled tab whose stored path contains the click wins. Clicking the tab that is
    ''' already selected only causes a repaint. This relies on Pa having been set by an earlier
    ''' paint.
    ''' </summary>
    Private Sub McTab_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick
        For x As Integer = 0 To m_pages.Count - 1
            If m_pages(x).Pa.IsVisible(e.Location) And m_pages(x).zEnabled Then
                If (Not (m_selectedPage Is m_pages(x))) Then
                    ' Uses the event path, so BeforeSwitchPages handlers can cancel or redirect
                    ' the switch.
                    OnBeforeSwitchPages(New BeforeSwitchPagesEventArgs(m_selectedPage, m_pages(x)))
                End If
                Me.Invalidate()
                Exit For
            End If
        Next


    End Sub


    ''' <summary>
    ''' Carries the old and new page of a switch. m_newPage is Protected so the derived Before
    ''' arguments can reassign it.
    ''' </summary>
    Public Class AfterSwitchPagesEventArgs
        Inherits EventArgs


        ' Declarations
        Private m_oldPage As McTabPage

        Protected m_newPage As McTabPage

        ''' <summary>
        ''' Friend, so only code in this assembly can create these arguments.
        ''' </summary>
        Friend Sub New(ByVal oldPage As McTabPage, ByVal newPage As McTabPage)

            m_oldPage = oldPage
            m_newPage = newPage
        End Sub

        ' Properties

        Public ReadOnly Property OldPage() As McTabPage
            Get
                Return m_oldPage
            End Get
        End Property

        Public ReadOnly Property NewPage() As McTabPage
            Get
                Return Me.m_newPage
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Adds Cancel and a writable NewPage. Since McTab passes this same object on to
    ''' AfterSwitchPages, After handlers see any page that was substituted.
    ''' </summary>
    Public Class BeforeSwitchPagesEventArgs
        Inherits AfterSwitchPagesEventArgs


        ' Declarations
        Private m_cancel As Boolean

        ' Constructors

        Friend Sub New(ByVal oldPage As McTabPage, ByVal newPage As McTabPage)

            MyBase.New(oldPage, newPage)

            m_cancel = False

        End Sub

        ' Properties

        Public Property Cancel() As Boolean
            Get
                Return m_cancel
            End Get
            Set(ByVal Value As Boolean)
                m_cancel = Value
            End Set
        End Property

        ' Hide the NewPage property of the base class.

        Public Shadows Property NewPage() As McTabPage
            Get
                Return MyBase.NewPage
            End Get
            Set(ByVal Value As McTabPage)
                ' Writes the base class's field, so reading NewPage through either type returns
                ' the substituted page.
                m_newPage = Value
            End Set
        End Property

    End Class
#Region "eventi"
    <Category("McTab"), _
    Description("Occurs before the McTab pages are switched, giving the user a chance to validate.")> _
    Public Event BeforeSwitchPages(ByVal sender As Object, ByVal e As BeforeSwitchPagesEventArgs)

    <Category("McTab"), _
    Description("Occurs after the McTab pages are switched, giving the user a chance to setup the new page.")> _
    Public Event AfterSwitchPages(ByVal sender As Object, ByVal e As AfterSwitchPagesEventArgs)


    <Category("McTab"), _
        Description("Occurs when McTab is canceled, giving the user a chance to validate.")> _
    Public Event Cancel As CancelEventHandler
    <Category("McTab"), _
        Description("Occurs when McTab is finished, giving the user a chance to do extra stuff.")> _
    Public Event Finish As EventHandler
    <Category("McTab"), _
    Description("Occurs when the user clicks the bottone1 button.")> _
    Public Event BTNbottone1 As EventHandler
#End Region
    ''' <summary>
    ''' Derives from ParentControlDesigner so McTab can host child controls at design time, and
    ''' intercepts one mouse message to switch pages in the designer.
    ''' </summary>
    Friend Class McTabDesigner
        Inherits ParentControlDesigner
        Protected Overrides Sub WndProc(ByRef msg As Windows.Forms.Message)
            Try
                ' Only message &H201 is handled, and only while a McTab is the primary selection;
                ' every other message goes to the base designer.
                If msg.Msg = &H201 Then
                    Dim Selsvc As ISelectionService = Me.GetService(GetType(ISelectionService))
                    If TypeOf Selsvc.PrimarySelection Is McTab Then
                        Dim TCt As McTab = Selsvc.PrimarySelection
                        Try
                            Dim xPos, yPos As Integer
                            ' The point is read from LParam: x comes from the low 16 bits and y
                            ' from the next 16 bits.
                            xPos = CShort(msg.LParam.ToInt64 And &HFFFFUI)
                            yPos = CShort((msg.LParam.ToInt64 And &HFFFF0000UI) >> &H10)

                            Dim point As New Point(xPos, yPos)

                            ' Each page's stored path is tested, and the loop does not stop, so if
                            ' paths overlapped the last match would win. Setting SelectedIndex
                            ' does not raise the switch events. Private m_pages is reachable here
                            ' because this class is nested in McTab.
                            For tab As Integer = 0 To TCt.m_pages.Count - 1
                                If Not TCt.m_pages(tab).Pa Is Nothing Then
                                    If (TCt.m_pages(tab).Pa.IsVisible(point)) Then
                                        TCt.SelectedIndex = tab
                                        TCt.Invalidate()
                                    End If
                                End If
                            Next
                        Catch ex As Exception

                        End Try
                        ' Returning here keeps the message from the base designer whenever a McTab
                        ' is selected, whether or not a tab was hit.
                        Exit Sub
                    End If
                End If
                MyBase.WndProc(msg)
            Catch ex As Exception
                MsgBox("McTab 'WndProc'" & vbCrLf & Err.Description)
            End Try


        End Sub


    End Class


End Class
