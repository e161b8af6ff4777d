' Builds a fixed-asset register for a range of asset categories, up to a chosen year, and either
' prints it or shows it in a grid. Visualizza_o_Stampa walks categories, then the assets in each
' one. For each asset RiepilogoAmmX walks its movements year by year. Every output line becomes a
' row in the local temporary table #TmpGrSkCespPerStampa, written through CreaRigaRsSkCespX. That
' table is then read back in id order by Stampa or StampaNuova, or bound to the grid. All queries
' share the single db connection opened in Load and closed in FormClosing, and the temporary table
' lives on that connection. Separately, the form reads and writes the last definitively printed
' year in the ImpostazioniVarie settings.
Imports System.Math
Imports GeneralCls.GeneralCls
Imports MdbSQL
Imports Extensions


''' <summary>
''' Form-level state: the db connection used by every query, and flags that one run of
''' Visualizza_o_Stampa sets and then reads.
''' </summary>
Public Class StCespiti
    Private Const Tabe As String = "Articoli"
    Private EN As Mengine = New Mengine
    ''' <summary>
    ''' Opened in Load and closed in FormClosing. A # table is bound to the connection that created
    ''' it, so the builder, the print routines and the grid must all go through this same db.
    ''' </summary>
    Private db As Mdb = New Mdb
    Private Ge As GeneralCls.GeneralCls = New GeneralCls.GeneralCls
    Private TaInte As Recordset = New Recordset("TaInte")

    Private EsercizioContabileDaData As Date
    Private EsercizioContabileAaData As Date

    ''' <summary>
    ''' True when the run comes from pVisualizza (show in grid), False when it comes from
    ''' ConfermaStampa (print). It is read only at the end of Visualizza_o_Stampa to pick the
    ''' output.
    ''' </summary>
    Private SuGriglia As Boolean
    ''' <summary>
    ''' Cleared at the start of each run and overwritten with the asset code each time RiepilogoAmmX
    ''' starts on an asset.
    ''' </summary>
    Private CodCespPrec As String = ""

    Private Shared mylogger As Extensions.Logger = Utility.LOGGERINIT.myLogger


    ''' <summary>
    ''' Opens the connection, then fills the criteria with defaults: the category range from the
    ''' first and last codes returned for CategorieCespiti, dismissed assets excluded, first page 1,
    ''' and the stored last definitive year.
    ''' </summary>
    Private Sub StCespiti_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        McHelp1.zCaption = "clicca qui per istruzioni su " & Me.Text
        db.Open(EN, DbDitta.StrConn, Start, Me, Nothing, False, False)
        Ge.SettaDbSuTuttiGliRt(Me, db)

        DaCategoria.Value = db.PrimoValore("CategorieCespiti", "cod", Nothing)
        AaCategoria.Value = db.UltimoValore("CategorieCespiti", "cod", Nothing, False)
        EscludoAmmCompl.Value = False
        EscludoDismessi.Value = True
        NPrimaPag.Value = 1
        Dim imax As Integer = 0
        Dim imaxCesp As Integer = 0
        ' The default year is the larger of the UltimoValore result on movement years and the year
        ' of the UltimoValore result on entry-into-service dates. Example: 2022 from movements and
        ' 2023 from Cespiti gives FinoAllAnno 2023.
        imax = db.UltimoValore("Movcesp_r", "AnnoRiga", New Object() {}, False)
        imaxCesp = Year(db.UltimoValore("Cespiti", "DataEntrInFunz", New Object() {}, False))
        If imaxCesp > imax Then
            imax = imaxCesp
        End If
        FinoAllAnno.Value = imax
        '16/05/2014 x riprendere sempre impostazione ultimo anno stampato definitivamente
        CespitiUltAnnoStampatoDefinitivo.Value = 0
        Dim UltAnnoStampato As Integer = 0
        ' Val turns a non-numeric setting into 0, and 0 is treated as never printed definitively.
        UltAnnoStampato = Val(Ge.ReadINIfile(db, "ImpostazioniVarie", "CespitiUltAnnoStampatoDefinitivo", ""))


        ' A stored year is both shown in the label and preloaded into the editable field.
        ' Otherwise the field stays at 0.
        If UltAnnoStampato <> 0 Then
            LabelUltAnno.Text = UltAnnoStampato.ToString
            CespitiUltAnnoStampatoDefinitivo.Value = UltAnnoStampato


        Else
            LabelUltAnno.Text = "mai stampato"
        End If

    End Sub

    ''' <summary>
    ''' Closing the connection also ends the session's #TmpGrSkCespPerStampa.
    ''' </summary>
    Private Sub StCespiti_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        db.mClose()
    End Sub

    ''' <summary>
    ''' While the history option is checked, Panel1 is enabled and NoTot is cleared and locked.
    ''' Otherwise Panel1 is disabled and NoTot becomes editable again.
    ''' </summary>
    Private Sub OptSchedaStorica_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles OptSchedaStorica.CheckedChanged

        If OptSchedaStorica.Checked = True Then
            Panel1.Enabled = True
            NoTot.Checked = False
            NoTot.Enabled = False
        Else
            Panel1.Enabled = False
            NoTot.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Tests OptSchedaStorica, not its own button. Whichever option fires the event, Panel1 and
    ''' NoTot end up following the history option.
    ''' </summary>
    Private Sub OptSoloTotali_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles OptSoloTotali.CheckedChanged
        If OptSchedaStorica.Checked = True Then
            Panel1.Enabled = True
            NoTot.Checked = False
            NoTot.Enabled = False
        Else
            Panel1.Enabled = False
            NoTot.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' The button stays disabled while the table is built and the report is printed, and is
    ''' re-enabled afterwards. SuGriglia False sends the result to Stampa or StampaNuova.
    ''' </summary>
    Private Sub ConfermaStampa_Click(sender As System.Object, e As System.EventArgs) Handles ConfermaStampa.Click
        ConfermaStampa.Enabled = False
        SuGriglia = False

        Visualizza_o_Stampa()

        ConfermaStampa.Enabled = True

    End Sub

    ''' <summary>
    ''' Same build as printing, but SuGriglia True makes the run end by opening VisGriglia on the
    ''' temporary table.
    ''' </summary>
    Private Sub pVisualizza_Click(sender As System.Object, e As System.EventArgs) Handles pVisualizza.Click

        SuGriglia = True
        Visualizza_o_Stampa()

    End Sub

    ''' <summary>
    ''' Empties and recreates the temporary table, then loops over the chosen categories. For each
    ''' one it loops over the filtered assets, skips those outside the year rules, and lets
    ''' RiepilogoAmmX write the asset's rows and return its totals. These totals are added to
    ''' category and grand totals, which become rows written with AspRiga 3. The rows are then
    ''' printed or shown.
    ''' </summary>
    Private Sub Visualizza_o_Stampa()
        Me.Cursor = Cursors.WaitCursor

        CodCespPrec = ""

        ' Grand totals across all categories, written as the last row of the table.
        Dim TotCostoOrig As Decimal = 0
        Dim TotFondoPrec As Decimal = 0
        Dim TotQuotaAnno As Decimal = 0
        Dim TotAccanton As Decimal = 0
        Dim TotResiduo As Decimal = 0
        Dim TotDismt As Decimal = 0
        Dim TotMinusPlus As Decimal = 0
        Dim TotImportoAgFisc As Decimal = 0
        Dim rsTmpGr As New Recordset

        ' Clears the permanent TmpGrSkCespPerStampa. The rows of this run go to the # copy created
        ' on the next line.
        db.Execute("Truncate Table TmpGrSkCespPerStampa", True)
        CreaTabellaLocale(db, "#TmpGrSkCespPerStampa", "")
        ' The condition 1=0 opens the recordset with no rows but with the table's columns. Its
        ' only purpose is to receive AddNew and Update calls in CreaRigaRsSkCespX.
        rsTmpGr.Open(db, "select * from #TmpGrSkCespPerStampa where 1=0", False, "", Nothing, False, False, Nothing, 30)

        Dim txtSql As String
        txtSql = "select * from CategorieCespiti "
        ' An empty upper bound means a single category, DaCategoria. Otherwise both bounds are
        ' inclusive.
        If AaCategoria.Value = "" Then
            txtSql = txtSql & " where " & Ge.Cw("COD", "=", DaCategoria.Value)
        Else
            txtSql = txtSql & " where " & Ge.Cw("COD", ">=", DaCategoria.Value) & " AND " & Ge.Cw("COD", "<=", AaCategoria.Value)
        End If

        txtSql = txtSql & " order by cod"
        Dim rsAsp As New Recordset

        rsAsp.Open(db, txtSql, False, "", Nothing, False, True, Nothing, 30)
        Do Until rsAsp.NoMatch = True
            Dim Intestazione As Boolean = False
            Dim Stampare As Boolean = False
            Dim CostoOrig As Decimal = 0
            Dim FondoPrec As Decimal = 0
            Dim QuotaAnno As Decimal = 0
            Dim Accanton As Decimal = 0
            Dim Residuo As Decimal = 0
            Dim Dismt As Decimal = 0
            Dim MinusPlus As Decimal = 0
            Dim ImportoAgFisc As Decimal = 0
            Dim rs As New Recordset

            ' Assets of the current category, optionally narrowed to one asset code and/or one
            ' cost centre.
            txtSql = "select * from cespiti Where " & Ge.Cw("Categoria", "=", rsAsp.Field("cod").Value)
            If SoloCespite.Value <> "" Then
                txtSql = txtSql & " and " & Ge.Cw("Cod", "=", SoloCespite.Value)
            End If
            If SoloCdC.Value <> "" Then
                txtSql = txtSql & " and " & Ge.Cw("CdC", "=", SoloCdC.Value)
            End If

            ' Each ordering option appends its own ORDER BY clause, and cod breaks ties in the
            ' description and date orders.
            If OptPerCodice.Checked Then
                txtSql = txtSql & " order by cod"
            End If
            If OptPerDescrizione.Checked Then
                txtSql = txtSql & " order by descrizione,cod"
            End If
            If OptPerDataEntrInFunz.Checked Then
                txtSql = txtSql & " order by DataEntrInFunz,cod"
            End If


            rs.Open(db, txtSql, False, "", Nothing, False, True, Nothing, 30)
            Do Until rs.NoMatch = True

                ' The category header and spacer rows are written once, before the first asset the
                ' query returns. This happens even if every asset is later skipped. Intestazione
                ' also decides whether category totals are written after the loop.
                If Intestazione = False Then
                    If NoTot.Checked = False Then
                        ' AspRiga 3 marks header and total rows. Both print routines switch to the
                        ' Bold field variants for that value.
                        CreaRigaRsSkCespX(rsTmpGr, 3, "CATEGORIA " + rsAsp.Field("Cod").Value + vbLf + rsAsp.Field("descrizione").Value, "", "", "", "",
                                        0, 0, 0, 0, 0, 0, 0, rsAsp.Field("Cod").Value, "", 0, db, Nothing, "", False)

                        ' AspRiga 0 with empty text serves as a blank spacer row.
                        CreaRigaRsSkCespX(rsTmpGr, 0, "", "", "", "", "",
                                        0, 0, 0, 0, 0, 0, 0, rsAsp.Field("Cod").Value, "", 0, db, Nothing, "", False)
                    End If

                    Intestazione = True
                End If

                ' Example: an asset entering service in 2024 is skipped when FinoAllAnno is 2023.
                ' One entering in 2023 is kept.
                If Year(rs.Field("DataEntrInFunz").Value) > FinoAllAnno.Value Then ' ho già escluso quelli non ancora in funzione se l'anno è > anno di stampa
                    GoTo NextCesp ' il cespite non è ancora entrato in funzione
                End If

                ' Applies only when anno500 is non-zero and strictly earlier than FinoAllAnno.
                ' Example with FinoAllAnno 2023: anno500 2021 is skipped, anno500 2023 is still
                ' shown.
                If EscludoDismessi.Value = True AndAlso (rs.Field("anno500").Value <> 0 And rs.Field("anno500").Value < FinoAllAnno.Value) Then
                    GoTo NextCesp ' il cespite è dismesso
                End If
                ' With the option on, an asset whose AmmCompl is set and whose anno400 is before
                ' FinoAllAnno is skipped. If anno400 equals FinoAllAnno, the asset still appears.
                If EscludoAmmCompl.Value = True AndAlso (rs.Field("AmmCompl").Value And rs.Field("anno400").Value < FinoAllAnno.Value) Then
                    GoTo NextCesp ' il cespite ha l'ammortamento completato
                End If

                Dim AnniManc As String = ""
                Dim CostoOrigX As Decimal = 0
                Dim FondoPrecX As Decimal = 0
                Dim QuotaAnnoX As Decimal = 0
                Dim AccantonX As Decimal = 0
                Dim ResiduoX As Decimal = 0
                Dim DismtX As Decimal = 0
                Dim MinusPlusX As Decimal = 0
                Dim ImportoAgFiscX As Decimal = 0

                ' RiepilogoAmmX zeroes every ByRef output before filling it, so reusing these X
                ' variables per asset is safe. It also writes the asset's own detail rows into
                ' rsTmpGr. A non-empty AnniManc means some years are missing, which flags the
                ' category.
                RiepilogoAmmX(rs, FinoAllAnno.Value, CostoOrigX, FondoPrecX, QuotaAnnoX, AccantonX, ResiduoX, DismtX, MinusPlusX, ImportoAgFiscX, AnniManc, rsTmpGr)
                If AnniManc <> "" Then
                    Stampare = True
                End If
                ' Each asset's figures go into both the category sums and the grand totals, so the
                ' two levels always add up the same per-asset values.
                CostoOrig += CostoOrigX
                FondoPrec += FondoPrecX
                QuotaAnno += QuotaAnnoX
                Accanton += AccantonX
                Residuo += ResiduoX
                Dismt += DismtX
                MinusPlus += MinusPlusX
                ImportoAgFisc += ImportoAgFiscX

                TotCostoOrig += CostoOrigX
                TotFondoPrec += FondoPrecX
                TotQuotaAnno += QuotaAnnoX
                TotAccanton += AccantonX
                TotResiduo += ResiduoX
                TotDismt += DismtX
                TotMinusPlus += MinusPlusX
                TotImportoAgFisc += ImportoAgFiscX

                ' A spacer row follows each asset unless only totals are requested.
                If OptSoloTotali.Checked = False Then
                    CreaRigaRsSkCespX(rsTmpGr, 0, "", "", "", "", "",
                                  0, 0, 0, 0, 0, 0, 0, rsAsp.Field("Cod").Value, "", 0, db, Nothing, "", False)
                End If
