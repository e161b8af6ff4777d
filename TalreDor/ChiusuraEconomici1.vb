' Posts the year-end closing entries for income-statement accounts. Init loads the closing
' accounts and causals from the "ChiusureAperture" settings, and the confirm button checks them
' before doing any work. After the checks, the confirm handler runs LeggeSaldi_e_CreaRegistrazioni
' inside a transaction while the "articoli" table is locked. That function sums each eligible
' account's movements for the fiscal period and calls CreaArticoloxxx for every non-zero balance.
' It then posts one last entry that moves the signed total onto the result account. Init must run
' before the form is used, and the caller must set both fiscal-year dates before confirming.
Imports BrariZa
Imports Extensions

Public Class ChiusuraEconomici1
    Private Shared myLogger As Logger = Utility.LOGGERINIT.myLogger
    ''' <summary>
    ''' db is opened in Init and closed in FormClosing, and every method in the class reads or
    ''' writes through it.
    ''' </summary>
    Dim EN As New MdbSQL.Mengine, db As New MdbSQL.Mdb, Ge As New GeneralCls.GeneralCls
    ''' <summary>
    ''' Fiscal period bounds set from outside. The confirm handler checks AnnoX against the year of
    ''' the end date and then uses both dates as the balance range.
    ''' </summary>
    Public EsercizioContabileDaData As Date, EsercizioContabileAaData As Date
    ''' <summary>
    ''' Fills the four closing-setup controls from settings, so the values the user sees on opening
    ''' are the configured defaults.
    ''' </summary>
    Public Sub Init()
        db.Open(EN, DbDitta.StrConn, Start, Me)

        Ge.SettaDbSuTuttiGliRt(Me, db)
        ContoProfittiPerdite.Value = Ge.ReadINIfile(db, "ChiusureAperture", "ContoProfittiPerdite")
        ContoUtilePerdita.Value = Ge.ReadINIfile(db, "ChiusureAperture", "ContoUtilePerdita")
        CausaleC90.Value = Ge.ReadINIfile(db, "ChiusureAperture", "CausaleChiusEcon")
        CausaleC80.Value = Ge.ReadINIfile(db, "ChiusureAperture", "CausaleGiroUtilePerdita")
    End Sub
    Private Sub StMov_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    ''' <summary>
    ''' Releases the connection opened in Init.
    ''' </summary>
    Private Sub StMov_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        db.mClose()
    End Sub

    Private Sub EsercizioContabileX_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles EsercizioContabileX.Trovato

    End Sub

    ''' <summary>
    ''' Account lookup is delegated to the shared helper. The second argument is the same True for
    ''' both account fields.
    ''' </summary>
    Private Sub ContoProfittiPerdite_zBinocolo() Handles ContoProfittiPerdite.zBinocolo
        FunzioniComuni.ContoZbinocolo(ContoProfittiPerdite, True)
    End Sub
    Private Sub ContoUtilePerdita_zBinocolo() Handles ContoUtilePerdita.zBinocolo
        FunzioniComuni.ContoZbinocolo(ContoUtilePerdita, True)
    End Sub

    ''' <summary>
    ''' Each check shows a message and exits on failure, so nothing is written until all of them
    ''' pass. For example, AnnoX 2023 with an end date of 31/12/2022 stops at the first test.
    ''' </summary>
    Private Sub PConfermaChiusEconomici_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PConfermaChiusEconomici.Click
        If AnnoX.Value <> Year(Me.EsercizioContabileAaData) Then
            MsgBox("Attenzione: l'esercizio fino al " & Ge.DtToString(Me.EsercizioContabileAaData) & " non è riferito all'anno " & AnnoX.Value.ToString, MsgBoxStyle.Information)
            Exit Sub
        End If
        If Not FunzioniComuni.EsisteConto("P", ContoProfittiPerdite, db, Me, 0, 0, False) Then
            MsgBox("inserire conto profitti e perdite", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Not FunzioniComuni.EsisteConto("P", ContoUtilePerdita, db, Me, 0, 0, False) Then
            MsgBox("inserire conto utile/perdita", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' The profit/loss account must have PATRECON "E" or "X". The same lookup is done twice,
        ' once for each comparison.
        If db.RicTabN("anagrafiche", "PATRECON", "CFP", "P", "COD", ContoProfittiPerdite.Value) <> "E" _
                      And db.RicTabN("anagrafiche", "PATRECON", "CFP", "P", "COD", ContoProfittiPerdite.Value) <> "X" Then
            MsgBox("Il conto " + ContoProfittiPerdite.Value + " deve essere di tipo = 'Conto Economico' oppure 'Conto Transitorio'", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The result account must have PATRECON "P", the opposite side from the profit/loss
        ' account.
        If db.RicTabN("anagrafiche", "PATRECON", "CFP", "P", "COD", ContoUtilePerdita.Value) <> "P" Then
            MsgBox("Il conto " + ContoUtilePerdita.Value + " non è impostato tipo = 'Conto Patrimoniale'", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Both causals must exist in CAUSALIART because they are written into the new Articoli
        ' rows.
        If Not db.Esiste("CAUSALIART", "COD", CausaleC90.Value) Then
            MsgBox("Manca causale:" & vbLf & "'Giro conto economico finale (perdite e profitti)'", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Not db.Esiste("CAUSALIART", "COD", CausaleC80.Value) Then
            MsgBox("Manca causale:" & vbLf & "'Giro utile esercizio'", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' The nested conditions mean that a date already printed on the journal, failed
        ' registration controls, or a No answer each end the handler without a message of its own.
        If Not FunzioniComuni.GiaStampSuGiornale(DtRegChiusEconomici.Value, AnnoX.Value, False, Me.Text, db) Then
            If FunzioniComuni.ControlliAllaConfermaDelleRegistrazioniN(True, DtRegChiusEconomici, DtRegChiusEconomici, AnnoX.Value, "APE", db, Me, 0, 0) Then
                ' No is the default button, and any answer other than No goes ahead.
                If MsgBox(PConfermaChiusEconomici.Text, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) <> MsgBoxResult.No Then
                    Cursor = Cursors.WaitCursor
                    ' The table lock and transaction cover every insert. On an exception the
                    ' handler rolls back, restores the cursor and rethrows. The Finally block
                    ' unlocks after either a commit or a rollback.
                    db.LockTabella("articoli")
                    db.TransactionBegin()
                    Dim risult As String
                    Try
                        risult = LeggeSaldi_e_CreaRegistrazioni(Me.EsercizioContabileDaData, Me.EsercizioContabileAaData, "ChiusEconomici")
                        db.TransactionCommit()
                    Catch ex As Exception
                        db.TransactionRollback()
                        Cursor = Cursors.Default
                        Throw
                    Finally
                        db.UnLockTabella("articoli")
                    End Try
                    ' The wait cursor stays on for three extra seconds before the summary message.
                    Threading.Thread.Sleep(3000)
                    Cursor = Cursors.Default
                    ' risult is the protocol range string returned by the function.
                    MsgBox("CREATE REGISTRAZIONI CONTABILI CHIUSURA CONTI ECONOMICI al " & Ge.DtToString(DtRegChiusEconomici.Value) & vbLf &
                           risult & " dei movimenti non iva", MsgBoxStyle.Information)
                    Me.Close()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' TotN collects the signed sum of posted balances. Art0 keeps the first protocol number
    ''' assigned and Art9999 the latest one.
    ''' </summary>
    Private Function LeggeSaldi_e_CreaRegistrazioni(ByVal DaData As Date, ByVal AaData As Date, ByVal TipoApertChius As String) As String

        If TipoApertChius <> "ChiusEconomici" And TipoApertChius <> "ApertPatrimoniali" And TipoApertChius <> "ChiusPatrimoniali" Then
            MsgBox("TipoApertChius " & TipoApertChius & " errato")
        End If

        Dim TotN As Decimal
        TotN = 0

        Dim Art0&, Art9999&
        Dim Nprot&
        Art0& = 0
        Art9999& = 0
        Dim RsMov As New MdbSQL.Recordset
        ' The "1=0" filter opens empty recordsets that are used only for AddNew inserts. They are
        ' passed to CreaArticoloxxx for every entry.
        RsMov.Open(db, "select * from movimenti where 1=0", False)
        Dim RsArt As New MdbSQL.Recordset
        RsArt.Open(db, "Select * from Articoli where 1=0", True)
        Dim Sql$
        'Leggo dettaglio SuCodice =====================================================
        Dim RsSaldi As New MdbSQL.Recordset
        ' Sums of movements on opening articles (APE or APEX) dated within the period. Because the
        ' grouping also includes CausaleArt, one account can return two rows.
        Sql$ = "SELECT Movimenti.cfp,Movimenti.conto, Sum(Movimenti.ImpoDare) AS SommaDiImpoDare, Sum(Movimenti.ImpoAvere) AS SommaDiImpoAvere"
        Sql$ = Sql$ & " FROM Movimenti LEFT JOIN Articoli ON (Movimenti.Articolo = Articoli.Articolo)"
        Sql$ = Sql$ & " WHERE " & Ge.Cw("Articoli.dt", ">=", DaData)
        Sql$ = Sql$ & " AND " & Ge.Cw("Articoli.dt", "<=", AaData)
        Sql$ = Sql$ & " AND ( " & Ge.Cw("Articoli.CausaleArt", "=", "APE")
        Sql$ = Sql$ & " or " & Ge.Cw("Articoli.CausaleArt", "=", "APEX") & ")"
        Sql$ = Sql$ & " GROUP BY Movimenti.CFP, Movimenti.Conto, Articoli.CausaleArt"
        RsSaldi.Open(db, Sql$)

        '===============================================================================

        Dim RsSaldi1 As New MdbSQL.Recordset 'serve per leggere tutti i mov. senza articoli di apertura
        ' The same sums with APE and APEX articles left out, so opening and ordinary movements
        ' reach LeggeSommatorie separately.
        Sql$ = "SELECT Movimenti.cfp,Movimenti.conto," _
        & "Sum(Movimenti.ImpoDare) AS SommaDiImpoDare, Sum(Movimenti.ImpoAvere) AS SommaDiImpoAvere"
        Sql$ = Sql$ & " FROM Movimenti LEFT JOIN Articoli ON (Movimenti.Articolo = Articoli.Articolo)"
        Sql$ = Sql$ & " WHERE " & Ge.Cw("Articoli.dt", ">=", DaData)
        Sql$ = Sql$ & " AND " & Ge.Cw("Articoli.dt", "<=", AaData)
        Sql$ = Sql$ & " AND " & Ge.Cw("Articoli.CausaleArt", "<>", "APE")
        Sql$ = Sql$ & " AND " & Ge.Cw("Articoli.CausaleArt", "<>", "APEX")
        Sql$ = Sql$ & " GROUP BY Movimenti.CFP, Movimenti.Conto"
        RsSaldi1.Open(db, Sql$)
        Dim TotDare As Decimal, TotAvere As Decimal, Imponibile As Decimal, totImpDaContr As Decimal
        Dim CodMastro As Boolean

        'APERTURA  leggo anagrafiche vs piano dei conti =====================
        Dim Rs As New MdbSQL.Recordset 'lista dei mastri del piano dei conti
        ' Only masters whose patrecon is "E" are closed, and they are read in code order.
        Sql$ = "SELECT Cod, patrecon,DESCRIZIONE FROM MASTRI where " & Ge.Cw("patrecon", "=", "E") & " ORDER BY COD"
        Rs.Open(db, Sql$, False, "", Nothing, False, True)
        While Rs.NoMatch = False

            'lista le anagrafiche con CFP=P
            Dim Ra As New MdbSQL.Recordset
            ' Sub-accounts are picked by string range under the master code. Master "60" selects
            ' codes from "60" up to "60.zzzzzzzz".
            Sql$ = "SELECT Cod,CFP, ContoRiepCF FROM ANAGRAFICHE WHERE CFP='P' "
            Sql$ = Sql$ & " and " & Ge.Cw("COD", ">=", Rs.Field("COD").Value) & " AND " & Ge.Cw("COD", "<=", Rs.Field("COD").Value + ".zzzzzzzz")
            Sql$ = Sql$ & " ORDER BY COD"
            Ra.Open(db, Sql$, False, "", Nothing, False, True)
            Dim CodConto$
            While Ra.NoMatch = False
                ' Only accounts whose ContoRiepCF is "P" are balanced and closed.
                If Ra.Field("CONTORIEPCF").Value = "P" Then

                    CodConto$ = Ra.Field("cod").Value
                    ' The account's balance is taken from Imponibile as it stands after this call,
                    ' using both sets of sums.
                    FunzioniComuni.LeggeSommatorie(TotDare, TotAvere, totImpDaContr, Imponibile, RsSaldi, RsSaldi1, Ra, CodMastro)

                    ' Zero balances post nothing. For a non-zero balance, 1500 debits the
                    ' profit/loss account and credits this account 1500, while -200 is swapped
                    ' inside CreaArticoloxxx to a 200 debit on this account.
                    If Imponibile <> 0 Then
                        If TipoApertChius = "ChiusEconomici" Then
                            CreaArticoloxxx("ChiusEcon", "P", ContoProfittiPerdite.Value, "P", Ra.Field("COD").Value, Imponibile, CausaleC90.Value, "",
                                          DtRegChiusEconomici.Value, Me.AnnoX.Value, RsMov, RsArt, Nprot&, db)
                        End If
                        ' Nprot is updated by reference in CreaArticoloxxx, so it holds the
                        ' protocol just assigned.
                        Art9999& = Nprot&
                        If Art0& = 0 Then Art0& = Nprot&
                        ' The signed balances offset each other, so 1500 and -200 give a TotN of
                        ' 1300.
                        TotN = TotN + Imponibile 'totNavere
                    End If
                End If
                Ra.MoveNext()
            End While
            Ra.Dispose()
            Rs.MoveNext()
        End While
        Rs.Dispose()
        RsSaldi.Dispose()
        RsSaldi1.Dispose()

        ' Moves the net total from the profit/loss account to the result account, with the sign
        ' deciding which side is debited. The entry is written even when TotN is zero.
        If TipoApertChius = "ChiusEconomici" Then
            CreaArticoloxxx("ChiusPP", "P", ContoUtilePerdita.Value, "P", ContoProfittiPerdite.Value, TotN, CausaleC80.Value, "",
                     DtRegChiusEconomici.Value, Me.AnnoX.Value, RsMov, RsArt, Nprot&, db)
            Art9999& = Nprot&
            If Art0& = 0 Then Art0& = Nprot&
        End If

        RsMov.Dispose()
        RsArt.Dispose()

        ' With two entries whose protocols are 41 and 42, the result reads "da N.Protocollo NI 41
        ' a N.Protocollo NI 42".
        Return "da N.Protocollo NI " & Art0&.ToString & _
               "  a N.Protocollo NI " & Art9999&.ToString
    End Function
    ''' <summary>
    ''' Writes one double entry: two Movimenti rows (positions 10 and 20) and one Articoli header
    ''' that share the same article number.
    ''' </summary>
    Private Sub CreaArticoloxxx(ByVal TipoArtCorrelato As String, ByVal CfpD As String, ByVal ContoD As String,
                                ByVal CfpA As String, ByVal ContoA As String, ByVal Importo As Decimal,
                                ByVal CausaleArt As String, ByVal Descrizione As String,
                                ByVal Dt As Date, ByVal Anno As Integer, ByVal RsMov As MdbSQL.Recordset,
                                ByVal RsArt As MdbSQL.Recordset, ByRef Nprot As Long, ByVal db As MdbSQL.Mdb)
        Dim Articolo As Long

        ' A negative amount is made positive and the debit and credit sides swap, so the stored
        ' amounts are never negative.
        If Importo < 0 Then 'se il conto é negativo - inverte
            Importo = Importo * -1
            Dim c$ = CfpD
            Dim Co$ = ContoD
            CfpD = CfpA
            ContoD = ContoA
            CfpA = c$
            ContoA = Co$
        End If
        ' The article number is one more than the value UltimoValore returns. The caller holds the
        ' "articoli" lock for the whole run.
        Articolo& = db.UltimoValore("Articoli", "Articolo") + 1
        ' The protocol year comes from AnnoX rather than the Anno parameter. Every call in this
        ' class passes AnnoX for both.
        Nprot = FunzioniComuni.AssegnaNProt(Me.AnnoX.Value, "", "", db)

        ' Debit row, with the credit account stored as its counterpart.
        RsMov.AddNew()
        RsMov.Field("anno").Value = Anno%
        RsMov.Field("articolo").Value = Articolo&
        RsMov.Field("cfp").Value = CfpD$
        RsMov.Field("conto").Value = ContoD$
        RsMov.Field("impodare").Value = Importo
        RsMov.Field("impoavere").Value = 0
        RsMov.Field("CFPControp").Value = CfpA$
        RsMov.Field("ContoControp").Value = ContoA$
        RsMov.Field("DiversiControp").Value = False
        RsMov.Field("posi").Value = 10
        RsMov.Update()
        ' Credit row, mirroring the debit row with the counterpart fields reversed.
        RsMov.AddNew()
        RsMov.Field("anno").Value = Anno%
        RsMov.Field("articolo").Value = Articolo&
        RsMov.Field("cfp").Value = CfpA$
        RsMov.Field("conto").Value = ContoA$
        RsMov.Field("impodare").Value = 0
        RsMov.Field("impoavere").Value = Importo
        RsMov.Field("CFPControp").Value = CfpD$
        RsMov.Field("ContoControp").Value = ContoD$
        RsMov.Field("DiversiControp").Value = False
        RsMov.Field("posi").Value = 20
        RsMov.Update()

        ' The header repeats the debit/credit pair and tags the entry with TipoArtCorrelato
        ' ("ChiusEcon" or "ChiusPP"). DtDoc is copied from the registration date.
        RsArt.AddNew()
        RsArt.Field("anno").Value = Anno%
        RsArt.Field("articolo").Value = Articolo&
        RsArt.Field("riva").Value = ""
        RsArt.Field("nprot").Value = Nprot
        RsArt.Field("est").Value = ""
        RsArt.Field("Dt").Value = Dt 'data reg.
        RsArt.Field("DtDoc").Value = RsArt.Field("Dt").Value
        RsArt.Field("causaleart").Value = CausaleArt
        RsArt.Field("descrizione").Value = Descrizione
        RsArt.Field("ArtCorrelato").Value = 0
        RsArt.Field("TipoArtCorrelato").Value = TipoArtCorrelato
        RsArt.Field("CfpD").Value = CfpD$
        RsArt.Field("ContoD").Value = ContoD$
        RsArt.Field("CfpA").Value = CfpA$
        RsArt.Field("ContoA").Value = ContoA$
        RsArt.Update()

    End Sub


End Class
