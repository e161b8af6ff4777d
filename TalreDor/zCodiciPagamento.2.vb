' Maintains payment codes: on first load it opens the company database, fills the month and offset
' combo boxes, and shows the opening tab with the other tabs disabled. PNuovo and PApri set
' NuovoDoc and call SettaDati, which begins a transaction, loads the header into TaInte and the
' instalment rows into TaRigheX and the grid, then moves to the data-entry tab. Switching back to
' the opening tab or closing the form asks MsgDocApertoX whether to abandon the open document; if
' not cancelled, both tables are disposed, and a tab switch also rolls the transaction back.
Imports MdbSQL
Imports MpuRe2

Partial Public Class zCodiciPagamento
    Inherits System.Windows.Forms.Form

    Private Inizializzato As Boolean


    Public Sub init()

        ' Stops a repeated call from reopening the database or adding the combo items twice.
        If Inizializzato Then Return
        Inizializzato = True

        db.Open(EN, FunzioniComuni.DbDitta.StrConn, Start, Me)
        ComboMesi.Items.Add("nel mese")

        ' Item 0 is "nel mese" and item i reads i*30 days, so the index equals the month count;
        ' for example, index 3 is "90gg  3 mesi". Month 1 is added on its own to use the singular
        ' "mese".
        Dim i As Integer = 1
        ComboMesi.Items.Add(i * 30 & "gg  " & i & " mese")
        For i = 2 To 24
            ComboMesi.Items.Add(i * 30 & "gg  " & i & " mesi")
        Next i

        ComboDamm.Items.Clear()
        ' The blank first entry means no month, so entries 1 to 12 line up with month numbers.
        ComboDamm.Items.Add("")
        ComboDamm.Items.Add("gen")
        ComboDamm.Items.Add("feb")
        ComboDamm.Items.Add("mar")
        ComboDamm.Items.Add("apr")
        ComboDamm.Items.Add("mag")
        ComboDamm.Items.Add("giu")
        ComboDamm.Items.Add("lug")
        ComboDamm.Items.Add("ago")
        ComboDamm.Items.Add("set")
        ComboDamm.Items.Add("ott")
        ComboDamm.Items.Add("nov")
        ComboDamm.Items.Add("dic")

        ComboAamm.Items.Clear()
        ComboDamm2.Items.Clear()
        ComboAamm2.Items.Clear()

        ' Copies all 13 entries of ComboDamm, so it must run after ComboDamm is filled.
        For c As Integer = 0 To 12
            ComboAamm.Items.Add(ComboDamm.Items.Item(c))
            ComboDamm2.Items.Add(ComboDamm.Items.Item(c))
            ComboAamm2.Items.Add(ComboDamm.Items.Item(c))
        Next c
        DtFat.Value = Now

        DtFat2.Value = Now

        ' Gives the connection to the lookup controls and the grid before Rt1 is configured and
        ' used.
        Ge.SettaDbSuTuttiGliRt(Me, db)
        GrigliaRigheX.Db = db


        VideataIniziale(1)

        Rt1.zRecordSource = "select * from ZPagamento"
        Rt1.zTitolo = "Ricerca Pagamento"
        LabelMultiLine1.zText = ""
        Rt1.zSt = New MpuRe2.Mpu

    End Sub
    Private Sub zCodiciPagamento_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        McHelp1.zCaption = "clicca qui per istruzioni su " & Me.Text
        init()
    End Sub

    Private Sub zCodiciPagamento_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' A document can only be open while page 1 is selected. A result of 1 from MsgDocApertoX
        ' cancels the close and keeps the document.
        If TabControl1.SelectedIndex = 1 Then
            If FunzioniComuni.MsgDocApertoX(TabInserimentoDati.zText, Me.Text) = 1 Then e.Cancel = True : Exit Sub
            TaInte.Dispose()
            TaRigheX.Dispose()
        End If
        db.mClose()
    End Sub

    Private Sub TabControl1_AfterSwitchPages(ByVal sender As Object, ByVal e As BrariZa.McTab.AfterSwitchPagesEventArgs) Handles TabControl1.AfterSwitchPages
        If TabControl1.SelectedPage Is TabNuovoApri Then
            ' If the user keeps the document, the data-entry tab is reselected and nothing is
            ' discarded.
            If FunzioniComuni.MsgDocApertoX(TabInserimentoDati.zText, Me.Text) = 1 Then TabControl1.SelectedPage = TabInserimentoDati : Exit Sub
            TaInte.Dispose()
            TaRigheX.Dispose()
            ' Discards every change made inside the transaction begun in SettaDati.
            db.TransactionRollback()
            VideataIniziale(1)
        End If
    End Sub
    Sub VideataIniziale(ByVal SettaFocus As Integer)
        ' Starts at 1, so page 0, the opening tab, stays enabled; SettaDati re-enables only
        ' TabInserimentoDati.
        For c As Integer = 1 To TabControl1.zPages.Count - 1
            TabControl1.zPages.Item(c).zEnabled = False
        Next c
        TabControl1.SelectedPage = TabNuovoApri
        TabInserimentoDati.zText = ""
        ' The error paths in SettaDati pass 2, so the focus is left where it is.
        If SettaFocus = 1 Then PNuovo.Focus()
    End Sub

    Private Sub PNuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PNuovo.Click
        NuovoDoc = True
        SettaDati()
    End Sub


    Private Sub PApri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PApri.Click

        ' Refuses a record locked by another user, before any transaction is started.
        If db.TestLockTabella("Select * from Pagamento where " & Ge.Cw("COD", "=", Rt1.Value)) Then MsgBox("CODICE PAGAMENTO " + Rt1.Value + " già aperto da altro utente", MsgBoxStyle.Information) : Exit Sub
        NuovoDoc = False
        SettaDati()
    End Sub
    Sub SettaDati()
        ' Every early exit below must dispose TaInte and roll back this transaction.
        db.TransactionBegin()
        If NuovoDoc Then
            ' The condition 1=0 returns no rows and gives only the table structure for AddNew.
            TaInte.Open(db, "Select * from Pagamento where 1=0")
            TaInte.AddNew()
            TabInserimentoDati.zText = " NUOVO : CODICE PAGAMENTO"
        Else
            TaInte.Open(db, "Select * from Pagamento where " & Ge.Cw("COD", "=", Rt1.Value), True)
            If TaInte.NoMatch Then
                MsgBox("CODICE PAGAMENTO non esistente", vbInformation)
                TaInte.Dispose()
                VideataIniziale(2)
                db.TransactionRollback()
                Exit Sub
            End If
            ' For a code flagged as fixed, only the message is shown when Ge.DaNoi is True, and
            ' editing then goes on.
            If db.RicTabN(Tabe, "fisso", "cod", Rt1.Value) = True Then
                MsgBox("Impossibile modificare CODICE PAGAMENTO fissa", vbInformation)
                If Ge.DaNoi = False Then
                    TaInte.Dispose()
                    VideataIniziale(2)
                    db.TransactionRollback()
                    Exit Sub
                End If
            End If
            TabInserimentoDati.zText = " - MODIFICA CODICE PAGAMENTO " + Rt1.Value
        End If

        TabInserimentoDati.zEnabled = True
        TabControl1.SelectedPage = TabInserimentoDati
        TabControlInserimentoDati.SelectedPage = TabDati1
        Dim st As String
        st = "SELECT Pagamento_R.Rata, Pagamento_R.Tipo, Pagamento_R.Descrizione, Pagamento_R.PercImporto, Pagamento_R.ModoPagamento, "
        st = st + "Pagamento_R.DopoMesi, Pagamento_R.DopoGiorni, Pagamento_R.FineMese, Pagamento_R.DataFattura, "
        st = st + "Pagamento_R.GiornoFisso, Pagamento_R.ggFisso, Pagamento_R.Posi, Pagamento_R.ID"
        st = st + " from pagamento_r where " & Ge.Cw("Cod", "=", TaInte.Field("Cod").Value)
        GrigliaRigheX.ZRecordSource = st
        GrigliaRigheX.ZOrderBy = "POSI"
        GrigliaRigheX.McRefresh1()

        ' Orders the rows by posi, the same order as the grid's ZOrderBy.
        TaRigheX.Open(db, "select * from pagamento_r where " & Ge.Cw("Cod", "=", TaInte.Field("Cod").Value) & " order by posi")

        TaInte.CaricaDati(Me)
        If Ge.DaNoi = False Then Fisso.Visible = False : FissoRighe.Visible = False

        Label15.zText = DescrizioneEstesa.Value
        If CreoRegistrazPagamento.Value = True Then
            FrameRegPagamento.Enabled = True
        Else
            ' When CreoRegistrazPagamento is off, the frame's state comes from the UserVisDis
            ' setting instead of being enabled.
            FrameRegPagamento.Enabled = BrariZa.MgrControlliPosizioniIF.genStato.UserVisDis
        End If
        ' A new record starts at Cod so the key can be typed; an existing one goes straight to
        ' confirmation.
        If NuovoDoc Then
            Cod.Focus()
        Else
            PConferma.Focus()
        End If
        FrameRigaX.Visible = False
        FrameTest.Visible = True

    End Sub


End Class
