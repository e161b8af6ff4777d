' Maintains carrier records in the WVettori table through a two-page tab form. The first page
' picks a code with the Rt1 search or starts a new record, and SettaDati then begins a database
' transaction and opens TaInte on that row. The data page then works on the shared NuovoDoc flag,
' TaInte and the open transaction until one of two things happens: a save or delete ends the edit,
' or returning to the first page or closing the form rolls it back.
Option Explicit On
Imports Extensions.Logger
Public Class zVettori
    Const Tabe = "WVettori"
    Const Scritta = "Vettore"
    ''' <summary>
    ''' Set by PNuovo or PApri before SettaDati runs; SettaDati and PElimina use it to choose
    ''' between insert and edit behaviour.
    ''' </summary>
    Private NuovoDoc As Boolean = False
    Dim EN As New MdbSQL.Mengine
    Dim db As New MdbSQL.Mdb
    Dim Ge As New GeneralCls.GeneralCls
    ''' <summary>
    ''' Holds the WVettori row being edited; it is opened in SettaDati and disposed whenever the
    ''' edit ends.
    ''' </summary>
    Dim TaInte As New MdbSQL.Recordset("TaInte")

    Private Shared mylogger As Extensions.Logger = Utility.LOGGERINIT.myLogger

    Dim Inizializzato As Boolean
    Public Sub init()
        ' Guards against a second run, so the connection is opened and the search is configured
        ' only once.
        If Inizializzato Then Exit Sub

        Inizializzato = True
        db.Open(EN, FunzioniComuni.DbDitta.StrConn, My.Forms.Start, Me)
        Ge.SettaDbSuTuttiGliRt(Me, db)

        VideataIniziale(1)

        'Visualizzazione ricerca
        Rt1.zRecordSource = "select * from ZWVettori"
        Rt1.zTitolo = "Ricerca Vettori per emissione ddt"
        Rt1.zSt = New MpuRe2.Mpu
    End Sub
    Private Sub zVettori_Load(sender As Object, e As EventArgs) Handles Me.Load
        init()
    End Sub
    Private Sub zVettori_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Only the data page (index 1) can hold unsaved edits, so only there is the user asked; a
        ' result of 1 keeps the form open.
        If Me.TabControl1.SelectedIndex = 1 Then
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
        ' Leaving the data page for the first page discards the edit: TaInte is released and the
        ' transaction begun in SettaDati is rolled back.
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
    Public Sub VideataIniziale(ByVal SettaFocus As Integer)
        Dim t%
        ' Starts at index 1, so the first page stays enabled and every later page is disabled
        ' until SettaDati enables the data page.
        For t = 1 To TabControl1.zPages.Count - 1
            TabControl1.zPages(t).zEnabled = False
        Next
        TabControl1.SelectedPage = TabNuovoApri
        TabInserimentoDati.zText = ""
        ' Callers pass 1 for normal resets and 2 on failure paths in SettaDati, which skips moving
        ' focus to PNuovo.
        If SettaFocus = 1 Then
            PNuovo.Focus()
        End If
    End Sub
    Private Sub PNuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PNuovo.Click
        NuovoDoc = True
        SettaDati()
    End Sub
    Private Sub PApri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PApri.Click
        If db.TestLockTabella("Select * from WVettori where " & Ge.Cw("COD", "=", Rt1.Value)) Then
            MsgBox("Vettore " + Rt1.Value + " già aperto da altro utente", MsgBoxStyle.Information)
            Exit Sub
        End If
        NuovoDoc = False
        SettaDati()
    End Sub

    Sub SettaDati()
        db.TransactionBegin()
        If NuovoDoc Then
            ' The always-false filter returns no rows but gives the recordset its columns, so
            ' AddNew can create a blank record.
            TaInte.Open(db, "Select * from WVettori where 1=0")
            TaInte.AddNew()
            TabInserimentoDati.zText = " NUOVO : Vettore"
        Else
            ' Single quotes in the code are doubled so a value such as O'B stays inside the SQL
            ' literal.
            TaInte.Open(db, "Select * from WVettori where cod='" & Replace(CStr(Rt1.Value), "'", "''") & "'", True)
            If TaInte.NoMatch Then
                MsgBox("Vettore non esistente", MsgBoxStyle.Information)
                TaInte.Dispose()
                VideataIniziale(2)
                db.TransactionRollback()
                Return
            End If
            ' The message is always shown for a fixed record, but editing is refused only when
            ' Ge.DaNoi() is False.
            If db.RicTabN(Tabe, "fisso", "cod", Rt1.Value) = True Then
                MsgBox("Impossibile modificare Vettore fissa", MsgBoxStyle.Information)
                If Ge.DaNoi() = False Then
                    TaInte.Dispose()
                    VideataIniziale(2)
                    db.TransactionRollback()
                    Exit Sub
                End If
            End If
            TabInserimentoDati.zText = " - MODIFICA Vettore " + Rt1.Value
        End If
        TabInserimentoDati.zEnabled = True
        TabControl1.SelectedPage = TabInserimentoDati
        TabControlInserimentoDati.SelectedPage = TabDati1
        TaInte.CaricaDati(Me)
        If Ge.DaNoi() = False Then Fisso.Visible = False
        If NuovoDoc Then
            Cod.Focus()
        Else
            PConferma.Focus()
        End If
    End Sub
    Private Sub TabControlInserimentoDati_Selecting(sender As Object, e As TabControlCancelEventArgs)
        If Not e.TabPage.Enabled Then
            e.Cancel = True
        End If
    End Sub
    Private Sub PConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PConferma.Click
        If Cod.Value = "" Then
            MsgBlu(Cod, "Inserire il codice", Me)
            Exit Sub
        End If
        ' TaInte still holds the original code here, while Cod holds the edited one.
        If EsisteGiaAltroElementoPredefinito(Predef, Tabe, TaInte.Field("cod").Value, db, Me) Then Exit Sub
        db.LockTabella(Tabe)
        ' Example: editing A1 and typing B2 checks that B2 is unused and that A1 is not referenced
        ' in fatture; each early exit releases the table lock first.
        If Cod.Value <> TaInte.Field("cod").Value Then
            If db.Esiste(Tabe, "cod", Cod.Value) Then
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
        MsgBox("Salvato Vettore " & Cod.Value, MsgBoxStyle.Information)
        Rt1.Value = ""
        Rt1.Value = Cod.Value
        VideataIniziale(1)
    End Sub
    Private Sub PElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PElimina.Click
        If NuovoDoc = False Then
            If IntegritaReferenziale() = False Then
                ' DefaultButton2 makes No the default answer.
                If MsgBox("CONFERMA ELIMINAZIONE Vettore " & TaInte.Field("cod").Value & Chr(10), MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then Exit Sub
                ' Deleting only marks the row; TransactionCommit below makes it permanent.
                TaInte.Delete()
            Else
                Exit Sub
            End If
        Else
            ' A new record was never saved, so confirming only discards the blank row before the
            ' commit.
            If MsgBox("Conferma eliminazione nuovo inserimento Vettore", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then Exit Sub
        End If
        TaInte.Dispose()
        db.TransactionCommit()
        Rt1.Value = ""
        VideataIniziale(1)
    End Sub
    Private Function IntegritaReferenziale() As Boolean
        Dim msg As String = String.Empty
        If TaInte.Field("cod").Value = "" Then Return False
        ' Only the fatture table is checked, on its Vettore column; True means the code is
        ' referenced and blocks changes to the code and deletion.
        If db.Esiste("fatture", Scritta, TaInte.Field("cod").Value) Then msg += vbLf & "- fatture"
        If msg <> "" Then
            MsgBox("il codice non si può modificare o eliminare perchè è stato utilizzato in:" & msg, MsgBoxStyle.Exclamation)
            IntegritaReferenziale = True
        Else
            IntegritaReferenziale = False
        End If
    End Function
    Private Sub TabControl1_Load(sender As Object, e As EventArgs) Handles TabControl1.Load
    End Sub
    Private Sub Frame1_Load(sender As Object, e As EventArgs) Handles Frame1.Load
    End Sub
    Private Sub Rt1_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles Rt1.Trovato

    End Sub
    Private Sub pStampa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pStampa.Click
        Dim St As New MpuRe2.Mpu
        ' Prints the same query that feeds the search list.
        St.StampaTabella(db, Rt1.zRecordSource, 8.25, True, Me.Text, "")
    End Sub
End Class
