' Builds a movement ledger for each product in a code range and date range. The rows go into the
' temporary table TmpGrMovimentiPerProdotto, which is then shown in a grid window or sent to a
' print. Both buttons set SuGriglia and call LeggeAnagraficaProdotti. That method selects the
' products and passes each one to LeggeMovPerProdotto, which walks the product's load and unload
' movements in date order. Along the way it calls IntestaConto for the header and carry-forward
' rows and ChiudeConto for the totals. Rows are added to the temporary table in both modes, and
' SuGriglia decides whether each row is also printed. The connection opened on Load is closed on
' FormClosing.
Imports MdbSQL
Imports Utility

Public Class MovimentiPerProdotto
    Dim EN As New Mengine
    Dim db As New Mdb
    Dim Ge As New GeneralCls.GeneralCls
    Dim SuGriglia As Boolean '=false stampa- =true su griglia
    Const Tabe As String = "Articoli"
    Private Shared mylogger As Extensions.Logger = LOGGERINIT.myLogger
    ''' <summary>
    ''' Decimal places for price and quantity, read on Load and used only to format the grid's
    ''' columns.
    ''' </summary>
    Dim DecP As Integer = 0
    Dim DecQ As Integer = 0

    Private Sub MovimentiPerProdotto_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        McHelp1.zCaption = "clicca qui per istruzioni su " & Me.Text

        db.Open(EN, DbDitta.StrConn, Start, Me, Nothing, False, False)
        Ge.SettaDbSuTuttiGliRt(Me, db)
        DecQ = Val(Ge.ReadINIfile(db, "ImpostazioniVarie", "DecQ", ""))
        DecP = Val(Ge.ReadINIfile(db, "ImpostazioniVarie", "DecP", ""))

        ' The date fields set here must leave DaData no earlier than DataInizioMovMag, or
        ' LeggeAnagraficaProdotti refuses the run.
        RestPrimaEdUltimaDataMovMag(DataInizioMovMag.Value, DaData.Value, AaData.Value, "CS", db)
        ' With this off, the extra order and lot lookups in LeggeMovPerProdotto are skipped unless
        ' the user turns it on.
        AncheEstremiScarichi.Value = False
        ' By default, fills the product range with the whole span of codes in CodiciRiga.
        pTutti.PerformClick()
    End Sub

    Private Sub MovimentiPerProdotto_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        db.mClose()
    End Sub

    Private Sub pTutti_Click(sender As System.Object, e As System.EventArgs) Handles pTutti.Click
        ' The first and last Cod in CodiciRiga make the inclusive range cover every product.
        DaProdotto.Value = db.PrimoValore("CodiciRiga", "Cod", New Object() {})
        AaProdotto.Value = db.UltimoValore("CodiciRiga", "Cod", New Object() {}, False)
    End Sub

    Private Sub AaProdotto_zBinocolo() Handles AaProdotto.zBinocolo
        ContoZbinocolo(AaProdotto, True)
    End Sub

    Private Sub DaProdotto_zBinocolo() Handles DaProdotto.zBinocolo
        ContoZbinocolo(DaProdotto, True)
    End Sub

    Private Sub pVisualizzaSuGriglia_Click(sender As System.Object, e As System.EventArgs) Handles pVisualizzaSuGriglia.Click
        Dim StX As New MpuRe2.Mpu
        Dim RsTmpGrMovimentiPerProdotto As Recordset

        Cursor = Cursors.WaitCursor
        RsTmpGrMovimentiPerProdotto = New Recordset

        ' The table is emptied so the grid shows only this run's rows.
        db.Execute("Truncate Table TmpGrMovimentiPerProdotto", True)
        ' The "1=0" condition opens an empty recordset that is used only to append rows.
        RsTmpGrMovimentiPerProdotto.Open(db, "select * from TmpGrMovimentiPerProdotto where 1=0", False, "", Nothing, False, False, Nothing, 30)

        ' Must be set before LeggeAnagraficaProdotti, because every row writer reads it to decide
        ' whether to print.
        SuGriglia = True
        ' StX is never opened; with SuGriglia True, the row writers never call it.
        LeggeAnagraficaProdotti(RsTmpGrMovimentiPerProdotto, StX)
        RsTmpGrMovimentiPerProdotto.Dispose()
        Cursor = Cursors.Default

        Dim Aux As String = ""
        ' An empty upper code means a single product, matching the filter in
        ' LeggeAnagraficaProdotti, so the title shows that code and its description.
        If AaProdotto.Value = "" Then
            Aux = Text + " " + DaProdotto.Value + " " + db.RicTabN("codiciriga", "descrizione", "cod", DaProdotto.Value)
        Else
            Aux = Text + " da " + DaProdotto.Value + " a " + AaProdotto.Value
        End If
        Aux = Aux & vbCrLf
        Aux = Aux + "  periodo " + DaData.Value + " - " + AaData.Value.DATE
        Aux = Aux + " inizio mov.mag. " + DataInizioMovMag.Value
        ApreVisGriglia(Aux)
        VisGriglia.GrigliaMov.Db = db
        VisGriglia.TabellaPerAprireConDoppioClick.Text = "TmpGrMovimentiPerProdotto"
        ' The two column lists differ only in EstremiLotti and EstremiOrdini, which are filled
        ' only when the flag is on.
        If AncheEstremiScarichi.Value = True Then
            VisGriglia.GrigliaMov.ZRecordSource = "Select tipo, NProt,Codiceriga AS Codice,Descrizione,DT as Data,Lotto,Carico,Scarico,Giacenza,EstremiLotti,EstremiOrdini,Prezzo,Sconti,Importo,CdC,nreg,id,aspriga from TmpGrMovimentiPerProdotto "
        Else
            VisGriglia.GrigliaMov.ZRecordSource = "Select tipo, NProt,Codiceriga as Codice,Descrizione,DT as Data,Lotto,Carico,Scarico,Giacenza,Prezzo,Sconti,Importo,CdC,nreg,id,aspriga from TmpGrMovimentiPerProdotto "
        End If
        VisGriglia.GrigliaMov.zValoreIniziale = Nothing
        ' Quantity columns get DecQ decimal places and Prezzo gets DecP.
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Carico", DecQ))
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Scarico", DecQ))
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Giacenza", DecQ))

        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Prezzo", DecP))

        VisGriglia.Label1.Text = "doppio click per aprire le registrazioni"
        ' Loads ZRecordSource into the grid after the columns and database are set.
        VisGriglia.GrigliaMov.McRefresh1(False)
        VisGriglia.GrigliaMov.Visible = True
    End Sub

    Private Sub pStampa_Click(sender As System.Object, e As System.EventArgs) Handles pStampa.Click
        Dim RsTmpGrMovimentiPerProdotto As New Recordset
        Dim St As New MpuRe2.Mpu

        SuGriglia = False
        ' The "1=0" query again yields an empty recordset; rows are appended to the table even
        ' though only the print shows them.
        RsTmpGrMovimentiPerProdotto.Open(db, "select * from TmpGrMovimentiPerProdotto where 1=0", False, "", Nothing, False, False, Nothing, 30)

        Cursor = Cursors.WaitCursor
        St.Apri(DbDitta, "MovimentiPerProdotto", "base", False, 1, "Movimenti per conto", 1, False, False, False, False)
        Dim StrWhere As String = "dal " + DaData.Value.DATE + " al " + AaData.Value.DATE

        ' This outer print row is opened before the heading and the products, and closed by the
        ' FineRiga after LeggeAnagraficaProdotti.
        St.NuovaRiga()
        IntestaFoglio2(db, St, "Movimenti per conto (partitari)", StrWhere, "", "", "Pag.", False, False)
        LeggeAnagraficaProdotti(RsTmpGrMovimentiPerProdotto, St)
        RsTmpGrMovimentiPerProdotto.Dispose()
        St.FineRiga()
        St.FineStampa(False, "", "", "", False)
        Cursor = Cursors.Default
    End Sub

    Private Sub LeggeAnagraficaProdotti(ByVal RsTmpGrMovimentiPerProdotto As Recordset, ByVal StX As MpuRe2.Mpu)
        Dim RsCodiciRiga As Recordset
        Dim Sql As String

        ' Stops before any row is written. Earlier movements cannot be summed, because
        ' LeggeMovPerProdotto reads nothing before DataInizioMovMag.
        If DaData.Value < DataInizioMovMag.Value Then
            MsgBox("Da data=" & Ge.DtToString(DaData.Value) & " non può essere antecedente la data inizio movimentazione=" & Ge.DtToString(DataInizioMovMag.Value), MsgBoxStyle.Information)
            Exit Sub
        End If
        ' "1=1" lets every filter be appended with " And ".
        Sql = "select * from CodiciRiga Where 1=1"
        ' With an empty upper code only DaProdotto is selected; otherwise both ends are inclusive.
        ' For example, Da "A10" and Aa "" give only A10.
        If AaProdotto.Value = "" Then
            Sql = Sql & " And " & Ge.Cw("COD", "=", DaProdotto.Value)
        Else
            Sql = Sql & " And " & Ge.Cw("COD", ">=", DaProdotto.Value)
            Sql = Sql & " And " & Ge.Cw("COD", "<=", AaProdotto.Value)
        End If
        ' Products flagged NoMovMag never appear.
        Sql = Sql & " And NoMovMag=false "
        If SoloCategoriaMag.Value <> "" Then
            ' The parentheses keep any OR inside the category condition grouped under the
            ' preceding AND.
            Sql = Sql & " and (" & EsplodeCategorieMag_RestSql(SoloCategoriaMag.Value, db) & " )"
        End If
        Sql = Sql & " order by cod"
        RsCodiciRiga = New Recordset
        RsCodiciRiga.Open(db, Sql, False, "", Nothing, False, True, Nothing, 30)
        ' NoMatch turns True once the recordset is past its last product.
        While Not RsCodiciRiga.NoMatch
            LeggeMovPerProdotto(RsCodiciRiga, RsTmpGrMovimentiPerProdotto, StX)
            RsCodiciRiga.MoveNext()
        End While
        RsCodiciRiga.Dispose()
    End Sub

    Private Sub LeggeMovPerProdotto(ByVal RsCodiciRiga As Recordset, ByVal RsTmpGrMovimentiPerProdotto As Recordset, ByVal St As MpuRe2.Mpu)
        Dim RsTAdocumenti_DaConto As Recordset
        Dim Sql As String
        Dim TotCarichi As Decimal
        Dim TotScarichi As Decimal
        Dim TotCarichiPrec As Decimal
        Dim TotScarichiPrec As Decimal
        TotCarichi = 0
        TotScarichi = 0
        TotCarichiPrec = 0
        TotScarichiPrec = 0

        RsTAdocumenti_DaConto = New Recordset

        ' Reads from DataInizioMovMag rather than DaData, so movements before the period can form
        ' the opening balance. CS<>'' keeps only rows with a load or unload sign. The date order
        ' makes the running balance chronological.
        Sql = "select * from Q_MovimentiPerProdotto "
        Sql = Sql & " where " & Ge.Cw("CodiceRiga", RsCodiciRiga!cod.Value)
        Sql = Sql & " and CS<>'' "
        Sql = Sql & " and " & Ge.Cw("dt", ">=", DataInizioMovMag.Value)
        Sql = Sql & " and " & Ge.Cw("dt", "<=", AaData.Value)
        Sql = Sql & " ORDER BY DT,Articolo,POSI"
        RsTAdocumenti_DaConto.Open(db, Sql, False, "", Nothing, False, True, Nothing, 30)

        ' RegImmessa makes the header appear once, at the first movement inside the period. By
        ' then the carry-forward totals hold every earlier movement.
        Dim RegImmessa As Boolean = False
        ' Set by any movement row, including those before DaData, so a product with only earlier
        ' movements still gets a header and totals.
        Dim TrovatiMovimentiDopoIlPeriodo As Boolean = False
        While Not RsTAdocumenti_DaConto.NoMatch
            TrovatiMovimentiDopoIlPeriodo = True
            ' For example, with DataInizioMovMag 1 Jan and DaData 1 Mar, a February C of 10 and S
            ' of 4 give Prec totals 10 and 4. A March C of 5 then shows Giacenza (5+10)-(0+4)=11.
            If RsTAdocumenti_DaConto!dt.Value < DaData.Value Then
                'devo calcolare il progressivo precedente all'inizio del periodo richiesto (DaDa - a - Aada
                If RsTAdocumenti_DaConto!CS.Value = "C" Then TotCarichiPrec = TotCarichiPrec + RsTAdocumenti_DaConto!Quantita.Value 'carichi  periodo precedente
                If RsTAdocumenti_DaConto!CS.Value = "S" Then TotScarichiPrec = TotScarichiPrec + RsTAdocumenti_DaConto!Quantita.Value 'scarichi  periodo precedente
            Else
                If RegImmessa = False Then
                    IntestaConto(RsCodiciRiga, RsTmpGrMovimentiPerProdotto, TotCarichiPrec, TotScarichiPrec, St)
                    RegImmessa = True
                End If

                If RsTAdocumenti_DaConto!CS.Value = "C" Then TotCarichi = TotCarichi + RsTAdocumenti_DaConto!Quantita.Value 'carichi periodo 
                If RsTAdocumenti_DaConto!CS.Value = "S" Then TotScarichi = TotScarichi + RsTAdocumenti_DaConto!Quantita.Value  'scarichi periodo 

                Dim Aux As String
                ' The description has three lines: document type, account code with its name, and
                ' the document number and date from N_e_DT_Doc3.
                Aux = db.RicTabN("TipiFatture", "Descrizione", "cod", RsTAdocumenti_DaConto!tipodoc.Value)
                Aux = Aux + vbCrLf + RsTAdocumenti_DaConto!conto.Value + " " + db.RicTabN("Anagrafiche", "Descrizione1", "cfp", RsTAdocumenti_DaConto!cfp.Value, "cod", RsTAdocumenti_DaConto!conto.Value)
                Aux = Aux & vbCrLf & " " & N_e_DT_Doc3(RsTAdocumenti_DaConto)
                Dim EstremiOrdini As String = ""
                If AncheEstremiScarichi.Value = True Then
                    EstremiOrdini = LeggeEstremiDdtOrdini(RsTAdocumenti_DaConto)
                End If
                Dim EstremiLotti As String = ""
                If AncheEstremiScarichi.Value = True Then
                    EstremiLotti = LeggeEstremiLotti(RsTAdocumenti_DaConto)
                End If
                Dim lotto As String
                ' When ArtLottoScar is 0, the row's own Lotto is used. Otherwise the lot comes
                ' from the Fatture_r row with that Articolo and NLLottoScar.
                If RsTAdocumenti_DaConto!ArtLottoScar.Value = 0 Then
                    lotto = RsTAdocumenti_DaConto!Lotto.Value
                Else
                    lotto = db.RicTabN("Fatture_r", "Lotto", "Articolo", RsTAdocumenti_DaConto!ArtLottoScar.Value, "NL", RsTAdocumenti_DaConto!NLLottoScar.Value)
                End If
                RsTmpGrMovimentiPerProdotto.AddNew()
                ' .date drops any time part from the movement date.
                RsTmpGrMovimentiPerProdotto!dt.Value = RsTAdocumenti_DaConto!Dt.Value.date
                RsTmpGrMovimentiPerProdotto!Tipo.Value = RsTAdocumenti_DaConto!tipodoc.Value
                ' The protocol number and its est suffix are joined into one text.
                RsTmpGrMovimentiPerProdotto!NProt.Value = RsTAdocumenti_DaConto!NProt.Value.ToString + RsTAdocumenti_DaConto!est.Value
                RsTmpGrMovimentiPerProdotto!descrizione.Value = Aux
                If AncheEstremiScarichi.Value = True Then
                    RsTmpGrMovimentiPerProdotto!EstremiOrdini.Value = EstremiOrdini
                    RsTmpGrMovimentiPerProdotto!EstremiLotti.Value = EstremiLotti
                End If
                RsTmpGrMovimentiPerProdotto!Lotto.Value = lotto
                ' C fills only Carico and S fills only Scarico; any other sign leaves both empty.
                If RsTAdocumenti_DaConto!CS.Value = "C" Then
                    RsTmpGrMovimentiPerProdotto!Carico.Value = RsTAdocumenti_DaConto!Quantita.Value
                End If
                If RsTAdocumenti_DaConto!CS.Value = "S" Then
                    RsTmpGrMovimentiPerProdotto!Scarico.Value = RsTAdocumenti_DaConto!Quantita.Value
                End If
                ' Running balance including the carry-forward, so the last movement's Giacenza
                ' equals the one in the totals row.
                RsTmpGrMovimentiPerProdotto!Giacenza.Value = (TotCarichi + TotCarichiPrec) - (TotScarichi + TotScarichiPrec)
                RsTmpGrMovimentiPerProdotto!Prezzo.Value = RsTAdocumenti_DaConto!Prezzo.Value
                ' Only the first 10 characters of the discount string are kept.
                RsTmpGrMovimentiPerProdotto!sconti.Value = Mid(StringaSconti(RsTAdocumenti_DaConto, db), 1, 10)
                RsTmpGrMovimentiPerProdotto!Importo.Value = RsTAdocumenti_DaConto!Importo.Value
                RsTmpGrMovimentiPerProdotto!nreg.Value = RsTAdocumenti_DaConto!articolo.Value
                ' In print mode the same row, with the columns the grid shows, goes under the
                ' product's row.
                If SuGriglia = False Then
                    St.NuovaRiga()
                    St.StCampo("Data", Ge.DtToString(RsTmpGrMovimentiPerProdotto!dt.Value), "", False)
                    StampaCampi(St, RsTmpGrMovimentiPerProdotto, "Tipo", "NProt", "Descrizione", "Lotto", "Carico", "Scarico", "Giacenza", "EstremiLotti", "EstremiOrdini", "Prezzo", "Sconti", "Importo")
                    St.FineRiga()
                End If
                ' Update comes after printing; StampaCampi read the values of the row still being
                ' added.
                RsTmpGrMovimentiPerProdotto.Update()
            End If
            RsTAdocumenti_DaConto.MoveNext()
        End While

        ' A product with no movements from DataInizioMovMag to AaData writes no rows at all.
        If TrovatiMovimentiDopoIlPeriodo Then
            ' Reached when every movement came before DaData: the header and carry-forward are
            ' written here, then the totals.
            If RegImmessa = False Then
                IntestaConto(RsCodiciRiga, RsTmpGrMovimentiPerProdotto, TotCarichiPrec, TotScarichiPrec, St)
            End If
            ChiudeConto(RsCodiciRiga, RsTmpGrMovimentiPerProdotto, TotCarichiPrec, TotScarichiPrec, TotCarichi, TotScarichi, St)
        End If
        RsTAdocumenti_DaConto.Dispose()
    End Sub

    Private Sub IntestaConto(ByVal RsCodiciRiga As MdbSQL.Recordset, ByVal RsTmpGrMovimentiPerProdotto As MdbSQL.Recordset, _
                             ByVal TotCarichiPrec As Decimal, ByVal TotScarichiPrec As Decimal, ByVal st As MpuRe2.Mpu)

        ' The header row carries the code, a line break, the product description, and the unit in
        ' parentheses. AspRiga 2 is returned to the grid in its aspriga column.
        RsTmpGrMovimentiPerProdotto.AddNew()
        RsTmpGrMovimentiPerProdotto!CodiceRiga.Value = RsCodiciRiga!cod.Value
        RsTmpGrMovimentiPerProdotto!Descrizione.Value = vbCrLf + db.RicTabN("CODICIRIGA", "descrizione", "cod", RsCodiciRiga!cod.Value) + vbCrLf + "(" + RsCodiciRiga!UM.Value + ")"
        RsTmpGrMovimentiPerProdotto!AspRiga.Value = 2
        ' In print mode the product opens a row of its own; its movements and totals go under it,
        ' and ChiudeConto closes it.
        If SuGriglia = False Then
            st.NuovaRiga()
            st.StCampo("Codice", RsCodiciRiga!cod.Value, "", False)
            st.StCampo("Descrizione", RsTmpGrMovimentiPerProdotto!Descrizione.Value, "", False)
        End If
        RsTmpGrMovimentiPerProdotto.Update()

        ' Written only when an earlier movement exists. For example, Prec 10 and 4 give a row with
        ' Giacenza 6.
        If TotCarichiPrec <> 0 Or TotScarichiPrec <> 0 Then
            RsTmpGrMovimentiPerProdotto.AddNew()
            RsTmpGrMovimentiPerProdotto!descrizione.Value = "periodo precedente"
            RsTmpGrMovimentiPerProdotto!Carico.Value = TotCarichiPrec
            RsTmpGrMovimentiPerProdotto!Scarico.Value = TotScarichiPrec
            RsTmpGrMovimentiPerProdotto!Giacenza.Value = TotCarichiPrec - TotScarichiPrec
            If SuGriglia = False Then
                st.NuovaRiga()
                StampaCampi(st, RsTmpGrMovimentiPerProdotto, "Descrizione", "Carico", "Scarico", "Giacenza")
                st.FineRiga()
            End If
            RsTmpGrMovimentiPerProdotto.Update()
        End If
    End Sub


    ''' <summary>
    ''' Writes the named fields of the grid row just filled to the print's current row.
    ''' </summary>
    Private Sub StampaCampi(ByVal St As MpuRe2.Mpu, ByVal Rs As Recordset, ByVal ParamArray Campi() As String)
        For Each Campo As String In Campi
            ' Each name must be a field of TmpGrMovimentiPerProdotto; the value read is the one
            ' just set on the pending row.
            St.StCampo(Campo, Rs.Field(Campo).Value, "", False)
        Next
    End Sub

    Private Sub ChiudeConto(ByVal RsCodiciRiga As MdbSQL.Recordset, ByVal RsTmpGrMovimentiPerProdotto As MdbSQL.Recordset, _
                            ByVal TotCarichiPrec As Decimal, ByVal TotScarichiPrec As Decimal, _
                            ByVal TotCarichi As Decimal, ByVal TotScarichi As Decimal, ByVal St As MpuRe2.Mpu)

        ' Totals include the carry-forward, so Carico is TotCarichi plus TotCarichiPrec.
        RsTmpGrMovimentiPerProdotto.AddNew()
        RsTmpGrMovimentiPerProdotto!descrizione.Value = "totali"
        RsTmpGrMovimentiPerProdotto!Carico.Value = TotCarichi + TotCarichiPrec
        RsTmpGrMovimentiPerProdotto!Scarico.Value = TotScarichi + TotScarichiPrec
        RsTmpGrMovimentiPerProdotto!Giacenza.Value = (TotCarichi + TotCarichiPrec) - (TotScarichi + TotScarichiPrec)
        If SuGriglia = False Then
            St.NuovaRiga()
            StampaCampi(St, RsTmpGrMovimentiPerProdotto, "Descrizione", "Carico", "Scarico", "Giacenza")
            St.FineRiga()
            ' Closes the product's row opened in IntestaConto.
            St.FineRiga()
        End If
        RsTmpGrMovimentiPerProdotto.Update()
        ' An empty record after the totals gives a blank row between products in the grid.
        RsTmpGrMovimentiPerProdotto.AddNew()
        RsTmpGrMovimentiPerProdotto.Update()
    End Sub

    ''' <summary>
    ''' Joins up to three references: the invoiced DDT, the unloaded order, and the invoice text
    ''' when RigaGiaFatturata returns True. Each is prefixed "- " and separated by line breaks, and
    ''' the result is empty when none apply.
    ''' </summary>
    Private Function LeggeEstremiDdtOrdini(ByVal TaRigheCorpo As Recordset) As String
        Dim Esci As String = ""
        Dim Aux As String = ""
        Dim QtaAux As Decimal
        'long ArtDdtFat, bool SaldoDdt, Mdb db
        Aux = RestEstremiDdtFatturato(TaRigheCorpo!ArtDdtFat.Value, TaRigheCorpo!SaldoDdt.Value, db, False) 'SALDODDT OBBSOLETO PER LE BOLLE NON FATTURATE BENCHE' SALDATE
        ' A reference is added only when the lookup returns non-empty text.
        If Aux <> "" Then
            If Esci <> "" Then
                Esci = Esci & vbCrLf
            End If
            Esci = Esci & "- " & Aux
        End If
        '*****************
        Aux = RestEstremiOrdineScaricato(TaRigheCorpo!ArtOrdFat.Value, TaRigheCorpo!SaldoOrd.Value, db)
        If Aux <> "" Then
            If Esci <> "" Then
                Esci = Esci & vbCrLf
            End If
            Esci = Esci & "- " & Aux
        End If
        '*****************

        If RigaGiaFatturata(TaRigheCorpo!Articolo.Value, TaRigheCorpo!Nl.Value, False, _
                            TaRigheCorpo!TipologiaDoc.Value, db, Aux, QtaAux, False) Then
            If Esci <> "" Then
                Esci = Esci & vbCrLf
            End If
            Esci = Esci & "- " & Aux
        End If
        '************
        LeggeEstremiDdtOrdini = Esci
    End Function

    ''' <summary>
    ''' Joins the reference of the lot this row unloads from with the text from LottoGiaScaricato,
    ''' when that returns True with non-empty text. The format is the same "- " and line-break
    ''' layout as LeggeEstremiDdtOrdini.
    ''' </summary>
    Private Function LeggeEstremiLotti(ByVal TaRigheCorpo As Recordset) As String
        Dim Esci As String = ""
        Dim Aux As String = ""
        Aux = RestEstremiLottoScaricato(TaRigheCorpo!ArtLottoScar.Value, TaRigheCorpo!NlLottoScar.Value, db)
        If Aux <> "" Then
            If Esci <> "" Then
                Esci = Esci & vbCrLf
            End If
            Esci = Esci & "- " & Aux
        End If
        ' Passes the row's Articolo, Nl and Quantita; the text is added only when it is not empty.
        If LottoGiaScaricato(TaRigheCorpo!Articolo.Value, TaRigheCorpo!Nl.Value, TaRigheCorpo!Quantita.Value, False, db, Aux) Then
            If Aux <> "" Then
                If Esci <> "" Then
                    Esci = Esci & vbCrLf
                End If
                Esci = Esci & "- " & Aux
            End If
        End If
        '************
        LeggeEstremiLotti = Esci
    End Function

    Private Sub SoloCategoriaMag_zBinocolo() Handles SoloCategoriaMag.zBinocolo
        ' Opens the category picker on the current code and writes back whatever code the dialog
        ' returns.
        VisCategorieMag.CodFiglioSuCuiPosizionare = SoloCategoriaMag.Value
        VisCategorieMag.ShowDialog()
        SoloCategoriaMag.Value = VisCategorieMag.CodFiglioRestituito
    End Sub


    Private Sub DaData_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles DaData.zLeave


    End Sub
End Class
