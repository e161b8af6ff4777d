' Handlers of the register-entry form: they total the VAT rows and movement rows, check a chosen
' VAT code against the register type, and split or build a row's amounts from gross, taxable and
' VAT figures, including withholding tax. They share form state: TipoRiva, NuovaRiga, NuovoDoc,
' the db connection and the TaRigheIva/TaRigheMov tables. A VAT code must be set before either
' calculation button runs. ImportoR1 is worked out first and is then the base for both withholding
' amounts. Checkbox handlers show or hide their frames, and unchecking one clears the values that
' belong to it.
Imports MdbSQL

Partial Public Class RegistrazioneCorrispettivi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds every total from zero by scanning the row tables, so it can be called again after
    ''' any row change. For example, one row with imponibile 100, iva 22 and RevCh True, plus a row
    ''' of type 3 worth 20, gives TotFat 122, IvaRevCh 22 and TotDaPagare 122-20-22=80.
    ''' </summary>
    Public Sub Tot()
        TotFat.Value = 0
        TotIva.Value = 0
        TotIvaInd.Value = 0
        TotImponibile.Value = 0
        TotRevCh.Value = 0
        IvaRevCh.Value = 0

        TotDaPagare.Value = 0
        TotRitenuta.Value = 0
        'non è v1 e non è v2
        If TipoRiva <> "02" And TipoRiva <> "07" Then
            ' Refresh comes before each scan, and the loop then walks the rows with MoveNext until
            ' NoMatch; each loop needs its MoveNext or it never ends.
            TaRigheIva.Refresh()
            While Not TaRigheIva.NoMatch
                TotFat.Value += TaRigheIva.Field("imponibile").Value + TaRigheIva.Field("iva").Value + TaRigheIva.Field("ivaInd").Value
                TotIva.Value += TaRigheIva.Field("iva").Value
                TotIvaInd.Value += TaRigheIva.Field("ivaInd").Value
                TotImponibile.Value += TaRigheIva.Field("imponibile").Value
                If TaRigheIva.Field("RevCh").Value = True Then
                    TotRevCh.Value += TaRigheIva.Field("imponibile").Value
                    IvaRevCh.Value += TaRigheIva.Field("iva").Value
                End If
                TaRigheIva.MoveNext()
            End While
            TaRigheMov.Refresh()
            While Not TaRigheMov.NoMatch
                If TaRigheMov.Field("TIPORIGA").Value = 3 Then
                    ' Both columns are added, so the withholding counts whichever side holds the
                    ' amount.
                    TotRitenuta.Value += TaRigheMov.Field("IMPODARE").Value + TaRigheMov.Field("IMPOAVERE").Value
                End If
                TaRigheMov.MoveNext()
            End While
            ' Reverse-charge VAT is taken off what is to be paid, as are withholdings.
            TotDaPagare.Value = TotFat.Value - TotRitenuta.Value - IvaRevCh.Value
        Else
            TaRigheIva.Refresh()
            While Not TaRigheIva.NoMatch
                ' For types 02 and 07 only the gross column is summed, and every other total stays
                ' at zero.
                TotFat.Value += TaRigheIva.Field("totlordo").Value
                TaRigheIva.MoveNext()
            End While
        End If
    End Sub

    ''' <summary>
    ''' Runs three checks in order, and each failed one clears CodIva. Once a check has cleared the
    ''' code, the checks after it look up an empty code, so at most one message is expected.
    ''' </summary>
    Private Sub CodIva_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles CodIva.Trovato
        If PanelIvaInd.Visible = False Then
            ' While the non-deductible panel is hidden, only codes with zero non-deductible
            ' percent are accepted.
            If db.RicTabN("codiciiva", "percind", "cod", CodIva.Value) <> 0 Then
                FunzioniComuni.MsgBlu(CodIva, "sul registro iva " + RIvaX.Value + " è possibile usare solo codici iva con % indetraibile =0 ", Me, 0, 0)
                CodIva.Value = ""
            End If
        End If
        If TipoRiva <> "03" And TipoRiva <> "05" Then
            ' Ventilation codes are allowed only on register types 03 and 05.
            If db.RicTabN("codiciiva", "ventilazione", "cod", CodIva.Value) = True Then
                FunzioniComuni.MsgBlu(CodIva, "sul registro iva " + RIvaX.Value + " non è possibile usare codici iva riservati agli acquisti con ventilazione dei corrispettivi", Me, 0, 0)
                CodIva.Value = ""
            End If
        End If
        If TipoRiva <> "07" And CodIva.Value = "ZCOR" Then
            FunzioniComuni.MsgBlu(CodIva, "il codice iva ZCOR è riservato ai registri iva di tipo 07 per i corrispettivi con ventilazione", Me, 0, 0)
            CodIva.Value = ""
        End If
    End Sub

    ''' <summary>
    ''' When the taxable/VAT panel is hidden, the whole gross goes to the first account and the
    ''' other two are zeroed.
    ''' </summary>
    Private Sub TotLordo_zLeave(Valore As Object, ValorePrec As Object) Handles TotLordo.zLeave
        If PanelImponibileIva.Visible = False Then
            ImportoR1.Value = TotLordo.Value
            ImportoR2.Value = 0
            ImportoR3.Value = 0
        End If
    End Sub

    ''' <summary>
    ''' Splits the gross into taxable and VAT. For example, gross 122 at 22% gives 122/1.22 = 100
    ''' taxable, rounded to two decimals by Arrotonda, and 22 VAT as the remainder, so the parts
    ''' always add back to the gross.
    ''' </summary>
    Private Sub PScorpora_Click(sender As System.Object, e As System.EventArgs) Handles PScorpora.Click
        If CodIva.Value = "" Then
            FunzioniComuni.MsgBlu(CodIva, "Prima di premere 'scorpora' inserire codice iva", Me, 0, 0)
            Exit Sub
        End If
        If TotLordo.Value = 0 Then
            FunzioniComuni.MsgBlu(TotLordo, "Prima di premere 'scorpora' inserire totale lordo", Me, 0, 0)
            Exit Sub
        End If
        If Imponibile.Value <> 0 Or Iva.Value <> 0 Or IvaInd.Value <> 0 Or ImportoR1.Value <> 0 _
        Or ImportoR2.Value <> 0 Or ImportoR3.Value <> 0 Or ImpRitR1A.Value <> 0 Or ImpRitR1B.Value <> 0 _
        Then
            ' Answering No leaves every existing value untouched.
            If MsgBox("i valori sono già impostati:" & vbLf & "ricalcolo?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
        End If
        Imponibile.Value = 0
        Iva.Value = 0
        IvaInd.Value = 0
        ImportoR1.Value = 0
        ImportoR2.Value = 0
        ImportoR3.Value = 0
        ImpRitR1A.Value = 0
        ImpRitR1B.Value = 0
        Dim perc As Decimal = db.RicTabN("codiciiva", "perc", "cod", CodIva.Value)
        Imponibile.Value = TotLordo.Value / (1 + perc / 100)
        Imponibile.Value = FunzioniComuni.Arrotonda(Imponibile.Value, 2, 3)
        ' VAT is taken as the difference rather than computed, which absorbs the rounding of the
        ' taxable amount.
        Iva.Value = TotLordo.Value - Imponibile.Value
        ' 21-8-2017
        If PanelIvaInd.Visible = True Then
            Dim percind As Decimal = db.RicTabN("codiciiva", "percind", "cod", CodIva.Value)
            IvaInd.Value = Iva.Value * percind / 100
            ' The non-deductible share is truncated, not rounded, and the rest stays deductible.
            ' For example, VAT 22.01 at 50% gives 11.005, then Int(1100.5)/100 = 11.00, and Iva
            ' becomes 11.01.
            IvaInd.Value = Int(IvaInd.Value * 100) / 100 'tronca
            Iva.Value = Iva.Value - IvaInd.Value
        End If
        ' fine 21-8-2017
        ImportoR1.Value = Imponibile.Value + IvaInd.Value
        If RitR1A.Value <> "" Then
            ImpRitR1A.Value = FunzioniComuni.CalcoloRitenutaN(ImportoR1.Value, RitR1A.Value, db)
        End If
        If RitR1B.Value <> "" Then
            ImpRitR1B.Value = FunzioniComuni.CalcoloRitenutaN(ImportoR1.Value, RitR1B.Value, db)
        End If
        If PCostoDed.Visible = True Then
            ' The expression differs from 100 exactly when PercCostoNonDed is non-zero; in that
            ' case the deductible-cost button is clicked in code.
            If CDec(100 - db.RicTabN("codiciiva", "PercCostoNonDed", "cod", CodIva.Value)) <> 100 Then PCostoDed.PerformClick()
        End If
        PConfermaRiga.Focus()
    End Sub

    ''' <summary>
    ''' Works the other way from PScorpora: it builds VAT and gross from the typed taxable amount.
    ''' Imponibile is the input, so the overwrite prompt and the reset leave it out.
    ''' </summary>
    Private Sub pCalcolaIva_Click(sender As System.Object, e As System.EventArgs) Handles pCalcolaIva.Click
        If CodIva.Value = "" Then
            FunzioniComuni.MsgBlu(CodIva, "prima di premere 'calcolo iva' inserire codice iva", Me, 0, 0)
            Exit Sub
        End If
        If Imponibile.Value = 0 Then
            FunzioniComuni.MsgBlu(Imponibile, "prima di premere 'calcolo iva' inserire imponibile", Me, 0, 0)
            Exit Sub
        End If
        If Iva.Value <> 0 Or IvaInd.Value <> 0 Or ImportoR1.Value <> 0 _
                Or ImportoR2.Value <> 0 Or ImportoR3.Value <> 0 Or ImpRitR1A.Value <> 0 Or ImpRitR1B.Value <> 0 _
                Then
            If MsgBox("i valori sono già impostati:" & vbLf & "ricalcolo?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
        End If
        Iva.Value = 0
        IvaInd.Value = 0
        ImportoR1.Value = 0
        ImportoR2.Value = 0
        ImportoR3.Value = 0
        ImpRitR1A.Value = 0
        ImpRitR1B.Value = 0
        Dim perc As Decimal = db.RicTabN("codiciiva", "perc", "cod", CodIva.Value)
        Iva.Value = FunzioniComuni.CalcoloIva(Imponibile.Value, perc)
        ' ivaindetraibile
        If PanelIvaInd.Visible = True Then
            Dim percind As Decimal = db.RicTabN("codiciiva", "percind", "cod", CodIva.Value)
            IvaInd.Value = Iva.Value * percind / 100
            IvaInd.Value = Int(IvaInd.Value * 100) / 100 'tronca
            Iva.Value = Iva.Value - IvaInd.Value
        End If
        ' The gross is recomputed from its parts, so a previously typed TotLordo is replaced.
        TotLordo.Value = Imponibile.Value + Iva.Value + IvaInd.Value
        ImportoR1.Value = Imponibile.Value + IvaInd.Value
        If RitR1A.Value <> "" Then
            ImpRitR1A.Value = FunzioniComuni.CalcoloRitenutaN(ImportoR1.Value, RitR1A.Value, db)
        End If
        If RitR1B.Value <> "" Then
            ImpRitR1B.Value = FunzioniComuni.CalcoloRitenutaN(ImportoR1.Value, RitR1B.Value, db)
        End If
        If PCostoDed.Visible = True Then
            If CDec(100 - db.RicTabN("codiciiva", "PercCostoNonDed", "cod", CodIva.Value)) <> 100 Then PCostoDed.PerformClick()
        End If
        PConfermaRiga.Focus()
    End Sub

    ''' <summary>
    ''' The three cfp handlers pass their value and matching account field to CFPTrovato, with the
    ''' same flag each time.
    ''' </summary>
    Private Sub cfpR1_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles cfpR1.Trovato
        FunzioniComuni.CFPTrovato(cfpR1.Value, ContoR1, True)
    End Sub

    Private Sub cfpR2_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles cfpR2.Trovato
        FunzioniComuni.CFPTrovato(cfpR2.Value, ContoR2, True)
    End Sub

    Private Sub cfpR3_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles cfpR3.Trovato
        FunzioniComuni.CFPTrovato(cfpR3.Value, ContoR3, True)
    End Sub

    ''' <summary>
    ''' Only on a new row, withholding codes are preloaded from the account's master record, looked
    ''' up by both account code and cfpR1. Rows that already exist keep their saved withholdings.
    ''' </summary>
    Private Sub ContoR1_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles ContoR1.Trovato
        If NuovaRiga Then
            PanelRit.Visible = False
            If CheckRit.Visible = True Then
                RitR1A.Value = db.RicTabN("anagrafiche", "RitenutaAfatture", "cod", ContoR1.Value, "cfp", cfpR1.Value)
                RitR1B.Value = db.RicTabN("anagrafiche", "RitenutaBfatture", "cod", ContoR1.Value, "cfp", cfpR1.Value)
                If RitR1A.Value <> "" Or RitR1B.Value <> "" Then
                    ' Setting Checked raises CheckRit_CheckedChanged, which also shows or clears
                    ' the withholding panel.
                    CheckRit.Checked = True
                    PanelRit.Visible = True
                    MsgBox("Il conto " + ContoR1.Value + " prevede la ritenuta d'acconto", MsgBoxStyle.Information)
                Else
                    CheckRit.Checked = False
                    PanelRit.Visible = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Binocular and three-dot events for the three accounts are passed to shared helpers; the
    ''' three-dot ones open the master records under MdiParent.
    ''' </summary>
    Private Sub ContoR1_zBinocolo() Handles ContoR1.zBinocolo
        FunzioniComuni.ContoZbinocolo(ContoR1, True)
    End Sub

    Private Sub ContoR2_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles ContoR2.Trovato
    End Sub

    Private Sub ContoR3_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles ContoR3.Trovato
    End Sub

    ''' <summary>
    ''' Unchecking wipes both withholding codes, amounts and accounts, so no stale withholding is
    ''' left on the row.
    ''' </summary>
    Private Sub CheckRit_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckRit.CheckedChanged
        If CheckRit.Checked = True Then
            PanelRit.BringToFront()
            PanelRit.Visible = True
        Else
            PanelRit.Visible = False
            RitR1A.Value = ""
            ImpRitR1A.Value = 0
            ContoRitR1A.Value = ""
            RitR1B.Value = ""
            ImpRitR1B.Value = 0
            ContoRitR1B.Value = ""
        End If
    End Sub

    Private Sub ImpRitR1A_Enter(sender As System.Object, e As System.EventArgs) Handles ImpRitR1A.Enter
        ' Recalculates only while the amount is zero, so an amount typed by hand is kept when the
        ' field is entered again.
        If ImpRitR1A.Value = 0 Then
            ImpRitR1A.Value = FunzioniComuni.CalcoloRitenutaN(ImportoR1.Value, RitR1A.Value, db)
        End If
    End Sub

    Private Sub ImpRitR1B_Enter(sender As System.Object, e As System.EventArgs) Handles ImpRitR1B.Enter
        If ImpRitR1B.Value = 0 Then
            ImpRitR1B.Value = FunzioniComuni.CalcoloRitenutaN(ImportoR1.Value, RitR1B.Value, db)
        End If
    End Sub

    Private Sub RitR1B_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles RitR1B.Trovato
        If NuovaRiga Then
            ' On new rows the withholding's ledger account comes from the RITENUTE table; existing
            ' rows keep their stored account.
            ContoRitR1B.Value = db.RicTabN("RITENUTE", "CONTO", "COD", RitR1B.Value)
        End If
    End Sub

    Private Sub RitR1A_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles RitR1A.Trovato
        If NuovaRiga Then
            ContoRitR1A.Value = db.RicTabN("RITENUTE", "CONTO", "COD", RitR1A.Value)
        End If
    End Sub

    Private Sub ContoR1_zTrePtPremuto() Handles ContoR1.zTrePtPremuto
        FunzioniComuni.ApreAnagrafiche(cfpR1.Value, ContoR1.Value, MdiParent)
    End Sub

    Private Sub ContoR2_zBinocolo() Handles ContoR2.zBinocolo
        FunzioniComuni.ContoZbinocolo(ContoR2, True)
    End Sub

    Private Sub ContoR2_zTrePtPremuto() Handles ContoR2.zTrePtPremuto
        FunzioniComuni.ApreAnagrafiche(cfpR2.Value, ContoR2.Value, MdiParent)
    End Sub

    Private Sub ContoR3_zBinocolo() Handles ContoR3.zBinocolo
        FunzioniComuni.ContoZbinocolo(ContoR3, True)
    End Sub

    Private Sub ContoR3_zTrePtPremuto() Handles ContoR3.zTrePtPremuto
        FunzioniComuni.ApreAnagrafiche(cfpR3.Value, ContoR3.Value, MdiParent)
    End Sub

    ''' <summary>
    ''' Unchecking clears the self-invoice fields and unchecks CKRevChargeCosto, whose own handler
    ''' then hides the cost frame.
    ''' </summary>
    Private Sub CKRevChargeAutofattura_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CKRevChargeAutofattura.CheckedChanged
        If CKRevChargeAutofattura.Checked = True Then
            FrameRevChargeAutofattura.Visible = True
        Else
            FrameRevChargeAutofattura.Visible = False
            CausaleArtRevCharge.Value = ""
            DescrizioneRevCharge.Value = ""
            CKRevChargeCosto.Checked = False
        End If
    End Sub

    Private Sub RivaRevCharge_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles RivaRevCharge.Trovato
        ' Only registers of type 04 are accepted here; any other is rejected and cleared.
        If CStr(db.RicTabN("registriIva", "tipo", "cod", RivaRevCharge.Value)) <> "04" Then
            MsgBox("tipo registro iva non adatto alle fatture reverse charge", MsgBoxStyle.Information)
            RivaRevCharge.Value = ""
        Else
            If NuovoDoc Then
                ' NotaVar picks the causal column: 0 uses causaleArt, 1 uses CausaleArtNVarD and 2
                ' uses CausaleArtNVarA. Any other value leaves the causal unchanged, as do
                ' existing documents.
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
        End If
    End Sub

    Private Sub CKRevChargeCosto_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CKRevChargeCosto.CheckedChanged
        If CKRevChargeCosto.Checked = True Then
            FrameRevChargeCosto.Visible = True
        Else
            FrameRevChargeCosto.Visible = False
        End If
    End Sub

    Private Sub DescrizioneRevCharge_Enter(sender As System.Object, e As System.EventArgs) Handles DescrizioneRevCharge.Enter
        ' A default description built from document number and date is filled in only when the
        ' field is empty, so edited text is kept.
        If DescrizioneRevCharge.Value = "" Then
            DescrizioneRevCharge.Value = FunzioniComuni.SettaDescrizioneConNfatDtFat(NotaVar.Value, NDoc.Value, DtDoc.Value)
        End If
    End Sub

    Private Sub CKPagamento_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CKPagamento.CheckedChanged
        If CKPagamento.Checked = True Then
            FramePagamento.Visible = True
        Else
            ' On unchecking, a payment date equal to Ge.Dt010180 is replaced with the entry date,
            ' and the amount is zeroed.
            If DataPagamento.Value = Ge.Dt010180 Then
                DataPagamento.Value = Data.Value
            End If
            ImpPagamento.Value = 0
            FramePagamento.Visible = False
        End If
    End Sub

End Class
