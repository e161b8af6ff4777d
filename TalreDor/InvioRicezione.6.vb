' Event handlers on the invoice exchange form show the notification or status of a sent electronic
' invoice and drive the paging and filter controls of the received-invoices list. When a sent
' invoice is chosen, its row is read from FattureXmlInviate and matched to its articoli record.
' One of three partner paths then runs: ask the partner server object, read a file from a folder,
' or query the hub REST API and build an XML summary. Two of these paths open the FrmVisNotifiche
' dialog and can write back the note and highlight flag. The paging and filter buttons all end in
' RefreschFatXmlRic with a page number.
Imports MdbSQL
Imports GeneralCls
Imports FunzioniComuni
Imports Selnora
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Net
Imports System.IO
Imports System.Xml

Partial Public Class InvioRicezione
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs when the sent-invoices grid reports the row with this ID. The note and highlight edits
    ''' are saved only on the first and third partner paths, and the grid is refreshed and
    ''' repositioned on the same row after saving.
    ''' </summary>
    Private Sub GrFatInviate_Trovato(ID As Long) Handles GrFatInviate.Trovato
        ' Returns before the wait cursor is set, so no cursor reset is needed on this exit.
        If Not VerifSeServizioAttivo(pRefreshFattureInviate.Text, False) Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        Dim Rf As New Recordset
        ' The sent-invoice row drives every partner path: InvoiceKey, SdiFileName, StatoXml, nota
        ' and AspRiga all come from it.
        Rf.Open(db, "Select * from FattureXmlInviate where " & Ge.Cw("id", "=", ID))
        If Rf.NoMatch Then
            MsgBox("non trovo id " & ID.ToString & " su tabella FattureXmlInviate")
            Rf.Dispose()
            Exit Sub
        End If
        Dim Ra As New Recordset
        ' The article row is looked up through the Articolo field of the sent row, and it supplies
        ' the XML file name and the protocol number.
        Ra.Open(db, "Select * from articoli where " & Ge.Cw("Articolo", "=", Rf("Articolo").value))
        If Ra.NoMatch Then
            ' A sent row whose article is gone is reported as a critical error, and both
            ' recordsets are released before leaving.
            MsgBox("Registrazione " & Rf("Articolo").Value.ToString & vbCrLf & "non esiste nella tabella articoli ma esiste nella tabella FattureXmlInviate", MsgBoxStyle.Critical)
            Ra.Dispose()
            Rf.Dispose()
            Exit Sub
        End If

        ' Assigned here so Det1 is never Nothing. It is only read on the first partner path, where
        ' getNotification replaces it.
        Dim Det1 As New EnhNotificaFatturaInviata

        Select Case PartnerScelto
            ' First partner path: the partner server object receives a FatturaInviata built from
            ' both rows and returns the notification XML text.
            Case FunzioniComuni.PartnerSdi.SelnoraFE  ' selnoraContab
                'Carica notifica in XML dentro out di Selnora
                Dim ServerPartner As New SelnoraFatInv
                Dim F1 As New FatturaInviata
                F1.z_Originalfilename = Ra("NomeFileXml").value
                F1.z_SdiFilename = Rf("SdiFileName").value
                ' Val turns the stored status into a number first, so an empty or non-numeric
                ' StatoXml becomes 0 before it is passed to Ge.RiempieDiZeriSx with width 4.
                F1.z_NostroStatus = Ge.RiempieDiZeriSx(Val(Rf("StatoXml").value), 4)
                F1.z_Key = Rf("InvoiceKey").value
                ' The invoice number is the protocol number followed by the suffix, with no
                ' separator. For example, NProt 12 and Est "/A" give "12/A".
                F1.z_FatturaNumero = (Ra("NProt").Value).ToString + Ra("Est").Value
                ServerPartner.InvoiceToSend = F1
                Det1 = ServerPartner.getNotification
                ' An empty XML string means the partner has no notification, and only an
                ' information message is shown.
                If Det1.Notification.a_Xml <> "" Then
                    ' The temp file name is fixed, so each view overwrites the previous one. The
                    ' hub path and ProcessAndDisplayXml write to the same file.
                    Dim nomeFile As String = Path.GetTempPath & "NotificaAdE.xml"
                    Dim bytes1() As Byte = Det1.Notification.a_Xml.ToBytes()
                    File.WriteAllBytes(nomeFile, bytes1)
                    FrmVisNotifiche.LbFileNotificaXml.Text = nomeFile
                    FrmVisNotifiche.LbNomeFileNotifica.Text = Det1.Notification.a_filename
                    FrmVisNotifiche.Nota.Value = Rf("nota").value
                    ' Any nonzero AspRiga shows the row as highlighted. On save it is stored back
                    ' as 0 or 4 only, so a stored 2, for example, becomes 4 if the box stays
                    ' checked.
                    If Rf("AspRiga").value = 0 Then
                        FrmVisNotifiche.CkInRosso.Checked = False
                    Else
                        FrmVisNotifiche.CkInRosso.Checked = True
                    End If
                    FrmVisNotifiche.ShowDialog()
                    ' The dialog values are read before the form is disposed, because they are
                    ' needed after ShowDialog returns.
                    Dim ls As String = FrmVisNotifiche.Nota.Value
                    Dim AspRiga As Boolean = FrmVisNotifiche.CkInRosso.Checked
                    Dim ok As Boolean = FrmVisNotifiche.CkSalva.Checked
                    FrmVisNotifiche.Dispose()
                    ' Nothing is written unless the user ticked CkSalva. VerifFattureInRosso still
                    ' runs either way.
                    If ok Then
                        Rf.Edit()
                        Rf("nota").value = ls
                        If AspRiga = False Then
                            Rf("AspRiga").value = 0
                        Else
                            Rf("AspRiga").value = 4
                        End If
                        Rf.Update()
                        GrFatInviate.McRefresh1(False)
                        GrFatInviate.PosizionaNew(ID, "ID")
                    End If
                    VerifFattureInRosso()
                Else
                    MsgBox("Nessuna notifica disponibile", vbInformation)
                End If

            ' Second partner path: the notification is a file named after InvoiceKey inside the
            ' company's delivery-receipt folder. It is shown read-only, without the note or
            ' highlight editing.
            Case FunzioniComuni.PartnerSdi.Unipol
                ' cartella con notifiche delle fatture inviate a sdi
                Dim PercorsoFile As String
                PercorsoFile = Ge.CartFattElettrAttiveRicevuteConsegna(DbDitta.DirDittaCorrente) + "/" + Rf("InvoiceKey").value
                ProcessAndDisplayXml(PercorsoFile)

            Case FunzioniComuni.PartnerSdi.HubSdiApi  ' Hub SDI
                ' Interroga l'API dell'hub per ottenere lo stato fattura:
                '   GET /api/fatture/{hub_fattura_uid}
                Dim hubFatturaUid As String = (Rf("InvoiceKey").value & "").ToString.Trim
                If hubFatturaUid = "" Then
                    MsgBox("Identificativo fattura (hub_fattura_uid) non disponibile.", MsgBoxStyle.Exclamation)
                Else
                    ' Trailing slashes are removed so that joining with "/api/fatture/" does not
                    ' produce a double slash. An empty setting falls back to HubSdiBaseUrlDefault.
                    Dim apiBaseUrl As String = (Ge.ReadINIfile(db, "DatiDitta", "ClientID", "") & "").Trim.TrimEnd("/"c)
                    If apiBaseUrl = "" Then apiBaseUrl = HubSdiBaseUrlDefault.Trim.TrimEnd("/"c)
                    Dim apiKey As String = HubSdiApiKeyDefault
                    Try
                        Cursor.Current = Cursors.WaitCursor

                        ' Status request: GET on the invoice resource with the API key header and
                        ' a 15 second timeout.
                        Dim StatoReq As HttpWebRequest = CType(WebRequest.Create(apiBaseUrl & "/api/fatture/" & hubFatturaUid), HttpWebRequest)
                        StatoReq.Method = "GET"
                        StatoReq.Accept = "application/json"
                        StatoReq.Headers("X-API-Key") = apiKey
                        StatoReq.Timeout = 15000

                        Dim StatoHttpCode As Integer = 0
                        Dim StatoRispJson As String = ""
                        Try
                            Using sResp As HttpWebResponse = CType(StatoReq.GetResponse(), HttpWebResponse)
                                StatoHttpCode = CInt(sResp.StatusCode)
                                Using sRead As New StreamReader(sResp.GetResponseStream(), System.Text.Encoding.UTF8)
                                    StatoRispJson = sRead.ReadToEnd()
                                End Using
                            End Using
                        Catch wex As WebException
                            If wex.Response IsNot Nothing Then
                                StatoHttpCode = CInt(CType(wex.Response, HttpWebResponse).StatusCode)
                                Using sRead As New StreamReader(wex.Response.GetResponseStream(), System.Text.Encoding.UTF8)
                                    StatoRispJson = sRead.ReadToEnd()
                                End Using
                            Else
                                Throw
                            End If
                        End Try

                        ' Only exactly 200 counts as success. Any other code shows the raw
                        ' response body beside the number.
                        If StatoHttpCode <> 200 Then
                            MsgBox("Errore lettura stato fattura (HTTP " & StatoHttpCode.ToString & "):" & vbCrLf & StatoRispJson, MsgBoxStyle.Exclamation)
                        Else
                            Dim jFatStato As JObject = JObject.Parse(StatoRispJson)

                            ' Costruisce documento notifica
                            Dim xDocEsito As New XmlDocument()
                            Dim rootEsito As XmlElement = xDocEsito.CreateElement("EsitoFatturaHubSDI")
                            xDocEsito.AppendChild(rootEsito)

                            ' The lambda captures xDocEsito and rootEsito. Each call appends one
                            ' child, so the order of the addField calls fixes the element order in
                            ' the saved XML.
                            Dim addField = Sub(nomeTag As String, valore As String)
                                               Dim el As XmlElement = xDocEsito.CreateElement(nomeTag)
                                               el.InnerText = valore
                                               rootEsito.AppendChild(el)
                                           End Sub

                            addField("NomeFile", Ra("NomeFileXml").value)
                            ' Value(Of String) gives Nothing for a missing property, and If(...,
                            ' "") turns that into an empty element text instead of an error.
                            addField("HubFatturaUid", (If(jFatStato.Value(Of String)("hub_fattura_uid"), "")).ToString)
                            addField("IdSdi", (If(jFatStato.Value(Of String)("id_sdi"), "")).ToString)
                            addField("NomeFileSdi", (If(jFatStato.Value(Of String)("nome_file_sdi"), "")).ToString)
                            Dim statoCorrentNormalizzato As String = (If(jFatStato.Value(Of String)("stato_fiscale_corrente"), "")).ToString
                            addField("StatoFiscaleCorrente", statoCorrentNormalizzato)
                            ' Descrizione leggibile dello stato fiscale corrente
                            Dim descrizioneStato As String
                            ' UCase makes the match case-insensitive. For example, "scartata"
                            ' gives "Scartata", while an unlisted state such as "XYZ" is shown as
                            ' it came.
                            Select Case UCase(statoCorrentNormalizzato)
                                Case "CARICATO" : descrizioneStato = "Da inviare"
                                Case "INVIATA" : descrizioneStato = "Inviata"
                                Case "CONSEGNATA" : descrizioneStato = "Consegnata"
                                Case "SCARTATA" : descrizioneStato = "Scartata"
                                Case "MC" : descrizioneStato = "Non consegnata (Mancata Consegna)"
                                Case "DT" : descrizioneStato = "Decorrenza termini"
                                Case "AT" : descrizioneStato = "Recapito impossibile"
                                Case "ACCETTATA_PA" : descrizioneStato = "Accettata PA"
                                Case "RIFIUTATA_PA" : descrizioneStato = "Rifiutata PA"
                                Case "IN_ATTESA_FIRMA" : descrizioneStato = "In attesa di firma"
                                Case "ERRORE_FIRMA" : descrizioneStato = "Errore firma"
                                Case "ACCETTATA_OE" : descrizioneStato = "Accettata OE"
                                Case "RIFIUTATA_OE" : descrizioneStato = "Rifiutata OE"
                                Case "ARCHIVIATA" : descrizioneStato = "Archiviata"
                                Case Else : descrizioneStato = statoCorrentNormalizzato
                            End Select
                            addField("DescrizioneStato", descrizioneStato)
                            addField("NumeroDocumento", (If(jFatStato.Value(Of String)("numero_documento"), "")).ToString)
                            addField("DataDocumento", (If(jFatStato.Value(Of String)("data_documento"), "")).ToString)
                            addField("ImportoTotale", (If(jFatStato.Value(Of String)("importo_totale"), "")).ToString)

                            ' Se scartata, recupera dettaglio scarto dall'endpoint dedicato /scarto
                            If UCase(statoCorrentNormalizzato) = "SCARTATA" Then
                                Try
                                    Dim ScartaReq As HttpWebRequest = CType(WebRequest.Create(apiBaseUrl & "/api/fatture/" & hubFatturaUid & "/scarto"), HttpWebRequest)
                                    ScartaReq.Method = "GET"
                                    ScartaReq.Accept = "application/json"
                                    ScartaReq.Headers("X-API-Key") = apiKey
                                    ScartaReq.Timeout = 15000

                                    Dim ScartaHttpCode As Integer = 0
                                    Dim ScartaRispJson As String = ""
                                    Try
                                        Using sResp As HttpWebResponse = CType(ScartaReq.GetResponse(), HttpWebResponse)
                                            ScartaHttpCode = CInt(sResp.StatusCode)
                                            Using sRead As New StreamReader(sResp.GetResponseStream(), System.Text.Encoding.UTF8)
                                                ScartaRispJson = sRead.ReadToEnd()
                                            End Using
                                        End Using
                                    Catch swex As WebException
                                        ' Unlike the status call, a failure with no response is
                                        ' not rethrown here. ScartaHttpCode stays 0, so the final
                                        ' Else writes a note reading "HTTP 0".
                                        If swex.Response IsNot Nothing Then
                                            ScartaHttpCode = CInt(CType(swex.Response, HttpWebResponse).StatusCode)
                                            Using sRead As New StreamReader(swex.Response.GetResponseStream(), System.Text.Encoding.UTF8)
                                                ScartaRispJson = sRead.ReadToEnd()
                                            End Using
                                        End If
                                    End Try

                                    ' The DettaglioScarto element is attached before its content
                                    ' is known, so every outcome below fills the same element.
                                    Dim elScarto As XmlElement = xDocEsito.CreateElement("DettaglioScarto")
                                    rootEsito.AppendChild(elScarto)

                                    ' A 200 reply with an empty body does not count as success. It
                                    ' falls to the final Else and gives a note with "HTTP 200".
                                    If ScartaHttpCode = 200 AndAlso ScartaRispJson <> "" Then
                                        Dim jScarto As JObject = JObject.Parse(ScartaRispJson)
                                        Dim addScarto = Sub(nomeTag As String, valore As String)
                                                            Dim elS As XmlElement = xDocEsito.CreateElement(nomeTag)
                                                            elS.InnerText = valore
                                                            elScarto.AppendChild(elS)
                                                        End Sub
                                        addScarto("MotivoScarto", (If(jScarto.Value(Of String)("motivo_scarto"), "")).ToString)
                                        addScarto("ErroreCodice", (If(jScarto.Value(Of String)("errore_codice"), "")).ToString)
                                        addScarto("ErroreDescrizione", (If(jScarto.Value(Of String)("errore_descrizione"), "")).ToString)
                                        addScarto("Suggerimento", (If(jScarto.Value(Of String)("suggerimento"), "")).ToString)
                                        addScarto("TimestampEvento", (If(jScarto.Value(Of String)("timestamp_evento"), "")).ToString)
                                    ElseIf ScartaHttpCode = 404 Then
                                        ' Nessun dettaglio scarto nell'API /scarto — usa campi di scarto dal record fattura se disponibili
                                        Dim motivoScartoDb = (If(jFatStato.Value(Of String)("motivo_scarto"), "")).ToString
                                        Dim erroreCodDb = (If(jFatStato.Value(Of String)("errore_codice"), "")).ToString
                                        Dim erroreDesDb = (If(jFatStato.Value(Of String)("errore_descrizione"), "")).ToString
                                        Dim suggDb = (If(jFatStato.Value(Of String)("suggerimento"), "")).ToString
                                        ' A suggestion alone is not enough to list the fields. At
                                        ' least a reason, error code or error description must be
                                        ' present, otherwise a note is written.
                                        If motivoScartoDb <> "" OrElse erroreCodDb <> "" OrElse erroreDesDb <> "" Then
                                            Dim addScartoFb = Sub(nomeTag As String, valore As String)
                                                                  Dim elS As XmlElement = xDocEsito.CreateElement(nomeTag)
                                                                  elS.InnerText = valore
                                                                  elScarto.AppendChild(elS)
                                                              End Sub
                                            addScartoFb("MotivoScarto", motivoScartoDb)
                                            addScartoFb("ErroreCodice", erroreCodDb)
                                            addScartoFb("ErroreDescrizione", erroreDesDb)
                                            addScartoFb("Suggerimento", suggDb)
                                        Else
                                            Dim elNota As XmlElement = xDocEsito.CreateElement("Nota")
                                            elNota.InnerText = "Dettaglio scarto non disponibile"
                                            elScarto.AppendChild(elNota)
                                        End If
                                    Else
                                        Dim elNota As XmlElement = xDocEsito.CreateElement("Nota")
                                        elNota.InnerText = "Impossibile recuperare dettaglio scarto (HTTP " & ScartaHttpCode.ToString & ")"
                                        elScarto.AppendChild(elNota)
                                    End If
                                Catch exS As Exception
                                    Dim elScarto As XmlElement = xDocEsito.CreateElement("DettaglioScarto")
                                    Dim elErr As XmlElement = xDocEsito.CreateElement("Errore")
                                    elErr.InnerText = exS.Message
                                    elScarto.AppendChild(elErr)
                                    rootEsito.AppendChild(elScarto)
                                End Try
                            End If

                            ' Salva il documento temporaneo e lo visualizza
                            Dim tmpXmlFile As String = Path.GetTempPath() & "NotificaAdE.xml"
                            ' XmlDocument.Save writes the built summary to the same fixed temp
                            ' file the other paths use.
                            xDocEsito.Save(tmpXmlFile)
                            FrmVisNotifiche.LbFileNotificaXml.Text = tmpXmlFile
                            ' The name shown in the dialog is built from the hub id, because the
                            ' hub path has no notification file name of its own.
                            FrmVisNotifiche.LbNomeFileNotifica.Text = "EsitoFattura_" & hubFatturaUid & ".xml"
                            FrmVisNotifiche.Nota.Value = Rf("nota").value
                            If Rf("AspRiga").value = 0 Then
                                FrmVisNotifiche.CkInRosso.Checked = False
                            Else
                                FrmVisNotifiche.CkInRosso.Checked = True
                            End If
                            FrmVisNotifiche.ShowDialog()
                            Dim lsEsito As String = FrmVisNotifiche.Nota.Value
                            Dim aspRigaEsito As Boolean = FrmVisNotifiche.CkInRosso.Checked
                            Dim okEsito As Boolean = FrmVisNotifiche.CkSalva.Checked
                            FrmVisNotifiche.Dispose()
                            ' Same save rule as the first path: only with CkSalva checked,
                            ' highlight stored as 0 or 4, then the grid is reloaded and positioned
                            ' on ID.
                            If okEsito Then
                                Rf.Edit()
                                Rf("nota").value = lsEsito
                                If aspRigaEsito = False Then
                                    Rf("AspRiga").value = 0
                                Else
                                    Rf("AspRiga").value = 4
                                End If
                                Rf.Update()
                                GrFatInviate.McRefresh1(False)
                                GrFatInviate.PosizionaNew(ID, "ID")
                            End If
                            VerifFattureInRosso()
                        End If
                    Catch ex As Exception
                        ' Catches network failures rethrown from the status call, JSON parse
                        ' errors on the status body and file errors, and reports them as a single
                        ' message.
                        MsgBox("Errore durante il recupero dello stato fattura:" & vbCrLf & ex.Message, MsgBoxStyle.Critical)
                    Finally
                        ' Finally resets the cursor on both success and error. The end of the
                        ' method resets it again for the other paths.
                        Cursor.Current = Cursors.Default
                    End Try
                End If
        End Select

        ' Both recordsets are released after every partner path. A partner value that matches no
        ' Case reaches this point without showing anything.
        Ra.Dispose()
        Rf.Dispose()
        Cursor.Current = Cursors.Default
    End Sub

    ' Metodo per la gestione del file xml di notificaAdE
    Public Sub ProcessAndDisplayXml(PercorsoFile As String)
        ' Loads a notification file, removes its XML signature blocks and shows the result in
        ' FrmVisNotifiche, without editing the note or highlight.
        Dim doc As New XmlDocument()
        ' With no resolver, external DTDs and entities named in the file are not fetched during
        ' Load.
        doc.XmlResolver = Nothing
        ' A missing file is reported and the method returns before Load would throw.
        If Not Ge.EsisteFile(PercorsoFile) Then
            MsgBox("non esiste un file di esito", MsgBoxStyle.Information)
            Exit Sub
        End If

        doc.Load(PercorsoFile)

        ' Namespace manager per gestire i namespace XML
        Dim nsmgr As New XmlNamespaceManager(doc.NameTable)
        ' The prefix "ds" is bound to the XML Signature namespace so the XPath below matches
        ' signature elements wherever they sit.
        nsmgr.AddNamespace("ds", "http://www.w3.org/2000/09/xmldsig#")

        ' Select all ds:Signature nodes
        For Each node As XmlNode In doc.SelectNodes("//ds:Signature", nsmgr)
            ' Remove the node
            node.ParentNode.RemoveChild(node)
        Next

        ' The cleaned document is written to the fixed temp file, and only the file label is set
        ' on the dialog before it opens modally.
        Dim TmpXmlFile As String
        TmpXmlFile = Path.GetTempPath() & "NotificaAdE.xml"
        File.WriteAllText(TmpXmlFile, doc.InnerXml)
        FrmVisNotifiche.LbFileNotificaXml.Text = TmpXmlFile
        FrmVisNotifiche.ShowDialog()
    End Sub

    Private Sub pIndietro3_Click(sender As Object, e As EventArgs) Handles pIndietro3.Click
        ' Returns to the home page of the tab control.
        McTab1.SelectedPage = McTabHome
    End Sub

    ''' <summary>
    ''' Manual refresh always reloads page 1. For the hub partner it first clears _tutteCacheValid.
    ''' With the "only to post" option checked, it also clears _ncCacheValid and sets
    ''' _goToLastPageAfterScan.
    ''' </summary>
    Private Sub Refresh_Click(sender As Object, e As EventArgs) Handles Refresh.Click
        If PartnerScelto = FunzioniComuni.PartnerSdi.HubSdiApi Then
            _tutteCacheValid = False
            If RadSoloDaContab.Checked Then
                _ncCacheValid = False
                _goToLastPageAfterScan = True
            End If
        End If
        RefreschFatXmlRic(1)
    End Sub

    Private Sub PrimaPag_Click(sender As Object, e As EventArgs) Handles PrimaPag.Click
        ' Each paging button returns without action while SelnoraOperazioneBloccata reports
        ' "PAGINE" as blocked. Refresh is not gated this way.
        If SelnoraOperazioneBloccata("PAGINE") Then Exit Sub
        RefreschFatXmlRic(1)
    End Sub

    Private Sub PagPrec_Click(sender As Object, e As EventArgs) Handles PagPrec.Click
        If SelnoraOperazioneBloccata("PAGINE") Then Exit Sub
        RefreschFatXmlRic(PaginaCorrente - 1)
    End Sub

    Private Sub PagSucc_Click(sender As Object, e As EventArgs) Handles PagSucc.Click
        If SelnoraOperazioneBloccata("PAGINE") Then Exit Sub
        ' In modalità "Solo non contabilizzate", si ferma all'ultima pagina disponibile.
        If PartnerScelto = FunzioniComuni.PartnerSdi.HubSdiApi AndAlso RadSoloDaContab.Checked Then
            ' Math.Max keeps rows per page at least 1, so the division below never divides by
            ' zero.
            Dim rp = Math.Max(1, CInt(RighePerPagina.Value))
            ' Last page is the ceiling of count over page size, at least 1. For example, 45 items
            ' at 20 per page gives ceil(2.25) = 3, so the click does nothing on page 3.
            Dim lp = Math.Max(1, CInt(Math.Ceiling(CDbl(_ncAllNonContab.Count) / rp)))
            If PaginaCorrente >= lp Then Exit Sub
        End If
        ' Other partners or filter modes advance with no upper-bound check in this handler.
        RefreschFatXmlRic(PaginaCorrente + 1)
    End Sub

    Private Sub SoloNonContabilizzate_zChange(Valore As Object, ValorePrec As Object) Handles SoloNonContabilizzate.zChange
        ' Changes made while the control is hidden do not trigger a reload. When it is visible,
        ' the current page is kept.
        If SoloNonContabilizzate.Visible Then
            RefreschFatXmlRic(PaginaCorrente)
        End If
    End Sub

    Private Sub LblAzzera_Click(sender As Object, e As EventArgs) Handles LblAzzera.Click
        ' Resets the filters to country "IT" and an empty VAT number, then goes through Refresh so
        ' the hub cache flags are cleared too.
        SoloIdPaese.Text = "IT"
        SoloPiva.Text = ""
        Refresh.PerformClick()
    End Sub

    Private Sub SoloIdPaese_LostFocus(sender As Object, e As EventArgs) Handles SoloIdPaese.LostFocus
        ' Uppercasing on leaving the field keeps the country code in the same case as the "IT"
        ' default.
        SoloIdPaese.Text = UCase(SoloIdPaese.Text)
    End Sub

    Private Sub CarcaPiva_Click(sender As Object, e As EventArgs) Handles CarcaPiva.Click
        ' Applying the VAT filter reuses the Refresh handler, so it also reloads from page 1.
        Refresh.PerformClick()
    End Sub

End Class
