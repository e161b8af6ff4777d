' Imports every XML electronic invoice found in a chosen folder into the purchase-invoice
' register, one file at a time, by driving the same form fields and row-confirmation routines used
' for manual entry. Each file is read into an EngineXml.FatturaElettronica, and the supplier is
' created or updated. Header, body lines and at most one payment due date are then copied into the
' form, and the invoice is confirmed or discarded. Everything runs inside a single db transaction,
' which is rolled back for a simulated run or when nothing was imported, and committed otherwise.
' A text report accumulated in img is written to the user's Documents folder and opened at the
' end.
Imports TalreDor.FunzioniComuni

Imports System.IO
Imports System.Xml

Imports System.Math
Imports System.Convert


Partial Public Class RegFatture
    Inherits System.Windows.Forms.Form

    Private Sub ImportazioneFattureDaXml()
        ' The trace message names pConfermaImportazioneFattureDaXml while the running method is
        ' ImportazioneFattureDaXml.
        Track("", DbDitta, "RegFatture>pConfermaImportazioneFattureDaXml TipoDoc=" & TipoDocX.Value, Utility.OperazioneTracciatura.Elaborazione)
        ChiudeTabelle()
        Dim img As String = ""
        Dim tr = False
        Dim nProtIniz As Long = 0
        Dim nProtFin As Long = 0
        ' k counts processed files, but the value is never read afterwards.
        Dim k = 0
        If CartellaXml.Value = "" Then
            MsgBox("selezionare una  cartella", MsgBoxStyle.Information)
            Return
        End If
        ' The three checks below return before any state changes, so a missing or empty folder
        ' leaves the INI file, cursor and transaction untouched.
        If Not Ge.EsisteCartella(CartellaXml.Value) Then
            MsgBox("La cartella selezionata non esiste", MsgBoxStyle.Exclamation)
            Return
        End If
        Dim MyFiles As String() = Directory.GetFiles(CartellaXml.Value, "*.xml")

        If MyFiles.Length = 0 Then
            MsgBox("Nessun file XML trovato nella cartella.", MsgBoxStyle.Exclamation)
            Return
        End If
        ' The folder is stored in the INI file before the transaction starts, so it is remembered
        ' even if the import later fails or is rolled back.
        Ge.WriteINIfile(db, Name, "CartellaXmlImportazioneFatture", CartellaXml.Value)
        Me.Cursor = Cursors.WaitCursor
        ' One transaction spans every file; rejected invoices are cleaned up with explicit deletes
        ' inside it rather than by a per-file rollback.
        db.TransactionBegin()

        ' OperazAutomInCorso stays at 2 for the whole run and is reset to 0 both at the end and in
        ' the exception handler.
        OperazAutomInCorso = 2
        If OptImportazSimulata.Checked Then
            Simulata = True
            img = img & "Importazione SIMULATA fatture da files xml " & CodImportazione.Value & " cartella " & CartellaXml.Value
        Else
            Simulata = False
            img = img & "Importazione DEFINITIVA fatture da files xml " & CodImportazione.Value & " cartella " & CartellaXml.Value
        End If

        ' Rejection and warning lines in the report are marked with asterisks, which is what this
        ' heading points the reader to.
        img = img & vbCrLf & vbCrLf & "**** VERFIFICARE LE SEGNALAZIONI CON ASTERICHI *****" & vbCrLf

        ' Any exception from any file aborts the whole run: the transaction is rolled back, the
        ' articoli table is unlocked, the UI is reset and the exception is rethrown.
        Try
        For Each File As String In MyFiles
            k = k + 1
            LabelAvanzamentoImportaz.Text = "Importazione In corso ... " & File
            LabelAvanzamentoImportaz.Refresh()
            Using fesmp As New EngineXml.FatturaElettronica(File)
                img = img & vbCrLf & vbCrLf & "FILE: " & File
                ' svuota tutto
                PNuovo_Click(Nothing, Nothing)
                ' crea il fornitore in anagrafica se non esiste
                Dim psgn = ""
                ' Whenever an invoice is rejected, this method deletes the fatture_r and scadenze
                ' rows keyed by ArticoloX, calls FunzElimina and moves on to the next file; the
                ' same sequence repeats at every rejection point below.
                If Not FunzioniComuni.InserisciModificaFornitoreNuovo(fesmp, psgn, "", True, False, TipoRiva, ContoInte.Value, db) Then
                    CC(img, "****FATTURA NON IMPORTATA:  " & psgn)
                    db.Delete("fatture_r", "Articolo", ArticoloX.Value)
                    db.Delete("scadenze", "Articolo", ArticoloX.Value)

                    FunzElimina()
                    Continue For
                End If
                img = img & vbCrLf & psgn

                Dim dadocum As DateTime = fesmp.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.Data
                Data.Value = dadocum
                DtDoc.Value = dadocum
                NDoc.Value = fesmp.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.Numero
                ' This first Infodoc still carries the previous NProt value; it is only used if
                ' the Substring below fails, and it is rebuilt once NProt is set.
                Dim Infodoc As Object = " Fatt." & NDoc.Value & " del " & DtDoc.Value & " (nprot." & NProt.Value.ToString & ") "
                Try
                    ' The protocol is taken from characters 2 to 7 of the document number: for
                    ' example, "A000123X" gives Substring "000123" and NProt 123. A number shorter
                    ' than 7 characters makes Substring throw, and the whole number goes through
                    ' Val instead: "15" gives 15.
                    NProt.Value = Val(NDoc.Value.ToString.Substring(1, 6))
                Catch ex As Exception
                    img = img & vbCrLf & "****** " & Infodoc & " IL NUMERO FATTURA POTREBBE NON ESSERE NEL FORMATO PREVISTO"
                    NProt.Value = Val(NDoc.Value)
                End Try
                Infodoc = " Fatt." & NDoc.Value & " del " & DtDoc.Value & " (nprot." & NProt.Value.ToString & ") "
                ' A zero protocol also comes from Val on a non-numeric fallback: for example,
                ' "A15" gives 0 and the invoice is rejected.
                If NProt.Value = 0 Then
                    img = img & vbCrLf & "****FATTURA NON IMPORTATA: " & Infodoc & " n.fattura o n.protocollo = ZERO"
                    db.Delete("fatture_r", "Articolo", ArticoloX.Value)
                    db.Delete("scadenze", "Articolo", ArticoloX.Value)

                    FunzElimina()
                    Continue For
                End If
                ' A duplicate protocol is checked within the same Anno, riva and Est; the next
                ' check looks for a duplicate document number within Anno and riva only.
                If db.Esiste("articoli", "Anno", AnnoX.Value, "riva", RIvaX.Value, "NProt", NProt.Value, "Est", Est.Value) Then
                    img = img & vbCrLf & "****FATTURA NON IMPORTATA: " & Infodoc & " n.protocollo " & NProt.Value.ToString &
                           " GIA' ESISTENTE"
                    db.Delete("fatture_r", "Articolo", ArticoloX.Value)
                    db.Delete("scadenze", "Articolo", ArticoloX.Value)
                    FunzElimina()
                    Continue For
                End If
                If db.Esiste("articoli", "Anno", AnnoX.Value, "riva", RIvaX.Value, "NDoc", NDoc.Value) Then
                    img = img & vbCrLf & "****FATTURA NON IMPORTATA: " & Infodoc & " ndocumento " & NDoc.Value &
                           " GIA' ESISTENTE"
                    db.Delete("fatture_r", "Articolo", ArticoloX.Value)
                    db.Delete("scadenze", "Articolo", ArticoloX.Value)
                    FunzElimina()
                    Continue For
                End If
                ' The document date must fall in the year being worked on, so an invoice dated in
                ' the last days of the previous year is rejected here.
                If Year(Data.Value) <> AnnoX.Value Then
                    img = img & vbCrLf & "****FATTURA NON IMPORTATA: " & Infodoc & " la data " & CStr(Data.Value) &
                           " non è incusa nella anno " & CStr(AnnoX.Value)
                    db.Delete("fatture_r", "Articolo", ArticoloX.Value)
                    db.Delete("scadenze", "Articolo", ArticoloX.Value)
                    FunzElimina()
                    Continue For
                End If

                ' ========================= controllappre e segnala dati intestazione ===============================

                Dim causale = "" ' importa causale 

                ' All Causali entries are joined with single spaces between them and no leading or
                ' trailing space.
                For i = 0 To fesmp.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.Causali.Count - 1
                    If causale <> "" Then causale = causale & " "

                    causale = causale & fesmp.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.Causali(i)
                Next
                ' Longer text is cut to 250 characters and "..." is appended, so the stored
                ' causale can be up to 253 characters long.
                If causale.Length > 250 Then causale = causale.Substring(0, 250) & "..."

                ' inserire causale nella frase d'apertura ---------------------------------------------------
                If causale <> "" Then
                    PaCausale.Value = causale
                    PaForzare.Value = True
                End If


                Dim TipoDoc = fesmp.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.TipoDocumento
                ' Only TipoDocumento TD01 and TD04 pass; TD04 also sets NotaVar to "1", and the
                ' code is kept in Quadro.
                If TipoDoc <> "TD01" And TipoDoc <> "TD04" Then
                    img = img & vbCrLf & "****FATTURA NON IMPORTATA: " & Infodoc & "tipo documento non previsto: impossibile importare fattura"
                    db.Delete("fatture_r", "Articolo", ArticoloX.Value)
                    db.Delete("scadenze", "Articolo", ArticoloX.Value)
                    FunzElimina()

                    Continue For
                End If

                If TipoDoc = "TD04" Then
                    NotaVar.Value = "1"
                End If

                Quadro.Value = TipoDoc


                ' The declared document total is kept to be compared, after TotaliFattura, with
                ' the total computed from the imported lines.
                Dim impFor As Decimal = Val(fesmp.fatturaElettronicaBody.DatiGenerali.datiGeneraliDocumento.ImportoTotaleDocumento)

                ' 2) totale imponibile
                Dim ImportoCalcolato As Decimal = 0
                Dim rigaScartata As Boolean = False
                For i = 0 To fesmp.fatturaElettronicaBody.DatiDettaglioLinee.Count - 1
                    ' Each detail line opens a new body row on the form; the fields filled below
                    ' are committed by FunzConfermaRigaCorpo.
                    NuovaRigaCorpo = True
                    FunzNuovaRigaCorpo()
                    Dim conto = ContoCorpo.Value
                    CodiceRigaCorpo.Value = ""

                    ' The row code joins CodiceTipo and CodiceValore with "_" only when both are
                    ' present: for example, "EAN" and "123" give "EAN_123", while an empty
                    ' CodiceTipo gives just "123". The result is cut to 18 characters.
                    Dim xx = fesmp.fatturaElettronicaBody.DatiDettaglioLinee(i).CodiceTipo
                    If fesmp.fatturaElettronicaBody.DatiDettaglioLinee(i).CodiceValore <> "" Then
                        If xx <> "" Then xx = xx & "_"
                        xx = xx & fesmp.fatturaElettronicaBody.DatiDettaglioLinee(i).CodiceValore
                    End If
                    If xx.Length > 18 Then xx = xx.Substring(0, 18)
                    CodiceRigaCorpo.Value = xx

                    DescrizioneCorpo.Value = fesmp.fatturaElettronicaBody.DatiDettaglioLinee(i).Descrizione
                    UMCorpo.Value = fesmp.fatturaElettronicaBody.DatiDettaglioLinee(i).UnitaMisura
                    QuantitaCorpo.Value = Val(fesmp.fatturaElettronicaBody.DatiDettaglioLinee(i).Quantita)

                    PrezzoCorpo.Value = Val(fesmp.fatturaElettronicaBody.DatiDettaglioLinee(i).PrezzoUnitario)
                    ImportoCorpo.Value = Val(fesmp.fatturaElettronicaBody.DatiDettaglioLinee(i).PrezzoTotale)
                    ImportoCalcolato = ImportoCalcolato + ImportoCorpo.Value
                    ' A line with a Natura code is rejected before the rate check, so a VAT-exempt
                    ' line never reaches the rate mapping.
                    If fesmp.fatturaElettronicaBody.DatiDettaglioLinee(i).Natura <> "" Then
                        img = img & vbCrLf & "****FATTURA NON IMPORTATA: " & Infodoc & " non è previsto nell'importazione un apposito codice iva per fatture senza iva " & " (" & DescrizioneCorpo.Value & ")"
                        FunzEliminaRigaCorpo()
                        db.Delete("fatture_r", "Articolo", ArticoloX.Value)
                        db.Delete("scadenze", "Articolo", ArticoloX.Value)
                        FunzElimina()

                        rigaScartata = True
                        Exit For
                    End If
                    ' Only rates 22 and 10 are mapped, to CodIvaCorpo "22" and "10"; any other
                    ' rate, 0 included, rejects the whole invoice.
                    If Val(fesmp.fatturaElettronicaBody.DatiDettaglioLinee(i).AliquotaIVA) <> 22 And Val(fesmp.fatturaElettronicaBody.DatiDettaglioLinee(i).AliquotaIVA) <> 10 Then
                        img = img & vbCrLf & "****FATTURA NON IMPORTATA: " & Infodoc & " non è previsto nell'importazione un apposito codice iva per aliquota diversa da 22 o senza iva " & " (" & DescrizioneCorpo.Value & ")"
                        FunzEliminaRigaCorpo()
                        db.Delete("fatture_r", "Articolo", ArticoloX.Value)
                        db.Delete("scadenze", "Articolo", ArticoloX.Value)
                        FunzElimina()

                        rigaScartata = True
                        Exit For
                    End If

                    If Val(fesmp.fatturaElettronicaBody.DatiDettaglioLinee(i).AliquotaIVA) = 22 Then
                        CodIvaCorpo.Value = "22"
                    End If

                    If Val(fesmp.fatturaElettronicaBody.DatiDettaglioLinee(i).AliquotaIVA) = 10 Then
                        CodIvaCorpo.Value = "10"
                    End If

                    ' The ADG fields are overwritten only by non-empty values, so an earlier value
                    ' survives a line that leaves them blank.
                    If fesmp.fatturaElettronicaBody.DatiDettaglioLinee(i).TipoDato <> "" Then
                        ADG_TipoDato2.Value = fesmp.fatturaElettronicaBody.DatiDettaglioLinee(i).TipoDato
                    End If
                    If fesmp.fatturaElettronicaBody.DatiDettaglioLinee(i).RiferimentoTesto <> "" Then
                        ADG_RiferimentoTesto2.Value = fesmp.fatturaElettronicaBody.DatiDettaglioLinee(i).RiferimentoTesto
                    End If
                    If fesmp.fatturaElettronicaBody.DatiDettaglioLinee(i).RiferimentoData <> "" Then
                        ADG_RiferimentoData2.Value = fesmp.fatturaElettronicaBody.DatiDettaglioLinee(i).RiferimentoData
                    End If
                    Dim psgnr = ""
                    ' A return of 0 means the row was not inserted. psgnr can carry a message even
                    ' on success, and that message is then logged as a note.
                    If FunzConfermaRigaCorpo(Infodoc, False, psgnr, False, False) = 0 Then
                        img = img & vbCrLf & "****FATTURA NON IMPORTATA: " & Infodoc & psgnr & " impossibile inserire riga " & " (" & DescrizioneCorpo.Value & ")"
                        FunzEliminaRigaCorpo()
                        db.Delete("fatture_r", "Articolo", ArticoloX.Value)
                        db.Delete("scadenze", "Articolo", ArticoloX.Value)

                        FunzElimina()
                        rigaScartata = True
                        Exit For
                    End If
                    img = img & vbCrLf & "riga creata: " & CodiceRigaCorpo.Value & " " & DescrizioneCorpo.Value & " " & ImportoCorpo.Value.ToString
                    If psgnr <> "" Then
                        img = img & vbCrLf & Infodoc & psgnr & " (" & DescrizioneCorpo.Value & ")"
                    End If

                Next
                ' rigaScartata carries an inner-loop rejection out to the file loop. The cleanup
                ' has already run, so here the code only skips to the next file.
                If rigaScartata Then Continue For
                TotaliFattura()

                ' The comparison is an exact Decimal equality: for example, a declared 122.00
                ' against a computed 122.01 rejects the invoice.
                If impFor <> TotFat.Value Then
                    img = img & vbCrLf & Infodoc & "****FATTURA NON IMPORTATA: Il totale documento del record 20 " & impFor.ToString & " è diverso da somma importi+iva del record 25 " & TotFat.Value.ToString
                    db.Delete("fatture_r", "Articolo", ArticoloX.Value)
                    db.Delete("scadenze", "Articolo", ArticoloX.Value)

                    FunzElimina()
                    Continue For
                End If

                Dim CondPag = ""
                Dim ModPag As String = ""
                Dim imsca As Decimal = 0
                ' A due date is imported only when there is exactly one DatiPagamento holding
                ' exactly one dettaglioPagamento. With more than one, only a warning is logged and
                ' the invoice still goes on to confirmation.
                If fesmp.fatturaElettronicaBody.DatiPagamento.Count > 0 Then
                    If fesmp.fatturaElettronicaBody.DatiPagamento(0).dettaglioPagamento.Count > 0 Then
                        If fesmp.fatturaElettronicaBody.DatiPagamento.Count > 1 Or
                           fesmp.fatturaElettronicaBody.DatiPagamento(0).dettaglioPagamento.Count > 1 Then
                            img = img & vbCrLf & Infodoc & "***** sul file xml potrebbe esserci più di una scadenza che non è possibile importare"
                        Else
                            CondPag = fesmp.fatturaElettronicaBody.DatiPagamento(0).CondizioniPagamento
                            ' Only CondizioniPagamento TP02 creates a due-date row; other
                            ' conditions are logged as not handled, without rejecting the invoice.
                            If CondPag = "TP02" Then
                                ModPag = fesmp.fatturaElettronicaBody.DatiPagamento(0).dettaglioPagamento(0).ModalitaPagamento
                                Dim dascad As Date = fesmp.fatturaElettronicaBody.DatiPagamento(0).dettaglioPagamento(0).DataScadenzaPagamento
                                imsca = Val(fesmp.fatturaElettronicaBody.DatiPagamento(0).dettaglioPagamento(0).ImportoPagamento)
                                Banca.Value = fesmp.fatturaElettronicaBody.DatiPagamento(0).dettaglioPagamento(0).IstitutoFinanziario
                                Iban.Value = fesmp.fatturaElettronicaBody.DatiPagamento(0).dettaglioPagamento(0).IBAN

                                ' The payment description combines the mode code, its description
                                ' from Pa_ModoPagamento and the formatted due date.
                                DescrPagamento.Value = ModPag & " " & db.RicTabN("Pa_ModoPagamento", "descrizione", "cod", ModPag) & _
                                               " scadenza " & Ge.DtToString(dascad)
                                Dim tiposcad = ""
                                ' The payment mode sets the due-date type: MP05 gives "04", MP12
                                ' gives "03", and any other mode gives "01".
                                If ModPag = "MP05" Then
                                    tiposcad = "04"
                                ElseIf ModPag = "MP12" Then
                                    tiposcad = "03"
                                Else
                                    tiposcad = "01"
                                End If
                                FunzNuovaRigaScad()
                                Me.TipoScad.Value = tiposcad
                                DataScad.Value = dascad
                                ImportoScad.Value = imsca
                                ModoPagamentoScad.Value = ModPag


                                Dim MsgRest = ""
                                ' If the due date cannot be confirmed, its row is removed and an
                                ' asterisk warning is logged, but the invoice itself is still
                                ' confirmed below.
                                If FunzConfermaRigaScad(Infodoc, MsgRest) = 0 Then
                                    img = img & vbCrLf & "*****" & Infodoc & MsgRest & " impossibile inserire la scadenza "
                                    FunzEliminaRigaScad()
                                Else
                                    img = img & vbCrLf & "scadenza: " & Ge.DtToString(dascad)
                                    If MsgRest <> "" Then
                                        img = img & vbCrLf & Infodoc & MsgRest
                                    End If
                                End If
                            Else
                                img = img & vbCrLf & Infodoc & "CondizioniPagamento " & CondPag & " non previsto nell'importazione"
                            End If
                        End If
                    End If
                End If

                ' ---------------------- conferma inserimento dati ========================
                Dim psgc = ""
                ' tr records that at least one invoice went through. It decides later between
                ' rollback and commit and whether a range is printed.
                If FunzConferma(psgc) Then
                    img = img & vbCrLf & Infodoc & "FATTURA IMPORTATA" & psgc & vbCrLf
                    tr = True
                    Dim nprotem As Long = NProt.Value
                    ' nProtIniz and nProtFin hold the protocols of the first and last confirmed
                    ' invoices in file order, which is the range later passed to the print.
                    If nProtIniz = 0 Then nProtIniz = nprotem
                    nProtFin = nprotem
                    ' se modalità reale, sposta il file tra gli importati
                    If Not Simulata Then
                        If SpostoInImportati.Value = True Then
                            Dim DirectoryOrig = Path.GetDirectoryName(File)
                            Try
                                Directory.CreateDirectory(DirectoryOrig & "\importate")
                                ' The move is done as a copy followed by a delete. If the copy
                                ' fails, Kill is skipped and the original stays where it was;
                                ' either failure is only logged.
                                FileCopy(File, DirectoryOrig & "\importate\" & Path.GetFileName(File))
                                Kill(File)
                            Catch ex As Exception
                                img = img & vbCrLf & "Impossibile spostare in contabilizzate il file " & Path.GetFileName(File)
                            End Try
                        End If

                    End If
                Else
                    ' When FunzConferma fails, the invoice is cleaned up the same way as for every
                    ' other rejection, and psgc is appended to the report.
                    db.Delete("fatture_r", "Articolo", ArticoloX.Value)
                    db.Delete("scadenze", "Articolo", ArticoloX.Value)
                    FunzElimina()
                    img = img & vbCrLf & "****FATTURA NON IMPORTATA" & Infodoc & psgc & vbCrLf
                End If

            End Using


        Next
        Catch
            db.TransactionRollback()
            db.UnLockTabella("articoli")
            LabelAvanzamentoImportaz.Text = ""
            OperazAutomInCorso = 0
            Me.Cursor = Cursors.Default
            Throw
        End Try
        Dim Message As String = ""
        ' With nothing imported, the transaction is rolled back, which also undoes any supplier
        ' records created or changed along the way.
        If Not tr Then
            Message = "Nessuna documento importato ed anagrafiche non aggiornate"
            img = img & vbCrLf & Message & vbCrLf
            db.TransactionRollback()
        Else
            ' The printed range is set temporarily from the first and last protocols and cleared
            ' after the print. The print runs while the transaction is still open, before the
            ' rollback or commit.
            DaNprot.Value = nProtIniz
            AaNprot.Value = nProtFin

            pStampaDaA_Nuovo2_Click(Nothing, Nothing)
            DaNprot.Value = ""
            AaNprot.Value = ""

            Message = "Importati documenti da n. protocollo " & nProtIniz.ToString & " a " & nProtFin.ToString
            ' A simulated run reaches this point having done all the inserts, and then rolls them
            ' back, so only the report and the print reflect them.
            If Simulata Then
                db.TransactionRollback()
                NprotEst.Value = ""
                Message = "Importazione simulata " & vbCrLf & Message
                img = img & vbCrLf & "Importati documenti da n. protocollo " & nProtIniz.ToString & " a " & nProtFin.ToString
            Else
                db.TransactionCommit()
                Message = Message & "Importazione eseguita" & vbCrLf & Message
            End If
        End If

        ' The report always goes to LogImportazDocumenti.txt in the user's Documents folder, and
        ' the previous content is overwritten, not appended.
        Dim fileName As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\LogImportazDocumenti.txt"
        Dim writer As StreamWriter = New StreamWriter(fileName, False)
        writer.Write(img)
        writer.Close()

        If Simulata Then
            MsgBox("Importazione simulata: " & " " & vbLf & "Verificare il file " & fileName & vbLf & "contenente il report del lavoro effettuato ed eventuali errori", MsgBoxStyle.Information)
        Else
            MsgBox("Importazione definitiva:" & vbLf & "Verificare il file " & fileName & vbLf & "contenente del lavoro effettuato ed eventuali errori", MsgBoxStyle.Information)
        End If
        ' The report file is handed to GeneralCls.Execute right after being written, so the user
        ' sees it without opening it manually.
        GeneralCls.GeneralCls.Execute(fileName) ' visualizza la situazione 
        LabelAvanzamentoImportaz.Text = ""
        OperazAutomInCorso = 0
        Me.Cursor = Cursors.Default
        ' ChiudeTabelle runs again only when something was imported; the field resets below run in
        ' every case.
        If tr Then ChiudeTabelle()
        NprotEst.Value = ""
        NprotX.Value = ""
        ArticoloX.Value = ""
        LabelDescrArt.zText = ""
        ' Returns the form to its starting view and re-enables the import tab as the selected
        ' page.
        VideataIniziale(1)
        TabImportazione.zEnabled = True

        TabControl1.SelectedPage = TabImportazione

    End Sub

End Class
