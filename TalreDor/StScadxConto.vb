' Windows form that lists due dates (scadenze), invoices without due dates and advances not yet
' assigned to invoices for the account category chosen in CFP. It shows them either in a grid or
' as a printed report, grouped by due date or by account. Each button first sets the shared
' SuGriglia flag and then calls the reader methods. Every reader sends each output line either to
' an Mpu print job or, through an empty Recordset, to a session temporary table that the grid then
' reads through a stored view's SQL. The by-date path runs LeggeScadPerData, LeggeFattPerData and
' LeggeAnticipi once over the whole account range. The by-account path has LeggeAnagrafiche loop
' over accounts and call the three per-account readers for each, all sharing the form's filter
' controls and the one Mdb connection opened on Load.
Imports Extensions
Imports MdbSQL
Imports MpuRe2
Imports GeneralCls
Public Class StScadxConto

    ''' <summary>
    ''' Table name used for the NotaVar lookup by article number that precedes every
    ''' VerficaSeFatturaPagataNuovo call in the four invoice and due-date readers.
    ''' </summary>
    Const Tabe = "Articoli"
    Dim EN As New Mengine
    ''' <summary>
    ''' Single connection for every query, lookup and temporary table on the form; opened on Load
    ''' and closed on FormClosing. SQL Server "#" tables are visible only to the session that
    ''' created them, which is why the grid is handed this same db before it reads the temporary
    ''' table.
    ''' </summary>
    Dim db As New Mdb
    Dim Ge As New GeneralCls.GeneralCls
    Dim TaInte As New Recordset("TaInte")
    Dim TaRigheMov As New Recordset("TaRigheMov")

    ''' <summary>
    ''' Output mode shared by all readers: True sends lines to the temporary grid table, False to
    ''' the Mpu print job. It is not passed as a parameter, so each button must set it before
    ''' calling any reader.
    ''' </summary>
    Dim SuGriglia As Boolean

    Private Shared mylogger As Logger = Utility.LOGGERINIT.myLogger

    Private Sub StScadxConto_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        McHelp1.zCaption = "clicca qui per istruzioni su " & Me.Text
        ' Must succeed before any other handler runs, since every lookup and query on the form
        ' goes through db.
        db.Open(EN, DbDitta.StrConn, Start, Me)
        Ge.SettaDbSuTuttiGliRt(Me, db)
        ' Starts the form on the "C" category; the caption and record-source logic in CFP_Trovato
        ' branches on "C", "F" and "P".
        CFP.Value = "C"
        SettaDalAlScad("", DaData.Value, AaData.Value, db)
    End Sub

    Private Sub StScadxConto_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        db.mClose()
    End Sub

    ''' <summary>
    ''' Reconfigures both account pickers and the summary-account filter whenever the category
    ''' changes, then refills the account range. It clears DaConto and AaConto in between so codes
    ''' of the old category are not kept.
    ''' </summary>
    Private Sub CFP_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles CFP.Trovato
        Call CFPTrovato(CFP.Value, DaConto, True)
        ' The "Da " prefix is added after CFPTrovato so it goes onto the caption as that call
        ' leaves it; the same order is used for "A " below.
        DaConto.zCaption = "Da " & DaConto.zCaption
        DaConto.Value = ""
        Call CFPTrovato(CFP.Value, AaConto, True)
        AaConto.Value = ""
        AaConto.zCaption = "A " & AaConto.zCaption
        ' For "P" the summary-account filter is hidden but its Value is not cleared here, which is
        ' why LeggeAnagrafiche also checks CFP before using it.
        If CFP.Value = "P" Then
            SoloContoRiep.Visible = False
        Else
            SoloContoRiep.Visible = True
            SoloContoRiep.Value = ""
            ' The picker lists "p" rows of anagrafiche whose ContoRiepCF matches the current
            ' category, so only summary accounts of customers or suppliers can be chosen.
            SoloContoRiep.zRecordSource = "select * from anagrafiche where cfp='p' and " & Ge.Cw("ContoRiepCF", "=", CFP.Value)
            If CFP.Value = "C" Then
                SoloContoRiep.zCaption = "Solo clienti del conto riepilogativo"
            End If
            If CFP.Value = "F" Then
                SoloContoRiep.zCaption = "Solo fornitori del conto riepilogativo"
            End If
        End If
        ' Simulates the button so both ends of the account range are set again right after they
        ' were cleared above.
        pTutti.PerformClick()
    End Sub

    Private Sub DaConto_zBinocolo() Handles DaConto.zBinocolo
        ContoZbinocolo(DaConto, True)
    End Sub

    Private Sub AaConto_zBinocolo() Handles AaConto.zBinocolo
        ContoZbinocolo(AaConto, True)
    End Sub

    Private Sub pTutti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pTutti.Click
        ' Fills DaConto and AaConto from the Cod column of Anagrafiche for the current CFP. A
        ' non-empty AaConto makes every reader use a range (DaConto to AaConto) instead of the
        ' single account DaConto.
        DaConto.Value = db.PrimoValore("Anagrafiche", "Cod", "CFP", CFP.Value)
        AaConto.Value = db.UltimoValore("Anagrafiche", "Cod", New Object() {"CFP", CFP.Value}, False)
    End Sub

    ''' <summary>
    ''' Builds the by-date grid: fills a session temporary table through the three by-date readers
    ''' and then points VisGriglia at the SQL of the zTmpGrScadenzePerData view, redirected to that
    ''' table.
    ''' </summary>
    Private Sub pVisualizzaScadPerData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pVisualizzaScadPerData.Click

        ' Set before any reader runs, since all of them branch on SuGriglia to decide where lines
        ' go.
        SuGriglia = True
        Dim St As New Mpu
        Cursor = Cursors.WaitCursor
        Dim RsTmpGr As New Recordset
        db.Execute("Truncate Table TmpGrScadenzePerData", True)
        ' Creates the session-local "#" copy that the readers below fill and that the grid reads
        ' afterwards.
        CreaTabellaLocale(db, "#TmpGrScadenzePerData")
        ' The "where 1=0" condition returns no rows, so the recordset only carries the table's
        ' columns for the AddNew/Update calls in the readers.
        RsTmpGr.Open(db, "select * from #TmpGrScadenzePerData where 1=0", False, , , , , , 30)
        ' The sections go into the grid in this order: due dates, then invoices without due dates,
        ' then advances. The option buttons pick the first two, and advances are always added.
        If OptTutto.Checked Or OptSoloScadenze.Checked Then LeggeScadPerData(RsTmpGr, St)
        If OptTutto.Checked Or OptSoloFattNoScad.Checked Then LeggeFattPerData(RsTmpGr, St)
        LeggeAnticipi(RsTmpGr, St)
        RsTmpGr.Dispose()
        Cursor = Cursors.Default
        Dim T As String = "Scadenze"
        ' Title example: payment type "RB" plus its description, then " Clienti" for "C", then the
        ' account part and the date range.
        If SoloTipoScad.Value <> "" Then
            T = T + " " + SoloTipoScad.Value + " " + db.RicTabN("TipiPagamento", "descrizione", "cod", SoloTipoScad.Value)
        End If
        If CFP.Value = "C" Then
            T += " Clienti"
        End If
        If CFP.Value = "F" Then
            T += " Fornitori"
        End If
        ' An empty AaConto means a single account, so its description is looked up; otherwise only
        ' the two codes of the range are shown.
        If AaConto.Value = "" Then
            T = T + CFP.Value + " " + DaConto.Value + " " + db.RicTabN("anagrafiche", "descrizione1", "cfp", CFP.Value, "cod", DaConto.Value)
        Else
            T = T + CFP.Value + " da " + DaConto.Value + " a " + AaConto.Value
        End If
        T = T + " da data scadenza " + DaData.Value + " a data scadenza " + AaData.Value
        Call ApreVisGriglia(T)
        VisGriglia.GrigliaMov.Db = db
        ' The double-click handler is given the "#" table name so it opens records from the same
        ' rows shown.
        VisGriglia.TabellaPerAprireConDoppioClick.Text = "#TmpGrScadenzePerData"
        Dim ss As String = EstraeStringaSqlDaVista(db, "zTmpGrScadenzePerData")
        ' The view's SQL names the permanent table; the replace redirects it to the session table
        ' just filled, which is the only one these readers wrote to.
        ss = ss.Replace("dbo.TmpGrScadenzePerData", "dbo.#TmpGrScadenzePerData")
        VisGriglia.GrigliaMov.ZRecordSource = ss
        ' zValoreIniziale is cleared before McRefresh1 so the grid reloads from the new record
        ' source.
        VisGriglia.GrigliaMov.zValoreIniziale = Nothing
        VisGriglia.Label1.Text = "doppio click per aprire le registrazioni"
        VisGriglia.GrigliaMov.McRefresh1()
        VisGriglia.GrigliaMov.Visible = True


    End Sub

    ''' <summary>
    ''' Prints the by-date report: opens the StScadxData layout, writes a heading with the date
    ''' range and optional payment type, then runs the same three readers in print mode.
    ''' </summary>
    Private Sub pStampaScadPerData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pStampaScadPerData.Click

        SuGriglia = False
        ' Never opened: with SuGriglia False the readers write only to StX and never touch
        ' RsTmpGr.
        Dim RsTmpGr As New Recordset
        Dim StX As New Mpu
        Cursor = Cursors.WaitCursor
        ' The button stays disabled until the readers finish, so a second click cannot start
        ' another print on the same StX run.
        pStampaScadPerData.Enabled = False
        StX.Apri(DbDitta, "StScadxData", "base", , 1, Me.Text)
        Dim FFs As String = String.Empty
        ' The heading text starts with a line break and adds the payment-type line only when a
        ' type is chosen.
        FFs = FFs + vbCrLf + "da data scadenza " + DaData.Value.DATE + " a data scadenza " + AaData.Value.DATE
        If SoloTipoScad.Value <> "" Then
            FFs = FFs + vbLf + " solo " + SoloTipoScad.Value + " " + db.RicTabN("TipiPagamento", "descrizione", "cod", SoloTipoScad.Value)
        End If
        ' A row is opened before IntestaFoglio2 and closed by the FineRiga after the readers,
        ' before FineStampa ends the job.
        StX.NuovaRiga()
        IntestaFoglio2(db, StX, Me.Text, FFs, , , "Pag.")
        If OptTutto.Checked Or OptSoloScadenze.Checked Then LeggeScadPerData(RsTmpGr, StX)
        If OptTutto.Checked Or OptSoloFattNoScad.Checked Then LeggeFattPerData(RsTmpGr, StX)
        LeggeAnticipi(RsTmpGr, StX)
        Cursor = Cursors.Default
        pStampaScadPerData.Enabled = True
        StX.FineRiga()
        StX.FineStampa()

    End Sub

    ''' <summary>
    ''' Lists due dates from Q_StScad for the account range in date or name order. Rows before
    ''' DaData are folded into one "periodo precedente" line, and the section ends with a total.
    ''' Amounts are signed by the AP column, and the same logic serves both output modes through
    ''' SuGriglia.
    ''' </summary>
    Private Sub LeggeScadPerData(ByVal RsTmpGr As Recordset, ByVal St As Mpu)
        ' Grid-only section header; AspRiga 3 is also given to the totals and the blank separator
        ' row below, while account headers from IntestaConto get 2.
        If SuGriglia Then
            RsTmpGr.AddNew()
            RsTmpGr.Field("CauDescr").Value = "SCADENZE"
            RsTmpGr.Field("AspRiga").Value = 3
            RsTmpGr.Update()
        End If
        Dim ss As String
        ' The *Pre totals gather rows due before DaData; the other two gather rows from DaData on.
        ' The final total adds both pairs.
        Dim TotImpo, TotImpoOk, TotImpoPre, TotImpoOkPre As Decimal
        Dim Importo, ImportoOk, ImportoArrot As Decimal 'imroto, pagato,abbuoni
        Dim RsScad As Recordset
        Dim Caudescr As String
        RsScad = New Recordset
        ' Upper date bound only: rows due before DaData are also read so they can feed the
        ' previous-period line.
        ss = "select * from Q_StScad "
        ss += " where " & Ge.Cw("DataScad", "<=", AaData.Value)
        ss += " and " & Ge.Cw("cfp", "=", CFP.Value)
        ' With AaConto empty only DaConto is used with "="; otherwise ">=" DaConto and "<="
        ' AaConto bound the range.
        If AaConto.Value = "" Then
            ss += " And " & Ge.Cw("Conto", "=", DaConto.Value)
        Else
            ss += " And " & Ge.Cw("Conto", ">=", DaConto.Value) + " And " + Ge.Cw("Conto", "<=", AaConto.Value)
        End If
        If SoloTipoScad.Value <> "" Then
            ss += " and " & Ge.Cw("TipoScadenza", SoloTipoScad.Value)
        End If
        ' Without AnchePagate, rows flagged as settled are excluded in SQL, and the remaining ones
        ' get a further per-row check in the loop.
        If AnchePagate.Value = False Then
            ss += " and " + Ge.Cw("saldo", "=", False)

        End If
        ' Both ordering options also sort by NPROT and posi, so installments of the same document
        ' stay together in sequence.
        If OptPerDataNome.Checked Then
            ss = ss & " Order by DataScad,RAGSOC1,NPROT,posi"
        End If
        If OptPerNomeData.Checked Then
            ss = ss & " Order by RAGSOC1,DataScad,NPROT,posi"
        End If
        RsScad.Open(db, ss, False, , , , True, , 30)
        ' Stays True until the first row due on or after DaData; it drives the one-time
        ' previous-period line and whether any total is written at all.
        Dim PrecPrecedenti As Boolean = True

        Do While RsScad.NoMatch = False
            If RsScad.Field("TipoRiva").Value = "04" Then GoTo Succ ' (movimento carico o scarico di magazzino)
            ' Per-row paid check on the document (NART). The row is skipped when ImpoPagatoArr
            ' equals AbbuoniOk after the call.
            If AnchePagate.Value = False Then
                Dim ImpoPagatoArr, AbbuoniOk As Decimal
                ' Reset on each row so the values from the previous document never reach this
                ' call.
                ImpoPagatoArr = 0
                AbbuoniOk = 0
                Dim vn As Object
                vn = db.RicTabN(Tabe, "NotaVar", "Articolo", RsScad.Field("NART").Value)
                VerficaSeFatturaPagataNuovo(RsScad.Field("NART").Value, vn, db, ImpoPagatoArr, AbbuoniOk, False)
                If ImpoPagatoArr = AbbuoniOk Then GoTo Succ
            End If
            Dim Segno As Integer
            Segno = 1
            ' Example: AP "P", IMPORTO 100, paid 40, rounding 5 gives Importo -100, ImportoOk -40,
            ' ImportoArrot -5, and a to-pay amount of -100 - (-45) = -55.
            If RsScad.Field("AP").Value = "P" Then Segno = -1
            Importo = RsScad.Field("IMPORTO").Value * Segno
            ImportoOk = RsScad.Field("sommadiImportoPAGATO").Value * Segno '(si ripete)
            ImportoArrot = RsScad.Field("sommadiARROT").Value * Segno
            ' Example: DaData 1 March; a row due 10 February for 100 adds to TotImpoPre, and the
            ' first row due 5 March then writes "periodo precedente" with 100 before itself.
            If RsScad.Field("datascad").Value < DaData.Value Then
                ' In name order, early rows of different names are mixed with later ones, so they
                ' are neither added nor listed. A single previous-period line is only meaningful
                ' when sorting by date first.
                If OptPerDataNome.Checked Then
                    TotImpoPre += Importo
                    TotImpoOkPre += ImportoOk + ImportoArrot
                End If
            Else
                If PrecPrecedenti Then
                    ' A previous-period line is written only when something was accumulated, so an
                    ' empty earlier period adds no line.
                    If TotImpoPre <> 0 Or TotImpoOkPre <> 0 Then
                        If SuGriglia = False Then
                            St.NuovaRiga()
                            St.StCampo("CauDescr", "periodo precedente")
                            St.StCampo("Importo", TotImpoPre)
                            St.StCampo("Pagato", TotImpoOkPre)
                            St.StCampo("DaPagare", TotImpoPre - TotImpoOkPre)
                            St.FineRiga()
                        End If
                        If SuGriglia Then
                            RsTmpGr.AddNew()
                            RsTmpGr.Field("CauDescr").Value = "               periodo precedente"
                            RsTmpGr.Field("IMPORTO").Value = TotImpoPre
                            RsTmpGr.Field("PAGATO").Value = TotImpoOkPre
                            RsTmpGr.Field("DAPAGARE").Value = TotImpoPre - TotImpoOkPre
                            RsTmpGr.Update()
                        End If
                    End If
                End If
                ' Set after the check above, so the previous-period line appears at most once per
                ' call.
                PrecPrecedenti = False
                TotImpo += Importo
                TotImpoOk += ImportoOk + ImportoArrot
                ' The display name joins ragsoc1 and ragsoc2 with a space and, when present, adds
                ' the IBAN on a new line.
                Dim RagSoc1, Ragsoc2, IbanCB As String
                RagSoc1 = db.RicTabN("anagrafiche", "ragsoc1", "cfp", RsScad.Field("cfp").Value, "cod", RsScad.Field("Conto").Value)
                Ragsoc2 = db.RicTabN("anagrafiche", "ragsoc2", "cfp", RsScad.Field("cfp").Value, "cod", RsScad.Field("Conto").Value)
                If Ragsoc2 <> "" Then RagSoc1 &= " " & Ragsoc2
                IbanCB = db.RicTabN("anagrafiche", "iban", "cfp", RsScad.Field("cfp").Value, "cod", RsScad.Field("Conto").Value)
                If IbanCB <> "" Then RagSoc1 &= vbCrLf & "Iban " & IbanCB
                ' The description is built from lines: name and IBAN, cause code and description,
                ' document number and date when N_e_DT_Doc3 returns text, article description,
                ' then due-date note.
                Caudescr = RsScad.Field("CausaleArt").Value + RsScad.Field("DescrizioneCausale").Value
                Dim N_e_Data3 As String = N_e_DT_Doc3(RsScad)
                If N_e_Data3 <> "" Then Caudescr &= vbCrLf & N_e_Data3
                If RsScad.Field("DescrizioneArt").Value <> "" Then
                    Caudescr = Caudescr + vbCrLf + RsScad.Field("DescrizioneArt").Value
                End If
                Caudescr = RagSoc1 & vbCrLf & Caudescr
                If RsScad.Field("DescrScadenza").Value <> "" Then Caudescr = Caudescr + vbCrLf + RsScad.Field("DescrScadenza").Value
                If SuGriglia = False Then
                    St.NuovaRiga()
                    St.StCampo("Nprot", RsScad.Field("NPROT").Value)
                    St.StCampo("Est", RsScad.Field("EST").Value)
                    ' An empty RIVA is shown as "NI" in both outputs.
                    If RsScad.Field("RIVA").Value <> "" Then St.StCampo("riva", RsScad.Field("RIVA").Value) Else St.StCampo("riva", "NI")
                    St.StCampo("DataReg", Ge.DtToString(RsScad.Field("Dt").Value))
                    St.StCampo("caudescr", RsScad.Field("conto").Value + " " + Caudescr)
                    St.StCampo("DataScad", Ge.DtToString(RsScad.Field("DATASCAD").Value))
                    St.StCampo("tipo", RsScad.Field("DescrTipoScadenza").Value)
                    St.StCampo("Importo", Importo)
                    St.StCampo("Pagato", ImportoOk)
                    ' Pagato shows only the paid sum, but DaPagare also subtracts rounding, so
                    ' Importo - Pagato can differ from DaPagare by ImportoArrot.
                    St.StCampo("DaPagare", Importo - (ImportoOk + ImportoArrot))
                    If RsScad.Field("SALDO").Value = True Then St.StCampo("Saldo", "X") Else St.StCampo("Saldo", "")
                    St.StCampo("AP", RsScad.Field("AP").Value.ToString())
                    St.StCampo("CFP", RsScad.Field("CFP").Value)
                    St.StCampo("CONTO", RsScad.Field("CONTO").Value)
                    St.FineRiga()
                End If
                If SuGriglia Then
                    RsTmpGr.AddNew()
                    RsTmpGr.Field("NProt").Value = RsScad.Field("NProt").Value
                    RsTmpGr.Field("Est").Value = RsScad.Field("est").Value
                    RsTmpGr.Field("dt").Value = RsScad.Field("Dt").Value.date
                    ' Mid keeps the first 255 characters, so long descriptions are cut in the grid
                    ' but printed in full.
                    RsTmpGr.Field("caudescr").Value = Mid(Caudescr, 1, 255)
                    RsTmpGr.Field("datascad").Value = RsScad.Field("datascad").Value.date
                    RsTmpGr.Field("A/P").Value = RsScad.Field("AP").Value.ToString
                    RsTmpGr.Field("tipo").Value = RsScad.Field("DescrTipoScadenza").Value
                    RsTmpGr.Field("IMPORTO").Value = Importo
                    RsTmpGr.Field("PAGATO").Value = ImportoOk
                    RsTmpGr.Field("DAPAGARE").Value = Importo - (ImportoOk + ImportoArrot)
                    RsTmpGr.Field("saldo").Value = RsScad.Field("SALDO").Value
                    If RsScad.Field("riva").Value <> "" Then
                        RsTmpGr.Field("riva").Value = RsScad.Field("riva").Value
                    Else
                        RsTmpGr.Field("riva").Value = "NI"
                    End If
                    RsTmpGr.Field("CFP").Value = RsScad.Field("CFP").Value
                    RsTmpGr.Field("CONTO").Value = RsScad.Field("CONTO").Value
                    ' nreg keeps the document number (NART) in the grid row.
                    RsTmpGr.Field("nreg").Value = RsScad.Field("NART").Value
                    RsTmpGr.Update()
                End If
            End If
Succ:
            RsScad.MoveNext()
        Loop
        RsScad.Dispose()

        ' If no row falls on or after DaData, no total is written, even when earlier rows were
        ' accumulated.
        If PrecPrecedenti = False Then
            If SuGriglia = False Then
                St.NuovaRiga()
                ' The print label carries the upper date; the grid label has no date.
                St.StCampo("caudescr", "totale scadenze al " + AaData.Value.date)
                St.StCampo("Importo", TotImpo + TotImpoPre)
                St.StCampo("Pagato", TotImpoOk + TotImpoOkPre)
                St.StCampo("DaPagare", (TotImpo + TotImpoPre) - (TotImpoOk + TotImpoOkPre))
                St.FineRiga()
                ' An empty NuovaRiga/FineRiga pair leaves a blank printed line after the total.
                St.NuovaRiga()
                St.FineRiga()
            End If
            If SuGriglia Then

                RsTmpGr.AddNew()
                RsTmpGr.Field("CauDescr").Value = "              totale scadenze"
                RsTmpGr.Field("IMPORTO").Value = TotImpo + TotImpoPre
                RsTmpGr.Field("PAGATO").Value = TotImpoOk + TotImpoOkPre
                RsTmpGr.Field("DAPAGARE").Value = (TotImpo + TotImpoPre) - (TotImpoOk + TotImpoOkPre)
                RsTmpGr.Field("AspRiga").Value = 3
                RsTmpGr.Update()
            End If
        End If
        ' Blank grid row with AspRiga 3, written even when the section had no rows, separating it
        ' from the invoice section.
        If SuGriglia Then
            RsTmpGr.AddNew()
            RsTmpGr.Field("CauDescr").Value = ""
            RsTmpGr.Field("AspRiga").Value = 3
            RsTmpGr.Update()
        End If
    End Sub

    ''' <summary>
    ''' Lists invoices without due dates from Q_StFattureDaPagare, with the same previous-period and
    ''' total structure as LeggeScadPerData. Registration date Dt takes the place of the due date,
    ''' and signs come from NotaVar and Tiporiva instead of AP.
    ''' </summary>
    Private Sub LeggeFattPerData(ByVal RsTmpGr As Recordset, ByVal St As Mpu)
        If SuGriglia Then
            RsTmpGr.AddNew()
            RsTmpGr.Field("CauDescr").Value = "FATTURE NON SCADENZIATE"
            RsTmpGr.Field("AspRiga").Value = 3
            RsTmpGr.Update()
        End If
        ' The wait cursor is set again here because this reader can run without LeggeScadPerData
        ' before it.
        Cursor = Cursors.WaitCursor
        Dim TotImpo, TotImpoOk, TotImpoPre, TotImpoOkPre As Decimal
        Dim RsArt As Recordset
        Dim ss As String
        RsArt = New Recordset
        ss = "select * from Q_StFattureDaPagare "
        ss += " where " & Ge.Cw("Dt", "<=", AaData.Value)
        ss += " and " & Ge.Cw("cfp", "=", CFP.Value)
        If AaConto.Value = "" Then
            ss += " And " & Ge.Cw("Conto", "=", DaConto.Value)
        Else
            ss += " And " & Ge.Cw("Conto", ">=", DaConto.Value) + " And " + Ge.Cw("Conto", "<=", AaConto.Value)
        End If
        ' SALDO may be NULL in this query, so rows without a value are kept as well as those with
        ' False.
        If AnchePagate.Value = False Then
            ss += " and ( SALDO IS NULL OR " + Ge.Cw("saldo", "=", False) + ")"
        End If
        If OptPerDataNome.Checked Then
            ss = ss & " Order by Dt,RAGSOC1,NPROT"
        End If
        If OptPerNomeData.Checked Then
            ss = ss & " Order by RAGSOC1,Dt,NPROT"
        End If
        RsArt.Open(db, ss, False, , , , True, , 30)
        Dim PrecPrecedenti As Boolean = True
        Do While RsArt.NoMatch = False
            ' Same Tiporiva "04" exclusion as the due-date reader.
            If RsArt.Field("Tiporiva").Value = "04" Then GoTo Succ
            If AnchePagate.Value = False Then
                Dim ImpoPagatoArr, AbbuoniOk As Decimal
                ImpoPagatoArr = 0
                AbbuoniOk = 0
                Dim vn As Object
                vn = db.RicTabN(Tabe, "NotaVar", "Articolo", RsArt.Field("Articolo").Value)
                VerficaSeFatturaPagataNuovo(RsArt.Field("Articolo").Value, vn, db, ImpoPagatoArr, AbbuoniOk, False)
                If ImpoPagatoArr = AbbuoniOk Then GoTo Succ
            End If
            ' Ti is read before the date split because both branches apply the same sign rules.
            Dim Ti As String = RsArt.Field("Tiporiva").Value
            If RsArt.Field("dt").Value < DaData.Value Then
                ' As in the due-date reader, earlier rows count only in date-first order.
                If OptPerDataNome.Checked Then
                    Dim Importo As Decimal = RsArt.Field("IMPORTO").Value
                    Dim ImportoOk As Decimal = RsArt.Field("sommadiImportoPAGATO").Value + RsArt.Field("sommadiARROT").Value
                    ' NotaVar "1" and Tiporiva "03" or "05" each flip the sign, so a row meeting
                    ' both stays positive. Example: IMPORTO 200 and paid 50 + rounding 10 becomes
                    ' -200/-60 after NotaVar, then 200/60 after Ti "05".
                    If RsArt.Field("NotaVar").Value = "1" Then
                        Importo = Decimal.Multiply(Importo, Decimal.MinusOne)
                        ImportoOk = Decimal.Multiply(ImportoOk, Decimal.MinusOne)
                    End If
                    If Ti = "03" Or Ti = "05" Then
                        Importo = Decimal.Multiply(Importo, Decimal.MinusOne)
                        ImportoOk = Decimal.Multiply(ImportoOk, Decimal.MinusOne)
                    End If
                    TotImpoPre += Importo
                    TotImpoOkPre += ImportoOk
                End If
            Else
                If PrecPrecedenti Then
                    If TotImpoPre <> 0 Or TotImpoOkPre <> 0 Then
                        If SuGriglia = False Then
                            St.NuovaRiga()
                            St.StCampo("CauDescr", "periodo precedente")
                            St.StCampo("Importo", TotImpoPre)
                            St.StCampo("Pagato", TotImpoOkPre)
                            St.StCampo("DaPagare", TotImpoPre - TotImpoOkPre)
                            St.FineRiga()
                        End If
                        If SuGriglia Then
                            RsTmpGr.AddNew()
                            RsTmpGr.Field("CauDescr").Value = "               periodo precedente"
                            RsTmpGr.Field("IMPORTO").Value = TotImpoPre
                            RsTmpGr.Field("PAGATO").Value = TotImpoOkPre
                            RsTmpGr.Field("DAPAGARE").Value = TotImpoPre - TotImpoOkPre
                            RsTmpGr.Update()
                        End If
                    End If
                End If
                PrecPrecedenti = False
                ' Here ImportoOk already includes rounding, so DaPagare below is simply Importo -
                ' ImportoOk; the due-date reader keeps the two apart.
                Dim Importo As Decimal = RsArt.Field("IMPORTO").Value
                Dim ImportoOk As Decimal = RsArt.Field("sommadiImportoPAGATO").Value + RsArt.Field("sommadiARROT").Value
                Dim ImportoArrot As Decimal = RsArt.Field("sommadiARROT").Value
                If RsArt.Field("NotaVar").Value = "1" Then
                    Importo = Decimal.Multiply(Importo, Decimal.MinusOne)
                    ImportoOk = Decimal.Multiply(ImportoOk, Decimal.MinusOne)
                    ImportoArrot = Decimal.Multiply(ImportoArrot, Decimal.MinusOne)
                End If
                If Ti = "03" Or Ti = "05" Then
                    Importo = Decimal.Multiply(Importo, Decimal.MinusOne)
                    ImportoOk = Decimal.Multiply(ImportoOk, Decimal.MinusOne)
                    ImportoArrot = Decimal.Multiply(ImportoArrot, Decimal.MinusOne)
                End If
                TotImpo += Importo
                TotImpoOk += ImportoOk
                Dim RagSoc1, Ragsoc2, CausDescr As String
                ' The name comes from descrizione1 here, while the due-date reader uses ragsoc1;
                ' no IBAN line is added in this section.
                RagSoc1 = db.RicTabN("anagrafiche", "descrizione1", "cfp", RsArt.Field("cfp").Value, "cod", RsArt.Field("Conto").Value)
                Ragsoc2 = db.RicTabN("anagrafiche", "ragsoc2", "cfp", RsArt.Field("cfp").Value, "cod", RsArt.Field("Conto").Value)
                If Ragsoc2 <> "" Then RagSoc1 &= " " & Ragsoc2
                ' The cause description comes from a CausaliArt lookup, not from a column of the
                ' query as in the due-date reader.
                CausDescr = RsArt.Field("CausaleArt").Value + db.RicTabN("CausaliArt", "descrizione", "Cod", RsArt.Field("CausaleArt").Value)

                Dim N_e_Data3 As String
                N_e_Data3 = N_e_DT_Doc3(RsArt)
                If N_e_Data3 <> "" Then CausDescr &= vbCrLf & N_e_Data3
                If RsArt.Field("Descrizione").Value <> "" Then
                    CausDescr = CausDescr + vbCrLf + RsArt.Field("Descrizione").Value
                End If
                CausDescr = RagSoc1 & vbCrLf & CausDescr
                If SuGriglia = False Then

                    St.NuovaRiga()
                    St.StCampo("Nprot", RsArt.Field("NPROT").Value)
                    St.StCampo("Est", RsArt.Field("EST").Value)
                    If RsArt.Field("RIVA").Value <> "" Then St.StCampo("riva", RsArt.Field("RIVA").Value) Else St.StCampo("riva", "NI")
                    St.StCampo("DataReg", Ge.DtToString(RsArt.Field("Dt").Value))
                    St.StCampo("caudescr", RsArt.Field("conto").Value + " " + CausDescr)
                    ' Tipo is fixed to "NoScad" for every line of this section, in both outputs.
                    St.StCampo("tipo", "NoScad")
                    St.StCampo("Importo", Importo)
                    St.StCampo("Pagato", ImportoOk)
                    St.StCampo("DaPagare", Importo - ImportoOk)
                    If RsArt.Field("SALDO").Value = True Then St.StCampo("Saldo", "X") Else St.StCampo("Saldo", "")
                    St.StCampo("CFP", RsArt.Field("CFP").Value)
                    St.StCampo("CONTO", RsArt.Field("CONTO").Value)
                    St.FineRiga()
                End If
                If SuGriglia Then
                    RsTmpGr.AddNew()
                    RsTmpGr.Field("NProt").Value = RsArt.Field("NProt").Value
                    RsTmpGr.Field("Est").Value = RsArt.Field("est").Value
                    RsTmpGr.Field("dt").Value = RsArt.Field("Dt").Value.date
                    RsTmpGr.Field("caudescr").Value = Mid(CausDescr, 1, 255)
                    RsTmpGr.Field("tipo").Value = "NoScad"
                    RsTmpGr.Field("IMPORTO").Value = Importo
                    RsTmpGr.Field("PAGATO").Value = ImportoOk
                    RsTmpGr.Field("DAPAGARE").Value = Importo - ImportoOk
                    RsTmpGr.Field("saldo").Value = RsArt.Field("SALDO").Value
                    If RsArt.Field("riva").Value <> "" Then
                        RsTmpGr.Field("riva").Value = RsArt.Field("riva").Value
                    Else
                        RsTmpGr.Field("riva").Value = "NI"
                    End If
                    RsTmpGr.Field("CONTO").Value = RsArt.Field("CONTO").Value
                    RsTmpGr.Field("nreg").Value = RsArt.Field("ARTicolo").Value
                    RsTmpGr.Update()
                End If
            End If
