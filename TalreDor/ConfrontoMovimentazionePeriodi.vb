' Builds a per-product comparison of warehouse movements between two date ranges, A and B, and
' shows it in a grid. Loading opens the company database, reads the decimal settings and seeds the
' defaults, and the date handlers keep range B one year behind A while the checkbox is set. On
' confirm, the temporary table is emptied and refilled: LeggeAnagraficaProdotti selects the
' products, LeggeMovPerProdotto sums each product's signed movements for both ranges, and
' ChiudeProdotto writes one row per product, with a grand-total row appended last. The grid then
' reads that table back, showing the columns chosen by the option buttons.
Imports System.Data.OleDb
Imports GeneralCls.GeneralCls
Imports MdbSQL.Recordset
Imports BrariZa.Varie
Imports MpuRe2
Imports GeneralCls
Imports Extensions
Imports Utility

Public Class ConfrontoMovimentazionePeriodi
    Const Tabe As String = "Articoli"


    ''' <summary>
    ''' Engine handed to db.Open on load; db is the one connection used by every query in the form
    ''' and is closed in FormClosing.
    ''' </summary>
    Dim EN As New MdbSQL.Mengine
    Dim db As New MdbSQL.Mdb

    Dim Ge As New GeneralCls.GeneralCls
    ''' <summary>
    ''' Decimal places for amounts (DecP) and quantities (DecQ), read from the settings on load; Val
    ''' turns a missing setting into 0.
    ''' </summary>
    Dim DecP As Integer
    Dim DecQ As Integer

    Private Shared mylogger As Logger = LOGGERINIT.myLogger


    ''' <summary>
    ''' Seeds the filters: the default document type, the movement date bounds, then range A reset
    ''' to the default year, with range B and the product range filled by the two calls at the end.
    ''' </summary>
    Private Sub ConfrontoMovimentazionePeriodi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        McHelp1.zCaption = "clicca qui per istruzioni su " & Text
        db.Open(EN, DbDitta.StrConn, Start, Me, Nothing, False, False)

        Ge.SettaDbSuTuttiGliRt(Me, db)

        DecQ = Val(Ge.ReadINIfile(db, "ImpostazioniVarie", "DecQ", ""))
        DecP = Val(Ge.ReadINIfile(db, "ImpostazioniVarie", "DecP", ""))


        SoloTipoDocX.Value = db.RicTabN("tipifatture", "cod", "predef", -1)
        RestPrimaEdUltimaDataMovMag(DataInizioMovMag.Value, DaData_A.Value, AaData_A.Value, "", db)


        Dim idAnno As Integer = db.RicTabN("anni", "anno", "predef", -1)
        ' Range A always starts on 1 January of the year flagged predef in anni; the end date left
        ' by the previous call is kept only when it falls in that same year, otherwise it becomes
        ' 31 December.
        DaData_A.Value = New DateTime(idAnno, 1, 1)

        If Year(AaData_A.Value) <> idAnno Then
            AaData_A.Value = New DateTime(idAnno, 12, 31)
        End If

        ' Checking the box derives range B through CheckedChanged; pTutti then opens the product
        ' range from empty to the last code.
        CkMedesimoPeriodoAnnoPrec.Checked = True
        pTutti.PerformClick()
    End Sub

    Private Sub ConfrontoMovimentazionePeriodi_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        db.mClose()
    End Sub

    Private Sub pTutti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pTutti.Click
        DaProdotto.Value = ""
        ' An empty start plus the highest code in CodiciRiga covers every product; with an empty
        ' end, LeggeAnagraficaProdotti would instead match DaProdotto exactly.
        AaProdotto.Value = db.UltimoValore("CodiciRiga", "Cod", New Object() {}, False)
    End Sub

    Private Sub SoloCategoriaMag_zBinocolo() Handles SoloCategoriaMag.zBinocolo
        ' Opens the category picker positioned on the current value and takes back whatever code
        ' it returns.
        VisCategorieMag.CodFiglioSuCuiPosizionare = SoloCategoriaMag.Value
        VisCategorieMag.ShowDialog()
        SoloCategoriaMag.Value = VisCategorieMag.CodFiglioRestituito
    End Sub

    Private Sub SoloTipoDocX_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles SoloTipoDocX.Trovato
        ' Copies the CS and CFP codes of the chosen document type; CS later filters every movement
        ' query and CFP selects which accounts Conto refers to.
        CS.Value = db.RicTabN("TIPIFATTURE", "CS", "COD", SoloTipoDocX.Value)
        CFP.Value = db.RicTabN("TIPIFATTURE", "CFP", "COD", SoloTipoDocX.Value)
    End Sub

    Private Sub CFP_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles CFP.Trovato
        CFPTrovato(CFP.Value, Conto, True)
        Conto.zCaption = "Da " & Conto.zCaption
    End Sub


    Private Sub CkMedesimoPeriodoAnnoPrec_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CkMedesimoPeriodoAnnoPrec.CheckedChanged
        ' While checked, B mirrors A shifted back one year and its fields are locked; unchecking
        ' only unlocks them and keeps the last derived dates.
        If CkMedesimoPeriodoAnnoPrec.Checked Then
            DaData_B.Value = DataAnnoPrec(DaData_A.Value)
            AaData_B.Value = DataAnnoPrec(AaData_A.Value)
            DaData_B.Enabled = False
            AaData_B.Enabled = False
        Else
            DaData_B.Enabled = True
            AaData_B.Enabled = True
        End If
    End Sub

    Private Sub DaData_A_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles DaData_A.zLeave
        ' Leaving either A field recomputes both B bounds, so B stays aligned with A whichever
        ' bound changed.
        If CkMedesimoPeriodoAnnoPrec.Checked Then
            DaData_B.Value = DataAnnoPrec(DaData_A.Value)
            AaData_B.Value = DataAnnoPrec(AaData_A.Value)
        End If
    End Sub

    Private Sub AaData_A_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles AaData_A.zLeave
        If CkMedesimoPeriodoAnnoPrec.Checked Then
            DaData_B.Value = DataAnnoPrec(DaData_A.Value)
            AaData_B.Value = DataAnnoPrec(AaData_A.Value)
        End If
    End Sub

    ''' <summary>
    ''' Subtracts one year; when the result lands on 28 February of a leap year it moves to the
    ''' 29th. Example: 28/02/2025 gives 28/02/2024, then 29/02/2024, so a range ending on February's
    ''' last day still ends on February's last day, while 29/02/2024 gives 28/02/2023, which is
    ''' kept.
    ''' </summary>
    Private Function DataAnnoPrec(ByVal Data As Date) As Date
        DataAnnoPrec = DateAdd(DateInterval.Year, -1, Data)
        If Date.IsLeapYear(DataAnnoPrec.Year) AndAlso DataAnnoPrec.Month = 2 AndAlso DataAnnoPrec.Day = 28 Then
            DataAnnoPrec = DateAdd(DateInterval.DayOfYear, 1, DataAnnoPrec)
        End If
    End Function
    
    Private Sub pConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pConferma.Click
        Dim NomeTmp As String
        ' Only a warning: the calculation still runs and sums across all document types.
        If SoloTipoDocX.Value = "" Then MsgBox("Non è stato selezionato un tipo documento conseguentemente vengono sommati quantità ed importi di tipo diverso!", MsgBoxStyle.Information)
        Dim RsTmpGrMovimentiPerProdotto As New MdbSQL.Recordset
        Dim StX As New MpuRe2.Mpu

        Me.Cursor = Cursors.WaitCursor
        ' The table is emptied before each run so the grid shows only this run's rows; the 1=0
        ' query opens it with no rows, just to append through AddNew.
        db.Execute("Truncate Table TmpGrMovimentiPerProdotto", True)
        RsTmpGrMovimentiPerProdotto.Open(db, "select * from TmpGrMovimentiPerProdotto where 1=0", False, "", Nothing, False, False, Nothing, 30)
        LeggeAnagraficaProdotti(RsTmpGrMovimentiPerProdotto, StX)
        RsTmpGrMovimentiPerProdotto.Dispose()
        Me.Cursor = Cursors.Default

        ' Builds the grid title from the active filters and both date ranges; it only describes
        ' the selection and does not affect the data.
        NomeTmp = Text
        NomeTmp = NomeTmp + "TipoDoc=" + SoloTipoDocX.Value + " " + db.RicTabN("TIPIFATTURE", "CS", "COD", SoloTipoDocX.Value)
        NomeTmp = NomeTmp + " " + db.RicTabN("CS", "descrizione", "cod", CS.Value)
        If AaProdotto.Value = "" Then
            NomeTmp = NomeTmp + " codice " + DaProdotto.Value + " " + db.RicTabN("codiciriga", "descrizione", "cod", DaProdotto.Value)
        Else
            NomeTmp = NomeTmp + " da " + DaProdotto.Value + " a " + AaProdotto.Value
        End If
        If SoloCategoriaMag.Value <> "" Then
            NomeTmp = NomeTmp + " cat.=" + SoloCategoriaMag.Value
        End If
        If Conto.Value <> "" Then
            NomeTmp = NomeTmp + " cli/for " + CFP.Value + Conto.Value + " " + db.RicTabN("Anagrafiche", "Descrizione1", "cfp", CFP.Value, "cod", Conto.Value)
        End If

        NomeTmp = NomeTmp & vbCrLf & "Periodo A " & Ge.DtToString(DaData_A.Value) & "-" & Ge.DtToString(AaData_A.Value)
        NomeTmp = NomeTmp & " Periodo B " & Ge.DtToString(DaData_B.Value) & "-" & Ge.DtToString(AaData_B.Value)

        ApreVisGriglia(NomeTmp)

        VisGriglia.GrigliaMov.Db = db
        VisGriglia.TabellaPerAprireConDoppioClick.Text = "TmpGrMovimentiPerProdotto"
        '*PER VIS MOVIMENTI MAGAZZINO
        VisGriglia.GrigliaMov.ZRecordSource = "Select Codiceriga as Codice,Descrizione,substring(CategoriaMag,1,20) as Categoria,"

        'SE UNO VUOLE VEDERE SIA QUANTITA' CHE IMPORTO ALLORA NON FILTRO NESSUNA COLONNA ALTRIMENTI DEVO FARLO X LE COLONNE CHE NON MI INTERESSANO

        If OptTutto.Checked Or OptQuantita.Checked Then
            ' The aliases here are the names the number formats below are registered under.
            VisGriglia.GrigliaMov.ZRecordSource = VisGriglia.GrigliaMov.ZRecordSource & "Quantita as Quantita_A, QuantitaPrec as Quantita_B, QuaDifferenza as 'Qua_A-B', QuaPercScost as 'Qua_perc_A/B', "
        End If

        If OptTutto.Checked Or OptImporti.Checked Then
            VisGriglia.GrigliaMov.ZRecordSource = VisGriglia.GrigliaMov.ZRecordSource & "Importo as Importo_A,   ImportoPrec as Importo_B,   ImpDifferenza as 'Imp_A-B', ImpPercScost as 'Imp_perc_A/B',"
        End If

        ' id and aspriga close every selection, so the trailing comma of whichever optional block
        ' was added is always followed by a column.
        VisGriglia.GrigliaMov.ZRecordSource = VisGriglia.GrigliaMov.ZRecordSource & "id, aspriga from TmpGrMovimentiPerProdotto"
        VisGriglia.GrigliaMov.zValoreIniziale = Nothing

        'FORMATTAZIONE NUMERI
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Quantita_A", DecQ))
        ' Quantity columns use DecQ places and amount columns DecP; they are registered even when
        ' the chosen option leaves them out of the query.
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Quantita_B", DecQ))
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Qua_A-B", DecQ))
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Importo_A", DecP))
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Importo_B", DecP))
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Imp_A-B", DecP))

        VisGriglia.GrigliaMov.McRefresh1(False)

        VisGriglia.GrigliaMov.Visible = True

    End Sub

    ''' <summary>
    ''' Selects the products to report and runs LeggeMovPerProdotto on each, threading four grand
    ''' totals through by reference, then appends the grand-total row.
    ''' </summary>
    Private Sub LeggeAnagraficaProdotti(ByVal RsTmpGrMovimentiPerProdotto As MdbSQL.Recordset, ByVal StX As MpuRe2.Mpu)

        Dim TotGenImporto_A As Decimal
        Dim TotGenQuantita_A As Decimal
        Dim TotGenImporto_B As Decimal
        Dim TotGenQuantita_B As Decimal

        ' Only with no category and no starting code is an extra pass made with an empty code,
        ' before the catalogue loop, so its row comes first.
        If SoloCategoriaMag.Value = "" AndAlso DaProdotto.Value = "" Then
            LeggeMovPerProdotto("", RsTmpGrMovimentiPerProdotto, TotGenQuantita_A, TotGenImporto_A, TotGenQuantita_B, TotGenImporto_B)
        End If

        Dim Sql As String
        Sql = "select * from CodiciRiga Where 1=1"
        ' With no end code only the exact start code is read; otherwise the range is inclusive at
        ' both ends.
        If AaProdotto.Value = "" Then
            Sql = Sql & " And " & Ge.Cw("COD", "=", DaProdotto.Value)
        Else
            Sql = Sql & " And " & Ge.Cw("COD", ">=", DaProdotto.Value) & " And " & Ge.Cw("COD", "<=", AaProdotto.Value)
        End If
        ' Products flagged NoMovMag are excluded.
        Sql = Sql & " And NoMovMag=false "
        If SoloCategoriaMag.Value <> "" Then
            ' The category clause is wrapped in parentheses so any OR inside it stays within the
            ' AND chain.
            Sql = Sql & " and (" & EsplodeCategorieMag_RestSql(SoloCategoriaMag.Value, db) & " )"
        End If
        Sql = Sql & " order by cod"
        Dim Rs As New MdbSQL.Recordset
        Rs.Open(db, Sql, False, "", Nothing, False, True, Nothing, 30)

        ' NoMatch marks the end of the recordset here.
        Do Until Rs.NoMatch
            LeggeMovPerProdotto(Rs.Field("Cod").Value, RsTmpGrMovimentiPerProdotto, TotGenQuantita_A, TotGenImporto_A, TotGenQuantita_B, TotGenImporto_B)
            Rs.MoveNext()
        Loop
        Rs.Dispose()

        'per visualizzare il totale generale

        RsTmpGrMovimentiPerProdotto.AddNew()
        ' The grand-total row has no CodiceRiga and is marked AspRiga = 2, the only row given that
        ' value here; its differences and percentages are recomputed from the totals rather than
        ' summed from product rows.
        RsTmpGrMovimentiPerProdotto.Field("descrizione").Value = "totale generale"
        RsTmpGrMovimentiPerProdotto.Field("Quantita").Value = TotGenQuantita_A
        RsTmpGrMovimentiPerProdotto.Field("Importo").Value = TotGenImporto_A
        RsTmpGrMovimentiPerProdotto.Field("QuantitaPrec").Value = TotGenQuantita_B
        RsTmpGrMovimentiPerProdotto.Field("ImportoPrec").Value = TotGenImporto_B

        RsTmpGrMovimentiPerProdotto.Field("QuaDifferenza").Value = TotGenQuantita_A - TotGenQuantita_B
        RsTmpGrMovimentiPerProdotto.Field("QuaPercScost").Value = CalcolaPerc(TotGenQuantita_A, TotGenQuantita_B)
        RsTmpGrMovimentiPerProdotto.Field("ImpDifferenza").Value = TotGenImporto_A - TotGenImporto_B
        RsTmpGrMovimentiPerProdotto.Field("ImpPercScost").Value = CalcolaPerc(TotGenImporto_A, TotGenImporto_B)


        RsTmpGrMovimentiPerProdotto.Field("AspRiga").Value = 2
        RsTmpGrMovimentiPerProdotto.Update()
        'Chiudo totale generale


    End Sub

    ''' <summary>
    ''' Reads one product's movements in a single query covering both ranges, then splits each row
    ''' by date; the per-product totals go to ChiudeProdotto and the same amounts are added to the
    ''' caller's grand totals.
    ''' </summary>
    Private Sub LeggeMovPerProdotto(ByVal CodiceRiga As String, ByVal RsTmpGrMovimentiPerProdotto As MdbSQL.Recordset, ByRef TotGenQuantita_A As Decimal, ByRef TotGenImporto_A As Decimal, ByRef TotGenQuantita_B As Decimal, ByRef TotGenImporto_B As Decimal)
        'potrei anche fare una union invece di mettere due colonne sulla stessa riga
        'grando una sola colonna per quantita' e prezzo!!!
        Dim Sql As String
        Dim TotQuantita_A, TotImporto_A As Decimal
        Dim TotQuantita_B, TotImporto_B As Decimal


        TotQuantita_A = 0
        TotImporto_A = 0
        TotQuantita_B = 0
        TotImporto_B = 0

        Dim Rs1 As New MdbSQL.Recordset

        Sql = "select * from Q_MovimentiPerProdotto "
        Sql = Sql & " where " & Ge.Cw("CodiceRiga", CodiceRiga)
        If SoloTipoDocX.Value <> "" Then Sql = Sql & " and " & Ge.Cw("TipoDoc", "=", SoloTipoDocX.Value)


        ' The OR is enclosed in parentheses so the code, type and CS filters apply to both ranges;
        ' inside, AND binds tighter than OR, so each range stays its own pair of bounds.
        Sql = Sql & " and ("
        Sql = Sql & Ge.Cw("dt", ">=", DaData_A.Value) & " and " & Ge.Cw("dt", "<=", AaData_A.Value)
        Sql = Sql & " or "
        Sql = Sql & Ge.Cw("dt", ">=", DaData_B.Value) & " and " & Ge.Cw("dt", "<=", AaData_B.Value)
        Sql = Sql & " ) "

        ' CS is always filtered, even when no document type was chosen.
        Sql = Sql & " and " & Ge.Cw("CS", "=", CS.Value)
        If Conto.Value <> "" Then Sql = Sql & " and " & Ge.Cw("cfp", "=", CFP.Value) & " and " & Ge.Cw("conto", "=", Conto.Value)

        Sql = Sql & " ORDER BY DT,Articolo,POSI"

        Rs1.Open(db, Sql, False, "", Nothing, False, True, Nothing, 30)

        Dim TrovatoMovimento As Boolean
        TrovatoMovimento = False
        Do Until Rs1.NoMatch
            If TrovatoMovimento = False Then
                TrovatoMovimento = True
            End If

            Dim KSegno As Integer
            KSegno = 1
            ' A NOTAVAR of "1" flips the sign: quantity 5 and amount 100 count as -5 and -100.
            If Rs1.Field("NOTAVAR").Value = "1" Then KSegno = -1

            Dim Quantita_M, Importo_M As Decimal
            Quantita_M = Rs1.Field("Quantita").Value * KSegno
            Importo_M = Rs1.Field("Importo").Value * KSegno


            ' The two tests are independent, so a movement dated where A and B overlap is added to
            ' both.
            If Rs1.Field("Dt").Value >= DaData_A.Value And Rs1.Field("Dt").Value <= AaData_A.Value Then
                TotQuantita_A = TotQuantita_A + Quantita_M
                TotImporto_A = TotImporto_A + Importo_M
                TotGenQuantita_A = TotGenQuantita_A + Quantita_M
                TotGenImporto_A = TotGenImporto_A + Importo_M
            End If

            If Rs1.Field("Dt").Value >= DaData_B.Value And Rs1.Field("Dt").Value <= AaData_B.Value Then
                TotQuantita_B = TotQuantita_B + Quantita_M
                TotImporto_B = TotImporto_B + Importo_M
                TotGenQuantita_B = TotGenQuantita_B + Quantita_M
                TotGenImporto_B = TotGenImporto_B + Importo_M
            End If
            Rs1.MoveNext()
        Loop

        'AGGIORNARE TABELLA dovuta
        If TrovatoMovimento = True Then
            ChiudeProdotto(CodiceRiga, RsTmpGrMovimentiPerProdotto, TotQuantita_A, TotImporto_A, TotQuantita_B, TotImporto_B)
        End If
        Rs1.Dispose()
    End Sub



    ''' <summary>
    ''' Appends one grid row for a product, looking up description, unit and category in CODICIRIGA
    ''' and storing both ranges, A minus B and the percentages from CalcolaPerc.
    ''' </summary>
    Private Sub ChiudeProdotto(ByVal CodiceRiga As String, ByVal RsTmpGrMovimentiPerProdotto As MdbSQL.Recordset, ByVal TotQuantita_A As Decimal, ByVal TotImporto_A As Decimal, ByVal TotQuantita_B As Decimal, ByVal TotImporto_B As Decimal)
        'ANAGRAFA IL PRODOTTO IN CORSO
        RsTmpGrMovimentiPerProdotto.AddNew()
        RsTmpGrMovimentiPerProdotto.Field("CodiceRiga").Value = CodiceRiga
        Dim TotStr As String = db.RicTabN("CODICIRIGA", "descrizione", "cod", CodiceRiga)
        Dim UM As String = db.RicTabN("CODICIRIGA", "um", "cod", CodiceRiga)
        ' A non-empty unit is appended in brackets after two spaces, so description "Vite" with
        ' unit "pz" becomes "Vite  (pz)".
        If UM <> "" Then TotStr = TotStr & "  (" & UM & ")"
        RsTmpGrMovimentiPerProdotto.Field("Descrizione").Value = TotStr

        RsTmpGrMovimentiPerProdotto.Field("CategoriaMag").Value = db.RicTabN("CODICIRIGA", "CategoriaMag", "cod", CodiceRiga)

        RsTmpGrMovimentiPerProdotto.Field("Quantita").Value = TotQuantita_A
        RsTmpGrMovimentiPerProdotto.Field("Importo").Value = TotImporto_A
        RsTmpGrMovimentiPerProdotto.Field("QuantitaPrec").Value = TotQuantita_B
        RsTmpGrMovimentiPerProdotto.Field("ImportoPrec").Value = TotImporto_B

        RsTmpGrMovimentiPerProdotto.Field("QuaDifferenza").Value = TotQuantita_A - TotQuantita_B
        RsTmpGrMovimentiPerProdotto.Field("QuaPercScost").Value = CalcolaPerc(TotQuantita_A, TotQuantita_B)
        RsTmpGrMovimentiPerProdotto.Field("ImpDifferenza").Value = TotImporto_A - TotImporto_B
        RsTmpGrMovimentiPerProdotto.Field("ImpPercScost").Value = CalcolaPerc(TotImporto_A, TotImporto_B)


        RsTmpGrMovimentiPerProdotto.Update()
    End Sub
End Class
