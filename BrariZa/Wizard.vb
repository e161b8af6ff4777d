' Implements a wizard user control that shows one page at a time from a WizardPagesCollection. It
' draws a rounded bordered frame with an optional caption set into its top edge, and keeps a
' footer of Back, Next, Cancel/Confirm and one extra button pinned to the bottom-right corner.
' Navigation from the buttons, or from design-time clicks caught by the nested WizardDesigner,
' goes through BTNNext/BTNBack. These raise BeforeSwitchPages so handlers can cancel or redirect
' the move, then ActivatePage swaps and places the page and sets button states before
' AfterSwitchPages fires. PosizionaPagina, Mresize and OnPaint all share FOOTER_AREA_HEIGHT, the
' button offsets and the caption height measured when the caption font is set.
Imports System.Windows.Forms.Design
Imports System.ComponentModel.Design
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

<Designer(GetType(Wizard.WizardDesigner))> _
Partial Public Class Wizard
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' InitializeComponent runs before m_pages exists, so anything it triggers (such as a resize
    ''' reaching Mresize) must not touch the page collection; Mresize only touches m_selectedPage,
    ''' which is still Nothing at that point.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        ' Double buffering plus AllPaintingInWmPaint avoids flicker from the custom OnPaint, and
        ' ResizeRedraw repaints the frame whenever the size changes, since the border geometry
        ' depends on Width and Height.
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.SetStyle(ControlStyles.DoubleBuffer, True)
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
        Me.SetStyle(ControlStyles.UserPaint, True)
        MyBase.Dock = DockStyle.None

        ' The collection is given this control as its owner; every lookup in SelectedIndex,
        ' ActivatePage and OnLoad goes through it.
        m_pages = New WizardPagesCollection(Me)
    End Sub

    'This value defines the size of the bottom area that contains
    'the buttons
    Private FOOTER_AREA_HEIGHT As Integer = 10

    'represents the offset of the cancel button starting from the
    'bottom right corner of the user control
    Private offsetCancel As Point = New Point(84, FOOTER_AREA_HEIGHT)

    'represent the offset of the next/finish button starting from the 
    'bottom right corner of the user control
    Private offsetNext As Point = New Point(168, FOOTER_AREA_HEIGHT)

    'represent the offset of the back button starting from the 
    'bottom right corner of the user control
    Private offsetBack As Point = New Point(244, FOOTER_AREA_HEIGHT)

    ''' <summary>
    ''' The field initializers above run in declaration order, so the three offsets are built with
    ''' FOOTER_AREA_HEIGHT at 10 until zBTNbarraVisibile is assigned and rebuilds them.
    ''' </summary>
    Private m_selectedPage As WizardPage = Nothing
    Private m_pages As WizardPagesCollection = Nothing

    Private m_headerImage As Image = Nothing
    Private m_headerFont As Font = Nothing
    Private m_headerTitleFont As Font = Nothing

