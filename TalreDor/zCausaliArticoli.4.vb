' Edit form for accounting causal codes, made of a header record (TaInte, table Tabe) and its
' preset movement rows (TaRigheMov, stored in CausaliArt_r under the same Cod). PConferma
' validates the form fields and locks Tabe, then checks that a new or changed code is not a
' duplicate and that the old code is not referenced elsewhere. It then moves the child rows to the
' new code, saves the header, commits and reloads. PElimina and IntegritaReferenziale share the
' same reference check. The remaining handlers print listings, open account lookups and edit the
' preset rows.
Imports MdbSQL
Imports BrariZa

Partial Public Class zCausaliArticoli
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Field checks run before the table lock, so these early exits have nothing to release.
    ''' </summary>
    Private Sub PConferma_Click(sender As Object, e As EventArgs) Handles PConferma.Click
        Dim MySql As String = String.Empty

        If Cod.Value = "" Then
            FunzioniComuni.MsgBlu(Cod, "Inserire il codice", Me, 0, 0)
            Return
        End If

        ' A non-zero Sbilancio blocks saving, because the preset rows must total the same in dare
        ' and avere.
        If Sbilancio.Value <> 0 Then
            MsgBox("sbilancio su registrazioni preimpostate: il totale dare deve essere uguale all'avere", vbInformation)
            Return
        End If

        If ContoD.Value <> "" Then
            If FunzioniComuni.EsisteConto(CfpD.Value, ContoD, db, Me, 0, 0, True) = False Then
                ContoD.Focus()
                Exit Sub
            End If
        End If
        If ContoA.Value <> "" Then
            If FunzioniComuni.EsisteConto(CfpA.Value, ContoA, db, Me, 0, 0, True) = False Then
                ContoA.Focus()
                Exit Sub
            End If
        End If
        'controllo di congruenza
        If (AntD.Value = True) And (CfpD.Value <> "F") Then
            MsgBox("La casella anticipo dare si può spuntare solo se è selezionato 'cliente'", vbInformation)
            Exit Sub
        End If
        If (AntA.Value = True) And (CfpA.Value <> "C") Then
            MsgBox("La casella anticipo avere si può spuntare solo se è selezionato 'fornitore'", vbInformation)
            Exit Sub
        End If
        ' The cash/bank, rounding and expense accounts are all validated with the fixed type "P",
        ' whatever CfpD and CfpA hold.
        If ContoCassaBanca.Value <> "" Then
            If FunzioniComuni.EsisteConto("P", ContoCassaBanca, db, Me, 0, 0, True) = False Then
                ContoCassaBanca.Focus()
                Exit Sub
            End If
        End If
        If ContoArrot.Value <> "" Then
            If FunzioniComuni.EsisteConto("P", ContoArrot, db, Me, 0, 0, True) = False Then
                ContoArrot.Focus()
                Exit Sub
            End If
        End If
        If ContoSpese.Value <> "" Then
            If FunzioniComuni.EsisteConto("P", ContoSpese, db, Me, 0, 0, True) = False Then
                ContoSpese.Focus()
                Exit Sub
            End If
        End If

        ' The save stops when RigaAperta reports True for the movement-row frame, so a row still
        ' being edited is not left out of the save.
        If FunzioniComuni.RigaAperta(FrameRigaMov, TaRigheMov, "Movimenti preimpostati", True) Then Return

        ' From here on, each early exit calls UnLockTabella before leaving. Any new exit path
        ' added below must do the same, or Tabe stays locked.
        db.LockTabella(Tabe)

        ' The typed Cod is compared with the stored one. Example: stored "V01" and typed "V02"
        ' means "V02" must not already exist in Tabe, and IntegritaReferenziale then tests the old
        ' "V01". For a new record the stored cod is "", so IntegritaReferenziale returns False
        ' without querying.
        If Cod.Value <> TaInte.Field("cod").Value Then
            'ho modificato il codice/o è nuovo documento

            If db.Esiste(Tabe, New Object() {"cod", Cod.Value}) = True Then
                FunzioniComuni.MsgBlu(Cod, "E' stato inserito un codice già esistente", Me, 0, 0)
                db.UnLockTabella(Tabe)
                Exit Sub
            Else
                'sono in modifica scheda o nuovo documento ma non esisteva il codice inserito
                If IntegritaReferenziale() Then
                    db.UnLockTabella(Tabe)
                    Cod.Focus()
                    Exit Sub
                End If
            End If
        End If

        If (AutoPrimaNota.Value = True) And (RegPreImp.Value = True) Then
            MsgBox("Non si puo selezionare entrambe le caselle 'Registrazione preimpostata sempice' e 'Registrazione preimpostata complessa'", vbInformation)
            db.UnLockTabella(Tabe)
            Exit Sub
        End If
        ' The CausaliArt_r existence test uses the stored code, because the child rows are renamed
        ' only further down.
        If (RegPreImp.Value = True) And (db.Esiste("CausaliArt_r", New Object() {"Cod", TaInte.Field("cod").Value}) = False) Then
            MsgBox("E'selezionato 'Registrazione preimpostata complessa' ma la registrazione non è inserita", vbInformation)
            db.UnLockTabella(Tabe)
            Exit Sub
        ElseIf (RegPreImp.Value = False) And (db.Esiste("CausaliArt_r", New Object() {"Cod", TaInte.Field("cod").Value}) = True) Then
            ' The user can confirm saving with rows present but the complex flag off. The default
            ' button is No.
            Select Case MsgBox("E'inserita una Registrazione preimpostata complessa ma la casella 'Registrazione preimpostata complessa' non è selezionata" & vbCrLf & "proseguo ugualmente", vbQuestion + vbYesNo + vbDefaultButton2)
                Case vbNo
                    db.UnLockTabella(Tabe)
                    Exit Sub
            End Select
        End If

        ' Moves the preset rows from the stored code to the typed one while TaInte's cod still
        ' holds the old value, which is why it precedes AggiornaDati. When the code is unchanged,
        ' it rewrites the same value.
        db.Execute("update CausaliArt_R set " + Ge.Cw("Cod", "=", Cod.Value) + " where " + Ge.Cw("Cod", "=", TaInte.Field("cod").Value), True)

        TaInte.AggiornaDati(Me)
        TaInte.Update()
        TaRigheMov.Dispose()

        ' The header update, the row rename and SettaNlDappertutto are all committed together on
        ' the next line.
        FunzioniComuni.SettaNlDappertutto(db)

        db.TransactionCommit()
        db.UnLockTabella(Tabe)
        TaInte.Dispose()

        MsgBox("Salvato CAUSALE CONTABILE " + Cod.Value, vbInformation)

        ' Clearing Rt1 first makes the next assignment a change, even when Rt1 already held this
        ' code.
        Rt1.Value = ""
        Rt1.Value = Cod.Value
        VideataIniziale(1)
    End Sub

    ''' <summary>
    ''' Existing records are checked for references and confirmed, then their rows are deleted
    ''' before the header. A new record is only confirmed and discarded, with no deletes. Both paths
    ''' then dispose the tables, commit and reset the view.
    ''' </summary>
    Private Sub PElimina_Click(sender As Object, e As EventArgs) Handles PElimina.Click

        If FunzioniComuni.RigaAperta(FrameRigaMov, TaRigheMov, "Indirizzo", True) Then Exit Sub

        If NuovoDoc = False Then
            If IntegritaReferenziale() Then Exit Sub
            If MsgBox("CONFERMA ELIMINAZIONE CAUSALE CONTABILE " + TaInte.Field("cod").Value + vbLf, vbYesNo + vbQuestion + vbDefaultButton2) = MsgBoxResult.No Then
                Exit Sub
            End If

            db.Delete("CausaliArt_r", New Object() {"COD", TaInte.Field("Cod").Value})
            TaInte.Delete()
        Else 'se nuovodoc
            If MsgBox("Conferma eliminazione nuovo inserimento CAUSALE CONTABILE", vbYesNo + vbQuestion + vbDefaultButton2) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        TaRigheMov.Dispose()
        TaInte.Dispose()
        db.TransactionCommit()

        Rt1.Value = ""
        VideataIniziale(1)
    End Sub

    ''' <summary>
    ''' Returns True and shows one message listing every table that uses the stored code. Example: a
    ''' code found in articoli and ritenute yields two listed lines and True. With no matches it
    ''' returns False silently.
    ''' </summary>
    Private Function IntegritaReferenziale() As Boolean
        Dim NomeTabelleColl As String = String.Empty
        Dim SiTrovatoNellaTabella As Boolean

        ' An empty stored code (a new record) skips all queries.
        If TaInte.Field("cod").Value = "" Then Return False

        If db.Esiste("articoli", New Object() {"causaleart", TaInte.Field("cod").Value}) Then
            NomeTabelleColl += vbLf + "- articoli contabili"
        End If
        If db.Esiste("pagamento", New Object() {"causaleart", TaInte.Field("cod").Value}) Then
            NomeTabelleColl += vbLf + "- tabella codici pagamento"
        End If
        ' registriiva is checked on four separate columns, each listed on its own line in the
        ' message.
        If db.Esiste("registriiva", New Object() {"causaleart", TaInte.Field("cod").Value}) Then
            NomeTabelleColl += vbLf + "- tabella registri iva (causaleart)"
        End If
        If db.Esiste("registriiva", New Object() {"CausaleArtRevChargecosto", TaInte.Field("cod").Value}) Then
            NomeTabelleColl += vbLf + "- tabella registri iva (CausaleArtRevChargecosto)"
        End If
        If db.Esiste("registriiva", New Object() {"CausaleArtNVarD", TaInte.Field("cod").Value}) Then
            NomeTabelleColl += vbLf + "- tabella registri iva (CausaleArtNVarD)"
        End If
        If db.Esiste("registriiva", New Object() {"Causale74ter", TaInte.Field("cod").Value}) Then
            NomeTabelleColl += vbLf + "- tabella registri iva (Causale74ter)"
        End If
        If db.Esiste("ritenute", New Object() {"causaleart", TaInte.Field("cod").Value}) Then
            NomeTabelleColl += vbLf & "- tabella ritenute"
        End If
        If db.Esiste("scadenzeap", New Object() {"causaleart", TaInte.Field("cod").Value}) Then
            NomeTabelleColl += vbLf & "- tabella scadenzeAP"
        End If

        SiTrovatoNellaTabella = (NomeTabelleColl <> "")

        If SiTrovatoNellaTabella = True Then
            MsgBox("il codice non si può modificare o eliminare perchè è stato utilizzato in:" + NomeTabelleColl, vbExclamation)
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Writes the two chosen causals straight into every SCADENZEAP row with COD "A" or "P". This
    ''' runs outside the header save and its table lock.
    ''' </summary>
    Private Sub Bottone1_Click(sender As Object, e As EventArgs) Handles Bottone1.Click
        db.Execute("update SCADENZEAP set " + Ge.Cw("CAUSALEART", "=", CauPagScadAttive.Value) + " where " + Ge.Cw("COD", "=", "A"), True)
        db.Execute("update SCADENZEAP set " + Ge.Cw("CAUSALEART", "=", CauPagScadPassive.Value) + " where " + Ge.Cw("COD", "=", "P"), True)

        MsgBox("impostazioni salvate")
    End Sub

    ''' <summary>
    ''' Each account field pairs a search handler (zBinocolo) with a handler that opens the
    ''' account's master data (zTrePtPremuto). The latter uses the account type from CfpD or CfpA,
    ''' or the fixed "P".
    ''' </summary>
    Private Sub ContoD_zBinocolo() Handles ContoD.zBinocolo
        FunzioniComuni.ContoZbinocolo(ContoD, True)
    End Sub

    Private Sub ContoD_zTrePtPremuto() Handles ContoD.zTrePtPremuto
        FunzioniComuni.ApreAnagrafiche(CfpD.Value, ContoD.Value, MdiParent)
    End Sub

    Private Sub ContoA_zBinocolo() Handles ContoA.zBinocolo
        FunzioniComuni.ContoZbinocolo(ContoA, True)
    End Sub

    Private Sub ContoA_zTrePtPremuto() Handles ContoA.zTrePtPremuto
        FunzioniComuni.ApreAnagrafiche(CfpA.Value, ContoA.Value, MdiParent)
    End Sub

    Private Sub ContoCassaBanca_zBinocolo() Handles ContoCassaBanca.zBinocolo
        FunzioniComuni.ContoZbinocolo(ContoCassaBanca, True)
    End Sub

    Private Sub ContoCassaBanca_zTrePtPremuto() Handles ContoCassaBanca.zTrePtPremuto
        FunzioniComuni.ApreAnagrafiche("P", ContoCassaBanca.Value, MdiParent)
    End Sub

    Private Sub ContoArrot_zBinocolo() Handles ContoArrot.zBinocolo
        FunzioniComuni.ContoZbinocolo(ContoArrot, True)
    End Sub

    Private Sub ContoArrot_zTrePtPremuto() Handles ContoArrot.zTrePtPremuto
        FunzioniComuni.ApreAnagrafiche("P", ContoArrot.Value, MdiParent)
    End Sub

    Private Sub ContoSpese_zBinocolo() Handles ContoSpese.zBinocolo
        FunzioniComuni.ContoZbinocolo(ContoSpese, True)
    End Sub
    Private Sub ContoSpese_zTrePtPremuto() Handles ContoSpese.zTrePtPremuto
        FunzioniComuni.ApreAnagrafiche("P", ContoSpese.Value, MdiParent)
    End Sub

    ''' <summary>
    ''' Builds the causal listing: a page header and rule, then one block per CAUSALIART record
    ''' ordered by COD, then a closing rule. The wait cursor covers only the record loop.
    ''' </summary>
    Private Sub PConfermaStCausali_Click(sender As Object, e As EventArgs) Handles PConfermaStCausali.Click
        Dim Sql As String
        Dim rwTaConti As Recordset
        Dim RigIva As Recordset
        Dim Cau As String
        Dim M As New SelriTix.Mpu

        M.Apri(FunzioniComuni.DbDitta, "StCau", "base", False, 1, "Causali contabili", 1, False, False)

        M.InizioSezione(1D)

        FunzioniComuni.IntestaFoglio(db, M, "", "", "", "", "Pag.", False)

        M.SaltaRighe(2)

        M.NuovaRiga()
        M.StCampo("linea", "", "", False)
        M.FineRiga()

        M.SaltaRighe(3)

        Cursor = Cursors.WaitCursor

        rwTaConti = New Recordset
        rwTaConti.Open(db, "SELECT * FROM CAUSALIART WHERE 1=1 ORDER BY COD", False, "", Nothing, False, True, Nothing, 30)
        ' Reads the recordset until NoMatch turns True after MoveNext. An empty table prints only
        ' the header and the rules.
        Do Until rwTaConti.NoMatch
            M.NuovaRiga()
            M.StCampo("conto", rwTaConti.Field("cod").Value, "", False)

            M.StCampo("descrizione", rwTaConti.Field("descrizione").Value, "", False)

            Cau = ""
            ' Primanota counterparts are printed only when AutoPrimaNota is True and at least one
            ' of the four CFP/Conto fields is non-empty.
            If rwTaConti.Field("AutoPrimaNota").Value = True Then
                If (rwTaConti.Field("CFPD").Value <> "") Or (rwTaConti.Field("ContoD").Value <> "") Or
                    (rwTaConti.Field("CFPA").Value <> "") Or (rwTaConti.Field("ContoA").Value <> "") Then
                    Cau += "- Contropartite per registrare in primanota:" + vbCrLf
                    Cau = Cau + "    " + rwTaConti.Field("CFPD").Value + " " + rwTaConti.Field("ContoD").Value + " " + rwTaConti.Field("CFPA").Value + " " + rwTaConti.Field("ContoA").Value + vbCrLf
                End If
            End If

            ' Example: a record with only ImportoSpese = 2 still prints this block, with three
            ' empty account lines and "importo spese 2".
            If (rwTaConti.Field("ContoCassaBanca").Value <> "") Or (rwTaConti.Field("ContoArrot").Value <> "") Or
                   (rwTaConti.Field("ContoSpese").Value <> "") Or (rwTaConti.Field("ImportoSpese").Value <> 0) Then
                Cau += "- dati per registrare pagamenti con scarico partite:" & vbCrLf
                Cau = Cau + "    conto cassa/banca " + rwTaConti.Field("ContoCassaBanca").Value + vbCrLf
                Cau = Cau + "    conto arrotondamenti " + rwTaConti.Field("ContoArrot").Value + vbCrLf
                Cau = Cau + "    conto spese " + rwTaConti.Field("ContoSpese").Value + vbCrLf
                Cau += "    importo spese " & rwTaConti.Field("ImportoSpese").Value.ToString & vbCrLf
            End If

            ' The Automatismi field is skipped when neither block applied.
            If Cau <> "" Then M.StCampo("Automatismi", Cau, "", False)

            M.SaltaRighe(5)
            M.FineRiga()

            rwTaConti.MoveNext()
        Loop

        M.SaltaRighe(2)
        M.NuovaRiga()
        M.StCampo("linea", "", "", False)
        M.FineRiga()

        M.SaltaRighe(3)

        rwTaConti.Dispose()

        Cursor = Cursors.Default

        M.FineSezione()
        M.FineStampa(False, "", "")
    End Sub

    Private Sub ContoD_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles ContoD.Trovato

    End Sub

    Private Sub Rt1_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles Rt1.Trovato

    End Sub

    ''' <summary>
    ''' Sets NuovoDoc before SettaDati(True). PElimina reads NuovoDoc to decide whether anything is
    ''' deleted from the database.
    ''' </summary>
    Private Sub pDuplica_Click(sender As Object, e As EventArgs) Handles pDuplica.Click
        If Rt1.Value = "" Then
            FunzioniComuni.MsgBlu(Rt1, "Selezionare un tipo documento", Me, 0, 0)
            Exit Sub
        End If

        NuovoDoc = True
        SettaDati(True)

        Return

    End Sub

    Private Sub TabControl1_Load(sender As Object, e As EventArgs) Handles TabControl1.Load

    End Sub

    Private Sub pStampa_Click(sender As Object, e As EventArgs) Handles pStampa.Click
        Dim m As New MpuRe2.Mpu

        ' Prints Rt1's record source as a table at font size 8.25, titled with the form caption.
        m.StampaTabella(db, Rt1.zRecordSource, 8.25, True, Me.Text, "")
    End Sub

    ''' <summary>
    ''' After a type is chosen, CFPTrovato receives that type together with the matching account
    ''' field.
    ''' </summary>
    Private Sub cfpR1_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles cfpR1.Trovato
        FunzioniComuni.CFPTrovato(cfpR1.Value, ContoR1, True)
    End Sub

    Private Sub ContoR1_zBinocolo() Handles ContoR1.zBinocolo
        FunzioniComuni.ContoZbinocolo(ContoR1, True)
    End Sub

    Private Sub ContoR1_zTrePtPremuto() Handles ContoR1.zTrePtPremuto
        FunzioniComuni.ApreAnagrafiche(cfpR1.Value, ContoR1.Value, MdiParent)
    End Sub

    Private Sub CfpControp_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles CfpControp.Trovato
        FunzioniComuni.CFPTrovato(CfpControp.Value, ContoControp, True)
    End Sub

    Private Sub ContoControp_zBinocolo() Handles ContoControp.zBinocolo
        FunzioniComuni.ContoZbinocolo(ContoControp, True)
    End Sub

    Private Sub ImpoDare_Leave(sender As Object, e As EventArgs) Handles ImpoDare.Leave
        DareAvere()
    End Sub

    Private Sub ImpoAvere_Leave(sender As Object, e As EventArgs) Handles ImpoAvere.Leave
        DareAvere()
    End Sub

    ''' <summary>
    ''' Keeps at most one side non-zero, and dare wins. Example: dare 100 and avere 50 gives avere
    ''' 0, and then the second test leaves dare at 100.
    ''' </summary>
    Private Sub DareAvere()
        If ImpoDare.Value <> 0 Then ImpoAvere.Value = 0
        If ImpoAvere.Value <> 0 Then ImpoDare.Value = 0
    End Sub

    ''' <summary>
    ''' Opening a grid row is refused while another row is open. Otherwise the row is found by id
    ''' and loaded into the frame in edit mode (NuovaRigaMov False), with ContropAutomatiche
    ''' disabled.
    ''' </summary>
    Private Sub GrigliaRigheMov_Trovato(ID As Long) Handles GrigliaRigheMov.Trovato
        Dim SqlCliFor As String

        If FunzioniComuni.RigaAperta(FrameRigaMov, TaRigheMov, "", True) Then Exit Sub

        TaRigheMov.Find("id", ID)

        ImpoDare.Enabled = True
        ImpoAvere.Enabled = True
        FrameRigaMov.Visible = True

        ContropAutomatiche.Enabled = False

        NuovaRigaMov = False

        TaRigheMov.CaricaDati(Me)

        FrameRigaMov.zCaption = "Modifica riga"

        PConfermaRigaMov.Focus()
    End Sub

    Private Sub pRegPreImp_Click(sender As Object, e As EventArgs) Handles pRegPreImp.Click
        TabControlInserimentoDati.SelectedPage = TabDati2
    End Sub

    Private Sub TabControlInserimentoDati_Load(sender As Object, e As EventArgs) Handles TabControlInserimentoDati.Load

    End Sub

    Private Sub zCausaliArticoli_Shown(sender As Object, e As EventArgs) Handles Me.Shown

    End Sub

    ''' <summary>
    ''' Deletes every row under the stored code directly in the database. After an unsaved code
    ''' change, the rows under the old code are the ones removed. The grid is then refreshed, the
    ''' frame hidden and Tot called.
    ''' </summary>
    Private Sub pEliminaTutteLeRighe_Click(sender As Object, e As EventArgs) Handles pEliminaTutteLeRighe.Click
        db.Delete("CausaliArt_r", New Object() {"COD", TaInte.Field("Cod").Value})
        GrigliaRigheMov.McRefresh1(False)
        FrameRigaMov.Visible = False
        Tot()

    End Sub
End Class
