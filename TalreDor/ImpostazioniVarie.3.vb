' Loading opens the company database, sets three year pickers to the default year and runs the
' setup routines; closing closes that connection and clears the shared FormImpostazioniAperto.
Imports MdbSQL

Partial Public Class ImpostazioniVarie
    Inherits System.Windows.Forms.Form

    Private Sub ImpostazioniVarie_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FormImpostazioniAperto = Me.Text
        Ge.SettaDbSuTuttiGliRt(Me, db)
        db.Open(EN, DbDitta.StrConn, Start, Me, Nothing, False, False)
        ' Each year control takes anno from the anni row whose predef is -1.
        AnnoY.Value = db.RicTabN("anni", "anno", "predef", -1)
        AnnoZ.Value = db.RicTabN("anni", "anno", "predef", -1)
        AnnoX.Value = db.RicTabN("anni", "anno", "predef", -1)
        InitModificaImpostazioniDitta()
        InitModifIntestazDocumenti()
        InitIntestazDocumentiNuovo()
        InitEliminazioneRegistrazioni()
        DaArticolo.zRecordSource = "select anno,* from zarticoli"
        AaArticolo.zRecordSource = "select anno, * from zarticoli"
        ' PanelWeldefen appears only when Piva holds exactly this value.
        If Piva.Value = "03740811207" Then
            PanelWeldefen.Visible = True
        End If
    End Sub

    Private Sub ImpostazioniVarie_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        db.mClose()
        ' Clears the title stored in Load.
        FormImpostazioniAperto = ""
        P1 = Nothing
    End Sub

End Class
