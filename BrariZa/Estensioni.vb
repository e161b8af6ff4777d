''' <summary>
''' Counts lines as CRLF occurrences plus one, so empty text gives 1 and bare LF breaks are not
''' counted.
''' </summary>
Friend Module Estensioni
#Region "Estensioni"

   Public Function McContaRighe(ByVal aString As String) As Integer
      Dim intIndex As Integer = 1
      Dim lngRow As Integer = 1
      Dim strTemp As String = aString

      While True
         strTemp = Mid(strTemp, intIndex, Len(strTemp))
         intIndex = InStr(strTemp, vbCrLf)
         If intIndex = 0 Then Exit While
         If intIndex > 0 Then lngRow = lngRow + 1
         ' Restarting just past the CR stops the next search from finding this same pair.
         intIndex = intIndex + 1
      End While
      Return lngRow
   End Function

#End Region
End Module
