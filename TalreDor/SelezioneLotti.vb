' Lets the user pick a stock lot for the invoice row being edited in the RegFatture form and
' writes the chosen lot back into that row. On load the form takes the caller's database, adds the
' quantity columns to the grid and triggers a refresh. The refresh copies the matching
' LottiSelezione rows into #TmpLottiSelezione and points the grid at that table. When a grid row
' is found, the lot is re-read from the same temp table and a quantity dialog is shown. The lot
' text, expiry date, quantity and lot keys are then written into the RegFatture fields before this
' form closes. FrmRegFatture must be assigned before the form loads.
Imports MdbSQL.Mdb
Imports Extensions

Public Class SelezioneLotti
    Private Shared mylogger As Logger = Utility.LOGGERINIT.myLogger
    Dim EN As New MdbSQL.Mengine
    Dim DB As New MdbSQL.Mdb
    Dim Ge As New GeneralCls.GeneralCls
    ''' <summary>
    ''' Caller form. Load reads its DB, row code and DecQ, and GrigliaLotti_Trovato writes its
    ''' results into its fields.
    ''' </summary>
    Public FrmRegFatture As RegFatture
    Private ArtXxxFat As String
    Private NLXxxFat As String
    Private SaldoXxx As String
    Public DecP As Integer
    ''' <summary>
    ''' Copied from FrmRegFatture.DecQ on load and used as the decimal count of the carico, scarico
    ''' and rimanenza grid columns.
    ''' </summary>
    Public DecQ As Integer

    Private Sub SelezioneLotti_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Uses the caller's DB object, so the grid and the lookup in GrigliaLotti_Trovato both
        ' read #TmpLottiSelezione through the same object.
        DB = FrmRegFatture.DB
        Ge.SettaDbSuTuttiGliRt(Me, DB)
        ' The title is extended with the row code and its description in upper case.
        Me.Text = Me.Text + " " + FrmRegFatture.CodiceRigaCorpo.Value + " " + UCase(DB.RicTabN("CodiciRiga", "descrizione", "cod", FrmRegFatture.CodiceRigaCorpo.Value))

        GrigliaLotti.Db = DB
        GrigliaLotti.St = New MpuRe2.Mpu

        DecQ = FrmRegFatture.DecQ
        GrigliaLotti.zColonne.Add(New BrariZa.GrigliaX.Colonne("carico", DecQ))
        GrigliaLotti.zColonne.Add(New BrariZa.GrigliaX.Colonne("scarico", DecQ))
        GrigliaLotti.zColonne.Add(New BrariZa.GrigliaX.Colonne("rimanenza", DecQ))
        ' Fills the grid when the form opens by running the same code as a manual refresh.
        Prefresh.PerformClick()
        ' Carica la griglia dei lotti
    End Sub

    Private Sub SelezioneLotti_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub
    Private Sub PChiudi_Click(sender As Object, e As EventArgs) Handles PChiudi.Click
        Me.Close()
    End Sub
    Private Sub Prefresh_Click(sender As Object, e As EventArgs) Handles Prefresh.Click
        Me.Cursor = Cursors.WaitCursor
        Dim Sq As String
        Sq = "Select * into #TmpLottiSelezione from LottiSelezione where " & Ge.Cw("Codice", "=", FrmRegFatture.CodiceRigaCorpo.Value)
        ' When AncheLottiEsauriti is unchecked, only lots with stock left are kept. For example,
        ' carico 10 with scarico 10 is dropped, while carico 10 with a null scarico is kept.
        If AncheLottiEsauriti.Value = False Then
            Sq += " and (carico>scarico or scarico is null)"
        End If

        CreaTabellaLocale(DB, "#TmpLottiSelezione", Sq)

        Sq = "Select * from #TmpLottiSelezione "
        Sq += " where " & Ge.Cw("Codice", "=", FrmRegFatture.CodiceRigaCorpo.Value)
        ' The grid reads the temp table rather than LottiSelezione and sorts its rows by DtDoc.
        GrigliaLotti.ZRecordSource = Sq
        GrigliaLotti.ZOrderBy = "DtDoc"
        GrigliaLotti.McRefresh1(False)
        GrigliaLotti.Visible = True
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Adds one row to RsTmpRighe for each non-excluded Fatture_r row of Articolo, with Q_da_fatt
    ''' starting at that row's quantity. Fatture_r rows linked through the ArtXxxFat and NLXxxFat
    ''' fields are summed into Q_gia_fatt, which is then subtracted. For example, quantity 10 with
    ''' linked rows of 3 and 4 gives Q_gia_fatt 7 and Q_da_fatt 3. Saldo becomes True if any linked
    ''' row has the SaldoXxx field set.
    ''' </summary>
    Private Sub RiempieRsTmpRighe(ByVal Articolo As Long, ByVal RsTmpRighe As MdbSQL.Recordset)
        Dim RsRighe As New MdbSQL.Recordset

        Dim sq As String = "Select Fatture_r.Articolo,Fatture_r.Posi,Fatture_r.nl, " & _
                   " Fatture_r.Escludo, Fatture_r.codiceriga,Fatture_r.descrizione,Fatture_r.um,Fatture_r.quantita,Fatture_r.prezzo,Fatture_r.sc1,Fatture_r.importo, " & _
                   " Fatture_r.ID "

        sq += " From Fatture_r "

        sq += " Where " & Ge.Cw("Fatture_r.Articolo", "=", Articolo) & " and " & Ge.Cw("Fatture_r.Escludo", "=", False)

        RsRighe.Open(DB, sq, False, , , , , , 30)
        Do Until RsRighe.NoMatch
            RsTmpRighe.AddNew()
            RsTmpRighe.Field("Selezionato").Value = ""
            RsTmpRighe.Field("NlRigaDocumento").Value = RsRighe.Field("NL").Value
            RsTmpRighe.Field("Articolo").Value = Articolo
            RsTmpRighe.Field("Posi").Value = RsRighe.Field("Posi").Value
            RsTmpRighe.Field("Fatturato").Value = False
            RsTmpRighe.Field("Saldo").Value = False
            RsTmpRighe.Field("Q_gia_fatt").Value = 0
            RsTmpRighe.Field("Q_da_fatt").Value = RsRighe.Field("Quantita").Value
            If DB.Esiste("Fatture_r", ArtXxxFat, Articolo, NLXxxFat, RsRighe.Field("NL").Value) Then ' Já fatturado
                RsTmpRighe.Field("Fatturato").Value = True
                Dim Rsd As New MdbSQL.Recordset

                Rsd.Open(DB, "Select * from Fatture_r Where " & Ge.Cw(ArtXxxFat, "=", Articolo) & " and " & Ge.Cw(NLXxxFat, "=", RsRighe.Field("NL").Value), False, , , , , , 30)
                Do Until Rsd.NoMatch
                    If Rsd.Field(SaldoXxx).Value = True Then RsTmpRighe.Field("Saldo").Value = True
                    RsTmpRighe.Field("Q_gia_fatt").Value += Rsd.Field("Quantita").Value
                    Rsd.MoveNext()
                Loop
                Rsd.Dispose()
                RsTmpRighe.Field("Q_da_fatt").Value -= RsTmpRighe.Field("Q_gia_fatt").Value
            End If
            RsTmpRighe.Update()
            RsRighe.MoveNext()
        Loop
        RsRighe.Dispose()
    End Sub

    ''' <summary>
    ''' Appends one row holding the two flags and the article, with Selezionato left blank.
    ''' </summary>
    Private Sub ScriveRsTmp(ByVal ParzialmenteFatturato As Boolean, ByVal TotalmenteFatturato As Boolean, ByVal Articolo As Long, ByVal RsTmp As MdbSQL.Recordset)
        RsTmp.AddNew()
        RsTmp.Field("ParzialmenteFatturato").Value = ParzialmenteFatturato
        RsTmp.Field("TotalmenteFatturato").Value = TotalmenteFatturato
        RsTmp.Field("Articolo").Value = Articolo
        RsTmp.Field("Selezionato").Value = ""
        RsTmp.Update()
    End Sub

    Private Sub GrigliaLotti_TrovatoClick(ByVal ID As Long) Handles GrigliaLotti.TrovatoClick

    End Sub

    Private Sub GrigliaLotti_Trovato(ID As Long) Handles GrigliaLotti.Trovato
        ' Verifica qtà e restituisce la quantita che verrà scaricata
        Dim RsLtm As MdbSQL.Recordset
        RsLtm = New MdbSQL.Recordset()
        RsLtm.Open(Db,
                   "Select * From #TmpLottiSelezione  Where " & Ge.Cw("id", "=", ID), False, , , , , , 30)
        If RsLtm.NoMatch Then
            MsgBox("tabella #TmpLottiSelezione ID " & ID.ToString & "NON TROVATO")
            RsLtm.Dispose()
            Exit Sub
        End If
        ' A Scarico of 0 skips the check. With carico 5, scarico 5 the lot is refused. With carico
        ' 5, scarico 2 it continues and Rimanenza becomes 3.
        If RsLtm.Field("Scarico").Value <> 0 Then
            If RsLtm.Field("Scarico").Value >= RsLtm.Field("Carico").Value Then
                MsgBox("Lotto " & RsLtm.Field("LOTTO").value & " già totalmente scaricato", MsgBoxStyle.Information)
                RsLtm.Dispose()
                Exit Sub
            End If
        End If

        Rimanenza.Value = RsLtm.Field("Carico").Value - RsLtm.Field("Scarico").Value

        ' Preset to the invoice row quantity. The dialog gets this form through FrmSelezioneLotti,
        ' and the value is read back after ShowDialog returns.
        QuantitaDaScaricare.Value = FrmRegFatture.QuantitaCorpo.Value
        Dim FrmTmp As New SelezQuantitaLotto
        FrmTmp.Text = "Scarico lotto " & RsLtm.Field("LOTTO").Value
        FrmTmp.FrmSelezioneLotti = Me
        FrmTmp.ShowDialog()


        ' A quantity of 0 after the dialog leaves the invoice row unchanged.
        If QuantitaDaScaricare.Value = 0 Then
            RsLtm.Dispose()
            Exit Sub
        End If

        FrmRegFatture.DescrizioneCorpo.Value += vbCrLf & "Lotto " & RsLtm.Field("Lotto").Value

        ' The expiry date is appended only when DtScad differs from the value returned by
        ' Ge.Dt010180().
        If RsLtm.Field("DtScad").Value <> Ge.Dt010180() Then
            FrmRegFatture.DescrizioneCorpo.Value += " scad." & Ge.DtToString(RsLtm.Field("DtScad").Value)
        End If

        FrmRegFatture.QuantitaCorpo.Value = QuantitaDaScaricare.Value
        ' Stores the lot's Nreg and nl in the invoice row fields ArtlottoScar and NLlottoScar.
        FrmRegFatture.ArtlottoScar.Value = RsLtm.Field("Nreg").Value
        FrmRegFatture.NLlottoScar.Value = RsLtm.Field("nl").Value
        RsLtm.Dispose()
        Me.Close()
    End Sub

    Private Sub McHelp1_Load(sender As Object, e As EventArgs) Handles McHelp1.Load

    End Sub
End Class
