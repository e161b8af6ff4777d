' Opens the company database when the form loads, hands it to the three grids and sets the default
' year, register and cash-basis start date before showing the start page. Closing the form or
' returning to the first tab while page 1 is selected shows MsgDocApertoX. An Ok answer cancels
' the action; otherwise TaInte, TaRigheMov and TaRighePag are disposed. Switching tabs also rolls
' back the database transaction.
Imports GeneralCls.GeneralCls
Imports BrariZa
Imports MdbSQL.Mdb
Imports MdbSQL.Mengine
Imports MdbSQL.Recordset
Imports BrariZa.GrigliaX
Imports System.Data.OleDb
Imports System.Web.Script.Serialization
Partial Public Class RegistrazioniPagSenzaScad
    Inherits System.Windows.Forms.Form

    Private Sub RegistrazioniPagSenzaScad_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        McHelp1.zCaption = "clicca qui per istruzioni su " & Me.Text
        ' db must be opened first, because the next lines pass it to every control and grid.
        db.Open(EN, FunzioniComuni.DbDitta.StrConn, Start, Me, Nothing, False, False)
        Ge.SettaDbSuTuttiGliRt(Me, db)
        Me.GrigliaRigheMov.Db = db
        Me.GrigliaRighePag.Db = db
        Me.GrigliaRigheXXX.Db = db

        NonFareTrovatoNelFormLoad = False
        RivaY.Value = "1"
        AnnoX.Value = db.RicTabN("anni", "anno", "predef", -1)
        RIvaX.Value = ""
        ' Only after the default year: under Mono the focus this moves leaves a field already filled.
        VideataIniziale(1)
        InfoLicN1.Visible = False
        If Not Ge.LicenzaValida(TipiLic.contabilità) Then
            FunzioniComuni.VisualizzInfoLicSeNonCeNessunaLicenza(InfoLicN1)
        End If
        Dim Dt As String = Ge.ReadINIfile(db, "DatiDitta", "DtInizioRegimeDiCassa", "")
        ' An empty or non-date INI value falls back to Ge.Dt010180.
        If Dt = "" Or Not IsDate(Dt) Then
            DtInizioRegimeDiCassa = Ge.Dt010180
        Else
            DtInizioRegimeDiCassa = CDate(Dt)
        End If
        Label5.Text = "dal " & Ge.DtToString(DtInizioRegimeDiCassa)

        ' Val("") is 0, so a missing key leaves the flag False, and any nonzero number sets it
        ' True.
        ByteFattXmlNelDB = Val(Ge.ReadINIfile(db, "Varie", "ByteFattXmlNelDB", "")) <> 0
    End Sub

    Private Sub RegistrazioniPagSenzaScad_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If TabControl1.SelectedIndex = 1 Then
            ' MsgBoxResult.Ok keeps the form open: e.Cancel stops the close, and db stays open.
            If FunzioniComuni.MsgDocApertoX(TabInserimentoDati.zText, Me.Text) = MsgBoxResult.Ok Then
                e.Cancel = True
                Exit Sub
            End If
            TaInte.Dispose()
            TaRigheMov.Dispose()
            TaRighePag.Dispose()
        End If
        ' This runs on every close that was not cancelled, whichever tab is shown.
        db.mClose()
    End Sub

    Private Sub TabControl1_AfterSwitchPages(ByVal sender As Object, ByVal e As BrariZa.McTab.AfterSwitchPagesEventArgs) Handles TabControl1.AfterSwitchPages
        If TabControl1.SelectedPage Is TabNuovoApri Then
            If FunzioniComuni.MsgDocApertoX(TabInserimentoDati.zText, Me.Text) = MsgBoxResult.Ok Then
                TabControl1.SelectedPage = TabInserimentoDati
                Exit Sub
            End If
            TaInte.Dispose()
            TaRigheMov.Dispose()
            TaRighePag.Dispose()
            ' This discards the pending changes of the data-entry page before the start page is
            ' rebuilt.
            db.TransactionRollback()
            VideataIniziale(1)
        End If
    End Sub

    Public Sub VideataIniziale(ByVal SettaFocus As Integer)
        ' The loop starts at 1, so page 0 is the only page left enabled.
        For i As Integer = 1 To TabControl1.zPages.Count - 1
            TabControl1.zPages(i).zEnabled = False
        Next
        TabControl1.SelectedIndex = 0
        TabInserimentoDati.zText = ""
        ' NprotEst keeps the focus for any SettaFocus value other than 1, including 2.
        NprotEst.Focus()
        If SettaFocus = 1 Then
            PNuovo.Focus()
        End If
        If SettaFocus = 2 Then
            NprotEst.Focus()
        End If
    End Sub

    Private Sub AnnoX_Trovato(ByVal ID As Long, Descr As String, CampoIngresso As String) Handles AnnoX.Trovato
        ' DataR is recomputed from the chosen year before the protocol lookup is rebuilt.
        DataR = FunzioniComuni.SettaDatarInAnnox_Trovato(CInt(AnnoX.Value))
        SettaRecordSourceNProtX()
    End Sub

    Private Sub APX_Trovato(ByVal ID As Long, Descr As String, CampoIngresso As String)
        SettaRecordSourceNProtX()
    End Sub
End Class
