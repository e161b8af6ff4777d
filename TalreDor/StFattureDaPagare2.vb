' Builds a list of invoices still to be paid for one IVA register and one account or range of
' accounts. It reads rows of Q_StFattureDaPagare dated up to AaData and sends them either to a
' printed document through an Mpu object or into the work table TmpGrFattureDaPagare, which the
' VisGriglia grid then shows. There are two layouts: LeggeFattPerData writes one continuous list,
' while LeggeAnagrafiche1 walks the accounts and calls LeggeFatturePerConto, which uses
' IntestaConto1 for each account heading. Both readers fold rows dated before DaData into a single
' previous-period line and end with a total line. Each button handler sets the SuGriglia field
' before calling a reader, and the output branches inside the readers test it, so that flag is the
' shared state choosing between print and grid.
Imports BrariZa
Imports MpuRe2
Imports Utility
Imports MdbSQL

Public Class StFattureDaPagare2
    Private Const Tabe As String = "Articoli"
    Private EN As New Mengine
    Private db As New Mdb
    Private Ge As New GeneralCls.GeneralCls
    Private TaInte As New Recordset("TaInte")
    Private TaRigheMov As New Recordset("TaRigheMov")
    Private Shared mylogger As Extensions.Logger = LOGGERINIT.myLogger
    ''' <summary>
    ''' True when the readers must write rows into TmpGrFattureDaPagare, False when they must write
    ''' fields into the Mpu print document; each button handler sets it right before the reader
    ''' runs.
    ''' </summary>
    Private SuGriglia As Boolean


    Private Sub StFattureDaPagare2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        McHelp1.zCaption = "clicca qui per istruzioni su " & Text

        ' The connection must be open before the next call hands db to the form and before the
        ' lookups that follow.
        db.Open(EN, DbDitta.StrConn, Start, Me)

        ' Ge receives both the form and the open db here, which is why this call has to come after
        ' db.Open.
        Ge.SettaDbSuTuttiGliRt(Me, db)

        ' Preselects the IVA register whose predef column equals -1, the integer VB uses for True.
        RIvaX.Value = db.RicTabN("registriiva", "cod", "predef", -1)

        ' Defaults the period to the earliest and latest dt found in articoli, so an untouched
        ' form covers every movement in that table.
        DaData.Value = db.PrimoValore("articoli", "dt")
        AaData.Value = db.UltimoValore("articoli", "dt")

    End Sub


    Private Sub StFattureDaPagare2_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Releases the connection opened in the Load handler.
        db.mClose()
    End Sub


    Private Sub StFattureDaPagare2_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown

    End Sub

    Private Sub APX_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String)


    End Sub


    ''' <summary>
    ''' Runs when the kind in CFP changes. Both account boxes are reconfigured through CFPTrovato
    ''' and their values cleared, so a code of the old kind can't survive. For "P" the
    ''' summary-account filter is hidden; for other kinds SoloContoRiep only offers the 'p' rows of
    ''' anagrafiche whose ContoRiepCF matches the chosen kind.
    ''' </summary>
    Private Sub CFP_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles CFP.Trovato
        CFPTrovato(CFP.Value, DaConto, True)
        ' The Da/A prefix is added after CFPTrovato, so it lands on whatever caption that call
        ' leaves in place.
        DaConto.zCaption = "Da " & DaConto.zCaption
        DaConto.Value = ""
        CFPTrovato(CFP.Value, AaConto, True)
        AaConto.Value = ""
        AaConto.zCaption = "A " & AaConto.zCaption
        If CFP.Value = "P" Then
            SoloContoRiep.Visible = False
        Else
            SoloContoRiep.Visible = True
            SoloContoRiep.Value = "" ''resetto altrimenti filtro erroneo
            SoloContoRiep.zRecordSource = "select * from anagrafiche where cfp='p' and " & Ge.Cw("ContoRiepCF", "=", CFP.Value)
            If CFP.Value = "C" Then SoloContoRiep.zCaption = "Solo clienti del conto riepilogativo"
            If CFP.Value = "F" Then SoloContoRiep.zCaption = "Solo fornitori del conto riepilogativo"
        End If

        ' Refills the just-cleared range with the first and last code of the new kind, so the
        ' report starts out covering every account.
        pTutti.PerformClick()

    End Sub

    Private Sub DaConto_zBinocolo() Handles DaConto.zBinocolo
        ContoZbinocolo(DaConto, True)
    End Sub

    Private Sub AaConto_zBinocolo() Handles AaConto.zBinocolo
        ContoZbinocolo(AaConto, True)
    End Sub

    Private Sub pTutti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pTutti.Click
        ' Sets the range to the lowest and highest Cod in Anagrafiche for the current CFP. Because
        ' AaConto is then not empty, the readers treat DaConto..AaConto as an inclusive range.
        DaConto.Value = db.PrimoValore("Anagrafiche", "Cod", "CFP", CFP.Value)
        AaConto.Value = db.UltimoValore("Anagrafiche", "Cod", "CFP", CFP.Value)

    End Sub

    Private Sub pVisualizzaSuGriglia2_Click(sender As System.Object, e As System.EventArgs) Handles pVisualizzaSuGriglia2.Click
        ' A register is required because Riva is one of the filters of the main query.
        If RIvaX.Value = "" Then
            MsgBox("Selezionare un registro iva", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim RsTmpGrFattureDaPagare As New Recordset
        Dim St As New Mpu

        Me.Cursor = Cursors.WaitCursor
        ' Empties the work table before refilling it; the grid shows whatever the table holds, so
        ' leftover rows from an earlier run would otherwise mix in.
        db.Execute("Truncate Table TmpGrFattureDaPagare", True)
        ' The where 1=0 condition opens the work table with no rows, only to get a recordset the
        ' reader can AddNew into.
        RsTmpGrFattureDaPagare.Open(db, "select * from TmpGrFattureDaPagare where 1=0")
        ' Must be set before LeggeFattPerData, which reads it to decide where each row goes.
        SuGriglia = True


        LeggeFattPerData(RsTmpGrFattureDaPagare, St)

        ' Every row was already stored by its own Update, so the recordset can be released before
        ' the grid opens.
        RsTmpGrFattureDaPagare.Dispose()
        Me.Cursor = Cursors.Default
        Dim Tit As String
        Tit = "FattureDaPagare"

        Tit = Tit + " Reg.Iva " + RIvaX.Value + " " + db.RicTabN("registriiva", "descrizione", "cod", RIvaX.Value)

        If CFP.Value = "C" Then Tit = Tit & " Clienti "
        If CFP.Value = "F" Then Tit = Tit & " Fornitori "

        ' An empty AaConto means a single account, so the title shows DaConto with its registry
        ' name instead of a range; the same rule drives the account filter in LeggeFattPerData.
        If AaConto.Value = "" Then
            Tit = Tit + CFP.Value + " " + DaConto.Value + " " + db.RicTabN("anagrafiche", "descrizione1", "cfp", CFP.Value, "cod", DaConto.Value)
        Else
            Tit = Tit + CFP.Value + " da " + DaConto.Value + " a " + AaConto.Value
        End If

        ' Example title: register R1 described as Registro A, CFP "C", accounts 100 to 200 gives
        ' "FattureDaPagare Reg.Iva R1 Registro A Clienti C da 100 a 200 da data … a data …".
        Tit = Tit + " da data " + DaData.Value + " a data " + AaData.Value

        ApreVisGriglia(Tit)

        VisGriglia.TabellaPerAprireConDoppioClick.Text = "TmpGrFattureDaPagare"

        ' The grid is fed from zTmpGrFattureDaPagare, while TmpGrFattureDaPagare, the table just
        ' filled, is the one named for double-click.
        VisGriglia.GrigliaMov.ZRecordSource = "Select * from zTmpGrFattureDaPagare"
        VisGriglia.GrigliaMov.zValoreIniziale = Nothing
        VisGriglia.GrigliaMov.McRefresh1(False)
        VisGriglia.GrigliaMov.Visible = True


    End Sub

    Private Sub pStampa2_Click(sender As System.Object, e As System.EventArgs) Handles pStampa2.Click
        Dim Tit As String
        If RIvaX.Value = "" Then
            MsgBox("Selezionare un registro iva", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim RsTmpGrFattureDaPagare As New Recordset
        Dim St As New Mpu
        ' False sends every row produced by LeggeFattPerData to St instead of the work table;
        ' unlike the grid path, this Mpu is opened with Apri first.
        SuGriglia = False

        Me.Cursor = Cursors.WaitCursor
        St.Apri(DbDitta, "StFattDaPagarexData", "base", False, 1, Text, 1, False, False, False, False) 'apre il documeno rtf da stampare


        Tit = String.Empty
        ' The heading holds the period (date part only) and the register on separate lines, each
        ' started by vbCrLf.
        Tit = Tit + vbCrLf + "da data " + DaData.Value.DATE + " a data " + AaData.Value.DATE

        Tit = Tit + vbCrLf + " Reg.Iva " + RIvaX.Value + " " + db.RicTabN("registriiva", "descrizione", "cod", RIvaX.Value)

        ' A row is opened before the page heading; the FineRiga after the data matches it, and
        ' FineStampa ends the document last.
        St.NuovaRiga()
        IntestaFoglio2(db, St, Text, Tit, "", "", "Pag.", False, False)

        LeggeFattPerData(RsTmpGrFattureDaPagare, St)

        Me.Cursor = Cursors.Default
        St.FineRiga()
        St.FineStampa(False, "", "", "", False)

    End Sub
    ''' <summary>
    ''' Reads every matching row once and keeps two pairs of running totals: P for rows dated before
    ''' DaData and A for rows inside the period. The P pair is written once, as a 'periodo
    ''' precedente' line just before the first in-period row. After that each in-period row is
    ''' written in full, and a final line totals both pairs. Example: earlier invoices of 100 (paid
    ''' 30) and 50 (paid 50), then one in the period of 200 (paid 0, rounding 0) give 150/80/70,
    ''' then 200/0/200, then total 350/80/270.
    ''' </summary>
    Private Sub LeggeFattPerData(ByVal RsTmpGrFattureDaPagare As Recordset, ByVal St As Mpu)
        Dim Sql As String, ImportoP As Decimal, ImportoA As Decimal, PagatoP As Decimal
        Dim PagatoA As Decimal
        Dim RepA As Recordset
        Dim RagSoc As String
        Dim Desc As String
        Dim StrN_Data_Doc3 As String


        Me.Cursor = Cursors.WaitCursor
        ImportoP = 0
        ImportoA = 0
        PagatoP = 0
        PagatoA = 0

        RepA = New Recordset


        Sql = "select * from Q_StFattureDaPagare "
        ' Only the upper date bound goes into SQL; rows before DaData are still read so they can
        ' feed the previous-period line.
        Sql = Sql & " where " & Ge.Cw("Dt", "<=", AaData.Value)
        Sql = Sql & " and " & Ge.Cw("Riva", "=", RIvaX.Value)
        Sql = Sql & " and " & Ge.Cw("cfp", "=", CFP.Value)
        ' An empty AaConto means the single account DaConto; otherwise DaConto..AaConto, both ends
        ' included.
        If AaConto.Value = "" Then
            Sql = Sql & " And " & Ge.Cw("Conto", "=", DaConto.Value)
        Else
            Sql = Sql & " And " & Ge.Cw("Conto", ">=", DaConto.Value) & " And " & Ge.Cw("Conto", "<=", AaConto.Value)
        End If
        ' Unless AnchePagate is ticked, rows whose SALDO is true are left out; a null SALDO counts
        ' as not set.
        If AnchePagate.Value = False Then Sql = Sql & " and ( SALDO IS NULL OR " & Ge.Cw("saldo", "=", False) & ")"
        ' If neither option is checked, no ORDER BY is added and rows come in whatever order the
        ' query returns them.
        If OptPerDataNome.Checked = True Then
            Sql = Sql & " Order by Dt,RAGSOC1,NPROT"
        End If
        If OptPerNomeData.Checked = True Then
            Sql = Sql & " Order by RAGSOC1,Dt,NPROT"
        End If

        Dim PrimaRiga As Boolean = True
        RepA.Open(db, Sql, False, "", Nothing, False, True)
        While Not RepA.NoMatch

            ' The split at DaData is made row by row instead of in SQL, which is how the earlier
            ' rows reach the P totals.
            If RepA.Field("dt").Value < DaData.Value Then

                ImportoP = ImportoP + RepA.Field("IMPORTO").Value
                ' Paid counts both sommadiImportoPAGATO and sommadiARROT, so sommadiARROT also
                ' lowers the amount still owed.
                PagatoP = PagatoP + RepA.Field("sommadiImportoPAGATO").Value + RepA.Field("sommadiARROT").Value
            Else
                ' Fires at most once, on the first in-period row, and only if the earlier rows
                ' left a non-zero amount or payment.
                If PrimaRiga AndAlso (ImportoP <> 0 Or PagatoP <> 0) Then

                    If Not SuGriglia Then
                        St.NuovaRiga()
                        St.StCampo("CauDescr", "periodo precedente")
                        St.StCampo("Importo", ImportoP)
                        St.StCampo("Pagato", PagatoP)
                        St.StCampo("DaPagare", ImportoP - (PagatoP))
                        St.FineRiga()
                    End If
                    If SuGriglia Then
                        RsTmpGrFattureDaPagare.AddNew()
                        RsTmpGrFattureDaPagare.Field("CauDescr").Value = "               periodo precedente"
                        RsTmpGrFattureDaPagare.Field("IMPORTO").Value = ImportoP
                        RsTmpGrFattureDaPagare.Field("PAGATO").Value = PagatoP
                        RsTmpGrFattureDaPagare.Field("DAPAGARE").Value = ImportoP - (PagatoP)
                        RsTmpGrFattureDaPagare.Update()
                    End If
                End If
                ' Cleared on the first in-period row whether or not a previous-period line was
                ' written. After the loop it tells whether any detail row exists; if none does,
                ' nothing at all is written, not even the total.
                PrimaRiga = False
                ImportoA = ImportoA + RepA.Field("IMPORTO").Value
                PagatoA = PagatoA + RepA.Field("sommadiImportoPAGATO").Value + RepA.Field("sommadiARROT").Value

                RagSoc = db.RicTabN("anagrafiche", "descrizione1", "cfp", RepA.Field("cfp").Value, "cod", RepA.Field("Conto").Value)
                Desc = RepA.Field("CausaleArt").Value + db.RicTabN("CausaliArt", "descrizione", "Cod", RepA.Field("CausaleArt").Value)
                StrN_Data_Doc3 = N_e_DT_Doc3(RepA)

                If StrN_Data_Doc3 <> "" Then Desc = Desc & vbCrLf & StrN_Data_Doc3
                If RepA.Field("Descrizione").Value <> "" Then Desc = Desc + vbCrLf + RepA.Field("Descrizione").Value

                ' Desc ends up as: registry name, new line, causal code immediately followed by
                ' its description, then the N_e_DT_Doc3 text and the row's Descrizione on further
                ' lines when they are not empty. Example: name X, causal V1 described Vendita,
                ' nothing else gives "X", CRLF, "V1Vendita".
                Desc = RagSoc & vbCrLf & Desc

                If Not SuGriglia Then
                    St.NuovaRiga()
                    St.StCampo("Nprot", RepA.Field("NPROT").Value)
                    St.StCampo("Est", RepA.Field("EST").Value)

                    ' An empty RIVA is printed as "NI"; the grid path applies the same
                    ' substitution.
                    If RepA.Field("RIVA").Value <> "" Then
                        St.StCampo("riva", RepA.Field("RIVA").Value)
                    Else

                        St.StCampo("riva", "NI")
                    End If

                    St.StCampo("DataReg", Ge.DtToString(RepA.Field("Dt").Value))
                    St.StCampo("caudescr", Desc)
                    St.StCampo("Importo", RepA.Field("IMPORTO").Value)
                    ' The Pagato column shows payments alone, while DaPagare also subtracts
                    ' sommadiARROT, so Importo minus Pagato can differ from DaPagare by the
                    ' rounding amount.
                    St.StCampo("Pagato", RepA.Field("sommadiImportoPAGATO").Value)
                    St.StCampo("DaPagare", RepA.Field("IMPORTO").Value - (RepA.Field("sommadiImportoPAGATO").Value + RepA.Field("sommadiARROT").Value))
                    If RepA.Field("SALDO").Value = True Then
                        St.StCampo("Saldo", "X")
                    Else
                        St.StCampo("Saldo", "")
                    End If

                    St.StCampo("CFP", RepA.Field("CFP").Value)
                    St.StCampo("CONTO", RepA.Field("CONTO").Value)


                    St.FineRiga()
                End If
                If SuGriglia Then
                    RsTmpGrFattureDaPagare.AddNew()
                    RsTmpGrFattureDaPagare.Field("NProt").Value = RepA.Field("NProt").Value
                    RsTmpGrFattureDaPagare.Field("Est").Value = RepA.Field("est").Value
                    ' .date keeps only the date part of Dt in the work table.
                    RsTmpGrFattureDaPagare.Field("dt").Value = RepA.Field("Dt").Value.date
                    ' Mid keeps at most the first 255 characters of Desc; the printed path passes
                    ' the full text.
                    RsTmpGrFattureDaPagare.Field("caudescr").Value = Mid(Desc, 1, 255)
                    RsTmpGrFattureDaPagare.Field("IMPORTO").Value = RepA.Field("IMPORTO").Value
                    RsTmpGrFattureDaPagare.Field("PAGATO").Value = RepA.Field("sommadiImportoPAGATO").Value
                    RsTmpGrFattureDaPagare.Field("DAPAGARE").Value = RepA.Field("IMPORTO").Value - (RepA.Field("sommadiImportoPAGATO").Value + RepA.Field("sommadiARROT").Value)
                    RsTmpGrFattureDaPagare.Field("saldo").Value = RepA.Field("SALDO").Value
                    If RepA.Field("riva").Value <> "" Then
                        RsTmpGrFattureDaPagare.Field("riva").Value = RepA.Field("riva").Value
                    Else

                        RsTmpGrFattureDaPagare.Field("riva").Value = "NI"
                    End If
                    RsTmpGrFattureDaPagare.Field("nreg").Value = RepA.Field("ARTicolo").Value

                    RsTmpGrFattureDaPagare.Update()
                End If





            End If

            RepA.MoveNext()
        End While
        RepA.Dispose()

        ' The total is written only when at least one in-period row was seen, the same condition
        ' that governs the previous-period line.
        If Not PrimaRiga Then
            If Not SuGriglia Then
                St.NuovaRiga()
                St.StCampo("caudescr", "totale ")
                St.StCampo("Importo", ImportoP + ImportoA)
                St.StCampo("Pagato", PagatoP + PagatoA)
                St.StCampo("DaPagare", (ImportoP + ImportoA) - (PagatoP + PagatoA))
                St.FineRiga()
            End If
            If SuGriglia Then
                RsTmpGrFattureDaPagare.AddNew()
                RsTmpGrFattureDaPagare.Field("CauDescr").Value = "                      totale"
                RsTmpGrFattureDaPagare.Field("IMPORTO").Value = ImportoP + ImportoA
                RsTmpGrFattureDaPagare.Field("PAGATO").Value = PagatoP + PagatoA
                RsTmpGrFattureDaPagare.Field("DAPAGARE").Value = (ImportoP + ImportoA) - (PagatoP + PagatoA)
                ' AspRiga 3 marks the total row; detail rows leave it unset, and IntestaConto1
                ' uses 2 for account headings.
                RsTmpGrFattureDaPagare.Field("AspRiga").Value = 3
                RsTmpGrFattureDaPagare.Update()
            End If

        End If
    End Sub

    Private Sub DaData_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles DaData.zLeave

    End Sub

    Private Sub OptPerNomeData_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles OptPerNomeData.CheckedChanged

    End Sub

    Private Sub AaData_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles AaData.zLeave

    End Sub

    ''' <summary>
    ''' Registers whose tipo is one of the four listed codes are refused: a message is shown, the
    ''' value cleared and focus returned, so neither report can run on them. Otherwise CFP takes the
    ''' register's own cfp, and the account range is reset to all accounts of that kind.
    ''' </summary>
    Private Sub RIvaX_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles RIvaX.Trovato
        Dim Tipo As String

        Tipo = db.RicTabN("registriIva", "tipo", "cod", RIvaX.Value)
        If Tipo = "04" Or Tipo = "08" Or Tipo = "08A" Or Tipo = "AV" Then
            MsgBlu(RIvaX, "Registro iva non consentito", Me, 0, 0)
            RIvaX.Value = ""
            RIvaX.Focus()
            Exit Sub
        End If

        CFP.Value = db.RicTabN("registriIva", "cfp", "cod", RIvaX.Value)


        ' The range is refilled here explicitly, after CFP has been set from the register.
        pTutti.PerformClick()

    End Sub

    ''' <summary>
    ''' Same flow as the by-date grid button, but it fills the work table through the per-account
    ''' layout.
    ''' </summary>
    Private Sub pVisualizzaSuGriglia1_Click(sender As System.Object, e As System.EventArgs) Handles pVisualizzaSuGriglia1.Click
        If RIvaX.Value = "" Then
            MsgBox("Selezionare un registro iva", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim RsTmpGrFattureDaPagare As New Recordset
        Dim St As New Mpu

        Me.Cursor = Cursors.WaitCursor
        ' Removes every row before the per-account rows are added, since the grid shows the whole
        ' table.
        db.Execute("delete  from TmpGrFattureDaPagare where 1=1", True)
        RsTmpGrFattureDaPagare.Open(db, "select * from TmpGrFattureDaPagare where 1=0")
        SuGriglia = True


        LeggeAnagrafiche1(RsTmpGrFattureDaPagare, St)

        RsTmpGrFattureDaPagare.Dispose()
        Me.Cursor = Cursors.Default
        Dim Tit As String
        Tit = "FattureDaPagare"
        If CFP.Value = "C" Then Tit = Tit & " Clienti"
        If CFP.Value = "F" Then Tit = Tit & " Fornitori"
        If AaConto.Value = "" Then
            Tit = Tit + CFP.Value + " " + DaConto.Value + " " + db.RicTabN("anagrafiche", "descrizione1", "cfp", CFP.Value, "cod", DaConto.Value)
        Else
            Tit = Tit + CFP.Value + " da " + DaConto.Value + " a " + AaConto.Value
        End If
        Tit = Tit + " da data scadenza " + DaData.Value + " a data scadenza " + AaData.Value
        ApreVisGriglia(Tit)

        VisGriglia.TabellaPerAprireConDoppioClick.Text = "TmpGrFattureDaPagare"

        VisGriglia.GrigliaMov.ZRecordSource = "Select * from zTmpGrFattureDaPagare"
        VisGriglia.GrigliaMov.zValoreIniziale = Nothing
        VisGriglia.GrigliaMov.McRefresh1(False)
        VisGriglia.GrigliaMov.Visible = True

    End Sub
    Private Sub pStampa1_Click(sender As System.Object, e As System.EventArgs) Handles pStampa1.Click
        Dim Tit As String
        If RIvaX.Value = "" Then
            MsgBox("Selezionare un registro iva", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim RsTmpGrFattureDaPagare As New Recordset
        Dim St As New Mpu
        SuGriglia = False

        Me.Cursor = Cursors.WaitCursor
        ' SaltoPag is passed to Apri only in this per-account print; the by-date print passes
        ' False in that position.
        St.Apri(DbDitta, "StFattDaPagarexConto", "base", False, 1, Text, 1, False, False, CBool(SaltoPag.Value), False) 'apre il documeno rtf da stampare


        Tit = String.Empty
        Tit = Tit + vbCrLf + "da data " + DaData.Value.DATE + " a data " + AaData.Value.DATE

        Tit = Tit + vbCrLf + " Reg.Iva " + RIvaX.Value + " " + db.RicTabN("registriiva", "descrizione", "cod", RIvaX.Value)

        St.NuovaRiga()
        IntestaFoglio2(db, St, Text, Tit, "", "", "Pag.", False, False)

        LeggeAnagrafiche1(RsTmpGrFattureDaPagare, St)
        Me.Cursor = Cursors.Default
        St.FineRiga()
        St.FineStampa(False, "", "", "", False)


    End Sub


    ''' <summary>
    ''' Selects the accounts of the current CFP in the chosen code range, in code order, and calls
    ''' LeggeFatturePerConto once per account. It passes the open account recordset, so that method
    ''' reads the current cod from it. Accounts with no rows in the period add nothing to the
    ''' output.
    ''' </summary>
    Private Sub LeggeAnagrafiche1(ByVal RsTmpGrFattureDaPagare As Recordset, ByVal StX As Mpu)
        Dim Sql As String
        Dim RsAnagrafiche As Recordset


        Sql = "select Cod,Descrizione1,CFP from anagrafiche Where " & Ge.Cw("cfp", "=", CFP.Value)
        If AaConto.Value = "" Then
            Sql = Sql & " And " & Ge.Cw("COD", "=", DaConto.Value)
        Else
            Sql = Sql & " And " & Ge.Cw("COD", ">=", DaConto.Value) & " And " & Ge.Cw("COD", "<=", AaConto.Value)
        End If
        ' The summary-account filter applies only when CFP is not "P", matching CFP_Trovato hiding
        ' SoloContoRiep for "P"; an empty SoloContoRiep means no restriction.
        If CFP.Value <> "P" And SoloContoRiep.Value <> "" Then
            Sql = Sql & " And " & Ge.Cw("conto", "=", SoloContoRiep.Value)
        End If
        Sql = Sql & " order by cod"

        RsAnagrafiche = New Recordset
        RsAnagrafiche.Open(db, Sql, False, "", Nothing, False, True)
        While Not RsAnagrafiche.NoMatch
            LeggeFatturePerConto(RsAnagrafiche, RsTmpGrFattureDaPagare, StX)
            RsAnagrafiche.MoveNext()
        End While
        RsAnagrafiche.Dispose()

    End Sub


    ''' <summary>
    ''' Per-account counterpart of LeggeFattPerData: the same query restricted to one conto and
    ''' always ordered by Dt, NPROT, with the same P/A totals. Ordering by Dt means every row before
    ''' DaData is summed before the first in-period row, which writes the account heading and then
    ''' the previous-period line if it is non-zero. The totals belong to one account, since the
    ''' variables start at zero on each call.
    ''' </summary>
    Private Sub LeggeFatturePerConto(ByVal rsAnagrafiche As Recordset, ByVal RsTmpGrFattureDaPagare As Recordset, ByVal St As Mpu)
        Dim Sql As String, ImportoP As Decimal, ImportoA As Decimal, PagatoP As Decimal
        Dim PagatoA As Decimal
        Dim RepA As Recordset
        Dim Desc As String
        Dim StrN_Data_Doc3 As String
        Dim SubTot1 As Boolean

        Me.Cursor = Cursors.WaitCursor
        ImportoP = 0
        ImportoA = 0
        PagatoP = 0
        PagatoA = 0


        RepA = New Recordset




        Sql = "select * from Q_StFattureDaPagare "
        Sql = Sql & " where " & Ge.Cw("Dt", "<=", AaData.Value)
        Sql = Sql & " and " & Ge.Cw("Riva", "=", RIvaX.Value)
        Sql = Sql & " and " & Ge.Cw("cfp", "=", CFP.Value) & " and " & Ge.Cw("conto", rsAnagrafiche.Field("cod").Value)

        If AnchePagate.Value = False Then Sql = Sql & " and ( SALDO IS NULL OR " & Ge.Cw("saldo", "=", False) & ")"
        Sql = Sql & " Order by Dt,NPROT"

        RepA.Open(db, Sql, False, "", Nothing, False, True)
        ' SubTot1 stays True until the first in-period row, so an account with only earlier rows
        ' gets neither a heading nor a total.
        SubTot1 = True
        While Not RepA.NoMatch

            If RepA.Field("dt").Value < DaData.Value Then

                ImportoP = ImportoP + RepA.Field("IMPORTO").Value
                PagatoP = PagatoP + RepA.Field("sommadiImportoPAGATO").Value + RepA.Field("sommadiARROT").Value

            Else
                If SubTot1 Then
                    St.NuovaRiga()
                    ' The heading is written only once an in-period row exists for this account.
                    IntestaConto1(rsAnagrafiche, RsTmpGrFattureDaPagare, St)
                    If ImportoP <> 0 Or PagatoP <> 0 Then
                        If Not SuGriglia Then
                            St.NuovaRiga()
                            ' This layout puts the previous-period label in the descrizioneart
                            ' field, whereas the by-date layout uses CauDescr.
                            St.StCampo("descrizioneart", "periodo precedente")
                            St.StCampo("Importo", ImportoP)
                            St.StCampo("Pagato", PagatoP)
                            St.StCampo("DaPagare", ImportoP - (PagatoP))
                            St.FineRiga()
                        End If
                        If SuGriglia Then
                            RsTmpGrFattureDaPagare.AddNew()
                            RsTmpGrFattureDaPagare.Field("CauDescr").Value = "               periodo precedente"
                            RsTmpGrFattureDaPagare.Field("IMPORTO").Value = ImportoP
                            RsTmpGrFattureDaPagare.Field("PAGATO").Value = PagatoP
                            RsTmpGrFattureDaPagare.Field("DAPAGARE").Value = ImportoP - (PagatoP)
                            RsTmpGrFattureDaPagare.Update()
                        End If
                    End If

                End If
                SubTot1 = False
                ImportoA = ImportoA + RepA.Field("IMPORTO").Value
                PagatoA = PagatoA + RepA.Field("sommadiImportoPAGATO").Value + RepA.Field("sommadiARROT").Value
                ' Unlike the by-date layout, Desc omits the registry name here, since the account
                ' heading already shows it.
                Desc = RepA.Field("CausaleArt").Value + db.RicTabN("CausaliArt", "descrizione", "Cod", RepA.Field("CausaleArt").Value)
                StrN_Data_Doc3 = N_e_DT_Doc3(RepA)
                If StrN_Data_Doc3 <> "" Then Desc = Desc & vbCrLf & StrN_Data_Doc3

                If RepA.Field("Descrizione").Value <> "" Then
                    Desc = Desc + vbCrLf + RepA.Field("Descrizione").Value
                End If

                If Not SuGriglia Then
                    St.NuovaRiga()
                    St.StCampo("Nprot", RepA.Field("NPROT").Value)
                    St.StCampo("Est", RepA.Field("EST").Value)

                    If RepA.Field("RIVA").Value <> "" Then
                        St.StCampo("riva", RepA.Field("RIVA").Value)
                    Else

                        St.StCampo("riva", "NI")
                    End If

                    St.StCampo("DataReg", Ge.DtToString(RepA.Field("Dt").Value))
                    St.StCampo("caudescr", Desc)
                    St.StCampo("Importo", RepA.Field("IMPORTO").Value)
                    St.StCampo("Pagato", RepA.Field("sommadiImportoPAGATO").Value)
                    St.StCampo("DaPagare", RepA.Field("IMPORTO").Value - (RepA.Field("sommadiImportoPAGATO").Value + RepA.Field("sommadiARROT").Value))
                    If RepA.Field("SALDO").Value = True Then
                        St.StCampo("Saldo", "X")
                    Else
                        St.StCampo("Saldo", "")
                    End If


                    St.FineRiga()
                End If
                If SuGriglia Then
                    RsTmpGrFattureDaPagare.AddNew()
                    RsTmpGrFattureDaPagare.Field("NProt").Value = RepA.Field("NProt").Value
                    RsTmpGrFattureDaPagare.Field("Est").Value = RepA.Field("est").Value
                    RsTmpGrFattureDaPagare.Field("dt").Value = RepA.Field("Dt").Value.date
                    RsTmpGrFattureDaPagare.Field("caudescr").Value = Mid(Desc, 1, 255)
                    RsTmpGrFattureDaPagare.Field("IMPORTO").Value = RepA.Field("IMPORTO").Value
                    RsTmpGrFattureDaPagare.Field("PAGATO").Value = RepA.Field("sommadiImportoPAGATO").Value
                    RsTmpGrFattureDaPagare.Field("DAPAGARE").Value = RepA.Field("IMPORTO").Value - (RepA.Field("sommadiImportoPAGATO").Value + RepA.Field("sommadiARROT").Value)
                    RsTmpGrFattureDaPagare.Field("saldo").Value = RepA.Field("SALDO").Value
                    RsTmpGrFattureDaPagare.Field("nreg").Value = RepA.Field("ARTicolo").Value

                    RsTmpGrFattureDaPagare.Update()
                End If





            End If

            RepA.MoveNext()
        End While
        If Not SubTot1 Then
            If Not SuGriglia Then
                ' In print mode the totals go to the Tot* fields rather than to the detail
                ' columns.
                St.StCampo("Totdescrizione", "totale")
                St.StCampo("TotImporto", ImportoP + ImportoA)
                St.StCampo("TotPagato", PagatoP + PagatoA)
                St.StCampo("TotDaPagare", (ImportoP + ImportoA) - (PagatoP + PagatoA))
                St.FineRiga()
            End If
            If SuGriglia Then
                RsTmpGrFattureDaPagare.AddNew()
                ' The grid total row carries no label, only the amounts and AspRiga 3.
                RsTmpGrFattureDaPagare.Field("IMPORTO").Value = ImportoP + ImportoA
                RsTmpGrFattureDaPagare.Field("PAGATO").Value = PagatoP + PagatoA
                RsTmpGrFattureDaPagare.Field("DAPAGARE").Value = (ImportoP + ImportoA) - (PagatoP + PagatoA)
                RsTmpGrFattureDaPagare.Field("AspRiga").Value = 3
                RsTmpGrFattureDaPagare.Update()
            End If
        End If
        RepA.Dispose()
    End Sub


    ''' <summary>
    ''' Writes the account heading. In print mode it sets CFP, code, registry name and an empty
    ''' Altro field on the current Mpu row. In grid mode it adds a separate work-table row with the
    ''' name in caudescr and AspRiga 2. The name is looked up again in anagrafiche by CFP and cod,
    ''' rather than taken from the Descrizione1 column the caller already selected.
    ''' </summary>
    Private Sub IntestaConto1(ByVal RsAnagrafiche As Recordset, ByVal RsTmpGrFattureDaPagare As Recordset, ByVal st As Mpu)

        '   Fatture per Cliente :
        If Not SuGriglia Then


            st.StCampo("Cfp", CFP.Value)        '** codice e Descrizione Conto **
            st.StCampo("Conto", RsAnagrafiche.Field("cod").Value)        '** codice e Descrizione Conto **
            st.StCampo("DescrizioneConto", db.RicTabN("anagrafiche", "descrizione1", "cfp", CFP.Value, "cod", RsAnagrafiche.Field("cod").Value))


            Dim Altro As String
            Altro = ""
            ' Altro is always sent as an empty string.
            st.StCampo("Altro", Altro)

        End If
        If SuGriglia Then
            RsTmpGrFattureDaPagare.AddNew()
            RsTmpGrFattureDaPagare.Field("cfp").Value = CFP.Value
            RsTmpGrFattureDaPagare.Field("conto").Value = RsAnagrafiche.Field("cod").Value
            RsTmpGrFattureDaPagare.Field("caudescr").Value = db.RicTabN("anagrafiche", "descrizione1", "cfp", CFP.Value, "cod", RsAnagrafiche.Field("cod").Value)
            RsTmpGrFattureDaPagare.Field("AspRiga").Value = 2
            RsTmpGrFattureDaPagare.Update()


        End If
    End Sub

End Class
