' Handles the logic of the periodic VAT settlement control: it recomputes payable versus credit
' VAT when amounts lose focus, imports cover-page data from a semicolon CSV, resets and loads
' module fields, and generates the XML file. Modules are addressed by a prefix "L1", "L2" or "L3"
' that selects the matching set of controls, so the same routines serve all three. Creating the
' file runs the checks unless they are disabled. It then builds the header, the cover page and,
' when the licence text starts with "OK", the module data through McXML, wraps them in the root
' element and writes them to a path chosen in the configured folder.
Imports ComunicazioniAEdll.FunzioniComuni
Imports ComunicazioniAEdll.ComunLiqIvaDLL

Partial Public Class ComunLiqIvaDLL
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Recomputes row L2 when the collectable VAT field loses focus: collectable minus deducted
    ''' goes to IvaDovuta when positive, otherwise its absolute value goes to IvaCredito, so at most
    ''' one of the two is non-zero. E.g. 1000 and 400 give Dovuta 600, Credito 0; 400 and 1000 give
    ''' Dovuta 0, Credito 600; equal values give both 0.
    ''' </summary>
    Private Sub L2IvaEsigibile_LostFocus(sender As Object, e As System.EventArgs) Handles L2IvaEsigibile.LostFocus
        Dim Dif As Decimal = L2IvaEsigibile.Value - L2IvaDetratta.Value
        If Dif > 0 Then
            L2IvaDovuta.Value = Dif
            L2IvaCredito.Value = 0
        Else
            L2IvaDovuta.Value = 0
            L2IvaCredito.Value = Dif * -1
        End If
    End Sub

    ''' <summary>
    ''' Same calculation as the collectable handler, so leaving either field refreshes the result
    ''' whichever was edited last.
    ''' </summary>
    Private Sub L2IvaDetratta_LostFocus(sender As Object, e As System.EventArgs) Handles L2IvaDetratta.LostFocus
        Dim Dif As Decimal = L2IvaEsigibile.Value - L2IvaDetratta.Value
        If Dif > 0 Then
            L2IvaDovuta.Value = Dif
            L2IvaCredito.Value = 0
        Else
            L2IvaDovuta.Value = 0
            L2IvaCredito.Value = Dif * -1
        End If
    End Sub

    ''' <summary>
    ''' Row L3 counterpart of the L2 collectable handler, with the same sign rule.
    ''' </summary>
    Private Sub L3IvaEsigibile_LostFocus(sender As Object, e As System.EventArgs) Handles L3IvaEsigibile.LostFocus
        Dim Dif As Decimal = L3IvaEsigibile.Value - L3IvaDetratta.Value
        If Dif > 0 Then
            L3IvaDovuta.Value = Dif
            L3IvaCredito.Value = 0
        Else
            L3IvaDovuta.Value = 0
            L3IvaCredito.Value = Dif * -1
        End If
    End Sub

    ''' <summary>
    ''' Row L3 counterpart of the L2 deducted handler.
    ''' </summary>
    Private Sub L3IvaDetratta_LostFocus(sender As Object, e As System.EventArgs) Handles L3IvaDetratta.LostFocus
        Dim Dif As Decimal = L3IvaEsigibile.Value - L3IvaDetratta.Value
        If Dif > 0 Then
            L3IvaDovuta.Value = Dif
            L3IvaCredito.Value = 0
        Else
            L3IvaDovuta.Value = 0
            L3IvaCredito.Value = Dif * -1
        End If
    End Sub

    ''' <summary>
    ''' Imports cover-page data from a CSV. The first line must be record type "10" with tax code,
    ''' year, VAT number, signature and intermediary tax code in that order; a non-empty
    ''' intermediary also sets the commitment to "1", the commitment date to now and clears the
    ''' intermediary signature.
    ''' </summary>
    Private Sub PCaricaDatiDaCsv_Click(sender As Object, e As System.EventArgs) Handles PCaricaDatiDaCsv.Click

        Dim NomeFile As String = Ge.SfogliaFile("", "", "csv", True, "")
        ' An empty name stops the import before anything is read or changed.
        If NomeFile = "" Then Exit Sub
        If Not Ge.EsisteFile(NomeFile) Then
            MsgBox("Il file selezionato non esiste", MsgBoxStyle.Information)
        Else
            Using SR As New System.IO.StreamReader(NomeFile)
            Dim Riga() As String = LeggeRigaCSV(SR)
            If Riga Is Nothing Then
                MsgBox("Raggiunta la fine del file prima del previsto")
            ElseIf Riga(0) <> "10" Then
                MsgBox("Non trovo il record 10 sul file csv")
            Else
                ' A record 10 with fewer than six fields makes one of these indexes throw, since
                ' the split array is used without a length check.
                CodiceFiscale.Value = Riga(1)
                AnnoImposta.Value = Riga(2)
                PartitaIVA.Value = Riga(3)
                FirmaDichiarazione.Value = Riga(4)
                CFIntermediario.Value = Riga(5)
                If CFIntermediario.Value <> "" Then
                    ImpegnoPresentazione.Value = "1"
                    DataImpegno.Value = Now
                    FirmaIntermediario.Value = False
                End If

                '******************************************************
                '*** Sezione Dati per Lx
                '******************************************************

