' Finds the accounting entry that matches a bank movement and records the link, and also holds
' general helpers for forms. CollegaRegistrazioniContabili reads entries of the same account and
' amount, searching first forward and then backward from the movement date.
' CercaRegistrazioneCollegabile compares the movement's description words with each entry's
' counterparty words, and the first entry that shares a word wins. Splitta and FiltraArray build
' those word lists for both sides. The other helpers send usage tracking on a background thread,
' run external programs, and set up and fill read-only DataGridView lists whose column count ties
' each row's values to the grid's columns.
Imports System.Drawing.Printing
Imports System.Text.RegularExpressions
Imports Selnora.Crypto
Imports Newtonsoft.Json.Linq
Imports System.Windows.Forms
Imports System.Xml.Serialization
Imports System.Web.Script.Serialization
Imports System.Data.OleDb
Imports System.ComponentModel

Partial Module FunzioniComuni

    ''' <summary>
    ''' Returns the found entry's text followed by the outcome text. The ByRef nCollegTrovati is
    ''' increased by one for each link found, so a caller can count links over many calls. Unless
    ''' Simulazione is set, it writes a link row into RsRiconColleg and the outcome into RsRicon.
    ''' </summary>
    Public Function CollegaRegistrazioniContabili(ContoPdc As String, _
                                                  RsRicon As MdbSQL.Recordset, _
                                                  RsRiconColleg As MdbSQL.Recordset, _
                                                  ByRef nCollegTrovati As Integer, _
                                                  Simulazione As Boolean, _
                                                  db As MdbSQL.Mdb, _
                                                  Optional ggPrima As Decimal = 15, _
                                                  Optional ggDopo As Decimal = 15) As String

        '    RsRicon:  movimento da ricondurre
        '    RsRiconColleg:  Registrazioni collegate

        Dim RegContCollegata As String = ""
        Dim Trovato As Boolean = False
        Dim CollegAuto As String = ""
        Dim StringheUguali As String = ""
        Dim Nreg As Long = 0
        Dim Posi As Integer = 0
        Dim IdMov As Long = 0
        Dim Aspriga As Integer = 0

        ' A movement with neither a bank reference nor a CBI cause is not searched and gets no
        ' record written.
        If RsRicon.Field("RifBanca").Value = "" And RsRicon.Field("CauCbi").Value = "" Then
            Return ""
        End If

        ' The description becomes the words to match, for example "BONIFICO A FAVORE DI ROSSI SRL"
        ' gives BONIFICO, FAVORE, ROSSI, SRL, because A and DI are shorter than three characters.
        Dim SplitPeriodico As String() = Splitta(RsRicon.Field("DescrMov").Value)

        ' Legal-form words such as SRL or S.A.S. are dropped, so they cannot make a match between
        ' unrelated companies.
        SplitPeriodico = FiltraArray(SplitPeriodico, "SRL", "S.R.L", "S.R.L.", "sas", "S.A.S.", "S.A.S")

        ' With DTREG on 10 March and the defaults of 15, the search window runs from 23 February
        ' to 25 March.
        Dim Dt1 As Date = DateAdd(DateInterval.Day, -ggPrima, RsRicon.Field("DTREG").Value)
        Dim dt2 As Date = DateAdd(DateInterval.Day, ggDopo, RsRicon.Field("DTREG").Value)


        '-----legge registrazioni dalla data in poi in avanti
        Dim str As String = ""
        Dim Rs As New MdbSQL.Recordset()

        str = "Select * from Q_MovPerRicon "
        str += " where riva=''  and " & Ge.Cw("CFP", "=", "P") & " And " & Ge.Cw("Conto", "=", ContoPdc)
        str &= " and " & Ge.Cw("DT", ">=", RsRicon.Field("DTREG").Value)
        str &= " and " & Ge.Cw("DT", "<=", dt2)
        ' A positive amount is matched against the debit column and anything else against the
        ' credit column with the sign flipped, so -120 looks for impoavere = 120 and zero looks
        ' for impoavere = 0.
        If RsRicon.Field("Importo").Value > 0 Then
            str += " and " & Ge.Cw("impodare", "=", RsRicon.Field("Importo").Value)
        Else
            str += " and " & Ge.Cw("impoavere", "=", RsRicon.Field("Importo").Value * -1)
        End If

        ' Ascending order puts the nearest later date first, so the closest entry on or after the
        ' movement date gets the first chance to match.
        str &= " order by dt ASC "


        Rs.Open(db, str)

        CercaRegistrazioneCollegabile(Rs, Trovato, CollegAuto, SplitPeriodico, StringheUguali, RegContCollegata, _
                                      Nreg, Posi, IdMov, Aspriga, nCollegTrovati)
        Rs.Dispose()
        ' The backward window also includes DTREG itself. Its entries sort by descending date, so
        ' the nearest earlier entry is tried first.
        If Not Trovato Then
            '----provo all'indietro, cerco data precedente
            str = "Select * from Q_MovPerRicon "

            str += " where riva=''  and " & Ge.Cw("CFP", "=", "P") & " And " & Ge.Cw("Conto", "=", ContoPdc)
            str &= " and " & Ge.Cw("DT", ">=", Dt1)
            str &= " and " & Ge.Cw("DT", "<=", RsRicon.Field("DTREG").Value)
            If RsRicon.Field("Importo").Value > 0 Then
                str += " and " & Ge.Cw("impodare", "=", RsRicon.Field("Importo").Value)
            Else
                str += " and " & Ge.Cw("impoavere", "=", RsRicon.Field("Importo").Value * -1)
            End If

            str &= " order by dt DESC "


            Rs.Open(db, str)

            CercaRegistrazioneCollegabile(Rs, Trovato, CollegAuto, SplitPeriodico, StringheUguali, RegContCollegata, _
                                          Nreg, Posi, IdMov, Aspriga, nCollegTrovati)
            Rs.Dispose()
        End If

        ' In simulation nothing is written and only the returned text reports the outcome.
        If Simulazione = False Then

            ' CercaRegistrazioneCollegabile sets "importo non trovato" only when the query returns no rows. If rows exist
            ' but no word matches, CollegAuto stays empty and this message is used.
            If CollegAuto = "" Then
                CollegAuto = "Importo trovato ma nessuna corrispondenza con cliente o fornitore"
            End If

            ' The link row stores the matched words, the entry's description, its identifiers, and
            ' the Id of the movement it belongs to.
            If Trovato Then
                RsRiconColleg.AddNew()
                RsRiconColleg.Field("StringheUguali").Value = StringheUguali
                RsRiconColleg.Field("RegContCollegata").Value = RegContCollegata
                RsRiconColleg.Field("Nreg").Value = Nreg
                RsRiconColleg.Field("posi").Value = Posi
                RsRiconColleg.Field("IdMov").Value = IdMov
                RsRiconColleg.Field("IdRicon").Value = RsRicon.Field("Id").Value
                RsRiconColleg.Update()
            End If

            ' The movement is updated whether or not a match was found. Aspriga keeps 0 when
            ' nothing matched.
            RsRicon.Edit()
            RsRicon.Field("CollegAuto").Value = CollegAuto
            RsRicon.Field("Aspriga").Value = Aspriga
            RsRicon.Update()
        End If
        ' When nothing matched, the text starts with a space because RegContCollegata is still
        ' empty.
        Return RegContCollegata & " " & CollegAuto

    End Function

    ''' <summary>
    ''' Walks the recordset from its current row and stops at the first entry sharing at least one
    ''' word with SplitDescrMov. All its results come back through the ByRef arguments, and it
    ''' returns True when any word matched.
    ''' </summary>
    Private Function CercaRegistrazioneCollegabile(RsMov As MdbSQL.Recordset, _
                          ByRef Trovato As Boolean, _
                          ByRef CollegAuto As String, _
                          ByRef SplitDescrMov As String(), _
                          ByRef StringheUguali As String, _
                          ByRef RegContCollegata As String, _
                          ByRef Nreg As Long, _
                          ByRef Posi As Integer, _
                          ByRef IdMov As Long, _
                          ByRef Aspriga As Integer, _
                          ByRef nCollegTrovati As Integer) As Boolean

        Dim numCollegamenti As Integer = 0
        ' NoMatch right after opening means the query returned no rows at all, which is the only
        ' case that sets "importo non trovato".
        If RsMov.NoMatch Then
            CollegAuto = "importo non trovato"
            GoTo Fine
        End If

        While Not RsMov.NoMatch

            Dim dtC As Object = RsMov.Field("dt").Value

            ' The entry's words come from its company names, alias, VAT number and contra account,
            ' so a VAT number or account code written in the bank description also counts as a
            ' match.
            Dim SplitC As String() = Splitta(
                CStr(RsMov.Field("RagSoc1").Value + " " + RsMov.Field("RagSoc2").Value + " " + _
                    RsMov.Field("Pseudonimo").Value + " " + RsMov.Field("Piva").Value + " " + RsMov.Field("ContoControp").Value))

            ' Only the SRL forms are removed on this side. An "sas" in the entry's names still
            ' counts only if it also survives in the description list, which drops it.
            SplitC = FiltraArray(SplitC, "SRL", "S.R.L", "S.R.L.")

            Dim e As Integer = SplitC.Count - 1

            ' Every pair is compared case-insensitively, and repeated words are counted each time.
            ' A name word that appears twice in the description adds 2.
            For i As Integer = 0 To e
                For j As Integer = 0 To SplitDescrMov.Count - 1
                    If SplitC(i).ToUpper = SplitDescrMov(j).ToUpper Then
                        numCollegamenti += 1
                        StringheUguali += SplitC(i) & " "
                    End If
                Next
            Next

            ' The count is not reset between rows, but it can only be non-zero on the row where
            ' the loop stops, so it always refers to the accepted entry.
            If numCollegamenti <> 0 Then
                Trovato = True
                CollegAuto = "SI"
                ' Prefixes the count to the words, for example "1 Rossi " becomes "1 1 Rossi " for
                ' a single match on Rossi.
                StringheUguali = numCollegamenti.ToString & " " & StringheUguali
                ' Shows the signed balance debit minus credit with two decimals, then the entry
                ' date on the line's end, and its descriptions on a second line.
                RegContCollegata = "Importo " & Format(RsMov.Field("impodare").Value - RsMov.Field("impoavere").Value, "########0.00") & _
                                    "    " & Ge.DtToString(RsMov.Field("dt").Value)
                RegContCollegata = RegContCollegata + vbCrLf + RsMov.Field("descrcau").Value + " " + RsMov.Field("descrizioneart").Value _
                                             + " " + RsMov.Field("descrizionemov").Value + " " + RsMov.Field("ragsoc1").Value
                Nreg = RsMov.Field("articolo").Value
                Posi = RsMov.Field("posi").Value
                IdMov = RsMov.Field("Idmov").Value
                Aspriga = 31
                nCollegTrovati += 1
                GoTo Fine
            End If
            RsMov.MoveNext()
        End While

