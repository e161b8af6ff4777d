' Imports electronic invoices in XML into the VAT register form, one file at a time or all the XML
' files of a folder in bulk. For a single file, SelezionaFatturaXml asks
' SfogliaOppureInvioRicezione for the file, either through a file dialog or the integrated
' send/receive dialog, which turns it into a FatturaElettronica via ShowFileXml. The invoice then
' passes the preliminary checks and goes to ImportaFatturaXml. Bulk import runs the same steps for
' every file inside one database transaction, rolled back when simulated and committed otherwise,
' and collects a text report that is saved at the end. Both paths depend on TipoRiva, where "03"
' is the received-invoices register and "01" the issued one, and on form controls that later steps
' read back.
Imports System.IO
Imports System.Data.OleDb
Imports TalreDor.FunzioniComuni
Imports Extensions


Imports System.Linq

Partial Public Class RegistrazioniIva
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stops silently when no invoice was obtained or the preliminary checks fail. Otherwise it
    ''' imports with no import code and no payment, outside bulk mode, and passes Dt010180 as the
    ''' registration date.
    ''' </summary>
    Private Sub SelezionaFatturaXml()
        Start.Riduci_Click(Nothing, Nothing)
        LabelMsgImportXml.Text = ""

        Dim Fatt As EngineXml.FatturaElettronica = Nothing

        ' Passing the TextBox's Text property ByRef makes VB copy the chosen path back into
        ' NomeFileXmlOriginale when the call returns.
        SfogliaOppureInvioRicezione(NomeFileXmlOriginale.Text, Fatt)

        If Fatt Is Nothing Then
            Exit Sub
        End If

        Dim msgErr As String = ""
        If Not VerifichePreliminariImportazFatturaXml(Fatt, NomeFileXmlOriginale.Text, msgErr, False, False) Then
            Exit Sub
        End If

        ' Val of the INI value is 0 for an empty or non-numeric setting, so VAT-on-cash is enabled
        ' only by a nonzero number.
        Dim IvaPerCassa As Boolean = (Val(Ge.ReadINIfile(db, "Varie", "IvaPerCassa", "")) <> 0)
        Dim msgOK As String = ""


        Dim ok As Boolean = ImportaFatturaXml(Fatt, "", msgOK, "", UsoCodIvaPredefPerImportXml, UsoCodIvaPredefPerImportXmlRicevute, False, Ge.Dt010180, False, IvaPerCassa)

        If ok Then
            ' The label shows any warnings collected by the preliminary checks even though they
            ' passed, followed by the import's own message.
            LabelMsgImportXml.Text = msgErr & ControlChars.NewLine & ControlChars.NewLine & msgOK
        End If

    End Sub

    ''' <summary>
    ''' Returns the chosen path and the parsed invoice through ByRef parameters. FattElettr stays
    ''' Nothing when the user cancels or the file cannot be read, which is how SelezionaFatturaXml
    ''' knows to stop.
    ''' </summary>
    Private Sub SfogliaOppureInvioRicezione(ByRef NomeFileXmlOriginaleText As String, ByRef FattElettr As EngineXml.FatturaElettronica)
        If Not OptServizio.Checked Then
            Dim fltr As String = EngineXml.XmlUtils.XmlFilter
            Dim cartellaFile As String = ""
            Dim directoryX As String = ""
            ' Any TipoRiva other than "03" or "01" leaves both the starting folder and the extra
            ' directory empty for the dialog.
            Select Case TipoRiva
                Case "03"
                    cartellaFile = Ge.ReadINIfile(db, "RegistrazioniIva", "CartellaFattureRicevute", "")
                    ' An empty INI setting falls back to the default passive-invoice folder of the
                    ' current company.
                    If cartellaFile = "" Then
                        cartellaFile = Ge.CartFattElettrPassive(DbDitta.DirDittaCorrente)
                    End If
                    directoryX = DbDitta.DirDittaCorrente & "\FattureElettroniche\Passive"

                Case "01" 'emesse nel registro iva vendite
                    cartellaFile = Ge.ReadINIfile(db, "RegistrazioniIva", "CartellaFattureEmesse", "")
                    If cartellaFile = "" Then
                        cartellaFile = Ge.CartFattElettrAttive(DbDitta.DirDittaCorrente)
                    End If
                    directoryX = DbDitta.DirDittaCorrente & "\FattureElettroniche\Attive"
                Case Else

            End Select

            ' The dialog result is either empty on cancel, a text containing "ERRORE", or a valid
            ' path; the three cases are handled below.
            NomeFileXmlOriginaleText = FileDialogExtenders.FileDialogExtensions.openFileDLG(Me, fltr, cartellaFile, "Selezione fattura elettronica", Me, True, directoryX)

            If NomeFileXmlOriginaleText = "" Then
                ' Jumps past parsing, so the caller receives a Nothing invoice and exits.
                GoTo L_Ret
            ElseIf NomeFileXmlOriginaleText.Contains("ERRORE") Then
                MsgBox("Non è stato selezionato un file valido" & vbNewLine & NomeFileXmlOriginaleText, MsgBoxStyle.Information)
                Exit Sub
            ElseIf Not VerificaSeCartellaFattElettDiversa(Path.GetDirectoryName(NomeFileXmlOriginaleText), NomeFileXmlOriginaleText, TipoRiva) Then
                Select Case TipoRiva
                    Case "03"
                        Ge.WriteINIfile(db, "RegistrazioniIva", "CartellaFattureRicevute", Path.GetDirectoryName(NomeFileXmlOriginaleText))
                    Case "01"
                        Ge.WriteINIfile(db, "RegistrazioniIva", "CartellaFattureEmesse", Path.GetDirectoryName(NomeFileXmlOriginaleText))
                End Select
            End If
        Else
            ' The integrated service only offers received invoices, so a non-purchase register
            ' gets a warning, but the import is not blocked.
            If TipoRiva <> "03" Then
                MsgBox("Non è'stato selezionato un registro iva di tipo acquisti: si segnala che il servizio integrato consente di selezionare le fatture ricevute: attenzione a non importare fatture passive sul registro iva vendite!", MsgBoxStyle.Information)
            End If

            ' The path is read back from TmpNomeFileXmlOriginale after the dialog closes, so
            ' clearing it first prevents reusing a path left by an earlier run.
            TmpNomeFileXmlOriginale.Text = ""
            InvioRicezione.StartPosition = FormStartPosition.CenterScreen
            InvioRicezione.DaRegistrazioniIva.Text = "SI"
            InvioRicezione.ShowDialog()
            InvioRicezione.Dispose()
            NomeFileXmlOriginaleText = TmpNomeFileXmlOriginale.Text
        End If

        Dim msg As String = "data ricezione sconoscuta: invio/ricezione integrato non attivo"
        ' A receipt date equal to Dt010180 is treated as unknown, and the default message is kept.
        If Ge.DtToString(DtRic.Value) <> Ge.Dt010180 Then
            msg = "data ricezione " & Ge.DtToString(DtRic.Value)
        End If
        Dim byteArrRicevute() As Byte = {}
        Dim docXML As Object = Nothing
        Dim myMAPI = New EngineXml.MAPIobjects
        myMAPI = Nothing

        Dim OpenSSL As Boolean = (Val(Ge.ReadINIfile(db, "Varie", "OpenSSL", "")) <> 0)
        ' ShowFileXml returns the invoice bytes. An empty array means failure, and docXML may then
        ' hold the error lines as a List(Of String).
        byteArrRicevute = ShowFileXml(Me, NomeFileXmlOriginaleText, msg, docXML,
                                OpenSSL, "visualizzazione fattura da contabilizzare", myMAPI, False)

        If byteArrRicevute.Length > 0 Then
            FattElettr = New EngineXml.FatturaElettronica(byteArrRicevute)
        Else
            If Not IsNothing(docXML) Then
                Dim oListIn As List(Of String) = CType(docXML, List(Of String))
                Dim err As String = String.Empty
                For Each s As String In oListIn
                    err &= s & System.Environment.NewLine
                Next
                ' Errors are reported and the sub ends with FattElettr still Nothing. An empty
                ' array with no listed errors falls through to the probe below.
                If err.Length > 0 Then
                    MsgBox("Attenzione si sono verificati questi errori nella lettura del file:" & System.Environment.NewLine & err, MsgBoxStyle.Information)
                    Exit Sub
                End If

            End If
        End If

        ' Reading the document date works as a probe: if FattElettr is Nothing or lacks that
        ' structure, the exception is caught and the user is told it is not an electronic invoice.
        ' The reference is not cleared, so a non-Nothing object still reaches the caller.
        Try
            Dim DtF As Date = FattElettr.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.Data
        Catch ex As Exception
            MsgBox("Non si tratta di fattura elettronica", MsgBoxStyle.Critical)
        End Try

