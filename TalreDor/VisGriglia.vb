' Shows the rows of a table or query in the grid GrigliaMov and lets the user act on them: a
' double-click on a row, reported through Trovato, opens a related form chosen by the table name
' in TabellaPerAprireConDoppioClick. Other buttons export the grid's rows to CSV, print them, turn
' on filtering or restore ID ordering. Every action reads through the grid's own Db and
' ZRecordSource, so the caller must set the grid's query before these actions run.
Imports BrariZa
Imports GeneralCls
Imports Utility
Imports Extensions
Imports MpuRe2

Public Class VisGriglia
    Dim Ge As New GeneralCls.GeneralCls
    ''' <summary>
    ''' One logger is shared by every instance of the form.
    ''' </summary>
    Shared mylogger As Extensions.Logger = Utility.LOGGERINIT.myLogger
    Private Sub VisGriglia_Enter(sender As Object, e As EventArgs) Handles Me.Enter

    End Sub

    Private Sub VisGriglia_GotFocus(sender As Object, e As EventArgs) Handles Me.GotFocus

    End Sub

    Private Sub VisGriglia_Leave(sender As Object, e As EventArgs) Handles Me.Leave

    End Sub

    Private Sub VisGriglia_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Labels whose text still equals their control name are cleared, so designer placeholder
        ' text is never shown, while text set before Load is kept.
        If Label1.Text = Label1.Name Then Label1.Text = ""
        If LabelTotali.Text = LabelTotali.Name Then LabelTotali.Text = ""
    End Sub

    Private Sub VisGriglia_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub PercCostoDed_zLeave(Valore As Object, ValorePrec As Object)

    End Sub

    Private Sub LabelCostoDed_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Receives the ID of the clicked row and picks an action by table name; an empty label does
    ''' nothing, and some recognised names only end the handler without opening anything.
    ''' </summary>
    Private Sub GrigliaMov_Trovato(ID As Long) Handles GrigliaMov.Trovato
        Dim Db As New MdbSQL.Mdb
        If TabellaPerAprireConDoppioClick.Text = "" Then Exit Sub
        Dim NomeTabella As String = ""
        ' When the text starts with "#", every "#" is removed to get the name compared below; the
        ' queries still use the label text as it stands.
        If TabellaPerAprireConDoppioClick.Text.StartsWith("#") Then
            NomeTabella = TabellaPerAprireConDoppioClick.Text.Replace("#", "")
        Else
            NomeTabella = TabellaPerAprireConDoppioClick.Text
        End If

        ' Rows are read through the grid's own connection, so the lookup sees the same data the
        ' grid shows.
        Db = GrigliaMov.Db
        Dim rs As New MdbSQL.Recordset
        Dim Nreg As Long
        ' For the product list, the product code opens the movements-by-product form with that
        ' code as the lower bound and an empty upper bound; a row with an empty code ends quietly.
        If NomeTabella = "TmpGrElencoProdottiNew" Then
            Dim RsArt As New MdbSQL.Recordset
            RsArt.Open(Db, "Select * from " & TabellaPerAprireConDoppioClick.Text & " where " & Ge.Cw("ID", "=", ID), False, "", Nothing, False, False, Nothing, 30)
            If RsArt.NoMatch Then
                MsgBox("Non trovo ID " & ID.ToString() & " nella tabella movimenti", vbCritical)
                RsArt.Dispose()
                Exit Sub
            End If
            If RsArt.Field("cod").Value = "" Then
                RsArt.Dispose()
                Exit Sub
            End If

            ' The target form is opened before its filter fields are set.
            ApreForm(My.Forms.MovimentiPerProdotto, My.Forms.Start, True, True)
            My.Forms.MovimentiPerProdotto.DaProdotto.Value = RsArt.Field("Cod").Value
            My.Forms.MovimentiPerProdotto.AaProdotto.Value = ""
            RsArt.Dispose()

        ElseIf NomeTabella = "TmpGrPerMese" Or NomeTabella = "TmpGrCee" Or NomeTabella = "TmpGrDB" Then
        ElseIf NomeTabella = "TmpGrBilVer" Or NomeTabella = "TmpGrConfCostiRicavi" Then
            ' For the trial balance and cost/revenue tables, the row's CFP type and account open
            ' the movements-by-account form; an empty CFP ends quietly.
            Dim RsMov As New MdbSQL.Recordset
            RsMov.Open(Db, "Select * from " & TabellaPerAprireConDoppioClick.Text & " where " & Ge.Cw("ID", "=", ID), False, "", Nothing, False, False, Nothing, 30)
            If RsMov.NoMatch Then
                MsgBox("Non trovo ID " & ID.ToString() & " nella tabella movimenti", vbCritical)
                RsMov.Dispose()
                Exit Sub
            End If
            If RsMov.Field("Cfp").Value = "" Then
                RsMov.Dispose()
                Exit Sub
            End If
            ' For type "P", the account's ContoRiepCF value is looked up in Anagrafiche; unless it
            ' is also "P", the user is told to open customers or suppliers instead and no form
            ' opens. Example: CFP "P" with ContoRiepCF "C" gives the message only.
            If RsMov.Field("CFP").Value = "P" Then
                If Db.RicTabN("Anagrafiche", "ContoRiepCF", "CFP", RsMov.Field("CFP").Value, "Cod", RsMov.Field("Conto").Value) <> "P" Then
                    MsgBox("conto " & RsMov.Field("Conto").Value & ": si tratta di un conto riepilogativo; per vedere i movimenti bisogna aprire i clienti o fornitori")
                    RsMov.Dispose()
                    Exit Sub
                End If
            End If
            ApreForm(My.Forms.StMovxConto, My.Forms.Start, True, True)
            My.Forms.StMovxConto.CFP.Value = RsMov.Field("CFP").Value
            My.Forms.StMovxConto.DaConto.Value = RsMov.Field("Conto").Value
            My.Forms.StMovxConto.AncheEstremiPagam.Value = True
            RsMov.Dispose()
        ElseIf NomeTabella = "TmpGrSkCespPerStampa" Then
        ElseIf NomeTabella = "zCodiciRiga" Then
            ' The row's COd value and this form's MDI parent are passed to ApreCodiciRiga.
            rs.Open(Db, "Select * from " & TabellaPerAprireConDoppioClick.Text & " where " & Ge.Cw("ID", "=", ID), False, "", Nothing, False, False, Nothing, 30)
            If rs.NoMatch Then
                MsgBox("Non trovo id " & ID.ToString(), vbCritical)
            Else
                ApreCodiciRiga(rs.Field("COd").Value, MdiParent)
            End If
            rs.Dispose()
        ElseIf NomeTabella.Contains("Q_Pagamenti_Collegati_a_Fatture") Then

        Else
            ' Any other table opens the registration whose number is in the row's Nreg field, or
            ' in articolo when the name is ARTICOLI in any case; a value of 0 opens nothing.
            Nreg = 0
            rs.Open(Db, "Select * from " & TabellaPerAprireConDoppioClick.Text & " where " & Ge.Cw("ID", "=", ID), False, "", Nothing, False, False, Nothing, 30)
            If rs.NoMatch Then
                MsgBox("Non trovo la registrazione tra i movimenti", vbCritical)
                rs.Dispose()
            Else
                If UCase(NomeTabella) = "ARTICOLI" Then
                    Nreg = rs.Field("articolo").Value
                Else
                    Nreg = rs.Field("Nreg").Value
                End If
                ' The recordset is disposed before the registration is opened.
                rs.Dispose()
                If Nreg <> 0 Then
                    AperturaRegistrazioneDaGriglia(Nreg, Db, False)
                End If
            End If
        End If
    End Sub

    Private Sub PEsportaCsv_Click(sender As Object, e As EventArgs) Handles PEsportaCsv.Click
        Dim rs As New MdbSQL.Recordset
        Dim zRecordSource As String = GrigliaMov.ZRecordSource
        ' Without an explicit "order by", the export follows ID order. The check ignores
        ' case, so "order by" is recognised in any mix of upper and lower case.
        If zRecordSource.IndexOf("order by", StringComparison.OrdinalIgnoreCase) < 0 Then zRecordSource = GrigliaMov.ZRecordSource & " order by id"

        rs.Open(GrigliaMov.Db, zRecordSource, False, "", Nothing, False, False, Nothing, 30)
        ' The licence check result is passed to EsportaCSV together with the grid's title.
        Dim licValida As Boolean = Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.SoloStampePdf)
        Cursor = Cursors.WaitCursor
        Dim AccodaDestinatariEsistenti As Boolean = CkMantieni1310.Checked
        rs.EsportaCSV("", LabelTitoloGriglia.zText, True, licValida, True, ";", True, "csv", CkMantieni1310.Checked)
        Cursor = Cursors.Default
        rs.Dispose()

    End Sub

    ''' <summary>
    ''' Setting the entry field to ID and refreshing returns the grid to ID order.
    ''' </summary>
    Private Sub RipristinaOrdinamento_Click(sender As Object, e As EventArgs) Handles RipristinaOrdinamento.Click
        GrigliaMov.zNomeCampoIngresso = "ID"
        GrigliaMov.McRefresh1(False)
    End Sub


    Private Sub Button1_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub pStampa_Click(sender As Object, e As EventArgs) Handles pStampa.Click
        Dim MpuR As New MpuRe2.Mpu
        ' When the email label is visible, its address, the form caption and the grid title are
        ' handed to the print object before printing.
        If LabelEmailDest.Visible = True Then
            MpuR.Email(LabelEmailDest.Text, Me.Text, LabelTitoloGriglia.zText)
        End If
        MpuR.DbDitta = DbDitta
        Dim TestoIniStampa As String = LabelTitoloGriglia.zText
        ' The INI value -1 means true here, so the current date and time are added after the
        ' title; the company name always ends the heading. Example: title "Saldi" gives "Saldi
        ' <date time> <company>".
        If Val(Ge.ReadINIfile(GrigliaMov.Db, "Varie", "DataStampa", "")) = -1 Then
            TestoIniStampa = TestoIniStampa & "   " & Now.ToString
        End If
        TestoIniStampa = TestoIniStampa & " " & DbDitta.NomeDitta
        Dim zRecordSource As String = GrigliaMov.ZRecordSource
        ' Printing uses the same default ordering as the CSV export, so both follow the same row
        ' order.
        If zRecordSource.IndexOf("order by", StringComparison.OrdinalIgnoreCase) < 0 Then zRecordSource = GrigliaMov.ZRecordSource & " order by id"

        MpuR.StampaTabella(GrigliaMov.Db, zRecordSource, 8.25, True, TestoIniStampa, "")
    End Sub

    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles Filtra.Click
        ' The filter flag stays on after the refresh.
        GrigliaMov.zAbilitaFiltra = True
        GrigliaMov.McRefresh1(False)
    End Sub

    Private Sub VisGriglia_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Mono raises Shown inside Show(), before the caller sets the query: the check waits for
        ' the message loop, as Shown does under .NET.
        BeginInvoke(Sub() If GrigliaMov.ZRecordSource.Contains("#") Then Me.Text = Me.Text & "#")
    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click

    End Sub
End Class
