' Lists container stock movements in a grid, grouped by product code, with a running balance for
' each code. Loading the form opens the company database, reads the decimal settings and fills the
' date and product ranges. Pressing pVisualizzaSuGriglia empties TmpGrMovimentiPerProdotto, then
' LeggeAnagraficaProdotti walks the selected container codes. For each code with movements,
' LeggeMovPerProdotto writes a header (IntestaConto), the detail rows and a closing total
' (ChiudeConto) into that table, and the grid form reads the table back. The shared db connection
' is opened on load and closed when the form closes, so every query here depends on that order.
Imports MdbSQL
Imports MpuRe2
Imports Extensions
Public Class MovimentiContenitori

    Private Const Tabe As String = "Articoli"

    Private EN As New Mengine
    Private db As New Mdb
    Private Ge As New GeneralCls.GeneralCls
    Private SuGriglia As Boolean
    Private DecP As Integer
    Private DecQ As Integer
    Private Shared FormLogger As Logger = Utility.LOGGERINIT.myLogger

    Private Sub MovimentiContenitori_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        McHelp1.zCaption = "clicca qui per istruzioni su " & Me.Text
        ' db is opened first because every later step, including the INI reads and the code
        ' lookups, goes through this connection.
        db.Open(EN, FunzioniComuni.DbDitta.StrConn, Start, Me)
        Ge.SettaDbSuTuttiGliRt(Me, db)

        ' DecQ is later paired with the Carico, Scarico and Giacenza grid columns; Val turns a
        ' missing or non-numeric setting into 0.
        DecQ = Val(Ge.ReadINIfile(db, "ImpostazioniVarie", "DecQ"))
        DecP = Val(Ge.ReadINIfile(db, "ImpostazioniVarie", "DecP"))

        ' The movement start date and the DaData/AaData period are passed to the shared helper
        ' with the "CS" code before the product range is chosen.
        FunzioniComuni.RestPrimaEdUltimaDataMovMag(DataInizioMovMag.Value, DaData.Value, AaData.Value, "CS", db)

        ' Simulating the click fills the product range with the container codes, so the form opens
        ' ready to list all of them.
        pTutti.PerformClick()

    End Sub

    ''' <summary>
    ''' Closes the connection opened in Load.
    ''' </summary>
    Private Sub MovimentiContenitori_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        db.mClose()
    End Sub

    Private Sub pTutti_Click(sender As Object, e As EventArgs) Handles pTutti.Click
        ' The range bounds are the first and last Cod that PrimoValore and UltimoValore return
        ' from CodiciRiga under the contenitore condition.
        DaProdotto.Value = db.PrimoValore("CodiciRiga", "Cod", "contenitore", True)
        AaProdotto.Value = db.UltimoValore("CodiciRiga", "Cod", New Object() {"contenitore", True}, False)
    End Sub

    Private Sub AaProdotto_zBinocolo() Handles AaProdotto.zBinocolo
        FunzioniComuni.ContoZbinocolo(AaProdotto, True)
    End Sub
    Private Sub DaProdotto_zBinocolo() Handles DaProdotto.zBinocolo
        FunzioniComuni.ContoZbinocolo(DaProdotto, True)
    End Sub

    Private Sub pVisualizzaSuGriglia_Click(sender As Object, e As EventArgs) Handles pVisualizzaSuGriglia.Click
        Dim RsTmpGrMovimentiPerProdotto As New MdbSQL.Recordset
        ' Balances are rebuilt from DataInizioMovMag onward, so a period starting before that date
        ' has no opening stock to carry and is refused.
        If DaData.Value < DataInizioMovMag.Value Then
            MsgBox("Da data=" & Ge.DtToString(DaData.Value) & " non può essere antecedente la data inizio movimentazione=" & Ge.DtToString(DataInizioMovMag.Value), MsgBoxStyle.Information)
            Exit Sub
        End If
        Cursor = Cursors.WaitCursor
        Dim StX As New Mpu
        ' Truncating first means each run shows only the rows built now; the "where 1=0" recordset
        ' loads no data and is used only to append rows.
        db.Execute("Truncate Table TmpGrMovimentiPerProdotto", True)
        RsTmpGrMovimentiPerProdotto.Open(db, "select * from TmpGrMovimentiPerProdotto where 1=0", False, "", Nothing, False, False, Nothing, 30)
        SuGriglia = True
        LeggeAnagraficaProdotti(RsTmpGrMovimentiPerProdotto, StX)
        RsTmpGrMovimentiPerProdotto.Dispose()

        Cursor = Cursors.Default

        Dim st As String = ""
        ' An empty AaProdotto means one product, so the title shows its code and description;
        ' otherwise it shows the code range.
        If AaProdotto.Value = "" Then
            st = Me.Text + " " + DaProdotto.Value + " " + db.RicTabN("codiciriga", "descrizione", "cod", DaProdotto.Value)
        Else
            st = Me.Text + " da " + DaProdotto.Value + " a " + AaProdotto.Value
        End If
        If SoloVettore.Value <> "" Then
            Dim Ds As String = db.RicTabN("wVettori", "descrizione", "cod", SoloVettore.Value)
            ' Line breaks in the carrier description become spaces and only its first 40
            ' characters are kept, so the carrier part of the title stays on one line.
            If Ds.Length > 0 Then
                Ds = Ds.Replace(Chr(13) + Chr(10), " ")
                Ds = Mid(Ds, 1, 40)
            End If
            st = st + "  Vettore " + SoloVettore.Value + " " + Ds
        End If
        If SoloConto.Value <> "" Then
            st = st + Chr(13) + Chr(10) + SoloCFP.Value + " " + SoloConto.Value + " " + db.RicTabN("Anagrafiche", "RagSoc1", "cfp", SoloCFP.Value, "cod", SoloConto.Value)
        End If

        st = st + Chr(13) + Chr(10)
        st = st + "  periodo " + DaData.Value + " - " + AaData.Value.DATE

        st = st + " inizio mov.mag. " + DataInizioMovMag.Value

        FunzioniComuni.ApreVisGriglia(st)
        VisGriglia.GrigliaMov.Db = db
        ' A double click works on TmpGrMovimentiPerProdotto, whose nreg column holds each
        ' movement's articolo value.
        VisGriglia.TabellaPerAprireConDoppioClick.Text = "TmpGrMovimentiPerProdotto"
        ' aspriga is selected so the row kinds written by IntestaConto (2) and ChiudeConto (4)
        ' reach the grid; codiceriga, vettore and DT are renamed to Codice, vet and Data.
        VisGriglia.GrigliaMov.ZRecordSource = "Select tipo, NProt,Codiceriga as Codice,Descrizione,vettore as vet,DT as Data,Carico,Scarico,Giacenza,nreg,id,aspriga from TmpGrMovimentiPerProdotto "
        VisGriglia.GrigliaMov.zValoreIniziale = Nothing
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Carico", DecQ))
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Scarico", DecQ))
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Giacenza", DecQ))
        VisGriglia.Label1.Text = "doppio click per aprire le registrazioni"
        VisGriglia.GrigliaMov.McRefresh1(False)

        VisGriglia.GrigliaMov.Visible = True
    End Sub

    Private Sub LeggeAnagraficaProdotti(ByVal RsTmpGrMovimentiPerProdotto As Recordset, ByVal StX As Mpu)
        Dim Sql As String

        ' Only container codes not flagged NoMovMag are read, in code order, which is also the
        ' order in which their blocks are appended to the temporary table. An empty AaProdotto
        ' turns the range into an exact match on DaProdotto.
        Sql = "select * from CodiciRiga Where 1=1 and contenitore=true"
        If AaProdotto.Value = "" Then
            Sql = Sql & " And " & Ge.Cw("COD", "=", DaProdotto.Value)
        Else
            Sql = Sql & " And " & Ge.Cw("COD", ">=", DaProdotto.Value) & " And " & Ge.Cw("COD", "<=", AaProdotto.Value)
        End If

        Sql = Sql & " And NoMovMag=false "
        Sql = Sql & " order by cod"

        Dim RsCodiciRiga As New MdbSQL.Recordset
        RsCodiciRiga.Open(db, Sql, False, "", Nothing, False, True, Nothing, 30)

        ' Each code has its whole block appended before the loop moves on; NoMatch is the end
        ' test.
        While Not RsCodiciRiga.NoMatch
            LeggeMovPerProdotto(RsCodiciRiga, RsTmpGrMovimentiPerProdotto, StX)
            RsCodiciRiga.MoveNext()
        End While
        RsCodiciRiga.Dispose()
    End Sub

    ''' <summary>
    ''' Splits one code's movements into a pre-period part, summed into TotCarichiPrec and
    ''' TotScarichiPrec, and an in-period part, written one row each with a running Giacenza.
    ''' Example: prior loads of 10 and unloads of 4, then a C of 5 in the period gives Giacenza 11,
    ''' and a later S of 3 gives 8. The total row then shows Carico 15, Scarico 7 and Giacenza 8.
    ''' </summary>
    Private Sub LeggeMovPerProdotto(ByVal RsCodiciRiga As Recordset, ByVal RsTmpGrMovimentiPerProdotto As Recordset, ByVal St As Mpu)
        Dim Sql As String
        Dim Lotto As String
        Dim TotCarichi As Decimal = 0
        Dim TotScarichi As Decimal = 0
        Dim TotCarichiPrec As Decimal = 0
        Dim TotScarichiPrec As Decimal = 0
        Dim Intestato As Boolean
        Dim CiSonoMovimenti As Boolean

        'apre la tabella movimenti ordinata per data
        Dim RsMovMag As New MdbSQL.Recordset

        Sql = "select * from Q_MovimentiPerProdotto "
        Sql = Sql & " where " & Ge.Cw("CodiceRiga", RsCodiciRiga("cod").value)
        ' Rows with an empty CS are excluded; of the rest only "C" and "S" change the totals, and
        ' any other value still yields a detail row with no quantity.
        Sql = Sql & " and CS<>'' "
        ' The lower bound is DataInizioMovMag, not DaData, so movements before the period are
        ' still read to build the opening balance.
        Sql = Sql & " and " & Ge.Cw("dt", ">=", DataInizioMovMag.Value)
        Sql = Sql & " and " & Ge.Cw("dt", "<=", AaData.Value)
        If SoloConto.Value <> "" Then
            Sql = Sql & " and " & Ge.Cw("cfp", "=", SoloCFP.Value)
            Sql = Sql & " and " & Ge.Cw("conto", "=", SoloConto.Value)
        End If

        If SoloVettore.Value <> "" Then
            Sql = Sql & " and " & Ge.Cw("vettore", "=", SoloVettore.Value)
        End If

        ' Date order makes each detail row's Giacenza the balance after that movement.
        Sql = Sql & " ORDER BY DT,Articolo,POSI"

        RsMovMag.Open(db, Sql, False, "", Nothing, False, True, Nothing, 30)

        Intestato = False
        CiSonoMovimenti = False
        While Not RsMovMag.NoMatch

            CiSonoMovimenti = True
            'i movimenti anteriori alla data iniziale vanno nei totali del periodo precedente
            If RsMovMag("dt").value < DaData.Value Then
                'fa il totale
                If RsMovMag("CS").value = "C" Then
                    TotCarichiPrec += RsMovMag("Quantita").value
                End If
                If RsMovMag("CS").value = "S" Then
                    TotScarichiPrec += RsMovMag("Quantita").value
                End If
            Else

                ' The header is written at the first in-period movement because the
                ' previous-period totals are complete by then: every earlier movement sorts before
                ' it.
                If Not Intestato Then
                    IntestaConto(RsCodiciRiga, RsTmpGrMovimentiPerProdotto, TotCarichiPrec, TotScarichiPrec, St)
                    Intestato = True
                End If
                If RsMovMag("CS").value = "C" Then
                    TotCarichi += RsMovMag("Quantita").value
                End If
                If RsMovMag("CS").value = "S" Then
                    TotScarichi += RsMovMag("Quantita").value
                End If
                Dim Des As String
                Des = db.RicTabN("TipiFatture", "Descrizione", "cod", RsMovMag("tipodoc").value)
                Des = Des + Chr(13) + Chr(10) + RsMovMag("conto").value + " " + db.RicTabN("Anagrafiche", "Descrizione1", "cfp", RsMovMag("cfp").value, "cod", RsMovMag("conto").value)
                Des = Des & Chr(13) + Chr(10) & " " & FunzioniComuni.N_e_DT_Doc3(RsMovMag)

                ' An ArtLottoScar of 0 means the lot is on the movement itself; otherwise the lot
                ' comes from the Fatture_r row with Articolo = ArtLottoScar and NL = NLLottoScar.
                If RsMovMag("ArtLottoScar").value = 0 Then
                    Lotto = RsMovMag("Lotto").value
                Else
                    Lotto = db.RicTabN("Fatture_r", "Lotto", "Articolo", RsMovMag("ArtLottoScar").value, "NL", RsMovMag("NLLottoScar").value)
                End If

                'la aggiunge come riga dettaglio alla tabella temporanea
                RsTmpGrMovimentiPerProdotto.AddNew()
                RsTmpGrMovimentiPerProdotto("dt").Value = RsMovMag("Dt").value.DATE

                RsTmpGrMovimentiPerProdotto("Tipo").Value = RsMovMag("tipodoc").value
                ' NProt and est are joined as text, so 15 and "A" give "15A".
                RsTmpGrMovimentiPerProdotto("NProt").Value = (RsMovMag("NProt").value).ToString + RsMovMag("est").value
                RsTmpGrMovimentiPerProdotto("descrizione").Value = Des
                RsTmpGrMovimentiPerProdotto("Lotto").Value = Lotto

                If RsMovMag("CS").value = "C" Then
                    RsTmpGrMovimentiPerProdotto("Carico").Value = RsMovMag("Quantita").value
                End If

                If RsMovMag("CS").value = "S" Then
                    RsTmpGrMovimentiPerProdotto("Scarico").Value = RsMovMag("Quantita").value
                End If

                ' The balance includes the previous-period totals, so the first in-period row
                ' continues from the opening stock.
                RsTmpGrMovimentiPerProdotto("Giacenza").Value = TotCarichi + TotCarichiPrec - (TotScarichi + TotScarichiPrec)
                RsTmpGrMovimentiPerProdotto("Prezzo").Value = RsMovMag("Prezzo").value
                ' sconti keeps only the first 10 characters of the discount string.
                RsTmpGrMovimentiPerProdotto("sconti").Value = Mid(FunzioniComuni.StringaSconti(RsMovMag, db), 1, 10)
                RsTmpGrMovimentiPerProdotto("Importo").Value = RsMovMag("Importo").value
                RsTmpGrMovimentiPerProdotto("Vettore").Value = RsMovMag("Vettore").value
                RsTmpGrMovimentiPerProdotto("nreg").Value = RsMovMag("articolo").value

                RsTmpGrMovimentiPerProdotto.UPDATE()
            End If
            RsMovMag.MoveNext()

        End While
        ' A code whose movements all fall before DaData still gets a header, a previous-period row
        ' and a total showing its opening stock; a code with no movements at all gets no rows.
        If CiSonoMovimenti Then
            If Not Intestato Then
                'quando inizia il movimenti nel periodo esaminato mostra intestazione del conto
                IntestaConto(RsCodiciRiga, RsTmpGrMovimentiPerProdotto, TotCarichiPrec, TotScarichiPrec, St)
            End If
            'quando sono a fine mov. di quel prodotto mostra il totale e salta una riga
            ChiudeConto(RsCodiciRiga, RsTmpGrMovimentiPerProdotto, TotCarichiPrec, TotScarichiPrec, TotCarichi, TotScarichi, St)
        End If
        RsMovMag.Dispose()
    End Sub

    ''' <summary>
    ''' The header row carries the code, a description starting with a line break, and AspRiga 2.
    ''' </summary>
    Private Sub IntestaConto(ByVal RsCodiciRiga As Recordset, ByVal RsTmpGrMovimentiPerProdotto As Recordset, ByVal TotCarichiPrec As Decimal, ByVal TotScarichiPrec As Decimal, ByVal St As Mpu)
        'definisce la riga dell'intestazione movimenti

        RsTmpGrMovimentiPerProdotto.AddNew()
        RsTmpGrMovimentiPerProdotto("CodiceRiga").Value = RsCodiciRiga("cod").value
        RsTmpGrMovimentiPerProdotto("Descrizione").Value = Chr(13) + Chr(10) + db.RicTabN("CODICIRIGA", "descrizione", "cod", RsCodiciRiga("cod").value)
        RsTmpGrMovimentiPerProdotto("AspRiga").Value = 2
        RsTmpGrMovimentiPerProdotto.UPDATE()

        ' The previous-period row is skipped when both prior totals are zero.
        If TotCarichiPrec <> 0 Or TotScarichiPrec <> 0 Then
            RsTmpGrMovimentiPerProdotto.AddNew()
            RsTmpGrMovimentiPerProdotto("descrizione").Value = "periodo precedente"
            RsTmpGrMovimentiPerProdotto("Carico").Value = TotCarichiPrec
            RsTmpGrMovimentiPerProdotto("Scarico").Value = TotScarichiPrec
            RsTmpGrMovimentiPerProdotto("Giacenza").Value = TotCarichiPrec - TotScarichiPrec
            RsTmpGrMovimentiPerProdotto.UPDATE()
        End If
    End Sub

    ''' <summary>
    ''' The total sums the prior and in-period amounts, so its Giacenza matches the last detail row,
    ''' or the previous-period row when the period has no movements; AspRiga 4 marks it.
    ''' </summary>
    Private Sub ChiudeConto(ByVal RsCodiciRiga As Recordset, ByVal RsTmpGrMovimentiPerProdotto As Recordset, TotCarichiPrec As Decimal, TotScarichiPrec As Decimal, TotCarichi As Decimal, TotScarichi As Decimal, ByVal St As Mpu)
        'fa il totale a video

        RsTmpGrMovimentiPerProdotto.AddNew()
        RsTmpGrMovimentiPerProdotto("descrizione").Value = "Totale " + RsCodiciRiga("cod").value
        RsTmpGrMovimentiPerProdotto("Carico").Value = TotCarichi + TotCarichiPrec
        RsTmpGrMovimentiPerProdotto("Scarico").Value = TotScarichi + TotScarichiPrec
        RsTmpGrMovimentiPerProdotto("Giacenza").Value = TotCarichi + TotCarichiPrec - (TotScarichi + TotScarichiPrec)
        RsTmpGrMovimentiPerProdotto("AspRiga").Value = 4
        RsTmpGrMovimentiPerProdotto.UPDATE()

        'aggiunge riga bianca
        RsTmpGrMovimentiPerProdotto.AddNew()
        RsTmpGrMovimentiPerProdotto.UPDATE()
    End Sub

    ''' <summary>
    ''' Joins up to three document references, each prefixed by "- " and separated by line breaks:
    ''' the DDT invoiced, the order drawn on, and St1 as it stands after RigaGiaFatturata when that
    ''' call returns non-zero.
    ''' </summary>
    Private Function LeggeEstremiDdtOrdini(ByVal TaRigheCorpo As Recordset) As String
        'prepara il testo con gli estremi di doc.

        Dim St As String = ""
        Dim St1 As String = ""

        St1 = FunzioniComuni.RestEstremiDdtFatturato(TaRigheCorpo("ArtDdtFat").value, TaRigheCorpo("SaldoDdt").value, db)
        If St1 <> "" Then
            If St <> "" Then
                St = St & Chr(13) + Chr(10)
            End If
            St = St & "- " & St1
        End If

        St1 = FunzioniComuni.RestEstremiOrdineScaricato(TaRigheCorpo("ArtOrdFat").value, TaRigheCorpo("SaldoOrd").value, db)
        If St1 <> "" Then
            If St <> "" Then
                St = St & Chr(13) + Chr(10)
            End If
            St = St & "- " & St1
        End If

        Dim Ris As Integer = FunzioniComuni.RigaGiaFatturata(TaRigheCorpo("Articolo").value, TaRigheCorpo("Nl").value, False, TaRigheCorpo("TipologiaDoc").value, db, St1)
        If Ris <> 0 Then
            If St <> "" Then
                St = St & Chr(13) + Chr(10)
            End If
            St = St & "- " & St1
        End If

        LeggeEstremiDdtOrdini = St
    End Function

    ''' <summary>
    ''' Uses the same joining scheme for lots: first the lot drawn from, then St1 as it stands after
    ''' LottoGiaScaricato, added only when the call returns non-zero and St1 is not empty.
    ''' </summary>
    Private Function LeggeEstremiLotti(ByVal TaRigheCorpo As Recordset) As String
        'prepara il testo con gli estremi dei lotti

        Dim St As String = ""
        Dim St1 As String = ""

        St1 = FunzioniComuni.RestEstremiLottoScaricato(TaRigheCorpo("ArtLottoScar").value, TaRigheCorpo("NlLottoScar").value, db)
        If St1 <> "" Then
            If St <> "" Then
                St = St & Chr(13) + Chr(10)
            End If
            St = St & "- " & St1
        End If

        Dim Ris As Integer = FunzioniComuni.LottoGiaScaricato(TaRigheCorpo("Articolo").value, TaRigheCorpo("Nl").value, TaRigheCorpo("Quantita").value, False, db, St1)
        If Ris <> 0 Then
            If St1 <> "" Then
                If St <> "" Then
                    St = St & Chr(13) + Chr(10)
                End If
                St = St & "- " & St1
            End If
        End If

        LeggeEstremiLotti = St
    End Function


    ''' <summary>
    ''' Once the account type is found, the shared helper sets up SoloConto, and SoloConto's caption
    ''' then gets a "Da " prefix.
    ''' </summary>
    Private Sub SoloCFP_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles SoloCFP.Trovato
        FunzioniComuni.CFPTrovato(SoloCFP.Value, SoloConto, True)
        SoloConto.zCaption = "Da " & SoloConto.zCaption
    End Sub
End Class
