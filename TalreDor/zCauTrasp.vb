' Edits the records of one table through a two-page tab form: a search page that opens or creates
' a record, and a data-entry page bound to it. Opening or creating a record starts a database
' transaction, loads one row into TaInte and shows it in the controls. Confirming validates the
' row and passes it to SalvaRecordTabella. Deleting commits the transaction. Leaving the entry
' page or closing the form asks the user first, then discards the row. SettaDati must run before
' confirm or delete, because it opens TaInte and begins the transaction they rely on.
Imports GeneralCls
Imports MdbSQL
Imports Utility.LOGGERINIT

Public Class zCauTrasp
    ''' <summary>
    ''' Every SQL statement and lock in this form targets this table, and Scritta labels its
    ''' messages.
    ''' </summary>
    Const Tabe As String = "WCauTrasp"
    Const Scritta As String = "CAUSALE TRASPORTO"


    ''' <summary>
    ''' Set by PNuovo or PApri, it chooses the insert or edit path in SettaDati and PElimina.
    ''' </summary>
    Dim NuovoDoc As Boolean = False
    Dim EN As New Mengine
    Dim db As New Mdb
    Dim Ge As New GeneralCls.GeneralCls
    ''' <summary>
    ''' Holds the single record being edited, from SettaDati until it is saved, deleted or
    ''' abandoned; each of those paths disposes it.
    ''' </summary>
    Dim TaInte As New Recordset("TaInte")

    Private Shared formLogger As Extensions.Logger = myLogger

    Public Sub init()
        ' The static flag makes init run once per instance, so the connection is not opened again
        ' if init is called a second time.
        Static Inizializzato As Boolean
        If Not Inizializzato Then
            Inizializzato = True
            db.Open(EN, DbDitta.StrConn, Start, Me)
            Ge.SettaDbSuTuttiGliRt(Me, db)
            VideataIniziale(1)
            ' The search reads ZWCauTrasp, not Tabe, and pStampa prints this same query.
            Rt1.zRecordSource = "select * from ZWCauTrasp"
            Rt1.zTitolo = "Ricerca causali trasporto"
            Rt1.zSt = New MpuRe2.Mpu
        End If
    End Sub

    Private Sub zCauTrasp_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        init()
    End Sub

    Private Sub zCauTrasp_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' The prompt appears only while the entry page (index 1) is shown; an answer of 1 cancels
        ' the close and leaves db open.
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


    Private Sub TabControl1_AfterSwitchPages(ByVal sender As Object, ByVal e As BrariZa.McTab.AfterSwitchPagesEventArgs) Handles TabControl1.AfterSwitchPages
        ' Returning to the search page mid-edit either sends the user back to the entry page or
        ' drops the row, rolls back and resets.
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
        ' Disables every page from index 1 on and leaves page 0 usable; SettaFocus 1 moves focus
        ' to PNuovo, and 2 leaves focus alone.
        For i = 1 To TabControl1.zPages.Count - 1
            TabControl1.zPages.Item(i).zEnabled = False
        Next
        TabControl1.SelectedPage = TabNuovoApri
        TabInserimentoDati.zText = ""


        If SettaFocus = 1 Then
            PNuovo.Focus()
        End If
    End Sub
    Private Sub PNuovo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PNuovo.Click
        NuovoDoc = True
        SettaDati()
    End Sub

    Private Sub PApri_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PApri.Click
        ' If another user holds a lock on this code, the method stops before any transaction is
        ' started.
        If db.TestLockTabella("Select * from " & Tabe & " where " & Ge.Cw("COD", "=", Rt1.Value)) Then
            MsgBox("CAUSALE TRASPORTO " + Rt1.Value + " già aperto da altro utente", MsgBoxStyle.Information)
            Exit Sub
        End If
        NuovoDoc = False
        SettaDati()
    End Sub

    Sub SettaDati()

        ' Each early exit below rolls this transaction back, so a failed open leaves none pending.
        db.TransactionBegin()

        If NuovoDoc Then
            ' The condition 1=0 returns no rows but keeps the table's columns, so AddNew produces
            ' a blank row to fill.
            TaInte.Open(db, "Select * from " & Tabe & " where 1=0")
            TaInte.AddNew()

            TabInserimentoDati.zText = " NUOVO : " & Scritta
        Else
            ' Quotes are doubled for the literal, so the code O'K becomes 'O''K'.
            TaInte.Open(db, "Select * from " & Tabe & " where cod='" + Replace(CStr(Rt1.Value), "'", "''") + "'", True)

            If TaInte.NoMatch Then
                MsgBox(Scritta & " non esistente", MsgBoxStyle.Information)
                TaInte.Dispose()
                VideataIniziale(2)
                db.TransactionRollback()
                Exit Sub
            End If

            ' The message for a fixed record always appears, but the edit is aborted only when
            ' Ge.DaNoi is false.
            If db.RicTabN(Tabe, "fisso", "cod", Rt1.Value) = True Then
                MsgBox("Impossibile modificare " & Scritta & " fissa", MsgBoxStyle.Information)
                If Not Ge.DaNoi Then
                    TaInte.Dispose()
                    VideataIniziale(2)
                    db.TransactionRollback()
                    Exit Sub
                End If
            End If

            TabInserimentoDati.zText = " - MODIFICA " + Scritta + " " + Rt1.Value
        End If

        TabInserimentoDati.zEnabled = True
        Me.TabControl1.SelectedPage = TabInserimentoDati
        Me.TabControlInserimentoDati.SelectedPage = TabDati1
        TaInte.CaricaDati(Me)

        If Not Ge.DaNoi Then
            Me.Fisso.Visible = False
        End If

        If NuovoDoc Then
            Cod.Focus()
        Else
            PConferma.Focus()
        End If

    End Sub

    Private Sub TabControlInserimentoDati_Selecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs)
        ' Blocks selecting an inner tab page that is disabled.
        If Not e.TabPage.Enabled Then
            e.Cancel = True
        End If
    End Sub

    Private Sub PConferma_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PConferma.Click
        ' Checks run in this order: code required, predefined conflict, then the table lock, which
        ' each later exit releases.
        If Cod.Value = "" Then
            MsgBlu(Cod, "Inserire il codice", Me)
            Exit Sub
        End If

        If EsisteGiaAltroElementoPredefinito(Predef, Tabe, CStr(TaInte.Field("cod").Value), db, Me) Then
            Exit Sub
        End If

        db.LockTabella(Tabe)

        ' Runs only when the code differs from the stored one. For a new record the stored code is
        ' empty, so the duplicate check runs and IntegritaReferenziale returns False at once.
        If Cod.Value <> TaInte.Field("cod").Value Then
            If db.Esiste(Tabe, "cod", Cod.Value) = True Then
                MsgBlu(Cod, "E' stato inserito un codice già esistente", Me)
                db.UnLockTabella(Tabe)
                Exit Sub
            End If

            If IntegritaReferenziale() Then
                db.UnLockTabella(Tabe)
                Cod.Focus()
                Exit Sub
            End If
        End If

        SalvaRecordTabella(TaInte, db, Me, Tabe)

        TaInte.Dispose()

        MsgBox("Salvato " + Scritta + " " + Cod.Value, MsgBoxStyle.Information)

        ' Clearing first makes the assignment a real change even when Cod equals the current
        ' search code.
        Rt1.Value = ""
        Rt1.Value = Cod.Value

        VideataIniziale(1)
    End Sub

    Private Sub PElimina_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PElimina.Click
        ' An existing record is checked for use in invoices and confirmed before deletion. A new
        ' one only needs confirming, since Delete is never called on it. No is the default button,
        ' and both paths commit.
        If Not NuovoDoc Then
            If IntegritaReferenziale() Then Exit Sub
            If MsgBox("CONFERMA ELIMINAZIONE " + Scritta + " " + TaInte.Field("cod").Value + vbLf, MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
                Exit Sub
            End If
            TaInte.Delete()
        Else
            If MsgBox("Conferma eliminazione nuovo inserimento " & Scritta, MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        TaInte.Dispose()
        db.TransactionCommit()

        Rt1.Value = ""
        VideataIniziale(1)
    End Sub


    ''' <summary>
    ''' Returns True after warning when the stored code appears in the CauTrasp column of fatture;
    ''' an empty stored code returns False without querying.
    ''' </summary>
    Private Function IntegritaReferenziale() As Boolean
        Dim msg As String = String.Empty
        If TaInte.Field("cod").Value = "" Then Return False

        If db.Esiste("fatture", "CauTrasp", TaInte.Field("cod").Value) Then
            msg &= vbLf & "- fatture"
        End If

        If msg <> "" Then
            MsgBox("il codice non si può modificare o eliminare perchè è stato utilizzato in:" & msg, MsgBoxStyle.Exclamation)
            Return True
        End If
        Return False
    End Function

    Private Sub TabControl1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.Load

    End Sub

    Private Sub pStampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pStampa.Click
        ' Prints the rows of the query that Rt1 searches, titled with the form caption.
        Dim St As New MpuRe2.Mpu
        St.StampaTabella(db, Rt1.zRecordSource, 8.25, True, Me.Text, "")
    End Sub
End Class
