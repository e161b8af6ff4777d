''' <summary>
''' Maintains agent records in table WAgenti. The user picks a code in the Rt1 search control on the
''' first tab, and PNuovo or PApri then opens a database transaction and loads an empty or existing
''' row into the data-entry tab through TaInte. PConferma checks the row, writes it and commits;
''' PElimina deletes the row or drops the new one; going back to the first tab or closing the form
''' rolls back after a prompt. The db connection, the TaInte recordset and the NuovoDoc flag carry
''' state between these steps, so SettaDati must run before confirm or delete touch TaInte.
''' VideataIniziale resets the form at the end of each path.
''' </summary>
Public Class zAgenti
    Const Tabe As String = "WAgenti"
    Const Scritta As String = "Agenti"
    Dim NuovoDoc As Boolean = False

    Dim EN As New MdbSQL.Mengine
    Dim db As New MdbSQL.Mdb
    Dim Ge As New GeneralCls.GeneralCls
    Dim TaInte As New MdbSQL.Recordset("TaInte")
    Private Shared mylogger As Extensions.Logger = Utility.LOGGERINIT.myLogger
    Sub init()
        ' A Static local in an instance method keeps its value per form instance, so the setup
        ' runs only once even if init is called again.
        Static StaticInitEseguita As Boolean = False
        If Not StaticInitEseguita Then
            StaticInitEseguita = True
            ' The connection is opened before it is handed to the form's controls and before Rt1
            ' gets its query.
            db.Open(EN, FunzioniComuni.DbDitta.StrConn, Start, Me, Nothing, False, False)
            Ge.SettaDbSuTuttiGliRt(Me, db)
            VideataIniziale(1)
            ' The search list reads ZWAgenti while edits go to WAgenti; pStampa prints this same
            ' query.
            Rt1.zRecordSource = "select * from ZWAgenti"
            Rt1.zTitolo = "Ricerca Agenti"
            Rt1.zSt = New MpuRe2.Mpu
            McHelp1.zCaption = "clicca qui per istruzioni su " & Text
        End If
    End Sub
    Private Sub zAgenti_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        init()
    End Sub

    Private Sub zAgenti_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' A record can be open only on the data-entry tab (index 1); a prompt result of 1 keeps
        ' the form open, otherwise the recordset is released and the connection closed.
        If TabControl1.SelectedIndex = 1 Then
            If FunzioniComuni.MsgDocApertoX(TabInserimentoDati.zText, Me.Text) = 1 Then
                e.Cancel = True
                Exit Sub
            End If
            TaInte.Dispose()
        End If
        db.mClose()
    End Sub

    Private Sub TabControl1_AfterSwitchPages(ByVal sender As Object, ByVal e As BrariZa.McTab.AfterSwitchPagesEventArgs) Handles TabControl1.AfterSwitchPages
        ' Going back to the first tab abandons the edit: unless the prompt returns 1, the
        ' recordset is released and the transaction rolled back, which discards unsaved changes.
        If TabControl1.SelectedPage Is TabNuovoApri Then
            If FunzioniComuni.MsgDocApertoX(TabInserimentoDati.zText, Me.Text) = 1 Then
                TabControl1.SelectedPage = TabInserimentoDati
                Exit Sub
            End If
            TaInte.Dispose()
            db.TransactionRollback()
            VideataIniziale(1)
        End If
    End Sub

    Sub VideataIniziale(ByVal SettaFocus As Integer)
        Dim i As Integer
        ' The loop starts at 1, so page 0 stays enabled and every later page is disabled until
        ' SettaDati enables data entry again.
        For i = 1 To TabControl1.zPages.Count - 1
            TabControl1.zPages.Item(i).zEnabled = False
        Next
        TabControl1.SelectedPage = TabNuovoApri
        TabInserimentoDati.zText = ""
        ' Any value other than 1, such as the 2 passed when a record is not found, leaves focus
        ' where it is.
        If SettaFocus = 1 Then PNuovo.Focus()
    End Sub

    Private Sub PNuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PNuovo.Click
        NuovoDoc = True
        SettaDati()
    End Sub

    Private Sub PApri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PApri.Click
        ' A code whose row is locked by another user is refused before any transaction starts.
        If db.TestLockTabella("Select * from WAgenti where " & Ge.Cw("COD", "=", Rt1.Value)) Then
            MsgBox("Agenti " + Rt1.Value + " già aperto da altro utente", MsgBoxStyle.Information)
            Exit Sub
        End If
        NuovoDoc = False
        SettaDati()
    End Sub

    Sub SettaDati()
        ' This transaction ends with a commit in confirm or delete, or with a rollback on a
        ' missing row, a fixed row, a save error or a tab switch.
        db.TransactionBegin()
        If NuovoDoc Then
            ' The condition 1=0 matches no row, which gives an empty recordset with the table's
            ' columns for AddNew.
            TaInte.Open(db, "Select * from WAgenti where 1=0", False, "", Nothing, False, False, Nothing, 30)
            TaInte.AddNew()
            TabInserimentoDati.zText = " NUOVO : Agenti"
        Else
            ' Single quotes are doubled, so a code like A'1 becomes 'A''1' and stays inside the
            ' literal.
            TaInte.Open(db, "Select * from WAgenti where cod='" & Replace(Convert.ToString(Rt1.Value), "'", "''") & "'", True, "", Nothing, False, False, Nothing, 30)
            If TaInte.NoMatch = True Then
                MsgBox("Agenti non esistente", MsgBoxStyle.Information)
                TaInte.Dispose()
                VideataIniziale(2)
                db.TransactionRollback()
                Exit Sub
            End If
            ' Rows marked fisso show a warning; only when Ge.DaNoi is True can the user go on and
            ' edit them.
            If db.RicTabN(Tabe, "fisso", "cod", Rt1.Value) = True Then
                MsgBox("Impossibile modificare Agenti fissa", MsgBoxStyle.Information)
                If Ge.DaNoi = False Then
                    TaInte.Dispose()
                    VideataIniziale(1)
                    db.TransactionRollback()
                    Exit Sub
                End If
            End If
            TabInserimentoDati.zText = " - MODIFICA Agenti " + Rt1.Value
        End If
        TabInserimentoDati.zEnabled = True
        TabControl1.SelectedPage = TabInserimentoDati
        TabControlInserimentoDati.SelectedPage = TabDati1
        ' CaricaDati fills the form controls from the recordset, and PConferma later reverses this
        ' with AggiornaDati.
        TaInte.CaricaDati(Me)
        If Ge.DaNoi = False Then Fisso.Visible = False
        If NuovoDoc Then
            Cod.Focus()
        Else
            PConferma.Focus()
        End If
    End Sub

    Private Sub TabControlInserimentoDati_Selecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs)
        ' qui se non è enabled non si può selezionare
        If e.TabPage.Enabled = False Then
            e.Cancel = True
        End If
    End Sub

    Private Sub PConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PConferma.Click

        If Cod.Value = "" Then MsgBlu(Cod, "Inserire il codice", Me, 0, 0) : Exit Sub
        ' Saving stops when this helper returns True for the Predef control and the current code.
        If EsisteGiaAltroElementoPredefinito(Predef, Tabe, TaInte.Field("cod").Value, db, Me, 0, 0) = True Then Exit Sub
        ' The table is locked before the duplicate check, so the check and the update see the same
        ' data; every exit below unlocks it.
        db.LockTabella(Tabe)
        ' Only a changed code is checked for duplicates and for uses in fatture.
        If Cod.Value <> TaInte.Field("cod").Value Then
            If db.Esiste(Tabe, "cod", Cod.Value) Then
                MsgBlu(Cod, "E' stato inserito un codice già esistente", Me, 0, 0)
                db.UnLockTabella(Tabe)
                Exit Sub
            End If
            If IntegritaReferenziale() Then
                Cod.Focus()
                db.UnLockTabella(Tabe)
                Exit Sub
            End If
        End If
        Try
            TaInte.AggiornaDati(Me)
            TaInte.Update()
        Catch ex As Exception
            ' On any save error, the transaction, lock and recordset are all released and the form
            ' is reset.
            db.TransactionRollback()
            db.UnLockTabella(Tabe)
            TaInte.Dispose()
            MsgBox("Impossibile salvare Agenti " + Cod.Value + vbLf + ex.Message, MsgBoxStyle.Exclamation)
            VideataIniziale(1)
            Exit Sub
        End Try
        db.TransactionCommit()
        db.UnLockTabella(Tabe)
        TaInte.Dispose()
        MsgBox("Salvato Agenti " + Cod.Value, MsgBoxStyle.Information)
        ' Clearing Rt1 first means the saved code is assigned as a new value even if it was
        ' already shown.
        Rt1.Value = ""
        Rt1.Value = Cod.Value
        VideataIniziale(1)
    End Sub

    Private Sub PElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PElimina.Click
        ' An existing row is checked against fatture and confirmed before Delete; a new unsaved
        ' row needs only confirmation, because disposing the recordset drops it.
        If NuovoDoc = False Then
            If IntegritaReferenziale() = True Then Exit Sub
            If MsgBox("CONFERMA ELIMINAZIONE Agenti " + TaInte.Field("cod").Value + vbLf, MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then Exit Sub
            TaInte.Delete()
        Else
            If MsgBox("Conferma eliminazione nuovo inserimento Agenti", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then Exit Sub
        End If
        TaInte.Dispose()
        ' The commit makes the delete permanent and also closes the transaction opened by
        ' SettaDati for a new row.
        db.TransactionCommit()
        Rt1.Value = ""
        VideataIniziale(1)
    End Sub
    Private Function IntegritaReferenziale() As Boolean
        Dim msg As String = String.Empty
        ' An empty code cannot be referenced anywhere, so the check passes at once.
        If TaInte.Field("cod").Value = "" Then Return False
        ' msg collects one line for each table that uses the code; here the only table checked is
        ' fatture.
        If db.Esiste("fatture", "Agente", TaInte.Field("cod").Value) Then msg &= vbLf & "- fatture"
        If msg <> "" Then
            MsgBox("il codice non si può modificare o eliminare perchè è stato utilizzato in:" & msg, MsgBoxStyle.Exclamation)
            Return True
        End If
        Return False
    End Function
    Private Sub TabNuovoApri_Click(sender As Object, e As EventArgs) Handles TabNuovoApri.Click

    End Sub

    Private Sub TabControl1_Load(sender As Object, e As EventArgs) Handles TabControl1.Load

    End Sub

    Private Sub Rt1_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles Rt1.Trovato

    End Sub

    Private Sub pStampa_Click(sender As Object, e As EventArgs) Handles pStampa.Click
        Dim stp As New MpuRe2.Mpu()
        ' The print uses the same query as the search list, with a font size of 8.25 and the form
        ' title as heading.
        stp.StampaTabella(db, Rt1.zRecordSource, 8.25!, True, Me.Text, "")
    End Sub

    Private Sub InfoLicN1_Load(sender As Object, e As EventArgs)

    End Sub

    Private Sub Frame1_Load(sender As Object, e As EventArgs) Handles Frame1.Load

    End Sub
End Class
