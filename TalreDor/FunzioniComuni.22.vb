' Builds the header part of an Italian electronic invoice as XML text, and splits a combined
' IBAN/BIC field. Both header builders take the invoice row from RsArticoli and look up the
' customer/supplier record in anagrafiche by CFP and conto. They read the company's own data from
' the DatiTrasmissione section through Ge.ReadINIfile. For TD16–TD21, TD28 and TD29 the roles
' swap: the customer record fills the cedente/prestatore and the company fills the
' cessionario/committente. The XML comes from DatiTrasmissione, CedentePrestatore,
' CessionarioCommittente and TerzoIntermediarioOSoggettoEmittente, called in that order, and each
' receives the same ByRef StringaErrori. Validation problems are appended to it as text rather
' than ending the build.
Imports System.Data.OleDb
Imports System.Net.Mail
Imports System.Text
Imports GeneralCls

Partial Module FunzioniComuni

#Region "Fatturazione Elettronica per l'Italia"

    ''' <summary>
    ''' Splits a field holding an IBAN, optionally followed by one space and a BIC. The three ByRef
    ''' outputs are reset first, so the caller sees empty values for anything not found. Only the
    ''' BIC length is checked; the IBAN is taken as it is, and an empty Errore means success.
    ''' </summary>
    Public Sub EstraiIbanBic(ByVal Valore As String, ByRef IBAN As String, ByRef BIC As String, ByRef Errore As String)
        IBAN = ""
        BIC = ""
        Errore = ""
        ' Splitting on a single space keeps empty entries, so two spaces in a row produce three
        ' parts and fall into the error case. Trim removes outer spaces first. An empty input
        ' gives one empty part, so IBAN stays empty with no error. A Nothing Valore throws on
        ' Trim.
        Dim ArrSplit() As String = Valore.Trim.Split(New Char() {" "c})
        Select Case ArrSplit.Length
            Case 1
                'ho trovato solo l'iban....(il Bic è opzionale)
                IBAN = ArrSplit(0)
            ' Example: two tokens whose second has 11 characters set IBAN and BIC with no error.
            ' With a 7-character second token, both outputs are still set but Errore is filled as
            ' well.
            Case 2
                'ho trovato l'iban e il BIC
                IBAN = ArrSplit(0)
                BIC = ArrSplit(1)
                If BIC.Length < 8 Or BIC.Length > 11 Then
                    Errore = "Il codice BIC deve avere lunghezza compresa tra 8 ed 11 caratteri"
                End If
            Case Else
                'spazio non concesso: errore segnalazione
                Errore = "Nel codice IBAN non devono essere presenti spazi (un solo spazio è accettato per separare IBAN e BIC)"
        End Select
    End Sub
    ''' <summary>
    ''' Writes the XML declaration, the opening FatturaElettronica root and the whole
    ''' FatturaElettronicaHeader for one invoice into StringaXml and also returns it. StringaXml is
    ''' overwritten, not appended to. StringaErrori is only ever appended to, so messages already in
    ''' it are kept.
    ''' </summary>
    Public Function CreaFatturaElettronicaHeaderNonUtilizzata(ByVal ByteFattXmlNelDB As Boolean, ByVal RsFatture As MdbSQL.Recordset, ByVal RsArticoli As MdbSQL.Recordset, ByRef StringaXml As String, ByVal DecQ As Integer, ByVal RivaSplitPayment As Boolean, ByVal db As MdbSQL.Mdb, ByRef StringaErrori As String) As String
        Dim RsFattureXml As New MdbSQL.Recordset
        Dim RsArtFattureXml As New MdbSQL.Recordset
        ' TipoDoc, taken from the Quadro field (for example TD01), drives the role swap below and
        ' the 00471, 00472 and 00475 checks.
        Dim TipoDoc As String = RsArticoli("Quadro").Value
        Dim RsClie As New MdbSQL.Recordset
        ' The customer/supplier record must match on both CFP and the invoice's conto; every later
        ' RsClie read comes from this row.
        RsClie.Open(db, "Select * from anagrafiche where " & Ge.Cw("CFP", RsArticoli("CFP").Value) & " and " & Ge.Cw("COD", RsArticoli("conto").Value), False, "", Nothing, False, False, Nothing, 30)
        ' The invoice number is passed to DatiTrasmissione as the transmission progressive at its
        ' full length; the second builder cuts it to 10 characters.
        Dim NumFat As String = RsArticoli("articolo").Value.ToString()
        Dim RuoloCommittenteCessionario As String = "S"
        '------------------------------------------------
        Dim IdPaeseTrasmittente As String = "IT"
        ' The transmitter code prefers the codfiscdatitrasm setting and falls back to the
        ' company's codfisc when that setting is empty.
        Dim IdCodoceTrasmittente As String = Ge.ReadINIfile(DB, "DatiDitta", "codfiscdatitrasm", "")
        If IdCodoceTrasmittente = "" Then
            IdCodoceTrasmittente = Ge.ReadINIfile(DB, "DatiDitta", "codfisc", "")
        End If

        Dim CodDestinatario As String = RsClie("CodDestFatXml").Value
        Dim ContattoTrasmittente As String = ""
        Dim eMailTrasmittente As String = ""
        Dim PecDestinatario As String = RsClie("PecFatXml").Value
        ' FPR12 is the default; FPA12 is chosen only when the record's PA flag is True. The same
        ' code becomes the versione attribute of the root element.
        Dim FormatoTrasm As String = "FPR12"
        If RsClie("PA").Value = True Then
            FormatoTrasm = "FPA12"
        End If
        ' Both checks only record a message, and the header is still built with the empty values.
        ' Example: empty code and empty PEC add the first message. Empty code with a PEC filled
        ' adds the second. A filled code adds neither.
        If CodDestinatario = "" And PecDestinatario = "" Then
            StringaErrori &= vbCrLf & vbCrLf & "Dati trasmissione" & vbCrLf & "errore   in anagrafica cliente/fornitore manca il codice destinatario oppure indirizzo pec "
        End If
        If CodDestinatario = "" And PecDestinatario <> "" Then
            StringaErrori &= vbCrLf & vbCrLf & "Dati trasmissione" & vbCrLf & "errore in anagrafica cliente/fornitore  quando è valorizzato l'indirizzo pec il codice destinatario deve essere 0000000 o 999999 "
        End If

        '---------------------------------------------------------------------------------------------
        StringaXml = "<?xml version=""1.0"" encoding=""UTF-8""?>" & vbCrLf
        StringaXml &= "<p:FatturaElettronica versione=""" & FormatoTrasm & """ "
        StringaXml &= " xmlns:ds=""http://www.w3.org/2000/09/xmldsig#"" xmlns:p=""http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2"" xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xsi:schemaLocation=""http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2 fatturaordinaria_v1.2.xsd"">" & vbCrLf
        StringaXml &= "<FatturaElettronicaHeader>" & vbCrLf
        ' DatiTrasmissione gets StringaErrori ByRef, so it can add its own messages before the
        ' cedente data is assembled.
        StringaXml &= DatiTrasmissione(IdPaeseTrasmittente, IdCodoceTrasmittente, NumFat, FormatoTrasm, CodDestinatario, ContattoTrasmittente, eMailTrasmittente, PecDestinatario, StringaErrori)
        '----------------------------------------------------------------------------------------------------


        Dim IdTrasmittenteIdPaese As String = ""
        Dim IdTrasmittenteIdCod As String = ""
        Dim CodFiscTrasmittente As String = ""
        Dim DenominazioneTrasmittente As String = ""
        Dim RegimeFiscTrasmittente As String = ""
        Dim IndirizzoTrasmittente As String = ""
        Dim CapTrasmittente As String = ""
        Dim LocalTrasmittente As String = ""
        Dim ProvTrasmittente As String = ""
        Dim IdPaeseSede As String = ""
        Dim StatoLiquidaz As String = ""
        Dim NumeroREA As String = ""
        Dim NumeroREASede As String = ""
        Dim CapSociale As Decimal = 0
        Dim SocioUnico As String = ""



        Dim CodCommFornitore As String = ""
        Dim IdPaeseCessionario As String = ""
        Dim IdCodiceCessionario As String = ""
        Dim CodFiscCessionario As String = ""
        Dim RagSocCessionario As String = ""
        Dim IndirizzoCessionario As String = ""
        Dim CapCessionario As String = ""
        Dim LocalCessionario As String = ""
        Dim ProvCessionario As String = ""
        Dim SedeDitNazioneCliente As String = ""
        Dim TelMittente As String = ""
        Dim EmailMittente As String = ""

        '--------------------------------------------------------------------------------
        '--se la fattura TD16,17,18,19,20  idventtrasmittente viene dall'anagrafica mentre la sede viene dall'archivio ditta
        If Not (TipoDoc = "TD16" Or TipoDoc = "TD17" Or TipoDoc = "TD18" Or TipoDoc = "TD19" Or TipoDoc = "TD20" Or TipoDoc = "TD21" Or TipoDoc = "TD28" Or TipoDoc = "TD29") Then
            IdTrasmittenteIdPaese = "IT"
            IdTrasmittenteIdCod = Ge.ReadINIfile(DB, "DatiDitta", "piva", "")
            CodFiscTrasmittente = Ge.ReadINIfile(DB, "DatiDitta", "codfisc", "")
            DenominazioneTrasmittente = Ge.ReadINIfile(DB, "DatiDitta", "PaRagSoc", "")
            RegimeFiscTrasmittente = Ge.ReadINIfile(DB, "DatiDitta", "RegimeFiscale", "")
            ' An unset RegimeFiscale setting defaults to RF01.
            If RegimeFiscTrasmittente = "" Then RegimeFiscTrasmittente = "RF01"
            IndirizzoTrasmittente = Ge.ReadINIfile(DB, "DatiDitta", "PaIndirizzo", "")
            CapTrasmittente = Ge.ReadINIfile(DB, "DatiDitta", "PaCap", "")
            LocalTrasmittente = Ge.ReadINIfile(DB, "DatiDitta", "PaLocalita", "")
            ProvTrasmittente = Ge.ReadINIfile(DB, "DatiDitta", "PaProv", "")
            '-------------------------------------------------
            '-- dati sede: nazione uffico che ha eseguito l'operazione
            IdPaeseSede = "IT"
            ' IscrizRea holds the office code in its first two characters and the REA number after
            ' them. Example: "AB12345" gives NumeroREA "AB" and NumeroREASede "12345"; an empty
            ' setting gives two empty strings.
            NumeroREA = Mid(Ge.ReadINIfile(DB, "DatiDitta", "IscrizRea", ""), 1, 2)
            NumeroREASede = Mid(Ge.ReadINIfile(DB, "DatiDitta", "IscrizRea", ""), 3, 100)

            ' With REA data present, StatoLiquidaz is always LN or LS. Without it, StatoLiquidaz
            ' stays empty unless the company is flagged in liquidation. Val of an empty or
            ' non-numeric flag is 0, which counts as not in liquidation.
            If NumeroREA & NumeroREASede <> "" Then
                If Val(Ge.ReadINIfile(DB, "DatiDitta", "DittaInLiquidazione", "")) = 0 Then
                    StatoLiquidaz = "LN"
                Else
                    StatoLiquidaz = "LS"
                End If
            Else
                If Val(Ge.ReadINIfile(DB, "DatiDitta", "DittaInLiquidazione", "")) = 0 Then
                    StatoLiquidaz = ""
                Else
                    StatoLiquidaz = "LS"
                End If
            End If
            ' Val reads only leading numeric characters, with a period as decimal separator. So
            ' "1500,50" gives 1500, and an empty setting gives 0.
            CapSociale = Val(Ge.ReadINIfile(DB, "DatiDitta", "CapitaleSociale", ""))
            SocioUnico = Ge.ReadINIfile(DB, "DatiDitta", "SocioUnico", "")
            '-------------
            '-- cliente
            CodCommFornitore = RsClie("CodForn").Value
            IdPaeseCessionario = RsClie("IdPaese").Value
            IdCodiceCessionario = RsClie("Piva").Value
            CodFiscCessionario = RsClie("CodFisc").Value
            ' The name is RagSoc1 and RagSoc2 joined by a space, so an empty RagSoc2 leaves a
            ' trailing space in the output.
            RagSocCessionario = RsClie("RagSoc1").Value + " " + RsClie("RagSoc2").Value
            IndirizzoCessionario = RsClie("Indirizzo").Value
            CapCessionario = RsClie("Cap").Value
            LocalCessionario = RsClie("Localita").Value
            ProvCessionario = RsClie("Prov").Value
            '-----------------------
            SedeDitNazioneCliente = "IT"
            ' The preset IT is replaced by the record's IdPaese and is restored only when that
            ' field is empty.
            SedeDitNazioneCliente = RsClie("IdPaese").Value
            If SedeDitNazioneCliente = "" Then SedeDitNazioneCliente = "IT"
            TelMittente = Ge.ReadINIfile(DB, "DatiDitta", "TelMittente", "")
            EmailMittente = Ge.ReadINIfile(DB, "DatiDitta", "EmailMittente", "")
        Else
            '------------------------------------------------------------------------------------
            '-- se la fattura TD16,17,18,19,20 cedente è il cliente, cessionario è la ditta
            IdTrasmittenteIdPaese = RsClie("IdPaese").Value
            IdTrasmittenteIdCod = RsClie("Piva").Value
            CodFiscTrasmittente = RsClie("CodFisc").Value
            DenominazioneTrasmittente = RsClie("RagSoc1").Value + " " + RsClie("RagSoc2").Value
            RegimeFiscTrasmittente = "RF01"
            IndirizzoTrasmittente = RsClie("Indirizzo").Value
            CapTrasmittente = RsClie("Cap").Value
            LocalTrasmittente = RsClie("Localita").Value
            ProvTrasmittente = RsClie("Prov").Value
            '-------------------------------------------------------------------------------------
            '-- trovo  nazione uffico che ha eseguito l'operazionr
            IdPaeseSede = "IT"
            ' The office country follows the customer's IdPaese, with IT when it is empty.
            IdPaeseSede = RsClie("IdPaese").Value
            If IdPaeseSede = "" Then IdPaeseSede = "IT"
            '----------
            '-- dati cessionario(se TD16,17,18,19,20 cessionario è la ditta)
            IdPaeseCessionario = "IT"
            IdCodiceCessionario = Ge.ReadINIfile(DB, "DatiDitta", "piva", "")
            CodFiscCessionario = Ge.ReadINIfile(DB, "DatiDitta", "codfisc", "")
            RagSocCessionario = Ge.ReadINIfile(DB, "DatiDitta", "PaRagSoc", "")
            IndirizzoCessionario = Ge.ReadINIfile(DB, "DatiDitta", "PaIndirizzo", "")
            CapCessionario = Ge.ReadINIfile(DB, "DatiDitta", "PaCap", "")
            LocalCessionario = Ge.ReadINIfile(DB, "DatiDitta", "PaLocalita", "")
            ProvCessionario = Ge.ReadINIfile(DB, "DatiDitta", "PaProv", "")
            SedeDitNazioneCliente = "IT"
        End If
        '-------------------------------------------------------
        StringaXml &= CedentePrestatore(IdTrasmittenteIdPaese, IdTrasmittenteIdCod, CodFiscTrasmittente, DenominazioneTrasmittente, RegimeFiscTrasmittente, IndirizzoTrasmittente, CapTrasmittente, LocalTrasmittente, ProvTrasmittente,
                                        IdPaeseSede, NumeroREA, NumeroREASede, StatoLiquidaz, CapSociale, SocioUnico, CodCommFornitore, TelMittente, EmailMittente, StringaErrori)
        '---------------------------------------------
        RsClie.Dispose()
        StringaXml &= CessionarioCommittente(IdPaeseCessionario, IdCodiceCessionario, CodFiscCessionario, RagSocCessionario, IndirizzoCessionario, CapCessionario, LocalCessionario, ProvCessionario, SedeDitNazioneCliente, StringaErrori)
        '-------------------------------
        'se TD16 IdLoc del cedente deve essere diversa dall IdLoc del cessionario committente   
        '-----------------------------
        If TipoDoc = "TD01" Or TipoDoc = "TD02" Or TipoDoc = "TD03" Or TipoDoc = "TD06" Or TipoDoc = "TD16" Or TipoDoc = "TD17" Or
           TipoDoc = "TD18" Or TipoDoc = "TD19" Or TipoDoc = "TD20" Or TipoDoc = "TD24" Or TipoDoc = "TD25" Or TipoDoc = "TD28" Or TipoDoc = "TD29" Then
            ' 00471: cedente and cessionario must differ. Country and VAT code are compared as one
            ' joined string, so IT plus the same VAT code on both sides triggers it.
            If (IdTrasmittenteIdPaese & IdTrasmittenteIdCod = IdPaeseCessionario & IdCodiceCessionario) Then
                StringaErrori &= vbCrLf & vbCrLf & "codice errore 00471: per TipoDocumento=" & TipoDoc & " il cedente/prestatore non può essere uguale al cessionario/committente"
            End If
            ' 00471/bis is skipped only when both codici fiscali are empty. If just one is empty,
            ' the equality test fails and nothing is added.
            If (CodFiscTrasmittente & CodFiscCessionario <> "") Then
                If (CodFiscTrasmittente = CodFiscCessionario) Then
                    StringaErrori &= vbCrLf & vbCrLf & "codice errore 00471/bis: per TipoDocumento=" & TipoDoc & " il cedente/prestatore non può essere uguale al cessionario/committente"
                End If
            End If
        End If
        '-----------------------------
        If TipoDoc = "TD21" Or TipoDoc = "TD27" Then
            ' 00472 requires cedente and cessionario to be the same subject for TD21 and TD27. It
            ' is checked only when the cessionario has both a country and a VAT code. TD21 arrives
            ' here through the swapped branch and TD27 through the normal one.
            If (IdPaeseCessionario <> "" And IdCodiceCessionario <> "") Then
                '--se TD21-27 e cessionsrioè diverso da vuoto un controllo se idcedente è diverso da idcessinario allora le distinte IdTrasmittente vanno ignorati
                If (IdTrasmittenteIdPaese & IdTrasmittenteIdCod) <> (IdPaeseCessionario & IdCodiceCessionario) Then
                    StringaErrori &= vbCrLf & vbCrLf & "codice errore 00472: per TipoDocumento=" & TipoDoc & " il cedente/prestatore deve essere uguale al cessionario/committente"
                End If
            End If
        End If
        '-----------------------------
        '--- TERZI
        If TipoDoc = "TD16" Or TipoDoc = "TD17" Or TipoDoc = "TD18" Or TipoDoc = "TD19" Or TipoDoc = "TD20" Or
                TipoDoc = "TD22" Or TipoDoc = "TD23" Or TipoDoc = "TD28" Or TipoDoc = "TD29" Then
            ' 00475: these types need a cessionario VAT code. For TD16–TD20, TD28 and TD29 that is
            ' the company's piva; for TD22 and TD23 it is the customer's.
            If (IdCodiceCessionario = "") Then
                StringaErrori &= vbCrLf & vbCrLf & "codice errore 00475: per TipoDocumento=" & TipoDoc & " deve essere presente l'elemento 1.4.1.1 <IdFiscaleIVA> del cessionario/committente"
            End If
        End If
        Dim TerzoIntermediarioOSoggettoEmittenteIdPaese As String = String.Empty
        Dim TerzoIntermediarioOSoggettoEmittenteIdcod As String = Ge.ReadINIfile(DB, "DatiDitta", "PivaTerzo", "")
        ' The third party's country is set to IT only when PivaTerzo is configured, so an unset
        ' third party passes an empty country and code.
        If TerzoIntermediarioOSoggettoEmittenteIdcod <> "" Then
            TerzoIntermediarioOSoggettoEmittenteIdPaese = "IT"
        End If
        Dim TerzoIntermediarioOSoggettoEmittenteCodFisc As String = Ge.ReadINIfile(DB, "DatiDitta", "CodFiscTerzo", "")
        Dim TerzoIntermediarioOSoggettoEmittenteDenominaz As String = Ge.ReadINIfile(DB, "DatiDitta", "DenominazioneTerzo", "")
        Dim TerzoIntermediarioOSoggettoEmittenteSoggettoEmittente As String = Ge.ReadINIfile(DB, "DatiDitta", "SoggettoEmittente", "")
        StringaXml &= TerzoIntermediarioOSoggettoEmittente(TerzoIntermediarioOSoggettoEmittenteIdPaese, TerzoIntermediarioOSoggettoEmittenteIdcod, TerzoIntermediarioOSoggettoEmittenteCodFisc, TerzoIntermediarioOSoggettoEmittenteDenominaz,
                                 TerzoIntermediarioOSoggettoEmittenteSoggettoEmittente, StringaErrori)
        ' The root element opened above is not closed here; the text ends after the header and is
        ' only the leading part of a full invoice document.
        StringaXml &= "</FatturaElettronicaHeader>" & vbCrLf & vbCrLf

        Return StringaXml

    End Function
    ''' <summary>
    ''' Builds the same header as CreaFatturaElettronicaHeaderNonUtilizzata, but with a
    ''' StringBuilder and with all company settings read up front. Every recordset value goes
    ''' through ToString, so a DBNull field becomes an empty string before the IsNullOrEmpty checks.
    ''' StringaXml is overwritten with the result, which is also returned.
    ''' </summary>
    Public Function CreaFatturaElettronicaHeaderNuovoNonUtilizzata(ByVal ByteFattXmlNelDB As Boolean, ByVal RsFatture As MdbSQL.Recordset, ByVal RsArticoli As MdbSQL.Recordset, ByRef StringaXml As String, ByVal DecQ As Integer, ByVal RivaSplitPayment As Boolean, ByVal db As MdbSQL.Mdb, ByRef StringaErrori As String) As String
        Dim sb As New System.Text.StringBuilder()
        Dim CFP As String = RsArticoli("CFP").Value.ToString()
        Dim CodCliente As String = RsArticoli("conto").Value.ToString()
        Dim NumeroFattura As String = RsArticoli("articolo").Value.ToString()
        ' Prendiamo il tipo documento dal campo Quadro
        Dim TipoDoc As String = RsArticoli("Quadro").Value.ToString()

        ' --- Recupero recordset cliente ---
        Dim RsClie As New MdbSQL.Recordset
        RsClie.Open(db, "Select * from anagrafiche where " & Ge.Cw("CFP", CFP) & " and " & Ge.Cw("COD", CodCliente), False, "", Nothing, False, False, Nothing, 30)

        ' --- Dati ditta ---
        Dim piva As String = Ge.ReadINIfile(db, "DatiDitta", "piva", "")
        Dim codfisc As String = Ge.ReadINIfile(db, "DatiDitta", "codfisc", "")
        Dim ragSociale As String = Ge.ReadINIfile(db, "DatiDitta", "PaRagSoc", "")
        Dim indirizzo As String = Ge.ReadINIfile(db, "DatiDitta", "PaIndirizzo", "")
        Dim cap As String = Ge.ReadINIfile(db, "DatiDitta", "PaCap", "")
        Dim localita As String = Ge.ReadINIfile(db, "DatiDitta", "PaLocalita", "")
        Dim prov As String = Ge.ReadINIfile(db, "DatiDitta", "PaProv", "")
        Dim iscriz As String = Ge.ReadINIfile(db, "DatiDitta", "IscrizRea", "")
        Dim regimeFiscale As String = Ge.ReadINIfile(db, "DatiDitta", "RegimeFiscale", "")
        If String.IsNullOrEmpty(regimeFiscale) Then regimeFiscale = "RF01"
        ' Any non-zero numeric value counts as in liquidation; an empty setting gives Val 0,
        ' meaning not in liquidation.
        Dim liquidazione As Boolean = Val(Ge.ReadINIfile(db, "DatiDitta", "DittaInLiquidazione", "")) <> 0
        Dim capitaleSocialeIni As String = Ge.ReadINIfile(db, "DatiDitta", "CapitaleSociale", "")
        ' CDec parses with the current culture and throws InvalidCastException on non-numeric
        ' text, whereas Val in the first builder ignores what follows the digits. An empty setting
        ' gives 0.
        Dim capitaleSocialeDitta As Decimal = If(String.IsNullOrEmpty(capitaleSocialeIni), 0D, CDec(capitaleSocialeIni))
        Dim socioUnico As String = Ge.ReadINIfile(db, "DatiDitta", "SocioUnico", "")
        Dim telMittente As String = Ge.ReadINIfile(db, "DatiDitta", "TelMittente", "")
        Dim emailMittente As String = Ge.ReadINIfile(db, "DatiDitta", "EmailMittente", "")
        Dim pivaTerzo As String = Ge.ReadINIfile(db, "DatiDitta", "PivaTerzo", "")
        Dim codFiscTerzo As String = Ge.ReadINIfile(db, "DatiDitta", "CodFiscTerzo", "")
        Dim denominazioneTerzo As String = Ge.ReadINIfile(db, "DatiDitta", "DenominazioneTerzo", "")
        Dim soggettoEmittente As String = Ge.ReadINIfile(db, "DatiDitta", "SoggettoEmittente", "")

        ' --- Progressivo invio ---
        Dim progInvio As String = NumeroFattura.Substring(0, Math.Min(NumeroFattura.Length, 10))

        ' --- Dati trasmissione ---
        Dim idPaeseTrasm = "IT"
        Dim idCodiceTrasm As String = Ge.ReadINIfile(db, "DatiDitta", "codfiscdatitrasm", "")
        ' Same fallback as the first builder: codfisc is used when codfiscdatitrasm is empty.
        If String.IsNullOrEmpty(idCodiceTrasm) Then idCodiceTrasm = codfisc

        ' --- Anagrafica cliente/fornitore ---
        Dim codDestinatario As String = RsClie("CodDestFatXml").Value.ToString()
        Dim pecDestinatario As String = RsClie("PecFatXml").Value.ToString()
        ' FPA12 is chosen only when the PA field's text is "True", which is what a Boolean True
        ' converts to; any other value gives FPR12.
        Dim formatoTrasm As String = If(RsClie("PA").Value.ToString() = "True", "FPA12", "FPR12")

        If String.IsNullOrEmpty(codDestinatario) AndAlso String.IsNullOrEmpty(pecDestinatario) Then
            StringaErrori &= vbCrLf & vbCrLf & "Dati trasmissione" & vbCrLf & "errore   in anagrafica cliente/fornitore manca il codice destinatario oppure indirizzo pec "
        End If
        If Not String.IsNullOrEmpty(pecDestinatario) AndAlso String.IsNullOrEmpty(codDestinatario) Then
            StringaErrori &= vbCrLf & vbCrLf & "Dati trasmissione" & vbCrLf & "errore in anagrafica cliente/fornitore  quando è valorizzato l'indirizzo pec il codice destinatario deve essere 0000000 o 999999 "
        End If

        ' --- StringaXml ---
        sb.AppendLine("<?xml version=""1.0"" encoding=""UTF-8""?>")
        ' The {0} placeholder puts the format code into the versione attribute, and the trailing
        ' AppendLine ends that line.
        sb.AppendFormat("<p:FatturaElettronica versione=""{0}"" xmlns:ds=""http://www.w3.org/2000/09/xmldsig#"" xmlns:p=""http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2"" xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xsi:schemaLocation=""http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2 fatturaordinaria_v1.2.xsd"">", formatoTrasm).AppendLine()
        sb.AppendLine("<FatturaElettronicaHeader>")
        ' The transmitter's contact and e-mail are passed as empty strings.
        sb.Append(DatiTrasmissione(idPaeseTrasm, idCodiceTrasm, progInvio, formatoTrasm, codDestinatario, "", "", pecDestinatario, StringaErrori))

        ' --- Cedente/prestatore e cessionario/committente ---
        Dim tipoDocumento As String = TipoDoc
        Dim cedenteFatturaIdPaese As String = ""
        Dim cedenteIdFiscaleIVAIdCodice As String = ""
        Dim cedenteCodiceFiscale As String = ""
        Dim cedenteDenominazione As String = ""
        Dim cedenteRFRegimeFiscale As String = ""
        Dim cedenteIndirizzo As String = ""
        Dim cedenteCap As String = ""
        Dim cedenteComune As String = ""
        Dim cedenteProv As String = ""
        Dim cedenteNazione As String = ""
        Dim IdCodiceREAIdStatoLiquidazione As String = ""
        Dim IdCodiceREAUfficio As String = ""
        Dim IdCodiceREAIdCodice As String = ""
        Dim CapitaleSociale As Decimal = 0
        Dim IdCodiceREASoloSocio As String = ""
        Dim cedenteCodForn As String = ""
        Dim cedenteTelefono As String = ""
        Dim cedenteEmail As String = ""
        Dim cessionarioIdPaese As String = ""
        Dim cessionarioIdCodice As String = ""
        Dim cessionarioCodiceFiscale As String = ""
        Dim cessionarioDenominazione As String = ""
        Dim cessionarioIndirizzo As String = ""
        Dim cessionarioCap As String = ""
        Dim cessionarioComune As String = ""
        Dim cessionarioProv As String = ""
        Dim cessionarioNazione As String = ""

        ' --- Dati cedente/prestatore ---
        If (TipoDoc <> "TD16" AndAlso TipoDoc <> "TD17" AndAlso TipoDoc <> "TD18" AndAlso TipoDoc <> "TD19" AndAlso TipoDoc <> "TD20" AndAlso
            TipoDoc <> "TD21" AndAlso TipoDoc <> "TD28" AndAlso TipoDoc <> "TD29") Then
            ' (cedente/prestatore)
            cedenteFatturaIdPaese = "IT"
            cedenteIdFiscaleIVAIdCodice = piva
            cedenteCodiceFiscale = codfisc
            cedenteDenominazione = ragSociale
            cedenteRFRegimeFiscale = If(String.IsNullOrEmpty(regimeFiscale), "RF01", regimeFiscale)
            cedenteIndirizzo = indirizzo
            cedenteCap = cap
            cedenteComune = localita
            cedenteProv = prov
            cedenteNazione = "IT"

            ' Mid with start 3 and no length takes the rest of the string, so a setting shorter
            ' than 3 characters gives an empty REA number.
            IdCodiceREAUfficio = Mid(iscriz, 1, 2)
            IdCodiceREAIdCodice = Mid(iscriz, 3)

            ' As in the first builder, REA data present gives LN or LS; otherwise the state is
            ' empty, or LS when in liquidation.
            If IdCodiceREAUfficio & IdCodiceREAIdCodice <> "" Then
                IdCodiceREAIdStatoLiquidazione = If(liquidazione, "LS", "LN")
            Else
                IdCodiceREAIdStatoLiquidazione = If(liquidazione, "LS", "")
            End If

            CapitaleSociale = capitaleSocialeDitta
            IdCodiceREASoloSocio = socioUnico
            cedenteCodForn = RsClie("CodForn").Value.ToString()
            cedenteTelefono = telMittente
            cedenteEmail = emailMittente

            ' --- Dati cliente ---
            cessionarioIdPaese = RsClie("IdPaese").Value.ToString()
            cessionarioIdCodice = RsClie("Piva").Value.ToString()
            cessionarioCodiceFiscale = RsClie("CodFisc").Value.ToString()
            cessionarioDenominazione = RsClie("RagSoc1").Value.ToString() & " " & RsClie("RagSoc2").Value.ToString()
            cessionarioIndirizzo = RsClie("Indirizzo").Value.ToString()
            cessionarioCap = RsClie("Cap").Value.ToString()
            cessionarioComune = RsClie("Localita").Value.ToString()
            cessionarioProv = RsClie("Prov").Value.ToString()
            ' An empty IdPaese falls back to IT for the cessionario's sede nation, while
            ' cessionarioIdPaese keeps the raw value.
            cessionarioNazione = If(String.IsNullOrEmpty(RsClie("IdPaese").Value.ToString()), "IT", RsClie("IdPaese").Value.ToString())

        Else
            ' --- Cedente/prestatore Cliente ---
            cedenteFatturaIdPaese = RsClie("IdPaese").Value.ToString()
            cedenteIdFiscaleIVAIdCodice = RsClie("Piva").Value.ToString()
            cedenteCodiceFiscale = RsClie("CodFisc").Value.ToString()
            cedenteDenominazione = RsClie("RagSoc1").Value.ToString() & " " & RsClie("RagSoc2").Value.ToString()
            cedenteRFRegimeFiscale = "RF01"
            cedenteIndirizzo = RsClie("Indirizzo").Value.ToString()
            cedenteCap = RsClie("Cap").Value.ToString()
            cedenteComune = RsClie("Localita").Value.ToString()
            cedenteProv = RsClie("Prov").Value.ToString()
            cedenteNazione = If(String.IsNullOrEmpty(RsClie("IdPaese").Value.ToString()), "IT", RsClie("IdPaese").Value.ToString())

            ' --- CessionarioCommittente (Ditta) ---
            cessionarioIdPaese = "IT"
            cessionarioIdCodice = piva
            cessionarioCodiceFiscale = codfisc
            cessionarioDenominazione = ragSociale
            cessionarioIndirizzo = indirizzo
            cessionarioCap = cap
            cessionarioComune = localita
            cessionarioProv = prov
            cessionarioNazione = "IT"
        End If

        ' Every RsClie field has been copied by this point, so the recordset can be released
        ' before the fragments are built.
        RsClie.Dispose()
        ' --- CedentePrestatore ---
        sb.Append(CedentePrestatore(cedenteFatturaIdPaese, cedenteIdFiscaleIVAIdCodice, cedenteCodiceFiscale, cedenteDenominazione,
                                        cedenteRFRegimeFiscale, cedenteIndirizzo, cedenteCap, cedenteComune, cedenteProv, cedenteNazione,
                                        IdCodiceREAUfficio, IdCodiceREAIdCodice, IdCodiceREAIdStatoLiquidazione,
                                        CapitaleSociale, IdCodiceREASoloSocio, cedenteCodForn, cedenteTelefono, cedenteEmail, StringaErrori))

        ' --- CessionarioCommittente ---
        sb.Append(CessionarioCommittente(cessionarioIdPaese, cessionarioIdCodice, cessionarioCodiceFiscale, cessionarioDenominazione,
                                         cessionarioIndirizzo, cessionarioCap, cessionarioComune, cessionarioProv, cessionarioNazione, StringaErrori))

        ' --- Controlli ---
        ' se TD16 IdLoc del cedente deve essere diversa dall IdLoc del cessionario committente   
        If TipoDoc = "TD01" OrElse TipoDoc = "TD02" OrElse TipoDoc = "TD03" OrElse TipoDoc = "TD06" OrElse TipoDoc = "TD16" OrElse TipoDoc = "TD17" _
        OrElse TipoDoc = "TD18" OrElse TipoDoc = "TD19" OrElse TipoDoc = "TD20" OrElse TipoDoc = "TD24" OrElse TipoDoc = "TD25" OrElse TipoDoc = "TD28" OrElse TipoDoc = "TD29" Then
            ' Same 00471 and 00471/bis rules as the first builder, applied to the values just
            ' passed to the two fragments.
            If (cedenteFatturaIdPaese & cedenteIdFiscaleIVAIdCodice = cessionarioIdPaese & cessionarioIdCodice) Then
                StringaErrori &= vbCrLf & vbCrLf & "codice errore 00471: per TipoDocumento=" & TipoDoc & " il cedente/prestatore non può essere uguale al cessionario/committente"
            End If
            If (cedenteCodiceFiscale & cessionarioCodiceFiscale <> "") Then
                If (cedenteCodiceFiscale = cessionarioCodiceFiscale) Then
                    StringaErrori &= vbCrLf & vbCrLf & "codice errore 00471/bis: per TipoDocumento=" & TipoDoc & " il cedente/prestatore non può essere uguale al cessionario/committente"
                End If
            End If
        End If
        ' se TD21-27 e cessionsrioè diverso da vuoto un controllo se idcedente è diverso da idcessinario allora le distinte IdTrasmittente vanno ignorati
        If (TipoDoc = "TD21" OrElse TipoDoc = "TD27") AndAlso cessionarioIdPaese <> "" AndAlso cessionarioIdCodice <> "" Then
            If (cedenteFatturaIdPaese & cedenteIdFiscaleIVAIdCodice) <> (cessionarioIdPaese & cessionarioIdCodice) Then
                StringaErrori &= vbCrLf & vbCrLf & "codice errore 00472: per TipoDocumento=" & TipoDoc & " il cedente/prestatore deve essere uguale al cessionario/committente"
            End If
        End If
        If (TipoDoc = "TD16" OrElse TipoDoc = "TD17" OrElse TipoDoc = "TD18" OrElse TipoDoc = "TD19" OrElse TipoDoc = "TD20" _
            OrElse TipoDoc = "TD22" OrElse TipoDoc = "TD23" OrElse TipoDoc = "TD28" OrElse TipoDoc = "TD29") AndAlso (String.IsNullOrEmpty(cessionarioIdCodice)) Then
            StringaErrori &= vbCrLf & vbCrLf & "codice errore 00475: per TipoDocumento=" & TipoDoc & " deve essere presente l'elemento 1.4.1.1 <IdFiscaleIVA> del cessionario/committente"
        End If

        ' --- Dati terzo intermediario ---
        Dim intermediarioFatturaIdPaese As String = If(String.IsNullOrEmpty(pivaTerzo), "", "IT")
        sb.Append(TerzoIntermediarioOSoggettoEmittente(intermediarioFatturaIdPaese, pivaTerzo, codFiscTerzo, denominazioneTerzo, soggettoEmittente, StringaErrori))

        ' AppendLine uses the environment's line terminator; together with the blank line after
        ' it, this matches the two vbCrLf of the first builder.
        sb.AppendLine("</FatturaElettronicaHeader>")
        sb.AppendLine()

        ' As in the first builder, the root element is left open, and the string ends after the
        ' closing header tag.
        StringaXml = sb.ToString()
        Return StringaXml
    End Function

#End Region

End Module
