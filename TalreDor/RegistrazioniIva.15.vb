' Manages the VAT lines of a VAT registration form: deleting a line, recomputing the document
' totals, checking the chosen VAT code, and deriving taxable base, VAT and the counterpart
' amounts. The user enters CodIva and either TotLordo or Imponibile; Scorpora or Calcola Iva then
' fills Iva, IvaInd, ImportoR1 and the withholding amounts. After a deletion, CreaMovimentiX_Nuovo
' rebuilds the movement rows from the same form fields, and Tot sums TaRigheIva and TaRigheMov
' into the totals. TipoRiva and the visibility of PanelIvaInd, PanelImponibileIva and PCostoDed
' decide which checks and calculations run.
Imports MdbSQL

Partial Public Class RegistrazioniIva
    Inherits System.Windows.Forms.Form

#Region "Funzioni Elimina Riga"
    ''' <summary>
    ''' Deletes the current TaRigheIva row, then rebuilds the movement rows, then refreshes the
    ''' grids and totals. The deletion must come first so that CreaMovimentiX_Nuovo, which receives
    ''' TaRigheIva, works on the rows that remain. Tot runs last so the totals reflect both tables.
    ''' </summary>
    Private Function FunzEliminaRiga(ByVal DaXml As Boolean) As String

        TaRigheIva.Delete()

        GrigliaRigheIva.McRefresh1()
        FrameRigaIva.Visible = False

        ' Passes the form's three counterpart groups (amount, cfp, account, cost centre, cash
        ' forecast) and the two withholding groups (A and B). The article number is taken from
        ' TaInte's "aRTICOLO" field and converted with CType to Long.
        FunzioniComuni.CreaMovimentiX_Nuovo(RIvaX.Value, True, ImportoR1.Value, cfpR1.Value, _
       ContoR1.Value, CdCR1.Value, CassaPrevR1.Value, _
       ImportoR2.Value, cfpR2.Value, _
       ContoR2.Value, CdCR2.Value, CassaPrevR2.Value, _
       ImportoR3.Value, cfpR3.Value, _
       ContoR3.Value, CdCR3.Value, CassaPrevR3.Value, RitR1A.Value, ImpRitR1A.Value, ContoRitR1A.Value, RitR1B.Value, ImpRitR1B.Value, ContoRitR1B.Value, _
       0D, "", TipoRiva, NotaVar.Value, CFPInte.Value, ContoInte.Value, DescrizioneMov.Value, ep.Value, Posi.Value, TaRigheMov, TaRigheIva, _
        db, CType(TaInte.Field("aRTICOLO").Value, Long))


        GrigliaRigheMov.McRefresh1()

        Tot()
        PNuovaRiga.Focus()
    End Function

    Private Sub pChiudiRiga_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pChiudiRiga.Click
        FrameRigaIva.Visible = False
    End Sub

#End Region

#Region "Funzione Calcola Iva Cartellino ,  Eventi sulla copertura Righe Iva"
    ''' <summary>
    ''' Every total is zeroed, then rebuilt from the table rows. CalcoloDifferenzaPagamento runs
    ''' once on the zeroed totals and again on the final ones. Example: one reverse-charge row with
    ''' imponibile 100, iva 22, ivaInd 0, plus a type-3 movement of 20. That gives TotFat 122,
    ''' IvaRevCh 22 and TotRitenuta 20, so TotDaPagare = 122 - 20 - 22 = 80.
    ''' </summary>
    Public Sub Tot()
        TotFat.Value = 0
        TotIva.Value = 0 'azzero per ogni cartellino
        TotIvaInd.Value = 0 'azzero per ogni cartellino
        TotImponibile.Value = 0 'azzero per ogni cartellino
        TotRevCh.Value = 0 'azzero per ogni cartellino
        IvaRevCh.Value = 0 'azzero per ogni cartellino
        TotDovuto.Value = 0 'azzero per ogni cartellino
        TotDaPagare.Value = 0 'azzero per ogni cartellino
        TotRitenuta.Value = 0 ' Azzero il valore per ogni cartallino
        TotGiroCorrisp.Value = 0
        CalcoloDifferenzaPagamento()

        ' Registers "02" and "07" sum only totlordo. TotDaPagare is not set in that branch, so
        ' TotDovuto ends at 0 for them.
        If TipoRiva <> "02" And TipoRiva <> "07" Then

            TaRigheIva.Refresh()
            ' Each loop starts from Refresh and stops when NoMatch turns true. An empty table
            ' leaves every total at zero.
            Do While TaRigheIva.NoMatch = False
                TotFat.Value += TaRigheIva.Field("imponibile").Value + TaRigheIva.Field("iva").Value + TaRigheIva.Field("ivaInd").Value
                TotIva.Value += TaRigheIva.Field("iva").Value
                TotIvaInd.Value += TaRigheIva.Field("ivaInd").Value
                TotImponibile.Value += TaRigheIva.Field("imponibile").Value
                ' For reverse-charge rows the taxable amount goes to TotRevCh. Both deductible and
                ' non-deductible VAT go to IvaRevCh, which is later subtracted from the amount to
                ' pay.
                If TaRigheIva.Field("RevCh").Value = True Then
                    TotRevCh.Value += TaRigheIva.Field("imponibile").Value
                    IvaRevCh.Value += TaRigheIva.Field("iva").Value + TaRigheIva.Field("ivaIND").Value
                End If
                TaRigheIva.MoveNext()

            Loop
            TaRigheMov.Refresh()
            Do While TaRigheMov.NoMatch = False
                ' Movement rows of type 3 are summed into TotRitenuta. Both IMPODARE and IMPOAVERE
                ' are added, so the amount counts whichever side it is on.
                If TaRigheMov.Field("TIPORIGA").Value = 3 Then
                    TotRitenuta.Value += (TaRigheMov.Field("IMPODARE").Value) + (TaRigheMov.Field("IMPOAVERE").Value)
                End If
                TaRigheMov.MoveNext()
            Loop
            TotDaPagare.Value = TotFat.Value - TotRitenuta.Value - IvaRevCh.Value

        Else

            TaRigheIva.Refresh()
            Do While TaRigheIva.NoMatch = False
                TotFat.Value += TaRigheIva.Field("totlordo").Value
                TaRigheIva.MoveNext()
            Loop
        End If

        ' TotDovuto copies TotDaPagare and TotGiroCorrisp copies TotFat.
        TotDovuto.Value = TotDaPagare.Value
        TotGiroCorrisp.Value = TotFat.Value
        CalcoloDifferenzaPagamento()
    End Sub

#Region "Evento Trovato Codice Iva"
    ''' <summary>
    ''' Runs up to three checks on the chosen code. Each failing check shows a message and blanks
    ''' CodIva, so the later description and row lookups run with an empty code.
    ''' </summary>
    Private Sub CodIva_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles CodIva.Trovato
        ' With the non-deductible panel hidden, only codes whose percind is 0 are accepted.
        If PanelIvaInd.Visible = False Then
            If db.RicTabN("codiciiva", "percind", "cod", CodIva.Value) <> 0 Then
                FunzioniComuni.MsgBlu(CodIva, "sul registro iva " & RIvaX.Value & " è possibile usare solo codici iva con % indetraibile =0 ", Me)
                CodIva.Value = ""
            End If
        End If

        ' Codes flagged ventilazione are accepted only on registers "03" and "05".
        If TipoRiva <> "03" And TipoRiva <> "05" Then
            If db.RicTabN("codiciiva", "ventilazione", "cod", CodIva.Value) = True Then
                FunzioniComuni.MsgBlu(CodIva, "sul registro iva " & RIvaX.Value & " non è possibile usare codici iva riservati agli acquisti con ventilazione dei corrispettivi", Me)
                CodIva.Value = ""
            End If
        End If
        ' ZCOR is accepted only on register "07".
        If TipoRiva <> "07" And CodIva.Value = "ZCOR" Then
            FunzioniComuni.MsgBlu(CodIva, "il codice iva ZCOR è riservato ai registri iva di tipo 07 per i corrispettivi con ventilazione", Me)
            CodIva.Value = "" 'come sopra
        End If


        TbDescrCodIva.Text = db.RicTabN("CODICIIVA", "DESCRIZIONE", "COD", CodIva.Value)
        Dim Natura As String = db.RicTabN("CODICIIVA", "Natura", "COD", CodIva.Value)
        ' When the code has a natura, its PA_NATURA description is added on a second line.
        ' Otherwise the description is pushed down by leading line breaks: two when shorter than
        ' 30 characters, one otherwise.
        If Natura <> "" Then
            TbDescrCodIva.Text &= vbCrLf & Natura & " " & db.RicTabN("PA_NATURA", "Descrizione", "COD", Natura)
        Else
            If TbDescrCodIva.Text.Length < 30 Then
                TbDescrCodIva.Text = vbCrLf & vbCrLf & TbDescrCodIva.Text
            Else
                TbDescrCodIva.Text = vbCrLf & TbDescrCodIva.Text
            End If
        End If
        ' The 30-character threshold counts the added line breaks and natura text, so most
        ' descriptions with a natura get a vertical scrollbar.
        If TbDescrCodIva.Text.Length > 30 Then
            TbDescrCodIva.ScrollBars = ScrollBars.Vertical
        Else
            TbDescrCodIva.ScrollBars = ScrollBars.None
        End If

        Dim CodR As String = ""

        ' Collects the Cod of every Righi_r row matching both the VAT code and the register type.
        ' Each code is prefixed by a space, e.g. " A B".
        Dim rtIva As New Recordset
        rtIva.Open(db, "Select * from Righi_r where " & Ge.Cw("codiva", "=", CodIva.Value) & " and " & Ge.Cw("tiporiva", "=", TipoRiva))
        Do Until rtIva.NoMatch
            CodR &= " " & rtIva.Field("Cod").Value
            rtIva.MoveNext()
        Loop
        rtIva.Dispose()

        ' When no row codes are found, LabelRighi is emptied. LostFocus clears it
        ' only when CodIva is empty.
        LabelRighi.Text = CodR
    End Sub
#End Region

    Private Sub CodIva_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object, ByVal Esiste As Boolean) Handles CodIva.zLeave
    End Sub

    ''' <summary>
    ''' Clears the description and row codes only when the code is empty, so a valid code keeps what
    ''' CodIva_Trovato filled in.
    ''' </summary>
    Private Sub CodIva_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodIva.LostFocus
        If CodIva.Value = "" Then 'perchè il lostfocus lo fa girare quando forse sono ancora in modifica
            TbDescrCodIva.Text = ""
            LabelRighi.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' When the taxable/VAT panel is hidden, the whole gross amount goes to the first counterpart
    ''' and the other two are zeroed.
    ''' </summary>
    Private Sub TotLordo_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles TotLordo.zLeave
        If PanelImponibileIva.Visible = False Then
            ImportoR1.Value = TotLordo.Value
            ImportoR2.Value = 0
            ImportoR3.Value = 0
        End If
    End Sub
#End Region

#Region "Pulsante Scorpora"
    ''' <summary>
    ''' Splits TotLordo into taxable base and VAT. It needs both a code and a nonzero gross amount,
    ''' and asks before overwriting any amount already filled in.
    ''' </summary>
    Private Sub PScorpora_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PScorpora.Click

        If CodIva.Value = "" Then
            FunzioniComuni.MsgBlu(CodIva, "Prima di premere 'scorpora' inserire codice iva", Me, 0, 0)
            Exit Sub
        End If
        If TotLordo.Value = 0 Then
            FunzioniComuni.MsgBlu(TotLordo, "Prima di premere 'scorpora' inserire totale lordo", Me, 0, 0)
            Exit Sub
        End If

        ' Every amount this handler writes is checked here; the user can keep existing values by
        ' answering No.
        If Imponibile.Value <> 0 Or Iva.Value <> 0 Or IvaInd.Value <> 0 Or ImportoR1.Value <> 0 Or ImportoR2.Value <> 0 Or ImportoR3.Value <> 0 _
        Or ImpRitR1A.Value <> 0 Or ImpRitR1B.Value <> 0 Then
            If MsgBox("i valori sono già impostati:" & vbLf & "ricalcolo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        End If

        Imponibile.Value = 0
        Iva.Value = 0
        IvaInd.Value = 0
        ImportoR1.Value = 0
        ImportoR2.Value = 0
        ImportoR3.Value = 0
        ImpRitR1A.Value = 0
        ImpRitR1B.Value = 0


        Dim aliquota As Decimal = db.RicTabN("codiciiva", "perc", "cod", CodIva.Value)
        ' Example: TotLordo 122 with aliquota 22 gives 122 / 1.22 = 100. The base is rounded
        ' through Arrotonda before Iva is taken as the remainder, so Imponibile + Iva always
        ' equals TotLordo.
        Imponibile.Value = TotLordo.Value / (1 + aliquota / 100)
        Imponibile.Value = FunzioniComuni.Arrotonda(Imponibile.Value, 2, 3)
        Iva.Value = TotLordo.Value - Imponibile.Value

        If PanelIvaInd.Visible = True Then
            'ricalcoliamo l'iva indetraibile
            Dim aliquotaind As Decimal = db.RicTabN("codiciiva", "percind", "cod", CodIva.Value)
            ' Example: Iva 22 with percind 40 gives IvaInd 8.8 and Iva 13.2. Int truncates to two
            ' decimals, so 8.888 becomes 8.88, and the deductible VAT keeps the leftover cent.
            IvaInd.Value = Iva.Value * aliquotaind / 100
            IvaInd.Value = Int(IvaInd.Value * 100) / 100
            Iva.Value = Iva.Value - IvaInd.Value
        End If

        ' The first counterpart receives the base plus the non-deductible VAT, e.g. 100 + 8.8 =
        ' 108.8.
        ImportoR1.Value = Imponibile.Value + IvaInd.Value

        ' Each withholding amount is computed on ImportoR1, and only when its code is set.
        If RitR1A.Value <> "" Then ImpRitR1A.Value = CalcoloRitenutaN(ImportoR1.Value, RitR1A.Value, db)
        If RitR1B.Value <> "" Then ImpRitR1B.Value = CalcoloRitenutaN(ImportoR1.Value, RitR1B.Value, db)
        If PCostoDed.Visible Then
            Dim perc As Decimal = 0
            ' perc is the deductible share of the cost. The account's non-deductible percentage is
            ' used first; the VAT code's value is read only when the account gives 0. Any share
            ' other than 100 triggers PCostoDed.
            perc = 100 - db.RicTabN("anagrafiche", "PercCostoNonDed", "cfp", cfpR1.Value, "cod", ContoR1.Value)
            If perc = 100 Then perc = 100 - db.RicTabN("codiciiva", "PercCostoNonDed", "cod", CodIva.Value)

            If perc <> 100 Then PCostoDed.PerformClick()
        End If

        PConfermaRiga.Focus()

    End Sub
#End Region

#Region "Pulsante Calcola Iva"
    ''' <summary>
    ''' Needs a code and a nonzero Imponibile. Imponibile is left out of the overwrite question
    ''' because it is the input here.
    ''' </summary>
    Private Sub pCalcolaIva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pCalcolaIva.Click
        If CodIva.Value = "" Then
            FunzioniComuni.MsgBlu(CodIva, "prima di premere 'calcolo iva' inserire codice iva", Me, 0, 0)
            Exit Sub
        End If
        If Imponibile.Value = 0 Then
            FunzioniComuni.MsgBlu(Imponibile, "prima di premere 'calcolo iva' inserire imponibile", Me, 0, 0)
            Exit Sub
        End If


        If Iva.Value <> 0 Or IvaInd.Value <> 0 Or ImportoR1.Value <> 0 Or ImportoR2.Value <> 0 Or ImportoR3.Value <> 0 _
        Or ImpRitR1A.Value <> 0 Or ImpRitR1B.Value <> 0 Then
            If MsgBox("i valori sono già impostati:" & vbLf & "ricalcolo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        End If

        FunzCalcolaIva()
        PConfermaRiga.Focus()
    End Sub

    ''' <summary>
    ''' With the parameter True, the existing Iva is kept and only split into deductible and
    ''' non-deductible parts. TotLordo is then rebuilt as Imponibile + Iva + IvaInd.
    ''' </summary>
    Private Sub FunzCalcolaIva(Optional ByVal NonCalcolareIvaPercheGiaCalcolata As Boolean = False)
        If NonCalcolareIvaPercheGiaCalcolata = False Then Iva.Value = 0
        IvaInd.Value = 0
        ImportoR1.Value = 0
        ImportoR2.Value = 0
        ImportoR3.Value = 0
        ImpRitR1A.Value = 0
        ImpRitR1B.Value = 0

        ' aliquotaind stays 0 unless PanelIvaInd is visible, so the block that moves IvaInd to the
        ' second counterpart only runs in that case.
        Dim aliquotaind As Decimal

        If NonCalcolareIvaPercheGiaCalcolata = False Then
            Dim aliquota As Decimal = db.RicTabN("codiciiva", "perc", "cod", CodIva.Value)
            Iva.Value = FunzioniComuni.CalcoloIva(Imponibile.Value, aliquota)
        End If


        If PanelIvaInd.Visible = True Then
            'ricalcoliamo l'iva indetraibile
            aliquotaind = db.RicTabN("codiciiva", "percind", "cod", CodIva.Value)
            IvaInd.Value = Iva.Value * aliquotaind / 100
            IvaInd.Value = Int(IvaInd.Value * 100) / 100
            Iva.Value = Iva.Value - IvaInd.Value
        End If

        TotLordo.Value = Imponibile.Value + Iva.Value + IvaInd.Value
        ImportoR1.Value = Imponibile.Value + IvaInd.Value


        ' On register "01", with a nonzero non-deductible rate and this
        ' UtenteFunzioniPersonalizzate value, IvaInd is moved from the first counterpart to a
        ' second one with a fixed cfp and account. The two counterparts still add up to Imponibile
        ' + IvaInd.
        If TipoRiva = "01" And aliquotaind <> 0 And UtenteFunzioniPersonalizzate = "174881" Then
            CkAltreContropartite.Checked = True
            ImportoR2.Value = IvaInd.Value
            ImportoR1.Value = ImportoR1.Value - IvaInd.Value
            cfpR2.Value = "P"
            ContoR2.Value = "700.093"
        End If

        ' Runs after the possible move, so withholding is computed on the reduced ImportoR1.
        If RitR1A.Value <> "" Then ImpRitR1A.Value = CalcoloRitenutaN(ImportoR1.Value, RitR1A.Value, db)
        If RitR1B.Value <> "" Then ImpRitR1B.Value = CalcoloRitenutaN(ImportoR1.Value, RitR1B.Value, db)

        If PCostoDed.Visible Then
            Dim perc As Decimal = 0
            perc = 100 - db.RicTabN("anagrafiche", "PercCostoNonDed", "cfp", cfpR1.Value, "cod", ContoR1.Value)
            If perc = 100 Then perc = 100 - db.RicTabN("codiciiva", "PercCostoNonDed", "cod", CodIva.Value)
            If perc <> 100 Then PCostoDed.PerformClick()

        End If
    End Sub

#End Region

#Region "Trovato Conto Primanota"
    Private Sub cfpR1_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles cfpR1.Trovato
        ' Passes the found cfp value together with the matching account control, the same way for
        ' each of the three counterparts.
        FunzioniComuni.CFPTrovato(cfpR1.Value, ContoR1, True)
    End Sub

    Private Sub cfpR2_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles cfpR2.Trovato
        FunzioniComuni.CFPTrovato(cfpR2.Value, ContoR2, True)
    End Sub

    Private Sub cfpR3_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles cfpR3.Trovato
        FunzioniComuni.CFPTrovato(cfpR3.Value, ContoR3, True)
    End Sub

    Private Sub ContoR1_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles ContoR1.Trovato
        ' Only for new rows, and only when CheckRit is shown, the A and B withholding codes are
        ' read from the account's anagrafiche record. If CheckRit was checked before, setting it
        ' to False also clears the withholding fields through CheckRit_CheckedChanged.
        If NuovaRiga Then
            PanelRit.Visible = False
            If CheckRit.Visible = True Then
                RitR1A.Value = db.RicTabN("anagrafiche", "RitenutaAfatture", "cod", ContoR1.Value, "cfp", cfpR1.Value)
                RitR1B.Value = db.RicTabN("anagrafiche", "RitenutaBfatture", "cod", ContoR1.Value, "cfp", cfpR1.Value)

                If RitR1A.Value <> "" Or RitR1B.Value <> "" Then
                    CheckRit.Checked = True
                    PanelRit.Visible = True
                    MsgBox("Il conto " & ContoR1.Value & " prevede la ritenuta d'acconto", MsgBoxStyle.Information)
                Else
                    CheckRit.Checked = False
                    PanelRit.Visible = False
                End If
            End If
        End If
    End Sub
    Private Sub ContoR1_zBinocolo() Handles ContoR1.zBinocolo
        FunzioniComuni.ContoZbinocolo(ContoR1, True)
    End Sub

    Private Sub ContoR2_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles ContoR2.Trovato
        If NuovaRiga Then
        End If
    End Sub

    Private Sub ContoR3_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles ContoR3.Trovato
        If NuovaRiga Then
        End If
    End Sub
#End Region

#Region "Click CheckRitenuta"
    Private Sub CheckRit_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckRit.CheckedChanged
        ' Unchecking hides the panel and blanks both withholding groups, so no hidden withholding
        ' values are left in the fields that FunzEliminaRiga passes on.
        If CheckRit.Checked Then
            PanelRit.BringToFront()
            PanelRit.Visible = True
            Exit Sub
        End If
        PanelRit.Visible = False
        RitR1A.Value = ""
        ImpRitR1A.Value = 0
        ContoRitR1A.Value = ""
        RitR1B.Value = ""
        ImpRitR1B.Value = 0
        ContoRitR1B.Value = ""
    End Sub

    Private Sub ImpRitR1A_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImpRitR1A.Enter
        ' Computes the amount only when it is zero, so an amount typed by hand is kept.
        If ImpRitR1A.Value = 0 Then
            ImpRitR1A.Value = CalcoloRitenutaN(ImportoR1.Value, RitR1A.Value, db)
        End If
    End Sub

#End Region

End Class
