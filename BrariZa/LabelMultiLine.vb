''' <summary>
''' A user control that shows wrapping text in a label placed on a panel. It exposes the label's
''' text and alignment, a shared background colour and a size preset. The font for the preset is
''' applied only when the control paints, so setting the preset invalidates the control to bring the
''' change on screen. During paint, the label's maximum width is capped from the panel width, with a
''' narrower cap when the text is taller than the panel. A click on either the label or the panel
''' raises McClick, so the host sees one click source.
''' </summary>
Public Class LabelMultiLine
    Public Event McClick()


    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form. 
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent()
        Me.AutoSize = False
    End Sub
    ''' <summary>
    ''' Stored as an Integer and defaults to Normale, which Paint turns into 10 pt.
    ''' </summary>
    Private _Dimensioni As Integer = Dimensioni.Normale

    ''' <summary>
    ''' Returns the label's current size, which reflects the width cap from the last Paint.
    ''' </summary>
    Public ReadOnly Property zSizeLabel() As System.Drawing.Size
        Get
            Return Label1.Size
        End Get
    End Property
    <System.ComponentModel.Category(".Mc")> _
    Public Property zTextAlign() As System.Drawing.ContentAlignment
        Get
            Return Label1.TextAlign
        End Get
        Set(ByVal value As System.Drawing.ContentAlignment)
            Label1.TextAlign = value
        End Set
    End Property

    <System.ComponentModel.Editor(GetType(System.ComponentModel.Design.MultilineStringEditor), GetType(System.Drawing.Design.UITypeEditor))> _
      <System.ComponentModel.Category(".Mc")> _
Public Property zText() As String
        Get
            Return Label1.Text
        End Get
        Set(ByVal value As String)
            ' A failing assignment is reported in a message box and not passed to the caller.
            Try
                Label1.Text = value

            Catch ex As Exception
                MsgBox("LabelMultiLine 'zText'" & vbCrLf & Err.Description)
            End Try
        End Set
    End Property
    <System.ComponentModel.Category(".Mc")> _
    Public Property zDimensione() As Varie.Dimensioni
        Get
            Return _Dimensioni
        End Get
        Set(ByVal value As Varie.Dimensioni)
            _Dimensioni = value
            ' Needed because the font is only set inside Paint; without it a new preset would wait
            ' for some unrelated repaint.
            Me.Invalidate()
        End Set
    End Property

    <System.ComponentModel.Category(".Mc")> _
    Public Property zBackColor() As Color
        Get
            Return Panel1.BackColor
        End Get
        Set(ByVal value As Color)
            ' Both controls get the colour so the label does not show as a differently coloured
            ' block on the panel.
            Try
                Panel1.BackColor = value
                Label1.BackColor = value

            Catch ex As Exception
                MsgBox("LabelMultiLine 'zBackColor'" & vbCrLf & Err.Description)
            End Try
        End Set
    End Property

    Private Sub LabelMultiLine_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Try

            ' A value matching none of the cases leaves the label's current font in place.
            Select Case zDimensione
                Case Dimensioni.MoltoPiccolo
                    ImpostaFont(Label1, New System.Drawing.Font("Microsoft Sans Serif", 7.0!))

                Case Dimensioni.Piccolo
                    ImpostaFont(Label1, New System.Drawing.Font("Microsoft Sans Serif", 8.0!))

                Case Dimensioni.Intermedio
                    ImpostaFont(Label1, New System.Drawing.Font("Microsoft Sans Serif", 9.0!))

                    
                Case Dimensioni.Normale
                    ImpostaFont(Label1, New System.Drawing.Font("Microsoft Sans Serif", 10.0!))
                Case Dimensioni.Grande
                    ImpostaFont(Label1, New System.Drawing.Font("Microsoft Sans Serif", 11.0!))

                Case Dimensioni.Grande_Bold
                    ImpostaFont(Label1, New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold))
            End Select

            ' A zero height in MaximumSize leaves the height unbounded, so only the width is
            ' limited. For example, a 200 px panel gives a 190 px cap, and if the label is then
            ' taller than the panel height minus 20 (90 px against a 100 px panel), the cap drops
            ' to 180 px.
            Label1.MaximumSize = New Size(Panel1.Width - 10, 0)
            If Label1.Height > Panel1.Height - 20 Then
                Label1.MaximumSize = New Size(Panel1.Width - 20, 0)
            End If

        Catch ex As Exception
            MsgBox("LabelMultiLine 'Paint'" & vbCrLf & Err.Description)
        End Try
    End Sub

    Private Sub Label1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label1.Click
        RaiseEvent McClick()
    End Sub

    Private Sub Panel1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel1.Click
        RaiseEvent McClick()
    End Sub
    Private Sub Panel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

    End Sub

End Class
