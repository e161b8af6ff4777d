' Windows form that lists the Articoli records carrying a Riva value for one CFP kind, a range of
' Anagrafiche codes, a year and a date range, either as a printed report or as rows in a temporary
' grid table. Load opens the shared db connection, defaults CFP to "C" and the year, and fills the
' full code range through pTutti_Click. Printing goes LeggeAnagraficheElencoFatture, then
' LeggeFatturePerContoElencoFatture per account, then IntestaArticoloElencoFatture and
' LeggeRigheArticoloElencoFatture per record, all writing into one MpuRe2.Mpu opened by St.Apri
' and closed by St.FineStampa. The grid path fills #TmpGrElencoRegistrazioniIva in
' RiempieGrigliaElencoFatture and then points VisGriglia at it. Every recordset in the class is
' opened on db, which stays open until the form closes.
Imports Extensions.StringEx
Imports Extensions
Imports Utility

Public Class StElencoFatturexcConto

    Private Const Tabe As String = "Articoli"
    Private EN As New MdbSQL.Mengine
    Private db As New MdbSQL.Mdb
    Private Ge As New GeneralCls.GeneralCls
    Private TaInte As New MdbSQL.Recordset("TaInte")
    Private EsercizioContabileDaData As Date
    Private EsercizioContabileAaData As Date

    Private Shared ReadOnly mylogger As Extensions.Logger = Utility.LOGGERINIT.myLogger

    ''' <summary>
    ''' When True, IntestaArticoloElencoFatture returns at once and LeggeRigheArticoloElencoFatture
    ''' skips its printed fields and counterpart rows.
    ''' </summary>
    Private SuGriglia As Boolean
    Private Sub StElencoFatturexcConto_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        McHelp1.zCaption = "clicca qui per istruzioni su " & Text

        ' The connection must be open before SettaDbSuTuttiGliRt and before the RicTabN and
        ' PrimoValore lookups below, which all read through db.
        db.Open(EN, DbDitta.StrConn, Start, Me, Nothing, False, False)
        Ge.SettaDbSuTuttiGliRt(Me, db)

        CFP.Value = "C"
        ' Takes the anno of the anni row whose predef is -1, using the same table, field, key
        ' field, key value pattern RicTabN follows elsewhere here.
        Me.AnnoX.Value = db.RicTabN("anni", "anno", "predef", -1)
        ' Runs the same handler as the button, so the form opens with DaConto and AaConto already
        ' spanning the codes of CFP "C".
        pTutti_Click(pTutti, EventArgs.Empty)
    End Sub

    Private Sub StElencoFatturexcConto_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' After this no recordset or RicTabN lookup can run on db, so anything launched from the
        ' form must finish first.
        db.mClose()
    End Sub

    Private Sub StElencoFatturexcConto_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown
        CFP.Focus()
    End Sub

    Private Sub CFP_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles CFP.Trovato
        ' Each picker is reconfigured by CFPTrovato for the new CFP before its caption gets the
        ' "Da " or "A " prefix, so the prefix goes onto whatever caption CFPTrovato leaves; the
        ' old codes are cleared because they belong to the previous kind.
        CFPTrovato(CFP.Value, DaConto, True)
        DaConto.zCaption = "Da " & DaConto.zCaption
        DaConto.Value = ""
        CFPTrovato(CFP.Value, AaConto, True)
        AaConto.Value = ""
        AaConto.zCaption = "A " & AaConto.zCaption

        ' For "P" the summary-account filter is hidden, and LeggeAnagraficheElencoFatture ignores
        ' its value whenever CFP is "P". For other kinds it offers only cfp 'p' rows whose
        ' ContoRiepCF equals the current CFP, so with CFP "F" it lists the P accounts tied to "F".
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

    Private Sub pTutti_Click(sender As System.Object, e As System.EventArgs) Handles pTutti.Click
        ' DaConto and AaConto receive the values PrimoValore and UltimoValore return for
        ' Anagrafiche.Cod filtered by the current CFP, so the following queries cover every
        ' account of that kind.
        DaConto.Value = db.PrimoValore("Anagrafiche", "Cod", "CFP", CFP.Value)
        AaConto.Value = db.UltimoValore("Anagrafiche", "Cod", New Object() {"CFP", CFP.Value}, False)
    End Sub

    Private Sub AaConto_zBinocolo() Handles AaConto.zBinocolo
        ContoZbinocolo(AaConto, True)
    End Sub

    Private Sub DaConto_zBinocolo() Handles DaConto.zBinocolo
        ContoZbinocolo(DaConto, True)
    End Sub

    Private Sub RIvaX_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles RIvaX.Trovato
        Dim Tipo As String

        Tipo = db.RicTabN("REGISTRIIVA", "TIPO", "COD", RIvaX.Value)
        ' Registers whose TIPO is "08" or "08A" only raise a message next to RIvaX; the choice
        ' stays in place and is still used as a filter.
        If Tipo = "08" Or Tipo = "08A" Then
            MsgBlu(RIvaX, "Registro " + RIvaX.Value + ": è un registro fittizio per le fatture in sospensione iva", Me, 0, 0)
        End If
    End Sub

    Private Sub AnnoX_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles AnnoX.Trovato
        ' Picking year Y sets the range to 1 January Y through 31 December Y; CInt throws if AnnoX
        ' does not hold a number.
        DaData.Value = New Date(CInt(AnnoX.Value), 1, 1)
        AaData.Value = New Date(CInt(AnnoX.Value), 12, 31)
    End Sub

    Private Sub pStampaElencoFatture_Click(sender As System.Object, e As System.EventArgs) Handles pStampaElencoFatture.Click
        Dim Rs As New MdbSQL.Recordset
        Dim St As New MpuRe2.Mpu
        Dim Testo As String

        Me.Cursor = Cursors.WaitCursor
        ' The button stays disabled and the wait cursor shown until FineStampa has returned, so a
        ' second print cannot start meanwhile.
        pStampaElencoFatture.Enabled = False
        St.Apri(DbDitta, "StElenchiFatture", "base", False, 1, "Elenchi fatture", 1, False, False, False, False)

        ' Testo becomes the report subtitle, one line per active option; with no register chosen
        ' but options ticked it begins with a line break.
        Testo = ""
        If RIvaX.Value <> "" Then
            Testo = "Registro iva " + RIvaX.Value + " " + db.RicTabN("registriiva", "descrizione", "cod", RIvaX.Value)
        End If
        If AncheEstremiPagam.Value = True Then
            Testo += vbCrLf & "con estremi pagamento fatture"
        End If
        If SoloFattureDaPagare.Value = True Then
            Testo += vbCrLf & "Solo fatture da pagare"
        End If
        St.NuovaRiga()
        IntestaFoglio2(db, St, "Fatture e registrazioni iva per conto", Testo, AnnoX.Value.ToString(), "", "Pag.", False, False)

        LeggeAnagraficheElencoFatture(Rs, St)

        St.FineRiga()
        St.FineStampa(False, "", "", "", False)
        Me.Cursor = Cursors.Default
        pStampaElencoFatture.Enabled = True
    End Sub

    Private Sub LeggeAnagraficheElencoFatture(RsTmpGrMovPerContoX As MdbSQL.Recordset, StX As MpuRe2.Mpu)
        Dim Sql As String
        Dim Rs As MdbSQL.Recordset

        ' With AaConto empty only the single code in DaConto is read; otherwise the range is
        ' inclusive at both ends, so codes 100 and 200 select 100 and 200 as well as everything
        ' between.
        Sql = "select Cod,Descrizione1,CFP from anagrafiche Where " & Ge.Cw("cfp", "=", CFP.Value)
        If AaConto.Value = "" Then
            Sql += " And " & Ge.Cw("COD", "=", DaConto.Value)
        Else
            Sql += " And " & Ge.Cw("COD", ">=", DaConto.Value) & " And " & Ge.Cw("COD", "<=", AaConto.Value)
        End If
        ' The summary-account filter is applied only to kinds other than "P", matching the control
        ' being hidden for "P" in CFP_Trovato.
        If CFP.Value <> "P" And SoloContoRiep.Value <> "" Then
            Sql += " And " & Ge.Cw("conto", "=", SoloContoRiep.Value)
        End If
        Sql += " order by cod"
        Rs = New MdbSQL.Recordset
        Rs.Open(db, Sql, False, "", Nothing, False, True, Nothing, 30)

        ' NoMatch serves as the end-of-data marker, so an empty query simply produces no account
        ' output.
        While Rs.NoMatch = False
            LeggeFatturePerContoElencoFatture(Rs, RsTmpGrMovPerContoX, StX)
            Rs.MoveNext()
        End While
        Rs.Dispose()
    End Sub

    ''' <summary>
    ''' Totali records whether this account's header row has been written yet. The header is written
    ''' lazily before the first record that survives the filters, so accounts with no matching
    ''' records leave nothing on the report.
    ''' </summary>
    Private Sub LeggeFatturePerContoElencoFatture(rsAnagrafiche As MdbSQL.Recordset, RsTmpGrMovPerContoX As MdbSQL.Recordset, St As MpuRe2.Mpu)
        Dim Totali As Boolean
        Dim Sql As String
        Dim rsArticoliSuRiva As MdbSQL.Recordset
        Dim Ncr As String
        Dim TotEstremiPagam As Decimal

        Totali = False

        Me.Cursor = Cursors.WaitCursor

        rsArticoliSuRiva = New MdbSQL.Recordset

        ' Both the anno filter and the DaData..AaData range apply, so only records meeting both
        ' are listed; the order by DT, nprot, est, RIVA decides the print order within the
        ' account.
        Sql = "SELECT * FROM articoli WHERE 1=1 "
        Sql += " AND " & Ge.Cw("Riva", "<>", "")
        If RIvaX.Value <> "" Then
            Sql += " AND " & Ge.Cw("riva", RIvaX.Value)
        End If
        Sql += " AND " & Ge.Cw("anno", AnnoX.Value)
        Sql += " AND " & Ge.Cw("dt", ">=", DaData.Value)
        Sql += " AND " & Ge.Cw("dt", "<=", AaData.Value)
        Sql += " AND " & Ge.Cw("CFP", CFP.Value) & " AND " & Ge.Cw("CONTO", rsAnagrafiche("cod").Value)
        Sql += " ORDER BY DT,nprot,est,RIVA"

        rsArticoliSuRiva.Open(db, Sql, False, "", Nothing, False, True, Nothing, 30)

        While rsArticoliSuRiva.NoMatch = False
            Ncr = ""
            ' Payment totals are computed only when AncheEstremiPagam is ticked, which is why the
            ' zChange handlers keep SoloFattureDaPagare from being ticked on its own.
            If AncheEstremiPagam.Value = True Then
                Dim EstremiPagam As String
                Dim TotDaPagare As Decimal = 0

                EstremiPagam = FunzioniComuni.VerficaSeFatturaPagataNuovo(rsArticoliSuRiva("ARTICOLO").Value, rsArticoliSuRiva("NotaVar").Value, db, TotEstremiPagam, TotDaPagare, False)
                ' With the unpaid-only option, a record whose TotEstremiPagam equals TotDaPagare
                ' (for example 100 and 100) jumps to prossimo, so it gets neither a header nor any
                ' lines and cannot trigger the account header.
                If SoloFattureDaPagare.Value = True AndAlso TotEstremiPagam = TotDaPagare Then GoTo prossimo
                ' Text containing "NESSUN" in any letter case is not printed, so Ncr stays empty
                ' for such records.
                If InStr(UCase(EstremiPagam), "NESSUN") = 0 Then Ncr = EstremiPagam
            End If

            If Totali = False Then
                St.NuovaRiga()
                IntestaContoElencoFatture(rsAnagrafiche, RsTmpGrMovPerContoX, St)
            End If
            Totali = True

            St.NuovaRiga()
            IntestaArticoloElencoFatture(rsArticoliSuRiva, Ncr, St)

            LeggeRigheArticoloElencoFatture(rsArticoliSuRiva, St)
            St.FineRiga()
prossimo:
            rsArticoliSuRiva.MoveNext()
        End While

        ' The closing FineRiga runs only when the header row was opened, keeping NuovaRiga and
        ' FineRiga balanced for accounts with no output.
        If Totali = True Then
            St.FineRiga()
        End If
        rsArticoliSuRiva.Dispose()
    End Sub

    Private Sub IntestaContoElencoFatture(RsAnagrafiche As MdbSQL.Recordset, RsTmpGrMovPerConto As MdbSQL.Recordset, st As MpuRe2.Mpu)
        st.StCampo("Cfp", CFP.Value, "", False)
        st.StCampo("Conto", RsAnagrafiche("cod").Value, "", False)
        st.StCampo("DescrizioneConto", db.RicTabN("anagrafiche", "descrizione1", "cfp", CFP.Value, "cod", RsAnagrafiche("cod").Value), "", False)
    End Sub

    Private Sub IntestaArticoloElencoFatture(RsArticoli As MdbSQL.Recordset, ScrittaAncheEstremiPagam As String, ByVal St As MpuRe2.Mpu)
        Dim Np_Doc As String
        Dim CausDescr As String
        Dim Rs As MdbSQL.Recordset

        If SuGriglia Then Exit Sub

        ' CausDescr starts with the CausaleArt code, a space and its CausaliArt description; the
        ' document number and date from N_e_DT_Doc3 and the record's own Descrizione are each
        ' added on a new line only when not empty.
        CausDescr = RsArticoli("CausaleArt").Value + " " + db.RicTabN("CausaliArt", "Descrizione", "Cod", RsArticoli("CausaleArt").Value)
        Np_Doc = N_e_DT_Doc3(RsArticoli)
        If Np_Doc <> "" Then CausDescr += vbCrLf & Np_Doc

        If RsArticoli("Descrizione").Value <> "" Then CausDescr = CausDescr + vbCrLf + RsArticoli("Descrizione").Value

        Rs = New MdbSQL.Recordset
        ' TipoDoc comes from the first Fatture row sharing the Articolo; when none exists the
        ' field is simply left unset.
        Rs.Open(db, "Select * from Fatture Where " & Ge.Cw("Articolo", "=", RsArticoli("Articolo").Value), False, "", Nothing, False, False, Nothing, 30)
        If Rs.NoMatch = False Then
            St.StCampo("TipoDoc", Rs("TipoDoc").Value, "", False)
        End If
        Rs.Dispose()

        St.StCampo("Nprot", RsArticoli("NPROT").Value, "", False)
        St.StCampo("Est", RsArticoli("EST").Value, "", False)
        ' An empty RIVA is printed as "NI" rather than left blank.
        If RsArticoli("RIVA").Value <> "" Then
            St.StCampo("riva", RsArticoli("RIVA").Value, "", False)
        Else
            St.StCampo("riva", "NI", "", False)
        End If
        St.StCampo("DataReg", Ge.DtToString(RsArticoli("Dt").Value), "", False)
        St.StCampo("CauDescr", CausDescr, "", False)
        If AncheEstremiPagam.Value = True Then
            St.StCampo("Pagam", ScrittaAncheEstremiPagam, "", False)
        End If
    End Sub

    Private Sub LeggeRigheArticoloElencoFatture(RsArticoli As MdbSQL.Recordset, St As MpuRe2.Mpu)
        Dim Sql As String
        Dim rsMoviva As MdbSQL.Recordset
        Dim rsMov As MdbSQL.Recordset
        Dim contodescr As String
        Dim Segno As Integer

        ' Lines are read by anno and articolo and ordered by POSI, so they print in entry order
        ' under the record header.
        Sql = "select * from moviva where " & Ge.Cw("anno", "=", RsArticoli("anno").Value) & " and " & Ge.Cw("articolo", "=", RsArticoli("articolo").Value) & " ORDER BY POSI"
        rsMoviva = New MdbSQL.Recordset
        rsMoviva.Open(db, Sql, False, "", Nothing, False, False, Nothing, 30)

        While rsMoviva.NoMatch = False
            Segno = 1
            ' NOTAVAR "1" flips the sign of the four amounts, so an imponibile of 100 prints as
            ' -100; codiva and CodRipAcq are not affected.
            If RsArticoli("NOTAVAR").Value = "1" Then
                Segno = -1
            End If

            If SuGriglia = False Then
                St.NuovaRiga()
                If rsMoviva("Descrizione").Value <> "" Then
                    St.StCampo("DescrizioneAggiuntiva", rsMoviva("Descrizione").Value, "", False)
                End If
                St.StCampo("totlordo", rsMoviva("totlordo").Value * Segno, "", False)
                St.StCampo("imponibile", rsMoviva("imponibile").Value * Segno, "", False)
                St.StCampo("iva", rsMoviva("iva").Value * Segno, "", False)
                St.StCampo("ivaind", rsMoviva("ivaind").Value * Segno, "", False)
                St.StCampo("codiva", rsMoviva("codiva").Value, "", False)
                St.StCampo("CodRipAcq", rsMoviva("codripacq").Value, "", False)

                If StampoControp.Value = True Then
                    Sql = "select * from movimenti where " & Ge.Cw("anno", "=", RsArticoli("anno").Value) & " and " & Ge.Cw("articolo", "=", RsArticoli("articolo").Value) & " and " & Ge.Cw("posirigaiva", "=", rsMoviva("posi").Value) & " ORDER BY POSI"
                    rsMov = New MdbSQL.Recordset
                    rsMov.Open(db, Sql, False, "", Nothing, False, False, Nothing, 30)

                    While rsMov.NoMatch = False
                        St.NuovaRiga()
                        contodescr = rsMov("conto").Value + " " + db.RicTabN("anagrafiche", "descrizione1", "cfp", rsMov("cfp").Value, "cod", rsMov("conto").Value).ToString.ToLower
                        St.StCampo("descrconto", contodescr, "", False)
                        ' The printed amount is impoDare when it is not zero, otherwise impoAvere,
                        ' and no sign is applied: impoDare 0 with impoAvere 122 prints 122.
                        If rsMov("impoDare").Value <> 0 Then
                            St.StCampo("importo", rsMov("impoDare").Value, "", False)
                        Else
                            St.StCampo("importo", rsMov("impoAvere").Value, "", False)
                        End If
                        St.StCampo("rit", rsMov("rit").Value, "", False)
                        St.FineRiga()
                        rsMov.MoveNext()
                    End While
                    rsMov.Dispose()
                End If
            End If

            St.FineRiga()
            rsMoviva.MoveNext()
        End While
        rsMoviva.Dispose()
    End Sub

    Private Sub SoloFattureDaPagare_zChange(Valore As Object, ValorePrec As Object) Handles SoloFattureDaPagare.zChange
        ' Ticking the unpaid-only option also ticks the payment details, since the filter needs
        ' the totals computed there; unticking it unticks them too, because the value is copied
        ' either way.
        AncheEstremiPagam.Value = SoloFattureDaPagare.Value
    End Sub

    Private Sub AncheEstremiPagam_zChange(Valore As Object, ValorePrec As Object) Handles AncheEstremiPagam.zChange
        ' Unticking the payment details clears the unpaid-only option, keeping the rule that
        ' SoloFattureDaPagare is never True while AncheEstremiPagam is False.
        If AncheEstremiPagam.Value = False AndAlso SoloFattureDaPagare.Value = True Then
            SoloFattureDaPagare.Value = False
        End If
    End Sub

    Private Sub pElencoFattureSuGriglia_Click(sender As System.Object, e As System.EventArgs) Handles pElencoFattureSuGriglia.Click
        Dim St As String

        Me.Cursor = Cursors.WaitCursor
        ' The temporary table must be filled before the grid is opened and refreshed, because the
        ' grid reads only from it.
        RiempieGrigliaElencoFatture(RIvaX.Value)
        St = "Elenco fatture "

        If RIvaX.Value <> "" Then
            St = St + "- registro iva " + RIvaX.Value
        End If
        ApreVisGriglia(St)

        ' The grid gets the same db because a table whose name starts with # is a SQL Server
        ' temporary table visible only on the connection that created it.
        VisGriglia.GrigliaMov.Db = db
        Dim Sql1 As String
        ' Only CFP "C" adds the DescrPagamento column; every other value gets the same list
        ' without it.
        If CFP.Value = "C" Then
            Sql1 = "Select Riva, [Cliente-Fornitore], [Piva-CF], Pagamento, DescrPagamento, NProt, Est, DtReg, DtDoc, NDoc, TotLordo, Imponibile, Iva, Nreg, CFP, Conto, ID, AspRiga "
        Else
            Sql1 = "Select Riva, [Cliente-Fornitore], [Piva-CF], Pagamento, NProt, Est, DtReg, DtDoc, NDoc, TotLordo, Imponibile, Iva, Nreg, CFP, Conto, ID, AspRiga "
        End If
        Sql1 += " From #TmpGrElencoRegistrazioniIva"
        VisGriglia.TabellaPerAprireConDoppioClick.Text = "#TmpGrElencoRegistrazioniIva"

        VisGriglia.GrigliaMov.ZRecordSource = Sql1
        VisGriglia.GrigliaMov.zValoreIniziale = Nothing

        VisGriglia.Label1.Text = "doppio click per aprire le registrazioni"
        ' The refresh comes last so it runs with the db, record source and initial value set just
        ' above.
        VisGriglia.GrigliaMov.McRefresh1(False)
        VisGriglia.GrigliaMov.Visible = True
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub RiempieGrigliaElencoFatture(Riva As String)
        Dim rsR As MdbSQL.Recordset
        Dim rsArt As MdbSQL.Recordset
        Dim rsMov As MdbSQL.Recordset
        Dim rsMoviva As MdbSQL.Recordset
        Dim Sql As String
        Dim TotLordoArt As Decimal
        Dim TotImpoArt As Decimal
        Dim TotIvaArt As Decimal
        Dim TotIvaIndArt As Decimal
        Dim TotImpo As Decimal
        Dim TotIva As Decimal
        Dim TotLordo As Decimal
        Dim TotImpoNoSpesom As Decimal
        Dim Segno As Integer
        Dim RevCh As Boolean
        Dim ContoCfp As String

        rsR = New MdbSQL.Recordset
        db.Execute("Truncate Table TmpGrElencoRegistrazioniIva", True)
        CreaTabellaLocale(db, "#TmpGrElencoRegistrazioniIva", "")

        rsR.Open(db, "select * from #TmpGrElencoRegistrazioniIva where 1=0", False, "", Nothing, False, False, Nothing, 30)

        Sql = "SELECT * FROM moviva "
        Sql += " WHERE " & Ge.Cw("anno", "=", AnnoX.Value)
        Sql += "ORDER BY moviva.ARTICOLO, moviva.POSI"

        rsMoviva = New MdbSQL.Recordset
        rsMoviva.Open(db, Sql, False, "", Nothing, False, False, Nothing, 30)

        Sql = "Select CausaliArt.Descrizione As CausaliArtDescrizione, Anagrafiche.Descrizione1, Anagrafiche.Descrizione2, Anagrafiche.NoElenco, Anagrafiche.PIva, Anagrafiche.CodFisc," & _
                " Articoli.Anno, Articoli.Articolo, Articoli.Dt, Articoli.CausaleArt, Articoli.Riva, Articoli.NProt, Articoli.Est," & _
                " Articoli.NDoc, Articoli.DtDoc, Articoli.CFP, Articoli.Conto, Articoli.NotaVar, Articoli.Descrizione As ArticoliDescrizione, " & _
                " Articoli.Quadro, Articoli.OpRevCh, Articoli.Autofat, Articoli.DocRiep, Articoli.IvaNonEsp, Articoli.Noleggio, Articoli.TotDaPagare, Articoli.Pagamento," & _
                " Fatture.DescrPagamento, Fatture.ChiaveRic" & _
                " From Articoli LEFT OUTER Join " & _
                " Fatture ON Articoli.Articolo = Fatture.Articolo LEFT OUTER Join " & _
                " CausaliArt ON Articoli.CausaleArt = CausaliArt.Cod LEFT OUTER Join " & _
                " Anagrafiche ON Articoli.Conto = Anagrafiche.Cod And Articoli.CFP = Anagrafiche.CFP " & _
                " WHERE 1=1 "

        Sql += " AND " & Ge.Cw("dt", ">=", DaData.Value)
        Sql += " AND " & Ge.Cw("dt", "<=", AaData.Value)
        Sql += " AND " & Ge.Cw("Riva", "<>", "")
        If RIvaX.Value <> "" Then
            Sql += " and " & Ge.Cw("Articoli.riva", RIvaX.Value)
        End If
        Sql += " AND " & Ge.Cw("Articoli.anno", AnnoX.Value)
        ' CFP "T" drops the kind filter, so records of every kind in the code range are read.
        If CFP.Value <> "T" Then
            Sql += " AND " & Ge.Cw("Articoli.CFP", CFP.Value)
        End If
        If AaConto.Value = "" Then
            Sql += " And " & Ge.Cw("Articoli.CONTO", "=", DaConto.Value)
        Else
            Sql += " And " & Ge.Cw("Articoli.CONTO", ">=", DaConto.Value) & " And " & Ge.Cw("Articoli.CONTO", "<=", AaConto.Value)
        End If

        ' OptPerNprot orders by register, protocol and suffix; otherwise records are grouped by
        ' CFP and account first, which the subtotal logic below relies on.
        If OptPerNprot.Checked Then
            Sql += " ORDER BY Articoli.Riva,Articoli.NProt, Articoli.Est "
        Else
            Sql += " ORDER BY Articoli.CFP, Articoli.CONTO, Articoli.Riva,Articoli.NProt, Articoli.Est "
        End If

        rsArt = New MdbSQL.Recordset
        rsArt.Open(db, Sql, False, "", Nothing, False, True, Nothing, 30)

        TotLordo = 0
        TotImpo = 0
        TotIva = 0
        ContoCfp = ""
        While rsArt.NoMatch = False
            If OptPerCliFor.Checked Then
                ' The group key is CFP followed by the account code, so "C" and "000123" give
                ' "C000123"; on a key change a subtotal row with AspRiga 2 and an empty spacer row
                ' are written and the running totals reset.
                If ContoCfp <> "" AndAlso rsArt("cfp").Value + rsArt("conto").Value <> ContoCfp Then
                    rsR.AddNew()
                    rsR("cliente-fornitore").Value = db.RicTabN("anagrafiche", "descrizione1", "cfp", Mid(ContoCfp, 1, 1), "cod", Mid(ContoCfp, 2, 12))
                    rsR("totlordo").Value = TotLordo
                    rsR("imponibile").Value = TotImpo
                    rsR("iva").Value = TotIva
                    rsR("cfp").Value = Mid(ContoCfp, 1, 1)
                    rsR("conto").Value = Mid(ContoCfp, 2, 12)
                    rsR("AspRiga").Value = 2
                    rsR.Update()

                    rsR.AddNew()
                    rsR.Update()
                    TotLordo = 0
                    TotImpo = 0
                    TotIva = 0
                End If
                ContoCfp = rsArt("cfp").Value + rsArt("conto").Value
            End If

            Segno = 1
            If rsArt("NOTAVAR").Value = "1" Then
                Segno = -1
            End If
            TotLordoArt = 0
            TotImpoArt = 0
            TotIvaArt = 0
            TotIvaIndArt = 0
            TotImpoNoSpesom = 0
            RevCh = False
            rsMov = New MdbSQL.Recordset

            ' When Find finds no line for the record, NoMatch is True, the loop is skipped and all
            ' of that record's amounts stay 0.
            rsMoviva.Find("ARTICOLO", rsArt("articolo").Value)
            While rsMoviva.NoMatch = False And rsMoviva("ARTICOLO").Value = rsArt("articolo").Value
                TotImpoArt += rsMoviva("imponibile").Value * Segno
                TotIvaArt += rsMoviva("iva").Value * Segno
                TotIvaIndArt += rsMoviva("ivaind").Value * Segno
                TotLordoArt += rsMoviva("totlordo").Value * Segno
                ' RevCh becomes True if any line of the record has REVCH set.
                If rsMoviva("REVCH").Value = True Then
                    RevCh = True
                End If
                rsMoviva.MoveNext()
            End While

            rsR.AddNew()
            rsR("NProt").Value = rsArt("NProt").Value
            rsR("Est").Value = rsArt("est").Value
            ' Taking .date keeps only the date part of the registration and document dates.
            rsR("dtreg").Value = rsArt("Dt").Value.date
            rsR("dtdoc").Value = rsArt("DtDoc").Value.date
            rsR("ndoc").Value = rsArt("nDoc").Value
            rsR("NoSpesom").Value = rsArt("NoElenco").Value
            rsR("err").Value = False

            rsR("piva-cf").Value = ""
            ' A tax code is filled only when neither NoElenco nor docriep is set; piva is
            ' preferred, codfisc is the fallback, and a failed check of either sets err True while
            ' the row is still written.
            If rsArt("NoElenco").Value = False And rsArt("docriep").Value = False Then
                If rsArt("piva").Value <> "" Then
                    rsR("piva-cf").Value = rsArt("piva").Value
                    If Ge.CheckPartitaIva(rsR("piva-cf").Value, 0, "PARTITA IVA", True) = False Then
                        rsR("err").Value = True
                    End If
                Else
                    rsR("piva-cf").Value = rsArt("codfisc").Value
                    If Ge.CheckCodiceFiscale(rsR("piva-cf").Value, 0, "CODICE FISCALE", True) = False Then
                        rsR("err").Value = True
                    End If
                End If
            End If

            Dim cauDescr As String
            cauDescr = rsArt("CausaliArtDescrizione").Value
            If rsArt("articolidescrizione").Value <> "" Then
                cauDescr = cauDescr + vbCrLf + rsArt("articolidescrizione").Value
            End If
            cauDescr = cauDescr + vbCrLf + rsArt("Descrizione1").Value
            ' The cell combines the CausaliArt description, the record description when present
            ' and the account's Descrizione1 on separate lines, truncated to 255 characters.
            rsR("cliente-fornitore").Value = Mid(cauDescr, 1, 255)
            rsR("TotLordo").Value = TotLordoArt
            rsR("imponibile").Value = TotImpoArt - TotImpoNoSpesom
            rsR("iva").Value = TotIvaArt + TotIvaIndArt

            ' The running gross total is rebuilt from taxable plus both VAT amounts rather than
            ' from the totlordo column: imponibile 100, iva 22, ivaind 0 and TotImpoNoSpesom 0 add
            ' 122.
            TotLordo += (TotImpoArt - TotImpoNoSpesom) + (TotIvaArt + TotIvaIndArt)
            TotImpo += TotImpoArt - TotImpoNoSpesom
            TotIva += TotIvaArt + TotIvaIndArt

            rsR("quadro").Value = rsArt("quadro").Value
            rsR("oprevch").Value = rsArt("oprevch").Value
            rsR("docriep").Value = rsArt("docriep").Value
            rsR("ivanonesp").Value = rsArt("ivanonesp").Value
            rsR("noleggio").Value = rsArt("noleggio").Value

            rsR("ImportoNoSpesom").Value = TotImpoNoSpesom
            rsR("revch").Value = RevCh
            rsR("riva").Value = rsArt("riva").Value
            rsR("nreg").Value = rsArt("articolo").Value
            rsR("cfp").Value = rsArt("cfp").Value
            rsR("conto").Value = rsArt("conto").Value
            rsR("pagamento").Value = rsArt("pagamento").Value
            rsR("Descrpagamento").Value = rsArt("Descrpagamento").Value

            rsR.Update()
            rsArt.MoveNext()
        End While

        ' In per-account mode the closing subtotal follows the same pattern as the one inside the
        ' loop; otherwise a single TOTALI row with AspRiga 2 and an empty spacer row close the
        ' table.
        If OptPerCliFor.Checked Then
            If ContoCfp <> "" AndAlso rsArt("cfp").Value + rsArt("conto").Value <> ContoCfp Then
                rsR.AddNew()
                rsR("cliente-fornitore").Value = db.RicTabN("anagrafiche", "descrizione1", "cfp", Mid(ContoCfp, 1, 1), "cod", Mid(ContoCfp, 2, 12))

                rsR("TotLordo").Value = TotLordo
                rsR("imponibile").Value = TotImpo
                rsR("iva").Value = TotIva
                rsR("cfp").Value = Mid(ContoCfp, 1, 1)
                rsR("conto").Value = Mid(ContoCfp, 2, 12)
                rsR("AspRiga").Value = 2
                rsR.Update()

                rsR.AddNew()
                rsR.Update()

                TotImpo = 0
                TotIva = 0
                TotLordo = 0
            End If
            ContoCfp = rsArt("cfp").Value + rsArt("conto").Value
        Else
            rsR.AddNew()
            rsR("cliente-fornitore").Value = "TOTALI"
            rsR("totlordo").Value = TotLordo
            rsR("imponibile").Value = TotImpo
            rsR("iva").Value = TotIva
            rsR("AspRiga").Value = 2
            rsR.Update()

            rsR.AddNew()
            rsR.Update()
        End If

        rsArt.Dispose()
        rsMoviva.Dispose()
        rsR.Dispose()
    End Sub
End Class
