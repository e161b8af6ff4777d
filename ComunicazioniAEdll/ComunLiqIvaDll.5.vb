' Validates, prints, saves and restores data for a periodic VAT settlement communication hosted on
' a user control. Each of up to three settlement modules has its own controls on Panel1, Panel2 or
' Panel3, named with the prefix "L1", "L2" or "L3", and CampoModulo finds them by name. The print
' button runs the front-page check and the per-module checks first, unless CheckNoControlli is
' checked. Stampa then writes the front page and all three modules into one Mpu report. The save
' and load buttons store a fixed set of identity fields in per-user settings, keyed by control
' name.
Imports MpuRe2
Imports System.Windows.Forms
Imports BrariZa
Partial Public Class ComunLiqIvaDLL
    Inherits System.Windows.Forms.UserControl

#Region "Controlli dati maschera"
    ''' <summary>
    ''' Returns -1 when module Lx passes every check and 0 at the first failure, after Ge.MsgBlu has
    ''' shown a message on the field at fault. Checks run in a fixed order, so only the first error
    ''' is reported. The caller tests for -1.
    ''' </summary>
    Private Function ControlliDatiLiquidazioneX(ByVal Lx As String) As Integer
        ' Mid takes the second character of the prefix, so "L2" gives "Modulo 2" and a line break,
        ' which heads every message.
        Dim Prefisso As String = "Modulo " & Mid(Lx, 2, 1) & vbCrLf

        'Controlli dati liquidazione generici (senza leggere frames, senza leggere altri fields)

        'Controllo la presenza di un importo
        If CampoModulo(Lx, "Mese").Value = "" And CampoModulo(Lx, "Trimestre").Value = "" And AlmenoUnImporto(Lx) Then
            ' Reached only when both period fields are empty and AlmenoUnImporto finds some data,
            ' so a module left entirely blank passes this step.
            Ge.MsgBlu(CampoModulo(Lx, "Mese"), Prefisso & "deve essere compilato uno dei campi 'Mese' oppure 'Trimestre'", Me.ParentForm)
            Return 0
        End If

        ' Month and quarter are mutually exclusive: exactly one must be filled once the module
        ' holds data.
        If CampoModulo(Lx, "Mese").Value <> "" And CampoModulo(Lx, "Trimestre").Value <> "" Then
            Ge.MsgBlu(CampoModulo(Lx, "Mese"), Prefisso & "i campi 'Mese' oppure 'Trimestre' non possono essere entrambi compilati", Me.ParentForm)
            Return 0
        End If

        Dim Oggetto As iDatiText
        Oggetto = CampoModulo(Lx, "Mese")
        ' Values are compared as strings, so "01" or " 1" fall into Case Else and are rejected.
        Select Case Oggetto.Value
            Case "", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12"
                'OK
            Case Else
                Ge.MsgBlu(Oggetto, Prefisso & Oggetto.zCaption & " errato", Me.ParentForm)
                Return 0
        End Select
        Oggetto = CampoModulo(Lx, "Trimestre")
        Select Case Oggetto.Value
            ' Quarter accepts 1 to 5; quarter 5 switches the balance checks further down.
            Case "", "1", "2", "3", "4", "5"
                'OK
            Case Else
                Ge.MsgBlu(Oggetto, Prefisso & Oggetto.zCaption & " errato", Me.ParentForm)
                Return 0
        End Select

        Oggetto = CampoModulo(Lx, "EventiEccezionali")
        Select Case Oggetto.Value
            ' Only empty or a single digit from 1 to 9 is accepted.
            Case "", "1", "2", "3", "4", "5", "6", "7", "8", "9"
                'OK
            Case Else
                Ge.MsgBlu(Oggetto, Prefisso & Oggetto.zCaption & " errato", Me.ParentForm)
                Return 0
        End Select

        'Controllo Iva esigibile (credito o debito)

        Dim Iva As Decimal, Debito As Decimal
        ' A positive difference must equal IvaDovuta; zero or negative must equal IvaCredito with
        ' its sign flipped. Example: esigibile 1000 and detratta 1200 give -200, so IvaCredito
        ' must be 200. When the difference is 0, IvaCredito must be 0 and IvaDovuta is not
        ' compared.
        Iva = CampoModulo(Lx, "IvaEsigibile").Value - CampoModulo(Lx, "IvaDetratta").Value
        If Iva > 0 Then
            If CampoModulo(Lx, "IvaDovuta").Value <> Iva Then
                Ge.MsgBlu(CampoModulo(Lx, "IvaDovuta"), Prefisso & "IvaDovuta discordante da IvaEsigibile - IvaDetratta", Me.ParentForm)
                Return 0
            End If
        Else
            If CampoModulo(Lx, "IvaCredito").Value <> Iva * -1 Then
                Ge.MsgBlu(CampoModulo(Lx, "IvaCredito"), Prefisso & "IvaCredito discordante da IvaEsigibile - IvaDetratta", Me.ParentForm)
                Return 0
            End If
        End If

        'Controllo debito o credito
        Debito = CampoModulo(Lx, "IvaDovuta").Value - CampoModulo(Lx, "IvaCredito").Value + CampoModulo(Lx, "DebitoPrecedente").Value
        ' Debito is the running net balance: dovuta minus credito plus previous debt and interest,
        ' less tax credits, previous-period and previous-year credits, EU payments and the
        ' advance. Example: dovuta 500 and acconto 200, the rest zero, give 300.
        Debito = Debito + CampoModulo(Lx, "InteressiDovuti").Value - CampoModulo(Lx, "CreditiImposta").Value
        Debito = Debito - CampoModulo(Lx, "CreditoPeriodoPrecedente").Value - CampoModulo(Lx, "CreditoAnnoPrecedente").Value
        Debito = Debito - CampoModulo(Lx, "VersamentiAutoUE").Value - CampoModulo(Lx, "Acconto").Value

        'Controllo metoro con acconto o credito senza acconto
        Oggetto = CampoModulo(Lx, "Metodo")
        ' Metodo accepts empty or 1 to 4.
        Select Case Oggetto.Value
            Case "", "1", "2", "3", "4"
                'OK
            Case Else
                Ge.MsgBlu(Oggetto, Prefisso & Oggetto.zCaption & " errato", Me.ParentForm)
                Return 0
        End Select
        ' Acconto and Metodo must be both filled or both empty.
        If CampoModulo(Lx, "Acconto").Value <> 0 Then
            If CampoModulo(Lx, "Metodo").Value = "" Then
                Ge.MsgBlu(CampoModulo(Lx, "Metodo"), Prefisso & "Se viene inserito l'acconto bisogna inserire anche il 'metodo'", Me.ParentForm)
                Return 0
            End If
        Else
            If CampoModulo(Lx, "Metodo").Value <> "" Then
                Ge.MsgBlu(CampoModulo(Lx, "Metodo"), Prefisso & "Se viene inserito il metodo bisogna inserire anche l'acconto", Me.ParentForm)
                Return 0
            End If
        End If

        'Trimestre
        If CampoModulo(Lx, "Trimestre").Value <> "5" Then
            ' For any quarter but 5, including an empty quarter on a monthly module, a positive
            ' Debito must match ImportoDaVersare. Otherwise ImportoACredito must equal its
            ' negation: Debito -150 needs ImportoACredito 150. With Debito 0, ImportoACredito must
            ' be 0.
            If Debito > 0 Then
                If CampoModulo(Lx, "ImportoDaVersare").Value <> Debito Then
                    Ge.MsgBlu(CampoModulo(Lx, "ImportoDaVersare"), Prefisso & "ImportoDaVersare discordante da debiti - crediti", Me.ParentForm)
                    Return 0
                End If
            Else
                If CampoModulo(Lx, "ImportoACredito").Value <> Debito * -1 Then
                    Ge.MsgBlu(CampoModulo(Lx, "ImportoACredito"), Prefisso & "ImportoACredito discordante da debiti - crediti", Me.ParentForm)
                    Return 0
                End If
            End If
        Else
            ' With quarter 5, Debito is not compared and these four fields must all be zero.
            If CampoModulo(Lx, "CreditiImposta").Value <> 0 Then
                Ge.MsgBlu(CampoModulo(Lx, "CreditiImposta"), Prefisso & "Nel caso di trimestre=5 non bisogna compilare CreditiImposta", Me.ParentForm)
                Return 0
            End If
            If CampoModulo(Lx, "InteressiDovuti").Value <> 0 Then
                Ge.MsgBlu(CampoModulo(Lx, "InteressiDovuti"), Prefisso & "Nel caso di trimestre=5 non bisogna compilare InteressiDovuti", Me.ParentForm)
                Return 0
            End If
            If CampoModulo(Lx, "ImportoDaVersare").Value <> 0 Then
                Ge.MsgBlu(CampoModulo(Lx, "ImportoDaVersare"), Prefisso & "Nel caso di trimestre=5 non bisogna compilare ImportoDaVersare", Me.ParentForm)
                Return 0
            End If
            If CampoModulo(Lx, "ImportoACredito").Value <> 0 Then
                Ge.MsgBlu(CampoModulo(Lx, "ImportoACredito"), Prefisso & "Nel caso di trimestre=5 non bisogna compilare ImportoACredito", Me.ParentForm)
                Return 0
            End If
        End If

        ' Month 1 or quarter 1 must not carry a previous-period credit. Since month and quarter
        ' cannot both be set, at most one branch can match.
        If CampoModulo(Lx, "Mese").Value = "1" And CampoModulo(Lx, "CreditoPeriodoPrecedente").Value <> 0 Then
            Ge.MsgBlu(CampoModulo(Lx, "CreditoPeriodoPrecedente"), Prefisso & "E'stato compilato il 'credito periodo precedente' anzichè il 'credito anno precedente'", Me.ParentForm)
            Return 0
        ElseIf CampoModulo(Lx, "Trimestre").Value = "1" And CampoModulo(Lx, "CreditoPeriodoPrecedente").Value <> 0 Then
            Ge.MsgBlu(CampoModulo(Lx, "CreditoPeriodoPrecedente"), Prefisso & "E'stato compilato il 'credito periodo precedente' anzichè il 'credito anno precedente'", Me.ParentForm)
            Return 0
        End If

        Return -1

    End Function

    ''' <summary>
    ''' True if any listed field is non-empty or non-zero. Every field is read, with no early exit.
    ''' ControlliDatiLiquidazioneX uses it to decide whether a missing month or quarter is an error.
    ''' </summary>
    Private Function AlmenoUnImporto(ByVal Lx As String) As Boolean

        Dim mFunzione As Boolean = False

        ' Subfornitura holds a boolean, so it is compared with False rather than with a number or
        ' string.
        If CampoModulo(Lx, "Subfornitura").Value <> False Then mFunzione = True
        If CampoModulo(Lx, "EventiEccezionali").Value <> "" Then mFunzione = True
        If CampoModulo(Lx, "TotaleOperazioniAttive").Value <> 0 Then mFunzione = True
        If CampoModulo(Lx, "TotaleOperazioniPassive").Value <> 0 Then mFunzione = True
        If CampoModulo(Lx, "IvaEsigibile").Value <> 0 Then mFunzione = True
        If CampoModulo(Lx, "IvaDetratta").Value <> 0 Then mFunzione = True

        If CampoModulo(Lx, "IvaDovuta").Value <> 0 Then mFunzione = True
        If CampoModulo(Lx, "IvaCredito").Value <> 0 Then mFunzione = True
        If CampoModulo(Lx, "DebitoPrecedente").Value <> 0 Then mFunzione = True
        If CampoModulo(Lx, "CreditoPeriodoPrecedente").Value <> 0 Then mFunzione = True
        If CampoModulo(Lx, "CreditoAnnoPrecedente").Value <> 0 Then mFunzione = True
        If CampoModulo(Lx, "VersamentiAutoUE").Value <> 0 Then mFunzione = True

        If CampoModulo(Lx, "CreditiImposta").Value <> 0 Then mFunzione = True
        If CampoModulo(Lx, "InteressiDovuti").Value <> 0 Then mFunzione = True
        If CampoModulo(Lx, "Metodo").Value <> "" Then mFunzione = True
        If CampoModulo(Lx, "Acconto").Value <> 0 Then mFunzione = True
        If CampoModulo(Lx, "ImportoDaVersare").Value <> 0 Then mFunzione = True
        If CampoModulo(Lx, "ImportoACredito").Value <> 0 Then mFunzione = True

        Return mFunzione

    End Function

    ''' <summary>
    ''' Joins the prefix and field name, so "L2" and "Mese" look up "L2Mese" on Panel2. An Lx other
    ''' than L1–L3 leaves the function's return value at Nothing.
    ''' </summary>
    Private Function CampoModulo(ByVal Lx As String, ByVal NomeControllo As String) As iDatiText
        Select Case Lx
            Case "L1" : CampoModulo = Panel1.Controls(Lx & NomeControllo)
            Case "L2" : CampoModulo = Panel2.Controls(Lx & NomeControllo)
            Case "L3" : CampoModulo = Panel3.Controls(Lx & NomeControllo)
        End Select
    End Function
    ''' <summary>
    ''' Same prefix-and-panel lookup as CampoModulo, typed as RtCombo.
    ''' </summary>
    Private Function ComboModulo(ByVal Lx As String, ByVal NomeControllo As String) As RtCombo
        Select Case Lx
            Case "L1" : ComboModulo = Panel1.Controls(Lx & NomeControllo)
            Case "L2" : ComboModulo = Panel2.Controls(Lx & NomeControllo)
            Case "L3" : ComboModulo = Panel3.Controls(Lx & NomeControllo)
        End Select
    End Function
