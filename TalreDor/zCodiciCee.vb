' Maintains the Cee table of balance-sheet reclassification codes and lets the user link accounts
' in Anagrafiche to a code. PNuovo and PApri both lead to SettaDati, which starts a transaction
' and opens TaInte on a new or existing row. From there PConferma validates and saves, and
' PElimina deletes and commits. Switching back to the first tab or closing the form drops the open
' record. NuovoDoc, TaInte and the db connection are shared by all these handlers, so SettaDati
' must run before confirm or delete. A second panel lists accounts linked to the code chosen in
' Rt1, and ImportaCee replaces the whole coding with the DittaEsempio one.
Imports MdbSQL
Imports BrariZa
Imports GeneralCls
Imports EngineXml
Imports Extensions

Public Class zCodiciCee
    Private Shared myLogger As Logger = Utility.LOGGERINIT.myLogger

    ''' <summary>
    ''' Table name used for locking, existence checks, the fixed-code lookup and the final save.
    ''' </summary>
    Private Const Tabe As String = "Cee"
    Private Const Scritta As String = "Codice riclassificazione bilancio"
    ''' <summary>
    ''' Chooses the insert path (AddNew) or the edit path in SettaDati, and the kind of confirmation
    ''' asked in PElimina.
    ''' </summary>
    Dim NuovoDoc As Boolean = False
    Dim EN As New MdbSQL.Mengine
    Dim db As New Mdb
    Dim Ge As New GeneralCls.GeneralCls

    ''' <summary>
    ''' Holds the single Cee row being edited; it is opened in SettaDati and disposed on save,
    ''' delete, leaving the data tab or closing the form.
    ''' </summary>
    Dim TaInte As New Recordset("TaInte")


    Dim EsercizioContabileDaData As Date
    Dim EsercizioContabileAaData As Date

    Public Sub New()

        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()
        ' Aggiungere le eventuale istruzioni di inizializzazione dopo la chiamata a InitializeComponent().

    End Sub
    Private Inizializzato As Boolean

    ''' <summary>
    ''' Inizializzato makes this run once, because it opens the connection and binds the lookup controls.
    ''' </summary>
    Public Sub init()
        If (Not Inizializzato) Then
            Inizializzato = True
            db.Open(EN, DbDitta.StrConn, Start, Me)
            Ge.SettaDbSuTuttiGliRt(Me, db)
            VideataIniziale(1)
            ' The lookup searches the ZCee source, while editing reads and writes the Cee table.
            Rt1.zRecordSource = "select * from ZCee"
            Rt1.zTitolo = "Ricerca Cee"

            ' The account-link panel stays hidden until Rt1 finds a code that is not fixed.
            Me.Frame4.Visible = False
            GrigliaContiZRecordSource()
        End If
    End Sub

    Private Sub CodiciCee_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        McHelp1.zCaption = "clicca qui per istruzioni su " & Me.Text  ' personalizza la scritta 

            init()

    End Sub

    Private Sub CodiciCee_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' Page 1 is the data-entry page, which is only selected while a record is open.
        If TabControl1.SelectedIndex = 1 Then ' c'è un doc aperto
            ' A result of 1 means the user wants to keep the record, so closing is cancelled; any
            ' other result drops the record before the connection is closed.
            If MsgDocApertoX(TabInserimentoDati.zText, Me.Text) = 1 Then
                e.Cancel = True  ' non annulla la chiusura
                Exit Sub
            Else ' non vuole salvare quindi chiude il documento
                TaInte.Dispose()
            End If
        End If
        db.mClose()
    End Sub

    Private Sub TabControl1_AfterSwitchPages(sender As System.Object, e As BrariZa.McTab.AfterSwitchPagesEventArgs) Handles TabControl1.AfterSwitchPages
        ' Going back to the first page while a record is open either returns to the data page or
        ' undoes the transaction begun in SettaDati.
        If TabControl1.SelectedPage Is TabNuovoApri Then
            If MsgDocApertoX(TabInserimentoDati.zText, Me.Text) = 1 Then
                TabControl1.SelectedPage = TabInserimentoDati
                Exit Sub
            Else
                TaInte.Dispose()
                db.TransactionRollback()
                VideataIniziale(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Disables every page except index 0, shows the first page and clears the record caption;
    ''' SettaFocus 1 moves focus to PNuovo, while the value 2 used by SettaDati leaves focus alone.
    ''' </summary>
    Sub VideataIniziale(ByVal SettaFocus As Integer)

        For i As Integer = 1 To TabControl1.zPages.Count - 1
            TabControl1.zPages(i).zEnabled = False
        Next

        TabControl1.SelectedPage = TabNuovoApri
        TabInserimentoDati.zText = ""
        If SettaFocus = 1 Then PNuovo.Focus()
    End Sub

    Private Sub PNuovo_Click(sender As System.Object, e As System.EventArgs) Handles PNuovo.Click
        Dim rsCee As New Recordset
        rsCee.Open(db, "SELECT * from cee")
        ' An empty Cee table means no coding exists yet, so new codes are refused and the user is
        ' offered the import from DittaEsempio instead.
        If rsCee.NoMatch Then
            rsCee.Dispose()
            If MsgBox("Per inserire o modificare bisogna prima importare la codifica predisposta nella DittaEsempio" & vbLf _
                   & "Si vuole importare adesso?" _
                   , vbQuestion + vbYesNo) = vbYes Then
                Me.ImportaCee.PerformClick()
            End If
        Else
            rsCee.Dispose()
            NuovoDoc = True
            SettaDati()
        End If
    End Sub

    Private Sub PApri_Click(sender As System.Object, e As System.EventArgs) Handles PApri.Click

        ' Checks that no other user has the selected row locked before it is opened for editing.
        If db.TestLockTabella("Select * from Cee where " + Ge.Cw("COD", "=", Rt1.Value)) Then
            MsgBox("Codice riclassificazione bilancio " & Rt1.Value & " già aperto da altro utente", vbInformation + vbOKOnly)
            Exit Sub
        End If

        NuovoDoc = False
        SettaDati()

    End Sub

    Sub SettaDati()
        ' The transaction opened here is closed by the commit in PElimina or by a rollback on a
        ' failed open or a tab switch.
        db.TransactionBegin()

        If NuovoDoc = True Then

            ' The always-false filter returns no rows but keeps the table's columns, so AddNew has
            ' a row shape to fill.
            TaInte.Open(db, "Select * from Cee where 1=0")

            TaInte.AddNew()
            TabInserimentoDati.zText = " NUOVO : " & Scritta

        Else
            ' Single quotes are doubled before being placed in the literal, so a code O'K becomes
            ' 'O''K'.
            TaInte.Open(db, "Select * from Cee where cod='" & Replace(CStr(Rt1.Value), "'", "''") & "'", True)
            If TaInte.NoMatch Then
                MsgBox(Scritta & " non esistente", vbInformation)
                db.TransactionRollback()
                TaInte.Dispose()
                VideataIniziale(2)
                Exit Sub
            Else
                ' Fixed codes always show the warning; only users with DaNoi true continue into
                ' editing, and everyone else is rolled back to the first page.
                If db.RicTabN(Tabe, "fisso", "cod", Rt1.Value) = True Then
                    MsgBox("Il codice " & Rt1.Value & " non è modificabile (è 'fisso' per la stampa del bilancio riclassificato)", vbInformation)
                    If Ge.DaNoi = False Then
                        db.TransactionRollback()
                        TaInte.Dispose()
                        VideataIniziale(2)
                        Exit Sub
                    End If
                End If

            End If
            TabInserimentoDati.zText = " - MODIFICA " & Scritta & " " & Rt1.Value
        End If

        TabInserimentoDati.zEnabled = True
        TabControl1.SelectedPage = TabInserimentoDati

        TabControlInserimentoDati.SelectedPage = TabDati1



        ' Copies the record's fields into the form controls.
        TaInte.CaricaDati(Me)

        If Ge.DaNoi = False Then
            Fisso.Visible = False
        End If

        Me.Frame2.Visible = True

        DA.Enabled = True
        PredispDaNoi.Enabled = True
        ' Users without DaNoi never see Frame2 or the predefined flag, and the Fisso box is also
        ' hidden for them above.
        If Ge.DaNoi = False Then
            Me.Frame2.Visible = False
            PredispDaNoi.Enabled = False
            If Fisso.Value = False Then ' nel caso di modfiche all'esercizio degli esercenti metto la possibilità di mofifiche solo del codice DA
                DA.Enabled = True
            End If
        End If


        If NuovoDoc = True Then
            Cod.Focus()
        Else
            PConferma.Focus()
        End If


    End Sub

    Private Sub TabControlInserimentoDati_Selecting(sender As System.Object, e As System.Windows.Forms.TabControlCancelEventArgs)
        If e.TabPage.Enabled = False Then
            e.Cancel = True
        End If
    End Sub

    Private Sub PConferma_Click(sender As System.Object, e As System.EventArgs) Handles PConferma.Click

        ' Checks run in order (empty code, '/' for users without DaNoi, DA value, renaming a
        ' predefined code), and the first failure stops the save.
        If Cod.Value = "" Then
            MsgBlu(Cod, "Inserire il codice", Me)
            Exit Sub
        End If

        If Ge.DaNoi = False Then
            If InStr(Cod.Value, "/") Then
                MsgBlu(Cod, "Non si può usare il simbolo '/' nel codice", Me)
                Exit Sub
            End If
        End If
        ' non si può cambiare il codice se è piedefinito nel programma (per dare aggiornamenti al cmabio di versione)
        If DA.Value <> "D" And DA.Value <> "A" And DA.Value <> "DA" Then
            MsgBlu(DA, "il campo può assumere esclusivamente i valori D oppure A oppure DA", Me)
            Exit Sub
        End If

        ' A predefined code keeps its stored value, and the control is reset to it so the user
        ' sees the original code again.
        If Cod.Value <> TaInte.Field("cod").Value AndAlso PredispDaNoi.Value = True Then
            MsgBox("il codice non si può modificare: si tratta di un codice predisposto nel programma")
            Cod.Value = TaInte.Field("cod").Value
            Exit Sub
        End If

        ' The table is locked before the duplicate check so nobody can insert the same code
        ' between the check and the save; each early exit below releases the lock.
        db.LockTabella(Tabe)

        ' Both checks run only when the code differs from the stored one; for a new record the
        ' stored code is empty, so IntegritaReferenziale returns False at once.
        If Cod.Value <> TaInte.Field("cod").Value Then
            If db.Esiste(Tabe, "cod", Cod.Value) Then
                MsgBlu(Cod, "E' stato inserito un codice già esistente", Me)
                db.UnLockTabella(Tabe)
                Exit Sub
            End If
            If IntegritaReferenziale() Then
                db.UnLockTabella(Tabe)
                Cod.Focus()
                Exit Sub
            End If
        End If

        SalvaRecordTabella(TaInte, db, Me, Tabe)

        TaInte.Dispose()
        MsgBox("Salvato " & Scritta & " " & Cod.Value, vbInformation)
        ' Clearing Rt1 first turns the second assignment into a change of value even when the
        ' saved code equals the old one.
        Rt1.Value = "" : Rt1.Value = Cod.Value
        VideataIniziale(1)

    End Sub

    Private Sub PElimina_Click(sender As System.Object, e As System.EventArgs) Handles PElimina.Click


        ' A stored record is refused if predefined or referenced by accounts. A new record only
        ' needs confirmation to abandon the AddNew row.
        If Not NuovoDoc Then

            If PredispDaNoi.Value = True Then
                MsgBox("non si può eliminare: si tratta di un codice predisposto nel programma")
                Exit Sub
            End If


            ' OrElse skips the confirmation box when accounts still reference the code; the
            ' confirmation defaults to No.
            If IntegritaReferenziale() OrElse MsgBox("CONFERMA ELIMINAZIONE " & Scritta & " " & TaInte.Field("cod").Value & vbLf _
                                                     , vbYesNo + vbQuestion + vbDefaultButton2) = vbNo Then
                Exit Sub
            Else
                TaInte.Delete()
            End If
        Else
            If MsgBox("Conferma eliminazione nuovo inserimento " & Scritta, vbYesNo + vbQuestion + vbDefaultButton2) = vbNo Then
                Exit Sub
            End If
        End If

        TaInte.Dispose()
        db.TransactionCommit()
        Rt1.Value = ""
        VideataIniziale(1)
    End Sub


    ''' <summary>
    ''' Returns True and warns when any Anagrafiche row has CEEDARE equal to the record's stored
    ''' code; an empty stored code jumps to Fine and returns False.
    ''' </summary>
    Private Function IntegritaReferenziale() As Boolean

        Dim ListaPertinenze As String = String.Empty

        If TaInte.Field("cod").Value = "" Then GoTo Fine

        If db.Esiste("ANAGRAFICHE", "CEEDARE", TaInte.Field("cod").Value) Then ListaPertinenze += ControlChars.Lf & "- piano dei conti"

        If ListaPertinenze <> "" Then
            MsgBox("il codice non si può modificare o eliminare perchè è collegato ad uno o più conti:" & ListaPertinenze, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
            Return True
        End If

Fine:
        Return False
    End Function


    Private Sub Rt1_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles Rt1.Trovato
        ' The link panel is offered only for codes whose fisso flag is false, and the grid is
        ' reloaded for the newly found code.
        If db.RicTabN("CEE", "FISSO", "COD", Rt1.Value) = False Then
            Frame4.Visible = True
        Else
            Frame4.Visible = False
        End If

        GrigliaContiZRecordSource()
        FrameRigaX.Visible = False
    End Sub

    Private Sub Rt1_zBinocolo() Handles Rt1.zBinocolo
        CeeZbinocolo(Rt1)
    End Sub

    Private Sub Rt1_zInBianco() Handles Rt1.zInBianco
        Frame4.Visible = False
        GrigliaContiZRecordSource()
        FrameRigaX.Visible = False
    End Sub

    Private Sub GrigliaContiZRecordSource()
        If Rt1.Value <> "" Then
            ' The always-false filter 1=2 leaves the grid empty when no code is selected.
            GrigliaConti.ZRecordSource = "select cod, descrizione1,ID from Anagrafiche where " & Ge.Cw("CEEDARE", "=", Rt1.Value)
        Else
            GrigliaConti.ZRecordSource = "select cod, descrizione1,ID from Anagrafiche where 1=2"
        End If

        GrigliaConti.McRefresh1()
    End Sub

    Private Sub PNuovaRigaX_Click(sender As System.Object, e As System.EventArgs) Handles PNuovaRigaX.Click
        Conto.Value = ""
        FrameRigaX.Visible = True
        Conto.Focus()
    End Sub

    Private Sub PConfermaRigaX_Click(sender As System.Object, e As System.EventArgs) Handles PConfermaRigaX.Click

        If Conto.Value = "" Then
            MsgBox("selezionare un conto", vbInformation)
            Conto.Focus()
            Exit Sub
        End If
        ' Only accounts with cfp 'P' are considered; a non-empty result means the account already
        ' points to another code.
        Dim CeeSuConto As String = db.RicTabN("Anagrafiche", "CeeDare", "cod", Conto.Value, "cfp", "P")
        If CeeSuConto <> "" Then
            ' Re-linking needs an explicit Yes (No is the default); otherwise the panel closes
            ' without writing.
            If MsgBox("Il conto " & Conto.Value _
                   & " è gia collegato a " & vbLf _
                   & CeeSuConto & " " & db.RicTabN("CEE", "DESCRIZIONE", "cod", CeeSuConto) & vbLf _
                   & "Si vuole scollegarlo e collegarlo a " & Rt1.Value & " ?", vbYesNo + vbQuestion + vbDefaultButton2) <> MsgBoxResult.Yes Then
                FrameRigaX.Visible = False
                Exit Sub
            End If
        End If
        FrameRigaX.Visible = False
        ' Writes the new link straight into Anagrafiche, replacing any previous code on that
        ' account.
        db.UpDtTabN("Anagrafiche", "CeeDare", Rt1.Value, "cod", Conto.Value, "cfp", "P")
        GrigliaContiZRecordSource()

    End Sub

    Private Sub pEliminaRigaX_Click(sender As System.Object, e As System.EventArgs) Handles pEliminaRigaX.Click
        FrameRigaX.Visible = False
    End Sub

    Private Sub GrigliaConti_Trovato(ByVal ID As Long) Handles GrigliaConti.Trovato

        If MsgBox("Scollego il conto", vbYesNo + vbDefaultButton2) = vbYes Then
            ' Picking a grid row unlinks that account by its ID, setting CeeDare to empty.
            db.UpDtTabN("Anagrafiche", "CeeDare", "", "ID", ID)
            GrigliaContiZRecordSource()
            FrameRigaX.Visible = False
        End If
    End Sub

    Private Sub Conto_zTrePtPremuto() Handles Conto.zTrePtPremuto
        ApreAnagrafiche("P", Conto.Value, MdiParent)
    End Sub

    Private Sub Conto_zBinocolo() Handles Conto.zBinocolo
        ContoZbinocolo(Conto)
    End Sub

    Private Sub StampoCodici_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object)

    End Sub

    Private Sub Test_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object)

    End Sub

    Private Sub ImportaCee_Click(sender As System.Object, e As System.EventArgs) Handles ImportaCee.Click

        ' UCase makes the match case-insensitive, so importing into the example company itself is
        ' refused.
        If UCase(DbDitta.DirDittaCorrente).Contains("DITTAESEMPIO") Then
            MsgBox("Sei già posizionato sull DittaEsempio: la codifica ricassificazione ed i collegamenti esistono già", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        Dim mes As String = "Conferma importazione codici riclassificazione predisposti nella DittaEsempio"
        mes += vbLf + vbLf & "NOTA: la codifica esistente ed i collegamenti con i conti verranno ELIMINATI"
        If MsgBox(mes, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.OkOnly) = MsgBoxResult.Yes Then
            Me.Cursor = Cursors.WaitCursor
            Dim dbDitt As New Mdb

            ' Builds the source connection by adding DittaEsempio.DIT as the initial catalog to
            ' the current connection string.
            Dim c As String = DbDitta.DB & ";initial catalog=DittaEsempio.DIT"

            dbDitt.Open(EN, c, Start, Me)

            ' The local codes are deleted before the copy so the imported codes cannot clash with
            ' rows already present.
            db.Execute("delete from CEE  WHERE 1=1", True)

            Dim cmd As String = "Insert into CEE (cod,descrizione,DA,InvertiSegno,Fisso,Importo,Somma,SpazioPrima,TiraRigaPrima,TiraRigaDopo,NuovaSezione,PredispDaNoi,CodXbrl,ImportoPrec)"
            cmd += "                  select  cod,descrizione,DA,InvertiSegno,Fisso,Importo,Somma,SpazioPrima,TiraRigaPrima,TiraRigaDopo,NuovaSezione,PredispDaNoi,CodXbrl,ImportoPrec "
            ' The bracketed three-part name reads the example company's CEE table through the
            ' current connection.
            cmd += " from [dittaesempio.DIT].[dbo].CEE WHERE 1=1"

            db.Execute(cmd, True)

            ' Every account link is cleared first, so accounts missing from the example company
            ' end up unlinked.
            db.Execute("update Anagrafiche set CEEDARE='' where 1=1", True)

            Dim rsConti As New Recordset

            rsConti.Open(dbDitt, "Select * from ANAGRAFICHE where CFP='P' AND CEEDARE<>'' ORDER BY COD")

            Dim contoNonValido As Boolean = False

            ' Each linked 'P' account of the example company passes its code to the same local
            ' account; if that account is absent, only the flag is set.
            Do While Not rsConti.NoMatch
                If db.Esiste("ANAGRAFICHE", "COD", rsConti.Field("COD").Value, "CFP", "P") Then
                    db.UpDtTabN("ANAGRAFICHE", "CEEDARE", rsConti.Field("CEEDARE").Value, "COD", rsConti.Field("COD").Value, "CFP", "P")
                Else
                    contoNonValido = True
                End If
                rsConti.MoveNext()
            Loop
            rsConti.Dispose()
            dbDitt.mClose()
            Me.Cursor = Cursors.Default

            mes = "Importazione eseguita"
            If contoNonValido Then
                mes += vbLf & "Il piano dei conti è diverso da quello standard: i collegamenti potrebbero non essere stati importati completamente"
            End If
            MsgBox(mes, vbInformation, Nothing)

        End If

    End Sub

    Private Sub zCodiciCee_Shown(sender As System.Object, e As System.EventArgs) Handles Me.Shown

    End Sub


End Class
