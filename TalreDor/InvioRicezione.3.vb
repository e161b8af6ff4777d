' Drives the form for sending and receiving electronic invoices: on load it opens the company
' database, checks the licences, reads the partner and other settings from the INI store, and
' shows either the home tab or, when DaRegistrazioniIva reads SI, only the received-invoices tab.
' Switching tabs rebinds each grid to the shared db and reloads it. Invoices to send are listed by
' a query built from year, document type, start date and XML state. The user marks rows with an X
' in Articoli.Selezionato, and the manual-send action puts the marked rows that pass
' VerifichePreInvio into state 9999 and saves a report. SelnoraOperazioneBloccata and
' SelnoraAttesaCaricaPagMin slow down partner calls with forced waits that keep the window pumping
' messages.
Imports System.IO
Imports System.Web.Script.Serialization

Partial Public Class InvioRicezione
    Inherits System.Windows.Forms.Form

    Friend WithEvents LeggoRicevuteConsegnaUnipolDaDirLocale As System.Windows.Forms.CheckBox

#Region "Parametri Selnora"
#End Region

#Region "Limiti Selnora: coda clic e pagine"
#End Region

    ''' <summary>
    ''' Returns True when the operation must be skipped: the limit for tipoLimite is reached, so
    ''' after a forced wait and a modal dialog the caller should not go on. Returns False when the
    ''' partner is not 2, when there is no limit, or when the limit is not reached. It reads the INI
    ''' store through db, so the database must already be open.
    ''' </summary>
    Private Function SelnoraOperazioneBloccata(ByVal tipoLimite As String) As Boolean
        ' Only partner 2 is subject to these limits; for every other partner the operation is
        ' never blocked.
        If PartnerScelto <> 2 Then Return False

        LeggiSelnoraLimiti()

        ' The VAT number keys the limit lookup. Any read error leaves it empty, and appending ""
        ' turns a Nothing result into an empty string before Trim and ToUpper.
        Dim piva As String = ""
        Try
            piva = (Ge.ReadINIfile(db, "DatiDitta", "piva", "") & "").Trim().ToUpper
        Catch
        End Try

        Dim numLimite As Integer = GetSelnoraLimite(tipoLimite, piva)

        ' A limit of -1 means no limit for this VAT number and type, so nothing is counted or
        ' checked.
        If numLimite = -1 Then
            Return False
        End If

        Dim limitiSuperati As Boolean = False
        ' A limit of 0 blocks every call outright. Any other value is checked against the click
        ' queue when tipoLimite is "CLIC" in any case, and against the page queue otherwise.
        If numLimite = 0 Then
            limitiSuperati = True
        Else
            limitiSuperati = SelnoraLimiteSuperato(If(tipoLimite.ToUpper() = "CLIC", _selnoraQueueClic, _selnoraQueuePagine), numLimite)
        End If

        If limitiSuperati Then
            ' Uses the configured texts when they are not empty and falls back to the built-in
            ' Italian texts, so an empty setting still shows a full message.
            Dim msg As String = If(_selnoraLimitiMsg <> "", _selnoraLimitiMsg, "Timeout di connessione al server Selnora." & vbCrLf & vbCrLf & "Il server Selnora non risponde nei tempi previsti. L'operazione non e' stata completata." & vbCrLf & vbCrLf & "Riprovare tra qualche secondo. Se il problema persiste contattare il supporto TalreDor.")
            ' The cursor is saved before the wait so the Finally block can restore it and hide the
            ' progress label even if the wait loop throws.
            Dim cursoreOriginale As Cursor = Me.Cursor
            LabelAvanzamentoFatRic.Text = If(_selnoraAttesaMsg <> "", _selnoraAttesaMsg, "Chiamata a server Selnora in corso: elaborazione richiesta: attendere...")
            LabelAvanzamentoFatRic.Visible = True
            LabelAvanzamentoFatRic.Refresh()
            Me.Cursor = Cursors.WaitCursor
            Try
                Dim tForzaAttesa As DateTime = DateTime.Now
                ' This loop pumps messages and sleeps in 50 ms steps, so the form keeps repainting
                ' during the forced wait and the wait can run up to about 50 ms past
                ' _selnoraAttesaMs. For example, 3000 ms takes about 60 passes.
                Do While (DateTime.Now - tForzaAttesa).TotalMilliseconds < _selnoraAttesaMs
                    Application.DoEvents()
                    System.Threading.Thread.Sleep(50)
                Loop
            Finally
                LabelAvanzamentoFatRic.Visible = False
                Me.Cursor = cursoreOriginale
            End Try
            ' The dialog is shown only after the forced wait has ended. It receives all the
            ' configured texts, and Using disposes it once it is closed. The True that follows
            ' tells the caller to stop.
            Using frm As New FrmSelnoraTimeout(msg, _selnoraCodiceSdi, _selnoraSdiIntest, _selnoraPromoTitolo, _selnoraPromoTesto, _selnoraFormTitolo, _selnoraHeaderIntest, _selnoraHeaderTitolo, _selnoraPulsanteOk)
                frm.ShowDialog()
            End Using
            Return True
        End If

        Return False
    End Function

    ''' <summary>
    ''' Pads a page load so it lasts at least _selnoraCaricaPagMs. For example, with 2000 ms and 600
    ''' ms already elapsed, it waits about 1400 more. A value of zero or less disables the padding,
    ''' and a load that is already slower than the minimum is not delayed.
    ''' </summary>
    Private Shared Sub SelnoraAttesaCaricaPagMin(ByVal tStart As DateTime)
        If _selnoraCaricaPagMs <= 0 Then Return
        ' CInt rounds the elapsed time to whole milliseconds, and the loop below uses the same 50
        ' ms pump-and-sleep steps as the wait in SelnoraOperazioneBloccata.
        Dim trascorso As Integer = CInt((DateTime.Now - tStart).TotalMilliseconds)
        If trascorso < _selnoraCaricaPagMs Then
            Dim restante As Integer = _selnoraCaricaPagMs - trascorso
            Dim tAttesa As DateTime = DateTime.Now
            Do While (DateTime.Now - tAttesa).TotalMilliseconds < restante
                Application.DoEvents()
                System.Threading.Thread.Sleep(50)
            Loop
        End If
    End Sub

    ''' <summary>
    ''' Sets UsoAmbienteDiTest directly from Ge.DaNoi, so the test environment is used exactly when
    ''' that check is true.
    ''' </summary>
    Private Sub Ambiente()
        If Ge.DaNoi Then
            UsoAmbienteDiTest = True
        Else
            UsoAmbienteDiTest = False
        End If
    End Sub

    ''' <summary>
    ''' The order matters: db.Open must come before the INI reads, the limit reset and the service
    ''' check that use db. PartnerScelto is read only after that, and the tab layout chosen below
    ''' depends on it.
    ''' </summary>
    Private Sub InvioRicezione_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        TryRefreshHubSdiApiKeyFromRemote()
        Ambiente()
        InfoLicN1.Visible = False
        ' The trial and licence notice appears only when none of the three electronic-invoice
        ' issuing licences is valid. Any one of them hides it.
        If Not Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.FattElettron_Emissione_1_2_3_4_pa) And Not Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.FattElettron_Emissione_da5a30_PA) And Not Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.FattElettron_Emissione_Oltre30_PA) Then
            InfoLicN1.zText = "Con il programma shareware (in prova) sono disponibili tutte le funzioni"
            InfoLicN1.zText = InfoLicN1.zText & vbCrLf & "con alcune limitazioni, ad esempio si può inserire un numero limitato "
            InfoLicN1.zText = InfoLicN1.zText & vbCrLf & "di documenti, scritture contabili, fatture ecc.."
            Dim msg As String = "Per utilizzare la funzione " & Me.Text
            msg = msg & vbCrLf & "occorre l'attivazione di almeno una partita iva al servizio"
            msg = msg & vbCrLf & "e la licenza opzionale 'B4 FattureXml'"
            msg = msg & vbCrLf & "abbinata ai pacchetti 'Standard' o 'Silver' o 'Gold'"
            msg = msg & vbCrLf & "oppure il pacchetto 'FULL'"

            InfoLicN1.zText = InfoLicN1.zText & vbCrLf & msg
            InfoLicN1.Visible = True
        End If

        ' Page index 4 is disabled here in every case, and again in the SI branch below.
        McTab1.zPages(4).zEnabled = False
        McTabFattureRicevuteOld.Enabled = False


        FunzioniComuni.FormImpostazioniAperto = Me.Text

        McHelp1.zCaption = "clicca qui per istruzioni su " & Me.Text

        db.Open(EN, DbDitta.StrConn, Start, Me, Nothing, False, False)

        Ge.SettaDbSuTuttiGliRt(Me, db)

        LabelInRosso.Text = ""

        ' Runs after db.Open because it may read settings. This lets the throttling state used by
        ' SelnoraOperazioneBloccata start from values refreshed by the server.
        LeggiSelnoraLimitiResetDaServer()

        VerifSeServizioAttivo(pRefreshFattureInviate.Text, False)


        LabelPivaDitta2.Text = "Partita Iva " & Ge.ReadINIfile(db, "DatiDitta", "piva", "")

        LabelTempo.Text = ""

        RighePerPagina.Value = 20
        ' Val of an empty or missing setting gives 0, so the automatic refresh of sent invoices
        ' stays on unless the INI holds a non-zero value.
        NoRefreshFattureInviateAutomatico.Value = Val(Ge.ReadINIfile(db, "RegFatture", "NoRefreshFattureInviateAutomatico", ""))

        ' These diagnostic controls stay visible only when Ge.DaNoi is true. For everyone else,
        ' the page-size field is also locked at 20.
        If Not Ge.DaNoi() Then
            DaNoiCkAncheInStato1000.Visible = False
            pDanoiPulisci.Visible = False
            RighePerPagina.Enabled = False
            LeggiSubitoXml.Visible = False
            pLeggeSuSelnoraFattureEmesse.Visible = False
            LeggoRicevuteConsegnaWeldefenDaDirLocale.Visible = False
        End If

        PartnerScelto = Val(Ge.ReadINIfile(db, "DatiDitta", "Partner", ""))

        MostraPanelSelnoraWinCoge()
        ' With DaRegistrazioniIva set to "SI", pages 0, 1, 2 and 4 are disabled and the
        ' received-invoices grid is loaded at once from page 1. For the hub partner, the filter is
        ' set with True first.
        If DaRegistrazioniIva.Text <> "SI" Then
            McTab1.SelectedPage = McTabHome
            Label6.Text = "per visualizzare le fatture doppio click sulla griglia sotto"
        Else
            McTab1.zPages(0).zEnabled = False
            McTab1.zPages(1).zEnabled = False
            McTab1.zPages(2).zEnabled = False
            McTab1.zPages(4).zEnabled = False
            McTab1.SelectedPage = McTabFattureRicevute

            pIndietro3.Visible = False


            GridTmpFatXmlRic.Db = db
            RighePerPagina.Value = 20
            If PartnerScelto = FunzioniComuni.PartnerSdi.HubSdiApi Then
                ImpostaFiltroFattureRicevuteSdi(True)
            End If
            RefreschFatXmlRic(1)

            Label6.Text = "per importare una fattura selezionarla con doppio click nella griglia sotto"
        End If

        SoloIdPaese.Text = "IT"
        SoloPiva.Text = ""

        If PartnerScelto = FunzioniComuni.PartnerSdi.Unipol Then
            pCartellaCommercialista.Visible = True
        End If

        ' Any non-zero value turns this on. GrFatDainviare_Trovato then checks the XML in the
        ' ByteFattXml table instead of in the active-invoices folder.
        ByteFattXmlNelDB = Not Val(Ge.ReadINIfile(db, "Varie", "ByteFattXmlNelDB", "")) = 0

    End Sub

    ''' <summary>
    ''' Closes the database and resets the shared flags and caches. Setting DaRegistrazioniIva back
    ''' to "NO" means a later load starts in the normal home-tab mode unless the caller sets "SI"
    ''' again.
    ''' </summary>
    Private Sub InvioRicezione_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        db.mClose()
        FunzioniComuni.FormImpostazioniAperto = ""
        DaRegistrazioniIva.Text = "NO"
        _ncCacheValid = False
        _goToLastPageAfterScan = False
    End Sub

    Private Sub McTab1_BeforeSwitchPages(sender As Object, e As BrariZa.McTab.BeforeSwitchPagesEventArgs) Handles McTab1.BeforeSwitchPages

    End Sub

    ''' <summary>
    ''' Each tab reloads its own grid when shown. The year fields default to the row of the anni
    ''' table whose predef is -1. The sent-invoices refresh runs only while
    ''' NoRefreshFattureInviateAutomatico is off.
    ''' </summary>
    Private Sub McTab1_AfterSwitchPages(sender As Object, e As BrariZa.McTab.AfterSwitchPagesEventArgs) Handles McTab1.AfterSwitchPages
        If McTab1.SelectedPage Is McTabFattureDaInviare Then
            GrFatDainviare.Db = db

            AnnoX.Value = db.RicTabN("anni", "anno", "predef", -1)
            SettaRecordSourceGrFatDaInviare()

        End If

        If McTab1.SelectedPage Is McTabFattureInviate Then
            Anno.Value = db.RicTabN("anni", "anno", "predef", -1)
            If NoRefreshFattureInviateAutomatico.Value = False Then
                pRefreshFattureInviate_Click(Nothing, Nothing)
            End If
        End If

        If McTab1.SelectedPage Is McTabFattureRicevute Then
            GridTmpFatXmlRic.Db = db
            RighePerPagina.Value = 20
            If PartnerScelto = FunzioniComuni.PartnerSdi.HubSdiApi Then
                ' The hub filter is set with True only when the form is in DaRegistrazioniIva "SI"
                ' mode, and with False on a normal visit to the tab.
                ImpostaFiltroFattureRicevuteSdi(DaRegistrazioniIva.Text = "SI")
            End If
            RefreschFatXmlRic(1)
        End If

        If McTab1.SelectedPage Is McTabFattureRicevuteOld Then
            GrFatRicOld.Db = db
            SettaRecordSourceGrigliaFatRicevuteOld()

            Dim temp As String = Ge.ReadINIfile(db, "DatiDitta", "DtUltimoScarico", "")
            If temp <> "" Then
                ' A missing DtUltimoScarico setting falls back to Ge.Dt010180 instead of leaving
                ' the date field unset.
                DtUltimoScarico.Value = CommonExtend.ToDateTime(temp)
            Else
                DtUltimoScarico.Value = Ge.Dt010180
            End If
        End If

    End Sub

    Private Sub LabelMultiLineInfoFatXml_McClick() Handles LabelMultiLineInfoFatXml.McClick
        GeneralCls.GeneralCls.VisitaUrl("https://www.vendor-site.example/Prezzi")
    End Sub


    Private Sub pFattureDaInviare_Click(sender As System.Object, e As System.EventArgs) Handles pFattureDaInviare.Click
        McTab1.SelectedPage = McTabFattureDaInviare
        ' The tab handler is called directly with Nothing arguments, which it never reads. This
        ' makes the grid reload after the page change.
        McTab1_AfterSwitchPages(Nothing, Nothing)
    End Sub

    Private Sub pFattureInviate_Click(sender As System.Object, e As System.EventArgs) Handles pFattureInviate.Click
        McTab1.SelectedPage = McTabFattureInviate
        McTab1_AfterSwitchPages(Nothing, Nothing)
    End Sub

    Private Sub pFattureRicevute_Click(sender As System.Object, e As System.EventArgs) Handles pFattureRicevute.Click
        McTab1.SelectedPage = McTabFattureRicevute
        ' The received-invoices tab is reloaded through the first-page handler, not through
        ' McTab1_AfterSwitchPages.
        PrimaPag_Click(Nothing, Nothing)
    End Sub

    Private Sub pPortaleWeb_Click(sender As System.Object, e As System.EventArgs) Handles pPortaleWeb.Click
        ApriPortalePartner()
    End Sub

    ''' <summary>Apre il portale web del partner in base al servizio scelto (Selnora / Wincoge Hub).</summary>
    Private Sub ApriPortalePartner()
        ' Partner 2 opens the Selnora portal and partner 10 opens the hub portal. Any other value
        ' gets a message instead.
        If PartnerScelto = FunzioniComuni.PartnerSdi.SelnoraFE Then
            GeneralCls.GeneralCls.VisitaUrl("https://fatturazioneelettronica.selnora.it/#login")
        ElseIf PartnerScelto = FunzioniComuni.PartnerSdi.HubSdiApi Then
            GeneralCls.GeneralCls.VisitaUrl("https://hub.vendor-hub.example/login.html")
        Else
            MsgBox("Nelle impostazioni non è inserito un tipo di servizio o piattaforma valida", MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub pOrdina_Click(sender As System.Object, e As System.EventArgs) Handles pOrdina.Click
        GeneralCls.GeneralCls.VisitaUrl("https://vendor-site.example/Acquista/Acquista.aspx")
    End Sub

    Private Sub pImpostazioni_Click(sender As System.Object, e As System.EventArgs) Handles pImpostazioni.Click
        ' Close runs FormClosing first, so db is already closed when the settings menu item is
        ' triggered on Start.
        Close()
        Start.IvaMensileOTrimestraleToolStripMenuItem.PerformClick()
    End Sub


    Private Sub pIndietro1_Click(sender As System.Object, e As System.EventArgs) Handles pIndietro1.Click
        McTab1.SelectedPage = McTabHome
    End Sub


    Private Sub AnnoX_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles AnnoX.Trovato
        ' Clears every X mark in Articoli before the new filter is applied, so marks made under
        ' the old year do not stay on rows the new query hides from the manual-send pass.
        db.Execute("Update Articoli set selezionato='' where selezionato='X'", True)
        SettaRecordSourceGrFatDaInviare()
    End Sub

    Private Sub TipoDocX_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles TipoDocX.Trovato
        db.Execute("Update Articoli set selezionato='' where selezionato='X'", True)
        SettaRecordSourceGrFatDaInviare()
    End Sub

    Private Sub pRefreshFattureDaInviare_Click(sender As System.Object, e As System.EventArgs) Handles pRefreshFattureDaInviare.Click
        SettaRecordSourceGrFatDaInviare()
    End Sub

    ''' <summary>
    ''' Builds the to-send query. The year and the start-of-service date are always filtered, and
    ''' the document type only when it is not empty. Only XML state "0000" or empty is listed. For
    ''' example, with an empty type and year 2023, only the anno, dtdoc and statoxml clauses are
    ''' added.
    ''' </summary>
    Private Sub SettaRecordSourceGrFatDaInviare()

        Me.Cursor = Cursors.WaitCursor

        Dim sQry As String = "Select * from zFattureDaInviare where 1=1 "

        If TipoDocX.Value <> "" Then
            sQry = sQry & " And " & Ge.Cw("tipodoc", "=", TipoDocX.Value)
        End If
        sQry = sQry & " And " & Ge.Cw("anno", "=", AnnoX.Value)
        sQry = sQry & " And " & Ge.Cw("dtdoc", ">=", DtPartenzaServizio.Value)

        sQry = sQry & " And (" & Ge.Cw("statoxml", "=", "0000") & " Or  " & Ge.Cw("statoxml", "=", "") & ")"


        GrFatDainviare.ZRecordSource = sQry
        GrFatDainviare.McRefresh1(False)

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Toggles the mark on one clicked invoice after consistency checks. A file name without a
    ''' state, or a state without a file name, is an anomaly. For state "0000", the XML must exist
    ''' in ByteFattXml or in the company's active-invoices folder. When both are empty, the file has
    ''' not been generated yet.
    ''' </summary>
    Private Sub GrFatDainviare_Trovato(ID As Long) Handles GrFatDainviare.Trovato
        Dim Rec As New MdbSQL.Recordset

        Rec.Open(db, "Select * from Articoli where " & Ge.Cw("id", "=", ID), False, "", Nothing, False, False, Nothing, 30)
        If Rec.Field("NomeFileXml").Value = "" And Rec.Field("statoxml").Value <> "" Then
            MsgBox("anomalia 1")
            Rec.Dispose()
            Exit Sub
        End If

        If Rec.Field("NomeFileXml").Value <> "" And Rec.Field("statoxml").Value = "" Then
            MsgBox("anomalia 2")
            Rec.Dispose()
            Exit Sub
        End If

        If Rec.Field("NomeFileXml").Value <> "" And Rec.Field("statoxml").Value = "0000" Then
            If ByteFattXmlNelDB Then
                Dim Rec1 As New MdbSQL.Recordset

                Rec1.Open(db, "select * from ByteFattXml where " & Ge.Cw("articolo", "=", Rec.Field("Articolo").Value), False, "", Nothing, False, False, Nothing, 30)
                ' A missing ByteFattXml row only shows anomaly 3, and execution goes on to the
                ' later checks, while a missing file on disk stops at anomaly 4.
                If Rec1.NoMatch Then
                    MsgBox("anomalia 3")
                End If
                Rec1.Dispose()
            Else
                'verifica se esiste il relativo file nella cartella 
                If Not Ge.EsisteFile(Ge.CartFattElettrAttive(DbDitta.DirDittaCorrente) & "\" + Rec.Field("NomeFileXml").Value) Then
                    MsgBox("anomalia 4")
                    Rec.Dispose()
                    Exit Sub
                End If
            End If
        End If

        ' The earlier exits leave only two cases here: both fields filled or both empty. Both
        ' empty means no XML has been generated.
        If Rec.Field("NomeFileXml").Value = "" And Rec.Field("statoxml").Value = "" Then
            MsgBox("Il file da inviare non è stato ancora generato")
            Rec.Dispose()
            Exit Sub
        End If


        ' A row can be marked only in state "0000", or in any state when DaNoiCkAncheInStato1000
        ' is checked. VerificaSeEsistefileXml returns "" when the row passes and an error text
        ' otherwise.
        If Rec.Field("statoxml").Value = "0000" Or DaNoiCkAncheInStato1000.Checked = True Then
            Dim esito As String = VerificaSeEsistefileXml(Rec)

            If esito <> "" Then
                MsgBox(esito, MsgBoxStyle.Critical)
                Rec.Dispose()
                Exit Sub
            Else
                If Not Rec.NoMatch Then
                    ' Toggles between "X" and "". For example, clicking a marked row twice leaves
                    ' it unmarked again. AggiornaRiga then redraws only that row.
                    If Rec.Field("Selezionato").Value = "" Then
                        Rec.Field("Selezionato").Value = "X"
                    Else
                        Rec.Field("Selezionato").Value = ""
                    End If
                    Rec.Update()
                Else
                    MsgBox("GrFatDainviare_Trovato: NON TROVO ID " & ID.ToString)
                End If
            End If
        Else
            MsgBox("Questa fattura non può essere selezionata in quanto si trova in stato " & Rec.Field("statoxml").Value)
            Rec.Dispose()
            Exit Sub
        End If


        Rec.Dispose()

        GrFatDainviare.AggiornaRiga(ID)

    End Sub

    ''' <summary>
    ''' Applies the select-all checkbox to every row of the current grid query. When checked, it
    ''' marks only the rows whose state qualifies and that pass VerificaSeEsistefileXml, and shows
    ''' one error box per failing row. When unchecked, it clears the mark on every listed row.
    ''' </summary>
    Private Sub SelezionaFattDaInviareCheck_zChange(Valore As Object, ValorePrec As Object) Handles SelezionaFattDaInviareCheck.zChange
        Dim Rec As New MdbSQL.Recordset

        Rec.Open(db, GrFatDainviare.ZRecordSource, False, "", Nothing, False, False, Nothing, 30)

        Do While Not Rec.NoMatch

            If SelezionaFattDaInviareCheck.Value = True Then

                If Rec.Field("statoxml").Value = "0000" Or DaNoiCkAncheInStato1000.Checked = True Then
                    Dim esito As String = VerificaSeEsistefileXml(Rec)

                    If esito = "" Then
                        db.UpDtTabN("Articoli", "Selezionato", "X", "ID", Rec.Field("Id").Value)
                    Else
                        MsgBox(esito, MsgBoxStyle.Critical)
                    End If
                End If
            Else
                db.UpDtTabN("Articoli", "Selezionato", "", "ID", Rec.Field("Id").Value)
            End If
            Rec.MoveNext()
        Loop
        Rec.Dispose()

        SettaRecordSourceGrFatDaInviare()

    End Sub

    ''' <summary>
    ''' Puts every marked invoice in the current list into state 9999, walking the rows in nprot
    ''' order. Each one needs matching rows in FATTURE and Articoli, found by nreg, and must pass
    ''' VerifichePreInvio. The confirmation text changes with whether the service is active, and 6
    ''' is the Yes result of MsgBox.
    ''' </summary>
    Private Sub pInvioManuale_Click(sender As System.Object, e As System.EventArgs) Handles pInvioManuale.Click

        If VerifSeServizioAttivo(PInvio.Text, True) Then
            If MsgBox("Hai il servizio Selnora attivo che consente l'invio integrato!." & vbCrLf & "Sei sicuro di voler forzare stato 9999 = Invio Manuale", MsgBoxStyle.Question + MsgBoxStyle.YesNo) <> 6 Then
                Exit Sub
            End If
        Else
            If MsgBox("Se hai provveduto all'invio allo SDI dei file xml delle fatture elettroniche selezionate puoi procedere a passarle in stato 9999 = Invio Manuale" & vbCrLf & "Vuoi procedere", MsgBoxStyle.Question + MsgBoxStyle.YesNo) <> 6 Then
                Exit Sub
            End If
        End If


        LabelAvanzamentoFatDaInv.Text = "Chiamata a server Selnora in corso: aggiornamento stato 9999 = Invio Manuale: attendere..."
        LabelAvanzamentoFatDaInv.Visible = True
        LabelAvanzamentoFatDaInv.Refresh()

        Me.Cursor = Cursors.WaitCursor

        Dim FattSelezionate As Boolean = False
        Dim ReportTraccia As String = "Report aggiornamento stato 9999 = Invio Manuale " & DateAndTime.Now.ToString
        Dim msg1 As String = ""

        Dim RecUno As New MdbSQL.Recordset

        RecUno.Open(db, GrFatDainviare.ZRecordSource & " order by nprot", False, "", Nothing, False, False, Nothing, 30)


        Do While Not RecUno.NoMatch

            If RecUno.Field("selezionato").Value = "X" Then
                FattSelezionate = True


                ' FATTURE and Articoli are both looked up by articolo equal to the grid row's
                ' nreg. A missing row in either table is reported and that invoice is skipped.
                Dim sQry As String = "Select * from FATTURE where " & Ge.Cw("articolo", "=", RecUno.Field("nreg").Value)

                Dim RecFatt As MdbSQL.Recordset = New MdbSQL.Recordset

                msg1 = sQry

                RecFatt.Open(db, sQry, False, "", Nothing, False, False, Nothing, 30)

                If RecFatt.NoMatch Then
                    MsgBox("Tabella Fatture: Non trovo la registrazione " & RecUno.Field("nreg").Value.ToString)
                    RecFatt.Dispose()
                Else
                    Dim Rec As New MdbSQL.Recordset

                    msg1 = "select * from articoli where " & Ge.Cw("articolo", "=", RecUno.Field("nreg").Value)

                    Rec.Open(db, msg1, False, "", Nothing, False, False, Nothing, 30)

                    If Rec.NoMatch Then
                        MsgBox("Tabella Articoli: Non trovo la registrazione " & RecUno.Field("nreg").Value.ToString)
                        RecFatt.Dispose()
                        Rec.Dispose()
                    Else
                        If VerifichePreInvio(Rec, RecFatt, ReportTraccia) Then

                            ' Each invoice set to 9999 adds a report line with protocol number,
                            ' suffix, date and document reference, so the saved report lists
                            ' exactly the changed invoices.
                            Dim msg As String = "Fattura:N.prot." & Rec.Field("NProt").Value.ToString & Rec.Field("Est").Value & " " & Rec.Field("Dt").Value.date & " - " & N_e_DT_Doc3(Rec)
                            ReportTraccia = ReportTraccia & vbCrLf & vbCrLf & msg
                            Rec.Edit()
                            Rec.Field("StatoXml").Value = "9999"
                            Rec.Update()
                        End If

                        RecFatt.Dispose()
                        Rec.Dispose()
                    End If
                End If

            End If
            RecUno.MoveNext()
        Loop
        RecUno.Dispose()

        If FattSelezionate = False Then
            ReportTraccia = ReportTraccia & vbCrLf & "NESSUNA FATTURA SELEZIONATA"
        Else
            ' Clears the marks on the whole Articoli table, not just the listed rows, and only
            ' when at least one row was marked. Otherwise the report records that nothing was
            ' selected.
            db.Execute("Update Articoli set selezionato='' where selezionato='X'", True)
        End If
        SettaRecordSourceGrFatDaInviare()
        SettaRecordSourceGrFatInviate()
        SelezionaFattDaInviareCheck.Value = False
        LabelAvanzamentoFatDaInv.Visible = False
        ' The report is saved locally under InvioFattureXml and then passed to
        ' TracciaReportCliente with its own tag for the manual 9999 update.
        FunzioniComuni.SalvaReport(ReportTraccia, "InvioFattureXml", True)
        TracciaReportCliente("InvioFattureXml_Manuale9999", ReportTraccia)

        Me.Cursor = Cursors.Default

    End Sub


End Class
