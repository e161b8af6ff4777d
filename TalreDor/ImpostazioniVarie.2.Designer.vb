Partial Class ImpostazioniVarie
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ImpostazioniVarie))
        '
        'pScaricaImmagine
        '
        Me.pScaricaImmagine.Location = New System.Drawing.Point(65, 193)
        Me.pScaricaImmagine.Name = "pScaricaImmagine"
        Me.pScaricaImmagine.Size = New System.Drawing.Size(182, 24)
        Me.pScaricaImmagine.TabIndex = 743
        Me.pScaricaImmagine.Text = "Scarica Immagine su file"
        Me.pScaricaImmagine.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pScaricaImmagine.UseVisualStyleBackColor = True
        '
        'LabelPathCompleto
        '
        Me.LabelPathCompleto.AutoSize = True
        Me.LabelPathCompleto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.LabelPathCompleto.ForeColor = System.Drawing.Color.Black
        Me.LabelPathCompleto.Location = New System.Drawing.Point(248, 26)
        Me.LabelPathCompleto.Name = "LabelPathCompleto"
        Me.LabelPathCompleto.Size = New System.Drawing.Size(99, 13)
        Me.LabelPathCompleto.TabIndex = 742
        Me.LabelPathCompleto.Text = "LabelPathCompleto"
        Me.LabelPathCompleto.zDimensione = BrariZa.Varie.Dimensioni.Normal
        '
        'LabelNomeFile
        '
        Me.LabelNomeFile.AutoSize = True
        Me.LabelNomeFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.LabelNomeFile.ForeColor = System.Drawing.Color.Black
        Me.LabelNomeFile.Location = New System.Drawing.Point(62, 26)
        Me.LabelNomeFile.Name = "LabelNomeFile"
        Me.LabelNomeFile.Size = New System.Drawing.Size(77, 13)
        Me.LabelNomeFile.TabIndex = 741
        Me.LabelNomeFile.Text = "LabelNomeFile"
        Me.LabelNomeFile.zDimensione = BrariZa.Varie.Dimensioni.Normal
        '
        'Tab1
        '
        Me.Tab1.BackColor = System.Drawing.Color.AntiqueWhite
        Me.Tab1.Controls.Add(Me.pSalvaImmagineSemplice)
        Me.Tab1.Controls.Add(Me.P3)
        Me.Tab1.Controls.Add(Me.DatiDittaIntXX)
        Me.Tab1.Controls.Add(Me.CodFiscIntXX)
        Me.Tab1.Controls.Add(Me.PivaIntXX)
        Me.Tab1.Controls.Add(Me.AltroIntXX)
        Me.Tab1.Controls.Add(Me.LabelMultiLine3)
        Me.Tab1.Location = New System.Drawing.Point(4, 24)
        Me.Tab1.Name = "Tab1"
        Me.Tab1.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab1.Size = New System.Drawing.Size(834, 286)
        Me.Tab1.TabIndex = 1
        Me.Tab1.Text = "Crea immagine"
        '
        'pSalvaImmagineSemplice
        '
        Me.pSalvaImmagineSemplice.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pSalvaImmagineSemplice.ForeColor = System.Drawing.Color.Blue
        Me.pSalvaImmagineSemplice.Location = New System.Drawing.Point(110, 257)
        Me.pSalvaImmagineSemplice.Name = "pSalvaImmagineSemplice"
        Me.pSalvaImmagineSemplice.Size = New System.Drawing.Size(182, 24)
        Me.pSalvaImmagineSemplice.TabIndex = 744
        Me.pSalvaImmagineSemplice.Text = "Carica immagine"
        Me.pSalvaImmagineSemplice.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pSalvaImmagineSemplice.UseVisualStyleBackColor = True
        '
        'P3
        '
        Me.P3.BackColor = System.Drawing.Color.White
        Me.P3.Location = New System.Drawing.Point(110, 106)
        Me.P3.Name = "P3"
        Me.P3.Size = New System.Drawing.Size(667, 145)
        Me.P3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.P3.TabIndex = 741
        Me.P3.TabStop = False
        '
        'DatiDittaIntXX
        '
        Me.DatiDittaIntXX.BackColor = System.Drawing.Color.Transparent
        Me.DatiDittaIntXX.Location = New System.Drawing.Point(6, 46)
        Me.DatiDittaIntXX.Name = "DatiDittaIntXX"
        Me.DatiDittaIntXX.Size = New System.Drawing.Size(347, 56)
        Me.DatiDittaIntXX.TabIndex = 92
        Me.DatiDittaIntXX.Value = ""
        Me.DatiDittaIntXX.zAllineaDx = False
        Me.DatiDittaIntXX.zCaption = "ragione sociale, indirizzo, località"
        Me.DatiDittaIntXX.zColoreBlu = False
        Me.DatiDittaIntXX.zDimensione = BrariZa.Varie.Dimensioni.Normal
        Me.DatiDittaIntXX.zLunLabel = 80
        Me.DatiDittaIntXX.zMaiuscolo = False
        Me.DatiDittaIntXX.zMaxDecimali = -1
        Me.DatiDittaIntXX.zMaxLength = 32767
        Me.DatiDittaIntXX.zMultiLine = True
        Me.DatiDittaIntXX.zNomeCampoField = Nothing
        Me.DatiDittaIntXX.zNumDecimali = 2
        Me.DatiDittaIntXX.zPriorita = 0
        Me.DatiDittaIntXX.zRsData = ""
        Me.DatiDittaIntXX.zTipo = GetType(String)
        Me.DatiDittaIntXX.zToolTipDescrizione = Nothing
        '
        'CodFiscIntXX
        '
        Me.CodFiscIntXX.BackColor = System.Drawing.Color.Transparent
        Me.CodFiscIntXX.Location = New System.Drawing.Point(359, 79)
        Me.CodFiscIntXX.Name = "CodFiscIntXX"
        Me.CodFiscIntXX.Size = New System.Drawing.Size(169, 23)
        Me.CodFiscIntXX.TabIndex = 94
        Me.CodFiscIntXX.Value = ""
        Me.CodFiscIntXX.zAllineaDx = False
        Me.CodFiscIntXX.zCaption = "Cod.Fisc."
        Me.CodFiscIntXX.zColoreBlu = False
        Me.CodFiscIntXX.zDimensione = BrariZa.Varie.Dimensioni.Normal
        Me.CodFiscIntXX.zLunLabel = 50
        Me.CodFiscIntXX.zMaiuscolo = False
        Me.CodFiscIntXX.zMaxDecimali = -1
        Me.CodFiscIntXX.zMaxLength = 16
        Me.CodFiscIntXX.zMultiLine = False
        Me.CodFiscIntXX.zNomeCampoField = Nothing
        Me.CodFiscIntXX.zNumDecimali = 2
        Me.CodFiscIntXX.zPriorita = 0
        Me.CodFiscIntXX.zRsData = ""
        Me.CodFiscIntXX.zTipo = GetType(String)
        Me.CodFiscIntXX.zToolTipDescrizione = Nothing
        '
        'PivaIntXX
        '
        Me.PivaIntXX.BackColor = System.Drawing.Color.Transparent
        Me.PivaIntXX.Location = New System.Drawing.Point(359, 50)
        Me.PivaIntXX.Name = "PivaIntXX"
        Me.PivaIntXX.Size = New System.Drawing.Size(137, 23)
        Me.PivaIntXX.TabIndex = 93
        Me.PivaIntXX.Value = ""
        Me.PivaIntXX.zAllineaDx = False
        Me.PivaIntXX.zCaption = "P.Iva"
        Me.PivaIntXX.zColoreBlu = False
        Me.PivaIntXX.zDimensione = BrariZa.Varie.Dimensioni.Normal
        Me.PivaIntXX.zLunLabel = 50
        Me.PivaIntXX.zMaiuscolo = False
        Me.PivaIntXX.zMaxDecimali = -1
        Me.PivaIntXX.zMaxLength = 16
        Me.PivaIntXX.zMultiLine = False
        Me.PivaIntXX.zNomeCampoField = Nothing
        Me.PivaIntXX.zNumDecimali = 2
        Me.PivaIntXX.zPriorita = 0
        Me.PivaIntXX.zRsData = ""
        Me.PivaIntXX.zTipo = GetType(String)
        Me.PivaIntXX.zToolTipDescrizione = Nothing
        '
        'AltroIntXX
        '
        Me.AltroIntXX.BackColor = System.Drawing.Color.Transparent
        Me.AltroIntXX.Location = New System.Drawing.Point(520, 48)
        Me.AltroIntXX.Name = "AltroIntXX"
        Me.AltroIntXX.Size = New System.Drawing.Size(297, 56)
        Me.AltroIntXX.TabIndex = 95
        Me.AltroIntXX.Value = ""
        Me.AltroIntXX.zAllineaDx = False
        Me.AltroIntXX.zCaption = "Altro"
        Me.AltroIntXX.zColoreBlu = False
        Me.AltroIntXX.zDimensione = BrariZa.Varie.Dimensioni.Normal
        Me.AltroIntXX.zLunLabel = 30
        Me.AltroIntXX.zMaiuscolo = False
        Me.AltroIntXX.zMaxDecimali = -1
        Me.AltroIntXX.zMaxLength = 32767
        Me.AltroIntXX.zMultiLine = True
        Me.AltroIntXX.zNomeCampoField = Nothing
        Me.AltroIntXX.zNumDecimali = 2
        Me.AltroIntXX.zPriorita = 0
        Me.AltroIntXX.zRsData = ""
        Me.AltroIntXX.zTipo = GetType(String)
        Me.AltroIntXX.zToolTipDescrizione = Nothing
        '
        'LabelMultiLine3
        '
        Me.LabelMultiLine3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelMultiLine3.Location = New System.Drawing.Point(6, 6)
        Me.LabelMultiLine3.Name = "LabelMultiLine3"
        Me.LabelMultiLine3.Size = New System.Drawing.Size(822, 49)
        Me.LabelMultiLine3.TabIndex = 747
        Me.LabelMultiLine3.zBackColor = System.Drawing.Color.AntiqueWhite
        Me.LabelMultiLine3.zDimensione = BrariZa.Varie.Dimensioni.Normal
        Me.LabelMultiLine3.zText = resources.GetString("LabelMultiLine3.zText")
        Me.LabelMultiLine3.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'pInserisciNuovaImm
        '
        Me.pInserisciNuovaImm.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pInserisciNuovaImm.ForeColor = System.Drawing.Color.Blue
        Me.pInserisciNuovaImm.Location = New System.Drawing.Point(106, 161)
        Me.pInserisciNuovaImm.Name = "pInserisciNuovaImm"
        Me.pInserisciNuovaImm.Size = New System.Drawing.Size(114, 42)
        Me.pInserisciNuovaImm.TabIndex = 739
        Me.pInserisciNuovaImm.Text = "Carica immagine da file"
        Me.pInserisciNuovaImm.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pInserisciNuovaImm.UseVisualStyleBackColor = True
        '
        'Label36
        '
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Label36.ForeColor = System.Drawing.Color.Blue
        Me.Label36.Location = New System.Drawing.Point(226, 141)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(443, 20)
        Me.Label36.TabIndex = 738
        Me.Label36.Text = "Elenco immagini (per visualizzare, scaricare o eliminare: click nella griglia sot" &
    "to)"
        Me.Label36.zDimensione = BrariZa.Varie.Dimensioni.Piccolo2
        '
        'pRefreshGrigliaImm
        '
        Me.pRefreshGrigliaImm.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pRefreshGrigliaImm.Location = New System.Drawing.Point(778, 230)
        Me.pRefreshGrigliaImm.Name = "pRefreshGrigliaImm"
        Me.pRefreshGrigliaImm.Size = New System.Drawing.Size(50, 19)
        Me.pRefreshGrigliaImm.TabIndex = 736
        Me.pRefreshGrigliaImm.Text = "refresh"
        Me.pRefreshGrigliaImm.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pRefreshGrigliaImm.UseVisualStyleBackColor = True
        '
        'LabelMultiLine1
        '
        Me.LabelMultiLine1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelMultiLine1.Location = New System.Drawing.Point(78, 23)
        Me.LabelMultiLine1.Name = "LabelMultiLine1"
        Me.LabelMultiLine1.Size = New System.Drawing.Size(829, 123)
        Me.LabelMultiLine1.TabIndex = 0
        Me.LabelMultiLine1.zBackColor = System.Drawing.SystemColors.Control
        Me.LabelMultiLine1.zDimensione = BrariZa.Varie.Dimensioni.Piccolo3
        Me.LabelMultiLine1.zText = resources.GetString("LabelMultiLine1.zText")
        Me.LabelMultiLine1.zTextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'McHelp7
        '
        Me.McHelp7.BackColor = System.Drawing.SystemColors.Control
        Me.McHelp7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.McHelp7.Location = New System.Drawing.Point(44, 20)
        Me.McHelp7.Name = "McHelp7"
        Me.McHelp7.Size = New System.Drawing.Size(33, 30)
        Me.McHelp7.TabIndex = 744
        Me.McHelp7.TabStop = False
        Me.McHelp7.zCaption = "Clicca quì per istruzioni sulla modifica intestazione documenti"
        Me.McHelp7.zDimensione = BrariZa.Varie.Dimensioni.Normal
        Me.McHelp7.zFileDaAprire = ""
        '
        'McTabPage1
        '
        Me.McTabPage1.Location = New System.Drawing.Point(2, 75)
        Me.McTabPage1.Name = "McTabPage1"
        Me.McTabPage1.Size = New System.Drawing.Size(958, 593)
        Me.McTabPage1.TabIndex = 0
        Me.McTabPage1.zEnabled = True
        Me.McTabPage1.zText = "."
        Me.McTabPage1.zVisible = False
        '
        'McTabPage5
        '
        Me.McTabPage5.Location = New System.Drawing.Point(2, 75)
        Me.McTabPage5.Name = "McTabPage5"
        Me.McTabPage5.Size = New System.Drawing.Size(958, 593)
        Me.McTabPage5.TabIndex = 4
        Me.McTabPage5.zEnabled = True
        Me.McTabPage5.zText = "."
        Me.McTabPage5.zVisible = False
        '
        'ImpostazioniVarie
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(985, 682)
        Me.Controls.Add(Me.McTab1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "ImpostazioniVarie"
        Me.Text = "Impostazioni"
        Me.McTab1.ResumeLayout(False)
        Me.McTabPage2.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.McTab2.ResumeLayout(False)
        Me.TabDatiVarie.ResumeLayout(False)
        Me.TabDatiDitta.ResumeLayout(False)
        Me.Frame13.ResumeLayout(False)
        Me.Frame11.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.TabDatiCU.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.TabDatiFattElettr.ResumeLayout(False)
        Me.Frame14.ResumeLayout(False)
        Me.Frame14.PerformLayout()
        Me.PanelUnipol.ResumeLayout(False)
        Me.PanelUnipol.PerformLayout()
        Me.McTabPage6.ResumeLayout(False)
        Me.Frame9.ResumeLayout(False)
        Me.Frame9.PerformLayout()
        Me.Frame5.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me.Frame4.ResumeLayout(False)
        Me.McTabPage3.ResumeLayout(False)
        Me.Frame6.ResumeLayout(False)
        Me.Frame8.ResumeLayout(False)
        Me.Frame8.PerformLayout()
        Me.Frame7.ResumeLayout(False)
        Me.Frame7.PerformLayout()
        CType(Me.P1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.McTabPage4.ResumeLayout(False)
        Me.TabControlImmagini.ResumeLayout(False)
        Me.Tab0.ResumeLayout(False)
        Me.Tab0.PerformLayout()
        CType(Me.P2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab1.ResumeLayout(False)
        CType(Me.P3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
