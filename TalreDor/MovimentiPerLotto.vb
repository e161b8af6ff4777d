' Traces product lots on a Windows form. A product code lists its lots. Picking a lot fills two
' grids: the unloads of that lot and the components used for it. It can also build a TreeView that
' follows the lot from its load row, through each unload and each lot that unload helped produce,
' recursively. A separate flow fills the temp table TmpGrMovimentiPerLotto with every load, unload
' and remainder of the product and shows it in VisGriglia. The tree can be printed or exported to
' XML. The same open db connection, the quantity decimals read at load, and the shared Keyx path
' array tie these steps together.
Imports MdbSQL
Imports MpuRe2
Public Class MovimentiPerLotto
    Private Const Tabe As String = "Articoli"
    ''' <summary>
    ''' EN and db are opened together in MovimentiPerLotto_Load and db is closed in FormClosing, so
    ''' every query below needs the form to be loaded first.
    ''' </summary>
    Dim EN As New Mengine
    Dim db As New Mdb
    Dim Ge As New GeneralCls.GeneralCls
    Private SuGriglia As Boolean
    ''' <summary>
    ''' DecP and DecQ hold the decimal places read from ImpostazioniVarie. Val of an empty or
    ''' missing setting gives 0.
    ''' </summary>
    Dim DecP As Integer
    Dim DecQ As Integer
    ''' <summary>
    ''' Format mask for every quantity shown in the tree, built from DecQ in MovimentiPerLotto_Load.
    ''' </summary>
    Dim MascheraQ As String
    Shared mylogger As Extensions.Logger = Utility.LOGGERINIT.myLogger
    ''' <summary>
    ''' Opens the connection and reads the decimal settings before clearing the grids and tree,
    ''' because the grid refreshes and MascheraQ both depend on them.
    ''' </summary>
    Private Sub MovimentiPerLotto_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Start.Riduci_Click(Nothing, Nothing)
        db.Open(EN, DbDitta.StrConn, Start, Me, Nothing, False, False)
        Ge.SettaDbSuTuttiGliRt(Me, db)
        DecQ = Val(Ge.ReadINIfile(db, "ImpostazioniVarie", "DecQ", ""))
        DecP = Val(Ge.ReadINIfile(db, "ImpostazioniVarie", "DecP", ""))
        ' With DecQ = 3 the mask becomes "#####0.000", so a quantity of 12.5 is shown as 12.500.
        MascheraQ = "#####0." & New String("0", DecQ)
        ' Each clear sets a "where 1=0" query, so the grids show their columns but no rows until a
        ' lot is chosen.
        AzzeraGrigliaLotti()
        AzzeraGrigliaScarichi()
        AzzeraGrigliaComponenti()
        AzzeraTV()
        CkAncheEstremi.Checked = True
        ' The XML export button stays visible only when Ge.DaNoi is true.
        If Not Ge.DaNoi Then
            pTvEsportaXml.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Closes the connection opened in Load; no query may run after this.
    ''' </summary>
    Private Sub MovimentiPerLotto_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        db.mClose()
    End Sub

    ''' <summary>
    ''' The query "where 1=0" keeps the table's column layout and returns no rows, which empties the
    ''' grid without removing it.
    ''' </summary>
    Private Sub AzzeraGrigliaLotti()
        Dim RichiestaSql As String
        RichiestaSql = "select * from LottiSelezione where 1=0"
        GrigliaLotti.ZRecordSource = RichiestaSql
        GrigliaLotti.McRefresh1(False)
    End Sub

    Private Sub AzzeraGrigliaScarichi()
        Dim RichiestaSql As String
        RichiestaSql = "Select * from LottiInUscita where 1=0"
        GrigliaScarichi.ZRecordSource = RichiestaSql
        GrigliaScarichi.zCaption = "Scarichi del lotto selezionato"
        GrigliaScarichi.McRefresh1(False)
    End Sub

    Private Sub AzzeraGrigliaComponenti()
        Dim RichiestaSql As String
        RichiestaSql = "Select * from LottiComponentiUtilizzati where 1=0"
        GrigliaComponenti.ZRecordSource = RichiestaSql
        GrigliaComponenti.zCaption = "Componenti utilizzati"
        GrigliaComponenti.McRefresh1(False)
    End Sub

    Private Sub AzzeraTV()
        TV.Nodes.Clear()
    End Sub

    ''' <summary>
    ''' Entering the product field throws away every result built for the previous code, so stale
    ''' lots, unloads and tree nodes are not mixed with a new search.
    ''' </summary>
    Private Sub CodiceProdotto_Enter(sender As Object, e As System.EventArgs) Handles CodiceProdotto.Enter
        AzzeraGrigliaLotti()
        AzzeraTV()
        AzzeraGrigliaScarichi()
        AzzeraGrigliaComponenti()
    End Sub

    ''' <summary>
    ''' Clears all views first, so a failed check below leaves the form empty rather than showing an
    ''' older result.
    ''' </summary>
    Private Sub TracciaUscita_Click(sender As System.Object, e As System.EventArgs) Handles TracciaUscita.Click
        Dim RichiestaSql As String

        AzzeraGrigliaLotti()
        AzzeraTV()
        AzzeraGrigliaScarichi()
        AzzeraGrigliaComponenti()
        If CodiceProdotto.Value = "" Then
            MsgBox("Selezionare un codice", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' db.Esiste is checked before the grid query, so a code with no lots gets a message
        ' instead of an empty grid.
        If Not db.Esiste("LottiSelezione", "Codice", CodiceProdotto.Value) Then
            MsgBox("Non risultano lotti del prodotto selezionato", MsgBoxStyle.Information)
            Exit Sub
        End If
        RichiestaSql = "select * from LottiSelezione where " & Ge.Cw("Codice", CodiceProdotto.Value)
        ' Newest lots come first.
        RichiestaSql = RichiestaSql & " order by DtDoc desc"
        GrigliaLotti.ZRecordSource = RichiestaSql
        GrigliaLotti.McRefresh1(False)
        ' Moving focus fires GrigliaLotti_Enter, which clears the dependent grids and the tree
        ' again until a lot row is picked.
        GrigliaLotti.Focus()

    End Sub

    ''' <summary>
    ''' Whenever the lots grid gets focus, the views that depend on the selected lot are cleared,
    ''' because they belong to the previous selection.
    ''' </summary>
    Private Sub GrigliaLotti_Enter(sender As Object, e As System.EventArgs) Handles GrigliaLotti.Enter
        AzzeraGrigliaScarichi()
        AzzeraTV()
        AzzeraGrigliaComponenti()
    End Sub

    ''' <summary>
    ''' Runs when a lot row is picked. It re-reads the LottiSelezione row by ID, filters the unloads
    ''' grid on its nl and the components grid on its id, then builds the traceability tree when
    ''' Scarico is nonzero.
    ''' </summary>
    Private Sub GrigliaLotti_Trovato(ID As Long) Handles GrigliaLotti.Trovato
        Dim RichiestaSql As String
        Dim Rs As New Recordset

        ' Keyx holds the key path from the root to the current tree level. It is filled by
        ' SettaKeyX and read by InserisceNodoX. Only indexes 0 to 8 can be used as tree levels;
        ' deeper ones are refused by InserisceNodoX.
        Dim Keyx(20) As String
        Rs.Open(db, "Select * From LottiSelezione Where " & Ge.Cw("id", "=", ID), False, "", Nothing, False, False, Nothing, 30)
        ' An ID from the grid with no matching row shows a message and stops before any grid is
        ' changed.
        If Rs.NoMatch Then
            MsgBox("tabella LottiSelezione ID " & ID.ToString & "NON TROVATO")
            Rs.Dispose()
            Return
        End If
        RichiestaSql = ""
        RichiestaSql = "Select * from LottiInUscita "
        ' Unload rows are tied to the lot through nllottoscar, which equals the lot's nl.
        RichiestaSql = RichiestaSql & " where " & Ge.Cw("nllottoscar", "=", Rs.Field("nl").Value)
        GrigliaScarichi.ZRecordSource = RichiestaSql
        GrigliaScarichi.McRefresh1(False)
        GrigliaScarichi.zCaption = "Scarichi del lotto " + Rs.Field("lotto").Value
        GrigliaScarichi.Focus()
        RichiestaSql = ""
        RichiestaSql = "Select * from LottiComponentiUtilizzati "
        ' Component rows are tied through IDlottoCar, which equals the lot row's id, not its nl.
        RichiestaSql = RichiestaSql & " where " & Ge.Cw("IDlottoCar", "=", Rs.Field("id").Value)
        GrigliaComponenti.ZRecordSource = RichiestaSql
        GrigliaComponenti.McRefresh1(False)
        GrigliaComponenti.zCaption = "Componenti utilizzati per il lotto " + Rs.Field("lotto").Value
        GrigliaComponenti.Focus()
        ' The tree is built only when this row's Scarico is nonzero; otherwise TV stays empty
        ' after the earlier clears.
        If Rs.Field("Scarico").Value() <> 0 Then
            ' BeginUpdate stops the TreeView from repainting while the whole tree is added; every
            ' exit path below calls EndUpdate to match it.
            TV.BeginUpdate()
            TV.Nodes.Clear()
            Dim iLivello As Integer
            iLivello = 0
            Dim TestoLottoCaricato As String
            Dim tras As String
            Dim RsLottoCaricato As New Recordset
            ' The Articoli join and the aliases cfpxx and contoxx are needed because Estremi2 and
            ' SettaKeyX read those columns from this recordset.
            RichiestaSql = "Select Fatture_r.*,Articoli.*, Articoli.cfp as cfpxx, Articoli.conto as contoxx from Fatture_r " _
                & " Left OUTER JOIN Articoli On Fatture_R.Articolo = Articoli.Articolo "
            RichiestaSql = RichiestaSql & " where " & Ge.Cw("Fatture_r.nl", "=", Rs.Field("nl").Value)
            RsLottoCaricato.Open(db, RichiestaSql, False, "", Nothing, False, True, Nothing, 30)
            ' A lot with no Fatture_r row for its nl shows a message. Both recordsets are then
            ' disposed and the tree is left empty.
            If RsLottoCaricato.NoMatch Then
                MsgBox("Non trovo NlLottoScar = " & Rs.Field("nl").Value.ToString)
                RsLottoCaricato.Dispose()
                TV.EndUpdate()
                Rs.Dispose()
                Return
            End If
            ' The description is cut to 40 characters so that node text stays short.
            tras = TagliaStringa(RsLottoCaricato.Field("descrizione").Value, 40)
            TestoLottoCaricato = "(" & RsLottoCaricato.Field("CS").Value & ") " & "Carico " & RsLottoCaricato.Field("CodiceRiga").Value & " " & tras
            TestoLottoCaricato = TestoLottoCaricato & vbCrLf & " " & RsLottoCaricato.Field("um").Value & " " & Format(RsLottoCaricato.Field("Quantita").Value, MascheraQ) & " Lotto " & RsLottoCaricato.Field("Lotto").Value & " "
            If CkAncheEstremi.Checked Then
                TestoLottoCaricato = TestoLottoCaricato + " estremi documento: " + Estremi2(RsLottoCaricato)
            End If
            ' The root key goes into Keyx(0) before the insert, because InserisceNodoX adds the
            ' root under that key and later levels look it up through it.
            Keyx(iLivello) = SettaKeyX(RsLottoCaricato)
            InserisceNodoX(iLivello, TestoLottoCaricato, Keyx, Color.Black, Estremi2(RsLottoCaricato))
            ' Recursion starts at level 0, so the root's unloads go to level 1.
            LeggeLottoCaricatoNew(RsLottoCaricato, Rs.Field("nl").Value, iLivello, Keyx)
            RsLottoCaricato.Dispose()
            TV.EndUpdate()
            ' Expands the tree only when the root was actually added.
            If TV.Nodes.Count > 0 Then
                TV.ExpandAll()
            End If

        End If
        Rs.Dispose()
    End Sub

    ''' <summary>
    ''' Opens the registration for the unload row picked in the grid, found through its Nreg.
    ''' </summary>
    Private Sub GrigliaScarichi_Trovato(ID As Long) Handles GrigliaScarichi.Trovato
        Dim Rs As New Recordset

        Rs.Open(db, "Select * From LottiInUscita Where " & Ge.Cw("id", "=", ID), False, "", Nothing, False, False, Nothing, 30)
        If Rs.NoMatch Then
            MsgBox("tabella LottiInUscita ID " & ID.ToString & "NON TROVATO")
            Rs.Dispose()
            Return
        End If
        AperturaRegistrazioneDaGriglia(Rs.Field("Nreg").Value, db, False)
        Rs.Dispose()
    End Sub

    ''' <summary>
    ''' Opens the load registration of the component picked. A zero NregCar means the component has
    ''' no lot load, so only a message is shown.
    ''' </summary>
    Private Sub GrigliaComponenti_Trovato(ID As Long) Handles GrigliaComponenti.Trovato
        Dim Rs As New Recordset

        Rs.Open(db, "Select * From LottiComponentiUtilizzati Where " & Ge.Cw("id", "=", ID), False, "", Nothing, False, False, Nothing, 30)
        If Rs.NoMatch Then
            MsgBox("tabella LottiComponentiUtilizzati ID " & ID.ToString & "NON TROVATO")
            Rs.Dispose()
            Return
        End If
        If Rs.Field("NregCar").Value <> 0 Then
            AperturaRegistrazioneDaGriglia(Rs.Field("NregCar").Value, db, False)
        Else
            MsgBox("Componente non gestito a lotti", MsgBoxStyle.Information)
        End If
        Rs.Dispose()
    End Sub

    ''' <summary>
    ''' Exports the rows of the lots grid to a semicolon-separated CSV. The file name is the grid
    ''' caption followed by the code and its description.
    ''' </summary>
    Private Sub pEsportaXls1_Click(sender As System.Object, e As System.EventArgs) Handles pEsportaXls1.Click
        Dim Rs As New Recordset
        ' Re-runs the grid's current ZRecordSource, so the export holds exactly the filter last
        ' applied; while the grid is cleared this returns no rows and nothing is exported.
        Rs.Open(db, GrigliaLotti.ZRecordSource, False, "", Nothing, False, False, Nothing, 30)
        If Rs.NoMatch Then
            Rs.Dispose()
            Exit Sub
        End If
        Dim LicenzaPremium As Boolean
        ' The Premium licence result is passed to EsportaCSV as one of its options.
        LicenzaPremium = Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.Premium)
        Me.Cursor = Cursors.WaitCursor
        Rs.EsportaCSV("", GrigliaLotti.zCaption + " " _
                 + CodiceDescrizione(CodiceProdotto.Value), True, LicenzaPremium, True, ";", True, "csv", False)
        Me.Cursor = Cursors.Default
        Rs.Dispose()
    End Sub

    ''' <summary>
    ''' Same export as pEsportaXls1_Click, but for the rows and caption of the unloads grid.
    ''' </summary>
    Private Sub pEsportaXls2_Click(sender As System.Object, e As System.EventArgs) Handles pEsportaXls2.Click
        Dim Rs As New Recordset
        Rs.Open(db, GrigliaScarichi.ZRecordSource, False, "", Nothing, False, False, Nothing, 30)
        If Rs.NoMatch Then
            Rs.Dispose()
            Exit Sub
        End If
        Dim LicenzaPremium As Boolean
        LicenzaPremium = Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.Premium)
        Me.Cursor = Cursors.WaitCursor
        Rs.EsportaCSV("", GrigliaScarichi.zCaption + " " _
                + CodiceDescrizione(CodiceProdotto.Value), True, LicenzaPremium, True, ";", True, "csv", False)
        Me.Cursor = Cursors.Default
        Rs.Dispose()
    End Sub

    ''' <summary>
    ''' Same export as pEsportaXls1_Click, but for the rows and caption of the components grid.
    ''' </summary>
    Private Sub pEsportaXls3_Click(sender As System.Object, e As System.EventArgs) Handles pEsportaXls3.Click
        Dim Rs As New Recordset
        Rs.Open(db, GrigliaComponenti.ZRecordSource, False, "", Nothing, False, False, Nothing, 30)
        If Rs.NoMatch Then
            Rs.Dispose()
            Exit Sub
        End If
        Dim LicenzaPremium As Boolean
        LicenzaPremium = Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.Premium)
        Me.Cursor = Cursors.WaitCursor
        Rs.EsportaCSV("", GrigliaComponenti.zCaption + " " _
                + CodiceDescrizione(CodiceProdotto.Value), True, LicenzaPremium, True, ";", True, "csv", False)
        Me.Cursor = Cursors.Default
        Rs.Dispose()
    End Sub

    ''' <summary>
    ''' Returns at most lun characters from the start of Stringa. With lun = 40, a 55-character
    ''' description keeps its first 40 characters and a 30-character one is returned whole.
    ''' </summary>
    Private Function TagliaStringa(Stringa As String, lun As Integer)
        Dim tras As String

        If Stringa.Length <= lun Then
            tras = Stringa
        Else
            tras = Stringa.Substring(0, lun)
        End If
        Return tras

    End Function


    ''' <summary>
    ''' Adds one node for each unload of the given load row, ordered by date, document type and
    ''' protocol. When an unload produced another lot, it adds that lot one level deeper and
    ''' recurses into it. livello is the level of the row passed in, and Keyx is the same array used
    ''' by the caller, so changing it here changes the caller's path too.
    ''' </summary>
    Private Sub LeggeLottoCaricatoNew(RsLottoCaricato As Recordset, NlLottoScar As Long, livello As Integer, Keyx() As String)
        Dim RichiestaSql As String
        Dim TestoLottoCaricato As String = "" '(0)Scarico 10 bulloni 08/11/2013"
        Dim RsLottoScar As New Recordset
        Dim Tras As String

        RichiestaSql = "Select Fatture_r.*,Articoli.*, Articoli.cfp as cfpxx, Articoli.conto as contoxx from Fatture_r " _
            & " Left OUTER JOIN Articoli On Fatture_R.Articolo = Articoli.Articolo "
        ' Unloads are the Fatture_r rows whose NlLottoScar equals this row's NL.
        RichiestaSql = RichiestaSql & " where " & Ge.Cw("NlLottoScar", "=", RsLottoCaricato.Field("NL").Value)
        RichiestaSql = RichiestaSql & " order by DT,fatture_r.TipoDoc,NPROT"
        RsLottoScar.Open(db, RichiestaSql, False, "", Nothing, False, False, Nothing, 30)
        While Not RsLottoScar.NoMatch
            'istanzio Treenode
            livello = livello + 1
            ' Keys past the array bound (20) are not stored, but InserisceNodoX already refuses
            ' any level above 8.
            If livello <= UBound(Keyx) Then Keyx(livello) = SettaKeyX(RsLottoScar)
            TestoLottoCaricato = "(" & RsLottoScar.Field("CS").Value & ") " & "Scarico" _
                & " " & RsLottoScar.Field("um").Value & " " _
                & Format(RsLottoScar.Field("Quantita").Value, MascheraQ)
            If CkAncheEstremi.Checked Then
                TestoLottoCaricato = TestoLottoCaricato + " estremi documento: " + Estremi2(RsLottoScar)
            End If
            ' The tooltip gets the full document details even when CkAncheEstremi is off and the
            ' node text leaves them out.
            InserisceNodoX(livello, TestoLottoCaricato, Keyx, Color.Black, Estremi2(RsLottoScar))
            ' se il lotto è composto
            If RsLottoScar.Field("IDlottoCar").Value <> 0 Then
                Dim RsLottoComposto As New Recordset
                RichiestaSql = "Select Fatture_r.*,Articoli.*, Articoli.cfp as cfpxx, Articoli.conto as contoxx from Fatture_r " _
                             & " Left OUTER JOIN Articoli On Fatture_R.Articolo = Articoli.Articolo "
                RichiestaSql = RichiestaSql & " Where " & Ge.Cw("Fatture_r.id", "=", RsLottoScar.Field("IDlottoCar").Value)
                RsLottoComposto.Open(db, RichiestaSql, False, "", Nothing, False, False, Nothing, 30)
                If Not RsLottoComposto.NoMatch Then
                    ' The produced lot goes one level below its unload. Example: root at 0, unload
                    ' at 1, produced lot at 2, its unloads at 3.
                    livello = livello + 1
                    If livello <= UBound(Keyx) Then Keyx(livello) = SettaKeyX(RsLottoComposto)
                    Tras = TagliaStringa(RsLottoComposto.Field("descrizione").Value, 40)
                    TestoLottoCaricato = "(" & RsLottoComposto.Field("CS").Value & ")" _
                         & " per produrre " & RsLottoComposto.Field("CodiceRiga").Value & " " & Tras
                    TestoLottoCaricato = TestoLottoCaricato + vbCrLf & " " + RsLottoComposto.Field("um").Value + " " + Format(RsLottoComposto.Field("Quantita").Value, MascheraQ) + " Lotto " + RsLottoComposto.Field("Lotto").Value + " "
                    If CkAncheEstremi.Checked Then
                        TestoLottoCaricato = TestoLottoCaricato + " estremi documento: " + Estremi2(RsLottoComposto)
                    End If
                    InserisceNodoX(livello, TestoLottoCaricato, Keyx, Color.Black, Estremi2(RsLottoComposto))
                    ' Recursion continues from the produced lot's nl. Its unloads start one level
                    ' below it and may in turn lead to further produced lots.
                    LeggeLottoCaricatoNew(RsLottoComposto, RsLottoComposto.Field("nl").Value, livello, Keyx)

                    ' Returns from the produced lot's level to the unload's level, so the
                    ' decrement at the end of the loop lands back on the caller's level.
                    livello = livello - 1
                Else
                    ' An IDlottoCar with no matching Fatture_r row only shows a message; the
                    ' unload node stays and the loop goes on.
                    MsgBox("non trovo id " & RsLottoScar.Field("IDlottoCar").Value.ToString)
                End If
                RsLottoComposto.Dispose()
            End If


            ' Restores the level of the row passed in before reading the next unload, so all
            ' unloads of one load are siblings.
            livello = livello - 1
            RsLottoScar.MoveNext()
        End While
        RsLottoScar.Dispose()
    End Sub

    ''' <summary>
    ''' Builds the node key from TipoDoc, Articolo/posi, ID, NL and IDlottoCar. The same string is
    ''' the node Name that InserisceNodoX uses to find parents, and it forms the first line of the
    ''' tooltip.
    ''' </summary>
    Private Function SettaKeyX(ByVal Rs As Recordset) As String
        Return "Tipo=" + Rs.Field("TipoDoc").Value + " Reg=" + Rs.Field("Articolo").Value.ToString + _
                            "/" + Rs.Field("posi").Value.ToString + " Id=" + CStr(Rs.Field("ID").Value) _
                            + " NlLottoScar=" + Rs.Field("NL").Value.ToString + " IDlottoCar=" + Rs.Field("IDlottoCar").Value.ToString

    End Function
    ''' <summary>
    ''' Builds the document details for a row: the type code and its TipiFatture description, the
    ''' document number and date, then cfpxx and contoxx with the Anagrafiche name. The recordset
    ''' must expose the cfpxx and contoxx aliases, as every query feeding this method does.
    ''' </summary>
    Private Function Estremi2(ByVal Rs As Recordset) As String
        Return (" Tipo " + Rs.Field("TipoDOc").Value + " " + db.RicTabN("TipiFatture", "Descrizione", "Cod", Rs.Field("TipoDOc").Value) _
                    + vbCrLf + "n.doc. " + Rs.Field("ndoc").Value + " del " + Ge.DtToString(Rs.Field("dt").Value) _
                    ) + vbCrLf + Rs.Field("cfpxx").Value + Rs.Field("contoxx").Value + " " + db.RicTabN("Anagrafiche", "Descrizione1", "cfp", Rs.Field("cfpxx").Value, "cod", Rs.Field("contoxx").Value) + " "

    End Function

    ''' <summary>
    ''' Adds a node at level Liv by walking from the root through Keyx(0) to Keyx(Liv-1). Each
    ''' Nodes(key) lookup returns the first child with that Name, so Keyx must already hold the keys
    ''' of all ancestors.
    ''' </summary>
    Private Sub InserisceNodoX(ByVal Liv As Integer, ByVal Testo As String, ByVal Keyx() As String, ByVal ForeColor As Color, Optional ToolTipText As String = "")
        Dim Tnd As TreeNode
        Dim i As Integer
        ' Each case spells out the path for one depth, so only levels 0 to 8 can be added.
        Select Case Liv
            Case 0
                Tnd = TV.Nodes.Add(Keyx(0), Testo)
            Case 1
                Tnd = TV.Nodes(Keyx(0)).Nodes.Add(Keyx(1), Testo)
            Case 2
                Tnd = TV.Nodes(Keyx(0)).Nodes(Keyx(1)).Nodes.Add(Keyx(2), Testo)
            Case 3
                Tnd = TV.Nodes(Keyx(0)).Nodes(Keyx(1)).Nodes(Keyx(2)).Nodes.Add(Keyx(3), Testo)
            Case 4
                Tnd = TV.Nodes(Keyx(0)).Nodes(Keyx(1)).Nodes(Keyx(2)).Nodes(Keyx(3)).Nodes.Add(Keyx(4), Testo)
            Case 5
                Tnd = TV.Nodes(Keyx(0)).Nodes(Keyx(1)).Nodes(Keyx(2)).Nodes(Keyx(3)).Nodes(Keyx(4)).Nodes.Add(Keyx(5), Testo)
            Case 6
                Tnd = TV.Nodes(Keyx(0)).Nodes(Keyx(1)).Nodes(Keyx(2)).Nodes(Keyx(3)).Nodes(Keyx(4)).Nodes(Keyx(5)).Nodes.Add(Keyx(6), Testo)
            Case 7
                Tnd = TV.Nodes(Keyx(0)).Nodes(Keyx(1)).Nodes(Keyx(2)).Nodes(Keyx(3)).Nodes(Keyx(4)).Nodes(Keyx(5)).Nodes(Keyx(6)).Nodes.Add(Keyx(7), Testo)
            Case 8
                Tnd = TV.Nodes(Keyx(0)).Nodes(Keyx(1)).Nodes(Keyx(2)).Nodes(Keyx(3)).Nodes(Keyx(4)).Nodes(Keyx(5)).Nodes(Keyx(6)).Nodes(Keyx(7)).Nodes.Add(Keyx(8), Testo)
            ' Any other level shows a message and adds nothing. Keyx is not cleared in that case,
            ' and the caller keeps going.
            Case Else
                MsgBox("livello " + Liv.ToString + " errato")
                Return
        End Select
        ' The tooltip starts with the node key, followed by the document details passed in.
        Tnd.ToolTipText = Keyx(Liv) + vbCrLf + ToolTipText
        ' Clears the deeper key slots, so a lookup at a deeper level cannot follow keys left over
        ' from an earlier branch.
        For i = Liv + 1 To 8
            Keyx(i) = ""
        Next
        Tnd.ForeColor = ForeColor
    End Sub


    ''' <summary>
    ''' Rebuilds TmpGrMovimentiPerLotto for the chosen code and opens VisGriglia on it. A double
    ''' click on that grid opens registrations from this table.
    ''' </summary>
    Private Sub pVisualizzaSuGriglia_Click(sender As System.Object, e As System.EventArgs) Handles pVisualizzaSuGriglia.Click
        If CodiceProdotto.Value = "" Then
            MsgBox("compilare la casella 'codice prodotto'")
            Return
        End If
        Dim St As New Mpu
        Cursor = Cursors.WaitCursor
        Dim RsTmpGrMovimentiPerLotto As New Recordset
        ' The temp table is truncated first, so the grid shows only the movements of this code.
        db.Execute("Truncate Table TmpGrMovimentiPerLotto", True)
        ' Opens an empty recordset on the temp table, used only to append rows through AddNew and
        ' Update.
        RsTmpGrMovimentiPerLotto.Open(db, "select * from TmpGrMovimentiPerLotto where 1=0", False, "", Nothing, False, False, Nothing, 30)

        LeggeDettaglioMovimentiProdotto(CodiceProdotto.Value, RsTmpGrMovimentiPerLotto, St)
        RsTmpGrMovimentiPerLotto.Dispose()
        Cursor = Cursors.Default
        ApreVisGriglia("Scheda movimentazione a lotti codice " + " " + CodiceDescrizione(CodiceProdotto.Value))
        VisGriglia.GrigliaMov.Db = db
        VisGriglia.TabellaPerAprireConDoppioClick.Text = "TmpGrMovimentiPerLotto"

        ' Column order and aliases here set what VisGriglia shows. aspriga is part of the query
        ' alongside the visible columns.
        VisGriglia.GrigliaMov.ZRecordSource = "Select tipo, NProt,  DT As Data,Codiceriga As Codice, Descrizione,Lotto,  DtScad, Carico, Scarico, Rimanenza, nreg,nl, ID, aspriga from TmpGrMovimentiPerLotto "
        VisGriglia.GrigliaMov.zValoreIniziale = Nothing
        ' Carico, Scarico and Rimanenza are given DecQ decimals, like the quantities in the tree.
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Carico", DecQ))
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Scarico", DecQ))
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Rimanenza", DecQ))
        VisGriglia.Label1.Text = "doppio click per aprire le registrazioni"
        VisGriglia.GrigliaMov.McRefresh1(False)
        VisGriglia.GrigliaMov.Visible = True
    End Sub

    ''' <summary>
    ''' Writes one block of temp-table rows for each load (CS='C') of the code, newest first: the
    ''' load row, its unloads in date order, a remainder row and an empty spacer row. Lots fully
    ''' used up are left out unless CkAncheLottiEsauriti is checked. A product header comes before
    ''' the first block written, and a closing total comes after the last block.
    ''' </summary>
    Private Sub LeggeDettaglioMovimentiProdotto(CodiceRiga As String, RsTmpGrMovimentiPerLotto As Recordset, St As Mpu)
        Dim RsPrimoCarico As New Recordset
        Dim RsMovMag As New Recordset
        Dim MovimentoNegativo As Boolean
        Dim RichiestaSql As String
        Dim RimanenzaTotale As Decimal
        Dim Nreg As Long
        Dim Scarico As Decimal
        Dim TotScar As Decimal

        RichiestaSql = "select * from Q_MovimentiPerLotto "
        RichiestaSql = RichiestaSql & " where " & Ge.Cw("CodiceRiga", CodiceRiga) & " And CS='C' "
        RichiestaSql = RichiestaSql & " ORDER BY DT desc,Articolo desc,POSI"
        RsMovMag.Open(db, RichiestaSql, False, "", Nothing, False, True, Nothing, 30)
        MovimentoNegativo = False
        RimanenzaTotale = 0
        ' For each load, the first pass only adds up the quantities unloaded from it, to decide
        ' whether the lot still has stock.
        While Not RsMovMag.NoMatch
            Nreg = 0
            Scarico = 0
            RichiestaSql = "Select Fatture_r.*,Articoli.*,Articoli.conto as ContoInte,Articoli.cfp as CfpInte from Fatture_r " _
            & " Left OUTER JOIN Articoli On Fatture_R.Articolo = Articoli.Articolo "
            ' Unloads of a load are the rows whose ArtLottoScar equals the load's Articolo and
            ' whose NlLottoScar equals its NL.
            RichiestaSql = RichiestaSql & " where " & Ge.Cw("ArtLottoScar", "=", RsMovMag.Field("Articolo").Value) & " And " & Ge.Cw("NlLottoScar", "=", RsMovMag.Field("NL").Value)
            RichiestaSql = RichiestaSql & " order by DT desc,NPROT"
            RsPrimoCarico.Open(db, RichiestaSql, False, "", Nothing, False, False, Nothing, 30)
            While Not RsPrimoCarico.NoMatch
                Nreg = RsPrimoCarico.Field("articolo").Value
                Scarico = Scarico + RsPrimoCarico.Field("Quantita").Value
                RsPrimoCarico.MoveNext()
            End While
            RsPrimoCarico.Dispose()
            ' Example: Carico 100 with unloads 30 and 70 gives Scarico 100, so the lot is left out
            ' unless the checkbox is on; with unloads 30 and 50 it is written.
            If RsMovMag.Field("Carico").Value <> Scarico Or CkAncheLottiEsauriti.Checked Then
                ' MovimentoNegativo only records that at least one block was written. It makes the
                ' header appear once and decides whether ChiudeProdotto runs.
                If MovimentoNegativo = False Then
                    IntestaProdotto(CodiceRiga, RsTmpGrMovimentiPerLotto, St)
                    MovimentoNegativo = True
                End If
                Dim totale As String
                totale = db.RicTabN("TipiFatture", "Descrizione", "cod", RsMovMag.Field("tipodoc").Value)
                totale = totale & vbCrLf + " " + RsMovMag.Field("conto").Value + " " + db.RicTabN("Anagrafiche", "Descrizione1", "cfp", RsMovMag.Field("cfp").Value, "cod", RsMovMag.Field("conto").Value) + ""
                totale = totale & vbCrLf + " " + N_e_DT_Doc3(RsMovMag)
                Dim LottoCarico As String
                ' A load with ArtLottoScar = 0 has its own lot code; otherwise the code is looked
                ' up on the Fatture_r row it points to by Articolo and NL.
                If RsMovMag.Field("ArtLottoScar").Value = 0 Then
                    LottoCarico = RsMovMag.Field("Lotto").Value
                Else
                    LottoCarico = db.RicTabN("Fatture_r", "Lotto", "Articolo", RsMovMag.Field("ArtLottoScar").Value, "NL", RsMovMag.Field("NLLottoScar").Value)
                End If
                ' Load row: it fills Carico and leaves Scarico and Rimanenza empty.
                RsTmpGrMovimentiPerLotto.AddNew()
                RsTmpGrMovimentiPerLotto.Field("dt").Value = RsMovMag.Field("Dt").Value.date
                RsTmpGrMovimentiPerLotto.Field("Tipo").Value = RsMovMag.Field("tipodoc").Value
                RsTmpGrMovimentiPerLotto.Field("NProt").Value = RsMovMag.Field("NProt").Value.ToString + RsMovMag.Field("est").Value
                RsTmpGrMovimentiPerLotto.Field("descrizione").Value = totale
                RsTmpGrMovimentiPerLotto.Field("Lotto").Value = LottoCarico
                RsTmpGrMovimentiPerLotto.Field("DtScad").Value = RsMovMag.Field("DtScad").Value
                RsTmpGrMovimentiPerLotto.Field("Carico").Value = RsMovMag.Field("Carico").Value
                RsTmpGrMovimentiPerLotto.Field("nreg").Value = RsMovMag.Field("articolo").Value
                RsTmpGrMovimentiPerLotto.Field("nl").Value = RsMovMag.Field("nl").Value
                RsTmpGrMovimentiPerLotto.Update()
                ' The second pass repeats the same filter in ascending date order and writes one
                ' Scarico row per unload, each with the load's lot code.
                TotScar = 0
                RichiestaSql = "Select Fatture_r.*,Articoli.*,Articoli.conto as ContoInte,Articoli.cfp as CfpInte from Fatture_r " _
                                & " Left OUTER JOIN Articoli On Fatture_R.Articolo = Articoli.Articolo "
                RichiestaSql = RichiestaSql & " where " & Ge.Cw("ArtLottoScar", "=", RsMovMag.Field("Articolo").Value) & " And " & Ge.Cw("NlLottoScar", "=", RsMovMag.Field("NL").Value)
                RichiestaSql = RichiestaSql & " order by DT,NPROT"
                RsPrimoCarico.Open(db, RichiestaSql, False, "", Nothing, False, False, Nothing, 30)
                While Not RsPrimoCarico.NoMatch
                    TotScar = TotScar + RsPrimoCarico.Field("Quantita").Value

                    totale = db.RicTabN("TipiFatture", "Descrizione", "cod", RsPrimoCarico.Field("tipodoc").Value)
                    totale = totale & vbCrLf + " " + RsPrimoCarico.Field("contointe").Value + " " + db.RicTabN("Anagrafiche", "Descrizione1", "cfp", RsPrimoCarico.Field("cfpinte").Value, "cod", RsPrimoCarico.Field("contointe").Value) + ""
                    totale = totale & vbCrLf + " " + N_e_DT_Doc3(RsPrimoCarico)

                    RsTmpGrMovimentiPerLotto.AddNew()
                    RsTmpGrMovimentiPerLotto.Field("dt").Value = RsPrimoCarico.Field("Dt").Value
                    RsTmpGrMovimentiPerLotto.Field("Tipo").Value = RsPrimoCarico.Field("tipodoc").Value
                    RsTmpGrMovimentiPerLotto.Field("NProt").Value = RsPrimoCarico.Field("NProt").Value.ToString + RsPrimoCarico.Field("est").Value
                    RsTmpGrMovimentiPerLotto.Field("descrizione").Value = totale
                    RsTmpGrMovimentiPerLotto.Field("Lotto").Value = LottoCarico
                    RsTmpGrMovimentiPerLotto.Field("Scarico").Value = RsPrimoCarico.Field("Quantita").Value
                    RsTmpGrMovimentiPerLotto.Field("nreg").Value = RsPrimoCarico.Field("articolo").Value
                    RsTmpGrMovimentiPerLotto.Field("nl").Value = RsPrimoCarico.Field("nl").Value
                    RsTmpGrMovimentiPerLotto.Update()

                    RsPrimoCarico.MoveNext()
                End While
                RsPrimoCarico.Dispose()
                ' qui una riga con la rimanenza
                Dim Rimanenza As Decimal = RsMovMag.Field("Carico").Value - TotScar
                RimanenzaTotale = RimanenzaTotale + Rimanenza
                RsTmpGrMovimentiPerLotto.AddNew()
                RsTmpGrMovimentiPerLotto.Field("descrizione").Value = "             rimanenza lotto "
                RsTmpGrMovimentiPerLotto.Field("Rimanenza").Value = Rimanenza
                If (Rimanenza) >= 0 Then
                    RsTmpGrMovimentiPerLotto.Field("AspRiga").Value = 1
                Else
                    RsTmpGrMovimentiPerLotto.Field("AspRiga").Value = 5
                End If
                RsTmpGrMovimentiPerLotto.Update()
                ' An AddNew and Update with no fields set writes an empty row that separates one
                ' lot block from the next.
                RsTmpGrMovimentiPerLotto.AddNew()
                RsTmpGrMovimentiPerLotto.Update()
            End If
            RsMovMag.MoveNext
        End While
        ' The closing total is written only when at least one lot block was written.
        If MovimentoNegativo = True Then
            ChiudeProdotto(CodiceRiga, RsTmpGrMovimentiPerLotto, RimanenzaTotale, St)
        End If
        RsMovMag.Dispose()

    End Sub

    ''' <summary>
    ''' Writes the header row with the code, its CODICIRIGA description and, when present, its unit
    ''' of measure. AspRiga is 2 on this row.
    ''' </summary>
    Private Sub IntestaProdotto(CodiceRiga As String, RsTmpGrMovimentiPerLotto As Recordset, st As Mpu)
        Dim Desc As String
        Dim UM As String

        RsTmpGrMovimentiPerLotto.AddNew()
        RsTmpGrMovimentiPerLotto.Field("CodiceRiga").Value = CodiceRiga
        Desc = db.RicTabN("CODICIRIGA", "descrizione", "cod", CodiceRiga)
        UM = db.RicTabN("CODICIRIGA", "um", "cod", CodiceRiga)
        If UM <> "" Then
            Desc = Desc + "  um " + UM
        End If
        RsTmpGrMovimentiPerLotto.Field("Descrizione").Value = Desc
        RsTmpGrMovimentiPerLotto.Field("AspRiga").Value = 2
        RsTmpGrMovimentiPerLotto.Update()

    End Sub


    ''' <summary>
    ''' Writes the sum of all lot remainders, then compares it with the stock from SituazMagCls over
    ''' the movement date range. On a mismatch it writes a warning row with the stock value and
    ''' AspRiga 5. It ends with an empty row.
    ''' </summary>
    Private Sub ChiudeProdotto(CodiceRiga As String, RsTmpGrMovimentiPerLotto As Recordset, RimanenzaProdotto As Decimal, st As Mpu)
        Dim PrimaData As Date
        Dim Data2 As Date
        Dim UltimaData As Date
        Dim SituazMag As SituazMagCls
        Dim Giacenza As SituazMagCls.SituazMagStruct

        RsTmpGrMovimentiPerLotto.AddNew()
        RsTmpGrMovimentiPerLotto.Field("descrizione").Value = "Rimanenza totale dei lotti" & vbCrLf & "codice " + CodiceRiga
        RsTmpGrMovimentiPerLotto.Field("Rimanenza").Value = RimanenzaProdotto
        RsTmpGrMovimentiPerLotto.Update()
        ' PrimaData and UltimaData go to this call and then set the date range of SituazMagCls.
        FunzioniComuni.RestPrimaEdUltimaDataMovMag(PrimaData, Data2, UltimaData, "CS", db)
        SituazMag = New SituazMagCls(db, CodiceRiga, PrimaData, UltimaData, "")
        Giacenza = SituazMag.LeggeSituazMag(CodiceRiga)
        ' Example: lot remainders that add up to 20 against a stock of 25 produce the warning row
        ' showing 25.
        If Giacenza.Giacenza <> RimanenzaProdotto Then
            RsTmpGrMovimentiPerLotto.AddNew()
            RsTmpGrMovimentiPerLotto.Field("descrizione").Value = "Attenzione: " + CodiceRiga + vbCrLf + "Rimanenza totale lotti diversa dalla giacenza" _
            + vbCrLf + "(potrebbero esserci lotti scaricati in eccesso!!!) "
            RsTmpGrMovimentiPerLotto.Field("Rimanenza").Value = Giacenza.Giacenza
            RsTmpGrMovimentiPerLotto.Field("AspRiga").Value = 5
            RsTmpGrMovimentiPerLotto.Update()
        End If
        SituazMag.Dispose()
        RsTmpGrMovimentiPerLotto.AddNew()
        RsTmpGrMovimentiPerLotto.Update()
    End Sub

    ''' <summary>
    ''' Returns the code, its CODICIRIGA description and " um " with the unit when a unit exists. It
    ''' is used for export titles and for the grid title.
    ''' </summary>
    Private Function CodiceDescrizione(Codice As Object) As String
        Dim UM As String
        Dim Desc As String
        Desc = db.RicTabN("CODICIRIGA", "descrizione", "cod", Codice)
        UM = db.RicTabN("CODICIRIGA", "um", "cod", Codice)
        If UM <> "" Then
            Desc = Desc + " um " + UM
        End If
        Return Codice + " " + Desc
    End Function

    ''' <summary>
    ''' Helper used by both XML methods. Each ApriNodo call there is followed by ChiudiNodo.
    ''' </summary>
    Dim OggTvCreaXml As New TvCreaXml

    ''' <summary>
    ''' Writes the tree to libro.xml, a relative path under the process's current directory, then
    ''' offers to open it. Every node becomes three sibling elements (liv, key, testo) inside
    ''' Treeview. Depth is shown only by the liv value, because node elements are not nested.
    ''' </summary>
    Private Sub pTvEsportaXml_Click(sender As System.Object, e As System.EventArgs) Handles pTvEsportaXml.Click
        ' apro il file xml

        Dim NomeFile As String = "libro.xml"
        ' The file is overwritten on each export.
        Dim w As New Xml.XmlTextWriter(NomeFile, System.Text.Encoding.UTF8)
        Dim n As TreeNode
        w.WriteStartDocument(True)
        ' vuole essere indentato
        w.Formatting = Xml.Formatting.Indented
        w.Indentation = 2
        w.WriteStartElement("Treeview")
        ' Root nodes are written here, and RichiamaTuttoXml writes their descendants depth-first,
        ' so the document follows the tree's visual order.
        For Each n In TV.Nodes
            OggTvCreaXml.ApriNodo("liv", n.Level, w, "nessuna chiave")
            OggTvCreaXml.ChiudiNodo(w)
            OggTvCreaXml.ApriNodo("key", n.Name, w, "nessuna chiave")
            OggTvCreaXml.ChiudiNodo(w)
            OggTvCreaXml.ApriNodo("testo", n.Text, w, "nessuna chiave")
            OggTvCreaXml.ChiudiNodo(w)
            If n.FirstNode IsNot Nothing Then
                RichiamaTuttoXml(n, w)
            End If
        Next
        ' WriteEndDocument closes the Treeview element that is still open.
        w.WriteEndDocument()
        w.Close()
        If MsgBox("Esportazione eseguita" & vbLf _
            & "Si vuole aprire il file " + NomeFile, MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            GeneralCls.GeneralCls.Execute(NomeFile)
        End If
    End Sub

    ''' <summary>
    ''' Writes every descendant of n depth-first, right after its parent. Both branches write the
    ''' same three elements; only nodes with children recurse.
    ''' </summary>
    Private Sub RichiamaTuttoXml(ByVal n As TreeNode, w As Xml.XmlTextWriter)

        Dim Nd As TreeNode

        For Each Nd In n.Nodes
            If Nd.FirstNode IsNot Nothing Then
                OggTvCreaXml.ApriNodo("liv", Nd.Level, w, "nessuna chiave")
                OggTvCreaXml.ChiudiNodo(w)
                OggTvCreaXml.ApriNodo("key", Nd.Name, w, "nessuna chiave")
                OggTvCreaXml.ChiudiNodo(w)
                OggTvCreaXml.ApriNodo("testo", Nd.Text, w, "nessuna chiave")
                OggTvCreaXml.ChiudiNodo(w)
                RichiamaTuttoXml(Nd, w)
            Else
                OggTvCreaXml.ApriNodo("liv", Nd.Level, w, "nessuna chiave")
                OggTvCreaXml.ChiudiNodo(w)
                OggTvCreaXml.ApriNodo("key", Nd.Name, w, "nessuna chiave")
                OggTvCreaXml.ChiudiNodo(w)
                OggTvCreaXml.ApriNodo("testo", Nd.Text, w, "nessuna chiave")
                OggTvCreaXml.ChiudiNodo(w)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Prints the tree as a report. A heading comes first, then each root node with its descendants
    ''' depth-first, one row per node with its level, its description and its document details.
    ''' </summary>
    Private Sub pTvStampa_Click(sender As System.Object, e As System.EventArgs) Handles pTvStampa.Click
        Dim Strut As New Mpu
        Dim Titolo As String = "Tracciabilità lotti " + CodiceProdotto.Value + " " + db.RicTabN("CodiciRiga", "Descrizione", "Cod", CodiceProdotto.Value)

        ' The report uses the StTv layout and the title built from the code and its description.
        Strut.Apri(DbDitta, "StTv", "base", False, 1, Titolo, 1, False, False, False, False)
        Strut.NuovaRiga()
        Strut.StCampo("DittaAnno", "Ditta " & DbDitta.NomeDitta, "", False)
        Strut.StCampo("DataStampa", Now.ToString, "", False)
        Strut.StCampo("Titolo", Titolo, "", False)
        Strut.StCampo("Criteri", "", "", False)
        Strut.StCampo("Note", "esplosione tracciabilità ad albero", "", False)
        Strut.NuovaRiga()
        Strut.NuovaRiga()
        Strut.StCampo("descrFont8", "Estremi documenti", "", False)
        Strut.FineRiga()
        ' qui non devo selezionare nulla, stampo t8utto non solo strdocori
        Dim xx As String = ""
        Dim n As TreeNode
        ' xx collects a plain-text outline of the tree alongside the printed rows.
        For Each n In TV.Nodes
            xx += n.Level.ToString + " " + n.Text.ToString + vbCrLf
            Strut.NuovaRiga()
            Strut.StCampo("Liv", n.Level.ToString, "", False)
            Dim Descr As String = ""
            Dim EstremiDoc As String = ""
            EstraeDescrEdEstremiDoc(n.Text.ToString(), Descr, EstremiDoc)
            ' Root nodes go to the bold field DescrLivNeretto0; deeper nodes use descrLivN, where
            ' N is the node level.
            If n.Level = 0 Then
                Strut.StCampo("DescrLivNeretto" + n.Level.ToString, Descr, "", False)
            Else
                Strut.StCampo("descrLiv" + n.Level.ToString, Descr, "", False)
            End If
            Strut.StCampo("descrFont8", EstremiDoc, "", False)

            Strut.FineRiga()
            ' Only nodes with children recurse; the accumulated outline is passed down and
            ' returned.
            If n.FirstNode IsNot Nothing Then
                xx = RichiamaTutto(n, Strut, xx)
            End If
        Next
        Strut.NuovaRiga()
        Strut.StCampo("lineaX", New String("_", 170), "", False)
        Strut.FineRiga()
        Strut.FineRiga()
        Strut.FineRiga()
        Strut.FineStampa(False, "", "", "", False)
    End Sub

    ''' <summary>
    ''' Prints each child of n depth-first, preceded by a 170-underscore separator row, and returns
    ''' xx with each child's line added. Children are indented by four spaces per level, so a
    ''' level-2 node gets eight.
    ''' </summary>
    Private Function RichiamaTutto(ByVal n As TreeNode, ST As Mpu, xx As String)
        Dim Spazi As String
        Dim Nd As TreeNode

        For Each Nd In n.Nodes
            Spazi = Space(Nd.Level * 4)
            xx = xx + Spazi + Nd.Level.ToString + " " + Nd.Text.ToString + vbCrLf
            ST.NuovaRiga()
            ST.StCampo("lineaX", New String("_", 170), "", False)
            ST.FineRiga()
            Dim Descr As String = ""
            Dim EstremiDoc As String = ""
            EstraeDescrEdEstremiDoc(Nd.Text.ToString(), Descr, EstremiDoc)

            ST.NuovaRiga()
            ST.StCampo("Liv", Nd.Level.ToString, "", False)
            ST.StCampo("descrLiv" + Nd.Level.ToString(), Descr, "", False)
            ST.StCampo("descrFont8", EstremiDoc, "", False)
            ST.FineRiga()
            If Nd.FirstNode IsNot Nothing Then
                xx = RichiamaTutto(Nd, ST, xx)
            End If
        Next
        Return xx
    End Function

    ''' <summary>
    ''' Splits a node's text in two: Descr gets the first piece, and EstremiDoc gets the second
    ''' piece or an empty string when there is only one.
    ''' </summary>
    Private Sub EstraeDescrEdEstremiDoc(Descrizione As String, ByRef Descr As String, ByRef EstremiDoc As String)
        Dim Vett() As String = Descrizione.Split("estremi documento: ")
        Descr = Vett(0)
        If Vett.Length >= 2 Then
            EstremiDoc = Vett(1)
        Else
            EstremiDoc = ""
        End If
    End Sub

    ''' <summary>
    ''' Choosing a product code hides LabelMultiLine1.
    ''' </summary>
    Private Sub CodiceProdotto_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles CodiceProdotto.Trovato
        LabelMultiLine1.Visible = False
    End Sub

End Class