#End Region


#Region "Pulsanti salvataggio e caricamento dati iniziali"

    ''' <summary>
    ''' Stores ten front-page fields under "TalreDor" / "ComunLiqIva", keyed by each control's Name.
    ''' Renaming a control detaches it from its saved value, and pCaricaDati_Click must list the
    ''' same controls.
    ''' </summary>
    Private Sub pSalvaDati_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pSalvaDati.Click
        SalvaOggetto(CodiceFiscale)
        SalvaOggetto(PartitaIVA)
        SalvaOggetto(FirmaDichiarazione)
        SalvaOggetto(CFIntermediario)
        SalvaOggetto(ImpegnoPresentazione)
        SalvaOggetto(FirmaIntermediario)
        SalvaOggetto(CFDichiarante)
        SalvaOggetto(CodiceCaricaDichiarante)
        SalvaOggetto(CodiceFiscaleDichiarante)
        SalvaOggetto(CodiceCarica)
        MsgBox("Codice fiscale, partita iva, ecc.salvati", MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' SaveSetting writes to the per-user VB program settings area of the registry.
    ''' </summary>
    Private Sub SalvaOggetto(ByVal OggettoIdati As iDatiText)
        SaveSetting("TalreDor", "ComunLiqIva", OggettoIdati.Name, OggettoIdati.Value)
    End Sub

    ''' <summary>
    ''' Restores the same ten fields. The two signature flags default to "False" and the rest to
    ''' empty when nothing has been stored.
    ''' </summary>
    Private Sub pCaricaDati_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pCaricaDati.Click
        CaricaOggetto(CodiceFiscale, "")
        CaricaOggetto(PartitaIVA, "")
        CaricaOggetto(FirmaDichiarazione, "False")
        CaricaOggetto(CFIntermediario, "")
        CaricaOggetto(ImpegnoPresentazione, "")
        CaricaOggetto(FirmaIntermediario, "False")
        CaricaOggetto(CFDichiarante, "")
        CaricaOggetto(CodiceCaricaDichiarante, "")
        CaricaOggetto(CodiceFiscaleDichiarante, "")
        CaricaOggetto(CodiceCarica, "")
    End Sub

    Private Sub CaricaOggetto(ByVal OggettoIdati As iDatiText, ByVal DefaultValue As String)
        ' GetSetting returns DefaultValue when the key is absent, and the string goes straight
        ' into Value.
        OggettoIdati.Value = GetSetting("TalreDor", "ComunLiqIva", OggettoIdati.Name, DefaultValue)
    End Sub