#Region " Appearance "

    Private _zTred As Boolean = False
    Private _ColoreLabel As Color = Color.Blue
    Private _Caption As String = ""
    ''' <summary>
    ''' Height in pixels of the caption font, measured only in the zFontCaption setter; until that
    ''' setter runs it stays 0, so PosizionaPagina then uses a top margin of 5.
    ''' </summary>
    Private AltezzaCaption As Integer
    Private _FontCaption As New Font("Microsoft Sans Serif", 10)
    ''' <summary>
    ''' Border pen width; OnPaint insets the frame by half of it on each side so the whole stroke
    ''' stays inside the control, and 0 skips the border.
    ''' </summary>
    Private _SpessoreBordo As Integer = 1
    Private _BTNbarraVisibile As Boolean = True

    <Category(".Mc")> _
   Public Property zTred() As Boolean
        Get
            Return _zTred
        End Get
        Set(ByVal value As Boolean)
            If _zTred <> value Then
                _zTred = value
                Me.Refresh()
            End If
        End Set
    End Property

    <Category(".Mc")> _
    Public Property zColoreLabel() As Color
        Get
            Return _ColoreLabel
        End Get
        Set(ByVal value As Color)
            _ColoreLabel = value
            Me.Refresh()
        End Set
    End Property

    <Category(".Mc")> _
    Public Property zCaption() As String
        Get
            Return _Caption
        End Get
        Set(ByVal value As String)
            _Caption = value
            Me.Refresh()
        End Set
    End Property

    <Category(".Mc")> _
    Public Property zFontCaption() As Font
        Get
            ' Restores a default font when the field was cleared, so OnPaint and MeasureString
            ' always get a font from the getter.
            If _FontCaption Is Nothing Then
                _FontCaption = New Font("Microsoft Sans Serif", 9.75)
            End If
            Return _FontCaption
        End Get
        Set(ByVal value As Font)
            _FontCaption = value
            ' A throwaway label supplies a Graphics object for measuring, so the height can be
            ' worked out even before this control has a handle.
            Dim MygrafLbl As Label = New Label
            MygrafLbl.Text = "XXX"
            Dim g As Graphics = MygrafLbl.CreateGraphics
            Dim size As SizeF = g.MeasureString("XXXX", value)
            ' The SizeF height is converted to Integer, rounding to the nearest whole pixel;
            ' PosizionaPagina later uses half of it to push the page below the caption.
            AltezzaCaption = size.Height
            g.Dispose()
            MygrafLbl.Dispose()
            Me.Refresh()
        End Set
    End Property

    <Category(".Mc")> _
    Public Property zSpessoreBordo() As Integer
        Get
            Return _SpessoreBordo
        End Get
        Set(ByVal value As Integer)
            ' Repaints only on a real change, because Refresh forces an immediate full redraw.
            If _SpessoreBordo <> value Then
                _SpessoreBordo = value
                Me.Refresh()
            End If
        End Set
    End Property

    <Category(".Mc")> _
    Public Property zBTNbarraVisibile() As Boolean
        Get
            Return _BTNbarraVisibile
        End Get
        Set(ByVal value As Boolean)
            ' The footer height drives both the button offsets and the page height in
            ' PosizionaPagina. With the bar hidden at run time it is 0, so the page reaches the
            ' bottom; in the designer 10 pixels are still reserved.
            _BTNbarraVisibile = value
            If value Then
                FOOTER_AREA_HEIGHT = 23
            ElseIf DesignMode Then
                FOOTER_AREA_HEIGHT = 10
            Else
                FOOTER_AREA_HEIGHT = 0
            End If
            ' Each offset is measured back from the bottom-right corner. With the bar visible (23)
            ' and a 400x300 control, Mresize puts Cancel at (316,277), Next at (232,277) and Back
            ' at (156,277).
            offsetCancel = New Point(84, FOOTER_AREA_HEIGHT)
            offsetNext = New Point(168, FOOTER_AREA_HEIGHT)
            offsetBack = New Point(244, FOOTER_AREA_HEIGHT)
            ' Re-applies the new offsets at once rather than waiting for the next resize.
            Mresize()
        End Set
    End Property

#End Region '----------------------------------

