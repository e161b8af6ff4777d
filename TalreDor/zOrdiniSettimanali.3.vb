' Edits one weekly order: a header in OrdSett identified by the three keys Cfp, conto and coddest,
' plus its rows in OrdSett_R. SettaDati opens the header and row tables inside a transaction that
' stays open while the user edits. It stores the key filter in Wherexxx, which the row grid, the
' row table and the key update on save all reuse. Rows are edited in FrameRigaX: a new row or a
' grid pick goes through SettaDatiRiga and ends in PConfermaRigaX_Click or pEliminaRigax_Click.
' PConferma_Click and PElimina_Click close the transaction. pConfermaCreazDdt_Click drives the
' RegFatture form to build one document and writes a log file.
Imports MdbSQL
Imports GeneralCls
Imports System.IO
Imports Utility
Imports BrariZa

Partial Public Class zOrdiniSettimanali
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the header in one of two modes. In new mode it adds a blank record. In edit mode it
    ''' reads the order whose key is in the search fields CfpX, Contox and CodDestx. Every early
    ''' exit disposes TaInte, calls VideataIniziale(2) and rolls back, so no transaction is left
    ''' open.
    ''' </summary>
    Public Sub SettaDati()
        Dim sqlstr As String
        ' This transaction is ended later, by PConferma_Click, by PElimina_Click, or by a rollback
        ' on an early exit below.
        db.TransactionBegin()
        If NuovoDoc Then
            ' The condition 1=0 matches no record, so the table opens with its columns but no
            ' data, ready for AddNew.
            sqlstr = "Select * from OrdSett where 1=0"
            TaInte.Open(db, sqlstr, False, , , , , , 30)
            TaInte.AddNew()
            Me.TabInserimentoDati.zText = " NUOVO Ordine settimanale"
            ' For a new order, Wherexxx is built from empty key values, so the row queries below
            ' start from rows that carry empty keys.
            Wherexxx = Ge.Cw("Cfp", "=", "") & " And " & Ge.Cw("conto", "=", "") & " And " & Ge.Cw("coddest", "=", "")
        Else
            ' Wherexxx is kept at form level because the grid, TaRigheX and the key update in
            ' PConferma_Click all need the key as it was when loaded.
            Wherexxx = Ge.Cw("Cfp", "=", CfpX.Value) & " And " & Ge.Cw("conto", "=", Contox.Value) & " And " & Ge.Cw("coddest", "=", CodDestx.Value)
            sqlstr = ("Select * from OrdSett Where " & Wherexxx)
            TaInte.Open(db, sqlstr, True, , , , , , 30)
            If TaInte.NoMatch Then
                MsgBox("Ordine settimanale non esistente", MsgBoxStyle.Information)
                TaInte.Dispose()
                VideataIniziale(2)
                db.TransactionRollback()
                Exit Sub
            End If
            ' An order with fisso set is refused here. When Ge.DaNoi is true, the message is still
            ' shown but the exit is skipped, so editing continues.
            If db.RicTabN("OrdSett", "fisso", "CFP", CfpX.Value, "CONTO", Contox.Value, "coddest", CodDestx.Value) = True Then
                MsgBox("Impossibile modificare Ordine settimanale  fisso", MsgBoxStyle.Information)
                If Not Ge.DaNoi Then
                    TaInte.Dispose()
                    VideataIniziale(2)
                    db.TransactionRollback()
                    Exit Sub
                End If
            End If
            Me.TabInserimentoDati.zText = " MODIFICA Ordine settimanale " + CfpX.Value + " " + Contox.Value + " " + CodDestx.Value
        End If
        ' Binds the document archive to the header id now; the archive is saved in PConferma_Click
        ' with the id that Update returns.
        ArcDoc1.Init(DbDitta.DirArcDoc, Ge, "OrdSett", Nothing, TaInte.Field("id").Value, ByteFattXmlNelDB, db)
        Me.TabInserimentoDati.zEnabled = True
        Me.TabControl1.SelectedPage = Me.TabInserimentoDati
        Me.TabControlInserimentoDati.SelectedPage = TabDati1

        ' The grid reads zOrdSett_r and TaRigheX reads OrdSett_R. Both use the same Wherexxx, so
        ' both work on the rows of the same key.
        sqlstr = "Select * from zOrdSett_r Where " & Wherexxx
        Me.GrigliaRigheX.ZRecordSource = sqlstr
        Me.GrigliaRigheX.ZOrderBy = "POSI"
        Me.GrigliaRigheX.McRefresh1()

        sqlstr = "Select * from OrdSett_R  Where " & Wherexxx & " order by posi"
        TaRigheX.Open(db, sqlstr, , , , , , , 30)


        ' The header fields are filled only after both tables are open; a new order then defaults
        ' Cfp to "C".
        TaInte.CaricaDati(Me)
        If NuovoDoc Then Me.Cfp.Value = "C"
        ' The fisso checkbox is hidden unless Ge.DaNoi is true.
        If Not Ge.DaNoi Then Me.Fisso.Visible = False

        If NuovoDoc = False Then Me.PConferma.Focus()
        Me.FrameRigaX.Visible = False
    End Sub

    Private Sub TabControlInserimentoDati_AfterSwitchPages(ByVal sender As Object, ByVal e As BrariZa.McTab.AfterSwitchPagesEventArgs) Handles TabControlInserimentoDati.AfterSwitchPages
        ' Forces the selection back to TabDati1 whenever the tab control is disabled.
        If sender.Enabled = False Then
            TabControlInserimentoDati.SelectedPage = Me.TabDati1
        End If
    End Sub

    Private Sub pNuovaRigaX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PNuovaRigaX.Click
        ' RigaAperta stops a second row edit from starting while FrameRigaX still holds an
        ' unconfirmed row.
        If RigaAperta(FrameRigaX, TaRigheX) Then Exit Sub

        Me.FrameRigaX.Visible = True
        NuovaRiga = True
        SettaDatiRiga()
    End Sub

    Private Sub GrigliaRigheX_Trovato(ByVal ID As Long) Handles GrigliaRigheX.Trovato
        If RigaAperta(FrameRigaX, TaRigheX, "Riga ordine") Then Exit Sub

        Me.FrameRigaX.Visible = True

        NuovaRiga = False
        ' Moves TaRigheX to the picked row so that a later confirm or delete acts on that record.
        TaRigheX.Find("id", ID)
        SettaDatiRiga(ID)
    End Sub

    ''' <summary>
    ''' In new mode, the new Posi is the last row's Posi plus 10. TaRigheX is opened ordered by
    ''' posi, so MoveLast after Refresh reaches the highest position. For example, rows at 10, 20
    ''' and 30 give 40. In edit mode the row is re-found and loaded, and the unit-of-measure label
    ''' is filled from CODICIRIGA.UM.
    ''' </summary>
    Private Sub SettaDatiRiga(Optional ByVal ID As Long = 0)
        If NuovaRiga = True Then
            TaRigheX.Refresh()
            TaRigheX.MoveLast()
            Dim Maxposi As Integer = TaRigheX.Field("Posi").Value + 10

            ' The new-row default Posi is read before AddNew, because AddNew leaves the last row
            ' and its Posi behind.
            TaRigheX.AddNew()
            TaRigheX.CaricaDati(Me)
            Me.Posi.Value = Maxposi

            Me.CodiceRiga.Focus()
        Else
            TaRigheX.Find("id", ID)
            TaRigheX.CaricaDati(Me)
            LabelUm.Text = "U.M. " + db.RicTabN("CODICIRIGA", "UM", "COD", CodiceRiga.Value)

            Me.PConfermaRigaX.Focus()
        End If

        Me.FrameRigaX.Visible = True

    End Sub


    Private Sub Cfp_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles Cfp.Trovato
        ' Passes Conto to CFPTrovato together with the chosen Cfp.
        CFPTrovato(Cfp.Value, Conto, True)
    End Sub

    Private Sub Conto_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles Conto.Trovato
        ' Limits the destination lookup to Anagrafiche_R entries of the chosen cfp and account
        ' code.
        CodDest.zRecordSource = "Select  CodDest ,ragsocb As Indirizzo ,  tipo,posi, id from Anagrafiche_R where " & Ge.Cw("cfp", Cfp.Value) & " And " & Ge.Cw("cod", "=", Conto.Value)
    End Sub

    Private Sub Conto_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object, ByVal Esiste As Boolean) Handles Conto.zLeave
        ' Clears the destination when the account changes, so a destination of the previous
        ' account cannot be kept.
        If Valore <> ValorePrec Then Me.CodDest.Value = ""
    End Sub


    Private Sub PConfermaRigaX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PConfermaRigaX.Click

        ' Checks run in this order, and the first failure exits: duplicate Posi, empty code, a
        ' code with GestLotti set, and a code already used in another row. The duplicate checks
        ' also receive the row's current stored value.
        If TaRigheX.VerificaPosiDoppia(Posi.Value, TaRigheX.Field("posi").Value) Then Exit Sub
        If Me.CodiceRiga.Value = "" Then
            MsgBlu(CodiceRiga, "Inserire codice", Me)
            Exit Sub
        End If

        If db.RicTabN("codiciriga", "GestLotti", "COD", Me.CodiceRiga.Value) = True Then
            MsgBlu(Me.CodiceRiga, "Iimpossibile selezionere codici gestiti a lotti", Me)
            Exit Sub
        End If

        If TaRigheX.VerificaValoreDoppio("CodiceRiga", Me.CodiceRiga.Value, TaRigheX.Field("CodiceRiga").Value) Then
            MsgBlu(Me.CodiceRiga, "Codice già inserito", Me)
            Exit Sub
        End If
        ' The key is copied from the header record, not from the form fields. Rows saved before
        ' the header carry its loaded key, and PConferma_Click later moves them to the new key.
        TaRigheX.Field("cfp").Value = TaInte.Field("CFP").Value
        TaRigheX.Field("Conto").Value = TaInte.Field("CONTO").Value
        TaRigheX.Field("CodDest").Value = TaInte.Field("CODDEST").Value
        TaRigheX.AggiornaDati(Me)
        ' Update returns the row id, which is used to reposition the grid after the refresh.
        Dim id As Long = TaRigheX.Update()
        Me.GrigliaRigheX.McRefresh1()
        Me.FrameRigaX.Visible = False
        Me.GrigliaRigheX.Posiziona(id)
    End Sub

    Private Sub pEliminaRigax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pEliminaRigaX.Click
        ' Deletes whichever record TaRigheX is positioned on, that is, the row last picked or
        ' added.
        TaRigheX.Delete()
        Me.GrigliaRigheX.McRefresh1()
        Me.FrameRigaX.Visible = False
    End Sub

    Private Sub PConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PConferma.Click
        ' All three key fields must be filled before saving.
        If Me.Cfp.Value = "" Or Me.Conto.Value = "" Or Me.CodDest.Value = "" Then
            MsgBox("Selezionare un cliente ed una destinazione", MsgBoxStyle.Information)
            Exit Sub
        End If
        If RigaAperta(FrameRigaX, TaRigheX, "Riga ordine settimanale") Then Exit Sub
        ' The table lock covers both the uniqueness check and the save. It is released on the
        ' duplicate exit and after commit.
        db.LockTabella("OrdSett")
        ' Existence is checked only when the key differs from the loaded header. For example,
        ' changing coddest from 01 to 02 is refused if C/0001/02 already exists.
        If Me.Cfp.Value <> Me.TaInte.Field("CFP").Value Or Me.Conto.Value <> Me.TaInte.Field("CONTO").Value Or Me.CodDest.Value <> Me.TaInte.Field("CODDEST").Value Then
            If db.Esiste("OrdSett", "CFP", Cfp.Value, "CONTO", Conto.Value, "CODDEST", CodDest.Value) Then
                MsgBlu(Me.Conto, "E' stato inserito un codice cliente e destinazione già esistente", Me)
                db.UnLockTabella("OrdSett")
                Exit Sub
            End If
        End If
        ' Moves every row still matching the old key (Wherexxx) to the new key before the header
        ' is updated, so the rows follow the header. This includes rows of a new order saved under
        ' empty keys.
        db.Execute("update OrdSett_R set " & Ge.Cw("cfp", "=", Cfp.Value) & "," & _
        Ge.Cw("CONTO", "=", Conto.Value) & "," & _
        Ge.Cw("CODDEST", "=", CodDest.Value) & " where " & Wherexxx)

        Me.TaInte.AggiornaDati(Me)
        Dim id As Long = TaInte.Update()
        TaRigheX.Dispose()

        SettaNlDappertutto(db)


        ' When ByteFattXmlNelDB is true, the archive is saved inside the transaction before
        ' commit; otherwise it is saved only after commit.
        If ByteFattXmlNelDB = True Then
            ArcDoc1.Salva(id)
        End If
        db.TransactionCommit()

        If ByteFattXmlNelDB = False Then
            ArcDoc1.Salva(id)
        End If

        db.UnLockTabella("OrdSett")
        TaInte.Dispose()
        MsgBox("Salvato Ordine settimanale " + Cfp.Value + " " + Conto.Value + " " + CodDest.Value, MsgBoxStyle.Information)
        ' Copies the saved key into the search fields, so they now point at the saved order.
        CfpX.Value = Cfp.Value
        Contox.Value = Conto.Value
        CodDestx.Value = CodDest.Value

        VideataIniziale(1)
    End Sub


    Private Sub PElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PElimina.Click
        If RigaAperta(FrameRigaX, TaRigheX, "Riga ordine") Then Exit Sub
        ' An existing order loses its rows (by header key), its header and its archive, then the
        ' open transaction is committed. A new order is discarded by rollback, together with any
        ' rows saved meanwhile.
        If NuovoDoc = False Then
            Dim msg As Object = MsgBox("CONFERMA ELIMINAZIONE Ordine settimanale " & vbLf, MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question)
            If msg = MsgBoxResult.No Then Exit Sub
            db.Delete("OrdSett_R", "CFP", TaInte.Field("CFP").Value, "CONTO", TaInte.Field("CONTO").Value, "CODDEST", TaInte.Field("CODDEST").Value)
            TaInte.Delete()
            ArcDoc1.Elimina()
            db.TransactionCommit()
        Else
            Dim msg As Object = MsgBox("Conferma eliminazione nuovo inserimento Ordine settimanale ", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question)
            If msg = MsgBoxResult.No Then Exit Sub
            db.TransactionRollback()
        End If
        TaRigheX.Dispose()
        TaInte.Dispose()
        ' Clears the search key after any deletion.
        CfpX.Value = ""
        Contox.Value = ""
        CodDestx.Value = ""
        VideataIniziale(1)
    End Sub

    Private Sub PLeggeSaldo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub CodiceRiga_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles CodiceRiga.Trovato
        LabelUm.Text = "U.M. " + db.RicTabN("CODICIRIGA", "UM", "COD", CodiceRiga.Value)
    End Sub


    Private Sub CodiceRiga_zTrePtPremuto() Handles CodiceRiga.zTrePtPremuto
        ApreCodiciRiga(CodiceRiga.Value, MdiParent)
    End Sub

    ''' <summary>
    ''' Returns False for an empty code without querying. Otherwise it returns True when anagrafiche
    ''' has a matching record, and shows the message only if VisualizzoMessaggio is true.
    ''' </summary>
    Private Function IntegritaReferenziale(ByVal Cfp As String, ByVal TaInte_cod As String, ByVal db As Mdb, Optional ByVal VisualizzoMessaggio As Boolean = True) As Boolean
        Dim msg As String = String.Empty
        If TaInte_cod = "" Then
            IntegritaReferenziale = False
            Exit Function
        End If

        If db.Esiste("anagrafiche", "cfp", Cfp, "??????o", TaInte_cod) Then
            msg &= vbLf & "- anagrafica clienti o fornitiìori "
        End If

        If msg <> "" Then
            If VisualizzoMessaggio Then MsgBox("il codice non si può modificare o eliminare perchè è stato utilizzato in:" & msg, MsgBoxStyle.Exclamation)
            Return True
        Else
            Return False
        End If
    End Function


    Private Sub Rt1_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String)

    End Sub

    Private Sub TabControl1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.Load

    End Sub

    Private Sub FrameRigaX_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FrameRigaX.Load

    End Sub

    ''' <summary>
    ''' Opens RegFatture, sets document type F31 and starts a new document on account 0001 with one
    ''' body row: quantity 1, price 100, VAT code 22, cfp P and ledger account 700.010.
    ''' FunzConfermaRigaCorpo returning 0 means the row was refused and is removed. If the row is
    ''' accepted but FunzConferma fails, the partial document is removed through fatture_r, scadenze
    ''' and FunzElimina.
    ''' </summary>
    Private Sub pConfermaCreazDdt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pConfermaCreazDdt.Click
        Dim Simula As Boolean = True 'Simulo
        ApreForm(RegFatture, Start, True, True)


        Dim TipoClifo As String = RegFatture.TipoDocX.Value
        RegFatture.TipoDocX.Value = "F31"

        RegFatture.PNuovo.PerformClick()

        Dim Log As String = ""
        Dim DocCreato As Boolean = False
        Dim NprotDaX As Long = 0
        Dim NprotAX As Long = 0
        Cursor = Cursors.WaitCursor
        db.TransactionBegin()
        Dim Cfp As String = RegFatture.CFPInte.Value
        RegFatture.ContoInte.Value = "0001"
        RegFatture.NuovaRigaCorpo = True
        RegFatture.FunzNuovaRigaCorpo()
        RegFatture.CodiceRigaCorpo.Value = ""
        RegFatture.CodPrCliCorpo.Value = ""
        RegFatture.DescrizioneCorpo.Value = "aaaaaaaaaaaaaaaaaaaa"
        RegFatture.UMCorpo.Value = ""
        RegFatture.QuantitaCorpo.Value = 1
        RegFatture.PrezzoCorpo.Value = 100
        RegFatture.Sc1Corpo.Value = 0
        RegFatture.Sc2Corpo.Value = 0
        RegFatture.Sc3Corpo.Value = 0
        RegFatture.ImportoCorpo.Value = 0

        RegFatture.CodIvaCorpo.Value = "22"
        RegFatture.CfpCorpo.Value = "P"
        RegFatture.ContoCorpo.Value = "700.010"


        RegFatture.RitACorpo.Value = ""
        RegFatture.ImpRitACorpo.Value = 0
        RegFatture.ContoRitACorpo.Value = ""
        RegFatture.RitBCorpo.Value = ""
        RegFatture.ImpRitBCorpo.Value = 0
        RegFatture.ContoRitBCorpo.Value = ""
        RegFatture.SolaIva.Value = False
        RegFatture.ArtDdtFat.Value = 0
        RegFatture.NLDdtFat.Value = 0
        RegFatture.SaldoDdt.Value = False


        Dim lmsg As String = ""

        Dim Desc As String = "ciao come va?"
        If RegFatture.FunzConfermaRigaCorpo(Desc, False, lmsg, False) = 0 Then
            Log = Log + vbCrLf + Desc + lmsg + " impossibile inserire riga  (" + RegFatture.DescrizioneCorpo.Value + ")"
            RegFatture.FunzEliminaRigaCorpo()
        Else
            If lmsg <> "" Then Log = Log + vbCrLf + Desc + lmsg + " (" + RegFatture.DescrizioneCorpo.Value + ")"
            RegFatture.TotaliFattura()
            Dim msg As String = ""
            If RegFatture.FunzConferma(msg) Then
                Log &= vbCrLf & Desc & "CREATA" & msg & vbCrLf
                DocCreato = True
                Dim N As Long = RegFatture.NProt.Value
                ' NprotDaX keeps the first protocol number and NprotAX the last; with one
                ' document, N = 57 gives the range 57 to 57.
                If NprotDaX = 0 Then NprotDaX = N
                NprotAX = N

            Else
                db.Delete("fatture_r", "Articolo", RegFatture.ArticoloX.Value)
                db.Delete("scadenze", "Articolo", RegFatture.ArticoloX.Value)
                RegFatture.FunzElimina()

                Log &= vbCrLf & Desc & "NON CREATA " & msg & vbCrLf
            End If
        End If


        Dim MsgX As String = ""
        If DocCreato = False Then
            MsgX = "Nessuna documento creato"
            Log &= vbCrLf & MsgX & vbCrLf

            db.TransactionRollback()
        Else
            ' The protocol range is printed through RegFatture, then the range fields are cleared.
            RegFatture.DaNprot.Value = NprotDaX
            RegFatture.AaNprot.Value = NprotAX
            RegFatture.pStampaDaA_Nuovo2_Click(Nothing, Nothing)
            RegFatture.DaNprot.Value = ""
            RegFatture.AaNprot.Value = ""

            MsgX = "Importati documenti da n. protocollo " & NprotDaX.ToString & " a " & NprotAX.ToString
            ' In simulation the transaction is rolled back after printing, so the printed document
            ' is not kept.
            If Simula Then
                db.TransactionRollback()
                RegFatture.NprotEst.Value = ""
                MsgX = "Importazione simulata " & vbCrLf & MsgX 'avviso che ha simulato
                Log &= vbCrLf & "Importati documenti da n. protocollo " & NprotDaX.ToString & " a " & NprotAX.ToString
            Else
                db.TransactionCommit()

                MsgX &= "Importazione eseguita" & vbCrLf & MsgX
            End If
        End If
        ' The log overwrites LogImportazDocumenti.txt in the user's Personal folder and is then
        ' passed to GeneralCls.Execute.
        Dim path As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\LogImportazDocumenti.txt"
        Dim sw As New System.IO.StreamWriter(path, False)
        sw.Write(Log)
        sw.Close()

        If Simula Then
            MsgBox("Importazione simulata:" & vbLf & "Verificare il file " & path & vbLf & "contenente il report del lavoro effettuato ed eventuali errori", MsgBoxStyle.Information)
        Else
            MsgBox("Importazione definitiva:" & vbLf & "Verificare il file " & path & vbLf & "contenente del lavoro effettuato ed eventuali errori", MsgBoxStyle.Information)
        End If
        GeneralCls.GeneralCls.Execute(path)
        RegFatture.LabelAvanzamentoImportaz.Text = ""
        Cursor = Cursors.Default

        ' RegFatture's tables are disposed only when a document was created; any exception from
        ' disposing is ignored.
        If DocCreato = True Then
            Try
                RegFatture.TaInte.Dispose()
                RegFatture.TaInteFatt.Dispose()
                RegFatture.TaRigheCorpo.Dispose()
                RegFatture.TaRigheIva.Dispose()
                RegFatture.TaRigheMov.Dispose()
                RegFatture.TaRigheScad.Dispose()
            Catch ex As Exception

            End Try
        End If
        RegFatture.NprotEst.Value = ""
        RegFatture.NprotX.Value = ""

        RegFatture.ArticoloX.Value = ""
        RegFatture.LabelDescrArt.zText = ""
        RegFatture.VideataIniziale(1)

    End Sub

    Private Sub LabelMultiLine2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelMultiLine2.Load

    End Sub

    Private Sub pAzzeraChiusoDalAal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pAzzeraChiusoDalAal.Click
        ' Resets both closed dates to the same Ge.Dt010180 value.
        ChiusoDal.Value = Ge.Dt010180
        ChiusoAal.Value = Ge.Dt010180
    End Sub
End Class
