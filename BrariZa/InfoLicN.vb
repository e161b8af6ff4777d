' A user control shows a license message in LabelLicenza with a toggle symbol. The symbol switches
' between a compact 46-pixel view and an expanded view that also shows LabelDettagli below the
' message. Assigning zText always leaves the control expanded.
Imports System.Windows.Forms
Public Class InfoLicN
    Dim HeightMax As Integer
    Dim WidthMax As Integer
    Public Sub New()

        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().


    End Sub

    Public Property zText As String
        Get
            Return Me.LabelLicenza.Text
        End Get
        Set(ByVal value As String)
            Me.LabelLicenza.Text = value
            ' Setting the symbol to its collapsed value before calling the click handler makes the
            ' handler expand, whatever the previous state.
            Me.RiduciEspandiLicenza.Text = "Ú"
            Me.RiduciEspandiLicenza_Click(Nothing, Nothing)
        End Set
    End Property

    Public Sub RiduciEspandiLicenza_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RiduciEspandiLicenza.Click
        If Me.RiduciEspandiLicenza.Text = "Ú" Then
            Me.RiduciEspandiLicenza.Text = "Ù"
            Me.LabelLicenza.Top = 12
            ' LabelDettagli starts 9 pixels above the bottom of LabelLicenza: with top 12 and
            ' height 30 it sits at 33, and the control becomes 30 + LabelDettagli.Height + 12
            ' tall.
            Me.LabelDettagli.Top = Me.LabelLicenza.Height + Me.LabelLicenza.Top - 9
            Me.Height = Me.LabelLicenza.Height + Me.LabelDettagli.Height + 12
        Else
            Me.RiduciEspandiLicenza.Text = "Ú"
            Me.LabelLicenza.Top = 6
            Me.Height = 46
            Me.LabelLicenza.Height = 30
        End If
    End Sub

    ''' <summary>
    ''' Passes a fixed web address to Utility.Util.ApriConSistema.
    ''' </summary>
    Private Sub LabelDettagli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelDettagli.Click

        Utility.Util.ApriConSistema("www.gestionale.example/prezzi")
    End Sub

    Private Sub InfoLicN_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub
End Class
