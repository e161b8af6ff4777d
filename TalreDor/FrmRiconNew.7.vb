' Reconciles a bank account's accounting entries with its bank movements: it loads the account's
' entries for a date range into GrigliaRegCont, keeps running totals, and links selected bank
' movements (table Ricon) to selected entries (table Movimenti) by adding rows to RiconColleg. The
' selection is stored in the Selezionato column of both tables ('X' or empty), so every linking
' step reads the current selection back from the database instead of from the grids. Totals are
' recomputed in full by pRefreshRegCont_Click through CalcolaTotaleReg, then adjusted in place
' after each link or unlink, and Quadratura recomputes the difference after each change. The bank
' grid's query can also be exported to CSV or printed.
Imports MdbSQL

Partial Public Class FrmRiconNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the accounting grid's query from the current account, date range and filter option,
    ''' reloads the grid, and recomputes every accounting total.
    ''' </summary>
    Public Sub pRefreshRegCont_Click(sender As Object, e As EventArgs) Handles pRefreshRegCont.Click
        ' When Norefresh is set nothing is reloaded, and this includes the calls made by the
        ' filter option handlers.
        If Norefresh Then Exit Sub
        Dim SqlScr As String
        Dim sw As String

        Cursor = Cursors.WaitCursor
        'mettiamo le registrazioni senza collegamenti, ma dopo che e selezionata
        'l'utente ha premuto collegamenti 
        'verifichiamo pa presenza di registrazioni non collegate in sospeso
        GrigliaRicon.Db.Execute("Update Movimenti set Selezionato='' where selezionato<>''", True)
        ' All Movimenti marks have just been cleared, so the selected total must restart at zero
        ' to match them.
        TotRegSel.Value = 0
        SqlScr = ""

        sw = " where " & Ge.Cw("Conto", "=", LbConto.Text)

        ' Fare vedere vedere la selezione dell'utente
        SqlScr = "Select dbo.Q_MocPerRicon.Selezionato,  dbo.Q_MocPerRicon.Dt, dbo.Q_MocPerRicon.ImpoDare - dbo.Q_MocPerRicon.ImpoAvere as Importo, "
        ' Builds one description column from the causale and three texts, labelled 1), 2) and 3)
        ' so the user can tell which text is which.
        SqlScr = SqlScr & " dbo.Q_MocPerRicon.Contropartita, "
        SqlScr = SqlScr & " dbo.Q_MocPerRicon.DescrCau+' ' "
        SqlScr = SqlScr & " + '1)' + dbo.Q_MocPerRicon.DescrizioneArt+' ' "
        SqlScr = SqlScr & " + '2)' + dbo.Q_MocPerRicon.DescrizioneMovControp "
        SqlScr = SqlScr & " + '3)' + dbo.Q_MocPerRicon.DescrizioneMov as descr ,"
        ' COUNT ignores NULLs, so an entry with no RiconColleg row gets Ncoll = 0 and a linked
        ' entry gets its number of links.
        SqlScr = SqlScr & " COUNT(dbo.RiconColleg.IdMov) As Ncoll, "
        SqlScr = SqlScr & " dbo.Q_MocPerRicon.CfpControp+dbo.Q_MocPerRicon.ContoControp as Controp, "
        SqlScr = SqlScr & " dbo.Q_MocPerRicon.DiversiControp as div, "
        ' MAX(AspRiga) is NULL only when the entry has no link; the filter options below depend on
        ' this.
        SqlScr = SqlScr & " dbo.Q_MocPerRicon.Articolo as nreg, dbo.Q_MocPerRicon.ID, dbo.Q_MocPerRicon.IdMovControp as IdCntp, dbo.Q_MocPerRicon.CausaleArt, MAX(dbo.RiconColleg.AspRiga) AS AspRiga "
        ' The full outer join can also return RiconColleg rows with no matching entry, but the
        ' Conto condition in HAVING then compares NULL and drops them.
        SqlScr = SqlScr & " From dbo.Q_MocPerRicon FULL OUTER Join "
        SqlScr = SqlScr & " dbo.RiconColleg ON dbo.Q_MocPerRicon.ID = dbo.RiconColleg.IdMov "
        ' Grouping on every shown column collapses the link rows so that each entry appears once,
        ' carrying its link count.
        SqlScr = SqlScr & " Group By dbo.Q_MocPerRicon.Selezionato, dbo.Q_MocPerRicon.Dt, dbo.Q_MocPerRicon.ImpoDare, dbo.Q_MocPerRicon.ImpoAvere, dbo.Q_MocPerRicon.CfpControp, dbo.Q_MocPerRicon.ContoControp, dbo.Q_MocPerRicon.DiversiControp, dbo.Q_MocPerRicon.Contropartita, dbo.Q_MocPerRicon.DescrCau,dbo.Q_MocPerRicon.DescrizioneArt, dbo.Q_MocPerRicon.DescrizioneMov,dbo.Q_MocPerRicon.DescrizioneMovControp,dbo.Q_MocPerRicon.Conto, dbo.Q_MocPerRicon.CFP, "
        SqlScr = SqlScr & " dbo.Q_MocPerRicon.Articolo, dbo.Q_MocPerRicon.ID, dbo.Q_MocPerRicon.IdMovControp, dbo.Q_MocPerRicon.CausaleArt "

        ' These conditions go in HAVING because they are applied after grouping and use only
        ' grouped columns.
        SqlScr = SqlScr & "  HAVING " & Ge.Cw("Conto", "=", LbConto.Text) & " And " & Ge.Cw("CFP", "=", "P")
        ' Both date limits are inclusive.
        SqlScr = SqlScr & " And " & Ge.Cw("dbo.Q_MocPerRicon.DT", ">=", DaData.Value)
        SqlScr = SqlScr & " And " & Ge.Cw("dbo.Q_MocPerRicon.DT", "<=", AaData.Value)
        ' When neither option is checked, no link condition is added and both linked and unlinked
        ' entries are shown.
        If OptRegContNoRicon.Checked Then SqlScr = SqlScr & " and (MAX(dbo.RiconColleg.AspRiga) IS NULL)"
        If OptRegContRicon.Checked Then SqlScr = SqlScr & " and (MAX(dbo.RiconColleg.AspRiga) IS NOT NULL)"
        SqlScr = SqlScr & " ORDER BY Dt, Articolo,id "

        ' The user's grid filter is cleared first, so the new query is shown in full.
        GrigliaRegCont.AzzeraFiltro()
        GrigliaRegCont.ZRecordSource = SqlScr
        GrigliaRegCont.McRefresh1(False)
        ' Brings back the row the user last clicked (stored by GrigliaRegCont_TrovatoClick). A
        ' value of 0 means no row has been clicked yet.
        If UltIdGrigliaRegCont <> 0 Then
            GrigliaRegCont.PosizionaNew(UltIdGrigliaRegCont, "ID")
        End If
        ' The totals are computed from the same query the grid now shows.
        CalcolaTotaleReg()
        'attioviamo/ diconnettiamo il treeview
        VerifSeSelezEntrambe()
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Runs the grid's current query again and rebuilds the opening balance, the balance, and the
    ''' linked and unlinked totals, then updates the difference.
    ''' </summary>
    Private Sub CalcolaTotaleReg()
        SaldoInizReg.Value = 0

        Dim rs As New Recordset
        rs.Open(db, GrigliaRegCont.ZRecordSource)

        Dim idprec As Long = 0

        SaldoReg.Value = 0
        TotRegColl.Value = 0
        TotRegNoColl.Value = 0

        ' Rows are read in the query's order (Dt, Articolo, id).
        Do Until rs.NoMatch
            ' Any causale containing "APE" (so both APE and APEX) is added to the opening balance.
            ' It is also counted in the balance below.
            If rs("CausaleArt").Value.ToString.Contains("APE") Then
                SaldoInizReg.Value += rs("importo").Value

            End If
            ' The check only compares with the previous row. It works because the ORDER BY keeps
            ' rows of the same ID next to each other.
            If rs("ID").Value <> idprec Then ' evita di sommare lo stesso movimenti perchè può comparire più volte nella griglia dei modim della contabilità
                SaldoReg.Value += rs("importo").Value
                ' Example: an entry with ImpoDare 100 and ImpoAvere 0 has importo 100. It adds 100
                ' to TotRegColl if Ncoll is 2, and to TotRegNoColl if Ncoll is 0.
                If rs("ncoll").Value > 0 Then
                    TotRegColl.Value += rs("importo").Value
                Else
                    TotRegNoColl.Value += rs("importo").Value
                End If
            End If
            idprec = rs("ID").Value
            rs.MoveNext()
        Loop
        rs.Dispose()
        Quadratura()
    End Sub

    ''' <summary>
    ''' On right-click, finds the entry's Articolo and opens the whole registration it belongs to.
    ''' </summary>
    Private Sub GrigliaRegCont_TrovatoClickTastoDx(ID As Long) Handles GrigliaRegCont.TrovatoClickTastoDx
        Dim rs As New Recordset, ArtId As Long

        rs.Open(db, "Select * from Movimenti where " & Ge.Cw("ID", "=", ID))
        If rs.NoMatch Then
            MsgBox("Non trovo la registrazione tra i movimenti", MsgBoxStyle.Critical)
            rs.Dispose()
            Exit Sub
        End If

        ArtId = rs("Articolo").Value
        rs.Dispose()
        FunzioniComuni.AperturaRegistrazioneDaGriglia(ArtId, db, False)
    End Sub

    ''' <summary>
    ''' Remembers the clicked ID so that pRefreshRegCont_Click can return to this row after a
    ''' reload.
    ''' </summary>
    Private Sub GrigliaRegCont_TrovatoClick(ID As Long) Handles GrigliaRegCont.TrovatoClick
        UltIdGrigliaRegCont = ID
    End Sub

    ''' <summary>
    ''' Handles a click on an entry. An unlinked entry has its selection toggled. A linked entry,
    ''' after confirmation, loses all its RiconColleg links and the totals are moved back.
    ''' </summary>
    Private Sub GrigliaRegCont_Trovato(ID As Long) Handles GrigliaRegCont.Trovato
        'si preme sul numero di collegamenti e si discollegano tutte le riconsiliazoni per ID    
        'verifichiamo che sia un movimento normale
        Dim rs As New Recordset, CausaleArt As String

        rs.Open(db, "Select * from Movimenti where " & Ge.Cw("ID", "=", ID))
        If rs.NoMatch Then
            MsgBox("Non trovo la registrazione tra i movimenti", MsgBoxStyle.Critical)
            rs.Dispose()
            Exit Sub
        End If
        ' Opening-balance entries (causale APE or APEX) can be neither selected nor unlinked.
        CausaleArt = db.RicTabN("Articoli", "CausaleArt", {"Articolo", rs("Articolo").Value})
        If CausaleArt = "APE" Or CausaleArt = "APEX" Then
            MsgBox("Non è possibile riconcilare o forzare il saldo iniziale", MsgBoxStyle.Exclamation)
            rs.Dispose()
            Exit Sub
        End If
        Cursor = Cursors.WaitCursor
        Dim rsrc As New Recordset
        rsrc.Open(db, "Select * from RiconColleg where " & Ge.Cw("IdMov", "=", ID))
        ' Uses the same sign as the grid query (dare minus avere), so TotRegSel can be compared
        ' directly with TotMovSel.
        Dim Importo = rs("Impodare").Value - rs("Impoavere").Value
        ' With no links the click is a selection toggle. Example: an entry of 50 adds 50 to
        ' TotRegSel when marked and takes 50 away when unmarked.
        If rsrc.NoMatch Then
            ' vedere se selezionare riga (click tasto sx)
            If rs("Selezionato").Value = "" Then
                rs("Selezionato").Value = "X"
                TotRegSel.Value += Importo
            Else
                rs("Selezionato").Value = ""
                TotRegSel.Value -= Importo
            End If
            rs.Update()
            GrigliaRegCont.AggiornaRiga(ID)
        Else
            Dim n As Integer = rsrc.RecordCount
            Dim testoRegColl As String
            If n = 1 Then
                testoRegColl = "1 collegamento"
            Else
                testoRegColl = n.ToString & " collegamenti"
            End If
            Dim tipoMovCollegati As String
            Dim RegColl As Boolean = False
            ' The kind of link is judged only from the first RiconColleg row. IdRicon 0 is what
            ' ForzaRicon writes for a forced entry that has no bank movement.
            If rsrc("IdRicon").Value <> 0 Then
                tipoMovCollegati = " con movimento bancario"
                RegColl = False
            Else
                tipoMovCollegati = " forzato"
                RegColl = True
            End If
            ' DefaultButton2 makes "No" the default, so pressing Enter does not delete anything.
            If MsgBox("Elimino " & testoRegColl & tipoMovCollegati, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                Dim iIdMov As New List(Of Long)
                Dim iIdRicon As New List(Of Long)

                ' The IDs are collected before the delete so that both grids can refresh the
                ' affected rows afterwards.
                Do Until rsrc.NoMatch
                    iIdMov.Add(rsrc("IdMov").Value)
                    iIdRicon.Add(rsrc("IdRicon").Value)
                    rsrc.MoveNext()
                Loop
                db.Execute("Delete from RiconColleg where " & Ge.Cw("IdMov", "=", ID), True)
                Dim i As Integer
                For i = 0 To iIdMov.Count - 1
                    GrigliaRegCont.AggiornaRiga(iIdMov(i))
                Next
                For j = 0 To iIdRicon.Count - 1
                    GrigliaRicon.AggiornaRiga(iIdRicon(j))
                Next
                ' The entry's amount moves from the linked total to the unlinked total.
                TotRegColl.Value -= Importo
                TotRegNoColl.Value += Importo
                ' The bank totals change only when the link pointed to a bank movement. A forced
                ' link has no bank side to move back.
                If Not RegColl Then
                    TotMovColl.Value -= Importo
                    TotMovNoColl.Value += Importo
                End If
                Quadratura()
            End If
        End If
        rs.Update()
        rs.Dispose()
        rsrc.Dispose()
        Cursor = Cursors.Default
        VerifSeSelezEntrambe()
    End Sub

    ''' <summary>
    ''' Clears the mark on each entry in the current grid query. Marked rows outside the current
    ''' filter keep their mark.
    ''' </summary>
    Private Sub pDeselezTuttoRegCont_Click(sender As Object, e As EventArgs) Handles pDeselezTuttoRegCont.Click
        Dim rs As New Recordset
        rs.Open(db, GrigliaRegCont.ZRecordSource)
        Do Until rs.NoMatch
            If rs("selezionato").Value <> "" Then
                db.UpDtTabN("Movimenti", "Selezionato", "", {"Id", rs("id").Value})
                GrigliaRegCont.AggiornaRiga(rs("id").Value)
            End If
            rs.MoveNext()
        Loop
        rs.Dispose()

        ' The selected total is reset rather than recomputed, because every visible mark has just
        ' been cleared.
        TotRegSel.Value = 0

    End Sub

    ''' <summary>
    ''' Each filter option reloads the grid, which also clears every selection.
    ''' </summary>
    Private Sub OptRegContTutto_CheckedChanged(sender As Object, e As EventArgs) Handles OptRegContTutto.CheckedChanged
        pRefreshRegCont_Click(Nothing, Nothing)
    End Sub

    Private Sub OptRegContNoRicon_CheckedChanged(sender As Object, e As EventArgs) Handles OptRegContNoRicon.CheckedChanged
        pRefreshRegCont_Click(Nothing, Nothing)
    End Sub

    Private Sub OptRegContRicon_CheckedChanged(sender As Object, e As EventArgs) Handles OptRegContRicon.CheckedChanged
        pRefreshRegCont_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Links the marked bank movements with the marked entries. Allowed shapes are one bank
    ''' movement to many entries, or many bank movements to one entry, and the totals must match.
    ''' </summary>
    Private Sub pCollegaRicon_Click(sender As Object, e As EventArgs) Handles pCollegaRicon.Click
        Track("", DbDitta, "Riconciliazione Bancaria: cliccato 'Collega registrazioni con movimenti bancari'", Utility.OperazioneTracciatura.InAcquisizione)

        Dim rs As New Recordset
        Dim rs2 As New Recordset
        ' The selection is read from the Selezionato columns, not from the grids.
        rs.Open(db, "Select * from Ricon where Selezionato='X' order by id")
        rs2.Open(db, "Select * from Movimenti where Selezionato='X' order by id")

        If rs.NoMatch And rs2.NoMatch Then
            MsgBox("Bisogna selezionare almeno un movimento bancario ed una o piu registrazioni contabili o viceversa", MsgBoxStyle.Information)
            rs.Dispose()
            rs2.Dispose()
            Exit Sub
        ElseIf rs.NoMatch Then
            MsgBox("Bisogna selezionare anche un movimento bancario", MsgBoxStyle.Information)
            rs.Dispose()
            rs2.Dispose()
            Exit Sub
        ElseIf rs2.NoMatch Then
            MsgBox("Bisogna selezionare anche una registrazione contabile", MsgBoxStyle.Information)
            rs.Dispose()
            rs2.Dispose()
            Exit Sub
        ElseIf rs.RecordCount > 1 And rs2.RecordCount > 1 Then
            MsgBox("Si può selezionare un movimento bancario ed una o più registrazioni contabili o viceversa", MsgBoxStyle.Information)
            rs.Dispose()
            rs2.Dispose()
            Exit Sub
        End If

        ' Amounts must be exactly equal. Example: a bank movement of 120.00 against entries of
        ' 70.00 and 50.00 passes.
        If TotRegSel.Value <> TotMovSel.Value Then
            Dim ImpReg As String = Format(TotRegSel.Value, "########0.00")
            Dim ImpMov As String = Format(TotMovSel.Value, "########0.00")
            MsgBox("L'importo registrazioni contabili selezionate " & ImpReg & ControlChars.NewLine & "è diverso dai movimenti bancari selezionati " & ImpMov, MsgBoxStyle.Exclamation)
            rs.Dispose()
            rs2.Dispose()
            Exit Sub
        End If

        Dim RsRicon As New Recordset
        ' The whole table is opened only so that new rows can be added with AddNew.
        RsRicon.Open(db, "Select * from RiconColleg where 1=1")
        ' Several (or one) bank movements against one entry: each bank row is linked to the same
        ' rs2 row. The one-to-one case is also handled here.
        If rs.RecordCount >= 1 And rs2.RecordCount = 1 Then
            Do Until rs.NoMatch
                Dim IdMov As Long = rs("Id").Value
                Dim IdRegCont As Long = rs2("Id").Value
                RsRicon.AddNew()
                RsRicon("IdMov").Value = IdRegCont
                RsRicon("IdRicon").Value = IdMov
                ' AspRiga 1 marks a manual link, while ForzaRicon writes 6. A non-NULL value makes
                ' the entry count as linked in the grid filter.
                RsRicon("AspRiga").Value = 1
                RsRicon.Update()

                db.UpDtTabN("Ricon", "selezionato", "", {"ID", IdMov})
                db.UpDtTabN("Movimenti", "selezionato", "", {"ID", IdRegCont})
                GrigliaRegCont.AggiornaRiga(IdRegCont)
                GrigliaRicon.AggiornaRiga(IdMov)
                rs.MoveNext()
            Loop
            GoTo esci
        End If

        ' One bank movement against several entries: rs stays on its single row while rs2
        ' advances.
        Do Until rs2.NoMatch
            Dim IdMov As Long = rs("Id").Value
            Dim IdRegCont As Long = rs2("Id").Value
            RsRicon.AddNew()
            RsRicon("IdMov").Value = IdRegCont
            RsRicon("IdRicon").Value = IdMov
            RsRicon("AspRiga").Value = 1
            RsRicon.Update()

            db.UpDtTabN("Ricon", "selezionato", "", {"ID", IdMov})
            db.UpDtTabN("Movimenti", "selezionato", "", {"ID", rs2("Id").Value})
            GrigliaRegCont.AggiornaRiga(IdRegCont)
            GrigliaRicon.AggiornaRiga(IdMov)

            rs2.MoveNext()
        Loop
