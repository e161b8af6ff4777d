' Drives the form that creates and opens payment registrations. Choosing a VAT register in RivaY
' sets AP and the RegPagAPriva filter, and SettaRecordSourceNProtX then uses that filter for the
' protocol and registration searches. PNuovo and PApri set NuovoDoc and call SettaDati, which
' begins a transaction, creates or opens the articoli record in TaInte, and binds the movement and
' payment grids and recordsets to its Articolo value. NuovoDoc is shared state that the tab-switch
' handlers read later: they validate the account fields before TabDati1 is left, and they build
' movements when TabDati3 is shown. Picking an invoice in GrigliaFatturedaPagare edits its
' existing payment row or adds a new one prefilled with the amount still to pay.
Partial Public Class RegistrazioniPagSenzaScad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rejects registers whose tipo is 04, 08, 08A or AV by clearing the field and returning focus.
    ''' Any other tipo sets AP and the filter string, then refreshes the searches and the caption of
    ''' the cash or bank account.
    ''' </summary>
    Private Sub RivaY_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles RivaY.Trovato
        TipoRiva = db.RicTabN("registriIva", "tipo", "cod", RivaY.Value)
        If TipoRiva = "04" Or TipoRiva = "08" Or TipoRiva = "08A" Or TipoRiva = "AV" Then
            MsgBlu(RivaY, "Registro iva non consentito", Me)
            RivaY.Value = ""
            RivaY.Focus()
            Exit Sub
        End If

        ' Types 03 and 05 give AP = "P" and every other type gives "A". For example, register X of
        ' type 05 yields RegPagAPriva "RegPagFatPriva=X".
        If TipoRiva = "03" Or TipoRiva = "05" Then
            AP = "P"
            RegPagAPriva = "RegPagFat" & AP & "riva=" & RivaY.Value
        Else
            AP = "A"
            RegPagAPriva = "RegPagFat" & AP & "riva=" & RivaY.Value
        End If

        ' Must run after RegPagAPriva is set, because both search record sources embed it.
        SettaRecordSourceNProtX()
        ' The CFP column of the register picks the caption. A value other than C, F or P leaves
        ' the previous caption in place.
        If db.RicTabN("RegistriIva", "CFP", "Cod", RivaY.Value) = "C" Then
            ContoCassaBanca.zCaption = "Conto cassa o banca (dare)"
        End If
        If db.RicTabN("RegistriIva", "CFP", "Cod", RivaY.Value) = "F" Then
            ContoCassaBanca.zCaption = "Conto cassa o banca (avere)"
        End If
        If db.RicTabN("RegistriIva", "CFP", "Cod", RivaY.Value) = "P" Then
            ContoCassaBanca.zCaption = "Conto cassa o banca (xxxx)"
        End If


    End Sub
    Private Sub RIvaX_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles RIvaX.Trovato
        If RIvaX.Value = "" Then

        End If

    End Sub

    Private Sub SettaRecordSourceNProtX()
        ' Returns without touching any field while NonFareTrovatoNelFormLoad is True.
        If NonFareTrovatoNelFormLoad Then Exit Sub

        ' Clears the current selection before the filters change, so a protocol or registration
        ' picked under another register or year is not left on screen.
        NprotEst.Value = ""
        NprotX.Value = ""
        ArticoloX.Value = ""
        LabelDescrArt.zText = ""
        NprotX.zTitolo = "Ricerca registrazioni pagamento per N.protocollo del registro iva " & RivaY.Value
        ' Both searches share the same zArticoliNonIva filter on register RIvaX, year AnnoX and
        ' the TipoArtCorrelato value built in RivaY_Trovato. Only their titles differ.
        NprotX.zRecordSource = "select * from zArticoliNonIva" & _
                                            " where " & Ge.Cw("riva", "=", RIvaX.Value) & " and " & Ge.Cw("anno", "=", AnnoX.Value) & " and " & _
                                                       Ge.Cw("TipoArtCorrelato", "=", RegPagAPriva)
        ArticoloX.zTitolo = "Ricerca registrazioni pagamento per N.registrazione"
        ArticoloX.zRecordSource = "select * from zArticoliNonIva" & _
                                            " where " & Ge.Cw("riva", "=", RIvaX.Value) & " and " & Ge.Cw("anno", "=", AnnoX.Value) & " and " & _
                                                       Ge.Cw("TipoArtCorrelato", "=", RegPagAPriva)

        ' Called last, once both record sources carry the new filter.
        UltimaRegistrazione(RIvaX.Value, "", AnnoX.Value, RegPagAPriva, ArticoloX.Value, NprotX.Value, NprotEst.Value, db)

    End Sub


    ''' <summary>
    ''' Typing in NprotEst clears the registration, protocol and description, then calls
    ''' NprotEstzKeyUp1 with the same register, year and filter the searches use.
    ''' </summary>
    Private Sub NprotEst_zKeyUp1(ByVal sender As Object, ByVal e As System.EventArgs) Handles NprotEst.zKeyUp
        ArticoloX.Value = ""
        NprotX.Value = ""
        LabelDescrArt.zText = ""

        NprotEstzKeyUp1(RIvaX.Value, "", AnnoX.Value, NprotEst.Value, RegPagAPriva, ArticoloX.Value, NprotX.Value, LabelDescrArt.zText, db)
    End Sub

    Private Sub NprotEst_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles NprotEst.zLeave
        ' Leaving NprotEst with no registration selected (ArticoloX equal to 0) blanks the typed
        ' value.
        If ArticoloX.Value = 0 Then NprotEst.Value = ""
    End Sub
    Private Sub NprotX_zIDgriglia(ByVal ID As Long) Handles NprotX.zIDgriglia
        ' A grid pick in NprotX passes the chosen ID, together with the ArticoloX, NprotX and
        ' NprotEst values, to NprotXzIDgriglia.
        NprotXzIDgriglia(ID, ArticoloX.Value, NprotX.Value, NprotEst.Value, db)

    End Sub

    Private Sub NprotX_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles NprotX.Trovato

    End Sub

    Private Sub ArticoloX_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles ArticoloX.Trovato


        ' Hands the found registration, year, register, protocol fields and description label to
        ' ArticoloXTrovato.
        ArticoloXTrovato(ID, ArticoloX.Value, AnnoX.Value, "", RIvaX.Value, "", NprotX.Value, NprotEst.Value, LabelDescrArt.zText, db)

    End Sub

    Private Sub PNuovo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PNuovo.Click
        Dim MenFatt As String = ""
        ' Any message from SegnalaOltre100Articoli is shown first. Creation stops only when the
        ' call returns True.
        Dim Oltre100 As Boolean = SegnalaOltre100Articoli(db, Me.Name, GeneralCls.GeneralCls.TipiLic.professional, "", "", False, MenFatt)
        If MenFatt <> "" Then MsgBox(MenFatt, MsgBoxStyle.Information)
        If Oltre100 Then Exit Sub

        ' A register must be chosen, because SettaDati builds the caption, the AP-based defaults
        ' and CFPInte from RivaY.
        If RivaY.Value = "" Then MsgBox("selezionare un regisatro iva") : Exit Sub

        NuovoDoc = True
        SettaDati()

    End Sub

    Private Sub PApri_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PApri.Click

        ' Refuses to open the registration when TestLockTabella reports its articoli row for this
        ' year as locked.
        If db.TestLockTabella("Select * from articoli where " & _
             Ge.Cw("Articolo", "=", ArticoloX.Value) & " and " & Ge.Cw("anno", AnnoX.Value)) Then
            MsgBox("Registrazione già aperta da altro utente", MsgBoxStyle.Information)
            Exit Sub
        End If
        NuovoDoc = False

        SettaDati()

    End Sub

    ''' <summary>
    ''' Prepares the input pages for a new or existing registration according to NuovoDoc, which
    ''' callers set before calling.
    ''' </summary>
    Sub SettaDati()
        CFPInte.Value = ""
        ContoInte.Value = ""

        ' The transaction begins before any read. Each early exit in the existing-record branch
        ' rolls it back.
        db.TransactionBegin()

        If NuovoDoc Then   '########################  NUOVO DOCUMENTO

            ' The 1=0 condition opens an empty articoli recordset, which AddNew then appends to.
            TaInte.Open(db, "Select * from articoli where 1=0", False)
            TaInte.AddNew()
            TabInserimentoDati.zText = "NUOVA REGISTRAZIONE pagamento " & RivaY.Value & " " & db.RicTabN("RegistriIva", "descrizione", "cod", RivaY.Value) & " (NI)"

        Else        '################################### VECCHIO DOCUMENTO

            ' NprotX equal to 0 means no registration was chosen, so the form returns to
            ' VideataIniziale(2) and rolls back.
            If NprotX.Value = 0 Then MsgBox("Selezionare una registrazione") : VideataIniziale(2) : db.TransactionRollback() : Exit Sub

            TaInte.Open(db, "Select * from articoli where " & Ge.Cw("Articolo", "=", ArticoloX.Value), False)
            If TaInte.NoMatch Then MsgBox("La registrazione  non esiste") : TaInte.Dispose() : VideataIniziale(2) : db.TransactionRollback() : Exit Sub
            ' The loaded record must belong to register RIvaX. A mismatch is handled the same way
            ' as a missing record.
            If TaInte.Field("riva").Value <> RIvaX.Value Then MsgBox("Registro iva errato") : TaInte.Dispose() : VideataIniziale(2) : db.TransactionRollback() : Exit Sub

            TabInserimentoDati.zText = "MODIFICA REGISTRAZIONE pagamento  " & RivaY.Value & " " & db.RicTabN("RegistriIva", "descrizione", "cod", RivaY.Value) & " - NI N.prot. " & NprotX.Value.ToString


        End If

        ArcDoc1.Init(DbDitta.DirArcDoc, Ge, "RegistrazioniPagSenzaScad", 0, TaInte.Field("id").Value, ByteFattXmlNelDB, db)


        TabInserimentoDati.zEnabled = True
        TabControl1.SelectedPage = TabInserimentoDati
        TabControlInserimentoDati.SelectedPage = TabDati1

        ' CaricaDati runs before the grids are set up, and the queries below read Articolo from
        ' the TaInte record.
        TaInte.CaricaDati(Me)


        ' Movements and payments are both keyed by Articolo and ordered by posi. Each grid and its
        ' recordset (TaRigheMov, TaRighePag) are opened on the same rows.
        GrigliaRigheMov.ZRecordSource = "Select * From R_zRigheMovPerNonIva Where " & Ge.Cw("Articolo", "=", TaInte.Field("Articolo").Value)
        GrigliaRigheMov.ZTabTemp = "Movimenti"
        GrigliaRigheMov.ZOrderBy = "POSI"
        GrigliaRigheMov.McRefresh1()

        TaRigheMov.Open(db, "Select * from movimenti where " & Ge.Cw("Articolo", "=", TaInte.Field("Articolo").Value) & " order by posi", False)

        GrigliaRighePag.ZRecordSource = "select * from R_zPagamentiSenzaScad" & _
        " where " & Ge.Cw("articolo", "=", TaInte.Field("Articolo").Value)
        GrigliaRighePag.ZTabTemp = "Pagamenti"
        GrigliaRighePag.ZOrderBy = "Posi"
        GrigliaRighePag.McRefresh1()
        TaRighePag.Open(db, "select * from Pagamenti where " & Ge.Cw("Articolo", "=", TaInte.Field("Articolo").Value) & " order by posi", False)

        ' GrigliaRigheXXX shows the same payment rows as GrigliaRighePag and is made visible only
        ' for existing registrations.
        GrigliaRigheXXX.ZRecordSource = GrigliaRighePag.ZRecordSource
        GrigliaRigheXXX.McRefresh1()

        ' These account fields are reset on every call. For a new record, CausaleArt_Trovato fills
        ' them again from the causal.
        ContoCassaBanca.Value = ""
        ContoArrot.Value = ""
        ContoSpese.Value = ""
        ImportoSpese.Value = 0


            ' New registrations take defaults: DaScadAP from AP, CFPInte from the register's CFP,
            ' and the causal that ScadenzeAP links to AP.
            If NuovoDoc Then
                DaScadAP.Value = AP

                If db.RicTabN("RegistriIva", "CFP", "Cod", RivaY.Value) = "C" Then
                    CFPInte.Value = "C"
                End If
                If db.RicTabN("RegistriIva", "CFP", "Cod", RivaY.Value) = "F" Then
                    CFPInte.Value = "F"
                End If
                If db.RicTabN("RegistriIva", "CFP", "Cod", RivaY.Value) = "P" Then
                    CFPInte.Value = "P"
                End If
                CausaleArt.Value = db.RicTabN("ScadenzeAP", "causaleart", "cod", AP)


                Anno.Value = AnnoX.Value
                Riva.Value = RIvaX.Value
                ' The new Articolo is one above the value UltimoValore returns for articoli; for
                ' example, 1540 gives 1541.
                Articolo.Value = db.UltimoValore("articoli", "Articolo") + 1
                Dim NumProt As Integer = AssegnaNProt(AnnoX.Value, "", RIvaX.Value, db)
                NProt.Value = NumProt
                Data.Value = DataR
                DtDoc.Value = Data.Value

                Data.Focus()

                CheckRaggruppo.Visible = True
                CheckRaggruppo.Checked = True

                ' Automatic counter-entries are forced on and locked for new records, and forced
                ' off and locked for existing ones.
                ContropAutomatiche.Enabled = False
                ContropAutomatiche.Value = True

                FrameConti.Visible = True

                GrigliaRigheXXX.Visible = False
                LabelRegistrazioneNonNuova.Visible = False

                CFPInte.Visible = True
                ContoInte.Visible = True

                CausaleArt.Enabled = True
                GrigliaFatturedaPagare.Visible = True
                PNuovaRiga.Visible = False


            Else

                ' Existing registrations hide the grouping option, the accounts frame and the
                ' invoice grid, and show GrigliaRigheXXX with the not-new label instead.
                CheckRaggruppo.Visible = False

                ContropAutomatiche.Enabled = False
                ContropAutomatiche.Value = False

                FrameConti.Visible = False

                GrigliaRigheXXX.Visible = True
                LabelRegistrazioneNonNuova.Visible = True

                CFPInte.Visible = False
                ContoInte.Visible = False

                CausaleArt.Enabled = False
                GrigliaFatturedaPagare.Visible = False

                PNuovaRiga.Visible = False
                ' GiaStampSuGiornale receives the registration date, the year and the form title.
                GiaStampSuGiornale(CDate(Data.Value), AnnoX.Value, True, Me.Text, db)


                ' When VerifSeRicon returns True for the movement rows, confirming and deleting
                ' are disabled.
                If VerifSeRicon(TaRigheMov, db) Then
                    PConferma.Enabled = False
                    PElimina.Enabled = False
                End If

                PConferma.Focus()
            End If


            ' Both row edit frames start hidden, then Tot and TotPagamento run on the rows just
            ' opened.
            FrameRigaMov.Visible = False
            FrameRigaPagamento.Visible = False
        Tot()
        TotPagamento()
    End Sub


    ''' <summary>
    ''' Leaving TabDati1 on a new record requires an existing causal and a cash or bank account. It
    ''' also requires a spese account when ImportoSpese is non-zero and an arrotondamenti account
    ''' when TotArrot is non-zero. The first failure cancels the switch.
    ''' </summary>
    Private Sub TabControlInserimentoDati_BeforeSwitchPages(ByVal sender As Object, ByVal e As BrariZa.McTab.BeforeSwitchPagesEventArgs) Handles TabControlInserimentoDati.BeforeSwitchPages

        If UCase(TabControlInserimentoDati.SelectedPage.Name) = UCase("TABDATI1") Then


            If NuovoDoc Then
                If Not db.Esiste("causaliart", "cod", CausaleArt.Value) Then
                    MsgBlu(CausaleArt, "inserire causale contabile", Me)
                    e.Cancel = True
                    Exit Sub
                End If

                If Not EsisteConto("P", ContoCassaBanca, db, Me) Then
                    MsgBlu(ContoCassaBanca, "inserire conto (cassa, banca, ...)", Me)
                    e.Cancel = True
                    Exit Sub
                End If

                If ImportoSpese.Value <> 0 And Not EsisteConto("P", ContoSpese, db, Me) Then
                    MsgBlu(ContoSpese, "inserire conto spese", Me)
                    e.Cancel = True
                    Exit Sub
                End If

                If TotArrot.Value <> 0 Then
                    If Not EsisteConto("P", ContoArrot, db, Me) Then
                        MsgBlu(ContoArrot, "inserire conto arrotondamenti", Me)
                        e.Cancel = True
                        Exit Sub
                    End If
                End If

            End If

        End If

        ' Checked on every switch: a payment row still open for editing blocks leaving the page.
        If RigaAperta(FrameRigaPagamento, TaRighePag, "fattura selezionata aperta") Then
            e.Cancel = True
            Exit Sub
        End If
    End Sub

    Private Sub TabControlInserimentoDati_AfterSwitchPages(ByVal sender As Object, ByVal e As BrariZa.McTab.AfterSwitchPagesEventArgs) Handles TabControlInserimentoDati.AfterSwitchPages
        ' Showing TabDati3 on a new record builds movements from the selected invoices, grouped or
        ' ungrouped according to CheckRaggruppo. Existing records skip this step.
        If TabControlInserimentoDati.SelectedPage Is TabDati3 Then
            If NuovoDoc Then

                If CheckRaggruppo.Checked = False Then
                    CreaMovimentiDaScadenzeSelezionateSenzaRaggrupp(False)
                Else
                    CreaMovimentiDaScadenzeSelezionateConRaggrupp(False)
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
        ' Choosing a causal overwrites the three accounts and ImportoSpese with the causal's
        ' values.
        ContoCassaBanca.Value = db.RicTabN("causaliart", "contocassabanca", "cod", CausaleArt.Value)
        ContoArrot.Value = db.RicTabN("causaliart", "contoarrot", "cod", CausaleArt.Value)
        ContoSpese.Value = db.RicTabN("causaliart", "contospese", "cod", CausaleArt.Value)
        ImportoSpese.Value = db.RicTabN("causaliart", "importospese", "cod", CausaleArt.Value)
    End Sub

    Private Sub Data_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Data.Leave
        ' For new records, the document date follows the registration date.
        If NuovoDoc Then DtDoc.Value = Data.Value
    End Sub
    Private Sub CFPInte_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles CFPInte.Trovato
        ' CFPTrovato updates ContoInte for the new party type, then the invoice grid is rebuilt.
        ' The ContoInte handlers also rebuild it, including when the conto is cleared.
        CFPTrovato(CFPInte.Value, ContoInte)
        SettaRecordSourceGrigliaFatturedaPagare()
    End Sub
    Private Sub ContoInte_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles ContoInte.Trovato
        SettaRecordSourceGrigliaFatturedaPagare()
    End Sub
    Private Sub ContoInte_zInBianco() Handles ContoInte.zInBianco
        SettaRecordSourceGrigliaFatturedaPagare()
    End Sub

    ''' <summary>
    ''' Lists unpaid invoices (SALDO false or null) for the chosen CFP and register. The conto is
    ''' added to the filter only when one is entered, and a lower date bound only when
    ''' DtInizioRegimeDiCassa differs from Ge.Dt010180().
    ''' </summary>
    Private Sub SettaRecordSourceGrigliaFatturedaPagare()
        Dim rec As String = ""
        rec = "Select * from R_zFatturePerRegPagSenzaScad WHERE "
        rec = rec & Ge.Cw("CFP", "=", CFPInte.Value)
        If ContoInte.Value <> "" Then rec = rec & " And " & Ge.Cw("CONTO", "=", ContoInte.Value)
        rec = rec & " And " & Ge.Cw("Riva", "=", RivaY.Value) & _
                    " AND (" & Ge.Cw("SALDO", "=", False) & " or SALDO is null)"
        If DtInizioRegimeDiCassa <> Ge.Dt010180() Then rec = rec & " And " & Ge.Cw("Dt", ">=", DtInizioRegimeDiCassa)
        GrigliaFatturedaPagare.ZRecordSource = rec
        GrigliaFatturedaPagare.ZOrderBy = "nprot"
        GrigliaFatturedaPagare.McRefresh1()
    End Sub

    ''' <summary>
    ''' Opens or adds a payment row for the invoice with the given id. Nothing happens while another
    ''' payment row is open.
    ''' </summary>
    Private Sub GrigliaFatturedaPagare_Trovato(ByVal ID As Long) Handles GrigliaFatturedaPagare.Trovato
        Dim Tab As New MdbSQL.Recordset

        If RigaAperta(FrameRigaPagamento, TaRighePag, "fattura selezionata aperta") Then
            Exit Sub
        End If



        Tab.Open(db, "Select * from Articoli where " & _
                     Ge.Cw("id", "=", ID), False)

        'controllo se non ho già inserito quella fattura
        TaRighePag.Find("ArticoloFattPagata", Tab.Field("Articolo").Value)

        ' The Find above positions TaRighePag on an existing payment for this invoice, and NoMatch
        ' decides below whether to add or edit. A note with NotaVar "1" flips the sign, so a total
        ' of 200.00 becomes -200.00.
        Dim Segno As Integer = 1
        If Tab.Field("NotaVar").Value = "1" Then
            MsgBox("Attenzione: si tratta di nota di variazione in diminuzione", MsgBoxStyle.Information)
            Segno = -1
        End If

        Dim TotDaPagare As Decimal
        TotDaPagare = 0

        Dim T1 As New MdbSQL.Recordset
        T1.Open(db, "Select * from Articoli where " & _
                Ge.Cw("Articolo", "=", Tab.Field("Articolo").Value), False)
        ' TotDaPagare is read again by Articolo. If the record is missing, the method shows a
        ' message and stops.
        If Not T1.NoMatch Then
            TotDaPagare = T1.Field("TotDaPagare").Value
        Else
            MsgBox("Non trovo la registrazione " & Tab.Field("Articolo").Value.ToString, _
            MsgBoxStyle.Exclamation)
            T1.Dispose()
            Exit Sub
        End If
        TotDaPagare = TotDaPagare * Segno


        T1.Dispose()

        ' The previously paid amount is subtracted from the signed total to get the residual.
        Dim PagatoPrecedente As Decimal = LeggePagatoPrecedente(Tab.Field("Articolo").Value)


        ' With no existing row, a new one gets Posi equal to the highest Posi for this
        ' registration plus 10 (30 gives 40). ImportoPagato defaults to the residual; for example,
        ' 500 minus 200 already paid gives 300.
        If TaRighePag.NoMatch Then

            NuovaRigaPagamento = True

            FrameRigaPagamento.zCaption = "nuovo pagamento"

            TaRighePag.AddNew()
            TaRighePag.CaricaDati(Me)
            'Posi = valore max + 10
            PosiPagamento.Value = db.UltimoValore("Pagamenti", "Posi", "Articolo", TaInte.Field("Articolo").Value) + 10
            ImportoPagato.Value = TotDaPagare - PagatoPrecedente
            ArticoloFattPagata.Value = Tab.Field("Articolo").Value
            nlScadenza.Value = 777777777

        Else

            ' An existing row keeps its stored ImportoPagato. Only the reference Importo below is
            ' recomputed.
            NuovaRigaPagamento = False

            FrameRigaPagamento.zCaption = "modifica pagamento"
            TaRighePag.CaricaDati(Me)

        End If

        ' Importo shows the signed residual for both new and existing rows.
        Importo.Value = TotDaPagare - PagatoPrecedente

        Dim desc As String = db.RicTabN("anagrafiche", "descrizione1", "cfp", Tab.Field("cfp").Value, "cod", Tab.Field("conto").Value)
        Nomey.Text = Tab.Field("Conto").Value & " " & desc
        Descrizioney.Text = Tab.Field("descrizione").Value
        ArticoloFattPagata.Value = Tab.Field("Articolo").Value
        Tab.Dispose()

        FrameRigaPagamento.Visible = True
        ' Focus goes to the amount for a new row and to the confirm button for an existing one.
        If NuovaRigaPagamento Then
            ImportoPagato.Focus()
        Else
            PConfermaRigaPagamento.Focus()
        End If

    End Sub


End Class
