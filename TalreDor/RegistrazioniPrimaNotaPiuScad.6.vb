' Handles events on a journal-entry form whose rows carry a Dare (debit) or Avere (credit) amount
' on an account. Choosing a causale reads the causaliart table to report which automatic
' registration applies, and for new documents it can fill the rows from the preset lines in
' CausaliArt_r. Other handlers balance the current row against the running totals, copy an
' account's yearly balance into the row, renumber protocols for the year and open related forms
' with the current year.
Imports TalreDor.FunzioniComuni

Partial Public Class RegistrazioniPrimaNotaPiuScad
    Inherits Form

#Region "Campi"

#End Region

    Private Sub InserisciSbilancio_Click(sender As Object, e As EventArgs) Handles InserisciSbilancio.Click
        ' If the totals differ, the difference goes into the opposite column so that confirming
        ' the row balances the entry. For example, TotDare 150 and TotAvere 100 set ImpoAvere to
        ' 50, while TotDare 80 and TotAvere 100 set ImpoDare to 20. Equal totals leave both fields
        ' unchanged.
        If TotDare.Value - TotAvere.Value > 0 Then
            ImpoAvere.Value = TotDare.Value - TotAvere.Value
        End If
        If TotDare.Value - TotAvere.Value < 0 Then
            ImpoDare.Value = (TotDare.Value - TotAvere.Value) * -1
        End If
    End Sub

    Private Sub McHelp3_Load(sender As Object, e As EventArgs) Handles McHelp3.Load

    End Sub

    Private Sub ContropAutomatiche_zLeave(Valore As Object, ValorePrec As Object) Handles ContropAutomatiche.zLeave

    End Sub

    Private Sub ContoControp_zBinocolo() Handles ContoControp.zBinocolo
        ContoZbinocolo(ContoControp, True)
    End Sub

    Private Sub TabNuovoApri_Click(sender As Object, e As EventArgs) Handles TabNuovoApri.Click

    End Sub

    Private Sub RegistrazioniPrimaNotaPiuScad_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        pNuovo.Focus()
    End Sub

    Private Sub CausaleArt_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles CausaleArt.Trovato
        Dim ApplicCausali As String
        ' The label is cleared first and given its final text only at the end, after one of the
        ' three branches below has built it.
        LabelCausale.zText = ""
        ContoArrot.Value = db.RicTabN("causaliart", "contoarrot", "cod", CausaleArt.Value).ToString

        If db.RicTabN("causaliart", "autoprimanota", "cod", CausaleArt.Value) = True Then 'Se giá segna che c'è registr automatica, sarebbe piú correto verificare il contenuto della RigheMovT x vedere se registr piú che semplice
            ApplicCausali = "Sulla causale " + CausaleArt.Value + " è impostata la registrazione automatica semplice"
            SalvoRegistrazionePreimpostata.Enabled = False
        Else
            If db.RicTabN("causaliart", "RegPreImp", "cod", CausaleArt.Value) = True And db.Esiste("CausaliArt_r", "Cod", CausaleArt.Value) Then
                ApplicCausali = "Sulla causale " + CausaleArt.Value + " è impostata la registrazione automatica complessa"
                ' The preset is loaded only for a new document and only while the reconciliation
                ' form is hidden. Editing an existing entry just reports the setting.
                If NuovoDoc AndAlso FrmRiconNew.Visible() = False Then
                    MsgBox("Causale " + CausaleArt.Value + db.RicTabN("causaliart", "descrizione", "cod", CausaleArt.Value) + vbCrLf + "Viene proposta la registrazione preimpostata. Bisogna completare con gli importi corretti e verificare i codici dei conti", vbInformation)
                    CaricaRegistrazionePreimpostata()
                End If
            Else

                ApplicCausali = "Sulla causale " + CausaleArt.Value + " non ÃƒÆ’Ã‚Â¨ impostata la registrazione automatica"

            End If
        End If

        ' This suffix is added whichever branch built the text.
        If FrmRiconNew.Visible Then
            ApplicCausali += " (non ha alcun effetto se la registrazione viene effettuata dalla riconciliazione)"
        End If

        LabelCausale.zText = ApplicCausali
    End Sub

    Private Sub ContoArrot_zBinocolo() Handles ContoArrot.zBinocolo
        ContoZbinocolo(ContoArrot, True)
    End Sub

    Private Sub ContoArrot_zTrePtPremuto() Handles ContoArrot.zTrePtPremuto
        ApreAnagrafiche("P", ContoArrot.Value, MdiParent)
    End Sub

    Private Sub CaricaRegistrazionePreimpostata()
        Dim i As Integer
        Dim sqL As String
        Dim Cont As MdbSQL.Recordset

        ' Existing rows are removed first. Each pass deletes the current row and moves back to the
        ' first one until none remain. The grid is redrawn only if there was something to delete.
        TaRigheMov.Refresh()
        If Not TaRigheMov.NoMatch Then
            TaRigheMov.Refresh()
            Do Until TaRigheMov.NoMatch
                TaRigheMov.Delete()
                TaRigheMov.MoveFirst()
            Loop
            GrigliaRigheMov.McRefresh1(False)
        End If
        ' The flag is set before the rows are added and is not cleared in this method.
        StoCaricandoRegPreImp = True
        Descrizione.Value = db.ricTabN("causaliart", "DescrizionePreImp", "cod", CausaleArt.Value)

        ' The preset lines are read in posi order, so the rows appear in their stored sequence.
        sqL = "select * from CausaliArt_r where " & Ge.Cw("Cod", CausaleArt.Value) & " order by posi"
        Cont = New MdbSQL.Recordset
        Cont.Open(db, sqL, False, "", Nothing, False, False, Nothing, 30)
        Do Until Cont.NoMatch
            ' Each preset line is entered the way a user would enter it. Clicking new row, filling
            ' the fields and clicking confirm runs the same handlers as manual entry.
            PNuovaRiga.PerformClick()
            cfpR1.Value = Cont.Field("cfp").Value
            ContoR1.Value = Cont.Field("conto").Value
            ImpoDare.Value = Cont.Field("ImpoDare").Value
            ImpoAvere.Value = Cont.Field("ImpoAvere").Value
            DescrizioneMov.Value = Cont.Field("Descrizione").Value
            ' The counterpart uses the same cfp column as the row's own account.
            CfpControp.Value = Cont.Field("cfp").Value
            ContoControp.Value = Cont.Field("ContoControp").Value
            DiversiControp.Value = Cont.Field("DiversiControp").Value
            CdCR1.Value = Cont.Field("CdC").Value

            PConfermaRiga.PerformClick()
            Cont.MoveNext()
        Loop
        Cont.Dispose()

    End Sub

    Private Sub PConfermaRiprot_Click(sender As Object, e As EventArgs) Handles PConfermaRiprot.Click


        Me.Cursor = Cursors.WaitCursor
        ' Renumbers protocols from RiprotDaNProt to RiprotAaNProt for the selected year. The NProt
        ' source is then reset so it reflects the new numbers.
        Riprotocollo(RiprotDaNProt.Value, RiprotAaNProt.Value, "", AnnoX.Value, db)
        Me.Cursor = Cursors.Default
        SettaRecordSourceNProtX()

    End Sub

    Private Sub ImpoAvere_zLeave(Valore As Object, ValorePrec As Object) Handles ImpoAvere.zLeave

    End Sub

    Private Sub pInserisciSaldo_Click(sender As Object, e As EventArgs) Handles pInserisciSaldo.Click
        Dim DataI, DataF As Date
        Dim DareI, AvereI, DareF, AvereF As Decimal
        Dim sTmp As String

        ' Works only when the year is flagged solare and an account is filled in. Otherwise the
        ' click does nothing.
        If db.RicTabN("anni", "solare", "Anno", AnnoX.Value) = True And ContoR1.Value <> "" Then
            Me.Cursor = Cursors.WaitCursor
            ' DateValue parses with the current culture, so "31/12/" depends on a day-first date
            ' format.
            DataI = DateValue("01/01/" & AnnoX.Value.ToString)
            DataF = DateValue("31/12/" & AnnoX.Value.ToString)
            LeggeSaldo(False, cfpR1.Value, ContoR1.Value, DataI, DataF, DareI, AvereI, DareF, AvereF, db)
            Me.Cursor = Cursors.Default

            sTmp = ""
            sTmp = "Conto " + ContoR1.Value + " " + db.ricTabN("anagrafiche", "Descrizione1", "cfp", cfpR1.Value, "cod", ContoR1.Value) + " :" + vbLf
            sTmp = sTmp + "il saldo ÃƒÆ’Ã‚Â¨ " & Format(AvereF, "###,###,##0.00") + vbLf + vbLf

            ' Only AvereF from LeggeSaldo is used. A negative value goes to Dare and any other
            ' value, including zero, goes to Avere. If the target box is disabled, the method
            ' exits without showing a message.
            If AvereF < 0 Then
                If ImpoDare.Enabled Then
                    sTmp = sTmp + "Copio il saldo nella casella 'Dare' ?"
                Else
                    Exit Sub
                End If
            Else
                If ImpoAvere.Enabled Then
                    sTmp = sTmp + "Copio il saldo nella casella 'Avere' ?"
                Else
                    Exit Sub
                End If
            End If

            If MsgBox(sTmp, MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                ' Both sides are cleared first so that only one holds an amount. For example,
                ' AvereF -250 gives ImpoDare 250 and ImpoAvere 0.
                ImpoDare.Value = 0
                ImpoAvere.Value = 0
                If AvereF < 0 Then
                    ImpoDare.Value = AvereF * -1
                Else
                    ImpoAvere.Value = AvereF
                End If
            End If
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' If the target form's data tab is already visible, only a message appears. Otherwise the
        ' form is opened and then given the current year; the year is assigned after ApreForm.
        ' Buttons 4 and 5 follow the same pattern.
        If ResistrazioniPagamento.TabControlInserimentoDati.Visible Then
            MsgBox("La finestra 'registrazioni pagamento tramite selezione scadenze ÃƒÆ’Ã‚Â¨ giÃƒÆ’Ã‚Â" & ChrW(160) & " aperta")
        Else
            ApreForm(ResistrazioniPagamento, Start, True, True)
            ResistrazioniPagamento.AnnoX.Value = AnnoX.Value
        End If
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        If RegistrazioniPagSenzaScad.TabControlInserimentoDati.Visible Then
            MsgBox("La finestra 'registrazioni pagamento tramite selezione fatture ÃƒÆ’Ã‚Â¨ giÃƒÆ’Ã‚Â" & ChrW(160) & " aperta")
        Else
            ApreForm(RegistrazioniPagSenzaScad, Start, True, True)
            RegistrazioniPagSenzaScad.AnnoX.Value = AnnoX.Value
        End If
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        If RegistrazManualeScadenze.TabControlInserimentoDati.Visible Then
            MsgBox("La finestra 'inserimento manuale saldi apertura ÃƒÆ’Ã‚Â¨ giÃƒÆ’Ã‚Â" & ChrW(160) & " aperta")
        Else
            ApreForm(RegistrazManualeScadenze, Start, True, True)
            RegistrazManualeScadenze.AnnoX.Value = AnnoX.Value
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Unlike the previous three buttons, there is no check for an already open form. The F24
        ' option is ticked and the year is copied across.
        ApreForm(CertifNewCU, Start, True, True)
        CertifNewCU.OptF24.Checked = True
        CertifNewCU.AnnoX.Value = AnnoX.Value

    End Sub
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        ' Starts a new document and then sets the causale to the first COD whose AntA flag is
        ' true. The field is disabled so the chosen causale cannot be changed. Button 7 does the
        ' same with AntD.
        pNuovo.PerformClick()
        CausaleArt.Value = db.PrimoValore("CausaliArt", "COD", "AntA", True)
        CausaleArt.Enabled = False
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        pNuovo.PerformClick()
        CausaleArt.Value = db.PrimoValore("CausaliArt", "COD", "AntD", True)
        CausaleArt.Enabled = False
    End Sub

    Private Sub TabControl1_Load(sender As Object, e As EventArgs) Handles TabControl1.Load

    End Sub

    Private Sub LabelCausale_Load(sender As Object, e As EventArgs) Handles LabelCausale.Load

    End Sub

    Private Sub NProt_zLeave(Valore As Object, ValorePrec As Object) Handles NProt.zLeave

    End Sub

    Private Sub ForzaAfrticolo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ForzaAfrticolo.Click

        'controllo che è volutamente da andare a forzgare il vecchio articolo
        Dim psw = InputBox("psw", "WForza numero registrazione (articolo)", "")
        Dim Mese = Month(Now)
        If psw = "ÃƒÂ¢Ã…â€™Ã¢â‚¬Å¡" Then
            Articolo.Enabled = True
        End If


    End Sub

    Private Sub ContoR1_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles ContoR1.Trovato

    End Sub

End Class
