' Manages a form for manually entering or editing a header row in "articoli" together with its
' "movimenti" rows and its due-date rows in "Scadenze". SettaDati opens a database transaction and
' loads the header: a new blank record when NuovoDoc is set, otherwise the stored one. It then
' binds two display grids and two editable recordsets (TaRigheMov, TaRigheScad), all filtered on
' the header's Articolo value. The row-frame handlers edit TaRigheScad one row at a time through
' FrameRigaScad, and CreaScadenze can generate rows from a payment code. Every change to the rows
' ends with TotaliScadenze or Tot, which recompute the totals by walking the recordsets.
Partial Public Class RegistrazManualeScadenze
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The transaction starts before any lookup, and each early exit below rolls it back before
    ''' returning to the initial view.
    ''' </summary>
    Public Sub SettaDati()
        CFPInte.Value = ""
        ContoInte.Value = ""
        LabelRegCorrelate.zText = ""
        LabelPagamenti.zText = ""
        Dim Aa As String = String.Empty
        ' If APX is neither "A" nor "P", Aa stays empty and the tab titles simply lack that word.
        If APX.Value = "A" Then Aa = "ATTIVE"
        If APX.Value = "P" Then Aa = "PASSIVE"

        db.TransactionBegin()
        If NuovoDoc Then
            ' The "1=0" condition opens the table's columns with no rows, so AddNew creates the
            ' only row in TaInte.
            TaInte.Open(db, "Select * from articoli where 1=0", False, "", Nothing, False, False, Nothing, 30)
            TaInte.AddNew()
            TabInserimentoDati.zText = "NUOVO INSERIMENTO MANUALE SCADENZE E PARTITE " & Aa & " (NI)"
        Else
            ' A protocol number of 0 is taken to mean that nothing was selected.
            If NprotX.Value = 0 Then
                MsgBox("Selezionare una registrazione")
                VideataIniziale(2)
                db.TransactionRollback()
                Exit Sub
            End If
            ' The lookup uses ArticoloX, not the protocol, so the register is checked separately
            ' afterwards to reject a record from another register.
            TaInte.Open(db, "Select * from articoli where " & Ge.Cw("Articolo", "=", ArticoloX.Value), True, "", Nothing, False, False, Nothing, 30)
            If TaInte.NoMatch Then
                MsgBox("La registrazione  non esiste")
                TaInte.Dispose()
                VideataIniziale(2)
                db.TransactionRollback()
                Exit Sub
            End If
            If TaInte.Field("riva").Value <> RIvaX.Value Then
                MsgBox("Registro iva errato")
                TaInte.Dispose()
                VideataIniziale(2)
                db.TransactionRollback()
                Exit Sub
            End If
            TabInserimentoDati.zText = "MODIFICA INSERIMENTO MANUALE SCADENZE " & Aa & ": NI N.prot. " & NprotX.Value.ToString
        End If
        ' This must follow the open/AddNew above because it reads TaInte's id field.
        ArcDoc1.Init(DbDitta.DirArcDoc, Ge, "InserimentoManualeScadenze", 0, TaInte.Field("id").Value, ByteFattXmlNelDB, db)
        TabInserimentoDati.zEnabled = True
        TabControl1.SelectedPage = TabInserimentoDati
        TabControlInserimentoDati.SelectedPage = TabDati1
        TaInte.CaricaDati(Me)
        ' The grids display rows from the R_z views, while the recordsets opened on the base
        ' tables with the same filter are the ones edited and totalled.
        GrigliaRigheMov.ZRecordSource = "Select * From R_zRigheMovPerNonIva Where " & Ge.Cw("Articolo", "=", TaInte.Field("Articolo").Value)
        GrigliaRigheMov.ZTabTemp = "Movimenti"
        GrigliaRigheMov.ZOrderBy = "POSI"
        GrigliaRigheMov.McRefresh1(False)
        TaRigheMov.Open(db, "Select * from movimenti where " & Ge.Cw("Articolo", "=", TaInte.Field("Articolo").Value) & " order by posi", False, "", Nothing, False, False, Nothing, 30)

        GrigliaRigheScad.ZRecordSource = "select * from R_zScadenze  where " & Ge.Cw("articolo", "=", TaInte.Field("Articolo").Value)
        GrigliaRigheScad.ZTabTemp = "Scadenze"
        GrigliaRigheScad.ZOrderBy = "POSI"
        GrigliaRigheScad.McRefresh1(False)
        TaRigheScad.Open(db, "select * from Scadenze  where " & Ge.Cw("articolo", "=", TaInte.Field("Articolo").Value) & " order by posi", False, "", Nothing, False, False, Nothing, 30)

        pImpostaPagamento_e_scadenze.Enabled = True
        CFPInte.Enabled = True
        ContoInte.Enabled = True
        PElimina.Enabled = True
        ' Defaults for a new record. CFPInte is "C" for A and "F" for P. Articolo is the highest
        ' existing value plus 1, so a maximum of 1250 gives 1251.
        If NuovoDoc Then
            If APX.Value = "A" Then CFPInte.Value = "C"
            If APX.Value = "P" Then CFPInte.Value = "F"
            Anno.Value = AnnoX.Value
            Riva.Value = RIvaX.Value
            CausaleArt.Value = "APE"
            Contropartita.Value = Ge.ReadINIfile(db, "InserimManualeScadenze", "Contropartita", "")
            Articolo.Value = db.UltimoValore("articoli", "Articolo", New Object() {}, False) + 1
            Dim AssegnaNProt As Integer = FunzioniComuni.AssegnaNProt(AnnoX.Value, "", RIvaX.Value, db)
            NProt.Value = AssegnaNProt
            Data.Value = DataR
            DtDoc.Value = DataR
            DtDoc.Value = DataR
            Data.Focus()
            ContropAutomatiche.Value = True
            NoRegCont.Value = False
            Label4.Visible = True
        Else
            ContropAutomatiche.Value = False

            If VerficaSeScadenzePagate(TaInte.Field("articolo").Value, TaRigheScad, db) Then
                pImpostaPagamento_e_scadenze.Enabled = False
                CFPInte.Enabled = False
                ContoInte.Enabled = False
                PElimina.Enabled = False
                LabelRegCorrelate.zText = LabelRegCorrelate.zText & "registrazione pagamento già effettuata: " &
                "eventuali variazioni di dati potrebbero creare discordanze con la registrazione del pagamento"
            End If

            LabelPagamenti.zText = VerficaSeFatturaPagataNuovo(Articolo.Value, db.RicTabN("Articoli", "NotaVar", "Articolo", Articolo.Value), db, 0, 0, False)
            TaRigheMov.Refresh()
            ' An entry with no movement rows is flagged NoRegCont, and the NoRegCont_zChange
            ' handler then disables the causale and contropartita fields.
            If TaRigheMov.NoMatch Then
                NoRegCont.Value = True
            Else
                NoRegCont.Value = False
            End If
            FunzioniComuni.GiaStampSuGiornale(Data.Value, AnnoX.Value, True, Me.Text, db)

            Label4.Visible = False
            ' When VerifSeRicon reports true, both confirm and delete are disabled.
            If VerifSeRicon(TaRigheMov, db) Then
                PConferma.Enabled = False
                PElimina.Enabled = False
            End If
            PConferma.Focus()
        End If
        FrameRigaScad.Visible = False
        ContropAutomatiche.Enabled = True

        ' The totals are computed last, once both recordsets are open.
        Tot()
        TotaliScadenze()
        If LabelRegCorrelate.zText = "" Then
            LabelRegCorrelate.Visible = False
        Else
            LabelRegCorrelate.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Page switching is cancelled while the due-date row frame holds an open row.
    ''' </summary>
    Private Sub TabControlInserimentoDati_BeforeSwitchPages(ByVal sender As Object, ByVal e As BrariZa.McTab.BeforeSwitchPagesEventArgs) Handles TabControlInserimentoDati.BeforeSwitchPages
        If FunzioniComuni.RigaAperta(FrameRigaScad, TaRigheScad, "scadenza", True) Then
            e.Cancel = True
        End If
    End Sub

    Private Sub TabControlInserimentoDati_AfterSwitchPages(ByVal sender As Object, ByVal e As BrariZa.McTab.AfterSwitchPagesEventArgs) Handles TabControlInserimentoDati.AfterSwitchPages
        If UCase(TabControlInserimentoDati.SelectedPage.Name) <> UCase("TABDATI1") Then
            Dim Bb As Boolean = False
            Dim Messaggio As String = String.Empty

            ' When the entry has accounting movements, leaving the first page needs a causale that
            ' exists in causaliart; otherwise the user is sent back to TabDati1.
            If (NoRegCont.Value = False) AndAlso (Not db.Esiste("causaliart", "cod", CausaleArt.Value)) Then
                Messaggio = "- inserire causale contabile" & vbLf
                Bb = True
            End If

            If Bb Then
                MsgBox("prima di procedere:" & vbLf & Messaggio, vbInformation)
                TabControlInserimentoDati.SelectedPage = TabDati1
            End If

        End If

        ' CreaMovimentiApertura runs every time TabDati2 becomes the selected page.
        If TabControlInserimentoDati.SelectedPage Is TabDati2 Then CreaMovimentiApertura()
    End Sub

    Private Sub NoRegCont_zChange(ByVal Valore As Object, ByVal ValorePrec As Object) Handles NoRegCont.zChange
        If NoRegCont.Value = False Then
            CausaleArt.Enabled = True
            Contropartita.Enabled = True
        Else
            CausaleArt.Enabled = False
            Contropartita.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The document date follows the registration date only for new records; edited records keep
    ''' their own DtDoc.
    ''' </summary>
    Private Sub Data_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Data.Leave
        If NuovoDoc Then
            DtDoc.Value = Data.Value
        End If
    End Sub

    Private Sub Dtdoc_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles DtDoc.Enter
    End Sub

    Private Sub ContoInte_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles ContoInte.Trovato
        If NuovoDoc Then
            ' The payment code is defaulted from the anagrafiche row that matches both the code
            ' and the cfp type, and only for new records.
            Pagamento.Value = db.RicTabN("anagrafiche", "pagamento", "cod", ContoInte.Value, "cfp", CFPInte.Value)
        End If
    End Sub

    Private Sub CFPInte_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles CFPInte.Trovato
        CFPTrovato(CFPInte.Value, ContoInte, True)
        If NuovoDoc Then
            ' CFPTrovato runs in every case, but the warning for type "P" appears only on new
            ' records.
            If CFPInte.Value = "P" Then
                MsgBox("Bisognerebbe selezionare cliente o fornitore, non conto", vbExclamation)
            End If
        End If
    End Sub

    Private Sub CausaleArt_zTrePtPremuto() Handles CausaleArt.zTrePtPremuto
        ApreCausaliArt(CausaleArt.Value, Me.MdiParent)
    End Sub

    Private Sub PNuovaRigaScad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PNuovaRigaScad.Click
        ' A result of 0, meaning no row is open, allows a new row to start. AddNew followed by
        ' CaricaDati resets the row controls before the defaults below are set.
        If FunzioniComuni.RigaAperta(FrameRigaScad, TaRigheScad, "scadenza", True) = 0 Then
            FrameRigaScad.Visible = True
            NuovaRigaScad = True

            TaRigheScad.AddNew()
            TaRigheScad.CaricaDati(Me)
            pEliminaRigaScad.Enabled = True
            ImportoScad.Enabled = True
            AP.Value = APX.Value
            AutoScad.Value = False
            TipoScad.Value = "01"
            DataScad.Value = DtDoc.Value
            ' The position is the highest Posi for this Articolo plus 10, so existing rows at 10
            ' and 20 give 30.
            PosiScad.Value = db.UltimoValore("Scadenze", "Posi", New Object() {"Articolo", TaInte.Field("Articolo").Value}, False) + 10
            NSc.Value = 1
            DiSc.Value = 1
        End If
    End Sub

    Private Sub GrigliaRigheScad_Trovato(ByVal ID As Long) Handles GrigliaRigheScad.Trovato
        If FunzioniComuni.RigaAperta(FrameRigaScad, TaRigheScad, "scadenza", True) = 0 Then
            FrameRigaScad.Visible = True
            NuovaRigaScad = False
            TaRigheScad.Find("id", ID)
            TaRigheScad.CaricaDati(Me)
            pEliminaRigaScad.Enabled = True
            ImportoScad.Enabled = True
            ' Saldo is read from the controls just loaded from the row. Fully paid rows are
            ' refused outright, and partly paid rows stay open but cannot be deleted or change
            ' their amount.
            If Saldo.Value = True Then
                MsgBox("impossibile modificare o eliminare una scadenza della quale è già registrato il pagamento a saldo")
                FrameRigaScad.Visible = False
                Exit Sub
            End If
            If db.Esiste("Pagamenti", "NlScadenza", TaRigheScad.Field("NL").Value) Then
                MsgBox("attenzione alle variazioni: scadenza già parzialmente pagata", vbInformation)
                pEliminaRigaScad.Enabled = False
                ImportoScad.Enabled = False
                Exit Sub
            End If
            pConfermaRigaScad.Focus()
        Else
            Exit Sub
        End If
    End Sub

    Private Sub pConfermaRigaScad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pConfermaRigaScad.Click
        If TipoScad.Value = "" Then
            MsgBlu(TipoScad, "Selezionare tipo di scadenza", Me, 0, 0)
            Exit Sub
        End If

        ' Ge.Dt010180 is treated as "no date entered".
        If DataScad.Value = Ge.Dt010180 Then
            MsgBlu(DataScad, "Impostare data scadenza", Me, 0, 0)
            Exit Sub
        End If

        ' A duplicate position stops the save, leaving the frame open.
        If TaRigheScad.VerificaPosiDoppia(PosiScad.Value, TaRigheScad.Field("Posi").Value) Then Exit Sub
        AutoScad.Value = False
        ' The row is tied to the header before the controls are written back, so a new row is
        ' saved under the current Articolo.
        TaRigheScad.Field("Articolo").Value = TaInte.Field("Articolo").Value
        TaRigheScad.AggiornaDati(Me)
        TaRigheScad.Update()
        GrigliaRigheScad.McRefresh1(False)
        FrameRigaScad.Visible = False
        TotaliScadenze()
    End Sub

    Private Sub pEliminaRigaScad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pEliminaRigaScad.Click
        ' This deletes whatever row TaRigheScad is positioned on, which is the one loaded into the
        ' frame, without asking for confirmation.
        TaRigheScad.Delete()
        GrigliaRigheScad.McRefresh1(False)
        FrameRigaScad.Visible = False
        TotaliScadenze()
    End Sub

    ''' <summary>
    ''' Pass one reads each Pagamento_R rate for the payment code. It computes the percentage share
    ''' rounded to two decimals, plus a date from DtDoc. Index 0 is skipped, so the 51-slot arrays
    ''' hold at most 50 rates.
    ''' </summary>
    Function CreaScadenze(ByVal ImportoPerScadenze As Decimal) As Boolean
        Dim DataScad(50) As Date
        Dim TipoPag(50) As String
        Dim DtScad As String = String.Empty
        Dim Avvisa As Boolean
        Dim TaPagRig As New MdbSQL.Recordset
        Dim Cont As Integer
        Dim Perc As Decimal
        Dim NumScad As Integer
        Dim ImportoScad(50) As Decimal
        Dim Tot As Decimal
        Dim Importo As Decimal

        TaPagRig.Open(db, "Select * from Pagamento_R where " & Ge.Cw("cod", "=", Pagamento.Value), False, "", Nothing, False, False, Nothing, 30)

        Cont = 0
        Tot = 0
        Do Until TaPagRig.NoMatch
            Cont = Cont + 1
            Perc = TaPagRig.Field("PercImporto").Value
            ImportoScad(Cont) = ImportoPerScadenze * Perc / 100
            ImportoScad(Cont) = FunzioniComuni.Arrotonda(ImportoScad(Cont), 2, 2)
            Tot = Tot + ImportoScad(Cont)
            DataScad(Cont) = FunzioniComuni.CalcoloDataScad(TaPagRig, DtDoc.Value)
            TipoPag(Cont) = TaPagRig.Field("Tipo").Value
            TaPagRig.MoveNext()
        Loop
        TaPagRig.Dispose()
        If Int((Tot + 0.49) / 10) <> Int((ImportoPerScadenze + 0.49) / 10) Then
            MsgBox("l'importo delle scadenze calcolato in base alle rate impostate sul codice pagamento non corrisponde al totale, la differenza verrà inserita sull'ultima rata", vbInformation)
        End If

        ' Three rates of 33.33% on 100.00 give a total of 99.99, so the last rate becomes 33.34.
        ' With no rates Cont is 0, the loop below does nothing and the function returns False.
        If Tot <> ImportoPerScadenze Then
            ImportoScad(Cont) = ImportoScad(Cont) + (ImportoPerScadenze - Tot)
        End If

        ' Pass two reopens the same rates and writes one Scadenze row each. It stops at the first
        ' zero amount, so later rates are skipped.
        TaPagRig.Open(db, "Select * from Pagamento_R where " & Ge.Cw("cod", "=", Pagamento.Value), False, "", Nothing, False, False, Nothing, 30)
        Cont = 0
        NumScad = 0
        TaPagRig.MoveFirst()
        Do Until TaPagRig.NoMatch
            Cont = Cont + 1
            If ImportoScad(Cont) = 0 Then Exit Do
            NumScad = NumScad + 1
            DtScad = DtScad & DataScad(Cont) & " "
            TaRigheScad.AddNew()
            TaRigheScad.Field("DataScad").Value = DataScad(Cont)
            TaRigheScad.Field("Tipo").Value = TipoPag(Cont)
            TaRigheScad.Field("AUTO").Value = False
            TaRigheScad.Field("Importo").Value = ImportoScad(Cont)
            TaRigheScad.Field("AP").Value = APX.Value
            TaRigheScad.Field("Pagamento").Value = Pagamento.Value
            TaRigheScad.Field("Descrizione").Value = ""
            ' Each position is recomputed after the previous Update, giving steps of 10 after the
            ' current maximum.
            TaRigheScad.Field("posi").Value = db.UltimoValore("Scadenze", "Posi", New Object() {"Articolo", TaInte.Field("Articolo").Value}, False) + 10
            TaRigheScad.Field("Articolo").Value = TaInte.Field("Articolo").Value
            TaRigheScad.Update()
            Avvisa = True
            TaPagRig.MoveNext()
        Loop
        TaPagRig.Dispose()
        GrigliaRigheScad.McRefresh1(False)
        ' The result is True when at least one row was written.
        CreaScadenze = Avvisa
    End Function

    Private Sub TotaliScadenze()
        TotDaPagare.Value = 0
        TotScad.Value = 0

        ' Refresh brings the recordset back to its first row so that the loop sums every row.
        TaRigheScad.Refresh()

        If NuovoDoc Then
            ImportoTotale.Enabled = True
        Else
            ImportoTotale.Enabled = False
        End If

        Do Until TaRigheScad.NoMatch
            TotScad.Value = TotScad.Value + TaRigheScad.Field("Importo").Value
            ' TotScad and TotDaPagare accumulate the same amounts, and the total is then copied
            ' into ImportoTotale, which is editable only on new records.
            TotDaPagare.Value = TotDaPagare.Value + TaRigheScad.Field("Importo").Value
            TaRigheScad.MoveNext()
        Loop

        ImportoTotale.Value = TotScad.Value
    End Sub

    Public Sub Tot()
        TotDare.Value = 0
        TotAvere.Value = 0
        Sbilancio.Value = 0

        TaRigheMov.Refresh()
        Do Until TaRigheMov.NoMatch
            TotDare.Value = TotDare.Value + TaRigheMov.Field("impodare").Value
            TotAvere.Value = TotAvere.Value + TaRigheMov.Field("impoavere").Value
            TaRigheMov.MoveNext()
        Loop
        ' For example, 500 in dare and 450 in avere give an imbalance of 50. With no movement
        ' rows, all three values stay 0.
        Sbilancio.Value = TotDare.Value - TotAvere.Value

    End Sub

End Class
