''' <summary>
''' A user control shows a license message in LabelLicenza and uses the Simbolo label to switch the
''' control between a minimum and a maximum height. ScambiaStati performs each switch and then calls
''' AdattaLabel to refit both labels to the new size. Both a click on Simbolo and the zEspandiRiduci
''' setter go through ScambiaStati. ScambiaStati reads zHeightMin and zHeightMax at every switch, so
''' changes to those limits take effect from the next switch.
''' </summary>
Public Class InfoLicN2
    Public Enum ValoreSimbolo
        Ingrandisci = 0
        Riduci = 1
    End Enum
    Dim Ingrandisci As String = "Ú"
    Dim Riduci As String = "Ù"
    Dim Testo As String
    Dim pHeigtMin As Integer
    Dim pHeightMax As Integer
    Dim EspandiRiduci As String = "R"


    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub InfoLicN2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Mh As Integer = Me.Height
        Dim Mw As Integer = Me.Width
    End Sub
    Public Property zHeightMin As Integer

        Get
            Return pHeigtMin
        End Get
        Set(ByVal value As Integer)
            ' Zero means the control's current height: passing 0 while the control is 40 high
            ' stores 40.
            If value = 0 Then
                pHeigtMin = Me.Height
            Else
                pHeigtMin = value
            End If
        End Set
    End Property
    Public Property zHeightMax As Integer

        Get
            Return pHeightMax
        End Get
        Set(ByVal value As Integer)
            ' Zero means three times the current height, so 40 becomes 120.
            If value = 0 Then
                pHeightMax = Me.Height * 3
            Else
                pHeightMax = value
            End If
        End Set
    End Property
    Public Property zText As String

        Get
            Return Testo
        End Get
        Set(ByVal value As String)
            Testo = value
            Me.LabelLicenza.Text = value
        End Set
    End Property
    ''' <summary>
    ''' Each call flips the symbol and applies the matching height, so two calls return the control
    ''' to its starting state.
    ''' </summary>
    Public Sub ScambiaStati()
        If Me.Simbolo.Text = Me.Ingrandisci Then
            Me.Simbolo.Text = Me.Riduci
            Me.Height = Me.zHeightMax
        Else
            Me.Simbolo.Text = Ingrandisci
            Me.Height = Me.zHeightMin
        End If
        AdattaLabel()

    End Sub

    Private Sub RiduciEspandiLicenza_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Simbolo.Click
        ScambiaStati()
    End Sub
    Private Sub AdattaLabel()
        ' The symbol is pinned to the right edge at y 5, and the message label leaves 40 pixels of
        ' width and 10 of height for the symbol and margins.
        Me.Simbolo.Location = New Point(Me.Size.Width - Me.Simbolo.Width, 5)
        Me.LabelLicenza.Width = Me.Width - 40
        Me.LabelLicenza.Height = Me.Height - 10
    End Sub

    Public Property zEspandiRiduci As String
        Get
            Return EspandiRiduci
        End Get
        Set(ByVal value As String)
            ' In Visual Basic an empty string compares equal to Nothing, so both fall back to R.
            If Not value = Nothing Then
                EspandiRiduci = value
            Else
                EspandiRiduci = "R"
            End If
            Select Case EspandiRiduci
                ' Each case presets the symbol to the opposite state so that ScambiaStati lands on
                ' the requested one: E ends at the maximum height, R at the minimum.
                Case "E"
                    Simbolo.Text = Ingrandisci
                    ScambiaStati()
                Case "R"
                    Simbolo.Text = Riduci
                    ScambiaStati()
                ' Any other value only shows a message, yet it stays stored and is returned by the
                ' getter.
                Case Else
                    MsgBox("zEspandiRiduci può assumere solo i valori E=espandi oppure R=riduci")
            End Select
        End Set
    End Property

    Private Sub LabelLicenza_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelLicenza.Click

    End Sub
End Class
