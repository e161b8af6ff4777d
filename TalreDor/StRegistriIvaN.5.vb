' Prints one VAT register for the chosen period through the print object St and fills temporary
' tables for the later VAT settlement. StampaRegistro first uses the register type to decide
' whether there is anything to print. Travel-agency registers (AV) get only a summary and one
' synthetic row in TmpRivaDettaglio. Other types walk three nested levels: documents from
' articoli, their VAT lines from moviva, and each line's ledger entries from movimenti. Each level
' prints rows and appends to TmpRivaDettaglio and TmpPerContoElenchiFatture. Totals are printed
' only if something was printed, and the code relies on RsRiva, RsAnagrafiche, the form's period
' and option controls and the shared db.
Imports MdbSQL
Imports MpuRe2
Partial Public Class StRegistriIvaN
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prints register Riva with St from page DaPag and passes RsTmpLiqIva and PiuMeno on to
    ''' StampaTotaliRegistro. The protocol bounds are checked only for the listed types and appear
    ''' in the subtitle; they do not filter the documents, which are selected by month range.
    ''' </summary>
    Private Sub StampaRegistro(ByVal Riva As String, ByVal DaNprot As Long, _
                               ByVal DaEst As String, ByVal AaNprot As Long, ByVal AaEst As String, _
                               ByVal RsTmpLiqIva As Recordset, ByVal PiuMeno As Integer, ByVal DaPag As Integer, ByVal St As Mpu)
        ' Becomes True only when the AV summary is printed or at least one document is found, and
        ' it gates every totals block at the end.
        Dim Ok As Boolean = False
        ' Positions RsRiva on the register's row; the reads of tipo, RifSez, descrizione and, for
        ' AV, CodIvaFatture all depend on this position.
        RsRiva.Find("cod", Riva)
        Dim TipoRiva As Object = RsRiva("tipo").Value
        Dim RifSez As String = RsRiva("RifSez").Value
        Dim Titolo As String
        Dim SottoTitolo As String
        Titolo = ("Registro iva " & Riva & " ") + RsRiva("descrizione").Value
        SottoTitolo = "periodo " + MeseTrim.Value + " " + DescrMeseTrim + " " + AnnoX.Value.ToString
        If Me.StPerAccontoIva.Value = True Then SottoTitolo = SottoTitolo & vbNewLine & " SIMULAZIONE PER ACCONTO IVA AL 20/12"
        ' When True, per-document rows are not printed, but the temporary rows in TmpRivaDettaglio
        ' are still written because the totals need them.
        Dim NonStampaRighe As Boolean = SoloTotali.Value

        Dim AppoggioCsv As String = ""
        Dim RecArtic As Recordset
        Dim CriterioDate As String
        Dim Ritenuta As String

        'riporto o virtuali
        Select Case TipoRiva
            ' For these types, a range of 0, "", 0, "" means nothing was requested, so the method
            ' exits with nothing printed. Types not listed here skip this check.
            Case "01", "02", "03", "04", "05", "07", "09"
                If DaNprot = 0 And
                        DaEst = "" And
                        AaNprot = 0 And
                        AaEst = "" Then
                    Exit Sub
                End If
            Case "08", "08A"
                ' Commissional registers print only when the CiSonoFatPagate value looked up in
                ' tmpstunico for this register is not False.
                If db.RicTabN("tmpstunico", "CiSonoFatPagate", "RIVA", Riva) = False Then Exit Sub
            Case "AV"
                'agenzie viaggio: riepilogo vendite/acquisti e registrazione fittizia per la liquidazione.
                Dim RecAvTot As Recordset
                Dim SommaTotLordoAv As Decimal = 0
                Dim SommaTotLordoAvMeno As Decimal = 0

                Dim sql As String = ""
                ' The VAT code whose AV flag is True in CodiciIva; only TmpRivaDettaglio rows with
                ' this code are summed below.
                Dim CodIvaAv As String = db.RicTabN("CodiciIva", "Cod", "AV", True)

                ' Sums TotLordo per register and VAT code from rows already written to
                ' TmpRivaDettaglio by earlier runs, joined to the register type's PiuMeno sign.
                sql = "SELECT TmpRivaDettaglio.Riva, TmpRivaDettaglio.CodIva, " & _
                " Sum(TmpRivaDettaglio.TotLordo) AS SommaDiTotLordo, TipiRegistriIva.PiuMeno "
                sql = sql & "FROM (TmpRivaDettaglio LEFT JOIN RegistriIva " & _
              " ON TmpRivaDettaglio.Riva = RegistriIva.Cod) LEFT JOIN TipiRegistriIva " & _
              " ON RegistriIva.Tipo = TipiRegistriIva.Cod "
                sql = sql & " GROUP BY TmpRivaDettaglio.Riva, TmpRivaDettaglio.CodIva, TipiRegistriIva.PiuMeno "
                sql = sql & "HAVING " & Ge.Cw("TmpRivaDettaglio.CodIva", "=", CodIvaAv)

                RecAvTot = New Recordset
                RecAvTot.Open(db, sql)
                ' A PiuMeno of 1 counts as sales; any other value, including a missing one from
                ' the left joins, counts as purchases.
                Do Until RecAvTot.NoMatch
                    If RecAvTot("PiuMeno").Value = 1 Then
                        SommaTotLordoAv = SommaTotLordoAv + RecAvTot("SommaDiTotLordo").Value
                    Else
                        SommaTotLordoAvMeno = SommaTotLordoAvMeno + RecAvTot("SommaDiTotLordo").Value
                    End If
                    RecAvTot.MoveNext()
                Loop
                RecAvTot.Dispose()

                ' If both sums are zero there is nothing to print, so the method exits and Ok
                ' stays False.
                If SommaTotLordoAv = 0 And SommaTotLordoAvMeno = 0 Then
                    Exit Sub
                Else
                    St.NuovaRiga()
                    IntestaRegistro(Riva, TipoRiva, Titolo, SottoTitolo, NonStampaRighe, DaPag, St)

                    Dim AvDiff As Decimal = SommaTotLordoAv - SommaTotLordoAvMeno
                    Dim CodIvaAvFatt As String = RsRiva("CodIvaFatture").Value
                    Dim PercIvaCodIvaAvFatt As Object = db.RicTabN("codiciiva", "perc", "cod", CodIvaAvFatt)

                    'DIFF_VENDITE-ACQUISTI -> imponibile, scorporato con la percentuale del cod iva del registro.
                    Dim Imp As Decimal
                    ' Removes VAT from the gross difference using the register's invoice VAT rate,
                    ' for example 1220 at 22 gives 1000. Iva is then taken by subtraction, 220, so
                    ' Imp plus Iva always equals AvDiff after rounding.
                    Imp = AvDiff / (1 + (PercIvaCodIvaAvFatt / 100))
                    Imp = Arrotonda(Imp, 2, 3)
                    Dim Iva As Decimal = AvDiff - Imp

                    St.NuovaRiga()
                    St.StCampo("descrliquidazione", "Totale operazioni di vendita 74ter agenzie viaggi")
                    St.StCampo("xImportoLiquidazione", SommaTotLordoAv)
                    St.FineRiga()

                    St.NuovaRiga()
                    St.StCampo("descrliquidazione", "Totale acquisti 74ter agenzie viaggi")
                    St.StCampo("xImportoLiquidazione", SommaTotLordoAvMeno)
                    St.FineRiga()

                    St.NuovaRiga()
                    St.StCampo("descrliquidazione", "DIfferenza vendite - acquisti")
                    St.StCampo("xImportoLiquidazione", AvDiff)
                    St.FineRiga()

                    St.NuovaRiga()
                    St.StCampo("descrliquidazione", "Imponibile")
                    St.StCampo("xImportoLiquidazione", Imp)
                    St.FineRiga()

                    St.NuovaRiga()
                    St.StCampo("descrliquidazione", "IVA")
                    St.StCampo("xImportoLiquidazione", Iva)
                    St.FineRiga()

                    Ok = True

                    'nel liq iva devo mettere questa registrazione fittizia
                    Dim RsAppoggiobis As New Recordset
                    ' The where 1=0 query opens an empty recordset with the table's layout, used
                    ' only for AddNew. The settlement therefore sees the AV register as one line
                    ' with the margin under CodIvaFatture.
                    RsAppoggiobis.Open(db, "select * from TmpRivaDettaglio where 1=0")
                    RsAppoggiobis.AddNew()
                    RsAppoggiobis("riva").Value = Riva
                    RsAppoggiobis("codiva").Value = RsRiva("CodIvaFatture").Value
                    RsAppoggiobis("totlordo").Value = AvDiff
                    RsAppoggiobis("imponibile").Value = Imp
                    RsAppoggiobis("iva").Value = Iva
                    RsAppoggiobis("ivaind").Value = 0
                    RsAppoggiobis("ep").Value = False
                    RsAppoggiobis("revch").Value = False
                    RsAppoggiobis.Update()
                    RsAppoggiobis.Dispose()

                    ' For AV this call replaces the closing FineRiga at the end of the method,
                    ' which is skipped when the type is AV.
                    St.FineRiga()
                End If

                ' Skips the document loop and the Dispose calls for recordsets it never opened,
                ' and jumps to the totals with Ok already True.
                GoTo lNonStampareProtocLoAlCui
        End Select

        ' Receipt-type registers can also switch to totals only; this can turn row printing off
        ' but never back on.
        If (TipoRiva = "02" Or TipoRiva = "07" Or TipoRiva = "09") Then
            If SoloTotaliCorrispettivi.Value = True Then
                NonStampaRighe = SoloTotaliCorrispettivi.Value
            End If
        End If

        'dati dei protocolli
        Dim RsTmpArtic As New Recordset
        Dim TotLordoTotDoc As Decimal

        ' An empty recordset on TmpRivaDettaglio that gets one appended row per VAT line; this
        ' table is not cleared here, so rows build up across calls.
        RsTmpArtic.Open(db, "select * from TmpRivaDettaglio where 1=0")

        ' Cleared on every call, so the table holds only the ledger rows appended by this
        ' register.
        db.Execute("Truncate Table TmpPerContoElenchiFatture ", True)

        Dim RsPerContoElenchiFatture As New Recordset
        RsPerContoElenchiFatture.Open(db, "select * from TmpPerContoElenchiFatture where 1=0")


        If TipoRiva <> "08" And TipoRiva <> "08A" Then
            'no su registri commissionali: estremi, ordinamento per data reg
            Dim StrNprot As String
            ' Right-aligns the number in 11 characters and adds the suffix, so 42 and "A" become
            ' nine spaces and "42A". Trim removes the padding for the subtitle.
            StrNprot = Space(11 - Len(DaNprot.ToString)) & DaNprot.ToString & DaEst
            Dim StrNprot2 As String
            StrNprot2 = Space(11 - Len(AaNprot.ToString)) & AaNprot.ToString & AaEst

            SottoTitolo = SottoTitolo & vbNewLine & "da n.protocollo " & Trim(StrNprot) & "  a n.protocollo " & Trim(StrNprot2)

            ' Selects documents of this register and year whose registration date Dt falls between
            ' DaMese and AaMese, in protocol order.
            CriterioDate = "SELECT * FROM articoli"
            CriterioDate = CriterioDate & " WHERE " & Ge.Cw("riva", Riva) & " AND " & Ge.Cw("anno", AnnoX.Value)
            CriterioDate = CriterioDate & " AND Year(Dt)=" & AnnoX.Value.ToString & " AND Month(Dt)>=" & DaMese.ToString _
                & " AND Month(Dt)<=" & AaMese.ToString
            ' The deposit simulation also drops documents dated after 20 December of the year.
            If Me.StPerAccontoIva.Value = True Then
                Dim DtFinePeriodo As Date
                DtFinePeriodo = New Date(CInt(AnnoX.Value), 12, 20)
                CriterioDate = CriterioDate & " AND " & Ge.Cw("dt", "<=", DtFinePeriodo)
            End If
            CriterioDate = CriterioDate & " ORDER BY nprot,est"
        Else
            'su registri commissionali non stampo gli estremi e li ordino per data incasso
            CriterioDate = "SELECT articoli.*, DATEINCASSO.DtIncasso,PercPag "
            CriterioDate = CriterioDate & " FROM (articoli LEFT JOIN RegistriIva ON articoli.Riva = RegistriIva.Cod)"
            CriterioDate = CriterioDate & " INNER JOIN DATEINCASSO ON articoli.Articolo = DATEINCASSO.ArticoloFattPagata"
            If TipoRiva = "08" Then CriterioDate = CriterioDate & "  WHERE RegistriIva.Tipo='01' "
            If TipoRiva = "08A" Then CriterioDate = CriterioDate & "  WHERE RegistriIva.Tipo='03' "

            CriterioDate = CriterioDate & " AND " & Ge.Cw("articoli.EP", "=", True)
            CriterioDate = CriterioDate & " AND Year(DATEINCASSO.DtIncasso)=" & AnnoX.Value.ToString
            CriterioDate = CriterioDate & " AND Month(DATEINCASSO.DtIncasso)>=" & DaMese.ToString _
                & " AND Month(DATEINCASSO.DtIncasso)<=" & AaMese.ToString
            CriterioDate = CriterioDate & " ORDER BY DATEINCASSO.DtIncasso,articoli.NPROT, articoli.est;"
        End If

        RecArtic = New Recordset
        RecArtic.Open(db, CriterioDate, , , , , True)

        ' The register header is printed only if there is at least one document, which also sets
        ' Ok.
        If Not RecArtic.NoMatch Then
            St.NuovaRiga()
            IntestaRegistro(Riva, TipoRiva, Titolo, SottoTitolo, NonStampaRighe, DaPag, St)
            Ok = True
        End If

        Do Until RecArtic.NoMatch
            TotLordoTotDoc = 0

            ' The VAT lines of the current document, in their POSI order.
            CriterioDate = "select * from moviva where " & _
                Ge.Cw("articolo", "=", RecArtic("articolo").Value) & " ORDER BY POSI"

            Dim Rsmoviva2 As New Recordset
            Dim PrimaRigaIva As Boolean = True

            'mov iva di app
            Rsmoviva2.Open(db, CriterioDate, , , , , False)
            Do Until Rsmoviva2.NoMatch
                Dim Segno As Integer = 1

                'note di variazione
                If RecArtic("NOTAVAR").Value = "1" Then Segno = -1

                Dim TotLordo As Decimal = Rsmoviva2("totlordo").Value
                Dim Imponibile As Decimal = Rsmoviva2("imponibile").Value
                Dim ImportoIva As Decimal = Rsmoviva2("iva").Value
                Dim ImportoIvaIndeducibile As Decimal = Rsmoviva2("ivaind").Value
                ' True only for 08 and 08A: each amount is scaled to the share collected, so 1220
                ' at a PercPag of 50 becomes 610.
                If Not (TipoRiva <> "08" And TipoRiva <> "08A") Then
                    TotLordo = Arrotonda((TotLordo * RecArtic("percpag").Value) / 100, 2, 3)
                    Imponibile = Arrotonda((Imponibile * RecArtic("percpag").Value) / 100, 2, 3)
                    ImportoIva = Arrotonda((ImportoIva * RecArtic("percpag").Value) / 100, 2, 3)
                    ImportoIvaIndeducibile = Arrotonda((ImportoIvaIndeducibile * RecArtic("percpag").Value) / 100, 2, 3)
                End If

                'stampa di una prima riga in cui si indicano gli importi totali e il codice iva,
                'se opzione : non stampare le righe-->non si fa la stampa delle singole righe
                If NonStampaRighe = False Then
                    'intestazioni al primo giro
                    If PrimaRigaIva = True Then
                        ' The document header is printed once, before its first VAT line.
                        IntestaArticolo(RecArtic, TipoRiva, St)
                    End If
                    PrimaRigaIva = False

                    Dim Descrivat As String
                    ' This row is left open on purpose. It is closed by the FineRiga when the line
                    ' has no ledger entries, or else by the first entry's FineRiga, so the first
                    ' entry prints on the same row.
                    St.NuovaRiga()

                    If Rsmoviva2("revch").Value = False Then
                        Descrivat = ""
                    Else
                        Descrivat = "(reverse charge)"
                    End If

                    If Rsmoviva2("Descrizione").Value <> "" Then
                        If Descrivat <> "" Then Descrivat = Descrivat & vbCrLf
                        Descrivat = Descrivat + Rsmoviva2("Descrizione").Value
                    End If
                    St.StCampo("DescrizioneAggiuntiva", Descrivat)
                    St.StCampo("RipAcq", Rsmoviva2("CodRipAcq").Value)
                    St.StCampo("totlordo", TotLordo * Segno)
                    St.StCampo("imponibile", Imponibile * Segno)
                    St.StCampo("iva", ImportoIva * Segno)
                    St.StCampo("ivaind", ImportoIvaIndeducibile * Segno)
                    St.StCampo("codiva", Rsmoviva2("codiva").Value)
                End If

                'tmp totali
                TotLordoTotDoc = TotLordoTotDoc + (TotLordo * Segno)

                'tmp riva
                RsTmpArtic.AddNew()
                RsTmpArtic("riva").Value = Riva
                ' Collected commissional amounts are stored with ep always False, while other
                ' registers copy the document's EP flag.
                If TipoRiva <> "08" And TipoRiva <> "08A" Then
                    RsTmpArtic("ep").Value = RecArtic("EP").Value
                Else
                    RsTmpArtic("ep").Value = False
                End If
                RsTmpArtic("codiva").Value = Rsmoviva2("codiva").Value
                RsTmpArtic("totlordo").Value = TotLordo * Segno
                RsTmpArtic("imponibile").Value = Imponibile * Segno
                RsTmpArtic("iva").Value = ImportoIva * Segno
                RsTmpArtic("revch").Value = Rsmoviva2("revch").Value
                RsTmpArtic("ivaind").Value = ImportoIvaIndeducibile * Segno

                ' For this user code only, each VAT line of registers 01 and 03 adds a row to
                ' AppoggioCsv, and the file is written after the loop.
                If UtenteFunzioniPersonalizzate = "188708" Then
                    If TipoRiva = "01" Or TipoRiva = "03" Then
                        'file per circolarizzazioni
                        CreaRigaCsv(AppoggioCsv, RsTmpArtic, RecArtic, TipoRiva, RifSez, Segno)
                    End If
                End If
                RsTmpArtic.Update()

                ' Ledger entries are read when they must be printed or when per-counterpart totals
                ' need the TmpPerContoElenchiFatture rows.
                If NonStampaRighe = False Or TotPerControp.Value = True Then
                    'se non è la stampa dei soli totali o servono i totali per contropartita
                    'movimenti dare avere della riga iva
                    Dim PrimaRigaMovimenti As Boolean = True
                    CriterioDate = "select * from movimenti where " & _
                        Ge.Cw("articolo", "=", RecArtic("articolo").Value)
                    CriterioDate = CriterioDate & " and " & Ge.Cw("posirigaiva", "=", Rsmoviva2("posi").Value)
                    CriterioDate = CriterioDate & " ORDER BY POSI"
                    Dim Rmovimenti As New Recordset
                    Rmovimenti.Open(db, CriterioDate)
                    ' Without entries, this closes the row opened for the VAT line.
                    If Rmovimenti.NoMatch = True Then
                        If NonStampaRighe = False Then St.FineRiga()
                    Else
                        Do Until Rmovimenti.NoMatch
                            If NonStampaRighe = False Then
                            'intestazione
                            If PrimaRigaMovimenti = False Then
                                St.NuovaRiga()
                            End If
                            PrimaRigaMovimenti = False

                            ' Looks up the account by cfp and code to build its description. Text
                            ' over 255 characters is cut to 248 plus " ecc...", which is exactly
                            ' 255.
                            RsAnagrafiche.Find(New Object() {"cfp", Rmovimenti("cfp").Value, "cod", Rmovimenti("conto").Value})
                            'rigamoviva
                            Ritenuta = Rmovimenti("conto").Value + " " + RsAnagrafiche("descrizione1").Value.ToString.ToLower
                            If Len(Ritenuta) > 255 Then Ritenuta = Mid(Ritenuta, 1, 248) & " ecc..."
                            St.StCampo("descrconto", Ritenuta)

                            'importo
                            Dim ImportoRiga As Decimal = 0
                            ' The sign follows the register type: listed types show avere minus
                            ' dare, others dare minus avere. An entry with dare 0 and avere 100
                            ' shows 100 on type 01 and -100 on type 03.
                            Select Case TipoRiva
                                Case "01", "02", "04", "07", "08", "09", "AV"
                                    ImportoRiga = Rmovimenti("impoAvere").Value - Rmovimenti("impoDare").Value
                                Case Else
                                    ImportoRiga = Rmovimenti("impoDare").Value - Rmovimenti("impoAvere").Value
                            End Select
                            St.StCampo("importo", ImportoRiga)
                            St.StCampo("rit", Rmovimenti("rit").Value)
                            St.FineRiga()
                            End If

                            ' Counterpart rows are kept only for non-commissional registers, and
                            ' they store raw dare and avere without the credit-note sign.
                            If TipoRiva <> "08" And TipoRiva <> "08A" Then
                                RsPerContoElenchiFatture.AddNew()
                                RsPerContoElenchiFatture("cfp").Value = Rmovimenti("cfp").Value
                                RsPerContoElenchiFatture("conto").Value = Rmovimenti("conto").Value
                                RsPerContoElenchiFatture("IMPODARE").Value = Rmovimenti("impoDare").Value
                                RsPerContoElenchiFatture("IMPOAVERE").Value = Rmovimenti("impoAvere").Value
                                RsPerContoElenchiFatture("RIT").Value = Rmovimenti("rit").Value
                                RsPerContoElenchiFatture.Update()
                            End If

                            Rmovimenti.MoveNext()
                        Loop
                    End If
                    Rmovimenti.Dispose()
                End If 'NonStampaRighe = False Or TotPerControp

                Rsmoviva2.MoveNext()
            Loop
            Rsmoviva2.Dispose()

            If NonStampaRighe = False Then
                'riga totale documento
                If TipoRiva <> "08" And TipoRiva <> "08A" Then
                    St.NuovaRiga()
                    St.StCampo("DescrizioneAggiuntiva", "                           totale documento")
                    St.StCampo("totlordo", TotLordoTotDoc)
                    St.FineRiga()
                End If

                If Me.AnchePagam.Value = True Then
                    Dim ImportoPagamento As Decimal = 0
                    Dim TotPagamentiPeriodo As Decimal = 0
                    Dim Pagam As String = ""
                    ' Payment details are looked up per document and printed only when the
                    ' returned payment amount is not zero.
                    Pagam = FunzioniComuni.VerficaSeFatturaPagataNuovo(RecArtic("ARTICOLO").Value, RecArtic("Notavar").Value, db, ImportoPagamento, TotPagamentiPeriodo)
                    If ImportoPagamento <> 0 Then
                        St.NuovaRiga()
                        St.StCampo("DescrizioneAggiuntiva", "estremi pagamento")
                        St.StCampo("Pagam", Pagam)
                        St.FineRiga()
                    End If
                End If

                'spazio grosso
                St.SaltaRighe(3)

                'linea separatrice
                St.NuovaRiga()
                ' A 140-character underscore line separates documents.
                St.StCampo("lineaX", New String("_"c, 140))
                St.FineRiga()

                'spazio tra due docum
                St.SaltaRighe(5)
            End If 'stampa tutte le righe

            RecArtic.MoveNext()
        Loop 'Rec protocolli
        RecArtic.Dispose()
        RsTmpArtic.Dispose()
        RsPerContoElenchiFatture.Dispose()

        '---------------------------------------------------
lNonStampareProtocLoAlCui:
        'totali di registro e partite di giro e riporti commissionali
        If Ok = True Then
            ' Receipt registers 02 and 07 get their VAT split before the totals; for 07 the
            ' returned description is printed.
            If TipoRiva = "02" Then ScorporaCorrispettivi02(Riva, False)
            If TipoRiva = "07" Then
                Dim Descrivente2 As String = ScorporaCorrispettivi07(Riva, False)
                St.NuovaRiga()
                St.StCampo("descrizioneventilazione", Descrivente2)
                St.FineRiga()
            End If

            If UtenteFunzioniPersonalizzate = "188708" Then
                If TipoRiva = "01" Or TipoRiva = "03" Then
                    'file per circolarizzazioni
                    Dim AppoggioTitolo As String = ""
                    ' A missing RifSez only shows a message, and the file is still written with an
                    ' empty section part in its name.
                    If RifSez = "" Then MsgBox("Manca 'Riferimento registro sezionale' " & _
                                               "nelle impostazioni del registro " & Riva, MsgBoxStyle.Information)
                    ' The name joins the folder, the year, RegistroIva, the register, RifSez and
                    ' the period, so a rerun of the same period overwrites the file.
                    Dim PathFileCsv As String = (CartellaCsv & AnnoX.Value.ToString & "RegistroIva" & _
                        Riva & "_" & RifSez & "_periodo") + MeseTrim.Value + ".csv"


                    If Ge.EsisteFile(PathFileCsv) Then AppoggioTitolo = AppoggioTitolo & "Il file " & PathFileCsv & " esiste già e viene sostituito" & vbNewLine

                    ' A write failure is reported in the printout instead of being raised, so the
                    ' totals below still print.
                    Try
                        IO.File.WriteAllText(PathFileCsv, AppoggioCsv)
                        St.NuovaRiga()
                        AppoggioTitolo = AppoggioTitolo & "creato file " & PathFileCsv
                        St.StCampo("titololiquidazione", AppoggioTitolo)
                        St.FineRiga()
                    Catch ex As Exception
                        St.NuovaRiga()
                        AppoggioTitolo = AppoggioTitolo & "Impossibile scrivere il file " & PathFileCsv
                        St.StCampo("titololiquidazione", AppoggioTitolo)
                        St.FineRiga()
                    End Try
                End If
            End If

            'totali liquidazione del registro 
            StampaTotaliRegistro(Riva, TipoRiva, False, DaNprot, DaEst, AaNprot, AaEst, Titolo, SottoTitolo, RsTmpLiqIva, PiuMeno, St)

            'totali indeducibile
            If TipoRiva <> "02" And TipoRiva <> "07" Then
                ' The register totals are printed first for deductible VAT and then, except on
                ' receipt registers 02 and 07, again with True for the non-deductible part.
                StampaTotaliRegistro(Riva, TipoRiva, True, DaNprot, DaEst, AaNprot, AaEst, Titolo, SottoTitolo, RsTmpLiqIva, PiuMeno, St)
            End If

            'totali per controp
            'se non commissionali
            If TipoRiva <> "08" And TipoRiva <> "08A" Then
                ' Per-counterpart totals print only for non-commissional registers when the option
                ' is set.
                If TotPerControp.Value = True Then StampaTotaliPerContropartita(Titolo, SottoTitolo, St)
            End If

            If RivaSingoli.Checked = True Then
            End If

            'tolgo la /. lo faccio per dare spazio in caso
            'di of-line
            If TipoRiva <> "AV" Then St.FineRiga()
        End If 'ok
    End Sub
End Class
