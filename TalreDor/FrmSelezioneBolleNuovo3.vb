' Lets the user pick open source documents (delivery notes, orders or offers) of the customer or
' supplier shown on the parent invoice form, and their body lines, and copies the chosen lines
' into the parent's invoice body. Load reads the connection and the account from FrmRegFatture, so
' that field must be set before the form is shown. Choosing a typology in TipoLogiaDoc sets the
' Fatture_r link column names and runs a refresh. A refresh rebuilds the session temp tables
' #RsTmp (documents) and #RsTmpRighe (lines), which the two grids display. Click handlers then
' toggle the "X" flags in those tables, and Pconferma calls CreaFatturaDaDdt for each flagged
' document, which writes rows through the parent form's body-row methods.
Imports MdbSQL
Imports MpuRe2

Public Class FrmSelezioneBolleNuovo3

    ''' <summary>
    ''' Used only by FormClosing, which opens a separate connection to save the setting.
    ''' </summary>
    Dim EN As New Mengine

    ''' <summary>
    ''' Replaced in Load by the parent's own Mdb. The #RsTmp, #RsTmpRighe and #PlutoTmp tables are
    ''' SQL Server session temp tables, so every query that reads them must go through this same
    ''' connection.
    ''' </summary>
    Public db As New Mdb

    ''' <summary>
    ''' Shared helper: Cw builds the WHERE fragments, ReadINIfile and WriteINIfile keep settings,
    ''' and DtToString and Dt010180 handle dates.
    ''' </summary>
    Dim Ge As New GeneralCls.GeneralCls
    ''' <summary>
    ''' Parent invoice form. It supplies the account, the target document type and the decimal
    ''' settings, and receives every generated body row. Load dereferences it at once, so it must be
    ''' assigned first.
    ''' </summary>
    Public FrmRegFatture As RegFatture
    ''' <summary>
    ''' Names of the Fatture_r columns that tie an invoice row to a source document line: document
    ''' key, line NL and a closing flag. TipoLogiaDoc_Trovato sets them, and RiempieRsTmpRighe,
    ''' Prefresh and the Verif functions build queries from them, so they are Nothing until a
    ''' typology has been chosen.
    ''' </summary>
    Dim ArtXxxFat As String, NLXxxFat As String, SaldoXxx As String
    ''' <summary>
    ''' Decimal counts for price (DecP) and quantity (DecQ), read from the source document's type on
    ''' a document click. RiempieGrigliaRighe uses them to format the line grid.
    ''' </summary>
    Public DecP As Integer
    Public DecQ As Integer
    ''' <summary>
    ''' Make the decimal-mismatch warnings appear once per form instance, on the first document
    ''' clicked.
    ''' </summary>
    Dim GiaSegnalatoDecQ As Boolean = False
    Dim GiaSegnalatoDecP As Boolean = False
    ''' <summary>
    ''' True when the chosen source typology equals the target type's own typology. Its value is
    ''' copied into the Escludo field of every row CreaFatturaDaDdt creates.
    ''' </summary>
    Dim Escludo As Boolean = False
    ''' <summary>
    ''' Read from the INI settings in Load. When true, CreaFatturaDaDdt stops comparing the
    ''' transport fields of orders and offers after CauTrasp.
    ''' </summary>
    Dim NoSegnalazDatiTrasp As Boolean = False
    Private Shared mylogger As Extensions.Logger = Utility.LOGGERINIT.myLogger

    Private Sub FrmSelezioneBolleNuovo3_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Takes the parent's connection so that the temp tables built here stay on one session for
        ' every later handler.
        db = FrmRegFatture.db

        Ge.SettaDbSuTuttiGliRt(Me, db)

        ' Caption gets the account type, the code and the upper-cased first description line from
        ' anagrafiche.
        Me.Text = Me.Text + " a " + _
            FrmRegFatture.CFPInte.Value + " " + _
            FrmRegFatture.ContoInte.Value + " " + _
            UCase(db.RicTabN("anagrafiche", "descrizione1", "cfp", FrmRegFatture.CFPInte.Value, "cod", FrmRegFatture.ContoInte.Value))

        GrigliaDocumenti.Db = db
        GrigliaRighe.Db = db

        ' Restored from the INI file, where any nonzero value means checked. FormClosing writes it
        ' back.
        OptSoloNonSaldato.Checked = If(Val(Ge.ReadINIfile(db, "ScaricoDocumenti", "SoloNonSaldato")) <> 0, True, False)

        ' Only read here, never written back by this form.
        NoSegnalazDatiTrasp = If(Val(Ge.ReadINIfile(db, "ScaricoDocumenti", "NoSegnalazDatiTrasp")) <> 0, True, False)


        ' The button text names the target document type. Chr(34) closes the opening quote.
        Pconferma.Text = "Conferma inserimento dei documenti selezionati su """ + db.RicTabN("TIPIFATTURE", "descrizione", "COD", FrmRegFatture.TipoDoc.Value) + Chr(34)

        'decisioni ok  NUOVA PROCEDURA PER FATTURAZIONE DA COGE, rispetto a quella 1) dove si selezionavano gli articoli e poi "bolle aperte", ora dall'elenco delle bolle aperte si seleziona la riga corpo e la si porta in forma libera 
        '(il menu a tendina delle tipologie di riga doc. verra` mantenuto per la gestione corretta dei saldi/chiusura ordine/offerta aperti) 

        If Mid(FrmRegFatture.TipoLogiaDoc, 1, 1) = "c" Then
            ' The first letter of the parent's typology ("c" or "f") limits the combo to the three
            ' source typologies of the same side. Any other letter leaves its record source
            ' unchanged.
            TipoLogiaDoc.zRecordSource = "select * from TipoLogieDoc where cod='c-DDT' or cod='c-ORD' or cod='c-OFF'"
        End If
        If Mid(FrmRegFatture.TipoLogiaDoc, 1, 1) = "f" Then
            TipoLogiaDoc.zRecordSource = "select * from TipoLogieDoc where cod='f-DDT' or cod='f-ORD' or cod='f-OFF'"
        End If

        ' The default source is one level up the chain. For example, "c-FF" gets "c-DDT", "c-FA"
        ' or "c-DDT" gets "c-ORD", and "c-ORD" gets "c-OFF". Other typologies only raise a message
        ' and leave the combo empty.
        Select Case FrmRegFatture.TipoLogiaDoc
            Case "c-FF"
                TipoLogiaDoc.Value = "c-DDT"
            Case "c-FA", "c-DDT"
                TipoLogiaDoc.Value = "c-ORD"
            Case "f-FF"
                TipoLogiaDoc.Value = "f-DDT"
            Case "f-FA", "f-DDT"
                TipoLogiaDoc.Value = "f-ORD"
            Case "c-ORD" : TipoLogiaDoc.Value = "c-OFF"
            Case "f-ORD" : TipoLogiaDoc.Value = "f-OFF"
            Case Else
                MsgBox("Tipologia " & FrmRegFatture.TipoLogiaDoc & " per la quale non è prevista la selezione dei documenti da bollettare/fatturare")
        End Select

        ' The temp-table viewer button is shown only when Ge.DaNoi is true.
        If Ge.DaNoi = False Then
            VisTabTempDaNoi.Visible = False
        End If

        ' Each grid gets its own new Mpu instance.
        GrigliaDocumenti.St = New Mpu
        GrigliaRighe.St = New Mpu

        Dim ct = FrmRegFatture.CS
    End Sub

    Private Sub FrmSelezioneBolleNuovo3_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Writes the option through a new connection opened from DbDitta.StrConn and closes it at
        ' once, so db is not needed here. The value is saved as a numeric string that Load reads
        ' back with Val().
        Dim xDb As New Mdb
        xDb.Open(EN, DbDitta.StrConn, My.Forms.Start, Me)
        Ge.WriteINIfile(xDb, "ScaricoDocumenti", "SoloNonSaldato", CStr(Val(OptSoloNonSaldato.Checked)))

        xDb.mClose()

        GrigliaRighe.Visible = False
    End Sub

    Private Sub PChiudi_Click(sender As Object, e As EventArgs) Handles PChiudi.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Runs when a typology is found in the combo. It first warns if the source typology equals the
    ''' target type's typology, then picks the link columns and finally forces the new-style
    ''' refresh.
    ''' </summary>
    Private Sub TipoLogiaDoc_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles TipoLogiaDoc.Trovato
        If db.RicTabN("TIPIFATTURE", "TipologiaDoc", "COD", FrmRegFatture.TipoDoc.Value) = TipoLogiaDoc.Value Then
            MsgBox("Non si dovrebbe fatturare o bollettare la tipologia " + TipoLogiaDoc.Value + " su un documento della medesima tipologia", MsgBoxStyle.Information)
            Escludo = True
        Else
            Escludo = False
        End If


        ' Each typology has its own triple of link columns in Fatture_r. For example, "f-ORD" uses
        ' ArtOrdFat, NLOrdFat and SaldoOrd. Unknown typologies get placeholder names after a
        ' message.
        Select Case TipoLogiaDoc.Value
            Case "c-DDT", "f-DDT"
                ArtXxxFat = "ArtDdtFat"
                NLXxxFat = "NLDdtFat"
                SaldoXxx = "SaldoDdt"
            Case "c-ORD", "f-ORD"
                ArtXxxFat = "ArtOrdFat"
                NLXxxFat = "NLOrdFat"
                SaldoXxx = "SaldoOrd"
            Case "c-OFF", "f-OFF"
                ArtXxxFat = "ArtOffFat"
                NLXxxFat = "NLOffFat"
                SaldoXxx = "SaldoOff"
            Case Else
                MsgBox("Tipologia " + TipoLogiaDoc.Value + " non prevista per la selezione documenti da bollettare/fatturare")
                ArtXxxFat = "ArtXXXFat"
                NLXxxFat = "NLXXXFat"
                SaldoXxx = "SaldoXXX"
        End Select

        ' Called directly with Nothing arguments, so the document list always follows the chosen
        ' typology.
        PrefreshNuovo_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' The temporary table of the selected documents' rows, for both refreshes.
    ''' </summary>
    Private Sub CreaTmpRighe()
        ' One row per source document line, keyed back to Fatture_r by NlRigaDocumento (the line's
        ' NL) and by Articolo plus Posi. Q_gia_fatt holds the quantity already invoiced and
        ' Q_da_fatt the quantity still to invoice. The lot fields are filled only when the user
        ' picks a line. Both refreshes call this first, so earlier selections are lost on each
        ' refresh.
        db.CreaTabellaTmp("#RsTmpRighe", {
            New Mdb.TabTemp("Selezionato", GetType(String), 1),
            New Mdb.TabTemp("NlRigaDocumento", GetType(Long), 1),
            New Mdb.TabTemp("Articolo", GetType(Long), 0),
            New Mdb.TabTemp("Posi", GetType(Long), 0),
            New Mdb.TabTemp("Fatturato", GetType(Boolean), 0),
            New Mdb.TabTemp("Saldo", GetType(Boolean), 0),
            New Mdb.TabTemp("Q_gia_fatt", GetType(Decimal), 0),
            New Mdb.TabTemp("Q_da_fatt", GetType(Decimal), 0),
            New Mdb.TabTemp("Lotto", GetType(String), 12),
            New Mdb.TabTemp("DtScad", GetType(Date), 0),
            New Mdb.TabTemp("CdC", GetType(String), 12),
            New Mdb.TabTemp("NlLottoScar", GetType(Long), 0),
            New Mdb.TabTemp("ArtLottoScar", GetType(Long), 0),
            New Mdb.TabTemp("VarieUmx", GetType(Decimal), 0)})
    End Sub

    Private Sub PrefreshNuovo_Click(sender As Object, e As EventArgs) Handles PrefreshNuovo.Click

        Dim Dt1 As Date, Sql As String

        ' Start time for LabelSecondi: the first number is the query time, and the second is the
        ' loop and grid load.
        Dt1 = Now

        Cursor = Cursors.WaitCursor

        CreaTmpRighe()


        Dim RsTmpRighe As New Recordset

        ' Opened on the empty table only so that RiempieRsTmpRighe can append rows with AddNew. It
        ' stays open until the scan loop ends.
        RsTmpRighe.Open(db, "Select * From #RsTmpRighe Where 1=1 ")


        ' One row per candidate document. The grids and click handlers address rows by #RsTmp.id,
        ' which CreaTabellaTmp provides beyond the columns listed here.
        db.CreaTabellaTmp("#RsTmp", {
            New Mdb.TabTemp("Selezionato", GetType(String), 1),
            New Mdb.TabTemp("Articolo", GetType(Long), 0),
            New Mdb.TabTemp("ParzialmenteFatturato", GetType(Boolean), 60),
            New Mdb.TabTemp("TotalmenteFatturato", GetType(Boolean), 60)})


        Dim RsTmp As New Recordset
        RsTmp.Open(db, "Select * From #RsTmp Where 1=1 ")


        ' Local copies of the link column names, computed again from the current typology.
        ' RiempieRsTmpRighe still relies on the form fields.
        Dim Arttmp As String = "", NLtmp As String = "", Saldotmp As String = ""

        Select Case TipoLogiaDoc.Value
            Case "c-DDT", "f-DDT"
                Arttmp = "ArtDdtFat"
                NLtmp = "NLDdtFat"
                Saldotmp = "SaldoDdt"
            Case "c-ORD", "f-ORD"
                Arttmp = "ArtOrdFat"
                NLtmp = "NLOrdFat"
                Saldotmp = "SaldoOrd"
            Case "c-OFF", "f-OFF"
                Arttmp = "ArtOffFat"
                NLtmp = "NLOffFat"
                Saldotmp = "SaldoOff"
            ' An unsupported typology releases both recordsets, restores the cursor and leaves the
            ' temp tables empty.
            Case Else
                MsgBox("Tipologia " + TipoLogiaDoc.Value + " non prevista")
                RsTmp.Dispose()
                RsTmpRighe.Dispose()
                Cursor = Cursors.Default
                Exit Sub
        End Select

        ' DDTString is the per-typology object that lists document lines with their link columns.
        ' A_D_eS is the object whose Articolo values are excluded from the list.
        Dim DDTString As String = ""
        Dim A_D_eS As String = ""
        If TipoLogiaDoc.Value = "c-DDT" Or TipoLogiaDoc.Value = "f-DDT" Then
            DDTString = "[A_0_Ddt_r_e_Scarichi]"
            A_D_eS = "A_0_DdtAPluto"
        End If
        If TipoLogiaDoc.Value = "c-ORD" Or TipoLogiaDoc.Value = "f-ORD" Then
            DDTString = "[A_0_Ordini_r_e_Scarichi]"
            A_D_eS = "A_0_OrdiniAPluto"
        End If
        If TipoLogiaDoc.Value = "c-OFF" Or TipoLogiaDoc.Value = "f-OFF" Then
            DDTString = "[A_0_Offerte_r_e_Scarichi]"
            A_D_eS = "A_0_OfferteAPluto"
        End If

        ' Copies the exclusion keys into session table #PlutoTmp. The table is dropped first
        ' because SELECT INTO fails when the target table already exists, which would happen on
        ' the second refresh. The subquery below then reads the copy.
        If A_D_eS <> "" Then
            db.Execute("IF OBJECT_ID('tempdb..#PlutoTmp') IS NOT NULL DROP TABLE #PlutoTmp")
            db.Execute("SELECT Articolo INTO #PlutoTmp FROM " & A_D_eS)
            A_D_eS = "#PlutoTmp"
        End If

        Dim RsDest As New Recordset
        ' Returns the distinct document keys of the parent's CFP and account and of the chosen
        ' typology. The right outer join keeps every line of the per-typology object and attaches
        ' its Fatture, Articoli and TipiFatture header data.
        Sql = "Select distinct dbo." & DDTString & ".Articolo, dbo.Fatture.TipoDoc, dbo.TipiFatture.TipologiaDoc, dbo.Fatture.Fatturo," & _
            " dbo.Articoli.DtDoc, dbo.Articoli.NDoc, dbo.Articoli.CFP, dbo.Articoli.Conto "
        Sql = Sql & " From dbo.TipiFatture LEFT OUTER Join  dbo.Fatture ON dbo.TipiFatture.Cod = dbo.Fatture.TipoDoc "
        Sql = Sql & " Right OUTER Join  dbo." & DDTString & " LEFT OUTER Join "
        Sql = Sql & " dbo.Articoli On dbo." & DDTString & ".Articolo = dbo.Articoli.Articolo On dbo.Fatture.Articolo = dbo." & DDTString & ".Articolo "
        Sql = Sql & " Where " & _
            Ge.Cw("Articoli.CFP", "=", FrmRegFatture.CFPInte.Value) & _
            " And " & Ge.Cw("Articoli.Conto", "=", FrmRegFatture.ContoInte.Value)

        Sql = Sql & " and " & Ge.Cw("TipiFatture.TipologiaDoc", "=", TipoLogiaDoc.Value)

        ' With the option checked, documents whose tuttosaldato is not 0 are dropped.
        If OptSoloNonSaldato.Checked Then
            Sql = Sql & " And " & Ge.Cw("dbo.Fatture.tuttosaldato", "=", 0)
        End If


        ' Grouping also by the line-level NL and closing-flag columns lets HAVING test each line.
        ' In SQL, AND binds tighter than OR, so a row passes when its NL link is NULL, or when its
        ' closing flag is 0 and the document is not in #PlutoTmp. A line with a NULL link
        ' therefore passes even for an excluded document.
        Sql = Sql & " Group By dbo." & DDTString & ".Articolo, dbo." & DDTString & "." & NLtmp & ", dbo." & DDTString & "." & Saldotmp & ", "
        Sql = Sql & " dbo.Fatture.TipoDoc, dbo.TipiFatture.TipologiaDoc, dbo.Fatture.Fatturo, dbo.Articoli.DtDoc, dbo.Articoli.NDoc, dbo.Articoli.CFP, dbo.Articoli.Conto "
        Sql = Sql & " HAVING(dbo." & DDTString & "." & NLtmp & " Is NULL) Or  (dbo." & DDTString & "." & Saldotmp & " = 0) And (dbo." & DDTString & ".Articolo "
        Sql = Sql & "       Not In  (Select  Articolo  From " & A_D_eS & "))  order by Articolo"

        RsDest.Open(db, Sql, , , , , , , 150)

        ' First timing: building and running the candidate query.
        LabelSecondi.Text = DateDiff(DateInterval.Second, Dt1, Now).ToString
        Dt1 = Now

        Do While RsDest.NoMatch = False

            ' For delivery-note typologies, a document is skipped when some Fatture_r row links to
            ' it with NL 0, a whole-document link. OrElse avoids that lookup for orders and
            ' offers, which are always taken.
            If (TipoLogiaDoc.Value = "c-DDT" Or TipoLogiaDoc.Value = "f-DDT") = False OrElse db.Esiste("Fatture_r", Arttmp, RsDest!Articolo.Value, NLtmp, 0) = False Then
                ' This refresh does not compute the partial or fully invoiced flags. Both are
                ' written as False and the grid query below does not show them.
                ScriveRsTmp(False, False, RsDest!Articolo.Value, RsTmp)
                RiempieRsTmpRighe(RsDest!Articolo.Value, RsTmpRighe)
            End If

            RsDest.MoveNext()
        Loop

        RsDest.Dispose()


        RsTmp.Dispose()
        RsTmpRighe.Dispose()


        ' Orders and offers also show ChiaveRic and RifCli. Every typology then gets the
        ' destination and transport cause columns.
        Select Case TipoLogiaDoc.Value
            Case "c-ORD", "f-ORD", "c-OFF", "f-OFF"
                Sql = "Select   #RsTmp.Selezionato, Articoli.TipoDoc, Articoli.Ndoc, Articoli.DtDoc,Fatture.ChiaveRic,Fatture.RifCli,"
            Case Else
                Sql = "Select   #RsTmp.Selezionato, Articoli.TipoDoc, Articoli.Ndoc, Articoli.DtDoc,"
        End Select

        Sql = Sql & " Articoli.Conto + ' '+ Anagrafiche.ragsoc1 as RagioneSociale, "
        Sql = Sql & " CodDest, substring(Fatture.RagSocB,1,30) as Destinazione, Fatture.Cautrasp, Fatture.DescrCauTrasp, "
        Sql = Sql & " Articoli.Pagamento as pagam,"
        Sql = Sql & " #RsTmp.id, Articoli.id, Articoli.Nprot,#RsTmp.Articolo as nreg "
        Sql = Sql & " from #RsTmp "
        ' The inner joins hide any document that lacks an Articoli, Fatture or matching
        ' Anagrafiche row.
        Sql = Sql & " INNER Join Articoli On #RsTmp.Articolo = Articoli.Articolo  INNER Join Fatture On #RsTmp.Articolo = Fatture.Articolo "
        Sql = Sql & "  INNER JOIN Anagrafiche ON Articoli.CFP = Anagrafiche.CFP And Articoli.Conto = Anagrafiche.Cod"

        GrigliaDocumenti.ZRecordSource = Sql
        GrigliaDocumenti.ZOrderBy = "DtDoc"


        ' The grid runs ZRecordSource ordered by DtDoc. The line grid is hidden until a document
        ' is clicked.
        GrigliaDocumenti.McRefresh1()
        GrigliaDocumenti.Visible = True
        GrigliaRighe.Visible = False

        LabelSecondi.Text += " - " + DateDiff(DateInterval.Second, Dt1, Now).ToString

        Cursor = Cursors.Default


    End Sub

    ''' <summary>
    ''' Alternative refresh. It selects documents flagged Fatturo = -1 and classifies each one by
    ''' how many of its lines are already invoiced. Unlike PrefreshNuovo, it relies on the link
    ''' column fields set by TipoLogiaDoc_Trovato.
    ''' </summary>
    Private Sub Prefresh_Click(sender As Object, e As EventArgs) Handles Prefresh.Click

        Dim Dt1 As Date, Sql As String

        Dt1 = Now

        Cursor = Cursors.WaitCursor

        CreaTmpRighe()


        Dim RsTmpRighe As New Recordset

        RsTmpRighe.Open(db, "Select * From #RsTmpRighe Where 1=1 ")


        db.CreaTabellaTmp("#RsTmp", {
            New Mdb.TabTemp("Selezionato", GetType(String), 1),
            New Mdb.TabTemp("Articolo", GetType(Long), 0),
            New Mdb.TabTemp("ParzialmenteFatturato", GetType(Boolean), 60),
            New Mdb.TabTemp("TotalmenteFatturato", GetType(Boolean), 60)})


        Dim RsTmp As New Recordset
        RsTmp.Open(db, "Select * From #RsTmp Where 1=1 ")


        Dim RsDest As New Recordset

        Sql = "Select                      Fatture.Articolo, Articoli.DtDoc, Articoli.NDoc, TipiFatture.TipologiaDoc"
        Sql = Sql & " From Fatture INNER Join Articoli ON Fatture.Articolo = Articoli.Articolo "
        Sql = Sql & "LEFT OUTER Join TipiFatture ON Articoli.TipoDoc = TipiFatture.Cod"
        Sql = Sql & " Where Articoli.TipoDoc <> '' "

        ' Two-argument Cw form on the typology, combined with the account filter below.
        Sql = Sql & " And " & Ge.Cw("TipiFatture.TipologiaDoc", TipoLogiaDoc.Value)

        Sql = Sql & " And Fatture.Fatturo = - 1 "


        Sql = Sql & " And " & _
              Ge.Cw("Articoli.CFP", "=", FrmRegFatture.CFPInte.Value) & _
               " And " & Ge.Cw("Articoli.Conto", "=", FrmRegFatture.ContoInte.Value)


        Sql = Sql & " ORDER BY Articoli.DtDoc"


        RsDest.Open(db, Sql)

        Do While RsDest.NoMatch = False


            ' A document that has a whole-document link (NL 0) in the typology's link columns is
            ' left out entirely.
            If db.Esiste("Fatture_r", ArtXxxFat, RsDest!Articolo.Value, NLXxxFat, 0) = False Then


                ' Counts the document's non-excluded lines and, among them, those for which
                ' RigaGiaFatturata returns 2. This refresh treats that value as an already
                ' invoiced line.
                Dim NumRigheDocToFatturare As Integer, NumRigheDocGiaFatturate As Integer

                NumRigheDocToFatturare = 0 : NumRigheDocGiaFatturate = 0


                Dim RsRigheDoc As New Recordset
                Sql = "SELECT * from Fatture_r WHERE " & Ge.Cw("Articolo", RsDest!Articolo.Value) & " And " & Ge.Cw("Escludo", False) & " order by posi"

                RsRigheDoc.Open(db, Sql)

                Do While RsRigheDoc.NoMatch = False

                    NumRigheDocToFatturare += 1

                    If RigaGiaFatturata(RsDest!Articolo.Value, RsRigheDoc!NL.Value, False, TipoLogiaDoc.Value, db, "", 0D, False) = 2 Then
                        NumRigheDocGiaFatturate += 1
                    End If

                    RsRigheDoc.MoveNext()

                Loop
                RsRigheDoc.Dispose()

                ' Decision per document. With no lines it is skipped. With none invoiced it is
                ' listed as not partial. With some but not all invoiced it is listed as partial.
                ' For example, 5 lines with 2 invoiced are listed as partial, while 5 of 5 are not
                ' listed at all.
                If NumRigheDocToFatturare > 0 Then
                    If NumRigheDocGiaFatturate = 0 Then
                        ScriveRsTmp(False, False, RsDest!Articolo.Value, RsTmp)
                        RiempieRsTmpRighe(RsDest!Articolo.Value, RsTmpRighe)
                    Else
                        If NumRigheDocGiaFatturate < NumRigheDocToFatturare Then
                            ScriveRsTmp(True, False, RsDest!Articolo.Value, RsTmp)
                            RiempieRsTmpRighe(RsDest!Articolo.Value, RsTmpRighe)
                        End If
                    End If
                End If

            End If

            RsDest.MoveNext()
        Loop
        RsDest.Dispose()

        RsTmp.Dispose()
        RsTmpRighe.Dispose()


        Select Case TipoLogiaDoc.Value
            Case "c-ORD", "f-ORD", "c-OFF", "f-OFF"
                ' This variant adds the ParzialmenteFatturato and TotalmenteFatturato flags to the
                ' grid, but not the transport columns.
                Sql = "Select   #RsTmp.Selezionato, Articoli.TipoDoc, Articoli.Ndoc, Articoli.DtDoc,Fatture.ChiaveRic,Fatture.RifCli,#RsTmp.ParzialmenteFatturato,#RsTmp.TotalmenteFatturato,"
            Case Else
                Sql = "Select   #RsTmp.Selezionato, Articoli.TipoDoc, Articoli.Ndoc, Articoli.DtDoc,#RsTmp.ParzialmenteFatturato,#RsTmp.TotalmenteFatturato,"
        End Select

        Sql = Sql & " Articoli.Conto + ' '+ Anagrafiche.ragsoc1 as RagioneSociale, "
        Sql = Sql & " CodDest, substring(Fatture.RagSocB,1,30) as Destinazione,"
        Sql = Sql & " #RsTmp.id, Articoli.id, Articoli.Nprot,#RsTmp.Articolo as nreg "
        Sql = Sql & " from #RsTmp "
        Sql = Sql & " INNER Join Articoli On #RsTmp.Articolo = Articoli.Articolo  INNER Join Fatture On #RsTmp.Articolo = Fatture.Articolo "
        Sql = Sql & "  INNER JOIN Anagrafiche ON Articoli.CFP = Anagrafiche.CFP And Articoli.Conto = Anagrafiche.Cod"


        GrigliaDocumenti.ZRecordSource = Sql
        GrigliaDocumenti.ZOrderBy = "DtDoc"

        GrigliaDocumenti.McRefresh1()
        GrigliaDocumenti.Visible = True
        GrigliaRighe.Visible = False

        ' Only one timing is shown here, covering the whole refresh.
        LabelSecondi.Text = DateDiff(DateInterval.Second, Dt1, Now)

        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Appends one #RsTmpRighe row for each non-excluded Fatture_r line of the document. A line
    ''' starts with Q_da_fatt equal to its quantity. If invoice rows link to it, their quantities
    ''' are summed into Q_gia_fatt and subtracted. For example, a quantity of 10 with linked rows of
    ''' 3 and 4 gives Q_gia_fatt 7 and Q_da_fatt 3, while linked rows totalling 12 give Q_da_fatt
    ''' -2.
    ''' </summary>
    Private Sub RiempieRsTmpRighe(Articolo As Long, RsTmpRighe As Recordset)

        Dim RsRigheDoc As New Recordset
        Dim Sql As String

        'righe corpo
        Sql = "Select Fatture_r.Articolo,Fatture_r.Posi,Fatture_r.nl, "
        Sql = Sql & " Fatture_r.Escludo, Fatture_r.codiceriga,Fatture_r.descrizione,Fatture_r.um,Fatture_r.quantita,Fatture_r.VarieUmx,Fatture_r.prezzo,Fatture_r.sc1,Fatture_r.importo, Fatture_r.CdC, Fatture_r.ID "
        Sql = Sql & " From Fatture_r "
        Sql = Sql & " Where " & _
            Ge.Cw("Fatture_r.Articolo", "=", Articolo) & _
            " and " & Ge.Cw("Fatture_r.Escludo", "=", False)


        RsRigheDoc.Open(db, Sql)

        Do While RsRigheDoc.NoMatch = False

            RsTmpRighe.AddNew()
            RsTmpRighe!Selezionato.Value = ""
            RsTmpRighe!NlRigaDocumento.Value = RsRigheDoc!NL.Value
            RsTmpRighe!Articolo.Value = Articolo
            RsTmpRighe!Posi.Value = RsRigheDoc!Posi.Value
            RsTmpRighe!Fatturato.Value = False
            RsTmpRighe!Saldo.Value = False
            RsTmpRighe!Q_gia_fatt.Value = 0
            RsTmpRighe!Q_da_fatt.Value = RsRigheDoc!Quantita.Value
            ' VarieUmx is kept so that CreaFatturaDaDdt can subtract it when the type asks for it.
            RsTmpRighe!VarieUmx.Value = RsRigheDoc!VarieUmx.Value

            RsTmpRighe!CdC.Value = RsRigheDoc!CdC.Value

            ' The link columns come from the form fields, so TipoLogiaDoc_Trovato must already
            ' have run.
            If db.Esiste("Fatture_r", ArtXxxFat, Articolo, NLXxxFat, RsRigheDoc!NL.Value) Then


                RsTmpRighe!Fatturato.Value = True

                Dim Rs1 As New Recordset

                'devono esserci massimo 2 righe 
                Rs1.Open(db, "Select * from Fatture_r Where " & _
                         Ge.Cw(ArtXxxFat, "=", Articolo) & _
                         " and " & Ge.Cw(NLXxxFat, "=", RsRigheDoc!NL.Value))

                Do While Rs1.NoMatch = False

                    ' The closing-flag column is chosen by name. Saldo becomes True if any linking
                    ' row has it set, and it is never reset within the loop.
                    If Rs1.Field(SaldoXxx).Value = True Then
                        RsTmpRighe!Saldo.Value = True
                    End If

                    RsTmpRighe!Q_gia_fatt.Value += Rs1!Quantita.Value


                    Rs1.MoveNext()
                Loop

                Rs1.Dispose()

                RsTmpRighe!Q_da_fatt.Value -= RsTmpRighe!Q_gia_fatt.Value

            End If

            ' Writes the row to the temp table before moving to the next source line.
            RsTmpRighe.Update()

            RsRigheDoc.MoveNext()

        Loop
        RsRigheDoc.Dispose()
    End Sub

    ''' <summary>
    ''' Adds one document row to #RsTmp. Selezionato starts empty, and everywhere in this form "X"
    ''' means selected.
    ''' </summary>
    Private Sub ScriveRsTmp(ParzialmenteFatturato As Boolean, TotalmenteFatturato As Boolean, Articolo As Long, RsTmp As Recordset)
        RsTmp.AddNew()
        RsTmp!ParzialmenteFatturato.Value = ParzialmenteFatturato
        RsTmp!TotalmenteFatturato.Value = TotalmenteFatturato
        RsTmp!Articolo.Value = Articolo
        RsTmp!Selezionato.Value = ""
        RsTmp.Update()

    End Sub

    ''' <summary>
    ''' A single click shows the document's lines without changing its selection. Before that, it
    ''' reads the source type's decimal settings and warns when they differ from the parent's.
    ''' </summary>
    Private Sub GrigliaDocumenti_TrovatoClick(ID As Long) Handles GrigliaDocumenti.TrovatoClick
        Dim RsTmp As New Recordset
        RsTmp.Open(db, "Select * From #RsTmp Where " & Ge.Cw("id", "=", ID))

        If RsTmp.NoMatch Then
            MsgBox("tabella #rstmp ID " & ID.ToString & "NON TROVATO")
            Exit Sub
        End If
        Dim RsFat As New Recordset
        RsFat.Open(db, "Select * From FATTURE Where " & Ge.Cw("Articolo", "=", RsTmp!Articolo.Value))

        Dim nt As String
        ' Caption text in the form "tipo <code> <description>  n. <number> del <date>", reused as
        ' the line grid title.
        nt = "tipo " + RsFat!tipodoc.Value + " " + db.RicTabN("TipiFatture", "Descrizione", "Cod", RsFat!tipodoc.Value)
        nt = nt + "  n. " + db.RicTabN("Articoli", "ndoc", "Articolo", RsTmp!Articolo.Value) + " del " + Ge.DtToString(db.RicTabN("Articoli", "dtdoc", "Articolo", RsTmp!Articolo.Value))

        DecQ = db.RicTabN("TIPIFATTURE", "DECQ", "COD", RsFat!tipodoc.Value)
        DecP = db.RicTabN("TIPIFATTURE", "DECP", "COD", RsFat!tipodoc.Value)
        ' The flag is set after the first check whether or not the values differed, so only the
        ' first clicked document is ever compared.
        If GiaSegnalatoDecQ = False Then
            If DecQ <> FrmRegFatture.DecQ Then
                MsgBox("Il n.decimali quantita" + vbCrLf + "sul tipo doc. " + RsFat!tipodoc.Value + " è " + DecQ.ToString + vbCrLf + "invece sul tipo doc. " + FrmRegFatture.TipoDocX.Value + " è " + FrmRegFatture.DecQ.ToString + vbCrLf + "(segnalazione non bloccante)", MsgBoxStyle.Exclamation)
            End If
            GiaSegnalatoDecQ = True
        End If

        If GiaSegnalatoDecP = False Then
            If DecP <> FrmRegFatture.DecP Then
                MsgBox("Il n.decimali prezzi unitari" + vbCrLf + "sul tipo doc. " + RsFat!tipodoc.Value + " è " + DecP.ToString + vbCrLf + "invece sul tipo doc. " + FrmRegFatture.TipoDocX.Value + " è " + FrmRegFatture.DecP.ToString + vbCrLf + "(segnalazione non bloccante)", MsgBoxStyle.Exclamation)
            End If
            GiaSegnalatoDecP = True
        End If
        ' Runs after DecQ and DecP are updated so that the line grid uses the new formats.
        RiempieGrigliaRighe(RsTmp!Articolo.Value, nt)

        RsFat.Dispose()
        RsTmp.Dispose()

    End Sub

    Private Sub GrigliaDocumenti_Trovato(ID As Long) Handles GrigliaDocumenti.Trovato
        SubGrigliaDocumentiTrovato(ID)
    End Sub

    ''' <summary>
    ''' Toggles the selection of a whole document and of its lines, after asking the user. A fully
    ''' invoiced document only produces a message.
    ''' </summary>
    Private Sub SubGrigliaDocumentiTrovato(ID As Long)
        Dim RsTmp As New Recordset
        RsTmp.Open(db, "Select * From #RsTmp Where " & Ge.Cw("id", "=", ID))
        If RsTmp.NoMatch Then
            MsgBox("tabella #rstmp ID " & ID.ToString & "NON TROVATO")
            Exit Sub
        End If
        Dim RsFat As New Recordset
        RsFat.Open(db, "Select * From FATTURE Where " & Ge.Cw("Articolo", "=", RsTmp!Articolo.Value))


        Dim nt As String
        nt = "tipo " + RsFat!tipodoc.Value + " " + db.RicTabN("TipiFatture", "Descrizione", "Cod", RsFat!tipodoc.Value)
        ' Unlike the single-click caption, this one breaks the line before the number.
        nt = nt + vbLf + "  n. " + db.RicTabN("Articoli", "ndoc", "Articolo", RsTmp!Articolo.Value) + " del " + Ge.DtToString(db.RicTabN("Articoli", "dtdoc", "Articolo", RsTmp!Articolo.Value))

        ' Lines are shown before the prompt so the user can see them while answering.
        RiempieGrigliaRighe(RsTmp!Articolo.Value, nt)


        ' Only checked through VerifSeGiaTotalmenteFatturato, so a document with no non-excluded
        ' lines also counts as invoiced here.
        If VerifSeGiaTotalmenteFatturato(RsTmp!Articolo.Value) Then
            MsgBox(nt & " già fatturato", MsgBoxStyle.Information)
        Else
            Dim Pfatt As String = ""

            If VerifSeGiaParzialmenteFatturato(RsTmp!Articolo.Value) Then
                Pfatt = vbLf + "(già parzialmente fatturato)"
            End If

            Dim RsTmpRighe As New Recordset

            ' The not-selected case selects the document and, among its lines, only those where
            ' RigaGiaFatturata returns less than 2. The other branch clears that same subset.
            ' Lines returning 2 keep whatever flag they had.
            If RsTmp!Selezionato.Value <> "X" Then
                ' McMsgbox returns the index of the pressed button, so 2 is "NO" and leads to
                ' cleanup without any change.
                If Ge.McMsgbox("Seleziono il documento " + vbCrLf + nt + " ?" + Pfatt, Me, {"SI", "NO"}) = 2 Then GoTo UscireDaQuestoPunto

                RsTmp!Selezionato.Value = "X"
                RsTmp.Update()

                RsTmpRighe.Open(db, "Select * from #RsTmpRighe Where " & Ge.Cw("Articolo", "=", RsTmp!Articolo.Value))

                Do While RsTmpRighe.NoMatch = False


                    If RigaGiaFatturata(RsTmp!Articolo.Value, RsTmpRighe!NlRigaDocumento.Value, False, TipoLogiaDoc.Value, db, "", 0D, False) < 2 Then
                        RsTmpRighe!Selezionato.Value = "X"
                        RsTmpRighe.Update()
                    End If

                    RsTmpRighe.MoveNext()

                Loop

                RsTmpRighe.Dispose()
            Else
                ' Deselection asks the same question and leaves through the same label on "NO".
                If Ge.McMsgbox("Deseleziono il documento " + vbCrLf + nt + " ?" + Pfatt, Me, {"SI", "NO"}) = 2 Then GoTo UscireDaQuestoPunto

                RsTmp!Selezionato.Value = ""
                RsTmp.Update()

                RsTmpRighe.Open(db, "Select * from #RsTmpRighe Where " & Ge.Cw("Articolo", "=", RsTmp!Articolo.Value))

                'ciclo di aggiornamento  #rstmpdocumenti e #rstmprighe
                Do While RsTmpRighe.NoMatch = False

                    If RigaGiaFatturata(RsTmp!Articolo.Value, RsTmpRighe!NlRigaDocumento.Value, False, TipoLogiaDoc.Value, db, "", 0D, False) < 2 Then
                        RsTmpRighe!Selezionato.Value = ""
                        RsTmpRighe.Update()
                    End If

                    RsTmpRighe.MoveNext()

                Loop

                RsTmpRighe.Dispose()
            End If

            ' Both grids are refreshed and the document grid is moved back to the clicked id. The
            ' line grid is then rebuilt so that its title and query match the document.
            GrigliaRighe.McRefresh1()
            GrigliaDocumenti.McRefresh1()
            GrigliaDocumenti.Posiziona(ID, "ID")

            RiempieGrigliaRighe(RsTmp!Articolo.Value, nt)
        End If

' Shared exit for the cancel paths and the normal path.
UscireDaQuestoPunto:
        RsFat.Dispose()
        RsTmp.Dispose()

    End Sub


    ''' <summary>
    ''' Marks every document and every line in one statement each. Unlike the single toggle, this
    ''' skips the RigaGiaFatturata check, so lines already invoiced get selected too.
    ''' </summary>
    Private Sub PSelezTutto_Click(sender As Object, e As EventArgs) Handles PSelezTutto.Click

        Cursor = Cursors.WaitCursor

        db.Execute("Update #RsTmp set Selezionato='X' where 1=1")
        db.Execute("Update #RsTmpRighe set Selezionato='X' where 1=1")

        GrigliaDocumenti.McRefresh1()
        GrigliaRighe.Visible = False

        Cursor = Cursors.Default


    End Sub

    ''' <summary>
    ''' Clears every flag in both temp tables and hides the line grid.
    ''' </summary>
    Private Sub PDeSelezTutto_Click(sender As Object, e As EventArgs) Handles PDeSelezTutto.Click

        Cursor = Cursors.WaitCursor

        db.Execute("Update #RsTmp set Selezionato='' where 1=1")
        db.Execute("Update #RsTmpRighe set Selezionato='' where 1=1")

        GrigliaDocumenti.McRefresh1()
        GrigliaRighe.Visible = False

        Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Returns True when every non-excluded line of the document has a link row whose closing flag
    ''' is set. A whole-document link (NL 0) makes it return False at once. With zero lines, both
    ''' counts are 0 and the result is True.
    ''' </summary>
    Private Function VerifSeGiaTotalmenteFatturato(Articolo As Long) As Boolean
        Dim NumRigheDoc As Integer = 0, NumRigheDocFatturate As Integer = 0, Sql As String, RsRigheDoc As New Recordset

        If db.Esiste("Fatture_r", ArtXxxFat, Articolo, NLXxxFat, 0) Then
            VerifSeGiaTotalmenteFatturato = False
            Exit Function
        End If

        Sql = "SELECT * from Fatture_r WHERE " & Ge.Cw("Articolo", Articolo) & " and " & Ge.Cw("Escludo", "=", False) & " order by posi"
        RsRigheDoc.Open(db, Sql)
        Do While RsRigheDoc.NoMatch = False
            NumRigheDoc += 1
            If db.Esiste("Fatture_r", ArtXxxFat, Articolo, NLXxxFat, RsRigheDoc!NL.Value) Then
                ' Reads the closing flag from the row matched by both the document key and the
                ' line NL, and uses it as a Boolean.
                If db.RicTabN("Fatture_r", SaldoXxx, ArtXxxFat, Articolo, NLXxxFat, RsRigheDoc!NL.Value) Then
                    NumRigheDocFatturate += 1
                End If
            End If
            RsRigheDoc.MoveNext()
        Loop
        RsRigheDoc.Dispose()
        If NumRigheDocFatturate = NumRigheDoc Then
            VerifSeGiaTotalmenteFatturato = True
        Else
            VerifSeGiaTotalmenteFatturato = False
        End If
    End Function

    ''' <summary>
    ''' Returns True as soon as at least one non-excluded line has any link row, whether closed or
    ''' not. The NL 0 whole-document link is not checked here.
    ''' </summary>
    Private Function VerifSeGiaParzialmenteFatturato(Articolo As Long) As Boolean
        Dim NumRigheDoc As Integer = 0, NumRigheDocFatturate As Integer = 0, Sql As String, RsRigheDoc As Recordset

        RsRigheDoc = New Recordset
        Sql = "SELECT * from Fatture_r WHERE " & Ge.Cw("Articolo", Articolo) & " and " & Ge.Cw("Escludo", "=", False) & " order by posi"
        RsRigheDoc.Open(db, Sql)
        Do While RsRigheDoc.NoMatch = False
            NumRigheDoc += 1
            If db.Esiste("Fatture_r", ArtXxxFat, Articolo, NLXxxFat, RsRigheDoc!NL.Value) Then
                NumRigheDocFatturate += 1
            End If
            RsRigheDoc.MoveNext()
        Loop
        RsRigheDoc.Dispose()

        If NumRigheDocFatturate > 0 Then
            VerifSeGiaParzialmenteFatturato = True
        Else
            VerifSeGiaParzialmenteFatturato = False
        End If
    End Function


    ''' <summary>
    ''' Toggles one line. Selecting opens the quantity dialog and stores the chosen quantity and
    ''' lot. Deselecting clears the line and clears the document flag when no line of it stays
    ''' selected. Lines for which RigaGiaFatturata, called with True, returns 2 are left untouched.
    ''' </summary>
    Private Sub GrigliaRigheDaFatturare_Trovato(ID As Long) Handles GrigliaRighe.Trovato

        'se ultima riga di non selezionato lo deseleziona nella griglia righe , verificae in tutte le righe dello stesso documento se rimasta una selezionata, 

        Dim RsTmpRighe As New Recordset
        RsTmpRighe.Open(db, "select * from #RsTmpRighe where " & Ge.Cw("id", "=", ID))

        If RsTmpRighe.NoMatch = True Then
            MsgBox("impossibile trovare su tabella #RsTmpRiga l'id " + ID.ToString)
            GoTo UscireDaQuestoPunto
        End If

        Dim RsRighe As New Recordset
        ' The source line is found by NL alone, taken from the temp row.
        RsRighe.Open(db, "select * from FATTURE_r where " & Ge.Cw("NL", "=", RsTmpRighe!NlRigaDocumento.Value))

        If RsRighe.NoMatch = True Then
            MsgBox("impossibile trovare su tabella fatture_R NL " + RsTmpRighe!NlRigaDocumento.Value.ToString)
            GoTo UscireDaQuestoPunto
        End If


        If RigaGiaFatturata(RsRighe!Articolo.Value, RsRighe!NL.Value, True, TipoLogiaDoc.Value, db, "", 0D, False) = 2 Then GoTo UscireDaQuestoPunto


        If RsTmpRighe!Selezionato.Value <> "X" Then


            ' The code and the remaining quantity are put into this form's hidden controls before
            ' the modal dialog, which gets a back reference to this form.
            CodiceRiga.Value = RsRighe!CodiceRiga.Value
            QuantitaDaScaricare.Value = RsTmpRighe!Q_da_fatt.Value

            Dim NewFrm As New SelezQuantitaBolle
            NewFrm.Text = "Selezione riga " + vbCrLf + RsRighe!CodiceRiga.Value + " " + RsRighe!Descrizione.Value

            NewFrm.FrmSelezioneBolle = Me

            NewFrm.ShowDialog()


            ' After the dialog closes, a quantity of 0 cancels. For example, a line whose
            ' Q_da_fatt was already 0 stays unselected unless the quantity is changed.
            If QuantitaDaScaricare.Value = 0 Then GoTo UscireDaQuestoPunto

            RsTmpRighe!Selezionato.Value = "X"

            ' The chosen quantity replaces Q_da_fatt, which CreaFatturaDaDdt later uses as the
            ' invoiced quantity. The lot, expiry and lot-unload keys are read back from this
            ' form's controls in the same way.
            RsTmpRighe!Q_da_fatt.Value = QuantitaDaScaricare.Value

            RsTmpRighe!Lotto.Value = Lotto.Value
            RsTmpRighe!DtScad.Value = DtScad.Value

            RsTmpRighe!NlLottoScar.Value = NlLottoScar.Value
            RsTmpRighe!ArtLottoScar.Value = ArtLottoScar.Value


            RsTmpRighe.Update()


            ' Selecting any line also marks its document, so Pconferma will process it.
            db.Execute("Update #RsTmp set Selezionato='X' where " & Ge.Cw("Articolo", "=", RsRighe!Articolo.Value), True)

        Else


            If Ge.McMsgbox("Deseleziono la riga " + vbCrLf + RsRighe!CodiceRiga.Value + " " + RsRighe!Descrizione.Value + " ?", Me, {"SI", "NO"}) = 2 Then GoTo UscireDaQuestoPunto

            RsTmpRighe!Selezionato.Value = ""

            RsTmpRighe.Update()

            ' All lines of the same document are rescanned. For example, with 3 lines of which one
            ' is still "X", the document stays selected.
            Dim RsTmpRighe1 As New Recordset
            RsTmpRighe1.Open(db, "Select * from #RsTmpRighe Where " & Ge.Cw("Articolo", "=", RsRighe!Articolo.Value))

            Dim DeselezionaDocumento As Boolean = True

            Do While RsTmpRighe1.NoMatch = False

                If RsTmpRighe1!Selezionato.Value = "X" Then DeselezionaDocumento = False

                RsTmpRighe1.MoveNext()
            Loop
            RsTmpRighe1.Dispose()


            If DeselezionaDocumento Then
                db.Execute("Update #RsTmp set Selezionato='' where " & Ge.Cw("Articolo", "=", RsRighe!Articolo.Value), True)
            End If


        End If

        ' Refreshes the line grid and puts it back on the same row, then refreshes the document
        ' grid so it shows the new document flag.
        GrigliaRighe.McRefresh1()
        GrigliaRighe.Posiziona(ID, "ID")
        GrigliaDocumenti.McRefresh1()

