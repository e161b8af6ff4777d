Imports System.IO

''' <summary>
''' Opens a new message in the desktop mail program (zzAnagrafiche, "invia mail"). The caller sets
''' recipient, subject, text and attachment and shows the form: showing it writes them as an
''' unsent .eml draft, with the attachment when the file exists, and opens the draft; the caller
''' then closes the form. The sender is the company's DatiDitta/EmailDesktopMittente setting. A
''' recipient that is not an e-mail address (the "Inserire Email" prompt) is left for the user to
''' type in the mail program.
''' </summary>
Public Class EmailDesktop
    Inherits System.Windows.Forms.Form

    Public EmailDestinatario As String = ""
    Public EmailOggetto As String = ""
    Public EmailMessaggio As String = ""
    Public EmailAllegato As String = ""

    Private Ge As New GeneralCls.GeneralCls

    Private Sub EmailDesktop_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim EmailMittente As String
        Dim EN As New MdbSQL.Mengine
        Dim db As New MdbSQL.Mdb
        db.Open(EN, FunzioniComuni.DbDitta.StrConn, Nothing, Nothing, Nothing, False, False)
        EmailMittente = Ge.ReadINIfile(db, "DatiDitta", "EmailDesktopMittente", "")
        db.mClose()

        Try
            Dim mm As New System.Net.Mail.MailMessage()
            If EmailMittente = "" Then EmailMittente = "emailmittente@xxx.it"
            mm.From = New System.Net.Mail.MailAddress(EmailMittente)
            For Each Indirizzo In Split(EmailDestinatario, ";")
                If CommonExtend.IsValidEmailAddress(Trim(Indirizzo)) Then mm.To.Add(Trim(Indirizzo))
            Next
            mm.Subject = EmailOggetto
            mm.Body = EmailMessaggio
            If EmailAllegato <> "" AndAlso File.Exists(EmailAllegato) Then
                mm.Attachments.Add(New System.Net.Mail.Attachment(EmailAllegato))
            End If
            ' X-Unsent makes the mail program open the .eml as a draft to complete and send.
            mm.Headers.Add("X-Unsent", "1")
            Dim NomeEml As String = Path.Combine(Path.GetTempPath(), "EmailDesktop.eml")
            MpuRe2.FrmAnteprima.SaveMailMessage(mm, NomeEml)
            mm.Dispose()
            Utility.Util.ApriConSistema(NomeEml)
        Catch ex As Exception
            MessageBox.Show("Dati non corretti, il messaggio non può essere creato" & vbCrLf & ex.Message)
        End Try
    End Sub

End Class
