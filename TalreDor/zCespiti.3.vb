' Runs a form for finding, creating and editing asset records in the Cespiti table, along with
' their movement rows. On load it opens the connection, reads the auto-coding and
' last-printed-year settings, and checks licences. PNuovo or PApri sets NuovoDoc and calls
' SettaDati, which starts a transaction unless OperazAutomInCorso is set, opens TaInte and
' TaRigheMov, and moves to the data-entry tab. Returning to TabNuovoApri or closing the form asks
' MsgDocApertoX first; a result of 1 keeps the record open, and any other result disposes both
' recordsets.
Imports MdbSQL
Imports GeneralCls
Imports MpuRe2

Partial Public Class zCespiti
    Inherits System.Windows.Forms.Form

    Private Sub zCespiti_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        McHelp1.zCaption = "clicca qui per istruzioni su " & Me.Text

        db.Open(EN, DbDitta.StrConn, Start, Me, Nothing, False, False)
        Ge.SettaDbSuTuttiGliRt(Me, db)
        GrigliaRigheX.Db = db
        VideataIniziale(1)

        Rt1.zRecordSource = ("select * from ZCespiti")
        Rt1.zTitolo = "Ricerca Cespiti"
        LabelDescrizioneInDettaglio.zText = ""

        ' A missing setting is treated as a first run: auto-coding is turned on and a code length
        ' of 4 is stored.
        Dim obj As Object = Ge.ReadINIfile(db, "ImpostazioniVarie", "CodificaAutoCespiti", "")
        If obj = "" Then
            CodificaAutoCespiti.Value = True
            Ge.WriteINIfile(db, "ImpostazioniVarie", "CodificaAutoCespiti", Val(CodificaAutoCespiti.Value))
            CodificaAutoCespitiLunCod.Value = 4
            Ge.WriteINIfile(db, "ImpostazioniVarie", "CodificaAutoCespitiLunCod", Val(CodificaAutoCespitiLunCod.Value))
        Else
            CodificaAutoCespiti.Value = Val(obj)
        End If

        ' The length is always read back from the stored settings, so on a first run it returns
        ' the 4 just written; if no length is stored, Val("") gives 0.
        CodificaAutoCespitiLunCod.Value = Val(Ge.ReadINIfile(db, "ImpostazioniVarie", "CodificaAutoCespitiLunCod", ""))


        Dim UltAnnoStampato As Integer
        ' Val gives 0 when the key is missing, so 0 is shown as never printed.
        UltAnnoStampato = Val(Ge.ReadINIfile(db, "ImpostazioniVarie", "CespitiUltAnnoStampatoDefinitivo", ""))
        If UltAnnoStampato <> 0 Then
            LabelUltAnno.Text = UltAnnoStampato.ToString
        Else
            LabelUltAnno.Text = "mai stampato"
        End If

        Rt1.zSt = New MpuRe2.Mpu()

        InfoLicN1.Visible = False
        If Not Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.QualsiasiLicenza) Then
            FunzioniComuni.VisualizzInfoLicSeNonCeNessunaLicenza(InfoLicN1)
        Else
            If Not Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.CespitiAmmortizzabili) Then
                InfoLicN1.zText = "Per utilizzare la funzione Cespiti Ammortizzabili occorre"
                InfoLicN1.zText &= ControlChars.NewLine & "la licenza opzionale 'Cespiti Ammortizzabili'"
                InfoLicN1.zText &= ControlChars.NewLine & "oppure il pacchetto FULL"
                InfoLicN1.Visible = True
            End If
        End If

        ' This is derived from the label text, so a last printed year of 2020 sets both automatic
        ' years to 2021.
        If LabelUltAnno.Text <> "mai stampato" Then
            AnnoCalcAut.Value = Val(LabelUltAnno.Text) + 1
            AnnoEliminAut.Value = Val(LabelUltAnno.Text) + 1
        End If
    End Sub

    Private Sub zCespiti_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The unsaved-document prompt is only shown when the page at index 1 is selected;
        ' db.mClose runs whenever closing is not cancelled.
        If TabControl1.SelectedIndex = 1 Then
            If MsgDocApertoX(TabInserimentoDati.zText, Me.Text) = 1 Then
                e.Cancel = True
                Exit Sub
            Else
                TaInte.Dispose()
                TaRigheMov.Dispose()
            End If
        End If

        db.mClose()
    End Sub

    Private Sub TabControl1_AfterSwitchPages(ByVal sender As Object, ByVal e As BrariZa.McTab.AfterSwitchPagesEventArgs) Handles TabControl1.AfterSwitchPages
        If TabControl1.SelectedPage Is TabNuovoApri Then
            If MsgDocApertoX(TabInserimentoDati.zText, Me.Text) = 1 Then
                TabControl1.SelectedPage = TabInserimentoDati
                Exit Sub
            Else
                TaInte.Dispose()
                TaRigheMov.Dispose()
                ' The rollback is skipped during automatic operations, matching SettaDati, which
                ' only begins a transaction when none is running.
                If OperazAutomInCorso = False Then db.TransactionRollback()
                VideataIniziale(1)
            End If
        End If
    End Sub

    Sub VideataIniziale(SettaFocus As Integer)
        Dim k As Integer
        ' The loop starts at 1, so page 0 stays enabled and every later page is disabled.
        For k = 1 To TabControl1.zPages.Count - 1
            TabControl1.zPages.Item(k).zEnabled = False
        Next
        TabControl1.SelectedPage = TabNuovoApri
        TabInserimentoDati.zText = ""
        ' Any value other than 1, such as the 2 passed from SettaDati's early exits, leaves the
        ' focus where it is.
        If SettaFocus = 1 Then PNuovo.Focus()

    End Sub

    Private Sub PNuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PNuovo.Click
        Dim msg As String = ""
        Dim CsOltre100Art As Boolean
        ' The message is shown whether or not the limit blocks creation; only a True result stops
        ' the new record.
        CsOltre100Art = FunzioniComuni.SegnalaOltre100Articoli(db, Me.Name, GeneralCls.GeneralCls.TipiLic.CespitiAmmortizzabili, "", "", False, msg)
        If msg <> "" Then
            MsgBox(msg, MsgBoxStyle.Information Or MsgBoxStyle.OkOnly)
        End If
        If CsOltre100Art = True Then
            Exit Sub
        End If

        NuovoDoc = True
        SettaDati()
        ' The code is assigned after SettaDati has loaded the blank record into the form, so it
        ' replaces the empty Cod value.
        Cod.Value = FunzioniComuni.AssegnaCodiceCespite(db)
    End Sub

    Private Sub PApri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PApri.Click
        Dim Sql As String = "Select * from Cespiti where " & Ge.Cw("COD", "=", Rt1.Value)

        ' A record locked by another user is refused before any transaction is started.
        If db.TestLockTabella(Sql) = True Then
            MsgBox("Cespite " + Rt1.Value + " già aperto da altro utente", MsgBoxStyle.Information)
            Exit Sub
        End If

        NuovoDoc = False
        SettaDati()

    End Sub

    Sub SettaDati()
        If OperazAutomInCorso = False Then db.TransactionBegin()

        If NuovoDoc = True Then
            ' The 1=0 condition opens an empty result, which gives the table structure for AddNew
            ' without reading any rows.
            TaInte.Open(db, "Select * from Cespiti where 1=0", True, "", Nothing, False, False, Nothing, 30)
            TaInte.AddNew()
            TabInserimentoDati.zText = " NUOVO CESPITE"
        Else
            TaInte.Open(db, "Select * from Cespiti where " & Ge.Cw("COD", "=", Rt1.Value), True, "", Nothing, False, False, Nothing, 30)
            ' On a missing record, TaInte is released and the screen is reset before the
            ' transaction started above is rolled back.
            If TaInte.NoMatch Then
                MsgBox("Cespite non esistente", MsgBoxStyle.Information)
                TaInte.Dispose()
                VideataIniziale(2)
                db.TransactionRollback()
                Exit Sub
            End If
            ' A record flagged fisso can only be opened further when Ge.DaNoi is True; otherwise
            ' it is handled like a missing record.
            If db.RicTabN("Cespiti", "fisso", "cod", Rt1.Value) = True Then
                MsgBox("Impossibile modificare Cespite  fisso", MsgBoxStyle.Information)
                If Ge.DaNoi = False Then
                    TaInte.Dispose()
                    VideataIniziale(2)
                    db.TransactionRollback()
                    Exit Sub
                End If
            End If
            TabInserimentoDati.zText = " - MODIFICA CESPITE " + Rt1.Value
        End If


        TabInserimentoDati.zEnabled = True
        TabControl1.SelectedPage = TabInserimentoDati
        TabControlInserimentoDati.SelectedPage = TabDati1
        ' The fields are loaded first because the grid and movement queries below read COD from
        ' TaInte, and Descrizione must be filled before it is appended to the tab text.
        TaInte.CaricaDati(Me)

        GrigliaRigheX.zRecordSource = "SELECT * from R_zMovCesp_r  where " & Ge.Cw("COD", "=", TaInte.Field("COD").value) & " order by anno,cau,POSI"
        GrigliaRigheX.zTabTemp = "MovCesp_r"
        GrigliaRigheX.McRefresh1(False)


        TaRigheMov.Open(db, "select * from MovCesp_r  where " & Ge.Cw("COD", "=", TaInte.Field("COD").value) & " order by posi", False, "", Nothing, False, False, Nothing, 30)

        TabInserimentoDati.zText = TabInserimentoDati.zText + " " + Descrizione.Value

        If Ge.DaNoi = False Then Fisso.Visible = False

        If NuovoDoc = True Then
            DataEntrInFunz.Value = Now
            Cod.Focus()
        Else
            PConferma.Focus()
        End If

        ' The summary is rebuilt from UltAnno only after the record and its movement rows are
        ' loaded.
        RiepilogoAmm(True, UltAnno.Value, 0, 0, 0, 0, 0, 0, 0, "")

        FrameRigaX.Visible = False
        GrigliaSkCesp.Enabled = True
        GrigliaSkCesp.ForeColor = Color.Black
    End Sub

    Private Sub Rt1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Rt1.LostFocus
        If Rt1.Value = "" Then LabelDescrizioneInDettaglio.zText = ""
    End Sub

    Private Sub Rt1_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles Rt1.Trovato
        ' The extended description is looked up by the code currently in Rt1.
        LabelDescrizioneInDettaglio.zText = db.RicTabN("Cespiti", "descrizioneestesa", "cod", Rt1.Value)
    End Sub


End Class
