' A dialog for picking a print model (a Nome within a Tipo) stored in the McrTipi and McrModelli
' tables. It can also start a new model, create a new type, or copy a type or model under a new
' name. The constructor fills the type combo. Choosing a type reloads the model list, and choosing
' a model sets NomeModello. Each button closes the form after setting the public fields
' NuovoModello, NomeModello, Tipo or Annulla, which the caller reads once the form has closed.
' NonSelezionaComboTipi keeps the combo handler from querying while the combo is first being
' filled.
Imports MdbSQL
Imports System.ComponentModel
Namespace Mpu
Public Class DesignerApri
    Public Db As Mdb
    Public Tipo As String
    Public NomeModello As String
    Private Ge As New GeneralCls.GeneralCls
    ''' <summary>
    ''' Starts True so that filling ComboTipi in the constructor does not run the model query before
    ''' Db and Tipo are ready.
    ''' </summary>
    Private NonSelezionaComboTipi As Boolean = True
    Public NuovoModello As Boolean = False
    Public Annulla As Boolean = False

    Public Sub New(ByVal Dbx As Mdb, ByVal Tipox As String, ByVal NomeModellox As String)

        ' La chiamata è richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        Db = Dbx
        Tipo = Tipox
        NomeModello = NomeModellox
        ' The copy-type button is shown only when this stored setting is exactly "SI"; any other
        ' value, or no value, hides it.
        If GetSetting("TalreDor", "DaNoi", "DaNoi", "") = "SI" Then
            Sdoppia.Visible = True
        Else
            Sdoppia.Visible = False
        End If
        Dim Rt As New Recordset
        Rt.Open(Db, "SELECT Tipo FROM McrTipi GROUP BY Tipo")
        ComboTipi.Items.Clear()
        ' Reads rows until NoMatch is set, adding each distinct type once because of the GROUP BY.
        While Not Rt.NoMatch
            ComboTipi.Items.Add(Rt("Tipo").Value)
            Rt.MoveNext()
        End While
        Rt.Dispose()
        ' Cleared only now, so the selection made below fires ComboTipi_SelectedIndexChanged and
        ' loads the models for the starting type.
        NonSelezionaComboTipi = False
        If Tipo <> "" Then
            ComboTipi.SelectedItem = Tipo
        ElseIf ComboTipi.Items.Count > 0 Then
            ComboTipi.SelectedIndex = 0
        End If


    End Sub


    Private Sub ComboTipi_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboTipi.SelectedIndexChanged
        If NonSelezionaComboTipi = True Then
            Exit Sub
        End If
        Dim Rs As New Recordset
        ' Single quotes are doubled so the type name stays inside the SQL literal; for example
        ' O'Neil becomes 'O''Neil'. GROUP BY lists each model name once, even when the model has
        ' several rows.
        Rs.Open(Db, "SELECT McrModelli.Tipo, McrModelli.Nome FROM McrModelli where Tipo='" & Replace(CStr(ComboTipi.SelectedItem), "'", "''") & "' and " & Ge.Cw("riga", 1) & "  GROUP BY McrModelli.Tipo, McrModelli.Nome")
        Tipo = ComboTipi.SelectedItem
        Rs.MoveFirst()
        ListBox1.Items.Clear()
        While Not Rs.NoMatch
            ListBox1.Items.Add(Rs("Nome").Value)
            Rs.MoveNext()
        End While
        Rs.Dispose()


        ' Setting index 0 on an empty list throws, so a type with no models leaves the list empty
        ' with no selection.
        Try
            ListBox1.SelectedIndex = 0
        Catch ex As Exception

        End Try

    End Sub

    Private Sub ListBox1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.DoubleClick
        ' With no selection SelectedItem is Nothing, which VB compares equal to "", so the double
        ' click does nothing.
        If ListBox1.SelectedItem = "" Then
            Exit Sub
        End If
        NuovoModello = False
        NomeModello = ListBox1.SelectedItem
        Me.Close()
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        ' Keeps NomeModello in step with the highlighted entry, so it holds the last selection
        ' however the form is closed.
        NomeModello = sender.selecteditem.ToString
    End Sub

    Private Sub Nuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Nuovo.Click
        ' NomeModello is left as it is; the caller tells a new model apart by NuovoModello being
        ' True.
        NuovoModello = True
        Me.Close()
    End Sub

    Private Sub Apri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Apri.Click
        NuovoModello = False
        NomeModello = ListBox1.SelectedItem
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' InputBox returns "" on Cancel or empty input, so nothing is created and the form stays
        ' open.
        Dim NuovoTipo As String = InputBox("Nome tipo")
        If NuovoTipo <> "" Then
            Tipo = NuovoTipo
            Dim Crt As New CreaNuovoTipoStampa
            Crt.NomeModello = "Default"
            Crt.Tipo = Me.Tipo
            Crt.db = Db
            Crt.ShowDialog()
            ' NomeModello is cleared, and NuovoModello and Annulla are left unchanged, so the
            ' caller sees only the new Tipo.
            NomeModello = ""
            Me.Close()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Annulla = True
        Me.Close()
    End Sub


    Private Sub Sdoppia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Sdoppia.Click
        If ListBox1.SelectedItem = "" Then
            MsgBox("Selezionare un modello")
            Exit Sub
        End If
        Dim NomeSdoppia As String
        NomeSdoppia = InputBox("Nome nuovo Tipo")
        If NomeSdoppia = "" Then
            MsgBox("Inserire il nome del nuovo Tipo")
            Exit Sub
        End If

        ' Refuses a name that is already present in McrTipi, so the copied rows cannot merge with
        ' an existing type.
        If Db.Esiste("McRTipi", "Tipo", NomeSdoppia) Then
            MsgBox("Il Tipo esiste già")
            Exit Sub
        End If


        Me.Cursor = Cursors.WaitCursor

        Dim Rs As New Recordset, Rt As New Recordset
        ' The "1=0" filter opens an empty recordset with the table's columns, used only to append
        ' rows.
        Rs.Open(Db, "SELECT * from McrTipi where 1=0")
        Rt.Open(Db, "SELECT * from McrTipi where Tipo='" & Replace(CStr(ComboTipi.SelectedItem), "'", "''") & "'")
        Rt.MoveFirst()
        ' Copies every McrTipi row of the selected type. Only the selected model's McrModelli rows
        ' are copied below.
        While Not Rt.NoMatch
            Rs.AddNew()

            ' Each column is copied by name, and then Tipo is overwritten with the new name.
            For Each campo As Field In Rt.Fields
                Rs(campo.Name).Value = Rt(campo.Name).Value
            Next
            Rs("Tipo").Value = NomeSdoppia
            Rs.Update()

            Rt.MoveNext()
        End While
        Rs.Dispose()
        Rt.Dispose()

        Rs.Open(Db, "SELECT * from McrModelli where 1=0")
        Rt.Open(Db, "SELECT * from McrModelli where Tipo='" & Replace(CStr(ComboTipi.SelectedItem), "'", "''") & "' AND Nome='" & Replace(CStr(ListBox1.SelectedItem), "'", "''") & "'")
        Rt.MoveFirst()
        While Not Rt.NoMatch
            Rs.AddNew()

            For Each campo As Field In Rt.Fields
                Rs(campo.Name).Value = Rt(campo.Name).Value
            Next
            Rs("Tipo").Value = NomeSdoppia
            Rs.Update()

            Rt.MoveNext()
        End While
        Rs.Dispose()
        Rt.Dispose()

        ' Rebuilds the combo so the new type appears. Selecting index 0 fires the combo handler,
        ' which reloads the model list for the first type.
        Rt.Open(Db, "SELECT Tipo FROM McrTipi GROUP BY Tipo")
        ComboTipi.Items.Clear()
        While Not Rt.NoMatch
            ComboTipi.Items.Add(Rt("Tipo").Value)
            Rt.MoveNext()
        End While
        Rt.Dispose()
        ComboTipi.SelectedIndex = 0

        Me.Cursor = Cursors.Default
        MsgBox("Fine sdoppiamento")
    End Sub

    Private Sub BackgroundWorker5_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)

    End Sub

    Private Sub BackgroundWorker3_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)

    End Sub

    Private Sub SdoppiaModello_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SdoppiaModello.Click
        If ListBox1.SelectedItem = "" Then
            MsgBox("Selezionare un modello")
            Exit Sub
        End If
        ' This local variable hides the NomeModello field, so copying a model does not change what
        ' the dialog returns.
        Dim NomeModello As String
        NomeModello = InputBox("Nuovo nome modello")
        If NomeModello = "" Then
            MsgBox("Inserire il nome del nuovo modello")
            Exit Sub
        End If
        If Db.Esiste("McrModelli", "Tipo", CStr(ComboTipi.SelectedItem), "Nome", NomeModello) Then
            MsgBox("Il modello esiste già")
            Exit Sub
        End If


        Me.Cursor = Cursors.WaitCursor

        Dim Rs As New Recordset, Rt As New Recordset

        Rt.Open(Db, "SELECT * from McrModelli where Tipo='" & Replace(CStr(ComboTipi.SelectedItem), "'", "''") & "' AND Nome='" & Replace(CStr(ListBox1.SelectedItem), "'", "''") & "'")
        Rt.MoveFirst()
        While Not Rt.NoMatch
            ' A fresh empty recordset is opened for each source row and disposed after its Update.
            Rs.Open(Db, "SELECT * from McrModelli where 1=0")
            Rs.AddNew()

            For Each campo As Field In Rt.Fields
                Rs(campo.Name).Value = Rt(campo.Name).Value
            Next
            ' The copy gets ID 0 instead of the source row's ID, and only Nome is renamed; Tipo
            ' stays the same.
            Rs("ID").Value = 0
            Rs("Nome").Value = NomeModello
            Rs.Update()
            Rs.Dispose()
            Rt.MoveNext()
        End While

        Rt.Dispose()

        Me.Cursor = Cursors.Default
        MsgBox("Fine sdoppiamento")
    End Sub


End Class
End Namespace
