' Handles a progress bar click with an empty handler and has no other logic.
Namespace Mpu
Public Class ProgressivoStampa


    Private Sub ProgressBar1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProgressBar1.Click

    End Sub
End Class
End Namespace
