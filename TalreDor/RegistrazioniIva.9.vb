' Imports electronic invoices (FatturaElettronica) into the VAT-register form. It checks the
' document type and currency, chooses a VAT code, counter-accounts and withholding codes for each
' rate/nature pair, and runs a batch import over the .xml files of a chosen folder.
' ImpostaCodIva_e_Contropartite first applies a saved rule from AutoApprFattXml_r. When no rule
' matches, it calls CodiceIvaAdeguatoAllaAliquota_Natura, which calls CreaCodiceIvaSeManca if no
' CodiciIva row fits. These helpers share the form's controls (CodIva, RevCh, ContoR1..3,
' RitR1A/B) and TipoRiva, and most notices go to a message box unless ImportazMassiva is set, in
' which case they are passed with the ByRef StringaReport to CC.
Imports BrariZa
Imports MdbSQL
Imports EngineXml
Imports WincogeXml
Partial Public Class RegistrazioniIva
    Inherits System.Windows.Forms.Form

#Region "variabili importazione massiva xml"
#End Region

    ''' <summary>
    ''' Returns an empty string when the invoice passes. Otherwise it returns the accumulated error
    ''' text, with each error preceded by a line break. As a side effect it sets NotaVar from the
    ''' document type.
    ''' </summary>
    Private Function VerificheVarieFattura(ByVal FatEl As FatturaElettronica) As String
        Dim Errori As String = ""

        ' Only TD05 and TD04 change NotaVar, to "2" and "1" respectively. Any other type leaves
        ' NotaVar with whatever value the form already held.
        Select Case FatEl.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.TipoDocumento
            Case "TD05" 'Nota di Debito
                NotaVar.Value = "2"
            Case "TD04"
                NotaVar.Value = "1"
            Case Else
                'intendo TD01 Fattura che non ha trattamento particolare, 
                'TD02 Acconto/Anticipo su fattura perchè si registra comunque come una fattura
                'TD03 Acconto/Anticipo su parcella non presente nella lista sopra
        End Select
        ' The currency check runs regardless of document type. An invoice in any currency other
        ' than EUR produces an error string that names the currency.
        If FatEl.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.Divisa <> "EUR" Then
            Dim Errore As String = "Divisa:" + FatEl.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.Divisa + vbCrLf + "La fattura da importare non è in euro"
            Errore += vbCrLf + Errore
            Errori += vbCrLf + Errore
        End If
        Return Errori
    End Function

    ''' <summary>
    ''' Fills CodIva, RevCh, the three counter-account pairs and the two withholding slots for one
    ''' rate/nature pair. It returns a text of "- " prefixed notes for the caller. Saved rules take
    ''' priority over lookups, and fields already holding a value are left alone by the fallbacks.
    ''' </summary>
    Private Function ImpostaCodIva_e_Contropartite(ByVal Aliquota As Decimal, ByVal Natura As String, _
            ByVal AliquotaRitenuta1 As Decimal, ByVal AliquotaRitenuta2 As Decimal, ByVal Imponibile As Decimal, _
            ByVal UsoCodIvaPredefPerImportXml As Boolean, ByVal UsoCodIvaPredefPerImportXmlRicevute As Boolean, _
            ByRef StringaReport As String, ByVal ImportazMassiva As Boolean) As String
        Dim RIsultatoFunzione As String = ""
        'devo controllare se esiste un automatismo impostato, con lo stesso rif e la stessa aliquota/natura  
        Dim AutomatismoTrovato As Boolean = False
        Dim RecAutoApprFattura As New Recordset
        ' Saved rules are keyed on the current CFPInte and ContoInte values. Those fields must
        ' therefore be set before this runs, or no rule can match.
        RecAutoApprFattura.Open(db, "Select * From AutoApprFattXml_r where " _
                 & Ge.Cw("Cfp", CFPInte.Value) _
                 & " and " & Ge.Cw("Cod", ContoInte.Value), False, "", Nothing, False, False, Nothing, 30)
        ' The loop does not stop at the first match, so when several rows match the same rate and
        ' nature, the last one read wins. For example, with two rows for 22 and "", the second
        ' row's CodIva and accounts are the ones left on the form.
        While RecAutoApprFattura.NoMatch = False
            ' The rate column is read through Val so it can be compared with the Decimal argument.
            ' The nature must match exactly, and an empty nature only matches rows whose natura is
            ' also empty.
            If Val(RecAutoApprFattura.Field("aliquota").Value) = Aliquota And RecAutoApprFattura.Field("natura").Value = Natura Then 'Nel db tutto quello che numeri(aliquota, % usuale) e data lo lasciamo double e non decimal xchè poi ritirando i valori nei campi , le proprietà si perdono
                CodIva.Value = RecAutoApprFattura.Field("CodIva").Value
                RevCh.Value = RecAutoApprFattura.Field("RevCh").Value
                cfpR1.Value = RecAutoApprFattura.Field("cfp1").Value
                ContoR1.Value = RecAutoApprFattura.Field("conto1").Value
                cfpR2.Value = RecAutoApprFattura.Field("cfp2").Value
                ContoR2.Value = RecAutoApprFattura.Field("conto2").Value
                cfpR3.Value = RecAutoApprFattura.Field("cfp3").Value
                ContoR3.Value = RecAutoApprFattura.Field("conto3").Value
                RitR1A.Value = RecAutoApprFattura.Field("Rit1").Value
                RitR1B.Value = RecAutoApprFattura.Field("Rit2").Value
                AutomatismoTrovato = True
            Else
                RIsultatoFunzione = If(RIsultatoFunzione Is Nothing, "", RIsultatoFunzione)
            End If
            RecAutoApprFattura.MoveNext()
        End While
        RecAutoApprFattura.Dispose()
        ' For TipoRiva "03", natures N6.x and N3.2 force RevCh on even when a saved rule was
        ' applied. The notice is added to the returned text as well as being shown or reported.
        If TipoRiva = "03" Then
            ' This is a string range test. "N6", "N6.1" and "N6.9" fall inside it, while "N5" and
            ' "N7" fall outside.
            If Natura >= "N6" And Natura <= "N6.9" Then
                Dim msg As String = "Acquisto REVERSE CHARGE: utilizzare un codice iva con natura=N6.x e percentuale iva adeguata "
                If Not ImportazMassiva Then
                    MsgBox(msg, MsgBoxStyle.Information)
                Else
                    CC(StringaReport, msg)

                End If
                CC(RIsultatoFunzione, "- " & msg)
                RevCh.Value = True
            End If
            If Natura = "N3.2" Then
                Dim msg As String = "Natura: " & Natura & vbCrLf _
                        & "si tratta di acquisto 'Non imponibile cessioni intracomunitarie'" & vbCrLf _
                        & " inserire un codice iva adeguato"
                If Not ImportazMassiva Then
                    MsgBox(msg, MsgBoxStyle.Information)
                Else
                    CC(StringaReport, msg)
                End If
                CC(RIsultatoFunzione, "- " & msg)
                RevCh.Value = True
            End If
        End If
        'vedo se esiste il codice iva adeguato
        If Not AutomatismoTrovato Then
            ' Without a saved rule, CodIva comes from the rate/nature lookup, which may create a
            ' temporary code. For TipoRiva "03" with N6.x, the result is then replaced by the
            ' first non-zero-rate code of that nature.
            CodIva.Value = CodiceIvaAdeguatoAllaAliquota_Natura(Aliquota, Natura, UsoCodIvaPredefPerImportXml, UsoCodIvaPredefPerImportXmlRicevute, StringaReport, ImportazMassiva)
            If TipoRiva = "03" Then
                If Natura >= "N6" And Natura <= "N6.9" Then
                    Dim RecIva As New Recordset
                    'esiste codice iva reverse charge?
                    RecIva.Open(db, "Select * from CodiciIva where " _
                             & Ge.Cw("Perc", "<>", 0) _
                             & " And " & Ge.Cw("Natura", "=", Natura) _
                             & " order by cod", False, "", Nothing, False, False, Nothing, 30)
                    ' This query has no PredefPerImportXml filter, so any matching code qualifies.
                    ' When none exists, the user is told to prepare one and CodIva is set to "22".
                    If Not RecIva.NoMatch Then
                        CodIva.Value = RecIva.Field("Cod").Value
                    Else
                        Dim msg As String = "E'necessario predisporre un apposito codice iva per le fatture passive reverse charge"
                        If Not ImportazMassiva Then
                            MsgBox(msg, MsgBoxStyle.Information)
                        Else
                            CC(StringaReport, msg)
                        End If
                        ' in ogni caso comunico bloccante
                        MsgBox(msg, MsgBoxStyle.Exclamation)
                        CodIva.Value = "22" 'metto 22 che è il codice che mi da meno daa sistemare
                    End If
                    RecIva.Dispose()
                End If
            End If
            ' The default counter-account is applied only when ContoR1 is still empty. A value the
            ' form already holds is kept.
            If ContoR1.Value = "" Then
                ContoR1.Value = ImpostaContropartita(StringaReport, ImportazMassiva)
            End If
            ' This override applies only to one UtenteFunzioniPersonalizzate value. It maps the
            ' two listed VAT codes to fixed accounts and replaces any ContoR1 set above.
            If UtenteFunzioniPersonalizzate = "174881" Then
                If CodIva.Value = "22X" Then
                    ContoR1.Value = "700.091"
                End If
                If CodIva.Value = "E04" Then
                    ContoR1.Value = "700.092"
                End If
            End If
        Else
            ' The note concatenates rate and nature without a separator. For example, 22 and
            ' "N2.2" produce "22N2.2".
            Dim msg As String = "Sono stati caricati gli automatismi salvati da precedenti fatture relativi alla aliquota/natura " _
                & Aliquota.ToString() & Natura
            If ImportazMassiva Then
                CC(StringaReport, msg)

            End If
            CC(RIsultatoFunzione, "- " & msg)
            ' When a rule splits the amount over more than one account, the accounts are listed
            ' with the taxable amount. For example, ContoR1 "A" and ContoR2 "B" with 100 give "-
            ' L'automatismo prevede i conti A e B sui quali suddividere l'importo di €100".
            If ContoR2.Value <> "" Or ContoR3.Value <> "" Then
                msg = "- L'automatismo prevede i conti " + ContoR1.Value
                If ContoR2.Value <> "" Then
                    msg = msg + " e " + ContoR2.Value
                End If
                If ContoR3.Value <> "" Then
                    msg = msg + " e " + ContoR3.Value
                End If
                msg += " sui quali suddividere l'importo di €" & Imponibile.ToString
                If Not ImportazMassiva Then
                    MsgBox(msg, MsgBoxStyle.Information)
                Else
                    CC(StringaReport, msg)
                End If
                CC(RIsultatoFunzione, "-" & msg)
            End If
        End If
        ' A withholding code is looked up only when the invoice carries a non-zero rate and no
        ' rule has already filled the slot. When the lookup finds nothing, the slot is set to an
        ' empty string.
        If AliquotaRitenuta1 <> 0 And RitR1A.Value = "" Then
            CC(RIsultatoFunzione, "- Sul fornitore non è ancora previsto un automatismo per la ritenuta d'acconto " & AliquotaRitenuta1.ToString & "%")
            'se non è prevista una ritenuta con tale % entra in trappola per creare ritenuta nuova Messaggio se non esiste ritenuta avvisa l'utente di crearne una
            RitR1A.Value = ImpostaCodiceRitenuta(AliquotaRitenuta1, TipoRiva, StringaReport, ImportazMassiva)
        End If
        If AliquotaRitenuta2 <> 0 And RitR1B.Value = "" Then
            CC(RIsultatoFunzione, "- Sul fornitore non è ancora previsto un automatismo per la seconda ritenuta d'acconto " & AliquotaRitenuta2.ToString & "%")
            'se non è prevista una ritenuta con tale % entra in trappola per creare ritenuta nuova Messaggio se non esiste ritenuta avvisa l'utente di crearne una
            RitR1B.Value = ImpostaCodiceRitenuta(AliquotaRitenuta2, TipoRiva, StringaReport, ImportazMassiva)
        End If

        Return RIsultatoFunzione
    End Function

    ''' <summary>
    ''' Returns the first matching CodiciIva code, ordered by cod. When no row matches, it returns a
    ''' newly created temporary code instead. RevCh may be set on the way.
    ''' </summary>
    Private Function CodiceIvaAdeguatoAllaAliquota_Natura(ByVal Aliquota As Decimal, ByVal Natura As String, _
                                    ByVal UsoCodIvaPredefPerImportXml As Boolean, ByVal UsoCodIvaPredefPerImportXmlRicevute As Boolean, _
                                    ByRef StringaReport As String, ByVal ImportazMassiva As Boolean) As String
        'Funzione che cerca sul piano dei conti un codice iva valido per l'aliquota indicata 
        'dal produttore nel corpo della fattura elettronica
        CodiceIvaAdeguatoAllaAliquota_Natura = ""
        Dim Rec As New Recordset
        Dim sql As String
        Dim SqlPredef As String = ""
        ' TipoRiva "01" honours the PredefPerImportXml flag, and every other register type honours
        ' PredefPerImportXmlRicevute. When the relevant option is off, no predefined-code filter
        ' is added.
        If TipoRiva = "01" Then
            If UsoCodIvaPredefPerImportXml Then
                SqlPredef = " and PredefPerImportXml=true "
            End If
        Else
            If UsoCodIvaPredefPerImportXmlRicevute Then
                SqlPredef = " and PredefPerImportXmlRicevute=true "
            End If
        End If
        ' With no nature, the code is matched on the rate alone. For example, Aliquota 22 searches
        ' for Perc = 22.
        If Natura = "" Then
            sql = "Select * from CodiciIva where " _
                         & Ge.Cw("Perc", "=", Aliquota) _
                         & SqlPredef _
                         & " order by cod"
            Rec.Open(db, sql, False, "", Nothing, False, False, Nothing, 30)
        Else
            ' When a nature is present, the rate argument is ignored. Outside the N6.x
            ' reverse-charge case, the code must have a zero rate and the same nature.
            If Natura < "N6" Or Natura > "N6.9" Or TipoRiva <> "03" Then
                sql = "Select * from CodiciIva where " _
                         & Ge.Cw("Perc", "=", 0) _
                         & " And " & Ge.Cw("Natura", "=", Natura) _
                         & SqlPredef _
                         & " order by cod"
            Else
                'REVERSE CHARGE: cerco un codice iva con percentuale , natura sia nel range di N6.x e iva differita
                sql = "Select * from CodiciIva where " _
                         & Ge.Cw("Perc", "<>", 0) _
                         & " And " & Ge.Cw("Natura", "=", Natura) _
                         & SqlPredef _
                         & " order by cod"
                ' This branch is reached only for TipoRiva "03" with an N6.x nature. It looks for
                ' a non-zero-rate code of that nature and marks the registration as reverse charge
                ' before the query runs.
                RevCh.Value = True
            End If

            Rec.Open(db, sql, False, "", Nothing, False, False, Nothing, 30)
        End If
        If Not Rec.NoMatch Then
            CodiceIvaAdeguatoAllaAliquota_Natura = Rec.Field("Cod").Value
        Else
            If Natura = "" Then
                CodiceIvaAdeguatoAllaAliquota_Natura = CreaCodiceIvaSeManca(Aliquota, Natura, UsoCodIvaPredefPerImportXml, UsoCodIvaPredefPerImportXmlRicevute, StringaReport)
            Else
                CodiceIvaAdeguatoAllaAliquota_Natura = CreaCodiceIvaSeManca(Aliquota, Natura, UsoCodIvaPredefPerImportXml, UsoCodIvaPredefPerImportXmlRicevute, StringaReport)
            End If
        End If
        Rec.Dispose()
    End Function

    ''' <summary>
    ''' Adds a placeholder CodiciIva row carrying only the code, a fixed description, the rate and
    ''' the nature, and returns its code. The message box is shown whether or not the import is a
    ''' batch one, and the same text is also passed to CC.
    ''' </summary>
    Private Function CreaCodiceIvaSeManca(ByVal Perc As Decimal, ByVal Natura As String, _
                                          ByVal PredefPerImportXml As Boolean, ByVal PredefPerImportXmlRicevute As Boolean, _
                                          ByRef StringaReport As String) As String
        'questa funzione crea un codice iva, 
        'lo crea completamente vuoto solo con l'aliquota corrente, la natura e temp+progressivo semplicemente perche la documentazione capita di solito in tempi non immediati, 
        'anche se nn c'entra niente questo lo faccio adesso, prima dei movimenti
        Dim Rec As New Recordset
        Dim cod As String = ""
        ' Tries ZTEMP1, ZTEMP2 and so on, up to ZTEMP99, and keeps the first code not already in
        ' CodiciIVA. For example, if ZTEMP1 and ZTEMP2 exist, the new code is ZTEMP3.
        Dim A As Integer = 1
        Do Until Not A < 100
            cod = "ZTEMP" & A
            If db.Esiste("CodiciIVA", "Cod", cod) Then
                A += 1
            Else 'trovata la chiave non usata
                Exit Do
            End If
        Loop

        ' The full table is opened only so that AddNew can append a row. The fields not set here
        ' stay at their database defaults.
        Rec.Open(db, "Select * From CodiciIva", False, "", Nothing, False, False, Nothing, 30)
        Rec.AddNew()
        Rec.Field("cod").Value = cod
        Rec.Field("Descrizione").Value = "Cod.iva speciale DA VERIFICARE (importaz. fatt. xml)"
        Rec.Field("perc").Value = Perc
        Rec.Field("natura").Value = Natura
        Rec.Update()
        Rec.Dispose()
        MsgBox("Manca un codice iva adeguato. Creato codice iva " & cod & " aliquota " & Perc.ToString & " natura " & Natura _
                   & " (questo codice iva è automatico e bisogna verificarlo e completarne le impostazioni)", MsgBoxStyle.Exclamation)
        CC(StringaReport, "Creato codice iva " & cod & " aliquota " & Perc.ToString & " natura " & Natura _
                   & " (questo codice iva è automatico e bisogna verificarlo e completarne le impostazioni)")
        Return cod
    End Function

    ''' <summary>
    ''' Returns the first Ritenute code, ordered by cod, with the given rate, or an empty string
    ''' after warning when none exists. The TipoRiva argument shadows the form's value.
    ''' </summary>
    Private Function ImpostaCodiceRitenuta(ByVal AliquotaRitenuta As Decimal, ByVal TipoRiva As String, ByRef StringaReport As String, ByVal ImportazMassiva As Boolean) As String
        ImpostaCodiceRitenuta = ""
        Dim Rec As New Recordset
        Dim sql As String = ""
        ' For TipoRiva "03", only withholdings with an empty DescrPerFat qualify. Other register
        ' types require a non-empty DescrPerFat, so the same rate can map to different codes per
        ' register type.
        If TipoRiva = "03" Then
            sql = "Select * from Ritenute where " _
                     & Ge.Cw("Perc", "= ", AliquotaRitenuta) _
                     & " And " & Ge.Cw("DescrPerFat", "=", "") _
                     & " order by cod"
        Else
            sql = "Select * from Ritenute where " _
                     & Ge.Cw("Perc", "=", AliquotaRitenuta) _
                     & " And " & Ge.Cw("DescrPerFat", "<>", "") _
                     & " order by cod"
        End If

        Rec.Open(db, sql, False, "", Nothing, False, False, Nothing, 30)
        If Not Rec.NoMatch Then
            ImpostaCodiceRitenuta = Rec.Field("Cod").Value
        Else
            Dim msg As String = "E'necessario creare un codice ritenuta con percentuale = " & AliquotaRitenuta.ToString
            If Not ImportazMassiva Then
                MsgBox(msg, MsgBoxStyle.Information)
            Else
                CC(StringaReport, msg)
            End If
        End If
        Rec.Dispose()
    End Function

    ''' <summary>
    ''' Uses account "400.010" when EsisteConto finds it under "P". Otherwise it falls back to the
    ''' value returned by db.RicTabN for Anagrafiche with cfp "P" and warns that no default cost
    ''' account is set.
    ''' </summary>
    Private Function ImpostaContropartita(ByRef StringaReport As String, ByVal ImportazMassiva As Boolean) As String
        If EsisteConto("P", "400.010", db, Me, 0, 0, False) Then
            ImpostaContropartita = "400.010"
        Else
            ImpostaContropartita = db.RicTabN("Anagrafiche", "Cod", "cfp", "P")
            Dim msg As String = "non è impostato un conto di costo predefinito al quale attribuire gli importi delle fatture" + vbCrLf _
                   + "viene impostato il conto " + ImpostaContropartita + "(primo conto disponibile sul piano dei conti)" + vbCrLf _
                   + vbCrLf _
                   + "- si consiglia di inserire un conto predefinito nelle impostazioni dei registri iva -"
            If Not ImportazMassiva Then
                MsgBox(msg, MsgBoxStyle.Information)
            Else
                CC(StringaReport, msg)
            End If
        End If
    End Function
    ''' <summary>
    ''' NostroOggetto is late-bound, so at run time it must expose zMaxLength, zCaption and Value.
    ''' An overlong value is cut to zMaxLength characters: with a maximum of 10, a 12-character
    ''' value keeps its first 10.
    ''' </summary>
    Private Sub CaricaValoreDaXml(ByVal NostroOggetto As Object, ByVal ValoreDaFilexML As String)
        ' The test uses >=, so a value exactly at the limit also triggers the message, although
        ' Mid then leaves it unchanged.
        If ValoreDaFilexML.Length >= NostroOggetto.zMaxLength Then
            MsgBox("Il valore " + ValoreDaFilexML + " del campo " + NostroOggetto.zCaption + " è più lungo di " _
                   + NostroOggetto.zMaxLength.ToString + " di conseguenza viene troncato", MsgBoxStyle.Information)
            ValoreDaFilexML = Mid(ValoreDaFilexML, 1, NostroOggetto.zMaxLength)
        End If
        NostroOggetto.Value = ValoreDaFilexML
    End Sub

    Private Sub RiduciEspandiLicenza_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RiduciEspandiLicenza.Click
        ' Toggles the import-message panel between the expanded height of 318 and the collapsed
        ' height of 69. The button's glyph records which state is current.
        If RiduciEspandiLicenza.Text = "Ú" Then
            RiduciEspandiLicenza.Text = "Ù"
            PanelMsgImport.Height = 318
        Else
            RiduciEspandiLicenza.Text = "Ú"
            PanelMsgImport.Height = 69
        End If
    End Sub

    ''' <summary>
    ''' Batch-imports every .xml file in the folder picked in ImportazMassivaCorrisp. Each file goes
    ''' through ShowFileXml, the preliminary checks, ImportaCorrispXml and FunzConferma, and the
    ''' report is saved at the end. A simulated run is rolled back, and a definitive run is
    ''' committed as a whole.
    ''' </summary>
    Private Sub pImportazCorrisp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pImportazCorrisp.Click
        ' Resets the range of registration numbers created in this run. PrimaRegImportazMassiva
        ' takes the first confirmed Articolo and UltimaRegImportazMassiva the latest.
        PrimaRegImportazMassiva = 0
        UltimaRegImportazMassiva = 0
        Using ImportazMassivaCorrisp As New ImportazMassivaCorrisp
        ImportazMassivaCorrisp.ShowDialog()
        ' An empty folder value means the dialog was left without a choice. In that case nothing
        ' else runs.
        CartellaImportazMassiva.Text = ImportazMassivaCorrisp.Cartella.Value 'evento change
        If CartellaImportazMassiva.Text <> "" Then
            Simulata = ImportazMassivaCorrisp.OptSimulata.Checked
            Dim di As New System.IO.DirectoryInfo(CartellaImportazMassiva.Text)
            ' The "*.xml*" pattern also matches longer extensions that start with .xml. If nothing
            ' matches, the method exits before any database change.
            Dim aryFi As System.IO.FileInfo() = di.GetFiles("*.xml*")
            If aryFi.Length = 0 Then
                MsgBox("Nella cartella " & CartellaImportazMassiva.Text & " non esistono files .xml", MsgBoxStyle.Information)
                Exit Sub
            End If
            Start.Riduci_Click(Nothing, Nothing)
            '----------------------------------------------------------------
            Dim StringaReportCorrSempl As String = ""
            Dim SimulataString As String = ""
            If Not Simulata Then
                SimulataString = "DEFINITIVA"
            Else
                SimulataString = "SIMULATA"
            End If
            CC(StringaReportCorrSempl, "Importazione " & SimulataString & " fatture xml da " & CartellaImportazMassiva.Text & " (N. " & aryFi.Length.ToString() & " files .xml)")
            CC(StringaReportCorrSempl, "data " + Ge.DtToString(Now) + " registro iva " + RIvaX.Value)
            CC(StringaReportCorrSempl, vbCrLf & "-----------------------------------------------------------------")
            '-----------------------------------------------------------------------------
            OperazAutomInCorso = True
            Label1ImprotMassivaInCorso.Visible = True
            'Inizio pulizia dei residui di precedenti lavorazioni
            db.Execute("delete from moviva where Articolo=0", True)
            db.Execute("delete from movimenti where Articolo=0", True)
            db.Execute("delete from scadenze where Articolo=0", True)
            ' Every file is processed inside this single transaction. Any exception rolls back the
            ' whole batch, resets the in-progress flag and label, and is rethrown.
            db.TransactionBegin()
            Try
            For I As Integer = 0 To aryFi.Length - 1
                Label1ImprotMassivaInCorso.Text = "Elaborazione in corso. Attendere " & vbCrLf & " file " & aryFi(I).ToString()
                ' The hidden field receives the full path of the current file, which the later
                ' import steps read.
                NomeFileXmlOriginale.Text = CartellaImportazMassiva.Text + "\" + aryFi(I).ToString()
                'Imposto il campo nascosto con il Nome originale del file xml
                Dim DtRicezStringa As String = "data ricezione sconoscuta: invio/ricezione integrato non attivo"
                ' The received-date text replaces the default wording only when DtRic formats
                ' differently from Ge.Dt010180().
                If Ge.DtToString(DtRic.Value) <> Ge.Dt010180() Then
                    DtRicezStringa = "data ricezione " & Ge.DtToString(DtRic.Value)
                End If
                Dim FatEl As FatturaElettronica = Nothing
                Dim FileXmlAssStream(-1) As Byte
                Dim daConservare As Object = Nothing
                Dim Mymapiobjects As New MAPIobjects()
                Mymapiobjects = Nothing
                Dim ErrLettura As String = ""
                Dim UltimoFile As String = ""
                Dim Novita29Gen2015 As Boolean
                '------------------------------------------------------------------------
                FileXmlAssStream = FunzioniComuni.ShowFileXml(Me, NomeFileXmlOriginale.Text, DtRicezStringa, daConservare, False, "visualizzazione fattura da contabilizzare", Mymapiobjects, True) 'Nota: controfirma nemmeno attiva
                '------------------------------------------------------------------------
                'ora qua in base al valore di testo ritornato dal funzshowfilexml so se è andata bene oppure e stato restituito un errore
                If FileXmlAssStream.Length > 0 Then
                    FatEl = New FatturaElettronica(FileXmlAssStream)
                    If Not VerifichePreliminariImportazCorrispXml(FatEl, NomeFileXmlOriginale.Text, ErrLettura, True) Then
                        ErrLettura += vbCrLf & "NON IMPORTATA" & vbCrLf & "-----------------------------------------------------------------"
                    Else
                        ' The IvaPerCassa setting is read from the INI per file. A value such as
                        ' "1" gives True, while an empty or zero value gives False.
                        Novita29Gen2015 = If(Val(Ge.ReadINIfile(db, "Varie", "IvaPerCassa", "")) = 0, False, True)
                        If Not ImportaCorrispXml(FatEl, ImportazMassivaCorrisp.CodImportazione.Value, UltimoFile, "", _
                                                 UsoCodIvaPredefPerImportXml, UsoCodIvaPredefPerImportXmlRicevute, Now, _
                                                 True, Novita29Gen2015) Then
                            ' When the import step fails, the partly built registration is
                            ' deleted. The Articolo=0 rows are cleared again so the next file
                            ' starts clean, all inside the open transaction.
                            PElimina.PerformClick()
                            'Inizio pulizia dei residui di precedenti lavorazioni
                            db.Execute("delete from moviva where Articolo=0", True)
                            db.Execute("delete from movimenti where Articolo=0", True)
                            db.Execute("delete from scadenze where Articolo=0", True)
                            UltimoFile += vbCrLf & "NON IMPORTATA" & vbCrLf & "-----------------------------------------------------------------"
                        Else
                            ' The totals are formatted with group separators and two decimals
                            ' according to the current culture.
                            UltimoFile += vbCrLf & " imponibile " & Format(TotImponibile.Value, "###,###,##0.00") & " iva " & Format(TotIva.Value + TotIvaInd.Value, "###,###,##0.00") & " totale " & Format(TotFat.Value, "###,###,##0.00")
                            Dim MsgBoxOutput As String = ""
                            ' A registration that is not confirmed is reported as not imported and
                            ' removed through FunzElimina. A confirmed one records its Articolo in
                            ' the run's range.
                            If Not FunzConferma(MsgBoxOutput) Then
                                UltimoFile = UltimoFile + vbCrLf + "NON IMPORTATA" + vbCrLf + "IMPORTATA N.prot. " + NProt.Value.ToString + Est.Value.ToString + " N.doc." + NDoc.Value + vbCrLf + "-----------------------------------------------------------------"
                                FunzElimina()
                            Else
                            UltimoFile = UltimoFile + vbCrLf + "IMPORTATA N.prot. " + NProt.Value.ToString + Est.Value.ToString + " N.doc." + NDoc.Value + " n.reg." + Articolo.Value.ToString + vbCrLf + "-----------------------------------------------------------------"
                            If PrimaRegImportazMassiva = 0 Then PrimaRegImportazMassiva = Articolo.Value
                            UltimaRegImportazMassiva = Articolo.Value
                            End If
                        End If
                    End If
                ElseIf Not IsNothing(daConservare) Then
                    Dim lsobj As List(Of String) = DirectCast(daConservare, List(Of String))
                    Dim errori As String = String.Empty
                    For Each ls As String In lsobj
                        errori += ls & Environment.NewLine
                    Next
                    If errori.Length > 0 Then
                        ErrLettura += vbCrLf & "Si sono verificati questi errori nella lettura del file:" + vbCrLf + errori
                    End If
                End If
                CC(StringaReportCorrSempl, ErrLettura)
                CC(StringaReportCorrSempl, UltimoFile)
                ' The form is made visible again after each file. This follows Start.Riduci_Click,
                ' which is called before the loop.
                Me.Visible = True 'se no diventa verde il pannello e inguardabile per capricci dei programmatori
            Next I
            Catch
                db.TransactionRollback()
                OperazAutomInCorso = False
                Label1ImprotMassivaInCorso.Visible = False
                Throw
            End Try
            ' A simulated run rolls back every registration and clears the protocol and article
            ' fields. Only a definitive run commits and reports the range of registration numbers
            ' created.
            If Simulata Then
                db.TransactionRollback()
                'Annullo presunte variazioni 
                NprotEst.Value = ""
                ArticoloX.Value = 0
            Else
                db.TransactionCommit()
                CC(StringaReportCorrSempl, vbCrLf & "create registrazioni da n." + PrimaRegImportazMassiva.ToString() + " a n." + UltimaRegImportazMassiva.ToString())
            End If
            'ultima pulizia diresidui
            db.Execute("delete from moviva where Articolo=0", True)
            db.Execute("delete from movimenti where Articolo=0", True)
            db.Execute("delete from scadenze where Articolo=0", True)
            '----------------------------------------------------------------------------
            OperazAutomInCorso = False
            Label1ImprotMassivaInCorso.Visible = False
            '----------------------------------------------------------------------------
            CC(StringaReportCorrSempl, "=================================================================")
            ' The report is passed to SalvaReport under the "ImportazFatture" name, whether the
            ' run was simulated or definitive.
            SalvaReport(StringaReportCorrSempl, "ImportazFatture", True)
            '----------------------------------------------------------------------------
        End If
        End Using
    End Sub
End Class
