' Creates or updates a customer or supplier in Anagrafiche from an electronic invoice header, runs
' one-off data updates, and builds readable reference texts for document lines.
' InserisciModificaFornitoreNuovo reads the party block chosen by TipoRiva. It then searches
' Anagrafiche by cfp plus IdPaese/Piva, or by codice fiscale, and either adds a new row or edits
' the single match before copying the anagraphic fields, trimmed to column sizes. AggiornaVersione
' opens its own connection from DbDitta.StrConn, rewrites several tables and ends by calling
' AggiornaByteImmagini, which loads the company folder's images into ByteFiles only until an INI
' flag records that it was done. The three RestEstremi functions turn an Articolo reference into
' text, using lookups on Articoli and Fatture_R.
Imports MdbSQL
Imports GeneralCls
Imports System.IO
Imports EngineXml

Partial Module FunzioniComuni

    ''' <summary>
    ''' TipoRiva "03" reads the supplier (cedentePrestatore) and "01" reads the customer
    ''' (cessionarioCommittente). It returns False when a new record cannot be saved, and in bulk import when the invoice is missing,
    ''' the P.IVA has no IdPaese, or no code can be assigned. Interactive skips still return True.
    ''' ContoInteValue receives the code used, or "" when nothing was written.
    ''' </summary>
    Public Function InserisciModificaFornitoreNuovo(ByVal FatEl As EngineXml.FatturaElettronica, _
                                                    ByRef StringaReport As String, _
                                                    ByVal PagamentoNuoviCliFor As String, _
                                                    ByVal ImportazMassiva As Boolean, _
                                                    ByVal IvaPerCassa As Boolean, _
                                                    ByVal TipoRiva As String, _
                                                    ByRef ContoInteValue As String, _
                                                    ByVal db As MDB) As Boolean
        ' StringaReport is cleared first, so it only carries the messages of this call; every
        ' later message is passed to it through CC.
        StringaReport = ""

        ' With no invoice nothing can be read. Bulk import counts this as a failure, while
        ' interactive use returns True so the caller goes on. ContoInteValue is not assigned on
        ' this path.
        If IsNothing(FatEl) Then
            If ImportazMassiva Then
                InserisciModificaFornitoreNuovo = False
            Else
                InserisciModificaFornitoreNuovo = True
            End If
            Exit Function
        End If

        Dim NewCod As String = ""
        Dim NewIdPaese As String = ""
        Dim NewPIva As String = ""
        Dim NewCodFisc As String = ""

        Dim NewReport As String = ""
        Dim NewCfp As String = ""
        Dim NewCodDest As String = ""
        Dim NewPec As String = ""

        Dim CodBr As String = FatEl.fatturaElettronicaHeader.cedentePrestatore.RiferimentoAmministrazione

        ' Any TipoRiva other than "03" or "01" leaves NewCfp, NewIdPaese, NewPIva and NewCodFisc
        ' empty. The search below then runs with those empty values.
        Select Case TipoRiva
            Case "03"
                NewReport = "Fornitore: "
                NewCfp = "F"
                NewIdPaese = FatEl.fatturaElettronicaHeader.cedentePrestatore.datiAnagrafici.IdFiscaleIva.IdPaese
                NewPIva = FatEl.fatturaElettronicaHeader.cedentePrestatore.datiAnagrafici.IdFiscaleIva.IdCodice
                NewCodFisc = FatEl.fatturaElettronicaHeader.cedentePrestatore.datiAnagrafici.CodiceFiscale
                NewReport = NewReport & vbCrLf & "    P.IVA " & NewIdPaese & " " & NewPIva & "    c.f. " & FatEl.fatturaElettronicaHeader.cedentePrestatore.datiAnagrafici.CodiceFiscale
                NewReport = NewReport & vbCrLf & "    " & FatEl.fatturaElettronicaHeader.cedentePrestatore.datiAnagrafici.Anagrafica.Denominazione & " " & FatEl.fatturaElettronicaHeader.cedentePrestatore.datiAnagrafici.Anagrafica.Cognome & " " & FatEl.fatturaElettronicaHeader.cedentePrestatore.datiAnagrafici.Anagrafica.Nome
                NewReport = NewReport & vbCrLf & "    " & _
                                FatEl.fatturaElettronicaHeader.cedentePrestatore.sede.Indirizzo & " " & _
                                FatEl.fatturaElettronicaHeader.cedentePrestatore.sede.NumeroCivico
                NewReport = NewReport & vbCrLf & "    " & _
                                FatEl.fatturaElettronicaHeader.cedentePrestatore.sede.CAP & " " & _
                                FatEl.fatturaElettronicaHeader.cedentePrestatore.sede.Comune & " " & _
                                FatEl.fatturaElettronicaHeader.cedentePrestatore.sede.Provincia & " " & _
                                FatEl.fatturaElettronicaHeader.cedentePrestatore.sede.Nazione
                ' The report opens with the supplier's tax ids, name, street and town, one item
                ' group per line, before any outcome message.
                CC(StringaReport, NewReport)
            Case "01"
                NewReport = "Cliente: "
                NewCfp = "C"
                NewIdPaese = FatEl.fatturaElettronicaHeader.cessionarioCommittente.DatiAnagrafici.IdFiscaleIva.IdPaese
                NewPIva = FatEl.fatturaElettronicaHeader.cessionarioCommittente.DatiAnagrafici.IdFiscaleIva.IdCodice
                NewCodFisc = FatEl.fatturaElettronicaHeader.cessionarioCommittente.DatiAnagrafici.CodiceFiscale
                NewReport = NewReport & vbCrLf & "    P.IVA " & NewIdPaese & " " & NewPIva & "    c.f. " & FatEl.fatturaElettronicaHeader.cessionarioCommittente.DatiAnagrafici.CodiceFiscale
                NewReport = NewReport & vbCrLf & "    " & FatEl.fatturaElettronicaHeader.cessionarioCommittente.DatiAnagrafici.Anagrafica.Denominazione & " " & FatEl.fatturaElettronicaHeader.cessionarioCommittente.DatiAnagrafici.Anagrafica.Cognome & " " & FatEl.fatturaElettronicaHeader.cessionarioCommittente.DatiAnagrafici.Anagrafica.Nome
                NewReport = NewReport & vbCrLf & "    " & FatEl.fatturaElettronicaHeader.cessionarioCommittente.Sede.Indirizzo & " " & FatEl.fatturaElettronicaHeader.cessionarioCommittente.Sede.NumeroCivico
                NewReport = NewReport & vbCrLf & "    " & _
                                FatEl.fatturaElettronicaHeader.cessionarioCommittente.Sede.CAP & " " & _
                                FatEl.fatturaElettronicaHeader.cessionarioCommittente.Sede.Comune & " " & _
                                FatEl.fatturaElettronicaHeader.cessionarioCommittente.Sede.Provincia & " " & _
                                FatEl.fatturaElettronicaHeader.cessionarioCommittente.Sede.Nazione

                ' For a customer the report also shows the transmission's CodiceDestinatario and
                ' PECDestinatario, which are later stored on the record.
                NewReport = NewReport & vbCrLf & "    " & FatEl.fatturaElettronicaHeader.datiTrasmissione.CodiceDestinatario & " " & FatEl.fatturaElettronicaHeader.datiTrasmissione.PECDestinatario
                CC(StringaReport, NewReport)
        End Select

        ' A row with the same cfp and P.IVA but an empty idpaese stops the function. The search
        ' below matches on IdPaese too, so it would miss that row and create a second subject. For
        ' example, a stored supplier F with piva 01234567890 and idpaese '' blocks an invoice
        ' carrying IT 01234567890.
        If NewPIva <> "" Then
            If db.Esiste("Anagrafiche", "cfp", NewCfp, "idpaese", "", "piva", NewPIva) Then
                CC(StringaReport, "La partita iva " & NewPIva & " esiste in anagrafica ma senza IDPAESE")
                If ImportazMassiva Then
                    InserisciModificaFornitoreNuovo = False
                Else
                    InserisciModificaFornitoreNuovo = True
                End If
                Exit Function
            End If
        End If

        Dim SQLMat As String
        ' With a P.IVA the subject is matched on cfp, IdPaese and Piva. Without one, only rows
        ' whose own IdPaese and Piva are empty are matched on CodFisc, so a stored subject that
        ' has a P.IVA is never found by its fiscal code alone.
        SQLMat = "Select * from Anagrafiche Where " & Ge.Cw("cfp", "=", NewCfp)
        If NewPIva <> "" Then
            SQLMat = SQLMat & " and " & Ge.Cw("IdPaese", "=", NewIdPaese) & " And " & Ge.Cw("Piva", "=", NewPIva)
        Else
            SQLMat = SQLMat & " and " & Ge.Cw("IdPaese", "=", "") & " And " & Ge.Cw("Piva", "=", "") & " And " & Ge.Cw("CodFisc", "=", NewCodFisc)
        End If


        Dim Record As New Recordset
        Record.Open(db, SQLMat, False, "", Nothing, False, False, Nothing, 30)

        ' No matching row means the new-subject path. That path has to obtain a code before AddNew
        ' can run.
        If Record.NoMatch Then

            If NewPIva <> "" Then
                CC(StringaReport, "La partita iva " & NewIdPaese & " " & NewPIva & " non esiste in anagrafica di conseguenza viene creato un nuovo soggetto")
            Else
                CC(StringaReport, "Il codice fiscale  " & NewCodFisc & " non esiste in anagrafica di conseguenza viene creato un nuovo soggetto")
            End If


            ' NewCod starts from AssegnaCodiceCliFor. The steps below treat an empty result as
            ' meaning no automatic code is available.
            NewCod = AssegnaCodiceCliFor(NewCfp, db)
            'se CodNuoviSoggettiUgualeRifAmm = 1 il codice viene assegnato da 'Codice attribuito dall'ente' in testa al xml della fatt.el.
            Dim CodNuoviSoggettiUgualeRifAmm As Boolean = Val(Ge.ReadINIfile(db, "ImportFattXml", "CodNuoviSoggettiUgualeRifAmm", "")) <> 0
            'se CodificaAutoCliFor = 1 se non impostata la codifica automatica apre la maschera del nuovo soggetto, se 0 il cod deve essere inserito manualmente nella maschera successiva
            Dim CodificaAutoCliFor As Boolean = Val(Ge.ReadINIfile(db, "ImpostazioniVarie", "CodificaAutoCliFor", "")) <> 0 'scritta in GEN in Par. AutoCodiciCliFor
            'visto l'aggiornamento 1.0.2.18 del 26/01/2015
            'a) se impostata la codifica automatica clienti l'impostazione con CodNuoviSoggettiUgualeRifAmm non ha alcun effetto
            'b) se CodNuoviSoggettiUgualeRifAmm è impostato il cod. fornitore == Riferimento amministrazione, quindi non si gestisce la codifica automatica
            'c) se non è impostata la codifica autom. e è impostato CodNuoviSoggettiUgualeRifAmm il cod. fornitore non è automatico ed è uguale al Riferimento amministrazione

            If CodNuoviSoggettiUgualeRifAmm And CodificaAutoCliFor Then
                ' When both settings are on, only this message is shown, and NewCod keeps whatever
                ' AssegnaCodiceCliFor returned.
                MsgBox("La codifica automatica clienti non è compatibile con la spunta su 'se nuovo soggetto assegno il codice = rif.amministrazione' ", MsgBoxStyle.Information)
            Else
                ' RiferimentoAmministrazione is used only when no automatic code came back. It is
                ' read from the cedentePrestatore block even when TipoRiva is "01".
                If CodNuoviSoggettiUgualeRifAmm Then
                    If NewCod = "" Then
                        NewCod = FatEl.fatturaElettronicaHeader.cedentePrestatore.RiferimentoAmministrazione
                    End If
                End If

            End If

            ' Still no code. Bulk import cannot ask the user, so it reports the problem, releases
            ' the recordset and returns False. Interactive use asks for the code through InputBox
            ' instead.
            If NewCod = "" Then
                If ImportazMassiva Then
                    CC(StringaReport, "Non è impostata la codifica automatica dei fornitori o clienti: impossibile inserire il nuovo soggetto")
                    Record.Dispose()
                    InserisciModificaFornitoreNuovo = False
                    Exit Function
                Else
                    NewCod = InputBox(StringaReport & vbCrLf & "Non essendo impostata la codifica automatica è necessario inserire il codice da assegnere al nuovo soggetto (fornitore o cliente)")
                    ' The code is upper-cased before the duplicate check, so the check and the
                    ' stored value agree. A cancelled or empty InputBox gives "", which reaches
                    ' GoTo Fine without writing anything.
                    NewCod = NewCod.ToUpper
                    If db.Esiste("anagrafiche", "cfp", NewCfp, "cod", NewCod) Then
                        MsgBox("Il codice inserito " & NewCod & " è già esistente", MsgBoxStyle.Information)
                        CC(StringaReport, "Non è impostata la codifica automatica: Il codice inserito " & NewCod & " per il nuovo soggetto è già esistente")
                        NewCod = ""
                    Else
                        CC(StringaReport, "Per il nuovo soggetto è stato inserito il codice = " & NewCod)
                    End If

                    If NewCod = "" Then
                        ' Jumping to Fine skips AddNew and Update. The function then returns True
                        ' with an empty ContoInteValue, so the caller sees a skip rather than a
                        ' failure.
                        GoTo Fine
                    End If
                End If
            End If

            ' Only a new row gets Cod, CFP, Conto and Pagamento. Conto comes from db.PrimoValore
            ' on anagrafiche, filtered by cfp 'P' and contoriepcf equal to NewCfp. An existing
            ' subject keeps its own account and payment terms.
            Record.AddNew()
            Record.Field("Cod").Value = NewCod
            Record.Field("CFP").Value = NewCfp
            Record.Field("Conto").Value = db.PrimoValore("anagrafiche", "Cod", "cfp", "P", "contoriepcf", NewCfp)
            Record.Field("Pagamento").Value = PagamentoNuoviCliFor
        Else
            ' The Gruppo IVA flag is read from the row the recordset is positioned on, identified
            ' by its Cod and CFP.
            Dim EsisteGrupIva As Boolean = db.RicTabN("anagrafiche", "GruppoIva", "cod", Record.Field("Cod").Value, "cfp", Record.Field("CFP").Value)
            Dim aus As String = ""
            ' Several rows with the same key are ambiguous, so nothing is written and the user
            ' must choose. For example, a RecordCount of 2 gives "...esiste già in anagrafica su 2
            ' elementi". The function still returns True, with an empty ContoInteValue.
            If Record.RecordCount > 1 Then
                aus = "ATTENZIONE: La partita iva " & NewIdPaese & " " & NewPIva & " esiste già in anagrafica su " & Record.RecordCount.ToString & " elementi "
                If EsisteGrupIva Then
                    aus = aus & vbCrLf & "si tratta di un 'Gruppo IVA'"
                End If
                aus = aus & ", bisogna selezionare manualmente il soggetto corretto"
                MsgBox(aus, MsgBoxStyle.Information)
                CC(StringaReport, aus)
                NewCod = ""
                GoTo Fine
            Else
                ' A single match that is not a Gruppo IVA is updated in place. A Gruppo IVA match
                ' is left untouched, because members of the group share the P.IVA and the right
                ' subject must be picked by hand.
                If Not EsisteGrupIva Then
                    aus = "La partita iva " + NewIdPaese + " " + NewPIva + " è già presente In anagrafica sul codice " + Record.Field("Cod").Value + " : vengono aggiornati i dati anagrafci"
                    CC(StringaReport, aus)
                Else
                    aus = "Si tratta di un 'Gruppo IVA' del quale la p.iva " & NewIdPaese & " " & NewPIva & " è già presente in anagrafica: bisogna verificare ed eventualmente creare un nuovo soggetto con un altro codice fiscale"
                    MsgBox(aus, MsgBoxStyle.Information)
                    CC(StringaReport, aus)
                    NewCod = ""
                    GoTo Fine
                End If

                ' Edit keeps the found row, and its existing Cod is the value handed back in
                ' ContoInteValue.
                Record.Edit()
                NewCod = Record.Field("Cod").Value
            End If
        End If

        ' From here on, new and existing rows receive the same field copy. Fields from the invoice
        ' overwrite what an existing subject had stored.
        Record.Field("IdPaese").Value = NewIdPaese
        ' PIva is cut to the column length the recordset reports through Lun, so an over-long id
        ' does not make Update fail.
        Record.Field("PIva").Value = Mid(NewPIva, 1, Record.Field("PIva").Lun)

        Dim NewDenominazione As String = ""
        Dim NewCognome As String = ""
        Dim NewNome As String = ""
        Dim NewCodiceFiscale As String = ""
        Dim NewIndirizzo As String = ""
        Dim NewNumeroCivico As String = ""
        Dim NewRifAmm As String = ""
        Dim NewCap As String = ""
        Dim NewComune As String = ""
        Dim NewProvincia As String = ""
        Dim NewNazione As String = ""
        Dim NewTelefono As String = ""
        Dim NewEmail As String = ""
        Dim NewFax As String = ""

        'ul aggiornamento del 6/10/2014
        'le tag 'IBAN' e 'BIC' stanno in FatEl.fatturaElettronicaBody.DatiPagamento(0).dettaglioPagamento(0).IBAN e .BIC

        Dim IBAN As String = ""
        Dim BIC As String = ""
        ' An invoice without DatiPagamento or dettaglioPagamento entries makes the indexing throw.
        ' Both values then stay empty, and the record's stored IBAN and BIC are kept, because they
        ' are only written when non-empty.
        Try
            IBAN = FatEl.fatturaElettronicaBody.DatiPagamento(0).dettaglioPagamento(0).IBAN
            BIC = FatEl.fatturaElettronicaBody.DatiPagamento(0).dettaglioPagamento(0).BIC
        Catch ex As Exception

            IBAN = ""
            BIC = ""
        End Try


        Select Case TipoRiva
            Case "03"
                NewDenominazione = FatEl.fatturaElettronicaHeader.cedentePrestatore.datiAnagrafici.Anagrafica.Denominazione
                NewCognome = FatEl.fatturaElettronicaHeader.cedentePrestatore.datiAnagrafici.Anagrafica.Cognome
                NewNome = FatEl.fatturaElettronicaHeader.cedentePrestatore.datiAnagrafici.Anagrafica.Nome
                NewCodiceFiscale = FatEl.fatturaElettronicaHeader.cedentePrestatore.datiAnagrafici.CodiceFiscale
                NewIndirizzo = FatEl.fatturaElettronicaHeader.cedentePrestatore.sede.Indirizzo
                NewNumeroCivico = FatEl.fatturaElettronicaHeader.cedentePrestatore.sede.NumeroCivico
                NewCap = FatEl.fatturaElettronicaHeader.cedentePrestatore.sede.CAP
                NewComune = FatEl.fatturaElettronicaHeader.cedentePrestatore.sede.Comune
                NewProvincia = FatEl.fatturaElettronicaHeader.cedentePrestatore.sede.Provincia
                NewNazione = FatEl.fatturaElettronicaHeader.cedentePrestatore.sede.Nazione
                NewFax = FatEl.fatturaElettronicaHeader.cedentePrestatore.contatti.Fax
                NewTelefono = FatEl.fatturaElettronicaHeader.cedentePrestatore.contatti.Telefono
                NewEmail = FatEl.fatturaElettronicaHeader.cedentePrestatore.contatti.Email
                'prendo anche CodFornitoreFattel e PecFornitoreFattel a livello anagrafico visto che in fattElettr.RiferimentoAmministrazion
                'questo valore può essere messo dal destinatario e non necessariamente dal cedente.
                NewRifAmm = FatEl.fatturaElettronicaHeader.cedentePrestatore.RiferimentoAmministrazione
                NewCodDest = FatEl.fatturaElettronicaHeader.datiTrasmissione.CodiceDestinatario
                NewPec = FatEl.fatturaElettronicaHeader.datiTrasmissione.PECDestinatario
            Case "01"
                NewDenominazione = FatEl.fatturaElettronicaHeader.cessionarioCommittente.DatiAnagrafici.Anagrafica.Denominazione
                NewCognome = FatEl.fatturaElettronicaHeader.cessionarioCommittente.DatiAnagrafici.Anagrafica.Cognome
                NewNome = FatEl.fatturaElettronicaHeader.cessionarioCommittente.DatiAnagrafici.Anagrafica.Nome
                NewCodiceFiscale = FatEl.fatturaElettronicaHeader.cessionarioCommittente.DatiAnagrafici.CodiceFiscale
                NewIndirizzo = FatEl.fatturaElettronicaHeader.cessionarioCommittente.Sede.Indirizzo
                NewNumeroCivico = FatEl.fatturaElettronicaHeader.cessionarioCommittente.Sede.NumeroCivico
                NewCap = FatEl.fatturaElettronicaHeader.cessionarioCommittente.Sede.CAP
                NewComune = FatEl.fatturaElettronicaHeader.cessionarioCommittente.Sede.Comune
                NewProvincia = FatEl.fatturaElettronicaHeader.cessionarioCommittente.Sede.Provincia
                NewNazione = FatEl.fatturaElettronicaHeader.cessionarioCommittente.Sede.Nazione
                ' The customer block supplies no contacts or RifAmm here. These blanks are written
                ' unconditionally below, so updating an existing customer clears its Telef, Fax,
                ' Email and CodForn.
                NewTelefono = ""
                NewFax = ""
                NewEmail = ""
                NewRifAmm = ""
                NewCodDest = FatEl.fatturaElettronicaHeader.datiTrasmissione.CodiceDestinatario
                NewPec = FatEl.fatturaElettronicaHeader.datiTrasmissione.PECDestinatario
        End Select

        ' Company names are split across RagSoc1 and RagSoc2 at 40 characters by SplitinTwoWords.
        ' A non-empty third element means text was left over, and only a report line notes it.
        If NewDenominazione <> "" Then
            Try
                Dim NewRaSo() As String = NewDenominazione.SplitinTwoWords(40)
                Record.Field("RagSoc1").Value = NewRaSo(0)
                Record.Field("RagSoc2").Value = NewRaSo(1)
                If NewRaSo(2) <> "" Then CC(StringaReport, "La 'denominazione' è troppo lunga")
            Catch ex As Exception
                ' If the split throws, a fixed cut is used instead. For example, a 95-character
                ' name gives RagSoc1 characters 1–40 and RagSoc2 characters 41–80, and the last 15
                ' are dropped.
                If NewDenominazione.Length > 0 And NewDenominazione.Length <= 40 Then
                    Record.Field("RagSoc1").Value = NewDenominazione
                Else
                    Record.Field("RagSoc1").Value = NewDenominazione.Substring(0, 40)
                    If NewDenominazione.Length - 40 <= 40 Then
                        Record.Field("RagSoc2").Value = NewDenominazione.Substring(40, NewDenominazione.Length - 40)
                    Else
                        Record.Field("RagSoc2").Value = NewDenominazione.Substring(40, 40)
                    End If
                End If
            End Try
        Else
            ' Without a Denominazione the subject is a person, stored with the surname in RagSoc1
            ' and the first name in RagSoc2.
            Record.Field("RagSoc1").Value = NewCognome
            Record.Field("RagSoc2").Value = NewNome
        End If
        ' Descrizione1 copies the RagSoc1 value just written, so it also follows the surname or
        ' the first 40 characters of the name.
        Record.Field("Descrizione1").Value = Record.Field("RagSoc1").Value

        Record.Field("codfisc").Value = NewCodiceFiscale

        ' A 16-character fiscal code marks a natural person. Nothing here sets PersonaFisica to
        ' False, so for any other length an existing row keeps its value.
        If Record.Field("codfisc").Value.ToString.Length = 16 Then
            Record.Field("PersonaFisica").Value = True
        End If
        ' Street and house number share one 40-character field. Mid cuts the joined text, so a
        ' long street name can push the number out.
        Record.Field("Indirizzo").Value = Mid(NewIndirizzo & " " & NewNumeroCivico, 1, 40)

        ' Each value is cut to a fixed size with Mid, for example 5 for Cap and 2 for Prov. A
        ' longer value from the invoice is truncated rather than rejected.
        Record.Field("Cap").Value = Mid(NewCap, 1, 5)
        Record.Field("Localita").Value = Mid(NewComune, 1, 40)
        Record.Field("Prov").Value = Mid(NewProvincia, 1, 2)
        Record.Field("Nazione").Value = Mid(NewNazione, 1, 40)
        Record.Field("Telef").Value = Mid(NewTelefono, 1, 60)
        Record.Field("Fax").Value = Mid(NewFax, 1, 60)
        Record.Field("Email").Value = Mid(NewEmail, 1, 255)
        Record.Field("CodForn").Value = Mid(NewRifAmm, 1, 20)

        ' IBAN and BIC are only overwritten when the invoice carries them. The report notes a
        ' change only when the new value differs from the stored one.
        If IBAN <> "" Then
            If Record.Field("Iban").Value <> IBAN Then
                CC(StringaReport, "aggionato IBAN")
            End If
            Record.Field("Iban").Value = IBAN
        End If
        If BIC <> "" Then
            If Record.Field("Bic").Value <> BIC Then
                CC(StringaReport, "aggionato BIC")
            End If
            Record.Field("Bic").Value = BIC
        End If

        ' Both branches write the same recipient code and PEC, taken from datiTrasmissione
        ' whatever the party type.
        Select Case TipoRiva
            Case "03"
                Record.Field("CodDestFatXml").Value = NewCodDest
                Record.Field("PecFatXml").Value = NewPec
            Case "01"
                Record.Field("CodDestFatXml").Value = NewCodDest
                Record.Field("PecFatXml").Value = NewPec
        End Select

        ' Ep is set from IvaPerCassa on every call, for new and existing subjects alike.
        Record.Field("Ep").Value = IvaPerCassa

        ' A failed save is shown and reported. For a new record the function returns False with
        ' an empty ContoInteValue; an existing record keeps its code.
        Try
            Record.Update()
        Catch ex As Exception
            Dim stringa As String = "Impossibile codificare il cliente/fornitore con il codice " + Record.Field("Cod").Value + vbCrLf + Err.Description
            MsgBox(stringa, MsgBoxStyle.Information)
            CC(StringaReport, stringa)
            If Record.Field("ID").Value = 0 Then
                Record.Dispose()
                ContoInteValue = ""
                InserisciModificaFornitoreNuovo = False
                Exit Function
            End If
        End Try

