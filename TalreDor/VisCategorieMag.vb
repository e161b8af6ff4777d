' Lets the user pick a CategorieMag row from a tree and returns its CodFiglio. On load the form
' opens the company database and finds the ID of the row whose CodFiglio equals
' CodFiglioSuCuiPosizionare. It then builds the tree depth-first from the rows under CodPadre
' "Categorie" and highlights that ID's node. Every node key is "ID=" plus the row ID, and the
' search and the double-click handler both rely on that format. The caller reads
' CodFiglioRestituito after the form closes.
Imports MdbSQL

Public Class VisCategorieMag


    Private EN As Mengine= New Mengine
    Private db As Mdb= New Mdb
    Private Ge As GeneralCls.GeneralCls=New GeneralCls.GeneralCls
    Private EsercizioContabileDaData As Date
    Private EsercizioContabileAaData As Date
    ''' <summary>
    ''' Holds the CodFiglio of the double-clicked node, or the starting code if none was picked (see
    ''' FormClosing).
    ''' </summary>
    Public CodFiglioRestituito As String= ""
    Public CodFiglioSuCuiPosizionare As String
    Private Shared mylogger As Extensions.Logger = Utility.LOGGERINIT.myLogger

    Private Sub VisCategorieMag_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Dim ID As Long=0
        CodFiglioRestituito = ""
        db.Open(EN, FunzioniComuni.DbDitta.StrConn, Start, Me)
        Ge.SettaDbSuTuttiGliRt(Me,db)


        ID = db.RicTabN("CategorieMag", "id", "CodFiglio",CodFiglioSuCuiPosizionare)

        RiempieTV(ID)
    End Sub

    Private Sub RiempieTV(PosizionaSuID As Long)
        Dim Liv As Integer=0
        ' Holds the node key for each level 0 to 8 on the path being read; InserisceNodoX walks
        ' these keys to find the parent.
        Dim Keyx(8) As String
        Dim i As Integer
        For i = 0 To 8
            Keyx(i) = ""
        Next
        Dim Padre() As String = {"", "", "", "", "", "", "", "", ""}

        TV.BeginUpdate()
        TV.Nodes.Clear()
        LeggeDbRecursive("Categorie", Padre, Liv, Keyx)
        TV.EndUpdate()

        If TV.Nodes.Count > 0 Then
            TV.ExpandAll
        End If

        PosizionaSuNodo(PosizionaSuID)
    End Sub

    Private Sub PosizionaSuNodo(PosizionaSuID As Long)
        ' Zero means there is nothing to highlight.
        If PosizionaSuID <> 0 Then
            For Each Nodo As TreeNode In TV.Nodes

                ' Exit For ends only the loop at this level, so a match inside one branch does not
                ' stop the search in the other branches.
                If Nodo.Name = "ID=" & PosizionaSuID.ToString Then
                    Nodo.BackColor = Color.Yellow
                    Nodo.EnsureVisible
                    Exit For
                Else
                    PosizionaSuNodoRecursive (Nodo, PosizionaSuID)
                End If

            Next
        End If

    End Sub

    Private Sub PosizionaSuNodoRecursive(NodoDaEsplodere As TreeNode, PosizionaSuID As Long)

        For Each Nodo As TreeNode In NodoDaEsplodere.Nodes

            If Nodo.Name = "ID=" & PosizionaSuID.ToString Then
                Nodo.BackColor = Color.Yellow
                Nodo.EnsureVisible
                Exit For
            Else
                PosizionaSuNodoRecursive (Nodo, PosizionaSuID)
            End If

        Next

    End Sub
    Private Sub LeggeDbRecursive(CodPadre As String, ByVal Padre() As String, Liv As Integer, Keyx() As String)
        Dim Rs As Recordset
        Dim Testo As String
        Dim OldPadre As String = ""

        Rs = New Recordset
        ' Reads only the direct children of CodPadre, ordered by posi.
        Rs.Open(db, "select * from CategorieMag where " & Ge.Cw("CodPadre", "=", CodPadre) & " order by posi")
        Do While Rs.Eof = False
            Keyx(Liv) = "ID=" & Rs.Field("ID").Value
            ' The padding is 82 - Liv*10 spaces, from 82 at level 0 down to 2 at level 8, and it
            ' shrinks as indentation grows.
            Testo = Rs.Field("CodFiglio").Value & " - " & Rs.Field("DescrizioneEstesa").Value & StrDup(82 - (Liv * 10), " ") & Keyx(Liv) & "  " & Rs.Field("Posi").Value & " "

            InserisceNodoX(Liv, Testo, Keyx, False)

            ' Liv is ByVal, so raising it before the call and lowering it afterwards restores the
            ' level for the next sibling. Level 8 is the deepest level loaded, and any children
            ' below it are only reported.
            If Liv < 8 Then
                Liv += 1
                Padre(Liv) = OldPadre
                LeggeDbRecursive(Rs.Field("CodFiglio").Value, Padre, Liv, Keyx)
                Liv -= 1
            ElseIf db.Esiste("CategorieMag", "CodPadre", Rs.Field("CodFiglio").Value) Then
                MsgBox("Troppi livelli" & vbLf &
                       "(il problema può essere cuasato in seguito sll'inserimento della medesima categoria a livelli diversi)", MsgBoxStyle.Critical)
            End If

            Rs.MoveNext()
        Loop

        Rs.Dispose()
    End Sub

    Private Sub InserisceNodoX(Liv As Integer, Testo As String, Keyx() As String, Colore As Boolean)
        Dim i As Integer


        ' The parent is found by walking Keyx(0) to Keyx(Liv-1) from the root; for example, at Liv
        ' 2 the node goes under Keyx(0) then Keyx(1). The ancestors must already exist, and the
        ' depth-first reading guarantees that.
        Select Case Liv
            Case = 0
                TV.Nodes.Add(Keyx(0), Testo)
            Case = 1
                TV.Nodes.Item(Keyx(0)).Nodes.Add(Keyx(1), Testo)
            Case = 2
                TV.Nodes.Item(Keyx(0)).Nodes.Item(Keyx(1)).Nodes.Add(Keyx(2), Testo)
            Case = 3
                TV.Nodes.Item(Keyx(0)).Nodes.Item(Keyx(1)).Nodes.Item(Keyx(2)).Nodes.Add(Keyx(3), Testo)
            Case = 4
                TV.Nodes.Item(Keyx(0)).Nodes.Item(Keyx(1)).Nodes.Item(Keyx(2)).Nodes.Item(Keyx(3)).Nodes.Add(Keyx(4), Testo)
            Case = 5
                TV.Nodes.Item(Keyx(0)).Nodes.Item(Keyx(1)).Nodes.Item(Keyx(2)).Nodes.Item(Keyx(3)).Nodes.Item(Keyx(4)).Nodes.Add(Keyx(5), Testo)
            Case = 6
                TV.Nodes.Item(Keyx(0)).Nodes.Item(Keyx(1)).Nodes.Item(Keyx(2)).Nodes.Item(Keyx(3)).Nodes.Item(Keyx(4)).Nodes.Item(Keyx(5)).Nodes.Add(Keyx(6), Testo)
            Case = 7
                TV.Nodes.Item(Keyx(0)).Nodes.Item(Keyx(1)).Nodes.Item(Keyx(2)).Nodes.Item(Keyx(3)).Nodes.Item(Keyx(4)).Nodes.Item(Keyx(5)).Nodes.Item(Keyx(6)).Nodes.Add(Keyx(7), Testo)
            Case = 8
                TV.Nodes.Item(Keyx(0)).Nodes.Item(Keyx(1)).Nodes.Item(Keyx(2)).Nodes.Item(Keyx(3)).Nodes.Item(Keyx(4)).Nodes.Item(Keyx(5)).Nodes.Item(Keyx(6)).Nodes.Item(Keyx(7)).Nodes.Add(Keyx(8), Testo)
            Case Else
                MsgBox("livello " & Liv.ToString & " errato")
                Exit Sub
        End Select


        ' Clears the deeper keys so stale entries from an earlier branch are not reused.
        For i = Liv + 1 To 8
            Keyx(i) = ""
        Next

    End Sub


    Private Sub VisCategorieMag_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' With no pick, the starting code is handed back unchanged.
        If CodFiglioRestituito = "" Then
            CodFiglioRestituito = CodFiglioSuCuiPosizionare
        End If

        db.mClose()

    End Sub


    Private Sub Tw1_NodeMouseDoubleClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TV.NodeMouseDoubleClick
        Dim ID As Long

        ' Skips the 3-character "ID=" prefix and reads up to 10 digits; for example, "ID=57" gives
        ' 57.
        ID = Val(Mid (e.Node.Name,4,10))
        If ID = 0 Then
            CodFiglioRestituito = ""
        Else
            CodFiglioRestituito = db.RicTabN("CategorieMag", "CodFiglio", "ID", ID)
        End If
        Me.Close
    End Sub
End Class