#Region " Pages "

    ''' <summary>
    ''' Gets the collection of wizard pages in this tab control.
    ''' </summary>
    <Category(".Mc")> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Content), _
        Description("Gets the collection of wizard pages in this tab control.")> _
    Public ReadOnly Property zPages() As WizardPagesCollection
        Get
            Return m_pages
        End Get
    End Property

    ''' <summary>
    ''' DefaultValue is None, as the constructor sets it, so the designer writes Dock out
    ''' whenever it is not None.
    ''' </summary>
    <DefaultValue(DockStyle.None), _
 Category("Layout"), _
 Description("Gets or sets which edge of the parent container a control is docked to.")> _
 Public Overloads Property Dock() As DockStyle
        Get
            Return MyBase.Dock
        End Get
        Set(ByVal value As System.Windows.Forms.DockStyle)
            MyBase.Dock = value
        End Set
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public Property SelectedPage() As WizardPage
        Get
            Return m_selectedPage
        End Get
        Set(ByVal value As WizardPage)
            ' Goes through ActivatePage, so assigning Nothing or a page that is not in zPages
            ' leaves the selection unchanged.
            ActivatePage(value)
        End Set
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Friend Property SelectedIndex() As Integer
        Get
            ' Derived from the selected page's position in the collection rather than stored, so
            ' it stays correct when pages are inserted or removed.
            Return m_pages.IndexOf(m_selectedPage)
        End Get
        Set(ByVal value As Integer)
            ' With no pages there is nothing to select; ActivatePage ignores -1, so the call has
            ' no effect.
            If m_pages.Count = 0 Then
                ActivatePage(-1)
                Return
            End If

            ' -1 passes this check but, like any out-of-range index, is then ignored by
            ' ActivatePage, so it never clears the selection.
            If value < -1 OrElse value >= m_pages.Count Then
                Throw New ArgumentOutOfRangeException("SelectedIndex", _
                   value, "The page index must be between 0 and " & Convert.ToString((m_pages.Count - 1)))
            End If

            ActivatePage(value)
        End Set
    End Property
#End Region '------------------

#Region " PropertyBTNNextEnabled "

    ''' <summary>
    ''' Hidden from serialization because ActivatePage recomputes Next's enabled state on every page
    ''' change.
    ''' </summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public Property BTNNextEnabled() As Boolean
        Get
            Return Me.BTNbuttonNext.Enabled
        End Get
        Set(ByVal value As Boolean)
            Me.BTNbuttonNext.Enabled = value
        End Set
    End Property
    Private _BTNNextVisible As Boolean = False
    Public Property BTNNextVisible() As Boolean
        Get
            Return _BTNNextVisible
        End Get
        Set(ByVal value As Boolean)
            _BTNNextVisible = value
            ' In the designer the button stays visible so it can still be clicked and edited; a
            ' struck-through font marks it as hidden. At run time Visible follows the value and
            ' the plain font is restored.
            If DesignMode Then
                Me.BTNbuttonNext.Visible = True
                If Not value Then

                    Me.BTNbuttonNext.Font = New Font(Me.BTNbuttonNext.Font.FontFamily, Me.BTNbuttonNext.Font.Size, FontStyle.Strikeout)

                Else
                    Me.BTNbuttonNext.Font = New Font(Me.BTNbuttonNext.Font.FontFamily, Me.BTNbuttonNext.Font.Size)
                End If
            Else
                ' The same design-time/run-time split applies to the Back and Cancel visibility
                ' setters below.
                Me.BTNbuttonNext.Visible = value
                Me.BTNbuttonNext.Font = New Font(Me.BTNbuttonNext.Font.FontFamily, Me.BTNbuttonNext.Font.Size)
            End If
        End Set
    End Property
#End Region '-------------------------

#Region " PropertyBTNBackEnabled "

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
Public Property BTNBackEnabled() As Boolean
        Get
            Return Me.BTNbuttonBack.Enabled
        End Get
        Set(ByVal value As Boolean)
            Me.BTNbuttonBack.Enabled = value
        End Set
    End Property
    Private _BTNBackVisible As Boolean = False
    Public Property BTNBackVisible() As Boolean
        Get
            Return _BTNBackVisible
        End Get
        Set(ByVal value As Boolean)
            _BTNBackVisible = value

            If DesignMode Then
                Me.BTNbuttonBack.Visible = True
                If Not value Then
                    Me.BTNbuttonBack.Font = New Font(Me.BTNbuttonBack.Font.FontFamily, Me.BTNbuttonBack.Font.Size, FontStyle.Strikeout)
                Else
                    Me.BTNbuttonBack.Font = New Font(Me.BTNbuttonBack.Font.FontFamily, Me.BTNbuttonBack.Font.Size)
                End If
            Else
                Me.BTNbuttonBack.Visible = value
                Me.BTNbuttonBack.Font = New Font(Me.BTNbuttonBack.Font.FontFamily, Me.BTNbuttonBack.Font.Size)
            End If
        End Set
    End Property

#End Region '-------------------------

#Region " PropertyBTNCancelEnabled "

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
 Public Property BTNCancelEnabled() As Boolean
        Get
            Return Me.BTNbuttonCancel.Enabled
        End Get
        Set(ByVal value As Boolean)
            Me.BTNbuttonCancel.Enabled = value
        End Set
    End Property
    Private _BTNCancelVisible As Boolean = False
    Public Property BTNCancelVisible() As Boolean
        Get
            Return _BTNCancelVisible
        End Get
        Set(ByVal value As Boolean)
            _BTNCancelVisible = value

            If DesignMode Then
                Me.BTNbuttonCancel.Visible = True
                If Not value Then
                    Me.BTNbuttonCancel.Font = New Font(Me.BTNbuttonCancel.Font.FontFamily, Me.BTNbuttonCancel.Font.Size, FontStyle.Strikeout)
                Else
                    Me.BTNbuttonCancel.Font = New Font(Me.BTNbuttonCancel.Font.FontFamily, Me.BTNbuttonCancel.Font.Size)
                End If
            Else
                Me.BTNbuttonCancel.Visible = value
                Me.BTNbuttonCancel.Font = New Font(Me.BTNbuttonCancel.Font.FontFamily, Me.BTNbuttonCancel.Font.Size)
            End If
        End Set
    End Property

#End Region '-------------------------

#Region " PropertyBTNbutton1 "
    ''' <summary>
    ''' Gets or sets the visible state of the bottone1 button. 
    ''' </summary>
    <Category("Behavior")> _
   <DefaultValue(False)> _
   <Description("Gets or sets the visible state of the bottone1 button. ")> _
  Public Property BTNbottone1Visible() As Boolean
        Get
            Return Me.BTNbutton1.Visible
        End Get
        Set(ByVal value As Boolean)
            Me.BTNbutton1.Visible = value
        End Set
    End Property
