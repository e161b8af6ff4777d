''' <summary>
''' Offers a form for browsing and editing the database opened through
''' FunzioniComuni.DbDitta.StrConn. On load it lists the sorted base tables and then the views.
''' Clicking a table lists its columns and prepares a SELECT in SqlGriglia, which RiempieGriglia
''' runs into G1, optionally sizing each column by field type; the same SELECT text can be exported
''' to CSV. Clicking a row of G1 stores its ID_ value, which the delete and update options put into
''' SqlDeleteUpdate for confirmed execution. The db connection opened on Load is shared by every
''' handler and closed only when the form closes.
''' </summary>
Public Class UtilitaDataBase

    Const Tabe As String = "Articoli"
    Dim EN As New MdbSQL.Mengine
    ''' <summary>
    ''' Single connection for the form's lifetime: opened in UtilitaDataBase_Load, used by every
    ''' schema query, recordset and Execute, released in FormClosing.
    ''' </summary>
    Dim db As New MdbSQL.Mdb
    Dim Ge As New GeneralCls.GeneralCls
    Dim SuGriglia As Boolean
    Private Shared mylogger As Extensions.Logger = Utility.LOGGERINIT.myLogger
    Private Sub UtilitaDataBase_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        db.Open(EN, FunzioniComuni.DbDitta.StrConn, Start, Me, Nothing, False, False)
        Ge.SettaDbSuTuttiGliRt(Me, db)
        RiempieListTabelle()
        ' Starting checked means the first RiempieGriglia run applies the per-type column sizing
        ' unless the user unticks it.
        AdattaColonne.Value = True
    End Sub

    Private Sub UtilitaDataBase_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        db.mClose()
    End Sub
    Private Sub RiempieListTabelle()
        ' The list is rebuilt from scratch, with a header line before the tables and another
        ' before the views, so the headers sit among the selectable entries.
        ListBox1.Items.Clear()
        ListBox1.Items.Add("------TABELLE------")
        Dim SchemaAccesso As Data.DataTable
        ' The fourth restriction filters on table type, so only base tables come back and views
        ' are listed separately below; sorting through the DataView and copying with ToTable gives
        ' alphabetical order, while the views keep the order GetSchema returns.
        Dim VistaTabelle As Data.DataView = db.Cn.GetSchema("Tables", {Nothing, Nothing, Nothing, "BASE TABLE"}).DefaultView
        VistaTabelle.Sort = "TABLE_NAME"
        Dim Tabelle As Data.DataTable = VistaTabelle.ToTable
        For Each Row As Data.DataRow In Tabelle.Rows
            ListBox1.Items.Add(Row.Item("TABLE_NAME"))
        Next


        ListBox1.Items.Add("------VISTE------")
        SchemaAccesso = db.Cn.GetSchema("views")
        For Each Row As Data.DataRow In SchemaAccesso.Rows
            ListBox1.Items.Add(Row.Item("TABLE_NAME"))
        Next


    End Sub

    Private Sub ListBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.Enter
        ' Focusing the table list stretches both lists down to G1's bottom edge; G1_Enter shrinks
        ' them back, so each focus change toggles between the two layouts.
        ListBox1.Height = G1.Top + G1.Height
        ListBox2.Height = G1.Top + G1.Height
    End Sub

    Private Sub ListBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.Click
        If ListBox1.SelectedItems.Count = 0 Then Exit Sub
        Dim TrovatoId As Boolean = False
        ' The third restriction is the table name, so only the clicked table's (or view's) columns
        ' come back.
        Dim Colonne As Data.DataTable = db.Cn.GetSchema("Columns", {Nothing, Nothing, ListBox1.SelectedItems(0)})
        ListBox2.Items.Clear()
        For Each Row As Data.DataRow In Colonne.Rows
            ListBox2.Items.Add(Row.Item("COLUMN_NAME"))
            If Row.Item("COLUMN_NAME") = "ID" Then TrovatoId = True
        Next
        ' When an ID column exists it is repeated under the alias ID_, which G1_Click reads to
        ' fill IdSelezionato; "Where 1=1" lets the user append conditions starting with "and"
        ' without editing the clause.
        If TrovatoId Then
            SqlGriglia.Text = "Select ID as ID_,* from [" + ListBox1.SelectedItems(0) + "] Where 1=1 "

        Else
            SqlGriglia.Text = "Select * from [" + ListBox1.SelectedItems(0) + "] Where 1=1 "
        End If
        TestoDaCopiare.Text = ListBox1.SelectedItems(0)
    End Sub

    Private Sub ListBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox2.Click
        If ListBox2.SelectedItems.Count = 0 Then Exit Sub
        TestoDaCopiare.Text = ListBox2.SelectedItems(0)
        ' Clicking a column both shows the name and copies it to the clipboard, ready to paste
        ' into the SQL boxes.
        Clipboard.SetText(ListBox2.SelectedItems(0))

    End Sub

    Private Sub pVisualizzaGriglia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pVisualizzaGriglia.Click
        Cursor = Cursors.WaitCursor
        RiempieGriglia()
        Cursor = Cursors.Default
        G1.Focus()
    End Sub
    Private Sub RiempieGriglia()

        ' Clearing the old columns first lets the new DataTable generate a fresh set matching the
        ' current query.
        G1.Columns.Clear()

        G1.AlternatingRowsDefaultCellStyle.BackColor = System.Drawing.Color.LightYellow
        Dim Rs As New MdbSQL.Recordset
        Dim Bi As New BindingSource

        Rs.Open(db, SqlGriglia.Text, False, "", Nothing, False, False, Nothing, 30)
        Rs._RsGriglia = True
        Dim DataTable As Data.DataTable = Rs.GetDataTable ' MdbSql Classe RecordSet - per estrarlo dalla classe recordset
        Bi.DataSource = DataTable
        G1.DataSource = Bi
        If AdattaColonne.Value = True Then
            G1.ColumnHeadersDefaultCellStyle.WrapMode = DataGridViewTriState.[True]
            G1.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            ' A Graphics object for G1 measures sample strings in the grid fonts, so widths follow
            ' the real font; it is disposed once all columns are sized.
            Dim Gr As System.Drawing.Graphics = G1.CreateGraphics

            For Each col As DataGridViewColumn In G1.Columns
                col.ReadOnly = True
                Dim Tipo As Type = (Rs.Field(col.HeaderText).Tipo)
                If Tipo Is GetType(System.DateTime) Then
                    col.DefaultCellStyle.Format = "dd/MM/yy"
                    col.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                    Dim Misura As SizeF = Gr.MeasureString("XX/XX/XX", G1.DefaultCellStyle.Font, 1000)
                    col.Width = Misura.Width

                ElseIf Tipo Is GetType(System.String) Then

                    ' Strings longer than 20 get a fixed width of 27 sample characters with
                    ' wrapping; shorter ones get a width measured from lun "1" characters.
                    If Rs.Field(col.HeaderText).lun > 20 Then

                        col.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                        col.DefaultCellStyle.WrapMode = DataGridViewTriState.[True]
                        Dim Misura As SizeF = Gr.MeasureString("XXXXXXXXXXXXXXXXXXXXXXXXXXX", G1.DefaultCellStyle.Font, 10000)
                        col.Width = Misura.Width
                    Else
                        col.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                        col.DefaultCellStyle.WrapMode = DataGridViewTriState.[True]
                        Dim Misura As SizeF = Gr.MeasureString(New String("1"c, Rs.Field(col.HeaderText).lun * 1), G1.DefaultCellStyle.Font, 10000)
                        ' Example: lun 1 measures "1", adds 50%, then adds 10 below; lun 10
                        ' measures ten "1"s and subtracts 1.5*10 = 15.
                        If Rs.Field(col.HeaderText).lun = 1 Then
                            Misura.Width += (Misura.Width * 50) / 100
                        End If
                        col.Width = Misura.Width
                        If Rs.Field(col.HeaderText).lun <= 4 Then
                            col.Width += 10
                        Else
                            Dim DimMaggioreDellaColonna As Double = (1.5 * Rs.Field(col.HeaderText).lun)
                            col.Width -= DimMaggioreDellaColonna
                        End If
                    End If
                ElseIf Tipo Is GetType(System.Decimal) Then
                    col.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                    col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    ' Decimal places come from the field, e.g. numdecimali 2 gives "###,##0.00",
                    ' with grouping and decimal separators from the current culture.
                    col.DefaultCellStyle.Format = "###,##0." + New String("0"c, Rs.Field(col.HeaderText).numdecimali)
                    Dim Misura As SizeF = Gr.MeasureString("9.000.000,00", G1.DefaultCellStyle.Font, 10000)
                    col.Width = Misura.Width + (Misura.Width * 5) / 100
                    ' Columns named SC1, SC2 or SC3 get half the decimal width.
                    If col.Name.ToUpper = "SC1" Or col.Name.ToUpper = "SC2" Or col.Name.ToUpper = "SC3" Then
                        col.Width /= 2
                    End If
                ElseIf Tipo Is GetType(System.Int64) OrElse Tipo Is GetType(System.Int32) OrElse Tipo Is GetType(System.Byte) Then
                    col.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                    col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    col.DefaultCellStyle.Format = "####0"
                    Dim MisuraFormato As SizeF = Gr.MeasureString(col.DefaultCellStyle.Format, G1.DefaultCellStyle.Font, 10000)
                    Dim MisuraIntestazione As SizeF = Gr.MeasureString(col.HeaderText, G1.ColumnHeadersDefaultCellStyle.Font, 10000)
                    MisuraIntestazione.Width += (MisuraIntestazione.Width * 25) / 100

                    ' The wider wins between the format string text and the header text enlarged
                    ' by 25%, e.g. a 40 px header becomes 50 and beats a 30 px format.
                    If MisuraIntestazione.Width > MisuraFormato.Width Then
                        col.Width = MisuraIntestazione.Width
                    Else
                        col.Width = MisuraFormato.Width
                    End If
                ElseIf Tipo Is GetType(System.Boolean) OrElse Tipo Is GetType(System.Int16) Then
                    col.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                    col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    ' Booleans and Int16 share a fixed 20-pixel centred column.
                    col.Width = 20
                ElseIf Tipo Is GetType(System.Double) OrElse Tipo Is GetType(System.Single) Then
                    col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Else
                    ' Any other type raises error 2220, which stops the loop and leaves the
                    ' remaining columns unsized.
                    Err.Raise(2220, "GrigliaX", "GRIGLIAX: tipo non previsto: " + Tipo.Name)
                End If
            Next
            Gr.Dispose()
        End If
        Rs.Dispose()
        NRecord.Text = "n.record " + G1.RowCount.ToString

    End Sub

    Private Sub PEsportaCsv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PEsportaCsv.Click
        Dim Rs As New MdbSQL.Recordset


        ' The export opens its own recordset from the current SqlGriglia text, so it reflects that
        ' text even if the grid was not refreshed after editing it.
        Rs.Open(db, SqlGriglia.Text, False, "", Nothing, False, False, Nothing, 30)

        ' The PRO licence check result is passed to EsportaCSV.
        Dim IsLicValida As Boolean = Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.TipoPRO)
        Cursor = Cursors.WaitCursor
        Rs.EsportaCSV("", SqlGriglia.Text, True, IsLicValida, True, ";", True, "csv", False)
        Cursor = Cursors.Default
        Rs.Dispose()
    End Sub

    Private Sub G1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles G1.Enter
        ListBox1.Height = G1.Top - 10
        ListBox2.Height = G1.Top - 10
    End Sub

    Private Sub OptDelete_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptDelete.CheckedChanged
        If OptDelete.Checked Then
            If ListBox1.SelectedItems.Count = 0 Then Exit Sub
            ' IdSelezionato is read only when the option becomes checked, so picking another row
            ' afterwards does not update this statement until the option is rechecked.
            SqlDeleteUpdate.Text = "Delete from [" + ListBox1.SelectedItems(0) + "] Where ID=" + IdSelezionato.Text
        End If
    End Sub

    Private Sub OptUpdate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptUpdate.CheckedChanged
        If OptUpdate.Checked Then
            If ListBox1.SelectedItems.Count = 0 Then Exit Sub
            ' Builds an UPDATE on the selected table restricted to the selected ID; the set clause
            ' must be edited in SqlDeleteUpdate before running.
            SqlDeleteUpdate.Text = "Update [" + ListBox1.SelectedItems(0) + "] set XXX=111 " + " Where ID=" + IdSelezionato.Text
        End If
    End Sub

    Private Sub pEseguiSql_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pEseguiSql.Click
        Dim R As MsgBoxResult
        ' DefaultButton2 makes No the default, so pressing Enter cancels.
        R = MsgBox("Sicuro di eseguire" + vbCrLf + SqlDeleteUpdate.Text, MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo)
        If R = vbNo Then Exit Sub
        Cursor = Cursors.WaitCursor
        ' Runs whatever text SqlDeleteUpdate holds at this moment, including manual edits.
        db.Execute(SqlDeleteUpdate.Text, True)
        Cursor = Cursors.Default
        ' G1 is not reloaded here; the user must press pVisualizzaGriglia to see the effect.
        MsgBox(SqlDeleteUpdate.Text + vbCrLf + vbCrLf + "ESEGUITO, riaggiornare la grigiia sopra e verificare!")
    End Sub

    Private Sub ListBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox2.SelectedIndexChanged

    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged

    End Sub

    Private Sub G1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles G1.Click
        ' sender is used late-bound; without a current row there is no ID to take.
        If sender.CurrentRow Is Nothing Then Exit Sub
        Try
            ' Queries built without the ID_ alias have no such cell, so the lookup throws and the
            ' message box reports it instead.
            IdSelezionato.Text = sender.CurrentRow.Cells("ID_").Value
        Catch ex As Exception
            MsgBox("Recorset senza id" + vbCrLf + ex.Message + vbCrLf)
        End Try
    End Sub
End Class
