' Imports one Italian electronic invoice (FatturaElettronica) into the VAT registration form,
' field by field. The method first prepares a new registration and creates or updates the
' counterparty record. It then fills the document header, the description, up to two withholdings
' and the pension-fund contribution. Next it adds one VAT row for each summary block
' (datiRiepilogo), checks the computed total against the declared one, and checks for an earlier
' registration of the same document. Report messages are passed to CC together with StringaReport,
' which the caller gets back by reference. ImportazMassiva chooses between interactive mode
' (message boxes, most anomalies only reported) and batch mode (many anomalies make it return
' False).
Imports System.IO

Imports MdbSQL
Imports BrariZa.Ge
Imports TalreDor.XmlEle
Imports EngineXml

Partial Public Class RegistrazioniIva
    Inherits Form


    ''' <summary>
    ''' Returns True only when it reaches the end. In batch mode each anomaly that stops the import
    ''' returns False straight away, and the aborts inside the row loop first remove the row being
    ''' edited with FunzEliminaRiga(True). The method reads and writes form state (TipoRiva,
    ''' RivaSplitPayment, db and the input controls), so it must run on a form whose register is
    ''' already selected.
    ''' </summary>
    Public Function ImportaCorrispXml(FatEl As FatturaElettronica, CodImportazione As String, ByRef StringaReport As String,
             Pagamento As String, UsoCodIvaPredefPerImportXml As Boolean, UsoCodIvaPredefPerImportXmlRicevute As Boolean, DataReg As Date, ImportazMassiva As Boolean, IvaPerCassa As Boolean) As Boolean


        ' The report is rebuilt from empty on each call, so text from an earlier import never
        ' carries over.
        StringaReport = ""

        ImportazioneInCorso.Text = "SI"

        Dim Aux = ""

        Dim Msg = ""

        ' Nothing is filled in unless FunzNuovo succeeds; otherwise the method reports why and
        ' returns False before touching any field.
        If Not FunzNuovo() Then
            CC(StringaReport, "Impossibile eseguire FunzNuovo()")
            Return False
        End If

        ' Any message from this check is shown and reported whatever the result; only a True
        ' return stops the import.
        Dim Oltre100 As Boolean = FunzioniComuni.SegnalaOltre100Articoli(db, Me.Name, GeneralCls.GeneralCls.TipiLic.immsina, "", Me.RIvaX.Value, False, Msg)
        If Msg <> "" Then
            MsgBox(Msg, MsgBoxStyle.Information)
            CC(StringaReport, Msg)

        End If
        If Oltre100 Then
            Return False

        End If

        ' The report heading names the document number, its date and the declared total, as read
        ' from the XML.
        Dim Str As String = "*** Rapporto importazione documento " & FatEl.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.Numero
        Str &= " del " & FatEl.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.Data & " tot. "
        Str &= FatEl.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.ImportoTotaleDocumento
        Str &= " *** "
        CC(StringaReport, Str)


        Dim ImportoTotaleDocumento As String = FatEl.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.ImportoTotaleDocumento


        Dim RisUltimi As String

        ' Results of these checks only go into the report and never stop the import.
        RisUltimi = VerificheVarieFattura(FatEl)
        If RisUltimi <> "" Then
            ' nb: Lo segnalo nel report generale
            CC(StringaReport, RisUltimi)
        End If

        ' nb: Si è deciso in ogni caso di aggiornare comunque i dati dei dati del cliente/fornitore 
        Dim risFor As String = ""
        ' The counterparty is created or updated before any registration field is set. Its result
        ' text is reported on success as well as on failure, and a failure ends the import.
        If Not FunzioniComuni.InserisciModificaFornitoreNuovo(FatEl, risFor, Pagamento, ImportazMassiva, IvaPerCassa, TipoRiva, ContoInte.Value, db) Then
            CC(StringaReport, risFor)
            Return False
        Else
            CC(StringaReport, risFor)
        End If

        Dim Tipo As Object = ep.Value
        Dim DataScad As Date = DataReg ' Era "", ma in questo modo la validità della maschera di inserimento totalizzazioni scrittura è accettata anche se è TP04       01/09/2019
        Dim NDocVal As String = ""
        Dim TTD As String = FatEl.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.TipoDocumento
        ' For self-billing/reverse-charge types (TD16–TD21, TD28, TD29), the file and document
        ' data go into the autofattura fields. The registration's number and date come from the
        ' first linked invoice. If that entry can't be read, the catch only shows a message, so
        ' NDocVal stays empty and DtDoc keeps its previous value.
        Select Case TTD
            Case "TD16", "TD17", "TD18", "TD19", "TD20", "TD21", "TD28", "TD29"
                CKRevChargeAutofattura.Checked = True
                CKRevChargeCosto.Checked = True
                NomeFileXmlOriginaleRevChargeAutofattura.Text = NomeFileXmlOriginale.Text
                ' 5.9.4
                NomeFileXmlRevChargeAutofattura.Value = Path.GetFileName(NomeFileXmlOriginale.Text)
                NDocRevChargeAutofattura.Value = FatEl.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.Numero
                DtDocRevChargeAutofattura.Value = FatEl.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.Data
                QuadroRevChargeAutofattura.Value = TTD
                Try
                    NDocVal = FatEl.fatturaElettronicaBody.DatiGenerali.DatiFattureCollegate(0).IdDocumento
                    DtDoc.Value = FatEl.fatturaElettronicaBody.DatiGenerali.DatiFattureCollegate(0).Data
                Catch ex As Exception
                    MsgBox("Manca numero fattura collegata o data fattura collegata (campi obbligatori per documenti tipo TD16->TD21)", MsgBoxStyle.Exclamation)
                End Try
            ' Any other document type uses the invoice's own number and date, and the type goes
            ' into Quadro.
            Case Else
                NomeFileXml.Value = Path.GetFileName(NomeFileXmlOriginale.Text)
                NDocVal = FatEl.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.Numero
                DtDoc.Value = FatEl.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.Data
                Quadro.Value = TTD

        End Select

        ' For issued invoices ("03"), an interactive import sets the registration date only when
        ' NonDataRegAuto is on, and a batch import always uses DataReg. For received invoices
        ' ("01"), the registration date is the document date. Any other register type leaves Data
        ' unchanged.
        Select Case TipoRiva
            Case "03" ' fatture emesse
                If Not ImportazMassiva Then
                    If NonDataRegAuto Then Data.Value = Ge.Dt010180()
                Else
                    Data.Value = DataReg
                End If
                xDtRic.Value = DtRic.Value    '  Temporanea porcata per usare xDtRic invece che DtRic (Che nelle stampe va rinominata perchè era fissa CF-CR?
            Case "01" ' fatture ricevute
                Data.Value = DtDoc.Value
        End Select


        Dim StrDesc As String = Descrizione.Value

        ' When the number is too long, only its last zMaxLength characters are kept, and the full
        ' number is added to the description. Example with zMaxLength 10 and "FT-A-000012345" (14
        ' characters): Mid(s, 5, 10) keeps "-000012345".
        If NDocVal.Length > NDoc.zMaxLength Then
            Msg = "Il numero documento " & NDocVal & " è più lungo di " & NDoc.zMaxLength.ToString & " : viene inserito completo nella casella 'descrizione'"
            If Not ImportazMassiva Then MsgBox(Msg, MsgBoxStyle.Information)
            CC(StringaReport, Msg)
            NDoc.Value = Mid(NDocVal, NDocVal.Length - NDoc.zMaxLength + 1, NDoc.zMaxLength)
            If StrDesc <> "" Then
                StrDesc &= vbCrLf
            End If
            StrDesc &= "N.Doc. " & NDocVal
        Else
            NDoc.Value = NDocVal
        End If

        ' The Art73 flag and every causale are appended on separate lines, each after a line break
        ' only when the text is not empty.
        If FatEl.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.Art73 <> "" Then
            If StrDesc <> "" Then
                StrDesc &= vbCrLf
            End If
            StrDesc &= "Art73=" & FatEl.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.Art73
        End If
        For ju As Integer = 0 To FatEl.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.Causali.Count - 1
            If StrDesc <> "" Then
                StrDesc &= vbCrLf
            End If
            StrDesc &= FatEl.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.Causali(ju)
        Next
        ' Text longer than 250 characters is cut to 250 and ends with "...", so the stored value
        ' is at most 253 characters.
        If StrDesc.Length > 250 Then StrDesc = StrDesc.Substring(0, 250) & "..."
        CaricaValoreDaXml(Descrizione, StrDesc)

        Dim ImpRit1 As Decimal = 0
        Dim TRit1 As String = ""
        Dim ImpRit2 As Decimal = 0
        Dim TRit2 As String = ""
        Dim AlRit1 As Decimal = 0
        Dim AlRit2 As Decimal = 0
        Dim Ca1 As String = ""
        Dim Ca2 As String = ""


        ' Only the first two withholdings are imported, and each only when its TipoRitenuta is not
        ' empty. A third is reported for manual entry, and any beyond the third are skipped
        ' without a message.
        Dim ListaRit = FatEl.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.datiRitenuta
        For y = 0 To ListaRit.Count - 1
            If y = 0 Then
                If FatEl.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.datiRitenuta(y).TipoRitenuta <> "" Then
                    TRit1 = ListaRit(y).TipoRitenuta
                    ImpRit1 = Val(ListaRit(y).ImportoRitenuta)
                    AlRit1 = Val(ListaRit(y).AliquotaRitenuta)
                    Ca1 = ListaRit(y).CausalePagamento


                    Str = "- La fattura include la ritenuta d'acconto: Tipo=" & TRit1 & " importo=" & ImpRit1.ToString & " Aliquota=" & AlRit1.ToString & " causale pagamento " & Ca1
                    ' When the counterparty has no CU payment cause yet, the invoice's cause is
                    ' saved to its record. If the record already holds a different cause, the code
                    ' only warns.
                    Dim CauCU = db.RicTabN("anagrafiche", "causalecu", "cfp", CFPInte.Value, "cod", ContoInte.Value)
                    If CauCU <> Ca1 Then
                        If CauCU = "" Then
                            db.UpDtTabN("anagrafiche", "causalecu", Ca1, "cfp", CFPInte.Value, "cod", ContoInte.Value)
                        Else
                            Str &= vbCrLf & "       ATTENZIONE: la causale pagamento è diversa da quella in anagrafica fornitore, la compilazione della certificazione CU potrebbe non essere corretta"
                            MsgBox("ATTENZIONE: la causale pagamento è diversa da quella in anagrafica fornitore, la compilazione della certificazione CU potrebbe non essere corretta", MsgBoxStyle.Information)
                        End If
                    End If


                    Dim tmp = "VERIFICARE LA CORRETTA IMPUTAZIONE DELLA RITENUTA"
                    MsgBox(tmp, MsgBoxStyle.Information)
                    Str &= vbCrLf & tmp
                    CC(StringaReport, Str)
                End If
            End If

            If y = 1 Then
                If FatEl.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.datiRitenuta(y).TipoRitenuta <> "" Then
                    TRit2 = ListaRit(y).TipoRitenuta
                    ImpRit2 = Val(ListaRit(y).ImportoRitenuta)
                    AlRit2 = Val(ListaRit(y).AliquotaRitenuta)
                    Ca2 = ListaRit(y).CausalePagamento


                    Str = "- La fattura include la ritenuta d'acconto: Tipo=" & TRit2 & " importo=" & ImpRit2.ToString & " Aliquota=" & AlRit2.ToString & " causale pagamento " & Ca2
                    Dim CauCU = db.RicTabN("anagrafiche", "causalecu", "cfp", CFPInte.Value, "cod", ContoInte.Value)
                    If CauCU <> Ca2 Then
                        If CauCU = "" Then
                            db.UpDtTabN("anagrafiche", "causalecu", Ca2, "cfp", CFPInte.Value, "cod", ContoInte.Value)
                        Else
                            Str &= vbCrLf & "       ATTENZIONE: la causale pagamento è diversa da quella in anagrafica fornitore, la compilazione della certificazione CU potrebbe non essere corretta"
                            MsgBox("ATTENZIONE: la causale pagamento è diversa da quella in anagrafica fornitore, la compilazione della certificazione CU potrebbe non essere corretta", MsgBoxStyle.Information)
                        End If
                    End If


                    Dim tmp = "VERIFICARE LA CORRETTA IMPUTAZIONE DELLA RITENUTA"
                    MsgBox(tmp, MsgBoxStyle.Information)
                    Str &= vbCrLf & tmp
                    CC(StringaReport, Str)
                End If
            End If

            ' The third withholding is not loaded into any field; its data goes only into the
            ' message and the report.
            If y = 2 Then
                Str = "LA TERZA RITENUTA NON PUO' ESSERE IMPORTATA E DEVE ESSERE INSERITA MANUALMENTE  (tipo=" & ListaRit(y).TipoRitenuta &
                " importo=" & ListaRit(y).ImportoRitenuta & " Aliq.=" & ListaRit(y).AliquotaRitenuta & " Cau.pag.=" & ListaRit(y).CausalePagamento & ")"


                MsgBox(Str, MsgBoxStyle.Information)

                CC(StringaReport, Str)

            End If
        Next

        Dim ImpCas As Decimal = 0

        Dim TCas As String = ""
        Dim AlqCas As Decimal = 0
        Dim IvaCas As Decimal = 0

        ' Only the first pension-fund block is read. AlqCas takes the contribution amount and is
        ' later moved to the second counter-entry; IvaCas is the VAT rate that decides which
        ' summary row it belongs to.
        If FatEl.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.datiCassaPrevidenziale.Count > 0 Then
            Dim CassaPrev = FatEl.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.datiCassaPrevidenziale.First
            ImpCas = Val(CassaPrev.AlCassa)
            TCas = CassaPrev.TipoCassa
            AlqCas = Val(CassaPrev.ImportoContributoCassa)
            IvaCas = Val(CassaPrev.AliquotaIVA)

            Str = "- La fattura include la cassa previdenziale:  Tipo=" & TCas & " importo=" & AlqCas.ToString & " Aliquota=" & ImpCas.ToString
            CC(StringaReport, Str)
        End If
        ' More than one pension-fund block is reported. In batch mode this stops the import before
        ' any VAT row is created.
        If FatEl.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.datiCassaPrevidenziale.Count > 1 Then
            Str = "- La fattura include più di una cassa previdenziale!!! "
            CC(StringaReport, Str)
            If ImportazMassiva Then
                Return False
            End If

        End If
        Dim ImpBollo As Decimal = 0

        ' The stamp amount is read only when BolloVirtuale is filled in. It is used only to choose
        ' the wording of the total-mismatch report further down.
        If FatEl.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.datiBollo.BolloVirtuale <> "" Then
            ImpBollo = Val(FatEl.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.datiBollo.ImportoBollo)
        End If

        ' TotDiControllo keeps the declared document total, which is compared with the total built
        ' from the rows after the loop.
        TotDiControllo.Value = Val(FatEl.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.ImportoTotaleDocumento)


        ' For credit notes (TD04, TD08), a negative declared total is reported and made positive,
        ' so it matches the rows after their own sign correction below.
        If FatEl.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.TipoDocumento = "TD04" Or FatEl.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.TipoDocumento = "TD08" Then
            If TotDiControllo.Value < 0 Then ' totdifattura è il risultato dei dati riepilogo
                CC(StringaReport, "- ANOMALIA sul file xml l'importo totale documento ha il segno meno ma si tratta di nota credito!")
                TotDiControllo.Value = TotDiControllo.Value * -1
            End If
        End If


        ' ***************************   Inserimento righe beni ed altro

        TabControlInserimentoDati.SelectedPage = TabDati2

        ' Each summary block becomes one VAT row: it is opened with FunzNuovaRiga, filled, and
        ' confirmed with FunzConfermaRiga at the end of the iteration.
        For w As Integer = 0 To FatEl.fatturaElettronicaBody.DatiBeniServizi.datiRiepilogo.Count - 1

            FunzNuovaRiga()  ' nb: salva per ogni riepilogo

            ' A non-zero rounding amount is only reported in interactive mode. In batch mode the
            ' new row is removed and the import stops.
            If Val(FatEl.fatturaElettronicaBody.DatiBeniServizi.datiRiepilogo(w).Arrotondamento) <> 0 Then
                CC(StringaReport, "- Arrotondamento " & FatEl.fatturaElettronicaBody.DatiBeniServizi.datiRiepilogo(w).Arrotondamento & " : verificare e correggere in maniera opportuna la registrazione della fattura ")
                If ImportazMassiva Then
                    FunzEliminaRiga(True)
                    Return False
                End If
            End If

            ' A rate of up to five characters such as "22.00" is copied as it is. A longer one is
            ' marked with "?" followed by its numeric value, so "22.000000" becomes "?22".
            If FatEl.fatturaElettronicaBody.DatiBeniServizi.datiRiepilogo(w).AliquotaIVA.Length <= 5 Then
                Aliquota.Value = FatEl.fatturaElettronicaBody.DatiBeniServizi.datiRiepilogo(w).AliquotaIVA
            Else
                Msg = "L'aliquota IVA " & FatEl.fatturaElettronicaBody.DatiBeniServizi.datiRiepilogo(w).AliquotaIVA & " è in un formato anomalo!"
                If Not ImportazMassiva Then MsgBox(Msg, MsgBoxStyle.Exclamation)
                CC(StringaReport, Msg)
                Aliquota.Value = "?" & Val(FatEl.fatturaElettronicaBody.DatiBeniServizi.datiRiepilogo(w).AliquotaIVA).ToString
            End If

            Natura.Value = FatEl.fatturaElettronicaBody.DatiBeniServizi.datiRiepilogo(w).Natura

            Dim Aliq As Decimal = Val(FatEl.fatturaElettronicaBody.DatiBeniServizi.datiRiepilogo(w).AliquotaIVA)
            Dim Nat As String = FatEl.fatturaElettronicaBody.DatiBeniServizi.datiRiepilogo(w).Natura
            Dim Imp As Decimal = Val(FatEl.fatturaElettronicaBody.DatiBeniServizi.datiRiepilogo(w).ImponibileImporto)
            Dim ris As String

            ' The rate, nature, taxable amount and the current withholding rates are passed here.
            ' The withholding rates are cleared after the first row that applies them, so later
            ' rows receive 0. Any text it returns is added to the report.
            ris = ImpostaCodIva_e_Contropartite(Aliq, Nat, AlRit1, AlRit2, Imp, UsoCodIvaPredefPerImportXml, UsoCodIvaPredefPerImportXmlRicevute, StringaReport, ImportazMassiva)
            Dim CodIvaAttuale As Object = CodIva.Value
            If ris <> "" Then
                CC(StringaReport, ris)
            End If

            If FatEl.fatturaElettronicaBody.DatiBeniServizi.datiRiepilogo(w).RiferimentoNormativo <> "" Then
                ' The normative reference is stored with a label and cut to its first 80
                ' characters.
                DescrizioneMov.Value = Mid("Riferimento Normativo:" & vbCrLf & FatEl.fatturaElettronicaBody.DatiBeniServizi.datiRiepilogo(w).RiferimentoNormativo, 1, 80)
            End If

            Imponibile.Value = Val(FatEl.fatturaElettronicaBody.DatiBeniServizi.datiRiepilogo(w).ImponibileImporto)  '  nb: non ci sono spese impacchettamento? Sono in ImportoContributoCassa         spese.value
            Iva.Value = Val(FatEl.fatturaElettronicaBody.DatiBeniServizi.datiRiepilogo(w).Imposta)

            ' On the issued register, natures "N6" to "N6.9" (compared as strings) or
            ' split-payment liability turn the row into reverse charge. VAT is recalculated for N6
            ' natures, and for split payment only when the VAT code's percind is not zero. Because
            ' And binds tighter than Or, the nature range and the "S" test are alternatives.
            If TipoRiva = "03" Then  ' SE FattEmesse
                If Nat >= "N6" And Nat <= "N6.9" Or FatEl.fatturaElettronicaBody.DatiBeniServizi.datiRiepilogo(w).EsigibilitaIVA = "S" Then
                    RevCh.Value = True
                    If Nat >= "N6" And Nat <= "N6.9" Then
                        ' AutoCalcolo iva
                        pCalcolaIva.PerformClick()
                    End If
                    If FatEl.fatturaElettronicaBody.DatiBeniServizi.datiRiepilogo(w).EsigibilitaIVA = "S" And db.RicTabN("codiciiva", "percind", "cod", CodIva.Value) <> 0 Then
                        ' AutoCalcolo iva
                        pCalcolaIva.PerformClick()
                    End If

                    If FatEl.fatturaElettronicaBody.DatiBeniServizi.datiRiepilogo(w).EsigibilitaIVA = "S" Then
                        Str = "- Attenzione: Fattura ricevuta con esigibilità Iva SPLIT PAYMENT che viene registrata con il sistema del Reverse Charge"
                        If Not ImportazMassiva Then MsgBox(Str, MsgBoxStyle.Information)
                        CC(StringaReport, Str)
                    End If

                    CKRevChargeAutofattura.Checked = True
                    CKRevChargeCosto.Checked = True  ' 5.ù.4
                End If

                ' On the issued register, self-billing document types always mark the row as
                ' reverse charge, even when neither the nature nor the liability would.
                Select Case TTD

                    Case "TD16", "TD17", "TD18", "TD19", "TD20", "TD21", "TD28", "TD29"
                        RevCh.Value = True

                End Select

            End If


            If FatEl.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.TipoDocumento = "TD04" Or FatEl.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.TipoDocumento = "TD08" Then
                ' A credit-note row with negative taxable and non-positive VAT has both signs
                ' flipped. A row with negative taxable but positive VAT is left as it is.
                If Imponibile.Value < 0 And Iva.Value <= 0 Then
                    ' Se imponibile e iva sono negativi allora si sta trattando una nota credito
                    CC(StringaReport, "- ANOMALIA sul file xml Imponibile ed iva hanno il segno meno ma si tratta di nota credito!")
                    Imponibile.Value = Imponibile.Value * -1
                    Iva.Value = Iva.Value * -1

                End If
            End If

            ' The gross amount is taxable plus VAT, and the first counter-entry starts as the
            ' whole taxable amount. Example: taxable 1000 and VAT 220 give TotLordo 1220 and
            ' ImportoR1 1000.
            TotLordo.Value = Imponibile.Value + Iva.Value
            ImportoR1.Value = Imponibile.Value

            FunzCalcolaIva(True) ': tutto calcolato in automatico tranne il Check Rev Ch e gli importi ritenuta

            ' The pension-fund contribution is split off only on the first row whose rate equals
            ' the fund's VAT rate, because AlqCas is then set to 0. Example: ImportoR1 1000 with a
            ' contribution of 40 leaves ImportoR1 960 and ImportoR2 40, with R2 reusing the R1
            ' account when R2 is empty.
            If AlqCas <> 0 And IvaCas = Aliq Then
                CkAltreContropartite.Checked = True
                If ContoR2.Value = "" Then ContoR2.Value = ContoR1.Value
                ImportoR1.Value -= AlqCas ' E' un valore invariante!!!!!
                ImportoR2.Value = AlqCas
                AlqCas = 0
                CassaPrevR2.Value = True
            End If

            ' Each withholding amount is placed on the first row processed, and clearing its rate
            ' stops it from being added again on later rows.
            If AlRit1 <> 0 Then
                CheckRit.Checked = True
                ImpRitR1A.Value = ImpRit1
                AlRit1 = 0
            End If
            If AlRit2 <> 0 Then
                CheckRit.Checked = True
                ImpRitR1B.Value = ImpRit2
                AlRit2 = 0
            End If

            ' Liability "I", "D" or empty is normal, but on a split-payment register it is
            ' reported and stops a batch import. "S" on a non-issued register without split
            ' payment is only reported. Any other code is reported and stops a batch import.
            Select Case FatEl.fatturaElettronicaBody.DatiBeniServizi.datiRiepilogo(w).EsigibilitaIVA
                Case "I", "D", ""
                    If RivaSplitPayment Then ' Tipicamente SdA
                        Str = "- Attenzione: non si tratta di fattura ad esigibilità iva SPLIT PAYMENT"
                        If Not ImportazMassiva Then MsgBox(Str, MsgBoxStyle.Exclamation)
                        CC(StringaReport, Str)
                        If ImportazMassiva Then
                            FunzEliminaRiga(True)
                            Return False
                        End If
                    End If

                Case "S"
                    If TipoRiva <> "03" Then
                        If Not RivaSplitPayment Then
                            Str = "- Attenzione: Fattura emessa con esigibilità Iva SPLIT PAYMENT"
                            If Not ImportazMassiva Then MsgBox(Str, MsgBoxStyle.Exclamation)

                            CC(StringaReport, Str)
                        End If
                    End If
                Case Else
                    Str = "- Attenzione: esigibilità Iva non riconosciuta"
                    If Not ImportazMassiva Then MsgBox(Str, MsgBoxStyle.Exclamation)
                    CC(StringaReport, Str)
                    If ImportazMassiva Then
                        FunzEliminaRiga(True)
                        Return False
                    End If
            End Select

            ' On a split-payment register, the row's VAT is moved through the withholding code
            ' stored on the VAT code, so the VAT amount becomes the first withholding amount. A
            ' missing code is reported but does not stop the import.
            If RivaSplitPayment Then ' Tipicamente SdA
                RitR1A.Value = db.RicTabN("CodiciIva", "SplitPayCodRitA", "cod", CodIva.Value)
                If RitR1A.Value = "" Then
                    CC(StringaReport, "- sul codice iva " + CodIva.Value + " manca un o speciale codice ritenuta per girocontare l'iva split payment")
                End If
                ImpRitR1A.Value = Iva.Value
                CheckRit.Checked = True
                PanelRit.Visible = True
            End If
            ' A split-payment invoice on an ordinary non-issued register gets the same withholding
            ' treatment, plus a report note about the amount to be handled when registers are
            ' printed.
            If TipoRiva <> "03" Then
                If FatEl.fatturaElettronicaBody.DatiBeniServizi.datiRiepilogo(w).EsigibilitaIVA = "S" And Not RivaSplitPayment Then ' Tipicamente SdA
                    RitR1A.Value = db.RicTabN("CodiciIva", "SplitPayCodRitA", "cod", CodIva.Value)
                    If RitR1A.Value = "" Then
                        CC(StringaReport, "- sul codice iva " + CodIva.Value + " manca un o speciale codice ritenuta per girocontare l'iva split payment")
                    End If
                    ImpRitR1A.Value = Iva.Value
                    CheckRit.Checked = True
                    PanelRit.Visible = True
                    CC(StringaReport, "- non è stato selezionato un registro iva dedicato allo Split Payment: in fase di stampa registri iva sarà necessario inserire l'importo IVA da dedurre dal versamento")
                End If
            End If

            Dim ris3 As String = ""

            ' The summary of the row (VAT code, taxable, VAT including the non-deductible part,
            ' account and amount) is reported whether or not the confirmation returns an anomaly.
            ris3 = FunzConfermaRiga(True)

            Dim s As String = ""
            s &= "Cod.Iva " + CodIva.Value
            s &= " imponibile " & Format(Imponibile.Value, "###,###,##0.00")
            s &= " iva " & Format(Iva.Value + IvaInd.Value, "###,###,##0.00")
            s &= vbCrLf & "Conto " + ContoR1.Value + " importo " + Format(ImportoR1.Value, "###,###,##0.00")
            CC(StringaReport, s)

            ' A confirmation anomaly hides the VAT-row frame in interactive mode. In batch mode
            ' the row is removed and the import stops.
            If ris3 <> "" Then
                CC(StringaReport, "- Anomalia riga con imponibile, iva e contropartita :" & ris3)
                FrameRigaIva.Visible = False ' Così almeno non dice che manca la contropartita
                If ImportazMassiva Then
                    FunzEliminaRiga(True)
                    Return False
                End If
            End If
        Next

        ' The declared total is compared with the row total only when it is present and the
        ' document is not an autofattura. The report text changes when a stamp amount exists, and
        ' batch mode stops on any mismatch.
        If FatEl.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.ImportoTotaleDocumento <> "" Then
            If CKRevChargeAutofattura.Checked = False Then ' a fini di lavorare solo con CCS_dati.Value e non  altri dati del form
                ' nb: totaleFattura era cambiato in ImportoTotaleDocumento per avere quello della fattura (valore atteso)
                If TotDiControllo.Value <> TotFat.Value Then ' Controllo Totale elaborato( dalle righe) con quella dal cassetto TotDocumenti originale 
                    If ImpBollo = 0 Then
                        CC(StringaReport, "- L'Importo totale documento che risulta sulla fattura elettronica " & TotDiControllo.Value.ToString & " non corrisponde al totale 'dati riepilogo' " & TotFat.Value.ToString)
                        If ImportazMassiva Then
                            Return False
                        End If
                    Else
                        CC(StringaReport, "- L'Importo totale documento che risulta sulla fattura elettronica " & TotDiControllo.Value.ToString & " non corrisponde al totale 'dati riepilogo' " & TotFat.Value.ToString & vbCrLf & "(verificare l'importo del bollo)")
                        If ImportazMassiva Then
                            Return False
                        End If
                    End If
                End If
            End If
        End If

        Dim CountRate As Integer = FatEl.fatturaElettronicaBody.DatiPagamento.Count
        For i As Integer = 0 To FatEl.fatturaElettronicaBody.DatiPagamento.Count - 1

        Next

        Dim IsRitenutaCredito As Boolean = TTD = "TD16" Or TTD = "TD17" Or TTD = "TD18" Or TTD = "TD19" Or TTD = "TD20" Or TTD = "TD21" Or TTD = "TD28" Or TTD = "TD29"

        Dim errore As String
        ' The duplicate check uses the possibly shortened NDoc value and DtDoc. Its error is shown
        ' in a message box even in batch mode, and in batch mode it also ends the import.
        errore = VerifSeFatturaGiaRegistrata(TipoRiva, RIvaX.Value, CFPInte.Value, ContoInte.Value, NDoc.Value, DtDoc.Value, db, False)

        If errore <> "" Then
            MsgBox(errore, MsgBoxStyle.Exclamation)
            CC(StringaReport, "**********************************" & vbCrLf & errore & vbCrLf & "****************************")
            If ImportazMassiva Then
                Return False
            End If
        End If

        ' Interactive imports show the whole collected report once, after all rows are done.
        If Not ImportazMassiva Then
            MsgBox(StringaReport, MsgBoxStyle.Information)
        End If

        ' The auto-approval update box starts unchecked when an AutoApprFattXml_r entry already
        ' exists for this counterparty. Otherwise it is checked, except on register "01" when
        ' NoAggiornoAutoApprFattXmlEmesse is set.
        AggiornoAutoApprFattXml.Enabled = True

        If db.Esiste("AutoApprFattXml_r", "Cfp", CFPInte.Value, "Cod", ContoInte.Value) Then
            AggiornoAutoApprFattXml.Checked = False
        Else
            If TipoRiva = "01" Then
                If NoAggiornoAutoApprFattXmlEmesse Then
                    AggiornoAutoApprFattXml.Checked = False
                Else
                    AggiornoAutoApprFattXml.Checked = True
                End If
            Else
                AggiornoAutoApprFattXml.Checked = True
            End If

        End If

        Return True


    End Function


End Class
