' Retrieves and removes files from a remote server over SFTP and, separately, moves single files
' over plain FTP. The SftpClientManager methods rely on its Connect and outputDirectory members
' and open a new connection on each call. DownloadFile picks the newest remote file matching a
' name prefix and turns a two-letter code in its name into a numeric status. It then saves that
' file and deletes it through DeleteFileSFTP, which opens a second connection while the first is
' still open. Remote deletion happens only when ge.DaNoi() returns False. FtpClientManager builds
' one FtpWebRequest per operation from the stored host, credentials and folders.
Partial Class InvioRicezione
  Inherits System.Windows.Forms.Form
#Region "SftpClientManager"
  Partial Public Class SftpClientManager
    ''' <summary>
    ''' Returns a map from file name to bytes for each .xml file downloaded. A missing folder yields
    ''' an empty map. Any exception stops the loop and returns the files gathered so far, and the
    ''' error is only written to the console.
    ''' </summary>
    Public Function DownloadAllFilesFromSFTPFolder(remoteFolderPath As String, Percorso1 As String, Percorso2 As String, ge As GeneralCls.GeneralCls) As Dictionary(Of String, Byte())
      Dim downloaded As New Dictionary(Of String, Byte())

      Try
        Using sftp = Connect()
          If sftp.Exists(remoteFolderPath) Then
            Dim files = sftp.ListDirectory(remoteFolderPath)
            For Each file In files
              ' Lowercasing the name makes the match case-insensitive, so ".XML" files are
              ' included too.
              If Not file.IsDirectory AndAlso file.Name.ToLower().EndsWith(".xml") Then
                Dim remoteFilePath As String = remoteFolderPath & "/" & file.Name
                Using ms As New IO.MemoryStream
                  sftp.DownloadFile(remoteFilePath, ms)
                  Dim fileBytes = ms.ToArray()
                  downloaded(file.Name) = fileBytes
                  Dim percorsi = {System.IO.Path.Combine(Percorso1, file.Name), System.IO.Path.Combine(Percorso2, file.Name)}

                  For Each percorso In percorsi
                    ' Existing local files are overwritten. A write failure jumps to the outer
                    ' Catch and leaves the remote file in place.
                    IO.File.WriteAllBytes(percorso, fileBytes)
                  Next
                  ' The remote file is removed only when both local copies exist; otherwise it
                  ' stays and is fetched again on the next call.
                  If (ge.DaNoi() = False) AndAlso (IO.File.Exists(percorsi(0))) AndAlso (IO.File.Exists(percorsi(1))) Then
                    sftp.DeleteFile(remoteFilePath)
                  End If
                End Using
              End If
            Next
          End If
        End Using
      Catch ex As Exception
        Console.WriteLine($"Si è verificato un errore durante il download dei file: {ex.Message}")
      End Try

      Return downloaded
    End Function
    ''' <summary>
    ''' Returns True only when the file existed in outputDirectory and was deleted. A missing file
    ''' or any exception, such as a connection failure, returns False with a console message.
    ''' </summary>
    Public Function DeleteFileSFTP(remoteFileName As String) As Boolean
      Try
        Using sftpClient = Connect()
          Dim remoteFilePath As String = outputDirectory & "/" & remoteFileName
          If sftpClient.Exists(remoteFilePath) Then
            sftpClient.DeleteFile(remoteFilePath)
            Console.WriteLine("File eliminato con successo.")
            Return True
          Else
            Console.WriteLine("Eliminazione fallita: il file non è stato trovato sul server.")
            Return False
          End If
        End Using
      Catch ex As Exception
        Console.WriteLine($"Si è verificato un errore durante l'eliminazione: {ex.Message}")
        Return False
      End Try
    End Function
    Public Function DownloadFile(InizioNomeFile As String, localPath As String, ge As GeneralCls.GeneralCls) As Selnora.FatturaInviata
      Dim z_Fatt As New Selnora.FatturaInviata
      Using sftp = Connect()
        ' Removing the extension lets "ABC.xml" match remote names such as "ABC_…" that begin with
        ' "ABC". The StartsWith comparison is case-sensitive.
        Dim z_NomefileDuePunti As String = IO.Path.GetFileNameWithoutExtension(InizioNomeFile)
        Dim files = sftp.ListDirectory(outputDirectory).
                    Where(Function(f) IO.Path.GetFileName(f.Name).StartsWith(z_NomefileDuePunti)).ToList()
        ' Connect and ListDirectory are outside the Try, so their exceptions reach the caller. No
        ' match returns an object whose only explicit setting is a Nothing partner status.
        If files.Count = 0 Then
          z_Fatt.z_PartnerStatus = Nothing
          Return z_Fatt
        End If
        ' Only the newest file by LastWriteTime is examined; older matches are ignored.
        Dim z_MostRecentFile As String = files.OrderByDescending(Function(f) f.LastWriteTime).First().Name
        Dim statusMapping = New Dictionary(Of String, Integer) From {{"RC", 9000}, {"NS", 7000},
                                                                   {"MC", 6000}, {"NE", 9001},
                                                                   {"MT", 9001}, {"EC", 9001},
                                                                   {"SE", 9001}, {"DT", 8000},
                                                                   {"AT", 5000}}
        Try
          ' The status is the two characters at index 20 and 21 of the name, uppercased. A name
          ' shorter than 22 characters throws, and the Catch below records the exception.
          Dim statusString = z_MostRecentFile.Substring(20, 2).ToUpper()
          If statusMapping.ContainsKey(statusString) Then
            Dim z_ID = statusMapping(statusString)
            z_Fatt.z_NostroStatus = z_ID
            z_Fatt.z_Key = z_MostRecentFile
            z_Fatt.z_PartnerStatus = statusString
            ' The remote copy is deleted only when the download reported success and DaNoi() is
            ' False.
            If DownloadFileSFTP(z_MostRecentFile, ge.CartFattElettrAttiveRicevuteConsegna(FunzioniComuni.DbDitta.DirDittaCorrente)) Then
              If ge.DaNoi() = False Then
                DeleteFileSFTP(z_MostRecentFile)
              End If
            End If
          Else
            ' Unrecognised codes still get status 9001 and a local copy, but the remote file is
            ' never deleted on this path.
            z_Fatt.z_NostroStatus = "9001"
            z_Fatt.z_Key = z_MostRecentFile
            z_Fatt.z_PartnerStatus = statusString
            DownloadFileSFTP(z_MostRecentFile, ge.CartFattElettrAttiveRicevuteConsegna(FunzioniComuni.DbDitta.DirDittaCorrente))
          End If
        Catch ex As Exception
          ' The exception is stored rather than thrown, so callers must check z_Exception; fields
          ' assigned before the failure keep their values.
          z_Fatt.z_Exception = ex
        End Try
      End Using
      Return z_Fatt

    End Function

  End Class
  Public Class FtpClientManager
    Private ReadOnly host As String
    Private ReadOnly username As String
    Private ReadOnly password As String
    Private ReadOnly inputDirectory As String
    Private ReadOnly outputDirectory As String
    Public Sub New(host As String, username As String, password As String,
                   inputDirectory As String, outputDirectory As String)
      Me.host = host
      Me.username = username
      Me.password = password
      Me.inputDirectory = inputDirectory
      Me.outputDirectory = outputDirectory
    End Sub
    Private Function CreateFtpWebRequest(path As String, method As String) As Net.FtpWebRequest
      Dim request As Net.FtpWebRequest = CType(Net.WebRequest.Create(New Uri($"ftp://{host}/{path}")), Net.FtpWebRequest)
      request.Method = method
      request.Credentials = New Net.NetworkCredential(username, password)
      ' Passive mode, binary transfer so bytes arrive unchanged, and no keep-alive, so each
      ' request uses its own connection.
      request.UsePassive = True
      request.UseBinary = True
      request.KeepAlive = False
      Return request
    End Function
    Public Sub UploadFile(localFilePath As String)
      Try
        ' The remote name is inputDirectory plus the local file's name.
        Dim remoteFilePath As String = IO.Path.Combine(inputDirectory, IO.Path.GetFileName(localFilePath))
        Dim request = CreateFtpWebRequest(remoteFilePath, Net.WebRequestMethods.Ftp.UploadFile)
        Using fileStream As New IO.FileStream(localFilePath, IO.FileMode.Open, IO.FileAccess.Read)
          Using requestStream As IO.Stream = request.GetRequestStream()
            fileStream.CopyTo(requestStream)
          End Using
        End Using
        ' Requesting the response after the upload stream closes completes the transfer and
        ' surfaces any server error as an exception.
        Using response = CType(request.GetResponse(), Net.FtpWebResponse)
        End Using
      Catch ex As Exception
        ' Errors propagate unchanged to the caller.
        Throw
      End Try
    End Sub
    Public Sub DownloadFile(remoteFileName As String, localPath As String)
      Try
        Dim remoteFilePath As String = IO.Path.Combine(outputDirectory, remoteFileName)
        Dim request = CreateFtpWebRequest(remoteFilePath, Net.WebRequestMethods.Ftp.DownloadFile)
        Using response = CType(request.GetResponse(), Net.FtpWebResponse)
          Using responseStream = response.GetResponseStream()
            ' FileMode.Create overwrites any existing local file with the same name.
            Using fileStream As New IO.FileStream(IO.Path.Combine(localPath, remoteFileName), IO.FileMode.Create)
              responseStream.CopyTo(fileStream)
            End Using
          End Using
        End Using
      Catch ex As Exception
        Throw
      End Try
    End Sub
    End Class
#End Region
End Class
