' A dialog that links payment rows to due items for one movement position, identified by article,
' year and position. Prepara must run before the form is shown, because Load reads the database it
' stores. Load opens TaRighePag on the Pagamenti rows of that article and position and copies them
' into Snapshot. It then fills the top grid with due items and the bottom grid with linked rows.
' Clicking either grid loads a row into FrameRigaPagamento, where it is confirmed or deleted.
' Closing through OK keeps the written rows; any other close writes Snapshot back.
Imports MdbSQL

Public Class SelezioneScadenzePerRigaPN

#Region "proprieta lette dopo chiusura"
    ''' <summary>
    ''' Read by the caller after the dialog closes; only POk_Click sets them, once every linked row
    ''' has passed its checks.
    ''' </summary>
    Property CfpRisultato As String = ""
    Property ContoRisultato As String = ""
    Property RisultatoOk As Boolean = False
#End Region

#Region "Private"
    Private db As Mdb
    Private Ge As New GeneralCls.GeneralCls
    ''' <summary>
    ''' Shared cursor over the Pagamenti rows of the current article and position; every scan calls
    ''' Refresh and then loops on NoMatch and MoveNext, so a scan also moves the current row.
    ''' </summary>
    Private TaRighePag As New Recordset("TaRighePag")
    Private ArticoloCorrente As Int64
    Private AnnoCorrente As Integer
    Private PosiMovimento As Integer
    Private ContoArrotDisponibile As String = ""
    ''' <summary>
    ''' True while the frame holds a row created with AddNew, so a rejected confirm deletes only
    ''' that new row.
    ''' </summary>
    Private NuovaRigaPagamento As Boolean = False
    ''' <summary>
    ''' Copy of the rows as they were at load, written back by RipristinaSnapshot when the dialog is
    ''' not closed with OK.
    ''' </summary>
    Private Snapshot As New List(Of RigaPagamentoScad)   ' backup per rollback
    ''' <summary>
    ''' Starts True so that closing with the window button also restores Snapshot; only POk_Click
    ''' clears it.
    ''' </summary>
    Private Annullato As Boolean = True
    ''' <summary>
    ''' Set only after the recordset is opened in Load, so FormClosing disposes it at most once and
    ''' never before it exists.
    ''' </summary>
    Private TaAperto As Boolean = False
#End Region

    Public Sub Prepara(ByVal dbX As Mdb, ByVal ArticoloX As Int64, ByVal AnnoX As Integer, ByVal PosiX As Integer,
                       ByVal CfpIniziale As String, ByVal ContoIniziale As String, ByVal ContoArrotX As String)
        db = dbX
        ArticoloCorrente = ArticoloX
        AnnoCorrente = AnnoX
        PosiMovimento = PosiX
        ContoArrotDisponibile = ContoArrotX
        ' Any type other than "C" or "F" falls back to "C"; for example, "P" or an empty string
        ' opens the dialog on "C".
        CFPInte.Value = If(CfpIniziale = "C" OrElse CfpIniziale = "F", CfpIniziale, "C")
        ContoInte.Value = ContoIniziale
    End Sub

    Private Sub SelezioneScadenzePerRigaPN_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' The database must reach the controls and grids before the recordset is opened and the
        ' grids are filled.
        Ge.SettaDbSuTuttiGliRt(Me, db)
        GrigliaRigheScad.Db = db
        GrigliaRighePag.Db = db
        ' apre la ta delle righe di pagamento legate a questo articolo/posi
        TaRighePag.Open(db, "Select * from Pagamenti where " & Ge.Cw("Articolo", "=", ArticoloCorrente) & " and " & Ge.Cw("Posi", "=", PosiMovimento) & " order by ID", False, "", Nothing, False, False, Nothing, 30)
        TaAperto = True
        ' backup delle righe originali per rollback su Annulla
        Snapshot.Clear()
        ' Taken before the user can edit anything, so it matches the state that RipristinaSnapshot
        ' restores.
        Snapshot.AddRange(ScadenzePagamentiHelper.CaricaPagamentiDiPosi(db, ArticoloCorrente, PosiMovimento))

        ' impostazioni di partenza
        FunzioniComuni.CFPTrovato(CFPInte.Value, ContoInte, True)
        ' Must come after TaRighePag is opened, because the due-item query takes its exclusion
        ' list from that recordset.
        RicaricaGrigliaScadenze()
        RicaricaGrigliaPagamenti()
        TotPagamento()
        ' Starts hidden; the C/F and account handlers reload the top grid only while the frame is
        ' hidden.
        FrameRigaPagamento.Visible = False
    End Sub

    Private Sub SelezioneScadenzePerRigaPN_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If Annullato Then
            RipristinaSnapshot()
        End If
        If TaAperto Then
            TaRighePag.Dispose()
            TaAperto = False
        End If
    End Sub

