''' <summary>
''' Maintains the CdC table of cost centres, jobs and similar codes: a start page either creates a
''' new code or opens an existing one, and a data page edits, saves or deletes it. PNuovo and PApri
''' set NuovoDoc and call SettaDati, which begins a transaction and loads the record into TaInte.
''' PConferma locks the table, validates the code, writes the record, commits and unlocks. PElimina
''' deletes the record and commits. Going back to the start tab disposes TaInte and rolls back.
''' VideataIniziale resets the screen after every path, so each edit lives inside exactly one
''' transaction.
''' </summary>
Public Class zCommesse

    ''' <summary>
    ''' Used both as the table name and as the column name looked up in fatture_r and Movimenti by
    ''' IntegritaReferenziale.
    ''' </summary>
    Const Tabe As String = "CdC"
    Const Scritta As String = "Codice"
    ''' <summary>
    ''' Set by PNuovo or PApri before SettaDati; it picks the AddNew or edit branch there and the
    ''' delete branch in PElimina.
    ''' </summary>
    Dim NuovoDoc As Boolean = False
    Dim EN As New MdbSQL.Mengine
    Dim db As New MdbSQL.Mdb
    Dim Ge As New GeneralCls.GeneralCls
    Dim TaInte As New MdbSQL.Recordset("TaInte")
    Dim TaRigaListino As New MdbSQL.Recordset("TaRigaListino")
    Dim AcqTaRigaListino As New MdbSQL.Recordset("AcqTaRigaListino")
    Shared mylogger As Extensions.Logger = Utility.LOGGERINIT.myLogger

    Private Sub zCommesse_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Static in an instance method, so the setup below runs only on the first Load of this
        ' form instance.
        Static Fatto As Boolean
        If Fatto = False Then
            Fatto = True
            db.Open(EN, DbDitta.StrConn, Start, Me, Nothing, False, False)
            Ge.SettaDbSuTuttiGliRt(Me, db)
            VideataIniziale(1)
            Rt1.zRecordSource = "select * from ZCdC"
            Rt1.zTitolo = "Ricerca centri di costo, commesse, cantieri, reparti, ecc."
            Rt1.zSt = New MpuRe2.Mpu
            InfoLicN1.Visible = False

            ' With none of these three licences the info panel is shown and setup stops here,
            ' although the search source set above is already in place.
            If Not Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.LicenzaPrima) And _
            Not Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.LicenzaNesima) And _
            Not Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.software_box) Then
                VisualizzInfoLicSeNonCeNessunaLicenza(Me.InfoLicN1)
                Exit Sub
            End If

            ' A missing Commesse licence only shows the notice; the form stays usable.
            If Not Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.Commesse) Then
                InfoLicN1.zText = "Per utilizzare i Centri di Costo occorre"
                InfoLicN1.zText = InfoLicN1.zText & vbCrLf & "la licenza opzionale 'A9 Centri di Costo'"
                InfoLicN1.zText = InfoLicN1.zText & vbCrLf & "oppure il pacchetto FULL"
                InfoLicN1.Visible = True
            End If
        End If
    End Sub

    Private Sub TabControl1_AfterSwitchPages(ByVal sender As Object, ByVal e As BrariZa.McTab.AfterSwitchPagesEventArgs) Handles TabControl1.AfterSwitchPages
        If TabControl1.SelectedPage Is TabNuovoApri Then
            ' A result of 1 keeps the user on the data page with the open record; any other result
            ' discards the record and rolls back.
            If MsgDocApertoX(TabInserimentoDati.zText, Me.Text) = 1 Then
                TabControl1.SelectedPage = TabInserimentoDati
                Exit Sub
            End If

            TaInte.Dispose()
            db.TransactionRollback()
            VideataIniziale(1)
        End If
    End Sub

    Sub VideataIniziale(ByVal SettaFocus As Integer)
        Dim Rif As Integer
        ' Starts at index 1, so page 0 (the start page) stays enabled and every later page is
        ' disabled until SettaDati enables the data page.
        For Rif = 1 To TabControl1.zPages.Count - 1
            TabControl1.zPages.Item(Rif).zEnabled = False
        Next
        TabControl1.SelectedPage = TabNuovoApri
        TabInserimentoDati.zText = ""
        ' Focus moves to PNuovo only for 1; SettaDati passes 2 when a code is not found, so focus
        ' is left alone.
        If SettaFocus = 1 Then
            PNuovo.Focus()
        End If
    End Sub

    Private Sub PNuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PNuovo.Click
        Dim LimiteRaggiunto As Boolean
        Dim errMess As String = ""
        ' Any message is shown whether or not the limit was reached; only a reached limit blocks
        ' the new record.
        LimiteRaggiunto = SegnalaOltre100Articoli(db, Me.Name, GeneralCls.GeneralCls.TipiLic.Commesse, "", "", False, errMess)
        If errMess <> "" Then
            MsgBox(errMess, MsgBoxStyle.Information)
        End If
        If LimiteRaggiunto = True Then Exit Sub

        NuovoDoc = True
        SettaDati()
    End Sub

    Private Sub PApri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PApri.Click
        ' Refuses to open a code whose rows are reported as locked, before any transaction is
        ' started.
        If db.TestLockTabella("Select * from CdC where " & Ge.Cw("COD", "=", Rt1.Value)) Then
            MsgBox("Codice " + Rt1.Value + " già aperto da altro utente", MsgBoxStyle.Information)
            Exit Sub
        End If
        NuovoDoc = False
        SettaDati()
    End Sub

    Sub SettaDati()
        db.TransactionBegin()

        If NuovoDoc Then
            ' The where 1=0 query returns no rows but gives the table's columns, so AddNew yields
            ' a blank CdC row to fill.
            TaInte.Open(db, "Select * from CdC where 1=0", False, "", Nothing, False, False, Nothing, 30)
            TaInte.AddNew()
            CFP.Value = "C"
            TabInserimentoDati.zText = " NUOVO : Codice"
        Else
            TaInte.Open(db, "Select * from CdC where " & Ge.Cw("cod", "=", Rt1.Value), True, "", Nothing, False, False, Nothing, 30)
            If TaInte.NoMatch = True Then
                MsgBox("Codice non esistente", MsgBoxStyle.Information)
                TaInte.Dispose()
                VideataIniziale(2)
                db.TransactionRollback()
                Exit Sub
            End If
            ' Fixed codes are refused, but when Ge.DaNoi is true the message appears and editing
            ' continues anyway.
            If db.RicTabN(Tabe, "fisso", "cod", Rt1.Value) = True Then
                MsgBox("Impossibile modificare Codice fissa", MsgBoxStyle.Information)
                If Not Ge.DaNoi Then
                    TaInte.Dispose()
                    VideataIniziale(1)
                    db.TransactionRollback()
                    Exit Sub
                End If
            End If

            TabInserimentoDati.zText = " - MODIFICA Codice " + Rt1.Value
        End If

        'visualizza TabInserimentoDati in primo piano
        TabInserimentoDati.zEnabled = True
        TabControl1.SelectedPage = TabInserimentoDati
        TabControlInserimentoDati.SelectedPage = TabDati1

        TaInte.CaricaDati(Me)
        ' The Fisso control is shown only when Ge.DaNoi is true, matching the exception above.
        If Not Ge.DaNoi Then
            Fisso.Visible = False
        End If

        If NuovoDoc Then
            ' Repeated after CaricaDati, so a new record shows C whatever the load step wrote into
            ' CFP.
            CFP.Value = "C"
            Cod.Focus()
        Else
            PConferma.Focus()
        End If
    End Sub

    Private Sub CFP_Trovato(ByVal ID As System.Int64, ByVal Descr As System.String, ByVal CampoIngresso As System.String) Handles CFP.Trovato
        CFPTrovato(CFP.Value, Conto, True)
    End Sub

    Private Sub TabControl1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.Load
    End Sub

    Private Sub PConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PConferma.Click
        'errore se non scrivono un id
        If Cod.Value = "" Then
            MsgBlu(Cod, "Inserire il codice", Me, 0, 0)
            Exit Sub
        End If

        If Conto.Value = "" Then
            MsgBox("E'necessario inserire un " & CFP.zCaption & _
                    vbCrLf & "(Qualora il CdC non sia atribuibile ad un cliente o fornitore è necessario inserire un codice fittizio)", MsgBoxStyle.Information)
            Exit Sub
        End If

        'chiude x evitare ke mentre sta eseguendo la verifica inseriscino nuovi design con numerazioni già esistente

        db.LockTabella(Tabe)

        ' Comparison is with the code stored in TaInte, not yet overwritten. Renaming A1 to B2
        ' checks that B2 is free and that A1 is unused elsewhere. Each early exit unlocks the
        ' table but leaves the transaction open for another try.
        If Cod.Value <> TaInte.Field("cod").Value Then
            'test se nuovo Codice è già utilizzato
            If db.Esiste(Tabe, "cod", Cod.Value) = True Then
                MsgBlu(Cod, "E' stato inserito un codice già esistente", Me, 0, 0)
                db.UnLockTabella(Tabe)
                Exit Sub
            End If

            '***************************************************
            'verifica integrita referenziale codici ID come chiave esterna
            'utilizzo solo il primo x velocizzare se trovo uno esco subito
            '****************************************************
            If IntegritaReferenziale() = True Then
                db.UnLockTabella(Tabe)
                Cod.Focus()
                Exit Sub
            End If
        End If

        ' Form values are copied into the record first, so the statement below reads the new code.
        TaInte.AggiornaDati(Me)

        ' Listini_r rows with an empty CodiceRiga get this record's code inside the same
        ' transaction as the save.
        db.Execute("Update Listini_r set " & Ge.Cw("CodiceRiga", "=", TaInte.Field("Cod").Value) & " where Codiceriga=''", True)

        TaInte.Update()

        'setta Nl=True su tutte le tabelle tranne che per quelle indicate nell'apposita tabella
        Call SettaNlDappertutto(db)
        db.TransactionCommit()

        ' The lock is kept until after the commit, so no other user can save a clashing code in
        ' between.
        db.UnLockTabella(Tabe)

        TaInte.Dispose()
        MsgBox("Salvato Codice " + Cod.Value, MsgBoxStyle.Information)

        ' Clearing first and then assigning leaves the saved code in Rt1, ready for PApri.
        Rt1.Value = ""
        Rt1.Value = Cod.Value
        VideataIniziale(1)
    End Sub

    ''' <summary>
    ''' Returns True and warns when the stored code appears in the CdC column of fatture_r or
    ''' Movimenti. An empty stored code, as on a new record, returns False at once.
    ''' </summary>
    Private Function IntegritaReferenziale() As Boolean
        Dim msg As String = String.Empty

        If TaInte.Field("cod").Value = "" Then Return False

        If db.Esiste("fatture_r", Tabe, TaInte.Field("cod").Value) = True Then
            msg = msg & vbLf & "- fatture, ddt, movimentaizone magazzino"
        End If

        If db.Esiste("Movimenti", Tabe, TaInte.Field("cod").Value) = True Then
            msg = msg & vbLf & "- movimenti contabili"
        End If

        If msg <> "" Then
            MsgBox("il codice non si può modificare o eliminare perchè è stato utilizzato in:" & msg, MsgBoxStyle.Exclamation)
            Return True
        End If
        Return False
    End Function

    Private Sub PElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PElimina.Click
        ' An existing code is deleted only if it is unused and the user confirms; No is the
        ' default button. A new record just needs a confirmation, since it was never written.
        If NuovoDoc = False Then
            If IntegritaReferenziale() = True Then Exit Sub
            If MsgBox("CONFERMA ELIMINAZIONE Codice " + TaInte.Field("cod").Value + vbLf,
                     MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = vbNo Then Exit Sub
            TaInte.Delete()
        Else
            If MsgBox("Conferma eliminazione nuovo inserimento Codice", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = vbNo Then Exit Sub
        End If

        ' Both branches end with a commit, which ends the transaction opened by SettaDati.
        TaInte.Dispose()
        db.TransactionCommit()
        Rt1.Value = ""
        VideataIniziale(1)
    End Sub

    Private Sub btnVisualizza_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVisualizza.Click
        TabellaAllaGriglia(Me, "Centri di costo ", "zCdC", "SELECT * FROM  zCdC", db)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ApreForm(MovimentiPerCommessa, Start, True, True)
    End Sub

    Private Sub TabNuovoApri_Click(sender As Object, e As EventArgs) Handles TabNuovoApri.Click

    End Sub

    Private Sub McHelp1_Load(sender As Object, e As EventArgs) Handles McHelp1.Load

    End Sub

    Private Sub TabControlInserimentoDati_Load(sender As Object, e As EventArgs) Handles TabControlInserimentoDati.Load

    End Sub
End Class
