''' <summary>
''' Builds XML-style text in memory as a tree of E nodes and writes it out as indented tags.
''' Elemento adds a node under the current open node and makes it current. Chiudi checks the name
''' and steps back to the parent, so calls must nest like the tags. St resets the shared counter,
''' level and buffer, then walks the tree through the recursive St1.
''' </summary>
Public Class McXML
    Public Class E
        Public Nome As String
        Public Val As String
        Public Padre As E
        Public xC As New List(Of E)
        Public Chiuso As Boolean = False
        Public Param As String = ""

        Public Sub New(ByVal Nome As String, ByVal Val As String, ByVal Padre As E, ByVal Param As String)
            Me.Nome = Nome
            Me.Val = Val
            Me.Padre = Padre
            Me.Param = Param
        End Sub

    End Class
    Public Event Avanzamento(ByVal T As Integer)
    Private C As New List(Of E)
    ''' <summary>
    ''' This is the node that the next Elemento attaches to; when it is Nothing, new nodes go into
    ''' the top-level list C.
    ''' </summary>
    Private UltE As E
    Private Padre As E = Nothing

    Private S As String
    Private Liv As Integer = 0
    Private T As Integer = 0

    Public Sub New(ByVal Nome As String)
        Dim e As New E(Nome, "", Nothing, "")
        C.Add(e)
        UltE = e

    End Sub
    Public Sub New()

    End Sub

    Public Sub Elemento(ByVal Nome As String, Optional ByVal Param As String = "", Optional ByVal Valore As String = Nothing)
        Dim e As New E(Nome, Valore, Me.UltE, Param)
        If Me.UltE Is Nothing Then
            C.Add(e)
        Else
            Me.UltE.xC.Add(e)
        End If
        Me.UltE = e
    End Sub

    Public Sub Chiudi(ByVal Nome As String)
        ' On a name mismatch a message is shown and error 5000 is raised, so the current node
        ' stays current and open.
        If Me.UltE.Nome <> Nome Then
            MsgBox("McXml: errore chiudi " & Nome & vbCrLf & "invece di " & Me.UltE.Nome)
            Err.Raise(5000, "McXml: errore chiudi " & Nome & vbCrLf & "invece di " & Me.UltE.Nome)
        End If
        Me.UltE.Chiuso = True
        Me.UltE = Me.UltE.Padre
    End Sub
    Public Function St() As String
        T = 0
        Me.Liv = -1
        S = ""
        ' The first top-level node is marked closed so an unclosed root from New(Nome) gives no
        ' warning; C must hold at least one node.
        C(0).Chiuso = True
        St1(C)
        Return S
    End Function

    Public Function St1(ByVal Ex As List(Of E)) As String
        T += 1
        ' T counts St1 calls, one for C plus one per node, so Avanzamento is raised at 100, 200
        ' and so on.
        If Int(T / 100) = T / 100 Then
            RaiseEvent Avanzamento(T)
        End If
        For Each e As E In Ex
            If Not e.Chiuso Then
                MsgBox("Il livello: " + e.Nome + " non è chiuso")
            End If
            Me.Liv += 1
            Dim pm As String = ""
            If e.Param <> "" Then
                pm = " " + e.Param
            End If
            ' Six spaces per level, with top level at 0. Param is written as given; Val is escaped.
            Me.S &= New String(" "c, Me.Liv * 6) & "<" & e.Nome & pm & ">"
            Me.S &= System.Security.SecurityElement.Escape(e.Val)
            If e.xC.Count > 0 Then Me.S &= vbCrLf
            St1(e.xC)
            If e.xC.Count > 0 Then
                Me.S &= New String(" "c, Me.Liv * 6) & "</" & e.Nome & ">" & vbCrLf
            Else
                ' A leaf keeps its closing tag on the same line: leaf b with Val "x<y" at level 1
                ' gives six spaces, then <b>x&lt;y</b>.
                Me.S &= "</" & e.Nome & ">" & vbCrLf
            End If

            Me.Liv -= 1
        Next
    End Function

End Class
