<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RtProperties
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxTCaption = New System.Windows.Forms.TextBox()
        Me.TxTRsData = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxTRecordSource = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxTNomeCampoIngreso = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxTNomeCampoDescr = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxTNomeCampoDescr1 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxTOrderBy = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxTNomeCampoField = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.OK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Caption"
        '
        'TxTCaption
        '
        Me.TxTCaption.Location = New System.Drawing.Point(95, 36)
        Me.TxTCaption.Name = "TxTCaption"
        Me.TxTCaption.Size = New System.Drawing.Size(160, 20)
        Me.TxTCaption.TabIndex = 1
        Me.TxTCaption.Text = "TxTCaption"
        '
        'TxTRsData
        '
        Me.TxTRsData.Location = New System.Drawing.Point(95, 62)
        Me.TxTRsData.Name = "TxTRsData"
        Me.TxTRsData.Size = New System.Drawing.Size(160, 20)
        Me.TxTRsData.TabIndex = 3
        Me.TxTRsData.Text = "TxTRsData"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "RsData"
        '
        'TxTRecordSource
        '
        Me.TxTRecordSource.Location = New System.Drawing.Point(95, 88)
        Me.TxTRecordSource.Multiline = True
        Me.TxTRecordSource.Name = "TxTRecordSource"
        Me.TxTRecordSource.Size = New System.Drawing.Size(371, 64)
        Me.TxTRecordSource.TabIndex = 5
        Me.TxTRecordSource.Text = "TxTRecordSource"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(13, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(76, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "RecordSource"
        '
        'TxTNomeCampoIngreso
        '
        Me.TxTNomeCampoIngreso.Location = New System.Drawing.Point(95, 158)
        Me.TxTNomeCampoIngreso.Name = "TxTNomeCampoIngreso"
        Me.TxTNomeCampoIngreso.Size = New System.Drawing.Size(160, 20)
        Me.TxTNomeCampoIngreso.TabIndex = 7
        Me.TxTNomeCampoIngreso.Text = "TxTNomeCampoIngreso"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(13, 158)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "CampoIngresso"
        '
        'TxTNomeCampoDescr
        '
        Me.TxTNomeCampoDescr.Location = New System.Drawing.Point(95, 184)
        Me.TxTNomeCampoDescr.Name = "TxTNomeCampoDescr"
        Me.TxTNomeCampoDescr.Size = New System.Drawing.Size(160, 20)
        Me.TxTNomeCampoDescr.TabIndex = 9
        Me.TxTNomeCampoDescr.Text = "TxTNomeCampoDescr"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(13, 184)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(68, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "CampoDescr"
        '
        'TxTNomeCampoDescr1
        '
        Me.TxTNomeCampoDescr1.Location = New System.Drawing.Point(95, 210)
        Me.TxTNomeCampoDescr1.Name = "TxTNomeCampoDescr1"
        Me.TxTNomeCampoDescr1.Size = New System.Drawing.Size(160, 20)
        Me.TxTNomeCampoDescr1.TabIndex = 11
        Me.TxTNomeCampoDescr1.Text = "TxTNomeCampoDescr1"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(13, 210)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(74, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "CampoDescr1"
        '
        'TxTOrderBy
        '
        Me.TxTOrderBy.Location = New System.Drawing.Point(95, 236)
        Me.TxTOrderBy.Name = "TxTOrderBy"
        Me.TxTOrderBy.Size = New System.Drawing.Size(160, 20)
        Me.TxTOrderBy.TabIndex = 13
        Me.TxTOrderBy.Text = "TxTOrderBy"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(13, 236)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(45, 13)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "OrderBy"
        '
        'TxTNomeCampoField
        '
        Me.TxTNomeCampoField.Location = New System.Drawing.Point(95, 262)
        Me.TxTNomeCampoField.Name = "TxTNomeCampoField"
        Me.TxTNomeCampoField.Size = New System.Drawing.Size(160, 20)
        Me.TxTNomeCampoField.TabIndex = 15
        Me.TxTNomeCampoField.Text = "TxTNomeCampoField"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(13, 262)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(62, 13)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "CampoField"
        '
        'OK
        '
        Me.OK.Location = New System.Drawing.Point(391, 288)
        Me.OK.Name = "OK"
        Me.OK.Size = New System.Drawing.Size(75, 23)
        Me.OK.TabIndex = 16
        Me.OK.Text = "OK"
        Me.OK.UseVisualStyleBackColor = True
        '
        'RtProperties
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(474, 323)
        Me.Controls.Add(Me.OK)
        Me.Controls.Add(Me.TxTNomeCampoField)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TxTOrderBy)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TxTNomeCampoDescr1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TxTNomeCampoDescr)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TxTNomeCampoIngreso)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxTRecordSource)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxTRsData)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxTCaption)
        Me.Controls.Add(Me.Label1)
        Me.Name = "RtProperties"
        Me.Text = "RtProperties"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxTCaption As System.Windows.Forms.TextBox
    Friend WithEvents TxTRsData As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxTRecordSource As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxTNomeCampoIngreso As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxTNomeCampoDescr As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxTNomeCampoDescr1 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxTOrderBy As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxTNomeCampoField As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents OK As System.Windows.Forms.Button
End Class
