' Event handlers for the VAT registration form. They fill in defaults and look up values for the
' withholding, reverse-charge, payment and "giro corrispettivi" fields, and they open the
' FrmAiAssociaConto dialog, which can set the account of the first row. Due-date rows are edited
' in FrameRigaScad, backed by TaRigheScad and listed in GrigliaRigheScad. Opening a row, new or
' from the grid, loads TaRigheScad into the controls with CaricaDati, and confirming writes it
' back with AggiornaDati and Update. Both confirming and deleting a row end by recomputing the
' due-date totals with TotaliScadenze and then CalcoloDifferenzaPagamento. The payment handlers
' copy ImpPagamento into TotPagamentoContestuale before running the same difference calculation.
Imports BrariZa
Imports MdbSQL

Partial Public Class RegistrazioniIva
    Inherits System.Windows.Forms.Form

    Private Sub ImpRitR1B_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImpRitR1B.Enter
        ' The withholding amount is computed only when the field is entered while still zero, so a
        ' typed amount is never overwritten; CalcoloRitenutaN works from the row amount ImportoR1
        ' and the withholding code in RitR1B.
        If ImpRitR1B.Value = 0 Then
            ImpRitR1B.Value = CalcoloRitenutaN(ImportoR1.Value, RitR1B.Value, db)
        End If
    End Sub

    Private Sub RitR1B_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles RitR1B.Trovato
        ' Only on a new row is the account taken from the CONTO column of RITENUTE for the chosen
        ' code; existing rows keep the account they already have.
        If NuovaRiga Then
            ContoRitR1B.Value = db.RicTabN("RITENUTE", "CONTO", "COD", RitR1B.Value)
        End If
    End Sub

    Private Sub RitR1A_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles RitR1A.Trovato
        ' Unlike RitR1B, an existing row also gets the account when its account field is still
        ' empty.
        If NuovaRiga Or ContoRitR1A.Value = "" Then
            ContoRitR1A.Value = db.RicTabN("RITENUTE", "CONTO", "COD", RitR1A.Value)
        End If
    End Sub

    Private Sub pAiCheckConto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pAiCheckConto.Click

        Dim CodArt As Long = 0
        ' If Articolo.Value cannot be converted, the exception is swallowed and CodArt stays 0.
        Try
            CodArt = Articolo.Value
        Catch

        End Try

        Dim nomefilexml As String = Me.NomeFileXml.Value
        ' When the main XML file name is blank, the reverse-charge self-invoice file name is used
        ' instead.
        If String.IsNullOrWhiteSpace(nomefilexml) Then
            nomefilexml = NomeFileXmlRevChargeAutofattura.Value
        End If
        Dim nomefilexmloriginale As String = Me.NomeFileXmlOriginale.Text
        ' A label whose text still equals its own control name is treated as having no value; the
        ' same check is repeated after falling back to the self-invoice label.
        If nomefilexmloriginale = "NomeFileXmlOriginale" Then
            nomefilexmloriginale = ""
        End If

        If nomefilexmloriginale = "" Then
            nomefilexmloriginale = NomeFileXmlOriginaleRevChargeAutofattura.Text
        End If
        If nomefilexmloriginale = "NomeFileXmlOriginalexRevChargeAutofattura" Then
            nomefilexmloriginale = ""
        End If


        ' The XML path is resolved from the article, both file names, the register type and
        ' ByteFattXmlNelDB, and it feeds both the row text and the supplier lookup below.
        Dim PercorsoXml As String = AiAssociaConto.RecuperaPercorsoXml(db, CodArt,
                                                                       nomefilexml, TipoRiva, ByteFattXmlNelDB, nomefilexmloriginale)
        Dim TestoRigheXml As String = AiAssociaConto.TestoRigheXml(PercorsoXml)

        ' The text shown to the dialog falls back in order: XML row text, then DescrizioneMov,
        ' then Descrizione.
        If TestoRigheXml = "" Then
            TestoRigheXml = DescrizioneMov.Value
        End If
        If TestoRigheXml = "" Then
            TestoRigheXml = Descrizione.Value
        End If


        Dim TrovatoInScheda As String = ""
        ' TrovatoInScheda starts empty, is handed to SchedaFornitore, and is then passed unchanged
        ' to the dialog together with the supplier description.
        Dim DescrFornitore As String = AiAssociaConto.SchedaFornitore(db, CFPInte.Value, ContoInte.Value, PercorsoXml, TipoRiva, TrovatoInScheda)

        Dim frm As New FrmAiAssociaConto(db, TipoRiva, TrovatoInScheda, DescrFornitore, ContoR1.Value, Aliquota.Value.ToString, Natura.Value, TestoRigheXml, "")
        frm.StartPosition = FormStartPosition.CenterParent
        ' ContoR1 changes only when the dialog returns OK, Applicato is set and ContoScelto is not
        ' empty. The row type is set to "P" and CFPTrovato runs before the account is written, so
        ' the account is assigned under that type.
        If frm.ShowDialog(Me) = DialogResult.OK Then

            If frm.Applicato Then
                If frm.ContoScelto <> "" Then

                    cfpR1.Value = "P"
                    CFPTrovato(cfpR1.Value, ContoR1, True)
                    ContoR1.Value = frm.ContoScelto

                End If
            End If
        End If
        ' Forms shown with ShowDialog are not disposed when closed, so the dialog is disposed here
        ' whatever the result.
        frm.Dispose()
    End Sub

    Private Sub ContoR1_zTrePtPremuto() Handles ContoR1.zTrePtPremuto
        ApreAnagrafiche(cfpR1.Value, ContoR1.Value, MdiParent)
    End Sub

    Private Sub ContoR2_zBinocolo() Handles ContoR2.zBinocolo
        ContoZbinocolo(ContoR2, True)
    End Sub

    Private Sub ContoR2_zTrePtPremuto() Handles ContoR2.zTrePtPremuto
        ApreAnagrafiche(cfpR2.Value, ContoR2.Value, MdiParent)
    End Sub

    Private Sub ContoR3_zBinocolo() Handles ContoR3.zBinocolo
        ContoZbinocolo(ContoR3, True)
    End Sub

    Private Sub ContoR3_zTrePtPremuto() Handles ContoR3.zTrePtPremuto
        ApreAnagrafiche(cfpR1.Value, ContoR3.Value, MdiParent)
    End Sub

    Private Sub CKRevChargeAutofattura_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CKRevChargeAutofattura.CheckedChanged
        If CKRevChargeAutofattura.Checked Then
            ' On a new document, a self-invoice date still holding Ge.Dt010180 takes the document
            ' date Data.
            If NuovoDoc AndAlso DataRevChargeAutofattura.Value = Ge.Dt010180 Then
                DataRevChargeAutofattura.Value = Data.Value
            End If
            FrameRevChargeAutofattura.Visible = True
        Else
            FrameRevChargeAutofattura.Visible = False
            ' Unchecking the self-invoice also unchecks the cost flag, whose own CheckedChanged
            ' handler then hides FrameRevChargeCosto.
            CKRevChargeCosto.Checked = False
        End If
    End Sub

    Private Sub RivaRevCharge_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles RivaRevCharge.Trovato
        ' Only registers whose tipo is "04" are accepted; any other register shows a message and
        ' clears the field before any causal is set.
        If CStr(db.RicTabN("registriIva", "tipo", "cod", RivaRevCharge.Value)) <> "04" Then
            MsgBox("tipo registro iva non adatto alle fatture reverse charge", MsgBoxStyle.Information)
            RivaRevCharge.Value = ""
            Exit Sub
        End If
        ' On new documents only, the causal column depends on NotaVar: "0" reads causaleArt, "1"
        ' CausaleArtNVarD and "2" CausaleArtNVarA; any other value leaves the causal as it is.
        If NuovoDoc Then
            If NotaVar.Value = "0" Then
                CausaleRevChargeAutofattura.Value = db.RicTabN("registriIva", "causaleArt", "cod", RivaRevCharge.Value)
            End If
            If NotaVar.Value = "1" Then
                CausaleRevChargeAutofattura.Value = db.RicTabN("registriIva", "CausaleArtNVarD", "cod", RivaRevCharge.Value)
            End If
            If NotaVar.Value = "2" Then
                CausaleRevChargeAutofattura.Value = db.RicTabN("registriIva", "CausaleArtNVarA", "cod", RivaRevCharge.Value)
            End If
        End If
    End Sub

    Private Sub CKRevChargeCosto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CKRevChargeCosto.CheckedChanged
        If CKRevChargeCosto.Checked Then
            If NuovoDoc AndAlso DataRevChargeCosto.Value = Ge.Dt010180 Then
                DataRevChargeCosto.Value = Data.Value
            End If
            FrameRevChargeCosto.Visible = True
        Else
            FrameRevChargeCosto.Visible = False
        End If
    End Sub

    Private Sub DescrizioneRevCharge_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DescrizioneRevCharge.Enter
        ' The default description is built from NotaVar, NDoc and DtDoc only while the field is
        ' empty.
        If DescrizioneRevCharge.Value = "" Then
            DescrizioneRevCharge.Value = SettaDescrizioneConNfatDtFat(NotaVar.Value, NDoc.Value, DtDoc.Value)
        End If
    End Sub

    Private Sub CKPagamento_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CKPagamento.CheckedChanged
        If CKPagamento.Checked Then
            FramePagamento.Visible = True
        Else
            ' When payment is unchecked, an unset payment date still takes Data, the amount is
            ' zeroed and copied to TotPagamentoContestuale, and the difference is recomputed
            ' before the frame is hidden.
            If DataPagamento.Value = Ge.Dt010180 Then
                DataPagamento.Value = Data.Value
            End If
            ImpPagamento.Value = 0
            TotPagamentoContestuale.Value = ImpPagamento.Value
            CalcoloDifferenzaPagamento()
            FramePagamento.Visible = False
        End If
    End Sub

    Private Sub pImpostaPagamento_e_scadenze_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pImpostaPagamento_e_scadenze.Click
        pImpostaPagamento_e_scadenzeClick(Pagamento.Value, Data.Value, TotDaPagare.Value, TotAnticipi.Value, NotaVar.Value,
                                          NDoc.Value, DtDoc.Value, TipoRiva,
                                          GrigliaRigheScad, FrameRigaIva, FrameRigaScad,
                                          TaRigheIva, TaRigheScad, CKPagamento.Checked, ContoPagamento.Value,
                                          CausalePagamento.Value, ImpPagamento.Value, DescrizionePagamento.Value,
                                          DataPagamento.Value, TotScad.Value, LabelScadenzeCreate.Text, TaInte, db, CFPInte.Value)
        ' After the shared routine has set up payment and due dates, the contextual payment total
        ' is refreshed from ImpPagamento and the difference recalculated.
        TotPagamentoContestuale.Value = ImpPagamento.Value
        CalcoloDifferenzaPagamento()
    End Sub

    Private Sub CkGiroCorrisp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CkGiroCorrisp.CheckedChanged

    End Sub

    Private Sub Conto1GiroCorrisp_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles Conto1GiroCorrisp.Trovato
        ' Choosing either giro account ticks the giro checkbox.
        CkGiroCorrisp.Checked = True
    End Sub

    Private Sub Conto2GiroCorrisp_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles Conto2GiroCorrisp.Trovato
        CkGiroCorrisp.Checked = True
    End Sub

    Private Sub Importo1GiroCorrisp_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles Importo1GiroCorrisp.zLeave
        ' The other amount is filled only when it is still zero. Example: TotGiroCorrisp 1000, 300
        ' entered here with Importo2 at 0, gives Importo2 = 1000 - 300 = 700.
        If Valore <> 0 Then
            If Importo2GiroCorrisp.Value = 0 Then
                Importo2GiroCorrisp.Value = TotGiroCorrisp.Value - Importo1GiroCorrisp.Value
            End If
        End If

    End Sub

    Private Sub Importo2GiroCorrisp_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles Importo2GiroCorrisp.zLeave
        If Valore <> 0 Then
            If Importo1GiroCorrisp.Value = 0 Then
                Importo1GiroCorrisp.Value = TotGiroCorrisp.Value - Importo2GiroCorrisp.Value
            End If
        End If
    End Sub

    Private Sub PNuovaRigaScad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PNuovaRigaScad.Click
        FunzNuovaRigaScad()
    End Sub

    Private Function FunzNuovaRigaScad() As Object
        ' A new due-date row is started only when RigaAperta returns 0. AddNew plus CaricaDati
        ' puts the blank record into the controls, and the defaults below then overwrite them.
        If RigaAperta(FrameRigaScad, TaRigheScad, "scadenza", True) = 0 Then
            FrameRigaScad.BringToFront()
            FrameRigaScad.Visible = True
            NuovaRigaScad = True
            TaRigheScad.AddNew()
            TaRigheScad.CaricaDati(Me)
            pEliminaRigaScad.Enabled = True
            ImportoScad.Enabled = True
            Select Case TipoRiva
                ' Sales: a credit note ("1") is set to "P" and anything else to "A"; purchases ("03",
                ' "05") the other way round, as the automatic due dates are. Other types keep the loaded value.
                Case "01", "02", "06", "07", "09", "11"

                    If NotaVar.Value <> "1" Then    ' normale
                        AP.Value = "A"
                    Else
                        AP.Value = "P"
                    End If
                Case "03", "05"
                    If NotaVar.Value <> "1" Then
                        AP.Value = "P"
                    Else
                        AP.Value = "A"
                    End If
            End Select

            AutoScad.Value = False
            TipoScad.Value = "01"
            DataScad.Value = DtDoc.Value
            ' The position follows the last Posi stored in Scadenze for the current document's
            ' Articolo, plus 10; for example, a last Posi of 30 gives 40.
            PosiScad.Value = db.UltimoValore("Scadenze", "Posi", New Object() {"Articolo", TaInte.Field("Articolo").Value}, False) + 10
            DataScad.Focus()
        End If
    End Function

    Private Sub GrigliaRigheScad_Trovato1(ByVal ID As Long) Handles GrigliaRigheScad.Trovato
        If RigaAperta(FrameRigaScad, TaRigheScad, "scadenza", True) = 0 Then
            FrameRigaScad.BringToFront()
            FrameRigaScad.Visible = True
            NuovaRigaScad = False
            TaRigheScad.Find("id", ID)
            TaRigheScad.CaricaDati(Me)
            pEliminaRigaScad.Enabled = True
            ImportoScad.Enabled = True
            ' Saldo is checked after CaricaDati has loaded the row. A row already paid in full
            ' closes the frame again, so it cannot be edited or deleted.
            If Saldo.Value = True Then
                MsgBox("impossibile modificare o eliminare una scadenza della quale è già registrato il pagamento a saldo", MsgBoxStyle.Information)
                FrameRigaScad.Visible = False
            Else
                ' A row with payments recorded against its NL stays editable, but deleting it and
                ' changing its amount are disabled.
                If db.Esiste("Pagamenti", "NlScadenza", TaRigheScad.Field("NL").Value) Then
                    MsgBox("attenzione alle variazioni: scadenza già parzialmente pagata", MsgBoxStyle.Information)
                    pEliminaRigaScad.Enabled = False
                    ImportoScad.Enabled = False
                Else
                    pConfermaRigaScad.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub pConfermaRigaScad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pConfermaRigaScad.Click
        Dim msg As String = FunzConfermaRigaScad()
        If msg <> "" Then
            MsgBlu(DataScad, msg, Me, 0, 0)
        End If
    End Sub

    ''' <summary>
    ''' Returns the validation messages joined by line breaks, or "" on success. With both checks
    ''' failing, the text is "Selezionare tipo di scadenza", a new line, then "Impostare data
    ''' scadenza".
    ''' </summary>
    Private Function FunzConfermaRigaScad() As String
        Dim msg As String = ""
        Dim TmpMsg As String
        If TipoScad.Value = "" Then
            TmpMsg = "Selezionare tipo di scadenza"
            msg += TmpMsg
        End If
        If DataScad.Value = Ge.Dt010180 Then
            If msg <> "" Then
                msg += vbNewLine
            End If
            TmpMsg = "Impostare data scadenza"
            msg += TmpMsg
        End If
        If msg <> "" Then
            Return msg
        End If
        ' On a duplicate position the function exits returning Nothing. VB compares Nothing equal
        ' to "", so the caller shows no message and the row stays open without being saved.
        If TaRigheScad.VerificaPosiDoppia(PosiScad.Value, TaRigheScad.Field("Posi").Value) Then

            Exit Function
        End If
        ' A confirmed row is always marked as manual and linked to the document's Articolo before
        ' being written back and saved.
        AutoScad.Value = False
        TaRigheScad.Field("Articolo").Value = TaInte.Field("Articolo").Value
        TaRigheScad.AggiornaDati(Me)
        TaRigheScad.Update()
        GrigliaRigheScad.McRefresh1(False)
        If TaRigheScad.RecordCount = 1 Then
            ApriGrigliaOggCon(FrameRigaScad, 197)
        End If
        FrameRigaScad.Visible = False
        ' Totals are refreshed before the payment difference is computed, since the difference
        ' reads the updated due-date total.
        TotaliScadenze(TotScad.Value, LabelScadenzeCreate.Text, TaRigheScad)
        CalcoloDifferenzaPagamento()
        Return msg
    End Function

    Private Sub pEliminaRigaScad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pEliminaRigaScad.Click
        FunzEliminaRigaScad()
    End Sub

    Private Function FunzEliminaRigaScad() As String
        ' Deletes the record currently loaded in TaRigheScad, i.e. the row opened from the grid or
        ' the one just added, then refreshes the grid, totals and difference like a confirm does.
        TaRigheScad.Delete()
        GrigliaRigheScad.McRefresh1(False)
        FrameRigaScad.Visible = False
        TotaliScadenze(TotScad.Value, LabelScadenzeCreate.Text, TaRigheScad)

        CalcoloDifferenzaPagamento()
    End Function

    Private Sub pChiudiRigaScad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pChiudiRigaScad.Click
        ' Hiding the frame calls neither AggiornaDati nor Update, so values typed into the
        ' controls are not written to TaRigheScad.
        FrameRigaScad.Visible = False
    End Sub

    Private Sub PConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PConferma.Click
        Dim Msg As String = ""
        FunzConferma(Msg)
    End Sub

End Class
