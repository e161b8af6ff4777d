' A form that filters document movements by document type, date range, customer/supplier account
' range and optional references, then lists them in a grid. The Load, Trovato and Leave handlers
' keep the filter lookups, the decimal settings and the enabled state of the controls in step with
' the chosen document type. The display button empties the scratch table TmpGrMovimentiPerTipoDoc
' and calls LeggeDocumentiNuovo, which writes header, line, per-document total and grand-total
' rows into it. The button then builds a caption and a column list for the grid. The db connection
' is opened on Load and closed on FormClosing. DecQ and DecP are shared between the type handlers
' that set them and the grid setup that uses them.
Imports Database
Imports Utility
Imports EngineXml
Imports WincogeXml
Imports MdbSQL.Mengine

Public Class StMovimentiPerTipoDocTest
    Const Tabe = "Articoli"
    Dim EN As New MdbSQL.Mengine
    ''' <summary>
    ''' Every query, lookup and helper in the form reads through this connection, so it must be
    ''' opened in Load before any of them run.
    ''' </summary>
    Dim db As New MdbSQL.Mdb
    Dim Ge As New GeneralCls.GeneralCls
    Dim SuGriglia As Boolean
    ''' <summary>
    ''' Decimal places for the price and quantity grid columns. They start from the general settings
    ''' and are replaced by the chosen document type's own values in TIPIFATTURE.
    ''' </summary>
    Dim DecP As Integer
    Dim DecQ As Integer

#Region "Logger"
    Shared mylogger As Extensions.Logger = LOGGERINIT.myLogger
