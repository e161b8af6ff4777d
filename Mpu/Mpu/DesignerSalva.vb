' Dialog for choosing the name to save a model of a given type under. The constructor fills
' ListBox1 with the names already stored for that type and preselects the current one. Picking a
' name copies it into TextBox1, and the two buttons close the form, with Annullax telling
' afterwards whether Annulla was used.
Namespace Mpu
Public Class DesignerSalva
    Public Db As MdbSQL.Mdb
    Public Tipo As String
    Public NomeModello As String
    Dim Ge As New GeneralCls.GeneralCls
    Public Annullax As Boolean = False
    Public Sub New(ByVal Dbx As MdbSQL.Mdb, ByVal Tipox As String, ByVal NomeModellox As String)
        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()

        ' Aggiungere il codice di inizializzazione in un punto qualsiasi dopo la chiamata a InitializeComponent().
        Db = Dbx
        Tipo = Tipox
        NomeModello = NomeModellox
        Dim Rs As New MdbSQL.Recordset
        ' Apostrophes in Tipo are doubled so the value stays inside its SQL literal, and GROUP BY
        ' on Tipo and Nome lists each name once even when McrModelli holds several rows for it.
        Rs.Open(Db, "SELECT McrModelli.Tipo, McrModelli.Nome FROM McrModelli where Tipo='" & Replace(Tipo, "'", "''") & "' and " & Ge.Cw("riga", 1) & "  GROUP BY McrModelli.Tipo, McrModelli.Nome", False, "", Nothing, False, False, Nothing, 30)

        Label1.Text = Tipo
        Rs.MoveFirst()
        While Not Rs.NoMatch
            ListBox1.Items.Add(Rs.Field("Nome").Value)
            Rs.MoveNext()
        End While
        Rs.Dispose()

        ' FindString does a case-insensitive prefix match and returns -1 when nothing matches,
        ' leaving the list unselected; a match fires SelectedIndexChanged and so fills TextBox1.
        Dim index As Integer = ListBox1.FindString(NomeModello)
        ListBox1.SelectedIndex = index
    End Sub
    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        TextBox1.Text = sender.selecteditem.ToString
    End Sub
    Private Sub Annulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Annulla.Click
        Annullax = True
        Me.Close()
    End Sub
    Private Sub Salva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Salva.Click
        ' An empty name keeps the form open; Annullax stays False on this path.
        If TextBox1.Text <> "" Then Me.Close()
    End Sub
End Class
End Namespace