#End Region '-------------------------

#Region " Button Text "

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
Public Property BTNNextText() As String
        Get
            Return Me.BTNbuttonNext.Text
        End Get
        Set(ByVal value As String)
            Me.BTNbuttonNext.Text = value
        End Set
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
   Public Property BTNBackText() As String
        Get
            Return Me.BTNbuttonBack.Text
        End Get
        Set(ByVal value As String)
            Me.BTNbuttonBack.Text = value
        End Set
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
   Public Property BTNCancelText() As String
        Get
            Return Me.BTNbuttonCancel.Text
        End Get
        Set(ByVal value As String)
            Me.BTNbuttonCancel.Text = value
        End Set
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
  Public Property BTNbottone1Text() As String
        Get
            Return Me.BTNbutton1.Text
        End Get
        Set(ByVal value As String)
            Me.BTNbutton1.Text = value
        End Set
    End Property

#End Region '------------------------------

    Public Sub BTNNext()
        ' On the last page Next only disables itself instead of moving past the end. Example: 3
        ' pages with index 2 selected gives 2 = 3 - 1.
        If SelectedIndex = m_pages.Count - 1 Then
            Me.BTNbuttonNext.Enabled = False

        Else
            ' Moves are never applied directly: the event args carry old and new index, and
            ' handlers may cancel or change NewIndex before OnBeforeSwitchPages activates the
            ' page.
            Me.OnBeforeSwitchPages(New Wizard.BeforeSwitchPagesEventArgs(SelectedIndex, SelectedIndex + 1))
        End If
    End Sub

    Public Sub BTNBack()

        ' Mirror of BTNNext: on the first page Back disables itself, otherwise the move to index -
        ' 1 goes through the same cancellable event path.
        If SelectedIndex = 0 Then
            Me.BTNbuttonBack.Enabled = False
        Else
            Me.OnBeforeSwitchPages(New Wizard.BeforeSwitchPagesEventArgs(SelectedIndex, SelectedIndex - 1))
        End If
    End Sub


