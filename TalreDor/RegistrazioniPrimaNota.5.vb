' This partial form class handles the buttons beside the first-note entry grid. One button reads
' the chosen account's balance for the selected year and offers to copy it into the debit or
' credit amount. Three buttons open related payment and opening-balance forms, each refusing if
' that form is already showing, and a fourth opens the certification form. All four pass on the
' current AnnoX year. Two buttons start a new entry and lock the causal code to a fixed lookup.
' One button unlocks Articolo after a password prompt.
Partial Public Class RegistrazioniPrimaNota
    Inherits System.Windows.Forms.Form

    Private Sub pInserisciSaldo_Click(sender As Object, e As System.EventArgs) Handles pInserisciSaldo.Click
        Dim Saldo, TotDare, TotAvere, TotaleAzz As Decimal
        ' And evaluates both operands, so db.RicTabN runs even when no account is entered.
        If db.RicTabN("anni", "solare", "Anno", AnnoX.Value) = True And ContoR1.Value <> "" Then

            Me.Cursor = Cursors.WaitCursor
            Dim Da, A As Date
            ' DateValue parses with the current culture, so these strings mean 1 January and 31
            ' December only under a day-first date format.
            Da = DateValue("01/01/" & AnnoX.Value.ToString)
            A = DateValue("31/12/" & AnnoX.Value.ToString)
            ' Of the totals LeggeSaldo fills, only TotaleAzz is used below.
            Call FunzioniComuni.LeggeSaldo(False, cfpR1.Value, ContoR1.Value, Da, A, Saldo, TotDare, TotAvere, TotaleAzz, db)
            Me.Cursor = Cursors.Default
            Dim Messaggio As String = ""
            Messaggio = "Conto " + ContoR1.Value + " " + db.RicTabN("anagrafiche", "Descrizione1", "cfp", cfpR1.Value, "cod", ContoR1.Value) + " :" + vbLf
            Messaggio = Messaggio & "il saldo è " & Format(TotaleAzz, "###,###,##0.00") & vbLf & vbLf
            ' A zero balance falls into the Avere branch.
            If TotaleAzz < 0 Then
                ' Leaves silently, after the cursor is restored, if the box that would receive the
                ' amount is disabled.
                If ImpoDare.Enabled = False Then Exit Sub
                Messaggio = Messaggio & "Copio il saldo nella casella 'Dare' ?"
            Else
                If ImpoAvere.Enabled = False Then Exit Sub
                Messaggio = Messaggio & "Copio il saldo nella casella 'Avere' ?"
            End If
            If MsgBox(Messaggio, MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                ' Both boxes are cleared first, so only one side holds the balance. For example, a
                ' balance of -150.00 gives ImpoDare 150.00 and ImpoAvere 0.
                ImpoDare.Value = 0
                ImpoAvere.Value = 0
                If TotaleAzz < 0 Then
                    ImpoDare.Value = TotaleAzz * -1
                Else
                    ImpoAvere.Value = TotaleAzz
                End If
            End If

        End If
    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        ' Visibility of the target form's tab control is the test for whether that window is
        ' already open.
        If ResistrazioniPagamento.TabControlInserimentoDati.Visible Then MsgBox("La finestra 'registrazioni pagamento tramite selezione scadenze è già aperta") : Exit Sub
        Call FunzioniComuni.ApreForm(ResistrazioniPagamento, Start, True, True)
        ' The year is copied after ApreForm has opened the form.
        ResistrazioniPagamento.AnnoX.Value = AnnoX.Value
    End Sub

    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        If RegistrazioniPagSenzaScad.TabControlInserimentoDati.Visible Then MsgBox("La finestra 'registrazioni pagamento tramite selezione fatture è già aperta") : Exit Sub
        Call FunzioniComuni.ApreForm(RegistrazioniPagSenzaScad, Start, True, True)
        RegistrazioniPagSenzaScad.AnnoX.Value = AnnoX.Value
    End Sub

    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        If RegistrazManualeScadenze.TabControlInserimentoDati.Visible Then MsgBox("La finestra 'inserimento manuale saldi apertura è già aperta") : Exit Sub
        Call FunzioniComuni.ApreForm(RegistrazManualeScadenze, Start, True, True)
        RegistrazManualeScadenze.AnnoX.Value = AnnoX.Value
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        ' Unlike the three buttons above, this one does not check whether the form is already
        ' open.
        Call FunzioniComuni.ApreForm(CertifNewCU, Start, True, True)
        CertifNewCU.OptF24.Checked = True
        CertifNewCU.AnnoX.Value = AnnoX.Value
    End Sub

    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs) Handles Button6.Click
        ' The new-entry handler runs first, and only then is the causal code set from
        ' db.PrimoValore and locked.
        Me.pNuovo.PerformClick()
        CausaleArt.Value = db.PrimoValore("CausaliArt", "COD", "AntA", True)
        CausaleArt.Enabled = False
    End Sub

    Private Sub Button7_Click(sender As System.Object, e As System.EventArgs) Handles Button7.Click
        Me.pNuovo.PerformClick()
        CausaleArt.Value = db.PrimoValore("CausaliArt", "COD", "AntD", True)
        CausaleArt.Enabled = False
    End Sub

    ''' <summary>
    ''' Left empty, as is the LabelCausale handler below.
    ''' </summary>
    Private Sub TabControl1_Load(sender As System.Object, e As System.EventArgs) Handles TabControl1.Load

    End Sub

    Private Sub LabelCausale_Load(sender As System.Object, e As System.EventArgs) Handles LabelCausale.Load

    End Sub

    ''' <summary>
    ''' Leaving NProt triggers no action.
    ''' </summary>
    Private Sub NProt_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles NProt.zLeave


    End Sub

    Private Sub ForzaAfrticolo_Click(sender As System.Object, e As System.EventArgs) Handles ForzaAfrticolo.Click
        Dim msec As String
        msec = InputBox("psw", "WForza numero registrazione (articolo)")
        ' Articolo is enabled only when the input equals this fixed string; any other answer
        ' leaves it unchanged.
        If msec = "⌂" Then Articolo.Enabled = True
    End Sub

    ''' <summary>
    ''' Finding an account in ContoR1 has no effect here.
    ''' </summary>
    Private Sub ContoR1_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles ContoR1.Trovato

    End Sub
End Class
