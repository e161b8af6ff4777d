''' <summary>
''' Shapes a DataSet after a FastReport report: empty tables for its data sources, a column for each
''' "[Table.Field]" found in report text, then registration under "Dati".
''' </summary>
Module Varie

  Public Sub AggiungeTabelleInDs(ByVal Fr As FastReport.Report, ByVal ds As DataSet)
    Dim dss As FastReport.Data.DataSourceCollection = Fr.Dictionary.DataSources
    ' Starts at the current table count, so only data sources beyond the tables already held get a
    ' new table.
    For i As Integer = ds.Tables.Count To dss.Count - 1
      ds.Tables.Add(dss(i).Name)
    Next
  End Sub

  Public Sub AggiungeTabelleInReport(ByVal Fr As FastReport.Report, ByVal ds As DataSet)
    Fr.RegisterData(ds, "Dati")
  End Sub

  Public Sub AggiungeCampiInDs(ByVal R As String, ByVal Ds As DataSet)
    For Each tb As DataTable In Ds.Tables
      Dim Campi() As String = EstraeCampi(R, "[" & tb.TableName & ".")
      For i = 0 To Campi.Length - 1
        If tb.Columns.Contains(Campi(i)) = False Then
          tb.Columns.Add(Campi(i))
        End If
      Next
    Next
  End Sub

  Public Function EstraeCampi(ByVal R As String, ByVal St As String) As String()
    Dim rit As String = ""
    Dim l As Integer = Len(St)
    For i = 0 To R.Length - 1
      If R.IndexOf(St, i) < 0 Then Exit For
      Dim q As String = ""
      ' Mid is 1-based, so this is the first character after St; up to 99 are kept, then cut at
      ' "]".
      q = Mid(R, R.IndexOf(St, i) + l + 1, 99)
      q = Mid(q, 1, q.IndexOf("]"))
      i = R.IndexOf(St, i) + l + 1
      rit = rit & q & "|"
    Next
    If Len(rit) > 0 Then rit = Mid(rit, 1, Len(rit) - 1)
    Dim Campi() As String = rit.Split("|"c)
    ' With no match, Split returns one empty string, which becomes an empty array.
    If Campi(0) = "" Then
      Campi = {}
    End If
    Return Campi
  End Function
End Module
