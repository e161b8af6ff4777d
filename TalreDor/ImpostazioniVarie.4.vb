' Loads per-company settings from the INIfile table into this form, shows the fiscal flags of the
' chosen year, and settles the invoice print format. InitModificaImpostazioniDitta opens one
' recordset sorted by section and name. It selects the default year in AnnoX, then passes that
' same recordset to every Ge.ReadINIfileNew call before disposing it. AnnoX_Trovato reads the ANNI
' row for AnnoX.Value into the year controls and keeps the loaded cash-regime flag in
' RegimeDiCassaPrec. ValutaScelteHtmlPdf runs after the stored StampaFE choice is applied,
' corrects it and writes it back.
Imports MdbSQL
Imports EngineXml
Imports Database

Partial Public Class ImpostazioniVarie
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every setting read below goes through the single tblRegIni recordset, so it has to stay open
    ''' until the last ReadINIfileNew call and is disposed only at the end of the method.
    ''' </summary>
    Private Sub InitModificaImpostazioniDitta()
        Dim tblRegIni As Recordset = New Recordset
        tblRegIni.Open(db, "SELECT * FROM INIfile ORDER BY sezione, nome")
        ' Takes the year whose predef field equals -1, the VB value of True, as the year first
        ' shown in AnnoX.
        AnnoX.Value = db.RicTabN("anni", "anno", {"predef", -1})     ' Uso l'anno predefinito

        ' leggo i dati dal file INI
        DatiDitta.Value = Ge.ReadINIfileNew(tblRegIni, "DatiDitta", "DatiDitta")
        Piva.Value = Ge.ReadINIfileNew(tblRegIni, "DatiDitta", "piva")
        CodFisc.Value = Ge.ReadINIfileNew(tblRegIni, "DatiDitta", "codfisc")
        ' Numeric and flag settings pass through Val, so a missing or empty value becomes 0 and a
        ' value such as "1abc" becomes 1, because Val stops at the first character that cannot
        ' belong to a number.
        ClPr.Value = Val(Ge.ReadINIfileNew(tblRegIni, "Varie", "ClPr"))
        Contenitori.Value = Val(Ge.ReadINIfileNew(tblRegIni, "Varie", "Contenitori"))
        CkNoDescrScad.Value = Val(Ge.ReadINIfileNew(tblRegIni, "RegistrazioniPagamento", "CkNoDescrScad"))
        DtConsPrevInColonna.Value = Val(Ge.ReadINIfileNew(tblRegIni, "Varie", "DtConsPrevInColonna"))
        NoSegnalazDatiTrasp.Value = Val(Ge.ReadINIfileNew(tblRegIni, "ScaricoDocumenti", "NoSegnalazDatiTrasp"))

        IvaPerCassa.Value = Val(Ge.ReadINIfileNew(tblRegIni, "Varie", "IvaPerCassa"))
        Magazzini.Value = Val(Ge.ReadINIfileNew(tblRegIni, "Varie", "Magazzini"))
        NonSegnaloSeRigaHaScaricatoOrdine.Value = Val(Ge.ReadINIfileNew(tblRegIni, "RegFatture", "NonSegnaloSeRigaHaScaricatoOrdine"))
        CodNuoviSoggettiUgualeRifAmm.Value = Val(Ge.ReadINIfileNew(tblRegIni, "ImportFattXml", "CodNuoviSoggettiUgualeRifAmm"))
        ImportMassivaDefinitiva.Value = Val(Ge.ReadINIfileNew(tblRegIni, "ImportFattXml", "ImportMassivaDefinitiva"))

        UsoCodIvaPredefPerImportXml.Value = Val(Ge.ReadINIfileNew(tblRegIni, "ImportFattXml", "UsoCodIvaPredefPerImportXml"))
        UsoCodIvaPredefPerImportXmlRicevute.Value = Val(Ge.ReadINIfileNew(tblRegIni, "ImportFattXml", "UsoCodIvaPredefPerImportXmlRicevute"))
        NoAggiornoAutoApprFattXmlEmesse.Value = Val(Ge.ReadINIfileNew(tblRegIni, "ImportFattXml", "NoAggiornoAutoApprFattXmlEmesse"))

        VisualizzoPanelUmx.Value = Val(Ge.ReadINIfileNew(tblRegIni, "RegFatture", "VisualizzoPanelUmx"))

        ' Both storage flags are shown read-only. When a flag is already set, its matching
        ' pAggiorna button is disabled as well, so that button stays usable only while the flag is
        ' off.
        ByteFattXmlNelDB.Enabled = False
        ByteFattXmlNelDB.Value = Val(Ge.ReadINIfileNew(tblRegIni, "Varie", "ByteFattXmlNelDB"))
        If ByteFattXmlNelDB.Value = True Then
            pAggiornaByteFattXml.Enabled = False
        End If
        ByteFilesImmaginiNelDb.Enabled = False
        ByteFilesImmaginiNelDb.Value = Val(Ge.ReadINIfileNew(tblRegIni, "Varie", "ByteFilesImmaginiNelDb"))
        If ByteFilesImmaginiNelDb.Value = True Then
            pAggiornaByteImmagini.Enabled = False
        End If

        PaRagSoc.Value = Ge.ReadINIfileNew(tblRegIni, "DatiDitta", "PaRagSoc")
        PaIndirizzo.Value = Ge.ReadINIfileNew(tblRegIni, "DatiDitta", "PaIndirizzo")
        PaCap.Value = Ge.ReadINIfileNew(tblRegIni, "DatiDitta", "PaCap")
        PaLocalita.Value = Ge.ReadINIfileNew(tblRegIni, "DatiDitta", "PaLocalita")
        PaProv.Value = Ge.ReadINIfileNew(tblRegIni, "DatiDitta", "PaProv")
        PaNazioneCed.Value = Ge.ReadINIfileNew(tblRegIni, "DatiDitta", "PaNazioneCed")

        IscrizRea.Value = Ge.ReadINIfileNew(tblRegIni, "DatiDitta", "IscrizRea")
        RegimeFiscale.Value = Ge.ReadINIfileNew(tblRegIni, "DatiDitta", "RegimeFiscale")
        ' Val reads only a period as the decimal point and stops at the first other character, so
        ' a stored "10.000,50" becomes 10 here.
        CapitaleSociale.Value = Val(Ge.ReadINIfileNew(tblRegIni, "DatiDitta", "CapitaleSociale"))
        SocioUnico.Value = Ge.ReadINIfileNew(tblRegIni, "DatiDitta", "SocioUnico")
        DittaInLiquidazione.Value = Val(Ge.ReadINIfileNew(tblRegIni, "DatiDitta", "DittaInLiquidazione"))

        CodFiscDatiTrasm.Value = Ge.ReadINIfileNew(tblRegIni, "DatiDitta", "CodFiscDatiTrasm")
        DenominazioneTerzo.Value = Ge.ReadINIfileNew(tblRegIni, "DatiDitta", "DenominazioneTerzo")
        PivaTerzo.Value = Ge.ReadINIfileNew(tblRegIni, "DatiDitta", "PivaTerzo")
        CodFiscTerzo.Value = Ge.ReadINIfileNew(tblRegIni, "DatiDitta", "CodFiscTerzo")

        SoggettoEmittente.Value = Ge.ReadINIfileNew(tblRegIni, "DatiDitta", "SoggettoEmittente")
        SpostaCartContabilizzate.Value = Val(Ge.ReadINIfileNew(tblRegIni, "DatiDitta", "SpostaCartContabilizzate"))
        NonDataRegAuto.Value = Val(Ge.ReadINIfileNew(tblRegIni, "DatiDitta", "NonDataRegAuto"))

        VisualizzoSdi.Value = Val(Ge.ReadINIfileNew(tblRegIni, "RegFatture", "VisualizzoSdi"))
        OpenSSL.Value = Val(Ge.ReadINIfileNew(tblRegIni, "Varie", "OpenSSL"))
        Partner.Value = Val(Ge.ReadINIfileNew(tblRegIni, "DatiDitta", "Partner"))
        ClientID.Value = Ge.ReadINIfileNew(tblRegIni, "DatiDitta", "ClientID")
        Username.Value = Ge.ReadINIfileNew(tblRegIni, "DatiDitta", "Username")
        ' The two password settings are assigned to Text, while the other fields use Value.
        Password.Text = Ge.ReadINIfileNew(tblRegIni, "DatiDitta", "Password")

        SftpUserName.Value = Ge.ReadINIfileNew(tblRegIni, "DatiDitta", "SftpUserName")
        SftpPassword.Text = Ge.ReadINIfileNew(tblRegIni, "DatiDitta", "SftpPassword")
        SftpIP.Value = Ge.ReadINIfileNew(tblRegIni, "DatiDitta", "SftpIP")

        NomenclaturaAe.Value = Val(Ge.ReadINIfileNew(tblRegIni, "RegFatture", "NomenclaturaAe"))
        NoNumDataNelNomeFile.Value = Val(Ge.ReadINIfileNew(tblRegIni, "RegFatture", "NoNumDataNelNomeFile"))
        XmlMinuscolo.Value = Val(Ge.ReadINIfileNew(tblRegIni, "RegFatture", "XmlMinuscolo"))
        EscludoRIgheDescrittive.Value = Val(Ge.ReadINIfileNew(tblRegIni, "RegFatture", "EscludoRIgheDescrittive"))
        NoDatiDdtSeTd01.Value = Val(Ge.ReadINIfileNew(tblRegIni, "RegFatture", "NoDatiDdtSeTd01"))
        No1310.Value = Val(Ge.ReadINIfileNew(tblRegIni, "RegFatture", "No1310"))
        VisXmlFuori.Value = Val(Ge.ReadINIfileNew(tblRegIni, "RegFatture", "VisXmlFuori"))
        NoRefreshFattureInviateAutomatico.Value = Val(Ge.ReadINIfileNew(tblRegIni, "RegFatture", "NoRefreshFattureInviateAutomatico"))

        Demo.Value = Val(Ge.ReadINIfileNew(tblRegIni, "DatiDitta", "Demo"))
        EmailMittente.Value = Ge.ReadINIfileNew(tblRegIni, "DatiDitta", "EmailMittente")
        TelMittente.Value = Ge.ReadINIfileNew(tblRegIni, "DatiDitta", "TelMittente")
        CodiceTipoPredef.Value = Ge.ReadINIfileNew(tblRegIni, "DatiDitta", "CodiceTipoPredef")

        ' A stored "1" checks the HTML option and "2" checks PDF. Any other value, including an
        ' empty one, leaves both options as they are, and ValutaScelteHtmlPdf then picks the
        ' default.
        Dim A As String = Ge.ReadINIfileNew(tblRegIni, "DatiDitta", "StampaFE")
        If A <> "" Then
            If A = "1" Then
                optFattHtml.Checked = True
            End If
            If A = "2" Then
                optFattPdf.Checked = True
            End If
        End If

        ' Must run after the StampaFE options are set, because it reads their Checked state, may
        ' change it and saves the result.
        ValutaScelteHtmlPdf()

        CodFiscIntermediario.Value = Ge.ReadINIfileNew(tblRegIni, "DatiDitta", "codfiscIntermediario")
        CodFiscDichiarante.Value = Ge.ReadINIfileNew(tblRegIni, "DatiDitta", "CodFiscDichiarante")
        ' If a stored date is empty or is not a valid date, the field gets Ge.Dt010180().
        ' Otherwise the string itself is assigned. DtInizioRegimeDiCassa below follows the same
        ' rule.
        Dim s As String = Ge.ReadINIfileNew(tblRegIni, "DatiDitta", "DataInizioMovMag")
        If s = "" Or Not IsDate(s) Then
            DataInizioMovMag.Value = Ge.Dt010180()
        Else
            DataInizioMovMag.Value = s
        End If
        s = Ge.ReadINIfileNew(tblRegIni, "DatiDitta", "DtInizioRegimeDiCassa")
        If s = "" Or Not IsDate(s) Then
            DtInizioRegimeDiCassa.Value = Ge.Dt010180()
        Else
            DtInizioRegimeDiCassa.Value = s
        End If

        CuCodFiscFornitore.Value = Ge.ReadINIfileNew(tblRegIni, "DatiCU", "CuCodFiscFornitore")
        CuCodFiscSostituto.Value = Ge.ReadINIfileNew(tblRegIni, "DatiCU", "CuCodFiscSostituto")
        CuDenominazione.Value = Ge.ReadINIfileNew(tblRegIni, "DatiCU", "CuDenominazione")
        CuCognome.Value = Ge.ReadINIfileNew(tblRegIni, "DatiCU", "CuCognome")
        CuNome.Value = Ge.ReadINIfileNew(tblRegIni, "DatiCU", "CuNome")
        ' Some keys in the DatiCU section differ from the control names: this one is read from
        ' CuIndirizzoSostituto, and CuCodiceCaricaRappresentante is read from CuCodiceCarica.
        CuIndirizzoLocSostituto.Value = Ge.ReadINIfileNew(tblRegIni, "DatiCU", "CuIndirizzoSostituto")
        CuCapSostituto.Value = Ge.ReadINIfileNew(tblRegIni, "DatiCU", "CuCapSostituto")
        CuComuneSostituto.Value = Ge.ReadINIfileNew(tblRegIni, "DatiCU", "CuComuneSostituto")
        CuProvSostituto.Value = Ge.ReadINIfileNew(tblRegIni, "DatiCU", "CuProvSostituto")
        CuCodFiscIntermediario.Value = Ge.ReadINIfileNew(tblRegIni, "DatiCU", "CuCodFiscIntermediario")
        CuCodFiscRappresentante.Value = Ge.ReadINIfileNew(tblRegIni, "DatiCU", "CuCodFiscRappresentante")
        CuCodiceCaricaRappresentante.Value = Ge.ReadINIfileNew(tblRegIni, "DatiCU", "CuCodiceCarica")
        CuCodFiscDichiarante.Value = Ge.ReadINIfileNew(tblRegIni, "DatiCU", "CuCodFiscDichiarante")
        CuCodAttivita.Value = Ge.ReadINIfileNew(tblRegIni, "DatiCU", "CuCodAttivita")
        CuCognomeRappresentante.Value = Ge.ReadINIfileNew(tblRegIni, "DatiCU", "CuCognomeRappresentante")
        CuNomeRappresentante.Value = Ge.ReadINIfileNew(tblRegIni, "DatiCU", "CuNomeRappresentante")

        UtenteFunzioniPersonalizzate.Value = Ge.ReadINIfileNew(tblRegIni, "DatiDitta", "UtenteFunzioniPersonalizzate")
        CodAttivita.Value = Ge.ReadINIfileNew(tblRegIni, "DatiDitta", "CodiceAttivita")
        EmailDesktopMittente.Value = Ge.ReadINIfileNew(tblRegIni, "DatiDitta", "EmailDesktopMittente")
        DataStampa.Value = Val(Ge.ReadINIfileNew(tblRegIni, "Varie", "DataStampa"))
        IvaAutotrasportatori.Value = Val(Ge.ReadINIfileNew(tblRegIni, "Varie", "IvaAutotrasportatori"))

        ' This key is read from the ImpostazioniVarie section rather than from DatiDitta or Varie.
        TipoDocPerSegnaDdtFatt.Value = Ge.ReadINIfileNew(tblRegIni, "ImpostazioniVarie", "TipoDocPerSegnaDdtFatt")

        tblRegIni.Dispose() ' Chiudo la tabella
    End Sub


    ''' <summary>
    ''' Runs on AnnoX.Trovato and makes a separate ANNI lookup for each field of the selected year.
    ''' Each Boolean field drives a pair of option buttons: False checks the first option, and any
    ''' other result checks the second.
    ''' </summary>
    Private Sub AnnoX_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles AnnoX.Trovato
        If db.RicTabN("ANNI", "IvaTrimestrale", {"ANNO", AnnoX.Value}) = False Then
            OptMensile.Checked = True
        Else
            OptTrimestrale.Checked = True
        End If
        If db.RicTabN("ANNI", "RivaSingoli", {"ANNO", AnnoX.Value}) = False Then
            OptRivaUnico.Checked = True
        Else
            OptRivaSingoli.Checked = True
        End If
        If db.RicTabN("ANNI", "Semplif", {"ANNO", AnnoX.Value}) = False Then
            OptOrdinaria.Checked = True
        Else
            OptSemplificata.Checked = True
        End If
        RegimeDiCassa.Value = db.RicTabN("ANNI", "RegimeDiCassa", {"ANNO", AnnoX.Value})
        ' Keeps the value loaded for this year in RegimeDiCassaPrec, apart from the checkbox the
        ' user can change afterwards.
        RegimeDiCassaPrec = RegimeDiCassa.Value
        ' Panel2 is disabled once any LiqIva row exists for the year and enabled again otherwise,
        ' so moving to a year with no such rows unlocks it.
        If db.Esiste("LiqIva", {"anno", AnnoX.Value}) Then
            Panel2.Enabled = False
        Else
            Panel2.Enabled = True
        End If
        ' When the selected year is already the default, the checkbox is disabled, so it cannot be
        ' cleared here. It stays editable for the other years.
        AnnoPredef.Value = db.RicTabN("ANNI", "predef", {"ANNO", AnnoX.Value})
        If AnnoPredef.Value = True Then
            AnnoPredef.Enabled = False
        Else
            AnnoPredef.Enabled = True
        End If
        ProRata.Value = db.RicTabN("ANNI", "Prorata", {"ANNO", AnnoX.Value})
        PercProRata.Value = db.RicTabN("ANNI", "PercProrata", {"ANNO", AnnoX.Value})
        UgualeAnnoSolare.Value = db.RicTabN("ANNI", "solare", {"ANNO", AnnoX.Value})
    End Sub

    ''' <summary>
    ''' Resolves the print format from the current options. If neither option is checked, PDF is
    ''' chosen when XmlUtils.isAcrobatReader() reports a reader, otherwise HTML. If PDF is checked
    ''' but no reader is found, it switches to HTML. In every other case the choice stays as it is.
    ''' For example, a stored "2" on a machine without a reader ends with HTML checked and "1"
    ''' written.
    ''' </summary>
    Private Sub ValutaScelteHtmlPdf()
        Dim okHtml As Boolean = optFattHtml.Checked
        Dim okPdf As Boolean = optFattPdf.Checked
        Dim chiave As String
        If okHtml = False And okPdf = False Then
            If XmlUtils.isAcrobatReader() Then
                optFattPdf.Checked = True
            Else
                optFattHtml.Checked = True
            End If
        ElseIf okPdf = True And XmlUtils.isAcrobatReader() = False Then
            optFattHtml.Checked = True
        End If
        ' Any state where HTML is not checked is saved as "2", so after the checks above the key
        ' is always "1" or "2".
        chiave = CStr(IIf(optFattHtml.Checked = True, "1", "2"))

        ' Writes through Database_INIFILE.writeValue on every call, including the call made while
        ' the form loads, so a corrected choice is saved at once.
        Database_INIFILE.writeValue("DatiDitta", "StampaFE", chiave)
    End Sub
End Class
