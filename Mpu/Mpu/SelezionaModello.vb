' Lists the model names of type St.Tipo from table McrModelli and, on Apri, stores the selected
' name in Modello and closes. Modello stays Nothing if the window is closed in any other way.
Namespace Mpu
Public Class SelezionaModello

    
    Dim Ge As New GeneralCls.GeneralCls
  
    Public Modello As String
    Public Sub New(ByVal St As Mpu)

        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()
        Dim Db As New MdbSQL.Recordset


        ' Doubling quotes keeps Tipo inside its SQL literal; Ge.Cw adds another condition, and
        ' GROUP BY returns one row per name.
        Db.Open(St.db, "SELECT McrModelli.Tipo, McrModelli.Nome " & _
                "FROM McrModelli where Tipo='" & Replace(St.Tipo, "'", "''") & "' and " & Ge.Cw("riga", 1) & "  " & _
                "GROUP BY McrModelli.Tipo, McrModelli.Nome", False, "", Nothing, False, False, Nothing, 30)

        Label1.Text = St.Tipo
        Db.MoveFirst()
        Do While Not Db.NoMatch

            ListBox1.Items.Add(Db("Nome").Value)
            Db.MoveNext()
        Loop
        Db.Dispose()
    End Sub


    Private Sub Apri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Apri.Click
        If ListBox1.SelectedItem Is Nothing Then Exit Sub
        Modello = ListBox1.SelectedItem.ToString
        Me.Close()
    End Sub
End Class
End Namespace
