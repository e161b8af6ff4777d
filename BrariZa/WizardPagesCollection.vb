''' <summary>
''' Typed list of WizardPage objects that keeps the owner's SelectedIndex in step with inserts and
''' removals.
''' </summary>
Public Class WizardPagesCollection
    Inherits System.Collections.CollectionBase   ' derive from CollectionBase

    Private owner As Wizard = Nothing

    ' constructs a new instance that cannot be created from the outside
    ' and sets the right back pointer
    Friend Sub New(ByVal owner As Wizard)
        MyBase.New()
        Me.owner = owner
    End Sub

    ' provides typesafe access to the collection
    Default Public Property Item(ByVal index As Integer) As WizardPage
        Get
            Return DirectCast(Me.List(index), WizardPage)
        End Get
        Set(ByVal Value As WizardPage)
            ' Replacing an item does not go through OnInsertComplete, so the selection is left
            ' unchanged.
            Me.List(index) = Value
        End Set
    End Property

    ' implements an Add method once again providing
    ' typesafe access. Note that this method is not 
    ' inherited from the CollectionBase class.
    Public Function Add(ByVal value As WizardPage) As Integer
        Return Me.List.Add(value)
    End Function

    ''' <summary>
    ''' Every Add selects its page, so the last page in the array ends up selected. A Nothing array
    ''' throws.
    ''' </summary>
    Public Sub AddRange(ByVal pages() As WizardPage)
        For Each p As WizardPage In pages
            Me.Add(p)
        Next
    End Sub

    ' implements an Indexof method once again providing
    ' typesafe access. Note that this method is not 
    ' inherited from the CollectionBase class.
    Public Function IndexOf(ByVal value As WizardPage) As Integer
        Return Me.List.IndexOf(value)
    End Function

    ' implements an Insert method once again providing
    ' typesafe access. Note that this method is not 
    ' inherited from the CollectionBase class.
    Public Sub Insert(ByVal index As Integer, ByVal value As WizardPage)
        Me.List.Insert(index, value)
    End Sub

    ' implements a Remove method once again providing
    ' typesafe access. Note that this method is not 
    ' inherited from the CollectionBase class.
    Public Sub Remove(ByVal value As WizardPage)
        Me.List.Remove(value)
    End Sub

    ' implements a Contains method once again providing
    ' typesafe access. Note that this method is not 
    ' inherited from the CollectionBase class.
    Public Function Contains(ByVal value As WizardPage) As Boolean
        Return Me.List.Contains(value)
    End Function

    ' override OnInsertComplete which is called when an element 
    ' is inserted into the collection. The inserted page becomes
    ' the owner's selected page.
    Protected Overrides Sub OnInsertComplete(ByVal index As Integer, ByVal value As Object)
        MyBase.OnInsertComplete(index, value)
        ' Every Add or Insert selects the page just inserted.
        Me.owner.SelectedIndex = index
    End Sub

    Protected Overrides Sub OnRemoveComplete(ByVal index As Integer, ByVal value As Object)
        MyBase.OnRemoveComplete(index, value)
        ' The selection is adjusted only when the selected page was removed. The next page takes
        ' its index, or the previous one if the last page went. For example, removing the selected
        ' index 2 of 3 selects 1, and emptying the list selects -1. Clear does not pass through
        ' here.
        If owner.SelectedIndex = index Then
            If index < Me.InnerList.Count Then
                Me.owner.SelectedIndex = index
            Else
                Me.owner.SelectedIndex = Me.InnerList.Count - 1
            End If
        End If
    End Sub

End Class
