' Maintains rows of the Anagrafiche table for one CFP type, which starts as P, through a two-tab
' form: the first tab picks a code and opens or creates a row, and the second tab edits it. PNuovo
' or PApri set NuovoDoc and call SettaDati, which calls TransactionBegin and loads the row into
' the shared TaInte recordset. PConferma checks the data and saves it, PElimina deletes the row
' and commits, and leaving the edit tab rolls back. The form also prints the chart of mastri and P
' accounts. It also imports mastri and P accounts from another ditta folder inside a transaction,
' which is committed for a definitive import or rolled back for a simulation, and writes a text
' report of the differences.
Imports TalreDor.FunzioniComuni
Imports MdbSQL
Imports GeneralCls.GeneralCls
Public Class zzConti
    ''' <summary>
    ''' Table name used for the fixed-record lookup, the save, the table lock and the duplicate
    ''' checks during import.
    ''' </summary>
    Const Tabe As String = "Anagrafiche"
#Region " colleghiamo i campi all'oggetto DB1"
    ''' <summary>
    ''' Label put into every user message; CFPX_Trovato replaces it with the description of the
    ''' chosen CFP type.
    ''' </summary>
    Dim Scritta As String = "CLIENTE / FORNITORE /CONTO"
    ''' <summary>
    ''' Set by PNuovo (True) or PApri (False) before SettaDati runs; SettaDati, PElimina and the
    ''' field defaults read it to tell a new row from an existing one.
    ''' </summary>
    Dim NuovoDoc As Boolean = False
    Dim NuovaRiga As Boolean = False


    Dim EN As Mengine = New Mengine
    Dim db As Mdb = New Mdb
    Dim Ge As New GeneralCls.GeneralCls

    ''' <summary>
    ''' Holds the single row being edited between SettaDati and PConferma or PElimina; each path
    ''' that leaves the edit tab disposes it.
    ''' </summary>
    Dim TaInte As New Recordset("TaInte")

    Private Shared myLogger As Extensions.Logger = Utility.LOGGERINIT.myLogger

#End Region

#Region " Init, Load , Close "
    Public Sub Init()
        ' The Static flag keeps its value across calls, so opening the connection and setting up
        ' the controls happen once even if Init is called again.
        Static Partito As Boolean
        If Partito Then Exit Sub
        Partito = True
        db.Open(EN, FunzioniComuni.DbDitta.StrConn, Start, Me)     '  apre il db

        ' Runs after the Open on db, so db is passed on already opened.
        Ge.SettaDbSuTuttiGliRt(Me, db)

        VideataIniziale(1)

        ' CFPX starts at P; PApri and SettaDati filter by this value, and new rows copy it into
        ' CFP.
        CFPX.Value = "P"
        ' Fills the list of ditta folders that the import tab reads from.
        RiempieListDitte(ListDitteX)
    End Sub

    Private Sub zzConti_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        McHelp1.zCaption = "clicca qui per istruzioni su " & Me.Text
        Init()
    End Sub

    Private Sub zzConti_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only index 1, the edit tab, can hold an open row; on the first tab the form closes
        ' without a prompt.
        If TabControl1.SelectedIndex = 1 Then
            ' A return value of 1 from MsgDocApertoX cancels the close and keeps the row open; any
            ' other value disposes TaInte before the connection is closed.
            If FunzioniComuni.MsgDocApertoX(TabInserimentoDati.zText, Me.Text) = 1 Then
                e.Cancel = True
                Exit Sub
            Else
                TaInte.Dispose()
            End If
        End If
        db.mClose()
    End Sub

    Private Sub zzConti_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
    End Sub

    Private Sub TabControl1_AfterSwitchPages(ByVal sender As Object, ByVal e As BrariZa.McTab.AfterSwitchPagesEventArgs) Handles TabControl1.AfterSwitchPages
        ' Going back to the first tab while a row is open asks the same question as closing; a
        ' result of 1 puts the user back on the edit tab, and any other result drops the row and
        ' rolls back the transaction started in SettaDati.
        If TabControl1.SelectedPage Is TabNuovoApri Then
            If FunzioniComuni.MsgDocApertoX(TabInserimentoDati.zText, Me.Text) = 1 Then
                TabControl1.SelectedPage = TabInserimentoDati
                Exit Sub
            Else
                TaInte.Dispose()
                db.TransactionRollback()
                VideataIniziale(1)
            End If
        End If
    End Sub

#End Region