#Region "Trovati"
    ''' <summary>
    ''' A new C/F type clears the account. While a row is being edited, the grid is not reloaded.
    ''' </summary>
    Private Sub CFPInte_Trovato(ByVal ID As Int64, ByVal Descr As String, ByVal CampoIngresso As String) Handles CFPInte.Trovato
        FunzioniComuni.CFPTrovato(CFPInte.Value, ContoInte, True)
        ContoInte.Value = ""
        If Not FrameRigaPagamento.Visible Then RicaricaGrigliaScadenze()
    End Sub

    Private Sub ContoInte_Trovato(ByVal ID As Int64, ByVal Descr As String, ByVal CampoIngresso As String) Handles ContoInte.Trovato
        If Not FrameRigaPagamento.Visible Then RicaricaGrigliaScadenze()
    End Sub

    Private Sub ContoInte_zInBianco() Handles ContoInte.zInBianco
        If Not FrameRigaPagamento.Visible Then RicaricaGrigliaScadenze()
    End Sub
#End Region

#Region "Popolamento griglie"
    Private Function ApCorrente() As String
        Return ScadenzePagamentiHelper.ApDaCfp(CFPInte.Value)
    End Function

    Private Sub RicaricaGrigliaScadenze()
        Dim Ap As String = ApCorrente()
        ' With no AP value, the query "where 1=0" returns no rows, so the grid is emptied instead
        ' of showing stale data.
        If Ap = "" Then
            GrigliaRigheScad.ZRecordSource = "select * from R_zScadenzePerRegPagamenti where 1=0"
            GrigliaRigheScad.McRefresh1(False)
            Exit Sub
        End If
        ' scadenze non saldate, piu quelle che hanno gia una riga della posi corrente
        Dim Sql As String = "select * from R_zScadenzePerRegPagamenti WHERE " & Ge.Cw("CFP", "=", CFPInte.Value) &
                            " AND " & Ge.Cw("AP", "=", Ap)
        ' Lists the nl values of due items already linked to this position. For example, links to
        ' nl 12 and 40 add "SALDO false OR nl in (12,40)", so a settled item stays visible and can
        ' be reopened.
        Dim Esclusi As New List(Of String)
        TaRighePag.Refresh()
        While TaRighePag.NoMatch = False
            Esclusi.Add(CLng(TaRighePag.Field("nlScadenza").Value).ToString)
            TaRighePag.MoveNext()
        End While
        If Esclusi.Count > 0 Then
            Sql &= " AND (" & Ge.Cw("SALDO", "=", False) & " OR nl in (" & String.Join(",", Esclusi) & "))"
        Else
            Sql &= " AND " & Ge.Cw("SALDO", "=", False)
        End If
        ' An empty account leaves the account filter off, showing the due items of every account
        ' of that C/F type and AP.
        If ContoInte.Value <> "" Then Sql &= " AND " & Ge.Cw("CONTO", "=", ContoInte.Value)

        GrigliaRigheScad.ZRecordSource = Sql
        GrigliaRigheScad.ZOrderBy = "datascad"
        GrigliaRigheScad.McRefresh1(False)
    End Sub

    Private Sub RicaricaGrigliaPagamenti()
        GrigliaRighePag.ZRecordSource = "select * from R_zPagamenti where " & Ge.Cw("Articolo", "=", ArticoloCorrente) & " and " &
                                        Ge.Cw("Posi", "=", PosiMovimento)
        GrigliaRighePag.ZOrderBy = "ID"
        GrigliaRighePag.ZTabTemp = "Pagamenti"
        GrigliaRighePag.McRefresh1(False)
    End Sub

    ''' <summary>
    ''' Result is subtracted from a due item's amount to get its residual, both in the edit frame
    ''' and in the OK checks.
    ''' </summary>
    Private Function LeggePagatoPrecedente(ByVal NlScadenza As Int64) As Decimal
        Return ScadenzePagamentiHelper.LeggePagatoPrecedente(db, NlScadenza, ArticoloCorrente)
    End Function

    ''' <summary>
    ''' ID is the SCADENZE id, but payment rows link by nl, so nl is read from the due item before
    ''' searching.
    ''' </summary>
    Private Sub GrigliaRigheScad_Trovato(ByVal ID As Int64) Handles GrigliaRigheScad.Trovato
        ' cliccando sulla griglia top (le scadenze) viene aperta per la modifica (o la creazione)
        ' della riga di pagamento
        If FunzioniComuni.RigaAperta(FrameRigaPagamento, TaRighePag, "scadenza selezionata aperta", True) <> 0 Then Exit Sub
        Dim TaScad As New Recordset()
        TaScad.Open(db, "select * from SCADENZE where " & Ge.Cw("id", "=", ID), False, "", Nothing, False, False, Nothing, 30)
        If TaScad.NoMatch Then
            TaScad.Dispose()
            Exit Sub
        End If
        ' cerca se esiste già una riga per questa scadenza nella posi corrente
        ' se esiste, apre modifica riga esistente
        ' se non esiste, prepara l'inserimento della riga
        Dim NlX As Int64 = CLng(TaScad.Field("nl").Value)
        ' When a match is found, the scan leaves TaRighePag on that row, which
        ' ApriModificaPagamento loads, so no duplicate row is created for the same due item.
        TaRighePag.Refresh()
        While TaRighePag.NoMatch = False
            If CLng(TaRighePag.Field("nlScadenza").Value) = NlX Then
                ApriModificaPagamento()
                TaScad.Dispose()
                Exit Sub
            End If
            TaRighePag.MoveNext()
        End While
        Dim PagatoPrecedente As Decimal = LeggePagatoPrecedente(NlX)
        NuovaRigaPagamento = True
        FrameRigaPagamento.zCaption = "nuovo pagamento"
        TaRighePag.AddNew()
        TaRighePag.Field("Articolo").Value = ArticoloCorrente
        TaRighePag.Field("Anno").Value = AnnoCorrente
        TaRighePag.Field("Posi").Value = PosiMovimento
        TaRighePag.Field("nlScadenza").Value = NlX
        TaRighePag.Field("ArticoloFattPagata").Value = TaScad.Field("Articolo").Value
        ' Proposes the residual: an amount of 1000 with 300 already paid gives 700.
        TaRighePag.Field("ImportoPagato").Value = CDec(TaScad.Field("importo").Value) - PagatoPrecedente
        TaRighePag.Field("Arrot").Value = 0
        TaRighePag.Field("Saldo").Value = False
        TaRighePag.CaricaDati(Me)
        ' Importo holds the residual, which confirm uses as the limit and Arrot_Enter uses to
        ' compute rounding.
        Importo.Value = CDec(TaScad.Field("importo").Value) - PagatoPrecedente
        Dim DescCF As String = db.RicTabN("anagrafiche", "descrizione1", "cfp", TaScad.Field("cfp").Value, "cod", TaScad.Field("conto").Value).ToString()
        Nomey.Text = TaScad.Field("Conto").Value.ToString & " " & DescCF
        Descrizioney.Text = TaScad.Field("descrizione").Value.ToString
        nlScadenza.Value = NlX
        ArticoloFattPagata.Value = TaScad.Field("Articolo").Value
        PosiPagamento.Value = PosiMovimento
        CFPInte.Value = TaScad.Field("cfp").Value.ToString
        ContoInte.Value = TaScad.Field("conto").Value.ToString
        TaScad.Dispose()
        FrameRigaPagamento.Visible = True
        ImportoPagato.Focus()
    End Sub

    Private Sub GrigliaRighePag_Trovato(ByVal ID As Int64) Handles GrigliaRighePag.Trovato
        ' cliccando sulla griglia bottom (le righe pagamento legate a questo articolo/posi) apre la riga per modifica
        If FunzioniComuni.RigaAperta(FrameRigaPagamento, TaRighePag, "scadenza selezionata aperta", True) <> 0 Then Exit Sub
        ' Find moves TaRighePag to the clicked row, and ApriModificaPagamento always works on the
        ' current row.
        TaRighePag.Find("id", ID)
        ApriModificaPagamento()
    End Sub

    Private Sub ApriModificaPagamento()
        NuovaRigaPagamento = False
        FrameRigaPagamento.zCaption = "modifica pagamento"
        TaRighePag.CaricaDati(Me)
        Dim Nl As Int64 = CLng(TaRighePag.Field("nlScadenza").Value)
        Dim PagatoPrecedente As Decimal = LeggePagatoPrecedente(Nl)
        Dim TaScad As New Recordset()

        ' The due item is found by the nl stored in the row, and its residual is computed the same
        ' way as for a new row.
        TaScad.Open(db, "select * from SCADENZE where " & Ge.Cw("NL", "=", TaRighePag.Field("nlScadenza").Value), False, "", Nothing, False, False, Nothing, 30)
        Importo.Value = CDec(TaScad.Field("importo").Value) - PagatoPrecedente
        Dim DescCF As String = db.RicTabN("anagrafiche", "descrizione1", "cfp", TaScad.Field("cfp").Value, "cod", TaScad.Field("conto").Value).ToString()
        Nomey.Text = TaScad.Field("Conto").Value.ToString & " " & DescCF
        Descrizioney.Text = TaScad.Field("descrizione").Value.ToString
        TaScad.Dispose()
        FrameRigaPagamento.Visible = True
        ' For an existing row, focus goes to the confirm button; a new row instead starts on the
        ' amount field.
        PConfermaRigaPagamento.Focus()
    End Sub

#End Region

#Region "Riga pagamento"
    Private Sub Arrot_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles Arrot.Enter
        ' se il Saldo e a vero viene calcolato l'arrotondamento in automatico
        ' (per eliminare eventuali piccoli residui)
        If Saldo.Value = True Then
            ' With Saldo set, rounding covers the remaining gap: a residual of 700 with 698.50
            ' paid gives 1.50. Entering the field always overwrites the value, and it becomes 0
            ' when Saldo is off.
            Arrot.Value = Importo.Value - ImportoPagato.Value
        Else
            Arrot.Value = 0
        End If
    End Sub

    Private Sub PConfermaRigaPagamento_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PConfermaRigaPagamento.Click
        ' controllo: se arrotondamento non zero deve esserci un conto impostato sotto la causale
        If Arrot.Value <> 0 Then
            ' NB solo il 24/9/2018 in COGE legge conto arrotondamenti P solo su causale. Ora passo direttamente conto
            If ContoArrotDisponibile = "" OrElse Not FunzioniComuni.EsisteConto("P", ContoArrotDisponibile, db, Me, 0, 0, False) Then
                MsgBox("Prima di selezionare scadenze con arrotondamento inserire il conto arrotondamenti sotto la causale",
                MsgBoxStyle.Information)
                ' Only a row created with AddNew is deleted; an existing row keeps its stored
                ' values and only the frame closes.
                If NuovaRigaPagamento Then TaRighePag.Delete()
                FrameRigaPagamento.Visible = False
                Exit Sub
            End If
        End If
        Dim Msg As String = ""
        ' On failure, the helper's message is shown at ImportoPagato and the frame stays open for
        ' correction.
        If Not ScadenzePagamentiHelper.ValidaPagamentoSuScadenza(ImportoPagato.Value, Arrot.Value, Importo.Value, Saldo.Value, Msg) Then
            FunzioniComuni.MsgBlu(ImportoPagato, Msg, Me, 0, 0)
            Exit Sub
        End If
        ' articolo, posizione e anno servono sempre, anche in modifica
        TaRighePag.Field("Articolo").Value = ArticoloCorrente
        TaRighePag.Field("Anno").Value = AnnoCorrente
        TaRighePag.Field("Posi").Value = PosiMovimento
        TaRighePag.AggiornaDati(Me)
        TaRighePag.Update()
        FrameRigaPagamento.Visible = False
        ' Both grids are reloaded because the confirmed row can change which due items the top
        ' grid shows.
        RicaricaGrigliaPagamenti()
        RicaricaGrigliaScadenze()
        TotPagamento()
        GrigliaRigheScad.Focus()
    End Sub

    Private Sub pEliminaRigaPagamento_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pEliminaRigaPagamento.Click
        ' Deletes the current row of TaRighePag, which is the one loaded in the frame; only the
        ' Snapshot restore on cancel brings it back.
        TaRighePag.Delete()
        FrameRigaPagamento.Visible = False
        RicaricaGrigliaPagamenti()
        RicaricaGrigliaScadenze()
        TotPagamento()
    End Sub

    ''' <summary>
    ''' Adds ImportoPagato and Arrot over every row of the position: rows of 700/1.50 and 200/0 give
    ''' 900 and 1.50.
    ''' </summary>
    Private Sub TotPagamento()
        McTotali1.Value = 0
        TotArrot.Value = 0
        TaRighePag.Refresh()
        While TaRighePag.NoMatch = False
            McTotali1.Value = McTotali1.Value + CDec(TaRighePag.Field("ImportoPagato").Value)
            TotArrot.Value = TotArrot.Value + CDec(TaRighePag.Field("Arrot").Value)
            TaRighePag.MoveNext()
        End While
    End Sub
#End Region

#Region "Bottoni OK / Annulla"
    Private Sub POk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles POk.Click
        ' Qui controllo solo che ci siano righe valide e chiudo il dialogo con OK.
        If FunzioniComuni.RigaAperta(FrameRigaPagamento, TaRighePag, "scadenza selezionata aperta", True) <> 0 Then Exit Sub
        TaRighePag.Refresh()
        ' After Refresh, NoMatch means the position has no rows, and OK is refused.
        If TaRighePag.NoMatch Then
            MsgBox("non è stata selezionata alcuna scadenza", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' cliente/fornitore: tutte le scadenze devono appartenere allo stesso C/F,
        ' vanno inoltre raccolti conto e CFP risultanti
        Dim CfpX As String = ""
        Dim ContoX As String = ""

        TaRighePag.Refresh()
        While TaRighePag.NoMatch = False
            Dim NlX As Int64 = CLng(TaRighePag.Field("nlScadenza").Value)
            Dim CfpScadX As String = db.RicTabN("Scadenze", "CFP", "nl", NlX).ToString()
            Dim ContoScadX As String = db.RicTabN("Scadenze", "Conto", "nl", NlX).ToString()
            ' The first row sets the C/F and account; any later row with a different C/F or
            ' account aborts. For example, C/100 followed by F/100 is rejected.
            If CfpX = "" Then
                CfpX = CfpScadX
                ContoX = ContoScadX
            ElseIf CfpScadX <> CfpX OrElse ContoScadX <> ContoX Then
                MsgBox("Tutte le scadenze della riga devono essere dello stesso cliente/fornitore", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            Dim Msg As String = ""
            ' Each row is checked again against the due item's residual as read now, using the
            ' same rule as the frame's confirm.
            Dim ImporScad As Decimal = CDec(db.RicTabN("Scadenze", "Importo", "nl", NlX)) - LeggePagatoPrecedente(NlX)
            If Not ScadenzePagamentiHelper.ValidaPagamentoSuScadenza(CDec(TaRighePag.Field("ImportoPagato").Value),
                                                                    CDec(TaRighePag.Field("Arrot").Value),
                                                                    ImporScad,
                                                                    CBool(TaRighePag.Field("Saldo").Value),
                                                                    Msg) Then
                MsgBox("Scadenza nl=" & NlX.ToString & ": " & Msg, MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            TaRighePag.MoveNext()
        End While
        ' nessun cambiamento DB qui: memorizza i risultati e chiude con OK
        CfpRisultato = CfpX
        ContoRisultato = ContoX
        RisultatoOk = True
        Annullato = False
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub PAnnulla_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PAnnulla.Click
        ' FormClosing reads this flag and writes Snapshot back.
        Annullato = True
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' The residual of each saved row is recomputed as it stands at close time, then the helper
    ''' writes the saved rows back for this article, year and position. Any error text it returns is
    ''' shown.
    ''' </summary>
    Private Sub RipristinaSnapshot()
        ' reimposta le righe nello stato di partenza dell'apertura del form
        Dim ErrMsg As String = ""
        ' ricalcola il residuo per ciascuna scadenza
        For Each R As RigaPagamentoScad In Snapshot
            Dim ImportoX As Decimal = db.RicTabN("Scadenze", "Importo", "nl", R.NlScadenza)
            R.Residuo = ImportoX - ScadenzePagamentiHelper.LeggePagatoPrecedente(db, R.NlScadenza, ArticoloCorrente)
        Next
        ScadenzePagamentiHelper.ScriviPagamentiDiPosi(db, ArticoloCorrente, AnnoCorrente, PosiMovimento, Snapshot, ErrMsg)
        If ErrMsg <> "" Then MsgBox(ErrMsg, MsgBoxStyle.Exclamation)
    End Sub
#End Region

End Class
