' Hosts a FastReport designer that edits report layouts stored as strings in a Report table, keyed
' by the Tipo and Modello columns. Each time a Report instance is created or loaded, Ds is
' registered under the name "Dati", three data sources and the first relation are enabled, and the
' result is handed to Dc1. Choosing a model in ComboModelli loads its layout, falling back to the
' Base/Base row. BtnSdoppia pulls in any type's layout instead. Salva1, reached through the
' designer's global save event, replaces the Tipo/Modello row inside a transaction, and the
' Closing and FormClosing handlers decide whether pending changes are saved and when the global
' handlers are detached.
Imports System.ComponentModel
Imports FastReport

Public Class FrmDesigner
    ''' <summary>
    ''' Late bound; only its LannodexStrConn member is read, as the connection string for every open
    ''' in this form.
    ''' </summary>
    Public DbDitta As Object
    Public db As New MdbSQL.Mdb
    Public En As New MdbSQL.Mengine
    ''' <summary>
    ''' Filters every query and the saved row, so it has to be set before the form loads; an empty
    ''' Tipo matches only rows whose Tipo is empty.
    ''' </summary>
    Public Tipo As String = ""
    Public Modello As String
    Private TipoX As String
    Public Ds As New DataSet
    ''' <summary>
    ''' Current report; replaced on every load, and its Designer.cmdSave.Enabled flag is read as the
    ''' "modified" test before closing or copying.
    ''' </summary>
    Private Fr As New Report
    Private ReportXML As String = ""


    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        InitializeFastReport()
    End Sub

    ''' <summary>
    ''' Builds the designer control in code and places Label1, BtnSdoppia and ComboSdoppia inside it
    ''' so they sit on top of the docked designer; it must run after InitializeComponent, which
    ''' creates those controls and resources.
    ''' </summary>
    Private Sub InitializeFastReport()
        Dim DesignerSettings1 As FastReport.Design.DesignerSettings = New FastReport.Design.DesignerSettings()
        Dim DesignerRestrictions1 As FastReport.Design.DesignerRestrictions = New FastReport.Design.DesignerRestrictions()
        Me.Dc1 = New FastReport.Design.StandardDesigner.DesignerControl()
        CType(Me.Dc1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Dc1.SuspendLayout()
        Me.SuspendLayout()
        '
        'DesignerSettings1
        '
        DesignerSettings1.ApplicationConnection = Nothing
        DesignerSettings1.DefaultFont = New System.Drawing.Font("Arial", 10.0!)
        DesignerSettings1.Icon = CType(Me.resources.GetObject("DesignerSettings1.Icon"), System.Drawing.Icon)
        DesignerSettings1.Restrictions = DesignerRestrictions1
        DesignerSettings1.Text = ""
        Me.Es1.DesignerSettings = DesignerSettings1
        '
        'Dc1
        '
        Me.Dc1.AskSave = True
        Me.Dc1.Controls.Add(Me.Label1)
        Me.Dc1.Controls.Add(Me.BtnSdoppia)
        Me.Dc1.Controls.Add(Me.ComboSdoppia)
        Me.Dc1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Dc1.LayoutState = resources.GetString("Dc1.LayoutState")
        Me.Dc1.Location = New System.Drawing.Point(0, 0)
        Me.Dc1.Name = "Dc1"
        Me.Dc1.Size = New System.Drawing.Size(1416, 1005)
        Me.Dc1.TabIndex = 16
        '
        'FrmDesigner
        '
        Me.Controls.Add(Me.Dc1)
        CType(Me.Dc1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Dc1.ResumeLayout(False)
        Me.Dc1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    ''' <summary>
    ''' Starts with an empty report that already has the data registered, so the designer shows the
    ''' data tree before any model is chosen.
    ''' </summary>
    Private Sub FrmDesigner_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LabelTipo.Text = "Tipo: " & Tipo

        Fr = New FastReport.Report
        Fr.RegisterData(Ds, "Dati")
        Fr.GetDataSource("TaInte").Enabled = True
        Fr.GetDataSource("TaRighe").Enabled = True
        Fr.GetDataSource("TaReport").Enabled = True
        Fr.Dictionary.Relations(0).Enabled = True

        Dc1.Report = Fr
        ' Config.DesignerSettings is static and shared by every designer in the process, so
        ' FormClosing removes these handlers again.
        AddHandler FastReport.Utils.Config.DesignerSettings.CustomOpenReport, AddressOf Apri
        AddHandler FastReport.Utils.Config.DesignerSettings.CustomSaveDialog, AddressOf Salva
        AddHandler FastReport.Utils.Config.DesignerSettings.CustomSaveReport, AddressOf Salva1

        RiempieComboModelli()

        ComboSdoppia.BringToFront()
        BtnSdoppia.BringToFront()
        ComboModelli.BringToFront()
        LabelTipo.BringToFront()
        TipoX = Tipo
        ' Setting SelectedIndex raises SelectedValueChanged, which loads the layout; with no
        ' stored models the added "Base" item leads to the Base/Base fallback unless a Tipo/Base
        ' row exists.
        If ComboModelli.Items.Count = 0 Then
            TipoX = "Base"
            ComboModelli.Items.Add("Base")
            ComboModelli.SelectedIndex = 0
            TipoX = Tipo
        Else
            ComboModelli.SelectedIndex = 0
        End If

        Label1.BringToFront()

    End Sub

    ''' <summary>
    ''' Lists Base first, then the other models in query order: rows Alfa, Base, Zeta give items
    ''' Base, Alfa, Zeta. Find moves the cursor, so MoveFirst rewinds it before the loop.
    ''' </summary>
    Sub RiempieComboModelli()
        db.Open(En, DbDitta.LannodexStrConn)

        ComboModelli.Items.Clear()
        Dim Rs1 As New MdbSQL.Recordset(db, "select Modello from report where tipo='" & Replace(Tipo, "'", "''") & "' order by Modello")
        If Rs1.Eof = False Then
            If Rs1.Find("Modello", "Base") Then
                ComboModelli.Items.Add(Rs1.Field("Modello").Value)
            End If
            Rs1.MoveFirst()
            Do While Rs1.Eof = False

                If Rs1.Field("Modello").Value.ToString.ToUpper <> "BASE" Then
                    ComboModelli.Items.Add(Rs1.Field("Modello").Value)
                End If
                Rs1.MoveNext()
            Loop
        End If
        Rs1.Dispose()
        db.mClose()

        'COMBO SDOPPIO
        db.Open(En, DbDitta.LannodexStrConn)
        ComboSdoppia.Items.Clear()
        ' Every type's models, as "Tipo*Modello"; BtnSdoppia splits on "*", so "X*Base" gives sp =
        ' {"X", "Base"}.
        Rs1 = New MdbSQL.Recordset(db, "SELECT Tipo,Modello FROM Report order by tipo,modello")
        Rs1.MoveFirst()
        Do While Rs1.Eof = False
            ComboSdoppia.Items.Add(Rs1.Field("Tipo").Value + "*" + Rs1.Field("Modello").Value)
            Rs1.MoveNext()
        Loop
        Rs1.Dispose()
        db.mClose()
    End Sub


    ''' <summary>
    ''' Empty; layouts enter the designer only through ComboModelli and BtnSdoppia.
    ''' </summary>
    Sub Apri()


    End Sub

    Sub Salva()

    End Sub

    ''' <summary>
    ''' InputBox returns "" on Cancel, so Modello ends empty and the caller in Closing treats that
    ''' as "not saved".
    ''' </summary>
    Sub Salva1()

        'qui salva
        Modello = InputBox("Nome Modello", "Salva", Modello)
        If Modello = "" Then
            MsgBox("Inserire il nome", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ReportXML = Dc1.Report.SaveToString()

        db.Open(En, DbDitta.LannodexStrConn)
        ' Delete and insert share one transaction; it is committed only after Update returns and
        ' rolled back in the Catch.
        db.TransactionBegin()
        Dim rsx As New MdbSQL.Recordset()
        rsx.Open(db, "Select ID from Report where Tipo='" & Replace(Tipo, "'", "''") & "' and Modello='" & Replace(Modello, "'", "''") & "'")
        If Not rsx.Eof Then
            rsx.Delete()
        End If
        rsx.Dispose()
        Dim Rs1 As MdbSQL.Recordset = Nothing
        Try
            ' The 1=0 filter yields no rows but still exposes the table's columns for AddNew.
            Rs1 = New MdbSQL.Recordset(db, "select * from report where 1=0")
            Rs1.AddNew()
            Rs1.Field("Tipo").Value = Tipo
            Rs1.Field("Modello").Value = Modello
            Rs1.Field("Report").Value = ReportXML
            Rs1.Update()
            Rs1.Dispose()
            db.TransactionCommit()
            db.mClose()

        Catch ex As Exception
            db.TransactionRollback()
            ' mClose refuses a recordset left open by the failed insert.
            If Rs1 IsNot Nothing AndAlso Rs1.mMdb IsNot Nothing Then Rs1.Dispose()
            db.mClose()
            MsgBox(ex.Message)
            ' Nothing was saved: the design stays on screen, and the empty name cancels a close.
            Modello = ""
            Exit Sub
        End Try
        ' Refilling clears and rebuilds the list; selecting the saved name then reloads the stored
        ' layout through SelectedValueChanged.
        RiempieComboModelli()
        ComboModelli.SelectedItem = Modello
    End Sub

    ''' <summary>
    ''' Raised before FormClosing with the same Cancel flag, which FormClosing checks.
    ''' </summary>
    Private Sub FrmDesigner_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If Fr.Designer.cmdSave.Enabled = True Then
            If MsgBox("Il report è stato modificato si vulo salvare?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Salva1()
                ' An empty name or a failed save after a Yes answer cancels the close, so the
                ' changes are not lost.
                If Modello = "" Then
                    e.Cancel = True
                End If
            End If
        End If

        ' Runs even when the close is cancelled, saving the designer's own settings.
        Dc1.SaveConfig()
    End Sub


    ''' <summary>
    ''' Any change of selection, including the ones made in code by Load and Salva1, reloads the
    ''' layout from the table.
    ''' </summary>
    Private Sub ComboModelli_SelectedValueChanged(sender As System.Object, e As System.EventArgs) Handles ComboModelli.SelectedValueChanged
        Modello = ComboModelli.SelectedItem
        Fr = New FastReport.Report
        db.Open(En, DbDitta.LannodexStrConn)

        Dim sql As String = ""
        ' A missing Tipo/Modello pair loads the Base/Base layout; a later save still writes it
        ' under the current Tipo and Modello.
        If db.Esiste("Report", "Tipo", Tipo, "Modello", Modello) Then
            sql = "SELECT Report FROM Report WHERE Tipo='" & Replace(Tipo, "'", "''") & "' and Modello='" & Replace(Modello, "'", "''") & "'"
        Else
            sql = "SELECT Report FROM Report WHERE Tipo='Base' and Modello='Base'"
        End If
        Dim Rs1 As New MdbSQL.Recordset(db, sql)
        ReportXML = Rs1.Field("Report").Value
        Fr.LoadFromString(ReportXML)
        Rs1.Dispose()
        db.mClose()

        ' Registration follows LoadFromString so the loaded layout gets Ds; Relations(0) requires
        ' the dictionary to hold at least one relation.
        Fr.RegisterData(Ds, "Dati")
        Fr.GetDataSource("TaInte").Enabled = True
        Fr.GetDataSource("TaRighe").Enabled = True
        Fr.GetDataSource("TaReport").Enabled = True
        Fr.Dictionary.Relations(0).Enabled = True
        ' An assignment error is only shown; RefreshLayout still runs afterwards.
        Try
            Dc1.Report = Fr

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Dc1.RefreshLayout()
    End Sub

    Private Sub ComboSdoppia_Click(sender As Object, e As EventArgs) Handles ComboSdoppia.Click

    End Sub

    Private Sub ComboSdoppia_SelectedValueChanged(sender As Object, e As EventArgs) Handles ComboSdoppia.SelectedValueChanged

    End Sub

    ''' <summary>
    ''' Offers to save first, then loads the chosen layout in place of the current one while keeping
    ''' Tipo and Modello. It goes ahead whatever the save outcome, and a later save stores the copy
    ''' under the current type.
    ''' </summary>
    Private Sub BtnSdoppia_Click(sender As Object, e As EventArgs) Handles BtnSdoppia.Click
        If Fr.Designer.cmdSave.Enabled = True Then
            If MsgBox("Il report è stato modificato si vulo salvare?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Salva1()
            End If
        End If

        ' A selection is required; with none, sp has a single element and nothing is copied.
        Dim sp() As String = CStr(ComboSdoppia.SelectedItem).Split("*"c)
        If sp.Length < 2 Then
            Exit Sub
        End If
        db.Open(En, DbDitta.LannodexStrConn)
        Dim rs1 As New MdbSQL.Recordset(db, "SELECT Report FROM Report WHERE Tipo='" + Replace(sp(0), "'", "''") + "' and Modello='" & Replace(sp(1), "'", "''") & "'")
        ReportXML = rs1.Field("Report").Value
        rs1.Dispose()
        db.mClose()

        Fr = New FastReport.Report
        Fr.LoadFromString(ReportXML)
        Fr.RegisterData(Ds, "Dati")
        Fr.GetDataSource("TaInte").Enabled = True
        Fr.GetDataSource("TaRighe").Enabled = True
        Fr.GetDataSource("TaReport").Enabled = True
        Fr.Dictionary.Relations(0).Enabled = True
        Dc1.Report = Fr
        Dc1.RefreshLayout()
    End Sub

    ''' <summary>
    ''' Returns early when Closing cancelled, leaving the handlers and the designer in place;
    ''' otherwise it detaches the global handlers before the report and control are disposed.
    ''' </summary>
    Private Sub FrmDesigner_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.Cancel Then
            Exit Sub
        End If
        RemoveHandler FastReport.Utils.Config.DesignerSettings.CustomOpenReport, AddressOf Apri
        RemoveHandler FastReport.Utils.Config.DesignerSettings.CustomSaveDialog, AddressOf Salva
        RemoveHandler FastReport.Utils.Config.DesignerSettings.CustomSaveReport, AddressOf Salva1
        Dc1.Report.Clear()
        Dc1.Report.Dispose()
        Dc1.Dispose()
    End Sub
End Class
