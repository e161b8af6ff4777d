' Imports bank statement files into the Ricon table for the account shown in LbConto: two
' importers for one comma-separated layout, one for a semicolon layout with four header lines, and
' one for a semicolon layout with an IBAN column. Each importer follows the same order. It reads
' the file named in NomeFileDaBanca, opens a Recordset on Ricon and writes one row per movement
' through ScriveMovimentoSutabellaRicon. It then writes a closing balance row, or instead deletes
' this file's rows for the account. Finally it saves the text report Rep to the user's Documents
' folder and refreshes GrigliaRicon. Dret and DUlt are updated row by row through
' AggiornaPrimaUltimaDtReg and then go to AggiungiReportDateImportRicon and
' MsgAttenzioneDateImportRicon.
Imports System.Environment
Imports System.IO
Imports MdbSQL

Partial Public Class FrmRiconNew
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Imports the comma-separated layout by splitting lines by hand; the header line and the last
    ''' two lines are not read as movements.
    ''' </summary>
    Private Sub ImportaDaFileCsvSella()
        Dim txt As String
        Try
            ' A read failure shows the full exception and returns before the cursor, labels or
            ' database are touched.
            txt = IO.File.ReadAllText(NomeFileDaBanca.Text)
        Catch ex As Exception
            MsgBox("Impossibile aprire il file" & vbLf & ex.ToString)
            Exit Sub
        End Try
        ' The CR and LF characters each act as a separator, and RemoveEmptyEntries drops the empty
        ' piece between them and any blank line, so an index here counts non-empty lines, not
        ' physical lines of the file.
        Dim linee = txt.Split(CType(vbCrLf, Char()), txt.Length, StringSplitOptions.RemoveEmptyEntries)
        If linee.Length = 0 Then
            MsgBox("File lunghezza zero, impossibile importare", vbInformation)
            Exit Sub
        End If

        ' This UI state is set back only by the steps at the end of the method.
        Cursor = Cursors.WaitCursor
        LabelAvanzamento.Visible = True
        NomeFileDaBanca.Visible = True
        LabelAvanzamento.Text = "Importazione In corso ... "
        LabelAvanzamento.Refresh()

        Dim rs As New Recordset
        ' The recordset is opened on the whole table and new rows are appended to it. Rows the
        ' account already holds are kept.
        rs.Open(db, "Select * from Ricon order by id", False, "", Nothing, False, False, Nothing, 30)
        ' The check only informs the user; new rows are appended whether or not the account
        ' already has rows.
        If db.Esiste("Ricon", {"conto", LbConto.Text}) Then
            MsgBox("Le nuove operazioni verranno accodate a quelle precedentemente importate.",
                   vbInformation)
        End If

        Dim CodiceConto As String = ""

        Dim Riga As Integer = 0
        Dim FoundSaldoFin As Boolean = False
        ' Ge.Dt010180 is the starting value for every date that may never be found in the file.
        Dim DataSaldoFin As Date = Ge.Dt010180
        Dim DataSaldoIniziale As Date = Ge.Dt010180
        Dim SaldoFinale As Decimal
        Dim DataReg As Date
        Dim ValData As Date
        Dim ImportoOriginaleInEuro As Decimal
        Dim ImportoOriginale As String
        Dim ValutaOriginale As String
        Dim CodFid As String
        Dim RifBanca As String
        Dim TestoMovimento As String
        Dim DataPrimaDtReg As Date = Ge.Dt010180
        Dim DataUltimaDtReg As Date = Ge.Dt010180
        ' Dret and DUlt both start at Ge.Dt010180 and are handed to AggiornaPrimaUltimaDtReg for
        ' every parsed row.
        Dim Dret As Date = DataPrimaDtReg
        Dim DUlt As Date = DataPrimaDtReg
        Dim Td As Date = Now
        Dim NumRiga As Integer
        Dim Campi() As String
        ' Rep collects one line per failed row and is written to the log file at the end.
        Dim Rep As String = "REPORT Carica Riconciliazione " & NomeFileDaBanca.Text & " " & DbDitta.NomeDitta
        ' The loop starts at 1 to skip the header and stops three short of the count, so the last
        ' two lines are left out; with 10 non-empty lines, i runs from 1 to 7.
        For i As Integer = 1 To linee.Length - 3
            Try
            ' Any failure in this block, such as a line with fewer than nine fields or a date or
            ' amount that does not convert, adds a report line and skips the row.
            Campi = SplitCSVLine(linee(i), ","c)
            Dim Causale As String = Campi(0)
            Dim Divisa As String = Campi(1)
            Dim Conto As String = Campi(2)
            Dim Descr1 As String = Campi(3)
            Dim Descr2 As String = Campi(4)
            Dim Importo As String = Campi(5)
            Dim Saldo As String = Campi(6)
            Dim Tipo As String = Campi(7)
            Dim Descr3 As String = Campi(8)
            ' Quotes are stripped only from Campi; the named variables above keep the values as
            ' split.
            For j As Integer = 0 To Campi.Length - 1
                Campi(j) = Campi(j).Replace("""", "")
            Next
            Td = Now
            NumRiga = i
            RifBanca = ""
            ' CType converts with the current culture, so the date and amount formats must match
            ' the machine's regional settings.
            ValData = CType(Campi(2), Date)
            DataReg = CType(Campi(1), Date)
            AggiornaPrimaUltimaDtReg(DataReg, Dret, DUlt)

            ImportoOriginaleInEuro = CType(Campi(5), Decimal)
            ImportoOriginale = ""
            ValutaOriginale = ""
            CodFid = Campi(0)
            TestoMovimento = ""
            ' Non-empty fields 6, 7 and 8 are joined with trailing spaces, and field 3 is appended
            ' last; with fields 6 = A, 7 empty, 8 = C and 3 = D the text is "A C D".
            If Campi(6) <> "" Then
                TestoMovimento = TestoMovimento & Campi(6) & " "
            End If
            If Campi(7) <> "" Then
                TestoMovimento = TestoMovimento & Campi(7) & " "
            End If
            If Campi(8) <> "" Then
                TestoMovimento = TestoMovimento & Campi(8) & " "
            End If
            TestoMovimento = TestoMovimento & Campi(3)
            Catch ex As Exception
                Rep = Rep & vbCrLf & "Impossibile importare riga " & i
                Continue For
            End Try

            Dim ContoOrigine As String = ""
            Dim DescrOrigine As String = ""
            Dim Iban As String = ""

            ' This call runs only for rows that parsed without error, because the Catch above ends
            ' with Continue For.
            ScriveMovimentoSutabellaRicon(Td, rs, CType(TipoImportRicon.Value, String), NomeFileDaBanca.Text, NumRiga,
                                          RifBanca, 0, 0, ValData, DataReg, ImportoOriginaleInEuro,
                                          ImportoOriginale, ValutaOriginale, CodFid, "", TestoMovimento, ContoOrigine,
                                          DescrOrigine, Iban, Rep)

        Next

        Try
            Campi = linee(linee.Length - 1).Split(";")
            DataSaldoFin = CType(Mid(Campi(0), 15, 10), Date)
            Campi = linee(1).Split(";")
            SaldoFinale = CType(Mid(Campi(0), 12, 15), Decimal)
            ' Unless characters 27 to 35 read exactly "a CREDITO", the amount is negated, so 100
            ' followed by any other text is stored as -100.
            If Mid(Campi(0), 27, 9) <> "a CREDITO" Then
                SaldoFinale = -SaldoFinale
            End If
        Catch ex As Exception
            ' After this warning the method goes on, and the balance row uses whatever date and
            ' amount were set before the failure.
            MsgBox("Il file potrebbe essere formattato diversamente da quanto previsto: " &
                     "Impossibile leggere Data saldo finale o Importo saldo finale o a " & "credito o debito" &
                     vbCrLf & ex.Message, vbExclamation)
        End Try

        ' The balance row has Ge.Dt010180 as its first date and the closing date as its second,
        ' with the text "Saldo c/c al " followed by that date.
        If Not FoundSaldoFin Then
            Dim TestoSaldo = "Saldo c/c al " & Ge.DtToString(DataSaldoFin)
            ScriveMovimentoSutabellaRicon(Td, rs, CType(TipoImportRicon.Value, String), NomeFileDaBanca.Text, NumRiga,
                                          RifBanca, 0, 0, Ge.Dt010180(), DataSaldoFin, SaldoFinale, "", "", "",
                                          "", TestoSaldo, "", "", "", Rep)
            rs.Dispose()
        Else
            rs.Dispose()
            db.Execute("Delete from Ricon where " & Ge.Cw("NomeFileTxt", "=", NomeFileDaBanca.Text) & " and " & Ge.Cw("Conto", "=", LbConto.Text), True)
        End If
        Rep = Rep & vbCrLf & "lavoro eseguito"
        AggiungiReportDateImportRicon(Rep, Dret, DUlt)

        ' The log goes to "LogImportazRicon <company name>.txt" in Documents, one file per company
        ' name.
        Dim fPathAndName As String =
            Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\LogImportazRicon" & " " &
            DbDitta.NomeDitta & ".txt"
        ' Append is False, so each import replaces the log of the previous import for the same
        ' company.
        Dim sw As StreamWriter = New StreamWriter(fPathAndName, False)
        sw.Write(Rep)
        sw.Close()

        LabelAvanzamento.Text = ""
        LabelAvanzamento.Visible = False
        NomeFileDaBanca.Visible = False
        ' The grid is refreshed only after the recordset has been disposed and any deletion has
        ' run.
        GrigliaRicon.McRefresh1(False)
        Cursor = Cursors.Default

        MsgBox("Importazione terminata" & MsgAttenzioneDateImportRicon(Dret, DUlt), MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Imports the same comma-separated layout with TextFieldParser, with exact date and Italian
    ''' number parsing, a message for each rejected row, and a stop when
    ''' RaggiuntoMaxMovimentiInProva returns True.
    ''' </summary>
    Private Sub ImportaDaFileCsvSella2()
        Dim Rep = "REPORT Carica Riconciliazione " & NomeFileDaBanca.Text & " " & DbDitta.NomeDitta

        ' The Using block disposes the parser on every exit, including the early Exit Sub for an
        ' empty file.
        Using TextFieldParser As New Microsoft.VisualBasic.FileIO.TextFieldParser(NomeFileDaBanca.Text)
            TextFieldParser.TextFieldType = FileIO.FieldType.Delimited
            TextFieldParser.SetDelimiters(",")
            ' With quoted fields enabled, a comma inside quotes stays part of the field instead of
            ' splitting it.
            TextFieldParser.HasFieldsEnclosedInQuotes = True

            Dim RigheCsv As List(Of String()) = New List(Of String())()

            ' Malformed lines are reported and left out of RigheCsv, so later indexes count parsed
            ' rows only.
            While Not TextFieldParser.EndOfData
                Try
                    Dim fields As String() = TextFieldParser.ReadFields()
                    RigheCsv.Add(fields)
                Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                    MsgBox(String.Format("Linea malformata: {0}", ex.Message), vbExclamation)
                End Try
            End While
            If RigheCsv.Count = 0 Then
                MsgBox("File lunghezza zero, impossibile importare", vbInformation)
                Exit Sub
            End If


            Cursor = Cursors.WaitCursor
            LabelAvanzamento.Visible = True
            NomeFileDaBanca.Visible = True
            LabelAvanzamento.Text = "Importazione In corso ... "
            LabelAvanzamento.Refresh()

            Dim rs As New Recordset
            rs.Open(db, "Select * from Ricon order by id", False, "", Nothing, False, False, Nothing, 30)
            If db.Esiste("Ricon", {"conto", LbConto.Text}) Then
                MsgBox("Le nuove operazioni verranno accodate a quelle precedentemente importate.",
                       vbInformation)
            End If

            Dim CodiceConto As String = ""

            Dim Riga As Integer = 0
            Dim FoundSaldoFin As Boolean = False
            Dim DataSaldoFin As Date = Ge.Dt010180
            Dim DataSaldoIniziale As Date = Ge.Dt010180
            Dim SaldoFinale As Decimal
            Dim DataReg As Date
            Dim ValData As Date
            Dim ImportoOriginaleInEuro As Decimal
            Dim ImportoOriginale As String
            Dim ValutaOriginale As String
            Dim CodFid As String
            Dim RifBanca As String
            Dim TestoMovimento As String
            Dim DataPrimaDtReg As Date = Ge.Dt010180
            Dim DataUltimaDtReg As Date = Ge.Dt010180
            Dim Dret As Date = DataPrimaDtReg
            Dim DUlt As Date = DataPrimaDtReg
            Dim Td As Date = Now
            Dim NumRiga As Integer
            Dim actualNumberOfRows As Integer = RigheCsv.Count

            Dim Campi() As String
            ' As in the first Sella importer, row 0 and the last two parsed rows are not read as
            ' movements.
            For i As Integer = 1 To actualNumberOfRows - 3
                Campi = RigheCsv(i)
                ' Each row with fewer than nine fields shows its own message box and is not
                ' written.
                If Campi.Length < 9 Then
                    MsgBox(String.Format("Riga {0} incompleta. Salta l'importazione di questa riga.", i + 1),
                           vbExclamation)
                    Continue For
                End If

                For j As Integer = 0 To Campi.Length - 1
                    ' Quotes are removed and spaces trimmed before any field is parsed.
                    Campi(j) = Campi(j).Replace("""", "").Trim()
                Next
                Td = Now
                ' NumRiga is the 1-based position among parsed rows, the same number shown in the
                ' error messages.
                NumRiga = i + 1
                RifBanca = ""
                Try
                    ' ParseExact with InvariantCulture accepts only two-digit day and month, so
                    ' 05/03/2024 parses but 5/3/2024 is rejected.
                    ValData = Date.ParseExact(Campi(2), "dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture)
                Catch ex As Exception
                    MsgBox(String.Format("Errore nel parsing della data valuta alla riga {0}: {1}", i + 1, ex.Message),
                           vbExclamation)
                    Continue For
                End Try

                Try
                    DataReg = Date.ParseExact(Campi(1), "dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture)
                    AggiornaPrimaUltimaDtReg(DataReg, Dret, DUlt)
                Catch ex As Exception
                    MsgBox(String.Format("Errore nel parsing della data registrazione alla riga {0}: {1}", i + 1,
                                         ex.Message), vbExclamation)
                    Continue For
                End Try

                Try
                    ' Italian culture reads "." as the thousands separator and "," as the decimal
                    ' separator, so "-1.234,56" becomes -1234.56.
                    ImportoOriginaleInEuro =
                        Decimal.Parse(Campi(5), New Globalization.CultureInfo("it-IT"))
                Catch ex As Exception
                    MsgBox(String.Format("Errore nel parsing dell'importo alla riga {0}: {1}", i + 1, ex.Message),
                           vbExclamation)
                    Continue For
                End Try

                ImportoOriginale = ""
                ValutaOriginale = ""
                CodFid = Campi(0)
                TestoMovimento = ""
                If Campi(6) <> "" Then
                    TestoMovimento = TestoMovimento & Campi(6) & " "
                End If
                If Campi(7) <> "" Then
                    TestoMovimento = TestoMovimento & Campi(7) & " "
                End If
                If Campi(8) <> "" Then
                    TestoMovimento = TestoMovimento & Campi(8) & " "
                End If
                TestoMovimento = TestoMovimento & Campi(3)

                Dim ContoOrigine As String = ""
                Dim DescrOrigine As String = ""
                Dim Iban As String = ""

                ScriveMovimentoSutabellaRicon(Td, rs, CType(TipoImportRicon.Value, String), NomeFileDaBanca.Text,
                                              NumRiga, RifBanca, 0, 0, ValData, DataReg, ImportoOriginaleInEuro,
                                              ImportoOriginale, ValutaOriginale, CodFid, "", TestoMovimento, ContoOrigine,
                                              DescrOrigine, Iban, Rep)
                ' The limit is checked after each written row, so the row that reaches it is still
                ' stored.
                If RaggiuntoMaxMovimentiInProva() Then Exit For
            Next

            Try
                ' The closing date comes from the second-to-last parsed row, and the amount and
                ' sign from row 1, at the same character positions as in the first Sella importer.
                If RigheCsv.Count >= 2 Then
                    Campi = RigheCsv(RigheCsv.Count - 2)
                    If Campi.Length > 0 Then
                        ' The closing date uses dots, dd.MM.yyyy, unlike the dd/MM/yyyy movement
                        ' dates.
                        DataSaldoFin = Date.ParseExact(Mid(Campi(0), 15, 10), "dd.MM.yyyy",
                                                       Globalization.CultureInfo.InvariantCulture)
                    End If

                End If

                If RigheCsv.Count >= 2 Then
                    Campi = RigheCsv(1)
                    If Campi.Length > 0 Then
                        SaldoFinale =
                            Decimal.Parse(Mid(Campi(0), 12, 15).Trim(),
                                          New Globalization.CultureInfo("it-IT"))
                        ' Any text other than exactly "a CREDITO" at positions 27 to 35 makes the
                        ' balance negative.
                        If Mid(Campi(0), 27, 9) <> "a CREDITO" Then
                            SaldoFinale = -SaldoFinale
                        End If
                    End If

                End If
            Catch ex As Exception
                ' If parsing fails, the date stays at Ge.Dt010180 and the amount at whatever was
                ' set, 0 by default, and those values still go into the balance row below.
                MsgBox("Il file potrebbe essere formattato diversamente da quanto previsto: " &
                         "Impossibile leggere Data saldo finale o Importo saldo finale o a " & "credito o debito" &
                         vbCrLf & ex.Message, vbExclamation)
            End Try

            If Not FoundSaldoFin Then
                Dim TestoSaldo = "Saldo c/c al " & Ge.DtToString(DataSaldoFin)
                ScriveMovimentoSutabellaRicon(Td, rs, CType(TipoImportRicon.Value, String), NomeFileDaBanca.Text,
                                              NumRiga, RifBanca, 0, 0, Ge.Dt010180(), DataSaldoFin, SaldoFinale,
                                              "", "", "", "", TestoSaldo, "", "", "", Rep)
                rs.Dispose()
            Else
                rs.Dispose()
                db.Execute("Delete from Ricon where " & Ge.Cw("NomeFileTxt", "=", NomeFileDaBanca.Text) & " and " & Ge.Cw("Conto", "=", LbConto.Text), True)
            End If
            Rep = Rep & vbCrLf & "lavoro eseguito"
            AggiungiReportDateImportRicon(Rep, Dret, DUlt)

            ' Path.Combine builds the same file name as the other importers.
            Dim fPathAndName As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments),
                                                      "LogImportazRicon" & " " & DbDitta.NomeDitta & ".txt")
            Dim sw As StreamWriter = New StreamWriter(fPathAndName, False)
            sw.Write(Rep)
            sw.Close()

            LabelAvanzamento.Text = ""
            LabelAvanzamento.Visible = False
            NomeFileDaBanca.Visible = False
            GrigliaRicon.McRefresh1(False)
            Cursor = Cursors.Default

            MsgBox("Importazione terminata" & MsgAttenzioneDateImportRicon(Dret, DUlt),
                   MsgBoxStyle.Information)
        End Using
    End Sub

    ''' <summary>
    ''' Imports the semicolon layout whose closing balance is in the first two lines and whose
    ''' movements start at the fifth non-empty line.
    ''' </summary>
    Private Sub ImportaDaFileCsvUnicredit()
        Dim txt As String
        Try
            txt = IO.File.ReadAllText(NomeFileDaBanca.Text)
        Catch ex As Exception
            MsgBox("Impossibile aprire il file" & vbLf & ex.ToString)
            Exit Sub
        End Try
        Dim linee = txt.Split(CType(vbCrLf, Char()), txt.Length, StringSplitOptions.RemoveEmptyEntries)
        If linee.Length = 0 Then
            MsgBox("File lunghezza zero, impossibile importare", vbInformation)
            Exit Sub
        End If

        Cursor = Cursors.WaitCursor
        LabelAvanzamento.Visible = True
        NomeFileDaBanca.Visible = True
        LabelAvanzamento.Text = "Importazione In corso ... "
        LabelAvanzamento.Refresh()

        Dim rs As New Recordset
        rs.Open(db, "Select * from Ricon order by id", False, "", Nothing, False, False, Nothing, 30)
        If db.Esiste("Ricon", {"conto", LbConto.Text}) Then
            MsgBox("Le nuove operazioni verranno accodate a quelle precedentemente importate.",
                   vbInformation)
        End If

        Dim CodiceConto As String = ""

        Dim Riga As Integer = 0
        Dim FoundSaldoFin As Boolean = False
        Dim DataSaldoFin As Date = Ge.Dt010180
        Dim DataSaldoIniziale As Date = Ge.Dt010180
        Dim SaldoFinale As Decimal
        Dim DataReg As Date
        Dim ValData As Date
        Dim ImportoOriginaleInEuro As Decimal
        Dim ImportoOriginale As String
        Dim ValutaOriginale As String
        Dim CodFid As String
        Dim RifBanca As String
        Dim TestoMovimento As String
        Dim DataPrimaDtReg As Date = Ge.Dt010180
        Dim DataUltimaDtReg As Date = Ge.Dt010180
        Dim Dret As Date = DataPrimaDtReg
        Dim DUlt As Date = DataPrimaDtReg
        Dim Td As Date = Now
        Dim NumRiga As Integer
        Dim Rep As String = "REPORT Carica Riconciliazione " & NomeFileDaBanca.Text & " " & DbDitta.NomeDitta

        Try
            DataSaldoFin = CType(Mid(linee(0).Split(";")(0), 15, 10), Date)
            Dim Campi() As String = linee(1).Split(";")
            SaldoFinale = CType(Mid(Campi(0), 12, 15), Decimal)
            If Mid(Campi(0), 27, 9) <> "a CREDITO" Then
                SaldoFinale = -SaldoFinale
            End If
        Catch ex As Exception
            MsgBox("Sul file non trovo il saldo finale che serve per la 'quadratura'." & vbCrLf &
                   "Dopo l'importazione sarà possibile digitarlo manualmente.", vbInformation)
            ' Without a readable balance, the balance row is written with amount 0 and today's
            ' date so the user can correct it later.
            SaldoFinale = 0
            DataSaldoFin = Now
        End Try


        For i As Integer = 4 To linee.Length() - 1
            ' Sezione is declared outside the Try so its value is still in scope when the row is
            ' written.
            Dim Sezione As String = ""
            Try
            Dim Campi() As String = linee(i).Split(";")
            Dim DataOp As String = Campi(0)
            Dim DataVal As String = Campi(1)
            Sezione = Campi(2)
            Dim Importo As String = Campi(3)
            Dim Descrizione As String = Campi(4)

            Td = Now
            NumRiga = i
            RifBanca = ""
            ' Campi(1) goes to the first date argument of the write call and Campi(0) to the
            ' second, and Campi(0) is the date used for the first and last date range.
            DataReg = CType(Campi(1), Date)
            ValData = CType(Campi(0), Date)
            AggiornaPrimaUltimaDtReg(ValData, Dret, DUlt)
            ImportoOriginaleInEuro = CType(Campi(3), Decimal)
            ImportoOriginale = ""
            ValutaOriginale = ""
            CodFid = ""
            TestoMovimento = ""
            TestoMovimento = Campi(4)
            Catch ex As Exception
                ' A failed line is only recorded in the report; earlier values of the row
                ' variables are not written, because of Continue For.
                Rep = Rep & vbCrLf & "Impossibile importare riga " & i
                Continue For
            End Try
            Dim ContoOrigine As String = ""
            Dim DescrOrigine As String = ""
            Dim Iban As String = ""

            ' Sezione is passed where the Sella calls pass "". Check the parameter list before
            ' copying a call between importers.
            If ScriveMovimentoSutabellaRicon(Td, rs, CType(TipoImportRicon.Value, String), NomeFileDaBanca.Text, NumRiga,
                                             RifBanca, 0, 0, DataReg, ValData, ImportoOriginaleInEuro,
                                             ImportoOriginale, ValutaOriginale, CodFid, Sezione, TestoMovimento,
                                             ContoOrigine, DescrOrigine, Iban, Rep) Then
                ' When the write call returns True the loop stops at once, and the Else branch
                ' below runs instead of writing the balance row.
                FoundSaldoFin = True
                Exit For
            End If
            ' The trial limit is not checked for lines skipped by the Catch above.
            If RaggiuntoMaxMovimentiInProva() Then Exit For
        Next

        If Not FoundSaldoFin Then
            Dim TestoSaldo = "Saldo c/c al " & Ge.DtToString(DataSaldoFin)
            ScriveMovimentoSutabellaRicon(Td, rs, CType(TipoImportRicon.Value, String), NomeFileDaBanca.Text, NumRiga,
                                          RifBanca, 0, 0, Ge.Dt010180(), DataSaldoFin, SaldoFinale, "", "", "",
                                          "", TestoSaldo, "", "", "", Rep)
            rs.Dispose()
        Else
            rs.Dispose()
            ' This removes the Ricon rows of this account whose NomeFileTxt equals this file name:
            ' the rows written earlier in this run, since the import refuses a name the account
            ' already has. Rows of the same file in another account stay.
            db.Execute("Delete from Ricon where " & Ge.Cw("NomeFileTxt", "=", NomeFileDaBanca.Text) & " and " & Ge.Cw("Conto", "=", LbConto.Text), True)
        End If
        Rep = Rep & vbCrLf & "lavoro eseguito"
        AggiungiReportDateImportRicon(Rep, Dret, DUlt)

        Dim fPathAndName As String =
            Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\LogImportazRicon" & " " &
            DbDitta.NomeDitta & ".txt"
        Dim sw As StreamWriter = New StreamWriter(fPathAndName, False)
        sw.Write(Rep)
        sw.Close()

        LabelAvanzamento.Text = ""
        LabelAvanzamento.Visible = False
        NomeFileDaBanca.Visible = False
        GrigliaRicon.McRefresh1(False)
        Cursor = Cursors.Default
        MsgBox("Importazione terminata" & MsgAttenzioneDateImportRicon(Dret, DUlt), MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Imports the semicolon layout that carries an IBAN per row and has no closing balance,
    ''' keeping only rows whose IBAN matches LbIban.
    ''' </summary>
    Private Sub ImportaDaFileCsvELI1()
        Dim txt As String
        Try
            txt = IO.File.ReadAllText(NomeFileDaBanca.Text)
        Catch ex As Exception
            MsgBox("Impossibile aprire il file" & vbLf & ex.ToString)
            Exit Sub
        End Try

        ' SplitCSVLine gets ";" here, where the Sella importer passes ",".
        Dim separatore As Char = ";"c
        Dim linee = txt.Split(CType(vbCrLf, Char()), txt.Length, StringSplitOptions.RemoveEmptyEntries)

        If linee.Length = 0 Then
            MsgBox("File lunghezza zero, impossibile importare", vbInformation)
            Exit Sub
        End If

        ' The header fields are split but not used; Campi is overwritten by the first movement
        ' row.
        Dim Campi() As String = SplitCSVLine(linee(0), separatore)

        Cursor = Cursors.WaitCursor
        LabelAvanzamento.Visible = True
        NomeFileDaBanca.Visible = True
        LabelAvanzamento.Text = "Importazione In corso ... "
        LabelAvanzamento.Refresh()

        Dim rs As New Recordset
        rs.Open(db, "Select * from Ricon order by id", False, "", Nothing, False, False, Nothing, 30)
        ' Esiste is called here with separate table, column and value arguments instead of an
        ' array.
        If db.Esiste("Ricon", "conto", LbConto.Text) Then
            MsgBox("Le nuove operazioni verranno accodate a quelle precedentemente importate.",
                   vbInformation)
        End If

        Dim CodFid As String = ""

        Dim Riga As Integer = 0
        Dim FoundSaldoFin As Boolean = False
        Dim DataSaldoFin As Date = Ge.Dt010180
        Dim DataSaldoIniziale As Date = Ge.Dt010180
        Dim SaldoFinale As Decimal
        Dim DataReg As Date
        Dim ValData As Date
        Dim ImportoOriginaleInEuro As Decimal
        Dim ImportoOriginale As String
        Dim ValutaOriginale As String
        Dim ContoOrigine As String
        Dim DescrOrigine As String
        Dim TestoMovimento As String
        Dim RifBanca As String
        Dim IbanDiversi As Integer
        Dim DataPrimaDtReg As Date = Ge.Dt010180
        Dim DataUltimaDtReg As Date = Ge.Dt010180
        Dim Dret As Date = DataPrimaDtReg
        Dim DUlt As Date = DataPrimaDtReg
        Dim Td As Date = Now
        Dim NumRiga As Integer
        Dim Iban As String
        Dim Rep As String = "REPORT Carica Riconciliazione " & NomeFileDaBanca.Text & " " & DbDitta.NomeDitta

        ' The message is always shown, before any row is read, because this layout carries no
        ' closing balance.
        MsgBox("Sul file non trovo il saldo finale che serve per la 'quadratura'." & vbCrLf &
               "Dopo l'importazione sarà possibile digitarlo manualmente.", vbInformation)

        ' Every line after the header is read, the last one included.
        For i As Integer = 1 To linee.Length() - 1
            Try
                Campi = SplitCSVLine(linee(i), separatore)
                ' Rows whose IBAN field differs from LbIban are skipped with a message box for
                ' each row, and the trial limit is not checked for them.
                If Campi(2) <> LbIban.Text Then
                    MsgBox("Codice iban " & Campi(2) & " diverso da " & LbIban.Text, vbExclamation)
                    Continue For
                End If
                ' A currency other than EUR only raises a warning; the row is still imported with
                ' the amount from Campi(7).
                If Campi(8) <> "EUR" Then
                    MsgBox("Importo " & Campi(4) & " " & Campi(5) & " non in euro!" & vbCrLf & "transazione " &
                                 Campi(9), vbExclamation)
                End If

                Td = Now
                NumRiga = i
                ' The IBAN field is stored as RifBanca, while Iban itself is passed empty.
                RifBanca = Campi(2)
                DataReg = CType(Campi(4), Date)
                ValData = CType(Campi(3), Date)
                AggiornaPrimaUltimaDtReg(ValData, Dret, DUlt)
                ' The amount comes from the ToDecimal extension, not from CType as in the other
                ' importers.
                ImportoOriginaleInEuro = Campi(7).ToDecimal()
                ImportoOriginale = Campi(5)
                ValutaOriginale = ""
                ContoOrigine = ""
                DescrOrigine = Campi(6).Trim()
                TestoMovimento = ""
                IbanDiversi = 0
                Iban = ""
                ' Here the three positions after CodFid get ContoOrigine, DescrOrigine and
                ' TestoMovimento, and the next position gets "".
                If ScriveMovimentoSutabellaRicon(Td, rs, CType(TipoImportRicon.Value, String), NomeFileDaBanca.Text,
                                                 NumRiga, RifBanca, 0, 0, DataReg, ValData, ImportoOriginaleInEuro,
                                                 ImportoOriginale, ValutaOriginale, CodFid, ContoOrigine, DescrOrigine,
                                                 TestoMovimento, "", Iban, Rep) Then
                    FoundSaldoFin = True
                    Exit For
                Else
                    If Campi(4) = "EUR" Then
                        DataSaldoFin = CType(Campi(0), Date)
                        SaldoFinale = CType(Campi(8), Decimal)
                    End If
                End If
            Catch ex As Exception
                ' The Catch does not use Continue For, so the trial limit is still checked after a
                ' failed row.
                Rep = Rep & vbCrLf & "Impossibile importare riga " & i
            End Try
            If RaggiuntoMaxMovimentiInProva() Then Exit For
        Next

        ' Unless a write returned True, the balance row is written with the date and amount set in
        ' the loop, or Ge.Dt010180 and 0 if none were set.
        If Not FoundSaldoFin Then
            Dim TestoSaldo = "Saldo c/c al " & Ge.DtToString(DataSaldoFin)
            ScriveMovimentoSutabellaRicon(Td, rs, CType(TipoImportRicon.Value, String), NomeFileDaBanca.Text, NumRiga,
                                          RifBanca, 0, 0, Ge.Dt010180(), DataSaldoFin, SaldoFinale, "", "", "",
                                          "", TestoSaldo, "", "", "", Rep)
            rs.Dispose()
        Else
            rs.Dispose()
            db.Execute("Delete from Ricon where " & Ge.Cw("NomeFileTxt", "=", NomeFileDaBanca.Text) & " and " & Ge.Cw("Conto", "=", LbConto.Text), True)
        End If
        Rep = Rep & vbCrLf & "lavoro eseguito"
        AggiungiReportDateImportRicon(Rep, Dret, DUlt)

        Dim fPathAndName As String =
            Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\LogImportazRicon" & " " &
            DbDitta.NomeDitta & ".txt"
        Dim sw As StreamWriter = New StreamWriter(fPathAndName, False)
        sw.Write(Rep)
        sw.Close()

        LabelAvanzamento.Text = ""
        LabelAvanzamento.Visible = False
        NomeFileDaBanca.Visible = False
        GrigliaRicon.McRefresh1(False)
        Cursor = Cursors.Default

        MsgBox("Importazione terminata" & MsgAttenzioneDateImportRicon(Dret, DUlt), MsgBoxStyle.Information)
    End Sub

End Class
