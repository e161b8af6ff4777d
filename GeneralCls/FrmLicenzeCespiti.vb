' Dialog for viewing and saving the program's license keys (standard, Cespiti, PDF and server)
' together with the customer's tax ID. On load it reads each stored key through the shared
' GeneralCls instance and asks it for the expiry date. It shows that date, or a trial label when
' the date equals the 1/1/1980 sentinel. Leaving a key box repeats the same expiry display.
' Confirming checks the tax ID and each filled key, writes the keys, shows the combined write
' messages, stores the tax ID in the per-user settings and closes.
Imports Microsoft.VisualBasic

Public Class FrmLicenzeCespiti
    Dim DirArchivi As String = Utility.Util.DirTxtLegge()
    ''' <summary>
    ''' Single helper used for every license read, check, write and delete in this form.
    ''' </summary>
    Dim Ge As New GeneralCls
    Dim Ta As New DataTable

    Private Sub FrmLicenze_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TxTLicStandard.Text = ""
        TxTLicPDF.Text = ""
        ' Returns an empty string until a tax ID has been saved by Conferma_Click.
        TxTPI.Text = GetSetting("TalreDor", "Licenze", "PartitaIva", "")

        LblSnHd.Text = Ge.GeneraSnHd()
        TxTLicStandard.Text = Ge.LicenzaLeggeTipo(GeneralCls.TipiLic.Standard, True)
        ' Date drops the time part, so only a date of exactly 1/1/1980 counts as the trial
        ' sentinel.
        Dim DataLic As Date = Ge.LicenzaScad(TxTLicStandard.Text).Date
        If DataLic <> #1/1/1980# Then
            ScadLicStandard.Text = "Scade " & DataLic
        Else
            ScadLicStandard.Text = "in prova"
        End If

        TxTLicCespiti.Text = Ge.LicenzaLeggeTipo(GeneralCls.TipiLic.CESPITI, True)
        DataLic = Ge.LicenzaScad(TxTLicCespiti.Text).Date
        If DataLic <> #1/1/1980# Then
            ScadLicCespiti.Text = "Scade " & DataLic
        Else
            ScadLicCespiti.Text = "in prova"
        End If

        TxTLicPDF.Text = Ge.LicenzaLeggeTipo(GeneralCls.TipiLic.PDF, True)
        DataLic = Ge.LicenzaScad(TxTLicPDF.Text).Date
        If DataLic <> #1/1/1980# Then
            ScadLicPDF.Text = "Scade " & DataLic
        Else
            ScadLicPDF.Text = "in prova"
        End If

        TxTLicServer.Text = Ge.LicenzaLeggeTipo(GeneralCls.TipiLic.SERVER, True)
        DataLic = Ge.LicenzaScad(TxTLicServer.Text).Date
        If DataLic <> #1/1/1980# Then
            ScadLicServer.Text = "Scade " & DataLic
        Else
            ' Unlike the other rows, the server row stays blank instead of saying "in prova".
            ScadLicServer.Text = ""
        End If
    End Sub

    Private Sub Conferma_Click(sender As Object, e As EventArgs) Handles Conferma.Click, ScadLicPDF.Click
        Dim Msg As String = ""
        ' A 16-character value is checked as a codice fiscale; any other length, including empty,
        ' is checked as a partita IVA.
        If Len(TxTPI.Text) = 16 Then
            If Not Ge.CheckCodiceFiscale(TxTPI.Text, -1, "CODICE FISCALE", True) Then
                Exit Sub
            End If
        Else
            If Not Ge.CheckPartitaIva(TxTPI.Text, -1, "PARTITA IVA", True) Then
                Exit Sub
            End If
        End If

        ' An empty server box skips validation. The server key is then written before the other
        ' keys are checked.
        If TxTLicServer.Text <> "" Then
            If Not Ge.LicenzaValida(TxTLicServer.Text, GeneralCls.TipiLic.SERVER) Then
                MsgBox("Licenza SERVER non valida")
                Exit Sub
            End If
        End If
        Msg &= Ge.LicenzaScrive(TxTLicServer.Text, GeneralCls.TipiLic.SERVER)

        Dim N As Integer = 0
        If TxTLicStandard.Text <> "" Then N += 1
        If N > 1 Then
            MsgBox("Inserire solamente una licenza Standard oppure Server e cespiti", MsgBoxStyle.Exclamation, "Inserimento licenze TalreDor")
            Exit Sub
        End If

        ' VB's And evaluates both sides, so LicenzaValida runs even for an empty box; the empty
        ' test still decides the result.
        If TxTLicStandard.Text <> "" And Not Ge.LicenzaValida(TxTLicStandard.Text, GeneralCls.TipiLic.Standard) Then
            MsgBox("Licenza Standard non valida", MsgBoxStyle.Exclamation, "Inserimento licenze TalreDor")
            Exit Sub
        End If

        If TxTLicPDF.Text <> "" And Not Ge.LicenzaValida(TxTLicPDF.Text, GeneralCls.TipiLic.PDF) Then
            MsgBox("Licenza PDF non valida", MsgBoxStyle.Exclamation, "Inserimento licenze TalreDor")
            Exit Sub
        End If

        If TxTLicCespiti.Text <> "" And Not Ge.LicenzaValida(TxTLicCespiti.Text, GeneralCls.TipiLic.CESPITI) Then
            MsgBox("Licenza Cespiti non valida", MsgBoxStyle.Exclamation, "Inserimento licenze TalreDor")
            Exit Sub
        End If

        ' These writes are reached only after the standard, PDF and Cespiti checks have all
        ' passed. Each returns text that is appended to Msg.
        Msg &= Ge.LicenzaScrive(TxTLicStandard.Text, GeneralCls.TipiLic.Standard)

        Msg &= Ge.LicenzaScrive(TxTLicPDF.Text, GeneralCls.TipiLic.PDF)

        Msg &= Ge.LicenzaScrive(TxTLicCespiti.Text, GeneralCls.TipiLic.CESPITI)

        If Msg <> "" Then
            MsgBox(Msg, MsgBoxStyle.Information, "Inserimento licenze TalreDor - Cespiti")
        End If

        ' The tax ID is saved only on this fully validated path, so a rejected entry keeps the
        ' previous stored value.
        SaveSetting("TalreDor", "Licenze", "PartitaIva", TxTPI.Text)
        Me.Close()
    End Sub
    ''' <summary>
    ''' Uses the same sentinel rule as the load code, but always shows "in prova", even for the
    ''' server row.
    ''' </summary>
    Public Sub VisualizzaDtScad(LblLic As Label, TxTLic As String, ScadLic As Label)
        Dim DataLic As Date = Ge.LicenzaScad(TxTLic).Date
        If DataLic <> #1/1/1980# Then
            ScadLic.Text = "Scade " & DataLic
        Else
            ScadLic.Text = "in prova"
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub TxTLicPDF_LostFocus(sender As Object, e As EventArgs) Handles TxTLicPDF.LostFocus
        VisualizzaDtScad(Label7, TxTLicPDF.Text, ScadLicPDF)
    End Sub

    Private Sub TxTLicStandard_LostFocus(sender As Object, e As EventArgs) Handles TxTLicStandard.LostFocus
        VisualizzaDtScad(Label4, TxTLicStandard.Text, ScadLicStandard)
    End Sub

    Private Sub TxTLicServer_LostFocus(sender As Object, e As EventArgs) Handles TxTLicServer.LostFocus
        VisualizzaDtScad(Nothing, TxTLicServer.Text, ScadLicServer)
    End Sub

    Private Sub EliminaLicServer_Click(sender As Object, e As EventArgs) Handles EliminaLicServer.Click
        ' The key in the box is deleted right away and the box cleared. The expiry label is left
        ' unchanged.
        If MsgBox("Vuoi eliminare la licenza Server", vbQuestion + vbYesNo) = vbYes Then
            Ge.LicenzaElimina(TxTLicServer.Text)
            TxTLicServer.Text = ""
        End If
    End Sub

    Private Sub TxTLicCespiti_LostFocus(sender As Object, e As EventArgs) Handles TxTLicCespiti.LostFocus
        VisualizzaDtScad(Label12, TxTLicCespiti.Text, ScadLicCespiti)
    End Sub

    Private Sub Panel2_Paint(sender As Object, e As PaintEventArgs)

    End Sub

    Private Sub LabelAcquista_Click(sender As Object, e As EventArgs) Handles LabelAcquista.Click
        ' Opens the registration page through GeneralCls.VisitaUrl.
        GeneralCls.VisitaUrl("https://software.example/contabilita/cespiti/Registrati")
    End Sub
End Class
