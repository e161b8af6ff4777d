' A form that shows an account's balance over a date range (opening balance, debit, credit,
' balance) plus its due-item totals, and opens the movement and due-item detail forms already
' filtered on the same account. Init opens the shared db connection once and preselects the
' default fiscal year. Choosing a year fills the date range and the opening and closing labels,
' then refreshes through a simulated PAggiorna click, as choosing an account or toggling
' EscludoChiusure also does. The connection is closed when the form closes.
Imports EngineXml.ClsXml
Imports BrariZa
Imports MdbSQL
Imports Database
Imports TalreDor.FunzioniComuni
Imports GeneralCls
Imports System.Web.Script.Serialization
Imports Microsoft.VisualBasic.ApplicationServices
Imports TalreDor.Varie
Imports Newtonsoft.Json
Imports Selnora
Imports ServiziTSInvio
Imports BrariZa.Varie
Imports System.Web.UI.WebControls.Expressions
Imports System.Drawing.Text
Imports TalreDor.clsxmlrtpartitacoop
Imports TalreDor.Reports
Imports System.Web.Configuration
Imports SelriTix
Imports Extensions
Imports Utility

Public Class VisualizzaSaldo
    Dim EN As New Mengine
    Dim db As New Mdb
    Dim Ge As New GeneralCls.GeneralCls
    Dim EsercizioContabileDaData As Date
    Dim EsercizioContabileAaData As Date

    Private Shared mylogger As Logger = LOGGERINIT.myLogger
    ''' <summary>
    ''' The Static flag limits this to one run per form instance. The db must be opened before
    ''' SettaDbSuTuttiGliRt and RicTabN use it.
    ''' </summary>
    Sub Init()
        Static Fatto As Boolean
        If Fatto = True Then Exit Sub
        Fatto = True

        db.Open(EN, DbDitta.StrConn, Start, Me, Nothing, False, False)

        Ge.SettaDbSuTuttiGliRt(Me, db)

        ' Takes the cod of the EserciziContabili row whose predef field is True.
        EsercizioContabileX.Value = db.RicTabN("EserciziContabili", "cod", "predef", True)

        CFP.Value = "C"
    End Sub
    Private Sub VisualizzaSaldo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        McHelp1.zCaption = "clicca qui per istruzioni su " + Text
        Init()
    End Sub
    Private Sub VisualizzaSaldo_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        db.mClose()
    End Sub

    ''' <summary>
    ''' Overwrites any user-entered dates with the chosen year's bounds, reading dal and al from the
    ''' row matching the year code.
    ''' </summary>
    Private Sub EsercizioContabileX_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles EsercizioContabileX.Trovato
        EsercizioContabileDaData = db.RicTabN("esercizicontabili", "dal", "cod", EsercizioContabileX.Value)
        EsercizioContabileAaData = db.RicTabN("esercizicontabili", "al", "cod", EsercizioContabileX.Value)

        DaData.Value = EsercizioContabileDaData
        AaData.Value = EsercizioContabileAaData

        SettaLabelApert(LabelApert, EsercizioContabileDaData, EsercizioContabileAaData, db)
        SettaLabelChius(LabelChius, EscludoChiusure, EsercizioContabileDaData, EsercizioContabileAaData, db)

        PAggiorna.PerformClick()
    End Sub

    Private Sub CFP_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles CFP.Trovato
        CFPTrovato(CFP.Value, Conto, False)
    End Sub

    Private Sub Conto_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles Conto.Trovato
        ' PAggiorna_Click sets the cursor itself, so this outer pair only adds the wait cursor
        ' around the call.
        Me.Cursor = Cursors.WaitCursor
        PAggiorna.PerformClick()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The balance uses the CFP and Conto filters and the DaData–AaData range. The due-item totals
    ''' use only CFP and Conto, not the dates.
    ''' </summary>
    Private Sub PAggiorna_Click(sender As Object, e As EventArgs) Handles PAggiorna.Click
        Me.Cursor = Cursors.WaitCursor

        'ARRIVA FINO ALLA FINE DELL'ESERCIZIO CONTABILE
        LeggeSaldo(EscludoChiusure.Value, CFP.Value, Conto.Value, DaData.Value, AaData.Value, SaldoIniz.Value, Dare.Value, Avere.Value, Saldo.Value, db)

        LeggeSaldoScadenze(CFP.Value, Conto.Value, SaldoScadA.Value, SaldoScadP.Value, db)

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Conto_zBinocolo() Handles Conto.zBinocolo
        ContoZbinocolo(Conto, True)
    End Sub

    Private Sub VisualizzaSaldo_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        PDettaglioMovimenti.Focus()
    End Sub

    Private Sub PDettaglioMovimenti_Click(sender As Object, e As EventArgs) Handles PDettaglioMovimenti.Click
        ' The target form is opened first and only then given this form's filters.
        ApreForm(StMovxConto, Start, True, True)
        StMovxConto.EsercizioContabileX.Value = EsercizioContabileX.Value
        StMovxConto.CFP.Value = CFP.Value
        StMovxConto.DaConto.Value = Conto.Value
        StMovxConto.AncheEstremiPagam.Value = True
    End Sub

    Private Sub PDettaglioScadenze_Click(sender As Object, e As EventArgs) Handles PDettaglioScadenze.Click
        ApreForm(StScadxConto, Start, True, True)
        StScadxConto.CFP.Value = CFP.Value
        StScadxConto.CFP.Value = CFP.Value
        StScadxConto.DaConto.Value = Conto.Value
    End Sub

    ''' <summary>
    ''' Any change to the closing-exclusion toggle recomputes the figures.
    ''' </summary>
    Private Sub EscludoChiusure_zChange(Valore As Object, ValorePrec As Object) Handles EscludoChiusure.zChange
        PAggiorna.PerformClick()
    End Sub

End Class
