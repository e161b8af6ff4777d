''' <summary>
''' Edits the rows of the WPorto table: the user picks a code in Rt1 on the first tab, then opens it
''' or starts a new one, and the row is loaded into TaInte and edited on the data tab. SettaDati
''' begins a transaction and loads the row. Confirming saves the row, and deleting commits the
''' transaction. Switching back to the first tab rolls back, and closing the form closes the
''' connection. VideataIniziale returns the form to the first tab after each of these paths. init
''' opens db, so it has to run before any of the buttons can work.
''' </summary>
Public Class zPorto
    Const Tabe As String = "WPorto"
    Const Scritta As String = "Porto"

    ''' <summary>
    ''' Set by PNuovo or PApri before SettaDati runs. It decides whether an empty row is added or an
    ''' existing one is loaded, and whether PElimina deletes anything.
    ''' </summary>
    Dim NuovoDoc As Boolean = False
    Dim EN As New MdbSQL.Mengine
    Dim db As New MdbSQL.Mdb
    Dim Ge As New GeneralCls.GeneralCls
    ''' <summary>
    ''' Holds the row under edit. It is opened in SettaDati and disposed on each path that leaves
    ''' the data tab.
    ''' </summary>
    Dim TaInte As New MdbSQL.Recordset("TaInte")
    Private Shared mylogger As Extensions.Logger = Utility.LOGGERINIT.myLogger

    Public Sub New()
        ' Chiamata necessaria per la finestra di progettazione.
        InitializeComponent()
    End Sub
    Dim Inizializzato As Boolean
    Sub init()
        ' The Inizializzato flag keeps the connection and search setup to one run per form.
        If Not Inizializzato Then
            Inizializzato = True
            ' The connection has to be open before it is handed to the form's controls and before
            ' the first search query is set.
            db.Open(EN, FunzioniComuni.DbDitta.StrConn, Start, Me, Nothing, False, False)
            Ge.SettaDbSuTuttiGliRt(Me, db)
            VideataIniziale(1)

            ' The same query is reused by pStampa, so changing it also changes what gets printed.
            Rt1.zRecordSource = "select * from ZWPorto"
            Rt1.zTitolo = "Ricerca porto"
            Rt1.zSt = New MpuRe2.Mpu
        End If
    End Sub
    Private Sub zPorto_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        init()
    End Sub
    Private Sub zPorto_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' A record is open only while the data tab is active. A reply of 1 from MsgDocApertoX
        ' keeps the form open. Otherwise the record is released before the connection closes.
        If TabControl1.SelectedIndex = 1 Then
            If FunzioniComuni.MsgDocApertoX(TabInserimentoDati.zText, Text) = 1 Then
                e.Cancel = True
                Exit Sub
            End If
            TaInte.Dispose()
        End If

        db.mClose()
    End Sub
    Private Sub TabControl1_AfterSwitchPages(ByVal sender As Object, ByVal e As BrariZa.McTab.AfterSwitchPagesEventArgs) Handles TabControl1.AfterSwitchPages
        ' Returning to the first tab throws away unsaved edits by rolling back the transaction
        ' begun in SettaDati.
        If TabControl1.SelectedPage Is TabNuovoApri Then
            If FunzioniComuni.MsgDocApertoX(TabInserimentoDati.zText, Text) = 1 Then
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
        ' The loop starts at 1, so the first tab stays usable. With three pages, pages 1 and 2 are
        ' disabled.
        For i = 1 To TabControl1.zPages.Count - 1
            TabControl1.zPages.Item(i).zEnabled = False
        Next i
        TabControl1.SelectedPage = TabNuovoApri
        TabInserimentoDati.zText = ""
        ' Only the value 1 moves the focus. SettaDati passes 2 when the code was not found, so the
        ' focus stays where it was.
        If SettaFocus = 1 Then
            PNuovo.Focus()
        End If
    End Sub
    Private Sub PNuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PNuovo.Click
        NuovoDoc = True
        SettaDati()
    End Sub
    Private Sub PApri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PApri.Click
        ' The lock is tested before SettaDati, so a code held by another user is refused before
        ' any transaction is opened.
        If db.TestLockTabella("Select * from " + Tabe + " where " + Ge.Cw("COD", "=", Rt1.Value)) Then
            MsgBox("Porto " + Rt1.Value + " già aperto da altro utente", MsgBoxStyle.Information)
            Exit Sub
        End If
        NuovoDoc = False
        SettaDati()
    End Sub

    Sub SettaDati()
        ' Each early exit below disposes TaInte, resets the form and rolls this transaction back.
        db.TransactionBegin()
        If NuovoDoc Then
            ' "where 1=0" returns no rows but keeps the table's columns, so AddNew creates a blank
            ' row to edit.
            TaInte.Open(db, "Select * from " + Tabe + " where 1=0", False, "", Nothing, False, False, Nothing, 30)
            TaInte.AddNew()
            TabInserimentoDati.zText = " NUOVO : " + Scritta
        Else
            ' Single quotes are doubled so that a code such as O'X becomes the literal 'O''X'.
            TaInte.Open(db, "Select * from " + Tabe + " where cod='" + Replace(CStr(Rt1.Value), "'", "''") + "'", True, "", Nothing, False, False, Nothing, 30)
            If TaInte.NoMatch Then
                MsgBox(Scritta + " non esistente", MsgBoxStyle.Information)
                TaInte.Dispose()
                VideataIniziale(2)
                db.TransactionRollback()
                Exit Sub
            End If
            ' Rows with fisso set are refused unless Ge.DaNoi is True. In that case the message
            ' still appears, but editing goes on.
            If db.RicTabN(Tabe, "fisso", "cod", Rt1.Value) = True Then
                MsgBox("Impossibile modificare " + Scritta + " fissa", MsgBoxStyle.Information)
                If Ge.DaNoi = False Then
                    TaInte.Dispose()
                    VideataIniziale(1)
                    db.TransactionRollback()
                    Exit Sub
                End If
            End If
            TabInserimentoDati.zText = " - MODIFICA " + Scritta + " " + Rt1.Value
        End If
        TabInserimentoDati.zEnabled = True
        TabControl1.SelectedPage = TabInserimentoDati
        TabControlInserimentoDati.SelectedPage = TabDati1
        TaInte.CaricaDati(Me)
        If Ge.DaNoi = False Then Fisso.Visible = False
        If NuovoDoc Then
            Cod.Focus()
        Else
            PConferma.Focus()
        End If
    End Sub

    Private Sub TabControlInserimentoDati_Selecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs)
        If Not e.TabPage.Enabled Then e.Cancel = True
    End Sub

    Private Sub PConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PConferma.Click
        If Cod.Value = "" Then
            FunzioniComuni.MsgBlu(Cod, "Inserire il codice", Me, 0, 0)
            Exit Sub
        End If
        ' This check runs before the table is locked, so failing here needs no unlock.
        If FunzioniComuni.EsisteGiaAltroElementoPredefinito(Predef, Tabe, CStr(TaInte.Field("cod").Value), db, Me, 0, 0) Then Exit Sub
        ' The lock covers both the uniqueness check and the save. Each early exit below unlocks
        ' the table.
        db.LockTabella(Tabe)
        ' These checks run only when the code was changed. Editing A to B checks that B is free
        ' and that A is not used in fatture.
        If Cod.Value <> TaInte.Field("cod").Value Then
            If db.Esiste(Tabe, "cod", Cod.Value) = True Then
                FunzioniComuni.MsgBlu(Cod, "E' stato inserito un codice già esistente", Me, 0, 0)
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
        MsgBox("Salvato " + Scritta + " " + Cod.Value, MsgBoxStyle.Information)
        Rt1.Value = ""
        Rt1.Value = Cod.Value
        VideataIniziale(1)
    End Sub

    Private Sub PElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PElimina.Click
        ' A saved row is deleted only if no invoice uses it. A new row was never saved, so
        ' discarding it only needs a confirmation.
        If Not NuovoDoc Then
            If IntegritaReferenziale() = False Then
                If MsgBox("CONFERMA ELIMINAZIONE " + Scritta + " " + TaInte.Field("cod").Value + vbLf, MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then Exit Sub
                TaInte.Delete()
            End If
        Else
            If MsgBox("Conferma eliminazione nuovo inserimento " + Scritta, MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then Exit Sub
        End If
        TaInte.Dispose()
        ' Committing here ends the transaction opened in SettaDati.
        db.TransactionCommit()
        Rt1.Value = ""
        VideataIniziale(1)
    End Sub

    ''' <summary>
    ''' Checks the stored cod, not the edited field. It returns True after listing the tables that
    ''' use the code. An empty cod returns False, since nothing can refer to it.
    ''' </summary>
    Private Function IntegritaReferenziale() As Boolean
        Dim msg As String = String.Empty
        If TaInte.Field("cod").Value = "" Then Return False
        If db.Esiste("fatture", "porto", TaInte.Field("cod").Value) Then msg += (vbLf + "- fatture")
        If msg <> "" Then
            MsgBox("il codice non si può modificare o eliminare perchè è stato utilizzato in:" + msg, MsgBoxStyle.Exclamation)
            Return True
        End If
        Return False
    End Function

    Private Sub TabNuovoApri_Click(sender As System.Object, e As System.EventArgs) Handles TabNuovoApri.Click
    End Sub

    Private Sub pStampa_Click(sender As System.Object, e As System.EventArgs) Handles pStampa.Click
        Dim m As New MpuRe2.Mpu
        ' Prints the rows of the Rt1 search query and passes along the form title.
        m.StampaTabella(db, Rt1.zRecordSource, 8.25, True, Me.Text, "")
    End Sub
End Class
