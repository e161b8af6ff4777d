' Lets the user mark rows of the TmpCertifRiten table, either one at a time by clicking a row in
' GrigliaMov or all at once for every row the grid's record source returns. On load the form opens
' the shared db connection and binds the lookup controls to it. It then sets defaults (year,
' register 3, bank and causale from stored settings, date range) and checks licences; closing the
' form closes that connection. The value "X" in Selezionato is the shared state that the row click
' and the bulk buttons change. After each change the grid is refreshed.
Imports BrariZa
Imports MdbSQL
Partial Public Class CertifCU
    Inherits System.Windows.Forms.Form

    Private Sub CertifCU_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.McHelp1.zCaption = "clicca qui per istruzioni su " & Me.Text
        ' The connection must be open before SettaDbSuTuttiGliRt and every RicTabN or ReadINIfile
        ' call below, since they all read through db.
        db.Open(EN, DbDitta.StrConn, Start, Me, Nothing)
        Me.OggettoTab.SelectedPage = Me.TabCU
        Me.Ge.SettaDbSuTuttiGliRt(Me, db)

        ' Takes the anno of the anni row whose predef column equals -1.
        Me.AnnoX.Value = db.RicTabN("anni", "anno", "predef", -1)
        Me.RIvaX.Value = "3"
        Me.ContoBancaCertifCU.Value = Me.Ge.ReadINIfile(db, "CertifCU", "Banca")
        Me.CausaleCertifCU.Value = Me.Ge.ReadINIfile(db, "CertifCU", "Causale")
        ' Order, key field and db are set on the grid before AzzeraGrigliaMov runs on it.
        Me.GrigliaMov.ZOrderBy = "ID"
        Me.GrigliaMov.zNomeCampoIngresso = "ID"
        Me.GrigliaMov.Db = db
        Me.AzzeraGrigliaMov()

        Me.OptTutte.Checked = True

        Start.Riduci_Click(Nothing, Nothing)

        Me.CalcoloSoggRitPerDifferenza.Value = True

        Me.DaData.Value = Ge.Dt010180
        Me.AaData.Value = Now

        Me.InfoLicN1.Visible = False
        ' With none of the Full, Professional or SemiEnterprise licences, the info panel is shown
        ' and Load stops here, so the CU-licence check below never runs. With one of them, a
        ' missing CU licence only shows a message and the form stays usable.
        If Not Me.Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.nFull) And
           Not Me.Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.nProfessional) And
           Not Me.Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.nSemiEnterprise) Then

            VisualizzInfoLicSeNonCeNessunaLicenza(Me.InfoLicN1)
            Exit Sub
        End If

        If Not Me.Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.nCertificazioneUnica) Then
            Me.InfoLicN1.zText = "Per utilizzare la funzione per generare le disposizioni di incasso occorre"
            Me.InfoLicN1.zText &= vbCrLf & "la licenza opzionale 'CU certificazione unica'"
            Me.InfoLicN1.zText &= vbCrLf & "oppure il pacchetto FULL"
            Me.InfoLicN1.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Releases the connection opened in Load.
    ''' </summary>
    Private Sub CertifCU_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.db.mClose()
    End Sub
    Private Sub CertifCU_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.PAggiorna.Focus()
    End Sub

    Private Sub AnnoX_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) _
    Handles AnnoX.Trovato
        Me.Dt.Value = SettaDatarInAnnox_Trovato(CInt(Me.AnnoX.Value))
    End Sub

    Private Sub RIvaX_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) _
    Handles RIvaX.Trovato
        Dim TipoReg As String

        TipoReg = db.RicTabN("REGISTRIIVA", "TIPO", "COD", Me.RIvaX.Value)
        ' Registers of type 08 or 08A only show a warning and leave CFP unchanged; any other
        ' register copies its cfp code into CFP.
        If TipoReg = "08" Or TipoReg = "08A" Then
            MsgBlu(Me.RIvaX, "Registro " + Me.RIvaX.Value + ": è un registro fittizio per le fatture in sospensione iva", Me)
        Else
            Me.CFP.Value = db.RicTabN("registriIva", "cfp", "cod", Me.RIvaX.Value)
        End If
    End Sub

    Private Sub CFP_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) _
    Handles CFP.Trovato
        CFPTrovato(Me.CFP.Value, Me.Conto, True)
    End Sub

    Private Sub Conto_zBinocolo() Handles Conto.zBinocolo
        ContoZbinocolo(Me.Conto, True)
    End Sub

    ''' <summary>
    ''' Toggles Selezionato between "X" and "" for the clicked ID. In F24 mode, rows with
    ''' RitGiaVersata are refused, with a message that depends on whether ImpRit is nonzero, and so
    ''' are Forfettario rows. CU mode toggles without these checks.
    ''' </summary>
    Private Sub GrigliaMov_Trovato(ByVal ID As Long) Handles GrigliaMov.Trovato
        Dim RsTmp As Recordset

        RsTmp = New Recordset

        If Me.OptF24.Checked Then
            RsTmp.Open(db, "select * from TmpCertifRiten where " & Me.Ge.Cw("id", "=", ID))
            If RsTmp.NoMatch = False Then
                ' Each refusal exits the sub early, so the total and the grid are not refreshed.
                If RsTmp!RitGiaVersata.Value = True Then
                    If RsTmp!ImpRit.Value <> 0 Then
                        MsgBox("Impossibile selezionare questa fattura: Ritenuta già versata", MsgBoxStyle.Exclamation)
                        RsTmp.Dispose()
                        Exit Sub
                    Else
                        MsgBox("Impossibile selezionare questa fattura: non bisogna versare ritenuta", MsgBoxStyle.Exclamation)
                        RsTmp.Dispose()
                        Exit Sub
                    End If
                ElseIf RsTmp!Forfettario.Value = True Then
                    MsgBox("Impossibile selezionare questa fattura: Si tratta di un soggetto forfettario", MsgBoxStyle.Exclamation)
                    RsTmp.Dispose()
                    Exit Sub
                Else
                    If RsTmp!Selezionato.Value = "" Then
                        RsTmp!Selezionato.Value = "X"
                    Else
                        RsTmp!Selezionato.Value = ""
                    End If
                    RsTmp.Update()
                End If
            Else
                MsgBox("TmpCertifRiten: NON TROVO ID " & ID.ToString)
            End If
            RsTmp.Dispose()

            ' The total is rebuilt from zero over every marked row, not adjusted by the clicked
            ' row. For example, marked rows with imprit 100 and 50 give 150, including rows marked
            ' by pSelezionaTutto.
            Me.TotRitenute.Value = 0
            RsTmp.Open(db, "select * from TmpCertifRiten where " & Me.Ge.Cw("Selezionato", "=", "X"))
            Do Until RsTmp.NoMatch
                Me.TotRitenute.Value += RsTmp!imprit.Value
                RsTmp.MoveNext()
            Loop
            RsTmp.Dispose()
        End If

        If Me.OptCU.Checked = True Then
            RsTmp.Open(db, "select * from TmpCertifRiten where " & Me.Ge.Cw("id", "=", ID))
            If RsTmp.NoMatch = False Then
                If RsTmp!Selezionato.Value = "" Then
                    RsTmp!Selezionato.Value = "X"
                Else
                    RsTmp!Selezionato.Value = ""
                End If
                RsTmp.Update()
            Else
                MsgBox("TmpCertifRiten: NON TROVO ID " & ID.ToString)
            End If
            RsTmp.Dispose()
        End If


        ' Refresh first, then reposition on the clicked ID so the highlighted row stays where the
        ' user clicked.
        Me.GrigliaMov.McRefresh1(False)
        Me.GrigliaMov.Posiziona(ID, "ID")
    End Sub

    ''' <summary>
    ''' Sets "X" on every row the grid's current record source returns, one UpDtTabN per ID. The F24
    ''' checks of GrigliaMov_Trovato are not applied here, and TotRitenute is not recomputed.
    ''' </summary>
    Private Sub pSelezionaTutto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pSelezionaTutto.Click
        Dim Rs As Recordset

        Cursor = Cursors.WaitCursor

        Rs = New Recordset
        Rs.Open(db, GrigliaMov.ZRecordSource)
        Do Until Rs.NoMatch
            db.UpDtTabN("TmpCertifRiten", "Selezionato", "X", "ID", Rs!Id.Value)
            Rs.MoveNext()
        Loop
        Rs.Dispose()

        Me.GrigliaMov.McRefresh1(False)

        Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Same walk over the grid's record source, clearing Selezionato on each returned ID;
    ''' TotRitenute is left unchanged.
    ''' </summary>
    Private Sub pDeSelezionaTutto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pDeSelezionaTutto.Click
        Dim Rs As Recordset

        Cursor = Cursors.WaitCursor

        Rs = New Recordset
        Rs.Open(db, GrigliaMov.ZRecordSource)
        Do Until Rs.NoMatch
            db.UpDtTabN("TmpCertifRiten", "Selezionato", "", "ID", Rs!Id.Value)
            Rs.MoveNext()
        Loop
        Rs.Dispose()

        Me.GrigliaMov.McRefresh1(False)

        Cursor = Cursors.Default

    End Sub

End Class
