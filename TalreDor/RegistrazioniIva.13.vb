' Loads a VAT row into the row-edit frame of a VAT registration form, filling up to three
' counter-entries and two withholdings from the movement rows at the same VAT position. Clicking a
' VAT row runs the loader directly. Clicking a movement row first maps that row's position to its
' VAT row and then reuses the same loader. Automatic rows of types 4, 5 and 6 with no position are
' refused there. The loader clears every field, loads the VAT row through TaRigheIva, then scans
' TaRigheMov twice: once for ordinary rows and once for withholding rows of type 3.
Imports MdbSQL

Partial Public Class RegistrazioniIva
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' al click della griglia righe iva vengono caricati gli elementi della guida e la griglia dei movimenti
    ''' in base a cosa è impostato in quella griglia
    ''' </summary>
    ''' <param name="ID"></param>
    ''' <remarks></remarks>
    Private Sub GrigliaRigheIva_Trovato(ByVal ID As Long) Handles GrigliaRigheIva.Trovato

        ' Holds the signed amount of each counter-entry row. It is not reset between rows, so a
        ' TipoRiva code outside both Case lists keeps the previous value, or 0.
        Dim ImportoRitenuta As Decimal

        ' A nonzero result from RigaAperta stops the routine before anything is cleared or loaded.
        If FunzioniComuni.RigaAperta(FrameRigaIva, TaRigheIva, "con imponibile, Iva e contropartite", True) <> 0 Then Exit Sub
        FrameRigaIva.Visible = True
        NuovaRiga = False
        FrameRigaIva.zCaption = "Dati riga"

        'innanzitutto inizializza tutto
        CodIva.Value = ""
        TbDescrCodIva.Text = ""
        LabelRighi.Text = ""

        cfpR1.Value = "P"
        ContoR1.Value = ""
        ImportoR1.Value = 0
        CdCR1.Value = ""
        CassaPrevR1.Value = False

        cfpR2.Value = "P"
        ContoR2.Value = ""
        ImportoR2.Value = 0
        CdCR2.Value = ""
        CassaPrevR2.Value = False

        cfpR3.Value = "P"
        ContoR3.Value = ""
        ImportoR3.Value = 0
        CdCR3.Value = ""
        CassaPrevR3.Value = False

        RitR1A.Value = ""
        ImpRitR1A.Value = 0
        ContoRitR1A.Value = ""

        RitR1B.Value = ""
        ImpRitR1B.Value = 0
        ContoRitR1B.Value = ""

        TaRigheIva.Find("id", ID)
        TaRigheIva.CaricaDati(Me)

        ' Switching AutoScroll off and on makes the panel recalculate its scroll area for the
        ' freshly loaded values.
        PanelRit.AutoScroll = False
        PanelRit.AutoScroll = True

        'toh adesso cerca nella griglia righemov le righe con quella posizione iva
        Dim RigheConPosi As Integer  'righe iva sull'iva 1,2,3 (esclude i casi di tiporiva = 2,6,7,8,9 che non hanno iva, ma prevedono una ritenuta ad autofattura da registrare nella stessa fattura)

        ' Refresh restarts the scan at the first movement row. Any row with artpagrit nonzero, at
        ' any position, disables confirm and delete and shows the message once for each such row.
        TaRigheMov.Refresh()
        PConfermaRiga.Enabled = True
        pEliminaRiga.Enabled = True

        Do Until TaRigheMov.NoMatch

            If TaRigheMov.Field("artpagrit").Value <> 0 Then
                PConfermaRiga.Enabled = False
                pEliminaRiga.Enabled = False
                MsgBox("si tratta di fattura con ritenuta d'acconto," & vbLf &
                "della quale il pagamento della ritenuta è già stato registrato:" & vbLf &
                "non è possibile modificare o eliminare questa riga", MsgBoxStyle.Exclamation, Text)

            End If

            Dim ContoPiva As Object = TaRigheMov.Field("conto").Value

            ' Only non-withholding rows at this position count. Matches one to three fill slots 1
            ' to 3, and later matches raise the counter but are not shown.
            If TaRigheMov.Field("PosiRigaIva").Value = Posi.Value And TaRigheMov.Field("tiporiga").Value <> 3 Then
                RigheConPosi += 1
                ' Example: TipoRiva "01" with impodare 0 and impoavere 100 gives (0 - 100) * -1 =
                ' 100. TipoRiva "03" with impodare 100 and impoavere 0 also gives 100. With
                ' NotaVar "1" either result becomes -100.
                Select Case TipoRiva
                    Case "01", "02", "04", "07", "09"
                        ImportoRitenuta = (TaRigheMov.Field("impodare").Value - TaRigheMov.Field("impoavere").Value) * -1
                    Case "03", "05"
                        ImportoRitenuta = TaRigheMov.Field("impodare").Value - TaRigheMov.Field("impoavere").Value
                End Select
                If NotaVar.Value = "1" Then ImportoRitenuta *= -1
                If RigheConPosi = 1 Then
                    cfpR1.Value = TaRigheMov.Field("cfp").Value
                    ContoR1.Value = TaRigheMov.Field("conto").Value
                    ImportoR1.Value = ImportoRitenuta
                    CdCR1.Value = TaRigheMov.Field("CdC").Value
                    CassaPrevR1.Value = TaRigheMov.Field("CassaPrev").Value
                End If
                If RigheConPosi = 2 Then
                    cfpR2.Value = TaRigheMov.Field("cfp").Value
                    ContoR2.Value = TaRigheMov.Field("conto").Value
                    ImportoR2.Value = ImportoRitenuta
                    CdCR2.Value = TaRigheMov.Field("CdC").Value
                    CassaPrevR2.Value = TaRigheMov.Field("CassaPrev").Value
                End If
                If RigheConPosi = 3 Then
                    cfpR3.Value = TaRigheMov.Field("cfp").Value
                    ContoR3.Value = TaRigheMov.Field("conto").Value
                    ImportoR3.Value = ImportoRitenuta
                    CdCR3.Value = TaRigheMov.Field("CdC").Value
                    CassaPrevR3.Value = TaRigheMov.Field("CassaPrev").Value 'questo lo manteniamo!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!!
                End If


            End If
            TaRigheMov.MoveNext()
        Loop


        Dim Ritenute As Integer
        ' The second pass starts again from the first row and takes only type 3 rows at this
        ' position, keeping the first two. The amount is impodare + impoavere, so 0 + 20 and 20 +
        ' 0 both give 20.
        TaRigheMov.Refresh()
        Do Until TaRigheMov.NoMatch
            If TaRigheMov.Field("PosiRigaIva").Value = Posi.Value And TaRigheMov.Field("tiporiga").Value = 3 Then
                Ritenute += 1
                If Ritenute = 1 Then
                    RitR1A.Value = TaRigheMov.Field("rit").Value
                    ImpRitR1A.Value = (TaRigheMov.Field("impodare").Value + TaRigheMov.Field("impoavere").Value)
                    ContoRitR1A.Value = TaRigheMov.Field("conto").Value
                End If

                If Ritenute = 2 Then
                    RitR1B.Value = TaRigheMov.Field("rit").Value
                    ImpRitR1B.Value = (TaRigheMov.Field("impodare").Value + TaRigheMov.Field("impoavere").Value)
                    ContoRitR1B.Value = TaRigheMov.Field("conto").Value
                End If

            End If
            TaRigheMov.MoveNext()
        Loop

        'Per fattura con contropartite 2 e 3 vuote

        If ContoR2.Value = "" And _
            ContoR3.Value = "" And _
            ImportoR2.Value = 0 And _
            ImportoR3.Value = 0 Then
            ' The extra counter-entry panel is disabled only when slots 2 and 3 have neither an
            ' account nor an amount.
            CkAltreContropartite.Checked = False
            PanelControp2e3.Enabled = False
        Else
            CkAltreContropartite.Checked = True
            PanelControp2e3.Enabled = True
        End If
        'CheckRit è il callout del pannello per la ritenuta

        If RitR1A.Value <> "" Or RitR1B.Value <> "" Then
            ' The withholding panel is shown when either withholding code was filled by the second
            ' pass.
            CheckRit.Checked = True
            PanelRit.Visible = True
        Else
            CheckRit.Checked = False
            PanelRit.Visible = False
        End If

        PConfermaRiga.Focus()

    End Sub

    ''' <summary>
    ''' trova le righe con la stessa posi iva caricando le guide e la griglia righe iva
    ''' a seconda di cosa è impostato in quella griglia
    ''' </summary>
    ''' <param name="ID"></param>
    ''' <remarks></remarks>
    Private Sub GrigliaRigheMov_Trovato1(ByVal ID As Long) Handles GrigliaRigheMov.Trovato
        ' This local shadows the form's Posi control that the loader reads.
        Dim Posi As Integer

        TaRigheMov.Find("id", ID)

        ' Position 0 with type 4, 5 or 6 ends here with a message. Other types at position 0 go on
        ' and look up VAT position 0.
        If TaRigheMov.Field("posirigaiva").Value = 0 Then
            'comunico che non lo fa a tutte le righe cristo!
            If TaRigheMov.Field("tiporiga").Value = 4 Then
                MsgBox("Questa riga è automatica:" & vbLf & "il conto iva è preimpostato nelle impostazioni del registro iva", 64)
                Exit Sub
            ElseIf TaRigheMov.Field("tiporiga").Value = 5 Then
                MsgBox("Questa riga è automatica:" & vbLf & "il conto è quello impostato nei dati intestazione", 64)
                Exit Sub
            ElseIf TaRigheMov.Field("tiporiga").Value = 6 Then
                MsgBox("Questa riga è automatica:" & vbLf & "il conto è quello impostato nel campo ritenuta", 64)
                Exit Sub
            End If
        End If

        Posi = CInt(TaRigheMov.Field("posirigaiva").Value)
        ' Find moves TaRigheIva onto the matching position, and its id is then passed to the
        ' loader, so both grids show the same VAT row.
        TaRigheIva.Find("posi", Posi)
        GrigliaRigheIva_Trovato(TaRigheIva.Field("id").Value)

        PConfermaRiga.Focus()

    End Sub

    Private Sub PConfermaRiga_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PConfermaRiga.Click

        ' Confirmation is delegated to FunzConfermaRiga. The loader gave this button focus, so
        ' Enter confirms directly.
        FunzConfermaRiga(False)

    End Sub

End Class
