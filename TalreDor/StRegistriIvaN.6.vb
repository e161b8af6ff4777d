' Prints the sections of a VAT register report and builds the VAT settlement on the Mpu report
' writer. IntestaRegistro writes each register's heading and records the section name in
' RivaSezioni. StampaTotaliRegistro then sums the TmpRivaDettaglio rows of one register per VAT
' code, prints those totals and appends settlement rows to the TmpLiqIva recordset it receives.
' StampaLiquidazione reads every TmpLiqIva row, adds the summary rows X00, Z10, Z20 and Z30, and
' prints the settlement. ScorporaCorrispettivi02 replaces a register's detail rows with taxable
' amount and VAT extracted from gross totals, so the totals see those figures only if it runs
' first. All methods share the form's db, RsRiva, NSezioni, RivaSezioni and option controls.
Imports GeneralCls
Imports MdbSQL
Imports MpuRe2
Imports BrariZa

Imports System.Security.Cryptography
Imports XFORMS = System.Windows.Forms

Imports EngineXml

Imports System.Web.Script.Serialization

Partial Public Class StRegistriIvaN
    Inherits System.Windows.Forms.Form

#Region "Dichiarazioni"

#End Region

#Region "Funzioni"
    Private Sub IntestaRegistro(ByVal Riva As String, ByVal TipoRiva As String,
                                ByVal DescrRegistro As String,
                                ByVal DescrCriteri As String,
                                ByVal SoloTotaliX As Boolean,
                                ByVal DaPag As Int32,
                                ByVal st As Mpu)
        ' The page-group number starts at 0 when all registers go into one combined register, and
        ' at DaPag when each register is printed on its own, so every register keeps its own page
        ' sequence.
        If Not RivaSingoli.Checked Then
            st.StCampo("NumeroPaginaGruppo", 0)
        Else
            st.StCampo("NumeroPaginaGruppo", DaPag)
        End If
        ' NSezioni is incremented before use, so RivaSezioni is filled from index 1 upward; the
        ' array must have room for every register section plus the settlement section that
        ' StampaLiquidazione adds the same way.
        NSezioni += 1
        RivaSezioni(NSezioni) = Riva

        ' In totals-only mode the heading is always "Totali iva" with a plain "Pag." label.
        ' Otherwise an individually printed register gets an empty title, and its name reaches the
        ' page only through the REGISTRO field set below.
        If Not SoloTotaliX Then
            Dim Titolo As String = ""
            If Not RivaSingoli.Checked Then
                Titolo = "Registro iva unico"
            Else
                Titolo = ""
            End If

            FunzioniComuni.IntestaFoglio2(db, st, Titolo, DescrCriteri, CStr(AnnoX.Value), "", "Anno/Pagina  " + CStr(AnnoX.Value) + " / ", False, False)
        Else
            FunzioniComuni.IntestaFoglio2(db, st, "Totali iva", DescrCriteri, CStr(AnnoX.Value), "", "Pag.", False, False)
        End If
        st.StCampo("REGISTRO", DescrRegistro)
        st.StCampo("RiVA", Riva)
        st.NuovaRiga()
        ' The 140-underscore rule separates the heading from the body; the same rule closes the
        ' totals and settlement blocks.
        st.StCampo("lineaX", New String("_", 140))
        st.FineRiga()
    End Sub
    ''' <summary>
    ''' Prints one register's per-code VAT totals and turns them into settlement rows. Rows for this
    ''' register and Ep state are summed per VAT code and reverse-charge flag. Normal VAT goes into
    ''' IvaIn and reverse-charge VAT into IvaIndet. The rows it adds to RsTmpLiqIva are later read
    ''' by StampaLiquidazione.
    ''' </summary>
    Private Sub StampaTotaliRegistro(ByVal Riva As String, ByVal TipoRiva As String,
                                     ByVal Ep As Boolean,
                                     ByVal DaNprot As Int64,
                                     ByVal DaEst As String,
                                     ByVal AaNprot As Int64,
                                     ByVal AaEst As String,
                                     ByVal DescrRegistro As String,
                                     ByVal DescrCriteri As String,
                                     ByVal RsTmpLiqIva As Recordset,
                                     ByVal PiuMeno As Int32,
                                     ByVal st As Mpu)
        Dim IntestazioneStampata As Boolean
        Dim SqlTot, DescrIva As String

        Dim TotIvaInd, IvaIn, SLordo, Op, IvaIndet As Decimal

        IntestazioneStampata = False
        ' Grouping by register, Ep, code and revch and filtering in HAVING gives one row per VAT
        ' code and reverse-charge state for this register and this Ep value only.
        SqlTot = "SELECT TmpRivaDettaglio.CodIva,TmpRivaDettaglio.revch, Sum(TmpRivaDettaglio.TotLordo) AS STotLordo, Sum(TmpRivaDettaglio.Imponibile) AS SImponibile, Sum(TmpRivaDettaglio.Iva) AS SIva, Sum(TmpRivaDettaglio.Ivaind) AS SIvaind "
        SqlTot += " FROM TmpRivaDettaglio "
        SqlTot += " GROUP BY TmpRivaDettaglio.Riva, TmpRivaDettaglio.Ep, TmpRivaDettaglio.CodIva, TmpRivaDettaglio.revch"
        SqlTot += " HAVING " + Ge.Cw("TmpRivaDettaglio.Riva", "=", Riva) + " AND " + Ge.Cw("TmpRivaDettaglio.Ep", "=", Ep)
        SqlTot += " ORDER BY TmpRivaDettaglio.CodIva,TmpRivaDettaglio.revch DESC"
        Dim RsTot As New Recordset
        RsTot.Open(db, SqlTot)
        While Not RsTot.NoMatch
            ' IntestazioneStampata makes the heading print only once, and only if the query returned at least one
            ' row. An empty register also skips the closing TOTALI block.
            If Not IntestazioneStampata Then
                st.SaltaRighe(3)
                st.NuovaRiga()
                st.StCampo("lineaX", New String("_", 140))
                st.FineRiga()
                st.SaltaRighe(5)

                st.NuovaRiga()
                st.StCampo("estremiarticolo", "TOTALI PER CODICE IVA ")
                st.FineRiga()

                If Ep Then
                    st.NuovaRiga()
                    st.StCampo("estremiarticolo", "IVA AD ESIGIBILITA' DIFFERITA")
                    st.FineRiga()
                End If

                st.NuovaRiga()
                st.StCampo("CausaleDescrizione", DescrRegistro + vbCrLf + DescrCriteri)
                st.FineRiga()
            End If
            IntestazioneStampata = True

            st.NuovaRiga()
            ' Reverse-charge rows get the "Reverse charge" prefix only in type "03" registers. In
            ' type "04" registers they only gain a trailing space, and other types keep the plain
            ' code description.
            DescrIva = db.RicTabN("codiciiva", "descrizione", "cod", RsTot("codiva").Value)
            If RsTot("revch").Value = True Then
                If TipoRiva = "03" Then
                    DescrIva = "Reverse charge  " + db.RicTabN("codiciiva", "descrizione", "cod", RsTot("codiva").Value)
                End If
                If TipoRiva = "04" Then
                    DescrIva = DescrIva + " "
                End If
            End If

            Dim NoCom As Boolean
            ' Codes flagged NoComunLiqIva are still printed, marked with "*" and a note. They are
            ' kept out of every running total, so they appear neither in the TOTALI line nor in
            ' any settlement row.
            NoCom = db.RicTabN("codiciiva", "NoComunLiqIva", "cod", RsTot("codiva").Value)
            If NoCom Then
                DescrIva = DescrIva + vbCrLf + "  * escluso dalla comunicaz.liquidaz.iva"
            End If

            st.StCampo("CausaleDescrizione", DescrIva)
            st.StCampo("totlordo", RsTot("Stotlordo").Value)

            st.StCampo("imponibile", RsTot("Simponibile").Value)
            st.StCampo("iva", RsTot("Siva").Value)
            st.StCampo("ivaind", RsTot("Sivaind").Value)
            If Not NoCom Then
                st.StCampo("codiva", RsTot("codiva").Value)
            Else
                st.StCampo("codiva", "*" + RsTot("codiva").Value)
            End If
            st.FineRiga()

            ' Example: code A with Siva 100 and revch False, plus code B with Siva 30 and revch
            ' True, give IvaIn 100 and IvaIndet 30. The TOTALI line then shows 130. TotIvaInd is
            ' printed but never written to TmpLiqIva.
            If Not NoCom Then
                SLordo += RsTot("Stotlordo").Value
                Op += RsTot("Simponibile").Value

                If RsTot("revch").Value = False Then
                    IvaIn += RsTot("Siva").Value
                Else
                    IvaIndet += RsTot("Siva").Value
                End If

                TotIvaInd += RsTot("Sivaind").Value
            End If

            RsTot.MoveNext()
        End While
        RsTot.Dispose()

        If IntestazioneStampata Then
            st.NuovaRiga()
            st.StCampo("CausaleDescrizione", "TOTALI")
            st.StCampo("totlordo", SLordo)
            st.StCampo("imponibile", Op)
            st.StCampo("iva", IvaIn + IvaIndet)
            st.StCampo("ivaind", TotIvaInd)
            st.FineRiga()

            st.SaltaRighe(3)
            st.NuovaRiga()
            st.StCampo("lineaX", New String("_", 140))
            st.FineRiga()
            st.SaltaRighe(5)
        End If

        'aggiunge righe al tmpLiqIva (stampa definitiva)
        Dim ImpProRatDef As Decimal = 0
        ' Pro-rata applies only to immediate-VAT type "03" registers with ProRata checked, and
        ' uses the combined VAT. For example, (100 + 30) * 40 / 100 gives 52.00, rounded to two
        ' decimals by Arrotonda.
        If Not Ep And TipoRiva = "03" And ProRata.Value = True Then
            ImpProRatDef = Arrotonda(((IvaIn + IvaIndet) * PercProRata.Value) / 100, 2, 3)
        End If

        ' SplitPay and the row description are read from whatever RsRiva row Find positions on,
        ' which should be this register's row in the register table.
        RsRiva.Find("cod", Riva)
        Dim SplitPay As Boolean = RsRiva("SplitPay").Value
        Dim DescrArroncondaFatture As String = RsRiva("descrizione").Value
        'prima il totale senza prorata ordinario
        If Not Ep Then 'inserisco riga con iva registri in dare
            ' The ordinary row is written when either VAT or taxable is non-zero, so a register
            ' holding only zero-rate amounts still gets a row. PiuMeno multiplies both amounts, so
            ' a value of -1 reverses their sign.
            If IvaIn <> 0 Or Op <> 0 Then
                RsTmpLiqIva.AddNew()
                RsTmpLiqIva("riva").Value = Riva
                RsTmpLiqIva("ep").Value = Ep
                RsTmpLiqIva("altriimporti").Value = False
                RsTmpLiqIva("prorata").Value = False
                RsTmpLiqIva("percprorata").Value = 0
                If ProRata.Value = True And TipoRiva = "03" Then
                    RsTmpLiqIva("percprorata").Value = PercProRata.Value
                End If
                RsTmpLiqIva("descrizione").Value = DescrArroncondaFatture
                RsTmpLiqIva("danprot").Value = DaNprot
                RsTmpLiqIva("daest").Value = DaEst
                RsTmpLiqIva("aanprot").Value = AaNprot
                RsTmpLiqIva("aaest").Value = AaEst
                RsTmpLiqIva("revch").Value = False

                RsTmpLiqIva("imponibile").Value = Op * PiuMeno
                RsTmpLiqIva("importo").Value = IvaIn * PiuMeno
                ' On split-payment registers only the ordinary VAT row skips the accounting entry.
                ' The reverse-charge row below always sets CreaRegistrazContabile to True.
                If Not SplitPay Then
                    RsTmpLiqIva("CreaRegistrazContabile").Value = True
                Else
                    RsTmpLiqIva("CreaRegistrazContabile").Value = False
                End If

                RsTmpLiqIva.Update()
            End If
            ' Reverse-charge VAT gets its own row flagged revch True, with only importo set and
            ' imponibile left unset.
            If IvaIndet <> 0 Then
                RsTmpLiqIva.AddNew()
                RsTmpLiqIva("riva").Value = Riva
                RsTmpLiqIva("ep").Value = Ep
                RsTmpLiqIva("altriimporti").Value = False
                RsTmpLiqIva("prorata").Value = False
                RsTmpLiqIva("percprorata").Value = 0
                If ProRata.Value = True And TipoRiva = "03" Then
                    RsTmpLiqIva("percprorata").Value = PercProRata.Value
                End If
                RsTmpLiqIva("descrizione").Value = DescrArroncondaFatture
                If TipoRiva = "03" Then RsTmpLiqIva("descrizione").Value += " Reverse charge"
                RsTmpLiqIva("danprot").Value = DaNprot
                RsTmpLiqIva("daest").Value = DaEst
                RsTmpLiqIva("aanprot").Value = AaNprot
                RsTmpLiqIva("aaest").Value = AaEst
                RsTmpLiqIva("revch").Value = True
                RsTmpLiqIva("importo").Value = IvaIndet * PiuMeno
                RsTmpLiqIva("CreaRegistrazContabile").Value = True

                RsTmpLiqIva.Update()
            End If
        Else 'esigibilità iva differita
            ' Deferred-VAT rows never request an accounting entry and never carry a pro-rata
            ' percentage, even in a type "03" register with ProRata checked.
            If IvaIn <> 0 Or Op <> 0 Then 'inserisco riga con iva registri in dare
                RsTmpLiqIva.AddNew()
                RsTmpLiqIva("riva").Value = Riva
                RsTmpLiqIva("ep").Value = Ep
                RsTmpLiqIva("altriimporti").Value = False
                RsTmpLiqIva("prorata").Value = False
                RsTmpLiqIva("percprorata").Value = 0
                RsTmpLiqIva("descrizione").Value = DescrArroncondaFatture + " esigibilità iva differita"
                RsTmpLiqIva("danprot").Value = DaNprot
                RsTmpLiqIva("daest").Value = DaEst
                RsTmpLiqIva("aanprot").Value = AaNprot
                RsTmpLiqIva("aaest").Value = AaEst
                RsTmpLiqIva("revch").Value = False

                RsTmpLiqIva("imponibile").Value = Op * PiuMeno
                RsTmpLiqIva("importo").Value = IvaIn * PiuMeno
                RsTmpLiqIva("CreaRegistrazContabile").Value = False
                RsTmpLiqIva.Update()
            End If

            If IvaIndet <> 0 Then
                RsTmpLiqIva.AddNew()
                RsTmpLiqIva("riva").Value = Riva
                RsTmpLiqIva("ep").Value = Ep
                RsTmpLiqIva("altriimporti").Value = False
                RsTmpLiqIva("prorata").Value = False
                RsTmpLiqIva("percprorata").Value = 0
                RsTmpLiqIva("descrizione").Value = DescrArroncondaFatture + " esigibilità iva differita"
                If TipoRiva = "03" Then RsTmpLiqIva("descrizione").Value += " Reverse charge"
                RsTmpLiqIva("danprot").Value = DaNprot
                RsTmpLiqIva("daest").Value = DaEst
                RsTmpLiqIva("aanprot").Value = AaNprot
                RsTmpLiqIva("aaest").Value = AaEst
                RsTmpLiqIva("revch").Value = True

                RsTmpLiqIva("importo").Value = IvaIndet * PiuMeno
                RsTmpLiqIva("CreaRegistrazContabile").Value = False
                RsTmpLiqIva.Update()
            End If
        End If
        ' Uses the same condition as the ImpProRatDef calculation, so the pro-rata row is written
        ' whenever that amount was computed, even when it is zero.
        If Not Ep And ProRata.Value = True And TipoRiva = "03" Then
            RsTmpLiqIva.AddNew()
            RsTmpLiqIva("riva").Value = Riva
            RsTmpLiqIva("ep").Value = Ep
            RsTmpLiqIva("altriimporti").Value = False
            RsTmpLiqIva("prorata").Value = True
            RsTmpLiqIva("percprorata").Value = PercProRata.Value
            RsTmpLiqIva("descrizione").Value = "ProRata: detraibilità acquisti " + CStr(PercProRata.Value) + "% "
            RsTmpLiqIva("danprot").Value = DaNprot
            RsTmpLiqIva("daest").Value = DaEst
            RsTmpLiqIva("aanprot").Value = AaNprot
            RsTmpLiqIva("aaest").Value = AaEst
            RsTmpLiqIva("revch").Value = False
            RsTmpLiqIva("importo").Value = ImpProRatDef * PiuMeno
            RsTmpLiqIva("CreaRegistrazContabile").Value = True
            RsTmpLiqIva.Update()
        End If
    End Sub
    ''' <summary>
    ''' Builds and prints the settlement section from every row collected in TmpLiqIva. In a period
    ''' run it first adds the summary rows: X00 for the period total, Z10 for the overall total,
    ''' then Z20 for interest and Z30 for VAT to pay. With MeseTrim "Z" it prints a year-totals note
    ''' instead of the summary rows.
    ''' </summary>
    Private Sub StampaLiquidazione(ByVal St As Mpu)
        ' Other amounts are added to TmpLiqIva first, so they are included in the totals loop
        ' below.
        AggiungeImportivariSuTmpLiqIva()

        St.NuovaRiga()
        If Not RivaSingoli.Checked Then
            St.StCampo("NumeroPaginaGruppo", 0)
        Else
            St.StCampo("NumeroPaginaGruppo", DaPagLiq.Value)
        End If
        NSezioni += 1
        RivaSezioni(NSezioni) = "Liquidazione"

        If Not CBool(SoloTotali.Value) Then
            If Not RivaSingoli.Checked Then
                St.StCampo("titolo", "Registro iva unico")
            Else
                St.StCampo("titolo", "Registro liquidazioni iva")
            End If
            St.StCampo("AnnoPagina", "Anno/Pagina  " + CStr(AnnoX.Value) + " / ")
            St.StCampo("anno", AnnoX.Value)
        Else
            St.StCampo("titolo", "Totali iva")
            St.StCampo("AnnoPagina", "")
        End If
        StDittaAnnoLocale(CStr(AnnoX.Value), db, St)

        Dim DescrDef As String
        ' MeseTrim "Z" marks the year-totals print. Its heading drops the "LIQUIDAZIONE IVA"
        ' prefix, and the accounting-advance simulation notice is never added.
        If MeseTrim.Value <> "Z" Then
            DescrDef = "LIQUIDAZIONE IVA " + MeseTrim.Value + " " + DescrMeseTrim + " " + CStr(AnnoX.Value)
            If StPerAccontoIva.Value = True Then DescrDef = DescrDef + vbCrLf + " SIMULAZIONE PER ACCONTO IVA AL 20/12"
        Else
            DescrDef = "" + MeseTrim.Value + " " + DescrMeseTrim + " " + CStr(AnnoX.Value)
        End If
        St.StCampo("REGISTRO", DescrDef)

        St.SaltaRighe(15)
        St.NuovaRiga()
        St.StCampo("lineaX", New String("_", 140))
        St.FineRiga()
        St.SaltaRighe(5)

        St.NuovaRiga()
        If MeseTrim.Value <> "Z" Then
            DescrDef = "LIQUIDAZIONE IVA " + MeseTrim.Value + " " + DescrMeseTrim
        Else
            DescrDef = "" + MeseTrim.Value + " " + DescrMeseTrim
        End If
        St.StCampo("titololiquidazione", DescrDef)
        St.FineRiga()
        St.SaltaRighe(5)

        St.NuovaRiga()
        St.StCampo("segnomeno", "(importi a credito")
        St.FineRiga()
        St.NuovaRiga()
        St.StCampo("segnomeno", " con segno meno)")
        St.FineRiga()
        St.SaltaRighe(5)

        Dim Ritorno As String

        Dim TotAltriIvaD, TotRegIvaD, TotIvaDefinitivaDebito As Decimal

        Dim DefRs As New Recordset
        ' The pro-rata flag comes from RestituisceSeCeProrata once, before the loop, and is passed
        ' unchanged to CalcolaImportoIvaDaSommare for every row.
        DefRs.Open(db, "Select * from TmpLiqIva order by altriimporti desc,RIVA,EP,revch desc,ProRata ")
        Dim IvaRegEsigDifferita As Boolean = RestituisceSeCeProrata(DefRs, db)
        While Not DefRs.NoMatch
            Dim ImpIvaCalcolato As Decimal = CalcolaImportoIvaDaSommare(DefRs, IvaRegEsigDifferita, db)
            ' Rows are split by a string comparison on the register code. A code such as "A01"
            ' sorts before "X" and goes to TotAltriIvaD. Codes from "X" upward go to TotRegIvaD,
            ' which includes the X00 and Z summary rows if they are already present in the table.
            If DefRs("Riva").Value < "X" Then
                TotAltriIvaD = TotAltriIvaD + ImpIvaCalcolato
            Else
                TotRegIvaD = TotRegIvaD + ImpIvaCalcolato
            End If
            DefRs.MoveNext()
        End While
        DefRs.Dispose()

        TotIvaDefinitivaDebito = TotAltriIvaD + TotRegIvaD

        If MeseTrim.Value <> "Z" Then
            ' The "where 1= 0" query returns no rows but still exposes the TmpLiqIva columns for
            ' AddNew. X00 receives only TotAltriIvaD, while Z10 receives the sum of both totals.
            DefRs.Open(db, "Select * from TmpLiqIva where 1= 0")
            DefRs.AddNew()
            DefRs("RIVA").Value = "X00"
            DefRs("descrizione").Value = "Totale IVA a debito/credito del periodo"
            DefRs("importo").Value = TotAltriIvaD
            DefRs.Update()

            DefRs.AddNew()
            DefRs("RIVA").Value = "Z10"
            DefRs("descrizione").Value = "Totale IVA a debito/credito "
            DefRs("importo").Value = TotIvaDefinitivaDebito
            DefRs.Update()

            ' Interest and the "IVA da versare" row are added only for a positive debt. A credit
            ' or zero balance stops at Z10. Example: a debt of 1000 with PercInteressi 1 gives
            ' interest of 10.00 and a Z30 amount of 1010.00.
            If TotIvaDefinitivaDebito > 0 Then
                Dim TotDebito As Decimal = TotIvaDefinitivaDebito
                'determina interessi eventuali
                If PercInteressi.Value <> 0 Then
                    Dim ImpInteressi As Decimal = Arrotonda(((TotDebito * PercInteressi.Value) / 100), 2, 3)
                    TotDebito = TotDebito + ImpInteressi
                    DefRs.AddNew()
                    DefRs("RIVA").Value = "Z20"
                    DefRs("descrizione").Value = "Interessi " + CStr(PercInteressi.Value) + "%"
                    DefRs("importo").Value = ImpInteressi
                    DefRs("CreaRegistrazContabile").Value = True
                    DefRs.Update()
                End If
                DefRs.AddNew()
                DefRs("RIVA").Value = "Z30"
                DefRs("descrizione").Value = "IVA da versare"
                DefRs("importo").Value = TotDebito
                DefRs.Update()
            End If

            DefRs.Dispose()

            ' Ordering by riva places the summary rows in the order X00, Z10, Z20, Z30 among the
            ' other rows, according to where their codes sort against the register codes.
            Ritorno = "Select * from TmpLiqIva order by riva,ep,prorata desc,revch desc"
            StampaLiquidazioneIvaLocale(Ritorno, db, St, False)
            St.SaltaRighe(5)
            St.NuovaRiga()
            St.StCampo("lineaX", New String("_", 140))
            St.FineRiga()
            St.SaltaRighe(5)
        Else
            ' The year-totals branch prints only the explanatory note, because its figures come
            ' only from recorded invoices.
            St.SaltaRighe(5)
            St.NuovaRiga()
            St.StCampo("lineaX", New String("_", 140))
            St.FineRiga()
            St.SaltaRighe(5)
            St.NuovaRiga()

            Dim Descr As String
            Descr = "NOTA: La stampa 'totali anno' si basa esclusivamente sulle fatture registrate, senza"
            Descr = Descr + vbLf + "considerare se le liquidazioni periodiche siano state confermate come"
            Descr = Descr + vbLf + "definitive e trascurando credito precedente, acconto dicembre, ecc."
            Descr = Descr + vbLf + "aggiunti o sottratti nelle liquidazioni mensili o trimestrali."
            Descr = Descr + vbLf + vbLf + "Per ottenere i totali annuali sulla base delle liquidazioni periodiche effettivamente"
            Descr = Descr + vbLf + "stampate in definitiva utilizzare l'apposita funzione 'RIEPILOGO IVA ANNUALE'"
            St.StCampo("descrliquidazione", Descr)
            St.FineRiga()
        End If

        St.FineRiga()
    End Sub
    ''' <summary>
    ''' Replaces one register's detail rows for one Ep state with a single row per VAT code, where
    ''' taxable amount and VAT are extracted from the summed gross amount.
    ''' </summary>
    Private Sub ScorporaCorrispettivi02(ByVal Riva As String, ByVal Ep As Boolean)
        RsRiva.Find("cod", Riva)
        Dim TipoRiva As String = RsRiva("tipo").Value

        Dim Sql As String
        ' The grouped totals are opened before the delete below, so the rows they are summed from
        ' still exist when the query runs.
        Sql = "SELECT TmpRivaDettaglio.CodIva, Sum(TmpRivaDettaglio.TotLordo) AS STotLordo, Sum(TmpRivaDettaglio.Imponibile) AS SImponibile, Sum(TmpRivaDettaglio.Iva) AS SIva, Sum(TmpRivaDettaglio.Ivaind) AS SIvaind "
        Sql += " FROM TmpRivaDettaglio "
        Sql += " GROUP BY TmpRivaDettaglio.riva, TmpRivaDettaglio.Ep, TmpRivaDettaglio.CodIva"
        Sql += " HAVING " + Ge.Cw("TmpRivaDettaglio.riva", "=", Riva) + " AND " + Ge.Cw("TmpRivaDettaglio.Ep", "=", Ep)
        Dim RsTot As New Recordset
        RsTot.Open(db, Sql)

        ' Only this register's rows for this Ep value are removed; details of other registers stay
        ' in TmpRivaDettaglio.
        db.Execute("delete from TmpRivaDettaglio where " + Ge.Cw("riva", "=", Riva) + " AND " + Ge.Cw("Ep", "=", Ep), True)
        Dim RsRivaDettScorporata As New Recordset
        RsRivaDettScorporata.Open(db, "select * from TmpRivaDettaglio where 1=0")

        Dim Totale, Imponibile, Iva, IvaInd As Decimal
        While Not RsTot.NoMatch
            ' A "ZCOR" code shows a warning and sets NoDef, but the loop still extracts and
            ' rewrites that code's row.
            If RsTot("codiva").Value = "ZCOR" Then
                MsgBox("il codice iva 'ZCORR' non si può usare su registo iva di tipo 02 xche serve x la ventilazione (registro iva di tipo 07 ", MsgBoxStyle.Exclamation, Me.Text)
                NoDef = True
            End If

            Dim Pe As Decimal = db.RicTabN("codiciiva", "perc", "cod", RsTot("codiva").Value)
            ' Example: a gross total of 122 at Pe 22 gives 122 / 1.22 = 100.00 as taxable. VAT is
            ' then computed by CalcoloIva from that rounded taxable amount rather than as gross
            ' minus taxable, and totlordo keeps the original gross.
            Imponibile = Arrotonda(RsTot("Stotlordo").Value / (1 + (Pe * 0.01)), 2, 3)
            Iva = CalcoloIva(Imponibile, Pe)
            IvaInd = 0

            Totale = RsTot("Stotlordo").Value
            ' The new row sets ivaind to zero and leaves revch unset, so a register processed here
            ' has no reverse-charge split in its totals.
            RsRivaDettScorporata.AddNew()
            RsRivaDettScorporata("riva").Value = Riva
            RsRivaDettScorporata("ep").Value = Ep
            RsRivaDettScorporata("codiva").Value = RsTot("codiva").Value
            RsRivaDettScorporata("totlordo").Value = Totale
            RsRivaDettScorporata("imponibile").Value = Imponibile
            RsRivaDettScorporata("iva").Value = Iva
            RsRivaDettScorporata("ivaind").Value = IvaInd
            RsRivaDettScorporata.Update()
            RsTot.MoveNext()
        End While

        RsTot.Dispose()
        RsRivaDettScorporata.Dispose()
    End Sub
#End Region
End Class