' Skipped assets jump here so MoveNext still runs and the loop advances.
NextCesp:
                rs.MoveNext()

            Loop
            rs.Dispose()
            If Intestazione Then
                ' The category total row always shows 0 as the previous fund, whatever the assets
                ' returned.
                FondoPrec = 0

                If NoTot.Checked = False Then
                    CreaRigaRsSkCespX(rsTmpGr, 3, "TOTALI CATEGORIA " + rsAsp.Field("Cod").Value + vbLf + rsAsp.Field("descrizione").Value, "", "", "                   TOTALI ANNO " & FinoAllAnno.Value, "",
                                         0, CostoOrig, FondoPrec, QuotaAnno, Accanton, Residuo, 0, rsAsp.Field("Cod").Value, "", ImportoAgFisc, db, Nothing, "", False)
                End If
                ' The gain/loss row for the category is written only when the summed MinusPlus is
                ' non-zero and totals are not suppressed.
                If MinusPlus <> 0 Then
                    If NoTot.Checked = False Then
                        CreaRigaRsSkCespX(rsTmpGr, 3, "", "", "", "TOT.Minusvalenza/Plusvalenza" & FinoAllAnno.Value, "",
                                         MinusPlus, 0, 0, 0, 0, 0, 0, rsAsp.Field("Cod").Value, "", 0, db, Nothing, "", False)
                    End If
                End If
                Dim mess As String = ""
                ' Stampare is set when any asset in the category reported missing years. The
                ' category then gets an AspRiga 4 warning row saying its totals are incomplete.
                If Stampare Then
                    mess = "(((i totali non sono corretti in quanto mancano quote ammortamento o dismissioni di anni precedenti)"
                    If NoTot.Checked = False Then
                        CreaRigaRsSkCespX(rsTmpGr, 4, "Categoria " + rsAsp.Field("cod").Value, "", "", "", mess,
                                         0, 0, 0, 0, 0, 0, 0, rsAsp.Field("Cod").Value, "", 0, db, Nothing, "", False)
                    End If
                End If
                If NoTot.Checked = False Then
                    CreaRigaRsSkCespX(rsTmpGr, 0, "", "", "", "", "",
                                     0, 0, 0, 0, 0, 0, 0, rsAsp.Field("Cod").Value, "", 0, db, Nothing, "", False)
                End If
            End If

            rsAsp.MoveNext()
        Loop
        rsAsp.Dispose()

        ' The grand total row also shows a previous fund of 0.
        TotFondoPrec = 0

        ' Always written, even when no category matched, in which case every amount is 0. Its
        ' empty CodCategoria triggers a category break in Stampa.
        CreaRigaRsSkCespX(rsTmpGr, 3, "TOTALI GENERALI ", "", "", "                   TOTALI ANNO " & FinoAllAnno.Value, "",
                       0, TotCostoOrig, TotFondoPrec, TotQuotaAnno, TotAccanton, TotResiduo, 0, "", "", TotImportoAgFisc, db, Nothing, "", False)

        ' Only the insert recordset is released. The rows stay in the # table because db is still
        ' open, and the print and grid paths query it again.
        rsTmpGr.Dispose()

        If SuGriglia = False Then
            ' CkMpuRe2 chooses between the older layout in Stampa and the layout in StampaNuova.
            If CkMpuRe2.Checked = False Then
                Stampa()
            Else
                StampaNuova()
            End If
        Else
            Dim TitoloVisGriglia As String = ""
            ' The grid title repeats the criteria. For a single category it also looks up that
            ' category's description.
            If AaCategoria.Value = "" Then
                TitoloVisGriglia = "CESPITI categoria " + DaCategoria.Value + " " + db.RicTabN("categoriecespiti", "descrizione", "cod", DaCategoria.Value)
            Else
                TitoloVisGriglia = "CESPITI" + " da categoria " + DaCategoria.Value + " a " + AaCategoria.Value
            End If
            TitoloVisGriglia = TitoloVisGriglia & " fino all'anno " & FinoAllAnno.Value.ToString
            If SoloCespite.Value <> "" Then
                TitoloVisGriglia = TitoloVisGriglia + " - SOLO CESPITE " + SoloCespite.Value
            End If
            If SoloCdC.Value <> "" Then
                TitoloVisGriglia = TitoloVisGriglia + " - solo CDC " + SoloCdC.Value
            End If
            ApreVisGriglia(TitoloVisGriglia)
            VisGriglia.GrigliaMov.Db = db
            ' With totals, the grid query is the text of the view zTmpGrSkCespPerStampa. With
            ' NoTot, it is a fixed column list over the same table.
            If NoTot.Checked = False Then


                txtSql = EstraeStringaSqlDaVista(db, "zTmpGrSkCespPerStampa")
                ' The extracted text names TmpGrSkCespPerStampa. Replacing that name makes the
                ' grid read the # table filled above.
                txtSql = txtSql.Replace("TmpGrSkCespPerStampa", "#TmpGrSkCespPerStampa")
            Else
                txtSql = "SELECT CodCategoria" &
                    ",CodCespite, DescrCespiteCategoria AS Cespite,NoAmm,DataEntrInFunz, Anno, Costo AS CostoStorico, FondoPrec, QuotaAnno, Accantonato AS FdoAmmTo, Residuo, ImportoAgFisc,Cdc" &
                    ", Posi" &
                    ", ID" &
                    ", AspRiga" &
                    " FROM #TmpGrSkCespPerStampa"
            End If

            ' Tells the grid which table a double-click should open.
            VisGriglia.TabellaPerAprireConDoppioClick.Text = "#TmpGrSkCespPerStampa"

            VisGriglia.GrigliaMov.ZRecordSource = txtSql

            VisGriglia.GrigliaMov.zValoreIniziale = Nothing
            ' zValoreIniziale Nothing and McRefresh1 load the grid from the query just assigned.
            VisGriglia.GrigliaMov.McRefresh1(False)

            VisGriglia.GrigliaMov.Visible = True

        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Handles one asset. It writes its detail, yearly total, warning and gain/loss rows, and
    ''' returns its totals through the ByRef arguments. Movements up to FinoAllAnno are read ordered
    ''' by year. The X variables collect one year and are folded into the running Tot*Resp values
    ''' whenever the year changes, and once more after the last movement. MovCespRicord holds the
    ''' year of the most recent 390, 400 or 500 movement and is used to spot years with no
    ''' depreciation.
    ''' </summary>
    Private Sub RiepilogoAmmX(ByVal RsCespiti As Recordset, ByVal FinoAllAnno As Integer, ByRef Cesp_Costo As Decimal, ByRef Cesp_Fondo_Prec As Decimal,
                             ByRef Cesp_Quota As Decimal, ByRef Cesp_Accantonato As Decimal, ByRef Cesp_Residuo As Decimal, ByRef Cesp_Dismt As Decimal, ByRef Cesp_MinusPlus As Decimal, ByRef Cesp_ImportoAgFisc As Decimal, ByRef AnniMancanti As String, ByVal rsTmpGr As Recordset)

        ' Per-year accumulators, reset at each year change: CostoOrigX from causali 100 and 200,
        ' QuotaAnnoX and ImportoAgFiscX from 400 and 390, FondoPrecX and CostoOrigRespX from 300
        ' and 200 fund adjustments, CostoAggX from 500.
        Dim CostoOrigX As Decimal = 0
        Dim QuotaAnnoX As Decimal = 0
        Dim CostoAggX As Decimal = 0
        Dim FondoPrecX As Decimal = 0
        Dim ImportoAgFiscX As Decimal = 0
        Dim CostoOrigRespX As Decimal = 0
        ' Running totals carried across years, which give the figures on each yearly total row and
        ' the values returned to the caller.
        Dim TotCostoOrigResp As Decimal = 0
        Dim TotFondoPrecResp As Decimal = 0
        Dim TotAccantonResp As Decimal = 0
        Dim TotResiduoResp As Decimal = 0
        Dim DismtX As Decimal = 0
        Dim TotImportoAgFisc As Decimal = 0
        Dim MovCespDismesso As Boolean = False
        Dim rsa As New Recordset
        ' KAnno is 0 until the first movement is read. After the loop, 0 means the asset had no
        ' movements at all.
        Dim KAnno As Integer = 0
        Dim MovCespGiarepresa As Boolean = False
        Dim MovCespRicord As Integer = 0
        Dim TipoCons As String = ""

        ' TipoCons builds the asset heading text. It is placed on the first row written for the
        ' asset and then cleared, so later rows have an empty description column.
        TipoCons = RsCespiti.Field("Cod").Value

        If RsCespiti.Field("Cdc").Value <> "" Then
            TipoCons = TipoCons + " " + RsCespiti.Field("Cdc").Value
        End If
        TipoCons = TipoCons + " " + RsCespiti.Field("descrizione").Value

        TipoCons = TipoCons & vbCrLf & " In funz.dal " & Ge.DtToString(RsCespiti.Field("DataEntrInFunz").Value)
        If RsCespiti.Field("TipoAgFisc").Value <> "" Then
            TipoCons = TipoCons + vbCrLf + "agev.fiscale " + RsCespiti.Field("TipoAgFisc").Value
        End If
        If RsCespiti.Field("NoAmm").Value = True Then
            TipoCons = TipoCons & vbCrLf & "Non ammortizzabile"
        End If
        CodCespPrec = RsCespiti.Field("Cod").Value
        ' The heading notes completed depreciation or dismissal only when that year falls within
        ' FinoAllAnno.
        If RsCespiti.Field("Anno400").Value <= FinoAllAnno And RsCespiti.Field("AmmCompl").Value = True Then
            TipoCons = TipoCons & vbCrLf & "- ammort.completato nel " & RsCespiti.Field("Anno400").Value.ToString
        End If
        If RsCespiti.Field("Anno500").Value <= FinoAllAnno And RsCespiti.Field("Dismesso").Value = True Then
            TipoCons = TipoCons & vbCrLf & "- dismesso nel " & RsCespiti.Field("Anno500").Value.ToString
        End If

        ' Outputs are reset first. An asset with no movements returns all zeros and an empty
        ' AnniMancanti.
        Cesp_Costo = 0
        Cesp_Fondo_Prec = 0
        Cesp_Quota = 0
        Cesp_Accantonato = 0
        Cesp_Residuo = 0
        Cesp_Dismt = 0
        Cesp_MinusPlus = 0
        Cesp_ImportoAgFisc = 0
        AnniMancanti = ""

        Dim txtSql As String
        txtSql = "select * from movcesp_r  where " & Ge.Cw("cod", "=", RsCespiti.Field("Cod").Value)
        txtSql = txtSql & " and " & Ge.Cw("annoriga", "<=", FinoAllAnno)
        ' The movements are ordered by year, then causale, then posi. The year-change logic below
        ' depends on movements of one year arriving together.
        txtSql = txtSql & "order by ANNOriga,CAUsale,POSI"

        rsa.Open(db, txtSql, False, "", Nothing, False, False, Nothing, 30)
        rsa.MoveFirst()
        ' With no movements, a single row with the warning text is written. The loop below is then
        ' skipped, and KAnno stays 0.
        If rsa.Eof = True Then
            CreaRigaRsSkCespX(rsTmpGr, 1, TipoCons, "", "", "Non sono registrati costo e ammortamenti", "", 0, TotCostoOrigResp, TotFondoPrecResp, QuotaAnnoX, TotAccantonResp, TotResiduoResp, 0, RsCespiti.Field("Categoria").Value, RsCespiti.Field("Cod").Value, ImportoAgFiscX, db, Nothing, "", False)
        End If

        While rsa.NoMatch = False

            ' The first movement of a new year closes the previous one. Example: year 1 has
            ' causale 100 with importo 1000 and causale 400 with importo 200. The year total row
            ' shows Costo 1000, FondoPrec 0, Quota 200, Accantonato 200, Residuo 800, and then
            ' TotFondoPrecResp becomes 200 for the next year.
            If rsa.Field("annoriga").Value <> KAnno Then
                If KAnno <> 0 Then
                    'totali anno
                    TotCostoOrigResp += CostoOrigX
                    TotCostoOrigResp -= CostoOrigRespX
                    TotFondoPrecResp -= FondoPrecX
                    TotAccantonResp = TotAccantonResp - FondoPrecX + QuotaAnnoX
                    TotResiduoResp = TotCostoOrigResp - TotAccantonResp

                    TotImportoAgFisc += ImportoAgFiscX
                    If OptSoloTotali.Checked = False Then
                        Dim QuotaAnnoh As Decimal = QuotaAnnoX
                        ' A 390 movement in FinoAllAnno makes the year row show a quota of 0, even
                        ' though QuotaAnnoX still feeds Accantonato. The flag is cleared only on
                        ' this path.
                        If MovCespGiarepresa Then
                            QuotaAnnoh = 0
                        End If
                        'riga totali anno
                        CreaRigaRsSkCespX(rsTmpGr, 1, TipoCons, "", "", "                                        totali anno " & KAnno, "", 0, TotCostoOrigResp, TotFondoPrecResp, QuotaAnnoh, TotAccantonResp, TotResiduoResp, 0, RsCespiti.Field("Categoria").Value, RsCespiti.Field("Cod").Value, 0, db, Nothing, "", False)
                        MovCespGiarepresa = False
                        TipoCons = ""
                    End If
                    ' The quota is added after the row is written, so it appears as the previous
                    ' fund from the next year onward.
                    TotFondoPrecResp += QuotaAnnoX


                    CostoOrigX = 0
                    QuotaAnnoX = 0
                    CostoAggX = 0
                    FondoPrecX = 0
                    ImportoAgFiscX = 0
                    CostoOrigRespX = 0
                End If
                KAnno = rsa.Field("annoriga").Value
            End If

            ' A 390 movement counts as a recorded depreciation year for gap detection, and raises
            ' the flag when it lies in FinoAllAnno.
            If rsa.Field("Causale").Value = "390" Then
                MovCespRicord = rsa.Field("annoriga").Value
                If rsa.Field("annoriga").Value = FinoAllAnno Then
                    MovCespGiarepresa = True
                End If
            End If

            Dim Manca As String = ""
            If rsa.Field("Causale").Value = "400" Or rsa.Field("Causale").Value = "500" Then
                If MovCespRicord = 0 Then
                    'quota amm.to senza primo movimento ricord

                    If rsa.Field("annoriga").Value > Year(RsCespiti.Field("DataEntrInFunz").Value) Then
                        Manca = WWW(Year(RsCespiti.Field("DataEntrInFunz").Value), rsa.Field("annoriga").Value - 1)
                        AnniMancanti = AnniMancanti & " " & Manca
                        If OptSoloTotali.Checked = False Then

                            CreaRigaRsSkCespX(rsTmpGr, 1, TipoCons, "", "", "*manca quota amm.to " & Manca, "", 0, 0, 0, 0, 0, 0, 0, RsCespiti.Field("Categoria").Value, RsCespiti.Field("Cod").Value, 0, db, Nothing, "", False)
                            TipoCons = ""
                        End If
                    End If

                Else
                    'quota di ammortamento non registrata
                    If RsCespiti.Field("Anno400").Value <= FinoAllAnno And RsCespiti.Field("AmmCompl").Value = True Then

                    Else
                        If rsa.Field("annoriga").Value > MovCespRicord + 1 Then
                            Manca = WWW(MovCespRicord + 1, rsa.Field("annoriga").Value - 1)
                            AnniMancanti = AnniMancanti & " " & Manca
                            If OptSoloTotali.Checked = False Then
                                CreaRigaRsSkCespX(rsTmpGr, 1, TipoCons, "", "", "**manca quota amm.to " & Manca, "", 0, 0, 0, 0, 0, 0, 0, RsCespiti.Field("Categoria").Value, RsCespiti.Field("Cod").Value, 0, db, Nothing, "", False)
                                TipoCons = ""
                            End If
                        End If
                    End If
                End If

                ' Every 400 or 500 movement updates the last recorded year, so the next gap is
                ' measured from here.
                MovCespRicord = rsa.Field("annoriga").Value
            End If

            ' In detail mode each movement gets its own row. Causale 300 adds two extra rows for
            ' the fund and historic-cost reversals, and causale 200 adds one fund-variation row.
            If OptSoloTotali.Checked = False Then

                CreaRigaRsSkCespX(rsTmpGr, 1, TipoCons, rsa.Field("annoriga").Value, rsa.Field("Causale").Value, rsa.Field("Estremi").Value, rsa.Field("DescrAgg").Value,
                                CDec(rsa.Field("Importo").Value), 0, 0, 0, 0, 0, rsa.Field("Posi").Value, RsCespiti.Field("Categoria").Value, RsCespiti.Field("Cod").Value, CDec(rsa.Field("ImportoAgFisc").Value), db, Nothing, "", False)
                TipoCons = ""
                If rsa.Field("Causale").Value = "300" Then
                    CreaRigaRsSkCespX(rsTmpGr, 1, TipoCons, rsa.Field("annoriga").Value, rsa.Field("Causale").Value, "storno fondo", "", CDec(rsa.Field("StornoFondoDismParz").Value), 0, 0, 0, 0, 0, rsa.Field("Posi").Value, RsCespiti.Field("Categoria").Value, RsCespiti.Field("Cod").Value, 0, db, Nothing, "", False)
                    TipoCons = ""
                    CreaRigaRsSkCespX(rsTmpGr, 1, "", rsa.Field("annoriga").Value, rsa.Field("Causale").Value, "storno costo storico", "", CDec(rsa.Field("StornoCostoStorico").Value), 0, 0, 0, 0, 0, rsa.Field("Posi").Value, RsCespiti.Field("Categoria").Value, RsCespiti.Field("Cod").Value, 0, db, Nothing, "", False)
                End If
                If rsa.Field("Causale").Value = "200" Then
                    CreaRigaRsSkCespX(rsTmpGr, 1, TipoCons, rsa.Field("annoriga").Value, rsa.Field("Causale").Value, "variaz.fondo", "", CDec(rsa.Field("StornoFondoDismParz").Value), 0, 0, 0, 0, 0, rsa.Field("Posi").Value, RsCespiti.Field("Categoria").Value, RsCespiti.Field("Cod").Value, 0, db, Nothing, "", False)
                    TipoCons = ""
                End If
            End If

            If rsa.Field("Causale").Value = "100" Then
                CostoOrigX += rsa.Field("Importo").Value
            End If
            ' For causale 300, DismtX is Importo + StornoFondoDismParz - StornoCostoStorico.
            ' Example: cost reversal 1000, fund reversal 700, importo 400 gives 100. The AspRiga 2
            ' row is written even in totals-only mode.
            If rsa.Field("Causale").Value = "300" Then
                FondoPrecX += rsa.Field("StornoFondoDismParz").Value
                CostoOrigRespX += rsa.Field("StornoCostoStorico").Value
                DismtX = rsa.Field("StornoCostoStorico").Value - rsa.Field("StornoFondoDismParz").Value - rsa.Field("Importo").Value
                DismtX = DismtX * -1
                CreaRigaRsSkCespX(rsTmpGr, 2, "", rsa.Field("annoriga").Value, rsa.Field("Causale").Value, "Minusvalenza/Plusvalenza", "", DismtX, 0, 0, 0, 0, 0, rsa.Field("Posi").Value, RsCespiti.Field("Categoria").Value, RsCespiti.Field("Cod").Value, 0, db, Nothing, "", False)
                ' The gain/loss of a 300 movement is kept only when it falls in FinoAllAnno.
                ' Earlier ones are zeroed so they do not reach Cesp_MinusPlus.
                If rsa.Field("annoriga").Value < FinoAllAnno Then
                    DismtX = 0
                End If
            End If
            ' Causale 200 adds its importo to cost and subtracts its fund amount from this year's
            ' fund reductions.
            If rsa.Field("Causale").Value = "200" Then
                CostoOrigX += rsa.Field("Importo").Value
                FondoPrecX += rsa.Field("StornoFondoDismParz").Value * -1
            End If

            If rsa.Field("Causale").Value = "400" Or rsa.Field("Causale").Value = "390" Then
                QuotaAnnoX += rsa.Field("Importo").Value
                ImportoAgFiscX += rsa.Field("ImportoAgFisc").Value
            End If
            ' MovCespDismesso is never reset inside this call, so one 500 movement in any year
            ' triggers the dismissal step after the loop. CostoAggX, however, is cleared at each
            ' year change and keeps only the last year's 500 amounts.
            If rsa.Field("Causale").Value = "500" Then
                CostoAggX += rsa.Field("Importo").Value
                MovCespDismesso = True
            End If

            rsa.MoveNext()
        End While

        ' Closes the last year with the same arithmetic as the year-change block. This is the only
        ' place where the returned values are set.
        If KAnno <> 0 Then
            'totali anno
            TotCostoOrigResp += CostoOrigX
            TotCostoOrigResp -= CostoOrigRespX
            TotFondoPrecResp -= FondoPrecX
            TotAccantonResp = TotAccantonResp - FondoPrecX + QuotaAnnoX
            TotResiduoResp = TotCostoOrigResp - TotAccantonResp
            TotImportoAgFisc += ImportoAgFiscX

            'riga totali anno
            Dim QuotaAnnoh As Decimal = QuotaAnnoX
            If MovCespGiarepresa Then
                QuotaAnnoh = 0
            End If
            If OptSoloTotali.Checked = False Then
                CreaRigaRsSkCespX(rsTmpGr, 1, TipoCons, "", "", "                                       totali anno " & KAnno, "", 0, TotCostoOrigResp, TotFondoPrecResp, QuotaAnnoh, TotAccantonResp, TotResiduoResp, 0, RsCespiti.Field("Categoria").Value, RsCespiti.Field("Cod").Value, TotImportoAgFisc, db, Nothing, "", False)
                TipoCons = ""
            Else
                ' In totals-only mode one summary row per asset carries UltAnno, the entry date,
                ' the cost centre and NoAmm. When NoTot is checked, only the asset description is
                ' used as its text.
                Dim cc As String = TipoCons
                If NoTot.Checked = True Then
                    cc = RsCespiti.Field("descrizione").Value
                Else
                    cc = TipoCons
                End If
                CreaRigaRsSkCespX(rsTmpGr, 1, cc, RsCespiti.Field("UltAnno").Value, "", "", "", 0, TotCostoOrigResp, TotFondoPrecResp, QuotaAnnoh, TotAccantonResp, TotResiduoResp, 0, RsCespiti.Field("Categoria").Value, RsCespiti.Field("Cod").Value, TotImportoAgFisc, db, RsCespiti.Field("DataEntrInFunz").Value, RsCespiti.Field("cdc").Value, RsCespiti.Field("NoAmm").Value)
                TipoCons = ""
            End If
            ' Added here as in the loop, and subtracted again when Cesp_Fondo_Prec is computed
            ' below.
            TotFondoPrecResp += QuotaAnnoX

            ' In VB, True negates to 1 and False to 0, so this test is true exactly when
            ' MovCespDismesso is set.
            If -MovCespDismesso Then
                ' Example: a 500 amount of 300 against a residual of 200 gives a gain of 100. The
                ' cost, fund, accumulated and residual totals are then zeroed, so a dismissed
                ' asset returns 0 for them.
                DismtX = CostoAggX - TotResiduoResp
                TotCostoOrigResp = 0
                TotFondoPrecResp = 0
                TotAccantonResp = 0
                TotResiduoResp = 0
                If OptSoloTotali.Checked = False Then

                    CreaRigaRsSkCespX(rsTmpGr, 2, TipoCons, KAnno, "", "Minusvalenza/Plusvalenza", "", DismtX, 0, 0, 0, 0, 0, 0, RsCespiti.Field("Categoria").Value, RsCespiti.Field("Cod").Value, 0, db, Nothing, "", False)
                    TipoCons = ""

                End If

            End If

            Cesp_Costo = TotCostoOrigResp
            ' When FinoAllAnno is after UltAnno and depreciation is complete, the previous fund
            ' and quota are returned as 0. Otherwise the previous fund is TotFondoPrecResp less
            ' this year's quota. Example: 400 after the add above, less 200, gives 200.
            If FinoAllAnno > RsCespiti.Field("UltAnno").Value And RsCespiti.Field("AmmCompl").Value Then
                Cesp_Fondo_Prec = 0
                Cesp_Quota = 0
            Else
                Cesp_Fondo_Prec = TotFondoPrecResp - QuotaAnnoX
                Cesp_Quota = QuotaAnnoX

                ' A dismissal year after FinoAllAnno zeroes the returned quota but leaves the
                ' previous fund.
                If RsCespiti.Field("Anno500").Value > FinoAllAnno Then
                    Cesp_Quota = 0  'aggiunto 15/11/2013
                End If
            End If
            Cesp_Accantonato = TotAccantonResp
            Cesp_Residuo = TotResiduoResp
            Cesp_Dismt = CostoAggX
            ' Adds to the value zeroed on entry, so the result is the final DismtX: either the
            ' dismissal figure or a gain/loss kept from FinoAllAnno.
            Cesp_MinusPlus += DismtX
            Cesp_ImportoAgFisc = TotImportoAgFisc

            Dim messManca As String = ""
            ' Once a gap has been found, the years after the last movement are also listed.
            ' Example: KAnno 2020 and FinoAllAnno 2022 append " 2021 2022". The AspRiga 5 row then
            ' warns that the asset's totals are incomplete.
            If AnniMancanti <> "" Then
                For i As Integer = KAnno + 1 To FinoAllAnno
                    AnniMancanti = AnniMancanti & " " & i
                Next
                messManca = "(i totali non sono corretti in quanto manca quota amm.to o dismissioni del " & AnniMancanti & ")"
                If OptSoloTotali.Checked = False Then
                    CreaRigaRsSkCespX(rsTmpGr, 5, "Cespite " + RsCespiti.Field("cod").Value, "", "", messManca, "",
                                     0, 0, 0, 0, 0, 0, 0, RsCespiti.Field("Categoria").Value, RsCespiti.Field("Cod").Value, 0, db, Nothing, "", False)

                End If
            End If

            ' Independent of earlier gaps: a depreciable asset that is not completed, was never
            ' dismissed and has anno400 before FinoAllAnno also gets the trailing years and a
            ' warning. This makes AnniMancanti non-empty, which flags the category in the caller.
            If RsCespiti.Field("NoAmm").Value = False AndAlso (RsCespiti.Field("AmmCompl").Value = False And RsCespiti.Field("anno400").Value < FinoAllAnno And RsCespiti.Field("Anno500").Value = 0) Then
                For i As Integer = KAnno + 1 To FinoAllAnno
                    AnniMancanti = AnniMancanti & " " & i
                Next
                messManca = "((i totali non sono corretti in quanto manca quota amm.to o dismissioni )"
                If OptSoloTotali.Checked = False Then
                    CreaRigaRsSkCespX(rsTmpGr, 5, "Cespite " + RsCespiti.Field("cod").Value, "", "", messManca, "",
                                     0, 0, 0, 0, 0, 0, 0, RsCespiti.Field("Categoria").Value, RsCespiti.Field("Cod").Value, 0, db, Nothing, "", False)
                End If
            End If

        End If
        rsa.Dispose()

    End Sub
    ''' <summary>
    ''' Appends one row to the temporary table. AspRiga values used in this form: 0 spacer, 1 asset
    ''' rows, 2 gain/loss, 3 headers and totals (bold), 4 category warning, 5 asset warning.
    ''' Descrizione is built from the causale code plus its CausaliCespiti description, then " - "
    ''' and Estremi, then a space and DescrAgg. Example: empty Causale, Estremi "totali anno 2021"
    ''' and empty DescrAgg give just "totali anno 2021".
    ''' </summary>
    Private Sub CreaRigaRsSkCespX(ByVal rsTmpGr As Recordset, ByVal AspRiga As Integer, ByVal DescrCespiteCategoria As String, ByVal Anno As String, ByVal Causale As String, ByVal Estremi As String, ByVal DescrAgg As String,
                                ByVal Importo As Decimal, ByVal Costo As Decimal, ByVal FondoPrec As Decimal, ByVal QuotaAnno As Decimal, ByVal Accantonato As Decimal, ByVal Residuo As Decimal, ByVal Posi As Long, ByVal CodCategoria As String, ByVal CodCespite As String, ByVal ImportoAgFisc As Decimal, ByVal db As Mdb,
                              Optional DataEntrInFunz As DateTime = Nothing, Optional ByVal CdC As String = "", Optional NoAmm As Boolean = False)

        rsTmpGr.AddNew()
        rsTmpGr.Field("Anno").Value = Anno
        rsTmpGr.Field("DescrCespiteCategoria").Value = DescrCespiteCategoria

        Dim descrizione As String = ""
        If Causale <> "" Then
            descrizione = descrizione & Causale
            Dim desc As String = db.RicTabN("causalicespiti", "descrizione", "cod", Causale)
            If desc <> "" Then
                descrizione = descrizione & " " & desc
            End If
        End If
        If Estremi <> "" Then
            If descrizione <> "" Then
                descrizione = descrizione & " - "
            End If
            descrizione = descrizione & Estremi
        End If
        If DescrAgg <> "" Then
            descrizione = descrizione & " " & DescrAgg
        End If
        rsTmpGr.Field("Descrizione").Value = descrizione
        rsTmpGr.Field("Importo").Value = Importo
        rsTmpGr.Field("Costo").Value = Costo
        rsTmpGr.Field("FondoPrec").Value = FondoPrec
        rsTmpGr.Field("QuotaAnno").Value = QuotaAnno
        rsTmpGr.Field("Accantonato").Value = Accantonato
        rsTmpGr.Field("Residuo").Value = Residuo
        rsTmpGr.Field("ImportoAgFisc").Value = ImportoAgFisc
        ' Nothing for a DateTime is its default value, so the entry date is written only when a
        ' real date is passed, which happens only from the totals-only summary row.
        If DataEntrInFunz <> Nothing Then
            rsTmpGr.Field("DataEntrInFunz").Value = DataEntrInFunz
        End If

        rsTmpGr.Field("CdC").Value = CdC
        rsTmpGr.Field("NoAmm").Value = NoAmm
        rsTmpGr.Field("Posi").Value = Posi
        rsTmpGr.Field("AspRiga").Value = AspRiga
        rsTmpGr.Field("CodCategoria").Value = CodCategoria
        rsTmpGr.Field("CodCespite").Value = CodCespite

        rsTmpGr.Update()
    End Sub


    ''' <summary>
    ''' Prints the temporary table with the Mpu layout "StCespiti". When CkMpuRe2 is unchecked, each
    ''' category is its own section with separator lines. When it is checked, the layout "Base" is
    ''' used with the heading from IntestaFoglio2. Rows with AspRiga 3 use the Bold variant of every
    ''' field.
    ''' </summary>
    Private Sub Stampa()
        Me.Cursor = Cursors.WaitCursor

        Dim MpuX As MpuRe2.Mpu = New MpuRe2.Mpu
        Dim Mpux1 As MpuRe2.Mpu = New MpuRe2.Mpu
        Dim title As String

        If CkMpuRe2.Checked = False Then
            MpuX.Apri(DbDitta, "StCespiti", "base", False, NPrimaPag.Value, "Cespiti", 1, False, False)
            MpuX.InizioSezione(1)
            StDittaAnnoVecchio("", db, MpuX)


            If SoloCespite.Value = "" Then
                title = "REGISTRO CESPITI AMMORTIZZABILI anno " & FinoAllAnno.Value.ToString
            Else
                title = "CESPITE " + SoloCespite.Value
            End If

            MpuX.StCampo("CRITERI", title, "")
            MpuX.StCampo("AnnoPagina", "Anno/Pagina", "")
            MpuX.StCampo("ANNO", FinoAllAnno.Value, "")
            MpuX.NuovaRiga()
            MpuX.StCampo("linea", "", "")
            MpuX.FineRiga()
            MpuX.SaltaRighe(13)
        Else
            Mpux1.Apri(DbDitta, "StCespiti", "Base", False, NPrimaPag.Value, "LibroGiornale", 1, False, False, False, False)
            Mpux1.NuovaRiga()

            If SoloCespite.Value <> "" Then
                title = "Solo cespite " + SoloCespite.Value
            End If

            IntestaFoglio2(db, Mpux1, "REGISTRO CESPITI AMMORTIZZABILI anno " & FinoAllAnno.Value.ToString, title, FinoAllAnno.Value.ToString, "", "Anno/Pagina  " & FinoAllAnno.Value.ToString & " / ", False, True)

        End If

        Dim CodCategoriaOld As String = ""
        Dim txtSql As String
        Dim rs As New Recordset

        ' Reads back every row written by Visualizza_o_Stampa, ordered by id.
        txtSql = "select * from #TmpGrSkCespPerStampa where 1=1 " & "ORDER by id"
        rs.Open(db, txtSql, False, "", Nothing, False, True, Nothing, 30)
        Do Until rs.NoMatch = True

            ' No break before the first row. After that, a change of CodCategoria closes the
            ' section and opens a new one with separator lines. This includes the change to the
            ' grand total row, whose CodCategoria is empty.
            If CodCategoriaOld <> "" Then
                If CodCategoriaOld <> rs.Field("CodCategoria").Value Then
                    If CkMpuRe2.Checked = False Then
                        MpuX.NuovaRiga()

                        MpuX.StCampo("linea", "", "")
                        MpuX.FineRiga()
                        MpuX.FineSezione()
                        MpuX.InizioSezione(1)
                        MpuX.NuovaRiga()
                        MpuX.StCampo("linea", "", "")
                        MpuX.FineRiga()
                        MpuX.SaltaRighe(13)
                    End If
                End If
            End If
            CodCategoriaOld = rs.Field("CodCategoria").Value

            If CkMpuRe2.Checked = False Then
                ' The description line is printed only when the text is non-empty, which in
                ' practice means the first row of each asset and the category header and total
                ' rows.
                If rs.Field("DescrCespiteCategoria").Value <> "" Then
                    MpuX.NuovaRiga()
                    If rs.Field("AspRiga").Value <> 3 Then
                        MpuX.StCampo("DescrCespiteCategoria", rs.Field("DescrCespiteCategoria").Value, "")
                    Else
                        MpuX.StCampo("DescrCespiteCategoriaBold", rs.Field("DescrCespiteCategoria").Value, "")
                    End If
                    MpuX.FineRiga()
                End If


                MpuX.NuovaRiga()
                If rs.Field("AspRiga").Value <> 3 Then
                    MpuX.StCampo("AnnoRiga", rs.Field("Anno").Value, "")
                    MpuX.StCampo("Descrizione", rs.Field("Descrizione").Value, "")
                    MpuX.StCampo("Importo", rs.Field("Importo").Value, "")
                    MpuX.StCampo("Costo", rs.Field("Costo").Value, "")
                    MpuX.StCampo("FondoPrec", rs.Field("FondoPrec").Value, "")
                    MpuX.StCampo("QuotaAnno", rs.Field("QuotaAnno").Value, "")
                    MpuX.StCampo("Accantonato", rs.Field("Accantonato").Value, "")
                    MpuX.StCampo("Residuo", rs.Field("Residuo").Value, "")

                Else
                    MpuX.StCampo("AnnoRigaBold", rs.Field("Anno").Value, "")
                    MpuX.StCampo("DescrizioneBold", rs.Field("Descrizione").Value, "")
                    MpuX.StCampo("ImportoBold", rs.Field("Importo").Value, "")
                    MpuX.StCampo("CostoBold", rs.Field("Costo").Value, "")
                    MpuX.StCampo("FondoPrecBold", rs.Field("FondoPrec").Value, "")
                    MpuX.StCampo("QuotaAnnoBold", rs.Field("QuotaAnno").Value, "")
                    MpuX.StCampo("AccantonatoBold", rs.Field("Accantonato").Value, "")
                    MpuX.StCampo("ResiduoBold", rs.Field("Residuo").Value, "")
                End If
                MpuX.FineRiga()
            Else

                Mpux1.NuovaRiga()
                If rs.Field("DescrCespiteCategoria").Value <> "" Then
                    If rs.Field("AspRiga").Value <> 3 Then
                        Mpux1.StCampo("DescrCespiteCategoria", rs.Field("DescrCespiteCategoria").Value, "", False)
                    Else
                        Mpux1.StCampo("DescrCespiteCategoriaBold", rs.Field("DescrCespiteCategoria").Value, "", False)
                    End If
                End If

                If rs.Field("AspRiga").Value <> 3 Then
                    Mpux1.StCampo("AnnoRiga", rs.Field("Anno").Value, "", False)
                    Mpux1.StCampo("Descrizione", rs.Field("Descrizione").Value + " ", "", False)
                    Mpux1.StCampo("Importo", rs.Field("Importo").Value, "", False)
                    Mpux1.StCampo("Costo", rs.Field("Costo").Value, "", False)
                    Mpux1.StCampo("FondoPrec", rs.Field("FondoPrec").Value, "", False)
                    Mpux1.StCampo("QuotaAnno", rs.Field("QuotaAnno").Value, "", False)
                    Mpux1.StCampo("Accantonato", rs.Field("Accantonato").Value, "", False)
                    Mpux1.StCampo("Residuo", rs.Field("Residuo").Value, "", False)

                Else
                    Mpux1.StCampo("AnnoRigaBold", rs.Field("Anno").Value, "", False)
                    Mpux1.StCampo("ImportoBold", rs.Field("Importo").Value, "", False)
                    Mpux1.StCampo("CostoBold", rs.Field("Costo").Value, "", False)
                    Mpux1.StCampo("FondoPrecBold", rs.Field("FondoPrec").Value, "", False)
                    Mpux1.StCampo("QuotaAnnoBold", rs.Field("QuotaAnno").Value, "", False)
                    Mpux1.StCampo("AccantonatoBold", rs.Field("Accantonato").Value, "", False)
                    Mpux1.StCampo("ResiduoBold", rs.Field("Residuo").Value, "", False)

                End If

                Mpux1.FineRiga()
            End If

            rs.MoveNext()

        Loop
        rs.Dispose()

        ' The CkMpuRe2 branch calls FineRiga before FineStampa, while the other branch closes its
        ' open section with a final separator line.
        If CkMpuRe2.Checked = True Then
            Mpux1.FineRiga()
        End If

        If CkMpuRe2.Checked = False Then
            MpuX.NuovaRiga()

            MpuX.StCampo("linea", "", "")
            MpuX.FineRiga()
            MpuX.FineSezione()

            MpuX.FineStampa(False, "", "")
        Else
            Mpux1.FineRiga()

            Mpux1.FineStampa(True, "", "", "", False)
        End If

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Prints the temporary table with the LibroCespiti layouts: StCespitiNew, or StCespitiNewLargo
    ''' when CkOrizz is checked. This version also prints ImportoAgFisc, and on a category change it
    ''' only closes and reopens a row instead of starting a new section.
    ''' </summary>
    Private Sub StampaNuova()
        Me.Cursor = Cursors.WaitCursor

        Dim Mpux1 As MpuRe2.Mpu = New MpuRe2.Mpu

        If CkOrizz.Checked = False Then
            Mpux1.Apri(DbDitta, "StCespitiNew", "Base", False, NPrimaPag.Value, "LibroCespiti", 1, True, False, False, False)
        Else
            Mpux1.Apri(DbDitta, "StCespitiNewLargo", "Base", False, NPrimaPag.Value, "LibroCespiti", 1, True, False, False, False)
        End If
        Mpux1.NuovaRiga()
        Dim title As String
        ' The criteria text lists the asset and cost-centre filters, when present, after the
        ' IntestaFoglio2 heading.
        If SoloCespite.Value <> "" Then
            title = "Solo cespite " + SoloCespite.Value
        End If
        If SoloCdC.Value <> "" Then
            title = title + "Solo cdc " + SoloCdC.Value
        End If

        IntestaFoglio2(db, Mpux1, "REGISTRO CESPITI AMMORTIZZABILI anno " & FinoAllAnno.Value.ToString, title, FinoAllAnno.Value.ToString, "", "Anno/Pagina  " & FinoAllAnno.Value.ToString & " / ", False, True)
        Mpux1.NuovaRiga()

        Dim CodCategoriaOld As String = ""
        Dim txtSql As String
        Dim rs As New Recordset

        txtSql = "select * from #TmpGrSkCespPerStampa where 1=1 " & "ORDER by id"
        rs.Open(db, txtSql, False, "", Nothing, False, True, Nothing, 30)
        Do Until rs.NoMatch = True

            ' Same category break test as in Stampa. Here the break is marked only by a FineRiga
            ' and NuovaRiga pair.
            If CodCategoriaOld <> "" Then
                If CodCategoriaOld <> rs.Field("CodCategoria").Value Then
                    Mpux1.FineRiga()
                    Mpux1.NuovaRiga()
                End If
            End If
            CodCategoriaOld = rs.Field("CodCategoria").Value

            Mpux1.NuovaRiga()
            If rs.Field("DescrCespiteCategoria").Value <> "" Then
                If rs.Field("AspRiga").Value <> 3 Then
                    Mpux1.StCampo("DescrCespiteCategoria", rs.Field("DescrCespiteCategoria").Value, "", False)
                Else
                    Mpux1.StCampo("DescrCespiteCategoriaBold", rs.Field("DescrCespiteCategoria").Value, "", False)
                End If

            End If

            ' AspRiga 3 rows use the Bold fields, as in Stampa.
            If rs.Field("AspRiga").Value <> 3 Then
                Mpux1.StCampo("AnnoRiga", rs.Field("Anno").Value, "", False)
                Mpux1.StCampo("Descrizione", rs.Field("Descrizione").Value + " ", "", False)
                Mpux1.StCampo("Importo", rs.Field("Importo").Value, "", False)
                Mpux1.StCampo("Costo", rs.Field("Costo").Value, "", False)
                Mpux1.StCampo("FondoPrec", rs.Field("FondoPrec").Value, "", False)
                Mpux1.StCampo("QuotaAnno", rs.Field("QuotaAnno").Value, "", False)
                Mpux1.StCampo("Accantonato", rs.Field("Accantonato").Value, "", False)
                Mpux1.StCampo("Residuo", rs.Field("Residuo").Value, "", False)
                Mpux1.StCampo("ImportoAgFisc", rs.Field("ImportoAgFisc").Value, "", False)

            Else
                Mpux1.StCampo("AnnoRigaBold", rs.Field("Anno").Value, "", False)
                Mpux1.StCampo("DescrizioneBold", rs.Field("Descrizione").Value, "", False)
                Mpux1.StCampo("ImportoBold", rs.Field("Importo").Value, "", False)
                Mpux1.StCampo("CostoBold", rs.Field("Costo").Value, "", False)
                Mpux1.StCampo("FondoPrecBold", rs.Field("FondoPrec").Value, "", False)
                Mpux1.StCampo("QuotaAnnoBold", rs.Field("QuotaAnno").Value, "", False)
                Mpux1.StCampo("AccantonatoBold", rs.Field("Accantonato").Value, "", False)
                Mpux1.StCampo("ResiduoBold", rs.Field("Residuo").Value, "", False)
                Mpux1.StCampo("ImportoAgFiscBold", rs.Field("ImportoAgFisc").Value, "", False)
            End If

            Mpux1.FineRiga()

            rs.MoveNext()

        Loop
        rs.Dispose()

        ' The two FineRiga calls close the row opened before the loop and the one opened after the
        ' heading, before FineStampa.
        Mpux1.FineRiga()

        Mpux1.FineRiga()

        Mpux1.FineStampa(False, "", "", "", False)


        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Saves CespitiUltAnnoStampatoDefinitivo as the last definitively printed year after two
    ''' confirmations. A year that does not follow the stored one gets an extra warning that
    ''' defaults to No. Example: with 2021 stored, entering 2023 warns, entering 2022 does not. When
    ''' the label reads "mai stampato", Val gives 0 and the check is skipped. A value of 0 shows a
    ''' message about reopening every year for edits.
    ''' </summary>
    Private Sub PCespitiUltAnnoAggiorna_Click(sender As System.Object, e As System.EventArgs) Handles PCespitiUltAnnoAggiorna.Click
        Dim mess As String = ""
        If CespitiUltAnnoStampatoDefinitivo.Value <> 0 Then
            mess = "Confermi che sono state registrate sull'archivio cespiti TUTTE le operazioni (costo originario, quote ammortamento, dismissioni, ecc.) fino all'anno " & CespitiUltAnnoStampatoDefinitivo.Value.ToString
            mess = mess & vbLf & "e che il registro cespiti è stato stampato completamente fino all'anno " & CespitiUltAnnoStampatoDefinitivo.Value.ToString
        Else
            mess = "Impostando anno=0 (zero) l'archivio cespiti consentirà di inserire o correggere le operazioni (costo originario, quote ammortamento, dismissioni, ecc.) di qualsiasi anno."
            mess = mess & vbLf & "si vuole confermare ?"
        End If
        If Val(LabelUltAnno.Text) <> 0 AndAlso CespitiUltAnnoStampatoDefinitivo.Value <> Val(LabelUltAnno.Text) + 1 Then
            If MsgBox("Attenzione l'anno inserito non è consecutivo al " & LabelUltAnno.Text & vbCrLf & vbCrLf & "si vuole proseguire ugualmente", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Exclamation) = MsgBoxResult.No Then
                Exit Sub
            End If

        End If
        If MsgBox(mess, MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
            Ge.WriteINIfile(db, "ImpostazioniVarie", "CespitiUltAnnoStampatoDefinitivo", CespitiUltAnnoStampatoDefinitivo.Value.ToString)
            MsgBox("Anno " & CespitiUltAnnoStampatoDefinitivo.Value.ToString & " confermato", MsgBoxStyle.Information)
        End If


        '15/05/2014 Gestione Aggiornamento ultimo anno stampato definitivamente
        Dim UltAnnoStampato As Integer = 0
        ' The setting is read back whether or not the user confirmed, so the label always shows
        ' the stored value.
        UltAnnoStampato = Val(Ge.ReadINIfile(db, "ImpostazioniVarie", "CespitiUltAnnoStampatoDefinitivo", ""))


        If UltAnnoStampato <> 0 Then

            LabelUltAnno.Text = UltAnnoStampato.ToString
        Else
            LabelUltAnno.Text = "mai stampato"
        End If

    End Sub

    Private Sub LabelUltAnno_Click(sender As Object, e As System.EventArgs) Handles LabelUltAnno.Click

    End Sub

    ''' <summary>
    ''' Any year outside 1900 to 2500 is rejected and the previous value is restored.
    ''' </summary>
    Private Sub FinoAllAnno_zChange(Valore As Object, ValorePrec As Object) Handles FinoAllAnno.zChange
        If FinoAllAnno.Value < 1900 Or FinoAllAnno.Value > 2500 Then
            MsgBox("anno errato")
            FinoAllAnno.Value = ValorePrec
        End If
    End Sub

    Private Sub FinoAllAnno_zLeave(Valore As Object, ValorePrec As Object) Handles FinoAllAnno.zLeave

    End Sub

    ''' <summary>
    ''' Test print of the "StTest" layout: a heading from IntestaFoglio2, then three LIVELLO2 rows,
    ''' each with three nested LIVELLO3 rows and a closing TOTALILIVELLO2 field.
    ''' </summary>
    Private Sub pTestStampa_Click(sender As System.Object, e As System.EventArgs) Handles pTestStampa.Click

        Me.Cursor = Cursors.WaitCursor

        Dim Mpux1 As MpuRe2.Mpu = New MpuRe2.Mpu

        Mpux1.Apri(DbDitta, "StTest", "Base", False, NPrimaPag.Value, "ParamentroDiSt.Apri:TitoloFinestraX", 1, False, False, False, False)
        Mpux1.NuovaRiga()
        IntestaFoglio2(db, Mpux1, "TITOLO passato a IntestaFoglio2 ", "CRITERI passato IntestaFoglio2 ", 2015, "esercizio contabile", "ScrittaPagN / ", False, True)

        Mpux1.StCampo("LIVELLO1", "LIVELLO1", "", False)

        For i As Integer = 1 To 3

            Mpux1.NuovaRiga()
            Mpux1.StCampo("LIVELLO2", i.ToString & " LIVELLO2", "", False)

            For k As Integer = 1 To 3
                Mpux1.NuovaRiga()
                Mpux1.StCampo("LIVELLO3", k.ToString & " LIVELLO3", "", False)
                Mpux1.FineRiga()

            Next
            Mpux1.StCampo("TOTALILIVELLO2", i.ToString & " TOTALI LIVELLO2", "", False)

            Mpux1.FineRiga()
        Next

        Mpux1.FineRiga()

        Mpux1.FineStampa(True, "", "", "", False)


        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' 0 is allowed because it stands for no locked year. Any other value must lie between 1900 and
    ''' 2500, or the previous value is restored.
    ''' </summary>
    Private Sub CespitiUltAnnoStampatoDefinitivo_zLeave(Valore As Object, ValorePrec As Object) Handles CespitiUltAnnoStampatoDefinitivo.zLeave
        If CespitiUltAnnoStampatoDefinitivo.Value <> 0 And (CespitiUltAnnoStampatoDefinitivo.Value < 1900 Or CespitiUltAnnoStampatoDefinitivo.Value > 2500) Then
            MsgBox("anno errato")

            CespitiUltAnnoStampatoDefinitivo.Value = ValorePrec
        End If
    End Sub


End Class
