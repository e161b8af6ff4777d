' Fills a print template for one sales document (invoice, DDT, customer order or offer) through
' the Mpu writer St. It reads the header from RsFatt and RsArticoli, then looks up customer data
' in anagrafiche and document-type settings in TIPIFATTURE. The first NuovaRiga is followed by
' header, customer, payment and reference fields. Each FATTURE_R line then gets its own
' NuovaRiga/FineRiga row, with optional extra rows for management data. Totals, VAT, withholding,
' schedule, shipping and copy-label fields are written after the loop and end with one final
' FineRiga. Form-level state is used throughout: db, Ge, TipoLogiaDoc, DecQ, DecP and PivaDitta.
Imports MdbSQL
Imports GeneralCls.GeneralCls
Imports XMLFatture.Documento.Allegati
Imports InvioFatture.AziendeSendAFc
Imports XMLImportaFatture
Imports Utility

Partial Public Class RegFatture
    Inherits System.Windows.Forms.Form

    'Stampa dei documenti di vendita
    Sub StampaDocumento_Nuovo(ByVal nCopia As Integer, ByVal StampoMitt As Boolean, ByVal RsFatt As Recordset, ByVal RsArticoli As Recordset, ByVal St As MpuRe2.Mpu)
        ' Both totals are passed to FunzioniComuni.TotaliImponibileEdIva below and summed into
        ' TotIvato; that call, and every use of these two, is skipped when an order or offer is
        ' printed without amounts.
        Dim TotImp As Decimal = 0
        Dim TotIva As Decimal = 0

        Dim a As String
        ' The print type decides whether payment, VAT table, TOTIVA and TOTFAT are written
        ' (skipped for "c-DDT" and "f-DDT"), whereas TipoLogiaDoc drives the price and amount
        ' choices.
        Dim TipoStampa As String = db.RicTabN("TIPIFATTURE", "TIPOSTAMPA", New Object() {"COD", RsFatt.Field("TIPODOC").Value})
        Dim ModelloStampa As String = db.RicTabN("TIPIFATTURE", "MODELLOSTAMPA", New Object() {"COD", RsFatt.Field("TIPODOC").Value})
        Dim TotColliAuto As Boolean = db.RicTabN("TIPIFATTURE", "TotColliAuto", New Object() {"COD", RsFatt.Field("TIPODOC").Value})
        ' When this document-type flag is true, the public-administration references (order, CUP,
        ' CIG, job, linked invoice) are not prefixed to the RifCli field.
        Dim NoDatiPaSuRifCli As Boolean = db.RicTabN("TIPIFATTURE", "NoDatiPaSuRifCli", New Object() {"COD", RsFatt.Field("TIPODOC").Value})
        ' Any nonzero numeric INI value keeps the expected delivery date only in its own column;
        ' an empty or non-numeric entry gives Val = 0, so the date is also appended to the line
        ' description.
        Dim warn_DtConsPrevInColonna As Boolean = (Val(Ge.ReadINIfile(db, "Varie", "DtConsPrevInColonna", "")) <> 0)

        'documenti senza prezzi ( 04.01.2020 ) --------------------------------------------------------------------------------------------
        Dim DDTConPrezzi As Boolean = True
        ' Non-DDT documents keep DDTConPrezzi = True, so invoices always print prices and amounts;
        ' for DDTs the document-type setting applies.
        If TipoLogiaDoc = "c-DDT" Or TipoLogiaDoc = "f-DDT" Then
            DDTConPrezzi = db.RicTabN("TIPIFATTURE", "DDTCONPREZZI", New Object() {"COD", RsFatt.Field("TIPODOC").Value})
            ' The customer's StPrezziCli can only turn prices on for a DDT, never off: a True here
            ' wins over a False document-type setting.
            If db.RicTabN("anagrafiche", "StPrezziCli", New Object() {"CFP", RsArticoli.Field("CFP").Value, "COD", RsArticoli.Field("conto").Value}) = True Then
                DDTConPrezzi = True
            End If
        End If
        'fine documenti senza prezzi ------------------------------------------------------------------------------------------------------

        'documenti senza importi ( 06.01.2020 ) --------------------------------------------------------------------------------------------
        Dim StampoSenzaImporti As Boolean = False
        ' Only customer orders and offers can be printed without amounts, and only when the
        ' customer record asks for it via NoImportiSuOrdini.
        If TipoLogiaDoc = "c-ORD" Or TipoLogiaDoc = "c-OFF" Then
            StampoSenzaImporti = db.RicTabN("anagrafiche", "NoImportiSuOrdini", New Object() {"CFP", RsArticoli.Field("CFP").Value, "COD", RsArticoli.Field("conto").Value})
        End If
        'fine documenti senza importi -----------------------------------------------------------------------------------------------------

        St.NuovaRiga()
        St.StCampo("TIPODOC", RsFatt.Field("TIPODOC").Value, "")
        ' The invoice-specific description is preferred; an empty DESCRPERFAT falls back to the
        ' general description of the document type.
        a = db.RicTabN("TIPIFATTURE", "DESCRPERFAT", New Object() {"COD", RsFatt.Field("TIPODOC").Value})
        If a = "" Then a = db.RicTabN("TIPIFATTURE", "DESCRizione", New Object() {"COD", RsFatt.Field("TIPODOC").Value})
        St.StCampo("DESCRTIPODOC", a, "")
        a = RsArticoli.Field("NDoc").Value
        St.StCampo("NDoc", a, "")
        St.StCampo("DtDoc", RsArticoli.Field("DtDoc").Value, "")

        St.StCampo("cfp", RsArticoli.Field("cfp").Value, "")
        St.StCampo("conto", RsArticoli.Field("conto").Value, "")
        ' 28.02.2017
        a = db.RicTabN("anagrafiche", "PIVA", New Object() {"CFP", RsArticoli.Field("CFP").Value, "COD", RsArticoli.Field("conto").Value})
        ' Piva is the country code, a space, then the VAT number, e.g. IDPAESE "IT" and PIVA
        ' "12345678901" give "IT 12345678901"; with an empty country code the text starts with a
        ' space.
        a = db.RicTabN("anagrafiche", "IDPAESE", New Object() {"CFP", RsArticoli.Field("CFP").Value, "COD", RsArticoli.Field("conto").Value}) & " " & a
        St.StCampo("Piva", a, "")
        St.StCampo("CODFISC", db.RicTabN("anagrafiche", "CODFISC", New Object() {"CFP", RsArticoli.Field("CFP").Value, "COD", RsArticoli.Field("conto").Value}), "")

        St.StCampo("VARIE1", RsFatt.Field("VARIE1").Value, "")

        ' Payment, IBAN, BIC and bank fields are left out for both DDT print types.
        If TipoStampa <> "c-DDT" And TipoStampa <> "f-DDT" Then
            St.StCampo("PAGAMENTO", RsArticoli.Field("PAGAMENTO").Value, "")
            St.StCampo("DESCRPAGAMENTO", RsFatt.Field("DESCRPAGAMENTO").Value, "")
            ' The labelled IBAN field is written only when an IBAN is stored, so the template
            ' shows nothing instead of a bare "Iban ".
            If RsFatt.Field("IBAN").Value <> "" Then
                St.StCampo("IBAN", "Iban " + RsFatt.Field("IBAN").Value, "")
            End If

            Dim Piban As String = ""
            Dim PBIC As String = ""
            Dim PBANCA As String = ""
            ' Splits the stored Iban text into IBAN and BIC parts, which are printed without the
            ' "Iban " prefix used above.
            FunzioniComuni.EstraiIbanBic(RsFatt.Field("Iban").Value, Piban, PBIC, PBANCA)
            St.StCampo("IBANsenzaScritta", Piban, "")
            St.StCampo("BIC", PBIC, "")
            St.StCampo("BANCA", RsFatt.Field("BANCA").Value, "")
        End If

        St.StCampo("RagSocA", RsFatt.Field("RAGSOCA").Value, "")
        a = db.RicTabN("anagrafiche", "Agente", New Object() {"CFP", RsArticoli.Field("CFP").Value, "COD", RsArticoli.Field("conto").Value})
        ' The agent code comes from the document, and its name is looked up in WAgenti by that
        ' code.
        St.StCampo("Agente", RsFatt.Field("Agente").Value, "")
        St.StCampo("NomeAgente", db.RicTabN("WAgenti", "Nome", New Object() {"cod", RsFatt.Field("Agente").Value}), "")
        Dim telef As String
        telef = db.RicTabN("anagrafiche", "Telef", New Object() {"CFP", RsArticoli.Field("CFP").Value, "COD", RsArticoli.Field("conto").Value})
        St.StCampo("Telefono", telef, "")
        St.StCampo("CodForn", db.RicTabN("anagrafiche", "CodForn", New Object() {"CFP", RsArticoli.Field("CFP").Value, "COD", RsArticoli.Field("conto").Value}), "")
        St.StCampo("CodDestFatXml", db.RicTabN("anagrafiche", "CodDestFatXml", New Object() {"CFP", RsArticoli.Field("CFP").Value, "COD", RsArticoli.Field("conto").Value}), "")

        St.StCampo("Attenz", RsFatt.Field("Attenz").Value, "")
        ' a collects the public-administration references that are prefixed to RifCli; Ge.Dt010180
        ' is treated throughout as "no date".
        a = ""
        If Not NoDatiPaSuRifCli Then
            ' Trace: PaOrdine "123" with a date D and CUP "X" gives "Ordine 123 del D" plus a
            ' space, then " CUP=X" and a space, then another space at the end, so pieces can be
            ' separated by two spaces.
            If RsFatt.Field("PaOrdine").Value <> "" Then
                a = a + "Ordine " + RsFatt.Field("PaOrdine").Value
            End If
            ' The order date is appended even when PaOrdine is empty, which yields a text starting
            ' with " del ".
            If RsFatt.Field("PaDataOrdine").Value <> Ge.Dt010180 Then
                a = a & " del " & Ge.DtToString(RsFatt.Field("PaDataOrdine").Value)
            End If
            If a <> "" Then
                a = a & " "
            End If
            If RsFatt.Field("PaCUP").Value <> "" Then
                a = a + " CUP=" + RsFatt.Field("PaCUP").Value
            End If
            If a <> "" Then
                a = a & " "
            End If
            If RsFatt.Field("PaCIG").Value <> "" Then
                a = a + " CIG=" + RsFatt.Field("PaCIG").Value
            End If
            ' Job and linked-invoice references get no separator after the CIG, so the only space
            ' between them is the leading one in each label.
            If RsFatt.Field("PaCommessa").Value <> "" Then
                a = a + " Comm=" + RsFatt.Field("PaCommessa").Value
            End If
            If RsFatt.Field("IdDocumentoFatColl").Value <> "" Then
                a = a + " Fatt.coll.=" + RsFatt.Field("IdDocumentoFatColl").Value
            End If
            If RsFatt.Field("DataFatColl").Value <> Ge.Dt010180 Then
                a = a & " del " & Ge.DtToString(RsFatt.Field("DataFatColl").Value)
            End If
            If a <> "" Then
                a = a & " "
            End If
        End If
        ' The reference prefix comes first and the customer's own reference text follows it
        ' directly.
        St.StCampo("RifCli", a + RsFatt.Field("RifCli").Value, "")
        St.StCampo("ChiaveRic", RsFatt.Field("ChiaveRic").Value, "")

        St.StCampo("PaOrdine", RsFatt.Field("PaOrdine").Value, "")
        St.StCampo("PaDataOrdine", RsFatt.Field("PaDataOrdine").Value, "")
        St.StCampo("PaCig", RsFatt.Field("PaCig").Value, "")
        St.StCampo("PaCup", RsFatt.Field("PaCup").Value, "")
        St.StCampo("PaCommessa", RsFatt.Field("PaCommessa").Value, "")

        ' 05.06.2018
        St.StCampo("Quadro", RsArticoli.Field("Quadro").Value, "")

        St.StCampo("CodDestFatXml", db.RicTabN("anagrafiche", "CodDestFatXml", New Object() {"CFP", RsArticoli.Field("CFP").Value, "COD", RsArticoli.Field("conto").Value}), "")
        St.StCampo("PecFatXml", db.RicTabN("anagrafiche", "PecFatXml", New Object() {"CFP", RsArticoli.Field("CFP").Value, "COD", RsArticoli.Field("conto").Value}), "")
        St.StCampo("NomeFileXml", RsFatt.Field("NomeFileXml").Value, "")

        ' If the licence check for this type fails, a FACSIMILE notice is written into the header;
        ' the teaching-licence case below writes the same field again when it also applies.
        If Not Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.Didattico) Then
            a = vbCrLf + vbCrLf + "Documento FACSIMILE" + vbCrLf + "Per gestire dati reali occorre la licenza TalreDor STANDARD oppure SILVER oppure GOLD."
            a += vbCrLf + "Senza acquistare la licenza puoi emettere fatture e ddt utilizzando i tipi documento Z1, Z2, Z3." + vbCrLf + vbCrLf + "Per ogni esigenza contatta supporto@assistenza.example "
            St.StCampo("FACSIMILE", a, "")
        End If
        If Ge.Didattico Then
            a = vbCrLf + vbCrLf + "Documento FACSIMILE" + vbCrLf + "questo documento è stato prodotto da TalreDor con licenza uso didattico" + vbCrLf + "utilizzabile esclusivamente presso le scuole autorizzate"
            St.StCampo("FACSIMILE", a, "")
        End If

        Dim rs As New Recordset
        ' Lines belong to the document through the Articolo key and are read in position order;
        ' the loop ends when NoMatch becomes true after MoveNext.
        rs.Open(db, "Select * from FATTURE_R where " & Ge.Cw("articolo", "=", RsArticoli.Field("Articolo").Value) & " order By posi", False)
        Do Until rs.NoMatch
            ' A line is dropped when it has no amount, is linked to a DDT or order (ArtDdtFat +
            ' ArtOrdFat not 0) and has no description. For example, Importo 0, ArtDdtFat 15 and an
            ' empty description prints nothing, while the same line with any description text is
            ' printed.
            If rs.Field("Importo").Value = 0 And rs.Field("ArtDdtFat").Value + rs.Field("ArtOrdFat").Value <> 0 And rs.Field("descrizione").Value = "" Then
                'ometto..
            Else
                Dim rsc As New Recordset
                ' The line-code table supplies the catalogue description, barcode, custom data and
                ' warehouse position printed on this row.
                rsc.Open(db, "Select * from CodiciRiga where " & Ge.Cw("Cod", "=", rs.Field("CodiceRiga").Value), False)
                St.NuovaRiga()
                St.StCampo("Posi", rs.Field("Posi").Value, "")
                St.StCampo("CodiceRiga", rs.Field("CodiceRiga").Value, "")

                '18.05.2017
                Dim desc As String = rs.Field("Descrizione").Value
                ' An administrative reference is appended to the line text, e.g. "Bolts" and "A12"
                ' give "Bolts rif.amm. A12".
                If rs.Field("RifAmm").Value <> "" Then
                    desc = desc + " rif.amm. " + rs.Field("RifAmm").Value
                End If
                ' The expected delivery date goes to its own field only when it is a real date.
                If rs.Field("DtConsPrev").Value <> Ge.Dt010180 Then
                    If rs.Field("DtConsPrev").Value <> Ge.Dt010180 Then
                        St.StCampo("DtConsPrev", rs.Field("DtConsPrev").Value, "")
                    End If
                End If

                ' With the INI flag off, a real delivery date is also appended on a new line of
                ' the description, so it can appear twice on the row.
                If warn_DtConsPrevInColonna = False Then
                    If rs.Field("DtConsPrev").Value <> Ge.Dt010180 Then
                        desc = desc + vbCrLf + "data consegna prevista " + rs.Field("DtConsPrev").Value
                    End If
                End If

                St.StCampo("Cdc", rs.Field("Cdc").Value, "")
                St.StCampo("CODPRCLI", rs.Field("CODPRCLI").Value, "")
                St.StCampo("Descrizione", desc, "")
                'fine


                St.StCampo("DescrizioneAnagrafica", rsc.Field("Descrizione").Value, "")
                St.StCampo("Umx", rs.Field("Umx").Value, "")
                St.StCampo("QuantitaUmx", rs.Field("QuantitaUmx").Value, "")
                St.StCampo("ConvUmx", rs.Field("ConvUmx").Value, "")
                St.StCampo("PesoUmx", rs.Field("PesoUmx").Value, "")
                St.StCampo("UM", rs.Field("UM").Value, "")
                ' Quantities are formatted with DecQ decimals and prices below with DecP, both as
                ' masks built by FunzioniComuni.MascheraConDecimali.
                St.StCampo("Quantita", rs.Field("Quantita").Value, FunzioniComuni.MascheraConDecimali(DecQ))

                ' Orders and offers decide from StampoSenzaImporti. Without amounts they still
                ' show price and discounts, but not Importo or codiva. All other types print the
                ' four fields only when DDTConPrezzi is true.
                Select Case TipoLogiaDoc
                    Case "c-ORD", "c-OFF"
                        If Not StampoSenzaImporti Then
                            St.StCampo("Prezzo", rs.Field("Prezzo").Value, FunzioniComuni.MascheraConDecimali(DecP))
                            St.StCampo("sconti", FunzioniComuni.StringaSconti(rs, db), "")
                            St.StCampo("Importo", rs.Field("Importo").Value, "")
                            ' The VAT code is shown only on lines with a nonzero amount, so
                            ' zero-value text lines carry no code.
                            If rs.Field("Importo").Value <> 0 Then
                                St.StCampo("codiva", rs.Field("codiva").Value, "")
                            End If
                        Else
                            St.StCampo("Prezzo", rs.Field("Prezzo").Value, FunzioniComuni.MascheraConDecimali(DecP))
                            St.StCampo("sconti", FunzioniComuni.StringaSconti(rs, db), "")
                        End If

                    Case Else
                        If DDTConPrezzi = True Then
                            St.StCampo("Prezzo", rs.Field("Prezzo").Value, FunzioniComuni.MascheraConDecimali(DecP))
                            St.StCampo("sconti", FunzioniComuni.StringaSconti(rs, db), "")
                            St.StCampo("Importo", rs.Field("Importo").Value, "")
                            If rs.Field("Importo").Value <> 0 Then
                                St.StCampo("codiva", rs.Field("codiva").Value, "")
                            End If
                        End If

                End Select

                St.StCampo("Lotto", rs.Field("Lotto").Value, "")
                ' The expiry date is printed as formatted text only when it is a real date.
                If rs.Field("DtScad").Value <> Ge.Dt010180 Then
                    St.StCampo("DtScad", Ge.DtToString(rs.Field("DtScad").Value), "")
                End If

                Dim nLot As Long
                Dim Lot As String
                Dim DtSca As Date
                ' NlLottoScar points to another fatture_r row by its nl key, and that row's lot
                ' and expiry are printed as the unloaded lot of this line.
                nLot = rs.Field("NlLottoScar").Value
                Lot = db.RicTabN("fatture_r", "Lotto", New Object() {"nl", nLot})
                DtSca = db.RicTabN("fatture_r", "DtScad", New Object() {"nl", nLot})
                St.StCampo("LottoScar", Lot, "")
                If DtSca <> Ge.Dt010180 Then
                    St.StCampo("DtScadLottocar", DtSca, "")
                End If

                St.StCampo("Barcode", rsc.Field("Barcode").Value, "")
                St.StCampo("DatoPers1", rsc.Field("DatoPers1").Value, "")
                St.StCampo("PosMag", rsc.Field("PosMag").Value, "")

                ' The detail row is closed here, so any management-data lines below become
                ' separate rows that carry only a Descrizione field.
                St.FineRiga()
                rsc.Dispose()

                ' For every company VAT number except one fixed value, the management data linked
                ' to this line in ADG_R are printed; only the first matching record is read.
                If PivaDitta <> "01971010184" Then
                    Dim rsadg As New Recordset
                    rsadg.Open(db, "select * from ADG_R where " & Ge.Cw("IdRigaFattura", "=", rs.Field("ID").Value), False)
                    If rsadg.NoMatch = False Then
                        ' Each of the three slots gets its own row when any of its parts is set:
                        ' non-empty type or text, nonzero number, or a date other than Dt010180.
                        If rsadg.Field("ADG_TipoDato1").Value <> "" Or rsadg.Field("ADG_RiferimentoTesto1").Value <> "" Or rsadg.Field("ADG_RiferimentoNumero1").Value <> 0 Or rsadg.Field("ADG_RiferimentoData1").Value <> Ge.Dt010180 Then
                            St.NuovaRiga()
                            Dim strDesc As String
                            ' Slot 1 breaks the line before the text reference and before the
                            ' number and date. Slots 2 and 3 break only after the heading and keep
                            ' the rest on one line.
                            strDesc = "Altri dati gestionali: Tipo dato " + rsadg.Field("ADG_TipoDato1").Value + vbCrLf + " Rif.testo " + rsadg.Field("ADG_RiferimentoTesto1").Value
                            If rsadg.Field("ADG_RiferimentoNumero1").Value <> 0 Then
                                strDesc = strDesc & vbCrLf & " Rif.numero " & rsadg.Field("ADG_RiferimentoNumero1").Value.ToString
                            End If
                            If rsadg.Field("ADG_RiferimentoData1").Value <> Ge.Dt010180 Then
                                strDesc = strDesc & vbCrLf & " Rif.data " & Ge.DtToString(rsadg.Field("ADG_RiferimentoData1").Value)
                            End If

                            St.StCampo("Descrizione", strDesc, "")
                            St.FineRiga()
                        End If
                        If rsadg.Field("ADG_TipoDato2").Value <> "" Or rsadg.Field("ADG_RiferimentoTesto2").Value <> "" Or rsadg.Field("ADG_RiferimentoNumero2").Value <> 0 Or rsadg.Field("ADG_RiferimentoData2").Value <> Ge.Dt010180 Then
                            St.NuovaRiga()
                            Dim strDesc As String
                            strDesc = "Altri dati gestionali:" + vbCrLf + "Tipo dato " + rsadg.Field("ADG_TipoDato2").Value + " Rif.testo " + rsadg.Field("ADG_RiferimentoTesto2").Value
                            If rsadg.Field("ADG_RiferimentoNumero2").Value <> 0 Then
                                strDesc = strDesc & " Rif.numero " & rsadg.Field("ADG_RiferimentoNumero2").Value.ToString
                            End If
                            If rsadg.Field("ADG_RiferimentoData2").Value <> Ge.Dt010180 Then
                                strDesc = strDesc & " Rif.data " & Ge.DtToString(rsadg.Field("ADG_RiferimentoData2").Value)
                            End If
                            St.StCampo("Descrizione", strDesc, "")
                            St.FineRiga()
                        End If
                        If rsadg.Field("ADG_TipoDato3").Value <> "" Or rsadg.Field("ADG_RiferimentoTesto3").Value <> "" Or rsadg.Field("ADG_RiferimentoNumero3").Value <> 0 Or rsadg.Field("ADG_RiferimentoData3").Value <> Ge.Dt010180 Then
                            St.NuovaRiga()
                            Dim strDesc As String
                            strDesc = "Altri dati gestionali:" + vbCrLf + "Tipo dato " + rsadg.Field("ADG_TipoDato3").Value + " Rif.testo " + rsadg.Field("ADG_RiferimentoTesto3").Value
                            If rsadg.Field("ADG_RiferimentoNumero3").Value <> 0 Then
                                strDesc = strDesc & " Rif.numero " & rsadg.Field("ADG_RiferimentoNumero3").Value.ToString
                            End If
                            If rsadg.Field("ADG_RiferimentoData3").Value <> Ge.Dt010180 Then
                                strDesc = strDesc & " Rif.data " & Ge.DtToString(rsadg.Field("ADG_RiferimentoData3").Value)
                            End If
                            St.StCampo("Descrizione", strDesc, "")
                            St.FineRiga()
                        End If
                    End If
                    ' Disposed whether or not a record was found, once per printed line.
                    rsadg.Dispose()

                End If
            End If
            rs.MoveNext()
        Loop
        rs.Dispose()

        ' Without amounts, the VAT table, taxable total, tax, grand total, withholdings and
        ' payment schedule are all left out.
        If (TipoLogiaDoc = "c-ORD" Or TipoLogiaDoc = "c-OFF") And (StampoSenzaImporti = True) Then
            'documento senza importi
            'omette l'intera tabella IVA e tutta la parte dei totali imponibile, tasse e totale da pagare

            'NOTE: attenzione ai campi Variabili situati in colonna a DX
            ' es: peso da stampare in stampante Oki decentrato in alto a dx dopo la scritta TOTALE DOCUMENTO
            '     lo devo stampare su DETTAGLIO (quando si stamperanno gli ordini, ricordarsi che tale campo variabile
            '     deve essere losco nell ultima riga di variabili sottostante / oppure il codice non sara corretto


        Else
            Dim TotIvato As Decimal
            ' Index 0 is not used; slots 1 to 6 hold up to six VAT rates with their taxable base,
            ' tax, code and description, filled by TotaliImponibileEdIva.
            Dim ImponibileIva(6) As Decimal
            Dim Iva(6) As Decimal
            Dim CodIva(6) As String
            Dim DesIva(6) As String

            FunzioniComuni.TotaliImponibileEdIva(RsArticoli.Field("Articolo").Value, ImponibileIva, Iva, CodIva, DesIva, TotImp, TotIva, db)
            If TipoStampa <> "c-DDT" And TipoStampa <> "f-DDT" Then
                ' A VAT slot is printed only when its base or tax is nonzero, so unused rates
                ' leave their template fields empty.
                If ImponibileIva(1) <> 0 Or Iva(1) <> 0 Then
                    St.StCampo("IMPONIBILE1", ImponibileIva(1), "")
                    St.StCampo("CODIVA1", CodIva(1), "")
                    St.StCampo("DESCRIVA1", DesIva(1), "")
                    St.StCampo("IVA1", Iva(1), "")
                End If
                If ImponibileIva(2) <> 0 Or Iva(2) <> 0 Then
                    St.StCampo("IMPONIBILE2", ImponibileIva(2), "")
                    St.StCampo("CODIVA2", CodIva(2), "")
                    St.StCampo("DESCRIVA2", DesIva(2), "")
                    St.StCampo("IVA2", Iva(2), "")
                End If
                If ImponibileIva(3) <> 0 Or Iva(3) <> 0 Then
                    St.StCampo("IMPONIBILE3", ImponibileIva(3), "")
                    St.StCampo("CODIVA3", CodIva(3), "")
                    St.StCampo("DESCRIVA3", DesIva(3), "")
                    St.StCampo("IVA3", Iva(3), "")
                End If
                If ImponibileIva(4) <> 0 Or Iva(4) <> 0 Then
                    St.StCampo("IMPONIBILE4", ImponibileIva(4), "")
                    St.StCampo("CODIVA4", CodIva(4), "")
                    St.StCampo("DESCRIVA4", DesIva(4), "")
                    St.StCampo("IVA4", Iva(4), "")
                End If
                If ImponibileIva(5) <> 0 Or Iva(5) <> 0 Then
                    St.StCampo("IMPONIBILE5", ImponibileIva(5), "")
                    St.StCampo("CODIVA5", CodIva(5), "")
                    St.StCampo("DESCRIVA5", DesIva(5), "")
                    St.StCampo("IVA5", Iva(5), "")
                End If
                If ImponibileIva(6) <> 0 Or Iva(6) <> 0 Then
                    St.StCampo("IMPONIBILE6", ImponibileIva(6), "")
                    St.StCampo("CODIVA6", CodIva(6), "")
                    St.StCampo("DESCRIVA6", DesIva(6), "")
                    St.StCampo("IVA6", Iva(6), "")
                End If
            End If

            ' The grand total is the taxable total plus tax, e.g. 1000 + 220 = 1220.
            TotIvato = TotImp + TotIva
            ' TOTIMP also appears on DDTs printed with prices, while TOTIVA and TOTFAT below stay
            ' off for both DDT print types.
            If DDTConPrezzi = True Then
                St.StCampo("TOTIMP", TotImp, "")
            End If

            If TipoStampa <> "c-DDT" And TipoStampa <> "f-DDT" Then
                St.StCampo("TOTIVA", TotIva, "")
                St.StCampo("TOTFAT", TotIvato, "")
            End If

            If DDTConPrezzi = True Then
                ' Index 0 is unused; slots 1 and 2 hold up to two withholdings, and the DesCasr
                ' texts are the ones printed as their descriptions.
                Dim DesRitenuta(2) As String
                Dim DesCasr(2) As String
                Dim ImpRitenuta(2) As Decimal
                FunzioniComuni.TotaliRitenute(RsArticoli.Field("Articolo").Value, DesRitenuta, DesCasr, ImpRitenuta, db)
                ' The amount due is shown only when some withholding exists, e.g. 1220 - (200 + 0)
                ' = 1020 printed as TOTDAPAGARE.
                If ImpRitenuta(1) <> 0 Or ImpRitenuta(2) <> 0 Then
                    Dim TotDapagare As Decimal
                    TotDapagare = TotIvato - (ImpRitenuta(1) + ImpRitenuta(2))
                    St.StCampo("DESCRRITENUTA1", DesCasr(1), "")
                    St.StCampo("IMPORTORITENUTA1", ImpRitenuta(1), "")
                    ' In Visual Basic an empty string compares equal to Nothing, so an empty
                    ' second description also leaves out the second withholding amount.
                    If DesCasr(2) <> Nothing Then
                        St.StCampo("DESCRRITENUTA2", DesCasr(2), "")
                        St.StCampo("IMPORTORITENUTA2", ImpRitenuta(2), "")
                    End If
                    St.StCampo("ScrittaTOTALEDAPAGARE", "Totale da pagare", "")
                    St.StCampo("TOTDAPAGARE", TotDapagare, "")
                End If

                ' The schedule is printed only when the document's StScadPag flag is set and
                ' ScadenzePagamento returns non-empty text; the per-date arrays are not printed
                ' here.
                If RsFatt.Field("StScadPag").Value = True Then
                    Dim banafipag As String = ""
                    Dim modpagfat As String = ""
                    Dim scadpagfat As String = ""
                    Dim DataScad(50) As Date
                    Dim Importo(50) As Decimal
                    Dim Fatt(50) As String
                    Dim ModPag(50) As String
                    FunzioniComuni.ScadenzePagamento(RsArticoli.Field("Articolo").Value, DataScad, Importo, Fatt, ModPag, banafipag, modpagfat, scadpagfat, db)

                    If scadpagfat <> "" Then
                        Dim ScrittaScad As String
                        ScrittaScad = db.RicTabN("TIPIFATTURE", "ScrittaScadenzePagamento", New Object() {"COD", RsFatt.Field("TIPODOC").Value})
                        ' Falls back to the default label when the document type has no text of
                        ' its own.
                        If ScrittaScad = "" Then ScrittaScad = "Scadenze pagamento"
                        St.StCampo("ScrittaSCADENZEPAGAMENTO", ScrittaScad, "")
                        St.StCampo("SCADENZEPAGAMENTO", scadpagfat, "")
                    End If
                End If
            End If
        End If

        St.StCampo("VARIE2", RsFatt.Field("VARIE2").Value, "")    'attenzione indicare TUTTE le V Variabili
        St.StCampo("VARIE3", RsFatt.Field("VARIE3").Value, "")
        St.StCampo("VARIE4", RsFatt.Field("VARIE4").Value, "")
        St.StCampo("VARIE5", RsFatt.Field("VARIE5").Value, "")

        ' The destination block is written only when a second company name exists; the label is
        ' the document-type text, or "Destinazione", followed by the destination code.
        If RsFatt.Field("RAGSOCB").Value <> "" Then
            '17-18.10.2022 ---------------------------------------------------------------
            Dim ScrittaDest As String
            ScrittaDest = db.RicTabN("TIPIFATTURE", "ScrittaDestinazione", New Object() {"COD", RsFatt.Field("TIPODOC").Value})
            If ScrittaDest = "" Then ScrittaDest = "Destinazione"
            St.StCampo("ScrittaDestinazione", ScrittaDest + " " + RsFatt.Field("CodDest").Value, "")
            '----------------------------------------------------------------------
            St.StCampo("RagSocB", RsFatt.Field("RAGSOCB").Value, "")
        End If

        St.StCampo("DESCRCAUTRASP", RsFatt.Field("DESCRCAUTRASP").Value, "")
        St.StCampo("DESCRVETTORE", RsFatt.Field("DESCRVETTORE").Value, "")
        ' Transport and porto are stored as codes and printed as the descriptions found in
        ' WTRASPORTO and WPORTO.
        St.StCampo("TRASPORTO", db.RicTabN("WTRASPORTO", "DESCRIZIONE", New Object() {"COD", RsFatt.Field("TRASPORTO").Value}), "")
        St.StCampo("DESCRASPETTO", RsFatt.Field("DESCRASPETTO").Value, "")

        St.StCampo("PORTO", db.RicTabN("WPORTO", "DESCRIZIONE", New Object() {"COD", RsFatt.Field("PORTO").Value}), "")

        St.StCampo("PESO", RsFatt.Field("PESO").Value, "")
        St.StCampo("COLLI", RsFatt.Field("COLLI").Value, "")
        St.StCampo("DataOraInizio", RsFatt.Field("DataOraInizio").Value, "")

        ' Copy numbers 1, 2 and 3 select the sender, recipient and carrier labels; any other
        ' number prints parentheses around spaces.
        If StampoMitt = True Then
            Select Case nCopia
                Case 1
                    St.StCampo("CopiaMDV", "(copia per il mittente)", "")
                Case 2
                    St.StCampo("CopiaMDV", "(copia per il destinatario)", "")
                Case 3
                    St.StCampo("CopiaMDV", "(copia per il vettore)", "")
                Case Else
                    St.StCampo("CopiaMDV", "(" & "                     " & ")", "")
            End Select
        End If
        ' The final FineRiga comes after all trailing document fields, which are written after the
        ' detail rows.
        St.FineRiga()
    End Sub


End Class
