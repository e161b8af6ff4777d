' Imports invoice data into this user control and manages its saved documents. A
' semicolon-separated CSV is parsed line by line: a 'Ditta' row fills the header controls, and
' each DTE or DTR row becomes a row of TaRighe. Every step of the import is logged through Fi.
' Double-clicking a saved file in GrdFiles reloads a DataSet from XML, fills the header through
' CaricaDatiInte, and lets ConfrDB add any columns the file lacks before the grid is redrawn. A
' separate button writes a small cancellation XML that names an earlier file by its IdFile,
' numbered by a progressive counter kept in the user settings.
Imports GeneralClass
Imports BrariZa.ClsFE
Imports BrariZa


Partial Public Class ComunFattureDll
    Inherits UserControl


    ''' <summary>
    ''' Returns True only when the whole file has been read and loaded; every failure jumps to
    ''' USCITA with Esito still False. Rows already written to TaRighe before an abort are left
    ''' there, since nothing here removes them.
    ''' </summary>
    Private Function FunzImportaCsv(ByVal NomeFileCsv As String) As Boolean
        Dim S As String, I As Integer, J As Integer, EsiteFile As Boolean
        Dim Appo As String, NumFatture As Integer
        Dim Vettore() As String, VettAppo() As String, LunN As Integer

        Dim ix As Integer

        Dim Esito As Boolean = False

        ' The report goes to Fi as plain text lines; problems found during the import are written
        ' there, and the only message box is the invoice number truncation.
        Fi.WriteLine("------------ Report importazione File " & NomeFileCsv & " ---------------")
        '------------- controllo se il file esiste
        EsiteFile = Ge.EsisteFile(NomeFileCsv)
        If Not EsiteFile Then
            S = "Il file " & NomeFileCsv & " non esiste"
            Fi.WriteLine(S)
            GoTo USCITA
        End If

        NumFatture = 0
        ' Triggers the new-file button's click handler before any line is read, so the imported
        ' rows go into the document that handler prepares.
        pNuovoFile.PerformClick()


        '------------ leggo il csv
        Try
            Appo = System.IO.File.ReadAllText(NomeFileCsv)
        Catch ex As Exception
            S = "Impossibile aprire il file" & vbLf & ex.ToString
            Fi.WriteLine(S)
            GoTo USCITA
        End Try

        ' Splits the text into lines and drops empty entries, so blank lines and a trailing
        ' newline are not read as rows; a file with no text gives zero lines and is rejected just
        ' below.
        Vettore = Appo.Split("" & vbCrLf, 99999, StringSplitOptions.RemoveEmptyEntries)
        LunN = Vettore.Length - 1
        If LunN < 0 Then
            S = "File incompatibile, impossibile importare"
            Fi.WriteLine(S)

            GoTo USCITA
        End If

        ''------------ trasferisco nella griglia
        For I = 0 To LunN

            ' Shows the index of the line being read and repaints the label at once, because the
            ' loop keeps the UI thread busy until the import ends.
            Label13.Text = I.ToString
            Label13.Refresh()

            VettAppo = Vettore(I).Split(";")


            ' LunN is reused for the field count, but a Visual Basic For loop evaluates its upper
            ' bound only once at its start, so this does not change how many lines the outer loop
            ' reads.
            LunN = VettAppo.Length - 1
            ' Each field first loses its double quotes so they are not turned into spaces, then is
            ' filtered, then trimmed so spaces from replaced characters at the ends disappear.
            ' Example: "#12" in quotes becomes #12, then " 12", then "12".
            For J = 0 To LunN
                VettAppo(J) = VettAppo(J).Replace("""", "")
                VettAppo(J) = ToglieChrNonAmmessi(VettAppo(J))
                VettAppo(J) = VettAppo(J).Trim
            Next

            ' The header row is recognised without regard to case and reads fixed positions 1 to
            ' 14, so it needs at least 15 fields.
            If UCase(VettAppo(0)) = UCase("Ditta") Then
                InteCodiceFiscaleDichiarante.Value = VettAppo(1)
                InteCodiceCarica.Value = VettAppo(2)
                InteIdPaese.Value = VettAppo(3)
                IntePartitaIva.Value = VettAppo(4)
                InteCodiceFiscale.Value = VettAppo(5)
                InteDenominazione.Value = VettAppo(6)
                InteNome.Value = VettAppo(7)
                InteCognome.Value = VettAppo(8)
                InteIndirizzo.Value = VettAppo(9)
                InteNumeroCivico.Value = VettAppo(10)
                InteCap.Value = VettAppo(11)
                InteComune.Value = VettAppo(12)
                InteProvincia.Value = UCase(VettAppo(13))
                InteNazione.Value = VettAppo(14)
                ' "it", "Italia" or "ITALIA" in any case become "IT"; any other country value is
                ' kept as written.
                If UCase(InteNazione.Value) = UCase("IT") Or UCase(InteNazione.Value) = UCase("ITALIA") Then
                    InteNazione.Value = "IT"
                End If

            Else
                ' Unlike 'Ditta', the row type is compared with case, so "dte" is logged as a
                ' wrong type and skipped while the import goes on.
                If VettAppo(0) <> "DTE" And VettAppo(0) <> "DTR" Then
                    S = "file " & NomeFileCsv & " riga " & I & " di tipo diverso da DTE(Fatture emesse) O DTR(Fatture ricevute)"
                    Fi.WriteLine(S)
                    Continue For
                End If

                ' A row type that does not match the selected option stops the whole import rather
                ' than skipping the row.
                If VettAppo(0) = "DTE" And OptDTEx.Checked = False Then
                    S = "riga " & I & " di tipo diverso da DTE : non viene importata" & vbCrLf &
                        "E'stato selezionato 'Fatture Ricevute' ma il file csv da importare contiene Fatture emesse"
                    Fi.WriteLine(S)
                    GoTo USCITA
                End If

                If VettAppo(0) = "DTR" And OptDTRx.Checked = False Then
                    S = "riga " & I & " di tipo diverso da DTR : non viene importata" & vbCrLf &
                        "E'stato selezionato 'Fatture Emesse' ma il file csv da importare contiene Fatture ricevute"
                    Fi.WriteLine(S)
                    GoTo USCITA
                End If


                ' NuovaRiga and DataRowR are set before SettaDatiRiga, and the later ScriveRiga
                ' call works on this same new row.
                NuovaRiga = True
                DataRowR = TaRighe.NewRow
                SettaDatiRiga(0, True)

                ''---------------------------------------------- trasferisco dati cliente/fornitore
                Try
                    DteDtr.Value = VettAppo(0)
                    IdPaese.Value = VettAppo(1)
                    PartitaIva.Value = VettAppo(2)
                    CodiceFiscale.Value = VettAppo(3)
                    Denominazione.Value = VettAppo(4)
                    Nome.Value = VettAppo(5)
                    Cognome.Value = VettAppo(6)
                    Indirizzo.Value = VettAppo(7)
                    NumeroCivico.Value = VettAppo(8)
                    CAP.Value = VettAppo(9)
                    Comune.Value = VettAppo(10)
                    Provincia.Value = UCase(VettAppo(11))
                    Nazione.Value = VettAppo(12)
                    If UCase(Nazione.Value) = UCase("IT") Or UCase(Nazione.Value) = UCase("ITALIA") Then
                        Nazione.Value = "IT"
                    End If


                    TipoDocumento.Value = VettAppo(13)
                    Data.Value = VettAppo(14)
                    DataRegistrazione.Value = VettAppo(15)
                    ' Example: "A/1234567890123456" has 18 characters and is cut to its first 15,
                    ' "A/1234567890123", after the user is told.
                    If VettAppo(16).Length > 15 Then
                        MsgBox("il numero fattura " & VettAppo(16) & " viene troncato in quanto sono ammessi massimo 15 caratteri")
                        VettAppo(16) = Mid(VettAppo(16), 1, 15)
                    End If
                    Numero.Value = VettAppo(16)

                Catch ex As Exception
                    ' Missing or unreadable values in fields 0 to 16 abort the whole import, not
                    ' only this row.
                    S = "Dati cliente/fornitore" & vbLf &
                         "Impossibile leggere dal file csv: riga " & I & vbLf & ex.ToString
                    Fi.WriteLine(S)
                    GoTo USCITA
                End Try

                ''---------------------------------------------- trasferisco dati imponibile1 ed iva 1
                Try

                    ' Group 1 uses fields 17 to 23, and unlike groups 2 to 4 a failure here also
                    ' aborts the import. Amounts, rates and percentages go through
                    ' Ge.RestDecimalDaStringa.
                    ImponibileImporto1.Value = Ge.RestDecimalDaStringa(VettAppo(17))
                    Aliquota1.Value = Ge.RestDecimalDaStringa(VettAppo(18))
                    Natura1.Value = VettAppo(19)
                    Imposta1.Value = Ge.RestDecimalDaStringa(VettAppo(20))
                    Detraibile1.Value = Ge.RestDecimalDaStringa(VettAppo(21))
                    ' Any non-empty text, whatever it says, sets the flag; only an empty field
                    ' clears it.
                    If VettAppo(22) = "" Then
                        Deducibile1.Value = False
                    Else
                        Deducibile1.Value = True
                    End If
                    ' An empty esigibilità field defaults to "I" before it is stored.
                    If VettAppo(23) = "" Then
                        VettAppo(23) = "I"
                    End If
                    EsigibilitaIVA1.Value = VettAppo(23)

                Catch ex As Exception
                    S = "Dati imponibile ed iva 1" & vbLf &
                         "Impossibile leggere dal file csv: riga " & I & vbLf & ex.ToString
                    Fi.WriteLine(S)

                    GoTo USCITA
                End Try

                ''---------------------------------------------- trasferisco dati imponibile2 ed iva 2
                Try
                    ' Groups 2, 3 and 4 sit at fields 24 to 30, 31 to 37 and 38 to 44, and their
                    ' exceptions are ignored. A row that ends after field 23 still imports with
                    ' group 1 only. If a group fails midway, the fields assigned before the
                    ' failing index keep their new values and the rest keep whatever they held.
                    ImponibileImporto2.Value = Ge.RestDecimalDaStringa(VettAppo(24))
                    Aliquota2.Value = Ge.RestDecimalDaStringa(VettAppo(25))
                    Natura2.Value = VettAppo(26)
                    Imposta2.Value = Ge.RestDecimalDaStringa(VettAppo(27))
                    Detraibile2.Value = Ge.RestDecimalDaStringa(VettAppo(28))
                    If VettAppo(29) = "" Then
                        Deducibile2.Value = False
                    Else
                        Deducibile2.Value = True
                    End If


                    If VettAppo(30) = "" Then
                        VettAppo(30) = "I"
                    End If
                    EsigibilitaIVA2.Value = VettAppo(30)
                Catch ex As Exception

                End Try

                ''---------------------------------------------- trasferisco dati imponibile3 ed iva 3
                Try
                    ImponibileImporto3.Value = Ge.RestDecimalDaStringa(VettAppo(31))
                    Aliquota3.Value = Ge.RestDecimalDaStringa(VettAppo(32))
                    Natura3.Value = VettAppo(33)
                    Imposta3.Value = Ge.RestDecimalDaStringa(VettAppo(34))
                    Detraibile3.Value = Ge.RestDecimalDaStringa(VettAppo(35))
                    If VettAppo(36) = "" Then
                        Deducibile3.Value = False
                    Else
                        Deducibile3.Value = True
                    End If

                    If VettAppo(37) = "" Then
                        VettAppo(37) = "I"
                    End If
                    EsigibilitaIVA3.Value = VettAppo(37)

                Catch ex As Exception

                End Try

                ''---------------------------------------------- trasferisco dati imponibile4 ed iva 4
                Try
                    ' A row needs 45 fields, indexes 0 to 44, for all four groups to be filled.
                    ImponibileImporto4.Value = Ge.RestDecimalDaStringa(VettAppo(38))
                    Aliquota4.Value = Ge.RestDecimalDaStringa(VettAppo(39))
                    Natura4.Value = VettAppo(40)
                    Imposta4.Value = Ge.RestDecimalDaStringa(VettAppo(41))
                    Detraibile4.Value = Ge.RestDecimalDaStringa(VettAppo(42))
                    If VettAppo(43) = "" Then
                        Deducibile4.Value = False
                    Else
                        Deducibile4.Value = True
                    End If
                    If VettAppo(44) = "" Then
                        VettAppo(44) = "I"
                    End If
                    EsigibilitaIVA4.Value = VettAppo(44)

                Catch ex As Exception

                End Try

                ''---------------------------------------------- controlli e scrittura riga
                S = ControlliRiga()
                ' The message from ControlliRiga is only logged; the row is still written and
                ' counted below.
                If S <> "" Then
                    S = "Riga " & I - 1 & S
                    Fi.WriteLine(S)
                End If

                ScriveRiga(True)

                ' Only written DTE and DTR rows are counted; the header row and skipped lines are
                ' not.
                NumFatture += 1
            End If

        Next


        S = "------------ N. fatture importate " & NumFatture.ToString & " -----------------"
        Fi.WriteLine(S)


        '---------------------------------------------necessario per gli ID-------------------------------------
        If NomeFileCsvDaTalreDor.Text = "" Then
            ' Without a TalreDor file name, the description is the CSV file name without its
            ' folder, keeping the extension.
            Descrizione.Value = NomeFileCsv.Substring(NomeFileCsv.LastIndexOf("\") + 1)
        Else
            ' The folder part is cut at the last backslash; a name without one is kept whole,
            ' because LastIndexOf returns -1 and the start becomes 0.
            Descrizione.Value = NomeFileCsvDaTalreDor.Text
            ix = Descrizione.Value.ToString.LastIndexOf("\") + 1
            Descrizione.Value = Descrizione.Value.ToString.Substring(ix)
            ' This search ignores case, so ".CSV" and ".csv" are both found. For
            ' example "C:\Dati\FATT01.CSV" gives "FATT01".
            ix = Descrizione.Value.ToString.LastIndexOf(".CSV", StringComparison.OrdinalIgnoreCase)
            Descrizione.Value = Descrizione.Value.ToString.Substring(0, ix)
        End If

        ' More than 1000 rows only produces a warning in the report; the import still returns
        ' True.
        If TaRighe.Rows.Count > 1000 Then
            S = "Attenzione: Il file xml può contenere massimo 1000 fatture"
            Fi.WriteLine(S)
        End If


        AggiornaGriglia()
        AdattaColonne(GrRighe)

        Esito = True

USCITA:
        ' USCITA is reached on success as well, so the closing message is written only when Esito
        ' is still False.
        If Not Esito Then
            S = "il file " & NomeFileCsv & vbCrLf & "non è stato importato"
            Fi.WriteLine(S)

        End If

        Return Esito

    End Function


    ''' <summary>
    ''' Keeps character codes 44 to 57 (comma, hyphen, period, slash, digits), A to Z and a to z,
    ''' and puts a space for any other character, so the result has the same length as the input.
    ''' Example: "A&amp;B" gives "A B"; an empty string gives an empty string.
    ''' </summary>
    Public Function ToglieChrNonAmmessi(ByVal S As String) As String
        Dim appoggio As String = ""
        Dim Lun As Integer
        Dim Asci As Integer
        Dim I As Integer
        Dim Flag As Boolean

        Lun = Len(S)
        For I = 1 To Lun
            Flag = False
            Asci = Asc(Mid(S, I, 1))
            If Asci >= 44 And Asci <= 57 Then
                Flag = True
                appoggio = appoggio & Chr(Asci)
            ElseIf Asci >= 65 And Asci <= 90 Then
                Flag = True
                appoggio = appoggio & Chr(Asci)
            ElseIf Asci >= 97 And Asci <= 122 Then
                Flag = True
                appoggio = appoggio & Chr(Asci)
            Else
                appoggio = appoggio & " "
            End If

        Next I
        Return (appoggio)
    End Function


    Private Sub GrdFiles_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles GrdFiles.CellMouseDoubleClick

        ' Opening a saved file is refused until one of the two invoice-type options is chosen.
        If OptDTEx.Checked = False And OptDTRx.Checked = False Then
            MsgBox("Selezionare 'Fatture emesse'" & " oppure 'Fatture ricevute'", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' A double-click on the header row has RowIndex -1 and is ignored.
        If e.RowIndex = -1 Then
            Exit Sub
        End If

        If e.Button = Windows.Forms.MouseButtons.Left Then


            NomeFileDs.Value = CStr(GrdFiles.Rows(e.RowIndex).Cells(0).Value)

            ' NuovoDoc False makes CaricaDatiInte read the stored progressive number and
            ' description from the file.
            NuovoDoc = False

            InteProgressivoInvio.Enabled = False


            ' A fresh DataSet keeps tables from a previously opened file from mixing with this
            ' one.
            Ds = New System.Data.DataSet

            Try
                ' ReadSchema takes the column types from the schema stored in the file itself.
                Ds.ReadXml(DirArchivi + NomeFileDs.Value + EstensioneDTEDTR, XmlReadMode.ReadSchema)
            Catch ex As Exception
                MsgBox(NomeFileDs.Value + " non trovato", MsgBoxStyle.Critical)
                Exit Sub
            End Try

            TaInte = Ds.Tables("TaInte")
            ' TaInte must exist and have at least one row; a missing table or an empty one raises
            ' an exception here, which is reported as an incompatible file.
            Try
                DataRowI = TaInte.Rows(0)
                CaricaDatiInte()
            Catch ex As Exception
                MsgBox(NomeFileDs.Value + " non compatibile", MsgBoxStyle.Critical)
                Exit Sub
            End Try

            TaRighe = Ds.Tables("TaRighe")
            ' ConfrDB runs after TaRighe is taken from the file and before the grid is drawn, so
            ' files saved without the newer columns show them too.
            ConfrDB()

            AggiornaGriglia()
            AdattaColonne(GrRighe)

            SettaTabQuandoSiPremeNuovoApri()
        End If

        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim ss As String = ""
        End If

    End Sub

    Private Sub pAnnuallamento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pAnnuallamento.Click

        Dim NomeFile As String
        Dim S As String

        ' Only a value accepted by Ge.CheckPivaOppureCodFisc lets the cancellation file be built.
        If Ge.CheckPivaOppureCodFisc(PivaAnnullamento.Value, 0, "", True) Then
        Else
            MsgBox("Partita iva " + PivaAnnullamento.Value + " errata")
            Exit Sub
        End If

        If IdFileAnnullamento.Value = "" Then
            MsgBox("IdFile " + IdFileAnnullamento.Value + " errato")
            Exit Sub
        End If
        ' The counter is read from the user settings; Val of an empty setting is 0, so the first
        ' file gets progressive 1.
        InteProgressivoInvio.Value = Val(GetSetting("TalreDor", "Cartelle", "ProgressivoInvioFileFatture", "")) + 1
        NomeFile = DirArchivi + "IT" + UCase(PivaAnnullamento.Value) + "_DF_" + Ge.RiempieDiZeriSx(InteProgressivoInvio.Value, 5) + ".xml"
        ' The new counter is saved before the file is written, so a failed write still uses up
        ' that number.
        SaveSetting("TalreDor", "Cartelle", "ProgressivoInvioFileFatture", InteProgressivoInvio.Value)

        ' The XML is built as text; StreamWriter's default encoding is UTF-8, which matches the
        ' declaration.
        S = "<?xml version=""1.0"" encoding=""UTF-8"" standalone=""yes""?>"
        S &= vbCrLf & "<ns2:DatiFattura xmlns:ns2=""http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2"" versione=""DAT20"">"
        S &= vbCrLf & "<DatiFatturaHeader>"
        S &= vbCrLf & "<ProgressivoInvio>" & InteProgressivoInvio.Value & "</ProgressivoInvio>"
        S &= vbCrLf & "</DatiFatturaHeader>"

        ' The ANN element carries only the IdFile of the file being cancelled.
        S &= vbCrLf & "<ANN>"
        S = S + vbCrLf + "<IdFile>" + IdFileAnnullamento.Value + "</IdFile>"
        S &= vbCrLf & "</ANN>"

        S &= vbCrLf & "</ns2:DatiFattura>"

        Try
            Using w As New System.IO.StreamWriter(NomeFile)
                w.Write(S)
            End Using
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & "non riesco a scrivere il file " & NomeFile)
            Exit Sub
        End Try

        MsgBox("Il file di annullamento" & vbLf & NomeFile & vbCrLf & "(normalmente si trova nella cartella Documenti\ComunicazioniAE)" & vbLf & "E' stato creato", MsgBoxStyle.Information)

    End Sub


    ''' <summary>
    ''' Adds to TaInte and TaRighe any column an opened file lacks, leaving existing columns
    ''' untouched, so repeated calls change nothing. Each new column is defined from the control
    ''' with the same name, using its zTipo, XSuGriglia and zMaxLength.
    ''' </summary>
    Public Sub ConfrDB()
        Dim X As iDatiX

        ''INTESTAZIONE
        If Not TaInte.Columns.Contains("Descrizione") Then
            ' Descrizione is taken directly, while the row columns below are found by name among
            ' PanelRiga's controls.
            X = Descrizione
            TaInte.Columns.Add(ColumnsAdd(X.Name, X.zTipo, X.Name, X.XSuGriglia, X.zMaxLength))
        End If

        ''RIGHE
        If Not TaRighe.Columns.Contains("EsigibilitaIVA1") Then
            ' Each named control must be found in PanelRiga.Controls; the column name matches the
            ' control name, which the row and grid code rely on for name-based access.
            X = PanelRiga.Controls("EsigibilitaIVA1")
            TaRighe.Columns.Add(ColumnsAdd(X.Name, X.zTipo, X.Name, X.XSuGriglia, X.zMaxLength))
        End If
        If Not TaRighe.Columns.Contains("EsigibilitaIVA2") Then
            X = PanelRiga.Controls("EsigibilitaIVA2")
            TaRighe.Columns.Add(ColumnsAdd(X.Name, X.zTipo, X.Name, X.XSuGriglia, X.zMaxLength))
        End If
        If Not TaRighe.Columns.Contains("EsigibilitaIVA3") Then
            X = PanelRiga.Controls("EsigibilitaIVA3")
            TaRighe.Columns.Add(ColumnsAdd(X.Name, X.zTipo, X.Name, X.XSuGriglia, X.zMaxLength))
        End If

        If Not TaRighe.Columns.Contains("ImponibileImporto4") Then
            X = PanelRiga.Controls("ImponibileImporto4")
            TaRighe.Columns.Add(ColumnsAdd(X.Name, X.zTipo, X.Name, X.XSuGriglia, X.zMaxLength))
        End If
        If Not TaRighe.Columns.Contains("Aliquota4") Then
            X = PanelRiga.Controls("Aliquota4")
            TaRighe.Columns.Add(ColumnsAdd(X.Name, X.zTipo, X.Name, X.XSuGriglia, X.zMaxLength))
        End If
        If Not TaRighe.Columns.Contains("Natura4") Then
            X = PanelRiga.Controls("Natura4")
            TaRighe.Columns.Add(ColumnsAdd(X.Name, X.zTipo, X.Name, X.XSuGriglia, X.zMaxLength))
        End If

        If Not TaRighe.Columns.Contains("Imposta4") Then
            X = PanelRiga.Controls("Imposta4")
            TaRighe.Columns.Add(ColumnsAdd(X.Name, X.zTipo, X.Name, X.XSuGriglia, X.zMaxLength))
        End If
        If Not TaRighe.Columns.Contains("Detraibile4") Then
            X = PanelRiga.Controls("Detraibile4")
            TaRighe.Columns.Add(ColumnsAdd(X.Name, X.zTipo, X.Name, X.XSuGriglia, X.zMaxLength))
        End If
        If Not TaRighe.Columns.Contains("Deducibile4") Then
            X = PanelRiga.Controls("Deducibile4")
            TaRighe.Columns.Add(ColumnsAdd(X.Name, X.zTipo, X.Name, X.XSuGriglia, X.zMaxLength))
        End If
        If Not TaRighe.Columns.Contains("EsigibilitaIVA4") Then
            X = PanelRiga.Controls("EsigibilitaIVA4")
            TaRighe.Columns.Add(ColumnsAdd(X.Name, X.zTipo, X.Name, X.XSuGriglia, X.zMaxLength))
        End If

    End Sub

    '' quando sceglie il nome del file da aprire
    Public Sub CaricaDatiInte()

        ' Only an opened document reads the progressive number and description from its header
        ' row.
        If NuovoDoc = False Then
            InteProgressivoInvio.Value = DataRowI(InteProgressivoInvio.Name)
            Try
                ' This call runs before ConfrDB in the double-click handler, so an older file may
                ' lack the Descrizione column; the description then falls back to empty.
                Descrizione.Value = DataRowI("Descrizione")
            Catch ex As Exception
                Descrizione.Value = ""
            End Try


        End If

        ''------------ LEGGO PANEL VIEW
        For Each Ctr In PanelDatiDitta.Controls
            ' The type check needs an exact match, so controls of a type derived from iDatiX are
            ' skipped.
            If Ctr.GetType Is GetType(iDatiX) Then
                ' Each iDatiX control in PanelDatiDitta needs a column of the same name in the
                ' header row.
                Ctr.value = DataRowI(Ctr.name)
            End If
        Next

        ' The combo is set to match the code just loaded into InteCodiceCarica.
        PosizionaComboCodiceCarica(ComboCodicecarica, InteCodiceCarica.Value)

    End Sub


End Class
