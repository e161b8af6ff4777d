''' <summary>
''' Un campo del Recordset: nome, tipo dato da Open (Tipo), lunghezza, decimali, contatore (ID).
''' Value legge e scrive la colonna del campo nella riga corrente (Rs.CurRow) del datatable Rs.Ta.
''' </summary>
Public Class Field
    Public Rs As Recordset
    Public Name As String
    Public Tipo As System.Type
    Public Lun As Integer
    Public NumDecimali As Integer
    Public Contatore As Boolean
    Public Data As Date

    Public Property Value As Object
        Get
            ' senza record corrente il valore e' Nothing, e una data e' quella vuota dei NULL (1/1/1980)
            If Rs.CurRow < 0 Or Rs.CurRow > Rs.Ta.Rows.Count - 1 Then Return If(Tipo Is GetType(Date), CObj(#1/1/1980#), Nothing)
            Dim V As Object = Rs.Ta.Rows(Rs.CurRow)(Rs.Fields.IndexOf(Me))
            If V Is DBNull.Value Then
                ' i NULL diventano 1/1/1980, 0, "" o False secondo il tipo, anche nel datatable
                Select Case Tipo
                    Case GetType(Date) : V = #1/1/1980#
                    Case GetType(Integer), GetType(Decimal) : V = 0
                    Case GetType(String) : V = ""
                    Case GetType(Boolean) : V = False
                    Case Else : Return V
                End Select
                Me.Value = V
                Return V
            End If
            If Tipo Is GetType(Boolean) Then Return CBool(V) ' smallint -1/0
            Return V
        End Get
        Set(value As Object)
            Dim Col As DataColumn = Rs.Ta.Columns(Rs.Fields.IndexOf(Me))
            ' Boolean su colonna smallint: -1 e 0
            If TypeOf value Is Boolean And Col.DataType IsNot GetType(Boolean) Then value = If(value, -1, 0)
            If value Is Nothing Then value = DBNull.Value
            Rs.Ta.Rows(Rs.CurRow)(Col.Ordinal) = value
        End Set
    End Property
End Class