UscireDaQuestoPunto:
        RsTmpRighe.Dispose()
        RsRighe.Dispose()

    End Sub

    ''' <summary>
    ''' Points the line grid at the selected document's temp rows joined to their Fatture_r lines on
    ''' Articolo and Posi. Quantity columns use DecQ and price uses DecP.
    ''' </summary>
    Private Sub RiempieGrigliaRighe(Articolo As Long, Estremidoc As String)

        Dim Sql As String

        'righe corpo

        GrigliaRighe.zColonne.Add(New BrariZa.GrigliaX.Colonne("QUANTITA", DecQ))
        ' Format entries cover both column name sets, because orders and offers alias the columns
        ' as Q_gia_cons, Q_da_cons and Scaricato.
        GrigliaRighe.zColonne.Add(New BrariZa.GrigliaX.Colonne("Q_gia_fatt", DecQ))
        GrigliaRighe.zColonne.Add(New BrariZa.GrigliaX.Colonne("Q_gia_cons", DecQ))
        GrigliaRighe.zColonne.Add(New BrariZa.GrigliaX.Colonne("Q_da_cons", DecQ))
        GrigliaRighe.zColonne.Add(New BrariZa.GrigliaX.Colonne("Saldo", DecQ))
        GrigliaRighe.zColonne.Add(New BrariZa.GrigliaX.Colonne("Prezzo", DecP))

        GrigliaRighe.zCaption = "righe del documento " + Estremidoc

        Sql = "Select #RsTmpRighe.Selezionato,  "

        ' Typologies other than orders and offers keep the invoice-style column names.
        If TipoLogiaDoc.Value <> "c-ORD" And TipoLogiaDoc.Value <> "f-ORD" And TipoLogiaDoc.Value <> "c-OFF" And TipoLogiaDoc.Value <> "f-OFF" Then
            Sql = Sql & " Fatture_r.codiceriga,Fatture_r.descrizione,Fatture_r.um,Fatture_r.quantita,#RsTmpRighe.Q_gia_fatt,#RsTmpRighe.Q_da_fatt,#RsTmpRighe.Fatturato,#RsTmpRighe.saldo,#RsTmpRighe.Lotto,#RsTmpRighe.DtScad,#RsTmpRighe.CdC,Fatture_r.prezzo,Fatture_r.sc1,Fatture_r.importo,Fatture_r.CodIva,Fatture_r.Cfp,Fatture_r.Conto,"
        Else
            Sql = Sql & " Fatture_r.codiceriga,Fatture_r.descrizione,Fatture_r.um,Fatture_r.quantita,#RsTmpRighe.Q_gia_fatt as Q_gia_cons,#RsTmpRighe.Q_da_fatt as Q_da_cons,#RsTmpRighe.Fatturato  as Scaricato,#RsTmpRighe.saldo,#RsTmpRighe.Lotto,#RsTmpRighe.DtScad,#RsTmpRighe.CdC,Fatture_r.prezzo,Fatture_r.sc1,Fatture_r.importo,Fatture_r.CodIva,Fatture_r.Cfp,Fatture_r.Conto,"
        End If

        Sql = Sql & " Fatture_r.Articolo,Fatture_r.Posi,#rsTmpRighe.NlRigaDocumento,#RsTmpRighe.NlLottoScar,#RsTmpRighe.ArtLottoScar, " & _
            " #RsTmpRighe.ID,  #RsTmpRighe.VarieUmx "
        Sql = Sql & " from #RsTmpRighe INNER Join Fatture_r On #RsTmpRighe.Articolo = Fatture_r.Articolo And #RsTmpRighe.Posi = Fatture_r.Posi "
        Sql = Sql & "Where " & _
            Ge.Cw("Fatture_r.Articolo", "=", Articolo)

        GrigliaRighe.ZRecordSource = Sql
        GrigliaRighe.ZOrderBy = "Posi"
        GrigliaRighe.McRefresh1()
        GrigliaRighe.Visible = True
    End Sub

    ''' <summary>
    ''' Builds invoice rows for each selected document, then refreshes the parent's body grid and
    ''' totals and closes. FatturaConTuttoOk only records that at least one document was processed,
    ''' not that its rows were accepted. A document selected with no selected lines still goes
    ''' through the header checks and the reference row.
    ''' </summary>
    Private Sub Pconferma_Click(sender As Object, e As EventArgs) Handles Pconferma.Click
        Dim FatturaConTuttoOk As Boolean = False
        Dim RsTmp As New Recordset
        Cursor = Cursors.WaitCursor
        RsTmp.Open(db, "Select * From #RsTmp where Selezionato='X'")
        Do While RsTmp.NoMatch = False
            CreaFatturaDaDdt(RsTmp!Articolo.Value)
            FatturaConTuttoOk = True
            RsTmp.MoveNext()
        Loop
        RsTmp.Dispose()
        Cursor = Cursors.Default
        If FatturaConTuttoOk = False Then
            MsgBox("Non è stato selezionato alcun documento", MsgBoxStyle.Information)
            Exit Sub
        End If
        FrmRegFatture.GrigliaRigheCorpo.McRefresh1()
        FrmRegFatture.TotaliFattura()
        Me.Close()


    End Sub

    ''' <summary>
    ''' Copies one source document into the parent invoice. It first reconciles header fields
    ''' through ConfrontaCampoTestata, then may add a reference text row, then adds one body row for
    ''' each selected temp line with quantity, lot, withholding and link columns. A rejected
    ''' reference row skips the whole document, while a rejected body row is removed and the loop
    ''' goes on.
    ''' </summary>
    Private Sub CreaFatturaDaDdt(ArticoloDocumentoDaFatturare As Long)

        Dim NoEstremiDoc As Boolean, NoRifCli As Boolean, NoNLOrd As Boolean, EstremiSuRiga As Boolean, Sql As String, SaldoAnche As Boolean

        Dim RsDocumentoDaFatturare As New Recordset

        Sql = "Select *,Fatture.ChiaveRic,Articoli.Ndoc,Articoli.DtDoc From Fatture INNER Join Articoli On Fatture.Articolo = Articoli.Articolo  Where " & Ge.Cw("Fatture.Articolo", "=", ArticoloDocumentoDaFatturare)
        RsDocumentoDaFatturare.Open(db, Sql)

        ' When the type's QuantResiInVarieUmx is set, VarieUmx is subtracted from the quantity of
        ' each row below.
        Dim DecPar As Boolean = db.RicTabN("TipiFatture", "QuantResiInVarieUmx", "Cod", RsDocumentoDaFatturare.Field("TipoDoc").Value)
        Dim AttivoDatiTraspValue As String = db.RicTabN("TipiFatture", "AttivoDatiTrasp", "Cod", RsDocumentoDaFatturare.Field("TipoDoc").Value)

        ' Reference label built from the type's RiferimPerFatturazione, or a default word per
        ' typology when that is empty. For example, an order with number 5 becomes "Ordine  N. 5
        ' DEL <formatted date> (<type code>)".
        Dim Estremidoc As String = db.RicTabN("TipiFatture", "RiferimPerFatturazione", "Cod", RsDocumentoDaFatturare!TipoDoc.Value)

        If Estremidoc = "" Then
            Select Case TipoLogiaDoc.Value
                Case "c-DDT", "f-DDT"
                    Estremidoc = "DDT"
                Case "c-ORD", "f-ORD"
                    Estremidoc = "Ordine"
                Case "c-OFF", "f-OFF"
                    Estremidoc = "Offerta"
                Case Else
                    Estremidoc = "Documento"
            End Select
        End If
        Estremidoc = Estremidoc + "  N. " + RsDocumentoDaFatturare!NDOC.Value + " DEL " + Ge.DtToString(RsDocumentoDaFatturare!DTDOC.Value)
        Estremidoc = Estremidoc + " (" + RsDocumentoDaFatturare!TIPODOC.Value + ")"

        ' Overwritten without comparison, so with several documents the last one processed sets
        ' it.
        FrmRegFatture.RagSocA.Value = RsDocumentoDaFatturare.Field("RagSocA").Value

        ' The parent's value is passed ByRef. For a property argument, VB writes the possibly
        ' changed value back to the property after the call returns.
        ConfrontaCampoTestata(FrmRegFatture.CodDest.zCaption, FrmRegFatture.CodDest.Value, RsDocumentoDaFatturare.Field("CodDest").Value, Estremidoc)
        ConfrontaCampoTestata(FrmRegFatture.Pagamento.zCaption, FrmRegFatture.Pagamento.Value, RsDocumentoDaFatturare.Field("pagamento").Value, Estremidoc)
        ConfrontaCampoTestata(FrmRegFatture.DescrPagamento.zCaption, FrmRegFatture.DescrPagamento.Value, RsDocumentoDaFatturare.Field("descrpagamento").Value, Estremidoc)
        ConfrontaCampoTestata(FrmRegFatture.Iban.zCaption, FrmRegFatture.Iban.Value, RsDocumentoDaFatturare.Field("iban").Value, Estremidoc)
        ConfrontaCampoTestata(FrmRegFatture.Banca.zCaption, FrmRegFatture.Banca.Value, RsDocumentoDaFatturare.Field("banca").Value, Estremidoc)

        ' The first message appears whenever the document uses VAT-inclusive prices, and the
        ' second when it differs from the invoice. The invoice then takes the document's value
        ' anyway, so the last document processed decides.
        If RsDocumentoDaFatturare.Field("PrezziIvati").Value = True Then
            MsgBox("il documento " & Estremidoc & " e'impostato con prezzi ivati e scorporo, altri documenti da fatturare devono essere impostati allo stesso modo, altrimenti la fattura non sarà calcolata correttamente", MsgBoxStyle.Information)
        End If
        If FrmRegFatture.PrezziIvati.Value <> RsDocumentoDaFatturare.Field("PrezziIvati").Value Then
            MsgBox("il documento " & Estremidoc & " ha la casella 'prezzi ivati' impostata diversamente dalla fattura (la fattura potrebbe non essere calcolata correttamente)", MsgBoxStyle.Information)
        End If
        FrmRegFatture.PrezziIvati.Value = RsDocumentoDaFatturare.Field("PrezziIvati").Value

        ConfrontaCampoTestata(FrmRegFatture.PaOrdine.zCaption, FrmRegFatture.PaOrdine.Value, RsDocumentoDaFatturare.Field("PaOrdine").Value, Estremidoc)
        ConfrontaCampoTestata(FrmRegFatture.PaDataOrdine.zCaption, FrmRegFatture.PaDataOrdine.Value, RsDocumentoDaFatturare.Field("PaDataOrdine").Value, Estremidoc)
        ConfrontaCampoTestata(FrmRegFatture.PaCig.zCaption, FrmRegFatture.PaCig.Value, RsDocumentoDaFatturare.Field("PaCig").Value, Estremidoc)
        ConfrontaCampoTestata(FrmRegFatture.PaCup.zCaption, FrmRegFatture.PaCup.Value, RsDocumentoDaFatturare.Field("PaCup").Value, Estremidoc)
        ConfrontaCampoTestata(FrmRegFatture.PaCommessa.zCaption, FrmRegFatture.PaCommessa.Value, RsDocumentoDaFatturare.Field("PaCommessa").Value, Estremidoc)

        ' ChiaveRic is reconciled unless the source type sets NoChiaveRic_da_Doc_a_Doc.
        If Not CBool(db.RicTabN("TipiFatture", "NoChiaveRic_da_Doc_a_Doc", "Cod", RsDocumentoDaFatturare.Field("TipoDoc").Value)) Then
            ConfrontaCampoTestata(FrmRegFatture.ChiaveRic.zCaption, FrmRegFatture.ChiaveRic.Value, RsDocumentoDaFatturare.Field("ChiaveRic").Value, Estremidoc)
        End If

        ConfrontaCampoTestata(FrmRegFatture.Agente.zCaption, FrmRegFatture.Agente.Value, RsDocumentoDaFatturare.Field("Agente").Value, Estremidoc)

        ' The transport cause is compared for "c-DDT" only. For orders and offers it is compared
        ' only when the type's AttivoDatiTrasp is true, and the remaining transport fields only
        ' when NoSegnalazDatiTrasp is false.
        If TipoLogiaDoc.Value = "c-DDT" Then
            ConfrontaCampoTestata(FrmRegFatture.CauTrasp.zCaption, FrmRegFatture.CauTrasp.Value, RsDocumentoDaFatturare.Field("CauTrasp").Value, Estremidoc)
        End If

        If (TipoLogiaDoc.Value = "c-ORD" Or TipoLogiaDoc.Value = "f-ORD" Or TipoLogiaDoc.Value = "c-OFF" Or TipoLogiaDoc.Value = "f-OFF") AndAlso CBool(AttivoDatiTraspValue) Then
            ConfrontaCampoTestata(FrmRegFatture.CauTrasp.zCaption, FrmRegFatture.CauTrasp.Value, RsDocumentoDaFatturare.Field("CauTrasp").Value, Estremidoc)
            If Not NoSegnalazDatiTrasp Then
                ConfrontaCampoTestata(FrmRegFatture.DescrCauTrasp.zCaption, FrmRegFatture.DescrCauTrasp.Value, RsDocumentoDaFatturare.Field("DescrCauTrasp").Value, Estremidoc)
                ConfrontaCampoTestata(FrmRegFatture.Trasporto.zCaption, FrmRegFatture.Trasporto.Value, RsDocumentoDaFatturare.Field("Trasporto").Value, Estremidoc)
                ConfrontaCampoTestata(FrmRegFatture.Porto.zCaption, FrmRegFatture.Porto.Value, RsDocumentoDaFatturare.Field("Porto").Value, Estremidoc)
                ConfrontaCampoTestata(FrmRegFatture.Aspetto.zCaption, FrmRegFatture.Aspetto.Value, RsDocumentoDaFatturare.Field("Aspetto").Value, Estremidoc)
                ConfrontaCampoTestata(FrmRegFatture.DescrAspetto.zCaption, FrmRegFatture.DescrAspetto.Value, RsDocumentoDaFatturare.Field("DescrAspetto").Value, Estremidoc)
                ConfrontaCampoTestata(FrmRegFatture.Vettore.zCaption, FrmRegFatture.Vettore.Value, RsDocumentoDaFatturare.Field("Vettore").Value, Estremidoc)
                ConfrontaCampoTestata(FrmRegFatture.DescrVettore.zCaption, FrmRegFatture.DescrVettore.Value, RsDocumentoDaFatturare.Field("DescrVettore").Value, Estremidoc)
            End If
        End If


        ' Type flags that decide the reference text. NoNLOrd is read from SaldoContoOrd and, for
        ' orders and offers, adds an "in conto" or "a saldo" note to each row.
        NoEstremiDoc = db.RicTabN("TipiFatture", "NoEstremiDoc", "Cod", RsDocumentoDaFatturare.Field("TipoDoc").Value)


        NoRifCli = db.RicTabN("TipiFatture", "NoRifCli", "Cod", RsDocumentoDaFatturare.Field("TipoDoc").Value)

        'qui esiste un doc a cui è applicato un saldo conto ordine, se sul tipo doc viene attivata tale opzione, bisogna passare sulla fattura indicando in quale misura è stato evaso l'ordine
        NoNLOrd = db.RicTabN("TipiFatture", "SaldoContoOrd", "Cod", RsDocumentoDaFatturare.Field("TipoDoc").Value)

        'lettura tipo fat per verificare le  modalita di richiamo della bolla
        EstremiSuRiga = db.RicTabN("TipiFatture", "EstremiSuRiga", "Cod", RsDocumentoDaFatturare.Field("TipoDoc").Value)

        ' Rif joins the reference label (unless NoEstremiDoc) and RifCli on a new line (unless
        ' NoRifCli or empty). For example, with both flags false and RifCli "ABC", Rif is the
        ' label, a CRLF, then "ABC". Without EstremiSuRiga it becomes its own text row ahead of
        ' the lines.
        Dim Rif As String = ""

        If NoEstremiDoc = False Or NoRifCli = False Then
            If NoEstremiDoc = False Then Rif = Rif & Estremidoc
            If NoRifCli = False And RsDocumentoDaFatturare.Field("RifCli").Value <> "" Then
                If Rif <> "" Then Rif = Rif & vbCrLf
                Rif = Rif + RsDocumentoDaFatturare.Field("RifCli").Value
            End If
            If EstremiSuRiga = False Then
                If Rif <> "" Then

                    ' Body rows are always added in this order: set NuovaRigaCorpo, call
                    ' FunzNuovaRigaCorpo, fill the fields, then call FunzConfermaRigaCorpo, where
                    ' 0 means rejected and FunzEliminaRigaCorpo discards the row.
                    FrmRegFatture.NuovaRigaCorpo = True
                    FrmRegFatture.FunzNuovaRigaCorpo()

                    FrmRegFatture.DescrizioneCorpo.Value = Rif

                    FrmRegFatture.Escludo.Value = Escludo

                    If FrmRegFatture.FunzConfermaRigaCorpo(Estremidoc, False, "", False, False) = 0 Then
                        MsgBox("impossibile fatturare il documento " + Estremidoc, MsgBoxStyle.Information)
                        FrmRegFatture.FunzEliminaRigaCorpo()
                        ' A rejected reference row skips every line of this document.
                        GoTo UscireDaQuestoPunto
                    End If
                End If

            End If
        End If


        Dim DocPartiPartiteMancanoCampi As Boolean = False

        Dim RsModificabile As New Recordset
        ' Only this document's selected temp lines are read, in Posi order.
        RsModificabile.Open(db, "Select * from #RsTmpRighe Where Selezionato='X' and " & Ge.Cw("Articolo", "=", ArticoloDocumentoDaFatturare) & "order by Posi")

        Do While RsModificabile.NoMatch = False

            Dim RsRigheDocDaFatturare As New Recordset

            ' The source line is reread by NL to get the fields the temp table does not hold.
            RsRigheDocDaFatturare.Open(db, "Select * from Fatture_r Where " & Ge.Cw("NL", "=", RsModificabile.Field("NlRigaDocumento").Value))

            FrmRegFatture.NuovaRigaCorpo = True
            FrmRegFatture.FunzNuovaRigaCorpo()

            ' NoCodiceRigaTrovato is True only while the code is assigned.
            FrmRegFatture.NoCodiceRigaTrovato = True
            FrmRegFatture.CodiceRigaCorpo.Value = RsRigheDocDaFatturare.Field("CodiceRiga").Value
            FrmRegFatture.NoCodiceRigaTrovato = False

            FrmRegFatture.CodPrCliCorpo.Value = RsRigheDocDaFatturare.Field("CodPrCli").Value


            Dim RigaLotto As String = ""
            ' With a lot-unload NL, the description gets a new line with the CaricaScrittaLotto
            ' label and the lot, plus " scad." and the expiry unless it equals Ge.Dt010180(), the
            ' value this form treats as no date.
            If RsModificabile.Field("NlLottoScar").Value <> 0 Then
                'leggere dati lotto scaricato , trovarlo con NL corrisondente e ricavare lotto e data scadenza se valorizzata
                Dim RsTmpLotto As New Recordset
                RsTmpLotto.Open(db, "Select * From Fatture_r where " & Ge.Cw("Nl", "=", RsModificabile.Field("NlLottoScar").Value))
                If RsTmpLotto.NoMatch = True Then
                    MsgBox("Nl " + RsModificabile.Field("NlLottoScar").Value.ToString + "NON TROVATO")
                Else
                    RigaLotto = vbCrLf + CaricaScrittaLotto(RsRigheDocDaFatturare.Field("CodiceRiga").Value, db) + " " + RsTmpLotto.Field("Lotto").Value
                    If RsTmpLotto.Field("DtScad").Value <> Ge.Dt010180() Then
                        RigaLotto += " scad." + Ge.DtToString(RsTmpLotto.Field("DtScad").Value)
                    End If
                End If
                RsTmpLotto.Dispose()
            End If

            FrmRegFatture.UMCorpo.Value = RsRigheDocDaFatturare.Field("UM").Value
            ' Invoiced quantity is the chosen Q_da_fatt. With DecPar and a nonzero VarieUmx, that
            ' value is subtracted and " -r" is added to the description. For example, Q_da_fatt 10
            ' with VarieUmx 2 gives 8.
            Dim QuanResidua As Decimal = RsModificabile.Field("Q_da_fatt").Value
            Dim NotaEventualeOrigineDaDoppiaScaricoPerDDTValorizzati As String = ""

            If DecPar And RsModificabile.Field("VarieUmx").Value <> 0 Then
                QuanResidua -= RsModificabile.Field("VarieUmx").Value
                NotaEventualeOrigineDaDoppiaScaricoPerDDTValorizzati = " -r"
            End If

            FrmRegFatture.QuantitaCorpo.Value = QuanResidua

            FrmRegFatture.DescrizioneCorpo.Value = RsRigheDocDaFatturare.Field("Descrizione").Value + NotaEventualeOrigineDaDoppiaScaricoPerDDTValorizzati + RigaLotto


            FrmRegFatture.PrezzoCorpo.Value = RsRigheDocDaFatturare.Field("Prezzo").Value

            FrmRegFatture.Sc1Corpo.Value = RsRigheDocDaFatturare.Field("Sc1").Value
            FrmRegFatture.Sc2Corpo.Value = RsRigheDocDaFatturare.Field("Sc2").Value
            FrmRegFatture.Sc3Corpo.Value = RsRigheDocDaFatturare.Field("Sc3").Value

            FrmRegFatture.ImportoCorpo.Value = RsRigheDocDaFatturare.Field("Importo").Value

            FrmRegFatture.CodIvaCorpo.Value = RsRigheDocDaFatturare.Field("CodIva").Value
            FrmRegFatture.CfpCorpo.Value = RsRigheDocDaFatturare.Field("Cfp").Value
            FrmRegFatture.ContoCorpo.Value = RsRigheDocDaFatturare.Field("Conto").Value

            FrmRegFatture.LottoCorpo.Value = RsModificabile.Field("Lotto").Value
            FrmRegFatture.DtScadCorpo.Value = RsModificabile.Field("DtScad").Value
            FrmRegFatture.NLlottoScar.Value = RsModificabile.Field("NlLottoScar").Value
            FrmRegFatture.ArtlottoScar.Value = RsModificabile.Field("ArtLottoScar").Value


            FrmRegFatture.ProvvCorpo.Value = RsRigheDocDaFatturare.Field("Provv").Value
            FrmRegFatture.CdCCorpo.Value = RsRigheDocDaFatturare.Field("CdC").Value

            FrmRegFatture.Umx.Value = RsRigheDocDaFatturare.Field("umx").Value
            FrmRegFatture.QuantitaUmx.Value = RsRigheDocDaFatturare.Field("QuantitaUmx").Value 'ATTENZIONE, PER DDT DELLO STESSO TIPO DOC, NON DOVESSERO AVERE IL MEDESIMO UMX E QTAUMX (IN CASO DI CONVERSIONI DIVERSE) VIENE MEGLIO COMPILARE RIGA PER RIGA( PER OGNI DOC ?) UNA RIGA CORPO DI *TESTO*
            FrmRegFatture.ConvUmx.Value = RsRigheDocDaFatturare.Field("ConvUmx").Value
            FrmRegFatture.PesoUmx.Value = RsRigheDocDaFatturare.Field("PesoUmx").Value

            ' With the UMX panel enabled and a nonzero conversion, the secondary quantity is
            ' recomputed as quantity divided by ConvUmx and rounded to the field's maximum
            ' decimals. For example, 10 / 4 gives 2.5. A zero conversion keeps the source value
            ' and avoids dividing by zero.
            If FrmRegFatture.PanelUmx.Enabled Then
                If FrmRegFatture.ConvUmx.Value <> 0 Then
                    Dim xQuantitaUmx As Decimal = FrmRegFatture.QuantitaCorpo.Value / FrmRegFatture.ConvUmx.Value
                    xQuantitaUmx = Arrotonda(xQuantitaUmx, FrmRegFatture.QuantitaUmx.zMaxDecimali, 3)
                    FrmRegFatture.QuantitaUmx.Value = xQuantitaUmx
                End If
            End If

            ' Without split payment, both withholdings are copied from the source line. With split
            ' payment, withholding A is derived from the VAT code's SplitPayCodRitA and computed
            ' on the row amount, and B is left as the new row had it.
            If FrmRegFatture.RivaSplitPayment = False Then
                FrmRegFatture.RitACorpo.Value = RsRigheDocDaFatturare.Field("RitA").Value
                FrmRegFatture.ImpRitACorpo.Value = RsRigheDocDaFatturare.Field("ImpRitA").Value
                FrmRegFatture.ContoRitACorpo.Value = RsRigheDocDaFatturare.Field("ContoRitA").Value

                FrmRegFatture.RitBCorpo.Value = RsRigheDocDaFatturare.Field("RitB").Value
                FrmRegFatture.ImpRitBCorpo.Value = RsRigheDocDaFatturare.Field("ImpRitB").Value
                FrmRegFatture.ContoRitBCorpo.Value = RsRigheDocDaFatturare.Field("ContoRitB").Value
            Else
                FrmRegFatture.RitACorpo.Value = db.RicTabN("CodiciIva", "SplitPayCodRitA", "cod", FrmRegFatture.CodIvaCorpo.Value)
                FrmRegFatture.ImpRitACorpo.Value = CalcoloRitenutaN(FrmRegFatture.ImportoCorpo.Value, FrmRegFatture.RitACorpo.Value, db)
                FrmRegFatture.ContoRitACorpo.Value = db.RicTabN("RITENUTE", "CONTO", "COD", FrmRegFatture.RitACorpo.Value)
                FrmRegFatture.CheckRitCorpo.Checked = True
            End If

            FrmRegFatture.SolaIva.Value = RsRigheDocDaFatturare.Field("SolaIva").Value


            'si deve permettere una fattura depurata di importo righe saldo , ma il saldo deve essere comunicato
            SaldoAnche = False


            ' The row closes the source line when its quantity minus (already invoiced plus now
            ' invoiced) is 0 or less. For example, a quantity of 10 with 7 invoiced closes with 3
            ' now but not with 2. The VarieUmx subtraction is not part of this test.
            If RsRigheDocDaFatturare.Field("Quantita").Value - (RsModificabile.Field("Q_gia_fatt").Value + RsModificabile.Field("Q_da_fatt").Value) <= 0 Then

                SaldoAnche = True

            End If

            ' These are the same columns the refreshes search through ArtXxxFat and NLXxxFat, so
            ' once saved, the line shows as invoiced at the next refresh.
            Select Case TipoLogiaDoc.Value
                Case "c-DDT", "f-DDT"
                    FrmRegFatture.ArtDdtFat.Value = RsDocumentoDaFatturare!ARTICOLO.Value
                    FrmRegFatture.NLDdtFat.Value = RsRigheDocDaFatturare.Field("NL").Value
                    FrmRegFatture.SaldoDdt.Value = SaldoAnche
                Case "c-ORD", "f-ORD"
                    FrmRegFatture.ArtOrdFat.Value = RsDocumentoDaFatturare!ARTICOLO.Value
                    FrmRegFatture.NLOrdFat.Value = RsRigheDocDaFatturare.Field("NL").Value


                    FrmRegFatture.SaldoOrd.Value = SaldoAnche
                    If NoNLOrd Then
                        Dim ss2 As String = ""
                        If SaldoAnche = False Then
                            ss2 = "in conto ordine"
                        Else
                            ss2 = "a saldo ordine"
                        End If

                        ' With EstremiSuRiga, the reference text goes on the row note, since no
                        ' separate reference row was added.
                        If EstremiSuRiga Then ss2 = ss2 + Rif
                        FrmRegFatture.DescrizioneCorpo.Value = FrmRegFatture.DescrizioneCorpo.Value + vbCrLf + ss2
                    End If

                Case "c-OFF", "f-OFF"

                    FrmRegFatture.ArtOffFat.Value = RsDocumentoDaFatturare!ARTICOLO.Value
                    FrmRegFatture.NLOffFat.Value = RsRigheDocDaFatturare.Field("NL").Value

                    FrmRegFatture.SaldoOff.Value = SaldoAnche


                    If NoNLOrd Then
                        Dim ss2 As String = ""
                        If SaldoAnche = False Then
                            ss2 = "in conto off."
                        Else
                            ss2 = "a saldo off."
                        End If

                        If EstremiSuRiga Then ss2 = ss2 + Rif
                        FrmRegFatture.DescrizioneCorpo.Value = FrmRegFatture.DescrizioneCorpo.Value + vbCrLf + ss2
                    End If

                Case Else

                    MsgBox("Tipologia " + TipoLogiaDoc.Value + " errata (inserimento estremi art e Nl su riga")
            End Select


            ' This local string shadows the form's CodiceRiga control. It is the label passed to
            ' FunzConfermaRigaCorpo.
            Dim CodiceRiga As String = Estremidoc + vbCrLf + " riga " + RsRigheDocDaFatturare!posi.Value.ToString + vbLf + "'" + RsRigheDocDaFatturare!CodiceRiga.Value + " " + RsRigheDocDaFatturare!Descrizione.Value + "'"
            Dim SaltafinoaProssimoDoc As Boolean = False


            ' Only customer orders and offers pass True here, while supplier ones pass False.
            If TipoLogiaDoc.Value = "c-ORD" Or TipoLogiaDoc.Value = "c-OFF" Then SaltafinoaProssimoDoc = True

            FrmRegFatture.Escludo.Value = Escludo

            ' A missing price is only a warning, and the row is still submitted.
            If FrmRegFatture.QuantitaCorpo.Value <> 0 AndAlso FrmRegFatture.PrezzoCorpo.Value = 0 Then
                MsgBox("Doocumento " + Estremidoc + vbCrLf + " nella riga " + RsRigheDocDaFatturare!posi.Value.ToString + vbLf + "'" + RsRigheDocDaFatturare!CodiceRiga.Value + " " + RsRigheDocDaFatturare!Descrizione.Value + "'" + vbLf + "MANCA IL PREZZO", MsgBoxStyle.Exclamation)
            End If

            ' A rejected row is removed, flagged for the final summary, and the loop goes on with
            ' the next line.
            If FrmRegFatture.FunzConfermaRigaCorpo(CodiceRiga, SaltafinoaProssimoDoc, "", False, True) = 0 Then

                DocPartiPartiteMancanoCampi = True

                MsgBox("Il documento " + Estremidoc + vbCrLf + " riga " + RsRigheDocDaFatturare!posi.Value.ToString + vbLf + "'" + RsRigheDocDaFatturare!CodiceRiga.Value + " " + RsRigheDocDaFatturare!Descrizione.Value + "'" + vbLf + "non puo essere fatturata in quanto non sono compilati correttamente tutti i campi sul documento" + vbLf + "(bisogna provvedere a correggere il documento, altrimenti potrebbe risultare una fatturazione che non include tutte le righe)", MsgBoxStyle.Information)
                FrmRegFatture.FunzEliminaRigaCorpo()
            End If

            RsRigheDocDaFatturare.Dispose()

            RsModificabile.MoveNext()

        Loop

        RsModificabile.Dispose()

        If DocPartiPartiteMancanoCampi Then MsgBox("Documento " + Estremidoc + vbLf + "ci sono righe con dati per fatturazione mancanti o errati" + vbLf + "(bisogna provvedere a correggere il documento, altrimenti potrebbe risultare una fattura che non include tutte le righe del documento stesso)", MsgBoxStyle.Information)


' Also reached when the reference row is rejected, so no body rows are added for that document.
UscireDaQuestoPunto:
        RsDocumentoDaFatturare.Dispose()


    End Sub


    ''' <summary>
    ''' Reconciles one invoice header field with the source document. An empty invoice value ("" or,
    ''' for dates, Ge.Dt010180()) silently takes the document's value. A filled value that differs
    ''' asks Yes/No to replace it when the document's value is filled, and only informs otherwise.
    ''' Equal values do nothing. For example, invoice "A" with document "B" asks, while invoice ""
    ''' becomes "B".
    ''' </summary>
    Private Sub ConfrontaCampoTestata(ByVal FrmRegFattureXXXXzCaption As String, ByRef FrmRegFattureXXXXValue As Object, RsDocumentoDaFattXXXXValue As Object, EstremiDoc As String)
        Dim RichiestaSemp As Boolean = False
        If IsDate(FrmRegFattureXXXXValue) = False Then
            If FrmRegFattureXXXXValue <> "" Then
                RichiestaSemp = True
            End If
        Else
            If FrmRegFattureXXXXValue <> Ge.Dt010180() Then
                RichiestaSemp = True
            End If
        End If


        If RichiestaSemp Then

            If RsDocumentoDaFattXXXXValue <> FrmRegFattureXXXXValue Then

                Dim stringa As String = ""
                stringa = "Sul documento " + FrmRegFatture.LabelDescrTipoDoc.Text

                stringa = stringa + " il campo '" + FrmRegFattureXXXXzCaption + "' è già valorizzato = " + FrmRegFattureXXXXValue.ToString + vbCrLf
                stringa = stringa + "Sul documento " + EstremiDoc

                Dim RichiestaSo As Boolean = False
                If IsDate(RsDocumentoDaFattXXXXValue) = False Then
                    If RsDocumentoDaFattXXXXValue <> "" Then
                        RichiestaSo = True
                    End If
                Else
                    If RsDocumentoDaFattXXXXValue <> Ge.Dt010180() Then
                        RichiestaSo = True
                    End If
                End If

                If RichiestaSo Then

                    stringa = stringa + " il medesimo campo è valorizzato = " + RsDocumentoDaFattXXXXValue.ToString
                    stringa = stringa + vbCrLf + "Modifico il valore " + FrmRegFattureXXXXValue.ToString + " con " + RsDocumentoDaFattXXXXValue.ToString + "?"

                    If MsgBox(stringa, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, FrmRegFattureXXXXzCaption) = MsgBoxResult.Yes Then
                        FrmRegFattureXXXXValue = RsDocumentoDaFattXXXXValue
                    End If
                Else
                    stringa = stringa + " il medesimo campo non è valorizzato"
                    MsgBox(stringa, MsgBoxStyle.Information, FrmRegFattureXXXXzCaption)


                End If
            End If
        Else
            ' The change reaches the parent only because the argument is ByRef and was passed as a
            ' property.
            FrmRegFattureXXXXValue = RsDocumentoDaFattXXXXValue
        End If

    End Sub

    ''' <summary>
    ''' Shows the raw #RsTmpRighe contents, and the button is visible only when Ge.DaNoi is true.
    ''' </summary>
    Private Sub VisTabTempDaNoi_Click(sender As Object, e As EventArgs) Handles VisTabTempDaNoi.Click
        Dim RsTmpDaNoi As New Recordset

        RsTmpDaNoi.Open(db, "Select * From #RsTmpRighe Where 1=1 ")

        RsTmpDaNoi.TmpVisualizza("#RsTmpRighe")
        RsTmpDaNoi.Dispose()
    End Sub


    ''' <summary>
    ''' The option is applied only by the next refresh query.
    ''' </summary>
    Private Sub OptSoloNonSaldato_CheckedChanged(sender As Object, e As EventArgs) Handles OptSoloNonSaldato.CheckedChanged
    End Sub

    ''' <summary>
    ''' Turns on the document grid's text filter and reloads it.
    ''' </summary>
    Private Sub pFiltraTesto_Click(sender As Object, e As EventArgs) Handles pFiltraTesto.Click
        GrigliaDocumenti.zAbilitaFiltra = True
        GrigliaDocumenti.McRefresh1()
    End Sub
End Class
