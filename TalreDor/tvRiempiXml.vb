''' <summary>
''' Holds a name with a nesting level, and builds a TreeView from an ordered flat list of such items
''' by placing each one under the most recent node one level up, beneath an "Items" root.
''' </summary>
Public Class TvRiempiXml

    Public Name As String
    Public Level As Integer


    Public Sub New(name As String, level As Integer)
        Me.Name = name
        Me.Level = level
    End Sub

    Public Function getName() As String
        Return name
    End Function

    Public Function getLevel() As Integer
        Return level
    End Function

    Public Function getBoth() As String
        Return name + level.ToString()
    End Function

    Public Shared Sub PopulateTree(tree As TreeView, items As ICollection(Of TvRiempiXml))
        tree.Nodes.Clear()
        ' Entry k is the parent node for items of level k; entry 0 is the root.
        Dim lastNodes As New List(Of TreeNode)()
        lastNodes.Add(tree.Nodes.Add("Items"))
        For Each item As TvRiempiXml In items
            If item.Level = lastNodes.Count Then
                lastNodes.Add(lastNodes(lastNodes.Count - 1).LastNode)
            ElseIf item.Level > 0 Then
                lastNodes(item.Level) = lastNodes(item.Level - 1).LastNode
            End If
            lastNodes(item.Level).Nodes.Add(item.Name)
        Next
    End Sub

End Class
