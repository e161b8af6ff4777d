' Event handlers for a wizard form that builds a distinta of scadenze in the TmpRiba table.
' Picking an account in Conto fills the detail fields from Anagrafiche. A confirmed manual row is
' checked and then added to TmpRiba through InserisceInTmpRiba. The grid can delete rows. Each
' insert or delete refreshes the grid and recomputes TotImporto2. The chosen causale, bank account
' and folder are passed to Ge.WriteINIfile under a key picked by OptRiba or OptBonif.
Imports BrariZa
Imports GeneralCls
Partial Public Class WinRibaNew

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each lookup filters Anagrafiche on both Cfp and cod, so the same code under a different Cfp
    ''' reads a different record; ID and Descr are not used.
    ''' </summary>
    Private Sub Conto_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles Conto.Trovato

        Nome.Value = db.RicTabN("Anagrafiche", "Ragsoc1", "Cfp", Cfp.Value, "cod", Conto.Value)
        ' The space before Ragsoc2 is added whatever Ragsoc2 holds.
        Nome.Value = Nome.Value + " " + db.RicTabN("Anagrafiche", "Ragsoc2", "Cfp", Cfp.Value, "cod", Conto.Value)
        Iban.Value = db.RicTabN("Anagrafiche", "IBAN", "Cfp", Cfp.Value, "cod", Conto.Value)
        BancaInChiaro.Value = db.RicTabN("Anagrafiche", "BANCA", "Cfp", Cfp.Value, "cod", Conto.Value)
        Piva.Value = db.RicTabN("Anagrafiche", "PIVA", "Cfp", Cfp.Value, "cod", Conto.Value)
        CodFisc.Value = db.RicTabN("Anagrafiche", "CodFisc", "Cfp", Cfp.Value, "cod", Conto.Value)
        Localita.Value = db.RicTabN("Anagrafiche", "Localita", "Cfp", Cfp.Value, "cod", Conto.Value)
        IdPaese.Value = db.RicTabN("Anagrafiche", "IdPaese", "Cfp", Cfp.Value, "cod", Conto.Value)

    End Sub

    Private Sub Conto_zTrePtPremuto() Handles Conto.zTrePtPremuto
        FunzioniComuni.ApreAnagrafiche(Cfp.Value, Conto.Value, Me.MdiParent)
    End Sub

    Private Sub pAvanti3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pAvanti3.Click


        ' Moving on is refused while FrameRiga is shown, so a pending row must be confirmed or
        ' closed first.
        If FrameRiga.Visible Then
            MsgBox("Inserimento nuova scadenza aperto", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Causale is cleared only in the pNuovaScadenza-enabled state, the same state in which
        ' Causale_Trovato stores nothing.
        If pNuovaScadenza.Enabled Then
            Causale.Value = ""
        End If

        FrameRiga.Visible = False
        Wizard1.ActivatePage(3)

    End Sub

    Private Sub pIndietro3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pIndietro3.Click

        FrameRiga.Visible = False
        Wizard1.ActivatePage(1)

    End Sub


    Private Sub pConfermaScadenza_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pConfermaScadenza.Click

        ' The checks run in order: account exists, type mismatch confirmations, then Estremi and
        ' Iban. Any failing check returns before TmpRiba is touched.
        If Not FunzioniComuni.EsisteConto(Cfp.Value, Conto, db, Me, 0, 0, True) Then
            MsgBox("Selezionare un cliente o fornitore", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Only the A/F and P/C pairs warn; DefaultButton2 makes No the default, so pressing Enter
        ' cancels.
        If AP.Value = "A" And Cfp.Value = "F" Then
            If MsgBox("Si sta inserendo una partita ATTIVA relativa ad un FORINITORE" + vbLf + "si vuole proseguire", MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        If AP.Value = "P" And Cfp.Value = "C" Then
            If MsgBox("Si sta inserendo una partita PASSIVA relativa ad un CLIENTE" + vbLf + "si vuole proseguire", MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If


        If Estremi.Value = "" Then
            MsgBox("Inserire estremi fattura", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Iban.Value = "" Then
            MsgBox("Inserire iban", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' The TipiPagamento description is passed alongside the TipoScad code.
        Dim Tp As String = db.RicTabN("TipiPagamento", "descrizione", "cod", TipoScad.Value)

        ' The recordset covers all of TmpRiba (1=1 filters nothing) and is handed to
        ' InserisceInTmpRiba, then disposed.
        Dim x As New MdbSQL.Recordset
        x.Open(db, "select * from TmpRiba where 1=1")
        ' A manual row passes Ge.Dt010180() before DataScad and zeros or empty strings in the
        ' trailing slots; the argument order must match InserisceInTmpRiba.
        InserisceInTmpRiba(Cfp.Value, Conto.Value, Nome.Value, Piva.Value, CodFisc.Value, Localita.Value, IdPaese.Value, TipoScad.Value, Tp, "", Ge.Dt010180(), DataScad.Value, AP.Value, Importo.Value, Estremi.Value, Iban.Value, Banca.Value, PaCup.Value, PaCig.Value, 0, "", 0, "", x)
        x.Dispose()
        ' The grid and total are refreshed after the insert so TotImporto2 matches the table.
        GrigliaSelezionate.McRefresh1()
        CalcolaTotale2()

        FrameRiga.Visible = False


    End Sub

    Private Sub pChiudiScadenza_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pChiudiScadenza.Click
        FrameRiga.Visible = False
    End Sub

    ''' <summary>
    ''' Selecting a grid row offers to delete that TmpRiba row by its id; No is the default answer.
    ''' </summary>
    Private Sub GrigliaSelezionate_Trovato(ByVal ID As Long) Handles GrigliaSelezionate.Trovato
        If MsgBox("Si vuole eliminare dalla distinta ?", MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            db.Execute("delete from TmpRiba where " + Ge.Cw("id", "=", ID), True)
            GrigliaSelezionate.McRefresh1()
            CalcolaTotale2()
        End If
    End Sub


    ''' <summary>
    ''' The total is reset to 0 and rebuilt by scanning every TmpRiba row, so an empty table gives
    ''' 0; rows of 100 and 50.25 give 150.25.
    ''' </summary>
    Private Sub CalcolaTotale2()
        Dim x As New MdbSQL.Recordset
        TotImporto2.Value = 0
        x.Open(db, "select * from tmpriba where 1=1")
        While Not x.NoMatch
            TotImporto2.Value = TotImporto2.Value + x.Field("importo").Value
            x.MoveNext()
        End While
        x.Dispose()

    End Sub


    Private Sub AnnoX_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles AnnoX.Trovato
        Dt.Value = FunzioniComuni.SettaDatarInAnnox_Trovato(AnnoX.Value)
    End Sub


    Private Sub ContoBancaWinRiba_zBinocolo() Handles ContoBanca.zBinocolo
        FunzioniComuni.ContoZbinocolo(ContoBanca, True)
    End Sub


    ''' <summary>
    ''' Unlike Conto, which passes Cfp.Value, the bank account always opens with "P".
    ''' </summary>
    Private Sub ContoBancaWinRiba_zTrePtPremuto() Handles ContoBanca.zTrePtPremuto
        FunzioniComuni.ApreAnagrafiche("P", ContoBanca.Value, MdiParent)
    End Sub


    Private Sub CausaleWinRiba_zTrePtPremuto() Handles Causale.zTrePtPremuto
        FunzioniComuni.ApreCausaliArt(Causale.Value, MdiParent)
    End Sub

    Private Sub Causale_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles Causale.Trovato

        ' If pNuovaScadenza is enabled nothing is stored; otherwise the key depends on the checked
        ' option, and with neither checked nothing is written.
        If pNuovaScadenza.Enabled Then
        Else
            If OptRiba.Checked Then Ge.WriteINIfile(db, "WINRIBA", "CausaleRiba", Causale.Value.ToString)
            If OptBonif.Checked Then Ge.WriteINIfile(db, "WINRIBA", "CausaleBonif", Causale.Value.ToString)
        End If

    End Sub

    Private Sub ContoBanca_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles ContoBanca.Trovato

        ' Only the Riba option records the bank account.
        If OptRiba.Checked Then Ge.WriteINIfile(db, "WINRIBA", "ContoBancaRiba", ContoBanca.Value.ToString)
        If OptBonif.Checked Then
            'Prl, non uso il conto banca per i bonifici
        End If
    End Sub


    Private Sub Sfoglia_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Sfoglia.Click
        Dim ris As String
        ris = Ge.SfogliaCartelle("C:      \", "")
        ' An empty result leaves Cartella unchanged and stores nothing.
        If ris <> "" Then
            Cartella.Text = ris

            If OptRiba.Checked Then Ge.WriteINIfile(db, "WinRiba", "CartellaRiba", Cartella.Text)
            If OptBonif.Checked Then Ge.WriteINIfile(db, "WinRiba", "CartellaBonif", Cartella.Text)


        End If
    End Sub

    ''' <summary>
    ''' Goes back to page 2; page 3's buttons lead to pages 1 and 3.
    ''' </summary>
    Private Sub pIndietro4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pIndietro4.Click
        Wizard1.ActivatePage(2)
    End Sub

End Class
