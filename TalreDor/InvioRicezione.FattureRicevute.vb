' ============================================================
' InvioRicezione.FattureRicevute.vb
' Parte di InvioRicezione – gestisce le fatture passive (ricevute) SdI.
' ============================================================
Imports System.Xml.XPath
Imports MdbSQL
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Partial Public Class InvioRicezione
    Inherits System.Windows.Forms.Form

    ' Pagina corrente delle fatture ricevute (1-based)

    ''' <summary>
    ''' Aggiorna la griglia delle fatture ricevute caricando fatture passive da Hub SDI.
    ''' </summary>
    Private Sub RefreschHubSdiSoloDaContab(ByVal NumeroPagina As Integer)
        ' Sets the wait cursor and records the start time; every exit, including the early aborts,
        ' goes through the NoNcItems label, which restores the cursor and shows the elapsed
        ' seconds.
        Me.Cursor = Cursors.WaitCursor
        Dim inizio As DateTime = Now

        If NumeroPagina < 1 Then NumeroPagina = 1

        ' The Hub SDI base URL is read from the ClientID key of the DatiDitta section, with any
        ' trailing slash trimmed so that appending "/api/fatture" never gives a double slash; when
        ' the key is empty a fixed default URL is used.
        Dim hubBaseUrl As String = (Ge.ReadINIfile(db, "DatiDitta", "ClientID", "") & "").Trim().TrimEnd("/"c)
        If hubBaseUrl = "" Then hubBaseUrl = "https://api.fatturehub.example".Trim().TrimEnd("/"c)
        Dim hubApiKey As String = FunzioniComuni.HubSdiApiKeyDefault
        Dim pivaDitta As String = Ge.ReadINIfile(db, "DatiDitta", "piva", "")
        Dim filtro As String = SoloPiva.Text.Trim()
        ' Rows per page is forced to at least 1, which keeps the page-count division and the
        ' end-index arithmetic below from dividing by zero or going negative.
        Dim righe As Integer = Math.Max(1, CInt(RighePerPagina.Value))

        ' Page 1 always forces a full rescan of the hub, while any other page reuses the list
        ' already held in _ncAllNonContab, so moving between pages sends no HTTP requests once a
        ' scan has completed.
        If NumeroPagina = 1 Then _ncCacheValid = False
        If Not _ncCacheValid Then
            _ncAllNonContab.Clear()
            LabelAvanzamentoFatRic.Text = "Ricerca fatture da contabilizzare (scansione completa)..."
            LabelAvanzamentoFatRic.Visible = True
            LabelAvanzamentoFatRic.Refresh()

            ' Carica tutti gli NomeFileXml già in Articoli (una sola query)
            Dim giaContab As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            ' Loads every NomeFileXml already stored in Articoli into a case-insensitive set with
            ' a single query, so each hub invoice can then be checked in memory instead of with
            ' one query per invoice; a read error aborts the whole refresh and leaves the grid
            ' unchanged.
            Try
                Dim rsG As New Recordset
                rsG.Open(db, "SELECT NomeFileXml FROM Articoli WHERE NomeFileXml IS NOT NULL AND NomeFileXml <> ''", False, "", Nothing, False, False, Nothing, 30)
                Do While Not rsG.Eof
                    Dim nG As String = (rsG.Field("NomeFileXml").Value & "").Trim()
                    If nG <> "" Then giaContab.Add(nG)
                    rsG.MoveNext()
                Loop
                rsG.Dispose()
            Catch exG As Exception
                MsgBox("Errore lettura fatture contabilizzate: " & exG.Message, MsgBoxStyle.Exclamation)
                GoTo NoNcItems
            End Try

            ' Pages through the hub 100 invoices at a time, moving the offset forward by the
            ' number actually received. For example, a total of 250 means requests at offsets 0,
            ' 100 and 200, after which offset reaches 250 and the loop ends. If no total is ever
            ' reported, the loop runs until an empty page comes back.
            Dim PAGE_SIZE As Integer = 100, offset As Integer = 0, totInvii As Integer = 0
            Try
                Do
                    Dim reqQ As Net.HttpWebRequest = CType(Net.WebRequest.Create(hubBaseUrl & "/api/fatture?piva=" & pivaDitta & "&piva_ruolo=destinatario&tipo_documento=FATTURA_PASSIVA&limit=" & PAGE_SIZE.ToString() & "&offset=" & offset.ToString()), Net.HttpWebRequest)
                    reqQ.Method = "GET"
                    reqQ.Headers("X-API-Key") = hubApiKey
                    reqQ.Accept = "application/json"
                    reqQ.Timeout = 30000
                    Dim stQ As Integer = 0, bodQ As String = ""
                    ' A WebException that carries an HTTP response has its status and body
                    ' captured, so the status check below can show the server's message. Without a
                    ' response (for example a timeout), the exception is rethrown to the outer
                    ' handler.
                    Try
                        Using rspQ As Net.HttpWebResponse = CType(reqQ.GetResponse(), Net.HttpWebResponse)
                            stQ = CInt(rspQ.StatusCode)
                            Using srQ As New IO.StreamReader(rspQ.GetResponseStream(), System.Text.Encoding.UTF8)
                                bodQ = srQ.ReadToEnd()
                            End Using
                        End Using
                    Catch exQ As Net.WebException
                        Dim errRspQ As Net.HttpWebResponse = CType(exQ.Response, Net.HttpWebResponse)
                        If errRspQ IsNot Nothing Then
                            stQ = CInt(errRspQ.StatusCode)
                            Using srQ As New IO.StreamReader(errRspQ.GetResponseStream(), System.Text.Encoding.UTF8)
                                bodQ = srQ.ReadToEnd()
                            End Using
                        Else
                            Throw
                        End If
                    End Try

                    ' Any status other than 200 aborts the scan. Entries already added remain in
                    ' the list, but the cache stays invalid, so the next refresh scans again from
                    ' scratch.
                    If stQ <> 200 Then
                        MsgBox("Errore scarico fatture ricevute Hub SDI: HTTP " & stQ.ToString() & vbCrLf & bodQ, MsgBoxStyle.Exclamation)
                        GoTo NoNcItems
                    End If

                    Dim jPageQ As JObject = JObject.Parse(bodQ)
                    Dim fattureQ As JArray = CType(jPageQ("fatture"), JArray)
                    If fattureQ Is Nothing Then fattureQ = New JArray()
                    ' The total comes only from the first response that reports it; later pages do
                    ' not change it.
                    If totInvii = 0 Then
                        Dim pagQ As JObject = CType(jPageQ("paginazione"), JObject)
                        If pagQ IsNot Nothing AndAlso pagQ("total") IsNot Nothing Then totInvii = CInt(pagQ("total").ToString())
                    End If
                    If fattureQ.Count = 0 Then Exit Do
                    For Each frQ As JToken In fattureQ
                        ' An invoice is kept only if it matches the text filter and its resolved
                        ' SDI file name is not in the set of file names already recorded in
                        ' Articoli.
                        Dim inkQ As String = ResolveNomeFileSdi(frQ)
                        If FatturaHubSdiCoincideFiltro(frQ, filtro) AndAlso Not giaContab.Contains(inkQ) Then
                            _ncAllNonContab.Add(frQ)
                        End If
                    Next
                    offset += fattureQ.Count
                    LabelAvanzamentoFatRic.Text = "Scansione... " & offset.ToString() & If(totInvii > 0, "/" & totInvii.ToString(), "") & " fatture esaminate"
                    LabelAvanzamentoFatRic.Refresh()
                Loop While totInvii <= 0 OrElse offset < totInvii

                ' The cache is marked valid only after the scan has run to its end, and the radio
                ' button caption then shows how many invoices were found.
                _ncCacheValid = True
                RadSoloDaContab.Text = "Solo da contabilizzare (" & _ncAllNonContab.Count.ToString() & ")"
            Catch exHub As Exception
                MsgBox("Errore scarico fatture ricevute Hub SDI: " & exHub.Message, MsgBoxStyle.Exclamation)
                GoTo NoNcItems
            End Try
        End If

        ' "Fine lista": forza l'utente all'ultima pagina.
        If _goToLastPageAfterScan Then
            _goToLastPageAfterScan = False
            If _ncAllNonContab.Count > 0 Then
                NumeroPagina = Math.Max(1, CInt(Math.Ceiling(CDbl(_ncAllNonContab.Count) / CDbl(righe))))
            End If
        End If

        ' Zero-based index of the first row on the requested page; if it lies past the end of the
        ' list (for example page 5 with 23 items and 10 rows gives 40), the view falls back to
        ' page 1. With an empty list the index is left alone and the fill loop below does nothing.
        Dim starthubQnc As Integer = (NumeroPagina - 1) * righe
        If starthubQnc >= _ncAllNonContab.Count AndAlso _ncAllNonContab.Count > 0 Then NumeroPagina = 1 : starthubQnc = 0

        ' The temporary table is emptied on every refresh, so it only ever holds the rows of the
        ' page currently shown in the grid.
        db.Execute("Truncate Table TmpFatXmlRic", True)
        Dim rsFNC As New Recordset
        rsFNC.Open(db, "select * from TmpFatXmlRic where 1=1", False, "", Nothing, False, False, Nothing, 30)
        ' Inclusive end index, clamped to the last item: page 3 of 23 items at 10 rows gives start
        ' 20 and end Min(29, 22) = 22, so three rows are written. An empty list gives end -1 and
        ' no iterations.
        Dim enhubQnc As Integer = Math.Min(starthubQnc + righe - 1, _ncAllNonContab.Count - 1)
        For ihnc As Integer = starthubQnc To enhubQnc
            Dim finc As JToken = _ncAllNonContab(ihnc)
            Dim invUidNc As String = If(finc.Value(Of String)("hub_fattura_uid"), "")
            Dim nomeFileNc As String = ResolveNomeFileSdi(finc)
            Dim dataDocNc As String = If(finc.Value(Of String)("data_documento"), "")
            Dim dataRicNc As String = If(finc.Value(Of String)("data_ricezione"), "")
            Dim numDocNc As String = If(finc.Value(Of String)("numero_documento"), "")
            Dim emittNc As String = If(finc.Value(Of String)("emittente"), "")
            Dim ivaNc As String = If(finc.Value(Of String)("emittente_piva"), "")
            Dim statoNc As String = If(finc.Value(Of String)("stato_fiscale_corrente"), "")
            ' Dates default to the current time and are replaced only when the hub string parses
            ' under the invariant culture, so a missing or malformed date shows up as today rather
            ' than failing the row.
            Dim dtDocNc As DateTime = Now
            Dim dtRicNc As DateTime = Now
            Try : dtDocNc = DateTime.Parse(dataDocNc, Globalization.CultureInfo.InvariantCulture) : Catch : End Try
            Try : dtRicNc = DateTime.Parse(dataRicNc, Globalization.CultureInfo.InvariantCulture) : Catch : End Try
            Dim partitaIvaNc As String = ivaNc
            ' Adds the "IT" prefix unless the value already starts with "IT" or "it"; an empty VAT
            ' number becomes just "IT". The result is then cut to 16 characters.
            If Not partitaIvaNc.StartsWith("IT") AndAlso Not partitaIvaNc.StartsWith("it") Then partitaIvaNc = "IT" & partitaIvaNc
            rsFNC.AddNew()
            rsFNC.Field("DtRic").Value = dtRicNc
            Try : rsFNC.Field("DtDoc").Value = dtDocNc : Catch : End Try
            ' Document number and supplier name are cut to 16 and 40 characters before being
            ' stored; Mid on an empty string gives an empty string.
            rsFNC.Field("NDoc").Value = Mid(numDocNc, 1, 16)
            rsFNC.Field("Fornitore").Value = Mid(emittNc, 1, 40)
            rsFNC.Field("Piva").Value = If(partitaIvaNc.Length <= 16, partitaIvaNc, partitaIvaNc.Substring(0, 16))
            rsFNC.Field("NomeFileXml").Value = nomeFileNc
            rsFNC.Field("InvoiceKey").Value = invUidNc
            rsFNC.Field("Stato").Value = statoNc
            ' Every row in this view is unrecorded by construction, so nreg is always 0 and
            ' AspRiga is always 1, unlike the all-invoices view, which sets them from Articoli.
            rsFNC.Field("nreg").Value = 0
            rsFNC.Field("AspRiga").Value = 1
            rsFNC.Update()
        Next
        rsFNC.Dispose()
        PaginaCorrente = NumeroPagina
        ' The page count is at least 1, so an empty result still reads "pagina 1 di 1".
        Dim totpagnc As Integer = Math.Max(1, CInt(Math.Ceiling(CDbl(_ncAllNonContab.Count) / CDbl(righe))))
        Label4.Text = "pagina " & NumeroPagina.ToString() & " di " & totpagnc.ToString() &
                      " (tot. " & _ncAllNonContab.Count.ToString() & " da contabilizzare)"

        SettaRecordSourceGridTmpFatXmlRic()

        ' Navigation buttons follow the clamped page number; PagSucc may then be turned back on by
        ' the last-page styling in the next call.
        PagPrec.Enabled = NumeroPagina > 1
        PagSucc.Enabled = NumeroPagina < totpagnc
        PrimaPag.Enabled = NumeroPagina > 1
        CercaPerPaginaBtn.Enabled = totpagnc > 1
        ' Passing True lets the last page of this view take the "Fine lista" look.
        AggiornaSegnalazioneUltimaPagina(NumeroPagina, totpagnc, True)

        ' The empty-result message is shown after the grid has already been cleared and rebound.
        If _ncAllNonContab.Count = 0 Then
            If filtro <> "" Then MsgBox("Nessuna fattura da contabilizzare trovata per il filtro: " & filtro, MsgBoxStyle.Information)
            If filtro = "" Then MsgBox("Nessuna fattura da contabilizzare trovata per la partita IVA " & pivaDitta, MsgBoxStyle.Information)
        End If

' Shared exit reached after normal completion and after every abort; it hides the progress label
' and restores the cursor in both cases.
NoNcItems:
        LabelTempo.Text = (Now - inizio).TotalSeconds.ToString("0.0") & " s"
        LabelAvanzamentoFatRic.Visible = False
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Gives PagSucc the "Fine lista" caption and custom flat colours, and enables it even on the
    ''' last page, overriding the Enabled value the refresh set just before.
    ''' </summary>
    Private Sub ApplicaStilePagSuccFineLista()
        PagSucc.Enabled = True
        PagSucc.Text = "Fine lista"
        PagSucc.FlatStyle = FlatStyle.Flat
        PagSucc.UseVisualStyleBackColor = False
        PagSucc.BackColor = Color.FromArgb(&H88, &H13, &H37)
        PagSucc.ForeColor = Color.White
        PagSucc.FlatAppearance.BorderColor = Color.FromArgb(&H64, &HA, &H28)
        PagSucc.FlatAppearance.MouseOverBackColor = Color.FromArgb(&H9F, &H12, &H39)
        PagSucc.FlatAppearance.MouseDownBackColor = Color.FromArgb(&H58, &HA, &H23)
    End Sub

    ''' <summary>
    ''' Restores the standard caption and system look of PagSucc; it leaves Enabled as the caller
    ''' set it.
    ''' </summary>
    Private Sub RipristinaStilePagSuccNormale()
        PagSucc.Text = "Pag.succ.->"
        PagSucc.FlatStyle = FlatStyle.Standard
        PagSucc.UseVisualStyleBackColor = True
        PagSucc.BackColor = SystemColors.Control
        PagSucc.ForeColor = Color.Blue
        PagSucc.FlatAppearance.BorderColor = SystemColors.ControlDark
        PagSucc.FlatAppearance.MouseOverBackColor = Color.Empty
        PagSucc.FlatAppearance.MouseDownBackColor = Color.Empty
    End Sub

    ''' <summary>
    ''' The special look applies only in the "solo da contabilizzare" view when the current page
    ''' equals a positive last page; the radio caption gains the page position only when that list
    ''' is not empty, otherwise its text is left as it was.
    ''' </summary>
    Private Sub AggiornaSegnalazioneUltimaPagina(paginaAttuale As Integer, ultPagina As Integer, soloDaContab As Boolean)
        Dim sulUltimaPagina As Boolean = (soloDaContab AndAlso ultPagina > 0 AndAlso paginaAttuale = ultPagina)
        If soloDaContab AndAlso _ncAllNonContab.Count > 0 Then
            RadSoloDaContab.Text = "Solo da contabilizzare (" & _ncAllNonContab.Count.ToString() & ") — pag. " & paginaAttuale.ToString() & "/" & ultPagina.ToString()
        End If
        If sulUltimaPagina Then
            ApplicaStilePagSuccFineLista()
        Else
            RipristinaStilePagSuccNormale()
        End If
    End Sub

    ''' <summary>
    ''' Acts only when the partner is the Hub SDI API. Radio change events are suppressed while
    ''' Checked is set here, so neither handler starts a refresh, and both caches are invalidated so
    ''' the next refresh rescans.
    ''' </summary>
    Private Sub ImpostaFiltroFattureRicevuteSdi(daRegIva As Boolean)
        If PartnerScelto <> FunzioniComuni.PartnerSdi.HubSdiApi Then Exit Sub
        _suppressRadioChangeEvent = True
        If daRegIva Then
            RadSoloDaContab.Checked = True
            ' Makes the next scan of the "solo da contabilizzare" view open on its last page.
            _goToLastPageAfterScan = True
        Else
            RadTutteLeFatture.Checked = True
            RadSoloDaContab.Text = "Solo da contabilizzare"
            _goToLastPageAfterScan = False
            RipristinaStilePagSuccNormale()
        End If
        _suppressRadioChangeEvent = False
        _ncCacheValid = False
        _tutteCacheValid = False
    End Sub

    ''' <summary>
    ''' CheckedChanged fires for the button being unchecked as well, so the handler acts only when
    ''' this button becomes checked and the change did not come from
    ''' ImpostaFiltroFattureRicevuteSdi.
    ''' </summary>
    Private Sub RadTutteLeFatture_CheckedChanged(sender As Object, e As EventArgs) Handles RadTutteLeFatture.CheckedChanged
        If RadTutteLeFatture.Checked AndAlso Not _suppressRadioChangeEvent Then
            RadSoloDaContab.Text = "Solo da contabilizzare"
            RipristinaStilePagSuccNormale()
            _goToLastPageAfterScan = False
            _ncCacheValid = False
            _tutteCacheValid = False
            ' The refresh is requested only once the form's window handle exists, so setting the
            ' radio before the form is shown does not start a hub scan.
            If Me.IsHandleCreated Then RefreschFatXmlRic(1)
        End If
    End Sub

    ''' <summary>
    ''' Choosing this view invalidates both caches and asks for the last page after the scan, then
    ''' requests page 1, which forces that scan.
    ''' </summary>
    Private Sub RadSoloDaContab_CheckedChanged(sender As Object, e As EventArgs) Handles RadSoloDaContab.CheckedChanged
        If RadSoloDaContab.Checked AndAlso Not _suppressRadioChangeEvent Then
            _ncCacheValid = False
            _tutteCacheValid = False
            _goToLastPageAfterScan = True
            If Me.IsHandleCreated Then RefreschFatXmlRic(1)
        End If
    End Sub

    ''' <summary>Aggiorna la griglia delle fatture ricevute caricando da Hub SDI (tutte le fatture passive).</summary>
    Private Sub RefreschFatXmlRicHubSdi(ByVal NumeroPagina As Integer)
        ' Same scan, cache and paging flow as RefreschHubSdiSoloDaContab, but it keeps every
        ' invoice matching the filter and marks the recorded ones row by row while filling the
        ' page.
        Me.Cursor = Cursors.WaitCursor
        Dim inizio As DateTime = Now

        If NumeroPagina < 1 Then NumeroPagina = 1

        Dim hubBaseUrl As String = (Ge.ReadINIfile(db, "DatiDitta", "ClientID", "") & "").Trim().TrimEnd("/"c)
        If hubBaseUrl = "" Then hubBaseUrl = "https://api.fatturehub.example".Trim().TrimEnd("/"c)
        Dim hubApiKey As String = FunzioniComuni.HubSdiApiKeyDefault
        Dim pivaDitta As String = Ge.ReadINIfile(db, "DatiDitta", "piva", "")
        Dim filtro As String = SoloPiva.Text.Trim()
        Dim righe As Integer = Math.Max(1, CInt(RighePerPagina.Value))

        ' Uses its own cache flag and list, so switching views does not reuse the other view's
        ' results unless the flags are still set.
        If NumeroPagina = 1 Then _tutteCacheValid = False
        If Not _tutteCacheValid Then
            _tutteAllFatture.Clear()
            LabelAvanzamentoFatRic.Text = "Ricerca tutte le fatture (scansione completa)..."
            LabelAvanzamentoFatRic.Visible = True
            LabelAvanzamentoFatRic.Refresh()
            Dim PAGE_SIZE As Integer = 100, offset As Integer = 0, totInvii As Integer = 0
            Try
                Do
                    Dim reqQ As Net.HttpWebRequest = CType(Net.WebRequest.Create(hubBaseUrl & "/api/fatture?piva=" & pivaDitta & "&piva_ruolo=destinatario&tipo_documento=FATTURA_PASSIVA&limit=" & PAGE_SIZE.ToString() & "&offset=" & offset.ToString()), Net.HttpWebRequest)
                    reqQ.Method = "GET"
                    reqQ.Headers("X-API-Key") = hubApiKey
                    reqQ.Accept = "application/json"
                    reqQ.Timeout = 30000
                    Dim stQ As Integer = 0, bodQ As String = ""
                    Try
                        Using rspQ As Net.HttpWebResponse = CType(reqQ.GetResponse(), Net.HttpWebResponse)
                            stQ = CInt(rspQ.StatusCode)
                            Using srQ As New IO.StreamReader(rspQ.GetResponseStream(), System.Text.Encoding.UTF8)
                                bodQ = srQ.ReadToEnd()
                            End Using
                        End Using
                    Catch exQ As Net.WebException
                        Dim errRspQ As Net.HttpWebResponse = CType(exQ.Response, Net.HttpWebResponse)
                        If errRspQ IsNot Nothing Then
                            stQ = CInt(errRspQ.StatusCode)
                            Using srQ As New IO.StreamReader(errRspQ.GetResponseStream(), System.Text.Encoding.UTF8)
                                bodQ = srQ.ReadToEnd()
                            End Using
                        Else
                            Throw
                        End If
                    End Try
                    If stQ <> 200 Then
                        MsgBox("Errore scarico fatture ricevute Hub SDI: HTTP " & stQ.ToString() & vbCrLf & bodQ, MsgBoxStyle.Exclamation)
                        GoTo NoTutteItems
                    End If
                    Dim jPageQ As JObject = JObject.Parse(bodQ)
                    Dim fattureQ As JArray = CType(jPageQ("fatture"), JArray)
                    If fattureQ Is Nothing Then fattureQ = New JArray()
                    If totInvii = 0 Then
                        Dim pagQ As JObject = CType(jPageQ("paginazione"), JObject)
                        If pagQ IsNot Nothing AndAlso pagQ("total") IsNot Nothing Then totInvii = CInt(pagQ("total").ToString())
                    End If
                    ' An empty page ends the scan even when the reported total has not been
                    ' reached.
                    If fattureQ.Count = 0 Then Exit Do
                    For Each frQ As JToken In fattureQ
                        ' Only the text filter applies here; no pre-loaded set of recorded file
                        ' names is used.
                        If FatturaHubSdiCoincideFiltro(frQ, filtro) Then _tutteAllFatture.Add(frQ)
                    Next
                    offset += fattureQ.Count
                    LabelAvanzamentoFatRic.Text = "Scansione... " & offset.ToString() & If(totInvii > 0, "/" & totInvii.ToString(), "") & " fatture esaminate"
                    LabelAvanzamentoFatRic.Refresh()
                Loop While totInvii <= 0 OrElse offset < totInvii
                _tutteCacheValid = True
            Catch exHub As Exception
                MsgBox("Errore scarico fatture ricevute Hub SDI: " & exHub.Message, MsgBoxStyle.Exclamation)
                GoTo NoTutteItems
            End Try
        End If
        Dim starthubQtutte As Integer = (NumeroPagina - 1) * righe
        ' Same fallback to page 1 when the start index lies past the end of a non-empty list.
        If starthubQtutte >= _tutteAllFatture.Count AndAlso _tutteAllFatture.Count > 0 Then NumeroPagina = 1 : starthubQtutte = 0
        db.Execute("Truncate Table TmpFatXmlRic", True)
        Dim rsF As New Recordset
        rsF.Open(db, "select * from TmpFatXmlRic where 1=1", False, "", Nothing, False, False, Nothing, 30)
        Dim enhubQtutte As Integer = Math.Min(starthubQtutte + righe - 1, _tutteAllFatture.Count - 1)
        For ihtutte As Integer = starthubQtutte To enhubQtutte
            Dim fht As JToken = _tutteAllFatture(ihtutte)
            Dim invUid As String = If(fht.Value(Of String)("hub_fattura_uid"), "")
            Dim nomeFile As String = ResolveNomeFileSdi(fht)
            Dim dataDoc As String = If(fht.Value(Of String)("data_documento"), "")
            Dim dataRic As String = If(fht.Value(Of String)("data_ricezione"), "")
            Dim numDoc As String = If(fht.Value(Of String)("numero_documento"), "")
            Dim emitt As String = If(fht.Value(Of String)("emittente"), "")
            Dim iva As String = If(fht.Value(Of String)("emittente_piva"), "")
            Dim stato As String = If(fht.Value(Of String)("stato_fiscale_corrente"), "")
            Dim dtDocConv As DateTime = Now
            Dim dtRicConv As DateTime = Now
            Try : dtDocConv = DateTime.Parse(dataDoc, Globalization.CultureInfo.InvariantCulture) : Catch : End Try
            Try : dtRicConv = DateTime.Parse(dataRic, Globalization.CultureInfo.InvariantCulture) : Catch : End Try
            Dim avv As String = ""
            Dim idArticoloH As Long = 0
            Dim rsCH As New Recordset
            ' Looks up Articoli by the resolved file name for each displayed row only, so at most
            ' one query runs per row on the page rather than one per invoice scanned.
            rsCH.Open(db, "select * from Articoli where " & Ge.Cw("NomeFileXml", "=", nomeFile), False, "", Nothing, False, False, Nothing, 30)
            If Not rsCH.Eof Then
                avv = "Contabilizzata tramite importazione"
                Do While Not rsCH.Eof
                    ' Each matching record adds a line to the note, and idArticoloH keeps the
                    ' Articolo value of the last record read, so with several matches the row
                    ' links to the last one.
                    avv = (avv & vbCrLf & "riva" & rsCH.Field("Riva").Value.ToString() & " n.prot." & rsCH.Field("Nprot").Value.ToString()) + rsCH.Field("Est").Value + " data reg. " + Ge.DtToString(CDate(rsCH.Field("dt").Value))
                    idArticoloH = CLng(rsCH.Field("Articolo").Value)
                    rsCH.MoveNext()
                Loop
            End If
            rsCH.Dispose()
            ' Notes longer than 250 characters are cut to 250 and "..." is appended, giving at
            ' most 253 characters.
            If Len(avv) > 250 Then avv = Mid(avv, 1, 250) & "..."
            Dim partitaIvaH As String = iva
            If Not partitaIvaH.StartsWith("IT") AndAlso Not partitaIvaH.StartsWith("it") Then partitaIvaH = "IT" & partitaIvaH
            rsF.AddNew()
            rsF.Field("DtRic").Value = dtRicConv
            Try : rsF.Field("DtDoc").Value = dtDocConv : Catch : End Try
            rsF.Field("NDoc").Value = Mid(numDoc, 1, 16)
            rsF.Field("Fornitore").Value = Mid(emitt, 1, 40)
            rsF.Field("Piva").Value = If(partitaIvaH.Length <= 16, partitaIvaH, partitaIvaH.Substring(0, 16))
            rsF.Field("NomeFileXml").Value = nomeFile
            rsF.Field("InvoiceKey").Value = invUid
            ' Recorded invoices show the note instead of the hub fiscal state, carry the Articolo
            ' id in nreg and get AspRiga 0; unrecorded ones keep the hub state, nreg 0 and AspRiga
            ' 1.
            rsF.Field("Stato").Value = If(avv <> "", avv, stato)
            rsF.Field("nreg").Value = idArticoloH
            rsF.Field("AspRiga").Value = If(avv <> "", 0, 1)
            rsF.Update()
        Next
        rsF.Dispose()
        PaginaCorrente = NumeroPagina
        ' At least one page, so an empty list reads "pagina 1 di 1".
        Dim totpagH As Integer = Math.Max(1, CInt(Math.Ceiling(CDbl(_tutteAllFatture.Count) / CDbl(righe))))
        Label4.Text = "pagina " & PaginaCorrente.ToString() & " di " & totpagH.ToString() & " (tot." & _tutteAllFatture.Count.ToString() & " fatture)"
        SettaRecordSourceGridTmpFatXmlRic()
        PagPrec.Enabled = PaginaCorrente > 1
        PagSucc.Enabled = PaginaCorrente < totpagH
        PrimaPag.Enabled = PaginaCorrente > 1
        CercaPerPaginaBtn.Enabled = totpagH > 1
        ' Passing False always gives PagSucc its normal look and leaves the radio caption
        ' unchanged.
        AggiornaSegnalazioneUltimaPagina(PaginaCorrente, totpagH, False)
        ' When nothing matched, the message names the text filter if one was entered, otherwise
        ' the company VAT number.
        If _tutteAllFatture.Count = 0 Then
            If filtro <> "" Then MsgBox("Nessuna fattura ricevuta trovata per il filtro: " & filtro, MsgBoxStyle.Information)
            If filtro = "" Then MsgBox("Nessuna fattura ricevuta trovata per la partita IVA " & pivaDitta, MsgBoxStyle.Information)
        End If
' Shared exit for normal completion and every abort of this view.
NoTutteItems:
        LabelTempo.Text = (Now - inizio).TotalSeconds.ToString("0.0") & " s"
        LabelAvanzamentoFatRic.Visible = False
        Me.Cursor = Cursors.Default
    End Sub

End Class
