' Imports customers, suppliers or products from an Excel workbook into the Anagrafiche or
' CodiciRiga tables, with an option to first delete the existing records. The click handler checks
' the file and asks for the import type. It can call one of the two deletion routines, reads the
' sheet through LeggiExcelAnagrafiche178547Xls, logs how each header maps to a field, then passes
' each row to ImportaProdottiXls178547 or ImportaAnagraficheXls178547. Every step appends to one
' shared message string, passed by reference. At the end that string is written to a text log in
' My Documents and opened. Products are only inserted: a code that already exists is reported, not
' updated.
Imports MdbSQL
Imports GeneralCls

Partial Public Class ImportazioniDaCsv
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The user is asked two things in turn: the import type, then whether to delete first. The
    ''' Try/Finally clears the progress label and restores the cursor on every exit, including the
    ''' Exit Sub branches inside it.
    ''' </summary>
    Private Sub ImportAnagraficheXls178547_Click(sender As Object, e As EventArgs) Handles ImportAnagraficheXls178547.Click
        'import anagrafiche (clienti/fornitori) o prodotti da file Excel (.xls/.xlsx)
        Dim Messaggio As String = ""
        Dim Intestazione() As String = Nothing
        Dim RigheDati As List(Of Dictionary(Of String, String)) = Nothing
        Dim MessaggioErrore As String = ""
        Dim EliminaPrimaRecord As Boolean = False
        Dim EliminaAncheMovimentati As Boolean = False

        If FileCsv.Value = "" Then
            MsgBox("selezionare un file", vbInformation)
            Exit Sub
        End If
        If Not Ge.EsisteFile(FileCsv.Value) Then
            MsgBox("Il file selezionato non esiste", vbInformation)
            Exit Sub
        End If

        'verifica estensione file
        Dim estensione As String = IO.Path.GetExtension(FileCsv.Value).ToLower
        ' The extension is lowercased first, so ".XLSX" is accepted as well as ".xlsx".
        If estensione <> ".xls" And estensione <> ".xlsx" Then
            MsgBox("Selezionare un file Excel (.xls / .xlsx)", vbInformation)
            Exit Sub
        End If

        Dim fileName As String = IO.Path.GetFileName(FileCsv.Value)

        'tipo importazione
        Dim tipoImport As String = InputBox("Se CLIENTI inserire C, se FORNITORI inserire F, se PRODOTTI inserire P", "File: " & fileName, "")
        ' The answer is trimmed and uppercased, so " c" counts as C; cancelling the InputBox
        ' matches none of the letters and ends in the "errata" message.
        tipoImport = UCase(Trim(tipoImport))
        Dim Cfp As String, CodConto As String, TipoAnag As String
        ' Customers and suppliers get their CFP letter and a fixed summary account passed to the
        ' row import; products leave both empty because the product path never uses them.
        If tipoImport = "C" Then
            Cfp = "C"
            CodConto = "110.010"
            TipoAnag = "clienti"
        ElseIf tipoImport = "F" Then
            Cfp = "F"
            CodConto = "210.010"
            TipoAnag = "fornitori"
        ElseIf tipoImport = "P" Then
            Cfp = ""
            CodConto = ""
            TipoAnag = "prodotti"
        Else
            MsgBox("scelta C, F o P errata", vbInformation)
            Exit Sub
        End If

        'cancello anagrafiche/prodotti esistenti prima di procedere con l'importazione?
        If MsgBox("Elimino i " & TipoAnag & " esistenti prima di procedere?", vbQuestion + vbYesNo + vbDefaultButton2) = vbYes Then
            EliminaPrimaRecord = True
            If MsgBox("Elimino anche gli elementi movimentati", vbQuestion + vbYesNo + vbDefaultButton2) = vbYes Then EliminaAncheMovimentati = True
        End If

        ' DoEvents lets the wait cursor and label repaint before the long, UI-blocking work
        ' starts.
        Cursor = Cursors.WaitCursor
        Application.UseWaitCursor = True
        Application.DoEvents()
        Try
            If EliminaPrimaRecord Then
                LabelAvanzamento.Text = "Eliminazione " & TipoAnag & " in corso ..."
                LabelAvanzamento.Refresh()
                Application.DoEvents()

                If tipoImport = "P" Then
                    Messaggio &= EliminaProdotti178547XlsNonMovimentati(db, EliminaAncheMovimentati)
                Else
                    Messaggio &= EliminaAnagrafiche178547XlsNonMovimentati(db, Cfp, TipoAnag, EliminaAncheMovimentati)
                End If

                ' The cursor is restored so the user can answer. A No writes the deletion log and
                ' stops, but the deletions already done stay in place.
                Application.UseWaitCursor = False
                Cursor = Cursors.Default
                If MsgBox("eliminazione effettuata, procedo con l'importazione?", vbQuestion + vbYesNo) = vbNo Then
                    ' This is the same path as the final log, and it is opened with append False,
                    ' so each run overwrites the previous report for that type.
                    Dim NomeFileErrori As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.MyDocuments) & "\" & "LogImportazione " & TipoAnag & ".txt"
                    Dim sw As New System.IO.StreamWriter(NomeFileErrori, False)
                    sw.Write(Messaggio)
                    sw.Close()
                    Ge.Execute(NomeFileErrori)
                    Exit Sub
                End If

                Cursor = Cursors.WaitCursor
                Application.UseWaitCursor = True
                Application.DoEvents()
            End If

            'lettura file Excel
            LabelAvanzamento.Text = "Lettura file Excel in corso ..."
            LabelAvanzamento.Refresh()
            Application.DoEvents()

            ' LeggiExcelAnagrafiche178547Xls fills Intestazione and RigheDati by reference and
            ' reports failure through its return value plus MessaggioErrore.
            If Not LeggiExcelAnagrafiche178547Xls(FileCsv.Value, Intestazione, RigheDati, MessaggioErrore) Then
                MsgBox("Impossibile leggere il file Excel" & vbLf & MessaggioErrore, vbInformation)
                Exit Sub
            End If
            If RigheDati Is Nothing OrElse RigheDati.Count = 0 Then
                MsgBox("File incompatibile o senza righe dati, impossibile importare", vbInformation)
                Exit Sub
            End If

            'verifica autocodifica e lunghezza (vale per clienti e fornitori)
            Dim AutoCodifica As Boolean = (Val(Ge.ReadINIfile(db, "ImpostazioniVarie", "CodificaAutoCliFor", "")) <> 0)
            Dim CodificaLunCod As Integer = CInt(Val(Ge.ReadINIfile(db, "ImpostazioniVarie", "CodificaAutoCliForLunCod", "")))

            'RECORDSET PER VERIFICARE ESISTENZA CAMPI NON MAPPATI
            Dim rs_Esistecampo As New Recordset
            ' "where 1=0" returns no rows, so the recordset is used only for its field list, to
            ' check whether mapped columns exist in the target table.
            Dim TabellaVerifica As String = If(tipoImport = "P", "CodiciRiga", "Anagrafiche")
            rs_Esistecampo.Open(db, "Select * from " & TabellaVerifica & " where 1=0")

            'verifica se è presente la colonna agente (clienti e fornitori)
            Dim ColonnaAgente As Boolean = False
            ' The header match ignores case and surrounding spaces; the flag changes how
            ' MappaIntestazione178547Xls treats columns.
            For j = 0 To Intestazione.Length - 1
                If StrComp(Trim(Intestazione(j)), "Cod Agente", vbTextCompare) = 0 Then
                    ColonnaAgente = True
                    Exit For
                End If
            Next j

            'elenco tabella mappatura intestazione -> valore / codice campo
            Messaggio &= vbCrLf & "=====================INTESTAZIONI XLS=================================================================="
            If tipoImport = "P" Then
                Messaggio &= vbCrLf & "Tipo: " & TipoAnag & "  tabella=CodiciRiga"
            Else
                Messaggio &= vbCrLf & "Tipo: " & TipoAnag & " " & " cfp=" & Cfp & " " & " ContoRiep=" & CodConto
            End If
            ' Blank headers are skipped; the others are logged as rejected by the mapping, mapped
            ' to a named field, missing from the target table, or mapped to the real field name.
            For j = 0 To Intestazione.Length - 1
                Dim NomeColonna As String = Trim(Intestazione(j))
                If NomeColonna <> "" Then
                    Dim valcampo As String = "", nomecampo As String = ""
                    If Not MappaIntestazione178547Xls(NomeColonna, ColonnaAgente, valcampo, nomecampo) Then
                        Messaggio &= vbCrLf & "Colonna '" & NomeColonna & "' IGNORATA" & If(nomecampo <> "", " (" & nomecampo & ")", "")
                    ElseIf nomecampo <> "" Then
                        Messaggio &= vbCrLf & "Colonna '" & NomeColonna & "' mappata sul campo " & valcampo & " (" & nomecampo & ")"
                    ElseIf NomeCampoReale178547Xls(rs_Esistecampo, valcampo) = "" Then
                        Messaggio &= vbCrLf & "Colonna '" & NomeColonna & "' IGNORATA: campo non presente in " & TabellaVerifica
                    Else
                        Messaggio &= vbCrLf & "Colonna '" & NomeColonna & "' -> campo " & NomeCampoReale178547Xls(rs_Esistecampo, valcampo)
                    End If
                End If
            Next j
            ' The field-list recordset is released here; each row import opens its own recordset.
            rs_Esistecampo.Dispose()

            Messaggio &= vbCrLf & "=====================INIZIO IMPORT====================================================================="
            ' RigheDati holds one dictionary per data row, keyed by mapped field name, so later
            ' lookups go through ValCampo178547Xls and not through column positions.
            Messaggio = Messaggio & vbCrLf & "File: " & FileCsv.Value & "  Righe dati: " & RigheDati.Count.ToString
            For k = 0 To RigheDati.Count - 1
                Dim campixiga As Dictionary(Of String, String) = RigheDati(k)
                Dim codice As String = ValCampo178547Xls(campixiga, "COD")
                ' The label shown in the log is the description for products and the first
                ' company-name field for customers and suppliers.
                Dim descrizione As String = If(tipoImport = "P", ValCampo178547Xls(campixiga, "Descrizione"), ValCampo178547Xls(campixiga, "RagSoc1"))

                LabelAvanzamento.Text = "Importazione " & TipoAnag & " ... " & (k + 1).ToString & " / " & RigheDati.Count.ToString
                LabelAvanzamento.Refresh()
                Application.DoEvents()

                ' k+2 is the sheet row number, because the header occupies row 1: the first data
                ' row, k=0, is logged as "Riga 2". The routines get k+1 and add 1 themselves,
                ' giving the same number.
                Messaggio &= vbCrLf & "====================== Riga " & (k + 2).ToString & " Codice " & codice & " " & descrizione & " ==========================="

                If tipoImport = "P" Then
                    ImportaProdottiXls178547(k + 1, campixiga, Messaggio, db)
                Else
                    ImportaAnagraficheXls178547(Cfp, k + 1, campixiga, CodConto, Messaggio, AutoCodifica, CodificaLunCod, db)
                End If
            Next

            Messaggio &= vbCrLf & "=====================FINE LAVORO=================================================================="
            'esportazione errori
            Dim NomeFileErrori2 As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.MyDocuments) & "\" & "LogImportazione " & TipoAnag & ".txt"
            Dim sw2 As New System.IO.StreamWriter(NomeFileErrori2, False)
            sw2.Write(Messaggio)
            sw2.Close()

            MsgBox("Importazione eseguita" & vbLf & "Verificare il file " & NomeFileErrori2 & vbLf & "contenente il report degli errori", vbInformation)
            Ge.Execute(NomeFileErrori2)
        Finally
            LabelAvanzamento.Text = ""
            Application.UseWaitCursor = False
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Deletes every customer or supplier with the given CFP. Used ones are kept unless
    ''' EliminaAncheMovimentati is set. The log text is returned, not written.
    ''' </summary>
    Private Function EliminaAnagrafiche178547XlsNonMovimentati(db As Mdb, Cfp As String, TipoAnag As String, Optional EliminaAncheMovimentati As Boolean = False) As String
        Dim Messaggio As String = ""
        Dim Eliminati As Integer = 0
        Dim NonEliminatiMovimentati As Integer = 0

        ' Only C and F are accepted, so the delete can never run with an empty or unexpected CFP
        ' filter.
        If Cfp <> "C" And Cfp <> "F" Then Return vbCrLf & "*** ERRORE eliminazione: cfp non valido"

        Try
            If EliminaAncheMovimentati Then
                Messaggio = vbCrLf & "=====================ELIMINAZIONE " & UCase(TipoAnag) & " (anche movimentati)=============================================================="
            Else
                Messaggio = vbCrLf & "=====================ELIMINAZIONE " & UCase(TipoAnag) & " (solo non movimentati)=============================================================="
            End If

            'elenco codici anagrafiche del cfp
            Dim ListaCodici As New List(Of String)
            ' The codes are collected and the recordset is closed before any delete, so deleting
            ' rows never happens while that same result set is being read.
            Dim rsLista As New Recordset
            rsLista.Open(db, "Select Cod from Anagrafiche where " & Ge.Cw("CFP", Cfp) & " order by Cod")
            ' Reading stops once the recordset reports NoMatch, which here marks the end of the
            ' rows.
            Do While Not rsLista.NoMatch
                ListaCodici.Add(rsLista.Field("Cod").Value)
                rsLista.MoveNext()
            Loop
            rsLista.Dispose()

            For k = 0 To ListaCodici.Count - 1
                Dim Cod As String = ListaCodici(k)

                LabelAvanzamento.Text = "Eliminazione " & TipoAnag & " ... " & (k + 1).ToString & " / " & ListaCodici.Count.ToString
                LabelAvanzamento.Refresh()
                Application.DoEvents()

                Dim msg As String = ""
                ' FunzioniComuni.IntegritaReferenzialeAnagrafica decides whether the code is
                ' referenced elsewhere; msg is filled but not used here.
                Dim movimentato As Boolean = FunzioniComuni.IntegritaReferenzialeAnagrafica(Cfp, Cod, db, msg, False)

                If Not EliminaAncheMovimentati And movimentato Then
                    Messaggio &= vbCrLf & "codice " & Cod & " non eliminato in quanto già movimentato"
                    NonEliminatiMovimentati += 1
                Else
                    ' The dependent tables are cleared first and the ANAGRAFICHE row last, all
                    ' filtered by both CFP and code.
                    db.Delete("Anagrafiche_R", "cfp", Cfp, "COD", Cod)
                    db.Delete("AnagraficheNote_r", "cfp", Cfp, "COD", Cod)
                    db.Delete("AutoApprFattXml_r", "cfp", Cfp, "COD", Cod)
                    db.Delete("ANAGRAFICHE", "cfp", Cfp, "COD", Cod)
                    If movimentato Then
                        Messaggio &= vbCrLf & "codice " & Cod & " eliminato (era movimentato)"
                    Else
                        Messaggio &= vbCrLf & "codice " & Cod & " eliminato"
                    End If
                    Eliminati += 1
                End If
            Next k

            Dim totali As Integer = ListaCodici.Count
            ' totali always equals eliminati plus non eliminati, since each code goes through
            ' exactly one branch.
            Messaggio &= vbCrLf & "Riepilogo " & TipoAnag & ": eliminati=" & Eliminati.ToString & "  non eliminati (movimentati)=" & NonEliminatiMovimentati.ToString & "  totali esaminati=" & totali.ToString
        Catch ex As Exception
            Messaggio &= vbCrLf & "*** ERRORE eliminazione " & TipoAnag & ": " & ex.Message
            MsgBox("Errore durante l'eliminazione dei " & TipoAnag & vbLf & ex.Message, vbExclamation)
        End Try

        Return Messaggio
    End Function

    ''' <summary>
    ''' Returns True at the first table that references the code, either as a row code, a child
    ''' component in DB_r, or the SPBOLLO/SPRIBA fields. The order of checks only affects how many
    ''' queries run. An empty code returns False without querying.
    ''' </summary>
    Private Function CodiceRigaMovimentato178547Xls(Cod As String, db As Mdb) As Boolean
        'verifica se il codice riga è movimentato
        If Cod = "" Then Return False
        If db.Esiste("fatture_r", "codiceriga", Cod) Then Return True
        If db.Esiste("Listini_r", "codiceriga", Cod) Then Return True
        If db.Esiste("OrdSett_r", "codiceriga", Cod) Then Return True
        If db.Esiste("DB_r", "CodFiglio", Cod) Then Return True
        If db.Esiste("codiciiva", "SPBOLLO", Cod) Then Return True
        If db.Esiste("anagrafiche", "SPRIBA", Cod) Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Works like the customer/supplier deletion but over all of CodiciRiga, using
    ''' CodiceRigaMovimentato178547Xls as the usage test.
    ''' </summary>
    Private Function EliminaProdotti178547XlsNonMovimentati(db As Mdb, Optional EliminaAncheMovimentati As Boolean = False) As String
        Dim Messaggio As String = ""
        Dim Eliminati As Integer = 0
        Dim NonEliminatiMovimentati As Integer = 0

        Try
            If EliminaAncheMovimentati Then
                Messaggio = vbCrLf & "=====================ELIMINAZIONE PRODOTTI (anche movimentati)=============================================================="
            Else
                Messaggio = vbCrLf & "=====================ELIMINAZIONE PRODOTTI (solo non movimentati)=============================================================="
            End If

            Dim ListaCodici As New List(Of String)
            Dim rsLista As New Recordset
            rsLista.Open(db, "Select Cod from CodiciRiga order by Cod")
            Do While Not rsLista.NoMatch
                ListaCodici.Add(rsLista.Field("Cod").Value)
                rsLista.MoveNext()
            Loop
            rsLista.Dispose()

            For k = 0 To ListaCodici.Count - 1
                Dim Cod As String = ListaCodici(k)

                LabelAvanzamento.Text = "Eliminazione prodotti ... " & (k + 1).ToString & " / " & ListaCodici.Count.ToString
                LabelAvanzamento.Refresh()
                Application.DoEvents()

                Dim movimentato As Boolean = CodiceRigaMovimentato178547Xls(Cod, db)

                If Not EliminaAncheMovimentati And movimentato Then
                    Messaggio &= vbCrLf & "codice " & Cod & " non eliminato in quanto già movimentato"
                    NonEliminatiMovimentati += 1
                Else
                    ' Rows in Db_r where the product is the parent are removed together with it.
                    ' Rows where it is the child count as usage instead.
                    db.Delete("Db_r", "CodPadre", Cod)
                    db.Delete("CodiciRiga", "COD", Cod)
                    If movimentato Then
                        Messaggio &= vbCrLf & "codice " & Cod & " eliminato (era movimentato)"
                    Else
                        Messaggio &= vbCrLf & "codice " & Cod & " eliminato"
                    End If
                    Eliminati += 1
                End If
            Next k

            Dim totali As Integer = ListaCodici.Count
            Messaggio &= vbCrLf & "Riepilogo prodotti: eliminati=" & Eliminati.ToString & "  non eliminati (movimentati)=" & NonEliminatiMovimentati.ToString & "  totali esaminati=" & totali.ToString
        Catch ex As Exception
            Messaggio &= vbCrLf & "*** ERRORE eliminazione prodotti: " & ex.Message
            MsgBox("Errore durante l'eliminazione dei prodotti" & vbLf & ex.Message, vbExclamation)
        End Try

        Return Messaggio
    End Function

    ''' <summary>
    ''' Inserts one product row and returns False only when the code is missing, too long, or the
    ''' Update fails. An existing code is reported and still returns True.
    ''' </summary>
    Public Function ImportaProdottiXls178547(Riga As Integer, Campi As Dictionary(Of String, String), ByRef StringaErrori As String, ByVal db As Mdb) As Boolean
        'import prodotti da campi mappati su campi CodiciRiga
        Dim ret As Boolean = True
        Dim rs As New Recordset
        ' The whole table is opened so that Find can test the code and AddNew can insert on the
        ' same recordset.
        rs.Open(db, "Select * from CodiciRiga order by cod")

        Dim codice As String = ValCampo178547Xls(Campi, "COD")
        If codice = "" Then
            StringaErrori &= vbCrLf & "Riga " & (Riga + 1).ToString & " *** Impossibile importare il prodotto: Manca il codice"
            ret = False
        ElseIf Len(codice) > rs.Field("cod").Lun Then
            StringaErrori &= vbCrLf & "Riga " & (Riga + 1).ToString & " *** Impossibile importare il prodotto: Codice " & codice & " troppo lungo"
            ret = False
        Else
            ' The value read through ValCampo178547Xls is stored back under "COD", so the field
            ' loop writes exactly the value that was checked.
            Campi("COD") = codice

            Dim Descrizione As String = ValCampo178547Xls(Campi, "Descrizione")
            Dim CategoriaMag As String = ValCampo178547Xls(Campi, "CategoriaMag")
            Dim Fornitore As String = ValCampo178547Xls(Campi, "Fornitore")

            'verifiche: categoria magazzino, fornitore esistente
            If CategoriaMag <> "" Then
                ' The category is replaced by the code CodFiglioCategoriaMag178547Xls returns.
                ' When nothing is found, the value is only logged and the original text is still
                ' saved.
                Dim ControlloCodice As String = CodFiglioCategoriaMag178547Xls(CategoriaMag, db)
                If ControlloCodice <> "" Then
                    Campi("CATEGORIAMAG") = ControlloCodice
                    CategoriaMag = ControlloCodice
                Else
                    StringaErrori &= vbCrLf & "Riga " & (Riga + 1).ToString & " Codice " & codice & " : CategoriaMag " & CategoriaMag & " non presente in CategorieMag (importato comunque)"
                End If
            End If
            If Fornitore <> "" Then
                ' A missing supplier is only a warning; the product is inserted regardless.
                If Not db.Esiste("anagrafiche", "cfp", "F", "cod", Fornitore) Then StringaErrori &= vbCrLf & "Riga " & (Riga + 1).ToString & " Codice " & codice & " : Fornitore " & Fornitore & " non presente in anagrafiche (importato comunque)"
            End If

            ' Find followed by NoMatch decides between inserting a new row and reporting an
            ' existing one.
            rs.Find("Cod", codice)
            If rs.NoMatch Then
                rs.AddNew()
                Dim erroriImportazione As Integer = 0
                For Each valcampo As String In Campi.Keys
                    ' Dictionary keys that have no matching real field in CodiciRiga are skipped
                    ' silently.
                    Dim nomecampo As String = NomeCampoReale178547Xls(rs, valcampo)
                    If nomecampo <> "" Then
                        ' ID is never written from the sheet, so the key value is left to the
                        ' record being added.
                        If nomecampo.ToUpper <> "ID" Then
                            ' SettaCampoXls178547 returns a count of field problems, which only
                            ' changes the suffix of the success line.
                            erroriImportazione += SettaCampoXls178547(nomecampo, Campi(valcampo), rs, Riga, StringaErrori)
                        End If
                    End If
                Next

                'imposto tipologia: prodotto, fornitore
                Try
                    rs.Field("CfpFatture").Value = "P"
                    rs.Field("CfpFornitore").Value = "F"
                    rs.Field("AcqCfpFatture").Value = "P"
                Catch
                End Try

                Try
                    ' When Update throws, the row is not added, the error is logged and False is
                    ' returned.
                    rs.Update()
                    Dim erroriImpSuff As String = ""
                    If erroriImportazione <> 0 Then erroriImpSuff = " (con segnalazioni sui campi)"
                    StringaErrori &= vbCrLf & "Riga " & (Riga + 1).ToString & " Importato nuovo prodotto " & codice & " " & Descrizione & erroriImpSuff
                Catch ex As Exception
                    StringaErrori &= vbCrLf & "Riga " & (Riga + 1).ToString & " NON importato (errore Update) " & codice & " " & ex.Message
                    ret = False
                End Try
            Else
                StringaErrori &= vbCrLf & "Riga " & (Riga + 1).ToString & " codice prodotto " & codice & " gia esistente"
            End If
        End If

        ' There is no early return, so the recordset is disposed on every path.
        rs.Dispose()

        Return ret
    End Function

End Class
