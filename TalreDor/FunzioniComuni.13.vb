' Provides database-backed helpers. They sum the still-open quantity of customer or supplier
' orders, find the first and last stock movement dates relative to a configured start date, and
' fill a temporary table with purchase documents that carry tiporiga 3 "rit" rows, then bind a
' grid to it. Two smaller helpers build a year-range string and propose the next numeric asset
' code. Every routine builds SQL with Ge.Cw, opens MdbSQL.Recordset objects on the caller's db,
' walks them with NoMatch/MoveNext and disposes them before returning. Settings are read through
' Ge.ReadINIfile. RiempieGrigliaFattureConRitenuta empties TmpCertifRiten before refilling it, so
' the grid shows only the latest run.
Imports TalreDor.MainModule
Imports GeneralCls.GeneralCls

Partial Module FunzioniComuni






    ''' <summary>
    ''' Sums, over every order row for CodiceRiga of the requested kind ("C" selects c-ORD, "F"
    ''' selects f-ORD), Quantita minus the Consegnato found in OrdiniScaricati. Rows whose
    ''' OrdiniScaricati record has aSaldo set are skipped. Example: Quantita 10 and Consegnato 4
    ''' with aSaldo false add 6. An order row with no OrdiniScaricati record adds its full Quantita.
    ''' </summary>
    Public Function LeggeOrdinatoXX(ByVal CodiceRiga As String, ByVal CF As String, ByVal db As MdbSQL.Mdb) As Decimal
        Dim Rs As New MdbSQL.Recordset
        Dim RsOrdScar As MdbSQL.Recordset

        Dim SqlStringa As String



        SqlStringa = "Select * from Q_MovimentiPerTipoDoc "
        If CF = "C" Then
            SqlStringa = SqlStringa & " where " & Ge.Cw("TipologiaDoc", "=", "c-ORD")
        End If
        If CF = "F" Then
            SqlStringa = SqlStringa & " where " & Ge.Cw("TipologiaDoc", "=", "f-ORD")
        End If

        SqlStringa = SqlStringa & " And " & Ge.Cw("CodiceRiga", "=", CodiceRiga)
        SqlStringa = SqlStringa & " ORDER BY TipoDoc, Anno, Nprot, Est, Posi"

        Rs.Open(db, SqlStringa)

        ' Starts at zero, so a line code with no matching order rows returns 0.
        LeggeOrdinatoXX = 0

        While Rs.NoMatch = False
            Dim ConsegnatO As Decimal = 0
            Dim aSaldo As Boolean = False
            RsOrdScar = New MdbSQL.Recordset
            ' Lookup is keyed on the order row's NL matched against NlordFat; only the first
            ' matching row is read.
            RsOrdScar.Open(db, "Select * from OrdiniScaricati Where " & Ge.Cw("NlordFat", "=", Rs.Field("NL").Value))
            If RsOrdScar.NoMatch = False Then
                ConsegnatO = RsOrdScar.Field("Consegnato").Value
                aSaldo = RsOrdScar.Field("aSaldo").Value
            End If
            RsOrdScar.Dispose()

            ' Nothing caps the result, so deliveries above the ordered quantity make the total
            ' negative.
            If aSaldo = False Then LeggeOrdinatoXX = LeggeOrdinatoXX + Rs.Field("Quantita").Value - ConsegnatO

            Rs.MoveNext()
        End While

        Rs.Dispose()

    End Function

    ''' <summary>
    ''' Returns all three dates through ByRef parameters. DataInizioMovMag comes from
    ''' DatiDitta/DataInizioMovMag, or Ge.Dt010180() when that setting is empty or not a date. CS is
    ''' only tested for emptiness and never enters a query. A non-empty CS restricts both aggregates
    ''' to rows with CS filled and bounds them by the start date. An empty CS takes the plain
    ''' minimum and maximum over all rows.
    ''' </summary>
    Public Sub RestPrimaEdUltimaDataMovMag(ByRef DataInizioMovMag As Date, ByRef DaData As Date, ByRef AaData As Date, ByVal CS As String, ByVal db As MdbSQL.Mdb)


        Dim RsArt As MdbSQL.Recordset
        Dim DtAux As String

        DtAux = Ge.ReadINIfile(db, "DatiDitta", "DataInizioMovMag", "")
        If DtAux = "" Or Not IsDate(DtAux) Then
            DataInizioMovMag = Ge.Dt010180()
        Else
            DataInizioMovMag = CDate(DtAux)
        End If

        Dim Sql As String
        RsArt = New MdbSQL.Recordset

        If CS <> "" Then

            'Cerco la data MIN fra i movimenti magazzino (cioè con CS compilato) 
            'con data > = dt ingresso
            Sql = "Select Min(Dt) As MinDiDt From Q_MovimentiPerProdotto AS Q_MovimentiPerProdotto_1 Where CS <> ''"
            ' Only the minimum is filtered by the start date; the maximum query below is not,
            ' which is why the two results are corrected differently.
            Sql = Sql & " and " & Ge.Cw("Dt", ">=", DataInizioMovMag)
            RsArt.Open(db, Sql)
            If RsArt.NoMatch = False Then
                DaData = RsArt.Field("MinDiDt").Value
            Else
                DaData = Ge.Dt010180()
            End If
            ' Also lifts the Ge.Dt010180() fallback to the start date when the fallback is
            ' earlier.
            If DaData < DataInizioMovMag Then DaData = DataInizioMovMag

            RsArt.Dispose()

            'Cerco la data MAX fra i movimenti magazzino
            Sql = "Select Max(Dt) As MaxDiDt From Q_MovimentiPerProdotto AS Q_MovimentiPerProdotto_1 Where CS <> ''"
            RsArt.Open(db, Sql)
            If RsArt.NoMatch = False Then
                AaData = RsArt.Field("MaxDiDt").Value
            Else
                AaData = Ge.Dt010180()
            End If
            ' A latest movement before the start date means nothing falls in range, so the end
            ' date is reset to Ge.Dt010180() instead of being clamped.
            If AaData < DataInizioMovMag Then AaData = Ge.Dt010180()

            RsArt.Dispose()

        Else

            'Cerco la data MIN fra i movimenti magazzino
            Sql = "Select Min(Dt) As MinDiDt From Q_MovimentiPerProdotto AS Q_MovimentiPerProdotto_1 "
            RsArt.Open(db, Sql)
            If RsArt.NoMatch = False Then
                DaData = RsArt.Field("MinDiDt").Value
            Else
                DaData = Ge.Dt010180()
            End If

            RsArt.Dispose()

            'Cerco la data MAX fra i movimenti magazzino
            Sql = "Select Max(Dt) As MaxDiDt From Q_MovimentiPerProdotto AS Q_MovimentiPerProdotto_1 "
            RsArt.Open(db, Sql)
            If RsArt.NoMatch = False Then
                AaData = RsArt.Field("MaxDiDt").Value
            Else
                AaData = Ge.Dt010180()
            End If

            RsArt.Dispose()


        End If


    End Sub


    ''' <summary>
    ''' Rebuilds TmpCertifRiten with one row per articoli record of register Riva and party type
    ''' Cfp, optionally limited to Conto. It then points GrigliaMov at that table and returns True
    ''' if at least one row was added. Per document it totals the moviva rows and splits imponibile
    ''' into a subject part (rows with tiporiga 3 movements coded SoloRit) and a non-subject part.
    ''' It sums the tiporiga 3 amounts for SoloRit and for other codes, and looks for an artpagrit
    ''' payment. SoloFattureSaldate, OptSoloRitenGiaPagata and OptSoloRitenNONPagata each drop
    ''' documents before insertion.
    ''' </summary>
    Public Function RiempieGrigliaFattureConRitenuta(Riva As String, Annox As Integer, SoloRit As String, AnchePagam As Boolean, SoloFattureSaldate As Boolean, _
                                            ByVal OptSoloRitenGiaPagata As Boolean, ByVal OptSoloRitenNONPagata As Boolean, _
                                            GrigliaMov As BrariZa.GrigliaX, ByVal Cfp As String, ByVal Conto As String, ByVal db As MdbSQL.Mdb) As Boolean

        'SoloRit = "07" oppure vuota
        Dim RsApp As MdbSQL.Recordset
        Dim Imponibile As Decimal
        Dim Iva As Decimal
        Dim IvaInd As Decimal
        Dim Lordo As Decimal
        Dim SogRit As Decimal
        Dim NoSogRit As Decimal
        Dim SegnoMovimento As Integer
        Dim TipoRit As String
        Dim ImpRit As Decimal
        Dim ImpRit2 As Decimal
        Dim TipoRit2 As String
        Dim RitSeSi As Boolean
        Dim ArtPagRit As Long
        Dim RitGiaVersata As Boolean
        Dim ArtPagRitaDataPag As String

        'Indica se ho inserito almeno una fattura di acquisto con ritenuta
        Dim WInsRit As Boolean = False

        ' Cleared before any filtering, so a run that selects nothing leaves the grid empty rather
        ' than showing old rows.
        db.Execute("Delete  from TmpCertifRiten where 1=1", True)

        Dim CodiceRegistro As Object = db.RicTabN("registriiva", "tipo", {"cod", Riva})
        Dim TmpCertifRiten As New MdbSQL.Recordset
        ' The "1=0" condition opens an empty recordset whose only use is AddNew/Update.
        TmpCertifRiten.Open(db, "select * from TmpCertifRiten where 1=0")
        Dim RsTmpPerContoElenchi As New MdbSQL.Recordset
        RsTmpPerContoElenchi.Open(db, "select * from TmpPerContoElenchiFatture where 1=0")
        Dim RsRigheRiten As MdbSQL.Recordset
        Dim Sql2 As String = String.Empty
        Dim SqlStringa As String = String.Empty
        Dim RitenutaPagata As String

        SqlStringa = "SELECT * FROM articoli"
        SqlStringa = SqlStringa & " WHERE " & Ge.Cw("riva", Riva)
        SqlStringa = SqlStringa & " AND " & Ge.Cw("CFP", Cfp)
        If Conto <> "" Then
            SqlStringa = SqlStringa & " AND " & Ge.Cw("CONTO", Conto)
        End If
        SqlStringa = SqlStringa & " ORDER BY RIVA,nprot,est"

        Dim RsPerCONTOElenchiF As New MdbSQL.Recordset
        RsPerCONTOElenchiF.Open(db, SqlStringa, False, "", Nothing, False, True)

        While RsPerCONTOElenchiF.NoMatch = False

            ' Only documents whose party has SoggCU set continue; every other document jumps
            ' straight to the next record.
            If db.RicTabN("Anagrafiche", "SoggCU", {"cod", RsPerCONTOElenchiF.Field("conto").Value, "cfp", RsPerCONTOElenchiF.Field("cfp").Value}) Then

                ' An empty SoloRit accepts any document of such a party; otherwise at least one
                ' MOVIMENTI row of the document must carry that RIT code.
                If SoloRit = "" OrElse db.Esiste("MOVIMENTI", {"ARTICOLO", RsPerCONTOElenchiF.Field("ARTICOLO").Value, "RIT", SoloRit}) = True Then

                Else
                    GoTo PRIMADIFOR
                End If

            Else


                GoTo PRIMADIFOR

            End If

            Dim ImportoPagato As Decimal = 0
            RitenutaPagata = ""

            ' The returned text is reused in both descriptions when AnchePagam is set;
            ' ImportoPagato is compared right after with totdapagare.
            RitenutaPagata = VerficaSeFatturaPagataNuovo(RsPerCONTOElenchiF.Field("ARTICOLO").Value, RsPerCONTOElenchiF.Field("NOTAVAR").Value, db, ImportoPagato, -1, False)

            If SoloFattureSaldate Then
                ' Exact equality, so a partly paid document is skipped when only saldate documents
                ' are wanted.
                If ImportoPagato <> RsPerCONTOElenchiF.Field("totdapagare").Value Then
                    GoTo PRIMADIFOR
                End If
            End If

            SegnoMovimento = 1
            ' Documents with NOTAVAR "1" flip every total below. Example: imponibile 100 on such a
            ' document is stored as -100.
            If RsPerCONTOElenchiF.Field("NOTAVAR").Value = "1" Then SegnoMovimento = -1

            Lordo = 0
            Imponibile = 0
            Iva = 0
            IvaInd = 0
            SogRit = 0
            NoSogRit = 0

            RsApp = New MdbSQL.Recordset

            Sql2 = "select * from moviva where " & Ge.Cw("anno", "=", RsPerCONTOElenchiF.Field("anno").Value) & " and " & Ge.Cw("articolo", "=", RsPerCONTOElenchiF.Field("articolo").Value) & " ORDER BY POSI"

            RsRigheRiten = New MdbSQL.Recordset
            RsRigheRiten.Open(db, Sql2)

            While RsRigheRiten.NoMatch = False

                Imponibile = Imponibile + RsRigheRiten.Field("imponibile").Value * SegnoMovimento
                Iva = Iva + RsRigheRiten.Field("iva").Value * SegnoMovimento
                IvaInd = IvaInd + RsRigheRiten.Field("ivaind").Value * SegnoMovimento
                Lordo = Lordo + RsRigheRiten.Field("totlordo").Value * SegnoMovimento

                ' A VAT row with no tiporiga 3 movement at the same PosiRigaIva counts as not
                ' subject.
                If Not db.Esiste("movimenti", {"articolo", RsPerCONTOElenchiF.Field("articolo").Value, "PosiRigaIva", RsRigheRiten.Field("posi").Value, "tiporiga", 3}) Then
                    NoSogRit = NoSogRit + RsRigheRiten.Field("imponibile").Value * SegnoMovimento
                End If

                Sql2 = "select rit, impodare, impoavere from movimenti "
                Sql2 = Sql2 & " where " & Ge.Cw("anno", "=", RsPerCONTOElenchiF.Field("anno").Value) & " and " & Ge.Cw("articolo", "=", RsPerCONTOElenchiF.Field("articolo").Value)
                Sql2 = Sql2 & " and " & Ge.Cw("tiporiga", "=", 3) & " and " & Ge.Cw("PosiRigaIva", "=", RsRigheRiten.Field("posi").Value)

                RsApp.Open(db, Sql2)

                While RsApp.NoMatch = False
                    ' Adds the VAT row's imponibile once for each tiporiga 3 movement at that
                    ' position whose rit equals SoloRit.
                    If RsApp.Field("Rit").Value = SoloRit Then
                        SogRit = SogRit + RsRigheRiten.Field("imponibile").Value * SegnoMovimento

                    End If
                    RsApp.MoveNext()
                End While

                RsApp.Dispose()

                RsRigheRiten.MoveNext()

            End While


            RsRigheRiten.Dispose()

            TipoRit = ""
            ImpRit = 0
            TipoRit2 = ""
            ImpRit2 = 0
            RitGiaVersata = False
            ArtPagRit = 0
            ArtPagRitaDataPag = ""

            Sql2 = "select rit,SUM (impodare) AS SommaDiImpodare,SUM (impoavere) AS SommaDiImpoavere from movimenti "
            Sql2 = Sql2 & " where " & Ge.Cw("anno", "=", RsPerCONTOElenchiF.Field("anno").Value) & " and " & Ge.Cw("articolo", "=", RsPerCONTOElenchiF.Field("articolo").Value)
            Sql2 = Sql2 & " and " & Ge.Cw("tiporiga", "=", 3)
            Sql2 = Sql2 & " and " & Ge.Cw("rit", "=", SoloRit)
            ' The grouping by RIT gives one row for the requested code, read into TipoRit
            ' and ImpRit.
            Sql2 = Sql2 & " group by RIT"

            RsApp.Open(db, Sql2)

            If RsApp.NoMatch = False Then
                TipoRit = RsApp.Field("rit").Value
                ' The amount is impodare minus impoavere, times the sign. Example: impoavere 20
                ' and impodare 0 on a normal document give ImpRit -20.
                ImpRit = (RsApp.Field("SommaDiImpodare").Value - RsApp.Field("SommaDiImpoavere").Value) * SegnoMovimento
            End If

            RsApp.Dispose()

            Sql2 = "select rit,SUM (impodare) AS SommaDiImpodare,SUM (impoavere) AS SommaDiImpoavere from movimenti "
            Sql2 = Sql2 & " where " & Ge.Cw("anno", "=", RsPerCONTOElenchiF.Field("anno").Value) & " and " & Ge.Cw("articolo", "=", RsPerCONTOElenchiF.Field("articolo").Value)
            Sql2 = Sql2 & " and " & Ge.Cw("tiporiga", "=", 3)
            ' Every other rit code is summed into ImpRit2, and TipoRit2 keeps the last code read.
            Sql2 = Sql2 & " and " & Ge.Cw("rit", "<>", SoloRit)
            Sql2 = Sql2 & " group by RIT"

            RsApp.Open(db, Sql2)

            While RsApp.NoMatch = False

                TipoRit2 = RsApp.Field("rit").Value

                ImpRit2 = ImpRit2 + (RsApp.Field("SommaDiImpodare").Value - RsApp.Field("SommaDiImpoavere").Value) * SegnoMovimento
                RsApp.MoveNext()

            End While

            ' Warns when both the requested code and some other code carry a nonzero total on the
            ' same document.
            If ImpRit <> 0 And ImpRit2 <> 0 Then
                MsgBox("Attenzione: sulla fattura protocollo " + RsPerCONTOElenchiF.Field("NProt").Value.ToString + RsPerCONTOElenchiF.Field("est").Value + " c'è più di una ritenuta")
            End If

            ' After MoveLast, RecordCount is the number of distinct other codes. More than one
            ' marks TipoRit2 as ">2".
            RsApp.MoveLast()
            If RsApp.RecordCount > 1 Then
                TipoRit2 = ">2"
                MsgBox("Attenzione: protocollo " + RsPerCONTOElenchiF.Field("nprot").Value.ToString + RsPerCONTOElenchiF.Field("est").Value + vbLf + " ci sono più di due diversi tipi di ritenuta", MsgBoxStyle.Exclamation)
            End If

            RsApp.Dispose()

            ' The first tiporiga 3 row for SoloRit with a nonzero artpagrit marks the amount as
            ' already paid. Its payment date is the dt of the articoli record that artpagrit
            ' points to.
            Sql2 = "select artpagrit from movimenti "
            Sql2 = Sql2 & " where " & Ge.Cw("anno", "=", RsPerCONTOElenchiF.Field("anno").Value) & " and " & Ge.Cw("articolo", "=", RsPerCONTOElenchiF.Field("articolo").Value)
            Sql2 = Sql2 & " and " & Ge.Cw("tiporiga", "=", 3) & " and " & Ge.Cw("artpagrit", "<>", 0)
            Sql2 = Sql2 & " and " & Ge.Cw("rit", "=", SoloRit)

            RsApp.Open(db, Sql2)

            If RsApp.NoMatch = False Then
                RitGiaVersata = True
                ArtPagRit = RsApp.Field("artpagrit").Value
                ArtPagRitaDataPag = Ge.DtToString(db.RicTabN("articoli", "dt", {"articolo", RsApp.Field("artpagrit").Value}))
            End If

            RsApp.Dispose()

            'Se l'opzione è attiva verifico se è da inserire o no in base al flag che mi dice se è stata o non è stata già utilizzata in una fattura
            If OptSoloRitenGiaPagata And Not RitGiaVersata Then GoTo PRIMADIFOR

            'Se l'opzione è attiva verifico se è da inserire o no in base al flag che mi dice se è stata o non è stata già utilizzata in una fattura
            If OptSoloRitenNONPagata And RitGiaVersata Then GoTo PRIMADIFOR

            RitSeSi = True

            ' RitSeSi is set True just above, so this block runs for every document that survived
            ' the filters.
            If TipoRit <> "" Or TipoRit2 <> "" Or RitSeSi Then

                TmpCertifRiten.AddNew()
                TmpCertifRiten.Field("NProt").Value = RsPerCONTOElenchiF.Field("NProt").Value
                TmpCertifRiten.Field("Est").Value = RsPerCONTOElenchiF.Field("est").Value
                TmpCertifRiten.Field("dt").Value = RsPerCONTOElenchiF.Field("Dt").Value.date
                ' caudescr holds the causale code and its description, then the document
                ' description and, with AnchePagam, the payment text, each on new lines.
                Dim CausaleEstremi As String = RsPerCONTOElenchiF.Field("CausaleArt").Value + " " + db.RicTabN("causaliart", "descrizione", {"cod", RsPerCONTOElenchiF.Field("causaleart").Value})
                If RsPerCONTOElenchiF.Field("descrizione").Value <> "" Then
                    CausaleEstremi = CausaleEstremi + ControlChars.NewLine + RsPerCONTOElenchiF.Field("descrizione").Value
                End If
                If AnchePagam Then
                    CausaleEstremi = CausaleEstremi + vbLf + "Pagamento:" + vbLf + RitenutaPagata
                End If

                TmpCertifRiten.Field("caudescr").Value = CausaleEstremi

                ' fornitore holds cfp plus conto, then the party name (descrizione1 when cfp is
                ' "P", ragsoc1 otherwise), then the document number and date.
                CausaleEstremi = RsPerCONTOElenchiF.Field("cfp").Value + RsPerCONTOElenchiF.Field("conto").Value + ControlChars.NewLine

                If RsPerCONTOElenchiF.Field("cfp").Value <> "P" Then
                    CausaleEstremi = CausaleEstremi + db.RicTabN("anagrafiche", "ragsoc1", {"cfp", RsPerCONTOElenchiF.Field("cfp").Value, "cod", RsPerCONTOElenchiF.Field("conto").Value})
                Else
                    CausaleEstremi = CausaleEstremi + db.RicTabN("anagrafiche", "descrizione1", {"cfp", RsPerCONTOElenchiF.Field("cfp").Value, "cod", RsPerCONTOElenchiF.Field("conto").Value})
                End If

                CausaleEstremi = CausaleEstremi + ControlChars.NewLine + "n.doc." + RsPerCONTOElenchiF.Field("ndoc").Value + " del " + Ge.DtToString(RsPerCONTOElenchiF.Field("dtdoc").Value)

                'ricavo la descrizione del fornitore
                TmpCertifRiten.Field("fornitore").Value = CausaleEstremi
                TmpCertifRiten.Field("lordo").Value = Lordo
                TmpCertifRiten.Field("NoSogRit").Value = NoSogRit
                TmpCertifRiten.Field("SogRit").Value = SogRit
                TmpCertifRiten.Field("imprit").Value = ImpRit
                TmpCertifRiten.Field("TipoRit").Value = TipoRit
                TmpCertifRiten.Field("ritgiaversata").Value = RitGiaVersata
                TmpCertifRiten.Field("dtpag").Value = ArtPagRitaDataPag
                TmpCertifRiten.Field("imponibile").Value = Imponibile
                TmpCertifRiten.Field("iva").Value = Iva
                TmpCertifRiten.Field("ivaind").Value = IvaInd

                ' Adds the already signed ImpRit. Example: Lordo 122 with ImpRit -20 gives netto
                ' 102.
                TmpCertifRiten.Field("netto").Value = Lordo + ImpRit

                TmpCertifRiten.Field("notavar").Value = RsPerCONTOElenchiF.Field("notavar").Value
                TmpCertifRiten.Field("artpagrit").Value = ArtPagRit

                TmpCertifRiten.Field("riva").Value = RsPerCONTOElenchiF.Field("riva").Value
                ' nreg stores the articoli key; the grid below uses it as both sort and entry
                ' field.
                TmpCertifRiten.Field("nreg").Value = RsPerCONTOElenchiF.Field("articolo").Value
                TmpCertifRiten.Field("cfp").Value = RsPerCONTOElenchiF.Field("cfp").Value
                TmpCertifRiten.Field("conto").Value = RsPerCONTOElenchiF.Field("conto").Value

                ' Same document number and date as in fornitore, without the party, plus the
                ' payment text when AnchePagam is set.
                Dim EstremiCertifica As String = "n.doc." + RsPerCONTOElenchiF.Field("ndoc").Value + " del " + Ge.DtToString(RsPerCONTOElenchiF.Field("dtdoc").Value)
                If AnchePagam Then
                    EstremiCertifica = EstremiCertifica + vbLf + "Pagamento:" + vbLf + RitenutaPagata
                End If

                TmpCertifRiten.Field("EstremiPerCertif").Value = EstremiCertifica
                TmpCertifRiten.Update()

                WInsRit = True

            End If

' Target of every skip jump; from here the loop only advances to the next articoli record.
PRIMADIFOR:

            RsPerCONTOElenchiF.MoveNext()

        End While

        RsPerCONTOElenchiF.Dispose()
        TmpCertifRiten.Dispose()
        RsTmpPerContoElenchi.Dispose()

        GrigliaMov.ZOrderBy = "nreg"
        GrigliaMov.zNomeCampoIngresso = "nreg"
        GrigliaMov.Db = db
        SqlStringa = "select * from TmpCertifRiten "
        ' This explicit column list is what the grid loads and shows, in this order.
        SqlStringa = "Select Selezionato, Dt, NProt, Est, CauDescr, Fornitore, Lordo, NoSogRit, ImpRit, SogRit, TipoRit, RitGiaVersata, DtPag, Imponibile, Iva, Ivaind, NotaVar, Netto, Riva, ArtPagRit, Nreg, ID, CFP, Conto, AspRiga, EstremiPerCertif From TmpCertifRiten"

        GrigliaMov.ZRecordSource = SqlStringa
        GrigliaMov.zValoreIniziale = Nothing
        ' Refreshes the grid from TmpCertifRiten, which was fully written and disposed just above.
        GrigliaMov.McRefresh1(False)
        GrigliaMov.Visible = True

        RiempieGrigliaFattureConRitenuta = WInsRit


    End Function

    ''' <summary>
    ''' Builds a year list. Equal bounds give "2020", while 2019 to 2021 gives " 2019 2020 2021"
    ''' with a leading space. DaAnno greater than AaAnno gives an empty string.
    ''' </summary>
    Public Function WWW(ByVal DaAnno As Integer, ByVal AaAnno As Integer) As String
        Dim RitornoF As String = ""

        If DaAnno = AaAnno Then
            RitornoF = DaAnno
        Else
            For wAnno As Integer = DaAnno To AaAnno
                RitornoF = RitornoF + " " & wAnno
            Next
        End If

        Return RitornoF

    End Function


    ''' <summary>
    ''' Proposes the next asset code when CodificaAutoCespiti is set: it reads the last cespiti
    ''' code, adds 1 and formats the result with RiempieDiZeriSx to CodificaAutoCespitiLunCod
    ''' characters. Returns "" when the option is off, the last code is not numeric, or the
    ''' formatted length differs from the setting.
    ''' </summary>
    Public Function AssegnaCodiceCespite(ByVal db As MdbSQL.Mdb) As String
        Dim RitornoF As String = ""
        ' Val of a missing setting is 0, which converts to False and disables the feature; any
        ' nonzero value enables it.
        Dim AbilitAutoCodifNumeric As Boolean = Val(Ge.ReadINIfile(db, "ImpostazioniVarie", "CodificaAutoCespiti", ""))
        ' A missing length becomes 0, so the length check below never passes and "" comes back
        ' without a message.
        Dim LunCodCespiteEdBidoni As Integer = Val(Ge.ReadINIfile(db, "ImpostazioniVarie", "CodificaAutoCespitiLunCod", ""))
        Dim UltimoCodCespite As String

        If AbilitAutoCodifNumeric Then
            'devo generare codice auto cespite incrementandolo dell'ULTIMO 

            UltimoCodCespite = db.UltimoValore("cespiti", "cod")
            ' An empty last code counts as 0, so the first proposed number is 1.
            If IsNumeric(UltimoCodCespite) Or UltimoCodCespite = "" Then
                Dim NumUltimoCespite As Integer = Val(UltimoCodCespite)

                ' Example: last code "0041" gives 41, and "41" has 2 characters, within a length
                ' of 4. A number already longer than the setting returns "" silently.
                If Len(CStr(NumUltimoCespite)) <= LunCodCespiteEdBidoni Then
                    RitornoF = RiempieDiZeriSx(NumUltimoCespite + 1, LunCodCespiteEdBidoni).ToString

                    ' Catches results such as 9999 plus 1 with length 4, where the new number
                    ' needs more characters than the configured length.
                    If Len(RitornoF) <> LunCodCespiteEdBidoni Then
                        MsgBox("impossibile assegnare automaticamente il codice cespite")
                        RitornoF = ""
                    End If
                End If

            Else
                MsgBox("impossibile assegnare automaticamente il codice cespite numerico in quanto esistono già elementi con codifica alfanumerica")
                RitornoF = ""
            End If

        End If

        Return RitornoF
    End Function



End Module
