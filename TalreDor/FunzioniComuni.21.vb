Imports MdbSQL
Imports Database
Imports EngineXml
Imports SelriTix
Imports Renci.SshNet

Partial Module FunzioniComuni
    ''' <summary>
    ''' Builds the whole XML into StringaXml and returns the accumulated error text. An empty result
    ''' means no validation errors. When RsFatture is Nothing (self-billing), order, DDT, row,
    ''' payment and attachment sections are not built, and lines come from the VAT totals instead.
    ''' </summary>
    Function Legge_e_Crea_XML(ByVal ByteFattXmlNelDB As Boolean, ByVal RsFatture As Recordset, ByVal RsArticoli As Recordset, ByRef StringaXml As String, ByVal DecQ As Integer, _
                              ByVal RivaSplitPayment As Boolean, ByVal db As Mdb) As String
        ' Collects the error text for the whole build. Each check in this function appends a block
        ' that starts with two line breaks. MsgErr is also passed to the section builders, to
        ' SettaNatura and to InserisceVarie, and it comes back as the return value.
        Dim MsgErr As String = ""
        ' Rs1 is reused for every pass over the invoice rows in FATTURE_R, and Rs2 for the ADG_R
        ' lookups. Each one is opened with a new query and disposed after every use, so no pass
        ' depends on where an earlier one stopped.
        Dim Rs1, Rs2 As New Recordset
        ' The document type code read from Quadro, such as TD01, TD04 or TD16. It decides which
        ' party is the seller, which cross-checks run, and whether DDT references are written.
        Dim TipoDocumento As String = RsArticoli!Quadro.Value
        ' The counterparty record. Its fields are read from the row that is current after Open,
        ' and the same row supplies the routing code, the PEC address, the PA flag, party data and
        ' the letter of intent.
        Dim RsAna As New Recordset
        ' Counterparty record keyed by CFP and conto of the journal entry.
        RsAna.Open(db, "Select * from anagrafiche where " + Ge.Cw("CFP", RsArticoli!CFP.Value) + " and " + Ge.Cw("COD", RsArticoli!conto.Value))
        ' The settings table is loaded once. Every ReadINIfileNew call below reads from this one
        ' recordset by section and name, instead of querying the database for each key. It is
        ' disposed at the end.
        Dim rsInifile As New Recordset
        rsInifile.Open(db, "SELECT * FROM INIfile order by sezione,nome")
        ' DatiTrasmissione receives the journal entry key (articolo) as the invoice identifier,
        ' not the printed number NDoc.
        Dim NumeroFattura As String = RsArticoli!articolo.Value.ToString
        ' INFO TRASMISSIONE
        Dim IdTrasmittente_IdPaese As String = "IT"
        ' The transmitter code falls back to the company fiscal code.
        Dim IdTrasmittente_IdCodice As String = Ge.ReadINIfileNew(rsInifile, "DatiDitta", "CodFiscDatiTrasm", "")
        If IdTrasmittente_IdCodice = "" Then
            IdTrasmittente_IdCodice = Ge.ReadINIfileNew(rsInifile, "DatiDitta", "codfisc", "")
        End If
        ' The recipient code and the PEC address from the counterparty decide how the invoice is
        ' routed. Both are checked just below before the transmission block is built.
        Dim CodiceDestinatario As String = RsAna!CodDestFatXml.Value
        ' The transmission contacts are passed empty. The seller's phone and e-mail are read later
        ' from DatiDitta, and only for the seller section.
        Dim ContattoTelefonico As String = ""
        Dim EmailMittente As String = ""
        ' The default CodiceTipo for lines whose row code has no CodTipo or CodValore in
        ' CodiciRiga. When it is empty, "Cod." is used.
        Dim CodiceTipoPredef As String = Ge.ReadINIfileNew(rsInifile, "DatiDitta", "CodiceTipoPredef", "")
        Dim PecDest As String = RsAna!PecFatXml.Value
        ' The version chosen here goes into the versione attribute of the root element and is also
        ' passed to DatiTrasmissione.
        Dim versCodice As String = "FPR12"
        ' Public-administration counterparties use format FPA12, everyone else FPR12.
        If RsAna!PA.Value = True Then
            versCodice = "FPA12"
        End If
        ' Both messages build up in MsgErr. Generation continues so all problems are reported
        ' together.
        If CodiceDestinatario = "" And PecDest = "" Then
            ' When both values are empty the routing cannot be resolved, so the missing pair is
            ' reported under "Dati trasmissione".
            MsgErr += vbCrLf + vbCrLf + "Dati trasmissione" + vbCrLf + "errore   in anagrafica cliente/fornitore manca il codice destinatario oppure indirizzo pec "
        End If
        ' This check and the previous one exclude each other, so at most one transmission message
        ' is added. A recipient code with an empty PEC raises neither.
        If CodiceDestinatario = "" And PecDest <> "" Then
            MsgErr += vbCrLf + vbCrLf + "Dati trasmissione" + vbCrLf + "errore in anagrafica cliente/fornitore  quando è valorizzato l'indirizzo pec il codice destinatario deve essere 0000000 o 999999 "
        End If
        ' The document is built by plain string concatenation. The root and header lines are
        ' literal here, and each section comes back from a builder function as a text fragment,
        ' appended in schema order.
        StringaXml = "<?xml version=""1.0"" encoding=""UTF-8""?>" + vbCrLf
        StringaXml += "<p:FatturaElettronica versione=""" + versCodice + """ "
        StringaXml += " xmlns:ds=""http://www.w3.org/2000/09/xmldsig#"" xmlns:p=""http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2"" xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xsi:schemaLocation=""http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2 fatturaordinaria_v1.2.xsd"">" + vbCrLf
        StringaXml += "<FatturaElettronicaHeader>" + vbCrLf
        ' Inside the header, the sections are appended in this order: transmission data, seller,
        ' buyer, then third party or issuer.
        StringaXml += DatiTrasmissione(IdTrasmittente_IdPaese, IdTrasmittente_IdCodice, NumeroFattura, versCodice, CodiceDestinatario, ContattoTelefonico, EmailMittente, PecDest, MsgErr)

        ' CEDENTE PRESTATORE

        Dim CedentePrest_IdPaese As String = ""
        ' The seller and buyer fields start empty. Exactly one of the two branches below fills
        ' them, depending on the document type.
        Dim CedentePrest_IdCodice As String = ""  '    FC04      130
        Dim CedentePrest_CodiceFiscale As String = ""
        Dim CedentePrest_Denominazione As String = ""
        Dim CedentePrest_RegimeFiscale As String = ""
        Dim CedentePrest_Indirizzo As String = ""  '   FC08     130
        Dim CedentePrest_CAP As String = "" '          FC09      5
        Dim CedentePrest_Comune As String = "" '       FC10     30
        Dim CedentePrest_Provincia As String = "" '    FC11      2
        Dim CedentePrest_Nazione As String = "" '      FC12      2
        Dim CedentePrest_Iscrizione_REA_UfficioRea As String = ""
        Dim CedentePrest_Iscrizione_REA_NumeroREA As String = ""
        Dim CedentePrest_Iscrizione_REA_StatoLiquidazione As String = ""
        ' Stays 0 when capital is not configured, and always stays 0 in the role-swapped branch,
        ' where no REA data are read.
        Dim CedentePrest_Iscrizione_REA_CapitaleSociale As Decimal = 0
        Dim CedentePrest_Iscrizione_REA_SocioUnico As String = ""
        Dim CedentePrest_RiferimentoAmministrazione As String = ""
        ' The CessComm_ fields form the buyer block passed to CessionarioCommittente.
        Dim CessComm_IdPaese As String = ""
        Dim CessComm_IdCodice As String = ""
        Dim CessComm_IdFisc As String = ""
        Dim CessComm_Denom As String = ""
        Dim CessComm_Indir As String = ""
        Dim CessComm_Cap As String = ""
        Dim CessComm_Com As String = ""
        Dim CessComm_Prov As String = ""
        Dim CessComm_Naz As String = ""
        ' The seller contacts are filled only when the company is the seller. In the swapped
        ' branch they keep their empty initial values.
        Dim CedentePrest_ContattoTelefonico As String = ""
        Dim CedentePrest_EmailMittente As String = ""
        ' For TD16–TD21, TD28 and TD29 the roles swap. The counterparty from anagrafiche becomes
        ' the seller and the company's own data (INIfile DatiDitta) becomes the buyer. Every other
        ' type keeps the company as seller.
        If TipoDocumento <> "TD16" And TipoDocumento <> "TD17" And TipoDocumento <> "TD18" And TipoDocumento <> "TD19" And TipoDocumento <> "TD20" And _
                TipoDocumento <> "TD21" And TipoDocumento <> "TD28" And TipoDocumento <> "TD29" Then
            CedentePrest_IdPaese = "IT"
            ' In the normal branch the company's VAT number from DatiDitta becomes the seller's
            ' IdCodice, and the country is fixed as IT.
            CedentePrest_IdCodice = Ge.ReadINIfileNew(rsInifile, "DatiDitta", "piva", "")

            CedentePrest_CodiceFiscale = Ge.ReadINIfileNew(rsInifile, "DatiDitta", "codfisc", "")
            ' The name and address come from the Pa* keys of DatiDitta. The same keys supply the
            ' buyer data when the roles are swapped.
            CedentePrest_Denominazione = Ge.ReadINIfileNew(rsInifile, "DatiDitta", "PaRagSoc", "")
            CedentePrest_RegimeFiscale = Ge.ReadINIfileNew(rsInifile, "DatiDitta", "RegimeFiscale", "")
            ' RF01 is used when no fiscal regime is configured.
            If CedentePrest_RegimeFiscale = "" Then
                CedentePrest_RegimeFiscale = "RF01"
            End If
            CedentePrest_Indirizzo = Ge.ReadINIfileNew(rsInifile, "DatiDitta", "PaIndirizzo", "")
            CedentePrest_CAP = Ge.ReadINIfileNew(rsInifile, "DatiDitta", "PaCap", "")
            CedentePrest_Comune = Ge.ReadINIfileNew(rsInifile, "DatiDitta", "PaLocalita", "")
            CedentePrest_Provincia = Ge.ReadINIfileNew(rsInifile, "DatiDitta", "PaProv", "")
            ' The seller's nation is read from PaNazioneCed and falls back to IT when the key is
            ' missing or empty.
            CedentePrest_Nazione = Ge.ReadINIfileNew(rsInifile, "DatiDitta", "PaNazioneCed", "")
            If CedentePrest_Nazione = "" Then
                CedentePrest_Nazione = "IT"
            End If
            ' One setting holds both the REA office and the REA number.
            Dim IscrizRea As String = Ge.ReadINIfileNew(rsInifile, "DatiDitta", "IscrizRea", "")
            ' First two characters are the REA office, the rest is the number, e.g. "MI123456"
            ' gives "MI" and "123456".
            CedentePrest_Iscrizione_REA_UfficioRea = Mid$(IscrizRea, 1, 2)
            ' Mid$ with length 100 takes everything after the second character. An empty or
            ' one-character setting gives an empty number, which then counts as "no REA data" in
            ' the test below.
            CedentePrest_Iscrizione_REA_NumeroREA = Mid$(IscrizRea, 3, 100)
            ' With REA data the status is always LN or LS. Without it, the status stays empty
            ' unless the company is flagged in liquidation.
            If CedentePrest_Iscrizione_REA_UfficioRea + CedentePrest_Iscrizione_REA_NumeroREA <> "" Then
                ' The liquidation flag is read with Val: "" or "0" gives LN, and "-1" or "1" gives
                ' LS.
                CedentePrest_Iscrizione_REA_StatoLiquidazione = If(Val(Ge.ReadINIfileNew(rsInifile, "DatiDitta", "DittaInLiquidazione", "")) = 0, "LN", "LS")
            Else
                CedentePrest_Iscrizione_REA_StatoLiquidazione = If(Val(Ge.ReadINIfileNew(rsInifile, "DatiDitta", "DittaInLiquidazione", "")) = 0, "", "LS")
            End If
            CedentePrest_Iscrizione_REA_CapitaleSociale = Val(Ge.ReadINIfileNew(rsInifile, "DatiDitta", "CapitaleSociale", ""))
            ' The sole-shareholder value is passed exactly as stored, without any conversion.
            CedentePrest_Iscrizione_REA_SocioUnico = Ge.ReadINIfileNew(rsInifile, "DatiDitta", "SocioUnico", "")

            ' CESSIONARIO COMMITTENTE PER FATTURA VENDITA TD01

            CedentePrest_RiferimentoAmministrazione = RsAna!CodForn.Value
            ' The buyer data come from the anagrafiche row already opened, the same row that gave
            ' the recipient code and the PEC.
            CessComm_IdPaese = RsAna!IdPaese.Value
            CessComm_IdCodice = RsAna!Piva.Value
            CessComm_IdFisc = RsAna!CodFisc.Value
            ' The company name is RagSoc1 and RagSoc2 joined by one space, so an empty RagSoc2
            ' leaves a trailing space in the value passed on.
            CessComm_Denom = RsAna!RagSoc1.Value & " " & RsAna!RagSoc2.Value
            CessComm_Indir = RsAna!Indirizzo.Value
            CessComm_Cap = RsAna!Cap.Value
            CessComm_Com = RsAna!Localita.Value
            CessComm_Prov = RsAna!Prov.Value
            CessComm_Naz = RsAna!IdNazione.Value

            ' Buyer nation falls back from IdNazione to IdPaese to "IT".
            If CessComm_Naz = "" Then
                ' For example, IdNazione "" with IdPaese "SM" gives SM. When both are empty the
                ' result is IT.
                CessComm_Naz = RsAna!IdPaese.Value
                If CessComm_Naz = "" Then
                    CessComm_Naz = "IT"
                End If
            End If
            ' These contacts are used only by the seller section. Empty settings are passed
            ' through empty.
            CedentePrest_ContattoTelefonico = Ge.ReadINIfileNew(rsInifile, "DatiDitta", "TelMittente", "")
            CedentePrest_EmailMittente = Ge.ReadINIfileNew(rsInifile, "DatiDitta", "EmailMittente", "")
        Else
            ' CEDENTE PER FATTURA ACQUISTO
            CedentePrest_IdPaese = RsAna!IdPaese.Value
            ' In the swapped branch the counterparty's VAT number becomes the seller's IdCodice,
            ' with the counterparty's own IdPaese as its country.
            CedentePrest_IdCodice = RsAna!Piva.Value
            CedentePrest_CodiceFiscale = RsAna!CodFisc.Value
            CedentePrest_Denominazione = RsAna!RagSoc1.Value & " " & RsAna!RagSoc2.Value
            ' The regime is fixed at RF01 for a counterparty seller. The RegimeFiscale setting
            ' applies only when the company itself is the seller.
            CedentePrest_RegimeFiscale = "RF01"
            CedentePrest_Indirizzo = RsAna!Indirizzo.Value
            CedentePrest_CAP = RsAna!Cap.Value
            CedentePrest_Comune = RsAna!Localita.Value
            CedentePrest_Provincia = RsAna!Prov.Value
            CedentePrest_Nazione = RsAna!IdNazione.Value
            ' This is the same fallback used for the buyer in the other branch: IdNazione first,
            ' then IdPaese, then IT.
            If CedentePrest_Nazione = "" Then
                CedentePrest_Nazione = RsAna!IdPaese.Value
                If CedentePrest_Nazione = "" Then
                    CedentePrest_Nazione = "IT"
                End If
            End If

            ' CESSIONARIO COMMITTENTE PER FATTURA ACQUISTO TD16,TD17,TD18,TD19,TD20,TD21 autofattura per reverse charge interno oppure acquisto intra da san marino

            CessComm_IdPaese = "IT"
            ' The company becomes the buyer. Its VAT number, fiscal code, name and address come
            ' from the same DatiDitta keys used for the seller in the normal branch.
            CessComm_IdCodice = Ge.ReadINIfileNew(rsInifile, "DatiDitta", "piva", "")
            CessComm_IdFisc = Ge.ReadINIfileNew(rsInifile, "DatiDitta", "codfisc", "")
            CessComm_Denom = Ge.ReadINIfileNew(rsInifile, "DatiDitta", "PaRagSoc", "")
            CessComm_Indir = Ge.ReadINIfileNew(rsInifile, "DatiDitta", "PaIndirizzo", "")
            CessComm_Cap = Ge.ReadINIfileNew(rsInifile, "DatiDitta", "PaCap", "")
            CessComm_Com = Ge.ReadINIfileNew(rsInifile, "DatiDitta", "PaLocalita", "")
            CessComm_Prov = Ge.ReadINIfileNew(rsInifile, "DatiDitta", "PaProv", "")
            ' The buyer's nation is fixed at IT here and is not read from PaNazioneCed.
            CessComm_Naz = "IT"
        End If

        ' The REA, capital, sole-shareholder, administration-reference and contact arguments are
        ' passed in both branches. In the swapped branch they keep their declared empty or zero
        ' values.
        StringaXml += CedentePrestatore(CedentePrest_IdPaese, CedentePrest_IdCodice, CedentePrest_CodiceFiscale, CedentePrest_Denominazione, CedentePrest_RegimeFiscale, _
        CedentePrest_Indirizzo, CedentePrest_CAP, CedentePrest_Comune, CedentePrest_Provincia, CedentePrest_Nazione, CedentePrest_Iscrizione_REA_UfficioRea, _
        CedentePrest_Iscrizione_REA_NumeroREA, CedentePrest_Iscrizione_REA_StatoLiquidazione, CedentePrest_Iscrizione_REA_CapitaleSociale, CedentePrest_Iscrizione_REA_SocioUnico, _
        CedentePrest_RiferimentoAmministrazione, CedentePrest_ContattoTelefonico, CedentePrest_EmailMittente, MsgErr)
        ' The buyer block is appended directly after the seller block, as the header order
        ' requires.
        StringaXml += CessionarioCommittente(CessComm_IdPaese, CessComm_IdCodice, CessComm_IdFisc, CessComm_Denom, CessComm_Indir, CessComm_Cap, CessComm_Com, CessComm_Prov, CessComm_Naz, MsgErr)

        ' cedente e cessionario non possono essere uguali
        If TipoDocumento = "TD01" Or TipoDocumento = "TD02" Or TipoDocumento = "TD03" Or TipoDocumento = "TD06" Or _
            TipoDocumento = "TD16" Or TipoDocumento = "TD17" Or TipoDocumento = "TD18" Or TipoDocumento = "TD19" Or TipoDocumento = "TD20" Or _
            TipoDocumento = "TD24" Or TipoDocumento = "TD25" Or TipoDocumento = "TD28" Or TipoDocumento = "TD29" Then
            ' Country and code are concatenated before comparing, e.g. "IT"+"01234567890" on both
            ' sides.
            If CedentePrest_IdPaese + CedentePrest_IdCodice = CessComm_IdPaese + CessComm_IdCodice Then
                ' Error 00471 compares the full VAT identity. For example, if both sides carry IT
                ' and the same VAT number, the document is reported for these types.
                MsgErr += vbCrLf + vbCrLf + "codice errore 00471: per TipoDocumento=" + TipoDocumento + " il cedente/prestatore non può essere uguale al cessionario/committente"
            End If
            ' Skipped when both fiscal codes are empty, since "" = "" would otherwise report
            ' seller and buyer as equal.
            If CedentePrest_CodiceFiscale + CessComm_IdFisc <> "" Then
                ' The same rule is checked again on fiscal codes and reported as 00471/bis. Both
                ' messages can appear for one document.
                If CedentePrest_CodiceFiscale = CessComm_IdFisc Then
                    MsgErr += vbCrLf + vbCrLf + "codice errore 00471/bis: per TipoDocumento=" + TipoDocumento + " il cedente/prestatore non può essere uguale al cessionario/committente"
                End If
            End If
        End If
        ' For TD21 and TD27 the opposite rule applies: seller and buyer must be the same party.
        If TipoDocumento = "TD21" Or TipoDocumento = "TD27" Then
            ' Checked only when the buyer has both country and VAT code.
            If CessComm_IdPaese <> "" And CessComm_IdCodice <> "" Then
                ' For example, seller IT111 against buyer IT222 on a TD27 adds error 00472. A
                ' buyer without a VAT code is not checked at all.
                If CedentePrest_IdPaese + CedentePrest_IdCodice <> CessComm_IdPaese + CessComm_IdCodice Then
                    MsgErr += vbCrLf + vbCrLf + "codice errore 00472: per TipoDocumento=" + TipoDocumento + " il cedente/prestatore deve essere uguale al cessionario/committente"
                End If
            End If
        End If
        ' For the swapped types the buyer VAT code here is the company's piva setting. For TD22
        ' and TD23 it is the counterparty's Piva.
        If TipoDocumento = "TD16" Or TipoDocumento = "TD17" Or TipoDocumento = "TD18" Or TipoDocumento = "TD19" Or TipoDocumento = "TD20" Or _
             TipoDocumento = "TD22" Or TipoDocumento = "TD23" Or TipoDocumento = "TD28" Or TipoDocumento = "TD29" Then
            If CessComm_IdCodice = "" Then
                MsgErr += vbCrLf + vbCrLf + "codice errore 00475: per TipoDocumento=" + TipoDocumento + " deve essere presente l’elemento 1.4.1.1 <IdFiscaleIVA> del cessionario/committente"
            End If
        End If

        ' terzo intermediario

        Dim TerzoIntermTipoSoggetto As String = ""
        ' The third-party data come entirely from DatiDitta, so every invoice gets the same
        ' intermediary block.
        Dim IdFiscIva As String = Ge.ReadINIfileNew(rsInifile, "DatiDitta", "PivaTerzo", "")
        ' The country "IT" is set only when a third-party VAT number is configured.
        If IdFiscIva <> "" Then
            TerzoIntermTipoSoggetto = "IT"
        End If
        Dim Codfisc As String = Ge.ReadINIfileNew(rsInifile, "DatiDitta", "CodFiscTerzo", "")
        Dim Denominaz As String = Ge.ReadINIfileNew(rsInifile, "DatiDitta", "DenominazioneTerzo", "")
        ' The issuer setting is passed as stored, together with the third-party fields.
        Dim SoggEmittente As String = Ge.ReadINIfileNew(rsInifile, "DatiDitta", "SoggettoEmittente", "")

        ' TERZO INTERMEDIARIO O SOGGETTO EMITTENTE
        StringaXml += TerzoIntermediarioOSoggettoEmittente(TerzoIntermTipoSoggetto, IdFiscIva, Codfisc, Denominaz, SoggEmittente, MsgErr)

        ' The header closes here. The body then holds DatiGenerali, DatiBeniServizi, the optional
        ' DatiPagamento and any attachments, in that order.
        StringaXml += "</FatturaElettronicaHeader>" + vbCrLf + vbCrLf
        StringaXml += "<FatturaElettronicaBody>" + vbCrLf

        ' DatiGenerali stays open until the document data, order, linked invoice, contract and DDT
        ' references have all been appended.
        StringaXml += "<DatiGenerali>" + vbCrLf

        ' Filled by TotaliImponibileEdIva. This code reads only slots 1 to 6, with Ven1 holding
        ' the VAT code of each slot.
        Dim TotImp(6), TotIva(6) As Decimal, Ven1(6), Ven2(6) As String
        ' Importo_1_imp and Importo_2_iva are the document's total taxable amount and total VAT,
        ' as filled by TotaliImponibileEdIva.
        Dim Importo_1_imp, Importo_2_iva, Importo_3_imp_iva As Decimal
        ' Called with the entry key. Slots 1 to 6 come back per VAT code and feed both the
        ' self-billing lines and the VAT summaries further down.
        TotaliImponibileEdIva(RsArticoli!Articolo.Value, TotImp, TotIva, Ven1, Ven2, Importo_1_imp, Importo_2_iva, db)
        ' Taxable plus VAT, e.g. 1000 + 220 = 1220. Withholdings are not subtracted.
        Dim TotaleDocumento As Decimal = Importo_1_imp + Importo_2_iva

        ' There are two withholding slots, 1 and 2. TipoRit holds the code looked up in Ritenute,
        ' and ImpRit holds the withheld amount.
        Dim TipoRit(2), CausRit(2) As String, ImpRit(2) As Decimal
        TotaliRitenute(RsArticoli!Articolo.Value, TipoRit, CausRit, ImpRit, db)
        If ImpRit(1) <> 0 Or ImpRit(2) <> 0 Then
            Importo_3_imp_iva -= ImpRit(1) + ImpRit(2)
        End If

        ' The cutoff compared with DtDoc in several places. Before it, an Enasarco withholding
        ' travels as cassa previdenziale on the first line and is left out of DatiRitenuta. After
        ' it, the bare natures N2, N3 and N6 are rejected.
        Dim DataDocCambioRiferimentoEnasarcoNelCodice As Date = #12/11/2020#
        Dim CodTipoCassaPrevidenziale As String = ""
        Dim DescrTipoCassaPrevidenziale As String = ""
        Dim AliquotaCassaPrevidenziale As Decimal
        Dim DataCassaPrevidenziale As Date
        ' Only the first Enasarco withholding among the two slots fills the cassa fields.
        ' AliquotaCassaPrevidenziale = 0 is the "not yet filled" marker, and any further one is
        ' reported as an error.
        For wi As Integer = 1 To 2
            If ImpRit(wi) <> 0 Then
                ' The Enasarco flag of the withholding code is tested as a Boolean. Non-Enasarco
                ' withholdings leave the cassa fields empty.
                If db.RicTabN("Ritenute", "Enasarco", "Cod", TipoRit(wi)) Then
                    If AliquotaCassaPrevidenziale = 0 Then
                        CodTipoCassaPrevidenziale = "CASSA-PREV"
                        ' The description of the withholding code becomes the text carried by the
                        ' line-level cassa element.
                        DescrTipoCassaPrevidenziale = db.RicTabN("Ritenute", "Descrizione", "Cod", TipoRit(wi))
                        ' The withholding amount itself is stored in the aliquota variable, not a
                        ' percentage. It is later passed as AliquotaCassaPrevid2 on the first line
                        ' with a quantity.
                        AliquotaCassaPrevidenziale = ImpRit(wi)
                        ' Dt010180 is the "no date" marker used throughout this function.
                        DataCassaPrevidenziale = Ge.Dt010180()
                    Else
                        ' For example, when ImpRit(1) and ImpRit(2) are both Enasarco, slot 1
                        ' fills the cassa fields and slot 2 adds this message.
                        MsgErr += vbCrLf + vbCrLf + "Non è ammessa più di una ritenuta enasarco " + TipoRit(wi)
                    End If
                End If
            End If
        Next

        Dim NumeroLetteraIntento As String = ""
        ' The default is the no-date marker. It is replaced only when the customer's own letter of
        ' intent is used.
        Dim DataLetteraIntento As Date = Ge.Dt010180()
        Dim TrovatoInadg_r As Boolean = False
        ' If ADG_R already holds an INTENTO row for this document, the customer's default letter
        ' of intent is not used here.
        Rs2.Open(db, "select * from ADG_R where " + Ge.Cw("articolo", "=", RsArticoli!Articolo.Value) + " and " + Ge.Cw("ADG_TipoDato1", "INTENTO"))
        ' After Open, NoMatch being False means at least one INTENTO row exists. The row's content
        ' is not read here.
        If Rs2.NoMatch = False Then
            TrovatoInadg_r = True
        End If
        Rs2.Dispose()
        If TrovatoInadg_r = False Then
            ' An empty Lintento means the customer has no letter, so NumeroLetteraIntento stays ""
            ' and no line receives one.
            NumeroLetteraIntento = RsAna!Lintento.Value
            DataLetteraIntento = RsAna!DtLintento.Value
        End If

        ' The causale text from the invoice header, passed to DatiGeneraliDocumento. It stays ""
        ' in self-billing.
        Dim EstremiFatturaAccompagnatoria As String = ""
        If Not (RsFatture Is Nothing) Then
            If RsFatture!PaCausale.Value <> "" Then
                EstremiFatturaAccompagnatoria = RsFatture!PaCausale.Value
            End If
        End If

        ' The currency is fixed at EUR.
        Dim Divisa = "EUR"
        ' The document date and number are the printed ones (DtDoc and NDoc), not the registration
        ' date or the entry key.
        Dim DataDocumento As Date = RsArticoli!DtDoc.Value
        Dim NumeroDocumento As String = RsArticoli!NDoc.Value
        ' Starts from the computed taxable plus VAT, unless the invoice header overrides it below.
        Dim ImportoTotaleDocumento As Decimal = TotaleDocumento
        If Not (RsFatture Is Nothing) Then
            ' A non-zero total stored on the invoice overrides the computed one.
            If RsFatture!PaImportoTotDoc.Value <> 0 Then
                ImportoTotaleDocumento = RsFatture!PaImportoTotDoc.Value
            End If
        End If

        Dim ImportoScontoMaggiorazione As Decimal = 0
        Dim TipoScontoMaggiorazione As String = ""
        If Not (RsFatture Is Nothing) Then
            ' The sign picks the kind and the amount is always sent positive, e.g. -15 gives MG
            ' 15. Zero emits neither.
            If RsFatture!PaImportoSc.Value > 0 Then
                TipoScontoMaggiorazione = "SC"
                ImportoScontoMaggiorazione = RsFatture!PaImportoSc.Value
            End If
            If RsFatture!PaImportoSc.Value < 0 Then
                TipoScontoMaggiorazione = "MG"
                ImportoScontoMaggiorazione = RsFatture!PaImportoSc.Value * -1
            End If
        End If

        Dim DatiRitenuta1_Importo_1_ammontare As Decimal = 0
        Dim DatiRitenuta1_Importo_2_percentuale As Decimal = 0
        ' The type, causale and percentage come from the Ritenute table, while the amount comes
        ' from TotaliRitenute.
        Dim DatiRitenuta1_Importo_3_tipo As String = ""
        Dim DatiRitenuta1_Importo_4_causale As String = ""
        ' Skipped entirely when the slot amount is zero, so the DatiRitenuta1 values stay at zero
        ' and empty.
        If ImpRit(1) <> 0 Then
            ' Withholdings flagged SplitPay in the Ritenute table are never emitted as
            ' DatiRitenuta.
            If db.RicTabN("Ritenute", "SplitPay", "Cod", TipoRit(1)) = False Then
                ' The empty Then branch is deliberate. Before the cutoff, an Enasarco withholding
                ' is left out of DatiRitenuta because it travels on the first line as cassa
                ' previdenziale instead.
                If RsArticoli!DtDoc.Value < DataDocCambioRiferimentoEnasarcoNelCodice AndAlso db.RicTabN("Ritenute", "Enasarco", "Cod", TipoRit(1)) = True Then
                Else
                    DatiRitenuta1_Importo_1_ammontare = ImpRit(1)
                    ' The percentage comes from Ritenute.Perc. For example, 20 with an amount of
                    ' 200 corresponds to a 1000 base.
                    DatiRitenuta1_Importo_2_percentuale = db.RicTabN("Ritenute", "Perc", "Cod", TipoRit(1))
                    DatiRitenuta1_Importo_3_tipo = db.RicTabN("Ritenute", "TipoRitenuta", "Cod", TipoRit(1))
                    DatiRitenuta1_Importo_4_causale = db.RicTabN("Ritenute", "CausalePagamento", "Cod", TipoRit(1))
                    ' DatiRitenuta needs both codes. A missing one is reported, but the values are
                    ' still passed on.
                    If DatiRitenuta1_Importo_3_tipo = "" Or DatiRitenuta1_Importo_4_causale = "" Then
                        MsgErr += vbCrLf + vbCrLf + "Manca TipoRitenuta o CausalePagamento Ritenuta nelle impostazioni del codice ritenuta " + TipoRit(1)
                    End If
                End If
            End If

        End If
        Dim DatiRitenuta2_Importo_1_ammontare As Decimal = 0
        Dim DatiRitenuta2_Importo_2_percentuale As Decimal = 0
        Dim DatiRitenuta2_Importo_3_tipo As String = ""
        Dim DatiRitenuta2_Importo_4_causale As String = ""
        ' Slot 2 follows exactly the same rules as slot 1, using its own code and amount.
        If ImpRit(2) <> 0 Then
            If db.RicTabN("Ritenute", "SplitPay", "Cod", TipoRit(2)) = False Then
                If RsArticoli!DtDoc.Value < DataDocCambioRiferimentoEnasarcoNelCodice AndAlso db.RicTabN("Ritenute", "Enasarco", "Cod", TipoRit(2)) = True Then
                Else
                    DatiRitenuta2_Importo_1_ammontare = ImpRit(2)
                    DatiRitenuta2_Importo_2_percentuale = db.RicTabN("Ritenute", "Perc", "Cod", TipoRit(2))
                    DatiRitenuta2_Importo_3_tipo = db.RicTabN("Ritenute", "TipoRitenuta", "Cod", TipoRit(2))
                    DatiRitenuta2_Importo_4_causale = db.RicTabN("Ritenute", "CausalePagamento", "Cod", TipoRit(2))
                    If DatiRitenuta2_Importo_3_tipo = "" Or DatiRitenuta2_Importo_4_causale = "" Then
                        MsgErr += vbCrLf + vbCrLf + "Manca TipoRitenuta o CausalePagamento Ritenuta nelle impostazioni del codice ritenuta " + TipoRit(2)
                    End If
                End If
            End If
        End If


        ' Stamp duty is detected from the row descriptions. BolloVirtuale becomes "SI" as soon as
        ' any row matches.
        Dim BolloVirtuale As String = ""
        Dim ImportoBolloVirtuale As Decimal = 0
        Dim AliquotaIvaBolloVirtuale As String = ""
        If Not (RsFatture Is Nothing) Then
            ' Any row whose description contains "Bollo Virtuale", case-insensitive, counts.
            ' Amounts are summed, the last matching row's VAT code is kept, and that code must
            ' have a zero rate.
            Rs1.Open(db, "select * from FATTURE_R where " + Ge.Cw("articolo", "=", RsArticoli!Articolo.Value) + " order By posi")
            ' Every loop over a recordset in this function uses the same pattern: run until
            ' NoMatch, then MoveNext at the end of each pass.
            Do Until Rs1.NoMatch
                ' Both sides are upper-cased, so "Bollo virtuale su fattura" also matches.
                If InStr(Rs1!Descrizione.Value.toupper, "Bollo Virtuale".ToUpper) <> 0 Then
                    ' For example, two matching rows of 2.00 each give an ImportoBolloVirtuale of
                    ' 4.00.
                    ImportoBolloVirtuale += Rs1!Importo.Value
                    BolloVirtuale = "SI"
                    AliquotaIvaBolloVirtuale = Rs1!CodIva.Value
                    ' The percentage is converted with CInt before the zero test, so the check is
                    ' made on the rounded rate.
                    If CInt(db.RicTabN("codiciiva", "Perc", "cod", AliquotaIvaBolloVirtuale)) <> 0 Then
                        MsgErr += vbCrLf + vbCrLf + "Sulla riga con il BOLLO VIRTUALE è necessario inserire un codice iva con aliquota=0 (zero)"
                    End If
                End If
                Rs1.MoveNext()
            Loop
            Rs1.Dispose()
        End If

        ' Despite their names, these hold the cassa previdenziale found on a row whose CodiceRiga
        ' has a TipoCassa: its type, percentage, amount and VAT rate.
        Dim AccontoAnticipo_CodiceTipoDue As String = ""
        Dim AccontoAnticipo_PercDue As Decimal = 0
        Dim AccontoAnticipo_importoDue As Decimal = 0
        Dim AccontoAnticipo_aliquotaIvaDue As Decimal = 0
        ' Holds the Natura of the cassa row's VAT code, as returned by SettaNatura, not a rate.
        Dim AliquotaIvaCassaPrevid As String = String.Empty

        If Not (RsFatture Is Nothing) Then
            ' The last row with a TipoCassa wins. A second one only raises a warning box and does
            ' not stop the build.
            Rs1.Open(db, "select * from FATTURE_R where " + Ge.Cw("articolo", "=", RsArticoli!Articolo.Value) + " order By posi")
            Do Until Rs1.NoMatch
                If Rs1!CodiceRiga.Value <> "" Then
                    ' A TipoCassa on CodiciRiga marks a row as cassa previdenziale. Such rows are
                    ' left out of the invoice lines later.
                    Dim TipoCassa_DueBisDue As String = db.RicTabN("CodiciRiga", "TipoCassa", "Cod", Rs1!CodiceRiga.Value)
                    If TipoCassa_DueBisDue <> "" Then
                        If AccontoAnticipo_CodiceTipoDue <> "" Then
                            MsgBox("Sulla fattura c'è più di una cassa previdenziale", MsgBoxStyle.Exclamation)
                        End If
                        AccontoAnticipo_CodiceTipoDue = TipoCassa_DueBisDue
                        ' The percentage configured on the row code (PrezzoCalcolatoInPerc), for
                        ' example 4.
                        AccontoAnticipo_PercDue = db.RicTabN("CodiciRiga", "PrezzoCalcolatoInPerc", "Cod", Rs1!CodiceRiga.Value)
                        ' The amount is the row's own Importo, for example 40 on a 1000 base at 4
                        ' percent.
                        AccontoAnticipo_importoDue = Rs1!Importo.Value
                        AccontoAnticipo_aliquotaIvaDue = db.RicTabN("codiciiva", "Perc", "cod", Rs1!CodIva.Value)
                        ' SettaNatura receives the cutoff, DtDoc and MsgErr, the same as for the
                        ' lines and the summaries.
                        AliquotaIvaCassaPrevid = SettaNatura(Rs1!CodIva.Value, DataDocCambioRiferimentoEnasarcoNelCodice, RsArticoli!DtDoc.Value, MsgErr, db)
                    End If
                End If
                Rs1.MoveNext()
            Loop
            Rs1.Dispose()
        End If

        ' The general document data, withholdings, stamp duty, cassa and discount are passed
        ' together. Parts that are not present go in as zero or empty values.
        StringaXml += DatiGeneraliDocumento(TipoDocumento, Divisa, DataDocumento, NumeroDocumento, ImportoTotaleDocumento, EstremiFatturaAccompagnatoria, _
                                            DatiRitenuta1_Importo_3_tipo, DatiRitenuta1_Importo_1_ammontare, DatiRitenuta1_Importo_2_percentuale, DatiRitenuta1_Importo_4_causale, _
                                            DatiRitenuta2_Importo_3_tipo, DatiRitenuta2_Importo_1_ammontare, DatiRitenuta2_Importo_2_percentuale, DatiRitenuta2_Importo_4_causale, _
                                            BolloVirtuale, ImportoBolloVirtuale, AccontoAnticipo_CodiceTipoDue, AccontoAnticipo_PercDue, AccontoAnticipo_importoDue, AccontoAnticipo_aliquotaIvaDue, AliquotaIvaCassaPrevid, _
                                            ImportoScontoMaggiorazione, TipoScontoMaggiorazione)
        ' dati ordine
        Dim IdDocum As String
        ' The order fields are assigned only when RsFatture exists. In self-billing none of the
        ' order, linked-invoice, contract or DDT sections are built.
        Dim DataDocumento_dati_ordine As Date
        Dim CodCommessaConvenzione As String
        Dim CodCUP As String
        Dim CodCIG As String

        If Not (RsFatture Is Nothing) Then
            IdDocum = RsFatture!PAOrdine.Value
            DataDocumento_dati_ordine = RsFatture!PADataOrdine.Value
            CodCUP = RsFatture!PACup.Value
            CodCIG = RsFatture!PACig.Value
            CodCommessaConvenzione = RsFatture!PACommessa.Value
            ' The order number, order date, CUP, CIG and commessa from the invoice header form the
            ' purchase-order block.
            StringaXml += DatiOrdineAcquisto(IdDocum, DataDocumento_dati_ordine, CodCUP, CodCIG, CodCommessaConvenzione)

            ' contratto e fatture collegate
            Dim ID_TD10 As String = RsFatture!IdDocumentoFatColl.Value
            Dim Data_TD10 As Date = RsFatture!DataFatColl.Value
            ' The linked-invoice id and date come from the invoice header. The last two arguments
            ' are passed empty.
            StringaXml += DatiFattureCollegate(ID_TD10, Data_TD10, "", "")

            ' The contract data are always passed empty, with the no-date marker as the date.
            Dim Contratto_IDDocumento_8_6 As String = ""
            Dim Contratto_Data_8_7 As Date = Ge.Dt010180()
            Dim Contratto_NumItem_8_8 As String = ""
            Dim Contratto_CodCommessaConvenzione As String = ""
            StringaXml += DatiOrdineContratto(Contratto_IDDocumento_8_6, Contratto_Data_8_7, Contratto_NumItem_8_8, Contratto_CodCommessaConvenzione)

            ' TD04 documents never get DatiDDT.
            If TipoDocumento <> "TD04" Then
                Dim NoDatiDdtSeTd01 As Boolean = False
                ' When NoDatiDdtSeTd01 is non-zero, only TD01 drops the DDT references. Other
                ' types still get them.
                If Val(Ge.ReadINIfileNew(rsInifile, "RegFatture", "NoDatiDdtSeTd01", "")) <> 0 Then
                    ' The flag is read from RegFatture for each invoice. Any non-zero Val counts
                    ' as True.
                    NoDatiDdtSeTd01 = True
                End If

                ' dati ddt
                If TipoDocumento = "TD01" And NoDatiDdtSeTd01 = True Then
                    ' stampo solo blocchi per tipo documento diverso da TD01 quando NoDatiDdtSeTd01<>0
                Else

                    ' S1.1.3.9   26,27  1.. 200 ==> riferimento documento
                    ' S1.1.3.12     28          ==> data

                    Dim i As Integer
                    ' Slot 0 is never used. Entries start at 1 and keep first-appearance order by
                    ' posi.
                    Dim ArrNumero(0) As String
                    ' ArrData grows alongside ArrNumero, index for index, so a number and its date
                    ' always share one index.
                    Dim ArrData(0) As Date
                    Dim TrovatoDdt As Boolean
                    i = 0
                    ' The rows are scanned in posi order, so the DDT references keep the order in
                    ' which each one is first cited.
                    Rs1.Open(db, "select * from FATTURE_R where " + Ge.Cw("articolo", "=", RsArticoli!Articolo.Value) + " order By posi")
                    Do Until Rs1.NoMatch
                        If Rs1!ArtDdtFat.Value <> 0 Then
                            ' The DDT number and date come from the DDT's own journal entry,
                            ' looked up through ArtDdtFat.
                            Dim NumeroPrimaNota As String = db.RicTabN("Articoli", "NDoc", "Articolo", Rs1!ArtDdtFat.Value)
                            ' The date is read as text and converted to Date when it is stored in
                            ' ArrData.
                            Dim DataPrimaNota As String = db.RicTabN("Articoli", "DtDoc", "Articolo", Rs1!ArtDdtFat.Value)
                            ' Reset before scanning the numbers already kept for this row.
                            TrovatoDdt = False
                            ' Duplicates are detected by DDT number only. A second row pointing to
                            ' the same number keeps the first date found.
                            For A = 1 To ArrNumero.Length - 1
                                If ArrNumero(A) = NumeroPrimaNota Then
                                    TrovatoDdt = True
                                    Exit For
                                End If
                            Next
                            If TrovatoDdt = False Then
                                i += 1
                                ' ReDim Preserve grows both arrays by one. For example, the third
                                ' distinct DDT lands at index 3.
                                ReDim Preserve ArrNumero(i)
                                ReDim Preserve ArrData(i)
                                ArrNumero(i) = NumeroPrimaNota
                                ArrData(i) = DataPrimaNota
                            End If
                        End If
                        Rs1.MoveNext()
                    Loop
                    Rs1.Dispose()

                    Dim DatiDDT_Numero As String = ""
                    Dim DatiDDT_Data As Date
                    ' One DatiDDT block is written per distinct number. With no references, no
                    ' block is written.
                    For a = 1 To ArrNumero.Length - 1
                        DatiDDT_Numero = ArrNumero(a)
                        DatiDDT_Data = ArrData(a)
                        StringaXml += DatiDdt(DatiDDT_Numero, DatiDDT_Data)
                    Next
                End If
            End If
        End If

        ' DatiGenerali closes here for both normal and self-billing documents.
        StringaXml += "</DatiGenerali>" + vbCrLf + vbCrLf
        ' DatiBeniServizi holds the invoice lines first and then the VAT summaries.
        StringaXml += "<DatiBeniServizi>" + vbCrLf

        ' dati dettagli delle linee

        Dim Linea_3_1_CodiceTipo As String
        Dim Linea_3_2_CodiceValore As String
        Dim Linea_3_3_Descrizione As String
        Dim Linea_3_4_Quantita As Decimal
        Dim Linea_3_1_QuantitaUm As String
        Dim Linea_3_5_PrezzoUnitario As Decimal
        Dim Linea_4_SpeseAbbuoni As String = ""
        ' Up to three discounts per line, each with a type (SC or MG) and a percentage. The
        ' Importo fields are passed as zero.
        Dim Linea_4_Percc1, Linea_4_Importo1 As Decimal
        Dim Linea_4_SpeseAbbuoni_sconto2 As String = ""
        Dim Linea_4_Percc2, Linea_4_Importo2 As Decimal
        Dim Linea_4_SpeseAbbuoni_sconto3 As String = ""
        Dim Linea_4_Percc3 As Decimal
        Dim Linea_wrk_Importo As Decimal
        Dim Linea_5_Importo As Decimal
        Dim Linea_5_2_AliquotaIva As Decimal
        Dim Linea_5_2_Natura As String
        ' One counter is shared by invoice rows, payment text lines, self-billing lines and the
        ' varie lines added by InserisceVarie.
        Dim Linea_7_NumLinea As Integer = 0
        Dim Cod_RifAmm As String = ""
        Dim TipoCassaPrevid As String = ""
        ' The cassa or letter-of-intent data for the line being built. They are cleared again
        ' before each emitted row.
        Dim DescTipoCassaPrevid As String = ""
        ' A missing setting reads as "" and Val gives 0, so the flag defaults to False.
        Dim escludoDescrittive As Boolean = CBool(Val(Ge.ReadINIfileNew(rsInifile, "RegFatture", "EscludoRIgheDescrittive", "")))

        ' No1310 turns on Sost1310 for the descriptions of invoice rows.
        Dim trasf1310 As Boolean = CBool(Val(Ge.ReadINIfileNew(rsInifile, "RegFatture", "No1310", "")))

        ' The default VAT code for rows without one, for the payment text lines and for the varie.
        ' It stays unassigned in self-billing, where none of those lines are built.
        Dim CodIvaBollo As String
        If Not (RsFatture Is Nothing) Then
            ' ricerco il codice iva dell'ultimo dettaglio con importo diverso da zero
            CodIvaBollo = ""
            ' This first pass only finds CodIvaBollo. For example, row A (amount 100, code X), row
            ' B (amount 0, code Y) and row C (amount 50, no code) give X.
            Rs1.Open(db, "select * from FATTURE_R where " + Ge.Cw("articolo", "=", RsArticoli!Articolo.Value) + " order By posi")
            Do Until Rs1.NoMatch
                If Rs1!Importo.Value <> 0 Then
                    If Rs1!CodIva.Value <> "" Then
                        CodIvaBollo = Rs1!CodIva.Value
                    End If
                End If
                Rs1.MoveNext()
            Loop
            Rs1.Dispose()

            ' The second pass over the same rows builds the invoice lines.
            Rs1.Open(db, "select * from FATTURE_R where " + Ge.Cw("articolo", "=", RsArticoli!Articolo.Value) + " order By posi")
            Do Until Rs1.NoMatch

                ' Rows skipped here are of two kinds. One is a zero-amount row that only points to
                ' a DDT or order and has no description. The other is any row whose code has a
                ' TipoCassa, which goes to DatiGenerali instead.
                If ((Rs1!Importo.Value = 0 And (Rs1!ArtDdtFat.Value + Rs1!ArtOrdFat.Value) <> 0 And Rs1!descrizione.Value = "") OrElse _
                    (db.RicTabN("CodiciRiga", "TipoCassa", "Cod", Rs1!CodiceRiga.Value) <> "")) = False Then

                    ' tipo cessione/prestazione
                    Linea_3_1_CodiceTipo = db.RicTabN("CodiciRiga", "CodTipo", "Cod", Rs1!CodiceRiga.Value)
                    ' cod art.
                    Linea_3_2_CodiceValore = db.RicTabN("CodiciRiga", "CodValore", "Cod", Rs1!CodiceRiga.Value)
                    ' descrizione
                    Linea_3_3_Descrizione = ""

                    ' Without CodTipo/CodValore in CodiciRiga, the row code itself becomes
                    ' CodiceValore, with CodiceTipo "Cod." or the configured default. Otherwise
                    ' the code is prefixed to the description.
                    If Linea_3_1_CodiceTipo = "" And Linea_3_2_CodiceValore = "" Then
                        ' A row code that is not mapped becomes CodiceValore, and the description
                        ' stays as typed.
                        If Rs1!CodiceRiga.Value <> "" Then
                            If CodiceTipoPredef = "" Then
                                Linea_3_1_CodiceTipo = "Cod."
                            Else
                                Linea_3_1_CodiceTipo = CodiceTipoPredef
                            End If

                            Linea_3_2_CodiceValore = Rs1!CodiceRiga.Value
                            Linea_3_3_Descrizione = Rs1!Descrizione.Value
                        Else
                            ' With no row code at all, there are no article code values and only
                            ' the description is sent.
                            Linea_3_1_CodiceTipo = ""
                            Linea_3_2_CodiceValore = ""
                            Linea_3_3_Descrizione = Rs1!Descrizione.Value
                        End If
                    Else
                        ' A mapped code goes into CodiceTipo/CodiceValore and is also prefixed to
                        ' the description, for example "A1 - Viti".
                        Linea_3_3_Descrizione = Rs1!CodiceRiga.Value + " - " + Rs1!Descrizione.Value
                    End If
                    ' Description is never sent empty; "X" is used when nothing else is available.
                    If Linea_3_3_Descrizione = "" Then
                        Linea_3_3_Descrizione = "X"
                    End If
                    If Rs1!CodPrCli.Value <> "" Then
                        ' The customer's own article code is appended on a new line after
                        ' "Rif.cli.".
                        Linea_3_3_Descrizione = Linea_3_3_Descrizione + vbCrLf + "Rif.cli." + Rs1!CodPrCli.Value
                    End If

                    ' The quantity drives several rules below: a negative one is reported, and
                    ' zero makes the row descriptive.
                    Linea_3_4_Quantita = Rs1!Quantita.Value
                    ' A negative quantity is only reported. The line is still emitted.
                    If Linea_3_4_Quantita < 0 Then
                        ' The message names the row by its description, which at this point
                        ' already includes any "Rif.cli." text.
                        MsgErr += vbCrLf + vbCrLf + "Non è ammessa quantità " + Linea_3_4_Quantita.ToString + " negativa nel dettaglio merce o servizi" + vbCrLf + "(riga " + Linea_3_3_Descrizione + ")"
                    End If
                    Linea_3_1_QuantitaUm = Rs1!um.Value
                    ' The price is taken as stored on the row. Zero-quantity rows have it cleared
                    ' further down.
                    Linea_3_5_PrezzoUnitario = Rs1!Prezzo.Value
                    ' sconto 1
                    Linea_4_SpeseAbbuoni = ""
                    ' Same sign rule per line discount: positive gives SC, negative gives MG with
                    ' the sign removed.
                    If Rs1!Sc1.Value > 0 Then
                        Linea_4_SpeseAbbuoni = "SC"
                        Linea_4_Percc1 = Rs1!Sc1.Value
                    End If
                    If Rs1!Sc1.Value < 0 Then
                        Linea_4_SpeseAbbuoni = "MG"
                        Linea_4_Percc1 = Rs1!Sc1.Value * -1
                    End If

                    ' sconto 2
                    Linea_4_Importo1 = 0
                    ' Each discount type is cleared for every row before its sign is tested.
                    Linea_4_SpeseAbbuoni_sconto2 = ""
                    If Rs1!Sc2.Value > 0 Then
                        Linea_4_SpeseAbbuoni_sconto2 = "SC"
                        Linea_4_Percc2 = Rs1!Sc2.Value
                    End If
                    If Rs1!Sc2.Value < 0 Then
                        Linea_4_SpeseAbbuoni_sconto2 = "MG"
                        Linea_4_Percc2 = Rs1!Sc2.Value * -1
                    End If

                    ' sconto3
                    Linea_4_Importo2 = 0
                    Linea_4_SpeseAbbuoni_sconto3 = ""
                    If Rs1!Sc3.Value > 0 Then
                        Linea_4_SpeseAbbuoni_sconto3 = "SC"
                        Linea_4_Percc3 = Rs1!Sc3.Value
                    End If
                    If Rs1!Sc3.Value < 0 Then
                        Linea_4_SpeseAbbuoni_sconto3 = "MG"
                        Linea_4_Percc3 = Rs1!Sc3.Value * -1
                    End If

                    ' indicatore tipo abbuoni  per attivare AH8
                    Linea_wrk_Importo = 0

                    ' The amount is taken as stored. It is not recomputed here from quantity,
                    ' price and discounts.
                    Linea_5_Importo = Rs1!Importo.Value

                    Dim Linea_5_CodiceIva As String = Rs1!CodIva.Value
                    ' An empty VAT code, or a zero amount, takes the code of the last non-zero row
                    ' (CodIvaBollo). This way descriptive rows still carry a rate or Natura
                    ' consistent with the document.
                    If Linea_5_CodiceIva = "" Then
                        Linea_5_CodiceIva = CodIvaBollo
                    End If
                    If Linea_5_Importo = 0 Then
                        Linea_5_CodiceIva = CodIvaBollo
                    End If
                    ' The rate is looked up on codiciiva using the resolved VAT code.
                    Linea_5_2_AliquotaIva = db.RicTabN("codiciiva", "Perc", "cod", Linea_5_CodiceIva)
                    ' The Natura comes from SettaNatura for the same resolved code, with the
                    ' cutoff and DtDoc.
                    Linea_5_2_Natura = SettaNatura(Linea_5_CodiceIva, DataDocCambioRiferimentoEnasarcoNelCodice, RsArticoli!DtDoc.Value, MsgErr, db)
                    ' Rate and Natura must exclude each other: a non-zero rate needs no Natura,
                    ' and a zero rate needs one.
                    If Linea_5_2_AliquotaIva <> 0 And Linea_5_2_Natura <> "" Then
                        MsgErr += vbCrLf + vbCrLf + "Eliminare il campo Natura sul codice iva " + Linea_5_CodiceIva + vbCrLf + "codice errore 00400: 2.2.1.14 <Natura> presente a fronte di 2.2.1.12 <AliquotaIVA> diversa da zero"
                    End If
                    If Linea_5_2_AliquotaIva = 0 And Linea_5_2_Natura = "" Then
                        MsgErr += vbCrLf + vbCrLf + "Inserire il campo Natura sul codice iva " + Linea_5_CodiceIva + vbCrLf + "codice errore 00401: 2.2.1.14 <Natura> non presente a fronte di 2.2.1.12 <AliquotaIVA> pari a zero"
                    End If

                    ' A zero-quantity row is treated as descriptive. Price, discounts and amount
                    ' are zeroed, so it adds nothing to the totals.
                    If Linea_3_4_Quantita = 0 Then
                        ' For example, a row with quantity 0, price 10 and amount 10 goes out with
                        ' price 0 and amount 0.
                        Linea_3_5_PrezzoUnitario = 0
                        Linea_4_Percc1 = 0
                        Linea_4_Percc2 = 0
                        Linea_4_Percc3 = 0
                        Linea_5_Importo = 0

                    End If


                    ' Exclusion applies only to zero-quantity rows and only when
                    ' EscludoRIgheDescrittive is set. The message is shown once per excluded row.
                    If escludoDescrittive = True And Linea_3_4_Quantita = 0 Then
                        ' An excluded row is not emitted and does not advance the line number.
                        MsgBox("Riga descrittiva " + Linea_3_3_Descrizione + " viene esclusa dalla fattura elettronica")
                    Else
                        ' Applied after the "Rif.cli." line break is added, so that break passes
                        ' through Sost1310 too.
                        If trasf1310 Then
                            ' Sost1310 receives the full description, including the "Rif.cli."
                            ' text when present.
                            Linea_3_3_Descrizione = Sost1310(Linea_3_3_Descrizione)
                        End If

                        ' ADG_R
                        Dim DatiRiga_TipoDato As String = ""
                        ' Up to three TipoDato groups come from ADG_R. They default to empty text,
                        ' zero and the no-date marker.
                        Dim DatiRiga_RiferimentoTesto As String = ""
                        Dim DatiRiga_RiferimentoNumero As Decimal = 0
                        Dim DatiRiga_RiferimentoData As Date = Ge.Dt010180()
                        Dim DatiRiga_TipoDato2 As String = ""
                        Dim DatiRiga_RiferimentoTesto2 As String = ""
                        Dim DatiRiga_RiferimentoNumero2 As Decimal = 0
                        Dim DatiRiga_RiferimentoData2 As Date = Ge.Dt010180()
                        Dim DatiRiga_TipoDato3 As String = ""
                        Dim DatiRiga_RiferimentoTesto3 As String = ""
                        Dim DatiRiga_RiferimentoNumero3 As Decimal = 0
                        Dim DatiRiga_RiferimentoData3 As Date = Ge.Dt010180()
                        ' Matched by the invoice row's ID. Only the row that is current after Open
                        ' is read, so one ADG_R row per invoice row is used.
                        Rs2.Open(db, "select * from ADG_R where " + Ge.Cw("IdRigaFattura", "=", Rs1!ID.Value))
                        If Rs2.NoMatch = False Then
                            DatiRiga_TipoDato = Rs2!ADG_TipoDato1.Value
                            DatiRiga_RiferimentoTesto = Rs2!ADG_RiferimentoTesto1.Value
                            DatiRiga_RiferimentoNumero = Rs2!ADG_RiferimentoNumero1.Value
                            DatiRiga_RiferimentoData = Rs2!ADG_RiferimentoData1.Value
                            DatiRiga_TipoDato2 = Rs2!ADG_TipoDato2.Value
                            DatiRiga_RiferimentoTesto2 = Rs2!ADG_RiferimentoTesto2.Value
                            DatiRiga_RiferimentoNumero2 = Rs2!ADG_RiferimentoNumero2.Value
                            DatiRiga_RiferimentoData2 = Rs2!ADG_RiferimentoData2.Value
                            DatiRiga_TipoDato3 = Rs2!ADG_TipoDato3.Value
                            DatiRiga_RiferimentoTesto3 = Rs2!ADG_RiferimentoTesto3.Value
                            DatiRiga_RiferimentoNumero3 = Rs2!ADG_RiferimentoNumero3.Value
                            DatiRiga_RiferimentoData3 = Rs2!ADG_RiferimentoData3.Value
                        End If
                        Rs2.Dispose()

                        ' Cleared for every row, so a cassa or letter element appears only on the
                        ' line that takes it.
                        TipoCassaPrevid = ""
                        DescTipoCassaPrevid = ""
                        Dim AliquotaCassaPrevid2 As Decimal = 0
                        ' The date of the cassa or letter element. It stays the no-date marker
                        ' unless one is set below.
                        Dim DataCambioCodRit As Date = Ge.Dt010180()
                        ' The cassa previdenziale (documents before the cutoff) and the letter of
                        ' intent go only on the first emitted line that has non-zero quantity.
                        ' Clearing CodTipoCassaPrevidenziale and NumeroLetteraIntento afterwards
                        ' makes each appear at most once. The letter also needs Natura N3.5.
                        If Linea_3_4_Quantita <> 0 Then
                            ' The Enasarco cassa goes on a line only before the cutoff. After it,
                            ' the withholding travels in DatiRitenuta instead.
                            If RsArticoli!DtDoc.Value < DataDocCambioRiferimentoEnasarcoNelCodice Then
                                If CodTipoCassaPrevidenziale <> "" Then
                                    TipoCassaPrevid = CodTipoCassaPrevidenziale
                                    DescTipoCassaPrevid = DescrTipoCassaPrevidenziale
                                    AliquotaCassaPrevid2 = AliquotaCassaPrevidenziale
                                    DataCambioCodRit = DataCassaPrevidenziale
                                    CodTipoCassaPrevidenziale = ""
                                End If
                            End If
                            ' When the first line with a quantity has a Natura other than N3.5,
                            ' the letter moves on to the next such line.
                            If NumeroLetteraIntento <> "" And Linea_5_2_Natura = "N3.5" Then
                                TipoCassaPrevid = "INTENTO"
                                DescTipoCassaPrevid = NumeroLetteraIntento
                                ' The letter of intent carries no rate, so the amount slot is
                                ' passed as zero.
                                AliquotaCassaPrevid2 = 0
                                DataCambioCodRit = DataLetteraIntento
                                NumeroLetteraIntento = ""
                            End If
                        End If

                        ' The administration reference is taken per row, as stored in RifAmm.
                        Cod_RifAmm = Rs1!RifAmm.Value
                        ' Incremented only for lines actually emitted, so NumeroLinea stays
                        ' contiguous across rows, payment lines and varie.
                        Linea_7_NumLinea += 1
                        ' All line data go to DettaglioLinee together with DecQ, including the
                        ' three ADG_R groups and any cassa or letter element.
                        StringaXml += DettaglioLinee(Linea_7_NumLinea, Linea_3_1_CodiceTipo, Linea_3_2_CodiceValore, Linea_3_3_Descrizione, Linea_3_4_Quantita, _
                        Linea_3_1_QuantitaUm, Linea_3_5_PrezzoUnitario, Linea_4_SpeseAbbuoni, Linea_4_Percc1, Linea_4_Importo1, Linea_4_SpeseAbbuoni_sconto2, _
                        Linea_4_Percc2, Linea_4_Importo2, Linea_4_SpeseAbbuoni_sconto3, Linea_4_Percc3, Linea_wrk_Importo, _
                        Linea_5_Importo, Linea_5_2_AliquotaIva, Linea_5_2_Natura, Cod_RifAmm, TipoCassaPrevid, DescTipoCassaPrevid, AliquotaCassaPrevid2, DataCambioCodRit, _
                        DatiRiga_TipoDato, DatiRiga_RiferimentoTesto, DatiRiga_RiferimentoNumero, DatiRiga_RiferimentoData, DatiRiga_TipoDato2, DatiRiga_RiferimentoTesto2, DatiRiga_RiferimentoNumero2, DatiRiga_RiferimentoData2, DatiRiga_TipoDato3, DatiRiga_RiferimentoTesto3, DatiRiga_RiferimentoNumero3, DatiRiga_RiferimentoData3, DecQ)
                    End If
                End If
                Rs1.MoveNext()
            Loop
            Rs1.Dispose()
        End If

        ' x autofattura
        If RsFatture Is Nothing Then
            ' Self-billing writes one line per VAT slot with a non-zero total. Each line has
            ' quantity 1, and its price and amount both equal the taxable.
            Linea_3_5_PrezzoUnitario = 0
            Linea_5_Importo = 0
            Linea_5_2_AliquotaIva = 0
            Linea_5_2_Natura = ""
            For conta = 1 To 6
                If TotImp(conta) <> 0 Or TotIva(conta) <> 0 Then
                    ' For example, a slot with TotImp 500, TotIva 110 and a 22 percent code gives
                    ' a line with price 500, amount 500 and rate 22.
                    Linea_5_2_Natura = SettaNatura(Ven1(conta), DataDocCambioRiferimentoEnasarcoNelCodice, RsArticoli!DtDoc.Value, MsgErr, db)
                    Linea_5_2_AliquotaIva = db.RicTabN("codiciiva", "Perc", "cod", Ven1(conta))

                    Linea_3_5_PrezzoUnitario = TotImp(conta)

                    Linea_5_Importo = TotImp(conta)

                    Linea_7_NumLinea += 1
                    ' The description is fixed as "Autofattura", with no discounts and no extra
                    ' data, and 0 is passed in the DecQ position.
                    StringaXml += DettaglioLinee(Linea_7_NumLinea, "", "", "Autofattura", 1, "", Linea_3_5_PrezzoUnitario, "", 0, 0, "", 0, 0, "", 0, 0, Linea_5_Importo, Linea_5_2_AliquotaIva, Linea_5_2_Natura, "", "", "", 0, Ge.Dt010180(), "", "", 0, Ge.Dt010180(), "", "", 0, Ge.Dt010180(), "", "", 0, Ge.Dt010180(), 0)
                End If
            Next
        End If

        ' dati pagamento

        Dim ScadenzePaga_Data(50) As Date
        Dim ScadenzePaga_Importo(50) As Decimal
        Dim ScadenzePaga_Codic(50) As String
        Dim ScadenzePaga_CodiceModPag(50) As String
        If Not (RsFatture Is Nothing) Then
            Dim ScadenzePaga_Note As String = ""
            Dim ScadenzePaga_Banca As String = ""
            Dim Der_Rata As String = ""
            ' ScadenzePagamento fills the installment arrays and Der_Rata, the text used for the
            ' installment line below.
            ScadenzePagamento(RsArticoli!Articolo.Value, ScadenzePaga_Data, ScadenzePaga_Importo, ScadenzePaga_Codic, ScadenzePaga_CodiceModPag, ScadenzePaga_Note, ScadenzePaga_Banca, Der_Rata, db)
            ' EscludoRIgheDescrittive also suppresses both descriptive payment lines.
            If Not escludoDescrittive Then
                ' causale pagamento da riga
                If RsFatture!DescrPagamento.Value <> "" Then
                    ' The payment description line is purely textual: its quantity, price and
                    ' amount are all zero.
                    Linea_3_3_Descrizione = "Pagamento: " + RsFatture!DescrPagamento.Value
                    Linea_3_1_CodiceTipo = ""
                    Linea_3_2_CodiceValore = ""
                    Linea_3_4_Quantita = 0
                    Linea_3_1_QuantitaUm = ""
                    Linea_3_5_PrezzoUnitario = 0
                    Linea_4_SpeseAbbuoni = ""
                    Linea_4_Percc1 = 0
                    Linea_4_Importo1 = 0
                    Linea_4_SpeseAbbuoni_sconto2 = ""
                    Linea_4_Percc2 = 0
                    Linea_4_Importo2 = 0
                    Linea_4_SpeseAbbuoni_sconto3 = ""
                    Linea_4_Percc3 = 0
                    Linea_wrk_Importo = 0
                    Linea_5_Importo = 0
                    ' The rate and Natura follow CodIvaBollo, so this zero-amount line carries a
                    ' VAT code consistent with the document.
                    Linea_5_2_AliquotaIva = db.RicTabN("codiciiva", "Perc", "cod", CodIvaBollo)
                    Linea_5_2_Natura = SettaNatura(CodIvaBollo, DataDocCambioRiferimentoEnasarcoNelCodice, RsArticoli!DtDoc.Value, MsgErr, db)
                    Linea_7_NumLinea += 1
                    StringaXml += DettaglioLinee(Linea_7_NumLinea, Linea_3_1_CodiceTipo, Linea_3_2_CodiceValore, Linea_3_3_Descrizione, Linea_3_4_Quantita, _
                    Linea_3_1_QuantitaUm, Linea_3_5_PrezzoUnitario, Linea_4_SpeseAbbuoni, Linea_4_Percc1, Linea_4_Importo1, Linea_4_SpeseAbbuoni_sconto2, _
                    Linea_4_Percc2, Linea_4_Importo2, Linea_4_SpeseAbbuoni_sconto3, Linea_4_Percc3, Linea_wrk_Importo, _
                    Linea_5_Importo, Linea_5_2_AliquotaIva, Linea_5_2_Natura, "", "", "", 0, Ge.Dt010180(), _
                    "", "", 0, Ge.Dt010180(), "", "", 0, Ge.Dt010180(), "", "", 0, Ge.Dt010180(), DecQ)
                End If

                ' scadenze del pagamento da dettaglio

                If RsFatture!StScadPag.Value = True AndAlso RsFatture!StScadPag.Value = True Then
                    ' The installment text line is written only when StScadPag is set and Der_Rata
                    ' is not empty.
                    If Der_Rata <> "" Then
                        Linea_3_3_Descrizione = "Scadenze pagamento: " + Der_Rata
                        Linea_3_1_CodiceTipo = ""
                        Linea_3_2_CodiceValore = ""
                        Linea_3_4_Quantita = 0
                        Linea_3_1_QuantitaUm = ""
                        Linea_3_5_PrezzoUnitario = 0
                        Linea_4_SpeseAbbuoni = ""
                        Linea_4_Percc1 = 0
                        Linea_4_Importo1 = 0
                        Linea_4_SpeseAbbuoni_sconto2 = ""
                        Linea_4_Percc2 = 0
                        Linea_4_Importo2 = 0
                        Linea_4_SpeseAbbuoni_sconto3 = ""
                        Linea_4_Percc3 = 0
                        Linea_wrk_Importo = 0
                        Linea_5_Importo = 0
                        Linea_5_2_AliquotaIva = db.RicTabN("codiciiva", "Perc", "cod", CodIvaBollo)
                        Linea_5_2_Natura = SettaNatura(CodIvaBollo, DataDocCambioRiferimentoEnasarcoNelCodice, RsArticoli!DtDoc.Value, MsgErr, db)
                        Linea_7_NumLinea += 1
                        StringaXml += DettaglioLinee(Linea_7_NumLinea, Linea_3_1_CodiceTipo, Linea_3_2_CodiceValore, Linea_3_3_Descrizione, Linea_3_4_Quantita, _
                        Linea_3_1_QuantitaUm, Linea_3_5_PrezzoUnitario, Linea_4_SpeseAbbuoni, Linea_4_Percc1, Linea_4_Importo1, Linea_4_SpeseAbbuoni_sconto2, _
                        Linea_4_Percc2, Linea_4_Importo2, Linea_4_SpeseAbbuoni_sconto3, Linea_4_Percc3, Linea_wrk_Importo, _
                        Linea_5_Importo, Linea_5_2_AliquotaIva, Linea_5_2_Natura, "", "", "", 0, Ge.Dt010180(), _
                        "", "", 0, Ge.Dt010180(), "", "", 0, Ge.Dt010180(), "", "", 0, Ge.Dt010180(), DecQ)
                    End If
                End If
            End If
        End If

        ' Skipped in self-billing. The running line number and the XML are handed to
        ' InserisceVarie for each of the five entries.
        If Not (RsFatture Is Nothing) Then
            ' The five "varie" entries are appended after all other lines, so they always come
            ' last.
            InserisceVarie(1, RsFatture!varie1.Value, RsFatture!TipoDoc.Value, CodIvaBollo, DataDocCambioRiferimentoEnasarcoNelCodice, RsArticoli!dtdoc.Value, Linea_7_NumLinea, StringaXml, MsgErr, db)
            InserisceVarie(2, RsFatture!varie2.Value, RsFatture!TipoDoc.Value, CodIvaBollo, DataDocCambioRiferimentoEnasarcoNelCodice, RsArticoli!dtdoc.Value, Linea_7_NumLinea, StringaXml, MsgErr, db)
            InserisceVarie(3, RsFatture!varie3.Value, RsFatture!TipoDoc.Value, CodIvaBollo, DataDocCambioRiferimentoEnasarcoNelCodice, RsArticoli!dtdoc.Value, Linea_7_NumLinea, StringaXml, MsgErr, db)
            InserisceVarie(4, RsFatture!varie4.Value, RsFatture!TipoDoc.Value, CodIvaBollo, DataDocCambioRiferimentoEnasarcoNelCodice, RsArticoli!dtdoc.Value, Linea_7_NumLinea, StringaXml, MsgErr, db)
            InserisceVarie(5, RsFatture!varie5.Value, RsFatture!TipoDoc.Value, CodIvaBollo, DataDocCambioRiferimentoEnasarcoNelCodice, RsArticoli!dtdoc.Value, Linea_7_NumLinea, StringaXml, MsgErr, db)
        End If

        ' RIEPILOGHI PER ALIQUOTA IVA
        For Contatore = 1 To 6
            ' A slot with a VAT code but zero totals still gets a summary.
            If TotImp(Contatore) <> 0 Or TotIva(Contatore) <> 0 Or Ven1(Contatore) <> "" Then
                ' One summary per slot, built from Ven1, the VAT code of that slot.
                Dim Iva_natura As String = SettaNatura(Ven1(Contatore), DataDocCambioRiferimentoEnasarcoNelCodice, RsArticoli!DtDoc.Value, MsgErr, db)
                Dim Iva_AliquotaIva As Decimal = db.RicTabN("codiciiva", "Perc", "cod", Ven1(Contatore))
                Dim Iva_ImponibileImporto As Decimal = TotImp(Contatore)
                Dim Iva_Imposta As Decimal = TotIva(Contatore)
                ' The default esigibilità is immediate ("I").
                Dim Iva_EsigibilitaIva As String = "I"
                ' The EP flag on the entry, combined with RivaSplitPayment just below.
                Dim Iva_splitPayment As Boolean = RsArticoli!EP.Value
                ' When both flags are set, the warning is shown and "D" wins because it is
                ' assigned last.
                If RivaSplitPayment = True And Iva_splitPayment Then
                    ' This is only a warning, and the build continues.
                    MsgBox("Non è corretto che in anagrafica cliente sia impostata l'iva differita e la fattura sia soggetta allo split payment")
                End If
                If RivaSplitPayment Then
                    Iva_EsigibilitaIva = "S"
                End If
                If Iva_splitPayment Then
                    Iva_EsigibilitaIva = "D"
                End If

                ' The comparison is strict, so a document dated exactly on the cutoff is not
                ' checked here.
                If RsArticoli!DtDoc.Value > DataDocCambioRiferimentoEnasarcoNelCodice Then
                    If Iva_natura = "N6" OrElse Iva_natura = "N3" OrElse Iva_natura = "N2" Then
                        If Iva_natura.Contains(".") = False Then
                            MsgErr += vbCrLf + vbCrLf + "il campo Natura " + Iva_natura + " non è più ammesso"
                        End If
                    End If
                End If

                ' Any N6 nature is incompatible with split payment (S).
                If Iva_EsigibilitaIva = "S" AndAlso (Iva_natura = "N6" Or Iva_natura = "N6.1" Or Iva_natura = "N6.2" Or Iva_natura = "N6.3" Or Iva_natura = "N6.4" _
                   Or Iva_natura = "N6.5" Or Iva_natura = "N6.6" Or Iva_natura = "N6.7" Or Iva_natura = "N6.8" Or Iva_natura = "N6.9") Then
                    ' Error 00420 is reported for N6 and for each N6.x subcode alike.
                    MsgErr += vbCrLf + vbCrLf + "codice iva " + Ven1(Contatore) + vbCrLf + "errore 00420 2.2.2.2 <Natura> con valore N6 (inversione contabile) a fronte di 2.2.2.7 <EsigibilitaIVA> uguale a S (scissione pagamenti)"
                End If

                ' 2.2.2.2	E	<Natura>	0-1	MS
                ' 2.2.2.2  Verifica che in presenza di <AliquotaIVA> = 0 l'elemento risulti valorizzato.
                If Iva_AliquotaIva <> 0 And Iva_natura <> "" Then
                    MsgErr += vbCrLf + vbCrLf + "Eliminare il campo Natura sul codice iva " + Ven1(Contatore) + vbCrLf + "codice errore 00430: 2.2.2.2 <Natura> presente a fronte di 2.2.2.1 <AliquotaIVA> diversa da zero"
                End If
                If Iva_AliquotaIva = 0 And Iva_natura = "" Then
                    MsgErr += vbCrLf + vbCrLf + "Inserire il campo Natura sul codice iva " + Ven1(Contatore) + vbCrLf + "codice errore 00429: 2.2.2.2 <Natura> non presente a fronte di 2.2.2.1 <AliquotaIVA> pari a zero"
                End If

                ' This runs after the S/N6 check at 815, so that check still sees the original
                ' esigibilità. With zero tax the element is emptied.
                If Iva_Imposta = 0 Then
                    Iva_EsigibilitaIva = ""
                End If
                Dim Iva_RiferimentoNormativo As String = ""
                ' RiferimentoNormativo is the VAT code description and is sent only when a Natura
                ' is present.
                If Iva_natura <> "" Then
                    Iva_RiferimentoNormativo = db.RicTabN("codiciiva", "Descrizione", "cod", Ven1(Contatore))
                End If

                ' NumeroLetteraIntento is still set only if no line took it. In that case every
                ' slot with non-zero tax shows this warning.
                If NumeroLetteraIntento <> "" Then
                    If Iva_Imposta <> 0 Then
                        MsgBox("Attenzione: sono presenti gli estremi lettera d'intento in fattura assogettata ad IVA " + vbCrLf + " (segnalazione non bloccante)", vbInformation)
                    End If
                End If

                ' The summaries are appended in slot order, from 1 to 6.
                StringaXml += DatiRiepilogo(Iva_AliquotaIva, Iva_ImponibileImporto, Iva_Imposta, Iva_natura, Iva_EsigibilitaIva, Iva_RiferimentoNormativo)
            End If
        Next
        StringaXml += "</DatiBeniServizi>" + vbCrLf + vbCrLf

        If Not (RsFatture Is Nothing) Then
            ' DatiPagamento is written only when StScadPag is set and at least one of the 50
            ' installments has a non-zero amount. Installments are counted first so TP02 (single)
            ' or TP01 (several) can be chosen before emitting.
            If RsFatture!StScadPag.Value = True Then
                ' DATI PAGAMENTO
                Dim NumeroRate As Integer = 0
                ' For example, slots holding 100, 0 and 200 count as 2 installments.
                For cont As Integer = 1 To 50
                    If ScadenzePaga_Importo(cont) <> 0 Then
                        NumeroRate += 1
                    End If
                Next
                If NumeroRate > 0 Then
                    Dim DatiPagam_Pagamento_2_ModalitaPagamento As String = ""

                    Dim DettaglioPagamento_2_1_DataScadenza As Date = Ge.Dt010180()

                    Dim DettaglioPagamento_2_2_ImportoPagamento_cioè_3_importo_pagamento_minore_zero As Decimal

                    ' Passed as the no-date marker, since the payment-delay element has no source
                    ' here.
                    Dim DettaglioPagamento_2_3_GiorniRitardoPagamento As Date = Ge.Dt010180()
                    Dim DettaglioPagamento_2_2_AliquotaScontoAntic As Integer = 0

                    ' Starts with the stored IBAN, which EstraiIbanBic then overwrites.
                    Dim Iban As String = RsFatture!Iban.Value
                    Dim Abi As String = ""
                    Dim Cab As String = ""
                    ' EstraiIbanBic overwrites Iban, Abi and Cab from the IBAN stored on the
                    ' invoice.
                    EstraiIbanBic(RsFatture!Iban.Value, Iban, Abi, Cab)

                    StringaXml += "<DatiPagamento>" + vbCrLf

                    If NumeroRate = 1 Then
                        ' One installment gives TP02, and more than one gives TP01.
                        StringaXml += "<CondizioniPagamento>TP02</CondizioniPagamento>"
                    Else
                        StringaXml += "<CondizioniPagamento>TP01</CondizioniPagamento>"
                    End If
                    StringaXml += vbCrLf
                    For conta As Integer = 1 To 50
                        If ScadenzePaga_Importo(conta) <> 0 Then
                            ' Each non-zero installment needs a payment mode. A missing one is
                            ' reported but the installment is still emitted.
                            If ScadenzePaga_CodiceModPag(conta) = "" Then
                                MsgErr += vbCrLf + vbCrLf + " è necessario inserire il modo pagamento (intervenire sulla scadenza riaprendo la fattura, inoltre è possibile impostarlo sulle rate pagamento del codice di pagamento)" + vbCrLf + "(si inserisce dal menu Archivi > CodiciPagamento)"
                            End If
                            ' The mode, due date and amount all come from the same slot index.
                            DatiPagam_Pagamento_2_ModalitaPagamento = ScadenzePaga_CodiceModPag(conta)
                            DettaglioPagamento_2_1_DataScadenza = ScadenzePaga_Data(conta)
                            DettaglioPagamento_2_2_AliquotaScontoAntic = 0
                            If DettaglioPagamento_2_2_AliquotaScontoAntic < 0 Then
                                DettaglioPagamento_2_2_AliquotaScontoAntic = 0
                            End If
                            DettaglioPagamento_2_2_ImportoPagamento_cioè_3_importo_pagamento_minore_zero = ScadenzePaga_Importo(conta)

                            ' The IBAN and ABI go into each payment detail, so every installment
                            ' names the same bank.
                            StringaXml += DettaglioPagamento(DatiPagam_Pagamento_2_ModalitaPagamento, DettaglioPagamento_2_3_GiorniRitardoPagamento, DettaglioPagamento_2_2_AliquotaScontoAntic, DettaglioPagamento_2_1_DataScadenza, DettaglioPagamento_2_2_ImportoPagamento_cioè_3_importo_pagamento_minore_zero, Iban, Abi)
                        End If
                    Next

                    StringaXml += "</DatiPagamento>" + vbCrLf
                End If
            End If
        End If
        If Not (RsFatture Is Nothing) Then
            ' Only the value -1 enables the courtesy PDF; "1" does not.
            If Val(Ge.ReadINIfileNew(rsInifile, "RegFatture", "AllFattCort", "")) = -1 Then
                ' The courtesy PDF needs a full license. Without one, a notice is shown and no
                ' attachment is added.
                If Not Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.Full) Then
                    MsgBox("Per allegare documenti alla fattura elettronica è necessaria la licenza opzionale XPdf oppure la licenza Full", MsgBoxStyle.Information)
                Else
                    ' The PDF is read from the working folder under a fixed name, embedded as
                    ' base64, then deleted.
                    If StampaDiCortesiaInPdf(RsArticoli, RsFatture, db) Then
                        ' GetFileName on the fixed name returns that same name, so the file is
                        ' read relative to the current directory.
                        Dim NomeFile As String = System.IO.Path.GetFileName("FatturaDiCortesia.pdf")
                        Dim FormatoAttach = "PDF"
                        ' The whole file is read into memory and encoded as base64 for the
                        ' Attachment element.
                        Dim base64string As String = Convert.ToBase64String(IO.File.ReadAllBytes(NomeFile))
                        StringaXml += vbCrLf + "<Allegati>" + vbCrLf
                        StringaXml += "<NomeAttachment>" + NomeFile + "</NomeAttachment>" + vbCrLf
                        StringaXml += "<FormatoAttachment>" + FormatoAttach + "</FormatoAttachment>" + vbCrLf
                        StringaXml += "<DescrizioneAttachment>" + "Allegato" + "</DescrizioneAttachment>" + vbCrLf
                        StringaXml += "<Attachment>" + base64string + "</Attachment>" + vbCrLf
                        StringaXml += "</Allegati>" + vbCrLf
                        ' The file is deleted after embedding, so a later invoice builds its own
                        ' copy.
                        System.IO.File.Delete("FatturaDiCortesia.pdf")
                    End If
                End If
            End If
        End If
        If Not (RsFatture Is Nothing) Then
            ' Opens the archived document linked to the invoice id. ByteFattXmlNelDB tells it
            ' whether the bytes are kept in the database.
            Dim xArcDoc As New BrariZa.ArcDoc
            xArcDoc.Init(DbDitta.DirArcDoc, Ge, "EmissioneFatture", 0, RsFatture!id.Value, ByteFattXmlNelDB, db)
            ' The question is asked only when an archived PDF exists for this invoice.
            If xArcDoc.EsisteNomePdf Then
                ' No is the default button, so the archived PDF is attached only on an explicit
                ' Yes.
                If MsgBox("La fattura contiene un documento allegato" + vbCrLf + "Si vuole includere nella fattura elettronica il file allegato?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                    ' Only the file name goes into NomeAttachment. The full path is still used for
                    ' reading from disk.
                    Dim NomeFile As String = System.IO.Path.GetFileName(xArcDoc.NomePdf)

                    ' The format is declared as PDF whatever the file's extension is.
                    Dim FormatoAttach = "PDF"

                    Dim base64string
                    ' With ByteFattXmlNelDB the PDF bytes come from the archive record instead of
                    ' the file on disk.
                    If ByteFattXmlNelDB Then
                        base64string = Convert.ToBase64String(xArcDoc.ByteEffettivi)
                    Else
                        base64string = Convert.ToBase64String(IO.File.ReadAllBytes(xArcDoc.NomePdf))
                    End If

                    StringaXml += vbCrLf + "<Allegati>" + vbCrLf
                    StringaXml += "<NomeAttachment>" + NomeFile + "</NomeAttachment>" + vbCrLf
                    StringaXml += "<FormatoAttachment>" + FormatoAttach + "</FormatoAttachment>" + vbCrLf
                    StringaXml += "<DescrizioneAttachment>" + "Allegato" + "</DescrizioneAttachment>" + vbCrLf
                    StringaXml += "<Attachment>" + base64string + "</Attachment>" + vbCrLf
                    StringaXml += "</Allegati>" + vbCrLf
                End If
            End If
        End If

        ' The body and the root element close here, and nothing follows the attachments.
        StringaXml += "</FatturaElettronicaBody>" + vbCrLf
        StringaXml += "</p:FatturaElettronica>" + vbCrLf

        ' Rs1 and Rs2 are disposed after each use above; only these two remain open.
        RsAna.Dispose()
        rsInifile.Dispose()
        ' An empty string means the XML passed every check made here. The XML itself is in
        ' StringaXml either way.
        Return MsgErr
    End Function

End Module
