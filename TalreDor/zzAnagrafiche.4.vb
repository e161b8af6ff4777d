' Opens, edits and saves one record of the Anagrafiche table, identified by the pair COD and CFP,
' together with three sets of child rows: destinations, notes and AutoAppr rows. PApri_Click
' checks for conflicts and then calls SettaDati. SettaDati opens the header inside a transaction,
' loads the controls and binds each grid to a z-prefixed view while keeping a separate recordset
' on the base table for edits. Every row set uses the same cycle: open a row, load or create it,
' confirm or delete it, then refresh the grid. Shared state is TaInte, WhereRighe and the NuovoDoc
' and NuovaRiga* flags.
Imports System.Math
Imports Microsoft.VisualBasic.FileIO
Imports System.Drawing.Printing
Imports CartaInt
Imports MO

Partial Public Class zzAnagrafiche
    Inherits System.Windows.Forms.Form

    Private Sub PApri_Click(sender As Object, e As EventArgs) Handles PApri.Click
        Dim CFPInteX = RegistrazioniIva.CFPInte.Value
        Dim ContoInteX = RegistrazioniIva.ContoInte.Value
        Dim ImportazioneInCorsoX = RegistrazioniIva.LabelMsgImportXml.Visible
        ' Refuses to open the record when the invoice registration form is importing (its
        ' ImportazioneInCorso text is "SI") and its CFP and account match this record's CFPX and
        ' Rt1.
        If RegistrazioniIva.CFPInte.Value = CFPX.Value And RegistrazioniIva.ContoInte.Value = Rt1.Value And RegistrazioniIva.ImportazioneInCorso.Text = "SI" Then
            MsgBox("Impossibile aprire il codice " + Rt1.Value + " in quanto è utilizzato in registrazione fatture")
            Exit Sub
        End If
        ' The lock test is run on the same COD/CFP query that SettaDati later opens, so a record
        ' already held by another user is refused before any transaction starts.
        If db.TestLockTabella("Select * from Anagrafiche where " & Ge.Cw("COD", "=", Rt1.Value) & " and " & Ge.Cw("CFP", "=", CFPX.Value)) Then
            MsgBox(Scritta + " " + Rt1.Value + " già aperto da altro utente", MsgBoxStyle.Information)
            Exit Sub
        Else
            ' NuovoDoc must be False before SettaDati runs, because SettaDati branches on it to
            ' choose between opening the existing record and adding a blank one.
            NuovoDoc = False
            SettaDati()
        End If
    End Sub
    ''' <summary>
    ''' Starts a transaction, then either adds a blank header (when NuovoDoc is True) or opens the
    ''' existing COD/CFP row. It then binds the three row grids and loads the controls. Every early
    ''' exit disposes TaInte, returns to the initial view and rolls the transaction back, so no
    ''' half-opened edit is left behind.
    ''' </summary>
    Public Sub SettaDati()
        ''''''''''''''''''''TaInte''''''''''''''''''''''''''''
        db.TransactionBegin()
        If NuovoDoc Then
            ' The query "where 1=0" returns no rows, which gives the column layout for AddNew
            ' without loading any data.
            TaInte.Open(db, "Select * from Anagrafiche where 1=0", False, "", Nothing, False, False, Nothing, 30)
            TaInte.AddNew()
            TabInserimentoDati.zText = " NUOVO : " & Scritta
        Else
            TaInte.Open(db, "Select * from Anagrafiche where " & Ge.Cw("COD", "=", Rt1.Value) & " and " & Ge.Cw("CFP", "=", CFPX.Value), True, "", Nothing, False, False, Nothing, 30)
            If TaInte.NoMatch Then
                MsgBox(Scritta & " non esistente", MsgBoxStyle.Information)
                TaInte.Dispose()
                VideataIniziale(2)
                db.TransactionRollback()
                Exit Sub
            End If
            ' A header marked as fixed in Tabe can't be edited. When Ge.DaNoi is True, only the
            ' message is shown and editing continues.
            If db.RicTabN(Tabe, "fisso", "cod", Rt1.Value, "CFP", CFPX.Value) = True Then
                MsgBox("Impossibile modificare " & Scritta & " fissa", MsgBoxStyle.Information)
                If Ge.DaNoi = False Then
                    TaInte.Dispose()
                    VideataIniziale(2)
                    db.TransactionRollback()
                    Exit Sub
                End If
            End If
            TabInserimentoDati.zText = " - MODIFICA " + Scritta + " " + Rt1.Value
        End If
        ' The document archive is keyed on the header's id, so it is initialised only after TaInte
        ' points at the new or loaded row.
        ArcDoc1.Init(DbDitta.DirArcDoc, Ge, "AnagraficaClientiFornitori", 0, TaInte.Field("id").Value, ByteFattXmlNelDB, db)
        TabInserimentoDati.zEnabled = True
        TabControl1.SelectedPage = TabInserimentoDati
        TabControlInserimentoDati.SelectedPage = TabDati1
        ' WhereRighe links every child table to this header through Cod and cfp. The same filter
        ' feeds both each grid's view and the matching editable recordset.
        WhereRighe = Ge.Cw("Cod", "=", TaInte.Field("Cod").Value) & " and " & Ge.Cw("cfp", "=", TaInte.Field("cfp").Value)

        '   GrigliaRigheX
        Dim ss = "SELECT * FROM zAnagrafiche_R where " & WhereRighe
        GrigliaRigheX.ZRecordSource = ss
        GrigliaRigheX.ZOrderBy = "POSI"
        GrigliaRigheX.McRefresh1(False)
        ' The editable recordsets are ordered by posi. The SettaDatiRiga* methods depend on this,
        ' because MoveLast must land on the highest position.
        TaRigheX.Open(db, "select * from Anagrafiche_R where " & WhereRighe & " order by posi", False, "", Nothing, False, False, Nothing, 30)

        '   GrigliaRigheNote
        ss = "SELECT * FROM zAnagraficheNote_r where " & WhereRighe
        GrigliaRIgheNote.ZRecordSource = ss
        ' The notes grid is shown newest date first, while TaRigheNote stays ordered by posi for
        ' computing new positions.
        GrigliaRIgheNote.ZOrderBy = "data"
        GrigliaRIgheNote.zOrdineDescrescente = True
        GrigliaRIgheNote.McRefresh1(False)
        TaRigheNote.Open(db, "select * from AnagraficheNote_r where " & WhereRighe & " order by posi", False, "", Nothing, False, False, Nothing, 30)

        '   GrigliaAutoAppr
        ss = "SELECT * from zAutoApprFattXml_R where " & WhereRighe
        GrigliaRigheAutoAppr.ZRecordSource = ss
        GrigliaRigheAutoAppr.ZOrderBy = "POSI"
        GrigliaRigheAutoAppr.McRefresh1(False)
        TaRigheAutoAppr.Open(db, "select * from AutoApprFattXml_R where " & WhereRighe & " order by posi", False, "", Nothing, False, False, Nothing, 30)


        Label15.zText = ""
        ' The account lookup is limited to zconti rows with cfp 'p' whose ContoRiepCF equals this
        ' form's CFPX.
        Conto.zRecordSource = "select * from zconti where cfp='p' and " & Ge.Cw("ContoRiepCF", "=", CFPX.Value)
        ' Loads the header fields into the controls. The defaults below are set afterwards so this
        ' load can't overwrite them.
        TaInte.CaricaDati(Me)
        If Ge.DaNoi = False Then
            Fisso.Visible = False
        End If
        ' Applies to both new and existing records, so an empty CfpFatture always shows "P" after
        ' opening.
        If CfpFatture.Value = "" Then
            CfpFatture.Value = "P"
        End If
        If NuovoDoc Then
            CFP.Value = CFPX.Value
            ' A new record's account defaults to the first anagrafiche value with cfp "P" and
            ' contoriepcf equal to CFPX.
            Conto.Value = db.PrimoValore("anagrafiche", "Cod", "cfp", "P", "contoriepcf", CFPX.Value)
            PatrEcon.Value = ""
            IdPaese.Value = "IT"
            Cod.Focus()
        Else
            PConferma.Focus()
        End If
        SettaCaptionRagSOC()
        ' Hides the row editors so a row left open from a previously shown record isn't displayed
        ' against this one.
        FrameRigaX.Visible = False
        FrameRigaNote.Visible = False
        FrameRigaAutoAppr.Visible = False
    End Sub
    ''' <summary>
    ''' Switches the two name captions between company name and surname/first name, based on
    ''' PersonaFisica.
    ''' </summary>
    Private Sub SettaCaptionRagSOC()
        If PersonaFisica.Value = False Then
            RagSoc1.zCaption = "Ragione sociale 1"
            RagSoc2.zCaption = "Ragione sociale 2"
        Else
            RagSoc1.zCaption = "Cognome"
            RagSoc2.zCaption = "Nome"
        End If
    End Sub
    Private Sub TabControlInserimentoDati_AfterSwitchPages(sender As Object, e As BrariZa.McTab.AfterSwitchPagesEventArgs) Handles TabControlInserimentoDati.AfterSwitchPages
        ' While the tab control is disabled, any page switch is reverted to TabDati1.
        If sender.Enabled = False Then
            TabControlInserimentoDati.SelectedPage = TabDati1
        End If
    End Sub
    Private Sub PersonaFisica_zChange(Valore As Object, ValorePrec As Object) Handles PersonaFisica.zChange
        SettaCaptionRagSOC()
        ' Only a new record clears the country that SettaDati defaulted to "IT". An existing
        ' record keeps its stored value.
        If NuovoDoc Then
            IdPaese.Value = ""
        End If
    End Sub
    Private Sub PecFatXml_zLeave(Valore As Object, ValorePrec As Object) Handles PecFatXml.zLeave
        ' Stores the certified email address in lower case whenever the field is left.
        PecFatXml.Value = PecFatXml.Value.ToString.ToLower
    End Sub
    Private Sub CfpFatture_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles CfpFatture.Trovato
        CFPTrovato(CfpFatture.Value, ContropFatture, True)
    End Sub
    Private Sub PLeggeSaldo_Click(sender As Object, e As EventArgs) Handles PLeggeSaldo.Click
        ' Users whose TipoUt is "020" or "050" can't open the balance view.
        If DbDitta.TipoUt = "020" Or DbDitta.TipoUt = "050" Then
            MsgUtenteNonAbilitato(Me, "")
            Exit Sub
        End If
        ApreVisualizzaSaldo(CFPX.Value, TaInte.Field("cod").Value, Me.MdiParent)
    End Sub
    Private Sub Pagamento_LostFocus(sender As Object, e As EventArgs) Handles Pagamento.LostFocus
        ' Clears the payment description that Pagamento_Trovato fills in, so an empty code doesn't
        ' keep an old description.
        If Pagamento.Value = "" Then
            Label15.zText = ""
        End If
    End Sub
    Private Sub Pagamento_zTrePtPremuto() Handles Pagamento.zTrePtPremuto
        ApreCodiciiPagamento(Pagamento.Value, Me.MdiParent)
    End Sub
    Private Sub ContropFatture_zBinocolo() Handles ContropFatture.zBinocolo
        ContoZbinocolo(ContropFatture, True)
    End Sub
    Private Sub ContropFatture_zTrePtPremuto() Handles ContropFatture.zTrePtPremuto
        ApreAnagrafiche(CfpFatture.Value, ContropFatture.Value, Me.MdiParent)
    End Sub
    Private Sub CodIvaFatture_zTrePtPremuto() Handles CodIvaFatture.zTrePtPremuto
        Aprecodiciiva(CodIvaFatture.Value, Me.MdiParent)
    End Sub
    Private Sub RitenutaFatture_zTrePtPremuto()
        ApreRitenute(RitenutaAFatture.Value, Me.MdiParent)
    End Sub
    Private Sub Conto_zBinocolo() Handles Conto.zBinocolo
        ContoZbinocolo(Conto, True)
    End Sub
    Private Sub Conto_zTrePtPremuto() Handles Conto.zTrePtPremuto
        ApreAnagrafiche("P", Conto.Value, Me.MdiParent)
    End Sub
    Private Sub Pagamento_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles Pagamento.Trovato
        Label15.zText = db.RicTabN("pagamento", "descrizioneestesa", "cod", Pagamento.Value)
    End Sub
    Private Sub PConfermaImpostazioniAnagrafica_Click(sender As Object, e As EventArgs) Handles PConfermaImpostazioniAnagrafica.Click
        ' The automatic code length must be 4 to 10 inclusive. For example, 3 or 11 is rejected
        ' and nothing is saved, while 4 or 10 is accepted.
        If CodificaAutoCliForLunCod.Value < 4 Or CodificaAutoCliForLunCod.Value > 10 Then
            MsgBox("la lunghezza codice deve essere compresa tra 4 e 10")
            Exit Sub
        End If
        ' Both settings are written with Val, so non-numeric text is stored as its leading numeric
        ' part, or 0.
        Ge.WriteINIfile(db, "ImpostazioniVarie", "CodificaAutoCliFor", Val(CodificaAutoCliFor.Value))
        Ge.WriteINIfile(db, "ImpostazioniVarie", "CodificaAutoCliForLunCod", Val(CodificaAutoCliForLunCod.Value))
        MsgBox("Impostazioni salvate", MsgBoxStyle.Information)
    End Sub
    Private Sub Agente_zTrePtPremuto() Handles Agente.zTrePtPremuto
        ApreAgenti(Agente.Value, Me.MdiParent)
    End Sub
    Private Sub Listino_zTrePtPremuto() Handles Listino.zTrePtPremuto
        ApreListini(CFPX.Value, Listino.Value, Me.MdiParent)
    End Sub
    Private Sub CauTrasp_zTrePtPremuto() Handles CauTrasp.zTrePtPremuto
        ApreCauTrasp(CauTrasp.Value, Me.MdiParent)
    End Sub
    Private Sub Vettore_zTrePtPremuto() Handles Vettore.zTrePtPremuto
        ApreVettori(Vettore.Value, Me.MdiParent)
    End Sub
    Private Sub Aspetto_zTrePtPremuto() Handles Aspetto.zTrePtPremuto
        ApreAspetto(Aspetto.Value, Me.MdiParent)
    End Sub
    Private Sub pNuovaRigaX_Click(sender As Object, e As EventArgs) Handles PNuovaRigaX.Click
        ' The row editor is prepared only when RigaAperta returns 0 for the destination frame.
        If RigaAperta(FrameRigaX, TaRigheX, "Indirizzo", True) = 0 Then
            FrameRigaX.Visible = True
            NuovaRiga = True
            SettaDatiRiga()
        End If
    End Sub
    Private Sub GrigliaRigheX_Trovato(ID As Long) Handles GrigliaRigheX.Trovato
        If RigaAperta(FrameRigaX, TaRigheX, "Indirizzo", True) = 0 Then
            FrameRigaX.Visible = True
            NuovaRiga = False
            TaRigheX.Find("id", ID)
            TaRigheX.CaricaDati(Me)
            SettaDatiRiga(ID)
        End If
    End Sub
    ''' <summary>
    ''' For a new row, reloads TaRigheX and moves to its last row to read the current highest Posi
    ''' before AddNew clears the record. For example, positions 1, 2 and 5 give a new Posi of 6.
    ''' CaricaDati runs before Posi is set, so the blank record doesn't overwrite the computed
    ''' value.
    ''' </summary>
    Private Sub SettaDatiRiga(Optional ByVal ID As Long = 0)
        If NuovaRiga Then
            TaRigheX.Refresh()
            TaRigheX.MoveLast()
            Dim PosiNuova As Integer = TaRigheX.Field("Posi").Value + 1
            TaRigheX.AddNew()
            TaRigheX.CaricaDati(Me)
            Posi.Value = PosiNuova
            ' New destination rows default to Tipo "D".
            Me.Tipo.Value = "D"
            CodDest.Focus()
        Else
            'Modifica
            TaRigheX.Find("id", ID)
            TaRigheX.CaricaDati(Me)
            PConfermaRigaX.Focus()
        End If
        FrameRigaX.Visible = True
    End Sub
    Private Sub PConfermaRigaX_Click(sender As Object, e As EventArgs) Handles PConfermaRigaX.Click
        ' VerificaPosiDoppia gets both the entered position and the row's stored one. A True
        ' result stops the save.
        If TaRigheX.VerificaPosiDoppia(Posi.Value, TaRigheX.Field("posi").Value) Then
            Exit Sub
        End If
        ' The row's own stored CodDest is passed along with the new value, so saving a row with
        ' its own unchanged code isn't blocked.
        If TaRigheX.VerificaValoreDoppio("CodDest", CodDest.Value, TaRigheX.Field("coddest").Value) Then
            MsgBlu(CodDest, "Codice destinazione già inserito", Me, 0, 0)
            Exit Sub
        End If
        If CodDest.Value = "" Then
            If MsgBox("Bisogna inserire un codice (nel caso di ZENVOBEX inserire il codice del punto di consegna):" & vbCrLf & "si vuole assegnare il codice automaticamente?", MsgBoxStyle.YesNo + MsgBoxStyle.Information) = MsgBoxResult.Yes Then
                ' The automatic code is the header code, a dash and the row's position. For
                ' example, code C001 and position 3 give "C001-3".
                CodDest.Value = TaInte.Field("cod").Value + "-" + Posi.Value.ToString
            Else
                Exit Sub
            End If
        End If
        ' The usage check reads the CodDest still stored in the record, so it must run before
        ' AggiornaDati copies the edited value in. It runs only when the code changes, and a new
        ' row's empty stored code passes straight through.
        If CodDest.Value <> TaRigheX.Field("coddest").Value Then
            If IntegritaReferenzialeRigheDestinazioni() Then
                Exit Sub
            End If
        End If
        ' Setting CFP and Cod from the header makes the saved row match WhereRighe, so it appears
        ' in the grid after the refresh.
        TaRigheX.Field("CFP").Value = TaInte.Field("CFP").Value
        TaRigheX.Field("Cod").Value = TaInte.Field("Cod").Value
        TaRigheX.AggiornaDati(Me)
        ' Update returns the saved row's ID, which is used to reselect that row after the grid
        ' refresh.
        Dim ID = TaRigheX.Update()
        GrigliaRigheX.McRefresh1(False)
        FrameRigaX.Visible = False
        GrigliaRigheX.Posiziona(ID, "ID")
    End Sub
    Private Sub pEliminaRigax_Click(sender As Object, e As EventArgs) Handles pEliminaRigaX.Click
        ' A new row was never saved, so nothing is deleted; closing the frame just drops the
        ' pending AddNew.
        If NuovaRiga = False Then
            If IntegritaReferenzialeRigheDestinazioni() Then
                Exit Sub
            End If
            TaRigheX.Delete()
        End If
        GrigliaRigheX.McRefresh1(False)
        FrameRigaX.Visible = False
    End Sub
    Private Sub pChiudiRigaX_Click(sender As Object, e As EventArgs) Handles pChiudiRigaX.Click
        FrameRigaX.Visible = False
    End Sub
    ''' <summary>
    ''' Returns True, after listing the places that use it, when the row's stored CodDest is
    ''' referenced by invoices/DDT (through Articoli's CFP and Conto) or by weekly orders. The
    ''' invoice check uses CFPX while the weekly order check uses the CFP control. An empty code
    ''' always returns False.
    ''' </summary>
    Public Function IntegritaReferenzialeRigheDestinazioni() As Boolean
        If TaRigheX.Field("CodDest").Value = "" Then
            Return False
        End If
        Dim S1 As String = ""
        If db.Esiste("Fatture INNER JOIN Articoli On Fatture.Articolo = Articoli.Articolo", "CodDest", TaRigheX.Field("coddest").Value, "Articoli.CFP", CFPX.Value, "Articoli.Conto", TaInte.Field("Cod").Value) Then S1 = S1 & vbLf & "-fatture e ddt"

        If db.Esiste("OrdSett", "cfp", CFP.Value, "conto", TaInte.Field("cod").Value, "CODDEST", TaRigheX.Field("CodDest").Value) Then S1 = S1 & vbLf & "- ordini settimanali"
        ' S1 collects one line for each place where the code is used, and a non-empty S1 blocks
        ' the change.
        If S1 <> "" Then
            MsgBox("il codice destinazione non si può modificare o eliminare perchè è stato utilizzato In" & S1, MsgBoxStyle.Exclamation)
            Return True
        Else
            Return False
        End If
    End Function
    Private Sub pNuovaRigaNote_Click(sender As Object, e As EventArgs) Handles pNuovaRigaNote.Click
        If RigaAperta(FrameRigaNote, TaRigheNote, "note", True) = 0 Then
            FrameRigaNote.Visible = True
            NuovaRigaNote = True
            SettaDatiRigaNote()
        End If
    End Sub
    Private Sub GrigliaRIgheNote_Trovato(ID As Long) Handles GrigliaRIgheNote.Trovato
        If RigaAperta(FrameRigaNote, TaRigheNote, "note", True) = 0 Then
            FrameRigaNote.Visible = True
            NuovaRigaNote = False
            TaRigheNote.Find("id", ID)
            TaRigheNote.CaricaDati(Me)
            SettaDatiRigaNote(ID)
        End If
    End Sub
    ''' <summary>
    ''' Follows the same position rule as SettaDatiRiga. It also stamps the note with the current
    ''' date and time and Tipo "D".
    ''' </summary>
    Private Sub SettaDatiRigaNote(Optional ByVal ID As Long = 0)
        If NuovaRigaNote Then
            TaRigheNote.Refresh()
            TaRigheNote.MoveLast()
            Dim PosiNuova As Integer = TaRigheNote.Field("Posi").Value + 1
            TaRigheNote.AddNew()
            TaRigheNote.CaricaDati(Me)
            PosiNote.Value = PosiNuova
            DtNote.Value = Now
            TipoNote.Value = "D"
            NoteNote.Focus()
        Else
            'Modifica
            TaRigheNote.Find("id", ID)
            TaRigheNote.CaricaDati(Me)

            pConfermaRigaNote.Focus()
        End If
        FrameRigaNote.Visible = True
    End Sub
    ''' <summary>
    ''' Notes are validated only for duplicate positions before being linked to the header and
    ''' saved.
    ''' </summary>
    Private Sub pConfemaRigaNote_Click(sender As Object, e As EventArgs) Handles pConfermaRigaNote.Click
        If TaRigheNote.VerificaPosiDoppia(PosiNote.Value, TaRigheNote.Field("posi").Value) Then
            Exit Sub
        End If
        TaRigheNote.Field("CFP").Value = TaInte.Field("CFP").Value
        TaRigheNote.Field("Cod").Value = TaInte.Field("Cod").Value
        TaRigheNote.AggiornaDati(Me)
        Dim ID = TaRigheNote.Update()
        GrigliaRIgheNote.McRefresh1(False)
        FrameRigaNote.Visible = False
        GrigliaRIgheNote.Posiziona(ID, "ID")
    End Sub
    Private Sub pEliminaRigaNote_Click(sender As Object, e As EventArgs) Handles pEliminaRigaNote.Click
        If NuovaRigaNote = False Then
            If IntegritaReferenzialeRighenote() Then
                Exit Sub
            End If
            TaRigheNote.Delete()
        End If
        GrigliaRIgheNote.McRefresh1(False)
        FrameRigaNote.Visible = False
    End Sub
    Private Sub pChiudiRIgaNote_Click(sender As Object, e As EventArgs) Handles pChiudiRIgaNote.Click
        FrameRigaNote.Visible = False
    End Sub
    Public Function IntegritaReferenzialeRighenote() As Boolean

    End Function
    ''' <summary>
    ''' AutoAppr rows use the same open, load and confirm cycle as the destination rows, but with
    ''' their own frame, recordset and flag.
    ''' </summary>
    Private Sub pNuovaRigaAutoAppr_Click(sender As Object, e As EventArgs) Handles PNuovaRigaAutoAppr.Click
        If RigaAperta(FrameRigaAutoAppr, TaRigheAutoAppr, "AutoAppr", True) = 0 Then
            FrameRigaAutoAppr.Visible = True
            NuovaRigaAutoAppr = True
            SettaDatiRigaAutoAppr()
        End If
    End Sub
    Private Sub GrigliaRigheAutoAppr_Trovato(ID As Long) Handles GrigliaRigheAutoAppr.Trovato
        If RigaAperta(FrameRigaAutoAppr, TaRigheAutoAppr, "AutoAppr", True) = 0 Then
            FrameRigaAutoAppr.Visible = True
            NuovaRigaAutoAppr = False
            TaRigheAutoAppr.Find("id", ID)
            TaRigheAutoAppr.CaricaDati(Me)
            SettaDatiRigaAutoAppr(ID)
        End If
    End Sub
    ''' <summary>
    ''' Besides computing the next position the same way as the other row sets, a new AutoAppr row
    ''' starts with all three CFP fields set to "P".
    ''' </summary>
    Private Sub SettaDatiRigaAutoAppr(Optional ByVal ID As Long = 0)
        If NuovaRigaAutoAppr Then
            TaRigheAutoAppr.Refresh()
            TaRigheAutoAppr.MoveLast()
            Dim PosiNuova As Integer = TaRigheAutoAppr.Field("Posi").Value + 1
            TaRigheAutoAppr.AddNew()
            TaRigheAutoAppr.CaricaDati(Me)
            PosiAutoAppr.Value = PosiNuova
            Cfp1.Value = "P"
            Cfp2.Value = "P"
            Cfp3.Value = "P"
            CodIva.Focus()
        Else
            'Modifica
            TaRigheAutoAppr.Find("id", ID)
            TaRigheAutoAppr.CaricaDati(Me)

            pConfermaRigaAutoAppr.Focus()
        End If
        FrameRigaAutoAppr.Visible = True
    End Sub
    Private Sub PConfermaRigaAutoAppr_Click(sender As Object, e As EventArgs) Handles pConfermaRigaAutoAppr.Click
        If TaRigheAutoAppr.VerificaPosiDoppia(PosiAutoAppr.Value, TaRigheAutoAppr.Field("posi").Value) Then
            Exit Sub
        End If
        ' A row needs a VAT code and at least one of the three accounts. For example, only Conto2
        ' filled in is enough.
        If CodIva.Value = "" Then
            MsgBox("Inserire un codice iva")
            Exit Sub
        End If
        If Conto1.Value = "" And Conto2.Value = "" And Conto3.Value = "" Then
            MsgBox("Inserire conto")
            Exit Sub
        End If
        TaRigheAutoAppr.Field("CFP").Value = TaInte.Field("CFP").Value
        TaRigheAutoAppr.Field("Cod").Value = TaInte.Field("Cod").Value
        TaRigheAutoAppr.AggiornaDati(Me)
        Dim ID = TaRigheAutoAppr.Update()
        GrigliaRigheAutoAppr.McRefresh1(False)
        FrameRigaAutoAppr.Visible = False
        GrigliaRigheAutoAppr.Posiziona(ID, "ID")
    End Sub
    Private Sub pEliminaRigaAutoAppr_Click(sender As Object, e As EventArgs) Handles pEliminaRigaAutoAppr.Click
        ' AutoAppr rows are deleted without any usage check. A new, unsaved row only closes the
        ' frame.
        If NuovaRigaAutoAppr = False Then
            TaRigheAutoAppr.Delete()
        End If
        GrigliaRigheAutoAppr.McRefresh1(False)
        FrameRigaAutoAppr.Visible = False
    End Sub
    Private Sub CodIvaAutoAppr_zTrePtPremuto() Handles CodIva.zTrePtPremuto
        Aprecodiciiva(CodIva.Value, Me.MdiParent)
    End Sub
    ''' <summary>
    ''' Each CFP field passes its matching account control to CFPTrovato (Cfp1 with Conto1, and so
    ''' on), the same way CfpFatture is paired with ContropFatture.
    ''' </summary>
    Private Sub cpf1_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles Cfp1.Trovato
        CFPTrovato(Cfp1.Value, Conto1, True)
    End Sub
    Private Sub Cfp2_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles Cfp2.Trovato
        CFPTrovato(Cfp2.Value, Conto2, True)
    End Sub
    Private Sub Cfp3_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles Cfp3.Trovato
        CFPTrovato(Cfp3.Value, Conto3, True)
    End Sub
    Private Sub Conto1_zBinocolo() Handles Conto1.zBinocolo
        ContoZbinocolo(Conto1, True)
    End Sub
    Private Sub Conto2_zBinocolo() Handles Conto2.zBinocolo
        ContoZbinocolo(Conto2, True)
    End Sub
    Private Sub Conto3_zBinocolo() Handles Conto3.zBinocolo
        ContoZbinocolo(Conto3, True)
    End Sub
End Class
