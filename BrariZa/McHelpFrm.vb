' Shows local HTML help pages in the Wb1 browser control, taking the folder from a registry
' setting and the page from NomeForm and NomeCtrl or from FileDaAprire. Links starting with HTTP
' are passed to the system instead of loading in the window. A keyword search scans every page in
' the folder, writes a results page to the temp directory and opens it. The other buttons delete,
' edit, print, refresh or move back and forward, and delete and edit depend on the NomeFile set
' during Load.
Imports BrariZa.FTP
Imports Microsoft.Win32
Imports System.IO
Imports Varie
Public Class McHelpFrm
    Public NomeForm As String
    Public NomeCtrl As String
    Public CaptionForm As String
    Dim NomeFile As String
    Public FileDaAprire As String
    Dim Cartella As String
    Private WithEvents Ftp As FTPclient
    Private Sub McHelpFrm_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        ' The page name becomes NomeForm-NomeCtrl.html, so form "Clienti" with control "Salva"
        ' opens "Clienti-Salva.html".
        NomeCtrl &= ".html"
        ' The value "SI" selects the fixed folder and shows Group1. Any other value, including the
        ' default "" when the setting is missing, uses McHelp beside the executable.
        If GetSetting("TalreDor", "DaNoi", "DaNoi", "") = "SI" Then
            Cartella = "C:\A33\Mc SqlServer\McHelp\"
            Group1.Visible = True
        Else
            Cartella = My.Application.Info.DirectoryPath & "\McHelp\"
            Group1.Visible = False
        End If
        NomeFile = NomeForm & "-" & NomeCtrl

        ' A non-empty FileDaAprire replaces the built name. Delete and edit later drop any "#"
        ' part of NomeFile.
        If FileDaAprire <> "" Then
            NomeFile = FileDaAprire
        End If
        Wb1.Navigate(Cartella & "HTMLx\" & NomeFile)
        Me.Text = "Help TalreDor"
    End Sub
    Private Sub Wb1_Navigating(sender As System.Object, e As System.Windows.Forms.WebBrowserNavigatingEventArgs) Handles Wb1.Navigating
        ' Comparing the upper-cased first four characters catches both http and https. Navigation
        ' is cancelled so the link opens outside the window.
        If Mid(e.Url.ToString.ToUpper, 1, 4) = "HTTP" Then
            Utility.Util.ApriConSistema(e.Url.ToString)
            e.Cancel = True
        End If
        ' Mid is 1-based, so LastIndexOf + 2 starts just after the last "/". For example,
        ' ".../HTMLx/a.html" shows "a.html", at most 100 characters.
        Label1.Text = Mid(e.Url.ToString, e.Url.ToString.LastIndexOf("/") + 2, 100)
    End Sub
    Private Sub McHelpFrm_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick

    End Sub
    Private Sub EliminaPDFWord_Click(sender As System.Object, e As System.EventArgs) Handles EliminaPDFWord.Click
        If MsgBox("Elimino", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' Navigating away and pumping messages lets the browser move off the page before the
            ' file under it is deleted. The "#" fragment is split off to get the file name.
            Wb1.Navigate("")
            While Wb1.IsBusy
                Application.DoEvents()
            End While
            System.Threading.Thread.Sleep(1000)
            For I = 0 To 1000
                Application.DoEvents()
            Next
            System.Threading.Thread.Sleep(1500)
            File.Delete(Cartella & "HTMLx\" & NomeFile.Split("#"c)(0))
        End If
        Wb1.Refresh()
    End Sub
    Private Function AcrobatReaderInstallato() As Boolean
        ' True when the key HKLM\Software\Adobe\Acrobat Reader exists.
        If Registry.LocalMachine.OpenSubKey("Software").OpenSubKey("Adobe").OpenSubKey("Acrobat Reader") Is Nothing Then
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Download progress from the FTP client. The explicit refreshes repaint the label while the
    ''' transfer runs.
    ''' </summary>
    Private Sub Ftp_PercCompletata(P As Integer) Handles Ftp.PercCompletata
        Label2.Text = "Sto scaricando Adobe Reader... " & P & "%"
        Me.Refresh()
        Label2.Refresh()
    End Sub
    Private Sub Indietro_Click(sender As System.Object, e As System.EventArgs) Handles Indietro.Click
        Wb1.GoBack()
    End Sub
    Private Sub Avanti_Click(sender As System.Object, e As System.EventArgs) Handles Avanti.Click
        Wb1.GoForward()
    End Sub
    Private Sub Trova_Click(sender As System.Object, e As System.EventArgs) Handles Trova.Click
        Dim NomeFiles() As String
        Dim ParoleCercare() As String
        Dim Ris() As String
        Dim RisUrl() As String
        Dim I As Integer
        Dim X As Integer
        Dim CMD As String

        If Txt.Text = "" Then
            MsgBox("Inserire le parole da cercare")
            Exit Sub
        End If
        Try
            File.Delete(My.Computer.FileSystem.SpecialDirectories.Temp & "HTMLx\McCerca.html")
        Catch ex As Exception

        End Try
        NomeFiles = Directory.GetFiles(Cartella & "HTMLx", "*.html")
        ' Words are split on single spaces, so a double space produces an empty word, which every
        ' page contains.
        ParoleCercare = Txt.Text.ToLower.Split(" ")
        ReDim Ris(0)
        ReDim RisUrl(0)
        For I = 0 To NomeFiles.Count - 1
            If InStr(NomeFiles(I).ToUpper, "INFOLIC.HTML") = 0 Then
                Dim S As String = File.ReadAllText(NomeFiles(I))
                S = S.ToLower
                Dim Tm As Integer = 0
                For X = 0 To ParoleCercare.Count - 1
                    If S.Contains(ParoleCercare(X)) Then
                        Tm += 1
                    End If
                Next
                ' After the loop X equals the word count, so a page matches only if it contains
                ' all the words. For "stampa fattura", a page with only "stampa" gives Tm=1, X=2
                ' and is skipped.
                If Tm = X Then
                    ' Ris starts with an empty slot 0, so results begin at index 1. That is why
                    ' the output loop starts at 1.
                    ReDim Preserve Ris(Ris.Length)
                    Ris(Ris.Length - 1) = NomeFiles(I)
                    Dim NomeUrl As String = ""
                    Try
                        If InStr(S, "<meta name=""indice"" content=") > 0 Then
                            ' The search text is 28 characters long, so +29 also skips the opening
                            ' quote, and "- 2" drops the closing quote. For example,
                            ' content="stampe"> gives "stampe", lower-cased like S.
                            NomeUrl = Mid(S, InStr(S, "<meta name=""indice"" content=") + 29, 200)
                            NomeUrl = Mid(NomeUrl, 1, InStr(NomeUrl, ">") - 2)
                        End If

                        ' A content of "xxxxxxxxxx" is replaced by the <title> text. Any parse
                        ' error leaves NomeUrl as it was.
                        If NomeUrl = "xxxxxxxxxx" Then
                            NomeUrl = Mid(S, InStr(S, "<title>") + 7, 200)
                            NomeUrl = Mid(NomeUrl, 1, InStr(NomeUrl, "</title>") - 1)
                        End If
                    Catch ex As Exception

                    End Try
                    ReDim Preserve RisUrl(Ris.Length)
                    RisUrl(Ris.Length - 1) = NomeUrl
                End If
            End If
        Next
        Dim S2 As String = "<HTML><HEAD></HEAD><BODY>"

        For I = 1 To Ris.Length - 1
            Dim NomeUrl As String = Mid(Ris(I), Ris(I).LastIndexOf("\") + 2, 100)
            S2 &= "<P><A HREF=""" & Ris(I) & """><FONT FACE=""Arial, sans-serif""><FONT SIZE=2 STYLE=""font-size: 11pt"">" & RisUrl(I) & "</FONT></FONT></A></P>" & vbCrLf
        Next
        S2 &= "</BODY></HTML>"
        File.WriteAllText(My.Computer.FileSystem.SpecialDirectories.Temp & "\McCerca.html", S2)
        Wb1.Navigate(My.Computer.FileSystem.SpecialDirectories.Temp & "\McCerca.html")
    End Sub
    Private Sub Stampa_Click(sender As System.Object, e As System.EventArgs) Handles Stampa.Click
        Wb1.ShowPrintPreviewDialog()
    End Sub
    Private Sub Modifica_Click(sender As System.Object, e As System.EventArgs) Handles Modifica.Click
        ' Expression Web is started from the htmlx folder with the file name minus any "#" part.
        Me.TopMost = False
        Dim P As Process
        Dim FileName As String
        FileName = Me.NomeFile
        If FileName.Contains("#") Then
            FileName = Mid(FileName, 1, FileName.IndexOf("#"))
        End If
        P = New Process
        P.StartInfo.WorkingDirectory = Cartella & "\htmlx\"
        If InStr(NomeFile, "#") <> 0 Then
            NomeFile = Mid(NomeFile, 1, InStr(NomeFile, "#") - 1)
        End If
        P.StartInfo.FileName = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86) & "\Microsoft Expression\Web 4\ExpressionWeb.exe"
        P.StartInfo.Arguments = FileName
        P.Start()
        Me.Enabled = True
    End Sub
    Private Sub Txt_TextChanged(sender As System.Object, e As System.EventArgs) Handles Txt.TextChanged
        ' After typing, the Enter key runs the search.
        Me.AcceptButton = Trova
        Me.UpdateDefaultButton()
    End Sub
    Private Sub BtnRefresh_Click(sender As System.Object, e As System.EventArgs) Handles BtnRefresh.Click
        Wb1.Refresh()
    End Sub
End Class
