' Event handlers for the RegFatture form cover three areas: an import panel, a client import from
' delimited text rows into the Anagrafiche table, and a panel that reads bill-of-materials rows.
' The import panel switches between a CSV file and a folder of electronic-invoice XML files
' depending on the chosen import code, and keeps choices through Ge.WriteINIfile. xImportaCliente
' checks one already split row, finds or creates the client record, then hands each column to
' xSettaCampo. xSettaCampo validates the value, writes it into the open Recordset and strips
' quotes in the caller's array. All of them use the form-level db connection and the form's
' controls.
Imports BrariZa
Imports System.Runtime.InteropServices
Imports MdbSQL
Imports System.Drawing.Printing
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates


Partial Public Class RegFatture
    Inherits System.Windows.Forms.Form

    Private Sub pChiudiImportazioneFattureX_Click(sender As Object, e As EventArgs) Handles pChiudiImportazioneFattureX.Click
        ' Tables are closed before the form returns to the initial view with argument 1. The same
        ' pair of calls is used by pChiudiEltero_Click.
        ChiudeTabelle()
        VideataIniziale(1)
    End Sub

    Private Sub SfogliaFileCsv_Click(sender As Object, e As EventArgs) Handles SfogliaFileCsv.Click
        Dim MyFile As String
        ' The current value is the starting point of the dialog. An empty result is treated as a
        ' cancel, so the previous path is kept.
        MyFile = Ge.SfogliaFile("", FileCsv.Value, "csv", True, "")
        If MyFile <> "" Then FileCsv.Value = MyFile
    End Sub

    Private Sub SfogliaCartellaXml_Click(sender As Object, e As EventArgs) Handles SfogliaCartellaXml.Click
        Dim MyFolder As String
        MyFolder = Ge.SfogliaCartelle(CartellaXml.Value, "selezionare cartella contenente files xml fatture elettroniche")
        If MyFolder <> "" Then CartellaXml.Value = MyFolder
    End Sub

    Private Sub ApriCartellaXml_Click(sender As Object, e As EventArgs) Handles ApriCartellaXml.Click
        ' Explorer is launched only when a folder has been chosen.
        If CartellaXml.Value <> "" Then
            System.Diagnostics.Process.Start("Explorer.exe", CartellaXml.Value)
        End If
    End Sub

    Private Sub SpostoInImportati_zLeave(Valore As Object, ValorePrec As Object) Handles SpostoInImportati.zLeave
        ' Val turns a non-numeric value into 0, so the setting is always saved as a number.
        Ge.WriteINIfile(db, Me.Name, "SpostoInImportati", Val(SpostoInImportati.Value))
    End Sub

    Private Sub CodImportazione_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles CodImportazione.Trovato
        ' The chosen import code is saved so it can be restored, and the enabled inputs are then
        ' re-evaluated.
        Ge.WriteINIfile(db, Me.Name, "CodImportazioneImportXmSuRegFatture", CodImportazione.Value.ToString)
        x()
    End Sub

    Private Sub CodImportazione_zInBianco() Handles CodImportazione.zInBianco
        ' A blank code is not "FMService", so clearing the field falls back to CSV mode.
        x()
    End Sub

    Private Sub x()
        ' Only the "FMService" code uses the XML folder and the move-to-imported option. Every
        ' other code, including blank, uses the CSV file inputs.
        If CodImportazione.Value <> "FMService" Then
            FileCsv.Enabled = True
            SfogliaFileCsv.Enabled = True
            CartellaXml.Enabled = False
            SfogliaCartellaXml.Enabled = False
            SpostoInImportati.Enabled = False
        Else
            FileCsv.Enabled = False
            SfogliaFileCsv.Enabled = False
            CartellaXml.Enabled = True
            SfogliaCartellaXml.Enabled = True
            SpostoInImportati.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Each element wrapped in double quotes loses its first and last character. The change is made
    ''' in place, so the caller's array is updated.
    ''' </summary>
    Private Sub ToglieVirgolettePrimaedopo(ByVal StringaCampi() As String)
        Dim I As Integer

        For I = 0 To StringaCampi.Length - 1
            If StringaCampi(I) <> "" Then
                If (StringaCampi(I).First = Chr(34)) And (StringaCampi(I).Last = Chr(34)) Then
                    StringaCampi(I) = StringaCampi(I).Substring(1, StringaCampi(I).Length - 2)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' The row must have at least five elements (indexes 0–4), because columns 1–4 are read
    ''' directly. Returns False only for a missing or invalid code or when the user declines a
    ''' duplicate. Field errors reported by xSettaCampo skip the save but still return True.
    ''' </summary>
    Private Function xImportaCliente(ByVal Riga As Integer, ByVal StringaCampi() As String, ByVal ContoRiepCli As String, ByRef StringaErrori As String, ByVal db As Mdb) As Boolean
        Dim Ret As Boolean
        Dim Rs As New Recordset
        Dim CodClifor As String
        Dim PIva As String
        Dim CodFisc As String
        Dim ClienteNuovo As Boolean
        Dim CfCod As String = ""
        Dim CodFiscOPiva As String
        Dim Err As Integer

        Ret = True
        ' The whole Anagrafiche table is opened so that Find can locate the client by type and
        ' code.
        Rs.Open(db, "Select * from Anagrafiche order by cfp,cod", False, "", Nothing, False, False, Nothing, 30)

        'recupero valori da importare
        CodClifor = StringaCampi(1)
        PIva = StringaCampi(2)
        CodFiscOPiva = StringaCampi(3)
        CodFisc = StringaCampi(4)

        ' An empty column 2 together with a VAT number in column 3 is treated as Italian, but only
        ' locally. Column 2 is still stored as it stands in idpaese.
        If PIva = "" And CodFiscOPiva <> "" Then
            PIva = "IT"
        End If

        If CodClifor = "" Then
            StringaErrori &= vbCrLf & "Riga " & (Riga + 1).ToString & " *** Impossibile importare cliente: Manca il codice"
            Ret = False
            GoTo Fine
        End If

        ' Codes longer than 10 characters are rejected before any lookup.
        If Len(CodClifor) > 10 Then
            StringaErrori &= vbCrLf & "Riga " & (Riga + 1).ToString & " *** Impossibile importare cliente: Codice " & CodClifor & " troppo lungo"
            Ret = False
            GoTo Fine
        End If


        Dim CodificaAutoCliFor As Boolean
        Dim CodificaAutoCliForLunCod As Integer

        ' Both settings come from the ImpostazioniVarie section. A missing value gives Val("") =
        ' 0, which means automatic coding is off.
        CodificaAutoCliFor = CBool(Val(Ge.ReadINIfile(db, "ImpostazioniVarie", "CodificaAutoCliFor", "")))
        'proseguo solo se attiva la codifica automatica clienti e fornitori
        CodificaAutoCliForLunCod = Val(Ge.ReadINIfile(db, "ImpostazioniVarie", "CodificaAutoCliForLunCod", ""))
        If CodificaAutoCliFor = True Then
            'controllo che il cod non possa essersi convertito in uno interpretato come data
            If (-1 * IsNumeric(CodClifor) = 0) Or InStr(CodClifor, ".") Or (-1 * (Len(CodClifor) > 4)) Then
                StringaErrori &= vbCrLf & "Riga " & (Riga + 1).ToString & " *** Impossibile importare cliente: Il codice " & CodClifor & " non è compatibile"
                Ret = False
                GoTo Fine
            End If
            ' A valid code shorter than 4 characters is reformatted by Ge.RiempieDiZeriSx to width
            ' 4. The result is written back to column 1 so that the lookup and the stored cod
            ' field both use it.
            If IsNumeric(CodClifor) And Len(CodClifor) < 4 Then
                CodClifor = Ge.RiempieDiZeriSx(Val(CodClifor), 4)
                StringaCampi(1) = CodClifor
            End If
        End If

        ' The VAT number is checked only for Italian clients. Failures here and on the fiscal code
        ' below are only logged and do not stop the import.
        If PIva = "IT" Then
            If CodFiscOPiva <> "" And Ge.CheckPartitaIva(CodFiscOPiva, 0, "PARTITA IVA", True) = False Then
                StringaErrori &= vbCrLf & "Riga " & (Riga + 1).ToString & " cliente " & CodClifor & " : p.iva " & CodFiscOPiva & " Errata"
            End If
        End If

        If CodFisc <> "" And Ge.CheckPivaOppureCodFisc(CodFisc, 0, "PARTITA IVA o CODICE FISCALE", True) = False Then
            StringaErrori &= vbCrLf & "Riga " & (Riga + 1).ToString & " cliente " & CodClifor & " c.f. " & CodFisc & " Errato"
        End If


        ' Looks up by CSV column 1, which holds CodClifor as padded above when padding applies.
        Rs.Find(New Object() {"Cfp", "C", "Cod", StringaCampi(1)})
        ' NoMatch decides between inserting a new client and editing the existing one with the
        ' same code.
        If Rs.NoMatch = True Then
            Rs.AddNew()
            ClienteNuovo = True
        Else
            Rs.Edit()
            ClienteNuovo = False
        End If
        ' Duplicate VAT and fiscal-code checks apply only to new clients. Updates of an existing
        ' code skip them.
        If ClienteNuovo = True And CodFiscOPiva <> "" Then
            If db.Esiste("anagrafiche", "cfp", "C", "piva", CodFiscOPiva) Then
                CfCod = db.RicTabN("anagrafiche", "cod", "cfp", "C", "piva", CodFiscOPiva)
                StringaErrori &= vbCrLf & "Riga " & (Riga + 1).ToString & " la partita iva " & CodFiscOPiva & " è già presente sul cliente " & CfCod
                ' DefaultButton2 makes "No" the default. Any answer other than Yes aborts the row
                ' and returns False.
                If MsgBox(" la partita iva " & CodFiscOPiva & " è già presente sul cliente " & CfCod & vbLf & "proseguo ugualmente", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then
                    StringaErrori &= vbCrLf & "                            si è scelto di non proseguire "
                    Ret = False
                    GoTo Fine
                End If
            End If
        End If
        If ClienteNuovo = True And CodFisc <> "" Then
            If db.Esiste("anagrafiche", "cfp", "C", "codfisc", CodFisc) Then
                CfCod = db.RicTabN("anagrafiche", "cod", "cfp", "C", "codfisc", CodFisc)
                StringaErrori &= vbCrLf & "Riga " & (Riga + 1).ToString & " il codice fiscale " & CodFisc & " è già presente sul cliente " & CfCod
                If MsgBox(" il codice fiscale " & CodFisc & " è già presente sul cliente " & CfCod & vbLf & "proseguo ugualmente", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then
                    StringaErrori &= vbCrLf & "                            si è scelto di non proseguire "
                    Ret = False
                    GoTo Fine
                End If
            End If
        End If

        ' The record type is set before the fields are filled, so a new record is always a client.
        Rs("cfp").Value = "C"
        ' Each call returns 0 or 1, so Err counts the columns that failed validation. Columns
        ' beyond the end of the row leave their field untouched.
        Err = Err + xSettaCampo(1, "cod", Rs, StringaCampi, Riga, StringaErrori)
        Err = Err + xSettaCampo(2, "idpaese", Rs, StringaCampi, Riga, StringaErrori)
        Err = Err + xSettaCampo(3, "Piva", Rs, StringaCampi, Riga, StringaErrori)
        Err = Err + xSettaCampo(4, "codfisc", Rs, StringaCampi, Riga, StringaErrori)
        Err = Err + xSettaCampo(5, "ragsoc1", Rs, StringaCampi, Riga, StringaErrori)
        Err = Err + xSettaCampo(6, "ragsoc2", Rs, StringaCampi, Riga, StringaErrori)
        Err = Err + xSettaCampo(7, "indirizzo", Rs, StringaCampi, Riga, StringaErrori)
        Err = Err + xSettaCampo(8, "cap", Rs, StringaCampi, Riga, StringaErrori)
        Err = Err + xSettaCampo(9, "localita", Rs, StringaCampi, Riga, StringaErrori)
        Err = Err + xSettaCampo(10, "prov", Rs, StringaCampi, Riga, StringaErrori)
        Err = Err + xSettaCampo(11, "nazione", Rs, StringaCampi, Riga, StringaErrori)
        Err = Err + xSettaCampo(12, "PA", Rs, StringaCampi, Riga, StringaErrori)
        Err = Err + xSettaCampo(13, "CodDestFatXml", Rs, StringaCampi, Riga, StringaErrori)
        Err = Err + xSettaCampo(14, "PecFatXml", Rs, StringaCampi, Riga, StringaErrori)

        ' The summary account is overwritten on every import, including updates of existing
        ' clients.
        Rs("Conto").Value = ContoRiepCli

        ' If any column failed, Update is not called and the pending add or edit is dropped. The
        ' row's messages explain why.
        If Err = 0 Then
            Rs.Update()
            If ClienteNuovo = True Then
                ' The message reads StringaCampi after xSettaCampo has stripped the quotes, so it
                ' shows the values as stored.
                StringaErrori &= vbCrLf & "Riga " & (Riga + 1).ToString & " Importato nuovo cliente " & StringaCampi(1) & " p.iva/cf " & StringaCampi(2) & " " & StringaCampi(3) & "/" & StringaCampi(4)
            Else
                StringaErrori &= vbCrLf & "Riga " & (Riga + 1).ToString & " AGGIORNATI DATI ANAGRAFICI CLIENTE " & StringaCampi(1) & " p.iva/cf " & StringaCampi(2) & " " & StringaCampi(3) & "/" & StringaCampi(4)
            End If
        End If

' Every early exit jumps here, so the Recordset is disposed on all paths.
Fine:
        Rs.Dispose()

        Return Ret
    End Function

    ''' <summary>
    ''' Returns 1 when the column fails a type or length check, else 0. An exception raised while
    ''' assigning the value is logged but still returns 0.
    ''' </summary>
    Private Function xSettaCampo(ByVal Colonna As Integer, ByVal NomeCampo As String, ByVal Rs As Recordset, ByVal StringaCampi() As String, ByVal riga As Integer, ByRef StringaErrori As String) As Integer
        Dim Ret As Integer

        Ret = 0
        ' A column index past the end of the row is silently skipped.
        If Colonna <= StringaCampi.Length - 1 Then
            Select Case Rs(NomeCampo).tipo
                Case GetType(String)
                    ' Surrounding quotes are removed in the caller's array before the length
                    ' check, so the quotes do not count toward the field length.
                    If StringaCampi(Colonna) <> "" Then
                        If (StringaCampi(Colonna).First = Chr(34)) And (StringaCampi(Colonna).Last = Chr(34)) Then
                            StringaCampi(Colonna) = StringaCampi(Colonna).Substring(1, StringaCampi(Colonna).Length - 2)
                        End If
                    End If
                    If StringaCampi(Colonna).Length > Rs(NomeCampo).Lun Then
                        StringaErrori &= vbCrLf & "Riga " & (riga + 1).ToString & " col. " & Colonna.ToString & " " & NomeCampo & " " & StringaCampi(Colonna) & " più lungo di  " & Rs(NomeCampo).Lun.ToString
                        Ret = 1
                    End If
                Case GetType(Decimal)
                    ' An empty numeric or boolean column becomes "0" before the IsNumeric check.
                    ' For example, "" passes and "abc" fails.
                    If StringaCampi(Colonna) = "" Then StringaCampi(Colonna) = "0"
                    If IsNumeric(StringaCampi(Colonna)) = False Then
                        StringaErrori &= vbCrLf & "Riga " & (riga + 1).ToString & " col. " & Colonna.ToString & " " & NomeCampo & " " & StringaCampi(Colonna) & " valore non numerico"
                        Ret = 1
                    End If
                Case GetType(Boolean)
                    If StringaCampi(Colonna) = "" Then StringaCampi(Colonna) = "0"
                    If IsNumeric(StringaCampi(Colonna)) = False Then
                        StringaErrori &= vbCrLf & "Riga " & (riga + 1).ToString & " col. " & Colonna.ToString & " " & NomeCampo & " " & StringaCampi(Colonna) & " valore non numerico"
                        Ret = 1
                    End If
                Case Else
                    If StringaCampi(Colonna).Length > Rs(NomeCampo).Lun Then
                        StringaErrori &= vbCrLf & "Riga " & (riga + 1).ToString & " col. " & Colonna.ToString & " " & NomeCampo & " " & StringaCampi(Colonna) & " più lungo di  " & Rs(NomeCampo).Lun.ToString
                        Ret = 1
                    End If
            End Select

            Try
                ' Non-boolean values are cut to the field length and trimmed. A 12-character value
                ' in a 10-character field keeps its first 10 characters even though it was already
                ' reported as too long.
                If Rs(NomeCampo).tipo <> GetType(Boolean) Then
                    If StringaCampi(Colonna).Length > Rs(NomeCampo).Lun Then
                        Rs(NomeCampo).Value = StringaCampi(Colonna).Substring(0, Rs(NomeCampo).Lun).Trim
                    Else
                        Rs(NomeCampo).Value = StringaCampi(Colonna).Trim
                    End If
                Else
                    ' Only the exact text "1" gives True. "0", "2" or "1.0" all store False.
                    If StringaCampi(Colonna) <> "1" Then
                        Rs(NomeCampo).Value = False
                    Else
                        Rs(NomeCampo).Value = True
                    End If
                End If
            Catch ex As Exception
                ' Assignment errors, such as a type conversion failure, are appended with the
                ' exception text.
                StringaErrori &= vbCrLf & "Riga " & (riga + 1).ToString & " col. " & Colonna.ToString & " " & NomeCampo & " " & StringaCampi(Colonna) & ex.Message
            End Try
        End If

        Return Ret
    End Function


    Private Sub LabelMultiLineInfoFatXml_McClick() Handles LabelMultiLineInfoFatXml.McClick
        GeneralCls.GeneralCls.VisitaUrl("https://www.gestionale.example/Prezzi")
    End Sub

    ''' <summary>
    ''' Closes both the Eltero and Servipack panels the same way as the import panel.
    ''' </summary>
    Private Sub pChiudiEltero_Click(sender As Object, e As EventArgs) Handles pChiudiEltero.Click, pChiudiServipack.Click
        ChiudeTabelle()
        VideataIniziale(1)
    End Sub

    ''' <summary>
    ''' Shared by the Eltero and Servipack confirm buttons. It reads the bill-of-materials rows of
    ''' the code in CodiceConDB, joined to their item data.
    ''' </summary>
    Private Sub pConfermaEltero_Click(sender As Object, e As EventArgs) Handles pConfermaEltero.Click, pConfermaServipack.Click
        Dim StrCmd, CurrFornitore, DataMovimento As String
        Dim PosMean, FaseMean As Integer
        Dim CodDb, CodFiglio, Descrizione, UM, QtaDb, Fornitore As Object
        Dim PrezzoAcq, ScontoAcq1, ScontoAcq2, ScontoAcq3 As Object
        Dim QtaRicalcolata, UltTempoLav As Decimal

        CurrFornitore = ""
        StrCmd = "Select DB_r.CodPadre, DB_r.CodFiglio, CodiciRiga.Descrizione, DB_r.QuantitaDb , DB_r.NoteDb, DB_r.Posi, "
        StrCmd &= " CodiciRiga.um, CodiciRiga.Fornitore, CodiciRiga.AcqPrezzo, CodiciRiga.Acqsc1, CodiciRiga.Acqsc2, CodiciRiga.Acqsc3 "
        ' The LEFT OUTER JOIN keeps child rows that have no CodiciRiga record. Their description,
        ' unit, supplier and prices come back as nulls.
        StrCmd &= " From DB_r LEFT OUTER Join "
        StrCmd &= " CodiciRiga ON DB_r.CodFiglio = CodiciRiga.Cod "
        ' The parent-code condition is built by Ge.Cw from the value entered on the form.
        StrCmd &= " where " & Ge.Cw("CodPadre", "=", CodiceConDB.Value)
        ' Ordering by supplier groups rows of the same supplier together.
        StrCmd &= " ORDER BY CodiciRiga.Fornitore, DB_r.CodFiglio"
        Dim Rs As New Recordset
        Rs.Open(db, StrCmd, False, "", Nothing, False, True, Nothing, 30)

        If Rs.NoMatch = False Then
            Do While Not Rs.NoMatch
                If Rs("Fornitore").Value <> CurrFornitore Then
                    If CurrFornitore <> "" Then
                        CurrFornitore = Rs("Fornitore").Value
                    End If
                End If
                ' The quantity per unit is multiplied by the quantity entered. For example,
                ' QuantitaDB 2.5 with QuantitaX 4 gives 10.
                QtaRicalcolata = Rs("QuantitaDB").Value * QuantitaX.Value
                CodFiglio = Rs("CodFiglio").Value
                Descrizione = Rs("descrizione").Value
                UM = Rs("um").Value
                QtaDb = Rs("QuantitaDB").Value
                Fornitore = Rs("Fornitore").Value
                PrezzoAcq = Rs("acqprezzo").Value
                ScontoAcq1 = Rs("acqsc1").Value
                ' NoMatch becomes True once MoveNext passes the last row, which ends the loop.
                Rs.MoveNext()
            Loop

        End If
        Rs.Dispose()
        If CurrFornitore <> "" Then
            CurrFornitore = Rs("Fornitore").Value
        End If

    End Sub

    Private Sub InserisciDataOraCreaDdt_Click(sender As Object, e As EventArgs) Handles InserisciDataOraCreaDdt.Click
        ' The timestamp is formatted with the current culture's date and time pattern.
        DataOraInizioCreaDdt.Value = Now.ToString
    End Sub

    Private Sub CfpCreaDdt_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles CfpCreaDdt.Trovato
        ' The selected code and the account control are passed to FunzioniComuni.CFPTrovato, the
        ' same handling used by the other client/supplier lookups.
        FunzioniComuni.CFPTrovato(CfpCreaDdt.Value, ContoCreaDdt, True)
    End Sub

End Class