#Region "  ActivatePage "

    ''' <summary>
    ''' Out-of-range indexes, including -1, are silently ignored here; that is what lets
    ''' SelectedIndex and OnBeforeSwitchPages pass through unchecked values.
    ''' </summary>
    Public Sub ActivatePage(ByVal index As Integer)
        If (index >= 0 AndAlso index < m_pages.Count) Then
            ActivatePage(m_pages(index))
        End If
    End Sub

    Public Sub ActivatePage(ByVal page As WizardPage)
        ' Only pages belonging to this wizard can be activated; anything else leaves the current
        ' page, buttons and display untouched.
        If (Not (page) Is Nothing AndAlso m_pages.Contains(page)) Then

            ' Hiding the old page before showing the new one keeps only one page visible at a
            ' time.
            If Not (m_selectedPage) Is Nothing Then
                m_selectedPage.Visible = False
            End If

            m_selectedPage = page

            If Not (m_selectedPage) Is Nothing Then
                ' Reparents the page to this control so it is laid out and painted inside the
                ' wizard frame.
                m_selectedPage.Parent = Me
                If Not (Me.Contains(m_selectedPage)) Then
                    Me.Container.Add(m_selectedPage)
                End If
                ' The Cancel button doubles as the finish button. On a Finish-style page it reads
                ' "Conferma" with DialogResult OK, and its click then raises Finish instead of
                ' Cancel in buttonCancel_Click.
                If m_selectedPage.Style = WizardPageStyle.Finish Then
                    BTNbuttonCancel.Text = "Conferma"
                    BTNbuttonCancel.DialogResult = DialogResult.OK
                Else
                    BTNbuttonCancel.Text = "Annulla"
                    BTNbuttonCancel.DialogResult = DialogResult.Cancel
                End If
                ' Every page is expected to contain a child named Label1. It is hidden at run time
                ' and left visible in the designer.
                If Not DesignMode Then
                    m_selectedPage.Controls.Item("Label1").Visible = False
                End If
                ' The label shows the last character of the page name, for example "Page3" gives
                ' "3". The empty-name check avoids calling Mid with a start position of 0.
                If m_selectedPage.Name <> "" Then
                    m_selectedPage.Controls.Item("Label1").Text = Mid(m_selectedPage.Name, Len(m_selectedPage.Name), 1)
                End If
                ' The page is sized before it is made visible so it never appears with stale
                ' bounds.
                PosizionaPagina()
                m_selectedPage.Visible = True
                m_selectedPage.BringToFront()
                ' Focus goes to the new page's first focusable child, so keyboard input lands on
                ' the page rather than on a footer button.
                FocusFirstTabIndex(m_selectedPage)
            End If
            ' Back and Next states are recomputed from the new index on every activation. Example:
            ' with 3 pages, index 0 disables Back and enables Next, and index 2 enables Back and
            ' disables Next.
            If SelectedIndex > 0 Then
                BTNbuttonBack.Enabled = True
            Else
                BTNbuttonBack.Enabled = False
            End If
            If SelectedIndex < m_pages.Count - 1 Then
                BTNbuttonNext.Enabled = True
            Else
                If Not DesignMode Then
                    BTNbuttonNext.Enabled = False
                Else
                    BTNbuttonNext.Enabled = False
                End If
            End If
            ' Only the area that changed is invalidated: the page when one is selected, otherwise
            ' the whole control.
            If Not (m_selectedPage) Is Nothing Then
                m_selectedPage.Invalidate()
            Else
                Me.Invalidate()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Looks only at direct children and picks the focusable one with the lowest TabIndex. Ties
    ''' keep the earlier child in collection order because the comparison is strict. With no
    ''' focusable child the container itself gets focus.
    ''' </summary>
    Private Sub FocusFirstTabIndex(ByVal container As Control)
        Dim first As Control = Nothing
        For Each ctl As Control In container.Controls
            If ctl.CanFocus Then
                If (first Is Nothing OrElse ctl.TabIndex < first.TabIndex) Then
                    first = ctl
                End If
            End If
        Next
        If Not (first Is Nothing) Then
            first.Focus()
        Else
            container.Focus()
        End If
    End Sub


#End Region '------------------------

    '***********************************************************
    ' Events Definition
    '***********************************************************

#Region " OnBeforeSwitchPages "

    Protected Overridable Sub OnBeforeSwitchPages(ByVal e As BeforeSwitchPagesEventArgs)
        ' Handlers run first and may set Cancel or a new NewIndex on the shared args object.
        RaiseEvent BeforeSwitchPages(Me, e)

        If e.Cancel = False Then
            ' NewIndex is read after the handlers, so a redirected target is honoured. An
            ' out-of-range value changes nothing, yet AfterSwitchPages is still raised below.
            ActivatePage(e.NewIndex)
            ' The same args object is passed on, so AfterSwitchPages handlers see any redirected
            ' NewIndex.
            OnAfterSwitchPages(e)
        End If
    End Sub

#End Region '------------------

#Region " OnAfterSwitchPages "

    Protected Overridable Sub OnAfterSwitchPages(ByVal e As AfterSwitchPagesEventArgs)
        RaiseEvent AfterSwitchPages(Me, e)
    End Sub

#End Region '-----------------

#Region " OnCancel "

    ''' <summary>
    ''' Raised when the Cancel button is clicked while it is in its "Annulla" state.
    ''' </summary>
    Protected Overridable Sub OnCancel(ByVal e As CancelEventArgs)
        RaiseEvent Cancel(Me, e)

        ' A handler that vetoes the cancel resets the parent form's DialogResult to None. The
        ' button's Cancel result would otherwise close a modal form.
        If e.Cancel = True Then
            Me.ParentForm.DialogResult = DialogResult.None
        End If
    End Sub

