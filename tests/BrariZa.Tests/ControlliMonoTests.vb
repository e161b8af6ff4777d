Imports BrariZa
Imports Xunit

' I controlli di BrariZa sotto Mono: ogni assegnazione del font ridisegna il controllo.
Public Class ControlliMonoTests

    ' Conta i Paint del controllo in un secondo di messaggi dopo la prima comparsa; oltre 30 lo
    ' nasconde, perché DoEvents non torna finché arrivano nuovi Paint.
    Private Shared Function Ridisegni(C As Control) As Integer
        Dim F As New Form, N As Integer
        F.Controls.Add(C)
        AddHandler C.Paint, Sub()
                               N += 1
                               If N > 30 Then C.Visible = False
                           End Sub
        F.Show()
        Dim Fine As Date = Now.AddSeconds(1)
        Do While Now < Fine
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        F.Close()
        Return N
    End Function

    ' Una Label di zDimensione Normale si disegna una volta e poi resta ferma.
    <Fact>
    Public Sub Label_DopoLaComparsa_NonSiRidisegnaDiContinuo()
        Assert.InRange(Ridisegni(New BrariZa.Label With {.Text = "Conto", .zDimensione = Varie.Dimensioni.Normale}), 1, 5)
    End Sub

End Class
