''' <summary>
''' A settings dialog for barcode entry on an invoice form. On load it borrows the parent form's
''' database, titles itself with the parent's party codes and description, and restores saved
''' options. Saving writes the options back through its own connection. Confirming refreshes the
''' parent's rows and totals, then closes.
''' </summary>
Public Class FrmBarcode
    Private EN As New MdbSQL.Mengine
    Private db As New MdbSQL.Mdb
    Private Ge As New GeneralCls.GeneralCls
    Public FrmRegFatture As RegFatture
    Dim DecP As Integer
    Dim DecQ As Integer

    Private Shared mylogger As Extensions.Logger = Utility.LOGGERINIT.myLogger

    Private Sub FrmScaricoDB_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The caller must assign FrmRegFatture before the form loads, because every read below
        ' goes through the parent's connection.
        db = FrmRegFatture.db
        Ge.SettaDbSuTuttiGliRt(Me, db)
        ' The title gets CFP, Conto and the uppercased descrizione1 of the anagrafiche row that
        ' matches both.
        Me.Text = Me.Text + " a " + FrmRegFatture.CFPInte.Value + " " + FrmRegFatture.ContoInte.Value + " " + UCase(db.RicTabN("anagrafiche", "descrizione1", "cfp", FrmRegFatture.CFPInte.Value, "cod", FrmRegFatture.ContoInte.Value))

        ' Val turns a missing setting, read with an empty default, into 0.
        DecQ = Val(Ge.ReadINIfile(db, "ImpostazioniVarie", "DecQ", ""))
        Dim BarcodeOppureCodice As String = Ge.ReadINIfile(db, "Barcode", "BarcodeOppureCodice", "")
        If BarcodeOppureCodice = "Barcode" Then
            OptBarcode.Checked = True
        End If
        If BarcodeOppureCodice = "Codice" Then
            OptCodice.Checked = True
        End If
        ModificaQuantita.Value = Val(Ge.ReadINIfile(db, "Barcode", "ModificaQuantita", ""))
        GestLotti.Value = Val(Ge.ReadINIfile(db, "Barcode", "GestLotti", ""))

    End Sub

    Private Sub PChiudi_Click(sender As Object, e As EventArgs) Handles PChiudi.Click
        Me.Close()
    End Sub

    Private Sub Pconferma_Click(sender As Object, e As EventArgs) Handles Pconferma.Click
        ' The grid is refreshed first so that TotaliFattura sums the updated rows.
        FrmRegFatture.GrigliaRigheCorpo.McRefresh1(False)
        FrmRegFatture.TotaliFattura()
        Me.Close()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Codice_GotFocus(sender As Object, e As EventArgs) Handles Barcode.GotFocus
        ' Each new scan starts from an empty box.
        Barcode.Text = ""
    End Sub

    Private Sub Codice_KeyUp(sender As Object, e As KeyEventArgs) Handles Barcode.KeyUp
        Dim key As Integer = e.KeyCode
    End Sub

    Private Sub pSalvaImpostazioni_Click(sender As Object, e As EventArgs) Handles pSalvaImpostazioni.Click
        ' This local db shadows the field, so settings are written on a separate connection that
        ' mClose ends.
        Dim db As New MdbSQL.Mdb
        db.Open(FrmRegFatture.EN, FunzioniComuni.DbDitta.StrConn, My.Forms.Start, Me, Nothing, False, False)
        If OptBarcode.Checked Then
            Ge.WriteINIfile(db, "Barcode", "BarcodeOppureCodice", "Barcode")
        End If
        If OptCodice.Checked Then
            Ge.WriteINIfile(db, "Barcode", "BarcodeOppureCodice", "Codice")
        End If

        Ge.WriteINIfile(db, "Barcode", "ModificaQuantita", Val(ModificaQuantita.Value))
        Ge.WriteINIfile(db, "Barcode", "GestLotti", Val(GestLotti.Value))

        db.mClose()

    End Sub
End Class
