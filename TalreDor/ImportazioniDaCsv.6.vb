' Windows Forms code-behind that loads bank statement text files into the Ricon table and links
' each imported movement to accounting movements. It also holds helpers that validate CSV values
' before writing them to recordset fields, a reader for semicolon-separated CSV files, and a
' button that empties the CategorieCespiti table. Reconciliation runs in two passes. The first
' pass parses fixed-position records and appends one Ricon row per movement. The second pass
' reopens Ricon and scores every row against candidate movements by amount, date window and shared
' words. It then shows the result in a grid.
Option Explicit On 


Imports System
Imports System.Web
Imports System.IO
Imports System.Runtime.InteropServices
Imports MdbSQL
Imports GeneralCls
Imports Microsoft
Imports System.Text.RegularExpressions


Imports System.Web.Script.Serialization

Partial Public Class ImportazioniDaCsv
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Cleans the CSV value at ColonnaCsv for field NomeCampoTabellaW2 and stores it in that field.
    ''' Every problem is appended to StringaErrori, prefixed with row and column, and the method
    ''' never raises, so one bad cell does not stop the import of a row.
    ''' </summary>
    Private Sub Verifica_e_setta_Campo_New(
                         ByVal NomeCampoTabellaW2 As String, ByVal ColonnaCsv As Integer,
                         ByVal RigaCsv As Integer, ByVal StringaCampi() As String,
                         ByVal Rs As Recordset, ByRef StringaErrori As String)
        Dim Stringa As String

        Stringa = StringaCampi(ColonnaCsv)
        If Rs.Field(NomeCampoTabellaW2).tipo Is GetType(String) Then
            ' Outer double quotes are removed only when the value both starts and ends with one,
            ' so "abc" with quotes becomes abc and a value quoted on one side only is left as is.
            If Stringa <> "" AndAlso
                        (Stringa.First = Chr(34) And Stringa.Last = Chr(34)) Then Stringa = Mid(Stringa, 2, Stringa.Length - 2)
            If Stringa.Length > Rs.Field(NomeCampoTabellaW2).Lun Then
                StringaErrori &= vbCrLf & "**Riga " & RigaCsv.ToString & " col. " & ColonnaCsv.ToString & " campoW2 " & NomeCampoTabellaW2 & " più lungo di " & Rs.Field(NomeCampoTabellaW2).Lun.ToString &
                            " viene troncato valore " & Stringa
                ' Short fields are cut hard. From 30 characters up, the last three places hold an
                ' ellipsis so the result still fits: for Lun 40 and a 50-character value, 37
                ' characters plus "..." gives 40.
                If Rs.Field(NomeCampoTabellaW2).Lun < 30 Then
                    Stringa = Mid(Stringa, 1, Rs.Field(NomeCampoTabellaW2).Lun)
                Else
                    Stringa = Mid(Stringa, 1, Rs.Field(NomeCampoTabellaW2).Lun - 3) & "..."
                End If
            End If
        Else
            ' Non-string fields get numeric input only. Empty becomes 0, and non-numeric text is
            ' logged and also replaced by 0.
            If Stringa = "" Then Stringa = "0"
            If Not IsNumeric(Stringa) Then
                StringaErrori &= vbCrLf & "**Riga " & RigaCsv.ToString & " col. " & ColonnaCsv.ToString & " campoW2 " & NomeCampoTabellaW2 & " valore non numerico valore " & Stringa
                Stringa = "0"
            End If
        End If
        ' The array is a reference, so the caller's StringaCampi also sees the cleaned value.
        StringaCampi(ColonnaCsv) = Stringa
        Try
            Rs.Field(NomeCampoTabellaW2).value = StringaCampi(ColonnaCsv)
        Catch ex As Exception
            StringaErrori &= vbCrLf & "**Riga " & RigaCsv.ToString & " col. " & ColonnaCsv.ToString & " campoW2 " & NomeCampoTabellaW2 & " " & ex.Message & " valore " & Stringa
        End Try
    End Sub
    ''' <summary>
    ''' Assigns a ready value to a field without any cleaning. Conversion errors are only appended
    ''' to StringaErrori.
    ''' </summary>
    Private Sub Setta_Campo_New(ByVal NomeCampoTabellaW2 As String, ByVal Valore As String, ByVal ColonnaCsv As Integer,
                             ByVal RigaCsv As Integer, ByVal Rs As Recordset, ByRef StringaErrori As String)
        Try
            Rs.Field(NomeCampoTabellaW2).value = Valore
        Catch ex As Exception
            StringaErrori &= vbCrLf & "Riga " & RigaCsv.ToString & " col. " & ColonnaCsv.ToString & " campoW2 " & NomeCampoTabellaW2 & " valore " & Valore & " " & ex.Message
        End Try
    End Sub


    Private Sub pElimCategorieCespiti_Click(sender As Object, e As EventArgs) Handles pElimCategorieCespiti.Click
        ' DefaultButton2 makes No the default answer. The delete has no real filter and removes
        ' every category row.
        If MsgBox("Vuoi eliminare le categorie cespiti ?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
            db.Execute("delete from CategorieCespiti where 1=1", True)
        End If
    End Sub

    Private Sub apri_Click(sender As Object, e As EventArgs) Handles apri.Click
        GeneralCls.GeneralCls.Execute(FileCsv.Value)
    End Sub

    ''' <summary>
    ''' Two-pass reconciliation import. Records are dispatched by the three-character type at the
    ''' start of each line. The 61 record gives the account, a 62 record opens a movement, and up to
    ''' three following 63 records add text. Each finished movement becomes a Ricon row, and then
    ''' every Ricon row goes through CollegaMovimentiContabili.
    ''' </summary>
    Private Sub pCaricaRiconciliazione_Click(sender As Object, e As EventArgs) Handles pCaricaRiconciliazione.Click
        Dim StrRiconc As String
        Dim RawContents As String
        Dim LineeChiaroscuro() As String
        Dim Linea As String
        Dim LocLog As String


        Dim Riga As Integer
        Dim SaldoIniz As Decimal
        Dim SaldoFinale As Decimal
        Dim DtVal As Date
        Dim DtReg As Date
        Dim Importo As Decimal
        Dim CauCbi As String
        Dim NAssegno As String
        Dim RifBanca As String
        Dim TipoRifCli As String
        Dim DescrMov As String
        Dim Rec63_1 As String
        Dim Rec63_2 As String
        Dim Rec63_3 As String
        Dim AbiCabConto As String
        Dim RigaFileTxt As Integer
        Dim RiferimentoUnivoco As String

        Dim StringaErrori As String
        Dim StringaErrori1 As String
        Dim DescBase As String
        Dim ColonnaCsv As Integer
        Dim RigaCsv As Integer
        Dim NomeCampoTabellaW2 As String
        Dim Valore As String

        Dim NomeFileRicon As String
        Dim RsRicon As Recordset

        Dim FirstLine As String
        Dim TestoArray() As String
        Dim Stringa As String
        Dim TipoRecord As String
        Dim i As Integer
        Dim RiferimentoUnivocoDoc As String

        StrRiconc = "REPORT Carica Riconciliazione " & NomeFileDaBanca.Text & " " & DbDitta.NomeDitta

        If NomeFileDaBanca.Text = "" Then
            MsgBox("selezionare un file", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Not Ge.EsisteFile(NomeFileDaBanca.Text) Then
            MsgBox("Il file selezionato non esiste", MsgBoxStyle.Information)
            Exit Sub
        End If

        Try
            RawContents = File.ReadAllText(NomeFileDaBanca.Text)
        Catch ex As Exception
            MsgBox("Impossibile aprire il file" & vbLf & ex.ToString)
            Exit Sub
        End Try

        ' Riga below indexes this array of non-empty lines, not the physical lines of the file, so
        ' blank lines shift the stored RigaFileTxt.
        LineeChiaroscuro = RawContents.Split(vbCrLf, RawContents.Length, StringSplitOptions.RemoveEmptyEntries)
        If LineeChiaroscuro.Length = 0 Then
            MsgBox("File lunghezza zero, impossibile importare", MsgBoxStyle.Information)
            Exit Sub
        End If
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        ' Without truncation, new rows are appended to earlier imports, and the second pass below
        ' will score the old rows again.
        If CkAzzeroRicon.Checked = True Then
            db.Execute("Truncate Table Ricon", True)
        End If

        RsRicon = New Recordset
        RsRicon.Open(db, "Select * from Ricon order by id", False, "", Nothing, False, False, Nothing, 30)

        LabelAvanzamento.Text = "Importazione in corso ... "
        LabelAvanzamento.Refresh()
        CauCbi = ""

        Riga = 0
        ' Type codes are three characters including a leading space. The file is accepted only if
        ' it opens with one of these header types.
        Linea = LineeChiaroscuro(Riga).Substring(0, 3)
        If Linea <> " RH" And Linea <> " EC" And Linea <> " EF" Then
            MsgBox("File incompatibile, impossibile importare", MsgBoxStyle.Information)
            RsRicon.Dispose()
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Exit Sub
        End If

        Try
        ' Linea always holds the type of line Riga. Each branch must leave Linea on the next
        ' unprocessed line, because the loop dispatches again without reading.
        Do While True
            If Linea <> "EOF" Then
                If Linea = " RH" Or Linea = " EC" Or Linea = " EF" Then
                    Linea = LeggeRigaSucc(Riga, LineeChiaroscuro)
                ElseIf Linea = " 61" Then
                    ' The account identifier is 22 characters from offset 52 of the 61 record. It
                    ' is kept for all following movements until another 61 appears.
                    AbiCabConto = LineeChiaroscuro(Riga).Substring(52, 22)
                    Linea = LeggeRigaSucc(Riga, LineeChiaroscuro)
                ElseIf Linea = " 64" Then
                    Linea = LeggeRigaSucc(Riga, LineeChiaroscuro)
                ElseIf Linea = " 62" Then
                    ' Offsets in the 62 record: value date at 13, registration date at 19, sign
                    ' plus amount at 25, causale at 41, cheque number at 45, bank reference at 61,
                    ' reference type at 77 and a 34-character unique reference at 86.
                    RigaFileTxt = Riga
                    DtVal = LeggeData(LineeChiaroscuro(Riga), 13)
                    DtReg = LeggeData(LineeChiaroscuro(Riga), 19)
                    Importo = LeggeImporto(LineeChiaroscuro(Riga), 25)
                    CauCbi = LineeChiaroscuro(Riga).Substring(41, 2)
                    NAssegno = LineeChiaroscuro(Riga).Substring(45, 16)
                    RifBanca = LineeChiaroscuro(Riga).Substring(61, 16)
                    TipoRifCli = LineeChiaroscuro(Riga).Substring(77, 9)
                    RiferimentoUnivoco = LineeChiaroscuro(Riga).Substring(86, 34)
                    DescrMov = ""
                    Rec63_1 = ""
                    RiferimentoUnivocoDoc = ""
                    i = 0
                    ' Collects the 63 records that follow. Their text starts at offset 13 and is
                    ' kept in arrival order: the first fills DescrMov, the second Rec63_1, the
                    ' third RiferimentoUnivocoDoc.
                    Do While True
                        Linea = LeggeRigaSucc(Riga, LineeChiaroscuro)
                        If Linea = "EOF" Then
                            ' End of file while collecting still writes the pending movement, so
                            ' the last 62 record is not lost.
                            ScriveMovimentoSutabellaRicon(RsRicon, RigaFileTxt, AbiCabConto, 0, 0, DtVal, DtReg, Importo, CauCbi, NAssegno,
                                                     RifBanca, TipoRifCli, RiferimentoUnivoco, DescrMov, Rec63_1, RiferimentoUnivocoDoc)
                            Exit Do
                        Else
                            If Linea = " 63" Then
                                i += 1
                                If i = 1 Then
                                    DescrMov = LineeChiaroscuro(Riga).Substring(13, LineeChiaroscuro(Riga).Length - 13)
                                ElseIf i = 2 Then
                                    Rec63_1 = LineeChiaroscuro(Riga).Substring(13, LineeChiaroscuro(Riga).Length - 13)
                                ElseIf i = 3 Then
                                    RiferimentoUnivocoDoc = LineeChiaroscuro(Riga).Substring(13, LineeChiaroscuro(Riga).Length - 13)
                                Else
                                    MsgBox("troppi record 63")
                                End If

                                If CauCbi = "34" OrElse CauCbi = "Z1" OrElse CauCbi = "48" OrElse CauCbi = "ZI" OrElse CauCbi = "ZL" Then
                                    Continue Do
                                Else
                                End If
                            Else
                                ' Any non-63 line closes the movement. Linea keeps that line's
                                ' type, so the outer loop handles it, for example a new 62,
                                ' without skipping it.
                                ScriveMovimentoSutabellaRicon(RsRicon, RigaFileTxt, AbiCabConto, 0, 0, DtVal, DtReg, Importo, CauCbi, NAssegno,
                                                                                RifBanca, TipoRifCli, RiferimentoUnivoco, DescrMov, Rec63_1, RiferimentoUnivocoDoc)

                                Exit Do
                            End If
                        End If
                    Loop
                Else
                    ' An unrecognised type, as well as EOF, ends parsing. Later lines are not
                    ' read.
                    Exit Do
                End If
            Else
                Exit Do
            End If
        Loop
        Catch ex As Exception
            ' Releases the recordset and restores the cursor before rethrowing, so the form is not
            ' left busy.
            RsRicon.Dispose()
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Throw
        End Try

        RsRicon.Dispose()

        StrRiconc = StrRiconc & vbCrLf & "lavoro eseguito"
        ' The log goes to the user's Documents folder with the company name in the file name. It
        ' is rewritten on each run, not appended.
        LocLog = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\LogImportazRicon " &
                 DbDitta.NomeDitta & ".txt"
        Dim Fw As StreamWriter

        Fw = New StreamWriter(LocLog, False)
        Fw.Write(StrRiconc)
        Fw.Close()


        LabelAvanzamento.Text = ""
        FormImpostazioniAperto = ""

        RsRicon = New Recordset
        ' Reopened so the loop walks every Ricon row in id order, including rows from earlier
        ' imports.
        RsRicon.Open(db, "Select * from Ricon order by id", False, "", Nothing, False, False, Nothing, 30)

        Do While Not RsRicon.NoMatch
            CollegaMovimentiContabili(RsRicon)
            RsRicon.MoveNext()
        Loop
        RsRicon.Dispose()

        Me.Cursor = System.Windows.Forms.Cursors.Default



        ApreVisGriglia(Me.Text)

        Dim Seleziona As String

        VisGriglia.GrigliaMov.Db = db

        ' The left join keeps movements whose causale has no CauCbi entry. Their DescrCau is
        ' empty.
        Seleziona = "Select dbo.Ricon.RifBanca, dbo.Ricon.DtVal, dbo.Ricon.DtReg, dbo.Ricon.Importo, dbo.Ricon.CauCbi, " &
                    " dbo.CauCbi.Descrizione As DescrCau, dbo.Ricon.DescrMov,StringheUguali,nreg, ricon.posi, dbo.Ricon.AbiCabConto," &
                    " dbo.Ricon.RigaFileTxt, dbo.Ricon.ID, dbo.Ricon.AspRiga " &
                    " From dbo.Ricon LEFT OUTER Join " &
                    " dbo.CauCbi ON dbo.Ricon.CauCbi = dbo.CauCbi.Cod " &
                    " Order By dbo.Ricon.ID "

        VisGriglia.TabellaPerAprireConDoppioClick.Text = "Ricon"

        VisGriglia.GrigliaMov.ZRecordSource = Seleziona
        VisGriglia.GrigliaMov.zValoreIniziale = Nothing
        VisGriglia.Label1.Text = ""

        VisGriglia.GrigliaMov.McRefresh1(False)

        VisGriglia.GrigliaMov.Visible = True

    End Sub

    ''' <summary>
    ''' Looks for accounting movements matching one Ricon row. It writes the outcome into
    ''' StringheUguali, and on a word match also into Nreg, posi and Aspriga. It edits the current
    ''' row in place and does not move RsRicon.
    ''' </summary>
    Private Sub CollegaMovimentiContabili(ByVal RsRicon As Recordset)

        Dim RsQ_MovPerArticolo As Recordset

        Dim Words() As String
        Dim i As Integer
        Dim j As Integer
        Dim StringaSQL As String
        Dim dal As Date
        Dim Al As Date
        Dim NumeroStringheUguali As Integer
        Dim Univoca As Boolean
        Dim StringaUguali As String
        Dim TestoArray() As String
        Dim NomeCli() As String
        Dim StringaAppoggio As String

        ' Words are the row's description split by Splitta, so only words of four or more
        ' characters take part in matching.
        Words = Splitta(RsRicon.Field("DescrMov").value)


        RsQ_MovPerArticolo = New Recordset

        StringaSQL = "Select * from Q_MovPerArticolo where riva='' "
        ' The window runs from 30 days before to 400 days after the registration date. For DtReg
        ' 10 March, candidates from 8 February onward qualify.
        dal = DateAdd(DateInterval.Day, -30, RsRicon.Field("DTREG").value)
        StringaSQL &= " and " & Ge.Cw("DT", ">=", dal)

        Al = DateAdd(DateInterval.Day, 400, RsRicon.Field("DTREG").value)
        StringaSQL &= " and " & Ge.Cw("DT", "<=", Al)

        ' Bank sign decides the side: +200 must equal impoavere 200, while -150 must equal
        ' impodare 150. Zero falls to the impodare branch and matches impodare 0.
        If RsRicon.Field("Importo").value > 0 Then
            StringaSQL &= " and " & Ge.Cw("impoavere", "=", RsRicon.Field("Importo").value)
        Else
            StringaSQL &= " and " & Ge.Cw("impodare", "=", RsRicon.Field("Importo").value * -1)
        End If

        ' Candidates come in descending articolo order. Each one overwrites the row, so the last
        ' one processed decides the final text.
        StringaSQL &= " order by articolo desc"

        RsQ_MovPerArticolo.Open(db, StringaSQL, False, "", Nothing, False, False, Nothing, 30)

        If RsQ_MovPerArticolo.NoMatch Then
            RsRicon.Edit()
            RsRicon.Field("StringheUguali").value = "importo non trovato"
            RsRicon.Update()
        End If
        StringaAppoggio = ""
        Do While Not RsQ_MovPerArticolo.NoMatch
            ' Account description, second name and pseudonym are joined and split the same way as
            ' the bank description.
            TestoArray = Splitta(RsQ_MovPerArticolo.Field("DescrConto").value + " " + RsQ_MovPerArticolo.Field("RagSoc2").value + " " + RsQ_MovPerArticolo.Field("Pseudonimo").value)
            NumeroStringheUguali = 0
            StringaUguali = ""
            ' Every equal pair counts, case-insensitively. Words ROSSI, MARIO against ROSSI MARIO
            ' ROSSI give 3, and ROSSI is listed twice in StringaUguali.
            For i = 0 To TestoArray.Count - 1
                For j = 0 To Words.Count - 1
                    If TestoArray(i).ToUpper = Words(j).ToUpper Then
                        NumeroStringheUguali += 1
                        StringaUguali &= TestoArray(i) & " "
                    End If
                Next
            Next
            StringaAppoggio = ""
            ' A candidate with no shared word overwrites StringheUguali but leaves Nreg, posi and
            ' Aspriga. A row can keep the link of an earlier candidate while showing this message.
            If NumeroStringheUguali = 0 Then
                StringaAppoggio = "Importo trovato ma nessuna corrispondenza con cliente o fornitore"

                RsRicon.Edit()
                RsRicon.Field("StringheUguali").value = StringaAppoggio
                RsRicon.Update()
            Else
                ' Aspriga is non-zero once this row was linked, either by an earlier candidate or
                ' by an earlier run, so the asterisk marks that a link is being replaced.
                If RsRicon.Field("Aspriga").value <> 0 Then
                    StringaAppoggio = StringaAppoggio & "*"
                End If
                RsRicon.Edit()
                RsRicon.Field("StringheUguali").value = StringaAppoggio & " " & NumeroStringheUguali.ToString & " " & StringaUguali
                ' The link records the movement number and position of the latest candidate with
                ' at least one shared word.
                RsRicon.Field("Nreg").value = RsQ_MovPerArticolo.Field("articolo").value
                RsRicon.Field("posi").value = RsQ_MovPerArticolo.Field("posi").value
                RsRicon.Field("Aspriga").value = 1
                RsRicon.Update()
            End If


            RsQ_MovPerArticolo.MoveNext()
        Loop


        RsQ_MovPerArticolo.Dispose()

    End Sub


    ''' <summary>
    ''' Breaks text into comparable words. Each non-word, non-space character becomes a space, the
    ''' text is split on spaces, and words under four characters are dropped. "BONIF. ROSSI S.R.L."
    ''' gives BONIF and ROSSI.
    ''' </summary>
    Private Function Splitta(ByVal Stringa As String) As String()
        Dim TestoArray() As String
        Dim w As String


        TestoArray = Regex.Replace(Stringa, "[^\w\s]", " ").Split(New Char() {" "c},
                                              StringSplitOptions.RemoveEmptyEntries)
        'Elimina parole corte 
        Splitta = (From word In TestoArray
                    Where word.Length >= 4).ToArray

    End Function

    ''' <summary>
    ''' Advances Riga by one and returns the first three characters of that line. On the last line
    ''' it returns "EOF" and leaves Riga unchanged, so callers must stop on EOF.
    ''' </summary>
    Private Function LeggeRigaSucc(ByRef Riga As Integer, ByVal StringaRiga() As String) As String
        If Riga < StringaRiga.Length - 1 Then
            Riga += 1
            LeggeRigaSucc = StringaRiga(Riga).Substring(0, 3)
        Else
            LeggeRigaSucc = "EOF"
        End If
    End Function

    ''' <summary>
    ''' Reads six digits at Da as day, month and two-digit year, builds "dd/mm/yy" and parses it
    ''' with DateValue. The parse follows the current culture's date order and two-digit year rule,
    ''' so 150324 gives 15/03/24 only under a day-first culture.
    ''' </summary>
    Private Function LeggeData(ByVal Stringa As String,
                               ByVal Da As Integer) As Date
        Dim Giorno As String
        Dim Mese As String
        Dim Anno As String
        Giorno = Stringa.Substring(Da, 2)
        Mese = Stringa.Substring(Da + 2, 2)
        Anno = Stringa.Substring(Da + 4, 2)
        LeggeData = DateValue(Giorno & "/" & Mese & "/" & Anno)
    End Function


    ''' <summary>
    ''' The character at Da is the sign and the next 15 characters are the amount. Only "D" makes it
    ''' negative, and any other sign character leaves it positive.
    ''' </summary>
    Private Function LeggeImporto(ByVal Stringa As String,
                                  ByVal Da As Integer) As Decimal
        Dim Segno As String
        Dim Importo As Decimal
        Segno = Stringa.Substring(Da, 1)
        Importo = Stringa.Substring(Da + 1, 15).ToDecimal

        If Segno = "D" Then
            Importo *= -1
        End If

        Return Importo
    End Function
    ''' <summary>
    ''' Appends one Ricon row from already parsed values. The caller passes zero for both balances.
    ''' </summary>
    Private Sub ScriveMovimentoSutabellaRicon(ByVal RsRicon As Recordset, ByVal RigaFileTxt As Integer, ByVal AbiCabConto As String,
                              ByVal SaldoIniz As Decimal, ByVal SaldoFinale As Decimal, ByVal DtVal As Date, ByVal DtReg As Date,
                              ByVal Importo As Decimal, ByVal CauCbi As String, ByVal NAssegno As String,
                              ByVal RifBanca As String, ByVal TipoRifCli As String, ByVal DescrMov As String, ByVal Rec63_1 As String,
                              ByVal Rec63_2 As String, ByVal Rec63_3 As String)
        ' A row with the same causale and bank reference only triggers a message. The new row is
        ' still added.
        If db.Esiste("Ricon", "CauCbi", CauCbi, "RifBanca", RifBanca) Then
            MsgBox("esiste già " & CauCbi & RifBanca)
        End If

        RsRicon.AddNew()
        ' Stored as Riga plus one, so it counts from 1: a 62 record at index 4 is saved as 5.
        RsRicon.Field("RigaFileTxt").value = RigaFileTxt + 1
        RsRicon.Field("AbiCabConto").value = AbiCabConto
        RsRicon.Field("SaldoIniz").value = SaldoIniz
        RsRicon.Field("SaldoFinale").value = SaldoFinale
        RsRicon.Field("DtVal").value = DtVal
        RsRicon.Field("DtReg").value = DtReg
        RsRicon.Field("Importo").value = Importo
        RsRicon.Field("CauCbi").value = CauCbi
        RsRicon.Field("NAssegno").value = NAssegno
        RsRicon.Field("RifBanca").value = RifBanca
        RsRicon.Field("TipoRifCli").value = TipoRifCli
        ' The stored description joins the four trailing text arguments in order. From the
        ' reconciliation caller this puts the unique reference first, followed by the 63 texts.
        RsRicon.Field("DescrMov").value = DescrMov & Rec63_1 & Rec63_2 & Rec63_3
        RsRicon.Field("Rec63_1").value = Rec63_1
        RsRicon.Field("Rec63_2").value = Rec63_2
        RsRicon.Field("Rec63_3").value = Rec63_3

        RsRicon.Update()
    End Sub

    Private Sub pSelezioneFile_Click(sender As Object, e As EventArgs) Handles pSelezioneFile.Click
        Dim FileSelez As String


        ' The previous path is kept when the browse dialog returns an empty string.
        FileSelez = Ge.SfogliaFile("", NomeFileDaBanca.Text, "txt", True, "")

        If FileSelez <> "" Then
            NomeFileDaBanca.Text = FileSelez
        End If
    End Sub

    Private Sub NomeFileDaBanca_Click(sender As Object, e As EventArgs) Handles NomeFileDaBanca.Click

    End Sub

    Private Sub CkAzzeroRicon_CheckedChanged(sender As Object, e As EventArgs) Handles CkAzzeroRicon.CheckedChanged

    End Sub

    ''' <summary>
    ''' Reads the CSV named in FileCsv line by line from the index in DaRiga, counted over non-empty
    ''' lines. An index past the last line reads nothing.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim RawContents As String
        Dim LineeChiaroscuro() As String
        Dim i As Integer
        Dim j As Integer
        Dim Riga As Integer
        Dim M_Entrata As Boolean
        Dim IsCpESottoConto As Boolean
        Dim ContoFornit As Boolean
        Dim Posizio As String
        Dim ColonnaCsv As Integer
        Dim RigaCsv As Integer
        Dim NomeCampoTabellaW2 As String
        Dim ColonnaDiRiferimento As String
        Dim CampiSplittati As String()
        Dim StringaErrori As String
        Dim StringhePerCodArt As String
        Dim StringaDare As String
        Dim StringaAvere As String
        Dim StringaEsistonoI As String
        Dim NumeroDiArticolo As Integer
        Dim StringaArrayEsistono() As String
        Dim CampiO As String()
        Dim StopperValue As String

        Dim CampiCsv()() As String

        If FileCsv.Value = "" Then
            MsgBox("selezionare un file", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Not Ge.EsisteFile(FileCsv.Value) Then
            MsgBox("Il file selezionato non esiste", MsgBoxStyle.Information)
            Exit Sub
        End If

        Try
            RawContents = File.ReadAllText(FileCsv.Value)
        Catch ex As Exception
            MsgBox("Impossibile aprire il file" & vbLf & ex.ToString)
            Exit Sub
        End Try

        ' Splits the same way as the bank file, so blank lines are dropped before DaRiga is
        ' applied.
        LineeChiaroscuro = RawContents.Split(vbCrLf, RawContents.Length, StringSplitOptions.RemoveEmptyEntries)
        If LineeChiaroscuro.Length = 0 Then
            MsgBox("File incompatibile, impossibile importare", MsgBoxStyle.Information)
            Exit Sub
        End If
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor


        For i = CInt(DaRiga.Value) To LineeChiaroscuro.Length - 1

            ' Fields are separated by semicolons. A line with fewer than two fields raises when
            ' the second field is read.
            Dim Campi As String() = CommonExtend.Split(LineeChiaroscuro(i), ";")
            Dim OrdineUscita As String = Campi(0)
            Dim Ddt As String = Campi(1)
        Next

        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub

End Class
