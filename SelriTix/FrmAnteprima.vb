' Shows a report layout saved in the Report table as an on-screen preview filled with data a
' caller passes in. The caller sets DbDitta, Tipo, modello and Ds before Show; Load reads the
' layout, widens Ds with any columns the layout refers to, and renders it into the PreviewControl
' built in code. An Esporta menu lists each registered export type, and Modifica hands the data on
' to the designer form.
Imports MdbSQL
Imports FastReport
Imports FastReport.DevComponents.DotNetBar
Imports System.Drawing.Printing
Imports FastReport.Export.Pdf


Public Class FrmAnteprima
    Public DbDitta
    'Rappresenta il database attivo sarà una ditta
    Public db As New Mdb
    Public En As New Mengine
    Public Tipo As String = ""
    Public modello As String = ""
    ''' <summary>
    ''' Must contain the tables TaInte, TaRighe and TaReport, with at least one TaReport row, before
    ''' Load runs.
    ''' </summary>
    Public Ds As New DataSet
    Dim Fr As New Report
    Dim Ge As New GeneralCls.GeneralCls


    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere il codice di inizializzazione dopo la chiamata initialize.
        InitializeFastReport()
    End Sub

    Private Sub InitializeFastReport()

        Me.Pc1 = New FastReport.Preview.PreviewControl()
        Me.SuspendLayout()
        '
        'Pc1
        '
        Me.Pc1.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.Pc1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pc1.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.Pc1.Location = New System.Drawing.Point(0, 0)
        Me.Pc1.Name = "Pc1"
        Me.Pc1.PageOffset = New System.Drawing.Point(10, 10)
        Me.Pc1.Size = New System.Drawing.Size(1094, 721)
        Me.Pc1.TabIndex = 0
        '
        'FrmAnteprima
        '
        Me.Controls.Add(Me.Pc1)
        Me.PerformLayout()

    End Sub

    Private Sub FrmAnteprima_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Rs As New MdbSQL.Recordset
        db.Open(En, DbDitta.MpuStrConn)
        ' Quotes in Tipo and modello are doubled so each value stays inside its SQL literal, e.g.
        ' a'b is sent as 'a''b'. The layout is read from the first matching row, so a row for this
        ' pair is expected to exist.
        Rs.Open(db, "SELECT Report FROM Report WHERE Tipo='" & Replace(Tipo, "'", "''") & "' and Modello='" & Replace(modello, "'", "''") & "'")
        Fr = New Report
        Fr.LoadFromString(Rs.Field("Report").Value)
        Rs.Dispose()
        db.mClose()

        ' Must run before RegisterData: every [TaInte.x], [TaRighe.x] or [TaReport.x] reference in
        ' the layout text becomes a column if missing, so fields the caller never set still bind
        ' and print empty.
        Varie.AggiungeCampiInDs(Fr.SaveToString, Ds)
        Fr.RegisterData(Ds, "Dati")


        If Ds.Tables("TaReport").Columns.Contains("nPrimaPagina") Then
            Fr.InitialPageNumber = Ds.Tables("TaReport").Rows(0).Item("nPrimaPagina")
        End If

        ' Assigning the preview before Show makes the report render inside Pc1 rather than in a
        ' separate window.
        Fr.Preview = Pc1
        Modifica.BringToFront()
        Fr.Show()
        Pc1.ToolBar.Items.Item("btnSave").Visible = False
        If Ge.DaNoi = True Then Modifica.Visible = True Else Modifica.Visible = False
        '''''''''''''''''''''CREO UN NUOVO MENU CHE PERMETTE L'ESPORTAZIONE''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim bt As New ButtonItem("Esporta")
        bt.ButtonStyle = eButtonStyle.ImageAndText
        bt.AutoExpandOnClick = True
        bt.Text = "Esporta"
        Pc1.ToolBar.Items.Add(bt)

        ' Each registered FastReport object whose type derives from ExportBase becomes a sub-item
        ' of Esporta. Its ObjectInfo is kept in Tag so Export_Click can create an instance of that
        ' export type.
        Dim itms As New List(Of FastReport.Utils.ObjectInfo)()
        ' retrieve all exports
        FastReport.Utils.RegisteredObjects.Objects.EnumItems(itms)
        For Each i In itms
            If i.[Object] IsNot Nothing AndAlso i.[Object].IsSubclassOf(GetType(FastReport.Export.ExportBase)) Then
                Dim item As New ToolStripMenuItem(FastReport.Utils.Res.TryGet(i.Text) + "...")
                item.Tag = i
                AddHandler item.Click, AddressOf Export_Click
                ' add item to bt
                Dim item2 As New ButtonItem(FastReport.Utils.Res.TryGet(i.Text) + "...")
                If i.ImageIndex <> -1 Then
                    item2.Image = FastReport.Utils.Res.GetImage(i.ImageIndex)
                End If
                item2.Text = FastReport.Utils.Res.TryGet(i.Text) + "..."
                item2.Tag = i
                AddHandler item2.Click, AddressOf Export_Click
                bt.SubItems.Add(item2)
            End If
        Next
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Label1.BringToFront()
    End Sub

    Sub MenuClick(sender As Object, e As EventArgs)
        If sender.name.toupper <> "BTNSAVE" Then
        End If
    End Sub


    Private Sub Modifica_Click(sender As Object, e As EventArgs) Handles Modifica.Click

        ' The designer gets a copy of Ds rather than Ds itself, because this form disposes its own
        ' Ds right after and then closes.
        Dim FrmDes As New FrmDesigner

        FrmDes.DbDitta = DbDitta
        FrmDes.Tipo = Tipo
        FrmDes.Ds = Ds.Copy
        Ds.Dispose()
        FrmDes.Show()
        Me.Close()
    End Sub

    Sub Export_Click(sender As Object, e As EventArgs)


        Dim Export As FastReport.Export.ExportBase = _
            TryCast(Activator.CreateInstance(sender.tag.[Object]), FastReport.Export.ExportBase)

        If Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.Demo) = True Then
            Export.CurPage = Pc1.PageNo
            Export.Export(Me.Pc1.Report)
        Else
            ' Otherwise a red watermark is put on the first report page and the preview is rebuilt
            ' with it. The export then runs, and the watermark is switched off and the preview
            ' rebuilt again, so only the exported output carries it.
            Dim wm1 As Watermark
            wm1 = New Watermark
            wm1.Enabled = True
            wm1.Text = "Versione demo Per utilizzare questa esportazione occorre la licenza opzionale XPdf"
            wm1.Font = New Font(Me.Font.FontFamily, 20)
            Dim fill As New SolidFill(Color.Red)
            wm1.TextFill = fill
            CType(Me.Pc1.Report.Pages.Item(0), ReportPage).Watermark = wm1
            Pc1.RefreshReport()
            Export.CurPage = Pc1.PageNo
            Export.Export(Me.Pc1.Report)
            CType(Me.Pc1.Report.Pages.Item(0), ReportPage).Watermark.Enabled = False
            Pc1.RefreshReport()
        End If


    End Sub
End Class
