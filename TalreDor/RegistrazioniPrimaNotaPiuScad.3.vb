' Drives a combined journal-entry-plus-due-dates form: a year, a register and a protocol or
' registration number pick an existing entry, or the user starts a new one, and both paths end in
' SettaDati with NuovoDoc telling it which case applies. Load opens the shared db connection that
' every lookup, lock test and rollback reuses, and closing the form is the only place it is
' closed. VideataIniziale returns the form to its search page, and it runs on load and whenever
' the user switches back to that page. Lookup controls are chained: changing the year or register
' clears the dependent numbers and rebuilds their queries.
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports MdbSQL
Imports MdbSQL.Mengine
Imports MdbSQL.Recordset
Imports MdbSQL.MErrore
Imports MdbSQL.Mdb
Imports MdbSQL.Campo
Imports MdbSQL.MCampi
Imports BrariZa.Controlli
Imports TalreDor.FunzioniComuni
Imports GeneralCls.GeneralCls
Imports System.Web.Script.Serialization

Partial Public Class RegistrazioniPrimaNotaPiuScad
    Inherits System.Windows.Forms.Form

    Private Sub RegistrazioniPrimaNotaPiuScad_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        McHelp1.zCaption = "clicca qui per istruzioni su " & Me.Text

        db.Open(EN, FunzioniComuni.DbDitta.StrConn, My.Forms.Start, Me, Nothing, False, False)
        ' Runs right after the connection opens, before any query below filters on the DaForm
        ' column.
        ScadenzePagamentiHelper.AssicuraCampoDaForm(db)

        'Se è stato impostato il campo Edito solo a quelli mascherati li setto in sola visualizzaz
        Ge.SettaDbSuTuttiGliRt(Me, db)

        GrigliaRigheMov.Db = db

        ' Takes the year whose predef flag is -1 as the default.
        AnnoX.Value = db.RicTabN("anni", "anno", "predef", -1)
        RIvaX.Value = ""

        ' Only after the default year: under Mono the focus this moves leaves a field already filled.
        VideataIniziale(1)

        ' Ant and AntFatt are checked for Nothing before use, so the handler tolerates their
        ' absence; both start hidden.
        If Not Ant Is Nothing Then
            Ant.Visible = False 'Default
            Ant.Value = False  'Default
        End If

        If Not AntFatt Is Nothing Then
            AntFatt.Visible = False 'Default
        End If

        InfoLicN1.Visible = False
        If Not Ge.LicenzaValida(TipiLic.GM_RIAL) Then
            VisualizzInfoLicSeNonCeNessunaLicenza(InfoLicN1)
        End If


        ' Any non-zero numeric INI value turns the flag on; an empty or non-numeric value gives
        ' Val 0, so False.
        ByteFattXmlNelDB = Val(Ge.ReadINIfile(db, "Varie", "ByteFattXmlNelDB", "")) <> 0

    End Sub

    Private Sub RegistrazioniPrimaNotaPiuScad_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Index 1 is the data-entry tab; only there can an entry still be open and holding table
        ' adapters.
        If TabControl1.SelectedIndex = 1 Then
            ' A return of 1 means the user chose to stay on the open entry, so the close is
            ' cancelled before anything is disposed.
            If MsgDocApertoX(TabInserimentoDati.zText, Me.Text) = 1 Then 'msg + jmp
                e.Cancel = True
                Exit Sub
            End If

            TaInte.Dispose()
            TaRigheMov.Dispose()
            TarighePag.Dispose()
        End If

        db.mClose()

    End Sub

    ''' <summary>
    ''' Leaving an open entry for the search page discards it: adapters are disposed and the pending
    ''' transaction is rolled back.
    ''' </summary>
    Private Sub TabControl1_AfterSwitchPages(ByVal sender As System.Object, ByVal e As BrariZa.McTab.AfterSwitchPagesEventArgs) Handles TabControl1.AfterSwitchPages

        If Not TabControl1.SelectedPage Is TabNuovoApri Then Exit Sub

        If MsgDocApertoX(TabInserimentoDati.zText, Me.Text) = 1 Then 'msg + jmp
            TabControl1.SelectedPage = TabInserimentoDati
            Exit Sub
        End If

        TaInte.Dispose()
        TaRigheMov.Dispose()
        TarighePag.Dispose()

        db.TransactionRollback()

        VideataIniziale(1)

    End Sub
    ''' <summary>
    ''' SettaFocus 1 ends on pNuovo, 2 on NprotEst; any other value still leaves focus on NprotEst
    ''' from the unconditional call.
    ''' </summary>
    Public Sub VideataIniziale(ByVal SettaFocus As Integer)

        ' Starts at 1, so only page 0, the search page, stays enabled.
        For i As Integer = 1 To TabControl1.zPages.Count - 1
            TabControl1.zPages(i).zEnabled = False
        Next

        TabControl1.SelectedIndex = 0
        TabInserimentoDati.zText = ""

        NprotEst.Focus()

        If SettaFocus = 1 Then pNuovo.Focus()
        If SettaFocus = 2 Then NprotEst.Focus()

    End Sub


    Private Sub AnnoX_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles AnnoX.Trovato

        ' A new year changes DataR and therefore the set of searchable entries.
        DataR = SettaDatarInAnnox_Trovato(AnnoX.Value)
        SettaRecordSourceNProtX()

    End Sub

    Private Sub RIvaX_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles RIvaX.Enter
        NprotX.Value = ""
        ArticoloX.Value = ""
        LabelDescrArt.zText = ""
    End Sub

    Private Sub RIvaX_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles RIvaX.Trovato

        ' An empty register leaves the existing lookup queries untouched.
        If RIvaX.Value = "" Then
            GoTo exitpt
        End If

        SettaRecordSourceNProtX()

