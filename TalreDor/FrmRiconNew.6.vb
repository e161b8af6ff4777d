' Drives the bank-reconciliation screen for the account shown in LbConto.Text, working on imported
' bank movements in the Ricon table and their links to accounting registrations in RiconColleg. A
' utility frame lists each imported file and deletes either its links or its movements, and while
' that frame is open every other top-level control is disabled and later restored to its earlier
' Enabled state. pRefreshRicon_Click rebuilds the movement grid's SQL from the account, the date
' range and the view option, then recomputes the totals and the button states. Clicking a movement
' either toggles its Selezionato flag, offers to remove its existing links, or opens the balance
' editor for a "Saldo c/c al" row. VerifSeSelezEntrambe reads the Selezionato='X' rows in Ricon
' and Movimenti to decide which link and search buttons are enabled.
Partial Public Class FrmRiconNew
    Inherits System.Windows.Forms.Form

    Private Sub pUtilita_Click(sender As System.Object, e As System.EventArgs) Handles pUtilita.Click
        ' Every query in the utility frame filters on this account, so the frame cannot open until
        ' an account is shown.
        If LbConto.Text = "" Then MsgBox("Per aprire 'utilità' Selezionare una banca sulla quale sia inserita la corrispondente contropartita del piano dei conti", vbInformation) : Exit Sub
        Me.Cursor = Cursors.WaitCursor
        GrigliaFilesImportRefresh()
        DisabilitaControlliFuoriFrameUtilita()
        FrameUtilita.Visible = True
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Builds one row per imported file of the current account; MAX(ID) becomes the Id key that the
    ''' grid passes to GrigliaFilesImport_Trovato, and rows with an empty NomeFileTxt are left out.
    ''' </summary>
    Private Sub GrigliaFilesImportRefresh()

        Dim Sql As String = ""

        Sql &= "Select DtOraImport As DtImport, NomeFileTxt, Conto, MAX(ID) As Id "
        Sql &= " From dbo.Ricon "
        Sql &= " where NomeFileTxt<>''"
        Sql &= " Group By Conto, DtOraImport, NomeFileTxt "
        Sql &= " HAVING " & Ge.Cw("Conto", "=", LbConto.Text)

        ' Sorting by id descending puts the file with the highest Ricon Id at the top.
        GrigliaFilesImport.ZOrderBy = "id"
        GrigliaFilesImport.zOrdineDescrescente = True

        GrigliaFilesImport.ZRecordSource = Sql
        GrigliaFilesImport.McRefresh1(False)
    End Sub

    Private Sub pChiudi_Click(sender As System.Object, e As System.EventArgs) Handles pChiudi.Click
        FrameUtilita.Visible = False
        AbilitaControlliFuoriFrameUtilita()
    End Sub

    ''' <summary>
    ''' Saves the Enabled state of each direct child of the form before disabling it, so
    ''' AbilitaControlliFuoriFrameUtilita can restore it; the map is cleared first so only the
    ''' current opening is remembered.
    ''' </summary>
    Private Sub DisabilitaControlliFuoriFrameUtilita()
        StatoEnabledPrimaUtilita.Clear()

        For Each Ctrl As Control In Me.Controls
            If (Ctrl IsNot FrameUtilita) Then
                StatoEnabledPrimaUtilita(Ctrl) = Ctrl.Enabled
                Ctrl.Enabled = False
            End If
        Next

        ' The frame itself is skipped in the loop, and it is brought to the front so the disabled
        ' controls do not cover it.
        FrameUtilita.Enabled = True
        FrameUtilita.BringToFront()
    End Sub
    ''' <summary>
    ''' Puts back each saved Enabled value rather than setting True, so a control that was already
    ''' disabled before the frame opened stays disabled.
    ''' </summary>
    Private Sub AbilitaControlliFuoriFrameUtilita()
        For Each Ctrl As KeyValuePair(Of Control, Boolean) In StatoEnabledPrimaUtilita
            Ctrl.Key.Enabled = Ctrl.Value
        Next

        StatoEnabledPrimaUtilita.Clear()
    End Sub

    Private Sub pEliminoMovBanc_Click(sender As System.Object, e As System.EventArgs) Handles pEliminoMovBanc.Click
        ' An empty file name means every imported movement of the account.
        EliminoMovBanc("")
        GrigliaFilesImportRefresh()
    End Sub

    Private Sub pEliminoColleg_Click(sender As System.Object, e As System.EventArgs) Handles pEliminoColleg.Click
        EliminoCollegamenti("")
        GrigliaFilesImportRefresh()
    End Sub

    ''' <summary>
    ''' ID is the MAX(ID) of one file group, so reading that single Ricon row is enough to get the
    ''' file name that defines the group.
    ''' </summary>
    Private Sub GrigliaFilesImport_Trovato(ID As Long) Handles GrigliaFilesImport.Trovato
        Dim Aa As New MdbSQL.Recordset
        Aa.Open(db, "Select * from Ricon where " & Ge.Cw("ID", "=", ID), , , , , , , 30)

        If Aa.NoMatch Then MsgBox("Non trovo id " & ID.ToString) : Aa.Dispose() : Exit Sub

        Dim NomeFileTxt As String = Aa("NomeFileTxt").Value
        Aa.Dispose()

        ' The code maps Ris 1 to removing the links, Ris 2 to deleting the movements and Ris 3 to
        ' leaving.
        Dim Ris As Integer = Ge.McMsgbox("Nome file importato" & vbCrLf & NomeFileTxt, Me, New String() {"Elimino collegamenti con registrazioni contabili", "Elimino movimenti bancari importati", "esci"})

        If Ris = 3 Then Exit Sub

        If Ris = 1 Then
                EliminoCollegamenti(NomeFileTxt)
            pRefreshRicon_Click(Nothing, Nothing)
            pRefreshRegCont_Click(Nothing, Nothing)
        End If

        If Ris = 2 Then
                EliminoMovBanc(NomeFileTxt)
            pRefreshRicon_Click(Nothing, Nothing)
        End If

        GrigliaFilesImportRefresh()

    End Sub

    ''' <summary>
    ''' Deletes Ricon rows of the current account, limited to one file when NomeFileTxt is not
    ''' empty, after two confirmations; the deletion is refused when any of those rows still has a
    ''' link, so links have to be removed first.
    ''' </summary>
    Private Sub EliminoMovBanc(NomeFileTxt As String)

        Dim msg As String = ""

        If NomeFileTxt <> "" Then
                msg = "Vuoi procedere con l'eliminazione dei movimenti bancari importati dal file " & vbCrLf & NomeFileTxt
        Else
                msg = "Vuoi procedere con l'eliminazione di tutti i movimenti bancari importati"
        End If

        ' vbDefaultButton2 makes No the default answer for both confirmations.
        If MsgBox(msg, vbYesNo + vbQuestion + vbDefaultButton2) = vbNo Then Exit Sub

        If MsgBox("Sei sicuro che " & vbCrLf & msg, vbYesNo + vbCritical + vbQuestion + vbDefaultButton2) = vbNo Then Exit Sub

        Dim ConCollegamenti As Boolean = False

        Dim Aa As New MdbSQL.Recordset
        Dim Sql As String = ""
        Sql = "Select * from Ricon where " & Ge.Cw("Conto", "=", LbConto.Text)
        If NomeFileTxt <> "" Then
            Sql &= " and " & Ge.Cw("NomeFileTxt", NomeFileTxt)
        End If
        Sql &= " order by Id"
        Aa.Open(db, Sql, , , , , , , 30)
        ' The loop goes through every row without stopping at the first link, and the DELETE
        ' further down runs only when none of the rows had one.
        Do While Not Aa.NoMatch
            If db.Esiste("RiconColleg", "IdRicon", Aa("ID").Value) Then
                ConCollegamenti = True
            End If
            Aa.MoveNext()
        Loop
        Aa.Dispose()
        If ConCollegamenti Then MsgBox("Bisogna prima eliminare i collegamenti", vbExclamation) : Exit Sub

        ' This DELETE uses the same account and file conditions as the check above, so it removes
        ' exactly the rows that were checked.
        Sql = "DELETE FROM Ricon where " & Ge.Cw("Conto", "=", LbConto.Text)
            If NomeFileTxt <> "" Then
                Sql &= " and " & Ge.Cw("NomeFileTxt", NomeFileTxt)
            End If
        db.Execute(Sql)

        ' Both grids and the file list are reloaded because the deleted movements disappear from
        ' all three.
        pRefreshRicon_Click(Nothing, Nothing)
        pRefreshRegCont_Click(Nothing, Nothing)
        GrigliaFilesImport.McRefresh1(False)

        MsgBox("Movimenti bancari eliminati", vbInformation)
    End Sub


    ''' <summary>
    ''' Removes the RiconColleg rows of every Ricon movement of the account, or only of one file;
    ''' the second confirmation is asked only when the whole account is affected.
    ''' </summary>
    Private Sub EliminoCollegamenti(NomeFileTxt As String)

        Dim msg As String = ""

        If NomeFileTxt <> "" Then
                msg = "Vuoi procedere con l'eliminazione dei collegamenti tra movimenti bancari importati dal file " & vbCrLf & NomeFileTxt & " e regisgtrazioni contabili"
        Else
                msg = "Vuoi procedere con l'eliminazione di tutti i collegamenti tra movimenti bancari e registrazioni contabili"
        End If

        If MsgBox(msg, vbYesNo + vbQuestion + vbDefaultButton2) = vbNo Then Exit Sub

        If NomeFileTxt = "" Then
                If MsgBox("Sei sicuro che " & vbCrLf & msg, vbYesNo + vbCritical + vbQuestion + vbDefaultButton2) = vbNo Then Exit Sub
        End If

        Dim Aa As New MdbSQL.Recordset
        Dim Sql As String = ""
        Sql = "Select * from Ricon where " & Ge.Cw("Conto", "=", LbConto.Text)
        If NomeFileTxt <> "" Then
            Sql &= " and " & Ge.Cw("NomeFileTxt", NomeFileTxt)
        End If
        Sql &= " order by Id"
        Aa.Open(db, Sql, , , , , , , 30)
        ' Links are deleted per movement Id, so for a file only the links of that file's movements
        ' go; the movements themselves stay in Ricon.
        Do While Not Aa.NoMatch
            If db.Esiste("RiconColleg", "IdRicon", Aa("ID").Value) Then
                db.Execute("Delete from RiconColleg where " & Ge.Cw("IdRicon", "=", Aa("ID").Value) & "")
            End If
            Aa.MoveNext()
        Loop
        Aa.Dispose()

        pRefreshRicon_Click(Nothing, Nothing)
        pRefreshRegCont_Click(Nothing, Nothing)
        GrigliaFilesImport.McRefresh1(False)

        MsgBox("Collegamenti eliminati", vbInformation)
    End Sub

    ''' <summary>
    ''' Rebuilds the movement grid: clears every selection, builds the grouped query and reloads,
    ''' then moves back to the last clicked row and recomputes the totals and the button states.
    ''' </summary>
    Private Sub pRefreshRicon_Click(sender As System.Object, e As System.EventArgs) Handles pRefreshRicon.Click

        If Norefresh Then Exit Sub

        Me.Cursor = Cursors.WaitCursor
        ' This UPDATE has no account condition, so selections on every account are cleared, and
        ' TotMovSel is reset to match.
        GrigliaRicon.Db.Execute("Update Ricon set Selezionato='' where selezionato<>''")
        TotMovSel.Value = 0

        Dim Sql As String = ""
        Dim where As String = " where " & Ge.Cw("Conto", "=", LbConto.Text)

        Sql = "Select "
        ' Through the outer join with the GROUP BY, Ncoll counts the links of each movement; for
        ' example a movement with two links gets Ncoll 2, and one with none gets 0 and a NULL
        ' AspRiga.
        Sql &= " dbo.Ricon.Selezionato, dbo.Ricon.DtReg, dbo.Ricon.Importo,dbo.Ricon.D, dbo.Ricon.CauCbi as Cbi, dbo.Ricon.DescrMov, COUNT(dbo.RiconColleg.IdRicon) As Ncoll, dbo.Ricon.nAssegno, "
        Sql &= " MAX(dbo.RiconColleg.AspRiga) As AspRiga,  dbo.Ricon.RifBanca, dbo.Ricon.DtOraImport as DtImport,dbo.Ricon.TipoImportRicon, dbo.Ricon.NomeFileTxt , dbo.Ricon.RigaFileTxt, dbo.Ricon.Id"
        Sql &= " From dbo.Ricon FULL OUTER Join "
        Sql &= " dbo.RiconColleg ON dbo.Ricon.Id = dbo.RiconColleg.IdRicon "

        Sql &= " Group By dbo.Ricon.Selezionato, dbo.Ricon.Id, dbo.Ricon.DtReg, dbo.Ricon.Importo,dbo.Ricon.D, dbo.Ricon.CauCbi, dbo.Ricon.DescrMov, dbo.Ricon.Conto, dbo.Ricon.RifBanca , dbo.Ricon.DtOraImport ,dbo.Ricon.TipoImportRicon,  dbo.Ricon.NomeFileTxt, dbo.Ricon.RigaFileTxt, dbo.Ricon.nAssegno  "
        ' The conditions sit in HAVING because they are combined with aggregate tests on
        ' MAX(AspRiga); the date range DaData..AaData includes both ends.
        Sql &= " " & " HAVING " & Ge.Cw("Conto", "=", LbConto.Text)
        Sql &= " And " & Ge.Cw("dbo.Ricon.DtReg", ">=", DaData.Value)
        Sql &= " And " & Ge.Cw("dbo.Ricon.DtReg", "<=", AaData.Value)
        ' The all-movements option adds no condition.
        If OptMovBanTutto.Checked Then

        End If
        ' Unlinked view: movements whose MAX(AspRiga) is NULL, meaning they have no link, with the
        ' balance rows left out.
        If OptMovBanNoRicon.Checked Then
            Sql &= " and (MAX(dbo.RiconColleg.AspRiga) IS NULL)"
            Sql &= " AND dbo.Ricon.DescrMov NOT LIKE '%Saldo c/c al%' "
        End If
        If OptMovBanRicon.Checked Then
            Sql &= " and (MAX(dbo.RiconColleg.AspRiga) IS NOT NULL)"
        End If


        Sql &= " ORDER BY dbo.Ricon.Id "


        GrigliaRicon.ZRecordSource = Sql
        GrigliaRicon.AzzeraFiltro()
        GrigliaRicon.McRefresh1(False)
        ' UltIdGrigliaRicon is set by GrigliaRicon_TrovatoClick, so after a reload the grid goes
        ' back to the last clicked movement.
        If UltIdGrigliaRicon <> 0 Then GrigliaRicon.PosizionaNew(UltIdGrigliaRicon, "ID")

        CalcolaTotaleMov()
        VerifSeSelezEntrambe()

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Re-runs the grid's own query and splits the amounts: ordinary movements with a CBI cause go
    ''' to the linked or unlinked total by Ncoll, and every other row overwrites SaldoMov.
    ''' </summary>
    Private Sub CalcolaTotaleMov()
        SaldoMov.Value = 0
        TotMovColl.Value = 0
        TotMovNoColl.Value = 0

        Dim Aa As New MdbSQL.Recordset
        Aa.Open(db, GrigliaRicon.ZRecordSource, , , , , , , 30)
        Do While Not Aa.NoMatch
            ' For example, rows of 100 with Ncoll 1, -40 with Ncoll 0 and a "Saldo c/c al" row of
            ' 500 give TotMovColl 100, TotMovNoColl -40 and SaldoMov 500; with several balance
            ' rows the last one in Id order wins.
            If (Not Aa("DescrMov").Value.ToString.ToUpper.Contains("Saldo c/c al".ToUpper)) And Aa("Cbi").Value <> "" Then
                If Aa("ncoll").Value > 0 Then
                    TotMovColl.Value += Aa("importo").Value
                Else
                    TotMovNoColl.Value += Aa("importo").Value
                End If
            Else
                SaldoMov.Value = Aa("importo").Value
            End If

            Aa.MoveNext()
        Loop
        Aa.Dispose()

        Quadratura()
    End Sub


    ''' <summary>
    ''' Single click: remembers the Id for repositioning and fills the detail labels only for an
    ''' unlinked, non-balance movement with a CBI cause, which is also the only case that enables
    ''' pNuovaRegistrazione.
    ''' </summary>
    Private Sub GrigliaRicon_TrovatoClick(ID As Long) Handles GrigliaRicon.TrovatoClick

        UltIdGrigliaRicon = ID

        Dim Aa As New MdbSQL.Recordset
        Aa.Open(db, "Select * from Ricon where " & Ge.Cw("ID", "=", ID), , , , , , , 30)
        If Aa.NoMatch Then MsgBox("Non trovo il movimento", vbCritical) : Aa.Dispose() : Exit Sub
        ' Rows with both DescrMov and RifBanca empty are ignored without a message.
        If Aa("DescrMov").Value = "" And Aa("RifBanca").Value = "" Then Aa.Dispose() : Exit Sub


        If Not db.Esiste("RiconColleg", "IdRicon", ID) Then
            If Not Aa("DescrMov").Value.ToString.ToUpper.Contains("Saldo c/c al".ToUpper) And Aa("CauCbi").Value <> "" Then
                LbDtReg.Text = Ge.DtToString(Aa("dtreg").Value)
                LbImporto.Text = Format(Aa("importo").Value, "########0.00")
                LbDescrMov.Text = Aa("DescrMov").Value
                LbCauCbi.Text = Aa("CauCbi").Value
                LbNassegno.Text = Aa("Nassegno").Value
                pNuovaRegistrazione.Enabled = True
                pNuovaRegistrazione.Text = "Registra in contabilità"
            Else
                LbCauCbi.Text = ""
                LbDtReg.Text = ""
                LbImporto.Text = ""
                LbDescrMov.Text = ""
                LbNassegno.Text = ""
                pNuovaRegistrazione.Enabled = False
                pNuovaRegistrazione.Text = "Registra in contabilità"
            End If
        Else
            LbCauCbi.Text = ""
            LbDtReg.Text = ""
            LbImporto.Text = ""
            LbDescrMov.Text = ""
            LbNassegno.Text = ""
            pNuovaRegistrazione.Enabled = False
            pNuovaRegistrazione.Text = "Registra in contabilità"
        End If

        Aa.Dispose()
    End Sub

    ''' <summary>
    ''' Activation of a movement: an unlinked ordinary movement has its selection toggled, a linked
    ''' one is offered for unlinking, and a balance row opens the balance editor.
    ''' </summary>
    Private Sub GrigliaRicon_Trovato(ID As Long) Handles GrigliaRicon.Trovato

        Dim Aa As New MdbSQL.Recordset
        Aa.Open(db, "Select * from Ricon where " & Ge.Cw("ID", "=", ID), , , , , , , 30)
        If Aa.NoMatch Then MsgBox("Non trovo il movimento", vbCritical) : Aa.Dispose() : Exit Sub
        If Aa("DescrMov").Value = "" And Aa("RifBanca").Value = "" Then Aa.Dispose() : Exit Sub
        Me.Cursor = Cursors.WaitCursor


        If Not Aa("DescrMov").Value.ToString.ToUpper.Contains("Saldo c/c al".ToUpper) And Aa("CauCbi").Value <> "" Then

            Dim bb As MdbSQL.Recordset
            bb = New MdbSQL.Recordset
            bb.Open(db, "Select * from RiconColleg where " & Ge.Cw("IdRicon", "=", ID), , , , , , , 30)
            ' With no link the flag flips between "X" and ""; for example a movement of 250 adds
            ' 250 to TotMovSel on the first activation and takes it away on the second.
            If bb.NoMatch Then

                If Aa("Selezionato").Value = "" Then
                    Aa("Selezionato").Value = "X"
                    TotMovSel.Value += Aa("importo").Value
                Else
                    Aa("Selezionato").Value = ""
                    TotMovSel.Value -= Aa("importo").Value
                End If
                Aa.Update()
                GrigliaRicon.AggiornaRiga(ID)

            Else 'Esiste già un collegamento, domando se eliminarlo
                Dim mssg As String, dett As Integer
                dett = bb.RecordCount
                If dett = 1 Then
                    mssg = "1 collegamento"
                Else
                    mssg = dett.ToString & " collegamenti"
                End If

                Dim IsForzato As Boolean = False
                Dim Dettaglio As String
                ' Only the first link's IdMov is read: 0 labels all links as forced, any other
                ' value as tied to a registration.
                If bb("IdMov").Value <> 0 Then
                    Dettaglio = " con registrazione contabile"
                    IsForzato = False
                Else
                    Dettaglio = " forzato"
                    IsForzato = True
                End If


                If MsgBox("Elimino " & mssg & Dettaglio, vbQuestion + vbYesNo + vbDefaultButton2) = vbYes Then
                    Dim i As Integer
                    Dim Aid As New List(Of Long)        'ID reg contabili
                    Dim Aidr As New List(Of Long)       'ID Ricon
                    ' The IdMov and IdRicon values are collected before the DELETE so the affected
                    ' rows of both grids can be refreshed afterwards.
                    Do While Not bb.NoMatch
                        Aid.Add(bb("IdMov").Value)
                        Aidr.Add(bb("IdRicon").Value)
                        bb.MoveNext()
                    Loop
                    db.Execute("Delete from RiconColleg where " & Ge.Cw("IdRicon", "=", ID))
                    For i = 0 To Aid.Count - 1
                        ' The missing-registration warning is shown only for non-forced links,
                        ' when refreshing the registration row returns something and Movimenti no
                        ' longer holds that id.
                        If GrigliaRegCont.AggiornaRiga(Aid.Item(i)) <> "" Then
                            If Not IsForzato Then
                                If Not db.Esiste("Movimenti", "id", Aid.Item(i)) Then
                                    MsgBox("Attenzione il movimento contabile Id=" & Aid.Item(i).ToString & " è stato ELIMINATO", vbCritical)
                                End If
                            End If
                        End If
                    Next i
                    For i = 0 To Aidr.Count - 1
                        GrigliaRicon.AggiornaRiga(Aidr.Item(i))
                    Next i


                    ' Moves the amount from the linked to the unlinked totals without a requery;
                    ' for example 300 lowers TotMovColl by 300 and raises TotMovNoColl by 300, and
                    ' the registration totals change only for a non-forced link.
                    TotMovColl.Value -= Aa("importo").Value
                    TotMovNoColl.Value += Aa("importo").Value
                    If Not IsForzato Then
                        TotRegColl.Value -= Aa("importo").Value
                        TotRegNoColl.Value += Aa("importo").Value
                    End If
                    Quadratura()
                End If

            End If
            bb.Dispose()


        End If

        ' Balance rows skip the selection logic; the saldo fields are filled from the row and the
        ' grid stays disabled while FrameInserisciSaldo is shown, and the method returns before
        ' VerifSeSelezEntrambe.
        If Aa("DescrMov").Value.ToString.ToUpper.Contains("Saldo c/c al".ToUpper) Then
            Me.Cursor = Cursors.Default
            Dim Ris As MsgBoxResult
            Ris = MsgBox("Si vuole inserire o modificare il saldo", vbQuestion + vbYesNo + vbDefaultButton2)
            If Ris = vbYes Then
                IdRicon.Value = ID
                Saldo.Value = Aa("importo").Value
                DtSaldo.Value = Aa("dtreg").Value
                FrameInserisciSaldo.Visible = True
                GrigliaRicon.Enabled = False
            End If
            Aa.Dispose()
            Exit Sub
        End If


        Aa.Dispose()
        Me.Cursor = Cursors.Default
        VerifSeSelezEntrambe()
    End Sub

    ''' <summary>
    ''' Reads the selected rows of both tables without an account condition: linking needs
    ''' selections on both sides, and forcing or searching needs a selection on exactly one side.
    ''' </summary>
    Private Sub VerifSeSelezEntrambe()
        Dim CoMov As New MdbSQL.Recordset
        Dim CoReg As New MdbSQL.Recordset


        CoMov.Open(db, "Select * from Ricon where Selezionato='X' order by id", , , , , , , 30)
        CoReg.Open(db, "Select * from Movimenti where Selezionato='X' order by id", , , , , , , 30)
        If CoMov.NoMatch Or CoReg.NoMatch Then
            pCollegaRicon.Enabled = False
        Else
            pCollegaRicon.Enabled = True
        End If

        ' All four buttons start disabled so that a previous state does not remain when both sides
        ' or neither side are selected.
        pForzaRicon1.Enabled = False
        pForzaRicon2.Enabled = False
        pCercaMovBanCorrispondente.Enabled = False
        pCercaRegContCorrispondente.Enabled = False

        'Mov bancario selezionato ma non quello di reg di colleg
        If Not CoMov.NoMatch And CoReg.NoMatch Then
            pForzaRicon1.Enabled = True
            pCercaRegContCorrispondente.Enabled = True
        End If

        'Mov bancario NON selezionato
        If CoMov.NoMatch And Not CoReg.NoMatch Then
            pForzaRicon2.Enabled = True
            pCercaMovBanCorrispondente.Enabled = True
        End If

        CoReg.Dispose()
        CoMov.Dispose()

    End Sub
    ''' <summary>
    ''' Unlike pRefreshRicon_Click, only rows in the grid's current query are deselected, one update
    ''' per selected row, and TotMovSel is then set to 0.
    ''' </summary>
    Private Sub pDeselezTuttoRicon_Click(sender As System.Object, e As System.EventArgs) Handles pDeselezTuttoRicon.Click
        Dim Aa As New MdbSQL.Recordset
        Aa.Open(db, GrigliaRicon.ZRecordSource, , , , , , , 30)
        Do While Not Aa.NoMatch
            If Aa("selezionato").Value <> "" Then
                db.UpDtTabN("Ricon", "Selezionato", "", "Id", Aa("id").Value)
                GrigliaRicon.AggiornaRiga(Aa("id").Value)
            End If
            Aa.MoveNext()
        Loop
        Aa.Dispose()

        TotMovSel.Value = 0

    End Sub

    Private Sub OptMovBanTutto_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles OptMovBanTutto.CheckedChanged
        ' TotQuadratura is shown only in the all-movements view; the two other views hide it.
        TotQuadratura.Visible = True
        pRefreshRicon_Click(Nothing, Nothing)
    End Sub

    Private Sub OptMovBanNoRicon_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles OptMovBanNoRicon.CheckedChanged
        TotQuadratura.Visible = False
        pRefreshRicon_Click(Nothing, Nothing)
    End Sub

    Private Sub OptMovBanRicon_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles OptMovBanRicon.CheckedChanged
        TotQuadratura.Visible = False
        pRefreshRicon_Click(Nothing, Nothing)
    End Sub

End Class
