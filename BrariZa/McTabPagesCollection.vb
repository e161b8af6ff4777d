''' <summary>
''' Keeps a typed list of McTabPage items on CollectionBase and moves the owner's selection as pages
''' come and go, so owner must not be Nothing. Every insertion through Add, AddRange or Insert
''' selects the new index, so AddRange of three pages into an empty list ends with SelectedIndex 2.
''' Replacing through Item does not change the selection. Removing the selected page keeps the same
''' index if a page still fills it, otherwise selects the last one: with three pages, removing
''' selected index 2 selects 1, and removing the only page gives -1.
''' </summary>
Public Class McTabPagesCollection
    Inherits System.Collections.CollectionBase
    Private owner As McTab = Nothing
    Friend Sub New(ByVal owner As McTab)
        Me.owner = owner
    End Sub

    Default Public Property Item(ByVal index As Integer) As McTabPage
        Get
            Return DirectCast(List(index), McTabPage)
        End Get
        Set(ByVal Value As McTabPage)
            List(index) = Value
        End Set
    End Property

    Public Function Add(ByVal value As McTabPage) As Integer
        Return List.Add(value)
    End Function

    Public Sub AddRange(ByVal pages As McTabPage())
        For Each page As McTabPage In pages
            Me.Add(page)
        Next
    End Sub

    Public Function IndexOf(ByVal value As McTabPage) As Integer
        Return List.IndexOf(value)
    End Function

    Public Sub Insert(ByVal index As Integer, ByVal value As McTabPage)
        List.Insert(index, value)
    End Sub

    Public Sub Remove(ByVal value As McTabPage)
        List.Remove(value)
    End Sub

    Public Function Contains(ByVal value As McTabPage) As Boolean
        Return List.Contains(value)
    End Function

    Protected Overrides Sub OnInsertComplete(ByVal index As Integer, ByVal value As Object)
        MyBase.OnInsertComplete(index, value)
        owner.SelectedIndex = index
    End Sub

    Protected Overrides Sub OnRemoveComplete(ByVal index As Integer, ByVal value As Object)
        MyBase.OnRemoveComplete(index, value)
        If owner.SelectedIndex = index Then
            If index < InnerList.Count Then
                owner.SelectedIndex = index
            Else
                owner.SelectedIndex = InnerList.Count - 1
            End If
        End If
    End Sub

End Class