Succ:

            RsArt.MoveNext()
        Loop
        RsArt.Dispose()

        ' As with due dates, no total is written unless at least one invoice falls on or after
        ' DaData.
        If PrecPrecedenti = False Then
            If SuGriglia = False Then
                St.NuovaRiga()
                St.StCampo("caudescr", "totale fatture non scadenziate")
                St.StCampo("Importo", TotImpo + TotImpoPre)
                St.StCampo("Pagato", TotImpoOk + TotImpoOkPre)
                St.StCampo("DaPagare", (TotImpo + TotImpoPre) - (TotImpoOk + TotImpoOkPre))
                St.FineRiga()
            End If
            If SuGriglia Then
                RsTmpGr.AddNew()
                RsTmpGr.Field("CauDescr").Value = "     totale fatture non scadenziate"
                RsTmpGr.Field("IMPORTO").Value = TotImpo + TotImpoPre
                RsTmpGr.Field("PAGATO").Value = TotImpoOk + TotImpoOkPre
                RsTmpGr.Field("DAPAGARE").Value = (TotImpo + TotImpoPre) - (TotImpoOk + TotImpoOkPre)
                RsTmpGr.Field("AspRiga").Value = 3
                RsTmpGr.Update()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lists advance movements across the account range, with no date or payment-type filter, and
    ''' ends with their total. Each line shows only a paid amount.
    ''' </summary>
    Private Sub LeggeAnticipi(ByVal RsTmpGr As Recordset, ByVal St As Mpu)
        Dim RsMovi As New Recordset
        Dim TotAnticipiAvere As Decimal
        TotAnticipiAvere = 0
        Dim PrecNessunRecord As Boolean = True
        Dim ss As String
        ' The inner join with Pagamenti keeps only movements that have a payment row with the same
        ' Posi and Articolo. The left join with Articoli keeps movements without an article and
        ' leaves the document columns empty.
        ss = "Select Pagamenti.ArticoloFattPagata As Expr3,Articoli.dt, Articoli.nprot, Articoli.est,  Articoli.riva, Articoli.causaleart,   Movimenti.* "
        ss += "From Movimenti INNER Join "
        ss += "Pagamenti ON Movimenti.Posi = Pagamenti.Posi And Movimenti.Articolo = Pagamenti.Articolo LEFT OUTER Join "
        ss += "Articoli ON Movimenti.Articolo = Articoli.Articolo "
        ' Movements flagged Ant and not AntFatt are selected, matching the "not yet assigned to
        ' invoices" total label.
        ss += " where " & Ge.Cw("Movimenti.Ant", "=", True)
        ss += " AND " & Ge.Cw("Movimenti.AntFatt", "=", False)
        ss += " and " & Ge.Cw("Movimenti.cfp", "=", CFP.Value)
        If AaConto.Value = "" Then
            ss += " And " & Ge.Cw("Movimenti.Conto", "=", DaConto.Value)
        Else
            ss += " And " & Ge.Cw("Movimenti.Conto", ">=", DaConto.Value) + " And " + Ge.Cw("Movimenti.Conto", "<=", AaConto.Value)
        End If
        ' Both ordering options sort by Dt alone, so name order does not change this section.
        If OptPerDataNome.Checked Then
            ss = ss & " Order by Dt"
        End If
        If OptPerNomeData.Checked Then
            ss = ss & " Order by Dt"
        End If
        RsMovi.Open(db, ss, False, , , , False, , 30)
        Do While Not RsMovi.NoMatch
            ' Cleared on the first row; the total below is written only when at least one advance
            ' was found.
            PrecNessunRecord = False
            ' Example: impodare 0 and impoavere 300 give -300, which is shown as Pagato and added
            ' to TotAnticipiAvere.
            Dim Impo As Decimal = RsMovi.Field("impodare").Value - RsMovi.Field("impoavere").Value
            TotAnticipiAvere += Impo
            Dim CausDescr As String
            ' The by-date list has no account headers, so the account name is put on the first
            ' description line.
            CausDescr = db.RicTabN("Anagrafiche", "ragsoc1", "cfp", RsMovi.Field("cfp").Value, "cod", RsMovi.Field("conto").Value)
            CausDescr = CausDescr + vbCrLf + RsMovi.Field("causaleart").Value + " " + db.RicTabN("CausaliArt", "descrizione", "Cod", RsMovi.Field("causaleart").Value)
            If SuGriglia = False Then
                St.NuovaRiga()
                St.StCampo("Nprot", RsMovi.Field("NPROT").Value)
                St.StCampo("Est", RsMovi.Field("EST").Value)
                If RsMovi.Field("RIVA").Value <> "" Then St.StCampo("riva", RsMovi.Field("RIVA").Value) Else St.StCampo("riva", "NI")
                St.StCampo("DataReg", Ge.DtToString(RsMovi.Field("Dt").Value))
                St.StCampo("caudescr", RsMovi.Field("conto").Value + " " + CausDescr)
                St.StCampo("tipo", "Anticipo")
                St.StCampo("Pagato", Impo)
                St.StCampo("CFP", RsMovi.Field("CFP").Value)
                St.StCampo("CONTO", RsMovi.Field("CONTO").Value)
                St.FineRiga()
            End If
            If SuGriglia Then
                RsTmpGr.AddNew()
                RsTmpGr.Field("NProt").Value = RsMovi.Field("NProt").Value
                RsTmpGr.Field("Est").Value = RsMovi.Field("est").Value
                RsTmpGr.Field("dt").Value = RsMovi.Field("Dt").Value.date
                RsTmpGr.Field("caudescr").Value = CausDescr
                RsTmpGr.Field("tipo").Value = "Anticipo"
                ' Importo and DaPagare are set to 0 so advance rows never add to the invoice
                ' columns in the grid.
                RsTmpGr.Field("IMPORTO").Value = 0
                RsTmpGr.Field("PAGATO").Value = Impo
                RsTmpGr.Field("DAPAGARE").Value = 0
                RsTmpGr.Field("Cfp").Value = RsMovi.Field("cfp").Value
                RsTmpGr.Field("CONTO").Value = RsMovi.Field("CONTO").Value
                RsTmpGr.Field("nreg").Value = RsMovi.Field("articolo").Value
                If RsMovi.Field("riva").Value <> "" Then
                    RsTmpGr.Field("riva").Value = RsMovi.Field("riva").Value
                Else
                    RsTmpGr.Field("riva").Value = "NI"
                End If
                ' nreg is written twice from the same article column; the second write leaves the
                ' value unchanged.
                RsTmpGr.Field("nreg").Value = RsMovi.Field("ARTicolo").Value
                RsTmpGr.Update()
            End If
            RsMovi.MoveNext()
        Loop
        RsMovi.Dispose()
        If PrecNessunRecord = False Then
            If SuGriglia = False Then
                St.NuovaRiga()
                St.StCampo("caudescr", "totale anticipi non ancora attribuiti a fatture")
                St.StCampo("Pagato", TotAnticipiAvere)
                St.FineRiga()
            End If
            If SuGriglia Then
                RsTmpGr.AddNew()
                RsTmpGr.Field("CauDescr").Value = "totale anticipi non ancora attribuiti a fatture"
                RsTmpGr.Field("PAGATO").Value = TotAnticipiAvere
                RsTmpGr.Field("AspRiga").Value = 3
                RsTmpGr.Update()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the by-account grid the same way as the by-date one, but fills it through
    ''' LeggeAnagrafiche and reads it through the zTmpGrScadenzePerConto view.
    ''' </summary>
    Private Sub pVisualizzaScadPerConto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pVisualizzaScadPerConto.Click


        SuGriglia = True
        Dim St As New Mpu
        Cursor = Cursors.WaitCursor

        Dim RsTmpGr As New Recordset
        db.Execute("Truncate Table TmpGrScadenzePerConto", True)
        CreaTabellaLocale(db, "#TmpGrScadenzePerConto")
        RsTmpGr.Open(db, "select * from #TmpGrScadenzePerConto where 1=0", False, , , , , , 30)
        SuGriglia = True
        ' LeggeAnagrafiche calls the per-account readers for every account in range; each writes
        ' to the "#" table opened above.
        LeggeAnagrafiche(RsTmpGr, St)
        RsTmpGr.Dispose()
        Cursor = Cursors.Default
        Dim T As String = "Scadenze"
        If SoloTipoScad.Value <> "" Then
            T = T + " " + SoloTipoScad.Value + " " + db.RicTabN("TipiPagamento", "descrizione", "cod", SoloTipoScad.Value)
        End If
        If CFP.Value = "C" Then
            T += " Clienti"
        End If
        If CFP.Value = "F" Then
            T += " Fornitori"
        End If
        If AaConto.Value = "" Then
            T = T + CFP.Value + " " + DaConto.Value + " " + db.RicTabN("anagrafiche", "descrizione1", "cfp", CFP.Value, "cod", DaConto.Value)
        Else
            T = T + CFP.Value + " da " + DaConto.Value + " a " + AaConto.Value
        End If
        T = T + " da data scadenza " + DaData.Value + " a data scadenza " + AaData.Value
        Call ApreVisGriglia(T)
        VisGriglia.GrigliaMov.Db = db
        VisGriglia.TabellaPerAprireConDoppioClick.Text = "#TmpGrScadenzePerConto"
        Dim ss As String = EstraeStringaSqlDaVista(db, "zTmpGrScadenzePerConto")
        ' Every occurrence of the permanent table name in the view's SQL is replaced by the "#"
        ' name, so the grid reads the rows just written for this session.
        ss = ss.Replace("TmpGrScadenzePerConto", "#TmpGrScadenzePerConto")
        VisGriglia.GrigliaMov.ZRecordSource = ss
        VisGriglia.GrigliaMov.zValoreIniziale = Nothing
        VisGriglia.Label1.Text = "doppio click per aprire le registrazioni"
        VisGriglia.GrigliaMov.McRefresh1()
        VisGriglia.GrigliaMov.Visible = True


    End Sub


    ''' <summary>
    ''' Prints the by-account report with the StScadxConto layout, using the same heading text as
    ''' the by-date print, and runs LeggeAnagrafiche in print mode.
    ''' </summary>
    Private Sub pStampaScadPerConto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pStampaScadPerConto.Click

        SuGriglia = False
        ' Not opened: print mode never writes to RsTmpGr.
        Dim RsTmpGr As New Recordset
        db.Execute("Truncate Table TmpGrScadenzePerConto", True)
        Dim Mpu As New Mpu
        Cursor = Cursors.WaitCursor
        pStampaScadPerConto.Enabled = False
        ' Unlike the by-date print, SaltoPag.Value is passed as an extra Apri argument.
        Mpu.Apri(DbDitta, "StScadxConto", "base", , 1, Me.Text, , , , SaltoPag.Value)
        Dim Ff As String = String.Empty
        Ff = Ff + vbCrLf + "da data scadenza " + DaData.Value.DATE + " a data scadenza " + AaData.Value.DATE
        If SoloTipoScad.Value <> "" Then
            Ff = Ff + vbLf + " solo " + SoloTipoScad.Value + " " + db.RicTabN("TipiPagamento", "descrizione", "cod", SoloTipoScad.Value)
        End If
        Mpu.NuovaRiga()
        IntestaFoglio2(db, Mpu, Me.Text, Ff, , , "Pag.")
        ' Runs between the heading row and the closing FineRiga/FineStampa, so all account blocks
        ' fall inside this print job.
        LeggeAnagrafiche(RsTmpGr, Mpu)
        Cursor = Cursors.Default
        pStampaScadPerConto.Enabled = True
        Mpu.FineRiga()
        Mpu.FineStampa()
    End Sub

    ''' <summary>
    ''' Selects the accounts of the current category in the chosen range, ordered by code. For each
    ''' one it runs the due-date, invoice and advance readers in that order, each writing its own
    ''' account header only when it has lines to show.
    ''' </summary>
    Private Sub LeggeAnagrafiche(ByVal RsTmpGr As Recordset, ByVal StX As Mpu)
        Dim ss As String
        ss = "select Cod,Descrizione1,CFP from anagrafiche Where " & Ge.Cw("cfp", "=", CFP.Value)
        If AaConto.Value = "" Then
            ss += " And " & Ge.Cw("COD", "=", DaConto.Value)
        Else
            ss += " And " & Ge.Cw("COD", ">=", DaConto.Value) + " And " + Ge.Cw("COD", "<=", AaConto.Value)
        End If
        ' The CFP check keeps a value left in the hidden summary-account field from filtering "P"
        ' accounts.
        If CFP.Value <> "P" And SoloContoRiep.Value <> "" Then
            ss += " And " & Ge.Cw("conto", "=", SoloContoRiep.Value)
        End If
        ss += " order by cod"
        Dim RsAnagrafiche As New Recordset
        RsAnagrafiche.Open(db, ss, False, , , , True, , 30)
        Do While Not RsAnagrafiche.NoMatch
            ' The Decimal balances these functions return are discarded here.
            If OptTutto.Checked Or OptSoloScadenze.Checked Then LeggeScadPerConto(RsAnagrafiche, RsTmpGr, StX)
            If OptTutto.Checked Or OptSoloFattNoScad.Checked Then LeggeFatturePerConto(RsAnagrafiche, RsTmpGr, StX)
            LeggeAnticipiPerConto(RsAnagrafiche, RsTmpGr, StX)
            RsAnagrafiche.MoveNext()
        Loop
        RsAnagrafiche.Dispose()
    End Sub

    ''' <summary>
    ''' Per-account version of the due-date list. It returns the account's net balance (amounts
    ''' minus paid and rounding, including earlier rows) and writes the header, lines and total only
    ''' when a row falls on or after DaData.
    ''' </summary>
    Private Function LeggeScadPerConto(ByVal rsAnagrafiche As Recordset, ByVal RsTmpGr As Recordset, ByVal St As Mpu) As Decimal
        Cursor = Cursors.WaitCursor
        Dim ss As String
        Dim TotImpo, TotImpoOk, TotImpoPre, TotImpoOkPre As Decimal
        Dim Importo, ImportoOk, ImportoArrot As Decimal 'imroto, pagato,abbuoni
        Dim RsScad As New Recordset
        Dim Caudescr As String
        ss = "select * from Q_StScad "
        ss += " where " & Ge.Cw("DataScad", "<=", AaData.Value)
        ' The account comes from the current RsAnagrafiche row; AaConto and DaConto play no part
        ' here.
        ss += " and " & Ge.Cw("cfp", "=", CFP.Value) _
        & " and " & Ge.Cw("conto", rsAnagrafiche.Field("cod").Value)
        If SoloTipoScad.Value <> "" Then
            ss += " and " & Ge.Cw("TipoScadenza", SoloTipoScad.Value)
        End If
        If AnchePagate.Value = False Then
            ss += " and " + Ge.Cw("saldo", "=", False)
        End If
        ' Fixed date order, so all rows before DaData come first and are always folded into the
        ' previous-period totals, whatever the ordering option.
        ss = ss & " Order by DataScad,NPROT,posi"
        RsScad.Open(db, ss, False, , , , True, , 30)
        Dim PrecPrecedenti As Boolean = True
        Do While RsScad.NoMatch = False
            If RsScad.Field("TipoRiva").Value = "04" Then GoTo Succ
            If AnchePagate.Value = False Then
                Dim ImpoPagatoArr, AbbuoniOk As Decimal
                ImpoPagatoArr = 0
                AbbuoniOk = 0
                Dim vn As Object
                vn = db.RicTabN(Tabe, "NotaVar", "Articolo", RsScad.Field("NART").Value)
                VerficaSeFatturaPagataNuovo(RsScad.Field("NART").Value, vn, db, ImpoPagatoArr, AbbuoniOk, False)
                If ImpoPagatoArr = AbbuoniOk Then GoTo Succ
            End If
            ' Segno is reassigned on every row, so a -1 left from a passive row never carries over to
            ' the next one.
            Dim Segno As Integer
            Segno = 1
            If RsScad.Field("AP").Value = "P" Then Segno = -1
            Importo = RsScad.Field("IMPORTO").Value * Segno
            ImportoOk = RsScad.Field("sommadiImportoPAGATO").Value * Segno '(si ripete)
            ImportoArrot = RsScad.Field("sommadiARROT").Value * Segno
            If RsScad.Field("datascad").Value < DaData.Value Then
                TotImpoPre += Importo
                TotImpoOkPre += ImportoOk + ImportoArrot
            Else
                ' The account header is written lazily, so an account whose rows are all before
                ' DaData gets no block, although its earlier amounts still count in the return
                ' value.
                If PrecPrecedenti Then
                    If SuGriglia = False Then
                        St.NuovaRiga()
                    End If
                    ' In print mode the NuovaRiga just above opens the row that IntestaConto fills
                    ' with the account fields.
                    IntestaConto(rsAnagrafiche, RsTmpGr, St)
                    If TotImpoPre <> 0 Or TotImpoOkPre <> 0 Then
                        If SuGriglia = False Then
                            St.NuovaRiga()
                            ' The print layout gets the previous-period label in descrizioneart,
                            ' while the by-date print uses CauDescr.
                            St.StCampo("descrizioneart", "periodo precedente")
                            St.StCampo("Importo", TotImpoPre)
                            St.StCampo("Pagato", TotImpoOkPre)
                            St.StCampo("DaPagare", TotImpoPre - TotImpoOkPre)
                            St.FineRiga()
                        End If
                        If SuGriglia Then
                            RsTmpGr.AddNew()
                            RsTmpGr.Field("CauDescr").Value = "               periodo precedente"
                            RsTmpGr.Field("IMPORTO").Value = TotImpoPre
                            RsTmpGr.Field("PAGATO").Value = TotImpoOkPre
                            RsTmpGr.Field("DAPAGARE").Value = TotImpoPre - TotImpoOkPre
                            RsTmpGr.Update()
                        End If
                    End If
                End If
                PrecPrecedenti = False
                TotImpo += Importo
                TotImpoOk += ImportoOk + ImportoArrot

                Caudescr = RsScad.Field("CausaleArt").Value + RsScad.Field("DescrizioneCausale").Value
                Dim N_e_Data3 As String = N_e_DT_Doc3(RsScad)
                If N_e_Data3 <> "" Then Caudescr &= vbCrLf & N_e_Data3
                If RsScad.Field("DescrizioneArt").Value <> "" Then Caudescr = Caudescr + vbCrLf + RsScad.Field("DescrizioneArt").Value
                If SuGriglia = False Then

                    St.NuovaRiga()
                    St.StCampo("Nprot", RsScad.Field("NPROT").Value)
                    St.StCampo("Est", RsScad.Field("EST").Value)
                    If RsScad.Field("RIVA").Value <> "" Then St.StCampo("riva", RsScad.Field("RIVA").Value) Else St.StCampo("riva", "NI")
                    St.StCampo("DataReg", Ge.DtToString(RsScad.Field("Dt").Value))
                    ' In print mode the due-date note is appended to the description; the grid
                    ' keeps it in its own Descrscadenza column instead.
                    If RsScad.Field("DescrScadenza").Value <> "" Then Caudescr = Caudescr + vbCrLf + RsScad.Field("DescrScadenza").Value
                    St.StCampo("caudescr", Caudescr)
                    St.StCampo("DataScad", Ge.DtToString(RsScad.Field("DATASCAD").Value))
                    St.StCampo("tipo", RsScad.Field("DescrTipoScadenza").Value)
                    St.StCampo("Importo", Importo)
                    St.StCampo("Pagato", ImportoOk)
                    St.StCampo("DaPagare", Importo - (ImportoOk + ImportoArrot))
                    If RsScad.Field("SALDO").Value = True Then St.StCampo("Saldo", "X") Else St.StCampo("Saldo", "")
                    St.StCampo("AP", RsScad.Field("AP").Value.ToString())
                    St.FineRiga()
                End If
                If SuGriglia Then
                    RsTmpGr.AddNew()
                    RsTmpGr.Field("NProt").Value = RsScad.Field("NProt").Value
                    RsTmpGr.Field("Est").Value = RsScad.Field("est").Value
                    RsTmpGr.Field("dt").Value = RsScad.Field("Dt").Value.date
                    RsTmpGr.Field("caudescr").Value = Mid(Caudescr, 1, 255)
                    RsTmpGr.Field("datascad").Value = RsScad.Field("datascad").Value.date
                    RsTmpGr.Field("Descrscadenza").Value = RsScad.Field("DescrScadenza").Value
                    RsTmpGr.Field("A/P").Value = RsScad.Field("AP").Value.ToString
                    RsTmpGr.Field("tipo").Value = RsScad.Field("DescrTipoScadenza").Value
                    RsTmpGr.Field("IMPORTO").Value = Importo
                    RsTmpGr.Field("PAGATO").Value = ImportoOk
                    RsTmpGr.Field("DAPAGARE").Value = Importo - (ImportoOk + ImportoArrot)
                    RsTmpGr.Field("saldo").Value = RsScad.Field("SALDO").Value
                    If RsScad.Field("riva").Value <> "" Then
                        RsTmpGr.Field("riva").Value = RsScad.Field("riva").Value
                    Else
                        RsTmpGr.Field("riva").Value = "NI"
                    End If
                    RsTmpGr.Field("nreg").Value = RsScad.Field("NART").Value
                    RsTmpGr.Update()
                End If
            End If
