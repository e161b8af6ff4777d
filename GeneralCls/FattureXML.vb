' Uploads a local file by FTP into the server's FattAtt folder, then checks that the listed remote
' size matches the local one. The file length is stored first, so the BytesTransferred handler can
' raise Percentuale as a whole-number progress percentage.
Imports EnterpriseDT.Net.Ftp
Public Class FattureXML
    Public Event Percentuale(ByVal Perc As Integer)
    Dim WithEvents Ft As New FTPConnection
    Dim CurFileBytes As Long = 0
    Sub New(ByVal Server As String, ByVal Utente As String, ByVal Password As String)
        Ft.ServerAddress = Server
        Ft.UserName = Utente
        Ft.Password = Password
    End Sub
    Private Sub InviaFattura(ByVal PI As String, ByVal NOP As String, ByVal NomeFile As String, ByVal Cartella As String)
        Ft.Connect()
        Try
        Ft.ChangeWorkingDirectory("FattAtt")
        ' Must be set before UploadFile, because the progress handler divides by it.
        CurFileBytes = FileLen(Cartella & "\" & NomeFile)
        Ft.UploadFile(NomeFile, Cartella & "\" & NomeFile)
        Ft.EventsEnabled = True
        For Each f As FTPFile In Ft.GetFileInfos
            If f.Name = NomeFile Then
                If FileLen(Cartella & "\" & NomeFile) = f.Size Then
                    Exit For
                Else
                    MsgBox("errore")
                    Exit For
                End If
            End If
        Next
        Finally
        ' Closes even if the upload or listing throws, but Connect sits outside the Try.
        Ft.Close()
        End Try
    End Sub
    Private Sub Ft_BytesTransferred(ByVal sender As Object, ByVal e As EnterpriseDT.Net.Ftp.BytesTransferredEventArgs) Handles Ft.BytesTransferred
        ' Skips empty or unset lengths to avoid dividing by zero.
        If CurFileBytes <= 0 Then Exit Sub
        Dim Perc As Integer
        ' Int truncates, so 1000 of 3000 bytes gives 33.
        Perc = Int((e.ByteCount * 100) / CurFileBytes)
        RaiseEvent Percentuale(Perc)
    End Sub
End Class
