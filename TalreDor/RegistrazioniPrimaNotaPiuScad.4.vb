' Runs the insert and edit tab of a ledger entry form whose rows can be linked to payment
' schedules. SettaDati opens a database transaction and either creates a header in articoli or
' loads an existing one, turning away missing, wrong-register or locked linked entries. It then
' opens the movimenti and Pagamenti rows of that header. The row handlers (new row, open from
' grid, choose schedules, confirm row) share TaRigheMov, the form fields and the
' SelezioneScadRigaCorrente/RigaHaScadenze pair, each clearing or refilling them; rows of type
' TiporigaArrotPiuScad are refused for editing and for schedule selection.
Imports BrariZa.McTab
Imports GeneralCls
Imports Database.DbInterface
Imports Database.Dao
Imports Database.MSAccess
Imports ResultOrError


Partial Public Class RegistrazioniPrimaNotaPiuScad
    Inherits System.Windows.Forms.Form


#Region "Funzioni richiamate da videata iniziale e seleziona registrazioni"

    ''' <summary>
    ''' Expects NuovoDoc, NprotX, ArticoloX and RIvaX to be set by the caller; every early exit
    ''' rolls back the transaction and returns to VideataIniziale(2).
    ''' </summary>
    Public Sub SettaDati()
        LabelRegCorrelate.zText = ""
        LabelCausale.zText = ""
        PConferma.Enabled = True
        PElimina.Enabled = True
        ' On success the transaction is left open for the later save or delete; each failure path
        ' below rolls it back before leaving.
        db.TransactionBegin()
        If NuovoDoc Then
            ' The "1=0" filter returns no rows, giving an empty recordset with the table's columns
            ' so AddNew can build a new header.
            TaInte.Open(db, "Select * from articoli where 1=0", False, "", Nothing, False, False, Nothing, 30)
            TaInte.AddNew()
            TabInserimentoDati.zText = "NUOVA REGISTRAZIONE: NI"
        Else
            ' A zero NprotX means no entry was chosen on the initial screen.
            If NprotX.Value = 0 Then
                MsgBox("Selezionare una registrazione")
                VideataIniziale(2)
                db.TransactionRollback()
                Exit Sub
            End If
            ' The lookup also requires an empty TipoDoc, so headers carrying a document type are
            ' reported as not existing here.
            TaInte.Open(db, "Select * from articoli where " & Ge.Cw("Articolo", "=", ArticoloX.Value) & " and " & Ge.Cw("TipoDoc", "=", ""), True, "", Nothing, False, False, Nothing, 30)
            If TaInte.NoMatch Then
                MsgBox("La registrazione  non esiste")
                TaInte.Dispose()
                VideataIniziale(2)
                db.TransactionRollback()
                Exit Sub
            End If
            ' A header found by number but stored under a different VAT register than RIvaX is
            ' rejected.
            If TaInte.Field("riva").Value <> RIvaX.Value Then
                MsgBox("Registro iva errato")
                TaInte.Dispose()
                VideataIniziale(2)
                db.TransactionRollback()
                Exit Sub
            End If

            Dim daForm As Integer = 0
            ' Val gives 0 for non-numeric text, so the Catch covers failures of the field access
            ' itself; the value is then read through ScadenzePagamentiHelper.LeggeDaForm by
            ' article number.
            Try
                daForm = CInt(Val(TaInte.Field("DaForm").Value.ToString()))
            Catch ex As Exception
                daForm = ScadenzePagamentiHelper.LeggeDaForm(db, CLng(ArticoloX.Value))
            End Try

            Dim tipoCorrelato As String = TaInte.Field("TipoArtCorrelato").Value.ToString()
            ' Entries created by this form with correlated type RegPagA or RegPagP stay editable:
            ' with daForm = DaFormPiuScad and tipoCorrelato "RegPagA" the locked-entry block below
            ' is skipped even when regCorrelate is not empty.
            Dim regPagModificabile As Boolean = daForm = DaFormPiuScad AndAlso (tipoCorrelato = "RegPagA" OrElse tipoCorrelato = "RegPagP")
            Dim regCorrelate As String = RegistazioneNonIvaAutomatica()

            ' Within this block only types PagRiten and StRegistriIva get past both checks; they
            ' are kept with confirm disabled, and delete re-enabled only for PagRiten.
            If regCorrelate <> "" AndAlso Not regPagModificabile Then
                If TaInte.Field("TipoArtCorrelato").Value <> "PagRiten" And TaInte.Field("TipoArtCorrelato").Value <> "StRegistriIva" AndAlso FunzioniComuni.AperturaRegistrazioneDaGriglia(CLng(TaInte.Field("articolo").Value), db, False) Then
                    TaInte.Dispose()
                    VideataIniziale(2)
                    db.TransactionRollback()
                    Exit Sub
                End If
                If regCorrelate <> "" AndAlso (TaInte.Field("TipoArtCorrelato").Value <> "PagRiten" And TaInte.Field("TipoArtCorrelato").Value <> "StRegistriIva") Then
                    TaInte.Dispose()
                    VideataIniziale(2)
                    db.TransactionRollback()
                    Exit Sub
                End If
                LabelRegCorrelate.zText = LabelRegCorrelate.zText & regCorrelate
                PConferma.Enabled = False
                PElimina.Enabled = False
                If TaInte.Field("TipoArtCorrelato").Value = "PagRiten" Then PElimina.Enabled = True
                TaInte.Dispose()
                ' The header is reopened by Articolo alone, without the TipoDoc filter used above.
                TaInte.Open(db, "Select * from articoli where " & Ge.Cw("Articolo", "=", ArticoloX.Value), False, "", Nothing, False, False, Nothing, 30)
            End If

            If regPagModificabile Then
                LabelRegCorrelate.zText = "Registrazione Prima nota + scadenze (modificabile)"
            End If

            ' Mid(...,1,8) matches any type starting with "Chiusure"; closing and opening entries
            ' are only reported, not blocked.
            If Mid(CStr(TaInte.Field("TipoArtCorrelato").Value), 1, 8) = "Chiusure" Or TaInte.Field("TipoArtCorrelato").Value = "ChiusEcon" Or TaInte.Field("TipoArtCorrelato").Value = "ChiusPP" Then
                LabelRegCorrelate.zText = LabelRegCorrelate.zText & "si tratta di una registrazione automatica di chiusura conti" & vbLf
                MsgBox("si tratta di una registrazione automatica di chiusura conti", MsgBoxStyle.Information)
            End If
            If TaInte.Field("TipoArtCorrelato").Value = "Aperture" Then
                LabelRegCorrelate.zText = LabelRegCorrelate.zText & "si tratta di una registrazione automatica di apertura conti economici" & vbLf
                MsgBox("si tratta di una registrazione automatica di apertura conti economici", MsgBoxStyle.Information)
            End If
            TabInserimentoDati.zText = "MODIFICA REGISTRAZIONE: NI N.prot. " & NprotX.Value.ToString()
        End If

        ' Runs for new and existing headers alike, using the id of the current header record.
        ArcDoc1.Init(FunzioniComuni.DbDitta.DirArcDoc, Ge, "RegistrazioniNonIva", 0, CLng(TaInte.Field("id").Value), ByteFattXmlNelDB, db)
        TabInserimentoDati.zEnabled = True
        TabControl1.SelectedPage = TabInserimentoDati
        TabControlInserimentoDati.SelectedPage = TabDati1
        ' The new-document defaults further down are assigned after this load, so they take
        ' precedence on the form.
        TaInte.CaricaDati(Me)
        GrigliaRigheMov.ZRecordSource = "Select * From R_zRigheMovPerNonIva Where " & Ge.Cw("Articolo", "=", TaInte.Field("Articolo").Value)
        GrigliaRigheMov.ZTabTemp = "Movimenti"
        GrigliaRigheMov.ZOrderBy = "POSI"
        GrigliaRigheMov.McRefresh1(False)
        TaRigheMov.Open(db, "Select * from movimenti where " & Ge.Cw("Articolo", "=", TaInte.Field("Articolo").Value) & " order by posi", False, "", Nothing, False, False, Nothing, 30)
        TarighePag.Open(db, "Select * from Pagamenti where " & Ge.Cw("Articolo", "=", TaInte.Field("Articolo").Value) & " order by posi", False, "", Nothing, False, False, Nothing, 30)

        If NuovoDoc Then
            Anno.Value = AnnoX.Value
            Riva.Value = RIvaX.Value
            CausaleArt.Value = ""
            ' The new article number is the highest existing one plus one, e.g. 1520 gives 1521;
            ' the protocol number comes from AssegnaNProt for the year and register.
            Articolo.Value = db.UltimoValore("articoli", "Articolo", New Object() {}, False) + 1
            Dim nProtocollo As Integer = CInt(FunzioniComuni.AssegnaNProt(CInt(AnnoX.Value), "", CStr(RIvaX.Value), db))
            NProt.Value = nProtocollo
            ' If setting DaForm throws, AssicuraCampoDaForm is called and the assignment retried
            ' once; a second failure propagates.
            Try
                TaInte.Field("DaForm").Value = DaFormPiuScad
            Catch ex As Exception
                ScadenzePagamentiHelper.AssicuraCampoDaForm(db)
                TaInte.Field("DaForm").Value = DaFormPiuScad
            End Try
            ' When FrmRiconNew is visible, date and document number are taken from its labels;
            ' otherwise the date is DataR.
            If Not FrmRiconNew.Visible Then
                Data.Value = DataR
            Else
                Data.Value = FrmRiconNew.LbDtReg.Text
                NDoc.Value = FrmRiconNew.LbNassegno.Text
            End If
            DtDoc.Value = Data.Value
            Data.Focus()
            ContropAutomatiche.Value = True
            ContoArrot.Value = ""
        Else
            ContropAutomatiche.Value = False
            ' Called for its check on the journal date; the return value is not used.
            FunzioniComuni.GiaStampSuGiornale(CDate(Data.Value), CInt(AnnoX.Value), True, Me.Text, db)
            ' Entries with reconciled rows cannot be confirmed or deleted.
            If FunzioniComuni.VerifSeRicon(TaRigheMov, db) Then
                PConferma.Enabled = False
                PElimina.Enabled = False
            End If
            ContoArrot.Value = ""
            TaRigheMov.Refresh()
            ' The first rounding row found supplies ContoArrot; without one, the causale's
            ' contoarrot is used when a causale is set.
            Do While Not TaRigheMov.NoMatch
                If CInt(Val(TaRigheMov.Field("tiporiga").Value.ToString())) = TiporigaArrotPiuScad Then
                    ContoArrot.Value = TaRigheMov.Field("Conto").Value.ToString()
                    Exit Do
                End If
                TaRigheMov.MoveNext()
            Loop
            If ContoArrot.Value = "" AndAlso CausaleArt.Value <> "" Then
                ContoArrot.Value = db.RicTabN("causaliart", "contoarrot", "cod", CausaleArt.Value).ToString()
            End If
            Dim msgErrore As String = ""
            ' Balances are restored before the entry is rewritten; on failure every recordset
            ' opened here is disposed and the transaction rolled back.
            If Not ScadenzePagamentiHelper.RipristinaSaldiPrimaDiRiscrivere(db, CLng(ArticoloX.Value), msgErrore) Then
                MsgBox(msgErrore, MsgBoxStyle.Critical)
                TaInte.Dispose()
                TaRigheMov.Dispose()
                TarighePag.Dispose()
                db.TransactionRollback()
                VideataIniziale(2)
                Exit Sub
            End If
            PConferma.Focus()
        End If

        ' Clears per-row schedule state so a selection from a previous entry is not carried over.
        SelezioneScadRigaCorrente = Nothing
        RigaHaScadenze = False
        If LabelRegCorrelate.zText <> "" Then MsgBox(LabelRegCorrelate.zText, MsgBoxStyle.Information)
        FrameRigaMov.Visible = False
        ContropAutomatiche.Enabled = True
        SalvoRegistrazionePreimpostata.Checked = False
        Tot()
        If LabelRegCorrelate.zText = "" Then
            LabelRegCorrelate.Visible = False
        Else
            LabelRegCorrelate.Visible = True
        End If
    End Sub

    Private Sub TabControlInserimentoDati_BeforeSwitchPages(sender As Object, e As BeforeSwitchPagesEventArgs) Handles TabControlInserimentoDati.BeforeSwitchPages
        'se la funzione non va modificare la sub settadati che contiene il codice usato al posto di questa
    End Sub

    Private Sub TabControlInserimentoDati_AfterSwitchPages(sender As Object, e As BrariZa.McTab.AfterSwitchPagesEventArgs) Handles TabControlInserimentoDati.AfterSwitchPages
        'se la funzione non va modificare la sub settadati che contiene il codice usato al posto di questa
        Dim err As Boolean
        Dim msg As String

        ' Leaving TabDati1 for any other page requires a causale present in causaliart; otherwise
        ' the user is sent back.
        If UCase(TabControlInserimentoDati.SelectedPage.Name) <> UCase("TABDATI1") Then
            err = False
            If Not db.Esiste("causaliart", "cod", CausaleArt.Value) Then
                msg = "- inserire causale contabile" & vbLf
                err = True
            End If

            If err Then
                MsgBox("prima di procedere:" & vbLf & msg, MsgBoxStyle.Information)
                TabControlInserimentoDati.SelectedPage = TabDati1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Cancels selection of a page that is disabled.
    ''' </summary>
    Private Sub TabControlInserimentoDati_Selecting(sender As System.Object, e As System.Windows.Forms.TabControlCancelEventArgs)
        ' non va modificata
        If Not e.TabPage.Enabled Then
            ' Cancel the SelectedIndexChanged event.
            e.Cancel = True
        End If
    End Sub


    Private Sub CausaleArt_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles CausaleArt.LostFocus
        ' Clears the causale description when the code is emptied.
        If CausaleArt.Value = "" Then LabelCausale.zText = ""

    End Sub


    Private Sub Data_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Data.Leave
        ' Only for new entries does the document date follow the registration date; edits keep
        ' their own DtDoc.
        If NuovoDoc Then DtDoc.Value = Data.Value
    End Sub

    Public Function SettaDescrizioneIntestazione() As String
        Return ""
    End Function

    Private Sub pNuovaRiga_Click(sender As Object, e As EventArgs) Handles PNuovaRiga.Click
        Dim cont As Integer

        If CausaleArt.Value = "" Then
            FunzioniComuni.MsgBlu(CausaleArt, "inserire causale contabile", Me, 0, 0)
            Exit Sub
        End If


        ' Proceeds only when RigaAperta returns 0.
        If FunzioniComuni.RigaAperta(FrameRigaMov, TaRigheMov, "riga", True) = 0 Then
            FrameRigaMov.Visible = True
            ContropAutomatiche.Enabled = False
            NuovaRiga = True
            ' cont ends as the number of existing rows plus one, the position of the new row; e.g.
            ' two rows give cont = 3.
            cont = 1
            TaRigheMov.Refresh()
            Do While Not TaRigheMov.NoMatch
                cont = cont + 1
                TaRigheMov.MoveNext()
            Loop
            TaRigheMov.AddNew()
            TaRigheMov.CaricaDati(Me)
            ' The new Posi is the highest Posi of this header plus 10, e.g. 30 gives 40.
            Posi.Value = db.UltimoValore("movimenti", "Posi", New Object() {"Articolo", TaInte.Field("Articolo").Value}, False) + 10
            cfpR1.Value = "P"
            ContoR1.Value = ""
            ImpoAvere.Value = 0
            CfpControp.Value = "P"
            ContoControp.Value = ""
            ImpoDare.Enabled = True
            ImpoAvere.Enabled = True
            If Not FrmRiconNew.Visible Then
                ' For causali with autoprimanota, row 1 gets the dare account with Avere disabled,
                ' row 2 the avere account with Dare disabled, and later rows pick by sign: a
                ' negative Sbilancio proposes the dare account, otherwise the avere one.
                If db.RicTabN("causaliart", "autoprimanota", "cod", CausaleArt.Value) = True Then
                    If cont = 1 Then
                        cfpR1.Value = db.RicTabN("causaliart", "cfpd", "cod", CausaleArt.Value)
                        ContoR1.Value = db.RicTabN("causaliart", "contod", "cod", CausaleArt.Value)
                        ImpoAvere.Enabled = False
                    End If

                    If cont = 2 Then
                        cfpR1.Value = db.RicTabN("causaliart", "cfpA", "cod", CausaleArt.Value)
                        ContoR1.Value = db.RicTabN("causaliart", "contoA", "cod", CausaleArt.Value)
                        ImpoDare.Enabled = False
                    End If
                    If cont > 2 Then
                        If Sbilancio.Value < 0 Then
                            cfpR1.Value = db.RicTabN("causaliart", "cfpd", "cod", CausaleArt.Value)
                            ContoR1.Value = db.RicTabN("causaliart", "contod", "cod", CausaleArt.Value)
                        Else
                            cfpR1.Value = db.RicTabN("causaliart", "cfpA", "cod", CausaleArt.Value)
                            ContoR1.Value = db.RicTabN("causaliart", "contoA", "cod", CausaleArt.Value)
                        End If

                    End If
                End If
            End If

            Ant.Value = False
            SelezioneScadRigaCorrente = Nothing
            RigaHaScadenze = False

            ' In reconciliation the first row takes the account and amount from FrmRiconNew; a
            ' negative amount goes to Avere as positive, e.g. -150 gives ImpoAvere 150.
            If FrmRiconNew.Visible And cont = 1 Then
                ContoR1.Value = FrmRiconNew.LbConto.Text
                Dim imp As Decimal = FrmRiconNew.LbImporto.Text.ToDecimal()
                If imp < 0 Then ImpoAvere.Value = imp * -1 Else ImpoDare.Value = imp

            End If

            ' For repeating causali the proposed amount balances the entry: TotDare 500 and
            ' TotAvere 300 give ImpoAvere 200; the reverse gives ImpoDare 200.
            If db.RicTabN("causaliart", "ripete", "cod", CausaleArt.Value) = True Then
                If (TotDare.Value - TotAvere.Value) > 0 Then ImpoAvere.Value = TotDare.Value - TotAvere.Value
                If (TotDare.Value - TotAvere.Value) < 0 Then ImpoDare.Value = (TotDare.Value - TotAvere.Value) * -1

            End If

            'Quindi controllo se la colonna contenente il codice è impostata su "" allora si può entrare in modifica alla prima colonna
            If ContoR1.Value = "" Then
                ContoR1.Focus()
            Else 'Altrimenti all'importo
                ' When both amounts are enabled, ImpoAvere takes focus last.
                If ImpoDare.Enabled = True Then ImpoDare.Focus()
                If ImpoAvere.Enabled = True Then ImpoAvere.Focus()
            End If
            FrameRigaMov.zCaption = "Inserimento nuova riga"
        End If
    End Sub

    Private Sub GrigliaRigheMov_Trovato(ByVal ID As Long) Handles GrigliaRigheMov.Trovato
        ' Proceeds only when RigaAperta returns 0, then positions TaRigheMov on the clicked row.
        If FunzioniComuni.RigaAperta(FrameRigaMov, TaRigheMov, "", True) = 0 Then
            TaRigheMov.Find("id", ID)
            ' Rounding rows are refused before the row frame opens.
            If CInt(Val(TaRigheMov.Field("tiporiga").Value.ToString())) = TiporigaArrotPiuScad Then
                MsgBox("Riga arrotondamento generata automaticamente al salvataggio: modificarla cambiando le scadenze o il conto arrotondamenti.", MsgBoxStyle.Information)
                Exit Sub
            End If
            ImpoDare.Enabled = True
            ImpoAvere.Enabled = True
            FrameRigaMov.Visible = True
            ContropAutomatiche.Enabled = False
            NuovaRiga = False
            TaRigheMov.CaricaDati(Me)

            Ant.Value = False

            ' Reloads the Pagamenti linked to this Articolo/Posi; RigaHaScadenze is True only for
            ' a non-null, non-empty result.
            SelezioneScadRigaCorrente = ScadenzePagamentiHelper.CaricaPagamentiDiPosi(db, Articolo.Value, Posi.Value)
            RigaHaScadenze = Not SelezioneScadRigaCorrente Is Nothing AndAlso SelezioneScadRigaCorrente.Count > 0
            If RigaHaScadenze Then
                FrameRigaMov.zCaption = "Modifica riga (con scadenze collegate)"
            Else
                FrameRigaMov.zCaption = "Modifica riga"
            End If
            PConfermaRiga.Focus()
        End If
    End Sub

#End Region


    Private Sub BtnScadenze_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnScadenze.Click
        If Not FrameRigaMov.Visible Then
            MsgBox("Aprire o creare una riga prima di selezionare le scadenze", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Checks the tiporiga of the current TaRigheMov record, the row shown in the frame.
        If CInt(Val(TaRigheMov.Field("tiporiga").Value.ToString())) = TiporigaArrotPiuScad Then
            MsgBox("Non si selezionano scadenze sulla riga arrotondamento", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim f As New SelezioneScadenzePerRigaPN()

        ' The dialog receives the row key (Articolo, Posi), its current account and ContoArrot.
        f.Prepara(db, Articolo.Value, Anno.Value, Posi.Value, cfpR1.Value, ContoR1.Value, ContoArrot.Value)

        ' Accepted only when both the dialog result is OK and RisultatoOk is set; schedules are
        ' then reread from the database rather than taken from the dialog.
        If f.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK AndAlso f.RisultatoOk Then
            RigaHaScadenze = True
            SelezioneScadRigaCorrente = ScadenzePagamentiHelper.CaricaPagamentiDiPosi(db, Articolo.Value, Posi.Value)

            cfpR1.Value = f.CfpRisultato
            ContoR1.Value = f.ContoRisultato
            FunzioniComuni.CFPTrovato(cfpR1.Value, ContoR1, True)

            Dim paga As Decimal = 0
            Dim arrot As Decimal = 0
            ' The row total is paid plus rounding, e.g. 980 + 0.40 = 980.40, then split into Dare
            ' or Avere by the side derived from the cfp code.
            Call ScadenzePagamentiHelper.TotalePagatoEArrotSuPosi(db, Articolo.Value, Posi.Value, paga, arrot)
            Dim TotRiga As Decimal = paga + arrot
            Dim ap As String = ScadenzePagamentiHelper.ApDaCfp(cfpR1.Value)
            Dim iniDare As Decimal = 0
            Dim iniAvere As Decimal = 0
            ScadenzePagamentiHelper.DareAvereDefaultDaAp(ap, TotRiga, iniDare, iniAvere)

            ImpoDare.Value = iniDare
            ImpoAvere.Value = iniAvere
            DareAvere()
            FrameRigaMov.zCaption = "Riga con scadenze collegate (importo modificabile)"
        End If

    End Sub

    Private Sub PConfermaRiga_Click(sender As Object, e As EventArgs) Handles PConfermaRiga.Click
        ' The account check is skipped while a preset entry is being loaded.
        If Not StoCaricandoRegPreImp AndAlso Not FunzioniComuni.EsisteConto(CStr(cfpR1.Value), ContoR1, db, Me, 0, 0, True) Then
            Exit Sub
        End If

        'Controlla che non ci siano altre righe con la stessa posizione
        If TaRigheMov.VerificaPosiDoppia(Posi.Value, CInt(TaRigheMov.Field("Posi").Value)) Then
            ' Stops when another row already uses the same position.
            Exit Sub
        ElseIf True 'Controllo effettuato, non ci sono posizioni doppie, si può registrare
            Ant.Value = False
            'Gestione salvataggio scadenze
            Dim paga As Decimal = 0
            Dim arrot As Decimal = 0
            ' The schedule totals stored for this Posi decide which branch follows.
            Call ScadenzePagamentiHelper.TotalePagatoEArrotSuPosi(db, Articolo.Value, Posi.Value, paga, arrot)
            ' Any paid or rounding amount requires a C or F row, and rounding also requires a
            ' valid P account in ContoArrot.
            If paga <> 0 OrElse arrot <> 0 Then
                'Ci sono delle scadenze: nella riga del partitario devo mettere C/F
                If cfpR1.Value <> "C" AndAlso cfpR1.Value <> "F" Then
                    MsgBox("Le scadenze richiedono C/F cliente o fornitore sulla riga", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                If arrot <> 0 Then
                    If Not FunzioniComuni.EsisteConto("P", ContoArrot, db, Me, 0, 0, False) Then
                        MsgBox("Con arrotondamento e obbligatorio il conto arrotondamenti (sotto la causale)", MsgBoxStyle.Information)
                        Exit Sub
                    End If
                End If
                RigaHaScadenze = True
            Else

                ' With no schedule amounts, a P row has any Pagamenti at this Articolo/Posi
                ' deleted; C and F rows keep theirs.
                If cfpR1.Value = "P" Then
                    db.Execute("delete from Pagamenti where " & Ge.Cw("Articolo", "=", Articolo.Value) & " and " & Ge.Cw("Posi", "=", Posi.Value), True)
                End If
                RigaHaScadenze = False
            End If

            ' The row is tied to the header before the form values are copied in and saved.
            TaRigheMov.Field("Articolo").Value = TaInte.Field("Articolo").Value
            TaRigheMov.Field("Ant").Value = False
            TaRigheMov.AggiornaDati(Me)
            TaRigheMov.Update()
            ' After the row is saved, counter-entries are created according to ContropAutomatiche.
            Call FunzioniComuni.CreaContropAutomaticheNuovo(TaRigheMov, ContropAutomatiche.Value)
            GrigliaRigheMov.McRefresh1(False)
            FrameRigaMov.Visible = False
            ContropAutomatiche.Enabled = True
            ' Clears per-row schedule state before the next row is opened.
            SelezioneScadRigaCorrente = Nothing
            Tot()
            PNuovaRiga.Focus()
        End If
    End Sub



End Class
