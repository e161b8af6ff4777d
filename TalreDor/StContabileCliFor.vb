' Prints an accounting position report for customers, suppliers or ledger accounts over a date
' range inside one fiscal year. Loading the form opens the connection that every query uses and
' preselects the default fiscal year. Choosing a year fills the date range and stores its bounds,
' and the print button checks the chosen dates against them. Printing runs two grouped queries on
' Movimenti joined to Articoli, one for opening entries and one for all other entries. It then
' walks the matching Anagrafiche rows, lets LeggeSommatorie derive each account's amounts from
' those recordsets, and writes one report row per account plus grand totals.
Imports Extensions
Imports MdbSQL
Imports TalreDor.FunzioniComuni
Public Class StContabileCliFor
    Inherits System.Windows.Forms.Form

    Private EN As New MdbSQL.Mengine
    ''' <summary>
    ''' Connection opened in Load and closed in FormClosing; every query and lookup of the form runs
    ''' on it.
    ''' </summary>
    Private db As New MdbSQL.Mdb
    Private Ge As New GeneralCls.GeneralCls
    ''' <summary>
    ''' Start and end of the selected fiscal year, set whenever a year is chosen; printing rejects
    ''' dates outside them and uses them for the closing-entry checks.
    ''' </summary>
    Private EsercizioContabileDaData As DateTime
    Private EsercizioContabileAaData As DateTime
    Private Shared mylogger As Logger = Utility.LOGGERINIT.myLogger

    Private Sub StContabileCliFor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        McHelp1.zCaption = "clicca qui per istruzioni su " & Me.Text
        ' The connection must be open before the default year is looked up below.
        db.Open(EN, DbDitta.StrConn, My.Forms.Start, Me, Nothing, False, False)
        Ge.SettaDbSuTuttiGliRt(Me, db)
        ' Preselects the fiscal year whose predef flag is True; the type starts as customers.
        EsercizioContabileX.Value = db.RicTabN("EserciziContabili", "cod", "predef", True)
        CFP.Value = "C"
    End Sub

    Private Sub StContabileCliFor_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        db.mClose()
    End Sub


    Private Sub EsercizioContabileX_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles EsercizioContabileX.Trovato
        ' The year's own bounds also become the default range, so a fresh choice overwrites any
        ' dates edited before.
        EsercizioContabileDaData = db.RicTabN("esercizicontabili", "dal", "cod", EsercizioContabileX.Value)
        EsercizioContabileAaData = db.RicTabN("esercizicontabili", "al", "cod", EsercizioContabileX.Value)
        DaData.Value = EsercizioContabileDaData
        AaData.Value = EsercizioContabileAaData
        ' Refreshes the opening and closing status labels for the new year; the closing label also
        ' depends on EscludoChiusure.
        FunzioniComuni.SettaLabelApert(LabelApert, EsercizioContabileDaData, EsercizioContabileAaData, db)
        FunzioniComuni.SettaLabelChius(LabelChius, EscludoChiusure, EsercizioContabileDaData, EsercizioContabileAaData, db)
    End Sub


    Private Sub ConfermaStampa_Click(sender As Object, e As EventArgs) Handles ConfermaStampa.Click
        ' Both ends must fall inside the fiscal year, bounds included: with a year from 1 Jan to
        ' 31 Dec, 31 Dec passes but 1 Jan of the next year is rejected and nothing is printed.
        If DaData.Value < EsercizioContabileDaData Or DaData.Value > EsercizioContabileAaData Then
            MsgBlu(DaData, "dalla data " & DaData.Value.DATE & " non compresa nell'esercizio contabile", Me, 0, 0)
            Exit Sub
        End If
        If AaData.Value < EsercizioContabileDaData Or AaData.Value > EsercizioContabileAaData Then
            MsgBlu(AaData, "alla data " & AaData.Value.DATE & " non compresa nell'esercizio contabile", Me, 0, 0)
            Exit Sub
        End If

        Dim st As New MpuRe2.Mpu
        st.Apri(DbDitta, "StContabileCliFor", "base", False, 1, "Situazione contabile", 1, False, False, False, False)
        Dim Titolo As String = String.Empty
        ' Title heading comes from the type: C, F and P give customers, suppliers and accounts,
        ' and any other value leaves it empty.
        If CFP.Value = "C" Then
            Titolo = "CLIENTI"
        End If
        If CFP.Value = "F" Then
            Titolo = "FORNITORI"
        End If
        If CFP.Value = "P" Then
            Titolo = "CONTI"
        End If

        Titolo = Titolo & vbCrLf & "dal " & DaData.Value.DATE & " al " & AaData.Value.DATE
        ' These notes check the whole fiscal year, not the chosen range, so they can appear even
        ' when the range leaves those entries out.
        If VerifSeCiSonoRegistrazioniAutomaticheChiusura("AperProvv", EsercizioContabileDaData, EsercizioContabileAaData, db) Then
            Titolo = Titolo & vbCrLf & "(ci sono aperture automatiche provvisorie)"
        End If
        If VerifSeCiSonoRegistrazioniAutomaticheChiusura("SiaChiusEconChepatr", EsercizioContabileDaData, EsercizioContabileAaData, db) Then
            If EscludoChiusure.Value = False Then
                Titolo = Titolo & vbCrLf & "(ci sono scritture di chiusura esercizio contabile)"
            Else
                Titolo = Titolo & vbCrLf & "(Con esclusione delle scritture di chiusura esercizio contabile)"
            End If
        End If
        ' With a summary account chosen, its description comes from the P record whose COD equals
        ' it.
        If Conto.Value <> "" Then
            Titolo = Titolo & vbCrLf & Conto.Value & " " & db.RicTabN("ANAGRAFICHE", "DESCRIZIONE1", "CFP", "P", "COD", Conto.Value)
        End If

        st.NuovaRiga()
        IntestaFoglio2(db, st, "Situazione contabile", Titolo, "", db.RicTabN("esercizicontabili", "descrizione", "cod", EsercizioContabileX.Value), "Pag.", False, False)

        ' The button stays disabled while the report is built, so a second click cannot start
        ' another run.
        Cursor = Cursors.WaitCursor
        ConfermaStampa.Enabled = False

        Dim s As String
        Dim rsSaldoIniziPerAperture As New Recordset
        ' Opening entries (causale APE or APEX) in the range; grouping also by CausaleArt means an
        ' account with both causali yields two rows here.
        s = "SELECT Movimenti.cfp,Movimenti.conto, Sum(Movimenti.ImpoDare) AS SommaDiImpoDare, Sum(Movimenti.ImpoAvere) AS SommaDiImpoAvere"
        s = s & " FROM Movimenti LEFT JOIN Articoli ON (Movimenti.Articolo = Articoli.Articolo)"
        s = s & " WHERE " & Ge.Cw("Movimenti.cfp", "=", CFP.Value)
        s = s & " AND " & Ge.Cw("Articoli.dt", ">=", DaData.Value)
        s = s & " AND " & Ge.Cw("Articoli.dt", "<=", AaData.Value)
        ' The same closing-entry filter is appended to both queries, so the two recordsets agree
        ' on what is excluded.
        s = s & cwChiusureAutomatiche(EscludoChiusure.Value)
        s = s & " AND ( " & Ge.Cw("Articoli.CausaleArt", "=", "APE")
        s = s & " or " & Ge.Cw("Articoli.CausaleArt", "=", "APEX") & ")"
        'solo righe contabili delle aperture!!!
        s = s & " GROUP BY Movimenti.CFP, Movimenti.Conto, Articoli.CausaleArt"
        rsSaldoIniziPerAperture.Open(db, s, False, "", Nothing, False, False, Nothing, 30)

        ' Every other entry in the range, one row per account.
        Dim rsSaldoIniziPerNonAperture As New Recordset
        s = "SELECT Movimenti.cfp,Movimenti.conto,Sum(Movimenti.ImpoDare) AS SommaDiImpoDare, Sum(Movimenti.ImpoAvere) AS SommaDiImpoAvere"
        s = s & " FROM Movimenti LEFT JOIN Articoli on (Movimenti.Articolo = Articoli.Articolo)"
        s = s & " WHERE " & Ge.Cw("Movimenti.cfp", "=", CFP.Value)
        s = s & " AND " & Ge.Cw("Articoli.dt", ">=", DaData.Value)
        s = s & " AND " & Ge.Cw("Articoli.dt", "<=", AaData.Value)
        s = s & cwChiusureAutomatiche(EscludoChiusure.Value)
        s = s & " AND " & Ge.Cw("Articoli.CausaleArt", "<>", "APE")
        'solo righe NON contabili delle aperture!!!
        s = s & " AND " & Ge.Cw("Articoli.CausaleArt", "<>", "APEX")
        'solo righe NON contabili delle aperture auto di chiusura continuativa!!!
        s = s & " GROUP BY Movimenti.CFP, Movimenti.Conto"
        rsSaldoIniziPerNonAperture.Open(db, s, False, "", Nothing, False, False, Nothing, 30)

        Dim ContributoSaldoIniziPerExtCanc As Decimal
        Dim ContributoSaldoIniziPerAper As Decimal
        Dim ContributoSaldoIniziPerNonAper As Decimal
        Dim SaldoIniz As Decimal
        Dim SaldoSalta0 As Boolean
        Dim rs As New Recordset
        ' Accounts of the chosen type, narrowed to those under the chosen summary account when one
        ' is set; the sort follows the code or description option.
        s = "select Cod,Descrizione1,CFP, Conto from anagrafiche Where " & Ge.Cw("CFP", "=", CFP.Value)

        If Conto.Value <> "" Then
            s = s & " AND " & Ge.Cw("CONTO", "=", Conto.Value)
        End If
        If OptCodice.Checked Then
            s = s & " order by cod"
        Else
            s = s & " order by descrizione1"
        End If
        rs.Open(db, s, False, "", Nothing, False, True, Nothing, 30)
        Dim TotSaldoIniziDelGruppo As Decimal
        Dim TotDareDelGruppo As Decimal
        Dim TotAvereDelGruppo As Decimal
        Dim TotSaldoDelGruppo As Decimal

        While Not rs.NoMatch

            ' Fills the three contributions and SaldoIniz for the current account from the two
            ' pre-grouped recordsets.
            LeggeSommatorie(ContributoSaldoIniziPerAper, ContributoSaldoIniziPerNonAper, ContributoSaldoIniziPerExtCanc, SaldoIniz, rsSaldoIniziPerAperture, rsSaldoIniziPerNonAperture, rs, SaldoSalta0)

            ' An account is skipped when unmoved accounts are excluded and all three contributions
            ' are zero, or when zero balances are excluded and SaldoIniz is zero.
            If Not (EscludoNonMovimentati.Value = True _
            And ContributoSaldoIniziPerAper = 0 _
            And ContributoSaldoIniziPerNonAper = 0 _
            And ContributoSaldoIniziPerExtCanc = 0) Then

                If Not (EscludoSaldo0.Value = True And SaldoIniz = 0) Then
                    st.NuovaRiga()
                    st.StCampo("conto", rs.Field("cod").Value, "", False)
                    st.StCampo("descrizione", rs.Field("descrizione1").Value, "", False)
                    ' Column mapping: the opening contribution goes in SaldoIniz, the
                    ' other-entries contribution in Dare, the third in Avere, and the computed
                    ' balance in Saldo.
                    st.StCampo("SaldoIniz", ContributoSaldoIniziPerAper, "", False)
                    st.StCampo("Dare", ContributoSaldoIniziPerNonAper, "", False)
                    st.StCampo("Avere", ContributoSaldoIniziPerExtCanc, "", False)
                    st.StCampo("Saldo", SaldoIniz, "", False)
                    If EvidenzioAnticipi.Value = True Then
                        Dim s1 As String
                        ' Outstanding advances are printed on an extra line under the account only
                        ' when the option is on and their sum is not zero.
                        s1 = LeggeSeCiSonoAnticipiNuovo(CFP.Value, rs.Field("cod").Value)
                        If s1 <> "" Then
                            st.NuovaRiga()
                            st.StCampo("Anticipi", s1, "", False)
                            st.FineRiga()
                        End If
                    End If
                    st.FineRiga()
                End If

            End If

            ' Totals add every account read, including those skipped above, so they can differ
            ' from the sum of the printed rows.
            TotSaldoIniziDelGruppo += ContributoSaldoIniziPerAper
            TotDareDelGruppo += ContributoSaldoIniziPerNonAper
            TotAvereDelGruppo += ContributoSaldoIniziPerExtCanc
            TotSaldoDelGruppo += SaldoIniz

            rs.MoveNext()

        End While
        rs.Dispose()
        rsSaldoIniziPerAperture.Dispose()
        rsSaldoIniziPerNonAperture.Dispose()
        ' Grand totals go on the last open row, which is closed before the report is finished.
        st.StCampo("TotSaldoIniz", TotSaldoIniziDelGruppo, "", False)
        st.StCampo("TotDare", TotDareDelGruppo, "", False)
        st.StCampo("TotAvere", TotAvereDelGruppo, "", False)
        st.StCampo("TotSaldo", TotSaldoDelGruppo, "", False)
        Cursor = Cursors.Default
        ConfermaStampa.Enabled = True
        st.FineRiga()
        st.FineStampa(False, "", "", "", False)
    End Sub

    Private Sub CFP_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles CFP.Trovato
        Conto.Value = ""
        ' The account is cleared because an old one may not belong to the new type; the lookup
        ' then lists only P accounts whose ContoRiepCF equals the type, so C lists the customer
        ' summary accounts.
        Conto.zRecordSource = "select * from anagrafiche where cfp='p' and " & Ge.Cw("ContoRiepCF", "=", CFP.Value)
    End Sub


    ''' <summary>
    ''' Sums ImpoDare plus ImpoAvere over the account's movements flagged Ant and not AntFatt: rows
    ''' of 100 dare and 50 avere give "anticipi 150". It returns an empty string when the sum is
    ''' zero, including when no row matches.
    ''' </summary>
    Private Function LeggeSeCiSonoAnticipiNuovo(cfp As String, conto As String) As String
        Dim s As String
        Dim Saldo As Decimal = 0
        Dim GruppoAnticipi As Decimal = 0

        Dim rs As New Recordset
        s = "select * from movimenti "
        s = s & " where " & Ge.Cw("CFP", "=", cfp)
        s = s & " and " & Ge.Cw("CONTO", "=", conto)
        s = s & " and " & Ge.Cw("Ant", "=", True)
        s = s & " and " & Ge.Cw("AntFatt", "=", False)
        rs.Open(db, s, False, "", Nothing, False, False, Nothing, 30)
        While Not rs.NoMatch
            Saldo = rs.Field("impodare").Value + rs.Field("impoavere").Value
            GruppoAnticipi += Saldo
            rs.MoveNext()
        End While
        rs.Dispose()
        If GruppoAnticipi = 0 Then
            Return ""
        Else
            Return "anticipi " & GruppoAnticipi.ToString
        End If

    End Function
    ''' <summary>
    ''' Same sum as LeggeSeCiSonoAnticipiNuovo, but it writes the result as a descrizione line of
    ''' the given report instead of returning it, and it writes nothing when the sum is zero.
    ''' </summary>
    Private Sub LeggeSeCiSonoAnticipi(cfp As String, conto As String, st As SelriTix.Mpu)
        Dim s As String
        Dim Saldo As Decimal = 0
        Dim GruppoAnticipi As Decimal = 0

        Dim rs As New Recordset
        s = "select * from movimenti "
        s = s & " where " & Ge.Cw("CFP", "=", cfp)
        s = s & " and " & Ge.Cw("CONTO", "=", conto)
        s = s & " and " & Ge.Cw("Ant", "=", True)
        s = s & " and " & Ge.Cw("AntFatt", "=", False)
        rs.Open(db, s, False, "", Nothing, False, False, Nothing, 30)
        While Not rs.NoMatch
            Saldo = rs.Field("impodare").Value + rs.Field("impoavere").Value
            GruppoAnticipi += Saldo
            rs.MoveNext()
        End While
        rs.Dispose()
        If GruppoAnticipi <> 0 Then
            st.NuovaRiga()
            st.StCampo("descrizione", "anticipi " & GruppoAnticipi.ToString, "", False)
            st.FineRiga()
        End If

    End Sub


    Private Sub EvidenzioAnticipi_zLeave(Valore As Object, ValorePrec As Object) Handles EvidenzioAnticipi.zLeave

    End Sub

    Private Sub DaData_zLeave(Valore As Object, ValorePrec As Object) Handles DaData.zLeave

    End Sub

    Private Sub StContabileCliFor_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Focus starts on the type, since changing it resets the account choice.
        CFP.Focus()
    End Sub
End Class
