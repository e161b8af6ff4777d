' Builds the FatturaElettronicaBody section of an electronic invoice as XML text and appends it to
' the caller's StringaXml, which is also returned. Totals, withholdings, stamp duty, pension-fund
' rows, references, line details, VAT summaries, payment terms and attachments are gathered in
' that order from the invoice header (RsFatture), the document row (RsArticoli) and the FATTURE_R
' detail rows, then emitted through helper builders. Problems found along the way are appended to
' StringaErrori, while a few are shown to the user with MsgBox. When RsFatture is Nothing, only
' autofattura lines and VAT summaries come from the six VAT slots, and every header-driven section
' is skipped. The closing root tag is written here, so this must be the last piece appended to the
' XML.
Imports MdbSQL
Imports System.IO
Imports BrariZa

Partial Module FunzioniComuni

    ''' <summary>
    ''' Returns the same string held in StringaXml after appending to it. DecQ is passed on to
    ''' DettaglioLinee for the regular lines, and 0 is passed for the autofattura lines.
    ''' RivaSplitPayment only affects EsigibilitaIVA in the summary. ByteFattXmlNelDB selects where
    ''' an archived attachment's bytes are read from.
    ''' </summary>
    Public Function CreaFatturaElettronicaBody(ByVal ByteFattXmlNelDB As Boolean, ByVal RsFatture As Recordset, ByVal RsArticoli As Recordset, ByRef StringaXml As String,
                                               ByVal DecQ As Integer, ByVal RivaSplitPayment As Boolean, ByVal db As Mdb, _
                                               ByRef StringaErrori As String) As String
        ' Totale is the taxable base plus VAT from the six VAT slots. It is used as the default
        ' ImportoTotaleDocumento.
        Dim Totale As Decimal
        Dim TotaleSoggetto As Decimal
        Dim TotaleIva As Decimal
        Dim TotaleRit As Decimal
        Dim Rs As New Recordset
        Dim Intento As Recordset
        Dim RsRaf As Recordset

        RsRaf = New Recordset
        ' The anagrafiche row matched on the document's CFP and conto. It is read only for the
        ' letter-of-intent fallback below, and it stays open until the end of the method.
        RsRaf.Open(db, "Select * from anagrafiche where " & Ge.Cw("CFP", RsArticoli.Field("CFP").Value) & " and " & Ge.Cw("COD", RsArticoli.Field("conto").Value))
        StringaXml &= "<FatturaElettronicaBody>" & vbCrLf

        StringaXml &= "<DatiGenerali>" & vbCrLf

        'TipoDocumento: Fattura=TD01
        Dim Quadro As String
        ' Arrays sized 6 are used through indices 1 to 6 in the loops below, and index 0 is never
        ' read. Each slot index holds one VAT code with its taxable amount and tax.
        Dim ImponibQuiva(6) As Decimal
        Dim ImpOrigQuiva(6) As Decimal
        Dim ImpCodIva(6) As String
        Dim CodiceNaturaQuiva(6) As String
        Quadro = RsArticoli.Field("Quadro").Value
        ' Fills the VAT slot arrays and the ByRef totals TotaleSoggetto and TotaleIva for this
        ' document.
        TotaliImponibileEdIva(RsArticoli.Field("Articolo").Value, ImponibQuiva, ImpOrigQuiva, ImpCodIva, CodiceNaturaQuiva, TotaleSoggetto, TotaleIva, db)
        Totale = TotaleSoggetto + TotaleIva

        Dim Rit(2) As Decimal
        Dim RitCod(2) As String
        Dim CodiceRitenuta(2) As String
        ' Fills up to two withholdings in indices 1 and 2, each with its amount and code, which
        ' later feed the two DatiRitenuta blocks.
        TotaliRitenute(RsArticoli.Field("Articolo").Value, CodiceRitenuta, RitCod, Rit, db)
        If Rit(1) <> 0 Or Rit(2) <> 0 Then
            TotaleRit = TotaleRit - (Rit(1) + Rit(2))
        End If

        ' Fixed cut-off date, parsed as month/day/year. Documents dated before it get the older
        ' treatment of Enasarco withholdings and of Natura codes in the checks below.
        Dim DataIniziovalidita As Date
        DataIniziovalidita = DateTime.ParseExact("12/11/2020", "MM/dd/yyyy", Nothing)


        Dim DatipCassaPrev1 As String  'FT05: cassapriv
        Dim DatipCassaPrev2 As String  'FT05: cassapriv
        DatipCassaPrev1 = ""
        DatipCassaPrev2 = ""
        Dim DatiRitEnasarco As Decimal
        Dim DatiRitDtPagame As Date
        ' Only one Enasarco withholding is accepted. The first one found fills the CASSA-PREV data
        ' that may later be attached to a detail line as AltriDatiGestionali. A second one leaves
        ' those values unchanged and only logs an error.
        For t As Integer = 1 To 2
            If Rit(t) <> 0 Then
                If db.RicTabN("Ritenute", "Enasarco", "Cod", CodiceRitenuta(t)) Then
                    If DatiRitEnasarco = 0 Then
                        DatipCassaPrev1 = "CASSA-PREV"
                        DatipCassaPrev2 = db.RicTabN("Ritenute", "Descrizione", "Cod", CodiceRitenuta(t))
                        DatiRitEnasarco = Rit(t)
                        DatiRitDtPagame = Ge.Dt010180()
                    Else
                        StringaErrori &= vbCrLf & vbCrLf & "Non è ammessa più di una ritenuta enasarco " & CodiceRitenuta(t)
                    End If
                End If
            End If
        Next

        Dim DatiIntento1 As String
        Dim DatiIntento2 As Date
        Dim Lintento As Boolean
        DatiIntento1 = ""
        DatiIntento2 = Ge.Dt010180()
        Lintento = False
        Intento = New Recordset
        ' An INTENTO row in ADG_R for this document means the letter of intent is already given at
        ' line level. In that case the customer-level intent from anagrafiche is not used.
        Intento.Open(db, "select * from ADG_R where " & Ge.Cw("articolo", "=", RsArticoli.Field("Articolo").Value) & " and " & Ge.Cw("ADG_TipoDato1", "INTENTO"))
        If Not Intento.NoMatch Then
            Lintento = True
        End If
        Intento.Dispose()
        ' With no document-level INTENTO row, the intent number and date come from the customer
        ' record. Either value may be empty, which leaves DatiIntento1 blank and attaches nothing.
        If Lintento = False Then
            DatiIntento1 = RsRaf.Field("Lintento").Value
            DatiIntento2 = RsRaf.Field("DtLintento").Value
        End If

        Dim DesCausale As String
        DesCausale = ""
        If Not RsFatture Is Nothing Then
            If RsFatture.Field("PaCausale").Value <> "" Then
                DesCausale = RsFatture.Field("PaCausale").Value
            End If
        End If

        '1.2 DATI GENERALI DOCUMENTO
        'DatiGeneraliDocumento
        Dim CodDivisa As String
        Dim Data As Date
        Dim Numero As String
        Dim ImportoTotaleDocumento As Decimal
        Dim DatiRitTipo As String
        Dim DatiRitImponib As Decimal
        Dim DatiRitAliquota As Decimal
        Dim DatiRitCausPag As String
        Dim DatiRit2TipoExsExtra2023APP As String
        Dim DatiRit2ImponibExsExtra2023APP As Decimal
        Dim DatiRit2AliquotaExsExtra2023APP As Decimal
        Dim DatiRit2CausPagExsExtra2023APP As String
        Dim Bollo As String
        Dim BolloImportoExtra2023APP As Decimal
        Dim BolloQuiva As String
        Dim CassaPrev1 As String
        Dim CassaPrev2 As Decimal
        Dim CassaPrev3 As Decimal
        Dim DatiFTN As Decimal
        Dim DatiFBolloVirtuale As String
        Dim TipoScontoMaggiorazione As String
        Dim ImportoSconto As Decimal

        CodDivisa = "EUR"
        ' Document date and number come from the document row, not from the invoice header, so
        ' they are filled even when RsFatture is Nothing.
        Data = RsArticoli.Field("DtDoc").Value
        Numero = RsArticoli.Field("NDoc").Value
        'SE C'E' UN IMPORTO SPECIFICO TOTALE DOCUMENTO LO SCRIVO, ALTRIMENTI LO SCRIVE IL PROGRAMMA AUTOMATICAMENTE
        ImportoTotaleDocumento = Totale

        ' A non-zero PaImportoTotDoc on the header replaces the computed total. For example,
        ' Totale 122.00 with PaImportoTotDoc 120.00 writes 120.00.
        If Not RsFatture Is Nothing Then
            If RsFatture.Field("PaImportoTotDoc").Value <> 0 Then
                ImportoTotaleDocumento = RsFatture.Field("PaImportoTotDoc").Value
            End If
        End If

        'Dati relativi a sconti e maggiorazioni applicabili al totale dell'imponibile espresso in EURO
        TipoScontoMaggiorazione = ""
        ImportoSconto = 0.0
        ' The sign of PaImportoSc picks the type and the amount is always written as a positive
        ' number. For example, 15 gives SC 15, -15 gives MG 15, and 0 leaves both empty.
        If Not RsFatture Is Nothing Then
            If RsFatture.Field("PaImportoSc").Value > 0 Then
                TipoScontoMaggiorazione = "SC"
                ImportoSconto = RsFatture.Field("PaImportoSc").Value
            End If
            If RsFatture.Field("PaImportoSc").Value < 0 Then
                TipoScontoMaggiorazione = "MG"
                ImportoSconto = RsFatture.Field("PaImportoSc").Value * -1
            End If
        End If


        DatiRitTipo = ""
        DatiRitImponib = 0.0
        DatiRitAliquota = 0.0
        DatiRitCausPag = ""

        ' The first withholding is written to DatiRitenuta only when its code is not marked
        ' SplitPay. An Enasarco code on a document dated before the cut-off is also left out here,
        ' because it travels as CASSA-PREV in AltriDatiGestionali instead.
        If Rit(1) <> 0 Then
            If db.RicTabN("Ritenute", "SplitPay", "Cod", CodiceRitenuta(1)) = False Then
                If RsArticoli.Field("DtDoc").Value < DataIniziovalidita AndAlso db.RicTabN("Ritenute", "Enasarco", "Cod", CodiceRitenuta(1)) = True Then
                Else
                    DatiRitImponib = Rit(1)
                    DatiRitAliquota = db.RicTabN("Ritenute", "Perc", "Cod", CodiceRitenuta(1))
                    DatiRitTipo = db.RicTabN("Ritenute", "TipoRitenuta", "Cod", CodiceRitenuta(1))
                    DatiRitCausPag = db.RicTabN("Ritenute", "CausalePagamento", "Cod", CodiceRitenuta(1))
                    ' A missing TipoRitenuta or CausalePagamento is reported but does not stop
                    ' generation. The values, possibly empty, are still passed on.
                    If DatiRitTipo = "" Or DatiRitCausPag = "" Then
                        StringaErrori &= vbCrLf & vbCrLf & "Manca TipoRitenuta o CausalePagamento Ritenuta nelle impostazioni del codice ritenuta " & CodiceRitenuta(1)
                    End If
                End If
            End If
        End If

        DatiRit2TipoExsExtra2023APP = ""
        DatiRit2ImponibExsExtra2023APP = 0.0
        DatiRit2AliquotaExsExtra2023APP = 0.0
        DatiRit2CausPagExsExtra2023APP = ""
        ' Same rules as the first withholding, applied to the second slot, whose values feed the
        ' second DatiRitenuta block.
        If Rit(2) <> 0 Then
            If db.RicTabN("Ritenute", "SplitPay", "Cod", CodiceRitenuta(2)) = False Then
                If RsArticoli.Field("DtDoc").Value < DataIniziovalidita AndAlso db.RicTabN("Ritenute", "Enasarco", "Cod", CodiceRitenuta(2)) = True Then
                Else
                    DatiRit2ImponibExsExtra2023APP = Rit(2)
                    DatiRit2AliquotaExsExtra2023APP = db.RicTabN("Ritenute", "Perc", "Cod", CodiceRitenuta(2))
                    DatiRit2TipoExsExtra2023APP = db.RicTabN("Ritenute", "TipoRitenuta", "Cod", CodiceRitenuta(2))
                    DatiRit2CausPagExsExtra2023APP = db.RicTabN("Ritenute", "CausalePagamento", "Cod", CodiceRitenuta(2))
                    If DatiRit2TipoExsExtra2023APP = "" Or DatiRit2CausPagExsExtra2023APP = "" Then
                        StringaErrori &= vbCrLf & vbCrLf & "Manca TipoRitenuta o CausalePagamento Ritenuta nelle impostazioni del codice ritenuta " & CodiceRitenuta(2)
                    End If
                End If
            End If
        End If

        Bollo = ""
        BolloImportoExtra2023APP = 0.0
        BolloQuiva = ""
        ' Each detail row whose description contains "Bollo Virtuale", ignoring case, adds its
        ' Importo to the stamp amount and sets Bollo to "SI". If several rows match, the amounts
        ' add up and BolloQuiva keeps the VAT code of the last one.
        If Not RsFatture Is Nothing Then
            Rs.Open(db, "select * from FATTURE_R where " & Ge.Cw("articolo", "=", RsArticoli.Field("Articolo").Value) & " order By posi")
            Do Until Rs.NoMatch
                If InStr(Rs.Field("Descrizione").Value.toupper, "Bollo Virtuale".ToUpper) <> 0 Then
                    BolloImportoExtra2023APP += Rs.Field("Importo").Value
                    Bollo = "SI"
                    BolloQuiva = Rs.Field("CodIva").Value
                    ' A stamp row must carry a VAT code whose rate is zero. Any other rate is
                    ' reported as an error while the stamp is still included.
                    If CInt(db.RicTabN("codiciiva", "Perc", "cod", BolloQuiva)) <> 0 Then
                        StringaErrori &= vbCrLf & vbCrLf & "Sulla riga con il BOLLO VIRTUALE è necessario inserire un codice iva con aliquota=0 (zero)"
                    End If
                End If
                Rs.MoveNext()
            Loop
            Rs.Dispose()
        End If

        CassaPrev1 = ""
        CassaPrev2 = 0.0
        CassaPrev3 = 0.0
        DatiFTN = 0.0
        DatiFBolloVirtuale = String.Empty

        Dim DatiLinTipo As String
        Dim DatiLinValore As String
        Dim DatiLinDescrizione As String
        Dim DatiLinQuantita As Decimal
        Dim DatiLinUnitaMisura As String
        Dim DatiLinPrezzoUnitario As Decimal
        Dim DatiScontoCId1 As String
        Dim DatiScontoPerc1 As Decimal
        Dim DatiScontoImp1 As Decimal
        Dim DatiScontoCId2 As String
        Dim DatiScontoPerc2 As Decimal
        Dim DatiScontoImp2 As Decimal
        Dim DatiScontoCId3 As String
        Dim DatiScontoPerc3 As Decimal
        Dim DatiScontoImp3 As Decimal
        Dim DatiNOImporto As Decimal
        Dim DatiLinAliquotaIVA As Decimal
        Dim DatiLinNatura As String
        Dim NumLin As Integer
        Dim CodiceTipoPredef As String
        Dim DatiLinRifAmm As String
        Dim AltriDatiTipo As String
        Dim AltriDatiTesto As String
        Dim AltriDatiNumero As Decimal
        Dim AltriDatiData As Date
        Dim EscludoRigheDescrittive As Boolean
        Dim No1310 As Boolean
        Dim CodiceNarurainIva As String
        Dim CodIvaRiga As String
        Dim AdgTipoDato1 As String
        Dim AdgRifTesto1 As String
        Dim AdgRifNumero1 As Decimal
        Dim AdgRifData1 As Date
        Dim AdgTipoDato2 As String
        Dim AdgRifTesto2 As String
        Dim AdgRifNumero2 As Decimal
        Dim AdgRifData2 As Date
        Dim AdgTipoDato3 As String
        Dim AdgRifTesto3 As String
        Dim AdgRifNumero3 As Decimal
        Dim AdgRifData3 As Date

        ' A detail row counts as a pension-fund row when its CodiceRiga maps to a non-empty
        ' TipoCassa in CodiciRiga. Its rate, amount, VAT rate and Natura are captured for
        ' DatiCassaPrevidenziale.
        If Not RsFatture Is Nothing Then
            Rs.Open(db, "select * from FATTURE_R where " & Ge.Cw("articolo", "=", RsArticoli.Field("Articolo").Value) & " order By posi")
            Do Until Rs.NoMatch 'eseguo razionamento delle righe dettaglio fatture per individuare la cassa previdenziale

                If Rs.Field("CodiceRiga").Value <> "" Then
                    Dim WCassa As String
                    WCassa = db.RicTabN("CodiciRiga", "TipoCassa", "Cod", Rs.Field("CodiceRiga").Value)
                    If WCassa <> "" Then
                        ' With more than one pension-fund row the user is warned, and the values
                        ' of the last row in posi order are the ones written.
                        If CassaPrev1 <> "" Then
                            MsgBox("Sulla fattura c'è più di una cassa previdenziale", vbExclamation)
                        End If
                        CassaPrev1 = WCassa
                        CassaPrev2 = db.RicTabN("CodiciRiga", "PrezzoCalcolatoInPerc", "Cod", Rs.Field("CodiceRiga").Value)
                        CassaPrev3 = Rs.Field("Importo").Value
                        DatiFTN = db.RicTabN("codiciiva", "Perc", "cod", Rs.Field("CodIva").Value)
                        ' DatiFBolloVirtuale receives the Natura of the pension-fund row's VAT
                        ' code and is passed to DatiGeneraliDocumento along with the other cassa
                        ' values.
                        DatiFBolloVirtuale = SettaNatura(Rs.Field("CodIva").Value, DataIniziovalidita, RsArticoli.Field("DtDoc").Value, StringaErrori, db)
                    End If
                End If
                Rs.MoveNext()
            Loop
            Rs.Dispose()
        End If


        ' Everything collected so far goes into the DatiGeneraliDocumento block in one call, so
        ' these variables must be fully settled before this point.
        StringaXml &= DatiGeneraliDocumento(Quadro, CodDivisa, Data, Numero, ImportoTotaleDocumento, DesCausale,
                                            DatiRitTipo, DatiRitImponib, DatiRitAliquota, DatiRitCausPag,
                                            DatiRit2TipoExsExtra2023APP, DatiRit2ImponibExsExtra2023APP, DatiRit2AliquotaExsExtra2023APP, DatiRit2CausPagExsExtra2023APP,
                                            Bollo, BolloImportoExtra2023APP,
                                            CassaPrev1, CassaPrev2,
                                            CassaPrev3, DatiFTN, DatiFBolloVirtuale, ImportoSconto, TipoScontoMaggiorazione)

        Dim DatiOrdAcqIdDoc As String 'FT06:CodiceDocumento
        Dim DatiOrdAcqData As Date 'FT06:Data
        Dim DatiOrdAcqCUP As String 'FT06:CodiceCUP
        Dim DatiOrdAcqCIG As String  'FT06:CodiceCIG
        Dim CodCommessa As String

        Dim DatiFatColIdDoc As String 'FT09:CodiceDocumento
        Dim DatiDataFatColl As Date 'FT09:Data
        Dim DatiFatColCUP As String 'FT09:CodiceCUP
        Dim DatiFatColCIG As String  'FT09:CodiceCIG

        Dim DatOrdini As String   'FT10:IdDocumento
        Dim DatOrdiniData As Date  'FT10:Data
        Dim CodiceCUP As String
        Dim CodiceCIG As String

        Dim DatiDdtNN As Integer
        Dim DatiDdT() As String
        Dim DatiDataDDT() As Date

        Dim EscludiDatiDDT As Boolean

        ' Purchase-order, linked-invoice and contract references come only from the header.
        ' DatiOrdineContratto is always given empty values and the date returned by Ge.Dt010180.
        If Not RsFatture Is Nothing Then
            DatiOrdAcqIdDoc = RsFatture.Field("PAOrdine").Value
            DatiOrdAcqData = RsFatture.Field("PADataOrdine").Value
            DatiOrdAcqCUP = RsFatture.Field("PACup").Value
            DatiOrdAcqCIG = RsFatture.Field("PACig").Value
            CodCommessa = RsFatture.Field("PACommessa").Value
            StringaXml &= DatiOrdineAcquisto(DatiOrdAcqIdDoc, DatiOrdAcqData, DatiOrdAcqCUP, DatiOrdAcqCIG, CodCommessa)

            DatiFatColIdDoc = RsFatture.Field("IdDocumentoFatColl").Value
            DatiDataFatColl = RsFatture.Field("DataFatColl").Value
            DatiFatColCUP = ""
            DatiFatColCIG = ""
            StringaXml &= DatiFattureCollegate(DatiFatColIdDoc, DatiDataFatColl, DatiFatColCUP, DatiFatColCIG)

            DatOrdini = ""
            DatOrdiniData = Ge.Dt010180()
            CodiceCUP = ""
            CodiceCIG = ""

            StringaXml &= DatiOrdineContratto(DatOrdini, DatOrdiniData, CodiceCUP, CodiceCIG)

            ' When the INI key NoDatiDdtSeTd01 holds a non-zero number, TD01 documents get no
            ' DatiDDT blocks. Every other document type still gets them.
            EscludiDatiDDT = Val(Ge.ReadINIfile(db, "RegFatture", "NoDatiDdtSeTd01", "")) <> 0
            If Not (Quadro = "TD01" And EscludiDatiDDT) Then

                ' Index 0 of the DDT arrays is a placeholder. Real entries start at 1, so
                ' DatiDdT.Length - 1 is the count found.
                DatiDdtNN = 0
                ReDim DatiDdT(0)
                ReDim DatiDataDDT(0)
                Rs.Open(db, "select * from FATTURE_R where " & Ge.Cw("articolo", "=", RsArticoli.Field("Articolo").Value) & " order By posi")
                Do Until Rs.NoMatch
                    If Rs.Field("ArtDdtFat").Value <> 0 Then
                        Dim WNdoc As String
                        Dim WDtDoc As String
                        Dim GiaPresente As Boolean = False
                        WNdoc = db.RicTabN("Articoli", "NDoc", "Articolo", Rs.Field("ArtDdtFat").Value)
                        WDtDoc = db.RicTabN("Articoli", "DtDoc", "Articolo", Rs.Field("ArtDdtFat").Value)
                        ' Duplicates are detected by DDT number alone. Two detail rows from the
                        ' same DDT produce one DatiDDT block, dated from the first row met.
                        For k As Integer = 1 To DatiDdT.Length - 1
                            If DatiDdT(k) = WNdoc Then
                                GiaPresente = True
                                Exit For
                            End If
                        Next
                        If Not GiaPresente Then
                            DatiDdtNN = DatiDdtNN + 1
                            ReDim Preserve DatiDdT(DatiDdtNN)
                            DatiDdT(DatiDdtNN) = WNdoc
                            ReDim Preserve DatiDataDDT(DatiDdtNN)
                            DatiDataDDT(DatiDdtNN) = WDtDoc
                        End If
                    End If
                    Rs.MoveNext()
                Loop
                Rs.Dispose()

                Dim NumeroDDT As String 'FT08:NumeroDocuemnto
                Dim DataDDT As Date 'FT08:Data
                Dim i As Integer

                NumeroDDT = ""
                ' One DatiDDT block is written per distinct DDT, in the order the rows were first
                ' seen by posi.
                For i = 1 To DatiDdT.Length - 1
                    NumeroDDT = DatiDdT(i)
                    DataDDT = DatiDataDDT(i)
                    StringaXml &= FunzioniComuni.DatiDdt(NumeroDDT, DataDDT)
                Next
            End If
        End If
        StringaXml &= "</DatiGenerali>" & vbCrLf & vbCrLf

        StringaXml &= "<DatiBeniServizi>" & vbCrLf
        DatiScontoCId1 = ""
        DatiScontoCId2 = ""
        DatiScontoCId3 = ""
        NumLin = 0
        ' A code type taken from the INI settings, used for rows whose CodiceRiga has no CodTipo
        ' or CodValore of its own. When the setting is empty, "Cod." is used.
        CodiceTipoPredef = Ge.ReadINIfile(db, "DatiDitta", "CodiceTipoPredef", "")
        DatiLinRifAmm = ""
        AltriDatiTipo = ""
        AltriDatiTesto = ""
        ' EscludoRigheDescrittive drops zero-quantity rows from the detail and also suppresses the
        ' payment and due-date text lines below. No1310 runs each description through Sost1310.
        EscludoRigheDescrittive = Val(Ge.ReadINIfile(db, "RegFatture", "EscludoRIgheDescrittive", "")) <> 0
        No1310 = Val(Ge.ReadINIfile(db, "RegFatture", "No1310", "")) <> 0

        If Not RsFatture Is Nothing Then
            CodiceNarurainIva = ""

            ' CodiceNarurainIva ends up as the VAT code of the last row, in posi order, that has
            ' both a non-zero amount and a VAT code. It is the fallback for rows without a code
            ' and for the extra text lines and the empty summary.
            Rs.Open(db, "select * from FATTURE_R where " & Ge.Cw("articolo", "=", RsArticoli.Field("Articolo").Value) & " order By posi")
            Do Until Rs.NoMatch
                If Rs.Field("Importo").Value <> 0 AndAlso Rs.Field("CodIva").Value <> "" Then
                    CodiceNarurainIva = Rs.Field("CodIva").Value
                End If
                Rs.MoveNext()
            Loop
            Rs.Dispose()

            Rs.Open(db, "select * from FATTURE_R where " & Ge.Cw("articolo", "=", RsArticoli.Field("Articolo").Value) & " order By posi")
            Do Until Rs.NoMatch
                'salta le righe descrittive dei ddt/ordini senza importo e le righe di cassa previdenziale
                If Not (Rs.Field("Importo").Value = 0 And Rs.Field("ArtDdtFat").Value + Rs.Field("ArtOrdFat").Value <> 0 And Rs.Field("descrizione").Value = "") AndAlso Not (db.RicTabN("CodiciRiga", "TipoCassa", "Cod", Rs.Field("CodiceRiga").Value) <> "") Then
                    DatiLinTipo = db.RicTabN("CodiciRiga", "CodTipo", "Cod", Rs.Field("CodiceRiga").Value)
                    DatiLinValore = db.RicTabN("CodiciRiga", "CodValore", "Cod", Rs.Field("CodiceRiga").Value)
                    DatiLinDescrizione = ""
                    ' If CodiciRiga gives no CodTipo or CodValore, the row's own code becomes
                    ' CodiceValore under the default type. For example, code "A12" with no setting
                    ' gives "Cod." / "A12". If CodiciRiga does give them, the description is
                    ' prefixed as "A12 - text".
                    If DatiLinTipo = "" And DatiLinValore = "" Then
                        If Rs.Field("CodiceRiga").Value <> "" Then
                            If CodiceTipoPredef = "" Then
                                DatiLinTipo = "Cod."
                            Else
                                DatiLinTipo = CodiceTipoPredef
                            End If
                            DatiLinValore = Rs.Field("CodiceRiga").Value
                            DatiLinDescrizione = Rs.Field("Descrizione").Value
                        Else
                            DatiLinTipo = ""
                            DatiLinValore = ""
                            DatiLinDescrizione = Rs.Field("Descrizione").Value
                        End If
                    Else
                        DatiLinDescrizione = Rs.Field("CodiceRiga").Value + " - " + Rs.Field("Descrizione").Value
                    End If
                    ' Guarantees a non-empty Descrizione for every emitted line, including rows
                    ' with no code and no text.
                    If DatiLinDescrizione = "" Then DatiLinDescrizione = "X"
                    If Rs.Field("CodPrCli").Value <> "" Then
                        DatiLinDescrizione = DatiLinDescrizione + vbCrLf + "Rif.cli." + Rs.Field("CodPrCli").Value
                    End If

                    DatiLinQuantita = Rs.Field("Quantita").Value
                    ' A negative quantity is reported, but the line is still written with that
                    ' quantity.
                    If DatiLinQuantita < 0 Then
                        StringaErrori &= vbCrLf & vbCrLf & "Non è ammessa quantità " & DatiLinQuantita.ToString & " negativa nel dettaglio merce o servizi" & vbCrLf & "(riga " & DatiLinDescrizione & ")"
                    End If
                    DatiLinUnitaMisura = Rs.Field("um").Value
                    DatiLinPrezzoUnitario = Rs.Field("Prezzo").Value

                    ' Each of the three discounts follows the same sign rule as the header
                    ' discount. For example, Sc1 = -5 gives MG with 5%, and Sc1 = 0 leaves the
                    ' type empty. The amount fields are always 0, so only percentages are sent.
                    DatiScontoCId1 = ""
                    If Rs.Field("Sc1").Value > 0 Then
                        DatiScontoCId1 = "SC"
                        DatiScontoPerc1 = Rs.Field("Sc1").Value
                    End If
                    If Rs.Field("Sc1").Value < 0 Then
                        DatiScontoCId1 = "MG"
                        DatiScontoPerc1 = Rs.Field("Sc1").Value * -1
                    End If
                    DatiScontoImp1 = 0

                    DatiScontoCId2 = ""
                    If Rs.Field("Sc2").Value > 0 Then
                        DatiScontoCId2 = "SC"
                        DatiScontoPerc2 = Rs.Field("Sc2").Value
                    End If
                    If Rs.Field("Sc2").Value < 0 Then
                        DatiScontoCId2 = "MG"
                        DatiScontoPerc2 = Rs.Field("Sc2").Value * -1
                    End If
                    DatiScontoImp2 = 0

                    DatiScontoCId3 = ""
                    If Rs.Field("Sc3").Value > 0 Then
                        DatiScontoCId3 = "SC"
                        DatiScontoPerc3 = Rs.Field("Sc3").Value
                    End If
                    If Rs.Field("Sc3").Value < 0 Then
                        DatiScontoCId3 = "MG"
                        DatiScontoPerc3 = Rs.Field("Sc3").Value * -1
                    End If
                    DatiScontoImp3 = 0

                    DatiNOImporto = Rs.Field("Importo").Value
                    CodIvaRiga = Rs.Field("CodIva").Value
                    ' A row without a VAT code, or with a zero amount, takes the fallback code. A
                    ' descriptive row therefore reports the same rate and Natura as the last
                    ' priced row.
                    If CodIvaRiga = "" Then
                        CodIvaRiga = CodiceNarurainIva
                    End If
                    If DatiNOImporto = 0 Then
                        CodIvaRiga = CodiceNarurainIva
                    End If
                    DatiLinAliquotaIVA = db.RicTabN("codiciiva", "Perc", "cod", CodIvaRiga)
                    DatiLinNatura = SettaNatura(CodIvaRiga, DataIniziovalidita, RsArticoli.Field("DtDoc").Value, StringaErrori, db)
                    ' A non-zero rate must have an empty Natura, and a zero rate must have a
                    ' Natura. Either mismatch is logged with the matching rejection code, but the
                    ' line is still produced.
                    If DatiLinAliquotaIVA <> 0 And DatiLinNatura <> "" Then
                        StringaErrori &= vbCrLf & vbCrLf & "Eliminare il campo Natura sul codice iva " & CodIvaRiga & vbCrLf & "codice errore 00400: 2.2.1.14 <Natura> presente a fronte di 2.2.1.12 <AliquotaIVA> diversa da zero"
                    End If
                    If DatiLinAliquotaIVA = 0 And DatiLinNatura = "" Then
                        StringaErrori &= vbCrLf & vbCrLf & "Inserire il campo Natura sul codice iva " & CodIvaRiga & vbCrLf & "codice errore 00401: 2.2.1.14 <Natura> non presente a fronte di 2.2.1.12 <AliquotaIVA> pari a zero"
                    End If

                    ' A zero quantity turns the row into a text-only line by zeroing price,
                    ' percentages and amount, whatever the stored values are.
                    If DatiLinQuantita = 0 Then
                        DatiLinPrezzoUnitario = 0
                        DatiScontoPerc1 = 0
                        DatiScontoPerc2 = 0
                        DatiScontoPerc3 = 0
                        DatiNOImporto = 0
                    End If

                    ' With EscludoRigheDescrittive set, zero-quantity rows are not written and the
                    ' user is told which description was dropped. NumLin is not advanced for them.
                    If EscludoRigheDescrittive And DatiLinQuantita = 0 Then
                        MsgBox("Riga descrittiva " & DatiLinDescrizione & " viene esclusa dalla fattura elettronica")
                    Else
                        If No1310 Then
                            DatiLinDescrizione = Sost1310(DatiLinDescrizione)
                        End If
                        AdgTipoDato1 = ""
                        AdgRifTesto1 = ""
                        AdgRifNumero1 = 0
                        AdgRifData1 = Ge.Dt010180()
                        AdgTipoDato2 = ""
                        AdgRifTesto2 = ""
                        AdgRifNumero2 = 0
                        AdgRifData2 = Ge.Dt010180()
                        AdgTipoDato3 = ""
                        AdgRifTesto3 = ""
                        AdgRifNumero3 = 0
                        AdgRifData3 = Ge.Dt010180()
                        ' The row's ID is looked up in ADG_R, and up to three AltriDatiGestionali
                        ' groups are copied from it. Without a match, all three stay empty, with
                        ' the date returned by Ge.Dt010180.
                        Intento.Open(db, "select * from ADG_R where " & Ge.Cw("IdRigaFattura", "=", Rs.Field("ID").Value))
                        If Not Intento.NoMatch Then
                            AdgTipoDato1 = Intento.Field("ADG_TipoDato1").Value
                            AdgRifTesto1 = Intento.Field("ADG_RiferimentoTesto1").Value
                            AdgRifNumero1 = Intento.Field("ADG_RiferimentoNumero1").Value
                            AdgRifData1 = Intento.Field("ADG_RiferimentoData1").Value
                            AdgTipoDato2 = Intento.Field("ADG_TipoDato2").Value
                            AdgRifTesto2 = Intento.Field("ADG_RiferimentoTesto2").Value
                            AdgRifNumero2 = Intento.Field("ADG_RiferimentoNumero2").Value
                            AdgRifData2 = Intento.Field("ADG_RiferimentoData2").Value
                            AdgTipoDato3 = Intento.Field("ADG_TipoDato3").Value
                            AdgRifTesto3 = Intento.Field("ADG_RiferimentoTesto3").Value
                            AdgRifNumero3 = Intento.Field("ADG_RiferimentoNumero3").Value
                            AdgRifData3 = Intento.Field("ADG_RiferimentoData3").Value
                        End If
                        Intento.Dispose()

                        AltriDatiTipo = ""
                        AltriDatiTesto = ""
                        AltriDatiNumero = 0
                        AltriDatiData = Ge.Dt010180()
                        ' Document-level extras go only on lines with a quantity, and each one is
                        ' used once. CASSA-PREV goes on the first such line of a document dated
                        ' before the cut-off. The intent goes on the first line whose Natura is
                        ' N3.5. Clearing the source value after use stops repeats, and if both
                        ' apply to one line, the intent is kept.
                        If DatiLinQuantita <> 0 Then
                            If RsArticoli.Field("DtDoc").Value < DataIniziovalidita AndAlso DatipCassaPrev1 <> "" Then
                                AltriDatiTipo = DatipCassaPrev1
                                AltriDatiTesto = DatipCassaPrev2
                                AltriDatiNumero = DatiRitEnasarco
                                AltriDatiData = DatiRitDtPagame
                                DatipCassaPrev1 = ""
                            End If
                            If DatiIntento1 <> "" And DatiLinNatura = "N3.5" Then
                                AltriDatiTipo = "INTENTO"
                                AltriDatiTesto = DatiIntento1
                                AltriDatiNumero = 0
                                AltriDatiData = DatiIntento2
                                DatiIntento1 = ""
                            End If
                        End If

                        NumLin = NumLin + 1
                        StringaXml &= DettaglioLinee(NumLin, DatiLinTipo, DatiLinValore, DatiLinDescrizione, DatiLinQuantita, DatiLinUnitaMisura, DatiLinPrezzoUnitario, DatiScontoCId1,
                                                     DatiScontoPerc1, DatiScontoImp1, DatiScontoCId2, DatiScontoPerc2,
                                                     DatiScontoImp2, DatiScontoCId3, DatiScontoPerc3, DatiScontoImp3,
                                                     DatiNOImporto, DatiLinAliquotaIVA, DatiLinNatura, DatiLinRifAmm, AltriDatiTipo, AltriDatiTesto,
                                                     AltriDatiNumero, AltriDatiData, AdgTipoDato1, AdgRifTesto1, AdgRifNumero1, AdgRifData1, AdgTipoDato2, AdgRifTesto2, AdgRifNumero2, AdgRifData2,
                                                     AdgTipoDato3, AdgRifTesto3, AdgRifNumero3, AdgRifData3,
                                                     DecQ)
                    End If
                End If
                Rs.MoveNext()
            Loop
            Rs.Dispose()

        End If

        ' Without an invoice header, one "Autofattura" line is written per VAT slot that has a
        ' taxable amount or tax. Quantity is 1 and price equals amount equals taxable base. For
        ' example, a slot with base 100 gives price 100 and amount 100.
        If RsFatture Is Nothing Then
            DatiLinPrezzoUnitario = 0
            DatiNOImporto = 0
            DatiLinAliquotaIVA = 0
            DatiLinNatura = ""

            For i As Integer = 1 To 6
                If ImponibQuiva(i) <> 0 Or ImpOrigQuiva(i) <> 0 Then
                    'Modificato per inserire natura anzichè percentuale nel 2.2.1.14
                    DatiLinNatura = SettaNatura(ImpCodIva(i), DataIniziovalidita, RsArticoli.Field("DtDoc").Value, StringaErrori, db)
                    DatiLinAliquotaIVA = db.RicTabN("codiciiva", "Perc", "cod", ImpCodIva(i))
                    DatiLinPrezzoUnitario = ImponibQuiva(i)
                    DatiNOImporto = ImponibQuiva(i)
                    NumLin = NumLin + 1
                    StringaXml &= DettaglioLinee(NumLin, "", "", "Autofattura", 1, "", DatiLinPrezzoUnitario, "",
                                                 0, 0, "", 0,
                                                 0, "", 0, 0,
                                                 DatiNOImporto, DatiLinAliquotaIVA, DatiLinNatura, "", "", "",
                                                 0, Ge.Dt010180(), "", "", 0, Ge.Dt010180(), "", "", 0, Ge.Dt010180(),
                                                 "", "", 0, Ge.Dt010180(),
                                                 0)
                End If

            Next
        End If

        ' Room for 50 installments, read through indices 1 to 50. ScadenzePagamento fills them
        ' along with WDescrScadenze, which is the text used in the due-date line below.
        Dim PagaDtPagame(50) As Date
        Dim PagaImporto(50) As Decimal
        Dim PagaCodici(50) As String
        Dim PagaModalita(50) As String
        If Not RsFatture Is Nothing Then
            Dim WCod As String
            Dim WNome As String
            Dim WDescrScadenze As String
            WCod = ""
            WNome = ""
            WDescrScadenze = ""
            ScadenzePagamento(RsArticoli.Field("Articolo").Value, PagaDtPagame, PagaImporto, PagaCodici, PagaModalita, WCod, WNome, WDescrScadenze, db)
            If Not EscludoRigheDescrittive Then
                ' The payment description becomes a zero-amount text line. It carries the rate and
                ' Natura of the fallback VAT code so the line still passes the Natura and rate
                ' checks.
                If RsFatture.Field("DescrPagamento").Value <> "" Then
                    DatiLinDescrizione = "Pagamento: " + RsFatture.Field("DescrPagamento").Value
                    DatiLinTipo = ""
                    DatiLinValore = ""
                    DatiLinQuantita = 0
                    DatiLinUnitaMisura = ""
                    DatiLinPrezzoUnitario = 0
                    DatiScontoCId1 = ""
                    DatiScontoPerc1 = 0
                    DatiScontoImp1 = 0
                    DatiScontoCId2 = ""
                    DatiScontoPerc2 = 0
                    DatiScontoImp2 = 0
                    DatiScontoCId3 = ""
                    DatiScontoPerc3 = 0
                    DatiScontoImp3 = 0
                    DatiNOImporto = 0
                    DatiLinAliquotaIVA = db.RicTabN("codiciiva", "Perc", "cod", CodiceNarurainIva)
                    DatiLinNatura = SettaNatura(CodiceNarurainIva, DataIniziovalidita, RsArticoli.Field("DtDoc").Value, StringaErrori, db)

                    NumLin = NumLin + 1
                    StringaXml &= DettaglioLinee(NumLin, DatiLinTipo, DatiLinValore, DatiLinDescrizione, DatiLinQuantita, DatiLinUnitaMisura, DatiLinPrezzoUnitario, DatiScontoCId1,
                                                 DatiScontoPerc1, DatiScontoImp1, DatiScontoCId2, DatiScontoPerc2,
                                                 DatiScontoImp2, DatiScontoCId3, DatiScontoPerc3, DatiScontoImp3,
                                                 DatiNOImporto, DatiLinAliquotaIVA, DatiLinNatura, "", "", "",
                                                 0, Ge.Dt010180(), "", "", 0, Ge.Dt010180(), "", "", 0, Ge.Dt010180(),
                                                 "", "", 0, Ge.Dt010180(),
                                                 DecQ)
                End If

                ' When the header asks for due dates and ScadenzePagamento returned a description,
                ' a further zero-amount text line lists them.
                If RsFatture.Field("StScadPag").Value = True Then
                    If RsFatture.Field("StScadPag").Value = True Then
                        If WDescrScadenze <> "" Then
                            DatiLinDescrizione = "Scadenze pagamento: " & WDescrScadenze
                            DatiLinTipo = ""
                            DatiLinValore = ""
                            DatiLinQuantita = 0
                            DatiLinUnitaMisura = ""
                            DatiLinPrezzoUnitario = 0
                            DatiScontoCId1 = ""
                            DatiScontoPerc1 = 0
                            DatiScontoImp1 = 0
                            DatiScontoCId2 = ""
                            DatiScontoPerc2 = 0
                            DatiScontoImp2 = 0
                            DatiScontoCId3 = ""
                            DatiScontoPerc3 = 0
                            DatiScontoImp3 = 0
                            DatiNOImporto = 0
                            DatiLinAliquotaIVA = db.RicTabN("codiciiva", "Perc", "cod", CodiceNarurainIva)

                            DatiLinNatura = SettaNatura(CodiceNarurainIva, DataIniziovalidita, RsArticoli.Field("DtDoc").Value, StringaErrori, db)

                            NumLin = NumLin + 1
                            StringaXml &= DettaglioLinee(NumLin, DatiLinTipo, DatiLinValore, DatiLinDescrizione, DatiLinQuantita, DatiLinUnitaMisura, DatiLinPrezzoUnitario, DatiScontoCId1,
                                                         DatiScontoPerc1, DatiScontoImp1, DatiScontoCId2, DatiScontoPerc2,
                                                         DatiScontoImp2, DatiScontoCId3, DatiScontoPerc3, DatiScontoImp3,
                                                         DatiNOImporto, DatiLinAliquotaIVA, DatiLinNatura, "", "", "",
                                                         0, Ge.Dt010180(), "", "", 0, Ge.Dt010180(), "", "", 0, Ge.Dt010180(),
                                                         "", "", 0, Ge.Dt010180(),
                                                         DecQ)
                        End If
                    End If
                End If
            End If

        End If

        If Not RsFatture Is Nothing Then
            ' Up to five extra charges from fields varie1 to varie5 are handed to InserisceVarie,
            ' one call per field in order. Each call receives the running line number, the XML,
            ' the error text and the fallback VAT code.
            InserisceVarie(1, RsFatture.Field("varie1").Value, RsFatture.Field("TipoDoc").Value, CodiceNarurainIva, DataIniziovalidita, RsArticoli.Field("dtdoc").Value, NumLin, StringaXml, StringaErrori, db)
            InserisceVarie(2, RsFatture.Field("varie2").Value, RsFatture.Field("TipoDoc").Value, CodiceNarurainIva, DataIniziovalidita, RsArticoli.Field("dtdoc").Value, NumLin, StringaXml, StringaErrori, db)
            InserisceVarie(3, RsFatture.Field("varie3").Value, RsFatture.Field("TipoDoc").Value, CodiceNarurainIva, DataIniziovalidita, RsArticoli.Field("dtdoc").Value, NumLin, StringaXml, StringaErrori, db)
            InserisceVarie(4, RsFatture.Field("varie4").Value, RsFatture.Field("TipoDoc").Value, CodiceNarurainIva, DataIniziovalidita, RsArticoli.Field("dtdoc").Value, NumLin, StringaXml, StringaErrori, db)
            InserisceVarie(5, RsFatture.Field("varie5").Value, RsFatture.Field("TipoDoc").Value, CodiceNarurainIva, DataIniziovalidita, RsArticoli.Field("dtdoc").Value, NumLin, StringaXml, StringaErrori, db)
        End If

        '2.3 Dati Di Riepilogo
        Dim RiepiloAliquotaIVA As Decimal    'FT16:AliquotaIVA
        Dim RiepImponibileImporto As Decimal 'FT16:ImponibileImporto
        Dim RiepImposta As Decimal     'FT16:Imposta
        Dim RiepEsigibilitaIVA As String  'FT16:EsigibilitàIVA

        Dim ScritoRiepilogo As Boolean
        ScritoRiepilogo = False


        ' One DatiRiepilogo per VAT slot that has a base, a tax or a code. The slot's VAT code
        ' supplies the rate, the Natura and, when Natura is set, the RiferimentoNormativo text.
        For i As Integer = 1 To 6
            If ImponibQuiva(i) <> 0 Or ImpOrigQuiva(i) <> 0 Or ImpCodIva(i) <> "" Then
                ScritoRiepilogo = True
                Dim indiceangolare As String 'FT16:Rifetto Normativo
                Dim IvaDifferita As Boolean
                indiceangolare = SettaNatura(ImpCodIva(i), DataIniziovalidita, RsArticoli.Field("DtDoc").Value, StringaErrori, db)
                RiepiloAliquotaIVA = db.RicTabN("codiciiva", "Perc", "cod", ImpCodIva(i))
                RiepImponibileImporto = ImponibQuiva(i)
                RiepImposta = ImpOrigQuiva(i)

                ' EsigibilitaIVA starts as I. Split payment changes it to S and deferred VAT from
                ' the EP field changes it to D. Since D is applied last, it wins when both are
                ' set, after the user has been warned.
                RiepEsigibilitaIVA = "I"
                IvaDifferita = RsArticoli.Field("EP").Value
                If RivaSplitPayment And IvaDifferita Then
                    MsgBox("Non è corretto che in anagrafica cliente sia impostata l'iva differita e la fattura sia soggetta allo split payment")
                End If
                If RivaSplitPayment Then
                    RiepEsigibilitaIVA = "S"
                End If
                If IvaDifferita Then
                    RiepEsigibilitaIVA = "D"
                End If

                ' For documents dated after the cut-off, the bare codes N2, N3 and N6 are reported
                ' as no longer accepted, because only their sub-codes are.
                If RsArticoli.Field("DtDoc").Value > DataIniziovalidita Then
                    If indiceangolare = "N6" OrElse indiceangolare = "N3" OrElse indiceangolare = "N2" Then
                        If Not indiceangolare.Contains(".") Then
                            StringaErrori &= vbCrLf & vbCrLf & "il campo Natura " & indiceangolare & " non è più ammesso"
                        End If
                    End If
                End If
                ' Any N6 Natura together with split payment (S) is reported with the rejection
                ' code the message carries.
                If RiepEsigibilitaIVA = "S" AndAlso (indiceangolare = "N6" Or indiceangolare = "N6.1" Or indiceangolare = "N6.2" Or indiceangolare = "N6.3" Or indiceangolare = "N6.4" Or indiceangolare = "N6.5" Or indiceangolare = "N6.6" Or indiceangolare = "N6.7" Or indiceangolare = "N6.8" Or indiceangolare = "N6.9") Then
                    StringaErrori &= vbCrLf & vbCrLf & "codice iva " & ImpCodIva(i) & vbCrLf & "errore 00420 2.2.2.2 <Natura> con valore N6 (inversione contabile) a fronte di 2.2.2.7 <EsigibilitaIVA> uguale a S (scissione pagamenti)"
                End If

                If RiepiloAliquotaIVA <> 0 And indiceangolare <> "" Then
                    StringaErrori &= vbCrLf & vbCrLf & "Eliminare il campo Natura sul codice iva " & ImpCodIva(i) & vbCrLf & "codice errore 00430: 2.2.2.2 <Natura> presente a fronte di 2.2.2.1 <AliquotaIVA> diversa da zero"
                End If
                If RiepiloAliquotaIVA = 0 And indiceangolare = "" Then
                    StringaErrori &= vbCrLf & vbCrLf & "Inserire il campo Natura sul codice iva " & ImpCodIva(i) & vbCrLf & "codice errore 00429: 2.2.2.2 <Natura> non presente a fronte di 2.2.2.1 <AliquotaIVA> pari a zero"
                End If

                ' A zero tax leaves EsigibilitaIVA empty whatever was chosen above, so zero-rate
                ' summaries carry no esigibilità.
                If RiepImposta = 0 Then
                    RiepEsigibilitaIVA = ""
                End If
                Dim devInserireEspCeeEsongenerazione As String
                devInserireEspCeeEsongenerazione = ""
                'genero il rigo del riepilogo iva
                If indiceangolare <> "" Then
                    devInserireEspCeeEsongenerazione = db.RicTabN("codiciiva", "Descrizione", "cod", ImpCodIva(i))
                End If
                ' DatiIntento1 is still non-empty only if no N3.5 line consumed it. The user is
                ' warned when that happens on a slot that has tax, and generation continues.
                If DatiIntento1 <> "" AndAlso RiepImposta <> 0 Then
                    MsgBox("Attenzione: sono presenti gli estremi lettera d'intento in fattura assogettata ad IVA " & vbCrLf & " (segnalazione non bloccante)", MsgBoxStyle.Information)
                End If
                StringaXml &= DatiRiepilogo(RiepiloAliquotaIVA, RiepImponibileImporto, RiepImposta, indiceangolare, RiepEsigibilitaIVA, devInserireEspCeeEsongenerazione)
            End If
        Next
        ' If no VAT slot had data, a single zero summary is still written from the fallback VAT
        ' code. EsigibilitaIVA is I, or empty when that rate is zero.
        If ScritoRiepilogo = False Then
            Dim indiceangolare As String 'FT16:Rifetto Normativo
            indiceangolare = SettaNatura(CodiceNarurainIva, DataIniziovalidita, RsArticoli.Field("DtDoc").Value, StringaErrori, db)

            RiepiloAliquotaIVA = db.RicTabN("codiciiva", "Perc", "cod", CodiceNarurainIva)
            RiepImponibileImporto = 0
            RiepImposta = 0

            Dim devInserireEspCeeEsongenerazione As String
            devInserireEspCeeEsongenerazione = ""
            If indiceangolare <> "" Then
                devInserireEspCeeEsongenerazione = db.RicTabN("codiciiva", "Descrizione", "cod", CodiceNarurainIva)
            End If
            RiepEsigibilitaIVA = "I"
            If RiepiloAliquotaIVA = 0 Then
                RiepEsigibilitaIVA = ""
            End If

            StringaXml &= DatiRiepilogo(RiepiloAliquotaIVA, RiepImponibileImporto, RiepImposta, indiceangolare, RiepEsigibilitaIVA, devInserireEspCeeEsongenerazione)
        End If
        StringaXml &= "</DatiBeniServizi>" & vbCrLf & vbCrLf

        Dim Importodata As Date
        Dim Modo As String
        Dim PagameImporto As Decimal

        Dim DataDecorrenzaTermini As Date
        Dim TerminiPagameGiorni As Integer
        Dim IBAN As String
        Dim BIC As String

        ' Payment data is written only when the header asks for due dates and at least one
        ' installment has a non-zero amount. One installment gives TP02 and several give TP01.
        If Not RsFatture Is Nothing Then
            If RsFatture.Field("StScadPag").Value = True Then
                Dim Contatore As Integer
                Contatore = 0
                For i As Integer = 1 To 50
                    If PagaImporto(i) <> 0 Then
                        Contatore = Contatore + 1
                    End If
                Next
                If Contatore > 0 Then
                    Modo = ""
                    Importodata = Ge.Dt010180()
                    DataDecorrenzaTermini = Ge.Dt010180()
                    TerminiPagameGiorni = 0
                    IBAN = RsFatture.Field("Iban").Value
                    BIC = ""

                    ' The header IBAN field may hold "IBAN BIC" separated by a single space. One
                    ' part is the IBAN alone. Two parts give IBAN and BIC, and the BIC must be 8
                    ' to 11 characters. More spaces are reported, and the whole field is left as
                    ' the IBAN.
                    Dim AA() As String
                    AA = CommonExtend.Split(IBAN, " ")
                    Select Case AA.Length
                        Case 1
                            IBAN = AA(0)
                            BIC = ""
                        Case 2
                            IBAN = AA(0)
                            BIC = AA(1)
                            If BIC.Length < 8 Or BIC.Length > 11 Then
                                StringaErrori &= vbCrLf & vbCrLf & " il codice Bic deve avere lunghezza compresa tra 8 ed 11 caratteri"
                            End If
                        Case Else
                            StringaErrori &= vbCrLf & vbCrLf & " nel codice IBAN non devono essere presenti spazi (un solo spazio è accettato quando è presente il BIC per separare Iban da Bic) "
                    End Select


                    StringaXml &= "<DatiPagamento>" & vbCrLf
                    If Contatore = 1 Then
                        StringaXml &= "<CondizioniPagamento>TP02</CondizioniPagamento>"
                    Else
                        StringaXml &= "<CondizioniPagamento>TP01</CondizioniPagamento>"
                    End If
                    StringaXml &= vbCrLf

                    ' One DettaglioPagamento per non-zero installment, in slot order. A missing
                    ' payment mode is reported for that installment, and DataDecorrenzaTermini
                    ' keeps the value returned by Ge.Dt010180 for every installment.
                    For i As Integer = 1 To 50
                        If PagaImporto(i) <> 0 Then
                            If PagaModalita(i) = "" Then
                                StringaErrori &= vbCrLf & vbCrLf & " è necessario inserire il modo pagamento (intervenire sulla scadenza riaprendo la fattura, inoltre è possibile impostarlo sulle rate pagamento del codice di pagamento)" & vbCrLf & "(si inserisce dal menu Archivi > CodiciPagamento)"
                            End If
                            Modo = PagaModalita(i)
                            Importodata = PagaDtPagame(i)
                            TerminiPagameGiorni = 0
                            If TerminiPagameGiorni < 0 Then TerminiPagameGiorni = 0
                            PagameImporto = PagaImporto(i)

                            StringaXml &= DettaglioPagamento(Modo, DataDecorrenzaTermini, TerminiPagameGiorni, Importodata, PagameImporto, IBAN, BIC)

                        End If
                    Next

                    StringaXml &= "</DatiPagamento>" & vbCrLf
                End If
            End If
        End If

        'Allegare documento alla fattura
        If Not RsFatture Is Nothing Then
            ' Attachments depend on two INI flags and a license check. Without the license, the
            ' user is informed and the courtesy PDF is skipped, but the archived-document check
            ' below still runs.
            If Val(Ge.ReadINIfile(db, "RegFatture", "AllFattCort", "")) = True Or
                Val(Ge.ReadINIfile(db, "RegFatture", "AllArcDoc", "")) = True Then
                If Not Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.PdfXtremeLic_Or_FullLic) Then
                    MsgBox("Per allegare documenti alla fattura elettronica è necessaria la licenza opzionale XPdf oppure la licenza Full", MsgBoxStyle.Information)
                Else
                    ' The courtesy PDF is written by StampaDiCortesiaInPdf as
                    ' FatturaDiCortesia.pdf in the current directory. It is read back from there,
                    ' embedded as Base64 in an Allegati block, and then deleted.
                    If StampaDiCortesiaInPdf(RsArticoli, RsFatture, db) Then
                        Dim WNomeDaImpostare As String
                        Dim WFormatoDaImpostare As String
                        Dim Base64ToImpostareTesto As String
                        WNomeDaImpostare = Path.GetFileName("FatturaDiCortesia.pdf")
                        WFormatoDaImpostare = "PDF"
                        Base64ToImpostareTesto = Convert.ToBase64String(File.ReadAllBytes(WNomeDaImpostare))
                        StringaXml &= vbCrLf & "<Allegati>" & vbCrLf
                        StringaXml &= "<NomeAttachment>" & WNomeDaImpostare & "</NomeAttachment>" & vbCrLf
                        StringaXml &= "<FormatoAttachment>" & WFormatoDaImpostare & "</FormatoAttachment>" & vbCrLf
                        StringaXml &= "<DescrizioneAttachment>Allegato</DescrizioneAttachment>" & vbCrLf
                        StringaXml &= "<Attachment>" & Base64ToImpostareTesto & "</Attachment>" & vbCrLf
                        StringaXml &= "</Allegati>" & vbCrLf
                        File.Delete("FatturaDiCortesia.pdf")
                    End If
                End If
                Dim NomePdf As ArcDoc
                NomePdf = New ArcDoc
                ' ArcDoc looks for a document archived for this invoice's id under
                ' EmissioneFatture. When ByteFattXmlNelDB is set, its bytes come from
                ' ByteEffettivi, otherwise from the file at NomePdf.
                NomePdf.Init(DbDitta.DirArcDoc, Ge, "EmissioneFatture", 0, RsFatture.Field("id").Value, ByteFattXmlNelDB, db)

                If NomePdf.EsisteNomePdf Then
                    ' Including the archived file needs a Yes from the user, and No is the default
                    ' button. It is written as a second Allegati block after the courtesy PDF when
                    ' both exist.
                    If MsgBox("La fattura contiene un documento allegato" & vbCrLf & "Si vuole includere nella fattura elettronica il file allegato?", vbQuestion + vbDefaultButton2 + vbYesNo) = vbYes Then
                        Dim WNomeDaImpostare As String
                        Dim WFormatoDaImpostare As String
                        Dim Base64ToImpostare As Object
                        WNomeDaImpostare = Path.GetFileName(NomePdf.NomePdf)
                        WFormatoDaImpostare = "PDF"
                        Base64ToImpostare = Nothing
                        If ByteFattXmlNelDB Then
                            Base64ToImpostare = Convert.ToBase64String(NomePdf.ByteEffettivi)
                        Else
                            Base64ToImpostare = Convert.ToBase64String(File.ReadAllBytes(NomePdf.NomePdf))
                        End If
                        StringaXml &= vbCrLf & "<Allegati>" & vbCrLf
                        StringaXml &= "<NomeAttachment>" & WNomeDaImpostare & "</NomeAttachment>" & vbCrLf
                        StringaXml &= "<FormatoAttachment>" & WFormatoDaImpostare & "</FormatoAttachment>" & vbCrLf
                        StringaXml &= "<DescrizioneAttachment>Allegato</DescrizioneAttachment>" & vbCrLf
                        StringaXml += "<Attachment>" + Base64ToImpostare + "</Attachment>" + vbCrLf
                        StringaXml &= "</Allegati>" & vbCrLf
                    End If
                End If
            End If
        End If


        ' Closes the body and then the root element, so no other XML can follow this call in
        ' StringaXml.
        StringaXml &= "</FatturaElettronicaBody>" & vbCrLf

        StringaXml &= "</p:FatturaElettronica>" & vbCrLf
        ' The customer record opened at the start is released only here. An exception thrown
        ' earlier leaves it open.
        RsRaf.Dispose()
        Return StringaXml
    End Function

End Module
