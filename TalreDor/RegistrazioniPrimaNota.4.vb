' Maintains a non-VAT double-entry registration. It works with a header record in articoli, its
' movement rows in movimenti and advance rows in Pagamenti, and an advance row is tied to its
' movement row by the shared posi value. SettaDati must run first: it starts a transaction, opens
' the header in TaInte and opens the row recordsets TaRigheMov and TarighePag, which every row
' handler then uses. New-row and grid-selection handlers fill the row frame. The confirm and
' delete handlers write or remove rows, then rebuild the automatic contra entries. Each write ends
' with Tot, which recomputes the totals and the Sbilancio value that new-row defaults depend on.
Imports BrariZa
Imports MdbSQL

Partial Public Class RegistrazioniPrimaNota
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prepares the form for either a new registration (NuovoDoc) or an edit of the one picked by
    ''' ArticoloX/NprotX, and decides which buttons stay enabled. Any notes about linked or
    ''' automatic registrations are collected in LabelRegCorrelate and shown once at the end.
    ''' </summary>
    Public Sub SettaDati()
        '.................................................
        '000
        '.................................................

        LabelRegCorrelate.zText = ""
        LabelCausale.zText = ""
        PConferma.Enabled = True
        PElimina.Enabled = True
        '.................................................
        '010
        '.................................................
        Db.TransactionBegin()
        ' The transaction opened here is rolled back only on the early exits below; on the normal
        ' path it is left open for later code.
        If NuovoDoc Then
            'NUOVA REGISTRAZIONE
            TaInte.Open(Db, "Select * from articoli where 1=0", False, "", Nothing, False, False, Nothing, 30)
            ' The always-false filter gives the articoli field layout with no rows, so AddNew
            ' yields a blank header that the controls later fill.
            TaInte.AddNew()
            TabInserimentoDati.zText = "NUOVA REGISTRAZIONE: NI"

        Else
            'MODIFICA REGISTRAZIONE
            If NprotX.Value = 0 Then
                ' Reached before any recordset is opened, so unlike the later exits there is
                ' nothing to dispose.
                MsgBox("Selezionare una registrazione")
                VideataIniziale(2)
                Db.TransactionRollback()
                Exit Sub
            End If
            TaInte.Open(Db, "Select * from articoli where " & Ge.Cw("Articolo", "=", ArticoloX.Value) & " and " & Ge.Cw("TipoDoc", "=", "") & "", True, "", Nothing, False, False, Nothing, 30)
            If TaInte.NoMatch Then
                MsgBox("La registrazione  non esiste")
                TaInte.Dispose()
                VideataIniziale(2)
                Db.TransactionRollback()
                Exit Sub
            End If
            ' The stored register must match the one chosen on the selection screen, otherwise
            ' editing stops.
            If TaInte.Field("riva").Value <> RIvaX.Value Then
                MsgBox("Registro iva errato")
                TaInte.Dispose()
                VideataIniziale(2)
                Db.TransactionRollback()
                Exit Sub
            End If

            Dim cc As String
            ' A non-empty result marks a registration generated by another procedure; its text is
            ' later appended to the notes label.
            cc = RegistazioneNonIvaAutomatica()
            If cc <> "" Then
                ' Together with the check below, this lets only PagRiten and StRegistriIva types
                ' continue; every other type tries to open from its source grid and then leaves,
                ' whatever that call returns.
                If TaInte.Field("TipoArtCorrelato").Value <> "PagRiten" And TaInte.Field("TipoArtCorrelato").Value <> "StRegistriIva" Then
                    If FunzioniComuni.AperturaRegistrazioneDaGriglia(TaInte.Field("articolo").Value, Db, False) Then
                        TaInte.Dispose()
                        VideataIniziale(2)
                        Db.TransactionRollback()
                        Exit Sub
                    End If
                End If
                'solo se cc è diverso da ""
                If cc <> "" Then
                    If TaInte.Field("TipoArtCorrelato").Value <> "PagRiten" And TaInte.Field("TipoArtCorrelato").Value <> "StRegistriIva" Then
                        TaInte.Dispose()
                        VideataIniziale(2)
                        Db.TransactionRollback()
                        Exit Sub
                    End If
                End If

                LabelRegCorrelate.zText += cc
                ' Linked registrations cannot be confirmed here; PagRiten ones may still be
                ' deleted.
                PConferma.Enabled = False
                PElimina.Enabled = False
                If TaInte.Field("TipoArtCorrelato").Value = "PagRiten" Then
                    PElimina.Enabled = True
                End If
                TaInte.Dispose()
                ' The header is reopened without the TipoDoc filter and with a different third
                ' argument before its data is loaded into the controls.
                TaInte.Open(Db, "Select * from articoli where " & Ge.Cw("Articolo", "=", ArticoloX.Value) & "", False, "", Nothing, False, False, Nothing, 30)

            End If

            ' Matches any type starting with "Chiusure", plus ChiusEcon and ChiusPP; these checks
            ' only add notes and leave the buttons unchanged.
            If Mid(TaInte.Field("TipoArtCorrelato").Value, 1, 8) = "Chiusure" Or TaInte.Field("TipoArtCorrelato").Value = "ChiusEcon" Or
                    TaInte.Field("TipoArtCorrelato").Value = "ChiusPP" Then
                LabelRegCorrelate.zText += "si tratta di una registrazione automatica di chiusura conti" & vbLf
                MsgBox("si tratta di una registrazione automatica di chiusura conti", MsgBoxStyle.Information)
            End If
            If TaInte.Field("TipoArtCorrelato").Value = "Aperture" Then
                LabelRegCorrelate.zText += "si tratta di una registrazione automatica di apertura conti economici" & vbLf
                MsgBox("si tratta di una registrazione automatica di apertura conti economici", MsgBoxStyle.Information)
            End If

            TabInserimentoDati.zText = "MODIFICA REGISTRAZIONE: NI N.prot. " & NprotX.Value.ToString
        End If
        '.................................................
        '020
        '.................................................
        ArcDoc1.Init(DbDitta.DirArcDoc, Ge, "RegistrazioniNonIva", 0, TaInte.Field("id").Value, ByteFattXmlNelDB, Db)
        '.................................................
        '030
        '.................................................
        TabInserimentoDati.zEnabled = True
        ' Selecting TabDati1 means the causale check in AfterSwitchPages, which runs only for
        ' other pages, does not fire here.
        TabControl1.SelectedPage = TabInserimentoDati
        TabControlInserimentoDati.SelectedPage = TabDati1
        '.................................................
        '090
        '.................................................

        TaInte.CaricaDati(Me)
        ' The grid reads a view of the rows filtered by the header's Articolo and ordered by POSI,
        ' so it must be refreshed after each row write.
        GrigliaRigheMov.ZRecordSource = "Select * From R_zRigheMovPerNonIva Where " & Ge.Cw("Articolo", "=", TaInte.Field("Articolo").Value)
        GrigliaRigheMov.ZTabTemp = "Movimenti"
        GrigliaRigheMov.ZOrderBy = "POSI"
        GrigliaRigheMov.McRefresh1(False)
        ' Both row recordsets are ordered by posi; Pagamenti rows are found by the posi of their
        ' movement row.
        TaRigheMov.Open(Db, "Select * from movimenti where " & Ge.Cw("Articolo", "=", TaInte.Field("Articolo").Value) & " order by posi", False, "", Nothing, False, False, Nothing, 30)
        TarighePag.Open(Db, "Select * from Pagamenti where " & Ge.Cw("Articolo", "=", TaInte.Field("Articolo").Value) & " order by posi", False, "", Nothing, False, False, Nothing, 30)

        If NuovoDoc Then
            Anno.Value = AnnoX.Value
            Riva.Value = RIvaX.Value
            CausaleArt.Value = ""
            ' A new header number is one past the highest stored, e.g. 1500 gives 1501.
            Articolo.Value = Db.UltimoValore("articoli", "Articolo", {}, False) + 1
            Dim np As Integer = AssegnaNProt(AnnoX.Value, "", RIvaX.Value, Db)
            NProt.Value = np
            ' When the reconciliation form is open, the date and document number come from its
            ' labels instead of the default DataR.
            If Not FrmRiconNew.Visible Then
                Data.Value = DataR
            Else
                Data.Value = FrmRiconNew.LbDtReg.Text
                NDoc.Value = FrmRiconNew.LbNassegno.Text
            End If
            ' The document date starts equal to the registration date; Data_Leave keeps them in
            ' step for new registrations.
            DtDoc.Value = Data.Value
            Data.Focus()
            ' Automatic contra entries are on by default only for new registrations.
            ContropAutomatiche.Value = True
        Else
            ContropAutomatiche.Value = False
            FunzioniComuni.GiaStampSuGiornale(Data.Value, AnnoX.Value, True, Me.Text, Db)
            Dim q As String = ""

            ' An advance already attributed to invoices can still be confirmed but not deleted.
            q = FunzioniComuni.VerficaSeAnticipoSuFatturaGiaPagata(TaRigheMov, Anno.Value, Articolo.Value, Db)
            If q <> "" Then
                LabelRegCorrelate.zText += "si tratta di una registrazione di anticipo già attribuita a fatture:" & vbLf & q & vbLf & "per correggere o eliminare bisogna prima aprire la fattura e disattribuire l'anticipo."
                PElimina.Enabled = False
            End If

            ' When VerifSeRicon returns true, the registration cannot be confirmed or deleted.
            If FunzioniComuni.VerifSeRicon(TaRigheMov, Db) Then
                PConferma.Enabled = False
                PElimina.Enabled = False
            End If

            PConferma.Focus()

        End If

        ' All notes gathered above are shown in a single message.
        If LabelRegCorrelate.zText <> "" Then
            MsgBox(LabelRegCorrelate.zText, MsgBoxStyle.Information)
        End If

        ' The row frame starts hidden; Tot fills the totals from the rows just opened.
        FrameRigaMov.Visible = False
        ContropAutomatiche.Enabled = True
        SalvoRegistrazionePreimpostata.Checked = False
        Tot()
        If LabelRegCorrelate.zText = "" Then
            LabelRegCorrelate.Visible = False
        Else
            LabelRegCorrelate.Visible = True
        End If

    End Sub
    Private Sub TabControlInserimentoDati_BeforeSwitchPages(sender As Object, e As McTab.BeforeSwitchPagesEventArgs) Handles TabControlInserimentoDati.BeforeSwitchPages
    End Sub
    ''' <summary>
    ''' Leaving TabDati1 for any other page requires a causale code that exists in causaliart;
    ''' otherwise the user is sent back to TabDati1.
    ''' </summary>
    Private Sub TabControlInserimentoDati_AfterSwitchPages(sender As Object, e As McTab.AfterSwitchPagesEventArgs) Handles TabControlInserimentoDati.AfterSwitchPages
        '.................................................
        '000
        '.................................................
        Dim b As Boolean
        Dim s As String
        '.................................................
        '010
        '.................................................
        If UCase(TabControlInserimentoDati.SelectedPage.Name) <> UCase("TABDATI1") Then
            '.................................................
            '040
            '.................................................
            b = False
            ' Only one check feeds the flag and message, so s holds at most that one line.
            If Not Db.Esiste("causaliart", {"cod", CausaleArt.Value}) Then s = "- inserire causale contabile" & vbLf : b = True
            '.................................................
            '050
            '.................................................
            If b Then
                MsgBox("prima di procedere:" & vbLf & s, MsgBoxStyle.Information)
                TabControlInserimentoDati.SelectedPage = TabDati1
            End If
            '.................................................
            '060
            '.................................................
        End If
    End Sub
    ''' <summary>
    ''' Refuses to select a disabled tab page.
    ''' </summary>
    Private Sub TabControlInserimentoDati_Selecting(sender As Object, e As TabControlCancelEventArgs)
        If Not (e.TabPage.Enabled) Then
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' Clearing the causale code also clears its description label.
    ''' </summary>
    Private Sub CausaleArt_LostFocus(sender As Object, e As EventArgs) Handles CausaleArt.LostFocus
        '.................................................
        '000
        '.................................................
        If CausaleArt.Value = "" Then
            '.................................................
            '010
            '.................................................
            LabelCausale.zText = ""
        End If
        '.................................................
        '900
        '.................................................
    End Sub

    Private Sub Data_Leave(sender As Object, e As EventArgs) Handles Data.Leave
        ' Only new registrations copy the date; in an edit the document date stays as loaded.
        If NuovoDoc Then
            DtDoc.Value = Data.Value
        End If
    End Sub

    Public Function SettaDescrizioneIntestazione() As String
        Return ""
    End Function
    'NON IVA


    Private Sub pNuovaRiga_Click(sender As Object, e As EventArgs) Handles PNuovaRiga.Click
        ' Rows cannot be added before a causale is set, because the defaults below are read from
        ' it.
        If CausaleArt.Value = "" Then
            MsgBlu(CausaleArt, "inserire causale contabile", Me, 0, 0)
            Exit Sub
        End If
        ' A non-zero result from RigaAperta stops the handler before the frame is touched.
        If RigaAperta(FrameRigaMov, TaRigheMov, "riga", True) <> 0 Then Exit Sub
        '.................................................
        '000
        '.................................................

        FrameRigaMov.Visible = True
        ContropAutomatiche.Enabled = False
        NuovaRiga = True

        ' np ends as the 1-based number of the row being added, e.g. two existing rows give np =
        ' 3.
        Dim np As Integer = 1
        TaRigheMov.Refresh()
        While TaRigheMov.NoMatch = False
            np += 1
            TaRigheMov.MoveNext()
        End While
        TaRigheMov.AddNew()

        ' CaricaDati loads the blank new record into the frame controls before the defaults below
        ' override them.
        TaRigheMov.CaricaDati(Me)
        ' The position is the highest posi of this header plus 10, e.g. rows at 10 and 20 give 30.
        Posi.Value = Db.UltimoValore("movimenti", "Posi", {"Articolo", TaInte.Field("Articolo").Value}, False) + 10
        cfpR1.Value = "P"
        ContoR1.Value = ""
        ImpoAvere.Value = 0
        CfpControp.Value = "P"
        ContoControp.Value = ""

        ImpoDare.Enabled = True
        ImpoAvere.Enabled = True


        If Not FrmRiconNew.Visible Then
            ' With autoprimanota set and no reconciliation form, row 1 takes the causale's dare
            ' account and locks Avere, and row 2 takes the avere account and locks Dare.
            If Db.RicTabN("causaliart", "autoprimanota", {"cod", CausaleArt.Value}) = True Then
                If np = 1 Then

                    'riga dare
                    cfpR1.Value = Db.RicTabN("causaliart", "cfpd", {"cod", CausaleArt.Value})
                    ContoR1.Value = Db.RicTabN("causaliart", "contod", {"cod", CausaleArt.Value})
                    Ant.Value = Db.RicTabN("causaliart", "AntD", {"cod", CausaleArt.Value})
                    ImpoAvere.Enabled = False
                End If
                If np = 2 Then

                    'riga avere
                    cfpR1.Value = Db.RicTabN("causaliart", "cfpA", {"cod", CausaleArt.Value})
                    ContoR1.Value = Db.RicTabN("causaliart", "contoA", {"cod", CausaleArt.Value})
                    Ant.Value = Db.RicTabN("causaliart", "AntA", {"cod", CausaleArt.Value})
                    ImpoDare.Enabled = False
                End If
                ' Later rows take the side that reduces the imbalance: dare 100 and avere 150 give
                ' Sbilancio -50, so the dare account is used.
                If np > 2 Then
                    'riga successiva
                    If Sbilancio.Value < 0 Then
                        cfpR1.Value = Db.RicTabN("causaliart", "cfpd", {"cod", CausaleArt.Value})
                        ContoR1.Value = Db.RicTabN("causaliart", "contod", {"cod", CausaleArt.Value})
                        Ant.Value = Db.RicTabN("causaliart", "AntD", {"cod", CausaleArt.Value})
                    Else
                        cfpR1.Value = Db.RicTabN("causaliart", "cfpA", {"cod", CausaleArt.Value})
                        ContoR1.Value = Db.RicTabN("causaliart", "contoA", {"cod", CausaleArt.Value})
                        Ant.Value = Db.RicTabN("causaliart", "AntA", {"cod", CausaleArt.Value})
                    End If
                End If
            End If
        End If

        ' The first row of a reconciliation takes its account and amount from that form; a
        ' negative amount goes to Avere as positive, e.g. -250 gives Avere 250.
        If FrmRiconNew.Visible And np = 1 Then
            'prima riga  di una registrazione nuova
            ContoR1.Value = FrmRiconNew.LbConto.Text
            Dim d As Decimal = FrmRiconNew.LbImporto.Text.ToDecimal()

            If d < 0 Then
                ImpoAvere.Value = d * (-1)
            Else
                ImpoDare.Value = d
            End If
        End If
        ' With ripete set, the difference is placed on the opposite side: dare 300 and avere 100
        ' put 200 in Avere, which can replace an amount set above.
        If Db.RicTabN("causaliart", "ripete", {"cod", CausaleArt.Value}) = True Then
            If TotDare.Value - TotAvere.Value > 0 Then
                'riga successiva
                ImpoAvere.Value = TotDare.Value - TotAvere.Value
            End If
            If TotDare.Value - TotAvere.Value < 0 Then
                'riga successiva
                ImpoDare.Value = (TotDare.Value - TotAvere.Value) * (-1)
            End If
        End If

        ' Focus goes to the account when it is empty, otherwise to an enabled amount; when both
        ' amounts are enabled, Avere gets the focus because it is set last.
        If ContoR1.Value = "" Then
            ContoR1.Focus()
        Else
            If ImpoDare.Enabled = True Then
                ImpoDare.Focus()
            End If
            If ImpoAvere.Enabled = True Then
                ImpoAvere.Focus()
            End If
        End If

        FrameRigaMov.zCaption = "Inserimento nuova riga"

    End Sub

    ''' <summary>
    ''' Opens the grid row with this id for editing, unless RigaAperta reports non-zero.
    ''' </summary>
    Private Sub GrigliaRigheMov_Trovato(ID As Long) Handles GrigliaRigheMov.Trovato
        If RigaAperta(FrameRigaMov, TaRigheMov, "", True) <> 0 Then Exit Sub
        TaRigheMov.Find("id", ID)
        Dim q As String = ""
        ' An advance already attributed to an invoice is blocked; the invoice is found through the
        ' Pagamenti row with the same posi and its ARTICOLOFATTPAGATA.
        If TaRigheMov.Field("AntFatt").Value = True Then
            Dim Ll As String = "select * from pagamenti where " & Ge.Cw("ARTICOLO", Articolo.Value) & " And " & Ge.Cw("posi", TaRigheMov.Field("posi").Value)
            Dim r As New Recordset
            r.Open(Db, Ll, False, "", Nothing, False, False, Nothing, 30)
            If r.NoMatch = False Then
                Dim r2 As New Recordset
                r2.Open(Db, "select * from articoli where " & Ge.Cw("articolo", r.Field("ARTICOLOFATTPAGATA").Value), False, "", Nothing, False, False, Nothing, 30)

                q = "n. " + r2.Field("ndoc").Value +
                    " del " + Ge.DtToString(r2.Field("dtdoc").Value) +
                    " n.prot." + r2.Field("nprot").Value.ToString +
                    " reg.iva " + r2.Field("riva").Value

                r2.Dispose()
            End If
            r.Dispose()
            MsgBox("Non è possibile eliminare o modificare la riga" + vbLf +
                "è una registrazione di anticipo già attribuita alla fattura" + vbLf + q,
                MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            Exit Sub
        End If


        ' Both amounts are unlocked for editing, unlike new rows under autoprimanota.
        ImpoDare.Enabled = True
        ImpoAvere.Enabled = True
        FrameRigaMov.Visible = True
        ContropAutomatiche.Enabled = False
        NuovaRiga = False

        TaRigheMov.CaricaDati(Me)
        ' For advance rows, TarighePag is positioned on the matching posi so confirm and delete
        ' can use it; a missing match only raises a warning.
        If TaRigheMov.Field("Ant").Value = True Then
            TarighePag.Refresh()
            TarighePag.Find("posi", TaRigheMov.Field("POSI").Value)
            If TarighePag.Field("posi").Value <> TaRigheMov.Field("POSI").Value Then
                MsgBox("Non trovo posi " & TaRigheMov.Field("POSI").Value.ToString & " su TaRighePag")
            End If
        End If

        FrameRigaMov.zCaption = "Modifica riga"
        PConfermaRiga.Focus()


    End Sub

    ''' <summary>
    ''' Saves the frame row. When StoCaricandoRegPreImp is set, the account check by EsisteConto is
    ''' skipped.
    ''' </summary>
    Private Sub PConfermaRiga_Click(sender As Object, e As EventArgs) Handles PConfermaRiga.Click
        If StoCaricandoRegPreImp OrElse EsisteConto(cfpR1.Value, ContoR1, Db, Me, 0, 0, True) Then
            '.................................................
            '010
            '.................................................
            If TaRigheMov.VerificaPosiDoppia(Posi.Value, TaRigheMov.Field("Posi").Value) Then Exit Sub
            '.................................................
            '020
            '.................................................
            If cfpR1.Value = "P" And Ant.Value = True Then
                ' cfp "P" rows are account rows, so the advance flag is cleared and the save
                ' stops.
                MsgBlu(Ant, "la casella anticipo si può selezionare solo sulle righe relative a cliente o fornitore, non sulle righe relative a conti", Me, 0, 0)
                Ant.Value = False
                Exit Sub
            End If
            '.................................................
            '030
            '.................................................
            If TaRigheMov.Field("Ant").Value = True Then
                '.................................................
                '010
                '.................................................
                TarighePag.Refresh()
                ' This uses the row's stored posi before AggiornaDati overwrites it, so the old
                ' Pagamenti row is removed even when posi was changed in the frame.
                TarighePag.Find("posi", TaRigheMov.Field("POSI").Value)
                If TarighePag.Field("posi").Value <> TaRigheMov.Field("POSI").Value Then
                    MsgBox("Non trovo posi " & TaRigheMov.Field("POSI").Value.ToString & " su TaRighePag")
                Else
                    TarighePag.Delete()
                End If
                '.................................................
                '020
                '.................................................

            End If
            '.................................................
            '040
            '.................................................
            If Ant.Value = True Then
                '.................................................
                '010
                '.................................................
                TarighePag.AddNew()
                TarighePag.Field("Articolo").Value = TaInte.Field("Articolo").Value
                TarighePag.Field("anno").Value = Anno.Value
                TarighePag.Field("posi").Value = Posi.Value
                ' The paid amount is the sum of both sides, e.g. Dare 0 and Avere 500 give 500.
                TarighePag.Field("importopagato").Value = ImpoDare.Value + ImpoAvere.Value
                TarighePag.Field("arrot").Value = 0
                TarighePag.Field("saldo").Value = False
                TarighePag.Field("nlscadenza").Value = 888888888
                TarighePag.Field("ArticoloFattPagata").Value = 0
                TarighePag.Update()
                '.................................................
                '020
                '.................................................

            End If
            '.................................................
            '030
            '.................................................
            TaRigheMov.Field("Articolo").Value = TaInte.Field("Articolo").Value
            ' AggiornaDati copies the frame controls into the record; the header Articolo is set
            ' just before so every row carries it.
            TaRigheMov.AggiornaDati(Me)
            TaRigheMov.Update()
            '.................................................
            '040
            '.................................................
            CreaContropAutomaticheNuovo(TaRigheMov, ContropAutomatiche.Value)
            '.................................................
            '00
            '.................................................
            GrigliaRigheMov.McRefresh1(False)
            ' After saving, the frame closes and the totals are recomputed for the next new row.
            FrameRigaMov.Visible = False
            ContropAutomatiche.Enabled = True
            Tot()
            PNuovaRiga.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Deletes the current row, first removing its linked Pagamenti row when it is an advance, then
    ''' rebuilds the automatic contra entries and the totals.
    ''' </summary>
    Private Sub pEliminaRiga_Click(sender As Object, e As EventArgs) Handles pEliminaRiga.Click
        '.................................................
        '000
        '.................................................
        If TaRigheMov.Field("Ant").Value = True Then
            '.................................................
            '010
            '.................................................
            TarighePag.Refresh()
            TarighePag.Find("posi", TaRigheMov.Field("POSI").Value)
            If TarighePag.Field("posi").Value <> TaRigheMov.Field("POSI").Value Then
                MsgBox("Non trovo posi " & TaRigheMov.Field("POSI").Value.ToString & " su TaRighePag")
            Else
                TarighePag.Delete()
            End If
            '.................................................
            '020
            '.................................................

        End If
        '.................................................
        '030
        '.................................................
        TaRigheMov.Delete()

        '.................................................
        '020
        '.................................................
        CreaContropAutomaticheNuovo(TaRigheMov, ContropAutomatiche.Value)
        '.................................................
        '900
        '.................................................
        GrigliaRigheMov.McRefresh1(False)
        FrameRigaMov.Visible = False
        ContropAutomatiche.Enabled = True
        Tot()

    End Sub
    ''' <summary>
    ''' Sums all movement rows. The walk leaves TaRigheMov past its last row, so callers must
    ''' reposition it before reading a row.
    ''' </summary>
    Sub Tot()
        TotDare.Value = 0
        TotAvere.Value = 0
        Sbilancio.Value = 0
        TaRigheMov.Refresh()
        While TaRigheMov.NoMatch = False
            TotDare.Value += TaRigheMov.Field("impodare").Value
            TotAvere.Value += TaRigheMov.Field("impoavere").Value
            TaRigheMov.MoveNext()
        End While
        ' Sbilancio is dare minus avere, e.g. 300 and 250 give 50; a negative value makes
        ' pNuovaRiga choose the dare side.
        Sbilancio.Value = TotDare.Value - TotAvere.Value
    End Sub

    Private Sub cfpR1_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles cfpR1.Trovato
        ' Passes the chosen cfp type and the account control to CFPTrovato.
        FunzioniComuni.CFPTrovato(cfpR1.Value, ContoR1, True)
    End Sub
    Private Sub ImpoDare_Leave(sender As Object, e As EventArgs) Handles ImpoDare.Leave
        ' Both amount fields run DareAvere when they lose focus.
        DareAvere()
    End Sub
    Private Sub ImpoAvere_Leave(sender As Object, e As EventArgs) Handles ImpoAvere.Leave
        DareAvere()
    End Sub

End Class
