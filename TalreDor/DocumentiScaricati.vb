' Shows as a tree how order, offer and delivery-note documents were drawn down by later document
' lines, and prints that tree. The filters pick either one document or a range by year, dates,
' CFP, account span and type. pConferma_Click reads the matching headers and their lines, and
' LeggeRigheCheHannoScaricatoLaRiga recursively follows every line that references each line,
' adding nodes through TV_InserisceNodo. These methods share one key-path array, TV_KeyX, indexed
' by tree depth, whose entries for the parent path must be set before a node is added. Entering
' any of the criteria controls empties the tree, so a tree built with older criteria does not stay
' on screen.
Imports EngineXml
Imports Extensions
Imports MdbSQL
Imports MpuRe2
Imports BrariZa
Imports GeneralCls
Imports System.Windows.Forms

Public Class DocumentiScaricati
    Const Tabe As String = "Articoli"
    Private EN As New Mengine
    ''' <summary>
    ''' Opened in Load and closed in FormClosing; the same connection is handed to the recursive
    ''' helpers, so every query here runs only while the form is open.
    ''' </summary>
    Private db As New Mdb
    Private Ge As New GeneralCls.GeneralCls
    ''' <summary>
    ''' Decimal counts read from settings on Load; the masks built from them are used by Format when
    ''' quantities are written into node text.
    ''' </summary>
    Dim DecP As Integer, DecQ As Integer, MascheraQ As String, MascheraP As String
    Private Shared mylogger As Extensions.Logger = Utility.LOGGERINIT.myLogger

    ''' <summary>
    ''' The connection is opened first because the default year, the first c-ORD type and the
    ''' decimal settings are all read through it.
    ''' </summary>
    Private Sub DocumentiScaricati_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        McHelp1.zCaption = "clicca qui per istruzioni su " & Me.Text
        db.Open(EN, DbDitta.StrConn, Start, Me)
        Ge.SettaDbSuTuttiGliRt(Me, db)

        AnnoX.Value = db.RicTabN("anni", "anno", "predef", -1)
        ' Only the six order, offer and delivery-note tipologie are offered, matching the only
        ' kinds that pConferma_Click and the recursive walk know how to follow.
        TipoDocX.zRecordSource = "Select * From zTipiFatture Where (tipologia ='c-ORD' or tipologia='f-ORD' or tipologia='c-DDT' or tipologia='f-DDT' or tipologia ='c-OFF' or tipologia='f-OFF')"
        ' The default selection is the first type code whose tipologia is c-ORD.
        TipoDocX.Value = db.PrimoValore("tipifatture", "cod", "tipologiadoc", "c-ORD")

        DecQ = Val(Ge.ReadINIfile(db, "ImpostazioniVarie", "DecQ"))
        DecP = Val(Ge.ReadINIfile(db, "ImpostazioniVarie", "DecP"))

        ' With DecQ = 3 the mask becomes "#####0.000", so a quantity of 12.5 is shown as "12.500".
        MascheraQ = "#####0." & New String("0", DecQ)
        MascheraP = "#####0." & New String("0", DecP)

        ' Starts with an empty tree and no selected key, so Button1 opens nothing until a node is
        ' clicked.
        TV.Nodes.Clear()
        LabelArticolo.Text = ""

    End Sub


    ''' <summary>
    ''' Closes the connection opened in Load.
    ''' </summary>
    Private Sub DocumentiScaricati_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        db.mClose()
    End Sub


    ''' <summary>
    ''' Picking a year resets the date span to the first and last day of that year.
    ''' </summary>
    Private Sub AnnoX_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles AnnoX.Trovato
        DaData.Value = New Date(AnnoX.Value, 1, 1)
        AaData.Value = New Date(AnnoX.Value, 12, 31)
        ' The handler reads none of its arguments, so placeholder values are passed; rerunning it
        ' rebuilds the document searches for the new year.
        TipoDocX_Trovato(0, Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Rebuilds everything that depends on the document type: the open-only checkbox, the CFP, and
    ''' the search source and title shared by Nprot and ArticoloX.
    ''' </summary>
    Private Sub TipoDocX_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles TipoDocX.Trovato
        Dim Sel As String, Tipologia As String
        ' The checkbox is reset and disabled first, so a type outside the six traceable tipologie
        ' leaves it off and unusable.
        SoloDocumentiDaScaricare.Value = False : SoloDocumentiDaScaricare.Enabled = 0
        Tipologia = db.RicTabN("TIPIFATTURE", "TipoLogiaDoc", "COD", TipoDocX.Value)
        If Tipologia = "c-DDT" Or Tipologia = "c-ORD" Or Tipologia = "c-OFF" Or Tipologia = "f-DDT" Or Tipologia = "f-ORD" Or Tipologia = "f-OFF" Then
            SoloDocumentiDaScaricare.Enabled = 1
        End If
        CFP.Value = db.RicTabN("TIPIFATTURE", "CFP", "COD", TipoDocX.Value)
        ' Clears the chosen document, since a protocol picked under the previous type or year
        ' would not belong to the new search.
        Nprot.Value = "" : ArticoloX.Value = ""

        Sel = ""
        Dim RegIva As String
        RegIva = db.RicTabN("TIPIFATTURE", "RIVA", "COD", TipoDocX.Value)
        ' Types without a register code are searched in the table matching their tipologia; types
        ' with one are searched in zFatture by RIVA, so every type sharing that register is
        ' listed.
        If RegIva = "" Then
            Nprot.zTitolo = "Ricerca per N.protocollo del tipo documento " + TipoDocX.Value + " " + UCase(db.RicTabN("tipifatture", "descrizione", "cod", TipoDocX.Value))
            Select Case Tipologia
                Case "c-ORD", "f-ORD", "c-OFF", "f-OFF"
                    Sel = "Select * from zOrdini where " & Ge.Cw("tipodoc", "=", TipoDocX.Value) & " And " & Ge.Cw("anno", "=", AnnoX.Value)
                Case "c-DDT", "f-DDT"
                    Sel = "Select * from zDDT where " & Ge.Cw("tipodoc", "=", TipoDocX.Value) & " And " & Ge.Cw("anno", "=", AnnoX.Value)
                Case "f-MOV"
                    Sel = "Select * from zMOV where " & Ge.Cw("tipodoc", "=", TipoDocX.Value) & " And " & Ge.Cw("anno", "=", AnnoX.Value)
                Case Else
                    Sel = "Select * from zFatture where " & Ge.Cw("tipodoc", "=", TipoDocX.Value) & " And " & Ge.Cw("anno", "=", AnnoX.Value)
            End Select
        Else
            Nprot.zTitolo = "Ricerca per N.protocollo del registro iva " + RegIva + " " + UCase(db.RicTabN("registriiva", "descrizione", "cod", RegIva))
            Sel = "Select * from zFatture where " & Ge.Cw("RIVA", "=", RegIva) & " And " & Ge.Cw("anno", "=", AnnoX.Value)
        End If
        Nprot.zRecordSource = Sel
        ArticoloX.zTitolo = Nprot.zTitolo
        ArticoloX.zRecordSource = Nprot.zRecordSource

        ' Reapplies the panel state after the controls above were changed.
        AbilitaPanelSecondoOpt()
    End Sub

    Private Sub TipoDocX_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TipoDocX.Leave

    End Sub

    ''' <summary>
    ''' Fills the account range with the first and last Anagrafiche code for the current CFP, so the
    ''' filter spans every account of that CFP.
    ''' </summary>
    Private Sub pTutti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pTutti.Click
        DaConto.Value = db.PrimoValore("Anagrafiche", "Cod", "CFP", CFP.Value)
        AaConto.Value = db.UltimoValore("Anagrafiche", "Cod", New Object() {"CFP", CFP.Value}, False)
    End Sub

    ''' <summary>
    ''' Both account fields are set up for the chosen CFP by CFPTrovato, their captions get "Da"/"A"
    ''' prefixes, and the full range is then filled by clicking pTutti.
    ''' </summary>
    Private Sub CFP_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles CFP.Trovato
        CFPTrovato(CFP.Value, DaConto, True)
        DaConto.zCaption = "Da " & DaConto.zCaption
        CFPTrovato(CFP.Value, AaConto, True)
        AaConto.zCaption = "A " & AaConto.zCaption
        pTutti.PerformClick()
    End Sub

    Private Sub OptSingolo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptSingolo.CheckedChanged
        AbilitaPanelSecondoOpt()
    End Sub

    Private Sub OptFiltri_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptFiltri.CheckedChanged

    End Sub

    ''' <summary>
    ''' Exactly one panel is enabled: single-document search when OptSingolo is checked, range
    ''' filters otherwise.
    ''' </summary>
    Private Sub AbilitaPanelSecondoOpt()
        If OptSingolo.Checked Then
            PanelSingolo.Enabled = True : PanelFiltri.Enabled = False
        Else
            PanelSingolo.Enabled = False : PanelFiltri.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The search returns an Articoli id, which is turned into that document's Articolo number;
    ''' single-document mode in pConferma_Click filters on that number.
    ''' </summary>
    Private Sub Nprot_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles Nprot.Trovato
        Dim rs As New Recordset
        rs.Open(db, "Select * from Articoli where " & Ge.Cw("id", ID), False, , , , , , 30)
        ' On a missing id the user is told and ArticoloX is left as it was.
        If rs.NoMatch Then
            MsgBox("Impossibile trovare ID " & ID.ToString, MsgBoxStyle.Information)
            rs.Dispose() : Exit Sub
        End If
        ArticoloX.Value = rs.Field("Articolo").Value
        rs.Dispose()
    End Sub

    ''' <summary>
    ''' These Enter handlers empty the tree as soon as a criteria control gets focus.
    ''' </summary>
    Private Sub AnnoX_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles AnnoX.Enter
        TV.Nodes.Clear()
    End Sub

    Private Sub TipoDocX_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TipoDocX.Enter
        TV.Nodes.Clear()
    End Sub
    Private Sub DaData_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles DaData.Enter
        TV.Nodes.Clear()
    End Sub
    Private Sub AaData_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles AaData.Enter
        TV.Nodes.Clear()
    End Sub
    Private Sub CFP_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CFP.Enter
        TV.Nodes.Clear()
    End Sub
    Private Sub pTutti_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles pTutti.Enter
        TV.Nodes.Clear()
    End Sub
    Private Sub SoloDocumentiDaScaricare_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles SoloDocumentiDaScaricare.Enter
        TV.Nodes.Clear()
    End Sub
    Private Sub DaConto_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles DaConto.Enter
        TV.Nodes.Clear()
    End Sub
    Private Sub AaConto_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles AaConto.Enter
        TV.Nodes.Clear()
    End Sub
    Private Sub Nprot_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Nprot.Enter
        TV.Nodes.Clear()
    End Sub
    Private Sub OptSingolo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptSingolo.Enter
        TV.Nodes.Clear()
    End Sub
    Private Sub OptFiltri_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptFiltri.Enter
        TV.Nodes.Clear()
    End Sub
    Private Sub ArticoloX_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ArticoloX.Enter
        TV.Nodes.Clear()
    End Sub

    ''' <summary>
    ''' A node's Name is the key given to Nodes.Add, such as "articolo,0" for a header or
    ''' "articolo,posi" for a line; Button1 reads the document number from it.
    ''' </summary>
    Private Sub TV_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TV.NodeMouseClick
        LabelArticolo.Text = e.Node.Name
    End Sub


    ''' <summary>
    ''' Opens the document whose number is the first comma-separated part of the clicked key;
    ''' "1532,3" gives 1532. A result of zero opens nothing.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim Art As Long
        Art = CommonExtend.ToInt64(LabelArticolo.Text.Split(",")(0))
        If Art <> 0 Then
            AperturaRegistrazioneDaGriglia(Art, db, False)
        End If
    End Sub

    ''' <summary>
    ''' Builds the tree: one root for each matching header, one child for each of its lines, and
    ''' under each line the chain of later lines that drew it down.
    ''' </summary>
    Private Sub pConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pConferma.Click
        If TipoDocX.Value = "" Then MsgBox("Selezionare un tipo documento", MsgBoxStyle.Information) : Exit Sub
        Dim Sel As String = ""
        Cursor = Cursors.WaitCursor
        Dim GruppoDaModificare As String, Key As String
        ' TV_KeyX holds the node key at each depth; TV_InserisceNodo finds the parent through
        ' entries 0 to level-1. TVlivello is the depth of the next node to add.
        Dim TV_KeyX(20) As String
        Dim TVlivello As Integer = 0
        ' BeginUpdate and EndUpdate bracket the whole fill, so the tree is not redrawn for each
        ' node.
        TV.BeginUpdate()
        TV.Nodes.Clear()

        Dim DescrPerFat As String, Tipologia As String
        DescrPerFat = db.RicTabN("TipiFatture", "DescrPerFat", "Cod", TipoDocX.Value)
        ' Long descriptions are cut to 17 characters plus a dot, so a 25-character DescrPerFat
        ' becomes 18 characters.
        If DescrPerFat.Length > 20 Then
            DescrPerFat = Mid(DescrPerFat, 1, 17) & "."
        End If
        Tipologia = db.RicTabN("TipiFatture", "TipologiaDoc", "Cod", TipoDocX.Value)

        Dim rs As New Recordset
        ' Articoli holds the headers; the outer joins keep headers that have no account, no
        ' Fatture row or no type description.
        Sel = "Select Articoli.*, Fatture.*, TipiFatture.Descrizione As DescrTipoDoc, TipiFatture.DescrPerFat, Anagrafiche.Descrizione1 as DescrizioneConto"
        Sel = Sel & " From Articoli LEFT OUTER Join "
        Sel = Sel & " Anagrafiche ON Articoli.Conto = Anagrafiche.Cod And Articoli.CFP = Anagrafiche.CFP LEFT OUTER Join "
        Sel = Sel & " Fatture ON Articoli.Articolo = Fatture.Articolo LEFT OUTER Join "
        Sel = Sel & " TipiFatture ON Fatture.TipoDoc = TipiFatture.Cod "

        ' Range mode filters on year, date span, CFP, account span and type; single mode filters
        ' only on the chosen Articolo number.
        If OptSingolo.Checked = False Then
            Sel += " where " & Ge.Cw("Articoli.Anno", "=", AnnoX.Value)
            Sel += " and " & Ge.Cw("Articoli.dt", ">=", DaData.Value) & " and " & Ge.Cw("Articoli.dt", "<=", AaData.Value)
            Sel += " And " & Ge.Cw("Articoli.CFP", "=", CFP.Value)
            ' An empty upper account limits the filter to the single DaConto account instead of a
            ' range.
            If AaConto.Value = "" Then
                Sel += " And " & Ge.Cw("Articoli.Conto", "=", DaConto.Value)
            Else
                Sel += " And " & Ge.Cw("Articoli.Conto", ">=", DaConto.Value) & " And " & Ge.Cw("Articoli.Conto", "<=", AaConto.Value)
            End If
            Sel += " and " & Ge.Cw("Articoli.TipoDoc", "=", TipoDocX.Value)
        Else
            Sel = Sel & " where " & Ge.Cw("Articoli.articolo", "=", ArticoloX.Value)
        End If
        ' Sorting by type, year, protocol and extension puts the roots in protocol order.
        Sel += " ORDER BY Articoli.TipoDoc, Articoli.Anno, Articoli.Nprot, Articoli.Est"

        rs.Open(db, Sel, False, , , , True, , 30)

        While Not rs.NoMatch
            Dim rs1 As New Recordset

            ' A header is skipped when every non-excluded line has a later line that closed it "a
            ' saldo". ScaricoCompletoFatto starts True and is cleared by the first line without
            ' such a close, so a header with no non-excluded lines also stays True and is skipped.
            If SoloDocumentiDaScaricare.Value = True Then ' seleziono solo i documenti che non sono ancora stati scaricati
                Dim ScaricoCompletoFatto As Boolean
                ScaricoCompletoFatto = True
                Sel = "Select * from Fatture_r  where " & Ge.Cw("Articolo", "=", rs.Field("Articolo").Value) & " And " & Ge.Cw("Escludo", "=", False) & " order by posi "
                rs1.Open(db, Sel, False, , , , True, , 30)
                Dim Scaricato As Boolean
                While Not rs1.NoMatch
                    Scaricato = False
                    Select Case Tipologia
                        Case "c-ORD", "f-ORD"
                            ' The source kind passed on comes from the selected type's tipologia,
                            ' so it is the same for every line of every header.
                            Scaricato = VerificaSeTutteLeRigheSonoScaricate("ORD", rs.Field("Articolo").Value, rs1.Field("Nl").Value, TVlivello, TV_KeyX, db)
                        Case "c-OFF", "f-OFF"
                            Scaricato = VerificaSeTutteLeRigheSonoScaricate("OFF", rs.Field("Articolo").Value, rs1.Field("Nl").Value, TVlivello, TV_KeyX, db)
                        Case "c-DDT", "f-DDT"
                            Scaricato = VerificaSeTutteLeRigheSonoScaricate("DDT", rs.Field("Articolo").Value, rs1.Field("Nl").Value, TVlivello, TV_KeyX, db)
                        Case Else
                            MsgBox("Tipologia " & Tipologia & " errata")
                    End Select
                    If Scaricato = False Then
                        ScaricoCompletoFatto = False
                    End If

                    rs1.MoveNext()
                End While
                rs1.Dispose()
                If ScaricoCompletoFatto Then
                    GoTo next1
                End If
            End If

            ' A root key is the document number plus ",0"; position 0 marks the header itself.
            TV_KeyX(TVlivello) = CStr(rs.Field("articolo").Value) & ",0"
            GruppoDaModificare = TipoDocX.Value + " " + DescrPerFat
            ' The customer reference is added only for order and offer types, and only when it is
            ' not empty.
            If (Tipologia = "c-ORD" Or Tipologia = "f-ORD" Or Tipologia = "c-OFF" Or Tipologia = "f-OFF") And rs.Field("rifcli").Value <> "" Then
                GruppoDaModificare = GruppoDaModificare + " rif.cli=" + rs.Field("rifcli").Value
            End If
            GruppoDaModificare = GruppoDaModificare + " Nprot. " + rs.Field("nprot").Value.ToString + rs.Field("est").Value
            GruppoDaModificare = GruppoDaModificare + " Ndoc. " + rs.Field("ndoc").Value + " " + Ge.DtToString(rs.Field("dtdoc").Value)
            ' The CRLF puts the CFP, account and account description on a second line of the node
            ' text.
            GruppoDaModificare = GruppoDaModificare + " " + vbCrLf + rs.Field("cfp").Value + rs.Field("conto").Value + " " + rs.Field("descrizioneconto").Value
            Key = TV_KeyX(TVlivello)
            TV_InserisceNodo(TVlivello, GruppoDaModificare, TV_KeyX, Color.Brown, Color.Beige, Key)

            ' Unlike the check above, this reads every line of the document, including excluded
            ' ones.
            Sel = "Select * from Fatture_r  where " & Ge.Cw("Articolo", "=", rs.Field("Articolo").Value) & "order by posi "
            rs1.Open(db, Sel, False, , , , True, , 30)
            While Not rs1.NoMatch
                ' Lines sit at depth 1 with the key "articolo,posi" followed by two spaces;
                ' Button1's comma split still yields the document number.
                TVlivello += 1
                TV_KeyX(TVlivello) = CStr(rs.Field("articolo").Value) & "," & CStr(rs1.Field("posi").Value) & "  "
                GruppoDaModificare = rs1.Field("CodiceRiga").Value + " " + rs1.Field("Descrizione").Value
                GruppoDaModificare = Ge.RiempieDiSpaziDxNew(GruppoDaModificare, 60, True) & vbCrLf
                GruppoDaModificare = GruppoDaModificare + " Q. " + rs1.Field("UM").Value + " " + Format(rs1.Field("Quantita").Value, MascheraQ)
                Key = TV_KeyX(TVlivello)
                TV_InserisceNodo(TVlivello, GruppoDaModificare, TV_KeyX, Color.Blue, Nothing, Key)

                ' Descendants of a line start at depth 2. The recursive call gets its own copy of
                ' the level, so the two decrements below bring TVlivello back to 0, and the next
                ' line raises it to 1 again.
                TVlivello += 1
                Select Case Tipologia
                    Case "c-ORD", "f-ORD"
                        LeggeRigheCheHannoScaricatoLaRiga("ORD", rs.Field("Articolo").Value, rs1.Field("Nl").Value, TVlivello, TV_KeyX, db)
                    Case "c-OFF", "f-OFF"
                        LeggeRigheCheHannoScaricatoLaRiga("OFF", rs.Field("Articolo").Value, rs1.Field("Nl").Value, TVlivello, TV_KeyX, db)
                    Case "c-DDT", "f-DDT"
                        LeggeRigheCheHannoScaricatoLaRiga("DDT", rs.Field("Articolo").Value, rs1.Field("Nl").Value, TVlivello, TV_KeyX, db)
                    Case Else
                        MsgBox("Tipologia " & Tipologia & " errata")
                End Select
                TVlivello -= 1 : TVlivello -= 1 ' torno al nodo padre
                rs1.MoveNext()
            End While
            rs1.Dispose()
next1:
            rs.MoveNext()
        End While
        rs.Dispose()
        TV.EndUpdate()
        ' Expands the tree and selects the first root; LabelArticolo is cleared afterwards, so
        ' Button1 acts only after a node is clicked.
        If TV.Nodes.Count > 0 Then
            TV.ExpandAll()
            TV.SelectedNode = TV.Nodes.Item(0)
        End If
        Cursor = Cursors.Default

        LabelArticolo.Text = ""


    End Sub

    ''' <summary>
    ''' Adds every later line that drew down line Nl of document Articolo under the current path,
    ''' then recurses into each of those lines by its own tipologia. An order line thus shows the
    ''' lines that took it and, under them, the lines that took those. Returns True if a referencing
    ''' line carries the saldo flag or the document was taken with grouped lines; the calls in this
    ''' class discard the result.
    ''' </summary>
    Public Function LeggeRigheCheHannoScaricatoLaRiga(ByVal DDToppureORD As String, ByVal Articolo As Long, ByVal Nl As Long, _
                                             ByVal TVlivello As Integer, ByVal TV_KeyX() As String, ByVal db As Mdb) As Boolean
        LeggeRigheCheHannoScaricatoLaRiga = False
        Dim GruppoDaModificare As String, Key As String
        Dim ScaricoCompletoFatto As Boolean
        ScaricoCompletoFatto = False

        Dim ArtDdtFat As String, NLDdtFat As String, SaldoDdt As String, DescrSaldo As String
        ' Maps the source kind to its three column names; "ORD", for example, reads ArtOrdFat,
        ' NLOrdFat and SaldoOrd.
        Select Case DDToppureORD
            Case "DDT"
                ArtDdtFat = "ArtDdtFat" : NLDdtFat = "NLDdtFat" : SaldoDdt = "SaldoDdt"
            Case "ORD"
                ArtDdtFat = "ArtOrdFat" : NLDdtFat = "NLOrdFat" : SaldoDdt = "SaldoOrd"
            Case "OFF"
                ArtDdtFat = "ArtOffFat" : NLDdtFat = "NLOffFat" : SaldoDdt = "SaldoOff"
            Case Else
                MsgBox("errore: bisogna passare DDT oppure ORD oppure OFF")
                Exit Function
        End Select

        Dim rs As New Recordset, rs1 As New Recordset, rs2 As New Recordset
        Dim Sel As String
        Sel = "Select Fatture_R.*, Fatture.*, Articoli.*, TipiFatture.Descrizione AS DescrTipoDoc, TipiFatture.DescrPerFat, Anagrafiche.Descrizione1 AS DescrConto"
        Sel += " From Anagrafiche RIGHT OUTER Join "
        Sel = Sel & " Articoli ON Anagrafiche.Cod = Articoli.Conto And Anagrafiche.CFP = Articoli.CFP RIGHT OUTER Join "
        Sel = Sel & " Fatture_R LEFT OUTER Join "
        Sel = Sel & " TipiFatture ON Fatture_R.TipoDoc = TipiFatture.Cod ON Articoli.Articolo = Fatture_R.Articolo LEFT OUTER Join "
        Sel = Sel & " Fatture ON Fatture_R.Articolo = Fatture.Articolo "

        ' A reference to the whole document (ArtxxxFat = Articolo with line number 0) means it was
        ' taken with grouped lines. Only the first such row becomes a node; its key ends in
        ' ",Raggr.Righe", and it counts as fully drawn down.
        Sel = Sel & " Where " & Ge.Cw(ArtDdtFat, "=", Articolo) & " And " & Ge.Cw(NLDdtFat, "=", 0)
        rs1.Open(db, Sel, False, , , , False, , 30)
        If Not rs1.NoMatch Then
            TV_KeyX(TVlivello) = rs1.Field("Articolo").Value.ToString & "," & CStr(rs1.Field("posi").Value) & ",Raggr.Righe"
            Dim DescrPerFat As String
            DescrPerFat = rs1.Field("DescrPerFat").Value
            If DescrPerFat.Length > 20 Then
                DescrPerFat = Mid(DescrPerFat, 1, 17) & "."
            End If

            Dim DescrConto As String = rs1.Field("cfp1").Value + rs1.Field("conto1").Value + " " + rs1.Field("descrconto").Value
            GruppoDaModificare = rs1.Field("Tipodoc").Value + " " + DescrPerFat + " Nprot. " + rs1.Field("nprot").Value.ToString + rs1.Field("est").Value
            GruppoDaModificare = GruppoDaModificare + " Ndoc." + rs1.Field("ndoc").Value + " " + Ge.DtToString(rs1.Field("dtdoc").Value)
            GruppoDaModificare = Ge.RiempieDiSpaziDxNew(GruppoDaModificare, 60, True)
            GruppoDaModificare += vbCrLf & " fatturato con raggruppamento righe"
            Key = TV_KeyX(TVlivello)

            TV_InserisceNodo(TVlivello, GruppoDaModificare, TV_KeyX, Color.Black, Nothing, Key)
            ScaricoCompletoFatto = True
        End If
        rs1.Dispose()


        Sel = "Select TipiFatture.TipologiaDoc, Fatture_R.*, Fatture.*, Articoli.*, TipiFatture.Descrizione AS DescrTipoDoc, TipiFatture.DescrPerFat, Anagrafiche.Descrizione1 AS DescrConto"
        Sel += " From Anagrafiche RIGHT OUTER Join "
        Sel = Sel & " Articoli ON Anagrafiche.Cod = Articoli.Conto And Anagrafiche.CFP = Articoli.CFP RIGHT OUTER Join "
        Sel = Sel & " Fatture_R LEFT OUTER Join "
        Sel = Sel & " TipiFatture ON Fatture_R.TipoDoc = TipiFatture.Cod ON Articoli.Articolo = Fatture_R.Articolo LEFT OUTER Join "
        Sel = Sel & " Fatture ON Fatture_R.Articolo = Fatture.Articolo "

        ' Here the match is on the line number alone. Each matching line becomes a sibling at the
        ' same depth, overwriting TV_KeyX(TVlivello) in turn.
        Sel = Sel & " Where " & Ge.Cw(NLDdtFat, "=", Nl)
        Sel += " order by fatture_r.NL"
        rs1.Open(db, Sel, False, , , , False, , 30)
        While Not rs1.NoMatch
            TV_KeyX(TVlivello) = rs1.Field("Articolo").Value.ToString & "," & CStr(rs1.Field("posi").Value)
            Dim DescrPerFat As String
            DescrPerFat = rs1.Field("DescrPerFat").Value
            ' One line flagged saldo is enough to mark the source line as fully drawn down;
            ' otherwise the node says "in Conto".
            If rs1.Field(SaldoDdt).Value = True Then
                ScaricoCompletoFatto = True
            End If


            If DescrPerFat.Length > 20 Then
                DescrPerFat = Mid(DescrPerFat, 1, 17) & "."
            End If
            Dim DescrConto As String = rs1.Field("cfp1").Value + rs1.Field("conto1").Value + " " + rs1.Field("descrconto").Value
            Dim Testo As String
            Testo = rs1.Field("Tipodoc").Value + " " + DescrPerFat + " Nprot. " + rs1.Field("nprot").Value.ToString + rs1.Field("est").Value
            Testo = Testo + " Ndoc." + rs1.Field("ndoc").Value + " " + Ge.DtToString(rs1.Field("dtdoc").Value)
            Testo = Ge.RiempieDiSpaziDxNew(Testo, 60, True)
            Dim Saldo As String
            Saldo = "in Conto"
            If rs1.Field(SaldoDdt).Value = True Then
                Saldo = "a Saldo"
            End If
            Testo = Testo + vbCrLf + " q. " + rs1.Field("UM").Value + " " + Format(rs1.Field("quantita").Value, MascheraQ) + " " + Saldo

            Key = TV_KeyX(TVlivello)
            TV_InserisceNodo(TVlivello, Testo, TV_KeyX, Color.Black, Nothing, Key)

            ' TV_KeyX is the same array in the nested call, so the key just set is the parent path
            ' there. Tipologie outside the six listed end the chain, and depths above 8 are
            ' refused by TV_InserisceNodo.
            TVlivello += 1
            Select Case rs1.Field("TipologiaDoc").Value
                Case "c-ORD", "f-ORD"
                    LeggeRigheCheHannoScaricatoLaRiga("ORD", rs1.Field("Articolo").Value, rs1.Field("Nl").Value, TVlivello, TV_KeyX, db)
                Case "c-OFF", "f-OFF"
                    LeggeRigheCheHannoScaricatoLaRiga("OFF", rs1.Field("Articolo").Value, rs1.Field("Nl").Value, TVlivello, TV_KeyX, db)
                Case "c-DDT", "f-DDT"
                    LeggeRigheCheHannoScaricatoLaRiga("DDT", rs1.Field("Articolo").Value, rs1.Field("Nl").Value, TVlivello, TV_KeyX, db)
            End Select
            TVlivello -= 1 ' torno al nodo padre
            rs1.MoveNext()
        End While
        rs1.Dispose()

        LeggeRigheCheHannoScaricatoLaRiga = ScaricoCompletoFatto
    End Function

    ''' <summary>
    ''' Adds a node at depth Liv under the path TV_KeyX(0) to TV_KeyX(Liv-1), looking up each key by
    ''' Name in its parent's collection. With Liv 2 it finds root TV_KeyX(0), then that root's child
    ''' TV_KeyX(1), and adds TV_KeyX(2) there. Depths above 8 show a message and add nothing.
    ''' </summary>
    Private Sub TV_InserisceNodo(ByVal Liv As Integer, ByVal Testo As String, ByVal TV_KeyX() As String, ByVal ForeColor As Color, ByVal BackColor As Color, Optional ByVal ToolTipText As String = "")
        Dim NuovoNodo As TreeNode
        Select Case Liv
            Case 0
                NuovoNodo = TV.Nodes.Add(TV_KeyX(0), Testo)
            Case 1
                NuovoNodo = TV.Nodes.Item(TV_KeyX(0)).Nodes.Add(TV_KeyX(1), Testo)
            Case 2
                NuovoNodo = TV.Nodes.Item(TV_KeyX(0)).Nodes.Item(TV_KeyX(1)).Nodes.Add(TV_KeyX(2), Testo)
            Case 3
                NuovoNodo = TV.Nodes.Item(TV_KeyX(0)).Nodes.Item(TV_KeyX(1)).Nodes.Item(TV_KeyX(2)).Nodes.Add(TV_KeyX(3), Testo)
            Case 4
                NuovoNodo = TV.Nodes.Item(TV_KeyX(0)).Nodes.Item(TV_KeyX(1)).Nodes.Item(TV_KeyX(2)).Nodes.Item(TV_KeyX(3)).Nodes.Add(TV_KeyX(4), Testo)
            Case 5
                NuovoNodo = TV.Nodes.Item(TV_KeyX(0)).Nodes.Item(TV_KeyX(1)).Nodes.Item(TV_KeyX(2)).Nodes.Item(TV_KeyX(3)).Nodes.Item(TV_KeyX(4)).Nodes.Add(TV_KeyX(5), Testo)
            Case 6
                NuovoNodo = TV.Nodes.Item(TV_KeyX(0)).Nodes.Item(TV_KeyX(1)).Nodes.Item(TV_KeyX(2)).Nodes.Item(TV_KeyX(3)).Nodes.Item(TV_KeyX(4)).Nodes.Item(TV_KeyX(5)).Nodes.Add(TV_KeyX(6), Testo)
            Case 7
                NuovoNodo = TV.Nodes.Item(TV_KeyX(0)).Nodes.Item(TV_KeyX(1)).Nodes.Item(TV_KeyX(2)).Nodes.Item(TV_KeyX(3)).Nodes.Item(TV_KeyX(4)).Nodes.Item(TV_KeyX(5)).Nodes.Item(TV_KeyX(6)).Nodes.Add(TV_KeyX(7), Testo)
            Case 8
                NuovoNodo = TV.Nodes.Item(TV_KeyX(0)).Nodes.Item(TV_KeyX(1)).Nodes.Item(TV_KeyX(2)).Nodes.Item(TV_KeyX(3)).Nodes.Item(TV_KeyX(4)).Nodes.Item(TV_KeyX(5)).Nodes.Item(TV_KeyX(6)).Nodes.Item(TV_KeyX(7)).Nodes.Add(TV_KeyX(8), Testo)
            Case Else
                MsgBox("livello " & Liv.ToString & " errato")
                Exit Sub
        End Select
        NuovoNodo.ToolTipText = ToolTipText
        Dim i As Integer
        ' Clears the deeper keys so a path left over from the previous branch is not reused for
        ' the next insert.
        For i = Liv + 1 To 8
            TV_KeyX(i) = ""
        Next
        NuovoNodo.ForeColor = ForeColor
        ' Nothing converts to Color.Empty, so callers passing Nothing keep the tree's default
        ' background.
        If BackColor <> Nothing Then
            NuovoNodo.BackColor = BackColor
        End If
    End Sub

    ''' <summary>
    ''' Tells whether line Nl of the given source kind has at least one later line that references
    ''' it with the saldo flag set. The query already filters on that flag, so any returned row
    ''' makes the result True; no nodes are added.
    ''' </summary>
    Public Function VerificaSeTutteLeRigheSonoScaricate(ByVal DDToppureORD As String, ByVal Articolo As Long, ByVal Nl As Long, _
                                             ByVal TVlivello As Integer, ByVal TV_KeyX() As String, ByVal db As Mdb) As Boolean
        VerificaSeTutteLeRigheSonoScaricate = False
        Dim GruppoDaModificare As String, Key As String
        Dim ScaricoCompletoFatto As Boolean
        ScaricoCompletoFatto = False

        Dim NLDdtFat As String, SaldoDdt As String, DescrSaldo As String
        Select Case DDToppureORD
            Case "DDT"
                NLDdtFat = "NLDdtFat" : SaldoDdt = "SaldoDdt"
            Case "ORD"
                NLDdtFat = "NLOrdFat" : SaldoDdt = "SaldoOrd"
            Case "OFF"
                NLDdtFat = "NLOffFat" : SaldoDdt = "SaldoOff"
            Case Else
                MsgBox("errore: bisogna passare DDT oppure ORD")
                Exit Function
        End Select

        Dim rs As New Recordset, rs1 As New Recordset, rs2 As New Recordset
        Dim Sel As String

        Sel = "Select Fatture_R.*, Fatture.*, Articoli.*,TipiFatture.TipologiaDoc, TipiFatture.Descrizione AS DescrTipoDoc, TipiFatture.DescrPerFat, Anagrafiche.Descrizione1 AS DescrConto"
        Sel += " From Anagrafiche RIGHT OUTER Join "
        Sel = Sel & " Articoli ON Anagrafiche.Cod = Articoli.Conto And Anagrafiche.CFP = Articoli.CFP RIGHT OUTER Join "
        Sel = Sel & " Fatture_R LEFT OUTER Join "
        Sel = Sel & " TipiFatture ON Fatture_R.TipoDoc = TipiFatture.Cod ON Articoli.Articolo = Fatture_R.Articolo LEFT OUTER Join "
        Sel = Sel & " Fatture ON Fatture_R.Articolo = Fatture.Articolo "

        Sel = Sel & " Where " & Ge.Cw(NLDdtFat, "=", Nl)
        Sel += " And " & Ge.Cw(SaldoDdt, "=", True)
        Sel += " order by fatture_r.NL"
        rs1.Open(db, Sel, False, , , , False, , 30)
        While Not rs1.NoMatch
            Dim DescrPerFat As Object
            DescrPerFat = rs1.Field("descrizione").Value
            If rs1.Field(SaldoDdt).Value = True Then
                ScaricoCompletoFatto = True
            End If

            rs1.MoveNext()
        End While
        rs1.Dispose()

        VerificaSeTutteLeRigheSonoScaricate = ScaricoCompletoFatto

    End Function

    ''' <summary>
    ''' Prints the current tree through the report layout "StTv": a heading that repeats the
    ''' criteria, then each root and, through RichiamaTutto, all its descendants, with a ruled line
    ''' after each root. It prints whatever the tree holds at that moment.
    ''' </summary>
    Private Sub pTvStampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pTvStampa.Click
        Dim ST As New MpuRe2.Mpu
        Dim Tt As String = "Tracciatura Ordini > Ddt > Fatture"
        Tt = Tt + vbCrLf + " Tipo documento " + TipoDocX.Value
        If OptSingolo.Checked = True Then
            Tt += " n.prot. " & Nprot.Value.ToString
        Else
            Tt += vbCrLf & " dal " & Ge.DtToString(DaData.Value) & " al " & Ge.DtToString(AaData.Value)
            Tt = Tt + vbCrLf + " " + CFP.Value + " " + " da " + DaConto.Value + " a " + AaConto.Value
        End If
        If SoloDocumentiDaScaricare.Value = True Then
            Tt += " solo documenti aperti"
        End If
        ST.Apri(DbDitta, "StTv", "base", , 1, Tt, 1, , , , False)
        ST.NuovaRiga()
        ST.StCampo("DittaAnno", "Ditta " & DbDitta.NomeDitta)
        ST.StCampo("DataStampa", Now.ToString)
        ST.StCampo("Titolo", Tt)
        ST.StCampo("Criteri", "")
        ST.StCampo("Note", "")
        ST.NuovaRiga()
        ST.NuovaRiga()
        ST.StCampo("descrFont8", "Estremi documenti")
        ST.FineRiga()

        Dim St2 As String = ""
        For Each n As TreeNode In TV.Nodes
            St2 += n.Level.ToString & " " & n.Text & vbCrLf
            ST.NuovaRiga()
            ST.StCampo("Liv", n.Level.ToString)
            Dim Descr As String = "", EstremiDoc As String = ""
            ' Roots go to the bold field DescrLivNeretto0 and other levels to descrLiv plus the
            ' level number, so the layout needs one field per depth.
            If n.Level = 0 Then
                ST.StCampo("DescrLivNeretto" & n.Level.ToString, n.Text)
            Else
                ST.StCampo("descrLiv" & n.Level.ToString, n.Text)
            End If
            ST.StCampo("descrFont8", Descr)
            ST.FineRiga()
            If n.FirstNode IsNot Nothing Then
                St2 += RichiamaTutto(n, ST, St2)
            End If
            ST.NuovaRiga()
            ST.StCampo("lineaX", New String("_", 170))
            ST.FineRiga()
        Next



        ST.NuovaRiga()
        ST.StCampo("lineaX", New String("_", 170))
        ST.FineRiga()
        ST.FineRiga()
        ST.FineRiga()

        ST.FineStampa(False)

    End Sub

    ''' <summary>
    ''' Writes every descendant of n depth-first, each after a ruled line, with its text split by
    ''' EstraeDescrEdEstremiDoc into the level field and the small-font field. It also builds a text
    ''' outline indented four spaces per level (level 2 gets 8 spaces) and returns it.
    ''' </summary>
    Private Function RichiamaTutto(ByVal n As TreeNode, ByVal ST As MpuRe2.Mpu, ByVal xx As String)
        For Each nn As TreeNode In n.Nodes
            Dim Sp As String
            Sp = Space(nn.Level * 4)
            xx = ""
            xx += Sp & nn.Level.ToString & " " & nn.Text & vbCrLf
            ST.NuovaRiga()
            ST.StCampo("lineaX", New String("_", 170))
            ST.FineRiga()
            Dim Descr As String = "", EstremiDoc As String = ""
            EstraeDescrEdEstremiDoc(nn.Text, Descr, EstremiDoc)
            ST.NuovaRiga()
            ST.StCampo("Liv", nn.Level.ToString)
            ST.StCampo("descrLiv" & nn.Level.ToString, Descr)
            ST.StCampo("descrFont8", EstremiDoc)
            ST.FineRiga()


            If nn.FirstNode IsNot Nothing Then
                xx += RichiamaTutto(nn, ST, xx)
            End If

        Next
        Return xx
    End Function

    ''' <summary>
    ''' Splits node text at "documento: "; "Bolt documento: DDT 12" gives Descr "Bolt " and
    ''' EstremiDoc "DDT 12". Without the separator the whole text goes to Descr and EstremiDoc is
    ''' empty; if the separator occurs twice, text after the second one is dropped.
    ''' </summary>
    Private Sub EstraeDescrEdEstremiDoc(ByVal Descrizione As String, ByRef Descr As String, ByRef EstremiDoc As String)
        Dim ss As String()
        ss = Descrizione.Split(New String() {"documento: "}, StringSplitOptions.None)
        Descr = ss(0)
        If ss.Length >= 2 Then
            EstremiDoc = ss(1)
        Else
            EstremiDoc = ""
        End If
    End Sub
End Class
