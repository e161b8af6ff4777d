Imports MdbSQL
Imports Xunit

' Regole di Recordset e Field che non chiedono il server: Ta e Fields come li prepara Open.
Public Class RecordsetTests

    ''' <summary>
    ''' Builds a Recordset without a server: Ta holds the data, Fields describes the columns, and
    ''' CurRow points at the first row.
    ''' </summary>
    Private Shared Function Apri() As Recordset
        Dim Ta As New DataTable
        Ta.Columns.Add("ID", GetType(Integer))
        Ta.Columns.Add("Nome", GetType(String))
        Ta.Columns.Add("Dt", GetType(Date))
        Ta.Columns.Add("Attivo", GetType(Short))
        Ta.Rows.Add(1, DBNull.Value, DBNull.Value, -1)
        Ta.Rows.Add(2, "O'Brien", #1/2/2020#, 0)
        Dim Rs As New Recordset With {.Ta = Ta}
        ' Attivo is stored as Short but its Field is Boolean, which exercises the conversion
        ' between -1/0 and True/False.
        Dim Tipi() As Type = {GetType(Integer), GetType(String), GetType(Date), GetType(Boolean)}
        For i = 0 To 3
            Rs.Fields.Add(New Field With {.Rs = Rs, .Name = Ta.Columns(i).ColumnName, .Tipo = Tipi(i), .Contatore = (i = 0)})
        Next
        Rs.CurRow = 0
        Return Rs
    End Function

    <Fact>
    Public Sub Field_NullDiventaDefault_BooleanSuSmallint()
        Dim Rs = Apri()
        ' The field lookup ignores case ("nome"); a null string reads as "" and, as the next line
        ' shows, is also written back into Ta.
        Assert.Equal("", Rs("nome").Value)
        Assert.Equal("", Rs.Ta.Rows(0)("Nome"))
        ' A null date reads as 1/1/1980.
        Assert.Equal(#1/1/1980#, Rs("Dt").Value)
        Assert.Equal(True, Rs("Attivo").Value)
        Rs("Attivo").Value = False
        ' False is stored as 0 and True as -1, both as Short to match the column.
        Assert.Equal(0S, Rs.Ta.Rows(0)("Attivo"))
        Rs("Attivo").Value = True
        Assert.Equal(-1S, Rs.Ta.Rows(0)("Attivo"))
    End Sub

    <Fact>
    Public Sub Find_MoveNext_FineTabella()
        Dim Rs = Apri()
        Assert.True(Rs.Find("Nome", "O'Brien"))
        Assert.Equal(2, Rs("ID").Value)
        Rs.MoveNext()
        ' Moving past the last row sets Eof and NoMatch, sets CurRow to -1 and makes every Value
        ' Nothing; a second MoveNext stays at -1.
        Assert.True(Rs.Eof And Rs.NoMatch)
        Assert.Equal(-1, Rs.CurRow)
        Assert.Null(Rs("Nome").Value)
        Rs.MoveNext()
        Assert.Equal(-1, Rs.CurRow)
        Assert.False(Rs.Find("Nome", "X"))
        ' A Find that fails leaves Bof set.
        Assert.True(Rs.Bof)
    End Sub

    <Fact>
    Public Sub AddNew_ValoriDefault_IDZero()
        Dim Rs = Apri()
        Rs.AddNew()
        ' AddNew appends a third row (index 2) and fills defaults: counter 0, empty string,
        ' 1/1/1980 and False.
        Assert.Equal(2, Rs.CurRow)
        Assert.Equal(0, Rs("ID").Value)
        Assert.Equal("", Rs("Nome").Value)
        Assert.Equal(#1/1/1980#, Rs("Dt").Value)
        Assert.Equal(False, Rs("Attivo").Value)
    End Sub

End Class
