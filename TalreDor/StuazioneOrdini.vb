' Builds a report of order and offer lines showing ordered, delivered and still-to-deliver
' quantities, writes it into the TmpGrStuazioneOrdini table and shows that table in a grid. The
' Load handler sets defaults. Picking a document type fills the date ranges, decimals and CFP.
' Picking a CFP fills the account range. pVisualizzaSuGriglia_Click empties the table and sets
' SuGriglia, then calls LeggeRigheDocumenti to write detail and total rows and, if requested,
' AggiungiTotaliPerCodice to append per-code sums; after that it builds the caption and SELECT for
' VisGriglia. Every handler shares the one db connection, which is opened in Load and closed in
' FormClosing.
Imports Extensions
Imports Utility
Imports MpuRe2.Mpu
Imports MdbSQL

Public Class StuazioneOrdini

    Dim EN As New Mengine
    ''' <summary>
    ''' One connection per form instance: it is opened in Load, used by every lookup and query
    ''' below, and closed in FormClosing.
    ''' </summary>
    Dim db As New Mdb
    ''' <summary>
    ''' Table whose first and last "dt" for the chosen TipoDoc become the default document date
    ''' range.
    ''' </summary>
    Const Tabe As String = "Articoli"
    Private Ge As New GeneralCls.GeneralCls

    Private Shared mylogger As Logger = LOGGERINIT.myLogger
    ''' <summary>
    ''' The picker's record source is narrowed to the four order/offer typologies, then the database
    ''' is opened and handed to the form's controls before any value lookup runs.
    ''' </summary>
    Private Sub StuazioneOrdini_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        McHelp1.zCaption = "clicca qui per istruzioni su " & Text
        Dim s As String = TipoDocX.zRecordSource
        TipoDocX.zRecordSource = "Select * From zTipiFatture Where (TIPOLOGIA ='c-ORD' OR TIPOLOGIA='f-ORD' OR TIPOLOGIA ='c-OFF' OR TIPOLOGIA='f-OFF')"
        db.Open(EN, DbDitta.StrConn, My.Forms.Start, Me, Nothing, False, False)
        Ge.SettaDbSuTuttiGliRt(Me, db)
        TipoDocX.Value = ""
        ' The default document type is the first cod in tipifatture whose tipologiadoc is f-ORD.
        TipoDocX.Value = db.PrimoValore("tipifatture", "cod", "tipologiadoc", "f-ORD")
        AncheEstremiConsegne.Value = False
        AncheOrdiniSaldati.Value = False
        AnchePrezzi.Value = False
        ' Starts with the full product range, as pTutti_Click sets it.
        pTutti.PerformClick()
    End Sub
    Private Sub StuazioneOrdini_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Closes the connection opened in Load.
        db.mClose()
    End Sub

    Private Sub TipoDocX_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles TipoDocX.Trovato
        ' Once a type is chosen, every filter default is derived from that type's data.
        LabelImpostazioniTipoDoc.zText = SettaLabelImpostazioniTipoDoc(TipoDocX.Value, 0, db)
        ' The document date range spans the first and last dt stored for this type, so the
        ' defaults include every document of that type.
        DaData.Value = db.PrimoValore(Tabe, "dt", "TipoDoc", TipoDocX.Value)
        AaData.Value = db.UltimoValore(Tabe, "dt", New Object() {"TipoDoc", TipoDocX.Value}, False)
        ' The expected-delivery range is taken the same way from Fatture_r rows of this type.
        DaDtConsPrev.Value = db.PrimoValore("Fatture_r", "DtConsPrev", "TipoDoc", TipoDocX.Value)
        AaDtConsPrev.Value = db.UltimoValore("Fatture_r", "DtConsPrev", New Object() {"TipoDoc", TipoDocX.Value}, False)
        ' Quantity and price decimals for the grid columns come from the type's TIPIFATTURE
        ' record.
        DecQ = db.RicTabN("TIPIFATTURE", "DecQ", "COD", TipoDocX.Value)
        DecP = db.RicTabN("TIPIFATTURE", "DecP", "COD", TipoDocX.Value)
        CFP.Value = db.RicTabN("TIPIFATTURE", "CFP", "COD", TipoDocX.Value)
    End Sub
    Private Sub TipoDocX_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TipoDocX.Leave
        If TipoDocX.Value = "" Then
            LabelImpostazioniTipoDoc.zText = ""
        End If
    End Sub

    ''' <summary>
    ''' Decimal places for the price and quantity grid columns. Both stay 0 until TipoDocX_Trovato
    ''' has run.
    ''' </summary>
    Dim DecP As Integer
    Dim DecQ As Integer

    Private Sub pTutti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pTutti.Click
        ' An empty lower bound with the last CodiceRiga code as upper bound makes the product
        ' filter cover every code. If the upper bound is cleared, LeggeRigheDocumenti switches to
        ' an exact match on the lower bound.
        DaProdotto.Value = ""
        AaProdotto.Value = db.UltimoValore("CodiciRiga", "Cod", New Object() {}, False)
    End Sub

    Private Sub SoloCategoriaMag_zBinocolo()
    End Sub

    ''' <summary>
    ''' Selects the output of LeggeRigheDocumenti: True writes rows to the temporary recordset,
    ''' False sends document headers to the Mpu object.
    ''' </summary>
    Dim SuGriglia As Boolean

    Private Sub pVisualizzaSuGriglia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pVisualizzaSuGriglia.Click
        Dim st As New MpuRe2.Mpu
        Me.Cursor = Cursors.WaitCursor
        Dim RsTmpGrRsStuazioneOrdini As New Recordset
        ' The table is emptied so no rows survive from an earlier run. The "where 1=0" open
        ' returns no rows but still exposes the table's columns, so AddNew can be used.
        db.Execute("Truncate Table TmpGrStuazioneOrdini", True)
        RsTmpGrRsStuazioneOrdini.Open(db, "select * from TmpGrStuazioneOrdini where 1=0", False, "", Nothing, False, False, Nothing, 30)
        SuGriglia = True
        LeggeRigheDocumenti(RsTmpGrRsStuazioneOrdini, st)

        ' Per-code totals are summed from rows already written, so this call must follow
        ' LeggeRigheDocumenti.
        If TotDaConsPerProdotto.Value = True Then
            AggiungiTotaliPerCodice(RsTmpGrRsStuazioneOrdini)
        End If

        ' The recordset is released before the grid reads the same table.
        RsTmpGrRsStuazioneOrdini.Dispose()

        Me.Cursor = Cursors.Default

        ' The caption repeats the type, product, account, date and delivery-date filters, plus
        ' whether settled orders are included.
        Dim Messaggio As String = ""
        Messaggio = Text + " " + TipoDocX.Value + " " + db.RicTabN("TIPIFATTURE", "descrizione", "cod", TipoDocX.Value)
        Messaggio = Messaggio + vbCrLf + " da " + DaProdotto.Value + " " + db.RicTabN("codiciriga", "descrizione", "cod", DaProdotto.Value)
        Messaggio = Messaggio + " a " + AaProdotto.Value + " " + db.RicTabN("codiciriga", "descrizione", "cod", AaProdotto.Value)
        Messaggio = Messaggio + vbCrLf + " da " + DaConto.zCaption + " " + DaConto.Value + " " + db.RicTabN("anagrafiche", "ragsoc1", "cfp", CFP.Value, "cod", DaConto.Value)
        Messaggio = Messaggio + " a " + AaConto.Value + " " + db.RicTabN("anagrafiche", "ragsoc1", "cfp", CFP.Value, "cod", AaConto.Value)
        Messaggio = Messaggio + vbCrLf + " dal " + DaData.Value.Date.ToShortDateString + " al " + AaData.Value.Date.ToShortDateString
        Messaggio = Messaggio + vbCrLf + " da data cons.prev. " + DaDtConsPrev.Value.Date.ToShortDateString + " a " + AaDtConsPrev.Value.Date.ToShortDateString
        If AncheOrdiniSaldati.Value = False Then
            Messaggio = Messaggio & vbCrLf & " Solo ordini in vita"
        Else
            Messaggio = Messaggio & vbCrLf & " Anche ordini saldati"
        End If

        ApreVisGriglia(Messaggio)

        VisGriglia.GrigliaMov.Db = db

        Dim s1 As String = ""
        ' In single-row mode each row carries its own account, so RagSoc1 is selected as well.
        If DatiSuUnicaRiga.Value = False Then
            s1 = "SELECT tipo, NProt, DT AS Data,  EstremiDocumento, Codiceriga AS Codice, Descrizione,DtConsPrev, Ordinato, Consegnato, DaConsegnare, aSaldo, "
        Else
            s1 = "SELECT tipo, NProt, DT AS Data,  EstremiDocumento,RagSoc1, Codiceriga AS Codice, Descrizione, DtConsPrev,Ordinato, Consegnato, DaConsegnare, aSaldo, "
        End If
        ' Delivery references and price columns are selected only when their options are on. The
        ' trailing columns are always selected.
        If AncheEstremiConsegne.Value = True Then
            s1 = s1 & "EstremiConsegne, "
        End If
        If AnchePrezzi.Value Then
            s1 = s1 & "Prezzo, Sconti, Importo, "
        End If
        s1 = s1 & "Escludo, RifCli, ChiaveRic, nreg, id, aspriga FROM TmpGrStuazioneOrdini"
        VisGriglia.GrigliaMov.ZRecordSource = s1
        VisGriglia.GrigliaMov.zValoreIniziale = Nothing
        ' Quantity columns are shown with DecQ decimals and Prezzo with DecP.
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Ordinato", DecQ))
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Consegnato", DecQ))
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("DaConsegnare", DecQ))
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Prezzo", DecP))
        VisGriglia.TabellaPerAprireConDoppioClick.Text = "TmpGrStuazioneOrdini"
        VisGriglia.GrigliaMov.McRefresh1(False)
        VisGriglia.GrigliaMov.Visible = True
    End Sub

    ''' <summary>
    ''' Appends a block after the detail rows. The block is two empty rows, a heading row with
    ''' AspRiga 3, then one row per CodiceRiga and Descrizione holding the sum of DaConsegnare. For
    ''' example, two lines of code A with 5 and 3 still to deliver give one row with 8.
    ''' </summary>
    Private Sub AggiungiTotaliPerCodice(ByVal RsTmpGrRsStuazioneOrdini As Recordset)
        Try
            ' Header, separator and "Tot." rows have no CodiceRiga, so the WHERE clause keeps them
            ' out of the sums.
            Dim query = "SELECT CodiceRiga, Descrizione, SUM(DaConsegnare) AS TotDaConsegnare FROM TmpGrStuazioneOrdini WHERE CodiceRiga IS NOT NULL AND CodiceRiga <> '' GROUP BY CodiceRiga, Descrizione order by CodiceRiga"

            Dim rsAggregato As New Recordset
            rsAggregato.Open(db, query, False, "", Nothing, False, False, Nothing, 30)

            ' Two empty rows separate the totals from the detail.
            RsTmpGrRsStuazioneOrdini.AddNew()
            RsTmpGrRsStuazioneOrdini.Update()

            RsTmpGrRsStuazioneOrdini.AddNew()
            RsTmpGrRsStuazioneOrdini.Update()

            RsTmpGrRsStuazioneOrdini.AddNew()
            RsTmpGrRsStuazioneOrdini.Field("Descrizione").Value = "Totale quantità da consegnare per codice prodotto"
            RsTmpGrRsStuazioneOrdini.Field("AspRiga").Value = 3
            RsTmpGrRsStuazioneOrdini.Update()

            ' With no codes to sum, the spacer and heading rows stay in the table and only a
            ' message is shown.
            If rsAggregato.NoMatch Then
                MsgBox("Nessun dato disponibile per l'aggregazione.", MsgBoxStyle.Information)
                rsAggregato.Dispose()
                Exit Sub
            End If

            Do While Not rsAggregato.NoMatch
                RsTmpGrRsStuazioneOrdini.AddNew()
                RsTmpGrRsStuazioneOrdini.Field("CodiceRiga").Value = rsAggregato.Field("CodiceRiga").Value.ToString()
                RsTmpGrRsStuazioneOrdini.Field("Descrizione").Value = rsAggregato.Field("Descrizione").Value.ToString()
                RsTmpGrRsStuazioneOrdini.Field("DaConsegnare").Value = rsAggregato.Field("TotDaConsegnare").Value
                RsTmpGrRsStuazioneOrdini.Update()
                rsAggregato.MoveNext()
            Loop

            rsAggregato.Dispose()
        Catch ex As Exception
            MsgBox("Errore durante l'aggiunta dei totali per codice: " & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the filtered document lines in document order and writes one detail row per line. In
    ''' multi-row mode it also writes a header row before each document and a "Tot." row after it. A
    ''' grand-total row always comes last.
    ''' </summary>
    Private Sub LeggeRigheDocumenti(ByVal RsTmpGrRsStuazioneOrdini As Recordset, ByVal St As MpuRe2.Mpu)
        'ATTENZIONE IL Q_MovimentiPerTIpoDoc DEVE RESTITUIRE UN RECORDSET UNIVOCO in Base ai dati elencati qui sotto
        Me.Cursor = Cursors.WaitCursor
        ' Typology of the chosen type. When no type is chosen it is replaced on every row from the
        ' row's own TipologiaDoc.
        Dim TipoDocumento As String = db.RicTabN("TipiFatture", "TipologiaDoc", "cod", TipoDocX.Value)
        Dim LastTipoDoc As String = ""

        ' ImportoDoc is the running amount of the current document and is reset at each document
        ' change. ImportoAggIva accumulates over all written lines.
        Dim ImportoDoc, ImportoAggIva As Decimal

        Dim RsTa As New Recordset

        Dim s As String = "select * from Q_MovimentiPerTipoDoc "
        s = s & " where 1=1  "
        s = s & " and " & Ge.Cw("dt", ">=", DaData.Value) & " and " & Ge.Cw("dt", "<=", AaData.Value)
        s = s & " and " & Ge.Cw("DtConsPrev", ">=", DaDtConsPrev.Value) & " and " & Ge.Cw("DtConsPrev", "<=", AaDtConsPrev.Value)
        ' An empty upper bound means an exact match on the lower bound, not an open range. The
        ' account filter below follows the same rule.
        If AaProdotto.Value = "" Then
            s = s & " And " & Ge.Cw("CodiceRiga", "=", DaProdotto.Value)
        Else
            s = s & " And " & Ge.Cw("CodiceRiga", ">=", DaProdotto.Value) & " And " & Ge.Cw("CodiceRiga", "<=", AaProdotto.Value)
        End If
        If TipoDocX.Value <> "" Then
            s = s & " and " & Ge.Cw("TipoDoc", "=", TipoDocX.Value)
        Else
            ' With no type chosen, every order and offer typology is included.
            s = s & " and TipologiaDoc IN ('c-ORD','f-ORD','c-OFF','f-OFF') "
        End If
        s = s & " And " & Ge.Cw("CFP", "=", CFP.Value)
        If AaConto.Value = "" Then
            s = s & " And " & Ge.Cw("Conto", "=", DaConto.Value)
        Else
            s = s & " And " & Ge.Cw("Conto", ">=", DaConto.Value) & " And " & Ge.Cw("Conto", "<=", AaConto.Value)
        End If

        s = s & " and Escludo=false "


        ' Lines of one document come out next to each other, which the document-change detection
        ' below relies on.
        s = s & " ORDER BY TipoDoc, Anno, Nprot, Est, Posi"

        RsTa.Open(db, s, False, "", Nothing, False, True, Nothing, 30)

        Do While Not RsTa.NoMatch
            Dim QuantitaConsegnata As Decimal = 0D
            Dim aSaldo As Boolean = False

            ' Delivered quantity and the settled flag come from OrdiniScaricati for orders or
            ' OfferteScaricate for offers, matched on the line's NL. With no match the line counts
            ' as 0 delivered and not settled.
            Dim RsScaricato As New Recordset
            If TipoDocX.Value = "" Then TipoDocumento = RsTa.Field("TipologiaDoc").Value.ToString
            If TipoDocumento = "c-ORD" Or TipoDocumento = "f-ORD" Then
                RsScaricato.Open(db, "Select * from OrdiniScaricati Where " & Ge.Cw("NlordFat", "=", RsTa.Field("NL").Value), False, "", Nothing, False, False, Nothing, 30)
            End If
            If TipoDocumento = "c-OFF" Or TipoDocumento = "f-OFF" Then
                RsScaricato.Open(db, "Select * from OfferteScaricate Where " & Ge.Cw("NloffFat", "=", RsTa.Field("NL").Value), False, "", Nothing, False, False, Nothing, 30)
            End If
            If Not RsScaricato.NoMatch Then
                QuantitaConsegnata = RsScaricato.Field("Consegnato").Value
                aSaldo = RsScaricato.Field("aSaldo").Value
            End If
            RsScaricato.Dispose()

            ' Settled lines are skipped unless requested. The jump also skips the document-key
            ' update and the amount totals, so a skipped line adds nothing.
            If AncheOrdiniSaldati.Value = False AndAlso aSaldo = True Then
                GoTo Prossimo
            End If

            ' The document key is TipoDoc, Nprot and Est joined, e.g. "F01", 125 and "A" give
            ' "F01125A". When it changes in multi-row mode, the previous document's total row is
            ' written, then a header row for the new one.
            If DatiSuUnicaRiga.Value = False AndAlso LastTipoDoc <> (RsTa.Field("TipoDoc").Value + RsTa.Field("Nprot").Value.ToString + RsTa.Field("Est").Value) Then
                If LastTipoDoc <> "" Then
                    If SuGriglia Then
                        RsTmpGrRsStuazioneOrdini.AddNew()
                        RsTmpGrRsStuazioneOrdini.Field("sconti").Value = "Tot."
                        RsTmpGrRsStuazioneOrdini.Field("importo").Value = ImportoDoc
                        RsTmpGrRsStuazioneOrdini.Update()
                    End If
                End If
                ImportoDoc = 0
                ' The header text stacks the type description, the account with its name, and the
                ' document number and date on separate lines.
                Dim Tipo As String = db.RicTabN("TipiFatture", "Descrizione", "cod", TipoDocX.Value)
                Tipo = Tipo + vbCrLf + RsTa.Field("conto").Value + " " + db.RicTabN("Anagrafiche", "Descrizione1", "cfp", RsTa.Field("cfp").Value, "cod", RsTa.Field("conto").Value)
                Tipo = Tipo & vbCrLf & " " & N_e_DT_Doc3(RsTa)

                If Not SuGriglia Then
                    St.NuovaRiga()
                    St.StCampo("xxxx", "xxxx", "", False)
                    St.FineRiga()
                End If
                If SuGriglia Then
                    RsTmpGrRsStuazioneOrdini.AddNew()
                    RsTmpGrRsStuazioneOrdini.Field("tipo").Value = RsTa.Field("TipoDoc").Value
                    RsTmpGrRsStuazioneOrdini.Field("dt").Value = RsTa.Field("Dt").Value.date
                    RsTmpGrRsStuazioneOrdini.Field("NProt").Value = RsTa.Field("NProt").Value.ToString + RsTa.Field("est").Value
                    RsTmpGrRsStuazioneOrdini.Field("EstremiDocumento").Value = Tipo
                    RsTmpGrRsStuazioneOrdini.Field("ChiaveRic").Value = RsTa.Field("ChiaveRic").Value
                    RsTmpGrRsStuazioneOrdini.Field("RifCli").Value = RsTa.Field("RifCli").Value
                    RsTmpGrRsStuazioneOrdini.Field("AspRiga").Value = 2
                    RsTmpGrRsStuazioneOrdini.Update()
                End If
            End If

            ' The key is updated for every line that is kept, including in single-row mode.
            LastTipoDoc = RsTa.Field("TipoDoc").Value + RsTa.Field("Nprot").Value.ToString + RsTa.Field("Est").Value

            Dim EstremiConsegne As String = ""
            ' Delivery references need several lookups per line, so they are built only when that
            ' column is shown.
            If AncheEstremiConsegne.Value = True Then
                EstremiConsegne = LeggeEstremiConsegne(RsTa)
            End If

            ' Lines with NOTAVAR "1" have price and amount negated, in the row and in both totals;
            ' quantities keep their sign. For example, Importo 100 becomes -100.
            Dim moltiplicatore As Integer = 1
            If RsTa.Field("NOTAVAR").Value = "1" Then moltiplicatore = -1
            ImportoDoc = ImportoDoc + (RsTa.Field("Importo").Value * moltiplicatore)
            ImportoAggIva = ImportoAggIva + (RsTa.Field("Importo").Value * moltiplicatore)

            If SuGriglia Then
                RsTmpGrRsStuazioneOrdini.AddNew()
                If DatiSuUnicaRiga.Value = False Then
                    RsTmpGrRsStuazioneOrdini.Field("codiceriga").Value = RsTa.Field("Codiceriga").Value
                    RsTmpGrRsStuazioneOrdini.Field("DtConsPrev").Value = RsTa.Field("DtConsPrev").Value
                    RsTmpGrRsStuazioneOrdini.Field("descrizione").Value = RsTa.Field("Descrizione").Value
                    If AncheEstremiConsegne.Value = True Then
                        RsTmpGrRsStuazioneOrdini.Field("EstremiConsegne").Value = EstremiConsegne
                    End If
                    RsTmpGrRsStuazioneOrdini.Field("Ordinato").Value = RsTa.Field("Quantita").Value
                    RsTmpGrRsStuazioneOrdini.Field("Consegnato").Value = QuantitaConsegnata
                    ' Still-to-deliver is ordered minus delivered, e.g. 10 ordered and 4 delivered
                    ' give 6. A line delivered beyond its quantity gives a negative value.
                    RsTmpGrRsStuazioneOrdini.Field("DaConsegnare").Value = RsTa.Field("Quantita").Value - QuantitaConsegnata
                    RsTmpGrRsStuazioneOrdini.Field("aSaldo").Value = aSaldo
                    RsTmpGrRsStuazioneOrdini.Field("Prezzo").Value = RsTa.Field("Prezzo").Value * moltiplicatore
                    ' Only the first 10 characters of the discount text are stored.
                    RsTmpGrRsStuazioneOrdini.Field("sconti").Value = Mid(StringaSconti(RsTa, db), 1, 10)
                    RsTmpGrRsStuazioneOrdini.Field("Importo").Value = RsTa.Field("Importo").Value * moltiplicatore
                    RsTmpGrRsStuazioneOrdini.Field("escludo").Value = RsTa.Field("escludo").Value
                    RsTmpGrRsStuazioneOrdini.Field("nreg").Value = RsTa.Field("articolo").Value
                Else
                    ' In single-row mode there are no header rows, so each line repeats the
                    ' document type, number, date, account and references.
                    Dim Tipo As String = db.RicTabN("TipiFatture", "Descrizione", "cod", TipoDocX.Value)
                    Tipo = Tipo & " " & N_e_DT_Doc3(RsTa)
                    RsTmpGrRsStuazioneOrdini.Field("tipo").Value = RsTa.Field("TipoDoc").Value
                    RsTmpGrRsStuazioneOrdini.Field("dt").Value = RsTa.Field("Dt").Value.date
                    RsTmpGrRsStuazioneOrdini.Field("DtConsPrev").Value = RsTa.Field("DtConsPrev").Value
                    RsTmpGrRsStuazioneOrdini.Field("NProt").Value = RsTa.Field("NProt").Value.ToString + RsTa.Field("est").Value
                    RsTmpGrRsStuazioneOrdini.Field("EstremiDocumento").Value = Tipo
                    RsTmpGrRsStuazioneOrdini.Field("RagSoc1").Value = RsTa.Field("conto").Value + " " + db.RicTabN("Anagrafiche", "Descrizione1", "cfp", RsTa.Field("cfp").Value, "cod", RsTa.Field("conto").Value)
                    RsTmpGrRsStuazioneOrdini.Field("ChiaveRic").Value = RsTa.Field("ChiaveRic").Value
                    RsTmpGrRsStuazioneOrdini.Field("RifCli").Value = RsTa.Field("RifCli").Value
                    RsTmpGrRsStuazioneOrdini.Field("codiceriga").Value = RsTa.Field("Codiceriga").Value
                    RsTmpGrRsStuazioneOrdini.Field("descrizione").Value = RsTa.Field("Descrizione").Value
                    If AncheEstremiConsegne.Value = True Then
                        RsTmpGrRsStuazioneOrdini.Field("EstremiConsegne").Value = EstremiConsegne
                    End If
                    RsTmpGrRsStuazioneOrdini.Field("Ordinato").Value = RsTa.Field("Quantita").Value
                    RsTmpGrRsStuazioneOrdini.Field("Consegnato").Value = QuantitaConsegnata
                    RsTmpGrRsStuazioneOrdini.Field("DaConsegnare").Value = RsTa.Field("Quantita").Value - QuantitaConsegnata
                    RsTmpGrRsStuazioneOrdini.Field("aSaldo").Value = aSaldo
                    RsTmpGrRsStuazioneOrdini.Field("Prezzo").Value = RsTa.Field("Prezzo").Value * moltiplicatore
                    RsTmpGrRsStuazioneOrdini.Field("sconti").Value = Mid(StringaSconti(RsTa, db), 1, 10)
                    RsTmpGrRsStuazioneOrdini.Field("Importo").Value = RsTa.Field("Importo").Value * moltiplicatore
                    RsTmpGrRsStuazioneOrdini.Field("escludo").Value = RsTa.Field("escludo").Value
                    RsTmpGrRsStuazioneOrdini.Field("nreg").Value = RsTa.Field("articolo").Value
                End If

                ' One Update commits the row built by either branch.
                RsTmpGrRsStuazioneOrdini.Update()
            End If


