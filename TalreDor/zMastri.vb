''' <summary>
''' Maintains the Mastri table through a two-page form: the search page picks an existing code in
''' Rt1 or starts a new one, and the edit page binds the row held in TaInte to the form's controls.
''' SettaDati opens a database transaction and the row. Confirm validates the code and copies the
''' chosen type onto matching anagrafiche rows before saving. Delete commits, while going back to
''' the search page rolls back. NuovoDoc, set before each SettaDati call, chooses between the
''' new-record and existing-record paths in SettaDati and PElimina.
''' </summary>
Public Class zMastri
    Dim NuovoDoc As Boolean = False
    Dim EN As MdbSQL.Mengine = New MdbSQL.Mengine
    Dim db As MdbSQL.Mdb = New MdbSQL.Mdb
    Dim Ge As GeneralCls.GeneralCls = New GeneralCls.GeneralCls
    Dim TaInte As MdbSQL.Recordset = New MdbSQL.Recordset("TaInte")
    Const Tabe As String = "Mastri"
    Const Scritta As String = "CODICE MASTRO"
    Private Shared myLogger As Extensions.Logger = Utility.LOGGERINIT.myLogger

#Region "routine inizializzazione , gestione CLOSE ,LOAD e other minori"

    ''' <summary>
    ''' Runs its body only once per form instance because of the Static flag. It opens the company
    ''' database, gives that connection to every Rt control on the form, shows the search page and
    ''' points the Rt1 search at ZMastri.
    ''' </summary>
    Sub init()
        Static Inizializzato As Boolean
        If Inizializzato Then Exit Sub
        Inizializzato = True
        db.Open(EN, DbDitta.StrConn, Start, Me, Nothing, False, False)
        Ge.SettaDbSuTuttiGliRt(Me, db)
        VideataIniziale(1)
        Rt1.zRecordSource = "select * from ZMastri"
        Rt1.zTitolo = "Ricerca Mastri"
        Rt1.zSt = New MpuRe2.Mpu
    End Sub

    Private Sub zMastri_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        McHelp1.zCaption = "clicca qui per istruzioni su " & Text
        init()
    End Sub
    Private Sub zMastri_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Only the edit page (index 1) has an open row and transaction to protect; a reply of 1
        ' from MsgDocApertoX keeps the form open and leaves the row untouched.
        If TabControl1.SelectedIndex = 1 Then
            If MsgDocApertoX(TabInserimentoDati.zText, Text) = 1 Then
                e.Cancel = True
                Exit Sub
            End If
            TaInte.Dispose()
        End If
        db.mClose()
    End Sub

    Private Sub TabControl1_AfterSwitchPages(ByVal sender As Object, ByVal e As BrariZa.McTab.AfterSwitchPagesEventArgs) Handles TabControl1.AfterSwitchPages
        ' Returning to the search page abandons the edit: the row is released and the transaction
        ' from SettaDati is rolled back, so unsaved changes are lost.
        If TabControl1.SelectedPage Is TabNuovoApri Then
            If MsgDocApertoX(TabInserimentoDati.zText, Text) = 1 Then
                TabControl1.SelectedPage = TabInserimentoDati
                Exit Sub
            End If
            TaInte.Dispose()
            db.TransactionRollback()
            VideataIniziale(1)
        End If
    End Sub

    ''' <summary>
    ''' Disables every page after index 0, so the edit page can only be reached again through
    ''' SettaDati. Callers pass 1 to move focus to PNuovo; the failure paths in SettaDati pass 2,
    ''' which leaves focus where it is.
    ''' </summary>
    Sub VideataIniziale(ByVal SettaFocus As Integer)
        Dim I As Integer
        For I = 1 To TabControl1.zPages.Count - 1
            TabControl1.zPages(I).zEnabled = False
        Next
        TabControl1.SelectedPage = TabNuovoApri
        TabInserimentoDati.zText = ""
        If SettaFocus = 1 Then
            PNuovo.Focus()
        End If
    End Sub

