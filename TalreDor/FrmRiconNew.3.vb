' Loads bank movements from a file into the Ricon table for the account shown in LbConto. It
' handles three layouts: semicolon CSV, comma CSV, and fixed-width CBI records. Each importer
' reads the whole file named in NomeFileDaBanca and writes each movement through
' ScriveMovimentoSutabellaRicon using one shared recordset, while AggiornaPrimaUltimaDtReg tracks
' the earliest and latest registration date. It then either writes a closing balance row, or, if a
' write failed, deletes this file's rows for the account. Last, it writes the report Nf to a log
' file, restores the form and shows a closing message that can warn about dates outside the
' DaData–AaData period.
Imports System.IO
Imports MdbSQL
Imports GeneralCls
Imports BrariZa


Partial Public Class FrmRiconNew
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Imports a semicolon-separated file whose first line is a header. Each later line gives the
    ''' movement date (field 0), the registration date (1), a description (2), the movement type
    ''' (3), the amount (5) and optional text in fields 4 and 6.
    ''' </summary>
    Private Sub ImportaDaFileCsvELI2()
        ' Nf is the report text: skipped lines are appended to it, it is passed to every write,
        ' and it ends up in the log file.
        Dim Nf As String = "REPORT Carica Riconciliazione " & NomeFileDaBanca.Text & " " & FunzioniComuni.DbDitta.NomeDitta
        Dim Separatore As Char = ";"c

        Dim NomeFileTxt As String
        ' A read failure shows the exception and leaves before the form or the database is
        ' touched.
        Try
            NomeFileTxt = File.ReadAllText(Me.NomeFileDaBanca.Text)
        Catch ex As Exception
            MsgBox("Impossibile aprire il file" & vbLf & ex.ToString)
            Exit Sub
        End Try

        ' The count argument is the text length, which is never fewer than the pieces produced, so
        ' it sets no real limit. RemoveEmptyEntries drops blank lines, so a trailing newline adds
        ' no empty row.
        Dim LineeFileTxt() As String = NomeFileTxt.Split(vbCrLf, NomeFileTxt.Length, StringSplitOptions.RemoveEmptyEntries)

        ' Only a file with no non-empty line stops here. A header-only file goes on: it imports no
        ' movement but still writes the balance row with date Ge.Dt010180 and amount 0.
        If LineeFileTxt.Length = 0 Then
            MsgBox("File lunghezza zero, impossibile importare", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim Campi() As String = SplitCSVLine(LineeFileTxt(0), Separatore)

        Me.Cursor = Cursors.WaitCursor
        Me.LabelAvanzamento.Visible = True
        Me.NomeFileDaBanca.Visible = True
        Me.LabelAvanzamento.Text = "Importazione In corso ... "
        Me.LabelAvanzamento.Refresh()


        Dim rs As New MdbSQL.Recordset
        ' The recordset covers the whole table ordered by id and is shared by every write below.
        ' It is disposed only after the balance row or before the delete.
        rs.Open(db, "Select * from Ricon order by id")
        ' Existing rows for the account are only announced; new rows are appended to them and
        ' nothing is replaced.
        If db.Esiste("Ricon", {"conto", LbConto.Text}) Then
            MsgBox("Le nuove operazioni verranno accodate a quelle precedentemente importate.", MsgBoxStyle.Information)
        End If

        Dim Rigaimp As String = ""
        Dim Riga As Integer = 0
        Dim ExitDoForConcError As Boolean = False
        Dim NumMov As String
        Dim SaldoFinale As Decimal

        ' Ge.Dt010180 serves as the "no date yet" value that AggiornaPrimaUltimaDtReg and the
        ' report helpers test for.
        Dim DataSaldoFinale As Date = Ge.Dt010180
        Dim [DataIniEsercizio] As Date = Ge.Dt010180()
        Dim PrimaDtReg As Date = Ge.Dt010180
        Dim UltimaDtReg As Date = Ge.Dt010180

        Dim DtgOraInizImport As Date = Now ' servirà per controllare il tempo medio di lettura registrazione e scrittura database

        MsgBox("Sul file non è previsto il saldo finale che serve per la 'quadratura'." & vbCrLf &
               "Dopo l'importazione sarà possibile digitarlo manualmente.", MsgBoxStyle.Information)

        Dim TipoMovimento As String
        For Giro As Integer = 1 To LineeFileTxt.Length - 1
            Try
                ' A line with fewer than 7 fields, or a date that does not convert, throws. The
                ' Catch records the line number in the report and the loop goes on with the next
                ' line.
                Campi = SplitCSVLine(LineeFileTxt(Giro), Separatore)
                ' Reset for each line, so every write receives the time its own line started.
                DtgOraInizImport = Now
                ' Riga is the line's index in the file, counting the header as 0, and is passed
                ' with the movement.
                Riga = Giro
                NumMov = ""

                Dim DtMov As Date = Campi(0)
                Dim DtReg As Date = Campi(1)
                AggiornaPrimaUltimaDtReg(DtReg, PrimaDtReg, UltimaDtReg)

                Dim Importo As Decimal = CommonExtend.ToDecimal(Campi(5))
                TipoMovimento = Campi(3)
                Dim CodiceAbi As String = ""
                Dim CodiceCab As String = ""
                Dim CodiceCc As String = ""
                Dim CausaleEsterna As String = ""
                ' Parts are joined only when not blank; e.g. field 4 "EUR", field 2 "Bonifico" and
                ' field 6 empty give "EUR Bonifico".
                If Not Campi(4).Trim = "" Then CausaleEsterna &= Campi(4).Trim & " "
                CausaleEsterna &= Campi(2).Trim
                If Not Campi(6).Trim = "" Then CausaleEsterna &= " " & Campi(6).Trim
                Dim Causale As String = ""
                Dim AutorizzazioneN As String = ""
                Dim DtValuta As String = ""

                ' A True result means the write failed. The loop stops and, below, the rows stored
                ' under this file name for this account are deleted.
                If ScriveMovimentoSutabellaRicon(DtgOraInizImport, rs, TipoImportRicon.Value, NomeFileDaBanca.Text, Riga, NumMov, 0, 0, _
                                                 DtMov, DtReg, Importo, TipoMovimento, CodiceAbi, CodiceCab, CodiceCc,
                                                 CausaleEsterna, Causale, DtValuta, AutorizzazioneN, Nf) Then
                    ExitDoForConcError = True
                    Exit For
                End If
                ' Each EUR line overwrites the date and balance, so the last EUR line in the file
                ' supplies the balance row. If none matches, the balance stays 0 with date
                ' Ge.Dt010180.
                If Campi(4) = "EUR" Then
                    'Saldo al giorno
                    DataSaldoFinale = Campi(0)
                    SaldoFinale = CDec(Campi(8))
                End If
            Catch ex As Exception
                Nf = Nf & vbCrLf & "Impossibile importare riga " & Giro
            End Try
            ' Checked after every line, failed ones included. A True result stops reading but
            ' leaves ExitDoForConcError False, so the rows already written stay and the balance
            ' row is still added.
            If RaggiuntoMaxMovimentiInProva() Then
                Exit For
            End If
        Next

        ' The balance row has movement date Ge.Dt010180 and uses DataSaldoFinale as its
        ' registration date.
        If Not ExitDoForConcError Then
            Dim Causale As String = "Saldo c/c al " & Ge.DtToString(DataSaldoFinale)
            ' The result of this write is not checked, so a failure here does not lead to the
            ' delete.
            ScriveMovimentoSutabellaRicon(DtgOraInizImport, rs, TipoImportRicon.Value, NomeFileDaBanca.Text, Riga, NumMov, 0, 0,
                                     Ge.Dt010180, DataSaldoFinale, SaldoFinale, "", "", "", "", Causale, "", "", "", Nf)
            rs.Dispose()
        Else
            rs.Dispose()
            ' The delete matches on the file name and the account. The import refuses a name the
            ' account already has, so only the rows of this import go; the same file imported
            ' into another account keeps its rows.
            db.Execute("Delete from Ricon where " & Ge.Cw("NomeFileTxt", "=", NomeFileDaBanca.Text) & " and " & Ge.Cw("Conto", "=", LbConto.Text), True)
        End If

        Nf &= vbCrLf & "lavoro eseguito"
        ' Adds the date range to the report before it is written, only when at least one
        ' registration date was seen.
        AggiungiReportDateImportRicon(Nf, PrimaDtReg, UltimaDtReg)
        'Scrive il file di log
        Dim FileLog As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\LogImportazRicon " & FunzioniComuni.DbDitta.NomeDitta & ".txt"
        ' False means overwrite: the log in the user's Personal folder holds only the last
        ' import's report for this company.
        Dim ObjWriter As New StreamWriter(FileLog, False)
        ObjWriter.Write(Nf)
        ObjWriter.Close()

        Me.LabelAvanzamento.Text = ""
        Me.LabelAvanzamento.Visible = False
        Me.NomeFileDaBanca.Visible = False
        GrigliaRicon.McRefresh1(False)
        Me.Cursor = Cursors.Default

        ' The suffix is empty unless the imported dates fall outside the period shown on the form.
        MsgBox("Importazione terminata" & MsgAttenzioneDateImportRicon(PrimaDtReg, UltimaDtReg), MsgBoxStyle.Information)
    End Sub
    ''' <summary>
    ''' Imports a comma-separated file with a header line. Field 0 is used as both dates, field 4 is
    ''' the currency, field 5 the amount and field 9 a transaction code, and every movement gets
    ''' type "PP".
    ''' </summary>
    Private Sub ImportaDaFileCsvPaypal()
        Dim Nf As String = "REPORT Carica Riconciliazione " & NomeFileDaBanca.Text & " " & FunzioniComuni.DbDitta.NomeDitta
        Dim Separatore As Char = ","c

        Dim NomeFileTxt As String
        Try
            NomeFileTxt = File.ReadAllText(NomeFileDaBanca.Text)
        Catch ex As Exception
            MsgBox("Impossibile aprire il file" & vbLf & ex.ToString)
            Exit Sub
        End Try

        Dim LineeFileTxt() As String = NomeFileTxt.Split(vbCrLf, NomeFileTxt.Length, StringSplitOptions.RemoveEmptyEntries)
        Dim Campi() As String

        If LineeFileTxt.Length = 0 Then
            MsgBox("File lunghezza zero, impossibile importare", MsgBoxStyle.Information)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        Me.LabelAvanzamento.Visible = True
        Me.NomeFileDaBanca.Visible = True
        Me.LabelAvanzamento.Text = "Importazione In corso ... "
        Me.LabelAvanzamento.Refresh()

        Dim rs As New MdbSQL.Recordset
        rs.Open(db, "Select * from Ricon order by id")
        If db.Esiste("Ricon", {"conto", LbConto.Text}) Then
            MsgBox("Le nuove operazioni verranno accodate a quelle precedentemente importate.", MsgBoxStyle.Information)
        End If
        Dim Rigaimp As String = ""
        Dim Riga As Integer = 0
        Dim ExitDoForConcError As Boolean = False
        Dim NumMov As String
        Dim SaldoFinale As Decimal

        Dim DataSaldoFinale As Date = Ge.Dt010180
        Dim [DataIniEsercizio] As Date = Ge.Dt010180()
        Dim PrimaDtReg As Date = Ge.Dt010180
        Dim UltimaDtReg As Date = Ge.Dt010180

        Dim DtgOraInizImport As Date = Now ' servirà per controllare il tempo medio di lettura registrazione e scrittura database

        Try
            Campi = LineeFileTxt(0).Split(",")

        Catch ex As Exception
            MsgBox("Sul file non trovo il saldo finale che serve per la 'quadratura'." & vbCrLf &
                   "Dopo l'importazione sarà possibile digitarlo manualmente.", MsgBoxStyle.Information)
            SaldoFinale = 0
            DataSaldoFinale = Now

        End Try

        For Giro As Integer = 1 To LineeFileTxt.Length - 1
            Try
            ' Every line needs at least 18 fields (Campi(17)). A shorter line is reported in the
            ' log and skipped.
            Campi = SplitCSVLine(LineeFileTxt(Giro), Separatore)
            ' A non-EUR line raises a warning but is still imported, with the currency put in
            ' front of its description.
            If Not Campi(4) = "EUR" Then
                MsgBox("Importo " & Campi(4) & " " & Campi(5) & " non in euro!" & vbCrLf &
                       "transazione " & Campi(9), MsgBoxStyle.Exclamation)
            End If

            DtgOraInizImport = Now
            Riga = Giro
            NumMov = ""
            Dim DtMov As Date = Campi(0)
            ' The file gives one date, so movement and registration dates are equal.
            Dim DtReg As Date = Campi(0)
            AggiornaPrimaUltimaDtReg(DtReg, PrimaDtReg, UltimaDtReg)

            ' CDec converts using the current culture, while the semicolon import uses
            ' CommonExtend.ToDecimal.
            Dim Importo As Decimal = CDec(Campi(5))
            Dim TipoMovimento As String = "PP"
            Dim CodiceAbi As String = ""
            ' The transaction code is stored in the CodiceCab column, which for this format
            ' carries no bank code.
            Dim CodiceCab As String = Campi(9)
            Dim CodiceCc As String = ""
            Dim CausaleEsterna As String
            If Campi(4) = "EUR" Then
                CausaleEsterna = ""
            Else
                CausaleEsterna = Campi(4) & " "
            End If
            ' Example: currency "USD", field 3 "X" and fields 10, 11, 16, 17 "a", "b", "c", "d"
            ' give "USD X a b c d". Empty fields leave double spaces.
            CausaleEsterna &= Campi(3) & " " & Campi(10) & " " & Campi(11) & " " & Campi(16) & " " & Campi(17)
            Dim Causale As String = ""
            Dim AutorizzazioneN As String = ""
            Dim DtValuta As String = ""

            If ScriveMovimentoSutabellaRicon(DtgOraInizImport, rs, TipoImportRicon.Value, NomeFileDaBanca.Text, Riga, NumMov, 0, 0,
                                             DtMov, DtReg, Importo, TipoMovimento, CodiceAbi, CodiceCab, CodiceCc,
                                             CausaleEsterna, Causale, DtValuta, AutorizzazioneN, Nf) Then
                ExitDoForConcError = True
                Exit For
            End If
            ' As in the semicolon import, the last EUR line sets the closing balance, here from
            ' field 8 by implicit conversion.
            If Campi(4) = "EUR" Then
                DataSaldoFinale = Campi(0)
                SaldoFinale = Campi(8)


            End If
            Catch ex As Exception
                Nf = Nf & vbCrLf & "Impossibile importare riga " & Giro
            End Try

            ' As above, hitting the limit keeps the written rows and still adds the balance row.
            If RaggiuntoMaxMovimentiInProva() Then
                Exit For
            End If
        Next

        If Not ExitDoForConcError Then
            Dim Causale As String = "Saldo c/c al " & Ge.DtToString(DataSaldoFinale)
            ' Unchecked write, so a failed balance row leaves the movements in place.
            ScriveMovimentoSutabellaRicon(DtgOraInizImport, rs, TipoImportRicon.Value, NomeFileDaBanca.Text, Riga, NumMov, 0, 0,
                                     Ge.Dt010180, DataSaldoFinale, SaldoFinale, "", "", "", "", Causale, "", "", "", Nf)
            rs.Dispose()
        Else
            rs.Dispose()
            ' Removes every row of this file name for the account when a movement write failed.
            db.Execute("Delete from Ricon where " & Ge.Cw("NomeFileTxt", "=", NomeFileDaBanca.Text) & " and " & Ge.Cw("Conto", "=", LbConto.Text), True)

        End If
        Nf &= vbCrLf & "lavoro eseguito"
        AggiungiReportDateImportRicon(Nf, PrimaDtReg, UltimaDtReg)
        'Scrive il file di log
        Dim FileLog As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\LogImportazRicon " & FunzioniComuni.DbDitta.NomeDitta & ".txt"
        ' Overwrites the same log file used by the other importers.
        Dim ObjWriter As New StreamWriter(FileLog, False)
        ObjWriter.Write(Nf)
        ObjWriter.Close()

        Me.LabelAvanzamento.Text = ""
        Me.LabelAvanzamento.Visible = False
        Me.NomeFileDaBanca.Visible = False
        GrigliaRicon.McRefresh1(False)
        Me.Cursor = Cursors.Default
        MsgBox("Importazione terminata" & MsgAttenzioneDateImportRicon(PrimaDtReg, UltimaDtReg), MsgBoxStyle.Information)
    End Sub
    ''' <summary>
    ''' Splits one CSV line on separator, honouring double quotes. The number of fields is the count
    ''' of separators outside quotes plus one, and every field is trimmed.
    ''' </summary>
    Public Function SplitCSVLine(ByVal linea As String, ByVal separatore As Char) As String()
        Dim campi As New List(Of String)
        Dim dentroVirgolette As Boolean = False
        Dim campoCorrente As String = ""

        For i As Integer = 0 To linea.Length - 1
            Dim c As Char = linea(i)

            ' Quote characters are never copied; they only toggle whether separators count.
            ' Example with ';': a;"b;c";"x""y" gives a, b;c and xy, because the doubled quote
            ' toggles twice.
            If c = """"c Then
                dentroVirgolette = Not dentroVirgolette
            ElseIf c = separatore AndAlso Not dentroVirgolette Then
                campi.Add(campoCorrente.Trim())
                campoCorrente = ""
            Else
                campoCorrente &= c
            End If
        Next

        ' The last field is added after the loop, so an empty line yields one empty field and a
        ' trailing separator yields an empty last field.
        campi.Add(campoCorrente.Trim())
        Return campi.ToArray()
    End Function

    ''' <summary>
    ''' Imports a fixed-width CBI file record by record, keyed on the 3-character code at the start
    ''' of each line. Records 61 and 64 set the flow code and opening balance, each 62 is a movement
    ''' with its following 63 detail lines, and the opening balance becomes the closing row.
    ''' </summary>
    Private Sub ImportaDaFileCbi()
        Dim CodFlussoCBI As String
        Dim SaldoContabileIniziale As Decimal
        Dim DataSaldoContabileIniziale As Date
        Dim RigaMov As Integer

        Dim DtMov As Date
        Dim DtReg As Date
        Dim Importo As Decimal
        Dim TipoMovimento As String
        Dim CodiceAbi As String
        Dim CodiceCab As String
        Dim CodiceCc As String
        Dim CausaleEsterna As String

        Dim Nf As String = "REPORT Carica Riconciliazione " & NomeFileDaBanca.Text & " " & FunzioniComuni.DbDitta.NomeDitta
        Dim NomeFileTxt As String
        Try
            NomeFileTxt = File.ReadAllText(NomeFileDaBanca.Text)
        Catch ex As Exception
            MsgBox("Impossibile aprire il file" & vbLf & ex.ToString)
            Exit Sub
        End Try

        Dim LineeFileTxt() As String = NomeFileTxt.Split(vbCrLf, NomeFileTxt.Length, StringSplitOptions.RemoveEmptyEntries)

        If LineeFileTxt.Length = 0 Then
            MsgBox("File lunghezza zero, impossibile importare", MsgBoxStyle.Information)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        Me.LabelAvanzamento.Visible = True
        Me.NomeFileDaBanca.Visible = True
        Me.LabelAvanzamento.Text = "Importazione In corso ... "
        Me.LabelAvanzamento.Refresh()

        Dim rs As New MdbSQL.Recordset
        ' Unlike the CSV imports, the recordset holds only this account's rows, and its emptiness
        ' decides the "appended" message.
        rs.Open(db, "Select * from Ricon where " & Ge.Cw("Conto", "=", LbConto.Text) & " order by id")
        If Not rs.NoMatch Then
            MsgBox("Le nuove operazioni verranno accodate a quelle precedentemente importate.", MsgBoxStyle.Information)
        End If
        Dim Rigaimp As String = ""
        Dim Riga As Integer = 0
        Dim ExitDoForConcError As Boolean = False

        DataSaldoContabileIniziale = Ge.Dt010180
        Dim [DataIniEsercizio] As Date = Ge.Dt010180()
        Dim PrimaDtReg As Date = Ge.Dt010180
        Dim UltimaDtReg As Date = Ge.Dt010180

        Dim DtgOraInizImport As Date ' servirà per controllare il tempo medio di lettura registrazione e scrittura database
        ' Riga is 0, so this is the code of the first line.
        Dim CodRec As String = LineeFileTxt(Riga).Substring(0, 3)
        ' The file is accepted only if its first record is one of these three codes.
        If CodRec <> " RH" And CodRec <> " EC" And CodRec <> " EF" Then
            MsgBox("File incompatibile, impossibile importare", MsgBoxStyle.Information)
            ' This early exit restores the cursor and labels but writes no log and no balance row.
            rs.Dispose()
            Me.Cursor = Cursors.Default
            Me.NomeFileDaBanca.Visible = False
            Me.LabelAvanzamento.Visible = False
            Exit Sub
        End If


        ' Set once, so every movement and the balance row receive the same start time, unlike the
        ' CSV imports.
        DtgOraInizImport = Now
        ' Each branch asks LeggeRigaSucc for the next record code; "EOF" ends the loop and an
        ' unknown code exits it.
        Do While CodRec <> "EOF"

            ' These codes are skipped wherever they appear, so a file can contain several
            ' statements in a row.
            If CodRec = " RH" Or CodRec = " EC" Or CodRec = " EF" Then
                CodRec = LeggeRigaSucc(Riga, LineeFileTxt)

            ElseIf CodRec = " 61" Then
                ' The 22-character flow code is passed as NumMov for every later movement and for
                ' the balance row; a later 61 record replaces it.
                CodFlussoCBI = LineeFileTxt(Riga).Substring(52, 22)
                CodRec = LeggeRigaSucc(Riga, LineeFileTxt)
            ElseIf CodRec = " 64" Then
                ' The balance and its date come from the 64 record. If several appear, the last
                ' one is used for the closing row.
                SaldoContabileIniziale = LeggeImporto(LineeFileTxt(Riga), 19)
                DataSaldoContabileIniziale = LeggeData(LineeFileTxt(Riga), 13)
                CodRec = LeggeRigaSucc(Riga, LineeFileTxt)
            ElseIf CodRec = " 65" Then
                ' 65 records are read past without using any field.
                CodRec = LeggeRigaSucc(Riga, LineeFileTxt)
            ElseIf CodRec = " 62" Then
                '            ... 62    1         2         3
                '                 123456789012345678901234567890123456
                ' rec. 62  412 14032012 14032012 00000000010000CN
                ' rec. 62  412 17122012 17122012 00000000001000DN
                '                              00000000061855CP
                '                              00000000164600CP
                '                              00000000023800CP

                '     X/Pos Descrizione              lung
                '        2  Codice Record     (" 62") 3
                '        5  Progr.Record            2
                '        7  Filler X(6)             6 
                '       13  Data Operazione 8 DD/MM/AA 8     
                '       21  Data valuta     8 DD/MM/AA 8
                '       29  Importo	       15        15      123456789012345
                '					       00000000061855            
                '					       00000001646,00
                '       44  Segno Importo     	1       ???
                '       45  Codice Movimento  	3       
                '       48  progr.Atto/Assegno 11 
                '       59  Tipo Attività	2	
                '       61  Filler	            3 (se bon da cab abi es )
                '       64  COD. CAB / ABI	    9 ( sottocampo assegno nell'654 (assegno 640))
                '		   “0”(a) + 	
                '                          “0”(b) + 
                '                          <<codice BIC>>(c

                '62 servono 
                'cod registrazione input	" 62"
                'progressivo registrazione	"2"
                'data Operazione
                'data valut
                'importo
                'tipo movimento			AV,CP,DY,ecc 41,44 + 45
                'codice ABi-Cab			55-63

                RigaMov = Riga
                ' RigaMov keeps the 62 record's index, because the 63 loop below moves Riga
                ' forward.
                DtMov = LeggeData(LineeFileTxt(Riga), 13)
                DtReg = LeggeData(LineeFileTxt(Riga), 19)
                AggiornaPrimaUltimaDtReg(DtReg, PrimaDtReg, UltimaDtReg)

                ' LeggeImporto reads from position 25; the result is passed to the write as given.
                Importo = LeggeImporto(LineeFileTxt(Riga), 25)
                ' Two characters at offset 41, trimmed, so a one-letter type keeps no trailing
                ' space.
                TipoMovimento = LineeFileTxt(Riga).Substring(41, 2)
                TipoMovimento = TipoMovimento.Trim

                ' CodiceAbi keeps its padding while CodiceCab is trimmed; both take 16 characters.
                CodiceAbi = LineeFileTxt(Riga).Substring(45, 16)
                CodiceCab = LineeFileTxt(Riga).Substring(61, 16)
                CodiceCab = CodiceCab.Trim

                CodiceCc = LineeFileTxt(Riga).Substring(77, 9)
                ' These reads need a line of at least 120 characters (86 + 34).
                CausaleEsterna = LineeFileTxt(Riga).Substring(86, 34).Trim


                '3    63    689012345678901234567890123456
                Dim CausaleEstesa1 As String = ""
                Dim CausaleEstesa2 As String = ""
                Dim CausaleEstesa3 As String = ""
                Dim NumRecCod_63 As Integer = 0

                ' Reads the detail records that follow a movement until a different code appears.
                Do
                    CodRec = LeggeRigaSucc(Riga, LineeFileTxt)
                    ' If the file ends right after a 62 record or its 63 records, the movement is
                    ' written here and the jump passes over the write below. A failed write is
                    ' flagged as in the write below.
                    If CodRec = "EOF" Then
                        If ScriveMovimentoSutabellaRicon(DtgOraInizImport, rs, TipoImportRicon.Value, NomeFileDaBanca.Text, RigaMov, CodFlussoCBI, 0, 0,
                                        DtMov, DtReg, Importo, TipoMovimento, CodiceAbi, CodiceCab, CodiceCc,
                                        CausaleEsterna, CausaleEstesa1, CausaleEstesa2, CausaleEstesa3, Nf) Then ExitDoForConcError = True
                        GoTo FineFileCbi
                    End If
                    ' Leaving with CodRec set to the following record lets the outer loop dispatch
                    ' it without reading another line.
                    If CodRec <> " 63" Then Exit Do
                    NumRecCod_63 += 1
                    ' The 1st and 2nd 63 records fill CausaleEstesa1 and 2. The 3rd to 10th are
                    ' joined into CausaleEstesa3, each taken from offset 13 to the end of the
                    ' line.
                    Select Case NumRecCod_63
                        Case 1
                            '              DB_CFN2:
                            '              BIC_CORR:
                            CausaleEstesa1 = LineeFileTxt(Riga).Substring(13, LineeFileTxt(Riga).Length - 13)
                        Case 2
                            CausaleEstesa2 = LineeFileTxt(Riga).Substring(13, LineeFileTxt(Riga).Length - 13)
                        Case 3
                            CausaleEstesa3 = LineeFileTxt(Riga).Substring(13, LineeFileTxt(Riga).Length - 13)
                        Case 4
                            CausaleEstesa3 &= LineeFileTxt(Riga).Substring(13, LineeFileTxt(Riga).Length - 13)
                        Case 5
                            CausaleEstesa3 &= LineeFileTxt(Riga).Substring(13, LineeFileTxt(Riga).Length - 13)
                        Case 6
                            CausaleEstesa3 &= LineeFileTxt(Riga).Substring(13, LineeFileTxt(Riga).Length - 13)
                        Case 7
                            CausaleEstesa3 &= LineeFileTxt(Riga).Substring(13, LineeFileTxt(Riga).Length - 13)
                        Case 8
                            CausaleEstesa3 &= LineeFileTxt(Riga).Substring(13, LineeFileTxt(Riga).Length - 13)
                        Case 9
                            CausaleEstesa3 &= LineeFileTxt(Riga).Substring(13, LineeFileTxt(Riga).Length - 13)
                        Case 10
                            CausaleEstesa3 &= LineeFileTxt(Riga).Substring(13, LineeFileTxt(Riga).Length - 13)
                        ' From the 11th record on, only a message is shown and the text is
                        ' dropped; the loop keeps reading.
                        Case Else
                            MsgBox("troppi record 63")
                    End Select

                Loop

                ' CausaleEstesa1–3 go in the places where the CSV imports pass Causale, DtValuta
                ' and AutorizzazioneN.
                If ScriveMovimentoSutabellaRicon(DtgOraInizImport, rs, TipoImportRicon.Value, NomeFileDaBanca.Text, RigaMov, CodFlussoCBI, 0, 0,
                                        DtMov, DtReg, Importo, TipoMovimento, CodiceAbi, CodiceCab, CodiceCc,
                                        CausaleEsterna, CausaleEstesa1, CausaleEstesa2, CausaleEstesa3, Nf) Then
                    ExitDoForConcError = True
                    Exit Do
                End If
                ' Hitting the limit ends the import normally, so the balance row is still written.
                If RaggiuntoMaxMovimentiInProva() Then
                    Exit Do
                End If
            Else
                ' Any record code not handled above ends the loop and goes on to the balance row.
                Exit Do

            End If
        Loop
' Reached either from the loop or by the jump taken when the file ends inside the 63 loop.
FineFileCbi:

        ' The balance row uses the opening balance from the 64 record. Without one, it is 0 dated
        ' Ge.Dt010180.
        If Not ExitDoForConcError Then
            Dim Causale As String = "Saldo c/c al " & Ge.DtToString(DataSaldoContabileIniziale)
            ScriveMovimentoSutabellaRicon(DtgOraInizImport, rs, TipoImportRicon.Value, NomeFileDaBanca.Text, RigaMov, CodFlussoCBI, 0, 0,
                                     Ge.Dt010180, DataSaldoContabileIniziale, SaldoContabileIniziale, "", "", "", "", Causale, "", "", "", Nf)
            rs.Dispose()
        Else
            rs.Dispose()
            ' Same cleanup as the CSV imports: this file's rows for the account are removed.
            db.Execute("Delete from Ricon where " & Ge.Cw("NomeFileTxt", "=", NomeFileDaBanca.Text) & " and " & Ge.Cw("Conto", "=", LbConto.Text), True)
        End If

        Nf &= vbCrLf & "lavoro eseguito "
        'Scrive il file di log
        AggiungiReportDateImportRicon(Nf, PrimaDtReg, UltimaDtReg)

        Dim FileLog As String = Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\LogImportazRicon " & FunzioniComuni.DbDitta.NomeDitta & ".txt"
        ' Overwrites the shared log, so only this import's report is kept.
        Dim ObjWriter As New StreamWriter(FileLog, False)
        ObjWriter.Write(Nf)
        ObjWriter.Close()

        Me.LabelAvanzamento.Text = ""
        Me.LabelAvanzamento.Visible = False
        Me.NomeFileDaBanca.Visible = False
        GrigliaRicon.McRefresh1(False)
        Me.Cursor = Cursors.Default
        MsgBox("Importazione terminata" & MsgAttenzioneDateImportRicon(PrimaDtReg, UltimaDtReg), MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Keeps the earliest and latest registration dates, ignoring Ge.Dt010180. Example: 05/03,
    ''' 01/03, 10/03 give Prima 01/03 and Ultima 10/03.
    ''' </summary>
    Private Sub AggiornaPrimaUltimaDtReg(ByVal DtReg As Date, ByRef PrimaDtReg As Date, ByRef UltimaDtReg As Date)
        If DtReg <> Ge.Dt010180 Then
            ' Testing for the sentinel first means the first real date is always taken, whatever
            ' its value.
            If PrimaDtReg = Ge.Dt010180 OrElse DtReg < PrimaDtReg Then
                PrimaDtReg = DtReg
            End If
            If UltimaDtReg = Ge.Dt010180 OrElse DtReg > UltimaDtReg Then
                UltimaDtReg = DtReg
            End If
        End If
    End Sub

    ''' <summary>
    ''' Both dates are set together on the first real date, so the line is added only when some
    ''' movement carried a date.
    ''' </summary>
    Private Sub AggiungiReportDateImportRicon(ByRef StringaReport As String, ByVal PrimaDtReg As Date, ByVal UltimaDtReg As Date)
        If PrimaDtReg <> Ge.Dt010180 Or UltimaDtReg <> Ge.Dt010180 Then
            StringaReport &= vbCrLf & "trovati movimenti dal " & Ge.DtToString(PrimaDtReg) & " al " & Ge.DtToString(UltimaDtReg)
        End If
    End Sub

    ''' <summary>
    ''' Returns an empty string, or a warning naming both ranges. Example: period 01/01–31/12 and
    ''' dates 28/12 of the year before to 15/01 give the warning.
    ''' </summary>
    Private Function MsgAttenzioneDateImportRicon(ByVal PrimaDtReg As Date, ByVal UltimaDtReg As Date) As String
        MsgAttenzioneDateImportRicon = ""
        If PrimaDtReg <> Ge.Dt010180 Or UltimaDtReg <> Ge.Dt010180 Then

            If PrimaDtReg < Me.DaData.Value Or UltimaDtReg > Me.AaData.Value Then
                MsgAttenzioneDateImportRicon = vbCrLf & "Attenzione potrebbero essere state importate operazioni" & vbCrLf &
                    " con data dal " & Ge.DtToString(PrimaDtReg) & " al " & Ge.DtToString(UltimaDtReg) & vbCrLf &
                    " non compresa nell'esercizio contabile" & vbCrLf &
                    " dal " & Ge.DtToString(CDate(Me.DaData.Value)) & " al " & Ge.DtToString(CDate(Me.AaData.Value))
            End If
        End If
    End Function

End Class
