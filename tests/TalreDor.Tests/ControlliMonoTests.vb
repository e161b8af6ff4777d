Imports Xunit
Imports TalreDor.Tests.Ditta

' I lavori che sotto Mono si fermavano su un controllo di BrariZa o su un evento arrivato in un
' altro momento che sotto .NET, sulla copia della ditta d'esempio.
Public Class ControlliMonoTests
    Implements IClassFixture(Of Ditta), IDisposable
    Private ReadOnly D As Ditta

    Sub New(D As Ditta)
        Me.D = D
    End Sub

    ' VisGriglia e la CU riducono il pannello di sinistra di Start: dopo ogni test torna largo.
    Public Sub Dispose() Implements IDisposable.Dispose
        If M(Principale(), "Ingrandisci").Visible Then Chiama(Principale(), "Ingrandisci_Click", Nothing, EventArgs.Empty)
    End Sub

    Private Shared Function Forma(Nome As String) As Form
        Return CallByName(Programma.GetType("TalreDor.My.MyProject").GetProperty("Forms", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic).GetValue(Nothing), Nome, CallType.Get)
    End Function

    ' Emissione fatture, nuovo documento: la pagina del documento si apre e si disegna, e i messaggi
    ' finiscono. Con le etichette di BrariZa che si ridisegnano di continuo DoEvents non torna più
    ' (il test non finisce: lo ferma il tempo massimo di tests/run).
    <Fact>
    Public Sub EmissioneFatture_NuovoDocumento_SiDisegnaESiFerma()
        D.Db.Execute("insert into Anagrafiche (Cfp, Cod, Descrizione1, ContoRiepCF, Conto, Fisso) values ('P','02.05','Iva vendite','P','',0)", True)
        D.Db.Execute("update RegistriIva set contoIva='02.05' where Cod='V1'", True)
        D.Risposte(GetType(BrariZa.FrmMsgBox)) = Sub(X) X.Close()
        Dim F As Form = Apre("EmissioneFattureToolStripMenuItem1_Click", "RegFatture")
        Assert.Equal("", D.Usa(F, "PNuovo_Click", 0))
        Assert.Equal("TabInserimentoDati", CType(M(F, "TabControl1"), BrariZa.McTab).SelectedPage.Name)
        Dim Fine As Date = Now.AddSeconds(2)
        Do While Now < Fine
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        F.Close()
        Assert.Empty(D.Errori)
    End Sub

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

    ' Prima nota: una registrazione di due righe (Cassa in dare, Vendite in avere); dopo ogni riga la
    ' griglia si ricostruisce e le mostra tutte, poi la registrazione si salva. All'apertura l'anno
    ' proposto c'è già quando il fuoco si sposta (sotto Mono già nel Load): nessun avviso.
    <Fact>
    Public Sub PrimaNota_DueRighe_LaGrigliaLeMostraESiSalvano()
        D.Db.Execute("insert into Anagrafiche (Cfp, Cod, Descrizione1, ContoRiepCF, Conto, Fisso) values ('P','01.01','Cassa','P','',0), ('P','04.01','Vendite','P','',0)", True)
        D.Db.Execute("insert into CausaliArt (Cod, Descrizione, AntA, AntD, AutoPrimaNota, Fisso, RegPreImp, Ripete, RegimeDiCassa) values ('GC','Giroconto',0,0,0,0,0,0,'')", True)
        D.AnnotaFrmMsgBox()
        D.Messaggi.Clear()
        Dim F As Form = Apre("RegistrazioniNonIvascrittureVariePrimaNotaToolStripMenuItem_Click", "RegistrazioniPrimaNota")
        Assert.DoesNotContain(D.Messaggi, Function(T) T.StartsWith("Anno"))
        Dim G As DataGridView = M(M(F, "GrigliaRigheMov"), "G1")
        Assert.Equal("", D.Usa(F, "PNuovo_Click", 0, "CausaleArt", "GC", "Descrizione", "Versamento"))
        Assert.Equal("", D.Usa(F, "pNuovaRiga_Click", 0, "ContoR1", "01.01", "ImpoDare", 100D, "PConfermaRiga_Click", 0))
        Assert.Equal("", D.Usa(F, "pNuovaRiga_Click", 0, "ContoR1", "04.01", "ImpoAvere", 100D, "PConfermaRiga_Click", 0))
        Assert.True(G.Visible)
        Assert.Equal(2, G.Rows.Count)
        Assert.StartsWith("Salvata registrazione", D.Usa(F, "PConferma_Click", 0))
        F.Close()
        Assert.Equal({"P 01.01 100,00 0,00", "P 04.01 0,00 100,00"}, D.Righe("select cfp, conto, impodare, impoavere from Movimenti order by posi"))
        Assert.Empty(D.Errori)
    End Sub

    ' Nuova CU, dal menu e dal pulsante delle ritenute della prima nota: si apre senza errori, e il
    ' conto banca della pagina F24 (non scelta) mostra il nome letto dalla ditta. Il file della CU
    ' resta dietro la licenza.
    <Fact>
    Public Sub NuovaCU_SiApreDalMenuEDallaPrimaNota()
        D.Db.Execute("insert into Anagrafiche (Cfp, Cod, Descrizione1, ContoRiepCF, Conto, Fisso) values ('P','02.10','Banca Intesa','P','',0)", True)
        D.Db.Execute("insert into INIfile (Sezione, Nome, Valore) values ('CertifNewCU','Banca','02.10')", True)
        D.Risposte(GetType(BrariZa.FrmMsgBox)) = Sub(X) X.Close()
        Dim F As Form = Apre("NuovaCUToolStripMenuItem_Click", "CertifNewCU")
        Assert.Equal("Banca Intesa", M(F, "ContoBancaCertifNewCU").Controls("Label2").Text)
        Dim P As Form = Apre("RegistrazioniNonIvascrittureVariePrimaNotaToolStripMenuItem_Click", "RegistrazioniPrimaNota")
        D.Usa(P, "Button2_Click", 0)
        Assert.True(CType(M(Forma("CertifNewCU"), "OptF24"), RadioButton).Checked)
        Forma("CertifNewCU").Close()
        P.Close()
        Assert.Empty(D.Errori)
    End Sub

    ' Disposizioni incasso RiBa: si apre senza errori, con la RiBa (scelta da Mono al fuoco) già
    ' sulla banca delle impostazioni e la distinta successiva all'ultima. Il file resta dietro la
    ' licenza.
    <Fact>
    Public Sub RiBa_SiApreConLaBancaDelleImpostazioni()
        D.Db.Execute("insert into Banche (Cod, Descrizione, Iban, CODsia, NUltDistRiba, NUltDistBonif, Conto, Fisso) values ('B1','Banca Prova','','A1234',4,0,'',0)", True)
        D.Db.Execute("insert into INIfile (Sezione, Nome, Valore) values ('WinRiba','BancaRiba','B1')", True)
        Dim F As Form = Apre("DisposizioneIncassoRibaToolStripMenuItem_Click", "WinRibaNew")
        Assert.True(CType(M(F, "OptRiba"), RadioButton).Checked)
        Assert.Equal("B1 5", M(F, "Banca").Value & " " & M(F, "nDistinta").Value)
        F.Close()
        Assert.Empty(D.Errori)
    End Sub

    ' Emissione fatture ingrandita dentro Start prende l'area della finestra principale e resta
    ' ferma. Con AutoSizeMode GrowAndShrink (e l'AutoSize di ApreForm) Mono la riportava alla misura
    ' del contenuto a ogni Layout e la ingrandiva di nuovo, senza fine: oltre 50 volte torna normale.
    <Fact>
    Public Sub EmissioneFatture_Ingrandita_SiFerma()
        D.Risposte(GetType(BrariZa.FrmMsgBox)) = Sub(X) X.Close()
        Dim F As Form = Apre("EmissioneFattureToolStripMenuItem1_Click", "RegFatture")
        Dim N As Integer
        AddHandler F.SizeChanged, Sub()
                                      N += 1
                                      If N > 50 Then F.WindowState = FormWindowState.Normal
                                  End Sub
        F.WindowState = FormWindowState.Maximized
        Dim Fine As Date = Now.AddSeconds(1)
        Do While Now < Fine
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Assert.Equal(FormWindowState.Maximized, F.WindowState)
        Assert.InRange(N, 1, 5)
        F.WindowState = FormWindowState.Normal
        F.Close()
        Assert.Empty(D.Errori)
    End Sub

End Class