Succ:
            RsScad.MoveNext()
        Loop
        ' The print total sets the Tot* fields and closes with FineRiga without a NuovaRiga of its
        ' own, unlike the by-date totals.
        If PrecPrecedenti = False Then
            If SuGriglia = False Then
                St.StCampo("Totdescrizione", "totale scadenze al " + AaData.Value.date)
                St.StCampo("TotImporto", TotImpo + TotImpoPre)
                St.StCampo("TotPagato", TotImpoOk + TotImpoOkPre)
                St.StCampo("TotDaPagare", (TotImpo + TotImpoPre) - (TotImpoOk + TotImpoOkPre))
                St.FineRiga()
            End If
            If SuGriglia Then
                RsTmpGr.AddNew()
                ' In the grid the total label goes into DescrScadenza rather than CauDescr.
                RsTmpGr.Field("DescrScadenza").Value = "               totale scadenze"
                RsTmpGr.Field("IMPORTO").Value = TotImpo + TotImpoPre
                RsTmpGr.Field("PAGATO").Value = TotImpoOk + TotImpoOkPre
                RsTmpGr.Field("DAPAGARE").Value = (TotImpo + TotImpoPre) - (TotImpoOk + TotImpoOkPre)
                RsTmpGr.Field("AspRiga").Value = 3
                RsTmpGr.Update()
            End If
        End If
        RsScad.Dispose()
        ' Example: TotImpo 150, TotImpoPre 100, TotImpoOk 120 (paid plus rounding), TotImpoOkPre
        ' 30 gives (150 + 100) - (120 + 30) = 100.
        Return (TotImpo + TotImpoPre) - (TotImpoOk + TotImpoOkPre)
    End Function

    ''' <summary>
    ''' Per-account version of the invoice list with the same lazy header, previous-period folding
    ''' and return value as LeggeScadPerConto. Signs come from NotaVar and Tiporiva.
    ''' </summary>
    Private Function LeggeFatturePerConto(ByVal rsAnagrafiche As Recordset, ByVal RsTmpGr As Recordset, ByVal St As Mpu) As Decimal
        Cursor = Cursors.WaitCursor
        Dim ss As String
        Dim TotImpo, TotImpoOk, TotImpoPre, TotImpoOkPre As Decimal
        Dim RsArt As New Recordset
        ss = "select * from Q_StFattureDaPagare "
        ss += " where " & Ge.Cw("Dt", "<=", AaData.Value)
        ss += " and " & Ge.Cw("cfp", "=", CFP.Value) _
        & " and " & Ge.Cw("conto", rsAnagrafiche.Field("cod").Value)
        If AnchePagate.Value = False Then
            ' Keeps NULL SALDO rows as well as unsettled ones, as in the by-date invoice query.
            ss += " and ( SALDO IS NULL OR " + Ge.Cw("saldo", "=", False) + ")"
        End If
        ss = ss & " Order by Dt,NPROT"
        RsArt.Open(db, ss, False, , , , True, , 30)
        Dim PrecPrecedenti As Boolean = True
        Do While RsArt.NoMatch = False
            If RsArt.Field("Tiporiva").Value = "04" Then GoTo Succ
            If AnchePagate.Value = False Then
                Dim ImpoPagatoArr, AbbuoniOk As Decimal
                ImpoPagatoArr = 0
                AbbuoniOk = 0
                Dim vn As Object
                vn = db.RicTabN(Tabe, "NotaVar", "Articolo", RsArt.Field("Articolo").Value)
                VerficaSeFatturaPagataNuovo(RsArt.Field("Articolo").Value, vn, db, ImpoPagatoArr, AbbuoniOk, False)

                If ImpoPagatoArr = AbbuoniOk Then GoTo Succ
            End If
            Dim Ti As String = RsArt.Field("Tiporiva").Value
            ' Rows before DaData are always folded here because the query is fixed in Dt order.
            If RsArt.Field("dt").Value < DaData.Value Then
                Dim Importo As Decimal = RsArt.Field("IMPORTO").Value
                Dim ImportoOk As Decimal = RsArt.Field("sommadiImportoPAGATO").Value + RsArt.Field("sommadiARROT").Value
                If RsArt.Field("NotaVar").Value = "1" Then
                    Importo = Decimal.Multiply(Importo, Decimal.MinusOne)
                    ImportoOk = Decimal.Multiply(ImportoOk, Decimal.MinusOne)
                End If
                If Ti = "03" Or Ti = "05" Then
                    Importo = Decimal.Multiply(Importo, Decimal.MinusOne)
                    ImportoOk = Decimal.Multiply(ImportoOk, Decimal.MinusOne)
                End If
                TotImpoPre += Importo
                TotImpoOkPre += ImportoOk
            Else
                ' The header is written by this reader independently, so an account with both due
                ' dates and invoices from DaData on gets a header before each section.
                If PrecPrecedenti Then
                    If SuGriglia = False Then
                        St.NuovaRiga()
                    End If
                    IntestaConto(rsAnagrafiche, RsTmpGr, St)
                    If TotImpoPre <> 0 Or TotImpoOkPre <> 0 Then
                        If SuGriglia = False Then
                            St.NuovaRiga()
                            St.StCampo("descrizioneart", "periodo precedente")
                            St.StCampo("Importo", TotImpoPre)
                            St.StCampo("Pagato", TotImpoOkPre)
                            St.StCampo("DaPagare", TotImpoPre - TotImpoOkPre)
                            St.FineRiga()
                        End If
                        If SuGriglia Then
                            RsTmpGr.AddNew()
                            RsTmpGr.Field("CauDescr").Value = "               periodo precedente"
                            RsTmpGr.Field("IMPORTO").Value = TotImpoPre
                            RsTmpGr.Field("PAGATO").Value = TotImpoOkPre
                            RsTmpGr.Field("DAPAGARE").Value = TotImpoPre - TotImpoOkPre
                            RsTmpGr.Update()
                        End If
                    End If
                End If
                PrecPrecedenti = False
                Dim Importo As Decimal = RsArt.Field("IMPORTO").Value
                Dim ImportoOk As Decimal = RsArt.Field("sommadiImportoPAGATO").Value + RsArt.Field("sommadiARROT").Value
                ' Same double sign flip as in LeggeFattPerData: NotaVar "1" and Ti "03"/"05"
                ' cancel each other out.
                If RsArt.Field("NotaVar").Value = "1" Then
                    Importo = Decimal.Multiply(Importo, Decimal.MinusOne)
                    ImportoOk = Decimal.Multiply(ImportoOk, Decimal.MinusOne)
                End If
                If Ti = "03" Or Ti = "05" Then
                    Importo = Decimal.Multiply(Importo, Decimal.MinusOne)
                    ImportoOk = Decimal.Multiply(ImportoOk, Decimal.MinusOne)
                End If
                TotImpo += Importo
                TotImpoOk += ImportoOk
                Dim CausDescr As String
                ' In this view the account name comes from the header, so the description starts
                ' with the cause.
                CausDescr = RsArt.Field("CausaleArt").Value + db.RicTabN("CausaliArt", "descrizione", "Cod", RsArt.Field("CausaleArt").Value)

                Dim N_e_Data3 As String
                N_e_Data3 = N_e_DT_Doc3(RsArt)
                If N_e_Data3 <> "" Then CausDescr &= vbCrLf & N_e_Data3
                If RsArt.Field("Descrizione").Value <> "" Then CausDescr = CausDescr + vbCrLf + RsArt.Field("Descrizione").Value
                If SuGriglia = False Then

                    St.NuovaRiga()
                    St.StCampo("Nprot", RsArt.Field("NPROT").Value)
                    St.StCampo("Est", RsArt.Field("EST").Value)
                    If RsArt.Field("RIVA").Value <> "" Then St.StCampo("riva", RsArt.Field("RIVA").Value) Else St.StCampo("riva", "NI")
                    St.StCampo("DataReg", Ge.DtToString(RsArt.Field("Dt").Value))
                    St.StCampo("caudescr", CausDescr)
                    St.StCampo("tipo", "NoScad")
                    St.StCampo("Importo", Importo)
                    St.StCampo("Pagato", ImportoOk)
                    ' ImportoOk already includes rounding, so to-pay is Importo - ImportoOk.
                    St.StCampo("DaPagare", Importo - ImportoOk)
                    If RsArt.Field("SALDO").Value = True Then St.StCampo("Saldo", "X") Else St.StCampo("Saldo", "")
                    St.FineRiga()
                End If
                If SuGriglia Then
                    RsTmpGr.AddNew()
                    RsTmpGr.Field("NProt").Value = RsArt.Field("NProt").Value
                    RsTmpGr.Field("Est").Value = RsArt.Field("est").Value
                    RsTmpGr.Field("dt").Value = RsArt.Field("Dt").Value.date
                    RsTmpGr.Field("caudescr").Value = Mid(CausDescr, 1, 255)
                    RsTmpGr.Field("tipo").Value = "NoScad"
                    RsTmpGr.Field("IMPORTO").Value = Importo
                    RsTmpGr.Field("PAGATO").Value = ImportoOk
                    RsTmpGr.Field("DAPAGARE").Value = Importo - ImportoOk
                    RsTmpGr.Field("saldo").Value = RsArt.Field("SALDO").Value
                    RsTmpGr.Field("nreg").Value = RsArt.Field("ARTicolo").Value
                    RsTmpGr.Update()
                End If
            End If
