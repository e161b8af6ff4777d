' Builds a per-account movement ledger (partitari) for the chosen party type and account range,
' either as a printed Mpu report or as rows in a session temporary table shown in a grid. Load
' opens the company database, selects the default fiscal year and party type "P", and fills the
' account range. Each output button sets SuGriglia and then calls LeggeAnagrafiche.
' LeggeAnagrafiche picks the accounts and the date windows, and calls LeggeMovPerConto once per
' account and window. LeggeMovPerConto writes a header through IntestaConto, one line per movement
' and the totals. Every helper branches on SuGriglia, and the running grand totals live in
' TotGenDare and TotGenAvere.
Imports MdbSQL
Imports GeneralCls
Imports BrariZa
Imports MpuRe2
Imports Utility
Public Class StMovxConto
    Const Tabe = "Articoli"
    Dim EN As New Mengine
    Dim db As New Mdb
    Dim Ge As New GeneralCls.GeneralCls
    Dim TaInte As New Recordset("TaInte")
    ''' <summary>
    ''' Start and end of the selected fiscal year, set when a year is chosen. The start is the lower
    ''' bound of the single-year query even when DaData is later, which lets earlier movements fold
    ''' into the previous-period totals.
    ''' </summary>
    Dim EsercizioContabileDaData As Date
    Dim EsercizioContabileAaData As Date
    Dim SuGriglia As Boolean ' passo i dati ad una tabella temporanea che poi visualizzo sulla griglia
    ''' <summary>
    ''' Grand totals over every account and window of one run. LeggeAnagrafiche resets them, and
    ''' each LeggeMovPerConto call adds its account totals, previous period included.
    ''' </summary>
    Dim TotGenDare As Decimal
    Dim TotGenAvere As Decimal
    Private Shared mylogger As Extensions.Logger = Utility.LOGGERINIT.myLogger
    Private Sub StMovxConto_Load(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles Me.Load
        McHelp1.zCaption = "clicca qui per istruzioni su " & Me.Text

        ' The database must be open before SettaDbSuTuttiGliRt hands it to the form's controls and
        ' before the lookups below.
        db.Open(EN, DbDitta.StrConn, Start, Me, Nothing, False, False)
        Ge.SettaDbSuTuttiGliRt(Me, db)
        ' Picks the code of the fiscal year whose predef flag is true.
        EsercizioContabileX.Value = db.RicTabN("EserciziContabili", "cod", "predef", True)
        CFP.Value = "P"
        ' Fills DaConto and AaConto with the first and last account of type "P", so a report can
        ' run at once on the whole range.
        pTutti.PerformClick()
    End Sub

    Private Sub StMovxConto_FormClosing(ByVal sender As System.Object, _
        ByVal e As System.Windows.Forms.FormClosingEventArgs) _
        Handles Me.FormClosing
        ' Closes the connection opened in Load.
        db.mClose()
    End Sub

    Private Sub EsercizioContabileX_Trovato(ByVal ID As Long, _
        ByVal Descr As String, _
        ByVal CampoIngresso As String) Handles EsercizioContabileX.Trovato

        ' Choosing a year resets DaData and AaData to its full span, so a narrower range has to be
        ' entered after the year.
        EsercizioContabileDaData = db.RicTabN("esercizicontabili", "dal", "cod", EsercizioContabileX.Value)
        EsercizioContabileAaData = db.RicTabN("esercizicontabili", "al", "cod", EsercizioContabileX.Value)
        DaData.Value = EsercizioContabileDaData
        AaData.Value = EsercizioContabileAaData

        SettaLabelApert(LabelApert, EsercizioContabileDaData, EsercizioContabileAaData, db)
        SettaLabelChius(LabelChius, EscludoChiusure, EsercizioContabileDaData, EsercizioContabileAaData, db)
    End Sub

    Private Sub StMovxConto_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        CFP.Focus()
    End Sub

    Private Sub CFP_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles CFP.Trovato
        CFPTrovato(Me.CFP.Value, Me.DaConto, True)
        DaConto.zCaption = "Da " & DaConto.zCaption
        DaConto.Value = ""
        CFPTrovato(Me.CFP.Value, Me.AaConto, True)
        AaConto.Value = ""
        AaConto.zCaption = "A " & AaConto.zCaption

        ' General accounts ("P") have no summary-account filter. For customers or suppliers, the
        ' lookup offers only "P" accounts whose ContoRiepCF matches the chosen type.
        If CFP.Value = "P" Then
            SoloContoRiep.Visible = False
        Else
            SoloContoRiep.Visible = True
            SoloContoRiep.Value = ""
            SoloContoRiep.zRecordSource = "select * from anagrafiche where cfp='p' and " & Ge.Cw("ContoRiepCF", "=", CFP.Value)
            If CFP.Value = "C" Then SoloContoRiep.zCaption = "Solo clienti del conto riepilogativo"
            If CFP.Value = "F" Then SoloContoRiep.zCaption = "Solo fornitori del conto riepilogativo"
        End If

    End Sub

    Private Sub pTutti_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles pTutti.Click
        ' An empty AaConto would make LeggeAnagrafiche read just DaConto, so both ends are filled
        ' here to cover every account of the type.
        Me.DaConto.Value = db.PrimoValore("Anagrafiche", "Cod", "CFP", Me.CFP.Value)
        Me.AaConto.Value = db.UltimoValore("Anagrafiche", "Cod", New Object() {"CFP", Me.CFP.Value}, False)
    End Sub


    Private Sub AaConto_zBinocolo() Handles AaConto.zBinocolo
        ContoZbinocolo(AaConto, True)

    End Sub

    Private Sub DaConto_zBinocolo() Handles DaConto.zBinocolo
        ContoZbinocolo(DaConto, True)

    End Sub

    Private Sub pVisualizzaSuGriglia_Click(sender As Object, e As EventArgs) Handles pVisualizzaSuGriglia.Click
        Dim StX As New Mpu
        Me.Cursor = Cursors.WaitCursor
        Dim rsTmpGrmovPerConto As New Recordset

        ' The permanent table is emptied, and a local "#" temp table, which SQL Server keeps per
        ' session, is created to hold this run's rows.
        db.Execute("Truncate Table TmpGrMovPerConto", True)
        CreaTabellaLocale(db, "#TmpGrMovPerConto", "")

        ' The 1=0 condition returns no rows. It gives an empty recordset on the temp table that
        ' LeggeAnagrafiche fills only through AddNew and Update.
        rsTmpGrmovPerConto.Open(db, "select * from #TmpGrMovPerConto where 1=0", False, "", Nothing, False, False, Nothing, 30)
        SuGriglia = True
        LeggeAnagrafiche(rsTmpGrmovPerConto, StX)
        ' The rows are already saved by each Update, so the recordset can be disposed before the
        ' grid reads the table.
        rsTmpGrmovPerConto.Dispose()

        Me.Cursor = Cursors.Default

        Dim Titolo As String = ""
        ' An empty AaConto means a single account, so its description goes into the title instead
        ' of a range.
        If Me.AaConto.Value = "" Then
            Titolo = Me.Text + " " + Me.CFP.Value + " " + Me.DaConto.Value + " " + db.RicTabN("anagrafiche", "descrizione1", "cfp", CFP.Value, "cod", Me.DaConto.Value)
        Else
            Titolo = Me.Text + " " + Me.CFP.Value + " da " + Me.DaConto.Value + " a " + Me.AaConto.Value
        End If
        ' Date bounds are shown only for a single-year run. With all years, each account carries
        ' its own year spans.
        If Me.AncheEserciziPrecedenti.Value = False Then Titolo = Titolo + " dal " + Me.DaData.Value.DATE + " al " + Me.AaData.Value.DATE


        If Me.CFP.Value <> "P" And Me.SoloContoRiep.Value <> "" Then
            Titolo = Titolo + " solo conto " + Me.SoloContoRiep.Value
        End If

        If Me.SoloFattureDaPagare.Value = True Then
            Titolo = Titolo & " Solo fatture da pagare"
        End If

        ApreVisGriglia(Titolo)
        VisGriglia.GrigliaMov.Db = db
        VisGriglia.Label1.Text = "doppio click per aprire le registrazioni contabili"
        ' Double-clicking in the grid uses this temp table name.
        VisGriglia.TabellaPerAprireConDoppioClick.Text = "#TmpGrMovPerConto"

        ' The grid reuses the SQL of the zTmpGrMovPerConto view and only points it at the
        ' session's temp table, so the grid keeps the view's columns and formatting.
        Dim CoStr As String = EstraeStringaSqlDaVista(db, "zTmpGrMovPerConto")
        CoStr = CoStr.Replace("TmpGrMovPerConto", "#TmpGrMovPerConto")
        VisGriglia.GrigliaMov.ZRecordSource = CoStr
        VisGriglia.GrigliaMov.zValoreIniziale = Nothing
        VisGriglia.Label1.Text = "doppio click per vedere i movimenti per conto (partitari)"
        VisGriglia.GrigliaMov.McRefresh1(False)
        mylogger.Debug("effettuato VisGriglia.GrigliaMov.McRefresh1", "")


        ' An email address is proposed only when the run covers one account.
        If DaConto.Value = AaConto.Value Or Me.AaConto.Value = "" Then
            VisGriglia.LabelEmailDest.Text = db.RicTabN("anagrafiche", "Email", "CFP", Me.CFP.Value, "COD", DaConto.Value)
            VisGriglia.LabelEmailDest.Visible = True
        End If

        VisGriglia.GrigliaMov.Visible = True

    End Sub

    Private Sub pStampa_Click(sender As Object, e As EventArgs) Handles pStampa.Click
        ' In base ai parametri selezionati apre un recordset che 
        ' volta per volta invia ad altra subroutine che compone il file di stampa

        Dim rsAnagrafiche As New Recordset
        Dim st As New Mpu
        ' Print mode. rsAnagrafiche is never opened, and nothing is written to it, because every
        ' recordset write sits under SuGriglia = True.
        SuGriglia = False
        Me.Cursor = Cursors.WaitCursor
        ' The button stays disabled until the whole report is built, so a second click cannot
        ' start a parallel run.
        pStampa.Enabled = False
        st.Apri(FunzioniComuni.DbDitta, "StMovxConto", "base", False, 1, "Movimenti per conto", 1, False, False, Me.SaltoPag.Value, False)

        ' preparo indirizzo email nel caso volessi gestire la stampa come mpu
        Dim mail As String = ""

        ' Same single-account rule as the grid: only then is the account's email preset on the
        ' report.
        If DaConto.Value = AaConto.Value Or Me.AaConto.Value = "" Then
            mail = (db.RicTabN("anagrafiche", "Email", "CFP", Me.CFP.Value, "COD", DaConto.Value))
        End If

        st.Email(mail, Me.Text, "")


        Dim Stringa As String = ""
        ' The subtitle is built as separate lines, one for each active option.
        If Me.AncheEserciziPrecedenti.Value = False Then Stringa = "dal " + Me.DaData.Value.DATE + " al " + Me.AaData.Value.DATE
        If Me.AncheEstremiPagam.Value = True Then Stringa = Stringa & ControlChars.NewLine & "con estremi pagamento fatture"
        If Me.AncheEstremiFatturePagate.Value = True Then Stringa = Stringa & ControlChars.NewLine & "con estremi fatture pagate"
        If Me.SoloFattureDaPagare.Value = True Then Stringa = Stringa & ControlChars.NewLine & "Solo fatture da pagare"


        ' Notes about automatic opening and closing entries are checked over the selected fiscal
        ' year's bounds. They are added only for a single-year run.
        If Me.AncheEserciziPrecedenti.Value = False AndAlso Me.AncheEserciziPrecedenti.Value = False Then
            If VerifSeCiSonoRegistrazioniAutomaticheChiusura("AperProvv", EsercizioContabileDaData, EsercizioContabileAaData, db) = True Then
                Stringa = Stringa & ControlChars.NewLine & "(ci sono aperture automatiche provvisorie)"
            End If
            If VerifSeCiSonoRegistrazioniAutomaticheChiusura("SiaChiusEconChepatr", EsercizioContabileDaData, EsercizioContabileAaData, db) = True Then
                If Me.EscludoChiusure.Value = False Then
                    Stringa = Stringa & ControlChars.NewLine & "(ci sono scritture di chiusura esercizio contabile)"
                Else
                    Stringa = Stringa & ControlChars.NewLine & "(Con esclusione delle scritture di chiusura esercizio contabile)"
                End If
            End If
        End If

        st.NuovaRiga()

        Dim TitCol2 As String = ""
        ' The column title is the fiscal year description, and it is left empty when all years are
        ' included.
        If Me.AncheEserciziPrecedenti.Value = False Then TitCol2 = db.RicTabN("esercizicontabili", "descrizione", "cod", Me.EsercizioContabileX.Value)
        IntestaFoglio2(db, st, "Movimenti per conto (partitari)", Stringa, "", TitCol2, "Pag.", False, False)
        LeggeAnagrafiche(rsAnagrafiche, st)

        st.FineRiga()
        st.FineStampa(False, "", "", "", False)
        Me.Cursor = Cursors.Default
        pStampa.Enabled = True
    End Sub
    ''' <summary>
    ''' The arrays hold indices 0 to 50. K is raised before each store, so slot 0 stays unused and
    ''' at most 50 fiscal years fit.
    ''' </summary>
    Private Sub LeggeAnagrafiche(ByVal RsTmpGrMovPerContoX As Recordset, ByVal StX As Mpu)
        Dim AaSaltoEserc(50) As Date, DaSaltoEserc(50) As Date
        Dim K As Integer = 0

        If Me.AncheEserciziPrecedenti.Value = True Then
            Dim rs As New Recordset
            ' Years are read in order of start date, so with all years each account's ledger goes
            ' chronologically, year by year.
            rs.Open(db, "select * from esercizicontabili ORDER BY DAL ", False, "", Nothing, False, False, Nothing, 30)
            Do Until rs.EOF
                K = K + 1
                DaSaltoEserc(K) = rs.Field("Dal").Value
                AaSaltoEserc(K) = rs.Field("Al").Value
                rs.MoveNext()
            Loop
            rs.Dispose()
        End If


        TotGenDare = 0
        TotGenAvere = 0

        Dim StringaSql As String
        ' The filter covers the chosen party type, then either the single account DaConto (AaConto
        ' empty) or the inclusive code range DaConto to AaConto, sorted by code.
        StringaSql = "select Cod,Descrizione1,CFP from anagrafiche Where " & Ge.Cw("cfp", "= ", Me.CFP.Value)
        If Me.AaConto.Value = "" Then
            StringaSql = StringaSql & " And " & Ge.Cw("COD", "=", Me.DaConto.Value)
        Else
            StringaSql = StringaSql & " And " & Ge.Cw("COD", ">=", Me.DaConto.Value) & " And " & Ge.Cw("COD", "<=", Me.AaConto.Value)
        End If
        ' For customers and suppliers, the filter can be narrowed to those linked to one summary
        ' account.
        If Me.CFP.Value <> "P" And Me.SoloContoRiep.Value <> "" Then
            StringaSql = StringaSql & " And " & Ge.Cw("conto", "=", Me.SoloContoRiep.Value)
        End If

        StringaSql = StringaSql & " order by cod"

        Dim rs1 As New Recordset
        rs1.Open(db, StringaSql, False, "", Nothing, False, True, Nothing, 30)
        Do Until rs1.NoMatch
            ' A single-year window runs from the fiscal year start to AaData, not from DaData.
            ' Example: year 1 Jan–31 Dec with DaData 1 Apr sends the Jan–Mar movements into the
            ' "periodo precedente" totals.
            If Me.AncheEserciziPrecedenti.Value = False Then
                LeggeMovPerConto(rs1, RsTmpGrMovPerContoX, EsercizioContabileDaData, Me.AaData.Value, StX)
            Else
                Dim i As Integer
                ' With all years, each account is processed once per year, and each year gets its
                ' own header and totals.
                For i = 1 To K
                    LeggeMovPerConto(rs1, RsTmpGrMovPerContoX, DaSaltoEserc(i), AaSaltoEserc(i), StX)
                Next
            End If

            rs1.MoveNext()
        Loop
        rs1.Dispose()


        ' Grid only: two blank rows for spacing, then a TOTALE row flagged aspriga 2 like the
        ' account headers. Example: dare 150 and avere 30 give saldo 120.
        If SuGriglia = True And Me.AncheEserciziPrecedenti.Value = False Then
            RsTmpGrMovPerContoX.AddNew()
            RsTmpGrMovPerContoX.Update()
            RsTmpGrMovPerContoX.AddNew()
            RsTmpGrMovPerContoX.Update()

            RsTmpGrMovPerContoX.AddNew()
            RsTmpGrMovPerContoX.Field("caudescr").Value = "TOTALE"
            RsTmpGrMovPerContoX.Field("dare").Value = TotGenDare
            RsTmpGrMovPerContoX.Field("avere").Value = TotGenAvere
            RsTmpGrMovPerContoX.Field("saldo").Value = TotGenDare - TotGenAvere
            RsTmpGrMovPerContoX.Field("aspriga").Value = 2
            RsTmpGrMovPerContoX.Update()
        End If
    End Sub

    ''' <summary>
    ''' Reads one account's movements in one date window, in date order. It keeps running dare/avere
    ''' totals and sends each row to the Mpu or to the temp table. It also adds the account's totals
    ''' to the grand totals.
    ''' </summary>
    Private Sub LeggeMovPerConto(ByVal rsAnagrafiche As Recordset, _
                                ByVal RsTmpGrMovPerConto As Recordset, _
                                ByVal xxDaData As Date, _
                                ByVal xxAaData As Date, _
                                ByVal St As Mpu)
        Me.Cursor = Cursors.WaitCursor

        Dim StringaSql As String
        Dim TotDare As Decimal = 0, TotAvere As Decimal = 0
        Dim TotDarePeriodoPrec As Decimal = 0, TotAverePeriodoPrec As Decimal = 0


        Dim RsTemp As New Recordset
        StringaSql = "select * from Q_StMovxConto "
        StringaSql = StringaSql & " where " & Ge.Cw("dt", ">=", xxDaData)
        StringaSql = StringaSql & " and " & Ge.Cw("dt", "<=", xxAaData)

        ' The text returned for the closing-entry option is appended directly after the date
        ' conditions.
        StringaSql = StringaSql & cwChiusureAutomatiche(Me.EscludoChiusure.Value)

        StringaSql = StringaSql & " and " & Ge.Cw("cfp", "=", Me.CFP.Value)
        StringaSql = StringaSql & " and " & Ge.Cw("conto", rsAnagrafiche.Field("cod").Value)
        ' Only row types 5 and 7 remain, the same types on which the payment check below runs.
        If Me.SoloFattureDaPagare.Value = True Then
            StringaSql = StringaSql & " and (TipoRiga=5 or TipoRiga=7)"
        End If
        ' Rows are ordered by date, then nart and posi, so the running saldo builds up
        ' chronologically.
        StringaSql = StringaSql & " ORDER BY DT,nart,POSI"

        RsTemp.Open(db, StringaSql, False, "", Nothing, False, True, Nothing, 30)
        Dim PrimoRecord As Boolean = True, OutMsg As String
        Do Until RsTemp.NoMatch
            ' In a single-year run, rows dated before DaData only add to the previous-period
            ' totals and are never listed. With all years, every row in the window is listed.
            If Me.AncheEserciziPrecedenti.Value = False AndAlso RsTemp.Field("dt").Value < Me.DaData.Value Then
                TotDarePeriodoPrec = TotDarePeriodoPrec + RsTemp.Field("IMPODare").Value
                TotAverePeriodoPrec = TotAverePeriodoPrec + RsTemp.Field("IMPOAvere").Value
            Else
                Dim Pagamenti As String = ""
                Dim ImpoFattura As Decimal, ImpoPagato As Decimal
                ' SoloFattureDaPagare forces AncheEstremiPagam on, so an unpaid-only run always
                ' reaches this check. ImpoFattura and ImpoPagato are compared after the call.
                If AncheEstremiPagam.Value = True AndAlso (RsTemp.Field("tiporiga").Value = 5 Or RsTemp.Field("tiporiga").Value = 7) Then
                    ImpoPagato = 0
                    OutMsg = FunzioniComuni.VerficaSeFatturaPagataNuovo(RsTemp.Field("ARTICOLO").Value, RsTemp.Field("notavar").Value, db, ImpoFattura, ImpoPagato, False)
                    ' A fully paid invoice is skipped in an unpaid-only run. It adds nothing to
                    ' the totals and does not trigger the header.
                    If SoloFattureDaPagare.Value = True AndAlso ImpoFattura = ImpoPagato Then GoTo ProssimoMovimento
                    ' The returned message is kept as payment details unless it contains "NESSUN",
                    ' in any case.
                    If InStr(UCase(OutMsg), "NESSUN") = 0 Then Pagamenti = OutMsg
                End If

                ' The header comes on the first listed row only. A window with no listed rows
                ' produces no header and no footer, although its previous-period sums still reach
                ' the grand totals.
                If PrimoRecord = True Then
                    If SuGriglia = False Then
                        St.NuovaRiga()
                    End If
                    IntestaConto(rsAnagrafiche, RsTmpGrMovPerConto, xxDaData, xxAaData, St)
                    ' The previous-period line appears only if something was summed before DaData.
                    If TotDarePeriodoPrec <> 0 Or TotAverePeriodoPrec <> 0 Then
                        If SuGriglia = False Then
                            St.NuovaRiga()
                            St.StCampo("caudescr", "periodo precedente", "", False)
                            St.StCampo("Dare", TotDarePeriodoPrec, "", False)
                            St.StCampo("Avere", TotAverePeriodoPrec, "", False)
                            St.StCampo("Saldo", TotDarePeriodoPrec - TotAverePeriodoPrec, "", False)
                            St.FineRiga()
                        End If
                        If SuGriglia = True Then
                            RsTmpGrMovPerConto.AddNew()
                            RsTmpGrMovPerConto.Field("caudescr").Value = "periodo precedente"
                            RsTmpGrMovPerConto.Field("dare").Value = TotDarePeriodoPrec
                            RsTmpGrMovPerConto.Field("avere").Value = TotAverePeriodoPrec
                            RsTmpGrMovPerConto.Field("saldo").Value = TotDarePeriodoPrec - TotAverePeriodoPrec
                            RsTmpGrMovPerConto.Update()
                        End If
                    End If


                End If

                PrimoRecord = False
                TotDare = TotDare + RsTemp.Field("IMPODare").Value
                TotAvere = TotAvere + RsTemp.Field("IMPOAvere").Value


                Dim Causale As String = ""
                ' The description stacks the causale code and text, the document number and date,
                ' the article and movement descriptions, and any advance (anticipo) note, one per
                ' line.
                Causale = RsTemp.Field("CausaleArt").Value + " " + RsTemp.Field("DescrCau").Value
                Dim Nes As String = N_e_DT_Doc3(RsTemp)
                If Nes <> "" Then Causale = Causale & ControlChars.NewLine & Nes
                If RsTemp.Field("DescrizioneArt").Value <> "" Then
                    Causale = Causale + ControlChars.NewLine + RsTemp.Field("DescrizioneArt").Value
                End If
                If RsTemp.Field("DescrizioneMov").Value <> "" Then
                    Causale = Causale + ControlChars.NewLine + RsTemp.Field("DescrizioneMov").Value
                End If
                If RsTemp.Field("Ant").Value = True Then
                    Causale = Causale & ControlChars.NewLine & " (anticipo"
                    If RsTemp.Field("AntFatt").Value = True Then Causale = Causale & " fatturato"
                    Causale = Causale & ")"
                End If

                Dim ContrOp As String, AaCdCControp As String
                ' The contra account, plus any automatic-article line under it.
                ContrOp = FunzioniComuni.LeggeContropartita(RsTemp, db)
                AaCdCControp = FunzioniComuni.ArtAuto(RsTemp, db)
                If AaCdCControp <> "" Then ContrOp = ContrOp & ControlChars.NewLine & AaCdCControp

                'controllo se ci sono delle registrazione di pagamento fatture (imponibili, forfettarie o generiche)
                Dim EstremiFatturePagate As String = FunzioniComuni.EvidenziaEstremiFatturePagate(RsTemp, Me.AncheEstremiFatturePagate.Value, db)

                If EstremiFatturePagate <> "" Then
                    Causale = Causale & ControlChars.NewLine & " "
                End If

                If SuGriglia = False Then
                    St.NuovaRiga()
                    St.StCampo("Nprot", RsTemp.Field("NPROT").Value, "", False)
                    St.StCampo("Est", RsTemp.Field("EST").Value, "", False)
                    If RsTemp.Field("RIVA").Value <> "" Then
                        St.StCampo("riva", RsTemp.Field("RIVA").Value, "", False)
                    Else
                        St.StCampo("riva", "NI", "", False)
                    End If
                    St.StCampo("DataReg", Ge.DtToString(RsTemp.Field("Dt").Value), "", False)
                    St.StCampo("CauDescr", Causale, "", False)
                    ' Zero-amount rows go to the DareZero and AvereZero fields instead of the
                    ' amount fields.
                    If RsTemp.Field("Impodare").Value <> 0 Or RsTemp.Field("ImpoAvere").Value <> 0 Then
                        St.StCampo("Dare", RsTemp.Field("IMPODare").Value, "", False)
                        St.StCampo("Avere", RsTemp.Field("IMPOAvere").Value, "", False)
                    Else
                        St.StCampo("DareZero", "0", "", False)
                        St.StCampo("AvereZero", "0", "", False)
                    End If
                    ' The running saldo includes the previous period. Example: previous 100 dare
                    ' and 40 avere, then a row with 30 avere, gives (0+100)-(30+40)=30.
                    St.StCampo("Saldo", (TotDare + TotDarePeriodoPrec) - (TotAvere + TotAverePeriodoPrec), "", False)

                    ' In print, the cost centre joins the contra-account text. The grid stores it
                    ' in its own columns.
                    If RsTemp.Field("CdC").Value <> "" Then ContrOp = ContrOp + ControlChars.NewLine + RsTemp.Field("CdC").Value + " " + RsTemp.Field("DescrCdC").Value
                    St.StCampo("CONTROP", ContrOp, "", False)
                    If Pagamenti <> "" Then St.StCampo("Pagam", Pagamenti, "", False)
                    If EstremiFatturePagate <> "" Then St.StCampo("Pagam2", "Pagamento relativo a:" & EstremiFatturePagate, "", False)
                    St.FineRiga()
                End If

                If SuGriglia = True Then
                    RsTmpGrMovPerConto.AddNew()
                    RsTmpGrMovPerConto.Field("NProt").Value = RsTemp.Field("NProt").Value
                    RsTmpGrMovPerConto.Field("Est").Value = RsTemp.Field("est").Value
                    RsTmpGrMovPerConto.Field("dt").Value = RsTemp.Field("Dt").Value.date
                    ' Only the first 255 characters of the description are kept.
                    RsTmpGrMovPerConto.Field("caudescr").Value = Mid(Causale, 1, 255)
                    RsTmpGrMovPerConto.Field("dare").Value = RsTemp.Field("IMPODare").Value
                    RsTmpGrMovPerConto.Field("avere").Value = RsTemp.Field("IMPOavere").Value
                    RsTmpGrMovPerConto.Field("saldo").Value = (TotDare + TotDarePeriodoPrec) - (TotAvere + TotAverePeriodoPrec)
                    RsTmpGrMovPerConto.Field("controp").Value = ContrOp
                    If Pagamenti <> "" Then RsTmpGrMovPerConto.Field("pagam").Value = Pagamenti
                    ' When both are present, the paid-invoice references overwrite the payment
                    ' details in the single pagam column.
                    If EstremiFatturePagate <> "" Then RsTmpGrMovPerConto.Field("pagam").Value = EstremiFatturePagate
                    If RsTemp.Field("riva").Value <> "" Then
                        RsTmpGrMovPerConto.Field("riva").Value = RsTemp.Field("riva").Value
                    Else
                        RsTmpGrMovPerConto.Field("riva").Value = "NI"
                    End If
                    RsTmpGrMovPerConto.Field("CdC").Value = RsTemp.Field("Cdc").Value
                    RsTmpGrMovPerConto.Field("DescrCdc").Value = RsTemp.Field("DescrCdc").Value
                    ' Along with cfp and conto, each grid row keeps the movement's articolo value
                    ' in nreg.
                    RsTmpGrMovPerConto.Field("nreg").Value = RsTemp.Field("articolo").Value
                    RsTmpGrMovPerConto.Field("cfp").Value = RsTemp.Field("cfp").Value
                    RsTmpGrMovPerConto.Field("conto").Value = RsTemp.Field("conto").Value
                    RsTmpGrMovPerConto.Update()
                End If
            End If

