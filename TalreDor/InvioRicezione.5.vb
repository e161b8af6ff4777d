' Refreshes the delivery status of sent electronic invoices for the chosen year by asking the
' selected transmission partner about each invoice that can still change. The click handler first
' checks that the partner has something to report, then locks the articoli table and walks the
' candidate zFattureInviate rows. For each one it pairs the most recent FattureXmlInviate row with
' the articoli row. FunzRefreshFattInviate queries the partner and maps the answer onto a
' four-digit status code. It writes that code to both rows only when something changed, and adds a
' line to the shared report string, which the handler then totals, saves and traces.
Imports Newtonsoft.Json.Linq

Partial Public Class InvioRicezione
    Inherits System.Windows.Forms.Form

    Private Sub pRefreshFattureInviate_Click(sender As Object, e As EventArgs) Handles pRefreshFattureInviate.Click
        ' The second argument passed to VerifSeServizioAttivo is False, and the handler stops here
        ' if the check fails, before any label, cursor or lock changes.
        If Not VerifSeServizioAttivo(pRefreshFattureInviate.Text, False) Then Exit Sub

        Dim RitornoReport As String = ""
        Dim ContatoreFattureAggrnate As Integer = 0
        Dim ContatoreFattureScartate As Integer = 0
        ' Only the partner branches decide whether there is anything to read at all. The HubSdiApi
        ' and web-service branches just show a progress message. The SFTP branch can jump to
        ' FineRoutine with a reason in the report, which skips the query loop entirely and leaves
        ' both counters at zero.
        Select Case PartnerScelto
            Case FunzioniComuni.PartnerSdi.SelnoraFE
                LabelAvanzamentoFatInv.Text = "Chiamata a server Selnora in corso: aggiornamento stato fatture inviate: attendere..."
                LabelAvanzamentoFatInv.Visible = True
                LabelAvanzamentoFatInv.Refresh()
            Case FunzioniComuni.PartnerSdi.Unipol
                Dim UnipolUserName As String = Ge.ReadINIfile(db, "DatiDitta", "SftpUserName", "")
                Dim UnipolPassword As String = Ge.ReadINIfile(db, "DatiDitta", "SftpPassword", "")
                Dim UnipolSftpIP As String = Ge.ReadINIfile(db, "DatiDitta", "SftpIP", "")
                Dim SftpClientManager As SftpClientManager = Nothing
                If UsoAmbienteDiTest = True Then
                    SftpClientManager = New SftpClientManager(UnipolSftpIP, 22, UnipolUserName, UnipolPassword, "/in/test/FattAtt_A_SDI/", "/out/test/FattAtt_DA_SDI")
                Else
                    SftpClientManager = New SftpClientManager(UnipolSftpIP, 22, UnipolUserName, UnipolPassword, "/in/prod/FattAtt_A_SDI/", "/out/prod/FattAtt_DA_SDI")
                End If

                ' When the checkbox is ticked, the SFTP server is not checked. The receipts are
                ' expected in the company's local receipt folder, and an empty folder ends the
                ' refresh early.
                If Not LeggoRicevuteConsegnaWeldefenDaDirLocale.Checked Then
                    ' The manager built here is only used for this existence check.
                    ' FunzRefreshFattInviate builds its own manager with the same test or
                    ' production paths for each invoice.
                    If Not SftpClientManager.VerificaSeCiSonoFileEsitiUnipol() Then
                        RitornoReport += "(sul server Unipol non esistono nuove ricevute consegna)"
                        GoTo FineRoutine
                    Else
                        If Ge.DaNoi Then
                            MsgBox("Da noi non elimina le ricevute consegna sul server Unipol")
                            RitornoReport += "Da noi non elimina le ricevute consegna sul server Unipol"
                        End If
                    End If
                    LabelAvanzamentoFatInv.Text = "Chiamata a server Unipol in corso: aggiornamento stato fatture inviate: attendere..."
                    LabelAvanzamentoFatInv.Visible = True
                    LabelAvanzamentoFatInv.Refresh()
                Else                                    'lo leggo dalla directory locale della ditta
                    RitornoReport += "LeggoRicevuteConsegnaUnipolDaDirLocale.Checked=TRUE"
                    Dim CartRicevConsegnaUnipol As String = Ge.CartFattElettrAttiveRicevuteConsegna(FunzioniComuni.DbDitta.DirDittaCorrente)
                    If IO.Directory.GetFiles(CartRicevConsegnaUnipol).Count = 0 Then
                        RitornoReport += "(nella cartella " & CartRicevConsegnaUnipol & " non esistono ricevute consegna)"
                        GoTo FineRoutine
                    End If
                    LabelAvanzamentoFatInv.Text = "Chiamata a server Unipol in corso: aggiornamento stato fatture inviate: attendere..."
                    LabelAvanzamentoFatInv.Visible = True
                    LabelAvanzamentoFatInv.Refresh()
                End If


            Case FunzioniComuni.PartnerSdi.HubSdiApi
                LabelAvanzamentoFatInv.Text = "Chiamata a Hub SDI (API TalreDor) in corso: aggiornamento stato fatture inviate: attendere..."
                LabelAvanzamentoFatInv.Visible = True
                LabelAvanzamentoFatInv.Refresh()
        End Select

        ' The cursor and the articoli lock are set before the Try. The Catch restores both and
        ' rethrows, and the Finally after FineRoutine restores them on the normal path, so
        ' UnLockTabella runs whichever way the loop ends.
        Me.Cursor = Cursors.WaitCursor
        db.LockTabella("articoli")
        Try

        Dim RsFattureInviate As New MdbSQL.Recordset
        Dim RsArticoli As New MdbSQL.Recordset
        Dim RsFatturaXmlInviata As New MdbSQL.Recordset
        Dim selectSql As String = ""
        selectSql = "Select * From zFattureInviate "
        selectSql += " Where 1 = 1 "
        ' Example: with Anno 2024 on a non-hub partner, a PA row in 8000 is skipped while a non-PA
        ' row in 1000 is selected. On the hub, the same PA row in 8000 is selected again.
        selectSql += " and " & Ge.Cw("Anno", "=", Anno.Value)
        selectSql += " and ( "
        ' Rows already in one of the listed statuses are left out, so each refresh only queries
        ' invoices whose status can still change. 8000 is final (decorrenza termini) except on the
        ' hub, where it means waiting for acceptance.
        selectSql += " (" & Ge.Cw("PA", "=", True) & " And (statoxml<>'9100' and statoxml<>'9200'" & If(PartnerScelto = FunzioniComuni.PartnerSdi.HubSdiApi, "", " and statoxml <>'8000'") & ") )"     'Questo gruppetto si aggiorna con getStatus
        selectSql += " Or (" & Ge.Cw("PA", "=", False) & " And (StatoXml <>'9000' and statoxml<>'6000' and statoxml<>'7000' )) " 'Questo gruppetto si aggiorna con getReceipts
        selectSql += " ) "
        ' Rows are read newest first (ID desc), so the most recently sent invoices are refreshed
        ' and reported first.
        selectSql += " order by ID desc "
        RsFattureInviate.Open(db, selectSql, False, "", Nothing, False, False, Nothing, 30)
        Do Until RsFattureInviate.NoMatch
            ' Several FattureXmlInviate rows may share one Articolo. Ordering by id desc makes the
            ' current record the latest transmission, and only that row is refreshed.
            selectSql = "Select * from FattureXmlInviate where " & Ge.Cw("Articolo", "=", RsFattureInviate("Nreg").Value) & " order by id desc"
            RsFatturaXmlInviata.Open(db, selectSql, False, "", Nothing, False, False, Nothing, 30)
            If RsFatturaXmlInviata.NoMatch Then
                MsgBox("Registrazione " & RsFattureInviate("Nreg").Value.ToString & vbCrLf & "non esiste nella tabella FattureXmlInviate", vbExclamation)
                ' Jumping to Continua skips RsArticoli.Dispose because RsArticoli was not opened
                ' for this row. The XML recordset is still disposed and the loop advances.
                GoTo Continua
            End If
            RsArticoli.Open(db, "Select * from articoli where " & Ge.Cw("Articolo", "=", RsFattureInviate("Nreg").Value), False, "", Nothing, False, False, Nothing, 30)
            If RsArticoli.NoMatch Then
                MsgBox("Registrazione " & RsFattureInviate("Nreg").Value.ToString & vbCrLf & "non esiste nella tabella articoli ma esiste nella tabella FattureXmlInviate", vbExclamation)
            Else
                Dim StatoRestituito As String = ""
                ' A True result means a database write happened. Example: a returned status "7000"
                ' or "9100" raises both counters, so two updates with one rejection later give the
                ' report header "*** 1 FATTURE SCARTATE ***".
                If FunzRefreshFattInviate(RsFatturaXmlInviata, RsArticoli, RitornoReport, PartnerScelto, StatoRestituito) Then
                    ContatoreFattureAggrnate += 1
                    If StatoRestituito = "7000" Or StatoRestituito = "9100" Then
                        ContatoreFattureScartate += 1
                    End If
                End If
            End If
            RsArticoli.Dispose()
