''' <summary>
''' A form that shows the chart of accounts as a tree and hands back the account code the user
''' picks. On load it opens the company database, builds the tree from MASTRI and the CFP='P' rows
''' of ANAGRAFICHE, then runs a silent search for the text placed in TestoDaCercareAllEntrata.
''' Double-clicking an account stores its code in ContoRestituito and closes the form; closing
''' without a pick returns the entry text instead. Node names pack CFP, contoriepcf and cod
''' together, and both the double-click checks and the reselection after a rebuild depend on that
''' layout. NodoCliccato and NodoSelezionato carry the clicked and highlighted nodes across rebuilds
''' of the tree.
''' </summary>
Public Class VisPDC
    Private EN As New MdbSQL.Mengine
    Private db As New MdbSQL.Mdb
    Private Ge As New GeneralCls.GeneralCls

    Dim EsercizioContabileDaData As Date
    Dim EsercizioContabileAaData As Date
    Public ContoRestituito As String = ""
    ''' <summary>
    ''' Must be set before the form loads, because RiempieTv1 copies it into the search box and
    ''' searches for it.
    ''' </summary>
    Public TestoDaCercareAllEntrata As String


    ''' <summary>
    ''' When True, searches show no dialogs and LeggeNodo stops at the first match.
    ''' </summary>
    Private NoMsgBox As Boolean = False

    ''' <summary>
    ''' Last node clicked once; after a rebuild it is found again by Name, since the old node
    ''' objects are gone.
    ''' </summary>
    Private NodoCliccato As TreeNode = Nothing
    ''' <summary>
    ''' The node currently painted grey, repainted white when another node is highlighted.
    ''' </summary>
    Private NodoSelezionato As TreeNode = Nothing

    Private Shared mylogger As Extensions.Logger = Utility.LOGGERINIT.myLogger

    Private Sub VisPDC_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ContoRestituito = ""
        ' The connection must be open before the recordsets in RiempieTv1 use it; it is closed in
        ' FormClosing.
        db.Open(EN, FunzioniComuni.DbDitta.StrConn, Start, Me, Nothing, False, False)
        Ge.SettaDbSuTuttiGliRt(Me, db)

        EspandiTutto.Checked = False
        CollegCee.Checked = False

        NodoCliccato = Nothing

        RiempieTv1()

        TestoDaCercare.Focus()
    End Sub

    Private Sub VisPDC_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' If no account was picked, the caller gets back the text it passed in.
        If ContoRestituito = "" Then
            ContoRestituito = TestoDaCercareAllEntrata
        End If

        db.mClose()
    End Sub

    ''' <summary>
    ''' Rebuilds the whole tree: the root "pdc", then one node per mastro keyed by its cod, then its
    ''' accounts beneath it.
    ''' </summary>
    Private Sub RiempieTv1()
        Dim rs As New MdbSQL.Recordset
        Dim rs1 As New MdbSQL.Recordset

        Me.Cursor = Cursors.WaitCursor

        Tw1.BeginUpdate()
        Tw1.Nodes.Clear()
        Dim TxtPadre As String
        Dim ChiavePadre As String
        Dim ChiaveFiglio As String
        Dim TxtFiglio As String
        Dim ChiaveRadice As String


        TxtPadre = "PIANO DEI CONTI"
        ChiaveRadice = "pdc"


        Tw1.Nodes.Add(ChiaveRadice, TxtPadre)

        Dim Sql As String = "SELECT * FROM MASTRI order by cod"
        rs.Open(db, "SELECT * FROM MASTRI  WHERE 1=1 ORDER BY COD", False, "", Nothing, False, True, Nothing, 30)
        Do While rs.NoMatch = False

            TxtPadre = rs.Field("patrecon").Value + " " + rs.Field("cod").Value + " " + rs.Field("descrizione").Value
            ChiavePadre = rs.Field("cod").Value


            Tw1.Nodes(ChiaveRadice).Nodes.Add(ChiavePadre, TxtPadre)

            Sql = "SELECT Cod,descrizione1,CFP, ContoRiepCF,ceedare FROM ANAGRAFICHE WHERE CFP='P' "
            ' The two bounds keep codes that sort between the mastro code and that code plus
            ' ".zzzzzzzz", so for mastro "01" the account "01.005" is included and "02.001" is
            ' not.
            Sql = Sql & " and " & Ge.Cw("COD", ">=", rs.Field("COD").Value)
            Sql = Sql & " AND " & Ge.Cw("COD", "<=", rs.Field("COD").Value + ".zzzzzzzz")
            Sql = Sql & " ORDER BY COD"
            rs1.Open(db, Sql, False, "", Nothing, False, False, Nothing, 30)
            Do While rs1.NoMatch = False
                ' With CollegCee checked, each account shows its ceedare code in angle brackets,
                ' or "*non collegato*" when it has none.
                If CollegCee.Checked = False Then
                    TxtFiglio = rs1.Field("cod").Value + " " +
                                                   rs1.Field("descrizione1").Value
                Else
                    If rs1.Field("ceedare").Value <> "" Then
                        TxtFiglio = rs1.Field("cod").Value + "  <" +
                                                       rs1.Field("ceedare").Value + ">  " +
                                                       rs1.Field("descrizione1").Value
                    Else
                        TxtFiglio = rs1.Field("cod").Value + "  *non collegato* " +
                                                       rs1.Field("descrizione1").Value
                    End If
                End If


                If rs1.Field("contoriepcf").Value = "C" Then TxtFiglio = TxtFiglio & " (riepilogativo Clienti)"
                If rs1.Field("contoriepcf").Value = "F" Then TxtFiglio = TxtFiglio & " (riepilogativo Fornitori)"


                ' Example: CFP "P", contoriepcf "C" and cod "01.001" give the key "PC01.001"; the
                ' double-click handler reads position 1, position 2, and the code from position 3
                ' on.
                ChiaveFiglio = rs1.Field("CFP").Value + rs1.Field("contoriepcf").Value + rs1.Field("cod").Value

                Tw1.Nodes(ChiaveRadice).Nodes(ChiavePadre).Nodes.Add(ChiaveFiglio, TxtFiglio)
                If rs1.Field("contoriepcf").Value = "C" Or rs1.Field("contoriepcf").Value = "F" Then
                End If

                rs1.MoveNext()
            Loop
            rs1.Dispose()

            rs.MoveNext()
        Loop
        rs.Dispose()

        Tw1.EndUpdate()
        Tw1.ExpandAll()


        ' The root is selected first so the silent search below has a starting selection; with
        ' NoMsgBox True the first match is highlighted without any dialog.
        Tw1.SelectedNode = Tw1.Nodes(0)

        TestoDaCercare.Text = TestoDaCercareAllEntrata
        NoMsgBox = True
        Cerca_Click(Nothing, Nothing)
        NoMsgBox = False

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Tw1_NodeMouseDoubleClick(sender As System.Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles Tw1.NodeMouseDoubleClick
        ' Level 2 holds the accounts; clicks on the root or on a mastro are ignored.
        If e.Node.Level >= 2 Then
            Dim TestoAControllare As String = Mid(e.Node.Name, 1, 1)
            If NoCliFor.Checked = True And TestoAControllare <> "P" Then
                MsgBox("impossibile selezionare un cliente o fornitore tramite questa finestra",
                       MsgBoxStyle.Information)
                Exit Sub
            End If
            TestoAControllare = Mid(e.Node.Name, 2, 1)
            If NoContiRiep.Checked = True And TestoAControllare <> "P" Then
                MsgBox("impossibile selezionare un conto riepilogativo clienti o fornitori: " +
                       "bisogna selezionarlo dalla ricerca clienti o fornitori",
                       MsgBoxStyle.Information)
                Exit Sub
            End If

            ' Mid takes at most 12 characters, so a longer code would be cut.
            ContoRestituito = Mid(e.Node.Name, 3, 12)
            Me.Close()
        End If
    End Sub

    Private Sub Cerca_Click(sender As System.Object, e As System.EventArgs) Handles Cerca.Click
        Dim aaa As Object

        TestoDaCercare.Text = Trim(TestoDaCercare.Text)

        ' An empty search does nothing, including on load when no entry text was given.
        If TestoDaCercare.Text = "" Then
            Exit Sub
        End If

        ' LeggeNodo returns Nothing if the search was stopped and the root if it ran through every
        ' node.
        aaa = LeggeNodo(Tw1.Nodes(0))

        If IsNothing(aaa) = False And NoMsgBox = False Then
            Ge.McMsgbox("Ricerca completata", Me, {"OK"}, 170, 50)
        End If
    End Sub

    ''' <summary>
    ''' Walks the tree depth-first, parent before children, matching the search text inside node
    ''' text without regard to case. Each hit is highlighted and offered to the user; a return of 2
    ''' from the dialog, or the silent mode, yields Nothing, which every level passes straight up to
    ''' end the walk. The root itself is never tested.
    ''' </summary>
    Public Function LeggeNodo(ByVal Nodo As TreeNode) As TreeNode
        For Each n As TreeNode In Nodo.Nodes
            If InStr(UCase(n.Text), UCase(TestoDaCercare.Text)) <> 0 Then
                SelezionaNodo(n)
                If NoMsgBox = True Then
                    Return Nothing
                End If
                Dim aa As Integer = Ge.McMsgbox(n.Text, Me, {"Cerca successivo", "Interrompi ricerca"}, 170, 50)
                If aa = 2 Then
                    Return Nothing
                End If
            End If
            If IsNothing(LeggeNodo(n)) = True Then
                Return Nothing
            End If
        Next n
        Return Nodo
    End Function

    Public Sub SelezionaNodo(ByVal Nodo As TreeNode)
        If IsNothing(NodoSelezionato) = False Then
            NodoSelezionato.BackColor = Color.White
        End If
        Nodo.BackColor = Color.LightGray
        NodoSelezionato = Nodo
        Tw1.SelectedNode = Nodo

    End Sub

    Private Sub TestoDaCercare_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles TestoDaCercare.KeyDown
        If e.KeyCode = Keys.Return Then
            ' Enter in the search box runs the same search as the button.
            Cerca.PerformClick()
        End If
    End Sub

    Private Sub Tw1_NodeMouseClick(sender As System.Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles Tw1.NodeMouseClick
        NodoCliccato = e.Node
    End Sub


    ''' <summary>
    ''' The tree is rebuilt and expanded by RiempieTv1 in any case; the collapsed view comes from
    ''' the CollapseAll that follows, with the root reopened so the mastri stay visible.
    ''' </summary>
    Private Sub EspandiTutto_Click(sender As System.Object, e As System.EventArgs) Handles EspandiTutto.Click
        RiempieTv1()

        If EspandiTutto.Checked = True Then
            Tw1.ExpandAll()
            If IsNothing(NodoCliccato) = False Then
                ' The rebuild replaced every node, so the clicked one is found again by name.
                LeggeNodo2(Tw1.Nodes(0))
            Else
                Tw1.SelectedNode = Tw1.Nodes(0)
            End If
        Else
            Tw1.CollapseAll()
            Tw1.Nodes("pdc").Expand()
            NodoCliccato = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the text with or without CEE codes and always leaves the tree fully expanded with
    ''' EspandiTutto checked.
    ''' </summary>
    Private Sub CollegCee_Click(sender As System.Object, e As System.EventArgs) Handles CollegCee.Click
        RiempieTv1()
        EspandiTutto.Checked = True
        Tw1.ExpandAll()

        If IsNothing(NodoCliccato) = False Then
            LeggeNodo2(Tw1.Nodes(0))
        Else
            Tw1.SelectedNode = Tw1.Nodes(0)
        End If
    End Sub
    ''' <summary>
    ''' Same walk as LeggeNodo, but it matches on Name, which stays the same when CollegCee changes
    ''' the node text, and it stops at the first match.
    ''' </summary>
    Public Function LeggeNodo2(ByVal Nodo As TreeNode) As TreeNode
        For Each n As TreeNode In Nodo.Nodes

            If n.Name = NodoCliccato.Name Then
                SelezionaNodo2(n)
                Return Nothing
            End If

            If IsNothing(LeggeNodo2(n)) = True Then
                Return Nothing
            End If
        Next n
        Return Nodo
    End Function
    Private Sub Tw1_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles Tw1.AfterSelect

    End Sub
    Public Sub SelezionaNodo2(ByVal Nodo As TreeNode)


        If IsNothing(NodoSelezionato) = False Then
            NodoSelezionato.BackColor = Color.White
        End If
        Nodo.BackColor = Color.LightGray
        NodoSelezionato = Nodo
        Tw1.SelectedNode = Nodo


    End Sub
End Class
