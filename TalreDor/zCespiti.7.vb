' Rebuilds one asset's depreciation ledger from its movement rows in movcesp_r, read in order of
' year, cause and position. Running totals for cost, prior fund, year quota, accumulated amount
' and residual are closed each time the year changes and once more after the last row.
' RiepilogoAmm returns the results through its ByRef parameters and form controls. When asked to
' display, it also empties TmpSkCesp, writes rows through CreaRigaRsSkCesp and reloads
' GrigliaSkCesp. LeggeCosto recomputes only the cost from the same rows, and the handlers check
' and save the code-length setting, close the row editor and check year input.
Imports MdbSQL
Imports GeneralCls

Partial Public Class zCespiti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Cause codes drive the totals: 100 adds to cost, 200 adds to cost and raises the fund, 300
    ''' removes cost and fund, 390 and 400 add to the year quota, and 500 adds to the disposal
    ''' amount. FinoAllAnno is the year the data must reach for no missing-data error. AnniMancanti
    ''' collects the missing year ranges.
    ''' </summary>
    Private Sub RiepilogoAmm(ByVal Visualizza As Boolean, ByVal FinoAllAnno As Integer, ByRef Cesp_Costo As Decimal, ByRef Cesp_Fondo_Prec As Decimal, ByRef Cesp_Quota As Decimal, ByRef Cesp_Accantonato As Decimal, ByRef Cesp_Residuo As Decimal _
    , ByRef Cesp_Dismt As Decimal, ByRef Cesp_MinusPlus As Decimal, ByRef AnniMancanti As String)
        Dim CostoAnno As Decimal
        Dim QuotaAnno As Decimal
        Dim Dismt As Decimal
        Dim StoFo As Decimal
        Dim StoCo As Decimal
        Dim Costo As Decimal
        Dim FondoPrec As Decimal
        Dim Accantonato As Decimal
        Dim ResiduoNelCosto As Decimal
        Dim Minus As Decimal


        Dim RsMov As New Recordset

        Dim PreAnno As Integer
        Dim bQuotaIncompleta As Boolean
        Dim AnnoDism As Integer
        Dim RsSkCesp As New Recordset

        Dim LastAnnoAmmCompl As Boolean

        ' Form results are set again only when at least one movement exists, so with no rows they
        ' stay at these zero or False values.
        CeRival.Value = False

        Me.Costo.Value = 0
        Residuo.Value = 0
        Dismesso.Value = False
        AmmCompl.Value = False


        ' All ByRef outputs start at zero or empty, so an asset with no movements returns nothing
        ' to add.
        Cesp_Costo = 0
        Cesp_Fondo_Prec = 0
        Cesp_Quota = 0
        Cesp_Accantonato = 0
        Cesp_Residuo = 0
        Cesp_Dismt = 0
        Cesp_MinusPlus = 0
        AnniMancanti = ""

        Dim sSql As String

        ' The year ordering matters because a year is closed when annoriga changes. Ordering by
        ' cause puts a 390 row before the 400 rows of the same year.
        sSql = "select * from movcesp_r " & " where " & Ge.Cw("COD", "=", TaInte.Field("COD").Value) & " order by ANNOriga,CAUsale,POSI"
        RsMov.Open(db, sSql)

        If Visualizza Then
            ' The table is emptied first so the ledger shows only this asset.
            db.Execute("Delete from TmpSkCesp where 1=1", True)
            RsSkCesp.Open(db, "select * from TmpSkCesp  where 1=1")
            RsMov.MoveFirst()
            If NuovoDoc = False And RsMov.Eof Then
                CreaRigaRsSkCesp(RsSkCesp, 2, "", "", "Non sono registrati costo e ammrtamenti", "", 0, 0, 0, 0, 0, 0, 0, 0)
            End If
        End If

        Dim sAnnoMancante As String

        AnnoDism = 0
        PreAnno = 0
        bQuotaIncompleta = False
        With RsMov
            Do While .Eof = False


                ' Year-close example: 2020 has a 100 row of 1000 and a 400 row of 200. On the
                ' first 2021 row this gives Costo 1000, FondoPrec 0, Accantonato 200 and residual
                ' 800.
                If .Field("annoriga").Value <> PreAnno Then
                    If PreAnno <> 0 Then
                        'Chiusura per PreAnno
                        Costo = Costo + CostoAnno
                        Costo = Costo - StoCo
                        FondoPrec = FondoPrec - StoFo
                        Accantonato = Accantonato - StoFo + QuotaAnno
                        ResiduoNelCosto = Costo - Accantonato

                        If Visualizza = True Then
                            Dim quotaAnnonMostrare As Decimal = QuotaAnno
                            ' A 390 row falling in FinoAllAnno shows that year's quota as zero in
                            ' its total row.
                            If LastAnnoAmmCompl = True Then quotaAnnonMostrare = 0
                            CreaRigaRsSkCesp(RsSkCesp, 1, "", "", "                                        totali anno " & PreAnno, "", 0, Costo, FondoPrec, quotaAnnonMostrare, Accantonato, ResiduoNelCosto, 0, 0)
                            LastAnnoAmmCompl = False
                        End If


                        ' The year's quota joins the prior fund only after the total row, so that
                        ' row shows the fund before the year's quota.
                        FondoPrec = FondoPrec + QuotaAnno

                        CostoAnno = 0
                        QuotaAnno = 0
                        Dismt = 0
                        StoFo = 0
                        StoCo = 0
                    End If
                    PreAnno = .Field("annoriga").Value

                End If

                ' AnnoDism holds the year of the last 390 or 400 row, and the gap check below
                ' measures from it.
                If .Field("Causale").Value = "390" Then
                    AnnoDism = .Field("annoriga").Value
                    If .Field("annoriga").Value = FinoAllAnno Then
                        LastAnnoAmmCompl = True
                    End If
                End If

                sAnnoMancante = ""
                If .Field("Causale").Value = "400" Then
                    If AnnoDism = 0 Then
                        If .Field("annoriga").Value > Year(DataEntrInFunz.Value) Then
                            'manca ammortamento a partire dall'anno di inizio funzione
                            sAnnoMancante = WWW(Year(DataEntrInFunz.Value), .Field("annoriga").Value - 1)
                            AnniMancanti = AnniMancanti & " " & sAnnoMancante
                            If bQuotaIncompleta = False Then
                                If Visualizza Then
                                    CreaRigaRsSkCesp(RsSkCesp, 1, "", "", "*manca quota amm.to " & sAnnoMancante, "", 0, 0, 0, 0, 0, 0, 0, 0)
                                End If
                            End If
                        End If

                    Else
                        ' Example: the last quota was in 2019 and the next 400 row is in 2022, so
                        ' the range 2020 to 2021 is recorded as missing.
                        If .Field("annoriga").Value > AnnoDism + 1 Then
                            'manca ammortamento tra l'esercizio della dismissione e l'esercizio di dismissione del bene
                            sAnnoMancante = WWW(AnnoDism + 1, .Field("annoriga").Value - 1)
                            AnniMancanti = AnniMancanti & " " & sAnnoMancante
                            If bQuotaIncompleta = False Then
                                If Visualizza Then
                                    CreaRigaRsSkCesp(RsSkCesp, 1, "", "", "**manca quota amm.to " & sAnnoMancante, "", 0, 0, 0, 0, 0, 0, 0, 0)
                                End If
                            End If
                        End If

                    End If
                    AnnoDism = .Field("annoriga").Value
                End If


                ' Each movement gets its own ledger row with its amount. Its total columns stay
                ' zero because totals appear only on year rows.
                If Visualizza Then
                    CreaRigaRsSkCesp(RsSkCesp, 1, .Field("annoriga").Value, .Field("Causale").Value, .Field("Estremi").Value, .Field("DescrAgg").Value, .Field("Importo").Value, 0, 0, 0, 0, 0, .Field("ImportoAgFisc").Value, .Field("Posi").Value)
                End If

                ' A partial disposal gets two extra rows showing the fund reversal and the cost
                ' reversal on their own.
                If .Field("Causale").Value = "300" Then
                    If Visualizza Then
                        CreaRigaRsSkCesp(RsSkCesp, 1, .Field("annoriga").Value, .Field("Causale").Value, "storno fondo", "", .Field("StornoFondoDismParz").Value, 0, 0, 0, 0, 0, 0, .Field("Posi").Value)
                    End If
                    If Visualizza Then
                        CreaRigaRsSkCesp(RsSkCesp, 1, .Field("annoriga").Value, .Field("Causale").Value, "storno costo storico", "", .Field("StornoCostoStorico").Value, 0, 0, 0, 0, 0, 0, .Field("Posi").Value)
                    End If
                End If
                ' A 200 row flags the revaluation on the form and sets bQuotaIncompleta. That flag
                ' hides gap messages and later clears AnniMancanti.
                If .Field("Causale").Value = "200" Then
                    bQuotaIncompleta = True
                    CeRival.Value = True
                    If Visualizza Then
                        CreaRigaRsSkCesp(RsSkCesp, 1, .Field("annoriga").Value, .Field("Causale").Value, "variaz.fondo", "", .Field("StornoFondoDismParz").Value, 0, 0, 0, 0, 0, 0, .Field("Posi").Value)
                    End If
                End If

                If .Field("Causale").Value = "100" Then CostoAnno = CostoAnno + .Field("Importo").Value
                If .Field("Causale").Value = "300" Then
                    StoFo = StoFo + .Field("StornoFondoDismParz").Value
                    StoCo = StoCo + .Field("StornoCostoStorico").Value

                    ' Gain or loss is the proceeds minus the net value removed. For example, cost
                    ' 1000, fund 600 and Importo 300 give 100, which the sign flip makes -100.
                    Minus = .Field("StornoCostoStorico").Value - .Field("StornoFondoDismParz").Value - .Field("Importo").Value
                    Minus = Minus * -1
                    If Visualizza Then
                        CreaRigaRsSkCesp(RsSkCesp, 2, PreAnno, "", "Minusvalenza/Plusvalenza", "", Minus, 0, 0, 0, 0, 0, 0, 0)
                    End If
                End If

                If .Field("Causale").Value = "200" Then
                    CostoAnno = CostoAnno + .Field("Importo").Value
                    ' StoFo is subtracted at year close, so negating here raises both FondoPrec
                    ' and Accantonato by the 200 row's amount.
                    StoFo = StoFo + (.Field("StornoFondoDismParz").Value * -1)

                End If
                If .Field("Causale").Value = "400" Or .Field("Causale").Value = "390" Then
                    QuotaAnno = QuotaAnno + .Field("Importo").Value
                End If
                If .Field("Causale").Value = "500" Then
                    Dismt = Dismt + .Field("Importo").Value
                    Dismesso.Value = True
                End If


                .MoveNext()


            Loop
        End With


        ' The last year has no following row to trigger its close, so the close runs here. With no
        ' rows it is skipped, and every output stays zero.
        If PreAnno <> 0 Then
            Costo = Costo + CostoAnno
            Costo = Costo - StoCo
            FondoPrec = FondoPrec - StoFo
            Accantonato = Accantonato - StoFo + QuotaAnno
            ResiduoNelCosto = Costo - Accantonato
            Dim quotaAnnonMostrare As Decimal = QuotaAnno
            If LastAnnoAmmCompl = True Then quotaAnnonMostrare = 0         'quota ammortamento = 0

            If Visualizza Then
                CreaRigaRsSkCesp(RsSkCesp, 2, "", "", "                          totali anno " & PreAnno, "", 0, Costo, FondoPrec, quotaAnnonMostrare, Accantonato, ResiduoNelCosto, 0, 0)
            End If
            FondoPrec = FondoPrec + QuotaAnno
            Me.Costo.Value = Costo
            Residuo.Value = ResiduoNelCosto
            ' A residual of zero or less counts as fully depreciated.
            If ResiduoNelCosto > 0 Then
                AmmCompl.Value = False
            Else
                AmmCompl.Value = True
            End If


            ' On disposal the result is the disposal amount minus the residual. For example, 500
            ' against 300 gives 200. The balances are then zeroed so the returned figures show
            ' nothing left.
            If Dismesso.Value = True Then
                Minus = Dismt - ResiduoNelCosto
                Costo = 0
                FondoPrec = 0
                Accantonato = 0
                ResiduoNelCosto = 0
                If Visualizza Then
                    CreaRigaRsSkCesp(RsSkCesp, 2, PreAnno, "", "Minusvalenza/Plusvalenza", "", Minus, 0, 0, 0, 0, 0, 0, 0)
                End If

            End If


            Cesp_Costo = Costo
            ' FondoPrec already includes the last year's quota after it is added above, so
            ' subtracting it gives the fund before that year. Past UltAnno, a fully depreciated
            ' asset reports no fund or quota.
            If (FinoAllAnno > UltAnno.Value And AmmCompl.Value) Then
                Cesp_Fondo_Prec = 0
                Cesp_Quota = 0
            Else
                Cesp_Fondo_Prec = FondoPrec - QuotaAnno
                Cesp_Quota = QuotaAnno
            End If

            Cesp_Accantonato = Accantonato
            Cesp_Residuo = ResiduoNelCosto
            Cesp_Dismt = Dismt
            ' The output was zeroed at the start, so it receives the last Minus computed. That is
            ' the disposal result, or else the last 300 row's value.
            Cesp_MinusPlus = Cesp_MinusPlus + Minus
            Err.Value = False

            ' After a revaluation, gaps found earlier are not reported.
            If bQuotaIncompleta = True Then
                AnniMancanti = ""
            End If

            Dim sErrore As String
            sErrore = ""
            ' And binds before Or, so this is true when the data stops before FinoAllAnno without
            ' any disposal amount, or when gaps were found. For example, PreAnno 2021 and
            ' FinoAllAnno 2023 append /2022/2023. If the data already reaches FinoAllAnno, only
            ' the gaps are listed.
            If PreAnno < FinoAllAnno And Dismt = 0 Or AnniMancanti <> "" Then
                Dim i As Integer
                For i = PreAnno + 1 To FinoAllAnno
                    AnniMancanti = AnniMancanti & "/" & i
                Next
                sErrore = "(mancano dati " & AnniMancanti & ")"
                If Visualizza Then
                    CreaRigaRsSkCesp(RsSkCesp, 5, "", "", sErrore, "", 0, 0, 0, 0, 0, 0, 0, 0)
                End If
                Err.Value = True
            End If
        End If

        RsMov.Dispose()
        If Visualizza Then RsSkCesp.Dispose()

        ' The grid takes its connection and reloads its rows from the query so the newly written
        ' rows appear.
        If Visualizza Then
            GrigliaSkCesp.Db = db
            GrigliaSkCesp.ZRecordSource = "select * from zTmpSkCesp where 1=1"
            GrigliaSkCesp.zValoreIniziale = Nothing
            GrigliaSkCesp.McRefresh1(False)
        End If
        ' The check reads the form control, which holds the last year's residual and is 0 when
        ' there were no rows.
        If Residuo.Value < 0 Then
            MsgBox("Cespite " & TaInte.Field("COD").Value & " : Attenzione: il residuo da ammortizzare è minore di zero", MsgBoxStyle.Exclamation)
        End If
    End Sub


    ''' <summary>
    ''' Appends one ledger row. AspRiga marks the row kind: 1 for movements and yearly totals, 2 for
    ''' the final total, placeholder and gain or loss rows, and 5 for the missing-data error. The
    ''' description is the cause code and its looked-up description, then " - " and Estremi, then
    ''' DescrAgg.
    ''' </summary>
    Private Sub CreaRigaRsSkCesp(ByVal RsSkCesp As Recordset, ByVal AspRiga As Integer, ByVal Anno As String, ByVal Causale As String, ByVal Estremi As String, ByVal DescrAgg As String, ByVal Importo As Decimal, ByVal Costo As Decimal, ByVal FondoPrec As Decimal _
        , ByVal QuotaAnno As Decimal, ByVal Accantonato As Decimal, ByVal Residuo As Decimal, ByVal ImportoAgFisc As Decimal, ByVal Posi As Long)
        RsSkCesp.AddNew()
        RsSkCesp.Field("Anno").Value = Anno

        Dim Descr As String
        Dim cDescrCausale As String

        Descr = ""

        If Causale <> "" Then
            Descr = Descr & Causale

            ' The cause description comes from table causalicespiti. When none is found, the cause
            ' code alone is kept in the description.
            cDescrCausale = db.RicTabN("causalicespiti", "descrizione", "cod", Causale)
            If cDescrCausale <> "" Then
                RsSkCesp.Field("DescrCau").Value = cDescrCausale
                Descr = Descr & " " & cDescrCausale
            End If
        End If
        If Estremi <> "" Then
            If Descr <> "" Then Descr = Descr & " - "
            Descr = Descr & Estremi
        End If
        If DescrAgg <> "" Then
            Descr = Descr & " " & DescrAgg
        End If
        RsSkCesp.Field("Descrizione").Value = Descr
        RsSkCesp.Field("Importo").Value = Importo
        RsSkCesp.Field("Costo").Value = Costo
        RsSkCesp.Field("FondoPrec").Value = FondoPrec
        RsSkCesp.Field("QuotaAnno").Value = QuotaAnno
        RsSkCesp.Field("Accantonato").Value = Accantonato
        RsSkCesp.Field("Residuo").Value = Residuo
        RsSkCesp.Field("ImportoAgFisc").Value = ImportoAgFisc
        RsSkCesp.Field("Posi").Value = Posi

        RsSkCesp.Field("AspRiga").Value = AspRiga
        RsSkCesp.Update()
    End Sub


    ''' <summary>
    ''' Applies the same cost rules as RiepilogoAmm (100 and 200 add Importo, 300 subtracts
    ''' StornoCostoStorico) over all years at once, with no year grouping or other totals.
    ''' </summary>
    Private Function LeggeCosto() As Decimal

        Dim Costo As Decimal

        Costo = 0

        Dim RsMov As New Recordset


        RsMov.Open(db, "select * from movcesp_r where " & Ge.Cw("COD", "=", TaInte.Field("COD").Value) & " order by ANNOriga,CAUsale,POSI")
        RsMov.MoveFirst()
        Do While RsMov.Eof = False


            If RsMov.Field("Causale").Value = "100" Then Costo = Costo + RsMov.Field("Importo").Value
            If RsMov.Field("Causale").Value = "300" Then Costo = Costo - RsMov.Field("StornoCostoStorico").Value

            If RsMov.Field("Causale").Value = "200" Then
                Costo = Costo + RsMov.Field("Importo").Value
            End If


            RsMov.MoveNext()


        Loop

        RsMov.Dispose()

        Return Costo

    End Function

    ''' <summary>
    ''' Builds the same style of text as CreaRigaRsSkCesp, but adds the year after the cause
    ''' description. The lookup runs even when Causale is empty.
    ''' </summary>
    Private Function CreaDescrizionePerTmpSkCesp(ByVal Anno As String, ByVal Causale As String, ByVal Estremi As String, ByVal DescrAgg As String) As String

        Dim Descr As String

        Descr = ""

        If Causale <> "" Then
            Descr = Descr & Causale
        End If
        Dim DescrCausale As String = db.RicTabN("causalicespiti", "descrizione", "cod", Causale) + " " + Anno
        If DescrCausale <> "" Then

            Descr = Descr & " " & DescrCausale
        End If
        If Estremi <> "" Then
            If Descr <> "" Then Descr = Descr & " - "
            Descr = Descr & Estremi
        End If
        If DescrAgg <> "" Then
            Descr = Descr & " " & DescrAgg
        End If

        Return Descr

    End Function

    Private Sub PConfermaImpostazioniCespiti_Click(sender As Object, e As EventArgs) Handles PConfermaImpostazioniCespiti.Click
        ' Accepted lengths are 4 to 10 inclusive. Outside that range nothing is saved.
        If CodificaAutoCespitiLunCod.Value < 4 Or CodificaAutoCespitiLunCod.Value > 10 Then
            MsgBox("la lunghezza codice deve essere compresa tra 4 e 10")
            Exit Sub
        End If
        ' Both values are stored as numbers through Val under the ImpostazioniVarie section.
        Ge.WriteINIfile(db, "ImpostazioniVarie", "CodificaAutoCespiti", Val(CodificaAutoCespiti.Value))
        Ge.WriteINIfile(db, "ImpostazioniVarie", "CodificaAutoCespitiLunCod", Val(CodificaAutoCespitiLunCod.Value))
        MsgBox("Impostazioni salvate", MsgBoxStyle.Information)

    End Sub

    ''' <summary>
    ''' Closing the row editor reloads its grid and gives control back to the ledger grid, restoring
    ''' its normal color.
    ''' </summary>
    Private Sub pChiudiRigaX_Click(sender As Object, e As EventArgs) Handles pChiudiRigaX.Click
        GrigliaRigheX.McRefresh1(False)
        FrameRigaX.Visible = False
        GrigliaSkCesp.Enabled = True
        GrigliaSkCesp.ForeColor = Color.Black
    End Sub

    Private Sub AnnoRiga_zChange(Valore As Object, ValorePrec As Object) Handles AnnoRiga.zChange
        ' Zero is accepted as an empty year. Any other value must fall between 1900 and 2500, or
        ' the previous value is put back.
        If AnnoRiga.Value <> 0 And (AnnoRiga.Value < 1900 Or AnnoRiga.Value > 2500) Then
            MsgBox("anno errato")
            AnnoRiga.Value = ValorePrec
            Exit Sub
        End If
    End Sub

    Private Sub TabControl1_Load(sender As Object, e As EventArgs) Handles TabControl1.Load

    End Sub

    Private Sub AnnoCalcAut_zLeave(Valore As Object, ValorePrec As Object) Handles AnnoCalcAut.zLeave


    End Sub
End Class