Succ:
            RsArt.MoveNext()
        Loop
        If PrecPrecedenti = False Then
            If SuGriglia = False Then
                St.StCampo("Totdescrizione", "totale fatture non scadenziate")
                St.StCampo("TotImporto", TotImpo + TotImpoPre)
                St.StCampo("TotPagato", TotImpoOk + TotImpoOkPre)
                St.StCampo("TotDaPagare", (TotImpo + TotImpoPre) - (TotImpoOk + TotImpoOkPre))
                St.FineRiga()
            End If
            If SuGriglia Then
                ' The grid total row sets only the amounts and AspRiga 3.
                RsTmpGr.AddNew()


                RsTmpGr.Field("IMPORTO").Value = TotImpo + TotImpoPre
                RsTmpGr.Field("PAGATO").Value = TotImpoOk + TotImpoOkPre
                RsTmpGr.Field("DAPAGARE").Value = (TotImpo + TotImpoPre) - (TotImpoOk + TotImpoOkPre)
                RsTmpGr.Field("AspRiga").Value = 3
                RsTmpGr.Update()
            End If
        End If
        RsArt.Dispose()
        ' Same formula as the due-date reader, with rounding already inside TotImpoOk and
        ' TotImpoOkPre.
        Return (TotImpo + TotImpoPre) - (TotImpoOk + TotImpoOkPre)
    End Function

    ''' <summary>
    ''' Per-account version of the advance list; it writes the account header before the first
    ''' advance found, then one line per movement and a total.
    ''' </summary>
    Private Sub LeggeAnticipiPerConto(ByVal rsAnagrafiche As Recordset, ByVal RsTmpGr As Recordset, ByVal St As Mpu)
        Dim RsMovi As New Recordset
        Dim TotAnticipiAvere As Decimal
        TotAnticipiAvere = 0
        Dim PrecNessunRecord As Boolean = True
        Dim ss As String
        ss = "Select Pagamenti.ArticoloFattPagata As Expr3,Articoli.dt, Articoli.nprot, Articoli.est,  Articoli.riva, Articoli.causaleart,   Movimenti.* "
        ss += "From Movimenti INNER Join "
        ss += "Pagamenti ON Movimenti.Posi = Pagamenti.Posi And Movimenti.Articolo = Pagamenti.Articolo LEFT OUTER Join "
        ss += "Articoli ON Movimenti.Articolo = Articoli.Articolo "
        ss += " where " & Ge.Cw("Movimenti.Ant", "=", True)
        ss += " AND " & Ge.Cw("Movimenti.AntFatt", "=", False)
        ss += " and " & Ge.Cw("Movimenti.cfp", "=", CFP.Value) _
        & " and " & Ge.Cw("Movimenti.conto", rsAnagrafiche.Field("cod").Value)
        ' Both options sort by Dt alone.
        If OptPerDataNome.Checked Then
            ss = ss & " Order by Dt"
        End If
        If OptPerNomeData.Checked Then
            ss = ss & " Order by Dt"
        End If
        RsMovi.Open(db, ss, False, , , , False, , 30)
        Do While Not RsMovi.NoMatch
            ' An account with advances but no due dates or invoices from DaData on still gets a
            ' header here, because this check does not depend on the date range.
            If PrecNessunRecord Then
                If SuGriglia = False Then
                    St.NuovaRiga()
                End If
                IntestaConto(rsAnagrafiche, RsTmpGr, St)
            End If
            PrecNessunRecord = False
            ' impodare minus impoavere, so an advance booked in avere comes out negative.
            Dim Impo As Decimal = RsMovi.Field("impodare").Value - RsMovi.Field("impoavere").Value
            TotAnticipiAvere += Impo
            Dim CausDescr As String
            ' No account name here, since the header written by IntestaConto already carries it.
            CausDescr = RsMovi.Field("causaleart").Value + " " + db.RicTabN("CausaliArt", "descrizione", "Cod", RsMovi.Field("causaleart").Value)
            If SuGriglia = False Then
                St.NuovaRiga()
                St.StCampo("Nprot", RsMovi.Field("NPROT").Value)
                St.StCampo("Est", RsMovi.Field("EST").Value)
                If RsMovi.Field("RIVA").Value <> "" Then St.StCampo("riva", RsMovi.Field("RIVA").Value) Else St.StCampo("riva", "NI")
                St.StCampo("DataReg", Ge.DtToString(RsMovi.Field("Dt").Value))
                St.StCampo("caudescr", CausDescr)
                St.StCampo("tipo", "Anticipo")
                St.StCampo("Pagato", Impo)
                St.StCampo("CFP", RsMovi.Field("CFP").Value)
                St.StCampo("CONTO", RsMovi.Field("CONTO").Value)
                St.FineRiga()
            End If
            If SuGriglia Then
                RsTmpGr.AddNew()
                RsTmpGr.Field("NProt").Value = RsMovi.Field("NProt").Value
                RsTmpGr.Field("Est").Value = RsMovi.Field("est").Value
                RsTmpGr.Field("dt").Value = RsMovi.Field("Dt").Value.date
                RsTmpGr.Field("caudescr").Value = CausDescr
                RsTmpGr.Field("tipo").Value = "Anticipo"
                RsTmpGr.Field("IMPORTO").Value = 0
                RsTmpGr.Field("PAGATO").Value = Impo
                RsTmpGr.Field("DAPAGARE").Value = 0
                RsTmpGr.Field("Cfp").Value = RsMovi.Field("cfp").Value
                RsTmpGr.Field("CONTO").Value = RsMovi.Field("CONTO").Value
                RsTmpGr.Field("nreg").Value = RsMovi.Field("articolo").Value
                If RsMovi.Field("riva").Value <> "" Then
                    RsTmpGr.Field("riva").Value = RsMovi.Field("riva").Value
                Else
                    RsTmpGr.Field("riva").Value = "NI"
                End If
                RsTmpGr.Field("nreg").Value = RsMovi.Field("ARTicolo").Value
                RsTmpGr.Update()
            End If
            RsMovi.MoveNext()
        Loop
        RsMovi.Dispose()
        If PrecNessunRecord = False Then
            If SuGriglia = False Then
                ' As in the other per-account totals, the Tot* fields are set without a NuovaRiga
                ' of their own before FineRiga.
                St.StCampo("Totdescrizione", "totale anticipi non ancora attribuiti a fatture")
                St.StCampo("TotPagato", TotAnticipiAvere)
                St.FineRiga()
            End If
            If SuGriglia Then
                RsTmpGr.AddNew()
                RsTmpGr.Field("CauDescr").Value = "totale anticipi non ancora attribuiti a fatture"
                RsTmpGr.Field("PAGATO").Value = TotAnticipiAvere
                RsTmpGr.Field("AspRiga").Value = 3
                RsTmpGr.Update()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the account header for the current RsAnagrafiche row. In print mode it fills fields
    ''' on the row the caller opened; in grid mode it adds its own row with AspRiga 2. The name
    ''' joins ragsoc1 and ragsoc2 looked up with the form's CFP.
    ''' </summary>
    Private Sub IntestaConto(ByVal RsAnagrafiche As Recordset, ByVal RsTmpGr As Recordset, ByVal st As Mpu)
        Dim RagSoc1, Ragsoc2 As String
        RagSoc1 = db.RicTabN("anagrafiche", "ragsoc1", "cfp", CFP.Value, "cod", RsAnagrafiche.Field("cod").Value)
        Ragsoc2 = db.RicTabN("anagrafiche", "ragsoc2", "cfp", CFP.Value, "cod", RsAnagrafiche.Field("cod").Value)
        If Ragsoc2 <> "" Then RagSoc1 &= " " & Ragsoc2
        ' Only the print header adds the IBAN; the grid header carries the name alone.
        If SuGriglia = False Then
            Dim IBan As String = db.RicTabN("anagrafiche", "iban", "cfp", CFP.Value, "cod", RsAnagrafiche.Field("cod").Value)
            If IBan <> "" Then IBan = " Iban " & IBan
            st.StCampo("Cfp", CFP.Value)
            st.StCampo("Conto", RsAnagrafiche.Field("cod").Value)
            st.StCampo("DescrizioneConto", RagSoc1 & IBan)
            ' Altro is always set to an empty string.
            Dim Altro As String = ""
            st.StCampo("Altro", Altro)
        Else
            ' A complete grid row of its own, so callers open no row before calling in grid mode.
            RsTmpGr.AddNew()
            RsTmpGr.Field("cfp").Value = CFP.Value
            RsTmpGr.Field("conto").Value = RsAnagrafiche.Field("cod").Value
            RsTmpGr.Field("caudescr").Value = RagSoc1

            RsTmpGr.Field("AspRiga").Value = 2
            RsTmpGr.Update()
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the by-account grid, but it fills and shows the permanent TmpGrScadenzePerConto
    ''' table through the zTmpGrScadenzePerConto view, with no "#" copy.
    ''' </summary>
    Private Sub pTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SuGriglia = True
        Dim St As New Mpu
        Cursor = Cursors.WaitCursor

        Dim RsTmpGr As New Recordset
        db.Execute("Truncate Table TmpGrScadenzePerConto", True)
        RsTmpGr.Open(db, "select * from TmpGrScadenzePerConto where 1=0", False, , , , , , 30)
        SuGriglia = True
        LeggeAnagrafiche(RsTmpGr, St)
        RsTmpGr.Dispose()
        Cursor = Cursors.Default
        Dim T As String = "Scadenze"
        If SoloTipoScad.Value <> "" Then
            T = T + " " + SoloTipoScad.Value + " " + db.RicTabN("TipiPagamento", "descrizione", "cod", SoloTipoScad.Value)
        End If
        If CFP.Value = "C" Then
            T += " Clienti"
        End If
        If CFP.Value = "F" Then
            T += " Fornitori"
        End If
        If AaConto.Value = "" Then
            T = T + CFP.Value + " " + DaConto.Value + " " + db.RicTabN("anagrafiche", "descrizione1", "cfp", CFP.Value, "cod", DaConto.Value)
        Else
            T = T + CFP.Value + " da " + DaConto.Value + " a " + AaConto.Value
        End If
        T = T + " da data scadenza " + DaData.Value + " a data scadenza " + AaData.Value
        Call ApreVisGriglia(T)
        VisGriglia.GrigliaMov.Db = db
        VisGriglia.TabellaPerAprireConDoppioClick.Text = "TmpGrScadenzePerConto"
        VisGriglia.GrigliaMov.ZRecordSource = "Select * from zTmpGrScadenzePerConto"
        VisGriglia.GrigliaMov.zValoreIniziale = Nothing
        VisGriglia.Label1.Text = "doppio click per aprire le registrazioni"
        VisGriglia.GrigliaMov.McRefresh1()
        VisGriglia.GrigliaMov.Visible = True


    End Sub

    Private Sub AaConto_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles AaConto.Trovato

    End Sub

    Private Sub DaData_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles DaData.zLeave

    End Sub
End Class
