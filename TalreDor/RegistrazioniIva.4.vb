' Runs the IVA register entry form. Choosing a year or a register rebinds the lookups and sets
' which tab pages and panels apply. The start buttons then open a new or existing registration for
' editing. RIvaX_Trovato stores the register's type and its split-payment and reverse-charge flags
' in form fields, and SettaRecordSourceNProtX points every protocol lookup at that register and
' year. FunzNuovo and PApri_Click set NuovoDoc before calling SettaDati. Leaving the editing tab
' asks about the open document, disposes TaInte, TaRigheIva, TaRigheMov and TaRigheScad, and ends
' in VideataIniziale.
Partial Public Class RegistrazioniIva
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' If the editing page (index 1) is selected and MsgDocApertoX returns 1, the close is
    ''' cancelled and nothing is disposed. Otherwise the PDF form is closed and the four row objects
    ''' are disposed. db.mClose is reached on every close that is not cancelled, whatever page is
    ''' selected.
    ''' </summary>
    Private Sub RegistrazioniIva_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If TabControl1.SelectedIndex = 1 Then
            If MsgDocApertoX(TabInserimentoDati.zText, Me.Text) = 1 Then
                e.Cancel = True
                Return
            End If
            ChiudeFrmPdf()
            TaInte.Dispose()
            TaRigheIva.Dispose()
            TaRigheMov.Dispose()
            TaRigheScad.Dispose()
        End If
        db.mClose()
    End Sub

    ''' <summary>
    ''' Only a switch to TabNuovoApri is handled. If MsgDocApertoX returns 1, the switch is undone
    ''' by selecting TabInserimentoDati again, and the open document stays as it is.
    ''' </summary>
    Private Sub TabControl1_AfterSwitchPages(sender As Object, e As BrariZa.McTab.AfterSwitchPagesEventArgs) Handles TabControl1.AfterSwitchPages
        If TabControl1.SelectedPage Is TabNuovoApri Then
            If MsgDocApertoX(TabInserimentoDati.zText, Me.Text) = 1 Then
                TabControl1.SelectedPage = TabInserimentoDati
                Return
            Else
                TaInte.Dispose()
                TaRigheIva.Dispose()
                TaRigheMov.Dispose()
                TaRigheScad.Dispose()
                ' The rollback is skipped while OperazAutomInCorso is True, so it only happens for
                ' a manual exit from the editing tab.
                If Not OperazAutomInCorso Then db.TransactionRollback()
            End If
            VideataIniziale(1)
        End If
    End Sub
    ''' <summary>
    ''' Resets the form to its start state. Pages stay disabled until a register is chosen again.
    ''' SettaFocus 1 focuses PNuovo, 2 focuses NprotEst, and any other value leaves focus where it
    ''' is.
    ''' </summary>
    Public Sub VideataIniziale(SettaFocus As Integer)
        ChiudeFrmPdf()
        ' Page 0 is never disabled; with 4 pages, indexes 1 to 3 are turned off.
        For n = 1 To TabControl1.zPages.Count - 1
            TabControl1.zPages(n).zEnabled = False
        Next
        TabControl1.SelectedPage = TabNuovoApri
        TabInserimentoDati.zText = ""
        If SettaFocus = 1 Then PNuovo.Focus()
        If SettaFocus = 2 Then NprotEst.Focus()
        ImportazioneInCorso.Text = ""

    End Sub

    ''' <summary>
    ''' A new year recomputes DataR, rebinds the protocol lookups and chooses which Quadri rows are
    ''' offered.
    ''' </summary>
    Private Sub AnnoX_Trovato(ByVal ID As Long, Descr As String, CampoIngresso As String) Handles AnnoX.Trovato
        DataR = SettaDatarInAnnox_Trovato(AnnoX.Value)
        SettaRecordSourceNProtX()
        ' Years before 2017 see the quadri with Anno up to the chosen year, while 2017 and later
        ' all share the set from 2017 on. For example, 2015 gives Anno <= 2015 and 2020 gives Anno
        ' >= 2017. The reverse-charge self-invoice lookup always copies the same source.
        If AnnoX.Value < 2017 Then
            Quadro.zRecordSource = "Select * from Quadri where " & Ge.Cw("Anno", "<=", AnnoX.Value)
            QuadroRevChargeAutofattura.zRecordSource = Quadro.zRecordSource
        Else
            Quadro.zRecordSource = "Select * from Quadri where " & Ge.Cw("Anno", ">=", 2017)
            QuadroRevChargeAutofattura.zRecordSource = Quadro.zRecordSource
        End If

    End Sub

    ''' <summary>
    ''' Entering the register field clears protocol, registration and description, so values from
    ''' the previous register are not carried over.
    ''' </summary>
    Private Sub RIvaX_Enter(sender As Object, e As EventArgs) Handles RIvaX.Enter
        NprotX.Value = ""
        ArticoloX.Value = ""
        LabelDescrArt.zText = ""
    End Sub
    ''' <summary>
    ''' Reads the register's type and flags, rebinds the lookups, then applies the default layout
    ''' that the Select Case adjusts per type. Types 08/08A, AV, unknown types and a 05 register
    ''' without a linked self-invoice register clear RIvaX, refocus it and return before the
    ''' contoIva check. A 04 register stays selected.
    ''' </summary>
    Private Sub RIvaX_Trovato(ByVal ID As Long, Descr As String, CampoIngresso As String) Handles RIvaX.Trovato
        TipoRiva = db.RicTabN("registriIva", "tipo", "cod", RIvaX.Value)
        RivaSplitPayment = db.RicTabN("registriIva", "SplitPay", "cod", RIvaX.Value)
        RivaRiservatoRevCharge = db.RicTabN("registriiva", "RiservatoRevCharge", "cod", RIvaX.Value)
        SettaRecordSourceNProtX()
        ' Defaults every case starts from: data tabs 1, 2, 4 and 5 enabled, tab 6 disabled, both
        ' start buttons enabled and corrispettivi import off. The cases below override only what
        ' differs.
        TabDati1.zText = "dati intestazione"
        TabDati1.zEnabled = True
        TabDati2.zText = "imponibile, iva e contropartite"
        TabDati2.zEnabled = True
        TabDati4.zText = "reverse charge"
        TabDati4.zEnabled = True
        RevCh.Visible = True
        TabDati5.zText = "pagamento e scadenze"
        TabDati5.zEnabled = True
        TabDati6.zText = ""
        TabDati6.zEnabled = False
        PNuovo.Enabled = True
        PApri.Enabled = True
        pImportazCorrisp.Enabled = False
        Dim msg As String

        Select Case TipoRiva
            ' Type 01 shows the gross, taxable/VAT, non-deductible VAT and withholding controls
            ' but drops the reverse-charge tab.
            Case "01"
                PanelTotLordo.Visible = True
                PanelImponibileIva.Visible = True
                PanelIvaInd.Visible = True
                PanelRipAcq.Visible = False
                CheckRit.Visible = True

                CodIva.Enabled = True
                ep.Visible = True
                PanelDtIncasso.Visible = True
                TabDati4.zText = ""
                TabDati4.zEnabled = False
                RevCh.Visible = False
                Pagamento.Visible = True
                PanelControp.Enabled = True
                PanelNuovoDaXml.Enabled = True
                OptSfoglia.Checked = True
            ' Type 02 swaps the payment tab for the cash/electronic tab 6, hides the taxable/VAT
            ' detail and enables corrispettivi import. Type 07 below differs only by also
            ' disabling CodIva.
            Case "02"
                PanelTotLordo.Visible = True
                PanelImponibileIva.Visible = False
                PanelIvaInd.Visible = False
                PanelRipAcq.Visible = False
                CheckRit.Visible = False

                CodIva.Enabled = True

                ep.Visible = False
                PanelDtIncasso.Visible = False
                TabDati4.zText = ""
                TabDati4.zEnabled = False
                RevCh.Visible = False

                TabDati5.zText = ""
                TabDati5.zEnabled = False
                TabDati6.zText = "contanti/elettronici"
                TabDati6.zEnabled = True
                Pagamento.Visible = False
                PanelControp.Enabled = False
                PanelNuovoDaXml.Enabled = False
                pImportazCorrisp.Enabled = True
                OptSfoglia.Checked = True
            Case "07"
                PanelTotLordo.Visible = True
                PanelImponibileIva.Visible = False
                PanelIvaInd.Visible = False
                PanelRipAcq.Visible = False
                CheckRit.Visible = False

                CodIva.Enabled = False
                ep.Visible = False
                PanelDtIncasso.Visible = False
                TabDati4.zText = ""
                TabDati4.zEnabled = False
                RevCh.Visible = False

                TabDati5.zText = ""
                TabDati5.zEnabled = False
                TabDati6.zText = "contanti/elettronici"
                TabDati6.zEnabled = True
                Pagamento.Visible = False
                PanelControp.Enabled = False
                PanelNuovoDaXml.Enabled = False
                OptSfoglia.Checked = True
                pImportazCorrisp.Enabled = True
            ' Type 03 keeps the reverse-charge tab from the defaults and also shows PanelRipAcq.
            ' The preset option depends on Partner: 0 selects OptSfoglia, any other value selects
            ' OptServizio.
            Case "03"
                PanelTotLordo.Visible = True
                PanelImponibileIva.Visible = True
                PanelIvaInd.Visible = True
                PanelRipAcq.Visible = True
                CheckRit.Visible = True

                CodIva.Enabled = True
                ep.Visible = True
                PanelDtIncasso.Visible = True
                Pagamento.Visible = True
                PanelControp.Enabled = True
                PanelNuovoDaXml.Enabled = True

                If Partner = 0 Then
                    OptSfoglia.Checked = True
                Else
                    OptServizio.Checked = True
                End If
            ' Type 04 is not cleared like the refused types. It only shows the message, so the
            ' contoIva check below still runs, but PNuovo and PApri are disabled and nothing can
            ' be entered.
            Case "04"
                msg = "Registro iva di tipo 04 riservato alle autofatture reverse charge:" & vbCrLf
                msg &= "non si deve registrare direttamente su su questo registro. Bisogna registrare su un registro iva acquisti di tipo 03"
                msg &= " ed il programma crea automaticamente la registrazione dell'autofattura sul registro di tipo 04"
                MsgBox(msg, MsgBoxStyle.Information)
                PNuovo.Enabled = False
                PApri.Enabled = False
                PanelNuovoDaXml.Enabled = False
                OptSfoglia.Checked = True
            Case "05"
                PanelTotLordo.Visible = True
                PanelImponibileIva.Visible = True
                PanelIvaInd.Visible = False
                PanelRipAcq.Visible = False
                CheckRit.Visible = False

                CodIva.Enabled = True
                ep.Visible = False
                PanelDtIncasso.Visible = False
                Pagamento.Visible = True
                PanelControp.Enabled = True
                PanelNuovoDaXml.Enabled = False

                ' Type 05 needs the linked self-invoice register code. If that code is empty, the
                ' register is refused. Otherwise the message names the register where the
                ' self-invoice will be created.
                Dim RivaAutoFattureReverseCharge As String
                RivaAutoFattureReverseCharge = db.RicTabN("registriiva", "RivaautofattureRevCharge", "cod", RIvaX.Value)
                msg = "Registro iva di tipo 05 riservato alle fatture passive da registrare con sistema del reverse charge:" & vbLf
                If RivaAutoFattureReverseCharge = "" Then
                    msg = msg + "sul registro " + RIvaX.Value + " manca il codice del registro iva autofatture (tipo 04)"
                    MsgBox(msg, MsgBoxStyle.Information)
                    RIvaX.Value = ""
                    RIvaX.Focus()
                    Return
                Else
                    msg &= "le registrazioni su questo registro generano automaticamente l'autofattura sul registro " & RivaAutoFattureReverseCharge & " (tipo 04)"
                    MsgBox(msg, MsgBoxStyle.Information)
                End If
                OptSfoglia.Checked = True
            Case "08", "08A"
                MsgBox("non si può registrare su un registro di tipo " & TipoRiva & "!" & vbCrLf & " viene aggiornato automaticamente inserendo la data pagamento sulle fatture in sospensione iva", MsgBoxStyle.Information)

                RIvaX.Value = ""
                RIvaX.Focus()
                Return

            ' Type 09 uses tab 6 like 02, but it keeps the taxable/VAT and non-deductible panels
            ' and leaves the counterpart panel enabled.
            Case "09"
                PanelTotLordo.Visible = True
                PanelImponibileIva.Visible = True
                PanelIvaInd.Visible = True
                PanelRipAcq.Visible = False
                CheckRit.Visible = False

                CodIva.Enabled = True
                ep.Visible = False
                PanelDtIncasso.Visible = False
                TabDati4.zText = ""
                TabDati4.zEnabled = False
                RevCh.Visible = False
                TabDati5.zText = ""
                TabDati5.zEnabled = False
                TabDati6.zText = "contanti/elettronici"
                TabDati6.zEnabled = True
                Pagamento.Visible = False
                PanelControp.Enabled = True
                PanelNuovoDaXml.Enabled = False
                OptSfoglia.Checked = True
                pImportazCorrisp.Enabled = True
            Case "AV"
                MsgBox("non si può registrare su un registro di tipo " & TipoRiva & "!" & vbCrLf & "(è un registro fittizio per il calcolo automatico iva in base all'art.74 ter agenzie viaggi)", MsgBoxStyle.Information)
                RIvaX.Value = ""
                RIvaX.Focus()
                Return
            Case Else
                MsgBox("tipo registro iva " & TipoRiva & " non previsto", MsgBoxStyle.Information)
                RIvaX.Value = ""
                RIvaX.Focus()
                Return
        End Select

        ' Reached only by types that were not refused. A register without contoIva is rejected
        ' even though its panels are already set up, and RIvaX is cleared so it must be chosen
        ' again.
        If db.RicTabN("registriIva", "contoIva", "cod", RIvaX.Value) = "" Then
            MsgBox("Sul registro iva " + RIvaX.Value + " " + db.RicTabN("RegistriIva", "descrizione", "cod", RIvaX.Value) + vbCrLf + "bisogna inserire il conto iva per poter effettuare le registrazioni", MsgBoxStyle.Information)
            RIvaX.Value = ""
            RIvaX.Focus()
            Return
        End If

        ' Clears the reprotocol range so a range picked on another register is not reused.
        RiprotAaNProt.Value = ""
        RiprotDaNProt.Value = ""

    End Sub

    ''' <summary>
    ''' Points the protocol, registration and both reprotocol lookups at the current register and
    ''' year. The four record sources are the same query; only the titles differ. The three fields
    ''' are cleared before being handed to UltimaRegistrazione.
    ''' </summary>
    Private Sub SettaRecordSourceNProtX()
        ' Returns at once while NonFareTrovatoNelFormLoad is set, so no lookups are rebound during
        ' that phase.
        If NonFareTrovatoNelFormLoad Then Return '280917
        Dim DescRiva As String = db.RicTabN("registriiva", "descrizione", "cod", RIvaX.Value)
        NprotEst.Value = ""
        NprotX.Value = ""
        ArticoloX.Value = ""
        LabelDescrArt.zText = ""

        NprotX.zTitolo = "Ricerca per N.protocollo del registro iva " & DescRiva
        NprotX.zRecordSource = "select * from zarticoliiva where " & Ge.Cw("riva", "=", RIvaX.Value) & " and " & Ge.Cw("anno", "=", AnnoX.Value)
        ArticoloX.zTitolo = "Ricerca per N.registrazione del registro iva " & DescRiva
        ArticoloX.zRecordSource = "select * from zarticoliiva where " & Ge.Cw("riva", "=", RIvaX.Value) & " and " & Ge.Cw("anno", "=", AnnoX.Value)

        UltimaRegistrazione(RIvaX.Value, "", AnnoX.Value, "", ArticoloX.Value, NprotX.Value, NprotEst.Value, db)
        RiprotDaNProt.zTitolo = "Ricerca per N.protocollo del registro iva " & DescRiva
        RiprotDaNProt.zRecordSource = "select * from zarticoliiva where " & Ge.Cw("riva", "=", RIvaX.Value) & " and " & Ge.Cw("anno", "=", AnnoX.Value)
        RiprotAaNProt.zTitolo = "Ricerca per N.protocollo del registro iva " & DescRiva
        RiprotAaNProt.zRecordSource = "select * from zarticoliiva where " & Ge.Cw("riva", "=", RIvaX.Value) & " and " & Ge.Cw("anno", "=", AnnoX.Value)

    End Sub

    ''' <summary>
    ''' Each key in the external number clears the registration, protocol and description before
    ''' NprotEstzKeyUp1 runs, so a key that matches nothing leaves no stale values.
    ''' </summary>
    Private Sub NprotEst_zKeyUp1(sender As Object, e As EventArgs) Handles NprotEst.zKeyUp
        ArticoloX.Value = ""
        NprotX.Value = ""
        LabelDescrArt.zText = ""
        NprotEstzKeyUp1(RIvaX.Value, "", AnnoX.Value, NprotEst.Value, "", ArticoloX.Value, NprotX.Value, LabelDescrArt.zText, db)

    End Sub

    Private Sub NprotEst_zLeave(Valore As Object, ValorePrec As Object) Handles NprotEst.zLeave
        ' When leaving the field, if ArticoloX is 0 the external number is cleared, so text that
        ' matched no registration is not kept.
        If ArticoloX.Value = 0 Then NprotEst.Value = ""
    End Sub

    Private Sub NprotX_zIDgriglia(ID As Long) Handles NprotX.zIDgriglia
        NprotXzIDgriglia(ID, ArticoloX.Value, NprotX.Value, NprotEst.Value, db)
    End Sub

    Private Sub ArticoloX_Trovato(ByVal ID As Long, Descr As String, CampoIngresso As String) Handles ArticoloX.Trovato
        ArticoloXTrovato(ID, ArticoloX.Value, AnnoX.Value, "", RIvaX.Value, TipoRiva, NprotX.Value, NprotEst.Value, LabelDescrArt.zText, db)
    End Sub

    ''' <summary>
    ''' The extra fields are reset only when FunzNuovo accepts. A refused licence check or a missing
    ''' register leaves the form untouched.
    ''' </summary>
    Private Sub PNuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PNuovo.Click

        If FunzNuovo() Then
            NomeFileXmlOriginale.Text = ""
            NomeFileXmlOriginaleRevChargeAutofattura.Text = ""
            ' A new manual entry starts with the approval update disabled and unchecked, and the
            ' import panel hidden.
            DtRic.Value = Ge.Dt010180
            AggiornoAutoApprFattXml.Enabled = False
            AggiornoAutoApprFattXml.Checked = False
            PanelMsgImport.Visible = False

        End If
    End Sub
    ''' <summary>
    ''' Unlike PNuovo, this path skips FunzNuovo's checks. It shows the import message panel and
    ''' passes control to SelezionaFatturaXml.
    ''' </summary>
    Private Sub PNuovoDaXml_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PNuovoDaXml.Click
        NomeFileXmlOriginale.Text = ""
        NomeFileXmlOriginaleRevChargeAutofattura.Text = ""
        DtRic.Value = Ge.Dt010180
        PanelMsgImport.Visible = True
        SelezionaFatturaXml()

    End Sub


    ''' <summary>
    ''' SegnalaOltre100Articoli may fill Msg whether or not it blocks; the message is shown either
    ''' way, and a True result refuses the new entry. A register is then required. NuovoDoc is set
    ''' to True before SettaDati runs.
    ''' </summary>
    Private Function FunzNuovo() As Boolean
        Dim Msg As String = ""
        Dim Inibisci As Boolean = SegnalaOltre100Articoli(db, Me.Name, GeneralCls.GeneralCls.TipiLic.Acq_Ven, "", "", False, Msg)
        If Msg <> "" Then MsgBox(Msg, MsgBoxStyle.Information)
        If Inibisci Then Return False

        If RIvaX.Value = "" Then
            MsgBox("selezionare un registro iva", MsgBoxStyle.Information)
            Return False
        Else
            NuovoDoc = True
            SettaDati()
            Return True
        End If
    End Function


    ''' <summary>
    ''' If TestLockTabella reports the registration as locked, only a message is shown. Otherwise
    ''' NuovoDoc is set to False before SettaDati, as the counterpart of FunzNuovo.
    ''' </summary>
    Private Sub PApri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PApri.Click
        If db.TestLockTabella("Select * from articoli where " & Ge.Cw("Articolo", "=", ArticoloX.Value) & " And " & Ge.Cw("anno", AnnoX.Value)) Then
            MsgBox("Registrazione già aperta da altro utente", MsgBoxStyle.Information)
        Else

            NomeFileXmlOriginale.Text = ""
            NomeFileXmlOriginaleRevChargeAutofattura.Text = ""
            DtRic.Value = Ge.Dt010180
            NuovoDoc = False
            SettaDati()
            PanelMsgImport.Visible = False
            ' Tested after SettaDati has run. The approval checkbox is enabled only when
            ' NomeFileXml is not empty, and it always starts unchecked.
            If NomeFileXml.Value <> "" Then
                AggiornoAutoApprFattXml.Enabled = True
                AggiornoAutoApprFattXml.Checked = False
            Else
                AggiornoAutoApprFattXml.Enabled = False
                AggiornoAutoApprFattXml.Checked = False
            End If
        End If
    End Sub


End Class