exitpt:

    End Sub
    ''' <summary>
    ''' Resets the number fields and rebuilds both lookups for the chosen register and year, then
    ''' fills the fields with the latest registration.
    ''' </summary>
    Private Sub SettaRecordSourceNProtX()
        Dim s As String

        NprotEst.Value = ""
        NprotX.Value = ""
        ArticoloX.Value = ""
        LabelDescrArt.zText = ""

        ' ISNULL maps a missing DaForm to 0, so only entries whose DaForm equals DaFormPiuScad are
        ' offered; with DaFormPiuScad = 3 the test reads DaForm,0)=3.
        s = " and nreg in (select Articolo from Articoli where ISNULL(DaForm,0)=" & DaFormPiuScad.ToString & ")"

        NprotX.zTitolo = "Ricerca Prima nota + scadenze per N.protocollo"
        ' tipodoc must be empty, which keeps these lookups to entries with no document type.
        NprotX.zRecordSource = "select * from zArticoliNonIva where " & Ge.Cw("riva", "=", RIvaX.Value) & " and " & Ge.Cw("anno", "=", AnnoX.Value) & " and " & Ge.Cw("tipodoc", "=", "") & s

        ArticoloX.zTitolo = "Ricerca Prima nota + scadenze per N.registrazione"
        ArticoloX.zRecordSource = "select * from zArticoliNonIva where " & Ge.Cw("riva", "=", RIvaX.Value) & " and " & Ge.Cw("anno", "=", AnnoX.Value) & " and " & Ge.Cw("tipodoc", "=", "") & s

        UltimaRegistrazione(RIvaX.Value, "", AnnoX.Value, "", ArticoloX.Value, NprotX.Value, NprotEst.Value, db)

        ' The reprotocol range lookups mirror the protocol lookup, so they must be set after
        ' NprotX is rebuilt.
        RiprotDaNProt.zTitolo = NprotX.zTitolo
        RiprotDaNProt.zRecordSource = NprotX.zRecordSource

        RiprotAaNProt.zTitolo = NprotX.zTitolo
        RiprotAaNProt.zRecordSource = NprotX.zRecordSource

    End Sub
    Private Sub NprotEst_zKeyUp1(ByVal sender As Object, ByVal e As System.EventArgs) Handles NprotEst.zKeyUp

        ArticoloX.Value = ""
        NprotX.Value = ""
        LabelDescrArt.zText = ""

        ' Fields are cleared first so a key that matches nothing leaves no number from the
        ' previous match.
        NprotEstzKeyUp1(RIvaX.Value, "", AnnoX.Value, NprotEst.Value, "", ArticoloX.Value, NprotX.Value, LabelDescrArt.zText, db)

    End Sub


    Private Sub NprotEst_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles NprotEst.zLeave

        '"Protocollo estero già codificato"
        If ArticoloX.Value = 0 Then
            ' ArticoloX at 0 means the typed external protocol matched no registration, so it is
            ' cleared on leaving.
            NprotEst.Value = ""
        End If

    End Sub

    Private Sub NprotX_zIDgriglia(ByVal ID As Long) Handles NprotX.zIDgriglia

        NprotXzIDgriglia(ID, ArticoloX.Value, NprotX.Value, NprotEst.Value, db)

    End Sub
    Private Sub NprotX_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles NprotX.Trovato
    End Sub

    Private Sub ArticoloX_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles ArticoloX.Trovato

        ArticoloXTrovato(ID, ArticoloX.Value, AnnoX.Value, "", RIvaX.Value, "", NprotX.Value, NprotEst.Value, LabelDescrArt.zText, db)

    End Sub
    Private Sub PNuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pNuovo.Click

        CausaleArt.Enabled = True

        Dim Msg As String = ""

        ' Msg may be filled even when the limit is not exceeded, so it is shown independently of
        ' Oltre100.
        Dim Oltre100 As Boolean = SegnalaOltre100Articoli(db, Me.Name, TipiLic.GM_RIAL, "", "", False, Msg)
        If Msg <> "" Then
            MsgBox(Msg, MsgBoxStyle.Information)
        End If
        If Oltre100 Then
            Exit Sub
        End If

        NuovoDoc = True

        SettaDati()

    End Sub
    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        pNuovo.PerformClick()
    End Sub

    Private Sub PApri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PApri.Click

        CausaleArt.Enabled = True

        ' Refuses to open the entry for this number and year while another user holds a lock on
        ' its articoli row.
        If db.TestLockTabella("Select * from articoli where " & Ge.Cw("Articolo", "=", ArticoloX.Value) & " and " & Ge.Cw("anno", AnnoX.Value)) Then 'msg ok/annulla
            MsgBox("Registrazione già aperta da altro utente", MsgBoxStyle.Information)
            Exit Sub
        End If

        NuovoDoc = False

        SettaDati()

    End Sub

End Class
