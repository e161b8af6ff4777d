' Rebuilds the accounting tables for the year in AnnoX from two external data files. It first
' empties the target tables, then, if ImportaRegistrazioni is checked, loads the header, detail
' and due-date rows into DataTables and writes them back through empty recordsets used only for
' appending. Each source header is validated as a whole: its detail rows become MOVIMENTI rows,
' VAT lines also become MOVIVA rows, and for VAT-register headers the open due dates become
' SCADENZE rows, all before the ARTICOLI header itself is added. Running counters seeded from
' db.UltimoValore supply the nl and protocol numbers, so every row is created in this single pass,
' with progress and skipped or altered records reported through MemLog.
Imports GeneralCls

Partial Public Class zImportazioni
    Inherits System.Windows.Forms.Form

    Private Sub ArticoliContabili()
        ' Number of the last header actually written; after the loop it is passed to
        ' ArticoliRitenuta, and it stays 0 when no header is imported.
        Dim NumDoc As Long
        ' Counts imported headers, later increased by the result of ArticoliRitenuta, and shown in
        ' Label1 and the final log.
        Dim y As Integer
        Dim nScadenze As Integer = 0

        ' These tables are emptied before the ImportaRegistrazioni test, so even a refused import
        ' leaves them empty; the later db.Esiste check on ARTICOLI can therefore only match
        ' headers added earlier in this same run, such as a repeated NUMDOC.
        db.Execute("DELETE FROM ARTICOLI where 1=1", True)
        db.Execute("DELETE FROM MOVIVA where 1=1", True)
        db.Execute("DELETE FROM MOVIMENTI where 1=1", True)
        db.Execute("DELETE FROM SCADENZE where 1=1", True)
        db.Execute("DELETE FROM PAGAMENTI where 1=1", True)
        db.Execute("DELETE FROM FATTURE where 1=1", True)
        db.Execute("DELETE FROM FATTURE_R where 1=1", True)
        db.Execute("delete from DATEINCASSO where 1=1", True)
        db.Execute("delete from LIQIVA where 1=1", True)
        db.Execute("delete from TOTALIIVAPERREGISTRO where 1=1", True)

        ' When the box is unchecked nothing is read, the message is logged and shown, and the
        ' summary lines at the end still run with zero counts.
        If ImportaRegistrazioni.Value = False Then
            Dim msg As String = "Esistono registrazioni contabili dell'anno " & AnnoX.Value.ToString & " non compatibili, contattare l'assistenza all'indirizzo 'supporto@assistenza.example'"
            MemLog(msg, 0, "", 0)
            MsgBox(msg, MsgBoxStyle.Critical)
        Else

            Dim strCon1 As String = StrCon & NomeFileCont32
            Dim strCon2 As String = StrCon & NomeFileScad32

            Dim dt As DataTable = EN.ConverteInDataTable(strCon1, "Articoli")
            Dim dv As New DataView(dt)
            ' Only headers of the chosen year are kept, sorted by numdoc so documents are
            ' processed in number order.
            dv.RowFilter = Ge.Cw("ANNO", "=", AnnoX.Value)
            dv.Sort = "numdoc"
            Dim dt1 As DataTable = EN.ConverteInDataTable(strCon1, "MOVIMENTI")
            Dim dt2 As DataTable = EN.ConverteInDataTable(strCon2, "SCADENZE")
            Dim rs As New MdbSQL.Recordset
            ' The WHERE 1=0 condition opens each recordset with no rows; they serve only for
            ' AddNew and Update.
            rs.Open(db, "SELECT * FROM ARTICOLI WHERE 1=0", False, "", Nothing, False, False, Nothing, 30)
            Dim rs1 As New MdbSQL.Recordset
            rs1.Open(db, "SELECT * FROM MOVIMENTI WHERE 1=0", False, "", Nothing, False, False, Nothing, 30)
            Dim rs2 As New MdbSQL.Recordset
            rs2.Open(db, "SELECT * FROM MOVIVA WHERE 1=0", False, "", Nothing, False, False, Nothing, 30)
            Dim rs3 As New MdbSQL.Recordset
            rs3.Open(db, "SELECT * FROM SCADENZE WHERE 1=0", False, "", Nothing, False, False, Nothing, 30)
            ' nProt is the last protocol for the year; it is incremented before each use on
            ' headers without a VAT register, so with a last value of 41 the first such header
            ' gets 42.
            Dim nProt As Integer = db.UltimoValore("articoli", "Articolo", New Object() {"Anno", AnnoX.Value}, False)
            ' The nl counters work the same way: incremented before assignment, so each new row
            ' gets the stored last value plus one.
            Dim nlMovimenti As Long = db.UltimoValore("movimenti", "nl", New Object() {}, False)
            Dim nlMoviVa As Long = db.UltimoValore("moviva", "nl", New Object() {}, False)
            Dim nlScadenze As Long = db.UltimoValore("moviva", "nl", New Object() {}, False)

            MemLog("Importazione REGISTRAZIONI CONTABILI dell'anno " & AnnoX.Value.ToString, 0, "", 0)
            If dv.Count = 0 Then
                MemLog("*** *** *** NON ESISTE NESSUNA REGISTRAZIONE DELL'ANNO *** *** ***" & AnnoX.Value.ToString, 0, "", 0)
            End If
            ' One view over the source details is reused for every header by resetting its
            ' RowFilter.
            Dim dv3 As New DataView(dt1)

            For t = 0 To dv.Count - 1
                ' A header whose year and number are already in ARTICOLI is logged and skipped.
                If db.Esiste("ARTICOLI", "ANNO", AnnoX.Value, "ARTICOLO", dv(t)("NUMDOC")) Then
                    MemLog("***   NON IMPORTATO in quanto è già esistente ", dv(t)("NUMDOC"), "", 0)
                Else
                    ' A header whose registration date falls in another year is logged and skipped
                    ' even though its ANNO matched.
                    If Year(dv(t)("Dt")) <> AnnoX.Value Then
                        MemLog("***   NON IMPORTATO : data registrazione " & Year(dv(t)("Dt")).ToString & " diversa da anno " & AnnoX.Value.ToString, dv(t)("NUMDOC"), "", 0)
                    Else
                        ' Selects the detail rows belonging to this header by year and document
                        ' number.
                        dv3.RowFilter = Ge.Cw("ANNO", "=", AnnoX.Value) & " and " & Ge.Cw("numdoc", "=", dv(t)("numdoc"))
                        dv3.Sort = "NUMDOC"
                        Dim scrittoDettaglio As Boolean = False
                        Dim stessaCausale As Boolean = True
                        Dim causale As String = "0000"
                        Dim testCausale As String = ""
                        Dim descrizione As String = ""
                        Dim soloUnaDescrizione As Boolean = True
                        Dim testoDescrizione As String = ""

                        ' Validation pass: nothing is written here, so a failure on any row
                        ' discards the whole header cleanly; it also decides whether the header
                        ' can carry a single description and causale.
                        For s = 0 To dv3.Count - 1
                            ' testoDescrizione takes the first non-empty description; any later
                            ' row that differs, including an empty one, clears soloUnaDescrizione.
                            If testoDescrizione = "" Then
                                testoDescrizione = dv3(s)("Descrizione")
                            End If
                            If testoDescrizione <> dv3(s)("Descrizione") Then
                                soloUnaDescrizione = False
                            End If
                            If testCausale = "" Then
                                testCausale = dv3(s)("Causale")
                            End If
                            ' On VAT-register headers stessaCausale is reset to True on every row,
                            ' so mixed causali are detected only on headers with an empty Riva.
                            If dv(t)("Riva") = "" Then
                                If testCausale <> dv3(s)("Causale") Then
                                    stessaCausale = False
                                End If
                            Else
                                stessaCausale = True
                            End If
                            Dim OK As Boolean = True
                            If Not db.Esiste("anagrafiche", "cfp", dv3(s)("CFP"), "cod", dv3(s)("Conto")) Then
                                MemLog("***   conto " + dv3(s)("CFP") + dv3(s)("Conto") + " non esistente: la registrazione non viene importata", dv(t)("NUMDOC"), dv(t)("Riva"), dv(t)("NProt"))
                                OK = False
                            End If
                            ' The VAT code is checked only on TipoRiga 3 lines of headers with a
                            ' VAT register.
                            If dv3(s)("TipoRiga") = 3 AndAlso dv(t)("Riva") <> "" AndAlso Not db.Esiste("codiciiva", "cod", dv3(s)("CodIva")) Then
                                MemLog("***   codice iva " + dv3(s)("CodIva") + " non esistente: la registrazione non viene importata", dv(t)("NUMDOC"), dv(t)("Riva"), dv(t)("NProt"))
                                OK = False
                            End If
                            ' Esci is the label just before Next, so the jump moves on to the next
                            ' header without writing any of this one.
                            If Not OK Then GoTo Esci
                        Next

                        If soloUnaDescrizione Then
                            descrizione = testoDescrizione
                        End If
                        ' With mixed causali the header keeps the placeholder "0000", and each
                        ' row's causale is carried into that row's description below.
                        If stessaCausale Then
                            causale = testCausale
                        Else
                            MemLog("      ci sono diverse causali, sulla registrazone viene inserita la causale 0000 e nel campo descrizione aggiuntiva delle righe viene inserita la causale", dv(t)("NUMDOC"), dv(t)("Riva"), dv(t)("NProt"))
                        End If

                        ' If the chosen causale is not in causaliart the header is logged and no
                        ' rows at all are written for it.
                        If Not db.Esiste("causaliart", "cod", causale) Then
                            MemLog("***   causale " & causale & " non esistente", dv(t)("NUMDOC"), dv(t)("Riva"), dv(t)("NProt"))
                        Else
                            NumDoc = dv(t)("NUMDOC")

                            For s = 0 To dv3.Count - 1
                                ' TipoRiga 8 and 9 are logged and dropped; the next condition lets
                                ' only TipoRiga 0, 3, 4 and 5 through, so 6, 7 and any other value
                                ' are dropped without a log line.
                                If dv3(s)("TipoRiga") = 8 Or dv3(s)("TipoRiga") = 9 Then
                                    MemLog("***   include registrazione pagamento nel mesedesimo articolo della fattura: la registrazione del pagamento non viene importata", dv(t)("NUMDOC"), dv(t)("Riva"), dv(t)("NProt"))
                                ElseIf Not (dv3(s)("TipoRiga") = 6 Or dv3(s)("TipoRiga") = 7) AndAlso Not (dv3(s)("TipoRiga") <> 3 And dv3(s)("TipoRiga") <> 4 And dv3(s)("TipoRiga") <> 5 And dv3(s)("TipoRiga") <> 0) Then
                                    rs1.AddNew()
                                    rs1.Field("Anno").Value = dv3(s)("Anno")
                                    rs1.Field("Articolo").Value = NumDoc
                                    ' VAT lines (3) are stored as TipoRiga 0 with position
                                    ' 100000000 + Posi*100 + 10, so Posi 2 becomes 100000210;
                                    ' types 4 and 5 get the fixed positions 400000000 and
                                    ' 500000000, and type 0 keeps its source position.
                                    Select Case dv3(s)("TipoRiga")
                                        Case 3
                                            rs1.Field("TipoRiga").Value = 0
                                            rs1.Field("Posi").Value = 100000000 + dv3(s)("Posi") * 100 + 10
                                        Case 4
                                            rs1.Field("TipoRiga").Value = 4
                                            rs1.Field("Posi").Value = 400000000
                                        Case 5
                                            rs1.Field("TipoRiga").Value = 5
                                            rs1.Field("Posi").Value = 500000000
                                        Case 0
                                            rs1.Field("TipoRiga").Value = 0
                                            rs1.Field("Posi").Value = dv3(s)("posi")
                                    End Select

                                    rs1.Field("CFP").Value = dv3(s)("CFP")
                                    rs1.Field("Conto").Value = dv3(s)("Conto")
                                    rs1.Field("ImpoDare").Value = dv3(s)("ImpoDare")
                                    rs1.Field("ImpoAvere").Value = dv3(s)("ImpoAvere")

                                    ' A counterpart account is copied only when given and found; a
                                    ' missing one is cleared and logged instead of rejecting the
                                    ' header, and an empty one leaves both fields unset.
                                    If dv3(s)("ContoControp") <> "" Then
                                        If Not db.Esiste("anagrafiche", "cfp", dv3(s)("CFPControp"), "cod", dv3(s)("ContoControp")) Then
                                            MemLog("      conto controp. " + dv3(s)("CFPControp") + dv3(s)("ContoControp") + " non esistente", dv(t)("NUMDOC"), dv(t)("Riva"), dv(t)("NProt"))
                                            rs1.Field("CFPControp").Value = ""
                                            rs1.Field("ContoControp").Value = ""
                                        Else
                                            rs1.Field("CFPControp").Value = dv3(s)("CFPControp")
                                            rs1.Field("ContoControp").Value = dv3(s)("ContoControp")
                                        End If
                                    End If
                                    rs1.Field("DiversiControp").Value = dv3(s)("DiversiControp")

                                    ' PosiRigaIva keeps the source Posi, which is also the Posi of
                                    ' the MOVIVA row written below, linking the movement to its
                                    ' VAT line.
                                    If dv(t)("Riva") <> "" And dv3(s)("TipoRiga") = 3 Then
                                        rs1.Field("PosiRigaIva").Value = dv3(s)("Posi")
                                    Else
                                        rs1.Field("PosiRigaIva").Value = 0
                                    End If
                                    rs1.Field("Rit").Value = ""

                                    nlMovimenti = nlMovimenti + 1
                                    rs1.Field("nl").Value = nlMovimenti
                                    ' The row description stays empty when the header holds both
                                    ' the common causale and the common description; otherwise it
                                    ' gets the row's causale code and name, its own description on
                                    ' a new line, or both.
                                    Dim desc$ = ""
                                    If Not stessaCausale Then
                                        desc = dv3(s)("causale") + " " + db.RicTabN("causaliart", "descrizione", "cod", dv3(s)("causale"))
                                    End If
                                    If Not soloUnaDescrizione Then
                                        If desc <> "" Then
                                            desc = desc & vbCrLf
                                        End If
                                        desc = desc + dv3(s)("Descrizione")
                                    End If
                                    ' Cut to 255 characters for the MOVIMENTI field.
                                    rs1.Field("Descrizione").Value = Mid(desc, 1, 255)

                                    rs1.Update()
                                    scrittoDettaglio = True

                                    ' Only VAT lines of VAT-register headers produce a MOVIVA row,
                                    ' sharing Anno, Articolo and Posi with the movement just
                                    ' written.
                                    If dv(t)("Riva") <> "" And dv3(s)("TipoRiga") = 3 Then
                                        rs2.AddNew()
                                        rs2.Field("Anno").Value = dv3(s)("Anno")
                                        rs2.Field("Articolo").Value = NumDoc
                                        rs2.Field("Posi").Value = dv3(s)("Posi")
                                        ' Gross total is taxable plus VAT plus non-deductible VAT,
                                        ' e.g. 100 + 22 + 0 = 122.
                                        rs2.Field("TotLordo").Value = dv3(s)("Imponibile") + dv3(s)("Iva") + dv3(s)("Ivaind")
                                        rs2.Field("Imponibile").Value = dv3(s)("Imponibile")
                                        rs2.Field("Iva").Value = dv3(s)("Iva")
                                        rs2.Field("Ivaind").Value = dv3(s)("Ivaind")
                                        ' MOVIVA holds at most 80 characters, so longer
                                        ' descriptions are logged and truncated.
                                        If Len(desc) > 80 Then
                                            MemLog("      Campo descrizione più lungo di 80 car: viene troncato", dv(t)("NUMDOC"), dv(t)("Riva"), dv(t)("NProt"))
                                        End If
                                        rs2.Field("Descrizione").Value = Mid(desc, 1, 80)
                                        rs2.Field("CodIva").Value = dv3(s)("CodIva")
                                        nlMoviVa = nlMoviVa + 1
                                        rs2.Field("nl").Value = nlMoviVa
                                        rs2.Update()
                                    End If
                                End If
                            Next

                            dt1.Dispose()

                            ' Due dates are imported only when at least one detail row was written
                            ' and the header belongs to a VAT register.
                            If scrittoDettaglio Then
                                If dv(t)("Riva") <> "" Then
                                    Dim dv2 As New DataView(dt2)
                                    dv2.RowFilter = Ge.Cw("ANNO", "=", AnnoX.Value) & " and " & Ge.Cw("ARTICOLO", "=", dv(t)("numdoc"))
                                    dv2.Sort = "articolo"
                                    ' Instalments are renumbered 10, 20, 30… in the order of the
                                    ' view, ignoring the source positions.
                                    Dim NumRata As Integer = 0
                                    For s = 0 To dv2.Count - 1
                                        ' Stato is compared as text, so only states sorting at or
                                        ' below "10" are imported.
                                        If dv2(s)("Stato") <= "10" Then
                                            rs3.AddNew()
                                            rs3.Field("Anno").Value = dv2(s)("Anno")
                                            rs3.Field("Articolo").Value = NumDoc
                                            NumRata = NumRata + 10
                                            rs3.Field("Posi").Value = NumRata
                                            ' Tipo is compared as text too; any value sorting
                                            ' above "05" is logged and stored as "05".
                                            If dv2(s)("Tipo") <= "05" Then
                                                rs3.Field("Tipo").Value = dv2(s)("Tipo")
                                            Else
                                                MemLog("      scadenze : il campo 'tipo' " + dv2(s)("Tipo") + " viene trasformato in 05", 0, "", 0)
                                                rs3.Field("Tipo").Value = "05"
                                            End If
                                            rs3.Field("Auto").Value = False
                                            rs3.Field("DataScad").Value = dv2(s)("Dt")
                                            ' Customer accounts ("C") become receivables ("A"),
                                            ' every other account type payables ("P").
                                            If dv2(s)("cfp") = "C" Then
                                                rs3.Field("AP").Value = "A"
                                            Else
                                                rs3.Field("AP").Value = "P"
                                            End If
                                            ' States up to "01" take the full amount; higher ones
                                            ' keep only the unpaid remainder, e.g. 500 - 200 =
                                            ' 300.
                                            If dv2(s)("Stato") <= "01" Then
                                                rs3.Field("Importo").Value = dv2(s)("Importoe")
                                            Else
                                                rs3.Field("Importo").Value = dv2(s)("Importoe") - dv2(s)("Importopagatoe")
                                            End If
                                            rs3.Field("Descrizione").Value = dv2(s)("Descrizione")
                                            rs3.Field("Pagamento").Value = dv2(s)("Pagamento")
                                            rs3.Field("Saldo").Value = False
                                            rs3.Field("cfp").Value = dv2(s)("cfp")
                                            rs3.Field("conto").Value = dv2(s)("conto")

                                            nlScadenze = nlScadenze + 1
                                            rs3.Field("nl").Value = nlScadenze
                                            rs3.Update()
                                            nScadenze = nScadenze + 1
                                        End If
                                    Next
                                    dt2.Dispose()
                                    dv2.Dispose()
                                End If

                                ' The header is added only after its details, so a header rejected
                                ' earlier never leaves an ARTICOLI row.
                                rs.AddNew()
                                rs.Field("Anno").Value = dv(t)("Anno")
                                rs.Field("Articolo").Value = NumDoc
                                rs.Field("Dt").Value = dv(t)("Dt")
                                rs.Field("CausaleArt").Value = causale

                                rs.Field("Riva").Value = dv(t)("Riva")
                                ' VAT-register headers keep their source protocol; the others take
                                ' the next value from the per-year nProt counter.
                                If dv(t)("Riva") <> "" Then
                                    rs.Field("NProt").Value = dv(t)("NProt")
                                Else
                                    nProt = nProt + 1
                                    rs.Field("NProt").Value = nProt
                                End If
                                rs.Field("Est").Value = ""
                                ' The document number defaults to empty, but a VAT-register header
                                ' with no number gets "0".
                                If dv(t)("Nfat") <> "" Then
                                    rs.Field("NDoc").Value = dv(t)("Nfat")
                                Else
                                    rs.Field("NDoc").Value = ""
                                End If
                                If dv(t)("Riva") <> "" And rs.Field("NDoc").Value = "" Then
                                    rs.Field("NDoc").Value = "0"
                                End If
                                rs.Field("DtDoc").Value = dv(t)("Dtfat")
                                ' When the document date equals Ge.Dt010180() the registration
                                ' date is used instead.
                                If rs.Field("DtDoc").Value = Ge.Dt010180() Then rs.Field("DtDoc").Value = dv(t)("Dt")
                                rs.Field("CFP").Value = dv(t)("CFP")
                                rs.Field("Conto").Value = dv(t)("Conto")
                                ' CFPd and Contod repeat the header's CFP and Conto.
                                rs.Field("CFPd").Value = dv(t)("CFP")
                                rs.Field("Contod").Value = dv(t)("Conto")
                                rs.Field("CFPa").Value = dv(t)("CFPa")
                                rs.Field("Contoa").Value = dv(t)("Contoa")
                                rs.Field("NotaVar").Value = "0"
                                rs.Field("Descrizione").Value = descrizione
                                rs.Field("Pagamento").Value = dv(t)("Pagamento")
                                rs.Field("Ep").Value = dv(t)("Ep")
                                ' A collection date is stored, at 100 percent, only when Ep is set
                                ' and DtIncasso differs from both Ge.Dt010180() and 30/12/1899.
                                If rs.Field("Ep").Value = True And dv(t)("DtIncasso") <> Ge.Dt010180() And dv(t)("DtIncasso") <> DateValue("30/12/1899") Then
                                    FunzioniComuni.MemorizzaDtIncasso_e_PercPag(rs.Field("Articolo").Value, dv(t)("DtIncasso"), Ge.Dt010180, Ge.Dt010180, Ge.Dt010180, Ge.Dt010180, 100, 0, 0, 0, 0, db)
                                End If
                                rs.Field("TipoArtCorrelato").Value = ""
                                rs.Field("RegistrazioniCorrelate").Value = ""
                                rs.Field("DaScadAP").Value = ""
                                rs.Update()
                                ' Progress counter and label advance once per imported header;
                                ' Refresh repaints the label during the loop.
                                y = y + 1
                                Label1.Text = "ARTICOLI CONTABILI " & y.ToString
                                Label1.Refresh()
                            End If
                        End If
                    End If
                End If

