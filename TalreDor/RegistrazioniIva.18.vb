' Handles part of the VAT registration form's work on a single registration. It opens the
' invoice-issuing form prefilled from this registration. It moves or copies an imported XML
' invoice file into an accounted-invoices folder and can also store it in the database. It
' rebuilds the auto-approval rows in AutoApprFattXml_r from the current VAT and movement rows. It
' deletes a registration with all its dependent and related records, and it rewrites the header's
' party into the movement rows. The methods share the form's recordsets TaInte, TaRigheIva,
' TaRigheMov and TaRigheScad and the connection db, whose open transaction FunzElimina ends with
' either a commit or a rollback.
Imports System.IO
Imports Microsoft.VisualBasic.FileIO
Imports MdbSQL
Imports BrariZa
Imports Utility
Imports System.Data.OleDb
Imports Database
Imports EngineXml.Dati
Imports System.Web.Script.Serialization

Partial Class RegistrazioniIva
    Inherits System.Windows.Forms.Form


    Private Sub pApreRegFatture_Click(sender As Object, e As EventArgs) Handles pApreRegFatture.Click
        ApreRegFatture()
    End Sub

    ''' <summary>
    ''' Refuses when RegFatture's data tabs are visible, because that form is already busy with
    ''' another registration. Otherwise it opens RegFatture through the menu item and sets the year
    ''' and document type before PNuovo is clicked. It then copies the party, dates and document
    ''' number after PNuovo, and finally switches to TabDati2 and starts the selection of documents
    ''' to bring in.
    ''' </summary>
    Private Sub ApreRegFatture()
        'apre la maschera emissione fatture
        If RegFatture.TabControlInserimentoDati.Visible Then
            MsgBox("La finestra 'emissione fatture' è già aperta su di un altra registrazione")
        Else
            Start.EmissioneFattureToolStripMenuItem1.PerformClick()
            RegFatture.AnnoX.Value = AnnoX.Value
            RegFatture.TipoDocX.Value = TipoDocPerSegnaDdtFatt
            RegFatture.PNuovo.PerformClick()
            RegFatture.CFPInte.Value = CFPInte.Value
            RegFatture.ContoInte.Value = ContoInte.Value
            RegFatture.Data.Value = Data.Value
            RegFatture.DtDoc.Value = DtDoc.Value
            RegFatture.NDoc.Value = NDoc.Value
            RegFatture.TabControlInserimentoDati.SelectedPage = RegFatture.TabDati2
            RegFatture.PSelezioneDocumentiDaScaricare.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Results are reported only by appending text to MsgSalvato. When TipoRiva is "03" and
    ''' OptServizio is checked, the file is copied into the company's accounted passive e-invoice
    ''' folder, and the original stays where it is. When OptServizio is unchecked, the file is moved
    ''' into a "Contabilizzate" subfolder beside it, unless this is a simulated automatic run or
    ''' SpostaCartContabilizzate is off. When ByteFattXmlNelDB is set, either branch then stores the
    ''' file in the database.
    ''' </summary>
    Private Function SpostaFileSelezionato(ByVal Articolo As Long, ByVal NomeFileXmlOriginaleText As String, ByVal NomeFileXmlValue As String, ByRef MsgSalvato As String)

        If TipoRiva = "03" And OptServizio.Checked Then '  se fatt el sposto immediatamente nella cartella fatture elettroniche contabilizzate
            ' An existing file with the same name is never overwritten; an anomaly line is added
            ' to the message instead.
            If Not Ge.EsisteFile(Ge.CartFattElettrPassiveContabilizzate(DbDitta.DirDittaCorrente) + "\" + NomeFileXmlValue) Then
                Dim NuovoFileSelezionato As String = ""
                NuovoFileSelezionato = Ge.CartFattElettrPassiveContabilizzate(DbDitta.DirDittaCorrente) + "\" + NomeFileXmlValue
                FileCopy(NomeFileXmlOriginaleText, Ge.CartFattElettrPassiveContabilizzate(DbDitta.DirDittaCorrente) + "\" + NomeFileXmlValue)
                MsgSalvato += vbCrLf + vbCrLf + "il file " + NomeFileXmlOriginaleText + vbCrLf + "è stato inserito nella cartella " + Ge.CartFattElettrPassiveContabilizzate(DbDitta.DirDittaCorrente)
            Else
                MsgSalvato += vbCrLf + vbCrLf + "Rilevata anomalia: il file " + NomeFileXmlOriginaleText + vbCrLf + "esiste già nella  cartella" + Ge.CartFattElettrPassiveContabilizzate(DbDitta.DirDittaCorrente)
            End If
            If ByteFattXmlNelDB Then
                SalvaFileXmlNelDB(Articolo, NomeFileXmlOriginaleText, MsgSalvato, db)
            End If
        End If

        If (OptServizio.Checked = False) Then
            ' In a simulated automatic run, the file is left untouched and nothing is stored in
            ' the database.
            If (OperazAutomInCorso And Simulata) Then

            Else
                'Prima cosa sposto il file da importare,
                If SpostaCartContabilizzate Then
                    Dim Dir As String = ""

                    ' With an empty file name, Dir stays empty; the Catch below tests the same
                    ' empty name and adds no message in that case.
                    If NomeFileXmlOriginaleText <> "" Then
                        Dir = IO.Path.GetDirectoryName(NomeFileXmlOriginaleText) + "\Contabilizzate"
                    End If

                    Try

                        If Not Ge.EsisteCartella(Dir) Then
                            System.IO.Directory.CreateDirectory(Dir)
                        End If

                        ' The move is done as a copy followed by Kill. If Kill fails after the
                        ' copy succeeds, the copy stays in Contabilizzate and the Catch reports
                        ' the error.
                        FileCopy(NomeFileXmlOriginaleText, Dir + "\" + Path.GetFileName(NomeFileXmlOriginaleText))
                        Kill(NomeFileXmlOriginaleText)
                        ' The local path is updated so that SalvaFileXmlNelDB below reads the file
                        ' from its new place. Because the parameter is ByVal, the caller's value
                        ' is not changed.
                        NomeFileXmlOriginaleText = Dir + "\" + Path.GetFileName(NomeFileXmlOriginaleText)
                        MsgSalvato += vbCrLf + vbCrLf + "il file " + NomeFileXmlOriginaleText + vbCrLf + "è stato copiato nella cartella " + Dir
                    Catch ex As Exception
                        If NomeFileXmlOriginaleText <> "" Then
                            MsgSalvato += vbCrLf + vbCrLf + "rilevato anomalia : " + Err.Number.ToString + vbCrLf + Err.Description + vbCrLf + "nello spostamento del file " + NomeFileXmlOriginaleText + " nella cartella " + Dir
                        End If
                    End Try
                End If

                If ByteFattXmlNelDB Then
                    SalvaFileXmlNelDB(Articolo, NomeFileXmlOriginaleText, MsgSalvato, db)
                End If
            End If
        End If

    End Function


    ''' <summary>
    ''' Closes and disposes every MDI child of Start whose Name is "InvoiceViewer".
    ''' </summary>
    Private Sub ChiudeFrmPdf()
        For Each frm In Start.MdiChildren
            If frm.Name = "InvoiceViewer" Then
                frm.Close()
                frm.Dispose()
            End If
        Next
    End Sub

    ''' <summary>
    ''' For each VAT row, the method gathers the linked movement rows, meaning those whose
    ''' PosiRigaIva equals the VAT row's Posi. Up to three non-withholding rows (tiporiga &lt;&gt;
    ''' 3) go into cfpR1..3 and ContoR1..3, and up to two withholding rows (tiporiga = 3) go into
    ''' RitR1A and RitR1B. It then writes one AutoApprFattXml_r row per party, account, rate and
    ''' nature, replacing any earlier row with the same four keys.
    ''' </summary>
    Private Sub AggiornaTabellaAutoApprFattXml_r()
        Dim TaApprFattXml_r As Recordset
        TaApprFattXml_r = New Recordset
        ' The condition 1=0 returns no rows, so the recordset is used only as a target for AddNew.
        TaApprFattXml_r.Open(db, "Select * From AutoApprFattXml_r where 1=0", False, "", Nothing, False, False, Nothing, 30)
        TaRigheIva.MoveFirst()
        While Not TaRigheIva.NoMatch
            ' The counters and fields are reset for each VAT row. A fourth matching movement row
            ' finds no slot and is ignored.
            Dim I As Integer = 0
            cfpR1.Value = ""
            ContoR1.Value = ""
            cfpR2.Value = ""
            ContoR2.Value = ""
            cfpR3.Value = ""
            ContoR3.Value = ""
            TaRigheMov.MoveFirst()
            While Not TaRigheMov.NoMatch
                ' This message only warns. The scan goes on, and it repeats for every VAT row.
                If TaRigheMov.Field("artpagrit").Value <> 0 Then
                    MsgBox("si tratta di fattura con ritenuta d'acconto," + vbLf + "della quale il pagamento della ritenuta è già stato registrato:" + vbLf + "non è possibile modificare o eliminare questa riga", MsgBoxStyle.Exclamation, Me.Text)
                End If
                If TaRigheMov.Field("PosiRigaIva").Value = TaRigheIva.Field("Posi").Value And TaRigheMov.Field("tiporiga").Value <> 3 Then
                    I += 1
                    If I = 1 Then
                        cfpR1.Value = TaRigheMov.Field("cfp").Value
                        ContoR1.Value = TaRigheMov.Field("conto").Value
                    End If
                    If I = 2 Then
                        cfpR2.Value = TaRigheMov.Field("cfp").Value
                        ContoR2.Value = TaRigheMov.Field("conto").Value
                    End If
                    If I = 3 Then
                        cfpR3.Value = TaRigheMov.Field("cfp").Value
                        ContoR3.Value = TaRigheMov.Field("conto").Value
                    End If

                End If
                TaRigheMov.MoveNext()
            End While
            Dim II As Integer = 0
            RitR1A.Value = ""
            RitR1B.Value = ""
            TaRigheMov.MoveFirst()
            While Not TaRigheMov.NoMatch
                ' The second pass over the same movement rows picks out only withholding rows
                ' (tiporiga = 3).
                If TaRigheMov.Field("PosiRigaIva").Value = TaRigheIva.Field("Posi").Value And TaRigheMov.Field("tiporiga").Value = 3 Then
                    II += 1
                    If II = 1 Then
                        RitR1A.Value = TaRigheMov.Field("rit").Value
                        ' Both sides are added, so a row with impodare 0 and impoavere 120 gives
                        ' 120.
                        ImpRitR1A.Value = TaRigheMov.Field("impodare").Value + TaRigheMov.Field("impoavere").Value
                        ContoRitR1A.Value = TaRigheMov.Field("conto").Value
                    End If
                    If II = 2 Then
                        RitR1B.Value = TaRigheMov.Field("rit").Value
                        ImpRitR1B.Value = TaRigheMov.Field("impodare").Value + TaRigheMov.Field("impoavere").Value
                        ContoRitR1B.Value = TaRigheMov.Field("conto").Value
                    End If
                End If

                TaRigheMov.MoveNext()
            End While
            'verifico se già presente AutoApprFattXml_r
            If db.Esiste("AutoApprFattXml_r", "Cfp", CFPInte.Value, "Cod", ContoInte.Value, "Aliquota", TaRigheIva.Field("aliquota").Value, "Natura", TaRigheIva.Field("natura").Value) Then

                Dim sqlDel As String = "Delete From AutoApprFattXml_r where " + Ge.Cw("Cfp", CFPInte.Value) +
                    " And " + Ge.Cw("Cod", ContoInte.Value)
                sqlDel += " And " + Ge.Cw("Aliquota", TaRigheIva.Field("aliquota").Value) +
                    " And " + Ge.Cw("Natura", TaRigheIva.Field("natura").Value)
                db.Execute(sqlDel, True)

            End If
            TaApprFattXml_r.AddNew()
            TaApprFattXml_r.Field("cfp").Value = CFPInte.Value
            TaApprFattXml_r.Field("cod").Value = ContoInte.Value
            TaApprFattXml_r.Field("articolo").Value = Articolo.Value
            TaApprFattXml_r.Field("aliquota").Value = TaRigheIva.Field("aliquota").Value
            TaApprFattXml_r.Field("natura").Value = TaRigheIva.Field("natura").Value
            TaApprFattXml_r.Field("RiferimentoNormativo").Value = ""
            TaApprFattXml_r.Field("CodIva").Value = TaRigheIva.Field("CodIva").Value
            TaApprFattXml_r.Field("RevCh").Value = TaRigheIva.Field("RevCh").Value
            TaApprFattXml_r.Field("cfp1").Value = cfpR1.Value
            TaApprFattXml_r.Field("conto1").Value = ContoR1.Value
            TaApprFattXml_r.Field("cfp2").Value = cfpR2.Value
            TaApprFattXml_r.Field("conto2").Value = ContoR2.Value
            TaApprFattXml_r.Field("cfp3").Value = cfpR3.Value
            TaApprFattXml_r.Field("conto3").Value = ContoR3.Value
            TaApprFattXml_r.Field("Rit1").Value = RitR1A.Value
            TaApprFattXml_r.Field("Rit2").Value = RitR1B.Value
            TaApprFattXml_r.Field("note").Value = ""
            ' The new Posi is one more than the highest Posi already stored for the same cfp and
            ' cod. For example, existing rows with Posi 1 to 3 give 4.
            TaApprFattXml_r.Field("posi").Value = db.UltimoValore("AutoApprFattXml_r", "Posi", New Object() {"cfp", CFPInte.Value, "cod", ContoInte.Value}, False) + 1
            TaApprFattXml_r.Update()

            TaRigheIva.MoveNext()
        End While
        TaApprFattXml_r.Dispose()
    End Sub

    Private Sub PElimina_Click(sender As Object, e As EventArgs) Handles PElimina.Click
        FunzElimina()
    End Sub


    ''' <summary>
    ''' Stops and returns False while a VAT row or a due-date row is still open for editing, or when
    ''' the user declines. For a saved registration, it checks that the registers and journal were
    ''' not printed for that date. It then deletes the header and all dependent tables plus the
    ''' correlated registrations, and commits. For a new registration, it rolls back the
    ''' transaction. Both paths then clear the key fields and return to the initial view.
    ''' </summary>
    Private Function FunzElimina() As Boolean
        If RigaAperta(FrameRigaIva, TaRigheIva, "con imponibile, Iva e contropartite", True) Then
            Return False
        Else
            If RigaAperta(FrameRigaScad, TaRigheScad, "scadenza", True) Then
                Return False
            Else
                If NuovoDoc = False Then
                    If ControllaSeGiaStampSuRegistri(TaInte.Field("Dt").Value, AnnoX.Value, db) Then Return False
                    If GiaStampSuGiornale(TaInte.Field("Dt").Value, AnnoX.Value, False, Me.Text, db) Then Return False
                    Dim Reg As String = String.Empty
                    If LabelRegCorrelate.zText <> "" Then Reg = vbLf + "INCLUSE LE REGISTRAZIONI CORRELATE"
                    ' DefaultButton2 makes "No" the default answer, so pressing Enter does not
                    ' delete.
                    If MsgBox("CONFERMA ELIMINAZIONE N.PROTOCOLLO " + NProt.Value.ToString + Est.Value + Reg, MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Me.Text) = MsgBoxResult.No Then Return False
                    ' The deletion is logged before any record is removed.
                    Track("", DbDitta, "RegistrazioniIva>Elimina TipoRiva=" + TipoRiva + " nprot." + NProt.Value.ToString + Est.Value, OperazioneTracciatura.Delete)
                    TaInte.Delete()
                    db.Delete("moviva", "Articolo", ArticoloX.Value)
                    db.Delete("movimenti", "Articolo", ArticoloX.Value)
                    db.Delete("scadenze", "Articolo", ArticoloX.Value)
                    db.Delete("ByteFattXml", "Articolo", ArticoloX.Value)
                    EliminaRgistrazioniCorrelate()      'SE ESISTONO
                    EliminaDtIncasso_e_PercPag(ArticoloX.Value, db)
                    ' Clears the ANTFATT flag in the temporary advances table for this article
                    ' before ScaricaAnticipi processes it.
                    db.Execute("UPDATE #TmpAnticipi Set ANTFATT=False where " + Ge.Cw("Articolo", "=", Articolo.Value), True)
                    ScaricaAnticipi(Articolo.Value, db)
                    ArcDoc1.Elimina()
                    TaRigheIva.Dispose()
                    TaRigheMov.Dispose()
                    TaRigheScad.Dispose()
                    ' None of the deletions above is permanent until this commit.
                    db.TransactionCommit()

                Else
                    ' A new registration imported from an XML file is discarded without asking for
                    ' confirmation.
                    If NomeFileXmlOriginale.Text = "" Then
                        If MsgBox("Conferma eliminazione nuova registrazione", MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Me.Text) = MsgBoxResult.No Then Return False
                    End If
                    TaRigheIva.Dispose()
                    TaRigheMov.Dispose()
                    TaRigheScad.Dispose()
                    ' During an automatic operation, the transaction is not rolled back here.
                    If OperazAutomInCorso Then
                    Else
                        db.TransactionRollback()
                    End If
                End If

                TaInte.Dispose()
                NprotEst.Value = ""
                NprotX.Value = ""
                ArticoloX.Value = ""
                LabelDescrArt.zText = ""
                VideataIniziale(1)
            End If
        End If
    End Function
    ''' <summary>
    ''' Runs only for a saved registration. It deletes, by their own article numbers, the
    ''' reverse-charge self-invoice, the reverse-charge cost entry, the linked payment (including
    ''' its pagamenti rows) and the receipts transfer entry. For these, the articoli row is deleted
    ''' directly, whereas the main registration's header goes through TaInte.Delete.
    ''' </summary>
    Private Sub EliminaRgistrazioniCorrelate()

        If Not NuovoDoc Then
            db.Delete("moviva", "articolo", ArticoloRevChargeAutofattura.Value)
            db.Delete("movimenti", "articolo", ArticoloRevChargeAutofattura.Value)
            db.Delete("articoli", "articolo", ArticoloRevChargeAutofattura.Value)
            db.Delete("ByteFattXml", "Articolo", ArticoloRevChargeAutofattura.Value)
            db.Delete("movimenti", "articolo", ArticoloRevChargeCosto.Value)
            db.Delete("articoli", "articolo", ArticoloRevChargeCosto.Value)
            db.Delete("movimenti", "articolo", ArticoloPagamento.Value)
            db.Delete("articoli", "articolo", ArticoloPagamento.Value)
            db.Delete("pagamenti", "articolo", ArticoloPagamento.Value)
            db.Delete("movimenti", "articolo", ArticoloGiroCorrisp.Value)
            db.Delete("articoli", "articolo", ArticoloGiroCorrisp.Value)
        End If
    End Sub

    ''' <summary>
    ''' Copies the header's CFP and account into the movement rows of the current article. Rows of
    ''' type 0, 3 and 4 receive it as their counterpart, and rows of type 5 and 6 receive it as
    ''' their own CFP and account. Ge.Cw is used here both to build the Set assignments and the
    ''' Where condition.
    ''' </summary>
    Private Sub CambiaCliFor()

        Dim s As String
        s = "update movimenti Set "
        s += Ge.Cw("CFPControp", CFPInte.Value) + "," + Ge.Cw("ContoControp", ContoInte.Value)
        s += " where ( tiporiga=0 Or tiporiga=4 Or tiporiga=3 )"
        s += " And " + Ge.Cw("Articolo", "= ", TaInte.Field("Articolo").Value)
        db.Execute(s, True)

        s = "update movimenti Set "
        s += Ge.Cw("CFP", CFPInte.Value) + "," + Ge.Cw("Conto", ContoInte.Value)
        s += " where (tiporiga=5 Or tiporiga=6) "
        s += " And " + Ge.Cw("Articolo", "=", TaInte.Field("Articolo").Value)
        db.Execute(s, True)

    End Sub


End Class
