''' <summary>
''' Builds two product movement reports from the Q_MovimentiPerProdotto view and shows them in the
''' shared VisGriglia grid. The first button (pConferma1) lists each movement, or only one total per
''' product, in a date range. The second button (pConferma2) gives monthly quantity and amount
''' totals per product for a year, and can add the previous year. Both reports follow the same path:
''' empty a temporary table, open an empty recordset on it, append rows while reading a sorted
''' query, then point the grid at that table. Filter controls are set on load and kept consistent by
''' the event handlers. The one db connection opened on load serves every lookup until the form
''' closes.
''' </summary>
Public Class MovimentiPerProdottoNoCS
    ''' <summary>
    ''' Engine object passed to db.Open on load; the form uses it nowhere else.
    ''' </summary>
    Dim EN As New MdbSQL.Mengine
    ''' <summary>
    ''' Connection shared by every query, lookup and grid on this form; opened in Load and closed in
    ''' FormClosing.
    ''' </summary>
    Dim db As New MdbSQL.Mdb
    Dim Ge As New GeneralCls.GeneralCls
    Private Const Tabe As String = "Articoli"
    ''' <summary>
    ''' Decimal places for quantity (DecQ) and price/amount (DecP) grid columns, read once on load.
    ''' </summary>
    Dim DecP, DecQ As Integer
    Private Shared mylogger As Extensions.Logger = Utility.LOGGERINIT.myLogger

    Private Sub MovimentiPerProdottoNoCS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        McHelp1.zCaption = "clicca qui per istruzioni su " & Me.Text
        ' Opens the company database before any lookup below, because every later RicTabN,
        ' ReadINIfile and Execute call goes through this connection.
        db.Open(EN, DbDitta.StrConn, Start, Me, Nothing, False, False)
        Ge.SettaDbSuTuttiGliRt(Me, db)
        ' Val of an empty setting gives 0, so a missing DecQ or DecP key means the grid columns
        ' show no decimals.
        DecQ = Val(Ge.ReadINIfile(db, "ImpostazioniVarie", "DecQ", ""))
        DecP = Val(Ge.ReadINIfile(db, "ImpostazioniVarie", "DecP", ""))
        ' The default document type and year are the rows whose predef column holds -1.
        SoloTipoDocX.Value = db.RicTabN("tipifatture", "cod", "predef", -1)
        AnnoX.Value = db.RicTabN("anni", "anno", "predef", -1)
        ' The three date controls are copied to locals, passed to RestPrimaEdUltimaDataMovMag,
        ' then written back to the controls in the lines that follow.
        Dim paDt As Date = DataInizioMovMag.Value
        Dim piDt As Date = DaData.Value
        Dim pfDt As Date = AaData.Value
        RestPrimaEdUltimaDataMovMag(paDt, piDt, pfDt, "", db)
        AaData.Value = pfDt
        DaData.Value = piDt
        DataInizioMovMag.Value = paDt
        Dim UltimaData As Date = AaData.Value
        ' The start date moves to 1 January of the end date's year; for example, an end date of 15
        ' June gives a range starting on 1 January of that same year.
        DaData.Value = New DateTime(UltimaData.Year, 1, 1)
        AncheEstremiScarichi.Value = False
        ' Selects the full product range and then sets the panels to match the option buttons as
        ' first shown.
        pTutti.PerformClick()
        x()
    End Sub

    Private Sub MovimentiPerProdottoNoCS_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        db.mClose()
    End Sub

    Private Sub pTutti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pTutti.Click
        DaProdotto.Value = ""
        ' The range runs from an empty code to the last code in CodiciRiga. Because AaProdotto is
        ' then non-empty, both queries take their >= / <= range branch rather than the single-code
        ' branch.
        AaProdotto.Value = db.UltimoValore("CodiciRiga", "Cod", New Object() {}, False)
    End Sub

    Private Sub SoloCategoriaMag_zBinocolo() Handles SoloCategoriaMag.zBinocolo
        ' Opens the category picker positioned on the current value and writes back whatever code
        ' the picker returns.
        VisCategorieMag.CodFiglioSuCuiPosizionare = SoloCategoriaMag.Value
        VisCategorieMag.ShowDialog()
        Me.SoloCategoriaMag.Value = VisCategorieMag.CodFiglioRestituito
    End Sub

    Private Sub SoloTipoDocX_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles SoloTipoDocX.Trovato
        ' Copies the chosen document type's CS and CFP into their controls. CS is always part of
        ' the detail query filter, and CFP decides which account list Conto searches.
        CS.Value = db.RicTabN("TIPIFATTURE", "CS", "COD", SoloTipoDocX.Value)
        CFP.Value = db.RicTabN("TIPIFATTURE", "CFP", "COD", SoloTipoDocX.Value)
    End Sub

    Private Sub SoloTotali_zChange(ByVal Valore As Object, ByVal ValorePrec As Object) Handles SoloTotali.zChange
        ' Totals-only and document-reference output exclude each other; setting one clears the
        ' other (see AncheEstremiScarichi_zChange).
        If SoloTotali.Value = True Then AncheEstremiScarichi.Value = False
    End Sub

    Private Sub CFP_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles CFP.Trovato
        CFPTrovato(CFP.Value, Conto, True)
        ' The caption set by CFPTrovato gets a "Da " prefix.
        Conto.zCaption = "Da " & Conto.zCaption
    End Sub

    Private Sub Conto_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles Conto.Trovato
        SoloCodDest.Value = ""
        ' Clears the destination and limits its picker to the Anagrafiche_R destinations of the
        ' selected customer/supplier type and account.
        SoloCodDest.zRecordSource = "SELECT  CodDest ,ragsocb as Indirizzo ,  tipo,posi, id from Anagrafiche_R where " & Ge.Cw("cfp", CFP.Value) & " and " & Ge.Cw("cod", "=", Conto.Value)
    End Sub

    Private Sub Conto_zInBianco() Handles Conto.zInBianco
        SoloCodDest.Value = ""
        ' With the account blank, the destination picker is filtered on empty type and code
        ' values.
        SoloCodDest.zRecordSource = "SELECT  CodDest ,ragsocb as Indirizzo ,  tipo,posi, id from Anagrafiche_R where " & Ge.Cw("cfp", "") & " and " & Ge.Cw("cod", "=", "")
    End Sub


    Private Sub AncheEstremiScarichi_zChange(ByVal Valore As Object, ByVal ValorePrec As Object) Handles AncheEstremiScarichi.zChange
        If AncheEstremiScarichi.Value = True Then SoloTotali.Value = False
    End Sub

    Private Sub OptNormale_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptNormale.CheckedChanged
        x()
    End Sub
    Private Sub OptPerMese_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptPerMese.CheckedChanged
        x()
    End Sub
    ''' <summary>
    ''' Enables Panel1 for the normal report and Panel2 for the per-month report; runs on load and
    ''' on either option change.
    ''' </summary>
    Private Sub x()
        If OptNormale.Checked Then
            Panel1.Enabled = True
            Panel2.Enabled = False
        Else
            Panel1.Enabled = False
            Panel2.Enabled = True
        End If
    End Sub

    Private Sub pConferma1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pConferma1.Click
        ' Only a warning: without a document type the report still runs and adds quantities and
        ' amounts from different document types together.
        If Me.SoloTipoDocX.Value = "" Then MsgBox("Non è stato selezionato un tipo documento conseguentemente vengono sommati quantità ed importi di tipo diverso!", MsgBoxStyle.Information)
        Dim Mpu As New MpuRe2.Mpu
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Dim RsTmpGrMovimentiPerProdotto As New MdbSQL.Recordset
        ' Empties the table, then opens it with "where 1=0", so the recordset has the table's
        ' columns but no rows and is used only to append through AddNew/Update.
        db.Execute("Truncate Table TmpGrMovimentiPerProdotto", True)
        RsTmpGrMovimentiPerProdotto.Open(db, "select * from TmpGrMovimentiPerProdotto where 1=0", False, "", Nothing, False, False, Nothing, 30)
        LeggeMovPerProdottoNuovo(RsTmpGrMovimentiPerProdotto)
        RsTmpGrMovimentiPerProdotto.Dispose()
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Dim Titolo As String = Me.Text
        ' The report title records each active filter so the grid caption shows what was selected.
        Titolo = Titolo + "TipoDoc=" + Me.SoloTipoDocX.Value + " " + db.RicTabN("TIPIFATTURE", "CS", "COD", SoloTipoDocX.Value)
        Titolo = Titolo + " " + db.RicTabN("CS", "descrizione", "cod", CS.Value)
        Titolo += " dal " & Ge.DtToString(DaData.Value) & " al " & Ge.DtToString(AaData.Value)
        ' An empty AaProdotto means a single product, matching the single-code filter in
        ' LeggeMovPerProdottoNuovo.
        If Me.AaProdotto.Value = "" Then
            Titolo = Titolo + " codice " + Me.DaProdotto.Value + " " + db.RicTabN("codiciriga", "descrizione", "cod", Me.DaProdotto.Value)
        Else
            Titolo = Titolo + " da " + Me.DaProdotto.Value + " a " + Me.AaProdotto.Value
        End If
        If Me.SoloCategoriaMag.Value <> "" Then Titolo = Titolo + " cat.=" + Me.SoloCategoriaMag.Value
        If Me.Conto.Value <> "" Then Titolo = Titolo + " cli/for " + CFP.Value + Me.Conto.Value + " " + db.RicTabN("Anagrafiche", "Descrizione1", "cfp", CFP.Value, "cod", Me.Conto.Value)
        If Me.SoloCodDest.Value <> "" Then Titolo = Titolo + " dest." + Me.SoloCodDest.Value

        FunzioniComuni.ApreVisGriglia(Titolo)
        VisGriglia.GrigliaMov.Db = db
        ' Gives the grid the name of the table behind it for its double-click handling.
        VisGriglia.TabellaPerAprireConDoppioClick.Text = "TmpGrMovimentiPerProdotto"
        ' Picks one of three column layouts: detail with lot/order references, plain detail, or
        ' per-product totals only.
        If SoloTotali.Value = False Then
            If AncheEstremiScarichi.Value = True Then
                VisGriglia.GrigliaMov.ZRecordSource = "Select tipo, NProt,Codiceriga AS Codice,Descrizione,DescrConto as CliFor, DT as Data,Quantita,Prezzo,Sconti,Importo,EstremiLotti,EstremiOrdini,nreg,id,aspriga from TmpGrMovimentiPerProdotto"
            Else
                VisGriglia.GrigliaMov.ZRecordSource = "Select tipo, NProt,Codiceriga as Codice,Descrizione,DescrConto as CliFor, DT as Data,Quantita,Prezzo,Sconti,Importo,nreg,id,aspriga from TmpGrMovimentiPerProdotto"
            End If
        Else
            VisGriglia.GrigliaMov.ZRecordSource = "Select Codiceriga as Codice,Descrizione,Quantita,Importo,id,aspriga from TmpGrMovimentiPerProdotto"
        End If
        VisGriglia.GrigliaMov.zValoreIniziale = Nothing
        ' Quantity columns are formatted with DecQ decimals and price columns with DecP.
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Quantita", DecQ))
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Prezzo", DecP))
        VisGriglia.GrigliaMov.McRefresh1(False)
        VisGriglia.GrigliaMov.Visible = True
    End Sub

    ''' <summary>
    ''' Fills the temp table from a query sorted by product code. In detail mode each product gets a
    ''' header row, one row per movement, a "totali" row and a blank row. In totals mode it gets one
    ''' row. A final "totale generale" row closes the table. For example, rows A qty 5, A qty 3 with
    ''' NOTAVAR "1", then B qty 2 give header A, 5, -3, totali 2, blank, header B, 2, totali 2,
    ''' blank, totale generale.
    ''' </summary>
    Private Sub LeggeMovPerProdottoNuovo(ByVal RsTmpGrMovimentiPerProdotto As MdbSQL.Recordset)
        Dim Vect(20) As String
        ' Vect is filled only when a category is chosen. The loop below reads slots 0 to 19 and
        ' skips empty ones.
        If Me.SoloCategoriaMag.Value <> "" Then EsplodeCategorieMag_RestArray(Me.SoloCategoriaMag.Value, Vect, db)
        Dim St As String
        ' "▲" marks "no product opened yet". CodiceRiga keeps this value, so CodiceRigaPrec <>
        ' CodiceRiga below means a product group is open and needs closing.
        Dim CodiceRigaPrec As String = "▲"
        Dim CodiceRiga As String = CodiceRigaPrec
        Dim TotQuaCodiceriga As Decimal = 0
        Dim TotImpCodiceriga As Decimal = 0
        ' Grand amount total across all products; unlike the per-product totals it is never reset.
        Dim TotImpCodiceriga2 As Decimal = 0
        Dim RsTmpGrMovimentiPerProdotto2 As New MdbSQL.Recordset

        'compone la query
        St = "select * from Q_MovimentiPerProdotto "
        St += " where 1=1 "

        If AaProdotto.Value = "" Then
            St += " And " & Ge.Cw("CodiceRiga", "=", DaProdotto.Value)
        Else
            St += " And " & Ge.Cw("CodiceRiga", ">=", DaProdotto.Value) _
                & " And " & Ge.Cw("CodiceRiga", "<=", AaProdotto.Value)
        End If
        If SoloTipoDocX.Value <> "" Then
            St += " and " & Ge.Cw("TipoDoc", "=", SoloTipoDocX.Value)
        End If
        St += " and " & Ge.Cw("dt", ">=", DaData.Value)
        St += " and " & Ge.Cw("dt", "<=", AaData.Value)
        ' The CS filter is always added, using whatever value the document type lookup put in CS.
        St += " and " & Ge.Cw("CS", "=", CS.Value)
        If Me.Conto.Value <> "" Then St += " and " & Ge.Cw("cfp", "=", CFP.Value) & " and " & Ge.Cw("conto", "=", Me.Conto.Value)
        If Me.SoloCodDest.Value <> "" Then St += " and " & Ge.Cw("coddest", "=", SoloCodDest.Value)
        ' Sorting by CodiceRiga first keeps each product's rows together, which the group break
        ' below depends on; date order follows within a product.
        St += " ORDER BY CodiceRiga,DT,Articolo,POSI"
        RsTmpGrMovimentiPerProdotto2.Open(db, St, False, "", Nothing, False, True, Nothing, 30)
        While Not RsTmpGrMovimentiPerProdotto2.NoMatch
            ' With no category filter every row is processed; otherwise a row is kept only if its
            ' product's CategoriaMag equals some non-empty Vect slot, and skipped to vf if none
            ' matches.
            If SoloCategoriaMag.Value = "" Then GoTo ve
            For I As Integer = 0 To 19
                If Vect(I) = "" Then Continue For
                Dim CategoriaMagOrdine As String = db.RicTabN("CodiciRiga", "CategoriaMag", "Cod", (RsTmpGrMovimentiPerProdotto2.Field("codiceriga").Value))
                If db.RicTabN("CodiciRiga", "CategoriaMag", "Cod", (RsTmpGrMovimentiPerProdotto2.Field("codiceriga").Value)) = Vect(I) Then GoTo ve
            Next
            GoTo vf
ve:
            ' A new code starts a group: the previous group, if any, is closed with its totals,
            ' the counters are reset, and a header is written for the new code.
            If RsTmpGrMovimentiPerProdotto2.Field("codiceriga").Value <> CodiceRigaPrec Then
                'l'articolo è cambiato occorre profilare un nuovo prodotto
                If CodiceRigaPrec <> CodiceRiga Then
                    ChiudeProdottoNuovo(CodiceRigaPrec, RsTmpGrMovimentiPerProdotto, TotQuaCodiceriga, TotImpCodiceriga)
                End If
                TotQuaCodiceriga = 0
                TotImpCodiceriga = 0
                Call IntestaProdottoNuovo((RsTmpGrMovimentiPerProdotto2.Field("codiceriga").Value), RsTmpGrMovimentiPerProdotto)
                CodiceRigaPrec = (RsTmpGrMovimentiPerProdotto2.Field("codiceriga").Value)
            End If
            'aggiungo al prodotto precedente
            Dim Segno As Integer = 1
            ' Rows with NOTAVAR "1" count as negative, so both the detail row and all totals
            ' subtract them.
            If RsTmpGrMovimentiPerProdotto2.Field("NOTAVAR").Value = "1" Then Segno = -1
            Dim RsTmpGrMovimentiPerProdottoQua As Decimal = RsTmpGrMovimentiPerProdotto2.Field("Quantita").Value * Segno
            Dim RsTmpGrMovimentiPerProdottoImp As Decimal = RsTmpGrMovimentiPerProdotto2.Field("Importo").Value * Segno
            TotQuaCodiceriga += RsTmpGrMovimentiPerProdottoQua
            TotImpCodiceriga += RsTmpGrMovimentiPerProdottoImp
            TotImpCodiceriga2 += RsTmpGrMovimentiPerProdottoImp
            Dim Descr As String = db.RicTabN("TipiFatture", "Descrizione", "cod", RsTmpGrMovimentiPerProdotto2.Field("tipodoc").Value)
            ' The description column holds the document type description, a line break, and the
            ' document number and date from N_e_DT_Doc3.
            Descr += vbCrLf & " " & N_e_DT_Doc3(RsTmpGrMovimentiPerProdotto2)

            Dim SpartoProvvisori As String = ""
            ' Document and lot references are looked up only when they are asked for, because each
            ' lookup runs extra queries per row.
            If AncheEstremiScarichi.Value = True Then SpartoProvvisori = LeggeEstremiDdtOrdini(RsTmpGrMovimentiPerProdotto2)

            Dim SpartoProvvisoriLotti As String = ""
            If AncheEstremiScarichi.Value = True Then SpartoProvvisoriLotti = LeggeEstremiLotti(RsTmpGrMovimentiPerProdotto2)
            Dim Lotto As String
            ' When ArtLottoScar is 0 the row's own Lotto is used; otherwise the lot is read from
            ' the Fatture_r row with that Articolo and NL.
            If RsTmpGrMovimentiPerProdotto2.Field("ArtLottoScar").Value = 0 Then
                Lotto = RsTmpGrMovimentiPerProdotto2.Field("Lotto").Value
            Else
                Lotto = db.RicTabN("Fatture_r", "Lotto", "Articolo", RsTmpGrMovimentiPerProdotto2.Field("ArtLottoScar").Value, "NL", RsTmpGrMovimentiPerProdotto2.Field("NLLottoScar").Value)
            End If
            ' In totals-only mode no detail row is written, but the totals above have already been
            ' added.
            If Me.SoloTotali.Value = False Then
                RsTmpGrMovimentiPerProdotto.AddNew()
                ' Only the date part is stored, dropping any time of day.
                RsTmpGrMovimentiPerProdotto.Field("dt").Value = RsTmpGrMovimentiPerProdotto2.Field("Dt").Value.date
                RsTmpGrMovimentiPerProdotto.Field("Tipo").Value = RsTmpGrMovimentiPerProdotto2.Field("tipodoc").Value
                ' The protocol number is shown with its est suffix appended.
                RsTmpGrMovimentiPerProdotto.Field("NProt").Value = RsTmpGrMovimentiPerProdotto2.Field("NProt").Value.ToString + RsTmpGrMovimentiPerProdotto2.Field("est").Value
                RsTmpGrMovimentiPerProdotto.Field("DescrConto").Value = RsTmpGrMovimentiPerProdotto2.Field("conto").Value + " " + db.RicTabN("Anagrafiche", "Descrizione1", "cfp", RsTmpGrMovimentiPerProdotto2.Field("cfp").Value, "cod", RsTmpGrMovimentiPerProdotto2.Field("conto").Value)
                RsTmpGrMovimentiPerProdotto.Field("descrizione").Value = Descr
                If AncheEstremiScarichi.Value = True Then
                    RsTmpGrMovimentiPerProdotto.Field("EstremiOrdini").Value = SpartoProvvisori
                    RsTmpGrMovimentiPerProdotto.Field("EstremiLotti").Value = SpartoProvvisoriLotti
                End If
                RsTmpGrMovimentiPerProdotto.Field("Lotto").Value = Lotto
                RsTmpGrMovimentiPerProdotto.Field("cs").Value = RsTmpGrMovimentiPerProdotto2.Field("CS").Value
                RsTmpGrMovimentiPerProdotto.Field("Quantita").Value = RsTmpGrMovimentiPerProdottoQua
                RsTmpGrMovimentiPerProdotto.Field("Prezzo").Value = RsTmpGrMovimentiPerProdotto2.Field("Prezzo").Value
                ' The discount string is cut to its first 10 characters.
                RsTmpGrMovimentiPerProdotto.Field("sconti").Value = Mid(StringaSconti(RsTmpGrMovimentiPerProdotto2, db), 1, 10)
                RsTmpGrMovimentiPerProdotto.Field("Importo").Value = RsTmpGrMovimentiPerProdottoImp
                RsTmpGrMovimentiPerProdotto.Field("nreg").Value = RsTmpGrMovimentiPerProdotto2.Field("articolo").Value
                RsTmpGrMovimentiPerProdotto.Update()
            End If
vf:
            RsTmpGrMovimentiPerProdotto2.MoveNext()
        End While
        RsTmpGrMovimentiPerProdotto2.Dispose()
        ' Closes the last product group. If no row passed the filters the sentinel is unchanged
        ' and nothing is written, but the grand total row below is still added with 0.
        If CodiceRigaPrec <> CodiceRiga Then
            ChiudeProdottoNuovo(CodiceRigaPrec, RsTmpGrMovimentiPerProdotto, TotQuaCodiceriga, TotImpCodiceriga)
        End If
        RsTmpGrMovimentiPerProdotto.AddNew()
        RsTmpGrMovimentiPerProdotto.Field("descrizione").Value = "totale generale"
        RsTmpGrMovimentiPerProdotto.Field("Importo").Value = TotImpCodiceriga2
        ' AspRiga 2 is the value this form gives to header and total rows.
        RsTmpGrMovimentiPerProdotto.Field("AspRiga").Value = 2
        RsTmpGrMovimentiPerProdotto.Update()
    End Sub
    ''' <summary>
    ''' Writes a product header row (code, description and unit of measure in parentheses) in detail
    ''' mode only; in totals mode ChiudeProdottoNuovo writes the product's single row instead.
    ''' </summary>
    Private Sub IntestaProdottoNuovo(ByVal CodiceRiga As String, ByVal RsTmpGrMovimentiPerProdotto As MdbSQL.Recordset)
        If SoloTotali.Value = False Then
            RsTmpGrMovimentiPerProdotto.AddNew()
            RsTmpGrMovimentiPerProdotto.Field("CodiceRiga").Value = CodiceRiga
            Dim St As String = db.RicTabN("CODICIRIGA", "descrizione", "cod", CodiceRiga)
            Dim Um As String = db.RicTabN("CODICIRIGA", "um", "cod", CodiceRiga)
            If Um <> "" Then
                St += "  (" & Um & ")"
            End If
            ' Reads back the stored code: an empty code gets the fixed label for rows with no
            ' product code in place of a description.
            If RsTmpGrMovimentiPerProdotto.Field("CodiceRiga").Value = "" Then
                St = "Righe senza codice prodotto"
            End If
            RsTmpGrMovimentiPerProdotto.Field("Descrizione").Value = St
            RsTmpGrMovimentiPerProdotto.Field("AspRiga").Value = 2
            RsTmpGrMovimentiPerProdotto.Update()
        End If
    End Sub
    ''' <summary>
    ''' Closes one product group with the quantity and amount totals gathered by the caller.
    ''' </summary>
    Private Sub ChiudeProdottoNuovo(ByVal Codiceriga As String, ByVal RsTmpGrMovimentiPerProdotto As MdbSQL.Recordset,
                                    ByVal TotQuaCodiceriga As Decimal, ByVal TotImpCodiceriga As Decimal)
        If SoloTotali.Value = False Then
            RsTmpGrMovimentiPerProdotto.AddNew()
            RsTmpGrMovimentiPerProdotto.Field("descrizione").Value = "totali"
            RsTmpGrMovimentiPerProdotto.Field("Quantita").Value = TotQuaCodiceriga
            RsTmpGrMovimentiPerProdotto.Field("Importo").Value = TotImpCodiceriga
            RsTmpGrMovimentiPerProdotto.Field("AspRiga").Value = 2
            RsTmpGrMovimentiPerProdotto.Update()
            ' An empty row is appended after each product's totals, which separates products in
            ' the grid.
            RsTmpGrMovimentiPerProdotto.AddNew()
            RsTmpGrMovimentiPerProdotto.Update()
        Else
            ' In totals-only mode this is the product's only row: code, description with unit, and
            ' totals, with no AspRiga set.
            RsTmpGrMovimentiPerProdotto.AddNew()
            RsTmpGrMovimentiPerProdotto.Field("CodiceRiga").Value = Codiceriga
            Dim St As String = db.RicTabN("CODICIRIGA", "descrizione", "cod", Codiceriga)
            Dim Um As String = db.RicTabN("CODICIRIGA", "um", "cod", Codiceriga)
            If Um <> "" Then
                St += "  (" & Um & ")"
            End If
            RsTmpGrMovimentiPerProdotto.Field("Descrizione").Value = St
            RsTmpGrMovimentiPerProdotto.Field("Quantita").Value = TotQuaCodiceriga
            RsTmpGrMovimentiPerProdotto.Field("Importo").Value = TotImpCodiceriga
            RsTmpGrMovimentiPerProdotto.Update()
        End If
    End Sub
    ''' <summary>
    ''' Collects up to three references for a movement row (from RestEstremiDdtFatturato, from
    ''' RestEstremiOrdineScaricato, and from RigaGiaFatturata when it returns non-zero). Each is
    ''' prefixed "- " and separated by CRLF. Returns an empty string when none applies.
    ''' </summary>
    Private Function LeggeEstremiDdtOrdini(ByVal TaRigheCorpo As MdbSQL.Recordset) As String
        Dim RsSpartoProvvisori As String = ""
        Dim RsSparto As String = ""
        RsSparto = FunzioniComuni.RestEstremiDdtFatturato(TaRigheCorpo.Field("ArtDdtFat").Value, TaRigheCorpo.Field("SaldoDdt").Value, db, False)
        If RsSparto <> "" Then
            If RsSpartoProvvisori <> "" Then RsSpartoProvvisori = RsSpartoProvvisori & vbCrLf
            RsSpartoProvvisori = RsSpartoProvvisori & "- " & RsSparto
        End If
        RsSparto = FunzioniComuni.RestEstremiOrdineScaricato(TaRigheCorpo.Field("ArtOrdFat").Value, TaRigheCorpo.Field("SaldoOrd").Value,
                                                             db)
        If RsSparto <> "" Then
            If RsSpartoProvvisori <> "" Then RsSpartoProvvisori = RsSpartoProvvisori & vbCrLf
            RsSpartoProvvisori = RsSpartoProvvisori & "- " & RsSparto
        End If
        ' The third entry is added when RigaGiaFatturata returns non-zero, using RsSparto as it
        ' stands after that call.
        If FunzioniComuni.RigaGiaFatturata(TaRigheCorpo.Field("Articolo").Value, TaRigheCorpo.Field("Nl").Value, False, TaRigheCorpo.Field("TipologiaDoc").Value,
                                        db, RsSparto, 0, False) <> 0 Then
            If RsSpartoProvvisori <> "" Then RsSpartoProvvisori = RsSpartoProvvisori & vbCrLf
            RsSpartoProvvisori = RsSpartoProvvisori & "- " & RsSparto
        End If
        Return RsSpartoProvvisori
    End Function
    ''' <summary>
    ''' Builds the lot references for a movement row in the same "- " / CRLF format; returns an
    ''' empty string when neither source yields text.
    ''' </summary>
    Private Function LeggeEstremiLotti(ByVal TaRigheCorpo As MdbSQL.Recordset) As String
        Dim RsSpartoProvvisori As String = ""
        Dim RsSparto As String = ""
        RsSparto = RestEstremiLottoScaricato(TaRigheCorpo.Field("ArtLottoScar").Value, TaRigheCorpo.Field("NlLottoScar").Value, db)
        If RsSparto <> "" Then
            If RsSpartoProvvisori <> "" Then RsSpartoProvvisori = RsSpartoProvvisori & vbCrLf
            RsSpartoProvvisori = RsSpartoProvvisori & "- " & RsSparto
        End If
        ' The LottoGiaScaricato entry is added only when the call returns non-zero and RsSparto is
        ' not empty after it.
        If LottoGiaScaricato(TaRigheCorpo.Field("Articolo").Value, TaRigheCorpo.Field("Nl").Value, TaRigheCorpo.Field("Quantita").Value, False, db, RsSparto) <> 0 Then
            If RsSparto <> "" Then
                If RsSpartoProvvisori <> "" Then RsSpartoProvvisori = RsSpartoProvvisori & vbCrLf
                RsSpartoProvvisori = RsSpartoProvvisori & "- " & RsSparto
            End If
        End If
        Return RsSpartoProvvisori
    End Function


    Private Sub pConferma2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pConferma2.Click
        ' Unlike the detail report, the monthly report stops here when no document type is
        ' selected.
        If Me.SoloTipoDocX.Value = "" Then MsgBox("Non è stato selezionato un tipo documento ", MsgBoxStyle.Information) : Exit Sub
        Dim Mpu As New MpuRe2.Mpu
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Dim RsTmpGrPerMese As New MdbSQL.Recordset
        ' Empties the table and opens a zero-row recordset on it for appending, as in
        ' pConferma1_Click.
        db.Execute("Truncate Table TmpGrPerMese ", True)
        RsTmpGrPerMese.Open(db, "select * from TmpGrPerMese where 1=0", False, "", Nothing, False, False, Nothing, 30)
        Elabora2(RsTmpGrPerMese, Mpu)
        RsTmpGrPerMese.Dispose()

        Me.Cursor = System.Windows.Forms.Cursors.Default

        Dim Titolo As String = "Prodotti movimentati o fatturati per mese"

        Titolo = Titolo + "TipoDoc=" + Me.SoloTipoDocX.Value + " " + db.RicTabN("TIPIFATTURE", "CS", "COD", SoloTipoDocX.Value)
        Titolo += " anno=" & AnnoX.Value.ToString()
        If Me.AaProdotto.Value = "" Then
            Titolo = Titolo + " codice " + Me.DaProdotto.Value + " " + db.RicTabN("codiciriga", "descrizione", "cod", Me.DaProdotto.Value)
        Else
            Titolo = Titolo + " da " + Me.DaProdotto.Value + " a " + Me.AaProdotto.Value
        End If

        If Me.SoloCategoriaMag.Value <> "" Then Titolo = Titolo + " cat.=" + Me.SoloCategoriaMag.Value

        If Me.Conto.Value <> "" Then Titolo = Titolo + " cli/for " + CFP.Value + Me.Conto.Value + " " + db.RicTabN("Anagrafiche", "Descrizione1", "cfp", CFP.Value, "cod", Me.Conto.Value)
        If Me.SoloCodDest.Value <> "" Then Titolo = Titolo + " dest." + Me.SoloCodDest.Value

        FunzioniComuni.ApreVisGriglia(Titolo)
        VisGriglia.GrigliaMov.Db = db
        VisGriglia.TabellaPerAprireConDoppioClick.Text = "TmpGrPerMese"
        ' Column list for the grid query. Each fragment ends with a comma so that "id,aspriga" can
        ' follow. If no option is checked, only code, description and year are shown.
        Dim MatUnificata As String = ""

        ' OptTutto shows quantity and amount for each month plus the two row totals, renaming
        ' Q1..Q12 and P1..P12 to month-named headings.
        If OptTutto.Checked = True Then
            MatUnificata += "Q1 as Qua_GEN,P1 as Prez_GEN,"
            MatUnificata += "Q2 as Qua_FEB,P2 as Prez_FEB,"
            MatUnificata += "Q3 as Qua_MAR,P3 as Prez_MAR,"
            MatUnificata += "Q4 as Qua_APR,P4 as Prez_APR,"
            MatUnificata += "Q5 as Qua_MAG,P5 as Prez_MAG,"
            MatUnificata += "Q6 as Qua_GIU,P6 as Prez_GIU,"
            MatUnificata += "Q7 as Qua_LUG,P7 as Prez_LUG,"
            MatUnificata += "Q8 as Qua_AGO,P8 as Prez_AGO,"
            MatUnificata += "Q9 as Qua_SET,P9 as Prez_SET,"
            MatUnificata += "Q10 as Qua_OTT,P10 as Prez_OTT,"
            MatUnificata += "Q11 as Qua_NOV,P11 as Prez_NOV,"
            MatUnificata += "Q12 as Qua_DIC,P12 as Prez_DIC,"
            MatUnificata += " TotQ as TotQua, TotP as TotPrez,"
        End If
        If OptQuantita.Checked = True Then
            MatUnificata += "Q1 as Qua_GEN,"
            MatUnificata += "Q2 as Qua_FEB,"
            MatUnificata += "Q3 as Qua_MAR,"
            MatUnificata += "Q4 as Qua_APR,"
            MatUnificata += "Q5 as Qua_MAG,"
            MatUnificata += "Q6 as Qua_GIU,"
            MatUnificata += "Q7 as Qua_LUG,"
            MatUnificata += "Q8 as Qua_AGO,"
            MatUnificata += "Q9 as Qua_SET,"
            MatUnificata += "Q10 as Qua_OTT,"
            MatUnificata += "Q11 as Qua_NOV,"
            MatUnificata += "Q12 as Qua_DIC,"
            MatUnificata += " TotQ as TotQua,"
        End If
        If OptImporti.Checked = True Then
            MatUnificata += "P1 as Prez_GEN,"
            MatUnificata += "P2 as Prez_FEB,"
            MatUnificata += "P3 as Prez_MAR,"
            MatUnificata += "P4 as Prez_APR,"
            MatUnificata += "P5 as Prez_MAG,"
            MatUnificata += "P6 as Prez_GIU,"
            MatUnificata += "P7 as Prez_LUG,"
            MatUnificata += "P8 as Prez_AGO,"
            MatUnificata += "P9 as Prez_SET,"
            MatUnificata += "P10 as Prez_OTT,"
            MatUnificata += "P11 as Prez_NOV,"
            MatUnificata += "P12 as Prez_DIC,"
            MatUnificata += "TotP as TotPrez,"
        End If
        VisGriglia.GrigliaMov.ZRecordSource = "Select Codiceriga AS Codice,Descrizione, Anno, " & MatUnificata & "id,aspriga from TmpGrPerMese"
        VisGriglia.GrigliaMov.zValoreIniziale = Nothing
        ' Formats for all 26 month and total columns are added whichever option chose the visible
        ' columns; quantities use DecQ and amounts use DecP.
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Qua_GEN", DecQ))
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Qua_FEB", DecQ))
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Qua_MAR", DecQ))
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Qua_APR", DecQ))
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Qua_MAG", DecQ))
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Qua_GIU", DecQ))
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Qua_LUG", DecQ))
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Qua_AGO", DecQ))
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Qua_SET", DecQ))
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Qua_OTT", DecQ))
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Qua_NOV", DecQ))
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Qua_DIC", DecQ))
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("TotQua", DecQ))
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Prez_GEN", DecP))
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Prez_FEB", DecP))
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Prez_MAR", DecP))
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Prez_APR", DecP))
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Prez_MAG", DecP))
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Prez_GIU", DecP))
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Prez_LUG", DecP))
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Prez_AGO", DecP))
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Prez_SET", DecP))
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Prez_OTT", DecP))
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Prez_NOV", DecP))
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Prez_DIC", DecP))
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("TotPrez", DecP))
        VisGriglia.GrigliaMov.McRefresh1(False)
        VisGriglia.GrigliaMov.Visible = True
    End Sub

    ''' <summary>
    ''' Builds one temp-table row per product and year from monthly sums, then adds a TOTALI row for
    ''' each year shown.
    ''' </summary>
    Private Sub Elabora2(ByVal RsTmpGrPerMese As MdbSQL.Recordset, ByVal St As MpuRe2.Mpu)
        Dim Vect(20) As String
        If Me.SoloCategoriaMag.Value <> "" Then EsplodeCategorieMag_RestArray(Me.SoloCategoriaMag.Value, Vect, db)

        Dim strSQL As String
        ' First index is the month (1 to 12 are used). Second index is the year slot: 0 for the
        ' selected year, 1 for the previous year. TotGenQ/TotGenP sum all products and are never
        ' reset.
        Dim Q(13, 2) As Decimal
        Dim P(13, 2) As Decimal
        Dim TotGenQ(13, 2) As Decimal
        Dim TotGenP(13, 2) As Decimal
        ' "▲" means no product group opened yet; AnnoPrec 0 forces a group break on the first row.
        Dim NomePrec As String = "▲"
        Dim AnnoPrec As Short = 0
        Dim TmpGrPerMese As New MdbSQL.Recordset
        ' The view is summed by year, month, product and NOTAVAR, so credit-type sums arrive as
        ' separate rows and can be negated before merging.
        strSQL = "Select Anno,Month(Dt) As mese, CodiceRiga,Notavar, SUM(Quantita) As SommaDiQuantita, SUM(Importo) As SommaDiImporto From dbo.Q_MovimentiPerProdotto"
        ' Year filter: only the selected year, or also the year before when AncheAnnoPrec2 is set.
        If Me.AncheAnnoPrec2.Value = False Then
            strSQL += " where ( Anno = " & Val(AnnoX.Value).ToString() & " ) "
        Else
            strSQL += " where ( Anno = " & Val(AnnoX.Value).ToString() & " or Anno = " & (AnnoX.Value - 1).ToString() & " ) "
        End If
        strSQL += " and " & Ge.Cw("TipoDoc", "=", SoloTipoDocX.Value)


        If AaProdotto.Value = "" Then
            strSQL += " And " & Ge.Cw("CodiceRiga", "=", DaProdotto.Value)
        Else
            strSQL += " And " & Ge.Cw("CodiceRiga", ">=", DaProdotto.Value) _
                & " And " & Ge.Cw("CodiceRiga", "<=", AaProdotto.Value)
        End If

        If Me.Conto.Value <> "" Then strSQL += " and " & Ge.Cw("cfp", "=", CFP.Value) & " and " & Ge.Cw("conto", "=", Me.Conto.Value)
        If Me.SoloCodDest.Value <> "" Then strSQL += " and " & Ge.Cw("coddest", "=", SoloCodDest.Value)

        strSQL += " Group By Month(Dt), CodiceRiga, Anno,Notavar "
        ' Sorting by code then year makes each product/year pair one run of rows, which the break
        ' test below depends on.
        strSQL += " order by CodiceRiga, Anno , MESE,Notavar"
        TmpGrPerMese.Open(db, strSQL, False, "", Nothing, False, True, Nothing, 30)
        While Not (TmpGrPerMese.NoMatch)
            If SoloCategoriaMag.Value = "" Then GoTo ve
            For I As Integer = 0 To 19
                If Vect(I) = "" Then Continue For
                Dim CategoriaMagOrdine As String = db.RicTabN("CodiciRiga", "CategoriaMag", "Cod", (TmpGrPerMese.Field("CodiceRiga").Value))
                If db.RicTabN("CodiciRiga", "CategoriaMag", "Cod", (TmpGrPerMese.Field("CodiceRiga").Value)) = Vect(I) Then GoTo ve
            Next
            GoTo vf
ve:
            ' Rows come ordered by code, then year, so any new product/year pair shows as a
            ' different code or a different year. The first row always opens a group through Anno <> 0,
            ' because AnnoPrec starts at 0.
            If TmpGrPerMese.Field("CodiceRiga").Value <> NomePrec Or
                TmpGrPerMese.Field("Anno").Value <> AnnoPrec Then
                ' Skips writing on the first group, when nothing has been gathered yet.
                If NomePrec <> "▲" Then
                    'l'articolo è cambiato occorre resettare i totali generali
                    ScriveTabellaTmpGrPerMese(RsTmpGrPerMese, NomePrec, AnnoPrec, Q, P, TotGenQ, TotGenP)
                End If
                NomePrec = TmpGrPerMese.Field("CodiceRiga").Value
                AnnoPrec = TmpGrPerMese.Field("Anno").Value
                ' Both year slots for months 0 to 12 are cleared for each new product/year group.
                For I As Integer = 0 To 12
                    Q(I, 0) = 0
                    P(I, 0) = 0
                Next
                For I As Integer = 0 To 12
                    Q(I, 1) = 0
                    P(I, 1) = 0
                Next
            End If
            Dim IndiceAnno As Short = 0
            ' Rows of the selected year go to slot 0 and the others (the year before) to slot 1.
            If TmpGrPerMese.Field("Anno").Value = AnnoX.Value Then
                IndiceAnno = 0
            Else
                IndiceAnno = 1
            End If
            Dim Segno As Integer = 1
            ' NOTAVAR "1" sums are subtracted; for example, January 10 plus a January credit row
            ' of 4 gives Q(1,0) = 6.
            If TmpGrPerMese.Field("NOTAVAR").Value = "1" Then Segno = -1
            Dim QuantitaProv As Decimal = TmpGrPerMese.Field("SommaDiQuantita").Value * Segno
            Dim PrezzoProv As Decimal = TmpGrPerMese.Field("SommaDiImporto").Value * Segno
            ' The month number from Month(Dt) indexes the arrays directly, so January lands in
            ' index 1.
            Q(TmpGrPerMese.Field("Mese").Value, IndiceAnno) = Q(TmpGrPerMese.Field("Mese").Value, IndiceAnno) + QuantitaProv
            P(TmpGrPerMese.Field("Mese").Value, IndiceAnno) = P(TmpGrPerMese.Field("Mese").Value, IndiceAnno) + PrezzoProv
vf:
            TmpGrPerMese.MoveNext()
        End While
        TmpGrPerMese.Dispose()
        ' Writes the last product/year group, which the loop's break test never reaches.
        If NomePrec <> "▲" Then
            ScriveTabellaTmpGrPerMese(RsTmpGrPerMese, NomePrec, AnnoPrec, Q, P, TotGenQ, TotGenP)
        End If
        ' The previous year's TOTALI row is written first, when requested, then the selected
        ' year's.
        If AncheAnnoPrec2.Value = True Then Totali((AnnoX.Value) - 1, RsTmpGrPerMese, TotGenQ, TotGenP)
        Totali(AnnoX.Value, RsTmpGrPerMese, TotGenQ, TotGenP)

    End Sub

    ''' <summary>
    ''' Appends one product/year row with Q1..Q12, P1..P12 and the row totals TotQ/TotP, and adds
    ''' each month into the grand-total arrays for that year's slot.
    ''' </summary>
    Private Sub ScriveTabellaTmpGrPerMese(ByVal RsTmpGrPerMese As MdbSQL.Recordset, ByVal CodiceRigaPrec As String, ByVal AnnoPrec As Short,
                                          ByVal Q(,) As Decimal, ByVal P(,) As Decimal, ByRef TotGenQ(,) As Decimal, ByRef TotGenP(,) As Decimal)
        RsTmpGrPerMese.AddNew()
        RsTmpGrPerMese.Field("CodiceRiga").Value = CodiceRigaPrec
        Dim St As String = db.RicTabN("CODICIRIGA", "descrizione", "cod", CodiceRigaPrec)
        ' Reads back the stored code; an empty code gets the label for rows with no product code.
        If RsTmpGrPerMese.Field("CodiceRiga").Value = "" Then St = "Righe senza codice prodotto"
        RsTmpGrPerMese.Field("descrizione").Value = St
        RsTmpGrPerMese.Field("Anno").Value = AnnoPrec
        Dim TotRighe As Decimal = 0
        Dim TotRighe2 As Decimal = 0
        For I As Integer = 1 To 12
            Dim IndiceAnno As Short = 0
            ' The slot depends only on AnnoPrec, so the same slot is used for all twelve months.
            If AnnoPrec = AnnoX.Value Then
                IndiceAnno = 0
            Else
                IndiceAnno = 1
            End If
            RsTmpGrPerMese.Field("Q" & I.ToString).Value = Q(I, IndiceAnno)

            TotRighe += Q(I, IndiceAnno)
            RsTmpGrPerMese.Field("P" & I.ToString).Value = P(I, IndiceAnno)
            TotRighe2 += P(I, IndiceAnno)
            ' Adds each month into the grand totals; Totali later writes these as the TOTALI rows.
            TotGenQ(I, IndiceAnno) += Q(I, IndiceAnno)
            TotGenP(I, IndiceAnno) += P(I, IndiceAnno)
        Next
        RsTmpGrPerMese.Field("TotQ").Value = TotRighe
        RsTmpGrPerMese.Field("TotP").Value = TotRighe2
        RsTmpGrPerMese.Update()
    End Sub

    ''' <summary>
    ''' Writes a TOTALI row for one year from the grand-total slot that matches it, with row totals
    ''' and AspRiga 2.
    ''' </summary>
    Private Sub Totali(ByVal Anno As Short, ByVal RsTmpGrPerMese As MdbSQL.Recordset, ByRef TotGenQ(,) As Decimal, ByRef TotGenP(,) As Decimal)
        RsTmpGrPerMese.AddNew()
        RsTmpGrPerMese.Field("descrizione").Value = "TOTALI"
        RsTmpGrPerMese.Field("Anno").Value = Anno
        Dim TotRighe As Decimal = 0
        Dim TotRighe2 As Decimal = 0
        For I As Integer = 1 To 12
            Dim IndiceAnno As Short = 0
            ' The selected year reads slot 0 and any other year reads slot 1, matching how
            ' Elabora2 filled them.
            If Anno = AnnoX.Value Then
                IndiceAnno = 0
            Else
                IndiceAnno = 1
            End If
            RsTmpGrPerMese.Field("Q" & I.ToString).Value = TotGenQ(I, IndiceAnno)
            TotRighe += TotGenQ(I, IndiceAnno)
            RsTmpGrPerMese.Field("P" & I.ToString).Value = TotGenP(I, IndiceAnno)
            TotRighe2 += TotGenP(I, IndiceAnno)
        Next
        RsTmpGrPerMese.Field("TotQ").Value = TotRighe
        RsTmpGrPerMese.Field("TotP").Value = TotRighe2
        RsTmpGrPerMese.Field("AspRiga").Value = 2
        RsTmpGrPerMese.Update()
    End Sub

End Class