#End Region '--------------


#Region " BTNbottone1 "

    Protected Overridable Sub Onbottone1(ByVal e As EventArgs)
        RaiseEvent BTNbottone1(Me, e)
    End Sub

#End Region '--------------

    Protected Overridable Sub OnFinish(ByVal e As EventArgs)
        RaiseEvent Finish(Me, e)
    End Sub

    ''' <summary>
    ''' Selects the first page once the control loads, so a wizard with pages never starts with
    ''' nothing shown.
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        If m_pages.Count > 0 Then
            ActivatePage(0)
        End If
    End Sub

    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        MyBase.OnResize(e)
        Mresize()
    End Sub

    ''' <summary>
    ''' Places the selected page below the caption and above the footer, on activation and on resize.
    ''' </summary>
    Private Sub PosizionaPagina()
        ' Default top margin when there is no caption. With a caption the page starts below half
        ' the caption height plus 5; for example, a height of 16 gives 8 + 5 = 13.
        Dim TOP As Integer = 2
        If _Caption <> "" Then
            TOP = (AltezzaCaption / 2) + 5
        End If
        ' The page is inset 2 pixels on the left and right and stops above the footer. For a
        ' 400x300 control with TOP 13 and footer 23, the bounds are (2,13,396,263).
        m_selectedPage.SetBounds(2, 0 + TOP, Me.Width - 4, Me.Height - 1 - TOP - FOOTER_AREA_HEIGHT)
    End Sub

    ''' <summary>
    ''' Shared layout step, called on every resize and whenever the footer visibility changes.
    ''' </summary>
    Private Sub Mresize()
        If Not (m_selectedPage) Is Nothing Then
            PosizionaPagina()
        End If

        ' Buttons are anchored to the bottom-right by subtracting the stored offsets from the
        ' current size, so they follow the corner when the control grows.
        BTNbuttonCancel.Location = New Point(Me.Width - offsetCancel.X, Me.Height - offsetCancel.Y)
        BTNbuttonNext.Location = New Point(Me.Width - offsetNext.X, Me.Height - offsetNext.Y)
        BTNbuttonBack.Location = New Point(Me.Width - offsetBack.X, Me.Height - offsetBack.Y)
        ' The extra button keeps its designer-set X and only follows the footer vertically, on the
        ' same row as Back.
        BTNbutton1.Location = New Point(BTNbutton1.Location.X, Me.Height - offsetBack.Y)


    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)

        Dim myGraphicsPath As GraphicsPath
        Dim g As Graphics = e.Graphics
        ' Measures the caption to shape the frame. With a caption, the frame's top edge is lowered
        ' by a third of its height, so the border line runs through the caption text.
        Dim Dimensione As SizeF = g.MeasureString(zCaption, zFontCaption, 1000)
        Dim OffSetCaption As Integer = 2
        If _Caption = "" Then

            ' Without a caption the frame is inset by half the border width on every side, keeping
            ' the full pen stroke inside the control.
            myGraphicsPath = RoundedRectangle.Create(_SpessoreBordo / 2, _SpessoreBordo / 2, Me.Width - _SpessoreBordo, Me.Height - _SpessoreBordo, _
                                                     zTred)

        Else

            ' Example: a caption 15 pixels high with border 1 moves the top to 1 + 5 and shrinks
            ' the height by 5.
            myGraphicsPath = RoundedRectangle.Create(_SpessoreBordo / 2, CInt(_SpessoreBordo / 2) + CInt(Dimensione.Height / 3), Me.Width - _SpessoreBordo, Me.Height - _SpessoreBordo - Int(Dimensione.Height / 3), _
                                                     zTred)
        End If
        g.SmoothingMode = SmoothingMode.HighQuality

        Using TransparentBrush As New SolidBrush(Color.Transparent)
            g.FillPath(TransparentBrush, myGraphicsPath)
        End Using
        ' A border width of 0 skips drawing the outline altogether.
        If _SpessoreBordo > 0 Then
            Dim MyPen As Pen = New Pen(zColoreLabel, _SpessoreBordo)
            g.DrawPath(MyPen, myGraphicsPath)
            MyPen.Dispose()
        End If
        If _Caption <> "" Then
            ' Measured again with a wider layout limit to get the caption width used for the gap
            ' in the border.
            Dimensione = g.MeasureString(_Caption, _FontCaption, 10000)

            ' Bold text is widened by 5 percent before the gap is drawn; for example, a width of
            ' 100 becomes 105.
            If _FontCaption.Bold Then
                Dimensione.Width = Dimensione.Width + (Dimensione.Width * 5 / 100)
            End If
            ' A 30-pixel stroke in the default back colour along the top edge erases the border
            ' behind the caption, from x = 8 to the text width plus 10.
            Using BackPen As New Pen(DefaultBackColor, 30)
                g.DrawLine(BackPen, 8, 0, Dimensione.Width + 8 + OffSetCaption, 0)
            End Using
            Using CaptionBrush As New SolidBrush(_ColoreLabel)
                ' The caption is drawn 3 pixels above the top edge, inside the erased gap, in the
                ' same colour as the border.
                g.DrawString(_Caption, _FontCaption, CaptionBrush, 10, 0 - 3)
            End Using
        End If
        myGraphicsPath.Dispose()
    End Sub


    ''' <summary>
    ''' Controls dropped onto the wizard that are neither pages nor the Back, Next or Cancel buttons
    ''' are forwarded into the selected page, so users design page content rather than wizard
    ''' chrome.
    ''' </summary>
    Protected Overrides Sub OnControlAdded(ByVal e As ControlEventArgs)
        If Not TypeOf e.Control Is WizardPage AndAlso _
           e.Control Is Me.BTNbuttonCancel = False AndAlso _
           e.Control Is Me.BTNbuttonNext = False AndAlso _
           e.Control Is Me.BTNbuttonBack = False Then
            ' forward the control to the selected page

            If (Not (m_selectedPage) Is Nothing) Then
                ' Adding the control to the page's collection moves it out of the wizard. With no
                ' page selected it stays on the wizard, and the base notification is not raised
                ' for it.
                m_selectedPage.Controls.Add(e.Control)
            End If
        Else

            ' Pages and the three navigation buttons stay direct children of the wizard and get
            ' the normal base handling.
            MyBase.OnControlAdded(e)
        End If
    End Sub

    Private Sub Wizard_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

    End Sub