#End Region

    ''' <summary>
    ''' The order matters: the connection is opened first because SettaDbSuTuttiGliRt and every
    ''' lookup below read from db.
    ''' </summary>
    Private Sub StMovimentiPerTipoDocNew_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        db.Open(EN, FunzioniComuni.DbDitta.StrConn, My.Forms.Start, Me, Nothing, False, False)
        Ge.SettaDbSuTuttiGliRt(Me, db)
        SiaCliCheFor.Value = True
        ' The default year is the row of table anni whose predef column equals -1.
        AnnoX.Value = db.RicTabN("anni", "anno", "predef", -1)
        LabelImpostazioniTipoDoc.zText = ""

        ' The same call is repeated in TipoDocX_Trovato and TipoDocX_Leave with the current type,
        ' so the date fields are handled again whenever the type changes or is cleared.
        LeggePrimaEdUltimaDataTipodoc(TipoDocX.Value, DaData.Value, AaData.Value, db)

        ' These are the fallback decimals used while no document type is chosen. TipoDocX_Leave
        ' reads them again when the type is cleared.
        DecQ = Val(Ge.ReadINIfile(db, "ImpostazioniVarie", "DecQ", ""))
        DecP = Val(Ge.ReadINIfile(db, "ImpostazioniVarie", "DecP", ""))

        ' Each of these rebuilders also blanks its lookup's current value, so no filter is active
        ' when the form opens.
        SoloChiaveRiczRecordSource()
        SoloPaCommessazRecordSource()
        SoloPaOrdinezRecordSource()
        TotaleImportoDocumento.Value = True
        AncheEstremiScarichi.Value = True
        AnchePrezziDocumentiScaricati.Value = True
        ' SoloAnno must be set before SoloNprotzRecordSource runs, because that query filters on
        ' SoloAnno.Value.
        SoloAnno.Value = AnnoX.Value
        SoloNprotzRecordSource()
    End Sub

    Private Sub StMovimentiPerTipoDocNew_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        db.mClose()
    End Sub

    Private Sub AnnoX_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles AnnoX.Trovato
    End Sub

    ''' <summary>
    ''' When a type is chosen, the form takes that type's settings: the label, whether the to-unload
    ''' filter applies, the decimals, the dates, the account side and type-restricted lookups.
    ''' </summary>
    Private Sub TipoDocX_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles TipoDocX.Trovato
        LabelImpostazioniTipoDoc.zText = SettaLabelImpostazioniTipoDoc(TipoDocX.Value, 0, db)

        Dim tipologia As String = db.RicTabN("TIPIFATTURE", "TipoLogiaDoc", "COD", TipoDocX.Value)
        ' SoloDocumentiDaScaricare is enabled only for these six tipologia codes.
        ' LeggeDocumentiNuovo applies the Fatturo filter only while the box is enabled, so a tick
        ' left over from another type is ignored.
        If tipologia = "c-DDT" Or tipologia = "c-ORD" Or tipologia = "c-OFF" Or tipologia = "f-DDT" Or tipologia = "f-ORD" Or tipologia = "f-OFF" Then
            SoloDocumentiDaScaricare.Enabled = True
        Else
            SoloDocumentiDaScaricare.Enabled = False
        End If

        ' These replace the settings-file defaults read in Load. TipoDocX_Leave restores the
        ' defaults when the type is emptied.
        DecQ = db.RicTabN("TIPIFATTURE", "DecQ", "COD", TipoDocX.Value)
        DecP = db.RicTabN("TIPIFATTURE", "DecP", "COD", TipoDocX.Value)

        LeggePrimaEdUltimaDataTipodoc(TipoDocX.Value, DaData.Value, AaData.Value, db)

        ' CFP takes the type's account side. pTutti_Click and the account filter in
        ' LeggeDocumentiNuovo both depend on it.
        CFP.Value = db.RicTabN("TIPIFATTURE", "CFP", "COD", TipoDocX.Value)

        ' The lookups are rebuilt so they list only records of the new type. Rebuilding also
        ' clears any value the user had picked under the old type.
        SoloChiaveRiczRecordSource()
        SoloPaCommessazRecordSource()
        SoloPaOrdinezRecordSource()
        SoloNprotzRecordSource()
    End Sub

    Private Sub TipoDocX_Leave(sender As Object, e As EventArgs) Handles TipoDocX.Leave
        ' This runs only when the field is left empty. It returns the form to the no-type state:
        ' no account filter, default decimals, unfiltered lookups and a disabled protocol panel.
        If TipoDocX.Value = "" Then
            LeggePrimaEdUltimaDataTipodoc(TipoDocX.Value, DaData.Value, AaData.Value, db)
            LabelImpostazioniTipoDoc.zText = ""
            SiaCliCheFor.Value = True
            DecQ = Val(Ge.ReadINIfile(db, "ImpostazioniVarie", "DecQ", ""))
            DecP = Val(Ge.ReadINIfile(db, "ImpostazioniVarie", "DecP", ""))
            SoloChiaveRiczRecordSource()
            SoloPaCommessazRecordSource()
            SoloPaOrdinezRecordSource()
            SoloNprotzRecordSource()
        End If
    End Sub

    Private Sub pTutti_Click(sender As Object, e As EventArgs) Handles pTutti.Click
        ' The range is set to the first and last Cod in Anagrafiche for the current CFP, so it
        ' covers every account of that side.
        DaConto.Value = db.PrimoValore("Anagrafiche", "Cod", "CFP", CFP.Value)
        AaConto.Value = db.UltimoValore("Anagrafiche", "Cod", New Object() {"CFP", CFP.Value}, False)
    End Sub

    Private Sub SiaCliCheFor_zChange(Valore As Object, ValorePrec As Object) Handles SiaCliCheFor.zChange
        ' When this is True, LeggeDocumentiNuovo adds no CFP or Conto condition, so the account
        ' panel is disabled to match.
        If SiaCliCheFor.Value = True Then
            PanelCliFor.Enabled = False
        Else
            PanelCliFor.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' CFPTrovato prepares both account fields for the chosen side, their captions are prefixed,
    ''' and pTutti_Click then fills the full account range.
    ''' </summary>
    Private Sub CFP_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles CFP.Trovato
        CFPTrovato(CFP.Value, DaConto, True)
        DaConto.zCaption = "Da " & DaConto.zCaption

        CFPTrovato(CFP.Value, AaConto, True)
        AaConto.zCaption = "A " & AaConto.zCaption
        pTutti_Click(Nothing, Nothing)
    End Sub

    Private Sub DaConto_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles DaConto.Trovato
        ' The destination lookup lists only the destinations of the starting account for the
        ' current CFP. It is only meaningful while a single account is selected.
        SoloCodDest.zRecordSource = "SELECT  CodDest ,ragsocb as Indirizzo ,  tipo,posi, id from Anagrafiche_R where " & Ge.Cw("cfp", CFP.Value) & " and " & Ge.Cw("cod", "=", DaConto.Value)
    End Sub

    Private Sub AaConto_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles AaConto.Trovato
        ' Once an end account makes a range, one account's destination cannot be used as a filter,
        ' so it is cleared and locked. AaConto_zInBianco unlocks it when the end account is
        ' blanked again.
        SoloCodDest.Value = ""
        SoloCodDest.Enabled = False
    End Sub

    Private Sub AaConto_zInBianco() Handles AaConto.zInBianco
        SoloCodDest.Enabled = True
    End Sub

    Private Sub AncheEstremiScarichi_zChange(Valore As Object, ValorePrec As Object) Handles AncheEstremiScarichi.zChange
        ' Prices of unloaded documents are shown only together with their references. Unticking
        ' the references forces this option off and locks it, and the grid then omits the
        ' EstremiOrdiniDdtLotti column.
        If AncheEstremiScarichi.Value = True Then
            AnchePrezziDocumentiScaricati.Enabled = True
            AnchePrezziDocumentiScaricati.Value = True
        Else
            AnchePrezziDocumentiScaricati.Value = False
            AnchePrezziDocumentiScaricati.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Builds the ChiaveRic lookup from documents whose ChiaveRic is not empty. The LEFT OUTER join
    ''' to Anagrafiche keeps documents whose account has no match, with RagSoc1 left null. When a
    ''' type is chosen, the list is limited to it.
    ''' </summary>
    Private Sub SoloChiaveRiczRecordSource()
        SoloChiaveRic.Value = ""
        Dim CC As String = ""
        CC = "SELECT  dbo.Fatture.TipoDoc, dbo.Fatture.ChiaveRic, dbo.Articoli.CFP, dbo.Articoli.Conto, dbo.Anagrafiche.RagSoc1, "
        CC &= " dbo.Articoli.Dt, dbo.Articoli.NProt, dbo.Articoli.NDoc, dbo.Articoli.DtDoc, dbo.Fatture.id "
        CC &= " From dbo.Fatture INNER Join "
        CC &= " dbo.Articoli ON dbo.Fatture.Articolo = dbo.Articoli.Articolo LEFT OUTER Join "
        CC &= " dbo.Anagrafiche ON dbo.Articoli.CFP = dbo.Anagrafiche.CFP And dbo.Articoli.Conto = dbo.Anagrafiche.Cod "
        CC &= " where Chiaveric<>''"
        If TipoDocX.Value <> "" Then
            CC &= " and " & Ge.Cw("Fatture.TipoDoc", "=", TipoDocX.Value)
        End If
        SoloChiaveRic.zRecordSource = CC
    End Sub

    ''' <summary>
    ''' Same shape as SoloChiaveRiczRecordSource, listing documents whose PaCommessa is not empty.
    ''' </summary>
    Private Sub SoloPaCommessazRecordSource()
        SoloPaCommessa.Value = ""
        Dim CC As String = ""
        CC = "SELECT  dbo.Fatture.TipoDoc, dbo.Fatture.PaCommessa, dbo.Articoli.CFP, dbo.Articoli.Conto, dbo.Anagrafiche.RagSoc1, "
        CC &= " dbo.Articoli.Dt, dbo.Articoli.NProt, dbo.Articoli.NDoc, dbo.Articoli.DtDoc, dbo.Fatture.id "
        CC &= " From dbo.Fatture INNER Join "
        CC &= " dbo.Articoli ON dbo.Fatture.Articolo = dbo.Articoli.Articolo LEFT OUTER Join "
        CC &= " dbo.Anagrafiche ON dbo.Articoli.CFP = dbo.Anagrafiche.CFP And dbo.Articoli.Conto = dbo.Anagrafiche.Cod "
        CC &= " where PaCommessa<>''"
        If TipoDocX.Value <> "" Then
            CC &= " and " & Ge.Cw("Fatture.TipoDoc", "=", TipoDocX.Value)
        End If
        SoloPaCommessa.zRecordSource = CC
    End Sub

    ''' <summary>
    ''' Same shape as SoloChiaveRiczRecordSource, listing documents whose PaOrdine is not empty.
    ''' </summary>
    Private Sub SoloPaOrdinezRecordSource()
        SoloPaOrdine.Value = ""
        Dim CC As String = ""
        CC = "SELECT  dbo.Fatture.TipoDoc, dbo.Fatture.PaOrdine, dbo.Articoli.CFP, dbo.Articoli.Conto, dbo.Anagrafiche.RagSoc1, "
        CC &= " dbo.Articoli.Dt, dbo.Articoli.NProt, dbo.Articoli.NDoc, dbo.Articoli.DtDoc, dbo.Fatture.id "
        CC &= " From dbo.Fatture INNER Join "
        CC &= " dbo.Articoli ON dbo.Fatture.Articolo = dbo.Articoli.Articolo LEFT OUTER Join "
        CC &= " dbo.Anagrafiche ON dbo.Articoli.CFP = dbo.Anagrafiche.CFP And dbo.Articoli.Conto = dbo.Anagrafiche.Cod "
        CC &= " where PaOrdine<>''"
        If TipoDocX.Value <> "" Then
            CC &= " and " & Ge.Cw("Fatture.TipoDoc", "=", TipoDocX.Value)
        End If
        SoloPaOrdine.zRecordSource = CC
    End Sub


    Private Sub SoloAnno_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles SoloAnno.Trovato
        ' The protocol list depends on the year, so it is rebuilt whenever the year changes.
        SoloNprotzRecordSource()
    End Sub

    ''' <summary>
    ''' Lists zFatture rows for the chosen year. The protocol panel is enabled only when a type
    ''' narrows the list, so a protocol can be picked only from a list restricted to one type.
    ''' </summary>
    Private Sub SoloNprotzRecordSource()
        SoloNprot.Value = ""
        SoloNprot.zRecordSource = "Select * from zFatture where " & Ge.Cw("anno", "=", SoloAnno.Value) & " and tipodoc<>''"
        If TipoDocX.Value <> "" Then
            SoloNprot.zRecordSource += " and " & Ge.Cw("tipodoc", "=", TipoDocX.Value)
            PanelSoloNprot.Enabled = True
        Else
            PanelSoloNprot.Enabled = False
        End If
    End Sub


    Private Sub SoloNprot_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles SoloNprot.Trovato
    End Sub

    ''' <summary>
    ''' Builds the multi-line reference text for one line row. DDT, order and lot references come
    ''' first, each prefixed with "- ". The already-invoiced text and the lot-already-unloaded text
    ''' follow without the prefix. Empty parts are skipped and the others are joined by CRLF.
    ''' </summary>
    Private Function LeggeEstremiDdtOrdiniLotti(TaRigheCorpo As MdbSQL.Recordset, TipologiaDoc As String, Optional AnchePrezzi As Boolean = False, Optional ByRef ScaricoRest As Decimal = Decimal.Zero) As String
        Dim Risp As String = ""
        Dim Est As String = ""
        Est = RestEstremiDdtFatturato(TaRigheCorpo("ArtDdtFat").Value, TaRigheCorpo("SaldoDdt").Value, db, False)
        If Est <> "" Then
            If Risp <> "" Then
                Risp &= vbCrLf
            End If
            Risp &= "- " & Est
        End If

        Est = RestEstremiOrdineScaricato(TaRigheCorpo("ArtOrdFat").Value, TaRigheCorpo("SaldoOrd").Value, db)
        If Est <> "" Then
            If Risp <> "" Then
                Risp &= vbCrLf
            End If
            Risp &= "- " & Est
        End If

        Est = RestEstremiLottoScaricato(TaRigheCorpo("ArtLottoScar").Value, TaRigheCorpo("NlLottoScar").Value, db)
        If Est <> "" Then
            If Risp <> "" Then
                Risp &= vbCrLf
            End If
            Risp &= "- " & Est
        End If
        ' ScaricoRest is ByRef in this signature, so the quantity RigaGiaFatturata leaves in it
        ' reaches the caller, which uses it as the unloaded quantity. Est is appended only when
        ' the call returns True.
        If RigaGiaFatturata(TaRigheCorpo("Articolo").Value, TaRigheCorpo("Nl").Value, False, TipologiaDoc, db, Est, ScaricoRest, AnchePrezzi) Then
            If Risp <> "" Then
                Risp &= vbCrLf
            End If
            Risp &= Est
        End If
        If LottoGiaScaricato(TaRigheCorpo("Articolo").Value, TaRigheCorpo("Nl").Value, TaRigheCorpo("Quantita").Value, False, db, Est) Then
            If Risp <> "" Then
                Risp &= vbCrLf
            End If
            Risp &= Est
        End If
        Return Risp
    End Function

    Private Sub pVisualizzaSuGrigliaNuovo_Click(sender As Object, e As EventArgs) Handles pVisualizzaSuGrigliaNuovo.Click
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Dim RsTmpGrRsMovimentiPerTipoDoc As New MdbSQL.Recordset
        ' The scratch table is emptied so that rows from a previous run do not mix with this one.
        db.Execute("Truncate Table TmpGrMovimentiPerTipoDoc", True)
        ' The "where 1=0" condition returns no rows, only the table's columns. The recordset is
        ' used just to append rows through AddNew.
        RsTmpGrRsMovimentiPerTipoDoc.Open(db, "select * from TmpGrMovimentiPerTipoDoc where 1=0", False, "", Nothing, False, False, Nothing, 30)
        LeggeDocumentiNuovo(RsTmpGrRsMovimentiPerTipoDoc)
        RsTmpGrRsMovimentiPerTipoDoc.Dispose()
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Dim Testo As String = ""
        ' The caption shows the form title, the type code and description, the date range, and
        ' then the account part.
        Testo = Me.Text + vbCrLf + TipoDocX.Value + " " + db.RicTabN("TIPIFATTURE", "descrizione", "cod", TipoDocX.Value)
        Testo = Testo + " dal " + DaData.Value.DATE + " al " + AaData.Value.DATE
        ' With CFP "C", DaConto "001" and AaConto blank, the text " C 001" plus the account
        ' description is added. With AaConto "099" it becomes " C da 001 a 099".
        If SiaCliCheFor.Value = False Then
            If AaConto.Value = "" Then
                Testo = Testo + " " + CFP.Value + " " + DaConto.Value + " " + db.RicTabN("anagrafiche", "descrizione1", "cfp", CFP.Value, "cod", DaConto.Value)
            Else
                Testo = Testo + " " + CFP.Value + " da " + DaConto.Value + " a " + AaConto.Value
            End If
        Else
            Testo &= " Cli/For "
        End If

        If SoloPaCommessa.Value <> "" Then
            Testo = Testo + vbCrLf + SoloPaCommessa.zCaption + " " + SoloPaCommessa.Value
        End If
        If SoloPaOrdine.Value <> "" Then
            Testo = Testo + vbCrLf + SoloPaOrdine.zCaption + " " + SoloPaOrdine.Value
        End If
        If SoloChiaveRic.Value <> "" Then
            Testo = Testo + vbCrLf + SoloChiaveRic.zCaption + " " + SoloChiaveRic.Value
        End If
        If SoloDocumentiDaScaricare.Value = True Then
            Testo &= vbCrLf & SoloDocumentiDaScaricare.zCaption
        End If
        If TotaleImportoDocumento.Value = True Then
            Testo &= vbCrLf & TotaleImportoDocumento.zCaption
        End If


        ApreVisGriglia(Testo)
        VisGriglia.GrigliaMov.Db = db
        VisGriglia.TabellaPerAprireConDoppioClick.Text = "TmpGrMovimentiPerTipoDoc"
        Dim MyRs As String
        ' The column list matches what LeggeDocumentiNuovo writes. EstremiOrdiniDdtLotti is
        ' included only when that function filled it.
        MyRs = "Select tipo, NProt,DT As Data,cfp,conto,descrconto, EstremiDocumento,"
        MyRs &= "Codiceriga as Codice, CodPrCli, Descrizione, um As um_, Lotto, "
        MyRs &= "quantita, scarico, rimanenza, Prezzo, Sconti, Importo, ImportoScarico, ImportoRimanenza,"
        If AncheEstremiScarichi.Value = True Then
            MyRs &= "EstremiOrdiniDdtLotti,"
        End If
        MyRs &= "DtConsPrev,"
        MyRs &= " CodDest, ChiaveRic, PaCommessa, PaOrdine, PaDataOrdine, RifCli, Agente,"
        MyRs &= " Varie1, Varie2, Varie3, Varie4, Varie5, nreg, id, aspriga from TmpGrMovimentiPerTipoDoc "
        VisGriglia.GrigliaMov.ZRecordSource = MyRs
        VisGriglia.GrigliaMov.zValoreIniziale = Nothing
        ' The quantity-like columns use DecQ and Prezzo uses DecP, whichever values the type
        ' handlers last set.
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Quantita", DecQ))
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Scarico", DecQ))
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Rimanenza", DecQ))
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Prezzo", DecP))
        VisGriglia.GrigliaMov.McRefresh1(False)
        VisGriglia.GrigliaMov.Visible = True
    End Sub

    ''' <summary>
    ''' Reads every matching document and writes its rows into the open scratch recordset. For each
    ''' document it writes header data, then one row per line with split amounts, then an optional
    ''' per-document total. A grand-total row is added at the end.
    ''' </summary>
    Private Sub LeggeDocumentiNuovo(ByVal RsTmpGrRsMovimentiPerTipoDoc As MdbSQL.Recordset)
        Dim TotImporto As Decimal = 0
        Dim TotImportoScarico As Decimal = 0
        Dim TotImportoRimanenza As Decimal = 0
        Dim Rs As New MdbSQL.Recordset
        Dim MySelect As String = ""

        ' Fatture is joined to Articoli on Articolo, and TipiFatture is LEFT joined to supply
        ' TipologiaDoc. Both date bounds are inclusive.
        MySelect = "Select TipiFatture.TipologiaDoc, Fatture.*, dbo.Articoli.Anno, dbo.Articoli.Articolo, dbo.Fatture.TipoDoc, dbo.Articoli.Dt, dbo.Fatture.NProt, dbo.Fatture.Est, dbo.Articoli.Riva, dbo.Articoli.NDoc, dbo.Articoli.DtDoc, dbo.Articoli.CFP, dbo.Articoli.Conto, dbo.Articoli.NotaVar "
        MySelect &= " From dbo.Articoli INNER Join "
        MySelect &= " dbo.Fatture ON dbo.Articoli.Articolo = dbo.Fatture.Articolo LEFT OUTER Join "
        MySelect &= "dbo.TipiFatture ON dbo.Fatture.TipoDoc = dbo.TipiFatture.Cod "
        MySelect &= " where 1=1 "
        MySelect &= " and " & Ge.Cw("Articoli.dt", ">=", DaData.Value) & " and " & Ge.Cw("Articoli.dt", "<=", AaData.Value)
        If SiaCliCheFor.Value = False Then
            MySelect &= " And " & ge.cw("Articoli.CFP", "=", CFP.Value)
            ' A blank AaConto means a single account, DaConto. Otherwise both account bounds are
            ' inclusive.
            If AaConto.Value = "" Then
                MySelect &= " And " & ge.cw("Articoli.Conto", "=", DaConto.Value)
            Else
                MySelect &= " And " & ge.cw("Articoli.Conto", ">=", DaConto.Value) & " And " & ge.cw("Articoli.Conto", "<=", AaConto.Value)
            End If
        End If
        If TipoDocX.Value <> "" Then
            MySelect &= " and " & ge.cw("Fatture.TipoDoc", "=", TipoDocX.Value)
        End If
        ' Fatturo is tested only while the box is both enabled (the type is in the six tipologie)
        ' and ticked.
        If SoloDocumentiDaScaricare.Enabled = True Then
            If SoloDocumentiDaScaricare.Value = True Then
                MySelect &= " and " & ge.cw("Fatture.Fatturo", "=", True)
            End If
        End If

        If SoloPaCommessa.Value <> "" Then
            MySelect &= " and " & ge.cw("Fatture.PaCommessa", "=", SoloPaCommessa.Value)
        End If

        If SoloPaOrdine.Value <> "" Then
            MySelect &= " and " & ge.cw("Fatture.PaOrdine", "=", SoloPaOrdine.Value)
        End If

        If SoloChiaveRic.Value <> "" Then
            MySelect &= " and " & ge.cw("Fatture.ChiaveRic", "=", SoloChiaveRic.Value)
        End If

        If SoloCodDest.Value <> "" Then
            MySelect &= " and " & ge.cw("Fatture.CodDest", "=", SoloCodDest.Value)
        End If

        ' A protocol number is paired with the SoloAnno year, so the condition matches one
        ' document of that year.
        If SoloNprot.Value <> 0 Then
            MySelect &= " and " & ge.cw("Articoli.Anno", "=", SoloAnno.Value)
            MySelect &= " and " & ge.cw("Articoli.Nprot", "=", SoloNprot.Value)
        End If

        ' The ordering keeps each document's rows together and lists documents by type, then
        ' protocol, then Est.
        MySelect &= " ORDER BY Fatture.TipoDoc,Articoli.Nprot, Articoli.Est"
        Rs.Open(db, MySelect, False, "", Nothing, False, True, Nothing, 30)

        While Rs.NoMatch = False
            Dim AspDoc As Integer
            ' The numeric state is turned into text. For code 3, the invoices the document went
            ' into are appended as well.
            AspDoc = VerficaSeDocumentoFatturato(Rs("articolo").Value, Rs("TipologiaDoc").Value, db, True)
            Dim DescrStato As String
            Select Case AspDoc
                Case 0
                    DescrStato = ""
                Case 1
                    DescrStato = "Documento già parzialmente fatturato"
                Case 2
                    DescrStato = "Documento già fatturato"
                Case 3
                    DescrStato = "Documento già fatturato con raggruppamento righe"
                Case 4
                    DescrStato = "Documento già fatturato in parte senza raggruppamento righe ed in parte con raggruppamento righe"
                Case 5
                    DescrStato = "Documento con sole righe da non fatturare"
                Case Else
                    DescrStato = "non previsto"
            End Select
            If AspDoc = 3 Then
                DescrStato = DescrStato & RestituisceSuQualiFattureDocumentoFatturato(Rs("articolo").Value, Rs("TipologiaDoc").Value, db)
            End If
            Dim ImportoScarico As Decimal = 0
            Dim ImportoRimanenza As Decimal = 0
            Dim Importo As Decimal = 0
            ' When TuttoSuUnaRiga is False, a separate header row (AspRiga 3) comes before the
            ' lines. When it is True, the header fields are copied onto every line row instead.
            If TuttoSuUnaRiga.Value = False Then
                RsTmpGrRsMovimentiPerTipoDoc.AddNew()
                DatiIntestazioneDocumento(Rs, RsTmpGrRsMovimentiPerTipoDoc, DescrStato)
                RsTmpGrRsMovimentiPerTipoDoc.Update()
            End If

            Dim RsArticoli_R As New MdbSQL.Recordset
            ' The document's lines are read in Posi order.
            MySelect = "Select * from Fatture_r where " & ge.cw("Articolo", "=", Rs("Articolo").Value) & " ORDER BY Posi"
            RsArticoli_R.Open(db, MySelect, False, "", Nothing, False, True, Nothing, 30)
            While RsArticoli_R.NoMatch = False
                Dim EstremiOrdineLotto As String = ""
                Dim ScaricoRest As Decimal = 0
                EstremiOrdineLotto = LeggeEstremiDdtOrdiniLotti(RsArticoli_R, Rs("TipologiaDoc").Value, AnchePrezziDocumentiScaricati.Value, ScaricoRest)
                ' Despite its name, QuantitàScarico holds the quantity still open (Quantita minus
                ' ScaricoRest). It drives PrezzoRimanenza below.
                Dim QuantitàScarico As Decimal = RsArticoli_R("Quantita").Value - ScaricoRest
                Dim Lotto As String = LeggeLotto(RsArticoli_R, db)
                Dim Segno As Integer = 1
                ' A NOTAVAR of "1" flips the sign of the line amount and of the price written to
                ' the grid.
                If Rs("NOTAVAR").Value = "1" Then
                    Segno = -1
                End If

                Dim Prezzo As Decimal = RsArticoli_R("Prezzo").Value
                Dim ImportoRow As Decimal = RsArticoli_R("Importo").Value * Segno
                Dim PrezzoScarico As Decimal = 0
                Dim PrezzoRimanenza As Decimal = 0
                ' The amount is split in proportion to the unit amount. For example, Quantita 10,
                ' Importo 200 and ScaricoRest 4 give a unit amount of 20, so PrezzoScarico is 80
                ' and PrezzoRimanenza is 6 × 20 = 120. With NOTAVAR "1" these become -80 and -120.
                ' A zero quantity avoids the division and leaves both at 0, while Importo still
                ' counts.
                If RsArticoli_R("Quantita").Value <> 0 Then
                    PrezzoScarico = ScaricoRest * (ImportoRow / RsArticoli_R("Quantita").Value)
                    PrezzoRimanenza = QuantitàScarico * (ImportoRow / RsArticoli_R("Quantita").Value)
                End If

                ' The same three values feed both the per-document sums and the grand totals.
                Importo = Importo + ImportoRow
                ImportoScarico = ImportoScarico + PrezzoScarico
                ImportoRimanenza = ImportoRimanenza + PrezzoRimanenza

                TotImporto = TotImporto + ImportoRow
                TotImportoScarico = TotImportoScarico + PrezzoScarico
                TotImportoRimanenza = TotImportoRimanenza + PrezzoRimanenza

                RsTmpGrRsMovimentiPerTipoDoc.AddNew()
                If TuttoSuUnaRiga.Value = True Then
                    DatiIntestazioneDocumento(Rs, RsTmpGrRsMovimentiPerTipoDoc, DescrStato)
                End If
                RsTmpGrRsMovimentiPerTipoDoc("codiceriga").Value = RsArticoli_R("Codiceriga").Value
                RsTmpGrRsMovimentiPerTipoDoc("codprcli").Value = RsArticoli_R("codprcli").Value
                RsTmpGrRsMovimentiPerTipoDoc("descrizione").Value = RsArticoli_R("Descrizione").Value
                RsTmpGrRsMovimentiPerTipoDoc("um").Value = RsArticoli_R("um").Value
                RsTmpGrRsMovimentiPerTipoDoc("Lotto").Value = Lotto
                If AncheEstremiScarichi.Value = True Then
                    ' Long text is cut to 995 characters plus " ...", so the stored value is at
                    ' most 999 characters.
                    If EstremiOrdineLotto.Length > 999 Then
                        EstremiOrdineLotto = EstremiOrdineLotto.Substring(0, 995) & " ..."
                    End If
                    RsTmpGrRsMovimentiPerTipoDoc("EstremiOrdiniDdtLotti").Value = EstremiOrdineLotto
                End If
                RsTmpGrRsMovimentiPerTipoDoc("Escludo").Value = RsArticoli_R("Escludo").Value
                RsTmpGrRsMovimentiPerTipoDoc("DtConsPrev").Value = RsArticoli_R("DtConsPrev").Value
                RsTmpGrRsMovimentiPerTipoDoc("Quantita").Value = RsArticoli_R("Quantita").Value
                RsTmpGrRsMovimentiPerTipoDoc("Scarico").Value = ScaricoRest
                ' Rimanenza is computed the same way as QuantitàScarico above.
                RsTmpGrRsMovimentiPerTipoDoc("Rimanenza").Value = RsArticoli_R("Quantita").Value - ScaricoRest
                RsTmpGrRsMovimentiPerTipoDoc("Prezzo").Value = Prezzo * Segno
                ' Only the first 10 characters of the discount string are kept.
                RsTmpGrRsMovimentiPerTipoDoc("sconti").Value = Mid(StringaSconti(RsArticoli_R, db), 1, 10)
                RsTmpGrRsMovimentiPerTipoDoc("Importo").Value = ImportoRow
                RsTmpGrRsMovimentiPerTipoDoc("ImportoScarico").Value = PrezzoScarico
                RsTmpGrRsMovimentiPerTipoDoc("ImportoRimanenza").Value = PrezzoRimanenza
                RsTmpGrRsMovimentiPerTipoDoc.Update()
                RsArticoli_R.MoveNext()
            End While

            RsArticoli_R.Dispose()
            If TotaleImportoDocumento.Value = True Then
                ' The argument order (Importo, ImportoRimanenza, ImportoScarico) matches
                ' ChiudeDocumentoNuovo's parameter order, not the order of the column names.
                ChiudeDocumentoNuovo(RsTmpGrRsMovimentiPerTipoDoc, Importo, ImportoRimanenza, ImportoScarico)
            End If
            Rs.MoveNext()
        End While

        ' The grand-total row is always written, with zeros when no document matched. It gets
        ' AspRiga 2 only when header rows are separate.
        RsTmpGrRsMovimentiPerTipoDoc.AddNew()
        RsTmpGrRsMovimentiPerTipoDoc("descrizione").Value = "Totali importo"
        RsTmpGrRsMovimentiPerTipoDoc("importo").Value = TotImporto
        RsTmpGrRsMovimentiPerTipoDoc("importoscarico").Value = TotImportoScarico
        RsTmpGrRsMovimentiPerTipoDoc("importorimanenza").Value = TotImportoRimanenza
        If TuttoSuUnaRiga.Value = False Then
            RsTmpGrRsMovimentiPerTipoDoc("AspRiga").Value = 2
        End If

        RsTmpGrRsMovimentiPerTipoDoc.Update()

        Rs.Dispose()
    End Sub

    ''' <summary>
    ''' Fills the scratch recordset's current new row with a document's header fields. The caller
    ''' must have called AddNew and calls Update afterwards. NProt is stored as the protocol number
    ''' followed by est: for example 15 and "B" give "15B". nreg holds the document's Articolo.
    ''' </summary>
    Private Sub DatiIntestazioneDocumento(RsDocumenti As MdbSQL.Recordset, RsTmpGrRsMovimentiPerTipoDoc As MdbSQL.Recordset, GF As String)
        Dim DescConto As String = db.RicTabN("Anagrafiche", "Descrizione1", "cfp", RsDocumenti("cfp").Value, "cod", RsDocumenti("conto").Value)
        Dim EstremiDoc As String = db.RicTabN("TipiFatture", "Descrizione", "cod", RsDocumenti("tipodoc").Value)
        EstremiDoc &= " " & N_e_DT_Doc3(RsDocumenti)
        RsTmpGrRsMovimentiPerTipoDoc("tipo").Value = RsDocumenti("TipoDoc").Value
        RsTmpGrRsMovimentiPerTipoDoc("dt").Value = RsDocumenti("Dt").Value.date
        RsTmpGrRsMovimentiPerTipoDoc("NProt").Value = RsDocumenti("NProt").Value.ToString + RsDocumenti("est").Value
        RsTmpGrRsMovimentiPerTipoDoc("EstremiDocumento").Value = EstremiDoc
        RsTmpGrRsMovimentiPerTipoDoc("ndoc").Value = RsDocumenti("ndoc").Value
        RsTmpGrRsMovimentiPerTipoDoc("dtdoc").Value = RsDocumenti("dtdoc").Value
        RsTmpGrRsMovimentiPerTipoDoc("cfp").Value = RsDocumenti("cfp").Value
        RsTmpGrRsMovimentiPerTipoDoc("conto").Value = RsDocumenti("conto").Value
        RsTmpGrRsMovimentiPerTipoDoc("DescrConto").Value = DescConto
        RsTmpGrRsMovimentiPerTipoDoc("coddest").Value = RsDocumenti("coddest").Value
        RsTmpGrRsMovimentiPerTipoDoc("cautrasp").Value = RsDocumenti("cautrasp").Value
        RsTmpGrRsMovimentiPerTipoDoc("nreg").Value = RsDocumenti("articolo").Value
        RsTmpGrRsMovimentiPerTipoDoc("PaOrdine").Value = RsDocumenti("PaOrdine").Value
        RsTmpGrRsMovimentiPerTipoDoc("PaDataOrdine").Value = RsDocumenti("PaDataOrdine").Value
        RsTmpGrRsMovimentiPerTipoDoc("PaCommessa").Value = RsDocumenti("PaCommessa").Value
        RsTmpGrRsMovimentiPerTipoDoc("ChiaveRic").Value = RsDocumenti("ChiaveRic").Value
        RsTmpGrRsMovimentiPerTipoDoc("Agente").Value = RsDocumenti("Agente").Value
        RsTmpGrRsMovimentiPerTipoDoc("Mag").Value = RsDocumenti("Mag").Value
        RsTmpGrRsMovimentiPerTipoDoc("RifCli").Value = RsDocumenti("RifCli").Value
        RsTmpGrRsMovimentiPerTipoDoc("Varie1").Value = RsDocumenti("Varie1").Value
        RsTmpGrRsMovimentiPerTipoDoc("Varie2").Value = RsDocumenti("Varie2").Value
        RsTmpGrRsMovimentiPerTipoDoc("Varie3").Value = RsDocumenti("Varie3").Value
        RsTmpGrRsMovimentiPerTipoDoc("Varie4").Value = RsDocumenti("Varie4").Value
        RsTmpGrRsMovimentiPerTipoDoc("Varie5").Value = RsDocumenti("Varie5").Value
        RsTmpGrRsMovimentiPerTipoDoc("nreg").Value = RsDocumenti("Articolo").Value
        If TuttoSuUnaRiga.Value = False Then
            RsTmpGrRsMovimentiPerTipoDoc("AspRiga").Value = 3
        End If

    End Sub

    ''' <summary>
    ''' Appends one per-document totals row with the sums passed in. No AspRiga is set on this row.
    ''' </summary>
    Private Sub ChiudeDocumentoNuovo(RsTmpGrRsMovimentiPerTipoDoc As MdbSQL.Recordset, TotImporto As Decimal, TotImportoRimanenza As Decimal, TotImportoScarico As Decimal)

        RsTmpGrRsMovimentiPerTipoDoc.AddNew()
        RsTmpGrRsMovimentiPerTipoDoc("descrizione").Value = "Totali importo documento"
        RsTmpGrRsMovimentiPerTipoDoc("importo").Value = TotImporto
        RsTmpGrRsMovimentiPerTipoDoc("importoscarico").Value = TotImportoScarico
        RsTmpGrRsMovimentiPerTipoDoc("importorimanenza").Value = TotImportoRimanenza

        RsTmpGrRsMovimentiPerTipoDoc.Update()

    End Sub

    Private Sub SoloChiaveRic_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles SoloChiaveRic.Trovato

    End Sub


End Class
