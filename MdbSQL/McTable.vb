Imports System.Data.Common
Imports Utility

Public Class McDataTable

    Dim Dt As DataTable

    Sub New()
        Dt = New DataTable()
    End Sub

    ''' <summary>
    ''' Holds a field name with its type.
    ''' </summary>
    Public Class Fi
        Public Nome As String
        Public Tipo As Type
        Sub New(Nome As String, Tipo As Type)
            Me.Nome = Nome
            Me.Tipo = Tipo
        End Sub
    End Class

End Class

Public Class MCDataColumn
    Inherits DataColumn

    Sub New(Nome As String, Tipo As Type, Caption As String, Lunghezza As Integer)
        Me.ColumnName = Nome
        Me.DataType = Tipo
        Me.Caption = Caption
        ' Zero or negative, or a non-string type, leaves MaxLength at the DataColumn default, which is unlimited.
        If Lunghezza > 0 AndAlso (Tipo Is GetType(String) OrElse Tipo Is GetType(System.Data.SqlTypes.SqlString)) Then Me.MaxLength = Lunghezza
    End Sub

End Class
