' Dispatches the main window's menu: each menu item or shortcut label opens one working form
' through ApreForm, sometimes after a guard check. Two guards gate these openings.
' VerifSeCiSonoAltriFormAperti refuses while any MDI child is open, and is used before
' company-wide settings and company switching. VerifAperturaForm looks at one specific conflicting
' form's Visible flag and either refuses or asks the user. Several forms are opened and then given
' a tab page or option button, so one form serves several menu entries, while TestUsoDittaEsempio
' reads the current company folder to set a hint label and the side panel color, on first show and
' after a company change.
Partial Public Class Start
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True when at least one MDI child of this window exists, after telling the user to
    ''' close the open windows before opening Scritta; callers exit on True. The loop only sets the
    ''' flag, so with three open children the result is True and one message appears, while with
    ''' none it is False and nothing is shown.
    ''' </summary>
    Private Function VerifSeCiSonoAltriFormAperti(Scritta As String) As Boolean
        VerifSeCiSonoAltriFormAperti = False
        For Each frmChild As Form In Me.MdiChildren
            VerifSeCiSonoAltriFormAperti = True
        Next
        If VerifSeCiSonoAltriFormAperti = True Then
            MsgBox("è necessario chiudere le finestre aperte per aprire " & vbCrLf & Scritta, MsgBoxStyle.Information)
            Exit Function
        End If
    End Function
    ''' <summary>
    ''' Scans every form in Application.OpenForms, not only MDI children, and compares the Name
    ''' property; the first match returns True, and an empty collection or no match gives False.
    ''' </summary>
    Public Function IsFormOpen(formName As String) As Boolean
        For Each form As Form In Application.OpenForms
            If form.Name = formName Then
                Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Opens the web address held in psi.FileName by passing that string to
    ''' Utility.Util.ApriConSistema.
    ''' </summary>
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        Dim psi As ProcessStartInfo = New ProcessStartInfo
        Dim p As Process = New Process
        psi.UseShellExecute = True
        psi.FileName = "http://www.accounting-software.example"
        p.StartInfo = psi
        Utility.Util.ApriConSistema(psi.FileName)
    End Sub
    ''' <summary>
    ''' Shown fires once, after the window is first displayed, so the hint label and panel color
    ''' match the company already selected at startup.
    ''' </summary>
    Private Sub Start_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        TestUsoDittaEsempio()
    End Sub
    ''' <summary>
    ''' Public so it can be rerun after a company switch. The test is a case-insensitive substring
    ''' match on the current company folder: UCase turns a path ending in 'DittaEsempio' into one
    ''' containing 'DITTAESEMPIO', which matches, as would any path containing that word. On a match
    ''' Label9 shows the practice hint; otherwise it is hidden and its text cleared.
    ''' </summary>
    Public Sub TestUsoDittaEsempio()
        If UCase(DbDitta.DirDittaCorrente).Contains("DITTAESEMPIO") Then
            Me.Label9.Visible = True
            Dim a As String
            a = "Sulla 'DittaEsempio' puoi esercitarti." & vbLf & _
                "Per creare la tua ditta dal menu in alto > impostazioni > creazione nuova ditta"
            Me.Label9.Text = a
        Else
            Me.Label9.Visible = False
            Me.Label9.Text = ""
        End If


        ' Runs only when Ge.DaNoi() returns True: it then warns and paints PanelSx red on the
        ' sample company, or resets it to Gainsboro otherwise. When Ge.DaNoi() is False, PanelSx
        ' keeps whatever color it already had.
        If Ge.DaNoi() = True Then


            If UCase(DbDitta.DirDittaCorrente).Contains("DITTAESEMPIO") Then
                MsgBox("ATTENZIONE:" & vbLf & "SEI SU DITTAESEMPIO DA PUBBLICARE")
                Me.PanelSx.BackColor = Color.Red


            Else
                Me.PanelSx.BackColor = Color.Gainsboro
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns True when opening FrmDaAprire must be cancelled. Nothing is checked unless
    ''' FrmDaVerifSeAperto is Visible. If it is, and ConsentiAprire is False, the user is told to
    ''' close it first and the result is True. If ConsentiAprire is True, a Yes/No question is asked
    ''' with No as the default button: No gives True and Yes gives False. Both forms are typed
    ''' Object, so Visible and Text are resolved late, at run time.
    ''' </summary>
    Private Function VerifAperturaForm(FrmDaAprire As Object, FrmDaVerifSeAperto As Object, Optional ConsentiAprire As Boolean = False) As Boolean
        VerifAperturaForm = False
        If FrmDaVerifSeAperto.Visible = True Then
            If ConsentiAprire = False Then
                MsgBox("prima di aprire la finestra " & Chr(34) & FrmDaAprire.Text & Chr(34) & _
                    vbLf & "è necessario chiudere " & Chr(34) & FrmDaVerifSeAperto.Text & Chr(34), _
                       MsgBoxStyle.Information)
                VerifAperturaForm = True
            Else
                If MsgBox("si vuole di aprire la finestra " & Chr(34) & FrmDaAprire.Text & Chr(34) & _
                    vbLf & "nonostante sia aperto " & Chr(34) & FrmDaVerifSeAperto.Text & Chr(34), _
                   MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + _
                   MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
                    VerifAperturaForm = True
                    Exit Function
                End If
                VerifAperturaForm = False

            End If
        End If
    End Function
    ''' <summary>
    ''' ProgrammaCespiti picks which license dialog appears. ShowDialog is modal, so
    ''' SettaLabelLicenza runs only after the dialog closes and can reflect any license change; Exit
    ''' Sub keeps the second dialog from also opening.
    ''' </summary>
    Private Sub LabelLicenza_Click(sender As System.Object, e As System.EventArgs) Handles LabelLicenza.Click

        If ProgrammaCespiti Then
            Dim New_File As New GeneralCls.FrmLicenzeCespiti
            New_File.ShowDialog()
            SettaLabelLicenza()
            Exit Sub
        End If

        Dim New_File2 As New GeneralCls.FrmLicenze
        New_File2.ShowDialog()
        SettaLabelLicenza()

    End Sub
    ''' <summary>
    ''' Every ApreForm call in this class passes the target form, this window and the same True,
    ''' True flags.
    ''' </summary>
    Private Sub CodiciPagamentoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CodiciPagamentoToolStripMenuItem.Click

        ApreForm(zCodiciPagamento, Me, True, True)

    End Sub
    Private Sub ImportazioneDaWinCogeVecchioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportazioneDaWinCogeVecchioToolStripMenuItem.Click
        ' Importing is refused while any MDI child is open; the menu item's own caption becomes
        ' the name shown in the refusal message.
        If VerifSeCiSonoAltriFormAperti(ImportazioneDaWinCogeVecchioToolStripMenuItem.Text) Then Exit Sub
        ApreForm(zImportazioni, Me, True, True)
    End Sub
    Private Sub SelezioneDittaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelezioneDittaToolStripMenuItem.Click

        ' FrmRiconNew is disposed first, when a form with its Name is open, so it does not count
        ' as an open window in the check that follows.
        If IsFormOpen(FrmRiconNew.Name) Then Call FrmRiconNew.Dispose()

        If VerifSeCiSonoAltriFormAperti(SelezioneDittaToolStripMenuItem.Text) Then Exit Sub
        ' The banner is refreshed only when SelezioneDitta(False) returns True; otherwise the
        ' label and panel keep the state set for the previous company.
        If SelezioneDitta(False) Then TestUsoDittaEsempio()

    End Sub
    Private Sub AperturaNuovoAnnoEdImpostazioniEsercizioContabileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AperturaNuovoAnnoEdImpostazioniEsercizioContabileToolStripMenuItem.Click

        If VerifSeCiSonoAltriFormAperti(AperturaNuovoAnnoEdImpostazioniEsercizioContabileToolStripMenuItem.Text) Then Exit Sub
        ' Both year-opening and fiscal-year settings open the same AnnoEdEercizi form; the McTab1
        ' page activated right after ApreForm decides what the user sees, page 0 here and page 1
        ' in the next handler.
        ApreForm(AnnoEdEercizi, Me, True, True)
        AnnoEdEercizi.McTab1.ActivatePage(0)

    End Sub
    Private Sub ImpostazioniEsercizioContabileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImpostazioniEsercizioContabileToolStripMenuItem.Click

        If VerifSeCiSonoAltriFormAperti(ImpostazioniEsercizioContabileToolStripMenuItem.Text) Then Exit Sub
        ApreForm(AnnoEdEercizi, Me, True, True)
        AnnoEdEercizi.McTab1.ActivatePage(1)

    End Sub
    Private Sub CreazioneNuovaDittaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreazioneNuovaDittaToolStripMenuItem.Click

        If VerifSeCiSonoAltriFormAperti(CreazioneNuovaDittaToolStripMenuItem.Text) Then Exit Sub
        ApreForm(CreazioneNuovaDitta, Me, True, True)

    End Sub
    Private Sub IvaMensileOTrimestraleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IvaMensileOTrimestraleToolStripMenuItem.Click

        If VerifSeCiSonoAltriFormAperti(IvaMensileOTrimestraleToolStripMenuItem.Text) Then Exit Sub
        ApreForm(ImpostazioniVarie, Me, True, True)
        ' With ProgrammaCespiti set, McTab2 is hidden before McTab1 page 1 is activated.
        ' ImpostazioniVarie is shared by several menu entries that differ in the McTab1 page they
        ' activate: 1 here, 5 for deleting entries and 3 for document headings.
        If ProgrammaCespiti Then
            ImpostazioniVarie.McTab2.Visible = False
        End If
        ImpostazioniVarie.McTab1.ActivatePage(1)

    End Sub
    Private Sub EliminazioneRegistrazioniToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EliminazioneRegistrazioniToolStripMenuItem.Click

        If VerifSeCiSonoAltriFormAperti(EliminazioneRegistrazioniToolStripMenuItem.Text) Then Exit Sub
        ' Same ImpostazioniVarie form as the IVA entry, opened on McTab1 page 5.
        ApreForm(ImpostazioniVarie, Me, True, True)
        ImpostazioniVarie.McTab1.ActivatePage(5)

    End Sub
    Private Sub CausaliContabiliiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub CodiciIvaToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub RegistriIvaToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub RitenuteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ApreForm(zCodiciRitenute, Me, True, True)

    End Sub
    Private Sub AnagraficaPianoDeiContiToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub
    Private Sub EmissioneFattureToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmissioneFattureToolStripMenuItem1.Click

        ' Checks run in order, and the first one returning True ends the handler. A visible
        ' StRegistriIvaN or StLiqIva only prompts, so answering Yes goes on, while a visible
        ' PagamRitenute refuses outright. For example, with StLiqIva visible and the answer No,
        ' RegFatture is not opened and PagamRitenute is never checked.
        If VerifAperturaForm(RegFatture, StRegistriIvaN, True) Then Exit Sub
        If VerifAperturaForm(RegFatture, StLiqIva, True) Then Exit Sub
        If VerifAperturaForm(RegFatture, PagamRitenute) Then Exit Sub

        ApreForm(RegFatture, Me, True, True)

    End Sub
    Private Sub ImpostazioneTipiDocumentoPerEmissioneFattureToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub
    Private Sub CausaliTrasportoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub AspettoEsterioreDeiBeniToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub VettoriToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub RegistrazioniAutomaticheAperturaEChiusuraEsercizioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If Ge.DaNoi() Then
            ApreForm(Chius, Me, True, True)
            Exit Sub
        End If
        If VerifSeCiSonoAltriFormAperti(ScrittureAutomaticheDiChiusuraEAperturaEsercizioContabileToolStripMenuItem.Text) Then Exit Sub

        ApreForm(Chius, Me, True, True)

    End Sub
    Private Sub ModificaIntestazioneDocumentiEmessiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModificaIntestazioneDocumentiEmessiToolStripMenuItem.Click

        If VerifSeCiSonoAltriFormAperti(ModificaIntestazioneDocumentiEmessiToolStripMenuItem.Text) Then Exit Sub
        ApreForm(ImpostazioniVarie, Me, True, True)
        ImpostazioniVarie.McTab1.ActivatePage(3)

    End Sub
    Private Sub LibroInventariToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ApreForm(StBilSezContrap, Me, True, True)
        StBilSezContrap.OptLibroInventari.Checked = True


    End Sub
    Private Sub StampaCertificazioneCompensiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ApreForm(CertifRiten, Me, True, True)

    End Sub
    Private Sub VersamentoRitenuteDaccontoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ApreForm(PagamRitenute, Me, True, True)


    End Sub
    Private Sub CodiciCeeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub StampaBilancioRiclassificatoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ApreForm(StCee, Me, True, True)

    End Sub
    Private Sub EsportazioneDatiPerSpesometroToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ApreForm(Spesometro, Me, True, True)

    End Sub
    Private Sub InserimentoCespitiEAmmortamentiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If VerifAperturaForm(zCespiti, StCespiti) Then Exit Sub
        ApreForm(zCespiti, Me, True, True)

    End Sub
    Private Sub StampeCespitiEAmmortamentiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If VerifAperturaForm(StCespiti, zCespiti) Then Exit Sub
        ApreForm(StCespiti, Me, True, True)

    End Sub
    Private Sub CategorieCespitiToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ApreForm(zCategorieCespiti, Me, True, True)

    End Sub
    Private Sub VersamIvaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ApreForm(VersamIva, Me, True, True)

    End Sub
    Private Sub RegistrazioneCorrispettiviToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ApreForm(RegistrazioneCorrispettivi, Me, True, True)

    End Sub
    Private Sub RegistrazioniIVAfattureCorrispettiviToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegistrazioniIVAfattureCorrispettiviToolStripMenuItem.Click

        ' Both checks here pass True for ConsentiAprire, so a visible VAT register print or
        ' settlement form only prompts; answering Yes to both reaches ApreForm.
        If VerifAperturaForm(RegistrazioniIva, StRegistriIvaN, True) Then Exit Sub
        If VerifAperturaForm(RegistrazioniIva, StLiqIva, True) Then Exit Sub

        ApreForm(RegistrazioniIva, Me, True, True)

    End Sub
    Private Sub RegistrazionePagamentiConScaricoScadenzeEPartiteAperteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegistrazionePagamentiConScaricoScadenzeEPartiteAperteToolStripMenuItem.Click

        ApreForm(ResistrazioniPagamento, Me, True, True)

    End Sub
    Private Sub RegistrazioniNonIvascrittureVariePrimaNotaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegistrazioniNonIvascrittureVariePrimaNotaToolStripMenuItem.Click

        ' Same two prompt-only checks as the VAT entry handler, applied to the general-entry form.
        If VerifAperturaForm(RegistrazioniPrimaNota, StRegistriIvaN, True) Then Exit Sub
        If VerifAperturaForm(RegistrazioniPrimaNota, StLiqIva, True) Then Exit Sub

        ApreForm(RegistrazioniPrimaNota, Me, True, True)

    End Sub
    Private Sub PrimaNotaPiuScadenzeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrimaNotaPiuScadenzeToolStripMenuItem.Click

        ' Same prompt-only pair again, for the entry form that also carries due dates.
        If VerifAperturaForm(RegistrazioniPrimaNotaPiuScad, StRegistriIvaN, True) Then Exit Sub
        If VerifAperturaForm(RegistrazioniPrimaNotaPiuScad, StLiqIva, True) Then Exit Sub

        ApreForm(RegistrazioniPrimaNotaPiuScad, Me, True, True)

    End Sub
    Private Sub InserimentoManualeSaldiAperturaScadenzePartiteAperteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InserimentoManualeSaldiAperturaScadenzePartiteAperteToolStripMenuItem.Click

        ApreForm(RegistrazManualeScadenze, Me, True, True)

    End Sub
    Private Sub RegistrazionePagamentoRitenuteDaccontoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegistrazionePagamentoRitenuteDaccontoToolStripMenuItem.Click

        ' The exclusion with RegFatture is mutual and refuses without a Yes/No, just as the
        ' invoice handler refuses while PagamRitenute is visible.
        If VerifAperturaForm(PagamRitenute, RegFatture) Then Exit Sub
        ApreForm(PagamRitenute, Me, True, True)

    End Sub
    Private Sub RegistrazioneInBloccoMensileDeiCorrispettiviGiornalieriToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegistrazioneInBloccoMensileDeiCorrispettiviGiornalieriToolStripMenuItem.Click

        ApreForm(RegistrazioneCorrispettivi, Me, True, True)

    End Sub
    Private Sub ScrittureAutomaticheDiChiusuraEAperturaEsercizioContabileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScrittureAutomaticheDiChiusuraEAperturaEsercizioContabileToolStripMenuItem.Click

        ' When Ge.DaNoi() returns True, the closing/opening form opens at once and skips the
        ' MDI-child check that would otherwise refuse it while any window is open.
        If Ge.DaNoi() Then
            ApreForm(Chius, Me, True, True)
            Exit Sub
        End If
        If VerifSeCiSonoAltriFormAperti(ScrittureAutomaticheDiChiusuraEAperturaEsercizioContabileToolStripMenuItem.Text) Then Exit Sub

        ApreForm(Chius, Me, True, True)

    End Sub
    Private Sub MovimentiPerContopartitariToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MovimentiPerContopartitariToolStripMenuItem.Click

        ApreForm(StMovxConto, Me, True, True)

    End Sub
    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click

        ' StArticoli serves two menu entries. Here OptLibro is cleared after opening, while
        ' ToolStripMenuItem21 sets it after its eight refusal checks; the option is set after
        ' ApreForm so it applies to the form just opened.
        ApreForm(StArticoli, Me, True, True)
        StArticoli.OptLibro.Checked = False

    End Sub
    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click

        ApreForm(StElencoFatturexcConto, Me, True, True)

    End Sub
    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click

        ApreForm(StScadxConto, Me, True, True)

    End Sub
    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click

        ApreForm(StContabileCliFor, Me, True, True)

    End Sub
    Private Sub ToolStripMenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem6.Click

        ApreForm(StBilancioVerifica, Me, True, True)

    End Sub
    Private Sub ToolStripMenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem7.Click

        ' StBilSezContrap is reused in two modes, chosen by the option button checked after
        ' opening: OptBilancio here, OptLibroInventari in ToolStripMenuItem23.
        ApreForm(StBilSezContrap, Me, True, True)
        StBilSezContrap.OptBilancio.Checked = True

    End Sub
    Private Sub ToolStripMenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem8.Click

        ApreForm(StCee, Me, True, True)

    End Sub
    Private Sub ToolStripMenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem9.Click

        ApreForm(CertifRiten, Me, True, True)

    End Sub
    Private Sub ToolStripMenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem10.Click

        ApreForm(Spesometro, Me, True, True)

    End Sub
    Private Sub ToolStripMenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem11.Click
        ' Each of the four checks only prompts. StLiqIva's handler uses the same list with
        ' StRegistriIvaN in place of StLiqIva, so each of the two print forms asks before opening
        ' while the other, or any of the three entry forms, is visible.
        If VerifAperturaForm(StRegistriIvaN, RegistrazioniIva, True) Then Exit Sub
        If VerifAperturaForm(StRegistriIvaN, RegFatture, True) Then Exit Sub
        If VerifAperturaForm(StRegistriIvaN, RegistrazioneCorrispettivi, True) Then Exit Sub
        If VerifAperturaForm(StRegistriIvaN, StLiqIva, True) Then Exit Sub

        ApreForm(StRegistriIvaN, Me, True, True)

    End Sub
    Private Sub ToolStripMenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem19.Click

        ApreForm(VersamIva, Me, True, True)

    End Sub
    Private Sub ToolStripMenuItem20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem20.Click
        If VerifAperturaForm(StLiqIva, RegistrazioniIva, True) Then Exit Sub
        If VerifAperturaForm(StLiqIva, RegFatture, True) Then Exit Sub
        If VerifAperturaForm(StLiqIva, RegistrazioneCorrispettivi, True) Then Exit Sub
        If VerifAperturaForm(StLiqIva, StRegistriIvaN, True) Then Exit Sub

        ApreForm(StLiqIva, Me, True, True)

    End Sub
    Private Sub ToolStripMenuItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem21.Click

        ' Each of these eight checks refuses outright, with no Yes/No option, so StArticoli opens
        ' only when none of the listed forms is visible; OptLibro is then set True.
        If VerifAperturaForm(StArticoli, RegistrazioniIva) Then Exit Sub
        If VerifAperturaForm(StArticoli, RegistrazioneCorrispettivi) Then Exit Sub
        If VerifAperturaForm(StArticoli, RegFatture) Then Exit Sub
        If VerifAperturaForm(StArticoli, RegistrazioniPrimaNota) Then Exit Sub
        If VerifAperturaForm(StArticoli, ResistrazioniPagamento) Then Exit Sub
        If VerifAperturaForm(StArticoli, zTipiFatture) Then Exit Sub
        If VerifAperturaForm(StArticoli, StRegistriIvaN) Then Exit Sub
        If VerifAperturaForm(StArticoli, PagamRitenute) Then Exit Sub

        ApreForm(StArticoli, Me, True, True)
        StArticoli.OptLibro.Checked = True

    End Sub
    Private Sub ToolStripMenuItem23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem23.Click

        ApreForm(StBilSezContrap, Me, True, True)
        StBilSezContrap.OptLibroInventari.Checked = True

    End Sub
    Private Sub DettaglioMovimentazioneMagazzinoPerProdottoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DettaglioMovimentazioneMagazzinoPerProdottoToolStripMenuItem.Click

        ApreForm(MovimentiPerProdotto, Me, True, True)

    End Sub
    Private Sub DettaglioMovimentazioneMagazzinoALottiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DettaglioMovimentazioneMagazzinoALottiToolStripMenuItem.Click

        ApreForm(MovimentiPerLotto, Me, True, True)

    End Sub
    Private Sub SituazioneOrdiniToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SituazioneOrdiniToolStripMenuItem.Click

        ApreForm(StuazioneOrdini, Me, True, True)

    End Sub
    Private Sub ElencoDocumentiPerTipoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ElencoDocumentiPerTipoToolStripMenuItem.Click

        ApreForm(StMovimentiPerTipoDoc, Me, True, True)

    End Sub
    Private Sub ArchivioProdottiEServiziToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArchivioProdottiEServiziToolStripMenuItem.Click

        ' zCodiciRiga and zListini exclude each other: each handler refuses while the other form
        ' is visible.
        If VerifAperturaForm(zCodiciRiga, zListini) Then Exit Sub
        ApreForm(zCodiciRiga, Me, True, True)

    End Sub
    Private Sub ListiniToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListiniToolStripMenuItem1.Click
        If VerifAperturaForm(zListini, zCodiciRiga) Then Exit Sub
        ApreForm(zListini, Me, True, True)

    End Sub
    Private Sub CategorieProdottiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub AgentiToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub Label1_Click(sender As System.Object, e As System.EventArgs) Handles Label1.Click
        ' Shortcut labels raise the matching menu item's Click through PerformClick, so they go
        ' through the same guard checks as the menu.
        Me.EmissioneFattureToolStripMenuItem1.PerformClick()

    End Sub
    Private Sub Label2_Click(sender As System.Object, e As System.EventArgs) Handles Label2.Click
        Me.MenuzzAnagrafiche.PerformClick()

    End Sub
    Private Sub Label7_Click(sender As System.Object, e As System.EventArgs) Handles Label7.Click
        Me.RegistrazionePagamentiConScaricoScadenzeEPartiteAperteToolStripMenuItem1.PerformClick()
    End Sub
    Private Sub Label8_Click(sender As System.Object, e As System.EventArgs) Handles Label8.Click
        Me.CreazioneNuovaDittaToolStripMenuItem.PerformClick()
    End Sub
    Private Sub Label10_Click(sender As System.Object, e As System.EventArgs) Handles Label10.Click
        Me.ArchivioProdottiEServiziToolStripMenuItem.PerformClick()
    End Sub

    Private Sub Label11_Click(sender As System.Object, e As System.EventArgs) Handles Label11.Click
        ' The top menu's drop-down is opened before the submenu's, so the nested list appears
        ' under the expanded parent menu.
        Me.Menu_Fatture_Ddt_Ordini.ShowDropDown()
        Me.ReportMagazzinoOrdiniToolStripMenuItem.ShowDropDown()
    End Sub


    Private Sub EmissioneFattureToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Fatture_Ddt_Ordini.Click
    End Sub

    Private Sub FileMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Anagrafiche_tabelle.Click
    End Sub

    Private Sub Label4_Click(sender As System.Object, e As System.EventArgs) Handles Label4.Click
        Me.RegistrazionePagamentiConScaricoScadenzeEPartiteAperteToolStripMenuItem.PerformClick()

    End Sub

    Private Sub Label3_Click(sender As System.Object, e As System.EventArgs) Handles Label3.Click
        Me.RegistrazioniIVAfattureCorrispettiviToolStripMenuItem.PerformClick()
    End Sub

    Private Sub Label5_Click(sender As System.Object, e As System.EventArgs) Handles Label5.Click
        Me.RegistrazioniNonIvascrittureVariePrimaNotaToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ContabilitàToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_Contabilità_ed_Iva.Click

    End Sub

    Private Sub Label6_Click(sender As System.Object, e As System.EventArgs) Handles Label6.Click
        Me.Menu_Contabilità_ed_Iva.ShowDropDown()
        Me.StampeToolStripMenuItem.ShowDropDown()
        ' Select highlights the item without raising its Click, leaving the choice to the user.
        Me.MovimentiPerContopartitariToolStripMenuItem.Select()

    End Sub

    Private Sub StampeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StampeToolStripMenuItem.Click

    End Sub

    Private Sub RegistriIvaEGiornaleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RegistriIvaEGiornaleToolStripMenuItem.Click

    End Sub

    Private Sub RegistrazioniIVAfattureCorrispettiviToolStripMenuItem_Click_1(sender As Object, e As EventArgs)

    End Sub


    Private Sub SituazioneGiacenzaOrdinatoDisponibileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SituazioneGiacenzaOrdinatoDisponibileToolStripMenuItem.Click

        ApreForm(ElencoProdotti, Me, True, True)

    End Sub

    Private Sub ToolStripMenuItem22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem22.Click

        ApreForm(StRegistroIncPagNew, Me, True, True)

    End Sub

    ''' <summary>
    ''' Like each handler after it, this opens its form with no guard check.
    ''' </summary>
    Private Sub ToolStripMenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem18.Click

        ApreForm(zMastri, Me, True, True)

    End Sub

    Private Sub ToolStripMenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem17.Click

        ApreForm(zzConti, Me, True, True)

    End Sub

    Private Sub ToolStripMenuItem24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem24.Click

        ApreForm(zCodiciCee, Me, True, True)

    End Sub

    Private Sub ToolStripMenuItem25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem25.Click

        ApreForm(zCausaliArticoli, Me, True, True)

    End Sub

    Private Sub ToolStripMenuItem26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem26.Click

        ApreForm(zCodiciIva, Me, True, True)

    End Sub

    Private Sub ToolStripMenuItem28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem28.Click

        ApreForm(zCodiciRitenute, Me, True, True)

    End Sub

    Private Sub ToolStripMenuItem27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem27.Click

        ApreForm(zRegistriIva, Me, True, True)

    End Sub

    Private Sub ToolStripMenuItem33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem33.Click

        ApreForm(zAgenti, Me, True, True)

    End Sub

    Private Sub ToolStripMenuItem34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem34.Click

        ApreForm(zCategorieMag, Me, True, True)

    End Sub

    ''' <summary>
    ''' zTipiFatture is also one of the forms whose visibility blocks StArticoli in
    ''' ToolStripMenuItem21.
    ''' </summary>
    Private Sub ToolStripMenuItem32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem32.Click

        ApreForm(zTipiFatture, Me, True, True)

    End Sub
End Class
