''' <summary>
''' The splash shown while the program starts: Start.Load shows it over the main window and hands it
''' to the company selection (SelezioneDitta.frmSplash), which hides it when its own dialog appears;
''' Start.Load disposes of it once a company is open.
''' </summary>
Public Class frmSplash

    Private Sub frmSplash_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LabelVersione.Text = "Versione " & My.Application.Info.Version.ToString
    End Sub

End Class
