' Produces a two-column balance report, with the debit side beside the credit side, for a date
' range inside a fiscal year, and can also produce an inventory book that lists client and
' supplier balances. A print click validates the dates and loads grouped movement totals, split
' into opening entries and all others. It then walks the masters, their sub-masters and, for
' client/supplier sub-masters, their detail accounts, writing signed balances as D or A rows into
' the session temp table #TmpBil. The shared Nprog counter numbers those rows in writing order.
' Stampa then reads #TmpBil back by side and section, ordered by Nprog, and pairs a debit row with
' a credit row on each printed line. The connection opened on Load serves every step and is closed
' when the form closes.
Imports Extensions.Logger
Imports MdbSQL
Imports MpuRe2
Imports BrariZa
Imports BrariZa.Varie

Public Class StBilSezContrap
    Private EN As New Mengine
    ''' <summary>
    ''' Single connection shared by every query and recordset in the form; it is opened in Load and
    ''' closed in FormClosing, so nothing here can query before Load has run.
    ''' </summary>
    Private db As New Mdb
    Private Ge As New GeneralCls.GeneralCls
    ''' <summary>
    ''' Start and end of the fiscal year found through EsercizioContabileX; both print handlers
    ''' reject dates outside them, and until a year has been found both keep the Date default of 1
    ''' January year 1, so every later date fails the check.
    ''' </summary>
    Dim EsercizioContabileDaData As Date
    Dim EsercizioContabileAaData As Date
    ''' <summary>
    ''' Running sequence number stamped on each row written to #TmpBil; Stampa reads rows ordered by
    ''' Nprog, so this counter decides where each detail, sub-master or master line appears.
    ''' </summary>
    Dim Nprog As Integer
    Dim NProgD As Integer
    Dim NprogA As Integer
    Private Shared mylogger As Extensions.Logger = Utility.LOGGERINIT.myLogger

    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
    End Sub

    Private Sub StBilSezContrap_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        McHelp1.zCaption = "clicca qui per istruzioni su " & Me.Text
        'Apre DB
        db.Open(EN, DbDitta.StrConn, Start, Me, Nothing, False, False)
        Ge.SettaDbSuTuttiGliRt(Me, db)
        ' Preselects a fiscal year code looked up in EserciziContabili through its predef column.
        EsercizioContabileX.Value = db.RicTabN("EserciziContabili", "cod", "predef", True)
        NPrimaPag.Value = 1
        '02 12 2013
        If Ge.DaNoi() = False Then
            ' The alternative print routine is offered only when Ge.DaNoi() returns True;
            ' otherwise only ConfermaStampa stays available.
            ConfermaStampaNuova.Visible = False
        End If
        '02 12 2013 fine
    End Sub
    Private Sub StBilSezContrap_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        db.mClose()
    End Sub
    Private Sub EsercizioContabileX_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles EsercizioContabileX.Trovato
        ' Reads the chosen year's start (dal) and end (al); they are kept in fields because both
        ' print handlers validate DaData and AaData against them.
        EsercizioContabileDaData = db.RicTabN("esercizicontabili", "dal", "cod", EsercizioContabileX.Value)
        EsercizioContabileAaData = db.RicTabN("esercizicontabili", "al", "cod", EsercizioContabileX.Value)
        ' Choosing a year resets the range to the whole year, so any range typed earlier is
        ' replaced.
        DaData.Value = EsercizioContabileDaData
        AaData.Value = EsercizioContabileAaData
        ' Refreshes the labels about opening and closing entries for the new year; the closing
        ' label also takes EscludoChiusure into account.
        SettaLabelApert(LabelApert, EsercizioContabileDaData, EsercizioContabileAaData, db)
        SettaLabelChius(LabelChius, EscludoChiusure, EsercizioContabileDaData, EsercizioContabileAaData, db)
    End Sub

    ''' <summary>
    ''' Builds #TmpBil using the placement rule in which detail accounts go on the same side as
    ''' their sub-master's total, then prints it.
    ''' </summary>
    Private Sub ConfermaStampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfermaStampa.Click
        Dim SQL As String

        'controlla congruenza delle date con l'esercizio contabile'''''''''''
        If DaData.Value < EsercizioContabileDaData Or DaData.Value > EsercizioContabileAaData Then
            ' Each end of the range must lie within the fiscal year, bounds included; on failure a
            ' message appears beside the offending control and nothing is built or printed.
            MsgBlu(DaData, "dalla data " + DaData.Value.DATE + " non compresa nell'esercizio contabile", Me, 0, 0)
            Exit Sub
        End If
        If AaData.Value < EsercizioContabileDaData Or AaData.Value > EsercizioContabileAaData Then
            MsgBlu(AaData, "alla data " + AaData.Value.DATE + " non compresa nell'esercizio contabile", Me, 0, 0)
            Exit Sub
        End If
        '''''''''''''cursore attesa'''''''''''''''''''''''''''''''''''''''''
        Me.Cursor = Cursors.WaitCursor
        ' Disabled for the whole build and re-enabled only after Stampa returns, so it cannot be
        ' clicked again mid-run.
        ConfermaStampa.Enabled = False

        '''''''''''''Preparazione tabella Movimenti Iniziali'''''''''
        Dim rsMovAp As New Recordset
        ' Opening movements are debit and credit sums per account for articles dated in the range
        ' whose cause is APE or APEX. Because the query also groups by CausaleArt, one account can
        ' yield two rows, one for each cause.
        SQL = "SELECT Movimenti.cfp,Movimenti.conto, Sum(Movimenti.ImpoDare) AS SommaDiImpoDare, Sum(Movimenti.ImpoAvere) AS SommaDiImpoAvere"
        SQL = SQL & " FROM Movimenti LEFT JOIN Articoli ON (Movimenti.Articolo = Articoli.Articolo)"
        SQL = SQL & " WHERE " & Ge.Cw("Articoli.dt", ">=", DaData.Value)
        SQL = SQL & " AND " & Ge.Cw("Articoli.dt", "<=", AaData.Value)
        ' Adds the filter built from EscludoChiusure for automatic closing entries; the same
        ' filter is applied to both movement queries so they cover the same entries.
        SQL = SQL & FunzioniComuni.cwChiusureAutomatiche(EscludoChiusure.Value)
        SQL = SQL & " AND ( " & Ge.Cw("Articoli.CausaleArt", "=", "APE")
        SQL = SQL & " or " & Ge.Cw("Articoli.CausaleArt", "=", "APEX") & ")"
        SQL = SQL & " GROUP BY Movimenti.CFP, Movimenti.Conto, Articoli.CausaleArt"
        rsMovAp.Open(db, SQL, False, "", Nothing, False, False, Nothing, 30)


        '''''''''''Preparazione tabella Movimenti'''''''''''''''''''''''''''
        Dim rsMov As New Recordset
        ' All remaining movements in the same range, summed per account; both this recordset and
        ' rsMovAp are passed to LeggeSommatorie for every account whose balance is read.
        SQL = "SELECT Movimenti.cfp,Movimenti.conto,Sum(Movimenti.ImpoDare) AS SommaDiImpoDare, Sum(Movimenti.ImpoAvere) AS SommaDiImpoAvere"
        SQL = SQL & " FROM Movimenti LEFT JOIN Articoli ON (Movimenti.Articolo = Articoli.Articolo)"
        SQL = SQL & " WHERE " & Ge.Cw("Articoli.dt", ">=", DaData.Value)
        SQL = SQL & " AND " & Ge.Cw("Articoli.dt", "<=", AaData.Value)
        SQL = SQL & FunzioniComuni.cwChiusureAutomatiche(EscludoChiusure.Value)
        SQL = SQL & " AND " & Ge.Cw("Articoli.CausaleArt", "<>", "APE")
        SQL = SQL & " AND " & Ge.Cw("Articoli.CausaleArt", "<>", "APEX")
        SQL = SQL & " GROUP BY Movimenti.CFP, Movimenti.Conto"
        rsMov.Open(db, SQL, False, "", Nothing, False, False, Nothing, 30)

        '''''''''''Creazione Tabella di Lavoro'''''''''''''''''''''''''''''
        Dim rsTmpBV As New Recordset
        ' Empties TmpBil, then creates the session-local #TmpBil that this run fills and that
        ' Stampa reads.
        db.Execute("Truncate Table TmpBil", True)
        FunzioniComuni.CreaTabellaLocale(db, "#TmpBil", "") 'crea tabella volatile SQLserver
        ' Opened on every row of the new, empty table only so that CreaRigaRsTmpBv can append rows
        ' through AddNew.
        rsTmpBV.Open(db, "select * from #TmpBil where 1=1", False, "", Nothing, False, False, Nothing, 30)

        NProgD = 0
        NprogA = 0

        'selezione Mastri
        Dim ImpoTmp As Decimal
        Dim ImpoTmp2 As Decimal
        Dim TotSaldiDareCF As Decimal
        Dim TotSaldoDareChepatr As Decimal
        Dim TotSaldoCF As Decimal
        Dim TotSaldoAvereChepatr As Decimal
        Dim FatPatr As Boolean
        Dim rsMastri As New Recordset

        ' Masters in code order; for each one, its sub-master rows are written first and its own
        ' summary row last, which is the order Stampa prints them in.
        rsMastri.Open(db, "SELECT Cod, patrecon, DESCRIZIONE FROM MASTRI ORDER BY COD", False, "", Nothing, False, True, Nothing, 30)
        Dim rsSottoMastri As Recordset
        Dim SaldoCF As Decimal
        While Not rsMastri.NoMatch
            '''''''''Crea riga Mastro'''''''''''''
            TotSaldoCF = 0
            TotSaldoAvereChepatr = 0

            rsSottoMastri = New Recordset
            SQL = "SELECT Cod,descrizione1,CFP, ContoRiepCF, PatrEcon, EscludoDaFiscale FROM ANAGRAFICHE WHERE CFP='P' "
            ' Sub-masters are the P-type ANAGRAFICHE codes in the string range from the master
            ' code up to the code plus '.zzzzzzzz'; for master 01 this takes 01.001 and 01.999 but
            ' not 02.001.
            SQL = SQL & " and " & Ge.Cw("COD", ">=", rsMastri.Field("COD").Value) & " AND " & Ge.Cw("COD", "<=", rsMastri.Field("COD").Value + ".zzzzzzzz") & " ORDER BY COD"

            rsSottoMastri.Open(db, SQL, False, "", Nothing, False, True, Nothing, 30)
            While Not rsSottoMastri.NoMatch
                ' ContoRiepCF = 'P' marks a sub-master with its own movements, whose balance is
                ' the value LeggeSommatorie leaves in TotSaldoDareChepatr. Any other value means
                ' the sub-master groups detail accounts, whose balances are summed below instead.
                If rsSottoMastri.Field("CONTORIEPCF").Value = "P" Then
                    LeggeSommatorie(ImpoTmp, ImpoTmp2, TotSaldiDareCF, TotSaldoDareChepatr, rsMovAp, rsMov, rsSottoMastri, FatPatr)
                End If
                Dim rsdettaglioCF As New Recordset
                If rsSottoMastri.Field("CONTORIEPCF").Value <> "P" Then
                    TotSaldoDareChepatr = 0
                    ' Detail accounts are the ANAGRAFICHE rows whose conto column holds this
                    ' sub-master's code.
                    SQL = "select Cod,Descrizione1,CFP, ContoRiepCF from anagrafiche  Where " & Ge.Cw("conto", "=", rsSottoMastri.Field("cod").Value) & " order by cod"
                    rsdettaglioCF.Open(db, SQL, False, "", Nothing, False, True, Nothing, 30)
                    ' First pass only totals the detail balances, because the sign of the total
                    ' must be known before any detail row can be placed.
                    While Not rsdettaglioCF.NoMatch
                        LeggeSommatorie(ImpoTmp, ImpoTmp2, TotSaldiDareCF, SaldoCF, rsMovAp, rsMov, rsdettaglioCF, FatPatr)
                        TotSaldoDareChepatr = TotSaldoDareChepatr + SaldoCF
                        rsdettaglioCF.MoveNext()
                    End While
                    rsdettaglioCF.Dispose()
                    If CkDettaglioCF.Value = True Then
                        ' Second pass over the same query writes one row for each non-zero detail
                        ' account. Its code is prefixed with '.' so that StDettaglio prints it as
                        ' a plain line and leaves it out of the totals.
                        rsdettaglioCF.Open(db, SQL, False, "", Nothing, False, True, Nothing, 30)
                        While Not rsdettaglioCF.NoMatch
                            LeggeSommatorie(ImpoTmp, ImpoTmp2, TotSaldiDareCF, SaldoCF, rsMovAp, rsMov, rsdettaglioCF, FatPatr)
                            If SaldoCF <> 0 Then
                                ' Detail rows follow the side of the sub-master total, not their
                                ' own sign. With a total of +500, a detail of -30 is written as a
                                ' D row of -30. With a total of -500, a detail of +30 becomes an A
                                ' row stored as -30.
                                If TotSaldoDareChepatr > 0 Then
                                    CreaRigaRsTmpBv(rsdettaglioCF.Field("CFP").Value, "." + rsdettaglioCF.Field("cod").Value, rsMastri.Field("PATRECON").Value, rsdettaglioCF.Field("descrizione1").Value, SaldoCF, 0, rsTmpBV)
                                Else
                                    CreaRigaRsTmpBv(rsdettaglioCF.Field("CFP").Value, "." + rsdettaglioCF.Field("cod").Value, rsMastri.Field("PATRECON").Value, rsdettaglioCF.Field("descrizione1").Value, 0, SaldoCF, rsTmpBV)
                                End If
                            End If
                            rsdettaglioCF.MoveNext()
                        End While
                        rsdettaglioCF.Dispose()
                    End If
                End If

                Dim TotSottoMastroD As String = ""
                ' The 'Tot. ' prefix marks the sub-master line as a subtotal when its detail lines
                ' are printed above it.
                If rsSottoMastri.Field("CONTORIEPCF").Value <> "P" And CkDettaglioCF.Value = True Then
                    TotSottoMastroD = "Tot. "
                End If
                ' A positive sub-master balance goes to the D side and into TotSaldoCF; zero or
                ' negative goes to the A side. A balance of exactly zero writes no row, because
                ' CreaRigaRsTmpBv skips zero amounts.
                If TotSaldoDareChepatr > 0 Then
                    CreaRigaRsTmpBv("P", rsSottoMastri.Field("cod").Value, rsMastri.Field("PATRECON").Value, TotSottoMastroD + rsSottoMastri.Field("descrizione1").Value, TotSaldoDareChepatr, 0, rsTmpBV)
                    TotSaldoCF = TotSaldoCF + TotSaldoDareChepatr
                Else
                    CreaRigaRsTmpBv("P", rsSottoMastri.Field("cod").Value, rsMastri.Field("PATRECON").Value, TotSottoMastroD + rsSottoMastri.Field("descrizione1").Value, 0, TotSaldoDareChepatr, rsTmpBV)
                    TotSaldoAvereChepatr = TotSaldoAvereChepatr + TotSaldoDareChepatr
                End If
                rsSottoMastri.MoveNext()
            End While
            rsSottoMastri.Dispose()

            ' Master summary row with an empty cfp. For example, sub-masters at +100, +20 and -40
            ' give D 120 and A 40, with the A amount turned positive by CreaRigaRsTmpBv. A master
            ' with no sub-masters keeps both totals at zero and gets no row.
            CreaRigaRsTmpBv("", rsMastri.Field("cod").Value, rsMastri.Field("PATRECON").Value, rsMastri.Field("descrizione").Value, TotSaldoCF, TotSaldoAvereChepatr, rsTmpBV)

            rsMastri.MoveNext()
        End While
        rsMastri.Dispose()

        rsTmpBV.Dispose()
        rsMovAp.Dispose()
        rsMov.Dispose()

        ' Printing reads only #TmpBil, so it must come after the complete build above.
        Stampa()
        Me.Cursor = Cursors.Default
        ConfermaStampa.Enabled = True
    End Sub

    ''' <summary>
    ''' Same build as ConfermaStampa_Click, except that every balance, whether detail or total, is
    ''' placed by its own sign: positive on the D side, zero or negative on the A side.
    ''' </summary>
    Private Sub ConfermaStampaNuova_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfermaStampaNuova.Click
        Dim SQL As String

        'controlla congruenza delle date con l'esercizio contabile'''''''''''
        If DaData.Value < EsercizioContabileDaData Or DaData.Value > EsercizioContabileAaData Then
            MsgBlu(DaData, "dalla data " + DaData.Value.DATE + " non compresa nell'esercizio contabile", Me, 0, 0)
            Exit Sub
        End If
        If AaData.Value < EsercizioContabileDaData Or AaData.Value > EsercizioContabileAaData Then
            MsgBlu(AaData, "alla data " + AaData.Value.DATE + " non compresa nell'esercizio contabile", Me, 0, 0)
            Exit Sub
        End If
        '''''''''''''cursore attesa'''''''''''''''''''''''''''''''''''''''''
        Me.Cursor = Cursors.WaitCursor
        ConfermaStampa.Enabled = False

        '''''''''''''Preparazione tabella Movimenti Iniziali'''''''''
        Dim rsMovAp As New Recordset
        SQL = "SELECT Movimenti.cfp,Movimenti.conto, Sum(Movimenti.ImpoDare) AS SommaDiImpoDare, Sum(Movimenti.ImpoAvere) AS SommaDiImpoAvere"
        SQL = SQL & " FROM Movimenti LEFT JOIN Articoli ON (Movimenti.Articolo = Articoli.Articolo)"
        SQL = SQL & " WHERE " & Ge.Cw("Articoli.dt", ">=", DaData.Value)
        SQL = SQL & " AND " & Ge.Cw("Articoli.dt", "<=", AaData.Value)
        SQL = SQL & FunzioniComuni.cwChiusureAutomatiche(EscludoChiusure.Value)
        SQL = SQL & " AND ( " & Ge.Cw("Articoli.CausaleArt", "=", "APE")
        SQL = SQL & " or " & Ge.Cw("Articoli.CausaleArt", "=", "APEX") & ")"
        SQL = SQL & " GROUP BY Movimenti.CFP, Movimenti.Conto, Articoli.CausaleArt"
        rsMovAp.Open(db, SQL, False, "", Nothing, False, False, Nothing, 30)


        '''''''''''Preparazione tabella Movimenti'''''''''''''''''''''''''''
        Dim rsMov As New Recordset
        SQL = "SELECT Movimenti.cfp,Movimenti.conto,Sum(Movimenti.ImpoDare) AS SommaDiImpoDare, Sum(Movimenti.ImpoAvere) AS SommaDiImpoAvere"
        SQL = SQL & " FROM Movimenti LEFT JOIN Articoli ON (Movimenti.Articolo = Articoli.Articolo)"
        SQL = SQL & " WHERE " & Ge.Cw("Articoli.dt", ">=", DaData.Value)
        SQL = SQL & " AND " & Ge.Cw("Articoli.dt", "<=", AaData.Value)
        SQL = SQL & FunzioniComuni.cwChiusureAutomatiche(EscludoChiusure.Value)
        SQL = SQL & " AND " & Ge.Cw("Articoli.CausaleArt", "<>", "APE")
        SQL = SQL & " AND " & Ge.Cw("Articoli.CausaleArt", "<>", "APEX")
        SQL = SQL & " GROUP BY Movimenti.CFP, Movimenti.Conto"
        rsMov.Open(db, SQL, False, "", Nothing, False, False, Nothing, 30)

        '''''''''''Creazione Tabella di Lavoro'''''''''''''''''''''''''''''
        Dim rsTmpBV As New Recordset
        db.Execute("Truncate Table TmpBil", True)
        FunzioniComuni.CreaTabellaLocale(db, "#TmpBil", "") 'crea tabella volatile SQLserver
        rsTmpBV.Open(db, "select * from #TmpBil where 1=1", False, "", Nothing, False, False, Nothing, 30)

        NProgD = 0
        NprogA = 0

        'selezione Mastri
        Dim ImpoTmp As Decimal
        Dim ImpoTmp2 As Decimal
        Dim TotSaldiAvereCF As Decimal
        Dim TotSaldiDareCF As Decimal
        Dim TotSaldoDareChepatr As Decimal
        Dim TotSaldoAvereChepatr As Decimal
        Dim TotSaldoCFDa As Decimal
        Dim TotSaldoCFA As Decimal
        Dim FatPatr As Boolean
        Dim rsMastri As New Recordset

        rsMastri.Open(db, "SELECT Cod, patrecon, DESCRIZIONE FROM MASTRI ORDER BY COD", False, "", Nothing, False, True, Nothing, 30)
        Dim rsSottoMastri As Recordset
        Dim SaldoCF As Decimal
        While Not rsMastri.NoMatch
            '''''''''Crea riga Mastro'''''''''''''
            TotSaldoCFDa = 0
            TotSaldoCFA = 0
            rsSottoMastri = New Recordset
            SQL = "SELECT Cod,descrizione1,CFP, ContoRiepCF, PatrEcon, EscludoDaFiscale FROM ANAGRAFICHE WHERE CFP='P' "
            SQL = SQL & " and " & Ge.Cw("COD", ">=", rsMastri.Field("COD").Value) & " AND " & Ge.Cw("COD", "<=", rsMastri.Field("COD").Value + ".zzzzzzzz") & " ORDER BY COD"

            rsSottoMastri.Open(db, SQL, False, "", Nothing, False, True, Nothing, 30)
            While Not rsSottoMastri.NoMatch
                'sottomastro non clienti o fornitori
                If rsSottoMastri.Field("CONTORIEPCF").Value = "P" Then
                    ' For a sub-master with its own movements, the value left in TotSaldiDareCF is
                    ' its balance; it is split into a D amount or an A amount, and the other
                    ' amount stays zero.
                    LeggeSommatorie(ImpoTmp, ImpoTmp2, TotSaldiAvereCF, TotSaldiDareCF, rsMovAp, rsMov, rsSottoMastri, FatPatr)
                    TotSaldoDareChepatr = 0
                    TotSaldoAvereChepatr = 0
                    If TotSaldiDareCF > 0 Then
                        TotSaldoDareChepatr = TotSaldiDareCF
                    Else
                        TotSaldoAvereChepatr = TotSaldiDareCF
                    End If
                    CreaRigaRsTmpBvNuovo("P", rsSottoMastri.Field("cod").Value, rsMastri.Field("PATRECON").Value, rsSottoMastri.Field("descrizione1").Value, TotSaldoDareChepatr, TotSaldoAvereChepatr, rsTmpBV)
                    TotSaldoCFDa = TotSaldoCFDa + TotSaldoDareChepatr
                    TotSaldoCFA = TotSaldoCFA + TotSaldoAvereChepatr
                Else
                    'sottomastro clienti o fornitori
                    Dim rsdettaglioCF As New Recordset
                    SQL = "select Cod,Descrizione1,CFP, ContoRiepCF from anagrafiche  Where " & Ge.Cw("conto", "=", rsSottoMastri.Field("cod").Value) & " order by cod"
                    ' Reset before summing the detail balances, because the P branch of an earlier
                    ' sub-master may have left a value here.
                    TotSaldiDareCF = 0
                    rsdettaglioCF.Open(db, SQL, False, "", Nothing, False, True, Nothing, 30)
                    While Not rsdettaglioCF.NoMatch
                        LeggeSommatorie(ImpoTmp, ImpoTmp2, TotSaldiAvereCF, SaldoCF, rsMovAp, rsMov, rsdettaglioCF, FatPatr)
                        TotSaldiDareCF = TotSaldiDareCF + SaldoCF
                        rsdettaglioCF.MoveNext()
                    End While
                    rsdettaglioCF.Dispose()
                    If CkDettaglioCF.Value = True Then
                        rsdettaglioCF.Open(db, SQL, False, "", Nothing, False, True, Nothing, 30)
                        While Not rsdettaglioCF.NoMatch
                            LeggeSommatorie(ImpoTmp, ImpoTmp2, TotSaldiAvereCF, SaldoCF, rsMovAp, rsMov, rsdettaglioCF, FatPatr)
                            TotSaldoDareChepatr = 0
                            TotSaldoAvereChepatr = 0
                            ' Each detail is placed by its own sign. Balances of +80 and -30 under
                            ' one sub-master become a D row of 80 and an A row stored as 30,
                            ' whatever the sub-master total is.
                            If SaldoCF > 0 Then
                                TotSaldoDareChepatr = SaldoCF
                            Else
                                TotSaldoAvereChepatr = SaldoCF
                            End If
                            CreaRigaRsTmpBvNuovo(rsdettaglioCF.Field("CFP").Value, "." + rsdettaglioCF.Field("cod").Value, rsMastri.Field("PATRECON").Value, rsdettaglioCF.Field("descrizione1").Value, TotSaldoDareChepatr, TotSaldoAvereChepatr, rsTmpBV)
                            rsdettaglioCF.MoveNext()
                        End While
                        rsdettaglioCF.Dispose()
                    End If

                    Dim TotSottoMastroD As String = ""
                    If rsSottoMastri.Field("CONTORIEPCF").Value <> "P" And CkDettaglioCF.Value = True Then
                        TotSottoMastroD = "Tot. "
                    End If
                    TotSaldoDareChepatr = 0
                    TotSaldoAvereChepatr = 0
                    ' The sub-master total follows the same split; a total of exactly zero writes
                    ' no row.
                    If TotSaldiDareCF > 0 Then
                        TotSaldoDareChepatr = TotSaldiDareCF
                    Else
                        TotSaldoAvereChepatr = TotSaldiDareCF
                    End If
                    CreaRigaRsTmpBvNuovo("P", rsSottoMastri.Field("cod").Value, rsMastri.Field("PATRECON").Value, TotSottoMastroD + rsSottoMastri.Field("descrizione1").Value, TotSaldoDareChepatr, TotSaldoAvereChepatr, rsTmpBV)
                    ' Master accumulators: TotSaldoCFDa gathers positive amounts and TotSaldoCFA
                    ' gathers negative ones, which CreaRigaRsTmpBvNuovo turns positive when it
                    ' writes the master row.
                    TotSaldoCFDa = TotSaldoCFDa + TotSaldoDareChepatr
                    TotSaldoCFA = TotSaldoCFA + TotSaldoAvereChepatr

                End If
                rsSottoMastri.MoveNext()
            End While
            rsSottoMastri.Dispose()
            ' Master summary row with an empty cfp, written after all of its sub-masters so that
            ' it follows them in Nprog order.
            CreaRigaRsTmpBvNuovo("", rsMastri.Field("cod").Value, rsMastri.Field("PATRECON").Value, rsMastri.Field("descrizione").Value, TotSaldoCFDa, TotSaldoCFA, rsTmpBV)

            rsMastri.MoveNext()
        End While
        rsMastri.Dispose()


        rsTmpBV.Dispose()
        rsMovAp.Dispose()
        rsMov.Dispose()

        Stampa()
        Me.Cursor = Cursors.Default
        ConfermaStampa.Enabled = True
    End Sub

    ''' <summary>
    ''' Writes up to two #TmpBil rows for one line: a D row when TotDare is non-zero and an A row
    ''' when TotAvere is non-zero, each taking the next Nprog. The A amount is stored negated, so
    ''' -250 is saved as 250. The description is first passed through Ge.TroncaStringa with a limit
    ''' of 40 and '...'.
    ''' </summary>
    Private Sub CreaRigaRsTmpBv(ByVal cfp As String, ByVal Conto As String, ByVal PatrEcon As String, ByVal Descrizione As String, ByVal TotDare As Decimal, ByVal TotAvere As Decimal, ByVal rsTmpBV As Recordset)
        Descrizione = Ge.TroncaStringa(Descrizione, 40, "...")
        If TotDare <> 0 Or TotAvere <> 0 Then
            If TotDare <> 0 Then
                Nprog = Nprog + 1
                rsTmpBV.AddNew()
                rsTmpBV.Field("dareavere").Value = "D"
                rsTmpBV.Field("cfp").Value = cfp
                rsTmpBV.Field("conto").Value = Conto
                rsTmpBV.Field("patrecon").Value = PatrEcon
                rsTmpBV.Field("descrizione").Value = Descrizione
                rsTmpBV.Field("Saldo").Value = TotDare
                rsTmpBV.Field("nprog").Value = Nprog
                rsTmpBV.Update()
            End If
            If TotAvere <> 0 Then
                Nprog = Nprog + 1
                rsTmpBV.AddNew()
                rsTmpBV.Field("dareavere").Value = "A"
                rsTmpBV.Field("cfp").Value = cfp
                rsTmpBV.Field("conto").Value = Conto
                rsTmpBV.Field("patrecon").Value = PatrEcon
                rsTmpBV.Field("descrizione").Value = Descrizione
                rsTmpBV.Field("Saldo").Value = TotAvere * -1
                rsTmpBV.Field("nprog").Value = Nprog
                rsTmpBV.Update()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the same rows as CreaRigaRsTmpBv. Callers here pass a positive D amount and a zero or
    ''' negative A amount, so whenever an A row is written its Saldo is a positive figure.
    ''' </summary>
    Private Sub CreaRigaRsTmpBvNuovo(ByVal cfp As String, ByVal Conto As String, ByVal PatrEcon As String, ByVal Descrizione As String, ByVal TotDare As Decimal, ByVal TotAvere As Decimal, ByVal rsTmpBV As Recordset)
        Descrizione = Ge.TroncaStringa(Descrizione, 40, "...")
        If TotDare <> 0 Then
            Nprog = Nprog + 1
            rsTmpBV.AddNew()
            rsTmpBV.Field("dareavere").Value = "D"
            rsTmpBV.Field("cfp").Value = cfp
            rsTmpBV.Field("conto").Value = Conto
            rsTmpBV.Field("patrecon").Value = PatrEcon
            rsTmpBV.Field("descrizione").Value = Descrizione
            rsTmpBV.Field("Saldo").Value = TotDare
            rsTmpBV.Field("nprog").Value = Nprog
            rsTmpBV.Update()
        End If
        If TotAvere <> 0 Then
            Nprog = Nprog + 1
            rsTmpBV.AddNew()
            rsTmpBV.Field("dareavere").Value = "A"
            rsTmpBV.Field("cfp").Value = cfp
            rsTmpBV.Field("conto").Value = Conto
            rsTmpBV.Field("patrecon").Value = PatrEcon
            rsTmpBV.Field("descrizione").Value = Descrizione
            rsTmpBV.Field("Saldo").Value = TotAvere * -1
            rsTmpBV.Field("nprog").Value = Nprog
            rsTmpBV.Update()
        End If
    End Sub

    ''' <summary>
    ''' Prints #TmpBil through an Mpu report. It writes a header with the date range and notes about
    ''' automatic entries, then the balance sheet, the income statement and the client and supplier
    ''' sections, each chosen by the option buttons.
    ''' </summary>
    Private Sub Stampa()
        Dim MsgIntest As String
        Dim St As New Mpu
        St.Apri(DbDitta, "StBilSezContrap", "base", False, NPrimaPag.Value, "Bilancio a sezioni contrapposte", 1, False, False, False, False)
        St.NuovaRiga()
        'intestazione principale''''''''''
        MsgIntest = "dal " + DaData.Value.DATE + " al " + AaData.Value.DATE
        ' These checks use the fiscal-year bounds rather than DaData and AaData, so the notes
        ' refer to entries anywhere in the year.
        If VerifSeCiSonoRegistrazioniAutomaticheChiusura("AperProvv", EsercizioContabileDaData, EsercizioContabileAaData, db) = True Then
            MsgIntest = MsgIntest & vbCrLf & "(ci sono aperture automatiche provvisorie)"
        End If
        If VerifSeCiSonoRegistrazioniAutomaticheChiusura("SiaChiusEconChepatr", EsercizioContabileDaData, EsercizioContabileAaData, db) = True Then
            If EscludoChiusure.Value = False Then
                MsgIntest = MsgIntest & vbCrLf & "(ci sono scritture di chiusura esercizio contabile)"
            Else ''se esclude chiusure
                ' In inventory-book mode, the note about excluded closing entries is left out of
                ' the header.
                If OptLibroInventari.Checked = False Then
                    MsgIntest = MsgIntest & vbCrLf & "(Con esclusione delle scritture di chiusura esercizio contabile)"
                End If
            End If
        End If
        '''''''''''feb2013
        St.StCampo("CRITERI", MsgIntest, "", False)
        ' The inventory book gets its own title and a year/page label taken from AaData's year,
        ' and PaginePrimaDopo adds NPaginePrima repetitions before the content.
        If OptLibroInventari.Checked = False Then
            IntestaFoglio2(db, St, "Bilancio a sezioni contrapposte", MsgIntest, "", "", "Pag.", False, False)
        Else
            IntestaFoglio2(db, St, "LIBRO INVENTARI                ", MsgIntest, "", "", "Anno/Pagina  " & Year(CDate(AaData.Value)).ToString & " / ", False, True)
            PaginePrimaDopo(NPaginePrima.Value, St)
        End If
        ' OptLibroInventari_CheckedChanged also checks OptTutto, so the inventory book normally
        ' includes both the balance sheet and the income statement.
        If OptTutto.Checked = True Or OptPatrimoniale.Checked = True Then
            St.NuovaRiga()
            St.StCampo("ScrittaPatrEcon", "STATO PATRIMONIALE", "", False)
            St.NuovaRiga()
            St.StCampo("DESCRIZIONEgrassettoD", "        ATTIVO", "", False)
            St.StCampo("DESCRIZIONEgrassettoA", "        PASSIVO", "", False)
            St.FineRiga()
            Dim SQLd As String
            Dim SQLa As String
            Dim TotDD As Decimal
            Dim TotDA As Decimal
            ' Debit (D) and credit (A) rows of patrimonial accounts, each ordered by Nprog so
            ' lines come out in the order the build wrote them.
            SQLd = "select * from #TmpBil WHERE DAREAVERE='D'AND PATRECON='P' order by Nprog"
            SQLa = "select * from #TmpBil WHERE DAREAVERE='A' AND PATRECON='P' order by Nprog"


            StDettaglio("P", SQLd, SQLa, TotDD, TotDA, St)

            St.NuovaRiga()
            St.StCampo("DESCRIZIONEgrassettoD", "totale attivo", "", False)
            St.StCampo("SALDOgrassettoD", TotDD, "", False)
            St.StCampo("DESCRIZIONEgrassettoA", "totale passivo", "", False)
            St.StCampo("SALDOgrassettoA", TotDA, "", False)

            St.FineRiga()
            'eccedenza
            Dim Diff As Decimal
            ' Surplus line: totals of 1000 assets and 1200 liabilities give Diff -200, printed as
            ' ECCEDENZA PASSIVA 200 on the right; equal totals print an empty line.
            Diff = TotDD - TotDA
            St.NuovaRiga()
            If Not Diff = 0 Then
                If Diff > 0 Then
                    St.StCampo("DESCRIZIONEgrassettoD", "ECCEDENZA ATTIVA", "", False)
                    St.StCampo("SALDOgrassettoD", Diff, "", False)
                Else
                    St.StCampo("DESCRIZIONEgrassettoA", "ECCEDENZA PASSIVA", "", False)
                    St.StCampo("SALDOgrassettoA", Diff * -1, "", False)
                End If
            End If
            St.FineRiga()
            St.NuovaRiga()
            St.StCampo("DESCRIZIONED", "Conti d'ordine", "", False)
            St.StCampo("DESCRIZIONEA", "Conti d'ordine", "", False)
            St.FineRiga()

            ' Memorandum (O) rows; passing 'O' hides the bold master lines, and the totals
            ' returned here are not printed.
            SQLd = "select * from #TmpBil WHERE DAREAVERE='D'AND PATRECON='O' order by Nprog"
            SQLa = "select * from #TmpBil WHERE DAREAVERE='A' AND PATRECON='O' order by Nprog"

            StDettaglio("O", SQLd, SQLa, TotDD, TotDA, St)
            St.NuovaRiga()
            St.StCampo("DESCRIZIONED", "Conti transitori", "", False)
            St.StCampo("DESCRIZIONEA", "Conti transitori", "", False)
            St.FineRiga()
            SQLd = "select * from #TmpBil WHERE DAREAVERE='D'AND PATRECON='X' order by Nprog"
            SQLa = "select * from #TmpBil WHERE DAREAVERE='A' AND PATRECON='X' order by Nprog"

            ' Transitory (X) rows are also passed with 'O', so their bold master lines are hidden
            ' in the same way.
            StDettaglio("O", SQLd, SQLa, TotDD, TotDA, St)

            St.FineRiga()
        End If
        If OptTutto.Checked = True Or OptSoloEconomico.Checked = True Then
            St.NuovaRiga()
            St.StCampo("ScrittaPatrEcon", "CONTO ECONOMICO", "", False)
            St.NuovaRiga()
            St.StCampo("DESCRIZIONEgrassettoD", "        COSTI", "", False)
            St.StCampo("DESCRIZIONEgrassettoA", "        RICAVI", "", False)
            St.FineRiga()

            Dim SQLd As String
            Dim SQLa As String
            Dim TotDD As Decimal
            Dim TotDA As Decimal
            SQLd = "select * from #TmpBil WHERE DAREAVERE='D'AND PATRECON='E' order by Nprog"
            SQLa = "select * from #TmpBil WHERE DAREAVERE='A' AND PATRECON='E' order by Nprog"

            ' Passing 'P' prints the bold master lines and totals them; any value other than 'O'
            ' or 'X' behaves the same way.
            StDettaglio("P", SQLd, SQLa, TotDD, TotDA, St)

            St.NuovaRiga()
            St.StCampo("DESCRIZIONEgrassettoD", "totale costi", "", False)
            St.StCampo("SALDOgrassettoD", TotDD, "", False)
            St.StCampo("DESCRIZIONEgrassettoA", "totale ricavi", "", False)
            St.StCampo("SALDOgrassettoA", TotDA, "", False)
            St.FineRiga()
            'eccedenza
            Dim Diff As Decimal
            ' Costs above revenue give a positive Diff, printed as PERDITA. For example, costs of
            ' 800 and revenue of 950 give Diff -150, printed as UTILE 150.
            Diff = TotDD - TotDA
            St.NuovaRiga()
            If Not Diff = 0 Then
                If Diff > 0 Then
                    St.StCampo("DESCRIZIONEgrassettoD", "PERDITA", "", False)
                    St.StCampo("SALDOgrassettoD", Diff, "", False)
                Else
                    St.StCampo("DESCRIZIONEgrassettoA", "UTILE", "", False)
                    St.StCampo("SALDOgrassettoA", Diff * -1, "", False)
                End If
            End If
            St.FineRiga()

            St.FineRiga()

        End If
        If OptLibroInventari.Checked = True Then
            St.NuovaRiga()
            St.StCampo("ScrittaPatrEcon", "SALDI CLIENTI", "", False)
            St.NuovaRiga()
            St.StCampo("DESCRIZIONEgrassettoD", "        ATTIVO", "", False)
            St.StCampo("DESCRIZIONEgrassettoA", "        PASSIVO", "", False)
            St.FineRiga()
            Dim SQLd As String
            Dim SQLa As String
            Dim TotDD As Decimal
            Dim TotDA As Decimal
            ' Only detail rows can carry CFP 'C' or 'F', because sub-master rows are written with
            ' 'P' and master rows with an empty string. Detail rows exist only when CkDettaglioCF
            ' was checked during the build, and selecting OptLibroInventari checks it.
            SQLd = "select * from #TmpBil WHERE DAREAVERE='D'AND PATRECON='P' AND CFP='C' order by Nprog"
            SQLa = "select * from #TmpBil WHERE DAREAVERE='A' AND PATRECON='P' AND CFP='C' order by Nprog"

            ' StDettaglioCliFor sums every row, whereas StDettaglio totals only codes without a
            ' dot.
            StDettaglioCliFor("P", SQLd, SQLa, TotDD, TotDA, St)

            St.NuovaRiga()
            St.StCampo("DESCRIZIONEgrassettoD", "totale", "", False)
            St.StCampo("SALDOgrassettoD", TotDD, "", False)
            St.StCampo("DESCRIZIONEgrassettoA", "totale", "", False)
            St.StCampo("SALDOgrassettoA", TotDA, "", False)
            St.FineRiga()
            St.FineRiga()
            St.NuovaRiga()
            St.StCampo("ScrittaPatrEcon", "SALDI FORNITORI", "", False)

            St.NuovaRiga()
            St.StCampo("DESCRIZIONEgrassettoD", "        ATTIVO", "", False)
            St.StCampo("DESCRIZIONEgrassettoA", "        PASSIVO", "", False)
            St.FineRiga()
            SQLd = "select * from #TmpBil WHERE DAREAVERE='D'AND PATRECON='P' AND CFP='F' order by Nprog"
            SQLa = "select * from #TmpBil WHERE DAREAVERE='A' AND PATRECON='P' AND CFP='F' order by Nprog"

            StDettaglioCliFor("P", SQLd, SQLa, TotDD, TotDA, St)


            St.NuovaRiga()
            St.StCampo("DESCRIZIONEgrassettoD", "totale", "", False)
            St.StCampo("SALDOgrassettoD", TotDD, "", False)
            St.StCampo("DESCRIZIONEgrassettoA", "totale", "", False)
            St.StCampo("SALDOgrassettoA", TotDA, "", False)
            St.FineRiga()
            St.FineRiga()
            ' NPagineDopo repetitions follow the supplier section to close the inventory book.
            PaginePrimaDopo(NPagineDopo.Value, St)
        End If
        St.FineRiga()
        St.FineStampa(False, "", "", "", False)
    End Sub

    ''' <summary>
    ''' Prints debit and credit rows side by side: each line takes the next D row on the left and
    ''' the next A row on the right until both sides run out. For example, 3 D rows and 1 A row give
    ''' 3 lines, the last two with an empty right side. The totals come back through TotDare and
    ''' TotAvere, which are reset here first.
    ''' </summary>
    Private Sub StDettaglio(ByVal PatrEcon As String, ByVal SQLDare As String, ByVal SQLAvere As String, ByRef TotDare As Decimal, ByRef TotAvere As Decimal, ByVal St As Mpu)


        Dim rsDare As New Recordset
        rsDare.Open(db, SQLDare, False, "", Nothing, False, False, Nothing, 30)
        TotDare = 0
        TotAvere = 0

        Dim rsAvere As New Recordset
        rsAvere.Open(db, SQLAvere, False, "", Nothing, False, False, Nothing, 30)

        While Not (rsDare.NoMatch And rsAvere.NoMatch)
            St.NuovaRiga()
            If Not rsDare.NoMatch Then
                St.StCampo("CONTOD", rsDare.Field("CONTO").Value, "", False)
                ' InStr returns the position of the dot, which is non-zero when CONTO contains
                ' one. Such rows, including the '.'-prefixed detail rows, print in plain style and
                ' stay out of the total. Codes without a dot print in bold and are the only ones
                ' summed.
                If InStr(rsDare.Field("CONTO").Value, ".") Then
                    St.StCampo("DESCRIZIONED", rsDare.Field("DESCRIZIONE").Value, "", False)
                    St.StCampo("SALDOD", rsDare.Field("SALDO").Value, "", False)
                Else
                    ' For 'O' and 'X', the bold line is not printed, but its balance still enters
                    ' the total.
                    If PatrEcon <> "O" And PatrEcon <> "X" Then
                        St.StCampo("DESCRIZIONEgrassettoD", rsDare.Field("DESCRIZIONE").Value, "", False)
                        St.StCampo("SALDOgrassettoD", rsDare.Field("SALDO").Value, "", False)
                    End If
                    TotDare = TotDare + rsDare.Field("SALDO").Value
                End If

            End If
            If Not rsAvere.NoMatch Then
                St.StCampo("CONTOA", rsAvere.Field("CONTO").Value, "", False)
                If InStr(rsAvere.Field("CONTO").Value, ".") Then
                    St.StCampo("DESCRIZIONEA", rsAvere.Field("DESCRIZIONE").Value, "", False)
                    St.StCampo("SALDOA", rsAvere.Field("SALDO").Value, "", False)
                Else
                    If PatrEcon <> "O" And PatrEcon <> "X" Then
                        St.StCampo("DESCRIZIONEgrassettoA", rsAvere.Field("DESCRIZIONE").Value, "", False)
                        St.StCampo("SALDOgrassettoA", rsAvere.Field("SALDO").Value, "", False)
                    End If
                    TotAvere = TotAvere + rsAvere.Field("SALDO").Value
                End If
            End If
            St.FineRiga()
            ' Each side advances only while it still has rows, so the shorter side simply stays
            ' exhausted while the longer one keeps printing.
            If Not rsDare.NoMatch Then
                rsDare.MoveNext()
            End If
            If Not rsAvere.NoMatch Then
                rsAvere.MoveNext()
            End If
        End While
        rsDare.Dispose()
        rsAvere.Dispose()
    End Sub

    ''' <summary>
    ''' Uses the same side-by-side pairing as StDettaglio, but every row prints in plain style and
    ''' every balance is added to the totals, since the client and supplier sections hold only
    ''' detail rows.
    ''' </summary>
    Private Sub StDettaglioCliFor(ByVal PatrEcon As String, ByVal SQLDare As String, ByVal SQLAvere As String, ByRef TotDare As Decimal, ByRef TotAvere As Decimal, ByVal St As Mpu)


        Dim rsDare As New Recordset
        rsDare.Open(db, SQLDare, False, "", Nothing, False, False, Nothing, 30)
        TotDare = 0
        TotAvere = 0

        Dim rsAvere As New Recordset
        rsAvere.Open(db, SQLAvere, False, "", Nothing, False, False, Nothing, 30)

        While Not (rsDare.NoMatch And rsAvere.NoMatch)
            St.NuovaRiga()
            If Not rsDare.NoMatch Then
                St.StCampo("CONTOD", rsDare.Field("CONTO").Value, "", False)
                St.StCampo("DESCRIZIONED", rsDare.Field("DESCRIZIONE").Value, "", False)
                St.StCampo("SALDOD", rsDare.Field("SALDO").Value, "", False)
                TotDare = TotDare + rsDare.Field("SALDO").Value
            End If
            If Not rsAvere.NoMatch Then
                St.StCampo("CONTOA", rsAvere.Field("CONTO").Value, "", False)
                St.StCampo("DESCRIZIONEA", rsAvere.Field("DESCRIZIONE").Value, "", False)
                St.StCampo("SALDOA", rsAvere.Field("SALDO").Value, "", False)
                TotAvere = TotAvere + rsAvere.Field("SALDO").Value
            End If
            St.FineRiga()
            If Not rsDare.NoMatch Then
                rsDare.MoveNext()
            End If
            If Not rsAvere.NoMatch Then
                rsAvere.MoveNext()
            End If
        End While
        rsDare.Dispose()
        rsAvere.Dispose()
    End Sub

    Private Sub StFattureSuPatrimoniali(ByVal St As Mpu)
        St.NuovaRiga()
        St.FineRiga()
        St.NuovaRiga()
        St.StCampo("DESCRIZIONEgrassettoD", "FATTURE SU PATRIMONIALI", "", False)
        St.FineRiga()
        St.NuovaRiga()
        St.StCampo("CONTOD", "CONTO", "", False)
        St.StCampo("DESCRIZIONED", "DESCRIZIONE CONTO", "", False)
        St.StCampo("SALDOD", 12345, "", False)
        St.FineRiga()
        St.NuovaRiga()
        St.StCampo("CONTOA", "CONTOX", "", False)
        St.StCampo("DESCRIZIONEA", "DESCRIZIONE CONTOX", "", False)
        St.StCampo("SALDOA", 54321, "", False)
        St.FineRiga()
    End Sub

    Private Sub AaData_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object)
    End Sub

    ''' <summary>
    ''' Plain balance mode turns detail off and selects all sections. With CkDettaglioCF off no
    ''' detail rows are built, so the client and supplier sections would stay empty.
    ''' </summary>
    Private Sub OptBilancio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptBilancio.CheckedChanged
        If OptBilancio.Checked = True Then
            PanelBilancio.Enabled = True
            PanelLibroInventari.Enabled = False
            CkDettaglioCF.Value = False
            OptTutto.Checked = True
        End If
    End Sub

    Private Sub DaData_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles DaData.zLeave

    End Sub

    Private Sub DettaglioCF_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles CkDettaglioCF.zLeave

    End Sub

    ''' <summary>
    ''' Inventory-book mode turns detail on, because its client and supplier sections are built only
    ''' from detail rows.
    ''' </summary>
    Private Sub OptLibroInventari_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptLibroInventari.CheckedChanged
        If OptLibroInventari.Checked = True Then
            PanelBilancio.Enabled = False
            PanelLibroInventari.Enabled = True
            CkDettaglioCF.Value = True
            OptTutto.Checked = True
        End If
    End Sub

    Private Sub StBilSezContrap_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ConfermaStampa.Focus()

    End Sub
    ''' <summary>
    ''' Emits NPagine repetitions of an empty row-start/row-end sequence through St; a count of zero
    ''' or less emits nothing, because the For loop does not run.
    ''' </summary>
    Private Sub PaginePrimaDopo(ByVal NPagine As Integer, ByVal St As Mpu)
        For i As Integer = 1 To NPagine
            St.NuovaRiga()
            St.FineRiga()
            St.FineRiga()
            St.NuovaRiga()
        Next i
    End Sub
End Class
