' Edits the Ritenute table of withholding codes through a two-tab form: the first tab picks a code
' in the Rt1 search control, and the second edits the chosen or new row. PNuovo and PApri set
' NuovoDoc and call SettaDati. SettaDati begins a database transaction and opens the shared TaInte
' recordset, and it must run before PConferma or PElimina use that recordset. Leaving the edit tab
' rolls the transaction back, and deleting commits it. VideataIniziale returns the form to the
' first tab after every outcome.
Imports MdbSQL
Imports GeneralCls
Imports BrariZa.MsgBox
Imports MpuRe2
Imports Extensions
Imports Utility
Public Class zCodiciRitenute
    Const Tabe = "Ritenute"
    Const Scritta = "CODICE RITENUTA"
    ''' <summary>
    ''' True while TaInte holds a row added by AddNew rather than one read from the table. It
    ''' selects the branch taken in SettaDati and PElimina.
    ''' </summary>
    Dim NuovoDoc As Boolean = False
    Dim EN As New Mengine
    Dim db As New Mdb

    Dim Ge As New GeneralCls.GeneralCls
    ''' <summary>
    ''' The single recordset being edited. SettaDati opens it, and saving, deleting, switching back
    ''' to the first tab or closing from the edit tab disposes it.
    ''' </summary>
    Dim TaInte As New Recordset("TaInte")
    Private Shared myLogger As Logger = LOGGERINIT.myLogger

    Sub init()
        ' A Static local in an instance method persists per form instance, so the database opens
        ' and Rt1 is configured only once, even if Load fires again.
        Static StaticDone As Boolean
        If Not StaticDone Then
            StaticDone = True
            db.Open(EN, DbDitta.StrConn, Start, Me, Nothing, False, False)
            Ge.SettaDbSuTuttiGliRt(Me, db)
            VideataIniziale(1)
            Rt1.zRecordSource = "select * from ZRitenute"
            Rt1.zTitolo = "Ricerca Ritenute"
            Rt1.zSt = New MpuRe2.Mpu
        End If
    End Sub


    Private Sub RegistrazioniIva_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        McHelp1.zCaption = "clicca qui per istruzioni su " & Text
        init()
    End Sub
    Private Sub RegistrazioniIva_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only the edit tab (index 1) can hold an open record, so only there does closing ask for
        ' confirmation. A result of 1 from MsgDocApertoX cancels the close.
        If TabControl1.SelectedIndex = 1 Then
            If MsgDocApertoX(TabInserimentoDati.zText, Text) = 1 Then e.Cancel = True : Exit Sub
            TaInte.Dispose()
        End If
        db.mClose()
    End Sub
    Private Sub TabControl1_AfterSwitchPages(ByVal sender As Object, ByVal e As BrariZa.McTab.AfterSwitchPagesEventArgs) Handles TabControl1.AfterSwitchPages
        Dim r As Integer

        ' Returning to the first tab abandons the edit: after confirmation every change made in
        ' the transaction is rolled back. A result of 1 sends the user back to the edit tab
        ' instead.
        If TabControl1.SelectedPage Is TabNuovoApri Then
            r = MsgDocApertoX(TabInserimentoDati.zText, Text)
            If r = 1 Then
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
        ' Starts at 1 so page 0, the selection tab, stays enabled while every later page is
        ' disabled until SettaDati enables the edit tab again.
        For i = 1 To TabControl1.zPages.Count - 1
            TabControl1.zPages(i).zEnabled = False
        Next
        TabControl1.SelectedPage = TabNuovoApri
        TabInserimentoDati.zText = ""
        ' Callers on error paths pass 2 to reset the tabs without moving focus to PNuovo.
        If SettaFocus = 1 Then
            PNuovo.Focus()
        End If
    End Sub

    Private Sub PNuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PNuovo.Click
        NuovoDoc = True
        SettaDati()
    End Sub

    Private Sub PApri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PApri.Click
        Dim sql As String

        sql = "Select * from Ritenute where " & Ge.Cw("COD", "=", Rt1.Value)
        ' Refuses to open a code whose row another user holds locked, before any transaction is
        ' begun.
        If db.TestLockTabella(sql) Then
            MsgBox("CODICE RITENUTA " + Rt1.Value + " già aperto da altro utente", MsgBoxStyle.Information)
            Exit Sub
        End If
        NuovoDoc = False
        SettaDati()
    End Sub

    Sub SettaDati()
        Dim sql As String
        ' Each early exit below rolls this transaction back. On success it stays open until a
        ' delete commits it or a tab switch rolls it back.
        db.TransactionBegin()
        If NuovoDoc Then
            ' The 1=0 condition returns no rows, so the recordset has the table's columns and can
            ' receive the row added by AddNew.
            sql = "Select * from Ritenute where 1=0"
            TaInte.Open(db, sql, False, "", Nothing, False, False, Nothing, 30)
            Call TaInte.AddNew()

            TabInserimentoDati.zText = " NUOVO : CODICE RITENUTA"
        Else
            ' Doubling apostrophes keeps a code such as O'X from ending the SQL string literal.
            sql = "Select * from Ritenute where cod='" & Replace(Convert.ToString(Rt1.Value), "'", "''") & "'"
            TaInte.Open(db, sql, True, "", Nothing, False, False, Nothing, 30)
            If TaInte.NoMatch Then
                MsgBox("CODICE RITENUTA non esistente", MsgBoxStyle.Information)
                TaInte.Dispose()
                VideataIniziale(2)
                db.TransactionRollback()
                Exit Sub
            End If
            ' A row whose fisso column tests true cannot be edited unless Ge.DaNoi is set. In that
            ' case the message is shown and editing continues.
            If db.RicTabN(Tabe, "fisso", "cod", Rt1.Value) = True Then
                MsgBox("Impossibile modificare CODICE RITENUTA fissa", MsgBoxStyle.Information)
                If Not Ge.DaNoi Then
                    TaInte.Dispose()
                    VideataIniziale(2)
                    db.TransactionRollback()
                    Exit Sub
                End If
            End If
            TabInserimentoDati.zText = " - MODIFICA CODICE RITENUTA " + Rt1.Value
        End If
        TabInserimentoDati.zEnabled = True
        TabControl1.SelectedPage = TabInserimentoDati
        TabControlInserimentoDati.SelectedPage = TabDati1

        TaInte.CaricaDati(Me)

        If Not Ge.DaNoi Then
            Fisso.Visible = False
        End If

        ' PercImp is set after CaricaDati so that the load does not overwrite the 100 default
        ' given to new codes.
        If NuovoDoc Then
            PercImp.Value = 100
            Cod.Focus()
        Else
            PConferma.Focus()
        End If
    End Sub

    Private Sub TabControlInserimentoDati_Selecting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs)
        If Not e.TabPage.Enabled Then e.Cancel = True : Exit Sub
    End Sub

    Private Sub PConferma_Click(sender As System.Object, e As System.EventArgs) Handles PConferma.Click

        If Cod.Value = "" Then MsgBlu(Cod, "Inserire il codice", Me, 0, 0) : Exit Sub
        ' Bounds are inclusive: 0 and 100 pass, while -1 or 100.5 stop the save with a message
        ' beside the field.
        If Perc.Value < 0 Or Perc.Value > 100 Then MsgBlu(Perc, "percentuale errata", Me, 0, 0) : Exit Sub
        If PercImp.Value < 0 Or PercImp.Value > 100 Then MsgBlu(PercImp, "percentuale imponibile errata", Me, 0, 0) : Exit Sub
        If Conto.Value = "" Then MsgBlu(Conto, "Inserire una contropartita", Me, 0, 0) : Exit Sub
        If Conto.Value <> "" AndAlso Not EsisteConto("P", Conto, db, Me, 0, 0, True) Then Conto.Focus() : Exit Sub
        If CausaleArt.Value <> "" AndAlso Not db.Esiste("CAUSALIART", "COD", CausaleArt.Value) Then MsgBlu(CausaleArt, "causale non esistente", Me, 0, 0) : Exit Sub
        ' SplitPay and Enasarco are mutually exclusive. Both checked blocks saving.
        If SplitPay.Value = True And Enasarco.Value = True Then MsgBox("non è possibile selezionare entrambe le caselle SplitPayment ed Enasarco") : Exit Sub

        ' The table stays locked across the duplicate and reference checks. Each refusal path
        ' unlocks it before exiting.
        db.LockTabella(Tabe)
        ' Checks run only when the code differs from the one in TaInte. Resaving an existing code
        ' unchanged skips them, while renaming a code that is already referenced is refused.
        If Cod.Value <> TaInte.Field("cod").Value Then
            If db.Esiste(Tabe, "cod", Cod.Value) Then MsgBlu(Cod, "E' stato inserito un codice già esistente", Me, 0, 0) : db.UnLockTabella(Tabe) : Exit Sub
            If IntegritaReferenziale() Then db.UnLockTabella(Tabe) : Cod.Focus() : Exit Sub
        End If

        SalvaRecordTabella(TaInte, db, Me, Tabe)
        TaInte.Dispose()
        MsgBox("Salvato " + Scritta + " " + Cod.Value, MsgBoxStyle.Information)
        Rt1.Value = ""
        ' The search field is left holding the saved code, so PApri can reopen it at once.
        Rt1.Value = Cod.Value
        VideataIniziale(1)
    End Sub

    Private Sub PElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PElimina.Click
        If NuovoDoc = False Then
            ' An existing code is deleted only if nothing references it and the user answers Yes.
            ' The default button is No. A new, unsaved row only needs confirmation.
            If IntegritaReferenziale() = False Then
                If MsgBox("CONFERMA ELIMINAZIONE " + Scritta + " " + TaInte.Field("cod").Value + vbLf, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then Exit Sub
            Else
                Exit Sub
            End If
            TaInte.Delete()
        Else
            If MsgBox("Conferma eliminazione nuovo inserimento " & Scritta, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then Exit Sub
        End If

        TaInte.Dispose()
        ' This commit closes the transaction begun in SettaDati, making the Delete permanent. For
        ' a new row nothing was saved.
        db.TransactionCommit()
        Rt1.Value = ""
        VideataIniziale(1)
    End Sub


    ''' <summary>
    ''' Returns True, after listing the places, when TaInte's current code appears in any of five
    ''' table/column pairs. For example, a code used in movimenti.rit and fatture_r.ritA gives a
    ''' message with two lines. An empty code returns False without querying.
    ''' </summary>
    Private Function IntegritaReferenziale() As Boolean
        Dim msg As String = String.Empty

        If TaInte.Field("cod").Value = "" Then Return False

        If db.Esiste("movimenti", "rit", TaInte.Field("cod").Value) Then msg = msg & vbLf & "- movimenti contabili"
        If db.Esiste("fatture_r", "ritA", TaInte.Field("cod").Value) Then msg = msg & vbLf & "- righe fatture A"
        If db.Esiste("fatture_r", "ritB", TaInte.Field("cod").Value) Then msg = msg & vbLf & "- righe fatture B"
        If db.Esiste("anagrafiche", "ritenutaAfatture", TaInte.Field("cod").Value) Then msg = msg & vbLf & "- anagrafiche piano dei conti A"
        If db.Esiste("anagrafiche", "ritenutaBfatture", TaInte.Field("cod").Value) Then msg = msg & vbLf & "- anagrafiche piano dei conti B"
        ' Each match appends a line-feed-prefixed entry, so a non-empty msg means at least one
        ' reference was found.
        If msg <> "" Then MsgBox("il codice non si può modificare o eliminare perchè è stato utilizzato in:" & msg, MsgBoxStyle.Exclamation) : Return True

        Return False
    End Function

    Private Sub CampoElenco_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object)
    End Sub

    Private Sub Ventilazione_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object)
    End Sub

    Private Sub Cod_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles Cod.zLeave
    End Sub

    Private Sub PercInd_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object)
    End Sub

    Private Sub Perc_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles Perc.zLeave
    End Sub

    Private Sub Descrizione_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles Descrizione.zLeave
    End Sub

    Private Sub TabDati1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub CorrispCauGiro_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles CausaleArt.Trovato
    End Sub

    Private Sub Conto_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles Conto.Trovato
    End Sub


    Private Sub Conto_zBinocolo() Handles Conto.zBinocolo
        ContoZBinocolo(Conto, True)
    End Sub

    Private Sub Conto_zTrePtPremuto() Handles Conto.zTrePtPremuto
        ApreAnagrafiche("P", Conto.Value, MdiParent)
    End Sub

    Private Sub CausaleArt_zTrePtPremuto() Handles CausaleArt.zTrePtPremuto
        ApreCausaliArt(CausaleArt.Value, MdiParent)
    End Sub

    Private Sub Rt1_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles Rt1.Trovato
    End Sub


    Private Sub pStampa_Click(sender As System.Object, e As System.EventArgs) Handles pStampa.Click
        Dim mpu As New MpuRe2.Mpu
        ' Prints the Rt1 search query (all of ZRitenute), not the row being edited.
        mpu.StampaTabella(db, Rt1.zRecordSource, 8.25, True, Text, "")

    End Sub

    Private Sub zCodiciRitenute_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown

    End Sub
End Class
