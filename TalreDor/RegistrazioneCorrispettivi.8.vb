' Manages the scheduled-payment rows of the corrispettivi registration form. A detail frame opens
' for a new or an existing row, a confirm button validates and saves it, and a delete button
' removes it. Both the new-row and open-row handlers share the TaRigheScad cursor and the
' FrameRigaScad frame, and they stop early when FunzioniComuni.RigaAperta returns True. Saving and
' deleting both refresh the grid and recompute the schedule total through TotaliScadenze.
Imports MdbSQL

Partial Public Class RegistrazioneCorrispettivi
    Inherits System.Windows.Forms.Form

    'Dichiarazioni

    Private Sub pImpostaPagamento_e_scadenze_Click(sender As Object, e As EventArgs) Handles pImpostaPagamento_e_scadenze.Click
        ' Delegates generation of payment and schedules to FunzioniComuni, passing the header
        ' values, the grids, the frames and the tables.
        FunzioniComuni.pImpostaPagamento_e_scadenzeClick(Pagamento.Value, Data.Value, TotDaPagare.Value, TotAnticipi.Value, NotaVar.Value, NDoc.Value, DtDoc.Value, TipoRiva, GrigliaRigheScad, FrameRigaIva, FrameRigaScad, TaRigheIva, TaRigheScad, CKPagamento.Checked, ContoPagamento.Value, CausalePagamento.Value, ImpPagamento.Value, DescrizionePagamento.Value, DataPagamento.Value, TotScad.Value, LabelScadenzeCreate.Text, TaInte, db, CFPInte.Value)
    End Sub

    Private Sub PNuovaRigaScad_Click(sender As Object, e As EventArgs) Handles PNuovaRigaScad.Click
        If FunzioniComuni.RigaAperta(FrameRigaScad, TaRigheScad, "scadenza", True) Then Exit Sub
        FrameRigaScad.Visible = True
        NuovaRigaScad = True
        TaRigheScad.AddNew()
        TaRigheScad.CaricaDati(Me)
        pEliminaRigaScad.Enabled = True
        ImportoScad.Enabled = True
        ' AP is chosen from TipoRiva and NotaVar; for example, TipoRiva "03" with NotaVar other
        ' than "1" gives "P", while NotaVar "1" gives "A". Codes not listed leave AP as CaricaDati
        ' loaded it.
        Select Case TipoRiva
            Case "01", "11", "02", "07", "04", "06", "09"
                If NotaVar.Value <> "1" Then AP.Value = "A" Else AP.Value = "P"
            Case "03", "05"
                If NotaVar.Value <> "1" Then AP.Value = "P" Else AP.Value = "A"
        End Select
        AutoScad.Value = False
        TipoScad.Value = "01"
        DataScad.Value = DtDoc.Value
        ' The new position is the value db.UltimoValore returns for Scadenze rows with the same
        ' Articolo, plus 10; for example, 30 becomes 40.
        PosiScad.Value = db.UltimoValore("Scadenze", "Posi", New Object() {"Articolo", TaInte!Articolo.Value}, False) + 10
        DataScad.Focus()
    End Sub

    Private Sub GrigliaRigheScad_Trovato1(ID As Long) Handles GrigliaRigheScad.Trovato
        If FunzioniComuni.RigaAperta(FrameRigaScad, TaRigheScad, "scadenza", True) Then Exit Sub
        FrameRigaScad.Visible = True
        NuovaRigaScad = False
        TaRigheScad.Find("id", ID)
        TaRigheScad.CaricaDati(Me)
        pEliminaRigaScad.Enabled = True
        ImportoScad.Enabled = True
        ' Rows marked Saldo close the frame again, so they cannot be edited or deleted.
        If Saldo.Value = True Then
            MsgBox("impossibile modificare o eliminare una scadenza della quale è già registrato il pagamento a saldo", MsgBoxStyle.Information)
            FrameRigaScad.Visible = False
            Exit Sub
        End If
        ' When Pagamenti reference this row's NL, the frame stays open, but the amount and delete
        ' controls are disabled.
        If db.Esiste("Pagamenti", "NlScadenza", TaRigheScad!NL.Value) Then
            MsgBox("attenzione alle variazioni: scadenza già parzialmente pagata", MsgBoxStyle.Information)
            pEliminaRigaScad.Enabled = False
            ImportoScad.Enabled = False
            Exit Sub
        End If
        pConfermaRigaScad.Focus()
    End Sub

    Private Sub pConfermaRigaScad_Click(sender As Object, e As EventArgs) Handles pConfermaRigaScad.Click
        If TipoScad.Value = "" Then MsgBlu(TipoScad, "Selezionare tipo di scadenza", Me, 0, 0) : Exit Sub
        ' Ge.Dt010180 is treated as the unset date.
        If DataScad.Value = Ge.Dt010180 Then MsgBlu(DataScad, "Impostare data scadenza", Me, 0, 0) : Exit Sub

        ' Saving stops when VerificaPosiDoppia returns True for the position.
        If TaRigheScad.VerificaPosiDoppia(PosiScad.Value, TaRigheScad!Posi.Value) = True Then Exit Sub

        AutoScad.Value = False
        ' The row is tied to the header's Articolo before the form fields are copied in and saved.
        TaRigheScad!Articolo.Value = TaInte!Articolo.Value
        TaRigheScad.AggiornaDati(Me)
        TaRigheScad.Update()
        GrigliaRigheScad.McRefresh1(False)

        FrameRigaScad.Visible = False

        TotaliScadenze(TotScad.Value, LabelScadenzeCreate.Text, TaRigheScad)

    End Sub

    Private Sub pEliminaRigaScad_Click(sender As Object, e As EventArgs) Handles pEliminaRigaScad.Click
        TaRigheScad.Delete()
        GrigliaRigheScad.McRefresh1(False)
        FrameRigaScad.Visible = False

        TotaliScadenze(TotScad.Value, LabelScadenzeCreate.Text, TaRigheScad)

    End Sub

End Class
