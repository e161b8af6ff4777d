Imports Xunit
Imports TalreDor.Tests.Ditta

' I lavori che sotto Mono si fermavano su un controllo di BrariZa o su un evento arrivato in un
' altro momento che sotto .NET, sulla copia della ditta d'esempio.
Public Class ControlliMonoTests
    Implements IClassFixture(Of Ditta)
    Private ReadOnly D As Ditta

    Sub New(D As Ditta)
        Me.D = D
    End Sub

    ' L'istanza predefinita di una finestra (My.Forms), quella che aprono i menu.
    Private Shared Function Forma(Nome As String) As Form
        Dim Forms As Object = Programma.GetType("TalreDor.My.MyProject").GetProperty("Forms", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic).GetValue(Nothing)
        Return M(Forms, Nome)
    End Function

    ' La finestra principale, mostrata senza il suo Load (selezione della ditta: qui è già aperta),
    ' perché sotto Mono una finestra figlia compare solo in un padre già creato.
    Private Shared Function Principale() As Form
        Dim S As Form = Forma("Start")
        If Not S.Visible Then
            GetType(Form).GetEvent("Load").RemoveEventHandler(S, [Delegate].CreateDelegate(GetType(EventHandler), S, "Start_Load"))
            S.Show()
        End If
        Return S
    End Function

    Private Shared Sub Attende(Secondi As Double)
        Dim Fine As Date = Now.AddSeconds(Secondi)
        Do While Now < Fine
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ' Centri di costo > Elenco (TabellaAllaGriglia): VisGriglia si apre e la griglia mostra le righe.
    <Fact>
    Public Sub CentriDiCosto_Elenco_LaGrigliaMostraLeRighe()
        D.Db.Execute("insert into CdC (Cod, Descrizione) values ('MAG','Magazzino'), ('UFF','Ufficio')", True)
        Dim F As Form = Forma("zCommesse")
        Chiama(Programma.GetType("TalreDor.FunzioniComuni"), "ApreForm", F, Principale(), True, True)
        Chiama(F, "btnVisualizza_Click", F, EventArgs.Empty)
        Attende(0.5)
        Dim G As DataGridView = M(M(Forma("VisGriglia"), "GrigliaMov"), "G1")
        Assert.True(G.Visible)
        Assert.Equal({"MAG Magazzino", "UFF Ufficio"}, G.Rows.Cast(Of DataGridViewRow).Select(Function(R) R.Cells("Cod").Value & " " & R.Cells("Descrizione").Value))
        Forma("VisGriglia").Close()
        F.Close()
        Assert.Empty(D.Errori)
    End Sub

End Class
