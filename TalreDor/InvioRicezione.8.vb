' Handles received and sent electronic invoices on the InvioRicezione form and exports invoice
' files to a FilesPerCommercialista folder tree. A received invoice is opened in one of two ways,
' chosen by PartnerScelto: its XML is fetched by HTTP GET from the hub API or read through
' SelnoraFatRic, written to the temp folder, and then handed back to RegistrazioniIva or shown.
' The export routines write sent invoices from ByteFattXml into folders per year and month, and
' download received invoices over SFTP into ByteFiles. The nested SftpClientManager keeps the
' connection settings and opens a new connection for each operation. The partner choice is stored
' with Ge.WriteINIfile, and the form is then reloaded.
Imports MdbSQL
Imports System.Net
Imports System.Net.Mail
Imports System.Threading
Imports System.Math
Imports System.IO.Compression
Imports ReferenceComune
Imports EngineXml
Imports Selnora
Imports Selnora.Responses
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports Extensions
Imports System.IO
Imports Renci.SshNet
Imports BrariZa.Grid
Imports System.Globalization
Partial Public Class InvioRicezione
  Inherits System.Windows.Forms.Form


  ''' <summary>
  ''' Opens the selected received invoice: gets its XML bytes from the hub (partner 10) or from
  ''' SelnoraFatRic, writes them to the temp folder, then either hands the file back to
  ''' RegistrazioniIva or shows it here.
  ''' </summary>
  Private Sub GridTmpFatXmlRic_Trovato(ID As Long) Handles GridTmpFatXmlRic.Trovato
    ' Stops at once when SelnoraOperazioneBloccata reports the "CLIC" operation as blocked, before
    ' any database or network work.
    If SelnoraOperazioneBloccata("CLIC") Then Exit Sub
    Dim RsTmpFfTsXmlRic As New Recordset
    RsTmpFfTsXmlRic.Open(db, "select * from TmpFatXmlRic where " & Ge.Cw("id", "=", ID))

    ' Null columns become empty strings, so the later empty-string tests cover both missing and
    ' blank values.
    Dim NomeFileXml As String = If(Convert.ToString(RsTmpFfTsXmlRic("NomeFileXml").Value), "").Trim()
    Dim ReceiveInvoiceProtocol As String = If(Convert.ToString(RsTmpFfTsXmlRic("InvoiceKey").Value), "").Trim()
    ' Read before the recordset is disposed, because it is later passed to RegistrazioniIva or
    ' shown as the receipt date.
    Dim DtRic As DateTime = RsTmpFfTsXmlRic("DtRic").Value
    RsTmpFfTsXmlRic.Dispose()

    ' if ReceiveInvoiceProtocol is null se abbiamo già letto il progressivo SDI da 'Ricevute' della libreria di selnora
    ' e registrato nell'xml, la fattura la prendiamo da arubacloud
    ' é invece null se abbiamo solo letto quelle in 'InvioSelezionate' di selnora cloud
    ' prendiamo quindi il progressivo dall'nomefiles escludendo l'estenzione (.xml oppure .xml.p7m)
    If PartnerScelto = FunzioniComuni.PartnerSdi.HubSdiApi AndAlso ReceiveInvoiceProtocol = "" AndAlso NomeFileXml <> "" Then
      ' Example: "ABC_1.xml" loses 4 characters and gives "ABC_1", while "ABC_1.xml.p7m" does not
      ' end in ".xml" and loses 8 characters instead. The test ignores case, and any other
      ' extension leaves the key empty.
      If NomeFileXml.ToLower.EndsWith(".xml") Then
        ReceiveInvoiceProtocol = NomeFileXml.Substring(0, NomeFileXml.Length - 4).Trim()
      ElseIf NomeFileXml.ToLower.EndsWith(".xml.p7m") Then
        ReceiveInvoiceProtocol = NomeFileXml.Substring(0, NomeFileXml.Length - 8).Trim()
      End If
    End If

    Dim basearray() As Byte = Nothing
    ' The local file keeps the remote file name, so a second open of the same invoice overwrites
    ' the earlier temp copy.
    Dim NomeFileXmlLocale As String = System.IO.Path.GetTempPath & NomeFileXml

    If PartnerScelto = FunzioniComuni.PartnerSdi.HubSdiApi Then
      Dim InvoiceUid As String = ReceiveInvoiceProtocol
      ' Without a key the download URL can't be built, so the method stops before making any
      ' request.
      If InvoiceUid = "" Then
        MsgBox("Impossibile scaricare: identificativo fattura (hub_fattura_uid) non presente nella riga. Verificare che la tabella TmpFatXmlRic abbia la colonna InvoiceKey valorizzata.", MsgBoxStyle.Exclamation)
        Exit Sub
      End If

      ' Trailing slashes are removed so that a base ending in "/" gives
      ' "base/api/fatture/<uid>/xml", not a double slash.
      Dim baseUrl As String = FunzioniComuni.HubSdiBaseUrlDefault.Trim().TrimEnd(New Char() {"/"c})
      Dim apiKey As String = FunzioniComuni.HubSdiApiKeyDefault
      Dim url As String = baseUrl & "/api/fatture/" & InvoiceUid & "/xml"

      Dim logFile As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "TalreDor_download_xml.log")
      ' Logging must never interrupt the download, so a failed write to the log file is swallowed.
      Dim scriviLog As Action(Of String) = Sub(msg As String)
                                             Try
                                               System.IO.File.AppendAllText(logFile, DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & " | " & msg & vbCrLf, System.Text.Encoding.UTF8)
                                             Catch
                                             End Try
                                           End Sub
      scriviLog("--- Download XML fattura passiva ---")
      scriviLog("InvoiceKey (uid): " & InvoiceUid)
      scriviLog("URL: " & url)
      Try
        Dim r As HttpWebRequest = DirectCast(WebRequest.Create(url), HttpWebRequest)
        r.Method = "GET"
        r.Headers("X-API-Key") = apiKey
        ' The timeout is 30000 milliseconds, which is 30 seconds.
        r.Timeout = 30000
        Using response As HttpWebResponse = DirectCast(r.GetResponse(), HttpWebResponse)
          Dim statusNum = CInt(response.StatusCode)
          Dim contentLength = response.ContentLength
          Dim contentType = If(response.ContentType, "")
          scriviLog("HTTP " & statusNum.ToString() & " ContentType=" & contentType & " ContentLength=" & contentLength.ToString())
          ' HttpWebRequest raises a WebException for error statuses, so this Else branch only sees
          ' other non-200 success codes. Those leave basearray as Nothing.
          If response.StatusCode = HttpStatusCode.OK Then
            Using ms As New MemoryStream()
              response.GetResponseStream().CopyTo(ms)
              basearray = ms.ToArray()
            End Using
            scriviLog("Bytes letti: " & If(basearray Is Nothing, "null", basearray.Length.ToString()))
            ' Il server a volte risponde HTTP 200 con body JSON {"error":...} o {"message":...}
            If basearray IsNot Nothing AndAlso basearray.Length > 0 AndAlso contentType.ToLower().Contains("application/json") Then
              Try
                Dim sBody = System.Text.Encoding.UTF8.GetString(basearray)
                If sBody.TrimStart().StartsWith("{") Then
                  Dim jo = Newtonsoft.Json.Linq.JObject.Parse(sBody)
                  Dim serverError As String = ""
                  If jo("error") IsNot Nothing Then serverError = jo("error").ToString()
                  If serverError = "" AndAlso jo("message") IsNot Nothing Then serverError = jo("message").ToString()
                  If serverError <> "" Then
                    scriviLog("Server ha restituito JSON con errore: " & serverError)
                    ' Clearing the array sends a JSON error body down the same "not available"
                    ' path as an empty download.
                    basearray = Nothing
                  End If
                End If
              Catch
              End Try
            End If
          Else
            scriviLog("Status non OK, nessun byte salvato.")
          End If
        End Using
        ' Both a missing body and a zero-length body stop here, so only non-empty content reaches
        ' the temp file.
        If basearray Is Nothing OrElse basearray.Length = 0 Then
          scriviLog("ERRORE: b Is Nothing o Length=0 -> mostro 'File XML non disponibile'")
          MsgBox("File XML non disponibile per questa fattura." & vbCrLf & vbCrLf & "Dettagli in: " & logFile, MsgBoxStyle.Information)
          Exit Sub
        End If
        scriviLog("OK: download completato, " & basearray.Length.ToString() & " bytes.")
      Catch ex As WebException
        Dim resp As HttpWebResponse = DirectCast(ex.Response, HttpWebResponse)
        ' ex.Response is Nothing when the request never got an HTTP reply, such as on a timeout.
        ' The status is then 0, and the generic error message is shown instead of the 404 message.
        Dim statusCode As Integer = If(resp IsNot Nothing, CInt(resp.StatusCode), 0)
        Dim body As String = ""
        ' The error body is read only for the log. Failing to read it is ignored so the message
        ' box is still shown.
        If resp IsNot Nothing AndAlso resp.GetResponseStream() IsNot Nothing Then
          Try
            Using reader As New StreamReader(resp.GetResponseStream(), System.Text.Encoding.UTF8)
              body = reader.ReadToEnd()
            End Using
          Catch
          End Try
        End If
        scriviLog("WebException: HTTP " & statusCode.ToString() & " " & ex.Message)
        If body <> "" Then scriviLog("Response body: " & body)
        If statusCode = 404 Then
          MsgBox("File XML non disponibile per questa fattura (404)." & vbCrLf & vbCrLf & "Log: " & logFile, MsgBoxStyle.Information)
        Else
          MsgBox("Errore download XML Hub SDI: " & ex.Message & vbCrLf & vbCrLf & "Log: " & logFile, MsgBoxStyle.Exclamation)
        End If
        Exit Sub
      Catch ex As Exception
        scriviLog("Exception: " & ex.GetType().Name & " " & ex.Message)
        MsgBox("Errore download XML Hub SDI: " & ex.Message & vbCrLf & vbCrLf & "Log: " & logFile, MsgBoxStyle.Exclamation)
        Exit Sub
      End Try
    Else
      ' funzionante solo se l'utente non è scaduto perchè solo così funziona tramite checkdelega, mentre gestione sdi selnora invece funziona sempre
      Dim SelnoraFatRic As New SelnoraFatRic
      SelnoraFatRic.idpaese = "IT"
      SelnoraFatRic.idcodiceiva = Ge.ReadINIfile(db, "DatiDitta", "piva", "")

      ' In this branch the key is whatever InvoiceKey held, because the file-name fallback above
      ' applies only to the hub partner.
      basearray = SelnoraFatRic.LeggiFileXml(ReceiveInvoiceProtocol)
    End If
    System.IO.File.WriteAllBytes(NomeFileXmlLocale, basearray)

    ' When the form was opened from RegistrazioniIva, the temp path and receipt date are written
    ' into that form and this form closes. Nothing is displayed here in that case.
    If ((DaRegistrazioniIva.Text = "SI")) Then
      My.Forms.RegistrazioniIva.TmpNomeFileXmlOriginale.Text = NomeFileXmlLocale
      My.Forms.RegistrazioniIva.DtRic.Value = DtRic
      Me.Close()
    Else
      ' The form stays disabled while ShowFileXml runs, so the grid can't start another open, and
      ' it is enabled again afterwards.
      Me.Enabled = False
      Dim CodAziendaDaImportare As Object = Nothing
      Dim MAPIobjects = New MAPIobjects()
      MAPIobjects = Nothing ' solo per far fare il dispose

      ' The OpenSSL flag is true only when the numeric value of that INI entry is not zero. An
      ' empty entry gives 0, so the flag is false.
      ShowFileXml(Me, NomeFileXmlLocale, "data ricezione " & Ge.DtToString(DtRic),
            CodAziendaDaImportare, Val(Ge.ReadINIfile(db, "Varie", "OpenSSL", "")) <> 0, "visualizzazione fattura ricevuta", MAPIobjects, False)
      Me.Enabled = True
    End If
  End Sub

  Private Sub pIndietro4_Click(sender As Object, e As EventArgs) Handles pIndietro4.Click
    McTab1.SelectedPage = McTabHome
  End Sub
  Private Sub SettaRecordSourceGrigliaFatRicevuteOld()

    Dim Su As String
    Su = "Select * from zFattureXmlRicevute "
    ' With the checkbox cleared, only rows whose stato equals the empty string are listed.
    If CkAncheGiaContabilizzateOld.Checked = False Then Su = Su & " where " & Ge.Cw("stato", "=", "")

    GrFatRicOld.ZRecordSource = Su
    GrFatRicOld.McRefresh1(False)
  End Sub

  Private Sub DtUltimoScarico_zLeave(Valore As Object, ValorePrec As Object)
    ' Saves the date to the INI store as soon as the field loses focus, using Value.ToString.
    Ge.WriteINIfile(db, "DatiDitta", "DtUltimoScarico", DtUltimoScarico.Value.ToString())
  End Sub


  Private Sub GrFatRicOld_Trovato(ID As Long) Handles GrFatRicOld.Trovato
    Dim rsfrx As New Recordset
    Dim NomeFileXml As String
    rsfrx.Open(db, "Select * from zFattureXmlRicevute where " & Ge.Cw("id", "=", ID))
    ' Contabilizzata rows are looked up in the posted-invoices folder and all other rows in the
    ' plain passive folder. The file name comes from SdiFilename in both cases.
    If rsfrx("stato").Value <> "Contabilizzata" Then
      NomeFileXml = Ge.CartFattElettrPassive(DbDitta.DirDittaCorrente) & "\" & rsfrx("SdiFilename").Value
    Else
      NomeFileXml = Ge.CartFattElettrPassiveContabilizzate(DbDitta.DirDittaCorrente) & "\" & rsfrx("SdiFilename").Value
    End If
    If Ge.EsisteFile(NomeFileXml) Then
      Dim MAPIobjects = New MAPIobjects()
      MAPIobjects = Nothing ' solo per far fare il dispose
      ShowFileXml(Me, NomeFileXml, "", "", Val(Ge.ReadINIfile(db, "Varie", "OpenSSL", "")) <> 0, "", MAPIobjects, False)
    Else
      MsgBox("Non trovo il file " & NomeFileXml, MsgBoxStyle.Exclamation)
    End If
    rsfrx.Dispose()
  End Sub

  ''' <summary>
  ''' Empties the table and deletes every file in the passive invoices folder. An empty folder is
  ''' passed over, where VB Kill raises an error because no file matches the pattern.
  ''' </summary>
  Private Sub pDanoiPulisci_Click(sender As Object, e As EventArgs) Handles pDanoiPulisci.Click
    db.Execute("Truncate Table FattureXmlRicevute", True)
    SettaRecordSourceGrigliaFatRicevuteOld()
    Try
      Kill(Ge.CartFattElettrPassive(DbDitta.DirDittaCorrente) & "/*.*")
    Catch ex As FileNotFoundException
    End Try
  End Sub

  Private Sub CkAncheGiaContabilizzateOld_CheckedChanged(sender As Object, e As EventArgs) Handles CkAncheGiaContabilizzateOld.CheckedChanged
    SettaRecordSourceGrigliaFatRicevuteOld()
  End Sub


  ''' <summary>
  ''' Reads the partner, VAT number, credentials and ClientID from DatiDitta and asks
  ''' VerificaDelegaNew whether the service is active. The result is stored in ServizioAttivo and
  ''' the service dates in ServizioDtFrom and ServizioDtTo.
  ''' </summary>
  Private Function VerifSeServizioAttivo(Scritta As String, Optional NoMsg As Boolean = False) As Boolean
    Dim Mess As String = ""
    Dim Username As String = Ge.ReadINIfile(db, "DatiDitta", "Username", "")
    ' For partner 10 the hub API key is sent in place of the stored user name. The password and
    ' ClientID are still read from the INI store.
    If Val(Ge.ReadINIfile(db, "DatiDitta", "Partner", "")) = 10 Then Username = HubSdiApiKeyDefault
    ServizioAttivo = VerificaDelegaNew(CInt(Val(Ge.ReadINIfile(db, "DatiDitta", "Partner", ""))),
                                       Ge.ReadINIfile(db, "DatiDitta", "piva", ""),
                                       Username,
                                       Ge.ReadINIfile(db, "DatiDitta", "Password", ""), Mess, ServizioDtFrom, ServizioDtTo, Ge.ReadINIfile(db, "DatiDitta", "ClientID", ""))
    ' The message from the check is shown in the label whatever the outcome, and the message box
    ' below repeats the label text.
    LabelMultiLineInfoFatXml.zText = Mess
    If ServizioAttivo = False Then
      ' NoMsg only suppresses the message box. The method still returns False and the label is
      ' still updated.
      If NoMsg = False Then
        MsgBox("L'operazione '" & UCase(Scritta) & "' non può essere eseguita" & vbCrLf & vbCrLf &
                   "-----------------------" & vbCrLf &
                   LabelMultiLineInfoFatXml.zText & vbCrLf &
                   "---------------------", MsgBoxStyle.Information)
      End If
      Return False
    End If
    Return True
  End Function


  Private Sub pLeggeSuSelnoraFattureEmesse_Click(sender As Object, e As EventArgs) Handles pLeggeSuSelnoraFattureEmesse.Click
    Dim SelnoraFatInv As New SelnoraFatInv()
    Dim lstrerr As String = ""
    Dim NumFatture = SelnoraFatInv.ContaElementi("IT", "01234567890", "", "", lstrerr)
    ' Nothing more is read when the count is zero or negative, including when ContaElementi fails
    ' and reports through lstrerr.
    If NumFatture <= 0 Then Exit Sub
    ' Only one page of up to 20 sent invoices is read, starting at page 1.
    Dim risposta = SelnoraFatInv.LeggiFattureInviateSelnora(1, 20, "IT", "01234567890", "", "", False)
    If Not IsNothing(risposta) Then
      For Each invoice In risposta.ListaFatture
        Dim responseFile = SelnoraFatInv.LeggiFileXml(invoice.z_Key)
        ' InvoiceToSend is set to the current invoice before getNotification is called, because
        ' getNotification takes no argument.
        SelnoraFatInv.InvoiceToSend = invoice
        SelnoraFatInv.getNotification()
      Next
    End If
  End Sub

  Private Sub CercaPerPaginaBtn_Click_1(sender As Object, e As EventArgs) Handles CercaPerPaginaBtn.Click
    If SelnoraOperazioneBloccata("PAGINE") Then Exit Sub
    ' Reloads the received-invoice grid at the page number typed in PagText, unless the "PAGINE"
    ' operation is blocked.
    RefreschFatXmlRic(PagText.Value)
  End Sub

  Private Sub OptNumDoc_Click(sender As Object, e As EventArgs) Handles OptNumDoc.Click
    SettaRecordSourceGrFatInviate()
  End Sub

  Private Sub OptDtInvio_Click(sender As Object, e As EventArgs) Handles OptDtInvio.Click
    SettaRecordSourceGrFatInviate()
  End Sub

  Private Sub McTabHome_Click(sender As Object, e As EventArgs) Handles McTabHome.Click
  End Sub

  Private Sub McTab1_Load(sender As Object, e As EventArgs) Handles McTab1.Load

  End Sub

  Private Sub McTabFattureInviate_Click(sender As Object, e As EventArgs) Handles McTabFattureInviate.Click
  End Sub

  ''' <summary>
  ''' Adds one line per sent invoice to StringaReport. Each line says whether the file was copied,
  ''' had no stored content, or failed.
  ''' </summary>
  Private Sub FilesPerCommercialista(ByRef StringaReport As String)
    Try
      StringaReport &= vbCrLf & vbCrLf & "Copia files per commercialista"
      Dim rs As New Recordset
      Dim SuFatt As String = ""
      SuFatt = "Select * From zFattureInviate "
      SuFatt += "Where Anno = " & Val(Anno.Value)
      ' Only invoices of the chosen year whose statoxml is '9000' or '6000' are exported.
      SuFatt += " and (statoxml = '9000' or statoxml = '6000')"
      SuFatt += " order by DtDoc, Ndoc desc"
      rs.Open(db, SuFatt)
      While rs.NoMatch = False
        Try
          Dim nreg As Integer = rs("Nreg").Value
          Dim nomeFileXml As String = rs("NomeFileXml").Value.ToString()
          Dim dtDoc As Object = rs("DtDoc").Value
          ' La cartella sarà FilesPerCommercialista/Fatture/Attive/Anno/Mese del documento
          Dim directoryDestinazione As String = System.IO.Path.Combine(VerificaECreaDirectory(DbDitta.DirDittaCorrente, dtDoc), nomeFileXml)
          ' A file already present in the target folder is skipped, so running the export again
          ' copies only new invoices.
          If Not System.IO.File.Exists(directoryDestinazione) Then
            Dim rsByte As New Recordset
            ' The XML content is looked up in ByteFattXml by matching the articolo column against
            ' the row's Nreg.
            rsByte.Open(db, "SELECT ByteXml2 FROM ByteFattXml WHERE articolo = " & nreg)
            If Not (rsByte.NoMatch) Then
              Dim fileContent As Byte() = rsByte.Field("ByteXml2").Value
              System.IO.File.WriteAllBytes(directoryDestinazione, fileContent)
              StringaReport &= vbCrLf & "Copiato: " & nomeFileXml
            Else
              StringaReport &= vbCrLf & "Nessun contenuto trovato per: " & nomeFileXml
            End If
            rsByte.Dispose()
          End If

          rs.MoveNext()
        Catch Ex As Exception
          StringaReport &= vbCrLf & "ERRORE con file: " & rs("NomeFileXml").Value & " - " & Ex.Message
          ' Moving to the next row inside the Catch is what keeps the loop going. Without it, a
          ' failing row would be tried again forever. A null DtDoc also ends up here, because it
          ' can't be converted to Date.
          rs.MoveNext() ' Passa al file successivo anche in caso di errore
        End Try
      End While
      rs.Dispose()
    Catch ex As Exception
      MsgBox("Funz. FilesPerCommercialista" & vbCrLf &
             ex.Message, MsgBoxStyle.Critical)
      StringaReport &= vbCrLf & "ERRORE: " & ex.Message
    End Try
  End Sub


  ''' <summary>
  ''' Builds base\FilesPerCommercialista\Fatture\Attive\&lt;year&gt;\&lt;month&gt; and creates it
  ''' when missing. The month is the full Italian name, so a March date gives the folder "marzo"
  ''' under its four-digit year.
  ''' </summary>
  Function VerificaECreaDirectory(ByVal directoryBase As String, ByVal data As Date) As String

    Dim annoStr As String = data.ToString("yyyy")
    Dim mese As String = data.ToString("MMMM", New System.Globalization.CultureInfo("it-IT"))
    Dim directoryCompleta As String = System.IO.Path.Combine(directoryBase, "FilesPerCommercialista",
                                                             "Fatture", "Attive", annoStr, mese)
    If Not Ge.EsisteCartella(directoryCompleta) Then
      System.IO.Directory.CreateDirectory(directoryCompleta)
    End If

    Return directoryCompleta
  End Function

  ''' <summary>
  ''' Copia un file da una directory a un'altra.
  ''' </summary>
  ''' <param name="percorsoFileOrigine">Percorso completo del file da copiare.</param>
  ''' <param name="percorsoDestinazione">Percorso della directory di destinazione.</param>
  Sub CopiaFile(ByVal percorsoFileOrigine As String, ByVal percorsoDestinazione As String)
    ' Combina il percorso del file di destinazione
    Dim nomeFile As String = System.IO.Path.GetFileName(percorsoFileOrigine)
    ' The copy keeps the source file name, and File.Copy is called with overwrite set to True, so
    ' an existing file of that name is replaced.
    Dim percorsoFileDestinazione As String = System.IO.Path.Combine(percorsoDestinazione, nomeFile)

    ' Copia il file
    System.IO.File.Copy(percorsoFileOrigine, percorsoFileDestinazione, True)
  End Sub


  ''' <summary>
  ''' Crea la cartella FilesPerCommercialista/Fatture/Passive, vi scarica via SFTP le fatture passive e
  ''' inserisce nome e contenuto di ogni file nella tabella 'ByteFiles'.
  ''' </summary>
  ''' <param name="StringaReport">Parametro per il report dell'attività.</param>
  Private Sub FilesPerCommercialistaPassive(ByRef StringaReport As String)
    ' Declared outside the Try only so that it is in scope. The manager itself only stores
    ' settings and opens nothing until one of its methods is called.
    Dim sftpManager As SftpClientManager = Nothing
    Try
      StringaReport &= vbCrLf & vbCrLf & "Download fatture passive per commercialista"

      ' Variabili SFTP
      Dim userName As String = Ge.ReadINIfile(db, "DatiDitta", "SftpUserName", "")
      Dim password As String = Ge.ReadINIfile(db, "DatiDitta", "SftpPassword", "")
      Dim ip As String = Ge.ReadINIfile(db, "DatiDitta", "SftpIP", "")

      ' The test flag decides both the upload and download folders given to the manager here and
      ' the FattPass folder downloaded below. Port 22 is used in both environments.
      If UsoAmbienteDiTest = True Then
        sftpManager = New SftpClientManager(ip, 22, userName, password, "/in/test/FattAtt_A_SDI/", "/out/test/FattAtt_DA_SDI")
      Else
        sftpManager = New SftpClientManager(ip, 22, userName, password, "/in/prod/FattAtt_A_SDI/", "/out/prod/FattAtt_DA_SDI")
      End If
      Dim directoryDestinazione As String = System.IO.Path.Combine(DbDitta.DirDittaCorrente, "FilesPerCommercialista", "Fatture", "Passive")
      If Not Ge.EsisteCartella(directoryDestinazione) Then
        System.IO.Directory.CreateDirectory(directoryDestinazione)
      End If

      Dim filesScaricati As Dictionary(Of String, Byte())
      If UsoAmbienteDiTest = True Then
        'Vado subito in onlineoperations, ha già il suo /test
        filesScaricati = sftpManager.DownloadAllFilesFromSFTPFolder("/out/test/FattPass", Ge.CartFattElettrPassive(DbDitta.DirDittaCorrente), directoryDestinazione, Ge)
      Else
        'Vado subito in onlineoperations, ha già il suo /prod
        filesScaricati = sftpManager.DownloadAllFilesFromSFTPFolder("/out/prod/FattPass", Ge.CartFattElettrPassive(DbDitta.DirDittaCorrente), directoryDestinazione, Ge)
      End If
      Dim rs As New Recordset
      rs.Open(db, "select * from ByteFiles")
      ' Each downloaded file becomes a new ByteFiles row with type "XmlFatPass". The dictionary
      ' key is the file name and the value is its content, so names are unique within one
      ' download.
      For Each fileScaricato In filesScaricati
        Dim nomefile As String = fileScaricato.Key
        Dim bytesFile() As Byte = fileScaricato.Value

        rs.AddNew()
        rs.Field("TipofILE").Value = "XmlFatPass"
        rs.Field("NomeFILE").Value = nomefile
        rs.Field("ByteX").Value = bytesFile
        rs.Update()

      Next
      rs.Dispose()
    Catch ex As Exception
      ' Any failure, whether in connecting, downloading or saving, ends the whole step. It is
      ' shown and added to the report, and rows saved before the failure are kept.
      MsgBox("Funz. Fatture per commercialista Passive: " & vbCrLf &
                 ex.Message, MsgBoxStyle.Critical)
      StringaReport &= vbCrLf & ex.Message
    End Try
  End Sub

  Private Sub pCartellaCommercialista_Click(sender As Object, e As EventArgs) Handles pCartellaCommercialista.Click
    Dim directoryCompleta As String = System.IO.Path.Combine(DbDitta.DirDittaCorrente, "FilesPerCommercialista", "Fatture")
    ' The folder is created first so that Explorer always has an existing path to open.
    If Not Ge.EsisteCartella(directoryCompleta) Then
      System.IO.Directory.CreateDirectory(directoryCompleta)
    End If
    Process.Start("Explorer.exe", directoryCompleta)
  End Sub

  Private Sub pScaricaFattureRicevuteOld_Click(sender As Object, e As EventArgs) Handles pScaricaFattureRicevuteOld.Click
  End Sub
  Private Sub btnInviate_Click(sender As Object, e As EventArgs) Handles btnInviate.Click
    Ricerca = TipoRicerca.SoloNonContabilizzate
    Application.DoEvents()
  End Sub
  Private Function ContaFattureInviate() As Integer
    Dim conta As Integer
    Return conta
  End Function

  Private Sub MostraPanelSelnoraWinCoge()
    If Ge.ReadINIfile(db, "DatiDitta", "Username", "") <> "" Then
      PanelSelnoraWinCoge.Enabled = True
      If PartnerScelto = FunzioniComuni.PartnerSdi.SelnoraFE Then OptSelnora.Checked = True
      If PartnerScelto = FunzioniComuni.PartnerSdi.HubSdiApi Then OptWinCogeSDI.Checked = True
    Else
      PanelSelnoraWinCoge.Enabled = False
    End If
    ' The hub partner gets the SDI filter panel and the SoloNonContabilizzate control is hidden.
    ' The filter is also forced to False, so it can't still be active while hidden.
    PanelFiltroRicSdi.Visible = (PartnerScelto = FunzioniComuni.PartnerSdi.HubSdiApi)
    SoloNonContabilizzate.Visible = (PartnerScelto <> FunzioniComuni.PartnerSdi.HubSdiApi)
    ApplicaUiFiltroRicercaSdi()
    If (PartnerScelto = FunzioniComuni.PartnerSdi.HubSdiApi) Then
      ' The filter is set up in its RegistrazioniIva form when this form was opened from there.
      ImpostaFiltroFattureRicevuteSdi(DaRegistrazioniIva.Text = "SI")
      SoloNonContabilizzate.Value = False
    End If
  End Sub

  Private Sub OptSelnora_CheckedChanged(sender As Object, e As EventArgs) Handles OptSelnora.CheckedChanged
    CambiaPartner()
  End Sub

  Private Sub OptWinCogeSDI_CheckedChanged(sender As Object, e As EventArgs) Handles OptWinCogeSDI.CheckedChanged
    CambiaPartner()
  End Sub

  Private Sub CambiaPartner()
    If OptSelnora.Checked Then
      ' Returning early when the option already matches PartnerScelto avoids rewriting the INI
      ' entry and reloading. This also covers MostraPanelSelnoraWinCoge setting the option to the
      ' current partner, which raises CheckedChanged.
      If PartnerScelto = FunzioniComuni.PartnerSdi.SelnoraFE Then Exit Sub
      Ge.WriteINIfile(db, "DatiDitta", "Partner", 2)
    End If
    If OptWinCogeSDI.Checked Then
      If PartnerScelto = FunzioniComuni.PartnerSdi.HubSdiApi Then Exit Sub
      Ge.WriteINIfile(db, "DatiDitta", "Partner", 10)
    End If
    ' The form is reloaded so that grids and panels are rebuilt for the newly stored partner.
    InvioRicezione_Load(Nothing, Nothing)
  End Sub

  Private Sub Label6_Click(sender As Object, e As EventArgs) Handles Label6.Click

  End Sub

  Partial Public Class SftpClientManager
    ''' <summary>
    ''' The settings are fixed at construction. Each public method opens its own SftpClient through
    ''' Connect and disposes it when done, so no connection stays open between calls.
    ''' </summary>
    Private ReadOnly host As String
    Private ReadOnly port As Integer
    Private ReadOnly username As String
    Private ReadOnly password As String
    Private ReadOnly inputDirectory As String
    Private ReadOnly outputDirectory As String

    Public Sub New(host As String, port As Integer, username As String, password As String, inputDirectory As String, outputDirectory As String)
      Me.host = host
      Me.port = port
      Me.username = username
      Me.password = password
      ' Backslashes are turned into forward slashes so Windows-style folder names still form valid
      ' SFTP paths.
      Me.inputDirectory = inputDirectory.Replace("\", "/")
      Me.outputDirectory = outputDirectory.Replace("\", "/")
    End Sub

    Private Function Connect() As SftpClient
      Dim client As New SftpClient(host, port, username, password)
      client.Connect()
      Return client
    End Function

    Public Function VerificaSeCiSonoFileEsitiUnipol() As Boolean
      Using client = Connect()
        ' A listing of exactly two entries counts as no files, so the method returns False. Any
        ' other count returns True.
        Dim count As Integer = client.ListDirectory(outputDirectory).Count
        If count = 2 Then Return False
      End Using
      Return True
    End Function

    Public Function UploadFile(ByVal localFilePath As String) As FatturaInviata
      Dim fattInv As New FatturaInviata
      Try
        Using client = Connect()
          Using fs As New FileStream(localFilePath, FileMode.Open)
            ' Assicurati di concatenare il nome del file al percorso remoto
            Dim remoteFilePath As String = System.IO.Path.Combine(inputDirectory, System.IO.Path.GetFileName(localFilePath))
            client.UploadFile(fs, remoteFilePath)

            ' Verifica se il file è stato caricato con successo
            If client.Exists(remoteFilePath) Then
              fattInv.z_NostroStatus = ResponseState.ACCEPTED
              fattInv.z_PartnerStatus = ResponseState.ACCEPTED
              Return fattInv ' Esci dalla funzione e indica il successo
            Else
              Console.WriteLine("Upload fallito: il file non è stato trovato sul server.")
              ' On failure, and in the Catch below, the caller gets a FatturaInviata whose status
              ' fields were never set. That is how failure shows up for the caller, since errors
              ' only go to the console.
              Return fattInv ' Esci dalla funzione e indica il fallimento

            End If
          End Using
        End Using
      Catch ex As Exception

        Console.WriteLine($"Si è verificato un errore durante l'upload: {ex.Message}")
        Return fattInv ' Esci dalla funzione e indica il fallimento

      End Try
    End Function

    Public Function DownloadFileSFTP(ByVal remoteFileName As String, ByVal localPath As String) As Boolean
      Try
        Using client = Connect()
          ' The remote path is built by plain concatenation. For example,
          ' "/out/test/FattAtt_DA_SDI" and "a.xml" give "/out/test/FattAtt_DA_SDI/a.xml".
          Dim remoteFilePath As String = outputDirectory & "/" & remoteFileName

          If client.Exists(remoteFilePath) Then
            Dim completeLocalFilePath As String = System.IO.Path.Combine(localPath, remoteFileName)
            ' FileMode.Create overwrites a local file of the same name.
            Using fs As New FileStream(completeLocalFilePath, FileMode.Create)
              client.DownloadFile(remoteFilePath, fs)
            End Using

            ' Verifica se il file locale è stato creato con successo
            If File.Exists(completeLocalFilePath) Then
              Console.WriteLine("Download completato con successo.")
              Return True
            Else
              Console.WriteLine("Download completato, ma il file non è stato trovato nella cartella locale.")
              Return False
            End If
          Else
            Console.WriteLine("Download fallito: il file non è stato trovato sul server.")
            Return False
          End If
        End Using
      Catch ex As Exception

        ' Connection and transfer errors are written to the console and reported to the caller
        ' only as False.
        Console.WriteLine($"Si è verificato un errore durante il download: {ex.Message}")
        Return False
      End Try
    End Function

  End Class
End Class