' Fine is the common exit for saved records and for the interactive or ambiguous skips. It always
' returns True, with ContoInteValue empty whenever NewCod was cleared.
Fine:
        Record.Dispose()
        ContoInteValue = NewCod
        InserisciModificaFornitoreNuovo = True
    End Function

    ''' <summary>
    ''' Opens its own connection through DbDitta.StrConn rather than taking one as a parameter, then
    ''' runs the data updates in sequence and ends with the image load.
    ''' </summary>
    Public Sub AggiornaVersione()

        Dim Mg As New MEngine
        Dim db As New MDB
        db.Open(Mg, DbDitta.StrConn, Start, Nothing, Nothing, False, False)

        'Articoli
        Dim rec As New Recordset

        ' Each invoice with a NomeFileXml copies it onto the Articoli row with the same Articolo,
        ' then clears it on Fatture. A second run therefore finds no rows and changes nothing.
        rec.Open(db, "Select * from Fatture where NomeFileXml<>''", False, "", Nothing, False, False, Nothing, 30)
        Dim CountTotal As Integer = rec.RecordCount
        While Not rec.NoMatch
            db.UpDtTabN("Articoli", "NomeFileXml", rec.Field("NomeFileXml").Value, "Articolo", rec.Field("Articolo").Value)
            db.UpDtTabN("Fatture", "NomeFileXml", "", "Articolo", rec.Field("Articolo").Value)
            rec.MoveNext()
        End While
        rec.Dispose()

        ' Only rows with an empty TipoLogiaDoc get the default for their TipoStampa, so values
        ' already set are kept and rerunning is harmless.
        db.Execute("Update TipiFatture Set TipoLogiaDoc='c-FF' where TipoStampa='Fattura' AND TipoLogiaDoc=''", True)
        db.Execute("Update TipiFatture Set TipoLogiaDoc='c-FA' where TipoStampa='FatturaAcc' AND TipoLogiaDoc=''", True)
        db.Execute("Update TipiFatture Set TipoLogiaDoc='c-DDT' where TipoStampa='DDT' AND TipoLogiaDoc=''", True)

        ' These updates run unconditionally on every call, so they reset E00/E15 and the Z1–Z3
        ' descriptions to these values even if they were changed by hand.
        db.Execute("Update CodiciIva Set NoComunLiqIva=true where Cod='E00' or Cod='E15'", True)
        db.Execute("Update TipiFatture Set Descrizione='Ddt (spec)' where Cod='Z1'", True)
        db.Execute("Update TipiFatture Set Descrizione='Fatture (spec)' where Cod='Z2'", True)
        db.Execute("Update TipiFatture Set Descrizione='Fatture acc. (spec)' where Cod='Z3'", True)

        AggiornaByteImmagini(db)

    End Sub

    ''' <summary>
    ''' Returns False when the INI flag says the work is already done, since the result is set only
    ''' inside the If. Otherwise it returns whether both loops completed.
    ''' </summary>
    Public Function AggiornaByteImmagini(ByVal db As MDB) As Boolean
        AggiornaByteImmagini = False
        Dim Ok As Boolean = False
        Dim GiaFatto As Boolean = Val(Ge.ReadINIfile(db, "Varie", "ByteFilesImmaginiNelDb", "")) <> 0
        'recupera la tabella ByteFiles e la ricrea
        If Not GiaFatto Then
            ' Existing INTE rows are deleted before reloading, so the table is rebuilt from the
            ' current folder contents.
            db.Execute("Delete from ByteFiles where " & Ge.Cw("tipofile", "=", "INTE"), True)
            Dim RecBf As New Recordset
            ' The recordset selects the INTE rows just deleted, so it starts empty and serves only
            ' for AddNew.
            RecBf.Open(db, "select * from ByteFiles where " & Ge.Cw("tipofile", "=", "INTE"), False, "", Nothing, False, False, Nothing, 30)
            Try
                Dim Ditta As String = DbDitta.DirDittaCorrente
                'aggiunge i bmp
                For Each fName As String In Directory.GetFiles(Ditta, "*.bmp")
                    Dim NFile As String = Path.GetFileName(fName)
                    ' The existence check looks at nomefile across all tipofile values. A file
                    ' whose name is already stored under another type is skipped.
                    If Not db.Esiste("ByteFiles", "nomefile", NFile) Then
                        RecBf.AddNew()
                        RecBf.Field("TipofILE").Value = "INTE"
                        RecBf.Field("NomeFILE").Value = NFile
                        RecBf.Field("PathCompleto").Value = fName
                        ' The whole file is read into memory and stored in ByteX together with its
                        ' name and full path.
                        Dim FileByte() As Byte = IO.File.ReadAllBytes(fName)
                        RecBf.Field("ByteX").Value = FileByte
                        RecBf.Update()
                    End If
                Next
                'aggiunge i jpg
                For Each fName As String In Directory.GetFiles(Ditta, "*.jpg")
                    Dim NFile As String = Path.GetFileName(fName)
                    If Not db.Esiste("ByteFiles", "nomefile", NFile) Then
                        RecBf.AddNew()
                        RecBf.Field("TipofILE").Value = "INTE"
                        RecBf.Field("NomeFILE").Value = NFile
                        RecBf.Field("PathCompleto").Value = fName
                        Dim FileByte() As Byte = IO.File.ReadAllBytes(fName)
                        RecBf.Field("ByteX").Value = FileByte
                        RecBf.Update()
                    End If
                Next

                ' The flag is written only after both loops finish. After an exception it stays
                ' unset, so the next call deletes the INTE rows and tries again.
                GiaFatto = True
                Ge.WriteINIfile(db, "Varie", "ByteFilesImmaginiNelDb", Val(GiaFatto))
                Ok = True
            Catch ex As Exception
                MsgBox("Funz. AggiornaByteImmagini" & vbCrLf & ex.Message)
                Ok = False
            End Try
            RecBf.Dispose()
            AggiornaByteImmagini = Ok

        End If


    End Function

    ''' <summary>
    ''' Funzione che dall'id di un articolo di Fatture_R (detto Articolo) restituisce gli estremi fatturati
    ''' </summary>
    ''' <param name="ArtDdtFat">Articolo su Fatture_R</param>
    Public Function RestEstremiDdtFatturato(ByVal ArtDdtFat As Long, _
                                            ByVal SaldoDdt As Boolean, _
                                            ByVal db As MDB, _
                                            Optional ByVal AnchePrezzi As Boolean = False) As String
        ' An Articolo of 0 returns "" without opening a query.
        RestEstremiDdtFatturato = ""
        If ArtDdtFat = 0 Then Exit Function
        Dim RecEstFatt As New Recordset
        ' The RIGHT OUTER JOIN keeps the Fatture_R rows even where no Articoli/Fatture header
        ' matches. The error text is used only when no Fatture_R row has this Articolo at all.
        Dim Sql As String = "Select dbo.Fatture_R.*, dbo.Articoli.NProt, dbo.Articoli.Est, dbo.Articoli.NDoc, dbo.Articoli.DtDoc, dbo.Fatture.TipoDoc From dbo.Articoli "
        Sql = Sql & " INNER Join dbo.Fatture ON dbo.Articoli.Articolo = dbo.Fatture.Articolo "
        Sql = Sql & " RIGHT OUTER Join dbo.Fatture_R ON dbo.Articoli.Articolo = dbo.Fatture_R.Articolo "
        Sql = Sql & " Where " & Ge.Cw("Fatture_R.Articolo", "=", ArtDdtFat)

        RecEstFatt.Open(db, Sql, False, "", Nothing, False, False, Nothing, 30)
        If Not RecEstFatt.NoMatch Then
            RestEstremiDdtFatturato = "Fatturato ddt"
            ' NProt and Est are joined with no space between them. For example, NProt 12 and Est
            ' "B" give "n.prot. 12B".
            RestEstremiDdtFatturato = RestEstremiDdtFatturato + " tipo doc. " + RecEstFatt.Field("Tipodoc").Value + " n.prot. " + RecEstFatt.Field("Nprot").Value.ToString + RecEstFatt.Field("est").Value
            RestEstremiDdtFatturato = RestEstremiDdtFatturato + " n.doc. " + RecEstFatt.Field("Ndoc").Value + " del " + RecEstFatt.Field("DtDoc").Value
        Else
            RestEstremiDdtFatturato = "Errore: manca ArtDdtFat " & ArtDdtFat.ToString

        End If
        RecEstFatt.Dispose()

    End Function

    ''' <summary>
    ''' From the Articolo of the order a document line was taken from (ArtOrdFat on Fatture_R), the
    ''' order's references. An ArtOrdFat of 0 returns "" without querying. SaldoOrd tells that the
    ''' line closed what was left of the order.
    ''' </summary>
    Public Function RestEstremiOrdineScaricato(ByVal ArtOrdFat As Long, ByVal SaldoOrd As Boolean, ByVal db As MDB) As String
        If ArtOrdFat = 0 Then Return ""
        ' A lookup of Articolo that gives 0 is taken to mean the order header does not exist, and
        ' an error text is returned.
        If db.RicTabN("Articoli", "Articolo", "Articolo", ArtOrdFat) = 0 Then Return "Errore: manca ArtOrdFat " & ArtOrdFat.ToString
        ' Each reference part comes from its own lookup on the Articoli row, and the five values
        ' are formatted by EstremiInStringa.
        RestEstremiOrdineScaricato = "Scaricato ordine " & EstremiInStringa(db.RicTabN("Articoli", "TipoDoc", "Articolo", ArtOrdFat),
                                                                        db.RicTabN("Articoli", "NProt", "Articolo", ArtOrdFat),
                                                                        db.RicTabN("Articoli", "Est", "Articolo", ArtOrdFat),
                                                                        db.RicTabN("Articoli", "NDoc", "Articolo", ArtOrdFat),
                                                                        db.RicTabN("Articoli", "DtDoc", "Articolo", ArtOrdFat))
        ' The " a saldo" suffix comes only from the SaldoOrd argument, not from the database.
        If SaldoOrd Then RestEstremiOrdineScaricato &= " a saldo"
    End Function

    ''' <summary>
    ''' From ArtLottoScar and NlLottoScar of a line that takes goods from a lot, the lot and the
    ''' references of the document that loaded it (the Fatture_R line with that Articolo and Nl).
    ''' An ArtLottoScar of 0 returns "" without querying.
    ''' </summary>
    Public Function RestEstremiLottoScaricato(ByVal ArtLottoScar As Long, ByVal NlLottoScar As Long, ByVal db As MDB) As String
        If ArtLottoScar = 0 Then Return ""
        ' The lot and its expiry are read from the Fatture_R line identified by both Articolo and
        ' Nl, the line that loaded the lot.
        Dim Lotto As String = db.RicTabN("Fatture_R", "Lotto", "Articolo", ArtLottoScar, "Nl", NlLottoScar)
        Dim DtScad As Date = db.RicTabN("Fatture_R", "DtScad", "Articolo", ArtLottoScar, "Nl", NlLottoScar)
        RestEstremiLottoScaricato = "Scaricato lotto " & Lotto
        ' An expiry equal to Ge.Dt010180() is left out of the text, so only a real date is shown
        ' after "scad.".
        If DtScad <> Ge.Dt010180() Then RestEstremiLottoScaricato &= " scad. " & Ge.DtToString(DtScad)
        ' The loading document's references come from the Articoli header with the same Articolo,
        ' formatted by EstremiInStringa as in RestEstremiOrdineScaricato.
        RestEstremiLottoScaricato &= " caricato con " & EstremiInStringa(db.RicTabN("Articoli", "TipoDoc", "Articolo", ArtLottoScar),
                                                                       db.RicTabN("Articoli", "NProt", "Articolo", ArtLottoScar),
                                                                       db.RicTabN("Articoli", "Est", "Articolo", ArtLottoScar),
                                                                       db.RicTabN("Articoli", "NDoc", "Articolo", ArtLottoScar),
                                                                       db.RicTabN("Articoli", "DtDoc", "Articolo", ArtLottoScar))
    End Function

End Module
