' Builds the main startup window: the constructor relaunches the process elevated if the registry
' asks for it, reads the Menu registry value to choose a full, Cespiti-only or Lotti-only mode,
' checks for a running instance and a first-run welcome, then sets up the logger and controls.
' Start_Load then prunes the menus for the chosen mode, shows the splash screen and runs the
' company-selection dialog through SelezioneDitta; a False result closes the form. The admin flag
' lives in the 64-bit and 32-bit HKLM registry views, so the writer and the reader both try each
' view. The mode flags set in New are read later by Load and the side-panel handlers.
Imports System.CodeDom
Imports System.Diagnostics
Imports Microsoft.Win32

Partial Public Class Start
    Inherits System.Windows.Forms.Form

#Region "Gestione UAC"

    ''' <summary>
    ''' Writes "SI" to the admin value in the 64-bit view and then in the 32-bit view, so a reader
    ''' in either view finds it. Each attempt swallows its own exception, for example when the
    ''' process cannot write to HKLM. A failure in one view therefore neither stops the other nor
    ''' reaches the caller.
    ''' </summary>
    Public Sub RichiediAmministratoreScriveSi()

        Dim success As Boolean = False

        ' ===== 1. Prova la vista a 64 bit del registro =====
        Try
            Using baseKey = RegistryKey.OpenBaseKey(RegistryHive.LocalMachine, RegistryView.Registry64)
                ' CreateSubKey opens the key for writing and creates it first if it does not exist
                ' yet.
                Using k = baseKey.CreateSubKey(SubKey)
                    k.SetValue(AdminValueName, "SI", RegistryValueKind.String)
                    success = True
                End Using
            End Using
        Catch ex As Exception
        End Try

        ' ===== 2. Prova la vista a 32 bit del registro =====
        Try
            Using baseKey = RegistryKey.OpenBaseKey(RegistryHive.LocalMachine, RegistryView.Registry32)
                Using k = baseKey.CreateSubKey(SubKey)
                    k.SetValue(AdminValueName, "SI", RegistryValueKind.String)
                    success = True
                End Using
            End Using
        Catch ex As Exception
        End Try

    End Sub


    ''' <summary>
    ''' Returns True only when the stored value, trimmed, equals "NO" in any letter case. For
    ''' example, " no " gives True, while a missing value, an empty value or "SI" gives False. Every
    ''' read error is swallowed and counts as absent, so the result falls back to False.
    ''' </summary>
    Public Function RichiediAmministratoreIsNO() As Boolean
        Dim raw As String = Nothing

        ' 1) prova la vista a 64 bit, poi quella a 32 bit
        Try
            Using baseKey = RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, Microsoft.Win32.RegistryView.Registry64)
                Using k = baseKey.OpenSubKey(SubKey, False)
                    If k IsNot Nothing Then
                        Dim val = k.GetValue(AdminValueName, Nothing)
                        raw = TryCast(val, String)
                        ' A value stored with a non-string registry kind is turned into text
                        ' rather than treated as missing.
                        If raw Is Nothing AndAlso val IsNot Nothing Then
                            raw = Convert.ToString(val)
                        End If
                    End If
                End Using
            End Using
        Catch
            ' ignora e prova il fallback qui sotto
        End Try

        ' 2) se non trovato, fallback: vista a 32 bit
        If String.IsNullOrEmpty(raw) Then
            ' The 32-bit view is read only when the 64-bit read found nothing or an empty string,
            ' so a non-empty 64-bit value always wins.
            Try
                Using baseKey = RegistryKey.OpenBaseKey(Microsoft.Win32.RegistryHive.LocalMachine, Microsoft.Win32.RegistryView.Registry32)
                    Using k = baseKey.OpenSubKey(SubKey, False)
                        If k IsNot Nothing Then
                            Dim val = k.GetValue(AdminValueName, Nothing)
                            raw = TryCast(val, String)
                            If raw Is Nothing AndAlso val IsNot Nothing Then
                                raw = Convert.ToString(val)
                            End If
                        End If
                    End Using
                End Using
            Catch
            End Try
        End If

        ' 3) decisione finale: "NO" => True, tutto il resto (assente/vuoto/"SI"/altro) => False
        Dim normalized As String = If(raw, String.Empty).Trim()
        Return String.Equals(normalized, "NO", StringComparison.OrdinalIgnoreCase)
    End Function

#End Region
#Region "Dichiarazioni Variabili"

    ''' <summary>
    ''' Read from the assembly's version information; it feeds the version label, the logger
    ''' configuration and the startup error report.
    ''' </summary>
    Public Ver As Version = My.Application.Info.Version
    ''' <summary>
    ''' Holds the side panel's designer width, captured after InitializeComponent, so Ingrandisci
    ''' can restore it after Riduci narrows the panel.
    ''' </summary>
    Dim PanelSxWidthLargo As Integer = 0

    Dim Liv As Integer = 0
    Dim T As String = ""
    Dim isadmin As Boolean = False
    ''' <summary>
    ''' Set in New from the registry Menu value. By the Select Case there, at most one of this and
    ''' ProgrammaLotti is True.
    ''' </summary>
    Dim ProgrammaCespiti As Boolean = False
    Dim ProgrammaLotti As Boolean = False
#End Region

#Region "Carica"
    Public Sub New()

        Dim apriAsAdmin As Boolean = False

        ' Elevation is requested unless the flag reads exactly "NO", so a missing key or value
        ' also leads to a relaunch as administrator.
        If Not RichiediAmministratoreIsNO() Then
            apriAsAdmin = True
        End If

        ' Se il flag è true e non siamo admin, rilancia il programma come amministratore
        If apriAsAdmin AndAlso Not Utility.Util.IsRunAsAdmin() Then
            ' The relaunched copy gets the /elevated argument, so it skips this block and cannot
            ' loop. The flag check alone would fail again if the user stays non-admin.
            Dim GiaRilanciato As Boolean = Environment.GetCommandLineArgs.Contains("/elevated")

            If Not GiaRilanciato Then
                Try
                    Dim exe = Process.GetCurrentProcess().MainModule.FileName
                    Dim psi As New ProcessStartInfo(exe)
                    psi.Verb = "runas"
                    psi.UseShellExecute = True
                    psi.Arguments = "/elevated"
                    ' The "runas" verb with UseShellExecute makes the shell show the elevation
                    ' prompt. If the user refuses, Process.Start throws and the message box is
                    ' shown instead.
                    Process.Start(psi)
                Catch ex As Exception
                    MessageBox.Show("Permessi amministratore richiesti per continuare.",
                                    "TalreDor", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

                'termina la sessione nom elevata e apre la versione elevata (con runas)
                Environment.Exit(0)
            End If

        End If

        ' Determina se il programma si avvia come cespiti o come lotti
        Dim subKeyPath1 As String = "SOFTWARE\WOW6432Node\WinCoge Evolution\TalreDor"
        ' Used only when the first path cannot be opened, so a value under the first path always
        ' takes precedence.
        Dim subKeyPath2 As String = SubKey
        Dim valueName As String = "Menu"

        ' Apri la chiave 1 in lettura
        Dim regKey As RegistryKey = Registry.LocalMachine.OpenSubKey(subKeyPath1)

        ' Se la chiave 1 non è disponibile, apri la chiave 2 (fa fede la chiave 1)
        If regKey Is Nothing Then
            regKey = Registry.LocalMachine.OpenSubKey(subKeyPath2)
        End If

        ' Se almeno una delle chiavi è aperta
        If regKey IsNot Nothing Then
            ' Leggi il valore
            Dim value As String = CStr(regKey.GetValue(valueName, String.Empty))

            ' Any value other than "Lotti" or "Cespiti", including an empty or missing value,
            ' leaves both flags False and selects the full menu set.
            Select Case value
                Case "Lotti"
                    ProgrammaLotti = True
                    ProgrammaCespiti = False
                Case "Cespiti"
                    ProgrammaLotti = False
                    ProgrammaCespiti = True
                Case Else
                    ProgrammaCespiti = False
                    ProgrammaLotti = False
            End Select

            ' Chiudi la chiave aperta
            regKey.Close()
        Else
            ProgrammaCespiti = False
            ProgrammaLotti = False
        End If

        myLogger.Trace("Test istanza singola")

        ' A process started with /elevated or /elevatedinstaller skips this check, because it is
        ' expected to run alongside the copy that launched it.
        If Not (Environment.GetCommandLineArgs.Contains("/elevated") Or Environment.GetCommandLineArgs.Contains("/elevatedinstaller")) Then
            If GeneralCls.GeneralCls.PrevInstance() Then
                ' The second button is the default, so pressing Enter answers No and the process
                ' exits with code 1.
                If MsgBox("Il programma è già aperto!" & vbCrLf & _
                          "Vuoi aprire una nuova sessione?", vbQuestion + MsgBoxStyle.YesNo + vbCritical + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
                    myLogger.Trace("Un'altra istanza del programma è già aperta")
                    Environment.Exit(1)
                End If
            End If
        End If

        Try
            ' Both readers run, because the operator is And. Only when both return an empty string
            ' is the welcome program started and this process ended. Any exception here is ignored
            ' and startup goes on.
            If Utility.Util.DirTxtLegge() = "" And Utility.Util.FrmBenvenutoLegge() = "" Then
                Process.Start("TalreDorBenvenuto.exe")
                Environment.Exit(0)
            End If
        Catch ex As Exception

        End Try
        ' Ge and isadmin are set before InitializeComponent, and Co right after it. Start_Load and
        ' SelezioneDitta rely on all three.
        Ge = New GeneralCls.GeneralCls
        isadmin = Utility.Util.isAdmin
        Utility.LOGGERINIT.Version = Ver
        Utility.LOGGERINIT.myLogger.configuration.versionPUB = Ver.ToStringVer()

        InitializeComponent()
        Co = New ConfrDb.ConfrDb()
        myLogger.Trace("Istanzio il componente ConfrDb")
        myLogger.Debug("Versione " & Ver.ToStringVer())
        myLogger.Info("TalreDor: Partenza programma", "00100")
        myLogger.Debug("L'utente corrente: " & Environment.UserName & IIf(isadmin, " è", " non è") & " un Amministratore")

        ' This must follow InitializeComponent, or the stored width would not be the panel's
        ' designed width.
        PanelSxWidthLargo = PanelSx.Width
        Ingrandisci.Visible = False
    End Sub

    Private Sub Start_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Cespiti mode hides the quick links and removes the accounting, invoicing, analytics and
        ' lot-tracing menus, plus the settings entries tied to documents, imports and the fiscal
        ' year.
        If ProgrammaCespiti Then
            PanelCollegamentiVeloci.Visible = False
            MenuStrip.Items.Remove(Menu_Anagrafiche_tabelle)
            MenuStrip.Items.Remove(Menu_Fatture_Ddt_Ordini)
            MenuStrip.Items.Remove(Menu_Contabilità_ed_Iva)
            MenuStrip.Items.Remove(Menu_ServiziFatturazioneElettronica)
            MenuStrip.Items.Remove(Menu_ContabilitàAnalitica)
            MenuStrip.Items.Remove(Menu_TracciabilitaLotti)
            Menu_Impostazioni.DropDownItems.Remove(ModificaIntestazioneDocumentiEmessiToolStripMenuItem)
            Menu_Impostazioni.DropDownItems.Remove(ImportazioneDaWinCogeVecchioToolStripMenuItem)
            Menu_Impostazioni.DropDownItems.Remove(ImportazioneAnagraficheToolStripMenuItem)
            Menu_Impostazioni.DropDownItems.Remove(AperturaNuovoAnnoEdImpostazioniEsercizioContabileToolStripMenuItem)
            Menu_Impostazioni.DropDownItems.Remove(ImpostazioniEsercizioContabileToolStripMenuItem)
            Menu_Impostazioni.DropDownItems.Remove(EliminazioneRegistrazioniToolStripMenuItem)
        End If

        ' Lotti mode removes the same groups, but keeps lot tracing and removes the Cespiti menu.
        ' Any non-Lotti mode, including the full one, loses the lot-tracing menu.
        If ProgrammaLotti Then
            PanelCollegamentiVeloci.Visible = False
            MenuStrip.Items.Remove(Menu_Anagrafiche_tabelle)
            MenuStrip.Items.Remove(Menu_Fatture_Ddt_Ordini)
            MenuStrip.Items.Remove(Menu_Contabilità_ed_Iva)
            MenuStrip.Items.Remove(Menu_ServiziFatturazioneElettronica)
            MenuStrip.Items.Remove(Menu_ContabilitàAnalitica)
            MenuStrip.Items.Remove(Menu_Cespiti)
            Menu_Impostazioni.DropDownItems.Remove(ModificaIntestazioneDocumentiEmessiToolStripMenuItem)
            Menu_Impostazioni.DropDownItems.Remove(ImportazioneDaWinCogeVecchioToolStripMenuItem)
            Menu_Impostazioni.DropDownItems.Remove(ImportazioneAnagraficheToolStripMenuItem)
            Menu_Impostazioni.DropDownItems.Remove(AperturaNuovoAnnoEdImpostazioniEsercizioContabileToolStripMenuItem)
            Menu_Impostazioni.DropDownItems.Remove(ImpostazioniEsercizioContabileToolStripMenuItem)
            Menu_Impostazioni.DropDownItems.Remove(EliminazioneRegistrazioniToolStripMenuItem)
        Else
            MenuStrip.Items.Remove(Menu_TracciabilitaLotti)
        End If

        ' The splash stays visible while the company dialog runs, because SelezioneDitta passes
        ' this instance to that dialog.
        frmspl = New frmSplash
        frmspl.Show(Me)

        Ge.GeneraSnHdSuRegConf()

        ' A False result ends startup. If the logger's buffer holds a level-99 entry with text,
        ' the whole buffer is sent as a report before the form closes.
        If Not SelezioneDitta(True) Then
            Try
                If myLogger.BufferTrack AndAlso Not IsNothing(myLogger.Buffer) Then
                    Dim Msg As String = String.Empty
                    Dim eMail As String = String.Empty
                    Dim Ass As String = String.Empty
                    Dim appMsg = myLogger.Buffer.FirstOrDefault(Function(x) x.level = 99)
                    If Not IsNothing(appMsg) AndAlso appMsg.value.Length > 0 Then
                        For Each Linee As Extensions.LoggerBuff In myLogger.Buffer
                            Msg = Msg & Linee.value & vbCrLf
                            ' A line such as "^Assistenza=A;B" yields Ass = "A" and eMail = "B".
                            ' The line must contain a semicolon for the second Split element to
                            ' exist.
                            If Linee.value.StartsWith("^") Then
                                Dim MsgS = Linee.value.Replace("^Assistenza=", "")
                                Ass = MsgS.Split(";")(0)
                                eMail = MsgS.Split(";")(1)
                            End If
                        Next

                        myLogger.BufferClearEnd()

                        Dim sn As String = Ge.GeneraSnHd()

                        ConfrDb.ConfrDb.PreparaEdInviaMessaggioSuSqlServer(Ass, eMail, Msg, Ver.ToStringVer(), sn)
                    End If
                End If
            Catch ex As Exception
                myLogger.Error(ex)
            Finally
                ' The buffer is cleared in Finally so it is emptied on every path, including when
                ' nothing was sent or sending threw.
                myLogger.BufferClearEnd()
            End Try
            Me.Close()
            Exit Sub
        End If

        frmspl.Hide()
        frmspl.Dispose()

        SettaLabelLicenza()
        ' Each Ge.Cart call receives the directory of the company just selected, so these calls
        ' must follow a successful SelezioneDitta.
        Ge.CartFattElettrAttive(FunzioniComuni.DbDitta.DirDittaCorrente)
        Ge.CartFattElettrPassive(FunzioniComuni.DbDitta.DirDittaCorrente)
        Ge.CartFattElettrAttiveInviate(FunzioniComuni.DbDitta.DirDittaCorrente)
        Ge.CartFattElettrAttiveContabilizzate(FunzioniComuni.DbDitta.DirDittaCorrente)
        Ge.CartFattElettrPassiveContabilizzate(FunzioniComuni.DbDitta.DirDittaCorrente)
    End Sub

    ''' <summary>
    ''' True lets startup continue. False means the archives were just updated, an error was shown,
    ''' no connection string was chosen, or the orchestrated new-installation path was taken.
    ''' </summary>
    Private Function SelezioneDitta(VerificaVersione As Boolean) As Boolean


        Dim Errore As Boolean = True

        LabelVer.Text = "Versione " & Ver.Major.ToString & "." & Ver.Minor.ToString & "." & Ver.Build.ToString & "." & Ver.Revision.ToString

        If Not Co.NuovaInstallazioneOrchestrata Then
            Using PcconS As GeneralCls.SelezioneDitta = New GeneralCls.SelezioneDitta()

                PcconS.ProgrammaCespiti = Me.ProgrammaCespiti
                PcconS.DbDitta = FunzioniComuni.DbDitta
                PcconS.Init(Ver)
                PcconS.frmSplash = frmspl
                Try
                    PcconS.ShowDialog()
                    ' This error code gets a restart message and ends startup. Any other value
                    ' continues to the connection checks.
                    If PcconS.Errore = 12500 Then
                        MsgBox("Ho aggiornato gli archivi alla nuova versione." + vbCrLf + "Riavviare TalreDor", MsgBoxStyle.Information)
                        Return False
                    End If

                Catch ex As Exception
                    ' Err.Number is the VB error number of the caught exception. For these two
                    ' numbers, Exit Function returns the default False.
                    If Err.Number = 2151 Or Err.Number = 3002 Then
                        '2151 proviene con OtherChoose.ShowDialog()
                        '3002 proviene con PcconS.ShowDialog()
                        Exit Function
                    Else
                        MsgBox(Err.Number.ToString + vbLf + ex.Message, MsgBoxStyle.Critical)
                        Return False
                    End If
                End Try
            End Using

            ' An empty connection string after the dialog means no company was chosen, so the form
            ' closes.
            If FunzioniComuni.DbDitta.StrConn = "" Then
                Me.Close()
                Return False
            End If
            ' The label shows the first segment of the connection string with "Data Source="
            ' removed. For example, "Data Source=SRV\SQL;Initial Catalog=X" gives "SRV\SQL  "
            ' followed by the company directory.
            Dim MsgSS As String = FunzioniComuni.DbDitta.StrConn.Split(";")(0)
            MsgSS = MsgSS.Replace("Data Source=", "") & "  "
            LabelDitta.Text = MsgSS & FunzioniComuni.DbDitta.DirDittaCorrente
            Dim x As New Ut
            x.ShowDialog()
            Me.Text = "Talredor"

            Try
                ' An update failure is logged only and does not stop startup.
                FunzioniComuni.AggiornaVersione()
            Catch ex As Exception
                myLogger.Error(ex)
            End Try
            ' The trace text differs by mode, so Cespiti sessions can be told apart in the
            ' tracking records.
            If ProgrammaCespiti Then
                Track("", FunzioniComuni.DbDitta, "SofwareCespiti Start>SelezioneDitta " + FunzioniComuni.DbDitta.DirDittaCorrente, Utility.OperazioneTracciatura.Inizio)
            Else
                Track("", FunzioniComuni.DbDitta, "Start>SelezioneDitta " + FunzioniComuni.DbDitta.DirDittaCorrente, Utility.OperazioneTracciatura.Inizio)
            End If
        Else
            Errore = False
        End If

        Return Errore
    End Function

    Private Sub SettaLabelLicenza()
        ' With a valid licence, the label lists the status and a teaching-use note when Didattico
        ' is true, and the purchase link is hidden. Otherwise the trial text is shown and the
        ' purchase link is visible.
        If Ge.LicenzaValida(100) Then
            LabelLicenza.Text = "LICENZA VALIDA"
            If Ge.Didattico() Then LabelLicenza.Text = LabelLicenza.Text & vbLf & "per USO DIDATTICO" & vbLf & "utilizzabile esclusivamente presso le scuole autorizzate"
            LabelLicenza.Text = LabelLicenza.Text & vbLf & "clicca per inserire o modificare numeri licenze"
            LabelAcquista.Visible = False
        Else
            LabelLicenza.Text = "Il Programma è in modalità di prova (shareware)" & vbLf & " se hai la licenza clicca qui per inserirla."
            LabelAcquista.Visible = True
        End If
    End Sub
#End Region

#Region "Click sul menu"

    Private Sub MenuzzAnagrafiche_Click(sender As Object, e As EventArgs) Handles MenuzzAnagrafiche.Click
        ApreForm(zzAnagrafiche, Me, True, True)
    End Sub

#End Region

#Region "Gestisce il pannello sinistro,"
    '2017
    Sub Riduci_Click(sender As Object, e As EventArgs) Handles Riduci.Click
        ' Both branches narrow the panel to the expand button's width, show that button and move
        ' the menu strip to x = 50.
        If ProgrammaCespiti Then
            PanelSx.Dock = DockStyle.Left
            PanelSx.Width = Ingrandisci.Width
            Ingrandisci.Visible = True
            MenuStrip.Left = 50
            Return
        End If
        PanelSx.Dock = DockStyle.Left
        PanelSx.Width = Ingrandisci.Width
        Ingrandisci.Visible = True
        MenuStrip.Left = 50
    End Sub

    '2017
    Private Sub Ingrandisci_Click(sender As Object, e As EventArgs) Handles Ingrandisci.Click
        ' Restores the width saved in New and moves the menu to x = 243. Only outside Cespiti mode
        ' is McHelp1 also made visible.
        If ProgrammaCespiti Then
            PanelSx.Width = PanelSxWidthLargo
            Ingrandisci.Visible = False

            MenuStrip.Left = 243
            Return
        End If

        PanelSx.Width = PanelSxWidthLargo
        Ingrandisci.Visible = False
        Me.McHelp1.Visible = True
        MenuStrip.Left = 243
    End Sub

#End Region

End Class