recordX:

                ' Each following line is read in turn: records with code "20" jump back to read
                ' the next line without changing any control, a first field that is empty (a line
                ' starting with a semicolon) ends quietly, and end of file or any other code shows
                ' a message. Since LeggeRigaCSV returns Nothing for a blank line, a blank line
                ' gets the end-of-file message.
                Riga = LeggeRigaCSV(SR)
                If Riga Is Nothing Then
                    MsgBox("Raggiunta la fine del file prima del previsto")
                ElseIf Riga(0) = "" Then
                    '*** fine file

                ElseIf Riga(0) <> "20" Then
                    MsgBox("Non trovo il recor 20 sul file csv")
                Else
                    GoTo recordX
                End If
            End If
            SR.Close()
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Reads one line and returns its semicolon-separated fields with every double quote removed,
    ''' or Nothing when ReadLine returns Nothing. Because VB string comparison treats Nothing and ""
    ''' as equal, an empty line also yields Nothing. Quoted fields containing semicolons are still
    ''' split at them.
    ''' </summary>
    Private Function LeggeRigaCSV(R As System.IO.StreamReader) As String()
        Dim Riga As String = R.ReadLine
        If Riga <> Nothing Then
            ' Ampersands are replaced before splitting, so "A&B" becomes "A e B" in whatever field
            ' holds it.
            Riga = Riga.Replace("&", " e ")
            Dim Campi As String() = Riga.Split(";")
            ' The function result is the same array reference, so the quote removal in the loop
            ' below is visible to the caller.
            LeggeRigaCSV = Campi

            For Ik = 0 To Campi.Length - 1
                Campi(Ik) = Campi(Ik).Replace("""", "")
            Next
        End If

    End Function

    ''' <summary>
    ''' Puts the cover page back to defaults: fixed supply code and software identifier, tax year
    ''' 2017, both signatures set, commitment "1" dated now, and the identifying codes empty.
    ''' </summary>
    Private Sub AzzeraDatiFrontespizio()
        CodiceFornitura.Value = "IVP18"
        IdentificativoProdSoftware.Value = "01234567890"
        IdSistema.Value = ""
        CodiceFiscale.Value = ""
        AnnoImposta.Value = 2017
        PartitaIVA.Value = ""
        FirmaDichiarazione.Value = True
        CFIntermediario.Value = ""
        ImpegnoPresentazione.Value = "1"
        DataImpegno.Value = Now
        FirmaIntermediario.Value = True
        FlagConferma.Value = False
        PIVAControllante.Value = ""
        UltimoMese.Value = ""
        LiquidazioneGruppo.Value = False

        ' The declarant fields are cleared too; pCreaFile_Click later copies CFDichiarante and
        ' CodiceCaricaDichiarante into CodiceFiscaleDichiarante and CodiceCarica.
        CFDichiarante.Value = ""
        CodiceCaricaDichiarante.Value = ""
        CodiceFiscaleSocieta.Value = ""
        CodiceFiscaleDichiarante.Value = ""
        CodiceCarica.Value = ""

    End Sub

    ''' <summary>
    ''' Clears one module's fields, reached through CampoModulo by prefix and field name. The module
    ''' number is the prefix digit, e.g. "L3" gives 3; every amount goes to 0 and every code to
    ''' empty.
    ''' </summary>
    Private Sub AzzeraImporti(ByVal Lx As String)
        CampoModulo(Lx, "Modulo").Value = Val(Mid(Lx, 2, 1))
        CampoModulo(Lx, "Mese").Value = ""
        CampoModulo(Lx, "Trimestre").Value = ""
        CampoModulo(Lx, "Subfornitura").Value = False
        CampoModulo(Lx, "EventiEccezionali").Value = ""
        CampoModulo(Lx, "TotaleOperazioniAttive").Value = 0
        CampoModulo(Lx, "TotaleOperazioniPassive").Value = 0
        CampoModulo(Lx, "IvaEsigibile").Value = 0
        CampoModulo(Lx, "IvaDetratta").Value = 0
        CampoModulo(Lx, "IvaDovuta").Value = 0
        CampoModulo(Lx, "IvaCredito").Value = 0
        CampoModulo(Lx, "DebitoPrecedente").Value = 0
        CampoModulo(Lx, "CreditoPeriodoPrecedente").Value = 0
        CampoModulo(Lx, "CreditoAnnoPrecedente").Value = 0
        CampoModulo(Lx, "VersamentiAutoUE").Value = 0
        CampoModulo(Lx, "CreditiImposta").Value = 0
        CampoModulo(Lx, "InteressiDovuti").Value = 0
        CampoModulo(Lx, "Metodo").Value = ""
        CampoModulo(Lx, "Acconto").Value = 0
        CampoModulo(Lx, "ImportoDaVersare").Value = 0
        CampoModulo(Lx, "ImportoACredito").Value = 0

    End Sub

    ''' <summary>
    ''' Resets the module, then maps the month/quarter combo. "01" to "12" set Mese without the
    ''' leading zero ("07" gives "7"), "T1" to "T3" set Trimestre 1 to 3 and "T4" sets it to "5";
    ''' any other value leaves both empty after the reset.
    ''' </summary>
    Private Sub CaricaImporti(ByVal Lx As String)
        AzzeraImporti(Lx)

        Select Case ComboModulo(Lx, "MeseTrim").Value
            Case "01" : CampoModulo(Lx, "Mese").Value = "1"
            Case "02" : CampoModulo(Lx, "Mese").Value = "2"
            Case "03" : CampoModulo(Lx, "Mese").Value = "3"
            Case "04" : CampoModulo(Lx, "Mese").Value = "4"
            Case "05" : CampoModulo(Lx, "Mese").Value = "5"
            Case "06" : CampoModulo(Lx, "Mese").Value = "6"
            Case "07" : CampoModulo(Lx, "Mese").Value = "7"
            Case "08" : CampoModulo(Lx, "Mese").Value = "8"
            Case "09" : CampoModulo(Lx, "Mese").Value = "9"
            Case "10" : CampoModulo(Lx, "Mese").Value = "10"
            Case "11" : CampoModulo(Lx, "Mese").Value = "11"
            Case "12" : CampoModulo(Lx, "Mese").Value = "12"
            Case "T1" : CampoModulo(Lx, "Trimestre").Value = "1"
            Case "T2" : CampoModulo(Lx, "Trimestre").Value = "2"
            Case "T3" : CampoModulo(Lx, "Trimestre").Value = "3"
            Case "T4" : CampoModulo(Lx, "Trimestre").Value = "5"
        End Select

    End Sub

    Private Sub pCreaFile_Click(sender As Object, e As System.EventArgs) Handles pCreaFile.Click
        Dim ModuliCompilati As Integer
        ' Copied before the checks and the XML so the header carries the declarant's values.
        CodiceFiscaleDichiarante.Value = CFDichiarante.Value
        CodiceCarica.Value = CodiceCaricaDichiarante.Value

        If Not CheckNoControlli.Checked Then
            If Not ControlloDatiFrontespizio() Then Exit Sub

            ' Each line is a single-line If whose Else binds to the inner If. A module that is not
            ' filled is skipped, a filled one whose check returns -1 is counted, and any other
            ' result aborts the whole creation; e.g. L1 passing and L2 failing stops before L3 is
            ' checked.
            If ModuloCompilato("L1") Then If ControlliDatiLiquidazioneX("L1") = -1 Then ModuliCompilati += 1 Else Exit Sub
            If ModuloCompilato("L2") Then If ControlliDatiLiquidazioneX("L2") = -1 Then ModuliCompilati += 1 Else Exit Sub
            If ModuloCompilato("L3") Then If ControlliDatiLiquidazioneX("L3") = -1 Then ModuliCompilati += 1 Else Exit Sub

            ' With checks enabled, at least one filled module that passes is required; with
            ' CheckNoControlli ticked all checks are bypassed, even with zero modules.
            If ModuliCompilati = 0 Then
                MsgBox("Compilare almeno un modulo con una liquidazione periodica", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If

        ' McXML collects elements opened with Elemento and closed with Chiudi, and St returns the
        ' text, so every Elemento below is matched by a Chiudi in nesting order.
        Dim Xml As New McXML

        Xml.Elemento("iv:Intestazione", "", Nothing)
        XmlElementoSenzaLivelli("LiqIva", CodiceFornitura, True, Xml)
        XmlElementoSenzaLivelli("LiqIva", CodiceFiscaleDichiarante, False, Xml)
        XmlElementoSenzaLivelli("LiqIva", CodiceCarica, False, Xml)
        XmlElementoSenzaLivelli("LiqIva", IdSistema, False, Xml)
        Xml.Chiudi("iv:Intestazione")


        ' One communication per file, always with this fixed identifier.
        Xml.Elemento("iv:Comunicazione", "identificativo=""00001""", Nothing)
        Xml.Elemento("iv:Frontespizio", "", Nothing)
        XmlElementoSenzaLivelli("LiqIva", CodiceFiscale, True, Xml)
        XmlElementoSenzaLivelli("LiqIva", AnnoImposta, True, Xml)
        XmlElementoSenzaLivelli("LiqIva", PartitaIVA, True, Xml)
        ' The controlling-company group is written only when its VAT number is present, and only
        ' the VAT number is mandatory within it.
        If PIVAControllante.Value <> "" Then
            XmlElementoSenzaLivelli("LiqIva", PIVAControllante, True, Xml)
            If UltimoMese.Value <> "iv:" Then XmlElementoSenzaLivelli("LiqIva", UltimoMese, False, Xml)
            XmlElementoSenzaLivelli("LiqIva", LiquidazioneGruppo, False, Xml)
        End If

        ' The declarant group is written only when the declarant tax code is filled.
        If CFDichiarante.Value <> "" Then
            XmlElementoSenzaLivelli("LiqIva", CFDichiarante, True, Xml)
            XmlElementoSenzaLivelli("LiqIva", CodiceCaricaDichiarante, False, Xml)
            XmlElementoSenzaLivelli("LiqIva", CodiceFiscaleSocieta, False, Xml)
        End If

        XmlElementoSenzaLivelli("LiqIva", FirmaDichiarazione, True, Xml)

        ' The intermediary group is written only with an intermediary tax code; its commitment and
        ' date are then mandatory.
        If CFIntermediario.Value <> "" Then
            XmlElementoSenzaLivelli("LiqIva", CFIntermediario, True, Xml)
            XmlElementoSenzaLivelli("LiqIva", ImpegnoPresentazione, True, Xml)
            XmlElementoSenzaLivelli("LiqIva", DataImpegno, True, Xml)
            XmlElementoSenzaLivelli("LiqIva", FirmaIntermediario, False, Xml)
        End If

        XmlElementoSenzaLivelli("LiqIva", FlagConferma, False, Xml)
        XmlElementoSenzaLivelli("LiqIva", IdentificativoProdSoftware, False, Xml)
        Xml.Chiudi("iv:Frontespizio")


        ' A shared counter is passed ByRef so numbering is consecutive over filled modules: with
        ' L1 and L3 filled and L2 empty, they become modules 1 and 2.
        Dim NumeroModulo As Integer = 0

        ' Without a licence text starting with "OK", the file is still written but has no
        ' DatiContabili, and the final message marks it as a trial.
        If Mid(Licenza.Text, 1, 2) = "OK" Then
            Xml.Elemento("iv:DatiContabili", "", Nothing)

            XmlModulo("L1", Xml, NumeroModulo)
            XmlModulo("L2", Xml, NumeroModulo)
            XmlModulo("L3", Xml, NumeroModulo)

            Xml.Chiudi("iv:DatiContabili")
        End If


        Xml.Chiudi("iv:Comunicazione")

        ' The XML declaration and root element are added around McXML's text here, so the iv
        ' prefix used by every element is declared once at the top.
        Dim S As String = "<?xml version=""1.0"" encoding=""UTF-8"" standalone=""yes""?>" & vbCrLf
        S += "<iv:Fornitura xmlns:iv=""urn:www.agenziaentrate.gov.it:specificheTecniche:sco:ivp"" xmlns:ds=""http://www.w3.org/2000/09/xmldsig#"">" & vbCrLf
        S += Xml.St & vbCrLf
        S += "</iv:Fornitura>"

        ' The folder is checked only after the XML is built; if it is missing, a message is shown
        ' and nothing is written.
        If Not Ge.EsisteCartella(CartComunLiqIva.Value) Then
            Ge.MsgBlu(CartComunLiqIva, "La cartella " & CartComunLiqIva.Value & " non esiste", Me.ParentForm, 0, 0)
            Exit Sub
        End If

        ' The proposed name is "IT", the upper-cased tax code, "_LI_" and the progressive passed
        ' through Ge.RiempieDiZeriSx with width 5.
        Dim NomeFile As String = Ge.SfogliaFile(CartComunLiqIva.Value, "IT" & UCase(CodiceFiscale.Value) & "_LI_" & Ge.RiempieDiZeriSx(ProgressivoUnivocoFileLiqIva.Value, 5), "xml", False, "")
        If NomeFile = "" Then Exit Sub

        ' StreamWriter built from a path writes UTF-8, matching the declared encoding.
        Using SW As New System.IO.StreamWriter(NomeFile)
            SW.Write(S)
        End Using

        ' The progressive is saved to the VB application settings as currently shown, after the
        ' file is written; this handler does not increment it.
        SaveSetting("TalreDor", "Cartelle", "ProgressivoUnivocoFileLiqIva", ProgressivoUnivocoFileLiqIva.Value)

        Dim Messaggio As String = ""
        If Mid(Licenza.Text, 1, 2) <> "OK" Then Messaggio = vbCrLf & "Si tratta di prova, per creare il file reale occorre la licenza d'uso."
        MsgBox("Il file" & vbLf & NomeFile & vbLf & "E' stato creato" & Messaggio, MsgBoxStyle.Information)
        Stampa(NomeFile)
    End Sub

    ''' <summary>
    ''' Writes one iv:Modulo for a filled module. It increments the counter and stores it in the
    ''' NumeroModulo field, then emits the optional elements: strings only when non-empty, amounts
    ''' only when non-zero, Subfornitura only when True. The call order fixes the element order in
    ''' the file.
    ''' </summary>
    Private Sub XmlModulo(ByVal Lx As String, ByVal Xml As McXML, ByRef NumeroModulo As Integer)
        If ModuloCompilato(Lx) = False Then Exit Sub

        NumeroModulo += 1

        Xml.Elemento("iv:Modulo", "", Nothing)
        CampoModulo(Lx, "NumeroModulo").Value = NumeroModulo.ToString
        XmlElementoSenzaLivelli("LiqIva", CampoModulo(Lx, "NumeroModulo"), False, Xml)

        If CampoModulo(Lx, "Mese").Value <> "" Then XmlElementoSenzaLivelli("LiqIva", CampoModulo(Lx, "Mese"), False, Xml)
        If CampoModulo(Lx, "Trimestre").Value <> "" Then XmlElementoSenzaLivelli("LiqIva", CampoModulo(Lx, "Trimestre"), False, Xml)
        If CampoModulo(Lx, "Subfornitura").Value = True Then XmlElementoSenzaLivelli("LiqIva", CampoModulo(Lx, "Subfornitura"), False, Xml)
        If CampoModulo(Lx, "EventiEccezionali").Value <> "" Then XmlElementoSenzaLivelli("LiqIva", CampoModulo(Lx, "EventiEccezionali"), False, Xml)

        If CampoModulo(Lx, "TotaleOperazioniAttive").Value <> 0 Then XmlElementoSenzaLivelli("LiqIva", CampoModulo(Lx, "TotaleOperazioniAttive"), False, Xml)
        If CampoModulo(Lx, "TotaleOperazioniPassive").Value <> 0 Then XmlElementoSenzaLivelli("LiqIva", CampoModulo(Lx, "TotaleOperazioniPassive"), False, Xml)

        If CampoModulo(Lx, "IvaEsigibile").Value <> 0 Then XmlElementoSenzaLivelli("LiqIva", CampoModulo(Lx, "IvaEsigibile"), False, Xml)
        If CampoModulo(Lx, "IvaDetratta").Value <> 0 Then XmlElementoSenzaLivelli("LiqIva", CampoModulo(Lx, "IvaDetratta"), False, Xml)
        If CampoModulo(Lx, "IvaDovuta").Value <> 0 Then XmlElementoSenzaLivelli("LiqIva", CampoModulo(Lx, "IvaDovuta"), False, Xml)
        If CampoModulo(Lx, "IvaCredito").Value <> 0 Then XmlElementoSenzaLivelli("LiqIva", CampoModulo(Lx, "IvaCredito"), False, Xml)

        If CampoModulo(Lx, "DebitoPrecedente").Value <> 0 Then XmlElementoSenzaLivelli("LiqIva", CampoModulo(Lx, "DebitoPrecedente"), False, Xml)
        If CampoModulo(Lx, "CreditoPeriodoPrecedente").Value <> 0 Then XmlElementoSenzaLivelli("LiqIva", CampoModulo(Lx, "CreditoPeriodoPrecedente"), False, Xml)
        If CampoModulo(Lx, "CreditoAnnoPrecedente").Value <> 0 Then XmlElementoSenzaLivelli("LiqIva", CampoModulo(Lx, "CreditoAnnoPrecedente"), False, Xml)
        If CampoModulo(Lx, "VersamentiAutoUE").Value <> 0 Then XmlElementoSenzaLivelli("LiqIva", CampoModulo(Lx, "VersamentiAutoUE"), False, Xml)

        If CampoModulo(Lx, "CreditiImposta").Value <> 0 Then XmlElementoSenzaLivelli("LiqIva", CampoModulo(Lx, "CreditiImposta"), False, Xml)

        If CampoModulo(Lx, "InteressiDovuti").Value <> 0 Then XmlElementoSenzaLivelli("LiqIva", CampoModulo(Lx, "InteressiDovuti"), False, Xml)

        If CampoModulo(Lx, "Metodo").Value <> "" Then XmlElementoSenzaLivelli("LiqIva", CampoModulo(Lx, "Metodo"), False, Xml)

        If CampoModulo(Lx, "Acconto").Value <> 0 Then XmlElementoSenzaLivelli("LiqIva", CampoModulo(Lx, "Acconto"), False, Xml)

        If CampoModulo(Lx, "ImportoDaVersare").Value <> 0 Then XmlElementoSenzaLivelli("LiqIva", CampoModulo(Lx, "ImportoDaVersare"), False, Xml)
        If CampoModulo(Lx, "ImportoACredito").Value <> 0 Then XmlElementoSenzaLivelli("LiqIva", CampoModulo(Lx, "ImportoACredito"), False, Xml)


        Xml.Chiudi("iv:Modulo")
    End Sub

    ''' <summary>
    ''' Writes one control as a single element named after the control, with an L1 to L3 prefix
    ''' stripped, so "L2IvaDovuta" becomes iv:IvaDovuta. Obbligatorio forces writing even when the
    ''' value is empty, false or zero.
    ''' </summary>
    Private Sub XmlElementoSenzaLivelliOld(ByVal OggettoIdati As BrariZa.iDatiText, ByVal Obbligatorio As Boolean, ByVal Xml As McXML)
        Dim Nome As String = ""
        Dim Rigo As String = Mid(OggettoIdati.Name, 1, 2)
        If Rigo = "L1" OrElse Rigo = "L2" OrElse Rigo = "L3" Then
            Nome = Mid(OggettoIdati.Name, 3, 100)
        Else
            Nome = OggettoIdati.Name
        End If


        Select Case OggettoIdati.zTipo
            Case GetType(String)
                If Obbligatorio Or OggettoIdati.Value <> "" Then
                    Xml.Elemento("iv:" & Nome, "", OggettoIdati.Value)
                    Xml.Chiudi("iv:" & Nome)
                End If
            Case GetType(Boolean)
                ' Booleans are written as "0" or "1"; a false value that is not mandatory is
                ' omitted, so "0" appears only for mandatory fields.
                If Obbligatorio Or OggettoIdati.Value = True Then
                    If OggettoIdati.Value = False Then
                        Xml.Elemento("iv:" & Nome, "", "0")
                    Else
                        Xml.Elemento("iv:" & Nome, "", "1")
                    End If
                    Xml.Chiudi("iv:" & Nome)
                End If
            Case GetType(DateTime)
                ' Dates are written as eight digits: day, month and four-digit year with leading
                ' zeros. A date equal to Ge.Dt010180 is omitted unless mandatory.
                If Obbligatorio Or OggettoIdati.Value <> Ge.Dt010180 Then
                    Xml.Elemento("iv:" & Nome, "", Format(OggettoIdati.Value, "ddMMyyyy"))
                    Xml.Chiudi("iv:" & Nome)
                End If
            Case GetType(Int16)
                ' caso solo ProgressivoModulo (che però qui non c'è)
                If Obbligatorio Or OggettoIdati.Value <> 0 Then
                    Xml.Elemento("iv:" & Nome, "", OggettoIdati.Value.ToString)
                    Xml.Chiudi("iv:" & Nome)
                End If
            Case GetType(Decimal)
                If Obbligatorio Or OggettoIdati.Value <> 0 Then
                    ' Decimals always get two decimals, with the separator taken from the current
                    ' culture.
                    Xml.Elemento("iv:" & Nome, "", Format(OggettoIdati.Value, "0.00"))
                    Xml.Chiudi("iv:" & Nome)
                End If
            Case Else
                ' An unexpected type shows a critical message and writes nothing for that control.
                MsgBox(OggettoIdati.zCaption & " ztipo " & OggettoIdati.zTipo.ToString & " non previsto", MsgBoxStyle.Critical)
        End Select
    End Sub

End Class
