' Handles part of the bank reconciliation form: checking bank-account postings in a date range for
' counter-entries missing from their own registration, opening a new ledger entry for a selected
' bank movement, saving an entered balance into a reconciliation row, and revealing the total
' fields. Confirming and closing the balance panel both hide FrameInserisciSaldo and re-enable
' GrigliaRicon. Win32 calls let the form push other processes' top-level windows to the bottom of
' the Z order. A nested class holds spreadsheet column positions for mapping imported rows.
Imports System.Windows.Forms
Imports MdbSQL
Imports Utility
Imports GeneralCls


Imports System.Runtime.InteropServices

Partial Public Class FrmRiconNew
    Inherits System.Windows.Forms.Form


    Private Sub pVerifContropNonEsistenti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pVerifContropNonEsistenti.Click
        Dim Sql As String = ""
        ' Selects each posting on the account shown in LbConto with CFP "P", joined to its
        ' registration header to get the date and protocol number; Ge.Cw builds each condition.
        Sql = "SELECT dbo.Movimenti.Articolo, dbo.Articoli.Dt, dbo.Articoli.nprot, dbo.Movimenti.Posi, dbo.Movimenti.ID, dbo.Movimenti.CFP, dbo.Movimenti.Conto, dbo.Movimenti.ImpoDare, dbo.Movimenti.ImpoAvere, dbo.Movimenti.CFPControp, " & _
              " dbo.Movimenti.ContoControp, dbo.Movimenti.DiversiControp " & _
              " From dbo.Movimenti INNER Join " & _
              " dbo.Articoli ON dbo.Movimenti.Articolo = dbo.Articoli.Articolo " & _
              " where " & Ge.Cw("dbo.Movimenti.Conto", "=", LbConto.Text) & " And " & Ge.Cw("dbo.Movimenti.CFP", "=", "P")

        ' Both date bounds are inclusive, so registrations dated exactly on DaData or AaData are
        ' checked.
        Sql &= " And " & Ge.Cw("dbo.Articoli.Dt", ">=", DaData.Value)
        Sql &= " And " & Ge.Cw("dbo.Articoli.Dt", "<=", AaData.Value)
        Dim Rs As New MdbSQL.Recordset
        Rs.Open(db, Sql, False, "", Nothing, False, False, Nothing, 30)
        While Not Rs.NoMatch
            ' A posting's counterpart pair must exist as a row of the same Articolo: for example,
            ' CFPControp "C" with ContoControp "123" needs a Movimenti row with cfp "C" and Conto
            ' "123" in that registration. Each failing posting gets its own message and the loop
            ' carries on.
            If db.Esiste("Movimenti", New Object() {"Articolo", Rs.Field("Articolo").Value, "cfp", Rs.Field("CFPControp").Value, "Conto", Rs.Field("contocontrop").Value}) = False Then
                MsgBox("Registrazione " & Rs.Field("articolo").Value.ToString & " n.prot. " & Rs.Field("nprot").Value.ToString & vbCrLf & " sulla riga del conto banca la contropartita inserita (" & Rs.Field("CFPControp").Value + Rs.Field("contocontrop").Value + ")" & " non è presente nella registrazione stessa" + vbCrLf + vbCrLf + "E' necessario sistemare la rgistrazione altrimenti non è possibile riconciliarla", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
            End If
            Rs.MoveNext()
        End While
        Rs.Dispose()


    End Sub

    Private Sub pNuovaRegistrazione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pNuovaRegistrazione.Click
        ' Text equal to the label's own name is handled like empty text, meaning no bank movement
        ' has been selected yet.
        If LbCauCbi.Text = "LbCauCbi" Or LbCauCbi.Text = "" Then
            MsgBox("Selezionare un movimento bancario", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        FunzioniComuni.Track("", DbDitta, "Riconciliazione Bancaria: cliccato 'Rgistra in contabilità'", Utility.OperazioneTracciatura.Nessuna)

        ' The journal entry form is opened by simulating a click on the main menu item, and only
        ' afterwards is this form repositioned.
        Start.RegistrazioniNonIvascrittureVariePrimaNotaToolStripMenuItem.PerformClick()

        FunzioniComuni.PosizionaFrmRiconNew()

    End Sub


    <DllImport("user32.dll", SetLastError:=True)> _
    Private Shared Function SetWindowPos(hWnd As IntPtr, hWndInsertAfter As IntPtr, x As Integer, y As Integer, cx As Integer, cy As Integer, uFlags As UInteger) As Boolean
    End Function


    <DllImport("user32.dll", SetLastError:=True)> _
    Private Shared Function EnumWindows(lpEnumFunc As EnumWindowsProc, lParam As IntPtr) As Boolean
    End Function

    Private Delegate Function EnumWindowsProc(hWnd As IntPtr, lParam As IntPtr) As Boolean

    <DllImport("user32.dll", SetLastError:=True)> _
    Private Shared Function GetWindowThreadProcessId(hWnd As IntPtr, ByRef lpdwProcessId As Integer) As Integer
    End Function

    ''' <summary>
    ''' The current process id travels through lParam so the callback can tell this application's
    ''' windows apart from the others.
    ''' </summary>
    Public Sub SendAllWindowsToBack()
        Dim processId As Integer = System.Diagnostics.Process.GetCurrentProcess().Id
        EnumWindows(New EnumWindowsProc(AddressOf EnumWindowsCallback), New IntPtr(processId))
    End Sub

    Private Function EnumWindowsCallback(hWnd As IntPtr, lParam As IntPtr) As Boolean
        Dim windowProcessId As Integer
        GetWindowThreadProcessId(hWnd, windowProcessId)

        ' Only windows belonging to other processes are moved to the bottom; SWP_NOSIZE and
        ' SWP_NOMOVE leave their size and position unchanged. Returning True keeps the enumeration
        ' going over every window.
        If windowProcessId <> lParam.ToInt32() Then
            SetWindowPos(hWnd, New IntPtr(HWND_BOTTOM), 0, 0, 0, 0, SWP_NOSIZE Or SWP_NOMOVE)
        End If

        Return True
    End Function


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    Private Sub Label6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label6.Click

    End Sub

    Private Sub FrameUtilita_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FrameUtilita.Load

    End Sub

    Private Sub pConfermaSaldo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pConfermaSaldo.Click


        Dim Rs As New MdbSQL.Recordset
        ' The reconciliation row is looked up by IdRicon; if it is missing, the user is told and
        ' the panel stays open with nothing written.
        Rs.Open(db, "Select * from Ricon where " & Ge.Cw("ID", "=", IdRicon.Value), False, "", Nothing, False, False, Nothing, 30)
        If Rs.NoMatch = True Then
            MsgBox("Non trovo il movimento ID=" & IdRicon.Value.ToString, MsgBoxStyle.Critical)
            Rs.Dispose()
            Exit Sub
        End If
        ' The row's amount, registration date and description are overwritten with the entered
        ' balance; the description embeds the balance date formatted by Ge.DtToString.
        Rs.Edit()
        Rs.Field("importo").Value = Saldo.Value

        Rs.Field("dtreg").Value = DtSaldo.Value
        Rs.Field("Descrmov").Value = "Saldo c/c al " & Ge.DtToString(DtSaldo.Value)
        Rs.Update()
        Rs.Dispose()

        FrameInserisciSaldo.Visible = False
        GrigliaRicon.Enabled = True

        ' The grid row and the movement totals are refreshed after the write so the display
        ' matches the saved row.
        GrigliaRicon.AggiornaRiga(IdRicon.Value)

        CalcolaTotaleMov()

    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Makes the six total and balance fields visible.
        SaldoMov.Visible = True
        TotMovColl.Visible = True
        TotRegNoColl.Visible = True
        TotRegColl.Visible = True
        SaldoInizReg.Visible = True
        SaldoReg.Visible = True


    End Sub

    Private Sub pChiudiSaldo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pChiudiSaldo.Click
        FrameInserisciSaldo.Visible = False
        GrigliaRicon.Enabled = True
    End Sub


#Region "ClS Mappatura colonne Xls"
    ''' <summary>
    ''' Every index starts at -1, outside the range of valid column positions, so a column or header
    ''' row that has never been set can be told apart from a real one.
    ''' </summary>
    Private Class MappaColRiconXls
        Public RigaHeader As Integer = -1
        Public IdxDtReg As Integer = -1
        Public IdxDtVal As Integer = -1
        Public IdxDescr As Integer = -1
        Public IdxImporto As Integer = -1
        Public IdxEntrate As Integer = -1
        Public IdxUscite As Integer = -1
        Public IdxSaldo As Integer = -1
        Public IdxCausale As Integer = -1
        Public IdxValutaDivisa As Integer = -1


    End Class
#End Region


#Region "Variabili Temporanee per Trasformamento"

#End Region

End Class
