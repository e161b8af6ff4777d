' Form for choosing a non-VAT or prima nota registration by year, register, protocol number or
' registration number, then starting a new one or opening an existing one. On load it opens the
' connection, presets the year and shows the start page. The lookup fields share one query and
' clear one another as the selection changes. Both PNuovo and PApri set NuovoDoc before calling
' SettaDati. Closing the form or returning to the first tab goes through MsgDocApertoX, which can
' cancel. Otherwise the three table objects are disposed.
Imports BrariZa
Imports MdbSQL
Imports GeneralCls

Partial Public Class RegistrazioniPrimaNota
    Inherits System.Windows.Forms.Form

    Private Sub RegistrazioniPrimaNota_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        McHelp1.zCaption = "clicca qui per istruzioni su " & Me.Text
        ' The connection opens first because every later step in this handler passes through db.
        db.Open(EN, DbDitta.StrConn, Start, Me, Nothing, False, False)
        Ge.SettaDbSuTuttiGliRt(Me, db)
        GrigliaRigheMov.Db = db
        ' The default year is the anni row whose predef column equals -1.
        AnnoX.Value = db.RicTabN("anni", "anno", New Object() {"predef", -1})
        RIvaX.Value = ""
        ' Only after the default year: under Mono the focus this moves leaves a field already filled.
        VideataIniziale(1)
        InfoLicN1.Visible = False
        If Not Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.WinCoge_prec100) Then
            VisualizzInfoLicSeNonCeNessunaLicenza(InfoLicN1)
        End If
        ' Val returns 0 for an empty or non-numeric INI value, so the flag is True only for a
        ' nonzero number.
        ByteFattXmlNelDB = Val(Ge.ReadINIfile(db, "Varie", "ByteFattXmlNelDB", "")) <> 0
    End Sub
    ''' <summary>
    ''' Confirmation applies only while page 1 is selected. A result of 1 from MsgDocApertoX cancels
    ''' the close and skips both disposal and db.mClose.
    ''' </summary>
    Private Sub RegistrazioniPrimaNota_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If TabControl1.SelectedIndex = 1 Then
            If MsgDocApertoX(TabInserimentoDati.zText, Me.Text) = 1 Then e.Cancel = True : Exit Sub
            TaInte.Dispose() : TaRigheMov.Dispose() : TarighePag.Dispose()
        End If
        db.mClose()
    End Sub
    ''' <summary>
    ''' Going back to the start page uses the same confirmation. A refusal reselects the data page;
    ''' an acceptance disposes the tables, rolls back the pending transaction and resets the screen.
    ''' </summary>
    Private Sub TabControl1_AfterSwitchPages(ByVal sender As Object, ByVal e As McTab.AfterSwitchPagesEventArgs) Handles TabControl1.AfterSwitchPages
        If TabControl1.SelectedPage Is TabNuovoApri Then
            If MsgDocApertoX(TabInserimentoDati.zText, Me.Text) = 1 Then TabControl1.SelectedPage = TabInserimentoDati : Exit Sub
            TaInte.Dispose() : TaRigheMov.Dispose() : TarighePag.Dispose()
            db.TransactionRollback()
            VideataIniziale(1)
        End If
    End Sub
    ''' <summary>
    ''' Every page after index 0 is disabled, so editing can only begin again through PNuovo or
    ''' PApri. NprotEst always gets focus first. SettaFocus 1 then moves it to pNuovo, 2 keeps
    ''' NprotEst, and any other value leaves it on NprotEst.
    ''' </summary>
    Sub VideataIniziale(ByVal SettaFocus As Integer)
        For I As Integer = 1 To TabControl1.zPages.Count - 1
            TabControl1.zPages(I).zEnabled = False
        Next
        TabControl1.SelectedIndex = 0
        TabInserimentoDati.zText = ""
        NprotEst.Focus()
        If SettaFocus = 1 Then pNuovo.Focus()
        If SettaFocus = 2 Then NprotEst.Focus()
    End Sub

    Private Sub AnnoX_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles AnnoX.Trovato
        ' The year drives DataR, and SettaRecordSourceNProtX rebuilds the lookups, which also
        ' clears the selection fields.
        DataR = SettaDatarInAnnox_Trovato(AnnoX.Value)
        Call SettaRecordSourceNProtX()
    End Sub

    ''' <summary>
    ''' Entering the register field clears the protocol and registration, so values picked for
    ''' another register are not kept.
    ''' </summary>
    Private Sub RIvaX_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles RIvaX.Enter
        NprotX.Value = ""
        ArticoloX.Value = ""
        LabelDescrArt.zText = ""
    End Sub
    Private Sub RIvaX_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles RIvaX.Trovato
        If RIvaX.Value = "" Then Exit Sub
    End Sub

    Private Sub SettaRecordSourceNProtX()
        NprotEst.Value = ""
        NprotX.Value = ""
        ArticoloX.Value = ""
        LabelDescrArt.zText = ""
        NprotX.zTitolo = "Ricerca movimenti non iva-primanota  per N.protocollo"
        ' NprotX and ArticoloX get the same filter: matching riva and anno, with an empty tipodoc.
        NprotX.zRecordSource = "select * from zArticoliNonIva where " & Ge.Cw("riva", "=", RIvaX.Value) & " and " & Ge.Cw("anno", "=", AnnoX.Value) & " and " & Ge.Cw("tipodoc", "=", "")
        ArticoloX.zTitolo = "Ricerca registrazioni non iva, prima nota e varie per N.registrazione"
        ArticoloX.zRecordSource = "select * from zArticoliNonIva where " & Ge.Cw("riva", "=", RIvaX.Value) & " and " & Ge.Cw("anno", "=", AnnoX.Value) & " and " & Ge.Cw("tipodoc", "=", "")
        UltimaRegistrazione(RIvaX.Value, "", AnnoX.Value, "", ArticoloX.Value, NprotX.Value, NprotEst.Value, db)
        ' The range lookups copy the NprotX title and source, so both ends search the same rows.
        RiprotDaNProt.zTitolo = NprotX.zTitolo : RiprotDaNProt.zRecordSource = NprotX.zRecordSource
        RiprotAaNProt.zTitolo = NprotX.zTitolo : RiprotAaNProt.zRecordSource = NprotX.zRecordSource
    End Sub

    Private Sub NprotEst_zKeyUp1(ByVal sender As Object, ByVal e As System.EventArgs) Handles NprotEst.zKeyUp
        ArticoloX.Value = ""
        NprotX.Value = ""
        LabelDescrArt.zText = ""
        ' Each key release clears the dependent fields before NprotEstzKeyUp1 works from the typed
        ' value.
        NprotEstzKeyUp1(RIvaX.Value, "", AnnoX.Value, NprotEst.Value, "", ArticoloX.Value, NprotX.Value, LabelDescrArt.zText, db)
    End Sub
    Private Sub NprotEst_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles NprotEst.zLeave
        ' When ArticoloX is 0, meaning no registration is selected, NprotEst is blanked.
        If ArticoloX.Value = 0 Then NprotEst.Value = ""
    End Sub
    Private Sub NprotX_zIDgriglia(ByVal ID As Long) Handles NprotX.zIDgriglia
        NprotXzIDgriglia(ID, ArticoloX.Value, NprotX.Value, NprotEst.Value, db)
    End Sub

    Private Sub NprotX_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles NprotX.Trovato
    End Sub

    Private Sub ArticoloX_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles ArticoloX.Trovato
        ArticoloXTrovato(ID, ArticoloX.Value, AnnoX.Value, "", RIvaX.Value, "", NprotX.Value, NprotEst.Value, LabelDescrArt.zText, db)
    End Sub

    Private Sub PNuovo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pNuovo.Click
        CausaleArt.Enabled = True
        Dim MsgLic As String = "" : Dim Err As Boolean
        ' A non-empty MsgLic is shown even when Err is False. A True Err stops the handler before
        ' NuovoDoc changes.
        Err = SegnalaOltre100Articoli(db, Me.Name, GeneralCls.GeneralCls.TipiLic.WinCoge_prec100, "", "", False, MsgLic)
        If MsgLic <> "" _
             Then MsgBox(MsgLic, MsgBoxStyle.Information)
        If Err Then Exit Sub
        NuovoDoc = True
        SettaDati()
    End Sub

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        pNuovo.PerformClick()
    End Sub

    Private Sub PApri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PApri.Click
        CausaleArt.Enabled = True
        ' A locked articoli row for this Articolo and year blocks opening, and NuovoDoc keeps its
        ' previous value.
        If db.TestLockTabella("Select * from articoli where " & Ge.Cw("Articolo", "=", ArticoloX.Value) & " and " & Ge.Cw("anno", AnnoX.Value)) _
        Then MsgBox("Registrazione già aperta da altro utente", MsgBoxStyle.Information) : Exit Sub
        ' False tells SettaDati that an existing registration is being opened, not a new one.
        NuovoDoc = False
        SettaDati()
    End Sub


End Class
