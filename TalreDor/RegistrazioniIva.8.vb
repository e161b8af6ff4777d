' Fills the open VAT registration form from a parsed electronic invoice and builds a text report
' of everything found along the way. The function runs in a fixed order. It starts a new record,
' checks the article limit and creates or updates the supplier. It then fills the header,
' description, withholdings and pension-fund data, adds one VAT row per summary entry, and adds
' due-date rows from the payment data. Last come the total and duplicate checks. With
' ImportazMassiva set, most anomalies end the import with False; interactive import reports them
' and carries on.
Imports System.Net.WebRequestMethods
Imports TalreDor.RetePa
Imports EngineXml
Imports System.IO
Imports TalreDor.GestPcc
Imports TalreDor.CertXml
Imports Newtonsoft.Json
Imports TalreDor.NewLiq
Imports TalreDor.Selnora
Imports TalreDor.Utility

Partial Public Class RegistrazioniIva
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns False when the new record cannot be started, the article limit is exceeded or the
    ''' supplier step fails. With ImportazMassiva it also returns False on the anomalies listed
    ''' below. Otherwise it returns True with the form filled. StringaReport is ByRef and holds the
    ''' full report for this document on return.
    ''' </summary>
    Public Function ImportaFatturaXml(FatEl As FatturaElettronica, CodImportazione As String, ByRef StringaReport As String, Pagamento As String _
      , UsoCodIvaPredefPerImportXml As Boolean, UsoCodIvaPredefPerImportXmlRicevute As Boolean, OptDataRegUgualeDataFat As Boolean _
      , DataRegMassiva As Date, ImportazMassiva As Boolean, IvaPerCassa As Boolean) As Boolean
        ' The report is cleared first so it only describes this document. ImportazioneInCorso is
        ' set to "SI" and is not reset anywhere in this method.
        StringaReport = ""
        ImportazioneInCorso.Text = "SI"
        Dim RigaInseritaCorrettamente As String
        Dim Msg As String = ""
        ' Every later assignment writes into the record opened here, so nothing else may run if
        ' FunzNuovo fails.
        If FunzNuovo() = False Then
            CC(StringaReport, "Impossibile eseguire FunzNuovo()")
            Return False
        End If
        Dim OltreArticoli As Boolean
        ' SegnalaOltre100Articoli both returns the over-limit flag and fills
        ' RigaInseritaCorrettamente with a message. The message is shown and reported even when
        ' the import goes on. On True the import stops before the supplier is touched.
        OltreArticoli = SegnalaOltre100Articoli(db, Me.Name, GeneralCls.GeneralCls.TipiLic.Fatture100Art, "", RIvaX.Value, False, RigaInseritaCorrettamente)
        If RigaInseritaCorrettamente <> "" Then
            MsgBox(RigaInseritaCorrettamente, vbInformation)
            CC(StringaReport, RigaInseritaCorrettamente)
        End If
        If OltreArticoli = True Then
            Return False
        End If

        ' Report heading built from the raw XML strings for number, date and total, with no
        ' formatting.
        Dim rTesto As String = "*** Rapporto importazione documento " + FatEl.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.Numero
        rTesto = rTesto + " del " + FatEl.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.Data + " tot. "
        rTesto = rTesto + FatEl.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.ImportoTotaleDocumento
        rTesto = rTesto + " *** "
        CC(StringaReport, rTesto)
        Dim txt As String = ""
        Dim Totale As String = FatEl.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.ImportoTotaleDocumento
        ' The results of VerificheVarieFattura are only reported and never stop the import.
        txt = VerificheVarieFattura(FatEl)
        If txt <> "" Then
            CC(StringaReport, txt)
        End If

        Dim RigaInserita As Boolean
        Dim K As Integer
        Dim K1 As Integer
        Dim TDocEff As String

        Dim AliRit As Decimal
        Dim AliRit2 As Decimal
        Dim CausI As String
        Dim CausII As String
        Dim TipoRit As String
        Dim TipoRit2 As String
        Dim Importoritenuta1 As Decimal
        Dim Importoritenuta2 As Decimal

        Dim CassaPrevAliquota As Decimal
        Dim CassaPrevDescriz As String
        Dim CassaPrevImporto As Decimal
        Dim CassaPrevIva As Decimal

        ' The supplier must exist before any header field is set, because ContoInte and CFPInte
        ' are used below for the causale and duplicate lookups. Its message is reported whether
        ' the step succeeds or fails.
        RigaInserita = InserisciModificaFornitoreNuovo(FatEl, Msg, Pagamento, ImportazMassiva, IvaPerCassa, TipoRiva, ContoInte.Value, db)
        If RigaInserita = False Then
            CC(StringaReport, Msg)
            Return False
        End If
        CC(StringaReport, Msg)

        Dim ContoCliFor As Object = ep.Value
        Dim NDFC As String
        TDocEff = FatEl.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.TipoDocumento
        NDFC = ""
        ' For the reverse-charge document types, the file name, number, date and type go to the
        ' RevChargeAutofattura fields, and NDoc/DtDoc take the first linked invoice. If no linked
        ' invoice exists, the exception is caught, NDFC stays empty and DtDoc keeps its value. All
        ' other types use the document's own number and date.
        Select Case TDocEff
            Case "TD16", "TD17", "TD18", "TD19", "TD20", "TD21", "TD28", "TD29"
                CKRevChargeAutofattura.Checked = True
                CKRevChargeCosto.Checked = True
                NomeFileXmlOriginaleRevChargeAutofattura.Text = NomeFileXmlOriginale.Text
                NomeFileXmlRevChargeAutofattura.Value = Path.GetFileName(NomeFileXmlOriginale.Text)
                NDocRevChargeAutofattura.Value = FatEl.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.Numero
                DtDocRevChargeAutofattura.Value = FatEl.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.Data
                QuadroRevChargeAutofattura.Value = TDocEff
                Try
                    NDFC = FatEl.fatturaElettronicaBody.DatiGenerali.DatiFattureCollegate(0).IdDocumento
                    DtDoc.Value = FatEl.fatturaElettronicaBody.DatiGenerali.DatiFattureCollegate(0).Data
                Catch ex As Exception
                    MsgBox("Manca numero fattura collegata o data fattura collegata (campi obbligatori per documenti tipo TD16->TD21)", vbExclamation)
                End Try
            Case Else
                NomeFileXml.Value = Path.GetFileName(NomeFileXmlOriginale.Text)
                NDFC = FatEl.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.Numero
                DtDoc.Value = FatEl.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.Data
                Quadro.Value = TDocEff
        End Select
        ' Register "01" takes the document date. For "03", interactive import only overrides the
        ' date when NonDataRegAuto is set, while mass import uses DataRegMassiva or the invoice
        ' date depending on OptDataRegUgualeDataFat. Other register types leave Data as it is.
        Select Case TipoRiva
            Case "01"
                Data.Value = DtDoc.Value
            Case "03"
                If ImportazMassiva = False Then
                    If NonDataRegAuto = True Then
                        Data.Value = Ge.Dt010180
                    End If
                Else
                    If OptDataRegUgualeDataFat = False Then
                        Data.Value = DataRegMassiva
                    Else
                        Data.Value = FatEl.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.Data
                    End If
                End If
                xDtRic.Value = DtRic.Value
        End Select
        ' Starts from the text already in Descrizione, so imported lines are appended to it, not
        ' written over it.
        Dim DaIntegrare As String
        DaIntegrare = Descrizione.Value
        Dim TRic As Integer
        ' A number too long for NDoc keeps only its last zMaxLength characters, and the full
        ' number goes into the description. Example: "FT/000000123" (12 chars) with a limit of 10
        ' gives Mid(NDFC, 3, 10) = "/000000123".
        If NDFC.Length > NDoc.zMaxLength Then
            txt = "Il numero documento " + NDFC + " è più lungo di " + NDoc.zMaxLength.ToString _
                + " : viene inserito completo nella casella 'descrizione'"
            If ImportazMassiva = False Then
                MsgBox(txt, vbInformation)
            End If
            CC(StringaReport, txt)
            NDoc.Value = Mid(NDFC, NDFC.Length - NDoc.zMaxLength + 1, NDoc.zMaxLength)
            If DaIntegrare <> "" Then
                DaIntegrare = DaIntegrare + vbCrLf
            End If
            DaIntegrare = DaIntegrare + "N.Doc. " + NDFC
        Else
            NDoc.Value = NDFC
        End If
        ' Art73 and each causale get a line of their own; vbCrLf is added only when text is
        ' already present, so there is no leading blank line.
        If FatEl.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.Art73 <> "" Then
            If DaIntegrare <> "" Then
                DaIntegrare = DaIntegrare + vbCrLf
            End If
            DaIntegrare = DaIntegrare + "Art73=" + FatEl.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.Art73
        End If
        For TRic = 0 To FatEl.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.Causali.Count - 1
            If DaIntegrare <> "" Then
                DaIntegrare = DaIntegrare + vbCrLf
            End If
            DaIntegrare = DaIntegrare + FatEl.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.Causali(TRic)
        Next
        ' Capped at 250 characters plus "...", so the description is at most 253 characters.
        If DaIntegrare.Length > 250 Then
            DaIntegrare = DaIntegrare.Substring(0, 250) + "..."
        End If
        CaricaValoreDaXml(Descrizione, DaIntegrare)
        ' These reset values mean "no withholding". The row loop below only applies a withholding
        ' when its rate is nonzero.
        AliRit = 0
        CausI = ""
        Importoritenuta1 = 0
        TipoRit = ""
        AliRit2 = 0
        CausII = ""
        Importoritenuta2 = 0
        TipoRit2 = ""
        Dim TRit As Integer
        ' Index 0 fills the first withholding set and index 1 the second. Index 2 is only reported
        ' for manual entry, and entries past the third are skipped without notice. An entry with
        ' an empty TipoRitenuta leaves its set at zero.
        With FatEl.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.datiRitenuta
            For TRit = 0 To .Count - 1
                If TRit = 0 Then
                    If FatEl.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.datiRitenuta(TRit).TipoRitenuta <> "" Then
                        TipoRit = .Item(TRit).TipoRitenuta
                        Importoritenuta1 = Val(.Item(TRit).ImportoRitenuta)
                        AliRit = Val(.Item(TRit).AliquotaRitenuta)
                        CausI = .Item(TRit).CausalePagamento
                        txt = "- La fattura include la ritenuta d'acconto: Tipo=" + TipoRit + " importo=" + Importoritenuta1.ToString + " Aliquota=" + AliRit.ToString.ToString + " causale pagamento " + CausI
                        Dim CausalePagCli As Object
                        Dim messaggio As String
                        ' The supplier's stored causale is compared with the invoice's. An empty
                        ' stored value is filled from the invoice, while a different one is only
                        ' warned about and kept as it is.
                        CausalePagCli = db.RicTabN("anagrafiche", "causalecu", {"cfp", CFPInte.Value, "cod", ContoInte.Value})
                        If CausalePagCli <> CausI Then
                            If CausalePagCli = "" Then
                                db.UpDtTabN("anagrafiche", "causalecu", CausI, {"cfp", CFPInte.Value, "cod", ContoInte.Value})
                            Else
                                txt = txt + vbCrLf + "       ATTENZIONE: la causale pagamento è diversa da quella in anagrafica fornitore, la compilazione della certificazione CU potrebbe non essere corretta"
                                MsgBox("ATTENZIONE: la causale pagamento è diversa da quella in anagrafica fornitore, la compilazione della certificazione CU potrebbe non essere corretta", vbInformation)
                            End If
                        End If
                        ' This reminder box is shown for each imported withholding, in mass import
                        ' as well.
                        messaggio = "VERIFICARE LA CORRETTA IMPUTAZIONE DELLA RITENUTA"
                        MsgBox(messaggio, vbInformation)
                        txt = txt + vbCrLf + messaggio
                        CC(StringaReport, txt)
                    End If
                End If
                If TRit = 1 Then
                    If FatEl.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.datiRitenuta(TRit).TipoRitenuta <> "" Then
                        TipoRit2 = .Item(TRit).TipoRitenuta
                        Importoritenuta2 = Val(.Item(TRit).ImportoRitenuta)
                        AliRit2 = Val(.Item(TRit).AliquotaRitenuta)
                        CausII = .Item(TRit).CausalePagamento
                        txt = "- La fattura include la ritenuta d'acconto: Tipo=" + TipoRit2 + " importo=" + Importoritenuta2.ToString + " Aliquota=" + AliRit2.ToString.ToString + " causale pagamento " + CausII
                        Dim CausalePagCliAp As Object
                        Dim messaggio As String
                        ' Same comparison and update as for the first withholding. Both compare
                        ' against the same supplier field, so the second causale is only written
                        ' when the field is still empty at this point.
                        CausalePagCliAp = db.RicTabN("anagrafiche", "causalecu", {"cfp", CFPInte.Value, "cod", ContoInte.Value})
                        If CausalePagCliAp <> CausII Then
                            If CausalePagCliAp = "" Then
                                db.UpDtTabN("anagrafiche", "causalecu", CausII, {"cfp", CFPInte.Value, "cod", ContoInte.Value})
                            Else
                                txt = txt + vbCrLf + "       ATTENZIONE: la causale pagamento è diversa da quella in anagrafica fornitore, la compilazione della certificazione CU potrebbe non essere corretta"
                                MsgBox("ATTENZIONE: la causale pagamento è diversa da quella in anagrafica fornitore, la compilazione della certificazione CU potrebbe non essere corretta", vbInformation)
                            End If
                        End If
                        messaggio = "VERIFICARE LA CORRETTA IMPUTAZIONE DELLA RITENUTA"
                        MsgBox(messaggio, vbInformation)
                        txt = txt + vbCrLf + messaggio
                        CC(StringaReport, txt)
                    End If
                End If
                ' Only the third withholding reaches this branch; its values are concatenated as
                ' raw strings into the message.
                If TRit = 2 Then
                    Dim messaggio As String
                    messaggio = "LA TERZA RITENUTA NON PUO' ESSERE IMPORTATA E DEVE ESSERE INSERITA MANUALMENTE " _
                            + " (tipo=" + .Item(TRit).TipoRitenuta + " importo=" + .Item(TRit).ImportoRitenuta + " Aliq.=" + .Item(TRit).AliquotaRitenuta _
                            + " Cau.pag.=" + .Item(TRit).CausalePagamento + ")"
                    MsgBox(messaggio, vbInformation)
                    CC(StringaReport, messaggio)
                End If
            Next
        End With
        ' Only the first pension-fund entry is read. Its amount is kept in CassaPrevImporto until
        ' a VAT row with a matching rate takes it.
        CassaPrevAliquota = 0
        CassaPrevDescriz = ""
        CassaPrevImporto = 0
        CassaPrevIva = 0
        If FatEl.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.datiCassaPrevidenziale.Count > 0 Then
            Dim D As DatiCassaPrevidenziale
            D = FatEl.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.datiCassaPrevidenziale.First
            CassaPrevAliquota = Val(D.AlCassa)
            CassaPrevDescriz = D.TipoCassa
            CassaPrevImporto = Val(D.ImportoContributoCassa)
            CassaPrevIva = Val(D.AliquotaIVA)
            txt = "- La fattura include la cassa previdenziale:  Tipo=" + CassaPrevDescriz + " importo=" + CassaPrevImporto.ToString + " Aliquota=" + CassaPrevAliquota.ToString
            CC(StringaReport, txt)
        End If
        ' A second pension-fund entry is only reported in interactive import; mass import stops
        ' here, before any VAT row is created.
        If FatEl.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.datiCassaPrevidenziale.Count > 1 Then
            txt = "- La fattura include più di una cassa previdenziale!!! "
            CC(StringaReport, txt)
            If ImportazMassiva = True Then
                Return False
            End If
        End If

        ' The stamp amount is read only when BolloVirtuale is filled, and it is used only to pick
        ' the wording of the total-mismatch message.
        Dim ImpBollo As Decimal = 0
        If FatEl.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.datiBollo.BolloVirtuale <> "" Then
            ImpBollo = Val(FatEl.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.datiBollo.ImportoBollo)
        End If

        TotDiControllo.Value = Val(FatEl.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.ImportoTotaleDocumento)
        ' For TD04 and TD08, which the message treats as credit notes, a negative total is turned
        ' positive. Example: -122.00 becomes 122.00, so it can be compared with TotFat later.
        If FatEl.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.TipoDocumento = "TD04" Or _
         FatEl.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.TipoDocumento = "TD08" Then
            If TotDiControllo.Value < 0 Then
                CC(StringaReport, "- ANOMALIA sul file xml l'importo totale documento ha il segno meno ma si tratta di nota credito!")
                TotDiControllo.Value = TotDiControllo.Value * -1
            End If
        End If

        ' Each summary entry becomes one VAT row: FunzNuovaRiga opens it, the fields are filled,
        ' and FunzConfermaRiga commits it. On a mass-import abort, the open row is removed with
        ' FunzEliminaRiga(True) before returning False.
        TabControlInserimentoDati.SelectedPage = TabDati2
        For K = 0 To FatEl.fatturaElettronicaBody.DatiBeniServizi.datiRiepilogo.Count - 1
            FunzNuovaRiga()
            ' Any nonzero rounding is reported for manual correction. In mass import it aborts the
            ' whole document.
            If CDec(Val(FatEl.fatturaElettronicaBody.DatiBeniServizi.datiRiepilogo(K).Arrotondamento)) <> 0 Then
                CC(StringaReport, "- Arrotondamento " + FatEl.fatturaElettronicaBody.DatiBeniServizi.datiRiepilogo(K).Arrotondamento + " : verificare e correggere in maniera opportuna la registrazione della fattura ")
                If ImportazMassiva = True Then
                    FunzEliminaRiga(True)
                    Return False
                End If
            End If
            ' A rate of up to five characters such as "22.00" is copied as it is. A longer one is
            ' flagged and stored as "?" plus its numeric value, e.g. "22.000000" becomes "?22".
            If FatEl.fatturaElettronicaBody.DatiBeniServizi.datiRiepilogo(K).AliquotaIVA.Length <= 5 Then
                Aliquota.Value = FatEl.fatturaElettronicaBody.DatiBeniServizi.datiRiepilogo(K).AliquotaIVA
            Else
                txt = "L'aliquota IVA " + FatEl.fatturaElettronicaBody.DatiBeniServizi.datiRiepilogo(K).AliquotaIVA + " è in un formato anomalo!"
                If ImportazMassiva = False Then
                    MsgBox(txt, vbExclamation)
                End If
                CC(StringaReport, txt)
                Aliquota.Value = "?" + Val(FatEl.fatturaElettronicaBody.DatiBeniServizi.datiRiepilogo(K).AliquotaIVA).ToString
            End If
            Natura.Value = FatEl.fatturaElettronicaBody.DatiBeniServizi.datiRiepilogo(K).Natura

            Dim aliq As Decimal
            Dim nat As String
            aliq = Val(FatEl.fatturaElettronicaBody.DatiBeniServizi.datiRiepilogo(K).AliquotaIVA)
            nat = FatEl.fatturaElettronicaBody.DatiBeniServizi.datiRiepilogo(K).Natura

            Dim DaVerif As String
            ' Picks the VAT code and counter-accounts from the rate, natura, both withholding
            ' rates and the taxable amount. The text it returns lists points to check and is added
            ' to the report.
            DaVerif = ImpostaCodIva_e_Contropartite(aliq, nat, AliRit, AliRit2 _
                , Val(FatEl.fatturaElettronicaBody.DatiBeniServizi.datiRiepilogo(K).ImponibileImporto), UsoCodIvaPredefPerImportXml _
                , UsoCodIvaPredefPerImportXmlRicevute, StringaReport, ImportazMassiva)
            Dim SRLetto As Object
            SRLetto = CodIva.Value
            If DaVerif <> "" Then
                CC(StringaReport, DaVerif)
            End If
            If FatEl.fatturaElettronicaBody.DatiBeniServizi.datiRiepilogo(K).RiferimentoNormativo <> "" Then
                ' The label and the legal reference together are cut to 80 characters.
                DescrizioneMov.Value = Mid("Riferimento Normativo:" + vbCrLf + FatEl.fatturaElettronicaBody.DatiBeniServizi.datiRiepilogo(K).RiferimentoNormativo, 1, 80)
            End If

            Imponibile.Value = Val(FatEl.fatturaElettronicaBody.DatiBeniServizi.datiRiepilogo(K).ImponibileImporto)

            Iva.Value = Val(FatEl.fatturaElettronicaBody.DatiBeniServizi.datiRiepilogo(K).Imposta)
            ' Reverse charge is only applied in register "03". Row-level triggers set RevCh and
            ' both reverse-charge checkboxes. Reverse-charge document types set RevCh on every
            ' row, whatever the natura.
            If TipoRiva = "03" Then
                ' And binds tighter than Or, so this reads (natura between "N6" and "N6.9") Or
                ' esigibilità "S". The comparison is by string, so "N6.1" through "N6.9" fall in
                ' range.
                If nat >= "N6" And nat <= "N6.9" Or FatEl.fatturaElettronicaBody.DatiBeniServizi.datiRiepilogo(K).EsigibilitaIVA = "S" Then 'rev charge
                    RevCh.Value = True
                    If nat >= "N6" And nat <= "N6.9" Then
                        pCalcolaIva.PerformClick()
                    End If
                    ' For split payment, the VAT is only recalculated when the chosen code has a
                    ' nonzero percind.
                    If FatEl.fatturaElettronicaBody.DatiBeniServizi.datiRiepilogo(K).EsigibilitaIVA = "S" And db.RicTabN("codiciiva", "percind", {"cod", CodIva.Value}) <> 0 Then
                        pCalcolaIva.PerformClick()
                    End If
                    If FatEl.fatturaElettronicaBody.DatiBeniServizi.datiRiepilogo(K).EsigibilitaIVA = "S" Then
                        txt = "- Attenzione: Fattura ricevuta con esigibilità Iva SPLIT PAYMENT che viene registrata con il sistema del Reverse Charge"
                        If ImportazMassiva = False Then
                            MsgBox(txt, vbInformation)
                        End If
                        CC(StringaReport, txt)
                    End If
                    CKRevChargeAutofattura.Checked = True
                    CKRevChargeCosto.Checked = True
                End If
                If TDocEff = "TD16" Or TDocEff = "TD17" Or TDocEff = "TD18" Or TDocEff = "TD19" Or TDocEff = "TD20" Or TDocEff = "TD21" Or TDocEff = "TD28" Or TDocEff = "TD29" Then
                    RevCh.Value = True
                End If
            End If 'rev charge

            ' A credit-note row is flipped only when the taxable amount is negative and the VAT is
            ' zero or negative. Mixed signs are left as they are.
            If FatEl.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.TipoDocumento = "TD04" Or _
               FatEl.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.TipoDocumento = "TD08" Then
                If Imponibile.Value < 0 And Iva.Value <= 0 Then
                    CC(StringaReport, "- ANOMALIA sul file xml Imponibile ed iva hanno il segno meno ma si tratta di nota credito!")
                    Imponibile.Value = Imponibile.Value * -1
                    Iva.Value = Iva.Value * -1
                End If
            End If

            ' ImportoR1 starts equal to the taxable amount before FunzCalcolaIva runs; the
            ' pension-fund split below then reduces it.
            TotLordo.Value = Imponibile.Value + Iva.Value
            ImportoR1.Value = Imponibile.Value
            FunzCalcolaIva(True)

            ' The pension fund goes on the first row whose rate equals the fund's VAT rate.
            ' Example: taxable 1040, fund 40 gives R1 = 1000 and R2 = 40. Zeroing CassaPrevImporto
            ' stops later rows from taking it again.
            If CassaPrevImporto <> 0 And CassaPrevIva = aliq Then
                CkAltreContropartite.Checked = True
                If ContoR2.Value = "" Then
                    ContoR2.Value = ContoR1.Value
                End If
                ImportoR1.Value = ImportoR1.Value - CassaPrevImporto
                ImportoR2.Value = CassaPrevImporto
                CassaPrevImporto = 0
                CassaPrevR2.Value = True
            End If
            ' Withholding amounts go on the first row processed. The rates are zeroed afterwards
            ' so later rows do not repeat them.
            If AliRit <> 0 Then
                CheckRit.Checked = True
                ImpRitR1A.Value = Importoritenuta1
                AliRit = 0
            End If
            If AliRit2 <> 0 Then
                CheckRit.Checked = True
                ImpRitR1B.Value = Importoritenuta2
                AliRit2 = 0
            End If
            ' Checks esigibilità against whether the register is a split-payment one. "I", "D" or
            ' empty in a split-payment register aborts a mass import. "S" outside register "03" in
            ' a normal register is only warned about. Any other value aborts a mass import.
            Select Case FatEl.fatturaElettronicaBody.DatiBeniServizi.datiRiepilogo(K).EsigibilitaIVA
                Case "I", "D", ""
                    If RivaSplitPayment = True Then
                        txt = "- Attenzione: non si tratta di fattura ad esigibilità iva SPLIT PAYMENT"
                        If ImportazMassiva = False Then
                            MsgBox(txt, vbExclamation)
                        End If
                        CC(StringaReport, txt)
                        If ImportazMassiva = True Then
                            FunzEliminaRiga(True)
                            Return False
                        End If
                    End If
                Case "S"
                    If TipoRiva <> "03" Then
                        If RivaSplitPayment = False Then
                            txt = "- Attenzione: Fattura emessa con esigibilità Iva SPLIT PAYMENT"
                            If ImportazMassiva = False Then
                                MsgBox(txt, vbExclamation)
                            End If
                            CC(StringaReport, txt)
                        End If
                    End If
                Case Else
                    txt = "- Attenzione: esigibilità Iva non riconosciuta"
                    If ImportazMassiva = False Then
                        MsgBox(txt, vbExclamation)
                    End If
                    CC(StringaReport, txt)
                    If ImportazMassiva = True Then
                        FunzEliminaRiga(True)
                        Return False
                    End If
            End Select
            ' In a split-payment register, the row's whole VAT is moved through the withholding
            ' fields, using the SplitPayCodRitA code from the VAT code. If that code is missing it
            ' is only reported.
            If RivaSplitPayment = True Then
                RitR1A.Value = db.RicTabN("CodiciIva", "SplitPayCodRitA", {"cod", CodIva.Value})
                If RitR1A.Value = "" Then
                    CC(StringaReport, "- sul codice iva " + CodIva.Value + " manca un o speciale codice ritenuta per girocontare l'iva split payment")
                End If
                ImpRitR1A.Value = Iva.Value
                CheckRit.Checked = True
                PanelRit.Visible = True
            End If

            ' A split-payment invoice in a normal register (other than "03") gets the same
            ' transfer, plus a note that the VAT to deduct must be entered when printing the
            ' registers.
            If TipoRiva <> "03" Then
                If FatEl.fatturaElettronicaBody.DatiBeniServizi.datiRiepilogo(K).EsigibilitaIVA = "S" And RivaSplitPayment = False Then
                    RitR1A.Value = db.RicTabN("CodiciIva", "SplitPayCodRitA", {"cod", CodIva.Value})
                    If RitR1A.Value = "" Then
                        CC(StringaReport, "- sul codice iva " + CodIva.Value + " manca un o speciale codice ritenuta per girocontare l'iva split payment")
                    End If
                    ImpRitR1A.Value = Iva.Value
                    CheckRit.Checked = True
                    PanelRit.Visible = True
                    CC(StringaReport, "- non è stato selezionato un registro iva dedicato allo Split Payment: in fase di stampa registri iva sarà necessario inserire l'importo IVA da dedurre dal versamento")
                End If
            End If

            Dim Rinserita As String
            ' FunzConfermaRiga returns an empty string on success. The row summary is reported
            ' either way, and its VAT figure includes IvaInd.
            Rinserita = FunzConfermaRiga(True)
            Dim Riga As String
            Riga = ""
            Riga = "Cod.Iva " + CodIva.Value
            Riga = Riga + " imponibile " + Format(Imponibile.Value, "###,###,##0.00")
            Riga = Riga + " iva " + Format(Iva.Value + IvaInd.Value, "###,###,##0.00")
            Riga = Riga + vbCrLf + "Conto " + ContoR1.Value + " importo " + Format(ImportoR1.Value, "###,###,##0.00")
            CC(StringaReport, Riga)
            If Rinserita <> "" Then
                CC(StringaReport, "- Anomalia riga con imponibile, iva e contropartita :" + Rinserita)
                FrameRigaIva.Visible = False
                If ImportazMassiva = True Then
                    FunzEliminaRiga(True)
                    Return False
                End If
            End If
        Next
        ' The total check is skipped when the document total is empty, or when the reverse-charge
        ' self-invoice box was checked at the header or on any row. A mismatch aborts a mass
        ' import, with or without stamp duty.
        If FatEl.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.ImportoTotaleDocumento <> "" Then
            If CKRevChargeAutofattura.Checked = False Then
                If TotDiControllo.Value <> TotFat.Value Then
                    If ImpBollo = 0 Then
                        CC(StringaReport, "- L'Importo totale documento che risulta sulla fattura elettronica " + TotDiControllo.Value.ToString + " non corrisponde al totale 'dati riepilogo' " + TotFat.Value.ToString)
                        If ImportazMassiva = True Then
                            Return False
                        End If
                    Else
                        CC(StringaReport, "- L'Importo totale documento che risulta sulla fattura elettronica " + TotDiControllo.Value.ToString + " non corrisponde al totale 'dati riepilogo' " + TotFat.Value.ToString.ToString + vbCrLf + "(verificare l'importo del bollo)")
                        If ImportazMassiva = True Then
                            Return False
                        End If
                    End If
                End If
            End If
        End If

        ' Due dates come only from the first DatiPagamento block, and each detail becomes one
        ' due-date row.
        Dim ModoPagamento As String
        Dim ScadImp As Decimal
        Dim DataScadenza As Date
        ModoPagamento = ""
        ScadImp = 0
        If FatEl.fatturaElettronicaBody.DatiPagamento.Count > 0 Then
            If FatEl.fatturaElettronicaBody.DatiPagamento(0).dettaglioPagamento.Count > 0 Then
                For K1 = 0 To FatEl.fatturaElettronicaBody.DatiPagamento(K1).dettaglioPagamento.Count - 1
                    ModoPagamento = FatEl.fatturaElettronicaBody.DatiPagamento(0).dettaglioPagamento(K1).ModalitaPagamento
                    ' A missing or unreadable due date falls back to the current date and time.
                    Try
                        DataScadenza = FatEl.fatturaElettronicaBody.DatiPagamento(0).dettaglioPagamento(K1).DataScadenzaPagamento
                    Catch ex As Exception
                        DataScadenza = Now
                    End Try
                    ScadImp = Val(FatEl.fatturaElettronicaBody.DatiPagamento(0).dettaglioPagamento(K1).ImportoPagamento)
                    Dim IBAN As String
                    IBAN = FatEl.fatturaElettronicaBody.DatiPagamento(0).dettaglioPagamento(K1).IBAN
                    Dim DettTipoScad As String
                    DettTipoScad = ""
                    ' The payment mode is mapped to a due-date type: MP05 gives "04", MP12 gives
                    ' "03", and every other mode gives "01".
                    Select Case ModoPagamento
                        Case "MP05"
                            DettTipoScad = "04"
                        Case "MP12"
                            DettTipoScad = "03"
                        Case Else
                            DettTipoScad = "01"
                    End Select

                    FunzNuovaRigaScad()
                    TipoScad.Value = DettTipoScad
                    DataScad.Value = DataScadenza
                    ImportoScad.Value = ScadImp
                    ModoPagamentoScad.Value = ModoPagamento
                    Dim RigaScadInserita As String
                    RigaScadInserita = ""
                    ' An empty return means the row was accepted. A rejected row is removed, and
                    ' the loop goes on with the next detail, so one bad due date does not stop the
                    ' import.
                    RigaScadInserita = FunzConfermaRigaScad()
                    If RigaScadInserita <> "" Then
                        StringaReport = StringaReport + vbCrLf + "*****" + RigaScadInserita + " impossibile inserire la scadenza "
                        FunzEliminaRigaScad()
                    Else
                        StringaReport = StringaReport + vbCrLf + "scadenza: " + Ge.DtToString(DataScadenza) + " importo: " & Format(ImportoScad.Value, "###,###,##0.00")
                    End If
                Next
            End If
        End If

        'Controllo scritture iva
        Dim CntrRegExista As String
        ' Looks for an existing registration with the same register, supplier, number and date.
        ' The message is always shown; only mass import aborts on it.
        CntrRegExista = FunzioniComuni.VerifSeFatturaGiaRegistrata(TipoRiva, RIvaX.Value, CFPInte.Value, ContoInte.Value _
                                   , NDoc.Value, DtDoc.Value, db, False)
        If CntrRegExista <> "" Then
            MsgBox(CntrRegExista, vbExclamation)
            CC(StringaReport, "**********************************" + vbCrLf _
               + CntrRegExista + vbCrLf _
               + "****************************")
            If ImportazMassiva = True Then
                Return False
            End If
        End If

        ' Interactive import ends by showing the full report in one box.
        If ImportazMassiva = False Then
            MsgBox(StringaReport, vbInformation)
        End If
        ' Auto-approval is left unchecked when the supplier already has an AutoApprFattXml_r
        ' record. Otherwise it is checked, except in register "01" when
        ' NoAggiornoAutoApprFattXmlEmesse is set.
        AggiornoAutoApprFattXml.Enabled = True
        If db.Esiste("AutoApprFattXml_r", {"Cfp", CFPInte.Value, "Cod", ContoInte.Value}) = True Then
            AggiornoAutoApprFattXml.Checked = False
        Else
            Select Case TipoRiva
                Case "01"
                    If NoAggiornoAutoApprFattXmlEmesse = True Then
                        AggiornoAutoApprFattXml.Checked = False
                    Else
                        AggiornoAutoApprFattXml.Checked = True
                    End If
                Case Else
                    AggiornoAutoApprFattXml.Checked = True
            End Select
        End If
        ' True only means the form is filled. In interactive mode, reported anomalies may still
        ' need correcting before the record is saved.
        Return True

    End Function

End Class
