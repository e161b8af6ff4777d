' A Windows form for maintaining asset categories in the CategorieCespiti table. The user can find
' or create a category, edit it on a data tab, save it, delete it, print a list of all categories,
' or copy them in from the DittaEsempio sample database. init opens the connection once. PNuovo
' and PApri both go through SettaDati, which starts a transaction and opens TaInte on the record.
' Confirm, delete, switching back to the first tab and closing the form each end that editing
' session. The NuovoDoc flag, set by the two buttons, tells SettaDati and PElimina whether the
' record is new.
Imports MpuRe2
Imports Utility.LOGGERINIT

''' <summary>
''' Zoom Categorie Cespiti
''' </summary>
Public Class zCategorieCespiti
    Const Tabe As String = "CategorieCespiti"
    Const Scritta As String = "CATEGORIA CESPITI"
    ''' <summary>
    ''' True after PNuovo and false after PApri. SettaDati uses it to choose between AddNew and
    ''' loading an existing row, and PElimina uses it to decide whether a Delete must be issued.
    ''' </summary>
    Private NuovoDoc As Boolean = False
    Private EN As New MdbSQL.Mengine
    Private db As New MdbSQL.Mdb
    Private Ge As New GeneralCls.GeneralCls
    ''' <summary>
    ''' Holds the record being edited from SettaDati until it is saved, deleted or abandoned, or the
    ''' form closes.
    ''' </summary>
    Private TaInte As New MdbSQL.Recordset("TaInte")
    Private Shared myLogger As Extensions.Logger = Utility.LOGGERINIT.myLogger


    ''' <summary>
    ''' Inizializzazioni per ambienti diversi tipo wg2
    ''' </summary>
    Public Sub init()
        ' A Static local keeps its value across calls, so any later call to init returns at once
        ' and the connection is not opened twice.
        Static Inizializzato As Boolean
        If Inizializzato Then Exit Sub
        Inizializzato = True
        db.Open(EN, DbDitta.StrConn, Start, Me, Nothing, False, False)
        Ge.SettaDbSuTuttiGliRt(Me, db)
        VideataIniziale(1)
        ' The search control lists rows from ZCategorieCespiti, and pStampa prints this same
        ' query.
        Rt1.zRecordSource = "select * from ZCategorieCespiti"
        Rt1.zTitolo = "Ricerca CategorieCespiti"
        Rt1.zSt = New MpuRe2.Mpu()
    End Sub
    Private Sub zCategorieCespiti_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        McHelp1.zCaption = "clicca qui per istruzioni su " & Me.Text
        init()
    End Sub


    Private Sub zCategorieCespiti_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Index 1 is the data tab. If MsgDocApertoX returns 1 the close is cancelled. In every
        ' other case the connection is closed below.
        If TabControl1.SelectedIndex = 1 Then
            If MsgDocApertoX(TabInserimentoDati.zText, Me.Text) = 1 Then
                e.Cancel = True
                Exit Sub
            Else
                TaInte.Dispose()
            End If
        End If
        db.mClose()
    End Sub

    Private Sub TabControl1_AfterSwitchPages(sender As System.Object, e As BrariZa.McTab.AfterSwitchPagesEventArgs) Handles TabControl1.AfterSwitchPages
        ' Leaving the data tab for the first tab either sends the user back, when MsgDocApertoX
        ' returns 1, or discards the edits by rolling back the transaction begun in SettaDati.
        If TabControl1.SelectedPage Is TabNuovoApri Then
            If MsgDocApertoX(TabInserimentoDati.zText, Me.Text) = 1 Then
                TabControl1.SelectedPage = TabInserimentoDati
            Else
                TaInte.Dispose()
                db.TransactionRollback()
                VideataIniziale(1)
            End If
        End If
    End Sub


    Sub VideataIniziale(ByVal SettaFocus As Integer)
        ' Starts at 1, so only page 0 stays enabled. The user can only search or create until
        ' SettaDati enables the data tab.
        For i As Integer = 1 To TabControl1.zPages.Count - 1
            Me.TabControl1.zPages(i).zEnabled = False
        Next
        Me.TabControl1.SelectedPage = TabNuovoApri
        TabInserimentoDati.zText = ""

        ' Value 1 focuses the new button. The failure paths in SettaDati pass 2, which leaves
        ' focus where it was.
        If SettaFocus = 1 Then PNuovo.Focus()
    End Sub

    Private Sub PNuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PNuovo.Click
        NuovoDoc = True
        SettaDati()
    End Sub
    Private Sub PApri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PApri.Click
        ' Checks the lock before any transaction starts, so a category held by another user is
        ' never opened.
        If db.TestLockTabella("Select * from CategorieCespiti where " & Ge.Cw("COD", "=", Rt1.Value)) Then
            MsgBox("CATEGORIA CESPITI " + Rt1.Value + " già aperto da altro utente", MsgBoxStyle.Information)
            Exit Sub
        End If
        NuovoDoc = False
        SettaDati()
    End Sub

    Sub SettaDati()
        ' Every failure path below rolls this transaction back before exiting. Successful paths
        ' leave it open for confirm, delete or a tab switch.
        db.TransactionBegin()
        If NuovoDoc = True Then
            ' The condition 1=0 returns no rows, which gives an empty recordset with the table's
            ' columns for AddNew to fill.
            TaInte.Open(db, "Select * from CategorieCespiti where 1=0", False, "", Nothing, False, False, Nothing, 30)
            TaInte.AddNew()
            TabInserimentoDati.zText = " NUOVO : CATEGORIA CESPITI"
        Else
            ' Quotes are doubled so that a code such as O'K becomes 'O''K' in the SQL.
            TaInte.Open(db, "Select * from CategorieCespiti where cod='" & Replace(CStr(Rt1.Value), "'", "''") & "'", True, "", Nothing, False, False, Nothing, 30)
            If TaInte.NoMatch Then
                MsgBox("CATEGORIA CESPITI non esistente", MsgBoxStyle.Information)
                TaInte.Dispose()
                VideataIniziale(2)
                db.TransactionRollback()
                Exit Sub
            End If
            ' The message appears for every user, but editing a fixed category continues only when
            ' Ge.DaNoi() is true.
            If db.RicTabN(Tabe, "fisso", New Object() {"cod", Rt1.Value}) = True Then
                MsgBox("Impossibile modificare CATEGORIA CESPITI fissa", MsgBoxStyle.Information)
                If Not Ge.DaNoi() Then
                    TaInte.Dispose()
                    VideataIniziale(2)
                    db.TransactionRollback()
                    Exit Sub
                End If
            End If
            TabInserimentoDati.zText = " - MODIFICA CATEGORIA CESPITI " + Rt1.Value
        End If
        TabInserimentoDati.zEnabled = True
        TabControl1.SelectedPage = TabInserimentoDati
        TabControlInserimentoDati.SelectedPage = TabDati1
        ' Fills the form controls from TaInte's current row, which is blank for a new record.
        TaInte.CaricaDati(Me)
        If Not Ge.DaNoi() Then Fisso.Visible = False
        If NuovoDoc = True Then
            Cod.Focus()
        Else
            PConferma.Focus()
        End If
    End Sub

    Private Sub TabControlInserimentoDati_Selecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs)
        ' Stops selection of a tab page that is disabled.
        If e.TabPage.Enabled = False Then e.Cancel = True
    End Sub

    Private Sub PConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PConferma.Click
        If Cod.Value = "" Then
            MsgBlu(Cod, "Inserire il codice", Me, 0, 0)
            Exit Sub
        End If
        ' Percentages from 0 to 100 inclusive pass. For example, 100 is accepted and 100.5 is
        ' rejected.
        If Me.Perc.Value < 0 Or Me.Perc.Value > 100 Then
            MsgBlu(Me.Perc, "percentuale errata", Me, 0, 0)
            Exit Sub
        End If
        ' The table lock covers the duplicate check, and each early exit below releases it.
        db.LockTabella(Tabe)
        ' TaInte still holds the original code, so this branch runs for a new record or a renamed
        ' one. For a rename, IntegritaReferenziale checks the old code and blocks renaming a
        ' category that assets already use.
        If Cod.Value <> TaInte.Field("cod").Value Then
            If db.Esiste(Tabe, New Object() {"cod", Cod.Value}) Then
                MsgBlu(Cod, "E' stato inserito un codice già esistente", Me, 0, 0)
                db.UnLockTabella(Tabe)
                Exit Sub
            Else
                If IntegritaReferenziale() Then
                    db.UnLockTabella(Tabe)
                    Cod.Focus()
                    Exit Sub
                End If
            End If
        End If
        SalvaRecordTabella(TaInte, db, Me, Tabe)
        TaInte.Dispose()
        MsgBox("Salvato CATEGORIA CESPITI " + Cod.Value, MsgBoxStyle.Information)
        Rt1.Value = ""
        Rt1.Value = Cod.Value
        VideataIniziale(1)
    End Sub
    Private Sub PElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PElimina.Click
        ' An existing record is checked for use, confirmed, then deleted. A new record was never
        ' written, so only discarding it is confirmed. Both paths then commit.
        If NuovoDoc = False Then
            If IntegritaReferenziale() Then Exit Sub
            If MsgBox("CONFERMA ELIMINAZIONE CATEGORIA CESPITI " + TaInte.Field("cod").Value + vbLf, MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then Exit Sub
            TaInte.Delete()
        Else
            If MsgBox("Conferma eliminazione nuovo inserimento CATEGORIA CESPITI", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then Exit Sub
        End If
        TaInte.Dispose()
        db.TransactionCommit()
        Rt1.Value = ""
        VideataIniziale(1)
    End Sub
    ''' <summary>
    ''' Shows a message and returns True when the code is referenced. For example, if category A1
    ''' appears in a cespiti row, the message lists "- cespiti". An empty code returns False, so new
    ''' records pass.
    ''' </summary>
    Private Function IntegritaReferenziale() As Boolean
        Dim ErrMsg As String = String.Empty
        If TaInte.Field("cod").Value = "" Then
            Return False
        End If

        If db.Esiste("cespiti", New Object() {"categoria", TaInte.Field("cod").Value}) Then
            ErrMsg = ErrMsg & vbLf & "- cespiti"
        End If

        If ErrMsg <> "" Then
            MsgBox("il codice non si può modificare o eliminare perchè è stato utilizzato in:" & ErrMsg, MsgBoxStyle.Exclamation)
            Return True
        End If

        Return False

    End Function


    ''' <summary>
    ''' Prints every category's code and description, ordered by COD, between two separator lines,
    ''' using the StCodIva layout.
    ''' </summary>
    Private Sub PConfermaStCodiva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PConfermaStCodiva.Click
        Dim mpu As New SelriTix.Mpu
        mpu.Apri(DbDitta, "StCodIva", "base", False, 1, "Categorie Cespiti", 1, False, False)
        mpu.InizioSezione(1D)
        IntestaFoglio(db, mpu, "", "", "", "", "Pag.", False)
        mpu.SaltaRighe(2)
        mpu.NuovaRiga()
        mpu.StCampo("linea", "", "", False)
        mpu.FineRiga()
        mpu.SaltaRighe(3)
        Me.Cursor = Cursors.WaitCursor
        Dim Rs As New MdbSQL.Recordset
        Rs.Open(db, "SELECT * FROM " & "CategorieCespiti" & " WHERE " & "1=1" & " ORDER BY COD", False, "", Nothing, False, True, Nothing, 30)
        ' The loop ends once MoveNext passes the last row and NoMatch becomes true. An empty table
        ' prints only the heading and the two lines.
        While Rs.NoMatch = False
            mpu.NuovaRiga()
            mpu.StCampo("conto", Rs.Field("cod").Value, "", False)
            mpu.StCampo("descrizione", Rs.Field("descrizione").Value, "", False)
            mpu.FineRiga()
            Rs.MoveNext()
        End While
        mpu.SaltaRighe(2)
        mpu.NuovaRiga()
        mpu.StCampo("linea", "", "", False)
        mpu.FineRiga()
        mpu.SaltaRighe(3)
        Rs.Dispose()
        Me.Cursor = Cursors.Default
        mpu.FineSezione()
        mpu.FineStampa(False, "", "")
    End Sub


    Private Sub ImportaCategorieCespiti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportaCategorieCespiti.Click
        ' UCase makes the test case-insensitive, so importing into the sample company itself is
        ' refused.
        If UCase(DbDitta.DirDittaCorrente).Contains("DITTAESEMPIO") Then
            MsgBox("Sei già posizionato sull DittaEsempio: la codifica ricassificazione ed i collegamenti esistono già", MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' Refused when any asset row exists, so categories that assets may reference are not
        ' deleted by the import below.
        If db.Esiste("Cespiti") Then
            MsgBox("Impossibile effettuare l'importazione in quanto sono già inseriti alcuni cespiti", MsgBoxStyle.Information)
            Exit Sub
        End If
        If MsgBox("Conferma importazione Categorie Cespiti da DittaEsempio" &
                  vbLf & vbLf & "NOTA: le categorie evntualmente esistenti verranno ELIMINATE", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
            Me.Cursor = Cursors.WaitCursor
            Dim DbCW2 As New MdbSQL.Mdb
            ' DbCW2 points at the sample catalog. The copy itself runs through db and reaches the
            ' sample table by its three-part name.
            DbCW2.Open(EN, DbDitta.DB & ";initial catalog=DittaEsempio.DIT", Start, Me)
            ' Old rows are removed first so the copied sample codes cannot collide with them.
            db.Execute("delete from CategorieCespiti where 1=1", True)
            Dim sql As String = "Insert into CategorieCespiti (Cod,Descrizione,Fisso,Perc,Perc1)"
            sql += " select Cod,Descrizione,Fisso,Perc,Perc1 "
            sql += " from [dittaesempio.DIT].[dbo].CategorieCespiti WHERE 1=1"
            ' Copies the five columns row for row into the now-empty table.
            db.Execute(sql, True)
            DbCW2.mClose()
            Me.Cursor = Cursors.Default
            MsgBox("Importazione eseguita", MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub pStampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pStampa.Click
        Dim Mpu As New MpuRe2.Mpu
        ' Prints the same query the search control uses, at a font size of 8.25.
        Mpu.StampaTabella(db, Rt1.zRecordSource, 8.25F, True, Me.Text, "")
    End Sub

    Private Sub TabNuovoApri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabNuovoApri.Click
    End Sub

    Private Sub zCategorieCespiti_Shown(sender As Object, e As EventArgs) Handles Me.Shown
    End Sub
End Class
