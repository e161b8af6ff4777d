' Imports semicolon-separated text files chosen in the form into the database: product master rows
' into CodiciRiga, categories into CategorieMag, price list rows into Listini_R for the selected
' list, and one extra column, DatoPers1, into CodiciRiga. Each button handler reads the whole
' file, splits it into non-empty lines and optionally skips the first. For every remaining line it
' finds or adds the matching record and hands each column to Verifica_e_setta_Campo. That function
' cleans the text, writes it into the field and appends notes to a report string the handler
' passes by reference. At the end the report overwrites one text file in the user's Documents
' folder, and the user is told where to find it.
Imports MdbSQL
Imports GeneralCls
Imports Extensions
Partial Public Class ImportazioniDaCsv
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each line must hold exactly 14 semicolon-separated columns in the fixed order mapped below,
    ''' the first being the product code. Codes already in CodiciRiga are edited and unknown ones
    ''' are added.
    ''' </summary>
    Private Sub pConfermaProdotti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pConfermaProdotti.Click
        Dim Csv As String
        Dim Lin() As String
        Dim C() As String
        Dim Rs1 As New MdbSQL.Recordset
        Dim I As Integer
        Dim Stringa As String = ""
        ' These checks stop the import with a message before the file is read or the recordset is
        ' opened.
        If FileCsv.Value = "" Then
            MsgBox("selezionare un file", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        If Not (Ge.EsisteFile(FileCsv.Value)) Then
            MsgBox("Il file selezionato non esiste", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        Try
            ' The whole file is read at once. Any read error is shown with its full exception text
            ' and ends the handler.
            Csv = System.IO.File.ReadAllText(FileCsv.Value)
        Catch ex As Exception
            MsgBox("Impossibile aprire il file" & vbLf & ex.ToString)
            Exit Sub
        End Try
        ' Blank lines are dropped, and a count equal to the text length never limits how many
        ' pieces are produced. A file holding nothing but line breaks yields an empty array and is
        ' refused below.
        Lin = Csv.Split(vbCrLf, Csv.Length, StringSplitOptions.RemoveEmptyEntries)
        If Lin.Length = 0 Then
            MsgBox("File incompatibile, impossibile importare", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        Cursor = Cursors.WaitCursor
        ' The recordset holds all of CodiciRiga, so each line is looked up with Find on this one
        ' open set instead of running a query per row.
        Rs1.Open(db, "Select * from CodiciRiga order by cod")
        Dim Nr As Integer = 0
        Dim CampoNr As Integer

        If CheckEscludoPrimaRiga.Checked Then Nr = 1
        For I = Nr To Lin.Length - 1
            LabelAvanzamento.Text = "Importazione in corso ... " & I.ToString
            LabelAvanzamento.Refresh()
            ' The split is done only on semicolons. A semicolon inside a quoted value therefore
            ' adds a column, and the row fails the column count check.
            C = Lin(I).Split(";")
            Stringa = Stringa & vbCrLf & "====================== Riga " & I.ToString & " Codice " & C(0) & " ==========================="
            ' NoMatch after Find chooses between insert and edit. Nuovo is then passed to every
            ' field call, so change notes are written only for records that already existed.
            Rs1.Find("Cod", C(0))
            Dim Nuovo As Boolean
            If Rs1.NoMatch Then
                Rs1.AddNew()
                Nuovo = True
            Else
                Rs1.Edit()
                Nuovo = False
            End If
            Dim D() As String
            ' A wrong column count or a blank code only adds a note to the report. The row's
            ' fields are not written and Update is not called.
            If C.Length <> 14 Then
                Stringa = Stringa & vbCrLf & " sulla riga esistono " & C.Length.ToString & " anzichè 14"
            ElseIf C(0).Trim = "" Then
                Stringa = Stringa & vbCrLf & " manca il codice: impossibile importare"
            Else
                ' The first piece of the split description is kept. A non-empty second piece is
                ' appended after a line break, and any further pieces are dropped.
                D = C(1).Split(" acapo ")
                C(1) = D(0)
                If D.Length > 1 AndAlso D(1) <> "" Then C(1) = C(1) & vbCrLf & D(1)
                ' The old and new descriptions are logged before the field calls overwrite the
                ' current record's value.
                If C(1) <> Rs1.Field("Descrizione").Value Then
                    Stringa = Stringa & vbCrLf & "descr.attuale " & C(1)
                    Stringa = Stringa & vbCrLf & "descr.prec.   " + Rs1.Field("Descrizione").Value
                End If
                ' Each call may trim, unquote or truncate C(i) in place, because the array
                ' elements are shared with the function. Later uses of C(0) in the log therefore
                ' show the cleaned code. CampoNr sums the values the calls return.
                CampoNr = CampoNr + Verifica_e_setta_Campo(Nuovo, 0, "cod", Rs1, C, I, Stringa)
                CampoNr = CampoNr + Verifica_e_setta_Campo(Nuovo, 1, "Descrizione", Rs1, C, I, Stringa)
                CampoNr = CampoNr + Verifica_e_setta_Campo(Nuovo, 2, "Um", Rs1, C, I, Stringa)
                CampoNr = CampoNr + Verifica_e_setta_Campo(Nuovo, 3, "PosMag", Rs1, C, I, Stringa)
                CampoNr = CampoNr + Verifica_e_setta_Campo(Nuovo, 4, "Barcode", Rs1, C, I, Stringa)
                CampoNr = CampoNr + Verifica_e_setta_Campo(Nuovo, 5, "CodIvaFatture", Rs1, C, I, Stringa)
                CampoNr = CampoNr + Verifica_e_setta_Campo(Nuovo, 6, "CategoriaMag", Rs1, C, I, Stringa)
                CampoNr = CampoNr + Verifica_e_setta_Campo(Nuovo, 7, "Prezzo", Rs1, C, I, Stringa)
                CampoNr = CampoNr + Verifica_e_setta_Campo(Nuovo, 8, "Sc1", Rs1, C, I, Stringa)
                CampoNr = CampoNr + Verifica_e_setta_Campo(Nuovo, 9, "ContropFatture", Rs1, C, I, Stringa)
                CampoNr = CampoNr + Verifica_e_setta_Campo(Nuovo, 10, "Fornitore", Rs1, C, I, Stringa)
                CampoNr = CampoNr + Verifica_e_setta_Campo(Nuovo, 11, "AcqPrezzo", Rs1, C, I, Stringa)
                CampoNr = CampoNr + Verifica_e_setta_Campo(Nuovo, 12, "AcqSc1", Rs1, C, I, Stringa)
                CampoNr = CampoNr + Verifica_e_setta_Campo(Nuovo, 13, "AcqContropFatture", Rs1, C, I, Stringa)

                ' These three fields get fixed letters on every imported row, whatever the file
                ' contains.
                Rs1.Field("CfpFatture").Value = "P"
                Rs1.Field("CfpFornitore").Value = "F"
                Rs1.Field("AcqCfpFatture").Value = "P"

                ' The record is saved only while the summed return value is still zero. CampoNr is
                ' declared once, outside the loop, so the sum runs across all rows.
                If CampoNr = 0 Then
                    Rs1.Update()
                    If Nuovo Then
                        Stringa = Stringa & vbCrLf & "Codice " & C(0) & ": importazione eseguita"
                    Else
                        Stringa = Stringa & vbCrLf & "Codice " & C(0) & ": aggiornamento dati angrafici eseguito"
                    End If
                End If
            End If
        Next
        Rs1.Dispose()
        Stringa = Stringa & vbCrLf & "------------DDDDDDD---------------------------------------------------------------------x"
        ' All four imports write to this same file name in the Documents folder, and False makes
        ' the writer overwrite the previous report.
        Dim FileTxt As String = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\LogImportazAnagraficaProdotti.txt"
        Dim Fil As New System.IO.StreamWriter(FileTxt, False)
        Fil.Write(Stringa)
        Fil.Close()
        LabelAvanzamento.Text = ""
        Cursor = Cursors.Default
        ' The message appears after the writer is closed, so the report is complete before it is
        ' passed to GeneralCls.Execute.
        MsgBox("Importazione eseguita" & vbLf & "Verificare il file " & FileTxt & vbLf & "contenente il report degli errori", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
        GeneralCls.GeneralCls.Execute(FileTxt)
    End Sub

    ''' <summary>
    ''' Each line gives a category code and, optionally, an extended description. Categories are
    ''' stored in CategorieMag as children of the fixed parent Categorie.
    ''' </summary>
    Private Sub pConfermaCategorie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pConfermaCategorie.Click
        Dim Csv As String
        Dim Lin() As String
        Dim C() As String
        Dim Rs1 As New MdbSQL.Recordset
        Dim I As Integer
        Dim Stringa As String = ""
        If FileCsv.Value = "" Then
            MsgBox("selezionare un file", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        If Not (Ge.EsisteFile(FileCsv.Value)) Then
            MsgBox("Il file selezionato non esiste", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        Try
            Csv = System.IO.File.ReadAllText(FileCsv.Value)
        Catch ex As Exception
            MsgBox("Impossibile aprire il file" & vbLf & ex.ToString)
            Exit Sub
        End Try
        Lin = Csv.Split(vbCrLf, Csv.Length, StringSplitOptions.RemoveEmptyEntries)
        If Lin.Length = 0 Then
            MsgBox("File incompatibile, impossibile importare", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        Cursor = Cursors.WaitCursor
        Rs1.Open(db, "Select * from CategorieMag order by codpadre")
        Dim Nr As Integer = 0
        Dim CampoNr As Integer

        If CheckEscludoPrimaRiga.Checked Then Nr = 1
        For I = Nr To Lin.Length - 1
            LabelAvanzamento.Text = "Importazione in corso ... " & I.ToString
            LabelAvanzamento.Refresh()
            C = Lin(I).Split(";")
            Stringa = Stringa & vbCrLf & "====================== Riga " & I.ToString & " Categoria " & C(0) & " ==========================="

            Dim Nuovo As Boolean
            ' Existence is tested through db.Esiste with the parent and child pair. Only when the
            ' category exists is the open recordset positioned with Find on the same pair before
            ' Edit.
            If Not db.Esiste("CategorieMag", "CodPadre", "Categorie", "CodFiglio", C(0)) Then
                Rs1.AddNew()
                Nuovo = True
            Else
                Rs1.Find(New Object() {"CodPadre", "Categorie", "CodFiglio", C(0)})
                Rs1.Edit()
                Nuovo = False
            End If
            ' This import has no column count check: one column is enough, and any columns after
            ' the second are ignored.
            If C(0).Trim = "" Then
                Stringa = Stringa & vbCrLf & " manca il codice categoria: impossibile importare"
            Else
                Rs1.Field("CodPadre").Value = "Categorie"
                ' Posi is set on new and edited rows alike, to 10 above the value db.UltimoValore
                ' returns for the Categorie parent. For example, a result of 40 gives 50.
                Rs1.Field("Posi").Value = db.UltimoValore("CategorieMag", "Posi", New Object() {"CodPadre", Rs1.Field("CodPadre").Value}) + 10
                Rs1.Field("Fisso").Value = False   'é una aggiunta, quindi deve essere non fisso

                CampoNr = CampoNr + Verifica_e_setta_Campo(Nuovo, 0, "CodFiglio", Rs1, C, I, Stringa)
                If C.Length > 1 Then  ' Descrizione estesa opzionale
                    CampoNr = CampoNr + Verifica_e_setta_Campo(Nuovo, 1, "DescrizioneEstesa", Rs1, C, I, Stringa)
                Else
                    ' With a single column, the description is built from the code that the call
                    ' above has already trimmed in place, so a line " ABC " stores "Categoria
                    ' ABC".
                    Rs1.Field("DescrizioneEstesa").Value = "Categoria " & C(0)
                End If

                If CampoNr = 0 Then
                    Rs1.Update()
                    If Nuovo Then
                        Stringa = Stringa & vbCrLf & "Codice " & C(0) & ": importazione eseguita"
                    Else
                        Stringa = Stringa & vbCrLf & "Codice " & C(0) & ": aggiornamento dati angrafici eseguito"
                    End If
                End If
            End If
        Next
        Rs1.Dispose()
        Stringa = Stringa & vbCrLf & "------------DDDDDDD---------------------------------------------------------------------x"
        Dim FileTxt As String = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\LogImportazAnagraficaProdotti.txt"
        Dim Fil As New System.IO.StreamWriter(FileTxt, False)
        Fil.Write(Stringa)
        Fil.Close()
        LabelAvanzamento.Text = ""
        Cursor = Cursors.Default
        MsgBox("Importazione eseguita" & vbLf & "Verificare il file " & FileTxt & vbLf & "contenente il report degli errori", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
        GeneralCls.GeneralCls.Execute(FileTxt)
    End Sub

    ''' <summary>
    ''' When Cfp reports a found value, the record source of the list picker is limited to zlistini
    ''' rows whose cfp matches it, so CodList offers only lists for that value.
    ''' </summary>
    Private Sub Cfp_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles Cfp.Trovato
        CodList.zRecordSource = "Select * from zlistini where " & Ge.Cw("cfp", "=", Cfp.Value)
    End Sub

    ''' <summary>
    ''' Imports price list rows into Listini_R under the list code chosen in CodList. Each line
    ''' needs 10 columns, and its first column must be a code already present in CodiciRiga.
    ''' </summary>
    Private Sub pConfermaListino_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pConfermaVasrie.Click
        Dim Csv As String
        Dim Lin() As String
        Dim C() As String
        Dim Rs1 As New MdbSQL.Recordset
        Dim I As Integer
        Dim Stringa As String = ""
        If CodList.Value = "" Then
            MsgBox("selezionare un codice listino", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        If FileCsv.Value = "" Then
            MsgBox("selezionare un file", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        If Not (Ge.EsisteFile(FileCsv.Value)) Then
            MsgBox("Il file selezionato non esiste", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        Try
            Csv = System.IO.File.ReadAllText(FileCsv.Value)
        Catch ex As Exception
            MsgBox("Impossibile aprire il file" & vbLf & ex.ToString)
            Exit Sub
        End Try
        Lin = Csv.Split(vbCrLf, Csv.Length, StringSplitOptions.RemoveEmptyEntries)
        If Lin.Length = 0 Then
            MsgBox("File incompatibile, impossibile importare", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        Cursor = Cursors.WaitCursor
        ' Only rows of the selected list are loaded, so Find on CodiceRiga matches within that
        ' list.
        Rs1.Open(db, "Select * from Listini_R WHERE " & Ge.Cw("COD", CodList.Value) & " ORDER BY CODICERIGA")
        ' The Finally block releases the recordset and restores the cursor even when a row throws.
        ' The exception still leaves the handler, so no report is written in that case.
        Try
        ' Posi starts from the value db.UltimoValore returns for this list, and each new row takes
        ' the next number. For example, 30 gives 31 and 32 to two new rows, while existing rows
        ' keep their stored Posi.
        Dim Posi As Integer = db.UltimoValore("Listini_r", "Posi", "COD", CodList.Value)
        Dim Nr As Integer = 0
        Dim CampoNr As Integer

        If CheckEscludoPrimaRiga.Checked Then Nr = 1
        For I = Nr To Lin.Length - 1
            LabelAvanzamento.Text = "Importazione in corso ... " & I.ToString
            LabelAvanzamento.Refresh()
            C = Lin(I).Split(";")
            Stringa = Stringa & vbCrLf & "====================== Riga " & I.ToString & " " & C(0) & " " & If(C.Length > 1, C(1), "") & " ==========================="

            Dim PosiNuova As Integer = 0
            Dim Nuovo As Boolean = True
            Rs1.Find("CodiceRiga", C(0))
            If Rs1.NoMatch Then
                Rs1.AddNew()
                Nuovo = True
                Posi += 1
                PosiNuova = Posi
            Else
                Rs1.Edit()
                Nuovo = False
                PosiNuova = Rs1.Field("Posi").Value
            End If
            If C.Length <> 10 Then
                Stringa = Stringa & vbCrLf & " sulla riga esistono " & C.Length.ToString & " anzichè 10"
            ElseIf C(0).Trim = "" Then
                Stringa = Stringa & vbCrLf & " manca il codice: impossibile importare"
            ElseIf Not db.Esiste("CodiciRiga", "Cod", C(0)) Then
                Stringa = Stringa & vbCrLf & "Codice " & C(0) & " non esistente"
            Else
                ' cfp and Cod come from the form, not from the file, which ties every imported row
                ' to the selected list.
                Rs1.Field("cfp").Value = Cfp.Value
                Rs1.Field("Cod").Value = CodList.Value
                CampoNr = CampoNr + Verifica_e_setta_Campo(Nuovo, 0, "CodiceRiga", Rs1, C, I, Stringa)
                CampoNr = CampoNr + Verifica_e_setta_Campo(Nuovo, 1, "Prezzo", Rs1, C, I, Stringa)
                CampoNr = CampoNr + Verifica_e_setta_Campo(Nuovo, 2, "SC1", Rs1, C, I, Stringa)
                CampoNr = CampoNr + Verifica_e_setta_Campo(Nuovo, 3, "SC2", Rs1, C, I, Stringa)
                CampoNr = CampoNr + Verifica_e_setta_Campo(Nuovo, 4, "SC3", Rs1, C, I, Stringa)
                CampoNr = CampoNr + Verifica_e_setta_Campo(Nuovo, 5, "Provv", Rs1, C, I, Stringa)
                CampoNr = CampoNr + Verifica_e_setta_Campo(Nuovo, 6, "CodPrCli", Rs1, C, I, Stringa)
                CampoNr = CampoNr + Verifica_e_setta_Campo(Nuovo, 7, "Descrizione", Rs1, C, I, Stringa)
                ' An empty DtAgg or IvaInclusa column leaves the stored value as it is instead of
                ' overwriting it.
                If C(8) <> "" Then
                    CampoNr = CampoNr + Verifica_e_setta_Campo(Nuovo, 8, "DtAgg", Rs1, C, I, Stringa)
                End If
                If C(9) <> "" Then
                    CampoNr = CampoNr + Verifica_e_setta_Campo(Nuovo, 9, "IvaInclusa", Rs1, C, I, Stringa)
                End If
                ' Posi is written on every accepted row. Edited rows get back their own value, and
                ' new rows get the counter value.
                Rs1.Field("Posi").Value = PosiNuova
                If CampoNr = 0 Then
                    Rs1.Update()
                    If Nuovo Then
                        Stringa = Stringa & vbCrLf & "Codice " & C(0) & ": importazione eseguita"
                    Else
                        Stringa = Stringa & vbCrLf & "Codice " & C(0) & ": aggiornamento dati angrafici eseguito"
                    End If
                End If
            End If
        Next
        Finally
            Rs1.Dispose()
            Cursor = Cursors.Default
        End Try
        Stringa = Stringa & vbCrLf & "------------DDDDDDD---------------------------------------------------------------------x"
        Dim FileTxt As String = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\LogImportazAnagraficaProdotti.txt"
        Dim Fil As New System.IO.StreamWriter(FileTxt, False)
        Fil.Write(Stringa)
        Fil.Close()
        LabelAvanzamento.Text = ""
        Cursor = Cursors.Default
        MsgBox("Importazione eseguita" & vbLf & "Verificare il file " & FileTxt & vbLf & "contenente il report degli errori", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
        GeneralCls.GeneralCls.Execute(FileTxt)
    End Sub

    ''' <summary>
    ''' Updates only the DatoPers1 field of CodiciRiga from two-column lines of code and value. A
    ''' code that is not found is added as a new record, with only these two fields set here.
    ''' </summary>
    Private Sub pConfermaDatoPers1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pConfermaDatoPers1.Click
        Dim Csv As String
        Dim Lin() As String
        Dim C() As String
        Dim Rs1 As New MdbSQL.Recordset
        Dim I As Integer
        Dim Stringa As String = ""
        If FileCsv.Value = "" Then
            MsgBox("selezionare un file", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        If Not (Ge.EsisteFile(FileCsv.Value)) Then
            MsgBox("Il file selezionato non esiste", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        Try
            Csv = System.IO.File.ReadAllText(FileCsv.Value)
        Catch ex As Exception
            MsgBox("Impossibile aprire il file" & vbLf & ex.ToString)
            Exit Sub
        End Try
        Lin = Csv.Split(vbCrLf, Csv.Length, StringSplitOptions.RemoveEmptyEntries)
        If Lin.Length = 0 Then
            MsgBox("File incompatibile, impossibile importare", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        Cursor = Cursors.WaitCursor
        Rs1.Open(db, "Select * from CodiciRiga order by cod")
        Dim Nr As Integer = 0
        Dim CampoNr As Integer

        If CheckEscludoPrimaRiga.Checked Then Nr = 1
        For I = Nr To Lin.Length - 1
            LabelAvanzamento.Text = "Importazione in corso ... " & I.ToString
            LabelAvanzamento.Refresh()
            C = Lin(I).Split(";")
            Stringa = Stringa & vbCrLf & "====================== Riga " & I.ToString & " Codice " & C(0) & " ==========================="
            Rs1.Find("Cod", C(0))
            Dim Nuovo As Boolean
            If Rs1.NoMatch Then
                Rs1.AddNew()
                Nuovo = True
            Else
                Rs1.Edit()
                Nuovo = False
            End If
            ' Exactly two columns are required, so a value containing a semicolon is rejected with
            ' the column count note.
            If C.Length <> 2 Then
                Stringa = Stringa & vbCrLf & " sulla riga esistono " & C.Length.ToString & " anzichè 2"
            ElseIf C(0).Trim = "" Then
                Stringa = Stringa & vbCrLf & " manca il codice: impossibile importare"
            Else
                CampoNr = CampoNr + Verifica_e_setta_Campo(Nuovo, 0, "cod", Rs1, C, I, Stringa)
                CampoNr = CampoNr + Verifica_e_setta_Campo(Nuovo, 1, "DatoPers1", Rs1, C, I, Stringa)

                If CampoNr = 0 Then
                    Rs1.Update()
                    If Nuovo Then
                        Stringa = Stringa & vbCrLf & "Codice " & C(0) & ": importazione DatoPers1 " & C(1) & " eseguita"
                    Else
                        Stringa = Stringa & vbCrLf & "Codice " & C(0) & ": aggiornamento DatoPers1 " & C(1) & " eseguito"
                    End If
                End If
            End If
        Next
        Rs1.Dispose()
        Stringa = Stringa & vbCrLf & "------------DDDDDDD---------------------------------------------------------------------x"
        Dim FileTxt As String = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\LogImportazAnagraficaProdotti.txt"
        Dim Fil As New System.IO.StreamWriter(FileTxt, False)
        Fil.Write(Stringa)
        Fil.Close()
        LabelAvanzamento.Text = ""
        Cursor = Cursors.Default
        MsgBox("Importazione eseguita" & vbLf & "Verificare il file " & FileTxt & vbLf & "contenente il report degli errori", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
        GeneralCls.GeneralCls.Execute(FileTxt)

    End Sub

    ''' <summary>
    ''' Cleans one CSV column according to the field's tipo and writes it into the field. Notes are
    ''' appended to StringaErrori, which is passed ByRef, so the caller's report grows. The return
    ''' value is set to 0 at the start and not changed afterwards. StringaCampi is modified in
    ''' place.
    ''' </summary>
    Private Function Verifica_e_setta_Campo(ByVal Nuovo As Boolean, ByVal Colonna As Integer, ByVal NomeCampo As String, ByVal Rs As MdbSQL.Recordset, ByVal StringaCampi() As String, ByVal riga As Integer, ByRef StringaErrori As String) As Integer
        Verifica_e_setta_Campo = 0
        Dim T As Type = Rs.Field(NomeCampo).tipo
        If T Is GetType(String) Then
            ' Double quotes are removed only when they stand at both ends and the value has at
            ' least two characters. A quoted ABC becomes ABC, while a lone quote is kept.
            If StringaCampi(Colonna).Length > 1 AndAlso (StringaCampi(Colonna).First = Chr(34) And StringaCampi(Colonna).Last = Chr(34)) Then
                StringaCampi(Colonna) = StringaCampi(Colonna).Substring(1, StringaCampi(Colonna).Length - 2)
            End If
            ' Text longer than the field's Lun is cut to that many characters and noted. With Lun
            ' 10, a 12-character value keeps its first 10 characters. Trimming happens later, so
            ' surrounding spaces count toward the length here.
            If StringaCampi(Colonna).Length > Rs.Field(NomeCampo).Lun Then
                StringaErrori = StringaErrori & vbCrLf & "Riga " & riga.ToString & " col. " & Colonna.ToString & " " & NomeCampo & " " & StringaCampi(Colonna) & " più lungo di  " & Rs.Field(NomeCampo).Lun.ToString & " viene troncato"
                StringaCampi(Colonna) = Mid(StringaCampi(Colonna), 1, Rs.Field(NomeCampo).Lun)
            End If
            ' For existing records, a differing value is logged as old and new. The comparison
            ' uses the unquoted and cut text, which is not yet trimmed.
            If Nuovo = False Then
                If (StringaCampi(Colonna) <> Rs.Field(NomeCampo).Value) Then
                    StringaErrori = StringaErrori + vbCrLf & NomeCampo & " modificato da " + Rs.Field(NomeCampo).Value + " a " + StringaCampi(Colonna)
                End If
            End If
        ElseIf T Is GetType(Decimal) Then
            ' Empty decimals become 0, and non-numeric ones are logged and replaced by 0, so the
            ' field write below always receives a numeric string.
            If StringaCampi(Colonna) = "" Then
                StringaCampi(Colonna) = "0"
            End If
            If IsNumeric(StringaCampi(Colonna)) = False Then
                StringaErrori = StringaErrori & vbCrLf & "Riga " & riga.ToString & " col. " & Colonna.ToString & " " & NomeCampo & " " & StringaCampi(Colonna) & " valore non numerico"
                StringaCampi(Colonna) = "0"
            End If
            If Nuovo = False Then
                ' Old and new values are compared through Val, so 10 and 10.00 count as equal and
                ' are not logged.
                If Val(StringaCampi(Colonna)) <> Val(Rs.Field(NomeCampo).Value) Then
                    StringaErrori = StringaErrori & vbCrLf & NomeCampo & " modificato da " & Val(Rs.Field(NomeCampo).Value).ToString & " a " & Val(StringaCampi(Colonna)).ToString
                End If
            End If
        Else
            ' For other types, an over-long value is only noted and not truncated. The field
            ' assignment below then receives the full text.
            If StringaCampi(Colonna).Length > Rs.Field(NomeCampo).Lun Then
                StringaErrori = StringaErrori & vbCrLf & "Riga " & riga.ToString & " col. " & Colonna.ToString & " " & NomeCampo & " " & StringaCampi(Colonna) & " più lungo di  " & Rs.Field(NomeCampo).Lun.ToString
            End If
        End If
        ' The value is trimmed and then assigned as text. A failing assignment is caught and
        ' logged with the exception message, and the caller goes on to the next column.
        Try
            StringaCampi(Colonna) = StringaCampi(Colonna).Trim
            Rs.Field(NomeCampo).Value = StringaCampi(Colonna)
        Catch ex As Exception
            StringaErrori = StringaErrori & vbCrLf & "Riga " & riga.ToString & " col. " & Colonna.ToString & " " & NomeCampo & " " & StringaCampi(Colonna) & ex.Message
        End Try
    End Function

End Class
