''' <summary>
''' Lets the user compose and send one email with file attachments over SMTP using the .NET mail
''' classes. Load fills the fields from stored settings under the TalreDor/Mpu keys and lists the
''' Allegato path, so a caller must set Allegato before showing the form. The authentication panel
''' edits and saves login, password, copy address, port and SSL flag. Sending saves only server and
''' sender, then builds the message from the fields and attachment list. Attachments are added by a
''' file dialog, removed by selection and opened by double-click.
''' </summary>
Public Class FrmEmail
    Public Allegato As String

    Private Sub FrmEmail_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        smtpx.Text = ""
        Mittente.Text = ""
        Destinatario.Text = ""
        Oggetto.Text = ""
        CopiaEmaiAnchaA.Text = ""
        Corpo.Text = ""

        ListAllegati.Items.Clear()
        smtpx.Text = GetSetting("TalreDor", "Mpu", "smtp", "")
        Mittente.Text = GetSetting("TalreDor", "Mpu", "mittente", "")
        AccountSmtp.Text = GetSetting("TalreDor", "Mpu", "Accountsmtp", "")

        PasswordSmtp.Text = GetSetting("TalreDor", "Mpu", "PasswordSmtp", "")
        CopiaEmaiAnchaA.Text = GetSetting("TalreDor", "Mpu", "CopiaEmaiAncheA", "")
        ' Val gives 0 for a non-numeric stored port; when nothing is stored the default 25 is
        ' used.
        PortaSmtp.Value = Val(GetSetting("TalreDor", "Mpu", "PortaSmtp", "25"))
        ' Any stored value other than "0" counts as SSL on, matching the "1"/"0" written by
        ' Button1_Click.
        If GetSetting("TalreDor", "Mpu", "SSLSmtp", "0") = "0" Then
            SSLSmtp.Checked = False
        Else
            SSLSmtp.Checked = True
        End If

        ' The authentication panel stays hidden until Autenticazione is clicked.
        PanelAutenticazione.Visible = False
        ' A Nothing or empty Allegato compares equal to "" in VB, so no item is added.
        If Allegato <> "" Then
            ListAllegati.Items.Add(Allegato)
        End If
    End Sub

    Private Sub BtnInvia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnInvia.Click
        Dim i As Integer

        ' Server and sender are saved before the send, so they are kept even when sending fails.
        SaveSetting("TalreDor", "Mpu", "smtp", smtpx.Text)
        SaveSetting("TalreDor", "Mpu", "mittente", Mittente.Text)
        Cursor.Current = Cursors.WaitCursor
        Dim m = New System.Net.Mail.MailMessage
        Dim client = New System.Net.Mail.SmtpClient(smtpx.Text, PortaSmtp.Value)

        Try
            ' SSL and credentials are applied only when an account name is given; otherwise
            ' EnableSsl and Credentials keep the client's defaults.
            If AccountSmtp.Text <> "" Then 'c'è l'autenticazione smtp
                If SSLSmtp.Checked = True Then 'connessione crittata
                    client.EnableSsl = True
                Else
                    client.EnableSsl = False
                End If
                client.Credentials = New System.Net.NetworkCredential(AccountSmtp.Text, PasswordSmtp.Text)
            End If


            'Creation of message
            For i = 0 To ListAllegati.Items.Count - 1
                ' Each list item is a file path; a missing file throws here and the catch reports
                ' it before anything is sent.
                m.Attachments.Add(New System.Net.Mail.Attachment(ListAllegati.Items(i)))
            Next i
            m.From = New System.Net.Mail.MailAddress(Mittente.Text)
            ' Adding a string accepts comma-separated addresses; an empty or malformed recipient
            ' throws into the catch.
            m.To.Add(Destinatario.Text)
            If CopiaEmaiAnchaA.Text <> "" Then
                m.Bcc.Add(CopiaEmaiAnchaA.Text)
            End If
            m.Subject = Oggetto.Text
            m.Body = Corpo.Text
            'Sending...
            client.Timeout = 100000
            client.Send(m)
            MsgBox("mail inviata")
            ' The form closes only on success; after a failure it stays open with all fields
            ' intact for another try, and the disposal below runs either way.
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        m.Dispose()
        client.Dispose()
        Cursor.Current = Cursors.Arrow
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Saves only the panel's settings; server and sender are saved by BtnInvia_Click.
        SaveSetting("TalreDor", "Mpu", "Accountsmtp", AccountSmtp.Text)
        SaveSetting("TalreDor", "Mpu", "PasswordSmtp", PasswordSmtp.Text)
        SaveSetting("TalreDor", "Mpu", "CopiaEmaiAncheA", CopiaEmaiAnchaA.Text)
        SaveSetting("TalreDor", "Mpu", "PortaSmtp", PortaSmtp.Value.ToString)
        If SSLSmtp.Checked = True Then
            SaveSetting("TalreDor", "Mpu", "SSLSmtp", "1")
        Else
            SaveSetting("TalreDor", "Mpu", "SSLSmtp", "0")
        End If
        PanelAutenticazione.Visible = False
    End Sub

    Private Sub Autenticazione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Autenticazione.Click
        PanelAutenticazione.Visible = True
        ' Moving the panel to Panel1's left edge places it over that area.
        PanelAutenticazione.Left = Panel1.Left
    End Sub

    Private Sub ListAllegati_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListAllegati.MouseDoubleClick
        ' A double-click on empty space leaves SelectedItem as Nothing, so nothing is opened.
        If ListAllegati.SelectedItem IsNot Nothing Then
            Utility.Util.ApriConSistema(ListAllegati.SelectedItem)
        End If
    End Sub

    Private Sub ListAllegati_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListAllegati.SelectedIndexChanged

    End Sub


    Private Sub Esci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Esci.Click
        Me.Close()
    End Sub

    Private Sub AggiungiAllegato_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AggiungiAllegato.Click
        Dim ofdselection As New OpenFileDialog
        ofdselection.Title = "Aggiungi allegato"
        ofdselection.InitialDirectory = "C:\"
        ofdselection.Filter = "All files (*.*)|*.*|All files (*.*)|*.*"
        ofdselection.FilterIndex = 2
        ' RestoreDirectory puts the process's current directory back after browsing.
        ofdselection.RestoreDirectory = True
        If ofdselection.ShowDialog() = DialogResult.OK Then
            ListAllegati.Items.Add(ofdselection.FileName)
        End If

    End Sub

    Private Sub EliminaAllegato_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EliminaAllegato.Click
        ' SelectedIndex is -1 when nothing is selected, which would make RemoveAt throw.
        If ListAllegati.SelectedIndex <> -1 Then
            ListAllegati.Items.RemoveAt(ListAllegati.SelectedIndex)
        End If
    End Sub


End Class
