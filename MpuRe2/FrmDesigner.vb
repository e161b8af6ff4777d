' Hosts a FastReport design control (Dc1) for editing one report layout, identified by Tipo and
' Modello. When DbDitta is set, the layout XML is read from and written to the Report table
' through MdbSQL, and a missing pair falls back to the Base/Base layout. Without DbDitta, the
' layout comes from StrReportSenzaSQL and saving writes a text file. The designer's save command
' is hooked to Salva1, which closing and duplicating also call. Every time a layout is loaded or
' run, RegistraDati re-registers Ds with it.
Imports System.ComponentModel
Imports System.IO
Imports System.Windows.Forms

Public Class FrmDesigner
    ''' <summary>
    ''' Late-bound; only its MpuStrConn is read. Whether it is Nothing decides between the database
    ''' paths and the no-database paths in Salva1, CaricaReport and Duplica_Click.
    ''' </summary>
    Public DbDitta As Object
    Public db As MdbSQL.Mdb
    Public En As MdbSQL.Mengine
    Public Tipo As String = ""
    Public Modello As String
    ''' <summary>
    ''' Layout XML loaded when DbDitta is Nothing.
    ''' </summary>
    Public StrReportSenzaSQL As String = ""
    ''' <summary>
    ''' Data the caller fills before showing the form; it is registered with the report under the
    ''' name "Dati".
    ''' </summary>
    Public Ds As New DataSet
    Dim Fr As FastReport.Report
    Dim ReportXML As String = ""
    ''' <summary>
    ''' Result of the last Salva1 call, which the Closing handler checks.
    ''' </summary>
    Dim Salvato As Boolean

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        If Not LicenseManager.UsageMode = LicenseUsageMode.Designtime Then
            ' Database and report objects are only created at run time, not while the form is open
            ' in the Visual Studio designer.
            If Not Me.DesignMode Then
                db = New MdbSQL.Mdb
                En = New MdbSQL.Mengine
                Fr = New FastReport.Report
            End If
        End If

    End Sub


    Private Sub FrmDesigner_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        AggiornaIntestazione()
        Fr = New FastReport.Report
        Dc1.Report = Fr
        ' These settings are static FastReport configuration, so they affect designers beyond this
        ' form. Open and save-dialog requests go to empty methods and do nothing here.
        AddHandler FastReport.Utils.Config.DesignerSettings.CustomOpenReport, Sub() Apri()
        AddHandler FastReport.Utils.Config.DesignerSettings.CustomSaveDialog, Sub() Salva()
        ' This is the one hook that actually stores the layout. It is removed in FormClosed so the
        ' static setting stops pointing at this form.
        AddHandler FastReport.Utils.Config.DesignerSettings.CustomSaveReport, AddressOf Salva1
        Panel1.BringToFront()
        CaricaReport()
    End Sub

    Private Sub AggiornaIntestazione()
        LabelTipo.Text = "Tipo: " & Tipo & "   Modello: " & Modello
        Text = "Modifica " & Tipo & "/" & Modello
        ' Places the Duplica button 10 pixels past the label's current width, so it is recomputed
        ' whenever the label text changes.
        Duplica.Left = LabelTipo.Left + LabelTipo.Width + 10
    End Sub

    Public Sub Apri()
    End Sub

    Public Sub Salva()
    End Sub

    ''' <summary>
    ''' Sender and e are not read, which is why Closing and Duplica_Click can pass Nothing. Salvato
    ''' becomes True only after a completed insert or file write.
    ''' </summary>
    Public Sub Salva1(ByVal Sender As Object, ByVal e As FastReport.Design.OpenSaveReportEventArgs)
        Salvato = False
        If DbDitta IsNot Nothing Then 'in NO SQL solo salva negativo
            ' The prompt is prefilled with the current name. Typing a different name stores the
            ' layout under that name, and it becomes the form's Modello.
            Modello = InputBox("Nome Modello", "Salva", Modello)
            If Modello = "" Then
                MsgBox("Inserire il nome", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If
        ReportXML = Dc1.Report.SaveToString()
        If DbDitta IsNot Nothing Then
            db.Open(En, DbDitta.MpuStrConn)
            ' The delete below runs inside this transaction, so a rollback in the catch also
            ' restores the old row. Saving therefore replaces a model as a single unit.
            db.TransactionBegin()
            'cancella se singolo
            Dim R As New MdbSQL.Recordset
            ' Single quotes are doubled so a name like O'Neil stays inside the SQL literal.
            R.Open(db, "Select ID from Report where Tipo='" & Replace(Tipo, "'", "''") & "' and Modello='" & Replace(Modello, "'", "''") & "'")
            If Not R.Eof Then
                R.Delete()
            End If
            R.Dispose()
            'salva
            Try
                ' The 1=0 condition opens an empty recordset that only carries the column layout,
                ' so AddNew has something to insert into.
                R = New MdbSQL.Recordset(db, "select * from report where 1=0")
                R.AddNew()
                R.Field("Tipo").Value = Tipo
                R.Field("Modello").Value = Modello
                R.Field("Report").Value = ReportXML
                R.Update()
                R.Dispose()
                db.TransactionCommit()
                db.mClose()
                Salvato = True
            Catch ex As Exception
                db.TransactionRollback()
                ' mClose refuses a recordset left open by the failed insert.
                If R.mMdb IsNot Nothing Then R.Dispose()
                db.mClose()
                MsgBox(ex.Message)
            End Try
        Else
            Dim SFD As New SaveFileDialog
            SFD.Filter = "All files (*.txt)|*.txt|All files (*.txt)|*.txt"
            SFD.RestoreDirectory = True
            If SFD.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                System.IO.File.WriteAllText(SFD.FileName, ReportXML)
                Salvato = True
            End If

        End If
        AggiornaIntestazione()
    End Sub

    Private Sub FrmDesigner_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        ' The designer's Save command being enabled is taken as the sign that the layout has
        ' unsaved changes.
        If Fr.Designer.cmdSave.Enabled Then
            If MsgBox("Il report è stato modificato si vulo salvare?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Salva1(Nothing, Nothing)
                ' Salvato is False when nothing was stored (empty name, failed insert or cancelled
                ' file dialog), so closing is cancelled to keep the edits.
                If Not Salvato Then
                    e.Cancel = True
                End If
            End If
        End If
        ' Runs even when closing was cancelled above, so the designer's settings are persisted
        ' either way.
        Dc1.SaveConfig()
    End Sub

    Private Sub FrmDesigner_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        RemoveHandler FastReport.Utils.Config.DesignerSettings.CustomSaveReport, AddressOf Salva1
    End Sub

    Private Sub CaricaReport()
        ' Each load builds a fresh Report object, so nothing from a previous layout carries over.
        Fr = New FastReport.Report
        If DbDitta IsNot Nothing Then
            db.Open(En, DbDitta.MpuStrConn)
            Dim Sql As String = ""
            ' For example, Tipo "Fattura" with Modello "A" and no such row loads the Base/Base
            ' layout instead. The first save then stores it as Fattura/A.
            If db.Esiste("Report", "Tipo", Tipo, "Modello", Modello) Then
                Sql = "SELECT Report FROM Report WHERE Tipo='" & Replace(Tipo, "'", "''") & "' and Modello='" & Replace(Modello, "'", "''") & "'"
            Else
                Sql = "SELECT Report FROM Report WHERE Tipo='Base' and Modello='Base'"
            End If
            Dim R As New MdbSQL.Recordset(db, Sql)
            ' Reads the first row returned.
            ReportXML = R.Field("Report").Value
            Fr.LoadFromString(ReportXML)
            R.Dispose()
            db.mClose()
        Else
            ReportXML = StrReportSenzaSQL
            Fr.LoadFromString(ReportXML)
        End If
        Try
            RegistraDati(Fr)
            Dc1.Report = Fr
            ' When the report is run, for example in preview, Report_StartReport registers Ds
            ' again on the report being run.
            AddHandler Fr.StartReport, AddressOf Report_StartReport
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        ' Refresh and force correct rendering in the workspace
        Dc1.RefreshLayout()

        ' Ensure guides are disabled after report loads
        DisattivaGuides()
        ' Runs once now and once more after pending window messages are processed. The second run
        ' catches the designer tabs that are only built after loading.
        Me.BeginInvoke(New MethodInvoker(AddressOf DisattivaGuides))
    End Sub

    ' Disattiva completamente le linee guida in FastReport
    Private Sub DisattivaGuides()
        ' Reaches designer members by name through reflection. Each lookup that finds nothing ends
        ' the work early, and any exception is swallowed so editing still works when a member is
        ' missing.
        Try
            ' Disabilita guides globalmente
            Dim workspaceType As Type = GetType(FastReport.Report).Assembly.GetType("FastReport.Design.PageDesigners.Page.ReportWorkspace")
            If workspaceType IsNot Nothing Then
                Dim showGuidesField = workspaceType.GetField("ShowGuides", System.Reflection.BindingFlags.Static Or System.Reflection.BindingFlags.Public)
                Dim autoGuidesField = workspaceType.GetField("AutoGuides", System.Reflection.BindingFlags.Static Or System.Reflection.BindingFlags.Public)
                ' Static fields are set on Nothing, which switches guides off for every workspace,
                ' not just this one.
                If showGuidesField IsNot Nothing Then showGuidesField.SetValue(Nothing, False)
                If autoGuidesField IsNot Nothing Then autoGuidesField.SetValue(Nothing, False)
            End If

            ' Ottieni il PageDesigner attivo
            Dim propPageDesigner = GetType(FastReport.Design.Designer).GetProperty("ActiveReportTab", System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
            If propPageDesigner Is Nothing Then Return
            Dim activeTab = propPageDesigner.GetValue(Dc1, Nothing)
            If activeTab Is Nothing Then Return
            Dim activeDesigner = CallByName(activeTab, "ActivePageDesigner", CallType.Get)
            If activeDesigner Is Nothing Then Return

            ' Tenta di disattivare il menu View/Show Guides
            Dim miGuidesField = activeDesigner.GetType().GetField("miViewGuides", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.NonPublic)
            If miGuidesField IsNot Nothing Then
                Dim menuItem = miGuidesField.GetValue(activeDesigner)
                If menuItem IsNot Nothing Then
                    CallByName(menuItem, "Checked", CallType.Set, False)
                End If
            End If

            Dim btnGuidesField = activeDesigner.GetType().GetField("btnViewGuides", System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.NonPublic)
            If btnGuidesField IsNot Nothing Then
                Dim button = btnGuidesField.GetValue(activeDesigner)
                If button IsNot Nothing Then
                    CallByName(button, "Checked", CallType.Set, False)
                End If
            End If

            ' Aggiorna il workspace per ridisegnare senza guidelines
            Dim workspace = CallByName(activeDesigner, "Workspace", CallType.Get)
            If workspace IsNot Nothing Then
                CallByName(workspace, "Refresh", CallType.Method)
            End If
        Catch
            ' Ignora errori (API interne cambiano tra versioni)
        End Try
    End Sub

    ''' <summary>
    ''' Data sources are looked up as "Dati0", "Dati1", and so on, one per table in Ds. Names the
    ''' report does not contain are skipped.
    ''' </summary>
    Private Sub RegistraDati(ByVal ReportX As FastReport.Report)
        ReportX.RegisterData(Ds, "Dati")
        Dim i As Integer
        For i = 0 To Ds.Tables.Count - 1
            Dim Source As FastReport.Data.DataSourceBase = ReportX.GetDataSource("Dati" & i.ToString)
            If Source IsNot Nothing Then
                Source.Enabled = True
            End If
        Next
        For i = 0 To Ds.Relations.Count - 1
            ' Relations are enabled by position, up to the dictionary's own count. For example, 3
            ' relations in Ds but 2 in the dictionary enables only the first 2.
            If i < ReportX.Dictionary.Relations.Count Then
                ReportX.Dictionary.Relations.Item(i).Enabled = True
            End If
        Next
    End Sub

    Private Sub Report_StartReport(ByVal sender As Object, ByVal e As EventArgs)
        Dim ReportX As FastReport.Report = sender
        RegistraDati(ReportX)
        ' Makes the dictionary pick up the freshly registered Ds before the report reads any data.
        ReportX.Dictionary.ReRegisterData()
    End Sub

    Private Sub Duplica_Click(sender As Object, e As EventArgs) Handles Duplica.Click
        ' The save prompt's result does not stop the duplicate. The copy is taken from the
        ' designer's current layout either way.
        If Fr.Designer.cmdSave.Enabled Then
            If MsgBox("Il report è stato modificato si vulo salvare?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Salva1(Nothing, Nothing)
            End If
        End If
        If DbDitta IsNot Nothing Then 'in NO SQL solo salva negativo
            Dim Tp As String = InputBox("Tipo", "Duplica", Tipo)
            If Tp = "" Then
                MsgBox("Inserire il tipo", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            Dim Md As String = InputBox("Nome Modello", "Duplica", Modello)
            If Md = "" Then
                MsgBox("Inserire il nome", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ReportXML = Dc1.Report.SaveToString()
            db.Open(En, DbDitta.MpuStrConn)
            ' Refuses to overwrite an existing pair, unlike Salva1, which replaces it. The
            ' connection is closed before leaving.
            If db.Esiste("Report", "Tipo", Tp, "Modello", Md) Then
                db.mClose()
                MsgBox("Tipo e modello già esistenti", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            db.TransactionBegin()
            'salva
            Try
                Dim R As New MdbSQL.Recordset(db, "select * from report where 1=0")
                R.AddNew()
                R.Field("Tipo").Value = Tp
                R.Field("Modello").Value = Md
                R.Field("Report").Value = ReportXML
                R.Update()
                R.Dispose()
                db.TransactionCommit()
                db.mClose()
            Catch ex As Exception
                db.TransactionRollback()
                db.mClose()
                MsgBox(ex.Message)
                Exit Sub
            End Try
            ' Only after a committed insert does the form switch to the copy, so later saves go to
            ' the new Tipo/Modello and the source row is left unchanged.
            Tipo = Tp
            Modello = Md
            AggiornaIntestazione()
        End If
    End Sub
    Private Sub FrmDesigner_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Leaves the top 25 pixels for the header panel and label, and sizes the design control to
        ' the remaining client area minus small margins.
        Dc1.Top = 25
        Dc1.Width = Me.Width - 20
        Dc1.Height = Me.ClientSize.Height - 35
    End Sub

End Class