#End Region

#Region "Stampa"

    ''' <summary>
    ''' Validation order is the front page, then each filled module from L1 to L3. The first failure
    ''' aborts printing. Moduli counts modules that passed, and zero means nothing worth printing.
    ''' With CheckNoControlli checked, printing goes ahead without any check.
    ''' </summary>
    Private Sub pStampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pStampa.Click
        Dim Moduli As Integer

        If Not CheckNoControlli.Checked Then
            'Controlli Dati
            'Dati Frontespizio 
            If ControlloDatiFrontespizio() = False Then Exit Sub


            'Controlli Dati Liquidazione
            If ModuloCompilato("L1") Then
                If ControlliDatiLiquidazioneX("L1") = -1 Then Moduli += 1 Else Exit Sub
            End If

            If ModuloCompilato("L2") Then
                If ControlliDatiLiquidazioneX("L2") = -1 Then Moduli += 1 Else Exit Sub
            End If

            If ModuloCompilato("L3") Then
                If ControlliDatiLiquidazioneX("L3") = -1 Then Moduli += 1 Else Exit Sub
            End If

            If Moduli = 0 Then
                MsgBox("Compilare almeno un modulo con una liquidazione periodica", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If

        ' An empty file name makes the front page state that the draft was not saved to file.
        Stampa("")
    End Sub

    ''' <summary>
    ''' Opens the StComunicazLiqIva layout and writes the front page, then the modules. The two
    ''' NuovaRiga calls are matched by two FineRiga calls before FineStampa closes the report.
    ''' </summary>
    Private Sub Stampa(ByVal NomeFileXML As String)

        Dim St As Mpu
        St = New Mpu
        St.Apri(Nothing, "StComunicazLiqIva", "base", False, 1, "StComunicazLiqIva", 1, False, False, False, True)
        St.NuovaRiga()
        St.NuovaRiga()

        ' The front page goes first. StampaModulo is then called for L1, L2 and L3 in turn, with
        ' no ModuloCompilato test.
        StampaFrontespizio(NomeFileXML, St)

        'Stampa dei Moduli di liquidazione (fino a 3)

        StampaModulo("L1", St)
        StampaModulo("L2", St)
        StampaModulo("L3", St)

        St.FineRiga()
        St.FineRiga()

        St.FineStampa(False)

    End Sub


    ''' <summary>
    ''' Each StCampo call sends a value under a field name of the report layout, so the names must
    ''' match the layout.
    ''' </summary>
    Private Sub StampaFrontespizio(ByVal NomeFileXML As String, ByVal St As Mpu)


        'Stampa dei Dati Frontespizio 

        St.StCampo("CodiceFiscale", CodiceFiscale.Value)
        St.StCampo("AnnoImposta", AnnoImposta.Value)
        St.StCampo("PartitaIVA", PartitaIVA.Value)
        St.StCampo("PIVAControllante", PIVAControllante.Value)
        St.StCampo("UltimoMese", UltimoMese.Value)
        St.StCampo("LiquidazioneGruppo", LiquidazioneGruppo.Value)
        St.StCampo("CFDichiarante", CFDichiarante.Value)
        St.StCampo("CodiceCaricaDichiarante", CodiceCaricaDichiarante.Value)
        St.StCampo("CodiceFiscaleDichiarante", CodiceFiscaleDichiarante.Value)
        St.StCampo("CodiceCarica", CodiceCarica.Value)
        St.StCampo("CodiceFiscaleSocieta", CodiceFiscaleSocieta.Value)
        St.StCampo("FirmaDichiarazione", FirmaDichiarazione.Value)
        ' Intermediary data prints only when its fiscal code is filled. Otherwise blanks and False
        ' are printed, so values left in the other intermediary controls never reach the report.
        If CFIntermediario.Value <> "" Then
            St.StCampo("CFIntermediario", CFIntermediario.Value)
            St.StCampo("ImpegnoPresentazione", ImpegnoPresentazione.Value)
            St.StCampo("DataImpegno", DataImpegno.Value)
            St.StCampo("FirmaIntermediario", FirmaIntermediario.Value)
        Else
            St.StCampo("CFIntermediario", "")
            St.StCampo("ImpegnoPresentazione", "")
            St.StCampo("DataImpegno", "")
            St.StCampo("FirmaIntermediario", False)
        End If

        St.StCampo("CodiceFiscaleDichiarante", CodiceFiscaleDichiarante.Value)
        St.StCampo("CodiceCarica", CodiceCarica.Value)
        St.StCampo("CodiceFornitura", CodiceFornitura.Value)
        St.StCampo("IdentificativoProdSoftware", IdentificativoProdSoftware.Value)
        ' A true FlagConferma prints the "communication with errors" caption; otherwise the field
        ' is blank.
        If FlagConferma.Value = True Then
            St.StCampo("FlagConferma", "Comunicazione con errori")
        Else
            St.StCampo("FlagConferma", "")
        End If

        ' Tells a report written after saving to file apart from an unsaved draft, which is what
        ' pStampa_Click produces by passing an empty name.
        If NomeFileXML <> "" Then
            St.StCampo("NomeFileXML", "Salvato su file :  " & NomeFileXML)
        Else
            St.StCampo("NomeFileXML", "Bozza NON salvata su file")
        End If

    End Sub

#End Region

End Class
