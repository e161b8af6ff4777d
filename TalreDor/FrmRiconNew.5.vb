' Helpers for importing bank statements, either as a string grid read from a spreadsheet or as
' fixed-width text lines, and for writing each movement to the Ricon table. For grids, header
' texts are normalised and classified into a shared column map. Sampled data then decides whether
' an ambiguous column holds value dates or currency codes. The map drives per-row amount
' extraction, and the balance is searched in the rows above the header and the last rows. For text
' files, small readers take record codes, dates and signed amounts at fixed positions. The writer
' checks the account against the IBAN label, asks the user about duplicates from other files, then
' appends the row.
Imports VB = Microsoft.VisualBasic
Imports MdbSQL.Mdb
Imports GeneralCls.GeneralCls

Imports System.Data
Partial Public Class FrmRiconNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Samples the data under the value-date column to decide whether it really holds currency
    ''' codes, moving it on the map when it does; it does nothing when no value-date column is
    ''' mapped.
    ''' </summary>
    Private Sub RaffinaColonnaValutaRiconXls(ByVal Matrice(,) As String, ByVal NRighe As Integer, ByVal Mappa As MappaColRiconXls)
        If Mappa.IdxDtVal < 0 Then Return

        Dim DataCellule As Integer = 0
        Dim CurrencyCellule As Integer = 0

        ' Looks at no more than 15 rows below the header. For example, with the header at row 2
        ' and NRighe = 10, rows 3 to 9 are read.
        For r As Integer = Mappa.RigaHeader + 1 To Math.Min(NRighe - 1, Mappa.RigaHeader + 15)
            Dim Cella As String = VB.UCase(CellaRiconXls(Matrice, r, Mappa.IdxDtVal))
            If Cella = "" Then Continue For

            Dim Dt As Date
            ' The date test runs first, so a cell that parses as a date is never also counted as
            ' currency.
            If ParseDataRiconXls(Cella, Dt) Then
                DataCellule += 1
                Continue For
            End If

            ' Any three-letter uppercase code counts, and the cell was upper-cased above, so "eur"
            ' matches as well. "EURO" and "€" are listed because they are not three letters.
            If Cella = "EUR" Or Cella = "EURO" Or Cella = "€" Or Cella = "USD" Or Cella = "GBP" Or
                (Cella.Length = 3 AndAlso System.Text.RegularExpressions.Regex.IsMatch(Cella, "^[A-Z]{3}$")) Then
                CurrencyCellule += 1
            End If
        Next

        ' Ties, including no classified cells at all, leave the column as value date.
        If CurrencyCellule > DataCellule Then
            ' A currency column that is already mapped is kept; the sampled column is removed from
            ' value date in either case.
            If Mappa.IdxValutaDivisa < 0 Then Mappa.IdxValutaDivisa = Mappa.IdxDtVal
            Mappa.IdxDtVal = -1
        End If
    End Sub

    ''' <summary>
    ''' Expects h already passed through NormHeaderRiconXls. The checks run in order and the first
    ''' one that matches returns, so a header sets at most one slot; unguarded slots are overwritten
    ''' by later columns with the same header.
    ''' </summary>
    Private Sub ClassificaHeaderRiconXls(ByVal h As String, ByVal c As Integer, ByVal Mappa As MappaColRiconXls)
        If h = "data contabile" Or h = "contabile" Or h = "data registrazione" Or h = "data reg" Or h = "dtreg" Or
            h = "data operazione" Or h = "data movimento" Or h = "data" Then
            ' The first generic date column is kept, but an explicit "contabile"/"registrazione"
            ' header always takes over. For example, "data operazione" at column 0 followed by
            ' "data contabile" at column 2 leaves IdxDtReg = 2.
            If Mappa.IdxDtReg < 0 Or h.Contains("contabile") Or h.Contains("registrazione") Then
                Mappa.IdxDtReg = c
            End If
            Return
        End If

        If h = "data valuta" Or h = "dtval" Or h = "valuta contabile" Then
            Mappa.IdxDtVal = c
            Return
        End If

        If h = "div" Or h = "divisa" Or h = "currency" Then
            Mappa.IdxValutaDivisa = c
            Return
        End If

        ' A bare "valuta" only fills an empty value-date slot; RaffinaColonnaValutaRiconXls may
        ' later move it to the currency slot.
        If h = "valuta" Then
            If Mappa.IdxDtVal < 0 Then Mappa.IdxDtVal = c
            Return
        End If

        If h = "descrizione" Or h = "descr" Or h = "descrmov" Or h = "descrizione movimento" Or
            h = "causale descrizione" Or h = "dettaglio" Or h = "descrizione operazione" Then
            Mappa.IdxDescr = c
            Return
        End If

        If h = "causale abi" Or h = "cau abi" Or h = "cod causale" Or h = "cau cbi" Then
            Mappa.IdxCausale = c
            Return
        End If

        ' The prefix test catches any header starting with "cau". Headers such as "causale
        ' descrizione" or "cau abi" never get here, because earlier branches have already returned
        ' for them.
        If h = "causale" Or h = "cau" Or h = "caus" Or h.StartsWith("cau") Then
            If Mappa.IdxCausale < 0 Or h.Contains("abi") Then
                Mappa.IdxCausale = c
            End If
            Return
        End If

        If h = "saldo" Or h = "saldo euro" Or h = "saldo finale" Or h = "balance" Or h = "saldo contabile" Then
            Mappa.IdxSaldo = c
            Return
        End If

        ' The containment test needs "avere" without "dare", so a combined "dare avere" header
        ' matches neither this branch nor the next one.
        If h = "entrate" Or h = "entrata" Or h = "accrediti" Or h = "accredito" Or h = "avere" Or h = "credit" Or h = "crediti" Or h = "importo avere" Or
            (h.Contains("avere") And Not h.Contains("dare")) Then
            Mappa.IdxEntrate = c
            Return
        End If

        If h = "uscite" Or h = "uscita" Or h = "addebiti" Or h = "addebito" Or h = "dare" Or h = "debit" Or h = "debito" Or h = "importo dare" Or
            (h.Contains("dare") And Not h.Contains("avere")) Then
            Mappa.IdxUscite = c
            Return
        End If

        If h = "importo" Or h = "importo euro" Or h = "importo eur" Or h = "euro" Or h = "lordo" Or h = "netto" Or h = "amount" Or h = "importo movimento" Or h = "importo operazione" Then
            ' The stronger names ("importo", "importo euro", "euro", "lordo") override an amount
            ' column found earlier; the others only fill an empty slot.
            If Mappa.IdxImporto < 0 Or h = "lordo" Or h = "importo" Or h = "importo euro" Or h = "euro" Then
                Mappa.IdxImporto = c
            End If
            Return
        End If

        ' Partial-match fallbacks only fill slots that are still empty, and because of ElseIf a
        ' column fills at most one of them.
        If (h.Contains("data") AndAlso (h.Contains("contab") Or h.Contains("regist") Or h.Contains("operaz"))) And Mappa.IdxDtReg < 0 Then
            Mappa.IdxDtReg = c
        ElseIf h.Contains("descr") And Mappa.IdxDescr < 0 Then
            Mappa.IdxDescr = c
        ElseIf (h.Contains("importo") Or h = "euro") And Not h.Contains("dare") And Not h.Contains("avere") And Mappa.IdxImporto < 0 Then
            Mappa.IdxImporto = c
        End If
    End Sub

    ''' <summary>
    ''' Lower-cases and trims the text, drops quotes and apostrophes, turns dots, underscores and
    ''' hyphens into spaces, and collapses whitespace. For example, "Data_Reg." becomes "data reg".
    ''' A Nothing input yields "".
    ''' </summary>
    Private Function NormHeaderRiconXls(ByVal s As String) As String
        s = VB.LCase(VB.Trim(s & ""))
        s = s.Replace("""", "")
        s = s.Replace(".", " ")
        s = s.Replace("_", " ")
        s = s.Replace("-", " ")
        s = s.Replace("'", "")
        s = System.Text.RegularExpressions.Regex.Replace(s, "\s+", " ").Trim()
        Return s
    End Function

    ''' <summary>
    ''' Returns "" for a negative column or for a row or column out of bounds, so callers can pass
    ''' unmapped (-1) indices without checking them first.
    ''' </summary>
    Private Function CellaRiconXls(ByVal Matrice(,) As String, ByVal r As Integer, ByVal c As Integer) As String
        If c < 0 Then Return ""
        If r < 0 Or r > Matrice.GetUpperBound(0) Then Return ""
        If c > Matrice.GetUpperBound(1) Then Return ""
        Return VB.Trim(Matrice(r, c) & "")
    End Function

    ''' <summary>
    ''' Formats a mapped column as its header text plus index, for example 'Importo'[4], or "(no)"
    ''' when the column is unmapped.
    ''' </summary>
    Private Function ColNomeRiconXls(ByVal Matrice(,) As String, ByVal RigaHeader As Integer, ByVal Idx As Integer) As String
        If Idx < 0 Then Return "(no)"
        Return "'" & CellaRiconXls(Matrice, RigaHeader, Idx) & "'[" & Idx.ToString() & "]"
    End Function

    ''' <summary>
    ''' Separate credit and debit columns take precedence over the single amount column; the debit
    ''' value is forced negative and the two are summed. For example, an empty credit cell and a
    ''' debit of "150,00" give -150. A zero value does not count as present.
    ''' </summary>
    Private Function CalcolaImportoRigaRiconXls(ByVal Matrice(,) As String, ByVal r As Integer, ByVal Mappa As MappaColRiconXls, ByRef Importo As Decimal) As Boolean
        Importo = 0
        Dim Entr As Decimal = 0
        Dim Usc As Decimal = 0
        Dim HaEntr As Boolean = False
        Dim HaUsc As Boolean = False

        If Mappa.IdxEntrate >= 0 AndAlso ParseImportoRiconXls(CellaRiconXls(Matrice, r, Mappa.IdxEntrate), Entr) AndAlso Entr <> 0 Then HaEntr = True
        If Mappa.IdxUscite >= 0 AndAlso ParseImportoRiconXls(CellaRiconXls(Matrice, r, Mappa.IdxUscite), Usc) AndAlso Usc <> 0 Then
            HaUsc = True
            ' A debit that is already negative keeps its sign rather than being flipped.
            If Usc > 0 Then Usc = -Usc
        End If

        If HaEntr Or HaUsc Then
            Importo = Entr + Usc
            Return True
        End If

        ' Reached only when neither credit nor debit held a non-zero value; the single amount
        ' column keeps whatever sign it carries. Failure returns False with Importo left at 0.
        If Mappa.IdxImporto >= 0 AndAlso ParseImportoRiconXls(CellaRiconXls(Matrice, r, Mappa.IdxImporto), Importo) Then Return True
        Return False
    End Function

    Private Function ParseDataRiconXls(ByVal s As String, ByRef Dt As Date) As Boolean
        ' Ge.Dt010180 is the "no date" value on failure, and CercaSaldoTestualeRiconXls compares
        ' against it.
        Dt = Ge.Dt010180
        s = VB.Trim(s & "")
        If s = "" Then Return False
        Dim CultureItalian As System.Globalization.CultureInfo = New System.Globalization.CultureInfo("it-IT")
        Dim ParseStyles As System.Globalization.DateTimeStyles = System.Globalization.DateTimeStyles.AllowWhiteSpaces
        Dim fmts() As String = {"dd/MM/yyyy", "d/M/yyyy", "dd/MM/yy", "d/M/yy",
                                "dd.MM.yyyy", "d.M.yyyy",
                                "dd-MM-yyyy", "d-M-yyyy",
                                "yyyy-MM-dd",
                                "dd/MM/yyyy HH:mm:ss", "dd/MM/yyyy H:mm", "dd.MM.yyyy HH:mm:ss"}

        ' Tries the exact formats before free parsing, Italian culture before invariant, so
        ' day-first layouts win over month-first ones.
        If Date.TryParseExact(s, fmts, CultureItalian, ParseStyles, Dt) Then Return True
        If Date.TryParseExact(s, fmts, System.Globalization.CultureInfo.InvariantCulture, ParseStyles, Dt) Then Return True
        If Date.TryParse(s, CultureItalian, ParseStyles, Dt) Then Return True
        If Date.TryParse(s, System.Globalization.CultureInfo.InvariantCulture, ParseStyles, Dt) Then Return True

        Dim Num As Double
        ' The comma becomes a dot before parsing. Only numbers strictly between 20000 and 80000
        ' are read as OLE Automation date serials, so small numbers are not taken for dates.
        If Double.TryParse(s.Replace(",", "."), System.Globalization.NumberStyles.Any, System.Globalization.CultureInfo.InvariantCulture, Num) AndAlso (Num > 20000 And Num < 80000) Then
            Try
                Dt = DateTime.FromOADate(Num)
                Return True
            Catch
            End Try
        End If
        Return False
    End Function

    ''' <summary>
    ''' Returns False when nothing numeric is left. For example, "1.234,56-" gives -1234.56 through
    ''' the Italian parse.
    ''' </summary>
    Private Function ParseImportoRiconXls(ByVal s As String, ByRef Imp As Decimal) As Boolean
        Imp = 0
        s = VB.Trim(s & "")
        If s = "" Then Return False
        s = s.Replace("€", "")
        ' "EURO" is stripped before "EUR" so that no stray "O" is left behind.
        s = s.Replace("EURO", "")
        s = s.Replace("EUR", "")
        s = s.Replace("euro", "")
        ' Removes no-break spaces, plain spaces and apostrophes, so grouping such as "1 234,56"
        ' parses.
        s = s.Replace(ChrW(&HA0), "")
        s = s.Replace(" ", "")
        s = s.Replace("'", "")
        ' A lone sign left after stripping is not an amount.
        If s = "" Or s = "-" Or s = "+" Then Return False

        Dim HaSegno As Boolean = False
        ' A value in parentheses or with a trailing minus is marked negative, and both markers are
        ' removed before parsing.
        If s.StartsWith("(") AndAlso s.EndsWith(")") Then
            HaSegno = True
            s = VB.Mid(s, 2, s.Length - 2)
        End If
        If s.EndsWith("-") Then
            HaSegno = True
            s = VB.Left(s, s.Length - 1)
        End If

        Dim CultureItalian As System.Globalization.CultureInfo = New System.Globalization.CultureInfo("it-IT")
        If Decimal.TryParse(s, System.Globalization.NumberStyles.Any, CultureItalian, Imp) Then
            ' -Math.Abs keeps a value that already carries a minus negative instead of flipping
            ' it.
            If HaSegno Then Imp = -Math.Abs(Imp)
            Return True
        End If

        ' The fallback drops commas and parses as invariant, so "1,234.56" gives 1234.56 when the
        ' Italian parse fails.
        s = s.Replace(",", "")
        If Decimal.TryParse(s, System.Globalization.NumberStyles.Any, System.Globalization.CultureInfo.InvariantCulture, Imp) Then
            If HaSegno Then Imp = -Math.Abs(Imp)
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Joins the date, description and causal cells into one string and normalises it.
    ''' </summary>
    Private Function RigaSembraSaldoOTotaleRiconXls(ByVal CellaDt As String, ByVal CellaDescr As String, ByVal CellaCau As String) As Boolean
        Dim x As String = NormHeaderRiconXls(CellaDt & " " & CellaDescr & " " & CellaCau)
        If x = "" Then Return False
        ' Rifiuta esplicitamente se sembra una transazione
        If x.Contains("fattura") Or x.Contains("bonifico") Or x.Contains("pagamento") Or x.Contains("addebito") Or
            x.Contains("accredito") Or x.Contains("disposiz") Or x.Contains("commiss") Or x.Contains("ricarica") Or x.Contains("assegno") Then

            Return False
        End If
        ' Accetta se è saldo o totale
        If x = "saldo" Or x.StartsWith("saldo euro") Or x.StartsWith("saldo c c") Or x.StartsWith("saldo finale") Or x.StartsWith("saldo contabile") Or x.StartsWith("saldo del") Then
            Return True
        End If
        If x = "totale" Or x.StartsWith("totale movimenti") Or x.StartsWith("totale conto") Or x.StartsWith("totale saldo") Then Return True
        If x.StartsWith("situazione al") Or x.StartsWith("giacenza") Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Needs a balance keyword and rejects transaction words. The first dd/mm/yy(yy)-shaped date
    ''' sets DtSaldo, which is otherwise left untouched.
    ''' </summary>
    Private Function EstraiImportoSaldoDaTestoRiconXls(ByVal txt As String, ByRef Saldo As Decimal, ByRef DtSaldo As Date) As Boolean
        Dim h As String = NormHeaderRiconXls(txt)
        If Not h.Contains("saldo") AndAlso Not h.Contains("situazione al") AndAlso Not h.Contains("giacenza") Then Return False
        ' Rifiuta se contiene parole di transazione
        If h.Contains("fattura") Or h.Contains("bonifico") Or h.Contains("pagamento") Then Return False
        Dim MDt As System.Text.RegularExpressions.Match = System.Text.RegularExpressions.Regex.Match(txt, "(\d{2}[./-]\d{2}[./-]\d{2,4})")
        Dim Dt As Date
        If MDt.Success AndAlso ParseDataRiconXls(MDt.Groups(1).Value, Dt) Then DtSaldo = Dt
        ' The amount must have exactly two decimals after a comma, optionally in parentheses or
        ' with a trailing minus. No-break spaces become spaces so that space grouping matches \s.
        Dim M As System.Text.RegularExpressions.Match = System.Text.RegularExpressions.Regex.Match(txt.Replace(ChrW(&HA0), " "), "(\((?:[+-]?\d{1,3}(?:[.\s]\d{3})*(?:,\d{2})|\d+,\d{2})\)|(?:[+-]?\d{1,3}(?:[.\s]\d{3})*(?:,\d{2})|\d+,\d{2})-?)")
        If Not M.Success Then Return False
        Dim Importo As Decimal
        If Not ParseImportoRiconXls(M.Groups(1).Value, Importo) Then Return False
        Saldo = Importo
        ' Adatta il segno per i tipi "dare"/"avere"
        If h.Contains("debito") Or h.Contains("dare") Then Saldo = -Math.Abs(Saldo)
        If h.Contains("credito") Or h.Contains("avere") Then Saldo = Math.Abs(Saldo)

        Return True
    End Function

    ''' <summary>
    ''' Looks for a statement balance in text cells. The rows scanned are every row above the header
    ''' plus the last 8 rows below it. For example, with NRighe = 100 and the header at row 3, rows
    ''' 0 to 2 and 92 to 99 are scanned.
    ''' </summary>
    Private Function CercaSaldoTestualeRiconXls(ByVal Matrice(,) As String, ByVal NRighe As Integer, ByVal NCol As Integer, ByVal RigaHeader As Integer, ByRef Saldo As Decimal, ByRef DtSaldo As Date) As Boolean
        Dim Rs As New List(Of Integer)
        For r As Integer = 0 To Math.Min(RigaHeader - 1, NRighe - 1)
            Rs.Add(r)
        Next
        For r As Integer = Math.Max(RigaHeader + 1, NRighe - 8) To NRighe - 1
            If r >= 0 AndAlso Not Rs.Contains(r) Then Rs.Add(r)
        Next

        Dim DtSaldoDefault As Date = Ge.Dt010180
        ' The first pass keeps the last "situazione al" date found, as a fallback date for the
        ' balance.
        For Each r As Integer In Rs
            For c As Integer = 0 To NCol - 1
                Dim txt As String = CellaRiconXls(Matrice, r, c)
                Dim h As String = NormHeaderRiconXls(txt)
                If h.Contains("situazione al") Then
                    Dim MDt As System.Text.RegularExpressions.Match = System.Text.RegularExpressions.Regex.Match(txt, "(\d{2}[./-]\d{2}[./-]\d{2,4})")
                    Dim Dt As Date
                    If MDt.Success AndAlso ParseDataRiconXls(MDt.Groups(1).Value, Dt) Then DtSaldoDefault = Dt
                End If
            Next
        Next

        ' The second pass returns on the first cell that yields a balance, scanning the rows above
        ' the header before the bottom rows.
        For Each r As Integer In Rs
            For c As Integer = 0 To NCol - 1
                Dim Testo As String = CellaRiconXls(Matrice, r, c)

                Dim x As Date = Ge.Dt010180, s As Decimal = 0
                Dim Tr As String = NormHeaderRiconXls(Testo)
                If EstraiImportoSaldoDaTestoRiconXls(Testo, s, x) Then
                    Saldo = s
                    ' The date comes from the cell itself if present, otherwise from the
                    ' "situazione al" date, otherwise today.
                    If x <> Ge.Dt010180 Then DtSaldo = x Else If DtSaldoDefault <> Ge.Dt010180 Then DtSaldo = DtSaldoDefault Else DtSaldo = VB.Today

                    Return True
                End If

                ' A cell holding just a balance label takes the amount from the cell to its right.
                If Tr = "saldo" Or Tr.StartsWith("saldo euro") Or Tr.StartsWith("saldo finale") Then
                    If c + 1 <= Matrice.GetUpperBound(1) Then
                        Dim SImp As Decimal
                        If ParseImportoRiconXls(CellaRiconXls(Matrice, r, c + 1), SImp) Then
                            Saldo = SImp
                            If Tr.Contains("debito") Then Saldo = -Math.Abs(Saldo)
                            If DtSaldoDefault <> Ge.Dt010180 Then DtSaldo = DtSaldoDefault Else DtSaldo = VB.Today

                            Return True
                        End If
                    End If
                End If
            Next
        Next
        Return False
    End Function

    ' Legge la riga successiva del file txt
    Private Function LeggeRigaSucc(ByRef Riga As Integer, ByVal StringaRiga() As String) As String
        If Riga < (StringaRiga.Length - 1) Then
            Riga = Riga + 1
            LeggeRigaSucc = StringaRiga(Riga).Substring(0, 3)
        Else
            LeggeRigaSucc = "EOF"
        End If
    End Function

    ' Legge una data da una riga del file da importare 
    '   Stringa è la stringa che rappresenta la data da estrarre
    '   Da = la posizione di partenza
    Private Function LeggeData(ByVal Stringa As String, ByVal Da As Integer) As Date
        ' Reads six digits as day, month and two-digit year. DateValue then interprets the rebuilt
        ' string under the current culture.
        Dim Gg As String, MM As String, Aa As String
        Gg = Stringa.Substring(Da, 2)
        MM = Stringa.Substring(Da + 2, 2)
        Aa = Stringa.Substring(Da + 4, 2)
        LeggeData = DateValue(Gg & "/" & MM & "/" & Aa)
    End Function
    ' Legge un importo da una riga del file da importare 
    '   ATTENZIONE, VIENE RESTITUITO LORDO E CON IL SEGNO ========
    '   Stringa è la stringa che rappresenta l'importo da estrarre
    '   Da = la posizione di partenza
    Private Function LeggeImporto(ByVal Stringa As String, ByVal Da As Integer) As Decimal
        ' One marker character is followed by 15 amount characters; only "D" makes the amount
        ' negative.
        Dim Marca As String = Stringa.Substring(Da, 1)
        Dim Imp As Decimal = CommonExtend.ToDecimal(Stringa.Substring(Da + 1, 15))
        If Marca = "D" Then Imp = -Imp
        LeggeImporto = Imp
    End Function

    ''' <summary>
    ''' Doubles single quotes in strings for use inside SQL literals, so "l'importo" becomes
    ''' "l''importo"; other types are only converted to text.
    ''' </summary>
    Private Function RestApicidoppi(ByVal valore As Object) As String
        If TypeOf valore Is String Then
            Return valore.ToString().Replace("'", "''")
        Else
            Return valore.ToString()
        End If
    End Function

    ''' <summary>
    ''' Returns True when the account does not match or the user cancels. It returns False both when
    ''' a duplicate is skipped and when the row is written.
    ''' </summary>
    Private Function ScriveMovimentoSutabellaRicon(ByVal DtOraImport As System.DateTime, ByVal RsRicon As MdbSQL.Recordset, ByVal TipoImportRicon As String, ByVal NomeFileTxt As String, ByVal RigaFileTxt As Integer,
                                                   ByVal AbiCabConto As String, ByVal SaldoIniz As Decimal, ByVal SaldoFinale As Decimal,
                                                   ByVal DtVal As Date, ByVal DtReg As Date, ByVal Importo As Decimal, ByVal CauCbi As String, ByVal NAssegno As String,
                                                   ByVal RifBanca As String, ByVal TipoRifCli As String, ByVal DescrMov As String,
                                                   ByVal Rec63_1 As String, ByVal Rec63_2 As String, ByVal Rec63_3 As String,
                                                   ByRef StringaReport As String) As Boolean

		Dim Risp As MsgBoxResult, Scelta As Boolean

		' The file's ABI+CAB+account must appear inside the IBAN label. On a mismatch, the message
		' is shown and appended to StringaReport, and nothing is written.
		If Not (LbIban.Text.Contains(AbiCabConto)) Then
			Dim S As String
			S = "Sul file c'è Abi+Cab+Conto " & AbiCabConto & " diverso da Abi+Cab+Conto contenuto nel codice Iban " & LbIban.Text
			MsgBox(S, MsgBoxStyle.Information)
			StringaReport &= vbCrLf & S
			Return True
		End If
		' eliminiamo gli spazi ripetuti ed eccessivi
		Rec63_1 = RimuoviSpaziEccessivi(Rec63_1)
		Rec63_2 = RimuoviSpaziEccessivi(Rec63_2)
		Rec63_3 = RimuoviSpaziEccessivi(Rec63_3)

		Dim StrFineMsg As String, Rs As MdbSQL.Recordset, SqlTrovaLiko As String

		StrFineMsg = vbCrLf & vbCrLf & "Premere 'SI' per importare il movimento" & vbCrLf &
			"Premere 'NO' per non importare il movimento" & vbCrLf & "Premere 'Annulla' per interrompere ed annullare l'importazione"
		Rs = New MdbSQL.Recordset
		SqlTrovaLiko = ""
		Scelta = False
		' The three record parts are appended to DescrMov, lower-cased when the checkbox is set.
		If CkMinuscolo.Checked Then
			DescrMov &= Rec63_1.ToLower & Rec63_2.ToLower & Rec63_3.ToLower
		Else
			DescrMov &= Rec63_1 & Rec63_2 & Rec63_3
		End If
		' A duplicate matches account, registration date, causal, bank reference, description and
		' amount. Rows from the same file name are excluded, so re-importing that file does not
		' prompt.
		SqlTrovaLiko = "Select * from Ricon "
		SqlTrovaLiko &= " where " & Ge.Cw("Conto", LbConto.Text)
		SqlTrovaLiko &= " and " & Ge.Cw("DtReg", DtReg)
		SqlTrovaLiko &= " and " & Ge.Cw("CauCbi", CauCbi)
		SqlTrovaLiko &= " and " & Ge.Cw("RifBanca", RifBanca)
		SqlTrovaLiko &= " and " & Ge.Cw("DescrMov", DescrMov)
		SqlTrovaLiko &= " and " & Ge.Cw("importo", "=", Importo)
		SqlTrovaLiko &= " and " & Ge.Cw("NomeFileTxt", "<>", NomeFileTxt)
		Rs.Open(db, SqlTrovaLiko)
		If Not Rs.NoMatch Then
			' OkCancel (1) plus AbortRetryIgnore (2) adds up to the YesNoCancel value (3), which
			' matches the SI/NO/Annulla text; DefaultButton2 makes No the default.
			Risp = MsgBox("====== MOVIMENTO GIA' IMPORTATO =====" & vbCrLf &
				"riga n." & RigaFileTxt.ToString & " del file txt " & vbCrLf &
				"DtReg        " & Ge.DtToString(DtReg) & vbCrLf &
				"CauCbi       " & CauCbi & vbCrLf &
				"RifBanca     " & RifBanca & vbCrLf &
				"Importo      " & Importo.ToString & vbCrLf &
				"DescrMov" & vbCrLf & DescrMov & vbCrLf &
				"DescrMov" & vbCrLf & Rs.Field("DescrMov").Value & vbCrLf & vbCrLf & StrFineMsg, MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.OkCancel + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Critical)
			If Risp = MsgBoxResult.Cancel Then
				Rs.Dispose()
				Return True
			ElseIf Risp = MsgBoxResult.No Then
				Rs.Dispose()
				Return False
			ElseIf Risp = MsgBoxResult.Yes Then
				Scelta = True
			End If
		End If
		' The lookup recordset is released on every path that continues to the insert.
		Rs.Dispose()
		RsRicon.AddNew()
		RsRicon.Field("DtOraImport").Value = DtOraImport
		' The stored line number is the index passed in plus one.
		RsRicon.Field("RigaFileTxt").Value = RigaFileTxt + 1
		RsRicon.Field("TipoImportRicon").Value = TipoImportRicon
		RsRicon.Field("NomeFileTxt").Value = NomeFileTxt
		RsRicon.Field("Conto").Value = LbConto.Text
		RsRicon.Field("AbiCabConto").Value = AbiCabConto

		RsRicon.Field("DtVal").Value = DtVal
		RsRicon.Field("DtReg").Value = DtReg
		RsRicon.Field("Importo").Value = Importo
		RsRicon.Field("CauCbi").Value = CauCbi
		RsRicon.Field("NAssegno").Value = NAssegno
		RsRicon.Field("RifBanca").Value = RifBanca
		RsRicon.Field("TipoRifCli").Value = TipoRifCli
		RsRicon.Field("DescrMov").Value = DescrMov
		RsRicon.Field("Rec63_1").Value = Rec63_1
		RsRicon.Field("Rec63_2").Value = Rec63_2
		RsRicon.Field("Rec63_3").Value = Rec63_3
		RsRicon.Field("D").Value = Scelta
		RsRicon.Field("AspRiga").Value = 0

		' Update commits the new row; a non-duplicate row gets D = False.
		RsRicon.Update()

		Return False
	End Function

    ''' <summary>
    ''' Replaces runs of three or more whitespace characters, including tabs and newlines, with
    ''' exactly two spaces. For example, "A     B" becomes "A  B"; shorter runs are left as they
    ''' are.
    ''' </summary>
    Function RimuoviSpaziEccessivi(ByVal input As String) As String
        ' Definisci il pattern per individuare gli spazi multipli (3 o più)
        Dim pattern As String = "\s{3,}"

        ' Definisci la stringa di sostituzione (due spazi)
        Dim replacement As String = "  "
        ' Crea un'istanza di Regex
        Dim regex As New System.Text.RegularExpressions.Regex(pattern)

        ' Usa il metodo Replace di Regex per sostituire gli spazi multipli
        Return regex.Replace(input, replacement)
    End Function


End Class
