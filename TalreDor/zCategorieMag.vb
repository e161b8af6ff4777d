' Maintains a category hierarchy stored in the CategorieMag table, where each row links a
' CodFiglio code to its parent's CodPadre and Posi orders siblings. On load the form opens the
' connection and a form-wide recordset, then RiempieTV rebuilds the TreeView by querying children
' level by level, starting from the root parent code "Categorie". Clicking a node moves the shared
' recordset RsCategorieMag to that row and fills the edit fields. The insert, confirm and delete
' handlers all read that current row, so the edit path is only reached after a node click. Confirm
' and delete both end by rebuilding the tree.
Imports MdbSQL
Imports GeneralCls

Public Class zCategorieMag


    Private EN As New Mengine
    Private db As New Mdb
    Private Ge As New GeneralCls.GeneralCls
    ''' <summary>
    ''' Holds every CategorieMag row ordered by ID. Its current row is shared state:
    ''' InserireModificare positions it with Find, and the insert, confirm, delete and
    ''' IntegritaReferenziale code all read or write that row.
    ''' </summary>
    Private RsCategorieMag As New Recordset
    Private Shared mylogger As Extensions.Logger = Utility.LOGGERINIT.myLogger

    Private Sub zCategorieMag_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The connection must be open before anything below, since the recordset and every tree
        ' query use db.
        db.Open(EN, FunzioniComuni.DbDitta.StrConn, Start, Me, Nothing, False, False)
        Ge.SettaDbSuTuttiGliRt(Me, db)
        ' Opened once for the form's lifetime; the tree itself is built from separate per-level
        ' queries, not from this recordset.
        RsCategorieMag.Open(db, "select * from CategorieMag order by ID", False, "", Nothing, False, False, Nothing, 30)
        ' Passing 0 builds the tree without highlighting any node.
        RiempieTV(0)
        pInserire1.Focus()
        ' The edit panel stays hidden until a node is clicked or an insert button is pressed.
        FrameDati.Visible = False
    End Sub

    Private Sub zCategorieMag_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The recordset is disposed before the connection it was opened on is closed.
        RsCategorieMag.Dispose()
        db.mClose()
    End Sub


    ''' <summary>
    ''' Rebuilds the whole tree from the database, re-enables the root insert button, and then
    ''' highlights the node whose ID equals PosizionaSuID, if any.
    ''' </summary>
    Private Sub RiempieTV(ByVal PosizionaSuID As Long)

        Dim Liv As Integer = 0
        ' Keyx holds, per level 0 to 8, the node key of the current ancestor at that level, so a
        ' new node can be located by walking down from the root.
        Dim Keyx(8) As String
        Dim Padre(8) As String

        For i As Integer = 0 To 8
            Keyx(i) = ""
        Next i

        TV.BeginUpdate()

        'svuoto l albero
        TV.Nodes.Clear()

        'LEGGO IL PRIMO LIVELLO
        For i As Integer = 0 To 8
            Padre(i) = ""
        Next i

        ' Level 0 holds the rows whose CodPadre is "Categorie"; their children are read
        ' recursively.
        LeggeDbRecursive("Categorie", Padre, Liv, Keyx)

        TV.EndUpdate()

        pInserire1.Enabled = True
        pInserire1.Text = "Inserire nuovo elemento facente parte di Categorie"
        pInserire2.Enabled = False
        pInserire2.Text = ""
        If TV.Nodes.Count > 0 Then
            TV.ExpandAll()
        End If

        ' Runs after ExpandAll, so the highlighted node is already visible in the expanded tree.
        PosizionaSuNodo(PosizionaSuID)

    End Sub


    ''' <summary>
    ''' Adds one tree node per child of CodPadre, in Posi order, and descends into each child's own
    ''' children before moving to the next sibling. Liv is passed by value, so the increment and
    ''' decrement around the recursive call only keep this loop's level consistent.
    ''' </summary>
    Private Sub LeggeDbRecursive(ByVal CodPadre As String, ByVal Padre() As String, ByVal Liv As Integer, ByVal Keyx() As String)

        Dim Testo1 As String
        Dim rs1 As New Recordset
        Dim st1 As String

        Dim Colore As Boolean = False
        Dim TagRoot As String = ""

        Testo1 = ""

        ' Ge.Cw builds the CodPadre condition for the WHERE clause; each call opens its own
        ' recordset, which is disposed once its rows are read.
        rs1.Open(db, "select * from CategorieMag where " & Ge.Cw("CodPadre", "=", CodPadre) & " order by posi", False, "", Nothing, False, False, Nothing, 30)
        Do Until rs1.Eof

            ' Node keys take the form "ID=<id>". This key is what TV_NodeMouseClick and
            ' PosizionaSuNodo later read back from the node's Name.
            Keyx(Liv) = "ID=" & CStr(rs1.Field("ID").Value)
            st1 = rs1.Field("CodFiglio").Value + " - " + rs1.Field("DescrizioneEstesa").Value
            ' The node text joins the code and the description, e.g. "ABC - Some text".
            InserisceNodoX(Liv, st1, Keyx, Colore, CodPadre, rs1.Field("CodFiglio").Value)

            ' Keyx and Padre have nine slots, for levels 0 to 8. A category code that appears
            ' again inside its own branch would recurse without end, so recursion stops at level 8
            ' and warns when that category still has children.
            If Liv < 8 Then
                Liv += 1
                Padre(Liv) = TagRoot
                LeggeDbRecursive(rs1.Field("CodFiglio").Value, Padre, Liv, Keyx)
                Liv += -1
            ElseIf db.Esiste("CategorieMag", "CodPadre", rs1.Field("CodFiglio").Value) = True Then
                MsgBox("Troppi livelli" & vbLf & "(il problema può essere cuasato in seguito sll'inserimento della medesima categoria a livelli diversi)", MsgBoxStyle.Critical)
            End If

            rs1.MoveNext()
        Loop
        rs1.Dispose()

    End Sub

    ''' <summary>
    ''' Walks from the root through the keys in Keyx(0) to Keyx(Liv-1) and adds the new node under
    ''' the last one, keyed Keyx(Liv). This only works because the caller has already filled every
    ''' shallower slot with the current ancestor's key.
    ''' </summary>
    Private Sub InserisceNodoX(ByVal Liv As Integer, ByVal Testo As String, ByVal Keyx() As String, ByVal Colore As Boolean, ByVal Padre As String, ByVal Figlio As String)
        Dim x As Integer

        Select Case Liv
            Case 0
                TV.Nodes.Add(Keyx(0), Testo)
            Case 1
                TV.Nodes.Item(Keyx(0)).Nodes.Add(Keyx(1), Testo)
            Case 2
                TV.Nodes.Item(Keyx(0)).Nodes.Item(Keyx(1)).Nodes.Add(Keyx(2), Testo)
            Case 3
                TV.Nodes.Item(Keyx(0)).Nodes.Item(Keyx(1)).Nodes.Item(Keyx(2)).Nodes.Add(Keyx(3), Testo)
            Case 4
                TV.Nodes.Item(Keyx(0)).Nodes.Item(Keyx(1)).Nodes.Item(Keyx(2)).Nodes.Item(Keyx(3)).Nodes.Add(Keyx(4), Testo)
            Case 5
                TV.Nodes.Item(Keyx(0)).Nodes.Item(Keyx(1)).Nodes.Item(Keyx(2)).Nodes.Item(Keyx(3)).Nodes.Item(Keyx(4)).Nodes.Add(Keyx(5), Testo)
            Case 6
                TV.Nodes.Item(Keyx(0)).Nodes.Item(Keyx(1)).Nodes.Item(Keyx(2)).Nodes.Item(Keyx(3)).Nodes.Item(Keyx(4)).Nodes.Item(Keyx(5)).Nodes.Add(Keyx(6), Testo)
            Case 7
                TV.Nodes.Item(Keyx(0)).Nodes.Item(Keyx(1)).Nodes.Item(Keyx(2)).Nodes.Item(Keyx(3)).Nodes.Item(Keyx(4)).Nodes.Item(Keyx(5)).Nodes.Item(Keyx(6)).Nodes.Add(Keyx(7), Testo)
            Case 8
                TV.Nodes.Item(Keyx(0)).Nodes.Item(Keyx(1)).Nodes.Item(Keyx(2)).Nodes.Item(Keyx(3)).Nodes.Item(Keyx(4)).Nodes.Item(Keyx(5)).Nodes.Item(Keyx(6)).Nodes.Item(Keyx(7)).Nodes.Add(Keyx(8), Testo)
            ' A level outside 0 to 8 adds nothing and leaves Keyx unchanged.
            Case Else
                MsgBox("livello " & Liv.ToString & " errato")
                Exit Sub

        End Select

        ' Clearing the deeper slots means Keyx describes only the path to the node just added.
        For x = Liv + 1 To 8
            Keyx(x) = ""
        Next

    End Sub

    ''' <summary>
    ''' Searches the tree depth-first, starting from each top-level node, and colours the matching
    ''' node yellow. An ID of 0 means no highlight at all.
    ''' </summary>
    Private Sub PosizionaSuNodo(ByVal PosizionaSuID As Long)

        'dopo riempi tv, per posizionarmi su un dato nodo

        If PosizionaSuID = 0 Then Exit Sub
        Dim tnc As System.Windows.Forms.TreeNodeCollection
        Dim tn As System.Windows.Forms.TreeNode

        'Original Node collection....(outer most nodes)
        tnc = TV.Nodes
        For Each tn In tnc

            ' Matches the "ID=<id>" key format given to nodes in LeggeDbRecursive; e.g. an ID of
            ' 57 matches the Name "ID=57".
            If tn.Name = "ID=" & PosizionaSuID.ToString Then
                tn.BackColor = Color.Yellow
                GoTo Finito
            End If

            PosizionaSuNodoRecursive(tn, PosizionaSuID)

        Next
Finito:
    End Sub
    ''' <summary>
    ''' Checks each child of the given node and recurses into it; the jump to Finito only leaves
    ''' this call's loop.
    ''' </summary>
    Private Sub PosizionaSuNodoRecursive(ByVal NodoDaEsplodere As TreeNode, ByVal PosizionaSuID As Long)

        Dim tn1 As TreeNode
        For Each tn1 In NodoDaEsplodere.Nodes

            If tn1.Name = "ID=" & PosizionaSuID.ToString Then
                tn1.BackColor = Color.Yellow
                GoTo Finito
            End If

            PosizionaSuNodoRecursive(tn1, PosizionaSuID)
        Next
Finito:
    End Sub

    Private Sub TV_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TV.Enter

    End Sub


    Private Sub TV_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TV.NodeMouseClick
        ' Strips the "ID=" prefix from the node name: "ID=123" gives Mid from character 4 as
        ' "123", and Val turns it into 123. At most 10 digits are read.
        InserireModificare(Val(Mid(e.Node.Name, 4, 10)))
    End Sub

    Private Sub TvDB_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TV.NodeMouseDoubleClick
    End Sub

    ''' <summary>
    ''' Positions RsCategorieMag on the row with ID IDX and copies its fields into the edit panel in
    ''' edit mode. It also relabels the two insert buttons so that one adds a sibling under the
    ''' row's parent and the other adds a child under the row itself.
    ''' </summary>
    Private Sub InserireModificare(ByVal IDX As Long)

        ' An ID of 0 only resets the insert buttons and leaves the edit panel untouched.
        If IDX = 0 Then
            pInserire1.Enabled = True
            pInserire1.Text = "Inserire nuovo elemento facente parte di" & vbLf & "Categorie"
            pInserire2.Enabled = False
            pInserire2.Text = ""
            Exit Sub
        End If
        ' A failed Find leaves the recordset position unknown, so nothing is filled in.
        If RsCategorieMag.Find("ID", IDX) = False Then
            MsgBox("errore manca ID " & IDX)
            Exit Sub
        End If

        pInserire1.Enabled = True
        If RsCategorieMag.Field("CodPadre").Value = "" Then
            pInserire1.Text = "Inserire nuovo elemento facente parte di Categorie"
        Else
            pInserire1.Text = "Inserire nuovo elemento facente parte di" + vbLf + RsCategorieMag.Field("CodPadre").Value
        End If
        pInserire2.Enabled = True
        pInserire2.Text = "Inserire nuovo elemento facente parte di" + vbLf + RsCategorieMag.Field("CodFiglio").Value

        FrameDati.Visible = True
        FrameDati.zCaption = "Modifica o elimina"

        ' Nuovo False tells pConferma_Click to edit the current recordset row instead of adding
        ' one.
        Nuovo.Value = False
        ID.Value = RsCategorieMag.Field("id").Value
        CodPadre.Value = RsCategorieMag.Field("CodPadre").Value
        Posi.Value = RsCategorieMag.Field("Posi").Value
        CodFiglio.Value = RsCategorieMag.Field("CodFiglio").Value
        Descrizione.Value = RsCategorieMag.Field("DescrizioneEstesa").Value

        CodFiglio.Focus()

    End Sub

    ''' <summary>
    ''' Prepares a new row as a sibling of the currently selected row, sharing its CodPadre.
    ''' </summary>
    Private Sub pInserire1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pInserire1.Click
        FrameDati.Visible = True
        FrameDati.zCaption = "Nuovo inserimento"
        Nuovo.Value = True
        ID.Value = 0

        ' With an empty tree there is no selected row, so the new row goes directly under the root
        ' "Categorie".
        If TV.Nodes.Count = 0 Then
            CodPadre.Value = "Categorie"
        Else
            CodPadre.Value = RsCategorieMag.Field("CodPadre").Value
        End If
        ' The new position is whatever UltimoValore returns for Posi among rows with this
        ' CodPadre, plus 10. If that is 30, the new row gets 40, placing it after its siblings.
        Posi.Value = db.UltimoValore("CategorieMag", "Posi", New Object() {"CodPadre", CodPadre.Value}, False) + 10

        CodFiglio.Value = ""
        Descrizione.Value = ""

        CodFiglio.Focus()

    End Sub

    ''' <summary>
    ''' Prepares a new row as a child of the selected row: the selected row's CodFiglio becomes the
    ''' new CodPadre.
    ''' </summary>
    Private Sub pInserire2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pInserire2.Click
        FrameDati.Visible = True
        FrameDati.zCaption = "Nuovo inserimento"
        Nuovo.Value = True
        ID.Value = 0

        CodPadre.Value = RsCategorieMag.Field("CodFiglio").Value
        Posi.Value = db.UltimoValore("CategorieMag", "Posi", New Object() {"CodPadre", CodPadre.Value}, False) + 10
        CodFiglio.Value = ""
        Descrizione.Value = ""

        CodFiglio.Focus()

    End Sub

    Private Sub pModificare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pModificare.Click


    End Sub

    Private Sub pChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pChiudi.Click
        FrameDati.Visible = False
    End Sub


    ''' <summary>
    ''' Validates the edit panel and then either adds a new row or edits the current row of
    ''' RsCategorieMag, writes the four fields, and rebuilds the tree with the saved row
    ''' highlighted. Each rejection shows a message and stops without saving.
    ''' </summary>
    Private Sub pConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pConferma.Click
        Dim IDX As Long
        If CodFiglio.Value = "" Then
            MsgBox("Manca CodFiglio")
            Exit Sub
        End If

        ' A row cannot be its own parent; the comparison ignores case, so "abc" under "ABC" is
        ' refused.
        If UCase(CodPadre.Value) = UCase(CodFiglio.Value) Then
            MsgBox("Impossibile impostare " + CodFiglio.Value + " come figlio di " + CodPadre.Value)
            CodFiglio.Value = RsCategorieMag.Field("CodFiglio").Value
            Exit Sub
        End If

        ' For new rows, CodFiglio must be unused both under this parent and anywhere in the table,
        ' because tree levels are linked by code.
        If Nuovo.Value = True Then
            If db.Esiste("CategorieMag", "CodPadre", CodPadre.Value, "CodFiglio", CodFiglio.Value) = True Then
                MsgBox("Impossibile inserire " + CodFiglio.Value + vbLf + "esiste già in " + CodPadre.Value)
                CodFiglio.Value = ""
                Exit Sub
            End If
            If db.Esiste("CategorieMag", "CodFiglio", CodFiglio.Value) = True Then
                MsgBox("Impossibile inserire CodFiglio " + CodFiglio.Value + vbLf + "perchè esiste già")
                Exit Sub
            End If

            RsCategorieMag.AddNew()
        Else

            ' These checks run only when the code actually changes. A row that has children, or
            ' whose code is referenced by CodiciRiga, keeps its old code, because the children's
            ' CodPadre and those references point to it.
            If CodFiglio.Value <> RsCategorieMag.Field("CodFiglio").Value Then

                If db.Esiste("CategorieMag", "CodPadre", RsCategorieMag.Field("CodFiglio").Value) = True Then
                    MsgBox("Impossibile modificare CodFiglio " + RsCategorieMag.Field("CodFiglio").Value + vbLf + "perchè contiene elementi")
                    CodFiglio.Value = RsCategorieMag.Field("CodFiglio").Value
                    Exit Sub
                End If
                If db.Esiste("CategorieMag", "CodPadre", CodPadre.Value, "CodFiglio", CodFiglio.Value) = True Then
                    MsgBox("Impossibile modificare " + RsCategorieMag.Field("CodFiglio").Value + " in " + CodFiglio.Value + vbLf + "esiste già in " + CodPadre.Value)
                    CodFiglio.Value = RsCategorieMag.Field("CodFiglio").Value
                    Exit Sub
                End If
                If db.Esiste("CategorieMag", "CodFiglio", CodFiglio.Value) = True Then
                    MsgBox("Impossibile modificare CodFiglio " + RsCategorieMag.Field("CodFiglio").Value + " in " + CodFiglio.Value + vbLf + "perchè esiste già")
                    CodFiglio.Value = RsCategorieMag.Field("CodFiglio").Value
                    Exit Sub
                End If
                ' IntegritaReferenziale checks the code stored in the recordset row, which is the
                ' code before this edit.
                If IntegritaReferenziale() = True Then
                    CodFiglio.Value = RsCategorieMag.Field("CodFiglio").Value
                    Exit Sub
                End If

            End If

            RsCategorieMag.Edit()
        End If

        RsCategorieMag.Field("CodPadre").Value = CodPadre.Value
        RsCategorieMag.Field("Posi").Value = Posi.Value
        RsCategorieMag.Field("CodFiglio").Value = CodFiglio.Value
        RsCategorieMag.Field("DescrizioneEstesa").Value = Descrizione.Value
        ' The value returned by Update is passed on to RiempieTV, which highlights the node named
        ' "ID=" plus that value.
        IDX = RsCategorieMag.Update()

        FrameDati.Visible = False

        RiempieTV(IDX)

    End Sub

    ''' <summary>
    ''' Deletes the row shown in the edit panel after a confirmation. The delete is refused if the
    ''' row still has children or is referenced in CodiciRiga. In new-row mode it only closes the
    ''' panel and rebuilds the tree.
    ''' </summary>
    Private Sub pElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pElimina.Click

        If Nuovo.Value = False Then

            ' DefaultButton2 makes "No" the default, so pressing Enter does not delete.
            If MsgBox("Si vuole eliminare " + vbLf + RsCategorieMag.Field("CodFiglio").Value, MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then Exit Sub

            ' A row whose CodFiglio is another row's CodPadre cannot be deleted.
            If db.Esiste("CategorieMag", "CodPadre", RsCategorieMag.Field("CodFiglio").Value) = True Then
                MsgBox("Impossibile eliminare " + RsCategorieMag.Field("CodFiglio").Value + vbLf + "perchè contiene elementi")
                Exit Sub
            End If

            If db.Esiste("CategorieMag", "CodPadre", RsCategorieMag.Field("CodFiglio").Value) = True Then
                MsgBox("Impossibile modificare CodFiglio " + RsCategorieMag.Field("CodFiglio").Value + vbLf + "perchè contiene elementi")
                Exit Sub
            End If

            If IntegritaReferenziale() = True Then
                CodFiglio.Value = RsCategorieMag.Field("CodFiglio").Value
                Exit Sub
            End If

            ' The delete runs as SQL by the ID shown in the panel, not through RsCategorieMag.
            db.Execute("Delete from CategorieMag where " & Ge.Cw("Id", "=", ID.Value), True)

        End If

        FrameDati.Visible = False
        RiempieTV(0)

    End Sub

    ''' <summary>
    ''' Returns True, after telling the user, when a CodiciRiga row has CategoriaMag equal to the
    ''' current row's CodFiglio. Callers treat True as "block the change".
    ''' </summary>
    Private Function IntegritaReferenziale() As Boolean

        If db.Esiste("CodiciRiga", "CategoriaMag", RsCategorieMag.Field("CodFiglio").Value) = True Then
            MsgBox("non si può modificare o eliminare perchè è stato utilizzato in anagrafica prodotti", MsgBoxStyle.Information)
            IntegritaReferenziale = True
        Else
            IntegritaReferenziale = False
        End If

    End Function

    ''' <summary>
    ''' Rebuilds the tree from the database without highlighting any node.
    ''' </summary>
    Private Sub pRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pRefresh.Click
        RiempieTV(0)
    End Sub

End Class
