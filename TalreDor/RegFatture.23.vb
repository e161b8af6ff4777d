' Automatically builds invoices from billable delivery documents in a date range. Confirming the
' automatic-invoicing panel checks the dates, starts a transaction, copies the qualifying
' documents into the temporary table #RsTmpDocDaFatturare, then groups them by customer type and
' account plus the keys the options switch on. For each group it fills a new invoice through the
' form's own routines (PNuovo_Click, CreaIntestazioneFatturaDaDdt, CreaRigheFatturaDaDdt,
' FunzConferma) and keeps the first and last protocol numbers. Those numbers drive a print run,
' and the transaction is then rolled back in simulation or committed otherwise. The smaller
' handlers serve the panel's account lookup and its close button.
Partial Public Class RegFatture
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The method ends along one of these paths: an early exit before the transaction starts, a
    ''' rollback when the source query fails, a rollback when no invoice was confirmed, a rollback
    ''' after printing in simulation, or a commit.
    ''' </summary>
    Private Sub pConfermaFatturazAutom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pConfermaFatturazAutom.Click
        FunzioniComuni.Track("", FunzioniComuni.DbDitta, "RegFatture>pConfermaFatturazAutom_Click TipoDoc=" + TipoDocX.Value, Utility.OperazioneTracciatura.Elaborazione)
        ' Asegnato becomes True only after some FunzConferma succeeds, and it decides whether the
        ' run ends with "Nessuna fattura creata" and a rollback.
        Dim Asegnato As Boolean
        Dim RsTmpDocDaFatturare As MdbSQL.Recordset
        Dim rs As MdbSQL.Recordset
        Dim WrtArticolo As Long
        ' Ndoca keeps the protocol of the first confirmed invoice, because it is set only while
        ' still 0. Ndaa is overwritten on each success. With confirmed protocols 120, 121 and 122,
        ' Ndoca is 120 and Ndaa is 122, which becomes the print range.
        Dim Ndoca As Long
        Dim Ndaa As Long
        Dim TipoDocConr As String
        ' Holds the Articolo ids of one group's documents starting at index 1. An entry reset to 0
        ' marks a document dropped later, so the reference-row loop skips it.
        Dim Art() As Long

        Asegnato = False
        Ndaa = 0
        Ndoca = 0

        ' Both checks run before anything is written, so a rejected date needs no rollback. The
        ' documents' end date may not follow the invoice date, and the invoice date must fall in
        ' the year in AnnoX.
        If DdtFinoAl.Value > DtFatture.Value Then
            MsgBox("Data ddt emessi maggiore di data emissione fatture")
            Exit Sub
        ElseIf DtFatture.Value.Year <> AnnoX.Value Then
            FunzioniComuni.MsgBlu(Data, "data " + Ge.DtToString(DtFatture.Value) + " riferita ad anno diverso da " + AnnoX.Value.ToString, Me, 0, 0)
            Exit Sub
        End If

        ' NoTD24 is read only when a single document type is selected. Near the end it forces
        ' Quadro to TD01.
        Dim NoTD24 As Boolean = False
        If SoloTipoDoc.Value <> "" Then
            NoTD24 = db.RicTabN("TipiFatture", "NoTD24", "Cod", SoloTipoDoc.Value)
        End If

        ' The flag stays at 1 for the whole run and goes back to 0 on the rollback paths and after
        ' the group loop. The earlier exits never set it.
        OperazAutomInCorso = 1

        ' Simulata is read only at the very end, after printing, to choose between rollback and
        ' commit.
        If OptSimulata.Checked = True Then
            Simulata = True
        Else
            Simulata = False
        End If

        ' The temporary table and every invoice write below happen inside this transaction, so one
        ' rollback discards a whole run.
        db.TransactionBegin()
        ' These columns hold the grouping and ordering keys used later. RagSocA and RagSocB are
        ' selected by the source query but not stored here.
        db.CreaTabellaTmp("#RsTmpDocDaFatturare", New MdbSQL.Mdb.TabTemp() _
                            {New MdbSQL.Mdb.TabTemp("Articolo", GetType(Long), 0), _
                             New MdbSQL.Mdb.TabTemp("TipoDoc", GetType(String), 4), _
                             New MdbSQL.Mdb.TabTemp("Cfp", GetType(String), 1), _
                             New MdbSQL.Mdb.TabTemp("Conto", GetType(String), 12), _
                             New MdbSQL.Mdb.TabTemp("Pagamento", GetType(String), 4), _
                             New MdbSQL.Mdb.TabTemp("CodDest", GetType(String), 12), _
                             New MdbSQL.Mdb.TabTemp("DescrPagamento", GetType(String), 255), _
                             New MdbSQL.Mdb.TabTemp("Iban", GetType(String), 50), _
                             New MdbSQL.Mdb.TabTemp("Banca", GetType(String), 40), _
                             New MdbSQL.Mdb.TabTemp("DtDoc", GetType(Date), 0), _
                             New MdbSQL.Mdb.TabTemp("NDoc", GetType(String), 14)})

        RsTmpDocDaFatturare = New MdbSQL.Recordset
        ' Opened only to receive rows through AddNew/Update in the filter loop below.
        RsTmpDocDaFatturare.Open(db, "Select * From #RsTmpDocDaFatturare Where 1=1 ", False, "", Nothing, False, False, Nothing, 30)

        rs = New MdbSQL.Recordset
        ' The query keeps documents with a non-empty TipoDoc and Fatturo = -1 whose DtDoc lies
        ' between DdtDal and DdtFinoAl, both ends included. It orders them by cfp, conto, date and
        ' number.
        Dim sql As String = "SELECT Fatture.Articolo, Articoli.TipoDoc, Articoli.cfp, Articoli.conto , Articoli.Pagamento, "
        sql = sql + " Fatture.RagSocA,Fatture.CodDest, Fatture.RagSocB,"
        sql = sql + " Fatture.DescrPagamento, Fatture.Iban, Fatture.Banca,"
        sql = sql + " Articoli.DtDoc, Articoli.NDoc "
        sql = sql + " From Fatture INNER Join Articoli ON Fatture.Articolo = Articoli.Articolo "
        sql = sql + " Where Articoli.TipoDoc <> ''  And Fatture.Fatturo = -1 "
        sql = sql + " And  " + Ge.Cw("Articoli.DtDoc", ">=", DdtDal.Value)
        sql = sql + " And  " + Ge.Cw("Articoli.DtDoc", "<=", DdtFinoAl.Value)
        If SoloTipoDoc.Value <> "" Then
            sql = sql + " And  " + Ge.Cw("Fatture.TipoDoc", "=", SoloTipoDoc.Value)
        End If
        ' Unlike the type and account filters, the CFP condition is always added, whatever SoloCFP
        ' holds.
        sql = sql + " And " + Ge.Cw("CFP", "=", SoloCFP.Value)
        If SoloConto.Value <> "" Then
            sql = sql + " And " + Ge.Cw("conto", "=", SoloConto.Value)
        End If
        sql = sql + " ORDER BY articoli.cfp, articoli.conto,articoli.DtDoc,articoli.NDoc"

        Me.Cursor = Cursors.WaitCursor
        Try
            rs.Open(db, sql, False, "", Nothing, False, False, Nothing, 30)
        Catch ex As Exception
            ' Recordset.Open has shown the error: the temporary table and the transaction end here.
            RsTmpDocDaFatturare.Dispose()
            db.TransactionRollback()
            OperazAutomInCorso = 0
            Me.Cursor = Cursors.Default
            Exit Sub
        End Try
        ' The expected document kind follows the invoice kind: c-FF accepts c-DDT and f-FF accepts
        ' f-DDT. For any other TipoLogiaDoc the expected value stays empty, so only types whose
        ' TipologiaDoc is empty pass.
        While rs.NoMatch = False
            TipoDocConr = db.RicTabN("TipiFatture", "TipologiaDoc", "Cod", rs.Field("TipoDoc").Value)
            Dim TipoDocCorrettoPerTipofattura As String = ""
            If TipoLogiaDoc = "c-FF" Then TipoDocCorrettoPerTipofattura = "c-DDT"
            If TipoLogiaDoc = "f-FF" Then TipoDocCorrettoPerTipofattura = "f-DDT"
            If TipoDocConr = TipoDocCorrettoPerTipofattura Then
                ' A result of 0 copies the document into the temporary table. A result of 1 shows
                ' the message and skips the document. Any other value skips it silently. The
                ' message appears once for each such document, not once per run.
                Dim DocumentoGiaFatturato As Integer = FunzioniComuni.VerficaSeDocumentoFatturato(rs.Field("Articolo").Value, TipoDocConr, db, False)
                If DocumentoGiaFatturato = 1 Then
                    MsgBox("Attenzione esitono documenti parzialmente fatturati: tali documenti vengono esclusi dalla fatturazione automatica", MsgBoxStyle.Information)
                End If
                If DocumentoGiaFatturato = 0 Then
                    RsTmpDocDaFatturare.AddNew()

                    RsTmpDocDaFatturare.Field("Articolo").Value = rs.Field("Articolo").Value
                    RsTmpDocDaFatturare.Field("TipoDoc").Value = rs.Field("TipoDoc").Value
                    RsTmpDocDaFatturare.Field("Cfp").Value = rs.Field("Cfp").Value
                    RsTmpDocDaFatturare.Field("Conto").Value = rs.Field("Conto").Value
                    RsTmpDocDaFatturare.Field("Pagamento").Value = rs.Field("Pagamento").Value
                    RsTmpDocDaFatturare.Field("CodDest").Value = rs.Field("CodDest").Value
                    RsTmpDocDaFatturare.Field("DescrPagamento").Value = rs.Field("DescrPagamento").Value
                    RsTmpDocDaFatturare.Field("Iban").Value = rs.Field("Iban").Value
                    RsTmpDocDaFatturare.Field("Banca").Value = rs.Field("Banca").Value
                    RsTmpDocDaFatturare.Field("DtDoc").Value = rs.Field("DtDoc").Value
                    RsTmpDocDaFatturare.Field("NDoc").Value = rs.Field("NDoc").Value

                    RsTmpDocDaFatturare.Update()
                End If
            End If
            rs.MoveNext()
        End While
        ' Only the recordsets are disposed. The #RsTmpDocDaFatturare table is queried by name
        ' again below.
        rs.Dispose()
        RsTmpDocDaFatturare.Dispose()
        Me.Cursor = Cursors.Default

        'creo la rs contenente le fatture da registrare
        Dim rsTmpRaggruppamentoFatture = New MdbSQL.Recordset

        ' The select list and the group by list are built under the same conditions in the same
        ' order, so every selected column is grouped. For example, with CodPagDaCliente off,
        ' RaggrSoloCodPag on and only DividoPerDest also on, both lists read Cfp, Conto,
        ' Pagamento, CodDest. With FatturoSingolarmenteDdt on, each document forms its own group
        ' and gets its own invoice.
        sql = "Select Cfp, Conto "
        If CodPagDaCliente.Value = False Then
            sql = sql + ", Pagamento "
        End If
        If RaggrSoloCodPag.Value = False Then
            sql = sql + ", DescrPagamento, Iban, Banca "
        End If
        If DividoPerDest.Value = True Then
            sql = sql + ", CodDest "
        End If
        If FatturoSingolarmenteDdt.Value = True Then
            sql = sql + ", Articolo "
        End If
        sql = sql + " From #RsTmpDocDaFatturare Where 1=1"
        If CodPagDaCliente.Value = False Then
            sql = sql + " group by Cfp, Conto, Pagamento "
        Else
            sql = sql + " group by Cfp, Conto "
        End If
        If RaggrSoloCodPag.Value = False Then
            sql = sql + ", DescrPagamento, Iban, Banca "
        End If
        If DividoPerDest.Value = True Then
            sql = sql + ", CodDest "
        End If
        If FatturoSingolarmenteDdt.Value = True Then
            sql = sql + ", Articolo "
        End If
        sql = sql + " order by cfp, conto "
        rsTmpRaggruppamentoFatture.Open(db, sql, False, "", Nothing, False, False, Nothing, 30)

        ' Each grouped row produces one invoice. The new-invoice click handler runs with no sender
        ' before the header, rows and confirmation are filled for that group.
        While rsTmpRaggruppamentoFatture.NoMatch = False
            PNuovo_Click(Nothing, Nothing)
            'su ANAGRAFICHE è possibile definire se ragruppare in un ddt righe provenienti da più ddt
            'ad es: non ragruppo in un ddt le spese di trasporto provenienti da differenti ddt
            RaggruppoRigheDdt.Value = db.RicTabN("Anagrafiche", "RaggruppoRigheDdt", "Cfp", rsTmpRaggruppamentoFatture.Field("Cfp").Value, "Cod", rsTmpRaggruppamentoFatture.Field("Conto").Value)

            'creo vettore dei documenti da fatturare
            ReDim Art(400)

            ' TotDdt receives the final value of elemento, the number of ids stored in Art for
            ' this group.
            Dim TotDdt As Integer
            Dim elemento As Integer = 0
            ' The filters repeat exactly the key columns that formed the group, so only that
            ' group's documents are read. Sorting by CodDest first when Stampodest is set keeps
            ' each destination's documents together, and the DestCorrente check below depends on
            ' that.
            sql = "Select * From #RsTmpDocDaFatturare "
            sql = sql + " Where " + Ge.Cw("cfp", "=", rsTmpRaggruppamentoFatture.Field("cfp").Value) + " And " + Ge.Cw("conto", "=", rsTmpRaggruppamentoFatture.Field("conto").Value)
            If CodPagDaCliente.Value = False Then
                sql = sql + " And " + Ge.Cw("Pagamento", "=", rsTmpRaggruppamentoFatture.Field("Pagamento").Value)
            End If
            If RaggrSoloCodPag.Value = False Then
                sql = sql + " And " + Ge.Cw("DescrPagamento", "=", rsTmpRaggruppamentoFatture.Field("DescrPagamento").Value)
                sql = sql + " And " + Ge.Cw("Iban", "=", rsTmpRaggruppamentoFatture.Field("Iban").Value)
                sql = sql + " And " + Ge.Cw("Banca", "=", rsTmpRaggruppamentoFatture.Field("Banca").Value)
            End If
            If FatturoSingolarmenteDdt.Value = True Then
                sql = sql + " And " + Ge.Cw("Articolo", "=", rsTmpRaggruppamentoFatture.Field("Articolo").Value)
            End If
            If DividoPerDest.Value = True Then
                sql = sql + " And " + Ge.Cw("CodDest", "=", rsTmpRaggruppamentoFatture.Field("CodDest").Value)
            End If
            If Stampodest.Value = True Then
                sql = sql + " order by CodDest,DtDoc,Ndoc"
            Else
                sql = sql + " order by DtDoc,Ndoc"
            End If
            ' The same recordset variable is reopened on the temporary table for each group.
            RsTmpDocDaFatturare.Open(db, sql, False, "", Nothing, False, False, Nothing, 30)
            ' Art was sized with ReDim Art(400), which gives 401 slots. Index 0 is never used, so
            ' at most 400 ids fit. When the 401st document arrives, elemento goes back to 400, the
            ' message is shown and reading stops. The group's remaining documents are not invoiced
            ' in this pass.
            While RsTmpDocDaFatturare.NoMatch = False
                elemento = elemento + 1
                If (elemento + 1) > (Art.Length) Then
                    elemento = elemento - 1
                    MsgBox("E' stato raggiunto il numero massimo di " + (Art.Length).ToString + " documenti fatturabili", MsgBoxStyle.Critical)
                    Exit While
                End If
                Art(elemento) = RsTmpDocDaFatturare.Field("Articolo").Value

                RsTmpDocDaFatturare.MoveNext()
            End While


            RsTmpDocDaFatturare.Dispose()


            Dim ddtfin As String = ""
            Dim ddtaccodati As String = ""
            Dim documenti As Boolean = False
            Dim DestCorrente As String = ""
            ' The For loop below reads Art(1) to Art(TotDdt), matching how it was filled.
            TotDdt = elemento

            ' Each document is read again with all its Fatture and Articoli columns. Its type then
            ' supplies the reference label, the type kind and the units-of-measure flag.
            For Cnt = 1 To TotDdt
                rs = New MdbSQL.Recordset
                sql = "Select fatture.*, Articoli.* From Fatture INNER Join Articoli On Fatture.Articolo = Articoli.Articolo "
                sql = sql + " Where " + Ge.Cw("Fatture.Articolo", "=", Art(Cnt))
                rs.Open(db, sql, False, "", Nothing, False, False, Nothing, 30)

                Dim RiferimPerFatturazione As String
                Dim TipoDocGest As String
                Dim QuantResiInVarieUmx As Boolean

                RiferimPerFatturazione = db.RicTabN("TipiFatture", "RiferimPerFatturazione", "Cod", rs.Field("TipoDoc").Value)
                TipoDocGest = db.RicTabN("TipiFatture", "TipologiaDoc", "Cod", rs.Field("TipoDoc").Value)
                QuantResiInVarieUmx = db.RicTabN("TipiFatture", "QuantResiInVarieUmx", "Cod", rs.Field("TipoDoc").Value)

                ' The default label depends on the type kind when TipiFatture has none: DDT,
                ' Ordine, Offerta, or Documento for any other kind.
                If RiferimPerFatturazione = "" Then
                    If TipoDocGest = "c-DDT" Or TipoDocGest = "f-DDT" Then
                        RiferimPerFatturazione = "DDT"
                    ElseIf TipoDocGest = "c-ORD" Or TipoDocGest = "f-ORD" Then
                        RiferimPerFatturazione = "Ordine"
                    ElseIf TipoDocGest = "c-OFF" Or TipoDocGest = "f-OFF" Then
                        RiferimPerFatturazione = "Offerta"
                    Else
                        RiferimPerFatturazione = "Documento"
                    End If
                End If

                ' The label then grows into "<label> <TIPODOC> N. <NDOC> DEL <date text>". This
                ' text is passed to the header and row routines.
                RiferimPerFatturazione = RiferimPerFatturazione + " " + rs.Field("TIPODOC").Value + " N. " + rs.Field("NDOC").Value + " DEL " + Ge.DtToString(rs.Field("DTDOC").Value)

                ' Rif is a short reference: two spaces, the number, a hyphen, then day/month as
                ' unpadded numbers. Successive Rif values are concatenated into the "Estremi"
                ' rows.
                Dim Rif As String = "  " + rs.Field("NDOC").Value + "-" + DatePart("d", rs.Field("DTDOC").Value).ToString + "/" + DatePart("m", rs.Field("DTDOC").Value).ToString
                ' With Stampodest set, a "Destinazione" body row is inserted each time a non-empty
                ' CodDest differs from the previous one. If that row cannot be confirmed, it is
                ' removed and the document is dropped from the invoice by zeroing its Art entry.
                If Stampodest.Value = True Then
                    Dim DestSuDdt As String
                    DestSuDdt = db.RicTabN("Anagrafiche_r", "RagSocB", "Cfp", rs.Field("Cfp").Value, "Cod", rs.Field("Conto").Value, "CodDest", (rs.Field("CodDest").Value))
                    If DestSuDdt <> rs.Field("RagSocB").Value Then
                        MsgBox("Documento: " + RiferimPerFatturazione + Chr(13) + Chr(10) + "L'indirizzo destinazione sul ddt è diverso dall'indirizzo destinazione in anagrafica cliente" + Chr(13) + Chr(10) + "viene preso in considerazione quello dell'anagrafica cliente", MsgBoxStyle.Information)
                    End If
                    If rs.Field("CodDest").Value <> "" Then
                        If rs.Field("CodDest").Value <> DestCorrente Then
                            NuovaRigaCorpo = True
                            FunzNuovaRigaCorpo()
                            If RaggruppoRigheDdt.Value = True Then
                                DescrizioneCorpo.Value = ""
                            Else
                                DescrizioneCorpo.Value = Chr(13) & Chr(10)
                            End If

                            DescrizioneCorpo.Value = DescrizioneCorpo.Value + "Destinazione " + rs.Field("CodDest").Value + vbCrLf + DestSuDdt
                            If FunzConfermaRigaCorpo(RiferimPerFatturazione, False, "", False, False) = 0 Then
                                MsgBox(RiferimPerFatturazione + Chr(13) & Chr(10) + "impossibile inserire riga con indirizzo destinazione ")
                                FunzEliminaRigaCorpo()
                                rs.Dispose()
                                Art(Cnt) = 0
                                Continue For
                            End If
                        End If
                        ' Documents without CodDest leave DestCorrente unchanged, so they never
                        ' trigger a new destination row.
                        DestCorrente = rs.Field("CodDest").Value
                    End If
                End If


                Dim TestataCreata As Boolean
                ' A False result zeroes the entry. The document then adds no Rif and no rows, and
                ' it is skipped by the reference loop.
                TestataCreata = CreaIntestazioneFatturaDaDdt(Art(Cnt), rs, RiferimPerFatturazione)
                If TestataCreata Then
                    ' The length is checked before appending, so a string can pass 900 characters
                    ' by one Rif. References fill ddtfin first, then ddtaccodati. After both are
                    ' full, each further document only adds " ...".
                    If ddtfin.Length < 900 Then
                        ddtfin = ddtfin & Rif
                    Else
                        If ddtaccodati.Length < 900 Then
                            ddtaccodati = ddtaccodati & Rif
                        Else
                            ddtaccodati = ddtaccodati & " ..."
                        End If
                    End If
                    ' CodDest is copied only when invoices are split by destination. In that case
                    ' every document in the group shares it.
                    If DividoPerDest.Value = True Then
                        CodDest.Value = rs.Field("CodDest").Value
                    End If
                    ' documenti turns True if any document added rows. Without it the invoice is
                    ' deleted with FunzElimina instead of confirmed.
                    If CreaRigheFatturaDaDdt(Art(Cnt), rs, RiferimPerFatturazione, QuantResiInVarieUmx) Then
                        documenti = True
                    End If
                Else
                    Art(Cnt) = 0
                End If

                rs.Dispose()
            Next


            'scrivo le righe corpo
            If documenti Then
                'raggruppo le righe del corpo
                If RaggruppoRigheDdt.Value = True Then
                    RagruppoRighe()
                    ' The label defaults to "DDT". With one selected type it takes that type's
                    ' RiferimPerFatturazione instead, even when that is empty.
                    Dim DescrDocInScrittura As String = "DDT"
                    If SoloTipoDoc.Value <> "" Then
                        DescrDocInScrittura = db.RicTabN("TipiFatture", "RiferimPerFatturazione", "Cod", SoloTipoDoc.Value)
                    End If

                    ' Text longer than 999 characters is cut to its first 990 characters plus "
                    ' ...", which gives 994 characters.
                    If ddtfin <> "" Then
                        NuovaRigaCorpo = True
                        FunzNuovaRigaCorpo()
                        DescrizioneCorpo.Value = "Estremi " + DescrDocInScrittura + " (n-gg/mm) " + Chr(13) & Chr(10) + ddtfin
                        If DescrizioneCorpo.Value.ToString.Length > 999 Then
                            DescrizioneCorpo.Value = DescrizioneCorpo.Value.ToString.Substring(0, 990) + " ..."
                        End If
                        If FunzConfermaRigaCorpo("", False, "", False, False) = 0 Then
                            MsgBox("fattura con righe raggruppate: impossibile inserire riga con estremi ddt")
                            FunzEliminaRigaCorpo()
                        End If
                    End If

                    If ddtaccodati <> "" Then
                        NuovaRigaCorpo = True
                        FunzNuovaRigaCorpo()
                        DescrizioneCorpo.Value = "Estremi " + DescrDocInScrittura + " (n-gg/mm) " + Chr(13) & Chr(10) + ddtaccodati
                        If DescrizioneCorpo.Value.ToString.Length > 999 Then
                            DescrizioneCorpo.Value = DescrizioneCorpo.Value.ToString.Substring(0, 990) + " ..."
                        End If
                        If FunzConfermaRigaCorpo("", False, "", False, False) = 0 Then
                            MsgBox("fattura con righe raggruppate: impossibile inserire riga con estremi ddt")
                            FunzEliminaRigaCorpo()
                        End If
                    End If

                    ' Adds one row per document still in Art, carrying its id in ArtDdtFat.
                    ' Entries zeroed earlier are skipped.
                    For cnt = 1 To TotDdt
                        If Art(cnt) = 0 Then Continue For
                        NuovaRigaCorpo = True
                        FunzNuovaRigaCorpo()
                        ArtDdtFat.Value = Art(cnt)
                        If FunzConfermaRigaCorpo("", False, "", False, False) = 0 Then
                            MsgBox("fattura con righe raggruppate: impossibile inserire riga con riferimento ai ddi fatturati")
                            FunzEliminaRigaCorpo()
                        End If
                    Next
                End If

                'MODIFICA PER OTTENERE FATTURA CON PROT.PARI ALLA DATA FATTURA
                If TipoLogiaDoc = "f-FF" Then
                    'forzo la data fattura uguale alla data registrazione
                    DtDoc.Value = DtFatture.Value
                    NDoc.Value = "AUTO"
                End If

                'forzo il quadro TD01 per le fatture accompagnatorie riparmiandomelo
                If SoloTipoDoc.Value <> "" And NoTD24 = True Then
                    ' TD01 is forced only when a single type is selected and that type has NoTD24
                    ' set.
                    Quadro.Value = "TD01"
                End If

                Dim MsgDaFunzConferma As String = ""
                ' On success NProt gives the invoice's protocol number for the print range. On
                ' failure the partly built invoice is deleted and the run moves on to the next
                ' group.
                If FunzConferma(MsgDaFunzConferma) = True Then
                    Asegnato = True
                    WrtArticolo = NProt.Value
                    If Ndoca = 0 Then Ndoca = WrtArticolo
                    Ndaa = WrtArticolo
                Else
                    FunzElimina()
                End If
            Else
                FunzElimina()
            End If

            rsTmpRaggruppamentoFatture.MoveNext()

        End While
        rsTmpRaggruppamentoFatture.Dispose()

        OperazAutomInCorso = 0

        ' With nothing confirmed, the whole transaction is rolled back and the automatic-invoicing
        ' tab is enabled and shown again.
        If Asegnato = False Then
            MsgBox("Nessuna fattura creata", MsgBoxStyle.Information)
            db.TransactionRollback()
            TabFatturazAutom.zEnabled = True
            TabControl1.SelectedPage = TabFatturazAutom
            Exit Sub
        End If


        ' The print range is loaded into DaNprot/AaNprot only for the print handler and cleared
        ' afterwards. Printing runs before the commit or rollback, so in simulation it prints
        ' invoices that are then discarded.
        DaNprot.Value = Ndoca
        AaNprot.Value = Ndaa
        pStampaDaA_Nuovo2_Click(Nothing, Nothing)
        DaNprot.Value = ""
        AaNprot.Value = ""

        Dim fras As String = "Emesse fatture da " & Ndoca.ToString & " a " & Ndaa.ToString
        ' In simulation the rollback removes every invoice and the temporary data, and NprotEst is
        ' cleared. The tab is then reopened so the run can be repeated as a real one.
        If Simulata = True Then
            db.TransactionRollback()
            NprotEst.Value = ""
            MsgBox("Fatturazione simulata eseguita:" + Chr(10) + fras, MsgBoxStyle.Information)
            TabFatturazAutom.zEnabled = True
            TabControl1.SelectedPage = TabFatturazAutom
            Exit Sub
        Else
            db.TransactionCommit()
            MsgBox("Fatturazione DEFINITIVA eseguita:" + Chr(10) + fras, MsgBoxStyle.Information)
        End If


    End Sub

    Private Sub SoloCFP_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles SoloCFP.Trovato
        ' Passes the selected CFP and the SoloConto control to CFPTrovato, which acts on the
        ' account field.
        FunzioniComuni.CFPTrovato(SoloCFP.Value, SoloConto, True)
    End Sub

    Private Sub pChiudiFatturazAutom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pChiudiFatturazAutom.Click
        ' Leaves the automatic-invoicing panel by calling VideataIniziale with 1.
        VideataIniziale(1)
    End Sub

    Private Sub SoloConto_zBinocolo() Handles SoloConto.zBinocolo
        ' Runs the shared account lookup on SoloConto, with the same True flag used in
        ' SoloCFP_Trovato.
        FunzioniComuni.ContoZbinocolo(SoloConto, True)
    End Sub


End Class
