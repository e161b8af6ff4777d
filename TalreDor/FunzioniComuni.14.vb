' Helpers for ledger articles, VAT liquidations and document types. They build display labels from
' article and document-type rows, decide which VAT amounts of a liquidation count, and print
' liquidation rows. They also check and delete definitive liquidations per period, map a period
' code to a month range, and build a parameterised INSERT. Most functions read related values
' through db.RicTabN lookups keyed by code, and each Recordset they open is disposed before they
' return. StampaLiquidazioneIva drives the VAT path: it opens the query and calls
' RestituisceSeCeProrata once over the whole set, which rewinds it; then, for each row, it calls
' CalcolaImportoIvaDaSommare and RestituisceDecrizioneLiqIva before writing the row fields.
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports Microsoft.Win32
Imports MdbSQL
Imports TalreDor.ConstSavespace
Partial Module FunzioniComuni
    ''' <summary>
    ''' Builds a multi-line label for the article on which RsArticoli is positioned: the causal
    ''' description, an optional deferred-VAT payment state, the protocol number and date with
    ''' document data, the accounts involved, the free description and any manually inserted due
    ''' dates. Articolox keys the DATEINCASSO and scadenze lookups, so it has to match the current
    ''' record.
    ''' </summary>
    Function SettaLabelDescrArt(Articolox As Long, AnnoX As Integer, TipoDocx As String, RivaX As String, TipoRiva As String, RsArticoli As Recordset, db As MdbSQL.Mdb) As String
        ' With no current record nothing else can be read, so the label is just this marker.
        If RsArticoli.NoMatch Then
            Return "non esiste"
        End If

        SettaLabelDescrArt = db.RicTabN("causaliart", "descrizione", "cod", RsArticoli("causaleart").Value)

        ' The deferred-VAT note is shown only for articles flagged EP whose register type is
        ' neither 08 nor 08A.
        If RsArticoli("EP").Value = True And (TipoRiva <> "08" And TipoRiva <> "08A") Then

            SettaLabelDescrArt = SettaLabelDescrArt & vbLf & "Fattura ad esigiblità iva differita"
            Dim RsAppo As New Recordset
            Dim ContRec As Integer = 0
            Dim PercPag As Decimal = 0
            ' Sums the paid percentages of every collection row for this article; e.g. rows of 30
            ' and 20 give " pagata 50%", while a total of 0 adds nothing.
            RsAppo.Open(db, "select * from DATEINCASSO where " & Ge.Cw("ArticoloFattPagata", "=", Articolox))
            While Not RsAppo.Eof
                PercPag = PercPag + RsAppo("percpag").Value
                ContRec = ContRec + 1
                RsAppo.MoveNext()
            End While
            RsAppo.Dispose()
            If PercPag <> 0 Then
                SettaLabelDescrArt = SettaLabelDescrArt & " pagata " & PercPag.ToString & "%"
            End If
        End If

        ' Protocol line: the number followed directly by the Est suffix, a space and the date part
        ' of Dt, then the document number and date from N_e_DT_Doc3.
        SettaLabelDescrArt = SettaLabelDescrArt + vbLf + "N.prot." + RsArticoli("NProt").Value.ToString + RsArticoli("Est").Value + " " + RsArticoli("Dt").Value.date
        SettaLabelDescrArt = SettaLabelDescrArt & " - " & N_e_DT_Doc3(RsArticoli)
        SettaLabelDescrArt = SettaLabelDescrArt & vbLf
        ' With no document type the article is shown as debit account "a" credit account, each
        ' resolved to its registry name through its cfp/cod pair. The code "DIVERSI", compared
        ' case-insensitively, is written as "diversi" instead of being looked up. With a document
        ' type only the single cfp/conto party is shown.
        If TipoDocx = "" Then
            If RsArticoli("contod").Value.ToString.ToUpper <> "DIVERSI" Then
                SettaLabelDescrArt = SettaLabelDescrArt + db.RicTabN("anagrafiche", "descrizione1", "cfp", RsArticoli("cfpD").Value, "cod", RsArticoli("contoD").Value)
            Else
                SettaLabelDescrArt = SettaLabelDescrArt & "diversi"
            End If
            SettaLabelDescrArt = SettaLabelDescrArt & " a "
            If RsArticoli("contoa").Value.ToString.ToUpper <> "DIVERSI" Then
                SettaLabelDescrArt = SettaLabelDescrArt + db.RicTabN("anagrafiche", "descrizione1", "cfp", RsArticoli("cfpA").Value, "cod", RsArticoli("contoA").Value)
            Else
                SettaLabelDescrArt = SettaLabelDescrArt & "diversi"
            End If
        Else
            SettaLabelDescrArt = SettaLabelDescrArt + db.RicTabN("anagrafiche", "descrizione1", "cfp", RsArticoli("cfp").Value, "cod", RsArticoli("conto").Value)
        End If

        If RsArticoli("descrizione").Value <> "" Then
            SettaLabelDescrArt = SettaLabelDescrArt + vbNewLine + RsArticoli("descrizione").Value
        End If
        ' Only articles linked as manually inserted receivable or payable due dates list their
        ' extra scadenze rows, one per line with date and amount.
        If RsArticoli("TipoArtCorrelato").Value = "InsManScadA" Or RsArticoli("TipoArtCorrelato").Value = "InsManScadP" Then
            Dim Condizione As String
            Dim RsScAdd As New Recordset
            Condizione = "Select * from scadenze where " & Ge.Cw("Articolo", "=", Articolox)
            RsScAdd.Open(db, Condizione)

            'Visualizzo le scadenze aggiuntive
            While RsScAdd.NoMatch = False
                SettaLabelDescrArt = SettaLabelDescrArt & vbLf & "data scad." & Ge.DtToString(RsScAdd("datascad").Value) & "  importo " & RsScAdd("importo").Value.ToString
                RsScAdd.MoveNext()
            End While
            RsScAdd.Dispose()
        End If
    End Function

    ''' <summary>
    ''' Returns the VAT amount of the current liquidation row that enters the total, or 0. The
    ''' register's SplitPay flag and type are read from registriiva. An empty type (register not
    ''' found for the row) counts the full amount. The listed types 01 to 09 count only when the row
    ''' is not EP and the register is not split payment. AV always counts, and any other type gives
    ''' 0.
    ''' </summary>
    Function CalcolaImportoIvaDaSommare(RsLiqIva As Recordset, CeProRata As Boolean, db As MdbSQL.Mdb) As Decimal
        Dim NonScorporaImporto As Boolean = db.RicTabN("registriiva", "SplitPay", "cod", RsLiqIva("RIVA").Value)

        Dim TipoRiva As String = db.RicTabN("registriIva", "tipo", "cod", RsLiqIva("RIVA").Value)
        CalcolaImportoIvaDaSommare = 0
        Select Case TipoRiva
            Case "" 'Errore nella riga riva, non attribuita propriamente
                CalcolaImportoIvaDaSommare = RsLiqIva("importo").Value
            Case "01", "02", "04", "05", "07", "08", "08A", "09"
                If RsLiqIva("EP").Value = False And Not NonScorporaImporto Then
                    CalcolaImportoIvaDaSommare = RsLiqIva("importo").Value
                End If
            ' For type 03 with EP false, the amount counts in three cases: it is reverse charge
            ' with no pro-rata in the set, neither the row nor the set has pro-rata, or the row
            ' itself is pro-rata. E.g. CeProRata True, ProRata False and revch True give 0; the
            ' same row with CeProRata False counts.
            Case "03"
                If RsLiqIva("EP").Value = False Then
                    If RsLiqIva("revch").Value = True AndAlso CeProRata = False Then
                        CalcolaImportoIvaDaSommare = RsLiqIva("importo").Value
                    End If

                    If RsLiqIva("ProRata").Value = False And CeProRata = False Then
                        CalcolaImportoIvaDaSommare = RsLiqIva("importo").Value
                    End If
                    If RsLiqIva("ProRata").Value = True Then
                        CalcolaImportoIvaDaSommare = RsLiqIva("importo").Value
                    End If
                End If
            Case "AV"
                CalcolaImportoIvaDaSommare = RsLiqIva("importo").Value
        End Select
    End Function

    ''' <summary>
    ''' Same decision as CalcolaImportoIvaDaSommare but on values already read by the caller, so
    ''' there is no database access. Unlike it, for type 03 a reverse-charge row counts even when
    ''' CeProRata is True.
    ''' </summary>
    Function RestituisceImportoIvaDaSommare(TipoRiva As String, Importo As Decimal, EP As Boolean, RevCh As Boolean, SplitPay As Boolean, ProRata As Boolean, CeProRata As Boolean) As Decimal
        RestituisceImportoIvaDaSommare = 0
        Select Case TipoRiva
            Case "" 'Errore nella riga riva, non attribuita propriamente
                RestituisceImportoIvaDaSommare = Importo
            Case "01", "02", "04", "05", "07", "08", "08A", "09"
                If EP = False And Not SplitPay Then
                    RestituisceImportoIvaDaSommare = Importo
                End If
            Case "03"
                If EP = False Then
                    If RevCh = True Then
                        RestituisceImportoIvaDaSommare = Importo
                    End If

                    If ProRata = False And CeProRata = False Then
                        RestituisceImportoIvaDaSommare = Importo
                    End If
                    If ProRata = True Then
                        RestituisceImportoIvaDaSommare = Importo
                    End If
                End If
            Case "AV"
                RestituisceImportoIvaDaSommare = Importo
        End Select
    End Function

    ''' <summary>
    ''' Reports whether any row of the set belongs to a type 03 register and is marked ProRata. It
    ''' scans from the current position and stops at the first hit. MoveFirst afterwards returns the
    ''' recordset to its first row, which callers that loop over the same set right after depend on.
    ''' </summary>
    Function RestituisceSeCeProrata(RsLiqIva As Recordset, db As MdbSQL.Mdb) As Boolean
        RestituisceSeCeProrata = False
        Dim SettoProrata As Boolean = False
        Do Until RsLiqIva.NoMatch
            If CStr(db.RicTabN("registriIva", "tipo", "cod", RsLiqIva("RIVA").Value)) = "03" And RsLiqIva("ProRata").Value = True Then
                SettoProrata = True
                Exit Do
            End If
            RsLiqIva.MoveNext()
        Loop
        RsLiqIva.MoveFirst()
        If SettoProrata = False Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Description for a liquidation row: the row's own text, or the register description when that
    ''' is empty. For type 03 reverse-charge rows " Reverse charge" is appended unless the text
    ''' already contains it in any letter case.
    ''' </summary>
    Function RestituisceDecrizioneLiqIva(RsLiqIva As Recordset, db As MdbSQL.Mdb) As String
        Dim Tipo As String = db.RicTabN("registriIva", "tipo", "cod", RsLiqIva("RIVA").Value)
        Dim ImportoDescr As String = RsLiqIva("Descrizione").Value
        If ImportoDescr = "" Then
            ImportoDescr = db.RicTabN("registriiva", "descrizione", "cod", RsLiqIva("RIVA").Value)
        End If
        If Tipo = "03" And RsLiqIva("revch").Value = True Then
            If UCase(ImportoDescr).Contains("REVERSE CHARGE") = False Then
                ImportoDescr = ImportoDescr & " Reverse charge"
            End If
        End If
        Return ImportoDescr
    End Function

    ''' <summary>
    ''' Writes one output row per record of query sq and returns True only if the query returned at
    ''' least one row. CeProRata must be computed over the whole set before the loop, because the
    ''' amount of each type 03 row depends on whether any row has pro-rata.
    ''' </summary>
    Function StampaLiquidazioneIva(sq As String, db As MdbSQL.Mdb, St As MpuRe2.Mpu, Optional EvidenzioPeriodo As Boolean = False) As Boolean
        StampaLiquidazioneIva = False
        Dim Importo As Decimal, TipoRiva As String
        Dim Rs As New Recordset, ImportoDescr As String

        Rs.Open(db, sq)
        If Rs.NoMatch = False Then
            StampaLiquidazioneIva = True
        End If
        Dim CeProRata As Boolean = RestituisceSeCeProrata(Rs, db)
        Do Until Rs.NoMatch
            Importo = CalcolaImportoIvaDaSommare(Rs, CeProRata, db)

            St.NuovaRiga()

            ImportoDescr = RestituisceDecrizioneLiqIva(Rs, db)

            ' With EvidenzioPeriodo the liquidation period description from Mesi is appended in
            ' brackets.
            If EvidenzioPeriodo = True Then ImportoDescr = ImportoDescr + "(in liquidaz. " + db.RicTabN("Mesi", "Descrizione", "Cod", Rs("MeseTrim").Value) + ")"

            St.StCampo("riva", Rs("RIVA").Value)
            St.StCampo("descrliquidazione", ImportoDescr)
            ' The raw row amount is written to XImportoLiquidazione only for registers whose code
            ' compares below "X"; other registers get no value for that field.
            If Rs("Riva").Value < "X" Then
                St.StCampo("XImportoLiquidazione", Rs("importo").Value)
            End If
            St.StCampo("ImponibileLiquidazione", Rs("Imponibile").Value)
            'Riporto in stampa anche l'importo iva normalmente detraibile o da non far figurare
            'per evidenziare l'effetto pro-rata
            St.StCampo("ImportoLiquidazione", Importo)

            St.FineRiga()

            Rs.MoveNext()
        Loop
        Rs.Dispose()

    End Function

    ''' <summary>
    ''' Lists, one per line, the descriptions of the periods of AnnoX that have no row in LiqIva.
    ''' Periods are months (tipo M) or quarters (tipo T) according to the year's IvaTrimestrale
    ''' flag. An empty string means every period has a liquidation.
    ''' </summary>
    Function VerificaLiqDefinitive(AnnoX As Integer, db As MdbSQL.Mdb) As String
        Dim SqlBase As String
        Dim RsMese As New Recordset
        Dim Stringa As String = ""
        If db.RicTabN("ANNI", "IvaTrimestrale", "ANNO", AnnoX) = False Then
            SqlBase = "Select * from mesi where tipo='M' order by cod"
        Else
            SqlBase = "Select * from mesi where tipo='T' order by cod"
        End If

        RsMese.Open(db, SqlBase)
        Do Until RsMese.NoMatch
            Dim RsAppo As New Recordset
            SqlBase = "select * from LiqIva where " & Ge.Cw("mesetrim", "=", RsMese("cod").Value) & " and " & Ge.Cw("anno", "=", AnnoX)
            RsAppo.Open(db, SqlBase)
            If RsAppo.NoMatch Then
                If Stringa <> "" Then Stringa = Stringa & vbCrLf
                Stringa = Stringa + RsMese("DESCRIZIONE").Value

            End If
            RsAppo.Dispose()
            RsMese.MoveNext()
        Loop
        RsMese.Dispose()
        Return Stringa
    End Function

    ''' <summary>
    ''' Removes definitive VAT liquidations of Annox, either for all periods or only for MeseTrim.
    ''' The LiqIva rows are read first because they hold the ids of the generated scorporo, erario
    ''' and interest articles. Those articles and their movements are deleted before the LiqIva rows
    ''' themselves, since afterwards the ids would be lost. An id of 0 means no article was
    ''' generated.
    ''' </summary>
    Sub EliminaLiquidazioneDefinitiva(TutteLeLiquidazDellAnno As Boolean, Annox As Integer, MeseTrim As String, db As MdbSQL.Mdb)
        Dim Condizione As String, RsAppo As New Recordset

        Condizione = "Select * From  LiqIva where " & Ge.Cw("anno", "=", Annox)
        If TutteLeLiquidazDellAnno = False Then
            Condizione = Condizione & " AND " & Ge.Cw("MESETRIM", "=", MeseTrim)
        End If
        RsAppo.Open(db, Condizione)
        Do Until RsAppo.NoMatch
            'Cancellazione scorporoi iva init  
            Condizione = RsAppo("RIVA").Value
            If RsAppo("ArticoloScorporo").Value <> 0 Then
                Condizione = "delete from articoli where " & Ge.Cw("Articolo", "=", RsAppo("ArticoloScorporo").Value)
                db.Execute(Condizione, True)
                Condizione = "delete from movimenti where " & Ge.Cw("Articolo", "=", RsAppo("ArticoloScorporo").Value)
                db.Execute(Condizione, True)
            End If
            'Cancellazione erario
            If RsAppo("ArticoloErario").Value <> 0 Then
                Condizione = "delete from articoli where " & Ge.Cw("Articolo", "=", RsAppo("ArticoloErario").Value)
                db.Execute(Condizione, True)
                Condizione = "delete from movimenti where " & Ge.Cw("Articolo", "=", RsAppo("ArticoloErario").Value)
                db.Execute(Condizione, True)
            End If
            'Interessi
            If RsAppo("ArticoloInteressi").Value <> 0 Then
                Condizione = "delete from articoli where " & Ge.Cw("Articolo", "=", RsAppo("ArticoloInteressi").Value)
                db.Execute(Condizione, True)
                Condizione = "delete from movimenti where " & Ge.Cw("Articolo", "=", RsAppo("ArticoloInteressi").Value)
                db.Execute(Condizione, True)
            End If

            RsAppo.MoveNext()
        Loop
        RsAppo.Dispose()


        'Cancello la riga relativa a TotalIvaPErRegistro
        Condizione = "DELETE FROM TotaliIvaPerRegistro where " & Ge.Cw("anno", "=", Annox)
        If TutteLeLiquidazDellAnno = False Then
            Condizione = Condizione & " AND " & Ge.Cw("MESETRIM", "=", MeseTrim)
        End If
        db.Execute(Condizione, True)

        Condizione = "DELETE FROM LiqIva where " & Ge.Cw("anno", "=", Annox)
        If TutteLeLiquidazDellAnno = False Then
            Condizione = Condizione & " AND " & Ge.Cw("MESETRIM", "=", MeseTrim)
        End If
        db.Execute(Condizione, True)

        'Cancello le liquidazioni provvisorie
        Condizione = "DELETE FROM UltPagRiva where " & Ge.Cw("anno", "=", Annox)
        If TutteLeLiquidazDellAnno = False Then
            Condizione = Condizione & " AND " & Ge.Cw("MESETRIM", "=", MeseTrim)
        End If
        db.Execute(Condizione, True)

    End Sub

    ''' <summary>
    ''' Converts a period code into an inclusive month range. "Z" is the whole year, 1 to 12. A code
    ''' not starting with T is a single month read by Val, e.g. "05" gives 5 to 5. T1 to T4 give
    ''' quarters, e.g. "T3" gives 7 to 9. Any other T code leaves DaMese and AaMese unchanged.
    ''' </summary>
    Sub Da_Aa_Mese(Mesetrim As String, ByRef DaMese As Integer, ByRef AaMese As Integer)
        If Mesetrim = "Z" Then
            DaMese = 1
            AaMese = 12
            Exit Sub
        End If
        If Mid(Mesetrim, 1, 1) <> "T" Then
            DaMese = Val(Mesetrim)
            AaMese = DaMese
        Else
            Select Case Mesetrim
                Case "T1"
                    DaMese = 1
                    AaMese = 3
                Case "T2"
                    DaMese = 4
                    AaMese = 6
                Case "T3"
                    DaMese = 7
                    AaMese = 9
                Case "T4"
                    DaMese = 10
                    AaMese = 12
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Returns True, after warning the user with NomeForm and the table name, when the Lock table
    ''' has a row for NomeTabella; otherwise it returns False. WITH(NOLOCK) lets the check read
    ''' without waiting on locks held by other transactions.
    ''' </summary>
    Public Function VerificaSeTabellaLockkata(ByVal db As MdbSQL.Mdb, ByVal NomeTabella As String, NomeForm As String)
        Dim Condizione As String
        Dim rs As New Recordset
        Condizione = "select tabella from Lock WITH(NOLOCK) where " & Ge.Cw("Tabella", "=", NomeTabella)
        rs.Open(db, Condizione)
        If rs.NoMatch = False Then
            MsgBox("Un altro utente sta utilizzando " & vbCrLf & NomeForm & vbCrLf & "tabella " & NomeTabella, MsgBoxStyle.Exclamation)
            rs.Dispose()
            Return True
        End If
        rs.Dispose()
        Return False
    End Function

    Public Function InsertInto(ByVal RS As MdbSQL.Recordset, ByVal Tabella As String, ByVal cmd As SqlCommand) As String
        InsertInto = "INSERT INTO " & Tabella & " ("
        Dim i As Integer
        For i = 0 To RS.Fields.Count - 1
            If RS.Field(i).Name.ToUpper <> "ID" Then
                InsertInto = InsertInto & RS.Field(i).Name & ","
            End If
        Next i
        ' Mid drops the trailing comma left by the loop before the column list is closed.
        InsertInto = Mid(InsertInto, 1, Len(InsertInto) - 1) & ") VALUES ("
        Dim myValore As Object, myTipo As Type
        For i = 0 To RS.Fields.Count - 1
            If RS.Field(i).Name.ToUpper <> "ID" Then
                myValore = RS.Field(i).Value
                myTipo = RS.Field(i).tipo
                Select Case myTipo
                    Case GetType(Date)
                        Dim Mese As Integer, Giorno As Integer, Anno As Integer
                        Mese = myValore.Month
                        Giorno = myValore.day
                        Anno = myValore.year
                        Dim DataSql As String = "'" & Anno & "-" & Mese & "-" & Giorno & "' "
                        cmd.Parameters.Add(New SqlParameter("@Param" & i, myValore))
                    Case GetType(Short), GetType(Long), GetType(Integer), GetType(Decimal)
                        cmd.Parameters.Add(New SqlParameter("@Param" & i, myValore))
                    Case GetType(String)
                        cmd.Parameters.Add(New SqlParameter("@Param" & i, myValore))
                    ' Booleans are stored as -1 for True and 0 for False.
                    Case GetType(Boolean)
                        If myValore = True Then
                            cmd.Parameters.Add(New SqlParameter("@Param" & i, -1))
                        End If
                        If myValore = False Then
                            cmd.Parameters.Add(New SqlParameter("@Param" & i, 0))
                        End If
                    Case Else
                        MsgBox("Tipo non previsto in rs.Update")
                End Select
                InsertInto = InsertInto & "@Param" & i & ","
            End If
        Next i
        InsertInto = Mid(InsertInto, 1, Len(InsertInto) - 1) & ")"
    End Function

    ''' <summary>
    ''' The settings of a document type that decide what its documents do, one per line, for the
    ''' label beside the type: kind and party, warehouse movement, VAT register, linked type and,
    ''' with a year other than 0, the last protocol number used in that year. "" for no type.
    ''' </summary>
    Public Function SettaLabelImpostazioniTipoDoc(ByVal TipoDoc As String, ByVal Anno As Integer, ByVal db As MdbSQL.Mdb) As String
        ' Each setting is read separately from TipiFatture by code. A Cfp other than C or F adds
        ' no party word, and any non-empty CS other than C reads as Scarico.
        If TipoDoc = "" Then Return ""
        Dim Cfp As String = db.RicTabN("TipiFatture", "Cfp", "Cod", TipoDoc)
        SettaLabelImpostazioniTipoDoc = "Tipologia " & db.RicTabN("TipiFatture", "TipologiaDoc", "Cod", TipoDoc)
        If Cfp = "C" Then SettaLabelImpostazioniTipoDoc &= " clienti"
        If Cfp = "F" Then SettaLabelImpostazioniTipoDoc &= " fornitori"
        Dim CS As String = db.RicTabN("TipiFatture", "CS", "Cod", TipoDoc)
        If CS <> "" Then
            SettaLabelImpostazioniTipoDoc &= vbLf & If(CS = "C", "Carico", "Scarico") & " magazzino " & db.RicTabN("TipiFatture", "Mag", "Cod", TipoDoc)
        End If
        Dim Riva As String = db.RicTabN("TipiFatture", "Riva", "Cod", TipoDoc)
        If Riva <> "" Then SettaLabelImpostazioniTipoDoc &= vbLf & "Registro iva " & Riva
        Dim TipoDocCollegato As String = db.RicTabN("TipiFatture", "TipoDocCollegato", "Cod", TipoDoc)
        If TipoDocCollegato <> "" Then SettaLabelImpostazioniTipoDoc &= vbLf & "Tipo documento collegato " & TipoDocCollegato
        If Anno <> 0 Then
            SettaLabelImpostazioniTipoDoc &= vbLf & "Ultimo n.prot. " & Anno.ToString & ": " & db.UltimoValore("Fatture", "NProt", "Anno", Anno, "TipoDoc", TipoDoc).ToString
        End If
    End Function

    ''' <summary>
    ''' Sets DaData and AaData to the first and the last date of the documents of TipoDoc, or of
    ''' all documents when TipoDoc is "" (both 01/01/1980 when there is none).
    ''' </summary>
    Public Sub LeggePrimaEdUltimaDataTipodoc(ByVal TipoDoc As String, ByRef DaData As Date, ByRef AaData As Date, ByVal db As MdbSQL.Mdb)
        ' Both dates come from Q_MovimentiPerTipoDoc; the two branches differ only in whether
        ' TipoDoc filters the rows.
        If TipoDoc = "" Then
            DaData = db.PrimoValore("Q_MovimentiPerTipoDoc", "Dt")
            AaData = db.UltimoValore("Q_MovimentiPerTipoDoc", "Dt", New Object() {}, False)
        Else
            DaData = db.PrimoValore("Q_MovimentiPerTipoDoc", "Dt", "TipoDoc", TipoDoc)
            AaData = db.UltimoValore("Q_MovimentiPerTipoDoc", "Dt", "TipoDoc", TipoDoc)
        End If
    End Sub

End Module
