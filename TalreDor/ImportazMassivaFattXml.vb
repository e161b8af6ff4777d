' Sets up a form for bulk import of XML e-invoices: on load it restores the saved import code,
' source folder, payment code and options, and picks the folder by the current VAT register type.
' pOK_Click checks those inputs in order and offers to delete metadata-only files found in the
' folder. It closes the form itself only when VerificaSeCartellaFattElettDiversa returns False.
' The ChiusoDaCodice flag carries that outcome to FormClosing, which saves the folder only in that
' case. On any other close it blanks the folder.
Imports System.IO
Imports MdbSQL
Imports Extensions
Imports System.Xml
Public Class ImportazMassivaFattXml
    Private EN As New Mengine
    Private db As New Mdb
    Private Ge As New GeneralCls.GeneralCls
    Private Shared mylogger As Logger = Utility.LOGGERINIT.myLogger
    ''' <summary>
    ''' Set to True only in pOK_Click just before Me.Close(); FormClosing reads it to tell a
    ''' confirmed close from any other close.
    ''' </summary>
    Private ChiusoDaCodice

    Private Sub ImportazMassivaFattXml_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = Start.Height / 3
        Me.Left = Start.Width / 3
        db.Open(EN, FunzioniComuni.DbDitta.StrConn, Start, Me)
        Ge.SettaDbSuTuttiGliRt(Me, db)
        ' Val of a missing or empty setting gives 0, so the option starts unchecked unless a
        ' non-zero value was saved.
        OptDefinitiva.Checked = Not Val(Ge.ReadINIfile(db, "ImportFattXml", "ImportMassivaDefinitiva")) = 0
        Dim NumUte = Ge.ReadINIfile(db, "DatiDitta", "UtenteFunzioniPersonalizzate")
        CodImportazione.zRecordSource = "Select * from FunzioniPersonalizzate where tipo='ImportFatXml' and 1=0"
        If NumUte <> "3962" Then
            CodImportazione.zRecordSource = "Select * from FunzioniPersonalizzate where " & Ge.Cw("tipo", "=", "ImportFatXml") & " and " & Ge.Cw("utente", "=", NumUte)
        Else
            CodImportazione.zRecordSource = "Select * from FunzioniPersonalizzate where " & Ge.Cw("tipo", "=", "ImportFatXml")
        End If

        ' Restores the last code saved by CodImportazione_Trovato, then clears it if the query
        ' shows it is not among the codes the current filter allows.
        CodImportazione.Value = Ge.ReadINIfile(db, Me.Name, "CodImportazione")
        Dim rs As New Recordset
        rs.Open(db, CodImportazione.zRecordSource & " AND " & Ge.Cw("COD", CodImportazione.Value))
        If rs.NoMatch Then CodImportazione.Value = ""

        ' Only register types "03" and "01" get a folder; for those, an empty saved value falls
        ' back to the default folder for the current company's directory.
        Select Case RegistrazioniIva.TipoRiva
            Case "03"
                Cartella.Value = Ge.ReadINIfile(db, Me.Name, "CartellaFattureRicevute")
                If Cartella.Value = "" Then Cartella.Value = Ge.CartFattElettrPassive(DbDitta.DirDittaCorrente)
            Case "01"
                Cartella.Value = Ge.ReadINIfile(db, Me.Name, "CartellaFattureEmesse")
                If Cartella.Value = "" Then Cartella.Value = Ge.CartFattElettrAttive(DbDitta.DirDittaCorrente)
        End Select
        Pagamento.Value = Ge.ReadINIfile(db, Me.Name, "Pagamento")

        NprotUgualeNdoc.Value = Val(Ge.ReadINIfile(db, Me.Name, "NprotUgualeNdoc"))
        QuantiXmlFileNellaCartella()
        ' Dt010180 acts as the "no date entered" value; pOK_Click and
        ' OptDataRegUgualeDataFat_CheckedChanged compare against it.
        DataRegMassiva.Value = Ge.Dt010180

    End Sub

    Private Sub ImportazMassivaFattXml_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' A close not started by pOK_Click blanks the folder and its label and writes nothing; a
        ' confirmed close refreshes the label and saves the folder under the key for the register
        ' type.
        If Not ChiusoDaCodice Then
            Cartella.Value = ""
            QuantiXmlFileNellaCartella()
        Else
            QuantiXmlFileNellaCartella()
            Select Case RegistrazioniIva.TipoRiva
                Case "03"
                    Ge.WriteINIfile(db, Me.Name, "CartellaFattureRicevute", Cartella.Value)
                Case "01"
                    Ge.WriteINIfile(db, Me.Name, "CartellaFattureEmesse", Cartella.Value)
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Checks run in a fixed order and each failure stops with a message: import code, folder
    ''' value, folder existence, XML present, payment code, register type, registration date.
    ''' </summary>
    Private Sub pOK_Click(sender As Object, e As EventArgs) Handles pOK.Click
        If Not db.Esiste("FunzioniPersonalizzate", "Cod", CodImportazione.Value) Then
            MsgBox("Selezionare un codice importazione", vbInformation)
            Exit Sub
        End If
        If Cartella.Value = "" Then
            MsgBox("Selezionare una cartella", vbInformation)
            Exit Sub
        End If
        If Not Ge.EsisteCartella(Cartella.Value) Then
            MsgBox("La cartella " & Cartella.Value & " non esiste", vbInformation)
            Exit Sub
        End If
        Dim directory As System.IO.DirectoryInfo
        directory = New System.IO.DirectoryInfo(Cartella.Value)
        Dim myfile() As IO.FileInfo

        ' The "*.xml*" pattern matches any extension beginning with xml, not only plain .xml.
        myfile = directory.GetFiles("*.xml*")
        If myfile.Length = 0 Then
            MsgBox("Nella cartella " & Cartella.Value & " non esistono files .xml", vbInformation)
            Exit Sub
        End If

        ' This first pass only finds whether at least one metadata file exists, so the user is
        ' asked once; the second loop tests every file again and deletes the matches.
        Dim IndiceFilePartaDaEliminare = -1
        For ind = 0 To myfile.Length - 1
            Dim NomeFile = Cartella.Value & "\" & myfile(ind).ToString
            If VerificaSeFileMetadati(NomeFile) Then
                IndiceFilePartaDaEliminare = ind
                Exit For
            End If
        Next
        If IndiceFilePartaDaEliminare >= 0 Then
            If MsgBox("Nella cartella " & Cartella.Value & " ci sono files contenenti metadati che nell'importazione non vengono considerati: " & vbCrLf & vbCrLf & "Si voglio eliminare?", vbYesNo + vbQuestion + vbCritical) = vbYes Then
                For ind = 0 To myfile.Length - 1
                    Dim NomeFile = Cartella.Value & "\" & myfile(ind).ToString
                    If VerificaSeFileMetadati(NomeFile) Then
                        File.Delete(NomeFile)
                    End If
                Next
            End If
        End If


        ' Metadata files are deleted before this and the checks below, so the deletion stands even
        ' if a later check stops the import.
        If Not db.Esiste("Pagamento", "Cod", Pagamento.Value) Then
            MsgBox("Inserire un codice pagamento", vbInformation)
            Exit Sub
        End If
        ' For these three import codes the register must be type "01". Answering No closes the
        ' form without setting ChiusoDaCodice, so the folder is cleared, not saved.
        If (CodImportazione.Value = "AVV01" Or CodImportazione.Value = "BASEL" Or CodImportazione.Value = "MEDIA") Then
            If RegistrazioniIva.TipoRiva <> "01" Then
                If MsgBox("Bisogna selezionare un registro iva di tipo 01=vendite" & vbCrLf & "proseguo", vbCritical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) <> vbYes Then
                    Me.Close()
                    Exit Sub
                End If
            End If
        End If
        ' A fixed registration date is required only for register type "03" with the fixed-date
        ' option selected; the field still holding Dt010180 counts as empty.
        If RegistrazioniIva.TipoRiva = "03" And OptDataRegFissa.Checked And DataRegMassiva.Value = Ge.Dt010180 Then
            MsgBox("inserire data registrazione", vbInformation)
            Exit Sub
        End If

        ' verifica se cartella delle fatt. elett diversa da quella normalmente utilizzata de talredor
        If Not VerificaSeCartellaFattElettDiversa(Cartella.Value, "", RegistrazioniIva.TipoRiva) Then
            ' The flag must be set before Close so FormClosing saves the folder instead of
            ' clearing it.
            ChiusoDaCodice = True
            Me.Close()
        End If
    End Sub
    Private Sub CodImportazione_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles CodImportazione.Trovato
        Ge.WriteINIfile(db, Me.Name, "CodImportazione", CodImportazione.Value.ToString)
    End Sub
    Private Sub Sfoglia_Click(sender As Object, e As EventArgs) Handles Sfoglia.Click
        Cartella.Value = Ge.SfogliaCartelle(Cartella.Value)
        QuantiXmlFileNellaCartella()
    End Sub
    Private Sub Cartella_zLeave(Valore As Object, ValorePrec As Object) Handles Cartella.zLeave
        QuantiXmlFileNellaCartella()
    End Sub
    Private Sub Pagamento_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles Pagamento.Trovato
        Ge.WriteINIfile(db, Me.Name, "Pagamento", Pagamento.Value.ToString)
    End Sub
    ''' <summary>
    ''' Refreshes the file-count label for the current folder. Any exception from listing the
    ''' folder, such as a missing path, shows "does not exist" instead of a count.
    ''' </summary>
    Private Sub QuantiXmlFileNellaCartella()
        If Cartella.Value = "" Then
            Label1.Text = ""
            Exit Sub
        End If

        Try
            Dim directory = New System.IO.DirectoryInfo(Cartella.Value)
            Dim myfile() = directory.GetFiles("*.xml*")

            Label1.Text = "Nella cartella sono presenti n. " & myfile.Length.ToString & " files xml"

        Catch ex As Exception
            Label1.Text = "La cartella non esiste"
        End Try
    End Sub
    Private Sub NprotUgualeNdoc_zLeave(Valore As Object, ValorePrec As Object) Handles NprotUgualeNdoc.zLeave
        ' Val turns a blank or non-numeric entry into 0 before it is saved, matching how Load
        ' reads it back.
        Ge.WriteINIfile(db, Me.Name, "NprotUgualeNdoc", Val(NprotUgualeNdoc.Value))
    End Sub
    Private Sub Label4_Click(sender As Object, e As EventArgs) Handles Label4.Click
        If Cartella.Value = "" Then
            MsgBox("Selezionare una cartella")
            Exit Sub
        End If
        ' Browsing needs a folder; without one the user gets a message and nothing opens.
        Ge.SfogliaFile(Cartella.Value, "", "*", True)
    End Sub

    Private Sub OptDataRegUgualeDataFat_CheckedChanged(sender As Object, e As EventArgs) Handles OptDataRegUgualeDataFat.CheckedChanged
        ' Choosing "registration date = invoice date" resets the fixed date to the no-date value.
        If OptDataRegUgualeDataFat.Checked Then DataRegMassiva.Value = Ge.Dt010180
    End Sub

    ''' <summary>
    ''' Returns True only when the first element of the file is metadatiFattura and a metadato
    ''' element follows it. Names are compared by local name, ignoring case. For example,
    ''' metadatiFattura followed by metadato gives True, while a file whose first element is
    ''' anything else gives False. Empty paths, unreadable files and malformed XML all give False,
    ''' so such files are never offered for deletion.
    ''' </summary>
    Public Function VerificaSeFileMetadati(percorsoFileXml As String) As Boolean
        Try
            If String.IsNullOrWhiteSpace(percorsoFileXml) Then Return False

            Dim settings As New XmlReaderSettings() With {
            .DtdProcessing = DtdProcessing.Prohibit,  ' evita entity/dtd injection
            .IgnoreComments = True,
            .IgnoreWhitespace = True
        }

            Dim inMetadati As Boolean = False
            ' Comments and whitespace are skipped by the settings, so the first node of type
            ' Element is the root element; the loop returns as soon as the outcome is known and
            ' does not read the rest of the file.
            Using reader As XmlReader = XmlReader.Create(percorsoFileXml, settings)
                While reader.Read()
                    If reader.NodeType = XmlNodeType.Element Then
                        Dim nome As String = reader.LocalName.Trim()

                        If Not inMetadati Then
                            ' La prima riga rilevante deve essere <metadatiFattura>
                            If String.Equals(nome, "metadatiFattura", StringComparison.OrdinalIgnoreCase) Then
                                inMetadati = True
                                Continue While
                            Else
                                ' La prima riga non è <metadatiFattura>
                                Return False
                            End If
                        Else
                            ' Dentro il file metadati
                            If String.Equals(nome, "metadato", StringComparison.OrdinalIgnoreCase) Then
                                Return True
                            End If
                        End If
                    End If
                End While
            End Using

            ' Se abbiamo letto tutto e non abbiamo trovato <metadato>, non lo consideriamo file metadati
            Return False

        Catch
            ' In caso di errore (file vuoto, xml non leggibile, ecc.) la prudenza dice "non metadati"
            Return False
        End Try
    End Function

End Class