Continua:
            RsFatturaXmlInviata.Dispose()
            RsFattureInviate.MoveNext()
        Loop
        RsFattureInviate.Dispose()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            db.UnLockTabella("articoli")
            Throw
        End Try
FineRoutine:
        Try
        ' The totals are appended after the per-invoice lines. The rejection banner is prepended,
        ' so it appears at the very top of the saved report.
        If ContatoreFattureAggrnate = 0 Then
            RitornoReport += vbCrLf & "NESSUN NUOVO AGGIORNAMENTO DI STATO SULLE FATTURE ANNO " & Anno.Value.ToString
        Else
            RitornoReport += vbCrLf & ContatoreFattureAggrnate.ToString & " AGGIORNAMENTI DI STATO ESEGUITI ANNO " & Anno.Value.ToString
            If ContatoreFattureScartate <> 0 Then
                RitornoReport = "*** " & ContatoreFattureScartate.ToString & " FATTURE SCARTATE ***" & vbCrLf & RitornoReport
            End If
        End If

        ' This runs after all writes, so the sent-invoice grid source is set up again with the
        ' statuses just stored.
        SettaRecordSourceGrFatInviate()

        ' The two FilesPerCommercialista calls run only for the SFTP partner, and both receive the
        ' same report string, which they can extend before it is saved.
        If PartnerScelto = FunzioniComuni.PartnerSdi.Unipol Then
            FilesPerCommercialista(RitornoReport)
            FilesPerCommercialistaPassive(RitornoReport)
        End If

        LabelAvanzamentoFatInv.Visible = False
        SalvaReport(RitornoReport, "RefreshFattureInviate", False)
        TracciaReportCliente("RefreshFattureInviate", RitornoReport)

        Finally
        Me.Cursor = Cursors.Default
        db.UnLockTabella("articoli")
        End Try
    End Sub


    ''' <summary>
    ''' Returns True only when StatoXml, InvoiceKey or StatoPartner actually changed and was written
    ''' to FattureXmlInviate and articoli. StatoRestituito receives the new status only in that
    ''' case, and StringaReport (ByRef) gets one line per update or failure.
    ''' </summary>
    Private Function FunzRefreshFattInviate(ByVal RsFatturaXmlInviata As MdbSQL.Recordset, ByVal RsArticoli As MdbSQL.Recordset, ByRef StringaReport As String, ByVal PartnerScelto As Integer, ByRef StatoRestituito As String) As Boolean
        Dim Aggiornamento As Boolean = False
        Dim NumeroDoc As Object = RsArticoli("NProt").Value.ToString + RsArticoli("Est").Value
        Dim EstremiFattura As String = "Fattura:N.prot." + NumeroDoc + " " + RsArticoli("Dt").Value.date + " - " + N_e_DT_Doc3(RsArticoli)
        StatoRestituito = ""
        Dim FatturaSendAck As New Selnora.FatturaInviata
        Select Case PartnerScelto
            Case FunzioniComuni.PartnerSdi.SelnoraFE
                Dim SelnoraFatInv As New Selnora.SelnoraFatInv   'server Partner
                Dim FatturaDaAggiornare = New Selnora.FatturaInviata
                FatturaDaAggiornare.z_Originalfilename = RsArticoli("NomeFileXml").Value
                FatturaDaAggiornare.z_SdiFilename = RsFatturaXmlInviata("SdiFileName").Value
                ' Selnora gets the stored status only when the invoice has no key yet.
                If RsFatturaXmlInviata("InvoiceKey").Value = "" Then
                    FatturaDaAggiornare.z_NostroStatus = Ge.RiempieDiZeriSx(Val(RsFatturaXmlInviata("StatoXml").Value), 4)
                End If
                FatturaDaAggiornare.z_Key = RsFatturaXmlInviata("InvoiceKey").Value
                FatturaDaAggiornare.z_FatturaNumero = RsArticoli("NProt").Value.ToString + RsArticoli("Est").Value
                SelnoraFatInv.InvoiceToSend = FatturaDaAggiornare
                FatturaSendAck = SelnoraFatInv.refreshInvoice()
            Case FunzioniComuni.PartnerSdi.Unipol
                Dim LeggoRicevuteConsegnaUnipolDaDirLocale As Boolean = Me.LeggoRicevuteConsegnaWeldefenDaDirLocale.Checked

                Dim UnipolUserName As String = Ge.ReadINIfile(db, "DatiDitta", "SftpUserName", "")
                Dim UnipolPassword As String = Ge.ReadINIfile(db, "DatiDitta", "SftpPassword", "")
                Dim UnipolSftpIP As String = Ge.ReadINIfile(db, "DatiDitta", "SftpIP", "")
                Dim SftpClientManager As SftpClientManager = Nothing
                If UsoAmbienteDiTest = True Then
                    SftpClientManager = New SftpClientManager(UnipolSftpIP, 22, UnipolUserName, UnipolPassword, "/in/test/FattAtt_A_SDI/", "/out/test/FattAtt_DA_SDI")
                Else
                    SftpClientManager = New SftpClientManager(UnipolSftpIP, 22, UnipolUserName, UnipolPassword, "/in/prod/FattAtt_A_SDI/", "/out/prod/FattAtt_DA_SDI")
                End If

                ' The download targets the folder of accounted active invoices. Its result is used
                ' like the other partners' answers, through z_NostroStatus, z_PartnerStatus, z_Key
                ' and z_Exception.
                FatturaSendAck = SftpClientManager.DownloadFile(RsArticoli("NomeFileXml").Value, Ge.CartFattElettrAttiveContabilizzate(FunzioniComuni.DbDitta.DirDittaCorrente), Ge)

            Case FunzioniComuni.PartnerSdi.HubSdiApi
                ' Risoluzione hub_fattura_uid.
                ' In DB lo salviamo in FattureXmlInviate.InvoiceKey, NON in StatoPartner.
                Dim passBaseUrl As String = (Ge.ReadINIfile(db, "DatiDitta", "ClientID", "") & "").Trim().TrimEnd("/"c)
                ' Trailing slashes are trimmed from both the INI value and the default, so
                ' appending "/api/fatture" never produces a double slash.
                If passBaseUrl = "" Then passBaseUrl = HubSdiBaseUrlDefault.Trim().TrimEnd("/"c)
                ' Chiave API hardcoded (in DB non salviamo nulla per l'hub).
                Dim passApiKey As String = HubSdiApiKeyDefault

                ' 1) hub_fattura_uid dal campo InvoiceKey di FattureXmlInviate.
                Dim hubFatturaUid As String = (RsFatturaXmlInviata("InvoiceKey").Value & "").Trim()
                ' 2) job_id: dalla StatoPartner ("in_attesa_firma|job_id=N").
                Dim savedStato As String = (RsFatturaXmlInviata("StatoPartner").Value & "").Trim()
                Dim savedJobId As String = ""
                ' Example: StatoPartner "in_attesa_firma|job_id=42" gives an index pointing at
                ' "job_id=". Adding 7 skips those seven characters, leaving "42". Anything after
                ' the id would also be kept, since the rest of the string is taken.
                Dim jobIdIdx As Integer = savedStato.IndexOf("job_id=", StringComparison.OrdinalIgnoreCase)
                If jobIdIdx >= 0 Then
                    savedJobId = savedStato.Substring(jobIdIdx + 7).Trim()
                End If

                ' Se non abbiamo nulla dal DB, non facciamo la chiamata HTTP.
                ' Restituiamo null → il codice chiamante lascia invariato lo stato corrente.
                If hubFatturaUid = "" AndAlso savedJobId = "" Then
                    ' With z_PartnerStatus Nothing, the update block below is skipped, so the row
                    ' keeps its current status and no report line is added.
                    FatturaSendAck.z_PartnerStatus = Nothing
                    Exit Select
                End If

                Try
                    ' Se c'è hub_fattura_uid, interrogo /api/fatture/{uid}.
                    ' Altrimenti, per job pending senza uid, uso /api/fatture?firma_job_id={job_id}.
                    Dim refreshUrl As String = ""
                    If hubFatturaUid <> "" Then
                        refreshUrl = passBaseUrl & "/api/fatture/" & hubFatturaUid
                    Else
                        ' The job id is escaped because it comes from stored free text and goes
                        ' into a query string.
                        refreshUrl = passBaseUrl & "/api/fatture?firma_job_id=" & Uri.EscapeDataString(savedJobId)
                    End If
                    Dim refreshReq As System.Net.HttpWebRequest = DirectCast(System.Net.WebRequest.Create(refreshUrl), System.Net.HttpWebRequest)
                    refreshReq.Method = "GET"
                    refreshReq.Accept = "application/json"
                    refreshReq.Headers.Add("X-API-Key", passApiKey)
                    ' Timeout is in milliseconds, so the request waits at most 15 seconds.
                    refreshReq.Timeout = 15000

                    Dim refreshHttpCode As Integer = 0
                    Dim refreshResponseBody As String = ""
                    Try
                        Using resp = DirectCast(refreshReq.GetResponse(), System.Net.HttpWebResponse)
                            refreshHttpCode = CInt(resp.StatusCode)
                            Using sr As New System.IO.StreamReader(resp.GetResponseStream(), System.Text.Encoding.UTF8)
                                refreshResponseBody = sr.ReadToEnd()
                            End Using
                        End Using
                    Catch wex As System.Net.WebException
                        ' An HTTP error status arrives as a WebException with a response. Its code
                        ' and body are captured so 404 and other codes are handled below. A
                        ' failure with no response, such as a timeout, is rethrown to the outer
                        ' Catch, which marks the call "errore".
                        If wex.Response IsNot Nothing Then
                            refreshHttpCode = CInt(DirectCast(wex.Response, System.Net.HttpWebResponse).StatusCode)
                            Using sr As New System.IO.StreamReader(wex.Response.GetResponseStream(), System.Text.Encoding.UTF8)
                                refreshResponseBody = sr.ReadToEnd()
                            End Using
                        Else
                            Throw
                        End If
                    End Try

                    If refreshHttpCode = 200 Then
                        ' Parsing JSON strutturato via Newtonsoft.Json JObject.
                        ' Campi letti: "stato", "errore", "stato_fiscale_corrente",
                        ' "hub_fattura_uid", "nome_file_sdi".
                        Dim jsonRoot As JObject = JObject.Parse(refreshResponseBody)
                        ' The signing stage is examined only when no uid was stored, meaning the
                        ' lookup used firma_job_id. With a uid the answer goes straight to the
                        ' fiscal mapping.
                        If hubFatturaUid = "" Then
                            Dim statoRoot As String = (jsonRoot.Value(Of String)("stato") & "").Trim().ToLowerInvariant()
                            If statoRoot = "in_attesa_firma" Then
                                ' Stato pre-firma: restituisco in_attesa_firma con job_id salvato per poterlo dereferenziare.
                                FatturaSendAck.z_NostroStatus = "1000"
                                ' Rebuilding "in_attesa_firma|job_id=" with the saved id keeps the
                                ' job id in StatoPartner, so the next refresh can query the same
                                ' job again.
                                FatturaSendAck.z_PartnerStatus = "in_attesa_firma|job_id=" & savedJobId
                                FatturaSendAck.z_Key = ""
                                FatturaSendAck.z_Exception = Nothing
                                Exit Select
                            ElseIf statoRoot = "errore_firma" Then
                                FatturaSendAck.z_NostroStatus = "2000"
                                FatturaSendAck.z_PartnerStatus = "errore_firma"
                                ' Setting z_Exception sends this answer to the error branch below.
                                ' The rows are not written, and only a report line with the
                                ' signing error is added.
                                FatturaSendAck.z_Exception = New Exception("Errore firma PA: " & (jsonRoot.Value(Of String)("errore") & ""))
                                Exit Select
                            ElseIf statoRoot = "firmata" Then
                                ' La firma è andata OK: leggo l'hub_fattura_uid restituito.
                                hubFatturaUid = (jsonRoot.Value(Of String)("hub_fattura_uid") & "").Trim()
                            End If
                        End If
                        ' campo top-level "stato_fiscale_corrente" da Newtonsoft
                        Dim statoFiscale As String = (jsonRoot.Value(Of String)("stato_fiscale_corrente") & "").Trim()
                        ' Example: a response with stato "firmata" and an empty
                        ' stato_fiscale_corrente becomes "INVIATA", which maps to 1000.
                        If statoFiscale = "" Then
                            ' Fallback: se stato_fiscale_corrente è vuoto e la fattura risulta firmata, la considero INVIATA.
                            If (jsonRoot.Value(Of String)("stato") & "").Trim().ToUpperInvariant() = "FIRMATA" Then
                                statoFiscale = "INVIATA"
                            End If
                        End If
                        ' Mapping TalreDor:
                        ' 1000=attesa, 2000=errore, 9000=consegnata, 7000=scartata,
                        ' 6000=mancata_consegna, 9200=accettata, 9100=rifiutata, 8000=attesa_accettazione
                        Dim hubStatusNum As String
                        Dim hubStatusStr As String = UCase(statoFiscale) ' transitorio per switch case
                        ' Matching is case-insensitive because statoFiscale is upper-cased first,
                        ' so "mc" also maps to 6000. Any unknown value, including an empty one,
                        ' falls back to 1000.
                        Select Case hubStatusStr
                            Case "INVIATA"
                                hubStatusNum = "1000"
                            Case "CONSEGNATA"
                                hubStatusNum = "9000"
                            Case "SCARTATA"
                                hubStatusNum = "7000"
                            Case "MANCATA_CONSEGNA", "MC"
                                hubStatusNum = "6000"
                            Case "ACCETTATA"
                                hubStatusNum = "9200"
                            Case "RIFIUTATA"
                                hubStatusNum = "9100"
                            Case "IN_ATTESA_ACCETTAZIONE"
                                hubStatusNum = "8000"
                            Case Else
                                hubStatusNum = "1000"
                        End Select
                        FatturaSendAck.z_NostroStatus = hubStatusNum
                        FatturaSendAck.z_Key = (jsonRoot.Value(Of String)("hub_fattura_uid") & "").Trim()
                        ' If the response carries no uid, the uid already known (stored or
                        ' obtained from the firmata answer) is kept. An empty key is never written
                        ' over a stored one, as the check before the InvoiceKey assignment shows.
                        If FatturaSendAck.z_Key = "" Then
                            FatturaSendAck.z_Key = hubFatturaUid
                        End If
                        FatturaSendAck.z_SdiFilename = (jsonRoot.Value(Of String)("nome_file_sdi") & "").Trim()
                        FatturaSendAck.z_PartnerStatus = statoFiscale
                        FatturaSendAck.z_Exception = Nothing
                    ElseIf refreshHttpCode = 404 Then
                        ' Nessuna fattura trovata per hub_fattura_uid.
                        FatturaSendAck.z_PartnerStatus = Nothing
                    Else
                        ' Any code other than 200 or 404 becomes an error carrying the status code
                        ' and the body, for example "HTTP 500: ...". That message ends up in the
                        ' report line.
                        FatturaSendAck.z_Exception = New Exception("HTTP " & refreshHttpCode.ToString() & ": " & refreshResponseBody)
                        FatturaSendAck.z_PartnerStatus = "errore"
                    End If
                Catch ex As Exception
                    FatturaSendAck.z_Exception = ex
                    FatturaSendAck.z_PartnerStatus = "errore"
                End Try
        End Select
        Dim StringaAvanzamento As String = ""
        Dim StatoXml As String
        ' The new status is computed before the branches because the no-change test below compares
        ' it with the stored StatoXml.
        Dim NuovoStatoXml As String = Ge.RiempieDiZeriSx(CLng(FatturaSendAck.z_NostroStatus), 4)
        ' A Nothing partner status means "no answer": no write, no report line and a False return.
        ' An exception means the call failed: the report line shows the stored status and the
        ' message.
        If FatturaSendAck.z_PartnerStatus IsNot Nothing Then
            If FatturaSendAck.z_Exception Is Nothing Then
                Dim invoiceKeySaved As String = (RsFatturaXmlInviata("InvoiceKey").Value & "").Trim()
                Dim invoiceKeyNew As String = (FatturaSendAck.z_Key & "").Trim()
                Dim statoPartnerSaved As String = (RsFatturaXmlInviata("StatoPartner").Value & "").Trim()
                Dim statoPartnerNew As String = (FatturaSendAck.z_PartnerStatus & "").Trim()

                ' Se la chiamata remota non ha prodotto variazioni (stato, key, stato partner) esco.
                If NuovoStatoXml = RsFatturaXmlInviata("StatoXml").Value _
                AndAlso (invoiceKeyNew = "" OrElse invoiceKeyNew = invoiceKeySaved) _
                AndAlso statoPartnerNew = statoPartnerSaved Then
                    ' With nothing changed, the function returns False and adds no report line, so
                    ' repeated refreshes do not inflate the update counter.
                    GoTo eseguenteNext
                End If
                StatoXml = RsFatturaXmlInviata("StatoXml").Value
                RsFatturaXmlInviata.Edit()
                RsFatturaXmlInviata("StatoXml").Value = Ge.RiempieDiZeriSx(CLng(FatturaSendAck.z_NostroStatus), 4)
                If invoiceKeyNew <> "" Then
                    RsFatturaXmlInviata("InvoiceKey").Value = invoiceKeyNew
                End If
                RsFatturaXmlInviata("StatoPartner").Value = FatturaSendAck.z_PartnerStatus
                ' AspRiga is set to 4 only for the rejected statuses 7000 and 9100. Other statuses
                ' leave AspRiga as it was.
                If RsFatturaXmlInviata("StatoXml").Value = 7000 Or RsFatturaXmlInviata("StatoXml").Value = 9100 Then   '7000 o 9100 se scartata
                    RsFatturaXmlInviata("AspRiga").Value = 4
                End If
                RsFatturaXmlInviata.Update()

                ' articoli gets the same status as FattureXmlInviate, and the value read back
                ' becomes StatoRestituito, which the caller uses to count rejections.
                RsArticoli.Edit()
                RsArticoli("StatoXml").Value = Ge.RiempieDiZeriSx(CLng(FatturaSendAck.z_NostroStatus), 4)
                StatoRestituito = RsArticoli("StatoXml").Value
                RsArticoli.Update()
                StringaAvanzamento = "Stato aggiornato: " + EstremiFattura + " file " + RsArticoli("NomeFileXml").Value + " stato precedente " + StatoXml + " STATO ATTUALE " + Ge.RiempieDiZeriSx(CLng(FatturaSendAck.z_NostroStatus), 4)
                Aggiornamento = True
            Else
                Dim LaRispostaINviataAServerFatt = ""
                LaRispostaINviataAServerFatt = FatturaSendAck.z_Exception.Message
                ' The report line shows the status that is still stored, since nothing is written
                ' on this path, followed by the partner's error message.
                StringaAvanzamento += vbCrLf & EstremiFattura + " file " + RsArticoli("NomeFileXml").Value & " stato " & RsFatturaXmlInviata("StatoXml").Value & " " + "Chiamata a server Selnora: riprovare più tardi (" + LaRispostaINviataAServerFatt + ")"
            End If
        End If
        '------------------------------------------------------------------
eseguenteNext:
        ' Only updates and failures add a line, and each one starts on a new line of the shared
        ' report.
        If StringaAvanzamento <> "" Then StringaReport += vbCrLf & StringaAvanzamento
        Return Aggiornamento
    End Function

End Class
