' Builds a side-by-side comparison of cost and revenue balances for two date ranges, A and B, each
' bounded by an accounting year chosen in the form. Choosing a year fills that period's date
' pickers and the stored year bounds. The grid button checks the dates against those bounds and
' runs four grouped queries on Movimenti joined to Articoli, opening and non-opening causali for
' each period. It then walks the 'E' masters and their subaccounts, writing subaccount rows,
' master total rows and blank spacer rows into the local table #TmpGrConfCostiRicavi. That table
' is shown in VisGriglia through the same db connection that is opened on load and closed when the
' form closes.
Imports Extensions
Imports Utility
Imports MdbSQL


Public Class ConfrCostiRicavi
    Dim EN As New MdbSQL.Mengine
    Dim db As New MdbSQL.Mdb
    Dim Ge As New GeneralCls.GeneralCls
    ''' <summary>
    ''' Start and end of the accounting year picked for period A (and for B below), set by the
    ''' Trovato handlers and used by the grid button to reject dates outside the year.
    ''' </summary>
    Dim EsercizioContabileDaData1 As Date
    Dim EsercizioContabileAaData1 As Date
    Dim EsercizioContabileDaData2 As Date
    Dim EsercizioContabileAaData2 As Date

    Dim SuGriglia As Boolean
    Private Shared mylogger As Logger = LOGGERINIT.myLogger

    Private Sub ConfrCostiRicavi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        McHelp1.zCaption = "clicca qui per istruzioni su " + Me.Text

        ' Opens the connection that every query, recordset and the result grid use; it stays open
        ' until FormClosing calls mClose.
        db.Open(EN, DbDitta.StrConn, Start, Me, Nothing)

        Ge.SettaDbSuTuttiGliRt(Me, db)
        ' Both periods start on the accounting year flagged as default (predef = True).
        EsercizioContabileX1.Value = db.RicTabN("EserciziContabili", "cod", "predef", True)
        EsercizioContabileX2.Value = db.RicTabN("EserciziContabili", "cod", "predef", True)
    End Sub

    Private Sub ConfrCostiRicavi_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

        db.mClose()
    End Sub
    Private Sub EsercizioContabileX1_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles EsercizioContabileX1.Trovato

        ' Reads the start (dal) and end (al) of the chosen year; the grid button checks DaData1
        ' and AaData1 against these stored bounds, not against the year control.
        EsercizioContabileDaData1 = db.RicTabN("esercizicontabili", "dal", "cod", EsercizioContabileX1.Value)
        EsercizioContabileAaData1 = db.RicTabN("esercizicontabili", "al", "cod", EsercizioContabileX1.Value)

        DaData1.Value = EsercizioContabileDaData1
        AaData1.Value = EsercizioContabileAaData1

        SettaLabelApert(LabelApert1, EsercizioContabileDaData1, EsercizioContabileAaData1, db)
        SettaLabelChius(LabelChius1, EscludoChiusure1, EsercizioContabileDaData1, EsercizioContabileAaData1, db)
        ' Whatever SettaLabelChius did with the checkbox, it ends up ticked and disabled, so
        ' cwChiusureAutomatiche always receives True for this period.
        EscludoChiusure1.Value = True
        EscludoChiusure1.Enabled = False

    End Sub
    Private Sub EsercizioContabileX2_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles EsercizioContabileX2.Trovato
        ' Same steps as the period A handler, applied to period B's controls and stored bounds.
        EsercizioContabileDaData2 = db.RicTabN("esercizicontabili", "dal", "cod", EsercizioContabileX2.Value)
        EsercizioContabileAaData2 = db.RicTabN("esercizicontabili", "al", "cod", EsercizioContabileX2.Value)

        DaData2.Value = EsercizioContabileDaData2
        AaData2.Value = EsercizioContabileAaData2

        SettaLabelApert(LabelApert2, EsercizioContabileDaData2, EsercizioContabileAaData2, db)
        SettaLabelChius(LabelChius2, EscludoChiusure2, EsercizioContabileDaData2, EsercizioContabileAaData2, db)
        EscludoChiusure2.Value = True
        EscludoChiusure2.Enabled = False

    End Sub

    Private Sub pVisualizzaSuGriglia_Click(sender As Object, e As EventArgs) Handles pVisualizzaSuGriglia.Click
        Dim mpunica As New SelriTix.Mpu
        Dim SQL As String

        ' Each of the four dates must lie inside its own year, bounds included. The first failure
        ' shows a message on that control and leaves before any table is touched; for example, a
        ' start date one day after the year's end stops here.
        If DaData1.Value < EsercizioContabileDaData1 Or DaData1.Value > EsercizioContabileAaData1 Then
            MsgBlu(DaData1, "dalla data " + DaData1.Value.DATE + " non compresa nell'esercizio contabile A", Me, 0, 0)
            Exit Sub
        End If

        If AaData1.Value < EsercizioContabileDaData1 Or AaData1.Value > EsercizioContabileAaData1 Then
            MsgBlu(AaData1, "alla data " + AaData1.Value.DATE + " non compresa nell'esercizio contabile A", Me, 0, 0)
            Exit Sub
        End If
        If DaData2.Value < EsercizioContabileDaData2 Or DaData2.Value > EsercizioContabileAaData2 Then
            MsgBlu(DaData2, "dalla data " + DaData2.Value.DATE + " non compresa nell'esercizio contabile B", Me, 0, 0)
            Exit Sub
        End If

        If AaData2.Value < EsercizioContabileDaData2 Or AaData2.Value > EsercizioContabileAaData2 Then
            MsgBlu(AaData2, "alla data " + AaData2.Value.DATE + " non compresa nell'esercizio contabile B", Me, 0, 0)
            Exit Sub
        End If

        Cursor = Cursors.WaitCursor

        Dim RsTmpGr As New MdbSQL.Recordset

        ' The permanent TmpGrConfCostiRicavi is emptied, while the rows below are written to the
        ' local #TmpGrConfCostiRicavi that CreaTabellaLocale creates on this connection.
        db.Execute("Truncate Table TmpGrConfCostiRicavi", True)

        CreaTabellaLocale(db, "#TmpGrConfCostiRicavi")
        ' The 1=0 filter returns no rows, only the columns, so this recordset is used purely to
        ' append new rows.
        RsTmpGr.Open(db, "select * from #TmpGrConfCostiRicavi where 1=0")
        '-------------------------------------------------------- LETTURA MOVIMENTI PERIODO A ----------------------------------------------------------------

        Dim RsMovA As New MdbSQL.Recordset

        ' Query A gives Dare and Avere totals for period A limited to the opening causali APE and
        ' APEX. Grouping also by CausaleArt, which is not selected, means an account with both
        ' causali yields two rows with the same cfp and conto.
        SQL = "SELECT Movimenti.cfp,Movimenti.conto, Sum(Movimenti.ImpoDare) AS SommaDiImpoDare, Sum(Movimenti.ImpoAvere) AS SommaDiImpoAvere"
        SQL += " FROM Movimenti LEFT JOIN Articoli ON (Movimenti.Articolo = Articoli.Articolo)"
        SQL += " WHERE " & Ge.Cw("Articoli.dt", ">=", DaData1.Value)
        SQL += " AND " & Ge.Cw("Articoli.dt", "<=", AaData1.Value)

        SQL += FunzioniComuni.cwChiusureAutomatiche(EscludoChiusure1.Value)


        SQL += " AND ( " & Ge.Cw("Articoli.CausaleArt", "=", "APE")
        SQL += " or " & Ge.Cw("Articoli.CausaleArt", "=", "APEX") & ")"

        SQL += " GROUP BY Movimenti.CFP, Movimenti.Conto, Articoli.CausaleArt"

        SQL += " ORDER BY Movimenti.CFP, Movimenti.Conto"

        RsMovA.Open(db, SQL)


        ' Query B gives the same totals for period A over every other causale, one row per cfp and
        ' conto.
        Dim RsMovB As New MdbSQL.Recordset
        SQL = "SELECT Movimenti.cfp,Movimenti.conto,Sum(Movimenti.ImpoDare) AS SommaDiImpoDare, Sum(Movimenti.ImpoAvere) AS SommaDiImpoAvere"
        SQL += " FROM Movimenti LEFT JOIN Articoli ON (Movimenti.Articolo = Articoli.Articolo)"
        SQL += " WHERE " & Ge.Cw("Articoli.dt", ">=", DaData1.Value)
        SQL += " AND " & Ge.Cw("Articoli.dt", "<=", AaData1.Value)

        SQL += FunzioniComuni.cwChiusureAutomatiche(EscludoChiusure1.Value)

        SQL += " AND " & Ge.Cw("Articoli.CausaleArt", "<>", "APE")
        SQL += " AND " & Ge.Cw("Articoli.CausaleArt", "<>", "APEX")


        SQL += " GROUP BY Movimenti.CFP, Movimenti.Conto"
        SQL += " ORDER BY Movimenti.CFP, Movimenti.Conto"

        RsMovB.Open(db, SQL)

        '-------------------------------------------------------- LETTURA MOVIMENTI PERIODO B ----------------------------------------------------------------

        Dim RsMovC As New MdbSQL.Recordset
        ' Queries C and D repeat A and B using period B's dates and closing-exclusion flag.
        SQL = "SELECT Movimenti.cfp,Movimenti.conto, Sum(Movimenti.ImpoDare) AS SommaDiImpoDare, Sum(Movimenti.ImpoAvere) AS SommaDiImpoAvere"
        SQL += " FROM Movimenti LEFT JOIN Articoli ON (Movimenti.Articolo = Articoli.Articolo)"
        SQL += " WHERE " & Ge.Cw("Articoli.dt", ">=", DaData2.Value)
        SQL += " AND " & Ge.Cw("Articoli.dt", "<=", AaData2.Value)

        SQL += FunzioniComuni.cwChiusureAutomatiche(EscludoChiusure2.Value)

        SQL += " AND ( " & Ge.Cw("Articoli.CausaleArt", "=", "APE")
        SQL += " or " & Ge.Cw("Articoli.CausaleArt", "=", "APEX") & ")"

        SQL += " GROUP BY Movimenti.CFP, Movimenti.Conto, Articoli.CausaleArt"

        SQL += " ORDER BY Movimenti.CFP, Movimenti.Conto"

        RsMovC.Open(db, SQL)


        Dim RsMovD As New MdbSQL.Recordset
        SQL = "SELECT Movimenti.cfp,Movimenti.conto,Sum(Movimenti.ImpoDare) AS SommaDiImpoDare, Sum(Movimenti.ImpoAvere) AS SommaDiImpoAvere"
        SQL += " FROM Movimenti LEFT JOIN Articoli ON (Movimenti.Articolo = Articoli.Articolo)"
        SQL += " WHERE " & Ge.Cw("Articoli.dt", ">=", DaData2.Value)
        SQL += " AND " & Ge.Cw("Articoli.dt", "<=", AaData2.Value)

        SQL += FunzioniComuni.cwChiusureAutomatiche(EscludoChiusure2.Value)

        SQL += " AND " & Ge.Cw("Articoli.CausaleArt", "<>", "APE")
        SQL += " AND " & Ge.Cw("Articoli.CausaleArt", "<>", "APEX")

        SQL += " GROUP BY Movimenti.CFP, Movimenti.Conto"
        SQL += " ORDER BY Movimenti.CFP, Movimenti.Conto"


        RsMovD.Open(db, SQL)
        '-------------------------------------------------------- CICLO PRINCIPALE ---------------------------------------------------------------------------------
        Dim SaldoTmp1 As Decimal
        Dim SaldoTotSezione1 As Decimal
        Dim SaldoTotCostiRicavi1 As Decimal
        Dim SaldoTmp2 As Decimal
        Dim SaldoTotSezione2 As Decimal
        Dim SaldoTotCostiRicavi2 As Decimal
        Dim NonTrovato As Boolean

        Dim RsMastri As New MdbSQL.Recordset

        ' Only masters whose PATRECON is 'E' are compared, in code order; each one produces a
        ' block of subaccount rows followed by its total row.
        RsMastri.Open(db, "SELECT Cod, DESCRIZIONE, PATRECON FROM MASTRI where PATRECON='E' ORDER BY COD", False, "", Nothing, False, True)

        While Not RsMastri.NoMatch
            SaldoTotSezione1 = 0
            SaldoTotSezione2 = 0

            Dim RsSottoconti As New MdbSQL.Recordset
            ' The range from the master code up to the master code plus '.zzzzzzzz' picks, by
            ' string order, the subaccounts whose code begins with the master code followed by a
            ' dot, such as 60.01 and 60.15 for master 60.
            SQL = "SELECT Cod,descrizione1,CFP, ContoRiepCF FROM ANAGRAFICHE WHERE CFP='P' "
            SQL += " and " & Ge.Cw("COD", ">=", RsMastri!COD.Value)
            SQL += " AND " & Ge.Cw("COD", "<=", RsMastri!COD.Value + ".zzzzzzzz")
            SQL += " ORDER BY COD"

            RsSottoconti.Open(db, SQL, False, "", Nothing, False, True)
            While Not RsSottoconti.NoMatch

                ' Only subaccounts whose ContoRiepCF is 'P' get a row and add to the master total;
                ' the others are skipped.
                If RsSottoconti!CONTORIEPCF.Value = "P" Then

                    Dim ImportoDareTotalePeriodoA As Decimal
                    Dim ImportoAvereTotalePeriodoA As Decimal
                    Dim ImportoSaldoTotalePeriodoA As Decimal
                    ImportoDareTotalePeriodoA = 0
                    ImportoAvereTotalePeriodoA = 0
                    ImportoSaldoTotalePeriodoA = 0

                    ' LeggeSommatorie is given period A's opening and non-opening recordsets
                    ' together with the current subaccount; the SaldoTmp1 it leaves is the balance
                    ' written to the row and added to the master total. The four recordsets stay
                    ' open across the whole loop for these calls.
                    LeggeSommatorie(ImportoDareTotalePeriodoA, ImportoAvereTotalePeriodoA, ImportoSaldoTotalePeriodoA, SaldoTmp1, RsMovA, RsMovB, RsSottoconti, NonTrovato)

                    Dim ImportoDareTotalePeriodoB As Decimal
                    Dim ImportoAvereTotalePeriodoB As Decimal
                    Dim ImportoSaldoTotalePeriodoB As Decimal

                    ImportoDareTotalePeriodoB = 0
                    ImportoAvereTotalePeriodoB = 0
                    ImportoSaldoTotalePeriodoB = 0

                    ' Same call for period B with RsMovC and RsMovD, giving SaldoTmp2.
                    LeggeSommatorie(ImportoDareTotalePeriodoB, ImportoAvereTotalePeriodoB, ImportoSaldoTotalePeriodoB, SaldoTmp2, RsMovC, RsMovD, RsSottoconti, NonTrovato)

                    RsTmpGr.AddNew()
                    RsTmpGr!PATRECON.Value = RsMastri!PATRECON.Value
                    RsTmpGr!cfp.Value = RsSottoconti!cfp.Value
                    RsTmpGr!conto.Value = RsSottoconti!cod.Value
                    RsTmpGr!descrizione.Value = RsSottoconti!descrizione1.Value


                    AggiornaCampiRicavoCosto(RsTmpGr, SaldoTmp1, SaldoTmp2)
                    RsTmpGr.Update()

                    SaldoTotSezione1 += SaldoTmp1
                    SaldoTotSezione2 += SaldoTmp2

                End If

                RsSottoconti.MoveNext()
            End While

            RsSottoconti.Dispose()

            ' Total row for the master: empty cfp, the master's code and description, the summed
            ' balances, and AspRiga 2, which subaccount rows leave unset.
            RsTmpGr.AddNew()
            RsTmpGr!PATRECON.Value = RsMastri!PATRECON.Value
            RsTmpGr!cfp.Value = ""
            RsTmpGr!conto.Value = RsMastri!cod.Value
            RsTmpGr!descrizione.Value = RsMastri!DESCRIZIONE.Value


            AggiornaCampiRicavoCosto(RsTmpGr, SaldoTotSezione1, SaldoTotSezione2)
            RsTmpGr!AspRiga.Value = 2

            RsTmpGr.Update()

            ' An empty row separates one master's block from the next.
            RsTmpGr.AddNew()
            RsTmpGr.Update()

            SaldoTotCostiRicavi1 += SaldoTotSezione1
            SaldoTotCostiRicavi2 += SaldoTotSezione2

            RsMastri.MoveNext()
        End While

        ' Two more empty rows close the table after the last master.
        RsTmpGr.AddNew()
        RsTmpGr.Update()


        RsTmpGr.AddNew()
        RsTmpGr.Update()

        RsMastri.Dispose()

        RsMovA.Dispose()
        RsMovB.Dispose()
        RsMovC.Dispose()
        RsMovD.Dispose()


        Cursor = Cursors.Default
        RsTmpGr.Dispose()

        ' The grid title carries both date ranges, Periodo A start-end followed by Periodo B
        ' start-end, each date formatted by DtToString.
        ApreVisGriglia(Me.Text & " " & vbCrLf & "Periodo A " & (Ge.DtToString(DaData1.Value)) & "-" & (Ge.DtToString(AaData1.Value)) & " Periodo B " & Ge.DtToString(DaData2.Value) & "-" & Ge.DtToString(AaData2.Value))

        ' The grid reads the local # table, which exists only on the connection that created it,
        ' so the grid has to use this same db.
        VisGriglia.GrigliaMov.Db = db

        ' Columns are renamed for display as Costi_A, Ricavi_A, Costi_B, Ricavi_B and ScostPerc;
        ' aspriga and id are selected as well.
        SQL = "select cfp,conto,descrizione,ImportoCosti1 as Costi_A,ImportoRicavi1 as Ricavi_A,ImportoCosti2 AS Costi_B,ImportoRicavi2 as Ricavi_B,differenza,percscost as ScostPerc,aspriga,id from #TmpGrConfCostiRicavi "


        VisGriglia.TabellaPerAprireConDoppioClick.Text = "#TmpGrConfCostiRicavi"

        VisGriglia.GrigliaMov.ZRecordSource = SQL
        VisGriglia.GrigliaMov.zValoreIniziale = Nothing
        VisGriglia.GrigliaMov.McRefresh1()
        VisGriglia.GrigliaMov.Visible = True

    End Sub

    ''' <summary>
    ''' Puts each signed balance into one column of its pair: a negative balance goes to revenues as
    ''' its absolute value, while zero or positive goes to costs, and the other column is not set.
    ''' Example: Saldo1 = -1500 and Saldo2 = 1200 give ImportoRicavi1 1500, ImportoCosti2 1200 and
    ''' Differenza -1500 - 1200 = -2700. PercScost comes from CalcolaPerc on the same two signed
    ''' values.
    ''' </summary>
    Private Sub AggiornaCampiRicavoCosto(ByVal RsTmpGr As Recordset, ByVal Saldo1 As Decimal, ByVal Saldo2 As Decimal)
        If Saldo1 < 0 Then
            RsTmpGr.Field("ImportoRicavi1").Value = Math.Abs(Saldo1)
        Else
            RsTmpGr.Field("ImportoCosti1").Value = Saldo1
        End If

        If Saldo2 < 0 Then
            RsTmpGr.Field("ImportoRicavi2").Value = Math.Abs(Saldo2)
        Else
            RsTmpGr.Field("ImportoCosti2").Value = Saldo2
        End If

        RsTmpGr.Field("Differenza").Value = Saldo1 - Saldo2
        RsTmpGr.Field("PercScost").Value = FunzioniComuni.CalcolaPerc(Saldo1, Saldo2)
    End Sub
End Class
