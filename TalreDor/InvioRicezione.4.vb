' Sends the invoices ticked in the to-send grid to the SDI e-invoicing exchange through one of
' three partner channels, and manages the grid of invoices already sent. PInvio_Click checks the
' service and the company VAT number and locks the articoli table. For each selected row it loads
' the FATTURE and articoli records, runs VerifichePreInvio and, if that passes, InvioSingoloXml;
' all of these append to one report string passed ByRef. InvioSingoloXml takes the XML bytes from
' the ByteFattXml table or from the company folder, depending on ByteFattXmlNelDB, sends them, and
' turns the partner result into StatoXml plus a FattureXmlInviate row. The sent-invoices section
' rebuilds its grid query from the year and document-type filters and reuses that query to count
' rejected rows.
Imports System.Xml
Imports System.Net
Imports System.IO
Imports System.CommonExtend
Imports EngineXml
Imports Selnora
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Text

Partial Public Class InvioRicezione
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sends every selected invoice in nprot order and builds one report. The report is saved and
    ''' traced even when nothing was sent. The articoli lock is released in the outer Finally on
    ''' every path.
    ''' </summary>
    Private Sub PInvio_Click(sender As Object, e As EventArgs) Handles PInvio.Click
        Dim ParitaIvaImmessa As String
        Dim InvioEseguito As Boolean = False

        If Not VerifSeServizioAttivo(PInvio.Text, False) Then
            Exit Sub
        End If
        ParitaIvaImmessa = InputBox("Inserire la partita iva della ditta che ha emesso le fatture." & vbCrLf &
                                    "La partita iva inserita deve essere uguale a quella impostata nei 'dati ditta'", "INVIO FATTURE ELETTRONICHE")
        ' The typed VAT number must match the piva setting of the DatiDitta section exactly, as a
        ' string. Otherwise nothing is locked or sent.
        If ParitaIvaImmessa <> Ge.ReadINIfile(db, "DatiDitta", "piva", "") Then
            MsgBox("La partita iva inserita è diversa da " & Ge.ReadINIfile(db, "DatiDitta", "piva", ""), vbInformation)
            Exit Sub
        End If
        ' The lock stays held for the whole loop and the grid refreshes, and the outer Finally
        ' releases it.
        db.LockTabella("articoli")
        Try

        Select Case PartnerScelto
            Case FunzioniComuni.PartnerSdi.SelnoraFE
                LabelAvanzamentoFatDaInv.Text = "Chiamata a server Selnora in corso: Invio fatture selezionate attendere..."
            Case FunzioniComuni.PartnerSdi.Unipol
                LabelAvanzamentoFatDaInv.Text = "Chiamata a server Unipol in corso: Invio fatture selezionate attendere..."
            Case FunzioniComuni.PartnerSdi.HubSdiApi
                LabelAvanzamentoFatDaInv.Text = "Chiamata a Hub SDI (API TalreDor) in corso: Invio fatture selezionate attendere..."
        End Select
        LabelAvanzamentoFatDaInv.Visible = True
        LabelAvanzamentoFatDaInv.Refresh()
        Cursor = Cursors.WaitCursor
        ' UnvioEseguito only records that at least one row was ticked. InvioEseguito records that
        ' at least one send succeeded. The two drive different report lines.
        Dim UnvioEseguito As Boolean = False
        Dim UnEsitoPositivo As Boolean = False

        Dim StringaReport As String = "Report INVIO FATTURE EMESSE " & Now.ToString
        Dim StrSql As String = ""
        Dim RsListaFatture As New MdbSQL.Recordset
        RsListaFatture.Open(db, GrFatDainviare.ZRecordSource & " order by nprot")
        Try
        While Not RsListaFatture.NoMatch
            ' Only rows flagged "X" are processed, and unflagged rows are skipped without a report
            ' line.
            If RsListaFatture("selezionato").Value = "X" Then
                UnvioEseguito = True
                Dim RsFatt As New MdbSQL.Recordset
                ' FATTURE and articoli are both looked up by their articolo field, using the nreg
                ' value of the list row.
                StrSql = "Select * from FATTURE where " & Ge.Cw("articolo", "=", RsListaFatture("nreg").Value)
                RsFatt.Open(db, StrSql)
                If RsFatt.NoMatch Then
                    MsgBox("Tabella Fatture: Non trovo la registrazione " & RsListaFatture("nreg").Value.ToString)
                    RsFatt.Dispose()
                Else
                    Dim RsArticoli As New MdbSQL.Recordset
                    StrSql = "select * from articoli where " & Ge.Cw("articolo", "=", RsListaFatture("nreg").Value)
                    RsArticoli.Open(db, StrSql)
                    If RsArticoli.NoMatch Then
                        MsgBox("Tabella Articoli: Non trovo la registrazione " & RsListaFatture("nreg").Value.ToString)
                        RsFatt.Dispose()
                        RsArticoli.Dispose()
                    Else
                        Try
                        ' A failed pre-check has already written its reasons into StringaReport,
                        ' so the row is simply skipped. The inner Finally disposes both recordsets
                        ' whether the send returns or throws.
                        If VerifichePreInvio(RsArticoli, RsFatt, StringaReport) Then
                            'inviare fattura
                            Dim IntestReportFattureInviate = "Fattura:N.prot." & RsArticoli("NProt").Value.ToString & RsArticoli("Est").Value & " " & RsArticoli("Dt").Value.date & " - " & N_e_DT_Doc3(RsArticoli)
                            StringaReport = StringaReport & vbCrLf & vbCrLf & IntestReportFattureInviate
                            UnEsitoPositivo = InvioSingoloXml(RsArticoli, RsFatt, StringaReport, PartnerScelto)
                            If UnEsitoPositivo Then
                                InvioEseguito = True
                            End If
                        End If
                        Finally
                        RsFatt.Dispose()
                        RsArticoli.Dispose()
                        End Try
                    End If
                End If
            End If
            ' If InvioSingoloXml throws, for example on a file read, the loop ends here. The
            ' Finally blocks still dispose and unlock, but the report is not saved.
            RsListaFatture.MoveNext()
        End While
        Finally
        RsListaFatture.Dispose()
        End Try
        If UnvioEseguito = False Then
            StringaReport = StringaReport & vbCrLf & "NESSUNA FATTURA SELEZIONATA"
        Else
            ' Selection flags are cleared across the whole articoli table, not only the rows shown
            ' in the grid, and only when at least one row was ticked.
            db.Execute("Update Articoli set selezionato='' where selezionato='X'", True)
        End If
        If Not InvioEseguito Then
            StringaReport = StringaReport & vbCrLf & "NESSUNA FATTURA INVIATA"
        End If

        ' Both grids are reloaded so they show the StatoXml values written by InvioSingoloXml.
        SettaRecordSourceGrFatDaInviare()
        SettaRecordSourceGrFatInviate()
        SelezionaFattDaInviareCheck.Value = False

        LabelAvanzamentoFatDaInv.Visible = False
        FunzioniComuni.SalvaReport(StringaReport, "InvioFattureXml", True)
        TracciaReportCliente("InvioFattureXml", StringaReport)
        Finally
            Cursor = Cursors.Default
            db.UnLockTabella("articoli")
        End Try
        ' These lines sit outside the Try, so they run only when no exception escaped the send
        ' loop.
        McTab1.SelectedPage = McTabFattureInviate
        McTab1_AfterSwitchPages(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Returns False when any check fails. Every check still runs, so the report lists all the
    ''' problems of the invoice at once.
    ''' </summary>
    Private Function VerifichePreInvio(RsArticoli As MdbSQL.Recordset, RsFatt As MdbSQL.Recordset, ByRef StringaReport As String) As Boolean
        Dim Esito As Boolean = True
        Dim IntestReport = "     Fattura:N.prot." & RsArticoli("NProt").Value.ToString & RsArticoli("Est").Value & " " & RsArticoli("Dt").Value.date & " - " & N_e_DT_Doc3(RsArticoli)
        If RsArticoli("NomeFileXml").Value = "" Then
            StringaReport = StringaReport & vbCrLf & IntestReport & ": Il NomeFileXml non è inserito sulla fattura (in genere significa che non è stata creata la fattura elettronica)"
            Esito = False
        End If

        ' An empty StatoXml always blocks. When DaNoiCkAncheInStato1000 is ticked, any non-empty
        ' status passes; for example "1000" can be sent again. Otherwise only "0000" passes.
        If RsArticoli("StatoXml").Value = "" Then
            StringaReport = StringaReport & vbCrLf & IntestReport & ": riscontrata anomalia: Il NomeFileXml è inserito ma lo stato non rualta '0000'"
            Esito = False
        ElseIf Not DaNoiCkAncheInStato1000.Checked AndAlso RsArticoli("StatoXml").Value <> "0000" Then
            StringaReport = StringaReport & vbCrLf & IntestReport & ": lo stato " & RsArticoli("statoXml").Value & " non consente di inviare la fattura"
            Esito = False

        End If
        ' The missing-file check writes text into the report. It blocks the send only when the
        ' bytes are read from the folder rather than from the database.
        Dim ErroreFile As String = VerificaSeEsistefileXml(RsArticoli)
        ' The file-check text is appended even when it is empty, which adds a blank line to the
        ' report.
        StringaReport = StringaReport & vbCrLf & ErroreFile
        If ErroreFile <> "" AndAlso Not ByteFattXmlNelDB Then Esito = False
        Return Esito

    End Function

    ''' <summary>
    ''' Returns an empty string when the file named in NomeFileXml exists in the company's active
    ''' e-invoice folder. Otherwise it returns a multi-line message that starts with a line break.
    ''' </summary>
    Private Function VerificaSeEsistefileXml(RsArticoli As MdbSQL.Recordset) As String
        Dim StrErrore = ""
        Dim IntestReport = "Fattura N.prot." & RsArticoli("NProt").Value.ToString & RsArticoli("Est").Value & " " & RsArticoli("Dt").Value.date & " - " & N_e_DT_Doc3(RsArticoli)
        If Not Ge.EsisteFile(Ge.CartFattElettrAttive(DbDitta.DirDittaCorrente) & "\" & RsArticoli("NomeFileXml").Value) Then
            StrErrore = StrErrore & vbCrLf & "Rilevata anomalia sulla fattura" & IntestReport & " :"
            StrErrore = StrErrore & vbCrLf & "la fattura non può essere inviata in quanto il file " & Ge.CartFattElettrAttive(DbDitta.DirDittaCorrente) & " \ " & RsArticoli("NomeFileXml").Value & " non esiste"
            StrErrore = StrErrore & vbCrLf & "(l'operatore potrebbe aver inavvertitamente cancellato il file o spostato o eliminata o rimominato la cartella che lo contiene)"
        End If
        Return StrErrore
    End Function

    ''' <summary>
    ''' Returns True only when the partner result carries status "1000". On "2000" StatoXml goes
    ''' back to "0000" so the invoice can be retried. Any other status leaves StatoXml unchanged.
    ''' RsArticoli is edited and updated in every case.
    ''' </summary>
    Private Function InvioSingoloXml(RsArticoli As MdbSQL.Recordset, RsFatt As MdbSQL.Recordset, ByRef StringaReport As String, PartnerScelto As Integer) As Boolean
        InvioSingoloXml = False
        Dim FatturaElettronica As EngineXml.FatturaElettronica = Nothing

        Dim ArraysOfBytes As Byte() = New Byte() {}
        Dim TipoDocumento As String
        Dim FatturaInviata As Selnora.FatturaInviata
        Dim RsArchivio As MdbSQL.Recordset
        Dim RsByteFatt As MdbSQL.Recordset
        ' When no ByteFattXml row exists for the articolo, ArraysOfBytes stays the empty array and
        ' is still parsed.
        If ByteFattXmlNelDB Then
            RsByteFatt = New MdbSQL.Recordset
            RsByteFatt.Open(db, "select * from ByteFattXml where " & Ge.Cw("articolo", "=", RsArticoli("Articolo").Value))
            If Not RsByteFatt.NoMatch Then
                ArraysOfBytes = RsByteFatt("ByteXml2").Value
            End If
            RsByteFatt.Dispose()
        Else
            ' In folder mode VerifichePreInvio has already blocked a missing file. ReadAllBytes
            ' still throws if the file vanished between the check and this read.
            ArraysOfBytes = System.IO.File.ReadAllBytes(Ge.CartFattElettrAttive(DbDitta.DirDittaCorrente) & "\" & RsArticoli("NomeFileXml").Value)
        End If

        FatturaElettronica = New EngineXml.FatturaElettronica(ArraysOfBytes)
        TipoDocumento = FatturaElettronica.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.TipoDocumento
        ' TipoDocumento is compared as a string. For example, "TD01" sorts before "TD16", so the
        ' seller's VAT is checked, while "TD17" falls inside TD16..TD21, so the buyer's VAT is
        ' checked. A mismatch only adds a report line and does not stop the send.
        If TipoDocumento < "TD16" Or TipoDocumento > "TD21" Then
            If FatturaElettronica.fatturaElettronicaHeader.cedentePrestatore.datiAnagrafici.IdFiscaleIva.IdCodice <> Ge.ReadINIfile(db, "DatiDitta", "piva", "") Then
                StringaReport = StringaReport & vbCrLf & "CedentePrestatore: La partita iva indicata nel file xml:" &
                                FatturaElettronica.fatturaElettronicaHeader.cedentePrestatore.datiAnagrafici.IdFiscaleIva.IdCodice & " è diversa da quella inserita nelle impostazioni ditta"
            End If
        Else
            If FatturaElettronica.fatturaElettronicaHeader.cessionarioCommittente.DatiAnagrafici.IdFiscaleIva.IdCodice <> Ge.ReadINIfile(db, "DatiDitta", "piva", "") Then
                StringaReport = StringaReport & vbCrLf & "CessionarioCommittente: La partita iva indicata nel file xml:" &
                                FatturaElettronica.fatturaElettronicaHeader.cessionarioCommittente.DatiAnagrafici.IdFiscaleIva.IdCodice & " è diversa da quella inserita nelle impostazioni ditta"
            End If
        End If

        ' Each partner case either replaces this instance with the partner's result or fills it in
        ' place, as the HTTP case does.
        FatturaInviata = New Selnora.FatturaInviata
        Select Case PartnerScelto
            Case FunzioniComuni.PartnerSdi.SelnoraFE  ' Selnora
                Dim SelnoraFatInv = New Selnora.SelnoraFatInv
                Dim FatInviata = New Selnora.FatturaInviata
                FatInviata.z_Originalfilename = RsArticoli("NomeFileXml").Value
                ' The current StatoXml goes through Val and then through Ge.RiempieDiZeriSx with
                ' width 4 before it is sent.
                FatInviata.z_NostroStatus = Ge.RiempieDiZeriSx(Val(RsArticoli("StatoXml").Value), 4)
                If ByteFattXmlNelDB Then
                    FatInviata.z_Xml = ArraysOfBytes
                Else
                    ' In folder mode the file is read a second time rather than reusing
                    ' ArraysOfBytes. The content is the same file.
                    FatInviata.z_Xml = System.IO.File.ReadAllBytes(Ge.CartFattElettrAttive(DbDitta.DirDittaCorrente) & "\" & RsArticoli("NomeFileXml").Value)
                End If
                SelnoraFatInv.idpaese = "IT"
                SelnoraFatInv.idcodiceiva = Ge.ReadINIfile(db, "DatiDitta", "piva", "")

                SelnoraFatInv.InvoiceToSend = FatInviata
                FatturaInviata = SelnoraFatInv.SendInvoice()

            Case FunzioniComuni.PartnerSdi.Unipol    'Unipol Banca
                Dim SftpUserName As String = Ge.ReadINIfile(db, "DatiDitta", "SftpUserName", "")
                Dim SftpPassword As String = Ge.ReadINIfile(db, "DatiDitta", "SftpPassword", "")
                Dim SftpIP As String = Ge.ReadINIfile(db, "DatiDitta", "SftpIP", "")
                Dim UnipolBanca As SftpClientManager = Nothing
                ' Test and production differ only in the remote upload folder. Both use port 22
                ' and the same /out folder.
                If UsoAmbienteDiTest = True Then  'v.1.35 uso l'ambiente di test
                    UnipolBanca = New SftpClientManager(SftpIP, 22, SftpUserName, SftpPassword, "/in/test/FattAtt_A_SDI/", "/out")
                Else
                    UnipolBanca = New SftpClientManager(SftpIP, 22, SftpUserName, SftpPassword, "/in/prod/FattAtt_A_SDI/", "/out")
                End If

                ' The Replace is case-sensitive and changes every "XML" in the name, not only the
                ' extension. For example, "A_XML.XML" becomes "A_xml.xml".
                Dim NomeFileDaInviare As String = RsArticoli("NomeFileXml").Value.ToString.Replace("XML", "xml")
                Dim DaConsegnare As String = ""
                DaConsegnare = Ge.CartFattElettrAttive(DbDitta.DirDittaCorrente) & "\" & NomeFileDaInviare
                ' UploadFile takes a path, so in database mode the bytes are first written into
                ' the company folder under the adjusted name.
                If ByteFattXmlNelDB Then
                    System.IO.File.WriteAllBytes(DaConsegnare, ArraysOfBytes)
                End If
                FatturaInviata = UnipolBanca.UploadFile(DaConsegnare)

            Case FunzioniComuni.PartnerSdi.HubSdiApi  ' Hub SDI - chiamata HTTP/JSON
                ' The base address comes from the ClientID setting of DatiDitta, trimmed and with
                ' trailing slashes removed. When that is empty, a built-in address is used.
                Dim ApiBase As String = If(Ge.ReadINIfile(db, "DatiDitta", "ClientID", ""), "").Trim.TrimEnd("/"c)
                If ApiBase = "" Then
                    ApiBase = "https://api.sdihub.example".Trim.TrimEnd("/"c)
                End If
                Dim HubApiKey As String = FunzioniComuni.HubSdiApiKeyDefault
                ' The body is a JSON object with one property, xml, that holds the invoice bytes
                ' decoded as UTF-8 text.
                Dim JsonBody As String = JsonConvert.SerializeObject(New With {.xml = System.Text.Encoding.UTF8.GetString(ArraysOfBytes)})
                Dim JsonBytes As Byte() = System.Text.Encoding.UTF8.GetBytes(JsonBody)
                Try
                    Dim WebReq As HttpWebRequest = CType(System.Net.WebRequest.Create(ApiBase & "/api/send"), HttpWebRequest)
                    WebReq.Method = "POST"
                    WebReq.Headers("X-API-Key") = HubApiKey
                    WebReq.ContentType = "application/json"
                    WebReq.ContentLength = JsonBytes.Length
                    ' Timeout is in milliseconds, so the request waits 30 seconds.
                    WebReq.Timeout = 30000
                    Using Stream As System.IO.Stream = WebReq.GetRequestStream()
                        Stream.Write(JsonBytes, 0, JsonBytes.Length)
                    End Using
                    Dim HttpStatus As Integer = 0
                    Dim ResponseBody As String = ""
                    Try
                        Using WebResp As HttpWebResponse = CType(WebReq.GetResponse(), HttpWebResponse)
                            HttpStatus = CType(WebResp.StatusCode, Integer)
                            Using Reader As New System.IO.StreamReader(WebResp.GetResponseStream(), System.Text.Encoding.UTF8)
                                ResponseBody = Reader.ReadToEnd()
                            End Using
                        End Using
                    Catch WebEx As WebException
                        If WebEx.Response IsNot Nothing Then
                            HttpStatus = CType(CType(WebEx.Response, HttpWebResponse).StatusCode, Integer)
                            Using Reader As New System.IO.StreamReader(WebEx.Response.GetResponseStream(), System.Text.Encoding.UTF8)
                                ResponseBody = Reader.ReadToEnd()
                            End Using
                        Else
                            Throw
                        End If
                    End Try
                    ' On 200 the key comes from hub_fattura_uid, falling back to hub_fattura_uuid.
                    ' The partner status comes from stato_fiscale_corrente, falling back to stato.
                    ' A body that is not JSON makes JObject.Parse throw, and the outer Catch turns
                    ' that into "2000".
                    If HttpStatus = 200 Then
                        Dim JObj As JObject = JObject.Parse(ResponseBody)
                        FatturaInviata.z_NostroStatus = "1000"
                        Dim Tok As JToken = JObj("hub_fattura_uid")
                        Dim UidVal As String = ""
                        If Tok IsNot Nothing Then UidVal = Tok.ToString().Trim()
                        If UidVal = "" Then
                            Tok = JObj("hub_fattura_uuid")
                            If Tok IsNot Nothing Then UidVal = Tok.ToString().Trim()
                        End If
                        FatturaInviata.z_Key = UidVal
                        Tok = JObj("nome_file_sdi")
                        FatturaInviata.z_SdiFilename = ""
                        If Tok IsNot Nothing Then FatturaInviata.z_SdiFilename = Tok.ToString().Trim()
                        Tok = JObj("stato_fiscale_corrente")
                        FatturaInviata.z_PartnerStatus = ""
                        If Tok IsNot Nothing Then FatturaInviata.z_PartnerStatus = Tok.ToString().Trim()
                        If FatturaInviata.z_PartnerStatus = "" Then
                            Tok = JObj("stato")
                            If Tok IsNot Nothing Then FatturaInviata.z_PartnerStatus = Tok.ToString().Trim()
                        End If
                        FatturaInviata.z_Message = ""
                    ElseIf HttpStatus = 202 Then
                        ' Fattura ancora in attesa di firma: evento normale, non errore
                        Dim JObj As JObject = JObject.Parse(ResponseBody)
                        ' Value(Of String) gives Nothing for a missing property, and If turns that
                        ' into an empty string before Trim.
                        Dim JobId As String = If(JObj.Value(Of String)("job_id"), "").Trim()
                        Dim NomeSdi As String = If(JObj.Value(Of String)("nome_file_sdi"), "").Trim()
                        If JobId = "" Then
                            FatturaInviata.z_NostroStatus = "2000"
                            FatturaInviata.z_Message = "Risposta 202 senza job_id: " & ResponseBody
                        Else
                            ' A 202 with a job_id counts as sent, with an empty key. The partner
                            ' status keeps the job, so job_id "42" is stored as
                            ' "in_attesa_firma|job_id=42".
                            FatturaInviata.z_NostroStatus = "1000"
                            FatturaInviata.z_Key = ""
                            FatturaInviata.z_SdiFilename = NomeSdi
                            FatturaInviata.z_PartnerStatus = "in_attesa_firma|job_id=" & JobId
                            FatturaInviata.z_Message = ""
                        End If
                    Else
                        ' Any other status is a failure whose message keeps the code and the body,
                        ' for example "HTTP 500 - " followed by the body.
                        FatturaInviata.z_NostroStatus = "2000"
                        FatturaInviata.z_Message = "HTTP " & HttpStatus.ToString() & " - " & ResponseBody
                    End If
                Catch ex As Exception
                    FatturaInviata.z_NostroStatus = "2000"
                    FatturaInviata.z_Message = "Eccezione invio Hub SDI: " & ex.Message
                End Try

        End Select

        '**  AGGIORNO IL DB
        RsArchivio = New MdbSQL.Recordset
        ' The 1=0 condition returns no rows, so this recordset is used only to add the archive
        ' row.
        RsArchivio.Open(db, "Select * from FattureXmlInviate where 1=0")

        ' Edit is called before the result is examined, and the matching Update at the end runs on
        ' every branch, including the ANOMALIA message.
        RsArticoli.Edit()
        Dim AppoStr As String = ""
        If IsNothing(FatturaInviata) Then
            MsgBox("ANOMALIA")
        Else
            Select Case FatturaInviata.z_NostroStatus
                Case "1000"
                    ' Only a "1000" result writes an archive row. It stores the status, SDI file
                    ' name, key (Nothing becomes an empty string), partner status, send time and
                    ' articolo.
                    RsArchivio.AddNew()
                    RsArticoli("StatoXml").Value = Ge.RiempieDiZeriSx(FatturaInviata.z_NostroStatus, 4)
                    RsArchivio("StatoXml").Value = Ge.RiempieDiZeriSx(FatturaInviata.z_NostroStatus, 4)
                    RsArchivio("SdiFileName").Value = FatturaInviata.z_SdiFilename
                    RsArchivio("InvoiceKey").Value = If(FatturaInviata.z_Key IsNot Nothing, FatturaInviata.z_Key, "")
                    RsArchivio("statopartner").Value = FatturaInviata.z_PartnerStatus
                    RsArchivio("DtInvio").Value = Now
                    RsArchivio("Articolo").Value = RsArticoli("Articolo").Value
                    RsArchivio.Update()
                    AppoStr = "INVIO EFFETTUATO: file " & RsArticoli("NomeFileXml").Value & " "
                    ' Even on success, any exception the partner attached is reported next to the
                    ' file name.
                    If Not IsNothing(FatturaInviata.z_Exception) Then
                        AppoStr = AppoStr & "  " & FatturaInviata.z_Exception.Message.ToString
                    End If
                    StringaReport = StringaReport & vbCrLf & AppoStr
                    InvioSingoloXml = True
                Case "2000"
                    ' Resetting to "0000" keeps the invoice eligible for a later send without the
                    ' DaNoiCkAncheInStato1000 override.
                    RsArticoli("StatoXml").Value = "0000"
                    AppoStr = "SendInvoice segnala la seguente eccezione: " & " NostroStatus " & FatturaInviata.z_NostroStatus.ToString
                    AppoStr = AppoStr & vbCrLf & "Messaggio errore Selnora :" & FatturaInviata.z_Message
                    StringaReport = StringaReport & vbCrLf & AppoStr
                    InvioSingoloXml = False
                ' An unrecognised status changes no field. The report asks the user to retry and
                ' lists z_Message and z_PartnerStatus.
                Case Else
                    System.CommonExtend.Split(JsonConvert.SerializeObject(FatturaInviata), "Z_")
                    AppoStr = "Server Selnora: l'invio non ha restituito uno stato valido, RIPROVARE PIU' TARDI" & vbCrLf & "di seguito i dettagli dell'eccezione:"

                    AppoStr = AppoStr & vbCrLf & "    z_Message            : " & FatturaInviata.z_Message
                    If FatturaInviata.z_Message <> "" Then AppoStr = AppoStr & vbCrLf
                    AppoStr = AppoStr & vbCrLf & "    z_PartnerStatus      : " & FatturaInviata.z_PartnerStatus
                    StringaReport = StringaReport & vbCrLf & AppoStr
                    InvioSingoloXml = False
            End Select


        End If
        RsArchivio.Dispose()

        RsArticoli.Update()

    End Function

    Private Sub pIndietro2_Click(sender As Object, e As EventArgs) Handles pIndietro2.Click
        McTab1.SelectedPage = McTabHome
    End Sub


#Region "Sezione Fatture Inviate"

    ''' <summary>
    ''' Auto-refresh runs only when the sent tab is shown, the chosen year differs from what
    ''' db.RicTabN returns for table anni, field anno, with predef -1, and
    ''' NoRefreshFattureInviateAutomatico is off.
    ''' </summary>
    Private Sub Anno_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles Anno.Trovato
        GrFatInviate.Db = db

        SettaRecordSourceGrFatInviate()

        If McTab1.SelectedPage Is McTabFattureInviate AndAlso CInt(db.RicTabN("anni", "anno", New Object() {"predef", -1})) <> Anno.Value AndAlso NoRefreshFattureInviateAutomatico.Value = False Then 'v.2.3.0.6
            pRefreshFattureInviate_Click(Nothing, Nothing)
        End If
    End Sub
    Private Sub SoloTipoDocY_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles SoloTipoDocY.Trovato
        SettaRecordSourceGrFatInviate()
    End Sub
    ''' <summary>
    ''' Builds the grid query on zFattureInviate, always with a WHERE on Anno. VerifFattureInRosso
    ''' depends on that WHERE being there. The grid is ordered by document number when OptNumDoc is
    ''' checked, and by send date otherwise.
    ''' </summary>
    Private Sub SettaRecordSourceGrFatInviate()
        Cursor = Cursors.WaitCursor
        Dim Sql As String
        Sql = "Select * from " & "zFattureInviate" & " where " & Ge.Cw("Anno", "=", Anno.Value)

        If SoloTipoDocY.Value <> "" Then
            Sql = Sql & " AND " & Ge.Cw("TipoDoc", "=", SoloTipoDocY.Value)
        End If
        If OptNumDoc.Checked Then
            Sql = Sql & " ORDER BY TIPODOC,NDOC DESC,STATOXML DESC"
        Else
            Sql = Sql & " ORDER BY dtinvio desc,TIPODOC,NDOC DESC"
        End If
        GrFatInviate.ZRecordSource = Sql
        GrFatInviate.McRefresh1()
        VerifFattureInRosso()
        Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Reuses the grid query without its ORDER BY and adds " and AspRiga=4", so the count follows
    ''' the same year and type filters. A result of zero clears the label.
    ''' </summary>
    Private Sub VerifFattureInRosso()
        Dim StrSql As String = GrFatInviate.ZRecordSource
        StrSql = TroncaDaOrder(StrSql)
        StrSql = StrSql & " and AspRiga=4"
        Dim Rs As New MdbSQL.Recordset
        Rs.Open(db, StrSql)
        If Rs.RecordCount() = 0 Then
            LabelInRosso.Text = ""
        Else
            LabelInRosso.Text = "Esistono " & Rs.RecordCount().ToString & " fatture scartate o rifiutate"
        End If
        Rs.Dispose()

    End Sub

    ''' <summary>
    ''' Cuts the text at the first "ORDER", in any letter case, and trims it. For example, "Select *
    ''' from T where X=1 ORDER BY a" becomes "Select * from T where X=1". Null, empty text or text
    ''' without "ORDER" comes back unchanged.
    ''' </summary>
    Public Function TroncaDaOrder(ByVal testo As String) As String
        If String.IsNullOrEmpty(testo) Then Return testo

        ' Cerca "order" in modo case-insensitive
        Dim pos As Integer = testo.IndexOf("ORDER", StringComparison.OrdinalIgnoreCase)

        If pos >= 0 Then
            Return testo.Substring(0, pos).Trim()
        End If

        Return testo
    End Function

#End Region

End Class
