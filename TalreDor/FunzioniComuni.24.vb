' Builds fragments of an Italian electronic invoice (FatturaPA) XML as strings, and can also print
' a courtesy PDF copy of a document. The section builders each return nested tags as text. They do
' not stop on bad data: they append readable error blocks to the ByRef StringaErrori they share
' with the caller, so one string can collect every problem across all sections. Helper functions
' check the company settings, compute the five-character progressive code and the XML file name,
' and add optional Varie detail lines via DettaglioLinee. Lookups use the db passed in, while the
' PDF printer is opened on DbDitta.
Partial Module FunzioniComuni

    ''' <summary>
    ''' Returns False only when the document type lacks a print type or a template. Any failure
    ''' while preparing the header image shows a message and blanks the image name, so printing
    ''' still runs and the function returns True.
    ''' </summary>
    Private Function StampaDiCortesiaInPdf(RsArticoli As MdbSQL.Recordset,
                                           RsFatt As MdbSQL.Recordset,
                                           db As MdbSQL.Mdb) As Boolean

        ' All four settings come from the TIPIFATTURE row whose COD equals the invoice's TipoDoc.
        Dim TipoStampa As String = db.RicTabN("TIPIFATTURE", "TIPOSTAMPA", "COD", RsFatt.Field("TipoDoc").Value)
        Dim ModPdf As String = db.RicTabN("TIPIFATTURE", "MODELLOSTAMPA", "COD", RsFatt.Field("TipoDoc").Value)
        Dim NomeFileIntestazione As String = db.RicTabN("TIPIFATTURE", "ImmagineIntestazione", "COD", RsFatt.Field("TipoDoc").Value)
        Dim DescrizioneDocumento As String = db.RicTabN("TIPIFATTURE", "descrizione", "COD", RsFatt.Field("TipoDoc").Value)

        ' Or evaluates both tests; either one empty aborts. FatturaDiCortesia.pdf is deleted from
        ' the current directory so no earlier copy with that name is left behind; File.Delete does
        ' not throw when the file is absent.
        If TipoStampa = "" Or ModPdf = "" Then
            MsgBox("Il documento di cortesia non può essere generato in quanto nelle impostazioni del tipo documento non è inserito 'tipo stampa' e 'modello' ", MsgBoxStyle.Information)
            IO.File.Delete("FatturaDiCortesia.pdf")
            Return False
        End If

        ' Resolves the header image to a full path. When ByteFilesImmaginiNelDb is zero, the image
        ' is a file in the company directory. Otherwise its bytes come from the ByteFiles row with
        ' TipoFile 'INTE' and are written to the temp folder. An empty name means the PDF is
        ' printed without an image.
        If NomeFileIntestazione <> "" Then
            If Val(Ge.ReadINIfile(db, "Varie", "ByteFilesImmaginiNelDb", "")) = 0 Then
                NomeFileIntestazione = DbDitta.DirDittaCorrente & "\" & NomeFileIntestazione
            Else
                Dim RsByteFiles As New MdbSQL.Recordset
                ' The recordset is disposed on each of the three branches below, before the path
                ' is used.
                RsByteFiles.Open(db, "Select * from ByteFiles where TipoFile='INTE' and " & Ge.Cw("NomeFile", "=", NomeFileIntestazione), False, "", Nothing, False, False, Nothing, 30)
                If RsByteFiles.NoMatch Then
                    MsgBox("Non trovo ImmagineIntestazione=" & NomeFileIntestazione, MsgBoxStyle.Critical)
                    RsByteFiles.Dispose()
                    NomeFileIntestazione = ""
                ElseIf RsByteFiles.Field("Bytex").Value.Length = 0 Then
                    MsgBox("Bytex vuoto " & NomeFileIntestazione, MsgBoxStyle.Critical)
                    RsByteFiles.Dispose()
                    NomeFileIntestazione = ""
                Else
                    ' The bytes are read into a local array before Dispose, because the file is
                    ' written after the recordset is closed.
                    Dim Bytes As Byte() = RsByteFiles.Field("Bytex").Value
                    RsByteFiles.Dispose()
                    ' WriteAllBytes overwrites any earlier temp file with the same name. A write
                    ' failure falls back to an empty name instead of aborting the print.
                    NomeFileIntestazione = IO.Path.GetTempPath & "\" & NomeFileIntestazione
                    Try
                        IO.File.WriteAllBytes(NomeFileIntestazione, Bytes)
                    Catch ex As Exception
                        MsgBox(NomeFileIntestazione & vbCrLf & ex.Message, MsgBoxStyle.Exclamation)
                        NomeFileIntestazione = ""
                    End Try
                End If
            End If
        Else
            NomeFileIntestazione = ""
        End If

        Dim StPdf = New MpuRe2.Mpu
        ' The printer is opened on the company database DbDitta, not on db, using the type's print
        ' kind, template and description.
        StPdf.Apri(DbDitta, TipoStampa, ModPdf, False, 1, DescrizioneDocumento, 1, False, True, False, False)

        'inserisce l'immagine di intestazione
        StPdf.NuovaRiga()
        StPdf.StCampo("ImmagineIntestazione", NomeFileIntestazione, "", True)

        RegFatture.StampaDocumento_Nuovo(1, False, RsFatt, RsArticoli, StPdf)
        StPdf.FineRiga()
        StPdf.FineStampa(False, "", "", "", True)

        Return True

    End Function

    ''' <summary>
    ''' Reads Natura from codiciiva. For documents dated before Dt2, it keeps only the first two
    ''' characters, e.g. a six-character code becomes its first two letters. An empty Natura is
    ''' returned unchanged, whatever the dates.
    ''' </summary>
    Private Function SettaNatura(ByVal CodIva As String, ByVal Dt2 As Date, DtDoc As Date, ByRef StringaErrori As String, db As MdbSQL.Mdb) As String
        Dim Natura As String

        Natura = db.RicTabN("codiciiva", "Natura", "cod", CodIva)
        If Natura <> "" Then
            If DtDoc < Dt2 Then
                Natura = Natura.Substring(0, 2)
            End If
        End If

        Return Natura
    End Function

    ''' <summary>
    ''' Adds one detail line only when the value is non-empty and the type's flag is true. Varie1234
    ''' selects the column, e.g. 3 reads Varie3SuXml from TipiFatture. nLinea is incremented first,
    ''' so the new line takes the next number after those already in StringaXml.
    ''' </summary>
    Private Sub InserisceVarie(Varie1234 As Integer, ValoreVarie1234 As String, RsFattureTipoDoc As String, CodIvaXX As String, Dt2 As Date, RsArticoliDtDoc As Date, ByRef nLinea As Integer, ByRef StringaXml As String, ByRef StringaErrori As String, db As MdbSQL.Mdb)
        If ValoreVarie1234 <> "" AndAlso db.RicTabN("TipiFatture", "Varie" & Varie1234.ToString & "SuXml", "Cod", RsFattureTipoDoc) = True Then
            Dim PercIva As Decimal = db.RicTabN("codiciiva", "Perc", "cod", CodIvaXX)
            Dim Natura As String = SettaNatura(CodIvaXX, Dt2, RsArticoliDtDoc, StringaErrori, db)
            nLinea = nLinea + 1
            ' Besides the line number, value, VAT percentage and Natura, every other argument is
            ' zero, empty or a fixed date.
            StringaXml = StringaXml & DettaglioLinee(nLinea, "", "", ValoreVarie1234, 0, "", 0, "", 0, 0, "", 0, 0, "", 0, 0, 0, PercIva, Natura, "", "", "", 0, Ge.Dt010180(), "", "", 0, Ge.Dt010180(), "", "", 0, Ge.Dt010180(), "", "", 0, Ge.Dt010180(), 0)
        End If
    End Sub

    ''' <summary>
    ''' Returns an empty string when all five DatiDitta settings are filled. Otherwise it returns
    ''' one message per missing setting, each preceded by vbCrLf, so a non-empty result starts with
    ''' a line break.
    ''' </summary>
    Public Function ControlloDatiDitta(GeCls As GeneralCls.GeneralCls, db As MdbSQL.Mdb) As String
        Dim sRit As String

        sRit = ""
        If GeCls.ReadINIfile(db, "DatiDitta", "PaRagSoc", "") = "" Then
            sRit = sRit & vbCrLf & "Manca ragione sociale nei dati fattura elettronica"
        End If
        If GeCls.ReadINIfile(db, "DatiDitta", "PaIndirizzo", "") = "" Then
            sRit = sRit & vbCrLf & "Mancaindirizzoe nei dati fattura elettronica"
        End If
        If GeCls.ReadINIfile(db, "DatiDitta", "PaCap", "") = "" Then
            sRit = sRit & vbCrLf & "Manca cap nei dati fattura elettronica"
        End If
        If GeCls.ReadINIfile(db, "DatiDitta", "PaLocalita", "") = "" Then
            sRit = sRit & vbCrLf & "Manca Localita nei dati fattura elettronica"
        End If
        If GeCls.ReadINIfile(db, "DatiDitta", "PaProv", "") = "" Then
            sRit = sRit & vbCrLf & "Manca provincia nei dati fattura elettronica"
        End If

        Return sRit

    End Function


    ''' <summary>
    ''' Encodes the number and left-pads it with zeros to five characters, e.g. a three-character
    ''' code "123" gives Lunghez 2 and "00123". Codes of five or more characters are returned as
    ''' they are, because the loop does not run when Lunghez is zero or negative. CInt throws for
    ''' values outside the Integer range.
    ''' </summary>
    Public Function SettaProgressivoUnivoco(Articolo As Long) As String
        Dim ProgUnivoco As String

        ProgUnivoco = EngineXml.oXML.Encode(CInt(Articolo))
        Dim Lunghez As Integer
        Dim Paddx As String = ""

        Lunghez = 5 - ProgUnivoco.Length
        For xx = 1 To Lunghez
            Paddx = Paddx & "0"
        Next
        ProgUnivoco = Paddx & ProgUnivoco

        Return ProgUnivoco
    End Function

    ''' <summary>
    ''' A NomeFileXml already stored on the row is returned as is, so a name is kept once assigned.
    ''' Otherwise the name is built as an optional number/date prefix, then the sender id, an
    ''' underscore, the progressive code and the extension.
    ''' </summary>
    Public Function SettaNomeFileXml(ProgressivoUnivoco As String, RsFatture As MdbSQL.Recordset, RsArticoli As MdbSQL.Recordset, db As MdbSQL.Mdb) As String
        Dim NomeFileXml As String

        If RsArticoli.Field("NomeFileXml").Value = "" Then
            ' With NomenclaturaAe zero, the id is the counterpart's IDPAESE plus PIVA from
            ' anagrafiche, matched on CFP and conto. Otherwise it is "IT" plus the
            ' codfiscdatitrasm setting. An empty result then falls back to "IT" plus the
            ' counterpart's CODFISC.
            If Val(Ge.ReadINIfile(db, "RegFatture", "NomenclaturaAe", "")) = 0 Then
                NomeFileXml = db.RicTabN("anagrafiche", "IDPAESE", "CFP", RsArticoli.Field("CFP").Value, "COD", RsArticoli.Field("conto").Value) + db.RicTabN("anagrafiche", "PIVA", "CFP", RsArticoli.Field("CFP").Value, "COD", RsArticoli.Field("conto").Value)
            Else
                NomeFileXml = "IT" & Ge.ReadINIfile(db, "DatiDitta", "codfiscdatitrasm", "")
            End If
            If NomeFileXml = "" Then
                NomeFileXml = "IT" + db.RicTabN("anagrafiche", "CODFISC", "CFP", RsArticoli.Field("CFP").Value, "COD", RsArticoli.Field("conto").Value)
            End If


            Dim NumDoc As String = ""
            ' The prefix is added only when NoNumDataNelNomeFile is zero. A missing RsFatture
            ' means a self-invoice, so the prefix starts with "AutoFatt" instead of the type code.
            If Val(Ge.ReadINIfile(db, "RegFatture", "NoNumDataNelNomeFile", "")) = 0 Then
                Dim NDocumento As String = RsArticoli.Field("Ndoc").Value
                If Not IsNothing(RsFatture) Then
                    NumDoc = RsFatture.Field("TipoDoc").Value + "_" + NDocumento + "_" + Ge.DtToString(RsArticoli.Field("Dtdoc").Value) + "_"
                Else
                    NumDoc = "AutoFatt_" + NDocumento + "_" + Ge.DtToString(RsArticoli.Field("Dtdoc").Value) + "_"
                End If
                ' Slashes in the number or the date would act as path separators, so both kinds
                ' are turned into hyphens.
                NumDoc = NumDoc.Replace("/", "-")
                NumDoc = NumDoc.Replace("\", "-")
            End If

            Dim EstensioneFile As String

            EstensioneFile = ".XML"
            ' Only the value -1 selects the lowercase extension; any other value, including an
            ' empty setting, keeps ".XML".
            If Val(Ge.ReadINIfile(db, "RegFatture", "XmlMinuscolo", "")) = -1 Then
                EstensioneFile = ".xml"
            End If

            ' Example: TipoDoc "FT", Ndoc "12/A", date text D, id "IT123" and progressive "00123"
            ' give "FT_12-A_D_IT123_00123.XML".
            NomeFileXml = NumDoc + NomeFileXml + "_" + ProgressivoUnivoco + EstensioneFile
        Else
            NomeFileXml = RsArticoli.Field("NomeFileXml").Value
        End If

        Return NomeFileXml
    End Function

    ''' <summary>
    ''' Builds the transmission header. A seven-character recipient code with FPA12, or a
    ''' six-character one with FPR12, only appends an 00427 message; the XML is still built with
    ''' those values.
    ''' </summary>
    Public Function DatiTrasmissione(IdPaese As String, IdCodice As String, ProgressivoInvio As String, FormatoTrasmissione As String, CodiceDestinatario As String, Telefono As String, Email As String, PECDestinatario As String, ByRef StringaErrori As String) As String
        If CodiceDestinatario.Length = 7 And FormatoTrasmissione = "FPA12" Then
            StringaErrori = StringaErrori & vbCrLf & vbCrLf & "Dati trasmissione" & vbCrLf & "codice errore 00427: 1.1.4 <CodiceDestinatario> di 7 caratteri a fronte di 1.1.3 <FormatoTrasmissione> con valore FPA12"
        End If
        If CodiceDestinatario.Length = 6 And FormatoTrasmissione = "FPR12" Then
            StringaErrori = StringaErrori & vbCrLf & vbCrLf & "Dati trasmissione" & vbCrLf & "codice errore 00427: 1.1.4 <CodiceDestinatario> di 6 caratteri a fronte di 1.1.3 <FormatoTrasmissione> con valore FPR12"
        End If

        Dim XmlDati As String

        XmlDati = "<DatiTrasmissione>" & vbCrLf
        XmlDati = XmlDati & "<IdTrasmittente>" & vbCrLf
        XmlDati = XmlDati + X_X(IdPaese, "IdPaese", 0, True)
        XmlDati = XmlDati + X_X(IdCodice, "IdCodice", 0, True)
        XmlDati = XmlDati & "</IdTrasmittente>" & vbCrLf
        XmlDati = XmlDati + X_X(ProgressivoInvio, "ProgressivoInvio", 0, True)
        XmlDati = XmlDati + X_X(FormatoTrasmissione, "FormatoTrasmissione", 0, True)
        XmlDati = XmlDati + X_X(CodiceDestinatario, "CodiceDestinatario", 0, True)
        ' The contacts block is written when either telephone or email is non-empty, and both
        ' calls inside it are always made.
        If Email & Telefono <> "" Then
            XmlDati = XmlDati & "<ContattiTrasmittente>" & vbCrLf
            XmlDati = XmlDati + X_X(Telefono, "Telefono", 0, False)
            XmlDati = XmlDati + X_X(Email, "Email", 0, False)
            XmlDati = XmlDati & "</ContattiTrasmittente>" & vbCrLf
        End If
        XmlDati = XmlDati + X_X(PECDestinatario, "PECDestinatario", 0, False)
        XmlDati = XmlDati & "</DatiTrasmissione>" & vbCrLf

        Return XmlDati
    End Function

    ''' <summary>
    ''' Builds the seller section and appends a message for the RF03 regime and for a missing
    ''' address, postcode or locality. For a foreign seller (IdPaese not "IT"), the postcode must be
    ''' exactly "00000". The province is required only when IdPaese is "IT".
    ''' </summary>
    Public Function CedentePrestatore(IdPaese As String, IdCodice As String, CodiceFiscale As String, Denominazione As String, RegimeFiscale As String, Indirizzo As String, CAP As String, Comune As String, Provincia As String, Nazione As String, Ufficio As String, NumeroREA As String, StatoLiquidazione As String, CapitaleSociale As Decimal, SocioUnico As String, RiferimentoAmministrazione As String, Telefono As String, Email As String, ByRef StringaErrori As String) As String
        Dim XmlDati As String

        If RegimeFiscale = "RF03" Then
            StringaErrori = StringaErrori & vbCrLf & vbCrLf & "Dati del Cedente/Prestatore" & vbCrLf & "codice errore 00459: Valore RF03 non ammesso per il campo 1.2.1.8 <RegimeFiscale>"
        End If

        If Indirizzo = "" Then
            StringaErrori = StringaErrori & vbCrLf & vbCrLf & "Dati del Cedente/Prestatore" & vbCrLf & "manca indirizzo"
        End If

        If CAP = "" Then
            StringaErrori = StringaErrori & vbCrLf & vbCrLf & "Dati del Cedente/Prestatore" & vbCrLf & "manca codice postale"
        End If
        ' An empty CAP on a foreign seller produces both the missing-postcode message and this
        ' one.
        If IdPaese <> "IT" AndAlso CAP <> "00000" Then
            StringaErrori = StringaErrori & vbCrLf & vbCrLf & "Dati del Cedente/Prestatore estero" & vbCrLf & "manca codice postale 00000"
        End If

        If Comune = "" Then
            StringaErrori = StringaErrori & vbCrLf & vbCrLf & "Dati del Cedente/Prestatore" & vbCrLf & "manca località"
        End If
        If IdPaese = "IT" AndAlso Provincia = "" Then
            StringaErrori = StringaErrori & vbCrLf & vbCrLf & "Dati del Cedente/Prestatore" & vbCrLf & "manca provincia"
        End If

        XmlDati = "<CedentePrestatore>" & vbCrLf
        XmlDati = XmlDati & "<DatiAnagrafici>" & vbCrLf
        XmlDati = XmlDati & "<IdFiscaleIVA>" & vbCrLf
        XmlDati = XmlDati + X_X(IdPaese, "IdPaese", 0, True)
        XmlDati = XmlDati + X_X(IdCodice, "IdCodice", 0, True)
        XmlDati = XmlDati & "</IdFiscaleIVA>" & vbCrLf
        XmlDati = XmlDati + X_X(CodiceFiscale, "CodiceFiscale", 0, False)
        XmlDati = XmlDati & "<Anagrafica>" & vbCrLf
        XmlDati = XmlDati + X_X(Denominazione, "Denominazione", 0, True)
        XmlDati = XmlDati & "</Anagrafica>" & vbCrLf
        XmlDati = XmlDati + X_X(RegimeFiscale, "RegimeFiscale", 0, True)
        XmlDati = XmlDati & "</DatiAnagrafici>" & vbCrLf
        ' Sede is omitted only when address, CAP, locality and country are all empty; the province
        ' alone does not make it appear.
        If Indirizzo & CAP & Comune & Nazione <> "" Then
            XmlDati = XmlDati & "<Sede>" & vbCrLf
            XmlDati = XmlDati + X_X(Indirizzo, "Indirizzo", 0, True)
            XmlDati = XmlDati + X_X(CAP, "CAP", 0, True)
            XmlDati = XmlDati + X_X(Comune, "Comune", 0, True)
            XmlDati = XmlDati + X_X(Provincia, "Provincia", 0, True)
            XmlDati = XmlDati + X_X(Nazione, "Nazione", 0, True)
            XmlDati = XmlDati & "</Sede>" & vbCrLf
        End If
        ' IscrizioneREA is written as soon as any of the five fields is set, e.g. a non-zero
        ' CapitaleSociale alone is enough.
        If Ufficio = "" And NumeroREA = "" And StatoLiquidazione = "" And CapitaleSociale = 0 And SocioUnico = "" Then
            ' Non ho dati da mettere
        Else
            XmlDati = XmlDati & "<IscrizioneREA>" & vbCrLf
            XmlDati = XmlDati + X_X(Ufficio, "Ufficio", 0, False)
            XmlDati = XmlDati + X_X(NumeroREA, "NumeroREA", 0, False)
            XmlDati = XmlDati + X_X(CapitaleSociale, "CapitaleSociale", 2, False)
            XmlDati = XmlDati + X_X(SocioUnico, "SocioUnico", 0, False)
            XmlDati = XmlDati + X_X(StatoLiquidazione, "StatoLiquidazione", 0, False)
            XmlDati = XmlDati & "</IscrizioneREA>" & vbCrLf
        End If
        If Email & Telefono <> "" Then
            XmlDati = XmlDati & "<Contatti>" & vbCrLf
            XmlDati = XmlDati + X_X(Telefono, "Telefono", 0, False)
            XmlDati = XmlDati + X_X(Email, "Email", 0, False)
            XmlDati = XmlDati & "</Contatti>" & vbCrLf
        End If
        ' Unlike the blocks above, this tag is passed on its own, outside any wrapper.
        XmlDati = XmlDati + X_X(RiferimentoAmministrazione, "RiferimentoAmministrazione", 0, False)
        XmlDati = XmlDati & "</CedentePrestatore>" & vbCrLf & vbCrLf

        Return XmlDati
    End Function

    ''' <summary>
    ''' Builds the buyer section. Message 00417 is added only when IdPaese, IdCodice and
    ''' CodiceFiscale are all empty. The address fields are checked the same way as for the seller,
    ''' but a foreign buyer has no postcode rule.
    ''' </summary>
    Public Function CessionarioCommittente(IdPaese As String, IdCodice As String, CodiceFiscale As String, Denominazione As String, Indirizzo As String, CAP As String, Comune As String, Provincia As String, Nazione As String, ByRef StringaErrori As String) As String
        Dim XmlDati As String

        If IdPaese & IdCodice & CodiceFiscale = "" Then
            StringaErrori = StringaErrori & vbCrLf & vbCrLf & "Dati del Cessionario/Committente" & vbCrLf & "Codice 00417 1.4.1.1 <IdFiscaleIVA> e 1.4.1.2 <CodiceFiscale> non valorizzati: almeno uno dei due deve essere valorizzato"
        End If

        If Indirizzo = "" Then
            StringaErrori = StringaErrori & vbCrLf & vbCrLf & "Dati del cliente (Cessionario/Committente)" & vbCrLf & "manca indirizzo"
        End If

        If CAP = "" Then
            StringaErrori = StringaErrori & vbCrLf & vbCrLf & "Dati del cliente (Cessionario/Committente)" & vbCrLf & "manca codice postale"
        End If

        If Comune = "" Then
            StringaErrori = StringaErrori & vbCrLf & vbCrLf & "Dati del cliente (Cessionario/Committente)" & vbCrLf & "manca località"
        End If

        If IdPaese = "IT" And Provincia = "" Then
            StringaErrori = StringaErrori & vbCrLf & vbCrLf & "Dati del cliente (Cessionario/Committente)" & vbCrLf & "manca provincia"
        End If

        XmlDati = "<CessionarioCommittente>" & vbCrLf
        ' DatiAnagrafici is left out when both the tax code and the name are empty. Sede is
        ' written in every case, even with empty fields.
        If CodiceFiscale = "" And Denominazione = "" Then
            ' Non ho dati da mettere
        Else
            XmlDati = XmlDati & "<DatiAnagrafici>" & vbCrLf
            ' IdFiscaleIVA appears when either the country or the code is set, so a country alone
            ' still opens the block.
            If IdPaese & IdCodice <> "" Then
                XmlDati = XmlDati & "<IdFiscaleIVA>" & vbCrLf
                XmlDati = XmlDati + X_X(IdPaese, "IdPaese", 0, False)
                XmlDati = XmlDati + X_X(IdCodice, "IdCodice", 0, False)
                XmlDati = XmlDati & "</IdFiscaleIVA>" & vbCrLf
            End If
            XmlDati = XmlDati + X_X(CodiceFiscale, "CodiceFiscale", 0, False)
            XmlDati = XmlDati & "<Anagrafica>" & vbCrLf
            XmlDati = XmlDati + X_X(Denominazione, "Denominazione", 0, True)
            XmlDati = XmlDati & "</Anagrafica>" & vbCrLf
            XmlDati = XmlDati & "</DatiAnagrafici>" & vbCrLf
        End If
        XmlDati = XmlDati & "<Sede>" & vbCrLf
        XmlDati = XmlDati + X_X(Indirizzo, "Indirizzo", 0, True)
        XmlDati = XmlDati + X_X(CAP, "CAP", 0, True)
        XmlDati = XmlDati + X_X(Comune, "Comune", 0, True)
        XmlDati = XmlDati + X_X(Provincia, "Provincia", 0, True)
        XmlDati = XmlDati + X_X(Nazione, "Nazione", 0, True)
        XmlDati = XmlDati & "</Sede>" & vbCrLf
        XmlDati = XmlDati & "</CessionarioCommittente>" & vbCrLf

        Return XmlDati
    End Function

    ''' <summary>
    ''' Returns an empty string when all four third-party fields are empty. In that case
    ''' SoggettoEmittente is not written either, even if it is set.
    ''' </summary>
    Public Function TerzoIntermediarioOSoggettoEmittente(IdPaeseTerzo As String, IdCodiceTerzo As String, CodiceFiscaleTerzo As String, DenominazioneTerzo As String, SoggettoEmittente As String, ByRef StringaErrori As String) As String
        Dim XmlDati As String = String.Empty

        If IdPaeseTerzo & IdCodiceTerzo & CodiceFiscaleTerzo & DenominazioneTerzo = "" Then
            ' Non ho dati da mettere
            Return XmlDati
        End If

        XmlDati = "<TerzoIntermediarioOSoggettoEmittente>" & vbCrLf
        ' When only the country and VAT code are set, the wrapper is written without
        ' DatiAnagrafici, and the VAT id is dropped.
        If CodiceFiscaleTerzo = "" And DenominazioneTerzo = "" Then
            ' Non ho dati da mettere
        Else
            XmlDati = XmlDati & "<DatiAnagrafici>" & vbCrLf
            If IdPaeseTerzo & IdCodiceTerzo <> "" Then
                XmlDati = XmlDati & "<IdFiscaleIVA>" & vbCrLf
                XmlDati = XmlDati + X_X(IdPaeseTerzo, "IdPaese", 0, False)
                XmlDati = XmlDati + X_X(IdCodiceTerzo, "IdCodice", 0, False)
                XmlDati = XmlDati & "</IdFiscaleIVA>" & vbCrLf
            End If
            XmlDati = XmlDati + X_X(CodiceFiscaleTerzo, "CodiceFiscale", 0, False)
            XmlDati = XmlDati & "<Anagrafica>" & vbCrLf
            XmlDati = XmlDati + X_X(DenominazioneTerzo, "Denominazione", 0, True)
            XmlDati = XmlDati & "</Anagrafica>" & vbCrLf
            XmlDati = XmlDati & "</DatiAnagrafici>" & vbCrLf
        End If
        XmlDati = XmlDati & "</TerzoIntermediarioOSoggettoEmittente>" & vbCrLf

        ' SoggettoEmittente is appended after the closing tag, as a sibling of the third-party
        ' block.
        XmlDati = XmlDati + X_X(SoggettoEmittente, "SoggettoEmittente", 0, False)
        Return XmlDati
    End Function

End Module