#Region " BeforeSwitchPages "

    <Category("Wizard"), _
Description("Occurs before the wizard pages are switched, giving the user a chance to validate.")> _
    Public Event BeforeSwitchPages(ByVal sender As Object, ByVal e As BeforeSwitchPagesEventArgs)

    ''' <summary>
    ''' Arguments for the cancellable pre-switch event. The setter on NewIndex lets a handler
    ''' redirect the move to another page.
    ''' </summary>
    Public Class BeforeSwitchPagesEventArgs
        Inherits AfterSwitchPagesEventArgs

        Friend Sub New(ByVal oldIndex As Integer, ByVal newIndex As Integer)
            MyBase.New(oldIndex, newIndex)
        End Sub

        Private m_cancel As Boolean = False

        Public Property Cancel() As Boolean
            Get
                Return m_cancel
            End Get
            Set(ByVal Value As Boolean)
                m_cancel = Value
            End Set
        End Property

        ' new index setter, now accessible
        Public Overloads Property NewIndex() As Integer
            Get
                Return MyBase.NewIndex
            End Get
            Set(ByVal Value As Integer)
                ' Writes the protected field of the base class, so the value is also what
                ' AfterSwitchPages handlers later read through NewIndex.
                m_newIndex = Value
            End Set
        End Property

    End Class

#End Region '------------------

#Region " AfterSwitchPages "

    <Category("Wizard"), _
Description("Occurs after the wizard pages are switched, giving the user a chance to setup the new page.")> _
    Public Event AfterSwitchPages(ByVal sender As Object, ByVal e As AfterSwitchPagesEventArgs)

    ''' <summary>
    ''' Carries the source and target index of a page switch. The constructor is Friend, so only
    ''' code inside this assembly creates these arguments.
    ''' </summary>
    Public Class AfterSwitchPagesEventArgs
        Inherits EventArgs

        Friend Sub New(ByVal oldIndex As Integer, ByVal newIndex As Integer)
            m_oldIndex = oldIndex
            m_newIndex = newIndex
        End Sub

        Private m_oldIndex As Integer


        ''' <summary>
        ''' Protected, not private, so BeforeSwitchPagesEventArgs can change the target index while
        ''' this class only exposes it read-only.
        ''' </summary>
        Protected m_newIndex As Integer


        Public ReadOnly Property OldIndex() As Integer
            Get
                Return m_oldIndex
            End Get
        End Property

        Public ReadOnly Property NewIndex() As Integer
            Get
                Return m_newIndex
            End Get
        End Property

    End Class

