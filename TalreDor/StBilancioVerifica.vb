' Produces the trial balance for a chosen fiscal year, either as a printed report or as rows in a
' temporary table shown in a grid. On load the form opens its db connection and preselects the
' default fiscal year. Picking a year copies that year's start and end dates into fields that both
' report routines use to validate the date range. Each run totals movements twice, once for the
' APE and APEX causal codes and once for every other code. It then walks mastri, their accounts
' and, where ContoRiepCF is not "P", the sub-accounts, rolling each level into mastro and grand
' totals. StampaBilancioDiVerifica drives one print layout, and LeggeDatiBilVerifica drives a
' second layout or the grid depending on SuGriglia, which its click handler sets just before the
' call.
Imports MdbSQL
Imports Mpu = MpuRe2.Mpu
Imports SelriTix
Imports Extensions
Imports Utility
Imports GeneralCls
Imports MdbSQL.Varie
Public Class StBilancioVerifica
    Private EN As New Mengine
    ''' <summary>
    ''' One connection for the form's lifetime: opened in Load, closed in FormClosing, passed to
    ''' every query below and, in grid mode, to the grid itself.
    ''' </summary>
    Private db As New Mdb
    Private Ge As New GeneralCls.GeneralCls

    Private Shared mylogger As Logger = LOGGERINIT.myLogger

    ''' <summary>
    ''' Start and end of the selected fiscal year, filled only by EsercizioContabileX_Trovato. Both
    ''' report routines reject a DaData or AaData outside this span. Until Trovato runs, both bounds
    ''' hold Date's default value, so any later date fails the checks.
    ''' </summary>
    Private EsercizioContabileDaData As Date
    Private EsercizioContabileAaData As Date

    ''' <summary>
    ''' Chooses the output of LeggeDatiBilVerifica: True fills #TmpGrBilVer and opens the grid,
    ''' False prints the OldStBilVe layout. Every handler that calls LeggeDatiBilVerifica assigns it
    ''' first, so no value is carried over from an earlier run.
    ''' </summary>
    Private SuGriglia As Boolean

    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().

    End Sub

    ''' <summary>
    ''' The connection is opened first because the lookup of the default year on the last line runs
    ''' through it. The year preselected is the EserciziContabili row whose predef column is True.
    ''' </summary>
    Private Sub StBilancioVerifica_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        McHelp1.zCaption = "clicca qui per istruzioni su " & Me.Text
        db.Open(EN, DbDitta.StrConn, Start, Me)
        Ge.SettaDbSuTuttiGliRt(Me, db)
        EsercizioContabileX.Value = db.RicTabN("EserciziContabili", "cod", "predef", True)
    End Sub

    ''' <summary>
    ''' Closes the connection opened in Load.
    ''' </summary>
    Private Sub StBilancioVerifica_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        db.mClose()
    End Sub

    ''' <summary>
    ''' Moves focus to the print confirmation button, so the keyboard starts on the
    ''' LeggeDatiBilVerifica print.
    ''' </summary>
    Private Sub StBilancioVerifica_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ConfermaStampa.Focus()
    End Sub

    ''' <summary>
    ''' Runs once a fiscal year code is resolved. It reads the year's dal and al dates by cod, keeps
    ''' them as validation bounds and resets DaData and AaData to the whole year, overwriting any
    ''' range typed earlier. Both labels are then refreshed for that same span, with EscludoChiusure
    ''' also passed to the closing label.
    ''' </summary>
    Private Sub EsercizioContabileX_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles EsercizioContabileX.Trovato
        EsercizioContabileDaData = db.RicTabN("esercizicontabili", "dal", "cod", EsercizioContabileX.Value)
        EsercizioContabileAaData = db.RicTabN("esercizicontabili", "al", "cod", EsercizioContabileX.Value)
        DaData.Value = EsercizioContabileDaData
        AaData.Value = EsercizioContabileAaData
        SettaLabelApert(LabelApert, EsercizioContabileDaData, EsercizioContabileAaData, db)
        SettaLabelChius(LabelChius, EscludoChiusure, EsercizioContabileDaData, EsercizioContabileAaData, db)
    End Sub

    ''' <summary>
    ''' The button is disabled while StampaBilancioDiVerifica runs on the UI thread and is
    ''' re-enabled afterwards, also when validation leaves early through Exit Sub.
    ''' </summary>
    Private Sub pStampa_Click(sender As Object, e As EventArgs) Handles pStampa.Click
        SuGriglia = False
        pStampa.Enabled = False
        StampaBilancioDiVerifica()
        pStampa.Enabled = True
    End Sub

    ''' <summary>
    ''' Same routine as ConfermaStampa but with SuGriglia True, so the results go to #TmpGrBilVer
    ''' and the grid instead of the printer.
    ''' </summary>
    Private Sub pVisualizzaSuGriglia_Click(sender As Object, e As EventArgs) Handles pVisualizzaSuGriglia.Click
        SuGriglia = True
        LeggeDatiBilVerifica()
    End Sub

    ''' <summary>
    ''' Prints the StBilVe layout. After validation it opens two grouped movement sets once and
    ''' reuses them for every account through LeggeSommatorie. It writes a row per mastro, a row per
    ''' account and, when DettaglioCF is ticked, a row per sub-account, followed by mastro totals
    ''' and a grand total. It does not read EscludoSaldo0 or SoloMastri, and EscludoNonMovimentati
    ''' only hides sub-account rows here.
    ''' </summary>
    Private Sub StampaBilancioDiVerifica()

        Dim sw As Stopwatch
        sw = Stopwatch.StartNew()

        ' Each date is checked on its own against the year bounds. For example, a DaData one day
        ' past the year's end fails here, and the run stops before the layout is opened or the
        ' cursor changed.
        If DaData.Value < EsercizioContabileDaData Or DaData.Value > EsercizioContabileAaData Then
            MsgBlu(DaData, "dalla data " & DaData.Value.DATE & " non compresa nell'esercizio contabile", Me)
            Exit Sub
        End If
        If AaData.Value < EsercizioContabileDaData Or AaData.Value > EsercizioContabileAaData Then
            MsgBlu(AaData, "alla data " & AaData.Value.DATE & " non compresa nell'esercizio contabile", Me)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        Dim Miro As Mpu = New Mpu
        Miro.Apri(DbDitta, "StBilVe", "base", False, 1, Me.Text, 1)
        Miro.NuovaRiga()

        Dim Opz As String
        ' Criteria text for the heading: the chosen range plus notes about automatic entries. Both
        ' checks receive the fiscal year bounds, not DaData and AaData. The closing-entries note
        ' changes wording with EscludoChiusure, which also drives the SQL filter below.
        Opz = "dal " & DaData.Value.DATE & " al " & AaData.Value.DATE
        If VerifSeCiSonoRegistrazioniAutomaticheChiusura("AperProvv", EsercizioContabileDaData, EsercizioContabileAaData, db) Then
            Opz = Opz & vbCrLf & "(ci sono aperture automatiche provvisorie)"
        End If
        If VerifSeCiSonoRegistrazioniAutomaticheChiusura("SiaChiusEconChepatr", EsercizioContabileDaData, EsercizioContabileAaData, db) Then
            If EscludoChiusure.Value = False Then
                Opz = Opz & vbCrLf & "(ci sono scritture di chiusura esercizio contabile)"
            Else
                Opz = Opz & vbCrLf & "(Con esclusione delle scritture di chiusura esercizio contabile)"
            End If
        End If
        Miro.StCampo("CRITERI", Opz)

        ' The heading receives the form title, the criteria and the year's description looked up
        ' by its code.
        IntestaFoglio2(db, Miro, Me.Text, Opz, "", db.RicTabN("esercizicontabili", "descrizione", "cod", EsercizioContabileX.Value), "Pag.")

        Dim Sql As String


        ' Dare and Avere totals for movements in the range whose causal is APE or APEX.
        ' Articoli.CausaleArt is also in the GROUP BY but not in the SELECT list. So an account
        ' with both APE and APEX movements yields two rows with the same cfp and conto, for
        ' example one with 500 dare and one with 200 dare.
        Dim RsAper As New Recordset
        Sql = "SELECT " & _
                "Movimenti.cfp," & _
                "Movimenti.conto, " & _
                "Sum(Movimenti.ImpoDare) AS SommaDiImpoDare, " & _
                "Sum(Movimenti.ImpoAvere) AS SommaDiImpoAvere"
        ' The date and causal conditions below are all on Articoli columns, reached through this
        ' join on Articolo.
        Sql &= " FROM Movimenti LEFT JOIN Articoli ON (Movimenti.Articolo = Articoli.Articolo)"

        Sql &= " WHERE " & Ge.Cw("Articoli.dt", ">=", DaData.Value)
        Sql &= " AND " & Ge.Cw("Articoli.dt", "<=", AaData.Value)
        ' This fragment is appended with no AND in front of it, so whatever it returns for
        ' EscludoChiusure has to carry its own connector or be empty for the SQL to stay valid.
        Sql &= FunzioniComuni.cwChiusureAutomatiche(EscludoChiusure.Value)
        Sql &= " AND " & "( " & Ge.Cw("Articoli.CausaleArt", "=", "APE")
        Sql &= " or " & Ge.Cw("Articoli.CausaleArt", "=", "APEX") & ")"
        Sql &= " GROUP BY Movimenti.CFP, Movimenti.Conto, Articoli.CausaleArt"
        Sql &= " ORDER BY Movimenti.CFP, Movimenti.Conto"

        RsAper.Open(db, Sql, False, "", Nothing, False, False, Nothing, 30)
        '***********************
        Dim RsNormale As New Recordset
        ' Same totals for every other causal, grouped only by cfp and conto, so each account has
        ' at most one row here. Both sets stay open for the whole run and are read by every
        ' LeggeSommatorie call.
        Sql = "SELECT " & _
           "Movimenti.cfp," & _
           "Movimenti.conto," & _
           "Sum(Movimenti.ImpoDare) AS SommaDiImpoDare, " & _
           "Sum(Movimenti.ImpoAvere) AS SommaDiImpoAvere"
        Sql &= " FROM Movimenti LEFT JOIN Articoli ON (Movimenti.Articolo = Articoli.Articolo)"

        Sql &= " WHERE " & Ge.Cw("Articoli.dt", ">=", DaData.Value)
        Sql &= " AND " & Ge.Cw("Articoli.dt", "<=", AaData.Value)
        Sql &= FunzioniComuni.cwChiusureAutomatiche(EscludoChiusure.Value)

        Sql &= " AND " & Ge.Cw("Articoli.CausaleArt", "<>", "APE")
        Sql &= " AND " & Ge.Cw("Articoli.CausaleArt", "<>", "APEX")
        Sql &= " GROUP BY Movimenti.CFP, Movimenti.Conto"
        Sql &= " ORDER BY Movimenti.CFP, Movimenti.Conto"
        RsNormale.Open(db, Sql, False, "", Nothing, False, False, Nothing, 30)

        '*************************
        'Totali generali
        Dim TotSaldoIniz As Decimal
        Dim TotDare As Decimal
        Dim TotAvere As Decimal
        Dim TotSaldo As Decimal
        '*************************

        Dim ContoMovimentato As Boolean

        Dim RsMastri As New Recordset
        ' Mastri are read in code order, and each one produces a block of rows.
        RsMastri.Open(db, "SELECT * FROM MASTRI  WHERE 1=1 ORDER BY COD", False, "", Nothing, False, True, Nothing, 30)
        While RsMastri.NoMatch = False
            ' Declared with an initializer inside the loop, so VB resets them for each mastro. The
            ' four plain variables below are reset explicitly for each account instead.
            Dim TotSaldoInizMastro As Decimal = 0
            Dim TotDareMastro As Decimal = 0
            Dim TotAvereMastro As Decimal = 0
            Dim TotSaldoMastro As Decimal = 0

            Dim SaldoIniz As Decimal
            Dim Dare As Decimal
            Dim Avere As Decimal
            Dim Saldo As Decimal
            ' Opens the mastro's row with its code, its description and the description of its
            ' PatrEcon code looked up in patrecon.
            Miro.NuovaRiga()
            Miro.StCampo("conto", RsMastri("cod").Value)
            Miro.StCampo("descrizione", RsMastri("DESCRIZIONE").Value)
            Miro.StCampo("tipo", db.RicTabN("patrecon", "descrizione", "COD", RsMastri("PatrEcon").Value))

            Dim RsContoRiep As New Recordset
            ' Accounts of a mastro are the CFP 'P' rows whose code sorts between the mastro code
            ' and that code followed by ".zzzzzzzz". For mastro "05", codes such as "05.01" and
            ' "05.99" fall inside, while "06.01" falls outside.
            Sql = "SELECT * FROM ANAGRAFICHE WHERE CFP='P' "
            Sql &= " and " & Ge.Cw("COD", ">=", RsMastri("COD").Value)
            Sql &= " AND " & Ge.Cw("COD", "<=", RsMastri("COD").Value + ".zzzzzzzz")
            Sql &= " ORDER BY COD"
            RsContoRiep.Open(db, Sql, False, "", Nothing, False, True, Nothing, 30)
            While RsContoRiep.NoMatch = False
                ' Cleared for each account so that one account's sums never leak into the next.
                SaldoIniz = 0
                Dare = 0
                Avere = 0
                Saldo = 0

                Miro.NuovaRiga()
                ' An account flagged "P" in CONTORIEPCF takes its amounts directly from the
                ' movement sets. Any other value means its figures are the sum of the ANAGRAFICHE
                ' rows whose conto field points to it.
                If RsContoRiep("CONTORIEPCF").Value = "P" Then

                    LeggeSommatorie(SaldoIniz, Dare, Avere, Saldo, RsAper, RsNormale, RsContoRiep, ContoMovimentato)

                Else
                    Dim RsSottoconto As New Recordset
                    ' Sub-accounts are every ANAGRAFICHE row whose conto equals this account's
                    ' code, with no filter on CFP.
                    Sql = "select Cod,Descrizione1,CFP, ContoRiepCF from anagrafiche Where " & _
                        Ge.Cw("conto", "=", RsContoRiep("cod").Value) & " order by cod"
                    RsSottoconto.Open(db, Sql, False, "", Nothing, False, True, Nothing, 30)
                    While RsSottoconto.NoMatch = False
                        Dim SaldoInizCliFor As Decimal
                        Dim DareCliFor As Decimal
                        Dim AvereCliFor As Decimal
                        Dim SaldoCliFor As Decimal

                        LeggeSommatorie(SaldoInizCliFor, DareCliFor, AvereCliFor, SaldoCliFor, RsAper, RsNormale, RsSottoconto, ContoMovimentato)

                        If DettaglioCF.Value = True Then

                            ' With EscludoNonMovimentati ticked, a sub-account whose initial
                            ' balance, dare and avere are all zero is not printed; its saldo is
                            ' not tested. Printed or not, its amounts still flow into the parent
                            ' account below.
                            If Not (EscludoNonMovimentati.Value = True And SaldoInizCliFor = 0 And DareCliFor = 0 And AvereCliFor = 0) Then
                                Miro.NuovaRiga()
                                Miro.StCampo("conto", RsSottoconto("cod").Value)
                                Miro.StCampo("descrizione", RsSottoconto("descrizione1").Value)
                                Miro.StCampo("SaldoIniz", SaldoInizCliFor)
                                Miro.StCampo("Dare", DareCliFor)
                                Miro.StCampo("Avere", AvereCliFor)
                                Miro.StCampo("Saldo", SaldoCliFor)
                                Miro.FineRiga()
                            End If
                        End If

                        ' Rolls each sub-account into its parent. For example, sub-accounts with
                        ' Dare 100 and 250 give the parent Dare 350.
                        SaldoIniz += SaldoInizCliFor
                        Dare += DareCliFor
                        Avere += AvereCliFor
                        Saldo += SaldoCliFor

                        RsSottoconto.MoveNext()
                    End While
                    RsSottoconto.Dispose()
                End If

                ' Fills the account's values on the row opened by the NuovaRiga before the branch.
                ' Any sub-account rows were written between that call and this one.
                Miro.StCampo("conto", RsContoRiep("cod").Value)
                Miro.StCampo("descrizione", RsContoRiep("descrizione1").Value)
                Miro.StCampo("SaldoIniz", SaldoIniz)
                Miro.StCampo("Dare", Dare)
                Miro.StCampo("Avere", Avere)
                Miro.StCampo("Saldo", Saldo)
                Miro.FineRiga()
                ' Every account counts toward the mastro total, whether or not any of its
                ' sub-accounts were printed.
                TotSaldoInizMastro += SaldoIniz
                TotDareMastro += Dare
                TotAvereMastro += Avere
                TotSaldoMastro += Saldo
                RsContoRiep.MoveNext()
            End While
            RsContoRiep.Dispose()
            ' Mastro totals are written after all of its accounts and then added to the grand
            ' totals.
            Miro.StCampo("SaldoIniz", TotSaldoInizMastro)
            Miro.StCampo("Dare", TotDareMastro)
            Miro.StCampo("Avere", TotAvereMastro)
            Miro.StCampo("Saldo", TotSaldoMastro)
            Miro.FineRiga()
            TotSaldoIniz += TotSaldoInizMastro
            TotDare += TotDareMastro
            TotAvere += TotAvereMastro
            TotSaldo += TotSaldoMastro
            RsMastri.MoveNext()
        End While

        ' The two movement sets are disposed only here, because every mastro and account reused
        ' them.
        RsMastri.Dispose()
        RsAper.Dispose()
        RsNormale.Dispose()

        ' Grand total row; FineStampa follows after the cursor is restored.
        Miro.StCampo("SaldoIniz", TotSaldoIniz)
        Miro.StCampo("Dare", TotDare)
        Miro.StCampo("Avere", TotAvere)
        Miro.StCampo("Saldo", TotSaldo)
        Miro.FineRiga()
        Me.Cursor = Cursors.Default
        Miro.FineStampa(False)

        ' With VB's / operator the division is in floating point, so no truncation occurs: 2350 ms
        ' gives 2.35, shown as "sec." followed by the value in the current culture's format.
        Dim nn As Decimal = CDec(sw.ElapsedMilliseconds / 1000)
        Start.LabelTempo.Text = "sec." & nn.ToString
        Start.LabelTempo.Visible = True

    End Sub

    ''' <summary>
    ''' Builds the trial balance for the OldStBilVe print or for the grid, applying three filters:
    ''' EscludoNonMovimentati, EscludoSaldo0 and SoloMastri. Filters decide only which rows are
    ''' written; every account and sub-account still counts toward its mastro and the grand totals.
    ''' Accounts not flagged "P" get a summary row built from their sub-accounts, which are listed
    ''' individually only when DettaglioCF is ticked.
    ''' </summary>
    Private Sub LeggeDatiBilVerifica()

        Dim sw As Stopwatch
        sw = Stopwatch.StartNew()

        ' SelriTix.Mpu, a different type from the one StampaBilancioDiVerifica uses; it is created
        ' in grid mode as well but opened only for printing.
        Dim Miro As New SelriTix.Mpu

        If DaData.Value < EsercizioContabileDaData Or DaData.Value > EsercizioContabileAaData Then
            MsgBlu(DaData, "dalla data " & DaData.Value.DATE & " non compresa nell'esercizio contabile", Me)
            Exit Sub
        End If
        If AaData.Value < EsercizioContabileDaData Or AaData.Value > EsercizioContabileAaData Then
            MsgBlu(AaData, "alla data " & AaData.Value.DATE & " non compresa nell'esercizio contabile", Me)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        Dim Opz As String
        Dim RsBilancio As New Recordset

        If SuGriglia Then
            ' Empties the regular TmpGrBilVer table and creates the #TmpGrBilVer temporary table
            ' on this connection. Opening the temp table with WHERE 1=0 returns an empty
            ' recordset, and each later AddNew and Update pair inserts one row through it.
            db.Execute("Truncate Table TmpGrBilVer", True)
            CreaTabellaLocale(db, "#TmpGrBilVer", "")
            RsBilancio.Open(db, "select * from #TmpGrBilVer where 1=0", False, "", Nothing, False, False, Nothing, 30)
        Else
            ' Print branch: opens the OldStBilVe layout, starts section 1, prints the company and
            ' year heading, the title and the criteria, then a separator line.
            Miro.Apri(DbDitta, "OldStBilVe", "base", False, 1, "Bilancio di verifica", 1)

            Miro.InizioSezione(1)
            StDittaAnno(db.RicTabN("esercizicontabili", "descrizione", "cod", EsercizioContabileX.Value), db, Miro)

            Miro.StCampo("Titolo", "Bilancio di verifica")
            Opz = "dal " & DaData.Value.DATE & " al " & AaData.Value.DATE
            If VerifSeCiSonoRegistrazioniAutomaticheChiusura("AperProvv", EsercizioContabileDaData, EsercizioContabileAaData, db) Then
                Opz = Opz & vbCrLf & "(ci sono aperture automatiche provvisorie)"
            End If
            If VerifSeCiSonoRegistrazioniAutomaticheChiusura("SiaChiusEconChepatr", EsercizioContabileDaData, EsercizioContabileAaData, db) Then
                If EscludoChiusure.Value = False Then
                    Opz = Opz & vbCrLf & "(ci sono scritture di chiusura esercizio contabile)"
                Else
                    Opz = Opz & vbCrLf & "(Con esclusione delle scritture di chiusura esercizio contabile)"
                End If
            End If
            Miro.StCampo("CRITERI", Opz)
            Miro.SaltaRighe(2)
            Miro.NuovaRiga()
            Miro.StCampo("linea", "")
            Miro.FineRiga()
            Miro.SaltaRighe(3)
        End If

        Dim Sql As String

        Dim RsAper As New Recordset
        ' Same two grouped movement sets and conditions as in StampaBilancioDiVerifica: APE and
        ' APEX causals apart from everything else.
        Sql = "SELECT " & _
                "Movimenti.cfp," & _
                "Movimenti.conto, " & _
                "Sum(Movimenti.ImpoDare) AS SommaDiImpoDare, " & _
                "Sum(Movimenti.ImpoAvere) AS SommaDiImpoAvere"
        Sql &= " FROM Movimenti LEFT JOIN Articoli ON (Movimenti.Articolo = Articoli.Articolo)"

        Sql &= " WHERE " & Ge.Cw("Articoli.dt", ">=", DaData.Value)
        Sql &= " AND " & Ge.Cw("Articoli.dt", "<=", AaData.Value)
        Sql &= FunzioniComuni.cwChiusureAutomatiche(EscludoChiusure.Value)
        Sql &= " AND " & "( " & Ge.Cw("Articoli.CausaleArt", "=", "APE")
        Sql &= " or " & Ge.Cw("Articoli.CausaleArt", "=", "APEX") & ")"
        Sql &= " GROUP BY Movimenti.CFP, Movimenti.Conto, Articoli.CausaleArt"
        Sql &= " ORDER BY Movimenti.CFP, Movimenti.Conto"

        RsAper.Open(db, Sql, False, "", Nothing, False, False, Nothing, 30)
        '***********************

        Dim RsNormale As New Recordset
        Sql = "SELECT " & _
           "Movimenti.cfp," & _
           "Movimenti.conto," & _
           "Sum(Movimenti.ImpoDare) AS SommaDiImpoDare, " & _
           "Sum(Movimenti.ImpoAvere) AS SommaDiImpoAvere"
        Sql &= " FROM Movimenti LEFT JOIN Articoli ON (Movimenti.Articolo = Articoli.Articolo)"
        Sql &= " WHERE " & Ge.Cw("Articoli.dt", ">=", DaData.Value)
        Sql &= " AND " & Ge.Cw("Articoli.dt", "<=", AaData.Value)
        Sql &= FunzioniComuni.cwChiusureAutomatiche(EscludoChiusure.Value)
        Sql &= " AND " & Ge.Cw("Articoli.CausaleArt", "<>", "APE")
        Sql &= " AND " & Ge.Cw("Articoli.CausaleArt", "<>", "APEX")
        Sql &= " GROUP BY Movimenti.CFP, Movimenti.Conto"
        Sql &= " ORDER BY Movimenti.CFP, Movimenti.Conto"


        RsNormale.Open(db, Sql, False, "", Nothing, False, False, Nothing, 30)

        ' Shared by every LeggeSommatorie call in this run and never cleared here, so after each
        ' call they hold whatever that call left for the current account or sub-account.
        Dim TotSaldoInizConto As Decimal
        Dim TotDareConto As Decimal
        Dim TotAvereConto As Decimal
        Dim TotSaldoConto As Decimal
        Dim ContoMovimentato As Boolean

        '*************************
        'Totali generali
        Dim TotSaldoIniz As Decimal
        Dim TotDare As Decimal
        Dim TotAvere As Decimal
        Dim TotSaldo As Decimal
        '*************************

        Dim RsMastri As New Recordset
        RsMastri.Open(db, "SELECT Cod, DESCRIZIONE, PATRECON FROM MASTRI ORDER BY COD", False, "", Nothing, False, True, Nothing, 30)
        While RsMastri.NoMatch = False
            ' Becomes True once any account or sub-account of this mastro passes the
            ' EscludoNonMovimentati test, even when EscludoSaldo0 or SoloMastri then hides its
            ' row. With EscludoNonMovimentati ticked, it alone decides whether the mastro row
            ' appears.
            Dim VariazioneConto As Boolean = False

            Dim SaldoInizMastro As Decimal = 0
            Dim DareMastro As Decimal = 0
            Dim AvereMastro As Decimal = 0
            Dim SaldoMastro As Decimal = 0

            Dim RsContoRiep As New Recordset
            ' Same code-range selection of a mastro's accounts as in StampaBilancioDiVerifica,
            ' limited to the four columns used below.
            Sql = "SELECT Cod,descrizione1,CFP, ContoRiepCF FROM ANAGRAFICHE WHERE CFP='P' "
            Sql &= " and " & Ge.Cw("COD", ">=", RsMastri("COD").Value)
            Sql &= " AND " & Ge.Cw("COD", "<=", RsMastri("COD").Value + ".zzzzzzzz")

            Sql &= " ORDER BY COD"

            RsContoRiep.Open(db, Sql, False, "", Nothing, False, True, Nothing, 30)
            While RsContoRiep.NoMatch = False

                If RsContoRiep("CONTORIEPCF").Value = "P" Then

                    LeggeSommatorie(TotSaldoInizConto, TotDareConto, TotAvereConto, TotSaldoConto, RsAper, RsNormale, RsContoRiep, ContoMovimentato)

                    ' Filters apply in order: the not-moved test (initial balance, dare and avere
                    ' all zero), then EscludoSaldo0 on the final saldo, then SoloMastri. For
                    ' example, dare 100 and avere 100 give saldo 0. With EscludoSaldo0 ticked the
                    ' row is hidden, yet VariazioneConto becomes True and the 100/100 still reach
                    ' the mastro.
                    If Not (EscludoNonMovimentati.Value = True And TotSaldoInizConto = 0 And TotDareConto = 0 And TotAvereConto = 0) Then
                        VariazioneConto = True
                        If Not (EscludoSaldo0.Value = True And TotSaldoConto = 0) Then
                            If SoloMastri.Value <> True Then
                                If SuGriglia Then
                                    ' Account rows carry the mastro's PATRECON and leave AspRiga
                                    ' unset; only mastro and total rows set it.
                                    RsBilancio.AddNew()
                                    RsBilancio("PATRECON").Value = RsMastri("PATRECON").Value
                                    RsBilancio("cfp").Value = RsContoRiep("cfp").Value
                                    RsBilancio("conto").Value = RsContoRiep("cod").Value
                                    RsBilancio("descrizione").Value = RsContoRiep("descrizione1").Value
                                    RsBilancio("saldoiniz").Value = TotSaldoInizConto
                                    RsBilancio("dare").Value = TotDareConto
                                    RsBilancio("avere").Value = TotAvereConto
                                    RsBilancio("saldo").Value = TotSaldoConto
                                    RsBilancio.Update()
                                Else
                                    Miro.NuovaRiga()

                                    Miro.StCampo("conto", RsContoRiep("cod").Value)
                                    Miro.StCampo("descrizione", RsContoRiep("descrizione1").Value)
                                    ' When all three amounts are zero the value fields are left
                                    ' unset, so the row shows only code and description.
                                    If TotSaldoInizConto <> 0 Or TotDareConto <> 0 Or TotAvereConto <> 0 Then
                                        Miro.StCampo("SaldoIniz", TotSaldoInizConto)
                                        Miro.StCampo("Dare", TotDareConto)
                                        Miro.StCampo("Avere", TotAvereConto)
                                        Miro.StCampo("Saldo", TotSaldoConto)
                                    End If
                                    Miro.FineRiga()
                                End If

                            End If
                        End If
                    End If
                    ' Accumulated outside the filters, so hidden accounts still count toward the
                    ' mastro.
                    SaldoInizMastro += TotSaldoInizConto
                    DareMastro += TotDareConto
                    AvereMastro += TotAvereConto
                    SaldoMastro += TotSaldoConto

                End If

                ' Summary account: its sub-accounts are read, optionally listed, and totalled into
                ' one row for the account.
                If RsContoRiep("CONTORIEPCF").Value <> "P" Then

                    Dim TotSaldoInizRiepCF As Decimal = 0
                    Dim TotDareRiepCF As Decimal = 0
                    Dim TotAvereRiepCF As Decimal = 0
                    Dim TotSaldoRiepCF As Decimal = 0

                    Dim RsSottoconto As New Recordset
                    Sql = "select Cod,Descrizione1,CFP, ContoRiepCF from anagrafiche "
                    Sql &= " Where " & Ge.Cw("conto", "=", RsContoRiep("cod").Value)
                    Sql &= " order by cod"
                    RsSottoconto.Open(db, Sql, False, "", Nothing, False, True, Nothing, 30)
                    While RsSottoconto.NoMatch = False
                        LeggeSommatorie(TotSaldoInizConto, TotDareConto, TotAvereConto, TotSaldoConto, RsAper, RsNormale, RsSottoconto, ContoMovimentato)

                        ' DettaglioCF controls only the per-sub-account rows; the summary row
                        ' below is written whether or not it is ticked.
                        If DettaglioCF.Value <> False Then
                            If Not (EscludoNonMovimentati.Value = True And TotSaldoInizConto = 0 And TotDareConto = 0 And TotAvereConto = 0) Then
                                VariazioneConto = True
                                If Not (EscludoSaldo0.Value = True And TotSaldoConto = 0) Then
                                    If SoloMastri.Value <> True Then
                                        If SuGriglia Then
                                            RsBilancio.AddNew()
                                            RsBilancio("PATRECON").Value = RsMastri("PATRECON").Value
                                            RsBilancio("cfp").Value = RsSottoconto("cfp").Value
                                            RsBilancio("conto").Value = RsSottoconto("cod").Value
                                            RsBilancio("descrizione").Value = RsSottoconto("descrizione1").Value
                                            RsBilancio("saldoiniz").Value = TotSaldoInizConto
                                            RsBilancio("dare").Value = TotDareConto
                                            RsBilancio("avere").Value = TotAvereConto
                                            RsBilancio("saldo").Value = TotSaldoConto
                                            RsBilancio.Update()
                                        Else
                                            Miro.NuovaRiga()
                                            ' Code and CFP are joined into one column, so
                                            ' sub-account "1001" with cfp "C" prints as "1001C".
                                            Miro.StCampo("conto", RsSottoconto("cod").Value + RsSottoconto("cfp").Value)
                                            Miro.StCampo("descrizione2", RsSottoconto("descrizione1").Value)
                                            If TotSaldoInizConto <> 0 Or TotDareConto <> 0 Or TotAvereConto <> 0 Then
                                                Miro.StCampo("SaldoIniz", TotSaldoInizConto)
                                                Miro.StCampo("Dare", TotDareConto)
                                                Miro.StCampo("Avere", TotAvereConto)
                                                Miro.StCampo("Saldo", TotSaldoConto)
                                            End If
                                            Miro.FineRiga()
                                        End If

                                    End If
                                End If
                            End If
                        End If

                        ' Each sub-account feeds the summary account's own totals and, directly,
                        ' the mastro totals; the summary itself is not added again.
                        TotSaldoInizRiepCF += TotSaldoInizConto
                        TotDareRiepCF += TotDareConto
                        TotAvereRiepCF += TotAvereConto
                        TotSaldoRiepCF += TotSaldoConto

                        SaldoInizMastro += TotSaldoInizConto
                        DareMastro += TotDareConto
                        AvereMastro += TotAvereConto
                        SaldoMastro += TotSaldoConto

                        RsSottoconto.MoveNext()
                    End While
                    RsSottoconto.Dispose()

                    ' The summary row goes through the same three filters, tested on the summed
                    ' figures. Its description is looked up by cfp and code rather than taken from
                    ' the row already read.
                    If Not (EscludoNonMovimentati.Value = True And TotSaldoInizRiepCF = 0 And TotDareRiepCF = 0 And TotAvereRiepCF = 0) Then
                        VariazioneConto = True

                        '*****************************
                        If Not (EscludoSaldo0.Value = True And TotSaldoRiepCF = 0) Then
                            If SoloMastri.Value <> True Then

                                If SuGriglia Then
                                    RsBilancio.AddNew()
                                    RsBilancio("PATRECON").Value = RsMastri("PATRECON").Value
                                    RsBilancio("cfp").Value = RsContoRiep("cfp").Value
                                    RsBilancio("conto").Value = RsContoRiep("cod").Value
                                    RsBilancio("descrizione").Value = db.RicTabN("anagrafiche", "descrizione1", "cfp", RsContoRiep("cfp").Value, "COD", RsContoRiep("cod").Value)
                                    RsBilancio("saldoiniz").Value = TotSaldoInizRiepCF
                                    RsBilancio("dare").Value = TotDareRiepCF
                                    RsBilancio("avere").Value = TotAvereRiepCF
                                    RsBilancio("saldo").Value = TotSaldoRiepCF
                                    RsBilancio.Update()
                                Else
                                    Miro.NuovaRiga()
                                    Miro.StCampo("conto", RsContoRiep("cod").Value)
                                    Miro.StCampo("descrizione", db.RicTabN("anagrafiche", "descrizione1", "cfp", RsContoRiep("cfp").Value, "COD", RsContoRiep("cod").Value))
                                    If TotSaldoInizRiepCF <> 0 Or TotDareRiepCF <> 0 Or TotAvereRiepCF <> 0 Then
                                        Miro.StCampo("SaldoIniz", TotSaldoInizRiepCF)
                                        Miro.StCampo("Dare", TotDareRiepCF)
                                        Miro.StCampo("Avere", TotAvereRiepCF)
                                        Miro.StCampo("Saldo", TotSaldoRiepCF)
                                    End If
                                    Miro.FineRiga()
                                End If

                            End If
                        End If
                        '****************************

                    End If

                End If

                RsContoRiep.MoveNext()
            End While
            RsContoRiep.Dispose()


            '**************************************************************************************
            'scrive mastro solo per o fare il totale
            If Not (EscludoNonMovimentati.Value = True And Not VariazioneConto) Then
                If SuGriglia Then
                    RsBilancio.AddNew()
                    RsBilancio("PATRECON").Value = RsMastri("PATRECON").Value
                    RsBilancio("cfp").Value = ""
                    RsBilancio("conto").Value = RsMastri("cod").Value
                    RsBilancio("descrizione").Value = RsMastri("DESCRIZIONE").Value
                    RsBilancio("saldoiniz").Value = SaldoInizMastro
                    RsBilancio("dare").Value = DareMastro
                    RsBilancio("avere").Value = AvereMastro
                    RsBilancio("saldo").Value = SaldoMastro
                    ' Mastro rows get AspRiga 2, and an empty row is inserted after each mastro to
                    ' separate the blocks in the grid.
                    RsBilancio("AspRiga").Value = 2
                    RsBilancio.Update()
                    RsBilancio.AddNew()
                    RsBilancio.Update()
                Else
                    ' The separator above the mastro row is printed only when account rows are
                    ' printed.
                    If SoloMastri.Value = False Then
                        Miro.SaltaRighe(2)
                        Miro.NuovaRiga()
                        Miro.StCampo("linea2", "")
                        Miro.FineRiga()
                        Miro.SaltaRighe(3)
                    End If

                    Miro.NuovaRiga()
                    Miro.StCampo("conto", RsMastri("cod").Value)
                    Miro.StCampo("descrizioneGrassetto", RsMastri("DESCRIZIONE").Value + vbCrLf + "    ")
                    If SaldoInizMastro <> 0 Or DareMastro <> 0 Or AvereMastro <> 0 Then
                        Miro.StCampo("SaldoInizGrassetto", SaldoInizMastro)
                        Miro.StCampo("DareGrassetto", DareMastro)
                        Miro.StCampo("AvereGrassetto", AvereMastro)
                        Miro.StCampo("SaldoGrassetto", SaldoMastro)
                    End If
                    Miro.FineRiga()
                    Miro.SaltaRighe(2)
                    Miro.NuovaRiga()
                    Miro.StCampo("linea", "")
                    Miro.FineRiga()
                    Miro.SaltaRighe(3)

                End If

            End If
            '**************************************************************************************

            TotSaldoIniz += SaldoInizMastro
            ' Grand totals take every mastro's sums, including mastri whose row was not written.
            TotDare += DareMastro
            TotAvere += AvereMastro
            TotSaldo += SaldoMastro

            RsMastri.MoveNext()
        End While

        ' Two empty rows and then a TOTALI row with AspRiga 2 close the grid table.
        If SuGriglia Then
            RsBilancio.AddNew()
            RsBilancio.Update()
            RsBilancio.AddNew()
            RsBilancio.Update()
            RsBilancio.AddNew()
            RsBilancio("cfp").Value = ""
            RsBilancio("conto").Value = ""
            RsBilancio("descrizione").Value = "TOTALI"
            RsBilancio("saldoiniz").Value = TotSaldoIniz
            RsBilancio("dare").Value = TotDare
            RsBilancio("avere").Value = TotAvere
            RsBilancio("saldo").Value = TotSaldo
            RsBilancio("AspRiga").Value = 2
            RsBilancio.Update()
        Else
            Miro.NuovaRiga()
            Miro.StCampo("TotSaldoInizGrassetto", TotSaldoIniz)
            Miro.StCampo("TotDareGrassetto", TotDare)
            Miro.StCampo("TotAvereGrassetto", TotAvere)
            Miro.StCampo("TotSaldoGrassetto", TotSaldo)
            Miro.FineRiga()
            Miro.SaltaRighe(2)
            Miro.NuovaRiga()
            Miro.StCampo("linea", "")
            Miro.FineRiga()
            Miro.SaltaRighe(3)
        End If

        ' Disposed only after the last mastro, since all accounts reused these recordsets.
        RsMastri.Dispose()
        RsAper.Dispose()
        RsNormale.Dispose()

        Me.Cursor = Cursors.Default

        ' Printing ends the section opened at the start and then the print job.
        If SuGriglia = False Then
            Miro.FineSezione()
            Miro.FineStampa(False)
        Else
            ' All rows were already written with Update, so the grid reads them later through its
            ' own query.
            RsBilancio.Dispose()
            Dim DescrEsercizioContabile As String = "dal " & DaData.Value.DATE & " al " & AaData.Value.DATE
            If VerifSeCiSonoRegistrazioniAutomaticheChiusura("AperProvv", EsercizioContabileDaData, EsercizioContabileAaData, db) Then
                DescrEsercizioContabile = DescrEsercizioContabile & vbCrLf & "(ci sono aperture automatiche provvisorie)"
            End If
            If VerifSeCiSonoRegistrazioniAutomaticheChiusura("SiaChiusEconChepatr", EsercizioContabileDaData, EsercizioContabileAaData, db) Then
                If EscludoChiusure.Value = False Then
                    DescrEsercizioContabile = DescrEsercizioContabile & vbCrLf & "(ci sono scritture di chiusura esercizio contabile)"
                Else
                    DescrEsercizioContabile = DescrEsercizioContabile & vbCrLf & "(Con esclusione delle scritture di chiusura esercizio contabile)"
                End If
            End If


            ' The grid's query is the SQL of view zTmpGrBilVer with TmpGrBilVer rewritten to
            ' #TmpGrBilVer. The grid is handed this same db because a #-prefixed temporary table
            ' can be read only on the connection that created it.
            ApreVisGriglia(Me.Text & " " & DescrEsercizioContabile)
            VisGriglia.GrigliaMov.Db = db
            Sql = EstraeStringaSqlDaVista(db, "zTmpGrBilVer")
            Sql = Sql.Replace("TmpGrBilVer", "#TmpGrBilVer")
            ' Table name used when a grid row is double-clicked; the label tells the user this
            ' opens the movements of that account.
            VisGriglia.TabellaPerAprireConDoppioClick.Text = "#TmpGrBilVer"

            VisGriglia.GrigliaMov.ZRecordSource = Sql
            VisGriglia.GrigliaMov.zValoreIniziale = Nothing
            VisGriglia.Label1.Text = "doppio click per vedere i movimenti per conto (partitari)"
            ' Refreshes the grid with the query set above and then shows it.
            VisGriglia.GrigliaMov.McRefresh1(False)
            VisGriglia.GrigliaMov.Visible = True
        End If

        ' Elapsed time is shown only when the run completes; an early exit on a date check leaves
        ' the label untouched.
        Dim nn As Decimal = CDec(sw.ElapsedMilliseconds / 1000)
        Start.LabelTempo.Text = "sec." & nn.ToString
        Start.LabelTempo.Visible = True

    End Sub

    ''' <summary>
    ''' Same grid output as pVisualizzaSuGriglia.
    ''' </summary>
    Private Sub Bottone1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bottone1.Click
        SuGriglia = True
        LeggeDatiBilVerifica()
    End Sub

    ''' <summary>
    ''' Nothing happens on leaving these fields; their values are read only when a report runs.
    ''' </summary>
    Private Sub EscludoNonMovimentati_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles EscludoNonMovimentati.zLeave
    End Sub

    Private Sub EscludoSaldo0_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles EscludoSaldo0.zLeave
    End Sub

    Private Sub DaData_zLeave(Valore As Object, ValorePrec As Object) Handles DaData.zLeave
    End Sub

    ''' <summary>
    ''' Prints through LeggeDatiBilVerifica with the OldStBilVe layout, unlike pStampa, which uses
    ''' StampaBilancioDiVerifica.
    ''' </summary>
    Private Sub ConfermaStampa_Click(sender As Object, e As EventArgs) Handles ConfermaStampa.Click
        SuGriglia = False
        LeggeDatiBilVerifica()
    End Sub

End Class
