' Lets the user set the quantity, and lot details, for a line of a FrmSelezioneBolleNuovo3 parent
' form, which must be assigned before the form loads. Load takes its defaults and database from
' the parent, and shows either manual lot entry or a lot picker depending on CS. Confirm validates
' and copies the values back; any other close sets the parent's quantity to 0.
Imports MdbSQL
Public Class SelezQuantitaBolle
    Dim EN As New Mengine
    Dim db As New Mdb
    Public FrmSelezioneBolle As FrmSelezioneBolleNuovo3
    ''' <summary>
    ''' Set only by a successful confirm; FormClosing reads it to decide whether to zero the
    ''' parent's quantity.
    ''' </summary>
    Dim PremutoConferma As Boolean = False
    Dim Ge As New GeneralCls.GeneralCls
    ''' <summary>
    ''' Both flags are read during Load from the CodiciRiga row whose Cod matches the parent's
    ''' CodiceRiga.
    ''' </summary>
    Dim GestLotti As Boolean = False
    Dim GestSN As Boolean = False
    ''' <summary>
    ''' Copied from the parent's FrmRegFatture: "C" shows lot entry, expiry date and lot generation,
    ''' "S" shows the lot picker, and any other value leaves all four hidden.
    ''' </summary>
    Dim CS As String
    Private Shared mylogger As Extensions.Logger = Utility.LOGGERINIT.myLogger
    Private Sub SelezQuantitaBolle_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        QuantitaDaScaricare.zMaxDecimali = FrmSelezioneBolle.DecQ
        QuantitaDaScaricareMassima.Value = FrmSelezioneBolle.QuantitaDaScaricare.Value
        ' The parent's quantity becomes both the editable amount and the reference maximum checked
        ' on confirm.
        QuantitaDaScaricare.Value = QuantitaDaScaricareMassima.Value
        db = FrmSelezioneBolle.db
        Ge.SettaDbSuTuttiGliRt(Me, db)
        Lotto.Visible = False
        DtScad.Visible = False
        pGeneraNLotto.Visible = False
        SelezLotto.Visible = False
        CS = FrmSelezioneBolle.FrmRegFatture.CS
        If CS = "C" Then
            Lotto.Visible = True
            DtScad.Visible = True
            pGeneraNLotto.Visible = True
            DtScad.Value = Ge.Dt010180
        End If
        If CS = "S" Then
            SelezLotto.Visible = True
        End If
        GestLotti = db.RicTabN("CodiciRiga", "GestLotti", "Cod", FrmSelezioneBolle.CodiceRiga.Value)
        If GestLotti = False Then
            If CS = "C" Then
                Lotto.Enabled = False
                DtScad.Enabled = False
                pGeneraNLotto.Enabled = False
            End If
            If CS = "S" Then
                SelezLotto.Enabled = False
            End If
        End If
        GestSN = db.RicTabN("CodiciRiga", "GestSN", "Cod", FrmSelezioneBolle.CodiceRiga.Value)
        ' The picker lists only lots of this line's code whose carico exceeds scarico or whose
        ' scarico is null.
        SelezLotto.zRecordSource = "Select * from LottiSelezione where " & Ge.Cw("Codice", "=", FrmSelezioneBolle.CodiceRiga.Value) & " and (carico>scarico or scarico is null)"
        SelezLotto.zNomeCampoDescr = "Lotto"
        SelezLotto.zNomeCampoIngresso = "Lotto"
    End Sub
    ''' <summary>
    ''' Closing without confirm, including with the window's own close button, leaves 0 in the
    ''' parent's quantity.
    ''' </summary>
    Private Sub SelezQuantitaBolle_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Me.PremutoConferma = False Then
            FrmSelezioneBolle.QuantitaDaScaricare.Value = 0
        End If
    End Sub
    ''' <summary>
    ''' Lot and serial-number checks run only when GestLotti is true, and the serial rule accepts
    ''' exactly 1. A quantity above the maximum only asks for confirmation, with No as the default
    ''' button.
    ''' </summary>
    Private Sub Pconferma_Click(sender As Object, e As EventArgs) Handles Pconferma.Click
        If GestLotti = True Then
            If CS = "C" Then
                If Lotto.Value = "" Then
                    MsgBox("Inserire il lotto", MsgBoxStyle.Information)
                    Exit Sub
                End If
            End If

            If CS = "S" Then
                If SelezLotto.Value = "" Then
                    MsgBox("Selezionare il lotto da scaricare", MsgBoxStyle.Information)
                    Exit Sub
                End If
            End If
            If GestSN = True And QuantitaDaScaricare.Value <> 1 Then
                MsgBox("Si tratta di un prodotto gestito a Serial Number: la quantità movimentata deve essere 1", MsgBoxStyle.Information)
                Exit Sub
            End If
        End If
        If QuantitaDaScaricare.Value > QuantitaDaScaricareMassima.Value Then
            If MsgBox("Si sta scaricando una quantità superiore a quella ordinata" & Chr(13) & Chr(10) & "Si vuole proseguire ugualmente ?", MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        ' All five values go back to the parent even when lots are not managed, so it gets
        ' whatever the hidden controls hold.
        FrmSelezioneBolle.QuantitaDaScaricare.Value = QuantitaDaScaricare.Value
        FrmSelezioneBolle.Lotto.Value = Lotto.Value
        FrmSelezioneBolle.DtScad.Value = DtScad.Value
        FrmSelezioneBolle.NlLottoScar.Value = NlLottoScar.Value
        FrmSelezioneBolle.ArtLottoScar.Value = ArtLottoScar.Value
        Me.PremutoConferma = True
        Me.Close()
    End Sub
    ''' <summary>
    ''' Runs when the picker resolves a lot. It re-reads the LottiSelezione row by id to compare
    ''' against Rimanenza and to fill NlLottoScar and ArtLottoScar from Nl and nreg. For example, 10
    ''' against a Rimanenza of 6 warns but does not block.
    ''' </summary>
    Private Sub SelezLotto_Trovato(ByVal ID As Long, ByVal Descr As String, CampoIngresso As String) Handles SelezLotto.Trovato
        Dim RsTmp As New Recordset
        RsTmp.Open(db, "Select * From LottiSelezione where " & Ge.Cw("id", "=", ID))
        If RsTmp.NoMatch = True Then
            MsgBox("TmpLottiSelezione ID " & ID.ToString & "NON TROVATO")
            RsTmp.Dispose()
            Exit Sub
        End If
        Dim Rimanenza As Decimal = RsTmp("Rimanenza").Value

        If QuantitaDaScaricare.Value > Rimanenza Then
            MsgBox("Si sta scaricando una quantità superiore alla rimanenza del lotto" & Chr(13) & Chr(10) & "(Si creano discordanze tra rimanenza calcolata sul dettaglio lotti e giacenza totale)", MsgBoxStyle.Exclamation)
        End If

        NlLottoScar.Value = RsTmp("Nl").Value
        ArtLottoScar.Value = RsTmp("nreg").Value
        RsTmp.Dispose()
    End Sub
    Private Sub pGeneraNLotto_Click(sender As Object, e As EventArgs) Handles pGeneraNLotto.Click
        ' Replaces any typed lot with a number generated through the shared database.
        Lotto.Value = FunzioniComuni.GeneraNumeroLotto(db)
    End Sub
End Class
