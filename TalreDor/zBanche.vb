' Maintains the bank-code table through a two-page form: the first page picks a code to open or
' starts a new one, the second edits the record. Opening or creating a record begins a database
' transaction and loads the row into the recordset TaInte, which feeds the form's controls.
' Confirm validates the entry and saves it, Delete removes the row and commits, and switching back
' to the first page disposes TaInte and rolls the transaction back. Every path that leaves the
' editing page disposes TaInte and calls VideataIniziale to reset the tabs.
Imports BrariZa
Imports MpuRe2
Imports MdbSQL
Imports Extensions

Public Class zBanche
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Table name used for the lock, the existence checks and the save in PConferma_Click.
    ''' </summary>
    Const Tabe As String = "Banche"
    Const Scritta As String = "CODICE BANCA"
    ''' <summary>
    ''' Set by PNuovo or PApri before SettaDati runs; it chooses between inserting a blank row and
    ''' editing an existing one.
    ''' </summary>
    Dim NuovoDoc As Boolean = False
    Dim EN As Mengine = New Mengine()
    Dim db As Mdb = New Mdb()
    Dim Ge As GeneralCls.GeneralCls = New GeneralCls.GeneralCls()
    ''' <summary>
    ''' Holds the single record being edited; it is opened in SettaDati and disposed on every path
    ''' that leaves the editing page.
    ''' </summary>
    Dim TaInte As New Recordset("TaInte")
    Private Shared myLogger As Extensions.Logger = Utility.LOGGERINIT.myLogger

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub init()
        ' The Static flag keeps the database from being opened twice if Load fires again.
        Static GiaInizializzato As Boolean
        If Not GiaInizializzato Then
            GiaInizializzato = True
            db.Open(EN, FunzioniComuni.DbDitta.StrConn, My.Forms.Start, Me, Nothing, False, False)
            Ge.SettaDbSuTuttiGliRt(Me, db)
            VideataIniziale(1)
            ' The same query is reused by pStampa_Click, so the printout lists what the lookup
            ' searches.
            Rt1.zRecordSource = "select * from ZBanche"
            Rt1.zTitolo = "Ricerca Banche"
            Rt1.zSt = New MpuRe2.Mpu()
        End If
    End Sub

    Private Sub RegistrazioniIva_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        McHelp1.zCaption = "clicca qui per istruzioni su " & Text
        init()
    End Sub

    Private Sub RegistrazioniIva_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only the editing page (index 1) can hold unsaved data; when MsgDocApertoX returns 1 the
        ' close is cancelled and the record stays open.
        If TabControl1.SelectedIndex = 1 Then
            If FunzioniComuni.MsgDocApertoX(TabInserimentoDati.zText, Text) = 1 Then
                e.Cancel = True
                Exit Sub
            End If
            TaInte.Dispose()
        End If
        ' Runs on every close that is not cancelled, whichever page is showing.
        db.mClose()
    End Sub

    Private Sub TabControl1_AfterSwitchPages(ByVal sender As Object, ByVal e As BrariZa.McTab.AfterSwitchPagesEventArgs) Handles TabControl1.AfterSwitchPages
        ' Going back to the selection page discards the edit: the transaction begun in SettaDati
        ' is rolled back.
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

    Public Sub VideataIniziale(ByVal SettaFocus As Integer)
        ' Starts at 1 so the first page stays enabled while every later page is disabled until a
        ' record is opened.
        For i As Integer = 1 To TabControl1.zPages.Count - 1
            TabControl1.zPages(i).zEnabled = False
        Next
        TabControl1.SelectedPage = TabNuovoApri
        TabInserimentoDati.zText = ""
        ' Callers pass 1 to move focus to PNuovo; the failed-open paths in SettaDati pass 2 to
        ' leave focus where it is.
        If SettaFocus = 1 Then
            PNuovo.Focus()
        End If
    End Sub

    Private Sub PNuovo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PNuovo.Click
        NuovoDoc = True
        SettaDati()
    End Sub

    Private Sub PApri_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PApri.Click
        ' Refuses to open a code another user already holds locked.
        If db.TestLockTabella("Select * from Banche where " & Ge.Cw("COD", "=", Rt1.Value)) Then
            MsgBox("CODICE BANCA " + Rt1.Value + " già aperto da altro utente", MsgBoxStyle.Information)
            Exit Sub
        End If
        NuovoDoc = False
        SettaDati()
    End Sub

    Public Sub SettaDati()
        db.TransactionBegin()
        If NuovoDoc Then
            ' The condition 1=0 returns no rows but gives the table's columns, so AddNew creates a
            ' blank record to fill in.
            TaInte.Open(db, "Select * from Banche where 1=0", False, "", Nothing, False, False, Nothing, 30)
            TaInte.AddNew()
            TabInserimentoDati.zText = " NUOVO : CODICE BANCA"
        Else
            TaInte.Open(db, "Select * from Banche where " & Ge.Cw("cod", "=", Rt1.Value), True, "", Nothing, False, False, Nothing, 30)
            If TaInte.NoMatch Then
                MsgBox("CODICE BANCA non esistente", MsgBoxStyle.Information)
                TaInte.Dispose()
                VideataIniziale(2)
                db.TransactionRollback()
                Exit Sub
            End If
            ' A fixed code shows the warning to everyone, but editing continues only when
            ' Ge.DaNoi() is true; otherwise the same cleanup as a missing code runs.
            If db.RicTabN(Tabe, "fisso", New Object() {"cod", Rt1.Value}) = True Then
                MsgBox("Impossibile modificare CODICE BANCA fissa", MsgBoxStyle.Information)
                If Not Ge.DaNoi() Then
                    TaInte.Dispose()
                    VideataIniziale(2)
                    db.TransactionRollback()
                    Exit Sub
                End If
            End If
            TabInserimentoDati.zText = " - MODIFICA CODICE BANCA " + Rt1.Value
        End If
        TabInserimentoDati.zEnabled = True
        TabControl1.SelectedPage = TabInserimentoDati
        TabControlInserimentoDati.SelectedPage = TabDati1
        TaInte.CaricaDati(Me)
        ' The Fisso control stays hidden from users for whom Ge.DaNoi() is false.
        If Not Ge.DaNoi() Then
            Fisso.Visible = False
        End If
        If NuovoDoc Then
            Cod.Focus()
            Exit Sub
        End If
        PConferma.Focus()
    End Sub

    Private Sub TabControlInserimentoDati_Selecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs)
        If Not e.TabPage.Enabled Then
            e.Cancel = True
        End If
    End Sub

    Private Sub Conto_zBinocolo() Handles Conto.zBinocolo
        FunzioniComuni.ContoZbinocolo(Conto, True)
    End Sub

    Private Sub Conto_zTrePtPremuto() Handles Conto.zTrePtPremuto
        FunzioniComuni.ApreAnagrafiche("P", CStr(Conto.Value), MdiParent)
    End Sub

    Private Sub PConferma_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PConferma.Click
        If Cod.Value = "" Then
            FunzioniComuni.MsgBlu(Cod, "Inserire il codice", Me, 0, 0)
            Exit Sub
        End If
        ' Each check below returns early and leaves the record open, so the user can correct it
        ' and confirm again.
        If FunzioniComuni.TestIban(CStr(Iban.Value), db, True, False, True) Then
            If Conto.Value <> "" Then
                Dim rs As New Recordset()
                ' The query leaves out the bank being edited. Example: bank A already has conto
                ' 100 and bank B is given conto 100; the query finds A, the message names it, and
                ' B's conto goes back to its saved value.
                rs.Open(db, "select * from BANCHE where " & Ge.Cw("cod", "<>", TaInte.Field("cod").Value) & " And " & Ge.Cw("CONTO", "=", Conto.Value), False, "", Nothing, False, False, Nothing, 30)
                If Not rs.NoMatch Then
                    FunzioniComuni.MsgBlu(Conto, "Esiste già la banca " + rs.Field("cod").Value + " con indicato il conto " + Conto.Value, Me, 0, 0)
                    rs.Dispose()
                    Conto.Value = TaInte.Field("conto").Value
                    Exit Sub
                End If
                rs.Dispose()
            End If
            ' A conto that already has imported reconciliation movements cannot be changed.
            If Conto.Value <> TaInte.Field("conto").Value AndAlso db.Esiste("Ricon", New Object() {"Conto", TaInte.Field("conto").Value}) Then
                FunzioniComuni.MsgBlu(Conto, "Il conto non si può variare in quanto esistono già movimenti bancari importati per la riconciliazione", Me, 0, 0)
                Conto.Value = TaInte.Field("conto").Value
                Exit Sub
            End If
            ' The table is locked before the duplicate check so no other user can insert the same
            ' code in between; each early exit below unlocks it.
            db.LockTabella(Tabe)
            ' For a new record the stored code is blank, so any code typed in differs from it and
            ' the duplicate check always runs.
            If Cod.Value <> TaInte.Field("cod").Value Then
                If db.Esiste(Tabe, New Object() {"cod", Cod.Value}) Then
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
            MsgBox("Salvato CODICE BANCA " + Cod.Value, MsgBoxStyle.Information)
            Rt1.Value = ""
            ' Leaves the saved code in the lookup, so Apri reopens it directly.
            Rt1.Value = Cod.Value
            VideataIniziale(1)
        End If
    End Sub

    Private Sub PElimina_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PElimina.Click
        ' A bank whose conto has reconciliation movements cannot be deleted, whether it is new or
        ' existing.
        If db.Esiste("Ricon", New Object() {"Conto", TaInte.Field("conto").Value}) Then
            FunzioniComuni.MsgBlu(Cod, "La banca non si può eliminare in quanto esistono già movimenti bancari importati per la riconciliazione relativi al conto " + TaInte.Field("conto").Value, Me, 0, 0)
            Exit Sub
        End If
        If Not NuovoDoc Then
            ' DefaultButton2 makes No the default, so pressing Enter cancels the deletion.
            If IntegritaReferenziale() OrElse MsgBox("CONFERMA ELIMINAZIONE CODICE BANCA " + TaInte.Field("cod").Value + vbLf, MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
                Exit Sub
            End If
            TaInte.Delete()
        ElseIf MsgBox("Conferma eliminazione nuovo inserimento CODICE BANCA", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
            Exit Sub
        End If
        TaInte.Dispose()
        ' Commits the transaction begun in SettaDati; for an existing record this makes the
        ' deletion permanent.
        db.TransactionCommit()
        Rt1.Value = ""
        VideataIniziale(1)
    End Sub

    Private Function IntegritaReferenziale() As Boolean
        Dim Usato As String = String.Empty
        If TaInte.Field("cod").Value = "" Then
            IntegritaReferenziale = False
        ElseIf Usato <> "" Then
            ' Callers treat a True result as "code in use" and abort the change or the deletion.
            MsgBox("il codice non si può modificare o eliminare perchè è stato utilizzato in:" & Usato, MsgBoxStyle.Exclamation)
            IntegritaReferenziale = True
        Else
            IntegritaReferenziale = False
        End If
    End Function

    Private Sub pStampa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pStampa.Click
        Call New MpuRe2.Mpu().StampaTabella(db, Rt1.zRecordSource, 8.25!, True, Text, "")
    End Sub

    Private Sub TabControl1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.Load

    End Sub
End Class