esci:
        RsRicon.Dispose()

        ' sheet regconciliaz
        rs2.Dispose()
        rs.Dispose()
        ' Everything that was selected is now linked and unmarked, so the selected amounts move
        ' into the linked totals and the selected totals return to zero.
        TotRegColl.Value += TotRegSel.Value
        TotRegNoColl.Value -= TotRegSel.Value
        TotRegSel.Value = 0
        TotMovColl.Value += TotMovSel.Value
        TotMovNoColl.Value -= TotMovSel.Value
        TotMovSel.Value = 0
        Quadratura()
    End Sub

    ''' <summary>
    ''' For each bank movement of the account with AspRiga=0, calls the shared routine to find and
    ''' link matching entries, then reports how many were linked.
    ''' </summary>
    Private Sub pCollegamentoAutoimatico_Click(sender As Object, e As EventArgs) Handles pCollegamentoAutoimatico.Click
        ' A bank account must be chosen, because the Ricon queries filter on it.
        If LbConto.Text = "" Then MsgBox("Selezionare una banca", MsgBoxStyle.Information) : Exit Sub
        Dim rs As New Recordset
        Dim rs1 As New Recordset
        Dim rsc As New Recordset

        'aprire il resurcset in append
        rsc.Open(db, "Select * from RiconColleg where 1=1")
        Cursor = Cursors.WaitCursor
        LabelAvanzamento.Visible = True
        NomeFileDaBanca.Visible = True
        LabelAvanzamento.Text = "Collegamento automatico alle registrazioni contabili in corso ... "
        LabelAvanzamento.Refresh()
        Dim NCollegati As Integer = 0
        ' rs drives the loop. rs1 has the same rows and is moved to the current ID with Find
        ' before being passed to the shared routine, so the routine never moves the loop's cursor.
        rs.Open(db, "Select * from Ricon WHERE " + Ge.Cw("Conto", "=", LbConto.Text) & " and AspRiga=0 order by id")
        rs1.Open(db, "Select * from Ricon WHERE " + Ge.Cw("Conto", "=", LbConto.Text) & " and AspRiga=0 order by id")
        Do Until rs.NoMatch
            rs1.Find("Id", rs("id").Value)
            FunzioniComuni.CollegaRegistrazioniContabili(LbConto.Text, rs1, rsc, NCollegati, False, db, 15, 15)
            rs.MoveNext()
        Loop
        rs1.Dispose()
        rs.Dispose()
        rsc.Dispose()
        ' Only the bank grid is reloaded here. The accounting grid and its totals are updated by
        ' the next refresh.
        GrigliaRicon.McRefresh1(False)
        LabelAvanzamento.Visible = False
        NomeFileDaBanca.Visible = False
        MsgBox("Collegate n." & NCollegati.ToString & " registrazioni contabili", MsgBoxStyle.Information)
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Difference between the accounting side and the bank side. Example: 1000 + 200 − 100 − 50 −
    ''' 1050 = 0.
    ''' </summary>
    Private Sub Quadratura()
        TotQuadratura.Value = SaldoReg.Value + SaldoInizReg.Value - TotRegNoColl.Value - TotMovNoColl.Value - SaldoMov.Value
    End Sub

    Private Sub pCercaMovBanCorrispondente_Click(sender As Object, e As EventArgs) Handles pCercaMovBanCorrispondente.Click
        'controlliamo che ci sia un movimento bancario selezionato
        Dim NumeroMovBanca = VerificaQuantiMovBanSelezionati()
        ' These checks only stop on zero or several selected bank movements.
        If NumeroMovBanca = 0 Then
            MsgBox("Bisogna selezionare un movimento bancario", MsgBoxStyle.Information)
            Exit Sub
        ElseIf NumeroMovBanca > 1 Then
            MsgBox("E'stato selezionato più di un movimento bancario", MsgBoxStyle.Information)
            Exit Sub
        End If

    End Sub

    Private Sub pCercaRegContCorrispondente_Click(sender As Object, e As EventArgs) Handles pCercaRegContCorrispondente.Click
        'controlliamo che ci sia una registrazione selezionata
        Dim NumeroRegCont = VerificaQuanteRegContSelezionate()
        ' These checks only stop on zero or several selected entries.
        If NumeroRegCont = 0 Then
            MsgBox("Bisogna selezionare una registrazione contabile", MsgBoxStyle.Information)
            Exit Sub
        ElseIf NumeroRegCont > 1 Then
            MsgBox("E'stato selezionata più di una registrazione contabile", MsgBoxStyle.Information)
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Forces a single selected bank movement as reconciled after confirmation.
    ''' </summary>
    Private Sub pForzaRicon1_Click(sender As Object, e As EventArgs) Handles pForzaRicon1.Click
        ' The check function has already told the user why, so the handler just leaves.
        If VerificaQuantiMovBanSelezionati() <> 1 Then
            Exit Sub
        End If
        Dim Imp As String = Format(TotMovSel.Value, "########0.00")
        If MsgBox("Si vuole considerare come riconcliato l'importo " & Imp & " selezionato", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
            ForzaRicon()
        End If
    End Sub

    Private Sub pForzaRicon2_Click(sender As Object, e As EventArgs) Handles pForzaRicon2.Click
        ' Forces a single selected entry as reconciled after confirmation.
        If VerificaQuanteRegContSelezionate() <> 1 Then
            Exit Sub
        End If
        Dim Imp As String = Format(TotRegSel.Value, "########0.00")
        If MsgBox("Si vuole considerare come riconcliato l'importo " & Imp & " selezionato", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
            ForzaRicon()
        End If
    End Sub

    ''' <summary>
    ''' Returns how many Ricon rows are marked: 0 when none, otherwise the count. It shows a message
    ''' for 0 and for more than 1, so callers only test for 1.
    ''' </summary>
    Private Function VerificaQuantiMovBanSelezionati() As Long
        VerificaQuantiMovBanSelezionati = 0
        Dim rs As New Recordset
        rs.Open(db, "Select * from Ricon where Selezionato='X' order by id")
        If rs.NoMatch Then
            MsgBox("Bisogna selezionare un movimento bancario", MsgBoxStyle.Information)
            rs.Dispose()
            Exit Function
        Else
            VerificaQuantiMovBanSelezionati = rs.RecordCount
            If rs.RecordCount > 1 Then
                MsgBox("E'stato selezionato più di un movimento bancario", MsgBoxStyle.Information)
                rs.Dispose()
                Exit Function
            End If
        End If
        rs.Dispose()
    End Function

    ''' <summary>
    ''' Same check as VerificaQuantiMovBanSelezionati, applied to marked Movimenti rows.
    ''' </summary>
    Private Function VerificaQuanteRegContSelezionate() As Long
        VerificaQuanteRegContSelezionate = 0
        Dim rs As New Recordset
        rs.Open(db, "Select * from Movimenti where Selezionato='X' order by id")
        If rs.NoMatch Then
            MsgBox("Bisogna selezionare una registrazione contabile", MsgBoxStyle.Information)
            rs.Dispose()
            Exit Function
        Else
            VerificaQuanteRegContSelezionate = rs.RecordCount
            If rs.RecordCount > 1 Then
                MsgBox("E'stata selezionata più du una registrazione contabile", MsgBoxStyle.Information)
                rs.Dispose()
                Exit Function
            End If
        End If
        rs.Dispose()
    End Function

    ''' <summary>
    ''' Writes forced links (AspRiga 6) for the marked rows. Each marked bank movement is paired
    ''' with the current marked entry, and each marked entry gets a row with IdRicon 0. Both grids
    ''' are then reloaded and the selected totals are moved into the linked totals.
    ''' </summary>
    Private Sub ForzaRicon()
        Dim rs1 As New Recordset
        Dim rs2 As New Recordset
        rs1.Open(db, "Select * from Ricon where Selezionato='X' order by id")
        rs2.Open(db, "Select * from Movimenti where Selezionato='X' order by id")

        Dim rsCR As New Recordset
        rsCR.Open(db, "Select * from RiconColleg where 1=1")

        ' Bank side: each marked bank movement is linked to the entry at rs2's current position.
        If Not rs1.NoMatch Then
            Do Until rs1.NoMatch
                Dim IdMov As Long = rs1("Id").Value
                Dim IdRegCont As Long = rs2("Id").Value
                rsCR.AddNew()
                rsCR("IdMov").Value = IdRegCont
                rsCR("IdRicon").Value = IdMov
                rsCR("AspRiga").Value = 6
                rsCR.Update()

                db.UpDtTabN("Ricon", "selezionato", "", {"ID", IdMov})
                db.UpDtTabN("Movimenti", "selezionato", "", {"ID", IdRegCont})
                GrigliaRegCont.AggiornaRiga(IdRegCont)
                GrigliaRicon.AggiornaRiga(IdMov)
                rs1.MoveNext()
            Loop
            ' The reload clears every Movimenti mark in the database. rs2 was opened before this,
            ' so the loop below still sees the rows that were marked.
            pRefreshRegCont_Click(Nothing, Nothing)
        End If

        If Not rs2.NoMatch Then
            Do Until rs2.NoMatch
                Dim IdRegCont As Long = rs2("Id").Value
                rsCR.AddNew()
                rsCR("IdMov").Value = IdRegCont
                ' IdRicon 0 records a forced entry with no bank movement, which
                ' GrigliaRegCont_Trovato reports as "forzato".
                rsCR("IdRicon").Value = 0
                rsCR("AspRiga").Value = 6
                rsCR.Update()

                db.UpDtTabN("Movimenti", "selezionato", "", {"ID", rs2("Id").Value})
                GrigliaRegCont.AggiornaRiga(IdRegCont)
                rs2.MoveNext()
            Loop
            pRefreshRicon_Click(Nothing, Nothing)
        End If
        rsCR.Dispose()
        rs2.Dispose()
        rs1.Dispose()

        ' sheet regconciliaz
        TotRegColl.Value += TotRegSel.Value
        ' As in pCollegaRicon_Click, the selected amounts become linked amounts.
        TotRegNoColl.Value -= TotRegSel.Value
        TotRegSel.Value = 0
        TotMovColl.Value += TotMovSel.Value
        TotMovNoColl.Value -= TotMovSel.Value
        TotMovSel.Value = 0
        Quadratura()
    End Sub

    ''' <summary>
    ''' Exports the bank grid's current query to CSV, sorted by id unless the query already contains
    ''' an ORDER BY.
    ''' </summary>
    Private Sub PEsportaCsv_Click(sender As Object, e As EventArgs) Handles PEsportaCsv.Click
        Dim SqlSrc As String
        Dim tabRs As New Recordset
        SqlSrc = GrigliaRicon.ZRecordSource
        ' An "order by" already present, in any case, is kept.
        If SqlSrc.IndexOf("order by", StringComparison.OrdinalIgnoreCase) < 0 Then
            SqlSrc = GrigliaRicon.ZRecordSource & " order by id"
        End If
        tabRs.Open(GrigliaRicon.Db, SqlSrc)
        ' The licence check result is passed on to the export routine.
        Dim licenzaAttiva = Ge.LicenzaValida()
        Cursor = Cursors.WaitCursor
        tabRs.EsportaCSV("", "Titolo Ricon", True, licenzaAttiva, True)
        Cursor = Cursors.Default
        tabRs.Dispose()

    End Sub

    Private Sub RipristinaOrdinamento_Click(sender As Object, e As EventArgs) Handles RipristinaOrdinamento.Click
        ' Sets the grid's ordering field back to ID and reloads it.
        GrigliaRicon.zNomeCampoIngresso = "ID"
        GrigliaRicon.McRefresh1(False)
    End Sub

    ''' <summary>
    ''' Prints the bank grid's current query as a table, with the same default ordering as the CSV
    ''' export.
    ''' </summary>
    Private Sub pStampa_Click(sender As Object, e As EventArgs) Handles pStampa.Click
        Dim Titolo As String
        Dim mpiu As New MpuRe2.Mpu
        mpiu.DbDitta = DbDitta
        Titolo = "Titolo Ricon"
        ' A DataStampa value of -1 in the Varie section adds the current date and time to the
        ' title.
        If Val(Ge.ReadINIfile(GrigliaRicon.Db, "Varie", "DataStampa")) = -1 Then
            Titolo = Titolo & "   " & Now.ToString
        End If
        Dim SqlScr = GrigliaRicon.ZRecordSource
        If SqlScr.IndexOf("order by", StringComparison.OrdinalIgnoreCase) < 0 Then
            SqlScr = GrigliaRicon.ZRecordSource & " order by id"
        End If
        mpiu.StampaTabella(GrigliaRicon.Db, SqlScr, , , Titolo)
    End Sub

End Class
