''' <summary>
''' Carries the balance-sheet account balances of one accounting period into opening entries for the
''' new year and, when Definitivo is ticked, into matching closing entries for the old year. Init
''' must run first: it opens db, passes it to the form's controls and loads the counterpart accounts
''' and the closing causale from the "ChiusureAperture" settings. The confirm click validates the
''' input, asks for confirmation and then, under a lock on articoli and one transaction, deletes
''' earlier automatic openings and calls LeggeSaldi_e_CreaRegistrazioni once or twice. That function
''' walks the mastri and their accounts and calls CreaArticolo for each nonzero balance, which
''' writes one article with a debit and a credit movement. Definitivo_zChange picks the opening
''' causale (APE or APEX) that the confirm click checks and posts with.
''' </summary>
Public Class ChiusuraPatrimoniali1

    Private EN As New MdbSQL.Mengine
    Private db As New MdbSQL.Mdb
    Private Ge As New GeneralCls.GeneralCls

    ''' <summary>
    ''' The confirm click reads these two dates as the period whose balances are summed; nothing in
    ''' this class assigns them.
    ''' </summary>
    Public EsercizioContabileDaData As Date
    Public EsercizioContabileAaData As Date

    Public FrmChius As Chius
    Private Shared myLogger As Extensions.Logger = Utility.LOGGERINIT.myLogger


    Public Sub Init()

        ' Records this form's title as the open settings form; FormClosing clears it again.
        FunzioniComuni.FormImpostazioniAperto = Me.Text
        db.Open(EN, FunzioniComuni.DbDitta.StrConn, My.Forms.Start, Me, Nothing)
        Ge.SettaDbSuTuttiGliRt(Me, db)

        ' CausaleApertura is not loaded here; its value comes from Definitivo_zChange.
        ContropApertPatrimoniali.Value = Ge.ReadINIfile(db, "ChiusureAperture", "ContropApertPatrimoniali")
        ContropApertPatrimoniali.Value = Ge.ReadINIfile(db, "ChiusureAperture", "ContropApertPatrimoniali")
        ContropChiusPatrimoniali.Value = Ge.ReadINIfile(db, "ChiusureAperture", "ContropChiusPatrimoniali")
        CausaleChiusPatrimoniali.Value = Ge.ReadINIfile(db, "ChiusureAperture", "CausaleChiusPatrimoniali")


    End Sub

    Private Sub StMov_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Releases db opened in Init and clears the open-form marker set there.
    ''' </summary>
    Private Sub StMov_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        db.mClose()
        FunzioniComuni.FormImpostazioniAperto = ""
    End Sub


    Private Sub EsercizioContabileX_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles EsercizioContabileX.Trovato

    End Sub
    Private Sub PConfermaApertPatrimoniali_Click(sender As Object, e As EventArgs) Handles PConfermaApertPatrimoniali.Click


        Dim r As New MdbSQL.Recordset
        ' Scans the years in start-date order for one whose Dal equals the chosen opening date
        ' exactly; for example, an opening date of 2 January does not match a year that starts on
        ' 1 January.
        r.Open(db, "Select * from EserciziContabili order by Dal")
        While Not r.NoMatch

            If CDate(r.Field("dal").Value) = DtRegApertPatrimoniali.Value Then Exit While

            r.MoveNext()

        End While

        ' NoMatch after the loop means the scan ran past the last year without finding that start
        ' date.
        If r.NoMatch = True Then
            MsgBox("impossibile trasportare i saldi di apertura su di un esercizio contabile non esistente", MsgBoxStyle.Exclamation)
            r.Dispose()
            Exit Sub
        End If
        r.Dispose()

        'manca anno inserito
        If db.Esiste("anni", "anno", AnnoNuovoEsercizio.Value) = False Then
            MsgBox("Attenzione: manca anno " + Year(DtRegApertPatrimoniali.Value).ToString + "impossibile trasportare saldi apertura",
                   MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        'in apertura manca contropartita
        If FunzioniComuni.EsisteConto("P", ContropApertPatrimoniali, db, Me) = False Then
            MsgBox("inserire contropartita apertura", MsgBoxStyle.Information)
            Exit Sub
        End If


        'manca causale apertura
        If db.Esiste("CAUSALIART", "COD", CausaleApertura.Value) = False Then
            MsgBox("Manca causale fissa APE o APEX per apertura", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' The closing counterpart, the closing causale and the journal check matter only when
        ' closing entries will also be written.
        If Definitivo.Value = True Then

            If FunzioniComuni.EsisteConto("P", ContropChiusPatrimoniali, db, Me) = False Then
                MsgBox("inserire contropartita chiusura", MsgBoxStyle.Information)
                Exit Sub
            End If


            'provenienza codice causale manca
            If db.Esiste("CAUSALIART", "COD", CausaleChiusPatrimoniali.Value) = False Then
                MsgBox("inserire causale chiusura", MsgBoxStyle.Information)
                Exit Sub
            End If

            ' Stops if GiaStampSuGiornale reports the closing date for AnnoX as already on the
            ' journal.
            If FunzioniComuni.GiaStampSuGiornale(DtRegChiusPatrimoniali.Value, AnnoX.Value, False, Me.Text, db) = True Then Exit Sub

        End If

        Dim StrMess As String = PConfermaApertPatrimoniali.Text

        ' Adds a warning to the confirmation text when earlier provisional openings exist in the
        ' new year; EliminaArticoliAperturaAutomatica deletes them below.
        If FunzioniComuni.VerifSeCiSonoRegistrazioniAutomaticheChiusura("AperProvv", NuovoEsercizioDaData.Value, NuovoEsercizioAaData.Value, db) = True Then
            StrMess += vbLf + vbLf + "(le scritture di apertura provvisoria verranno eliminate e sostituite)"
        End If

        Dim TRis As Object
        Dim StrTxtPrimaDiCreare As String
        Dim StrTxtChiusDopoCreare As String
        ' DefaultButton2 makes No the default answer, so pressing Enter cancels.
        If MsgBox(StrMess, MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question) = vbNo Then Exit Sub

        Me.Cursor = Cursors.WaitCursor

        ' The lock is taken before the transaction and released in Finally, so it is freed after
        ' both commit and rollback.
        db.LockTabella("articoli")
        db.TransactionBegin()
        Try

            ' Deletes earlier automatic openings first, so running this again replaces them
            ' instead of adding a second set.
            EliminaArticoliAperturaAutomatica(NuovoEsercizioDaData.Value, NuovoEsercizioAaData.Value)
            ' Both calls read balances from the same source period; the opening run comes first,
            ' and the closing run is added only for a definitive close.
            StrTxtPrimaDiCreare = LeggeSaldi_e_CreaRegistrazioni(EsercizioContabileDaData, EsercizioContabileAaData, "ApertPatrimoniali") + " dei movimenti non iva"
            StrTxtChiusDopoCreare = ""

            If Definitivo.Value = True Then
                StrTxtPrimaDiCreare = "- Apertura " + StrTxtPrimaDiCreare
                StrTxtChiusDopoCreare = "- Chiusura " + LeggeSaldi_e_CreaRegistrazioni(EsercizioContabileDaData, EsercizioContabileAaData, "ChiusPatrimoniali") + " dei movimenti non iva"
            End If
            db.TransactionCommit()
        Catch ex As Exception
            db.TransactionRollback()
            Me.Cursor = Cursors.Default
            Throw
        Finally
            db.UnLockTabella("articoli")
        End Try

        System.Threading.Thread.Sleep(3000)
        Me.Cursor = Cursors.Default
        ' Shows the protocol ranges returned by the calls above, closing line first.
        TRis = MsgBox(Me.Text + vbLf + vbLf + "CREATE SCRITTURE CONTABILI: " + vbLf + StrTxtChiusDopoCreare + vbLf + StrTxtPrimaDiCreare)

        Me.Close()

    End Sub


    ''' <summary>
    ''' Removes every article in the date range tagged "Aperture" by CreaArticolo, together with its
    ''' movements; articles with other tags are kept.
    ''' </summary>
    Private Sub EliminaArticoliAperturaAutomatica(DaData As Date, AaData As Date)
        Dim Str As String
        Dim r As New MdbSQL.Recordset
        Str = "Select Articolo, Anno, ID from Articoli "
        Str += " where " + Ge.Cw("dt", ">=", DaData) + " and " + Ge.Cw("dt", "<=", AaData)
        Str += " and " + Ge.Cw("TipoArtCorrelato", "=", "Aperture")
        r.Open(db, Str)
        If r.NoMatch = False Then
            While Not r.NoMatch
                ' Movements belong to an article through the pair anno plus articolo, so both
                ' fields are matched.
                Str = "Delete from MOVIMENTI  where " + Ge.Cw("anno", "=", r.Field("anno").Value)
                Str += " and " + Ge.Cw("Articolo", "=", r.Field("articolo").Value)
                db.Execute(Str, True)
                ' After deleting the current row, the loop moves back to the first remaining row;
                ' it ends when none are left.
                r.Delete()
                r.MoveFirst()
            End While
        End If
        r.Dispose()
    End Sub

    ''' <summary>
    ''' Sums the period's movements per CFP and account, then for every account under the mastri
    ''' chosen by TipoApertChius posts each nonzero balance through CreaArticolo, and returns the
    ''' first and last protocol numbers used.
    ''' </summary>
    Private Function LeggeSaldi_e_CreaRegistrazioni(DaData As Date, AaData As Date, TipoApertChius As String) As String
        'Come apertura 10/06/2017
        '======================================
        'dt scelta dall'utente su di un diloogo,il default può essere la dt della prima registrazione di chiusura fatta
        'da fare 2 articoli di apertura PER OGNI MOV avenorio i saldi:
        ' 1 dare conto xx di chiusura 
        ' 2 avere conto xx di apertura
        If TipoApertChius <> "ChiusEconomici" And TipoApertChius <> "ApertPatrimoniali" And TipoApertChius <> "ChiusPatrimoniali" Then
            MsgBox("TipoApertChius " + TipoApertChius + " errato")
        End If
        Dim SommaControlloApertura As Decimal = 0

        Dim n1, n2 As Long
        n1 = 0
        n2 = 0
        Dim Nprot As Long

        Dim RsMov As New MdbSQL.Recordset
        ' Opens both tables with a condition that is never true, so they start empty and serve
        ' only as targets for CreaArticolo to add rows to, shared across every call.
        RsMov.Open(db, "select * from movimenti where 1=0")
        Dim Rsart As New MdbSQL.Recordset
        Rsart.Open(db, "Select * from Articoli where 1=0", True)

        '11/05/2012 conto ripcf
        'T1,T2,Tab,Sheet cambiano con tipo chiusura
        '----------------------------------------
        Dim StrAnd1, Str As String
        ' rSald1 sums only articles with causale APE or APEX; it is also grouped by causale, so an
        ' account with both kinds has two rows.
        Str = "SELECT Movimenti.cfp,Movimenti.conto, Sum(Movimenti.ImpoDare) AS SommaDiImpoDare, Sum(Movimenti.ImpoAvere) AS SommaDiImpoAvere"
        Str += " FROM Movimenti LEFT JOIN Articoli ON (Movimenti.Articolo = Articoli.Articolo)"
        Str += " WHERE " + Ge.Cw("Articoli.dt", ">=", DaData)
        Str += " AND " + Ge.Cw("Articoli.dt", "<=", AaData)
        Str += " AND ( " + Ge.Cw("Articoli.CausaleArt", "=", "APE")
        Str += " or " + Ge.Cw("Articoli.CausaleArt", "=", "APEX") + ")"
        Str += " GROUP BY Movimenti.CFP, Movimenti.Conto, Articoli.CausaleArt"
        Dim rSald1 As New MdbSQL.Recordset
        rSald1.Open(db, Str)

        'leggo saldi movimenti no causali APE
        Dim rSald2 As New MdbSQL.Recordset
        ' rSald2 sums all other causali in the same date range, so together the two sets cover the
        ' period's movements.
        Str = "SELECT Movimenti.cfp,Movimenti.conto,Sum(Movimenti.ImpoDare) AS SommaDiImpoDare, Sum(Movimenti.ImpoAvere) AS SommaDiImpoAvere"
        Str += " FROM Movimenti LEFT JOIN Articoli ON (Movimenti.Articolo = Articoli.Articolo)"
        Str += " WHERE " + Ge.Cw("Articoli.dt", ">=", DaData)
        Str += " AND " + Ge.Cw("Articoli.dt", "<=", AaData)
        Str += " AND " + Ge.Cw("Articoli.CausaleArt", "<>", "APE")
        Str += " AND " + Ge.Cw("Articoli.CausaleArt", "<>", "APEX")
        Str += " GROUP BY Movimenti.CFP, Movimenti.Conto"
        rSald2.Open(db, Str)


        ' im, ip, tm and tp are filled by LeggeSommatorie on every call; only ip is used below as
        ' the amount to post.
        Dim im, ip, tm, tp As Decimal '01 02 03 04
        Dim Prima As Boolean

        Dim R As New MdbSQL.Recordset

        ' Profit-and-loss mastri use patrecon "E"; both patrimonial modes take mastri with "P" or
        ' "O".
        If TipoApertChius = "ChiusEconomici" Then
            Str = "SELECT Cod, patrecon,DESCRIZIONE FROM MASTRI where " + Ge.Cw("patrecon", "=", "E") + " ORDER BY COD"
        End If
        If TipoApertChius = "ApertPatrimoniali" Or TipoApertChius = "ChiusPatrimoniali" Then
            Str = "SELECT Cod,patrecon, DESCRIZIONE FROM MASTRI where (" + Ge.Cw("patrecon", "=", "P") + " OR " + Ge.Cw("patrecon", "=", "O") + ") ORDER BY COD"
        End If

        R.Open(db, Str, False, "", Nothing, False, True, Nothing, 30)

        While Not R.NoMatch
            'legge tutti i rapporti controllo
            Dim Rpass As New MdbSQL.Recordset
            ' Takes the CFP 'P' accounts whose code lies between the mastro code and that code
            ' followed by ".zzzzzzzz"; for mastro "01" this includes "01" and "01.05" but not
            ' "02.01".
            Str = "SELECT Cod,CFP, ContoRiepCF FROM ANAGRAFICHE WHERE CFP='P' "
            Str += " and " + Ge.Cw("COD", ">=", R.Field("COD").Value)
            Str += " AND " + Ge.Cw("COD", "<=", R.Field("COD").Value + ".zzzzzzzz")
            Str += " ORDER BY COD"
            Rpass.Open(db, Str, False, "", Nothing, False, True, Nothing, 30)

            While Not Rpass.NoMatch

                ' When ContoRiepCF is "P", the balance is read on the account row itself;
                ' otherwise it is read separately for each ANAGRAFICHE row whose conto is this
                ' account code.
                If Rpass.Field("CONTORIEPCF").Value = "P" Then
                    Dim codrip As String = CType(Rpass.Field("cod").Value, String)


                    FunzioniComuni.LeggeSommatorie(tm, tp, im, ip, rSald1, rSald2, Rpass, Prima)
                    ' A zero balance creates no entry and uses no protocol number.
                    If ip <> 0 Then

                        If TipoApertChius = "ApertPatrimoniali" Then

                            'creo articolo di apertura
                            CreaArticolo("Aperture", "P", CType(Rpass.Field("COD").Value, String),
                                     "P", ContropApertPatrimoniali.Value, ip, CausaleApertura.Value, "", DtRegApertPatrimoniali.Value, AnnoNuovoEsercizio.Value, RsMov, Rsart, Nprot)

                        End If

                        If TipoApertChius = "ChiusPatrimoniali" Then

                            'creo movimento di chiusura
                            CreaArticolo("ChiusPatr", "P", ContropChiusPatrimoniali.Value,
                                            "P", CType(Rpass.Field("COD").Value, String), ip, CausaleChiusPatrimoniali.Value, "", DtRegChiusPatrimoniali.Value, AnnoX.Value, RsMov, Rsart, Nprot)

                        End If


                        ' n1 is set only once, by the first entry that creates a protocol number,
                        ' and n2 follows the latest one, so together they give the range in the
                        ' result.
                        n2 = Nprot
                        If n1 = 0 Then n1 = Nprot
                        SommaControlloApertura = SommaControlloApertura + ip

                    End If

                Else

                    Dim RsAnagrafiche As New MdbSQL.Recordset

                    Str = "select Cod,CFP, ContoRiepCF from anagrafiche "
                    Str += " Where " + Ge.Cw("conto", "=", Rpass.Field("cod").Value)
                    Str += " order by cod"
                    RsAnagrafiche.Open(db, Str, False, "", Nothing, False, True, Nothing, 30)

                    While Not RsAnagrafiche.NoMatch
                        FunzioniComuni.LeggeSommatorie(tm, tp, im, ip, rSald1, rSald2, RsAnagrafiche, Prima)
                        If ip <> 0 Then

                            '007
                            'se è chiusura passivi attivi all'anagrafica si deve dare come controporte il conto ripcf

                            If TipoApertChius = "ChiusEconomici" Then
                                ' This only shows a message; in this mode no entry is created for
                                ' the customer or supplier.
                                MsgBox("non dovrebbero esserci clienti o fornitori collegati ad un conto economico")
                            End If

                            If TipoApertChius = "ApertPatrimoniali" Then

                                'creo articolo di apertura
                                CreaArticolo("Aperture", RsAnagrafiche.Field("CFP").Value, RsAnagrafiche.Field("COD").Value,
                                         "P", ContropApertPatrimoniali.Value, ip, CausaleApertura.Value, "", DtRegApertPatrimoniali.Value, AnnoNuovoEsercizio.Value, RsMov, Rsart, Nprot)

                            End If

                            If TipoApertChius = "ChiusPatrimoniali" Then

                                'creo movimento di chiusura
                                CreaArticolo("ChiusPatr", "P", ContropChiusPatrimoniali.Value,
                                             RsAnagrafiche.Field("CFP").Value, RsAnagrafiche.Field("COD").Value, ip, CausaleChiusPatrimoniali.Value, "", DtRegChiusPatrimoniali.Value, AnnoX.Value, RsMov, Rsart, Nprot)

                            End If


                            n2 = Nprot
                            If n1 = 0 Then n1 = Nprot
                            SommaControlloApertura = SommaControlloApertura + ip

                        End If
                        RsAnagrafiche.MoveNext()
                    End While
                    RsAnagrafiche.Dispose()
                End If
                Rpass.MoveNext()
            End While

            Rpass.Dispose()

            R.MoveNext()
        End While

        R.Dispose()
        rSald1.Dispose()
        rSald2.Dispose()
        RsMov.Dispose()
        Rsart.Dispose()

        ' If no balance was posted, both numbers stay 0.
        Return "da N.Protocollo NI " + n1.ToString + "  a N.Protocollo NI " + n2.ToString

    End Function


    ''' <summary>
    ''' Writes one balanced article: the debit movement (posi 10) and the credit movement (posi 20)
    ''' each name the other side as counterpart, and the article header repeats both sides. It runs
    ''' inside the caller's transaction, while the caller holds its lock on articoli.
    ''' </summary>
    Private Sub CreaArticolo(ByVal TipoArtCorrelato As String, ByVal CfpD As String, ByVal ContoD As String, ByVal CfpA As String, ByVal ContoA As String, ByVal Importo As Decimal, _
                             ByVal CausaleArt As String, ByVal Descrizione As String, ByVal Dt As Date, ByVal Anno As Integer, _
                             ByVal RsMov As MdbSQL.Recordset, ByVal RsArt As MdbSQL.Recordset, ByRef Nprot As Long)

        Dim articoloE As Long
        ' A negative amount swaps the debit and credit sides and is made positive; for example,
        ' -200 with debit A and credit B is written as 200 with debit B and credit A.
        If Importo < 0 Then
            Dim vCfp As String = CfpD
            Dim vConto As String = ContoD
            CfpD = CfpA
            ContoD = ContoA
            CfpA = vCfp
            ContoA = vConto
            Importo *= -1
        End If


        ' The new article number is the value returned by UltimoValore plus one.
        articoloE = db.UltimoValore("Articoli", "Articolo") + 1
        ' Each article gets its own protocol number for Anno, handed back through Nprot for the
        ' caller's range.
        Nprot = FunzioniComuni.AssegnaNProt(Anno, "", "", db)


        RsMov.AddNew()
        RsMov.Field("anno").Value = Anno
        RsMov.Field("articolo").Value = articoloE
        RsMov.Field("cfp").Value = CfpD
        RsMov.Field("conto").Value = ContoD

        RsMov.Field("impodare").Value = Importo
        RsMov.Field("impoavere").Value = 0

        RsMov.Field("CFPControp").Value = CfpA
        RsMov.Field("ContoControp").Value = ContoA
        RsMov.Field("DiversiControp").Value = False

        RsMov.Field("posi").Value = 10
        RsMov.Update()


        RsMov.AddNew()
        RsMov.Field("anno").Value = Anno
        RsMov.Field("articolo").Value = articoloE
        RsMov.Field("cfp").Value = CfpA
        RsMov.Field("conto").Value = ContoA

        RsMov.Field("impodare").Value = 0
        RsMov.Field("impoavere").Value = Importo

        RsMov.Field("CFPControp").Value = CfpD
        RsMov.Field("ContoControp").Value = ContoD
        RsMov.Field("DiversiControp").Value = False

        RsMov.Field("posi").Value = 20
        RsMov.Update()


        RsArt.AddNew()
        RsArt.Field("anno").Value = Anno
        RsArt.Field("articolo").Value = articoloE
        RsArt.Field("riva").Value = ""          'regolare iva
        RsArt.Field("nprot").Value = Nprot
        RsArt.Field("est").Value = ""       'eventuale estensione documento di origine
        RsArt.Field("Dt").Value = Dt    'data registrazione
        ' The document date is set equal to the posting date.
        RsArt.Field("DtDoc").Value = RsArt.Field("Dt").Value
        RsArt.Field("causaleart").Value = CausaleArt
        RsArt.Field("descrizione").Value = Descrizione

        RsArt.Field("ArtCorrelato").Value = 0
        ' EliminaArticoliAperturaAutomatica selects on this tag, so "Aperture" articles are
        ' removed on a later run and "ChiusPatr" articles are not.
        RsArt.Field("TipoArtCorrelato").Value = TipoArtCorrelato

        RsArt.Field("CfpD").Value = CfpD
        RsArt.Field("ContoD").Value = ContoD
        RsArt.Field("CfpA").Value = CfpA
        RsArt.Field("ContoA").Value = ContoA

        RsArt.Update()

    End Sub

    Private Sub ContropApertPatrimoniali_zBinocolo() Handles ContropApertPatrimoniali.zBinocolo
        FunzioniComuni.ContoZbinocolo(ContropApertPatrimoniali, True)
    End Sub

    Private Sub ContropApertPatrimoniali_zTrePtPremuto() Handles ContropApertPatrimoniali.zTrePtPremuto
        FunzioniComuni.ApreAnagrafiche("P", ContropApertPatrimoniali.Value, Me.MdiParent)

    End Sub
    ''' <summary>
    ''' A definitive run posts openings with APE and shows the closing fields; a non-definitive run
    ''' uses APEX and hides them, and the confirm click then skips the closing checks and entries.
    ''' </summary>
    Private Sub Definitivo_zChange(ByVal Valore As Object, ByVal ValorePrec As Object) Handles Definitivo.zChange
        If Definitivo.Value = True Then
            CausaleApertura.Value = "APE"
            FrameChiusPatrimoniali.Visible = True
        Else
            CausaleApertura.Value = "APEX"
            FrameChiusPatrimoniali.Visible = False
        End If
    End Sub

    Private Sub ContropChiusPatrimoniali_zBinocolo() Handles ContropChiusPatrimoniali.zBinocolo
        FunzioniComuni.ContoZbinocolo(ContropChiusPatrimoniali, True)
    End Sub

    Private Sub CausaleChiusPatrimoniali_Trovato(ID As Long, Descr As String, CampoIngresso As String) _
      Handles CausaleChiusPatrimoniali.Trovato

    End Sub
    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Panel1.Paint

    End Sub
End Class
