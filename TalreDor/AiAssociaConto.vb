' Asks a chat completion service to suggest ledger accounts for one invoice line and parses its
' JSON reply into a list of ConsiglioContoAi. RecuperaPercorsoXml finds the electronic invoice XML
' on disk or extracts it from the database. TestoRigheXml and SchedaFornitore turn that file, the
' master record and its saved automation rules into text of the kind ChiediConsigli takes as
' righeXml and fornitore. ChiediConsigli adds the candidate accounts from ElencoContiCandidati and
' reads the key and model from application settings. A tipoRiva of "01", "02" or "04" selects the
' sales side and any other value the purchase side; failures surface as empty strings or through
' the errore ByRef argument.
Imports MdbSQL
Imports EngineXml
Imports GeneralCls
Imports FunzioniComuni
Imports Newtonsoft.Json.Linq

''' <summary>
''' Chiama OpenAI Chat Completions per proporre conti (400-580 acquisti, 700-740 vendite)
''' su una riga di fattura, usando anche riga XML e storico automatismi dell'anagrafica.
''' </summary>
Public Class AiAssociaConto

  ''' <summary>
  ''' Chat completions endpoint; ChiediConsigli sends its JSON body here with a POST request.
  ''' </summary>
  Const _Url As String = "https://api.openai.com/v1/chat/completions"

  ''' <summary>
  ''' A missing setting or a configuration read error both give an empty string, which
  ''' ChiediConsigli rejects before building any request.
  ''' </summary>
  Public Shared Function LeggiApiKey() As String
    Dim apiKey As String = ""
    Try
      apiKey = System.Configuration.ConfigurationManager.AppSettings("OpenAiApiKey")
    Catch ex As Exception
    End Try
    If apiKey Is Nothing Then apiKey = ""
    Return apiKey.Trim
  End Function

  ''' <summary>
  ''' A blank or absent AiAssociaContoModel setting falls back to the built-in default model name.
  ''' </summary>
  Public Shared Function Modello() As String
    Dim nomeModello As String = ""
    Try
      nomeModello = System.Configuration.ConfigurationManager.AppSettings("AiAssociaContoModel")
    Catch ex As Exception
    End Try
    If String.IsNullOrWhiteSpace(nomeModello) Then nomeModello = "gpt-6-luna"
    Return nomeModello
  End Function

  ''' <summary>
  ''' Returns one "Cod | Descrizione1" line per economic summary account of type P, sorted by code,
  ''' to serve as the closed list the model must choose from.
  ''' </summary>
  Public Shared Function ElencoContiCandidati(ByVal db As Mdb, ByVal tipoRiva As String) As String
    Dim codDa As String = "400"
    Dim codA As String = "800"
    ' Sales types narrow the range to 700 inclusive up to 800 exclusive; purchases start at 400
    ' with the same upper bound.
    If tipoRiva = "01" Or tipoRiva = "02" Or tipoRiva = "04" Then
      codDa = "700"
      codA = "800"
    End If
    Dim rsC As New Recordset
    ' Codes are compared as text, so "580.010" lies between "400" and "800" and is included, while
    ' "800" itself is excluded by the strict upper bound.
    rsC.Open(db, "SELECT Cod, Descrizione1 FROM Anagrafiche " &
                    "WHERE CFP='P' AND ContoRiepCF='P' AND PatrEcon='E' " &
                    "AND Cod>='" & codDa.Replace("'", "''") & "' AND Cod<'" & codA.Replace("'", "''") & "' " &
                    "ORDER BY Cod")
    Dim sb As New System.Text.StringBuilder
    ' Walks the recordset until NoMatch becomes true, advancing with MoveNext on each row.
    While Not rsC.NoMatch
      sb.AppendLine(CStr(rsC.Field("Cod").Value) & " | " & CStr(rsC.Field("Descrizione1").Value))
      rsC.MoveNext()
    End While
    rsC.Dispose()
    Return sb.ToString
  End Function

  ''' <summary>
  ''' Resolves an XML file path in a fixed order: an existing original path, then the blob stored
  ''' for articolo written to a temp file, then a search by file name in four invoice folders;
  ''' returns "" when none succeeds.
  ''' </summary>
  Public Shared Function RecuperaPercorsoXml(ByVal db As Mdb, ByVal articolo As Long, ByVal nomeFileXml As String, ByVal tipoRiva As String, ByVal byteNelDb As Boolean, ByVal percorsoOriginale As String) As String
    Dim PercorsoOr As String = percorsoOriginale
    ' The literal "NomeFileXmlOriginale" counts as no path at all.
    If PercorsoOr = "NomeFileXmlOriginale" Then PercorsoOr = ""
    If PercorsoOr <> "" AndAlso System.IO.File.Exists(PercorsoOr) Then
      Return PercorsoOr
    End If
    Dim NomeFile As String = nomeFileXml
    ' When no file name is given, it is taken from the original path even if that path no longer
    ' exists, so the folder search can still find the file elsewhere.
    If String.IsNullOrWhiteSpace(NomeFile) AndAlso PercorsoOr <> "" Then
      NomeFile = System.IO.Path.GetFileName(PercorsoOr)
    End If
    ' The database is only consulted for a positive articolo; zero or negative skips straight to
    ' the folder search.
    If articolo > 0 Then
      Dim XmlDaDb As String = EstraiXmlDalDb(db, articolo)
      If XmlDaDb <> "" Then
        Return XmlDaDb
      End If
    End If
    If String.IsNullOrWhiteSpace(NomeFile) Then Return ""
    Dim gen As New GeneralCls.GeneralCls
    Dim cartelle As New List(Of String)
    Try
      ' Folders are tried accounted passive, accounted active, passive, active, and the first
      ' existing file wins; if a folder lookup throws, the paths already added are still checked.
      cartelle.Add(gen.CartFattElettrPassiveContabilizzate(DbDitta.DirDittaCorrente) & "\" & NomeFile)
      cartelle.Add(gen.CartFattElettrAttiveContabilizzate(DbDitta.DirDittaCorrente) & "\" & NomeFile)
      cartelle.Add(gen.CartFattElettrPassive(DbDitta.DirDittaCorrente) & "\" & NomeFile)
      cartelle.Add(gen.CartFattElettrAttive(DbDitta.DirDittaCorrente) & "\" & NomeFile)
    Catch ex As Exception
    End Try
    For Each cand As String In cartelle
      If cand <> "" AndAlso System.IO.File.Exists(cand) Then Return cand
    Next
    Return ""
  End Function

  ''' <summary>
  ''' Writes the ByteXml2 blob for the article into the temp folder under its stored file name,
  ''' replacing any file of that name, and returns that path, or "" on any failure.
  ''' </summary>
  Private Shared Function EstraiXmlDalDb(ByVal db As Mdb, ByVal articolo As Long) As String
    Dim PercorsoTemp As String = ""
    Dim rs As New Recordset
    Try
      rs.Open(db, "select NomeFileXml, ByteXml2 from ByteFattXml where Articolo=" & articolo.ToString)
      If Not rs.NoMatch Then
        Dim br As Object = rs.Field("ByteXml2").Value
        Dim nf As String = rs.Field("NomeFileXml").Value
        ' Both the blob and its file name are required; without a name there is no target file to
        ' write.
        If br IsNot Nothing AndAlso nf <> "" Then
          PercorsoTemp = System.IO.Path.Combine(System.IO.Path.GetTempPath, nf)
          System.IO.File.WriteAllBytes(PercorsoTemp, DirectCast(br, Byte()))
        End If
      End If
    Catch ex As Exception
      PercorsoTemp = ""
    End Try
    rs.Dispose()
    Return PercorsoTemp
  End Function

  ''' <summary>
  ''' Summarises the invoice detail lines as "- description  € total" text for the prompt, returning
  ''' "" for a missing file.
  ''' </summary>
  Public Shared Function TestoRigheXml(ByVal percorsoFile As String) As String
    Dim Testo As String = ""
    If String.IsNullOrWhiteSpace(percorsoFile) Then Return Testo
    If Not System.IO.File.Exists(percorsoFile) Then Return Testo
    Try
      Using fe As New FatturaElettronica(percorsoFile)
        Dim NumeroRighe As Integer = 0
        If fe.fatturaElettronicaBody IsNot Nothing AndAlso fe.fatturaElettronicaBody.DatiDettaglioLinee IsNot Nothing Then
          For Each riga As EngineXml.DettaglioLinee In fe.fatturaElettronicaBody.DatiDettaglioLinee
            NumeroRighe += 1
            ' At most 12 lines are considered; a 13th appends "..." and stops, so a 15-line
            ' invoice yields 12 entries and the ellipsis. Lines with an empty description still
            ' count toward the 12.
            If NumeroRighe > 12 Then
              Testo &= "..." & vbCrLf
              Exit For
            End If
            If riga.Descrizione <> "" Then
              Testo &= "- " & riga.Descrizione
              If riga.PrezzoTotale <> "" Then
                Testo &= "  € " & riga.PrezzoTotale
              End If
              Testo &= vbCrLf
            End If
          Next
        End If
      End Using
    Catch ex As Exception
    End Try
    ' A parse error ends the loop early, and whatever text was built so far is still returned,
    ' trimmed.
    Return Testo.Trim
  End Function

  ''' <summary>Riepiloga il fornitore/cliente corrente per dare contesto all'AI.</summary>
  Public Shared Function SchedaFornitore(ByVal db As Mdb, ByVal cfp As String, ByVal cod As String,
                                         ByVal percorsoXml As String, ByVal tipoRiva As String,
                                         ByRef nomeVisibile As String) As String
    ' Builds the supplier/customer summary and sets nomeVisibile in priority order: RagSoc1, then
    ' Descrizione1, then the XML name, then a fixed placeholder.
    Dim sb As New System.Text.StringBuilder
    nomeVisibile = ""
    ' Without both cfp and cod, no database lookup happens and only the XML name can contribute.
    If cfp <> "" AndAlso cod <> "" Then
      Dim rsA As New Recordset
      rsA.Open(db, "SELECT Cod, CFP, RagSoc1, RagSoc2, Descrizione1, PIva, CfpFatture, ContropFatture " &
                      "FROM Anagrafiche WHERE CFP='" & cfp.Replace("'", "''") & "' AND Cod='" & cod.Replace("'", "''") & "'")
      If Not rsA.NoMatch Then
        Dim ragAutorevole As String = rsA.Field("RagSoc1").Value
        If ragAutorevole = "" Then ragAutorevole = rsA.Field("Descrizione1").Value
        nomeVisibile = ragAutorevole
        sb.AppendLine("Codice anagrafica: " & CStr(rsA.Field("CFP").Value) & " " & CStr(rsA.Field("Cod").Value))
        sb.AppendLine("Ragione sociale: " & ragAutorevole)
        If CStr(rsA.Field("RagSoc2").Value) <> "" Then
          sb.AppendLine("Ragione sociale 2: " & CStr(rsA.Field("RagSoc2").Value))
        End If
        ' The account description is shown only when it adds something beyond the business name
        ' already printed.
        If CStr(rsA.Field("Descrizione1").Value) <> "" AndAlso CStr(rsA.Field("Descrizione1").Value) <> ragAutorevole Then
          sb.AppendLine("Descrizione conto: " & CStr(rsA.Field("Descrizione1").Value))
        End If
        If CStr(rsA.Field("PIva").Value) <> "" Then
          sb.AppendLine("Partita IVA: " & CStr(rsA.Field("PIva").Value))
        End If
        Dim cfpFatt As String = rsA.Field("CfpFatture").Value
        Dim contropFatt As String = rsA.Field("ContropFatture").Value
        If contropFatt <> "" Then
          ' An empty CfpFatture defaults to "P" both for the description lookup and for the
          ' printed line.
          Dim desc As String = db.RicTabN("anagrafiche", "Descrizione1",
                                          "cfp", If(cfpFatt = "", "P", cfpFatt), "cod", contropFatt)
          sb.AppendLine("Contropartita predefinita in anagrafica: " & If(cfpFatt = "", "P", cfpFatt) & " " &
                        contropFatt & " " & desc)
        Else
          sb.AppendLine("Contropartita predefinita in anagrafica: (non impostata)")
        End If
      End If
      rsA.Dispose()

      Dim rsR As New Recordset
      ' Saved automation rules for the same subject, in Posi order, give the model the accounts
      ' already used for each rate and nature.
      rsR.Open(db, "SELECT Aliquota, Natura, CodIva, CFP1, Conto1, CFP2, Conto2 FROM AutoApprFattXml_r " &
                      "WHERE CFP='" & cfp.Replace("'", "''") & "' AND Cod='" & cod.Replace("'", "''") & "' " &
                      "ORDER BY Posi")
      Dim NumRig As Integer = 0
      While Not rsR.NoMatch
        NumRig += 1
        ' The heading is written once, on the first rule, so a subject with no rules adds no
        ' heading.
        If NumRig = 1 Then
          sb.AppendLine("Automatismi gia usati su questo soggetto:")
        End If
        Dim riga As String = "  aliquota " & CStr(rsR.Field("Aliquota").Value) & " natura " & CStr(rsR.Field("Natura").Value) &
                             " -> " & CStr(rsR.Field("CFP1").Value) & " " & CStr(rsR.Field("Conto1").Value)
        ' The second account is appended only when Conto2 is filled, e.g. "aliquota 22 natura  ->
        ' P 520.001 e P 530.002".
        If CStr(rsR.Field("Conto2").Value) <> "" Then
          riga &= " e " & CStr(rsR.Field("CFP2").Value) & " " & CStr(rsR.Field("Conto2").Value)
        End If
        sb.AppendLine(riga)
        rsR.MoveNext()
      End While
      rsR.Dispose()
    End If

    ' The XML name is always listed when found, but replaces nomeVisibile only when the database
    ' gave none.
    Dim nomeXml As String = NomeDaXml(percorsoXml, tipoRiva)
    If nomeXml <> "" Then
      sb.AppendLine("Nome sul file XML: " & nomeXml)
      If nomeVisibile = "" Then nomeVisibile = nomeXml
    End If
    If nomeVisibile = "" Then nomeVisibile = "(fornitore/cliente non indicato)"
    Return sb.ToString.Trim
  End Function

  ''' <summary>
  ''' For sales the name comes from the buyer (cessionarioCommittente), otherwise from the seller
  ''' (cedentePrestatore); Denominazione wins, else Nome and Cognome joined and trimmed, and any
  ''' read error gives "".
  ''' </summary>
  Private Shared Function NomeDaXml(ByVal percorsoFile As String, ByVal tipoRiva As String) As String
    If String.IsNullOrWhiteSpace(percorsoFile) Then Return ""
    If Not System.IO.File.Exists(percorsoFile) Then Return ""
    Try
      Using fe As New FatturaElettronica(percorsoFile)
        Dim ana As AnagraficaType = Nothing
        If tipoRiva = "01" Or tipoRiva = "02" Or tipoRiva = "04" Then
          If fe.fatturaElettronicaHeader IsNot Nothing AndAlso
             fe.fatturaElettronicaHeader.cessionarioCommittente IsNot Nothing AndAlso
             fe.fatturaElettronicaHeader.cessionarioCommittente.DatiAnagrafici IsNot Nothing Then
            ana = fe.fatturaElettronicaHeader.cessionarioCommittente.DatiAnagrafici.Anagrafica
          End If
        Else
          If fe.fatturaElettronicaHeader IsNot Nothing AndAlso
             fe.fatturaElettronicaHeader.cedentePrestatore IsNot Nothing AndAlso
             fe.fatturaElettronicaHeader.cedentePrestatore.datiAnagrafici IsNot Nothing Then
            ana = fe.fatturaElettronicaHeader.cedentePrestatore.datiAnagrafici.Anagrafica
          End If
        End If
        If ana Is Nothing Then Return ""
        If ana.Denominazione <> "" Then Return ana.Denominazione
        Return (ana.Nome & " " & ana.Cognome).Trim
      End Using
    Catch ex As Exception
      Return ""
    End Try
  End Function

  ''' <summary>
  ''' Sends the system instructions and the assembled context, then maps the returned JSON array to
  ''' suggestions; errors are returned in errore together with whatever list was built.
  ''' </summary>
  Public Shared Function ChiediConsigli(ByVal db As Mdb, ByVal apiKey As String, ByVal tipoRiva As String,
                                        ByVal fornitore As String, ByVal contoAttuale As String,
                                        ByVal aliquota As String, ByVal natura As String,
                                        ByVal descrizioneUtente As String, ByVal righeXml As String,
                                        ByRef errore As String) As List(Of ConsiglioContoAi)
    errore = ""
    Dim lista As New List(Of ConsiglioContoAi)
    If String.IsNullOrWhiteSpace(apiKey) Then
      errore = "Manca la chiave API OpenAI."
      Return lista
    End If

    Dim TipoOp As String = "acquisto"
    ' Only sets the operation label in the prompt; the candidate account range is chosen
    ' separately inside ElencoContiCandidati from the same tipoRiva.
    If tipoRiva = "01" Or tipoRiva = "02" Or tipoRiva = "04" Then TipoOp = "vendita"
    Dim elenco As String = ElencoContiCandidati(db, tipoRiva)

    ' The reply shape demanded here, a consigli array with cod, descrizioneConto, confidenza and
    ' motivo, is exactly what the parsing below reads.
    Dim istruzioni As String =
      "Sei un commercialista italiano. Associ una riga di fattura a conti del piano WinCoge." & vbLf &
      "Scegli SOLO codici presenti nell'elenco. Non inventare conti." & vbLf &
      "Per acquisti usa 400-580. Per vendite usa 700-740." & vbLf &
      "Devi usare il FORNITORE/CLIENTE per farti un'idea: ragione sociale, attivita, contropartita gia in anagrafica, storico automatismi." & vbLf &
      "Esempi: Telecom/TIM=spese telefoniche, Enel/A2A=energia, Eni/Q8=carburante, studio commercialista=consulenze o tenuta contabilita, BRT/SDA=trasporto, locatore=fitti." & vbLf &
      "Se in anagrafica c'e gia una contropartita predefinita, usala come prima ipotesi, salvo che il testo della riga indichi chiaramente un altro costo." & vbLf &
      "Proponi 3 o 4 conti, il primo e' il migliore." & vbLf &
      "Se il testo e' ambiguo ma il fornitore e' chiaro, alza la confidenza sul conto tipico di quel fornitore." & vbLf &
      "Rispondi SOLO JSON senza markdown:" & vbLf &
      "{""consigli"":[{""cod"":""nnn.nnn"",""descrizioneConto"":""..."",""confidenza"":0.0,""motivo"":""...""}]}"

    ' The user message puts operation type, subject summary, current account, VAT data, line text
    ' and optional XML lines ahead of the candidate account list.
    Dim sbU As New System.Text.StringBuilder
    sbU.AppendLine("TIPO OPERAZIONE: " & TipoOp)
    sbU.AppendLine("FORNITORE / CLIENTE (usa questi dati per capire il conto):")
    If String.IsNullOrWhiteSpace(fornitore) Then
      sbU.AppendLine("(non indicato)")
    Else
      sbU.AppendLine(fornitore)
    End If
    sbU.AppendLine("CONTO ATTUALMENTE IMPOSTATO SULLA RIGA: " & contoAttuale)
    sbU.AppendLine("ALIQUOTA: " & aliquota & "  NATURA: " & natura)
    sbU.AppendLine("TESTO / DESCRIZIONE:")
    sbU.AppendLine(descrizioneUtente)
    If righeXml <> "" Then
      sbU.AppendLine("RIGHE XML FATTURA:")
      sbU.AppendLine(righeXml)
    End If
    sbU.AppendLine()
    sbU.AppendLine("PIANO DEI CONTI CANDIDATI (codice | descrizione):")
    sbU.AppendLine(elenco)

    ' Request body holds the model name, a low reasoning effort and the system message before the
    ' user message.
    Dim root As New JObject
    root("model") = Modello()
    root("reasoning_effort") = "low"
    Dim messaggi As New JArray
    Dim sysMsg As New JObject
    sysMsg("role") = "system"
    sysMsg("content") = istruzioni
    messaggi.Add(sysMsg)
    Dim userMsg As New JObject
    userMsg("role") = "user"
    userMsg("content") = sbU.ToString
    messaggi.Add(userMsg)
    root("messages") = messaggi

    Try
      ' Forces TLS 1.2 for the whole process before opening the connection.
      System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12
      Dim req As System.Net.HttpWebRequest = CType(System.Net.WebRequest.Create(_Url), System.Net.HttpWebRequest)
      req.Method = "POST"
      req.ContentType = "application/json"
      req.Headers.Add("Authorization", "Bearer " & apiKey)
      ' Timeout is in milliseconds, so 90000 allows 90 seconds for the reply.
      req.Timeout = 90000
      Dim data() As Byte = System.Text.Encoding.UTF8.GetBytes(root.ToString(Newtonsoft.Json.Formatting.None))
      req.ContentLength = data.Length
      Using s As System.IO.Stream = req.GetRequestStream()
        s.Write(data, 0, data.Length)
      End Using
      Dim RispStr As String
      Using rsp As System.Net.HttpWebResponse = CType(req.GetResponse(), System.Net.HttpWebResponse)
        Using sr As New System.IO.StreamReader(rsp.GetResponseStream, System.Text.Encoding.UTF8)
          RispStr = sr.ReadToEnd()
        End Using
      End Using
      Dim jr As JObject = JObject.Parse(RispStr)
      ' The suggestions arrive as text inside the first choice's message, and that text is itself
      ' JSON that gets parsed a second time.
      Dim contenuto As String = CStr(jr.SelectToken("choices[0].message.content"))
      If contenuto Is Nothing Then contenuto = ""
      contenuto = contenuto.Trim
      ' Strips a markdown fence if present: "```json {...} ```" becomes "{...}".
      If contenuto.StartsWith("```") Then
        contenuto = contenuto.Substring(3).Trim
        If contenuto.ToLower.StartsWith("json") Then contenuto = contenuto.Substring(4).Trim
        If contenuto.EndsWith("```") Then contenuto = contenuto.Substring(0, contenuto.Length - 3).Trim
      End If
      ' Content that is not valid JSON throws here and ends up in errore through the general
      ' catch.
      Dim conto As JObject = JObject.Parse(contenuto)
      Dim arr As JArray = CType(conto("consigli"), JArray)
      If arr Is Nothing Then
        errore = "Risposta AI senza elenco consigli."
        Return lista
      End If
      ' The counter advances for every entry, including ones later dropped for an empty cod, so
      ' only the first array entry can be flagged Consigliato.
      Dim n As Integer = 0
      For Each c As JToken In arr
        Dim cons As New ConsiglioContoAi
        cons.Cod = CStr(c("cod"))
        cons.DescrizioneConto = CStr(c("descrizioneConto"))
        cons.Motivo = CStr(c("motivo"))
        Dim cVal As JToken = c("confidenza")
        If cVal IsNot Nothing Then
          ' A comma decimal is normalised before invariant parsing, so "0,85" becomes 0.85.
          cons.Confidenza = Convert.ToDecimal(cVal.ToString.Replace(",", "."), System.Globalization.CultureInfo.InvariantCulture)
        End If
        cons.Consigliato = (n = 0)
        n += 1
        If cons.Cod <> "" Then lista.Add(cons)
      Next
    Catch ex As System.Net.WebException
      Dim msg As String = ex.Message
      Try
        Dim rspE As System.Net.HttpWebResponse = CType(ex.Response, System.Net.HttpWebResponse)
        If rspE IsNot Nothing Then
          Using sr As New System.IO.StreamReader(rspE.GetResponseStream, System.Text.Encoding.UTF8)
            msg = sr.ReadToEnd()
          End Using
        End If
      Catch
      End Try
      errore = msg
    Catch ex As Exception
      errore = ex.Message
    End Try
    ' An exception raised partway through the loop leaves the suggestions added before it in the
    ' returned list, alongside the error text.
    Return lista
  End Function
End Class
