' Imports invoices from a semicolon-separated text file into the invoice registration form, all
' inside one database transaction. The lines are read in groups: a customer record "C", a header
' record "20", an optional order record "21", then body records "25" up to the next "C" or the end
' of the file. Each group is typed into the form's own fields and saved through the form's new,
' confirm and delete routines, so an imported document passes the same checks as one entered by
' hand. Progress and errors build up in one text log that is written to the user's Documents
' folder and opened at the end. The transaction is committed only when the run is not simulated
' and at least one document was confirmed.
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports Microsoft.VisualBasic.FileIO
Imports GeneralCls.GeneralCls
Imports System.IO
Imports BrariZa
Imports MdbSQL.Mdb
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Math
Imports System.Drawing.Color
Partial Public Class RegFatture
    Inherits System.Windows.Forms.Form

    Private Sub ImportazioneFattureDaCsv()
        ' The tracking entry records the document type chosen on the form, before any input is
        ' checked.
        FunzioniComuni.Track("", FunzioniComuni.DbDitta, "RegFatture>pConfermaImportazioneFattureDaCsv TipoDoc=" + TipoDocX.Value, Utility.OperazioneTracciatura.Inserimento)
        ChiudeTabelle()
        Dim righe As String()
        Dim File As String = ""
        Dim campi As String()
        Dim Avanzamento As String = ""
        Dim ImportazOk As Boolean = False
        Dim NprotMin As Long = 0
        Dim NProtMax As Long = 0

        ' An empty path, a missing file or a read error ends the routine before the transaction is
        ' opened, so there is nothing to roll back.
        If FileCsv.Value = "" Then
            MsgBox("selezionare un file", vbInformation)
            Exit Sub
        End If
        If Not Ge.EsisteFile(FileCsv.Value) Then
            MsgBox("Il file selezionato non esiste", vbExclamation)
            Exit Sub
        End If
        Try
            File = System.IO.File.ReadAllText(FileCsv.Value)
        Catch ex As Exception
            MsgBox("Impossibile aprire il file" & vbLf & ex.ToString, vbExclamation)
            Exit Sub
        End Try

        ' Empty entries are dropped, so blank lines are not counted and every "Riga" number in the
        ' log is the 1-based position among the non-empty lines. Passing File.Length as the count
        ' leaves the number of pieces in effect unlimited.
        righe = File.Split(Chr(13) + Chr(10), File.Length, StringSplitOptions.RemoveEmptyEntries)
        If righe.Length = 0 Then
            MsgBox("File incompatibile, impossibile importare", vbExclamation)
            Exit Sub
        End If
        ' The path is saved under the form's name before the import runs, so it is kept even when
        ' the import later fails.
        Ge.WriteINIfile(db, Name, "FileCsvImportazioneFatture", FileCsv.Value)

        Cursor = Cursors.WaitCursor
        ' Every document in the run shares this transaction. The outcome at FineImportazione
        ' commits or rolls back all of them together, including customer records written by
        ' ImportaCliFor.
        db.TransactionBegin()
        ' The flag stays at 2 for the whole run and is set back to 0 near the end, on every path
        ' that reaches FineImportazione.
        OperazAutomInCorso = 2

        If OptImportazSimulata.Checked Then
            Me.Simulata = True
        Else
            Me.Simulata = False
        End If
        Avanzamento = Avanzamento & Frame11.zCaption & Chr(13) + Chr(10)
        If Simulata Then
            Avanzamento = Avanzamento + "IMPORTAZIONE SIMULATA FILE " + FileCsv.Value + vbCrLf
        Else
            Avanzamento = Avanzamento + "IMPORTAZIONE FILE " + FileCsv.Value + vbCrLf
        End If
        Dim i As Integer = 0
        ' Each pass of this outer loop imports one document, starting at the "C" line at index i.
        Do
            LabelAvanzamentoImportaz.Text = "Importazione In corso ... " & (i + 1).ToString
            LabelAvanzamentoImportaz.Refresh()

            If i > righe.Length - 1 Then
                Avanzamento = Avanzamento & Chr(13) + Chr(10) & "Riga " & (i + 1).ToString & " *** Raggiunta la fine del file prima del previsto"
                Exit Do
            End If
            campi = CommonExtend.Split(righe(i), ";")
            ToglieVirgolettePrimaedopo(campi)
            ' Each document must begin with a customer record. Any other first field stops the
            ' whole run, not just this document.
            If campi(0) <> "C" Then
                Avanzamento = Avanzamento & Chr(13) + Chr(10) & "Riga " & (i + 1).ToString & " *** Record C(anagrafica cliente) non trovato"
                Exit Do
            End If
            ' When field 3 is exactly 11 characters long, field 2 is overwritten with "IT" before
            ' the customer is imported.
            If campi(3).Length = 11 Then
                campi(2) = "IT"
            End If
            ' A False result stops the run. The customer code is read from field 1 after this
            ' call, so it is whatever the call leaves in the shared array.
            If Not FunzioniComuni.ImportaCliFor("C", i, campi, ContoRiepCli.Value, Avanzamento, db) Then Exit Do
            Dim CodiceCliente As String = campi(1)
            ' A new empty document is opened on the form before the header fields are filled in.
            PNuovo_Click(Nothing, Nothing)
            Dim NrPrimaRiga As Integer = 0
            Dim NrUltimaRiga As Integer = 0
            'RECORD FATTURA
            'ELEMENTO 0 tipo record : "20"
            'ELEMENTO 1 n.documento: non obbligatorio
            'ELEMENTO 2 data documento in formato ddmmaaaa
            '           la data deve essere compresa nell'esercizio
            'ELEMENTO 3 codice pagamento non obbligatorio
            'ELEMENTO 4 nota di variazione: 1
            'ELEMENTO 5 TOTALE DOCUMENTO, DEVE ESSERE UGUALE ALLA SOMMA DI IMPORTI+IVA
            i += 1
            ' NrPrimaRiga and NrUltimaRiga give the range shown as "Righe a/b" in the log,
            ' converted to 1-based numbers.
            NrPrimaRiga = i
            If i > righe.Length - 1 Then
                Avanzamento = Avanzamento & Chr(13) + Chr(10) & "Riga " & (i + 1).ToString & " *** Raggiunta la fine del file prima del previsto"
                Exit Do
            End If
            campi = CommonExtend.Split(righe(i), ";")
            ToglieVirgolettePrimaedopo(campi)
            If campi(0) <> "20" Then
                Avanzamento = Avanzamento & Chr(13) + Chr(10) & "Riga " & (i + 1).ToString & " *** Record 20 non trovato"
                Exit Do
            End If
            Dim day As String
            Dim m As String
            Dim a As String
            Dim DtDocSt As String
            ' Characters 1-2, 3-4 and 5-8 of field 2 become day, month and year. A field shorter
            ' than 8 characters gives short parts, so TryParseExact fails and the run stops.
            day = Mid(campi(2), 1, 2)
            m = Mid(campi(2), 3, 2)
            a = Mid(campi(2), 5, 4)
            Dim DataDocumento As Date
            ' The ddmmyyyy text is read with a fixed day-month-year format, whatever the regional
            ' settings.
            If Not Date.TryParseExact(day & m & a, "ddMMyyyy", System.Globalization.CultureInfo.InvariantCulture, System.Globalization.DateTimeStyles.None, DataDocumento) Then
                Avanzamento = Avanzamento & Chr(13) + Chr(10) & "Riga " & (i + 1).ToString & " *** Data documento " & campi(2) & " non valida"
                Exit Do
            End If
            Data.Value = DataDocumento
            DtDocSt = " Fatt." & campi(1) & " del " & DataDocumento & " "
            ' The document year must match the year shown on the form, or the run stops.
            If Val(a) <> AnnoX.Value Then
                Avanzamento = Avanzamento & Chr(13) + Chr(10) & "Riga " & (i + 1).ToString & DtDocSt & campi(1) & " la data " & DataDocumento & " non è incusa nella anno " & AnnoX.Value
                Exit Do
            End If
            NDoc.Value = campi(1)
            DtDoc.Value = DataDocumento
            CFPInte.Value = "C"
            ContoInte.Value = CodiceCliente
            Pagamento.Value = campi(3)
            DescrPagamento.Value = ""
            Iban.Value = ""
            Banca.Value = ""
            ' NotaVar is set only when field 4 is "1". Any other value leaves it as PNuovo_Click
            ' left it.
            If campi(4) = "1" Then
                NotaVar.Value = "1"
            End If
            Dim Tot1 As Decimal = 0
            Try
                ' CDec follows the current culture, like the body amounts below. Text that is not a
                ' number is reported and leaves 0, so the total check below then catches the mismatch.
                Tot1 = CDec(campi(5))
            Catch ex As Exception
                Avanzamento = Avanzamento & Chr(13) + Chr(10) & "Riga " & (i + 1).ToString & DtDocSt & campi(1) & " campo 5 " & Err.Description
            End Try
            PrezziIvati.Value = False
            Varie2.Value = ""
            ' A header with no line after it ends the run, because at least one more record is
            ' needed.
            i += 1
            If i > righe.Length - 1 Then
                Avanzamento = Avanzamento & Chr(13) + Chr(10) & "Riga " & (i + 1).ToString & " *** Raggiunta la fine del file prima del previsto"
                Exit Do
            End If
            campi = CommonExtend.Split(righe(i), ";")
            ToglieVirgolettePrimaedopo(campi)
            'RECORD DATI ORDINE
            'ELEMENTO 0 tipo record : "21"
            'ELEMENTO 1 numero ordine
            'ELEMENTO 2 data del ordine
            'ELEMENTO 3 CIG
            'ELEMENTO 4 CUP
            If campi(0) = "21" Then
                ' The order record is optional. When it is present, i moves past it. When it is
                ' not, the same line is read again as the first body line.
                PaOrdine.Value = campi(1)
                day = Mid(campi(2), 1, 2)
                m = Mid(campi(2), 3, 2)
                a = Mid(campi(2), 5, 4)
                Dim DtOrd As Date
                If Not Date.TryParseExact(day & m & a, "ddMMyyyy", System.Globalization.CultureInfo.InvariantCulture, System.Globalization.DateTimeStyles.None, DtOrd) Then
                    Avanzamento = Avanzamento & Chr(13) + Chr(10) & "Riga " & (i + 1).ToString & " *** Data ordine " & campi(2) & " non valida"
                    Exit Do
                End If
                PaDataOrdine.Value = DtOrd
                PaCig.Value = campi(3)
                PaCup.Value = campi(4)
                i += 1
            End If

            'ci posizioniamo sul record del corpo
            Dim TotDettaglioDaImportare As Decimal = 0
            ' The inner loop takes "25" lines until the end of the file or a "C" line, which it
            ' leaves for the next outer pass. Any other record type jumps to FineImportazione,
            ' skipping the total check and confirmation of the current document.
            Do
                If i = righe.Length Then Exit Do
                campi = CommonExtend.Split(righe(i), ";")
                ToglieVirgolettePrimaedopo(campi)
                If campi(0) = "C" Then Exit Do
                If campi(0) <> "25" Then
                    Avanzamento = Avanzamento & Chr(13) + Chr(10) & "Riga " & (i + 1).ToString & " *** Record " & campi(0) & " errato"
                    GoTo FineImportazione
                End If
                ' A blank amount counts as 0 in the running total. A non-numeric amount is logged,
                ' and the total is left unchanged.
                If campi(8) = "" Then campi(8) = 0
                Try
                    ' CDbl follows the current culture, as CDec does for the header total above.
                    TotDettaglioDaImportare = CDbl(TotDettaglioDaImportare) + CDbl(campi(8))
                Catch ex As Exception
                    Avanzamento = Avanzamento & Chr(13) + Chr(10) & "Riga " & (i + 1).ToString & DtDocSt & " Campo 9 " & Err.Description
                End Try


                ' The flag is set before FunzNuovaRigaCorpo so that a new body line is started
                ' rather than an existing one being edited.
                NuovaRigaCorpo = True
                FunzNuovaRigaCorpo()
                CodiceRigaCorpo.Value = ""
                If campi(1) <> "" Then
                    'se la ditta non gestisce il magazzino non aggiorna il file dei codici
                    If CS = "" Then
                        CodiceRigaCorpo.Value = campi(1)
                    Else
                        If db.Esiste("CodiciRiga", "Cod", campi(1)) Then
                            CodiceRigaCorpo.Value = campi(1)
                        Else
                            Avanzamento = Avanzamento & Chr(13) + Chr(10) & "Riga " & (i + 1).ToString & DtDocSt & " Il codice " & campi(1) & " non viene trasferito in quanto non esiste in anagrafica prodotti"
                        End If
                    End If

                End If
                ' A code over 18 characters is cut to its first 18. A 20-character code, for
                ' example, loses its last 2 characters.
                If Len(CodiceRigaCorpo.Value) > 18 Then
                    Avanzamento = Avanzamento & Chr(13) + Chr(10) & "Riga " & (i + 1).ToString & DtDocSt & " Il codice " & campi(1) & " è più lungo di 18 caratteri: viene troncato"
                    CodiceRigaCorpo.Value = Mid(CodiceRigaCorpo.Value, 1, 18)
                End If
                ' N holds the index of the field being assigned, so the shared catch blocks name
                ' the failing field. A failed field is logged and the line still goes on to
                ' confirmation.
                Dim N As Integer = 0
                CodPrCliCorpo.Value = ""
                N = 2
                DescrizioneCorpo.Value = campi(2)
                N = 3
                UMCorpo.Value = campi(3)
                Try
                    N = 4
                    QuantitaCorpo.Value = campi(4)
                Catch ex As Exception
                    Avanzamento = Avanzamento & Chr(13) + Chr(10) & "Riga " & (i + 1).ToString & DtDocSt & " Campo " & N.ToString & " " & Err.Description
                End Try
                Try
                    N = 5
                    PrezzoCorpo.Value = campi(5)
                Catch ex As Exception
                    Avanzamento = Avanzamento & Chr(13) + Chr(10) & "Riga " & (i + 1).ToString & DtDocSt & " Campo " & N.ToString & " " & Err.Description
                End Try
                ' Blank discounts become 0. The third discount is always 0, because the file has
                ' no field for it.
                If campi(6) = "" Then campi(6) = 0
                Try
                    N = 6
                    Sc1Corpo.Value = campi(6)
                Catch ex As Exception
                    Avanzamento = Avanzamento & Chr(13) + Chr(10) & "Riga " & (i + 1).ToString & DtDocSt & " Campo " & N.ToString & " " & Err.Description
                End Try
                If campi(7) = "" Then campi(7) = 0
                Try
                    N = 7
                    Sc2Corpo.Value = campi(7)
                Catch ex As Exception
                    Avanzamento = Avanzamento & Chr(13) + Chr(10) & "Riga " & (i + 1).ToString & DtDocSt & " Campo " & N.ToString & " " & Err.Description
                End Try
                Sc3Corpo.Value = 0
                Try
                    N = 8
                    ImportoCorpo.Value = campi(8)
                Catch ex As Exception
                    Avanzamento = Avanzamento & Chr(13) + Chr(10) & "Riga " & (i + 1).ToString & DtDocSt & " Campo " & N.ToString & " " & Err.Description
                End Try
                Try
                    N = 9
                    CodIvaCorpo.Value = campi(9)
                Catch ex As Exception
                    Avanzamento = Avanzamento & Chr(13) + Chr(10) & "Riga " & (i + 1).ToString & DtDocSt & " Campo " & N.ToString & " " & Err.Description
                End Try

                ' Every imported line gets the same fixed CFP type and account, and all
                ' withholding fields are cleared, whatever the file contains.
                CfpCorpo.Value = "P"
                ContoCorpo.Value = "700.010"

                RitACorpo.Value = ""
                ImpRitACorpo.Value = 0
                ContoRitACorpo.Value = ""

                RitBCorpo.Value = ""
                ImpRitBCorpo.Value = 0
                ContoRitBCorpo.Value = ""

                SolaIva.Value = False
                ArtDdtFat.Value = 0
                NLDdtFat.Value = 0
                SaldoDdt.Value = False
                Dim RigaCorpoCommento As String = ""

                ' A result of 0 means the line was rejected: it is removed, and the run jumps to
                ' FineImportazione. A non-zero result with comment text is logged as a warning
                ' only.
                If FunzConfermaRigaCorpo(DtDocSt, False, RigaCorpoCommento, False, False) = 0 Then
                    Avanzamento = Avanzamento & Chr(13) + Chr(10) & "Riga " & (i + 1).ToString & DtDocSt & RigaCorpoCommento & " impossibile inserire riga  (" + DescrizioneCorpo.Value + ")"
                    FunzEliminaRigaCorpo()
                    GoTo FineImportazione
                Else
                    If RigaCorpoCommento <> "" Then Avanzamento = Avanzamento & Chr(13) + Chr(10) & "Riga " & (i + 1).ToString & DtDocSt & RigaCorpoCommento & " (" + DescrizioneCorpo.Value + ")"
                End If
                ' This is the last accepted body line. If there are no body lines, it stays 0.
                NrUltimaRiga = i
                i = i + 1
            Loop
            ' TotaliFattura recomputes TotFat from the body lines, and the comparison is exact. A
            ' header total of 122.00 against a computed 122.01 stops the run.
            TotaliFattura()
            If Tot1 <> TotFat.Value Then
                Avanzamento = Avanzamento & Chr(13) + Chr(10) & "Riga " & (i + 1).ToString & DtDocSt & "Impossibile importare: Il totale documento del record 20 " & Tot1.ToString & " è diverso da somma importi+iva del record 25 " & TotFat.Value.ToString
                Exit Do
            End If
            Dim ProvvConf As String = ""

            ' On success, NprotMin keeps the protocol of the first confirmed document and NProtMax
            ' that of the latest, giving the range that is printed later.
            If FunzConferma(ProvvConf) Then
                Avanzamento = Avanzamento & Chr(13) + Chr(10) & "Righe " & (NrPrimaRiga + 1).ToString & "/" & (NrUltimaRiga + 1).ToString & " " & DtDocSt & "IMPORTATA" & ProvvConf & Chr(13) + Chr(10)
                ImportazOk = True
                Dim NumProt As Long = NProt.Value
                If NprotMin = 0 Then NprotMin = NumProt
                NProtMax = NumProt
            Else
                ' When confirmation fails, the body rows and the schedules stored under ArticoloX
                ' are deleted before FunzElimina, and the loop goes on with the next document.
                db.Delete("fatture_r", "Articolo", ArticoloX.Value)
                db.Delete("scadenze", "Articolo", ArticoloX.Value)
                FunzElimina()
                Avanzamento = Avanzamento & Chr(13) + Chr(10) & "Righe " & (NrPrimaRiga + 1).ToString & "/" & (NrUltimaRiga + 1).ToString & " " & DtDocSt & "NON IMPORTATA" & ProvvConf & Chr(13) + Chr(10)
            End If
        Loop While i < righe.Length - 1
