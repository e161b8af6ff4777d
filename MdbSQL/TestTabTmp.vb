Public Class TestTabTmp
  ''' <summary>
  ''' La tabella da visualizzare
  ''' </summary>
  Public NomeTabella As String
  ''' <summary>
  ''' il database da cui viene letta la tabella
  ''' </summary>
  ''' <remarks>deve essere aperto (!)</remarks>
  Public Db As Mdb

  Private Sub TestTabTmp_Deactivate(sender As Object, e As System.EventArgs) Handles Me.Deactivate
  End Sub

  Private Sub TestTabTmp_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

  End Sub

  Private Sub Refr_Click(sender As System.Object, e As System.EventArgs) Handles Refr.Click
    Dim FI As Integer = 0
    ' With no rows there is no displayed cell to read, so the saved position stays zero.
    If Dg1.Rows.Count > 0 Then FI = Dg1.FirstDisplayedCell.RowIndex
    Dim RR As Recordset = New Recordset(Db, "select * from " & NomeTabella, False, "", Nothing, False, False, Nothing)
    Dg1.DataSource = RR.GetDataTable
    Dg1.Refresh()
    ' Restores the old top row only if it still exists after the reload; row zero needs no
    ' scrolling.
    If FI <> 0 AndAlso FI < Dg1.Rows.Count Then Dg1.FirstDisplayedScrollingRowIndex = FI
    Windows.Forms.Application.DoEvents()
    RR.Dispose()
  End Sub

End Class
