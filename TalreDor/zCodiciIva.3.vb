' Maintains rows of the CodiciIva table, which the form's messages call VAT codes. init runs once
' and opens the connection. VideataIniziale brings the user back to the search page. PNuovo and
' PApri set NuovoDoc and call SettaDati, which begins a transaction and opens TaInte as a blank
' new row or as the row picked in Rt1, then loads it into the controls. PConferma validates and
' saves, and PElimina deletes. Leaving the edit page or closing the form disposes TaInte, and
' leaving the page also rolls back. TaInte, NuovoDoc and the open transaction are shared by all
' these handlers, so they assume SettaDati has run first.
Partial Public Class zCodiciIva
    Inherits System.Windows.Forms.Form

#Region "variabili"

    ''' <summary>
    ''' Set by the first call to init so that later calls return at once.
    ''' </summary>
    Private Inizializzato As Boolean


#End Region

#Region "Init"


    'chiamata dallo start.vb PRIMA di visualizzare il form

    Public Sub init()
        ' init can be called by the start code before the form is shown and then again by the Load
        ' handler, so the flag turns the second call into a no-op.
        If Inizializzato Then Exit Sub
        Inizializzato = True
        '--------------------------------
        db.Open(EN, FunzioniComuni.DbDitta.StrConn, Start, Me)

        '*** istruzione necessaria solo per gestire gli rt ed iDatiText. Altrimenti è facoltativo
        Ge.SettaDbSuTuttiGliRt(Me, db)

        '*** inizialmente mostro solo la parte per inserimento
        VideataIniziale(1)


        '*** Imposto il parametro Searchfield per un Rt
        Rt1.zRecordSource = "select * from ZCodiciIva"
        Rt1.zTitolo = "Ricerca CodiciIva"
        Rt1.zSt = New MpuRe2.Mpu
        '---------- sono tutti in stato di default
        GrigliaRighi_r.Db = db
        ' Reads "anno" from the "anni" row whose predef is -1 and copies it to AnnoZ and
        ' AnnoRighi, so that all three year filters start from the same year.
        AnnoX.Value = db.RicTabN("anni", "anno", "predef", -1)
        AnnoZ.Value = AnnoX.Value
        AnnoRighi.Value = AnnoX.Value
        RiempieListDitte(ListDitteX)
    End Sub
#End Region

#Region "Eventi della finestra"


    Private Sub zCodiciIva_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        McHelp1.zCaption = "clicca qui per istruzioni su " & Me.Text
        init()
    End Sub

    Private Sub zCodiciIva_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Index 1 is the edit page. A result of 1 from MsgDocApertoX cancels the close. Otherwise
        ' the open recordset is released before mClose, which runs on every close that is not
        ' cancelled.
        If TabControl1.SelectedIndex = 1 Then
            '*** se torno alla mschera base controllo se è aperta una form di inserimento/modifica
            If FunzioniComuni.MsgDocApertoX(TabInserimentoDati.zText, Me.Text) = 1 Then
                e.Cancel = True : Exit Sub
            Else
                TaInte.Dispose()
            End If
        End If
        db.mClose()
    End Sub

    Private Sub zCodiciIva_Shown(sender As Object, e As EventArgs) Handles Me.Shown
    End Sub
    Private Sub TabControl1_AfterSwitchPages(sender As Object, e As BrariZa.McTab.AfterSwitchPagesEventArgs) Handles TabControl1.AfterSwitchPages
        ' Going back to the search page means either staying on the edit page (result 1) or
        ' dropping the edits by rolling back the transaction begun in SettaDati.
        If TabControl1.SelectedPage Is TabNuovoApri Then
            '*** se vado alla mschera principale controllo se è aperta una form di inserimento/modifica
            If FunzioniComuni.MsgDocApertoX(TabInserimentoDati.zText, Me.Text) = 1 Then
                TabControl1.SelectedPage = TabInserimentoDati : Exit Sub
            Else
                TaInte.Dispose()
                db.TransactionRollback()
                '*** inizialmente mostro solo la parte per inserimento
                VideataIniziale(1)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Disables every page except index 0 and clears the edit tab title, so the edit page can only
    ''' be reached again through SettaDati. Callers pass 2 after a failed open, which leaves the
    ''' focus where it was.
    ''' </summary>
    Public Sub VideataIniziale(SettaFocus As Integer)
        For k = 1 To TabControl1.zPages.Count - 1
            TabControl1.zPages(k).zEnabled = False
        Next
        TabControl1.SelectedPage = TabNuovoApri
        TabInserimentoDati.zText = ""
        If SettaFocus = 1 Then
            PNuovo.Focus()
        End If
    End Sub


    Private Sub PNuovo_Click(sender As System.Object, e As System.EventArgs) Handles PNuovo.Click
        NuovoDoc = True
        SettaDati()
    End Sub

    Private Sub PApri_Click(sender As System.Object, e As System.EventArgs) Handles PApri.Click
        '*** prima di visualizzare i dati controllo che non siano aperti per l'utente
        If db.TestLockTabella("Select * from CodiciIva where " & Ge.Cw("COD", "=", Rt1.Value)) Then
            MsgBox("CODICE IVA " + Rt1.Value + " già aperto da altro utente", MsgBoxStyle.Information)
            Exit Sub
        End If
        NuovoDoc = False
        SettaDati()
    End Sub

    Sub SettaDati()
        ' The transaction opened here stays open for the whole edit session. It is ended by the
        ' rollback on a tab switch or a failed open, by SalvaRecordTabella on save, or by the
        ' commit in PElimina.
        db.TransactionBegin()
        '****************************IMPORTANTE****
        '*** prima di settare i Rt da programma aprire la query in modo manuale e settare i campi
        If NuovoDoc Then
            ' The condition 1=0 returns no rows but keeps the table's columns, so AddNew can build
            ' a blank row with the right fields.
            TaInte.Open(db, "Select * from CodiciIva where 1=0")
            TaInte.AddNew()
            TabInserimentoDati.zText = " NUOVO : CODICE IVA"
        Else
            TaInte.Open(db, "Select * from CodiciIva where " & Ge.Cw("cod", "=", Rt1.Value), True)
            If TaInte.NoMatch Then
                MsgBox("CODICE IVA non esistente", MsgBoxStyle.Information)
                TaInte.Dispose()
                VideataIniziale(2)
                db.TransactionRollback()
                Exit Sub
            End If
            ' For a row whose fisso flag is set, the message is always shown, but editing
            ' continues only when Ge.DaNoi is True. Otherwise the open is undone in the same order
            ' as the not-found case.
            If db.RicTabN(Tabe, "fisso", "cod", Rt1.Value) = True Then
                MsgBox("Impossibile modificare CODICE IVA fissa", MsgBoxStyle.Information)
                If Not Ge.DaNoi Then
                    TaInte.Dispose()
                    VideataIniziale(2)
                    db.TransactionRollback()
                    Exit Sub
                End If
            End If
            TabInserimentoDati.zText = " - MODIFICA CODICE IVA " + Rt1.Value
        End If
        TabInserimentoDati.zEnabled = True
        TabControl1.SelectedPage = TabInserimentoDati
        TabControlInserimentoDati.SelectedPage = TabDati1

        ' CaricaDati must follow Open/AddNew because it fills the controls from TaInte. The grid
        ' refresh then filters on TaInte's Cod, which for a new row is still blank.
        TaInte.CaricaDati(Me)
        GrigliaRighi_rRefresh()
        If Not Ge.DaNoi Then
            Fisso.Visible = False
        End If
        '*** inizializzo i dati sulla form
        If NuovoDoc Then Cod.Focus() Else PConferma.Focus()

    End Sub
    Private Sub GrigliaRighi_rRefresh()
        Dim wh As String = ""
        ' Descrizione is cut to its first 30 characters with "..." added. For code "22" the grid
        ' shows the zCollegCodIvaRighi_r rows with Codiva 22, limited to AnnoRighi unless
        ' TuttiGliAnnoRighi is ticked.
        wh = "select Anno, TipoRiva,Splitpay,Cod,SUBSTRING(Descrizione,1,30)+'...' as Descr,Note,Codiva,Id  from zCollegCodIvaRighi_r where " & Ge.Cw("Codiva", "=", TaInte.Field("Cod").value)
        If TuttiGliAnnoRighi.Value = False Then
            wh = wh & " and " & Ge.Cw("Anno", "=", AnnoRighi.Value)
        End If

        GrigliaRighi_r.ZRecordSource = wh
        GrigliaRighi_r.ZOrderBy = "anno"
        GrigliaRighi_r.zOrdineDescrescente = True

        GrigliaRighi_r.McRefresh1()
    End Sub
    Private Sub TabControlInserimentoDati_Selecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs)
        '*** blocco l'apertura di pagine disabilitate
        If Not e.TabPage.Enabled Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' The checks run in order and each failing one exits before anything is written. The Natura
    ''' warning at 179 only informs the user, and the question at 182 lets the user go on. Example:
    ''' Perc 22, PercInd 0 and NoSpesom ticked stops at the NO spesometro check.
    ''' </summary>
    Private Sub PConferma_Click(sender As System.Object, e As System.EventArgs) Handles PConferma.Click
        '*** inserire no spesometro solo se aliq=0 ed indetr=0
        '*** se aliqiva <> 0, indetr <> 0 e non va in comunic. liquidazioni iva indicare 0
        '*** questo parametro è usato solo per il semestrale. usato in ASSOLIUSCITEPROV e HLiqIva 
        If Cod.Value = "" Then FunzioniComuni.MsgBlu(Cod, "Inserire il codice", Me) : Exit Sub
        If Perc.Value < 0 Or Perc.Value > 100 Then FunzioniComuni.MsgBlu(Perc, "percentuale errata", Me) : Exit Sub
        If PercInd.Value < 0 Or PercInd.Value > 100 Then FunzioniComuni.MsgBlu(PercInd, "percentuale indetraibile errata", Me) : Exit Sub
        If AV.Value = True Then
            If Perc.Value <> 0 Or PercInd.Value <> 0 Then FunzioniComuni.MsgBlu(Perc, "se si tratta di " & AV.zCaption + vbLf + " le percentuali aliquota e indetr devono essere zero", Me) : Exit Sub
        End If
        If Ventilazione.Value = True And PercInd.Value <> 0 Then FunzioniComuni.MsgBlu(Ventilazione, "i codici iva riservati alla ventilazione devono avere la percentuale indetraibile=0", Me) : Exit Sub
        If (Perc.Value <> 0 Or PercInd.Value <> 0) And NoSpesom.Value = True Then FunzioniComuni.MsgBlu(NoSpesom, "il campo NO spesometro può essere spuntato solo per codici iva con % iva e indetraibile uguale zero", Me) : Exit Sub
        ' A filled Natura is accepted with a non-zero Perc only when it starts with "N6". For
        ' example, "N2.1" with Perc 10 is rejected, while "N6.3" with Perc 22 passes.
        If Natura.Value <> "" AndAlso (Natura.Value.ToString.Substring(0, 2) <> "N6" And Perc.Value <> 0) Then FunzioniComuni.MsgBlu(Natura, "il campo 'Natura' deve essere in bianco se la percentuale iva è diversa za zero", Me) : Exit Sub
        If NoComunLiqIva.Value = False AndAlso (Natura.Value = "" And Perc.Value = 0) Then MsgBox("Se la percentuale iva è zero, ed il codice iva è relativo a fatture da trasmettere il campo 'Natura' deve essere compilato", MsgBoxStyle.Information)
        If NoComunLiqIva.Value = True And Perc.Value <> 0 Then FunzioniComuni.MsgBlu(NoComunLiqIva, "il campo ''Codice iva da escludere dalla 'comunicazione liquidazioni iva' '' può essere selezionato solo la percentuale iva è uguale a zero", Me) : Exit Sub
        ' The lookup uses the code as stored in TaInte, not the possibly edited Cod control.
        If NoComunLiqIva.Value = True AndAlso db.Esiste("righi_r", "CodIva", TaInte.Field("cod").Value) Then
            If MsgBox("il campo 'Codice iva da escludere dalla LiPe e dichiarazione iva' non dovrebbe essere selezionato se ci sono collegamenti con dichiarazione iva" & vbCrLf & "proseguo ugualmente", MsgBoxStyle.Information + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then Exit Sub
        End If
        If Detraibile.Value <> 0 And Deducibile.Value = True Then MsgBox("Detraibile e deducibile non possono essere presenti contemporaneamente", MsgBoxStyle.Information) : Exit Sub
        If Bollo.Value = True And MarcaDaBollo.Value = True Then MsgBox("'Bollo virtuale' e 'Marca da bollo' non possono essere selezionati contemporaneamente", MsgBoxStyle.Information) : Exit Sub
        If (Bollo.Value = True Or MarcaDaBollo.Value = True) And SpBollo.Value <> "" Then MsgBox("'Bollo' e 'Codice prodotto per bollo' non possono essere selezionati contemporaneamente", MsgBoxStyle.Information) : Exit Sub
        If AV.Value = True Then
            Dim x As New MdbSQL.Recordset
            ' The query leaves out the current row, so saving again a row that already has AV set
            ' does not trip this check. It only stops a second row from getting AV.
            x.Open(db, "select * from CodiciIva where " & Ge.Cw("cod", "<>", TaInte.Field("cod").value) & " and " & Ge.Cw("AV", "=", True))
            If Not x.NoMatch Then
                FunzioniComuni.MsgBlu(Predef, "CodiciIva" + vbLf + "esiste già il codice " + x.Field("COD").Value + " " + x.Field("descrizione").Value + vbLf + "con la spunta su 'Riservato agenzie di viaggio'", Me, 0, 0)
                x.Dispose()
                Exit Sub
            End If
            x.Dispose()
        End If
        '*** aggiorniamo
        If AV.Value <> TaInte.Field("AV").Value AndAlso IntegritaReferenziale() Then
            FunzioniComuni.MsgBlu(Predef, "CodiciIva" + vbLf + "La spunta su ''" & AV.zCaption & "'' non si può modificare in quanto il codice iva è già stato utilizzato nelle registrazioni", Me)
            AV.Value = TaInte.Field("AV").Value
            Exit Sub
        End If
        If PredefPerImportXml.Value = True Then
            Dim x As New MdbSQL.Recordset
            ' Only one other row may carry this flag for the same Perc and Natura pair. For
            ' example, another code with Perc 22, a blank Natura and PredefPerImportXml set blocks
            ' the save, while one with Perc 10 does not.
            Dim wh As String = "select * from codiciiva where " & Ge.Cw("cod", "<>", TaInte.Field("cod").value) _
                    & " and " & Ge.Cw("PredefPerImportXml", "=", True) _
                    & " and " & Ge.Cw("Perc", Perc.Value) _
                    & " and " & Ge.Cw("Natura", Natura.Value)
            x.Open(db, wh)
            If Not x.NoMatch Then
                MsgBox("Esiste già il codice " + x.Field("COD").Value + " " + x.Field("descrizione").Value + vbLf + " predefinito per impartazione fatture xml emesse", MsgBoxStyle.Information)
                x.Dispose()
                Exit Sub
            End If
            x.Dispose()
        End If
        If PredefPerImportXmlRicevute.Value = True Then
            Dim x As New MdbSQL.Recordset
            ' The same uniqueness rule as the previous block, applied to the flag for received
            ' invoices.
            Dim wh As String = "select * from codiciiva where " & Ge.Cw("cod", "<>", TaInte.Field("cod").value) _
                    & " and " & Ge.Cw("PredefPerImportXmlRicevute", "=", True) _
                    & " and " & Ge.Cw("Perc", Perc.Value) _
                    & " and " & Ge.Cw("Natura", Natura.Value)

            x.Open(db, wh)
            If Not x.NoMatch Then
                MsgBox("Esiste già il codice " + x.Field("COD").Value + " " + x.Field("descrizione").Value + vbLf + " predefinito per impartazione fatture xml ricevute", MsgBoxStyle.Information)
                x.Dispose()
                Exit Sub
            End If
            x.Dispose()
        End If
        '--------------------------
        If Not FunzioniComuni.EsisteGiaAltroElementoPredefinito(Predef, Tabe, TaInte.Field("cod").value, db, Me) Then
            '--------------------------
            db.LockTabella(Tabe)
            ' Renaming a code needs the new code to be free and the old code to be unused. Every
            ' early exit releases the table lock taken just above.
            If Cod.Value <> TaInte.Field("cod").value Then
                If db.Esiste(Tabe, "cod", Cod.Value) Then
                    FunzioniComuni.MsgBlu(Cod, "E' stato inserito un codice già esistente", Me)
                    db.UnLockTabella(Tabe)
                    Exit Sub
                Else
                    If IntegritaReferenziale() Then db.UnLockTabella(Tabe) : Cod.Focus() : Exit Sub
                End If
            End If
            '*** aggiorniamo
            ' The row is written inside the transaction, committed, and only then is the lock
            ' released.
            SalvaRecordTabella(TaInte, db, Me, Tabe)
            ' Disposing TaInte here is needed because VideataIniziale below does not do it.
            TaInte.Dispose()
            MsgBox("Salvato CODICE IVA " + Cod.Value, MsgBoxStyle.Information)
            '*** invece che richiamare è molto più facile ripetere la ricerca
            Rt1.Value = ""
            ' Clearing first means the second assignment differs from the current value even when
            ' the code was not renamed.
            Rt1.Value = Cod.Value
            VideataIniziale(1)
        End If
    End Sub

    Private Sub PElimina_Click(sender As System.Object, e As System.EventArgs) Handles PElimina.Click
        '*** Il controllo se una tabella è aperta ci copre anche per eventuali record aperti utente sulle tabelle figlie
        '*** Cancello solo se non ci sono registrazioni
        If Not NuovoDoc Then
            If IntegritaReferenziale() Then Exit Sub
            If MsgBox("CONFERMA ELIMINAZIONE CODICE IVA " + TaInte.Field("cod").value + vbLf, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then Exit Sub
            TaInte.Delete()
        Else
            If MsgBox("Conferma eliminazione nuovo inserimento CODICE IVA", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then Exit Sub
        End If
        TaInte.Dispose()
        db.TransactionCommit()
        Rt1.Value = ""
        VideataIniziale(1)
    End Sub

    ''' <summary>
    ''' Checks four tables for the stored code and gathers every table that uses it into a single
    ''' message. True means the code is in use. A blank code, as on a new row, returns False at
    ''' once, so unsaved rows are never blocked.
    ''' </summary>
    Private Function IntegritaReferenziale() As Boolean
        Dim Msg As String = String.Empty
        If TaInte.Field("cod").value = "" Then Return False
        If db.Esiste("moviva", "codiva", TaInte.Field("cod").value) Then
            Msg = Msg + vbLf + "- movimenti iva"
        End If
        If db.Esiste("registriiva", "CodIvaFatture", TaInte.Field("cod").value) Then
            Msg = Msg + vbLf + "- tabella registri iva"
        End If
        If db.Esiste("righi_r", "CodIva", TaInte.Field("cod").value) Then
            Msg = Msg + vbLf + "- tabella collegamenti dichiarazione iva"
        End If
        If db.Esiste("AutoApprFattXml_r", "CodIva", TaInte.Field("cod").value) Then
            Msg = Msg + vbLf + "- tabella automatismi importazione fatture elettroniche"
        End If
        If Msg <> "" Then
            MsgBox("il codice non si può modificare o eliminare perchè è stato utilizzato in:" + Msg, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
            Return True
        Else
            Return False
        End If
    End Function

#End Region

End Class
