' Edits the field list of one print type stored in the McrTipi table: header fields (Righe False)
' in GInte and detail fields (Righe True) in GRighe. Tipo and db must be set before the form
' loads, because Load reads both grids from db filtered on Tipo. Conferma_Click writes both grids
' back in one transaction, and the closing handler can trigger it. The two query buttons prefill a
' grid from a query's field list, and Button1 turns both grids into code lines on the clipboard.
Imports GeneralCls
Imports MdbSQL

Namespace Lannodex
Public Class CreaNuovoTipoStampa
    Public Tipo$
    Public NomeModello$
    Public db As Mdb
    Dim Ge As New GeneralCls.GeneralCls
    Dim Salvato As Boolean = False ' abbiamo salvato almeno 1 volta
    ''' <summary>
    ''' Choosing No closes without saving. Choosing Yes runs the same save as the button, and the
    ''' close is cancelled if that save ends in the Catch, which shows no message.
    ''' </summary>
    Private Sub CreaNuovoTipoStampa_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If MsgBox("Salvare prima di chiudere", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Conferma_Click(Conferma, Nothing)
            If Salvato = False Then
                e.Cancel = True
            End If
        End If
    End Sub
    Private Sub CreaNuovoTipoStampa_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '
        ' copia record per INTESTAZIONe
        '
        Dim Rs As New Recordset
        ' The filter combines Tipo, with quotes doubled, and a condition from Ge.Cw built with
        ' False here and True in the detail query, ordered by Num.
        Rs.Open(db, "Select * from McrTipi where Tipo='" & Replace(Tipo, "'", "''") & "' and " & Ge.Cw("righe", False) & " order by num", False, "", Nothing, False, False, Nothing, 30)
        Rs.MoveFirst()
        GInte.Rows.Clear()
        ' MoveFirst then NoMatch drives the loop, which stops once the cursor passes the last
        ' record. Values are added by position, so they must follow the GInte column order Nome,
        ' Maschera, MultiLinea, Num.
        Do While Not Rs.NoMatch
            GInte.Rows.Add(Rs("Nome").Value, Rs("Maschera").Value, Rs("MultiLinea").Value, Rs("Num").Value)
            Dim MultiLinea As Object = Rs("MultiLinea").Value
            Rs.MoveNext()
        Loop
        Rs.Dispose()
        '
        ' copia record per RIGHE
        '
        Rs = New Recordset
        Rs.Open(db, "Select * from McrTipi where Tipo='" & Replace(Tipo, "'", "''") & "' and " & Ge.Cw("righe", True) & " order by num", False, "", Nothing, False, False, Nothing, 30)
        Rs.MoveFirst()
        GRighe.Rows.Clear()
        Do While Not Rs.NoMatch
            ' The detail grid is filled by column name instead of by position.
            Dim riga As Integer = GRighe.Rows.Add()
            GRighe.Rows(riga).Cells("RNome").Value = Rs("Nome").Value
            GRighe.Rows(riga).Cells("RMaschera").Value = Rs("Maschera").Value
            GRighe.Rows(riga).Cells("RMultiLinea").Value = Rs("MultiLinea").Value
            GRighe.Rows(riga).Cells("RNum").Value = Rs("Num").Value
            Rs.MoveNext()
        Loop
        Rs.Dispose()
        TipoStampa.Value = Tipo
    End Sub
    Private Sub Conferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Conferma.Click
        Dim i As Integer
        '
        ' salvataggio righe
        '
        Dim Rs As New Recordset
        ' Every row of Tipo is deleted and the grids are reinserted wholesale. The recordset
        ' opened with 1=0 returns no rows and serves only as a target for AddNew.
        db.TransactionBegin()
        db.Delete("McrTipi", "Tipo", Tipo)
        Rs.Open(db, "Select * from McrTipi where 1=0", False, "", Nothing, False, False, Nothing, 30)
        Try
            '
            ' INTESTAZIONE
            '
            For i = 0 To GInte.Rows.Count - 1
                ' Rows without a name, including the grid's empty new row, are skipped.
                If GInte("INome", i).Value IsNot Nothing And GInte("INome", i).Value <> "" Then
                    Rs.AddNew()
                    Rs("Tipo").Value = Tipo
                    Rs("Righe").Value = False
                    Rs("Nome").Value = GInte("INome", i).Value
                    Rs("Maschera").Value = GInte("IMaschera", i).Value
                    Rs("MultiLinea").Value = GInte("IMultiLinea", i).Value
                    ' CInt on an empty or non-numeric Num throws, which sends the whole save to
                    ' the rollback.
                    Rs("Num").Value = CInt(GInte("INum", i).Value)
                    Rs.Update()
                End If
            Next
            '
            ' RIGHE
            '
            For i = 0 To GRighe.Rows.Count - 1
                If GRighe("RNome", i).Value IsNot Nothing And GRighe("RNome", i).Value <> "" Then
                    Rs.AddNew()
                    Rs("Tipo").Value = Tipo
                    Rs("Righe").Value = True
                    Rs("Nome").Value = GRighe("RNome", i).Value
                    Rs("Maschera").Value = GRighe("RMaschera", i).Value
                    Rs("MultiLinea").Value = GRighe("RMultilinea", i).Value
                    Rs("Num").Value = CInt(GRighe("RNum", i).Value)
                    Rs.Update()
                End If
            Next
            '
            db.TransactionCommit()
            MsgBox("Salvato")
            Salvato = True
        Catch ex As Exception
            ' On any failure the transaction is rolled back and Salvato is reset, so Salvato
            ' reflects the last save attempt.
            db.TransactionRollback()
            Salvato = False
        End Try
        Rs.Dispose()
    End Sub

    Private Sub GInte_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles GInte.DataError

    End Sub

    ''' <summary>
    ''' New header rows default to MultiLinea False, while new detail rows default to True.
    ''' </summary>
    Private Sub GInte_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles GInte.RowsAdded
        Try
            ' New header rows start with Multilinea unchecked. The Try absorbs any error while
            ' setting the cell.
            If GInte.Rows(e.RowIndex).Cells("IMultiLinea").Value Is Nothing Then GInte.Rows(e.RowIndex).Cells("IMultiLinea").Value = False
        Catch ex As Exception

        End Try

    End Sub

    Private Sub GRighe_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles GRighe.DataError

    End Sub

    Private Sub GRighe_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles GRighe.RowsAdded
        Try
            If GRighe.Rows(e.RowIndex).Cells("RMultiLinea").Value Is Nothing Then GRighe.Rows(e.RowIndex).Cells("RMultiLinea").Value = True
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Asks for query text, runs it on db and replaces the header grid with one row per field.
    ''' </summary>
    Private Sub Bottone1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bottone1.Click
        Dim proxNum% = 0
        Dim Query$ = InputBox("Nome query", "")
        If Query = "" Then Exit Sub
        ' The grid is cleared before the query runs, so a failing query leaves it empty.
        GInte.Rows.Clear()
        Dim Rs As New Recordset
        Try
            Rs.Open(db, Query, False, "", Nothing, False, False, Nothing, 30)
            For Each Fld As Field In Rs.Fields
                ' The counter grows before the type test, so fields of unlisted types are skipped
                ' but still use a number. Decimal, Date, String gives Num 10 and 30.
                proxNum += 10
                Select Case Fld.tipo
                    Case GetType(Decimal)
                        ' The decimal mask appends one zero per decimal place: with NumDecimali 2
                        ' it becomes "###.###.##0.00", and with 0 it ends in a bare point.
                        Dim Ls$ = "###.###.##0" & "." & New String("0", Fld.NumDecimali)
                        GInte.Rows.Add(Fld.Name, Ls, False, proxNum)
                    Case GetType(Int16), GetType(Int64), GetType(Int32)
                        GInte.Rows.Add(Fld.Name, "#####", False, proxNum)
                    Case GetType(String)
                        ' Strings longer than 20 get the fixed long mask and MultiLinea True.
                        ' Shorter ones get one "$" per character, so Lun 8 gives "$$$$$$$$".
                        If Fld.Lun > 20 Then
                            GInte.Rows.Add(Fld.Name, "$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$", True, proxNum)
                        Else
                            GInte.Rows.Add(Fld.Name, New String("$", Fld.Lun), False, proxNum)
                        End If
                End Select
            Next
            Rs.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message)
            ' The recordset is disposed only when its Name is non-empty.
            If Rs.Name <> "" Then Rs.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Same as the header button, but the query runs on a separate .accdb file chosen by the user,
    ''' opened with db's MmEng, and the rows go to GRighe.
    ''' </summary>
    Private Sub Bottone2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bottone2.Click
        Dim proxNum% = 0
        Dim Query$ = InputBox("Nome query", "")
        If Query = "" Then Exit Sub
        GRighe.Rows.Clear()
        Dim Rs As New Recordset
        Dim Db1 As New Mdb
        Try
            Dim open As OpenFileDialog
            open = New OpenFileDialog()
            open.Title = "Database archivi"
            open.InitialDirectory = "c:\a33"
            open.Filter = "DB Access (*.accdb)|*.accdb"
            open.FilterIndex = 2
            open.RestoreDirectory = True
            Dim NomeDB As String = ""
            If open.ShowDialog() = DialogResult.OK Then  ' Show the dialog.
                NomeDB += open.FileName
            Else
                ' Cancelling the dialog leaves this method after the detail grid has already been
                ' cleared.
                Exit Sub
            End If
            Db1.Open(db.MmEng, NomeDB, Nothing, Nothing, Nothing, False, False)
            Rs.Open(Db1, Query, False, "", Nothing, False, False, Nothing, 30)
            For Each Fld As Field In Rs.Fields
                proxNum += 10
                Select Case Fld.tipo
                    Case GetType(Decimal)
                        Dim Ls$ = "###.###.##0" & "." & New String("0", Fld.NumDecimali)
                        GRighe.Rows.Add(Fld.Name, Ls, False, proxNum)
                    Case GetType(Int16), GetType(Int64), GetType(Int32)
                        GRighe.Rows.Add(Fld.Name, "#####", False, proxNum)
                    Case GetType(String)
                        If Fld.Lun > 20 Then
                            GRighe.Rows.Add(Fld.Name, "$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$$", True, proxNum)
                        Else
                            GRighe.Rows.Add(Fld.Name, New String("$", Fld.Lun), False, proxNum)
                        End If
                End Select
            Next
            Rs.Dispose()
            Db1.mClose()
        Catch ex As Exception
            MsgBox(ex.Message)
            If Rs.Name <> "" Then Rs.Dispose()
            ' The second database is closed in the Catch only if Aperto reports it open.
            If Db1.Aperto Then Db1.mClose()
        End Try
    End Sub

    ''' <summary>
    ''' Builds one St.StCampo line per row from column 0 (the field name), header rows first and
    ''' then detail rows under separator lines, and puts the text on the clipboard. For the name
    ''' Totale it writes St.StCampo("Totale",Rs("Totale").value).
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim TestoOut$ = vbCrLf & "=============INTESTAZIONE===========================" & vbCrLf
        For Each Riga As DataGridViewRow In GInte.Rows
            If Riga.IsNewRow Then Continue For
            TestoOut = TestoOut + "St.StCampo(""" + Riga.Cells(0).Value + """" + ",Rs(" + """" + Riga.Cells(0).Value + """" + ").value)" + vbCrLf
        Next
        TestoOut += "=============   RIGHE    ===========================" & vbCrLf
        '
        ' RIGHE
        '
        For Each Riga As DataGridViewRow In GRighe.Rows
            If Riga.IsNewRow Then Continue For
            TestoOut = TestoOut + "St.StCampo(""" + Riga.Cells(0).Value + """" + ",Rs(" + """" + Riga.Cells(0).Value + """" + ").value)" + vbCrLf
        Next
        My.Computer.Clipboard.SetText(TestoOut)
        MsgBox("Copiato in clipboard")

    End Sub
End Class
End Namespace
