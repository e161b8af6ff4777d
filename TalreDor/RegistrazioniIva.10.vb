' Runs the checks an electronic invoice XML must pass before it is imported into the VAT
' registers. It returns True when the import may go on, and hands back through StringaReport a
' report that starts with the file name. Some checks stop at once: an unreadable document date, a
' file name over 120 characters, the TD07/TD08 types, or a name differing only in case from an
' already accounted file. Other checks only set a flag, so every warning is collected before the
' decision is made. TipoRiva "03" uses the passive-invoice folder and "01" the active one.
Imports System.IO
Imports EngineXml
Partial Public Class RegistrazioniIva
    Inherits System.Windows.Forms.Form

#Region "Verifiche preliminari per importazione fattura xml"
    ''' <summary>
    ''' ImportazMassiva makes any flagged problem end in False without asking the user, so a batch
    ''' never stops on a dialog.
    ''' </summary>
    Private Function VerifichePreliminariImportazCorrispXml(FattElettr As FatturaElettronica, zzNomeFileXmlOriginale As String, ByRef StringaReport As String, ImportazMassiva As Boolean) As Boolean
        StringaReport = "File " & System.IO.Path.GetFileName(zzNomeFileXmlOriginale)
        Dim mm As String
        mm = ""
        Dim ErroreOAvvertimento As Boolean
        ErroreOAvvertimento = False

        Dim zzDataSped As Date
        Try
            zzDataSped = FattElettr.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.Data
        Catch ex As Exception
            CC(StringaReport, "- Il file " & zzNomeFileXmlOriginale & "non sembra essere fattura elettronica ")
            Return False
        End Try

        ' A file name longer than 120 characters is rejected outright with a message box, even
        ' during mass import.
        mm = ""
        'Nome file lunghezza massima di 120 caratteri (specifiche tecniche versione 1.0 del 19-10-2017)
        If System.IO.Path.GetFileName(zzNomeFileXmlOriginale).Length > 120 Then
            mm = "- Il nome file " & System.IO.Path.GetFileName(zzNomeFileXmlOriginale) & vbCrLf & "è troppo lungo"
            CC(StringaReport, mm)
            ErroreOAvvertimento = True
            MsgBox(mm)
            Return False
        End If

        Dim zzTipoDocumento As String = FattElettr.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.TipoDocumento
        'Fatture semplificate non gestite
        '    "TD07 - fatture semplificate",
        '    "TD08 - note di credito semplificate"
        If zzTipoDocumento = "TD07" Or zzTipoDocumento = "TD08" Then
            ' Only these two document types end here. Every other type goes on to the remaining
            ' checks.
            mm = "- Il file " & System.IO.Path.GetFileName(zzNomeFileXmlOriginale) & vbCrLf & "risulta nel vecchio formato 'fattura semplificata' " & zzTipoDocumento & " : bisogna procedere alla registrazione manuale"
            CC(StringaReport, mm)
            ErroreOAvvertimento = True
            MsgBox(mm, MsgBoxStyle.Information)
            Return False
        End If

        mm = ""
        ' The company VAT number from the settings is compared with the country code joined to the
        ' VAT code. For example, a setting of 12345678901 matches only IdPaese "IT" with IdCodice
        ' "12345678901". A mismatch is only a warning.
        Select Case TipoRiva
            Case "03"
                Dim zzIdPaeseIdCodice As String
                zzIdPaeseIdCodice = FattElettr.fatturaElettronicaHeader.cessionarioCommittente.DatiAnagrafici.IdFiscaleIva.IdPaese & FattElettr.fatturaElettronicaHeader.cessionarioCommittente.DatiAnagrafici.IdFiscaleIva.IdCodice
                If "IT" & Ge.ReadINIfile(db, "DatiDitta", "piva") <> zzIdPaeseIdCodice Then
                    mm = "- Il documento è destinato alla partita iva "
                    mm = mm & zzIdPaeseIdCodice
                    mm = mm & vbCrLf & "    anzichè " & Ge.ReadINIfile(db, "DatiDitta", "piva")
                    CC(StringaReport, mm)
                    ErroreOAvvertimento = True
                End If
            Case "01"
                Dim zzIdPaeseIdCodice As String
                ' For "01" the seller's VAT number is compared, because here the company is the
                ' issuer.
                zzIdPaeseIdCodice = FattElettr.fatturaElettronicaHeader.cedentePrestatore.datiAnagrafici.IdFiscaleIva.IdPaese & FattElettr.fatturaElettronicaHeader.cedentePrestatore.datiAnagrafici.IdFiscaleIva.IdCodice
                If "IT" & Ge.ReadINIfile(db, "DatiDitta", "piva") <> zzIdPaeseIdCodice Then
                    mm = "- Sul documento è indicata la partita iva del cedente "
                    mm = mm & zzIdPaeseIdCodice
                    mm = mm & vbCrLf & "    anzichè " & Ge.ReadINIfile(db, "DatiDitta", "piva")
                    CC(StringaReport, mm)
                    ErroreOAvvertimento = True
                End If
        End Select

        Dim NomeFileSenzaDirectory As String
        ' The name is passed through ParseAccent before lookup, so it matches the form stored in
        ' the NomeFileXml column of Articoli.
        NomeFileSenzaDirectory = CommonExtend.ParseAccent(System.IO.Path.GetFileName(zzNomeFileXmlOriginale))

        '1) Controllo se la fattura è già registrata
        If db.Esiste("Articoli", "NomeFileXml", NomeFileSenzaDirectory) Then
            ' An existing registration is only a warning, so in interactive import the user may
            ' still choose to go on.
            CC(StringaReport, "- Esiste già una registrazione collegata al file ")
            ErroreOAvvertimento = True
        End If

        '2) Verificare se il file è già copiato in  cartella /FattElettrPassiveContabilizzate, presumibilment in seguito ad una importazione precedente ma annullata
        Select Case TipoRiva
            Case "03"
                ' The check uses the bare file name joined to the accounted-passive folder of the
                ' current company directory, so a file accounted earlier under the same name is
                ' flagged.
                If Ge.EsisteFile(Ge.CartFattElettrPassiveContabilizzate(DbDitta.DirDittaCorrente) & "\" & System.IO.Path.GetFileName(zzNomeFileXmlOriginale)) Then
                    CC(StringaReport, "- Il file esiste già nella cartella " & Ge.CartFattElettrPassiveContabilizzate(DbDitta.DirDittaCorrente))
                    ErroreOAvvertimento = True
                    Dim zzFileExistNamePath As String
                    Dim zzFileExistName As String
                    zzFileExistNamePath = ""
                    zzFileExistName = ""
                    zzFileExistNamePath = Ge.CartFattElettrPassiveContabilizzate(DbDitta.DirDittaCorrente) & "\" & System.IO.Path.GetFileName(zzNomeFileXmlOriginale)
                    ' EsisteFileCaseSens is used so the stored name can be compared with the
                    ' incoming one character by character. A difference here means the two names
                    ' match only when case is ignored.
                    zzFileExistName = EsisteFileCaseSens(zzFileExistNamePath)
                    zzFileExistName = System.IO.Path.GetFileName(zzFileExistName)
                    zzFileExistNamePath = System.IO.Path.GetFileName(zzNomeFileXmlOriginale)
                    ' In that case the function returns False at once, whatever the mass-import
                    ' setting, and tells the user to register the invoice manually.
                    If zzFileExistName <> zzFileExistNamePath Then
                        MsgBox("Windows non è CASE SENSITIVE: " & vbCrLf &
                               "il file che si vuole caricare " & System.IO.Path.GetFileName(zzFileExistNamePath) & " è già presente " &
                                "con differenze nei caratteri maiuscoli o minuscoli rispetto al file già caricato " & System.IO.Path.GetFileName(zzFileExistName) & vbCrLf & vbCrLf &
                                "Si sconsiglia di abilitare il case sensitive nel file system del sistema" & vbCrLf &
                                "Si consiglia di registrare manualmente la fattura", MsgBoxStyle.Exclamation)
                        Return False
                    End If
                End If
            Case "01"
                If Ge.EsisteFile(Ge.CartFattElettrAttiveContabilizzate(DbDitta.DirDittaCorrente) & "\" & System.IO.Path.GetFileName(zzNomeFileXmlOriginale)) Then
                    CC(StringaReport, "- Il file esiste già nella cartella " & Ge.CartFattElettrAttiveContabilizzate(DbDitta.DirDittaCorrente))
                    ErroreOAvvertimento = True
                End If
        End Select

        mm = ""
        Dim zzDateFileXmlOriginale As Date
        zzDateFileXmlOriginale = FattElettr.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.Data
        ' The year of the document date must equal AnnoX.Value. For example, an invoice dated in
        ' 2023 opened with AnnoX at 2024 is flagged. In mass import this stops at once, while
        ' interactive import only adds it to the report.
        If Year(zzDateFileXmlOriginale) <> AnnoX.Value Then
            mm = "- la fattura selezionata riporta data " & Ge.DtToString(zzDateFileXmlOriginale) & " non è inclusa nell'anno " & AnnoX.Value.ToString
            CC(StringaReport, mm)
            ErroreOAvvertimento = True
            If ImportazMassiva Then
                Return False
            End If
        End If

        '5) Controllare il tipo di documento
        'caso TD16/TD17/TD18/TD19/TD20/TD21/TD28/TD29
        'Integrazione fattura reverse charge interno/estero o San Marino - CESSIONE DI BENI AMMORTIZZABILI E PASSAGGI INTERNI (ART.17 C.3 DPR 633/72 e succ. modifiche)
        'Si tratta di una operazione in reverse charge per la quale l'acquirente è debitore dell'Iva pur non avendo ricevuto fattura passiva dal fornittore
        'E' analogo al TD20 tuttavia in questo caso il cedente/fornitore è un soggetto italiano, mentre nel TD 20 il cedente/fornitore è un soggetto estero
        Dim mmInserimentoMultiplo As Boolean
        ' mmInserimentoMultiplo marks documents that must be linked to a supplier document first.
        ' For these the final prompt becomes a plain message followed by False.
        mmInserimentoMultiplo = False

        Dim zzTipoDocumentoIntegr As String = FattElettr.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.TipoDocumento
        Select Case zzTipoDocumentoIntegr
            ' All eight integration types enter this branch, but only TD16, and TD20 from a seller
            ' whose IdPaese is "IT", produce a report line. The other types pass with no effect.
            Case "TD16", "TD17", "TD18", "TD19", "TD20", "TD21", "TD28", "TD29"
                If zzTipoDocumentoIntegr = "TD16" Then
                    'autofattura integrazione reverse charge Italia
                    mm = "Si tratta di un documento di tipo TD16=Autofattura/Fattura integrazione reverse charge Italia: bisogna importare il documento emesso dal fornitore e poi collegare l'autofattura elettronica"
                    CC(StringaReport, mm)
                    ErroreOAvvertimento = True
                    mmInserimentoMultiplo = True
                    If ImportazMassiva Then
                        Return False
                    End If
                End If
                ' TD20 counts only when the seller's country is IT, so a foreign seller's TD20
                ' passes this check.
                If zzTipoDocumentoIntegr = "TD20" And FattElettr.fatturaElettronicaHeader.cedentePrestatore.datiAnagrafici.IdFiscaleIva.IdPaese = "IT" Then
                    'autofattura integrazione reverse charge
                    mm = "Si tratta di un documento di tipo TD20=Autofattura/Fattura integrazione Italia: bisogna importare il documento emesso dal fornitore e poi collegare l'autofattura elettronica"
                    CC(StringaReport, mm)
                    ErroreOAvvertimento = True
                    mmInserimentoMultiplo = True
                    If ImportazMassiva Then
                        Return False
                    End If
                End If
        End Select

        'Messaggio ad hoc
        If ErroreOAvvertimento Then
            ' Reaching this point in mass import with any flag set ends in False. This includes
            ' VAT-number mismatches and duplicate registrations, which never stop interactive
            ' import by themselves.
            If ImportazMassiva Then
                Return False
            End If
            If Not mmInserimentoMultiplo Then
                ' DefaultButton2 makes No the default answer, so only an explicit Yes lets a
                ' flagged document through.
                If MsgBox(StringaReport & vbCrLf & vbCrLf & "Si desidera proseguire ugualmente", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then
                    Return False
                End If
            Else
                ' For TD16/TD20 integrations the user cannot continue: the report is shown and the
                ' import refused.
                MsgBox(StringaReport, MsgBoxStyle.Exclamation)
                Return False
            End If
        End If

        ' A tracking record is written only for interactive imports that passed every check.
        If Not ImportazMassiva Then
            Track("", DbDitta, "RegistrazioniIva>ImportazFatturaXml TipoRiva=" & TipoRiva, Utility.OperazioneTracciatura.Inserimento)
        End If

        ' True is reached only when nothing was flagged, or when the user confirmed every warning.
        Return True
    End Function
#End Region

End Class
