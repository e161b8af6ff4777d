' Shows an error report and mails it, with a zipped data folder, to a support address. The
' constructor keeps the exception and records up to five calling methods, and the Load handler
' turns them into the report text. The send button checks the optional reply address and zips the
' folder from Util.DirTxtLegge into TI2.zip in the temp folder. It then calls InviaEmail, which
' attaches that same file, so the archive must be saved before the mail is built.
Imports System.IO
Imports System.IO.Compression
Imports System.Data.OleDb
Imports System.Net
Imports System.Net.Mail
Imports Utility
Imports System.Threading
Imports System.Drawing.Imaging
Imports Ionic.Zip
Imports BrariZa

Public Class FrmErrore

    ''' <summary>
    ''' Per le segnalazioni degli errori
    ''' </summary>
    ''' <remarks></remarks>
    Dim Stack, Errore As String, _M, _er
    Dim Cartella As String


    Private Sub FrmErrore_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load


        Dim s As String = _er.Message + vbCrLf + _er.Source
        ' GetSetting reads the stored connection string, so the report shows which company
        ' database was in use.
        Me.TextBox1.Text = "Ditta: " & GetSetting("TalreDor", "Cartelle", "StrConn") & vbCrLf
        TextBox1.Text += s & vbCrLf
        TextBox1.Text += "----------------------------------------------------------" & vbCrLf
        TextBox1.Text += Stack & vbCrLf

    End Sub

    Sub New(ByVal M As Object, ByVal er As Exception)

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
        _M = M
        _er = er

        Try
            Dim tr = New System.Diagnostics.StackTrace
            ' Frame 0 is this constructor, so frames 1 to 5 are its callers. When there are fewer
            ' frames, GetFrame returns Nothing, the empty Catch ends the loop, and the lines
            ' already gathered are kept.
            For i = 1 To 5
                Dim met As System.Reflection.MethodBase = (New System.Diagnostics.StackTrace).GetFrame(i).GetMethod()
                Stack += met.Name & "  *  " & met.ReflectedType.Name & vbCrLf
            Next
        Catch ex As Exception
        End Try

        ' Aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent

    End Sub

    Private Sub InviaErrore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InviaErrore.Click
        Dim Dir = Util.DirTxtLegge

        ' The reply address is optional, so an empty box skips validation.
        If (Email.Text <> "" AndAlso EmailValida(Email.Text) = False) Then
            MsgBox("Email non valida")
            Email.Focus()
            Exit Sub
        End If

        Label3.Visible = True : Label3.Refresh()
        Me.Cursor = Cursors.WaitCursor


        'Ionic.Zip
        Try
            Using ZipN As New Ionic.Zip.ZipFile

                ' Files keep their layout beneath a TI2 folder inside the archive.
                ZipN.AddDirectory(Dir, "TI2")
                ZipN.CompressionMethod = Ionic.Zip.CompressionMethod.BZip2
                ZipN.ParallelDeflateThreshold = -1
                ZipN.Save(Path.GetTempPath & "TI2.zip")
            End Using
        Catch ex As Exception
            Label3.Visible = False
            Me.Cursor = Cursors.Default
            Call MsgBox(ex.ToString)
            Exit Sub
        End Try
        ' The size is shown in whole kilobytes: 123456 bytes gives 123.
        Label4.Text = Int(New System.IO.FileInfo(Path.GetTempPath & "TI2.zip").Length / 1000).ToString
        Label4.Visible = True : Label4.Refresh()
        InviaEmail()
        Me.Cursor = Cursors.Default
    End Sub

    Sub InviaEmail()
        Dim Email As New System.Net.Mail.MailMessage
        Dim Mail As New SmtpClient("posta.assistenza.example", 25)

        Try
            Mail.Credentials = New System.Net.NetworkCredential("errori@assistenza.example", System.Configuration.ConfigurationManager.AppSettings("Errori.Password"))
            Email.Attachments.Add(New Attachment(Path.GetTempPath & "TI2.zip"))
            Mail.Timeout = New System.IO.FileInfo(Path.GetTempPath & "TI2.zip").Length
            Email.From = New MailAddress("errori@mittente.example")
            Email.To.Add("errori@assistenza.example")
            Email.Subject = "ErroriTalreDor"
            Email.Body = "Email: " + Me.Email.Text + vbCrLf + vbCrLf + TextBox1.Text
            Mail.Send(Email)
            Call MsgBox("segnalazione inviata")
            Me.Close()
        Catch ex As Exception
            Call MsgBox(ex.ToString)
        Finally
            Email.Dispose()
            Mail.Dispose()
        End Try
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Function EmailValida(ByVal s As String) As Boolean
        Try
            Dim a As New System.Net.Mail.MailAddress(s)
        Catch
            Return False
        End Try
        If InStr(s, ".") > 0 Then Return True Else Return False
    End Function
End Class
