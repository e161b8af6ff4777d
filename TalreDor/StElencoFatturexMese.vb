' Builds a month-by-month grid of taxable amounts per customer or supplier from the VAT
' registrations. The button handler first calls LeggeDettaglioFatture, which rebuilds
' TmpGrElencoRegistrazioniIva with one signed total row per Articoli record. It then calls
' RaggruppaPerCliente, which groups those rows by account, year and month and, through
' ScriveTabellaTmpGrPerMese and Totali, appends account rows and totals rows to #TmpGrPerMese,
' which VisGriglia then shows. The selection controls (CFP, account range, register, year,
' previous-year flag, summary account) are read directly by these methods rather than passed in.
' All queries share the db connection opened on Load and closed on FormClosing.
Imports BrariZa.Varie
Imports MdbSQL

Public Class StElencoFatturexMese
    Const Tabe As String = "Articoli"
    Dim EN As New MdbSQL.Mengine
    ''' <summary>
    ''' Single connection shared by every query and recordset in the form; it is opened in Load and
    ''' must stay open until FormClosing calls mClose.
    ''' </summary>
    Dim db As New Mdb
    Dim Ge As New GeneralCls.GeneralCls
    Dim TaInte As New Recordset("TaInte")
    Private Shared mylogger As Extensions.Logger = Utility.LOGGERINIT.myLogger
    Dim EsercizioContabileDaData As Date
    Dim EsercizioContabileAaData As Date
    Dim SuGriglia As Boolean


    ''' <summary>
    ''' Sets the type to customers ("C") and the year to the anni row whose predef is -1, then fills
    ''' the account range, so the form opens ready to run over all customers.
    ''' </summary>
    Private Sub StElencoFatturexMese_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        McHelp1.zCaption = "clicca qui per istruzioni su " & Text

        ' Must come before SettaDbSuTuttiGliRt and every lookup below, which all use this open
        ' connection.
        db.Open(EN, DbDitta.StrConn, Start, Me, Nothing, False, False)

        Ge.SettaDbSuTuttiGliRt(Me, db)

        CFP.Value = "C"

        AnnoX.Value = db.RicTabN("anni", "anno", "predef", -1)

        ' Runs after CFP is set, because the first and last code lookups in pTutti_Click are
        ' filtered by CFP.Value.
        pTutti_Click(pTutti, EventArgs.Empty)

    End Sub


    Private Sub StElencoFatturexMese_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

        db.mClose()   ' necessaria

    End Sub

    Private Sub StElencoFatturexMese_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        CFP.Focus()
    End Sub

    ''' <summary>
    ''' Rebuilds both account pickers for the chosen type, clears their values and prefixes the
    ''' captions with Da/A. For type P the summary-account filter is hidden and cleared. For C or F
    ''' it is limited to P accounts whose ContoRiepCF equals the chosen type.
    ''' </summary>
    Private Sub CFP_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles CFP.Trovato
        CFPTrovato(CFP.Value, DaConto, True)
        DaConto.zCaption = "Da " & DaConto.zCaption
        DaConto.Value = ""

        CFPTrovato(CFP.Value, AaConto, True)

        AaConto.Value = ""
        AaConto.zCaption = "A " & AaConto.zCaption

        If CFP.Value = "P" Then
            SoloContoRiep.Visible = False
            SoloContoRiep.Value = ""
        Else
            SoloContoRiep.Visible = True
            SoloContoRiep.Value = ""
            SoloContoRiep.zRecordSource = "select * from anagrafiche where cfp='p' and " & Ge.Cw("ContoRiepCF", "=", CFP.Value)
            If CFP.Value = "C" Then
                SoloContoRiep.zCaption = "Solo clienti del conto riepilogativo"
            End If
            If CFP.Value = "F" Then
                SoloContoRiep.zCaption = "Solo fornitori del conto riepilogativo"
            End If
        End If

    End Sub

    ''' <summary>
    ''' Selects the whole range: the lowest and highest Cod in Anagrafiche for the current CFP.
    ''' </summary>
    Private Sub pTutti_Click(sender As System.Object, e As System.EventArgs) Handles pTutti.Click
        DaConto.Value = db.PrimoValore("Anagrafiche", "Cod", "CFP", CFP.Value)
        AaConto.Value = db.UltimoValore("Anagrafiche", "Cod", New Object() {"CFP", CFP.Value}, False)
    End Sub

    Private Sub AaConto_zBinocolo() Handles AaConto.zBinocolo
        ContoZbinocolo(AaConto, True)
    End Sub

    Private Sub DaConto_zBinocolo() Handles DaConto.zBinocolo
        ContoZbinocolo(DaConto, True)
    End Sub

    ''' <summary>
    ''' Only warns: a register of type 08 or 08A is still accepted as a filter.
    ''' </summary>
    Private Sub RIvaX_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles RIvaX.Trovato
        Dim Tipo As String
        Tipo = db.RicTabN("REGISTRIIVA", "TIPO", "COD", RIvaX.Value)
        If Tipo = "08" Or Tipo = "08A" Then MsgBlu(RIvaX, "Registro " + RIvaX.Value + ": è un registro fittizio per le fatture in sospensione iva", Me, 0, 0)
    End Sub

    Private Sub AnnoX_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles AnnoX.Trovato
    End Sub

    ''' <summary>
    ''' Order matters: the detail table must be rebuilt before RaggruppaPerCliente reads it, and
    ''' #TmpGrPerMese must exist and be filled before the grid query runs against it.
    ''' </summary>
    Private Sub pElencoFattureSuGriglia2_Click(sender As Object, e As EventArgs) Handles pElencoFattureSuGriglia2.Click
        Dim t As String    ' titolo

        Cursor = Cursors.WaitCursor

        ' April 2020 legge il dettaglio per aggregarlo per cliente
        LeggeDettaglioFatture(RIvaX.Value)

        Dim St As New MpuRe2.Mpu
        Dim RsTmpGrPerMese As New Recordset

        ' Empties the permanent table, then creates the local #TmpGrPerMese that receives the
        ' rows. The 1=0 filter opens an empty recordset used only to append.
        db.Execute("Truncate Table TmpGrPerMese ", True)
        FunzioniComuni.CreaTabellaLocale(db, "#TmpGrPerMese", "")
        RsTmpGrPerMese.Open(db, "select * from #TmpGrPerMese where 1=0", False, "", Nothing, False, False, Nothing, 30)

        RaggruppaPerCliente(RsTmpGrPerMese, St)

        RsTmpGrPerMese.Dispose()

        Cursor = Cursors.Default

        ' Title example: year 2024 with previous year, type C, codes 001 to 999 gives "FATTURATO
        ' PER MESE   anno 2024 e 2023 C da cod.001 a 999", then a new line and the optional
        ' register and summary-account parts.
        t = "FATTURATO PER MESE  "

        t = t & " anno " & AnnoX.Value.ToString
        If AncheAnnoPrec2.Value = True Then t = t & " e " & (AnnoX.Value - 1).ToString
        t = t + " " + CFP.Value + " da cod." + DaConto.Value + " a " + AaConto.Value
        t = t & vbCrLf
        If RIvaX.Value <> "" Then t = t + " registro iva " + RIvaX.Value
        If SoloContoRiep.Value <> "" Then t = t + " solo conto riepilogativo " + SoloContoRiep.Value + db.RicTabN("ANAGRAFICHE", "DESCRIZIONE1", "CFP", "P", "COD", SoloContoRiep.Value)


        ' April 2020 sostituita con tabella temporanea
        ApreVisGriglia(t)

        ' The grid is given this same connection so that its query can reach the local
        ' #TmpGrPerMese.
        VisGriglia.GrigliaMov.Db = db


        VisGriglia.TabellaPerAprireConDoppioClick.Text = "#TmpGrPerMese"

        ' Column list for the month amounts P1..P12 and TotP; it ends with a comma because id and
        ' aspriga follow it in the select. The Q columns are not shown.
        Dim h As String
        h = ""
        h = h & "P1 as GEN,"
        h = h & "P2 as FEB,"
        h = h & "P3 as MAR,"
        h = h & "P4 as APR,"
        h = h & "P5 as MAG,"
        h = h & "P6 as GIU,"
        h = h & "P7 as LUG,"
        h = h & "P8 as AGO,"
        h = h & "P9 as _SET,"
        h = h & "P10 as OTT,"
        h = h & "P11 as NOV,"
        h = h & "P12 as DIC,"
        h = h & "TotP as Tot,"

        VisGriglia.GrigliaMov.ZRecordSource = "Select Codiceriga AS Codice,Descrizione AS Nome, Anno, " & h & "id,aspriga from #TmpGrPerMese"

        VisGriglia.GrigliaMov.McRefresh1(False)
        VisGriglia.GrigliaMov.Visible = True

    End Sub

    ''' <summary>
    ''' Rebuilds TmpGrElencoRegistrazioniIva with one row per Articoli record matching the form's
    ''' filters, carrying the summed amounts of its moviva lines.
    ''' </summary>
    Private Sub LeggeDettaglioFatture(Riva As String)
        Dim sSQL As String
        Dim RsTmpGrElencoRegistrazioniIva As New Recordset

        db.Execute("Truncate Table TmpGrElencoRegistrazioniIva", True)
        RsTmpGrElencoRegistrazioniIva.Open(db, "select * from TmpGrElencoRegistrazioniIva where 1=0", False, "", Nothing, False, False, Nothing, 30)


        ' moviva is loaded once for the selected year(s) and ordered by ARTICOLO, so each
        ' article's lines are contiguous; the loop below finds the first one and reads forward
        ' while ARTICOLO matches.
        sSQL = "SELECT * FROM moviva WHERE 1=1 "
        If AncheAnnoPrec2.Value = False Then
            sSQL = sSQL & " AND " & Ge.Cw("anno", AnnoX.Value)
        Else
            sSQL = sSQL & " AND (" & Ge.Cw("anno", AnnoX.Value) & " or " & Ge.Cw("anno", AnnoX.Value - 1) & ")"
        End If
        sSQL = sSQL & " ORDER BY moviva.ARTICOLO, moviva.POSI"
        Dim RsIvaMov As New Recordset
        RsIvaMov.Open(db, sSQL, False, "", Nothing, False, False, Nothing, 30)

        sSQL = "SELECT CausaliArt.Descrizione as CausaliArtDescrizione, Anagrafiche.Descrizione1, Anagrafiche.Descrizione2, "
        sSQL = sSQL & " Anagrafiche.noelenco, Anagrafiche.piva,Anagrafiche.codfisc,"
        sSQL = sSQL & " Articoli.Anno, Articoli.Articolo, Articoli.Dt, Articoli.CausaleArt, Articoli.Riva, Articoli.NProt, Articoli.Est, "
        sSQL = sSQL & " Articoli.NDoc, Articoli.DtDoc, Articoli.CFP, Articoli.Conto, Articoli.NotaVar, Articoli.Descrizione as ArticoliDescrizione, "
        sSQL = sSQL & " Articoli.Quadro, Articoli.OpRevCh, Articoli.Autofat, Articoli.DocRiep, Articoli.IvaNonEsp, Articoli.Noleggio,  Articoli.totdapagare "
        sSQL = sSQL & " FROM (Articoli LEFT JOIN CausaliArt ON Articoli.CausaleArt = CausaliArt.Cod) LEFT JOIN Anagrafiche ON (Articoli.Conto = Anagrafiche.Cod) AND (Articoli.CFP = Anagrafiche.CFP)"
        sSQL = sSQL & " WHERE 1=1 "

        ' Only records with a register code are taken.
        sSQL = sSQL & " AND " & Ge.Cw("Riva", "<>", "")
        If RIvaX.Value <> "" Then sSQL = sSQL & " and " & Ge.Cw("Articoli.riva", RIvaX.Value)

        If AncheAnnoPrec2.Value = False Then
            sSQL = sSQL & " AND " & Ge.Cw("Articoli.anno", AnnoX.Value)
        Else
            sSQL = sSQL & " AND (" & Ge.Cw("Articoli.anno", AnnoX.Value) & " or " & Ge.Cw("Articoli.anno", AnnoX.Value - 1) & ")"
        End If

        ' CFP "T" means no type filter.
        If CFP.Value <> "T" Then sSQL = sSQL & " AND " & Ge.Cw("Articoli.CFP", CFP.Value)

        ' With an empty upper bound only the exact DaConto code is selected; otherwise the
        ' inclusive range DaConto..AaConto is used.
        If AaConto.Value = "" Then
            sSQL = sSQL & " And " & Ge.Cw("Articoli.CONTO", "=", DaConto.Value)
        Else
            sSQL = sSQL & " And " & Ge.Cw("Articoli.CONTO", ">=", DaConto.Value) & " And " & Ge.Cw("Articoli.CONTO", "<=", AaConto.Value)

        End If
        sSQL = sSQL & " ORDER BY Articoli.CFP, Articoli.CONTO, Articoli.Riva,Articoli.NProt, Articoli.Est "

        Dim RsArt As New Recordset
        RsArt.Open(db, sSQL, False, "", Nothing, False, True, Nothing, 30)
        Dim Inserimento As Integer
        While RsArt.NoMatch = False


            ' Sign applied to every amount. A record with NOTAVAR "1" is subtracted: for example,
            ' imponibile lines of 60 and 40 give -100.
            Inserimento = 1   ' inserimento  '


            If RsArt.Field("NOTAVAR").Value = "1" Then
                Inserimento = -1     ' nota di variazione
            End If


            Dim Totlordo As Decimal
            Dim Imponibile As Decimal
            Dim Iva As Decimal
            Dim IvaInd As Decimal
            Totlordo = 0
            Imponibile = 0
            Iva = 0
            IvaInd = 0
            ' If no moviva line is found, the loop is skipped and the row is still written with
            ' zero amounts.
            RsIvaMov.Find("ARTICOLO", RsArt.Field("articolo").Value)
            Do While RsIvaMov.NoMatch = False And RsIvaMov.Field("ARTICOLO").Value = RsArt.Field("articolo").Value
                Imponibile = Imponibile + (RsIvaMov.Field("imponibile").Value * Inserimento)
                Iva = Iva + (RsIvaMov.Field("iva").Value * Inserimento)
                IvaInd = IvaInd + (RsIvaMov.Field("ivaind").Value * Inserimento)
                Totlordo = Totlordo + (RsIvaMov.Field("totlordo").Value * Inserimento)
                RsIvaMov.MoveNext()
            Loop


            RsTmpGrElencoRegistrazioniIva.AddNew()

            RsTmpGrElencoRegistrazioniIva.Field("cfp").Value = RsArt.Field("cfp").Value
            RsTmpGrElencoRegistrazioniIva.Field("conto").Value = RsArt.Field("conto").Value
            RsTmpGrElencoRegistrazioniIva.Field("anno").Value = RsArt.Field("anno").Value

            RsTmpGrElencoRegistrazioniIva.Field("NProt").Value = RsArt.Field("NProt").Value
            RsTmpGrElencoRegistrazioniIva.Field("Est").Value = RsArt.Field("est").Value

            ' Only the date part of the registration and document dates is kept.
            RsTmpGrElencoRegistrazioniIva.Field("dtreg").Value = RsArt.Field("Dt").Value.date
            RsTmpGrElencoRegistrazioniIva.Field("dtdoc").Value = RsArt.Field("DtDoc").Value.date
            RsTmpGrElencoRegistrazioniIva.Field("ndoc").Value = RsArt.Field("nDoc").Value
            RsTmpGrElencoRegistrazioniIva.Field("TotLordo").Value = Totlordo
            RsTmpGrElencoRegistrazioniIva.Field("imponibile").Value = Imponibile
            ' iva and ivaind are stored as one sum in the iva column.
            RsTmpGrElencoRegistrazioniIva.Field("iva").Value = Decimal.Add(Iva, IvaInd)
            RsTmpGrElencoRegistrazioniIva.Update()

            RsArt.MoveNext()
        End While
        RsArt.Dispose()
        RsIvaMov.Dispose()
        RsTmpGrElencoRegistrazioniIva.Dispose()

    End Sub

    ''' <summary>
    ''' Groups the detail rows by account, year and month and writes them with a control break. Rows
    ''' come ordered by Cfp, Conto, Anno, mese, so a new Cfp+Conto key or a higher year closes the
    ''' pending row. ImponibileMese is indexed 1-12 by month, with column 0 for AnnoX and 1 for the
    ''' previous year. TotGenQ and TotGenP collect the grand totals.
    ''' </summary>
    Private Sub RaggruppaPerCliente(RsTmpGrPerMese As Recordset, St As MpuRe2.Mpu)
        Dim SSql As String
        Dim TotGenQ(13, 2) As Decimal
        Dim TotGenP(13, 2) As Decimal
        Dim RsTmpGrElencoRegistrazioniIva As New Recordset

        ' Month(Dtreg) groups by the month of the registration date, not of the document date.
        SSql = "Select Anno,Month(Dtreg) As mese, Cfp,Conto, SUM(Imponibile) As SommaDiImponibile From TmpGrElencoRegistrazioniIva"

        If AncheAnnoPrec2.Value = False Then
            SSql = SSql & " where ( Anno = " & AnnoX.Value.ToString & " ) "
        Else
            SSql = SSql & " where ( Anno = " & AnnoX.Value.ToString & " or Anno = " & (AnnoX.Value - 1).ToString & " ) "
        End If

        SSql = SSql & " Group By Month(Dtreg), Cfp,Conto, Anno"
        SSql = SSql & " order by Cfp,Conto, Anno , MESE"

        ' ========================================================================================================================
        ' cerca i movimenti e calcola i totali a cliente/fornitore  e a mese
        ' ========================================================================================================================
        RsTmpGrElencoRegistrazioniIva.Open(db, SSql, False, "", Nothing, False, True, Nothing, 30)

        Dim CfpContoPrec As String
        Dim AnnoPrec As Short

        Dim Ki As Integer
        Dim Colonna As Short

        CfpContoPrec = ""
        AnnoPrec = 0
        Dim ImponibileMese(13, 2) As Decimal
        Do While RsTmpGrElencoRegistrazioniIva.NoMatch = False


            ' With a summary account set, rows whose Anagrafiche conto differs are skipped
            ' entirely, without closing or opening a group.
            If SoloContoRiep.Value = "" OrElse db.RicTabN("ANAGRAFICHE", "conto", "CFP", RsTmpGrElencoRegistrazioniIva.Field("Cfp").Value, "COD", RsTmpGrElencoRegistrazioniIva.Field("Conto").Value) = SoloContoRiep.Value Then

                ' legge il movimento

                ' ========================================================================================================================
                ' se cambia il cliente fornitore  
                ' ========================================================================================================================
                If RsTmpGrElencoRegistrazioniIva.Field("Cfp").Value + RsTmpGrElencoRegistrazioniIva.Field("Conto").Value > CfpContoPrec Or RsTmpGrElencoRegistrazioniIva.Field("Anno").Value > AnnoPrec Then

                    ' Flushes the previous group before resetting. The same ImponibileMese is
                    ' passed as both Q and P, so the Q and P columns receive equal values.
                    If CfpContoPrec > "" Then ScriveTabellaTmpGrPerMese(RsTmpGrPerMese, CfpContoPrec, AnnoPrec, ImponibileMese, ImponibileMese, TotGenQ, TotGenP)

                    CfpContoPrec = RsTmpGrElencoRegistrazioniIva.Field("Cfp").Value + RsTmpGrElencoRegistrazioniIva.Field("Conto").Value
                    AnnoPrec = RsTmpGrElencoRegistrazioniIva.Field("Anno").Value

                    ' Index 0 is cleared too but never filled, since months run 1 to 12.
                    For Ki = 0 To 12
                        ImponibileMese(Ki, 0) = 0   ' azzera il saldo per contobo
                    Next
                    For Ki = 0 To 12
                        ImponibileMese(Ki, 1) = 0   ' azzera il saldo per contobo
                    Next
                End If
                ' ========================================================================================================================

                Colonna = 0   ' colonna: 0 (anno 1 (anno-1)

                ' With AnnoX 2024, a 2023 row goes to column 1: March 2023 with 500 adds 500 to
                ' ImponibileMese(3,1).
                If RsTmpGrElencoRegistrazioniIva.Field("Anno").Value = AnnoX.Value Then
                    Colonna = 0
                Else
                    Colonna = 1
                End If

                ImponibileMese(RsTmpGrElencoRegistrazioniIva.Field("Mese").Value, Colonna) = ImponibileMese(RsTmpGrElencoRegistrazioniIva.Field("Mese").Value, Colonna) + RsTmpGrElencoRegistrazioniIva.Field("SommaDiImponibile").Value
            End If
            RsTmpGrElencoRegistrazioniIva.MoveNext()
        Loop
        RsTmpGrElencoRegistrazioniIva.Dispose()
        ' Writes the last pending group, which no key change closed.
        If CfpContoPrec > "" Then ScriveTabellaTmpGrPerMese(RsTmpGrPerMese, CfpContoPrec, AnnoPrec, ImponibileMese, ImponibileMese, TotGenQ, TotGenP)

        ' ========================================================================================================================
        ' Scrive il totale generale
        ' ========================================================================================================================
        If AncheAnnoPrec2.Value = True Then
            ' The previous-year totals row is written before the current year's row.
            Totali(AnnoX.Value - 1, RsTmpGrPerMese, TotGenQ, TotGenP)
        End If

        Totali(AnnoX.Value, RsTmpGrPerMese, TotGenQ, TotGenP)


    End Sub

    ''' <summary>
    ''' Writes one #TmpGrPerMese row for an account and year and adds its month values to the grand
    ''' totals passed ByRef. The key is the one-character Cfp followed by the code: "C00123" splits
    ''' into "C" and "00123".
    ''' </summary>
    Private Sub ScriveTabellaTmpGrPerMese(RsTmpGrPerMese As Recordset, CfpContoPrec As String, AnnoPrec As Short, Q(,) As Decimal, P(,) As Decimal, ByRef TotGenQ(,) As Decimal, ByRef TotGenP(,) As Decimal)
        Dim Cfp As String
        Dim Conto As String
        Dim KI As Integer
        Dim Colonna As Short
        Cfp = CfpContoPrec.Substring(0, 1)
        Conto = CfpContoPrec.Substring(1, CfpContoPrec.Length - 1)


        Dim Descrizione As Object
        ' The name shown is descrizione1 and RagSoc2 of the account, joined by a space.
        Descrizione = db.RicTabN("Anagrafiche", "descrizione1", "cfp", Cfp, "cod", Conto) + " " + db.RicTabN("Anagrafiche", "RagSoc2", "cfp", Cfp, "cod", Conto)
        RsTmpGrPerMese.AddNew()
        RsTmpGrPerMese.Field("CodiceRiga").Value = CfpContoPrec
        RsTmpGrPerMese.Field("descrizione").Value = Descrizione
        RsTmpGrPerMese.Field("Anno").Value = AnnoPrec
        Dim TotQ As Decimal
        Dim TotP As Decimal
        TotQ = 0
        TotP = 0

        ' The column depends only on AnnoPrec, so it is the same for all twelve months of the row.
        For KI = 1 To 12
            Colonna = 0   ' colonna: 0 (anno 1 (anno-1)
            If AnnoPrec = AnnoX.Value Then
                Colonna = 0
            Else
                Colonna = 1
            End If

            RsTmpGrPerMese.Field("Q" & KI.ToString).Value = Q(KI, Colonna)
            TotQ = TotQ + Q(KI, Colonna)

            RsTmpGrPerMese.Field("P" & KI.ToString).Value = P(KI, Colonna)
            TotP = TotP + P(KI, Colonna)

            ' For example, two customers with January 100 and 50 in AnnoX leave TotGenP(1,0) at
            ' 150 for Totali.
            TotGenQ(KI, Colonna) = TotGenQ(KI, Colonna) + Q(KI, Colonna)
            TotGenP(KI, Colonna) = TotGenP(KI, Colonna) + P(KI, Colonna)

        Next
        RsTmpGrPerMese.Field("TotQ").Value = TotQ
        RsTmpGrPerMese.Field("TotP").Value = TotP

        RsTmpGrPerMese.Update()
    End Sub

    ''' <summary>
    ''' Appends a TOTALI row for one year from the accumulated grand totals. It has no CodiceRiga
    ''' and sets AspRiga to 2, which the account rows do not set.
    ''' </summary>
    Private Sub Totali(Anno As Short, RsTmpGrPerMese As Recordset, ByRef TotGenQ(,) As Decimal, ByRef TotGenP(,) As Decimal)
        Dim Colonna As Short
        Dim KI As Integer
        'Scrive il totale generale
        RsTmpGrPerMese.AddNew()
        RsTmpGrPerMese.Field("descrizione").Value = "TOTALI"
        RsTmpGrPerMese.Field("Anno").Value = Anno
        Dim TotQ As Decimal
        Dim TotP As Decimal
        TotQ = 0
        TotP = 0

        For KI = 1 To 12
            Colonna = 0   ' colonna: 0 (anno 1 (anno-1)
            ' Year AnnoX reads column 0; any other year passed in reads column 1.
            If Anno = AnnoX.Value Then
                Colonna = 0
            Else
                Colonna = 1
            End If
            RsTmpGrPerMese.Field("Q" & KI.ToString).Value = TotGenQ(KI, Colonna)
            TotQ = TotQ + TotGenQ(KI, Colonna)
            RsTmpGrPerMese.Field("P" & KI.ToString).Value = TotGenP(KI, Colonna)
            TotP = TotP + TotGenP(KI, Colonna)
        Next
        RsTmpGrPerMese.Field("TotQ").Value = TotQ
        RsTmpGrPerMese.Field("TotP").Value = TotP
        RsTmpGrPerMese.Field("AspRiga").Value = 2
        RsTmpGrPerMese.Update()
    End Sub
End Class
