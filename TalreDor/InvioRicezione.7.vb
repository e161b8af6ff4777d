' Loads one page of received electronic invoices into the temporary table TmpFatXmlRic and shows
' it in GridTmpFatXmlRic, working differently by SDI partner. For the hub partner the work is
' handed to other routines. For Selnora the flow is: validate the VAT filter, count the invoices
' on the server, empty the table, read the requested page, check each invoice against Articoli by
' XML file name to mark whether it is already registered, write the rows, then set the page label
' and paging buttons. The JSON helpers pick a file name for a hub invoice and test an invoice
' against the VAT/name filter. ApplicaUiFiltroRicercaSdi lays out the filter controls for the
' chosen partner.
Imports System.IO
Imports MdbSQL
Imports Selnora
Imports ServiziTSInvio
Imports Newtonsoft.Json.Linq

Partial Public Class InvioRicezione
    Inherits System.Windows.Forms.Form

    ' variabili private

    ' ricerche e riepilogo fatture elettroniche ricevute in griglia GridTmpFatXmlRic
    ' ricerche e riepilogo fatture elettroniche ricevute in griglia GridTmpFatXmlRic

    ' ricerche e riepilogo elettroniche ricevute GridTmpFatXmlRic Selnora
    Private Sub RefreschFatXmlRic(ByVal NumeroPagina As Integer)
        ' refresh pagina after numero di righe modificato   o  cambio pagina
        ' ricerche e riepilogo elettroniche ricevute GridTmpFatXmlRic Selnora
        If VerifSeServizioAttivo("aggiornamento fatture ricevute", False) = False Then Exit Sub

        ' Hub partner: RadSoloDaContab picks one of two routines, and the Exit Sub keeps the
        ' Selnora code below from running.
        If PartnerScelto = FunzioniComuni.PartnerSdi.HubSdiApi Then
            If RadSoloDaContab.Checked Then
                RefreschHubSdiSoloDaContab(NumeroPagina)
            Else
                RefreschFatXmlRicHubSdi(NumeroPagina)
            End If
            Exit Sub
        End If

        ' Only Selnora is handled from here on; any other partner value reaches the end of the
        ' method without doing anything.
        If PartnerScelto = FunzioniComuni.PartnerSdi.SelnoraFE Then
            ' A VAT filter needs the country code too, because the server call and the later match
            ' both use country plus VAT.
            If SoloPiva.Text <> "" Then
                If SoloIdPaese.Text = "" Then
                    MsgBox("Ricerca per partita iva: inserire anche l'identificativo paese, esempio IT", MsgBoxStyle.Information)
                    Exit Sub
                End If
                If SoloPiva.Text = "" Then
                    MsgBox("Ricerca per partita iva: inserire una partita iva", MsgBoxStyle.Information)
                    Exit Sub
                End If
            End If
            Cursor = Cursors.WaitCursor
            ' t is taken before any server call; it drives SelnoraAttesaCaricaPagMin and the
            ' elapsed seconds shown in LabelTempo.
            Dim t As DateTime = Now  ' per tempo richiesto al server
            Dim iTot As Integer

            Dim nPaginaCorrente As Integer
            ' Page numbers below 1 are clamped, so a call with 0 loads page 1.
            If NumeroPagina < 1 Then
                nPaginaCorrente = 1
            Else
                nPaginaCorrente = NumeroPagina
            End If

            Dim Fatt As New SelnoraFatRic
            Fatt.idpaese = "IT"
            ' The company's own VAT comes from the INI section DatiDitta, key piva, with an empty
            ' default.
            Fatt.idcodiceiva = Ge.ReadINIfile(db, "DatiDitta", "piva", "")

            ' LeggiSelnoraLimiti runs before _selnoraCaricaPagMsg is read; when that field is
            ' empty a default waiting text is shown instead.
            LeggiSelnoraLimiti()
            Dim appoMsg As String = _selnoraCaricaPagMsg
            If appoMsg = "" Then
                appoMsg = "Chiamata a server Selnora in corso: aggiornamento fatture ricevute: attendere..."
            End If
            LabelAvanzamentoFatRic.Text = appoMsg
            LabelAvanzamentoFatRic.Visible = True
            ' Refresh paints the label now, before the blocking server calls below.
            LabelAvanzamentoFatRic.Refresh()
            ' gestione errori con Object Contaelementi e leggifattureriecevuteaurba
            Dim errmsg As String = ""
            ' The total count uses the same filter as the page read, so the page count and the "no
            ' invoices" message match the rows that can be shown.
            If SoloPiva.Text = "" Then
                iTot = Fatt.ContaElementi("", "", "", "", errmsg) ' leggo e memorizzo tutte le fatture ricevute disponibili nel server  selnora
            Else
                iTot = Fatt.ContaElementi(SoloIdPaese.Text, SoloPiva.Text, "", "", errmsg) ' leggo e memorizzo tutte le fatture ricevute per la pertita iva selezionata, sempre presonte per ritorni più veloci
            End If
            ' A negative count means the server call failed; exiting before the Truncate leaves
            ' the previous page's rows in the table.
            If iTot < 0 Then
                Cursor = Cursors.Default
                MsgBox("Il server di Selnora non è raggiungibile." + vbCrLf + "Riprovare più tardi." + vbCrLf + vbCrLf + "(contaElementi ha restituito: " + iTot.ToString + " " + errmsg + ")", MsgBoxStyle.Information, "Chiamata a server Selnora")
                LabelAvanzamentoFatRic.Visible = False
                Exit Sub
            End If
            ' The table is emptied on every refresh, so it only ever holds the current page.
            db.Execute("Truncate Table TmpFatXmlRic", True)

            Dim rs As New Recordset
            ' The always-true condition opens the whole table only so that rows can be appended
            ' with AddNew.
            rs.Open(db, "select * from TmpFatXmlRic where 1=1", False, "", Nothing, False, False, Nothing, 30) ' apro o trovo il recordset che memorizza gli elementi della pagina corrente

            Dim tmpList As EnhFatturaRicevuta
            If SoloPiva.Text = "" Then
                ' Reads one page: page number and RighePerPagina rows, filtered or not, with
                ' LeggiSubitoXml passed through.
                tmpList = Fatt.LeggiFattureRicevuteSelnora(nPaginaCorrente, RighePerPagina.Value, "", "", "", "", LeggiSubitoXml.Value)
            Else
                tmpList = Fatt.LeggiFattureRicevuteSelnora(nPaginaCorrente, RighePerPagina.Value, SoloIdPaese.Text, SoloPiva.Text, "", "", LeggiSubitoXml.Value)
            End If
            ' Set only when a written row's sender matches the filter exactly; the message near
            ' the end depends on it.
            Dim fatturaDaPivaTrovata As Boolean = False ' aggiunto per distinguere assenza fatture da assenza di fatture per quella piva 
            If tmpList.ListaFatture.Count > 0 Then
                Dim i As Integer
                For i = 0 To tmpList.ListaFatture.Count - 1
                    Dim atmp As String = ""
                    Dim Articolo As Long = 0
                    Dim RsArt As New Recordset
                    ' First lookup, by the exact file name from the server. Every matching row
                    ' adds a line to atmp, and Articolo keeps the value from the last row read.
                    RsArt.Open(db, "select * from Articoli where " + Ge.Cw("NomeFileXml", "=", tmpList.ListaFatture(i).zFR_Filename), False, "", Nothing, False, False, Nothing, 30)
                    If Not RsArt.Eof Then
                        atmp = "Contabilizzata tramite importazione"
                        While Not RsArt.Eof
                            atmp += vbCrLf + "riva" + RsArt.Field("Riva").Value.ToString + " n.prot." + RsArt.Field("Nprot").Value.ToString + RsArt.Field("Est").Value + " data reg. " + Ge.DtToString(RsArt.Field("dt").Value)
                            Articolo = RsArt.Field("Articolo").Value
                            RsArt.MoveNext()
                        End While
                    End If
                    RsArt.Dispose()
                    ' The status text is capped at 250 characters here and again before it is
                    ' stored, because the lookups below can rebuild it.
                    If Len(atmp) > 250 Then
                        atmp = Mid(atmp, 1, 250) + "..."
                    End If
                    ' With SoloNonContabilizzate set, invoices found by the first lookup are
                    ' skipped, so they are neither written nor able to set fatturaDaPivaTrovata.
                    If SoloNonContabilizzate.Value = True And atmp <> "" Then
                    Else
                        If LeggiSubitoXml.Value = True Then
                            Dim bytesRead As Byte()
                            ' When LeggiSubitoXml is set, the XML is downloaded and written to
                            ' tmp.xml in the temp folder, overwritten for each invoice. Parse
                            ' errors are swallowed, so the row is still written.
                            bytesRead = Fatt.LeggiFileXml(tmpList.ListaFatture.Item(i).zFR_id)

                            File.WriteAllBytes(System.IO.Path.GetTempPath + "tmp.xml", bytesRead)
                            Dim Fat As EngineXml.FatturaElettronica
                            Try
                                Fat = New EngineXml.FatturaElettronica(bytesRead)
                                Dim appo3 As String = Fat.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.TipoDocumento
                            Catch ex As Exception
                            End Try
                        End If
                        ' The sender key is country plus VAT, e.g. "IT" + "01234567890" gives
                        ' "IT01234567890". It is compared with the concatenated filter fields as
                        ' an exact string.
                        Dim sndPiva As String = tmpList.ListaFatture.Item(i).zFR_SenderCountryCode + tmpList.ListaFatture.Item(i).zFR_SenderVatCode
                        If Me.SoloPiva.Text <> "" Then
                            If sndPiva = Me.SoloIdPaese.Text + Me.SoloPiva.Text Then
                                fatturaDaPivaTrovata = True
                            End If
                        End If
                        'here we could encounter an "abnormal piva" too long like "12345678901 C.F" (21 chars, the first part is the piva and after the space, "CF" is the kind of code give back the italian Comune for the public administration partners (usually) ...
                        '                   in the SDI SenderVatCodeType definition
                        '                       <tag name="SenderVatCode">
                        '                       <description language="EN">
                        '                       Code of the VAT number issued to supplier
                        '                       </description>
                        '                       <description language="IT">
                        '                       Codice del numero di identificazione fiscale in capo al soggetto emittente
                        '                       </description>
                        '                       <pattern>
                        '                       <![CDATA[([A-Z]{2}[a-zA-Z0-9]{0,28}|CC[a-zA-Z0-9]{0,14}|[0-9]{11,16}([\s]*[CF]*)|[a-zA-Z0-9]{0,28}[\s]*(CO|CF|CC|16)*)]]>
                        '                       </pattern>
                        '                       </tag>
                        '                   of course, Selnora doesn't know all this ...
                        rs.AddNew()
                        rs.Field("DtRic").Value = tmpList.ListaFatture.Item(i).zFR_CreationDate
                        rs.Field("DtDoc").Value = tmpList.ListaFatture.Item(i).zFR_InvoiceDate
                        ' The invoice number is cut to 16 characters and the supplier name to 40.
                        rs.Field("NDoc").Value = Mid(tmpList.ListaFatture.Item(i).zFR_InvoiceNumber, 1, 16)
                        rs.Field("Fornitore").Value = Mid(tmpList.ListaFatture.Item(i).zFR_SenderDescription, 1, 40)
                        ' Longer keys are truncated with a message for each invoice. For example
                        ' "IT" + "12345678901 C.F" is 17 characters and is stored as
                        ' "IT12345678901 C.".
                        If sndPiva.Length <= 16 Then
                            rs.Field("Piva").Value = sndPiva
                        Else
                            MsgBox("La partita iva " + tmpList.ListaFatture.Item(i).zFR_SenderVatCode + " è troppo lunga e viene troncata")
                            rs.Field("Piva").Value = sndPiva.Substring(0, 16)
                        End If
                        ' Memo su tmpfattxmlric con NomeFileXml l'eventuale riferimento all'nomefilexml
                        If atmp <> "" Then
                            Dim as1() As String = CommonExtend.Split(tmpList.ListaFatture.Item(i).zFR_Filename, ".")
                            Dim nomeelaborato As String
                            Dim PrimaEstensione As Object ' tipo .xml
                            Dim SecondaEstensione As Object ' tipo .p7m, dopo .xml
                            ' For "A_B.xml.p7m" with id 42 the parts are "A_B", ".xml" and ".p7m",
                            ' giving "A_B_42.xml.p7m". With two parts, "A_B.xml" gives
                            ' "A_B_42.xml".
                            If as1.Length >= 3 Then
                                ' String.Join with a start and count rejoins every part except the
                                ' last two, so dots inside the base name are kept.
                                nomeelaborato = String.Join(".", as1, 0, as1.Length - 2)
                                PrimaEstensione = "." + as1(as1.Length - 2)
                                SecondaEstensione = "." + as1(as1.Length - 1)
                            End If
                            If as1.Length < 3 Then
                                nomeelaborato = String.Join(".", as1, 0, as1.Length - 1)
                                PrimaEstensione = "." + as1(as1.Length - 1)
                            End If
                            Dim NomeFileConId As Object
                            NomeFileConId = nomeelaborato + "_" + tmpList.ListaFatture.Item(i).zFR_id + PrimaEstensione + "" + SecondaEstensione
                            Dim rseAppo4 As New Recordset
                            atmp = ""
                            Articolo = 0
                            ' atmp and Articolo were reset above, so only rows registered under
                            ' the id-suffixed name count in this lookup.
                            rseAppo4.Open(db, "select * from Articoli where " + Ge.Cw("NomeFileXml", "=", NomeFileConId), False, "", Nothing, False, False, Nothing, 30)
                            If Not rseAppo4.Eof Then
                                atmp = "Contabilizzata tramite importazione"
                                While Not rseAppo4.Eof
                                    atmp += vbCrLf + "riva" + rseAppo4.Field("Riva").Value.ToString + " n.prot." + rseAppo4.Field("Nprot").Value.ToString + rseAppo4.Field("Est").Value + " data reg. " + Ge.DtToString(rseAppo4.Field("dt").Value)
                                    Articolo = rseAppo4.Field("Articolo").Value
                                    rseAppo4.MoveNext()
                                End While
                                ' Set when the id-suffixed name matched, but the Else at the end
                                ' of the fallback block overwrites it with NomeFileConId.
                                rs.Field("NomeFileXml").Value = tmpList.ListaFatture.Item(i).zFR_Filename
                            Else
                                rs.Field("NomeFileXml").Value = NomeFileConId
                            End If
                            rseAppo4.Dispose()
                            ' se non ho trovato tramite l'id uso il nomefile della fattura per cercare se era stata memorizzata con quello
                            If atmp = "" Then
                                ' Single quotes are doubled so the file name is a valid SQL string
                                ' literal.
                                rseAppo4.Open(db, "select * from Articoli where upper(NomeFileXml) = upper('" + Replace(tmpList.ListaFatture.Item(i).zFR_Filename, "'", "''") + "')", False, "", Nothing, False, False, Nothing, 30)
                                If Not rseAppo4.Eof Then
                                    While Not rseAppo4.Eof
                                        If rseAppo4.Field("NomeFilexml").Value = tmpList.ListaFatture.Item(i).zFR_Filename Then
                                            atmp += vbCrLf + "riva" + rseAppo4.Field("Riva").Value.ToString + " n.prot." + rseAppo4.Field("Nprot").Value.ToString + rseAppo4.Field("Est").Value + " data reg. " + Ge.DtToString(rseAppo4.Field("dt").Value)
                                            Articolo = rseAppo4.Field("Articolo").Value
                                        End If
                                        rseAppo4.MoveNext()
                                    End While
                                    ' Set whenever the case-insensitive query returned rows, even
                                    ' if none passed the equality test in the loop.
                                    rs.Field("NomeFileXml").Value = tmpList.ListaFatture.Item(i).zFR_Filename
                                End If
                                rseAppo4.Dispose()
                                If atmp <> "" Then
                                    ' The heading is added once after the loop, because the loop
                                    ' only appends detail lines.
                                    atmp = "Contabilizzata tramite importazione" + atmp
                                End If

                            Else
                                ' Reached when the id-suffixed lookup matched, so those rows store
                                ' the id-suffixed name.
                                rs.Field("NomeFileXml").Value = NomeFileConId
                            End If
                        Else
                            ' Invoices the first lookup did not find store the server's file name
                            ' unchanged.
                            rs.Field("NomeFileXml").Value = tmpList.ListaFatture.Item(i).zFR_Filename
                        End If
                        rs.Field("InvoiceKey").Value = tmpList.ListaFatture.Item(i).zFR_id
                        ' The status can grow again in the lookups above; this second cap uses "
                        ' ..." as the suffix.
                        If atmp.Length > 250 Then
                            atmp = atmp.Substring(0, 250) + " ..."
                        End If
                        rs.Field("Stato").Value = atmp
                        rs.Field("nreg").Value = Articolo
                        ' AspRiga gives the row style: 1 means not registered and 0 means
                        ' registered. Then 6 overrides both for invoices received on or before
                        ' ServizioDtFrom; the existing comment calls that style yellow.
                        If atmp = "" Then
                            rs.Field("AspRiga").Value = 1
                        Else
                            rs.Field("AspRiga").Value = 0
                        End If
                        If rs.Field("DtRic").Value <= ServizioDtFrom Then
                            rs.Field("AspRiga").Value = 6 ' Giallo le ricevute prima della data di attivazione ditta
                        End If
                        rs.Update()
                    End If
                Next i
                ' Receives the start time t after all rows are written.
                SelnoraAttesaCaricaPagMin(t) ' per tempo richiesto al server
                Dim aPagine As Integer
                ' Rounds the page count up by adding almost one before Int. With 45 invoices at 20
                ' per page, 2.25 + 0.99999 gives 3; with exactly 40 it gives 2.99999, which is 2.
                aPagine = Int(iTot / Me.RighePerPagina.Value + 0.99999)
                PaginaCorrente = nPaginaCorrente
                ' pulsanti
                Label4.Text = "pagina " + PaginaCorrente.ToString + " di " + aPagine.ToString + " (tot." + iTot.ToString + " fatture )"
                SettaRecordSourceGridTmpFatXmlRic()
                PagPrec.Enabled = True
                PagSucc.Enabled = True
                PrimaPag.Enabled = True
                CercaPerPaginaBtn.Enabled = True
                ' All four buttons are enabled first, then disabled at the ends. On a single page
                ' both checks hold, so all four end up disabled.
                If PaginaCorrente = aPagine Then
                    PagSucc.Enabled = False
                    CercaPerPaginaBtn.Enabled = False
                End If
                If PaginaCorrente = 1 Then
                    PagPrec.Enabled = False
                    PrimaPag.Enabled = False
                End If
            End If

            ' With a filter, the message depends on an exact sender match on this page. Without a
            ' filter, it depends on the server total being zero.
            If SoloPiva.Text <> "" Then
                If fatturaDaPivaTrovata = False Then
                    MsgBox("Nessuna fattura trovata con partita IVA " + Me.SoloIdPaese.Text + Me.SoloPiva.Text, MsgBoxStyle.Information)
                End If
            Else
                If iTot = 0 Then
                    MsgBox("Non risultano fatture da scaricare: verificare che esista una delega valida per la partita iva " + Ge.ReadINIfile(db, "DatiDitta", "piva", ""))
                End If
            End If

            ' Empty page: the label and grid are still refreshed, forward paging is disabled, and
            ' backward paging is allowed only past page 1. With a total of zero the label reads
            ' "pagina 1 di 0".
            If tmpList.ListaFatture.Count = 0 Then
                SelnoraAttesaCaricaPagMin(t) ' per tempo richiesto al server
                PaginaCorrente = nPaginaCorrente
                Label4.Text = "pagina " + PaginaCorrente.ToString + " di " + Int(iTot / Me.RighePerPagina.Value + 0.99999).ToString + " (tot." + iTot.ToString + " fatture )"
                SettaRecordSourceGridTmpFatXmlRic()
                PagSucc.Enabled = False
                CercaPerPaginaBtn.Enabled = False
                PagPrec.Enabled = (PaginaCorrente > 1)
                PrimaPag.Enabled = (PaginaCorrente > 1)
            End If

            ' Elapsed seconds since t, which covers both server calls and the row writing.
            LabelTempo.Text = (Now() - t).TotalSeconds.ToString

            ' rs is disposed only after the grid has been pointed at its query.
            rs.Dispose()


            LabelAvanzamentoFatRic.Visible = False
            Cursor = Cursors.Default
        End If  'choice selnora/soges

    End Sub
    ''' <summary>
    ''' The grid is bound to a query on zTmpFatXmlRic and reloaded through McRefresh1(False).
    ''' </summary>
    Private Sub SettaRecordSourceGridTmpFatXmlRic()
        Dim appo As String
        appo = "Select * from zTmpFatXmlRic"
        GridTmpFatXmlRic.ZRecordSource = appo
        GridTmpFatXmlRic.McRefresh1(False)
    End Sub

    ''' <summary>
    ''' The name comes from nome_file_sdi if present. Otherwise nome_file_p7m is used with a
    ''' trailing ".p7m" removed in any case, so "X.xml.P7M" gives "X.xml". If both are missing,
    ''' hub_fattura_uid plus ".xml" is used. A missing value is read as empty.
    ''' </summary>
    Private Function ResolveNomeFileSdi(ByVal fatItem As JToken) As String
        Dim nomeSdi As String = fatItem.Value(Of String)("nome_file_sdi")
        If nomeSdi Is Nothing Then
            nomeSdi = ""
        End If
        Dim nomeP7m As String = If(fatItem.Value(Of String)("nome_file_p7m"), "")
        Dim uid As String = If(fatItem.Value(Of String)("hub_fattura_uid"), "")
        Dim nome As String = nomeSdi
        If nome = "" AndAlso nomeP7m <> "" Then
            If nomeP7m.ToLower().EndsWith(".p7m") Then
                nome = nomeP7m.Substring(0, nomeP7m.Length - 4)
            Else
                nome = nomeP7m
            End If
        End If
        If nome = "" Then
            nome = uid + ".xml"
        End If
        Return nome
    End Function

    ''' <summary>
    ''' Both values are stripped of spaces, upper-cased and lose one leading "IT", so "it 0123"
    ''' equals "0123". Two empty values also compare equal.
    ''' </summary>
    Private Function PivaEmittenteCoincide(ByVal pivaMitt As String, ByVal pivaFiltro As String) As Boolean
        Dim mittNorm As String = If(pivaMitt, "").Replace(" ", "").ToUpperInvariant()
        Dim filtroNorm As String = If(pivaFiltro, "").Replace(" ", "").ToUpperInvariant()
        If mittNorm.StartsWith("IT") Then
            mittNorm = mittNorm.Substring(2)
        End If
        If filtroNorm.StartsWith("IT") Then
            filtroNorm = filtroNorm.Substring(2)
        End If
        Return mittNorm = filtroNorm
    End Function

    ''' <summary>
    ''' A blank filter matches every invoice. Otherwise it tries, in order, an exact VAT match, a
    ''' normalized VAT substring and a case-insensitive substring of the issuer name. For example
    ''' the filter "0123" matches issuer VAT "IT01234567890".
    ''' </summary>
    Private Function FatturaHubSdiCoincideFiltro(ByVal fatItem As JToken, ByVal filtro As String) As Boolean
        Dim filtroPulito As String = If(filtro, "").Trim()
        If filtroPulito = "" Then
            Return True
        End If
        Dim pivaEmittente As String = If(fatItem.Value(Of String)("emittente_piva"), "")
        If PivaEmittenteCoincide(pivaEmittente, filtroPulito) Then
            Return True
        End If
        Dim pivaNorm As String = pivaEmittente.Replace(" ", "").ToUpperInvariant()
        If pivaNorm.StartsWith("IT") Then
            pivaNorm = pivaNorm.Substring(2)
        End If
        Dim filtroNorm As String = filtroPulito.Replace(" ", "").ToUpperInvariant()
        If filtroNorm.StartsWith("IT") Then
            filtroNorm = filtroNorm.Substring(2)
        End If
        ' Both normalized values must be non-empty, because Contains with an empty string would
        ' accept any VAT.
        If pivaNorm <> "" AndAlso filtroNorm <> "" AndAlso pivaNorm.Contains(filtroNorm) Then
            Return True
        End If
        Dim emittente As String = If(fatItem.Value(Of String)("emittente"), "").ToUpperInvariant()
        ' The name test upper-cases the trimmed filter but keeps its spaces, so a filter such as
        ' "ALFA SRL" can match a company name.
        If emittente <> "" AndAlso emittente.Contains(filtroPulito.ToUpperInvariant()) Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' For the hub partner there is one wider box for VAT or name, and the country field and two
    ''' labels are hidden. Any other partner gets the country box beside a narrower VAT box. The
    ''' Exit Sub keeps the two layouts apart, and only the non-hub layout moves
    ''' SoloNonContabilizzate.
    ''' </summary>
    Private Sub ApplicaUiFiltroRicercaSdi()
        Label10.AutoSize = True
        If PartnerScelto = FunzioniComuni.PartnerSdi.HubSdiApi Then
            Label10.Text = "Filtra P.IVA / denominazione"
            Label10.Location = New Point(24, 380)
            Label7.Visible = False
            Label9.Visible = False
            SoloIdPaese.Visible = False
            SoloPiva.Size = New Size(160, 21)
            SoloPiva.Location = New Point(24, 400)
            CarcaPiva.Location = New Point(190, 399)
            LblAzzera.Location = New Point(232, 401)
            Exit Sub
        End If
        Label10.Text = "Filtra Partita IVA"
        Label10.Location = New Point(24, 380)
        Label7.Text = "p.iva"
        Label7.Visible = True
        Label7.Location = New Point(144, 381)
        Label9.Visible = True
        Label9.Location = New Point(117, 381)
        SoloIdPaese.Visible = True
        SoloIdPaese.Location = New Point(117, 400)
        LblAzzera.Location = New Point(286, 381)
        SoloPiva.Size = New Size(100, 21)
        SoloPiva.Location = New Point(143, 400)
        CarcaPiva.Location = New Point(244, 399)
        SoloNonContabilizzate.Location = New Point(360, 398)
    End Sub

End Class
