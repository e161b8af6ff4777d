Imports ClsPgd.FunzioniComuni
Imports GeneralCls.GeneralCls
Imports System.Data
Imports System.Data.OleDb
Imports MW.FunzioniUtili
Imports System.IO
Imports MdbSQL
Imports CLDB = ClsPgd.CLDB

Partial Public Class FrmRiconNew
    Inherits System.Windows.Forms.Form

    Private Sub ImportaDaFileXls()
        Dim RepPath As String
        Dim tb2 As Recordset
        Dim Riga_DtReg As Date
        Dim RigaNConto As String
        Dim RigaId As Integer
        Dim SaldoContoCr As Decimal
        Dim Datasaldo As Date
        Dim ProvvisorioType As String
        Dim DescrSaldo As String
        Dim Log As String
        Dim txt As StreamWriter

        Log = "REPORT Carica Riconciliazione XLS/CSV/TXT " & NomeFileDaBanca.Text & " " & DbDitta.NomeDitta

        '### controlla estensione
        Dim estensione As String = Path.GetExtension(NomeFileDaBanca.Text).ToLower()
        If estensione <> ".xls" And estensione <> ".xlsx" And estensione <> ".csv" And estensione <> ".txt" Then
            MsgBox("Selezionare un file Excel (.xls / .xlsx), CSV o TXT", vbInformation)
            Exit Sub
        End If

        '### legge il file (xls/xlsx/csv) in una Matrice, col parser robusto
        Dim Matrice(,) As String = Nothing
        Dim NumRigheFile As Integer = 0
        Dim NumColFile As Integer = 0
        Dim ErrLettura As String = ""

        Me.Cursor = Cursors.WaitCursor
        LabelAvanzamento.Visible = True
        NomeFileDaBanca.Visible = True


        LabelAvanzamento.Text = "Lettura file in corso ..."
        LabelAvanzamento.Refresh()
        If Not LeggiFileTabellareRiconXls(NomeFileDaBanca.Text, Matrice, NumRigheFile, NumColFile, ErrLettura) Then
            Me.Cursor = Cursors.Default
            LabelAvanzamento.Text = ""
            LabelAvanzamento.Visible = False
            NomeFileDaBanca.Visible = False
            MsgBox("Impossibile leggere il file" & vbLf & ErrLettura, vbInformation)
            Exit Sub
        End If

        '### trova la riga di intestazione e mappa le colonne per nome
        Dim Mappa As MappaColRiconXls = Nothing
        If Not TrovaMappaColonneRiconXls(Matrice, NumRigheFile, NumColFile, Mappa, ErrLettura) Then
            Me.Cursor = Cursors.Default
            LabelAvanzamento.Text = ""
            LabelAvanzamento.Visible = False
            NomeFileDaBanca.Visible = False
            MsgBox("Impossibile riconoscere le colonne del file" & vbLf & ErrLettura, vbInformation)
            Exit Sub
        End If
        ' +1 gives the row number as the user sees it in the file.
        Log &= vbCrLf & "Riga intestazioni: " & (Mappa.RigaHeader + 1).ToString()
        Log &= vbCrLf & "Colonne: DtReg=" & ColNomeRiconXls(Matrice, Mappa.RigaHeader, Mappa.IdxDtReg) & _
               " DtVal=" & ColNomeRiconXls(Matrice, Mappa.RigaHeader, Mappa.IdxDtVal) & _
               " Descr=" & ColNomeRiconXls(Matrice, Mappa.RigaHeader, Mappa.IdxDescr) & _
               " Importo=" & ColNomeRiconXls(Matrice, Mappa.RigaHeader, Mappa.IdxImporto) & _
               " Entrate=" & ColNomeRiconXls(Matrice, Mappa.RigaHeader, Mappa.IdxEntrate) & _
               " Uscite=" & ColNomeRiconXls(Matrice, Mappa.RigaHeader, Mappa.IdxUscite) & _
               " Saldo=" & ColNomeRiconXls(Matrice, Mappa.RigaHeader, Mappa.IdxSaldo) & _
               " Causale=" & ColNomeRiconXls(Matrice, Mappa.RigaHeader, Mappa.IdxCausale)

        LabelAvanzamento.Text = "Importazione In corso ... "
        LabelAvanzamento.Refresh()

        '--------------------------------------------------------------------------------------------
        tb2 = New Recordset
        tb2.Open(db, "Select * from Ricon order by id", False, "", Nothing, False, False, Nothing, 30)

        ' Earlier rows for the same account are kept, and the new movements are added after them.
        If db.Esiste("Ricon", New Object() {"conto", LbConto.Text}) Then
            '#### RESO NON BLOCCANTE
            MsgBox("Le nuove operazioni verranno accodate a quelle precedentemente importate.", vbInformation)
        End If

        ProvvisorioType = ""
        SaldoContoCr = 0
        Datasaldo = Ge.Dt010180
        Dim SaldoTrovato As Boolean = False
        Dim ErroreBloccante As Boolean = False
        Dim NumMovimentiImportati As Integer = 0
        Dim NumRigheSaltate As Integer = 0
        ' Starts at Now so the closing row has a timestamp even when no movement is imported.
        Riga_DtReg = Now
        '### conteggio date dei movimenti importati
        Dim DataMin As Date = Ge.Dt010180
        Dim DataMax As Date = Ge.Dt010180
        Dim ExcelSaldoDefinitivo As Decimal = 0
        Dim ExcelDtSaldoDefinitivo As Date = Ge.Dt010180
        Dim SegnalatoSaldoExcel As Boolean = False

        '### eventuale saldo iniziale da testo testa/coda del file
        If CercaSaldoTestualeRiconXls(Matrice, NumRigheFile, NumColFile, Mappa.RigaHeader, SaldoContoCr, Datasaldo) Then
            SaldoTrovato = True
            Log &= vbCrLf & "Saldo trovato nel testo testa/coda: " & SaldoContoCr.ToString() & " al " & Ge.DtToString(Datasaldo)
        End If

        '###        ciclo righe foglio
        Dim rigaArt As Integer
        Dim xDtRegTxt As String
        Dim xDtReg As Date
        Dim xDtVal As Date
        Dim xDescr As String
        Dim xCausale As String

        ' Matrice is 0-based and the header row is excluded; if the header is the last row, the
        ' loop does not run and only the closing balance row is written.
        For rigaArt = Mappa.RigaHeader + 1 To NumRigheFile - 1

            '### leggo i campi data/descrizione/causale della riga
            xDtRegTxt = CellaRiconXls(Matrice, rigaArt, Mappa.IdxDtReg)
            xDescr = CellaRiconXls(Matrice, rigaArt, Mappa.IdxDescr)
            xCausale = CellaRiconXls(Matrice, rigaArt, Mappa.IdxCausale)

            '### trattamento riga saldo/totale (es. "TOTALE EUR 36.09 - -") :
            '### la data della prima colonna è la data saldo, l'importo è il saldo a quella data.
            '### Non è un movimento: lo usiamo come SaldoContoCr/Datasaldo
            '### e passiamo alla riga successiva senza importare nulla.
            If RigaSembraSaldoOTotaleRiconXls(xDtRegTxt, xDescr, xCausale) Then
                Dim NettoSaldoTot As Decimal = 0
                Dim ImportoSaldoOk As Boolean = False
                Dim DataSaldoToh As Date
                ' importo del totale: prova colonna Saldo, poi colonna Importo, poi testo della descrizione
                If Mappa.IdxSaldo >= 0 AndAlso ParseImportoRiconXls(CellaRiconXls(Matrice, rigaArt, Mappa.IdxSaldo), NettoSaldoTot) Then
                    ImportoSaldoOk = True
                ElseIf Mappa.IdxImporto >= 0 AndAlso ParseImportoRiconXls(CellaRiconXls(Matrice, rigaArt, Mappa.IdxImporto), NettoSaldoTot) Then
                    ImportoSaldoOk = True
                Else
                    Dim NettoTxt As Decimal = 0
                    Dim DataTxtTot As Date = Ge.Dt010180
                    If EstraiImportoSaldoDaTestoRiconXls(xDtRegTxt & " " & xDescr & " " & xCausale, NettoTxt, DataTxtTot) Then
                        NettoSaldoTot = NettoTxt
                        ImportoSaldoOk = True
                    End If
                End If
                '### data del totale = data della prima colonna
                If ImportoSaldoOk Then
                    SaldoContoCr = NettoSaldoTot
                    If ParseDataRiconXls(xDtRegTxt, DataSaldoToh) Then
                        Datasaldo = DataSaldoToh
                    ElseIf DataMax <> Ge.Dt010180 Then
                        Datasaldo = DataMax
                    Else
                        Datasaldo = Today
                    End If
                    SaldoTrovato = True
                    Log &= vbCrLf & "Saldo da riga riepilogo " & (rigaArt + 1).ToString() & ": " & SaldoContoCr.ToString()
                End If
                NumRigheSaltate += 1
                ' esceloop sits just before Next, so this GoTo moves on to the next row. Summary
                ' rows count as skipped rows.
                GoTo esceloop
            End If

            '### c'è la data?
            If Not ParseDataRiconXls(xDtRegTxt, xDtReg) Then
                NumRigheSaltate += 1
                GoTo esceloop
            End If

            '### data valuta (se presente)
            xDtVal = xDtReg
            If Mappa.IdxDtVal >= 0 Then
                Dim xDtValTmp As Date
                If ParseDataRiconXls(CellaRiconXls(Matrice, rigaArt, Mappa.IdxDtVal), xDtValTmp) Then xDtVal = xDtValTmp
            End If

            '### calcola l'importo della riga (Importo / Entrate / Uscite + segno implicito)
            Dim xImp As Decimal
            If Not CalcolaImportoRigaRiconXls(Matrice, rigaArt, Mappa, xImp) Then
                Log &= vbCrLf & "Riga " & (rigaArt + 1).ToString() & " senza importo valido: saltata"
                NumRigheSaltate += 1
                GoTo esceloop
            End If

            '### se c'è una colonna valuta/divisa (es. "EUR"), considera solo la riga
            '### se la valuta è vuota o sembra di euro; le valute estere vanno saltate
            '### perché Ricon e i saldi di conto sono in euro.
            If Mappa.IdxValutaDivisa >= 0 Then
                Dim Valuta As String = UCase(Trim(CellaRiconXls(Matrice, rigaArt, Mappa.IdxValutaDivisa)))
                ' Rows with an empty currency cell pass, so files that only fill the currency on
                ' some rows keep those rows.
                If Valuta <> "" AndAlso Valuta <> "EUR" AndAlso Valuta <> "EURO" AndAlso _
                   Valuta <> "€" Then
                    Log &= vbCrLf & "Riga " & (rigaArt + 1).ToString() & " divisa " & Valuta & " non EUR: saltata"
                    NumRigheSaltate += 1
                    GoTo esceloop
                End If
            End If


            '### descrizione del movimento: se la descrizione è vuota usiamo la causale come ripiego,
            '### altrimenti la causale viene anteposta alla descrizione se non vi è già contenuta.

            Dim xDescrRiga As String = Trim(xDescr)

            ' Example: causale "BONIFICO" and description "STIPENDIO" give "BONIFICO STIPENDIO".
            ' The result stays "STIPENDIO BONIFICO" when the description already holds the
            ' causale, since the test ignores case.
            If xDescrRiga = "" And Mappa.IdxCausale >= 0 Then xDescrRiga = Trim(xCausale)
            'antepone la causale alla descrizione
            If Mappa.IdxCausale >= 0 Then
                If Trim(xCausale) <> "" AndAlso InStr(xDescrRiga, Trim(xCausale), CompareMethod.Text) = 0 Then
                    If xDescrRiga = "" Then
                        xDescrRiga = Trim(xCausale)
                    Else
                        xDescrRiga = Trim(xCausale) & " " & xDescrRiga
                    End If
                End If
            End If

            RigaNConto = ""
            If Mappa.IdxCausale >= 0 Then
                ' Only the first 10 characters of the causale are stored here.
                RigaNConto = Strings.Left(Trim(xCausale), 10)
            End If


            '------------------------- Inserimento dei dati trovati sulla tabella appoggio  ----------

            Riga_DtReg = Now
            ' RigaId is the 0-based Matrice row index, so it is one less than the row number shown
            ' in the log.
            RigaId = rigaArt
            Dim ScriveMovertoCreato As Boolean

            ScriveMovertoCreato = ScriveMovimentoSutabellaRicon(Riga_DtReg, tb2, TipoImportRicon.Value,
                                                 NomeFileDaBanca.Text, RigaId, ProvvisorioType, 0, 0,
                                                 xDtVal, xDtReg, xImp, RigaNConto, "", "",
                                                 "", xDescrRiga, "", "",
                                                "", Log)
            If ScriveMovertoCreato = True Then
                ErroreBloccante = True
                Exit For
            End If

            NumMovimentiImportati = NumMovimentiImportati + 1

            ' DataMin and DataMax feed the date range in the report and in the final message.
            AggiornaPrimaUltimaDtReg(xDtReg, DataMin, DataMax)

            'quando possibile, la colonna "Saldo" del file fornisce anche il saldo
            If Mappa.IdxSaldo >= 0 Then
                Dim SaldoRiga As Decimal
                If ParseImportoRiconXls(CellaRiconXls(Matrice, rigaArt, Mappa.IdxSaldo), SaldoRiga) Then
                    ' The value kept is from the last row in file order with a readable Saldo,
                    ' whatever its date; in a newest-first file that is the oldest movement.
                    ExcelSaldoDefinitivo = SaldoRiga
                    ExcelDtSaldoDefinitivo = xDtReg
                    SegnalatoSaldoExcel = True
                End If
            End If

            ' When this returns True the loop stops early, but the closing balance row is still
            ' written.
            If RaggiuntoMaxMovimentiInProva() Then Exit For
