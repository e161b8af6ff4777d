' Dialog for choosing how much to unload from one lot. FrmSelezioneLotti must be set before
' showing: values are read from it on load, and the quantity is written back on confirm or zeroed
' on any other close.
Imports Extensions
Imports MdbSQL

Public Class SelezQuantitaLotto
    Private EN As New MdbSQL.Mengine
    Private db As New MdbSQL.Mdb

    Public FrmSelezioneLotti As SelezioneLotti
    ''' <summary>
    ''' Set only by a successful confirm, so FormClosing can tell confirm from cancel.
    ''' </summary>
    Dim PremutoConferma As Boolean = False
    Private Shared mylogger As Logger = Utility.LOGGERINIT.myLogger


    Private Sub SelezQuantitaLotto_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

      
        Rimanenza.zMaschera = "#,###,##0."
        ' With DecQ zero, no decimal digits are added to the mask.
        If FrmSelezioneLotti.DecQ <> 0 Then
            Rimanenza.zMaschera = Rimanenza.zMaschera & FunzioniComuni.RiempieDiZeriSx(0, FrmSelezioneLotti.DecQ)
        End If
        Rimanenza.Value = FrmSelezioneLotti.Rimanenza.Value

        QuantitaDaScaricare.zMaxDecimali = FrmSelezioneLotti.DecQ
        QuantitaDaScaricare.Value = FrmSelezioneLotti.QuantitaDaScaricare.Value

    End Sub

    Private Sub SelezQuantitaLotto_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If PremutoConferma = False Then
            ' Closing without confirming leaves the owner with zero to unload.
            FrmSelezioneLotti.QuantitaDaScaricare.Value = 0
        End If
    End Sub

    Private Sub Pconferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pconferma.Click
        If QuantitaDaScaricare.Value > Rimanenza.Value Then
            ' Going past the remainder is allowed if the user agrees; DefaultButton2 makes No the
            ' default answer.
            Dim vR = MsgBox("Si sta scaricando una quantità superiore alla rimanenza del lotto" & vbCrLf & "(Si creano discordanze tra rimanenza calcolata sul dettaglio lotti e giacenza totale)" & vbCrLf & "Si vuole proseguire ugualmente ?", MsgBoxStyle.Question + MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2)
            If vR = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        FrmSelezioneLotti.QuantitaDaScaricare.Value = QuantitaDaScaricare.Value
        ' Set before Close, because Close raises FormClosing, which would otherwise zero the
        ' owner's quantity.
        PremutoConferma = True
        Me.Close()
    End Sub

End Class
