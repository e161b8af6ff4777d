''' <summary>
''' Login form that opens the company database and checks the user table Upt. If Upt has no rows, it
''' re-enables the main menus with a blank user and returns OK straight away. Otherwise
''' pConferma_Click checks the user and password, stores the user and type in DbDitta, and disables
''' Start menu items according to that type. Closing the form by hand without a successful login
''' ends the program, and the connection is closed on every close.
''' </summary>
Public Class Ut
    Private EN As New MdbSQL.Mengine
    Private db As New MdbSQL.Mdb
    Private Ge As New GeneralCls.GeneralCls
    Private Sub Ut_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim Nomeditta As String
        Nomeditta = DbDitta.NomeDitta
        db.Open(EN, DbDitta.StrConn, Start, Me)
        Dim Rd As New MdbSQL.Recordset
        Rd.Open(db, "select * from Upt")
        ' NoMatch after opening means Upt has no rows, so no login is asked for.
        If Rd.NoMatch = True Then
            AbilitaMenu()
            ' Closing runs mClose at once under Mono, so the recordset is released first.
            Rd.Dispose()
            Me.DialogResult = DialogResult.OK
            Exit Sub
        Else
            ' Reached only when Upt has rows, before the user types credentials.
            Track("", DbDitta, "UT.VB=inserim. ut e psw", Utility.OperazioneTracciatura.Inserimento)
        End If
        Rd.Dispose()
    End Sub
    ''' <summary>
    ''' Clears the user and type and enables the main menus, undoing any disabling done in
    ''' pConferma_Click.
    ''' </summary>
    Private Sub AbilitaMenu()
        DbDitta.Utente = ""
        DbDitta.TipoUt = ""
        Start.Menu_Contabilità_ed_Iva.Enabled = True
        Start.Menu_ServiziFatturazioneElettronica.Enabled = True
        Start.Menu_ContabilitàAnalitica.Enabled = True
        Start.Menu_Cespiti.Enabled = True
        Start.Menu_Impostazioni.Enabled = True

        Start.PianoDeiContiCausaliCodiciIvaRegistriIvaRitenuteToolStripMenuItem.Enabled = True
        Start.TabellePerFatturazioneEMagazzinoToolStripMenuItem.Enabled = True
    End Sub
    Private Sub Ut_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        db.mClose()
        ' Only closing the window without logging in ends the program (Mono gives UserClosing to every close).
        If e.CloseReason = CloseReason.UserClosing AndAlso DialogResult <> DialogResult.OK Then End
    End Sub

    Private Sub pConferma_Click(sender As Object, e As EventArgs) Handles pConferma.Click
        ' Rejects names not found in column U before the password is read, so RicTabN is only used
        ' for existing users.
        If Not db.Esiste("Upt", "U", U.Text) Then
            MsgBox("Utente non abilitato", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The stored P value for the user must equal the typed text exactly as RicTabN returns it.
        If db.RicTabN("Upt", "P", "U", U.Text) <> P.Text Then
            MsgBox("Password errata", MsgBoxStyle.Information)
            Exit Sub
        End If
        DbDitta.Utente = U.Text
        DbDitta.TipoUt = db.RicTabN("Upt", "T", "U", U.Text)
        ' The label is appended to on each successful confirm and is never reset here.
        Start.LabelDitta.Text = Start.LabelDitta.Text & " utente " & DbDitta.Utente & " " & DbDitta.TipoUt
        ' Types "020" and "050" disable the same menu set. "200" disables a different set. "100"
        ' and any unlisted type leave the menus as they are.
        Select Case DbDitta.TipoUt
            Case "020" 'menu per estetiste
                Start.PanelCollegamentiVeloci.Visible = False           'collegamenti veloci
                Start.Menu_Contabilità_ed_Iva.Enabled = False
                Start.Menu_ServiziFatturazioneElettronica.Enabled = False
                Start.Menu_ContabilitàAnalitica.Enabled = False
                Start.Menu_Cespiti.Enabled = False
                Start.Menu_Impostazioni.Enabled = False
                Start.PianoDeiContiCausaliCodiciIvaRegistriIvaRitenuteToolStripMenuItem.Enabled = False
                Start.TabellePerFatturazioneEMagazzinoToolStripMenuItem.Enabled = False
                Start.CodiciPagamentoToolStripMenuItem.Enabled = False
            Case "050" 'menu per ricevuta e buono
                Start.PanelCollegamentiVeloci.Visible = False           'collegamenti veloci
                Start.Menu_Contabilità_ed_Iva.Enabled = False
                Start.Menu_ServiziFatturazioneElettronica.Enabled = False
                Start.Menu_ContabilitàAnalitica.Enabled = False
                Start.Menu_Cespiti.Enabled = False
                Start.Menu_Impostazioni.Enabled = False
                Start.PianoDeiContiCausaliCodiciIvaRegistriIvaRitenuteToolStripMenuItem.Enabled = False
                Start.TabellePerFatturazioneEMagazzinoToolStripMenuItem.Enabled = False
                Start.CodiciPagamentoToolStripMenuItem.Enabled = False
            Case "100"
            Case "200" 'menu per fattura e bonifici
                Start.PanelCollegamentiVeloci.Visible = False           'collegamenti veloci

                Start.ProdottiEServiziPerFatturazioneToolStripMenuItem1.Enabled = False
                Start.CodiciPagamentoToolStripMenuItem.Enabled = False
                Start.TabellePerFatturazioneEMagazzinoToolStripMenuItem.Enabled = False
                Start.Menu_Fatture_Ddt_Ordini.Enabled = False
                Start.RibaEBonificiToolStripMenuItem.Enabled = False
                Start.Menu_ServiziFatturazioneElettronica.Enabled = False
                Start.Menu_ContabilitàAnalitica.Enabled = False
                Start.Menu_Impostazioni.Enabled = False
        End Select
        ' Setting OK closes the dialog and stops FormClosing from ending the program.
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
