' Checks a parsed electronic invoice before it is imported into the VAT registers, and returns
' True only when the import may go ahead. Each check adds its finding to StringaReport and sets
' Errors1. Some problems end the method at once: unreadable data, an over-long file name,
' TD07/TD08 types, and a file name that differs only by case. Others are gathered and judged
' together at the end. ImportazMassiva picks the outcome: in bulk mode any error rejects the file
' silently, and in interactive mode the user is shown the report and may be asked whether to
' continue.
Imports System.Data.OleDb
Imports System.IO
Imports EngineXml
Imports Utility

Partial Public Class RegistrazioniIva
    Inherits System.Windows.Forms.Form

    Private Function VerifichePreliminariImportazFatturaXml(FattElettr As FatturaElettronica,
                                                            zzNomeFileXmlOriginale As String,
                                                            ByRef StringaReport As String,
                                                            ImportazMassiva As Boolean,
                                                            AncheXmlDestinatiAdAltraPiva As Boolean) As Boolean


        Dim Errors1 As Boolean
        Dim StringaErrore As String
        Dim WIdPaese As String
        Dim WIdCodice As String
        Dim PivaCedente As String
        Dim WNomeFileXml As String
        Dim WDtDoc As DateTime
        Dim xzErrAutoFattElett As Boolean
        Dim WTipoDoc As String

        ' The ByRef report is reset on every call, so text passed in by the caller is discarded.
        ' It starts from the form's NomeFileXmlOriginale text box, not from the
        ' zzNomeFileXmlOriginale parameter.
        StringaReport = "File " & Path.GetFileName(NomeFileXmlOriginale.Text) & ""

        Errors1 = False
        StringaErrore = ""
        Errors1 = False
        StringaErrore = ""
        ' Any exception while reading the document date, such as a missing body or header node, is
        ' taken to mean the XML is not an electronic invoice. The method stops before any later
        ' property access can throw.
        Try
            WDtDoc = FattElettr.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.Data
        Catch ex As Exception
            CC(StringaReport, "- Il file " & zzNomeFileXmlOriginale & "non sembra essere fattura elettronica ")
            VerifichePreliminariImportazFatturaXml = False
            Exit Function
        End Try

        StringaErrore = ""
        ' File names over 120 characters are rejected with a message box even during bulk import,
        ' so a batch can stop for user input here.
        If Path.GetFileName(zzNomeFileXmlOriginale).Length > 120 Then
            StringaErrore = "- Il nome file " & Path.GetFileName(zzNomeFileXmlOriginale) &
                            vbCrLf &
                            "è troppo lungo"
            CC(StringaReport, StringaErrore)
            Errors1 = True
            MsgBox(StringaErrore)
            VerifichePreliminariImportazFatturaXml = False
            Exit Function
        End If

        WTipoDoc = FattElettr.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.TipoDocumento


        ' TD07 and TD08 cannot be imported and are refused before any VAT number is read.
        If WTipoDoc = "TD07" Or WTipoDoc = "TD08" Then

            StringaErrore = "- Il file " & Path.GetFileName(zzNomeFileXmlOriginale) &
                        vbCrLf &
                        "risulta nel vecchio formato 'fattura semplificata' " & WTipoDoc & " : bisogna procedere alla registrazione manuale"
            CC(StringaReport, StringaErrore)
            Errors1 = True
            MsgBox(StringaErrore, vbInformation)
            VerifichePreliminariImportazFatturaXml = False
            Exit Function
        End If

        WIdPaese = FattElettr.fatturaElettronicaHeader.cessionarioCommittente.DatiAnagrafici.IdFiscaleIva.IdPaese
        WIdCodice = FattElettr.fatturaElettronicaHeader.cessionarioCommittente.DatiAnagrafici.IdFiscaleIva.IdCodice
        ' The seller's country prefix and code are joined, for example "IT" and "01234567890" give
        ' "IT01234567890". This matches the form the company VAT number takes below once "IT" is
        ' prepended.
        PivaCedente =
        FattElettr.fatturaElettronicaHeader.cedentePrestatore.datiAnagrafici.IdFiscaleIva.IdPaese &
        FattElettr.fatturaElettronicaHeader.cedentePrestatore.datiAnagrafici.IdFiscaleIva.IdCodice

        CC(StringaReport, "p.iva committente " & WIdPaese & WIdCodice &
           " " &
                  FattElettr.fatturaElettronicaHeader.cessionarioCommittente.DatiAnagrafici.Anagrafica.Denominazione)

        CC(StringaReport, "p.iva cedente " & PivaCedente &
           " " &
            FattElettr.fatturaElettronicaHeader.cedentePrestatore.datiAnagrafici.Anagrafica.Denominazione)


        ' The owner check runs only when the caller has not allowed invoices for another VAT
        ' number. A mismatch is recorded but does not stop the method here. Any TipoRiva other
        ' than "03" or "01" skips the check.
        If Not AncheXmlDestinatiAdAltraPiva Then
            StringaErrore = ""
            Select Case TipoRiva
                Case "03"
                    ' For "03" the buyer must be the company. The stored piva, e.g. "12345678901",
                    ' becomes "IT12345678901" and is compared with WIdPaese & WIdCodice.
                    If "IT" & Ge.ReadINIfile(db, "DatiDitta", "piva", "") <> WIdPaese & WIdCodice Then
                        StringaErrore = "- Il documento è destinato alla partita iva "
                        StringaErrore = StringaErrore & WIdPaese & WIdCodice
                        StringaErrore = StringaErrore & vbCrLf _
                                        & "    anzichè " _
                                        & Ge.ReadINIfile(db, "DatiDitta", "piva", "")
                        CC(StringaReport, StringaErrore)
                        Errors1 = True
                    End If
                Case "01"
                    ' For "01" the seller must be the company, compared in the same "IT"-prefixed
                    ' form.
                    If "IT" & Ge.ReadINIfile(db, "DatiDitta", "piva", "") <> PivaCedente Then
                        StringaErrore = "- Sul documento è indicata la partita iva del cedente "
                        StringaErrore = StringaErrore & PivaCedente
                        StringaErrore = StringaErrore & vbCrLf _
                                        & "    anzichè " _
                                        & Ge.ReadINIfile(db, "DatiDitta", "piva", "")
                        CC(StringaReport, StringaErrore)
                        Errors1 = True
                    End If

            End Select

        End If



        ' The file name is passed through ParseAccent before the lookup, so it matches the form
        ' held in the NomeFileXml column of Articoli.
        WNomeFileXml = CommonExtend.ParseAccent(Path.GetFileName(zzNomeFileXmlOriginale))

        If db.Esiste("Articoli", "NomeFileXml", WNomeFileXml) Then
            CC(StringaReport, "- Esiste già una registrazione collegata al file ")
            Errors1 = True
        End If

        Select Case TipoRiva
            Case "03"
                ' A copy with the same name in the passive "contabilizzate" folder is flagged as
                ' already imported.
                If Ge.EsisteFile(Ge.CartFattElettrPassiveContabilizzate(DbDitta.DirDittaCorrente) & "\" & Path.GetFileName(zzNomeFileXmlOriginale)) Then
                    CC(StringaReport, "- Il file esiste già nella cartella " & Ge.CartFattElettrPassiveContabilizzate(DbDitta.DirDittaCorrente) & "")
                    Errors1 = True
                    Dim FiName As String = "" _
                                              & Ge.CartFattElettrPassiveContabilizzate(DbDitta.DirDittaCorrente) & "\" & Path.GetFileName(zzNomeFileXmlOriginale)
                    Dim VecchioFileDeve As String = ""
                    ' EsisteFileCaseSens returns the name actually on disk. If it differs from the
                    ' incoming name only in letter case, the method warns and returns False at
                    ' once, without showing the accumulated report and without the choice to
                    ' continue. This applies in bulk mode as well.
                    VecchioFileDeve = EsisteFileCaseSens(FiName)
                    VecchioFileDeve = Path.GetFileName(VecchioFileDeve)
                    If VecchioFileDeve <> Path.GetFileName(zzNomeFileXmlOriginale) Then
                        MsgBox("Windows non è CASE SENSITIVE: " & vbCrLf _
                                & "il file che si vuole caricare " & Path.GetFileName(FiName) & " è già presente " &
                                "con differenze nei caratteri maiuscoli o minuscoli rispetto al file già caricato " & Path.GetFileName(VecchioFileDeve) & vbCrLf & vbCrLf _
                                & "Si sconsiglia di abilitare il case sensitive nel file system del sistema" & vbCrLf _
                                & "Si consiglia di registrare manualmente la fattura", vbExclamation)
                        VerifichePreliminariImportazFatturaXml = False
                        Exit Function
                    End If
                End If
            Case "01"
                ' Active invoices ("01") get only the folder-presence check, with no case
                ' comparison.
                If Ge.EsisteFile(Ge.CartFattElettrAttiveContabilizzate(DbDitta.DirDittaCorrente) & "\" & Path.GetFileName(zzNomeFileXmlOriginale)) Then
                    CC(StringaReport, "- Il file esiste già nella cartella " & Ge.CartFattElettrAttiveContabilizzate(DbDitta.DirDittaCorrente) & "")
                    Errors1 = True
                End If
        End Select

        StringaErrore = ""
        WDtDoc = FattElettr.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.Data
        ' The document year must equal the year selected in AnnoX. For example, a date of 31/12 of
        ' the previous year fails. Bulk import aborts here, while interactive import keeps
        ' collecting findings for the final prompt.
        If Year(WDtDoc) <> AnnoX.Value Then
            StringaErrore = "- la fattura selezionata riporta data " & Ge.DtToString(WDtDoc) & " non è inclusa nell'anno " & AnnoX.Value.ToString
            CC(StringaReport, StringaErrore)
            Errors1 = True
            If ImportazMassiva Then
                VerifichePreliminariImportazFatturaXml = False
                Exit Function
            End If
        End If


        xzErrAutoFattElett = False

        Select Case FattElettr.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.TipoDocumento
            ' Only TD16, and TD20 from an Italian seller, produce an error. The other listed codes
            ' enter this case but pass unchanged.
            Case "TD16", "TD17", "TD18", "TD19", "TD20", "TD21", "TD28", "TD29"
                If FattElettr.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.TipoDocumento = "TD16" Then
                    StringaErrore = "Si tratta di un documento di tipo TD16=Autofattura/Fattura integrazione reverse charge Italia: bisogna importare il documento emesso dal fornitore e poi collegare l'autofattura elettronica"
                    CC(StringaReport, StringaErrore)
                    Errors1 = True
                    ' This flag marks the error as not overridable. The final step then shows the
                    ' report without offering to continue.
                    xzErrAutoFattElett = True
                    If ImportazMassiva Then
                        VerifichePreliminariImportazFatturaXml = False
                        Exit Function
                    End If
                End If
                If FattElettr.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.TipoDocumento = "TD20" _
                    And FattElettr.fatturaElettronicaHeader.cedentePrestatore.datiAnagrafici.IdFiscaleIva.IdPaese = "IT" Then
                    StringaErrore = "Si tratta di un documento di tipo TD20=Autofattura/Fattura integrazione Italia: bisogna importare il documento emesso dal fornitore e poi collegare l'autofattura elettronica"
                    CC(StringaReport, StringaErrore)
                    Errors1 = True
                    xzErrAutoFattElett = True
                    If ImportazMassiva Then
                        VerifichePreliminariImportazFatturaXml = False
                        Exit Function
                    End If
                End If
        End Select


        ' Gathered errors are resolved here. Bulk mode rejects the file. Interactive mode rejects
        ' when an autoinvoice error was found. Otherwise it asks the user, with No as the default
        ' button, and only a Yes lets execution fall through to the tracking step.
        If Errors1 Then
            If ImportazMassiva Then
                VerifichePreliminariImportazFatturaXml = False
                Exit Function
            Else
                If Not xzErrAutoFattElett Then
                    If MsgBox(StringaReport & vbCrLf & vbCrLf & "Si desidera proseguire ugualmente",
                          vbYesNo + vbDefaultButton2 + vbCritical + vbQuestion) _
                       = vbYes Then
                    Else
                        VerifichePreliminariImportazFatturaXml = False
                        Exit Function
                    End If
                Else
                    MsgBox(StringaReport, vbExclamation)
                    VerifichePreliminariImportazFatturaXml = False
                    Exit Function
                End If
            End If
        End If

        ' The import attempt is tracked only for interactive imports that passed or were
        ' confirmed, tagged with the current TipoRiva.
        If Not ImportazMassiva Then
            Track("", DbDitta, "RegistrazioniIva>ImportazFatturaXml" _
                  & " " _
                  & "TipoRiva=" & TipoRiva, OperazioneTracciatura.Inserimento)
        End If


        VerifichePreliminariImportazFatturaXml = True

    End Function


End Class