Fine:

        ' The integer count converts to Boolean, so any non-zero count gives True.
        Return If(numCollegamenti, True, False)

    End Function


    ''' <summary>
    ''' Keeps the words of SplitNome in their order, duplicates included, and removes those equal to
    ''' any excluded value ignoring case.
    ''' </summary>
    Public Function FiltraArray(SplitNome() As String, ByVal ParamArray EscludiValori() As String) As String()

        Dim filtrati As New List(Of String)()
        Dim escludiLower As New List(Of String)()

        For Each v In EscludiValori : escludiLower.Add(v.ToLower()) : Next

        For Each s In SplitNome
            If Not escludiLower.Contains(s.ToLower()) Then filtrati.Add(s)
        Next

        Return filtrati.ToArray()

    End Function

    Private Function Splitta(Stringa As String) As String()

        ' Every character other than a letter, digit, underscore, whitespace or dot becomes a
        ' space before splitting on spaces. So "P.IVA:123" gives "P.IVA" and "123", and "S.R.L."
        ' stays one word.
        Dim SplitBanca As String() = Regex.Replace(Stringa, "[^\w\s.]", " ").Split({" "c}, StringSplitOptions.RemoveEmptyEntries)

        ' Words shorter than three characters are discarded, which removes articles and
        ' prepositions such as "DI" or "A".
        Return SplitBanca.Where(Function(word) word.Length >= 3).ToArray()

    End Function

    ''' <summary>
    ''' Returns an empty string for null, empty or a non-positive limit. Otherwise it cuts to
    ''' maxLength and adds "...", so ("ABCDEFG", 4) gives "ABCD...", which is three characters
    ''' longer than the limit.
    ''' </summary>
    Public Function TroncaStringa(input As String, maxLength As Integer) As String
        If String.IsNullOrEmpty(input) OrElse maxLength <= 0 Then Return String.Empty
        If input.Length <= maxLength Then Return input
        Return input.Substring(0, maxLength) & "..."
    End Function

    ''' <summary>
    ''' Records an operation of the user with the vendor's tracking service (WincogeWs.Track2): key,
    ''' company, text and kind of operation, with the licence, VAT number, version and computer. The
    ''' call runs on a background thread, so a slow or unreachable service never holds up the form,
    ''' and a failure is only logged.
    ''' </summary>
    Public Sub Track(ByVal Chiave As String, ByVal DbDitta As GeneralCls.DbDitta, ByVal Descrizione As String,
                     Optional ByVal Operazione As Utility.OperazioneTracciatura = Utility.OperazioneTracciatura.AccessoNonSpecificato)
        ' The company name is read here on the calling thread, so the worker thread only touches
        ' the copied values.
        Dim Dati As New AsyncTrackClass With {.Chiave = Chiave, .NomeDitta = DbDitta.NomeDitta, .Descrizione = Descrizione, .Operazione = Operazione}
        Dim Invio As New Threading.Thread(Sub() TrackInvia(Dati))
        ' A background thread does not keep the process alive, so a send still running when the
        ' application exits is cut off.
        Invio.IsBackground = True
        Invio.Start()
    End Sub

    Private Sub TrackInvia(ByVal Dati As AsyncTrackClass)
        Try
            ' A missing version is sent as an empty string rather than failing the call.
            Dim Versione As String = If(Utility.LOGGERINIT.Version Is Nothing, "", Utility.LOGGERINIT.Version.ToStringVer())
            Dim DatiPc As String = "*PC=" & Environment.MachineName & ",UTENTE=" & Environment.UserName
            ' The VAT number comes from the TalreDor/Licenze settings with an empty default, and
            ' the operation is sent as its numeric enum value in text.
            WincogeXml.WincogeWs.Track2(Dati.Chiave, Dati.Descrizione, Utility.Util.FirstMLicense(), Dati.NomeDitta,
                                        GetSetting("TalreDor", "Licenze", "PartitaIva", ""), Versione, DatiPc, CInt(Dati.Operazione).ToString)
        Catch ex As Exception
            myLogger.Error(ex, "Track " & Dati.Descrizione)
        End Try
    End Sub

    ''' <summary>
    ''' The bytes of an image in its own format (an image read from a JPEG file stays JPEG), for a
    ''' varbinary column.
    ''' </summary>
    Public Function ImageToByte(ByVal Img As System.Drawing.Image) As Byte()
        Return CType(New System.Drawing.ImageConverter().ConvertTo(Img, GetType(Byte())), Byte())
    End Function

    ''' <summary>
    ''' Once the grid of a row frame holds its first row, the frame is moved to Top, where it opens
    ''' from then on.
    ''' </summary>
    Public Sub ApriGrigliaOggCon(ByVal Frame As Control, ByVal Top As Integer)
        Frame.Top = Top
    End Sub

    ''' <summary>
    ''' Runs a program with its arguments and waits for it to end. Returns False only when starting
    ''' or waiting throws (the program is missing); the exit code is not checked.
    ''' </summary>
    Public Function Esegue(ByVal FileName As String, ByVal Argomenti As String) As Boolean
        Try
            ' When the shell starts no new process, Process.Start returns Nothing. WaitForExit
            ' then throws, and the function returns False.
            Using Prc As Process = Process.Start(FileName, Argomenti)
                Prc.WaitForExit()
            End Using
            Return True
        Catch ex As Exception
            myLogger.Error(ex, "Esegue " & FileName)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Holds the values of one tracking call, so they pass to the worker thread as a single object.
    ''' Each property defaults to empty or to AccessoNonSpecificato.
    ''' </summary>
    Public Class AsyncTrackClass
        Public Property Chiave As String = String.Empty
        Public Property NomeDitta As String = String.Empty
        Public Property Descrizione As String = String.Empty
        Public Property Operazione As Utility.OperazioneTracciatura = Utility.OperazioneTracciatura.AccessoNonSpecificato
    End Class

    '################################################################
    Public Sub GrigliaNewInizializza(G As DataGridView, ParamArray colonne() As ColonnaDef)
        Dim DefaultFont As New Drawing.Font("Microsoft Sans Serif", 10, FontStyle.Regular)

        ' Any previous columns and rows are cleared, and the grid becomes a read-only list with
        ' whole-row selection, no headers, and rows that grow to fit wrapped text.
        With G
            .Columns.Clear()
            .Rows.Clear()
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .RowHeadersVisible = False
            .ColumnHeadersVisible = False
            .ReadOnly = True
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
            .DefaultCellStyle.WrapMode = DataGridViewTriState.True
            .DefaultCellStyle.Font = DefaultFont
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .GridColor = Color.LightGray
            .CellBorderStyle = DataGridViewCellBorderStyle.SingleHorizontal
            .EnableHeadersVisualStyles = False
        End With

        For Each col In colonne
            ' The column name is used as both the key and the header text, and the next line looks
            ' the column up again by that name.
            G.Columns.Add(col.Nome, col.Nome)
            With G.Columns(col.Nome)
                .Width = col.Larghezza
                .DefaultCellStyle.Font = If(col.Font, DefaultFont)
                ' "DX" aligns right and "CX" centres. Any other code, including the default "SX",
                ' aligns left.
                Select Case col.Allineamento
                    Case "DX" : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    Case "CX" : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    Case Else : .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                End Select
            End With
        Next
    End Sub

    '################################################################
    Public Sub GrigliaNewAggiungiRiga(G As DataGridView, ParamArray valori() As Object)
        If G Is Nothing Then Throw New ArgumentNullException(NameOf(G))

        Dim nColonne As Integer = G.Columns.Count
        ' Each column takes three values: the value, a format and a separator. A three-column grid
        ' therefore needs exactly nine values.
        Dim attese As Integer = nColonne * 3

        If valori.Length <> attese Then
            Throw New ArgumentException($"Numero parametri non corretto: attesi {attese}, ricevuti {valori.Length}. " &
                                        "Ogni colonna richiede Valore, Formato e Separatore finale.")
        End If

        Dim cells As New List(Of Object)
        Dim idx As Integer = 0

        For col As Integer = 0 To nColonne - 1
            ' Prendo le tre componenti
            Dim valore As Object = valori(idx)
            ' A null format or separator becomes an empty string, and an empty format selects the
            ' default format of its type below.
            Dim formato As String = If(valori(idx + 1) Is Nothing, "", valori(idx + 1).ToString())
            Dim separatore As String = If(valori(idx + 2) Is Nothing, "", valori(idx + 2).ToString())
            idx += 3 '(avanzo con la colonna successiva)

            '  Il separatore è obbligatorio e non nullo
            If String.IsNullOrWhiteSpace(separatore) Then
                Throw New ArgumentException($"Separatore mancante dopo la colonna {col + 1}. Inserisci un separatore (es. ""|"").")
            End If

            Dim cellValue As String = String.Empty

            ' A null value leaves the cell empty, whatever format was given.
            If valore Is Nothing Then
                cells.Add(String.Empty)
            Else
                Select Case True
                    Case TypeOf valore Is Decimal, TypeOf valore Is [Double], TypeOf valore Is [Single],
                     TypeOf valore Is Integer, TypeOf valore Is Long
                        ' Every listed numeric type is converted to Double, and the default N2
                        ' shows two decimals with group separators in the current culture. Other
                        ' numeric types, such as Short or Byte, fall to the plain ToString case.
                        Dim dbl As Double = Convert.ToDouble(valore)
                        cellValue = If(Not String.IsNullOrWhiteSpace(formato), dbl.ToString(formato), dbl.ToString("N2"))

                    Case TypeOf valore Is Boolean
                        ' True shows a check mark and False leaves the cell blank.
                        cellValue = If(CType(valore, Boolean), "✔", "")

                    Case TypeOf valore Is Date
                        Dim dt As Date = CType(valore, Date)
                        ' In the default date format the "/" is replaced by the current culture's
                        ' date separator.
                        cellValue = If(Not String.IsNullOrWhiteSpace(formato), dt.ToString(formato), dt.ToString("dd/MM/yyyy"))

                    Case Else
                        cellValue = valore.ToString()
                End Select

                cells.Add(cellValue)
            End If
        Next

        ' The cells are added in column order, as the triples were given.
        G.Rows.Add(cells.ToArray())
    End Sub


    ' Overload per 1 colonna
    <EditorBrowsable(EditorBrowsableState.Always)>
    Public Sub GrigliaNewAggiungiRiga(G As DataGridView, valoreCol1 As Object, formatoCol1 As String, sep1 As String)
        ' These overloads for one, two and three columns pack their arguments into the array form,
        ' which checks the count against the grid's columns.
        GrigliaNewAggiungiRiga(G, {valoreCol1, formatoCol1, sep1})
    End Sub


    ' Overload per 2 colonne
    <EditorBrowsable(EditorBrowsableState.Always)>
    Public Sub GrigliaNewAggiungiRiga(G As DataGridView, valoreCol1 As Object, formatoCol1 As String, sep1 As String,
                                  valoreCol2 As Object, formatoCol2 As String, sep2 As String)
        GrigliaNewAggiungiRiga(G, {valoreCol1, formatoCol1, sep1, valoreCol2, formatoCol2, sep2})
    End Sub


    ' Overload per 3 colonne
    <EditorBrowsable(EditorBrowsableState.Always)>
    Public Sub GrigliaNewAggiungiRiga(G As DataGridView,
                                  valoreCol1 As Object, formatoCol1 As String, sep1 As String,
                                  valoreCol2 As Object, formatoCol2 As String, sep2 As String,
                                  valoreCol3 As Object, formatoCol3 As String, sep3 As String)
        GrigliaNewAggiungiRiga(G, {valoreCol1, formatoCol1, sep1, valoreCol2, formatoCol2, sep2, valoreCol3, formatoCol3, sep3})
    End Sub

    Public Class ColonnaDef
        Public Property Nome As String
        Public Property Larghezza As Integer
        Public Property Font As System.Drawing.Font
        Public Property Allineamento As String

        ''' <summary>
        ''' The alignment is upper-cased here, so "dx" and "DX" both align right. A null font makes
        ''' GrigliaNewInizializza use its default font.
        ''' </summary>
        Public Sub New(nome As String, larghezza As Integer, Optional font As System.Drawing.Font = Nothing, Optional allineamento As String = "SX")
            Me.Nome = nome
            Me.Larghezza = larghezza
            Me.Font = font
            Me.Allineamento = allineamento.ToUpper()
        End Sub
    End Class


    ' ------------- Classe interna per poter passare anche la quantità di decimali (es : 8 decimali ) 

    Public Class ValoreConDecimali
        Public Property Valore As [Object]
        Public Property Decimali As Integer

        Public Sub New(valore As [Object], decimali As Integer)
            Me.Valore = valore
            Me.Decimali = decimali
        End Sub
    End Class

End Module
