' Imports cespiti and their categories from a semicolon-separated file chosen in FileCsv into the
' company database, and can also empty the cespiti tables. Each import handler reads the whole
' file, drops blank lines and may skip a header row. It then maps each row's numbered columns onto
' a new record through Verifica_e_setta_Campo_New, which is also handed the report string. The two
' cespiti handlers write one Cespiti record and two MovCesp_r rows (positions 10 and 20) per CSV
' row, all keyed by the code from FunzioniComuni.AssegnaCodiceCespite, and they create any missing
' category as they go. Each import handler builds a text report of anomalies, writes it to the
' user's Personal folder and passes its path to GeneralCls.Execute.
Imports System.IO
Imports MdbSQL
Imports GeneralCls
Imports System.Text.RegularExpressions
Imports System.Globalization

Partial Public Class ImportazioniDaCsv
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a Cespiti record and its two MovCesp_r rows for each CSV row. Column 0 plus 1 is the
    ''' category, 2 and 10 are the Estremi of the two movements, 3 and 4 are month and year, 5 is
    ''' Cdc and 6 the description. Columns 7 to 9 set the fiscal type, 11 is the cost, 12 plus 14 is
    ''' the 390 amount and 15 is Residuo. Problems in a row are logged to strRep, and the row is
    ''' still imported wherever a fallback exists.
    ''' </summary>
    Private Sub pImportaCespiti_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pImportaCespiti.Click
        Dim Testo, Riga() As String
        Dim RsCespiti As New Recordset
        Dim RsMovObCosti As New Recordset
        Dim c() As String
        Dim rigaNelFile, startImport As Integer
        Dim d1 As String
        Dim codCespite As String
        Dim ImportoAgFisc As Decimal
        Dim AnnoEntrInFunz As Integer
        Dim strRep As String
        Dim nomefile, matchval As String
        Dim ex As Exception
        Dim matches As MatchCollection

        strRep = "REPORT IMPORTAZIONE CESPITI FILE " + FileCsv.Value + " " + FunzioniComuni.DbDitta.NomeDitta
        If FileCsv.Value = "" Then
            MsgBox("selezionare un file", vbInformation)
            Exit Sub
        End If
        If Not Ge.EsisteFile(FileCsv.Value) Then
            MsgBox("Il file selezionato non esiste", vbInformation)
            Exit Sub
        End If
        Try
            Testo = System.IO.File.ReadAllText(FileCsv.Value)
        Catch ex
            MsgBox("Impossibile aprire il file" + Chr(10) + ex.ToString)
            Exit Sub
        End Try
        ' Splits on line breaks and drops empty entries, so blank lines never become rows. The
        ' count argument equals the text length, which the number of pieces cannot exceed, so it
        ' sets no real limit.
        Riga = Testo.Split(ControlChars.CrLf, Testo.Length, StringSplitOptions.RemoveEmptyEntries)
        ' An empty file, or one holding only line breaks, stops here before any recordset is
        ' opened.
        If Riga.Length = 0 Then
            MsgBox("File incompatibile, impossibile importare", vbInformation)
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        ' Both recordsets stay open for the whole loop and are disposed after it, and every
        ' AddNew/Update pair below appends to them.
        RsMovObCosti.Open(db, "Select * from MovCesp_r")
        RsCespiti.Open(db, "Select * from Cespiti order by cod",)
        startImport = 0
        ' When the checkbox is ticked, row index 0 is treated as a header and not imported.
        If Me.CheckEscludoPrimaRiga.Checked Then
            startImport = 1
        End If
        For rigaNelFile = startImport To Riga.Length - 1
            LabelAvanzamento.Text = "Importazione in corso ... " & rigaNelFile.ToString
            LabelAvanzamento.Refresh()
            ' Without this step a quoted section such as "x;y" would be split into two columns.
            ' Removing its semicolons keeps it in one field, so a;"x;y";b becomes a;"xy";b. The
            ' quote characters themselves stay in the value.
            matches = New Regex("""[^""]*""").Matches(Riga(rigaNelFile))
            For Each occorrenza As Match In matches
                matchval = occorrenza.Value.Replace(";", "")
                Riga(rigaNelFile) = Riga(rigaNelFile).Replace(occorrenza.Value, matchval)
            Next
            ' Columns up to index 15 are read below, so a shorter row is padded with empty fields.
            c = Riga(rigaNelFile).Split(";")
            ' For example, a row with 10 fields gets 6 semicolons appended, giving exactly 16
            ' fields. Rows with 16 or more fields are left as they are.
            If c.Length < 16 Then c = (Riga(rigaNelFile) & New String(";"c, 16 - c.Length)).Split(";")
            ' The default text is set before the length checks, so an empty column still yields a
            ' non-empty Descrizione.
            If c(6) = "" Then
                c(6) = "Cespite senza descrizione sul csv"
            End If
            RsCespiti.AddNew()
            ' A new code is taken for every row before any field is validated. The same code then
            ' links the master record and both movement rows.
            codCespite = FunzioniComuni.AssegnaCodiceCespite(db)
            RsCespiti("Cod").Value = codCespite
            Verifica_e_setta_Campo_New("Cdc", 5, rigaNelFile, c, RsCespiti, strRep)
            ' When the description is longer than 80 characters after trimming, the full text goes
            ' into DescrizioneEstesa and Descrizione gets a shortened copy below.
            If Trim(c(6)).Length > 80 Then
                Verifica_e_setta_Campo_New("DescrizioneEstesa", 6, rigaNelFile, c, RsCespiti, strRep)
            End If
            ' The text is trimmed first and cut only if it is still too long. A 100-character text
            ' becomes its first 77 characters plus "...", exactly 80 characters.
            If c(6).Length > 80 Then
                c(6) = Trim(c(6))
                If c(6).Length > 80 Then
                    c(6) = Mid(c(6), 1, 77) + "..."
                End If
            End If
            Verifica_e_setta_Campo_New("Descrizione", 6, rigaNelFile, c, RsCespiti, strRep)
            ' An empty or zero month falls back to 1, so the date string always carries a month.
            If c(3) = "" Then
                c(3) = "1"
            End If
            If c(3).ToInt32 = 0 Then
                c(3) = "1"
            End If
            ' The date is day 01 of the month in column 3 and the year in column 4. The month goes
            ' through RiempieDiZeriSx with width 2 before the dd/MM/yyyy parse below.
            d1 = "01/" & Ge.RiempieDiZeriSx(c(3).ToInt32, 2) & "/" & c(4)
            Dim format As String = "dd/MM/yyyy"
            ' The text must match dd/MM/yyyy exactly under the invariant culture. Any parse
            ' failure is logged, and the fixed fallback date is stored instead of rejecting the
            ' row.
            Try
                RsCespiti("DataEntrInFunz").Value = DateTime.ParseExact(d1, format, CultureInfo.InvariantCulture)
            Catch ex
                strRep = strRep & vbCrLf & "***Riga " & rigaNelFile.ToString & " col. 3 DataEntrInFunz " & ex.Message & " viene impostato 01/01/23"
                RsCespiti("DataEntrInFunz").Value = DateValue("01/01/23")
            End Try

            ' The category code is columns 0 and 1 joined after trimming. For example, "01" and
            ' "234" give "01234", which the five-character rule below turns into "001234".
            c(0) = c(0).Trim & c(1).Trim

            ' A row with no category gets the placeholder code MANCA, which the existence check
            ' below creates as a category if needed.
            If c(0) = "" Then
                c(0) = "MANCA"
            End If
            If c(0).Length = 5 Then
                c(0) = "0" & c(0)
            End If
            Verifica_e_setta_Campo_New("Categoria", 0, rigaNelFile, c, RsCespiti, strRep)
            ' The check reads the value actually stored in the record, so it follows whatever
            ' Verifica_e_setta_Campo_New wrote. A missing category is created at once, so later
            ' rows with the same code find it and are not reported again.
            If Not db.Esiste("CategorieCespiti", "cod", RsCespiti("Categoria").Value) Then
                strRep = strRep + vbCrLf + "***Riga " + rigaNelFile.ToString + " La categoria " + RsCespiti("Categoria").Value + " non esiste ma viene creata"
                Dim RsCat As New Recordset
                RsCat.Open(db, "Select * from CategorieCespiti order by cod")
                RsCat.AddNew()
                RsCat("Cod").Value = RsCespiti("Categoria").Value
                RsCat("Descrizione").Value = "mancante sul file csv categorie"
                RsCat("Perc").Value = 0
                RsCat("Perc1").Value = 0
                RsCat.Update()
                RsCat.Dispose()
            End If
            ' Reset on every row so that an amount from an earlier row is never carried over.
            ImportoAgFisc = 0
            ' Columns 7, 8 and 9 are tested in that order and each one overwrites the previous, so
            ' when several are filled the last one wins. Type 03, with the percentage from column
            ' 9, takes precedence over 02 (30) and 01 (40).
            If c(7) <> "" Then
                RsCespiti("TipoAgFisc").Value = "01"
                RsCespiti("PercAgFisc").Value = 40
            End If
            If c(8) <> "" Then
                RsCespiti("TipoAgFisc").Value = "02"
                RsCespiti("PercAgFisc").Value = 30
            End If
            ' A percent sign is removed, so "25%" is handed on as "25".
            c(9) = c(9).Replace("%", "")
            If c(9) <> "" Then
                RsCespiti("TipoAgFisc").Value = "03"
                Verifica_e_setta_Campo_New("PercAgFisc", 9, rigaNelFile, c, RsCespiti, strRep)
            End If
            ' Column 11 is multiplied by the stored percentage, divided by 100, then passed to
            ' Arrotonda with 2 and 3. A cost of 1000 with type 01 gives 1000 * 40 / 100 = 400,
            ' which is written later on the 390 movement row.
            ImportoAgFisc = c(11).ToDecimal * RsCespiti("PercAgFisc").Value / 100
            ImportoAgFisc = Arrotonda(ImportoAgFisc, 2, 3)
            ' Anno100 takes the year from column 4. The 390, 400 and last-year fields are all
            ' fixed to 2023 through AnnoEntrInFunz.
            RsCespiti("Anno100").Value = Val(c(4))
            AnnoEntrInFunz = 2023
            RsCespiti("Anno390").Value = AnnoEntrInFunz
            RsCespiti("Anno400").Value = AnnoEntrInFunz
            ' A residual of zero in column 15 marks the cespite AmmCompl; otherwise the flag is
            ' not set here.
            If c(15).ToDecimal = 0 Then
                RsCespiti("AmmCompl").Value = True
            End If
            RsCespiti("UltAnno").Value = AnnoEntrInFunz
            RsCespiti("Residuo").Value = c(15).ToDecimal
            ' If the master record cannot be saved, the row is reported and skipped with Continue
            ' For. No movement rows are then written for a cespite that was not stored.
            Try
                RsCespiti.Update()
            Catch ex
                MsgBox(ex.Message & vbCrLf & Riga(rigaNelFile))
                strRep = strRep & vbCrLf & "***Riga " & rigaNelFile.ToString & " impossibile eseguire " & " RsCespiti.Update" & " errore: " & ex.Message
                Continue For
            End Try

            ' The first movement has position 10 and causale 100. It takes its year from column 4,
            ' Estremi from column 2 and amount from column 11, with no fiscal amount.
            RsMovObCosti.AddNew()
            RsMovObCosti("Cod").Value = codCespite
            RsMovObCosti("Posi").Value = 10
            RsMovObCosti("AnnoRiga").Value = Val(c(4))
            ' A year after 2023 is only reported, and the row is still written with that year.
            If Val(c(4)) > 2023.0 Then
                strRep = strRep & vbCrLf & "***Riga " & rigaNelFile.ToString & " anno entr.in funz.: " & c(4) & " errato"
            End If
            RsMovObCosti("Causale").Value = "100"
            Verifica_e_setta_Campo_New("Estremi", 2, rigaNelFile, c, RsMovObCosti, strRep)
            RsMovObCosti("DescrAgg").Value = ""
            RsMovObCosti("Perc").Value = 0
            RsMovObCosti("Importo").Value = c(11).ToDecimal
            ' A negative amount is stored as read and only flagged in the report.
            If RsMovObCosti("Importo").Value < 0 Then
                strRep = strRep & vbCrLf & "***Riga " & rigaNelFile.ToString & " importo minore di zero " & RsMovObCosti("Importo").Value.ToString & " verificare e correggere"
            End If
            RsMovObCosti("ImportoAgFisc").Value = 0
            RsMovObCosti.Update()

            ' The second movement has position 20 and causale 390 and is always in year 2023.
            ' Estremi comes from column 10, and the amount is columns 12 and 14 added together.
            RsMovObCosti.AddNew()
            RsMovObCosti("Cod").Value = codCespite
            RsMovObCosti("Posi").Value = 20
            RsMovObCosti("AnnoRiga").Value = AnnoEntrInFunz
            RsMovObCosti("Causale").Value = "390"
            ' A non-empty column 10 is made to end in a percent sign, so "20" becomes "20%" while
            ' "20%" is left unchanged. An empty column stays empty, so Substring is never called
            ' on it.
            If c(10) <> "" Then
                If c(10).Substring(c(10).Length - 1, 1) <> "%" Then
                    c(10) = c(10) & "%"
                End If
            End If
            Verifica_e_setta_Campo_New("Estremi", 10, rigaNelFile, c, RsMovObCosti, strRep)
            RsMovObCosti("DescrAgg").Value = ""
            RsMovObCosti("Perc").Value = 0
            RsMovObCosti("Importo").Value = c(12).ToDecimal + c(14).ToDecimal
            If RsMovObCosti("Importo").Value < 0 Then
                strRep = strRep & vbCrLf & "***Riga " & rigaNelFile.ToString & " importo minore di zero " & RsMovObCosti("Importo").Value.ToString & " verificare e correggere"
            End If
            ' Any error while assigning the fiscal amount is ignored, and the row is still saved.
            Try
                RsMovObCosti("ImportoAgFisc").Value = ImportoAgFisc
            Catch ex
            End Try
            RsMovObCosti.Update()
        Next
        ' The recordsets are released only after the loop, and the report is written whether or
        ' not any row succeeded.
        RsCespiti.Dispose()
        RsMovObCosti.Dispose()
        strRep = strRep & vbCrLf & "-------------------------------------------------------------------------------------"
        ' The report goes to the user's Personal folder with the company name in the file name. It
        ' is overwritten on every run because the writer is opened without append.
        nomefile = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Personal) + "\LogImportazCespiti " + FunzioniComuni.DbDitta.NomeDitta + ".txt"
        Dim sr As New StreamWriter(nomefile, False)
        sr.Write(strRep)
        sr.Close()
        LabelAvanzamento.Text = ""
        Me.Cursor = Cursors.Default
        MsgBox("Importazione eseguita" & Chr(10) & "Verificare il file " & nomefile & Chr(10) & "contenente il report degli errori", vbInformation)
        ' The report path is handed to GeneralCls.Execute once the user has closed the message.
        GeneralCls.GeneralCls.Execute(nomefile)

    End Sub

    ''' <summary>
    ''' Uses the same row format and flow as pImportaCespiti_Click, but never sets Cdc, Descrizione,
    ''' DescrizioneEstesa or the fiscal type, percentage and amount. Both movement rows get an
    ''' ImportoAgFisc of 0.
    ''' </summary>
    Private Sub pImportaCespitiCalvelin_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pImportaCespitiCalvelin.Click
        Dim Testo, Riga() As String
        Dim RsCespiti As New Recordset
        Dim RsMovObCosti As New Recordset
        Dim c() As String
        Dim rigaNelFile, startImport As Integer
        Dim d1 As String
        Dim codCespite As String
        Dim AnnoEntrInFunz As Integer
        Dim strRep As String
        Dim nomefile, matchval As String
        Dim ex As Exception
        Dim matches As MatchCollection

        strRep = "REPORT IMPORTAZIONE CESPITI FILE " + FileCsv.Value + " " + FunzioniComuni.DbDitta.NomeDitta
        If FileCsv.Value = "" Then
            MsgBox("selezionare un file", vbInformation)
            Exit Sub
        End If
        If Not Ge.EsisteFile(FileCsv.Value) Then
            MsgBox("Il file selezionato non esiste", vbInformation)
            Exit Sub
        End If
        Try
            Testo = System.IO.File.ReadAllText(FileCsv.Value)
        Catch ex
            MsgBox("Impossibile aprire il file" + Chr(10) + ex.ToString)
            Exit Sub
        End Try
        Riga = Testo.Split(ControlChars.CrLf, Testo.Length, StringSplitOptions.RemoveEmptyEntries)
        If Riga.Length = 0 Then
            MsgBox("File incompatibile, impossibile importare", vbInformation)
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        RsMovObCosti.Open(db, "Select * from MovCesp_r")
        RsCespiti.Open(db, "Select * from Cespiti order by cod")
        startImport = 0
        If Me.CheckEscludoPrimaRiga.Checked Then
            startImport = 1
        End If
        For rigaNelFile = startImport To Riga.Length - 1
            LabelAvanzamento.Text = "Importazione in corso ... " & rigaNelFile.ToString
            LabelAvanzamento.Refresh()
            matches = New Regex("""[^""]*""").Matches(Riga(rigaNelFile))
            For Each occorrenza As Match In matches
                matchval = occorrenza.Value.Replace(";", "")
                Riga(rigaNelFile) = Riga(rigaNelFile).Replace(occorrenza.Value, matchval)
            Next
            c = Riga(rigaNelFile).Split(";")
            ' Padded to 16 fields for the same reason as in pImportaCespiti_Click, since columns
            ' up to 15 are read.
            If c.Length < 16 Then c = (Riga(rigaNelFile) & New String(";"c, 16 - c.Length)).Split(";")
            If c(6) = "" Then
                c(6) = "Cespite senza descrizione sul csv"
            End If
            RsCespiti.AddNew()
            codCespite = FunzioniComuni.AssegnaCodiceCespite(db)
            RsCespiti("Cod").Value = codCespite
            ' The month fallback, the date string and the fallback date work exactly as in
            ' pImportaCespiti_Click.
            If c(3) = "" Then
                c(3) = "1"
            End If
            If c(3).ToInt32 = 0 Then
                c(3) = "1"
            End If
            d1 = "01/" & Ge.RiempieDiZeriSx(c(3).ToInt32, 2) & "/" & c(4)
            Dim format As String = "dd/MM/yyyy"
            Try
                RsCespiti("DataEntrInFunz").Value = DateTime.ParseExact(d1, format, CultureInfo.InvariantCulture)
            Catch ex
                strRep = strRep & vbCrLf & "***Riga " & rigaNelFile.ToString & " col. 3 DataEntrInFunz " & ex.Message & " viene impostato 01/01/23"
                RsCespiti("DataEntrInFunz").Value = DateValue("01/01/23")
            End Try

            ' The category code is built, padded and created if missing, all as in
            ' pImportaCespiti_Click.
            c(0) = c(0).Trim & c(1).Trim

            If c(0) = "" Then
                c(0) = "MANCA"
            End If
            If c(0).Length = 5 Then
                c(0) = "0" & c(0)
            End If
            Verifica_e_setta_Campo_New("Categoria", 0, rigaNelFile, c, RsCespiti, strRep)
            If Not db.Esiste("CategorieCespiti", "cod", RsCespiti("Categoria").Value) Then
                strRep = strRep + vbCrLf + "***Riga " + rigaNelFile.ToString + " La categoria " + RsCespiti("Categoria").Value + " non esiste ma viene creata"
                Dim RsCat As New Recordset
                RsCat.Open(db, "Select * from CategorieCespiti order by cod")
                RsCat.AddNew()
                RsCat("Cod").Value = RsCespiti("Categoria").Value
                RsCat("Descrizione").Value = "mancante sul file csv categorie"
                RsCat("Perc").Value = 0
                RsCat("Perc1").Value = 0
                RsCat.Update()
                RsCat.Dispose()
            End If

            ' Column 4 goes to Anno100, the other year fields are fixed to 2023, and AmmCompl is
            ' set when column 15 is zero.
            RsCespiti("Anno100").Value = Val(c(4))
            AnnoEntrInFunz = 2023
            RsCespiti("Anno390").Value = AnnoEntrInFunz
            RsCespiti("Anno400").Value = AnnoEntrInFunz
            If c(15).ToDecimal = 0 Then
                RsCespiti("AmmCompl").Value = True
            End If
            RsCespiti("UltAnno").Value = AnnoEntrInFunz
            RsCespiti("Residuo").Value = c(15).ToDecimal
            ' If the master record fails to save, both movement rows for this CSV row are skipped.
            Try
                RsCespiti.Update()
            Catch ex
                MsgBox(ex.Message & vbCrLf & Riga(rigaNelFile))
                strRep = strRep & vbCrLf & "***Riga " & rigaNelFile.ToString & " impossibile eseguire " & " RsCespiti.Update" & " errore: " & ex.Message
                Continue For
            End Try

            RsMovObCosti.AddNew()
            RsMovObCosti("Cod").Value = codCespite
            RsMovObCosti("Posi").Value = 10
            RsMovObCosti("AnnoRiga").Value = Val(c(4))
            If Val(c(4)) > 2023.0 Then
                strRep = strRep & vbCrLf & "***Riga " & rigaNelFile.ToString & " anno entr.in funz.: " & c(4) & " errato"
            End If
            RsMovObCosti("Causale").Value = "100"
            Verifica_e_setta_Campo_New("Estremi", 2, rigaNelFile, c, RsMovObCosti, strRep)
            RsMovObCosti("DescrAgg").Value = ""
            RsMovObCosti("Perc").Value = 0
            RsMovObCosti("Importo").Value = c(11).ToDecimal
            If RsMovObCosti("Importo").Value < 0 Then
                strRep = strRep & vbCrLf & "***Riga " & rigaNelFile.ToString & " importo minore di zero " & RsMovObCosti("Importo").Value.ToString & " verificare e correggere"
            End If
            RsMovObCosti("ImportoAgFisc").Value = 0
            RsMovObCosti.Update()

            RsMovObCosti.AddNew()
            RsMovObCosti("Cod").Value = codCespite
            RsMovObCosti("Posi").Value = 20
            RsMovObCosti("AnnoRiga").Value = AnnoEntrInFunz
            RsMovObCosti("Causale").Value = "390"
            If c(10) <> "" Then
                If c(10).Substring(c(10).Length - 1, 1) <> "%" Then
                    c(10) = c(10) & "%"
                End If
            End If
            Verifica_e_setta_Campo_New("Estremi", 10, rigaNelFile, c, RsMovObCosti, strRep)
            RsMovObCosti("DescrAgg").Value = ""
            RsMovObCosti("Perc").Value = 0
            RsMovObCosti("Importo").Value = c(12).ToDecimal + c(14).ToDecimal
            If RsMovObCosti("Importo").Value < 0 Then
                strRep = strRep & vbCrLf & "***Riga " & rigaNelFile.ToString & " importo minore di zero " & RsMovObCosti("Importo").Value.ToString & " verificare e correggere"
            End If
            ' This handler computes no fiscal amount, so the 390 row also gets zero.
            RsMovObCosti("ImportoAgFisc").Value = 0
            RsMovObCosti.Update()
        Next
        RsCespiti.Dispose()
        RsMovObCosti.Dispose()
        strRep = strRep & vbCrLf & "-------------------------------------------------------------------------------------"
        nomefile = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Personal) + "\LogImportazCespiti " + FunzioniComuni.DbDitta.NomeDitta + ".txt"
        Dim sr As New StreamWriter(nomefile, False)
        sr.Write(strRep)
        sr.Close()
        LabelAvanzamento.Text = ""
        Me.Cursor = Cursors.Default
        MsgBox("Importazione eseguita" & Chr(10) & "Verificare il file " & nomefile & Chr(10) & "contenente il report degli errori", vbInformation)
        GeneralCls.GeneralCls.Execute(nomefile)

    End Sub

    ''' <summary>
    ''' Deletes every cespite and every movement row after a Yes/No prompt whose default button is
    ''' No. Categories are left untouched.
    ''' </summary>
    Private Sub pElimCespiti_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pElimCespiti.Click
        If MsgBox("Vuoi eliminare tutti i cespiti e le righe con costo, quote, ecc. ?", vbYesNo + vbDefaultButton2) = vbYes Then
            ' The always-true condition matches every row, so both tables are emptied completely.
            db.Execute("delete from Cespiti where 1=1", True)
            db.Execute("delete from MovCesp_r where 1=1", True)
        End If
    End Sub

    ''' <summary>
    ''' Imports cespiti categories: column 0 is the code, 1 the description, and 2 and 3 the two
    ''' percentages. Rows whose code already exists, is blank or is longer than 8 characters are
    ''' reported and skipped. The report ends with the number of saved categories.
    ''' </summary>
    Private Sub pImportaCategorieCespiti_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pImportaCategorieCespiti.Click
        Dim Testo, Riga() As String
        Dim RsCat As New Recordset
        Dim c() As String
        Dim i As Integer
        Dim strRep As String
        Dim nomefile As String
        Dim ex As Exception
        Dim count As Integer

        strRep = "REPORT IMPORTAZIONE CATEGORIE CEPITI FILE " + FileCsv.Value + " " + FunzioniComuni.DbDitta.NomeDitta
        If FileCsv.Value = "" Then
            MsgBox("selezionare un file", vbInformation)
            Exit Sub
        End If
        If Not Ge.EsisteFile(FileCsv.Value) Then
            MsgBox("Il file selezionato non esiste", vbInformation)
            Exit Sub
        End If
        Try
            Testo = System.IO.File.ReadAllText(FileCsv.Value)
        Catch ex
            MsgBox("Impossibile aprire il file" + Chr(10) + ex.ToString)
            Exit Sub
        End Try
        Riga = Testo.Split(ControlChars.CrLf, Testo.Length, StringSplitOptions.RemoveEmptyEntries)
        If Riga.Length = 0 Then
            MsgBox("File incompatibile, impossibile importare", vbInformation)
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        RsCat.Open(db, "Select * from CategorieCespiti order by cod")
        count = 0
        Dim startImport As Integer = 0
        If Me.CheckEscludoPrimaRiga.Checked Then
            startImport = 1
        End If
        For i = startImport To Riga.Length - 1
            LabelAvanzamento.Text = "Importazione in corso ... " & i.ToString
            LabelAvanzamento.Refresh()
            ' Rows are split on semicolons with no quote handling or padding, so each row needs at
            ' least four fields for columns 2 and 3 to be read.
            c = Riga(i).Split(";")
            ' The lookup uses the code as read, before the five-character padding below, so
            ' "12345" is checked rather than "012345".
            If db.Esiste("CategorieCespiti", "Cod", c(0)) Then
                strRep = strRep & vbCrLf & vbCrLf & "***Riga " & i.ToString & " " & Riga(i) & " ********** categoria già esistente: impossibile importare ***********"
                Continue For
            End If
            RsCat.AddNew()
            If c(0).Trim = "" Then
                strRep = strRep & vbCrLf & vbCrLf & "***Riga " & i.ToString & " " & Riga(i) & "********** manca il codice categoria: impossibile importare"
                Continue For
            End If
            If c(0).Length > 8 Then
                strRep = strRep & vbCrLf & vbCrLf & "***Riga " & i.ToString & " " & Riga(i) & "********** codice categoria troppo lungo: impossibile importare"
                Continue For
            End If
            ' A five-character code gets a leading zero, as in the cespiti import, and the change
            ' is noted in the report.
            If c(0).Length = 5 Then
                strRep = strRep & vbCrLf & vbCrLf & "***Riga " & i.ToString & " " & Riga(i) & "********** aggiunto 0 davanti al codice categoria"
                c(0) = "0" & c(0)
            End If
            Verifica_e_setta_Campo_New("COD", 0, i, c, RsCat, strRep)
            Verifica_e_setta_Campo_New("Descrizione", 1, i, c, RsCat, strRep)
            ' Percent signs are removed from both percentages, so "12%" becomes "12" before it is
            ' set.
            c(2) = c(2).Replace("%", "")
            Verifica_e_setta_Campo_New("Perc", 2, i, c, RsCat, strRep)
            c(3) = c(3).Replace("%", "")
            Verifica_e_setta_Campo_New("Perc1", 3, i, c, RsCat, strRep)
            ' count grows only when Update succeeds, so the final total leaves out skipped and
            ' failed rows.
            Try
                RsCat.Update()
                count = count + 1
            Catch ex
                strRep = strRep & vbCrLf & vbCrLf & vbCrLf & "***Riga " & i.ToString & " " & Riga(i) & " " & ex.Message
                Continue For
            End Try
        Next
        RsCat.Dispose()
        strRep = strRep & vbCrLf & "n.elementi importati " & count.ToString
        ' This log file is separate from the cespiti import log and is likewise overwritten on
        ' every run.
        nomefile = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Personal) + "\LogImportazCategorieCesp " + FunzioniComuni.DbDitta.NomeDitta + ".txt"
        Dim sr As New StreamWriter(nomefile, False)
        sr.Write(strRep)
        sr.Close()
        LabelAvanzamento.Text = ""
        Me.Cursor = Cursors.Default
        MsgBox("Importazione eseguita" & Chr(10) & "Verificare il file " & nomefile & Chr(10) & "contenente il report degli errori", vbInformation)
        GeneralCls.GeneralCls.Execute(nomefile)
    End Sub

End Class