Prossimo:
            RsTa.MoveNext()
        Loop

        ' The last document never meets a later key change, so its total row is written here.
        If DatiSuUnicaRiga.Value = False Then
            If LastTipoDoc <> "" Then
                If SuGriglia Then
                    RsTmpGrRsStuazioneOrdini.AddNew()
                    RsTmpGrRsStuazioneOrdini.Field("sconti").Value = "Tot."
                    RsTmpGrRsStuazioneOrdini.Field("importo").Value = ImportoDoc
                    RsTmpGrRsStuazioneOrdini.Update()
                End If
            End If
        End If

        RsTa.Dispose()
        ' The grand total is appended on every call, with 0 when no line was read.
        RsTmpGrRsStuazioneOrdini.AddNew()
        RsTmpGrRsStuazioneOrdini.Field("sconti").Value = "Tot."
        RsTmpGrRsStuazioneOrdini.Field("importo").Value = ImportoAggIva
        RsTmpGrRsStuazioneOrdini.Field("AspRiga").Value = 2
        RsTmpGrRsStuazioneOrdini.Update()

    End Sub
    ''' <summary>
    ''' Joins up to five delivery references, one per line. DDT, order and lot references get a "- "
    ''' prefix. For the already-invoiced and lot-unloaded checks, whatever s holds after the call is
    ''' appended when the check returns True. Returns "" when nothing applies.
    ''' </summary>
    Private Function LeggeEstremiConsegne(ByVal TaRigheCorpo As Recordset) As String
        Dim Ritorno As String = ""
        Dim s As String = ""

        s = RestEstremiDdtFatturato(TaRigheCorpo.Field("ArtDdtFat").Value, TaRigheCorpo.Field("SaldoDdt").Value, db, False)
        If s <> "" Then
            If Ritorno <> "" Then Ritorno = Ritorno & vbCrLf
            Ritorno = Ritorno & "- " & s
        End If

        s = RestEstremiOrdineScaricato(TaRigheCorpo.Field("ArtOrdFat").Value, TaRigheCorpo.Field("SaldoOrd").Value, db)
        If s <> "" Then
            If Ritorno <> "" Then Ritorno = Ritorno & vbCrLf
            Ritorno = Ritorno & "- " & s
        End If

        s = RestEstremiLottoScaricato(TaRigheCorpo.Field("ArtLottoScar").Value, TaRigheCorpo.Field("NlLottoScar").Value, db)
        If s <> "" Then
            If Ritorno <> "" Then Ritorno = Ritorno & vbCrLf
            Ritorno = Ritorno & "- " & s
        End If

        If RigaGiaFatturata(TaRigheCorpo.Field("Articolo").Value, TaRigheCorpo.Field("Nl").Value, False, TaRigheCorpo.Field("TipologiaDoc").Value, db, s, 0D, False) Then
            If Ritorno <> "" Then Ritorno = Ritorno & vbCrLf
            Ritorno = Ritorno & s
        End If

        If LottoGiaScaricato(TaRigheCorpo.Field("Articolo").Value, TaRigheCorpo.Field("Nl").Value, TaRigheCorpo.Field("Quantita").Value, False, db, s) Then
            If Ritorno <> "" Then Ritorno = Ritorno & vbCrLf
            Ritorno = Ritorno & s
        End If

        Return Ritorno
    End Function

    Private Sub CFP_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles CFP.Trovato
        ' The "Da" and "A" prefixes are added after CFPTrovato has set up each account picker for
        ' this CFP. The full account range is then selected.
        CFPTrovato(CFP.Value, DaConto, True)
        DaConto.zCaption = "Da " & DaConto.zCaption
        CFPTrovato(CFP.Value, AaConto, True)
        AaConto.zCaption = "A " & AaConto.zCaption
        pTuttiCF.PerformClick()
    End Sub
    Private Sub pTuttiCF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pTuttiCF.Click
        ' The range runs from the first to the last Anagrafiche code for the chosen CFP.
        DaConto.Value = db.PrimoValore("Anagrafiche", "Cod", "CFP", CFP.Value)
        AaConto.Value = db.UltimoValore("Anagrafiche", "Cod", New Object() {"CFP", CFP.Value}, False)
    End Sub

    Private Sub AaConto_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles AaConto.Trovato
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Cursor = Cursors.WaitCursor

        Me.Cursor = Cursors.Default
    End Sub
End Class
