' Manages payment registrations: a new or existing registration is opened inside a database
' transaction, its movement and payment rows are shown in grids, and the user picks open due dates
' to record payments against them. PNuovo or PApri sets NuovoDoc and calls SettaDati, which opens
' the header recordset TaInte and the row recordsets TaRigheMov and TaRighePag for the current
' Articolo. The other handlers need those recordsets, so SettaDati must run first. Picking a
' customer or supplier and an account filters the grid of unpaid due dates. Clicking a due date
' opens the payment frame, and its amounts are checked against the residual that
' LeggePagatoPrecedente yields before the row is saved and TotPagamento re-sums the rows. On a new
' registration, moving to the third tab builds movements from the selected due dates, grouped or
' not by CheckRaggruppo.
Imports System.Data.OleDb


Partial Public Class RegistrazioniPagamNew
  Inherits System.Windows.Forms.Form

#Region "def settaDati"

  Private Sub ArticoloX_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles ArticoloX.Trovato
    ' Passes the found ID, the filter fields of the start screen (year, VAT register, protocol
    ' numbers), the description label and the shared connection to the common routine.
    Call FunzioniComuni.ArticoloXTrovato(ID, ArticoloX.Value, AnnoX.Value, "", RIvaX.Value, "", NprotX.Value, NprotEst.Value, LabelDescrArt.zText, db)
  End Sub

  Private Sub PNuovo_Click(sender As System.Object, e As System.EventArgs) Handles PNuovo.Click
    Dim Msg As String = ""
    ' The licence check can return a message, a block flag, or both. The message is shown even
    ' when nothing is blocked, and the new registration is refused only when the flag is set.
    Dim vBloccato As Boolean = FunzioniComuni.SegnalaOltre100Articoli(db, Me.Name, GeneralCls.GeneralCls.TipiLic.gTLS_N_MovContabili, "", "", False, Msg)
    If Msg <> "" Then MsgBox(Msg, MsgBoxStyle.Information)
    If vBloccato Then Return

    ' APX picks receivable ("A") or payable ("P") due dates. SettaDati needs it for the tab title
    ' and for the customer/supplier type of a new registration.
    If APX.Value = "" Then
      MsgBox("selezionare scadenze attive o passive")
      Exit Sub
    End If
    NuovoDoc = True
    SettaDati()
  End Sub
  Private Sub PApri_Click(sender As System.Object, e As System.EventArgs) Handles PApri.Click
    ' Checks the lock on the article row for this Articolo and year before any transaction is
    ' begun, so a registration held by another user is never opened.
    If db.TestLockTabella("Select * from articoli where " & Ge.Cw("Articolo", "=", ArticoloX.Value) & _
                          " And " & Ge.Cw("anno", AnnoX.Value)) Then
      MsgBox("Registrazione già aperta da altro utente", MsgBoxStyle.Information)
      Exit Sub
    End If
    NuovoDoc = False
    SettaDati()
  End Sub

  ''' <summary>
  ''' The transaction begun here is rolled back on every early exit of edit mode, after going back
  ''' to the start screen. On success it stays open when the method returns, so the rows edited
  ''' later in the form run inside it.
  ''' </summary>
  Public Sub SettaDati()
    CFPInte.Value = ""
    ContoInte.Value = ""
    db.TransactionBegin()
    If NuovoDoc Then
      ' The condition 1=0 returns no rows, which gives an empty recordset with the table's columns
      ' to add the new header row into.
      TaInte.Open(db, "Select * from articoli where 1=0", , , , , , , 30)
      TaInte.AddNew()
      TabInserimentoDati.zText = "NUOVA REGISTRAZIONE pagamento " + db.RicTabN("scadenzeAP", "descrizione", "cod", APX.Value) + " (NI)"
    Else
      ' A protocol number of 0 means no registration was chosen on the start screen.
      If NprotX.Value = 0 Then
        MsgBox("Selezionare una registrazione")
        VideataIniziale(2)
        db.TransactionRollback()
        Exit Sub
      End If
      TaInte.Open(db, "Select * from articoli where " & Ge.Cw("Articolo", "=", ArticoloX.Value), , , , , , , 30)
      If TaInte.NoMatch Then
        MsgBox("La registrazione  non esiste")
        TaInte.Dispose()
        VideataIniziale(2)
        db.TransactionRollback()
        Exit Sub
      ElseIf TaInte.Field("riva").Value <> RIvaX.Value Then
        MsgBox("Registro iva errato")
        TaInte.Dispose()
        VideataIniziale(2)
        db.TransactionRollback()
        Exit Sub
      End If
      TabInserimentoDati.zText = "MODIFICA REGISTRAZIONE pagamento  " + db.RicTabN("scadenzeAP", "descrizione", "cod", APX.Value) + " - NI N.prot. " + NprotX.Value.ToString

    End If

    ' The document archive is bound to the header id. In new mode this is the id of the row just
    ' added.
    ArcDoc1.Init(DbDitta.DirArcDoc, Ge, "RegistrazioniPagamento", 0, TaInte.Field("id").Value, ByteFattXmlNelDB, db)

    TabInserimentoDati.zEnabled = True
    TabControl1.SelectedPage = TabInserimentoDati
    TabControlInserimentoDati.SelectedPage = TabDati1

    ' Copies the header fields into the form controls. For a new registration several of them are
    ' overwritten just below.
    TaInte.CaricaDati(Me)

    ' Both grids and both recordsets are filtered by the header Articolo. A new registration
    ' therefore starts with empty lists, and a payment row appears only once it is saved with that
    ' Articolo.
    GrigliaRigheMov.ZRecordSource = "Select * From R_zRigheMovPerNonIva Where " & Ge.Cw("Articolo", "=", TaInte.Field("Articolo").Value)
    GrigliaRigheMov.ZTabTemp = "Movimenti"
    GrigliaRigheMov.ZOrderBy = "POSI"

    GrigliaRigheMov.McRefresh1()

    TaRigheMov.Open(db, "Select * from movimenti where " & Ge.Cw("Articolo", "=", TaInte.Field("Articolo").Value) & " order by posi", , , , , , , 30)

    GrigliaRighePag.ZRecordSource = "select * from R_zPagamenti where " & Ge.Cw("articolo", "=", TaInte.Field("Articolo").Value)
    GrigliaRighePag.ZTabTemp = "Pagamenti"
    GrigliaRighePag.ZOrderBy = "Posi"
    GrigliaRighePag.McRefresh1()
    TaRighePag.Open(db, "select * from Pagamenti where " & Ge.Cw("Articolo", "=", TaInte.Field("Articolo").Value) & " order by posi", , , , , , , 30)
    ' This grid shares the payments source. It is made visible only when an existing registration
    ' is edited.
    GrigliaRigheXXX.ZRecordSource = GrigliaRighePag.ZRecordSource
    GrigliaRigheXXX.McRefresh1()

    ContoCassaBanca.Value = ""
    ContoArrot.Value = ""
    ContoSpese.Value = ""
    ImportoSpese.Value = 0

    If NuovoDoc Then
      DaScadAP.Value = APX.Value
      ' "A" gives customers ("C") and "P" gives suppliers ("F"). Any other value leaves the type
      ' empty, as it was cleared at the start.
      If APX.Value = "A" Then CFPInte.Value = "C"
      If APX.Value = "P" Then CFPInte.Value = "F"
      Anno.Value = AnnoX.Value
      Riva.Value = RIvaX.Value
      CausaleArt.Value = ""
      ' The new Articolo is the highest existing value plus one, e.g. 1200 gives 1201.
      Articolo.Value = db.UltimoValore("articoli", "Articolo") + 1
      Dim N As Integer = FunzioniComuni.AssegnaNProt(AnnoX.Value, "", RIvaX.Value, db)
      NProt.Value = N
      Data.Value = DataR
      DtDoc.Value = Data.Value

      ' The default accounting cause comes from the due-date type row of the chosen direction.
      CausaleArt.Value = db.RicTabN("ScadenzeAP", "causaleart", "cod", DaScadAP.Value)
      Data.Focus()
      ' New registration: grouping is on by default, and automatic counterpart entries are forced
      ' on and locked. The payment frame stays hidden until a due date is picked.
      CheckRaggruppo.Visible = True
      CheckRaggruppo.Checked = True
      ContropAutomatiche.Enabled = False
      ContropAutomatiche.Value = True
      FrameConti.Visible = True
      GrigliaRigheXXX.Visible = False
      LabelRegistrazioneNonNuova.Visible = False
      CFPInte.Visible = True
      ContoInte.Visible = True
      CausaleArt.Enabled = True
      GrigliaRigheScad.Visible = True
      PNuovaRiga.Visible = False
    Else
      ' Existing registration: the account filters, the due-date grid and the cause are hidden or
      ' locked, so only the saved payments can be viewed.
      CheckRaggruppo.Visible = False
      ContropAutomatiche.Enabled = False
      ContropAutomatiche.Value = False
      FrameConti.Visible = False
      GrigliaRigheXXX.Visible = True
      LabelRegistrazioneNonNuova.Visible = True
      CFPInte.Visible = False
      ContoInte.Visible = False
      CausaleArt.Enabled = False
      GrigliaRigheScad.Visible = False
      PNuovaRiga.Visible = False

      'controllo se la registrazione è già stata stampata sul giornale
      GiaStampSuGiornale(Data.Value, AnnoX.Value, True, Me.Text, db)

      PConferma.Focus()
    End If
    FrameRigaMov.Visible = False
    FrameRigaPagamento.Visible = False
    ' Totals are computed only after both row recordsets are open: Tot for movements and
    ' TotPagamento for payments.
    Tot()
    TotPagamento()
  End Sub

  Private Sub TabControlInserimentoDati_BeforeSwitchPages(sender As Object, e As BrariZa.McTab.BeforeSwitchPagesEventArgs) Handles TabControlInserimentoDati.BeforeSwitchPages
    ' SelectedPage is still the page being left. For a new registration, leaving the first page
    ' checks, in order, the cause, the cash/bank account, the expense account (only with a
    ' non-zero expense amount) and the rounding account (only with a non-zero rounding total). The
    ' first failure highlights its field and cancels the switch.
    If UCase(Me.TabControlInserimentoDati.SelectedPage.Name) = UCase("TABDATI1") Then
      'verifico che sia stata inserita CausaleArt
      If NuovoDoc AndAlso Not db.Esiste("causaliart", "cod", CausaleArt.Value) Then
        MsgBlu(CausaleArt, "inserire causale contabile", Me, 0, 0)
        e.Cancel = True
        Return
      ElseIf NuovoDoc AndAlso Not EsisteConto("P", ContoCassaBanca, db, Me, 0, 0, False) Then
        MsgBlu(ContoCassaBanca, "inserire conto (cassa, banca, ...)", Me, 0, 0)
        e.Cancel = True
        Return
      ElseIf NuovoDoc AndAlso (ImportoSpese.Value <> 0 And Not EsisteConto("P", ContoSpese, db, Me, 0, 0, False)) Then
        MsgBlu(ContoSpese, "inserire conto spese", Me, 0, 0)
        e.Cancel = True
        Return
      ElseIf NuovoDoc AndAlso TotArrot.Value <> 0 AndAlso Not EsisteConto("P", ContoArrot, db, Me, 0, 0, False) Then
        MsgBlu(ContoArrot, "inserire conto arrotondamenti", Me, 0, 0)
        e.Cancel = True
        Return
      End If
    End If

    ' Any page switch is cancelled while RigaAperta reports the payment frame as still open.
    If RigaAperta(FrameRigaPagamento, TaRighePag, "scadenza selezionata aperta", True) Then e.Cancel = True

  End Sub

  Private Sub TabControlInserimentoDati_AfterSwitchPages(sender As Object, e As BrariZa.McTab.AfterSwitchPagesEventArgs) Handles TabControlInserimentoDati.AfterSwitchPages
    ' Each entry into the third page of a new registration rebuilds the movements from the
    ' selected due dates, grouped or ungrouped according to the check box.
    If Me.TabControlInserimentoDati.SelectedPage Is TabDati3 AndAlso NuovoDoc Then
      If Not CheckRaggruppo.Checked Then
        CreaMovimentiDaScadenzeSelezionateSenzaRaggrupp(False)
      Else
        CreaMovimentiDaScadenzeSelezionateConRaggrupp(False)
      End If
    End If

    If Me.TabControlInserimentoDati.SelectedPage Is TabDati2 Then
      ContoInte.Focus()
    End If
  End Sub


  Private Sub CausaleArt_LostFocus(sender As Object, e As System.EventArgs) Handles CausaleArt.LostFocus
  End Sub

  Private Sub CausaleArt_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles CausaleArt.Trovato
    ' A found cause overwrites the four account and expense fields with its stored defaults,
    ' replacing anything typed before.
    ContoCassaBanca.Value = db.RicTabN("causaliart", "contocassabanca", "cod", CausaleArt.Value)
    ContoArrot.Value = db.RicTabN("causaliart", "contoarrot", "cod", CausaleArt.Value)
    ContoSpese.Value = db.RicTabN("causaliart", "contospese", "cod", CausaleArt.Value)
    ImportoSpese.Value = db.RicTabN("causaliart", "importospese", "cod", CausaleArt.Value)
  End Sub

  Private Sub Data_Leave(sender As Object, e As System.EventArgs) Handles Data.Leave
    ' For a new registration the document date follows the registration date. An existing one
    ' keeps its stored date.
    If NuovoDoc Then DtDoc.Value = Data.Value
  End Sub

#End Region

  Private Sub CFPInte_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles CFPInte.Trovato
    CFPTrovato(CFPInte.Value, ContoInte, True)
    ' Lists only unpaid due dates (SALDO false) of this party type and direction, for all
    ' accounts, sorted by due date.
    GrigliaRigheScad.ZRecordSource = "select * from R_zScadenzePerRegPagamenti WHERE " & Ge.Cw("CFP", "=", CFPInte.Value) & " AND " & _
                                 Ge.Cw("AP", "=", DaScadAP.Value) & " AND " & Ge.Cw("SALDO", "=", False)
    GrigliaRigheScad.ZOrderBy = "datascad"
    GrigliaRigheScad.McRefresh1()
  End Sub

  Private Sub ContoInte_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles ContoInte.Trovato
    ' Same filter narrowed to the chosen account. Blanking the account below restores the list for
    ' all accounts.
    GrigliaRigheScad.ZRecordSource = "select * from R_zScadenzePerRegPagamenti WHERE " & Ge.Cw("CFP", "=", CFPInte.Value) & " AND " & _
                                 Ge.Cw("CONTO", "=", ContoInte.Value) & " AND " & _
                                 Ge.Cw("AP", "=", DaScadAP.Value) & " AND " & Ge.Cw("SALDO", "=", False)
    GrigliaRigheScad.ZOrderBy = "datascad"
    GrigliaRigheScad.McRefresh1()
  End Sub

  Private Sub ContoInte_zInBianco() Handles ContoInte.zInBianco
    GrigliaRigheScad.ZRecordSource = "select * from R_zScadenzePerRegPagamenti WHERE " & Ge.Cw("CFP", "=", CFPInte.Value) & " AND " & _
                                 Ge.Cw("AP", "=", DaScadAP.Value) & " AND " & Ge.Cw("SALDO", "=", False)
    GrigliaRigheScad.ZOrderBy = "datascad"
    GrigliaRigheScad.McRefresh1()
  End Sub
  Private Sub GrigliaRigheScad_Trovato(ID As Long) Handles GrigliaRigheScad.Trovato
    If Not RigaAperta(FrameRigaPagamento, TaRighePag, "scadenza selezionata aperta", True) Then
      Dim TaRicScad As New MdbSQL.Recordset
      TaRicScad.Open(db, "select * from SCADENZE where " & Ge.Cw("id", "=", ID))

      ' Only for years under the cash regime: a supplier due date expects the cause code "PA" and
      ' a customer one expects "IN". On a mismatch the user must confirm (default No), and
      ' refusing leaves without changes. An empty code skips the check.
      If db.RicTabN("ANNI", "RegimeDiCassa", "ANNO", Anno.Value) Then
        Dim rdc As String = db.RicTabN("causaliart", "RegimeDiCassa", "cod", CausaleArt.Value)
        If rdc <> "" Then
          If TaRicScad.Field("CFP").Value = "F" AndAlso rdc <> "PA" Then
            If MsgBox("Si sta selezionando una scadenza riferita ad un fornirore ma la causale " + CausaleArt.Value & " sarebbe da utilizzarsi per i clienti essendo impostato registro incassi/pagamenti=" & rdc & vbCrLf &
                      "Si vuole proseguire ugualmente", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) <> vbYes Then
              TaRicScad.Dispose()
              Exit Sub
            End If
          ElseIf TaRicScad.Field("CFP").Value = "C" AndAlso rdc <> "IN" Then
            If MsgBox("Si sta selezionando una scadenza riferita ad un cliente ma la causale " + CausaleArt.Value & " sarebbe da utilizzarsi per i fornitori essendo impostato registro incassi/pagamenti=" & rdc & vbCrLf &
                      "Si vuole proseguire ugualmente", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) <> vbYes Then
              TaRicScad.Dispose()
              Exit Sub
            End If
          End If
        End If

      End If

      ' Looks for this due date among the registration's own payments. A hit edits that row,
      ' otherwise a new row is added.
      TaRighePag.Find("NLSCADENZA", TaRicScad.Field("NL").Value)

      Dim PagoPrec = LeggePagatoPrecedente(TaRicScad.Field("NL").Value)

      If TaRighePag.NoMatch Then
        NuovaRigaPagamento = True
        FrameRigaPagamento.zCaption = "nuovo pagamento"
        TaRighePag.AddNew()
        TaRighePag.CaricaDati(Me)
        ' The next position is the highest one in this registration plus 10, e.g. 30 gives 40.
        PosiPagamento.Value = db.UltimoValore("Pagamenti", "Posi", "Articolo", TaInte.Field("Articolo").Value) + 10
        ' Proposes the residual, e.g. due amount 1000 with 600 paid elsewhere gives 400.
        ImportoPagato.Value = TaRicScad.Field("importo").Value - PagoPrec
        ArticoloFattPagata.Value = TaRicScad.Field("articolo").Value
      Else
        NuovaRigaPagamento = False
        FrameRigaPagamento.zCaption = "modifica pagamento"
        TaRighePag.CaricaDati(Me)
      End If

      ' Importo holds the residual in both branches, and the confirm checks compare against it.
      Importo.Value = TaRicScad.Field("importo").Value - PagoPrec

      Dim Nome As String = db.RicTabN("anagrafiche", "descrizione1", "cfp", TaRicScad.Field("cfp").Value, "cod", TaRicScad.Field("conto").Value)
      Nomey.Text = TaRicScad.Field("Conto").Value + " " + Nome
      Descrizioney.Text = TaRicScad.Field("descrizione").Value
      nlScadenza.Value = TaRicScad.Field("NL").Value
      TaRicScad.Dispose()


      FrameRigaPagamento.Visible = True
      If NuovaRigaPagamento Then
        ImportoPagato.Focus()
      Else
        PConfermaRigaPagamento.Focus()
      End If
    End If

  End Sub

  Private Sub GrigliaRighePag_Trovato(ID As Long) Handles GrigliaRighePag.Trovato
    ' Payments of an already confirmed registration are read-only.
    If Not NuovoDoc Then
      MsgBox("si tratta di una registrazione già confermata: non è possibile modificare le scadenze selezionate")
      Return
    End If
    If Not RigaAperta(FrameRigaPagamento, TaRighePag, "scadenza selezionata aperta", True) Then

      ' Positions on the clicked row by id. Its NLSCADENZA then finds the due date and the amount
      ' paid elsewhere.
      TaRighePag.Find("id", ID)
      TaRighePag.CaricaDati(Me)
      Dim PagoPrec = LeggePagatoPrecedente(TaRighePag.Field("NLSCADENZA").Value)
      NuovaRigaPagamento = False
      FrameRigaPagamento.zCaption = "modifica pagamento"

      Dim TaRicScad As New MdbSQL.Recordset
      TaRicScad.Open(db, "select * from SCADENZE where " & Ge.Cw("NL", "=", TaRighePag.Field("NLSCADENZA").Value))
      Dim NomeFittizio As String
      NomeFittizio = db.RicTabN("anagrafiche", "descrizione1", "cfp", TaRicScad.Field("cfp").Value, "cod", TaRicScad.Field("conto").Value)
      Nomey.Text = TaRicScad.Field("Conto").Value + " " + NomeFittizio
      Descrizioney.Text = TaRicScad.Field("descrizione").Value
      Importo.Value = TaRicScad.Field("importo").Value - PagoPrec
      nlScadenza.Value = TaRicScad.Field("NL").Value
      TaRicScad.Dispose()

      FrameRigaPagamento.Visible = True
      PConfermaRigaPagamento.Focus()
    End If
  End Sub

  ''' <summary>
  ''' Sums the paid amounts of every payment on this due date made by other registrations (Articolo
  ''' different). The current registration's own row therefore never lowers its residual. Returns 0
  ''' when there are none.
  ''' </summary>
  Private Function LeggePagatoPrecedente(NlScadenza As Long) As Decimal
    LeggePagatoPrecedente = 0
    Dim Ta As New MdbSQL.Recordset
    Ta.Open(db, "select * from PAGAMENTI where " & Ge.Cw("NLSCADENZA", "=", NlScadenza) & " and " & Ge.Cw("Articolo", "<>", TaInte.Field("Articolo").Value))
    Do While Not Ta.NoMatch
      LeggePagatoPrecedente = LeggePagatoPrecedente + Ta.Field("importoPagato").Value
      Ta.MoveNext()
    Loop
    Ta.Dispose()
  End Function

  Private Sub PConfermaRigaPagamento_Click(sender As Object, e As System.EventArgs) Handles PConfermaRigaPagamento.Click
    If Arrot.Value <> 0 AndAlso Not EsisteConto("P", ContoArrot, db, Me, 0, 0, False) Then
      MsgBox("Prima di selezionare scadenze con arrotondamento inserire il conto arrotondamenti nella schermata 'dati intestazione'")
      ' Without a rounding account a pending new row is dropped, and a pending edit of a saved row
      ' is discarded, rather than saved with rounding.
      If NuovaRigaPagamento Then
        pEliminaRigaPagamento_Click(pEliminaRigaPagamento, Nothing)
      Else
        FrameRigaPagamento.Visible = False
      End If
      Exit Sub
    End If
    ' The row's own current position is passed, so keeping an unchanged position is not reported
    ' as a duplicate.
    If TaRighePag.VerificaPosiDoppia(PosiPagamento.Value, TaRighePag.Field("Posi").Value) Then Exit Sub
    ' Settled: paid plus rounding must equal the residual, e.g. 399.50 + 0.50 = 400. Not settled:
    ' rounding must be 0 and the paid amount must differ from the residual.
    If Saldo.Value = True Then
      If ImportoPagato.Value + Arrot.Value <> Importo.Value Then
        MsgBlu(ImportoPagato, "importo pagato+arrotondamento" & vbLf & "diverso da importo da saldare", Me, 0, 0)
        Exit Sub
      End If
    Else
      If Arrot.Value <> 0 Then
        MsgBlu(Arrot, "l'arrotondamento e'valido solo" & vbLf & "se la scadenza e'saldata", Me, 0, 0)
        Exit Sub
      End If
      If ImportoPagato.Value = Importo.Value Then
        MsgBlu(Saldo, "se l'importo pagato è uguale all'importo scadenza inserire spunta su" & vbCrLf & "'scadenza saldata'", Me, 0, 0)
        Exit Sub
      End If
    End If


    ' Ties the row to the header before saving. The grid, TaRighePag and LeggePagatoPrecedente all
    ' filter on this Articolo.
    TaRighePag.Field("Articolo").Value = TaInte.Field("Articolo").Value

    TaRighePag.AggiornaDati(Me)
    TaRighePag.Update()
    GrigliaRighePag.McRefresh1()
    FrameRigaPagamento.Visible = False
    TotPagamento()
    GrigliaRigheScad.Focus()
  End Sub

  Private Sub pEliminaRigaPagamento_Click(sender As Object, e As System.EventArgs) Handles pEliminaRigaPagamento.Click
    ' Deletes the current row of TaRighePag, whether a saved row or the new row still pending from
    ' a due-date click.
    TaRighePag.Delete()
    GrigliaRighePag.McRefresh1()

    FrameRigaPagamento.Visible = False
    TotPagamento()
  End Sub

  Public Sub TotPagamento()
    McTotali1.Value = 0
    TotArrot.Value = 0

    ' Re-reads the payment rows from the start and sums paid amounts and rounding. TotArrot
    ' decides whether leaving the first page requires a rounding account.
    TaRighePag.Refresh()
    Do While Not TaRighePag.NoMatch
      McTotali1.Value += TaRighePag.Field("importoPagato").Value
      TotArrot.Value += TaRighePag.Field("arrot").Value
      TaRighePag.MoveNext()
    Loop
  End Sub

  Private Sub Arrot_Enter(sender As Object, e As System.EventArgs) Handles Arrot.Enter
    ' On entering the field, a settled row proposes the gap as rounding, e.g. 400 - 399.50 = 0.50.
    ' Otherwise rounding is reset to 0.
    If Saldo.Value = True Then
      Arrot.Value = Importo.Value - ImportoPagato.Value
    Else
      Arrot.Value = 0
    End If
  End Sub

  Private Sub pNuovaRiga_Click(sender As Object, e As System.EventArgs) Handles PNuovaRiga.Click

  End Sub
End Class
