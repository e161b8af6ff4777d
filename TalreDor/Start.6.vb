Imports CertificazioneUnica
Imports System.IO
Imports GeneralCls
Imports Selnora
Imports System.Xml
Imports System.Security.Permissions
Imports Extensions
Imports System.Web
Imports System.Web.UI

Partial Public Class Start
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared, so every Start instance writes through the one logger taken from Utility.LOGGERINIT;
    ''' Start_Closing uses it to record the exit.
    ''' </summary>
    Shared myLogger As Logger = Utility.LOGGERINIT.myLogger

    Friend WithEvents ImportazioneDaJalroRenVecchioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    Private Sub ToolStripMenuItem29_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem29.Click
        ' Many handlers in this class follow this one-call pattern: ApreForm gets the form to
        ' show, Me as owner and two True flags, and only the form passed changes.
        Call ApreForm(zVettori, Me, True, True)
    End Sub
    Private Sub ToolStripMenuItem30_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem30.Click
        Call ApreForm(zAspetto, Me, True, True)
    End Sub
    Private Sub ToolStripMenuItem31_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem31.Click
        Call ApreForm(zCauTrasp, Me, True, True)
    End Sub

    ''' <summary>
    ''' Builds an HTML nested-list copy of the main menu in the field T: one has-sub item for each
    ''' top-level entry, and SottoMenu fills its inner list. T is cleared first, so each run
    ''' replaces the previous text instead of appending to it. Each top-level item is read as a
    ''' ToolStripMenuItem, so the strip is expected to hold only menu items at its first level.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs)
        T = ""
        T += "<ul>"
        For Each Ma As ToolStripMenuItem In MenuStrip.Items
            ' Liv is reset to 1 for every top-level entry, so first-level children are always
            ' indented by 6 spaces, whatever depth the previous entry reached.
            Liv = 1
            T += vbCrLf & "<li class=" & Chr(34) & "has-sub" & Chr(34) & "><a href=" & Chr(34) & "#" & Chr(34) & ">"
            T += vbCrLf & Ma.Text & "</a>"
            T += "<ul>"
            Call SottoMenu(Ma)
            T += "</ul>"
            T += vbCrLf & "</li>"
            Dim Prova As String = Ma.Text
        Next
        T += "</ul>"
    End Sub
    ''' <summary>
    ''' Recursive walk that appends one li for each child menu item to T, indented by Liv*6 spaces;
    ''' Liv is shared with Button1_Click and must be 1 when the top level starts. Example: a top
    ''' entry with child "A", which has child "B", gives "A" at 6 spaces as a has-sub item opening
    ''' its own ul, then "B" at 12 spaces as a plain item, then the closing ul and the li of "A"
    ''' back at 6 spaces.
    ''' </summary>
    Sub SottoMenu(ByVal Ts As ToolStripMenuItem)
        ' X has no declared type, so DropDownItems and text on it are resolved late, at run time.
        For Each X In Ts.DropDownItems
            ' Exact type comparison: separators and other item types are skipped, and so is any
            ' class derived from ToolStripMenuItem, because GetType Is does not match subclasses.
            If X.GetType Is GetType(System.Windows.Forms.ToolStripMenuItem) Then
                ' s is kept in this iteration so the closing li lines up with its opening li,
                ' whatever the recursion appended in between.
                Dim s As String = New String(Chr(32), Liv * 6)
                T += vbCrLf & s
                If X.DropDownItems.count > 0 Then
                    T += "<li class=" & Chr(34) & "has-sub" & Chr(34) & "><a href=" & Chr(34) & "#" & Chr(34) & ">" + X.text & "</a>" & vbCrLf & "<ul>"
                Else
                    T += "<li><a href=" & Chr(34) & "#" & Chr(34) & ">" + X.text & "</a>" & vbCrLf
                End If
                If X.DropDownItems.count > 0 Then
                    ' Liv is raised only for the recursive call and lowered right after it, so
                    ' later siblings go back to this item's indent.
                    Liv = Liv + 1
                    Call SottoMenu(X)
                    Liv = Liv - 1
                End If
                ' The closing ul is written only when the has-sub branch above opened one, which
                ' keeps the tags balanced.
                If X.DropDownItems.count > 0 Then
                    T += "</ul>"
                End If
                T += vbCrLf & s + "</li>"
            End If
        Next
    End Sub

    Private Sub RegistrazionePagamentiConScaricoScadenzeEPartiteAperteToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles RegistrazionePagamentiConScaricoScadenzeEPartiteAperteToolStripMenuItem1.Click
        Call ApreForm(RegistrazioniPagSenzaScad, Me, True, True)
    End Sub

    Private Sub McHelp1_Load(sender As Object, e As EventArgs) Handles McHelp1.Load

    End Sub
    Private Sub ComunicazioneLiquidazioniPeriodicheIvaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ComunicazioneLiquidazioniPeriodicheIvaToolStripMenuItem.Click
        Call ApreForm(ComunicazPeriodicaIva, Me, True, True)
    End Sub
    Private Sub TrasmissioneDatiFattureToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TrasmissioneDatiFattureToolStripMenuItem.Click
        Call ApreForm(TrasmissioneDatiFatture, Me, True, True)
    End Sub

    Private Sub ImportazioneAnagraficheToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportazioneAnagraficheToolStripMenuItem.Click
        ' The check is given the text of ImportazioneDaWinCogeVecchioToolStripMenuItem, not this
        ' item's text; a True result stops the import form from opening.
        If VerifSeCiSonoAltriFormAperti(ImportazioneDaWinCogeVecchioToolStripMenuItem.Text) Then
            Exit Sub
        End If
        Call ApreForm(ImportazioniDaCsv, Me, True, True)
    End Sub

    Private Sub ElencoFatturePerAgenteECalcprovvigioniToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ElencoFatturePerAgenteECalcprovvigioniToolStripMenuItem.Click
        Call ApreForm(Provvigioni, Me, True, True)
    End Sub

    ''' <summary>
    ''' Records the exit before the main form goes away, then asks the logger to write at TraceAll;
    ''' e is left untouched, so nothing here cancels the close.
    ''' </summary>
    Private Sub Start_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        myLogger.Info("TalreDor: Uscita dal programma", "00999")
        myLogger.write(LoggerLevel.TraceAll)
    End Sub

    Private Sub DistintaRibaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DistintaRibaToolStripMenuItem.Click
        Call ApreForm(WinRiba, Me, True, True)
    End Sub

    Private Sub BancheToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BancheToolStripMenuItem.Click
        Call ApreForm(zBanche, Me, True, True)
    End Sub

    Private Sub AsdToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Menu_ServiziFatturazioneElettronica.Click

    End Sub

    Private Sub ToolStripMenuImpostazioniFattureElettroniche_Click(sender As Object, e As EventArgs)
    End Sub
    ''' <summary>
    ''' Two separate checks pair InvioRicezione with RegFatture and then with RegistrazioniIva; a
    ''' True from either returns early, so the form opens only when both return False.
    ''' </summary>
    Private Sub InvioRicezioneFattureElettronicheToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InvioRicezioneFattureElettronicheToolStripMenuItem.Click
        If VerifAperturaForm(InvioRicezione, RegFatture, True) = True Then
            Exit Sub
        End If
        If VerifAperturaForm(InvioRicezione, RegistrazioniIva, True) = True Then
            Exit Sub
        End If
        Call ApreForm(InvioRicezione, Me, True, True)
    End Sub
    Private Sub ImpostazioniToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImpostazioniToolStripMenuItem.Click
        ' The check is keyed on the text of IvaMensileOTrimestraleToolStripMenuItem rather than on
        ' this item; True stops the handler.
        If VerifSeCiSonoAltriFormAperti(IvaMensileOTrimestraleToolStripMenuItem.Text) Then
            Exit Sub
        End If
        Call ApreForm(ImpostazioniVarie, Me, True, True)
        ' Runs after ApreForm so the page change applies to the instance just opened; page 1 of
        ' McTab1 is selected on every use of this item.
        ImpostazioniVarie.McTab1.ActivatePage(1)
    End Sub

    Private Sub ReportMagazzinoOrdiniToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReportMagazzinoOrdiniToolStripMenuItem.Click

    End Sub

    Private Sub ZenvoBexToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ZenvoBexToolStripMenuItem.Click
        Call ApreForm(ZenvoBex, Me, True, True)
    End Sub

    Private Sub OrdiniSettimanaliToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub OrdiniSettimanaliECreazioneDDTToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OrdiniSettimanaliECreazioneDDTToolStripMenuItem.Click
        Call ApreForm(zOrdiniSettimanali, Me, True, True)
    End Sub

    ''' <summary>
    ''' Opens its own company-database connection only to read UtenteFunzioniPersonalizzate from
    ''' section DatiDitta, with an empty default. Only a value equal to the fixed code opens
    ''' EsportCSVmedic. An empty value or any other value shows the "Funzione non implementata"
    ''' message, and the connection is closed after either branch.
    ''' </summary>
    Private Sub EsportazioneSpeseMedicheToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EsportazioneSpeseMedicheToolStripMenuItem.Click
        Dim CmdSQLconnection As New MdbSQL.Mengine
        Dim Dbt As New MdbSQL.Mdb
        Dbt.Open(CmdSQLconnection, DbDitta.StrConn, Me, Me, Nothing, False, False)
        Dim TestoLetto As String = Ge.ReadINIfile(Dbt, "DatiDitta", "UtenteFunzioniPersonalizzate", "")
        If TestoLetto = "132428" Then
            Call ApreForm(EsportCSVmedic, Me, True, True)
        Else
            MsgBox("Funzione non implementata", MsgBoxStyle.Information)
        End If
        Dbt.mClose()
    End Sub

    Private Sub DettaglioRegistrazioniPerProdottoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DettaglioRegistrazioniPerProdottoToolStripMenuItem.Click
        Call ApreForm(MovimentiPerProdottoNoCS, Me, True, True)
    End Sub

    Private Sub EsportazioniFatturePersonalizzateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EsportazioniFatturePersonalizzateToolStripMenuItem.Click
        Call ApreForm(EsportaDocumenti, Me, True, True)
    End Sub

    Private Sub ReportPerCentroDiCostoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReportPerCentroDiCostoToolStripMenuItem.Click
        Call ApreForm(MovimentiPerCommessa, Me, True, True)
    End Sub

    Private Sub AnagraficaCentriDiCostoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AnagraficaCentriDiCostoToolStripMenuItem.Click
        Call ApreForm(zCommesse, Me, True, True)
    End Sub

    Private Sub CollegamentiIvaAnnualeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CollegamentiIvaAnnualeToolStripMenuItem.Click
        Call ApreForm(zRighi, Me, True, True)
    End Sub

    Private Sub AltreEsportazioniPersonalizzateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AltreEsportazioniPersonalizzateToolStripMenuItem.Click
        Call ApreForm(ReportPersonalizzati, Me, True, True)
    End Sub

    Private Sub ComparazionePerPeriodoDeiCostiERicaviToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ComparazionePerPeriodoDeiCostiERicaviToolStripMenuItem.Click
        Call ApreForm(ConfrCostiRicavi, Me, True, True)
    End Sub

    Private Sub ConfrontoFatturatoEMovimentazioneConPeriodiPrecedentiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConfrontoFatturatoEMovimentazioneConPeriodiPrecedentiToolStripMenuItem.Click
        Call ApreForm(ConfrontoMovimentazionePeriodi, Me, True, True)
    End Sub

    Private Sub ReportPerClienteOFornitoreConQuantitaEdImportiMovimentatiEFatturatiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReportPerClienteOFornitoreConQuantitaEdImportiMovimentatiEFatturatiToolStripMenuItem.Click
        Call ApreForm(MovimentiPerClienteNoCS, Me, True, True)
    End Sub

    Private Sub Label13_Click(sender As Object, e As EventArgs) Handles Label13.Click
        ' The parent drop-down is shown first so the nested drop-down has an open parent to appear
        ' under; Label14 does the same for the Cespiti menu.
        Menu_Contabilità_ed_Iva.ShowDropDown()
        RegistriIvaEGiornaleToolStripMenuItem.ShowDropDown()
    End Sub
    Private Sub Label14_Click(sender As Object, e As EventArgs) Handles Label14.Click
        Menu_Cespiti.ShowDropDown()
        ArchivioCespitiEAmmortamentiToolStripMenuItem.ShowDropDown()
    End Sub

    Private Sub FatturatoPerMeseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FatturatoPerMeseToolStripMenuItem.Click
        Call ApreForm(StElencoFatturexMese, Me, True, True)
    End Sub

    Private Sub LabelAcquista_Click(sender As Object, e As EventArgs) Handles LabelAcquista.Click
        Dim Url As String = ""
        ' The ProgrammaCespiti flag picks one of two registration pages, and the chosen address is
        ' handed to GeneralCls.VisitaUrl.
        If ProgrammaCespiti = True Then
            Url = "https://accounting-software.example/contabilita/cespiti/Registrati"
        Else
            Url = "https://www.accounting-software.example/Acquista/Registrazione.aspx"
        End If
        GeneralCls.GeneralCls.VisitaUrl(Url)
    End Sub

    Private Sub EmissioneFattureToolStripMenuItem2_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub UtentiEToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UtentiEToolStripMenuItem.Click
        ' Here the check is keyed on this item's own text, unlike the settings and import
        ' handlers.
        If VerifSeCiSonoAltriFormAperti(UtentiEToolStripMenuItem.Text) Then
            Exit Sub
        End If
        Call ApreForm(ImpostazioniUtenti, Me, True, True)
    End Sub

    Private Sub StampaEstrattoContoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StampaEstrattoContoToolStripMenuItem.Click
        Call ApreForm(StEstrattoConto, Me, True, True)
    End Sub

    Private Sub ArchivioCespitiEAmmortamentiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ArchivioCespitiEAmmortamentiToolStripMenuItem.Click
        Call ApreForm(zCespiti, Me, True, True)
    End Sub

    Private Sub StampeCespitiERegistroBeniAmmortizzabiliToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StampeCespitiERegistroBeniAmmortizzabiliToolStripMenuItem.Click
        Call ApreForm(StCespiti, Me, True, True)
    End Sub
    ''' <summary>
    ''' Two menu items open StCespiti: the one above does so directly, and this one only after
    ''' VerifAperturaForm against zCespiti returns False.
    ''' </summary>
    Private Sub StampeCespitiERegistroBeniAmmortizzabiliToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles StampeCespitiERegistroBeniAmmortizzabiliToolStripMenuItem1.Click
        If VerifAperturaForm(StCespiti, zCespiti, False) = True Then
            Exit Sub
        End If
        Call ApreForm(StCespiti, Me, True, True)
    End Sub

    Private Sub CategorieCespitiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CategorieCespitiToolStripMenuItem.Click
        Call ApreForm(zCategorieCespiti, Me, True, True)
    End Sub

    Private Sub CespitiEAmmortamentiToolStripMenuItem1_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub RegistrazioniContabiliToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RegistrazioniContabiliToolStripMenuItem.Click

    End Sub

    Private Sub EsportazioneDatiZenvobexEdAltroToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EsportazioneDatiZenvobexEdAltroToolStripMenuItem.Click

    End Sub

    Private Sub ProdottiEServiziPerFatturazioneToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ProdottiEServiziPerFatturazioneToolStripMenuItem1.Click

    End Sub

    Private Sub TracciaturaOrdiniDdtFattureToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TracciaturaOrdiniDdtFattureToolStripMenuItem.Click
        Call ApreForm(DocumentiScaricati, Me, True, True)
    End Sub

    Private Sub ManutenzioneDataBaseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ManutenzioneDataBaseToolStripMenuItem.Click
        ' InputBox returns an empty string on Cancel. The dialog title carries LabelVer's text
        ' plus a fixed suffix.
        Dim Psw As String = ""
        Psw = InputBox("psw", "TalreDor ver." + LabelVer.Text + ".1.2.7.B")
        Dim Mese As String = Month(Now)
        ' String.Equals compares ordinally, so case matters. If the setting
        ' ManutenzioneDataBase.Password is absent, AppSettings yields Nothing and the comparison
        ' is False, so UtilitaDataBase does not open. A mismatch shows no message.
        If String.Equals(Psw, System.Configuration.ConfigurationManager.AppSettings("ManutenzioneDataBase.Password")) Then
            Call ApreForm(UtilitaDataBase, Me, True, True)
        End If
    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles Menu_Impostazioni.Click

    End Sub

    Private Sub Label15_Click(sender As Object, e As EventArgs) Handles Label15.Click
        Call ApreCartellaFattureElettroniche()
    End Sub
    ''' <summary>
    ''' Tells the user where the e-invoice XML files live, then opens that folder in Explorer.
    ''' ByteFattXmlNelDB in section Varie picks the text: Val of a missing or empty value is 0,
    ''' which gives the folder-based message about the Attive and Passive subfolders. Any non-zero
    ''' value, for example "1", gives the message saying the files are kept in the database. The
    ''' connection is closed before the message, and Explorer is started only once McMsgbox has
    ''' returned.
    ''' </summary>
    Private Sub ApreCartellaFattureElettroniche()
        ' The wait cursor covers the database read and the message, and it is reset only after
        ' Explorer has been started.
        Cursor = Cursors.WaitCursor
        Dim Msg As String
        Dim CmdSQLconnection As New MdbSQL.Mengine
        Dim Dbt As New MdbSQL.Mdb
        Dbt.Open(CmdSQLconnection, DbDitta.StrConn, Me, Me, Nothing, False, False)
        Dim ByteFattXmlNelDB As Double = Val(Ge.ReadINIfile(Dbt, "Varie", "ByteFattXmlNelDB", ""))
        If ByteFattXmlNelDB = 0 Then
            Msg = "Apre la cartella " + DbDitta.DirDittaCorrente + "\FattureElettroniche dove risiedono i files XML."
            Msg += vbCrLf + "Se disponi del servizio Selnora, non ti devi curare della cartella in quanto l'invio e ricezione è integrato nel gestionale."
            Msg += vbCrLf + "Se utilizzi una piattaforma esterna:"
            Msg += vbCrLf + "- Nella sottocartella 'Attive’ trovi i files da inviare"
            Msg += vbCrLf + "- Nella sottocartella 'Passive’ puoi inserire i files delle fatture ricevute."
        Else
            Msg = "I files delle fatture elettroniche sono integrati nel data base."
            Msg += vbCrLf + vbCrLf + "Nella cartella " + DbDitta.DirDittaCorrente + "\FattureElettroniche puoi inserire i files xml delle fatture da importare."
            Msg += vbCrLf + vbCrLf + "(se disponi del servizio Selnora non ti devi curare della cartella In quanto l'invio e ricezione è integrato nel gestionale)"
        End If
        Dbt.mClose()
        Ge.McMsgbox(Msg, Me, 0, 0)
        System.Diagnostics.Process.Start("Explorer.exe", DbDitta.DirDittaCorrente + "\FattureElettroniche")
        Cursor = Cursors.Default
    End Sub

    Private Sub ApriCartellaFattureEletronicheToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ApriCartellaFattureEletronicheToolStripMenuItem.Click
        ApreCartellaFattureElettroniche()
    End Sub

    Private Sub PortoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PortoToolStripMenuItem.Click
        Call ApreForm(zPorto, Me, True, True)
    End Sub

    Private Sub TracciabilitàLOTTInuovaFunzioneToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TracciabilitàLOTTInuovaFunzioneToolStripMenuItem.Click
        ' The same form is also opened by TracciabilitàERintracciabilitàToolStripMenuItem further
        ' down, so both items lead to one screen.
        Call ApreForm(MovimentiPerLottoNew, Me, True, True)
    End Sub

    Private Sub DisposizioneIncassoRibaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DisposizioneIncassoRibaToolStripMenuItem.Click
        Call ApreForm(WinRibaNew, Me, True, True)
    End Sub

    Private Sub SituazioneContenitoriToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SituazioneContenitoriToolStripMenuItem.Click
        Dim CmdSQLconnection As New MdbSQL.Mengine
        Dim Dbt As New MdbSQL.Mdb
        Dbt.Open(CmdSQLconnection, DbDitta.StrConn, Me, Me, Nothing, False, False)
        ' Only a Contenitori value of exactly -1 opens the container report. Val turns a missing
        ' or empty value into 0, and text such as "True" also gives 0, so those values get the
        ' not-implemented message.
        Dim Contenitori As Double = Val(Ge.ReadINIfile(Dbt, "Varie", "Contenitori", ""))
        If Contenitori = -1 Then
            Call ApreForm(MovimentiContenitori, Me, True, True)
        Else
            MsgBox("Funzione non implementata", MsgBoxStyle.Information)
        End If
        Dbt.mClose()
    End Sub

    Private Sub ElencoFatturePagateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ElencoFatturePagateToolStripMenuItem.Click
        Call ApreForm(StElencofattPagate, Me, True, True)
    End Sub

    Private Sub NuovaCUToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NuovaCUToolStripMenuItem.Click
        Call ApreForm(CertifNewCU, Me, True, True)
    End Sub

    Private Sub RiconciliazioneBancariaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RiconciliazioneBancariaToolStripMenuItem.Click
        Dim Wi As Double = FrmRiconNew.Width
        ' Here both ApreForm flags are False, unlike the other handlers. The form's position is
        ' set by this handler afterwards.
        Call ApreForm(FrmRiconNew, Me, False, False)

        Dim Wn As Double = FrmRiconNew.Width

        ' The window is maximized and Riduci_Click is called before the centring below, so the
        ' position is computed from Start's size after both steps.
        Me.WindowState = FormWindowState.Maximized
        Call Riduci_Click(Nothing, Nothing)

        ' Centres the form on Start and shifts it 25 pixels to the left. Example: Start 1920 by
        ' 1080 and FrmRiconNew 1000 by 600 give Left = 960 - 500 - 25 = 435 and Top = 540 - 300 =
        ' 240.
        FrmRiconNew.Left = CInt(Me.Width / 2 - FrmRiconNew.Width / 2 - 25)
        FrmRiconNew.Top = CInt(Me.Height / 2 - FrmRiconNew.Height / 2)
    End Sub

    Private Sub CalcoloFabbisogniDaOrdiniConEsplosioneDistintaBaseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CalcoloFabbisogniDaOrdiniConEsplosioneDistintaBaseToolStripMenuItem.Click
        Call ApreForm(Fabbisogni, Me, True, True)
    End Sub

    Private Sub ScaricaFilesXmlToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ScaricaFilesXmlToolStripMenuItem.Click
        ' A company-database connection is held open while ScaricaFattXml is being opened and is
        ' closed right after; nothing is read from it here.
        Dim CmdSQLconnection As New MdbSQL.Mengine
        Dim DbtDI As New MdbSQL.Mdb
        DbtDI.Open(CmdSQLconnection, DbDitta.StrConn, Me, Me, Nothing, False, False)
        Call ApreForm(ScaricaFattXml, Me, True, True)
        DbtDI.mClose()
    End Sub

    Private Sub StampaGiornaleDiMagazzinoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StampaGiornaleDiMagazzinoToolStripMenuItem.Click
        Call ApreForm(StGiornaleMag, Me, True, True)
    End Sub

    Private Sub SubMenuLotti_Carico_Click(sender As Object, e As EventArgs) Handles SubMenuLotti_Carico.Click
        ' Each lot sub-item reuses the invoice-entry menu action through PerformClick, then
        ' presets RegFatture's TipoDocX with its own code: F31 here, and P10, C31 and C21 in the
        ' next three. The code is set only if RegFatture.AnnoX is visible once the click has been
        ' handled; otherwise the form stays as the click left it.
        EmissioneFattureToolStripMenuItem1.PerformClick()
        If RegFatture.AnnoX.Visible = True Then
            RegFatture.TipoDocX.Value = "F31"
        End If
    End Sub

    Private Sub SubMenuLotti_ScaricoDB_Click(sender As Object, e As EventArgs) Handles SubMenuLotti_ScaricoDB.Click
        EmissioneFattureToolStripMenuItem1.PerformClick()
        If RegFatture.AnnoX.Visible = True Then
            RegFatture.TipoDocX.Value = "P10"
        End If
    End Sub

    Private Sub SubMenuLotti_Scarico_Click(sender As Object, e As EventArgs) Handles SubMenuLotti_Scarico.Click
        EmissioneFattureToolStripMenuItem1.PerformClick()
        If RegFatture.AnnoX.Visible = True Then
            RegFatture.TipoDocX.Value = "C31"
        End If
    End Sub

    Private Sub SubMenuLotti_Fatture_Click(sender As Object, e As EventArgs) Handles SubMenuLotti_Fatture.Click
        EmissioneFattureToolStripMenuItem1.PerformClick()
        If RegFatture.AnnoX.Visible = True Then
            RegFatture.TipoDocX.Value = "C21"
        End If
    End Sub
    Private Sub SubMenuLotti_AnagraficaProdotti_Click(sender As Object, e As EventArgs) Handles SubMenuLotti_AnagraficaProdotti.Click
        ' The product master opens only when VerifAperturaForm for zCodiciRiga against zListini
        ' returns False.
        If VerifAperturaForm(zCodiciRiga, zListini, False) Then
            Exit Sub
        End If
        Call ApreForm(zCodiciRiga, Me, True, True)
    End Sub
    Private Sub SubMenuLotti_AnagraficheCliFor_Click(sender As Object, e As EventArgs) Handles SubMenuLotti_AnagraficheCliFor.Click
        Call ApreForm(zzAnagrafiche, Me, True, True)
    End Sub

    Private Sub TracciabilitàERintracciabilitàToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TracciabilitàERintracciabilitàToolStripMenuItem.Click
        Call ApreForm(MovimentiPerLottoNew, Me, True, True)
    End Sub

    Private Sub ReportMovimentazioneMagazzinoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReportMovimentazioneMagazzinoToolStripMenuItem.Click
        Call ApreForm(MovimentiPerProdotto, Me, True, True)
    End Sub

    Private Sub ElencoProdottiDatiAnagraficiGiacenzaEccToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ElencoProdottiDatiAnagraficiGiacenzaEccToolStripMenuItem.Click
        Call ApreForm(ElencoProdotti, Me, True, True)
    End Sub

    Private Sub ChatToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ChatToolStripMenuItem.Click
        Call ApreForm(Chat, Me, True, True)
    End Sub

    Private Sub MagazziniToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MagazziniToolStripMenuItem.Click
        Call ApreForm(zMag, Me, True, True)
    End Sub

    Private Sub ElencoDocumentiPerTipoNewToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ElencoDocumentiPerTipoNewToolStripMenuItem.Click
        Call ApreForm(StMovimentiPerTipoDocTest, Me, True, True)
    End Sub

    Private Sub ToolStripStatusLabel1_Click(sender As Object, e As EventArgs) Handles ToolStripStatusLabel1.Click
        Try
            Dim downloadUrl = "https://www.accounting-software.example/download/assistenza/assistenza.exe"
            ' Downloads the support program into a new, randomly named folder under the temp path,
            ' then starts it.
            Dim saveDir = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
            Directory.CreateDirectory(saveDir)
            Dim savePath = Path.Combine(saveDir, "assistenza.exe")

            Cursor = Cursors.WaitCursor
            ' DoEvents lets the wait cursor paint before DownloadFile, which is synchronous and
            ' holds the UI thread until the transfer ends.
            Application.DoEvents()

            ' Because the folder was just created with a random name, this normally finds nothing
            ' to delete.
            If File.Exists(savePath) Then
                File.Delete(savePath)
            End If

            Using client As New Net.WebClient()
                client.DownloadFile(downloadUrl, savePath)
            End Using

            ' A second existence check guards the start; if the file is missing, the user gets a
            ' warning instead.
            If File.Exists(savePath) Then
                Process.Start(savePath)
            Else
                MessageBox.Show("Download completato ma file non trovato.", "Attenzione", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

        Catch ex As Exception
            ' Any failure while creating the folder, downloading or starting the program ends
            ' here, and the exception text is shown; Finally restores the cursor in every case.
            MessageBox.Show("Errore durante il download o l'apertura di Assistenza: " & ex.Message, "Errore", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

End Class
