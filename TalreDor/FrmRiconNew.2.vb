' Drives a bank reconciliation form. On load it opens the company database, hands it to the grids
' and lookup controls, decides from the licences whether the form runs in trial mode, and restores
' the last bank used. Choosing a bank or a fiscal year fills the account, the IBAN and the date
' range, then reloads both the bank-movement grid and the accounting-registration grid. Changing
' either date reloads only the registration grid. Importing a bank file passes several checks,
' then dispatches on the bank's import type. The last grid ids for each account are read from INI
' settings when a bank is chosen and written back on close.
Imports System.Drawing.Printing
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports AccessoDatiConfrontoBilanci
Imports CapitoloByAccount
Imports Ionic.Zip
Imports BrariZa
Imports mdbSQL

Partial Public Class FrmRiconNew
    Inherits System.Windows.Forms.Form

    Private Sub FrmRiconNew_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The connection must be open first, because every later step in this handler reads
        ' through db.
        db.Open(EN, FunzioniComuni.DbDitta.StrConn, My.Forms.Start, Me, Nothing, False, False)
        ' Hands the open connection to the form's controls before the grids and the Banca lookup
        ' get theirs explicitly.
        Call Ge.SettaDbSuTuttiGliRt(Me, db)
        GrigliaRicon.Db = db
        GrigliaRegCont.Db = db
        PanelLicenza.Visible = False
        InfoLicN1.Visible = False
        ' Trial mode applies when none of the three base licences is valid; the licence panel then
        ' shows the generic no-licence info.
        If Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.Ricon) = False _
                        And Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.LiteIva) = False _
                        And Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.FullIva) = False Then
            FunzioniComuni.VisualizzInfoLicSeNonCeNessunaLicenza(InfoLicN1)
            RiconInProva = True
            PanelLicenza.Visible = True
        ElseIf Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.ArRiconc) = False Then
            InfoLicN1.zText = "La Riconciliazione Bancaria si può provare importando da file "
            InfoLicN1.zText = InfoLicN1.zText & vbCrLf & "alcuni movimenti bancari"
            InfoLicN1.zText = InfoLicN1.zText & vbCrLf & "Poi occorre la licenza opzionale 'AR Riconciliazione'"
            InfoLicN1.Visible = True
            RiconInProva = True
            PanelLicenza.Visible = True
        End If
        OptMovBanTutto.Checked = True
        OptRegContTutto.Checked = True
        Norefresh = False
        ' The default fiscal year is the one whose predef flag is True.
        EsercizioContabileX.Value = db.RicTabN("EserciziContabili", "cod", "predef", True)
        Banca.Db = db

        LabelDescrConto.Text = ""
        LbConto.Text = ""
        LbIban.Text = ""
        '
        '------ METTO AL PRIMO POSTO L'ULTIMA BANCA USATA 
        '
        Banca.Value = Ge.ReadINIfile(db, "Ricon", "Banca", "")
        FrameUtilita.Visible = False
        FrameInserisciSaldo.Visible = False
        LbCauCbi.Text = ""
        LbDtReg.Text = ""
        LbImporto.Text = ""
        LbDescrMov.Text = ""
        LbNassegno.Text = ""
        pNuovaRegistrazione.Enabled = False
    End Sub

    ''' <summary>
    ''' Turns off the six action buttons, then calls VerifSeSelezEntrambe, so the selection check
    ''' always runs after every button is already off.
    ''' </summary>
    Private Sub DisabilitaBottoni()
        pCollegaRicon.Enabled = False
        pNuovaRegistrazione.Enabled = False
        pForzaRicon1.Enabled = False
        pForzaRicon2.Enabled = False
        pCercaRegContCorrispondente.Enabled = False
        pCercaMovBanCorrispondente.Enabled = False
        Call VerifSeSelezEntrambe()
    End Sub


    Private Sub EsercizioContabileX_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles EsercizioContabileX.Trovato
        ' Both bounds come from the selected year's row, so DaData and AaData are reset to the
        ' whole year and any custom range is lost.
        EsercizioContabileDaData = db.RicTabN("esercizicontabili", "dal", "cod", EsercizioContabileX.Value)
        EsercizioContabileAaData = db.RicTabN("esercizicontabili", "al", "cod", EsercizioContabileX.Value)

        DaData.Value = EsercizioContabileDaData
        AaData.Value = EsercizioContabileAaData
        Call FunzioniComuni.SettaLabelApert(LabelApert, EsercizioContabileDaData, EsercizioContabileAaData, db)
        Call FunzioniComuni.SettaLabelChius(LabelChius, EscludoChiusure, EsercizioContabileDaData, EsercizioContabileAaData, db)
        ' Without a bank there is no account to filter on, so the grids are reloaded only once a
        ' bank is chosen.
        If Banca.Value <> "" Then
            Call pRefreshRicon_Click(Nothing, Nothing)
            Call pRefreshRegCont_Click(Nothing, Nothing)
        End If
    End Sub


    Private Sub FrmRiconNew_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The keys carry the account code, so each bank account remembers its own grid position.
        ' Both writes need db, so they come before mClose.
        Call Ge.WriteINIfile(db, "Ricon", "UltIdGrigliaRegCont_" & LbConto.Text, UltIdGrigliaRegCont.ToString)
        Call Ge.WriteINIfile(db, "Ricon", "UltIdGrigliaRicon_" & LbConto.Text, UltIdGrigliaRicon.ToString)
        Call db.mClose()
    End Sub


    Private Sub Banca_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles Banca.Trovato
        ' Account and IBAN are read from the bank record; either can come back empty, and that is
        ' reported below.
        LbConto.Text = db.RicTabN("Banche", "Conto", "Cod", Banca.Value)
        LbIban.Text = db.RicTabN("Banche", "Iban", "Cod", Banca.Value)
        Dim Msg As String = ""
        ' The two warnings accumulate into one message. If only the IBAN is missing, the message
        ' starts with a line break.
        If LbConto.Text = "" Then
            Msg = "Sulla banca non è inserito il corrispondente conto del piano dei conti"
        End If
        If LbIban.Text = "" Then
            Msg = Msg & vbCrLf & "Sulla banca non è inserito il codice iban"
        End If
        ' The description is looked up among Anagrafiche rows with CFP = "P" only.
        LabelDescrConto.Text = db.RicTabN("Anagrafiche", "Descrizione1", "Cod", LbConto.Text, "CFP", "P")
        If Msg <> "" Then
            Call MsgBox(Msg, MsgBoxStyle.Information)
        End If
        ' Saved so the next load preselects this bank.
        Call Ge.WriteINIfile(db, "Ricon", "Banca", Banca.Value)

        If EsercizioContabileX.Value <> "" Then

            ' Val of an empty setting is 0, so an account with no stored position starts from id
            ' 0.
            UltIdGrigliaRegCont = Val(Ge.ReadINIfile(db, "Ricon", "UltIdGrigliaRegCont_" & LbConto.Text, ""))
            UltIdGrigliaRicon = Val(Ge.ReadINIfile(db, "Ricon", "UltIdGrigliaRicon_" & LbConto.Text, ""))

            Call pRefreshRicon_Click(Nothing, Nothing)
            Call pRefreshRegCont_Click(Nothing, Nothing)
        End If
        TipoImportRicon.Value = db.RicTabN("Banche", "TipoImportRicon", "Cod", Banca.Value)
        ' A bank with no import type configured falls back to the CBI format.
        If TipoImportRicon.Value = "" Then TipoImportRicon.Value = "R000CBI"
        '
        ' Pulitura lbl_
        '
        LbCauCbi.Text = ""
        LbDtReg.Text = ""
        LbImporto.Text = ""
        LbDescrMov.Text = ""
        LbNassegno.Text = ""

    End Sub


    ''' <summary>
    ''' When the bank is cleared, the account and IBAN labels are emptied before the reload, so the
    ''' grids are rebuilt with no account.
    ''' </summary>
    Private Sub Banca_zInBianco() Handles Banca.zInBianco
        '
        ' Pulitura lbl_
        '
        LbConto.Text = ""
        LbIban.Text = ""
        If EsercizioContabileX.Value <> "" Then
            Call pRefreshRicon_Click(Nothing, Nothing)
            Call pRefreshRegCont_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub AaData_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles AaData.zLeave
        ' Refreshes only when the date actually changed on leaving the field. For example, tabbing
        ' through without editing reloads nothing.
        If ValorePrec <> (AaData.Value) Then
            Call pRefreshRegCont_Click(Nothing, Nothing)
        End If

    End Sub

    Private Sub DaData_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles DaData.zLeave
        If ValorePrec <> (DaData.Value) Then
            Call pRefreshRegCont_Click(Nothing, Nothing)
        End If

    End Sub

    Private Sub pChiudiPanelLicenza_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pChiudiPanelLicenza.Click
        PanelLicenza.Visible = False
    End Sub

    ''' <summary>
    ''' In trial mode, counts the stored bank movements for the account and blocks once the count
    ''' exceeds 30. For example, 30 rows pass and 31 rows block. Outside trial mode it returns False
    ''' without querying.
    ''' </summary>
    Private Function RaggiuntoMaxMovimentiInProva() As Boolean
        Dim RegT As Recordset
        Dim Sql As String
        RaggiuntoMaxMovimentiInProva = False
        If RiconInProva Then
            RegT = New Recordset
            Sql = "Select COUNT(*) As NumeroRecord From Ricon where " + Ge.Cw("Conto", "=", LbConto.Text)
            Call RegT.Open(db, Sql, False, "", Nothing, False, False, Nothing, 30)
            If RegT.Field("NumeroRecord").Value > 30 Then
                Call MsgBox("Hai raggiunto il numero massimo (30) di movimenti bancari importabili in prova", MsgBoxStyle.Information)
                RaggiuntoMaxMovimentiInProva = True
            End If
            Call RegT.Dispose()
        End If
    End Function

    Private Sub pSelezioneFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pSelezioneFile.Click

        Dim Ris As MsgBoxResult
        If LbConto.Text = "" Then
            Call MsgBox("Selezionare una banca con inserito il corrispondente conto del piano dei conti", MsgBoxStyle.Information)
            Return
        End If
        If LbIban.Text = "" Then
            Call MsgBox("Sulla banca non è inserito il codice Iban", MsgBoxStyle.Information)
            Return
        End If
        ' Import is refused while any movement or registration is selected, so the selection
        ' totals are never mixed with newly imported rows.
        If TotMovSel.Value <> 0 Or TotRegSel.Value <> 0 Then
            Call MsgBox("Per importare nuovi movimenti non ci devono essere movimenti o operazioni contabili selezionati/te", MsgBoxStyle.Information)
            Return
        End If
        Dim TitoloSfoglia As String = "Selezionare un file scaricato da Remote banking"
        ' The title is used only by the generic browse in the Else branch; the XLS branch sets its
        ' own.
        If TipoImportRicon.Value = "R000CBI" Then TitoloSfoglia = "Selezionare un file in formato CBI scaricato da Remote banking"

        If TipoImportRicon.Value = "R000XLS" Then

            Dim objFileDialog As New OpenFileDialog()
            objFileDialog.Title = "Selezionare un file Excel/CSV/TXT esportato dalla banca"
            objFileDialog.Filter = "Excel, CSV, TXT (*.xls;*.xlsx;*.csv;*.txt)|*.xls;*.xlsx;*.csv;*.txt|Tutti i file (*.*)|*.*"
            objFileDialog.FilterIndex = 1
            objFileDialog.CheckFileExists = True

            If NomeFileDaBanca.Text <> "" Then
                ' GetDirectoryName throws on a malformed stored path. The exception is swallowed,
                ' so the dialog simply opens without a preset folder.
                Try
                    objFileDialog.InitialDirectory = Path.GetDirectoryName(NomeFileDaBanca.Text)
                    objFileDialog.FileName = NomeFileDaBanca.Text

                Catch

                End Try
            End If

            Dim result As DialogResult = objFileDialog.ShowDialog()

            If result = DialogResult.OK Then
                NomeFileDaBanca.Text = objFileDialog.FileName

            Else
                ' Cancelling clears the file name, which skips the whole import block below.
                NomeFileDaBanca.Text = ""
            End If

        Else
            NomeFileDaBanca.Text = Ge.SfogliaFile("", NomeFileDaBanca.Text, "*", True, TitoloSfoglia)
        End If

        If NomeFileDaBanca.Text <> "" Then
            Dim Msg As String = ""
            ' The duplicate check pairs the file name with the account, so the same file can still
            ' be imported into a different bank account.
            If db.Esiste("Ricon", "NomeFileTxt", NomeFileDaBanca.Text, "Conto", LbConto.Text) Then
                Call MsgBox("Il file " & vbCrLf &
                               NomeFileDaBanca.Text & vbCrLf &
                               "RISULTA GIA' IMPORTATO!", MsgBoxStyle.Critical)
                Exit Sub
            End If

            ' Existence is checked only after the duplicate check, so a file already recorded for
            ' this account is rejected even if it is gone from disk.
            If Not Ge.EsisteFile(NomeFileDaBanca.Text) Then
                Call MsgBox("Il file selezionato non esiste", MsgBoxStyle.Information)
                Exit Sub
            End If
            '
            ' Processo Importazione File
            '
            FunzioniComuni.Track("", FunzioniComuni.DbDitta, "Riconciliazione Bancaria: ImportaDaFile " + NomeFileDaBanca.Text + " TIPO " + TipoImportRicon.Value, Utility.OperazioneTracciatura.Nessuna)

            ' DefaultButton2 makes No the default, so pressing Enter does not start an import.
            Ris = MsgBox(Msg & "Conto " & LbConto.Text & " " & LabelDescrConto.Text + vbCrLf & vbCrLf &
                            "Procedo con l'importazione dei movimenti bancari dal file" + vbCrLf & NomeFileDaBanca.Text,
                         MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2)
            If Ris = MsgBoxResult.Yes Then
                ' Each import type code selects its own parser; an unknown code only shows a
                ' message.
                Select Case TipoImportRicon.Value
                    Case "R000CBI"
                        Call ImportaDaFileCbi()
                    Case "R001SEL"
                        Call ImportaDaFileCsvSella2()
                    Case "R188861"
                        Call ImportaDaFileCsvUnicredit()
                    Case "RPP1"
                        Call ImportaDaFileCsvPaypal()
                    Case "RELI1"
                        Call ImportaDaFileCsvELI1()
                    Case "RELI2"
                        Call ImportaDaFileCsvELI2()
                    Case "R000XLS"
                        Call ImportaDaFileXls()
                    Case Else
                        Call MsgBox("Tipo importazione  " + TipoImportRicon.Value + " non implementata")
                End Select
                ' Runs whenever the user confirmed, even for an unimplemented type. It reloads the
                ' movement grid, recomputes the balance check and refreshes the list of imported
                ' files.
                Call pRefreshRicon_Click(Nothing, Nothing)
                Call Quadratura()
                Call GrigliaFilesImportRefresh()
            End If
        End If

    End Sub

End Class
