Namespace My

    Partial Friend Class MyApplication

        ' An exception that leaves an event handler shows its dialog (Ignore goes on, Abort quits), as
        ' .NET does by default: Mono, with no handler of ThreadException, ends the program.
        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            AddHandler System.Windows.Forms.Application.ThreadException, AddressOf EccezioneNonGestita
        End Sub

        Private Sub EccezioneNonGestita(sender As Object, e As Threading.ThreadExceptionEventArgs)
            Using D As New ThreadExceptionDialog(e.Exception)
                If D.ShowDialog() = DialogResult.Abort Then System.Windows.Forms.Application.Exit()
            End Using
        End Sub
    End Class

End Namespace