L_Ret:
    End Sub

    ''' <summary>
    ''' Imports every XML file of a chosen folder into the current register. Each file is parsed,
    ''' checked, imported, checked against the protocol number and confirmed, and one line of
    ''' outcome per file is appended to msgFinale.
    ''' </summary>
    Private Sub pImportazMassiva_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pImportazMassiva.Click
        ' These track the Articolo of the first and last confirmed registrations, which the final
        ' report uses for the created range.
        PrimaRegImportazMassiva = 0
        UltimaRegImportazMassiva = 0
        Dim Ancora As Boolean = False

        Using foImportMassava As ImportazMassivaFattXml = New ImportazMassivaFattXml
        foImportMassava.ShowDialog()

        ' An empty folder from the dialog, for example after a cancel, ends the operation before
        ' anything is touched.
        CartellaImportazMassiva.Text = foImportMassava.Cartella.Value
        If CartellaImportazMassiva.Text = "" Then
            Exit Sub
        End If

        Simulata = foImportMassava.OptSimulata.Checked

        ' With import code "AVV01", files whose names contain "nota_di_credito_elettronica_" in
        ' any case are renamed. For example "Nota_di_credito_elettronica_12.xml" becomes
        ' "fattura_elettronica_12.xml".
        If foImportMassava.CodImportazione.Value = "AVV01" Then
            Dim di As IO.DirectoryInfo = New IO.DirectoryInfo(CartellaImportazMassiva.Text)

            ' The pattern "*.xml*" also matches names that continue after ".xml", such as
            ' "x.xml.p7m".
            For Each fi As System.IO.FileInfo In di.GetFiles("*.xml*")
                If fi.Name.ToLower.Contains("nota_di_credito_elettronica_") Then
                    Dim newName As String = Path.Combine(fi.DirectoryName, System.Text.RegularExpressions.Regex.Replace(fi.Name, "nota_di_credito_elettronica_", "fattura_elettronica_", System.Text.RegularExpressions.RegexOptions.IgnoreCase))
                    fi.MoveTo(newName)
                    Ancora = True
                End If
            Next

            If Ancora Then
                MsgBox("I files denominati 'nota_di_credito_elettronica_' sono stati rinominati in 'fattura_elettronica_'", MsgBoxStyle.Information)
            End If

        End If

        Dim di1 As IO.DirectoryInfo = New IO.DirectoryInfo(CartellaImportazMassiva.Text)
        ' The folder is listed again after any renaming so the loop sees the new names.
        Dim fiArr As IO.FileInfo() = di1.GetFiles("*.xml*")
        If fiArr.Length = 0 Then
            MsgBox("Nella cartella " & CartellaImportazMassiva.Text & " non esistono files .xml", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim ri As Integer
        For ri = 0 To fiArr.Length - 1
            Dim nomeFile As String = CartellaImportazMassiva.Text & "\" & fiArr(ri).ToString
        Next

        ' A registration date other than Dt010180 must fall in the year of the register being
        ' worked on, otherwise nothing is imported.
        If foImportMassava.DataRegMassiva.Value <> Ge.Dt010180 AndAlso foImportMassava.DataRegMassiva.Value.Year <> AnnoX.Value Then
            MsgBox("Data registrazione " & Ge.DtToString(foImportMassava.DataRegMassiva.Value) & " non inclusa nell'anno " & AnnoX.Value.ToString, MsgBoxStyle.Information)
            Exit Sub
        End If

        Start.Riduci_Click(Nothing, Nothing)

        Dim msgFinale As String = ""
        Dim msgSimula As String = ""
        If Not Simulata Then
            msgSimula = "DEFINITIVA"
        Else
            msgSimula = "SIMULATA"
        End If

        CC(msgFinale, "Importazione " & msgSimula & " fatture xml da " & CartellaImportazMassiva.Text & " (N. " & fiArr.Length.ToString & " files .xml)")
        CC(msgFinale, ("data " & Ge.DtToString(Now) & " registro iva ") + RIvaX.Value)
        If TipoRiva = "03" AndAlso foImportMassava.DataRegMassiva.Value <> Ge.Dt010180 Then
            CC(msgFinale, "data registrazione " & Ge.DtToString(foImportMassava.DataRegMassiva.Value))
        End If
        CC(msgFinale, vbNewLine & "-----------------------------------------------------------------")
        OperazAutomInCorso = True
        ' Only the issued register prompts on a protocol/number mismatch. Starting False there
        ' makes the first mismatch ask the user.
        If TipoRiva <> "03" Then
            AccettataDiscordanzaProtocollo = False
        Else
            AccettataDiscordanzaProtocollo = True
        End If

        Label1ImprotMassivaInCorso.Visible = True
        ' Rows whose Articolo is 0 are deleted before the transaction starts, after every failed
        ' file, and again at the end, so none of them survive the run.
        db.Execute("delete from moviva where Articolo=0", True)
        db.Execute("delete from movimenti where Articolo=0", True)
        db.Execute("delete from scadenze where Articolo=0", True)
        ' Every file shares one transaction. Any exception rolls it back, resets the in-progress
        ' flag and label, and rethrows, so none of the registrations made so far are kept.
        db.TransactionBegin()
        Try
        Dim i As Integer
        For i = 0 To fiArr.Length - 1

            Label1ImprotMassivaInCorso.Text = "Elaborazione in corso. Attendere " & vbNewLine & " file " & fiArr(i).ToString
            NomeFileXmlOriginale.Text = CartellaImportazMassiva.Text & "\" & fiArr(i).ToString

            Dim msg As String = "data ricezione sconoscuta: invio/ricezione integrato non attivo"
            If Ge.DtToString(DtRic.Value) <> Ge.Dt010180 Then
                msg = "data ricezione " & Ge.DtToString(DtRic.Value)
            End If

            Dim Fatt As EngineXml.FatturaElettronica = Nothing

            Dim byteArrRicevute() As Byte = {}
            Dim docXML As Object = Nothing
            Dim myMAPI = New EngineXml.MAPIobjects
            myMAPI = Nothing

            Dim msgErr As String = ""
            Dim msgOK As String = ""


            byteArrRicevute = ShowFileXml(Me, NomeFileXmlOriginale.Text, msg, docXML,
                                    False, "visualizzazione fattura da contabilizzare", myMAPI, True)

            ' A file that cannot be read is skipped. Its errors are logged only when docXML lists
            ' some; otherwise it is skipped without a message.
            If byteArrRicevute.Length > 0 Then
                Fatt = New EngineXml.FatturaElettronica(byteArrRicevute)
            Else
                If Not IsNothing(docXML) Then
                    Dim oListIn As List(Of String) = CType(docXML, List(Of String))
                    Dim err As String = String.Empty
                    For Each s As String In oListIn
                        err &= s & System.Environment.NewLine
                    Next
                    If err.Length > 0 Then
                        msgErr &= ControlChars.NewLine & "Si sono verificati questi errori nella lettura del file:" & System.Environment.NewLine & err
                        GoTo L_FineFor
                    End If

                End If
                GoTo L_FineFor
            End If



            ' The last argument lets bulk import accept invoices addressed to another VAT number,
            ' as chosen in the dialog.
            If Not VerifichePreliminariImportazFatturaXml(Fatt, NomeFileXmlOriginale.Text, msgErr, True, foImportMassava.AncheXmlDestinatiAdAltraPiva.Value) Then
                msgErr &= ControlChars.NewLine & "NON IMPORTATA" & ControlChars.NewLine & "-----------------------------------------------------------------"
                GoTo L_FineFor
            End If

            ' With a fixed registration date on the received register, an invoice dated after it
            ' is rejected. For example, an invoice of 10 March with a registration date of 5 March
            ' is not imported.
            If TipoRiva = "03" AndAlso Not foImportMassava.OptDataRegUgualeDataFat.Checked Then
                Dim DtFattura As Date = Fatt.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.Data
                If DtFattura > foImportMassava.DataRegMassiva.Value Then
                    msgSimula = "- data fattura " & Ge.DtToString(DtFattura) & " successiva alla data registrazione"
                    msgErr &= ControlChars.NewLine & "- data fattura " & Ge.DtToString(DtFattura) & " successiva alla data registrazione" & ControlChars.NewLine & "NON IMPORTATA" & ControlChars.NewLine & "-----------------------------------------------------------------"
                    GoTo L_FineFor
                End If
            End If

            Dim IvaPerCassa As Boolean = (Val(Ge.ReadINIfile(db, "Varie", "IvaPerCassa", "")) <> 0)

            If Not ImportaFatturaXml(Fatt,
                                     foImportMassava.CodImportazione.Value,
                                     msgOK,
                                     foImportMassava.Pagamento.Value,
                                     UsoCodIvaPredefPerImportXml,
                                     UsoCodIvaPredefPerImportXmlRicevute,
                                     foImportMassava.OptDataRegUgualeDataFat.Checked,
                                     foImportMassava.DataRegMassiva.Value,
                                     True,
                                     IvaPerCassa) Then
                ' A failed import discards the partial entry through the delete button and clears
                ' the Articolo 0 rows before moving to the next file.
                pElimina.PerformClick()
                db.Execute("delete from moviva where Articolo=0", True)
                db.Execute("delete from movimenti where Articolo=0", True)
                db.Execute("delete from scadenze where Articolo=0", True)
                msgOK &= ControlChars.NewLine & "NON IMPORTATA" & ControlChars.NewLine & "-----------------------------------------------------------------"
                GoTo L_FineFor
            End If

            '        N.fattura doppio
            If TipoRiva = "01" Then

                ' Val reads only the leading digits of the document number, so "125/A" gives 125
                ' to compare with the protocol.
                Dim NdocX As Long = Val(NDoc.Value)
                If foImportMassava.NprotUgualeNdoc.Value = True Then
                    NProt.Value = NdocX
                ElseIf NProt.Value <> NdocX AndAlso AccettataDiscordanzaProtocollo = False Then
                    Dim msgInfo As String = ""
                    msgInfo = "DISCORDANZA N.FATTURA CON N.PROTOCOLLO:"
                    msgInfo = msgInfo + vbNewLine + "Alla fattura n." + NDoc.Value + " (" + NdocX.ToString + ") viene assegnato il protocollo n. " + NProt.Value.ToString
                    msgInfo &= " conseguentemente tutte le fatture successive avranno n.protocollo discordante con il n.fattura"
                    msgInfo &= vbNewLine & "PROSEGUO UGUALMENTE?"
                    ' Answering Yes sets AccettataDiscordanzaProtocollo, so later mismatches are
                    ' not asked about again. Answering No discards the current entry and leaves
                    ' the loop. Files already processed are still committed unless the run is
                    ' simulated.
                    If MsgBox(msgInfo, MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                        msgInfo &= "   ---->selezionato NO"
                        msgOK &= vbNewLine & msgInfo
                        pElimina.PerformClick()
                        db.Execute("delete from moviva where Articolo=0", True)
                        db.Execute("delete from movimenti where Articolo=0", True)
                        db.Execute("delete from scadenze where Articolo=0", True)

                        ' Exit For bypasses L_FineFor, so this file's messages are appended here
                        ' instead.
                        CC(msgFinale, msgErr)
                        CC(msgFinale, msgOK)
                        Exit For
                    Else
                        msgInfo &= "   --->selezionato SI"
                        msgOK &= vbNewLine & msgInfo
                        AccettataDiscordanzaProtocollo = True
                    End If
                End If
            End If

            ' The report line shows the total VAT as deductible plus non-deductible VAT.
            msgOK &= ControlChars.NewLine & " imponibile " & Format(TotImponibile.Value, "###,###,##0.00") & " iva " & Format(TotIva.Value + TotIvaInd.Value, "###,###,##0.00") & " totale " & Format(TotFat.Value, "###,###,##0.00")

            '        conferma scrittura
            Dim MsgRest As String = ""
            ' FunzConferma writes the registration. If it fails, FunzElimina removes the entry and
            ' the file is logged as not imported.
            If Not FunzConferma(MsgRest) Then
                msgOK = msgOK + ControlChars.NewLine + "NON IMPORTATA" + ControlChars.NewLine + "IMPORTATA N.prot. " + NProt.Value.ToString + Est.Value.ToString + " N.doc." + NDoc.Value + ControlChars.NewLine + "-----------------------------------------------------------------"
                FunzElimina()
                GoTo L_FineFor
            End If

            msgOK = msgOK + ControlChars.NewLine + "IMPORTATA N.prot. " + NProt.Value.ToString + Est.Value.ToString + " N.doc." + NDoc.Value + " n.reg." + Articolo.Value.ToString + ControlChars.NewLine + "-----------------------------------------------------------------"


            ' Articolo values only advance through confirmed registrations, so the first non-zero
            ' value marks the start of the range.
            If PrimaRegImportazMassiva = 0 Then
                PrimaRegImportazMassiva = Articolo.Value
            End If
            UltimaRegImportazMassiva = Articolo.Value

L_FineFor:
            CC(msgFinale, msgErr)
            CC(msgFinale, msgOK)

            Me.Visible = True
        Next i
        Catch
            db.TransactionRollback()
            OperazAutomInCorso = False
            Label1ImprotMassivaInCorso.Visible = False
            Throw
        End Try

        ' In a simulated run everything is rolled back and the register's protocol and article
        ' fields are reset. A definitive run commits and reports the range of created
        ' registrations.
        If Simulata Then
            db.TransactionRollback()
            NprotEst.Value = ""
            ArticoloX.Value = 0
        Else
            db.TransactionCommit()
            CC(msgFinale, ControlChars.NewLine & "create registrazioni da n." & PrimaRegImportazMassiva.ToString & " a n." & UltimaRegImportazMassiva.ToString)

        End If

        db.Execute("delete from moviva where Articolo=0", True)
        db.Execute("delete from movimenti where Articolo=0", True)
        db.Execute("delete from scadenze where Articolo=0", True)

        OperazAutomInCorso = False
        Label1ImprotMassivaInCorso.Visible = False
        CC(msgFinale, "=================================================================")
        ' The accumulated report is saved under "ImportazFatture" whatever the outcome of each
        ' file.
        SalvaReport(msgFinale, "ImportazFatture", True)
        End Using
    End Sub

    ''' <summary>
    ''' Lists the file's directory and compares each entry with the full path using the = operator.
    ''' It returns the directory plus the matching entry's name, or an empty string when no entry
    ''' matches.
    ''' </summary>
    Private Function EsisteFileCaseSens(ByVal NomeFile As String) As String

        Dim fileInfoRef As New IO.FileInfo(NomeFile)
        Dim Dir As String = Path.GetDirectoryName(NomeFile)

        Dim fileList As String() = IO.Directory.GetFiles(Dir)
        Dim NomeFileCorretto As String = fileList.FirstOrDefault(Function(fn) fn = fileInfoRef.FullName)

        If Not String.IsNullOrEmpty(NomeFileCorretto) Then
            Return Dir & "\" & Path.GetFileName(NomeFileCorretto)
        End If
        Return ""
    End Function


End Class
