' Traces product lots in both directions: the forward tree follows where a loaded lot was unloaded
' and what those unloads produced, and the backward tree follows an unload back to the loads it
' came from. A search builds one shared filter for two grids, loaded lots and unloaded lots.
' Picking a row in either grid rebuilds its tree (TvTrac or TvRin) through recursive queries on
' Fatture_r joined to Articoli. Each recursion keeps a shared array of node keys, one per depth,
' that InserisceNodoX uses to find the parent. The trees can also be printed or written to XML,
' and a per-product sheet is built in a temporary table and shown in a separate grid.
Imports MdbSQL
Imports System.Xml

Public Class MovimentiPerLottoNew
    Inherits System.Windows.Forms.Form
    Private Const Tabe As String = "Articoli"
    ''' <summary>
    ''' Engine object handed to db.Open on load; the form uses it nowhere else.
    ''' </summary>
    Dim EN As New Mengine
    ''' <summary>
    ''' One connection for the whole form, opened in Load and closed in FormClosing; every query and
    ''' lookup below runs through it.
    ''' </summary>
    Dim db As New Mdb
    Dim Ge As New GeneralCls.GeneralCls
    Dim SuGriglia As Boolean
    ''' <summary>
    ''' Decimal places for prices, read from the settings on load.
    ''' </summary>
    Dim DecP As Integer
    ''' <summary>
    ''' Decimal places for quantities, read on load; it sets the grid quantity columns and
    ''' MascheraQ.
    ''' </summary>
    Dim DecQ As Integer
    ''' <summary>
    ''' Format mask for quantities in tree text. For example, DecQ = 3 gives "#####0.000", so 12.5
    ''' is shown as "12.500".
    ''' </summary>
    Dim MascheraQ As String
    ''' <summary>
    ''' Writes the liv/key/testo XML elements during the tree export.
    ''' </summary>
    Dim OggTvCreaXml As New TvCreaXml

    Private Shared mylogger As Extensions.Logger = Utility.LOGGERINIT.myLogger

    Private Sub MovimentiPerLottoNew_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Start.Riduci_Click is called before the connection opens.
        Start.Riduci_Click(Nothing, Nothing)
        ' The connection must be open before the settings reads and grid resets below, because
        ' they all query through db.
        db.Open(EN, DbDitta.StrConn, Start, Me, Nothing, False, False)
        Ge.SettaDbSuTuttiGliRt(Me, db)
        ' Val turns an empty or non-numeric setting into 0 decimals.
        DecQ = Val(Ge.ReadINIfile(db, "ImpostazioniVarie", "DecQ", ""))
        DecP = Val(Ge.ReadINIfile(db, "ImpostazioniVarie", "DecP", ""))
        MascheraQ = "#####0." & New String("0", DecQ)
        ' The quantity columns use DecQ decimals, so they match the MascheraQ text used in the
        ' trees.
        GrigliaLottiEntrati.zColonne.Add(New BrariZa.GrigliaX.Colonne("Carico", DecQ))
        GrigliaLottiEntrati.zColonne.Add(New BrariZa.GrigliaX.Colonne("Scarico", DecQ))
        GrigliaLottiEntrati.zColonne.Add(New BrariZa.GrigliaX.Colonne("Rimanenza", DecQ))

        GrigliaLottiUsciti.zColonne.Add(New BrariZa.GrigliaX.Colonne("Scarico", DecQ))

        AzzeraGrigliaLottiEntrati()
        TvTrac.Nodes.Clear()
        AzzeraGrigliaLottiUsciti()
        TvRin.Nodes.Clear()
        ' The date of the first movement and the from/to pickers are passed to
        ' RestPrimaEdUltimaDataMovMag. ChiudeProdotto makes the same call and then reads the dates
        ' back, so the routine is expected to fill them in.
        RestPrimaEdUltimaDataMovMag(DataInizioMovMag.Value, DaData.Value, AaData.Value, "CS", db)

        MaxLunDescr.Value = 30

        ' Sets the lot lookup before any product is chosen, so at first it offers every loaded
        ' lot.
        LottozRecordSource()
        ' The detail sheet needs a product code, so its button stays off until
        ' CodiceProdotto_Trovato. The tabs stay off until pCerca_Click.
        PanelpDettaglioCaricchScarichi.Enabled = False
        TabControl1.Enabled = False
    End Sub

    Private Sub MovimentiPerLottoNew_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        db.mClose()
    End Sub

    ''' <summary>
    ''' Entering the parameters panel clears both grids and both trees and locks the tabs, so old
    ''' results are never shown next to criteria that may change.
    ''' </summary>
    Private Sub PanelParametri_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanelParametri.Enter
        AzzeraGrigliaLottiEntrati()
        TvTrac.Nodes.Clear()
        AzzeraGrigliaLottiUsciti()
        TvRin.Nodes.Clear()
        TabControl1.Enabled = False

    End Sub
    ''' <summary>
    ''' A product was found. Any lot already chosen may belong to another product, so the lot is
    ''' cleared. The detail button is enabled and its caption shows the chosen code.
    ''' </summary>
    Private Sub CodiceProdotto_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles CodiceProdotto.Trovato
        LabelMultiLine1.Visible = False
        Lotto.Value = ""
        PanelpDettaglioCaricchScarichi.Enabled = True
        pDettaglioCaricchScarichi.Text = "Scheda dettaglio" & vbNewLine & "carichi e scarichi " & vbNewLine & CodiceProdotto.Value
    End Sub

    Private Sub CodiceProdotto_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodiceProdotto.LostFocus
        ' Rebuilds the lot lookup each time focus leaves the product field, so the list follows
        ' the current code or shows all lots when the code is empty.
        LottozRecordSource()
        If CodiceProdotto.Value = "" Then
            PanelpDettaglioCaricchScarichi.Enabled = False
            pDettaglioCaricchScarichi.Text = "Scheda dettaglio" & vbNewLine & "carichi e scarichi "
        End If
    End Sub

    ''' <summary>
    ''' Sets the query behind the Lotto lookup. Without a product code there is no WHERE clause, so
    ''' all rows of Q_LottiEntratiBinocolo are offered.
    ''' </summary>
    Private Sub LottozRecordSource()
        Dim st As String = ""
        st = "SELECT * FROM Q_LottiEntratiBinocolo "
        If CodiceProdotto.Value <> "" Then
            st = st & " where " & Ge.Cw("Codice", CodiceProdotto.Value)
        End If
        Lotto.zRecordSource = st
    End Sub

    ''' <summary>
    ''' After CFPTrovato runs, "Da " is put in front of Conto's caption; each later match adds
    ''' another prefix.
    ''' </summary>
    Private Sub CFP_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles CFP.Trovato
        CFPTrovato(CFP.Value, Conto, True)
        Conto.zCaption = "Da " & Conto.zCaption
    End Sub

    ''' <summary>
    ''' Builds one WHERE clause and applies it to both the loaded-lot and unloaded-lot grids, so
    ''' both show the same product, period, lot and account.
    ''' </summary>
    Private Sub pCerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pCerca.Click
        TabControl1.Enabled = True
        Cursor = Cursors.WaitCursor
        Dim stCriteri As String = ""
        Dim St As String
        If CodiceProdotto.Value <> "" Then
            St = Ge.Cw("Codice", CodiceProdotto.Value)
        Else
            ' "1=1" is a clause that is always true, so each later filter can be added with " and
            ' " whether or not a product was given.
            St = "1=1"
        End If
        ' Both date limits are inclusive, on dtdoc.
        St = St & " and " & Ge.Cw("dtdoc", ">=", DaData.Value) & " and " & Ge.Cw("dtdoc", "<=", AaData.Value)
        If Lotto.Value <> "" Then St = St & " and " & Ge.Cw("LOTTO", "=", Lotto.Value)

        ' The filter depends on Conto being filled, but when it is, CFP is also added to the
        ' condition.
        If Conto.Value <> "" Then
            St = St & " and " & Ge.Cw("CFP", "=", CFP.Value) & " and " & Ge.Cw("CONTO", "=", Conto.Value)
        End If

        AzzeraGrigliaLottiEntrati()
        stCriteri = "select  * from Q_LottiEntrati where " & St
        ' Newest documents come first within each product code, and nprot breaks ties on the same
        ' date.
        stCriteri = stCriteri & " order by codice, DtDoc desc,nprot desc"
        GrigliaLottiEntrati.ZRecordSource = stCriteri
        Dim X As String = GrigliaLottiEntrati.ZOrderBy
        GrigliaLottiEntrati.McRefresh1(False)
        GrigliaLottiEntrati.Focus()

        ' The trees are cleared because any earlier grid selection they showed may no longer be in
        ' the new results.
        TvTrac.Nodes.Clear()

        AzzeraGrigliaLottiUsciti()
        stCriteri = "select * from Q_LottiUsciti where " & St
        stCriteri = stCriteri & " order by Codice,DtDoc desc,nprot desc"
        GrigliaLottiUsciti.ZRecordSource = stCriteri
        GrigliaLottiUsciti.McRefresh1(False)
        GrigliaLottiUsciti.Focus()

        TvTrac.Nodes.Clear()
        TvRin.Nodes.Clear()
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' "where 1=0" returns no rows but keeps the columns, so the grid stays laid out while empty.
    ''' </summary>
    Private Sub AzzeraGrigliaLottiEntrati()
        Dim St As String = "select * from Q_LottiEntrati where 1=0"
        GrigliaLottiEntrati.ZRecordSource = St
        GrigliaLottiEntrati.McRefresh1(False)

    End Sub

    Private Sub GrigliaLottiEntrati_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrigliaLottiEntrati.Enter
        ' Clears the forward tree when the grid gets focus; a new one is built only when a row is
        ' picked.
        TvTrac.Nodes.Clear()
    End Sub

    ''' <summary>
    ''' Builds the forward tracing tree for the picked loaded lot. The picked row becomes the root
    ''' at level 0, and RicorsivaLeggeLottoCaricato adds everything below it.
    ''' </summary>
    Private Sub GrigliaLottiEntrati_Trovato(ByVal ID As Long) Handles GrigliaLottiEntrati.Trovato
        Cursor = Cursors.WaitCursor
        Dim rs As New Recordset
        rs.Open(db, "Select * From Q_LottiEntrati Where " & Ge.Cw("id", "=", ID), False, "", Nothing, False, False, Nothing, 30)
        ' If the id has vanished since the grid was filled, a message is shown and nothing is
        ' built. The recordset and cursor are restored before exiting.
        If rs.NoMatch Then
            MsgBox("tabella Q_LottiEntrati ID " & ID.ToString & "NON TROVATO")
            rs.Dispose()
            Cursor = Cursors.Default
            Exit Sub
        End If
        ' BeginUpdate and EndUpdate hold back redrawing until the whole recursion has finished
        ' adding nodes.
        TvTrac.BeginUpdate()
        TvTrac.Nodes.Clear()
        ' One key per depth, indexes 0 to 20. Deeper nodes overwrite it as the recursion goes on,
        ' and InserisceNodoX reads entries 0 to Liv to find the parent.
        Dim KeyX(20) As String
        Dim Liv As Integer

        Liv = 0

        Dim xx As String
        Dim Descr As String
        ' The description is cut to the length in MaxLunDescr so the root text stays short.
        Descr = TagliaStringa(rs.Field("descrprodotto").Value, MaxLunDescr.Value)

        xx = "(" & rs.Field("CS").Value & ") " & "Carico " & rs.Field("Codice").Value & " " & Descr
        xx = xx & vbNewLine & " " & rs.Field("um").Value & " " & Format(rs.Field("Carico").Value, MascheraQ) & " Lotto " & rs.Field("Lotto").Value & " "
        Dim Estremi1 As String
        Estremi1 = Estremi2(rs.Field("TipoDoc").Value, rs.Field("NDoc").Value, rs.Field("DtDoc").Value, rs.Field("Cfp").Value, rs.Field("Conto").Value)

        xx = xx & " documento: " & Estremi1

        ' The root key is made from the document type, the row's Nreg and its position. For
        ' example, "FA", 123, 2 gives "Tipo=FA Reg=123/2".
        KeyX(Liv) = SettaKeyX(rs.Field("TipoDoc").Value, rs.Field("Nreg").Value, rs.Field("Posi").Value)
        InserisceNodoX(TvTrac, Liv, xx, KeyX, Color.Black, Estremi1)

        ' The row's nl is passed to the recursion, which matches it against NlLottoScar to find
        ' the rows that unloaded this lot.
        RicorsivaLeggeLottoCaricato(rs.Field("nl").Value, Liv, KeyX)

        TvTrac.EndUpdate()
        ' Expands the whole tree and selects the root, but only when a node was added.
        If TvTrac.Nodes.Count > 0 Then
            TvTrac.ExpandAll()
            TvTrac.SelectedNode = TvTrac.Nodes(0)
        End If
        rs.Dispose()


        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Adds, one level below livello, every Fatture_r row whose NlLottoScar equals Nl, that is,
    ''' each unload of the lot, ordered by date, type and protocol. When an unload has IDlottoCar
    ''' set, the load row it produced is added one level deeper, and the search continues from that
    ''' row's nl. For example: root lot at 0, an unload at 1, the product made from it at 2, and
    ''' unloads of that product at 3.
    ''' </summary>
    Private Sub RicorsivaLeggeLottoCaricato(ByVal Nl As Long, ByVal livello As Integer, ByVal KeyX() As String)
        Dim Descrizione As String = ""
        Dim rs As New Recordset
        Dim st As String
        ' Articoli is joined to get the header fields. Its cfp and conto are aliased as cfpxx and
        ' contoxx so the party of the unload document can be read without a name clash.
        st = "Select Fatture_r.*,Articoli.*, Articoli.cfp as cfpxx, Articoli.conto as contoxx from Fatture_r  "
        st = st & "Left OUTER JOIN Articoli On Fatture_R.Articolo = Articoli.Articolo "
        st = st & " where " & Ge.Cw("NlLottoScar", "=", Nl)
        st = st & " order by DT,fatture_r.TipoDoc,NPROT"
        rs.Open(db, st, False, "", Nothing, False, False, Nothing, 30)
        While Not rs.NoMatch
            ' livello is ByVal and is raised here, then lowered at the end of each pass, so all
            ' rows of this query are siblings at the same depth.
            livello = livello + 1
            ' The key is only stored when it fits in the array. Past index 20, InserisceNodoX
            ' shows its level error instead of adding a node.
            If livello <= UBound(KeyX) Then KeyX(livello) = SettaKeyX(rs.Field("TipoDoc").Value, CType(rs.Field("Articolo").Value.ToString, Long), CType(rs.Field("posi").Value.ToString, Integer))
            Descrizione = "(" & rs.Field("CS").Value & ") " & "Scarico " & rs.Field("Codiceriga").Value & " " & rs.Field("Descrizione").Value & " " & rs.Field("um").Value & " " & Format(rs.Field("Quantita").Value, MascheraQ)
            Dim Estremi1 As String = ""
            Estremi1 = Estremi2(rs.Field("TipoDoc").Value, rs.Field("NDoc").Value, rs.Field("DtDoc").Value, rs.Field("Cfpxx").Value, rs.Field("Contoxx").Value)

            Descrizione = Descrizione & " documento: " & Estremi1
            InserisceNodoX(TvTrac, livello, Descrizione, KeyX, Color.Black, Estremi1)

            ' A non-zero IDlottoCar links this unload to the load row it produced; zero means the
            ' chain stops at this unload.
            If rs.Field("IDlottoCar").Value <> 0 Then
                Dim rs2 As New Recordset
                st = "Select Fatture_r.*,Articoli.*, Articoli.cfp as cfpxx, Articoli.conto as contoxx from Fatture_r  "
                st = st & "Left OUTER JOIN Articoli On Fatture_R.Articolo = Articoli.Articolo "
                st = st & " Where " & Ge.Cw("Fatture_r.id", "=", rs.Field("IDlottoCar").Value)
                rs2.Open(db, st, False, "", Nothing, False, False, Nothing, 30)
                If Not rs2.NoMatch Then 'dovrebbe essere equivalente a NOT RS.NOMATCH
                    ' The produced load becomes a child of the unload, and its own unloads go one
                    ' level further down through the recursive call.
                    livello = livello + 1
                    If livello <= UBound(KeyX) Then KeyX(livello) = SettaKeyX(rs2.Field("TipoDoc").Value, CType(rs2.Field("Articolo").Value.ToString, Long), CType(rs2.Field("posi").Value.ToString, Integer))
                    Descrizione = " per produrre " & rs2.Field("CodiceRiga").Value & " " & rs2.Field("descrizione").Value
                    Descrizione = Descrizione & vbNewLine & " " & rs2.Field("um").Value & " " & Format(rs2.Field("Quantita").Value, MascheraQ) & " Lotto " & rs2.Field("Lotto").Value & " "


                    Estremi1 = Estremi2(rs2.Field("TipoDoc").Value, rs2.Field("NDoc").Value, rs2.Field("DtDoc").Value, rs2.Field("Cfp").Value, rs2.Field("Conto").Value)

                    Descrizione = Descrizione & " documento: " & Estremi1
                    InserisceNodoX(TvTrac, livello, Descrizione, KeyX, Color.Black, Estremi1)
                    RicorsivaLeggeLottoCaricato(rs2.Field("nl").Value, livello, KeyX)
                    ' Brings livello back to the unload's depth before the lowering at the end of
                    ' the loop, so the next sibling row goes at the right level.
                    livello = livello - 1
                Else
                    ' A link to a row that no longer exists is reported and skipped; the other
                    ' unloads are still processed.
                    MsgBox("non trovo id " & rs.Field("IDlottoCar").Value.ToString)
                End If
                rs2.Dispose()

            End If
            livello = livello - 1
            rs.MoveNext()
        End While
        rs.Dispose()
    End Sub


    ''' <summary>
    ''' Runs the grid's current query again and exports the result to a semicolon-separated CSV
    ''' whose title is the grid caption plus the product description. Does nothing when there are no
    ''' rows.
    ''' </summary>
    Private Sub pEsportaXls1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pEsportaXls1.Click
        Dim rs As New Recordset()
        rs.Open(db, GrigliaLottiEntrati.ZRecordSource, False, "", Nothing, False, False, Nothing, 30)
        If rs.NoMatch Then
            rs.Dispose()
            Exit Sub
        End If

        ' The license result goes to EsportaCSV as a flag.
        Dim Licenza As Boolean = Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.base)
        Cursor = Cursors.WaitCursor
        rs.EsportaCSV("", GrigliaLottiEntrati.zCaption & " " & CodiceDescrizione(CodiceProdotto.Value), True, Licenza, True, ";", True, "csv", False)
        Cursor = Cursors.Default
        rs.Dispose()
    End Sub

    Private Sub AzzeraGrigliaLottiUsciti()
        Dim St As String = "Select * from LottiInUscita where 1=0"
        GrigliaLottiUsciti.ZRecordSource = St
        GrigliaLottiUsciti.McRefresh1(False)

    End Sub

    ''' <summary>
    ''' Builds the backward tree for the picked unloaded lot. The picked unload becomes the root,
    ''' and RicorsivaRintracciabilita adds the loads it came from.
    ''' </summary>
    Private Sub GrigliaLottiUsciti_Trovato(ByVal ID As Long) Handles GrigliaLottiUsciti.Trovato
        Cursor = Cursors.WaitCursor
        Dim rs As New Recordset
        rs.Open(db, "Select * From Q_LottiUsciti Where " & Ge.Cw("id", "=", ID), False, "", Nothing, False, False, Nothing, 30)

        If rs.NoMatch Then
            MsgBox("tabella Q_LottiUsciti ID " & ID.ToString & "NON TROVATO")
            rs.Dispose()
            Cursor = Cursors.Default
            Exit Sub
        End If
        TvRin.BeginUpdate()
        TvRin.Nodes.Clear()
        ' Same per-depth key array as the forward tree, shared through the whole recursion.
        Dim KeyX(20) As String
        Dim Liv As Integer

        Liv = 0

        Dim xx As String

        xx = "(" & rs.Field("CS").Value & ") " & "Scarico " & rs.Field("Codice").Value & " " & rs.Field("DescrProdotto").Value
        xx = xx & vbNewLine & " " & rs.Field("um").Value & " " & Format(rs.Field("Scarico").Value, MascheraQ) & " Lotto " & rs.Field("Lotto").Value & " "
        Dim Estremi1 As String
        Estremi1 = Estremi2(rs.Field("TipoDoc").Value, rs.Field("NDoc").Value, rs.Field("DtDoc").Value, rs.Field("Cfp").Value, rs.Field("Conto").Value)

        xx = xx & " documento: " & Estremi1

        KeyX(Liv) = SettaKeyX(rs.Field("TipoDoc").Value, rs.Field("Nreg").Value, rs.Field("Posi").Value)
        InserisceNodoX(TvRin, Liv, xx, KeyX, Color.Black, Estremi1)

        ' nllottoscar names the lot this unload took from; the recursion uses it to find that
        ' lot's load rows.
        RicorsivaRintracciabilita(rs.Field("nllottoscar").Value, Liv, KeyX)

        TvRin.EndUpdate()
        If TvRin.Nodes.Count > 0 Then
            TvRin.ExpandAll()
            TvRin.SelectedNode = TvRin.Nodes(0)
        End If
        rs.Dispose()


        Cursor = Cursors.Default


    End Sub

    ''' <summary>
    ''' Adds, one level below livello, the Fatture_r rows whose Nl equals NlLottoScar, that is, the
    ''' loads of the lot. Under each load it adds the rows whose IDlottoCar points to that load,
    ''' which are the unloads that went into making it. It then repeats for each of those unloads'
    ''' own NlLottoScar, so the tree reaches back through each production step.
    ''' </summary>
    Private Sub RicorsivaRintracciabilita(ByVal NlLottoScar As Long, ByVal livello As Integer, ByVal KeyX() As String)
        Dim Descrizione As String = ""
        Dim rs As New Recordset
        Dim st As String
        st = "Select Fatture_r.*,Articoli.*, Articoli.cfp as cfpxx, Articoli.conto as contoxx from Fatture_r  "
        st = st & "Left OUTER JOIN Articoli On Fatture_R.Articolo = Articoli.Articolo "
        st = st & " where " & Ge.Cw("Fatture_r.Nl", "=", NlLottoScar)
        st = st & " order by DT,fatture_r.TipoDoc,NPROT"
        rs.Open(db, st, False, "", Nothing, False, False, Nothing, 30)
        While Not rs.NoMatch
            livello = livello + 1
            ' The key is only stored when the depth fits in the array; deeper levels are rejected
            ' later by InserisceNodoX.
            If livello <= UBound(KeyX) Then KeyX(livello) = SettaKeyX(rs.Field("TipoDoc").Value, CType(rs.Field("Articolo").Value.ToString, Long), CType(rs.Field("posi").Value.ToString, Integer))
            Descrizione = "(" & rs.Field("CS").Value & ") " & "Carico " & rs.Field("codiceriga").Value & " " & rs.Field("um").Value & " " & Format(rs.Field("Quantita").Value, MascheraQ)
            Descrizione = Descrizione & " Lotto " & rs.Field("Lotto").Value & " "
            Dim Estremi1 As String = ""
            Estremi1 = Estremi2(rs.Field("TipoDoc").Value, rs.Field("NDoc").Value, rs.Field("DtDoc").Value, rs.Field("Cfpxx").Value, rs.Field("Contoxx").Value)

            Descrizione = Descrizione & " documento: " & Estremi1
            InserisceNodoX(TvRin, livello, Descrizione, KeyX, Color.Black, Estremi1)

            Dim rs2 As New Recordset
            st = "Select Fatture_r.*,Articoli.*, Articoli.cfp as cfpxx, Articoli.conto as contoxx from Fatture_r  "
            st = st & "Left OUTER JOIN Articoli On Fatture_R.Articolo = Articoli.Articolo "
            ' Finds the rows linked to this load by IDlottoCar, using the load's own ID.
            st = st & " Where " & Ge.Cw("Fatture_r.IDlottoCar", "=", rs.Field("ID").Value)

            rs2.Open(db, st, False, "", Nothing, False, False, Nothing, 30)

            While Not rs2.NoMatch
                ' Each linked unload goes one level below its load. The matching lowering after
                ' the recursive call keeps its siblings at the same depth.
                livello = livello + 1
                If livello <= UBound(KeyX) Then KeyX(livello) = SettaKeyX(rs2.Field("TipoDoc").Value, CType(rs2.Field("Articolo").Value.ToString, Long), CType(rs2.Field("posi").Value.ToString, Integer))

                Dim Descrizione2 As String
                Descrizione2 = TagliaStringa(rs2.Field("descrizione").Value, MaxLunDescr.Value)
                Descrizione = "(" & rs2.Field("CS").Value & ")" & " " & rs2.Field("CodiceRiga").Value & " " & Descrizione2
                Descrizione = Descrizione & vbNewLine & " " & rs2.Field("um").Value & " " & Format(rs2.Field("Quantita").Value, MascheraQ) & " Lotto " & rs2.Field("Lotto").Value & " "


                Estremi1 = Estremi2(rs2.Field("TipoDoc").Value, rs2.Field("NDoc").Value, rs2.Field("DtDoc").Value, rs2.Field("Cfp").Value, rs2.Field("Conto").Value)

                Descrizione = Descrizione & " documento: " & Estremi1
                InserisceNodoX(TvRin, livello, Descrizione, KeyX, Color.Black, Estremi1)
                ' Continues from this unload's source lot, which makes the linked unload the
                ' parent of the next set of loads.
                RicorsivaRintracciabilita(rs2.Field("NlLottoScar").Value, livello, KeyX)
                livello = livello - 1

                rs2.MoveNext()
            End While
            rs2.Dispose()

            ' Puts livello back to the depth of this query's rows before moving to the next load.
            livello = livello - 1
            rs.MoveNext()
        End While
        rs.Dispose()
    End Sub

    ''' <summary>
    ''' Same export as pEsportaXls1_Click, but it uses the unloaded-lots grid and its caption.
    ''' </summary>
    Private Sub pEsportaXls2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pEsportaXls2.Click
        Dim rs As New Recordset()
        rs.Open(db, GrigliaLottiUsciti.ZRecordSource, False, "", Nothing, False, False, Nothing, 30)
        If rs.NoMatch Then
            rs.Dispose()
            Exit Sub
        End If
        Dim Licenza As Boolean = Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.base)
        Cursor = Cursors.WaitCursor
        rs.EsportaCSV("", GrigliaLottiUsciti.zCaption & " " & CodiceDescrizione(CodiceProdotto.Value), True, Licenza, True, ";", True, "csv", False)
        Cursor = Cursors.Default
        rs.Dispose()
    End Sub

    ''' <summary>
    ''' Keeps at most lun characters, with "..." counted in the length. For example, "ABCDEFGHIJ"
    ''' with lun 8 becomes "ABCDE...". Strings of lun characters or fewer are returned unchanged.
    ''' </summary>
    Private Function TagliaStringa(ByVal Stringa As String, ByVal lun As Integer)
        Dim xx As String
        If Stringa.Length <= lun Then
            xx = Stringa
        Else
            xx = Stringa.Substring(0, lun - 3) & "..."
        End If
        Return xx
    End Function

    ''' <summary>
    ''' Builds the node key used as the TreeNode Name. The "Reg" part holds whatever number the
    ''' caller passes: Nreg for the roots, Articolo for the recursive rows.
    ''' </summary>
    Private Function SettaKeyX(ByVal TipoDOc As String, ByVal Articolo As Long, ByVal Posi As Integer) As String
        SettaKeyX = "Tipo=" & TipoDOc & " Reg=" & Articolo.ToString & "/" & Posi.ToString
    End Function


    ''' <summary>
    ''' Builds the three-line document details shown after "documento: " and in the tooltip. Line
    ''' one is the party code and name from Anagrafiche, line two is the document type and its
    ''' description from TipiFatture, and line three is the number and date.
    ''' </summary>
    Private Function Estremi2(ByVal TipoDOc As String, ByVal NDoc As String, ByVal DtDoc As Date, ByVal Cfp As String, ByVal Conto As String) As String
        Dim xx As String = ""
        xx = xx & Cfp & Conto & " " & db.RicTabN("Anagrafiche", "Descrizione1", "cfp", Cfp, "cod", Conto)
        xx = xx & vbNewLine & " Tipo " & TipoDOc & " " & db.RicTabN("TipiFatture", "Descrizione", "Cod", TipoDOc)
        xx = xx & vbNewLine & " n.doc. " & NDoc & " del " & Ge.DtToString(DtDoc)
        Estremi2 = xx

    End Function
    ''' <summary>
    ''' Adds a node at depth Liv. It starts from the root collection and follows Keyx(0) to
    ''' Keyx(Liv-1) by node name, then adds a node named Keyx(Liv). The ancestors' keys must still
    ''' be in the array; if two siblings share a key, the lookup finds only one of them. Depths
    ''' above 20 show a message and add nothing.
    ''' </summary>
    Private Sub InserisceNodoX(ByVal Tv As TreeView, ByVal Liv As Integer, ByVal Testo As String, ByVal Keyx() As String, ByVal ForeColor As Color, Optional ByVal ToolTipText As String = "")
        Dim t As TreeNode
        Dim i As Integer
        Select Case Liv
            Case 0
                t = Tv.Nodes.Add(Keyx(0), Testo)
            Case 1
                t = Tv.Nodes(Keyx(0)).Nodes.Add(Keyx(1), Testo)
            Case 2
                t = Tv.Nodes(Keyx(0)).Nodes(Keyx(1)).Nodes.Add(Keyx(2), Testo)
            Case 3
                t = Tv.Nodes(Keyx(0)).Nodes(Keyx(1)).Nodes(Keyx(2)).Nodes.Add(Keyx(3), Testo)
            Case 4
                t = Tv.Nodes(Keyx(0)).Nodes(Keyx(1)).Nodes(Keyx(2)).Nodes(Keyx(3)).Nodes.Add(Keyx(4), Testo)
            Case 5
                t = Tv.Nodes(Keyx(0)).Nodes(Keyx(1)).Nodes(Keyx(2)).Nodes(Keyx(3)).Nodes(Keyx(4)).Nodes.Add(Keyx(5), Testo)
            Case 6
                t = Tv.Nodes(Keyx(0)).Nodes(Keyx(1)).Nodes(Keyx(2)).Nodes(Keyx(3)).Nodes(Keyx(4)).Nodes(Keyx(5)).Nodes.Add(Keyx(6), Testo)
            Case 7
                t = Tv.Nodes(Keyx(0)).Nodes(Keyx(1)).Nodes(Keyx(2)).Nodes(Keyx(3)).Nodes(Keyx(4)).Nodes(Keyx(5)).Nodes(Keyx(6)).Nodes.Add(Keyx(7), Testo)
            Case 8
                t = Tv.Nodes(Keyx(0)).Nodes(Keyx(1)).Nodes(Keyx(2)).Nodes(Keyx(3)).Nodes(Keyx(4)).Nodes(Keyx(5)).Nodes(Keyx(6)).Nodes(Keyx(7)).Nodes.Add(Keyx(8), Testo)
            Case 9
                t = Tv.Nodes(Keyx(0)).Nodes(Keyx(1)).Nodes(Keyx(2)).Nodes(Keyx(3)).Nodes(Keyx(4)).Nodes(Keyx(5)).Nodes(Keyx(6)).Nodes(Keyx(7)).Nodes(Keyx(8)).Nodes.Add(Keyx(9), Testo)
            Case 10
                t = Tv.Nodes(Keyx(0)).Nodes(Keyx(1)).Nodes(Keyx(2)).Nodes(Keyx(3)).Nodes(Keyx(4)).Nodes(Keyx(5)).Nodes(Keyx(6)).Nodes(Keyx(7)).Nodes(Keyx(8)).Nodes(Keyx(9)).Nodes.Add(Keyx(10), Testo)
            Case 11
                t = Tv.Nodes(Keyx(0)).Nodes(Keyx(1)).Nodes(Keyx(2)).Nodes(Keyx(3)).Nodes(Keyx(4)).Nodes(Keyx(5)).Nodes(Keyx(6)).Nodes(Keyx(7)).Nodes(Keyx(8)).Nodes(Keyx(9)).Nodes(Keyx(10)).Nodes.Add(Keyx(11), Testo)
            Case 12
                t = Tv.Nodes(Keyx(0)).Nodes(Keyx(1)).Nodes(Keyx(2)).Nodes(Keyx(3)).Nodes(Keyx(4)).Nodes(Keyx(5)).Nodes(Keyx(6)).Nodes(Keyx(7)).Nodes(Keyx(8)).Nodes(Keyx(9)).Nodes(Keyx(10)).Nodes(Keyx(11)).Nodes.Add(Keyx(12), Testo)
            Case 13
                t = Tv.Nodes(Keyx(0)).Nodes(Keyx(1)).Nodes(Keyx(2)).Nodes(Keyx(3)).Nodes(Keyx(4)).Nodes(Keyx(5)).Nodes(Keyx(6)).Nodes(Keyx(7)).Nodes(Keyx(8)).Nodes(Keyx(9)).Nodes(Keyx(10)).Nodes(Keyx(11)).Nodes(Keyx(12)).Nodes.Add(Keyx(13), Testo)
            Case 14
                t = Tv.Nodes(Keyx(0)).Nodes(Keyx(1)).Nodes(Keyx(2)).Nodes(Keyx(3)).Nodes(Keyx(4)).Nodes(Keyx(5)).Nodes(Keyx(6)).Nodes(Keyx(7)).Nodes(Keyx(8)).Nodes(Keyx(9)).Nodes(Keyx(10)).Nodes(Keyx(11)).Nodes(Keyx(12)).Nodes(Keyx(13)).Nodes.Add(Keyx(14), Testo)
            Case 15
                t = Tv.Nodes(Keyx(0)).Nodes(Keyx(1)).Nodes(Keyx(2)).Nodes(Keyx(3)).Nodes(Keyx(4)).Nodes(Keyx(5)).Nodes(Keyx(6)).Nodes(Keyx(7)).Nodes(Keyx(8)).Nodes(Keyx(9)).Nodes(Keyx(10)).Nodes(Keyx(11)).Nodes(Keyx(12)).Nodes(Keyx(13)).Nodes(Keyx(14)).Nodes.Add(Keyx(15), Testo)
            Case 16
                t = Tv.Nodes(Keyx(0)).Nodes(Keyx(1)).Nodes(Keyx(2)).Nodes(Keyx(3)).Nodes(Keyx(4)).Nodes(Keyx(5)).Nodes(Keyx(6)).Nodes(Keyx(7)).Nodes(Keyx(8)).Nodes(Keyx(9)).Nodes(Keyx(10)).Nodes(Keyx(11)).Nodes(Keyx(12)).Nodes(Keyx(13)).Nodes(Keyx(14)).Nodes(Keyx(15)).Nodes.Add(Keyx(16), Testo)
            Case 17
                t = Tv.Nodes(Keyx(0)).Nodes(Keyx(1)).Nodes(Keyx(2)).Nodes(Keyx(3)).Nodes(Keyx(4)).Nodes(Keyx(5)).Nodes(Keyx(6)).Nodes(Keyx(7)).Nodes(Keyx(8)).Nodes(Keyx(9)).Nodes(Keyx(10)).Nodes(Keyx(11)).Nodes(Keyx(12)).Nodes(Keyx(13)).Nodes(Keyx(14)).Nodes(Keyx(15)).Nodes(Keyx(16)).Nodes.Add(Keyx(17), Testo)
            Case 18
                t = Tv.Nodes(Keyx(0)).Nodes(Keyx(1)).Nodes(Keyx(2)).Nodes(Keyx(3)).Nodes(Keyx(4)).Nodes(Keyx(5)).Nodes(Keyx(6)).Nodes(Keyx(7)).Nodes(Keyx(8)).Nodes(Keyx(9)).Nodes(Keyx(10)).Nodes(Keyx(11)).Nodes(Keyx(12)).Nodes(Keyx(13)).Nodes(Keyx(14)).Nodes(Keyx(15)).Nodes(Keyx(16)).Nodes(Keyx(17)).Nodes.Add(Keyx(18), Testo)
            Case 19
                t = Tv.Nodes(Keyx(0)).Nodes(Keyx(1)).Nodes(Keyx(2)).Nodes(Keyx(3)).Nodes(Keyx(4)).Nodes(Keyx(5)).Nodes(Keyx(6)).Nodes(Keyx(7)).Nodes(Keyx(8)).Nodes(Keyx(9)).Nodes(Keyx(10)).Nodes(Keyx(11)).Nodes(Keyx(12)).Nodes(Keyx(13)).Nodes(Keyx(14)).Nodes(Keyx(15)).Nodes(Keyx(16)).Nodes(Keyx(17)).Nodes(Keyx(18)).Nodes.Add(Keyx(19), Testo)
            Case 20
                t = Tv.Nodes(Keyx(0)).Nodes(Keyx(1)).Nodes(Keyx(2)).Nodes(Keyx(3)).Nodes(Keyx(4)).Nodes(Keyx(5)).Nodes(Keyx(6)).Nodes(Keyx(7)).Nodes(Keyx(8)).Nodes(Keyx(9)).Nodes(Keyx(10)).Nodes(Keyx(11)).Nodes(Keyx(12)).Nodes(Keyx(13)).Nodes(Keyx(14)).Nodes(Keyx(15)).Nodes(Keyx(16)).Nodes(Keyx(17)).Nodes(Keyx(18)).Nodes(Keyx(19)).Nodes.Add(Keyx(20), Testo)
            Case Else
                MsgBox("livello " & Liv.ToString & " errato")
                Exit Sub
        End Select
        ' The tooltip shows the node key followed by the document details.
        t.ToolTipText = Keyx(Liv) & vbNewLine & ToolTipText
        ' Blanks the stored keys for the levels just below the new node, up to index 8.
        For i = Liv + 1 To 8
            Keyx(i) = ""
        Next
        t.ForeColor = ForeColor
    End Sub

    ''' <summary>
    ''' Fills TmpGrMovimentiPerLotto with the lot-by-lot load and unload sheet for the chosen
    ''' product, then shows it in VisGriglia. A product code is required.
    ''' </summary>
    Private Sub pDettaglioCaricchScarichi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pDettaglioCaricchScarichi.Click
        If CodiceProdotto.Value = "" Then
            MsgBox("compilare la casella 'codice prodotto'")
            Exit Sub
        End If
        Dim st As New MpuRe2.Mpu
        Cursor = Cursors.WaitCursor
        Dim rsTmpGrMovimentiPerLotto As New Recordset
        ' The temporary table is emptied first, so each sheet holds only the current product's
        ' rows.
        db.Execute("Truncate Table TmpGrMovimentiPerLotto", True)
        ' An empty query on the temporary table gives a recordset that
        ' LeggeDettaglioMovimentiProdotto can add rows to.
        rsTmpGrMovimentiPerLotto.Open(db, "select * from TmpGrMovimentiPerLotto where 1=0", False, "", Nothing, False, False, Nothing, 30)
        LeggeDettaglioMovimentiProdotto(CodiceProdotto.Value, rsTmpGrMovimentiPerLotto, st)
        rsTmpGrMovimentiPerLotto.Dispose()
        Cursor = Cursors.Default
        ApreVisGriglia("Scheda movimentazione a lotti codice " & " " & CodiceDescrizione(CodiceProdotto.Value))

        VisGriglia.GrigliaMov.Db = db
        VisGriglia.TabellaPerAprireConDoppioClick.Text = "TmpGrMovimentiPerLotto"
        ' The grid lists the temporary table in the order it returns rows, with dt shown as Data
        ' and codiceriga shown as Codice.
        VisGriglia.GrigliaMov.ZRecordSource = "Select tipo, NProt,  DT As Data,Codiceriga As Codice, Descrizione,Lotto,  DtScad, Carico, Scarico, Rimanenza, nreg,nl, ID, aspriga from TmpGrMovimentiPerLotto "
        VisGriglia.GrigliaMov.zValoreIniziale = Nothing
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Carico", DecQ))
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Scarico", DecQ))
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Rimanenza", DecQ))
        VisGriglia.Label1.Text = "doppio click per aprire le registrazioni"
        VisGriglia.GrigliaMov.McRefresh1(False)

        VisGriglia.GrigliaMov.Visible = True
    End Sub
    ''' <summary>
    ''' For each load row (CS='C') of the product, newest first, it adds the quantities of the
    ''' unloads that point to it through ArtLottoScar and NlLottoScar. A lot is listed only if those
    ''' unloads differ from the loaded quantity, or if the exhausted-lots box is ticked. A listed
    ''' lot gets a load row, one row per unload, a remaining-quantity row and a blank row. The
    ''' remaining quantities of all listed lots are added up and passed to ChiudeProdotto.
    ''' </summary>
    Private Sub LeggeDettaglioMovimentiProdotto(ByVal CodiceRiga As String, ByVal RsTmpGrMovimentiPerLotto As Recordset, ByVal St As MpuRe2.Mpu)
        Dim rs1 As New Recordset
        Dim rs2 As New Recordset
        Dim StTmp As String
        StTmp = "select * from Q_MovimentiPerLotto "
        StTmp = StTmp & " where " & Ge.Cw("CodiceRiga", CodiceRiga) & " And CS='C' "
        StTmp = StTmp & " ORDER BY DT desc,Articolo desc,POSI"
        rs2.Open(db, StTmp, False, "", Nothing, False, True, Nothing, 30)

        ' Stays False until the first lot is listed, so the product header is written once and the
        ' closing rows are written only if some lot was listed.
        Dim PrimaVolta As Boolean = False

        Dim RimanenzaProdotto As Decimal
        RimanenzaProdotto = 0
        While Not rs2.NoMatch
            Dim Carico As Decimal = 0
            StTmp = "Select Fatture_r.*,Articoli.*,Articoli.conto as ContoInte,Articoli.cfp as CfpInte from Fatture_r  "
            StTmp = StTmp & "Left OUTER JOIN Articoli On Fatture_R.Articolo = Articoli.Articolo "
            StTmp = StTmp & " where " & Ge.Cw("ArtLottoScar", "=", rs2.Field("Articolo").Value) & " And " & Ge.Cw("NlLottoScar", "=", rs2.Field("NL").Value)
            StTmp = StTmp & " order by DT desc,NPROT"
            rs1.Open(db, StTmp, False, "", Nothing, False, False, Nothing, 30)
            ' This first pass only adds up quantities. The same unloads are read again below, in
            ' ascending order, to write their rows.
            While Not rs1.NoMatch
                Dim ArticoloInterno As Long = CType(rs1.Field("articolo").Value, Long)
                Carico = Carico + rs1.Field("Quantita").Value
                rs1.MoveNext()
            End While
            rs1.Dispose()
            ' For example, with 100 loaded and 30 + 50 unloaded, the sum is 80, so the lot is
            ' listed. With exactly 100 unloaded, it is skipped unless CkAncheLottiEsauriti is
            ' ticked.
            If Carico <> rs2.Field("Carico").Value Or CkAncheLottiEsauriti.Checked = True Then
                If PrimaVolta = False Then
                    IntestaProdotto(CodiceRiga, RsTmpGrMovimentiPerLotto, St)
                    PrimaVolta = True 'Serve per non ristampare l'intestazione del prodotto la prima volta del ciclo
                End If
                Dim Descrizione As String = db.RicTabN("TipiFatture", "Descrizione", "cod", rs2.Field("tipodoc").Value)
                Descrizione = Descrizione & vbNewLine & " " & rs2.Field("conto").Value & " " & db.RicTabN("Anagrafiche", "Descrizione1", "cfp", rs2.Field("cfp").Value, "cod", rs2.Field("conto").Value)
                Descrizione = Descrizione & vbNewLine & " " & N_e_DT_Doc3(rs2)

                Dim DescLottoEntrato As String
                ' A load with no ArtLottoScar shows its own lot code. Otherwise the lot code is
                ' looked up from the Fatture_r row that ArtLottoScar and NLLottoScar point to.
                If rs2.Field("ArtLottoScar").Value = 0 Then
                    DescLottoEntrato = rs2.Field("Lotto").Value
                Else
                    DescLottoEntrato = db.RicTabN("Fatture_r", "Lotto", "Articolo", rs2.Field("ArtLottoScar").Value, "NL", rs2.Field("NLLottoScar").Value)
                End If

                RsTmpGrMovimentiPerLotto.AddNew()
                ' Only the date part of the load's Dt is stored.
                RsTmpGrMovimentiPerLotto.Field("dt").Value = rs2.Field("Dt").Value.date
                RsTmpGrMovimentiPerLotto.Field("Tipo").Value = rs2.Field("tipodoc").Value
                ' The protocol number and its suffix (est) are joined into one text field.
                RsTmpGrMovimentiPerLotto.Field("NProt").Value = rs2.Field("NProt").Value.ToString & rs2.Field("est").Value

                RsTmpGrMovimentiPerLotto.Field("descrizione").Value = Descrizione

                RsTmpGrMovimentiPerLotto.Field("Lotto").Value = DescLottoEntrato
                RsTmpGrMovimentiPerLotto.Field("DtScad").Value = rs2.Field("DtScad").Value
                RsTmpGrMovimentiPerLotto.Field("Carico").Value = rs2.Field("Carico").Value
                RsTmpGrMovimentiPerLotto.Field("nreg").Value = rs2.Field("articolo").Value
                RsTmpGrMovimentiPerLotto.Field("nl").Value = rs2.Field("nl").Value
                RsTmpGrMovimentiPerLotto.Update()

                'Ora si leggono gli scarichi di questo lotto
                Dim Scarico As Decimal = 0
                StTmp = "Select Fatture_r.*,Articoli.*,Articoli.conto as ContoInte,Articoli.cfp as CfpInte from Fatture_r  "
                StTmp = StTmp & "Left OUTER JOIN Articoli On Fatture_R.Articolo = Articoli.Articolo "
                StTmp = StTmp & " where " & Ge.Cw("ArtLottoScar", "=", rs2.Field("Articolo").Value) & " And " & Ge.Cw("NlLottoScar", "=", rs2.Field("NL").Value)
                StTmp = StTmp & " order by DT,NPROT"
                rs1.Open(db, StTmp, False, "", Nothing, False, False, Nothing, 30)
                While Not rs1.NoMatch
                    Scarico = Scarico + rs1.Field("Quantita").Value
                    Descrizione = db.RicTabN("TipiFatture", "Descrizione", "cod", rs1.Field("tipodoc").Value)
                    Descrizione = Descrizione & vbNewLine & " " & rs1.Field("contointe").Value & " " & db.RicTabN("Anagrafiche", "Descrizione1", "cfp", rs1.Field("cfpinte").Value, "cod", rs1.Field("contointe").Value)

                    Descrizione = Descrizione & vbNewLine & " " & N_e_DT_Doc3(rs1)

                    RsTmpGrMovimentiPerLotto.AddNew()
                    RsTmpGrMovimentiPerLotto.Field("dt").Value = rs1.Field("Dt").Value
                    RsTmpGrMovimentiPerLotto.Field("Tipo").Value = rs1.Field("tipodoc").Value
                    RsTmpGrMovimentiPerLotto.Field("NProt").Value = rs1.Field("NProt").Value.ToString & rs1.Field("est").Value
                    RsTmpGrMovimentiPerLotto.Field("descrizione").Value = Descrizione
                    RsTmpGrMovimentiPerLotto.Field("Lotto").Value = DescLottoEntrato
                    RsTmpGrMovimentiPerLotto.Field("Scarico").Value = rs1.Field("Quantita").Value
                    RsTmpGrMovimentiPerLotto.Field("nreg").Value = rs1.Field("articolo").Value
                    RsTmpGrMovimentiPerLotto.Field("nl").Value = rs1.Field("nl").Value
                    RsTmpGrMovimentiPerLotto.Update()
                    rs1.MoveNext()
                End While
                rs1.Dispose()
                ' For example, 100 loaded minus 80 unloaded leaves 20, and AspRiga is set to 1.
                ' Unloads of 130 would leave -30, and AspRiga is set to 5.
                Dim rimanenzaLotto As Decimal = rs2.Field("Carico").Value - Scarico
                RimanenzaProdotto = RimanenzaProdotto + rimanenzaLotto
                RsTmpGrMovimentiPerLotto.AddNew()
                RsTmpGrMovimentiPerLotto.Field("descrizione").Value = "             rimanenza lotto "
                RsTmpGrMovimentiPerLotto.Field("Rimanenza").Value = rimanenzaLotto
                If rimanenzaLotto >= 0 Then
                    RsTmpGrMovimentiPerLotto.Field("AspRiga").Value = 1
                Else
                    RsTmpGrMovimentiPerLotto.Field("AspRiga").Value = 5
                End If


                RsTmpGrMovimentiPerLotto.Update()
                RsTmpGrMovimentiPerLotto.AddNew() 'per lasciare una riga vuota
                RsTmpGrMovimentiPerLotto.Update()
            End If
            rs2.MoveNext()

        End While
        'Scrive la rimanenza totale di tutti i lotti con cod. La somma parziale è stata fatta sopra.
        If PrimaVolta = True Then ChiudeProdotto(CodiceRiga, RsTmpGrMovimentiPerLotto, RimanenzaProdotto, St)
        rs2.Dispose()

    End Sub
    ''' <summary>
    ''' Writes the product header row: the code, the description from CODICIRIGA, the unit of
    ''' measure when there is one, and AspRiga 2.
    ''' </summary>
    Private Sub IntestaProdotto(ByVal CodiceRiga As String, ByVal RsTmpGrMovimentiPerLotto As Recordset, ByVal st As Global.MpuRe2.Mpu)
        RsTmpGrMovimentiPerLotto.AddNew()
        RsTmpGrMovimentiPerLotto.Field("CodiceRiga").Value = CodiceRiga

        Dim Descrizione1 As String = db.RicTabN("CODICIRIGA", "descrizione", "cod", CodiceRiga)
        Dim Um As String = db.RicTabN("CODICIRIGA", "um", "cod", CodiceRiga)
        If Um <> "" Then Descrizione1 = Descrizione1 & "  um " & Um
        RsTmpGrMovimentiPerLotto.Field("Descrizione").Value = Descrizione1
        RsTmpGrMovimentiPerLotto.Field("AspRiga").Value = 2
        RsTmpGrMovimentiPerLotto.Update()
    End Sub
    ''' <summary>
    ''' Writes the total remaining quantity of the listed lots, then compares it with the stock that
    ''' SituazMagCls computes for the product. The period runs from the first movement date up to
    ''' the end date that RestPrimaEdUltimaDataMovMag fills in. If the two differ, a warning row
    ''' with the stock value and AspRiga 5 is added. A blank row ends the product's block.
    ''' </summary>
    Private Sub ChiudeProdotto(ByVal CodiceRiga As String, ByVal RsTmpGrMovimentiPerLotto As Recordset, ByVal RimanenzaProdotto As Decimal, ByVal st As Global.MpuRe2.Mpu)
        RsTmpGrMovimentiPerLotto.AddNew()
        RsTmpGrMovimentiPerLotto.Field("descrizione").Value = "Rimanenza totale dei lotti" & vbNewLine & "codice " & CodiceRiga
        RsTmpGrMovimentiPerLotto.Field("Rimanenza").Value = RimanenzaProdotto
        RsTmpGrMovimentiPerLotto.Update()

        Dim DataInizioMovMag As Date
        Dim DaPar As Date
        Dim aPar As Date

        RestPrimaEdUltimaDataMovMag(DataInizioMovMag, DaPar, aPar, "CS", db)
        Dim smc As New SituazMagCls(db, CodiceRiga, DataInizioMovMag, aPar, "")
        Dim Giacenza As SituazMagCls.SituazMagStruct
        Giacenza = smc.LeggeSituazMag(CodiceRiga)
        ' The lot total only counts the lots that were listed, so exhausted lots that were skipped
        ' do not add to it.
        If Giacenza.Giacenza <> RimanenzaProdotto Then
            RsTmpGrMovimentiPerLotto.AddNew()
            RsTmpGrMovimentiPerLotto.Field("descrizione").Value = "Attenzione: " & CodiceRiga & vbNewLine & "Rimanenza totale lotti diversa dalla giacenza" & vbNewLine & "(potrebbero esserci lotti scaricati in eccesso!!!) "
            RsTmpGrMovimentiPerLotto.Field("Rimanenza").Value = Giacenza.Giacenza
            RsTmpGrMovimentiPerLotto.Field("AspRiga").Value = 5
            RsTmpGrMovimentiPerLotto.Update()

        End If
        smc.Dispose()
        RsTmpGrMovimentiPerLotto.AddNew() 'per lasciare una riga vuota che distingue i vari prodotti
        RsTmpGrMovimentiPerLotto.Update()
    End Sub
    ''' <summary>
    ''' Returns the code, its description and " um " with the unit when CODICIRIGA has one; used in
    ''' export and grid titles.
    ''' </summary>
    Private Function CodiceDescrizione(ByVal Codice) As String
        Dim xx As String = db.RicTabN("CODICIRIGA", "descrizione", "cod", Codice)
        Dim Um As String = db.RicTabN("CODICIRIGA", "um", "cod", Codice)
        If Um <> "" Then xx = xx & " um " & Um
        CodiceDescrizione = Codice + " " + xx
    End Function


    ''' <summary>
    ''' Writes the forward tree (TvTrac only) to libro.xml, relative to the current directory, using
    ''' UTF-8 and two-space indentation. Each node becomes three elements, liv, key and testo,
    ''' written one after another inside one Treeview element, so the tree shape is kept only by the
    ''' liv values.
    ''' </summary>
    Private Sub pTvEsportaXml_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pTvEsportaXml.Click


        Dim Xmlfile As String
        Dim myXmlTextWriter As XmlTextWriter

        Xmlfile = "libro.xml"
        myXmlTextWriter = New XmlTextWriter(Xmlfile, System.Text.Encoding.UTF8)

        myXmlTextWriter.WriteStartDocument(True)
        myXmlTextWriter.Formatting = Formatting.Indented
        myXmlTextWriter.Indentation = 2

        myXmlTextWriter.WriteStartElement("Treeview")

        For Each n As TreeNode In TvTrac.Nodes
            OggTvCreaXml.ApriNodo("liv", n.Level, myXmlTextWriter, "nessuna chiave")
            OggTvCreaXml.ChiudiNodo(myXmlTextWriter)
            OggTvCreaXml.ApriNodo("key", n.Name, myXmlTextWriter, "nessuna chiave")
            OggTvCreaXml.ChiudiNodo(myXmlTextWriter)
            OggTvCreaXml.ApriNodo("testo", n.Text, myXmlTextWriter, "nessuna chiave")
            OggTvCreaXml.ChiudiNodo(myXmlTextWriter)
            ' Only nodes with children start the recursive walk; a childless root is fully written
            ' by the three elements above.
            If n.FirstNode IsNot Nothing Then
                RichiamaTuttoXml(n, myXmlTextWriter)
            End If

        Next
        ' WriteEndDocument also closes the Treeview element that is still open.
        myXmlTextWriter.WriteEndDocument()
        myXmlTextWriter.Close()

        If MsgBox("Esportazione eseguita" & vbLf & "Si vuole aprire il file " & Xmlfile, MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            GeneralCls.GeneralCls.Execute(Xmlfile)
        End If
    End Sub


    ''' <summary>
    ''' Walks the subtree depth first, writing each child's level, key and text before its own
    ''' children. Both branches write the same three elements; only nodes with children recurse
    ''' further.
    ''' </summary>
    Private Sub RichiamaTuttoXml(ByVal n As TreeNode, ByVal w As XmlTextWriter)
        For Each figlio As TreeNode In n.Nodes
            If figlio.FirstNode IsNot Nothing Then
                OggTvCreaXml.ApriNodo("liv", figlio.Level, w, "nessuna chiave")
                OggTvCreaXml.ChiudiNodo(w)
                OggTvCreaXml.ApriNodo("key", figlio.Name, w, "nessuna chiave")
                OggTvCreaXml.ChiudiNodo(w)
                OggTvCreaXml.ApriNodo("testo", figlio.Text, w, "nessuna chiave")
                OggTvCreaXml.ChiudiNodo(w)
                RichiamaTuttoXml(figlio, w)
            Else
                OggTvCreaXml.ApriNodo("liv", figlio.Level, w, "nessuna chiave")
                OggTvCreaXml.ChiudiNodo(w)
                OggTvCreaXml.ApriNodo("key", figlio.Name, w, "nessuna chiave")
                OggTvCreaXml.ChiudiNodo(w)
                OggTvCreaXml.ApriNodo("testo", figlio.Text, w, "nessuna chiave")
                OggTvCreaXml.ChiudiNodo(w)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Prints the forward tree with the "StTv" layout. The first rows hold the company, date, title
    ''' and note, then a heading for the document details. Each root prints its description in the
    ''' bold field, and its descendants are printed by RichiamaTutto. A closing rule line follows.
    ''' </summary>
    Private Sub pTvStampaTrac_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pTvStampaTrac.Click
        Dim St As New MpuRe2.Mpu
        Dim Titolo As String = "Tracciabilità lotti " & CodiceProdotto.Value & " " & db.RicTabN("CodiciRiga", "Descrizione", "Cod", CodiceProdotto.Value)
        St.Apri(DbDitta, "StTv", "base", False, 1, Titolo, 1, False, False, False, False)
        St.NuovaRiga()
        St.StCampo("DittaAnno", "Ditta " & DbDitta.NomeDitta, "", False)
        St.StCampo("DataStampa", Now.ToString, "", False)
        St.StCampo("Titolo", Titolo, "", False)
        St.StCampo("Criteri", "", "", False)
        St.StCampo("Note", "esplosione tracciabilità ad albero", "", False)
        St.NuovaRiga()

        St.NuovaRiga()
        St.StCampo("descrFont8", "Estremi documenti", "", False)
        St.FineRiga()

        Dim xx As String = ""
        For Each n As TreeNode In TvTrac.Nodes
            ' xx collects a plain-text copy of the tree, with one line per node and its level in
            ' front.
            xx = xx & n.Level.ToString + " " & n.Text.ToString() + vbCrLf
            St.NuovaRiga()
            St.StCampo("Liv", n.Level.ToString, "", False)
            Dim Descr As String = ""
            Dim EstremiDoc As String = ""
            ' Splits the node text at "documento: " into the description and the document details.
            EstraeDescrEdEstremiDoc(n.Text.ToString, Descr, EstremiDoc)
            If n.Level = 0 Then
                St.StCampo("DescrLivNeretto" & n.Level.ToString, Descr, "", False)
            Else
                St.StCampo("descrLiv" & n.Level.ToString, EstremiDoc, "", False)
            End If
            St.StCampo("descrFont8", EstremiDoc, "", False)
            St.FineRiga()
            If n.FirstNode IsNot Nothing Then
                xx = xx + RichiamaTutto(n, St, xx)
            End If
        Next

        St.NuovaRiga()
        St.StCampo("lineaX", New String("_", 170), "", False)
        St.FineRiga()

        St.FineRiga()
        St.FineRiga()
        St.FineStampa(False, "", "", "", False)
    End Sub
    ''' <summary>
    ''' Same printout as pTvStampaTrac_Click, but it uses the backward tree and its title and has no
    ''' closing rule line.
    ''' </summary>
    Private Sub pTvStampaRin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pTvStampaRin.Click
        Dim St As New MpuRe2.Mpu
        Dim Titolo As String = "Rintracciabilità lotti " & CodiceProdotto.Value & " " & db.RicTabN("CodiciRiga", "Descrizione", "Cod", CodiceProdotto.Value)
        St.Apri(DbDitta, "StTv", "base", False, 1, Titolo, 1, False, False, False, False)
        St.NuovaRiga()
        St.StCampo("DittaAnno", "Ditta " & DbDitta.NomeDitta, "", False)
        St.StCampo("DataStampa", Now.ToString, "", False)
        St.StCampo("Titolo", Titolo, "", False)
        St.StCampo("Criteri", "", "", False)
        St.StCampo("Note", "esplosione tracciabilità ad albero", "", False)
        St.NuovaRiga()

        St.NuovaRiga()
        St.StCampo("descrFont8", "Estremi documenti", "", False)
        St.FineRiga()

        Dim xx As String = ""
        For Each n As TreeNode In TvRin.Nodes
            xx = xx & n.Level.ToString + " " & n.Text.ToString() + vbCrLf
            St.NuovaRiga()
            St.StCampo("Liv", n.Level.ToString, "", False)
            Dim Descr As String = ""
            Dim EstremiDoc As String = ""
            EstraeDescrEdEstremiDoc(n.Text.ToString, Descr, EstremiDoc)
            If n.Level = 0 Then
                St.StCampo("DescrLivNeretto" & n.Level.ToString, Descr, "", False)
            Else
                St.StCampo("descrLiv" & n.Level.ToString, EstremiDoc, "", False)
            End If
            St.StCampo("descrFont8", EstremiDoc, "", False)
            St.FineRiga()
            If n.FirstNode IsNot Nothing Then
                xx = xx + RichiamaTutto(n, St, xx)
            End If
        Next

        St.FineRiga()
        St.FineRiga()
        St.FineStampa(False, "", "", "", False)
    End Sub

    ''' <summary>
    ''' Prints every descendant of n in depth-first order, putting a rule line before each one and
    ''' printing each in the descrLiv field for its depth. It returns a text copy of the lines,
    ''' indented by four spaces per level.
    ''' </summary>
    Private Function RichiamaTutto(ByVal n As TreeNode, ByVal ST As MpuRe2.Mpu, ByVal xx As String)

        For Each figlio As TreeNode In n.Nodes
            Dim Spazio As String = Space(figlio.Level * 4)
            ' xx is cleared for each child, so what is returned holds the last child's line plus
            ' what its own recursion added, not the whole subtree.
            xx = ""
            xx = xx & Spazio + figlio.Level.ToString + " " & figlio.Text.ToString() + vbCrLf
            ST.NuovaRiga()
            ST.StCampo("lineaX", New String("_", 170), "", False)
            ST.FineRiga()
            Dim Descr As String = ""
            Dim EstremiDoc As String = ""
            EstraeDescrEdEstremiDoc(figlio.Text.ToString, Descr, EstremiDoc)
            ST.NuovaRiga()
            ST.StCampo("Liv", figlio.Level.ToString, "", False)
            ST.StCampo("descrLiv" & figlio.Level.ToString, Descr, "", False)
            ST.StCampo("descrFont8", EstremiDoc, "", False)
            ST.FineRiga()
            If figlio.FirstNode IsNot Nothing Then
                xx = xx + RichiamaTutto(figlio, ST, xx)
            End If
        Next
        Return (xx)
    End Function
    ''' <summary>
    ''' Splits at the first "documento: ". "X documento: Y" gives Descr "X " and EstremiDoc "Y".
    ''' Text without the marker goes entirely into Descr, and EstremiDoc is set to an empty string.
    ''' </summary>
    Private Sub EstraeDescrEdEstremiDoc(ByVal Descrizione As String, ByRef Descr As String, ByRef EstremiDoc As String)
        Dim Ris() As String
        Ris = Split(Descrizione, "documento: ")
        Descr = Ris(0)
        If Ris.Length >= 2 Then
            EstremiDoc = Ris(1)
        Else
            EstremiDoc = ""
        End If
    End Sub
End Class
