Imports Xunit
Imports TalreDor.Tests.Ditta

' Le finestre sulla copia della ditta d'esempio: tabelle, viste, colonne e tipi di
' Backup.bak come li usa il codice. Una stampa legge le sue righe, un salvataggio le scrive.
Public Class SchemaTests
    Implements IClassFixture(Of Ditta)
    Private ReadOnly D As Ditta

    Sub New(D As Ditta)
        Me.D = D
    End Sub

    ' Apre la finestra, imposta i campi, preme il pulsante e restituisce i valori che il report ha
    ' letto: le righe dell'anteprima di stampa (modale o no) o della griglia VisGriglia.
    Private Function Stampa(F As Form, Pulsante As String, ParamArray Campi() As Object) As String
        Dim Testo As String = Nothing
        Dim Prima = Application.OpenForms.OfType(Of MpuRe2.FrmAnteprima).ToArray
        Dim Legge = Sub(A As Form)
                        If Prima.Contains(A) Then Exit Sub
                        If Testo Is Nothing Then Testo = String.Join("|", CType(M(A, "Ds"), DataSet).Tables.Cast(Of DataTable).SelectMany(Function(T) T.Rows.Cast(Of DataRow)).SelectMany(Function(R) R.ItemArray))
                        If Not A.IsDisposed Then A.Close()
                    End Sub
        D.Risposte(GetType(MpuRe2.FrmAnteprima)) = Legge
        Dim Moduli = Programma.GetType("TalreDor.My.MyProject").GetProperty("Forms", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing)
        Moduli.GetType().GetProperty("VisGriglia").SetValue(Moduli, Nothing) ' la griglia d'un test di prima
        F.Show()
        For i = 0 To Campi.Length - 1 Step 2
            M(F, Campi(i)).Value = Campi(i + 1)
        Next
        Chiama(F, Pulsante, F, EventArgs.Empty)
        D.Risposte.TryRemove(GetType(MpuRe2.FrmAnteprima), Nothing)
        For Each A In Application.OpenForms.OfType(Of MpuRe2.FrmAnteprima).Except(Prima).ToArray
            Legge(A)
        Next
        Dim G As Form = M(Moduli, "VisGriglia")
        Dim Griglia As BrariZa.GrigliaX = M(G, "GrigliaMov")
        If Griglia.ZRecordSource <> "" Then
            Testo = String.Join("|", Griglia.G1.Rows.Cast(Of DataGridViewRow).SelectMany(Function(R) R.Cells.Cast(Of DataGridViewCell).Select(Function(C) C.Value)))
            G.Close()
        End If
        F.Close()
        Assert.Empty(D.Errori)
        Return Testo
    End Function

    ' Una fattura al cliente C77 col numero e la data del documento, con la sua scadenza: partitari,
    ' elenco scritture contabili, scadenze ed estratto conto li stampano (viste con NDoc e DtDoc).
    <Fact>
    Public Sub Stampe_RegistrazioneConDocumento_MostranoNumeroDocumento()
        D.Db.Execute("insert into Anagrafiche (Cfp, Cod, Descrizione1, RagSoc1) values ('P','1010','Banca','Banca'), ('C','C77','Cliente','Cliente Srl')", True)
        D.Db.Execute("insert into Articoli (Articolo, Anno, Dt, NProt, Est, Riva, CausaleArt, Descrizione, NDoc, DtDoc, Cfp, Conto, TotDaPagare) values (900101, 2026, '2026-02-15', 5, '', '', '', 'Vendita', 'FT77', '2026-02-10', 'C', 'C77', 100)", True)
        D.Db.Execute("insert into Movimenti (Articolo, Anno, Posi, Cfp, Conto, ImpoDare, ImpoAvere, Descrizione, TipoRiga) values (900101, 2026, 1, 'P', '1010', 100, 0, 'incasso', 0)", True)
        D.Db.Execute("insert into Scadenze (Articolo, Anno, Posi, Nl, CFP, Conto, DataScad, Importo, Saldo, AP, Tipo) values (900101, 2026, 1, 900101, 'C', 'C77', '2026-03-31', 100, 0, 'A', '')", True)
        Assert.Contains("N.doc. FT77", Stampa(New TalreDor.StMovxConto, "pStampa_Click", "DaConto", "1010", "AaConto", "1010"))
        Assert.Contains("N.doc. FT77", Stampa(New TalreDor.StArticoli, "ConfermaStampaNuovo_Click"))
        Assert.Contains("N.doc. FT77", Stampa(New TalreDor.StScadxConto, "pStampaScadPerConto_Click", "DaConto", "C77", "AaConto", "C77"))
        Assert.Contains("FT77", Stampa(New TalreDor.StEstrattoConto, "pStampaScadPerConto_Click", "DaConto", "C77", "AaConto", "C77"))
    End Sub

    ' Estratto conto con "Tutto": la fattura del cliente C81 senza scadenze, pagata 50 con 2 di
    ' arrotondamento, è nella stampa con 100 da pagare, 52 pagati e 48 ancora da pagare.
    <Fact>
    Public Sub EstrattoConto_Tutto_HaLaFatturaSenzaScadenze()
        D.Db.Execute("insert into Anagrafiche (Cfp, Cod, Descrizione1, RagSoc1) values ('C','C81','Cliente','Cliente Sas')", True)
        D.Db.Execute("insert into Articoli (Articolo, Anno, Dt, NProt, Est, Riva, CausaleArt, Descrizione, NDoc, DtDoc, Cfp, Conto, TotDaPagare, NotaVar) values (900181, 2026, '2026-02-20', 81, '', 'V1', '', 'Vendita', 'FT81', '2026-02-20', 'C', 'C81', 100, '')", True)
        D.Db.Execute("insert into Pagamenti (Anno, Articolo, ArticoloFattPagata, ImportoPagato, Arrot, Posi) values (2026, 900182, 900181, 50, 2, 1)", True)
        Assert.Contains("100,00|52,00|48,00", Stampa(New TalreDor.StEstrattoConto, "pStampaScadPerConto_Click", "DaConto", "C81", "AaConto", "C81", "DaData", #1/1/2026#, "AaData", #12/31/2026#))
    End Sub

    ' Un Ddt al cliente C78 col prodotto PX: dettaglio movimentazione per prodotto e giornale
    ' di magazzino (estremi del documento dalla vista), elenco prodotti (TmpGrElencoProdottiNew) e
    ' movimenti per tipo documento (il magazzino in TmpGrMovimentiPerTipoDoc).
    <Fact>
    Public Sub Magazzino_DdtDelProdotto_StampeEGriglieLoLeggono()
        D.Db.Execute("insert into Anagrafiche (Cfp, Cod, Descrizione1, RagSoc1) values ('C','C78','Cliente','Cliente Spa')", True)
        D.Db.Execute("insert into CodiciRiga (Cod, Descrizione, Um, NoMovMag, Fisso) values ('PX','Vite','NR',0,0)", True)
        D.Db.Execute("insert into Articoli (Articolo, Anno, Dt, NProt, Est, Riva, TipoDoc, NDoc, DtDoc, Cfp, Conto) values (900102, 2026, '2026-03-01', 9, '', '', 'C31', 'DDT9', '2026-03-01', 'C', 'C78')", True)
        D.Db.Execute("insert into Fatture (Articolo, Anno, TipoDoc, Nprot, Est, Mag) values (900102, 2026, 'C31', 9, '', 'M2')", True)
        D.Db.Execute("insert into Fatture_R (Articolo, Anno, Posi, Nl, TipoDoc, CodiceRiga, Descrizione, Um, Quantita, Prezzo, Importo, CS) values (900102, 2026, 1, 900102, 'C31', 'PX', 'Vite', 'NR', 3, 2, 6, 'S')", True)
        Assert.Contains("DDT9", Stampa(New TalreDor.MovimentiPerProdotto, "pVisualizzaSuGriglia_Click", "DaProdotto", "PX", "AaProdotto", "PX"))
        Assert.Contains("DDT9", Stampa(New TalreDor.StGiornaleMag, "ConfermaStampaCompattaNuovo_Click"))
        Assert.Contains("PX", Stampa(New TalreDor.ElencoProdotti, "pVisualizzaSuGrigliaNew_Click", "DaProdotto", "PX", "AaProdotto", "PX"))
        Assert.Contains("DDT9", Stampa(New TalreDor.StMovimentiPerTipoDocTest, "pVisualizzaSuGrigliaNuovo_Click", "TipoDocX", "C31"))
    End Sub

    ' Una nota di credito (NotaVar 1) al cliente C841: nei movimenti per tipo documento l'importo
    ' rimanente della riga ha il segno negativo dell'importo (-6,00), non il segno applicato due volte.
    <Fact>
    Public Sub MovimentiPerTipoDoc_NotaDiCredito_RimanenzaNegativa()
        D.Db.Execute("insert into Articoli (Articolo, Anno, Dt, NProt, Est, Riva, TipoDoc, NDoc, DtDoc, Cfp, Conto, NotaVar) values (900841, 2026, '2026-03-02', 841, '', '', 'C21', 'NC841', '2026-03-02', 'C', 'C841', '1')", True)
        D.Db.Execute("insert into Fatture (Articolo, Anno, TipoDoc, Nprot, Est, NotaVar) values (900841, 2026, 'C21', 841, '', '1')", True)
        D.Db.Execute("insert into Fatture_R (Articolo, Anno, Posi, Nl, TipoDoc, CodiceRiga, Descrizione, Um, Quantita, Prezzo, Importo, CS) values (900841, 2026, 1, 900841, 'C21', 'PX', 'Vite', 'NR', 3, 2, 6, 'S')", True)
        Assert.Contains("|-6,00|0,00|-6,00|", Stampa(New TalreDor.StMovimentiPerTipoDocTest, "pVisualizzaSuGrigliaNuovo_Click", "TipoDocX", "C21", "SiaCliCheFor", False, "CFP", "C", "DaConto", "C841", "AaConto", ""))
    End Sub

    ' Movimenti per tipo documento letti per righe, senza il dettaglio delle righe: il Ddt DDT851 al
    ' cliente C851, con una riga da 7,35, mostra il suo importo (e il totale), non solo le intestazioni.
    <Fact>
    Public Sub MovimentiPerTipoDoc_PerRigheSenzaDettaglio_MostraLImporto()
        D.Db.Execute("insert into Articoli (Articolo, Anno, Dt, NProt, Est, Riva, TipoDoc, NDoc, DtDoc, Cfp, Conto, NotaVar) values (900851, 2026, '2026-03-05', 851, '', '', 'C31', 'DDT851', '2026-03-05', 'C', 'C851', '')", True)
        D.Db.Execute("insert into Fatture (Articolo, Anno, TipoDoc, Nprot, Est) values (900851, 2026, 'C31', 851, '')", True)
        D.Db.Execute("insert into Fatture_R (Articolo, Anno, Posi, Nl, TipoDoc, CodiceRiga, Descrizione, Um, Quantita, Prezzo, Importo, CS) values (900851, 2026, 1, 900851, 'C31', 'PX', 'Vite', 'NR', 3, 2.45, 7.35, 'S')", True)
        Dim F As New TalreDor.StMovimentiPerTipoDoc
        AddHandler F.Load, Sub() CType(M(F, "OptNoDettaglio"), RadioButton).Checked = True
        Assert.Contains("|7,35|", Stampa(F, "pVisualizzaSuGriglia_Click", "AnnoX", 2026, "DaData", #1/1/2026#, "AaData", #12/31/2026#, "TipoDocX", "C31", "CFP", "C", "DaConto", "C851", "AaConto", ""))
    End Sub

    ' Situazione ordini senza tipo documento: l'ordine cliente OC842 (10 pezzi) con il Ddt che ne
    ' consegna 4 mostra consegnati 4 e da consegnare 6 (da OrdiniScaricati, per la tipologia della riga).
    <Fact>
    Public Sub SituazioneOrdini_SenzaTipoDocumento_LeggeIlConsegnato()
        D.Db.Execute("insert into Articoli (Articolo, Anno, Dt, NProt, Est, Riva, TipoDoc, NDoc, DtDoc, Cfp, Conto, NotaVar) values (900842, 2026, '2026-06-10', 842, '', '', 'C40', 'OC842', '2026-06-10', 'C', 'C842', ''), (900843, 2026, '2026-06-20', 843, '', '', 'C31', 'DDT843', '2026-06-20', 'C', 'C842', '')", True)
        D.Db.Execute("insert into Fatture (Articolo, Anno, TipoDoc, Nprot, Est) values (900842, 2026, 'C40', 842, ''), (900843, 2026, 'C31', 843, '')", True)
        D.Db.Execute("insert into Fatture_R (Articolo, Anno, Posi, Nl, TipoDoc, CodiceRiga, Descrizione, Um, Quantita, Prezzo, Importo, CS, Escludo, DtConsPrev, NlOrdFat, SaldoOrd) values (900842, 2026, 1, 900842, 'C40', 'PO', 'Bulloni', 'NR', 10, 1, 10, '', 0, '2026-07-01', 0, 0), (900843, 2026, 1, 900843, 'C31', 'PO', 'Bulloni', 'NR', 4, 1, 4, 'S', 0, '2026-07-01', 900842, 0)", True)
        Assert.Contains("10,00000|4,00000|6,00000", Stampa(New TalreDor.StuazioneOrdini, "pVisualizzaSuGriglia_Click", "TipoDocX", "", "CFP", "C", "DaConto", "C842", "AaConto", "", "DaProdotto", "PO", "AaProdotto", "PO",
                                                            "DaData", #1/1/2026#, "AaData", #12/31/2026#, "DaDtConsPrev", #1/1/2026#, "AaDtConsPrev", #12/31/2026#))
    End Sub

    ' Una fattura di vendita da 100050,00 sul registro VT e il suo incasso sui conti 01.001 e 02.001:
    ' registri IVA (protocolli interi in TmpStUnico), elenco fatture per cliente e per mese (dt e Riva
    ' non ambigui), bilancio a sezioni contrapposte (saldi decimali in TmpBil) e confronto costi e
    ' ricavi (PatRecon in TmpGrConfCostiRicavi).
    <Fact>
    Public Sub Iva_FatturaGrande_RegistriElenchiEBilancio()
        D.Db.Execute("insert into RegistriIva (Cod, Descrizione, Tipo, Cfp, Fisso, Predef) values ('VT','Vendite test','01','C',0,0)", True)
        D.Db.Execute("insert into Anagrafiche (Cfp, Cod, Descrizione1, RagSoc1, ContoRiepCF, PatrEcon) values ('C','C79','Cliente','Cliente Snc','',''), ('P','01.001','Cassa','Cassa','P','P'), ('P','02.001','Debiti','Debiti','P','P'), ('P','04.100','Vendite','Vendite','P','E')", True)
        D.Db.Execute("insert into Articoli (Articolo, Anno, Dt, NProt, Est, Riva, CausaleArt, Descrizione, NDoc, DtDoc, Cfp, Conto, TotDaPagare, NotaVar) values (900103, 2026, '2026-01-20', 1, '', 'VT', '', 'Vendita', 'FV1', '2026-01-20', 'C', 'C79', 122061, ''), (900104, 2026, '2026-01-21', 0, '', '', '', 'Giroconto', '', '2026-01-21', '', '', 0, '')", True)
        D.Db.Execute("insert into MovIva (Articolo, Anno, Posi, CodIva, Imponibile, Iva, Ivaind, TotLordo) values (900103, 2026, 1, '22', 100050, 22011, 0, 122061)", True)
        D.Db.Execute("insert into Movimenti (Articolo, Anno, Posi, Cfp, Conto, ImpoDare, ImpoAvere, TipoRiga) values (900104, 2026, 1, 'P', '01.001', 100050, 0, 0), (900104, 2026, 2, 'P', '02.001', 0, 99550, 0), (900104, 2026, 3, 'P', '04.100', 0, 500, 0)", True)
        Dim Registri As New TalreDor.StRegistriIvaN
        Registri.Show()
        M(Registri, "MeseTrim").Value = "01"
        Chiama(Registri, "MeseTrim_Trovato", 0L, "", "")
        Assert.Contains("FV1", Stampa(Registri, "Conferma_Click"))
        Assert.Contains("FV1", Stampa(New TalreDor.StElencoFatturexcConto, "pElencoFattureSuGriglia_Click", "DaConto", "C79", "AaConto", "C79"))
        Assert.Contains("100050,00", Stampa(New TalreDor.StElencoFatturexMese, "pElencoFattureSuGriglia2_Click", "DaConto", "C79", "AaConto", "C79"))
        Assert.Contains("100050,00", Stampa(New TalreDor.StBilSezContrap, "ConfermaStampa_Click"))
        Dim Confronto As New TalreDor.ConfrCostiRicavi
        Confronto.Show()
        Chiama(Confronto, "EsercizioContabileX1_Trovato", 0L, "", "")
        Chiama(Confronto, "EsercizioContabileX2_Trovato", 0L, "", "")
        Assert.Contains("04.100", Stampa(Confronto, "pVisualizzaSuGriglia_Click"))
    End Sub

    ' Archivi: un porto nuovo (WPORTO con Predef e Fisso) e un codice IVA nuovo (Detraibile numerico) si
    ' salvano; l'elenco degli ordini settimanali legge i giorni dalla vista zOrdSett_r.
    <Fact>
    Public Sub Archivi_PortoECodiceIva_SiSalvano_OrdiniSettimanaliSiVedono()
        Using F As New TalreDor.zPorto
            F.Show()
            Chiama(F, "PNuovo_Click", F, EventArgs.Empty)
            M(F, "Cod").Value = "FR"
            M(F, "Descrizione").Value = "Franco"
            Chiama(F, "PConferma_Click", F, EventArgs.Empty)
            F.Close()
        End Using
        Using F As New TalreDor.zCodiciIva
            F.Show()
            Chiama(F, "PNuovo_Click", F, EventArgs.Empty)
            M(F, "Cod").Value = "X5"
            M(F, "Descrizione").Value = "Iva 5%"
            M(F, "Perc").Value = 5D
            Chiama(F, "PConferma_Click", F, EventArgs.Empty)
            F.Close()
        End Using
        Assert.Equal(2, CInt(D.Db.RicTabN("WPorto", "count(*)", "Cod", "FR")) + CInt(D.Db.RicTabN("CodiciIva", "count(*)", "Cod", "X5", "Detraibile", 0D)))
        D.Db.Execute("insert into OrdSett_r (Cfp, Conto, CodDest, Posi, CodiceRiga, Qt1, Ckt1, Qd1) values ('C','C80','',1,'PX',4,-1,7)", True)
        Using F As New TalreDor.zOrdiniSettimanali
            F.Show()
            Chiama(F, "pVisualizza_Click", F, EventArgs.Empty)
            Assert.Equal("CC80|PX|7,00000|True|4,00000", String.Join("|", CType(M(F, "GrigliaOrdSet_r"), BrariZa.GrigliaX).G1.Rows(0).Cells.Cast(Of DataGridViewCell).Select(Function(C) C.Value).Where(Function(V) V IsNot DBNull.Value AndAlso V.ToString <> "" AndAlso V.ToString <> "0,00000" AndAlso V.ToString <> "False").Take(5)))
            F.Close()
        End Using
        Assert.Empty(D.Errori)
    End Sub

    ' Il cespite CE1 con costo e quota 2025: la scheda di ammortamento dell'archivio (TmpSkCesp, anno
    ' in testo e importi decimali) e il registro beni ammortizzabili (TmpGrSkCespPerStampa).
    <Fact>
    Public Sub Cespiti_SchedaERegistro_LeggonoCostoEQuota()
        D.Db.Execute("insert into CategorieCespiti (Cod, Descrizione, Perc, Fisso) values ('CAT1','Macchine',20,0)", True)
        D.Db.Execute("insert into Cespiti (Cod, Descrizione, Categoria, DataEntrInFunz, Costo, UltAnno, AmmCompl, Dismesso, NoAmm, Fisso) values ('CE1','Tornio','CAT1','2025-01-01',1000,2025,0,0,0,0)", True)
        D.Db.Execute("insert into MovCesp_R (Cod, AnnoRiga, Causale, Posi, Importo, ImportoAgFisc, Perc) values ('CE1',2025,'100',1,1000,0,0), ('CE1',2025,'400',2,200,0,20)", True)
        Using F As New TalreDor.zCespiti
            F.Show()
            M(F, "Rt1").Value = "CE1"
            Chiama(F, "PApri_Click", F, EventArgs.Empty)
            Assert.Contains("totali anno 2025|1000,00|0,00|0,00|0,00|200,00|200,00|800,00", String.Join("|", CType(M(F, "GrigliaSkCesp"), BrariZa.GrigliaX).G1.Rows.Cast(Of DataGridViewRow).SelectMany(Function(R) R.Cells.Cast(Of DataGridViewCell).Select(Function(C) C.Value.ToString.Trim))))
            F.Close()
        End Using
        Assert.Contains("CE1 Tornio", Stampa(New TalreDor.StCespiti, "ConfermaStampa_Click"))
    End Sub

    ' Il cespite CE2 (costo 1000, quota 2025 di 200) ha due dismissioni parziali nel 2026, ognuna di
    ' costo storico 100 e fondo 20: nella griglia il totale 2026 ha fondo 160 e residuo 640 (costo 800).
    <Fact>
    Public Sub Cespiti_DueDismissioniParziali_TolgonoEntrambiIlCosto()
        D.Db.Execute("insert into CategorieCespiti (Cod, Descrizione, Perc, Fisso) values ('CAT2','Attrezzi',20,0)", True)
        D.Db.Execute("insert into Cespiti (Cod, Descrizione, Categoria, DataEntrInFunz, Costo, UltAnno, AmmCompl, Dismesso, NoAmm, Fisso) values ('CE2','Trapano','CAT2','2025-01-01',1000,2026,0,0,0,0)", True)
        D.Db.Execute("insert into MovCesp_R (Cod, AnnoRiga, Causale, Posi, Importo, ImportoAgFisc, Perc, StornoCostoStorico, StornoFondoDismParz) values ('CE2',2025,'100',1,1000,0,0,0,0), ('CE2',2025,'400',2,200,0,20,0,0), ('CE2',2026,'300',3,90,0,0,100,20), ('CE2',2026,'300',4,90,0,0,100,20)", True)
        Assert.Contains("totali anno 2026|160,00|0,00|0,00|False|0|0,00|640,00", Stampa(New TalreDor.StCespiti, "pVisualizza_Click", "SoloCespite", "CE2"))
    End Sub

    ' Il cespite CE3 di costo 1000 con due dismissioni parziali nel 2026 (storno del costo 200 e
    ' 300): il costo perde entrambi gli storni.
    <Fact>
    Public Sub Cespiti_DueDismissioniParzialiNelloStessoAnno_StornanoEntrambeIlCosto()
        D.Db.Execute("insert into Cespiti (Cod, Descrizione, Categoria, DataEntrInFunz, Costo, UltAnno, AmmCompl, Dismesso, NoAmm, Fisso) values ('CE3','Pressa','','2025-01-01',1000,2025,0,0,0,0)", True)
        D.Db.Execute("insert into MovCesp_R (Cod, AnnoRiga, Causale, Posi, Importo, ImportoAgFisc, Perc, StornoCostoStorico, StornoFondoDismParz) values ('CE3',2025,'100',1,1000,0,0,0,0), ('CE3',2026,'300',2,0,0,0,200,0), ('CE3',2026,'300',3,0,0,0,300,0)", True)
        Dim Costo As Decimal
        Using F As New TalreDor.zCespiti
            F.Show()
            M(F, "Rt1").Value = "CE3"
            Chiama(F, "PApri_Click", F, EventArgs.Empty)
            Costo = M(F, "Costo").Value
            F.Close()
        End Using
        Assert.Equal(500D, Costo)
    End Sub

    ' Fatturazione automatica dei Ddt dei clienti da Dal al 30/04/2026 (Opzione: OptSimulata o
    ' OptDefinitiva), chiudendo le anteprime che apre.
    Private Sub FatturaIDdt(Dal As Date, Opzione As String)
        Using F As New TalreDor.RegFatture
            F.Show()
            For Each C In {"DdtDal", "DdtFinoAl", "DtFatture"}
                M(F, C).Value = If(C = "DdtDal", Dal, #4/30/2026#)
            Next
            M(F, "SoloCFP").Value = "C"
            M(F, Opzione).Checked = True
            D.Risposte(GetType(MpuRe2.FrmAnteprima)) = Sub(A) A.Close()
            Chiama(F, "pConfermaFatturazAutom_Click", F, EventArgs.Empty)
            For Each A In Application.OpenForms.OfType(Of MpuRe2.FrmAnteprima).ToArray : A.Close() : Next
            F.Close()
        End Using
    End Sub

    ' Fatturazione automatica dei Ddt emessi (simulata): il Ddt DDT5 del cliente C81 diventa una
    ' fattura (CFP e conto non ambigui tra Fatture e Articoli).
    <Fact>
    Public Sub FatturazioneAutomatica_DdtEmesso_DiventaFattura()
        D.Db.Execute("insert into Anagrafiche (Cfp, Cod, Descrizione1, RagSoc1, CfpFatture, ContropFatture) values ('C','C81','Cliente','Cliente Sas','P','04.001'), ('P','05.001','Iva vendite','Iva vendite','',''), ('P','04.001','Ricavi','Ricavi','','')", True)
        D.Db.Execute("insert into CausaliArt (Cod, Descrizione, Fisso) values ('FV','Fattura vendita',0)", True)
        D.Db.Execute("insert into RegistriIva (Cod, Descrizione, Tipo, Cfp, ContoIva, CausaleArt, NFatAuto, Fisso, Predef) values ('VF','Vendite fatture','01','C','05.001','FV',-1,0,0)", True)
        D.Db.Execute("update TipiFatture set Riva='VF' where Cod='C21'", True)
        D.Db.Execute("insert into CodiciRiga (Cod, Descrizione, Um, NoMovMag, Fisso) values ('PY','Dado','NR',0,0)", True)
        D.Db.Execute("insert into Articoli (Articolo, Anno, Dt, NProt, Est, Riva, TipoDoc, NDoc, DtDoc, Cfp, Conto, Pagamento) values (900105, 2026, '2026-04-01', 5, '', '', 'C31', 'DDT5', '2026-04-01', 'C', 'C81', '')", True)
        D.Db.Execute("insert into Fatture (Articolo, Anno, TipoDoc, Nprot, Est, Fatturo, CodDest) values (900105, 2026, 'C31', 5, '', -1, '')", True)
        D.Db.Execute("insert into Fatture_R (Articolo, Anno, Posi, Nl, TipoDoc, CodiceRiga, Descrizione, Um, Quantita, Prezzo, Importo, CodIva, CS, Escludo, Cfp, Conto) values (900105, 2026, 1, 900105, 'C31', 'PY', 'Dado', 'NR', 2, 10, 20, '22', 'S', 0, 'P', '04.001')", True)
        FatturaIDdt(#1/1/2026#, "OptSimulata")
        Assert.Contains(D.Messaggi, Function(T) T.StartsWith("Fatturazione simulata eseguita"))
        Assert.Empty(D.Errori)
    End Sub

    ' Fatturazione automatica definitiva del Ddt DDT6: la riga descrittiva del riferimento al Ddt (senza
    ' conto né importo) porta numero e data del Ddt (letti da Articoli), e non dà una contropartita
    ' vuota, che la stampa dei registri IVA non troverebbe.
    <Fact>
    Public Sub FatturazioneAutomatica_Definitiva_NessunaContropartitaVuota()
        D.Db.Execute("insert into Anagrafiche (Cfp, Cod, Descrizione1, RagSoc1) values ('C','C85','Cliente','Cliente Sas'), ('P','05.003','Iva vendite','Iva vendite'), ('P','04.003','Ricavi','Ricavi')", True)
        D.Db.Execute("insert into CausaliArt (Cod, Descrizione, Fisso) values ('FD','Fattura differita',0)", True)
        D.Db.Execute("update RegistriIva set ContoIva='05.003', CausaleArt='FD', NFatAuto=-1 where Cod='V1'", True)
        D.Db.Execute("insert into Articoli (Articolo, Anno, Dt, NProt, Est, Riva, TipoDoc, NDoc, DtDoc, Cfp, Conto, Pagamento) values (900109, 2026, '2026-04-02', 6, '', '', 'C31', 'DDT6', '2026-04-02', 'C', 'C85', '')", True)
        D.Db.Execute("insert into Fatture (Articolo, Anno, TipoDoc, Nprot, Est, Fatturo, CodDest) values (900109, 2026, 'C31', 6, '', -1, '')", True)
        D.Db.Execute("insert into Fatture_R (Articolo, Anno, Posi, Nl, TipoDoc, CodiceRiga, Descrizione, Um, Quantita, Prezzo, Importo, CodIva, CS, Escludo, Cfp, Conto) values (900109, 2026, 1, 900109, 'C31', '', 'Bulloni', 'NR', 2, 10, 20, '22', 'S', 0, 'P', '04.003')", True)
        FatturaIDdt(#4/2/2026#, "OptDefinitiva")
        Assert.Equal("04.003 0,00 20,00", String.Join("|", D.Righe("select m.conto, m.impodare, m.impoavere from movimenti m join fatture f on f.articolo=m.articolo where f.tipodoc='C21' and m.cfp='P' and m.conto<>'05.003'")))
        Assert.Contains("N. DDT6 DEL 02/04/", String.Join("|", D.Righe("select r.descrizione from fatture_r r join fatture f on f.articolo=r.articolo where f.tipodoc='C21'")))
        Assert.Empty(D.Errori)
    End Sub

    ' Il lotto L1 del prodotto PL caricato per 10 e scaricato per 4: la ricerca per lotto legge le
    ' viste LottiSelezione (rimanenza 6) e LottiInUscita (lo scarico).
    <Fact>
    Public Sub Lotti_CaricoEScarico_SiVedonoNelleGriglie()
        D.Db.Execute("insert into Articoli (Articolo, Anno, Dt, NProt, Est, TipoDoc, NDoc, DtDoc, Cfp, Conto) values (900106, 2026, '2026-05-01', 6, '', 'F31', 'B6', '2026-05-01', 'F', 'F1'), (900107, 2026, '2026-05-02', 7, '', 'C31', 'D7', '2026-05-02', 'C', 'C1')", True)
        D.Db.Execute("insert into Fatture_R (Articolo, Posi, Nl, CodiceRiga, Descrizione, Quantita, CS, Lotto, NlLottoScar, ArtLottoScar) values (900106, 1, 900106, 'PL', 'Latte', 10, 'C', 'L1', 0, 0), (900107, 1, 900107, 'PL', 'Latte', 4, 'S', 'L1', 900106, 900106)", True)
        Using F As New TalreDor.MovimentiPerLotto
            F.Show()
            M(F, "CodiceProdotto").Value = "PL"
            Chiama(F, "TracciaUscita_Click", F, EventArgs.Empty)
            Dim Righe = Function(G As String) String.Join("|", CType(M(F, G), BrariZa.GrigliaX).G1.Rows.Cast(Of DataGridViewRow).SelectMany(Function(R) R.Cells.Cast(Of DataGridViewCell).Select(Function(C) C.Value)))
            Assert.Contains("L1", Righe("GrigliaLotti"))
            Assert.Contains("6,00000", Righe("GrigliaLotti"))
            Chiama(F, "GrigliaLotti_Trovato", CLng(D.Db.RicTabN("Fatture_R", "ID", "Nl", 900106)))
            Assert.Contains("4,00000", Righe("GrigliaScarichi"))
            F.Close()
        End Using
        Assert.Empty(D.Errori)
    End Sub

    ' Una fattura C21 del registro V1 salvata come la salva RegFatture (il tipo documento in Fatture,
    ' vuoto in Articoli): la ricerca per numero di registrazione di RegFatture (vista zFatture) la
    ' ritrova.
    <Fact>
    Public Sub RegFatture_FatturaSalvata_LaRicercaLaRitrova()
        D.Db.Execute("insert into Articoli (Articolo, Anno, Dt, NProt, Est, Riva, TipoDoc, NDoc, DtDoc, Cfp, Conto) values (900201, 2026, '2026-06-01', 7, '', 'V1', '', '7', '2026-06-01', 'C', 'C82')", True)
        D.Db.Execute("insert into Fatture (Articolo, Anno, TipoDoc, Nprot, Est) values (900201, 2026, 'C21', 7, '')", True)
        Using F As New TalreDor.RegFatture
            F.Show()
            M(F, "ArticoloX").Value = 900201
            Assert.True(Chiama(M(F, "ArticoloX"), "TrovaRecord", False))
            F.Close()
        End Using
        Assert.Empty(D.Errori)
    End Sub

    ' Registrazioni IVA, registro V1: la riga IVA scrive in MovIva.Aliquota il testo del suo campo,
    ' come lo riempie l'importazione del file FatturaPA ("?22" per un'aliquota in formato anomalo).
    <Fact>
    Public Sub RegistrazioniIva_RigaIva_SiScriveConLAliquota()
        D.Db.Execute("insert into Anagrafiche (Cfp, Cod, Descrizione1, RagSoc1) values ('C','C83','Cliente','Cliente Srl'), ('P','05.002','Iva vendite','Iva vendite'), ('P','04.002','Ricavi','Ricavi')", True)
        D.Db.Execute("insert into CausaliArt (Cod, Descrizione, Fisso) values ('FVI','Fattura vendita',0)", True)
        D.Db.Execute("update RegistriIva set ContoIva='05.002', CausaleArt='FVI' where Cod='V1'", True)
        Using F As New TalreDor.RegistrazioniIva
            F.Show()
            M(F, "RIvaX").Value = "V1"
            Chiama(F, "PNuovo_Click", F, EventArgs.Empty)
            M(F, "ContoInte").Value = "C83"
            M(F, "TabControlInserimentoDati").SelectedPage = M(F, "TabDati2")
            Chiama(F, "pNuovaRiga_Click", F, EventArgs.Empty)
            For Each C In {({"CodIva", "22"}), ({"TotLordo", 122D}), ({"Imponibile", 100D}), ({"Iva", 22D}), ({"cfpR1", "P"}), ({"ContoR1", "04.002"}), ({"ImportoR1", 100D}), ({"Aliquota", "?22"})}
                M(F, C(0)).Value = C(1)
            Next
            Chiama(F, "PConfermaRiga_Click", F, EventArgs.Empty)
            Assert.Contains("22,00", String.Join("|", CType(M(F, "GrigliaRigheIva"), BrariZa.GrigliaX).G1.Rows.Cast(Of DataGridViewRow).SelectMany(Function(R) R.Cells.Cast(Of DataGridViewCell).Select(Function(X) X.Value))))
            Assert.Equal("?22", M(F, "db").RicTabN("MovIva", "Aliquota", "Articolo", CType(M(F, "TaInte"), MdbSQL.Recordset).Field("Articolo").Value))
            ' Salva (senza le domande sul pagamento, come le operazioni automatiche): la registrazione
            ' si scrive in Articoli col cliente.
            M(F, "DtDoc").Value = M(F, "Data").Value
            M(F, "NDoc").Value = "FV83"
            GetType(TalreDor.RegistrazioniIva).GetField("OperazAutomInCorso", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(F, True)
            Chiama(F, "PConferma_Click", F, EventArgs.Empty)
            Assert.Equal(1, CInt(M(F, "db").RicTabN("Articoli", "count(*)", "Riva", "V1", "Conto", "C83", "NDoc", "FV83")))
            F.Close()
        End Using
        Assert.Empty(D.Errori)
    End Sub

    ' Partitari su griglia: il saldo progressivo (100,00) e gli estremi dei pagamenti si scrivono in
    ' TmpGrMovPerConto senza scarti di tipo.
    <Fact>
    Public Sub Partitari_SuGriglia_SaldoDecimale()
        D.Db.Execute("insert into Anagrafiche (Cfp, Cod, Descrizione1, RagSoc1, ContoRiepCF) values ('P','1020','Cassa','Cassa','P')", True)
        D.Db.Execute("insert into Articoli (Articolo, Anno, Dt, NProt, Est, Riva, CausaleArt, Descrizione, NDoc, DtDoc, Cfp, Conto) values (900108, 2026, '2026-02-16', 0, '', '', '', 'Versamento', '', '2026-02-16', '', '')", True)
        D.Db.Execute("insert into Movimenti (Articolo, Anno, Posi, Cfp, Conto, ImpoDare, ImpoAvere, Descrizione, TipoRiga) values (900108, 2026, 1, 'P', '1020', 100.5, 0, 'versamento', 0)", True)
        Assert.Contains("100,50", Stampa(New TalreDor.StMovxConto, "pVisualizzaSuGriglia_Click", "DaConto", "1020", "AaConto", "1020"))
        Assert.DoesNotContain(D.Messaggi, Function(T) T.StartsWith("UPDATE valore field diverso"))
    End Sub

    ' Una fattura di febbraio sul registro AF di tipo 04 (autofatture reverse charge): la liquidazione
    ' della stampa dei registri ne somma l'IVA (col segno del tipo di registro, TipiRegistriIva).
    <Fact>
    Public Sub StampaRegistriIva_RegistroDiTipo04_LIvaEntraNellaLiquidazione()
        D.Db.Execute("insert into RegistriIva (Cod, Descrizione, Tipo, Cfp, Fisso, Predef) values ('AF','Autofatture','04','C',0,0)", True)
        D.Db.Execute("insert into Articoli (Articolo, Anno, Dt, NProt, Est, Riva, CausaleArt, Descrizione, NDoc, DtDoc, Cfp, Conto, TotDaPagare, NotaVar) values (900202, 2026, '2026-02-10', 1, '', 'AF', '', 'Autofattura', 'AF1', '2026-02-10', 'C', 'C84', 122, '')", True)
        D.Db.Execute("insert into MovIva (Articolo, Anno, Posi, CodIva, Imponibile, Iva, Ivaind, TotLordo) values (900202, 2026, 1, '22', 100, 22, 0, 122)", True)
        Dim Registri As New TalreDor.StRegistriIvaN
        Registri.Show()
        M(Registri, "MeseTrim").Value = "02"
        Chiama(Registri, "MeseTrim_Trovato", 0L, "", "")
        Assert.Contains("AF1", Stampa(Registri, "Conferma_Click"))
        Assert.Contains("AF 22,00", D.Righe("select Riva, Importo from TmpLiqIva where Riva='AF'"))
    End Sub

    ' Stampa dei soli totali con i totali per contropartita: la fattura di marzo sul registro VC ha la
    ' contropartita 04.844, che esce tra i totali per contropartita anche senza le righe.
    <Fact>
    Public Sub StampaRegistriIva_SoloTotali_TotaliPerContropartita()
        D.Db.Execute("insert into RegistriIva (Cod, Descrizione, Tipo, Cfp, Fisso, Predef) values ('VC','Vendite contropartite','01','C',0,0)", True)
        D.Db.Execute("insert into Anagrafiche (Cfp, Cod, Descrizione1, RagSoc1) values ('P','04.844','Ricavi marzo','Ricavi marzo')", True)
        D.Db.Execute("insert into Articoli (Articolo, Anno, Dt, NProt, Est, Riva, CausaleArt, Descrizione, NDoc, DtDoc, Cfp, Conto, TotDaPagare, NotaVar) values (900844, 2026, '2026-03-12', 1, '', 'VC', '', 'Vendita', 'FC844', '2026-03-12', 'C', 'C844', 122, '')", True)
        D.Db.Execute("insert into MovIva (Articolo, Anno, Posi, CodIva, Imponibile, Iva, Ivaind, TotLordo) values (900844, 2026, 1, '22', 100, 22, 0, 122)", True)
        D.Db.Execute("insert into Movimenti (Articolo, Anno, Posi, Cfp, Conto, ImpoDare, ImpoAvere, TipoRiga, PosiRigaIva) values (900844, 2026, 1, 'P', '04.844', 0, 100, 0, 1)", True)
        Dim Registri As New TalreDor.StRegistriIvaN
        Registri.Show()
        M(Registri, "MeseTrim").Value = "03"
        Chiama(Registri, "MeseTrim_Trovato", 0L, "", "")
        Assert.Contains("04.844 ricavi marzo", Stampa(Registri, "Conferma_Click", "SoloTotali", True, "TotPerControp", True))
    End Sub

    ' Corrispettivi ventilati di agosto (100,00 sul registro RV di tipo 07) e acquisti di luglio uguali
    ' su tre codici con ventilazione: le tre righe ripartite sommano i 100,00 registrati.
    <Fact>
    Public Sub StampaRegistriIva_Ventilazione_RigheSommanoICorrispettivi()
        D.Db.Execute("insert into CodiciIva (Cod, Descrizione, Perc, Ventilazione, Fisso, Predef) values ('ZCOR','Corrispettivi ventilati',0,0,0,0), ('V8A','Vent A',10,-1,0,0), ('V8B','Vent B',10,-1,0,0), ('V8C','Vent C',10,-1,0,0)", True)
        D.Db.Execute("insert into RegistriIva (Cod, Descrizione, Tipo, Cfp, Fisso, Predef) values ('RV','Corrispettivi ventilati','07','C',0,0)", True)
        D.Db.Execute("insert into Articoli (Articolo, Anno, Dt, NProt, Est, Riva, Ep, CausaleArt, Descrizione, NDoc, DtDoc, Cfp, Conto, TotDaPagare, NotaVar) values (900847, 2026, '2026-08-20', 1, '', 'RV', 0, '', 'Incassi', '', '2026-08-20', 'C', 'C847', 100, ''), (900848, 2026, '2026-07-10', 848, '', 'A1', 0, '', 'Merce', 'A848', '2026-07-10', 'F', 'F848', 330, '')", True)
        D.Db.Execute("insert into MovIva (Articolo, Anno, Posi, CodIva, Imponibile, Iva, Ivaind, TotLordo) values (900847, 2026, 1, 'ZCOR', 100, 0, 0, 100), (900848, 2026, 1, 'V8A', 100, 10, 0, 110), (900848, 2026, 2, 'V8B', 100, 10, 0, 110), (900848, 2026, 3, 'V8C', 100, 10, 0, 110)", True)
        Dim Registri As New TalreDor.StRegistriIvaN
        Registri.Show()
        M(Registri, "MeseTrim").Value = "08"
        Chiama(Registri, "MeseTrim_Trovato", 0L, "", "")
        Stampa(Registri, "Conferma_Click")
        Assert.Equal({"RV 3 100,00"}, D.Righe("select Riva, count(*), sum(TotLordo) from TmpRivaDettaglio where Riva='RV' group by Riva"))
    End Sub

    ' Scadenze per conto: la fattura FN845 senza scadenze (100,00) pagata 50,00 con arrotondamento 5,00
    ' ha pagato 55,00 e da pagare 45,00, sulla sua riga come nel totale.
    <Fact>
    Public Sub ScadenzePerConto_FatturaConArrotondamento_DaPagareComeIlTotale()
        D.Db.Execute("insert into Anagrafiche (Cfp, Cod, Descrizione1, RagSoc1) values ('C','C845','Cliente','Cliente Srl')", True)
        D.Db.Execute("insert into Articoli (Articolo, Anno, Dt, NProt, Est, Riva, CausaleArt, Descrizione, NDoc, DtDoc, Cfp, Conto, TotDaPagare, NotaVar) values (900845, 2026, '2026-02-22', 845, '', 'V1', '', 'Vendita', 'FN845', '2026-02-22', 'C', 'C845', 100, ''), (900846, 2026, '2026-03-10', 0, '', '', '', 'Incasso', '', '2026-03-10', '', '', 0, '')", True)
        D.Db.Execute("insert into Pagamenti (Anno, Articolo, Posi, ArticoloFattPagata, ImportoPagato, Arrot, Nl, nlScadenza, Saldo) values (2026, 900846, 1, 900845, 50, 5, 0, 0, 0)", True)
        Dim Testo = Stampa(New TalreDor.StScadxConto, "pVisualizzaScadPerConto_Click", "DaConto", "C845", "AaConto", "C845", "DaData", #1/1/2026#, "AaData", #12/31/2026#)
        Assert.Equal(2, Testo.Split("|"c).Count(Function(C) C = "45,00"))
    End Sub

    ' Situazione scadenze: la fattura FS93 (registro V1) con la sua scadenza esce una volta sola, tra
    ' le scadenze; la FN93 senza scadenze esce tra le fatture non scadenziate (Q_StFattureDaPagare).
    <Fact>
    Public Sub SituazioneScadenze_FatturaScadenziata_NonTraLeNonScadenziate()
        D.Db.Execute("insert into Anagrafiche (Cfp, Cod, Descrizione1, RagSoc1) values ('C','C93','Cliente','Cliente Srl')", True)
        D.Db.Execute("insert into Articoli (Articolo, Anno, Dt, NProt, Est, Riva, CausaleArt, Descrizione, NDoc, DtDoc, Cfp, Conto, TotDaPagare, NotaVar) values (900231, 2026, '2026-02-20', 7, '', 'V1', '', 'Vendita', 'FS93', '2026-02-20', 'C', 'C93', 122, ''), (900232, 2026, '2026-02-21', 8, '', 'V1', '', 'Vendita', 'FN93', '2026-02-21', 'C', 'C93', 61, '')", True)
        D.Db.Execute("insert into Scadenze (Articolo, Anno, Posi, Nl, CFP, Conto, DataScad, Importo, Saldo, AP, Tipo) values (900231, 2026, 1, 900231, 'C', 'C93', '2026-03-31', 122, 0, 'A', '')", True)
        Dim Testo = Stampa(New TalreDor.StScadxConto, "pStampaScadPerConto_Click", "DaConto", "C93", "AaConto", "C93", "DaData", #1/1/2026#, "AaData", #12/31/2026#)
        Assert.Equal(1, Testo.Split("|"c).Count(Function(C) C.Contains("FS93")))
        Assert.Contains("FN93", Testo)
    End Sub
End Class
