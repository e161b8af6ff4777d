' Lists products in a chosen code range as a grid, with the columns the user picks through
' checkbox controls in Panel2 whose names start with C_. The option buttons preset which
' checkboxes are ticked. On display, LeggeAnagraficaProdottiNew fills the temporary table
' TmpGrElencoProdottiNew with one row per product plus a TOTALI row. CreaStringaSqlPerGriglia then
' turns the ticked checkboxes into the SELECT the grid reads from that table. Checkbox names
' double as column names: the part after C_ names a field copied from CodiciRiga, and the part
' after C__ names a stock, order or cost value computed per product. The db connection opened on
' load is shared by every step and closed with the form.
Imports MdbSQL
Imports GeneralCls
Imports BrariZa
Imports MpuRe2
Imports Extensions
Imports Utility

Public Class ElencoProdotti
    Const Tabe As String = "Articoli"
    Dim EN As New Mengine
    Dim db As New Mdb
    Dim Ge As New GeneralCls.GeneralCls
    Dim SuGriglia As Boolean
    ''' <summary>
    ''' Decimal places for price (DecP) and quantity (DecQ) grid columns, read from settings on
    ''' load; a missing setting reads as "" and Val gives 0 decimals.
    ''' </summary>
    Dim DecP, DecQ As Integer
    Private Shared mylogger As Extensions.Logger = LOGGERINIT.myLogger

    Private Sub ElencoProdotti_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        McHelp1.zCaption = "clicca qui per istruzioni su " & Text
        ' Opens the connection every later query and every Situaz helper object uses; it stays
        ' open until FormClosing.
        db.Open(EN, DbDitta.StrConn, Start, Me, Nothing, False, False)
        Ge.SettaDbSuTuttiGliRt(Me, db)

        DecQ = Val(Ge.ReadINIfile(db, "ImpostazioniVarie", "DecQ", ""))
        DecP = Val(Ge.ReadINIfile(db, "ImpostazioniVarie", "DecP", ""))

        ' Sets the period bounds DataInizioMovMag and AaData, which LeggeAnagraficaProdottiNew
        ' passes as the date range to SituazMagCls and SituazCostiCls.
        RestPrimaEdUltimaDataMovMag(DataInizioMovMag.Value, DataInizioMovMag.Value, AaData.Value, "CS", db)
        ' Starts with the full product range, from the first to the last code in CodiciRiga.
        pTutti.PerformClick()
        ' Setting the option fires OptGiacenza_CheckedChanged, which runs SettaggiInBaseAlleOpt,
        ' so the form opens with the stock column preset ticked.
        OptGiacenza.Checked = True

        If Ge.DaNoi Then LabelMultiLine1.Visible = True

    End Sub

    Private Sub ElencoProdotti_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Releases the connection opened in ElencoProdotti_Load.
        db.mClose()
    End Sub

    Private Sub pTutti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pTutti.Click
        ' Empty parameter arrays make PrimoValore and UltimoValore scan the whole Cod column with
        ' no filter.
        DaProdotto.Value = db.PrimoValore("CodiciRiga", "Cod", New Object() {})
        AaProdotto.Value = db.UltimoValore("CodiciRiga", "Cod", New Object() {}, False)
    End Sub

    Private Sub AaConto_zBinocolo() Handles AaProdotto.zBinocolo
        ' Both ends of the product range use the same lookup, so DaProdotto and AaProdotto are
        ' chosen the same way.
        ContoZbinocolo(AaProdotto, True)
    End Sub

    Private Sub DaConto_zBinocolo() Handles DaProdotto.zBinocolo
        ContoZbinocolo(DaProdotto, True)
    End Sub


    Private Sub SoloCategoriaMag_zBinocolo() Handles SoloCategoriaMag.zBinocolo
        ' Opens the category dialog positioned on the current value and writes back whatever code
        ' the dialog returns.
        VisCategorieMag.CodFiglioSuCuiPosizionare = SoloCategoriaMag.Value
        VisCategorieMag.ShowDialog()
        SoloCategoriaMag.Value = VisCategorieMag.CodFiglioRestituito
    End Sub

    Private Sub OptDatiAnagrafici_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptDatiAnagrafici.CheckedChanged
        ' Only the option being checked reacts; the one being unchecked fires too but does
        ' nothing.
        If OptDatiAnagrafici.Checked Then SettaggiInBaseAlleOpt()
    End Sub

    Private Sub OptValorizzazioneAcq_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptValorizzazioneAcq.CheckedChanged
        If OptValorizzazioneAcq.Checked Then SettaggiInBaseAlleOpt()
    End Sub

    Private Sub OptGiacenza_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptGiacenza.CheckedChanged
        If OptGiacenza.Checked Then SettaggiInBaseAlleOpt()
    End Sub

    Private Sub OptValorizzazioneVend_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptValorizzazioneVend.CheckedChanged
        If OptValorizzazioneVend.Checked Then SettaggiInBaseAlleOpt()
    End Sub

    Private Sub OptValorizzazioneXAcq_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptValorizzazioneXAcq.CheckedChanged
        ' Runs on both check and uncheck with no Checked test; since SettaggiInBaseAlleOpt reads
        ' the current state of every option, a second run gives the same result.
        SettaggiInBaseAlleOpt()
    End Sub


    ''' <summary>
    ''' Clears every C_ checkbox (C_Cod stays ticked), then ticks the preset for whichever option is
    ''' checked. The last assignment to PanelAaData.Visible in the checked block wins, so the period
    ''' panel is hidden only for OptDatiAnagrafici.
    ''' </summary>
    Private Sub SettaggiInBaseAlleOpt()
        Dim i As Integer
        Dim el As iDatiText


        ToglieMetteCheckSuCampiSelezionabili(False)

        If OptDatiAnagrafici.Checked Then
            PanelAaData.Visible = False

            C_Cod.Value = True
            C_Descrizione.Value = True
            C_Um.Value = True
            C_Barcode.Value = True
            C_GestLotti.Value = True
            C_CategoriaMag.Value = True
            C_Prezzo.Value = True
            C_Sc1.Value = True
            C_PrPrec.Value = True
            C_ContropFatture.Value = True
            C_CodIvaFatture.Value = True
            C_Provv.Value = True
            C_Fornitore.Value = True

            C_AcqPrezzo.Value = True
            C_AcqSc1.Value = True
            C_AcqContropFatture.Value = True

        End If

        If OptGiacenza.Checked Then
            ' Only this option enables the non-zero filter; the others leave SoloDiversiDaZero in
            ' whatever state it had.
            SoloDiversiDaZero.Enabled = True
            PanelAaData.Visible = True

            C_Cod.Value = True
            C_Descrizione.Value = True
            C_CategoriaMag.Value = True
            C_GestLotti.Value = True
            C_Um.Value = True
            C__Giacenza.Value = True
            C__OrdinatoFor.Value = True
            C__OrdinatoCli.Value = True
            C__Disponibile.Value = True
        End If

        If OptValorizzazioneAcq.Checked Then
            PanelAaData.Visible = True

            PanelAaData.Visible = True

            C_Cod.Value = True
            C_Descrizione.Value = True
            C_CategoriaMag.Value = True
            C_GestLotti.Value = True
            C_Um.Value = True
            C__Giacenza.Value = True
            C__CostoUltimo.Value = True
            C__ValoreCostoUltimo.Value = True
            C__CostoMedio.Value = True
            C__ValoreCostoMedio.Value = True
        End If

        If OptValorizzazioneVend.Checked Then
            PanelAaData.Visible = True
            PanelAaData.Visible = True
            PanelAaData.Visible = True

            C_Cod.Value = True
            C_Descrizione.Value = True
            C_CategoriaMag.Value = True
            C_GestLotti.Value = True
            C_Um.Value = True
            C__Giacenza.Value = True
            C__PrezzoUltimo.Value = True
            C__ValorePrezzoUltimo.Value = True
            C__PrezzoMedio.Value = True
            C__ValorePrezzoMedio.Value = True

        End If


        If OptValorizzazioneXAcq.Checked Then
            PanelAaData.Visible = False
            PanelAaData.Visible = True
            PanelAaData.Visible = True
            PanelAaData.Visible = True

            C_Cod.Value = True
            C_Descrizione.Value = True
            C_CategoriaMag.Value = True
            C_GestLotti.Value = True
            C_Um.Value = True
            C_XGiacenza.Value = True
            C_XAcqPrezzo.Value = True
            C__XValoreAcqPrezzo.Value = True

        End If
    End Sub


    ''' <summary>
    ''' Sets every C_ checkbox that is a direct child of Panel2 to Check. The C_ prefix also matches
    ''' C__ names, so computed columns are included. Controls are matched by runtime type name,
    ''' compared case-insensitively.
    ''' </summary>
    Private Sub ToglieMetteCheckSuCampiSelezionabili(ByVal Check As Boolean)
        Dim i As Integer = 0
        Dim el As iDatiText


        For i = 0 To Panel2.Controls.Count - 1
            ' controllo se è un checkBox
            If Panel2.Controls.Item(i).GetType().Name.ToUpper = "IDATITEXT" Then
                el = CType(Panel2.Controls.Item(i), iDatiText)
                If el.Name.ToString.Substring(0, 2) = "C_" Then
                    el.Value = Check
                End If
            End If
        Next

        ' Forced after the loop, so even "deselect all" keeps the code column in the grid SELECT.
        C_Cod.Value = True

    End Sub

    Private Sub pDeselezionaTutto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pDeselezionaTutto.Click
        ToglieMetteCheckSuCampiSelezionabili(False)
    End Sub

    Private Sub pSelezionaTutto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pSelezionaTutto.Click
        ToglieMetteCheckSuCampiSelezionabili(True)
    End Sub


    Private Sub pVisualizzaSuGrigliaNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pVisualizzaSuGrigliaNew.Click
        Dim StX As Mpu = New Mpu
        Dim Rs As Recordset
        Dim Err As String

        Cursor = Cursors.WaitCursor

        Rs = New Recordset
        ' Empties the temporary table so each display holds only this run's rows.
        db.Execute("Truncate Table TmpGrElencoProdottiNew", True)
        ' The 1=0 filter returns no rows; the recordset is opened only to append new rows with the
        ' table's layout.
        Rs.Open(db, "select * from TmpGrElencoProdottiNew where 1=0", False, "", Nothing, False, False, Nothing, 30)

        ' Set before the fill.
        SuGriglia = True
        LeggeAnagraficaProdottiNew(Rs, StX)
        Rs.Dispose()

        Cursor = Cursors.Default

        Dim Tit As String = ""
        ' Title example: with range A001 to A099 it reads the form text, a line break, then " da
        ' A001 a A099", plus the period when the option is not OptDatiAnagrafici.
        Tit = Text + vbCrLf + " da " + DaProdotto.Value + " a " + AaProdotto.Value
        If Not OptDatiAnagrafici.Checked Then Tit += " periodo " + DataInizioMovMag.Value + " - " + AaData.Value
        ApreVisGriglia(Tit)

        VisGriglia.GrigliaMov.Db = db
        VisGriglia.TabellaPerAprireConDoppioClick.Text = "TmpGrElencoProdottiNew"
        ' The SELECT aliases each column with its checkbox caption, which is why the formats below
        ' are keyed by zCaption.
        VisGriglia.GrigliaMov.ZRecordSource = CreaStringaSqlPerGriglia()
        VisGriglia.GrigliaMov.zValoreIniziale = Nothing       ' serve se sia in modalità da aprire
        ' Price-like columns use DecP decimals and quantity columns use DecQ.
        VisGriglia.GrigliaMov.zColonne.Add(New GrigliaX.Colonne(C_Prezzo.zCaption, DecP))
        VisGriglia.GrigliaMov.zColonne.Add(New GrigliaX.Colonne(C_PrPrec.zCaption, DecP))
        VisGriglia.GrigliaMov.zColonne.Add(New GrigliaX.Colonne(C_PrezzoCalcolatoInPerc.zCaption, DecP))
        VisGriglia.GrigliaMov.zColonne.Add(New GrigliaX.Colonne(C_AcqPrezzo.zCaption, DecP))
        VisGriglia.GrigliaMov.zColonne.Add(New GrigliaX.Colonne(C__Giacenza.zCaption, DecQ))
        VisGriglia.GrigliaMov.zColonne.Add(New GrigliaX.Colonne(C__OrdinatoFor.zCaption, DecQ))
        VisGriglia.GrigliaMov.zColonne.Add(New GrigliaX.Colonne(C__OrdinatoCli.zCaption, DecQ))
        VisGriglia.GrigliaMov.zColonne.Add(New GrigliaX.Colonne(C__Disponibile.zCaption, DecQ))
        VisGriglia.GrigliaMov.zColonne.Add(New GrigliaX.Colonne(C__CostoUltimo.zCaption, DecP))
        VisGriglia.GrigliaMov.zColonne.Add(New GrigliaX.Colonne(C__CostoMedio.zCaption, DecP))
        VisGriglia.GrigliaMov.zColonne.Add(New GrigliaX.Colonne(C__PrezzoUltimo.zCaption, DecP))
        VisGriglia.GrigliaMov.zColonne.Add(New GrigliaX.Colonne(C__PrezzoMedio.zCaption, DecP))
        VisGriglia.GrigliaMov.zColonne.Add(New GrigliaX.Colonne(C_XGiacenza.zCaption, DecQ))
        VisGriglia.GrigliaMov.zColonne.Add(New GrigliaX.Colonne(C_XAcqPrezzo.zCaption, DecP))
        VisGriglia.Label1.Text = "doppio click per aprire il dettaglio movimentazione"
        VisGriglia.GrigliaMov.McRefresh1(False)
        VisGriglia.GrigliaMov.Visible = True

    End Sub


    ''' <summary>
    ''' Builds the product query, then for each product reads stock, customer and supplier orders
    ''' and costs. It writes one row with the ticked columns to RsTmpGrElencoProdottiNew, then
    ''' appends a TOTALI row with the summed valuations. StX is not used in the body.
    ''' </summary>
    Private Sub LeggeAnagraficaProdottiNew(ByVal RsTmpGrElencoProdottiNew As Recordset, ByVal StX As Mpu)
        Dim St As String
        Dim Rs As Recordset
        Dim SituazMag As SituazMagCls.SituazMagStruct
        Dim SituazOrdinato As SituazOrdinatoCls.SituazOrdinatoStruct
        Dim SituazOrdinatoFor As SituazOrdinatoCls.SituazOrdinatoStruct
        Dim Costi As SituazCostiCls.SituazCostiStruct
        Dim ContaProdotti As Long = 0
        Dim Riga As String
        Dim Disp, Acq, SalUltC, SalMedC, SalUltP, SalMedP, XVal As Decimal
        Dim TotAcq, TotAcqMedio, TotVend, TotVendMedio, TotXVal As Decimal
        TotAcq = 0D : TotAcqMedio = 0D : TotVend = 0D : TotVendMedio = 0D : TotXVal = 0D

        St = "select * from CodiciRiga Where 1=1"
        ' An empty upper bound means a single product: only the code equal to DaProdotto is read.
        If AaProdotto.Value = "" Then
            St += " And " + Ge.Cw("COD", "=", DaProdotto.Value)
        Else
            St += " And " + Ge.Cw("COD", ">=", DaProdotto.Value) + " And " + Ge.Cw("COD", "<=", AaProdotto.Value)
        End If

        If SoloCategoriaMag.Value <> "" Then
            ' The category filter is wrapped in parentheses so its conditions combine with the AND
            ' chain as one term.
            St += " and (" + EsplodeCategorieMag_RestSql(SoloCategoriaMag.Value, db) + " )"
        End If

        If SoloFornitore.Value <> "" Then St += " And " + Ge.Cw("Fornitore", "=", SoloFornitore.Value)

        St += " order by cod"

        Rs = New Recordset
        Rs.Open(db, St, False, "", Nothing, False, True, Nothing, 30)
        While Not Rs.NoMatch
            Disp = 0D : SalUltC = 0D : SalMedC = 0D
            SalUltP = 0D : SalMedP = 0D : XVal = 0D

            ' Helper objects are created per product and disposed at the end of the iteration. The
            ' "C" and "F" arguments select the customer-order and supplier-order reading.
            Dim SitMag As New SituazMagCls(db, "", DataInizioMovMag.Value, AaData.Value, "")
            Dim SitOrdinato As New SituazOrdinatoCls(db, "", "C")
            Dim SitOrdinatoFor As New SituazOrdinatoCls(db, "", "F")
            Dim SitCosti As New SituazCostiCls(db, Rs("cod").Value, DataInizioMovMag.Value, AaData.Value)


            ' For products excluded from stock movements, the quantities and costs are zeroed. Since
            ' Giacenza is 0, all four valuations below also come out 0.
            If Rs("NoMovMag").Value <> True Then
                SituazMag = SitMag.LeggeSituazMag(Rs("cod").Value)
                SituazOrdinato = SitOrdinato.LeggeSituazOrdinato(Rs("cod").Value)
                SituazOrdinatoFor = SitOrdinatoFor.LeggeSituazOrdinato(Rs("cod").Value)
                Costi = SitCosti.LeggeSituazCosti(Rs("cod").Value)
            Else
                SituazMag.Giacenza = 0D
                SituazOrdinatoFor.Ordinato = 0D
                SituazOrdinato.Ordinato = 0D
                Costi = New SituazCostiCls.SituazCostiStruct
            End If


            ' Available quantity is stock plus ordered from suppliers minus ordered by customers,
            ' e.g. 10 + 5 - 3 = 8.
            Disp = SituazMag.Giacenza + SituazOrdinatoFor.Ordinato - SituazOrdinato.Ordinato

            ' Each valuation is stock times a unit value, rounded through Arrotonda, e.g. stock 4
            ' times PrezzoUltimo 2.5 gives 10. It is added to its total before the zero filter
            ' decides whether the row is saved.
            SalUltP = Arrotonda((SituazMag.Giacenza * Costi.PrezzoUltimo), 2, 3)
            TotVend += SalUltP

            SalMedP = Arrotonda((SituazMag.Giacenza * Costi.PrezzoMedio), 2, 3)
            TotVendMedio += SalMedP

            SalUltC = Arrotonda((SituazMag.Giacenza * Costi.CostoUltimo), 2, 3)
            TotAcq += SalUltC

            SalMedC = Arrotonda((SituazMag.Giacenza * Costi.CostoMedio), 2, 3)
            TotAcqMedio += SalMedC

            ' XVal uses the product's own XGiacenza and XAcqPrezzo columns, so it is computed even
            ' for NoMovMag products.
            XVal = Arrotonda(CDec(Rs("XGiacenza").Value * Rs("XAcqPrezzo").Value), 2, 3)
            TotXVal += XVal

            RsTmpGrElencoProdottiNew.AddNew()
            ' Cod is always written, whether or not C_Cod is ticked.
            RsTmpGrElencoProdottiNew("Cod").Value = Rs("cod").Value

            ' AlDo becomes True when any ticked computed (C__) column is non-zero; columns copied
            ' from CodiciRiga never set it.
            Dim AlDo As Boolean = False
            Dim el As iDatiText
            Dim Prop As String

            Dim j As Integer
            For j = 0 To Panel2.Controls.Count - 1
                ' controllo se è un checkBox
                If Panel2.Controls.Item(j).GetType().Name.ToUpper = "IDATITEXT" Then
                    el = CType(Panel2.Controls.Item(j), iDatiText)
                    If el.Name.ToString.Substring(0, 2) = "C_" Then
                        If el.Value = True Then
                            ' Plain C_ names are copied field by field, e.g. C_Descrizione copies
                            ' Descrizione. The temporary table and CodiciRiga must both have a
                            ' column with that name.
                            If el.Name.ToString.Substring(0, 3) <> "C__" Then
                                Prop = el.Name.ToString.Substring(2, el.Name.ToString.Length - 2)
                                RsTmpGrElencoProdottiNew(Prop).Value = Rs(Prop).Value
                            Else
                                ' C__Giacenza gives "Giacenza"; the Select Case below maps each
                                ' such name to its computed value. A name with no matching case
                                ' leaves that column unassigned.
                                Prop = el.Name.ToString.Substring(3, el.Name.ToString.Length - 3)

                                Select Case Prop
                                    Case "Giacenza"
                                        RsTmpGrElencoProdottiNew(Prop).Value = SituazMag.Giacenza
                                        If RsTmpGrElencoProdottiNew(Prop).Value <> 0 Then
                                            AlDo = True
                                        End If

                                    Case "OrdinatoFor"
                                        RsTmpGrElencoProdottiNew(Prop).Value = SituazOrdinatoFor.Ordinato
                                        If RsTmpGrElencoProdottiNew(Prop).Value <> 0 Then
                                            AlDo = True
                                        End If

                                    Case "OrdinatoCli"
                                        RsTmpGrElencoProdottiNew(Prop).Value = SituazOrdinato.Ordinato
                                        If RsTmpGrElencoProdottiNew(Prop).Value <> 0 Then
                                            AlDo = True
                                        End If

                                    Case "Disponibile"
                                        RsTmpGrElencoProdottiNew(Prop).Value = Disp
                                        If RsTmpGrElencoProdottiNew(Prop).Value <> 0 Then
                                            AlDo = True
                                        End If

                                    Case "CostoUltimo"
                                        RsTmpGrElencoProdottiNew(Prop).Value = Costi.CostoUltimo
                                        If RsTmpGrElencoProdottiNew(Prop).Value <> 0 Then
                                            AlDo = True
                                        End If

                                    Case "ValoreCostoUltimo"
                                        RsTmpGrElencoProdottiNew(Prop).Value = SalUltC
                                        If RsTmpGrElencoProdottiNew(Prop).Value <> 0 Then
                                            AlDo = True
                                        End If

                                    Case "CostoMedio"
                                        RsTmpGrElencoProdottiNew(Prop).Value = Costi.CostoMedio
                                        If RsTmpGrElencoProdottiNew(Prop).Value <> 0 Then
                                            AlDo = True
                                        End If

                                    Case "ValoreCostoMedio"
                                        RsTmpGrElencoProdottiNew(Prop).Value = SalMedC
                                        If RsTmpGrElencoProdottiNew(Prop).Value <> 0 Then
                                            AlDo = True
                                        End If

                                    Case "PrezzoMedio"
                                        RsTmpGrElencoProdottiNew(Prop).Value = Costi.PrezzoMedio
                                        If RsTmpGrElencoProdottiNew(Prop).Value <> 0 Then
                                            AlDo = True
                                        End If

                                    Case "ValorePrezzoMedio"
                                        RsTmpGrElencoProdottiNew(Prop).Value = SalMedP
                                        If RsTmpGrElencoProdottiNew(Prop).Value <> 0 Then
                                            AlDo = True
                                        End If

                                    Case "PrezzoUltimo"
                                        RsTmpGrElencoProdottiNew(Prop).Value = Costi.PrezzoUltimo
                                        If RsTmpGrElencoProdottiNew(Prop).Value <> 0 Then
                                            AlDo = True
                                        End If

                                    Case "ValorePrezzoUltimo"
                                        RsTmpGrElencoProdottiNew(Prop).Value = SalUltP
                                        If RsTmpGrElencoProdottiNew(Prop).Value <> 0 Then
                                            AlDo = True
                                        End If

                                    Case "XValoreAcqPrezzo"
                                        RsTmpGrElencoProdottiNew(Prop).Value = XVal
                                        If RsTmpGrElencoProdottiNew(Prop).Value <> 0 Then
                                            AlDo = True
                                        End If
                                End Select
                            End If
                        End If
                    End If
                End If
            Next

            ' With SoloDiversiDaZero ticked, the row is saved only if some computed column is
            ' non-zero; e.g. stock, orders and costs all 0 means no row.
            If Not (SoloDiversiDaZero.Value = True And AlDo = False) Then
                RsTmpGrElencoProdottiNew.Update()
            End If

            SitMag.Dispose()
            SitOrdinatoFor.Dispose()
            SitOrdinato.Dispose()
            SitCosti.Dispose()

            Rs.MoveNext()
        End While

        Rs.Dispose()

        ' The totals row sums every product read, including those whose row the zero filter did
        ' not save; its other columns are not assigned.
        RsTmpGrElencoProdottiNew.AddNew()
        RsTmpGrElencoProdottiNew("Cod").Value = "TOTALI"
        RsTmpGrElencoProdottiNew("ValoreCostoUltimo").Value = TotAcq
        RsTmpGrElencoProdottiNew("ValoreCostoMedio").Value = TotAcqMedio
        RsTmpGrElencoProdottiNew("ValorePrezzoMedio").Value = TotVendMedio
        RsTmpGrElencoProdottiNew("ValorePrezzoUltimo").Value = TotVend
        RsTmpGrElencoProdottiNew("XValoreAcqPrezzo").Value = TotXVal
        RsTmpGrElencoProdottiNew.Update()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim St As String
        Dim Rs As Recordset

        ' Runs the grid SELECT once against the temporary table and discards the recordset.
        St = CreaStringaSqlPerGriglia()

        Rs = New Recordset
        Rs.Open(db, St, False, "", Nothing, False, False, Nothing, 30)
        Rs.Dispose()

    End Sub

    ''' <summary>
    ''' Each ticked checkbox goes into slot Val(Tag) of vet, so Tag sets the column order in the
    ''' SELECT rather than the controls' order in Panel2. A duplicate tag shows a message, and the
    ''' later control overwrites the slot.
    ''' </summary>
    Private Function CreaStringaSqlPerGriglia() As String
        Dim i As Integer
        Dim el As iDatiText

        Dim St As String
        Dim vet(100) As String


        For i = 0 To Panel2.Controls.Count - 1
            ' controllo se è un checkBox
            If Panel2.Controls.Item(i).GetType().Name.ToUpper = "IDATITEXT" Then
                el = CType(Panel2.Controls.Item(i), iDatiText)
                If el.Name.ToString.Substring(0, 2) = "C_" Then
                    If el.Value = True Then
                        Dim c
                        If el.Name.ToString.Substring(0, 3) <> "C__" Then
                            c = el.Name.ToString.Substring(2, el.Name.ToString.Length - 2)
                        Else
                            c = el.Name.ToString.Substring(3, el.Name.ToString.Length - 3)
                        End If

                        If Val(el.Tag) > 99 Then
                            MsgBox("Max 99 oggetti")
                        End If
                        If vet(Val(el.Tag)) <> "" Then
                            MsgBox("Err. " & el.Name & " tag duplicato")
                        End If
                        ' Aliases the column with its caption, e.g. C__Giacenza with caption
                        ' Giacenza becomes "Giacenza as 'Giacenza'".
                        vet(Val(el.Tag)) = c + " as '" + el.zCaption + "'"
                    End If
                End If
            End If
        Next
        St = "Select "
        For i = 0 To 99
            If vet(i) <> "" Then
                St += vet(i) & ","
            End If
        Next
        ' The fixed id and aspriga columns close the list, so the trailing comma after the last
        ' slot stays valid SQL even when no checkbox is ticked.
        St += " id,aspriga From TmpGrElencoProdottiNew"

        CreaStringaSqlPerGriglia = St

    End Function


End Class
