' Imports customer and supplier master records from the first sheet of an Excel workbook into the
' Anagrafiche table. LeggiExcelAnagrafiche178547Xls reads the sheet through late-bound COM,
' renames headers through MappaIntestazione178547Xls and returns one dictionary per non-empty row,
' keyed by upper-case field name. ImportaAnagraficheXls178547 then takes one such dictionary,
' validates it, checks for duplicates and adds a record, writing each value through
' SettaCampoXls178547. Every message, success lines included, is appended to the StringaErrori
' string passed by reference and prefixed with the 1-based row number Riga + 1.
Imports MdbSQL
Imports GeneralCls

Partial Public Class ImportazioniDaCsv
    Inherits System.Windows.Forms.Form


#Region "Importazioni Anagrafiche Excel formato 178547"


    ''' <summary>
    ''' Returns False only when the code is missing, longer than 10 characters, incompatible with
    ''' automatic coding, or when Update throws. A VAT number already used under the same Cfp, or an
    ''' existing Cfp+Cod pair, is only reported and still returns True. Keys in Campi must be
    ''' upper-case, because ValCampo178547Xls looks them up that way.
    ''' </summary>
    Public Function ImportaAnagraficheXls178547(Cfp As String, Riga As Integer, Campi As Dictionary(Of String, String), ContoRiep As String, ByRef StringaErrori As String, CodificaAutoCliFor As Boolean, CodificaAutoCliForLunCod As Integer, db As Mdb) As Boolean
        Dim sValore As String
        Dim w_IDPaese As String
        Dim w_NumIVA As String
        Dim w_CodFisc As String
        Dim w_Pagamento As String
        Dim w_Agente As String
        Dim PivaCfErrati As String

        ImportaAnagraficheXls178547 = True

        Dim rs As New Recordset
        ' Each call reopens the whole table ordered by cfp,cod, and this recordset is used both
        ' for the Find on Cfp+Cod and for AddNew.
        rs.Open(db, "Select * from Anagrafiche order by cfp,cod", False, "", Nothing, False, False, Nothing, 30)

        sValore = ValCampo178547Xls(Campi, "COD")
        If sValore = "" Then
            StringaErrori = StringaErrori & vbCrLf & "Riga " & (Riga + 1).ToString & " *** Impossibile importare il soggetto: Manca il codice"
            ImportaAnagraficheXls178547 = False
        ElseIf Len(sValore) > 10 Then
            StringaErrori = StringaErrori & vbCrLf & "Riga " & (Riga + 1).ToString & " *** Impossibile importare il soggetto: Codice " & sValore & " troppo lungo"
            ImportaAnagraficheXls178547 = False
        Else

            If CodificaAutoCliFor Then
                ' With automatic coding the code must be numeric, contain no dot and be no longer
                ' than CodificaAutoCliForLunCod. With a length of 6, "12A" and "1234567" are
                ' rejected, while "123" is passed to Ge.RiempieDiZeriSx.
                If IsNumeric(sValore) = False Or InStr(sValore, ".") > 0 Or Len(sValore) > CodificaAutoCliForLunCod Then
                    StringaErrori = StringaErrori & vbCrLf & "Riga " & (Riga + 1).ToString & " *** Impossibile importare il soggetto: Il codice " & sValore & " non è compatibile"
                    ImportaAnagraficheXls178547 = False
                    GoTo ExitSub
                End If
                If IsNumeric(sValore) And Len(sValore) < CodificaAutoCliForLunCod Then
                    sValore = Ge.RiempieDiZeriSx(CLng(Val(sValore)), CodificaAutoCliForLunCod)
                End If
            End If
            ' The normalised code is written back so the field loop below stores it in Cod instead
            ' of the raw spreadsheet value.
            Campi("COD") = sValore


            w_IDPaese = ValCampo178547Xls(Campi, "IDPaese")

            w_NumIVA = ValCampo178547Xls(Campi, "Piva")

            PivaCfErrati = ""
            ' Adding the IDPAESE key to Campi means the field loop also writes the defaulted
            ' country to the record.
            If w_IDPaese = "" And w_NumIVA <> "" Then
                ' assegno automaticamente il valore idpaese per i soggetti con p.iva ma codice paese non indicato
                w_IDPaese = "IT"
                Campi("IDPAESE") = "IT"
            End If
            ' The VAT number is only checked for IT subjects, and a failure only adds a message.
            ' The record is still inserted and flagged "(con p.iva/cf segnalati)".
            If w_IDPaese = "IT" AndAlso (w_NumIVA <> "" And Ge.CheckPartitaIva(w_NumIVA, 0, "PARTITA IVA", True) = False) Then
                PivaCfErrati = PivaCfErrati & vbCrLf & "Riga " & (Riga + 1).ToString & " Codice " & sValore & " : p.iva " & w_NumIVA & " Errata"
            End If

            w_CodFisc = ValCampo178547Xls(Campi, "CodFisc")
            If w_CodFisc <> "" And Ge.CheckPivaOppureCodFisc(w_CodFisc, 0, "PARTITA IVA o CODICE FISCALE", True) = False Then
                PivaCfErrati = PivaCfErrati & vbCrLf & "Riga " & (Riga + 1).ToString & " Codice " & sValore & " c.f. " & w_CodFisc & " Errato"
            End If
            ' A tax code with no VAT number but with a country code is reported too. This also
            ' fires for a subject whose VAT was blank and whose country came from the sheet.
            If w_CodFisc <> "" And w_NumIVA = "" And w_IDPaese <> "" Then
                PivaCfErrati = PivaCfErrati & vbCrLf & "Riga " & (Riga + 1).ToString & " Codice " & sValore & " se indicato il codice fiscale e non la p.iva idpaese non deve essere inserito "
            End If
            If PivaCfErrati <> "" Then
                StringaErrori = StringaErrori & PivaCfErrati
            End If

            ' pagamento segnalato se non presente nella tabella pagamenti
            w_Pagamento = ValCampo178547Xls(Campi, "Pagamento")
            Dim Err_w_Pagamento As Boolean = False
            ' An unknown payment code is reported but kept, and Err_w_Pagamento adds a marker to
            ' the success message.
            If w_Pagamento <> "" AndAlso db.Esiste("Pagamento", "COD", w_Pagamento) = False Then
                StringaErrori = StringaErrori & vbCrLf & "Riga " & (Riga + 1).ToString & " Codice " & sValore & " : Pagamento " & w_Pagamento & " non presente in Pagamento (importato comunque)"
                Err_w_Pagamento = True
            End If

            ' agente segnalato se non presente nella tabella wagenti
            w_Agente = ValCampo178547Xls(Campi, "Agente")
            Dim Err_w_Agente As Boolean = False
            If w_Agente <> "" AndAlso db.Esiste("WAgenti", "COD", w_Agente) = False Then
                StringaErrori = StringaErrori & vbCrLf & "Riga " & (Riga + 1).ToString & " Codice " & sValore & " : Agente " & w_Agente & " non presente in WAgenti (importato comunque)"
                Err_w_Agente = True
            End If

            ' A VAT number already present for the same Cfp blocks the insert. The message names
            ' the existing code found by RicTabN.
            If w_NumIVA <> "" AndAlso db.Esiste("anagrafiche", "cfp", Cfp, "piva", w_NumIVA) Then
                Dim Codice_w_NumIVA As String = db.RicTabN("anagrafiche", "cod", "cfp", Cfp, "piva", w_NumIVA)
                StringaErrori = StringaErrori & vbCrLf & "Riga " & (Riga + 1).ToString & " la partita iva " & w_NumIVA & " è già presente sul codice " & Codice_w_NumIVA
            Else

                ' NoMatch after searching Cfp and Cod means the subject is new; otherwise it is
                ' only reported as already existing.
                rs.Find(New Object() {"Cfp", Cfp, "Cod", sValore})
                If rs.NoMatch = True Then
                    rs.AddNew()

                    Dim Err_Val As Integer = 0

                    rs.Field("cfp").Value = Cfp
                    For Each nomecampo As String In Campi.Keys
                        ' Spreadsheet keys are matched to real column names without regard to
                        ' case, and keys with no matching column are skipped silently. CFP, CONTO
                        ' and ID are excluded so sheet values cannot override them.
                        Dim NomeCampoReale As String = NomeCampoReale178547Xls(rs, nomecampo)
                        If NomeCampoReale <> "" AndAlso NomeCampoReale.ToUpper <> "CFP" AndAlso NomeCampoReale.ToUpper <> "CONTO" AndAlso NomeCampoReale.ToUpper <> "ID" Then
                            Err_Val = Err_Val + SettaCampoXls178547(NomeCampoReale, Campi(nomecampo), rs, Riga, StringaErrori)
                        End If
                    Next
                    ' Conto is set after the loop, so ContoRiep always wins over any sheet column.
                    rs.Field("Conto").Value = ContoRiep

                    Try
                        rs.Update()
                        Dim Segn As String = ""
                        If PivaCfErrati <> "" Then
                            Segn = Segn & " (con p.iva/cf segnalati)"
                        End If
                        If Err_w_Pagamento Then
                            Segn = Segn & " (con pagamento segnalato)"
                        End If
                        If Err_w_Agente Then
                            Segn = Segn & " (con agente segnalato)"
                        End If
                        ' Err_Val counts field warnings, and any non-zero count is treated as True
                        ' here.
                        If Err_Val Then
                            Segn = Segn & " (con segnalazioni sui campi)"
                        End If
                        StringaErrori = StringaErrori & vbCrLf & "Riga " & (Riga + 1).ToString & " Importato nuovo soggetto " & sValore & " p.iva/cf " & w_IDPaese & " " & w_NumIVA & "/" & w_CodFisc & Segn
                    Catch ex As Exception
                        StringaErrori = StringaErrori & vbCrLf & "Riga " & (Riga + 1).ToString & " NON importato (errore Update) " & sValore & " " & ex.Message
                        ImportaAnagraficheXls178547 = False
                    End Try
                Else
                    StringaErrori = StringaErrori & vbCrLf & "Riga " & (Riga + 1).ToString & " codice " & sValore & " gia esistente"
                End If
            End If
        End If
