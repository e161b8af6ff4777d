Imports MdbSQL
Imports BrariZa
Partial Public Class RegistrazioniPrimaNota
    Inherits System.Windows.Forms.Form

    Private Sub DareAvere()

        ' A row keeps an amount on one side only; when both are non-zero, Dare wins, because Avere
        ' is cleared first and the second test then finds it zero.
        If ImpoDare.Value <> 0 Then
            ImpoAvere.Value = 0
        End If

        If ImpoAvere.Value <> 0 Then
            ImpoDare.Value = 0
        End If

    End Sub

    Private Sub PConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PConferma.Click
        Dim TestoMsgBox As String

        If RigaAperta(FrameRigaMov, TaRigheMov, "", True) <> 0 Then
            Exit Sub
        End If

        'sbilancio avere - dare y deve essere = 0
        If Sbilancio.Value <> 0 Then
            MsgBox("sbilancio: il totale dare deve essere uguale all'avere", MsgBoxStyle.Information)
            Exit Sub
        End If

        'qui ci passa dentro anche se la la data è precedente all'ultima stampata sul giornale
        'perchè aggiunge un articolo

        'la causale NON d iprima nota automatica viene inserita solo sul regime di competenza 
        'incasso o pagamento effettuativamente effettuato deve essere l'ufficio che lo fa
        If db.RicTabN("ANNI", "RegimeDiCassa", "ANNO", Anno.Value) Then
            If db.RicTabN("causaliart", "RegimeDiCassa", "cod", CausaleArt.Value) <> "" Then
                MsgBox("Non è consentito utilizzare la causale " + CausaleArt.Value + " in " + vbCrLf + _
                       Me.Text + vbCrLf + _
                       " in quanto è riservata agli incassi o pagamenti per il Regime di Cassa in semplificata " + _
                       "che non devono essere registrati da questa schermata", MsgBoxStyle.Information)
                Exit Sub
            End If

            If MsgBox("Regime di cassa:" + vbCrLf + "si desidera comunque inserire una operazione di prima nota che non verrà presa in considerazione nel 'registro incassi e pagamenti e nel relativi bilancio'", _
                      MsgBoxStyle.YesNo + MsgBoxStyle.Information) <> MsgBoxResult.Yes Then
                Exit Sub
            End If
        End If

        'qui -1 è solo un messaggio senza maschera se passa gestisce l'errore.

        If GiaStampSuGiornale(Data.Value, AnnoX.Value, False, Me.Text, db) = True Then Exit Sub
        'qui -1 maschera senza messaggio

        If ControlliAllaConfermaDelleRegistrazioniN(False, Data, DtDoc, AnnoX.Value, CausaleArt, db, Me, 0, 0) = False Then Exit Sub

        ''verifica che non ci siano cfp con codici conti errati
        TaRigheMov.Refresh()
        Do Until TaRigheMov.NoMatch
            ' One line with an account EsisteConto rejects blocks the whole save.
            If EsisteConto(TaRigheMov.Field("cfp").Value, TaRigheMov.Field("conto"), db, Me, 0, 0, True) = False Then Exit Sub

            TaRigheMov.MoveNext()
            If TaRigheMov.NoMatch = True Then
                Exit Do
            End If
        Loop
        ''

        TaRigheMov.Refresh()
        ' A balance of zero also holds when there are no rows at all, so an empty entry is refused
        ' here after the balance check has passed.
        If TaRigheMov.NoMatch Then
            MsgBox("prima di confermare bisogna inserire le 'righe' con gli importi in dare e avere ed i conti", MsgBoxStyle.Information)
            Exit Sub
        End If

        db.LockTabella("articoli")
        If ControlliNArticolo(NuovoDoc, Articolo.Value, TaInte, AnnoX.Value, db) = False Then
            db.UnLockTabella("articoli")
            TabControlInserimentoDati.ActivatePage(TabDati1)
            Exit Sub
        End If

        'Controlla se il num Protocollo non è gia esistente
        If VerificaProtGiaEsistente(NuovoDoc, AnnoX.Value, RIvaX.Value, "", NProt, Est, TaInte, db) = True Then
            TabControlInserimentoDati.ActivatePage(TabDati1)
            Exit Sub
        End If

        'salva preimpostata
        If SalvoRegistrazionePreimpostata.Checked = True Then
            ' The template is replaced wholesale: old CausaliArt_r rows for this causale go first,
            ' so a shorter entry leaves no stale lines.
            db.Execute("Delete from CausaliArt_r where " & Ge.Cw("Cod", "=", CausaleArt.Value), True)

            Dim TaRigheMovPreim As New MdbSQL.Recordset
            TaRigheMovPreim.Open(db, "select * from CausaliArt_r", False, "", Nothing, False, False, Nothing, 30)
            TaRigheMov.Refresh()
            Do Until TaRigheMov.NoMatch
                TaRigheMovPreim.AddNew()
                TaRigheMovPreim.Field("cod").Value = CausaleArt.Value
                TaRigheMovPreim.Field("cfp").Value = TaRigheMov.Field("cfp").Value

                'SE COMMENTSTATo IL IF QUI SOTto IL CONTO NON VIENE MAI RESO PREIMPOSTATO PER I CONTI PATRIM
                'LA PRESERVO IL CONTO SOLO PER I CONTi economici cioè quelli del movimento non iva duqnue (P Patrim)
                If TaRigheMov.Field("cfp").Value = "P" Then
                    TaRigheMovPreim.Field("conto").Value = TaRigheMov.Field("conto").Value
                Else
                    TaRigheMovPreim.Field("conto").Value = ""
                End If

                TaRigheMovPreim.Field("ImpoDare").Value = TaRigheMov.Field("ImpoDare").Value
                TaRigheMovPreim.Field("ImpoAvere").Value = TaRigheMov.Field("ImpoAvere").Value
                TaRigheMovPreim.Field("Descrizione").Value = TaRigheMov.Field("Descrizione").Value

                TaRigheMovPreim.Field("cfp").Value = TaRigheMov.Field("cfp").Value
                TaRigheMovPreim.Field("ContoControp").Value = TaRigheMov.Field("ContoControp").Value
                TaRigheMovPreim.Field("DiversiControp").Value = TaRigheMov.Field("DiversiControp").Value
                ' Posi is copied because CaricaRegistrazionePreimpostata reloads the rows ordered
                ' by posi.
                TaRigheMovPreim.Field("Posi").Value = TaRigheMov.Field("Posi").Value
                TaRigheMovPreim.Update()
                TaRigheMov.MoveNext()
            Loop
            TaRigheMovPreim.Dispose()

            db.UpDtTabN("CausaliArt", "DescrizionePreImp", Descrizione.Value, "Cod", CausaleArt.Value)
            db.UpDtTabN("CausaliArt", "RegPreImp", True, "Cod", CausaleArt.Value)
            ' AutoPrimaNota is cleared because CausaleArt_Trovato tests it first, and while it is
            ' True the stored template would never be proposed.
            db.UpDtTabN("CausaliArt", "AutoPrimaNota", False, "Cod", CausaleArt.Value)

        End If

        'Gli articoli nella tabella movimenti e pagamenti sono scritti su due caampi : articolo e anno
        'qui si può risettare il numero dell'articolo se manipolato dopo la pr inma assegnazione perchè slittato l'oridne dei motnati 
        'esempio inserisce per errore una rtt invoce di una ft e gli attribuisce 1000, poi se ne rende conto e la cambia in ft, Il programma
        'riassegna 1001 alla ft, quin di risetta gli articoli coerenti nelle tabelle accessorie movimenti, pagamenti
        db.Execute("update movimenti set Articolo=" & Articolo.Value.ToString & ", Anno=" & Anno.Value.ToString & " where " & Ge.Cw("Articolo", TaInte.Field("Articolo").Value), True)
        db.Execute("update pagamenti set Articolo=" & Articolo.Value.ToString & ", Anno=" & Anno.Value.ToString & " where " & Ge.Cw("Articolo", TaInte.Field("Articolo").Value), True)

        TaInte.AggiornaDati(Me)

        Dim ID As Long
        DiversiX_Sql(Articolo.Value, TaInte.Field("CfpD").Value, TaInte.Field("ContoD").Value, TaInte.Field("CfpA").Value, TaInte.Field("ContoA").Value, db)
        ID = TaInte.Update()

        ' The message is built before the recordsets are disposed and VideataIniziale resets the
        ' form, while NProt, Est and Articolo still hold the saved values.
        TestoMsgBox = "Salvata registrazione: " + vbCrLf + "- N.Protocollo " + NProt.Value.ToString + Est.Value + " dei movimenti non iva" + "  (" + Articolo.Value.ToString + ")"

        TaRigheMov.Dispose()
        TarighePag.Dispose()

        SettaNlDappertutto(db)

        ' When ByteFattXmlNelDB is True the document archive is saved before TransactionCommit,
        ' otherwise only after it; exactly one of the two Salva calls runs, always with the ID
        ' returned by TaInte.Update.
        If ByteFattXmlNelDB = True Then Me.ArcDoc1.Salva(ID)

        db.TransactionCommit()

        ' This is the other half of the ByteFattXmlNelDB branch above, so it must stay after the
        ' commit.
        If ByteFattXmlNelDB = False Then Me.ArcDoc1.Salva(ID)

        db.UnLockTabella("articoli")

        'questo dispose per la gestione multiutente imposta la variabile della classe a nothing
        'x fargli rileggere il max articode aggiornato la prx volta che si passa  PNuovo
        TaInte.Dispose()

        MsgBox(TestoMsgBox, MsgBoxStyle.Information, Me.Text)

        'MANTIENE LO STESSO ANNO 
        VideataIniziale(1)

        ' DataR is carried forward only after a new entry; saving an edited one leaves it
        ' unchanged.
        If NuovoDoc = True Then DataR = Data.Value

        'aggiorno la form 
        NprotEst.Value = NProt.Value.ToString
        ' The displayed protocol joins number and suffix: NProt 12 with Est "B" gives "12/B"; an
        ' empty Est gives "12".
        If Est.Value <> "" Then NprotEst.Value = NprotEst.Value + "/" + Est.Value
        NprotEst_zKeyUp1(Nothing, Nothing)

        AggiornaFrmRiconNew(ArticoloX.Value, db)

    End Sub

    Private Sub PElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PElimina.Click
        'LA CANCELLAZIONE NON AGISCE NUMCREDITI E DEBITI
        'in questo modo chi prende visione non ha la riprova che il Credito è stato assoggettato ad imposta
        'Bisogna iserire credito di segno contrario
        'invieCminc, INTE memorizza INCPA se l'ho cancellato, Inpa dovrebbe dare le istruzioni al fornitore
        'di emettere il segno riverso

        If RigaAperta(FrameRigaMov, TaRigheMov, "riga", True) <> 0 Then
            Exit Sub
        End If

        If Not NuovoDoc Then

            ' E' già stato stampato sul Registro Giornale esco senza nessuna possibilità di elimianzione
            If GiaStampSuGiornale(TaInte.Field("Dt").Value, AnnoX.Value, False, Me.Text, db) = True Then
                Exit Sub
            End If

            If MsgBox("CONFERMA ELIMINAZIONE N.PROTOCOLLO " + NProt.Value.ToString + Est.Value, MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.No Then
                Exit Sub
            End If

            If TaInte.Field("TipoArtCorrelato").Value = "PagRiten" Then
                ' Invoices that pointed to this withholding payment are detached by resetting
                ' ArtPagRit and PosiPagRit before the entry itself is deleted.
                db.Execute("update movimenti set ArtPagRit=0 , PosiPagRit=0 where " & Ge.Cw("ArtPagRit", "=", ArticoloX.Value), True)
                MsgBox("La registrazione si riferisce al versamento di ritenute:" + vbLf + "vengono eliminati anche i riferimenti sulle relative fatture", MsgBoxStyle.Information)
            End If

            TaInte.Delete()

            ' Lines in movimenti and pagamenti are removed by ArticoloX, the article of the entry
            ' being deleted.
            db.Delete("movimenti", "Articolo", ArticoloX.Value)
            db.Delete("pagamenti", "Articolo", ArticoloX.Value)

            ArcDoc1.Elimina()

            TarighePag.Dispose()
            TaRigheMov.Dispose()

            db.TransactionCommit()
        Else
            If MsgBox("Conferma eliminazione nuova registrazione", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.No Then
                Exit Sub
            End If

            TarighePag.Dispose()
            TaRigheMov.Dispose()

            ' A new entry was never committed, so a rollback discards whatever was written for it
            ' during this session.
            db.TransactionRollback()

        End If

        TaInte.Dispose()
        NprotEst.Value = ""
        NprotX.Value = ""
        ArticoloX.Value = ""
        LabelDescrArt.zText = ""

        VideataIniziale(1) ' il parametro deve essere !=0 messo anno corrente
    End Sub

    Private Function SettaDescrizioneConNfatDtFat() As String
        'Viene interrotta anche la proptoipazione qui perchè non visualizza i dati di fatture gia registrate prima del 2009
        'invece le gestiva manualmente
        'forse c'è anche da togliere che aggiunge una descrizione alle registrazioni iva come NFat
        'definitivo utilizzo descrizione descrizione che viene inserita manualmente

        Dim x As String = ""

        Return x

    End Function

    Private Function RegistazioneNonIvaAutomatica() As String
        Dim MsgInfo As String = "scrittura contabile "
        Dim RcordAutomat As Boolean = False

        ' The protocol and VAT register of the related article are appended even when the type
        ' matches no case; in that case RcordAutomat stays False and the text is used only if a
        ' later branch marks the entry automatic.
        If TaInte.Field("ArtCorrelato").Value <> 0 Then
            Dim RivaCorrel As String = db.RicTabN("articoli", "riva", "articolo", TaInte.Field("ArtCorrelato").Value)

            Select Case TaInte.Field("TipoArtCorrelato").Value
                Case "RITEN1", "RITEN2"
                    MsgInfo = MsgInfo & "GIRO RITENUTA D'ACCCONTO" + vbLf + "vecchio sistema che salvava la ritenuta in una registrazione a parte "
                    RcordAutomat = True
                Case "REVCHARGEAUTOFATTURA"
                    RcordAutomat = True
                Case "REVCHARGECOSTO"
                    MsgInfo = MsgInfo & "'COSTO A FORNITORE' DI FATTURA REVERSE CHARGE" + vbLf + _
                               "creata automaticamente dalla registrazione fattura: "
                    RcordAutomat = True
                Case "PAGAM"
                    MsgInfo = MsgInfo & "PAGAMENTO" + vbLf + "creata automaticamente dalla registrazione fattura:"
                    RcordAutomat = True
                Case "GIROCORRISP"
                    MsgInfo = MsgInfo & "Registrazione giro corrispettivi contaniti/elettronici" + vbLf + _
                              "creata automaticamente dalla registrazione corrispettivi:"
                    RcordAutomat = True
                Case Else
                    'niente

            End Select
            MsgInfo = MsgInfo & vbLf + "n.protocollo " & _
                            (db.RicTabN("articoli", "nprot", "articolo", TaInte.Field("ArtCorrelato").Value).ToString + _
                            db.RicTabN("articoli", "est", "articolo", TaInte.Field("ArtCorrelato").Value))

            MsgInfo = MsgInfo & " del registro iva " & RivaCorrel & " " & db.RicTabN("registriIva", "descrizione", "cod", RivaCorrel) & vbLf

        End If


        'VECCHIO sistema di inserimento automatico di MOVIMENTI ECONOMICI cioè NO IVA
        If RcordAutomat = False AndAlso TaInte.Field("TipoArtCorrelato").Value <> "" Then

            If TaInte.Field("TipoArtCorrelato").Value = "InsManScadA" Then
                MsgInfo = MsgInfo & "creata automaticamente dall'inserimento manuale scadenze attive"

                'mancavano queste informazioni che avvisano che non ci sono movimenti nelle scrittture contabili
                'se commcio la scadenza per la prima volta serve in quanbto e la prima cosa che faccio prima
                'di aprire una pratica
                If db.Esiste("movimenti", "articolo", TaInte.Field("Articolo").Value) = False Then
                    MsgInfo = MsgInfo & " senza registrazione contabile"
                End If

                RcordAutomat = True
            ElseIf TaInte.Field("TipoArtCorrelato").Value = "InsManScadP" Then
                MsgInfo = MsgInfo & "creata automaticamente dall'inserimento manuale scadenze passive"

                'mancavano queste informazioni che avvisano che non ci sono movimenti nelle scrittture contabili
                'se commcio la scadenza per la prima volta serve in quanbto e la prima cosa che faccio prima
                'di aprire una pratica
                If db.Esiste("movimenti", "articolo", TaInte.Field("Articolo").Value) = False Then
                    MsgInfo = MsgInfo & " senza registrazione contabile"
                End If

                RcordAutomat = True
            ElseIf TaInte.Field("TipoArtCorrelato").Value = "StRegistriIva" Then
                MsgInfo = MsgInfo & "creata automaticamente dalla stampa registri iva: "
                RcordAutomat = True
            ElseIf TaInte.Field("TipoArtCorrelato").Value.Substring(0, 6) = "RegPag" Then
                'mi interessa solo "RegPagA" "RegPagB" "RegPag" qui comunque vanno anche gli altri che sono "RegPagC" "RegPagD"
                'comunque ok in quanto presi dal combobox ed uguali al nome dell'appdb
                If TaInte.Field("TipoArtCorrelato").Value = "RegPagA" Or TaInte.Field("TipoArtCorrelato").Value = "RegPagB" Then
                    MsgInfo = MsgInfo & "PAGAMENTO DI " + db.RicTabN("scadenzeAP", "Descrizione", "cod", TaInte.Field("dascadAP").Value)
                    MsgInfo = MsgInfo & " creata automaticamente da 'registrazione pagamenti tramite selezione scadenze'"
                    RcordAutomat = True
                Else
                    MsgInfo = MsgInfo & "PAGAMENTO "
                    MsgInfo = MsgInfo & " creata automaticamente da 'registrazione pagamenti tramite selezione fatture'"
                    RcordAutomat = True
                End If
            ElseIf TaInte.Field("TipoArtCorrelato").Value = "PagRiten" Then
                MsgInfo = MsgInfo & "PAGAMENTO RITENUTE D'ACCONTO"
                MsgInfo = MsgInfo & " creata automaticamente"
                RcordAutomat = True
            ElseIf TaInte.Field("TipoArtCorrelato").Value = "DispRiba" Then
                MsgInfo = MsgInfo & "Distinta RiBa"
                RcordAutomat = True
            End If

        End If

        ' An empty string means a manual entry; any non-empty text means an automatic one that
        ' this screen opens read-only.
        If RcordAutomat = True Then
            MsgInfo = MsgInfo & vbLf + "da questa finestra è possibile aprire e visualizzare la registrazione ma non è possibile modificarla"
            RegistazioneNonIvaAutomatica = MsgInfo
        Else
            RegistazioneNonIvaAutomatica = ""
        End If

    End Function

    Private Sub CfpControp_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles CfpControp.Trovato
        CFPTrovato(CfpControp.Value, ContoControp, True)
    End Sub

    Private Sub ContropAutomatiche_zChange(ByVal Valore As Object, ByVal ValorePrec As Object) Handles ContropAutomatiche.zChange
        ' With automatic counterparts the manual counterpart frame is disabled and the
        ' counterparts are rebuilt at once on TaRigheMov, then the grid is redrawn.
        If ContropAutomatiche.Value = True Then
            FrameControp.Enabled = False
            CreaContropAutomaticheNuovo(TaRigheMov, ContropAutomatiche.Value)
            GrigliaRigheMov.McRefresh1(False)
        Else
            FrameControp.Enabled = True
        End If
    End Sub

    Private Sub ContoR1_zBinocolo() Handles ContoR1.zBinocolo
        ContoZbinocolo(ContoR1, True)
    End Sub

    Private Sub ContoR1_zTrePtPremuto() Handles ContoR1.zTrePtPremuto
        ApreAnagrafiche(cfpR1.Value, ContoR1.Value, MdiParent)
    End Sub

    Private Sub CausaleArt_zTrePtPremuto() Handles CausaleArt.zTrePtPremuto
        ApreCausaliArt(CausaleArt.Value, MdiParent)
    End Sub

    Private Sub InserisciSbilancio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InserisciSbilancio.Click
        ' Fills the side that closes the gap: TotDare 100 and TotAvere 60 give ImpoAvere 40, the
        ' reverse gives ImpoDare 40. With equal totals nothing changes, and the other amount field
        ' is not cleared.
        If TotDare.Value - TotAvere.Value > 0 Then
            ImpoAvere.Value = TotDare.Value - TotAvere.Value
        End If
        If TotDare.Value - TotAvere.Value < 0 Then
            ImpoDare.Value = (TotDare.Value - TotAvere.Value) * -1
        End If
    End Sub

    Private Sub McHelp3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles McHelp3.Load

    End Sub

    Private Sub ContropAutomatiche_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles ContropAutomatiche.zLeave
    End Sub

    Private Sub ContoControp_zBinocolo() Handles ContoControp.zBinocolo
        ContoZbinocolo(ContoControp, True)
    End Sub

    Private Sub TabNuovoApri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabNuovoApri.Click

    End Sub

    Private Sub RegistrazioniPrimaNota_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        pNuovo.Focus()
    End Sub

    Private Sub CausaleArt_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles CausaleArt.Trovato
        Dim M As String
        LabelCausale.zText = ""

        ' AutoPrimaNota takes precedence over RegPreImp; the template branch also requires at
        ' least one CausaliArt_r row for the causale.
        If db.RicTabN("causaliart", "autoprimanota", "cod", CausaleArt.Value) = True Then
            M = "Sulla causale " + CausaleArt.Value + " è impostata la registrazione automatica semplice"
            SalvoRegistrazionePreimpostata.Enabled = False

        ElseIf db.RicTabN("causaliart", "RegPreImp", "cod", CausaleArt.Value) = True And db.Esiste("CausaliArt_r", "Cod", CausaleArt.Value) Then
            M = "Sulla causale " + CausaleArt.Value + " è impostata la registrazione automatica complessa"
            ' The template is loaded only for a new entry and not when the form is driven by the
            ' reconciliation window, so existing lines are never overwritten.
            If NuovoDoc = True AndAlso FrmRiconNew.Visible = False Then
                MsgBox("Causale " + CausaleArt.Value + db.RicTabN("causaliart", "descrizione", "cod", CausaleArt.Value) + vbCrLf + "Viene proposta la registrazione preimpostata. Bisogna completare con gli importi corretti e verificare i codici dei conti", MsgBoxStyle.Information)
                CaricaRegistrazionePreimpostata()
            End If
        Else
            M = "Sulla causale " + CausaleArt.Value + " non è impostata la registrazione automatica"

        End If

        'disturba oer l'utilizzo come ricongiung delle scadfenze contabili
        'mi pare inutile anche se solo per la prima operazione di x ognialtra caausale si riperde tempo
        If FrmRiconNew.Visible = True Then
            M = M + " (non ha alcun effetto se la registrazione viene effettuata dalla riconciliazione)"
        End If

        LabelCausale.zText = M

    End Sub

    Private Sub CaricaRegistrazionePreimpostata()
        Dim TaRigheMovPreim As MdbSQL.Recordset

        TaRigheMov.Refresh()
        If TaRigheMov.NoMatch = False Then
            'ho gia inizializzato una cusale non è un primo inserimento cancella tutto pagamento
            TaRigheMov.Refresh()
            ' Each Delete is followed by MoveFirst, so the loop empties TaRigheMov completely
            ' before the template rows are added.
            Do Until TaRigheMov.NoMatch = True
                TaRigheMov.Delete()
                TaRigheMov.MoveFirst()
            Loop
            GrigliaRigheMov.McRefresh1(False)
        End If

        StoCaricandoRegPreImp = True

        Descrizione.Value = db.RicTabN("causaliart", "DescrizionePreImp", "cod", CausaleArt.Value)
        Dim Sql As String = "select * from CausaliArt_r where " & Ge.Cw("Cod", CausaleArt.Value) + " order by posi"
        TaRigheMovPreim = New MdbSQL.Recordset
        TaRigheMovPreim.Open(db, Sql, False, "", Nothing, False, False, Nothing, 30)

        Do Until TaRigheMovPreim.NoMatch = True
            'vedi nuovoMovNoiva5 al vecchio ordine con cui ho salvato i record nel DB cioè nel Posi

            PNuovaRiga.PerformClick()
            cfpR1.Value = TaRigheMovPreim.Field("cfp").Value
            ContoR1.Value = TaRigheMovPreim.Field("conto").Value
            ImpoDare.Value = TaRigheMovPreim.Field("ImpoDare").Value
            ImpoAvere.Value = TaRigheMovPreim.Field("ImpoAvere").Value
            DescrizioneMov.Value = TaRigheMovPreim.Field("Descrizione").Value

            ' The counterpart cfp is taken from the row's own cfp field; CausaliArt_r stores only
            ' ContoControp and DiversiControp for the counterpart.
            CfpControp.Value = TaRigheMovPreim.Field("cfp").Value
            ContoControp.Value = TaRigheMovPreim.Field("ContoControp").Value
            DiversiControp.Value = TaRigheMovPreim.Field("DiversiControp").Value

            'aggiunto per gestire il concambio amtraimonio che ha 21 cd
            'se serve per una registrazione con 1 cdc dimensiono a 5
            'qui il cdc è possa x note d'accredito, c'è solo cfD cfa che prende solo un cdc
            CdCR1.Value = TaRigheMovPreim.Field("CdC").Value

            PConfermaRiga.PerformClick()
            'SE VADO CON IL DIETRO TROPPO VELOCE lo uso nell'inattivaazione clienti

            TaRigheMovPreim.MoveNext()
            If TaRigheMovPreim.NoMatch = True Then
                Exit Do
            End If
        Loop

        TaRigheMovPreim.Dispose()

    End Sub

    Private Sub PConfermaRiprot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PConfermaRiprot.Click
        Me.Cursor = Cursors.WaitCursor
        Riprotocollo(RiprotDaNProt.Value, RiprotAaNProt.Value, "", AnnoX.Value, db)
        Me.Cursor = Cursors.Default
        ' The protocol lookup is reloaded after renumbering so it lists the new numbers.
        SettaRecordSourceNProtX()
    End Sub

    Private Sub ImpoAvere_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles ImpoAvere.zLeave


    End Sub
End Class