esceloop:
        Next

        ' Balance priority: a summary row or header/footer text first, then the last Saldo column
        ' value, then the value typed by the user.
        If ErroreBloccante = False Then
            '### in mancanza d'altro, saldo dall'ultima riga con colonna Saldo valorizzata
            If SaldoTrovato = False Then
                If SegnalatoSaldoExcel Then
                    SaldoContoCr = ExcelSaldoDefinitivo
                    Datasaldo = ExcelDtSaldoDefinitivo
                    SaldoTrovato = True
                    Log = Log & vbCrLf & "Saldo da ultima colonna Saldo: " & SaldoContoCr.ToString() & " al " & Ge.DtToString(Datasaldo)
                End If
            End If

            If SaldoTrovato = False Then
                Dim SaldoInputBox As String
                MsgBox("Sul file non trovo il saldo finale che serve per la 'quadratura'." & vbCrLf &
                       "Inserire ora l'importo del saldo (lasciare vuoto per digitarlo dopo l'importazione).", vbInformation)
                SaldoInputBox = InputBox("Saldo finale del c/c (positivo=credito, negativo=debito)", "Saldo finale riconciliazione", "")
                If Trim(SaldoInputBox) <> "" AndAlso ParseImportoRiconXls(SaldoInputBox, SaldoContoCr) Then
                    SaldoTrovato = True
                    If DataMax <> Ge.Dt010180 Then
                        Datasaldo = DataMax
                    Else
                        Datasaldo = Today
                    End If
                    Log = Log & vbCrLf & "Saldo inserito manualmente: " & SaldoContoCr.ToString()
                Else
                    ' An empty or unreadable answer still writes a closing row, with balance 0 and
                    ' SaldoTrovato left False.
                    SaldoContoCr = 0
                    If DataMax <> Ge.Dt010180 Then
                        Datasaldo = DataMax
                    Else
                        Datasaldo = Today
                    End If
                    Log = Log & vbCrLf & "Saldo non inserito: impostato 0 (modificabile dopo)"
                End If
            End If
            DescrSaldo = "Saldo c/c al " & Ge.DtToString(Datasaldo)

            ' The closing row uses Ge.Dt010180 as value date, and the balance date as registration
            ' date. It reuses the Riga_DtReg and RigaId of the last written movement, or Now and 0
            ' if none was written. Its return value is not checked.
            ScriveMovimentoSutabellaRicon(Riga_DtReg, tb2, TipoImportRicon.Value,
                                       NomeFileDaBanca.Text, RigaId, ProvvisorioType, 0, 0,
                                        Ge.Dt010180, Datasaldo, SaldoContoCr, "", "", "",
                                       "", DescrSaldo, "", "", "", Log)
            tb2.Dispose()
        Else
            tb2.Dispose()
            ' The rollback matches rows on NomeFileTxt and Conto. The import refuses a name the
            ' account already has, so these are the rows written in this run.
            db.Execute("Delete from Ricon where " & Ge.Cw("NomeFileTxt", "=", NomeFileDaBanca.Text) & " and " & Ge.Cw("Conto", "=", LbConto.Text), True)
        End If
        Log = Log & vbCrLf & "Movimenti importati: " & NumMovimentiImportati.ToString()
        Log = Log & vbCrLf & "Righe saltate: " & NumRigheSaltate.ToString()
        Log = Log & vbCrLf & "lavoro eseguito"
        AggiungiReportDateImportRicon(Log, DataMin, DataMax)

        ' One report per company name in the user's Documents folder; False overwrites the
        ' previous report.
        RepPath = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Personal) & "\LogImportazRicon " & DbDitta.NomeDitta & ".txt"
        txt = New StreamWriter(RepPath, False)
        txt.Write(Log)
        txt.Close()


        LabelAvanzamento.Text = ""
        LabelAvanzamento.Visible = False
        NomeFileDaBanca.Visible = False

        GrigliaRicon.McRefresh1(False)
        Me.Cursor = Cursors.Default

        Dim RispImport As MsgBoxResult = MsgBox("Importazione Excel terminata" & MsgAttenzioneDateImportRicon(DataMin, DataMax) &
            vbCrLf & "Movimenti importati: " & NumMovimentiImportati.ToString() &
            vbCrLf & "Righe saltate: " & NumRigheSaltate.ToString() &
            vbCrLf & "Report: " & RepPath &
            vbCrLf & vbCrLf & "Aprire il report dettagliato?", vbQuestion + vbYesNo + vbDefaultButton2)
        If RispImport = MsgBoxResult.Yes Then
            GeneralCls.GeneralCls.Execute(RepPath)
        End If
    End Sub

    ''' <summary>
    ''' Legge un file e lo carica in Matrice(riga, colonna) indipendentemente dal formato:
    ''' .xls / .xlsx passano per Excel (legge la UsedRange del primo foglio),
    ''' tutto il resto (.csv, .txt) va letto come testo col parser robusto.
    ''' Ritorna True se ok; ErrMsg contiene l'eventuale errore.
    ''' </summary>
    Private Function LeggiFileTabellareRiconXls(ByVal Percorso As String, ByRef Matrice(,) As String, ByRef NRighe As Integer, ByRef NCol As Integer, ByRef ErrMsg As String) As Boolean
        Dim estensione As String = System.IO.Path.GetExtension(Percorso).ToLower()
        If estensione = ".xls" Or estensione = ".xlsx" Then
            Return LeggiFoglioExcelRiconXls(Percorso, Matrice, NRighe, NCol, ErrMsg)
        End If
        Return LeggiCsvTxtRiconXls(Percorso, Matrice, NRighe, NCol, ErrMsg)
    End Function

    ''' <summary>
    ''' Legge un file CSV/TXT in Matrice(riga, colonna):
    ''' 1. legge i byte grezzi e decodifica: UTF-8 o UTF-16 LE se c'è il BOM, altrimenti codepage di sistema
    ''' 2. split righe (gestisce \r\n, \n, \r)
    ''' 3. rileva il separatore (; , tab) con RilevaSeparatoreCsvRiconXls
    ''' 4. split con SplitCSVLine (gestisce le celle quotate)
    ''' 5. toglie le righe vuote finali e materializza in Matrice (celle mancanti = "").
    ''' </summary>
    Private Function LeggiCsvTxtRiconXls(ByVal Percorso As String, ByRef Matrice(,) As String, ByRef NRighe As Integer, ByRef NCol As Integer, ByRef ErrMsg As String) As Boolean
        ErrMsg = ""
        NRighe = 0
        NCol = 0

        Try
            '# legge i byte grezzi, poi decodifica in base al BOM
            Dim RawBytes() As Byte
            RawBytes = System.IO.File.ReadAllBytes(Percorso)

            Dim buffer As String
            ' The BOM bytes are skipped so they do not end up at the start of the first header
            ' cell and spoil its match.
            If RawBytes.Length >= 3 AndAlso RawBytes(0) = &HEF AndAlso RawBytes(1) = &HBB AndAlso RawBytes(2) = &HBF Then
                buffer = System.Text.Encoding.UTF8.GetString(RawBytes, 3, RawBytes.Length - 3)
            ElseIf RawBytes.Length >= 2 AndAlso RawBytes(0) = &HFF AndAlso RawBytes(1) = &HFE Then
                '# BOM UTF-16 LE
                buffer = System.Text.Encoding.Unicode.GetString(RawBytes, 2, RawBytes.Length - 2)
            Else
                '# niente BOM: Encoding.Default è la codepage ANSI di sistema (CP-1252 su Windows italiano).
                buffer = System.Text.Encoding.Default.GetString(RawBytes)
            End If

            '# --- split righe (gestisce \r\n, \n, \r) ---
            Dim righe() As String = buffer.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf).Split(New Char() {vbLf}, StringSplitOptions.None)

            '# --- rileva il separatore e splitta tutte le righe ---
            Dim fullCells As New System.Collections.Generic.List(Of String())
            Dim separatore As Char = RilevaSeparatoreCsvRiconXls(righe)
            Dim maxCells As Integer = 0
            Dim i As Integer
            For i = 0 To righe.Length - 1
                Dim row As String = righe(i)
                If row Is Nothing Then row = ""
                Dim cells As String()
                ' Blank lines stay in the list as a single empty cell, so Matrice row indexes
                ' follow the file's line numbers.
                If Trim(row) = "" Then
                    cells = New String() {""}
                Else
                    '# SplitCSVLine gestisce le celle quotate
                    cells = SplitCSVLine(row, separatore)
                End If
                If cells.Length > maxCells Then maxCells = cells.Length
                fullCells.Add(cells)
            Next

            '# togli le righe finali tutte vuote
            While fullCells.Count > 0
                Dim lastCells() As String = fullCells(fullCells.Count - 1)
                Dim allEmpty As Boolean = True
                Dim j As Integer
                For j = 0 To lastCells.Length - 1
                    If Trim(If(lastCells(j), "")) <> "" Then
                        allEmpty = False
                        Exit For
                    End If
                Next
                If Not allEmpty Then Exit While
                fullCells.RemoveAt(fullCells.Count - 1)
            End While

            NRighe = fullCells.Count
            NCol = maxCells
            If NRighe < 1 Or NCol < 1 Then
                ErrMsg = "File senza dati"
                Return False
            End If

            '# materializza in Matrice (le righe più corte vengono completate con celle vuote)
            ReDim Matrice(0 To NRighe - 1, 0 To NCol - 1)
            Dim r As Integer, c As Integer
            For r = 0 To NRighe - 1
                Dim CELLE As String() = fullCells(r)
                For c = 0 To NCol - 1
                    If c < CELLE.Length Then
                        Matrice(r, c) = Trim(If(CELLE(c), ""))
                    Else
                        Matrice(r, c) = ""
                    End If
                Next
            Next

            Return True
        Catch ex As Exception
            ErrMsg = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Rileva il separatore CSV/TXT tra ; , e TAB.
    ''' 1. usiamo SplitCSVLine (la stessa funzione usata per l'import vero) per
    '''    splittare le prime righe non vuote con ciascun separatore candidato
    ''' 2. per ogni riga con almeno 3 celle il punteggio sale di:
    '''    5 per ogni cella che sembra un'intestazione (data, descrizione, importo, causale ...)
    '''    + celle con una data (max 2) + celle con un importo (max 2) + numero di celle
    ''' 3. vince il separatore col punteggio piu alto
    ''' </summary>
    Private Function RilevaSeparatoreCsvRiconXls(ByVal righe() As String) As Char
        ' Scans indexes 0 to 30 at most. With no rows the limit is -1 and ";" is returned.
        Dim limite As Integer = Math.Min(If(righe Is Nothing, -1, righe.Length - 1), 30) '### analizza al massimo le prime 31 righe
        Dim bestSep As Char = ";"c
        Dim bestScore As Integer = -1
        Dim candSeps() As Char = {";"c, ","c, ControlChars.Tab}
        Dim k As Integer

        For k = 0 To candSeps.Length - 1
            Dim sep As Char = candSeps(k)
            Dim score As Integer = 0
            Dim i As Integer
            For i = 0 To limite
                Dim row As String = righe(i)
                If row Is Nothing Then row = ""
                If Trim(row) = "" Then Continue For

                Dim CELLI() As String = SplitCSVLine(row, sep)
                ' Rows splitting into fewer than 3 cells add nothing. This keeps a wrong separator
                ' from scoring on single-cell rows.
                If CELLI.Length >= 3 Then
                    Dim HeaderLike As Integer = 0
                    Dim CellsDate As Integer = 0
                    Dim CellsImporto As Integer = 0

                    Dim j As Integer
                    For j = 0 To CELLI.Length - 1
                        Dim h As String = NormHeaderRiconXls(CELLI(j))
                        If h.Contains("data") Or h = "contabile" Or h = "valuta" Or _
                           h.Contains("descr") Or h.Contains("importo") Or _
                           h = "euro" Or h = "lordo" Or h = "netto" Or h.StartsWith("cau") Then
                            HeaderLike += 1
                        End If
                        Dim tmp As Date
                        If ParseDataRiconXls(CELLI(j), tmp) Then CellsDate += 1
                        Dim tmpD As Decimal
                        If ParseImportoRiconXls(CELLI(j), tmpD) Then CellsImporto += 1
                    Next
                    ' Example: a row of three cells, all recognised as headers, with no dates or
                    ' amounts, scores 3*5 + 0 + 0 + 3 = 18.
                    score += HeaderLike * 5 + Math.Min(CellsDate, 2) + Math.Min(CellsImporto, 2) + CELLI.Length
                End If
            Next
            ' A strict > means that on a tie the earlier candidate wins, in the order ";", ",",
            ' TAB.
            If score > bestScore Then
                bestScore = score
                bestSep = sep
            End If
        Next
        Return bestSep
    End Function

    ''' <summary>
    ''' Legge il primo foglio di un file Excel (xls/xlsx) in una matrice di stringhe,
    ''' dimensionata come la UsedRange del foglio.
    ''' I valori vengono presi col ".Text" delle celle, cioè come li mostra Excel.
    ''' </summary>
    Private Function LeggiFoglioExcelRiconXls(ByVal Percorso As String, ByRef Matrice(,) As String, ByRef NRighe As Integer, ByRef NCol As Integer, ByRef ErrMsg As String) As Boolean
        Dim app As Object = Nothing
        Dim wb As Object = Nothing
        Dim ws As Object = Nothing
        Dim ok As Boolean = False

        ErrMsg = ""
        NRighe = 0
        NCol = 0

        Try
            app = CreateObject("Excel.Application")
            app.Visible = False
            app.DisplayAlerts = False
            ' The workbook is opened read-only without updating links, so the bank file is never
            ' modified.
            wb = app.Workbooks.Open(Percorso, False, True)
            ws = wb.Worksheets(1)

            ' Matrice is relative to UsedRange. If the sheet starts below row 1 or right of column
            ' A, index 0 is the first used row or column, not A1.
            Dim usedRng As Object = ws.UsedRange
            NRighe = usedRng.Rows.Count
            NCol = usedRng.Columns.Count
            If NRighe < 1 Or NCol < 1 Then
                ErrMsg = "Foglio senza dati"
            Else
                ReDim Matrice(0 To NRighe - 1, 0 To NCol - 1)
                Dim r As Integer
                For r = 1 To NRighe
                    Dim c As Integer
                    For c = 1 To NCol
                        Dim txt As String = ""
                        Try
                            ' .Text returns what Excel displays, so dates and amounts arrive in
                            ' the cell's display format. ParseDataRiconXls and
                            ' ParseImportoRiconXls must handle those formats.
                            txt = Trim(usedRng.Cells(r, c).Text)
                        Catch
                            txt = ""
                        End Try
                        Matrice(r - 1, c - 1) = txt
                    Next
                Next
                ok = True
            End If
        Catch ex As Exception
            ErrMsg = ex.Message
            ok = False
        Finally
            ' Each cleanup step is wrapped on its own, so one failure does not stop Quit or the
            ' release of the other COM objects.
            Try
                If Not wb Is Nothing Then wb.Close(False)
            Catch
            End Try
            Try
                If Not app Is Nothing Then app.Quit()
            Catch
            End Try
            Try
                If Not ws Is Nothing Then System.Runtime.InteropServices.Marshal.ReleaseComObject(ws)
            Catch
            End Try
            Try
                If Not wb Is Nothing Then System.Runtime.InteropServices.Marshal.ReleaseComObject(wb)
            Catch
            End Try
            Try
                If Not app Is Nothing Then System.Runtime.InteropServices.Marshal.ReleaseComObject(app)
            Catch
            End Try
            ws = Nothing
            wb = Nothing
            app = Nothing
            ' Together with ReleaseComObject, this lets the Excel process started by CreateObject
            ' exit.
            GC.Collect()
            GC.WaitForPendingFinalizers()
        End Try

        Return ok
    End Function

    ''' <summary>
    ''' Trova, nelle prime righe del foglio, la riga che contiene le colonne
    ''' Data/Importo/Entrate/Uscite/etc. (analisi del nome delle colonne).
    ''' Ritorna in Mappa la riga d'intestazione e gli indici di colonna.
    ''' </summary>
    Private Function TrovaMappaColonneRiconXls(ByVal Matrice(,) As String, ByVal NRighe As Integer, ByVal NCol As Integer, ByRef Mappa As MappaColRiconXls, ByRef ErrMsg As String) As Boolean
        ErrMsg = ""
        Mappa = New MappaColRiconXls
        ' Only the first 41 rows (indexes 0 to 40) are tried as the header.
        Dim RigheRicerca As Integer = Math.Min(NRighe - 1, 40) 'solo le iniziali

        Dim migliorPunteggio As Integer = -1
        Dim migliorMappa As MappaColRiconXls = Nothing

        Dim r As Integer
        For r = 0 To RigheRicerca
            Dim Temp As New MappaColRiconXls
            Temp.RigaHeader = r
            Dim c As Integer
            For c = 0 To NCol - 1
                Dim h As String = NormHeaderRiconXls(Matrice(r, c))
                If h = "" Then Continue For
                ClassificaHeaderRiconXls(h, c, Temp)
            Next

            ' The highest possible score is 14. Example: data + descrizione + importo gives 3 + 3
            ' + 2 = 8. Importo and Entrate/Uscite are scored separately, so having both adds 6.
            Dim Punteggio As Integer = 0
            If Temp.IdxDtReg >= 0 Then Punteggio += 3
            If Temp.IdxImporto >= 0 Then Punteggio += 3
            If Temp.IdxEntrate >= 0 Or Temp.IdxUscite >= 0 Then Punteggio += 3
            If Temp.IdxDescr >= 0 Then Punteggio += 2
            If Temp.IdxDtVal >= 0 Then Punteggio += 1
            If Temp.IdxCausale >= 0 Then Punteggio += 1
            If Temp.IdxSaldo >= 0 Then Punteggio += 1

            ' A row needs a registration date and at least one amount column to qualify. With the
            ' strict >, the first of two equally scored rows is kept.
            If Punteggio > migliorPunteggio AndAlso Temp.IdxDtReg >= 0 _
               AndAlso (Temp.IdxImporto >= 0 Or Temp.IdxEntrate >= 0 Or Temp.IdxUscite >= 0) Then
                migliorPunteggio = Punteggio
                migliorMappa = Temp
            End If
        Next

        If migliorMappa Is Nothing Then
            ErrMsg = "Non trovo una riga con colonne Data + Importo (o Entrate/Uscite)." & vbCrLf &
                     "Verificare che il foglio abbia intestazioni tipo: data contabile, descrizione, importo."
            Return False
        End If

        ' Runs only on the chosen mapping, after the header row is fixed.
        RaffinaColonnaValutaRiconXls(Matrice, NRighe, migliorMappa)

        Mappa = migliorMappa
        Return True
    End Function

End Class
