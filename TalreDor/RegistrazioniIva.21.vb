' Handlers and helpers for the VAT registration form. They cover building the electronic invoice
' XML for the selected document, and linking a received self-invoice XML to the reverse-charge
' fields. They also split partially non-deductible costs, keep the payment difference up to date,
' and store some checkbox settings. CreaFileXmlFatturaElettronica uses the record's stored state
' to decide whether the file may be regenerated, validates the XML against a schema before saving
' it, and marks the record as generated only after the file is written. Most of the other handlers
' open lookup windows or refresh dependent fields.
Imports TalreDor.Varie
Imports EngineXml
Imports Selnora
Imports System.IO.Compression
Imports Extensions


Partial Public Class RegistrazioniIva
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the full path of the XML file it writes, or an empty string on every path that stops
    ''' early: no record, no document type, a state that forbids regeneration, the user declining,
    ''' or validation errors. The recordset is disposed on each of those exits.
    ''' </summary>
    Private Function CreaFileXmlFatturaElettronica(Articolo As Long) As String
        Dim NomeFileConPercorso As String = ""
        Dim Rec As New MDBsql.Recordset
        Rec.Open(db, "Select * from articoli where " & Ge.Cw("Articolo", "=", Articolo))
        If Rec.NoMatch Then
            MsgBox("Selezionare una fattura nella casella 'n.protocollo' (articoli)")
            Rec.Dispose()
            Return NomeFileConPercorso
        End If

        ' Quadro holds the document type code (TD01, TD04, ...), which the XML needs.
        If Rec("Quadro").Value = "" Then
            MsgBox("Non è impostato il Tipo documento (TD01, TD04, ecc.) che è obbligatorio per la fattura elettronica", MsgBoxStyle.Information)
            Rec.Dispose()
            Return NomeFileConPercorso
        End If

        ' A non-empty result is the reason the current StatoXml blocks rebuilding the file.
        Dim VerificaStato As String = VerificaSeStatoConsenteModifica(Rec("StatoXml").Value, db)
        If VerificaStato <> "" Then
            MsgBox(VerificaStato & ":" & vbCrLf & "NON E'POSSIBILE GENERARE NUOVAMENTE IL FILE", MsgBoxStyle.Information)
            Rec.Dispose()
            Return NomeFileConPercorso
        End If

        Dim NomeFileElettronico As String = SettaProgressivoUnivoco(Articolo)

        Dim CartFatt As String = ""
        CartFatt = Ge.CartFattElettrAttive(DbDitta.DirDittaCorrente)
        If Ge.EsisteCartella(CartFatt) = False Then
            System.IO.Directory.CreateDirectory(CartFatt)
        End If

        ' The file name is built from the unique progressive and the document record.
        Dim NomeFileXML As String = SettaNomeFileXml(NomeFileElettronico, Nothing, Rec, db)

        If MsgBox("Si vuole creare il file fattura elettronica xml" & vbCrLf & "per il documento n. " + NprotEst.Value + " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then
            Rec.Dispose()
            Return NomeFileConPercorso
        End If


        ' This only warns; the existing file is overwritten later, and only if no errors are
        ' found.
        If Ge.EsisteFile(CartFatt + "\" + NomeFileXML) = True Then
            MsgBox("Il file:  " + NomeFileXML + vbLf + "Esiste già:" + vbLf + "viene sostituito con le eventuali variazioni", MsgBoxStyle.Information)
        End If


        Dim RiferimentoTemp As String = "", AutoFatt As String = "", ErrStruttXsd As String = "", ElencoErrori As String = ""

        ' Returns the document check errors as text. It also fills RiferimentoTemp with the
        ' generated XML, which is validated, saved and shown afterwards.
        AutoFatt = Legge_e_Crea_XML(ByteFattXmlNelDB, Nothing, Rec, RiferimentoTemp, 0, False, db)


        ' Validate returns error text, and an empty string counts as valid. The schema is read
        ' from the site path folder.
        Using MyXml As New oXML(RiferimentoTemp, mylogger.configuration.sitepath + "\SchemaSDI123.xsd")
            ErrStruttXsd = MyXml.Validate
        End Using


        ' A copy goes to the temp folder before the error check, so the last generated XML can be
        ' inspected even when it is rejected.
        If RiferimentoTemp <> "" Then IO.File.WriteAllText(System.IO.Path.GetTempPath + "\UltimoFileXml.xml", RiferimentoTemp)

        ' Both error sources are merged into one report, each under its own header and separator.
        If AutoFatt <> "" Or ErrStruttXsd <> "" Then
            ElencoErrori += "********AUTOFATTURA*********" + vbCrLf + vbCrLf

            If AutoFatt <> "" Then
                ElencoErrori = ElencoErrori + "CONTROLLI WINCOGE SUL DOCUMENTO " + Rec("NDoc").Value + vbCrLf + AutoFatt + vbCrLf
                ElencoErrori += vbCrLf + "-------------------------------------------------------------------"
            End If
            If ErrStruttXsd <> "" Then
                ElencoErrori = ElencoErrori + vbCrLf + "CONTROLLO FORMALE (xsd version=2.1.1) SECONDO SPECIFICHE AGENZIA ENTRATE SUL DOCUMENTO " + Rec("NDoc").Value + vbCrLf + ErrStruttXsd + vbCrLf
                ElencoErrori += vbCrLf + "-------------------------------------------------------------------"
            End If
        End If

        ' Any error blocks saving. The report is written to the Documents folder and opened only
        ' if the user answers Yes. Either way the function returns an empty path.
        If ElencoErrori <> "" Then
            If MsgBox("documento " + Rec("NDoc").Value + " contenente errori" + vbCrLf + "Si vuole aprire il report con gli errori", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question,
                      "Controllo formale fattura elettronica (ver. 2.0)") = MsgBoxResult.Yes Then
                Dim NomeFileErrori As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) + "\ControlloFatturaElettronica.txt"
                IO.File.WriteAllText(NomeFileErrori, ElencoErrori)
                GeneralCls.GeneralCls.Execute(NomeFileErrori)
            End If
            Rec.Dispose()
            Return NomeFileConPercorso

        End If
        ' The file name and StatoXml "0000" are saved only after the file is written. This lets
        ' the state check at the top decide about the next regeneration.
        NomeFileConPercorso = CartFatt + "\" + NomeFileXML

        IO.File.WriteAllText(NomeFileConPercorso, RiferimentoTemp)
        Rec("NomeFileXml").Value = NomeFileXML
        Rec("StatoXml").Value = "0000"
        Rec.Update()


        Dim erroriValidazione As String = ""
        If ElencoErrori = "" Then erroriValidazione += vbCrLf + vbCrLf + "WinCoge ha eseguito Il controllo formale (xsd version=2.1.1) secondo specifiche dell'Agenzia Entrate e non sembra risultino errori"

        MsgBox("Il file :" + vbCrLf + NomeFileXML + vbCrLf + "è stato creato nella cartella :" + vbCrLf + CartFatt + erroriValidazione, MsgBoxStyle.Information)

        '******************************************************
        'FORMATTAZIONE HTML DELLA FATTURA
        '******************************************************
        Dim NomeDitta As String = Rec("CFP").Value + " " + Rec("conto").Value
        ' The print layout is read from the DatiDitta/StampaFE setting.
        Dim TipoDitta As Database.Database_INIFILE = Database.Database_INIFILE.readValue("DatiDitta", "StampaFE", Nothing)
        Dim OutputType As XmlEnums.FormatoStampa = XmlEnums.FormatoStampa.Html
        OutputType = XmlEnums.FormatoStampa.Stampa
        Dim outlook As New MAPIobjects
        ' Val of a missing or empty setting gives 0, so OpenSSL defaults to False.
        Dim OpenSSL As Boolean = Val(Ge.ReadINIfile(db, "Varie", "OpenSSL", "")) <> 0
        ' Shows the newly written invoice, passing the company label built from CFP and conto.
        FrontendXml.FrontEnd.ShowInvoice(Me, TipoDitta, NomeFileConPercorso, OutputType, MdiParent, OpenSSL, True, NomeDitta, "", outlook)
        Rec.Dispose()
        CreaFileXmlFatturaElettronica = NomeFileConPercorso
    End Function
    ''' <summary>
    ''' The three-dot buttons open the matching lookup window, starting from the code currently
    ''' typed in the field.
    ''' </summary>
    Private Sub CausaleArt_zTrePtPremuto() Handles CausaleArt.zTrePtPremuto
        ApreCausaliArt(CausaleArt.Value, MdiParent)
    End Sub
    Private Sub CodIva_zTrePtPremuto() Handles CodIva.zTrePtPremuto
        Aprecodiciiva(CodIva.Value, MdiParent)
    End Sub

    Private Sub CausaleRevChargeAutofattura_zTrePtPremuto() Handles CausaleRevChargeAutofattura.zTrePtPremuto
        ApreCausaliArt(CausaleRevChargeAutofattura.Value, MdiParent)
    End Sub
    Private Sub CausaleArtRevCharge_zTrePtPremuto() Handles CausaleArtRevCharge.zTrePtPremuto
        ApreCausaliArt(CausaleArtRevCharge.Value, MdiParent)
    End Sub

    ''' <summary>
    ''' The binocular buttons start the account search for that field. Three-dot buttons on account
    ''' fields open the "P" register.
    ''' </summary>
    Private Sub ContoPagamento_zBinocolo() Handles ContoPagamento.zBinocolo
        ContoZbinocolo(ContoPagamento, True)
    End Sub
    Private Sub ContoPagamento_zTrePtPremuto() Handles ContoPagamento.zTrePtPremuto
        ApreAnagrafiche("P", ContoPagamento.Value, MdiParent)
    End Sub
    Private Sub CausalePagamento_zTrePtPremuto() Handles CausalePagamento.zTrePtPremuto
        ApreCausaliArt(CausalePagamento.Value, MdiParent)
    End Sub
    Private Sub CausaleGiroCorrisp_zTrePtPremuto() Handles CausaleGiroCorrisp.zTrePtPremuto
        ApreCausaliArt(CausaleGiroCorrisp.Value, MdiParent)
    End Sub
    Private Sub Conto1GiroCorrisp_zBinocolo() Handles Conto1GiroCorrisp.zBinocolo
        ContoZbinocolo(Conto1GiroCorrisp, True)
    End Sub
    Private Sub Conto1GiroCorrisp_zTrePtPremuto() Handles Conto1GiroCorrisp.zTrePtPremuto
        ApreAnagrafiche("P", Conto1GiroCorrisp.Value, MdiParent)
    End Sub
    Private Sub Conto2GiroCorrisp_zBinocolo() Handles Conto2GiroCorrisp.zBinocolo
        ContoZbinocolo(Conto2GiroCorrisp, True)
    End Sub
    Private Sub Conto2GiroCorrisp_zTrePtPremuto() Handles Conto2GiroCorrisp.zTrePtPremuto
        ApreAnagrafiche("P", Conto2GiroCorrisp.Value, MdiParent)
    End Sub


    ''' <summary>
    ''' After renumbering the protocol range, the protocol list source is rebuilt so it shows the
    ''' new numbers.
    ''' </summary>
    Private Sub PConfermaRiprot_Click(sender As Object, e As EventArgs) Handles PConfermaRiprot.Click
        Cursor = Cursors.WaitCursor
        Riprotocollo(RiprotDaNProt.Value, RiprotAaNProt.Value, RIvaX.Value, AnnoX.Value, db)
        Cursor = Cursors.Default
        SettaRecordSourceNProtX()
    End Sub

    ''' <summary>
    ''' Applies the chosen advance to the totals, then recomputes the remaining difference.
    ''' </summary>
    Private Sub GrigliaAnticipi_Trovato(ID As Long) Handles GrigliaAnticipi.Trovato
        GrigliaAnticipiTrovato(ID, TotDaPagare.Value, TotAnticipi.Value, GrigliaAnticipi, db)
        CalcoloDifferenzaPagamento()
    End Sub
    Private Sub ContoRitR1A_zBinocolo() Handles ContoRitR1A.zBinocolo
        ContoZbinocolo(ContoRitR1A, True)
    End Sub
    Private Sub ContoRitR1B_zBinocolo() Handles ContoRitR1B.zBinocolo
        ContoZbinocolo(ContoRitR1B, True)
    End Sub
    Private Sub RegistrazioniIva_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        PNuovo.Focus()

    End Sub
    ''' <summary>
    ''' Leaving the checkbox only toggles the control-total field; the zChange handler also saves
    ''' the setting.
    ''' </summary>
    Private Sub ObbligoTotFatDiControllo_zLeave(Valore As Object, ValorePrec As Object) Handles ObbligoTotFatDiControllo.zLeave
        If ObbligoTotFatDiControllo.Value = True Then
            TotDiControllo.Enabled = True
        Else
            TotDiControllo.Enabled = False

        End If
    End Sub
    ''' <summary>
    ''' Unchecking is refused while the second or third row holds an account or an amount. Setting
    ''' Checked back to True raises this event again, which keeps the panel enabled.
    ''' </summary>
    Private Sub CkAltreContropartite_CheckedChanged(sender As Object, e As EventArgs) Handles CkAltreContropartite.CheckedChanged
        If CkAltreContropartite.Checked = True Then
            PanelControp2e3.Enabled = True
        Else
            If ContoR2.Value <> "" Or ContoR3.Value <> "" Or ImportoR2.Value <> 0 Or ImportoR3.Value <> 0 Then
                CkAltreContropartite.Checked = True
            Else
                PanelControp2e3.Enabled = False
            End If
        End If
    End Sub
    Private Sub PCostoDed_Click(sender As Object, e As EventArgs) Handles PCostoDed.Click

        ' Needs a taxable amount plus non-deductible VAT other than zero to split.
        If Imponibile.Value + IvaInd.Value <> 0 Then

            If ContoR1.Value = "" Then
                MsgBlu(ContoR1, "E'necessario inserire una contropartita", Me, 0, 0)
                Exit Sub
            End If
            Dim ContoPerImporto As String = ""
            ' The account's own cost-non-deductible account comes first; the VAT code's account is
            ' the fallback.
            ContoPerImporto = db.RicTabN("anagrafiche", "ContoCostiNonDed", "cfp", cfpR1.Value, "cod", ContoR1.Value)
            If ContoPerImporto = "" Then
                ContoPerImporto = db.RicTabN("codiciiva", "ContoCostiNonDed", "cod", CodIva.Value)
            End If

            Dim DaRendereIndeducibile As Integer = 0
            ' This holds 100 minus the non-deductible percentage. The VAT code is tried only when
            ' the account gives 100, meaning the account has no percentage set.
            DaRendereIndeducibile = 100 - db.RicTabN("anagrafiche", "PercCostoNonDed", "cfp", cfpR1.Value, "cod", ContoR1.Value) 'Calcola il costo  parzialmente non deducibile'
            If DaRendereIndeducibile = 100 Then DaRendereIndeducibile = 100 - db.RicTabN("codiciiva", "PercCostoNonDed", "cod", CodIva.Value)
            ' This only warns and the split still runs. With 100 the share is 0%, and ContoR2 may
            ' stay empty, which the check below reports.
            If ContoPerImporto = "" Or DaRendereIndeducibile = 100 Then MsgBox("E'necessario inserire in anagrafica del conto " + ContoR1.Value + " la percentuale di indeducibilità ed un conto riservato ai costi indeducibili", MsgBoxStyle.Information, "Calcolo costo parzialmente non deducibile")

            Dim Appo As Decimal = 0
            Appo = Imponibile.Value + IvaInd.Value

            CkAltreContropartite.Checked = True
            ContoR2.Value = ContoPerImporto
            ImportoR1.Value = Appo
            ' Rounds half up to cents. Example: 1000 + 220 = 1220 at 20% non-deductible gives 244
            ' + 0.005 = 244.005, Int(24400.5)/100 = 244.00, leaving ImportoR1 = 976.00.
            ImportoR2.Value = (ImportoR1.Value * (100 - DaRendereIndeducibile) / 100) + 0.005
            ImportoR2.Value = Int(ImportoR2.Value * 100) / 100
            ImportoR1.Value -= ImportoR2.Value
            ' The message is suppressed while an automatic operation is running.
            If OperazAutomInCorso = False Then MsgBox((100 - DaRendereIndeducibile).ToString + " % costo indeducibile  girato al conto " + ContoR2.Value, MsgBoxStyle.Information, "Calcolo costo parzialmente non deducibile")
            If ImportoR2.Value <> 0 And ContoR2.Value = "" Then
                MsgBlu(ContoR2, "inserire contropartita 'costi non deducibili'", Me, 0, 0)
                ContoR2.Focus()
            End If
        Else
            MsgBlu(Imponibile, "prima di selezionare 'costo non deducibile' bisogna inserire imponibile e premere 'calcola iva' oppure totale lordo e 'scorpora'", Me, 0, 0)
        End If
    End Sub

    ''' <summary>
    ''' After the accrual dialog, an amount in row two with no account needs an account. TipoRiva
    ''' "03" asks for prepaid expenses, any other type for deferred income.
    ''' </summary>
    Private Sub PRisconti_Click(sender As Object, e As EventArgs) Handles PRisconti.Click

        FrmRisconti_RegistrazioniIva.ShowDialog()
        If ImportoR2.Value <> 0 And ContoR2.Value = "" Then
            If TipoRiva = "03" Then
                MsgBlu(ContoR2, "inserire contropartita 'risconti attivi'", Me, 0, 0)
                ContoR2.Focus()
            Else
                MsgBlu(ContoR2, "inserire contropartita 'risconti passivi'", Me, 0, 0)
                ContoR2.Focus()

            End If
        End If

    End Sub

    ''' <summary>
    ''' The checkbox is saved as a number in the RegistrazioniIva settings section.
    ''' </summary>
    Private Sub NonSegnaloSeMancaTipoTrasmDatFatt_zChange(Valore As Object, ValorePrec As Object) Handles NonSegnaloSeMancaTipoTrasmDatFatt.zChange
        Ge.WriteINIfile(db, "RegistrazioniIva", "NonSegnaloSeMancaTipoTrasmDatFatt", Val(NonSegnaloSeMancaTipoTrasmDatFatt.Value))
    End Sub
    Private Sub ImpostoAutomaticamenteTipoTrasmDatFatt_zChange(Valore As Object, ValorePrec As Object) Handles ImpostoAutomaticamenteTipoTrasmDatFatt.zChange
        Ge.WriteINIfile(db, "RegistrazioniIva", "ImpostoAutomaticamenteTipoTrasmDatFatt", Val(ImpostoAutomaticamenteTipoTrasmDatFatt.Value))
    End Sub
    ''' <summary>
    ''' attiva o disattiva obbligo inserimento totole fattura (FE)
    ''' </summary>
    ''' <param name="Valore"></param>
    ''' <param name="ValorePrec"></param>
    Private Sub ObbligoTotFatDiControllo_zChange(Valore As Object, ValorePrec As Object) Handles ObbligoTotFatDiControllo.zChange
        ' Saves the setting first, then enables the control-total field only while the obligation
        ' is on.
        Ge.WriteINIfile(db, "RegistrazioniIva", "ObbligoTotFatDiControllo", Val(ObbligoTotFatDiControllo.Value))

        If ObbligoTotFatDiControllo.Value = True Then
            TotDiControllo.Enabled = True
        Else
            TotDiControllo.Enabled = False

        End If
    End Sub
    ''' <summary>
    ''' Opens the pricing web page in the default browser.
    ''' </summary>
    Private Sub LabelMultiLineInfoFatXml_McClick()
        GeneralCls.GeneralCls.VisitaUrl("https://www.gestionale-contabile.example/Prezzi")
    End Sub
    ''' <summary>
    ''' Amount still unassigned: the total due minus advances, contextual payment and due dates. For
    ''' a credit note (NotaVar "1") the total is negated first, so 100 due with -100 paid gives 0
    ''' and turns green.
    ''' </summary>
    Private Sub CalcoloDifferenzaPagamento()
        Dim Diff As Decimal = TotDaPagare.Value
        If NotaVar.Value = "1" Then
            Diff = Diff * -1
        End If
        Differenza.Value = Diff - (TotAnticipi.Value + TotPagamentoContestuale.Value + TotScad.Value)
        If Differenza.Value = 0 Then
            Differenza.ForeColor = Color.Green
        Else
            Differenza.ForeColor = Color.Red
        End If
    End Sub

    ''' <summary>
    ''' The contextual payment total mirrors the entered payment, and the difference is recomputed.
    ''' </summary>
    Private Sub ImpPagamento_zChange(Valore As Object, ValorePrec As Object) Handles ImpPagamento.zChange
        TotPagamentoContestuale.Value = ImpPagamento.Value
        CalcoloDifferenzaPagamento()
    End Sub

    Private Sub Frame3_Load(sender As Object, e As EventArgs) Handles Frame3.Load

    End Sub

    Private Sub TabControl1_Load(sender As Object, e As EventArgs) Handles TabControl1.Load

    End Sub

    Private Sub NprotRevChargeAutofattura_zLeave(Valore As Object, ValorePrec As Object) Handles NprotRevChargeAutofattura.zLeave

    End Sub



    Private Sub TabControlInserimentoDati_Load(sender As Object, e As EventArgs) Handles TabControlInserimentoDati.Load

    End Sub

    Private Sub pCollegaTD16_Click(sender As Object, e As EventArgs) Handles pCollegaTD16.Click
        ' OrElse asks for confirmation only when some self-invoice data is already present. With
        ' all fields empty (date at its default), it goes straight on.
        If Not (NDocRevChargeAutofattura.Value <> "" Or
            DtDocRevChargeAutofattura.Value <> Ge.Dt010180() Or
            QuadroRevChargeAutofattura.Value <> "" Or
            NomeFileXmlRevChargeAutofattura.Value <> "") OrElse
                MsgBox("Attenzione: dati autofattura già presenti." + vbCrLf + "Sei sicuro di collegare una altra autofattura?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
            Dim fatt As FatturaElettronica = Nothing
            ' Lets the user pick or receive the XML and fills fatt. If fatt comes back Nothing, no
            ' field is changed.
            SfogliaOppureInvioRicezione(NomeFileXmlOriginaleRevChargeAutofattura.Text, fatt)
            If fatt IsNot Nothing Then
                Select Case fatt.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.TipoDocumento
                    ' These types are accepted and fall through with no action. Any other type
                    ' stops the link.
                    Case "TD16", "TD17", "TD18", "TD19", "TD20", "TD21", "TD28", "TD29"
                    Case Else
                        MsgBox("Si tratta di " & fatt.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.TipoDocumento & " Non è autofattura o fattura integrazione Italia (TD16 e TD21)", MsgBoxStyle.Exclamation)
                        fatt = Nothing
                        Exit Sub
                End Select
                ' Country code plus VAT code of the seller named in the XML.
                Dim IdDitta As String = fatt.fatturaElettronicaHeader.cedentePrestatore.datiAnagrafici.IdFiscaleIva.IdPaese + fatt.fatturaElettronicaHeader.cedentePrestatore.datiAnagrafici.IdFiscaleIva.IdCodice

                ' Builds the same key from the supplier ledger record. A mismatch only warns, and
                ' the link still goes ahead.
                Dim IdDittaWincoge As Object = db.RicTabN("anagrafiche", "idpaese", "cod", ContoInte.Value, "cfp", CFPInte.Value) + db.RicTabN("anagrafiche", "piva", "cod", ContoInte.Value, "cfp", CFPInte.Value)
                If IdDitta <> IdDittaWincoge Then
                    MsgBox("La partita iva " + vbCrLf + IdDitta + " indicata sull'autofattura non corrisponde a " + vbCrLf + IdDittaWincoge + " in anagrafica fornitore")
                End If

                ' Only the file name is stored, not the path it was chosen from.
                NomeFileXmlRevChargeAutofattura.Value = IO.Path.GetFileName(NomeFileXmlOriginaleRevChargeAutofattura.Text)
                NDocRevChargeAutofattura.Value = fatt.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.Numero
                DtDocRevChargeAutofattura.Value = fatt.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.Data
                QuadroRevChargeAutofattura.Value = fatt.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.TipoDocumento
            End If
        End If

    End Sub


    Private Sub Label14_Click(sender As Object, e As EventArgs)

    End Sub

End Class