Esci:
            Next
            ' Views, recordsets and the header table are disposed only after the loop has finished
            ' with them.
            dv3.Dispose()
            rs1.Dispose()
            rs2.Dispose()
            rs3.Dispose()
            rs.Dispose()
            dv.Dispose()
            dt.Dispose()

            ' ArticoliRitenuta receives the last imported document number, and the count it
            ' returns is added to the header count.
            y = y + ArticoliRitenuta(NumDoc)

            ' Changes are committed here only when TR is checked.
            If TR.Value = True Then
                db.TransactionCommit()
            End If
        End If

        ' Summary lines are logged whether or not the import ran, reporting headers plus
        ' ArticoliRitenuta's count and the number of due dates written.
        MemLog("Importazione REGISTRAZIONI CONTABILI Eseguita n.rec.importati " & y.ToString, 0, "", 0)
        MemLog("             se spuntata la casella 'Importa anche registrazioni incompatibili' bisogna controllare nei dettagli", 0, "", 0)
        MemLog("             ogni operazione ed effettuare le opportune correzioni o reinserimento di operazioni incompatibili", 0, "", 0)
        MemLog("Importazione SCADENZE Eseguita n.rec.importati " & nScadenze.ToString, 0, "", 0)
        MemLog("", 0, "", 0)
    End Sub
End Class