ProssimoMovimento:
            RsTemp.MoveNext()
        Loop

        ' Footers are printed only when at least one row of the window was listed.
        If SuGriglia = False AndAlso PrimoRecord = False Then
            ' Period totals exclude the previous period, while the final totals below include it.
            If Me.CkTotPeriodo.Value = True Then
                St.NuovaRiga()
                St.StCampo("caudescr", "totali periodo ", "", False)

                St.StCampo("Dare", TotDare, "", False)
                St.StCampo("Avere", TotAvere, "", False)
                St.StCampo("Saldo", (TotDare) - (TotAvere), "", False)

                St.FineRiga()
            End If

            St.StCampo("TotDescrizione", "totali al " & xxAaData.Date, "", False)

            St.StCampo("TotDare", TotDare + TotDarePeriodoPrec, "", False)
            St.StCampo("TotAvere", TotAvere + TotAverePeriodoPrec, "", False)
            St.StCampo("TotSaldo", (TotDare + TotDarePeriodoPrec) - (TotAvere + TotAverePeriodoPrec), "", False)

            St.FineRiga()

        End If
        ' Totals are added even when no row was listed, so the grid TOTALE can include accounts
        ' that show no lines.
        TotGenDare = TotGenDare + TotDare + TotDarePeriodoPrec
        TotGenAvere = TotGenAvere + TotAvere + TotAverePeriodoPrec

        RsTemp.Dispose()
    End Sub
    ''' <summary>
    ''' Writes an account header. In print it fills the Mpu header fields. In the grid it adds one
    ''' row flagged AspRiga 2, with code and description wrapped in line breaks.
    ''' </summary>
    Private Sub IntestaConto(ByVal RsAnagrafiche As Recordset, _
                             ByVal RsTmpGrMovPerConto As Recordset, _
                             ByVal xxDaData As Date, _
                             ByVal xxAaData As Date, _
                             ByVal st As Mpu)

        If SuGriglia = False Then
            st.StCampo("Cfp", Me.CFP.Value, "", False)
            st.StCampo("Conto", RsAnagrafiche.Field("cod").Value, "", False)
            Dim Desc As String = db.RicTabN("anagrafiche", "descrizione1", "cfp", Me.CFP.Value, "cod", RsAnagrafiche.Field("cod").Value)
            ' With all years, each header carries its fiscal year's span, since an account repeats
            ' once per year.
            If Me.AncheEserciziPrecedenti.Value = True Then
                Desc = Desc & "  esercizio dal " & Ge.DtToString(xxDaData) & " " & Ge.DtToString(xxAaData)
            End If
            st.StCampo("DescrizioneConto", Desc, "", False)
            Dim Altro As String = ""
            ' Notes about automatic opening and closing entries are computed over this window and
            ' only for single-year runs.
            If Me.AncheEserciziPrecedenti.Value = False Then
                If VerifSeCiSonoRegistrazioniAutomaticheChiusura("AperProvv", xxDaData, xxAaData, db) = True Then
                    Altro = Altro & ControlChars.NewLine & "(ci sono aperture automatiche provvisorie)"
                End If
                If VerifSeCiSonoRegistrazioniAutomaticheChiusura("SiaChiusEconChepatr", xxDaData, xxAaData, db) = True Then
                    If Me.EscludoChiusure.Value = False Then
                        Altro = Altro & ControlChars.NewLine & "(ci sono scritture di chiusura esercizio contabile)"
                    Else
                        Altro = Altro & ControlChars.NewLine & "(Con esclusione delle scritture di chiusura esercizio contabile)"
                    End If
                End If
                st.StCampo("Altro", Altro, "", False)
            End If
        Else
            RsTmpGrMovPerConto.AddNew()
            RsTmpGrMovPerConto.Field("caudescr").Value = ControlChars.NewLine + Me.CFP.Value + RsAnagrafiche.Field("cod").Value + " " + db.RicTabN("anagrafiche", "descrizione1", "cfp", Me.CFP.Value, "cod", RsAnagrafiche.Field("cod").Value) + ControlChars.NewLine
            If Me.AncheEserciziPrecedenti.Value = True Then
                RsTmpGrMovPerConto.Field("caudescr").Value = RsTmpGrMovPerConto.Field("caudescr").Value + "  esercizio dal " + Ge.DtToString(xxDaData) + " " + Ge.DtToString(xxAaData)
            End If
            RsTmpGrMovPerConto.Field("cfp").Value = Me.CFP.Value
            RsTmpGrMovPerConto.Field("conto").Value = RsAnagrafiche.Field("cod").Value
            RsTmpGrMovPerConto.Field("AspRiga").Value = 2
            RsTmpGrMovPerConto.Update()
        End If

    End Sub

    Private Sub AncheEserciziPrecedenti_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles AncheEserciziPrecedenti.zLeave

    End Sub

    Private Sub SoloFattureDaPagare_zLeave(Valore As Object, ValorePrec As Object) Handles SoloFattureDaPagare.zLeave

    End Sub

    ''' <summary>
    ''' The date fields matter only for a single-year run. With all years, LeggeAnagrafiche uses
    ''' each year's own bounds, so they are hidden.
    ''' </summary>
    Private Sub AncheEserciziPrecedenti_zChange(Valore As Object, ValorePrec As Object) Handles AncheEserciziPrecedenti.zChange
        If Me.AncheEserciziPrecedenti.Value = False Then
            Me.DaData.Visible = True
            Me.AaData.Visible = True
        Else
            Me.DaData.Visible = False
            Me.AaData.Visible = False
        End If
    End Sub

    Private Sub SoloFattureDaPagare_zChange(Valore As Object, ValorePrec As Object) Handles SoloFattureDaPagare.zChange
        ' An unpaid-only run needs the payment check, so payment details follow this option.
        AncheEstremiPagam.Value = SoloFattureDaPagare.Value
    End Sub

    Private Sub AncheEstremiPagam_zChange(Valore As Object, ValorePrec As Object) Handles AncheEstremiPagam.zChange
        ' Turning off payment details also turns off the unpaid-only filter, which depends on
        ' them.
        If Me.AncheEstremiPagam.Value = False AndAlso Me.SoloFattureDaPagare.Value = True Then
            Me.SoloFattureDaPagare.Value = False
        End If
    End Sub
End Class
