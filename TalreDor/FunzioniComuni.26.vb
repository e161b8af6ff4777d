Imports EngineXml
Imports System.IO
Imports CertificazioneUnica

Partial Module FunzioniComuni

    ''' <summary>
    ''' Makes text fit inside an XML element without escaping. Double quotes become apostrophes,
    ''' ampersands become "e", and both angle brackets become hyphens. For example, "A &amp; B
    ''' &lt;x&gt;" turns into "A e B -x-". None of the replacements produces a character that a
    ''' later step replaces, so the order of these steps does not matter. X_X passes every string it
    ''' writes through here, empty mandatory ones included.
    ''' </summary>
    Public Function X_SostCarNonAmmessi(ByVal Text As String) As String
        X_SostCarNonAmmessi = Text
        '
        ''----( Aggiustamenti per transfert XML )
        If Text.Contains("""") Then Text = Text.Replace("""", "'")
        If Text.Contains("&") Then Text = Text.Replace("&", "e")
        If Text.Contains("<") Then Text = Text.Replace("<", "-")
        If Text.Contains(">") Then Text = Text.Replace(">", "-")
        '--------------------------------------------------------
        If Text.Contains(Chr(128)) Then Text = Text.Replace(Chr(128), "Eur")
        ' Codes 129 to 255 each become a space, one code per pass. Code 128 was handled just
        ' before, so it becomes "Eur" and not a space. Chr maps these codes through the system
        ' ANSI code page, so which characters are hit depends on that setting.
        For i = 129 To 255
            If Text.Contains(Chr(i)) Then Text = Text.Replace(Chr(i), " ")
        Next

        Return Text
    End Function

    'Del  06/09/2016
    Public Function Sost1310(ByVal stringa As String) As String
        ' Only a full CR+LF pair becomes a single space, so "a" & CR & LF & "b" becomes "a b". A
        ' lone CR or a lone LF is left unchanged.
        Sost1310 = stringa.Replace(Chr(13) & Chr(10), " ")
    End Function

    ''' <summary>
    ''' Queries the web service for the VAT number. The Boolean result is copied from the attivo
    ''' flag before the result code is examined. ValiditaDelega receives a readable status line.
    ''' DtFrom is assigned only when the call succeeds and the service is active.
    ''' </summary>
    Public Function VerificaDelega(ByVal PivaDitta As String, ByRef ValiditaDelega As String, ByRef DtFrom As Date) As Boolean
        Dim StringaData As String
        VerificaDelega = False
        StringaData = "dal {0} al {1}"
        ValiditaDelega = ""
        Using objXml = New WincogeXml.WincogeWs
            Dim ResultPiva As WincogeXml.WincogeSRV.TalredorPiva
            ResultPiva = objXml.ControllaPartitaIva(PivaDitta)
            VerificaDelega = ResultPiva.attivo

            ' Any result code not listed below leaves ValiditaDelega as the empty string set
            ' above.
            Select Case ResultPiva.result
                Case WincogeXml.WincogeSRV.EventResult.OK
                    If ResultPiva.attivo = True Then
                        StringaData = String.Format(StringaData, Format(ResultPiva.dtfrom.ToDateTimeFromYYYYMMDD, "dd/MM/yyyy"), Format(ResultPiva.dtto.ToDateTimeFromYYYYMMDD, "dd/MM/yyyy"))
                        DtFrom = Format(ResultPiva.dtfrom.ToDateTimeFromYYYYMMDD, "dd/MM/yyyy")
                        ValiditaDelega = "Stato del servizio ATTIVO " + StringaData
                    Else
                        ValiditaDelega = "Servizio non attivo sulla partita iva " & PivaDitta
                    End If
                Case WincogeXml.WincogeSRV.EventResult.KO, WincogeXml.WincogeSRV.EventResult.NOCONNECTION, WincogeXml.WincogeSRV.EventResult.ERRORCONNECTION
                    ValiditaDelega = "Server non raggiungibile"
            End Select
        End Using
    End Function

    ''' <summary>
    ''' Downloads a text file and returns False only when it contains NIENTECHIAMATE. If the
    ''' download throws, a message is shown and True is kept, so the caller goes on to query the
    ''' service.
    ''' </summary>
    Private Function VerificaSefareChiamataSulNostroServerDedicato() As Boolean
        VerificaSefareChiamataSulNostroServerDedicato = True
        Dim Stringa As String
        Try
            Stringa = CommonExtend.Get("http://www.softwarehouse.example/download/WinScontrino/Chiamate.txt")
            If Stringa.Contains("NIENTECHIAMATE") Then
                VerificaSefareChiamataSulNostroServerDedicato = False
            End If
        Catch ex As Exception
            MskBox.ShowInformation("Impossibile leggere Chiamate.txt" & vbNewLine & "riprovare più tardi", "")
        End Try
    End Function
    ''' <summary>
    ''' Builds a multi-line report in StringaRest with the VAT number, licence status, service type
    ''' and service status, then adds the licence notice if one is needed. Each failed check sets
    ''' the result to False, but later sections are still appended, so one call reports every
    ''' problem. The result stays True only if the licence is valid, the partner code is recognised
    ''' and the status check does not fail.
    ''' </summary>
    Public Function VerificaDelegaNew(ByVal PartnerScelto As Integer, ByVal PivaDitta As String, ByVal Username As String, ByVal Password As String,
                                      ByRef StringaRest As String, ByRef ServizioDtFrom As Date, ByRef ServizioDtTo As Date,
                                      Optional ByVal BaseUrlHubSdi As String = "") As Boolean

        Dim SiSql = Ge.SiSQL
        Dim StringaData As String
        VerificaDelegaNew = True
        Dim CopiaStringaRest As String = ""

        StringaRest = "Partita IVA " & PivaDitta
        '
        StringaRest &= vbNewLine & "- Licenza 'FattureXml' : "
        ' When the licence is missing, the explanatory notice is collected in CopiaStringaRest. It
        ' is appended only at the very end, after the status line.
        If Not Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.FattureXml) Then
            StringaRest &= "non presente"
            CopiaStringaRest = "La licenza opzionale 'FattureXml' non è presente: "
            CopiaStringaRest &= "puoi solamente creare il file Xml delle fatture emesse tramite la 'funzione beta gratuita'"
            CopiaStringaRest &= vbNewLine & "Con la licenza 'FattureXml' il file viene creato ed effettuato il controllo formale nel momento in cui si preme 'Salva'."
            CopiaStringaRest &= vbNewLine & "Senza licenza le funzioni (importazione, invio, ricezione, ecc.) sono limitate o disattivate."
            CopiaStringaRest &= " Inoltre con tale licenza il programma può essere personalizzato per interfacciarsi con varie piattaforme."
            CopiaStringaRest &= vbNewLine & " Ad esempio, se già ti servi di Selnora, puoi delegare WinCoge ed avrai a diposizione invio, ricezione e conservazione integrato in TalreDor."

            CopiaStringaRest &= vbNewLine & " Contatta la nostra assistenza per un preventivo ed informazioni:" & vbNewLine & "supporto@assistenza.example" & " oppure " & "000 0000000 "

            VerificaDelegaNew = False
        Else
            StringaRest &= "VALIDA"
        End If

        '
        StringaRest &= vbNewLine & "- Tipo servizio : "
        ' Only codes 13, 2 and 10 are accepted. Code 0 and any unknown code make the result False,
        ' and an unknown code is written as its number.
        If PartnerScelto = 0 Then
            StringaRest &= "non impostato"
            VerificaDelegaNew = False
        ElseIf PartnerScelto = 13 Then  'Unipol
            StringaRest &= "13 = Unipol"
        ElseIf PartnerScelto = 2 Then
            StringaRest &= "2 = Selnora"
        ElseIf PartnerScelto = 10 Then
            StringaRest &= "10 = WinCoge SDI TE95SKI "
        Else
            StringaRest &= PartnerScelto
            VerificaDelegaNew = False
        End If
        '
        StringaRest &= vbNewLine & "- Stato del servizio : "
        ' Code 10 gets an HTTP check against the hub followed by a service query. Every other code
        ' goes through the remote switch file and then the credential-based query.
        If PartnerScelto = 10 Then
            Dim BaseUrlSafe As String
            Dim ApiKeySafe As String
            Dim Endpoint As String

            ' If() turns Nothing into "". Trailing slashes are trimmed so that a base ending in
            ' "/" joins "/api/..." with a single slash. A blank base falls back to
            ' HubSdiBaseUrlDefault.
            BaseUrlSafe = If(BaseUrlHubSdi, "").Trim().TrimEnd("/"c)
            If BaseUrlSafe = "" Then BaseUrlSafe = HubSdiBaseUrlDefault.Trim().TrimEnd("/"c)

            ApiKeySafe = HubSdiApiKeyDefault.ToString()

            ' The request targets a fixed document id. Only the HTTP status is used to judge
            ' whether the endpoint and key work.
            Endpoint = BaseUrlSafe & "/api/fatture/00000000-0000-0000-0000-000000000000"

            Try
                Dim request As System.Net.HttpWebRequest = CType(System.Net.WebRequest.Create(Endpoint), System.Net.HttpWebRequest)
                request.Method = "GET"
                request.Headers("X-API-Key") = ApiKeySafe
                ' Timeout is in milliseconds, so an unresponsive host fails after 8 seconds and
                ' lands in a catch block.
                request.Timeout = 8000

                Try
                    ' The body is read and discarded, so only the status code decides. Any
                    ' non-error status other than 200 or 404, such as 204, is reported with its
                    ' code and makes the result False.
                    Using response As System.Net.HttpWebResponse = CType(request.GetResponse(), System.Net.HttpWebResponse)
                        Dim http As Integer = CInt(response.StatusCode)
                        Using r As New StreamReader(response.GetResponseStream(), System.Text.Encoding.UTF8)
                            r.ReadToEnd()
                        End Using

                        If http = 200 OrElse http = 404 Then
                            StringaRest &= "ATTIVO "
                        Else
                            StringaRest &= "NON ATTIVO (HTTP " & http.ToString() & ")"
                            VerificaDelegaNew = False
                        End If
                    End Using
                Catch ex As System.Net.WebException
                    ' HttpWebRequest raises WebException for error statuses, so 4xx and 5xx
                    ' answers arrive here with ex.Response set. A Nothing response means no HTTP
                    ' answer arrived at all, for example on a timeout or a refused connection.
                    Dim errResp As System.Net.HttpWebResponse = CType(ex.Response, System.Net.HttpWebResponse)
                    If errResp IsNot Nothing Then
                        Dim http As Integer = CInt(errResp.StatusCode)
                        Using r As New StreamReader(errResp.GetResponseStream(), System.Text.Encoding.UTF8)
                            r.ReadToEnd()
                        End Using

                        ' 404 counts as active: the server answered and accepted the key, and only
                        ' the fixed document was not found. A 401 or 403 means the key was
                        ' refused.
                        If http = 404 Then
                            StringaRest &= "ATTIVO "
                        ElseIf http = 401 OrElse http = 403 Then
                            StringaRest &= "NON ATTIVO (API key non valida) "
                            VerificaDelegaNew = False
                        Else
                            StringaRest &= "NON ATTIVO (HTTP " & http.ToString() & ") "
                            VerificaDelegaNew = False
                        End If
                    Else
                        StringaRest &= "Server non raggiungibile (" & ex.Message & ") "
                        VerificaDelegaNew = False
                    End If
                End Try
            Catch ex As Exception
                ' Catches failures outside the HTTP exchange, such as WebRequest.Create rejecting
                ' a malformed endpoint.
                StringaRest &= "Server non raggiungibile (" & ex.Message & ") "
                VerificaDelegaNew = False
            End Try

            ' After the HTTP check, the service is still queried with the VAT number plus a fixed
            ' suffix. Its answer appends the date range and can also turn the result False.
            Using objXml = New WincogeXml.WincogeWs
                Dim RestUrl As String
                '
                RestUrl = "_SDIUSER_SDIPASSWORD"
                PivaDitta += RestUrl
                Dim RestUr As WincogeXml.WincogeSRV.TalredorPiva
                RestUr = objXml.ControllaPartitaIvasdi(PivaDitta)
                '
                Select Case RestUr.result
                    Case WincogeXml.WincogeSRV.EventResult.OK
                        If RestUr.attivo Then
                            StringaData = "dal {0} al {1}"
                            StringaData = String.Format(StringaData, Format(RestUr.dtfrom.ToDateTimeFromYYYYMMDD, "dd/MM/yyyy"), Format(RestUr.dtto.ToDateTimeFromYYYYMMDD, "dd/MM/yyyy"))
                            ServizioDtFrom = Format(RestUr.dtfrom.ToDateTimeFromYYYYMMDD, "dd/MM/yyyy")
                            ServizioDtTo = Format(RestUr.dtto.ToDateTimeFromYYYYMMDD, "dd/MM/yyyy")
                            ' No "ATTIVO" prefix is added here because the HTTP check above has
                            ' already written the status word.
                            StringaRest &= StringaData
                        Else
                            ' For an inactive service both dates are reset to Ge.Dt010180.
                            ' autorizzato then tells whether the credentials were accepted.
                            ServizioDtFrom = Ge.Dt010180()
                            ServizioDtTo = Ge.Dt010180()
                            StringaRest &= "NON ATTIVO "
                            If RestUr.autorizzato = False Then
                                StringaRest &= " (credenziali non valide)"
                            Else
                                StringaRest &= " (credenziali valide)"
                            End If
                            VerificaDelegaNew = False
                        End If
                    ' Result codes not listed here add nothing and leave the result unchanged.
                    Case WincogeXml.WincogeSRV.EventResult.KO, WincogeXml.WincogeSRV.EventResult.NOCONNECTION, WincogeXml.WincogeSRV.EventResult.ERRORCONNECTION
                        StringaRest &= "Server non raggiungibile"
                        VerificaDelegaNew = False
                End Select
            End Using
        ElseIf VerificaSefareChiamataSulNostroServerDedicato() = False Then
            ' The switch file asked for no calls, so the service is reported active without a
            ' query and the result is left as it is.
            StringaRest &= "ATTIVO (no server)"
        Else
            Using objXml = New WincogeXml.WincogeWs
                Dim RestUrl As String
                '
                RestUrl = "_" & Username & "_" & Password
                ' PivaDitta is ByVal, so adding "_username_password" changes only the local copy
                ' used as the query key.
                PivaDitta += RestUrl
                Dim RestUr As WincogeXml.WincogeSRV.TalredorPiva
                RestUr = objXml.ControllaPartitaIva(PivaDitta)
                '
                Select Case RestUr.result
                    Case WincogeXml.WincogeSRV.EventResult.OK
                        If RestUr.attivo Then
                            StringaData = "dal {0} al {1}"
                            StringaData = String.Format(StringaData, Format(RestUr.dtfrom.ToDateTimeFromYYYYMMDD, "dd/MM/yyyy"), Format(RestUr.dtto.ToDateTimeFromYYYYMMDD, "dd/MM/yyyy"))
                            ServizioDtFrom = Format(RestUr.dtfrom.ToDateTimeFromYYYYMMDD, "dd/MM/yyyy")
                            ServizioDtTo = Format(RestUr.dtto.ToDateTimeFromYYYYMMDD, "dd/MM/yyyy")
                            StringaRest &= "ATTIVO " + StringaData
                        Else
                            ServizioDtFrom = Ge.Dt010180()
                            ServizioDtTo = Ge.Dt010180()
                            StringaRest &= "NON ATTIVO"
                            If RestUr.autorizzato = False Then
                                StringaRest &= " (credenziali non valide)"
                            Else
                                StringaRest &= " (credenziali valide)"
                            End If
                            VerificaDelegaNew = False
                        End If
                    Case WincogeXml.WincogeSRV.EventResult.KO, WincogeXml.WincogeSRV.EventResult.NOCONNECTION, WincogeXml.WincogeSRV.EventResult.ERRORCONNECTION
                        StringaRest &= "Server non raggiungibile"
                        VerificaDelegaNew = False
                End Select
            End Using
        End If
        '
        StringaRest &= vbNewLine & CopiaStringaRest

    End Function
    ''' <summary>
    ''' Looks in ARTICOLI for an entry with the same customer/supplier code, account, document
    ''' number and date. A non-zero id counts as a duplicate. The user sees the existing entry's
    ''' details and may store the XML file name on it. True is returned whenever a match exists,
    ''' whatever the user answers.
    ''' </summary>
    Public Function VerifSeFatturaGiaRegistrataXML(NomeFileXml As String, TipoRiva As String, Rivax As String, ByVal cfpinte As String, ByVal ContoInte As String, ByVal Ndoc As String, ByVal DtDoc As Date, ByVal db As MdbSQL.Mdb) As Boolean
        'Cerca nell'archivio se la fattura è già stata registrata, return true/false
        'se già registrata propone di inserire il nome file xml

        Dim GiaRegistrata As Boolean = False
        Dim ArticoloEsistente As Long = 0
        ' Register types 02, 07 and 09 also filter on the register Rivax. Other types match across
        ' all registers. A lookup result of 0 is treated as no match.
        If TipoRiva <> "02" And TipoRiva <> "07" And TipoRiva <> "09" Then
            ArticoloEsistente = db.RicTabN("ARTICOLI", "Articolo", "CFP", cfpinte, "CONTO", ContoInte, "NDOC", Ndoc, "DTDOC", DtDoc)
        Else
            ArticoloEsistente = db.RicTabN("ARTICOLI", "Articolo", "CFP", cfpinte, "CONTO", ContoInte, "NDOC", Ndoc, "DTDOC", DtDoc, "Riva", Rivax)
        End If

        If ArticoloEsistente <> 0 Then
            Dim AppStr As String
            GiaRegistrata = True
            AppStr = "Controllo doppie registrazioni" & vbLf & vbLf
            ' Each detail in the message is read with its own lookup by the id that was found.
            AppStr &= "ESISTE GIA' la registrazione del " & Ge.DtToString(db.RicTabN("ARTICOLI", "dt", "articolo", ArticoloEsistente))
            AppStr &= " N.Prot." & db.RicTabN("ARTICOLI", "nprot", "articolo", ArticoloEsistente).ToString
            AppStr &= " Anno " & db.RicTabN("ARTICOLI", "anno", "articolo", ArticoloEsistente).ToString
            AppStr &= " Reg.Iva " & db.RicTabN("ARTICOLI", "riva", "articolo", ArticoloEsistente).ToString
            AppStr &= vbLf & "riferita al conto " & cfpinte & ContoInte
            AppStr &= " n.documento " & Ndoc & " del " & Ge.DtToString(DtDoc)

            ' DefaultButton2 makes No the default, so pressing Enter does not write the file name.
            If MsgBox(AppStr & vbLf & "Si vuole inserire il nome file " & vbNewLine & NomeFileXml, MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                Dim enginer As MdbSQL.Mengine
                Dim dbMDitta As MdbSQL.Mdb
                enginer = New MdbSQL.Mengine
                dbMDitta = New MdbSQL.Mdb

                ' The update uses its own connection on the firm database's connection string,
                ' while db is used only for reading. Finally closes that connection even when the
                ' update throws.
                dbMDitta.Open(enginer, DbDitta.StrConn, Start, Nothing, Nothing, False, False)
                Try
                    dbMDitta.UpDtTabN("ARTICOLI", "NomeFileXml", NomeFileXml, "Articolo", ArticoloEsistente)
                Finally
                    dbMDitta.mClose()
                End Try
            End If
        End If

        Return GiaRegistrata
    End Function

    ''' <summary>
    ''' Returns True when the user chooses to stop. The expected folder is chosen by register type.
    ''' The comparison ignores case and slash direction, so "C:\X\Attive" equals "c:/x/attive". Any
    ''' other register type leaves the expected folder empty, so every non-empty folder differs from
    ''' it and the user is asked.
    ''' </summary>
    Public Function VerificaSeCartellaFattElettDiversa(ByVal CartellaDelFileXmlOriginale As String, ByVal NomeFileXmlOriginale As String _
                                                       , ByVal tiporiva As String) As Boolean  'Read only
        'True=Uscita,False=OkProseguo
        Dim RB As Boolean = False
        Dim CartellaDaConfr As String = ""

        Select Case tiporiva
            Case "03"
                '
                'Cartella FattElettr PASSIVE
                CartellaDaConfr = Ge.CartFattElettrPassive(DbDitta.DirDittaCorrente)
            Case "01"
                '
                'Cartella FattElettr ATTIVE
                CartellaDaConfr = Ge.CartFattElettrAttive(DbDitta.DirDittaCorrente)
            Case "02", "07", "09"
                CartellaDaConfr = Ge.CartCorrispettiviXml(DbDitta.DirDittaCorrente)
        End Select
        If CartellaDelFileXmlOriginale.Replace("\", "/").ToUpper <> CartellaDaConfr.Replace("\", "/").ToUpper Then
            Dim AppStr As String = ""
            'Consenti di proseguire con i files su una cartella diversa con un msg
            If NomeFileXmlOriginale <> "" Then
                AppStr = "L'importazione da una cartella diversa da " & vbNewLine & CartellaDaConfr & vbNewLine & " è possibile, ma si segnala che il file " & vbNewLine & NomeFileXmlOriginale & vbNewLine & " non verrà incluso nel dati gestiti da WinCoge"
            Else
                AppStr = "L'importazione da una cartella diversa da " & vbNewLine & CartellaDaConfr & vbNewLine & " è possibile, ma si segnala che i files xml non verranno inclusi nel dati gestiti da WinCoge"
            End If
            ' No is the default button and returns True (stop). Yes returns False. A matching
            ' folder returns False without asking.
            If MsgBox(AppStr & vbNewLine & vbNewLine & "proseguo ugualmente", MsgBoxStyle.Information + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
                RB = True
            Else
                RB = False
            End If
        End If
        '
        Return RB
    End Function

    ''' <summary>
    ''' Keeps one row per Articolo in ByteFattXml. An existing row is edited and a missing one is
    ''' added. The row stores the file name without its path and the whole file content in ByteXml2.
    ''' A failure opening the query is appended to MsgRest and ends the call. Errors while reading
    ''' or saving are not caught here: Finally disposes the recordset and the exception propagates.
    ''' </summary>
    Public Function SalvaFileXmlNelDB(ByVal Articolo As Long, ByVal Percorso_e_NomeFileXml As String, ByRef MsgRest As String, db As MdbSQL.Mdb)
        'Serve per archiviare i files xml nel db in ByteFattXml, in 2 campi che contengono:
        '1 Nome File
        '2 il contenuto del file xml (byte)
        Dim rs As MdbSQL.Recordset
        rs = New MdbSQL.Recordset
        Dim byts() As Byte
        Try
            rs.Open(db, "select * from ByteFattXml where " & Ge.Cw("articolo", "=", Articolo), False, "", Nothing, False, False, Nothing, 30)
        Catch ex As Exception
            MsgRest &= vbCrLf & vbCrLf & "Funz.SalvaFileXmlNelDB: " & ex.Message
            Exit Function
        End Try
        If rs.NoMatch Then
            rs.AddNew()
        Else
            rs.Edit()
        End If
        Try
            rs("Articolo").Value = Articolo
            rs("NomeFileXml").Value = Path.GetFileName(Percorso_e_NomeFileXml)
            ' The whole file is read into memory before being assigned to the field.
            byts = File.ReadAllBytes(Percorso_e_NomeFileXml)
            rs("ByteXml2").Value = byts
            rs.Update()
            '
        Finally
            rs.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Writes the stored bytes into the temp folder under the stored file name and returns that
    ''' path, overwriting any file already there. When no row exists, a message is shown and "" is
    ''' returned. VisualizzaXml uses this when the XML is kept in the database.
    ''' </summary>
    Public Function CaricaFileXmlDalDB(ByVal Articolo As Long, ByVal db As MdbSQL.Mdb) As String
        'Serve per caricare dal db, sennò devo sempre ritrasformare in file il campo ByteXml come da fattura elettronica
        Dim PercorsoNomeFileXml As String
        PercorsoNomeFileXml = ""
        Dim rs As MdbSQL.Recordset
        rs = New MdbSQL.Recordset
        rs.Open(db, "select * from ByteFattXml where " & Ge.Cw("articolo", "=", Articolo), False, "", Nothing, False, False, Nothing, 30)
        If rs.NoMatch = False Then
            Dim wDati As Object
            wDati = rs("ByteXml2").Value
            ' Path.GetTempPath returns a path that already ends with a separator, so the name is
            ' joined directly.
            PercorsoNomeFileXml = Path.GetTempPath + rs("NomeFileXml").Value
            File.WriteAllBytes(PercorsoNomeFileXml, wDati)
        Else
            MsgBox("Funz.CaricaFileXmlDalDB: nella tabella ByteFattXml non trovo l'articolo " & Articolo.ToString)
        End If
        rs.Dispose()
        Return PercorsoNomeFileXml
    End Function
    ''' <summary>
    ''' Works out the file's full path from the register type and the calling form. It may replace
    ''' that path with a temp copy taken from the database, then opens the viewer on the matching
    ''' form. An empty file name does nothing.
    ''' </summary>
    Public Sub VisualizzaXml(ByVal NomeFormDiProvenienza As String, ByVal Articolo As Long, ByVal NomeFileXml As String, ByVal CfpConto As String, ByVal TipoRiva As String, ByVal ByteFattXmlNelDB As Boolean, ByVal MostroEmail As Boolean, db As MdbSQL.Mdb)
        If NomeFileXml = "" Then
            Exit Sub
        End If
        Dim NomeFileXmlCompleto As String = ""
        Dim ScrittaTitolo As String
        ' "03" uses the accounted passive folder. "01" depends on the calling form. "" uses the
        ' active folder. Any other type shows a message and leaves the path empty, so the
        ' existence check below fails with a second message unless a database copy is loaded.
        Select Case TipoRiva
            Case "03"
                'Fatture arrivate da SDI
                NomeFileXmlCompleto = Ge.CartFattElettrPassiveContabilizzate(DbDitta.DirDittaCorrente) & "\" & NomeFileXml
            Case "01"
                'Fatture emesse
                Select Case NomeFormDiProvenienza
                    Case "RegistrazioniIva"
                        NomeFileXmlCompleto = Ge.CartFattElettrAttiveContabilizzate(DbDitta.DirDittaCorrente) & "\" & NomeFileXml
                    Case "RegFatture"
                        NomeFileXmlCompleto = Ge.CartFattElettrAttive(DbDitta.DirDittaCorrente) & "\" & NomeFileXml
                    Case Else
                        MsgBox("Funz.VisualizzaXml: " & NomeFormDiProvenienza & " non previsto")
                End Select
            Case ""
                NomeFileXmlCompleto = Ge.CartFattElettrAttive(DbDitta.DirDittaCorrente) & "\" & NomeFileXml
            Case Else
                MsgBox("Funz VisualizzaXml: Registro iva di tipo " & TipoRiva & " per il quale non è previsto collegamento con fatture elettroniche")
        End Select
        'Affinchè nel titolo appaia il conto metto anche cfp e conto
        ScrittaTitolo = ""
        ' A database copy overrides the path chosen above, and the title is prefixed with "DB".
        If ByteFattXmlNelDB = True Then
            NomeFileXmlCompleto = CaricaFileXmlDalDB(Articolo, db)
            ScrittaTitolo = "DB"
        End If
        ScrittaTitolo &= CfpConto
        ''----( Verifica esistenza file )
        If Ge.EsisteFile(NomeFileXmlCompleto) = True Then
            Dim objXml As EngineXml.MAPIobjects = New EngineXml.MAPIobjects
            Dim MAPIobj As EngineXml.MAPIobjects = Nothing
            'Controllo firme
            Dim AcceSsl As Boolean
            ' Val returns 0 for an empty or non-numeric INI value, so only a non-zero number sets
            ' AcceSsl.
            If Val(Ge.ReadINIfile(db, "Varie", "OpenSSL", "")) = 0 Then
                AcceSsl = False
            Else
                AcceSsl = True
            End If

            ' An unknown calling form shows a message, and nothing is opened.
            Select Case NomeFormDiProvenienza
                Case "RegistrazioniIva"
                    ShowFileXml(RegistrazioniIva, NomeFileXmlCompleto, ScrittaTitolo, "", AcceSsl, "", MAPIobj, False)
                Case "RegFatture"
                    ShowFileXml(RegFatture, NomeFileXmlCompleto, ScrittaTitolo, "", AcceSsl, "", MAPIobj, False)
                Case Else
                    MsgBox("Funz.VisualizzaXml: " & NomeFormDiProvenienza & " non previsto")
            End Select

        Else
            MsgBox("Funz.VisualizzaXml: Non trovo il file " & NomeFileXmlCompleto, MsgBoxStyle.Exclamation)
        End If

    End Sub
    '
    '
    Public Sub Allegati(ByVal FattElettr As EngineXml.FatturaElettronica, ByVal zzNomeFileXmlOriginale As String)
        '
        If FattElettr Is Nothing Then Exit Sub
        ' No attachments means nothing is written and no folder is created. fatturaElettronicaBody
        ' must not be Nothing at this point.
        If FattElettr.fatturaElettronicaBody.Allegati.Count = 0 Then Exit Sub
        '
        Dim co As String
        ' The folder sits in the temp directory and is named after the XML name without its
        ' extension plus "Alle": "ABC.xml" gives "ABCAlle". CreateDirectory does nothing if the
        ' folder already exists.
        co = Path.GetTempPath
        co &= "\" & Path.GetFileNameWithoutExtension(zzNomeFileXmlOriginale)
        co &= "Alle"
        Directory.CreateDirectory(co)
        Dim Fallimento As Exception = Nothing
        ' A non-empty result from SalvaAllegati opens the folder through the system shell.
        ' Otherwise the reported exception is shown, or a zero-length notice if there is none.
        If FattElettr.fatturaElettronicaBody.SalvaAllegati(co, Fallimento).Length > 0 Then
            Utility.Util.ApriConSistema(co)
        Else
            If Fallimento IsNot Nothing Then
                MsgBox(Fallimento.Message, MsgBoxStyle.Exclamation)
            Else
                MsgBox("L'allegato ha lunghezza 0 (zero)", MsgBoxStyle.Exclamation)
            End If
        End If
    End Sub

End Module
