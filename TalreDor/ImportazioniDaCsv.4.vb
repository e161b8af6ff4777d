' These are the CSV import handlers of a Windows Forms window. Each button reads the file named in
' FileCsv and splits it into lines. It can skip a header line, then splits each line on semicolons
' and writes the fields into database tables through MdbSQL recordsets. Product imports look up
' CodiciRiga by code and set each column through Verifica_e_setta_Campo. Its returned counts add
' up per row, and a row is saved only when that total is zero. Customer and supplier rows go to
' FunzioniComuni.ImportaCliFor instead. Every handler builds one text report in Errori, writes it
' over a log file in the user's documents folder and opens that file with Ge.Execute.
Imports System.IO
Imports TalreDor.FunzioniComuni

Partial Public Class ImportazioniDaCsv
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Updates records that already exist in CodiciRiga and never creates new ones. Fields 0, 1 and
    ''' 2 of each row go to cod, Descrizione and XAcqPrezzo.
    ''' </summary>
    Private Sub pConfermaImportazCostoProdottiSolvonor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pConfermaImportazCostoProdottiSolvonor.Click
        Dim text As String
        Dim elem() As String
        Dim Rs As MdbSQL.Recordset
        Dim riga As Integer
        Dim nc As Integer
        Dim Errori As String = ""
        Dim Riscritto As Boolean

        Rs = New MdbSQL.Recordset

        If FileCsv.Value = "" Then
            MsgBox("selezionare un file", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Not Ge.EsisteFile(FileCsv.Value) Then
            MsgBox("Il file selezionato non esiste", MsgBoxStyle.Information)
            Exit Sub
        End If
        Try
            text = File.ReadAllText(FileCsv.Value)
        Catch ex As Exception
            MsgBox("Impossibile aprire il file" & vbLf & ex.ToString)
            Exit Sub
        End Try

        ' Cuts the text at line breaks and drops empty entries, so blank lines never reach the
        ' loop. The count limit of text.Length never truncates a non-empty file. An empty file
        ' gives a count of 0 and an empty array, which the check below rejects.
        Dim Righe() As String = text.Split(Chr(13) & Chr(10), text.Length, StringSplitOptions.RemoveEmptyEntries)
        If Righe.Length = 0 Then
            MsgBox("File incompatibile, impossibile importare", MsgBoxStyle.Information)
            Exit Sub
        End If

        Cursor = Cursors.WaitCursor

        ' One recordset, sorted by cod, is opened once and reused for every row through Find.
        Rs.Open(db, "Select * from CodiciRiga order by cod")

        Dim j As Integer = 0
        ' Starting at index 1 skips a header line when the user ticks the box.
        If CheckEscludoPrimaRiga.Checked Then j = 1

        For riga = j To Righe.Length - 1

            ' riga indexes Righe after blank lines were dropped and counts from 0. Progress and
            ' log numbers can therefore differ from line numbers in the file.
            LabelAvanzamento.Text = "Importazione in corso ... " & riga.ToString
            LabelAvanzamento.Refresh()

            elem = CommonExtend.Split(Righe(riga), ";")
            ' The log section header is written before any check, so skipped rows also get their
            ' own section in the report.
            Errori &= vbCrLf & "====================== Riga " & riga.ToString & " Codice " & elem(0) & " ==========================="
            ' Trimming every field lets a padded value such as " A01 " match the stored code in
            ' the Find below.
            For i As Integer = 0 To elem.Length - 1
                elem(i) = elem(i).Trim
            Next
            If elem(0) = "" Then
                Errori &= vbCrLf & " manca il codice: impossibile importare"
                Continue For
            End If

            ' Find positions the recordset on the matching code, and NoMatch reports whether one
            ' was found.
            Rs.Find("Cod", elem(0))
            If Rs.NoMatch Then
                Errori &= vbCrLf & " il codice: " & elem(0) & " non esiste impossibile importare"
                Continue For
            Else
                Rs.Edit()
            End If

            Riscritto = False
            nc = 0

            ' Each call's return value adds to nc, and only a total of 0 lets the row be saved
            ' below.
            nc += Verifica_e_setta_Campo(Riscritto, 0, "cod", Rs, elem, riga, Errori)
            nc += Verifica_e_setta_Campo(Riscritto, 1, "Descrizione", Rs, elem, riga, Errori)
            nc += Verifica_e_setta_Campo(Riscritto, 2, "XAcqPrezzo", Rs, elem, riga, Errori)

            ' The record is saved only when this row's error count nc is zero.
            If nc = 0 Then
                Rs.Update()
                If Riscritto Then
                    Errori &= vbCrLf & "Codice " & elem(0) & ": importazione eseguita"
                Else
                    Errori &= vbCrLf & "Codice " & elem(0) & ": aggiornamento dati angrafici eseguito"
                End If
            End If
        Next

        Rs.Dispose()

        Errori &= vbCrLf & "------------DDDDDDD---------------------------------------------------------------------x"

        ' The log name is built from the button caption. Opening the StreamWriter with append
        ' False replaces the previous report on each run.
        Dim nomefile As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\Log " & pConfermaImportazCostoProdottiSolvonor.Text & ".txt"
        Dim sw As New StreamWriter(nomefile, False)
        sw.Write(Errori)
        sw.Close()
        LabelAvanzamento.Text = ""
        Cursor = Cursors.Default
        MsgBox("Importazione eseguita" & vbLf & "Verificare il file " & nomefile & vbLf & "contenente il report degli errori", MsgBoxStyle.Information)
        ' Opens the report so the user sees the outcome of each row.
        Ge.Execute(nomefile)
    End Sub

    ''' <summary>
    ''' Inserts or updates CodiciRiga records from rows of at least seven fields, also checking the
    ''' IVA code and the warehouse category. Unlike the handler above, fields are not trimmed in
    ''' place.
    ''' </summary>
    Private Sub pConfermaClieFor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim text As String
        Dim elem() As String
        Dim Rs As MdbSQL.Recordset
        Dim riga As Integer
        Dim nc As Integer
        Dim Errori As String = ""
        Dim Riscritto As Boolean

        Rs = New MdbSQL.Recordset

        If FileCsv.Value = "" Then
            MsgBox("selezionare un file", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Not Ge.EsisteFile(FileCsv.Value) Then
            MsgBox("Il file selezionato non esiste", MsgBoxStyle.Information)
            Exit Sub
        End If
        Try
            text = File.ReadAllText(FileCsv.Value)
        Catch ex As Exception
            MsgBox("Impossibile aprire il file" & vbLf & ex.ToString)
            Exit Sub
        End Try

        Dim Righe() As String = text.Split(Chr(13) & Chr(10), text.Length, StringSplitOptions.RemoveEmptyEntries)
        If Righe.Length = 0 Then
            MsgBox("File incompatibile, impossibile importare", MsgBoxStyle.Information)
            Exit Sub
        End If

        Cursor = Cursors.WaitCursor

        Rs.Open(db, "Select * from CodiciRiga order by cod")

        Dim j As Integer = 0
        If CheckEscludoPrimaRiga.Checked Then j = 1

        For riga = j To Righe.Length - 1

            LabelAvanzamento.Text = "Importazione in corso ... " & riga.ToString
            LabelAvanzamento.Refresh()

            elem = CommonExtend.Split(Righe(riga), ";")
            Errori &= vbCrLf & "====================== Riga " & riga.ToString & " Codice " & elem(0) & " ==========================="

            Rs.Find("Cod", elem(0))
            Riscritto = False
            nc = 0
            ' An unknown code starts a new record and sets Riscritto to True, which selects the
            ' "importazione eseguita" message after the save.
            If Rs.NoMatch Then
                Rs.AddNew()
                Riscritto = True
            Else
                Rs.Edit()
            End If

            If elem(0).Trim = "" Then
                Errori &= vbCrLf & " manca il codice: impossibile importare"
                Continue For
            End If
            ' Columns up to index 6 are read below.
            If elem.Length < 7 Then
                ' Rows with more than seven fields pass this check, and their extra fields are
                ' ignored.
                Errori &= vbCrLf & " sulla riga esistono " & elem.Length.ToString & " anzichè 7"
                Continue For
            End If

            ' An unknown IVA code is logged and blanked rather than rejecting the row here. The
            ' category in field 5 gets the same treatment, checked against CategorieMag.CodFiglio.
            If elem(4).Trim <> "" Then
                If Not db.Esiste("CodiciIva", "Cod", elem(4)) Then
                    Errori &= vbCrLf & "Codice iva " & elem(4) & " non esistente"
                    elem(4) = ""
                End If
            End If

            If elem(5).Trim <> "" Then
                If Not db.Esiste("CategorieMag", "CodFiglio", elem(5)) Then
                    Errori &= vbCrLf & "Categoria " & elem(5) & " non esistente"
                    elem(5) = ""
                End If
            End If

            ' Fields 0 to 6 map in order to cod, Descrizione, Um, Prezzo, CodIvaFatture,
            ' CategoriaMag and Barcode.
            nc += Verifica_e_setta_Campo(Riscritto, 0, "cod", Rs, elem, riga, Errori)
            nc += Verifica_e_setta_Campo(Riscritto, 1, "Descrizione", Rs, elem, riga, Errori)
            nc += Verifica_e_setta_Campo(Riscritto, 2, "Um", Rs, elem, riga, Errori)
            nc += Verifica_e_setta_Campo(Riscritto, 3, "Prezzo", Rs, elem, riga, Errori)
            nc += Verifica_e_setta_Campo(Riscritto, 4, "CodIvaFatture", Rs, elem, riga, Errori)
            nc += Verifica_e_setta_Campo(Riscritto, 5, "CategoriaMag", Rs, elem, riga, Errori)
            nc += Verifica_e_setta_Campo(Riscritto, 6, "Barcode", Rs, elem, riga, Errori)

            If nc = 0 Then
                Rs.Update()
                If Riscritto Then
                    Errori &= vbCrLf & "Codice " & elem(0) & ": importazione eseguita"
                Else
                    Errori &= vbCrLf & "Codice " & elem(0) & ": aggiornamento dati angrafici eseguito"
                End If
            End If
        Next

        Rs.Dispose()

        Errori &= vbCrLf & "------------DDDDDDD---------------------------------------------------------------------x"

        ' The product handler further down writes the same log file name, so each run replaces the
        ' other's report.
        Dim nomefile As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\LogImportazAnagraficaProdotti.txt"
        Dim sw As New StreamWriter(nomefile, False)
        sw.Write(Errori)
        sw.Close()
        LabelAvanzamento.Text = ""
        Cursor = Cursors.Default
        MsgBox("Importazione eseguita" & vbLf & "Verificare il file " & nomefile & vbLf & "contenente il report degli errori", MsgBoxStyle.Information)
        Ge.Execute(nomefile)
    End Sub

    ''' <summary>
    ''' Imports customers and suppliers. Column 0 holds the type, C or F, and column 1 holds the
    ''' code, and the remaining work goes to FunzioniComuni.ImportaCliFor.
    ''' </summary>
    Private Sub PImportaCliFor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PImportaCliFor.Click
        ' The operation is tracked before any file check, so it is recorded even when the import
        ' stops early.
        Track("", DbDitta, "ImportazioniDaCsv: Bottone1_Click", Utility.OperazioneTracciatura.ImportazioneDaFileCsv)
        Dim text As String
        Dim elem() As String
        Dim riga As Integer
        Dim Errori As String = ""

        If FileCsv.Value = "" Then
            MsgBox("selezionare un file", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Not Ge.EsisteFile(FileCsv.Value) Then
            MsgBox("Il file selezionato non esiste", MsgBoxStyle.Information)
            Exit Sub
        End If
        Try
            text = File.ReadAllText(FileCsv.Value)
        Catch ex As Exception
            MsgBox("Impossibile aprire il file" & vbLf & ex.ToString)
            Exit Sub
        End Try

        Dim Righe() As String = text.Split(Chr(13) & Chr(10), text.Length, StringSplitOptions.RemoveEmptyEntries)
        If Righe.Length = 0 Then
            MsgBox("File incompatibile, impossibile importare", MsgBoxStyle.Information)
            Exit Sub
        End If

        Cursor = Cursors.WaitCursor

        Dim j As Integer = 0
        If CheckEscludoPrimaRiga.Checked Then j = 1

        For riga = j To Righe.Length - 1
            ' Each row has its own Try. An exception, for example an index beyond the fields
            ' present, costs only that row and the loop continues.
            Try

                LabelAvanzamento.Text = "Importazione in corso ... " & riga.ToString
                LabelAvanzamento.Refresh()

                elem = CommonExtend.Split(Righe(riga), ";")
                Errori &= vbCrLf & "====================== Riga " & riga.ToString & " Codice " & elem(0) & " " & elem(1) & " ==========================="

                ' The type is compared after trimming, so " C " is accepted. Any other value skips
                ' the row.
                If elem(0).Trim <> "C" And elem(0).Trim <> "F" Then
                    Errori &= vbCrLf & " Sulla riga " & riga.ToString & " Nel primo campo " & elem(0) & " non è indicato C(cliente) oppure F(fornitore): impossibile importare"
                    Continue For
                End If

                If elem(1).Trim = "" Then
                    Errori &= vbCrLf & "Sulla riga " & riga.ToString & " Nel secondo campo manca il codice: impossibile importare"
                    Continue For
                End If

                Dim ContoRiep As String
                ' Column 0 was already checked to be C or F, so one of these two lines always sets
                ' the summary account from the matching form field.
                If elem(0).Trim = "C" Then ContoRiep = ContoRiepCli.Value
                If elem(0).Trim = "F" Then ContoRiep = ContoRiepFor.Value

                ' Passes elem(0) untrimmed, even though it was trimmed for the checks above.
                FunzioniComuni.ImportaCliFor(elem(0), riga, elem, ContoRiep, Errori, db)
            Catch ex As Exception
                ' The failure goes both into the report and into a message box, so a file with
                ' many bad rows shows one box per row.
                Errori &= vbCrLf & ex.Message & " la riga " & riga.ToString & " non è compatibile con il tracciato previsto"
                MsgBox(ex.Message & " la riga " & riga.ToString & " non è compatibile con il tracciato previsto", MsgBoxStyle.Exclamation)
            End Try
        Next

        Errori &= vbCrLf & "=====================FINE LAVORO=================================================================="

        Dim nomefile As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\LogImportazAnagrafica.txt"
        Dim sw As New StreamWriter(nomefile, False)
        sw.Write(Errori)
        sw.Close()
        LabelAvanzamento.Text = ""
        Cursor = Cursors.Default
        MsgBox("Importazione eseguita" & vbLf & "Verificare il file " & nomefile & vbLf & "contenente il report degli errori", MsgBoxStyle.Information)
        Ge.Execute(nomefile)
    End Sub

    Private Sub pImportaSaldi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pImportaSaldi.Click

    End Sub

    ''' <summary>
    ''' Adds one EsempioMovimenti record using field 1 as the code and returns False when that field
    ''' is empty. Log lines use Riga + 1, a one-based number, unlike the zero-based indexes logged
    ''' by the handlers above. The success message reads indexes 1 to 4, so callers must pass at
    ''' least five fields.
    ''' </summary>
    Private Function ImportaSaldi(ByVal Riga As Integer, ByVal StringaCampi() As String, ByRef StringaErrori As String, ByVal db As MdbSQL.Mdb) As Boolean
        Dim Ok As Boolean = True
        Dim rs As New MdbSQL.Recordset
        rs.Open(db, "Select * from EsempioMovimenti")
        Dim cod As String
        cod = StringaCampi(1)
        If cod = "" Then
            StringaErrori &= vbCrLf & "Riga " & (Riga + 1).ToString & " *** Impossibile importare il soggetto: Manca il codice"
            Ok = False
        Else
            rs.AddNew()
            rs.Field("xxxx").Value = cod
            rs.Update()
            StringaErrori &= vbCrLf & "Riga " & (Riga + 1).ToString & " Importato nuovo soggetto " & StringaCampi(1) & " p.iva/cf " & StringaCampi(2) & " " & StringaCampi(3) & "/" & StringaCampi(4)
        End If
        rs.Dispose()
        Return Ok
    End Function

    Private Sub McTab1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles McTab1.Load

    End Sub

    ''' <summary>
    ''' Imports products from eight-field rows. It prefixes the code and the category with "YG",
    ''' normalizes price and discount text, inserts or updates CodiciRiga, and creates any missing
    ''' category under parent "Categorie".
    ''' </summary>
    Private Sub pConfermaProdottiElrinix_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pConfermaProdottiElrinix.Click
        Dim text As String
        Dim elem() As String
        Dim Rs As MdbSQL.Recordset
        Dim Rs2 As New MdbSQL.Recordset
        Dim riga As Integer
        Dim nc As Integer
        Dim Errori As String = ""

        Rs = New MdbSQL.Recordset

        If FileCsv.Value = "" Then
            MsgBox("selezionare un file", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Not Ge.EsisteFile(FileCsv.Value) Then
            MsgBox("Il file selezionato non esiste", MsgBoxStyle.Information)
            Exit Sub
        End If
        Try
            text = File.ReadAllText(FileCsv.Value)
        Catch ex As Exception
            MsgBox("Impossibile aprire il file" & vbLf & ex.ToString)
            Exit Sub
        End Try

        Dim Righe() As String = text.Split(Chr(13) & Chr(10), text.Length, StringSplitOptions.RemoveEmptyEntries)
        If Righe.Length = 0 Then
            MsgBox("File incompatibile, impossibile importare", MsgBoxStyle.Information)
            Exit Sub
        End If

        Cursor = Cursors.WaitCursor
        Rs.Open(db, "Select * from CodiciRiga order by cod")
        ' A second recordset on CategorieMag is kept open to add missing categories as rows are
        ' read.
        Rs2.Open(db, "Select * from CategorieMag order by codpadre")
        Dim j As Integer = 0
        If CheckEscludoPrimaRiga.Checked Then j = 1

        For riga = j To Righe.Length - 1

            LabelAvanzamento.Text = "Importazione in corso ... " & riga.ToString
            LabelAvanzamento.Refresh()

            elem = CommonExtend.Split(Righe(riga), ";")
            ' Normalizes numbers to a dot decimal separator. For example, price "12,50€" becomes
            ' "12.50", discount "-10,5" becomes "10.5", and "NETTO" in field 7 becomes "0". Code
            ' "123" becomes "YG123".
            If elem.Length >= 8 Then
                elem(2) = "YG" & elem(2)
                elem(0) = "YG" & elem(0)
                elem(4) = elem(4).Replace(",", ".")
                elem(4) = elem(4).Replace("€", "")
                elem(7) = elem(7).Replace("NETTO", "0")
                elem(5) = elem(5).Replace("-", "")
                elem(6) = elem(6).Replace("-", "")
                elem(7) = elem(7).Replace("-", "")
                elem(5) = elem(5).Replace(",", ".")
                elem(6) = elem(6).Replace(",", ".")
                elem(7) = elem(7).Replace(",", ".")
            End If

            Errori &= vbCrLf & "====================== Riga " & riga.ToString & " " & Righe(riga) & " ==========================="
            ' Only rows with exactly eight fields continue. Longer rows were normalized above but
            ' are rejected here.
            If elem.Length <> 8 Then
                Errori &= vbCrLf & " sulla riga esistono " & elem.Length.ToString & " anzichè 8"
                Continue For
            End If
            If elem(2).Trim = "" Then
                Errori &= vbCrLf & " manca il codice: impossibile importare"
                Continue For
            End If

            ' The product is looked up by the prefixed code from field 2, and field 0 holds the
            ' category.
            Rs.Find("Cod", elem(2))
            Dim Riscritto As Boolean
            nc = 0
            If Rs.NoMatch Then
                Rs.AddNew()
                Riscritto = True
                Errori &= vbCrLf & " NUOVO codice " & elem(2)
            Else
                Rs.Edit()
                Riscritto = False
                Errori &= vbCrLf & " MODIFICA codice " & elem(2)
            End If

            ' Field 1 is never read, and field 4 fills both the sale price and the purchase price.
            nc += Verifica_e_setta_Campo(Riscritto, 0, "CategoriaMag", Rs, elem, riga, Errori)
            nc += Verifica_e_setta_Campo(Riscritto, 2, "cod", Rs, elem, riga, Errori)
            nc += Verifica_e_setta_Campo(Riscritto, 3, "Descrizione", Rs, elem, riga, Errori)
            nc += Verifica_e_setta_Campo(Riscritto, 4, "Prezzo", Rs, elem, riga, Errori)
            nc += Verifica_e_setta_Campo(Riscritto, 4, "AcqPrezzo", Rs, elem, riga, Errori)
            nc += Verifica_e_setta_Campo(Riscritto, 5, "AcqSc1", Rs, elem, riga, Errori)
            nc += Verifica_e_setta_Campo(Riscritto, 6, "AcqSc2", Rs, elem, riga, Errori)
            nc += Verifica_e_setta_Campo(Riscritto, 7, "Sc1", Rs, elem, riga, Errori)

            ' These constants are assigned on every row, whether the record is new or existing.
            Rs.Field("Fornitore").Value = "0001"
            Rs.Field("CfpFatture").Value = "P"
            Rs.Field("CfpFornitore").Value = "F"
            Rs.Field("AcqCfpFatture").Value = "P"

            If nc = 0 Then
                Rs.Update()
            End If

            ' A category counts as present only when it exists under parent "Categorie" with
            ' CodFiglio equal to the prefixed field 0.
            If Not db.Esiste("CategorieMag", "CodPadre", "Categorie", "CodFiglio", elem(0)) Then
                Rs2.AddNew()
                Rs2.Field("CodPadre").Value = "Categorie"
                ' The new position is 10 past the value db.UltimoValore returns for Posi under
                ' that parent. For example, a returned 40 gives 50.
                Rs2.Field("Posi").Value = db.UltimoValore("CategorieMag", "Posi", New Object() {"CodPadre", Rs2.Field("CodPadre").Value}, False) + 10
                Rs2.Field("Fisso").Value = False
                Rs2.Field("CodFiglio").Value = elem(0)
                Rs2.Field("DescrizioneEstesa").Value = "Categoria " & elem(0)
                ' The category is saved only when the product row had no field errors, matching
                ' the product save above.
                If nc = 0 Then
                    Rs2.Update()
                    Errori &= vbCrLf & "Creata categoria " & elem(0) & ": importazione eseguita"
                End If
            End If

        Next

        Rs2.Dispose()
        Rs.Dispose()

        Errori &= vbCrLf & "--------------------------------------------------------------------------------x"

        Dim nomefile As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\LogImportazAnagraficaProdotti.txt"
        Dim sw As New StreamWriter(nomefile, False)
        sw.Write(Errori)
        sw.Close()
        LabelAvanzamento.Text = ""
        Cursor = Cursors.Default
        MsgBox("Importazione eseguita" & vbLf & "Verificare il file " & nomefile & vbLf & "contenente il report degli errori", MsgBoxStyle.Information)
        Ge.Execute(nomefile)

    End Sub
End Class
