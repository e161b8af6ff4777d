' Shows, for the product on the current row of the RegFatture document form, its stock, ordered
' quantities, costs, prices and price lists, and lets the user copy a chosen price back into that
' row. On load the form opens its own connection, builds the display masks from the DecQ and DecP
' settings and runs the refresh handler once; FormClosing closes that connection. The values are
' keyed on RegFatture's CodiceRigaCorpo, ContoInte and CFPInte, read each time the refresh runs,
' so RegFatture must be open and positioned on a row. Choosing a price-list row, or one of the ten
' quantity tiers, writes into RegFatture's row fields and closes this form.
Imports System.Math
Imports MdbSQL
Imports GeneralCls
Imports BrariZa
Imports Utility.LOGGERINIT
Imports Extensions
Public Class VisualizzaPrezzi
    Private EN As New Mengine
    ''' <summary>
    ''' Opened in Load and closed in FormClosing; every query, the helper classes and the grid in
    ''' this form share this one connection.
    ''' </summary>
    Private db As New Mdb
    Private Ge As New GeneralCls.GeneralCls
    ''' <summary>
    ''' Decimal count appended to the quantity masks (Giacenza, the two ordered fields,
    ''' Disponibile); DecP does the same for the cost and price masks and the grid's PREZZO column.
    ''' </summary>
    Private DecQ As Integer
    Private DecP As Integer


    Private Shared FormLogger As Logger = myLogger
    Private Sub VisualizzaPrezzi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Must run before the INI reads and every RicTabN call below, which all go through db.
        db.Open(EN, FunzioniComuni.DbDitta.StrConn, Start, Me, Nothing, False, False)
        Ge.SettaDbSuTuttiGliRt(Me, db)
        ' PAggiorna_Click calls this helper with two locals that it then reads, so here it fills
        ' DaData and AaData with the first and last movement dates.
        RestPrimaEdUltimaDataMovMag(DataInizioMovMag.Value, DaData.Value, AaData.Value, "CS", db)

        ' Each base mask ends with the decimal point; the padded string from RiempieDiZeriSx(0,
        ' DecQ) is appended only when DecQ is non-zero, so a setting of 0 leaves a mask with a
        ' bare point.
        DecQ = Val(Ge.ReadINIfile(db, "ImpostazioniVarie", "DecQ", ""))
        Giacenza.zMaschera = "#,###,##0."
        If DecQ <> 0 Then Giacenza.zMaschera = Giacenza.zMaschera & RiempieDiZeriSx(0, DecQ)
        OrdinatoFornitori.zMaschera = "#,###,##0."
        If DecQ <> 0 Then OrdinatoFornitori.zMaschera = OrdinatoFornitori.zMaschera & RiempieDiZeriSx(0, DecQ)
        OrdinatoClienti.zMaschera = "#,###,##0."
        If DecQ <> 0 Then OrdinatoClienti.zMaschera = OrdinatoClienti.zMaschera & RiempieDiZeriSx(0, DecQ)
        Disponibile.zMaschera = "#,###,##0."
        If DecQ <> 0 Then Disponibile.zMaschera = Disponibile.zMaschera & RiempieDiZeriSx(0, DecQ)

        ' Same pattern as the quantity masks, applied to the five cost and price fields using
        ' DecP.
        DecP = Val(Ge.ReadINIfile(db, "ImpostazioniVarie", "DecP", ""))
        CostoUltimo.zMaschera = "#,###,##0."
        If DecP <> 0 Then CostoUltimo.zMaschera = CostoUltimo.zMaschera & RiempieDiZeriSx(0, DecP)
        CostoMedio.zMaschera = "#,###,##0."
        If DecP <> 0 Then CostoMedio.zMaschera = CostoMedio.zMaschera & RiempieDiZeriSx(0, DecP)
        PrezzoUltimo.zMaschera = "#,###,##0."
        If DecP <> 0 Then PrezzoUltimo.zMaschera = PrezzoUltimo.zMaschera & RiempieDiZeriSx(0, DecP)
        PrezzoMedio.zMaschera = "#,###,##0."
        If DecP <> 0 Then PrezzoMedio.zMaschera = PrezzoMedio.zMaschera & RiempieDiZeriSx(0, DecP)
        Prezzo.zMaschera = "#,###,##0."
        If DecP <> 0 Then Prezzo.zMaschera = Prezzo.zMaschera & RiempieDiZeriSx(0, DecP)

        ' Header text is read from RegFatture's current document, so that form must already be
        ' loaded.
        LabelDocumento.zText = "Documento " & RegFatture.NProt.Value & " " & RegFatture.LabelDescrTipoDoc.Text
        LabelPrezzoDa.zText = RegFatture.DescrPrezzi.Text

        ' Load reuses the refresh path rather than duplicating it; the Nothing arguments are never
        ' read by the handler.
        PAggiorna_Click(Nothing, Nothing)
    End Sub
    Private Sub VisualizzaPrezzi_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        db.mClose()
    End Sub
    ''' <summary>
    ''' Rebuilds the whole display from RegFatture's current product and account: account discounts,
    ''' stock, ordered quantities, costs, product prices and the filtered price-list grid.
    ''' </summary>
    Private Sub PAggiorna_Click(sender As Object, e As EventArgs) Handles PAggiorna.Click

        ' The account's three discounts and its price-list code are read from Anagrafiche by code
        ' and cfp; ListinoCliFor is used at the end to position the grid.
        Sc1CliFor.Value = db.RicTabN("Anagrafiche", "sc1", "cod", RegFatture.ContoInte.Value, "cfp", RegFatture.CFPInte.Value)
        Sc2CliFor.Value = db.RicTabN("Anagrafiche", "sc2", "cod", RegFatture.ContoInte.Value, "cfp", RegFatture.CFPInte.Value)
        Sc3CliFor.Value = db.RicTabN("Anagrafiche", "sc3", "cod", RegFatture.ContoInte.Value, "cfp", RegFatture.CFPInte.Value)
        ListinoCliFor.Text = db.RicTabN("Anagrafiche", "Listino", "cod", RegFatture.ContoInte.Value, "cfp", RegFatture.CFPInte.Value)

        LabelDatiCliente.zText = RegFatture.CFPInte.zCaption + " " + RegFatture.ContoInte.Value + " " + db.RicTabN("Anagrafiche", "Ragsoc1", "cfp", RegFatture.CFPInte.Value, "COD", RegFatture.ContoInte.Value)
        LabelDatiProdotto.zText = "Prodotto " + RegFatture.CodiceRigaCorpo.Value + " " + db.RicTabN("CodiciRiga", "descrizione", "Cod", RegFatture.CodiceRigaCorpo.Value)

        Dim PrimaData As Date
        Dim UltimaData As Date
        ' Only the last movement date matters here; when AaData is earlier than it, the ordered
        ' and available fields are hidden, though they are still computed below.
        RestPrimaEdUltimaDataMovMag(DataInizioMovMag.Value, PrimaData, UltimaData, "CS", db)
        If AaData.Value >= UltimaData Then
            OrdinatoFornitori.Visible = True
            OrdinatoClienti.Visible = True
            Disponibile.Visible = True
        Else
            OrdinatoFornitori.Visible = False
            OrdinatoClienti.Visible = False
            Disponibile.Visible = False
        End If

        ' A product flagged nomovmag gets a disabled stock panel, but the stock, order and cost
        ' readers still run; the wait cursor is set only in the other branch and is reset further
        ' down.
        If db.RicTabN("CodiciRiga", "nomovmag", "Cod", RegFatture.CodiceRigaCorpo.Value) = True Then
            PanelSituazioneMagazzino.Enabled = False
        Else
            PanelSituazioneMagazzino.Enabled = True
            Cursor = Cursors.WaitCursor
        End If
        ' Stock is computed over DataInizioMovMag to AaData; each helper object is disposed as
        ' soon as its single result has been read.
        Dim SitMag1 As New SituazMagCls(db, RegFatture.CodiceRigaCorpo.Value, DataInizioMovMag.Value, AaData.Value, "")
        Dim R2 As SituazMagCls.SituazMagStruct = SitMag1.LeggeSituazMag(RegFatture.CodiceRigaCorpo.Value)
        Giacenza.Value = R2.Giacenza
        SitMag1.Dispose()
        ' "C" feeds OrdinatoClienti and "F" feeds OrdinatoFornitori; both use the same reader
        ' class.
        Dim SitOrdinatoCliente As New SituazOrdinatoCls(db, RegFatture.CodiceRigaCorpo.Value, "C")
        Dim R3 As SituazOrdinatoCls.SituazOrdinatoStruct = SitOrdinatoCliente.LeggeSituazOrdinato(RegFatture.CodiceRigaCorpo.Value)
        OrdinatoClienti.Value = R3.Ordinato
        SitOrdinatoCliente.Dispose()
        Dim SitOrdinatoFornitore As New SituazOrdinatoCls(db, RegFatture.CodiceRigaCorpo.Value, "F")
        Dim R6 As SituazOrdinatoCls.SituazOrdinatoStruct = SitOrdinatoFornitore.LeggeSituazOrdinato(RegFatture.CodiceRigaCorpo.Value)
        OrdinatoFornitori.Value = R6.Ordinato
        SitOrdinatoFornitore.Dispose()

        ' Costs and prices use the same date range as the stock reading.
        Dim SitCosto As New SituazCostiCls(db, RegFatture.CodiceRigaCorpo.Value, DataInizioMovMag.Value, AaData.Value)
        Dim R4 As SituazCostiCls.SituazCostiStruct = SitCosto.LeggeSituazCosti(RegFatture.CodiceRigaCorpo.Value)

        CostoUltimoConSconti.Text = R4.CostoUltimoConSconti
        CostoUltimo.Value = R4.CostoUltimo
        CostoMedio.Value = R4.CostoMedio

        PrezzoUltimoConSconti.Text = R4.PrezzoUltimoConSconti
        PrezzoUltimo.Value = R4.PrezzoUltimo
        PrezzoMedio.Value = R4.PrezzoMedio

        SitCosto.Dispose()
        ' The discounted last cost and last price labels are hidden whenever the helper returned
        ' empty text for them.
        If CostoUltimoConSconti.Text = "" Then
            CostoUltimoConSconti.Visible = False
        Else
            CostoUltimoConSconti.Visible = True
        End If

        If PrezzoUltimoConSconti.Text = "" Then
            PrezzoUltimoConSconti.Visible = False
        Else
            PrezzoUltimoConSconti.Visible = True
        End If

        ' Example: stock 100, supplier orders 40, customer orders 30 gives 100 + 40 − 30 = 110.
        Disponibile.Value = Giacenza.Value + OrdinatoFornitori.Value - OrdinatoClienti.Value
        Cursor = Cursors.Default

        ' The product's own sale price and discounts come from CodiciRiga; the Acq fields are the
        ' purchase counterparts.
        Prezzo.Value = db.RicTabN("CodiciRiga", "Prezzo", "Cod", RegFatture.CodiceRigaCorpo.Value)
        Sc1.Value = db.RicTabN("CodiciRiga", "sc1", "Cod", RegFatture.CodiceRigaCorpo.Value)
        Sc2.Value = db.RicTabN("CodiciRiga", "sc2", "Cod", RegFatture.CodiceRigaCorpo.Value)
        Sc3.Value = db.RicTabN("CodiciRiga", "sc3", "Cod", RegFatture.CodiceRigaCorpo.Value)

        AcqPrezzo.Value = db.RicTabN("CodiciRiga", "AcqPrezzo", "Cod", RegFatture.CodiceRigaCorpo.Value)
        AcqSc1.Value = db.RicTabN("CodiciRiga", "Acqsc1", "Cod", RegFatture.CodiceRigaCorpo.Value)
        AcqSc2.Value = db.RicTabN("CodiciRiga", "Acqsc2", "Cod", RegFatture.CodiceRigaCorpo.Value)
        AcqSc3.Value = db.RicTabN("CodiciRiga", "Acqsc3", "Cod", RegFatture.CodiceRigaCorpo.Value)

        GrigliaListini_r.Db = db
        ' The PREZZO column is formatted with DecP decimals.
        GrigliaListini_r.zColonne.Add(New GrigliaX.Colonne("PREZZO", DecP))
        Dim RecSource As String
        ' Only CFPInte "C" gets the sales query, which also selects provv and aliases CodPrCli as
        ' RifCliente; any other value gets the purchase query, without provv, aliased RifForn.
        If RegFatture.CFPInte.Value = "C" Then
            Label3.Text = "Listini vendita"
            RecSource = "SELECT Cod as Listino,PrPerQ as Prezzi_Quantita,Prezzo, sc1,sc2,sc3,dtagg,CodPrCli as RifCliente,Descrizione,provv ,posi, id,cfp from Listini_R "
        Else
            Label3.Text = "Listini acquisto"
            RecSource = "SELECT Cod as Listino,PrPerQ as Prezzi_Quantita,Prezzo, sc1,sc2,sc3,dtagg,CodPrCli as RifForn,Descrizione,posi, id,cfp from Listini_R "
        End If

        ' Rows are limited to the current product and to the same cfp as the document's account.
        RecSource = RecSource & " where " & Ge.Cw("Codiceriga", "=", RegFatture.CodiceRigaCorpo.Value)
        RecSource = RecSource & " And " & Ge.Cw("cfp", "=", RegFatture.CFPInte.Value)
        GrigliaListini_r.ZRecordSource = RecSource
        GrigliaListini_r.ZOrderBy = "Posi"
        GrigliaListini_r.McRefresh1(False)
        GrigliaListini_r.ZOrderBy = "Posi"
        GrigliaListini_r.McRefresh1(False)

        ' Moves the grid to the row whose listino matches the account's price-list code read at
        ' the start.
        GrigliaListini_r.Posiziona(ListinoCliFor.Text, "listino")

        ' The quantity-tier panel belongs to a previously clicked row, so every refresh hides it.
        PanelPrPerQ.Visible = False
    End Sub


    Private Sub VisualizzaPrezzi_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        PAggiorna.Focus()
    End Sub

    ''' <summary>
    ''' Opens the per-product movement list filtered on the current product, with AaProdotto
    ''' cleared, and triggers its grid display.
    ''' </summary>
    Private Sub PDettaglioMovimenti_Click(sender As Object, e As EventArgs)
        ApreForm(MovimentiPerProdotto, Start, True, True)

        MovimentiPerProdotto.DaProdotto.Value = RegFatture.CodiceRigaCorpo.Value
        MovimentiPerProdotto.AaProdotto.Value = ""
        MovimentiPerProdotto.pVisualizzaSuGriglia.PerformClick()
    End Sub
    Private Sub PDettaglioLotti_Click(sender As Object, e As EventArgs)
        ' Only products with GestLotti set open the lot view; others get an information message.
        If db.RicTabN("CodiciRiga", "GestLotti", "Cod", RegFatture.CodiceRigaCorpo.Value) = True Then
            ApreForm(MovimentiPerLotto, Start, True, True)
            MovimentiPerLotto.CodiceProdotto.Value = RegFatture.CodiceRigaCorpo.Value
        Else
            MsgBox("Non si tratta di un prodotto movimentato a lotti", MsgBoxStyle.Information)
        End If
    End Sub
    ''' <summary>
    ''' Re-runs the refresh under a wait cursor.
    ''' </summary>
    Private Sub Prodotto_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String)
        Cursor = Cursors.WaitCursor
        PAggiorna.PerformClick()
        Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Opens the order status form with TipoDocX "C40" for the current product; the suppliers
    ''' variant below differs only by "F40".
    ''' </summary>
    Private Sub pDettaglioOrdiniClienti_Click(sender As System.Object, e As System.EventArgs)
        ApreForm(StuazioneOrdini, Start, True, True)
        StuazioneOrdini.TipoDocX.Value = "C40"
        StuazioneOrdini.DaProdotto.Value = RegFatture.CodiceRigaCorpo.Value
        StuazioneOrdini.AaProdotto.Value = ""
        StuazioneOrdini.pVisualizzaSuGriglia.PerformClick()
    End Sub
    Private Sub pDettaglioOrdiniFornitori_Click(sender As System.Object, e As System.EventArgs)
        ApreForm(StuazioneOrdini, Start, True, True)
        StuazioneOrdini.TipoDocX.Value = "F40"
        StuazioneOrdini.DaProdotto.Value = RegFatture.CodiceRigaCorpo.Value
        StuazioneOrdini.AaProdotto.Value = ""
        StuazioneOrdini.pVisualizzaSuGriglia.PerformClick()
    End Sub
    Private Sub AaData_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles AaData.zLeave
    End Sub
    Private Sub FScUltimo_Click(sender As Object, e As EventArgs) Handles CostoUltimoConSconti.Click

    End Sub

    ''' <summary>
    ''' Any change re-runs the full refresh.
    ''' </summary>
    Private Sub EscludoChiusure_zChange(ByVal Valore As Object, ByVal ValorePrec As Object)
        PAggiorna.PerformClick()
    End Sub

    Private Sub AaData_zChange(ByVal Valore As Object, ByVal ValorePrec As Object) Handles AaData.zChange
    End Sub
    Private Sub Giacenza_Load(sender As Object, e As EventArgs) Handles Giacenza.Load

    End Sub

    Private Sub CostoMedio_Load(sender As Object, e As EventArgs) Handles CostoMedio.Load

    End Sub

    ''' <summary>
    ''' Fired when a price-list row is chosen: re-reads it by ID, copies descriptive fields, price
    ''' and three discounts into RegFatture's row, then closes this form. A missing ID shows a
    ''' message and leaves RegFatture untouched.
    ''' </summary>
    Private Sub GrigliaListini_r_Trovato(ByVal ID As Long) Handles GrigliaListini_r.Trovato
        Dim Rec As New Recordset
        Rec.Open(db, "Select * From Listini_r Where " & Ge.Cw("id", "=", ID), False, "", Nothing, False, False, Nothing, 30)
        If Rec.NoMatch Then
            MsgBox("tabella listini_r ID " & ID.ToString & "NON TROVATO")
            Rec.Dispose()
            Exit Sub
        End If
        ' Runs before the price and discounts are set; it opens its own recordset for the same ID.
        DatiRigaDocumentoDaOrdine(ID)
        RegFatture.PrezzoCorpo.Value = Rec.Field("Prezzo").Value
        RegFatture.Sc1Corpo.Value = Rec.Field("Sc1").Value
        RegFatture.Sc2Corpo.Value = Rec.Field("Sc2").Value
        RegFatture.Sc3Corpo.Value = Rec.Field("Sc3").Value
        Dim ScCliFor As Decimal = db.RicTabN("Anagrafiche", "sc1", "cod", RegFatture.ContoInte.Value, "cfp", RegFatture.CFPInte.Value)
        ' For a Decimal, Nothing equals 0, so the warning appears for any non-zero sc1 on the
        ' account, e.g. 5 shows "…lo sconto 5".
        If ScCliFor <> Nothing Then
            MsgBox("Attenzione: in anagrafica cliente è inserito lo sconto " & ScCliFor.ToString, MsgBoxStyle.Information)
        End If
        Rec.Dispose()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Copies the price-list row's Descrizione, Provv and CodPrCli into RegFatture's row. The
    ''' description is overwritten only when non-empty; Provv and CodPrCli are always written. Used
    ''' by the grid selection and by every tier button.
    ''' </summary>
    Private Sub DatiRigaDocumentoDaOrdine(ByVal ID As Long)
        Dim Rec As New Recordset
        Rec.Open(db, "Select * From Listini_r Where " & Ge.Cw("id", "=", ID), False, "", Nothing, False, False, Nothing, 30)
        If Rec.NoMatch Then
            MsgBox("tabella listini_r ID " & ID.ToString & "NON TROVATO")
            Rec.Dispose()
            Exit Sub
        End If
        If Rec.Field("Descrizione").Value <> "" Then RegFatture.DescrizioneCorpo.Value = Rec.Field("Descrizione").Value
        RegFatture.ProvvCorpo.Value = Rec.Field("Provv").Value
        RegFatture.CodPrCliCorpo.Value = Rec.Field("CodPrCli").Value
        Rec.Dispose()
    End Sub
    ''' <summary>
    ''' A plain click shows the quantity tiers instead of closing the form.
    ''' </summary>
    Private Sub GrigliaListini_r_TrovatoClick(ByVal ID As Long) Handles GrigliaListini_r.TrovatoClick
        VisualizzaPrezziPerQuantita(ID)
    End Sub
    Private Sub VisualizzaPrezziPerQuantita(ByVal Id As Long)
        ' Hidden first so a missing ID or a row without PrPerQ leaves no stale tiers visible.
        PanelPrPerQ.Visible = False
        Dim Rec As New Recordset
        Rec.Open(db, "Select * From Listini_r Where " & Ge.Cw("id", "=", Id), False, "", Nothing, False, False, Nothing, 30)
        If Rec.NoMatch Then
            MsgBox("tabella listini_r ID " & Id.ToString & "NON TROVATO")
            Rec.Dispose()
            Exit Sub
        End If
        ' Only rows with PrPerQ set fill the ten quantity and price tiers; the ID is kept in
        ' IdOrd_r so the pSel buttons can re-read the same row.
        If Rec.Field("PrPerQ").Value Then
            PanelPrPerQ.Visible = True
            IdOrd_r.Text = Id.ToString
            Label7.Text = "prezzi per quantità " & Rec.Field("Cod").Value

            Q01List.Value = Rec.Field("Q01").Value
            Q02List.Value = Rec.Field("Q02").Value
            Q03List.Value = Rec.Field("Q03").Value
            Q04List.Value = Rec.Field("Q04").Value
            Q05List.Value = Rec.Field("Q05").Value
            Q06List.Value = Rec.Field("Q06").Value
            Q07List.Value = Rec.Field("Q07").Value
            Q08List.Value = Rec.Field("Q08").Value
            Q09List.Value = Rec.Field("Q09").Value
            Q10List.Value = Rec.Field("Q10").Value

            PrezzoQ01List.Value = Rec.Field("PrezzoQ01").Value
            PrezzoQ02List.Value = Rec.Field("PrezzoQ02").Value
            PrezzoQ03List.Value = Rec.Field("PrezzoQ03").Value
            PrezzoQ04List.Value = Rec.Field("PrezzoQ04").Value
            PrezzoQ05List.Value = Rec.Field("PrezzoQ05").Value
            PrezzoQ06List.Value = Rec.Field("PrezzoQ06").Value
            PrezzoQ07List.Value = Rec.Field("PrezzoQ07").Value
            PrezzoQ08List.Value = Rec.Field("PrezzoQ08").Value
            PrezzoQ09List.Value = Rec.Field("PrezzoQ09").Value
            PrezzoQ10List.Value = Rec.Field("PrezzoQ10").Value
        End If
        Rec.Dispose()
    End Sub

    Private Sub Prezzo_Load(sender As Object, e As EventArgs) Handles Prezzo.Load

    End Sub

    ''' <summary>
    ''' Closes only the tier panel; the form stays open.
    ''' </summary>
    Private Sub pChiudiX_Click(sender As Object, e As EventArgs) Handles pChiudiX.Click
        PanelPrPerQ.Visible = False
    End Sub

    ''' <summary>
    ''' Val turns IdOrd_r's text back into the row ID; descriptive fields are copied first, then
    ''' tier 1's price, leaving RegFatture's discounts as they were. pSel02 to pSel10 repeat this
    ''' with their own tier.
    ''' </summary>
    Private Sub pSel01_Click(sender As Object, e As EventArgs) Handles pSel01.Click
        DatiRigaDocumentoDaOrdine(Val(IdOrd_r.Text))
        RegFatture.PrezzoCorpo.Value = PrezzoQ01List.Value
        Me.Close()
    End Sub

    Private Sub pSel02_Click(sender As Object, e As EventArgs) Handles pSel02.Click
        DatiRigaDocumentoDaOrdine(Val(IdOrd_r.Text))
        RegFatture.PrezzoCorpo.Value = PrezzoQ02List.Value
        Me.Close()
    End Sub

    Private Sub pSel03_Click(sender As Object, e As EventArgs) Handles pSel03.Click
        DatiRigaDocumentoDaOrdine(Val(IdOrd_r.Text))
        RegFatture.PrezzoCorpo.Value = PrezzoQ03List.Value
        Me.Close()
    End Sub

    Private Sub pSel04_Click(sender As Object, e As EventArgs) Handles pSel04.Click
        DatiRigaDocumentoDaOrdine(Val(IdOrd_r.Text))
        RegFatture.PrezzoCorpo.Value = PrezzoQ04List.Value
        Me.Close()
    End Sub

    Private Sub pSel05_Click(sender As Object, e As EventArgs) Handles pSel05.Click
        DatiRigaDocumentoDaOrdine(Val(IdOrd_r.Text))
        RegFatture.PrezzoCorpo.Value = PrezzoQ05List.Value
        Me.Close()
    End Sub

    Private Sub pSel06_Click(sender As Object, e As EventArgs) Handles pSel06.Click
        DatiRigaDocumentoDaOrdine(Val(IdOrd_r.Text))
        RegFatture.PrezzoCorpo.Value = PrezzoQ06List.Value
        Me.Close()
    End Sub

    Private Sub pSel07_Click(sender As Object, e As EventArgs) Handles pSel07.Click
        DatiRigaDocumentoDaOrdine(Val(IdOrd_r.Text))
        RegFatture.PrezzoCorpo.Value = PrezzoQ07List.Value
        Me.Close()
    End Sub

    Private Sub pSel08_Click(sender As Object, e As EventArgs) Handles pSel08.Click
        DatiRigaDocumentoDaOrdine(Val(IdOrd_r.Text))
        RegFatture.PrezzoCorpo.Value = PrezzoQ08List.Value
        Me.Close()
    End Sub

    Private Sub pSel09_Click(sender As Object, e As EventArgs) Handles pSel09.Click
        DatiRigaDocumentoDaOrdine(Val(IdOrd_r.Text))
        RegFatture.PrezzoCorpo.Value = PrezzoQ09List.Value
        Me.Close()
    End Sub

    ''' <summary>
    ''' Last tier: same sequence using PrezzoQ10List.
    ''' </summary>
    Private Sub pSel10_Click(sender As Object, e As EventArgs) Handles pSel10.Click
        DatiRigaDocumentoDaOrdine(Val(IdOrd_r.Text))
        RegFatture.PrezzoCorpo.Value = PrezzoQ10List.Value
        Me.Close()
    End Sub
End Class
