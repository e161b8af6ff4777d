' Imports a price list from an Excel sheet into the Listini_r rows of a customer (C) or supplier
' (F) list chosen by the user. The click handler validates the file and asks for the list type and
' code. It creates the Listini header when it is missing and can clear the existing rows, then
' reads the sheet and hands each data row to ImportaListiniRXls178547 in order. The handler
' advances the position counter only for rows that were actually inserted. Every step appends to
' one log string, which is written to a text file in the user's documents folder at the end.
Partial Public Class ImportazioniDaCsv
    Inherits System.Windows.Forms.Form

    '============================================================= Import LListini xls ============================================================================================
    Private Sub ImportListiniXls178547_Click(sender As System.Object, e As System.EventArgs) Handles ImportListiniXls178547.Click
        ' Collects the whole report: the deletion helper returns text that is added here, the row
        ' importer appends to it by reference, and it is saved to disk at the end.
        Dim Log As String = ""              'Report importazione
        Dim Intestazioni() As String        'spreadsheet
        Dim Righe As List(Of Dictionary(Of String, String))
        ' Passed to the Excel reader; if reading fails, whatever text it holds is shown to the
        ' user.
        Dim RichiesteAlternative As String = ""

        If FileCsv.Value = "" Then
            MsgBox("selezionare un file", MsgBoxStyle.Information)
            Exit Sub
        End If


        If Not Ge.EsisteFile(FileCsv.Value) Then
            MsgBox("Il file selezionato non esiste", vbInformation)
            Exit Sub
        End If

        ' Lower-casing the extension lets names ending in .XLS or .Xlsx pass the check below.
        Dim TipoFile As String = IO.Path.GetExtension(FileCsv.Value).ToLower()

        If TipoFile <> ".xls" And TipoFile <> ".xlsx" Then
            MsgBox("Selezionare un file Excel (.xls / .xlsx)", vbInformation)
            Exit Sub
        End If

        'il file Excel contiene una riga di intestazioni
        Dim NomeFile As String = IO.Path.GetFileName(FileCsv.Value)
        Dim DX As String = InputBox("Listino CLIENTI digitare C, listino FORNITORI digitare F", "File: " & NomeFile)
        ' Trimming and upper-casing accept an answer like " c "; a cancelled InputBox gives an
        ' empty string, which falls to the error case.
        DX = UCase(Trim(DX))
        Dim iCfp As String
        Dim CodListino As String
        Dim TipoListino As String
        Select Case DX
            Case "C"
                iCfp = "C"
                TipoListino = "clienti"
            Case "F"
                iCfp = "F"
                TipoListino = "fornitori"
            Case Else
                MsgBox("scelta C o F errata", vbInformation)
                Exit Sub
        End Select

        ' An empty or cancelled answer stops the import, since every query below filters on this
        ' code.
        CodListino = Trim(InputBox("Inserire il Codice Listino", "File: " & NomeFile & "  Listino " & TipoListino & " (" & iCfp & ")"))
        If CodListino = "" Then
            MsgBox("Codice listino obbligatorio", vbInformation)
            Exit Sub
        End If

        If Not db.Esiste("Listini", CType(New Object() {"cfp", iCfp, "cod", CodListino}, Object())) Then
            ' The default button is No, so pressing Enter cancels instead of creating the header.
            If (MsgBox("Creo il listino " & TipoListino & " " & iCfp & " " & CodListino & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No) Then Exit Sub
            Dim msgErrore As String = ""
            If Not CreaListino178547Xls(db, iCfp, CodListino, TipoListino, msgErrore) Then
                MsgBox("Impossibile creare il listino" & vbLf & msgErrore, vbExclamation)
                Exit Sub
            End If
            Log += vbCrLf & "Creato listino " & TipoListino & " cfp=" & iCfp & " cod=" & CodListino
        End If

        Dim SvuoListino As Boolean = False
        ' Only the answer is stored here; the deletion itself waits until the sheet has been read
        ' and checked.
        If MsgBox("Elimino le righe del listino?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
            SvuoListino = True
        End If

        'imposto il cursore 
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        ' Set before the Try so that its Finally can restore the cursor; the earlier exits happen
        ' before anything needs restoring.
        System.Windows.Forms.Application.UseWaitCursor = True
        System.Windows.Forms.Application.DoEvents()

        Try
            LabelAvanzamento.Text = "Lettura file Excel in corso ..."
            LabelAvanzamento.Refresh()
            System.Windows.Forms.Application.DoEvents()
            ' Fills the header array and a list with one dictionary per data row.
            If Not LeggiExcelAnagrafiche178547Xls(FileCsv.Value, Intestazioni, Righe, RichiesteAlternative) Then
                MsgBox("Impossibile leggere il file Excel" & vbLf & RichiesteAlternative, vbInformation)
                ' An Exit Sub inside the Try still runs the Finally, which resets the label and
                ' cursor.
                Exit Sub
            End If

            If Righe Is Nothing OrElse Righe.Count = 0 Then
                MsgBox("File incompatibile o senza righe dati, impossibile importare", vbInformation)
                Exit Sub
            End If

            Dim CodiceRigaTrovato As Boolean = False
            For I As Integer = 0 To Intestazioni.Length - 1
                ' The match ignores case and surrounding spaces, so a header written " codiceriga
                ' " counts.
                If StrComp(Trim(Intestazioni(I)), "CodiceRiga", vbTextCompare) = 0 Then
                    CodiceRigaTrovato = True
                    Exit For
                End If
            Next
            If Not CodiceRigaTrovato Then
                MsgBox("Il foglio Excel deve contenere obbligatoriamente la colonna CodiceRiga", vbInformation)
                Exit Sub
            End If

            ' Deletion runs once the file is read and has its CodiceRiga column, so a file that
            ' cannot be imported leaves the list as it was.
            If SvuoListino Then
                LabelAvanzamento.Text = "Eliminazione righe listino in corso ..."
                LabelAvanzamento.Refresh()
                System.Windows.Forms.Application.DoEvents()
                ' Errors are caught inside the helper and returned as text, so the import carries
                ' on even if the deletion failed.
                Log += EliminaRigheListino178547Xls(db, iCfp, CodListino)
            End If

            'apro il recordset sulla tabella delle righe per mappare i nomi delle colonne con gli 
            'effettivi campi disponibili
            Dim rsTemplate As New MdbSQL.Recordset()
            ' The condition 1=0 returns no rows; the recordset only supplies the column list of
            ' Listini_r for name lookups.
            rsTemplate.Open(db, "Select * from Listini_r where 1=0")

            Log += vbCrLf & "=====================INTESTAZIONI XLS=================================================================="
            Log += vbCrLf & "Listino " & TipoListino & "  cfp=" & iCfp & "  cod=" & CodListino

            ' This pass only reports how each header will be treated; the row importer resolves
            ' each key to a field again on its own.
            For I As Integer = 0 To Intestazioni.Length - 1
                Dim Valore As String = Trim(Intestazioni(I))
                If Valore <> "" Then
                    Dim NomeCampo As String = ""
                    Dim Msg As String = ""
                    If Not MappaIntestazione178547Xls(Valore, False, NomeCampo, Msg) Then
                        Log += vbCrLf & "Colonna '" & Valore & "' IGNORATA" & If(Msg <> "", " (" & Msg & ")", "")
                    Else
                        ' The import writes these four fields itself, so a sheet column with one
                        ' of these names is reported as ignored.
                        If StrComp(NomeCampo, "CFP", vbTextCompare) = 0 Or
                           StrComp(NomeCampo, "Cod", vbTextCompare) = 0 Or
                           StrComp(NomeCampo, "Posi", vbTextCompare) = 0 Or
                           StrComp(NomeCampo, "ID", vbTextCompare) = 0 Then
                            Log += vbCrLf & "Colonna '" & Valore & "' IGNORATA (impostata dall'importazione)"
                        Else
                            ' An empty result is treated as no matching field in Listini_r.
                            If NomeCampoReale178547Xls(rsTemplate, NomeCampo) = "" Then
                                Log += vbCrLf & "Colonna '" & Valore & "' IGNORATA: campo non presente in Listini_r"
                            Else
                                Log += vbCrLf & "Colonna '" & Valore & "' -> campo " & NomeCampoReale178547Xls(rsTemplate, NomeCampo)
                            End If
                        End If
                    End If
                End If
            Next
            rsTemplate.Dispose()

            Log += vbCrLf & "=====================INIZIO IMPORT====================================================================="
            Log = Log + vbCrLf + "File: " + FileCsv.Value + "  Righe dati: " + Righe.Count.ToString()

            ' Positions start at 10 and step by 10 only after a successful insert, so rejected
            ' rows leave no gaps: if the second of three rows is rejected, the other two get 10
            ' and 20.
            Dim Posi As Integer = 10
            For RiCount As Integer = 0 To Righe.Count - 1
                Dim CampiRiga As Dictionary(Of String, String) = Righe(RiCount)
                Dim CodiceRiga As String = ValCampo178547Xls(CampiRiga, "CodiceRiga")
                LabelAvanzamento.Text = "Importazione listino ... " & (RiCount + 1).ToString() & " / " & Righe.Count.ToString()

                LabelAvanzamento.Refresh()
                System.Windows.Forms.Application.DoEvents()

                ' RiCount + 2 is the sheet row number: index 0 is the first data row, which sits
                ' on row 2 below the header.
                Log += vbCrLf & "====================== Riga " & (RiCount + 2).ToString() & " CodiceRiga " & CodiceRiga & " ==========================="

                ' Riga is passed as RiCount + 1 and the callee logs Riga + 1, so its messages show
                ' the same sheet row, for example row 2 for the first data row.
                If ImportaListiniRXls178547(iCfp, CodListino, Posi, RiCount + 1, CampiRiga, Log, db) Then
                    Posi += 10
                End If

            Next

            Log += vbCrLf & "=====================FINE LAVORO=================================================================="

            'salvo il file di log nella cartella documenti e lo apro 
            Dim NomeLog As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Personal) & "\LogImportazioneListini " & iCfp & " cod." & CodListino & ".txt"
            ' False overwrites any earlier log for the same list type and code.
            Dim Writer As New IO.StreamWriter(NomeLog, False)
            Writer.Write(Log)
            Writer.Close()
            MsgBox("Importazione eseguita" & vbLf & "Verificare il file " & NomeLog & vbLf & "contenente il report degli errori", vbInformation)
            Ge.Execute(NomeLog)

        Finally
            ' Runs on every exit from the Try, including the early Exit Sub paths and exceptions.
            LabelAvanzamento.Text = ""
            System.Windows.Forms.Application.UseWaitCursor = False
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Deletes every Listini_r row of one list and returns report text; exceptions do not escape,
    ''' since they become an error line plus a message box.
    ''' </summary>
    Private Function EliminaRigheListino178547Xls(ByVal db As MdbSQL.Mdb, ByVal Cfp As String, ByVal CodListino As String) As String
        'restituisce una stringa da inserire nell'elenco degli errori
        Dim Ris As String
        Dim TxtRis As String = ""
        Dim QuantiEliminate As Integer = 0
        ' Only C or F with a non-blank code reach the DELETE.
        If (Cfp <> "C" And Cfp <> "F") Or Trim(CodListino) = "" Then
            Return vbCrLf & "*** ERRORE eliminazione righe listino: parametri non validi"
        End If

        Try
            ' Single quotes are doubled so a code such as A'1 stays inside the SQL string literal;
            ' the returned value is logged as the count of deleted rows.
            QuantiEliminate = db.Execute("DELETE FROM Listini_r where CFP='" & Replace(Cfp, "'", "''") & "' and Cod='" & Replace(CodListino, "'", "''") & "'", True)
            TxtRis = vbCrLf & "=====================ELIMINAZIONE RIGHE LISTINO======================================================"
            TxtRis += vbCrLf & "Eliminate Listini_r cfp=" & Cfp & " cod=" & CodListino & ": " & QuantiEliminate.ToString()
        Catch Ex As Exception
            TxtRis = vbCrLf & "*** ERRORE eliminazione righe listino: " & Ex.Message
            MsgBox("Errore durante l'eliminazione delle righe del listino" & vbLf & Ex.Message, vbExclamation)
        End Try
        Ris = TxtRis
        Return Ris
    End Function

    ''' <summary>
    ''' Inserts one Listini header with a generated description and returns False with the exception
    ''' text in ErrMsg on any failure; the recordset is disposed in every case.
    ''' </summary>
    Private Function CreaListino178547Xls(ByVal db As MdbSQL.Mdb, ByVal Cfp As String, ByVal CodListino As String, ByVal TipoListino As String, ByRef ErrMsg As String) As Boolean
        Dim Ris As Boolean = False
        ErrMsg = ""
        Dim rs As New MdbSQL.Recordset()
        Try
            rs.Open(db, "Select * from Listini order by cfp,cod")
            rs.AddNew()
            rs("CFP").Value = Cfp
            rs("Cod").Value = CodListino
            ' For example, C with code 5 gives the description "Listino clienti 5".
            rs("Descrizione").Value = "Listino " & TipoListino & " " & CodListino
            rs.Update()
            Ris = True
        Catch ex As Exception
            ErrMsg = ex.Message
            Ris = False
        Finally
            rs.Dispose()
        End Try
        Return Ris
    End Function


    ''' <summary>
    ''' Inserts one sheet row as a new Listini_r record of the given list and returns True only when
    ''' the insert succeeds, which the caller relies on to advance Posi. A row with a missing
    ''' CodiceRiga, an unknown one, or one already on the list is logged and returns False.
    ''' </summary>
    Public Function ImportaListiniRXls178547(ByVal Cfp As String, ByVal CodListino As String, ByVal Posi As Integer, ByVal Riga As Integer, ByVal Campi As Dictionary(Of String, String), ByRef StringaErrori As String, ByVal db As MdbSQL.Mdb) As Boolean
        'Importa una riga del foglio Excel nella tabella Listini_r.
        'Campi che non mappano nei nomi campo presenti su Listini_r vengono ignorati.
        'Respinge il CodiceRiga se non esiste nella tabella CodiciRiga
        '
        Dim Ris As Boolean = False
        Dim rs As New MdbSQL.Recordset()
        ' The filter limits the recordset to the current list, so the Find below looks only among
        ' that list's rows.
        rs.Open(db, "Select * from Listini_r where " &
                Ge.Cw("CFP", "=", Cfp) & " and " &
                Ge.Cw("Cod", "=", CodListino) &
                " order by posi")
        Dim CodiceRiga As String = ValCampo178547Xls(Campi, "CodiceRiga")
        Dim SegnalazioneNumeri As Integer

        If CodiceRiga = "" Then
            StringaErrori &= vbCrLf & "Riga " & (Riga + 1).ToString() & " *** Impossibile importare: manca CodiceRiga"
            ' Both jumps go to the common exit, which disposes the recordset and returns False.
            GoTo FaLeFacceSamo
        End If

        'verifico l'esistenza del codice riga in tabella locale, così evito
        'di creare record orfani nella tabella Listini_r
        If Not db.Esiste("CodiciRiga", New Object() {"Cod", CodiceRiga}) Then
            StringaErrori &= vbCrLf & "Riga " & (Riga + 1).ToString() & " *** NON importata: CodiceRiga " & CodiceRiga & " non presente in CodiciRiga"
            GoTo FaLeFacceSamo
        End If

        'Cerco se esiste la riga, se non c'è creiamolo
        rs.Find(CType(New Object() {"CFP", Cfp, "Cod", CodListino, "CodiceRiga", CodiceRiga}, Object()))

        ' Existing rows are never updated: a duplicate CodiceRiga on the same list is only logged.
        If rs.NoMatch Then
            rs.AddNew()
            SegnalazioneNumeri = 0
            ' Each sheet key is resolved to a real Listini_r field name; keys with no matching
            ' field are skipped.
            For Each Intest As String In Campi.Keys
                Dim NomeCampo As String = NomeCampoReale178547Xls(rs, Intest)
                'i campi ID, CFP, COD, POSI vengono impostati dall'importazione
                'anche se il foglio xls li riporta
                If NomeCampo <> "" AndAlso Not (NomeCampo.ToUpper() = "ID" _
                                                Or NomeCampo.ToUpper() = "CFP" _
                                                Or NomeCampo.ToUpper() = "COD" _
                                                Or NomeCampo.ToUpper() = "POSI") Then
                    ' The setter's results are summed, and the total is only checked for being
                    ' nonzero, which adds the notice to the success line.
                    SegnalazioneNumeri += SettaCampoXls178547(NomeCampo, Campi(Intest), rs, Riga, StringaErrori)
                End If
            Next
            ' These are set after the loop, so they override anything the sheet put in the same
            ' fields.
            rs("CFP").Value = Cfp
            rs("Cod").Value = CodListino
            rs("Posi").Value = Posi
            Try
                rs("CodiceRiga").Value = CodiceRiga
            Catch

            End Try
            Try
                ' A failing Update is logged with its message and returns False, so no position is
                ' used up.
                rs.Update()
                Dim Segnalazioni As String = ""
                If SegnalazioneNumeri <> 0 Then Segnalazioni = " (con segnalazioni sui campi)"
                StringaErrori &= vbCrLf & "Riga " & (Riga + 1).ToString() & " Importata riga listino CodiceRiga " & CodiceRiga & " Posi=" & Posi.ToString() & Segnalazioni
                Ris = True
            Catch ex As Exception
                StringaErrori &= vbCrLf & "Riga " & (Riga + 1).ToString() & " NON importata (errore Update) " & CodiceRiga & " " & ex.Message
                Ris = False
            End Try

        Else
            ' Returning False here keeps the caller from advancing Posi.
            StringaErrori &= vbCrLf & "Riga " & (Riga + 1).ToString() & " CodiceRiga " & CodiceRiga & " gia esistente sul listino " & Cfp & "/" & CodListino
            Ris = False
        End If
FaLeFacceSamo:
        rs.Dispose()
        Return Ris
    End Function


End Class
