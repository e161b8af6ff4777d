' A Windows Forms maintenance screen for one lookup table: the user picks an existing code in the
' search control Rt1 or starts a new one, edits it on the data tab, then saves or deletes it.
' Opening a record begins a database transaction and loads the row into the TaInte recordset.
' Confirming, deleting, returning to the first tab or closing the form each dispose TaInte, and
' VideataIniziale then resets the tabs to their starting state. Renaming or deleting a code that
' invoices already use is refused.
Imports Utility
Imports MpuRe2
Imports MdbSQL

Public Class zAspetto
    Inherits System.Windows.Forms.Form
    Private Const Tabe = "WAspetto", Scritta = "Aspetto esteriore dei beni"

    ''' <summary>
    ''' True while the edited row is a new one. It selects the Open query, the delete path and where
    ''' focus lands.
    ''' </summary>
    Dim NuovoDoc As Boolean = False
    Dim EN As New Mengine
    Dim db As New Mdb
    Dim Ge As New GeneralCls.GeneralCls
    ''' <summary>
    ''' Holds the single row being edited from SettaDati until confirm, delete, tab switch or close.
    ''' </summary>
    Dim TaInte As New Recordset("TaInte")

    Private Shared mylogger As Extensions.Logger = LOGGERINIT.myLogger

    Public Sub init()
        ' Static flag so that only the first call does the setup. Because init is Public it may
        ' run before Load, and the Load call then returns at once.
        Static Eseguito As Boolean
        If Eseguito Then Exit Sub
        Eseguito = True


        db.Open(EN, DbDitta.StrConn, Start, Me, Nothing, False, False)
        Ge.SettaDbSuTuttiGliRt(Me, db)

        VideataIniziale(1)
        Rt1.zRecordSource = "select * from ZWAspetto"
        Rt1.zTitolo = "Ricerca causali Aspetto esteriore dei beni"
        Rt1.zSt = New MpuRe2.Mpu
    End Sub

    Private Sub zAspetto_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        init()
    End Sub

    Private Sub zAspetto_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The prompt appears only when the data tab (index 1) is active. If MsgDocApertoX returns
        ' 1 the close is cancelled and the connection stays open.
        If TabControl1.SelectedIndex = 1 Then
            If MsgDocApertoX(TabInserimentoDati.zText, Me.Text) = 1 Then
                e.Cancel = True
                Exit Sub
            End If

            TaInte.Dispose()
        End If
        db.mClose()
    End Sub

    Private Sub TabControl1_AfterSwitchPages(sender As Object, e As BrariZa.McTab.AfterSwitchPagesEventArgs) Handles TabControl1.AfterSwitchPages
        ' Going back to the first tab abandons the edit. The rollback discards whatever the
        ' transaction opened in SettaDati holds.
        If TabControl1.SelectedPage Is TabNuovoApri Then
            If MsgDocApertoX(TabInserimentoDati.zText, Me.Text) = 1 Then
                TabControl1.SelectedPage = TabInserimentoDati
                Exit Sub
            End If

            TaInte.Dispose()
            db.TransactionRollback()
            VideataIniziale(1)
        End If
    End Sub

    ''' <summary>
    ''' Disables every tab except index 0. SettaFocus 1 moves focus to PNuovo, and any other value
    ''' (SettaDati passes 2) leaves focus where it is.
    ''' </summary>
    Sub VideataIniziale(ByVal SettaFocus As Integer)
        For n As Integer = 1 To TabControl1.zPages.Count - 1
            TabControl1.zPages.Item(n).zEnabled = False
        Next
        TabControl1.SelectedPage = TabNuovoApri
        TabInserimentoDati.zText = ""
        If SettaFocus = 1 Then PNuovo.Focus()
    End Sub

    Private Sub PNuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PNuovo.Click
        NuovoDoc = True
        SettaDati()
    End Sub

    Private Sub PApri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PApri.Click
        ' Refuses to open a code whose row another user has locked.
        If db.TestLockTabella("Select * from WAspetto where " + Ge.Cw("COD", "=", Rt1.Value)) Then
            MsgBox("Aspetto esteriore dei beni " + Rt1.Value + " già aperto da altro utente", vbInformation)
            Exit Sub
        End If
        NuovoDoc = False
        SettaDati()
    End Sub

    Sub SettaDati()
        ' Every early exit below rolls this transaction back. Otherwise it ends in the other
        ' handlers.
        db.TransactionBegin()

        If NuovoDoc = True Then
            ' The condition 1=0 returns no rows but keeps the table's columns, so AddNew can build
            ' a blank row.
            TaInte.Open(db, "Select * from WAspetto where 1=0", False, "", Nothing, False, False, Nothing, 30)
            TaInte.AddNew()
            TabInserimentoDati.zText = " NUOVO : Aspetto esteriore dei beni"

        Else
            ' Single quotes are doubled to keep the literal intact, so O'X becomes O''X.
            TaInte.Open(db, "Select * from WAspetto where cod='" + Replace(Convert.ToString(Rt1.Value), "'", "''") + "'", True, "", Nothing, False, False, Nothing, 30)
            If TaInte.NoMatch Then
                MsgBox("Aspetto esteriore dei beni non esistente", vbInformation)
                TaInte.Dispose()
                VideataIniziale(2)
                db.TransactionRollback()
                Exit Sub
            End If
            ' Rows marked fisso cannot be edited. When Ge.DaNoi() is True the message is only a
            ' warning and editing continues.
            If db.RicTabN(Tabe, "fisso", "cod", Rt1.Value) = True Then
                MsgBox("Impossibile modificare Aspetto esteriore dei beni fissa", vbInformation)
                If Not Ge.DaNoi() Then
                    TaInte.Dispose()
                    VideataIniziale(1)
                    db.TransactionRollback()
                    Exit Sub
                End If
            End If
            TabInserimentoDati.zText = " - MODIFICA Aspetto esteriore dei beni " + Rt1.Value
        End If

        TabInserimentoDati.zEnabled = True
        TabControl1.SelectedPage = TabInserimentoDati
        TabControlInserimentoDati.SelectedPage = TabDati1
        TaInte.CaricaDati(Me)
        If Not Ge.DaNoi Then Fisso.Visible = False
        If NuovoDoc = True Then Cod.Focus() Else PConferma.Focus()
    End Sub

    Private Sub TabControlInserimentoDati_Selecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs)
        If e.TabPage.Enabled = False Then e.Cancel = True
    End Sub

    Private Sub PConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PConferma.Click
        If Cod.Value = "" Then MsgBlu(Cod, "Inserire il codice", Me, 0, 0) : Exit Sub
        ' The save is abandoned when this check returns True for the Predef control and the row's
        ' current code.
        If EsisteGiaAltroElementoPredefinito(Predef, Tabe, TaInte.Field("cod").Value, db, Me, 0, 0) = True Then Exit Sub

        ' The table is locked before the duplicate check, and each early exit below releases the
        ' lock.
        db.LockTabella(Tabe)
        ' The duplicate and usage checks run only when the code differs from the stored one.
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

        SalvaRecordTabella(TaInte, db, Me, Tabe)
        TaInte.Dispose()

        MsgBox("Salvato Aspetto esteriore dei beni " + Cod.Value, vbInformation)
        ' Rt1 is cleared first, so the next assignment always changes its value (Cod is non-empty
        ' at this point).
        Rt1.Value = ""
        Rt1.Value = Cod.Value
        VideataIniziale(1)
    End Sub

    Private Sub PElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PElimina.Click
        If Not NuovoDoc Then
            ' For an existing row, deletion stops if the code is in use or the user answers No. No
            ' is the default button.
            If IntegritaReferenziale() OrElse MsgBox("CONFERMA ELIMINAZIONE Aspetto esteriore dei beni " + TaInte.Field("cod").Value + Chr(10), vbQuestion + vbYesNo + vbDefaultButton2) = vbNo Then Exit Sub
            TaInte.Delete()
        Else
            If MsgBox("Conferma eliminazione nuovo inserimento Aspetto esteriore dei beni", vbQuestion + vbYesNo + vbDefaultButton2) = vbNo Then Exit Sub
        End If

        TaInte.Dispose()
        ' The commit makes the Delete permanent. For a new row no Delete is issued before it.
        db.TransactionCommit()

        Rt1.Value = ""
        VideataIniziale(1)
    End Sub

    ''' <summary>
    ''' Returns True after listing the tables that use the code, and False for an empty code without
    ''' checking. Trovato collects newline-prefixed names, for example a match in fatture.Aspetto
    ''' gives "\n- fatture".
    ''' </summary>
    Private Function IntegritaReferenziale() As Boolean
        Dim Trovato As String = String.Empty

        If TaInte.Field("cod").Value = "" Then Return False


        'TEST FATTURE
        If db.Esiste("fatture", "Aspetto", TaInte.Field("cod").Value) Then Trovato += vbLf + "- fatture"


        'MSG CHE ELENCA LE TABELLE IN CUI è STATO UTILIZZATO IL RECORD DA CANCELLARE
        If Trovato <> "" Then
            MsgBox("il codice non si può modificare o eliminare perchè è stato utilizzato in:" + Trovato, vbExclamation)
            Return True
        Else
            Return False
        End If
    End Function


    Private Sub TabNuovoApri_Click(sender As Object, e As EventArgs) Handles TabNuovoApri.Click

    End Sub

    Private Sub pStampa_Click(sender As Object, e As EventArgs) Handles pStampa.Click
        Dim S As New MpuRe2.Mpu
        ' Prints the rows of Rt1's search query at font size 8.25, using the form's title.
        S.StampaTabella(db, Rt1.zRecordSource, 8.25, True, Me.Text, "")
    End Sub

End Class