#End Region

    Private Sub PNuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PNuovo.Click
        NuovoDoc = True
        SettaDati()
    End Sub

    Private Sub PApri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PApri.Click

        ' Checks whether another user holds the row chosen in Rt1 before any transaction or
        ' recordset is opened, so refusing here needs no cleanup.
        If db.TestLockTabella("Select * from Mastri where " & Ge.Cw("COD", "=", Rt1.Value)) Then
            MsgBox("CODICE MASTRO " + Rt1.Value + " già aperto da altro utente", vbInformation)
            Exit Sub
        End If

        NuovoDoc = False
        SettaDati()
    End Sub

    Sub SettaDati()
        ' The transaction starts first, so each early exit below must dispose TaInte and roll
        ' back, as both failure branches do.
        db.TransactionBegin()
        If NuovoDoc Then
            ' The always-false condition returns an empty result, so AddNew gives a blank row with
            ' the table's columns to bind to the controls.
            TaInte.Open(db, "Select * from Mastri where 1=0", False, "", Nothing, False, False, Nothing, 30)
            TaInte.AddNew()
            TabInserimentoDati.zText = " NUOVO : " & Scritta
        Else
            ' Doubling single quotes keeps a code that contains an apostrophe from breaking the
            ' SQL literal.
            TaInte.Open(db, "Select * from Mastri where cod='" & Replace(CStr(Rt1.Value), "'", "''") & "'", True, "", Nothing, False, False, Nothing, 30)
            If TaInte.NoMatch Then
                MsgBox(Scritta & " non esistente", vbInformation)
                TaInte.Dispose()
                db.TransactionRollback()
                VideataIniziale(2)
                Exit Sub
            End If
            ' A row whose fisso flag is set is refused for ordinary users; when Ge.DaNoi is true,
            ' the message still appears but editing goes on.
            If db.RicTabN(Tabe, "fisso", "cod", Rt1.Value) = True Then
                MsgBox("Impossibile modificare " + Scritta + " fissa", vbInformation)
                If Not Ge.DaNoi Then
                    TaInte.Dispose()
                    db.TransactionRollback()
                    VideataIniziale(2)
                    Exit Sub
                End If
            End If
            TabInserimentoDati.zText = " - MODIFICA " + Scritta + " " + Rt1.Value
        End If
        TabInserimentoDati.zEnabled = True
        TabControl1.SelectedPage = TabInserimentoDati
        TabControlInserimentoDati.SelectedPage = TabDati1
        TaInte.CaricaDati(Me)
        ' Only when Ge.DaNoi is true can the fisso flag be seen and changed.
        If Not Ge.DaNoi Then
            Fisso.Visible = False
        End If
        If NuovoDoc Then
            Cod.Focus()
        Else
            PConferma.Focus()
        End If
    End Sub

    Private Sub TabControlInserimentoDati_Selecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs)
        If Not e.TabPage.Enabled Then
            e.Cancel = True
        End If
    End Sub

    Private Sub PConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PConferma.Click
        If Cod.Value = "" Then
            MsgBlu(Cod, "Inserire il codice", Me, 0, 0)
            Exit Sub
        End If
        ' Codes with a dot are refused because dotted codes in anagrafiche are treated below as
        ' sub-codes of a mastro.
        If InStr(Cod.Value, ".") <> 0 Then
            MsgBlu(Cod, "Non è consentito inserire il punto nel codice", Me, 0, 0)
            Exit Sub
        End If
        If PatrEcon.Value = "" Then
            MsgBox("selezionare un tipo", vbInformation)
            Exit Sub
        End If
        ' The table is locked before the existence check, so no other user can insert the same
        ' code between that check and the save.
        db.LockTabella(Tabe)

        ' Uniqueness and references are checked only when the code differs from the stored one.
        ' Renaming a code that anagrafiche rows already use is blocked, because those rows would
        ' no longer match.
        If Cod.Value <> TaInte.Field("cod").Value Then
            If db.Esiste(Tabe, "cod", Cod.Value) Then
                MsgBlu(Cod, "E' stato inserito un codice già esistente", Me, 0, 0)
                db.UnLockTabella(Tabe)
                Exit Sub
            End If
            If IntegritaReferenziale() Then
                db.UnLockTabella(Tabe)
                Cod.Focus()
                Exit Sub
            End If
        End If
        ' With Cod "10", rows with cfp P whose codes lie from "10" to "10.zzzzzzzzzzzzz" are
        ' selected, such as "10" and "10.001", and each one gets the chosen PATRECON.
        Dim TaAnag As MdbSQL.Recordset = New MdbSQL.Recordset
        Dim Sql As String = "select * from anagrafiche "
        Sql &= " where " & Ge.Cw("cfp", "=", "P")
        Sql &= " and " & Ge.Cw("cod", ">=", Cod.Value)
        Sql &= " and " & Ge.Cw("cod", "<=", Cod.Value + ".zzzzzzzzzzzzz")
        TaAnag.Open(db, Sql, False, "", Nothing, False, False, Nothing, 30)
        Do Until TaAnag.NoMatch
            Dim CodAn As String = TaAnag.Field("COD").Value
            TaAnag.Field("PATRECON").Value = PatrEcon.Value
            TaAnag.Update()
            TaAnag.MoveNext()
        Loop
        TaAnag.Dispose()


        SalvaRecordTabella(TaInte, db, Me, Tabe)
        TaInte.Dispose()
        MsgBox("Salvato " + Scritta + " " + Cod.Value, MsgBoxStyle.Information)
        Rt1.Value = ""
        Rt1.Value = Cod.Value
        VideataIniziale(1)
    End Sub

    Private Sub PElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PElimina.Click
        If Not NuovoDoc Then
            If Not IntegritaReferenziale() Then
                ' An existing row is deleted only if IntegritaReferenziale finds no users and the
                ' user confirms; No is the default button.
                If MsgBox("CONFERMA ELIMINAZIONE" + " " + "CODICE MASTRO " + TaInte.Field("cod").Value + vbLf, vbQuestion + vbYesNo + vbDefaultButton2) = vbNo Then
                    Exit Sub
                End If
            Else
                Exit Sub
            End If
            TaInte.Delete()
        Else
            ' A new row has never been saved, so confirming only discards it.
            If MsgBox("Conferma eliminazione nuovo inserimento " + Scritta, vbQuestion + vbYesNo + vbDefaultButton2) = vbNo Then
                Exit Sub
            End If
        End If
        TaInte.Dispose()
        ' The commit closes the transaction begun in SettaDati for both branches, whether or not a
        ' delete was made.
        db.TransactionCommit()
        Rt1.Value = ""
        VideataIniziale(1)
    End Sub


    ''' <summary>
    ''' Returns True, after showing a message, when the stored code (not the edited Cod value)
    ''' matches anagrafiche rows in the same dotted range used on save. An empty stored code returns
    ''' False with no query.
    ''' </summary>
    Private Function IntegritaReferenziale() As Boolean
        IntegritaReferenziale = False
        Dim msg As String = String.Empty
        If TaInte.Field("cod").Value = "" Then
            IntegritaReferenziale = False
            Exit Function
        End If
        Dim RsAnag As New MdbSQL.Recordset
        Dim SqlAnag As String = "select cod from anagrafiche "
        SqlAnag &= " where " & Ge.Cw("cfp", "=", "P")
        SqlAnag &= " and " & Ge.Cw("cod", ">=", TaInte.Field("cod").Value)
        SqlAnag &= " and " & Ge.Cw("cod", "<=", TaInte.Field("cod").Value + ".zzzzzzzzzzzzz")
        RsAnag.Open(db, SqlAnag, False, "", Nothing, False, False, Nothing, 30)
        If Not RsAnag.NoMatch Then
            msg &= vbLf & "- piano dei conti"
        End If
        RsAnag.Dispose()

        If msg <> "" Then
            MsgBox("il codice " + TaInte.Field("cod").Value + " non si può modificare o eliminare perchè è stato utilizzato in:" + msg, MsgBoxStyle.Exclamation)
            Return True
        End If
    End Function

    Private Sub PatrEcon_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles PatrEcon.Trovato

    End Sub

    Private Sub Descrizione_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles Descrizione.zLeave

    End Sub

    Private Sub Fisso_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles Fisso.zLeave

    End Sub

    Private Sub Cod_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles Cod.zLeave

    End Sub

    Private Sub TabControl1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.Load

    End Sub

    Private Sub pStampa_Click(sender As Object, e As EventArgs) Handles pStampa.Click
        ' Prints the same query that the Rt1 search uses, in 8.25-point text.
        Dim St As MpuRe2.Mpu = New MpuRe2.Mpu()
        St.StampaTabella(db, Rt1.zRecordSource, 8.25!, True, Me.Text, "")
    End Sub

    Private Sub zMastri_Shown(sender As Object, e As EventArgs) Handles Me.Shown

    End Sub
End Class