#End Region '-----------------

#Region " Cancel "

    <Category("Wizard"), _
Description("Occurs when wizard is canceled, giving the user a chance to validate.")> _
    Public Event Cancel As CancelEventHandler

#End Region '--------------
#Region " Finish "
    <Category("Wizard"), _
Description("Occurs when wizard is finished, giving the user a chance to do extra stuff.")> _
Public Event Finish As EventHandler
#End Region ' Finish

#Region " BTNbottone1 "
    <Category("Wizard"), _
Description("Occurs when the user clicks the bottone1 button.")> _
Public Event BTNbottone1 As EventHandler
#End Region '------------------------------

    ''' <summary>
    ''' Both footer navigation buttons delegate to the public methods, so code calling
    ''' BTNNext/BTNBack gets the same event sequence as a user click.
    ''' </summary>
    Private Sub BTNbuttonNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTNbuttonNext.Click
        BTNNext()

    End Sub

    Private Sub BTNbuttonBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTNbuttonBack.Click
        BTNBack()

    End Sub
    Private Sub buttonCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTNbuttonCancel.Click

        ' The DialogResult set by ActivatePage decides the meaning of the click: Cancel raises the
        ' Cancel event, and OK on a Finish page raises Finish.
        If (Me.BTNbuttonCancel.DialogResult = DialogResult.Cancel) Then
            Me.OnCancel(New CancelEventArgs())
        ElseIf (Me.BTNbuttonCancel.DialogResult = DialogResult.OK) Then
            Me.OnFinish(EventArgs.Empty)
        End If
    End Sub

    Private Sub bottone1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BTNbutton1.Click

        Me.Onbottone1(EventArgs.Empty)

    End Sub

    ''' <summary>
    ''' A parent designer lets controls be dropped into the wizard at design time; its WndProc
    ''' override makes the Back and Next buttons navigate pages in the designer.
    ''' </summary>
    Friend Class WizardDesigner
        Inherits System.Windows.Forms.Design.ParentControlDesigner

        Protected Overrides Sub WndProc(ByRef msg As System.Windows.Forms.Message)

            ' Intercepts left-button down and double-click messages, which the designer would
            ' otherwise turn into selection of the buttons.
            If msg.Msg = &H201 OrElse msg.Msg = &H203 Then
                ' handle these events to check if the user clicked
                ' the next or back buttons at design time.
                Dim selsvc As ISelectionService = CType(GetService(GetType(ISelectionService)), ISelectionService)

                If TypeOf selsvc.PrimarySelection Is Wizard Then
                    Dim wizard As Wizard = CType(selsvc.PrimarySelection, Wizard)
                    ' The low 16 bits of LParam hold x and the high 16 bits hold y, each cast to a
                    ' signed short so coordinates left of or above the window come out negative.
                    Dim x As Integer = CShort(CUInt(CInt(msg.LParam)) And 65535UL)
                    Dim y As Integer = CShort((CUInt(CInt(msg.LParam)) And &HFFFF0000UI) >> 16)

                    Dim pt As Point = New Point(x, y)

                    ' Only a click inside an enabled Next or Back button triggers navigation,
                    ' through the same event path as at run time.
                    If msg.HWnd = wizard.BTNbuttonNext.Handle Then
                        If wizard.BTNbuttonNext.Enabled AndAlso wizard.BTNbuttonNext.ClientRectangle.Contains(pt) Then
                            wizard.BTNNext()
                        End If
                    ElseIf msg.HWnd = wizard.BTNbuttonBack.Handle Then
                        If wizard.BTNbuttonBack.Enabled AndAlso wizard.BTNbuttonBack.ClientRectangle.Contains(pt) Then
                            wizard.BTNBack()
                        End If
                    End If
                    ' While a Wizard is the primary selection, these mouse messages are consumed
                    ' here and never reach the base designer, even when they miss both buttons.
                    Return
                End If

            End If

            ' Every other message, or a click while something else is selected, gets the normal
            ' designer handling.
            MyBase.WndProc(msg)

        End Sub

    End Class


End Class
