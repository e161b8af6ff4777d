' Manages weekly orders, each keyed by customer type, account and destination. On load the form
' opens the shared db connection, hands it to its controls, sets the price decimals from a stored
' setting and leaves only the first tab enabled. The lookup events fill the three key fields.
' PApri checks those fields and a lock before calling SettaDati, while PNuovo checks a
' licence-based order count first. Other buttons run bulk day updates on OrdSett_R or show and
' export a joined list. Closing the form or going back to the first tab asks through
' MsgDocApertoX, and the answer 1 keeps the user on the open document.
Imports MdbSQL
Imports BrariZa


Partial Public Class zOrdiniSettimanali
    Inherits System.Windows.Forms.Form

    Private Sub zOrdiniSettimanali_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        McHelp1.zCaption = "clicca qui per istruzioni su " & Text
        ' The connection must be open before the next lines, because both SettaDbSuTuttiGliRt and
        ' the INI reads go through db.
        db.Open(EN, DbDitta.StrConn, Start, Me, Nothing, False, False)
        Ge.SettaDbSuTuttiGliRt(Me, db)
        GrigliaRigheX.Db = db

        ' abilita solo la pagina nuovi/apri
        VideataIniziale(1)
        CfpX.Value = "C"
        Dim NumDecimali As Integer
        ' A missing or non-numeric setting reads as 0 here, so it becomes 2 and is written back;
        ' the next load then finds 2 stored.
        NumDecimali = Val(Ge.ReadINIfile(db, "ImpostazioniVarie", "DecP", ""))
        If NumDecimali = 0 Then
            NumDecimali = 2
            Ge.WriteINIfile(db, "ImpostazioniVarie", "DecP", Val(NumDecimali))
        End If
        Qd1.zMaxDecimali = NumDecimali
        ' The grid's PREZZO column uses the same decimal count as Qd1.
        GrigliaRigheX.zColonne.Add(New GrigliaX.Colonne("PREZZO", NumDecimali))

        ByteFattXmlNelDB = True 'per impostazione forzata di default
        ' The True set above is always overwritten: the flag ends False only when the setting
        ' reads as 0, whether it is missing, "0" or non-numeric.
        If Val(Ge.ReadINIfile(db, "Varie", "ByteFattXmlNelDB", "")) = 0 Then
            ByteFattXmlNelDB = False
        Else
            ByteFattXmlNelDB = True
        End If

    End Sub

    Private Sub zOrdiniSettimanali_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' controllo dati inseriti nel documento senza passare per archivia
        If TabControl1.SelectedIndex = 1 Then
            ' The check runs only while the data-entry tab (index 1) is selected. A result of 1
            ' cancels the close; otherwise the table adapters are released before the connection
            ' is closed.
            If MsgDocApertoX(TabInserimentoDati.zText, Text) = 1 Then
                e.Cancel = True
                Exit Sub
            Else
                TaInte.Dispose()
                TaRigheX.Dispose()
            End If
        End If
        db.mClose()
    End Sub

    Private Sub CercaOrdSett_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles CercaOrdSett.Trovato
        ' The order's three key fields are each read by the found record's id.
        CfpX.Value = db.RicTabN("OrdSett", "Cfp", "id", ID)
        Contox.Value = db.RicTabN("OrdSett", "Conto", "id", ID)
        CodDestx.Value = db.RicTabN("OrdSett", "CodDest", "id", ID)
    End Sub

    Private Sub CfpX_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles CfpX.Trovato
        CFPTrovato(CfpX.Value, Contox, True)
    End Sub

    Private Sub Contox_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles Contox.Trovato
        ' Destinations are limited to those of the chosen customer type and account, so both must
        ' be set before the destination lookup is useful.
        CodDestx.zRecordSource = "Select  CodDest , ragsocb As Indirizzo , tipo, Posi, ID from Anagrafiche_R where " & Ge.Cw("cfp", CfpX.Value) & " And " & Ge.Cw("cod", "=", Contox.Value)
    End Sub

    Private Sub Contox_zLeave(Valore As Object, ValorePrec As Object, Esiste As Boolean) Handles Contox.zLeave
        ' A changed account clears the destination, so that a destination belonging to the
        ' previous account does not stay selected.
        If Valore <> ValorePrec Then CodDestx.Value = ""
    End Sub

    Private Sub pAzzeroTemporaneo_Click(sender As Object, e As EventArgs) Handles pAzzeroTemporaneo.Click
        If NGiorno.Value = "" Then
            MsgBox("Selezionare il giorno", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' DefaultButton2 makes No the default answer. The day's description is looked up in the
        ' mesi table using the G code.
        If MsgBox("Azzero le quantità temporanee del giorno " + db.RicTabN("mesi", "descrizione", "cod", NGiorno.Value), MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
            Dim Sql As String = "update OrdSett_R set"
            ' Codes G1 to G7 map to columns Qt1 to Qt7. For example, G3 builds "update OrdSett_R
            ' set Qt3 =0 Where 1=1".
            Select Case NGiorno.Value
                Case "G1" : Sql &= " Qt1 =0"
                Case "G2" : Sql &= " Qt2 =0"
                Case "G3" : Sql &= " Qt3 =0"
                Case "G4" : Sql &= " Qt4 =0"
                Case "G5" : Sql &= " Qt5 =0"
                Case "G6" : Sql &= " Qt6 =0"
                Case "G7" : Sql &= " Qt7 =0"
            End Select
            ' Where 1=1 makes the update apply to every row of OrdSett_R, across all weekly
            ' orders.
            Sql &= " Where 1=1"
            db.Execute(Sql, True)
            MsgBox("quantità temporanee azzerate")
        End If
    End Sub

    Private Sub pAttivoTemporaneo_Click(sender As Object, e As EventArgs) Handles pAttivoTemporaneo.Click
        If NGiorno.Value = "" Then
            MsgBox("Selezionare il giorno", MsgBoxStyle.Information)
            Exit Sub
        End If
        If MsgBox("Inserisco la spunta sulla casella 'attivo temporaneo' del giorno " + db.RicTabN("mesi", "descrizione", "cod", NGiorno.Value), MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
            Dim Sql As String = "update OrdSett_R set"
            Select Case NGiorno.Value
                ' Same G-to-column mapping on the Ckt columns. The trailing space in each case
                ' separates the value from the "Where" appended after it.
                Case "G1" : Sql &= " Ckt1=True "
                Case "G2" : Sql &= " Ckt2=True "
                Case "G3" : Sql &= " Ckt3=True "
                Case "G4" : Sql &= " Ckt4=True "
                Case "G5" : Sql &= " Ckt5=True "
                Case "G6" : Sql &= " Ckt6=True "
                Case "G7" : Sql &= " Ckt7=True "
            End Select
            Sql &= "Where 1=1"
            db.Execute(Sql, True)
            MsgBox("operazione eseguita")
        End If
    End Sub

    Private Sub pDisAttivoTemporaneo_Click(sender As Object, e As EventArgs) Handles pDisAttivoTemporaneo.Click
        If NGiorno.Value = "" Then
            MsgBox("Selezionare il giorno", MsgBoxStyle.Information)
            Exit Sub
        End If
        If MsgBox("Tolgo la spunta sulla casella 'attivo temporaneo' del giorno " + db.RicTabN("mesi", "descrizione", "cod", NGiorno.Value), MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
            Dim Sql As String = "update OrdSett_R set"
            Select Case NGiorno.Value
                ' Mirrors pAttivoTemporaneo, setting the chosen day's Ckt column to False on every
                ' row.
                Case "G1" : Sql &= " Ckt1=False "
                Case "G2" : Sql &= " Ckt2=False "
                Case "G3" : Sql &= " Ckt3=False "
                Case "G4" : Sql &= " Ckt4=False "
                Case "G5" : Sql &= " Ckt5=False "
                Case "G6" : Sql &= " Ckt6=False "
                Case "G7" : Sql &= " Ckt7=False "
            End Select
            Sql &= "Where 1=1"
            db.Execute(Sql, True)
            MsgBox("operazione eseguita")
        End If
    End Sub

    Private Sub pVisualizza_Click(sender As Object, e As EventArgs) Handles pVisualizza.Click
        Dim Sql As String = ""
        GrigliaOrdSet_r.Visible = True
        ' Chiave joins CFP, Conto and CodDest into one string, so sorting by it keeps each
        ' customer and destination's rows together.
        Sql = "Select dbo.zOrdSett_r.CFP + dbo.zOrdSett_r.Conto + dbo.zOrdSett_r.CodDest As Chiave, "
        Sql = Sql & " dbo.Anagrafiche.RagSoc1,dbo.Anagrafiche_R.RagSocB as RagSocDest , "
        Sql = Sql & " dbo.zOrdSett_r.Codice, dbo.zOrdSett_r.Lun, dbo.zOrdSett_r.Mar, dbo.zOrdSett_r.Mer, dbo.zOrdSett_r.Gio, dbo.zOrdSett_r.Ven, dbo.zOrdSett_r.Sab, dbo.zOrdSett_r.Dom, "
        Sql = Sql & " dbo.zOrdSett_r.x, dbo.zOrdSett_r.t1, dbo.zOrdSett_r.tLun, dbo.zOrdSett_r.t2, dbo.zOrdSett_r.tMar, dbo.zOrdSett_r.t3, dbo.zOrdSett_r.tMer, dbo.zOrdSett_r.t4, dbo.zOrdSett_r.tGio, dbo.zOrdSett_r.t5, dbo.zOrdSett_r.tVen, dbo.zOrdSett_r.t6, dbo.zOrdSett_r.tSab, dbo.zOrdSett_r.t7, dbo.zOrdSett_r.tDom, "
        Sql = Sql & " dbo.zOrdSett_r.Posi, dbo.zOrdSett_r.CFP, dbo.zOrdSett_r.Conto, dbo.zOrdSett_r.CodDest, dbo.zOrdSett_r.Codiceriga, dbo.zOrdSett_r.Descrizione, dbo.zOrdSett_r.ID"
        Sql = Sql & " From dbo.zOrdSett_r "
        ' Outer joins keep order rows even when no matching customer or destination record exists;
        ' RagSoc1 and RagSocDest are then null.
        Sql = Sql & " LEFT OUTER Join               dbo.Anagrafiche ON dbo.zOrdSett_r.Conto = dbo.Anagrafiche.Cod And dbo.zOrdSett_r.CFP = dbo.Anagrafiche.CFP "
        Sql = Sql & " Left OUTER Join dbo.Anagrafiche_R ON dbo.zOrdSett_r.CodDest = dbo.Anagrafiche_R.CodDest And dbo.zOrdSett_r.Conto = dbo.Anagrafiche_R.Cod And dbo.zOrdSett_r.CFP = dbo.Anagrafiche_R.CFP"
        GrigliaOrdSet_r.ZRecordSource = Sql
        GrigliaOrdSet_r.ZOrderBy = "Chiave"
        GrigliaOrdSet_r.McRefresh1(False)
    End Sub

    Private Sub pEsportaCsv_Click(sender As Object, e As EventArgs) Handles pEsportaCsv.Click
        Dim RsT As New Recordset
        ' The export re-runs the grid's query string instead of reading the rows already shown.
        RsT.Open(db, GrigliaOrdSet_r.ZRecordSource, False, "", Nothing, False, False, Nothing, 30)
        ' Excel output is allowed only when the liLavoroBasic licence is valid.
        Dim EsportaXlsx As Boolean = Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.liLavoroBasic)
        Cursor = Cursors.WaitCursor
        RsT.EsportaCSV("", "", True, EsportaXlsx, False, ";", True, "csv", False)
        Cursor = Cursors.Default
        RsT.Dispose()
    End Sub

    Private Sub TabControl1_AfterSwitchPages(sender As Object, e As McTab.AfterSwitchPagesEventArgs) Handles TabControl1.AfterSwitchPages
        ' Before the user returns to the first tab, an open document must be confirmed. Answer 1
        ' sends the user back to data entry; otherwise the adapters are released and the pending
        ' transaction is rolled back, discarding unsaved edits.
        If TabControl1.SelectedPage Is TabNuovoApri Then
            If MsgDocApertoX(TabInserimentoDati.zText, Text) = 1 Then
                TabControl1.SelectedPage = TabInserimentoDati
                Exit Sub
            Else
                TaInte.Dispose()
                TaRigheX.Dispose()
                db.TransactionRollback()
            End If
            VideataIniziale(1)
        End If
    End Sub

    ''' <summary>
    ''' Resets the form to its starting state. Pages from index 1 up are disabled, and a SettaFocus
    ''' of 1 moves focus to PNuovo.
    ''' </summary>
    Public Sub VideataIniziale(SettaFocus As Integer)
        Dim i As Integer

        'Disabilita tutte le Pagine Eccetto PRIMA
        For i = 1 To TabControl1.zPages.Count - 1
            TabControl1.zPages(i).zEnabled = False
        Next
        ' attiva la prima pagina . 
        TabControl1.SelectedPage = TabNuovoApri
        ' Clears the data-entry tab's title, which is the text later passed to MsgDocApertoX.
        TabInserimentoDati.zText = ""
        If SettaFocus = 1 Then PNuovo.Focus()
        GrigliaOrdSet_r.Visible = False
    End Sub

    Private Sub PNuovo_Click(sender As Object, e As EventArgs) Handles PNuovo.Click
        ' Without the liOrdSettimanaliOverMX licence, creation is blocked once OrdSett holds two
        ' rows. For example, with 1 row a second order is allowed; with 2 rows the message
        ' appears.
        If Not Ge.LicenzaValida(Ge.TipiLic.liOrdSettimanaliOverMX) Then
            Dim Sql = "Select COUNT(*) As Espr1 From OrdSett"
            Dim rs As New Recordset
            rs.Open(db, Sql)
            ' NoMatch is checked first so that an empty result is never read.
            If rs.NoMatch = False AndAlso rs(0).Value >= 2 Then
                MsgBox("Per gestire oltre due ordini settimanali è necessario la licenza SILVER o FULL", MsgBoxStyle.Information)
                rs.Dispose()
                Exit Sub
            End If
            rs.Dispose()
        End If
        ' SettaDati reads NuovoDoc to tell a new order from an existing one.
        NuovoDoc = True
        SettaDati()
    End Sub

    Private Sub PApri_Click(sender As Object, e As EventArgs) Handles PApri.Click
        ' All three key fields are needed to identify an existing order.
        If CfpX.Value = "" Or Contox.Value = "" Or CodDestx.Value = "" Then
            MsgBox("Selezionare un cliente ed una destinazione", MsgBoxStyle.Information)
        ElseIf db.TestLockTabella("Select * from OrdSett Where " & Ge.Cw("Cfp", "=", CfpX.Value) & " And " & Ge.Cw("conto", "=", Contox.Value) & " And " & Ge.Cw("coddest", "=", CodDestx.Value)) Then
            MsgBox("Ordine settimanale " + CfpX.Value + " " + Contox.Value + " " + CodDestx.Value + " già aperto da altro utente", MsgBoxStyle.Information)
        Else
            NuovoDoc = False
            SettaDati()
        End If
    End Sub

End Class
