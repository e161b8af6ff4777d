' Confirms an invoice or other document being edited on the RegFatture form and saves it.
' FunzConfirma first settles open grid rows and may add automatic body rows (collection charges,
' stamp duty) and correct split-payment withholding amounts. It then runs a chain of checks where
' any failure returns False, and afterwards stores totals, re-keys child tables to the header's
' Articolo and saves both headers. Once saved it updates fully-settled flags, commits the
' transaction when not automatic, archives the document, resets the form, and may print and build
' the XML.
Imports System.Data.SqlClient
Imports System.IO.Packaging
Imports System.IO.Path
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports McTable
Imports CodiceSegnalazione
Imports System.Environment
Imports CodiciRitenute
Imports System.Net.Mail
Imports System.Net.Mime.MediaTypeNames
Imports System.Net.Mime
Imports MailKit.Net.Smtp
Imports MimeKit
Imports MimeKit.Text
Imports BancheAbi
Imports Comunicazioni_InAttesaDiRisposta
Imports System.Xml.XPath
Imports System.Xml.Schema
Imports InvioTelematico

Partial Public Class RegFatture
    Inherits Form

    ''' <summary>
    ''' Returns True only when the document was saved; each early exit returns False. MsgRest is
    ''' ByRef and collects some failure texts, each prefixed with vbCrLf, for callers such as
    ''' automatic runs; several checks only show a MsgBox and add nothing to it. When
    ''' OperazAutomInCorso is non-zero, prompts are answered Yes automatically and the commit is
    ''' left to the caller.
    ''' </summary>
    Friend Function FunzConferma(Optional ByRef MsgRest As String = "") As Boolean
        Dim StrTest As String = ""

        ' Confirmation stops while RigaAperta reports an open row in any of the three grids: body,
        ' VAT, due dates.
        If RigaAperta(FrameRigaCorpo, TaRigheCorpo, "con prodotti e servizi", True) Then Return False
        If RigaAperta(FrameRigaIva, TaRigheIva, "con imponibile, Iva e contropartite", True) Then Return False
        If RigaAperta(FrameRigaScad, TaRigheScad, "scadenza", True) Then Return False

        ' Runs once per new c-FF/c-FA document, because OKSpRiba is set after a successful insert.
        ' The charge code comes from the SPRIBA field of the account record, looked up by
        ' ContoInte and CFPInte.
        If NuovoDoc And (TipoLogiaDoc = "c-FF" Or TipoLogiaDoc = "c-FA") And OKSpRiba = False Then
            Dim SpRiba As String
            SpRiba = db.RicTabN("anagrafiche", "SPRIBA", "cod", ContoInte.Value, "cfp", CFPInte.Value)
            If SpRiba <> "" Then
                Dim vbMsg As Integer = vbNo
                ' In automatic mode no prompt is shown and the answer is treated as Yes.
                If OperazAutomInCorso = 0 Then
                    vbMsg = MsgBox("inserisco le spese incasso riba " & SpRiba, vbYesNo)
                Else
                    vbMsg = vbYes
                End If
                If vbMsg = vbYes Then
                    NuovaRigaCorpo = True
                    FunzNuovaRigaCorpo()
                    CodiceRigaCorpo.Value = SpRiba
                    DescrizioneCorpo.Value = db.RicTabN("CODICIRIGA", "descrizione", "cod", SpRiba)
                    PrezzoCorpo.Value = db.RicTabN("CODICIRIGA", "PREZZO", "cod", SpRiba)
                    ContoCorpo.Value = db.RicTabN("CODICIRIGA", "CONTROPFATTURE", "cod", SpRiba)
                    Dim CodiceIva As String
                    CodiceIva = db.RicTabN("CODICIRIGA", "CODIVAFATTURE", "cod", SpRiba)
                    If CodiceIva <> "" Then
                        CodIvaCorpo.Value = CodiceIva
                    End If
                    QuantitaCorpo.Value = 1
                    ' A return of 0 means the row could not be confirmed, so the half-built row is
                    ' removed again instead of being left in the grid.
                    If FunzConfermaRigaCorpo("", False, "", False, False) = 0 Then
                        MsgBox("impossibile inserire riga spese incasso " & SpRiba)
                        FunzEliminaRigaCorpo()
                    Else
                        TotaliFattura()
                        OKSpRiba = True
                    End If
                    GrigliaRigheCorpo.McRefresh1(False)
                    ' Interactive confirmation stops here so the user sees the added row and
                    ' confirms again; OKSpRiba keeps it from being added twice. Automatic runs
                    ' carry on in the same call.
                    If OperazAutomInCorso = 0 Then Return False
                End If
            End If
        End If

        Dim PresenzaZerom As Boolean = False
        TaRigheCorpo.MoveFirst()
        While Not TaRigheCorpo.NoMatch
            ' Every body row must pass the lot checks, and the first failure aborts. PresenzaZerom
            ' records whether any row came from a DDT, and it is passed to ImpostaDatiSpesometro
            ' later.
            If VerificheLottiNew(TaRigheCorpo.Field("CodiceRiga").Value, TaRigheCorpo.Field("Quantita").Value, TaRigheCorpo.Field("Lotto").Value, TaRigheCorpo.Field("NlLottoScar").Value, TaRigheCorpo.Field("CS").Value, NuovoDoc, pSelezioneLotto, Me, EN, db, TaRigheCorpo.Field("CodiceRiga").Value, False) Then Return False
            If TaRigheCorpo.Field("ArtDdtFat").Value <> 0 Then PresenzaZerom = True
            TaRigheCorpo.MoveNext()
        End While

        ' Stamp duty is proposed once per new c-FF/c-FA document, guarded by OkBollo. Only rows
        ' with a non-zero Importo count.
        If NuovoDoc And (TipoLogiaDoc = "c-FF" Or TipoLogiaDoc = "c-FA") And OkBollo = False Then
            Dim ImponibileBollo As Decimal = 0
            Dim VoceBollo As String = ""
            TaRigheCorpo.MoveFirst()
            While Not TaRigheCorpo.NoMatch
                If TaRigheCorpo.Field("Importo").Value <> 0 Then
                    If db.RicTabN("CodiciIva", "Bollo", "Cod", TaRigheCorpo.Field("CodIva").Value) = True Or db.RicTabN("CodiciIva", "MarcaDaBollo", "Cod", TaRigheCorpo.Field("CodIva").Value) Then
                        MsgBox("Affinchè venga applicato automaticamente il bollo in fattura è necessario predisporre un apposito codice BOLLO in anagrafica prodotti ed inserirlo sul codice iva " & TaRigheCorpo.Field("CodIva").Value, MsgBoxStyle.Exclamation)
                    End If
                    ' VoceBollo holds the last non-empty SpBollo found, and from the first such
                    ' row on every later row adds to ImponibileBollo. Example: rows 50 (no
                    ' SpBollo), 60 (SpBollo set), 30 (no SpBollo) give 90.
                    Dim SpBolloTmp As String = db.RicTabN("CodiciIva", "SpBollo", "Cod", TaRigheCorpo.Field("CodIva").Value)
                    If SpBolloTmp <> "" Then
                        VoceBollo = SpBolloTmp
                    End If
                    If VoceBollo <> "" Then
                        ImponibileBollo += TaRigheCorpo.Field("Importo").Value
                    End If
                End If
                TaRigheCorpo.MoveNext()
            End While
            ' The row is proposed only when a stamp code was found and the summed amount is
            ' strictly above 77.47. With 77.47 exactly, nothing is added.
            If VoceBollo <> "" And ImponibileBollo > 77.47 Then
                Dim vbMsg As Integer = vbNo
                If OperazAutomInCorso = 0 Then
                    vbMsg = MsgBox("inserisco il bollo " & VoceBollo, vbYesNo)
                Else
                    vbMsg = vbYes
                End If
                If vbMsg = vbYes Then
                    NuovaRigaCorpo = True
                    FunzNuovaRigaCorpo()
                    ' A missing product code only produces a notice; the row is still filled from
                    ' CODICIRIGA, and any failure shows up in FunzConfermaRigaCorpo below.
                    If db.Esiste("codiciriga", "cod", VoceBollo) = False Then
                        MsgBox("Manca il codice " & VoceBollo & " in anagrafica", vbInformation)
                    End If
                    CodiceRigaCorpo.Value = VoceBollo
                    Sc1Corpo.Value = 0
                    Sc2Corpo.Value = 0
                    Sc2Corpo.Value = 0
                    DescrizioneCorpo.Value = db.RicTabN("CODICIRIGA", "descrizione", "cod", VoceBollo)
                    PrezzoCorpo.Value = db.RicTabN("CODICIRIGA", "PREZZO", "cod", VoceBollo)
                    ContoCorpo.Value = db.RicTabN("CODICIRIGA", "CONTROPFATTURE", "cod", VoceBollo)
                    Dim CodiceIva As String
                    CodiceIva = db.RicTabN("CODICIRIGA", "CODIVAFATTURE", "cod", VoceBollo)
                    If CodiceIva <> "" Then
                        CodIvaCorpo.Value = CodiceIva
                    End If
                    QuantitaCorpo.Value = 1
                    If FunzConfermaRigaCorpo("", False, "", False, False) = 0 Then
                        MsgBox("impossibile inserire riga bollo " & VoceBollo)
                        FunzEliminaRigaCorpo()
                    Else
                        TotaliFattura()
                        OkBollo = True
                    End If
                    GrigliaRigheCorpo.McRefresh1(False)
                    ' As with the collection charge, interactive mode returns so the user can
                    ' review the stamp row and confirm again.
                    If OperazAutomInCorso = 0 Then Return False
                End If
            End If
        End If

        ' Sums ImpRitA and ImpRitB of rows whose withholding code is flagged SplitPay. Only a row
        ' matched on RitA supplies the ID that may be corrected.
        If RivaSplitPayment = True Then
            Dim TotRitenuteSp As Decimal = 0
            Dim IdRitenutaDaAggiornare2 As Long = 0
            TaRigheCorpo.MoveFirst()
            While Not TaRigheCorpo.NoMatch
                If TaRigheCorpo.Field("Importo").Value <> 0 Then
                    If db.RicTabN("Ritenute", "SplitPay", "Cod", TaRigheCorpo.Field("RitA").Value) = True Then
                        TotRitenuteSp += TaRigheCorpo.Field("ImpRitA").Value
                        If IdRitenutaDaAggiornare2 = 0 Then
                            IdRitenutaDaAggiornare2 = TaRigheCorpo.Field("ID").Value
                        End If
                    End If
                    If db.RicTabN("Ritenute", "SplitPay", "Cod", TaRigheCorpo.Field("RitB").Value) = True Then
                        TotRitenuteSp += TaRigheCorpo.Field("ImpRitB").Value
                    End If
                End If
                TaRigheCorpo.MoveNext()
            End While
            ' Any gap between the split-payment withholdings and TotIva is put on the first
            ' matching row. Example: TotIva 220.00 and sum 219.99 give Diff2 0.01, so that row's
            ' ImpRitA rises by 0.01. With no RitA match, nothing is corrected.
            If TotRitenuteSp <> TotIva.Value And IdRitenutaDaAggiornare2 <> 0 Then
                Dim Diff2 As Decimal = TotIva.Value - TotRitenuteSp
                TaRigheCorpo.Find("ID", IdRitenutaDaAggiornare2)
                TaRigheCorpo.Field("ImpRitA").Value += Diff2
                TaRigheCorpo.Update()
            End If
        End If

        ' A CIG or CUP code needs an order number as well.
        If PaCup.Value <> "" Or PaCig.Value <> "" Then
            If PaOrdine.Value = "" Then
                MsgBox("Quando si inserisce il codice CIG oppure CUP è obbligatorio inserire anche il n. ordine", vbInformation)
                Return False
            End If
        End If

        If TipoRiva <> "" Then
            ' The date check against earlier documents applies only to documents tied to a VAT
            ' register (TipoRiva not empty).
            If VerifSeDataInferioreAllUltimoDocumento(NuovoDoc, RIvaX.Value, Data.Value, TipoDocX.Value, db) = False Then Return False
        End If

        ' Accounting rows are built before the checks that follow, which then read the VAT rows.
        CreaRigheContabili()

        ' An empty TipoRiva means the document type has no VAT register, so it cannot be a
        ' variation note.
        If TipoRiva = "" And NotaVar.Value <> "0" Then
            MsgRest &= vbCrLf & "NON SI PUO'SELEZIONARE 'NOTA DI VARIAZIONE' PERCHE SI TRATTA DI UN TIPO DOCUMENTO NON COLLEGATO CON REGISTRO IVA"
            MsgBox("NON SI PUO'SELEZIONARE 'NOTA DI VARIAZIONE' PERCHE SI TRATTA DI UN TIPO DOCUMENTO NON COLLEGATO CON REGISTRO IVA", vbInformation)
            Return False
        End If

        'verifiche
        Dim pTipoRiva As Boolean = False
        ' pTipoRiva is True for documents outside any VAT register, and it is passed that way to
        ' the shared registration checks.
        If TipoRiva = "" Then pTipoRiva = True
        If ControlliAllaConfermaDelleRegistrazioniN(pTipoRiva, Data, DtDoc, AnnoX.Value, CausaleArt, db, Me, 0, 0) = False Then Return False

        If TipoRiva <> "" Then
            If Quadro.Value <> "" Then
                ' With a VAT register, Quadro "TD04" and NotaVar "1" must go together: either one
                ' without the other aborts. An empty Quadro skips the pairing.
                If Quadro.Value = "TD04" And NotaVar.Value <> "1" Then
                    MsgBox("e'impostato Tipo documento per fattura elettronica = TD04 ma non è selezionata la casella 'nota di variazione in diminuzione (nota di credito)'", vbInformation)
                    Return False
                End If
                If Quadro.Value <> "TD04" And NotaVar.Value = "1" Then
                    MsgBox("e'impostato Tipo documento per fattura elettronica " & Quadro.Value & " non adeguato per la 'nota di variazione in diminuzione (nota di credito)'")
                    Return False
                End If
            End If
            ' A date whose period is already printed on the VAT registers or the journal cannot be
            ' confirmed.
            If ControllaSeGiaStampSuRegistri(Data.Value, AnnoX.Value, db) Then Return False
            If GiaStampSuGiornale(Data.Value, AnnoX.Value, False, Me.Text, db) Then Return False
        End If

        ' On failure the focus goes to the account field so the user can correct it.
        If EsisteConto(CFPInte.Value, ContoInte, db, Me, 0, 0, True) = False Then
            ContoInte.Focus()
            Return False
        End If

        If Pagamento.Value <> "" Then
            If db.Esiste("Pagamento", "COD", Pagamento.Value) = False Then
                MsgRest &= vbCrLf & "Pagamento non esistente"
                MsgBlu(Pagamento, "Pagamento non esistente", Me, 0, 0)
                Return False
            End If
        End If

        'splitPayment
        If TipoRiva <> "" Then
            ' A register flagged SplitPay does not allow deferred VAT (ep).
            If db.RicTabN("registriiva", "SplitPay", "cod", RIvaX.Value) = True And ep.Value = True Then
                MsgRest &= vbCrLf & "Non Is può impostare 'Iva differita' in quanto si tratta di una fattura appartenente al registro iva riservato alle fatture soggette allo 'split payment'"
                MsgBox("Non is può impostare 'Iva differita' in quanto si tratta di una fattura appartenente al registro iva riservato alle fatture soggette allo 'split payment'", vbInformation)
                Return False
            End If
            If ControllaDtIncasso_e_PercPag(NuovoDoc, DtDoc.Value, TaInte, ep.Value, DtIncasso1.Value, DtIncasso2.Value, DtIncasso3.Value, DtIncasso4.Value, DtIncasso5.Value, PercPag1.Value, PercPag2.Value, PercPag3.Value, PercPag4.Value, PercPag5.Value, db) Then
                Return False
            End If
        End If

        ' At least one body row is required; MoveFirst leaving NoMatch set means the grid is
        ' empty.
        TaRigheCorpo.MoveFirst()
        If TaRigheCorpo.NoMatch Then
            MsgRest &= vbCrLf & "compilare la schermata 'Righe' con prodotti e servizi"
            MsgBox("compilare la schermata 'Righe' con prodotti e servizi", vbInformation)
            Return False
        End If

        ' With no VAT rows, interactive use may go on with a zero-amount invoice after an explicit
        ' Yes (default No). Automatic invoicing always aborts and names the customer.
        If TipoRiva <> "" Then
            TaRigheIva.MoveFirst()
            If TaRigheIva.NoMatch Then
                If OperazAutomInCorso = 0 Then
                    MsgRest &= vbCrLf & "Impossibile confermare la fattura: non ci sono righe con quantità e prezzi"
                    If MsgBox("Fattura con importo = 0" & vbCrLf & "si vuole proseguire ugualmente", vbQuestion + vbYesNo + vbDefaultButton2) <> vbYes Then
                        Return False
                    End If
                Else
                    MsgRest &= vbCrLf & "Impossibile fatturare totalmente il cliente " & ContoInte.Value & " : non ci sono ddt contenenti righe con quantità e prezzi"
                    MsgBox("Impossibile fatturare totalmente il cliente " & ContoInte.Value & " : non ci sono ddt contenenti righe con quantità e prezzi", vbInformation)
                    Return False
                End If
            End If
        End If

        If TipoRiva <> "" Then
            ' Starts from the position left by MoveFirst above and aborts on the first VAT code
            ' missing from codiciiva.
            While TaRigheIva.NoMatch = False
                If Not db.Esiste("codiciiva", "COD", TaRigheIva.Field("Codiva").Value) Then
                    MsgRest &= vbCrLf & "codice iva " & TaRigheIva.Field("Codiva").Value & " non esistente"
                    MsgBox("codice iva " & TaRigheIva.Field("Codiva").Value & " non esistente")
                    Return False
                End If
                TaRigheIva.MoveNext()
            End While
        End If

        ' Rewinds the VAT rows so later code starts from the first row.
        TaRigheIva.MoveFirst()

        If TotRitenuta.Value <> 0 Then
            StrTest &= vbLf & "- ritenuta d'acconto"
        End If


        'verifico se ci sono codici con agevolazioni viaggi
        Dim VerifCodAgeviaggi As Boolean = False
        ' VerifCodAgeviaggi becomes True if any VAT row uses a code flagged AV. Such a code cannot
        ' go with deferred VAT (ep non-zero).
        TaRigheIva.Refresh()
        While TaRigheIva.NoMatch = False
            If db.RicTabN("CodiciIva", "AV", "cod", TaRigheIva.Field("Codiva").Value) Then VerifCodAgeviaggi = True
            TaRigheIva.MoveNext()
        End While

        If VerifCodAgeviaggi And ep.Value <> 0 Then
            MsgRest &= vbCrLf & "Sulle fatture con iva ad esigibilità differita non può essereci il codice iva 74ter agenzie viaggi"
            MsgBox("Sulle fatture con iva ad esigibilità differita non può essereci il codice iva 74ter agenzie viaggi", vbInformation)
            Return False
        End If

        If TipoRiva <> "" Then
            If NuovoDoc = True Then
                ' The decimal difference converts to Boolean, so this block runs whenever
                ' TotDaPagare differs from TotAnticipi, that is, when something is still to pay.
                If TotDaPagare.Value - TotAnticipi.Value Then
                    Dim CreaRegPagamPres As Boolean = False
                    ' With no payment amount entered and a payment code flagged
                    ' creoregistrazpagamento, automatic filling is offered; declining aborts the
                    ' confirmation.
                    If ImpPagamento.Value = 0 AndAlso db.RicTabN("pagamento", "creoregistrazpagamento", "cod", Pagamento.Value) = True Then
                        Dim Rsp As MsgBoxResult
                        Dim StrMsg As String = ""
                        StrMsg &= vbLf & "Proseguo compilando automaticamente i dati registrazione pagamento in base alle impostazioni del codice pagamento " & Pagamento.Value & " ?"
                        If OperazAutomInCorso = 0 Then
                            Rsp = MsgBox(StrMsg, vbQuestion + vbYesNo + vbDefaultButton2)
                            If Rsp <> vbYes Then Return False
                        End If
                        CreaRegPagamPres = True
                    End If

                    'Creo scadenze
                    If TotScad.Value = 0 Then
                        If db.Esiste("pagamento_r", "cod", Pagamento.Value) Then
                            If OperazAutomInCorso = 0 Then
                                If MsgBox("" & vbLf & "Proseguo creando automaticamente le scadenze in base alle impostazioni del codice pagamento " & Pagamento.Value & " ?", vbQuestion + vbYesNo + vbDefaultButton2) <> vbYes Then Return False
                            End If
                            CreaRegPagamPres = True
                        End If
                    End If

                    If CreaRegPagamPres = True Then
                        pImpostaPagamento_e_scadenze_Click(Nothing, Nothing)
                    End If


                End If
            End If

            'gestione differenza pagamento
            CalcoloDifferenzaPagamento()
            ' CalcoloDifferenzaPagamento refreshes Differenza first. A non-zero result needs an
            ' explicit Yes in interactive mode; otherwise the payment tab is opened and
            ' confirmation stops. Automatic runs are not asked.
            If OperazAutomInCorso = 0 And Differenza.Value <> 0 Then
                Dim StrMsg As String
                StrMsg = ""
                StrMsg = "I dati del pagamento" & vbCrLf & "NON QUADRANO CON L'IMPORTO DA PAGARE:"
                If TipoRiva = "01" Then
                    StrMsg &= vbCrLf & vbCrLf & "- la fattura elettronica potrebbe evidenziare nei dati pagamento un importo errato"
                End If
                StrMsg &= vbCrLf & vbCrLf & "- lo scadenzario non potrà essere gestito correttamente"
                StrMsg &= vbCrLf & vbCrLf & "Proseguo ugualmente ?"
                If MsgBox(StrMsg, vbCritical + vbQuestion + vbYesNo + vbDefaultButton2) <> vbYes Then
                    TabControlInserimentoDati.SelectedPage = TabDati7
                    Return False
                End If
            End If

            ' These checks apply only when a payment registration is attached: a valid date, an
            ' account of type "P", an existing causal, the cash-regime check, and a non-zero
            ' amount.
            If CKPagamento.Checked = True Then
                If VerificaDataRegistrazPagamento(Data.Value, DataPagamento.Value, "registrazione pagamento", db) = False Then Return False
                If EsisteConto("P", ContoPagamento, db, Me, 0, 0, False) = False Then
                    MsgRest &= vbCrLf & "Inserire contropartita per la registrazione del pagamento"
                    MsgBox("Inserire contropartita per la registrazione del pagamento", vbInformation)
                    Return False
                End If
                If db.Esiste("causaliart", "cod", CausalePagamento.Value) = False Then
                    MsgRest &= vbCrLf & "Inserire causale contabile per la registrazione del pagamento"
                    MsgBox("Inserire causale contabile per la registrazione del pagamento", vbInformation)
                    Return False
                End If
                If VerifRegimeDiCassa(AnnoX.Value, CausalePagamento.Value, db) = False Then Return False
                ' When the year uses cash accounting and the causal has a RegimeDiCassa type,
                ' register type "03" needs "PA" and register "01" needs "IN". An empty causal type
                ' skips the check.
                If CType(db.RicTabN("ANNI", "RegimeDiCassa", "ANNO", Anno.Value), Boolean) = True Then
                    Dim TipoProvoDiCassa As String = db.RicTabN("causaliart", "RegimeDiCassa", "cod", CausalePagamento.Value)
                    If TipoProvoDiCassa <> "" Then
                        If TipoRiva = "03" AndAlso TipoProvoDiCassa <> "PA" Then
                            Dim StrErr As String
                            StrErr = "Regime di cassa:" & vbCrLf & "Il registro iva è di tipo " & TipoRiva & " ma nella registrazione pagamento la causale " & CausalePagamento.Value & " è di tipo " & TipoProvoDiCassa & "=incassi"
                            MsgRest &= vbCrLf & StrErr
                            MsgBox(StrErr, vbInformation)
                            Return False
                        End If
                        If TipoRiva = "01" AndAlso TipoProvoDiCassa <> "IN" Then
                            Dim StrErr As String
                            StrErr = "Regime di cassa:" & vbCrLf & "Il registro iva è di tipo " & TipoRiva & " ma nella registrazione pagamento la causale " & CausalePagamento.Value & " è di tipo " & TipoProvoDiCassa & "=pagamenti"
                            MsgRest &= vbCrLf & StrErr
                            MsgBox(StrErr, vbInformation)
                            Return False
                        End If
                    End If
                End If

                If ImpPagamento.Value = 0 Then
                    MsgRest &= vbCrLf & "inserire l'importo nella registrazione per la registrazione del pagamento"
                    MsgBox("inserire l'importo nella registrazione per la registrazione del pagamento", vbInformation)
                    Return False
                End If
                ' StrTest collects lines starting with vbLf that describe linked registrations. It
                ' ends up in RegistrazioniCorrelate.
                StrTest &= vbLf & "- registrazione pagamento"
            End If
            Dim StrScadenze As String = ""
            TaRigheScad.Refresh()
            ' Each due-date row adds one line to StrTest.
            While TaRigheScad.NoMatch = False
                StrScadenze &= TaRigheScad.Field("datascad").Value & " - "
                StrTest &= vbLf & "- scadenza al " & TaRigheScad.Field("datascad").Value.date
                TaRigheScad.MoveNext()
            End While
        End If


        If TipoRiva <> "" And NonSegnaloSeMancaTipoTrasmDatFatt.Value = False Then
            ' Skipped when NonSegnaloSeMancaTipoTrasmDatFatt is set, and also for documents
            ' outside any VAT register.
            ImpostaDatiSpesometro(AnnoX.Value, NuovoDoc, TipoRiva, IdPaese.Text, ContoInte.Value, CFPInte.Value, NotaVar.Value, False, PresenzaZerom, Quadro.Value, OpRevCh.Value, DocRiep.Value, db, True)
        End If

        ' The articoli table stays locked from here until after the commit, and the failure path
        ' just below releases it again.
        db.lockTabella("articoli")
        If ControlliNArticolo(NuovoDoc, Articolo.Value, TaInte, AnnoX.Value, db) = False Then
            db.unLockTabella("articoli")
            TabControlInserimentoDati.ActivatePage(TabDati1)
            Return False
        End If

        If TipoRiva <> "" Then
            ' If the protocol already exists, NDoc is rebuilt from NProt (when the register
            ' numbers automatically) with prefix, suffix and document type. Confirmation stops so
            ' the user sees the new number and confirms again.
            If VerificaProtGiaEsistente(NuovoDoc, AnnoX.Value, TipoDocX.Value, RIvaX.Value, NProt, Est, TaInte, db) Then
                If db.RicTabN("registriiva", "nfatauto", "cod", RIvaX.Value) = True Then
                    NDoc.Value = NProt.Value.ToString
                End If
                NDoc.Value = SettaPrefissoSuffisso(NDoc.Value, RIvaX.Value, AnnoX.Value, db)
                NDoc.Value = AggiungeTipoDocAlNdoc(NDoc.Value, TipoDocX.Value, db)
                TabControlInserimentoDati.ActivatePage(TabDati1)
                Return False
            End If
            ' Only register type "01" also refuses a document number already used in the same
            ' register and year.
            If TipoRiva = "01" Then
                If VerificaNDocGiaEsistente(NuovoDoc, AnnoX.Value, "", RIvaX.Value, NDoc.Value, TaInte, db) Then
                    db.unLockTabella("articoli")
                    TabControlInserimentoDati.ActivatePage(TabDati1)
                    Return False
                End If
            End If
        Else
            ' Without a VAT register, the protocol check runs against the document tables instead,
            ' and the NDoc rebuild works the same way.
            If VerificaProtGiaEsistenteBolle(NuovoDoc, AnnoX.Value, TipoLogiaDoc, TipoDocX.Value, NProt, Est, NDoc, TaInteFatt, db) Then
                If db.RicTabN("registriiva", "nfatauto", "cod", RIvaX.Value) = True Then
                    NDoc.Value = NProt.Value.ToString
                End If
                NDoc.Value = SettaPrefissoSuffisso(NDoc.Value, RIvaX.Value, AnnoX.Value, db)
                NDoc.Value = AggiungeTipoDocAlNdoc(NDoc.Value, TipoDocX.Value, db)
                TabControlInserimentoDati.ActivatePage(TabDati1)
                Return False
            End If
        End If

        ' Gathers the distinct source order and DDT Articolo values from the body rows, so their
        ' settled flag can be recomputed after saving.
        TaRigheCorpo.MoveFirst()
        While TaRigheCorpo.NoMatch = False
            If TaRigheCorpo.Field("ArtOrdFat").Value <> 0 Then
                If ListaArtOrdFat.Contains(TaRigheCorpo.Field("ArtOrdFat").Value) = False Then
                    ListaArtOrdFat.Add(TaRigheCorpo.Field("ArtOrdFat").Value)
                End If
            End If
            If TaRigheCorpo.Field("ArtDdtFat").Value <> 0 Then
                If ListaArtDdtFat.Contains(TaRigheCorpo.Field("ArtDdtFat").Value) = False Then
                    ListaArtDdtFat.Add(TaRigheCorpo.Field("ArtDdtFat").Value)
                End If
            End If
            TaRigheCorpo.MoveNext()
        End While

        ' Child rows saved under the Articolo held in TaInte are moved to the current Articolo and
        ' Anno. Scadenze also takes the header's CFP and account.
        db.Execute("update fatture_r set " & Ge.Cw("Articolo", Articolo.Value) & "," & Ge.Cw("Anno", Anno.Value) & " Where " & Ge.Cw("Articolo", "=", TaInte.Field("Articolo").Value), True)
        db.Execute("update ADG_R set " & Ge.Cw("Articolo", Articolo.Value) & "," & Ge.Cw("Anno", Anno.Value) & " Where " & Ge.Cw("Articolo", "=", TaInte.Field("Articolo").Value), True)


        db.Execute("update moviva set " & Ge.Cw("Articolo", Articolo.Value) & "," & Ge.Cw("Anno", Anno.Value) & " Where " & Ge.Cw("Articolo", "=", TaInte.Field("Articolo").Value), True)
        db.Execute("update movimenti set " & Ge.Cw("Articolo", Articolo.Value) & "," & Ge.Cw("Anno", Anno.Value) & " Where " & Ge.Cw("Articolo", "=", TaInte.Field("Articolo").Value), True)
        db.Execute("update Scadenze set " & Ge.Cw("Articolo", Articolo.Value) & "," & Ge.Cw("Anno", Anno.Value) & "," & Ge.Cw("CFP", CFPInte.Value) & "," & Ge.Cw("conto", "=", ContoInte.Value) & " Where " & Ge.Cw("Articolo", "=", TaInte.Field("Articolo").Value), True)
        ' Header totals are copied from the form fields before AggiornaDati and the Update calls
        ' below.
        TaInte.Field("TotImponibile").Value = TotImponibile.Value
        TaInte.Field("TotIva").Value = TotIva.Value
        TaInte.Field("TotIvaInd").Value = TotIvaInd.Value
        TaInte.Field("TotFat").Value = TotFat.Value
        TaInte.Field("TotRitenuta").Value = TotRitenuta.Value
        TaInte.Field("TotDovuto").Value = TotDovuto.Value
        TaInte.AggiornaDati(Me)

        TaInteFatt.AggiornaDati(Me)

        Dim TipoDocTestaFatt As String = TaInte.Field("TIPODOC").Value
        Dim TipoDocTestaBoll As String = TaInteFatt.Field("TIPODOC").Value

        Dim IdTestaFatt As Long = Articolo.Value
        DiversiX_SqlNuovo(IdTestaFatt, TaInte.Field("CfpD").Value, TaInte.Field("ContoD").Value, TaInte.Field("CfpA").Value, TaInte.Field("ContoA").Value, db)
        ' Drops the leading vbLf and keeps at most 255 characters. Example: vbLf & "- ritenuta
        ' d'acconto" & vbLf & "- registrazione pagamento" becomes "- ritenuta d'acconto" & vbLf &
        ' "- registrazione pagamento".
        StrTest = Mid(StrTest, 2, 255)
        TaInte.Field("RegistrazioniCorrelate").Value = StrTest
        TaInte.Field("TotDaPagare").Value = TotDaPagare.Value
        ' Both headers share ANNO, ARTICOLO, NPROT and EST. Without a VAT register, TaInte takes
        ' its TIPODOC from TaInteFatt.
        TaInteFatt.Field("ANNO").Value = TaInte.Field("ANNO").Value
        TaInteFatt.Field("ARTICOLO").Value = TaInte.Field("ARTICOLO").Value
        TaInteFatt.Field("NPROT").Value = TaInte.Field("NPROT").Value
        TaInteFatt.Field("EST").Value = TaInte.Field("EST").Value
        If TipoRiva = "" Then
            TaInte.Field("TIPODOC").Value = TaInteFatt.Field("TIPODOC").Value
        End If
        TaInte.Update()
        ' The id returned by this Update is the key used later to archive the document with
        ' ArcDoc1.Salva.
        Dim IdInteFatt As Long = TaInteFatt.Update()

        Dim MsgSalvEffett As String
        MsgSalvEffett = "Salvato documento" & vbLf & "tipo " & TipoDocX.Value & " " & db.RicTabN("tipifatture", "descrizione", "cod", TipoDocX.Value) & " :"
        MsgSalvEffett &= vbCrLf & "- N.Protocollo " & NProt.Value.ToString & Est.Value & "    (" & Articolo.Value.ToString & ")"

        If RIvaX.Value <> "" Then MsgSalvEffett &= vbCrLf & " del registro iva " & RIvaX.Value


        If TipoRiva <> "" Then
            ' Payment registration, advance offsetting and collection dates apply only to
            ' documents with a VAT register. The payment step can add to MsgSalvEffett.
            CreaRegistrazionePagamento(NuovoDoc, ArticoloPagamento.Value, NProtPagamento.Value, CKPagamento.Checked, Anno.Value, ContoPagamento.Value, NotaVar.Value, ImpPagamento.Value, TipoRiva, CFPInte.Value, ContoInte.Value, DataPagamento.Value, CausalePagamento.Value, DescrizionePagamento.Value, Articolo.Value, TotDaPagare.Value, TotAnticipi.Value, MsgSalvEffett, TaInte, TaRigheMov, db)
            ScaricaAnticipi(Articolo.Value, db)
            MemorizzaDtIncasso_e_PercPag(Articolo.Value, DtIncasso1.Value, DtIncasso2.Value, DtIncasso3.Value, DtIncasso4.Value, DtIncasso5.Value, PercPag1.Value, PercPag2.Value, PercPag3.Value, PercPag4.Value, PercPag5.Value, db)
        End If

        ' Row tables are disposed once their data is stored, and SettaNlDappertutto runs after
        ' that.
        TaRigheCorpo.Dispose()
        TaRigheADG.Dispose()
        TaRigheMov.Dispose()
        TaRigheIva.Dispose()
        TaRigheScad.Dispose()
        SettaNlDappertutto(db)

        Dim TuttoSaldato As Boolean
        ' The document's own TuttoSaldato is computed only when OFF_o_ORD_o_DDT is set. If Fatturo
        ' is off, it is stored as False without checking.
        If OFF_o_ORD_o_DDT <> "" Then
            If Fatturo.Value = True Then
                TuttoSaldato = VerficaSeDocumentoTuttoSaldato(Articolo.Value, OFF_o_ORD_o_DDT, db)
            Else
                TuttoSaldato = False
            End If
            db.UpDtTabN("Fatture", "TuttoSaldato", TuttoSaldato, "Articolo", Articolo.Value)
        End If

        'anche per gli ordini o ddt contenuti nella fattura
        For Each ArtOrdFat As Long In ListaArtOrdFat
            TuttoSaldato = VerficaSeDocumentoTuttoSaldato(ArtOrdFat, "ORD", db)
            db.UpDtTabN("Fatture", "TuttoSaldato", TuttoSaldato, "Articolo", ArtOrdFat)
        Next
        For Each ArtDdtFat As Long In ListaArtDdtFat
            TuttoSaldato = VerficaSeDocumentoTuttoSaldato(ArtDdtFat, "DDT", db)
            db.UpDtTabN("Fatture", "TuttoSaldato", TuttoSaldato, "Articolo", ArtDdtFat)
        Next

        ' With the XML kept in the database, archiving happens before the commit below; otherwise
        ' it happens after it.
        If ByteFattXmlNelDB Then
            ArcDoc1.Salva(IdInteFatt)
        End If

        If OperazAutomInCorso = 0 Then 'LA TRANSAZIONE VIENE COMPLETATA SOLO DALLA FUNZIONE E-MAIL AUTOMATICA SE VA BENE
            db.TransactionCommit()
        End If

        If ByteFattXmlNelDB = False Then
            ArcDoc1.Salva(IdInteFatt)
        End If

        ' The lock taken before the protocol checks is released only after the commit and
        ' archiving, and the headers are disposed after that.
        db.unLockTabella("articoli")
        TaInte.Dispose()
        TaInteFatt.Dispose()

        If LabelScadenzeCreate.Text <> "" Then
            MsgSalvEffett &= vbCrLf & "- Scadenze al " & LabelScadenzeCreate.Text
        End If
        ' The summary message, including created due dates, appears only for new documents in
        ' interactive mode.
        If OperazAutomInCorso = 0 AndAlso (NuovoDoc = True) Then
            MsgBox(MsgSalvEffett, vbInformation, Me.Text)
        End If

        ' After the form reset, the saved document is reloaded through NprotEst. Example: NProt
        ' 125 with Est "A" gives "125/A"; an empty Est gives "125".
        VideataIniziale(1)

        If NuovoDoc Then DataR = Data.Value
        NprotEst.Value = NProt.Value.ToString
        If Est.Value <> "" Then NprotEst.Value = NprotEst.Value & "/" & Est.Value
        NprotEst_zKeyUp1(Nothing, Nothing)

        ' Printing happens only in interactive mode and for document types with a TIPOSTAMPA. For
        ' c-FF/c-FA with XML enabled, it is skipped when CkXmlSubito is set.
        If OperazAutomInCorso = 0 Then
            If db.RicTabN("TIPIFATTURE", "TIPOSTAMPA", "COD", TipoDocX.Value) <> "" Then
                If TipoLogiaDoc = "c-FF" Or TipoLogiaDoc = "c-FA" Then
                    If NoFatXml = False Then
                        If CkXmlSubito.Value = False Then 'se è attivato qui non stampo, perchè stampo qnd mi arriva la ricevuta dall'agenzia delle entrate
                            P_StampaDocumento_Click(Nothing, Nothing)
                        End If
                    Else
                        P_StampaDocumento_Click(Nothing, Nothing)
                    End If
                Else
                    P_StampaDocumento_Click(Nothing, Nothing)
                End If
            End If
        End If

        ' The XML is built in interactive mode and in automatic runs that are not simulated.
        If OperazAutomInCorso = 0 Or (OperazAutomInCorso <> 0 And Simulata = False) Then CreaXML()

        Return True
    End Function


End Class
