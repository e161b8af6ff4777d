Imports Xunit
Imports TalreDor.Tests.Ditta

' I servizi esterni (issue 17), sui sostituti avviati da tests/run agli indirizzi di App.config: la chat.
Public Class ServiziTests
    Implements IClassFixture(Of Ditta)
    Private ReadOnly D As Ditta

    Sub New(D As Ditta)
        Me.D = D
    End Sub

    ' Due domande alla chat: il sostituto risponde a ciascuna, con la conversazione che la precede.
    <Fact>
    Public Sub Chat_DueDomande_MostraLeRisposteDelServizio()
        Using F As New TalreDor.Chat
            F.Show()
            For Each Domanda In {"Come registro una fattura?", "E una nota di credito?"}
                M(F, "InputTextBox").Text = Domanda
                Chiama(F, "SendButton_Click", F, EventArgs.Empty)
                Dim Fine = Now.AddSeconds(20)
                Do Until CStr(M(F, "MessageList").Text).Contains("Hai chiesto: """ & Domanda) OrElse Now > Fine
                    Application.DoEvents()
                    Threading.Thread.Sleep(20)
                Loop
            Next
            Dim Testo As String = M(F, "MessageList").Text
            Assert.Contains("Bot: Hai chiesto: ""Come registro una fattura?""", Testo)
            Assert.Contains("Bot: Hai chiesto: ""E una nota di credito?"".", Testo)
            Assert.Contains("(2 messaggi precedenti nella conversazione)", Testo)
            Assert.DoesNotContain("Errore nella richiesta", Testo)
        End Using
    End Sub
End Class
