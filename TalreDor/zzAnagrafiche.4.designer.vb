Partial Class zzAnagrafiche
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(zzAnagrafiche))
        Me.McHelp1.Size = New System.Drawing.Size(415, 40)
        Me.McHelp1.TabIndex = 59
        Me.McHelp1.TabStop = False
        Me.McHelp1.zCaption = "clicca quì per istruzioni su xxxxx dddddd fffff"
        Me.McHelp1.zDimensione = BrariZa.Varie.Dimensioni.doppiaRiga
        Me.McHelp1.zFileDaAprire = "zzAnagrafiche-McHelp.html"
        '
        'CFPX
        '
        Me.CFPX.BackColor = System.Drawing.Color.Transparent
        Me.CFPX.Location = New System.Drawing.Point(16, 88)
        Me.CFPX.Name = "CFPX"
        Me.CFPX.Size = New System.Drawing.Size(411, 27)
        Me.CFPX.TabIndex = 2
        Me.CFPX.Value = ""
        Me.CFPX.zAllineaDx = False
        Me.CFPX.zCaption = "Selezionare CLIENTI o FORNITORI"
        Me.CFPX.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.CFPX.zLunLabel = 250
        Me.CFPX.zNomeCampoField = ""
        Me.CFPX.zPriorita = 0
        Me.CFPX.zRecordSource = "select * from CFP Where Tutti=0 and cod<>'P'"
        Me.CFPX.zRsData = ""
        Me.CFPX.zT1Invisible = False
        '
        'Frame5
        '
        Me.Frame5.Controls.Add(Me.pVisualizza)
        Me.Frame5.Controls.Add(Me.pStampa)
        Me.Frame5.Controls.Add(Me.Label2)
        Me.Frame5.Controls.Add(Me.OptPerRagSoc)
        Me.Frame5.Controls.Add(Me.OptPerCod)
        Me.Frame5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.Location = New System.Drawing.Point(13, 319)
        Me.Frame5.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Size = New System.Drawing.Size(674, 71)
        Me.Frame5.TabIndex = 8
        Me.Frame5.zCaption = "Stampa elenco "
        Me.Frame5.zColore = System.Drawing.Color.Transparent
        Me.Frame5.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame5.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.zSpessoreBordo = 1
        Me.Frame5.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame5.zTred = False
        '
        'pVisualizza
        '
        Me.pVisualizza.AutoSize = True
        Me.pVisualizza.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pVisualizza.ForeColor = System.Drawing.Color.Blue
        Me.pVisualizza.Location = New System.Drawing.Point(344, 33)
        Me.pVisualizza.Name = "pVisualizza"
        Me.pVisualizza.Size = New System.Drawing.Size(195, 25)
        Me.pVisualizza.TabIndex = 530
        Me.pVisualizza.TabStop = False
        Me.pVisualizza.Text = "visualizza su griglia o esporta xls"
        Me.pVisualizza.UseVisualStyleBackColor = True
        '
        'pStampa
        '
        Me.pStampa.AutoSize = True
        Me.pStampa.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pStampa.ForeColor = System.Drawing.Color.Blue
        Me.pStampa.Location = New System.Drawing.Point(152, 33)
        Me.pStampa.Name = "pStampa"
        Me.pStampa.Size = New System.Drawing.Size(186, 25)
        Me.pStampa.TabIndex = 529
        Me.pStampa.TabStop = False
        Me.pStampa.Text = "stampa "
        Me.pStampa.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(109, 16)
        Me.Label2.TabIndex = 68
        Me.Label2.Text = "ordnamento per: "
        '
        'OptPerRagSoc
        '
        Me.OptPerRagSoc.AutoSize = True
        Me.OptPerRagSoc.Location = New System.Drawing.Point(80, 33)
        Me.OptPerRagSoc.Name = "OptPerRagSoc"
        Me.OptPerRagSoc.Size = New System.Drawing.Size(60, 20)
        Me.OptPerRagSoc.TabIndex = 10
        Me.OptPerRagSoc.TabStop = True
        Me.OptPerRagSoc.Text = "nome"
        Me.OptPerRagSoc.UseVisualStyleBackColor = True
        '
        'OptPerCod
        '
        Me.OptPerCod.AutoSize = True
        Me.OptPerCod.Checked = True
        Me.OptPerCod.Location = New System.Drawing.Point(7, 33)
        Me.OptPerCod.Name = "OptPerCod"
        Me.OptPerCod.Size = New System.Drawing.Size(67, 20)
        Me.OptPerCod.TabIndex = 9
        Me.OptPerCod.TabStop = True
        Me.OptPerCod.Text = "codice"
        Me.OptPerCod.UseVisualStyleBackColor = True
        '
        'FrameImpostazioniAnagrafica
        '
        Me.FrameImpostazioniAnagrafica.Controls.Add(Me.CodificaAutoCliFor)
        Me.FrameImpostazioniAnagrafica.Controls.Add(Me.PConfermaImpostazioniAnagrafica)
        Me.FrameImpostazioniAnagrafica.Controls.Add(Me.CodificaAutoCliForLunCod)
        Me.FrameImpostazioniAnagrafica.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameImpostazioniAnagrafica.Location = New System.Drawing.Point(7, 495)
        Me.FrameImpostazioniAnagrafica.Margin = New System.Windows.Forms.Padding(4)
        Me.FrameImpostazioniAnagrafica.Name = "FrameImpostazioniAnagrafica"
        Me.FrameImpostazioniAnagrafica.Size = New System.Drawing.Size(480, 43)
        Me.FrameImpostazioniAnagrafica.TabIndex = 12
        Me.FrameImpostazioniAnagrafica.zCaption = "Impostazioni"
        Me.FrameImpostazioniAnagrafica.zColore = System.Drawing.Color.Transparent
        Me.FrameImpostazioniAnagrafica.zColoreLabel = System.Drawing.Color.LightSlateGray
        Me.FrameImpostazioniAnagrafica.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameImpostazioniAnagrafica.zSpessoreBordo = 1
        Me.FrameImpostazioniAnagrafica.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.FrameImpostazioniAnagrafica.zTred = False
        '
        'CodificaAutoCliFor
        '
        Me.CodificaAutoCliFor.BackColor = System.Drawing.Color.Transparent
        Me.CodificaAutoCliFor.Location = New System.Drawing.Point(10, 12)
        Me.CodificaAutoCliFor.Name = "CodificaAutoCliFor"
        Me.CodificaAutoCliFor.Size = New System.Drawing.Size(190, 23)
        Me.CodificaAutoCliFor.TabIndex = 13
        Me.CodificaAutoCliFor.Value = ""
        Me.CodificaAutoCliFor.zAllineaDx = False
        Me.CodificaAutoCliFor.zCaption = "Codifica automatica clienti e fornitori"
        Me.CodificaAutoCliFor.zColoreBlu = False
        Me.CodificaAutoCliFor.zDimensione = BrariZa.Varie.Dimensioni.Stretta
        Me.CodificaAutoCliFor.zLunLabel = 100
        Me.CodificaAutoCliFor.zMaiuscolo = False
        Me.CodificaAutoCliFor.zMaxDecimali = -1
        Me.CodificaAutoCliFor.zMaxLength = 32767
        Me.CodificaAutoCliFor.zMultiLine = False
        Me.CodificaAutoCliFor.zNomeCampoField = Nothing
        Me.CodificaAutoCliFor.zNumDecimali = 2
        Me.CodificaAutoCliFor.zPriorita = 0
        Me.CodificaAutoCliFor.zRsData = ""
        Me.CodificaAutoCliFor.zTipo = GetType(Boolean)
        Me.CodificaAutoCliFor.zToolTipDescrizione = Nothing
        '
        'PConfermaImpostazioniAnagrafica
        '
        Me.PConfermaImpostazioniAnagrafica.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.PConfermaImpostazioniAnagrafica.ForeColor = System.Drawing.Color.Black
        Me.PConfermaImpostazioniAnagrafica.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PConfermaImpostazioniAnagrafica.Location = New System.Drawing.Point(341, 12)
        Me.PConfermaImpostazioniAnagrafica.Name = "PConfermaImpostazioniAnagrafica"
        Me.PConfermaImpostazioniAnagrafica.Size = New System.Drawing.Size(124, 23)
        Me.PConfermaImpostazioniAnagrafica.TabIndex = 15
        Me.PConfermaImpostazioniAnagrafica.Text = "Conferma impostazoni"
        Me.PConfermaImpostazioniAnagrafica.UseVisualStyleBackColor = True
        Me.PConfermaImpostazioniAnagrafica.zTipo = BrariZa.Bottone.TipiBottone.SoloTesto
        Me.PConfermaImpostazioniAnagrafica.zTred = False
        '
        'CodificaAutoCliForLunCod
        '
        Me.CodificaAutoCliForLunCod.BackColor = System.Drawing.Color.Transparent
        Me.CodificaAutoCliForLunCod.Location = New System.Drawing.Point(196, 15)
        Me.CodificaAutoCliForLunCod.Name = "CodificaAutoCliForLunCod"
        Me.CodificaAutoCliForLunCod.Size = New System.Drawing.Size(130, 20)
        Me.CodificaAutoCliForLunCod.TabIndex = 14
        Me.CodificaAutoCliForLunCod.Value = ""
        Me.CodificaAutoCliForLunCod.zAllineaDx = True
        Me.CodificaAutoCliForLunCod.zCaption = "lunghezza codice"
        Me.CodificaAutoCliForLunCod.zColoreBlu = False
        Me.CodificaAutoCliForLunCod.zDimensione = BrariZa.Varie.Dimensioni.Stretta
        Me.CodificaAutoCliForLunCod.zLunLabel = 100
        Me.CodificaAutoCliForLunCod.zMaiuscolo = False
        Me.CodificaAutoCliForLunCod.zMaxDecimali = -1
        Me.CodificaAutoCliForLunCod.zMaxLength = 32767
        Me.CodificaAutoCliForLunCod.zMultiLine = False
        Me.CodificaAutoCliForLunCod.zNomeCampoField = Nothing
        Me.CodificaAutoCliForLunCod.zNumDecimali = 2
        Me.CodificaAutoCliForLunCod.zPriorita = 0
        Me.CodificaAutoCliForLunCod.zRsData = ""
        Me.CodificaAutoCliForLunCod.zTipo = GetType(Short)
        Me.CodificaAutoCliForLunCod.zToolTipDescrizione = Nothing
        '
        'Frame3
        '
        Me.Frame3.Controls.Add(Me.Rt1)
        Me.Frame3.Controls.Add(Me.PApri)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.Location = New System.Drawing.Point(13, 209)
        Me.Frame3.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(674, 86)
        Me.Frame3.TabIndex = 5
        Me.Frame3.zCaption = ""
        Me.Frame3.zColore = System.Drawing.Color.Transparent
        Me.Frame3.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame3.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.zSpessoreBordo = 1
        Me.Frame3.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame3.zTred = False
        '
        'Rt1
        '
        Me.Rt1.BackColor = System.Drawing.Color.Transparent
        Me.Rt1.Location = New System.Drawing.Point(15, 13)
        Me.Rt1.Margin = New System.Windows.Forms.Padding(4)
        Me.Rt1.Name = "Rt1"
        Me.Rt1.Size = New System.Drawing.Size(592, 24)
        Me.Rt1.TabIndex = 6
        Me.Rt1.Value = ""
        Me.Rt1.zAllineaDx = False
        Me.Rt1.zCaption = "Codice"
        Me.Rt1.zColoreBlu = False
        Me.Rt1.zDimensione = BrariZa.Varie.Dimensioni.Normale
        Me.Rt1.zEsceAncheSeNonEsiste = False
        Me.Rt1.zEventoBinocolo = False
        Me.Rt1.zINIfile = ""
        Me.Rt1.zLunCod = 90
        Me.Rt1.zLunLabel = 70
        Me.Rt1.zMaiuscolo = True
        Me.Rt1.zMaxLength = 32767
        Me.Rt1.zNomeCampoDescr = "RagSoc1"
        Me.Rt1.zNomeCampoDescr1 = ""
        Me.Rt1.zNomeCampoField = Nothing
        Me.Rt1.zNomeCampoIngresso = "Cod"
        Me.Rt1.zObbligatorio = False
        Me.Rt1.zOrderBy = "Cod"
        Me.Rt1.zOrdineDescrescente = False
        Me.Rt1.zPriorita = 0
        Me.Rt1.zRecordSource = ""
        Me.Rt1.zRsData = ""
        Me.Rt1.zSt = Nothing
        Me.Rt1.zTipo = GetType(String)
        Me.Rt1.zTitolo = ""
        Me.Rt1.zToolTipDescrizione = Nothing
        Me.Rt1.zTrePt = False
        '
        'PApri
        '
        Me.PApri.AutoSize = True
        Me.PApri.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PApri.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PApri.ForeColor = System.Drawing.Color.Blue
        Me.PApri.Image = CType(resources.GetObject("PApri.Image"), System.Drawing.Image)
        Me.PApri.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PApri.Location = New System.Drawing.Point(15, 44)
        Me.PApri.Name = "PApri"
        Me.PApri.Size = New System.Drawing.Size(71, 33)
        Me.PApri.TabIndex = 7
        Me.PApri.Text = "Apri"
        Me.PApri.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PApri.UseVisualStyleBackColor = True
        Me.PApri.zTipo = BrariZa.Bottone.TipiBottone.ConImmagine
        Me.PApri.zTred = False
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.PNuovo)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.Location = New System.Drawing.Point(13, 132)
        Me.Frame1.Margin = New System.Windows.Forms.Padding(4)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(674, 51)
        Me.Frame1.TabIndex = 3
        Me.Frame1.zCaption = ""
        Me.Frame1.zColore = System.Drawing.Color.Transparent
        Me.Frame1.zColoreLabel = System.Drawing.Color.Blue
        Me.Frame1.zFontCaption = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Frame1.zSpessoreBordo = 1
        Me.Frame1.zStileBordo = System.Drawing.Drawing2D.DashStyle.Solid
        Me.Frame1.zTred = False
        '
        'PNuovo
        '
        Me.PNuovo.AutoSize = True
        Me.PNuovo.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PNuovo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PNuovo.ForeColor = System.Drawing.Color.Blue
        Me.PNuovo.Image = CType(resources.GetObject("PNuovo.Image"), System.Drawing.Image)
        Me.PNuovo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.PNuovo.Location = New System.Drawing.Point(7, 12)
        Me.PNuovo.Name = "PNuovo"
        Me.PNuovo.Size = New System.Drawing.Size(88, 33)
        Me.PNuovo.TabIndex = 4
        Me.PNuovo.Text = "Nuovo"
        Me.PNuovo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PNuovo.UseVisualStyleBackColor = True
        Me.PNuovo.zTipo = BrariZa.Bottone.TipiBottone.Nuovo
        Me.PNuovo.zTred = False
        '
        'zzAnagrafiche
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(946, 593)
        Me.Controls.Add(Me.TabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, 16)
        Me.MaximizeBox = False
        Me.Name = "zzAnagrafiche"
        Me.Tag = "NOTAB"
        Me.Text = "Anagrafica clienti e fornitori"
        Me.TabControl1.ResumeLayout(False)
        Me.TabInserimentoDati.ResumeLayout(False)
        Me.TabInserimentoDati.PerformLayout()
        Me.TabControlInserimentoDati.ResumeLayout(False)
        Me.TabDati2.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.FrameIndirizzi.ResumeLayout(False)
        Me.FrameRigaX.ResumeLayout(False)
        Me.TabDati1.ResumeLayout(False)
        Me.Frame99.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.FrameNote.ResumeLayout(False)
        Me.FrameRigaNote.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.TabDati5.ResumeLayout(False)
        Me.Frame11.ResumeLayout(False)
        Me.Frame10.ResumeLayout(False)
        Me.Frame6.ResumeLayout(False)
        Me.Frame7.ResumeLayout(False)
        Me.TabDati4.ResumeLayout(False)
        Me.Frame8.ResumeLayout(False)
        Me.FrameAutoAppr.ResumeLayout(False)
        Me.FrameRigaAutoAppr.ResumeLayout(False)
        Me.TabDati3.ResumeLayout(False)
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Frame9.ResumeLayout(False)
        Me.TabNuovoApri.ResumeLayout(False)
        Me.Frame5.ResumeLayout(False)
        Me.Frame5.PerformLayout()
        Me.FrameImpostazioniAnagrafica.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
