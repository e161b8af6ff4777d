' Splits an amount between the calendar year of a start date and the following year, in proportion
' to days, and hands both shares back to the RegistrazioniIva form. Loading opens a database
' connection, which form closing releases, prefills the dates and amount from RegistrazioniIva and
' runs the calculation at once. Confirming copies the shares back and, for a nonzero second share,
' also sets a description.
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Public Class FrmRisconti_RegistrazioniIva
    Dim EN As New MdbSQL.Mengine
    Dim db As New MdbSQL.Mdb
    Private Shared myLogger As Extensions.Logger = Utility.LOGGERINIT.myLogger

    Private Sub FrmRisconti_RegistrazioniIva_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        db.Open(EN, FunzioniComuni.DbDitta.StrConn, Start, Me, Nothing, False, False)

        dal.Value = RegistrazioniIva.DtDoc.Value
        ' The end date is one year after the start, so on load the period always crosses into the
        ' next year.
        Aal.Value = DateAdd(DateInterval.Year, 1, CDate(dal.Value))
        Importo.Value = RegistrazioniIva.ImportoR1.Value

        ' The handler ignores its arguments, so passing Nothing is enough.
        Pcalcola_Click(Nothing, Nothing)
    End Sub

    Private Sub FrmCostoDed_RegistrazioniIva_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        db.mClose()
    End Sub 
    Private Sub Pcalcola_Click(sender As System.Object, e As System.EventArgs) Handles Pcalcola.Click
        Dim GGaV As Integer = 0
        Dim GGaM As Integer = 0
        Dim GG As Integer = 0
        Dim data1 As Date
        ' Example: 1 Jul 2023 to 1 Jul 2024 gives 184 plus 183 days, so an amount of 1000 splits
        ' into 501.36 and 498.64.
        If Year(Aal.Value) > Year(dal.Value) Then
            data1 = New DateTime(Year(dal.Value), 12, 31)
            GGaV = DateDiff(DateInterval.Day, CDate(dal.Value), data1) + 1

            data1 = New DateTime(Year(dal.Value) + 1, 1, 1)
            GGaM = DateDiff(DateInterval.Day, data1, CDate(Aal.Value)) + 1

            GG = GGaV + GGaM

            ImportoR1.Value = (Importo.Value / GG) * GGaV
            ImportoR1.Value = Int(ImportoR1.Value * 100) / 100
            ImportoR2.Value = Importo.Value - ImportoR1.Value
        Else
            ImportoR1.Value = Importo.Value
            ImportoR2.Value = 0
        End If

        ImportoR1.zCaption = "importo di competenza " + Year(dal.Value).ToString()
        ImportoR2.zCaption = "importo di competenza " + Year(Aal.Value).ToString()
    End Sub

    Private Sub Pconferma_Click(sender As System.Object, e As System.EventArgs) Handles Pconferma.Click
        Dim Testo As String

        RegistrazioniIva.ImportoR1.Value = ImportoR1.Value
        RegistrazioniIva.ImportoR2.Value = ImportoR2.Value
        ' With no second share, no counterpart flag or description is set.
        If ImportoR2.Value <> 0 Then
            RegistrazioniIva.CkAltreContropartite.Checked = True
            Testo = "risconti: totale " + (ImportoR1.Value + ImportoR2.Value).ToString() + vbCrLf
            Testo += "competenza " + Year(dal.Value).ToString() + " " + ImportoR1.Value.ToString + vbCrLf
            Testo += "competenza " + Year(Aal.Value).ToString() + " " + ImportoR2.Value.ToString()
            RegistrazioniIva.DescrizioneMov.Value = Testo
        End If
        Close()
    End Sub

    Private Sub PChiudi_Click(sender As System.Object, e As System.EventArgs) Handles PChiudi.Click
        Close()
    End Sub

    Private Sub PercCostoDed_zLeave(Valore As Object, ValorePrec As Object)
    End Sub

    Private Sub LabelCostoDed_Click(sender As System.Object, e As System.EventArgs) Handles LabelCostoDed.Click
    End Sub
End Class

Public Class ConsiglioContoAi
    Public Property Cod() As String = ""
    Public Property DescrizioneConto() As String = ""
    Public Property Confidenza() As Decimal = 0
    Public Property Motivo() As String = ""
    Public Property Consigliato() As Boolean = False
End Class
