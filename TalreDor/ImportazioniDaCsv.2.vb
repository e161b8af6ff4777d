' Sets up a form for importing data from CSV or spreadsheet files. On load it opens the company
' database and fills the customer and supplier summary-account pickers. On closing it closes that
' connection and clears FunzioniComuni.FormImpostazioniAperto, which holds this form's caption
' only while the form is open.
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports GeneralCls

Partial Public Class ImportazioniDaCsv
    Inherits System.Windows.Forms.Form

    Dim EN As New MdbSQL.Mengine, db As New MdbSQL.Mdb
    Dim Ge As New GeneralCls.GeneralCls

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub ImportazioniDaCsv_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        FunzioniComuni.FormImpostazioniAperto = Me.Text

        Ge.SettaDbSuTuttiGliRt(Me, db)

        db.Open(EN, FunzioniComuni.DbDitta.StrConn, My.Forms.Start, Me, Nothing, False, False)

        LabelAvanzamento.Text = ""

        ' Both pickers list only zconti rows with cfp 'p', split by ContoRiepCF: C for customers,
        ' F for suppliers.
        ContoRiepCli.zRecordSource = "select * from zconti where cfp='p' and " & Ge.Cw("ContoRiepCF", "=", "C")
        ContoRiepCli.Value = db.PrimoValore("anagrafiche", "Cod", "cfp", "P", "contoriepcf", "C")
        ContoRiepFor.zRecordSource = "select * from zconti where cfp='p' and " & Ge.Cw("ContoRiepCF", "=", "F")
        ContoRiepFor.Value = db.PrimoValore("anagrafiche", "Cod", "cfp", "P", "contoriepcf", "F")

        Cfp.Value = "C"

        ' The Elrinix product import is shown only when Ge.DaNoi() returns True.
        If Not Ge.DaNoi() Then pConfermaProdottiElrinix.Visible = False
    End Sub

    Private Sub ImportazioniDaCsv_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        db.mClose()
        FunzioniComuni.FormImpostazioniAperto = ""
    End Sub

    Private Sub Sfoglia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Sfoglia.Click
        Dim s As String = Ge.SfogliaFile("", CStr(FileCsv.Value), "csv;*.xls;*.xlsx", True, "")
        ' An empty result from the file browser keeps the previous path rather than clearing it.
        If s <> "" Then FileCsv.Value = s
    End Sub

End Class
