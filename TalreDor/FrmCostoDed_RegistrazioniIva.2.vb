' Dialog that splits an IVA registration's total cost (taxable amount plus non-deductible VAT)
' into a deductible part and a non-deductible part, using a deductibility percentage looked up on
' load. Load opens the database connection, fills the fields from the RegistrazioniIva form and
' runs the calculation once. Confirming writes both amounts back to that form and, when a
' non-deductible part exists, also sets the second account. Closing the form releases the
' connection.
Imports MdbSQL

Public Class FrmCostoDed_RegistrazioniIva
    Private Shared myLogger As Extensions.Logger = Utility.LOGGERINIT.myLogger

    Dim EN As New Mengine
    ''' <summary>
    ''' Shared by every handler; opened in Load and closed in FormClosing.
    ''' </summary>
    Dim db As New Mdb
    Private Sub FrmCostoDed_RegistrazioniIva_Load(sender As Object, e As EventArgs) Handles Me.Load

        '------------------------------------------------------------------------------------------------
        'apertura connessione principale
        db.Open(EN, DbDitta.StrConn, Start, Me, Nothing, False, False)
        '------------------------------------------------------------------------------------------------

        PercCostoDed.Value = 100 - db.RicTabN("anagrafiche", "PercCostoNonDed", {"cfp", RegistrazioniIva.cfpR1.Value, "cod", RegistrazioniIva.ContoR1.Value})

        'Se la percentuale in anagrafica è 100 e non quella dei conti cge dell'iva ad essa associata
        If PercCostoDed.Value = 100 Then
            ' The master-record percentage has given 100% deductible, so the percentage from the
            ' VAT code is used instead.
            PercCostoDed.Value = 100 - db.RicTabN("codiciiva", "PercCostoNonDed", {"cod", RegistrazioniIva.CodIva.Value})
        End If

        Imponibile.Value = RegistrazioniIva.Imponibile.Value
        IvaInd.Value = RegistrazioniIva.IvaInd.Value
        CostoTot.Value = Imponibile.Value + IvaInd.Value


        Pcalcola_Click(Nothing, Nothing)
    End Sub
    Private Sub FrmCostoDed_RegistrazioniIva_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        db.mClose()
    End Sub

    Private Sub Pcalcola_Click(sender As Object, e As EventArgs) Handles Pcalcola.Click
        ImportoR1.Value = CostoTot.Value
        ' Rounds half up to cents for positive amounts: 1000.00 at 60% gives 400 + 0.005 =
        ' 400.005, then Int(40000.5) / 100 = 400.00.
        ImportoR2.Value = ((ImportoR1.Value * (100 - PercCostoDed.Value)) / 100) + 0.005
        ImportoR2.Value = Int(ImportoR2.Value * 100) / 100
        ' R1 takes the remainder, so R1 plus R2 always equals the total (600.00 in the example).
        ImportoR1.Value = ImportoR1.Value - ImportoR2.Value
    End Sub

    Private Sub Pconferma_Click(sender As Object, e As EventArgs) Handles Pconferma.Click
        RegistrazioniIva.ImportoR1.Value = ImportoR1.Value
        RegistrazioniIva.ImportoR2.Value = ImportoR2.Value

        If ImportoR2.Value <> 0 Then
            RegistrazioniIva.CkAltreContropartite.Checked = True

            Dim cod As String
            cod = ""
            ' The account's own non-deductible-cost account takes priority; the VAT code's account
            ' is used only when it is empty.
            cod = db.RicTabN("anagrafiche", "ContoCostiNonDed", {"cfp", RegistrazioniIva.cfpR1.Value, "cod", RegistrazioniIva.ContoR1.Value})
            If cod = "" Then
                cod = db.RicTabN("codiciiva", "ContoCostiNonDed", {"cod", RegistrazioniIva.CodIva.Value})
            End If
            RegistrazioniIva.ContoR2.Value = cod
        End If

        Me.Close()

    End Sub

    Private Sub PChiudi_Click(sender As Object, e As EventArgs) Handles PChiudi.Click
        Me.Close()
    End Sub

    Private Sub PercCostoDed_zLeave(Valore As Object, ValorePrec As Object) Handles PercCostoDed.zLeave

    End Sub

    Private Sub LabelCostoDed_Click(sender As Object, e As EventArgs) Handles LabelCostoDed.Click

    End Sub
End Class
