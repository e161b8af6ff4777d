Imports System.IO
Imports Xunit
Imports TalreDor.Tests.Ditta

' Le finestre di Start, sulla copia della ditta d'esempio.
Public Class FormeTests
    Implements IClassFixture(Of Ditta)
    Private ReadOnly D As Ditta

    Sub New(D As Ditta)
        Me.D = D
    End Sub

    ' Prodotti > Archivio prodotti, le quattro voci di ImpostazioniVarie (pagine 1, 3, 5), emissione
    ' documenti, clienti e fornitori: si aprono (Load compreso) senza eccezioni.
    <Fact>
    Public Sub FormeConCorpoDelDesigner_SiAprono()
        For Each F As Form In {New TalreDor.zCodiciRiga, New TalreDor.ImpostazioniVarie, New TalreDor.RegFatture, New TalreDor.zzAnagrafiche}
            F.Show()
            If TypeOf F Is TalreDor.ImpostazioniVarie Then
                For Each Pagina In {1, 3, 5} : M(F, "McTab1").ActivatePage(Pagina) : Next
            End If
            F.Close()
            F.Dispose()
        Next
        Assert.Empty(D.Errori)
    End Sub

    ' Ordine cliente di 5 P; distinta P = 2 C1 + 1 S, S = 3 C2. Tutti i livelli: 10 C1 e 15 C2;
    ' il primo livello si ferma al semilavorato S.
    <Fact>
    Public Sub Fabbisogni_OrdineConDistintaBase_EsplodeIComponenti()
        D.Db.Execute("insert into CodiciRiga (Cod, Descrizione, Um, NoMovMag, Fisso) values ('P','Prodotto','NR',0,0), ('S','Semilavorato','NR',0,0), ('C1','Vite','NR',0,0), ('C2','Colla','KG',0,0)", True)
        D.Db.Execute("insert into DB_r (CodPadre, CodFiglio, QuantitaDb, Posi) values ('P','C1',2,1), ('P','S',1,2), ('S','C2',3,1)", True)
        D.Db.Execute("insert into Articoli (Articolo, TipoDoc, Anno, NProt, Est, Dt) values (900001,'C40',2026,1,'','2026-03-01')", True)
        D.Db.Execute("insert into Fatture (Articolo, TipoDoc) values (900001,'C40')", True)
        D.Db.Execute("insert into Fatture_R (Articolo, Posi, Nl, CodiceRiga, Quantita) values (900001,1,900001,'P',5)", True)
        Using F As New TalreDor.Fabbisogni
            Dim Righe = Function(T As DataTable) T.Rows.Cast(Of DataRow).Select(Function(R) R("Codice") & " " & CDec(R("Fabbisogno")).ToString("0.##") & " da ordinare " & CDec(R("DaOrdinare")).ToString("0.##"))
            Assert.Equal({"C1 10 da ordinare 10", "C2 15 da ordinare 15"}, Righe(F.CalcolaFabbisogni(D.Db, #1/1/2026#, #12/31/2026#, True)))
            Assert.Equal({"C1 10 da ordinare 10", "S 5 da ordinare 5"}, Righe(F.CalcolaFabbisogni(D.Db, #1/1/2026#, #12/31/2026#, False)))
        End Using
    End Sub

    ' Da zCodiciCee/zzConti (FunzioniComuni.CeeZbinocolo): la ricerca si apre sul primo codice che
    ' contiene il testo, e il doppio clic lo restituisce al campo.
    <Fact>
    Public Sub VisCee_DoppioClicSulCodiceTrovato_LoRestituisce()
        D.Risposte(GetType(TalreDor.VisCee)) = Sub(F) Chiama(F, "Tw1_NodeMouseDoubleClick", F, New TreeNodeMouseClickEventArgs(M(F, "Tw1").SelectedNode, MouseButtons.Left, 2, 0, 0))
        Dim Campo As New BrariZa.iDatiText With {.zTipo = GetType(String), .Value = "immobilizzazioni mat"}
        Chiama(Programma.GetType("TalreDor.FunzioniComuni"), "CeeZbinocolo", Campo)
        Assert.Equal("1.B.2", Campo.Value)
    End Sub

    ' Chius passa ai due passi le date dell'esercizio scelto (il predefinito, 2026) e del successivo.
    <Fact>
    Public Sub Chius_PassiDiChiusura_RicevonoLeDateDegliEsercizi()
        D.Db.Execute("insert into EserciziContabili (Cod, Descrizione, Dal, Al, Predef) values ('2027','Esercizio 2027','2027-01-01','2027-12-31',0)", True)
        Dim Ricevuti As New List(Of Object)
        D.Risposte(GetType(TalreDor.ChiusuraEconomici1)) = Sub(F)
                                                                Ricevuti.Add(M(F, "DtRegChiusEconomici").Value)
                                                                F.Close()
                                                            End Sub
        D.Risposte(GetType(TalreDor.ChiusuraPatrimoniali1)) = Sub(F)
                                                                   Ricevuti.AddRange({M(F, "DtRegChiusPatrimoniali").Value, M(F, "DtRegApertPatrimoniali").Value, M(F, "CausaleApertura").Value})
                                                                   F.Close()
                                                               End Sub
        Using C As New TalreDor.Chius
            C.Show()
            Chiama(C, "pChiusEconomici_Click", C, EventArgs.Empty)
            Chiama(C, "pChiusAperDefinitiva_Click", C, EventArgs.Empty)
            C.Close()
        End Using
        Assert.Equal(New Object() {#12/31/2026#, #12/31/2026#, #1/1/2027#, "APE"}, Ricevuti)
    End Sub

    ' Un vecchio archivio Access con una tabella (le colonne e le righe del test), letto dai mdbtools
    ' finti che leggono i file accanto all'archivio.
    Private Function VecchioArchivio(Nome As String, Tabella As String, Colonne As String, Righe As String) As String
        Dim Mdb As String = Path.Combine(D.Archivi, Nome & ".mdb")
        Directory.CreateDirectory(Mdb & ".d")
        File.WriteAllText(Mdb, "")
        File.WriteAllText(Mdb & ".d/" & Tabella & ".schema", "CREATE TABLE [" & Tabella & "]" & vbLf & " (" & vbLf & Colonne & vbLf & ");" & vbLf)
        File.WriteAllText(Mdb & ".d/" & Tabella & ".csv", Righe)
        Dim Strumenti As String = Path.Combine(D.Archivi, "mdbtools")
        Directory.CreateDirectory(Strumenti)
        For Each Strumento In {"mdb-tables", "mdb-schema", "mdb-export"}
            File.WriteAllText(Path.Combine(Strumenti, Strumento), "#!/bin/sh" & vbLf & "eval f=\${$(($# - 1))}; eval t=\${$#}" & vbLf &
                              "case $(basename $0) in mdb-tables) cd ""$2.d"" && ls *.csv | sed 's/.csv$//';; mdb-schema) cat ""$f.d/$2.schema"";; mdb-export) cat ""$f.d/$t.csv"";; esac" & vbLf)
        Next
        Process.Start(New ProcessStartInfo("chmod", "+x mdb-tables mdb-schema mdb-export") With {.WorkingDirectory = Strumenti, .UseShellExecute = False}).WaitForExit()
        Environment.SetEnvironmentVariable("PATH", Strumenti & ":" & Environment.GetEnvironmentVariable("PATH"))
        Return Mdb
    End Function

    ' Il passo cespiti dell'importazione da WinCoge: un cespite senza codice, numero di serie,
    ' ubicazione e cespite correlato (Null nel vecchio archivio) si importa con la sua descrizione.
    <Fact>
    Public Sub Importazione_Cespiti_ICampiNullNonFermanoLImportazione()
        Dim Colonne = {"[NCESP] Long Integer", "[DESCRIZIONE] Text (50)", "[CODICE] Text (20)", "[SN] Text (20)", "[USATO] Boolean", "[UBICAZ] Text (20)", "[CESPCORR] Long Integer", "[CAT] Text (10)", "[DAL] DateTime"}
        Dim Mdb As String = VecchioArchivio("cespiti", "Cespiti", String.Join("," & vbLf, Colonne),
                                            "NCESP,DESCRIZIONE,CODICE,SN,USATO,UBICAZ,CESPCORR,CAT,DAL" & vbLf & "7,""Tornio"",,,0,,,""CAT1"",2025-01-01 00:00:00" & vbLf)

        Using F As New TalreDor.zImportazioni, Log As New StreamWriter(Path.Combine(D.Archivi, "cespiti.txt"))
            F.Show()
            Imposta(F, "NomeFileCont32", Mdb)
            Imposta(F, "Fi", Log)
            Chiama(F, "Cespiti")
            F.Close()
        End Using
        Assert.Equal({"0007 Tornio CAT1"}, D.Righe("select cod, descrizione, categoria from Cespiti"))
    End Sub

    ' Il passo clienti dell'importazione da WinCoge (mdbtools finti) con uno sconto Double
    ' nel vecchio archivio: il cliente arriva con lo sconto.
    <Fact>
    Public Sub Importazione_Clienti_CampoDouble_ArrivaLoSconto()
        Dim Mdb As String = VecchioArchivio("vecchiodouble", "ANAGRAFICHE", vbTab & "[COD]" & vbTab & "Text (20)," & vbLf & vbTab & "[CFP]" & vbTab & "Text (2)," & vbLf & vbTab & "[SC1]" & vbTab & "Double",
                                            "COD,CFP,SC1" & vbLf & """C7"",""C"",2.5" & vbLf)

        Using F As New TalreDor.zImportazioni, Log As New StreamWriter(Path.Combine(D.Archivi, "importazionedouble.txt"))
            F.Show()
            Imposta(F, "NomeFileCont32", Mdb)
            Imposta(F, "Fi", Log)
            Chiama(F, "Clienti_e_Fornitori", "C")
            F.Close()
        End Using
        Assert.Equal(2.5D, CDec(D.Db.RicTabN("Anagrafiche", "Sc1", "Cfp", "C", "Cod", "C7")))
    End Sub

    ' Il passo clienti dell'importazione da WinCoge, dal vecchio archivio Access (letto con
    ' mdbtools: qui finti, con le righe del test): solo i clienti, col conto riepilogativo scelto.
    <Fact>
    Public Sub Importazione_Clienti_ImportaSoloIClientiColContoRiepilogativo()
        Dim Mdb As String = VecchioArchivio("vecchio", "ANAGRAFICHE", vbTab & "[COD]" & vbTab & "Text (20)," & vbLf & vbTab & "[CFP]" & vbTab & "Text (2)," & vbLf & vbTab & "[RAGSOC1]" & vbTab & "Text (100)," & vbLf & vbTab & "[CONTO]" & vbTab & "Text (20)",
                                            "COD,CFP,RAGSOC1,CONTO" & vbLf & """C1"",""C"",""Rossi Mario"",""04""" & vbLf & """F1"",""F"",""Bianchi Srl"",""05""" & vbLf)
        D.Db.Execute("insert into Anagrafiche (Cfp, Cod, Descrizione1, ContoRiepCF, Fisso) values ('P','1510','Clienti Italia','C',0)", True)

        Using F As New TalreDor.zImportazioni, Log As New StreamWriter(Path.Combine(D.Archivi, "importazione.txt"))
            F.Show()
            Imposta(F, "NomeFileCont32", Mdb)
            Imposta(F, "Fi", Log)
            Chiama(F, "Clienti_e_Fornitori", "C")
            F.Close()
        End Using
        Dim Rs As New MdbSQL.Recordset
        Rs.Open(D.Db, "select * from Anagrafiche where Cfp<>'P'")
        Assert.Equal("C C1 Rossi Mario 1510 False", Rs.Field("Cfp").Value & " " & Rs.Field("Cod").Value & " " & Rs.Field("RagSoc1").Value & " " & Rs.Field("Conto").Value & " " & Rs.Field("Fisso").Value)
        Rs.MoveNext()
        Assert.True(Rs.NoMatch)
        Rs.Dispose()
    End Sub

    ' Copia della ditta (CopiaRipristinaFrm): lo zip porta anche il backup di MPU, sempre incluso.
    <Fact>
    Public Sub CopiaDitta_LoZipPortaAncheIlBackupMpu()
        Dim Dest As String = Path.Combine(D.Archivi, "Copie")
        Directory.CreateDirectory(Dest)
        Directory.CreateDirectory(Path.Combine(D.Archivi, "TalreDor"))
        Call New GeneralCls.GeneralCls().Backup(D.Nome, Dest)
        Using Z = Ionic.Zip.ZipFile.Read(Directory.GetFiles(Dest).Single())
            Assert.Contains("TalreDor/backup.bak", Z.EntryFileNames)
        End Using
    End Sub
End Class
