''' <summary>
''' Lookup of the CEE balance-sheet codes (table Cee), opened by FunzioniComuni.CeeZbinocolo from
''' zzConti and zCodiciCee. It works like VisPDC: the caller sets TestoDaCercareAllEntrata, shows the
''' dialog and reads ContoRestituito, which is the double-clicked code or, if none, the text it passed.
''' </summary>
Public Class VisCee
    Private EN As New MdbSQL.Mengine
    Private db As New MdbSQL.Mdb
    Private Ge As New GeneralCls.GeneralCls

    Public ContoRestituito As String = ""
    Public TestoDaCercareAllEntrata As String

    Private NoMsgBox As Boolean = False
    Private NodoSelezionato As TreeNode = Nothing

    Private Shared mylogger As Extensions.Logger = Utility.LOGGERINIT.myLogger

    Private Sub VisCee_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ContoRestituito = ""
        NodoSelezionato = Nothing
        db.Open(EN, FunzioniComuni.DbDitta.StrConn, Start, Me, Nothing, False, False)
        RiempieTv1()
        TestoDaCercare.Focus()
    End Sub

    Private Sub VisCee_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' With no code chosen, the caller gets back the text it passed in.
        If ContoRestituito = "" Then
            ContoRestituito = TestoDaCercareAllEntrata
        End If
        db.mClose()
    End Sub

    Private Sub RiempieTv1()
        Dim rs As New MdbSQL.Recordset
        Me.Cursor = Cursors.WaitCursor

        Tw1.BeginUpdate()
        Tw1.Nodes.Clear()
        Tw1.Nodes.Add("cee", "BILANCIO CEE")
        ' One node per code, in code order; the node name is the code that a double-click returns.
        rs.Open(db, "SELECT Cod, Descrizione FROM Cee ORDER BY Cod", False, "", Nothing, False, False, Nothing, 30)
        Do While rs.NoMatch = False
            Tw1.Nodes("cee").Nodes.Add(rs.Field("Cod").Value, rs.Field("Cod").Value + "  " + rs.Field("Descrizione").Value)
            rs.MoveNext()
        Loop
        rs.Dispose()
        Tw1.EndUpdate()
        Tw1.ExpandAll()
        Tw1.SelectedNode = Tw1.Nodes(0)

        ' The caller's text is searched silently, so the dialog opens on its first match.
        TestoDaCercare.Text = TestoDaCercareAllEntrata
        NoMsgBox = True
        Cerca_Click(Nothing, Nothing)
        NoMsgBox = False

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Tw1_NodeMouseDoubleClick(sender As System.Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles Tw1.NodeMouseDoubleClick
        ' Level 0 is the root; only codes can be returned.
        If e.Node.Level >= 1 Then
            ContoRestituito = e.Node.Name
            Me.Close()
        End If
    End Sub

    Private Sub Cerca_Click(sender As System.Object, e As System.EventArgs) Handles Cerca.Click
        TestoDaCercare.Text = Trim(TestoDaCercare.Text)
        If TestoDaCercare.Text = "" Then Exit Sub

        If IsNothing(LeggeNodo(Tw1.Nodes(0))) = False And NoMsgBox = False Then
            Ge.McMsgbox("Ricerca completata", Me, {"OK"}, 170, 50)
        End If
    End Sub

    ''' <summary>
    ''' Case-insensitive substring search over the codes and descriptions. Nothing means stop (silent
    ''' mode or "Interrompi ricerca"); the node itself means the search ran to the end.
    ''' </summary>
    Private Function LeggeNodo(ByVal Nodo As TreeNode) As TreeNode
        For Each n As TreeNode In Nodo.Nodes
            If InStr(UCase(n.Text), UCase(TestoDaCercare.Text)) <> 0 Then
                If IsNothing(NodoSelezionato) = False Then NodoSelezionato.BackColor = Color.White
                n.BackColor = Color.LightGray
                NodoSelezionato = n
                Tw1.SelectedNode = n
                If NoMsgBox Then Return Nothing
                If Ge.McMsgbox(n.Text, Me, {"Cerca successivo", "Interrompi ricerca"}, 170, 50) = 2 Then Return Nothing
            End If
            If IsNothing(LeggeNodo(n)) Then Return Nothing
        Next n
        Return Nodo
    End Function

    Private Sub TestoDaCercare_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles TestoDaCercare.KeyDown
        If e.KeyCode = Keys.Return Then
            Cerca.PerformClick()
        End If
    End Sub
End Class
