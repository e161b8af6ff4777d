' Builds a production load from a bill of materials. The user picks a parent product and a
' quantity, and the form copies that product's component rows from DB_r into TmpDb_r, scaling each
' requirement by the quantity. It then collects the component quantities to unload into
' TmpLottiSelezionati in one of three ways: lot by lot from a grid, automatically taking the
' oldest lots first, or as extra codes. Pconferma_Click turns that selection into rows on
' FrmRegFatture: a descriptive header, one load row for the product priced at the unit cost of its
' components, a second header, and one unload row per selection linked to the load row's ID. The
' two temporary tables are the state shared by all handlers, and every remaining-need figure is
' recomputed from TmpLottiSelezionati rather than kept in memory.
Imports MdbSQL
Imports Utility
Imports Extensions

Public Class FrmScaricoDB
    Dim EN As New Mengine
    Dim db As New Mdb
    Dim Ge As New GeneralCls.GeneralCls
    ''' <summary>
    ''' Owner document form. Load takes its connection and header values from it, and
    ''' Pconferma_Click writes the resulting rows into it, so it has to be assigned before the form
    ''' is shown.
    ''' </summary>
    Public FrmRegFatture As RegFatture
    Private DecP As Integer
    ''' <summary>
    ''' Decimal places for every quantity column and quantity box, read once in Load from the INI
    ''' setting ImpostazioniVarie/DecQ; an empty or non-numeric setting gives 0 through Val.
    ''' </summary>
    Private DecQ As Integer
    ''' <summary>
    ''' Start of the stock-movement period, used by Valorizza as the lower bound for stock and cost
    ''' figures.
    ''' </summary>
    Private DataInizioMovMag As Date
    ''' <summary>
    ''' Period bounds used by LeggeRimanenza for stock on hand; AaDataxx is also the upper bound in
    ''' Valorizza.
    ''' </summary>
    Dim DaDataxx As Date
    Dim AaDataxx As Date
    Dim AaDataz As Date
    Private Shared mylogger As Logger = LOGGERINIT.myLogger

    ''' <summary>
    ''' Takes the connection from FrmRegFatture and appends CFPInte, ContoInte and the matching
    ''' upper-cased anagrafiche description to the caption. It then applies DecQ to every quantity
    ''' column and entry box, so that grids and inputs show quantities with the same precision.
    ''' </summary>
    Private Sub FrmScaricoDB_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        db = FrmRegFatture.db
        Ge.SettaDbSuTuttiGliRt(Me, db)
        Me.Text = Me.Text + " a " + FrmRegFatture.CFPInte.Value + " " + FrmRegFatture.ContoInte.Value +
 " " + UCase(db.RicTabN("anagrafiche", "descrizione1", "cfp", FrmRegFatture.CFPInte.Value,
                               "cod", FrmRegFatture.ContoInte.Value))
        DecQ = Val(Ge.ReadINIfile(db, "ImpostazioniVarie", "DecQ", ""))
        GrigliaRigheDB.zColonne.Add(New BrariZa.GrigliaX.Colonne("QuantitaDb", DecQ))
        GrigliaRigheDB.zColonne.Add(New BrariZa.GrigliaX.Colonne("Fabbisogno", DecQ))
        GrigliaRigheDB.zColonne.Add(New BrariZa.GrigliaX.Colonne("NuovoScarico", DecQ))
        GrigliaSelezLotti.zColonne.Add(New BrariZa.GrigliaX.Colonne("Carico", DecQ))
        GrigliaSelezLotti.zColonne.Add(New BrariZa.GrigliaX.Colonne("Scarico", DecQ))
        GrigliaSelezLotti.zColonne.Add(New BrariZa.GrigliaX.Colonne("Rimanenza", DecQ))
        GrigliaSelezLotti.zColonne.Add(New BrariZa.GrigliaX.Colonne("NuovoScarico", DecQ))
        GrigliaLottiSelezionati.zColonne.Add(New BrariZa.GrigliaX.Colonne("NuovoScarico", DecQ))
        Quantita.zMaxDecimali = DecQ
        Rimanenza.zMaxDecimali = DecQ
        Fabbisogno.zMaxDecimali = DecQ
        NuovoScaricoPrec.zMaxDecimali = DecQ
        NuovoScarico.zMaxDecimali = DecQ
        FabbisognoX.zMaxDecimali = DecQ
        ' Forcing the Umx panel visible and enabled is what lets CodiceConDB_Trovato and the three
        ' zLeave handlers run their unit conversions.
        PanelUmx.Enabled = True
        PanelUmx.Visible = True
        ' The date fields passed here are the same ones LeggeRimanenza and Valorizza later use as
        ' period bounds.
        FunzioniComuni.RestPrimaEdUltimaDataMovMag(DataInizioMovMag, DaDataxx, AaDataxx, "CS", db)

        ' Starts from empty temporary tables, so selections from a previous use of the form do not
        ' carry over.
        Azzera()

    End Sub

    ''' <summary>
    ''' Returns the form to its first step. Both temporary tables are truncated, the grids are
    ''' rebound, the frames are hidden, the product panel is re-enabled and the component frame
    ''' disabled, so pProcedo has to run again before anything can be unloaded.
    ''' </summary>
    Private Sub Azzera()
        LottoInEntrata.Value = ""
        DtScad.Value = Ge.Dt010180()
        db.Execute("Truncate Table TmpDb_r", True)
        GrigliaRigheDB.ZRecordSource = "Select * from zTmpDb_r"
        GrigliaRigheDB.McRefresh1(False)
        AzzeraGrigliaSelezLotti()
        db.Execute("Truncate Table TmpLottiSelezionati", True)
        GrigliaLottiSelezionati.ZRecordSource = "select * from zTmpLottiSelezionati"
        GrigliaLottiSelezionati.McRefresh1(False)
        FrameAggiungiCodice.Visible = False
        FrameScarico.Visible = False
        PanelProdottoDaCaricare.Enabled = True
        LblUnitaMisura.Text = "U.M."
        FrameScaricoComponenti.Enabled = False
    End Sub
    Private Sub AzzeraGrigliaSelezLotti()
        ' The always-false condition binds the lots grid with the right columns but no rows.
        GrigliaSelezLotti.ZRecordSource = "Select TipoDoc,NProt,Data,Lotto, DtScad, Carico,Scarico,Rimanenza, ID from LottiSelezione where 1=0 "
        GrigliaSelezLotti.McRefresh1(False)
        LabelProdottoDiCuiScaricareLotti.Text = ""
        LabelProdottoDiCuiScaricareLotti.Visible = False
    End Sub
    ''' <summary>
    ''' The lot and expiry inputs stay enabled only for lot-managed products. Otherwise they are
    ''' reset, so a lot typed for a previous product is not sent with the load row.
    ''' </summary>
    Private Sub CodiceConDB_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles CodiceConDB.Trovato
        LblUnitaMisura.Text = db.RicTabN("CodiciRiga", "um", "Cod", CodiceConDB.Value)
        If db.RicTabN("CodiciRiga", "GestLotti", "Cod", CodiceConDB.Value) = True Then
            LottoInEntrata.Enabled = True
            DtScad.Enabled = True
        Else
            LottoInEntrata.Enabled = False
            DtScad.Enabled = False
            LottoInEntrata.Value = ""
            DtScad.Value = Ge.Dt010180()
        End If

        ' Alternative unit, conversion factor and weight are taken from the product's CodiciRiga
        ' row whenever the Umx panel is active.
        If PanelUmx.Visible And PanelUmx.Enabled Then
            Umx.Value = db.RicTabN("CodiciRiga", "umX", "Cod", CodiceConDB.Value)
            ConvUmx.Value = db.RicTabN("CodiciRiga", "ConvUmx", "Cod", CodiceConDB.Value)
            PesoUmx.Value = db.RicTabN("CodiciRiga", "PesoUmx", "Cod", CodiceConDB.Value)
        End If
    End Sub
    Private Sub PChiudi_Click(sender As Object, e As EventArgs) Handles PChiudi.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' A lot number is generated only while the lot box is enabled, that is, only for a lot-managed
    ''' product.
    ''' </summary>
    Private Sub LbGeneraNLotto_Click(sender As Object, e As EventArgs) Handles LbGeneraNLotto.Click
        If LottoInEntrata.Enabled = True Then
            LottoInEntrata.Value = FunzioniComuni.GeneraNumeroLotto(db)
        End If
    End Sub

    ''' <summary>
    ''' Validates the product, then rebuilds the component list from the bill of materials and moves
    ''' the form to the component step.
    ''' </summary>
    Private Sub pProcedo_Click(sender As Object, e As EventArgs) Handles pProcedo.Click
        ' Zero is rejected here, so the later Quantita <= 0 check only ever sees negative
        ' quantities.
        If CodiceConDB.Value = "" Or Quantita.Value = 0 Then
            MsgBox("Selezionare un codice prodotto ed inserire la quantità", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim GestLotti As Boolean = db.RicTabN("CodiciRiga", "GestLotti", "Cod", CodiceConDB.Value)
        Dim GestSN As Boolean = db.RicTabN("CodiciRiga", "GestSN", "Cod", CodiceConDB.Value)
        If GestLotti = True Then
            If LottoInEntrata.Value = "" Then
                MsgBox("Inserire n.lotto", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' The serial-number rule is checked only inside the lot-managed branch, so a product
            ' with GestSN but without GestLotti passes with any quantity.
            If GestSN = True And Quantita.Value <> 1 Then
                MsgBox("Si tratta di un prodotto gestito a Serial Number: la quantità movimentata deve essere 1", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' A negative quantity needs explicit confirmation, with No as the default button.
            If Quantita.Value <= 0 Then
                Dim RB1 As MsgBoxResult
                RB1 = MsgBox("La gestione di un lotto con quantità negativa o zero crea discordanze tra rimanenza calcolata sul dettaglio lotti e giacenza totale." + vbCrLf + vbCrLf + "Si vuole proseguire ugualmente?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2)
                If RB1 = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If
        End If

        Me.Cursor = Cursors.WaitCursor

        ' Both tables are emptied, so a new component list never mixes with an earlier one;
        ' clicking this button again therefore discards any selection already made.
        db.Execute("Truncate Table TmpLottiSelezionati", True)
        db.Execute("Truncate Table TmpDb_r", True)
        Dim rs As New Recordset
        rs.Open(db, "select * from TmpDb_r where 1=0", False, "", Nothing, False, False, Nothing, 30)
        Dim RsDB_r As New Recordset
        ' Each bill row for the parent code is copied with its requirement scaled: Fabbisogno =
        ' QuantitaDB × Quantita. For example, 2.5 per unit for 4 units gives 10.
        RsDB_r.Open(db, "select * from DB_r where " + Ge.Cw("CodPadre", "=", CodiceConDB.Value), False, "", Nothing, False, False, Nothing, 30)
        Do While RsDB_r.NoMatch = False
            rs.AddNew()
            rs.Field("CodPadre").Value = RsDB_r.Field("CodPadre").Value
            rs.Field("CodFiglio").Value = RsDB_r.Field("CodFiglio").Value
            rs.Field("QuantitaDB").Value = RsDB_r.Field("QuantitaDB").Value
            rs.Field("Fabbisogno").Value = RsDB_r.Field("QuantitaDB").Value * Quantita.Value
            rs.Field("NoteDb").Value = RsDB_r.Field("NoteDB").Value
            rs.Field("Posi").Value = RsDB_r.Field("Posi").Value
            rs.Update()
            RsDB_r.MoveNext()
        Loop
        RsDB_r.Dispose()
        rs.Dispose()
        GrigliaRigheDB.ZRecordSource = "Select * from zTmpDb_r"
        GrigliaRigheDB.McRefresh1(False)
        GrigliaRigheDB.Focus()
        ' Switches to the component step: the product panel is locked and the component frame
        ' unlocked.
        PanelProdottoDaCaricare.Enabled = False
        FrameScaricoComponenti.Enabled = True
        AzzeraGrigliaSelezLotti()
        FrameAggiungiCodice.Visible = False
        FrameScarico.Visible = False
        ' TotCosto is cleared because it is only valid for the selection it was computed from;
        ' Valorizzo recomputes it.
        TotCosto.Value = 0
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub pChiudiFrameScaricoComponenti_Click(sender As Object, e As EventArgs) Handles pChiudiFrameScaricoComponenti.Click
        Azzera()
    End Sub

    ''' <summary>
    ''' Derives QuantitaUmx = Quantita / ConvUmx, rounded by Arrotonda to QuantitaUmx's decimals.
    ''' For example, 10 / 3 gives 3.333…, and if the rounded value differs from that, the user is
    ''' warned. A factor of 0 skips the step and avoids division by zero.
    ''' </summary>
    Private Sub Quantita_zLeave(Valore As Object, ValorePrec As Object) Handles Quantita.zLeave
        If PanelUmx.Visible And PanelUmx.Enabled Then
            If ConvUmx.Value <> 0 Then
                Dim Dec As Decimal
                Dim Dd As Decimal
                Dec = Quantita.Value / (ConvUmx.Value)
                Dd = FunzioniComuni.Arrotonda(Dec, QuantitaUmx.zMaxDecimali, 3)
                If Dec <> Dd Then
                    MsgBox("Il risultato della conversione QuantitàUmx=Quantita/ConvUmx viene arrotondato", MsgBoxStyle.Exclamation)
                End If
                QuantitaUmx.Value = Dd
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reverse conversion: Quantita = QuantitaUmx × ConvUmx, rounded to Quantita's decimals, with
    ''' the same warning when rounding changes the value; a 0 factor leaves Quantita untouched.
    ''' </summary>
    Private Sub QuantitaUmx_zLeave(Valore As Object, ValorePrec As Object) Handles QuantitaUmx.zLeave
        If PanelUmx.Visible And PanelUmx.Enabled Then
            If ConvUmx.Value <> 0 Then
                Dim Dec As Decimal
                Dim Dd As Decimal
                Dec = QuantitaUmx.Value * (ConvUmx.Value)
                Dd = FunzioniComuni.Arrotonda(Dec, Quantita.zMaxDecimali, 3)
                If Dec <> Dd Then
                    MsgBox("Il risultato della conversione Quantità=QuantitaUmx*ConvUmx viene arrotondato", MsgBoxStyle.Exclamation)
                End If
                Quantita.Value = Dd
            End If
        End If
    End Sub

    ''' <summary>
    ''' Changing the factor recomputes Quantita from QuantitaUmx, so QuantitaUmx is treated as the
    ''' fixed side.
    ''' </summary>
    Private Sub ConvUmx_zLeave(Valore As Object, ValorePrec As Object) Handles ConvUmx.zLeave
        If PanelUmx.Visible And PanelUmx.Enabled Then
            If ConvUmx.Value <> 0 Then
                Dim Dec As Decimal
                Dim Dd As Decimal
                Dec = QuantitaUmx.Value * ConvUmx.Value
                Dd = FunzioniComuni.Arrotonda(Dec, Quantita.zMaxDecimali, 3)
                If Dec <> Dd Then
                    MsgBox("Il risultato della conversione Quantità=QuantitaUmx*ConvUmx viene arrotondato", MsgBoxStyle.Exclamation)
                End If
                Quantita.Value = Dd
            End If
        End If
    End Sub


    ''' <summary>
    ''' Entering the components grid clears the lot grid and hides both frames, so a frame prepared
    ''' for another component cannot be confirmed against a newly chosen row.
    ''' </summary>
    Private Sub GrigliaRigheDB_Enter(sender As Object, e As EventArgs) Handles GrigliaRigheDB.Enter
        AzzeraGrigliaSelezLotti()
        FrameAggiungiCodice.Visible = False
        FrameScarico.Visible = False
    End Sub

    ''' <summary>
    ''' Opens the unload step for one component row. It copies the row's code, position, ID and
    ''' requirement into the frame fields that ScriveTmpLottiSelezionati later reads, then either
    ''' lists the component's lots or shows the quantity frame directly.
    ''' </summary>
    Private Sub GrigliaRigheDB_Trovato(ID As Long) Handles GrigliaRigheDB.Trovato
        Dim StSql As String
        Dim rs As New Recordset
        rs.Open(db, "Select * From TmpDb_r  Where " + Ge.Cw("id", "=", ID), False, "", Nothing, False, False, Nothing, 30)
        If rs.NoMatch Then
            MsgBox("tabella RsTmpDb_r ID " + ID.ToString + "NON TROVATO", vbOKOnly)
            rs.Dispose()
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        Codice.Value = rs.Field("CodFiglio").Value
        Codice.Enabled = False
        PosiDb.Value = rs.Field("Posi").Value
        IdTmpDb.Value = rs.Field("ID").Value
        Fabbisogno.Value = rs.Field("Fabbisogno").Value

        ' Lot-managed component: lists only lots with stock left (carico above scarico, or no
        ' scarico yet). They are left-joined to the per-lot totals already selected, so each lot
        ' shows what is already taken from it. The quantity is entered after a lot is picked.
        If db.RicTabN("CodiciRiga", "GestLotti", "Cod", rs.Field("CodFiglio").Value) = True Then
            StSql = "Select LottiSelezione.TipoDoc, LottiSelezione.NProt, LottiSelezione.Data, LottiSelezione.Lotto, LottiSelezione.DtScad, LottiSelezione.Carico, LottiSelezione.Scarico, LottiSelezione.Rimanenza, "
            StSql = StSql + "zTmpLottiSelezionatiRaggNlLottoScar.NuovoScarico, LottiSelezione.nl, LottiSelezione.ID "
            StSql = StSql + "From LottiSelezione LEFT OUTER Join "
            StSql = StSql + "zTmpLottiSelezionatiRaggNlLottoScar ON LottiSelezione.nl = zTmpLottiSelezionatiRaggNlLottoScar.NLlottoScar "
            StSql = StSql + " where " + Ge.Cw("Codice", "=", rs.Field("CodFiglio").Value)
            StSql = StSql + " and (carico>scarico or scarico is null)"
            GrigliaSelezLotti.ZRecordSource = StSql
            GrigliaSelezLotti.McRefresh1(False)
            LabelProdottoDiCuiScaricareLotti.Visible = True
            LabelProdottoDiCuiScaricareLotti.Text = "Selezione lotti del codice " + rs.Field("CodFiglio").Value + " " + db.RicTabN("CodiciRiga", "Descrizione", "Cod", rs.Field("CodFiglio").Value)
            GrigliaSelezLotti.Focus()
        Else
            ' Non-lot component: the proposal is the requirement minus what is already selected
            ' for this position; for example, Fabbisogno 10 with 4 selected proposes 6. Zero lot
            ' fields mark the row as lot-less, which makes ScriveTmpLottiSelezionati cost it
            ' through Valorizza.
            Rimanenza.Value = LeggeRimanenza(rs.Field("CodFiglio").Value)
            NuovoScarico.Value = Fabbisogno.Value - LeggeSommatoriaDiNuovoscarico(PosiDb.Value)
            Lotto.Value = ""
            NLlottoScar.Value = 0
            ArtlottoScar.Value = 0
            FrameScarico.zCaption = "Scarico codice non gestito a lotti"
            FrameAggiungiCodice.Visible = False
            FrameScarico.Visible = True
            NuovoScarico.Focus()
        End If
        rs.Dispose()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub GrigliaSelezLotti_Enter(sender As Object, e As EventArgs) Handles GrigliaSelezLotti.Enter
        FrameAggiungiCodice.Visible = False
        FrameScarico.Visible = False
    End Sub
    ''' <summary>
    ''' Prepares an unload from the chosen lot, filling the frame with a proposed quantity and the
    ''' lot's identifiers.
    ''' </summary>
    Private Sub GrigliaSelezLotti_Trovato(ID As Long) Handles GrigliaSelezLotti.Trovato
        Dim rs As New Recordset
        rs.Open(db, "Select * From LottiSelezione  Where " + Ge.Cw("id", "=", ID), False, "", Nothing, False, False, Nothing, 30)
        If rs.NoMatch Then
            MsgBox("tabella RsSelezLotti ID " + ID.ToString + "NON TROVATO", vbOKOnly)
            rs.Dispose()
            Exit Sub
        End If
        ' A lot whose scarico has reached carico is refused; a zero scarico skips the test.
        If rs.Field("Scarico").Value <> 0 Then
            If rs.Field("Scarico").Value >= rs.Field("Carico").Value Then
                MsgBox("Lotto " + rs.Field("LOTTO").Value + " già totalmente scaricato", MsgBoxStyle.Information)
                rs.Dispose()
                Exit Sub
            End If
        End If

        IdSelezLotti.Value = ID
        ' The proposal is the requirement minus what is already selected, capped at the lot's
        ' Rimanenza. For example, Fabbisogno 10 with 4 selected gives 6, and a lot with 5 left
        ' lowers it to 5.
        NuovoScaricoPrec.Value = LeggeSommatoriaDiNuovoscarico(PosiDb.Value)
        NuovoScarico.Value = Fabbisogno.Value - NuovoScaricoPrec.Value
        Rimanenza.Value = rs.Field("Rimanenza").Value
        If Rimanenza.Value < NuovoScarico.Value Then
            NuovoScarico.Value = Rimanenza.Value
        End If
        Lotto.Value = rs.Field("lotto").Value
        ' The lot's nl and nreg are kept, so the unload row points back to its source row and can
        ' be costed from it.
        NLlottoScar.Value = rs.Field("nl").Value
        ArtlottoScar.Value = rs.Field("nreg").Value
        FrameScarico.zCaption = "Scarico codice gestito a lotti"
        FrameAggiungiCodice.Visible = False
        FrameScarico.Visible = True
        NuovoScarico.Focus()
        rs.Dispose()
    End Sub

    Private Sub pScaricoAutomatico_Enter(sender As Object, e As EventArgs) Handles pScaricoAutomatico.Enter
        AzzeraGrigliaSelezLotti()
        FrameAggiungiCodice.Visible = False
        FrameScarico.Visible = False
    End Sub

    ''' <summary>
    ''' Fills TmpLottiSelezionati for every component row in one pass, covering each open
    ''' requirement from the lots or, for non-lot codes, from stock.
    ''' </summary>
    Private Sub pScaricoAutomatico_Click(sender As Object, e As EventArgs) Handles pScaricoAutomatico.Click
        Dim StSql As String
        StSql = ""
        Me.Cursor = Cursors.WaitCursor
        Dim rs As New Recordset
        rs.Open(db, "select * from TmpDb_r", False, "", Nothing, False, False, Nothing, 30)

        Do While rs.NoMatch = False
            Codice.Value = rs.Field("CodFiglio").Value
            PosiDb.Value = rs.Field("Posi").Value
            Fabbisogno.Value = rs.Field("Fabbisogno").Value
            ' Open need for this position. Because it subtracts what TmpLottiSelezionati already
            ' holds, a second run adds nothing where the need is already covered.
            NuovoScarico.Value = Fabbisogno.Value - LeggeSommatoriaDiNuovoscarico(PosiDb.Value)
            If db.RicTabN("CodiciRiga", "GestLotti", "Cod", rs.Field("CodFiglio").Value) = True Then
                StSql = "Select * "
                StSql = StSql + " from LottiSelezione "
                StSql = StSql + " where " + Ge.Cw("Codice", "=", rs.Field("CodFiglio").Value)
                StSql = StSql + " and (carico>scarico or scarico is null)"
                ' Lots are consumed in ascending Data order, oldest first.
                StSql = StSql + " order by Data "
                Dim RsSelez As New Recordset
                RsSelez.Open(db, StSql, False, "", Nothing, False, False, Nothing, 30)
                Do While RsSelez.NoMatch = False
                    ' A lot's availability is its Rimanenza minus what is already selected from it
                    ' (looked up by NL in the per-lot totals view), floored at 0.
                    Dim DispLotto As Decimal = RsSelez.Field("Rimanenza").Value - db.RicTabN("zTmpLottiSelezionatiRaggNlLottoScar", "NuovoScarico", "NLlottoScar", RsSelez.Field("NL").Value)
                    If DispLotto < 0 Then
                        DispLotto = 0
                    End If
                    ' Takes the smaller of availability and open need. For example, a need of 10
                    ' with lots holding 6 and 7 writes 6, then 4, and leaves the loop once the
                    ' need reaches 0.
                    If DispLotto < NuovoScarico.Value Then
                        NuovoScarico.Value = DispLotto
                    End If
                    If NuovoScarico.Value <> 0 Then
                        Lotto.Value = RsSelez.Field("lotto").Value
                        NLlottoScar.Value = RsSelez.Field("NL").Value
                        ArtlottoScar.Value = RsSelez.Field("nreg").Value
                        ScriveTmpLottiSelezionati()
                    End If
                    ' The need is re-read from the table after each write, which is what ends the
                    ' loop and what sets the cap for the next lot.
                    NuovoScarico.Value = Fabbisogno.Value - LeggeSommatoriaDiNuovoscarico(PosiDb.Value)
                    If NuovoScarico.Value = 0 Then
                        Exit Do
                    End If
                    RsSelez.MoveNext()
                Loop
                ' A positive leftover after all lots means the lots fell short; only the available
                ' quantity was written.
                If NuovoScarico.Value > 0 Then
                    Dim Descrizione As String = db.RicTabN("CodiciRiga", "Descrizione", "Cod", Codice.Value)
                    MsgBox("Codice " + Codice.Value + " " + Descrizione + vbCrLf + " rimamenza lotti insufficiente" + vbCrLf + "(viene scaricata solo la quantità rimanente)", MsgBoxStyle.Exclamation)
                End If
                RsSelez.Dispose()
            Else
                ' Non-lot component: the whole open need is written even when stock is lower,
                ' after a warning, so stock may go negative.
                Rimanenza.Value = LeggeRimanenza(rs.Field("CodFiglio").Value)
                If Rimanenza.Value < NuovoScarico.Value Then
                    Dim Descrizione As String = db.RicTabN("CodiciRiga", "Descrizione", "Cod", Codice.Value)
                    MsgBox("Codice " + Codice.Value + " " + Descrizione + vbCrLf + " rimamenza insufficiente" + vbCrLf + "(prodotto non gestito a lotti" + " - " + "la quantità necessaria viene comunque scaricata e la giacenza andrà In negativo)", MsgBoxStyle.Exclamation)
                End If
                If NuovoScarico.Value <> 0 Then
                    Lotto.Value = ""
                    NLlottoScar.Value = 0
                    ArtlottoScar.Value = 0
                    ScriveTmpLottiSelezionati()
                End If
            End If

            rs.MoveNext()
        Loop
        rs.Dispose()
        ' The grids are refreshed once, after all rows are written.
        GrigliaLottiSelezionati.McRefresh1(False)
        GrigliaRigheDB.McRefresh1(False)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Writes the selection into FrmRegFatture and closes the form.
    ''' </summary>
    Private Sub Pconferma_Click(sender As Object, e As EventArgs) Handles Pconferma.Click
        Dim rs As New Recordset
        ' Nothing is written to the document when no component is selected.
        rs.Open(db, "Select * From TmpLottiSelezionati order by ID", False, "", Nothing, False, False, Nothing, 30)
        If rs.NoMatch Then
            MsgBox("Non è stato selezionato alcun componente da scaricare", MsgBoxStyle.Information)
            rs.Dispose()
            Exit Sub
        End If
        rs.Dispose()
        Me.Cursor = Cursors.WaitCursor

        ' The flag is true only for document types c-ORD and c-OFF, and is passed to every
        ' FunzConfermaRigaCorpo call.
        Dim TipoLogiaOrdine As Boolean = False
        If FrmRegFatture.TipoLogiaDoc = "c-ORD" Or FrmRegFatture.TipoLogiaDoc = "c-OFF" Then
            TipoLogiaOrdine = True
        End If

        ' Each document row follows the same sequence: set NuovaRigaCorpo, call
        ' FunzNuovaRigaCorpo, fill the fields, then call FunzConfermaRigaCorpo. A 0 result means
        ' the row was refused and FunzEliminaRigaCorpo discards it; a refused descriptive row only
        ' produces a warning.
        FrmRegFatture.NuovaRigaCorpo = True
        FrmRegFatture.FunzNuovaRigaCorpo()
        FrmRegFatture.CodiceRigaCorpo.Value = ""
        FrmRegFatture.DescrizioneCorpo.Value = "--------CARICO PRODOTTO" + "---------"
        Dim Tx As String = "Riga descrittiva "
        If FrmRegFatture.FunzConfermaRigaCorpo(Tx, TipoLogiaOrdine, "", False, False) = 0 Then
            Tx = Tx + " non puo essere inserito"
            MsgBox(Tx, MsgBoxStyle.Information)
            FrmRegFatture.FunzEliminaRigaCorpo()
        End If

        ' Recomputes TotCosto from the current selection, so the product row's price is the
        ' per-unit cost of its components.
        Valorizzo()
        FrmRegFatture.NuovaRigaCorpo = True
        FrmRegFatture.FunzNuovaRigaCorpo()
        FrmRegFatture.CodiceRigaCorpo.Value = CodiceConDB.Value
        FrmRegFatture.QuantitaCorpo.Value = Quantita.Value
        FrmRegFatture.PrezzoCorpo.Value = TotCosto.Value
        FrmRegFatture.LottoCorpo.Value = LottoInEntrata.Value
        FrmRegFatture.DtScadCorpo.Value = DtScad.Value
        FrmRegFatture.Umx.Value = Umx.Value
        FrmRegFatture.ConvUmx.Value = ConvUmx.Value
        FrmRegFatture.QuantitaUmx.Value = QuantitaUmx.Value
        FrmRegFatture.PesoUmx.Value = PesoUmx.Value
        Tx = "Carico " + CodiceConDB.Value
        Dim IDlottoCar As Long
        ' The returned ID of the load row is kept. If it is 0, the process stops before any
        ' component row, so unload rows are never written without their load row.
        IDlottoCar = FrmRegFatture.FunzConfermaRigaCorpo(Tx, TipoLogiaOrdine, "", True, False)
        If IDlottoCar = 0 Then
            MsgBox(Tx + vbLf + "non puo essere inserito", MsgBoxStyle.Information)
            FrmRegFatture.FunzEliminaRigaCorpo()
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        FrmRegFatture.NuovaRigaCorpo = True
        FrmRegFatture.FunzNuovaRigaCorpo()
        FrmRegFatture.CodiceRigaCorpo.Value = ""
        FrmRegFatture.DescrizioneCorpo.Value = "--------SCARICO COMPONENTI" + "---------"
        Tx = "Riga descrittiva "
        If FrmRegFatture.FunzConfermaRigaCorpo(Tx, TipoLogiaOrdine, "", False, False) = 0 Then
            Tx = Tx + " non puo essere inserito"
            MsgBox(Tx, MsgBoxStyle.Information)
            FrmRegFatture.FunzEliminaRigaCorpo()
        End If

        rs.Open(db, "Select * From TmpLottiSelezionati order by ID", False, "", Nothing, False, False, Nothing, 30)
        Do While rs.NoMatch = False
            FrmRegFatture.NuovaRigaCorpo = True
            FrmRegFatture.FunzNuovaRigaCorpo()
            FrmRegFatture.CodiceRigaCorpo.Value = rs.Field("codice").Value
            ' A non-zero NLlottoScar marks a lot unload; the lot number from the source Fatture_r
            ' row is appended to the description.
            If rs.Field("NLlottoScar").Value <> 0 Then
                FrmRegFatture.DescrizioneCorpo.Value = FrmRegFatture.DescrizioneCorpo.Value + vbCrLf + "Lotto " + db.RicTabN("fATTURE_R", "LOTTO", "NL", rs.Field("NLlottoScar").Value)
            End If
            FrmRegFatture.QuantitaCorpo.Value = rs.Field("nuovoscarico").Value
            FrmRegFatture.PrezzoCorpo.Value = rs.Field("costo").Value
            FrmRegFatture.ArtlottoScar.Value = rs.Field("ArtlottoScar").Value
            FrmRegFatture.NLlottoScar.Value = rs.Field("NLlottoScar").Value
            ' Each component row is marked "S" and carries IDlottoCar, linking it to the load row;
            ' a refused row is discarded and the loop moves on.
            FrmRegFatture.CSCorpo.Value = "S"
            FrmRegFatture.IDlottoCarCorpo.Value = IDlottoCar
            Tx = "Scarico distinta base componente " + rs.Field("codice").Value
            If FrmRegFatture.FunzConfermaRigaCorpo(Tx, TipoLogiaOrdine, "", True, False) = 0 Then
                MsgBox(Tx + vbLf + "non puo essere scaricato ", MsgBoxStyle.Information)
                FrmRegFatture.FunzEliminaRigaCorpo()
            End If
            rs.MoveNext()
        Loop
        rs.Dispose()
        ' The document grid and totals are refreshed before this form closes.
        FrmRegFatture.GrigliaRigheCorpo.McRefresh1(False)
        FrmRegFatture.TotaliFattura()
        Me.Close()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub GrigliaLottiSelezionati_Enter(sender As Object, e As EventArgs) Handles GrigliaLottiSelezionati.Enter
        FrameAggiungiCodice.Visible = False
        FrameScarico.Visible = False
    End Sub
    ''' <summary>
    ''' Removes one selected row after confirmation (default No). The components grid is refreshed
    ''' as well, so both grids reflect the removal.
    ''' </summary>
    Private Sub GrigliaLottiSelezionati_Trovato(ID As Long) Handles GrigliaLottiSelezionati.Trovato
        If (MsgBox("Conferma eliminazione nuovo scarico", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2)) = vbYes Then
            Dim rs As New Recordset
            rs.Open(db, "Select * From TmpLottiSelezionati  Where " + Ge.Cw("id", "= ", ID), False, "", Nothing, False, False, Nothing, 30)
            If rs.NoMatch Then
                MsgBox("tabella TmpLottiSelezionati ID " + ID.ToString + "NON TROVATO", vbOKOnly)
                rs.Dispose()
                Exit Sub
            End If
            rs.Delete()
            rs.Dispose()
            GrigliaLottiSelezionati.McRefresh1(False)
            GrigliaRigheDB.McRefresh1(False)
        End If
    End Sub

    Private Sub pScaricoCodiceNonPrevisto_Enter(sender As Object, e As EventArgs) Handles pScaricoCodiceNonPrevisto.Enter
        AzzeraGrigliaSelezLotti()
        FrameAggiungiCodice.Visible = False
        FrameScarico.Visible = False
    End Sub
    ''' <summary>
    ''' Prepares an unload for a code outside the bill. PosiDb 0 keeps its quantity out of every
    ''' component's requirement, and the enabled Codice box is what pConfermaQdaScar uses to
    ''' recognise this path.
    ''' </summary>
    Private Sub pScaricoCodiceNonPrevisto_Click(sender As Object, e As EventArgs) Handles pScaricoCodiceNonPrevisto.Click
        Codice.Value = ""
        Codice.Enabled = True
        IdTmpDb.Value = 0
        PosiDb.Value = 0
        Fabbisogno.Value = 0
        NuovoScarico.Value = 0
        Rimanenza.Value = 0
        Lotto.Value = ""
        NLlottoScar.Value = 0
        ArtlottoScar.Value = 0
        FrameScarico.zCaption = "Scarico codice non gestito a lotti"
        FrameAggiungiCodice.Visible = False
        FrameScarico.Visible = True
        NuovoScarico.Focus()
    End Sub

    ''' <summary>
    ''' Stock for the free code fills Rimanenza, so pConfermaQdaScar can compare the quantity
    ''' against it.
    ''' </summary>
    Private Sub Codice_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles Codice.Trovato
        Rimanenza.Value = LeggeRimanenza(Codice.Value)
        LabelUM.Text = db.RicTabN("CodiciRiga", "um", "Cod", Codice.Value)
    End Sub

    Private Sub Codice_zInBianco() Handles Codice.zInBianco
        LabelUM.Text = ""
    End Sub
    ''' <summary>
    ''' Confirms the quantity in the unload frame and appends it to TmpLottiSelezionati.
    ''' </summary>
    Private Sub pConfermaQdaScar_Click(sender As Object, e As EventArgs) Handles pConfermaQdaScar.Click
        If NuovoScarico.Value = 0 Then
            MsgBox("Inserire una quantità nella casella 'nuovo scarico'", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Free-code path only: a code is required, and lot-managed codes are refused because no
        ' lot can be picked here.
        If Codice.Enabled = True Then
            If Codice.Value = "" Then
                MsgBox("Selezionare un codice", MsgBoxStyle.Information)
                Exit Sub
            End If
            If db.RicTabN("CodiciRiga", "GestLotti", "Cod", Codice.Value) = True Then
                MsgBox("Impossibile aggiungere un codice gestito a lotti", MsgBoxStyle.Information)
                Exit Sub
            End If
        End If

        ' A quantity above Rimanenza needs confirmation. For a lot, Rimanenza is the lot's
        ' remaining quantity; otherwise it is stock on hand.
        If NuovoScarico.Value > Rimanenza.Value Then
            Dim RI As MsgBoxResult
            RI = MsgBox("Quantità superiore alla rimanenza" + vbCrLf + "(Si creano discordanze tra rimanenza calcolata sul dettaglio lotti e giacenza totale)" + vbCrLf + vbCrLf + "proseguo ugualmente?", vbExclamation + vbYesNo + vbDefaultButton2)
            If RI = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        FrameScarico.Visible = False
        Dim Iddbx As Long
        ' After writing, the three grids are refreshed and positioned on the lot, the new
        ' selection and the component, so the user continues from the same place.
        Iddbx = ScriveTmpLottiSelezionati()
        GrigliaLottiSelezionati.McRefresh1(False)
        GrigliaSelezLotti.McRefresh1(False)
        GrigliaSelezLotti.Posiziona(IdSelezLotti.Value, "ID")
        GrigliaLottiSelezionati.Posiziona(Iddbx, "ID")
        GrigliaRigheDB.McRefresh1(False)
        GrigliaRigheDB.Posiziona(IdTmpDb.Value, "ID")
    End Sub

    Private Sub pChiudiFrameQdaScar_Click(sender As Object, e As EventArgs) Handles pChiudiFrameQdaScar.Click
        FrameScarico.Visible = False
    End Sub

    Private Sub pAggiungiCodice_Enter(sender As Object, e As EventArgs) Handles pAggiungiCodice.Enter
        AzzeraGrigliaSelezLotti()
        FrameAggiungiCodice.Visible = False
        FrameScarico.Visible = False
    End Sub
    ''' <summary>
    ''' Prepares an extra component row, positioned 10 above the highest POSI so it sorts last.
    ''' </summary>
    Private Sub pAggiungiCodice_Click(sender As Object, e As EventArgs) Handles pAggiungiCodice.Click
        CodiceX.Value = ""
        PosiDbX.Value = db.UltimoValore("TmpDb_r", "POSI", Nothing, False) + 10
        FabbisognoX.Value = 0
        FrameScarico.Visible = False
        FrameAggiungiCodice.Visible = True
        CodiceX.Focus()
    End Sub
    Private Sub CodiceX_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles CodiceX.Trovato
        LabelUmX.Text = db.RicTabN("CodiciRiga", "um", "Cod", CodiceX.Value)
    End Sub

    Private Sub CodiceX_zInBianco() Handles CodiceX.zInBianco
        LabelUmX.Text = ""
    End Sub
    ''' <summary>
    ''' Adds the code as an extra component of the current parent. The entered quantity is used for
    ''' both QuantitaDB and Fabbisogno, so unlike in pProcedo it is not multiplied by Quantita;
    ''' NoteDb "Aggiunto" marks the row.
    ''' </summary>
    Private Sub pConfermaAggiungiCodice_Click(sender As Object, e As EventArgs) Handles pConfermaAggiungiCodice.Click
        If CodiceX.Value = "" Then
            MsgBox("Selezionare un codice", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim rx As New Recordset
        rx.Open(db, "select * from TmpDb_r where 1=0", False, "", Nothing, False, False, Nothing, 30)
        rx.AddNew()
        rx.Field("CodPadre").Value = CodiceConDB.Value
        rx.Field("CodFiglio").Value = CodiceX.Value
        rx.Field("QuantitaDB").Value = FabbisognoX.Value
        rx.Field("Fabbisogno").Value = FabbisognoX.Value
        rx.Field("NoteDb").Value = "Aggiunto"
        rx.Field("Posi").Value = PosiDbX.Value
        Dim ID As Long
        ' Update returns the new ID, which is then used to select the row in the grid.
        ID = rx.Update
        rx.Dispose()
        GrigliaRigheDB.McRefresh1(False)
        GrigliaRigheDB.Posiziona(ID, "ID")
        GrigliaRigheDB.Focus()
        FrameAggiungiCodice.Visible = False
    End Sub

    Private Sub PchiudiFrameAggiungiCodice_Click(sender As Object, e As EventArgs) Handles PchiudiFrameAggiungiCodice.Click
        FrameAggiungiCodice.Visible = False
    End Sub

    ''' <summary>
    ''' Total already selected for one component position: the sum of NuovoScarico over
    ''' TmpLottiSelezionati rows with that PosiDb, or 0 when there are none. Every open-need figure
    ''' in the form is Fabbisogno minus this value.
    ''' </summary>
    Private Function LeggeSommatoriaDiNuovoscarico(PosiDb As Long) As Decimal
        LeggeSommatoriaDiNuovoscarico = 0
        Dim StSql As String
        StSql = "Select PosiDb, SUM(NuovoScarico) As SommaDiNuovoScarico From dbo.TmpLottiSelezionati "
        StSql = StSql + " where " + Ge.Cw("PosiDb", PosiDb)
        StSql = StSql + " Group By PosiDb"

        Dim rs As New Recordset
        rs.Open(db, StSql, False, "", Nothing, False, False, Nothing, 30)
        If rs.NoMatch = False Then
            LeggeSommatoriaDiNuovoscarico = rs.Field("SommaDiNuovoScarico").Value
        End If
        rs.Dispose()
    End Function

    ''' <summary>
    ''' Stock on hand for a product between DaDataxx and AaDataxx, read through SituazMagCls. It
    ''' also writes the value into Rimanenza.Value, so callers that assign the result there set it
    ''' twice.
    ''' </summary>
    Private Function LeggeRimanenza(Prodotto As String) As Decimal
        Dim SituazMag As SituazMagCls = New SituazMagCls(db, Prodotto, DaDataxx, AaDataxx, "")
        Dim SituaRs As SituazMagCls.SituazMagStruct = SituazMag.LeggeSituazMag(Prodotto)
        Rimanenza.Value = SituaRs.Giacenza
        SituazMag.Dispose()
        Return SituaRs.Giacenza
    End Function

    ''' <summary>
    ''' Appends one selection row built from the current frame fields (Codice, NuovoScarico,
    ''' NLlottoScar, ArtlottoScar, PosiDb), so every caller sets those fields first; it returns the
    ''' new row's ID.
    ''' </summary>
    Private Function ScriveTmpLottiSelezionati() As Long
        Dim Costo As Decimal = 0
        ' A lot unload is costed from its source Fatture_r row as Importo / Quantita; for example,
        ' 50 over 20 units gives 2.50. A zero quantity leaves the cost at 0, and lot-less rows are
        ' costed by Valorizza.
        If NLlottoScar.Value <> 0 Then
            Dim Q As Decimal
            Dim imp As Decimal
            Q = db.RicTabN("Fatture_r", "Quantita", "NL", NLlottoScar.Value)
            imp = db.RicTabN("Fatture_r", "Importo", "NL", NLlottoScar.Value)
            If Q <> 0 Then
                Costo = imp / Q
            End If
        Else
            Costo = Valorizza(Codice.Value)
        End If

        Dim rsx As New Recordset
        rsx.Open(db, "Select * From TmpLottiSelezionati", False, "", Nothing, False, False, Nothing, 30)
        rsx.AddNew()
        rsx.Field("Codice").Value = Codice.Value
        rsx.Field("NuovoScarico").Value = NuovoScarico.Value
        rsx.Field("Costo").Value = Costo
        rsx.Field("NLlottoScar").Value = NLlottoScar.Value
        rsx.Field("ArtlottoScar").Value = ArtlottoScar.Value
        rsx.Field("PosiDB").Value = PosiDb.Value
        ' Posi is placed 10 above the current highest value, so rows keep their insertion order.
        rsx.Field("Posi").Value = db.UltimoValore("TmpLottiSelezionati", "Posi", Nothing, False) + 10
        Dim IDx As Long
        IDx = rsx.Update
        rsx.Dispose()
        Return IDx
    End Function

    Private Sub pValorizzo_Click(sender As Object, e As EventArgs) Handles pValorizzo.Click
        Valorizzo()
    End Sub
    ''' <summary>
    ''' TotCosto = Σ(NuovoScarico × Costo) / Quantita. For example, 6 at 2.00 plus 4 at 2.50 gives
    ''' 22, and over a Quantita of 4 that is 5.50 per unit of the product.
    ''' </summary>
    Private Sub Valorizzo()
        Dim rs As New Recordset
        TotCosto.Value = 0
        rs.Open(db, "Select * From TmpLottiSelezionati order by ID", False, "", Nothing, False, False, Nothing, 30)
        Do While rs.NoMatch = False
            TotCosto.Value = TotCosto.Value + (rs.Field("nuovoscarico").Value * rs.Field("costo").Value)
            rs.MoveNext()
        Loop
        rs.Dispose()
        TotCosto.Value = TotCosto.Value / (Quantita.Value)
    End Sub

    ''' <summary>
    ''' Unit cost for a non-lot component, chosen by the valuation option on the form; stock and
    ''' costs are read over DataInizioMovMag to AaDataxx.
    ''' </summary>
    Private Function Valorizza(CodiceRiga As String) As Decimal
        Dim SituazMag As SituazMagCls = New SituazMagCls(db, "", DataInizioMovMag, AaDataxx, "")

        Dim ValOrdinatoCliente As SituazOrdinatoCls = New SituazOrdinatoCls(db, "", "C")
        Dim ValOrdinatoFornitore As SituazOrdinatoCls = New SituazOrdinatoCls(db, "", "F")
        Dim SituazCosti As SituazCostiCls = New SituazCostiCls(db, CodiceRiga, DataInizioMovMag, AaDataxx)

        Dim Giacenza As Decimal
        Dim Imp As Decimal
        Dim SituaRs As SituazMagCls.SituazMagStruct
        SituaRs = SituazMag.LeggeSituazMag(CodiceRiga)
        Giacenza = SituaRs.Giacenza

        Dim QOrdinato As Decimal
        Dim SituaRsOrdinato As SituazOrdinatoCls.SituazOrdinatoStruct
        SituaRsOrdinato = ValOrdinatoCliente.LeggeSituazOrdinato(CodiceRiga)
        QOrdinato = SituaRsOrdinato.Ordinato

        Dim QOrdinato1 As Decimal
        Dim SituaRsOrdinato1 As SituazOrdinatoCls.SituazOrdinatoStruct
        SituaRsOrdinato1 = ValOrdinatoFornitore.LeggeSituazOrdinato(CodiceRiga)
        QOrdinato1 = SituaRsOrdinato1.Ordinato

        Dim Disponibilita As Decimal
        Disponibilita = Giacenza + QOrdinato1 - QOrdinato


        Dim SituaRsC As SituazCostiCls.SituazCostiStruct
        SituaRsC = SituazCosti.LeggeSituazCosti(CodiceRiga)
        Dim CostoUltimo As Decimal = SituaRsC.CostoUltimo
        Dim CostoMedio As Decimal = SituaRsC.CostoMedio
        Dim PrezzoUltimo As Decimal = SituaRsC.PrezzoUltimo
        Dim PrezzoMedio As Decimal = SituaRsC.PrezzoMedio
        Dim ValMagUltimo As Decimal = FunzioniComuni.Arrotonda(Giacenza * PrezzoUltimo, 2, 3)
        Dim ValMagMedio As Decimal = FunzioniComuni.Arrotonda(Giacenza * PrezzoMedio, 2, 3)

        SituaRsC = SituazCosti.LeggeSituazCosti(CodiceRiga)


        SituazMag.Dispose()
        ValOrdinatoFornitore.Dispose()
        ValOrdinatoCliente.Dispose()
        SituazCosti.Dispose()
        ' Uses the product's AcqPrezzo, the average cost or the last cost, according to the option
        ' checked; with no option checked, Imp stays 0 and the row is costed at 0.
        If OptValPrezzoAcqAnagrafica.Checked Then
            'Valorizzo come ValMag al prezzo di acquisto dell'anagrafica
            Imp = db.RicTabN("Codiciriga", "AcqPrezzo", "COD", CodiceRiga)
        ElseIf OptValPrezzoMedioAcq.Checked Then
            'Valorizzo come ValMag al prezzo medio di acquisto
            Imp = CostoMedio
        ElseIf OptValPrezzoUltimoAcq.Checked Then
            'Valorizzo come ValMag al prezzo ultimo di acquisto
            Imp = CostoUltimo
        End If

        Return Imp
    End Function

    ''' <summary>
    ''' Changing the option clears the code. When unchecked, the lookup is limited to products with
    ''' a non-zero NcomponentiDB; when checked, any product can be chosen.
    ''' </summary>
    Private Sub AncheSenzaDB_CheckedChanged(sender As Object, e As EventArgs) Handles AncheSenzaDB.CheckedChanged
        CodiceConDB.Value = ""
        If AncheSenzaDB.Checked = False Then
            CodiceConDB.zRecordSource = "Select * from zCodiciRiga WHERE NcomponentiDB<>0"
        Else
            CodiceConDB.zRecordSource = "Select * from zCodiciRiga"
        End If
    End Sub

End Class
