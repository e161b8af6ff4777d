' Lets the user find a payment registration by VAT register, year and active/passive type, then
' open an existing one or start a new one, and load its movement and payment rows into grids. The
' search fields NprotEst, NprotX and ArticoloX fill one another through shared helper routines.
' PNuovo and PApri set NuovoDoc and then call SettaDati, which opens TaInte, TaRigheMov and
' TaRighePag and shows or hides controls for each mode. Tab switching then checks a new
' registration's accounts before it leaves TabDati1, and builds its movements when TabDati3 is
' reached.
Imports MdbSQL
Imports GeneralCls.GeneralCls

Partial Public Class ResistrazioniPagamento
    Inherits System.Windows.Forms.Form


    Private Sub RIvaX_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles RIvaX.Trovato
        If RIvaX.Value = "" Then Exit Sub

    End Sub

    ''' <summary>
    ''' Clears the current selection and points both lookups at the same zArticoliNonIva query,
    ''' filtered on register, year and TipoArtCorrelato equal to "RegPag" plus APX (APX "P" gives
    ''' "RegPagP"). It then passes the values of those controls to UltimaRegistrazione.
    ''' </summary>
    Private Sub SettaRecordSourceNProtX()
        ' The flag stops the lookups from being rebuilt while the form is still loading.
        If NonFareTrovatoNelFormLoad Then Exit Sub
        NprotEst.Value = ""
        NprotX.Value = ""
        ArticoloX.Value = ""
        LabelDescrArt.zText = ""

        ' The title adds the scadenzeAP description for the APX code.
        NprotX.zTitolo = "Ricerca registrazioni pagamento per N.protocollo" _
            + db.RicTabN("scadenzeAP", "descrizione", "cod", APX.Value)
        Dim RsX As String = "select * from zArticoliNonIva where " + Ge.Cw("riva", "=", RIvaX.Value) + " and " _
        + Ge.Cw("anno", "=", AnnoX.Value) + " and " _
        + Ge.Cw("TipoArtCorrelato", "=", "RegPag" + APX.Value)
        NprotX.zRecordSource = RsX

        ArticoloX.zTitolo = "Ricerca registrazioni pagamento per N.registrazione"
        RsX = "select * from zArticoliNonIva where " + Ge.Cw("riva", "=", RIvaX.Value) + " and " _
        + Ge.Cw("anno", "=", AnnoX.Value) + " and " _
        + Ge.Cw("TipoArtCorrelato", "=", "RegPag" + APX.Value)
        ArticoloX.zRecordSource = RsX

        Call UltimaRegistrazione(RIvaX.Value, "", AnnoX.Value, "RegPag" + APX.Value, ArticoloX.Value, NprotX.Value, NprotEst.Value, db)
    End Sub

    ''' <summary>
    ''' Typing an external protocol first clears the article, protocol and description, so the
    ''' fields show only what NprotEstzKeyUp1 resolves from the new text.
    ''' </summary>
    Private Sub NprotEst_zKeyUp1(ByVal sender As Object, ByVal e As System.EventArgs) Handles NprotEst.zKeyUp
        ArticoloX.Value = ""
        NprotX.Value = ""
        LabelDescrArt.zText = ""
        Call NprotEstzKeyUp1(RIvaX.Value, "", AnnoX.Value, NprotEst.Value, "RegPag" + APX.Value, ArticoloX.Value, NprotX.Value, LabelDescrArt.zText, db)
    End Sub

    Private Sub NprotEst_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles NprotEst.zLeave
        ' If no registration was resolved (ArticoloX is zero), the external protocol text is
        ' dropped when the field loses focus.
        If ArticoloX.Value = 0 Then NprotEst.Value = ""
    End Sub

    Private Sub NprotX_zIDgriglia(ByVal ID As Long) Handles NprotX.zIDgriglia
        ' Picking a row in the grid hands its ID to NprotXzIDgriglia, along with the three linked
        ' search controls.
        Call NprotXzIDgriglia(ID, ArticoloX.Value, NprotX.Value, NprotEst.Value, db)
    End Sub

    Private Sub NprotX_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles NprotX.Trovato

    End Sub

    Private Sub ArticoloX_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles ArticoloX.Trovato
        ' ArticoloXTrovato gets the found ID, the year and the register; empty strings fill the
        ' other positions.
        Call ArticoloXTrovato(ID, ArticoloX.Value, AnnoX.Value, "", RIvaX.Value, "", NprotX.Value, NprotEst.Value, LabelDescrArt.zText, db)
    End Sub

    Private Sub PNuovo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PNuovo.Click
        Dim msg = ""
        ' The message is shown whenever one is returned, even when it does not block; a True
        ' result stops creation.
        Dim Segnala = SegnalaOltre100Articoli(db, Me.Name, GeneralCls.GeneralCls.TipiLic.Rel4, "", "", False, msg)
        If msg <> "" Then MsgBox(msg, MsgBoxStyle.Information)
        If Segnala Then Exit Sub

        ' A new registration needs APX, because the title, DaScadAP and the CFP type all derive
        ' from it.
        If APX.Value = "" Then
            MsgBox("selezionare scadenze attive o passive")
            Exit Sub
        End If
        NuovoDoc = True
        Call SettaDati()
    End Sub

    Private Sub PApri_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PApri.Click
        ' Opening is refused while TestLockTabella reports the article row for that year as
        ' locked.
        If db.TestLockTabella("Select * from articoli where " + Ge.Cw("Articolo", "=", ArticoloX.Value) + " and " + Ge.Cw("anno", AnnoX.Value)) Then
            MsgBox("Registrazione già aperta da altro utente", MsgBoxStyle.Information)
            Exit Sub
        End If
        NuovoDoc = False
        Call SettaDati()
    End Sub

    ''' <summary>
    ''' Serves both the new and the edit path, branching on NuovoDoc. It starts with
    ''' db.TransactionBegin, and each early exit in the edit branch calls VideataIniziale(2) and
    ''' db.TransactionRollback, so any new exit path must do the same.
    ''' </summary>
    Public Sub SettaDati()
        NoRegCont.Value = False
        CFPInte.Value = ""
        ContoInte.Value = ""
        db.TransactionBegin()
        If NuovoDoc Then
            NoRegCont.Enabled = True

            ' The "1=0" condition opens articoli with no rows, so AddNew starts from a blank
            ' record.
            TaInte.Open(db, "Select * from articoli where 1=0")
            TaInte.AddNew()
            TabInserimentoDati.zText = "NUOVA REGISTRAZIONE pagamento " + db.RicTabN("scadenzeAP", "descrizione", "cod", APX.Value) + " (NI)"
        Else
            NoRegCont.Enabled = False
            ' A zero NprotX means no registration has been picked yet.
            If NprotX.Value = 0 Then
                MsgBox("Selezionare una registrazione")
                Call VideataIniziale(2)
                db.TransactionRollback()
                Exit Sub
            End If
            TaInte.Open(db, "Select * from articoli where " + Ge.Cw("Articolo", "=", ArticoloX.Value))
            If TaInte.NoMatch Then
                MsgBox("La registrazione  non esiste")
                TaInte.Dispose()
                Call VideataIniziale(2)
                db.TransactionRollback()
                Exit Sub
            End If
            ' Rejects a registration whose stored register differs from the one chosen in RIvaX.
            If TaInte.Field("riva").Value <> RIvaX.Value Then
                MsgBox("Registro iva errato")
                TaInte.Dispose()
                Call VideataIniziale(2)
                db.TransactionRollback()
                Exit Sub
            End If

            TabInserimentoDati.zText = "MODIFICA REGISTRAZIONE pagamento  " + db.RicTabN("scadenzeAP", "descrizione", "cod", APX.Value) + " - NI N.prot. " + NprotX.Value.ToString
        End If
        ' ArcDoc1 is keyed on the id field of the current TaInte row; for a new registration, that
        ' is the row just added.
        ArcDoc1.Init(DbDitta.DirArcDoc, Ge, "RegistrazioniPagamento", 0, TaInte.Field("id").Value, ByteFattXmlNelDB, db)
        TabInserimentoDati.zEnabled = True
        TabControl1.SelectedPage = TabInserimentoDati
        TabControlInserimentoDati.SelectedPage = TabDati1
        ' TaInte.CaricaDati(Me) copies the record's fields into the form controls before the grids
        ' are filtered on its Articolo.
        TaInte.CaricaDati(Me)
        GrigliaRigheMov.ZRecordSource = "Select * From R_zRigheMovPerNonIva Where " + Ge.Cw("Articolo", "=", TaInte.Field("Articolo").Value)
        GrigliaRigheMov.ZTabTemp = "Movimenti"
        GrigliaRigheMov.ZOrderBy = "POSI"
        GrigliaRigheMov.McRefresh1(False)
        TaRigheMov.Open(db, "Select * from movimenti where " + Ge.Cw("Articolo", "=", TaInte.Field("Articolo").Value) + " order by posi")
        ' An existing registration with no movimenti rows gets NoRegCont ticked.
        If NuovoDoc = False And TaRigheMov.NoMatch Then
            NoRegCont.Value = True
        End If


        GrigliaRighePag.ZRecordSource = "select * from R_zPagamenti where " + Ge.Cw("articolo", "=", TaInte.Field("Articolo").Value)
        GrigliaRighePag.ZTabTemp = "Pagamenti"
        GrigliaRighePag.ZOrderBy = "Posi"
        GrigliaRighePag.McRefresh1(False)
        TaRighePag.Open(db, "select * from Pagamenti where " + Ge.Cw("Articolo", "=", TaInte.Field("Articolo").Value) + " order by posi")

        ' This grid reuses the payment query and is visible only for existing registrations.
        GrigliaRigheXXX.ZRecordSource = GrigliaRighePag.ZRecordSource
        GrigliaRigheXXX.McRefresh1(False)

        ContoCassaBanca.Value = ""
        ContoArrot.Value = ""
        ContoSpese.Value = ""
        ImportoSpese.Value = 0
        If NuovoDoc Then
            DaScadAP.Value = APX.Value
            ' Active due dates (A) map to type C and passive ones (P) to type F.
            If APX.Value = "A" Then CFPInte.Value = "C"
            If APX.Value = "P" Then CFPInte.Value = "F"
            Anno.Value = AnnoX.Value
            Riva.Value = RIvaX.Value
            CausaleArt.Value = ""
            ' The new number is one more than db.UltimoValore returns for articoli.Articolo, so 57
            ' becomes 58.
            Articolo.Value = db.UltimoValore("articoli", "Articolo") + 1
            Dim i As Integer = AssegnaNProt(AnnoX.Value, "", RIvaX.Value, db)
            NProt.Value = i
            ' When FrmRiconNew is visible, the date, the document number and later the cash/bank
            ' account come from its labels. If its date text cannot be assigned, the date falls
            ' back to DataR.
            If FrmRiconNew.Visible = False Then
                Data.Value = DataR
            Else
                Try
                    Data.Value = FrmRiconNew.LbDtReg.Text
                Catch ex As Exception
                    Data.Value = DataR
                End Try
                NDoc.Value = FrmRiconNew.LbNassegno.Text
            End If
            DtDoc.Value = Data.Value
            ' The accounting cause is read from the ScadenzeAP row for DaScadAP.
            CausaleArt.Value = db.RicTabN("ScadenzeAP", "causaleart", "cod", DaScadAP.Value)

            Data.Focus()
            CheckRaggruppo.Visible = True
            CheckRaggruppo.Checked = True
            ' Automatic counter-entries are forced on and locked for a new registration; the edit
            ' branch forces them off.
            ContropAutomatiche.Enabled = False : ContropAutomatiche.Value = True
            FrameConti.Visible = True
            GrigliaRigheXXX.Visible = False
            LabelRegistrazioneNonNuova.Visible = False

            CFPInte.Visible = True
            ContoInte.Visible = True
            CausaleArt.Enabled = True

            GrigliaRigheScad.Visible = True
            PNuovaRiga.Visible = False
            If FrmRiconNew.Visible Then
                ContoCassaBanca.Value = FrmRiconNew.LbConto.Text
            End If

        Else
            CheckRaggruppo.Visible = False
            ContropAutomatiche.Enabled = False : ContropAutomatiche.Value = False
            FrameConti.Visible = False
            GrigliaRigheXXX.Visible = True
            LabelRegistrazioneNonNuova.Visible = True

            CFPInte.Visible = False
            ContoInte.Visible = False
            CausaleArt.Enabled = False
            GrigliaRigheScad.Visible = False
            PNuovaRiga.Visible = False
            ' For an existing registration, GiaStampSuGiornale is called with its date and year.
            Call GiaStampSuGiornale(Data.Value, AnnoX.Value, True, Me.Text, db)
            ' When VerifSeRicon returns True for the movement rows, confirming and deleting are
            ' disabled.
            If VerifSeRicon(TaRigheMov, db) Then
                PConferma.Enabled = False
                PElimina.Enabled = False
            End If
            PConferma.Focus()
        End If
        FrameRigaMov.Visible = False
        FrameRigaPagamento.Visible = False

        ' Totals are recomputed only after all recordsets and grids are loaded.
        Call Tot()
        Call TotPagamento()
    End Sub

    ''' <summary>
    ''' On a new registration, leaving TabDati1 is cancelled until the cause exists and the
    ''' cash/bank account exists. The expense account must also exist when ImportoSpese is nonzero,
    ''' and the rounding account when TotArrot is nonzero. Each failure points MsgBlu at the field.
    ''' </summary>
    Private Sub TabControlInserimentoDati_BeforeSwitchPages(ByVal sender As Object, ByVal e As BrariZa.McTab.BeforeSwitchPagesEventArgs) Handles TabControlInserimentoDati.BeforeSwitchPages
        If UCase(TabControlInserimentoDati.SelectedPage.Name) = UCase("TABDATI1") Then
            If NuovoDoc Then
                If db.Esiste("causaliart", "cod", CausaleArt.Value) = False Then
                    MsgBlu(CausaleArt, "inserire causale contabile", Me)
                    e.Cancel = True
                    Exit Sub
                End If
                If EsisteConto("P", ContoCassaBanca, db, Me) = False Then
                    MsgBlu(ContoCassaBanca, "inserire conto (cassa, banca, ...)", Me)
                    e.Cancel = True
                    Exit Sub
                End If
                If ImportoSpese.Value <> 0 AndAlso EsisteConto("P", ContoSpese, db, Me) = False Then
                    MsgBlu(ContoSpese, "inserire conto spese", Me)
                    e.Cancel = True
                    Exit Sub
                End If
                If TotArrot.Value <> 0 Then
                    If EsisteConto("P", ContoArrot, db, Me) = False Then
                        MsgBlu(ContoArrot, "inserire conto arrotondamenti", Me)
                        e.Cancel = True
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' In every mode and on every page, the switch is blocked while RigaAperta returns nonzero
        ' for the payment row frame.
        If RigaAperta(FrameRigaPagamento, TaRighePag, "scadenza selezionata aperta") <> 0 Then e.Cancel = True : Exit Sub
    End Sub

    Private Sub TabControlInserimentoDati_AfterSwitchPages(ByVal sender As Object, ByVal e As BrariZa.McTab.AfterSwitchPagesEventArgs) Handles TabControlInserimentoDati.AfterSwitchPages
        ' Each time a new registration reaches TabDati3, movements are regenerated from the
        ' selected due dates, grouped or not according to CheckRaggruppo. The NoRegCont state is
        ' passed as a plain Boolean.
        If TabControlInserimentoDati.SelectedPage Is TabDati3 Then
            If NuovoDoc Then
                Dim NoRegCont1 As Boolean = False
                If NoRegCont.Value = True Then NoRegCont1 = True
                If CheckRaggruppo.Checked = False Then
                    CreaMovimentiDaScadenzeSelezionateSenzaRaggrupp(NoRegCont1)
                Else
                    CreaMovimentiDaScadenzeSelezionateConRaggrupp(NoRegCont1)
                End If

            End If
        End If
        If TabControlInserimentoDati.SelectedPage Is TabDati2 Then

            ContoInte.Focus()
        End If

    End Sub

    Private Sub CausaleArt_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CausaleArt.LostFocus

    End Sub

    Private Sub CausaleArt_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles CausaleArt.Trovato
        ' Choosing a cause copies its default cash/bank, rounding and expense accounts and its
        ' expense amount from causaliart.
        ContoCassaBanca.Value = db.RicTabN("causaliart", "contocassabanca", "cod", CausaleArt.Value)
        ContoArrot.Value = db.RicTabN("causaliart", "contoarrot", "cod", CausaleArt.Value)
        ContoSpese.Value = db.RicTabN("causaliart", "contospese", "cod", CausaleArt.Value)
        ImportoSpese.Value = db.RicTabN("causaliart", "importospese", "cod", CausaleArt.Value)
    End Sub

    Private Sub Data_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Data.Leave
        ' Only a new registration keeps the document date equal to the registration date; an
        ' existing one keeps its own DtDoc.
        If NuovoDoc Then
            DtDoc.Value = Data.Value
        End If
    End Sub

    Private Sub CFPInte_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles CFPInte.Trovato
        ' After the CFP type is chosen, CFPTrovato handles ContoInte, and the grid lists unsettled
        ' (SALDO False) due dates of that type and AP side, ordered by due date.
        Call CFPTrovato(CFPInte.Value, ContoInte, True)
        GrigliaRigheScad.ZRecordSource = "select * from R_zScadenzePerRegPagamenti WHERE " + Ge.Cw("CFP", "=", CFPInte.Value) + " AND " _
            + Ge.Cw("AP", "=", DaScadAP.Value) + " AND " + Ge.Cw("SALDO", "=", False)
        GrigliaRigheScad.ZOrderBy = "datascad"
        GrigliaRigheScad.McRefresh1(False)
    End Sub

    Private Sub ContoInte_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles ContoInte.Trovato
        ' The same filter, narrowed further to the chosen account.
        GrigliaRigheScad.ZRecordSource = "select * from R_zScadenzePerRegPagamenti WHERE " + Ge.Cw("CFP", "=", CFPInte.Value) _
            + " AND " + Ge.Cw("CONTO", "=", ContoInte.Value) + " AND " + Ge.Cw("AP", "=", DaScadAP.Value) + " AND " + Ge.Cw("SALDO", "=", False)
        GrigliaRigheScad.ZOrderBy = "datascad"
        GrigliaRigheScad.McRefresh1(False)
    End Sub

    Private Sub ContoInte_zInBianco() Handles ContoInte.zInBianco
        ' Clearing the account restores the wider filter that has no account condition.
        GrigliaRigheScad.ZRecordSource = "select * from R_zScadenzePerRegPagamenti WHERE " + Ge.Cw("CFP", "=", CFPInte.Value) _
            + " AND " + Ge.Cw("AP", "=", DaScadAP.Value) + " AND " + Ge.Cw("SALDO", "=", False)
        GrigliaRigheScad.ZOrderBy = "datascad"
        GrigliaRigheScad.McRefresh1(False)
    End Sub

End Class
