Imports Xunit
Imports TalreDor.Tests.Ditta

' I lavori che sotto Mono si fermavano su un controllo di BrariZa o su un evento arrivato in un
' altro momento che sotto .NET (issue 16), sulla copia della ditta d'esempio.
Public Class ControlliMonoTests
    Implements IClassFixture(Of Ditta)
    Private ReadOnly D As Ditta

    Sub New(D As Ditta)
        Me.D = D
    End Sub

    Private Shared Function Forma(Nome As String) As Form
        Return CallByName(Programma.GetType("TalreDor.My.MyProject").GetProperty("Forms", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic).GetValue(Nothing), Nome, CallType.Get)
    End Function

    ' Centri di costo > Visualizza (TabellaAllaGriglia): VisGriglia si apre con le righe nella griglia.
    <Fact>
    Public Sub CentriDiCosto_Visualizza_LaGrigliaMostraLeRighe()
        D.Db.Execute("insert into CdC (Cod, Descrizione) values ('MAG','Magazzino'), ('UFF','Ufficio')", True)
        Dim F As Form = Apre("AnagraficaCentriDiCostoToolStripMenuItem_Click", "zCommesse")
        Assert.Equal("", D.Usa(F, "btnVisualizza_Click", 0))
        Dim G As DataGridView = M(M(Forma("VisGriglia"), "GrigliaMov"), "G1")
        Assert.True(G.Visible)
        Assert.Equal({"MAG Magazzino", "UFF Ufficio"}, G.Rows.Cast(Of DataGridViewRow).Select(Function(R) R.Cells("Cod").Value & " " & R.Cells("Descrizione").Value))
        Forma("VisGriglia").Close()
        F.Close()
        Assert.Empty(D.Errori)
    End Sub

End Class
