' Computes agent commissions on invoice lines for a chosen year, date span, agent, document type
' and account range, and shows them in a grid. Load opens the company database, fills defaults and
' sets the licence flag; choosing a year or document type updates the date bounds, the decimal
' settings and the account kind. The grid button empties TmpGrMovimentiPerTipoDoc and fills it
' through LeggeRigheDocumenti with a header row per document, its detail lines, per-document
' totals and a final grand total. It then points the shared grid viewer at that table.
Imports Extensions
Imports MdbSQL
Public Class Provvigioni
    Const Tabe = "Articoli"
    Private Shared mylogger As Logger = Utility.LOGGERINIT.myLogger
    Private EN As New Mengine
    Dim db As New Mdb
    Dim Ge As New GeneralCls.GeneralCls
    ''' <summary>
    ''' Set True by the grid button before filling; when False, LeggeRigheDocumenti writes its
    ''' document headers to St instead of the temporary table.
    ''' </summary>
    Dim SuGriglia As Boolean
    ''' <summary>
    ''' Decimals for the price and quantity grid columns, read from TIPIFATTURE for the selected
    ''' document type; they stay zero until a type has been found.
    ''' </summary>
    Private DecP, DecQ As Int32
    ''' <summary>
    ''' Starts True and is cleared in Load when either licence is missing; it then caps processing
    ''' at ten documents rather than blocking it.
    ''' </summary>
    Private LicenzaAgentiValida As Boolean = True

    Private Sub Provvigioni_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        McHelp1.zCaption = "clicca qui per istruzioni su " & Me.Text
        ' The database must be open before any lookup below and before SettaDbSuTuttiGliRt hands
        ' it to the form's controls.
        Call db.Open(EN, FunzioniComuni.DbDitta.StrConn, Start, Me, Nothing, False, False)
        Ge.SettaDbSuTuttiGliRt(Me, db)
        ' Defaults come from the rows flagged predef = -1 in anni and tipifatture, and from the
        ' first code in wagenti.
        AnnoX.Value = db.RicTabN("anni", "anno", "predef", -1)
        Agente.Value = db.PrimoValore("wagenti", "cod") : TipoDocX.Value = db.RicTabN("tipifatture", "cod", "predef", -1)
        InfoLicN1.Visible = False
        ' Two-stage check: without the base licence the generic info panel is shown; with it but
        ' without the agents option, a specific message explains what is required.
        If Not (Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.Scheda)) Then
            Call FunzioniComuni.VisualizzInfoLicSeNonCeNessunaLicenza(Me.InfoLicN1)
            LicenzaAgentiValida = False
        ElseIf Not (Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.Tkt_Agenti)) Then
            InfoLicN1.zText = "Per utilizzare la funzione 'agenti-calcolo provvigioni' occorre"
            InfoLicN1.zText &= vbCrLf & "la licenza opzionale 'Agenti' oppure il pacchetto FULL"
            InfoLicN1.Visible = True
            LicenzaAgentiValida = False
        End If
        ' By default only lines whose commission is still unpaid are selected.
        SoloProvvDaPagare.Value = True
    End Sub

    Private Sub Provvigioni_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Closes the connection opened in Load.
        db.mClose()
    End Sub
    Private Sub AnnoX_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles AnnoX.Trovato
        ' The date filter spans the whole selected year, from 1 January to 31 December; the
        ' document-type handler is then re-run because its settings label depends on the year.
        DaData.Value = New Date(AnnoX.Value, 1, 1)
        AaData.Value = New Date(AnnoX.Value, 12, 31)
        '
        Call TipoDocX_Trovato(0, Nothing, Nothing)
    End Sub
    Private Sub TipoDocX_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles TipoDocX.Trovato
        LabelImpostazioniTipoDoc.zText = FunzioniComuni.SettaLabelImpostazioniTipoDoc(TipoDocX.Value, AnnoX.Value, db)
        Dim TipoLogiaDoc As String = db.RicTabN("TIPIFATTURE", "TipoLogiaDoc", "COD", TipoDocX.Value)
        ' DecQ and DecP format the grid columns; CFP sets the account kind, which drives both
        ' account pickers through CFP_Trovato.
        DecQ = db.RicTabN("TIPIFATTURE", "DecQ", "COD", TipoDocX.Value)
        DecP = db.RicTabN("TIPIFATTURE", "DecP", "COD", TipoDocX.Value)
        CFP.Value = db.RicTabN("TIPIFATTURE", "CFP", "COD", TipoDocX.Value)

    End Sub
    Private Sub TipoDocX_Leave(sender As Object, e As EventArgs) Handles TipoDocX.Leave
        ' Clears the settings label when the document type is emptied.
        If TipoDocX.Value = "" Then LabelImpostazioniTipoDoc.zText = ""

    End Sub
    Private Sub pTutti_Click(sender As Object, e As EventArgs) Handles pTutti.Click
        ' Selects the full account range: the first and last Cod in Anagrafiche having the current
        ' CFP.
        DaConto.Value = db.PrimoValore("Anagrafiche", "Cod", "CFP", CFP.Value)
        AaConto.Value = db.UltimoValore("Anagrafiche", "Cod", New Object() {"CFP", CFP.Value}, False)
    End Sub
    Private Sub CFP_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles CFP.Trovato
        ' Each picker is configured for the CFP kind, then given a "Da"/"A" caption prefix and
        ' filled with the first or last matching account code.
        Call FunzioniComuni.CFPTrovato(CFP.Value, DaConto, True)
        DaConto.zCaption = "Da " & DaConto.zCaption
        DaConto.Value = db.PrimoValore("ANAGRAFICHE", "COD", "CFP", CFP.Value)
        Call FunzioniComuni.CFPTrovato(CFP.Value, AaConto, True)
        AaConto.Value = db.UltimoValore("ANAGRAFICHE", "COD", New Object() {"CFP", CFP.Value}, False)
        AaConto.zCaption = "A " & AaConto.zCaption
    End Sub
    Private Sub pVisualizzaSuGriglia_Click(sender As Object, e As EventArgs) Handles pVisualizzaSuGriglia.Click
        ' Agent and document type are required; the other filters are used as they stand.
        If Agente.Value = "" Then MsgBox("Selezionare un agente", MsgBoxStyle.Information) : Exit Sub
        If TipoDocX.Value = "" Then MsgBox("Selezionare un tipo documento", MsgBoxStyle.Information) : Exit Sub
        '
        Dim St As New MpuRe2.Mpu
        '
        Cursor = Cursors.WaitCursor
        Dim Rs_TmpGr_Rs_MovimentiPerTipoDoc As New Recordset
        '
        db.Execute("Truncate Table TmpGrMovimentiPerTipoDoc", True)
        '
        Rs_TmpGr_Rs_MovimentiPerTipoDoc.Open(db, "select * from TmpGrMovimentiPerTipoDoc where 1=0", False, "", Nothing, False, False, Nothing, 30)
        '
        SuGriglia = True
        If Not LicenzaAgentiValida Then
            MsgBox("Senza licenza l'elaborazione prende in considerazione max 10 fatture", MsgBoxStyle.Information)
        End If
        Call Me.LeggeRigheDocumenti(Rs_TmpGr_Rs_MovimentiPerTipoDoc, St)
        Rs_TmpGr_Rs_MovimentiPerTipoDoc.Dispose()
        Cursor = Cursors.Default
        '
        Dim Titolo As String = ""
        ' The title repeats the filters; with AaConto empty it names the single account and its
        ' description, matching the single-account filter used by the query.
        Titolo = Me.Text + vbCrLf + TipoDocX.Value + " " + db.RicTabN("TIPIFATTURE", "descrizione", "cod", TipoDocX.Value)
        Titolo = Titolo + " dal " + DaData.Value.DATE + " al " + AaData.Value.DATE
        Titolo = Titolo + " Agente " + Agente.Value + " " + db.RicTabN("wagenti", "nome", "cod", Agente.Value)
        If AaConto.Value = "" Then
            Titolo = Titolo + " " + CFP.Value + " " + DaConto.Value + " " + db.RicTabN("anagrafiche", "descrizione1", "cfp", CFP.Value, "cod", DaConto.Value)
        Else
            Titolo = Titolo + " " + CFP.Value + " da " + DaConto.Value + " a " + AaConto.Value
        End If
        If SoloFatturePagate.Value = True Then Titolo &= " Solo fatture pagate"
        If SoloProvvDaPagare.Value = True Then Titolo &= " Solo fatture delle quali non è stata pagata la provvigione"
        FunzioniComuni.ApreVisGriglia(Titolo)
        '
        VisGriglia.GrigliaMov.Db = db
        VisGriglia.TabellaPerAprireConDoppioClick.Text = "TmpGrMovimentiPerTipoDoc"
        ' nreg holds the source article value; aspriga is 2 on document header and grand total
        ' rows.
        VisGriglia.GrigliaMov.ZRecordSource = "Select  tipo, NProt,DT as Data,EstremiDocumento,Codiceriga as Codice,Descrizione,quantita,Prezzo,Sconti,Importo,Provv,ImportoProvv,ProvvPagata,nreg,id,aspriga from TmpGrMovimentiPerTipoDoc "
        VisGriglia.GrigliaMov.zValoreIniziale = Nothing
        ' Quantity and price columns are shown with the document type's decimals.
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Quantita", DecQ))
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Prezzo", DecP))
        '
        VisGriglia.GrigliaMov.McRefresh1(False)
        VisGriglia.GrigliaMov.Visible = True
    End Sub

    Private Sub pStampa_Click(sender As Object, e As EventArgs)

    End Sub
    ''' <summary>
    ''' Walks Q_MovimentiPerTipoDoc rows and groups them by the key TipoDoc+Nprot+Est kept in Conto.
    ''' When the key changes it writes the previous document's total, counts the new document and
    ''' writes its header row; every line then adds its signed amount and commission to the document
    ''' and grand totals. After the loop it writes the last document's total, a blank row and the
    ''' grand total.
    ''' </summary>
    Private Sub LeggeRigheDocumenti(ByVal RsTmpGrRsMovimentiPerTipoDoc As Recordset, ByVal St As MpuRe2.Mpu)
        Dim Conto As String = ""
        ' ImportoTot and ProvTot are per document and reset at each new key; ImportoAsp and
        ' ProvAsp run across all documents and feed the grand total.
        Dim ImportoTot, ImportoAsp As Decimal
        Dim ProvTot, ProvAsp As Decimal
        ' Line count of the current document; a total row is written only when it exceeds 1, so a
        ' single-line document gets no total.
        Dim nc As Int32 = 0
        '
        Cursor = Cursors.WaitCursor
        Dim Descrizione As String = ""
        ImportoTot = 0
        ImportoAsp = 0
        ProvTot = 0
        ProvAsp = 0
        Dim ProvPagata As Boolean
        Dim iTotDoc As Int32 = 0
        '
        Dim RsDett As New Recordset
        '
        Dim StDett = "select * from Q_MovimentiPerTipoDoc "
        StDett = StDett & " where " & Ge.Cw("Anno", "=", AnnoX.Value)
        StDett = StDett & " and " & Ge.Cw("dt", ">=", DaData.Value) & " and " & Ge.Cw("dt", "<=", AaData.Value)
        StDett = StDett & " And " & Ge.Cw("agente", "=", Agente.Value)
        StDett = StDett & " And " & Ge.Cw("CFP", "=", CFP.Value)
        ' An empty AaConto means a single account, DaConto; otherwise the range is inclusive on
        ' both ends.
        If AaConto.Value = "" Then
            StDett = StDett & " And " & Ge.Cw("Conto", "=", DaConto.Value)
        Else
            StDett = StDett & " And " & Ge.Cw("Conto", ">=", DaConto.Value) & " And " & Ge.Cw("Conto", "<=", AaConto.Value)
        End If
        If TipoDocX.Value <> "" Then
            StDett = StDett & " and " & Ge.Cw("TipoDoc", "=", TipoDocX.Value)
        End If
        ' ProvvPagata = 0 keeps only lines whose commission has not been paid.
        If SoloProvvDaPagare.Value = True Then
            StDett = StDett & " and " & Ge.Cw("ProvvPagata", "=", 0)
        End If
        ' The ordering keeps each document's lines together, which the key-change grouping below
        ' depends on; Posi orders lines within a document.
        StDett &= " ORDER BY TipoDoc, Anno, Nprot, Est, Posi"
        RsDett.Open(db, StDett, False, "", Nothing, False, True, Nothing, 30)
        While Not RsDett.NoMatch
            Dim DescrizioneArt As String
            DescrizioneArt = ""
            If SoloFatturePagate.Value = True Then
                Dim TotImporto As Decimal = 0
                Dim EstremiPagamento As String, ss As Decimal
                ' Only when paid invoices are requested: the call fills ss and TotImporto, and a
                ' mismatch skips the line entirely, leaving totals and Conto untouched. The
                ' returned text becomes the header description unless it contains "NESSUN".
                EstremiPagamento = FunzioniComuni.VerficaSeFatturaPagataNuovo(RsDett.Field("ARTICOLO").Value, RsDett.Field("NotaVar").Value, db, ss, TotImporto, False)
                If ss <> TotImporto Then GoTo Prossimo
                If InStr(UCase(EstremiPagamento), "NESSUN") = 0 Then
                    DescrizioneArt = EstremiPagamento
                End If
            End If
            ' Example: TipoDoc "F", Nprot 12, Est "A" give the key "F12A"; any change in these
            ' starts a new document.
            If Conto <> RsDett.Field("TipoDoc").Value + (RsDett.Field("Nprot").Value).ToString + RsDett.Field("Est").Value Then
                If Conto <> "" Then
                    If SuGriglia Then
                        ' The total carries ProvPagata from the previous document's last line.
                        If SuGriglia And nc > 1 Then
                            RsTmpGrRsMovimentiPerTipoDoc.AddNew()
                            RsTmpGrRsMovimentiPerTipoDoc.Field("sconti").Value = "Tot."
                            RsTmpGrRsMovimentiPerTipoDoc.Field("importo").Value = ImportoTot
                            RsTmpGrRsMovimentiPerTipoDoc.Field("importoprovv").Value = ProvTot
                            '
                            RsTmpGrRsMovimentiPerTipoDoc.Field("ProvvPagata").Value = ProvPagata
                            '
                            RsTmpGrRsMovimentiPerTipoDoc.Update()
                        End If
                    End If
                End If
                ' Documents are counted as they start; without the licence the eleventh one ends
                ' the loop before its header is written, so at most ten documents are listed.
                iTotDoc += 1
                If Not LicenzaAgentiValida Then
                    If iTotDoc > 10 Then Exit While
                End If
                ImportoTot = 0 : ProvTot = 0 : ProvPagata = False
                nc = 0
                ' The header text stacks the selected type's description, the account code and
                ' name, and the document number and date on separate lines.
                Descrizione = db.RicTabN("TipiFatture", "Descrizione", "cod", TipoDocX.Value)
                Descrizione = Descrizione + vbCrLf + RsDett.Field("conto").Value + " " + db.RicTabN("Anagrafiche", "Descrizione1", "cfp", RsDett.Field("cfp").Value, "cod", RsDett.Field("conto").Value)
                Descrizione &= vbCrLf & " " & FunzioniComuni.N_e_DT_Doc3(RsDett)
                If Not SuGriglia Then
                    St.NuovaRiga()
                    St.StCampo("xxxx", "xxxx", "", False)
                    St.FineRiga()
                End If
                If SuGriglia Then
                    RsTmpGrRsMovimentiPerTipoDoc.AddNew()
                    RsTmpGrRsMovimentiPerTipoDoc.Field("tipo").Value = RsDett.Field("TipoDoc").Value
                    RsTmpGrRsMovimentiPerTipoDoc.Field("dt").Value = RsDett.Field("Dt").Value.date
                    RsTmpGrRsMovimentiPerTipoDoc.Field("NProt").Value = (RsDett.Field("NProt").Value).ToString + RsDett.Field("est").Value
                    RsTmpGrRsMovimentiPerTipoDoc.Field("EstremiDocumento").Value = Descrizione
                    RsTmpGrRsMovimentiPerTipoDoc.Field("descrizione").Value = DescrizioneArt
                    RsTmpGrRsMovimentiPerTipoDoc.Field("Agente").Value = RsDett.Field("Agente").Value
                    ' AspRiga 2 marks header rows; detail rows leave it unset.
                    RsTmpGrRsMovimentiPerTipoDoc.Field("AspRiga").Value = 2
                    RsTmpGrRsMovimentiPerTipoDoc.Update()
                End If
            End If
            '
            Conto = RsDett.Field("TipoDoc").Value + (RsDett.Field("Nprot").Value).ToString + RsDett.Field("Est").Value
            '
            Dim Lotto = FunzioniComuni.LeggeLotto(RsDett, db)
            Dim segno As Int32
            segno = 1
            ' NOTAVAR "1" flips the sign, so such lines subtract: Importo 100 with Provv 5 reduces
            ' the totals by 100 and 5.00.
            If RsDett.Field("NOTAVAR").Value = "1" Then
                segno = -1
            End If
            nc += 1
            Dim Prezzo As Decimal = 0, Importo As Decimal = 0
            '
            Prezzo = RsDett.Field("Prezzo").Value
            Importo = RsDett.Field("Importo").Value
            ImportoTot += Importo * segno
            ImportoAsp += Importo * segno
            ' Commission is Importo × Provv / 100 rounded to two decimals, e.g. 250 × 4 / 100 =
            ' 10.00; the sign is applied afterwards.
            Dim ImportoProvv = FunzioniComuni.Arrotonda(RsDett.Field("Importo").Value * RsDett.Field("Provv").Value / 100, 2, 3)
            ProvTot += ImportoProvv * segno
            ProvAsp += ImportoProvv * segno
            ' Overwritten on every line, so a document total gets its last line's value.
            ProvPagata = RsDett.Field("ProvvPagata").Value

            If SuGriglia Then
                RsTmpGrRsMovimentiPerTipoDoc.AddNew()
                RsTmpGrRsMovimentiPerTipoDoc.Field("codiceriga").Value = RsDett.Field("Codiceriga").Value
                '
                RsTmpGrRsMovimentiPerTipoDoc.Field("descrizione").Value = RsDett.Field("Descrizione").Value
                If Lotto <> "" Then
                    RsTmpGrRsMovimentiPerTipoDoc.Field("descrizione").Value = RsTmpGrRsMovimentiPerTipoDoc.Field("descrizione").Value + vbCrLf + "Lotto" + Lotto
                End If
                '
                RsTmpGrRsMovimentiPerTipoDoc.Field("Quantita").Value = RsDett.Field("Quantita").Value
                RsTmpGrRsMovimentiPerTipoDoc.Field("Prezzo").Value = Prezzo * segno
                '
                RsTmpGrRsMovimentiPerTipoDoc.Field("sconti").Value = Mid(FunzioniComuni.StringaSconti(RsDett, db), 1, 10)
                RsTmpGrRsMovimentiPerTipoDoc.Field("Importo").Value = Importo * segno
                RsTmpGrRsMovimentiPerTipoDoc.Field("nreg").Value = RsDett.Field("articolo").Value
                RsTmpGrRsMovimentiPerTipoDoc.Field("Provv").Value = RsDett.Field("Provv").Value
                RsTmpGrRsMovimentiPerTipoDoc.Field("ImportoProvv").Value = ImportoProvv * segno
                '
                RsTmpGrRsMovimentiPerTipoDoc.Update()
            End If
' Skipped lines jump here; MoveNext must run for every row or the loop never ends.
Prossimo:
            RsDett.MoveNext()
        End While

        ' Flushes the total of the last document, which no later key change would trigger.
        If Conto <> "" Then
            If SuGriglia Then
                If SuGriglia And nc > 1 Then
                    RsTmpGrRsMovimentiPerTipoDoc.AddNew()
                    RsTmpGrRsMovimentiPerTipoDoc.Field("sconti").Value = "Tot."
                    RsTmpGrRsMovimentiPerTipoDoc.Field("importo").Value = ImportoTot
                    RsTmpGrRsMovimentiPerTipoDoc.Field("importoprovv").Value = ProvTot
                    '
                    RsTmpGrRsMovimentiPerTipoDoc.Field("ProvvPagata").Value = ProvPagata
                    '
                    RsTmpGrRsMovimentiPerTipoDoc.Update()
                End If
            End If
        End If

        RsDett.Dispose()
        '
        '
        RsTmpGrRsMovimentiPerTipoDoc.AddNew()
        RsTmpGrRsMovimentiPerTipoDoc.Update()
        RsTmpGrRsMovimentiPerTipoDoc.AddNew()
        RsTmpGrRsMovimentiPerTipoDoc.Field("sconti").Value = "Tot."
        RsTmpGrRsMovimentiPerTipoDoc.Field("importo").Value = ImportoAsp
        RsTmpGrRsMovimentiPerTipoDoc.Field("importoprovv").Value = ProvAsp
        RsTmpGrRsMovimentiPerTipoDoc.Field("AspRiga").Value = 2
        RsTmpGrRsMovimentiPerTipoDoc.Update()
    End Sub

    ''' <summary>
    ''' Builds a multi-line description of the references on a document line: DDT, order and lot
    ''' texts each prefixed with "- ", then the invoiced-line and lot-unloaded texts appended
    ''' without prefix. R4 is reused for each reference text in turn.
    ''' </summary>
    Private Function LeggeEstremiDdtOrdiniLotti(ByVal TaRigheCorpo As Recordset) As String
        Dim DescrizioneArt As String = ""
        Dim EstremiDoc As String = ""
        Dim R4 As String
        EstremiDoc = FunzioniComuni.RestEstremiDdtFatturato(TaRigheCorpo.Field("ArtDdtFat").Value, TaRigheCorpo.Field("SaldoDdt").Value, db, False)
        If EstremiDoc <> "" Then
            ' The separator is added only after existing text, so the result never starts with a
            ' blank line.
            If DescrizioneArt <> "" Then DescrizioneArt = DescrizioneArt & vbCrLf
            DescrizioneArt = DescrizioneArt & "- " & EstremiDoc
        End If
        R4 = FunzioniComuni.RestEstremiOrdineScaricato(TaRigheCorpo.Field("ArtOrdFat").Value, TaRigheCorpo.Field("SaldoOrd").Value, db)
        If R4 <> "" Then
            If DescrizioneArt <> "" Then DescrizioneArt = DescrizioneArt & vbCrLf
            DescrizioneArt = DescrizioneArt & "- " & R4
        End If
        R4 = FunzioniComuni.RestEstremiLottoScaricato(TaRigheCorpo.Field("ArtLottoScar").Value, TaRigheCorpo.Field("NlLottoScar").Value, db)
        If R4 <> "" Then
            If DescrizioneArt <> "" Then DescrizioneArt = DescrizioneArt & vbCrLf
            DescrizioneArt = DescrizioneArt & "- " & R4
        End If
        '
        Dim ArtPerFat = TaRigheCorpo.Field("Articolo").Value
        Dim NL = TaRigheCorpo.Field("Nl").Value
        Dim RigaFatturata = FunzioniComuni.RigaGiaFatturata(ArtPerFat, NL, False, TaRigheCorpo.Field("TipologiaDoc").Value, db, R4, 0, False)
        ' Appended only when the line is reported as already invoiced, i.e. a non-zero result.
        If RigaFatturata <> 0 Then
            If DescrizioneArt <> "" Then DescrizioneArt = DescrizioneArt & vbCrLf
            DescrizioneArt = DescrizioneArt & R4
        End If
        If FunzioniComuni.LottoGiaScaricato(TaRigheCorpo.Field("Articolo").Value, TaRigheCorpo.Field("Nl").Value, TaRigheCorpo.Field("Quantita").Value, False, db, R4) Then
            If DescrizioneArt <> "" Then DescrizioneArt = DescrizioneArt & vbCrLf
            DescrizioneArt = DescrizioneArt & R4
        End If
        LeggeEstremiDdtOrdiniLotti = DescrizioneArt
    End Function

End Class
