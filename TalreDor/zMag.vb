' A Windows form lets a user create, edit or delete one warehouse row of table WMag inside a
' database transaction. init opens the connection once and shows the first tab. The new and open
' buttons both run SettaDati, which begins the transaction, opens TaInte and moves to the data
' tab. Confirm checks the code under a table lock before SalvaRecordTabella. Delete, switching
' back to the first tab and closing each end the edit, and all of them rely on the shared NuovoDoc
' flag and the TaInte recordset.
Imports MdbSQL

Public Class zMag
    Inherits System.Windows.Forms.Form
    Private Shared mylogger As Extensions.Logger = Utility.LOGGERINIT.myLogger
    ''' <summary>
    ''' True when TaInte holds a row made with AddNew rather than one read from WMag; SettaDati and
    ''' PElimina_Click branch on it.
    ''' </summary>
    Private NuovoDoc As Boolean = False

    Private EN As New Mengine()
    Private db As Mdb = New Mdb
    Private Ge As New GeneralCls.GeneralCls


    ''' <summary>
    ''' Holds the single WMag row being edited; opened in SettaDati and disposed on save, delete,
    ''' return to the first tab or close.
    ''' </summary>
    Private TaInte As New Recordset("TaInte")

    ''' <summary>
    ''' Set in init from the INI file; when False the whole tab control is disabled.
    ''' </summary>
    Private Magazzini As Boolean
    Const Tabe As String = "WMag"
    Const Scritta As String = "MAGAZZINO"

#Region " WIN FORM "

    Private Sub zMag_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        init()
    End Sub

    Private Sub zMag_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Page 1 is the data tab, so there is an open record to guard only while it is showing; a
        ' result of 1 cancels the close and keeps the edit.
        If TabControl1.SelectedIndex = 1 Then
            If FunzioniComuni.MsgDocApertoX(TabInserimentoDati.zText, Me.Text) = 1 Then
                e.Cancel = True
                Exit Sub
            End If
            TaInte.Dispose()
        End If
        db.mClose()
    End Sub

#Region " TAB CONTROL "

    Private Sub TabControl1_AfterSwitchPages(ByVal sender As Object, ByVal e As BrariZa.McTab.AfterSwitchPagesEventArgs) Handles TabControl1.AfterSwitchPages
        ' Going back to the first tab throws away the edit: the recordset is disposed and the
        ' transaction rolled back, so unsaved changes are lost.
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

    Public Sub VideataIniziale(ByVal SettaFocus As Integer)
        ' Starts at 1 so page 0, TabNuovoApri, stays usable; every later page stays disabled until
        ' SettaDati enables the data tab.
        For i = 1 To TabControl1.zPages.Count - 1
            TabControl1.zPages(i).zEnabled = False
        Next i

        TabControl1.SelectedPage = TabNuovoApri
        TabInserimentoDati.zText = ""
        ' Only 1 moves focus to PNuovo; SettaDati's early exits pass 2 and leave focus alone.
        If SettaFocus = 1 Then PNuovo.Focus()
    End Sub

    Private Sub PNuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PNuovo.Click
        NuovoDoc = True
        SettaDati()
    End Sub

    Private Sub PApri_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PApri.Click
        ' The lock test runs before SettaDati, so a row held by another user never starts a
        ' transaction here.
        If db.TestLockTabella("Select * from WMag where " & Ge.Cw("COD", "=", Rt1.Value)) Then
            MsgBox("MAGAZZINO " + Rt1.Value + " già aperto da altro utente", MsgBoxStyle.Information)
            Exit Sub
        End If
        NuovoDoc = False
        SettaDati()
    End Sub

    Sub SettaDati()

        db.TransactionBegin()
        If NuovoDoc = True Then
            ' The condition 1=0 returns no rows, giving an empty recordset with WMag's columns on
            ' which AddNew builds a blank row.
            TaInte.Open(db, "Select * from WMag where 1=0", False, "", Nothing, False, False, Nothing, 30)
            TaInte.AddNew()
            TabInserimentoDati.zText = " NUOVO : MAGAZZINO"
        Else
            ' Single quotes are doubled so a code such as O'X becomes 'O''X' inside the SQL
            ' literal.
            TaInte.Open(db, "Select * from WMag where cod='" & Replace(Convert.ToString(Rt1.Value), "'", "''") & "'", True, "", Nothing, False, False, Nothing, 30)
            If TaInte.NoMatch = True Then
                MsgBox("MAGAZZINO non esistente", MsgBoxStyle.Information)
                TaInte.Dispose()
                VideataIniziale(2)
                db.TransactionRollback()
                Exit Sub
            End If
            ' A row whose fisso column is set is refused unless Ge.DaNoi is True; in that case the
            ' message still shows but editing goes on.
            If db.RicTabN(Tabe, "fisso", "cod", Rt1.Value) = True Then
                MsgBox("Impossibile modificare MAGAZZINO fissa", MsgBoxStyle.Information)
                If Not Ge.DaNoi Then
                    TaInte.Dispose()
                    VideataIniziale(2)
                    db.TransactionRollback()
                    Exit Sub
                End If
            End If
            TabInserimentoDati.zText = " - MODIFICA MAGAZZINO " + Rt1.Value
        End If

        TabInserimentoDati.zEnabled = True
        TabControl1.SelectedPage = TabInserimentoDati
        TabControlInserimentoDati.SelectedPage = TabDati1

        TaInte.CaricaDati(Me)
        If Not Ge.DaNoi Then Fisso.Visible = False
        If NuovoDoc = True Then
            Cod.Focus()
        Else
            PConferma.Focus()
        End If

    End Sub
#End Region

    Private Sub TabControlInserimentoDati_Selecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs)
        If e.TabPage.Enabled = False Then
            e.Cancel = True
        End If
    End Sub

    Private Sub PConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PConferma.Click

        If Cod.Value = "" Then
            FunzioniComuni.MsgBlu(Cod, "Inserire il codice", Me, 0, 0)
            Exit Sub
        End If

        ' Runs before the lock, so a refused default needs no unlock.
        If FunzioniComuni.EsisteGiaAltroElementoPredefinito(Predef, Tabe, TaInte.Field("cod").Value, db, Me, 0, 0) = True Then
            Exit Sub
        End If

        ' The table stays locked across the duplicate check and the save; each early return below
        ' unlocks it first.
        db.LockTabella(Tabe)
        ' Checks run only when the code changed: renaming A to B requires that B is not already in
        ' WMag and that A is not used in fatture or fatture_r.
        If Cod.Value <> TaInte.Field("cod").Value Then
            If db.Esiste(Tabe, "cod", Cod.Value) Then
                FunzioniComuni.MsgBlu(Cod, "E' stato inserito un codice già esistente", Me, 0, 0)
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
        MsgBox("Salvato MAGAZZINO " + Cod.Value, MsgBoxStyle.Information)
        Rt1.Value = ""
        Rt1.Value = Cod.Value
        VideataIniziale(1)

    End Sub

    Private Sub PElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PElimina.Click
        ' An existing row is checked for references and deleted; a new row was never written, so
        ' only confirmation is asked. Both paths then commit.
        If NuovoDoc = False Then
            If IntegritaReferenziale() = True Then Exit Sub
            If MsgBox("CONFERMA ELIMINAZIONE MAGAZZINO " + TaInte.Field("cod").Value + vbLf, MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
            TaInte.Delete()
        Else
            If MsgBox("Conferma eliminazione nuovo inserimento MAGAZZINO", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        End If
        TaInte.Dispose()
        db.TransactionCommit()
        Rt1.Value = ""
        VideataIniziale(1)

    End Sub

    Private Function IntegritaReferenziale() As Boolean
        Dim msg As String = String.Empty
        ' A blank code, as on a new row, cannot be referenced anywhere.
        If TaInte.Field("cod").Value = "" Then Return False
        ' Each table that uses the code adds its own line, so one message can list both.
        If db.Esiste("fatture", "Mag", TaInte.Field("cod").Value) Then
            msg += vbLf & "- movimentazione mag. "
        End If
        If db.Esiste("fatture_r", "Mag", TaInte.Field("cod").Value) Then
            msg += vbLf & "- movimentazione mag_r"
        End If
        If msg <> "" Then
            MsgBox("il codice non si può modificare o eliminare perchè è stato utilizzato in:" & msg, MsgBoxStyle.Exclamation)
            Return True
        Else
            Return False
        End If

    End Function

#End Region

    Public Sub init()
        ' A Static local in an instance method keeps its value per form, so the connection is
        ' opened only once even if init is called again.
        Static Inizializzato As Boolean
        If Not Inizializzato Then
            Inizializzato = True

            db.Open(EN, FunzioniComuni.DbDitta.StrConn, My.Forms.Start, Me, Nothing, False, False)
            Ge.SettaDbSuTuttiGliRt(Me, db)

            VideataIniziale(1)

            Rt1.zRecordSource = "select * from ZWMag"
            Rt1.zTitolo = "Ricerca magazzini"
            Rt1.zSt = New MpuRe2.Mpu


            ' Val gives 0 for an empty or non-numeric setting, which converts to False and
            ' disables the form.
            Magazzini = Val(Ge.ReadINIfile(db, "Varie", "Magazzini", ""))
            If Not Magazzini Then
                MsgBox("La gestione multimagazzino è una funzione opzionale. Per attivarla contatta supporto@assistenza.example", MsgBoxStyle.Information)
                TabControl1.Enabled = False
            End If
        End If
    End Sub
    Private Sub TabControl1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.Load

    End Sub

    Private Sub pStampa_Click(sender As Object, e As EventArgs) Handles pStampa.Click
        Dim sto As New MpuRe2.Mpu
        ' Prints the same query that Rt1 searches, so the printout lists the rows of ZWMag.
        sto.StampaTabella(db, Rt1.zRecordSource, 8.25, True, Me.Text, "")
    End Sub
End Class