' The outer loop runs again only while i < righe.Length - 1. With 10 lines, a "C" found at index 9
' is never started as a new document. Exit Do and the GoTo statements both end up here.
FineImportazione:
        Dim ProvvEliminare As String = ""
        ' With no confirmed document, everything is rolled back, including customer records added
        ' during the run.
        If Not ImportazOk Then
            ProvvEliminare = "Nessuna documento importato ed anagrafiche non aggiornate"
            Avanzamento = Avanzamento & Chr(13) + Chr(10) & ProvvEliminare & Chr(13) + Chr(10)
            db.TransactionRollback()
        Else
            ' The confirmed range is printed, and the range fields are then cleared.
            DaNprot.Value = NprotMin
            AaNprot.Value = NProtMax
            pStampaDaA_Nuovo2_Click(Nothing, Nothing)
            DaNprot.Value = ""
            AaNprot.Value = ""
            ProvvEliminare = "Importati documenti da n. protocollo " & NprotMin.ToString & " a " & NProtMax.ToString
            ' A simulated run prints the documents first and then rolls back, so the printout
            ' shows data that is not kept.
            If Simulata Then
                db.TransactionRollback()
                NprotEst.Value = ""
                ProvvEliminare = "Importazione simulata " & Chr(13) + Chr(10) & ProvvEliminare
                Avanzamento = Avanzamento & Chr(13) + Chr(10) & "Importati documenti da n. protocollo " & NprotMin.ToString & " a " & NProtMax.ToString
            Else
                db.TransactionCommit()
                ProvvEliminare = ProvvEliminare & "Importazione eseguita" & Chr(13) + Chr(10) & ProvvEliminare
            End If
        End If
        ' The log is overwritten on each run rather than appended to.
        Dim LogFatture As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) + "\LogImportazDocumenti.txt"
        Dim myFileWriter = New StreamWriter(LogFatture, False)
        myFileWriter.Write(Avanzamento)
        myFileWriter.Close()

        If Simulata Then
            MsgBox("Importazione simulata:" & Chr(10) & "Verificare il file " & LogFatture & Chr(10) & "contenente il report del lavoro effettuato ed eventuali errori", vbInformation)
        Else
            MsgBox("Importazione definitiva:" & Chr(10) & "Verificare il file " & LogFatture & Chr(10) & "contenente del lavoro effettuato ed eventuali errori", vbInformation)
        End If
        ' The log file is opened for the user once the message has been shown.
        GeneralCls.GeneralCls.Execute(LogFatture)
        LabelAvanzamentoImportaz.Text = ""
        OperazAutomInCorso = 0
        Cursor = Cursors.Default
        ' After the tables are closed (on success only), the form's key fields are reset and the
        ' import tab is shown again.
        If ImportazOk Then ChiudeTabelle()
        NprotEst.Value = ""
        NprotX.Value = ""
        ArticoloX.Value = ""
        LabelDescrArt.zText = ""
        VideataIniziale(1)
        TabImportazione.zEnabled = True
        TabControl1.SelectedPage = TabImportazione
    End Sub

End Class