ExitSub:
        rs.Dispose()
    End Function


    ''' <summary>
    ''' Returns 1 when a warning was recorded and 0 otherwise; the value is stored either way. It
    ''' first validates by the column's tipo, then assigns. For example, "ABCDEFG" in a text column
    ''' with Lun 5 is reported and stored as "ABCDE".
    ''' </summary>
    Private Function SettaCampoXls178547(ByVal NomeCampo As String, ByVal Valore As String, ByVal Rs As Recordset, ByVal riga As Integer, ByRef StringaErrori As String) As Integer
        SettaCampoXls178547 = 0
        If Valore Is Nothing Then Valore = ""

        Select Case Rs.Field(NomeCampo).tipo

            Case GetType(String)
                ' A fully quoted value such as "Rossi" inside double quotes loses its outer quotes
                ' before the length check.
                If Valore <> "" AndAlso (Valore.First = """"c And Valore.Last = """"c) Then
                    ' elimino eventuali apici esterni
                    Valore = Valore.Substring(1, Valore.Length - 2)
                End If
                If Valore.Length > Rs.Field(NomeCampo).Lun Then
                    StringaErrori = StringaErrori & vbCrLf & "Riga " & (riga + 1).ToString & " " & NomeCampo & " " & Valore & " più lungo di  " & Rs.Field(NomeCampo).Lun.ToString
                    SettaCampoXls178547 = 1 ' non blocca l'inserimento
                End If

            Case GetType(Decimal)
                ' Cleaning turns "€ 1 234,50" into "1234,50". An empty value becomes "0", and a
                ' value that is still non-numeric is reported and replaced with "0".
                Valore = PulisciValoreNumerico178547Xls(Valore)
                If Valore = "" Then Valore = "0"
                If IsNumeric(Valore) = False Then
                    StringaErrori = StringaErrori & vbCrLf & "Riga " & (riga + 1).ToString & " " & NomeCampo & " " & Valore & " valore non numerico"
                    SettaCampoXls178547 = 1 ' non blocca l'inserimento
                    Valore = "0"
                End If

            ' Only "1" is stored as True. "SI" is reported as non-numeric and stored as False, and
            ' "2" passes the check silently but is also stored as False.
            Case GetType(Boolean)
                If Valore = "" Then Valore = "0"
                If IsNumeric(Valore) = False Then
                    StringaErrori = StringaErrori & vbCrLf & "Riga " & (riga + 1).ToString & " " & NomeCampo & " " & Valore & " valore non numerico"
                    SettaCampoXls178547 = 1 ' non blocca l'inserimento
                End If

            Case Else
                If Valore.Length > Rs.Field(NomeCampo).Lun Then
                    StringaErrori = StringaErrori & vbCrLf & "Riga " & (riga + 1).ToString & " " & NomeCampo & " " & Valore & " più lungo di  " & Rs.Field(NomeCampo).Lun.ToString
                    SettaCampoXls178547 = 1 ' non blocca l'inserimento
                End If

        End Select

        ' Aggiorna il valore troncandolo alla lunghezza del campo
        Try
            ' Text, decimal and other columns are cut to Lun and then trimmed, so a value padded
            ' with spaces can end up shorter than Lun.
            If Rs.Field(NomeCampo).tipo <> GetType(Boolean) Then
                If Valore.Length > Rs.Field(NomeCampo).Lun Then
                    Rs.Field(NomeCampo).Value = Valore.Substring(0, Rs.Field(NomeCampo).Lun).Trim
                Else
                    Rs.Field(NomeCampo).Value = Valore.Trim
                End If
            Else
                If Valore <> "1" Then
                    Rs.Field(NomeCampo).Value = False
                Else
                    Rs.Field(NomeCampo).Value = True
                End If
            End If
        Catch ex As Exception
            ' Assignment errors, such as a conversion refused by the field, are logged and counted
            ' as a warning instead of stopping the import of the row.
            StringaErrori = StringaErrori & vbCrLf & "Riga " & (riga + 1).ToString & " " & NomeCampo & " " & Valore & " " & ex.Message
            SettaCampoXls178547 = 1 ' non blocca l'inserimento
        End Try

    End Function

    ''' <summary>
    ''' Removes euro signs, "EUR", non-breaking spaces and every ordinary space, so digit groups
    ''' split by spaces join up. A Nothing value returns "".
    ''' </summary>
    Private Function PulisciValoreNumerico178547Xls(ByVal Valore As String) As String
        If Valore Is Nothing Then Return ""
        Valore = Replace(Valore, "€", "")
        Valore = Replace(Valore, "EUR", "")
        Valore = Replace(Valore, ChrW(160), " ")    ' lo 00a0 a volte viene usato come spazio invece che lo spazio 20
        ' Togliere sia gli spazzi alla fine e all'inizio, sia quelli nel mezzo
        Valore = Trim(Valore)
        Valore = Replace(Valore, " ", "")
        Return Valore
    End Function


    ''' <summary>
    ''' Looks up CodFiglio in CategorieMag without regard to case, doubling single quotes so the
    ''' value stays a valid SQL literal. It returns the stored spelling, or "" for a blank input, no
    ''' match or a query error.
    ''' </summary>
    Private Function CodFiglioCategoriaMag178547Xls(CategoriaMag As String, db As Mdb) As String
        Dim S As String = ""
        If Trim(If(CategoriaMag, "")) = "" Then Return ""
        Dim Rs As New Recordset
        Try
            Rs.Open(db, "select CodFiglio from CategorieMag where UPPER(CodFiglio)='" & UCase(Replace(Trim(CategoriaMag), "'", "''")) & "'", False, "", Nothing, False, False, Nothing, 30)
            If Rs.NoMatch = False Then
                S = Rs.Field("CodFiglio").Value & ""
            End If
        Catch
            S = ""
        Finally
            Rs.Dispose()
        End Try
        Return S
    End Function

    ''' <summary>
    ''' The name is upper-cased because the reader stores every key upper-case. A missing key or a
    ''' Nothing dictionary gives "".
    ''' </summary>
    Private Function ValCampo178547Xls(ByVal Campi As Dictionary(Of String, String), ByVal Nome As String) As String
        If Campi Is Nothing Then Return ""
        Dim NomeMaiusc As String = Nome.ToUpper
        If Campi.ContainsKey(NomeMaiusc) Then
            Return Campi(NomeMaiusc)
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Returns the recordset's own spelling of the first column whose name matches without regard
    ''' to case, or "" when none does.
    ''' </summary>
    Private Function NomeCampoReale178547Xls(Rs As Recordset, Nome As String) As String
        Dim i As Integer
        For i = 0 To Rs.Fields.Count - 1
            If StrComp(Rs.Fields(i).Name, Nome, CompareMethod.Text) = 0 Then
                Return Rs.Fields(i).Name
            End If
        Next
        Return ""
    End Function

    ''' <summary>
    ''' Returns False for a blank header, and for "Agente" when a "Cod Agente" column exists, so the
    ''' agent's name never fills the Agente field. "Cod Agente" maps to Agente, "Telefono" to Telef,
    ''' and any other header is kept as it is.
    ''' </summary>
    Private Function MappaIntestazione178547Xls(Header As String, HasCodAgente As Boolean, ByRef NomeCampo As String, ByRef NotaMap As String) As Boolean
        NomeCampo = ""
        NotaMap = ""
        Header = Trim(Header)
        If Header = "" Then Return False
        If StrComp(Header, "Cod Agente", CompareMethod.Text) = 0 Then
            NomeCampo = "Agente"
            NotaMap = "codice agente"
            Return True
        End If
        If StrComp(Header, "Agente", CompareMethod.Text) = 0 And HasCodAgente Then
            NotaMap = "nominativo; si usa Cod Agente"
            Return False
        End If
        If StrComp(Header, "Telefono", CompareMethod.Text) = 0 Then
            NomeCampo = "Telef"
            NotaMap = "alias Telefono"
            Return True
        End If
        NomeCampo = Header
        Return True
    End Function

    ''' <summary>
    ''' Opens the workbook read-only and always reads sheet 1, with headers in row 1 and data from
    ''' row 2. It returns True with the rows filled, or False with ErrMsg set.
    ''' </summary>
    Private Function LeggiExcelAnagrafiche178547Xls(Percorso As String, ByRef Intestazioni() As String, ByRef Righe As List(Of Dictionary(Of String, String)), ByRef ErrMsg As String) As Boolean
        Dim appExcel = Nothing
        Dim wkbk = Nothing
        Dim wkSheet = Nothing

        LeggiExcelAnagrafiche178547Xls = False

        Righe = New List(Of Dictionary(Of String, String))
        ErrMsg = ""

        ' intestazioni nella riga 1 e dati dalla riga 2 ---> legge sempre il foglio 1
        Try
            appExcel = CreateObject("Excel.Application")
            appExcel.Visible = False
            appExcel.DisplayAlerts = False
            wkbk = appExcel.Workbooks.Open(Percorso, False, True)
            wkSheet = wkbk.Worksheets(1)

            ' Righe e colonne effettivamente occupate
            Dim usedRange = wkSheet.UsedRange

            ' The counts come from UsedRange. At least one header row and one data row are needed,
            ' otherwise ErrMsg is set and the function returns False.
            Dim maxRow As Integer = usedRange.Rows.Count
            Dim maxCol As Integer = usedRange.Columns.Count

            If maxRow < 2 Or maxCol < 1 Then
                ErrMsg = "Foglio senza dati"
            Else
                ReDim Intestazioni(maxCol - 1)
                Dim HasCodAgente As Boolean = False
                ' Colonne (Header)
                For col As Integer = 1 To maxCol
                    Dim header As String = ""
                    Try
                        ' Text returns the cell as Excel displays it, so numbers and dates arrive
                        ' in their shown format.
                        header = Trim((wkSheet.Cells(1, col)).Text)
                    Catch
                        header = ""
                    End Try
                    Intestazioni(col - 1) = header
                    ' HasCodAgente is settled from the whole header row before any data row is
                    ' read, so the "Agente" mapping is the same for every row.
                    If StrComp(header, "Cod Agente", CompareMethod.Text) = 0 Then HasCodAgente = True
                Next

                ' Righe dalla 2a
                For row As Integer = 2 To maxRow
                    Dim dati As New Dictionary(Of String, String)

                    Dim RigaVuota As Boolean = True
                    For col As Integer = 1 To maxCol
                        Dim nomeCampo As String = Intestazioni(col - 1)
                        If nomeCampo <> "" Then
                            Dim valore As String = ""
                            Try
                                valore = Trim((wkSheet.Cells(row, col)).Text)
                            Catch
                                valore = ""
                            End Try
                            If valore <> "" Then
                                RigaVuota = False
                            End If
                            Dim NomeCampoMap As String = ""
                            Dim NotaMap As String = ""
                            If MappaIntestazione178547Xls(nomeCampo, HasCodAgente, NomeCampoMap, NotaMap) Then
                                Dim CampoMapMaiusc As String = NomeCampoMap.ToUpper
                                ' When two columns map to the same key, the first column's value
                                ' wins, except that a "Cod Agente" column always overwrites the
                                ' earlier value.
                                If Not dati.ContainsKey(CampoMapMaiusc) Then
                                    dati.Add(CampoMapMaiusc, valore)
                                Else
                                    If StrComp(nomeCampo, "Cod Agente", CompareMethod.Text) = 0 Then
                                        dati(CampoMapMaiusc) = valore
                                    End If
                                End If
                            End If
                        End If
                    Next
                    ' A row is skipped when every cell under a non-blank header is empty, even if
                    ' cells under blank headers hold data.
                    If Not RigaVuota Then Righe.Add(dati)
                Next

                LeggiExcelAnagrafiche178547Xls = True
            End If

        Catch ex As Exception
            ErrMsg = ex.Message
            LeggiExcelAnagrafiche178547Xls = False
        Finally
            Try
                ' Each cleanup step has its own Try so one failure does not skip the rest. The
                ' workbook is closed without saving and Excel is quit before the COM references
                ' are released.
                If Not wkbk Is Nothing Then wkbk.Close(False)
            Catch
            End Try
            Try
                If Not appExcel Is Nothing Then appExcel.Quit()
            Catch
            End Try
            Try
                If Not wkSheet Is Nothing Then Runtime.InteropServices.Marshal.ReleaseComObject(wkSheet)
            Catch
            End Try
            Try
                If Not wkbk Is Nothing Then Runtime.InteropServices.Marshal.ReleaseComObject(wkbk)
            Catch
            End Try
            Try
                If Not appExcel Is Nothing Then Runtime.InteropServices.Marshal.ReleaseComObject(appExcel)
            Catch
            End Try

            wkSheet = Nothing
            wkbk = Nothing
            appExcel = Nothing

            ' Forcing a collection and waiting for finalizers releases any remaining
            ' runtime-callable wrappers so the Excel process can end.
            GC.Collect()
            GC.WaitForPendingFinalizers()
        End Try
    End Function

#End Region



End Class
