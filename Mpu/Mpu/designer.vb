' Hosts a Windows Forms designer for report layouts. A layout is built on a sheet control (Foglio)
' that holds free-positioned fields and an optional rows section (Righe) with its own fields. All
' fields are TranspControl instances created by dragging entries from two field lists, whose
' names, masks and multiline flags come from McrTipi for the current Tipo and are rebuilt by
' RiempieListCampi after each add, delete or load. Editing goes through a PropertyGrid bound to
' each control's RepProperty, while mouse handlers move, snap and resize controls through one
' shared ResizeableControl. Saving reflects the RepProperty of the sheet, the section and each
' field into a DataSet, stored as XML in 4000-character rows of McrModelli; opening reverses this,
' and Salvato drives the save prompts on open and close.
Namespace Mpu
Partial Public Class Designer
    Dim Salvato As Boolean = False 'indica se l'ultimo modello e' salvato
    Dim Ge As New GeneralCls.GeneralCls
    ''' <summary>
    ''' Running counter for the names of fields created in the designer ("Co1", "Co2", ...).
    ''' CaricaTabella names loaded fields on its own and leaves this counter unchanged.
    ''' </summary>
    Dim nContr As Integer
    ''' <summary>
    ''' Control whose resize frame is open; CtlDeseleziona reloads it into the grid before clearing
    ''' it.
    ''' </summary>
    Dim CtlSelezionato As Object
    Dim CtlSelezionatoBackColor As System.Drawing.Color
    ''' <summary>
    ''' Non-client left-button-down message and caption hit-test code. Sending them for a control
    ''' makes Windows run its move loop, so the user drags the control as if it were a window.
    ''' </summary>
    Public Const WM_NCLBUTTONDOWN As Integer = &HA1
    Public Const HTCAPTION As Integer = 2
    Dim Ridimensiona As Boolean = False
    Dim CCtl As TranspControl
    ''' <summary>
    ''' Single resize frame shared by all fields and the rows section. Chiuso False means a control
    ''' is being resized, and the mouse-down handlers close the frame before acting on another
    ''' control.
    ''' </summary>
    Dim rc As New ResizeableControl(Nothing)
    Dim RidimensionaRighe As Boolean = False
    ''' <summary>
    ''' Drop position in the rows section's client coordinates, updated during a drag from
    ''' ListCampiRighe and used by Righe_DragDrop.
    ''' </summary>
    Dim xRighe As Single
    Dim yRighe As Single
    ''' <summary>
    ''' Drop position in sheet coordinates, set by ListCampiInte_GiveFeedback and used by
    ''' Foglio1_DragDrop.
    ''' </summary>
    Dim xFoglio As Single
    Dim yFoglio As Single
    ''' <summary>
    ''' Control whose RepProperty is shown in the PropertyGrid; it is repainted whenever a property
    ''' value changes.
    ''' </summary>
    Dim PropertyControllo As Object
    Dim NuovoModello As Boolean = False
    ''' <summary>
    ''' Tipo and NomeModello together key the rows of McrModelli, and Tipo alone selects the fields
    ''' in McrTipi.
    ''' </summary>
    Dim Tipo As String
    Dim NomeModello As String
    Dim Db As New MdbSQL.Mdb
    Dim En As New MdbSQL.Mengine
    Dim DbDitta As Object
    ''' <summary>
    ''' Masks of header fields keyed by field name, filled by RiempieListCampi and read by
    ''' CreaControllo.
    ''' </summary>
    Dim MaInte As New Collection
    ''' <summary>
    ''' Masks of rows fields keyed by field name.
    ''' </summary>
    Dim MaRighe As New Collection
    ''' <summary>
    ''' Multiline flags for both sections in one collection. Keys are "Inte" or "Righe" plus the
    ''' field name, so a name used in both sections gets two distinct keys.
    ''' </summary>
    Dim MultiL As New Collection


    ''' <summary>
    ''' Asks only when there are unsaved changes. The result of SalvaModello is not checked, so the
    ''' form closes even if the name dialog is cancelled or the save is refused.
    ''' </summary>
    Private Sub Designer_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Salvato = False Then
            If MsgBox("Salvare prima di chiudere", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                SalvaModello(False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the database with the connection string held by DbDitta, shows the form so it sits
    ''' behind the open dialog, then runs the open command.
    ''' </summary>
    Private Sub Designer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label6.Text = ""
        Label4.Text = ""
        ' Init calls AggiornaProperty, which clears Salvato. Salvato is set back to True below, so
        ' MenuApri_Click does not ask to save an empty sheet.
        Init()
        Db.Open(En, DbDitta.MpuStrConn)
        Me.Show()
        Salvato = True
        MenuApri_Click(MenuApri, Nothing)
    End Sub

    ''' <summary>
    ''' Creates a new sheet with a default RepProperty size of 217 by 297, adds it to Panel1 and
    ''' shows its properties in the grid.
    ''' </summary>
    Private Sub Init()
        Foglio1 = New Foglio
        Foglio1.AllowDrop = True
        Foglio1.RepProperty.Width = 217
        Foglio1.RepProperty.Height = 297
        Panel1.Controls.Add(Foglio1)
        AggiornaProperty(Foglio1)
        Foglio1.BringToFront()
        Refresh()
    End Sub

    ''' <summary>
    ''' Adds a rows section only if none exists, since the rest of the code finds it by the name
    ''' "Righe"; a second request is ignored. The new section gets the same handlers as one loaded
    ''' by CaricaTabella.
    ''' </summary>
    Public Function AggiungeControllo(ByVal Tipo As String) As Object
        Select Case Tipo.ToUpper
            Case "CONTROLLO"

                CreaControllo("", PropertyControllo)
            Case "SEZIONE RIGHE"
                If Foglio1.Controls("Righe") Is Nothing Then

                    Dim MyControllo As New Righe
                    MyControllo.Name = "Righe"
                    MyControllo.RepProperty.Width = 400
                    MyControllo.RepProperty.Height = 600
                    MyControllo.RepProperty.MargineSuperiore = 15
                    AddHandler MyControllo.MouseDown, AddressOf Righe_MouseDown
                    AddHandler MyControllo.Ridimensiona, AddressOf Righe_Ridimensiona
                    AddHandler MyControllo.Elimina, AddressOf Righe_Elimina
                    AddHandler MyControllo.DragDrop, AddressOf Righe_DragDrop
                    AddHandler MyControllo.DragEnter, AddressOf Righe_DragEnter
                    Foglio1.Controls.Add(MyControllo)
                    Return MyControllo
                End If

        End Select
    End Function

    ''' <summary>
    ''' Creates a field at (x, y) inside Padre, which is the sheet or the rows section. An empty ID
    ''' gives a free field that shows "Campo Libero" with border 1. Otherwise the mask and multiline
    ''' flag are looked up in the collections filled by RiempieListCampi; the type of Padre decides
    ''' between MaInte and MaRighe and between the "Inte" and "Righe" key prefixes.
    ''' </summary>
    Public Function CreaControllo(ByVal ID As String, ByVal Padre As Object, Optional ByVal x As Single = 0, Optional ByVal y As Single = 0) As TranspControl
        ' The counter is incremented before use, so the first field created is "Co1".
        nContr = nContr + 1
        Dim Ctl As New TranspControl
        Ctl.Name = "Co" & nContr
        Ctl.RepProperty.InDesigner = True
        Ctl.Width = 100
        Ctl.Height = 10
        Ctl.Top = y
        Ctl.Left = x
        ' Fields stay at opacity 0 while idle; Ctl_MouseDown raises it to 100 only for the
        ' duration of a drag.
        Ctl.Opacity = 0

        Ctl.RepProperty.ID = ID
        If ID = "" Then Ctl.RepProperty.Valore = "Campo Libero"
        AddHandler Ctl.MouseClick, AddressOf Ctl_MouseClick
        AddHandler Ctl.MouseDoubleClick, AddressOf Ctl_MouseDoubleClick
        AddHandler Ctl.MouseDown, AddressOf Ctl_MouseDown
        AddHandler Ctl.Elimina, AddressOf Ctl_Elimina
        AddHandler Ctl.Ridimensiona, AddressOf Ctl_Ridimensiona
        Ctl.RepProperty.Maschera = ""
        Ctl.RepProperty.DbDitta = DbDitta
        Padre.Controls.Add(Ctl)
        If ID = "" Then Ctl.RepProperty.Bordo = 1
        ' The runtime type name is compared because Padre is late bound.
        If Padre.GetType.Name = "Righe" Then
            Padre.refresh()
            If ID <> "" Then
                ' Key example: ID "Qta" in the rows section looks up "RigheQta", while the same
                ' name on the sheet looks up "InteQta".
                If MultiL("Righe" & ID) = True Then Ctl.RepProperty.Tipo = RepProp.Tipi.Multilinea
                Ctl.RepProperty.Maschera = MaRighe.Item(ID)
                Padre.refresh()
            End If
        Else
            If ID <> "" Then
                If MultiL("Inte" & ID) = True Then Ctl.RepProperty.Tipo = RepProp.Tipi.Multilinea
                Ctl.RepProperty.Maschera = MaInte.Item(ID)
            End If
        End If
        Ctl.BringToFront()
        Ctl.Refresh()
        AggiornaProperty(Ctl)
        ' Multiline fields lose automatic sizing and get three times the 10-pixel default height,
        ' which is 30.
        If Ctl.RepProperty.Tipo = RepProp.Tipi.Multilinea Then
            Ctl.RepProperty.DimensioneAutomatica = False
            Ctl.Height = Ctl.Height * 3
        End If
        Ctl.Refresh()
        Foglio1.Refresh()
    End Function


    Private Sub Ctl_MouseClick(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub
    ''' <summary>
    ''' Handles selection, dragging with snap to grid, and clamping for a field. Clicking the field
    ''' that already has the resize frame does nothing, and clicking another field closes the frame
    ''' first.
    ''' </summary>
    Private Sub Ctl_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        ' Saved so the vertical scroll of Panel1 can be restored at the end. AutoScrollPosition
        ' reads back negative offsets, hence the sign change when it is set again.
        Dim ScrollPosition As Point = New Point(Panel1.AutoScrollPosition)

        If rc.Chiuso = False Then
            If rc.Controllo Is sender Then
                Exit Sub
            Else
                CtlDeseleziona()
            End If
        End If
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Try
                ' The grid still holds the previously selected object here, because
                ' AggiornaProperty switches it to sender only at the end. The copy buttons
                ' therefore capture the old object's geometry, which the BtnCopia handlers then
                ' apply to the new one. If the old object lacks any of these members, the access
                ' throws and the error is ignored.
                If PropertyGrid1.SelectedObject IsNot Nothing Then
                    BtnCopiaWidth.Tag = PropertyGrid1.SelectedObject.width
                    BtnCopiaWidth.Text = "Width: " & BtnCopiaWidth.Tag.ToString
                    BtnCopiaHeight.Tag = PropertyGrid1.SelectedObject.height
                    BtnCopiaHeight.Text = "Height: " & BtnCopiaHeight.Tag.ToString
                    BtnCopiaTop.Tag = PropertyGrid1.SelectedObject.top
                    BtnCopiaTop.Text = "Top: " & BtnCopiaTop.Tag.ToString
                    BtnCopiaLeft.Tag = PropertyGrid1.SelectedObject.left
                    BtnCopiaLeft.Text = "Left: " & BtnCopiaLeft.Tag.ToString
                    ' Right edge of the old object: left 20 and width 100 give 120, and
                    ' BtnCopiaAllineaDX then puts the new field's left edge at that value.
                    BtnCopiaAllineaDX.Tag = PropertyGrid1.SelectedObject.left + PropertyGrid1.SelectedObject.width
                    BtnCopiaAllineaDX.Text = "AllineaDX: " & BtnCopiaAllineaDX.Tag.ToString
                End If
            Catch ex As Exception

            End Try

            Dim i As Integer

            ' Clears the selection flag on every child of the sheet (the rows section included)
            ' and on every child of the rows section, then marks only sender.
            For i = 0 To Foglio1.Controls.Count - 1
                CObj(Foglio1.Controls(i)).selezionato = False
            Next
            If Foglio1.Controls("Righe") IsNot Nothing Then
                For i = 0 To Foglio1.Controls("Righe").Controls.Count - 1
                    CObj(Foglio1.Controls("Righe").Controls(i)).selezionato = False
                Next
            End If
            sender.selezionato = True
            Foglio1.Refresh()
        End If
        ' A drag starts only when no resize frame is open and the field is not locked through
        ' bloccato; CorniciSecondoPiano and Button6 set that flag.
        If e.Button = Windows.Forms.MouseButtons.Left And rc.Chiuso = True And sender.repproperty.bloccato = False Then


            ' Mouse capture is released so the window manager can take the mouse for its move
            ' loop.
            sender.capture = False
            sender.parent.refresh()
            sender.opacity = 100
            Dim Msg As Message = Message.Create(sender.Handle, WM_NCLBUTTONDOWN, New IntPtr(HTCAPTION), IntPtr.Zero)
            ' DefWndProc returns once the button is released, so the snapping below works on the
            ' final dropped position.
            DefWndProc(Msg)

            'aggancia alla griglia
            Dim finito As Boolean = False
            ' Snaps top to the grid step. The first pass moves up by half a step, then top climbs
            ' one pixel at a time to the next multiple. With Griglia 4, top 23 becomes 21, then
            ' 22, 23 and 24; top 21 becomes 19, then 20. The result is the nearest multiple.
            Do While sender.top / Foglio1.RepProperty.Griglia <> Int(sender.top / Foglio1.RepProperty.Griglia)
                If finito = False Then
                    sender.top = sender.top - (Foglio1.RepProperty.Griglia / 2)

                    finito = True
                End If
                sender.top = sender.top + 1
            Loop
            finito = False
            ' Same snapping, applied to left.
            Do While sender.left / Foglio1.RepProperty.Griglia <> Int(sender.left / Foglio1.RepProperty.Griglia)
                If finito = False Then
                    sender.left = sender.left - (Foglio1.RepProperty.Griglia / 2)
                    finito = True
                End If
                sender.left = sender.left + 1
            Loop
            'non deve uscire dal foglio
            If sender.left < 0 Then sender.left = 0
            If sender.top < 0 Then sender.top = 0
            If sender.parent.GetType.Name.ToUpper = "RIGHE" Then
                If sender.left > Foglio1.Controls("Righe").Width - sender.width Then sender.left = Foglio1.Controls("Righe").Width - sender.width
                If sender.top > Foglio1.Controls("Righe").Height - sender.height Then sender.top = Foglio1.Controls("Righe").Height - sender.height
            Else
                If sender.left > Foglio1.Width - sender.width Then sender.left = Foglio1.Width - sender.width
                If sender.top > Foglio1.Height - sender.height Then sender.top = Foglio1.Height - sender.height
            End If


            Ridimensiona = False
            sender.opacity = 0 : Foglio1.Refresh()
        End If
        AggiornaProperty(sender)
        ' Restores only the vertical scroll; the horizontal position is reset to 0.
        Panel1.AutoScrollPosition = New Point(0, ScrollPosition.Y * -1)
    End Sub
    Private Sub Ctl_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
    End Sub
    ''' <summary>
    ''' Opens the resize frame on the field. Automatic sizing is turned off so a height the user
    ''' sets for a multiline field is kept.
    ''' </summary>
    Private Sub Ctl_Ridimensiona(ByVal sender As Object)
        rc.Apri(sender, Panel1)
        CtlSelezionato = sender
        sender.RepProperty.DimensioneAutomatica = False 'per i controlli multilinea
    End Sub

    ''' <summary>
    ''' Disposing removes the field from its container. RiempieListCampi then rebuilds the lists so
    ''' the removed field can be dropped again, and the sheet goes back into the grid.
    ''' </summary>
    Private Sub Ctl_Elimina(ByVal sender As Object)
        If MsgBox("Elimino il controlo: " + sender.repproperty.id, MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            sender.dispose()
            RiempieListCampi()
            AggiornaProperty(Foglio1)
        End If
    End Sub

    ''' <summary>
    ''' Acts only while the resize frame is open. Reloading the grid with the resized control picks
    ''' up the size set through the frame.
    ''' </summary>
    Private Sub CtlDeseleziona()
        If rc.Chiuso = False Then
            AggiornaProperty(CtlSelezionato)
            CtlSelezionato = Nothing
            rc.Close()
            Foglio1.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Same selection and move logic as Ctl_MouseDown, applied to the rows section but without grid
    ''' snapping, clamping or the lock check.
    ''' </summary>
    Private Sub Righe_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If rc.Chiuso = False Then
            If rc.Controllo Is sender Then
                Exit Sub
            Else
                CtlDeseleziona()
            End If
        End If
        If e.Button = Windows.Forms.MouseButtons.Left And rc.Chiuso = True Then
            sender.capture = False
            sender.parent.refresh()
            Dim Msg As Message = Message.Create(sender.Handle, WM_NCLBUTTONDOWN, New IntPtr(HTCAPTION), IntPtr.Zero)
            DefWndProc(Msg)
            Ridimensiona = False
            Foglio1.Refresh()
        End If
        AggiornaProperty(sender)
    End Sub

    Private Sub Righe_Ridimensiona(ByVal sender As Object)
        rc.Apri(sender, Panel1)
        CtlSelezionato = sender
    End Sub
    ''' <summary>
    ''' Asks twice, and the second question defaults to No. Each Dispose removes the first child
    ''' from the collection, so disposing Controls(0) Count times empties it. The bound is read
    ''' once: 3 children give three passes on index 0.
    ''' </summary>
    Private Sub Righe_Elimina(ByVal sender As Object)
        If MsgBox("Elimino la sezione righe", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            If MsgBox("Eliminando la sezione righe si eliminano anche tutti i controlli contenuti" & vbCrLf & "CONTINUO?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) <> MsgBoxResult.No Then
                For i As Integer = 0 To sender.controls.count - 1
                    sender.controls(0).dispose()
                Next
                sender.dispose()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Accepts only rows fields or the free field; a header item ("I_" prefix) is refused. Mid from
    ''' position 3 strips the prefix set in the MouseDown handlers, and "Campo libero" becomes an
    ''' empty ID, meaning a free field. The position comes from xRighe and yRighe, set during the
    ''' drag.
    ''' </summary>
    Private Sub Righe_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs)
        Dim x As String = e.Data.GetData(DataFormats.Text)
        If Mid(x, 1, 2) = "I_" Then MsgBox("non si puo inserire un campo INTESTAZIONE fuori dalla sua sezione") : Exit Sub
        Dim y As String = Mid(x, 3, 999)
        If InStr(y, "Campo libero") <> 0 Then y = ""
        CreaControllo(y, Foglio1.Controls("Righe"), xRighe, yRighe)

        RiempieListCampi()
    End Sub

    Private Sub Righe_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs)
        If e.Data.GetDataPresent(DataFormats.Text) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' Sheet counterpart of Righe_DragDrop: it refuses "R_" items and places the new field at
    ''' xFoglio, yFoglio.
    ''' </summary>
    Private Sub Foglio1_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Foglio1.DragDrop
        Dim x As String = e.Data.GetData(DataFormats.Text)
        If Mid(x, 1, 2) = "R_" Then MsgBox("non si puo inserire un campo RIGHE fuori dalla sua sezione") : Exit Sub

        Dim y As String = Mid(x, 3, 999)
        If InStr(y, "Campo libero") <> 0 Then y = ""
        CreaControllo(y, Foglio1, xFoglio, yFoglio)

        RiempieListCampi()

    End Sub

    Private Sub Foglio1_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Foglio1.DragEnter
        If e.Data.GetDataPresent(DataFormats.Text) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub ListCampiInte_GiveFeedback(ByVal sender As System.Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs) Handles ListCampiInte.GiveFeedback
        ' Converts the screen mouse position into sheet coordinates. GiveFeedback fires repeatedly
        ' during a drag, so the value computed just before the drop is the one used.
        xFoglio = System.Windows.Forms.Control.MousePosition.X - Foglio1.Left - Me.Left - 136
        yFoglio = System.Windows.Forms.Control.MousePosition.Y - Foglio1.Top - ToolStrip1.Height - Me.Top - 30

    End Sub

    Private Sub ListCampiRighe_GiveFeedback(ByVal sender As System.Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs) Handles ListCampiRighe.GiveFeedback
        Try
            ' Also subtracts the rows section's position. Without a section the lookup gives
            ' Nothing, the member access throws, and the message box is shown instead.
            xRighe = System.Windows.Forms.Control.MousePosition.X - Foglio1.Left - Foglio1.Controls("Righe").Left - Me.Left - 136
            yRighe = System.Windows.Forms.Control.MousePosition.Y - Foglio1.Top - Foglio1.Controls("Righe").Top - ToolStrip1.Height - Me.Top - 30


        Catch ex As Exception
            MsgBox("Probabilmente manca la sezione RIGHE")
        End Try


    End Sub

    ''' <summary>
    ''' A click on the empty sheet closes any resize frame and shows the sheet's properties.
    ''' </summary>
    Private Sub Foglio1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Foglio1.MouseClick
        CtlDeseleziona()
        If sender.gettype.name = "Foglio" Then AggiornaProperty(sender)
    End Sub


    ''' <summary>
    ''' Shows the selected object's name in Label6 and binds its RepProperty to the grid. Any
    ''' selection, not only an edit, marks the model as unsaved.
    ''' </summary>
    Private Sub AggiornaProperty(ByVal Ctl As Object)

        Select Case Ctl.GetType.Name
            Case "Foglio"
                Label6.Text = "Foglio"
            Case "Righe"
                Label6.Text = "Righe"
            Case "TranspControl"
                ' Fields with an ID show that ID; free fields show their Valore text.
                If Ctl.repproperty.id <> "" Then
                    Label6.Text = Ctl.repproperty.id
                Else
                    Label6.Text = Ctl.repproperty.valore
                End If
        End Select
        PropertyControllo = Ctl
        PropertyGrid1.SelectedObject = Ctl.repproperty

        Salvato = False
    End Sub

    ''' <summary>
    ''' Repaints after any edit. A non-empty new ID is refused and the old value restored. Clearing
    ''' the ID is accepted and turns the field into a free one. The lists are rebuilt in both cases.
    ''' </summary>
    Private Sub PropertyGrid1_PropertyValueChanged(ByVal s As Object, ByVal e As System.Windows.Forms.PropertyValueChangedEventArgs) Handles PropertyGrid1.PropertyValueChanged
        PropertyControllo.Refresh()
        Panel1.Refresh()
        If e.ChangedItem.PropertyDescriptor.Name = "ID" Then
            If e.ChangedItem.Value <> "" Then
                MsgBox("Non e' possibile modificare l'ID")
                s.selectedobject.id = e.OldValue
            End If
            RiempieListCampi()
        End If
        Salvato = False
    End Sub

    ''' <summary>
    ''' Cancelling every move keeps the splitter fixed.
    ''' </summary>
    Private Sub SplitContainer1_SplitterMoving(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterCancelEventArgs) Handles SplitContainer1.SplitterMoving
        e.Cancel = True
    End Sub


    ''' <summary>
    ''' Returns True only when the model is written. SaveAs, an empty name or "Nuovo Modello" open
    ''' DesignerSalva to choose a name. A model flagged Fisso can be overwritten only when the value
    ''' read by GetSetting equals "SI". Saving deletes and rewrites all rows for Tipo and Nome
    ''' inside one transaction.
    ''' </summary>
    Private Function SalvaModello(ByVal SaveAs As Boolean) As Boolean

        Dim Fs As New DesignerSalva(Db, Tipo, NomeModello)

        Dim D As New MdbSQL.Recordset

        If Tipo = "" Then MsgBox("Manca TIPO") : Return False
        If NomeModello = "Nuovo Modello" Or NomeModello = "" Then SaveAs = True
        If SaveAs = True Then
            Fs.ShowDialog()
            ' Cancelling empties the name, so the check below returns False. NomeModello then
            ' stays empty, which forces the name dialog on the next save.
            If Fs.Annullax = True Then Fs.TextBox1.Text = ""
            NomeModello = Fs.TextBox1.Text
        End If

        If NomeModello = "" Then
            Return False
        End If

        ' Single quotes in Tipo and the name are doubled so the SQL string literals stay intact.
        D.Open(Db, "Select * from McrModelli where Tipo='" & Replace(Tipo, "'", "''") & "' AND Nome='" & Replace(NomeModello, "'", "''") & "'")
        D.MoveFirst()
        ' NoMatch after MoveFirst means no model with this key has been saved yet.
        If Not D.NoMatch AndAlso (D.field("Fisso").value = True And GetSetting("TalreDor", "DaNoi", "DaNoi") <> "SI") Then
            MsgBox("non e' possibile modificare un modello standard, salvarlo con un altro nome")
            D.Dispose()
            Return False
        End If
        ' Only a Save As over an existing model asks for confirmation; a plain save overwrites it
        ' without asking.
        If Not D.NoMatch And SaveAs = True Then
            If MsgBox("Sovrascrivere il modello " & NomeModello, MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then D.Dispose() : Return False
        End If
        If Not D.NoMatch And D.field("fisso").value = True And GetSetting("TalreDor", "DaNoi", "DaNoi") <> "SI" Then
            MsgBox("Non si puo' sovrascrivere un modello standard" & NomeModello)
            D.Dispose()
            Return False
        End If
        D.Dispose()
        D = Nothing
        ' All checks run before the transaction begins, so a refusal leaves nothing to roll back.
        Db.TransactionBegin()

        D = New MdbSQL.Recordset
        ' Opened before the delete and used only to append the new rows.
        D.Open(Db, "Select * from McrModelli where Tipo='" & Replace(Tipo, "'", "''") & "' AND Nome='" & Replace(NomeModello, "'", "''") & "'")
        D.MoveFirst()
        Db.Delete("McrModelli", "Tipo", Tipo, "Nome", NomeModello)
        Dim MyDs As New DataSet("Report")

        ' Tables are built from fresh Righe and TranspControl instances, so the columns exist even
        ' with no rows section or no fields. ApriModello relies on the Righe table always being
        ' present.
        CreaTabella(MyDs, "Foglio", Foglio1)
        CreaTabella(MyDs, "Controlli", New TranspControl)
        CreaTabella(MyDs, "Righe", New Righe)

        RiempieTabella(MyDs, "Foglio", Foglio1)

        Dim i As Integer
        ' Sheet fields are written first, then the section row and its fields. Each row's
        ' Contenitore column records the parent type, so CaricaTabella can put the field back into
        ' the right container.
        For i = 0 To Foglio1.Controls.Count - 1
            'se e' un controllo libero
            If Foglio1.Controls(i).GetType.Name = "TranspControl" Then RiempieTabella(MyDs, "Controlli", Foglio1.Controls(i))
        Next

        If Foglio1.Controls("Righe") IsNot Nothing Then
            RiempieTabella(MyDs, "Righe", Foglio1.Controls("Righe"))
            For i = 0 To Foglio1.Controls("Righe").Controls.Count - 1
                If Foglio1.Controls("Righe").Controls(i).GetType.Name = "TranspControl" Then RiempieTabella(MyDs, "Controlli", Foglio1.Controls("Righe").Controls(i))
            Next
        End If

        Dim sw As New System.IO.StringWriter


        ' The schema is written with the data so ReadXml restores the column types.
        MyDs.WriteXml(sw, XmlWriteMode.WriteSchema)

        Dim x As Integer
        ' Splits the XML into 4000-character rows numbered from 1 in Riga. For 9500 characters
        ' this gives rows 1 (1–4000), 2 (4001–8000) and 3 (8001–9500); on the fourth pass Mid
        ' returns an empty string and the loop ends.
        Do
            x = x + 1
            Dim st As String = Mid(sw.ToString, 4000 * (x - 1) + 1, 4000)
            If st = "" Then Exit Do
            D.AddNew()
            D.field("Tipo").value = Tipo
            D.field("Nome").value = NomeModello
            D.field("Fisso").value = False
            D.field("Riga").value = x
            D.field("Modello1").Value = st
            D.Update()
        Loop
        Db.TransactionCommit()
        D.Dispose()
        Salvato = True
        Return True
    End Function
    ''' <summary>
    ''' Builds a table with a Contenitore column plus one column per RepProperty property. Font
    ''' becomes a string, the enums Tipi, Bordi and StampaX become Integer, and Color becomes Long,
    ''' matching how RiempieTabella writes them and SettaProperty reads them back.
    ''' </summary>
    Public Sub CreaTabella(ByVal Ds As DataSet, ByVal NomeTabe As String, ByVal Oggetto As Object)
        Dim MyTable As New DataTable(NomeTabe)
        MyTable.Columns.Add("Contenitore", "".GetType)
        For Each propertyi As Reflection.PropertyInfo In Oggetto.RepProperty.GetType.GetProperties
            Select Case propertyi.PropertyType.Name
                Case "Font"
                    MyTable.Columns.Add(propertyi.Name, "".GetType)
                Case "Tipi", "Bordi", "StampaX"
                    MyTable.Columns.Add(propertyi.Name, ((1).GetType))
                Case "Color"
                    MyTable.Columns.Add(propertyi.Name, GetType(Long))
                Case Else
                    MyTable.Columns.Add(propertyi.Name, propertyi.PropertyType)
            End Select
        Next
        Ds.Tables.Add(MyTable)

    End Sub
    ''' <summary>
    ''' Writes one row from the object's RepProperty, using the same type mapping as CreaTabella.
    ''' </summary>
    Public Sub RiempieTabella(ByVal Ds As DataSet, ByVal NomeTabe As String, ByVal Oggetto As Object)

        Dim MyTable As DataTable = Ds.Tables(NomeTabe)

        Dim MyRow As DataRow = MyTable.NewRow

        MyRow("Contenitore") = Oggetto.Parent.GetType.Name
        For Each propertyi As Reflection.PropertyInfo In Oggetto.RepProperty.GetType.GetProperties
            Select Case propertyi.PropertyType.Name
                Case "Font"
                    Dim fo As Font = propertyi.GetValue(Oggetto.RepProperty, Nothing)
                    ' Stored as "name/size/bold/italic/underline". CInt of a Boolean gives -1 or
                    ' 0, and the size is rounded to a whole number, so Arial 10 bold becomes
                    ' "Arial/10/-1/0/0".
                    MyRow(propertyi.Name) = fo.Name & "/" & CInt(fo.Size) & "/" & CInt(fo.Bold) & "/" & CInt(fo.Italic) & "/" & CInt(fo.Underline)
                Case "Tipi", "Bordi", "StampaX"
                    MyRow(propertyi.Name) = CInt(propertyi.GetValue(Oggetto.RepProperty, Nothing))
                Case "Color"
                    ' Saved as the 32-bit ARGB value, which SettaProperty turns back into a Color
                    ' with FromArgb.
                    MyRow(propertyi.Name) = propertyi.GetValue(Oggetto.RepProperty, Nothing).ToArgb
                Case Else

                    MyRow(propertyi.Name) = propertyi.GetValue(Oggetto.RepProperty, Nothing)
            End Select
        Next
        MyTable.Rows.Add(MyRow)

    End Sub
    ''' <summary>
    ''' Joins the Modello1 chunks in Riga order to rebuild the XML written by SalvaModello, then
    ''' loads the sheet, the section and the fields. If no rows match, the sheet is left as it is
    ''' and only the lists are rebuilt.
    ''' </summary>
    Public Sub ApriModello()
        Dim Rs As New MdbSQL.Recordset
        Rs.Open(Db, "Select * from McrModelli where Tipo='" & Replace(Tipo, "'", "''") & "' and Nome='" & Replace(NomeModello, "'", "''") & "' order by riga")
        Rs.MoveFirst()
        If Rs.NoMatch = False Then
            Dim ModelloXml As String = ""
            Do While Rs.NoMatch = False
                ModelloXml = ModelloXml + Rs.Field("Modello1").value
                Rs.MoveNext()
            Loop
            Rs.Dispose()

            Dim MyDs As New DataSet
            Dim sr As New System.IO.StringReader(ModelloXml)
            MyDs.ReadXml(sr, XmlReadMode.ReadSchema)

            sr.Close()

            ' Order matters: fields whose Contenitore is "Righe" are added to the section found by
            ' name, so the section must exist before the Controlli table is loaded.
            CaricaTabella(MyDs, "Foglio")
            If MyDs.Tables("Righe").Rows.Count > 0 Then CaricaTabella(MyDs, "Righe")
            CaricaTabella(MyDs, "Controlli")
            Foglio1.Refresh()

        Else
            Rs.Dispose()
        End If
        RiempieListCampi()

    End Sub

    ''' <summary>
    ''' Recreates objects from one table. The sheet's properties are set on Foglio1 in place, while
    ''' the section and each field are new controls wired to the same handlers as those created in
    ''' the designer.
    ''' </summary>
    Public Sub CaricaTabella(ByVal Ds As DataSet, ByVal NomeTabe As String)
        Dim MyTable As DataTable = Ds.Tables(NomeTabe)
        Dim obj As New Object
        Select Case NomeTabe
            Case "Foglio"
                SettaProperty(Foglio1, MyTable(0))
            Case "Righe"
                Dim MyControllo As New Righe
                MyControllo.Name = "Righe"
                MyControllo.RepProperty.Width = 400
                MyControllo.RepProperty.Height = 600
                MyControllo.RepProperty.MargineSuperiore = 15
                AddHandler MyControllo.MouseDown, AddressOf Righe_MouseDown
                AddHandler MyControllo.Ridimensiona, AddressOf Righe_Ridimensiona
                AddHandler MyControllo.Elimina, AddressOf Righe_Elimina
                AddHandler MyControllo.DragDrop, AddressOf Righe_DragDrop
                AddHandler MyControllo.DragEnter, AddressOf Righe_DragEnter
                SettaProperty(MyControllo, MyTable(0))
                ' Top and Left are read from the row after SettaProperty, so the control is placed
                ' at its saved position.
                MyControllo.Top = MyTable(0)("Top")
                MyControllo.Left = MyTable(0)("Left")
                Foglio1.Controls.Add(MyControllo)
            Case "Controlli"
                Dim i As Integer
                For i = 0 To MyTable.Rows.Count - 1
                    Dim MyControllo As New TranspControl
                    ' Names restart at "Co0" on each load and do not use nContr.
                    MyControllo.Name = "Co" & i
                    MyControllo.RepProperty.InDesigner = True
                    MyControllo.RepProperty.DbDitta = DbDitta
                    MyControllo.Width = 100
                    MyControllo.Height = 100
                    AddHandler MyControllo.MouseClick, AddressOf Ctl_MouseClick
                    AddHandler MyControllo.MouseDoubleClick, AddressOf Ctl_MouseDoubleClick
                    AddHandler MyControllo.MouseDown, AddressOf Ctl_MouseDown
                    AddHandler MyControllo.Elimina, AddressOf Ctl_Elimina
                    AddHandler MyControllo.Ridimensiona, AddressOf Ctl_Ridimensiona
                    MyControllo.FillColor = Color.LightPink
                    MyControllo.Opacity = 0
                    SettaProperty(MyControllo, MyTable(i))
                    MyControllo.Top = MyTable(i)("Top")
                    MyControllo.Left = MyTable(i)("Left")
                    ' Width and Height from the row replace the 100 by 100 placeholder size.
                    MyControllo.Width = MyTable(i)("Width")
                    MyControllo.Height = MyTable(i)("Height")

                    If MyTable.Rows(i).Item("Contenitore") = "Righe" Then
                        Foglio1.Controls("Righe").Controls.Add(MyControllo)
                    Else
                        Foglio1.Controls.Add(MyControllo)
                    End If
                Next
        End Select
    End Sub
    ''' <summary>
    ''' Sets each RepProperty property from the column with the same name. A failure on one property
    ''' is caught and the loop continues with the next. The Static flag lasts for this form instance
    ''' and lets the user silence further error boxes by answering Yes.
    ''' </summary>
    Public Sub SettaProperty(ByVal Co As Object, ByVal R As DataRow)
        Static Messaggio As Boolean = False
        For Each propertyi As Reflection.PropertyInfo In Co.RepProperty.GetType.GetProperties
            Try


                Select Case propertyi.PropertyType.Name
                    Case "Font"
                        ' Parses the "name/size/bold/italic/underline" string. "-1" converts to
                        ' True and "0" to False, and each style is added on top of the previous
                        ' ones.
                        Dim fon() As String = R(propertyi.Name).ToString.Split("/")
                        Dim Font1 As New System.Drawing.Font(fon(0), CType(fon(1), Single))
                        If CType(fon(2), Boolean) = True Then Font1 = New Font(Font1, FontStyle.Bold)
                        If CType(fon(3), Boolean) = True Then Font1 = New Font(Font1, Font1.Style Or FontStyle.Italic)
                        If CType(fon(4), Boolean) = True Then Font1 = New Font(Font1, Font1.Style Or FontStyle.Underline)

                        ' The parsed font is assigned to fontx, whatever the Font-typed property
                        ' is named.
                        Co.repproperty.fontx = Font1
                    Case "Tipi", "Bordi", "StampaX"
                        propertyi.SetValue(Co.RepProperty, R(propertyi.Name), Nothing)
                    Case "Color"
                        ' The stored Long is narrowed to Integer before FromArgb, which takes the
                        ' 32-bit ARGB value.
                        propertyi.SetValue(Co.RepProperty, System.Drawing.Color.FromArgb(CType(R(propertyi.Name), Integer)), Nothing)
                    Case Else
                        propertyi.SetValue(Co.RepProperty, R(propertyi.Name), Nothing)
                End Select
            Catch ex As Exception
                If Messaggio = False Then
                    If MsgBox("SettaProperty" & vbCrLf & ex.Message & vbCrLf & vbCrLf & "Non segnalo altri errori simili", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        Messaggio = True
                    End If
                End If

            End Try
        Next
        Co.refresh()
    End Sub
    ''' <summary>
    ''' Only stores the type, the model name and the company database object; the model itself is
    ''' loaded later through the open dialog that Designer_Load shows.
    ''' </summary>
    Public Sub New(ByVal DbDittax As Object, ByVal Tipox As String, ByVal Nomex As String)

        ' La chiamata è richiesta dalla finestra di progettazione.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        Tipo = Tipox
        NomeModello = Nomex
        DbDitta = DbDittax
        Salvato = True
    End Sub

    Private Sub MenuSalvaConNome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSalvaConNome.Click
        SalvaModello(True)
    End Sub

    Private Sub MenuSalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSalva.Click
        SalvaModello(False)
    End Sub

    ''' <summary>
    ''' Shows DesignerApri. On confirm it offers to save pending changes and disposes every control
    ''' of the old sheet. It then either starts a new model named "Nuovo Modello", which forces Save
    ''' As on the first save, or loads the chosen model.
    ''' </summary>
    Private Sub MenuApri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuApri.Click
        Dim FormApri As New DesignerApri(Db, Tipo, NomeModello)


        FormApri.ShowDialog()
        If FormApri.Annulla = False Then
            If Salvato = False Then
                If MsgBox("Salvare", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then SalvaModello(False)
            End If
            ' Controls are copied out first because Clear and Dispose change the collection that
            ' would otherwise be walked.
            Dim Vecchi(Foglio1.Controls.Count - 1) As System.Windows.Forms.Control
            Foglio1.Controls.CopyTo(Vecchi, 0)
            Foglio1.Controls.Clear()
            For Each Vecchio As System.Windows.Forms.Control In Vecchi
                Vecchio.Dispose()
            Next
            If FormApri.NuovoModello = True Then
                NuovoModello = True
                Tipo = FormApri.Tipo
                NomeModello = "Nuovo Modello"
            Else
                Tipo = FormApri.Tipo
                NomeModello = FormApri.NomeModello
                ApriModello()
            End If
            RiempieListCampi()
            Label4.Text = "Tipo:" & Tipo & "  Modello:" & NomeModello

            Dim i As Integer
            Dim MyControllo As Object
            ' Removes header fields already placed on the sheet from ListCampiInte, as
            ' RiempieListCampi also does.
            For i = 0 To Foglio1.Controls.Count - 1
                If Foglio1.Controls(i).GetType.Name = "TranspControl" Then
                    MyControllo = Foglio1.Controls(i)
                    If ListCampiInte.Items.Contains(MyControllo.RepProperty.ID) And MyControllo.RepProperty.ID <> "Campo libero" Then
                        ListCampiInte.Items.Remove(MyControllo.RepProperty.ID)
                    End If
                End If
            Next
            If Foglio1.Controls("Righe") IsNot Nothing Then
                For i = 0 To Foglio1.Controls("Righe").Controls.Count - 1
                    If Foglio1.Controls("Righe").Controls(i).GetType.Name = "TranspControl" Then
                        MyControllo = Foglio1.Controls("Righe").Controls(i)
                        Dim NomeCampo As String = Db.RicTabN("McrTipi", "Nome", "Tipo", Tipo, "Nome", MyControllo.RepProperty.ID)
                    End If
                Next
            End If
            ' After loading, sends free fields behind the other controls and locks them.
            CorniciSecondoPiano_Click(Nothing, Nothing)
        End If


    End Sub

    ''' <summary>
    ''' Only the sheet accepts the drop of a header field, and the "I_" prefix tells the drop
    ''' handlers which section the field belongs to.
    ''' </summary>
    Private Sub ListCampiInte_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListCampiInte.MouseDown
        If ListCampiInte.SelectedItem IsNot Nothing Then
            Foglio1.AllowDrop = True
            If Foglio1.Controls("Righe") IsNot Nothing Then Foglio1.Controls("Righe").AllowDrop = False
            ListCampiInte.DoDragDrop("I_" & ListCampiInte.SelectedItem.ToString, DragDropEffects.Move)
        End If


    End Sub

    ''' <summary>
    ''' Mirror of the header case: only the rows section accepts a rows field, marked "R_".
    ''' </summary>
    Private Sub ListCampiRighe_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListCampiRighe.MouseDown
        If ListCampiRighe.SelectedItem IsNot Nothing Then
            Foglio1.AllowDrop = False
            If Foglio1.Controls("Righe") IsNot Nothing Then Foglio1.Controls("Righe").AllowDrop = True
            ListCampiRighe.DoDragDrop("R_" & ListCampiRighe.SelectedItem.ToString, DragDropEffects.Move)
        End If


    End Sub
    ''' <summary>
    ''' Reloads both field lists from McrTipi for Tipo in num order, with "Campo libero" first, and
    ''' refills the mask and multiline collections used by CreaControllo. It then removes from each
    ''' list the fields already placed in that section. Each named field can therefore be placed
    ''' once, while "Campo libero" stays available.
    ''' </summary>
    Private Sub RiempieListCampi()
        ListCampiInte.Items.Clear()
        ListCampiRighe.Items.Clear()

        MaInte.Clear()
        MaRighe.Clear()
        MultiL.Clear()

        Dim D As New MdbSQL.Recordset
        ' The two queries differ only in the Boolean passed to Ge.Cw.
        D.Open(Db, "Select * from McrTipi where Tipo='" & Replace(Tipo, "'", "''") & "' and " & Ge.Cw("righe", False) & " order by num")
        ListCampiInte.Items.Add("Campo libero")
        D.MoveFirst()
        Do While D.NoMatch = False
            ListCampiInte.Items.Add(D.field("Nome").value)

            ' Collection.Add throws on a duplicate key, so each Nome must appear only once per
            ' section for a given Tipo.
            MaInte.Add(D.field("Maschera").value, D.field("Nome").value)
            MultiL.Add(D.Field("MultiLinea").value, "Inte" + D.Field("Nome").value)

            D.MoveNext()
        Loop
        D.Dispose()
        D = New MdbSQL.Recordset
        D.Open(Db, "Select * from McrTipi where Tipo='" & Replace(Tipo, "'", "''") & "' and " & Ge.Cw("righe", True) & " order by num")
        ListCampiRighe.Items.Add("Campo libero")
        D.MoveFirst()

        Do While D.NoMatch = False
            ListCampiRighe.Items.Add(D.field("Nome").value)
            MaRighe.Add(D.field("Maschera").value, D.field("Nome").value)
            MultiL.Add(D.Field("MultiLinea").value, "Righe" + D.Field("Nome").value)
            D.MoveNext()

        Loop
        D.Dispose()

        Dim i As Integer
        Dim MyControllo As Object
        For i = 0 To Foglio1.Controls.Count - 1
            If Foglio1.Controls(i).GetType.Name = "TranspControl" Then
                MyControllo = Foglio1.Controls(i)
                If ListCampiInte.Items.Contains(MyControllo.RepProperty.ID) And MyControllo.RepProperty.ID <> "Campo libero" Then
                    ListCampiInte.Items.Remove(MyControllo.RepProperty.ID)
                End If
            End If
        Next
        If Foglio1.Controls("Righe") IsNot Nothing Then
            For i = 0 To Foglio1.Controls("Righe").Controls.Count - 1
                If Foglio1.Controls("Righe").Controls(i).GetType.Name = "TranspControl" Then
                    MyControllo = Foglio1.Controls("Righe").Controls(i)
                    If ListCampiRighe.Items.Contains(MyControllo.RepProperty.ID) And MyControllo.RepProperty.ID <> "Campo libero" Then
                        ListCampiRighe.Items.Remove(MyControllo.RepProperty.ID)
                    End If
                End If
            Next
        End If

    End Sub


    Private Sub BtnRighe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRighe.Click
        AggiungeControllo("SEZIONE RIGHE")

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Foglio1.VisGriglia = Not Foglio1.VisGriglia
    End Sub

    ''' <summary>
    ''' Opens the field editor for the current type and model, then reloads the lists to pick up its
    ''' changes.
    ''' </summary>
    Private Sub BtnModificacampi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnModificacampi.Click
        Dim Crt As New CreaNuovoTipoStampa
        Crt.db = Db
        Crt.NomeModello = NomeModello
        Crt.Tipo = Tipo
        Crt.ShowDialog()
        RiempieListCampi()
    End Sub

    ''' <summary>
    ''' Lists the IDs of placed header fields in ListBox1 and of rows fields in ListBox2, skipping
    ''' free fields. Clicking either list copies the selected ID to the clipboard.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ListBox1.Items.Clear()
        For Each obj As Object In Foglio1.Controls
            If obj.GetType.Name = "TranspControl" Then
                If obj.RepProperty.ID <> "" Then
                    ListBox1.Items.Add(obj.RepProperty.ID)
                End If
            End If

        Next
        ListBox2.Items.Clear()
        If Foglio1.Controls("Righe") IsNot Nothing Then
            For Each obj As Object In Foglio1.Controls("Righe").Controls
                If obj.GetType.Name = "TranspControl" Then
                    If obj.RepProperty.ID <> "" Then
                        ListBox2.Items.Add(obj.RepProperty.ID)
                    End If
                End If

            Next
        End If
    End Sub

    Private Sub ListBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.Click
        Dim ls As ListBox = sender
        If ls.SelectedItems.Count > 0 Then My.Computer.Clipboard.SetText(ls.SelectedItems(0))
    End Sub

    Private Sub ListBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox2.Click
        Dim ls As ListBox = sender
        If ls.SelectedItems.Count > 0 Then My.Computer.Clipboard.SetText(ls.SelectedItems(0))
    End Sub

    ''' <summary>
    ''' Applies the width captured from the previously selected object to the one now in the grid;
    ''' the Tag is set in Ctl_MouseDown.
    ''' </summary>
    Private Sub BtnCopiaWidth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCopiaWidth.Click
        PropertyGrid1.SelectedObject.width = BtnCopiaWidth.Tag
        Foglio1.Refresh()
        Salvato = False
    End Sub

    Private Sub BtnCopiaHeight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCopiaHeight.Click
        PropertyGrid1.SelectedObject.Height = BtnCopiaHeight.Tag
        Foglio1.Refresh()
        Salvato = False
    End Sub

    Private Sub BtnCopiaTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCopiaTop.Click
        PropertyGrid1.SelectedObject.top = BtnCopiaTop.Tag
        Foglio1.Refresh()
        Salvato = False
    End Sub

    Private Sub BtnCopiaLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCopiaLeft.Click
        PropertyGrid1.SelectedObject.left = BtnCopiaLeft.Tag
        Foglio1.Refresh()
        Salvato = False
    End Sub

    ''' <summary>
    ''' Moves the current object's left edge to the right edge captured from the previous one.
    ''' </summary>
    Private Sub BtnCopiaAllineaDX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCopiaAllineaDX.Click
        PropertyGrid1.SelectedObject.left = BtnCopiaAllineaDX.Tag
        Foglio1.Refresh()
        Salvato = False
    End Sub

    ''' <summary>
    ''' Sends each free field, in the section and on the sheet, behind the other controls and locks
    ''' it so it cannot be dragged. Nothing happens when there is no rows section.
    ''' </summary>
    Private Sub CorniciSecondoPiano_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CorniciSecondoPiano.Click
        Dim Rg As Righe
        Rg = Foglio1.Controls("Righe")
        If Rg IsNot Nothing Then
            ' SendToBack moves a control to the end of the collection, so each loop walks a copy.
            Dim Figli(Rg.Controls.Count - 1) As Control
            Rg.Controls.CopyTo(Figli, 0)
            For Each obj As Object In Figli
                If obj.repproperty.ID = "" Then
                    obj.SendToBack()
                    obj.repproperty.bloccato = True
                End If
            Next
            ReDim Figli(Foglio1.Controls.Count - 1)
            Foglio1.Controls.CopyTo(Figli, 0)
            For Each obj As Object In Figli
                ' The type check skips the section itself, which is also a child of the sheet.
                If obj.GetType.Name = "TranspControl" Then
                    If obj.repproperty.ID = "" Then

                        obj.SendToBack()
                        obj.repproperty.bloccato = True
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Gives border 1 to every free field, and runs only when a rows section exists. On the sheet,
    ''' errors from late-bound access to its children are ignored.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim Rg As Righe
        Rg = Foglio1.Controls("Righe")
        If Rg IsNot Nothing Then
            Dim ct As Object
            For i As Integer = 0 To Rg.Controls.Count - 1
                ct = Rg.Controls(i)
                If ct.repproperty.ID = "" Then ct.repproperty.bordo = 1
            Next
            For i As Integer = 0 To Foglio1.Controls.Count - 1
                ct = Foglio1.Controls(i)
                Try
                    If ct.repproperty.ID = "" Then ct.repproperty.bordo = 1
                Catch ex As Exception

                End Try
            Next
            Foglio1.Refresh()
            Salvato = False
        End If
    End Sub

    ''' <summary>
    ''' Sets the chosen border color on free fields that have a border. The dialog result is not
    ''' checked, so cancelling applies the initial black.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim cor As New System.Windows.Forms.ColorDialog()
        cor.Color = Color.Black
        cor.ShowDialog()
        Dim clr As System.Drawing.Color = cor.Color
        Dim Rg As Righe
        Rg = Foglio1.Controls("Righe")
        If Rg IsNot Nothing Then
            Dim ct As Object
            For i As Integer = 0 To Rg.Controls.Count - 1
                ct = Rg.Controls(i)
                If ct.repproperty.ID = "" And ct.repproperty.bordo > 0 Then ct.repproperty.BordoColore = clr
            Next
            For i As Integer = 0 To Foglio1.Controls.Count - 1
                ct = Foglio1.Controls(i)
                Try
                    If ct.repproperty.ID = "" And ct.repproperty.bordo > 0 Then ct.repproperty.BordoColore = clr
                Catch ex As Exception

                End Try
            Next
            Foglio1.Refresh()
            Salvato = False
        End If

    End Sub


    ''' <summary>
    ''' Same as Button4, but sets Colore instead of BordoColore.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim cor As New System.Windows.Forms.ColorDialog()
        cor.Color = Color.Black
        cor.ShowDialog()
        Dim clr As System.Drawing.Color = cor.Color
        Dim Rg As Righe
        Rg = Foglio1.Controls("Righe")
        If Rg IsNot Nothing Then
            Dim ct As Object
            For i As Integer = 0 To Rg.Controls.Count - 1
                ct = Rg.Controls(i)
                If ct.repproperty.ID = "" And ct.repproperty.bordo > 0 Then ct.repproperty.Colore = clr
            Next
            For i As Integer = 0 To Foglio1.Controls.Count - 1
                ct = Foglio1.Controls(i)
                Try
                    If ct.repproperty.ID = "" And ct.repproperty.bordo > 0 Then ct.repproperty.Colore = clr
                Catch ex As Exception

                End Try
            Next
            Foglio1.Refresh()
            Salvato = False
        End If

    End Sub

    ''' <summary>
    ''' Locks the controls in the section and on the sheet so Ctl_MouseDown no longer drags them. It
    ''' runs only when a rows section exists.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim Rg As Righe
        Rg = Foglio1.Controls("Righe")
        If Rg IsNot Nothing Then
            For i As Integer = 0 To Rg.Controls.Count - 1
                CObj(Rg.Controls(i)).repproperty.bloccato = True
            Next
            For i As Integer = 0 To Foglio1.Controls.Count - 1
                Dim obj As Object = Foglio1.Controls(i)
                Try
                    obj.repproperty.bloccato = True
                Catch ex As Exception

                End Try
            Next
            Foglio1.Refresh()
            Salvato = False
        End If
    End Sub

    ''' <summary>
    ''' Reverses Button6 by unlocking the same controls; it also requires a rows section.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim Rg As Righe
        Rg = Foglio1.Controls("Righe")
        If Rg IsNot Nothing Then
            For i As Integer = 0 To Rg.Controls.Count - 1
                CObj(Rg.Controls(i)).repproperty.bloccato = False
            Next
            For i As Integer = 0 To Foglio1.Controls.Count - 1
                Dim obj As Object = Foglio1.Controls(i)
                Try
                    obj.repproperty.bloccato = False
                Catch ex As Exception

                End Try
            Next
            Foglio1.Refresh()
            Salvato = False
        End If
    End Sub

    ''' <summary>
    ''' Control.Scale doubles the size and position of Panel1 and of its children.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Panel1.Scale(New SizeF(2, 2))
    End Sub
End Class
End Namespace
