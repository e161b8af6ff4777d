' A label's font is driven by its zDimensione setting. On every paint, the Paint handler passes
' the matching font to ImpostaFont. Changing zDimensione forces an immediate repaint so the new
' size shows at once. In the designer the label also draws a small light-blue mark at its
' bottom-left corner.
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Windows.Forms
Imports System.ComponentModel.Design
Imports System.Drawing
Imports System.Windows.Forms.Design
Public Class Label
    Inherits System.Windows.Forms.Label

    ''' <summary>
    ''' The default is Normale, matching the 10-point font the constructor sets.
    ''' </summary>
    Private _Dimensioni As Integer = Varie.Dimensioni.Normale

    Private Sub McLabel_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Try
            If Me.DesignMode Then
                Using p As New Pen(Brushes.LightBlue, 3)
                    e.Graphics.DrawLine(p, 2, Me.Height - 2, 10, Me.Height - 2)
                End Using
            End If
            ' Sizes run from 7 to 11 points, with Grande_Bold as bold 11; a value with no case
            ' leaves the font unchanged.
            Select Case Me.zDimensione
                Case Varie.Dimensioni.MoltoPiccolo
                    ImpostaFont(Me, New Font("Microsoft Sans Serif", 7))
                Case Varie.Dimensioni.Piccolo
                    ImpostaFont(Me, New Font("Microsoft Sans Serif", 8))
                Case Varie.Dimensioni.Intermedio
                    ImpostaFont(Me, New Font("Microsoft Sans Serif", 9))
                Case Varie.Dimensioni.Normale
                    ImpostaFont(Me, New Font("Microsoft Sans Serif", 10))
                Case Varie.Dimensioni.Grande
                    ImpostaFont(Me, New Font("Microsoft Sans Serif", 11))
                Case Varie.Dimensioni.Grande_Bold
                    ImpostaFont(Me, New Font("Microsoft Sans Serif", 11, FontStyle.Bold))
            End Select
        Catch ex As Exception
            MsgBox("Label 'Paint'" & vbCrLf & Err.Description)
        End Try
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()
        Me.Font = New Font("Microsoft Sans Serif", 10)
        Me.AutoSize = False
        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
    End Sub

    <System.ComponentModel.Category(".Mc")> _
  Public Property zDimensione() As Varie.Dimensioni
        Get
            Return _Dimensioni
        End Get
        Set(ByVal value As Varie.Dimensioni)
            _Dimensioni = value
            ' Refresh repaints immediately, and the repaint is where the new size is applied.
            Me.Refresh()
        End Set
    End Property


End Class
