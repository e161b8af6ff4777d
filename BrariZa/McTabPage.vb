' Supplies a Panel used as a tab page that keeps its title, enabled flag and visible flag in
' zText, zEnabled and zVisible instead of the inherited Text and Enabled. Each of these setters
' invalidates the parent control rather than the page, so the parent does the redrawing. The
' inherited Text is hidden and rejects non-empty values. Both constructors turn on double-buffered
' user painting, and the nested designer locks the page in place on the design surface.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Windows.Forms.Design

''' <summary>
''' ToolboxItem(False) keeps the page out of the toolbox, and DefaultEvent makes a designer
''' double-click create a Click handler.
''' </summary>
<Designer(GetType(McTabPage.McTabPageDesigner)), ToolboxItem(False), Designer("System.Windows.Forms.Design.ParentControlDesigner, System.Design", GetType(System.ComponentModel.Design.IDesigner)), DefaultEvent("Click")> _
Public Class McTabPage
    Inherits System.Windows.Forms.Panel
    '-------------------------------variabili al genere--------------------------
    Friend Pa As System.Drawing.Drawing2D.GraphicsPath '(x mc_listato e determinazione collisioni mause
    Private Const HEADER_AREA_HEIGHT As Integer = 64
    Private Const HEADER_GLYPH_SIZE As Integer = 48
    Private Const HEADER_TEXT_PADDING As Integer = 8
    Private Const WELCOME_GLYPH_WIDTH As Integer = 164
    '--------------------Dichiarazione property------------------
    Dim _zText As String = ""
    '_zEnabled:
    ' 0 non enabled
    ' non zero enabled
    Dim _zEnabled As Integer = -1
    ''' <summary>
    ''' Starts at 1, which reads as True; after zVisible = True is assigned it holds -1.
    ''' </summary>
    Dim _zVisible As Integer = 1

    ' Poprietà

#Region "BrariZa"
    '--------------------------------property zText---------------------------
    <System.ComponentModel.Category(".Mc")> _
    Public Property zText() As String
        Get
            Return _zText
        End Get
        Set(ByVal value As String)
            ' Only the parent is invalidated, so a page without a parent just keeps the new value;
            ' any exception is shown in a message box instead of reaching the caller.
            Try
                _zText = value
                If Not Parent Is Nothing Then Me.Parent.Invalidate()
            Catch
                MsgBox("McTabPage 'zText set'" & vbCrLf & Err.Description)
            End Try
        End Set
    End Property
    '--------------------------------property zEnabled---------------------------
    <System.ComponentModel.Category(".Mc")> _
    Public Property zEnabled() As Boolean
        Get
            Return _zEnabled
        End Get
        Set(ByVal value As Boolean)
            Try
                ' zEnabled is separate from the inherited Enabled property, so setting it raises
                ' no EnabledChanged and does not disable the page's child controls.
                _zEnabled = value
                If Not Parent Is Nothing Then Me.Parent.Invalidate()
            Catch
                MsgBox("McTabPage 'zEnabled set'" & vbCrLf & Err.Description)
            End Try
        End Set
    End Property
    '--------------------------------property zVisible---------------------------
    <System.ComponentModel.Category(".Mc")> _
    Public Property zVisible() As Boolean
        Get
            Return _zVisible
        End Get
        Set(ByVal value As Boolean)
            Try
                _zVisible = value
                If Not Parent Is Nothing Then Me.Parent.Invalidate()
            Catch
                MsgBox("McTabPage 'zVisible set'" & vbCrLf & Err.Description)
            End Try
        End Set
    End Property
#End Region
    '-----------------------------------Property Nascoste-----------------------------------------
#Region "Function Nascoste"
    ''' <summary>
    ''' Shadows hides Text only when the page is reached through a McTabPage reference; code holding
    ''' it as Control or Panel still reads and writes the base Text.
    ''' </summary>
    Public Shadows Property Text() As String
        Get
            Return String.Empty
        End Get
        Set(ByVal value As String)
            ' Nothing and an empty string both compare equal to "" in Visual Basic, so clearing
            ' the text passes silently; any other value raises error 2500.
            If value <> "" Then
                Err.Raise(2500, "McTab", "NON bisogna usare la property text ma ztext nelle pagine di MCTAB: " & Me.Name)

            End If
        End Set
    End Property


#End Region

#Region " Inherits from Panel "
    Public Sub New()
        MyBase.New()

        ' UserPaint with AllPaintingInWmPaint sends all drawing through OnPaint, which
        ' DoubleBuffer needs to draw off-screen without flicker; ResizeRedraw repaints the whole
        ' client area on every resize.
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.SetStyle(ControlStyles.DoubleBuffer, True)
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
        Me.SetStyle(ControlStyles.UserPaint, True)

    End Sub

    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        ' MyClass.New runs this class's parameterless constructor, so the paint styles are set
        ' before the page joins the container, which then disposes it along with its other
        ' components.
        MyClass.New()

        '
        ' Required for Windows.Forms Class Composition Designer support
        '
        If Not (container Is Nothing) Then container.Add(Me)
    End Sub

#End Region

#Region " Sub Own "
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        ' The base call raises the Paint event, so McTabPage_Paint below runs from here.
        MyBase.OnPaint(e)
        'base destination rectangle
        Dim base As Rectangle = Me.ClientRectangle
        Dim headerArea As Rectangle = Rectangle.Empty

        Dim glyph As Rectangle = Rectangle.Empty

        Dim textArea As Rectangle

        'header text display rectangle and formatting, drawn in base top
        Dim title As Rectangle = Rectangle.Empty
        Dim titleModified As Rectangle
        Dim titleFormat As StringFormat = StringFormat.GenericDefault
        ' Near on both axes anchors a title at the top-left of its rectangle, and
        ' EllipsisCharacter cuts an overlong title at a character and ends it with an ellipsis.
        titleFormat.LineAlignment = StringAlignment.Near
        titleFormat.Alignment = StringAlignment.Near
        titleFormat.Trimming = StringTrimming.EllipsisCharacter
        titleFormat.Dispose()


    End Sub
    ''' <summary>
    ''' Handles the inherited EnabledChanged, which changing zEnabled does not raise.
    ''' </summary>
    Private Sub McTabPage_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.EnabledChanged
    End Sub
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub McTabPage_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
    End Sub
#End Region

    ''' <summary>
    ''' As a ParentControlDesigner it lets controls be dropped onto the page at design time.
    ''' </summary>
    Friend Class McTabPageDesigner
        Inherits System.Windows.Forms.Design.ParentControlDesigner
#Region "property"
        Public Overrides ReadOnly Property SelectionRules() As SelectionRules
            Get
                ' Locked stops the page being moved or resized on the design surface, while
                ' Visible still shows it as selected.
                Return SelectionRules.Locked Or SelectionRules.Visible
            End Get
        End Property

#End Region

    End Class


End Class
