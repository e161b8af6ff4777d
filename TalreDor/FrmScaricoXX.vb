' Lets the user consume lots of one product and record the products derived from it, then writes
' the result as body rows of the parent invoice form. Lots are picked in one grid and kept in
' TmpLottiSelezionati, each with a quantity equal to the lot's remaining stock. Derived products
' are entered in a small panel and kept in TmpProdottiRicavati. Both temp tables are emptied
' whenever the chosen code changes or is cleared. FrmRegFatture must be assigned before the form
' loads, because its db is shared here, and Pconferma_Click runs that form's new-row, fill,
' confirm sequence once per row.
Imports Extensions
Imports MdbSQL
Imports Utility.LOGGERINIT
Imports TalreDor.GeneralCls
Imports TalreDor.FunzioniComuni
Imports System.Windows.Forms


Public Class FrmScaricoXX
    Dim EN As New MdbSQL.Mengine
    ''' <summary>
    ''' Replaced in Load by FrmRegFatture.db, so every query here runs on the parent form's object
    ''' and not on this New instance.
    ''' </summary>
    Dim db As New MdbSQL.Mdb
    Dim Ge As New GeneralCls.GeneralCls
    Public FrmRegFatture As RegFatture
    Dim DecP As Integer
    ''' <summary>
    ''' Number of quantity decimals, read from key DecQ in section ImpostazioniVarie. A missing key
    ''' gives Val("") = 0, so quantities then show no decimals.
    ''' </summary>
    Dim DecQ As Integer
    Dim RsTRnlCS As New MdbSQL.Recordset

    Shared formLogger As Logger = myLogger

    Private Sub FrmScaricoXX_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        db = FrmRegFatture.db

        ' Has to follow the assignment above, since it is given the shared db.
        Ge.SettaDbSuTuttiGliRt(Me, db)


        CodiceDaScaricare.zRecordSource = "Select * from zCodiciRiga"

        DecQ = Val(Ge.ReadINIfile(db, "ImpostazioniVarie", "DecQ", ""))
        TotaleScarico.zMaschera = "#,###,##0."
        ' A nonzero DecQ counts as True here, so the mask is extended by RiempieDiZeriSx(0, DecQ).
        ' With DecQ = 0 the mask stays "#,###,##0.".
        If DecQ Then TotaleScarico.zMaschera = TotaleScarico.zMaschera & RiempieDiZeriSx(0, DecQ)

        Quantita.zMaxDecimali = DecQ

        ' Every quantity column in both lot grids is registered with the same DecQ used for the
        ' total and the input field.
        GrigliaSelezLotti.zColonne.Add(New BrariZa.GrigliaX.Colonne("Carico", DecQ))
        GrigliaSelezLotti.zColonne.Add(New BrariZa.GrigliaX.Colonne("Scarico", DecQ))
        GrigliaSelezLotti.zColonne.Add(New BrariZa.GrigliaX.Colonne("Rimanenza", DecQ))

        GrigliaLottiSelezionati.zColonne.Add(New BrariZa.GrigliaX.Colonne("NuovoScarico", DecQ))

        AzzeraGriglie_e_TabellaTemporanea()


    End Sub

    Private Sub AzzeraGriglie_e_TabellaTemporanea()
        ' The condition 1=0 returns no rows, so the grid is emptied but keeps its column layout
        ' until a code is chosen.
        GrigliaSelezLotti.ZRecordSource = "Select TipoDoc,NProt,Data,Lotto, DtScad, Carico,Scarico,Rimanenza, ID from LottiSelezione where 1=0 "
        GrigliaSelezLotti.McRefresh1(False)

        ' Rows are written to TmpLottiSelezionati, while the grid reads zTmpLottiSelezionati. The
        ' grid is refreshed only after the truncate so it shows the emptied table.
        db.Execute("Truncate Table TmpLottiSelezionati", True)
        GrigliaLottiSelezionati.ZRecordSource = "select Lotto,NuovoScarico, Nllottoscar,id from zTmpLottiSelezionati"
        GrigliaLottiSelezionati.McRefresh1(False)

        db.Execute("Truncate Table TmpProdottiRicavati", True)
        GrigliaProdottiRicavati.ZRecordSource = "select * from zTmpProdottiRicavati"
        GrigliaProdottiRicavati.McRefresh1(False)

        LblUnitaMisura.Text = "U.M."
        ' Recomputed after the truncate so the total no longer counts lots chosen for the previous
        ' code.
        CalcolaTotaleScarico()

        FrameAggiungiProdotto.Visible = False
    End Sub


    ''' <summary>
    ''' Choosing another code discards every selection made for the previous one before its lots and
    ''' unit of measure are loaded.
    ''' </summary>
    Private Sub CodiceDaScaricare_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles CodiceDaScaricare.Trovato
        AzzeraGriglie_e_TabellaTemporanea()
        LblUnitaMisura.Text = db.RicTabN("CodiciRiga", "um", "Cod", CodiceDaScaricare.Value)

        Dim St As String = ""

        St = "Select LottiSelezione.TipoDoc, LottiSelezione.NProt, LottiSelezione.Data, LottiSelezione.Lotto, LottiSelezione.DtScad, LottiSelezione.Carico, LottiSelezione.Scarico, LottiSelezione.Rimanenza, "
        St = St & "zTmpLottiSelezionatiRaggNlLottoScar.NuovoScarico, LottiSelezione.nl, LottiSelezione.ID "
        ' The left outer join keeps lots that are not selected yet, with an empty NuovoScarico,
        ' and adds the pending quantity to lots already placed in the temp table (matched on nl =
        ' NLlottoScar).
        St = St & "From LottiSelezione LEFT OUTER Join "
        St = St & "zTmpLottiSelezionatiRaggNlLottoScar ON LottiSelezione.nl = zTmpLottiSelezionatiRaggNlLottoScar.NLlottoScar "
        St = St & " where " & Ge.Cw("Codice", "=", CodiceDaScaricare.Value)

        ' Only lots with stock left are listed. For example, Carico 100 with Scarico 40 is shown,
        ' while Carico 50 with Scarico 50 is hidden. A lot whose Scarico is null is also shown.
        St = St & " and (carico>scarico or scarico is null)"

        GrigliaSelezLotti.ZRecordSource = St
        GrigliaSelezLotti.McRefresh1(False)
        GrigliaSelezLotti.Focus()


    End Sub

    Private Sub CodiceDaScaricare_zInBianco() Handles CodiceDaScaricare.zInBianco
        AzzeraGriglie_e_TabellaTemporanea()
    End Sub

    ''' <summary>
    ''' A click toggles the lot. A lot that is not yet selected is added to the temp table; a lot
    ''' that is already selected can be removed after confirmation.
    ''' </summary>
    Private Sub GrigliaSelezLotti_Trovato(ByVal ID As Long) Handles GrigliaSelezLotti.Trovato

        Dim RsSelezLotti As New MdbSQL.Recordset
        RsSelezLotti.Open(db, "Select * From LottiSelezione  Where " & Ge.Cw("id", "=", ID))
        If RsSelezLotti.NoMatch Then
            MsgBox("tabella RsSelezLotti ID " & ID.ToString & "NON TROVATO")
            RsSelezLotti.Dispose() : Exit Sub
        End If

        ' A Scarico of zero is never treated as full. Carico 10 with Scarico 10 is rejected, and
        ' so is Scarico 12 against Carico 10.
        If RsSelezLotti.Field("Scarico").Value <> 0 AndAlso RsSelezLotti.Field("Scarico").Value >= RsSelezLotti.Field("Carico").Value Then
            MsgBox("Lotto " + RsSelezLotti.Field("LOTTO").Value + " già totalmente scaricato", MsgBoxStyle.Information)
            RsSelezLotti.Dispose() : Exit Sub
        End If

        If db.Esiste("TmpLottiSelezionati", "NLlottoScar", RsSelezLotti.Field("NL").Value) Then
            If MsgBox("Lotto " + RsSelezLotti.Field("LOTTO").Value + " già selezionato" + vbCrLf + "vuoi deselezionarlo?", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                RsSelezLotti.Dispose() : Exit Sub
            End If

            ' Answering Yes deletes every temp row that has this lot's NL, which deselects it.
            db.Execute("delete from TmpLottiSelezionati where " & Ge.Cw("NLlottoScar", "=", RsSelezLotti.Field("NL").Value), True)
        Else

            Dim RsTRnlCS As New MdbSQL.Recordset
            RsTRnlCS.Open(db, "Select * From TmpLottiSelezionati")

            RsTRnlCS.AddNew()
            RsTRnlCS.Field("Codice").Value = ""
            ' The new quantity defaults to all the stock left in the lot. For example, Rimanenza
            ' 60 becomes NuovoScarico 60.
            RsTRnlCS.Field("NuovoScarico").Value = RsSelezLotti.Field("Rimanenza").Value
            RsTRnlCS.Field("NLlottoScar").Value = RsSelezLotti.Field("NL").Value
            RsTRnlCS.Field("ArtlottoScar").Value = RsSelezLotti.Field("nreg").Value
            RsTRnlCS.Field("PosiDB").Value = 0
            RsTRnlCS.Field("Posi").Value = 0
            RsTRnlCS.Update()
            RsTRnlCS.Dispose()

        End If

        RsSelezLotti.Dispose()

        ' The lot grid is refreshed as well, because its query joins the temp table and so shows
        ' the new NuovoScarico.
        GrigliaSelezLotti.McRefresh1(False)

        GrigliaLottiSelezionati.McRefresh1(False)
        CalcolaTotaleScarico()

    End Sub

    ''' <summary>
    ''' When the query returns no row, the else branch sets the total to 0. Pconferma_Click uses a
    ''' zero total to refuse confirmation.
    ''' </summary>
    Private Sub CalcolaTotaleScarico()
        Dim St As String = "Select SUM(NuovoScarico) As TotaleNuovoScarico From TmpLottiSelezionati"
        Dim RsTot As New MdbSQL.Recordset
        RsTot.Open(db, St)
        If Not RsTot.NoMatch Then
            TotaleScarico.Value = RsTot.Field("TotaleNuovoScarico").Value
        Else
            TotaleScarico.Value = 0
        End If
        RsTot.Dispose()
    End Sub


    Private Sub pAggiungiProdottoRicavato_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pAggiungiProdotto.Enter
        FrameAggiungiProdotto.Visible = False
    End Sub

    Private Sub pAggiungiProdotto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pAggiungiProdotto.Click

        Prodotto.Value = ""
        Quantita.Value = 0
        Lotto.Value = ""
        DtScad.Value = Ge.Dt010180
        ' Positions are spaced by 10 above the value db.UltimoValore returns for POSI. For
        ' example, 20 gives 30. The derived rows are later written in Posi order.
        Posi.Value = db.UltimoValore("TmpProdottiRicavati", "POSI") + 10
        FrameAggiungiProdotto.Visible = True

        Prodotto.Focus()
    End Sub

    Private Sub Prodotto_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles Prodotto.Trovato
        ' This only warns, and the field keeps the code. Pconferma_Click therefore checks the
        ' whole derived table again before writing.
        If Prodotto.Value = CodiceDaScaricare.Value Then
            MsgBox("Impossibile inserire il codice del prodotto utilizzato", MsgBoxStyle.Information)
            Exit Sub
        End If

        LbUmCodRic.Text = db.RicTabN("CodiciRiga", "um", "Cod", Prodotto.Value)

        ' Lot and expiry can be entered only for codes with GestLotti set. Otherwise the lot is
        ' blanked and the expiry is reset to Ge.Dt010180.
        If db.RicTabN("CodiciRiga", "GestLotti", "Cod", Prodotto.Value) = True Then
            Lotto.Enabled = True
            DtScad.Enabled = True
            Lotto.Value = ""
        Else
            Lotto.Enabled = False
            DtScad.Enabled = False
            Lotto.Value = ""
            DtScad.Value = Ge.Dt010180
        End If

    End Sub

    Private Sub Prodotto_zInBianco() Handles Prodotto.zInBianco
        LbUmCodRic.Text = ""
    End Sub

    Private Sub LbGeneraNLotto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LbGeneraNLotto.Click
        ' A lot number is generated only when the product takes lots, so codes without GestLotti
        ' keep an empty lot.
        If Lotto.Enabled Then Lotto.Value = GeneraNumeroLotto(db)
    End Sub

    Private Sub pConfermaProdotto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pConfermaProdotto.Click
        If Prodotto.Value = "" Then MsgBox("Selezionare un codice", MsgBoxStyle.Information) : Exit Sub
        ' A lot is required only while the lot field is enabled, that is, for codes with
        ' GestLotti.
        If Lotto.Enabled AndAlso Lotto.Value = "" Then MsgBox("Inserire numero lotto", MsgBoxStyle.Information) : Exit Sub
        If Quantita.Value = 0 Then MsgBox("Inserire quantità", MsgBoxStyle.Information) : Exit Sub

        Dim Rs As New MdbSQL.Recordset
        ' The empty result set is opened only to append one row through AddNew.
        Rs.Open(db, "select * from TmpProdottiRicavati where 1=0")
        Rs.AddNew()
        Rs.Field("Codice").Value = Prodotto.Value
        Rs.Field("Quantita").Value = Quantita.Value
        Rs.Field("Lotto").Value = Lotto.Value
        Rs.Field("DtScad").Value = DtScad.Value
        Rs.Field("Posi").Value = Posi.Value
        Rs.Update()
        Rs.Dispose()

        FrameAggiungiProdotto.Visible = False

        GrigliaProdottiRicavati.McRefresh1(False)
    End Sub

    Private Sub GrigliaProdottiRicavati_Trovato(ByVal ID As Long) Handles GrigliaProdottiRicavati.Trovato

        Dim RsProdottiRicavati As New MdbSQL.Recordset
        RsProdottiRicavati.Open(db, "Select * From TmpProdottiRicavati  Where " & Ge.Cw("id", "=", ID))
        If RsProdottiRicavati.NoMatch Then
            MsgBox("tabella TmpProdottiRicavati ID " & ID.ToString & "NON TROVATO")
            RsProdottiRicavati.Dispose() : Exit Sub
        End If

        ' The default button is No, so pressing Enter does not delete the row.
        If MsgBox("Elimino la riga selezionata", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
            RsProdottiRicavati.Delete()
            GrigliaProdottiRicavati.McRefresh1(False)
        End If
        RsProdottiRicavati.Dispose()

    End Sub

    Private Sub PchiudiFrame_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PchiudiFrame.Click
        FrameAggiungiProdotto.Visible = False
    End Sub

    Private Sub Pconferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pconferma.Click
        Dim St As String

        ' Writing starts only when a code is chosen, the lot total is nonzero, at least one
        ' derived product exists, and none of them equals the consumed code. A failed check exits
        ' before the parent form is touched.
        If CodiceDaScaricare.Value = "" Then MsgBox("Selezionare il codice prodotto utilizzato", MsgBoxStyle.Information) : Exit Sub

        If TotaleScarico.Value = 0 Then MsgBox("Selezionare il/i lotti del codice utilizzato", MsgBoxStyle.Information) : Exit Sub

        Dim RsProdRic As New MdbSQL.Recordset
        RsProdRic.Open(db, "Select * From TmpProdottiRicavati order by posi")
        If RsProdRic.NoMatch Then MsgBox("Non è stato selezionato alcun componente da scaricare", MsgBoxStyle.Information) : RsProdRic.Dispose() : Exit Sub

        While Not RsProdRic.NoMatch
            If RsProdRic.Field("Codice").Value = CodiceDaScaricare.Value Then
                MsgBox("Impossibile inserire nei prodotti ricavati il codice del prodotto utilizzato", MsgBoxStyle.Information) : RsProdRic.Dispose() : Exit Sub
            End If
            RsProdRic.MoveNext()
        End While

        RsProdRic.Dispose()

        Me.Cursor = Cursors.WaitCursor

        ' Each parent row follows the same order: set NuovaRigaCorpo, call FunzNuovaRigaCorpo,
        ' fill the fields, then FunzConfermaRigaCorpo. A return of 0 shows a message and calls
        ' FunzEliminaRigaCorpo.
        FrmRegFatture.NuovaRigaCorpo = True
        FrmRegFatture.FunzNuovaRigaCorpo()
        FrmRegFatture.CodiceRigaCorpo.Value = ""
        FrmRegFatture.DescrizioneCorpo.Value = "--------PRODOTTO UTILIZZATO---------"
        ' Separator rows such as this heading pass False as the fourth argument, while lot rows
        ' and derived rows pass True.
        If FrmRegFatture.FunzConfermaRigaCorpo(St, False, "", False, False) = 0 Then
            MsgBox("La riga " + FrmRegFatture.DescrizioneCorpo.Value + " non può essere inserita", MsgBoxStyle.Information)
            FrmRegFatture.FunzEliminaRigaCorpo()
        End If

        Dim RsTRnlCS As New MdbSQL.Recordset
        ' One parent row is written for each selected lot, in ID order, all with the consumed code
        ' and price 0.
        RsTRnlCS.Open(db, "Select * From TmpLottiSelezionati ORDER BY ID")

        While Not RsTRnlCS.NoMatch
            FrmRegFatture.NuovaRigaCorpo = True
            FrmRegFatture.FunzNuovaRigaCorpo()
            FrmRegFatture.CodiceRigaCorpo.Value = CodiceDaScaricare.Value
            FrmRegFatture.DescrizioneCorpo.Value = db.RicTabN("codiciriga", "descrizione", "cod", CodiceDaScaricare.Value)
            ' The description is the code's description, a line break, then "Lotto " followed by
            ' the LOTTO of the FATTURE_R row whose NL equals the selected lot's NLlottoScar.
            FrmRegFatture.DescrizioneCorpo.Value = FrmRegFatture.DescrizioneCorpo.Value + vbNewLine + "Lotto " + db.RicTabN("FATTURE_R", "LOTTO", "NL", RsTRnlCS.Field("NLlottoScar").Value)
            FrmRegFatture.QuantitaCorpo.Value = RsTRnlCS.Field("nuovoscarico").Value
            FrmRegFatture.PrezzoCorpo.Value = 0
            ' Both lot references from the temp row are copied, so each consumed row stays tied to
            ' the lot it draws from.
            FrmRegFatture.ArtlottoScar.Value = RsTRnlCS.Field("ArtlottoScar").Value
            FrmRegFatture.NLlottoScar.Value = RsTRnlCS.Field("NLlottoScar").Value

            If FrmRegFatture.FunzConfermaRigaCorpo(St, False, "", True, False) = 0 Then
                MsgBox("La riga " + CodiceDaScaricare.Value + " non può essere inserita", MsgBoxStyle.Information)
                FrmRegFatture.FunzEliminaRigaCorpo()
            End If
            RsTRnlCS.MoveNext()
        End While

        RsTRnlCS.Dispose()


        FrmRegFatture.NuovaRigaCorpo = True
        FrmRegFatture.FunzNuovaRigaCorpo()
        FrmRegFatture.CodiceRigaCorpo.Value = ""
        FrmRegFatture.DescrizioneCorpo.Value = "--------PRODOTTI RICAVATI---------"
        If FrmRegFatture.FunzConfermaRigaCorpo(St, False, "", False, False) = 0 Then
            MsgBox("La riga " + FrmRegFatture.DescrizioneCorpo.Value + " non può essere inserita", MsgBoxStyle.Information)
            FrmRegFatture.FunzEliminaRigaCorpo()
        End If

        ' The table is read again by posi, so derived rows follow the same order as the positions
        ' entered in the panel.
        RsProdRic.Open(db, "Select * From TmpProdottiRicavati order by posi")

        While Not RsProdRic.NoMatch
            FrmRegFatture.NuovaRigaCorpo = True
            FrmRegFatture.FunzNuovaRigaCorpo()
            FrmRegFatture.CodiceRigaCorpo.Value = RsProdRic.Field("codice").Value
            FrmRegFatture.DescrizioneCorpo.Value = db.RicTabN("CodiciRiga", "Descrizione", "Cod", RsProdRic.Field("codice").Value)
            FrmRegFatture.QuantitaCorpo.Value = RsProdRic.Field("quantita").Value
            FrmRegFatture.PrezzoCorpo.Value = 0
            FrmRegFatture.LottoCorpo.Value = RsProdRic.Field("LOTTO").Value
            FrmRegFatture.DtScadCorpo.Value = RsProdRic.Field("DTSCAD").Value
            ' Only derived rows set CSCorpo to "C"; the lot rows above leave it unset. St carries
            ' a text naming the component into the confirm call.
            FrmRegFatture.CSCorpo.Value = "C"
            St = "Scarico distinta base componente " + RsProdRic.Field("codice").Value
            If FrmRegFatture.FunzConfermaRigaCorpo(St, False, "", True, False) = 0 Then
                MsgBox("La riga " + RsProdRic.Field("codice").Value + " non può essere inserita", MsgBoxStyle.Information)
                FrmRegFatture.FunzEliminaRigaCorpo()
            End If

            RsProdRic.MoveNext()
        End While
        RsProdRic.Dispose()

        FrmRegFatture.GrigliaRigheCorpo.McRefresh1(False)

        ' The parent grid is refreshed and totals are recalculated after all three blocks, so the
        ' invoice reflects every row added here.
        FrmRegFatture.TotaliFattura()

        Close()
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub PanelProdottoDaCaricare_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub

    Private Sub FramePrincipaleScaricoDB_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub pAggiungiCodice_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub pAggiungiCodice_Enter(sender As Object, e As EventArgs)

    End Sub

    Private Sub NlLottoUtil_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object)
    End Sub

End Class