#Region " Gestione delle videate "

    ''' <summary>
    ''' Resets the form to its start state: every page from index 1 on is disabled, so the edit tab
    ''' can only be reached again through SettaDati. A SettaFocus of 1 also moves focus to PNuovo;
    ''' SettaDati passes 2 on its error paths, so focus stays where it is.
    ''' </summary>
    Sub VideataIniziale(ByVal SettaFocus As Integer)
        Dim i As Integer

        For i = 1 To TabControl1.zPages.Count - 1
            TabControl1.zPages(i).zEnabled = False
        Next i
        TabControl1.SelectedPage = TabNuovoApri

        TabInserimentoDati.zText = ""
        If SettaFocus = 1 Then PNuovo.Focus()
    End Sub

    Private Sub Rt1_zBinocolo() Handles Rt1.zBinocolo
        FunzioniComuni.ContoZbinocolo(Rt1, False)
    End Sub

    Private Sub PNuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PNuovo.Click
        NuovoDoc = True
        SettaDati()
    End Sub

    Private Sub PApri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PApri.Click
        ' Refuses to open a row that TestLockTabella reports as held by another user, matched on
        ' both COD and CFP.
        If db.TestLockTabella("Select * from Anagrafiche where " & Ge.Cw("COD", "=", Rt1.Value) & " and " & Ge.Cw("CFP", "=", CFPX.Value)) Then
            MsgBox(Scritta & " " & Rt1.Value & " già aperto da altro utente", MsgBoxStyle.Information)
            Exit Sub
        End If
        NuovoDoc = False
        SettaDati()
    End Sub

    Sub SettaDati()

        ' The transaction started here stays open while the user edits. PElimina commits it, and
        ' the NoMatch and fixed-record paths below roll it back, as do the tab switch and the
        ' start of the import.
        db.TransactionBegin()
        If NuovoDoc Then
            ' The 1=0 filter returns no rows, which gives an empty recordset with the table's
            ' columns, so AddNew can build a blank row.
            TaInte.Open(db, "Select * from Anagrafiche where 1=0", False)
            TaInte.AddNew()
            TabInserimentoDati.zText = " NUOVO : " & Scritta

        Else
            TaInte.Open(db, "Select * from Anagrafiche where " & Ge.Cw("COD", "=", Rt1.Value) & " and " & Ge.Cw("CFP", "=", CFPX.Value), True)
            ' No row matched the COD and CFP pair: the recordset is freed, the form is reset and
            ' the transaction is rolled back before leaving.
            If TaInte.NoMatch Then
                MsgBox(Scritta & " non esistente", MsgBoxStyle.Information)
                TaInte.Dispose()
                VideataIniziale(2)
                db.TransactionRollback()
                Exit Sub
            End If
            ' A row whose fisso field is True always shows the message. The edit is abandoned only
            ' when Ge.DaNoi returns False; otherwise it goes on to the edit tab.
            If db.RicTabN(Tabe, "fisso", "cod", Rt1.Value) = True Then
                MsgBox("Impossibile modificare " & Scritta & " fissa", MsgBoxStyle.Information)
                If Ge.DaNoi = False Then
                    TaInte.Dispose()
                    VideataIniziale(2)
                    db.TransactionRollback()
                    Exit Sub
                End If
            End If
            TabInserimentoDati.zText = " - MODIFICA " & Scritta & " " & Rt1.Value
        End If
        TabInserimentoDati.zEnabled = True
        TabControl1.SelectedPage = TabInserimentoDati
        TabControlInserimentoDati.SelectedPage = TabDati1
        ' Copies the recordset fields into the form controls; the lines below then override some
        ' of them.
        TaInte.CaricaDati(Me)

        If Ge.DaNoi() = False Then
            Fisso.Visible = False
        End If
        FrameContoRiepCF.Enabled = True
        ' A new row gets an empty mastro and conto, the CFP type from CFPX, and P for both
        ' CfpFatture and ContoRiepCF.
        If NuovoDoc Then
            Mastro.Value = ""
            Conto.Value = ""
            CFP.Value = CFPX.Value
            CfpFatture.Value = "P"
            ContoRiepCF.Value = "P"
            PatrEcon.Visible = False
            Mastro.Focus()
        Else
            ' Splits the stored code at the first dot. For cod "10.05", IndexOf gives 2,
            ' Mid(cod,1,2) gives "10" for Mastro and Mid(cod,4,100) gives "05" for Conto.
            Dim i As Integer = TaInte.Field("cod").Value.ToString.IndexOf(".")
            Mastro.Value = Mid(TaInte.Field("cod").Value, 1, i)
            Conto.Value = Mid(TaInte.Field("cod").Value, i + 2, 100)
            ' When ContoRiepCF is not P and any Anagrafiche row has this code in its conto field,
            ' the type frame is disabled. When it is P, the frame is disabled if
            ' IntegritaReferenzialeAnagrafica reports that the code is in use. Either way, a code
            ' that is referenced cannot change its type.
            If ContoRiepCF.Value <> "P" Then
                If db.Esiste("anagrafiche", "conto", TaInte.Field("cod").Value) Then FrameContoRiepCF.Enabled = False
            Else
                Dim righe As String = ""
                If FunzioniComuni.IntegritaReferenzialeAnagrafica(CFP.Value, TaInte.Field("cod").Value, db, righe, False) Then FrameContoRiepCF.Enabled = False
            End If
            PatrEcon.Visible = True
            PConferma.Focus()
        End If
        ' The option buttons mirror the stored letter here; PConferma writes the checked option
        ' back into ContoRiepCF. Any value other than P, C or F leaves every option as it was.
        Select Case ContoRiepCF.Value
            Case "P"
                OptP.Checked = True
            Case "C"
                OptC.Checked = True
            Case "F"
                OptF.Checked = True
        End Select
    End Sub

    Private Sub TabControlInserimentoDati_AfterSwitchPages(ByVal sender As Object, ByVal e As BrariZa.McTab.AfterSwitchPagesEventArgs) Handles TabControlInserimentoDati.AfterSwitchPages
        ' Sends the user back to TabDati1 whenever the sending tab control is disabled, so pages
        ' cannot be browsed while it is locked.
        If sender.Enabled = False Then
            TabControlInserimentoDati.SelectedPage = TabDati1
            Exit Sub
        End If
    End Sub

    Private Sub PConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PConferma.Click
        ' The checks run in a fixed order and stop at the first failure: code present, at most 12
        ' characters, no dot inside Conto, a dot inside Cod, and an existing mastro. After that
        ' come the account type letter, the ritenuta code, the CEE code and the economic or
        ' patrimonial flags.
        If Cod.Value = "" Then
            FunzioniComuni.MsgBlu(Cod, "Inserire il codice", Me)
            Exit Sub
        End If
        If Len(Cod.Value) > 12 Then
            FunzioniComuni.MsgBlu(Cod, "codice troppo lungo", Me)
            Exit Sub
        End If

        ' Only one dot is allowed, the one that joins MASTRO and CONTO. This keeps the split in
        ' SettaDati, which cuts at the first dot, giving back the same two parts.
        If InStr(Conto.Value, ".") Then
            FunzioniComuni.MsgBlu(Cod, "Non è consentito inserire il punto nel conto", Me)
            Exit Sub
        End If
        Dim posiz As Integer = Cod.Value.ToString.IndexOf(".")
        If posiz = -1 Then
            MsgBox("Manca il punto nel codice" & vbLf & "(il codice deve essere composto da MASTRO.CONTO)", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim Mast As String = Mid(Cod.Value, 1, posiz)
        If db.Esiste("mastri", "cod", Mast) = False Then
            FunzioniComuni.MsgBlu(Mast, "Mastro " & Mast & " non esiste", Me)
            Exit Sub
        End If
        ' PatrEcon is always taken from the mastro and is never typed in, so the two checks that
        ' follow compare the flags with the mastro's value.
        PatrEcon.Value = db.RicTabN("MASTRI", "PATRECON", "COD", Mast)
        If ContoRiepCF.Value <> "P" And ContoRiepCF.Value <> "C" And ContoRiepCF.Value <> "F" Then
            MsgBox("nella casella 'conto riepilogativo clienti o fornitori' inserire P oppure C oppure F")
            ContoRiepCF.Focus()
            Exit Sub
        End If
        If RitenutaAFatture.Value <> "" Then
            If db.Esiste("ritenute", "COD", RitenutaAFatture.Value) = False Then
                FunzioniComuni.MsgBlu(RitenutaAFatture, "codice ritenuta non esistente", Me)
                Exit Sub
            End If
        End If
        If CeeDare.Value <> "" Then
            If db.Esiste("cee", "cod", CeeDare.Value) = False Then
                FunzioniComuni.MsgBlu(CeeDare, "Il codice " & CeeDare.Value & " non esiste", Me)
                Exit Sub
            End If
            If db.RicTabN("cee", "fisso", "cod", CeeDare.Value) = True Then
                FunzioniComuni.MsgBlu(CeeDare, "Il codice " & CeeDare.Value & " non è collegabile al piano dei conti in quanto è fisso", Me)
                Exit Sub
            End If
        End If
        ' EscludoDaFiscale may only be set when the mastro's PatrEcon is E, and Immobilizz only
        ' when it is P.
        If PatrEcon.Value <> "E" Then
            If EscludoDaFiscale.Value = True Then
                FunzioniComuni.MsgBlu(EscludoDaFiscale, EscludoDaFiscale.zCaption & " si può selezionare solo sui conti economici", Me)
                Exit Sub
            End If
        End If
        If PatrEcon.Value <> "P" Then
            If Immobilizz.Value = True Then
                FunzioniComuni.MsgBlu(Immobilizz, Immobilizz.zCaption & " si può selezionare solo sui conti patrimoniali", Me)
                Exit Sub
            End If
        End If

        If OptP.Checked = True Then ContoRiepCF.Value = "P"
        If OptC.Checked = True Then ContoRiepCF.Value = "C"
        If OptF.Checked = True Then ContoRiepCF.Value = "F"

        ' The table is locked before the duplicate check so that no other user can insert the same
        ' code between the check and the save; every early exit after this point unlocks it.
        db.LockTabella(Tabe)
        ' The duplicate and usage checks run only when the code in the form differs from the code
        ' loaded into TaInte. A duplicate means a row with the same COD and CFP. The usage check
        ' on the old code stops a code that other records still use from being renamed.
        If Cod.Value <> TaInte.Field("cod").Value Then
            If db.Esiste(Tabe, "cod", Cod.Value, "CFP", CFP.Value) Then
                FunzioniComuni.MsgBlu(Cod, "E' stato inserito un codice già esistente", Me)
                db.UnLockTabella(Tabe)
                Exit Sub
            Else
                Dim righe As String = ""
                If FunzioniComuni.IntegritaReferenzialeAnagrafica(CFP.Value, TaInte.Field("cod").Value, db, righe, True) Then
                    db.UnLockTabella(Tabe)
                    Conto.Focus()
                    Exit Sub
                End If
            End If
        End If
        SalvaRecordTabella(TaInte, db, Me, Tabe)
        TaInte.Dispose()
        MsgBox("Salvato " & Scritta & " " & Cod.Value, MsgBoxStyle.Information)
        ' Rt1 is cleared and then set to the saved code, so the lookup box on the first tab holds
        ' the code that was just saved.
        Rt1.Value = ""
        Rt1.Value = Cod.Value
        VideataIniziale(1)
    End Sub

    Private Sub PElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PElimina.Click
        ' An existing row must pass the usage check and the confirmation, whose default button is
        ' No. It then loses both its own row and every Anagrafiche_R row with the same COD. A new
        ' row is only confirmed, and nothing is deleted.
        If NuovoDoc = False Then
            Dim righe As String = ""
            If FunzioniComuni.IntegritaReferenzialeAnagrafica(CFP.Value, TaInte.Field("cod").Value, db, righe, True) Then Exit Sub
            If MsgBox("CONFERMA ELIMINAZIONE " & Scritta & " " & TaInte.Field("cod").Value & vbLf, MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = vbNo Then Exit Sub
            TaInte.Delete()

            db.Delete("Anagrafiche_R", "COD", Rt1.Value)
        Else
            If MsgBox("Conferma eliminazione nuovo inserimento " & Scritta, MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = vbNo Then Exit Sub
        End If
        TaInte.Dispose()
        ' The commit closes the transaction opened by SettaDati, so the delete becomes permanent
        ' here.
        db.TransactionCommit()
        Rt1.Value = ""
        VideataIniziale(1)
    End Sub


#End Region

    Private Sub TabControl1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.Load
    End Sub

    Private Sub Rt1_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles Rt1.Trovato
    End Sub

    Private Sub ContoCostiNonDed_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles ContoCostiNonDed.Trovato
    End Sub

    Private Sub CFPX_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles CFPX.Trovato
        FunzioniComuni.CFPTrovato(CFPX.Value, Rt1, False)
        ' Updates the label used in messages to the description of the newly chosen CFP type, read
        ' from the cfp table.
        Scritta = db.RicTabN("cfp", "descrizione", "cod", CFPX.Value)
    End Sub

    Private Sub CfpFatture_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles CfpFatture.Trovato
        FunzioniComuni.CFPTrovato(CfpFatture.Value, ContropFatture, True)
    End Sub

    Private Sub PLeggeSaldo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PLeggeSaldo.Click
        ' Uses the code of the row loaded in TaInte, not the text in the form, so a code that was
        ' typed but not yet saved is not used.
        FunzioniComuni.ApreVisualizzaSaldo(CFPX.Value, TaInte.Field("cod").Value, Me.MdiParent)

    End Sub

    Private Sub Mastro_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles Mastro.Trovato
        ' Both Mastro and Conto rebuild Cod as MASTRO.CONTO, so Mastro "10" with Conto "05" gives
        ' Cod "10.05". Cod is the field that PConferma checks and saves.
        Cod.Value = Mastro.Value & "." & Conto.Value
    End Sub

    Private Sub Conto_zChange(ByVal Valore As Object, ByVal ValorePrec As Object) Handles Conto.zChange
        Cod.Value = Mastro.Value & "." & Conto.Value
    End Sub


    Private Sub Mastro_zTrePtPremuto() Handles Mastro.zTrePtPremuto
        FunzioniComuni.ApreMastri(Mastro.Value, MdiParent)
    End Sub


    Private Sub PConfermaStConti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PConfermaStConti.Click
        ' Builds the chart-of-accounts printout: one line per mastro in code order, then the P
        ' accounts under it, and, when DettaglioCF is checked, the accounts whose conto field
        ' points to each summary account.
        Dim PMpu As MpuRe2.Mpu = New MpuRe2.Mpu
        PMpu.Apri(DbDitta, "StPdc", "base", False, 1, "Piano dei conti", 1)
        PMpu.NuovaRiga()
        FunzioniComuni.IntestaFoglio2(db, PMpu, "Piano dei conti", "", "", "", "Pag.")

        Me.Cursor = Cursors.WaitCursor

        Dim lRec As New Recordset
        Dim Sql As String
        lRec.Open(db, "SELECT * FROM MASTRI  WHERE 1=1 ORDER BY COD", False, "", Nothing, False, True)
        Do Until lRec.NoMatch
            PMpu.NuovaRiga()
            PMpu.StCampo("conto", lRec.Field("cod").Value)
            PMpu.StCampo("descrizione", lRec.Field("DESCRIZIONE").Value)
            PMpu.StCampo("tipo", db.RicTabN("patrecon", "descrizione", "COD", lRec.Field("PatrEcon").Value))

            Dim lRecT3 As New Recordset
            ' Selects the P accounts of a mastro by code range. Mastro "10" takes codes from "10"
            ' up to "10.zzzzzzzz", which includes "10.05".
            Sql = "SELECT * FROM ANAGRAFICHE WHERE CFP='P' "
            Sql = Sql & " and " & Ge.Cw("COD", ">=", lRec.Field("COD").Value)
            Sql = Sql & " AND " & Ge.Cw("COD", "<=", lRec.Field("COD").Value & ".zzzzzzzz")
            Sql = Sql & " ORDER BY COD"
            lRecT3.Open(db, Sql, False, "", Nothing, False, True)

            Do Until lRecT3.NoMatch
                PMpu.NuovaRiga()
                PMpu.StCampo("conto", lRecT3.Field("cod").Value)
                PMpu.StCampo("descrizione", lRecT3.Field("descrizione1").Value)
                PMpu.StCampo("ceedare", lRecT3.Field("ceedare").Value)
                PMpu.StCampo("ceeavere", lRecT3.Field("ceeavere").Value)

                ' Extra detail rows are added only for accounts whose ContoRiepCF is not P, and
                ' only when DettaglioCF is checked. They list every Anagrafiche row whose conto
                ' field equals this account's code.
                If lRecT3.Field("CONTORIEPCF").Value <> "P" AndAlso DettaglioCF.Value = True Then
                    Dim lRecT3b As New Recordset
                    Sql = "select Cod,Descrizione1,CFP, ContoRiepCF from anagrafiche "
                    Sql = Sql & " Where " & Ge.Cw("conto", "=", lRecT3.Field("cod").Value)
                    Sql = Sql & " order by cod"
                    lRecT3b.Open(db, Sql, False, "", Nothing, False, True)
                    Do Until lRecT3b.NoMatch
                        PMpu.NuovaRiga()
                        PMpu.StCampo("conto", lRecT3b.Field("cod").Value)
                        PMpu.StCampo("descrizione", lRecT3b.Field("descrizione1").Value)
                        PMpu.FineRiga()
                        lRecT3b.MoveNext()
                    Loop
                    lRecT3b.Dispose()
                End If
                ' The account's own FineRiga comes after any detail rows written for it.
                PMpu.FineRiga()
                lRecT3.MoveNext()
            Loop
            lRecT3.Dispose()

            PMpu.FineRiga()

            lRec.MoveNext()
        Loop
        lRec.Dispose()

        Me.Cursor = Cursors.Default
        PMpu.FineRiga()

        PMpu.FineStampa()
    End Sub

    Private Sub CeeDare_zBinocolo() Handles CeeDare.zBinocolo
        FunzioniComuni.CeeZbinocolo(CeeDare)
    End Sub

    Private Sub ContoCostiNonDed_zBinocolo() Handles ContoCostiNonDed.zBinocolo
        FunzioniComuni.ContoZbinocolo(ContoCostiNonDed, True)
    End Sub

    Private Sub pConfermaImportazione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pConfermaImportazione.Click
        ' The attempt is tracked before any check, so it is recorded even if the user stops at a
        ' check or prompt.
        FunzioniComuni.Track("", FunzioniComuni.DbDitta, "IMPORTAZ. Piano dei conti", Utility.OperazioneTracciatura.Importazione)
        If ListDitteX.SelectedItems.Count = 0 Then
            MsgBox("Selezionare la ditta dalla quale importare", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Compares folder paths without regard to case, DirTi plus the selected name plus .dit
        ' against the current folder, to stop a ditta importing into itself.
        If UCase(FunzioniComuni.DbDitta.DirDittaCorrente) = UCase(FunzioniComuni.DbDitta.DirTi & "\" & ListDitteX.SelectedItems.Item(0) & ".dit") Then
            MsgBox("Non è possibile importare sulla ditta corrente da se stessa", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Both modes ask for confirmation with No as the default button, and the prompt text
        ' states which mode will run.
        If OptImportazDefinitiva.Checked = True Then
            If MsgBox(LabelImportaz.zText & vbNewLine & "Procedo con l'importazione definitiva dalla ditta " & ListDitteX.SelectedItems.Item(0).ToString, MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then Exit Sub
        Else
            If MsgBox(LabelImportaz.zText & vbNewLine & "Procedo simulando l'importazione dalla ditta " & ListDitteX.SelectedItems.Item(0).ToString, MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then Exit Sub
        End If
        Dim Sql As String

        Dim StringaReport As String = ""

        StringaReport = "Importazione Piano dei conti "
        FunzioniComuni.CC(StringaReport, "da ditta " & ListDitteX.SelectedItems.Item(0).ToString & " a " & DbDitta.NomeDitta)
        FunzioniComuni.CC(StringaReport, "---------------------------------------------------------------------------------------")

        Me.Cursor = Cursors.WaitCursor

        ' Every write below happens inside this transaction. The simulation performs the same
        ' inserts and updates and then rolls them back at the end, so its report lists what a
        ' definitive import would change.
        db.TransactionBegin()

        Dim _DbOrig As New Mdb()

        ' The source connection string is the current one with the current ditta name followed by
        ' .DIT replaced by the selected one. With NomeDitta "ALFA" and "BETA" selected, "ALFA.DIT"
        ' becomes "BETA.DIT".
        _DbOrig.Open(EN, FunzioniComuni.DbDitta.StrConn.Replace(DbDitta.NomeDitta & ".DIT", ListDitteX.SelectedItems.Item(0).ToString & ".DIT"), Start, Me)

        FunzioniComuni.CC(StringaReport, "Importazione MASTRI")
        Dim Ricm, RicMas As Recordset
        Ricm = New Recordset()

        Sql = "Select * from Mastri order by COD"
        Ricm.Open(_DbOrig, Sql, False, "", Nothing, False, True)
        ' Mastri missing from the current ditta are copied. Existing mastri are compared and,
        ' because Aggiorno is True, any fields that differ are overwritten from the source and
        ' listed in the report.
        Do Until Ricm.NoMatch
            If db.Esiste("Mastri", "Cod", Ricm.Field("Cod").Value) = False Then
                CreaMastro(Ricm.Field("Cod").Value, _DbOrig, StringaReport)
            Else
                MastriVerificaSeCiSonoCampiConValoriDiversi(Ricm.Field("Cod").Value, _DbOrig, StringaReport, True)
            End If
            Ricm.MoveNext()
        Loop
        Ricm.Dispose()

        FunzioniComuni.CC(StringaReport, "==========================================================================================")
        FunzioniComuni.CC(StringaReport, "")
        FunzioniComuni.CC(StringaReport, "Elenco MASTRI presenti su ditta " & DbDitta.NomeDitta & " e non esistenti su ditta " & ListDitteX.SelectedItems.Item(0).ToString)
        RicMas = New Recordset()

        RicMas.Open(db, "Select * from Mastri order by COD", False, "", Nothing, False, True)

        ' This pass only reports: it lists the mastri found in the current ditta and absent from
        ' the source, and deletes none of them.
        Do Until RicMas.NoMatch
            If _DbOrig.Esiste("Mastri", "Cod", RicMas.Field("Cod").Value) = False Then
                FunzioniComuni.CC(StringaReport, "    Mastro " & RicMas.Field("Cod").Value & " " & db.RicTabN("Mastri", "Descrizione", "Cod", RicMas.Field("Cod").Value))
            End If

            RicMas.MoveNext()
        Loop
        RicMas.Dispose()

        FunzioniComuni.CC(StringaReport, "==========================================================================================")
        FunzioniComuni.CC(StringaReport, "")
        FunzioniComuni.CC(StringaReport, "")

        FunzioniComuni.CC(StringaReport, "Importazione CONTI")
        Dim RicCon As Recordset = New Recordset()

        Sql = "Select * from Anagrafiche Where CFP='P' "
        Sql = Sql & " order by COD"
        RicCon.Open(_DbOrig, Sql, False, "", Nothing, False, True)

        Do Until RicCon.NoMatch
            ' Only P accounts are imported. Missing ones are created. Existing accounts that
            ' IntegritaReferenzialeAnagrafica reports as in use only have their differences
            ' written to the report; unused ones are overwritten from the source without a report
            ' line.
            If db.Esiste(Tabe, "Cfp", "P", "Cod", RicCon.Field("Cod").Value) = False Then
                CreaConto(RicCon.Field("Cod").Value, _DbOrig, StringaReport)
            Else
                Dim Err As String = ""
                If IntegritaReferenzialeAnagrafica("P", RicCon.Field("Cod").Value, db, Err, False) Then
                    ContiVerificaSeCiSonoCampiConValoriDiversi(RicCon.Field("Cod").Value, _DbOrig, StringaReport, False)
                Else
                    ContiVerificaSeCiSonoCampiConValoriDiversi(RicCon.Field("Cod").Value, _DbOrig, StringaReport, True)
                End If
            End If
            RicCon.MoveNext()
        Loop
        RicCon.Dispose()

        FunzioniComuni.CC(StringaReport, "==========================================================================================")
        FunzioniComuni.CC(StringaReport, "Elenco CONTI presenti su ditta " & DbDitta.NomeDitta & " e non esistenti su ditta " & ListDitteX.SelectedItems.Item(0).ToString)
        Dim RicCon2 As Recordset = New Recordset()
        RicCon2.Open(db, "Select * from Anagrafiche where cfp='P' order by COD", False, "", Nothing, False, True)
        ' As with mastri, accounts present only in the current ditta are listed and left in place.
        Do Until RicCon2.NoMatch
            If _DbOrig.Esiste(Tabe, "cfp", "P", "Cod", RicCon2.Field("Cod").Value) = False Then
                FunzioniComuni.CC(StringaReport, "    Conto " & RicCon2.Field("Cod").Value & " " & db.RicTabN(Tabe, "Descrizione1", "Cfp", "P", "Cod", RicCon2.Field("Cod").Value))
            End If
            RicCon2.MoveNext()
        Loop
        RicCon2.Dispose()

        FunzioniComuni.CC(StringaReport, "==========================================================================================")
        _DbOrig.mClose()

        ' The OptImportazDefinitiva choice decides rollback or commit only after the source
        ' connection is closed; the report is saved in both cases.
        If OptImportazDefinitiva.Checked = False Then
            db.TransactionRollback()
            FunzioniComuni.CC(StringaReport, "importazione SIMULATA eseguita")
            FunzioniComuni.Track("", FunzioniComuni.DbDitta, "IMPORTAZ.PDC simulata", Utility.OperazioneTracciatura.Importazione)

        Else
            db.TransactionCommit()
            FunzioniComuni.CC(StringaReport, "importazione DEFINITIVA eseguita")
            FunzioniComuni.Track("", FunzioniComuni.DbDitta, "IMPORTAZ.PDC definitiva", Utility.OperazioneTracciatura.Importazione)
        End If

        FunzioniComuni.SalvaReport(StringaReport, "ImportPDC", True)
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Creates the missing P account by copying the fields listed in ContoSettaCampi from the
    ''' source row into a new row of the current ditta. The full table is opened here only so that
    ''' AddNew has a target.
    ''' </summary>
    Private Sub CreaConto(ByVal Cod As String, ByVal DbOrig As Mdb, ByRef StringaReport As String)
        Dim RicContoOrig As New Recordset()

        RicContoOrig.Open(DbOrig, "Select * from Anagrafiche where Cfp='P' AND " & Ge.Cw("Cod", "=", Cod), False, "", Nothing, False)

        Dim RicConto As Recordset = New Recordset()
        RicConto.Open(db, "Select * from Anagrafiche", False, "", Nothing, False)
        RicConto.AddNew()

        ContoSettaCampi(RicContoOrig, RicConto)

        RicConto.Update()
        RicConto.Dispose()
        RicContoOrig.Dispose()
    End Sub

    ''' <summary>
    ''' Same pattern as CreaConto for mastri; the report line takes the description from the source
    ''' ditta.
    ''' </summary>
    Private Sub CreaMastro(ByVal Cod As String, ByVal DbOrig As Mdb, ByRef StringaReport As String)
        Dim RicMastroOrig As New Recordset()

        RicMastroOrig.Open(DbOrig, "Select * from mastri where " & Ge.Cw("Cod", "=", Cod), False, "", Nothing, False)

        Dim RicMastro As New Recordset()
        RicMastro.Open(db, "Select * from mastri", False, "", Nothing, False)
        RicMastro.AddNew()

        MastroSettaCampi(RicMastroOrig, RicMastro)

        RicMastro.Update()
        FunzioniComuni.CC(StringaReport, "    Mastro " & RicMastroOrig.Field("Cod").Value & " " & DbOrig.RicTabN("mastri", "Descrizione", "Cod", RicMastroOrig.Field("Cod").Value) & " non esiste e viene importato")
        RicMastro.Dispose()
        RicMastroOrig.Dispose()

        FunzioniComuni.CC(StringaReport, "")

    End Sub

    ''' <summary>
    ''' Opens the P account with the same code in both ditte and collects one line in Err for each
    ''' differing field in the fixed list. When Aggiorno is False, only the report gets those lines.
    ''' When it is True, the current row is overwritten from the source with the same field list,
    ''' which keeps the compare and copy lists matched.
    ''' </summary>
    Private Sub ContiVerificaSeCiSonoCampiConValoriDiversi(ByVal cod As String, ByVal DbOrig As Mdb, ByRef StringaReport As String, ByVal Aggiorno As Boolean)
        Dim Err As String = ""
        Dim RicMastroOrig As New Recordset()

        RicMastroOrig.Open(DbOrig, "Select * from Anagrafiche where Cfp='P' and " & Ge.Cw("Cod", "=", cod), False, "", Nothing, False)

        Dim RicMastro As New Recordset()
        RicMastro.Open(db, "Select * from Anagrafiche where Cfp='P' and " & Ge.Cw("Cod", "=", cod), False, "", Nothing, False)

        ContoConfrontaCampi("Cfp", RicMastroOrig, RicMastro, Err)
        ContoConfrontaCampi("Cod", RicMastroOrig, RicMastro, Err)
        ContoConfrontaCampi("Descrizione1", RicMastroOrig, RicMastro, Err)
        ContoConfrontaCampi("PatrEcon", RicMastroOrig, RicMastro, Err)
        ContoConfrontaCampi("ContoRiepCF", RicMastroOrig, RicMastro, Err)
        ContoConfrontaCampi("CeeDare", RicMastroOrig, RicMastro, Err)
        ContoConfrontaCampi("CeeAvere", RicMastroOrig, RicMastro, Err)
        ContoConfrontaCampi("Immobilizz", RicMastroOrig, RicMastro, Err)
        ContoConfrontaCampi("RitenutaAFatture", RicMastroOrig, RicMastro, Err)
        ContoConfrontaCampi("RitenutaBFatture", RicMastroOrig, RicMastro, Err)
        ContoConfrontaCampi("PercCostoNonDed", RicMastroOrig, RicMastro, Err)
        ContoConfrontaCampi("ContoCostiNonDed", RicMastroOrig, RicMastro, Err)
        If Err <> "" Then
            If Aggiorno = False Then
                FunzioniComuni.CC(StringaReport, "    Il conto " & cod & " " & DbOrig.RicTabN(Tabe, "Descrizione1", "cfp", "p", "Cod", cod) & " ha i seguenti campi discordanti (non viene aggiornato):")
                FunzioniComuni.CC(StringaReport, Err)
                FunzioniComuni.CC(StringaReport, "")
            Else
                RicMastro.Edit()
                ContoSettaCampi(RicMastroOrig, RicMastro)
                RicMastro.Update()

            End If
        End If
        RicMastroOrig.Dispose()
        RicMastro.Dispose()
    End Sub

    ''' <summary>
    ''' Works like the account version over Cod, Descrizione and PatrEcon, but it writes the
    ''' differing fields to the report in both branches. When Aggiorno is True it also copies the
    ''' source values over the current row.
    ''' </summary>
    Private Sub MastriVerificaSeCiSonoCampiConValoriDiversi(ByVal cod As String, ByVal DbOrig As Mdb, ByRef StringaReport As String, ByVal Aggiorno As Boolean)
        Dim Err As String = ""
        Dim RicMastroOrig As New Recordset()

        RicMastroOrig.Open(DbOrig, "Select * from mastri where " & Ge.Cw("Cod", "=", cod), False, "", Nothing, False)

        Dim RicMastro As New Recordset()
        RicMastro.Open(db, "Select * from mastri where " & Ge.Cw("Cod", "=", cod), False, "", Nothing, False)

        MastroConfrontaCampi("Cod", RicMastroOrig, RicMastro, Err)
        MastroConfrontaCampi("Descrizione", RicMastroOrig, RicMastro, Err)
        MastroConfrontaCampi("PatrEcon", RicMastroOrig, RicMastro, Err)
        If Err <> "" Then
            If Aggiorno = False Then
                FunzioniComuni.CC(StringaReport, "    Mastro " & cod & " " & DbOrig.RicTabN("mastri", "Descrizione", "Cod", cod) & " ha i seguenti campi discordanti:")
                FunzioniComuni.CC(StringaReport, Err)
                FunzioniComuni.CC(StringaReport, "")
            Else
                RicMastro.Edit()
                MastroSettaCampi(RicMastroOrig, RicMastro)
                RicMastro.Update()

                FunzioniComuni.CC(StringaReport, "    Mastro " & cod & " " & DbOrig.RicTabN("mastri", "Descrizione", "Cod", cod) & " Aggiornati i campi discordanti:")
                FunzioniComuni.CC(StringaReport, Err)
                FunzioniComuni.CC(StringaReport, "")
            End If
        End If
        RicMastroOrig.Dispose()
        RicMastro.Dispose()
    End Sub


    ''' <summary>
    ''' The value in the current ditta is printed first and the source value second. Each value over
    ''' 40 characters is cut to its first 39 plus "...", so a 45-character description prints as 42
    ''' characters. Empty values print as 'vuoto'.
    ''' </summary>
    Private Sub ContoConfrontaCampi(ByVal NomeCampo As String, ByVal RsContiOrig As Recordset, ByVal RsConti As Recordset, ByRef Err As String)
        If RsConti.Field(NomeCampo).Value <> RsContiOrig.Field(NomeCampo).Value Then
            Dim VEcchio As String = RsConti.Field(NomeCampo).Value.ToString()
            Dim VNuovo As String = RsContiOrig.Field(NomeCampo).Value.ToString()
            If VEcchio.Length > 40 Then VEcchio = VEcchio.Substring(0, 39) & "..."
            If VNuovo.Length > 40 Then VNuovo = VNuovo.Substring(0, 39) & "..."
            If VEcchio = "" Then VEcchio = "'vuoto'"
            If VNuovo = "" Then VNuovo = "'vuoto'"

            FunzioniComuni.CC(Err, "            Campo " & NomeCampo & ": " & VEcchio & " <> " & VNuovo)
        End If
    End Sub

    Private Sub MastroConfrontaCampi(ByVal NomeCampo As String, ByVal RsMastriOrig As Recordset, ByVal RsMastri As Recordset, ByRef Err As String)
        If RsMastri.Field(NomeCampo).Value <> RsMastriOrig.Field(NomeCampo).Value Then
            Dim VEcchio As String = RsMastri.Field(NomeCampo).Value.ToString()
            Dim VNuovo As String = RsMastriOrig.Field(NomeCampo).Value.ToString()
            If VEcchio.Length > 40 Then VEcchio = VEcchio.Substring(0, 39) & "..."
            If VNuovo.Length > 40 Then VNuovo = VNuovo.Substring(0, 39) & "..."
            If VEcchio = "" Then VEcchio = "'vuoto'"
            If VNuovo = "" Then VNuovo = "'vuoto'"
            FunzioniComuni.CC(Err, "            Campo " & NomeCampo & ": " & VEcchio & " <> " & VNuovo)
        End If
    End Sub

    ''' <summary>
    ''' Copies exactly the twelve fields compared in ContiVerificaSeCiSonoCampiConValoriDiversi, Cod
    ''' and Cfp included. Columns not in this list keep their current value on an update, or the
    ''' value AddNew gives them on an insert.
    ''' </summary>
    Private Sub ContoSettaCampi(ByVal RsContiOrig As Recordset, ByVal RsConti As Recordset)
        RsConti.Field("Cfp").Value = RsContiOrig.Field("Cfp").Value
        RsConti.Field("Cod").Value = RsContiOrig.Field("Cod").Value
        RsConti.Field("Descrizione1").Value = RsContiOrig.Field("Descrizione1").Value
        RsConti.Field("PatrEcon").Value = RsContiOrig.Field("PatrEcon").Value
        RsConti.Field("ContoRiepCF").Value = RsContiOrig.Field("ContoRiepCF").Value
        RsConti.Field("CeeDare").Value = RsContiOrig.Field("CeeDare").Value
        RsConti.Field("CeeAvere").Value = RsContiOrig.Field("CeeAvere").Value
        RsConti.Field("Immobilizz").Value = RsContiOrig.Field("Immobilizz").Value
        RsConti.Field("RitenutaAFatture").Value = RsContiOrig.Field("RitenutaAFatture").Value
        RsConti.Field("RitenutaBFatture").Value = RsContiOrig.Field("RitenutaBFatture").Value
        RsConti.Field("PercCostoNonDed").Value = RsContiOrig.Field("PercCostoNonDed").Value
        RsConti.Field("ContoCostiNonDed").Value = RsContiOrig.Field("ContoCostiNonDed").Value

    End Sub

    ''' <summary>
    ''' Copies the three fields compared in MastriVerificaSeCiSonoCampiConValoriDiversi.
    ''' </summary>
    Private Sub MastroSettaCampi(ByVal RsMastriOrig As Recordset, ByVal RsMastri As Recordset)
        RsMastri.Field("Cod").Value = RsMastriOrig.Field("Cod").Value
        RsMastri.Field("Descrizione").Value = RsMastriOrig.Field("Descrizione").Value
        RsMastri.Field("PatrEcon").Value = RsMastriOrig.Field("PatrEcon").Value
    End Sub

    Private Sub RiempieListDitte(ByVal ListDitte As ListBox)
        Dim I As Integer = 0
        ListDitte.Items.Clear()

        Try
            ' Lists the subfolders matching *.DIT under the folder returned by DirTxtLegge. Any
            ' exception is shown in a message box and leaves the list with whatever was added
            ' before the failure.
            Dim Di As New IO.DirectoryInfo(Utility.Util.DirTxtLegge())
            Dim dirs As IO.DirectoryInfo() = Di.GetDirectories("*.DIT")
            Dim Dir As String = GetSetting("TalreDor", "Cartelle", "ArchivioPredefinito")
            For I = 0 To dirs.Length - 1
                ' Takes the last four characters in upper case. For "ALFA.DIT", Len is 8, so Mid
                ' starts at 5 and gives ".DIT"; the list then shows "ALFA", which is the name
                ' before the position InStr returns.
                If Mid(dirs(I).Name.ToUpper, Len(dirs(I).Name) - 3, 4) = ".DIT" Then
                    ListDitte.Items.Add(Mid(dirs(I).Name, 1, InStr(dirs(I).Name.ToUpper, ".DIT") - 1))
                End If

            Next I
            ' Preselects DittaEsempio; if that name is not in the list, the selection is left as
            ' it was.
            ListDitte.SelectedItem = "DittaEsempio"
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Returns an empty string for an empty code or for a mastro with no P accounts in its range.
    ''' Otherwise it returns a message saying the mastro is used in the chart of accounts.
    ''' </summary>
    Private Function IntegritaReferenzialeMastri(ByVal Cod As String) As String
        Dim Err As String = ""
        If Cod = "" Then Return ""
        Dim RsAnag As New Recordset
        Dim Sql As String = "select cod from anagrafiche "
        Sql = Sql & " where " & Ge.Cw("cfp", "=", "P")
        Sql = Sql & " and " & Ge.Cw("cod", ">=", Cod)
        ' The range runs from the mastro code up to the code followed by a dot and a run of z, so
        ' "10" covers "10.05".
        Sql = Sql & " and " & Ge.Cw("cod", "<=", Cod & ".zzzzzzzzzzzzz")
        RsAnag.Open(db, Sql, False)
        If RsAnag.NoMatch = False Then Err = Err & vbLf & "- piano dei conti"
        RsAnag.Dispose()
        If Err <> "" Then
            Err = "Mastro " & Cod & " non si può modificare o eliminare perchè è stato utilizzato in:" & Err
            Return Err
        Else
            Return Err
        End If
    End Function

End Class
