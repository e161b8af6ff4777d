Imports TalreDor.Ge

Partial Public Class ImpostazioniVarie
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs in a fixed order: confirmations and checks first, then one transaction that writes the
    ''' year's flags to the anni table and the company and program settings through Ge.WriteINIfile,
    ''' then commit and close. The REA check and the TipoDocPerSegnaDdtFatt check can also stop the
    ''' save, and both run before TransactionBegin, so no path that exits early has written
    ''' anything.
    ''' </summary>
    Private Sub PSalvaImpostazioni_Click(sender As System.Object, e As System.EventArgs) Handles PSalvaImpostazioni.Click
        Dim XPiva As String
        ' The stored VAT number defaults to an empty string, so the first save, when none is
        ' stored yet, never asks about a change.
        XPiva = Ge.ReadINIfile(db, "DatiDitta", "piva", "")
        ' AndAlso stops the comparison when nothing is stored yet. Any difference from the stored
        ' text counts as a change, even one that only adds a space.
        If XPiva <> "" AndAlso Piva.Value <> XPiva Then
            If MsgBox("La partita iva è stata modificata:" & vbNewLine & "i precedenti documenti sono stati " &
                      "registrati con la precedente partita iva!" & vbNewLine & "proseguo ugualmente ?", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then
                ' Every check that exits here runs before the transaction starts, so cancelling
                ' leaves the database and settings untouched.
                Exit Sub
            End If
        End If
        ' A percentage without pro-rata is rejected rather than zeroed silently. The user must
        ' clear it before saving.
        If ProRata.Value = False And PercProRata.Value <> 0 Then
            ' The message has no style argument, so it shows with the default OK button only.
            MsgBox("Se non è selezionato ProRata la percentuale detraibilità acquisti deve essere impostata=0")
            Exit Sub
        End If
        ' Cash regime and ordinary accounting are mutually exclusive. The two options are checked
        ' together, before any write.
        If RegimeDiCassa.Value = True And OptOrdinaria.Checked Then
            MsgBox("Non è possibile selezionare 'regime di cassa' e 'contabilità ordinaria'", vbInformation)
            Exit Sub
        End If
        ' Confirmation is asked only when the checkbox differs from RegimeDiCassaPrec. Saving
        ' without touching it asks nothing.
        If RegimeDiCassa.Value <> RegimeDiCassaPrec Then
            If MsgBox("E'stata selezionata/deselezionata la casella 'Regime di cassa'" & vbNewLine & "si vuole confermare la selezione?", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then
                Exit Sub
            End If
        End If
        ' This reminder appears on every save while cash regime is checked, not only when it is
        ' first switched on.
        If RegimeDiCassa.Value = True Then
            MsgBox("E'stata selezionata la casella 'Regime di cassa'" & vbNewLine &
                   vbNewLine & "1) verificare che sulle causali relative ad incassi e pagamenti sia correttamente impostato 'IN'=incasso oppure 'PA'=pagamento" &
                   vbNewLine & "2) per registrare gli incassi e pagamenti non utilizzare la schermata 'registrazioni non iva' " &
                   vbNewLine & "ma utilizzare le apposite funzioni (registrazione pagamento contestuale alla fattura, registrazione con scarico fatture, registrazione con scarico scadenze)", MsgBoxStyle.Information)
        End If

        ' Warnings are appended one per line. An empty string after the checks means nothing is
        ' missing, and no dialog is shown.
        Dim AvvertimentoDt As String = ""
        ' Each missing field below adds its own line. For example, an empty address and an empty
        ' province give two lines in one dialog.
        If Me.PaRagSoc.Value = "" Then AvvertimentoDt &= vbNewLine & "- Manca ragione sociale"
        If Me.PaIndirizzo.Value = "" Then AvvertimentoDt &= vbNewLine & "- Manca indirizzo"
        If Me.PaCap.Value = "" Then AvvertimentoDt &= vbNewLine & "- Manca cap"
        If Me.PaLocalita.Value = "" Then AvvertimentoDt &= vbNewLine & "- Manca Localita"
        If Me.PaProv.Value = "" Then AvvertimentoDt &= vbNewLine & "- Manca provincia"
        ' The text uses the control's zCaption, so the message names the box exactly as the form
        ' labels it.
        If Me.CodFiscDatiTrasm.Value = "" Then AvvertimentoDt &= vbNewLine & "- Nella casella: " & vbNewLine & CodFiscDatiTrasm.zCaption & vbNewLine & "bisogna inserire un codice fiscale (quello dell'azienda o, per alcune piattaforme quello indicato dal fornitore del servizio)"
        ' An empty REA field is not checked at all and produces no warning.
        If Me.IscrizRea.Value <> "" Then
            ' The REA registration is expected as a two-letter province code immediately followed
            ' by the number. For example, "RM123456" splits into "RM" and "123456".
            Dim StPr As String = Mid(Me.IscrizRea.Value.ToString, 1, 2)
            ' Mid with start 3 returns everything after the province code. A value of two
            ' characters or fewer gives an empty string, which IsNumeric rejects, so "RM" alone is
            ' reported as a wrong number.
            Dim StNumIscrRea As String = Mid(Me.IscrizRea.Value.ToString, 3)
            ' The two leading characters must match a Cod in the Province table. The check runs on
            ' the value as typed, before spaces are removed further down, so "R M123" fails here.
            If Not db.Esiste("Province", "Cod", StPr) Then AvvertimentoDt &= vbNewLine & "- " & IscrizRea.zCaption & " provincia errata"
            If Not IsNumeric(StNumIscrRea) Then AvvertimentoDt &= vbNewLine & "- " & IscrizRea.zCaption & " numero errato (è necessario inserirlo di seguito alla provincia senza spazi, trattini, ecc."
        End If

        ' OrElse skips the dialog when there are no warnings. Answering "No" skips the whole save
        ' and leaves the form open.
        If AvvertimentoDt = "" OrElse MsgBox(AvvertimentoDt & vbNewLine & vbNewLine & "proseguo ugualmente?", MsgBoxStyle.Information Or MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

            ' An empty document type skips this check entirely.
            If TipoDocPerSegnaDdtFatt.Value <> "" Then
                ' The chosen document type must have its SegnaDdtFatt flag set in the tipifatture
                ' table. Otherwise the save stops here, still before the transaction.
                Dim segnequiv As Object = db.RicTabN("tipifatture", "SegnaDdtFatt", "cod", TipoDocPerSegnaDdtFatt.Value)
                ' Only a stored value equal to True lets the save go on. Any other value shows the
                ' message and stops.
                If segnequiv <> True Then
                    MsgBox(TipoDocPerSegnaDdtFatt.zCaption + ":" + vbNewLine + " il tipo " + TipoDocPerSegnaDdtFatt.Value + vbNewLine + " nelle impostazioni tipo documento deve avere la spunta nella apposita casella", MsgBoxStyle.Exclamation)
                    ' This exit happens before the wait cursor is set, so the cursor needs no
                    ' restoring.
                    Exit Sub
                End If
            End If

            ' The wait cursor is set back to Default only after the commit.
            Me.Cursor = Cursors.WaitCursor
            ' From here to TransactionCommit, all updates to the anni table go through one
            ' transaction on db.
            db.TransactionBegin()
            ' Monthly VAT is stored as IvaTrimestrale=false. Any other choice is saved as
            ' quarterly.
            If OptMensile.Checked = True Then
                ' Every anni update in this method is limited by Ge.Cw to the year shown in AnnoX,
                ' so other years keep their own settings.
                db.Execute("update anni set IvaTrimestrale=false where " & Ge.Cw("Anno", "=", AnnoX.Value), True)
            Else
                db.Execute("update anni set IvaTrimestrale=true where " & Ge.Cw("Anno", "=", AnnoX.Value), True)
            End If

            If OptRivaSingoli.Checked = True Then
                ' As with the VAT period, the option choice maps to one boolean column:
                ' RivaSingoli is true only when OptRivaSingoli is checked.
                db.Execute("update anni set RivaSingoli=true where " & Ge.Cw("Anno", "=", AnnoX.Value), True)
            Else
                db.Execute("update anni set RivaSingoli=false where " & Ge.Cw("Anno", "=", AnnoX.Value), True)
            End If
            ' Ordinary accounting is stored as Semplif=false. Otherwise the year is marked
            ' simplified.
            If OptOrdinaria.Checked = True Then
                db.Execute("update anni set Semplif=false where " & Ge.Cw("Anno", "=", AnnoX.Value), True)
            Else
                db.Execute("update anni set Semplif=true where " & Ge.Cw("Anno", "=", AnnoX.Value), True)
            End If

            ' Ge.Cw also builds the SET part here, so the checkbox value is written directly. For
            ' example, an unchecked box stores RegimeDiCassa false for the year.
            db.Execute("update anni set " & Ge.Cw("RegimeDiCassa", "=", RegimeDiCassa.Value) & "  where " & Ge.Cw("Anno", "=", AnnoX.Value), True)

            ' Int drops the decimals, so 33.7 is saved as 33.
            db.Execute("update anni set PercProrata=" & Int(PercProRata.Value) & " where " & Ge.Cw("Anno", "=", AnnoX.Value), True)
            ' Prorata is written after PercProrata. The check near the top already ensures that a
            ' year without pro-rata gets a percentage of 0.
            db.Execute("update anni set " & Ge.Cw("Prorata", "=", ProRata.Value) & " where " & Ge.Cw("Anno", "=", AnnoX.Value), True)

            ' Only one year may be the default. All flags are cleared first, then this year is
            ' set. When the box is unchecked, nothing is changed, so an existing default, even
            ' this year's, stays as it is.
            If Me.AnnoPredef.Value = True Then
                ' The condition 1=1 matches every row, so no other year stays marked as default.
                db.Execute("update anni set predef=false where 1=1", True)
                ' The checkbox is True inside this branch, so this sets predef true for AnnoX
                ' only.
                db.Execute("update anni set " & Ge.Cw("predef", "=", AnnoPredef.Value) & "  where " & Ge.Cw("Anno", "=", AnnoX.Value), True)
            End If

            ' Solare is written on every save, whatever its previous value.
            db.Execute("update anni set " & Ge.Cw("Solare", "=", UgualeAnnoSolare.Value) & "  where " & Ge.Cw("Anno", "=", AnnoX.Value), True)

            ' From here on, settings are stored by section and key through Ge.WriteINIfile with
            ' the same db object used for the anni updates.
            Ge.WriteINIfile(db, "DatiDitta", "DatiDitta", DatiDitta.Value.ToString())
            Ge.WriteINIfile(db, "DatiDitta", "piva", Piva.Value.ToString())
            Ge.WriteINIfile(db, "DatiDitta", "codfisc", CodFisc.Value.ToString())

            ' Checkbox-style options are stored as numbers through Val.
            Ge.WriteINIfile(db, "Varie", "ClPr", Val(ClPr.Value))
            ' Val turns the control value into a number, so these keys hold numeric text rather
            ' than the control's own text.
            Ge.WriteINIfile(db, "Varie", "Contenitori", Val(Contenitori.Value))
            Ge.WriteINIfile(db, "RegistrazioniPagamento", "CkNoDescrScad", Val(CkNoDescrScad.Value))
            Ge.WriteINIfile(db, "Varie", "DtConsPrevInColonna", Val(DtConsPrevInColonna.Value))
            Ge.WriteINIfile(db, "ScaricoDocumenti", "NoSegnalazDatiTrasp", Val(NoSegnalazDatiTrasp.Value))
            Ge.WriteINIfile(db, "Varie", "IvaPerCassa", Val(IvaPerCassa.Value))
            Ge.WriteINIfile(db, "Varie", "Magazzini", Val(Magazzini.Value))
            Ge.WriteINIfile(db, "RegFatture", "NonSegnaloSeRigaHaScaricatoOrdine", Val(NonSegnaloSeRigaHaScaricatoOrdine.Value))
            Ge.WriteINIfile(db, "ImportFattXml", "CodNuoviSoggettiUgualeRifAmm", Val(CodNuoviSoggettiUgualeRifAmm.Value))
            Ge.WriteINIfile(db, "ImportFattXml", "ImportMassivaDefinitiva", Val(ImportMassivaDefinitiva.Value))
            Ge.WriteINIfile(db, "ImportFattXml", "UsoCodIvaPredefPerImportXml", Val(UsoCodIvaPredefPerImportXml.Value))
            Ge.WriteINIfile(db, "ImportFattXml", "UsoCodIvaPredefPerImportXmlRicevute", Val(UsoCodIvaPredefPerImportXmlRicevute.Value))
            Ge.WriteINIfile(db, "ImportFattXml", "NoAggiornoAutoApprFattXmlEmesse", Val(NoAggiornoAutoApprFattXmlEmesse.Value))
            Ge.WriteINIfile(db, "RegFatture", "VisualizzoPanelUmx", Val(VisualizzoPanelUmx.Value))
            Ge.WriteINIfile(db, "Varie", "ByteFattXmlNelDB", Val(ByteFattXmlNelDB.Value))
            Ge.WriteINIfile(db, "Varie", "ByteFilesImmaginiNelDb", Val(ByteFilesImmaginiNelDb.Value))

            ' Spaces are removed from the REA value before it is stored a few lines below. It is
            ' written back into the control, so the form also shows the compacted value. For
            ' example, "RM 123456" is saved as "RM123456".
            IscrizRea.Value = IscrizRea.Value.ToString.Replace(" ", "")



            ' piva and codfisc are written a second time with the same values already used above,
            ' so the stored result does not change.
            Ge.WriteINIfile(db, "DatiDitta", "piva", Piva.Value.ToString())
            Ge.WriteINIfile(db, "DatiDitta", "codfisc", CodFisc.Value.ToString())
            Ge.WriteINIfile(db, "DatiDitta", "PaRagSoc", Me.PaRagSoc.Value)
            Ge.WriteINIfile(db, "DatiDitta", "PaIndirizzo", Me.PaIndirizzo.Value)
            Ge.WriteINIfile(db, "DatiDitta", "PaCap", Me.PaCap.Value)
            Ge.WriteINIfile(db, "DatiDitta", "PaLocalita", Me.PaLocalita.Value)
            Ge.WriteINIfile(db, "DatiDitta", "PaProv", Me.PaProv.Value)
            Ge.WriteINIfile(db, "DatiDitta", "PaNazioneCed", Me.PaNazioneCed.Value)
            Ge.WriteINIfile(db, "DatiDitta", "IscrizRea", Me.IscrizRea.Value)
            Ge.WriteINIfile(db, "DatiDitta", "RegimeFiscale", Me.RegimeFiscale.Value)
            Ge.WriteINIfile(db, "DatiDitta", "CapitaleSociale", Me.CapitaleSociale.Value)
            Ge.WriteINIfile(db, "DatiDitta", "SocioUnico", Me.SocioUnico.Value)
            ' DittaInLiquidazione goes through Val like the other options, while the text fields
            ' around it are stored as they are.
            Ge.WriteINIfile(db, "DatiDitta", "DittaInLiquidazione", Val(Me.DittaInLiquidazione.Value))
            Ge.WriteINIfile(db, "DatiDitta", "CodFiscDatiTrasm", CodFiscDatiTrasm.Value.ToString())
            Ge.WriteINIfile(db, "DatiDitta", "DenominazioneTerzo", Me.DenominazioneTerzo.Value)
            Ge.WriteINIfile(db, "DatiDitta", "PivaTerzo", Me.PivaTerzo.Value)
            Ge.WriteINIfile(db, "DatiDitta", "CodFiscTerzo", Me.CodFiscTerzo.Value)
            Ge.WriteINIfile(db, "DatiDitta", "SoggettoEmittente", Me.SoggettoEmittente.Value)
            Ge.WriteINIfile(db, "DatiDitta", "SpostaCartContabilizzate", Val(Me.SpostaCartContabilizzate.Value))
            Ge.WriteINIfile(db, "DatiDitta", "NonDataRegAuto", Val(Me.NonDataRegAuto.Value))
            Ge.WriteINIfile(db, "RegFatture", "VisualizzoSdi", Val(Me.VisualizzoSdi.Value))
            Ge.WriteINIfile(db, "Varie", "OpenSSL", Val(Me.OpenSSL.Value))
            Ge.WriteINIfile(db, "DatiDitta", "Partner", Val(Me.Partner.Value))
            ' ClientID and Username are read from Value, not from Text like the passwords, so they
            ' are not trimmed.
            Ge.WriteINIfile(db, "DatiDitta", "ClientID", Me.ClientID.Value)
            Ge.WriteINIfile(db, "DatiDitta", "Username", Me.Username.Value)
            ' Passwords are taken from Text and trimmed, so leading and trailing spaces are never
            ' stored.
            Ge.WriteINIfile(db, "DatiDitta", "Password", Me.Password.Text.Trim())
            Ge.WriteINIfile(db, "DatiDitta", "SftpUserName", Me.SftpUserName.Value)
            ' The key is spelled sftpPassword here, while the control is SftpPassword. Code that
            ' reads it back must use the key exactly as written here.
            Ge.WriteINIfile(db, "DatiDitta", "sftpPassword", Me.SftpPassword.Text.Trim)
            Ge.WriteINIfile(db, "DatiDitta", "SftpIP", Me.SftpIP.Value)
            Ge.WriteINIfile(db, "DatiDitta", "Demo", Val(Me.Demo.Value))
            Ge.WriteINIfile(db, "RegFatture", "NomenclaturaAe", Val(Me.NomenclaturaAe.Value))
            Ge.WriteINIfile(db, "RegFatture", "NoNumDataNelNomeFile", Val(Me.NoNumDataNelNomeFile.Value))
            Ge.WriteINIfile(db, "RegFatture", "XmlMinuscolo", Val(Me.XmlMinuscolo.Value))
            Ge.WriteINIfile(db, "RegFatture", "EscludoRIgheDescrittive", Val(Me.EscludoRIgheDescrittive.Value))
            Ge.WriteINIfile(db, "RegFatture", "NoDatiDdtSeTd01", Val(Me.NoDatiDdtSeTd01.Value))
            Ge.WriteINIfile(db, "RegFatture", "No1310", Val(Me.No1310.Value))
            Ge.WriteINIfile(db, "RegFatture", "VisXmlFuori", Val(Me.VisXmlFuori.Value))
            Ge.WriteINIfile(db, "RegFatture", "NoRefreshFattureInviateAutomatico", Val(Me.NoRefreshFattureInviateAutomatico.Value))

            ' ValutaScelteHtmlPdf runs between the INI writes, inside the open transaction and
            ' before TransactionCommit.
            ValutaScelteHtmlPdf()

            Ge.WriteINIfile(db, "DatiDitta", "EmailMittente", Me.EmailMittente.Value.ToString())
            Ge.WriteINIfile(db, "DatiDitta", "TelMittente", Me.TelMittente.Value.ToString())
            Ge.WriteINIfile(db, "DatiDitta", "CodiceTipoPredef", Me.CodiceTipoPredef.Value.ToString())
            ' The key is codfiscIntermediario with a lowercase start, not the control's name.
            ' Readers must use the key as written.
            Ge.WriteINIfile(db, "DatiDitta", "codfiscIntermediario", Me.CodFiscIntermediario.Value.ToString())
            Ge.WriteINIfile(db, "DatiDitta", "CodFiscDichiarante", Me.CodFiscDichiarante.Value.ToString())
            ' Both dates are stored as the text from ToString on the control value.
            Ge.WriteINIfile(db, "DatiDitta", "DataInizioMovMag", Me.DataInizioMovMag.Value.ToString())
            Ge.WriteINIfile(db, "DatiDitta", "DtInizioRegimeDiCassa", Me.DtInizioRegimeDiCassa.Value.ToString())
            'CU
            Ge.WriteINIfile(db, "DatiCU", "CuCodFiscFornitore", Me.CuCodFiscFornitore.Value.ToString())
            Ge.WriteINIfile(db, "DatiCU", "CuCodFiscSostituto", Me.CuCodFiscSostituto.Value.ToString())
            Ge.WriteINIfile(db, "DatiCU", "CuDenominazione", Me.CuDenominazione.Value.ToString())
            Ge.WriteINIfile(db, "DatiCU", "CuCognome", Me.CuCognome.Value.ToString())
            Ge.WriteINIfile(db, "DatiCU", "CuNome", Me.CuNome.Value.ToString())
            ' The key CuIndirizzoSostituto is filled from the control CuIndirizzoLocSostituto.
            ' Keys and control names do not always match.
            Ge.WriteINIfile(db, "DatiCU", "CuIndirizzoSostituto", Me.CuIndirizzoLocSostituto.Value.ToString())
            Ge.WriteINIfile(db, "DatiCU", "CuCapSostituto", Me.CuCapSostituto.Value.ToString())
            Ge.WriteINIfile(db, "DatiCU", "CuCodAttivita", Me.CuCodAttivita.Value.ToString())
            Ge.WriteINIfile(db, "DatiCU", "CuComuneSostituto", Me.CuComuneSostituto.Value.ToString())
            Ge.WriteINIfile(db, "DatiCU", "CuProvSostituto", Me.CuProvSostituto.Value.ToString())
            Ge.WriteINIfile(db, "DatiCU", "CuCodFiscIntermediario", Me.CuCodFiscIntermediario.Value.ToString())
            Ge.WriteINIfile(db, "DatiCU", "CuCodFiscRappresentante", Me.CuCodFiscRappresentante.Value.ToString())
            ' Here too the key (CuCodiceCarica) is shorter than the control name
            ' (CuCodiceCaricaRappresentante).
            Ge.WriteINIfile(db, "DatiCU", "CuCodiceCarica", Me.CuCodiceCaricaRappresentante.Value.ToString())
            Ge.WriteINIfile(db, "DatiCU", "CuCodFiscDichiarante", Me.CuCodFiscDichiarante.Value.ToString())
            Ge.WriteINIfile(db, "DatiCU", "CuCognomeRappresentante", Me.CuCognomeRappresentante.Value.ToString())
            Ge.WriteINIfile(db, "DatiCU", "CuNomeRappresentante", Me.CuNomeRappresentante.Value.ToString())

            Ge.WriteINIfile(db, "DatiDitta", "UtenteFunzioniPersonalizzate", Me.UtenteFunzioniPersonalizzate.Value.ToString())
            ' The key is CodiceAttivita, while the control is CodAttivita.
            Ge.WriteINIfile(db, "DatiDitta", "CodiceAttivita", Me.CodAttivita.Value.ToString())
            Ge.WriteINIfile(db, "DatiDitta", "EmailDesktopMittente", Me.EmailDesktopMittente.Value.ToString())
            Ge.WriteINIfile(db, "Varie", "DataStampa", Val(Me.DataStampa.Value))
            Ge.WriteINIfile(db, "Varie", "IvaAutotrasportatori", Val(Me.IvaAutotrasportatori.Value))
            ' This is the value checked against tipifatture before the transaction. It is stored
            ' under its own ImpostazioniVarie section, not under DatiDitta or Varie.
            Ge.WriteINIfile(db, "ImpostazioniVarie", "TipoDocPerSegnaDdtFatt", Me.TipoDocPerSegnaDdtFatt.Value.ToString())

            ' The anni updates above become permanent only here, together, after every write in
            ' the block has run.
            db.TransactionCommit()
            Me.Cursor = Cursors.Default

            ' The confirmation appears only after the commit, so it is shown only once everything
            ' has been written.
            MsgBox("impostazioni salvate", MsgBoxStyle.Information)
            ' Once a year is saved as default, its checkbox is disabled. It can stop being the
            ' default only when another year is saved as default.
            If Me.AnnoPredef.Value = True Then
                ' The flag is read again after the save. Once a year is saved as default, its box
                ' cannot be changed from this form.
                AnnoPredef.Enabled = False
            Else
                AnnoPredef.Enabled = True
            End If
            ' The form closes only on this fully confirmed path. Every earlier exit, and a No on
            ' the warnings dialog, leaves it open for correction.
            Me.Close()
        End If
    End Sub

End Class
