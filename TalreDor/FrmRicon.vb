' Lets the user pick a bank account, import that account's bank statement from a fixed-width text
' file into the Ricon table, and link the imported movements to accounting registrations.
' ImportaDaFile walks the file lines with a GoTo-driven state machine. It uses LeggeRigaSucc to
' step through record codes and ScriveMovimentoSutabellaRicon to write each completed " 62"
' movement. The grid is then reloaded through the query built in pRefresh_Click, and a
' double-click on a row opens link, unlink or test actions. Every action needs ContoPdC set first,
' and all of them share the one db connection opened in Load.
Imports GeneralCls.GeneralCls
Imports MdbSQL.Mdb
Imports MdbSQL.Recordset
Imports MdbSQL.Mengine
Imports BrariZa.Varie
Imports Extensions
Imports Utility
Imports System.Text.RegularExpressions

Public Class FrmRicon
    ''' <summary>
    ''' Created with the form; db is opened in FrmRicon_Load and closed in FormClosing, and every
    ''' query, recordset and grid in the form runs through it, so it must stay open for the form's
    ''' lifetime.
    ''' </summary>
    Dim Ge As New GeneralCls.GeneralCls
    Dim EN As New MdbSQL.Mengine
    Dim db As New MdbSQL.Mdb
    Private Shared mylogger As Logger = LOGGERINIT.myLogger


    ''' <summary>
    ''' The connection must be open before GrigliaRicon and ContoPdC receive it, and before the INI
    ''' read that restores the last account.
    ''' </summary>
    Private Sub FrmRicon_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        db.Open(EN, DbDitta.StrConn, Start, Me, Nothing, False, False)
        GrigliaRicon.Db = db
        LabelDescrConto.Text = ""
        ContoPdC.Db = db
        ' Restores the account saved by ContoPdC_Trovato, so reopening the form starts on the same
        ' bank account.
        ContoPdC.Value = Ge.ReadINIfile(db, "Ricon", "ContoPdC", "")
    End Sub

    Private Sub fRMRicon_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        db.mClose()
    End Sub

    Private Sub ContoPdC_zBinocolo() Handles ContoPdC.zBinocolo
        ContoZbinocolo(ContoPdC, True)
    End Sub

    ''' <summary>
    ''' Each confirmed account is stored in the INI and then reloads the grid by clicking pRefresh,
    ''' so its guard on an empty account applies here too.
    ''' </summary>
    Private Sub ContoPdC_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles ContoPdC.Trovato
        LabelDescrConto.Text = Descr
        Ge.WriteINIfile(db, "Ricon", "ContoPdC", ContoPdC.Value.ToString)
        pRefresh.PerformClick()
    End Sub

    Private Sub pRefresh_Click(sender As Object, e As EventArgs) Handles pRefresh.Click
        If ContoPdC.Value = "" Then
            MsgBox("Selezionare un conto banca", MsgBoxStyle.Information)
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        ' Selection flags are cleared for every Ricon row, not only this account's, so a reload
        ' always starts multi-selection from scratch, matching the blank LbTotSel on the next
        ' line.
        GrigliaRicon.Db.Execute("Update Ricon set Selezionato='' where selezionato<>''", True)
        LbTotSel.Text = ""
        Dim CC As String
        CC = " where " & Ge.cw("ContoPdC", "=", ContoPdC.Value)
        ' The subquery joins each movement's RiconColleg.RegContCollegata values, each prefixed by
        ' CR LF and "- ", and STUFF drops the first two characters. For links A and B, the text
        ' "\r\n- A\r\n- B" becomes "- A\r\n- B". GROUP BY folds the rows duplicated by the
        ' RiconColleg join, but it also groups on StringheUguali, so a movement appears once per
        ' distinct StringheUguali among its links.
        Dim SQLstAcc As String = "SELECT dbo.Ricon.Selezionato, dbo.Ricon.DtVal, dbo.Ricon.DtReg, dbo.Ricon.Importo, dbo.Ricon.CauCbi, dbo.CauCbi.Descrizione AS DescrCau, dbo.Ricon.DescrMov, STUFF(( SELECT CHAR(13) + CHAR(10) +'- '+ Rc2.RegContCollegata FROM dbo.RiconColleg Rc2 WHERE Rc2.IdRicon = dbo.Ricon.ID FOR XML PATH(''), TYPE ).value('.', 'NVARCHAR(MAX)'), 1, 2, '') AS RegContCollegataConcatenata, dbo.RiconColleg.StringheUguali, dbo.Ricon.RifBanca, dbo.Ricon.NAssegno, dbo.Ricon.RigaFileTxt, dbo.Ricon.AbiCabConto, dbo.Ricon.ID, dbo.Ricon.AspRiga FROM dbo.Ricon LEFT OUTER JOIN dbo.CauCbi ON dbo.Ricon.CauCbi = dbo.CauCbi.Cod LEFT OUTER JOIN dbo.RiconColleg ON dbo.Ricon.ID = dbo.RiconColleg.IdRicon " & CC &
        "GROUP BY dbo.Ricon.Selezionato, dbo.Ricon.DtVal, dbo.Ricon.DtReg, dbo.Ricon.Importo, dbo.Ricon.CauCbi, dbo.CauCbi.Descrizione, dbo.Ricon.DescrMov, dbo.RiconColleg.StringheUguali, dbo.Ricon.RifBanca, dbo.Ricon.NAssegno, dbo.Ricon.RigaFileTxt, dbo.Ricon.AbiCabConto, dbo.Ricon.ID, dbo.Ricon.AspRiga  ORDER BY dbo.Ricon.ID;"
        ' Removing "dbo." makes every table name rely on the connection's default schema. The
        ' triple-space replace runs once, so longer runs only shrink.
        SQLstAcc = SQLstAcc.Replace(vbCrLf, " ").Replace("dbo.", "").Replace("   ", " ")

        Dim Rs As New MdbSQL.Recordset
        ' The grid runs this SQL itself. PEsportaCsv_Click and pStampa_Click later reuse
        ' ZRecordSource, so changes here change export and print too.
        GrigliaRicon.ZRecordSource = SQLstAcc
        GrigliaRicon.McRefresh1(False)
        Me.Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' The whole action fires only on the transition to checked. Resetting Checked to False
    ''' re-enters this handler, which then does nothing.
    ''' </summary>
    Private Sub CkAzzeroRicon_CheckedChanged(sender As Object, e As EventArgs) Handles CkAzzeroRicon.CheckedChanged
        If CkAzzeroRicon.Checked Then
            If ContoPdC.Value = "" Then
                MsgBox("Selezionare un conto banca", MsgBoxStyle.Information)
                Exit Sub
            End If
            If MsgBox("ATTENZIONE." & vbCrLf & _
                      "Hai scelto di eliminare tutti i movimenti precedentemente importati: " & _
                      "vuoi procedere?" & vbCrLf & vbCrLf & _
                    "si perderanno i collegamenti con le registrazioni contabili", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                ' Links must go first, because EliminaTuttiICollegamenti finds them through this
                ' account's Ricon IDs, and those IDs no longer exist after the DELETE below.
                EliminaTuttiICollegamenti()
                db.Execute("DELETE FROM Ricon where " & Ge.cw("ContoPdC", "=", ContoPdC.Value), True)
                MsgBox("Eliminati tutti i movimenti bancari e relativi collegamenti con registrazioni contabili", MsgBoxStyle.Information)
                CkAzzeroRicon.Checked = False
                pRefresh.PerformClick()
            Else
                Exit Sub
            End If

        End If

    End Sub


    ''' <summary>
    ''' Browses for a .txt file and imports only after a Yes on a prompt that defaults to No. An
    ''' empty result from the browse dialog ends here.
    ''' </summary>
    Private Sub pSelezioneFile_Click(sender As Object, e As EventArgs) Handles pSelezioneFile.Click
        If ContoPdC.Value = "" Then
            MsgBox("Selezionare un conto banca", MsgBoxStyle.Information)
            Exit Sub
        End If
        NomeFileDaBanca.Text = Ge.SfogliaFile("", NomeFileDaBanca.Text, "txt", True, "")

        If NomeFileDaBanca.Text = "" Then Exit Sub


        If MsgBox("Conto " + ContoPdC.Value + " " + LabelDescrConto.Text + vbCrLf +
                   vbCrLf + "Procedo con l'importazione dei movimenti bancari dal file" + vbCrLf + NomeFileDaBanca.Text,
                   MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2) = vbYes Then
            ImportaDaFile()
        End If


    End Sub

    ''' <summary>
    ''' Lines are parsed by fixed column offsets, and the first three characters of each line are
    ''' the record code. Only " 62" records, with up to three following " 63" lines, become Ricon
    ''' rows. Any code the Rec41 Select does not list ends the import silently, and the log is still
    ''' written.
    ''' </summary>
    Private Sub ImportaDaFile()
        Dim TxtTot As String
        Dim RigheFileTxt() As String
        Dim LogOperazione As String = "REPORT Carica Riconciliazione " & NomeFileDaBanca.Text & " " & DbDitta.NomeDitta


        If NomeFileDaBanca.Text = "" Then
            MsgBox("selezionare un file", MsgBoxStyle.Information)
            Exit Sub
        End If


        If Not Ge.EsisteFile(NomeFileDaBanca.Text) Then
            MsgBox("Il file selezionato non esiste", MsgBoxStyle.Information)
            Exit Sub
        End If

        Try
            ' The whole file is held in memory. A read failure shows the full exception text and
            ' imports nothing.
            TxtTot = System.IO.File.ReadAllText(NomeFileDaBanca.Text)
        Catch ex As Exception
            MsgBox("Impossibile aprire il file" & vbLf & ex.ToString)
            Exit Sub
        End Try

        ' The CR and LF characters are both separators, and RemoveEmptyEntries drops the empty
        ' piece between them and any blank lines. RigheFileTxt indexes therefore count non-empty
        ' lines, not physical lines.
        RigheFileTxt = TxtTot.Split(CType(vbCrLf, Char()), TxtTot.Length, StringSplitOptions.RemoveEmptyEntries)

        If RigheFileTxt.Length = 0 Then
            MsgBox("File lunghezza zero, impossibile importare", MsgBoxStyle.Information)
            Exit Sub

        End If
        Me.Cursor = Cursors.WaitCursor
        LabelAvanzamento.Visible = True
        LabelAvanzamento.Text = "Importazione In corso ... "
        LabelAvanzamento.Refresh()

        'leggo tutti i movimenti già in Ricon
        Dim RsRicon As New MdbSQL.Recordset
        ' This recordset covers all Ricon rows of every account. It receives the new rows, and its
        ' NoMatch flag drives both the append warning and the extra row in
        ' ScriveMovimentoSutabellaRicon.
        Dim SqlStrRicon As String = "Select * from Ricon order by id"
        RsRicon.Open(db, SqlStrRicon, False, "", Nothing, False, False, Nothing, 30)


        If RsRicon.NoMatch = False Then
            MsgBox("Le nuove operazioni verranno accodate a quelle precedentemente importate.", MsgBoxStyle.Information)
        End If

        Dim RifBanca As String
        Dim Riga62 As Integer
        Dim Riga As Integer = 0
        ' A first line shorter than three characters makes Substring throw here, before the header
        ' check.
        Dim CodRec As String = RigheFileTxt(Riga).Substring(0, 3)
        If CodRec <> " RH" And CodRec <> " EC" And CodRec <> " EF" Then
            MsgBox("File incompatibile, impossibile importare", MsgBoxStyle.Information)
            RsRicon.Dispose()
            Me.Cursor = Cursors.Default
            LabelAvanzamento.Visible = False
            Exit Sub
        End If


        Dim AbiCabConto As String
        Dim DtVal As Date
        Dim DtReg As Date
        Dim Importo As Decimal
        Dim CauCbi As String
        Dim NAssegno As String
        Dim DescrMov As String
        Dim TipoRifCli As String
        Dim Stringa63_1, Stringa63_2, Stringa63_3 As String


        CauCbi = ""

' Rec41 dispatches on the current record. Header and trailer codes and " 64" are skipped, while "
' 61" sets AbiCabConto for the movements that follow. Because " EF" is skipped too, a file with
' several RH–EF blocks is read straight through.
Rec41:
        Select Case CodRec
            Case " RH", " EC", " EF"
                CodRec = LeggeRigaSucc(Riga, RigheFileTxt)
                GoTo Rec41
            Case " 61"
                ' Columns 52 to 73 hold AbiCabConto. The value persists across later " 62" records
                ' until another " 61" replaces it.
                AbiCabConto = RigheFileTxt(Riga).Substring(52, 22)
                CodRec = LeggeRigaSucc(Riga, RigheFileTxt)
                GoTo Rec41
            Case " 64"
                CodRec = LeggeRigaSucc(Riga, RigheFileTxt)
                GoTo Rec41
            ' Field offsets on a " 62" line: value date at 13, booking date at 19, sign and amount
            ' at 25, CauCbi at 41, NAssegno at 45, RifBanca at 61, TipoRifCli at 77 and DescrMov
            ' from 86 to 119. A line shorter than 120 characters throws
            ' ArgumentOutOfRangeException, which is not caught.
            Case " 62"
                Riga62 = Riga
                DtVal = LeggeData(RigheFileTxt(Riga), 13)
                DtReg = LeggeData(RigheFileTxt(Riga), 19)
                Importo = LeggeImporto(RigheFileTxt(Riga), 25)
                CauCbi = RigheFileTxt(Riga).Substring(41, 2)
                NAssegno = RigheFileTxt(Riga).Substring(45, 16)
                RifBanca = RigheFileTxt(Riga).Substring(61, 16)
                TipoRifCli = RigheFileTxt(Riga).Substring(77, 9)
                DescrMov = RigheFileTxt(Riga).Substring(86, 34)

                ' These strings are reset for every movement, so continuation text never carries
                ' over to the next " 62".
                Stringa63_1 = "" : Stringa63_2 = "" : Stringa63_3 = ""
                Dim Rec63_Num As Integer = 0
' Rec42 reads the records after a " 62" and collects its " 63" continuations until some other code
' or the end of the lines closes the movement.
Rec42:
                CodRec = LeggeRigaSucc(Riga, RigheFileTxt)
                Select Case CodRec
                    Case "EOF"
                        ' Whether the write returns True or False, control then leaves both
                        ' Selects, so reaching the last line always ends the import.
                        If ScriveMovimentoSutabellaRicon(RsRicon, Riga62, AbiCabConto, 0, 0, DtVal, DtReg, Importo, CauCbi, NAssegno, RifBanca, TipoRifCli, DescrMov, Stringa63_1, Stringa63_2, Stringa63_3) = True Then
                            Exit Select
                        End If
                    Case " 63"
                        Rec63_Num += 1
                        Select Case Rec63_Num
                            Case 1
                                ' Each continuation keeps everything from column 13 to the end of
                                ' the line, so its length varies.
                                Stringa63_1 = RigheFileTxt(Riga).Substring(13, RigheFileTxt(Riga).Length - 13)
                            Case 2
                                Stringa63_2 = RigheFileTxt(Riga).Substring(13, RigheFileTxt(Riga).Length - 13)
                            Case 3
                                Stringa63_3 = RigheFileTxt(Riga).Substring(13, RigheFileTxt(Riga).Length - 13)
                            ' A fourth or later " 63" only shows this box; its text is dropped and
                            ' reading continues.
                            Case Else
                                MsgBox("troppi record 63")
                        End Select
                        GoTo Rec42
                    Case Else
                        ' Any record other than 63 closes the pending movement. CodRec and Riga
                        ' already hold that record, so GoTo Rec41 handles it without rereading it.
                        ' Exit Select after Cancel on a duplicate stops the whole import.
                        If ScriveMovimentoSutabellaRicon(RsRicon, Riga62, AbiCabConto, 0, 0, DtVal, DtReg, Importo, CauCbi, NAssegno, RifBanca, TipoRifCli, DescrMov, Stringa63_1, Stringa63_2, Stringa63_3) = True Then
                            Exit Select
                        End If
                        GoTo Rec41
                End Select
            Case "EOF"
                Exit Select
        End Select

        RsRicon.Dispose()
        LogOperazione &= vbCrLf & "lavoro eseguito"
        ' The log goes to the user's Documents folder, named by company, and each import
        ' overwrites the previous one.
        Dim LogPath As String = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\LogImportazRicon " & DbDitta.NomeDitta & ".txt"
        Dim objWriter As New System.IO.StreamWriter(LogPath, False)
        objWriter.Write(LogOperazione)
        objWriter.Close()

        LabelAvanzamento.Text = ""
        LabelAvanzamento.Visible = False
        GrigliaRicon.McRefresh1(False)
        Me.Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' Riga is ByRef, so callers share the cursor. When Riga is already on the last index, it
    ''' returns "EOF" without advancing; with 5 lines and Riga = 4, the result is "EOF" and Riga
    ''' stays 4. Otherwise it moves one line on and returns that line's first three characters.
    ''' </summary>
    Private Function LeggeRigaSucc(ByRef Riga As Integer, ByVal StringaRiga() As String) As String
        If Riga >= StringaRiga.Length - 1 Then
            Return "EOF"
        Else
            Riga += 1
            Return StringaRiga(Riga).Substring(0, 3)
        End If
    End Function

    ''' <summary>
    ''' Reads six digits as day, month and two-digit year. "150324" at the offset becomes
    ''' "15/03/24", which DateValue parses with the current culture, so the culture must read day
    ''' before month.
    ''' </summary>
    Private Function LeggeData(ByVal Stringa As String, ByVal Da As Integer) As Date
        Dim Gg As String = Stringa.Substring(Da, 2)
        Dim Mm As String = Stringa.Substring(Da + 2, 2)
        Dim Am As String = Stringa.Substring(Da + 4, 2)
        Return DateValue(Gg & "/" & Mm & "/" & Am)
    End Function

    ''' <summary>
    ''' The character at Da is the sign and the next 15 characters are the amount passed to
    ''' CommonExtend.ToDecimal. Only "D" negates, so "D" with 100 gives -100, and any other sign
    ''' character keeps it positive.
    ''' </summary>
    Private Function LeggeImporto(ByVal Stringa As String, ByVal Da As Integer) As Decimal
        Dim Vd As String = Stringa.Substring(Da, 1)
        Dim Importomenfiglio As Decimal = CommonExtend.ToDecimal(Stringa.Substring(Da + 1, 15))
        If Vd = "D" Then Importomenfiglio = Importomenfiglio * -1
        Return Importomenfiglio
    End Function

 
    ''' <summary>
    ''' Returns True only when the user cancels on a duplicate, which the callers treat as a signal
    ''' to stop the whole import. False means the movement was written or skipped with OK. SaldoIniz
    ''' and SaldoFinale are always passed as 0.
    ''' </summary>
    Private Function ScriveMovimentoSutabellaRicon(ByVal RsRicon As MdbSQL.Recordset, ByVal RigaFileTxt As Integer, ByVal AbiCabConto As String, ByVal SaldoIniz As Decimal,
                                                   ByVal SaldoFinale As Decimal, ByVal DtVal As Date, ByVal DtReg As Date, ByVal Importo As Decimal, ByVal CauCbi As String, ByVal NAssegno As String,
                                                   ByVal RifBanca As String, ByVal TipoRifCli As String, ByVal DescrMov As String,
                                                   ByVal Rec63_1 As String, ByVal Rec63_2 As String, ByVal Rec63_3 As String) As Boolean

        ' Runs of three or more whitespace characters in the continuations shrink to two spaces
        ' before they are stored or appended to DescrMov.
        Rec63_1 = RimuoviSpaziEccessivi(Rec63_1)
        Rec63_2 = RimuoviSpaziEccessivi(Rec63_2)
        Rec63_3 = RimuoviSpaziEccessivi(Rec63_3)
        ' A movement counts as a duplicate when db.Esiste returns True for the same account,
        ' CauCbi and RifBanca. The amount and date are not compared, and a duplicate is never
        ' written.
        If db.Esiste("Ricon", "ContoPdC", ContoPdC.Value, "CauCbi", CauCbi, "RifBanca", RifBanca) Then
            Dim DescrMovTmp As String
            DescrMovTmp = DescrMov
            If DescrMovTmp.Length > 35 Then DescrMovTmp = DescrMovTmp.Substring(1, 34)
            If MsgBox("Rif.banca " & RifBanca & vbCrLf &
                    "causale Cbi=" & CauCbi & " Importo=" & Importo.ToString & vbCrLf &
                      DescrMovTmp & vbCrLf &
                      "Premere 'Annulla' per interrompere", MsgBoxStyle.OkCancel, "Movimento già esistente: viene scartato!") = MsgBoxResult.Cancel Then
                Return True
            Else
                Return False
            End If
        Else
            'è la prima riga del file: scrivo riga con saldo ecc
            If RsRicon.NoMatch Then
                ' Added only while RsRicon.NoMatch is set. This row carries just DtReg, the
                ' account and AspRiga, and GrigliaRicon_Trovato ignores rows whose RifBanca and
                ' CauCbi are both empty.
                RsRicon.AddNew()
                RsRicon("DtReg").Value = DtReg
                RsRicon("ContoPdC").Value = ContoPdC.Value
                RsRicon("AspRiga").Value = 0
                RsRicon.Update()
            End If
            RsRicon.AddNew()
            ' Stores the 1-based position among non-empty lines: the " 62" at index 2 is saved as
            ' 3.
            RsRicon("RigaFileTxt").Value = RigaFileTxt + 1
            RsRicon("ContoPdc").Value = ContoPdC.Value
            RsRicon("AbiCabConto").Value = AbiCabConto
            RsRicon("SaldoIniz").Value = SaldoIniz
            RsRicon("SaldoFinale").Value = SaldoFinale
            RsRicon("DtVal").Value = DtVal
            RsRicon("DtReg").Value = DtReg
            RsRicon("Importo").Value = Importo
            RsRicon("CauCbi").Value = CauCbi
            RsRicon("NAssegno").Value = NAssegno
            RsRicon("RifBanca").Value = RifBanca
            RsRicon("TipoRifCli").Value = TipoRifCli
            ' The searchable description is the file description followed directly by the
            ' lowercased continuations, with no separator. The continuations are also kept
            ' unchanged in their own columns.
            RsRicon("DescrMov").Value = DescrMov & Rec63_1.ToLower & Rec63_2.ToLower & Rec63_3.ToLower
            RsRicon("Rec63_1").Value = Rec63_1
            RsRicon("Rec63_2").Value = Rec63_2
            RsRicon("Rec63_3").Value = Rec63_3
            ' AspRiga 0 marks an unlinked movement. The grid double-click treats 31 as linked, and
            ' unlinking resets it to 0.
            RsRicon("AspRiga").Value = 0
            RsRicon.Update()
            Return False
        End If


    End Function


    ''' <summary>
    ''' "A     B" becomes "A  B". Runs of one or two whitespace characters stay as they are, and
    ''' tabs and line breaks count as whitespace.
    ''' </summary>
    Function RimuoviSpaziEccessivi(input As String) As String
        Dim pattern As String = "\s{3,}"
        Dim replacement As String = "  "
        Dim regex As New Regex(pattern)
        Return regex.Replace(input, replacement)
    End Function

    Private Sub pEliminoCollegamenti_Click(sender As Object, e As EventArgs) Handles pEliminoCollegamenti.Click
        If ContoPdC.Value = "" Then
            MsgBox("Selezionare un conto banca", MsgBoxStyle.Information)
            Exit Sub
        End If
        If MsgBox("ATTENZIONE." & vbCrLf &
                          "Hai scelto di eliminare tutti i collegamenti tra movimenti banca e registrazioni contabili: " & _
                          "vuoi procedere?" & vbCrLf & vbCrLf &
                          "(con SI si perderanno le informazioni relative alla riconciliazione bancaria)", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
            EliminaTuttiICollegamenti()
            GrigliaRicon.McRefresh1(False)
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Works row by row over this account's movements: each row's RiconColleg entries are deleted
    ''' by IdRicon and its AspRiga is set back to 0. Other accounts are untouched.
    ''' </summary>
    Private Sub EliminaTuttiICollegamenti()
        'cancellazione collegamenti
        Dim Rs As New MdbSQL.Recordset
        Rs.Open(db, "Select * from Ricon  where " & Ge.cw("ContoPdC", "=", ContoPdC.Value) & " order by id", False, "", Nothing, False, False, Nothing, 30)
        While Rs.NoMatch = False
            db.Execute("DELETE FROM RiconColleg where " & Ge.cw("IdRicon", "=", Rs("Id").Value), True)
            Rs.Edit()
            Rs("Aspriga").Value = 0
            Rs.Update()
            Rs.MoveNext()
        End While
        Rs.Dispose()
    End Sub

    Private Sub pCollegaRegistrazioni_Click(sender As Object, e As EventArgs) Handles pCollegaRegistrazioni.Click
        If ContoPdC.Value = "" Then
            MsgBox("Selezionare un conto banca", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim RsR As New MdbSQL.Recordset
        Dim RsC As New MdbSQL.Recordset
        Dim RsRiconColleg As New MdbSQL.Recordset
        Dim SQLstr As String
        ' "where 1=1" opens every RiconColleg row. The recordset is handed to
        ' CollegaRegistrazioniContabili for each movement.
        RsRiconColleg.Open(db, "Select * from RiconColleg where 1=1", False, "", Nothing, False, False, Nothing, 30)
        Me.Cursor = Cursors.WaitCursor
        LabelAvanzamento.Visible = True
        LabelAvanzamento.Text = "Collegamento automatico alle registrazioni contabili in corso ... "
        LabelAvanzamento.Refresh()
        Dim Collegate As Integer = 0
        ' Only this account's movements with AspRiga 0 are attempted, so movements already linked
        ' are skipped.
        SQLstr = "Select * from Ricon WHERE " & Ge.cw("ContoPdC", "=", ContoPdC.Value) & " and AspRiga=0 order by id"
        RsR.Open(db, SQLstr, False, "", Nothing, False, False, Nothing, 30)
        ' RsC holds the same rows as RsR. Each movement is located in RsC by Id and passed on, so
        ' RsR's position, which drives the loop, stays independent of what the linking routine
        ' does with RsC.
        RsC.Open(db, "Select * from Ricon WHERE " & Ge.cw("ContoPdC", "=", ContoPdC.Value) & " and AspRiga=0 order by id", False, "", Nothing, False, False, Nothing, 30)
        While RsR.NoMatch = False
            RsC.Find("Id", RsR("id").Value)

            ' Collegate is shown as the number of linked registrations in the final message.
            CollegaRegistrazioniContabili(ContoPdC.Value, RsC, RsRiconColleg, Collegate, False, db, 15, 15)
            RsR.MoveNext()

        End While
        RsC.Dispose()
        RsR.Dispose()
        RsRiconColleg.Dispose()
        GrigliaRicon.McRefresh1(False)
        LabelAvanzamento.Visible = False
        MsgBox("Collegate n." & Collegate.ToString & " registrazioni contabili", MsgBoxStyle.Information)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Handles a double-click on a grid row identified by ID. The row's AspRiga chooses the menu: 0
    ''' offers linking, or toggles selection in multi-select mode, and 31 offers unlink, open or
    ''' test. Any other AspRiga does nothing.
    ''' </summary>
    Private Sub GrigliaRicon_Trovato(ID As Long) Handles GrigliaRicon.Trovato
        'grigliacon cliccato due volte
        Dim RsReconColleg As New MdbSQL.Recordset
        RsReconColleg.Open(db, "Select * from RiconColleg where 1=1", False, "", Nothing, False, False, Nothing, 30)


        Dim RsRiconC As New MdbSQL.Recordset
        RsRiconC.Open(db, "Select * from Ricon where " & Ge.cw("ID", "=", ID), False, "", Nothing, False, False, Nothing, 30)
        Dim DescrMov As String
        If RsRiconC.NoMatch Then
            MsgBox("Non trovo la registrazione tra i movimenti", MsgBoxStyle.Critical)
            RsRiconC.Dispose()
            RsReconColleg.Dispose()
            Exit Sub
        ElseIf RsRiconC("RifBanca").Value = "" And RsRiconC("CauCbi").Value = "" Then
            RsRiconC.Dispose()
            RsReconColleg.Dispose()
            Exit Sub
        End If
        DescrMov = RsRiconC("descrmov").Value
        ' Keeps the prompt compact: 50 characters become the first 40 plus "...".
        If DescrMov.Length > 40 Then DescrMov = DescrMov.Substring(0, 40) & "..."
        Dim contoCau, MsgBoxMsg As String
        ' Replaces the CauCbi code with its description from CauCBI for the prompt.
        contoCau = db.RicTabN("CauCBI", "descrizione", "cod", RsRiconC("caucbi").Value)
        MsgBoxMsg = "Movimento bancario " & Ge.DtToString(RsRiconC("dtreg").Value) & vbCrLf &
            contoCau & vbCrLf &
            DescrMov & vbCrLf &
            "importo " & Format(RsRiconC("importo").Value, "########0.00")

        If RsRiconC("AspRiga").Value = 0 Then
            If Not CkSelezMultipla.Checked Then
                If RsRiconC("RifBanca").Value = "" And RsRiconC("CauCbi").Value = "" Then
                    RsRiconC.Dispose()
                    RsReconColleg.Dispose()
                    Exit Sub
                End If
                ' Results 1 to 3 map to the listed actions in order. Any other result takes no
                ' action here, and the AspRiga 31 check below cannot match a row that is 0.
                Select Case Ge.McMsgbox(MsgBoxMsg, Me, New String() {"Scelta registrazione contabile da collegare", "Test collegamento", "Effettuare una nuova registrazione", "Esci"}, 170, 50)
                    Case 1
                        FrmSeltaRegCont.LbListaIdRicon.zText = ""
                        FrmSeltaRegCont.LbDescrMovDaCollegare.zText = MsgBoxMsg
                        FrmSeltaRegCont.LbImportoMovBan.Text = Format(RsRiconC("importo").Value, "########0.00")
                        FrmSeltaRegCont.LbContoPdC.Text = ContoPdC.Value
                        ' FrmSeltaRegCont receives this recordset and is shown modally. RsRiconC
                        ' is disposed only after ShowDialog returns, so that form must finish with
                        ' it before closing.
                        FrmSeltaRegCont.RsRicon = RsRiconC
                        FrmSeltaRegCont.GrigliaRegCont.Db = db
                        FrmSeltaRegCont.ShowDialog()
                        RsRiconC.Dispose()
                        RsReconColleg.Dispose()
                        Exit Sub
                    Case 2
                        Dim Collegate As Integer = 0
                        ' Runs the automatic linking on this single movement and shows the text it
                        ' returns.
                        Dim dd As String = CollegaRegistrazioniContabili(ContoPdC.Value, RsRiconC, RsReconColleg, Collegate, False, db, 15, 15)
                        MsgBox("Test collegamento:" & vbCrLf & dd, MsgBoxStyle.Information)
                        RsRiconC.Dispose()
                        RsReconColleg.Dispose()
                        Exit Sub

                    Case 3
                        ' Opens a new registration by triggering the Start form's menu item rather
                        ' than opening that form directly.
                        Start.RegistrazioniNonIvascrittureVariePrimaNotaToolStripMenuItem.PerformClick()
                        RsRiconC.Dispose()
                        RsReconColleg.Dispose()
                        Exit Sub
                End Select
            Else    ' seleziona
                Me.Cursor = Cursors.WaitCursor
                ' Toggles the selection flag and keeps LbTotSel as a running total. With LbTotSel
                ' at 100,00, selecting an amount of -30 shows 70,00, and deselecting it restores
                ' 100,00.
                If RsRiconC("Selezionato").Value = "" Then
                    RsRiconC("Selezionato").Value = "X"
                    LbTotSel.Text = Format(CommonExtend.ToDecimal(LbTotSel.Text) + RsRiconC("importo").Value, "########0.00")

                Else
                    RsRiconC("Selezionato").Value = ""
                    LbTotSel.Text = Format(CommonExtend.ToDecimal(LbTotSel.Text) - RsRiconC("importo").Value, "########0.00")

                End If
                RsRiconC.Update()
                RsRiconC.Dispose()
                RsReconColleg.Dispose()
                GrigliaRicon.McRefresh1(False)
                Me.Cursor = Cursors.Default
                Exit Sub

            End If
        End If
        If RsRiconC("AspRiga").Value = 31 Then
            Select Case Ge.McMsgbox(MsgBoxMsg, Me, New String() {"Vuoi scollegarlo?", "Vuoi aprire la registrazione contabile?", "Test collegamento", "Esci"}, 170, 50)
                Case 1
                    ' Unlinking deletes all link rows of this movement and resets AspRiga. The
                    ' grid is then reloaded and repositioned on the same ID.
                    db.Execute("DELETE FROM RiconColleg where " & Ge.cw("IdRicon", "=", RsRiconC("id").Value), True)
                    RsRiconC.Edit()
                    RsRiconC("Aspriga").Value = 0
                    RsRiconC.Update()
                    GrigliaRicon.McRefresh1(False)
                    GrigliaRicon.PosizionaNew(ID, "ID")
                    RsRiconC.Dispose()
                    RsReconColleg.Dispose()
                    Exit Sub
                Case 2
                    ' Opens the registration whose Nreg db.RicTabN reads from RiconColleg for this
                    ' movement.
                    AperturaRegistrazioneDaGriglia(db.RicTabN("RiconColleg", "Nreg", "IdRicon", RsRiconC("Id").Value), db, False)
                    RsRiconC.Dispose()
                    RsReconColleg.Dispose()
                    Exit Sub
                Case 3
                    Dim Collegate As Integer = 0
                    Dim dd As String = CollegaRegistrazioniContabili(ContoPdC.Value, RsRiconC, RsReconColleg, Collegate, False, db, 15, 15)
                    MsgBox("Test collegamento:" & vbCrLf & dd, MsgBoxStyle.Information)
                    RsRiconC.Dispose()
                    RsReconColleg.Dispose()
                    Exit Sub
            End Select
        End If
    End Sub

    Private Sub PEsportaCsv_Click(sender As Object, e As EventArgs) Handles PEsportaCsv.Click
        Dim Rs As New MdbSQL.Recordset
        Dim SQL As String

        SQL = GrigliaRicon.ZRecordSource
        ' The default grid query already ends in ORDER BY, so " order by id" is added only to a
        ' source without one.
        If SQL.IndexOf("order by", StringComparison.OrdinalIgnoreCase) < 0 Then SQL = GrigliaRicon.ZRecordSource & " order by id"
        Rs.Open(GrigliaRicon.Db, SQL, False, "", Nothing, False, False, Nothing, 30)
        ' The result of Ge.LicenzaValida is passed straight to EsportaCSV, which writes
        ' semicolon-separated values.
        Dim tuttocsv As Boolean = Ge.LicenzaValida()
        Me.Cursor = Cursors.WaitCursor
        Rs.EsportaCSV("", "Titolo Ricon", True, tuttocsv, True, ";", True, "csv", False)
        Me.Cursor = Cursors.Default
        Rs.Dispose()

    End Sub

    ''' <summary>
    ''' Sets the grid's zNomeCampoIngresso back to "ID" before reloading it.
    ''' </summary>
    Private Sub RipristinaOrdinamento_Click(sender As Object, e As EventArgs) Handles RipristinaOrdinamento.Click
        GrigliaRicon.zNomeCampoIngresso = "ID"
        GrigliaRicon.McRefresh1(False)
    End Sub

    Private Sub pStampa_Click(sender As Object, e As EventArgs) Handles pStampa.Click
        Dim MpuWin As New MpuRe2.Mpu
        Dim Titolo As String
        MpuWin.DbDitta = DbDitta
        Titolo = "Titolo Ricon"
        ' The print timestamp is added only when the INI value Varie/DataStampa evaluates to -1.
        If Val(Ge.ReadINIfile(GrigliaRicon.Db, "Varie", "DataStampa", "")) = -1 Then
            Titolo &= "   " & Now.ToString
        End If
        Dim SQL As String
        SQL = GrigliaRicon.ZRecordSource
        ' Same ordering rule as PEsportaCsv_Click: " order by id" is appended only when the grid
        ' SQL lacks an ORDER BY.
        If SQL.IndexOf("order by", StringComparison.OrdinalIgnoreCase) < 0 Then SQL = GrigliaRicon.ZRecordSource & " order by id"
        MpuWin.StampaTabella(GrigliaRicon.Db, SQL, 8.25F, True, Titolo, "")
    End Sub

    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles Filtra.Click
        GrigliaRicon.zAbilitaFiltra = True
        GrigliaRicon.McRefresh1(False)
    End Sub

    ''' <summary>
    ''' pRefresh_Click also clears Ricon.Selezionato and blanks LbTotSel when an account is set, so
    ''' switching mode starts with no selected movements. pCollega is usable only while
    ''' multi-selection is on.
    ''' </summary>
    Private Sub CkSelezMultipla_CheckedChanged(sender As Object, e As EventArgs) Handles CkSelezMultipla.CheckedChanged
        GrigliaRicon.Db.Execute("Update Movimenti set Selezionato='' where selezionato<>''", True)
        pRefresh_Click(Nothing, Nothing)
        LbTotSel.Text = ""
        If CkSelezMultipla.Checked Then
            pCollega.Enabled = True
        Else
            pCollega.Enabled = False
        End If

    End Sub

    Private Sub pCollega_Click(sender As Object, e As EventArgs) Handles pCollega.Click
        Dim SQLstr As String
        Dim Txt As String = ""
        Dim IndexSelez As Integer = 0
        ' This reads every Ricon row marked "X", across all accounts, to build a numbered list
        ' with amount, date and a 25-character description.
        SQLstr = "Select * from Ricon where Selezionato='X' order by id"
        Dim Rs As New MdbSQL.Recordset
        Rs.Open(db, SQLstr, False, "", Nothing, False, False, Nothing, 30)
        While Rs.NoMatch = False
            IndexSelez += 1
            If IndexSelez > 1 Then Txt &= vbCrLf
            Txt &= IndexSelez.ToString & ") Importo " & Format(Rs("Importo").Value, "########0.00") & "    " & Ge.DtToString(Rs("dtreg").Value)
            Txt &= vbCrLf & FunzioniComuni.TroncaStringa(Rs("descrmov").Value, 25)
            Rs.MoveNext()
        End While
        If IndexSelez = 0 Then
            MsgBox("Nessun movimento bancario selezionato", MsgBoxStyle.Information)
            Rs.Dispose()
            Exit Sub
        End If
        ' The amount passed on is the running total kept in LbTotSel by the double-click toggles,
        ' not a sum recomputed from Rs.
        Select Case Ge.McMsgbox("Selezione multipla movimenti bancari", Me, New String() {"Scelta registrazione contabile da collegare", "Esci"}, 170, 50)
            Case 1
                FrmSeltaRegCont.LbDescrMovDaCollegare.zText = Txt
                FrmSeltaRegCont.LbImportoMovBan.Text = LbTotSel.Text
                FrmSeltaRegCont.LbContoPdC.Text = ContoPdC.Value
                ' Rs is handed over after the loop has walked it to its end, and it is disposed
                ' once the modal dialog returns.
                FrmSeltaRegCont.RsRicon = Rs
                FrmSeltaRegCont.GrigliaRegCont.Db = db
                FrmSeltaRegCont.ShowDialog()
        End Select
        Rs.Dispose()

    End Sub

 
End Class
