' Builds two printed reports for the chosen year and date range: a detailed register of receipts
' (IN) and payments (PA), then a report of totals by counter-account. Each detail pass prints the
' paid documents and their counter-account movements. It also appends one row per movement to a
' session temp table. The totals report later groups that temp table. The IN pass must run before
' the totals, because it fills both the temp table and ImportoCorrispVentilati, which the totals
' read. TotImportoPagato is reset at the start of each regime pass, so each register total covers
' one regime only.
Imports MdbSQL

Public Class StRegistroIncPagNew

    ''' <summary>
    ''' Table name used by LeggeCorrispettivi to check for RIVA "2" rows in the selected year.
    ''' </summary>
    Const Tabe = "Articoli"
    Dim EN As New Mengine
    Dim db As New Mdb
    Dim Ge As New GeneralCls.GeneralCls
    Dim TaInte As New Recordset("TaInte")
    Dim TaRigheMov As New Recordset("TaRigheMov")
    ''' <summary>
    ''' Running total of one register: reset per regime in StampaDettaglioIncassiPagamentiNuovo,
    ''' increased by both the corrispettivi rows and the invoice payment rows, and printed as the
    ''' register total.
    ''' </summary>
    Dim TotImportoPagato As Decimal
    Private Shared mylogger As Extensions.Logger = Utility.LOGGERINIT.myLogger

    ''' <summary>
    ''' Tells whether the corrispettivi section printed any row; when it did, the invoice rows get
    ''' their own "FATTURE" heading.
    ''' </summary>
    Dim CiSonoCorrisp As Boolean
    ''' <summary>
    ''' Sum of TipoRiva "07" corrispettivi, sign-inverted; reset once per print run before the IN
    ''' pass and printed as a separate line in the IN economic totals.
    ''' </summary>
    Dim ImportoCorrispVentilati As Decimal

    Private Sub StRegistroIncPagNew_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        McHelp1.zCaption = "clicca qui per istruzioni su " & Me.Text

        ' The connection must be opened first, because SettaDbSuTuttiGliRt and RicTabN below both
        ' use db.
        db.Open(EN, DbDitta.StrConn, Start, Me, Nothing, False, False)
        Ge.SettaDbSuTuttiGliRt(Me, db)
        ' Default year is the anni row whose predef column equals -1.
        AnnoX.Value = db.RicTabN("anni", "anno", "predef", -1)

        SettaDate()


        Dim objRecordset As New Recordset
        ' Fills the help label with one line per causale whose RegimeDiCassa is IN or PA,
        ' formatted as " - Cod Regime Descrizione".
        objRecordset.Open(db, "select * from CausaliArt where RegimeDiCassa='IN' or RegimeDiCassa='PA'", , , , , , , 30)

        While objRecordset.NoMatch = False

            LabelElencoCausali.zText = LabelElencoCausali.zText + vbCrLf + " - " + objRecordset.Field("Cod").Value + " " + objRecordset.Field("RegimeDiCassa").Value + " " + objRecordset.Field("Descrizione").Value

            objRecordset.MoveNext()
        End While
        objRecordset.Dispose()

        ' By default the counter-account lines are printed under each paid invoice; the totals do
        ' not depend on this flag.
        EvidenzioContropFatture.Value = True
    End Sub

    Private Sub StRegistroIncPagNew_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closes the connection opened in the Load handler.
        db.mClose()
    End Sub

    ''' <summary>
    ''' Choosing a year resets the range to the whole year and shows a warning label when Articoli
    ''' has no rows with a non-empty causaleart for that year.
    ''' </summary>
    Private Sub AnnoX_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles AnnoX.Trovato
        SettaDate()
        Dim rs As New Recordset

        ' Only the count from the first column is read; zero means no registrations, and any other
        ' value clears the label.
        rs.Open(db, "SELECT Count(*) AS Espr1 FROM articoli where causaleart<>'' and " & Ge.Cw("anno", "=", AnnoX.Value))
        If rs.Field(0).Value = 0 Then
            LabelNoReg.zText = "Non ci sono registrazioni inserite sull'anno " & AnnoX.Value.ToString

        Else
            LabelNoReg.zText = ""
        End If
        rs.Dispose()
    End Sub

    Private Sub SettaDate()
        ' The strings are built day-first (01/01/Y and 31/12/Y) and parsed by DateValue under the
        ' current culture. The page counter also restarts at 1.
        DaData.Value = DateValue("01/01/" & AnnoX.Value.ToString)
        AaData.Value = DateValue("31/12/" & AnnoX.Value.ToString)
        NPrimaPag.Value = 1
    End Sub

    Private Sub DaData_zLeave(Valore As Object, ValorePrec As Object) Handles DaData.zLeave
        ' A date outside the selected year is rejected by restoring the value the field had before
        ' the edit.
        If Year(CDate(DaData.Value)) <> AnnoX.Value Then
            MsgBox("data non inclusa nell'anno " & AnnoX.Value.ToString, MsgBoxStyle.Information, Me.Text)
            DaData.Value = ValorePrec
        End If
    End Sub

    Private Sub AaData_zLeave(Valore As Object, ValorePrec As Object) Handles AaData.zLeave
        ' Same year check as for DaData, applied to the end date.
        If Year(CDate(AaData.Value)) <> AnnoX.Value Then
            MsgBox("data non inclusa nell'anno " & AnnoX.Value.ToString, MsgBoxStyle.Information, Me.Text)
            AaData.Value = ValorePrec
        End If
    End Sub

    Private Sub ConfermaStampaNuovo_Click(sender As Object, e As EventArgs) Handles ConfermaStampaNuovo.Click
        Me.Cursor = Cursors.WaitCursor

        Dim Axpag As String = String.Empty
        Dim Rsx As New Recordset

        ' Temp table is recreated on each print, so totals only reflect the current run.
        db.Execute("Truncate Table TmpRegistroIncPagTotaliPerControp", True)

        CreaTabellaLocale(db, "#TmpRegistroIncPagTotaliPerControp", "")
        ' The condition 1=0 returns no rows; the recordset only supplies the column layout for the
        ' AddNew calls in the detail passes.
        Rsx.Open(db, "select * from #TmpRegistroIncPagTotaliPerControp where 1=0")

        Dim St As New MpuRe2.Mpu

        ' Opens the "StRegistroIncPagNuovo" layout, starting page numbering at the page entered by
        ' the user.
        St.Apri(DbDitta, "StRegistroIncPagNuovo", "Base", , NPrimaPag.Value, "Registro INCASSI e PAGAMENTI", 1)

        St.NuovaRiga()

        Axpag = "" + vbCrLf + "dal " + DaData.Value.DATE + " al " + AaData.Value.DATE

        IntestaFoglio2(db, St, "Registro INCASSI e PAGAMENTI", Axpag, AnnoX.Value.ToString, "", "Anno/Pagina  " & AnnoX.Value.ToString & " / ", False, False)

        ' Must be zeroed before the IN pass, since LeggeCorrispettivi accumulates into it and
        ' TotaliPerContoEconomici reads it afterwards.
        ImportoCorrispVentilati = 0
        St.NuovaRiga()
        ' IN and PA share the same Rsx, so the temp table ends up holding rows for both regimes,
        ' told apart by InPa.
        StampaDettaglioIncassiPagamentiNuovo(Rsx, "IN", St)
        St.FineRiga()

        St.NuovaRiga()
        StampaDettaglioIncassiPagamentiNuovo(Rsx, "PA", St)
        St.FineRiga()

        ' The temp table stays available after Rsx is disposed; the totals queries below read it
        ' directly through db.
        Rsx.Dispose()

        St.FineRiga()

        '-------

        St.FineStampa(False)


        '---- DA PRIMA PAGINA TOTALI al rDettaglio ---

        Dim St2 As New MpuRe2.Mpu

        ' The totals report is a separate print job with its own layout, also starting at
        ' NPrimaPag.
        St2.Apri(DbDitta, "TotaliIncPagNuovo", "Base", , NPrimaPag.Value, "Bilancio in base alle date di incasso e pagamento", 1)

        St2.NuovaRiga()

        Axpag = "" + vbCrLf + "dal " + DaData.Value.DATE + " al " + AaData.Value.DATE

        IntestaFoglio2(db, St2, "Totali costi e ricavi in base alle date di incasso e pagamento", Axpag, AnnoX.Value.ToString, "", "Anno/Pagina  " & AnnoX.Value.ToString & " / ", False, False)

        St2.NuovaRiga()

        ' Economic totals per regime are printed first, then the patrimonial listing; all three
        ' read the temp table filled above.
        TotaliPerContoEconomici("IN", St2)
        TotaliPerContoEconomici("PA", St2)
        TotaliPerContoPatrimoniali(St2)


        St2.FineRiga()

        St2.FineRiga()

        St2.FineStampa(False)

        Me.Cursor = Cursors.Default

    End Sub


    ''' <summary>
    ''' For one regime, prints the corrispettivi (IN only), then each payment row from
    ''' Q_StRegistroIncPag in the date range, ordered by date and article. For each payment it loads
    ''' the paid invoice from Articoli through ArticoloFattPagata and prints both side by side. It
    ''' then prints the invoice movements, prorated by the paid share, and stores them in RsTmp.
    ''' </summary>
    Private Sub StampaDettaglioIncassiPagamentiNuovo(RsTmp As Recordset, XRegimeDicassa As String, St As MpuRe2.Mpu)
        ' Reset here, before LeggeCorrispettivi, so that the corrispettivi amounts are included in
        ' this register's total.
        TotImportoPagato = 0

        CiSonoCorrisp = LeggeCorrispettivi(RsTmp, XRegimeDicassa, St)

        If CiSonoCorrisp Then
            St.NuovaRiga()

            St.StCampo("Scritta", "-------FATTURE-------")
            St.FineRiga()
        End If


        Dim SqlSt As String = "select * from Q_StRegistroIncPag where " & Ge.Cw("dt", ">=", DaData.Value) & " and " & Ge.Cw("dt", "<=", AaData.Value)
        SqlSt &= "And " & Ge.Cw("RegimeDiCassa", "=", XRegimeDicassa)

        SqlSt &= " ORDER BY DT,articolo"

        Dim CauDescr As String
        Dim N_e_Dt As String

        Dim RsRegDettaglio As New Recordset

        RsRegDettaglio.Open(db, SqlSt, , , , , True, , 30)

        While RsRegDettaglio.NoMatch = False

            SqlSt = "Select * from Articoli" & " where " & Ge.Cw("Articolo", "=", RsRegDettaglio.Field("ArticoloFattPagata").Value)
            Dim rsfatt As New Recordset
            rsfatt.Open(db, SqlSt)

            ' When the paid invoice is missing, a message is shown and the payment is skipped: it
            ' is neither printed nor counted in the total.
            If rsfatt.NoMatch Then
                MsgBox("ArticoloFattPagata " & RsRegDettaglio.Field("ArticoloFattPagata").Value.ToString & " non esistente")
            Else

                Dim ImportoPag As Decimal = RsRegDettaglio.Field("ImportoPagato").Value

                ' NotaVar "1" marks a variation note, whose payment counts negatively; for
                ' example, 50 paid becomes -50 both in the row and in TotImportoPagato.
                If rsfatt.Field("NotaVar").Value = "1" Then ImportoPag = -ImportoPag
                TotImportoPagato += ImportoPag

                St.NuovaRiga()

                St.StCampo("DataReg", Ge.DtToString(CDate(RsRegDettaglio.Field("Dt").Value)))

                ' An empty RIVA is printed as "NI"; the invoice column below follows the same
                ' rule.
                If RsRegDettaglio.Field("RIVA").Value <> "" Then
                    St.StCampo("riva", RsRegDettaglio.Field("RIVA").Value)
                Else
                    St.StCampo("riva", "NI")
                End If

                St.StCampo("Nprot", RsRegDettaglio.Field("NPROT").Value)

                St.StCampo("est", RsRegDettaglio.Field("EST").Value)

                ' The payment description is built line by line: the cfp and conto code with the
                ' account name, then the P.IVA, then the causale. The N_e_DT_Doc3 text and the
                ' free description follow, each added only when non-empty.
                CauDescr = rsfatt.Field("cfp").Value + rsfatt.Field("conto").Value + " " + db.RicTabN("anagrafiche", "descrizione1", "cfp", rsfatt.Field("cfp").Value, "cod", rsfatt.Field("conto").Value)
                CauDescr = CauDescr + vbCrLf + "        P.IVA " + db.RicTabN("anagrafiche", "Piva", "cfp", rsfatt.Field("cfp").Value, "cod", rsfatt.Field("conto").Value)
                CauDescr = CauDescr + vbCrLf + RsRegDettaglio.Field("CausaleArt").Value + " " + RsRegDettaglio.Field("DescrCau").Value

                N_e_Dt = N_e_DT_Doc3(RsRegDettaglio)
                If Not N_e_Dt = "" Then CauDescr &= vbCrLf & N_e_Dt

                If RsRegDettaglio.Field("descrizione").Value <> "" Then
                    CauDescr = CauDescr + vbCrLf + RsRegDettaglio.Field("descrizione").Value
                End If

                St.StCampo("CauDescr", CauDescr)

                St.StCampo("ImportoPagato", ImportoPag)

                Dim RegGenerataDa As String
                ' The NlScadenza marker values map to the letters C and A; any other value prints
                ' B.
                Select Case RsRegDettaglio.Field("NlScadenza").Value
                    Case 999999999
                        RegGenerataDa = "C"
                    Case 777777777
                        RegGenerataDa = "A"
                    Case Else
                        RegGenerataDa = "B"
                End Select
                St.StCampo("RegGenerataDa", RegGenerataDa)

                St.StCampo("DataRegFattura", Ge.DtToString(CDate(rsfatt.Field("Dt").Value)))

                If rsfatt.Field("RIVA").Value <> "" Then
                    St.StCampo("rivaFattura", rsfatt.Field("RIVA").Value)
                Else
                    St.StCampo("rivaFattura", "NI")
                End If

                St.StCampo("NprotFattura", rsfatt.Field("NPROT").Value)

                St.StCampo("EstFattura", rsfatt.Field("EST").Value)

                ' For the invoice, the causale description is looked up in CausaliArt instead of
                ' being read from a view column.
                CauDescr = rsfatt.Field("CausaleArt").Value + " " + db.RicTabN("CausaliArt", "Descrizione", "Cod", rsfatt.Field("CausaleArt").Value)

                N_e_Dt = N_e_DT_Doc3(rsfatt)
                If Not N_e_Dt = "" Then CauDescr &= vbCrLf & N_e_Dt

                If rsfatt.Field("descrizione").Value <> "" Then
                    CauDescr = CauDescr + vbCrLf + rsfatt.Field("descrizione").Value
                End If

                Dim ImportoPagatoPerc As Decimal = 0

                ' Paid share of the invoice, in percent. It stays 0 when either amount is 0, which
                ' also zeroes every counter-account amount below. Example: 250 paid on TotDaPagare
                ' 1000 gives 25, printed as "pagata al 25%".
                If RsRegDettaglio.Field("ImportoPagato").Value <> 0 And rsfatt.Field("TotDaPagare").Value <> 0 Then
                    ImportoPagatoPerc = 100 * RsRegDettaglio.Field("ImportoPagato").Value / rsfatt.Field("TotDaPagare").Value
                End If

                CauDescr &= vbCrLf & "pagata al " & Math.Round(ImportoPagatoPerc, 4).ToString & "%"

                St.StCampo("CauDescrFattura", CauDescr)

                Dim TotDaPagare As Decimal = rsfatt.Field("TotDaPagare").Value
                ' The invoice total gets the same sign inversion as the payment when NotaVar is
                ' "1".
                If rsfatt.Field("NotaVar").Value = "1" Then TotDaPagare = -TotDaPagare
                St.StCampo("TotDaPagare", TotDaPagare)

                St.FineRiga()

                '------ Stampo i movimenti
                SqlSt = "select * from movimenti where " & Ge.Cw("Articolo", "=", RsRegDettaglio.Field("ArticoloFattPagata").Value)
                ' Only movement rows with TipoRiga 0, 3 or 9 are read, in POSI order.
                SqlSt &= " and (TipoRiga=0 OR TipoRiga=3 OR TipoRiga=9)"
                SqlSt &= " ORDER BY POSI"
                Dim rsMovimenti As New Recordset
                rsMovimenti.Open(db, SqlSt)
                While rsMovimenti.NoMatch = False

                    ' Sign rules: IN gives avere minus dare, PA keeps dare minus avere, and
                    ' NotaVar "1" inverts again. The result is then scaled by the paid share.
                    ' Example for IN: avere 1000, dare 0, at 25% paid gives 1000 * 25 / 100 = 250.
                    Dim ImportoControp As Decimal = rsMovimenti.Field("ImpoDare").Value - rsMovimenti.Field("ImpoAvere").Value

                    ImportoControp = -ImportoControp
                    If XRegimeDicassa = "PA" Then
                        ImportoControp = -ImportoControp
                    End If
                    If rsfatt.Field("NotaVar").Value = "1" Then ImportoControp = -ImportoControp
                    ImportoControp = ImportoControp * ImportoPagatoPerc / 100

                    ' Printing is optional, but the temp table row below is always added, so the
                    ' totals report is the same with or without this flag.
                    If EvidenzioContropFatture.Value = True Then
                        St.NuovaRiga()
                        St.StCampo("Controp", rsMovimenti.Field("Conto").Value + " " + db.RicTabN("anagrafiche", "descrizione1", "cfp", rsMovimenti.Field("cfp").Value, "cod", rsMovimenti.Field("conto").Value))
                        St.StCampo("ImportoControp", ImportoControp)
                        St.FineRiga()
                    End If

                    '--------------------------------------- INSERISCE LA RIGA SU TABELLA LOCALE PER TOTALI
                    RsTmp.AddNew()
                    RsTmp.Field("Cfp").Value = rsMovimenti.Field("cfp").Value
                    RsTmp.Field("Conto").Value = rsMovimenti.Field("conto").Value
                    RsTmp.Field("Importo").Value = ImportoControp
                    ' TipoRiga is stored only for invoice movements; the corrispettivi rows leave
                    ' it unset.
                    RsTmp.Field("TipoRiga").Value = rsMovimenti.Field("TipoRiga").Value
                    RsTmp.Field("InPa").Value = XRegimeDicassa

                    RsTmp.Update()
                    '---------------------------------------

                    rsMovimenti.MoveNext()
                End While
                rsMovimenti.Dispose()
            End If
            rsfatt.Dispose()

            RsRegDettaglio.MoveNext()
        End While
        RsRegDettaglio.Dispose()

        '------------ TOTALI
        St.NuovaRiga()
        St.FineRiga()

        St.NuovaRiga()
        ' Register total, labelled with the description of the regime taken from the RegimeDiCassa
        ' table.
        St.StCampo("CauDescr", "Totale Registro " + db.RicTabN("RegimeDiCassa", "Descrizione", "Cod", XRegimeDicassa))
        St.StCampo("ImportoPagato", TotImportoPagato)

        St.FineRiga()
    End Sub


    ''' <summary>
    ''' Prints the corrispettivi section of the IN register and returns True only when at least one
    ''' row was printed. For any other regime it returns False at once, without printing or
    ''' totalling anything. Each corrispettivo row is followed by its TipoRiga 0 movements, which
    ''' are always printed and, except for TipoRiva "07", added to RsTmp unscaled.
    ''' </summary>
    Private Function LeggeCorrispettivi(RsTmp As Recordset, XRegimeDicassa As String, St As MpuRe2.Mpu) As Boolean
        Dim IntestPrimoCorr As Boolean

        IntestPrimoCorr = False

        If Not XRegimeDicassa = "IN" Then
            LeggeCorrispettivi = IntestPrimoCorr
            Exit Function
        End If

        ' Registrations on RIVA "2" in the selected year are reported twice: once in a message box
        ' and once as a printed row, which comes before the section heading.
        If db.Esiste(Tabe, "RIVA", "2", "ANNO", AnnoX.Value) = True Then
            MsgBox("Attenzione: esistono registrazioni di corrispettivi sul registro 2 che non possono essere prese in considerazione sul registro incassi e pagamenti", MsgBoxStyle.Critical)

            St.NuovaRiga()

            St.StCampo("Scritta", "Attenzione: esistono registrazioni di corrispettivi sul registro 2 che non possono essere prese in considerazione sul registro incassi e pagamenti")
            St.FineRiga()
        End If


        Dim SqlSt As String = "select * from Q_StRegistroIncPagCorrisp where " & Ge.Cw("dt", ">=", DaData.Value) & " and " & Ge.Cw("dt", "<=", AaData.Value)

        SqlSt &= "And " & Ge.Cw("RegimeDiCassa", "=", XRegimeDicassa)

        SqlSt &= " ORDER BY DT,articolo"

        Dim CauDescr As String
        Dim N_e_Dt As String

        Dim RsRegDettaglio As New Recordset

        RsRegDettaglio.Open(db, SqlSt, , , , , True, , 30)

        While RsRegDettaglio.NoMatch = False
            ' Heading printed once, just before the first row; IntestPrimoCorr then doubles as the
            ' return value.
            If IntestPrimoCorr = False Then
                St.NuovaRiga()

                St.StCampo("Scritta", "-------CORRISPETTIVI-------")

                St.FineRiga()
            End If
            IntestPrimoCorr = True

            ' Here the amount is dare minus avere of the view row, with no paid-share scaling, and
            ' it still feeds the register total.
            Dim ImportoPag As Decimal = RsRegDettaglio.Field("ImpoDare").Value - RsRegDettaglio.Field("ImpoAvere").Value

            TotImportoPagato += ImportoPag

            St.NuovaRiga()

            St.StCampo("DataReg", Ge.DtToString(CDate(RsRegDettaglio.Field("Dt").Value)))

            If RsRegDettaglio.Field("RIVA").Value <> "" Then
                St.StCampo("riva", RsRegDettaglio.Field("RIVA").Value)
            Else
                St.StCampo("riva", "NI")
            End If

            St.StCampo("Nprot", RsRegDettaglio.Field("NPROT").Value)

            St.StCampo("est", RsRegDettaglio.Field("EST").Value)

            CauDescr = RsRegDettaglio.Field("conto").Value + " " + db.RicTabN("anagrafiche", "descrizione1", "cfp", RsRegDettaglio.Field("cfp").Value, "cod", RsRegDettaglio.Field("conto").Value)
            CauDescr = CauDescr + vbCrLf + RsRegDettaglio.Field("CausaleArt").Value + " " + RsRegDettaglio.Field("DescrCau").Value

            N_e_Dt = N_e_DT_Doc3(RsRegDettaglio)
            If Not N_e_Dt = "" Then CauDescr &= vbCrLf & N_e_Dt

            If RsRegDettaglio.Field("descrizione").Value <> "" Then
                CauDescr = CauDescr + vbCrLf + RsRegDettaglio.Field("descrizione").Value
            End If

            ' TipoRiva "07" amounts are collected separately, with their sign inverted, and
            ' reappear as one gross line in the IN totals instead of going through the temp table.
            If RsRegDettaglio.Field("TipoRiva").Value = "07" Then
                ImportoCorrispVentilati -= ImportoPag
            End If

            St.StCampo("CauDescr", CauDescr)

            St.StCampo("ImportoPagato", ImportoPag)

            ' The generation-letter column is left blank for corrispettivi.
            St.StCampo("RegGenerataDa", "")

            '------ Stampo i movimenti
            SqlSt = "select * from movimenti where " & Ge.Cw("Articolo", "=", RsRegDettaglio.Field("Articolo").Value)
            SqlSt &= " and TipoRiga=0"
            SqlSt &= " ORDER BY POSI"
            Dim rsMovimenti As New Recordset
            rsMovimenti.Open(db, SqlSt)
            While rsMovimenti.NoMatch = False

                ' Since only IN reaches this point, the amount stored is avere minus dare.
                Dim Importo As Decimal = rsMovimenti.Field("ImpoDare").Value - rsMovimenti.Field("ImpoAvere").Value

                Importo = -Importo
                If XRegimeDicassa = "PA" Then
                    Importo = -Importo
                End If

                St.NuovaRiga()
                St.StCampo("Controp", rsMovimenti.Field("Conto").Value + " " + db.RicTabN("anagrafiche", "descrizione1", "cfp", rsMovimenti.Field("cfp").Value, "cod", rsMovimenti.Field("conto").Value))
                St.StCampo("ImportoControp", Importo)
                St.FineRiga()

                '--------------------------------------- INSERISCE LA RIGA SU TABELLA LOCALE PER TOTALI
                If RsRegDettaglio.Field("TipoRiva").Value <> "07" Then
                    'Se Tiporiva è uguale a 07  allora non considero il movimento perché viene considerato che c'è stato un giroconto degli introiti sul conto del titolare e quindi non rientra in cassa.
                    RsTmp.AddNew()
                    RsTmp.Field("Cfp").Value = rsMovimenti.Field("cfp").Value
                    RsTmp.Field("Conto").Value = rsMovimenti.Field("conto").Value
                    RsTmp.Field("Importo").Value = Importo
                    RsTmp.Field("InPa").Value = XRegimeDicassa
                    RsTmp.Update()
                End If
                '---------------------------------------

                rsMovimenti.MoveNext()
            End While
            rsMovimenti.Dispose()

            St.FineRiga()

            RsRegDettaglio.MoveNext()
        End While
        RsRegDettaglio.Dispose()

        LeggeCorrispettivi = IntestPrimoCorr
    End Function

    ''' <summary>
    ''' Sums the temp table per Cfp and Conto for one regime, filtering on the grouped InPa column.
    ''' It prints only accounts whose anagrafiche PatrEcon is "E", in the ricavi column for IN and
    ''' the costi column for PA. Then it adds the ventilati line for IN, prints the total and
    ''' returns it.
    ''' </summary>
    Private Function TotaliPerContoEconomici(XRegimeDicassa As String, St2 As MpuRe2.Mpu) As Decimal
        Dim SqlSt As String, SommaTotali As Decimal

        SommaTotali = 0

        SqlSt = "Select Cfp, Conto, SUM(Importo) As SommaDiImporto"
        SqlSt &= " From dbo.#TmpRegistroIncPagTotaliPerControp"

        SqlSt &= " Group By InPa, Cfp, Conto"
        SqlSt &= " having " & Ge.Cw("InPa", "=", XRegimeDicassa)
        Dim RsTot As New Recordset
        RsTot.Open(db, SqlSt)

        While RsTot.NoMatch = False
            ' Each grouped row triggers one PatrEcon lookup; rows that are not "E" are skipped and
            ' left out of SommaTotali.
            If db.RicTabN("Anagrafiche", "PatrEcon", "CFP", RsTot.Field("CFP").Value, "Cod", RsTot.Field("Conto").Value) = "E" Then
                St2.NuovaRiga()
                St2.StCampo("Scritta", "" + RsTot.Field("Conto").Value + " " + db.RicTabN("anagrafiche", "descrizione1", "cfp", RsTot.Field("cfp").Value, "cod", RsTot.Field("conto").Value))

                If XRegimeDicassa = "IN" Then
                    St2.StCampo("TotRicaviControp", RsTot.Field("SommaDiImporto").Value)
                End If
                If XRegimeDicassa = "PA" Then
                    St2.StCampo("TotCostiControp", RsTot.Field("SommaDiImporto").Value)
                End If

                SommaTotali += RsTot.Field("SommaDiImporto").Value

                St2.FineRiga()
            End If

            RsTot.MoveNext()
        End While
        RsTot.Dispose()

        '------------------------ importi ventilati 07
        If XRegimeDicassa = "IN" AndAlso Not ImportoCorrispVentilati = 0 Then
            St2.NuovaRiga()
            St2.StCampo("Scritta", "Corrispettivi ventilati (IMPORTO LORDO IVA INCLUSA)")
            St2.StCampo("TotRicaviControp", ImportoCorrispVentilati)
            SommaTotali += ImportoCorrispVentilati

            St2.FineRiga()
        End If


        St2.NuovaRiga()
        St2.StCampo("Scritta", "Totale ")

        If XRegimeDicassa = "IN" Then
            St2.StCampo("TotRicaviControp", SommaTotali)
        End If
        If XRegimeDicassa = "PA" Then
            St2.StCampo("TotCostiControp", SommaTotali)
        End If

        St2.FineRiga()

        TotaliPerContoEconomici = SommaTotali
    End Function

    Private Function TotaliPerContoPatrimoniali(St2 As MpuRe2.Mpu) As Decimal
        ' Three empty rows separate the economic totals from the patrimonial section heading.
        St2.NuovaRiga()
        St2.FineRiga()
        St2.NuovaRiga()
        St2.FineRiga()
        St2.NuovaRiga()
        St2.FineRiga()
        St2.NuovaRiga()
        St2.StCampo("ScrittaPatr", "Conti patrimoniali movimentati da verificare")
        St2.FineRiga()

        Dim SommaTotali As Decimal = 0, SqlSt As String = "Select Cfp, Conto, SUM(Importo) As SommaDiImporto"
        SqlSt &= " From dbo.#TmpRegistroIncPagTotaliPerControp"

        ' No regime filter is applied, so an account moved in both IN and PA produces two separate
        ' rows, one per InPa value.
        SqlSt &= " Group By InPa, Cfp, Conto"

        Dim RsTot As New Recordset
        RsTot.Open(db, SqlSt)

        While RsTot.NoMatch = False
            If db.RicTabN("Anagrafiche", "PatrEcon", "CFP", RsTot.Field("CFP").Value, "Cod", RsTot.Field("Conto").Value) = "P" Or RsTot.Field("CFP").Value <> "P" Then
                St2.NuovaRiga()
                St2.StCampo("ScrittaPatr", "" + RsTot.Field("Conto").Value + " " + db.RicTabN("anagrafiche", "descrizione1", "cfp", RsTot.Field("cfp").Value, "cod", RsTot.Field("conto").Value))
                St2.StCampo("ImportoPatr", RsTot.Field("SommaDiImporto").Value)
                St2.FineRiga()
            End If

            RsTot.MoveNext()
        End While
        RsTot.Dispose()

        Return SommaTotali
    End Function

End Class
