' Saves the invoice data edited in this control, kept as a header row DataRowI in TaInte and
' invoice rows in TaRighe of the dataset Ds, and produces the output files. ScriveRiga copies the
' invoice panel back into the current row DataRowR, first offering to carry changed counterparty
' data over to other rows that share the old identifiers; ScriveIntestazione does the same for the
' company header. pConferma_Click validates, writes the header, saves Ds with its schema, builds
' the XML through CreaFileXML, stores the progressive and optionally prints through Stampa. Stampa
' loads each row into the editing controls and reads them back, so it changes the shared DataRowR
' and NuovaRiga.
Imports GeneralCls

Partial Public Class ComunFattureDll
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Raised only at the end of a successful pConferma_Click, when the work was started from a CSV
    ''' name held in NomeFileCsvDaTalreDor.
    ''' </summary>
    Public Event FineLavoro As FineLavoroEventHandler

    ''' <summary>
    ''' DaImportazione set to True skips the propagation prompt, so no rows other than DataRowR are
    ''' changed.
    ''' </summary>
    Public Sub ScriveRiga(Optional ByVal DaImportazione As Boolean = False)

        ' DataRowR still holds the values it had before editing here, because the copy from the
        ' panel happens below, so this compares old and edited subject data joined into one string
        ' each. The check must run before that copy.
        If CStr(DataRowR.Item("IdPaese") + DataRowR.Item("PartitaIva") +
               DataRowR.Item("CodiceFiscale") + DataRowR.Item("Denominazione") +
               DataRowR.Item("Nome") + DataRowR.Item("Cognome") + DataRowR.Item("Indirizzo") +
               DataRowR.Item("NumeroCivico") + DataRowR.Item("Cap") + DataRowR.Item("Comune") +
               DataRowR.Item("Provincia") + DataRowR.Item("Nazione")) <>
              CStr(IdPaese.Value + PartitaIva.Value + CodiceFiscale.Value + Denominazione.Value + Nome.Value +
             Cognome.Value + Indirizzo.Value + NumeroCivico.Value + CAP.Value + Comune.Value + Provincia.Value + Nazione.Value) Then
            'è stato modificato uno dei dati anagrafich del codice fiscale partita iva, perciò vedo quante fatture sono
            'associate a questa partita
            Dim rr() As DataRow
            ' Finds every row with the old IdPaese, PartitaIva and CodiceFiscale, read from
            ' DataRowR before it is overwritten.
            rr = TaRighe.Select(Ge.Cw("IdPaese", "=", DataRowR("IdPaese")) & " and " &
                   Ge.Cw("PartitaIva", "=", DataRowR("PartitaIva")) & " and " &
               Ge.Cw("CodiceFiscale", "=", DataRowR("CodiceFiscale")))
            ' The user is asked only when more than one row shares those identifiers.
            If rr.Length > 1 Then
                If Not DaImportazione Then
                    If MsgBox("Sono stati modificati dati come partita iva, codice fiscale, o dati anagrafici del soggetto " + vbLf +
                               "Si vuole modificarli automaticamente su tutte le " + rr.Length.ToString + " fatture con la partita iva " + DataRowR("IdPaese") + DataRowR("PartitaIva") + " cf " + DataRowR("CodiceFiscale") + "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        ' Each matching row gets all twelve subject fields from the controls. If
                        ' DataRowR is among them it is written again by the panel copy below.
                        For i As Integer = 0 To rr.Length - 1
                            rr(i).Item("IdPaese") = IdPaese.Value
                            rr(i).Item("PartitaIva") = PartitaIva.Value
                            rr(i).Item("CodiceFiscale") = CodiceFiscale.Value
                            rr(i).Item("Denominazione") = Denominazione.Value
                            rr(i).Item("Nome") = Nome.Value
                            rr(i).Item("Cognome") = Cognome.Value
                            rr(i).Item("Indirizzo") = Indirizzo.Value
                            rr(i).Item("NumeroCivico") = NumeroCivico.Value
                            rr(i).Item("CAP") = CAP.Value
                            rr(i).Item("Comune") = Comune.Value
                            rr(i).Item("Provincia") = Provincia.Value
                            rr(i).Item("Nazione") = Nazione.Value
                        Next
                    End If
                Else 'importa
                    Dim Inte As Integer = 0
                End If
            End If
        End If

        With PanelRiga
            Dim o As Object
            For Each o In .Controls
                ' Only controls whose type is exactly iDatiX are copied. Each one's Name is used
                ' as the column name, so every such control on PanelRiga needs a matching column
                ' in the row.
                If o.GetType = GetType(iDatiX) Then
                    DataRowR.Item(o.name) = o.value
                End If
            Next
        End With
        Try
            ' Existing rows were edited in place, so only a new row is added to TaRighe. Any
            ' failure of the add is shown to the user and the method still returns normally.
            If NuovaRiga Then TaRighe.Rows.Add(DataRowR)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Fills DataRowI from the progressive, the iDatiX controls of PanelDatiDitta and the
    ''' description. Its column names come from the control names. pConferma_Click calls it before
    ''' Ds.WriteXml so the saved dataset holds the current header.
    ''' </summary>
    Private Sub ScriveIntestazione()
        DataRowI(InteProgressivoInvio.Name) = InteProgressivoInvio.Value
        Dim o As Object
        With PanelDatiDitta
            For Each o In .Controls
                If o.GetType = GetType(iDatiX) Then
                    DataRowI(o.name) = o.value
                End If
            Next
        End With
        DataRowI(Descrizione.Name) = Descrizione.Value
        ' A header row is added only for a new document; otherwise DataRowI is already in TaInte.
        If NuovoDoc Then TaInte.Rows.Add(DataRowI)
    End Sub
    Private Sub Stampa(ByVal NomeFileDs As String, ByVal NomeFileXML As String)
        Dim Mp As New MpuRe2.Mpu
        ' Opens the report; the two NuovaRiga calls and the header fields set below must come
        ' before the per-invoice rows.
        Mp.Apri(Nothing, "StTrasmDatiFatture", "base", False, 1, "StTrasmDatiFatture", 1)
        Mp.NuovaRiga()
        Mp.NuovaRiga()
        If OptDTRx.Checked Then Mp.StCampo("FattRicevuteEmesse", "Fatture ricevute")
        If OptDTEx.Checked Then Mp.StCampo("FattRicevuteEmesse", "Fatture emesse")
        Mp.StCampo("NomeFileXML", NomeFileXML)
        Mp.StCampo("NomeFileDS", NomeFileDs)
        Mp.StCampo("InteCodiceFiscaleDichiarante", InteCodiceFiscaleDichiarante.Value)
        Mp.StCampo("InteCodiceCarica", InteCodiceCarica.Value)
        Mp.StCampo("InteScrittaCodiceCarica", ComboCodicecarica.Text)
        Mp.StCampo("InteIdPaese", InteIdPaese.Value)
        Mp.StCampo("IntePartitaIVA", IntePartitaIva.Value)
        Mp.StCampo("InteCodiceFiscale", InteCodiceFiscale.Value)
        Mp.StCampo("InteDenominazione", InteDenominazione.Value)
        Mp.StCampo("InteNome", InteNome.Value)
        Mp.StCampo("InteCognome", InteCognome.Value)
        Mp.StCampo("InteIndirizzo", InteIndirizzo.Value)
        Mp.StCampo("InteNumeroCivico", InteNumeroCivico.Value)
        Mp.StCampo("InteCap", InteCap.Value)
        Mp.StCampo("InteComune", InteComune.Value)
        Mp.StCampo("InteProvincia", InteProvincia.Value)
        Mp.StCampo("InteNazione", InteNazione.Value)
        ' The total is the full row count, even when the licence check below stops the loop early.
        Mp.StCampo("Ntotalefatture", TaRighe.Rows.Count)
        Dim i As Integer
        For i = 0 To TaRighe.Rows.Count - 1
            ' Refresh forces the counter to redraw, since the loop runs on the UI thread without
            ' yielding.
            Label13.Text = i.ToString
            Label13.Refresh()
            If i = 4 Then
                ' Without a licence text starting with "OK", the loop exits when i reaches 4,
                ' after rows 0 to 3 are printed.
                If Mid(Licenza.Text, 1, 2) <> "OK" Then
                    MsgBox("Per creare il file xml completo occorre la licenza d'uso. In prova l'esportazione è limitata a 5 fatture.", MsgBoxStyle.Information)
                    Exit For
                End If
            End If
            ' Each row is loaded into the editing controls through SettaDatiRiga, and the printed
            ' values are read from those controls. After the loop DataRowR points to the last row
            ' processed and NuovaRiga is False.
            DataRowR = TaRighe.Rows(i)
            NuovaRiga = False
            SettaDatiRiga(0, True)
            Mp.NuovaRiga()
            Mp.StCampo("Nprogressivo", i + 1)
            Mp.StCampo("IdPaese", IdPaese.Value)
            Mp.StCampo("PartitaIVA", PartitaIva.Value)
            Mp.StCampo("CodiceFiscale", CodiceFiscale.Value)
            Mp.StCampo("Denominazione", Denominazione.Value)
            Mp.StCampo("Nome", Nome.Value)
            Mp.StCampo("Cognome", Cognome.Value)
            Mp.StCampo("Indirizzo", Indirizzo.Value)
            Mp.StCampo("NumeroCivico", NumeroCivico.Value)
            Mp.StCampo("Cap", CAP.Value)
            Mp.StCampo("Comune", Comune.Value)
            Mp.StCampo("Provincia", Provincia.Value)
            Mp.StCampo("Nazione", Nazione.Value)

            Mp.StCampo("TipoDocumento", ComboTipoDocumento.Text)
            Mp.StCampo("Data", Data.Value)
            Mp.StCampo("Numero", Numero.Value)
            ' The registration date is printed only for received invoices; for issued ones the
            ' field is blank.
            If OptDTRx.Checked Then
                Mp.StCampo("DataRegistrazione", DataRegistrazione.Value)
            Else
                Mp.StCampo("DataRegistrazione", "")
            End If
            Mp.StCampo("ImponibileImporto1", ImponibileImporto1.Value)
            Mp.StCampo("Aliquota1", Aliquota1.Value)
            Mp.StCampo("Natura1", " " + Natura1.Value)
            Mp.StCampo("Imposta1", Imposta1.Value)
            Mp.StCampo("Detraibile1", Detraibile1.Value)
            Mp.StCampo("Deducibile1", Deducibile1.Value)
            ' The description from the combo is printed only when the VAT group has a code;
            ' otherwise the field is not set. Each of the three VAT groups follows the same
            ' pattern.
            If EsigibilitaIVA1.Value <> "" Then
                Mp.StCampo("EsigibilitaIVA1", ComboEsigibilitaIVA1.Text)
            End If
            Mp.StCampo("ImponibileImporto2", ImponibileImporto2.Value)
            Mp.StCampo("Aliquota2", Aliquota2.Value)
            Mp.StCampo("Natura2", " " + Natura2.Value)
            Mp.StCampo("Imposta2", Imposta2.Value)
            Mp.StCampo("Detraibile2", Detraibile2.Value)
            Mp.StCampo("Deducibile2", Deducibile2.Value)
            If EsigibilitaIVA2.Value <> "" Then
                Mp.StCampo("EsigibilitaIVA2", ComboEsigibilitaIVA2.Text)
            End If
            Mp.StCampo("ImponibileImporto3", ImponibileImporto3.Value)
            Mp.StCampo("Aliquota3", Aliquota3.Value)
            Mp.StCampo("Natura3", " " + Natura3.Value)
            Mp.StCampo("Imposta3", Imposta3.Value)
            Mp.StCampo("Detraibile3", Detraibile3.Value)
            Mp.StCampo("Deducibile3", Deducibile3.Value)
            If EsigibilitaIVA3.Value <> "" Then
                Mp.StCampo("EsigibilitaIVA3", ComboEsigibilitaIVA3.Text)
            End If

            Mp.FineRiga()
        Next
        ' Closes the rows opened before the loop, then ends the report.
        Mp.FineRiga()
        Mp.FineRiga()
        Mp.FineStampa()
        Label13.Text = ""

    End Sub

#Region "+++ VARIABILI PUBBLICHE +++"

    ''' <summary>
    ''' Declared WithEvents, so its events can be handled by methods with a Handles clause.
    ''' </summary>
    Dim WithEvents xml As McXML
#End Region

    Private Sub pConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pConferma.Click
        Dim Messaggio As String

        Dim identif As String = ""
        ' The declarant's tax code is preferred; the company VAT number is used only when it is
        ' empty.
        If InteCodiceFiscaleDichiarante.Value <> "" Then identif = InteCodiceFiscaleDichiarante.Value Else identif = IntePartitaIva.Value

        ' For example, with identif "abc" the name starts with DirArchivi, then "ITABC_DF_", then
        ' the progressive from Ge.RiempieDiZeriSx with length 5, then ".xml".
        Dim NomeFileXML As String = DirArchivi & "IT" & UCase(identif) & "_DF_" & Ge.RiempieDiZeriSx(InteProgressivoInvio.Value, 5) & ".xml"

        ' Every check below runs before anything is written, so a failed check leaves the disk and
        ' the progressive unchanged.
        Messaggio = ControlliInte()
        If Messaggio <> "" Then
            MsgBox("Dati ditta:" & vbCrLf & Messaggio, MsgBoxStyle.Information)
            Exit Sub
        End If
        If FrameRiga.Visible Then
            Messaggio = "E'aperta una fattura: chiuderla prima di salvare"
            MsgBox(Messaggio, MsgBoxStyle.Information)
            Exit Sub
        End If
        If NomeFileDs.Value = "" Then
            Messaggio = "Inserire un nome nella casella 'nome salvataggio'"
            MsgBox(Messaggio, MsgBoxStyle.Information)
            Exit Sub
        End If
        If TaRighe.Rows.Count = 0 Then
            Messaggio = "Bisogna inserire almeno una fattura"
            MsgBox(Messaggio, MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Up to 1000 rows are accepted, and more than 1000 are rejected.
        If TaRighe.Rows.Count > 1000 Then
            Messaggio = "Il file xml può contenere massimo 1000 fatture"
            MsgBox(Messaggio, MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The folder is created if missing, so the existence check and the write below can work on
        ' a first run.
        If Not IO.Directory.Exists(DirArchivi) Then IO.Directory.CreateDirectory(DirArchivi)
        If IO.File.Exists(DirArchivi + "\" + NomeFileDs.Value + EstensioneDTEDTR) Then
            If MsgBox(NomeFileDs.Value + " esiste già" + ControlChars.Lf + "Vuoi sostituirlo?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        ' The header must be in Ds before it is written to disk.
        ScriveIntestazione()

        Try
            ' WriteSchema stores the table structure with the data, so the file can be read back
            ' into a dataset with the same columns.
            Ds.WriteXml(DirArchivi + NomeFileDs.Value + EstensioneDTEDTR, XmlWriteMode.WriteSchema)
        Catch ex As Exception
            Messaggio = "Non è possibile scrivere il file: " + vbCrLf + DirArchivi + NomeFileDs.Value + EstensioneDTEDTR
            MsgBox(Messaggio, MsgBoxStyle.Exclamation)
            Exit Sub
        End Try

        McTab2.SelectedPage = TabDatiFatture
        Cursor = Cursors.WaitCursor
        FrameRiga.Visible = False

        If TaRighe.Rows.Count - 1 > 800 Then MsgBox("L'operazione protrebbe richiedere alcuni minuti", MsgBoxStyle.Information)
        ' Covers row indices 0 to Count-1, every invoice. CreaFileXML reports success as a
        ' Boolean.
        Dim OkXml As Boolean = CreaFileXML(0, TaRighe.Rows.Count - 1, NomeFileXML)
        Cursor = Cursors.Default
        Label13.Text = ""
        ' On failure the method stops, so the progressive is not saved and nothing is printed.
        If Not OkXml Then Exit Sub
        ' Only a new document advances the stored progressive, and only after the XML file was
        ' created.
        If NuovoDoc Then SaveSetting("TalreDor", "Cartelle", "ProgressivoInvioFileFatture", InteProgressivoInvio.Value)
        If CheckStampo.Checked Then
            Stampa(DirArchivi + NomeFileDs.Value + EstensioneDTEDTR, NomeFileXML)

        End If

        ' When started from a CSV the host is told through FineLavoro; otherwise the file grid is
        ' refreshed with the saved name selected and the initial view is shown.
        If NomeFileCsvDaTalreDor.Text <> "" Then
            RaiseEvent FineLavoro()
        Else
            RiempieGrdFiles(NomeFileDs.Value)
            VideataIniziale()
        End If
    End Sub

End Class
