' Builds the text of an electronic invoice, one record per line, from the invoice tables and saves
' it through ScriveFatturaPAsuFileCsv. The click handler finds the selected invoice and its header
' row, then calls Legge_e_Crea_FatturaDaEsportare. That routine gathers the totals, the
' withholding amounts and the payment schedule, then calls the RecordNN builders in a fixed order.
' Each builder joins Xpeppo fields into a string and appends it to the shared ByRef text.
' Record10DatiTrasmissione replaces that text, so it must run first; every later builder adds a
' vbCrLf and its own record. The finished text is written to a file, which can then be opened in
' an external program.
Imports System.IO
Imports System.Data.OleDb

Partial Public Class RegFatture
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stops with a message, before any work, if the FATTURE row for ArticoloX or its matching
    ''' articoli row is missing, or if the user declines the confirmation. Each exit path disposes
    ''' the recordsets it has opened.
    ''' </summary>
    Private Sub pEsportaPA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pEsportaPA.Click
        Dim Rs As New MdbSQL.Recordset
        Dim RsArt As New MdbSQL.Recordset
        ' NoMatch on the freshly opened recordset means the query returned no row, so there is no
        ' invoice to export.
        Rs.Open(db, "Select * from FATTURE where " & Ge.Cw("Articolo", "=", ArticoloX.Value))
        If Rs.NoMatch Then
            MsgBox("Selezionare una fattura nella casella 'n.protocollo' (fatture)")
            Rs.Dispose()
            Exit Sub
        End If
        ' The header row in articoli is looked up by the Articolo key of the invoice row. Its
        ' fields (CFP, conto, NDoc, DtDoc, NotaVar and others) feed every record builder.
        RsArt.Open(db, "Select * from articoli where " & Ge.Cw("Articolo", "=", Rs("Articolo").Value))
        If RsArt.NoMatch Then
            MsgBox("Selezionare una fattura nella casella 'n.protocollo' (articoli)")
            Rs.Dispose()
            RsArt.Dispose()
            Exit Sub
        End If
        ' DefaultButton2 makes No the default answer, so pressing Enter does not start the export.
        If MsgBox("Si vuole esportare la fattura " + NprotEst.Value + " per rielaborarla in formato XML Pubblica Amministrazione ?" + vbCrLf + "(occorre il software FatturaPA)", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question + MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then
            Rs.Dispose()
            RsArt.Dispose()
            Exit Sub
        End If
        ' Despite its name, this variable receives the complete record text built by
        ' Legge_e_Crea_FatturaDaEsportare through its ByRef parameter.
        Dim NomeFileXml As String = ""
        Me.Cursor = Cursors.WaitCursor
        Legge_e_Crea_FatturaDaEsportare(Rs, RsArt, NomeFileXml)
        ' The returned string is the saved file's path: it is shown to the user and passed to the
        ' external program. An empty string means the save did not happen.
        Dim xx As String = ScriveFatturaPAsuFileCsv(RsArt, NomeFileXml)
        If xx = "" Then
            MsgBox("Esportazione fattura non eseguita", MsgBoxStyle.Exclamation)
            RsArt.Dispose()
            Rs.Dispose()
        Else
            RsArt.Dispose()
            Rs.Dispose()

            ' When AproFatturaPA is set, the file is opened at once in the external program;
            ' otherwise the user is only told where the file is.
            If AproFatturaPA.Value = True Then
                ' The program folder is taken from the PROGRAMFILES environment variable, unless
                ' Ge.DaNoi is true, in which case a fixed local folder is used.
                Dim NomeCmd As String = Environ("PROGRAMFILES") & "\FatturaPA"
                If Ge.DaNoi Then
                    NomeCmd = "C:\A33\FatturaPA\bin\Debug"
                End If
                ' Esegue returning False is treated as the external program not being installed.
                If Not Esegue(NomeCmd + "\FatturaPA.exe", xx) Then
                    MsgBox("Il programma 'FatturaPA' non risulta installato:" + vbLf + "Puoi scaricarlo in prova o acquistarlo sul sito www.gestionale-fatture.example", MsgBoxStyle.Information)
                End If
            Else
                MsgBox("La fattura è stata salvata nel file" & vbCrLf & xx & vbCrLf & "Tramite il programma 'FatturaPA' è possibile importare la fattura e generare il file xml", MsgBoxStyle.Information)
            End If
        End If
        ' Reached on both the success and the failure branch, so the wait cursor set above is
        ' always restored once the export has been attempted.
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Assembles the whole record text in StringaXml. The fixed record order is 10, 20, 30, 40,
    ''' then one 50 per distinct DDT, one 60 per priced row, one 70 per non-empty VAT bucket, then
    ''' 80 and 90.
    ''' </summary>
    Private Sub Legge_e_Crea_FatturaDaEsportare(RsFatture As MdbSQL.Recordset, RsArticoli As MdbSQL.Recordset, ByRef StringaXml As String)
        Dim Imponibile, Totale, TotalePA As Decimal
        Dim Iva(4), Imp(4) As Decimal
        Dim Cod(4), PercIva(4) As String
        '------------------------------------------------------------------------------------
        '~~~~~~~~~~~~~~~ cerca il totale della fattura
        '------------------------------------------------------------------------------------
        TotaliImponibileEdIva(RsArticoli("Articolo").Value, Iva, Imp, Cod, PercIva, Imponibile, Totale, db)
        ' The document total is the sum of the two totals returned by TotaliImponibileEdIva, for
        ' example 1000 + 220 = 1220.
        TotalePA = Imponibile + Totale

        Dim TotImponibileSenzaRitenuta As Decimal = TotalePA
        '-------------------------------------------------------------------
        ' ~~~~ Imponibile senza Ritenuta d'acconto
        ' quindi - Ritenute d'acconto
        ' altrimenti non funziona se l'imponibile
        ' contiene la cassa prev..
        '-------------------------------------------------------------------
        Dim TipoRitenuta(2) As String
        Dim CausaleRitenuta(2) As String
        Dim ImpoRitenuta(2) As Decimal
        ' The withholding amounts fill slots 1 and 2 of the arrays; slot 0 is not used.
        TotaliRitenute(RsArticoli("Articolo").Value, TipoRitenuta, CausaleRitenuta, ImpoRitenuta, db)
        ' Both withholding amounts are removed from the amount passed to the payment record. For
        ' example, 1220 with withholdings of 200 and 0 gives 1020, while record 40 still receives
        ' the full 1220.
        If ImpoRitenuta(1) <> 0 Or ImpoRitenuta(2) <> 0 Then
            TotImponibileSenzaRitenuta -= (ImpoRitenuta(1) + ImpoRitenuta(2))
        End If
        '------------------------------------------------------------------------------------
        '~~~~~~~~~~~~~~~ cerca se data la fattura c'e' un pagamento esistente
        '------------------------------------------------------------------------------------
        Dim ModPag As String = "", Banca As String = "", Abicab As String = ""
        ' Up to 51 payment slots (indexes 0 to 50) are filled by ScadenzePagamento and passed
        ' unchanged to Record80DatiPagamento.
        Dim ScadenzaPaga(50) As Date
        Dim ImportoPaga(50) As Decimal
        Dim TipoPaga(50), DescrPaga(50) As String
        ScadenzePagamento(RsArticoli("Articolo").Value, ScadenzaPaga, ImportoPaga, TipoPaga, DescrPaga, ModPag, Banca, Abicab, db)

        '------------------------------------------------------------------------------------
        Record10DatiTrasmissione(RsFatture, RsArticoli, StringaXml)
        Record20Cedente(RsFatture, RsArticoli, StringaXml)
        Record30Committente(RsFatture, RsArticoli, StringaXml)
        Record40DatiDocumento(TotalePA, RsFatture, RsArticoli, StringaXml)
        '
        ' riempe l'array NumDdt e DataDdt /DataDdt(Nc)
        '

        Dim Rsp As New MdbSQL.Recordset
        ' NumDdt and DataDdt are kept as 1-based parallel lists; index 0 stays empty, and NcDdt
        ' counts the filled entries.
        Dim NcDdt As Integer = 0
        Dim NumDdt(0) As String
        Dim DataDdt(0) As Date
        Rsp.Open(db, "select * from FATTURE_R where " & Ge.Cw("articolo", "=", RsArticoli("Articolo").Value) & " order By posi")
        Dim q As Integer
        Do Until Rsp.NoMatch
            ' A non-zero ArtDdtFat links the invoice row to a delivery document, whose number and
            ' date are read from its own articoli row.
            If Rsp.Field("ArtDdtFat").Value <> 0 Then
                q = 0
                Dim NumeroDDt = CStr(db.RicTabN("Articoli", "NDoc", "Articolo", Rsp("ArtDdtFat").Value))
                Dim DateDDt = CStr(db.RicTabN("Articoli", "DtDoc", "Articolo", Rsp("ArtDdtFat").Value))
                ' Only distinct document numbers are kept, in first-seen order by posi. For
                ' example, rows linking DDTs numbered 5, 5 and 7 leave NumDdt = {"", "5", "7"} and
                ' NcDdt = 2.
                For i = 1 To NumDdt.Length - 1
                    If NumDdt(i) = NumeroDDt Then
                        q = 1
                    End If
                Next
                If q = 0 Then
                    NcDdt = NcDdt + 1
                    ' ReDim Preserve grows both arrays by one at a time, so they keep the same
                    ' length and stay aligned by index.
                    ReDim Preserve NumDdt(NcDdt)
                    NumDdt(NcDdt) = NumeroDDt
                    ReDim Preserve DataDdt(NcDdt)
                    DataDdt(NcDdt) = DateDDt
                End If
            End If
            Rsp.MoveNext()
        Loop
        Rsp.Dispose()
        ' Starting at 1 skips the unused slot 0, so one 50 record is written per distinct DDT.
        For i = 1 To NumDdt.Length - 1
            Record50DatiDDT(NumDdt(i), DataDdt(i), StringaXml)
        Next
        'avvisa se sono state saltate delle righe senza prezzo
        Dim riga_saltata As Boolean = False
        Dim Nlinea As Integer = 0
        ' A second pass over the same rows, again ordered by posi, writes the line records after
        ' all the DDT records.
        Rsp.Open(db, "select * from FATTURE_R where " & Ge.Cw("articolo", "=", RsArticoli("Articolo").Value) & " order By posi")
        Do Until Rsp.NoMatch
            ' Rows with zero amount, no description and a link to a DDT or order are dropped
            ' without any message; the empty Then branch is deliberate.
            If Rsp.Field("Importo").Value = 0 And (Rsp.Field("ArtDdtFat").Value + Rsp.Field("ArtOrdFat").Value) <> 0 And Rsp.Field("descrizione").Value = "" Then
            Else
                ' A zero-amount row is never exported. A described row gives a per-row warning,
                ' unless its text contains "DDT "; an empty row only sets a flag, so the user gets
                ' one summary message after the loop.
                If Rsp.Field("Importo").Value = 0 Then
                    If Rsp.Field("Descrizione").Value <> "" Then
                        If Not Rsp.Field("Descrizione").Value.ToString.Contains("DDT ") Then 'può esserci la descrizione collezione DDT nnn11, questo non va segnalato
                            MsgBox("Riga descrittiva senza quantità e prezzo viene ignorata" + vbCrLf + Rsp.Field("Descrizione").Value, MsgBoxStyle.Exclamation, "Esporazione fatture PA")
                        End If
                    Else
                        riga_saltata = True
                    End If
                Else
                    ' Only rows with a non-zero Importo become line records; Nlinea is passed
                    ' ByRef so that numbering continues across calls.
                    Record60Linee(Nlinea, RsFatture, RsArticoli, Rsp, StringaXml)
                End If

            End If
            Rsp.MoveNext()
        Loop
        Rsp.Dispose()
        If riga_saltata Then
            MsgBox("Esistono una o più righe in bianco (senza descrizione e quantità) che non vengono prese in considerazione", MsgBoxStyle.Exclamation, "Esporazione fatture PA")
        End If


        ' Slots 1 to 3 of the VAT summary arrays are scanned, and a slot where both amounts are
        ' zero produces no summary record.
        For i = 1 To 3
            If Iva(i) <> 0 Or Imp(i) <> 0 Then
                Record70DatiRiepilogo(Cod(i), Iva(i), Imp(i), StringaXml)
            End If
        Next
        Record80DatiPagamento(TotImponibileSenzaRitenuta, ScadenzaPaga, ImportoPaga, TipoPaga, DescrPaga, RsArticoli, RsFatture, StringaXml)
        Record90CigCupOrdine(RsFatture, StringaXml)
    End Sub

    ''' <summary>
    ''' Starts the text with the transmission record, replacing any previous content of StringaXml.
    ''' The sender tax code comes from the company settings and the recipient data from the
    ''' customer's anagrafiche row.
    ''' </summary>
    Private Sub Record10DatiTrasmissione(RsFatture As MdbSQL.Recordset, RsArticoli As MdbSQL.Recordset, ByRef StringaXml As String)
        Dim CodFisc As String = Ge.ReadINIfile(db, "DatiDitta", "codfiscdatitrasm", "")
        ' Falls back to the company tax code when no dedicated transmission code is configured.
        If CodFisc = "" Then CodFisc = Ge.ReadINIfile(db, "DatiDitta", "codfisc", "")
        Dim CodiceDestinatario As String = CStr(db.RicTabN("anagrafiche", "CodForn", "CFP", RsArticoli("CFP").Value, "COD", RsArticoli("conto").Value))
        ' A missing recipient code only triggers a warning; the record is still written with an
        ' empty code.
        If CodiceDestinatario = "" Then
            MsgBox("in anagrafica cliente manca il 'Codice Ente Pubblica Amministrazione'" & vbLf & "(la fattura non è compatibile con l'invio telematico ma tramite il software FatturaPA, la fattura può essere integrata con tutti i dati necessari)", MsgBoxStyle.Exclamation)
        End If


        Dim Contatto As String = CStr(db.RicTabN("anagrafiche", "Telef", "CFP", RsArticoli("CFP").Value, "COD", RsArticoli("conto").Value))
        Dim EmailTrasmitt As String = CStr(db.RicTabN("anagrafiche", "Email", "CFP", RsArticoli("CFP").Value, "COD", RsArticoli("conto").Value))
        Dim PecTrasmitt As String = CStr(db.RicTabN("anagrafiche", "PecFatXml", "CFP", RsArticoli("CFP").Value, "COD", RsArticoli("conto").Value))

        Dim X As String = Xpeppo("10DatiTrasmissione", 0)
        X = X & Xpeppo("IT", 0)                     'IdPaese
        X = X & Xpeppo(CodFisc, 0)                  'IdCodice
        X = X & Xpeppo("", 0)                       'ProgrInvio
        ' Exactly 6 characters selects FPA12; any other length, including an empty code, selects
        ' FPR12.
        If CodiceDestinatario.Length = 6 Then
            X = X & Xpeppo("FPA12", 0)                  'formato del file (FPA12 se è destinata a Pubbliche Amministrazioni, FPR12 altrimenti)
        Else
            X = X & Xpeppo("FPR12", 0)                  'formato del file (FPA12 se è destinata a Pubbliche Amministrazioni, FPR12 altrimenti)
        End If
        ' Mid keeps at most the first 7 characters of the recipient code.
        X = X & Xpeppo(Mid(CodiceDestinatario, 1, 7), 0)   'codice ufficio trasmittente (PA) 'destinatario privati) codice destinatario  (7 caratteri)
        X = X & Xpeppo(Contatto, 0)                 'Telef contatto telefonico (facoltativo)
        X = X & Xpeppo(EmailTrasmitt, 0)            'Email contatto e-mail (facoltativo)
        X = X & Xpeppo(PecTrasmitt, 0)              'PecDestinatario (in alternativa a codice destinatario come indirizzo intermediazio di trasmissione)
        StringaXml = X

    End Sub

    ''' <summary>
    ''' The issuer's data all come from the DatiDitta settings; the province is always written
    ''' empty.
    ''' </summary>
    Private Sub Record20Cedente(RsFatture As MdbSQL.Recordset, RsArticoli As MdbSQL.Recordset, ByRef StringaXml As String)
        'CedenteCommittente-piva azienda che emette la fattura
        Dim PivaCedente As String = Ge.ReadINIfile(db, "DatiDitta", "piva", "")
        Dim CodFiscCedente As String = Ge.ReadINIfile(db, "DatiDitta", "codfisc", "")
        Dim RegimeFiscale As String = Ge.ReadINIfile(db, "DatiDitta", "RegimeFiscale", "")
        ' An unset tax regime defaults to RF01.
        If RegimeFiscale = "" Then
            RegimeFiscale = "RF01"
        End If
        ' Val makes a missing or non-numeric setting count as 0, meaning not in liquidation.
        Dim DittaInLiquidazione As Boolean = Val(Ge.ReadINIfile(db, "DatiDitta", "DittaInLiquidazione", "")) <> 0
        Dim Rea As String = Ge.ReadINIfile(db, "DatiDitta", "IscrizRea", "")
        Dim RagSociale As String = Ge.ReadINIfile(db, "DatiDitta", "PaRagSoc", "")
        Dim Indirizzo As String = Ge.ReadINIfile(db, "DatiDitta", "PaIndirizzo", "")
        Dim Cap As String = Ge.ReadINIfile(db, "DatiDitta", "PaCap", "")
        Dim Localita As String = Ge.ReadINIfile(db, "DatiDitta", "PaLocalita", "")

        Dim X As String = Xpeppo("20Cedente", 0)
        X = X & Xpeppo("IT", 0)                         '@IdFiscaleIVA
        X = X & Xpeppo(PivaCedente, 0)                  '@IdFiscaleIVA
        X = X & Xpeppo(RagSociale, 0)                   ' @Denominazione
        X = X & Xpeppo(RegimeFiscale, 0)                   'RegimeFiscale
        X = X & Xpeppo(Indirizzo, 0)                    'Indirizzo
        X = X & Xpeppo(Cap, 0)                          'Cap
        X = X & Xpeppo(Localita, 0)                     'Comune
        X = X & Xpeppo("", 0)                           'Provincia
        X = X & Xpeppo("IT", 0)                         'nazione
        ' The REA value is split after its second character: "MI123456" gives "MI" and "123456".
        X = X & Xpeppo(Mid(Rea, 1, 2), 0)          'provICIAA
        X = X & Xpeppo(Mid(Rea, 3, 100), 0)            'n. iscr. REA
        If Not DittaInLiquidazione Then
            X = X & Xpeppo("LN", 0)                         'l'utente in ANAGRAFICA ha previsto che non è in liquidazione
        Else
            X = X & Xpeppo("LS", 0)                         'l'utente in ANAGRAFICA ha previsto che è  in liquidazione
        End If
        StringaXml = StringaXml & vbCrLf & X
    End Sub

    ''' <summary>
    ''' Every customer field is read from the anagrafiche row matching the header's CFP and conto.
    ''' The country field is filled from IdPaese, and the nation field is always "IT".
    ''' </summary>
    Private Sub Record30Committente(RsFatture As MdbSQL.Recordset, RsArticoli As MdbSQL.Recordset, ByRef StringaXml As String)
        'CedenteCommittente-piva azienda che riceve la fattura (committente)
        Dim PivaCommittente As String = CStr(db.RicTabN("anagrafiche", "Piva", "CFP", RsArticoli("CFP").Value, "COD", RsArticoli("conto").Value))
        Dim CodFiscCommittente As String = CStr(db.RicTabN("anagrafiche", "CodFisc", "CFP", RsArticoli("CFP").Value, "COD", RsArticoli("conto").Value))
        Dim RagSociale1 As String = CStr(db.RicTabN("anagrafiche", "RagSoc1", "CFP", RsArticoli("CFP").Value, "COD", RsArticoli("conto").Value))
        Dim RagSociale2 As String = CStr(db.RicTabN("anagrafiche", "RagSoc2", "CFP", RsArticoli("CFP").Value, "COD", RsArticoli("conto").Value))
        Dim Indirizzo As String = CStr(db.RicTabN("anagrafiche", "Indirizzo", "CFP", RsArticoli("CFP").Value, "COD", RsArticoli("conto").Value))
        Dim Cap As String = CStr(db.RicTabN("anagrafiche", "Cap", "CFP", RsArticoli("CFP").Value, "COD", RsArticoli("conto").Value))
        Dim Localita As String = CStr(db.RicTabN("anagrafiche", "Localita", "CFP", RsArticoli("CFP").Value, "COD", RsArticoli("conto").Value))
        Dim Prov As String = CStr(db.RicTabN("anagrafiche", "Prov", "CFP", RsArticoli("CFP").Value, "COD", RsArticoli("conto").Value))
        Dim IdPaese As String = CStr(db.RicTabN("anagrafiche", "IdPaese", "CFP", RsArticoli("CFP").Value, "COD", RsArticoli("conto").Value))
        Dim X As String = Xpeppo("30Committente", 0)
        X = X & Xpeppo(IdPaese, 0)                      'provenienza IdPaese
        X = X & Xpeppo(PivaCommittente, 0)              '@IdFiscaleIVA
        X = X & Xpeppo(CodFiscCommittente, 0)           '@CodiceFiscale
        ' Trim removes the joining space when the second name line is empty.
        X = X & Xpeppo(Trim(RagSociale1 & " " & RagSociale2), 0)     '@Denominazione
        X = X & Xpeppo(Indirizzo, 0)                    'Indirizzo
        X = X & Xpeppo(Cap, 0)                          'Cap
        X = X & Xpeppo(Localita, 0)                     'Comune
        X = X & Xpeppo(Prov, 0)                         'Provincia
        X = X & Xpeppo("IT", 0)                         'nazione
        StringaXml = StringaXml & vbCrLf & X
    End Sub

    ''' <summary>
    ''' Writes the document header: the type, currency, date, number and signed total, a
    ''' description, and a final flag taken from Ep.
    ''' </summary>
    Private Sub Record40DatiDocumento(TotaleFattura As Decimal, RsFatture As MdbSQL.Recordset, RsArticoli As MdbSQL.Recordset, ByRef StringaXml As String)
        Dim X As String
        Dim TipoRitenuta(2) As String
        Dim CausaleRitenuta(2) As String
        Dim ImpoRitenuta(2) As Decimal
        '----------------------------------------------------------
        '  registra se vi sono ritenute di acconto solo warning
        '----------------------------------------------------------
        TotaliRitenute(RsArticoli("Articolo").Value, TipoRitenuta, CausaleRitenuta, ImpoRitenuta, db)
        Dim PresentiRitenute As Boolean = False
        ' Withholdings only cause a warning and are not written here. Slots with type PA22 do not
        ' trigger the warning.
        For i = 1 To 2
            If ImpoRitenuta(i) <> 0 Then
                If TipoRitenuta(i) <> "PA22" Then
                    PresentiRitenute = True
                End If
            End If
        Next
        If PresentiRitenute Then
            MsgBox("La 'Ritenuta d'acconto' VIENE TRASCURATA ma tramite il software FatturaPA, la fattura può essere integrata con tutti i dati necessari")
        End If
        '-------------------
        Dim TipoDoc As String
        Dim TipoDocNomeSulDocumento As String
        ' NotaVar equal to "1" marks a credit note (TD04); any other value gives an ordinary
        ' invoice (TD01).
        If RsArticoli("NotaVar").Value <> "1" Then
            TipoDoc = "TD01"
            TipoDocNomeSulDocumento = "FATTURA"
        Else
            TipoDoc = "TD04"
            TipoDocNomeSulDocumento = "NOTA DI CREDITO"
        End If
        Dim DataDoc As String = DataInStringaPerPA(RsArticoli("DtDoc").Value)
        X = Xpeppo("40DatiDocumento", 0)
        X = X & Xpeppo(TipoDoc, 0)              'TipoDocumento
        X = X & Xpeppo("EUR", 0)                'Divisa
        X = X & Xpeppo(DataDoc, 0)              'Data
        X = X & Xpeppo(CStr(RsArticoli("NDoc").Value), 0)         'Numero
        If RsArticoli("NotaVar").Value <> "1" Then
            X = X & Xpeppo(TotaleFattura, 2)          'trasmette importo non bollato
        Else
            ' Credit notes carry the total with a negative sign, so 1220 is written as -1220.
            X = X & Xpeppo(TotaleFattura * -1, 2)          'trasmette importo non bollato
        End If
        X = X & Xpeppo("", 0)
        X = X & Xpeppo(TipoDocNomeSulDocumento, 0)               'Causale (per le note di credito)
        ' The last field is "SI" when Ep is true and empty otherwise.
        If RsArticoli("Ep").Value = False Then
            X = X & Xpeppo("", 0)
        Else
            X = X & Xpeppo("SI", 0)
        End If
        StringaXml = StringaXml & vbCrLf & X

    End Sub

    ''' <summary>
    ''' Writes a discount record only when ScontoCassa is non-zero. Since zero is already excluded,
    ''' the SC branch in practice covers positive values and MG covers negative ones.
    ''' </summary>
    Private Sub Record45DatiSconto(TotaleFattura As Decimal, RsFatture As MdbSQL.Recordset, RsArticoli As MdbSQL.Recordset, ByRef StringaXml As String)
        If RsArticoli("ScontoCassa").Value <> 0 Then

            Dim X As String = Xpeppo("45DatiSconto", 0)
            If RsArticoli("ScontoCassa").Value >= 0 Then
                X = X & Xpeppo("SC", 2)
            Else
                X = X & Xpeppo("MG", 2)
            End If
            X = X & Xpeppo(CStr(RsArticoli("ScontoCassa").Value), 2)
            X = X & Xpeppo(0, 2)
            StringaXml = StringaXml & vbCrLf & X

        End If
    End Sub

    ''' <summary>
    ''' One record per distinct delivery document, with its number, its date formatted by
    ''' DataInStringaPerPA, and an empty third field.
    ''' </summary>
    Private Sub Record50DatiDDT(NumDDT As String, DataDDT As Date, ByRef StringaXml As String)
        Dim X As String = Xpeppo("50DatiDDT", 0)
        X = X & Xpeppo(NumDDT, 0)
        X = X & Xpeppo(DataInStringaPerPA(DataDDT), 0)
        X = X & Xpeppo("", 0)
        StringaXml = StringaXml & vbCrLf & X
    End Sub

    ''' <summary>
    ''' Builds one line record from an invoice row. The code type and value come from CodiciRiga,
    ''' and the VAT rate and nature from codiciiva. Nlinea is incremented before use, so lines are
    ''' numbered from 1.
    ''' </summary>
    Private Sub Record60Linee(ByRef Nlinea As Integer, RsFatture As MdbSQL.Recordset, RsArticoli As MdbSQL.Recordset, RsFatture_R As MdbSQL.Recordset, ByRef StringaXml As String)
        Dim TipoCod As String
        Dim CodValore As String

        Dim PercIva As Decimal
        Dim Natura As String

        Dim Descrizione As String = ""


        Dim X As String

        TipoCod = CStr(db.RicTabN("CodiciRiga", "CodTipo", "Cod", RsFatture_R.Field("CodiceRiga").Value)) 'descrivi il tipo codice
        CodValore = CStr(db.RicTabN("CodiciRiga", "CodValore", "Cod", RsFatture_R.Field("CodiceRiga").Value))
        PercIva = CDec(db.RicTabN("codiciiva", "Perc", "cod", RsFatture_R.Field("CodIva").Value)) 'aliquota iva
        Natura = CStr(db.RicTabN("codiciiva", "Natura", "cod", RsFatture_R.Field("CodIva").Value))


        ' Warns about extra discounts each time a row with Sc2 or Sc3 set is exported, but exports
        ' the row anyway; only Sc1 is written.
        If RsFatture_R("Sc2").Value <> 0 Or RsFatture_R("Sc3").Value <> 0 Then
            MsgBox("La fattura contiene più di uno sconto: l'esportazione della fatttura potrebbe non essere corretta", MsgBoxStyle.Exclamation)
        End If
        ' When CodiciRiga gives no type or value, a non-empty row code is still exported, as
        ' "NOSTRO RIFERIMENTO" with the code as its value. When CodiciRiga does describe the code,
        ' the code is instead prefixed to the description.
        If TipoCod = "" And CodValore = "" Then
            If RsFatture_R("CodiceRiga").Value <> "" Then
                TipoCod = "NOSTRO RIFERIMENTO"
                CodValore = RsFatture_R("CodiceRiga").Value
                Descrizione = RsFatture_R("Descrizione").Value
            Else
                TipoCod = ""
                CodValore = ""
                Descrizione = RsFatture_R("Descrizione").Value
            End If
        Else
            Descrizione = RsFatture_R("CodiceRiga").Value + " - " + RsFatture_R("Descrizione").Value
        End If

        ' Line breaks are flattened because records in the text are separated by vbCrLf, and a
        ' break inside a description would split its record.
        Descrizione = Descrizione.Replace(vbCrLf, " ")
        Descrizione = Descrizione.Replace(vbTab, " ")
        ' Longer descriptions are cut after a warning; the cut keeps the first 254 characters.
        If Descrizione.Length > 255 Then
            MsgBox("La descrizione merce o servizi è più lunga di 255 caratteri e verra troncata:" & vbCrLf & Descrizione, MsgBoxStyle.Exclamation, "Esporazione fatture PA")
            Descrizione = Descrizione.Substring(0, 254)
        End If

        Nlinea = Nlinea + 1
        X = Xpeppo("60Linee", 0)
        X = X & Xpeppo(Nlinea.ToString, 0)
        X = X & Xpeppo("", 0)
        X = X & Xpeppo(TipoCod, 0)
        X = X & Xpeppo(CodValore, 0)
        X = X & Xpeppo(Descrizione, 0)
        X = X & Xpeppo(RsFatture_R("Quantita").Value, 2)
        X = X & Xpeppo(RsFatture_R("um").Value, 0)
        X = X & Xpeppo(RsFatture_R("Prezzo").Value, 5)
        ' The discount type is "SC" only when Sc1 is non-zero, and empty otherwise; the percentage
        ' and amount fields are written in both cases.
        If RsFatture_R("Sc1").Value = 0 Then
            X = X & Xpeppo("", 2)
        Else
            X = X & Xpeppo("SC", 2)
        End If
        X = X & Xpeppo(RsFatture_R("Sc1").Value, 2)
        X = X & Xpeppo(RsFatture_R("ImportoSc").Value, 2)
        X = X & Xpeppo(RsFatture_R("Importo").Value, 2)
        X = X & Xpeppo(PercIva, 2)
        X = X & Xpeppo(Natura, 0)
        StringaXml = StringaXml & vbCrLf & X
    End Sub

    ''' <summary>
    ''' Writes one VAT summary record, with the rate and nature looked up by VAT code, two fixed
    ''' zero fields, the two amounts received, and a closing "S".
    ''' </summary>
    Private Sub Record70DatiRiepilogo(CodIva As String, Imponibile As Decimal, Iva As Decimal, ByRef StringaXml As String)
        Dim PercIva As Decimal = CDec(db.RicTabN("codiciiva", "Perc", "cod", CodIva))
        Dim Natura As String = CStr(db.RicTabN("codiciiva", "Natura", "cod", CodIva))
        Dim X As String
        X = Xpeppo("70DatiRiepilogo", 0)
        X = X & Xpeppo(PercIva, 2)
        X = X & Xpeppo(Natura, 0)                           'Natura del codice Iva
        X = X & Xpeppo(0, 2)                             'SpeseAccessorie
        X = X & Xpeppo(0, 2)                             'DaNonInserire
        X = X & Xpeppo(Imponibile, 2)
        X = X & Xpeppo(Iva, 2)
        X = X & Xpeppo("S", 0)
        StringaXml = StringaXml & vbCrLf & X
    End Sub

End Class
