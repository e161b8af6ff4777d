' Downloads a URL to a local file in fixed-size chunks and raises Perc with the percentage done.
' The URL is opened once just to read Content-Length, then requested again for the data. Any
' existing output file is deleted first.
Imports System.Net
Imports System.IO
Public Class HttpDownload
        Public Event Perc(ByVal P As Integer)
        Public Sub MyDownloadFile(ByVal url As System.Uri, ByVal outputFilePath As String)

            Const BUFFER_SIZE As Integer = 16384  'buffer size, yous should test and pick what is best for your application.


            Dim coReader As New WebClient
            Dim Response As New WebHeaderCollection
            Dim buffer As Stream

            buffer = coReader.OpenRead(url.AbsoluteUri)

            Dim lngFileSize As Long = coReader.ResponseHeaders.Get("Content-Length")  'get the file size
            buffer.Close()

            Dim lngBytesDownloaded As Long, bytesReceivedFromRemote As Integer
            Dim IntPercComp As Integer


            ' Any error from deleting, such as a missing file, is ignored.
            Try
                Kill(outputFilePath)
            Catch ex As Exception

            End Try
            Dim localFile As FileStream = File.Create(outputFilePath, BUFFER_SIZE)

            Using localFile

                ''Create the web request  
                Dim remoteFile As WebResponse = WebRequest.Create(url).GetResponse()

                Using remoteFile


                    Dim remoteStream As Stream = remoteFile.GetResponseStream


                    Using remoteStream
                        Dim bytesBuffer(BUFFER_SIZE - 1) As Byte
                        Do
                            ' Lets the UI process pending messages, including Perc handlers,
                            ' between chunks.
                            Application.DoEvents()
                            ' The last Read returns 0. That writes nothing, raises Perc once more
                            ' and ends the loop.
                            bytesReceivedFromRemote = remoteStream.Read(bytesBuffer, 0, BUFFER_SIZE)
                            localFile.Write(bytesBuffer, 0, bytesReceivedFromRemote)
                            lngBytesDownloaded += bytesReceivedFromRemote
                            ' The division is floating-point and is then rounded to Integer: 8192
                            ' of 65536 bytes gives 12.5, stored as 12. With a size of 0 the value
                            ' stays 0 until the final Perc(100).
                            If lngFileSize > 0 Then IntPercComp = (lngBytesDownloaded * 100 / lngFileSize)
                            If IntPercComp > 100 Then IntPercComp = 100
                            RaiseEvent Perc(IntPercComp)
                        Loop While bytesReceivedFromRemote > 0
                        RaiseEvent Perc(100)
                    End Using
                End Using

            End Using

        End Sub

    End Class
