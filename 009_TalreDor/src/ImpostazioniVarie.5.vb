Imports TalreDor.Ge

Partial Public Class ImpostazioniVarie
    Inherits System.Windows.Forms.Form

    Private Sub PSalvaImpostazioni_Click(sender As System.Object, e As System.EventArgs) Handles PSalvaImpostazioni.Click
        Dim XPiva As String
        XPiva = Ge.ReadINIfile(db, "DatiDitta", "piva", "")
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
        If Me.PaRagSoc.Value = "" Then AvvertimentoDt &= vbNewLine & "- Manca ragione sociale"
        If Me.PaIndirizzo.Value = "" Then AvvertimentoDt &= vbNewLine & "- Manca indirizzo"
        If Me.PaCap.Value = "" Then AvvertimentoDt &= vbNewLine & "- Manca cap"
        If Me.PaLocalita.Value = "" Then AvvertimentoDt &= vbNewLine & "- Manca Localita"
        If Me.PaProv.Value = "" Then AvvertimentoDt &= vbNewLine & "- Manca provincia"
        If Me.CodFiscDatiTrasm.Value = "" Then AvvertimentoDt &= vbNewLine & "- Nella casella: " & vbNewLine & CodFiscDatiTrasm.zCaption & vbNewLine & "bisogna inserire un codice fiscale (quello dell'azienda o, per alcune piattaforme quello indicato dal fornitore del servizio)"
        If Me.IscrizRea.Value <> "" Then
            ' The REA registration is expected as a two-letter province code immediately followed
            ' by the number. For example, "RM123456" splits into "RM" and "123456".
            Dim StPr As String = Me.IscrizRea.Value.ToString.Substring(0, 2)
            Dim StNumIscrRea As String = Me.IscrizRea.Value.ToString.Substring(2)
            If Not db.Esiste("Province", "Cod", StPr) Then AvvertimentoDt &= vbNewLine & "- " & IscrizRea.zCaption & " provincia errata"
            If Not IsNumeric(StNumIscrRea) Then AvvertimentoDt &= vbNewLine & "- " & IscrizRea.zCaption & " numero errato (è necessario inserirlo di seguito alla provincia senza spazi, trattini, ecc."
        End If

        ' OrElse skips the dialog when there are no warnings. Answering "No" skips the whole save
        ' and leaves the form open.
        If AvvertimentoDt = "" OrElse MsgBox(AvvertimentoDt & vbNewLine & vbNewLine & "proseguo ugualmente?", MsgBoxStyle.Information Or MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

            If TipoDocPerSegnaDdtFatt.Value <> "" Then
                ' The chosen document type must have its SegnaDdtFatt flag set in the tipifatture
                ' table. Otherwise the save stops here, still before the transaction.
                Dim segnequiv As Object = db.RicTabN("tipifatture", "SegnaDdtFatt", "cod", TipoDocPerSegnaDdtFatt.Value)
                If segnequiv <> True Then
                    MsgBox(TipoDocPerSegnaDdtFatt.zCaption + ":" + vbNewLine + " il tipo " + TipoDocPerSegnaDdtFatt.Value + vbNewLine + " nelle impostazioni tipo documento deve avere la spunta nella apposita casella", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
            End If

            Me.Cursor = Cursors.WaitCursor
            ' From here to TransactionCommit, all updates to the anni table go through one
            ' transaction on db.
            db.TransactionBegin()
            ' Monthly VAT is stored as IvaTrimestrale=false. Any other choice is saved as
            ' quarterly.
            If OptMensile.Checked = True Then
                db.Execute("update anni set IvaTrimestrale=false where " & Cw("Anno", "=", AnnoX.Value), True)
            Else
                db.Execute("update anni set IvaTrimestrale=true where " & Cw("Anno", "=", AnnoX.Value), True)
            End If

            If OptRivaSingoli.Checked = True Then
                db.Execute("update anni set RivaSingoli=true where " & Cw("Anno", "=", AnnoX.Value), True)
            Else
                db.Execute("update anni set RivaSingoli=false where " & Cw("Anno", "=", AnnoX.Value), True)
            End If
            ' Ordinary accounting is stored as Semplif=false. Otherwise the year is marked
            ' simplified.
            If OptOrdinaria.Checked = True Then
                db.Execute("update anni set Semplif=false where " & Cw("Anno", "=", AnnoX.Value), True)
            Else
                db.Execute("update anni set Semplif=true where " & Cw("Anno", "=", AnnoX.Value), True)
            End If

            db.Execute("update anni set " & Cw("RegimeDiCassa", "=", RegimeDiCassa.Value) & "  where " & Cw("Anno", "=", AnnoX.Value), True)

            ' Int drops the decimals, so 33.7 is saved as 33.
            db.Execute("update anni set PercProrata=" & Int(PercProRata.Value) & " where " & Cw("Anno", "=", AnnoX.Value), True)
            db.Execute("update anni set " & Cw("Prorata", "=", ProRata.Value) & " where " & Cw("Anno", "=", AnnoX.Value), True)

            ' Only one year may be the default. All flags are cleared first, then this year is
            ' set. When the box is unchecked, nothing is changed, so an existing default, even
            ' this year's, stays as it is.
            If Me.AnnoPredef.Value = True Then
                db.Execute("update anni set predef=false where 1=1", True)
                db.Execute("update anni set " & Cw("predef", "=", AnnoPredef.Value) & "  where " & Cw("Anno", "=", AnnoX.Value), True)
            End If

            db.Execute("update anni set " & Cw("Solare", "=", UgualeAnnoSolare.Value) & "  where " & Cw("Anno", "=", AnnoX.Value), True)

            WriteINIfile(db, "DatiDitta", "DatiDitta", DatiDitta.Value.ToString())
            WriteINIfile(db, "DatiDitta", "piva", Piva.Value.ToString())
            WriteINIfile(db, "DatiDitta", "codfisc", CodFisc.Value.ToString())

            ' Checkbox-style options are stored as numbers through Val.
            WriteINIfile(db, "Varie", "ClPr", Val(ClPr.Value))
            WriteINIfile(db, "Varie", "Contenitori", Val(Contenitori.Value))
            WriteINIfile(db, "RegistrazioniPagamento", "CkNoDescrScad", Val(CkNoDescrScad.Value))
            WriteINIfile(db, "Varie", "DtConsPrevInColonna", Val(DtConsPrevInColonna.Value))
            WriteINIfile(db, "ScaricoDocumenti", "NoSegnalazDatiTrasp", Val(NoSegnalazDatiTrasp.Value))
            WriteINIfile(db, "Varie", "IvaPerCassa", Val(IvaPerCassa.Value))
            WriteINIfile(db, "Varie", "Magazzini", Val(Magazzini.Value))
            WriteINIfile(db, "RegFatture", "NonSegnaloSeRigaHaScaricatoOrdine", Val(NonSegnaloSeRigaHaScaricatoOrdine.Value))
            WriteINIfile(db, "ImportFattXml", "CodNuoviSoggettiUgualeRifAmm", Val(CodNuoviSoggettiUgualeRifAmm.Value))
            WriteINIfile(db, "ImportFattXml", "ImportMassivaDefinitiva", Val(ImportMassivaDefinitiva.Value))
            WriteINIfile(db, "ImportFattXml", "UsoCodIvaPredefPerImportXml", Val(UsoCodIvaPredefPerImportXml.Value))
            WriteINIfile(db, "ImportFattXml", "UsoCodIvaPredefPerImportXmlRicevute", Val(UsoCodIvaPredefPerImportXmlRicevute.Value))
            WriteINIfile(db, "ImportFattXml", "NoAggiornoAutoApprFattXmlEmesse", Val(NoAggiornoAutoApprFattXmlEmesse.Value))
            WriteINIfile(db, "RegFatture", "VisualizzoPanelUmx", Val(VisualizzoPanelUmx.Value))
            WriteINIfile(db, "Varie", "ByteFattXmlNelDB", Val(ByteFattXmlNelDB.Value))
            WriteINIfile(db, "Varie", "ByteFilesImmaginiNelDb", Val(ByteFilesImmaginiNelDb.Value))

            IscrizRea.Value = IscrizRea.Value.ToString.Replace(" ", "")



            WriteINIfile(db, "DatiDitta", "piva", Piva.Value.ToString())
            WriteINIfile(db, "DatiDitta", "codfisc", CodFisc.Value.ToString())
            WriteINIfile(db, "DatiDitta", "PaRagSoc", Me.PaRagSoc.Value)
            WriteINIfile(db, "DatiDitta", "PaIndirizzo", Me.PaIndirizzo.Value)
            WriteINIfile(db, "DatiDitta", "PaCap", Me.PaCap.Value)
            WriteINIfile(db, "DatiDitta", "PaLocalita", Me.PaLocalita.Value)
            WriteINIfile(db, "DatiDitta", "PaProv", Me.PaProv.Value)
            WriteINIfile(db, "DatiDitta", "PaNazioneCed", Me.PaNazioneCed.Value)
            WriteINIfile(db, "DatiDitta", "IscrizRea", Me.IscrizRea.Value)
            WriteINIfile(db, "DatiDitta", "RegimeFiscale", Me.RegimeFiscale.Value)
            WriteINIfile(db, "DatiDitta", "CapitaleSociale", Me.CapitaleSociale.Value)
            WriteINIfile(db, "DatiDitta", "SocioUnico", Me.SocioUnico.Value)
            WriteINIfile(db, "DatiDitta", "DittaInLiquidazione", Val(Me.DittaInLiquidazione.Value))
            WriteINIfile(db, "DatiDitta", "CodFiscDatiTrasm", CodFiscDatiTrasm.Value.ToString())
            WriteINIfile(db, "DatiDitta", "DenominazioneTerzo", Me.DenominazioneTerzo.Value)
            WriteINIfile(db, "DatiDitta", "PivaTerzo", Me.PivaTerzo.Value)
            WriteINIfile(db, "DatiDitta", "CodFiscTerzo", Me.CodFiscTerzo.Value)
            WriteINIfile(db, "DatiDitta", "SoggettoEmittente", Me.SoggettoEmittente.Value)
            WriteINIfile(db, "DatiDitta", "SpostaCartContabilizzate", Val(Me.SpostaCartContabilizzate.Value))
            WriteINIfile(db, "DatiDitta", "NonDataRegAuto", Val(Me.NonDataRegAuto.Value))
            WriteINIfile(db, "RegFatture", "VisualizzoSdi", Val(Me.VisualizzoSdi.Value))
            WriteINIfile(db, "Varie", "OpenSSL", Val(Me.OpenSSL.Value))
            WriteINIfile(db, "DatiDitta", "Partner", Val(Me.Partner.Value))
            WriteINIfile(db, "DatiDitta", "ClientID", Me.ClientID.Value)
            WriteINIfile(db, "DatiDitta", "Username", Me.Username.Value)
            ' Passwords are taken from Text and trimmed, so leading and trailing spaces are never
            ' stored.
            WriteINIfile(db, "DatiDitta", "Password", Me.Password.Text.Trim())
            WriteINIfile(db, "DatiDitta", "SftpUserName", Me.SftpUserName.Value)
            WriteINIfile(db, "DatiDitta", "sftpPassword", Me.SftpPassword.Text.Trim)
            WriteINIfile(db, "DatiDitta", "SftpIP", Me.SftpIP.Value)
            WriteINIfile(db, "DatiDitta", "Demo", Val(Me.Demo.Value))
            WriteINIfile(db, "RegFatture", "NomenclaturaAe", Val(Me.NomenclaturaAe.Value))
            WriteINIfile(db, "RegFatture", "NoNumDataNelNomeFile", Val(Me.NoNumDataNelNomeFile.Value))
            WriteINIfile(db, "RegFatture", "XmlMinuscolo", Val(Me.XmlMinuscolo.Value))
            WriteINIfile(db, "RegFatture", "EscludoRIgheDescrittive", Val(Me.EscludoRIgheDescrittive.Value))
            WriteINIfile(db, "RegFatture", "NoDatiDdtSeTd01", Val(Me.NoDatiDdtSeTd01.Value))
            WriteINIfile(db, "RegFatture", "No1310", Val(Me.No1310.Value))
            WriteINIfile(db, "RegFatture", "VisXmlFuori", Val(Me.VisXmlFuori.Value))
            WriteINIfile(db, "RegFatture", "NoRefreshFattureInviateAutomatico", Val(Me.NoRefreshFattureInviateAutomatico.Value))

            ValutaScelteHtmlPdf()

            WriteINIfile(db, "DatiDitta", "EmailMittente", Me.EmailMittente.Value.ToString())
            WriteINIfile(db, "DatiDitta", "TelMittente", Me.TelMittente.Value.ToString())
            WriteINIfile(db, "DatiDitta", "CodiceTipoPredef", Me.CodiceTipoPredef.Value.ToString())
            WriteINIfile(db, "DatiDitta", "codfiscIntermediario", Me.CodFiscIntermediario.Value.ToString())
            WriteINIfile(db, "DatiDitta", "CodFiscDichiarante", Me.CodFiscDichiarante.Value.ToString())
            WriteINIfile(db, "DatiDitta", "DataInizioMovMag", Me.DataInizioMovMag.Value.ToString())
            WriteINIfile(db, "DatiDitta", "DtInizioRegimeDiCassa", Me.DtInizioRegimeDiCassa.Value.ToString())
            'CU
            WriteINIfile(db, "DatiCU", "CuCodFiscFornitore", Me.CuCodFiscFornitore.Value.ToString())
            WriteINIfile(db, "DatiCU", "CuCodFiscSostituto", Me.CuCodFiscSostituto.Value.ToString())
            WriteINIfile(db, "DatiCU", "CuDenominazione", Me.CuDenominazione.Value.ToString())
            WriteINIfile(db, "DatiCU", "CuCognome", Me.CuCognome.Value.ToString())
            WriteINIfile(db, "DatiCU", "CuNome", Me.CuNome.Value.ToString())
            WriteINIfile(db, "DatiCU", "CuIndirizzoSostituto", Me.CuIndirizzoLocSostituto.Value.ToString())
            WriteINIfile(db, "DatiCU", "CuCapSostituto", Me.CuCapSostituto.Value.ToString())
            WriteINIfile(db, "DatiCU", "CuCodAttivita", Me.CuCodAttivita.Value.ToString())
            WriteINIfile(db, "DatiCU", "CuComuneSostituto", Me.CuComuneSostituto.Value.ToString())
            WriteINIfile(db, "DatiCU", "CuProvSostituto", Me.CuProvSostituto.Value.ToString())
            WriteINIfile(db, "DatiCU", "CuCodFiscIntermediario", Me.CuCodFiscIntermediario.Value.ToString())
            WriteINIfile(db, "DatiCU", "CuCodFiscRappresentante", Me.CuCodFiscRappresentante.Value.ToString())
            WriteINIfile(db, "DatiCU", "CuCodiceCarica", Me.CuCodiceCaricaRappresentante.Value.ToString())
            WriteINIfile(db, "DatiCU", "CuCodFiscDichiarante", Me.CuCodFiscDichiarante.Value.ToString())
            WriteINIfile(db, "DatiCU", "CuCognomeRappresentante", Me.CuCognomeRappresentante.Value.ToString())
            WriteINIfile(db, "DatiCU", "CuNomeRappresentante", Me.CuNomeRappresentante.Value.ToString())

            WriteINIfile(db, "DatiDitta", "UtenteFunzioniPersonalizzate", Me.UtenteFunzioniPersonalizzate.Value.ToString())
            WriteINIfile(db, "DatiDitta", "CodiceAttivita", Me.CodAttivita.Value.ToString())
            WriteINIfile(db, "DatiDitta", "EmailDesktopMittente", Me.EmailDesktopMittente.Value.ToString())
            WriteINIfile(db, "Varie", "DataStampa", Val(Me.DataStampa.Value))
            WriteINIfile(db, "Varie", "IvaAutotrasportatori", Val(Me.IvaAutotrasportatori.Value))
            WriteINIfile(db, "ImpostazioniVarie", "TipoDocPerSegnaDdtFatt", Me.TipoDocPerSegnaDdtFatt.Value.ToString())

            db.TransactionCommit()
            Me.Cursor = Cursors.Default

            MsgBox("impostazioni salvate", MsgBoxStyle.Information)
            ' Once a year is saved as default, its checkbox is disabled. It can stop being the
            ' default only when another year is saved as default.
            If Me.AnnoPredef.Value = True Then
                AnnoPredef.Enabled = False
            Else
                AnnoPredef.Enabled = True
            End If
            Me.Close()
        End If
    End Sub

End Class
