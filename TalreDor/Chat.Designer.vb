Partial Class Chat
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Private MessageList As RichTextBox
    Private InputTextBox As TextBox
    Private SendButton As Button
    Private TabControl1 As BrariZa.McTab
    Private TabNuovoApri As BrariZa.McTabPage
    Private TabInserimentoDati As BrariZa.McTabPage

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Chat))
        Me.TabControl1 = New BrariZa.McTab()
        Me.TabNuovoApri = New BrariZa.McTabPage(Me.components)
        Me.TabInserimentoDati = New BrariZa.McTabPage(Me.components)
        Me.MessageList = New System.Windows.Forms.RichTextBox()
        Me.InputTextBox = New System.Windows.Forms.TextBox()
        Me.SendButton = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabNuovoApri)
        Me.TabControl1.Controls.Add(Me.TabInserimentoDati)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.None
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(566, 316)
        Me.TabControl1.TabIndex = 4
        Me.TabControl1.zAlign = System.Windows.Forms.TabAlignment.Top
        Me.TabControl1.zColoreLabel = System.Drawing.Color.Blue
        Me.TabControl1.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 10.0!)
        Me.TabControl1.zMaxHeightTab = 65
        Me.TabControl1.zMaxWidthTab = 10000
        Me.TabControl1.zPages.AddRange(New BrariZa.McTabPage() {Me.TabNuovoApri, Me.TabInserimentoDati})
        Me.TabControl1.zTred = False
        '
        'TabNuovoApri
        '
        Me.TabNuovoApri.Location = New System.Drawing.Point(2, 22)
        Me.TabNuovoApri.Name = "TabNuovoApri"
        Me.TabNuovoApri.Size = New System.Drawing.Size(562, 293)
        Me.TabNuovoApri.TabIndex = 0
        Me.TabNuovoApri.zEnabled = True
        Me.TabNuovoApri.zText = "Nuovo/apri"
        Me.TabNuovoApri.zVisible = True
        '
        'TabInserimentoDati
        '
        Me.TabInserimentoDati.Location = New System.Drawing.Point(2, 22)
        Me.TabInserimentoDati.Name = "TabInserimentoDati"
        Me.TabInserimentoDati.Size = New System.Drawing.Size(562, 293)
        Me.TabInserimentoDati.TabIndex = 1
        Me.TabInserimentoDati.zEnabled = True
        Me.TabInserimentoDati.zText = "TabInserimentoDati"
        Me.TabInserimentoDati.zVisible = True
        '
        'MessageList
        '
        Me.MessageList.Location = New System.Drawing.Point(12, 50)
        Me.MessageList.Name = "MessageList"
        Me.MessageList.Size = New System.Drawing.Size(542, 180)
        Me.MessageList.TabIndex = 5
        Me.MessageList.Text = ""
        Me.MessageList.ReadOnly = True
        Me.MessageList.BackColor = Color.White
        '
        'InputTextBox
        '
        Me.InputTextBox.Location = New System.Drawing.Point(12, 240)
        Me.InputTextBox.Name = "InputTextBox"
        Me.InputTextBox.Size = New System.Drawing.Size(470, 20)
        Me.InputTextBox.TabIndex = 6
        AddHandler Me.InputTextBox.KeyDown, AddressOf InputTextBox_KeyDown
        '
        'SendButton
        '
        Me.SendButton.Location = New System.Drawing.Point(488, 238)
        Me.SendButton.Name = "SendButton"
        Me.SendButton.Size = New System.Drawing.Size(75, 23)
        Me.SendButton.TabIndex = 7
        Me.SendButton.Text = "Send"
        Me.SendButton.UseVisualStyleBackColor = True
        AddHandler Me.SendButton.Click, AddressOf SendButton_Click
        '
        'Chat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(566, 316)
        Me.Controls.Add(Me.SendButton)
        Me.Controls.Add(Me.InputTextBox)
        Me.Controls.Add(Me.MessageList)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Chat"
        Me.Text = "Tabella Vettori per Emissione DDT e Fatture Accompagnatorie"
        Me.TabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
