' Runs a wizard that turns open due items into a batch of Riba collections or bank transfers. On
' load the form opens the company database, sets defaults and checks licences; the two option
' buttons then load per-mode bank settings. Page 0 checks the bank, clears old selection flags and
' fills the grid with filtered due items. Page 1 toggles the Selezionato column of Scadenze
' between "X" and "" and keeps a running total. Page 2 rebuilds table TmpRiba from the selected
' rows, either one row per item or merged by key. The Selezionato flags and TmpRiba are shared by
' these steps, and both are reset at the start of their step.
Imports MdbSQL
Imports System.Data.OleDb
Imports GeneralCls.GeneralCls
Imports GeneralCls.Gest_Ricevute_Xml
Imports System.Xml.XPath
Imports System.Xml.Schema
Imports CertificazioneUnica
Imports BrariZa.BrariZa

Partial Public Class WinRibaNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The database must be opened before OptCambiate and the INI reads run, because OptCambiate
    ''' exits at once while the database is closed.
    ''' </summary>
    Private Sub WinRibaNew_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        McHelp1.zCaption = "clicca qui per istruzioni su " & Text
        db.Open(EN, DbDitta.StrConn, Start, Me)
        Ge.SettaDbSuTuttiGliRt(Me, db)
        OptCambiate()
        ' The year defaults to the row of table anni whose predef field equals -1.
        AnnoX.Value = db.RicTabN("anni", "anno", "predef", -1)

        InfoLicN1.Visible = False
        ' The generic notice appears when none of the three PIAN licences is valid; the
        ' Riba-specific text appears only when one of them is valid but the RIBA licence is not.
        If Not Ge.LicenzaValida(TipiLic.PIAN2) And Not Ge.LicenzaValida(TipiLic.PIAN4) And Not Ge.LicenzaValida(TipiLic.PIAN6) Then
            VisualizzInfoLicSeNonCeNessunaLicenza(InfoLicN1)
        ElseIf Not Ge.LicenzaValida(TipiLic.RIBA) Then
            InfoLicN1.zText = "Per utilizzare la funzione per generare le disposizioni di incasso occorre"
            InfoLicN1.zText &= vbCrLf & "la licenza opzionale 'A7 WinRiba'"
            InfoLicN1.zText &= vbCrLf & "oppure il pacchetto FULL"
            InfoLicN1.Visible = True
        End If


        DtCreaz.Value = Now
        ' Fills the due-date range controls, passing an empty first argument.
        SettaDalAlScad("", DaDataSc.Value, AaDataSc.Value, db)

        ' Val returns 0 for a missing or non-numeric INI value, so the option starts unchecked
        ' unless a number was saved.
        AllegoDistinta.Value = Val(Ge.ReadINIfile(db, "WinRiba", "AllegoDistinta"))
        ' Any non-zero saved value turns the flag on.
        ByteFattXmlNelDB = Val(Ge.ReadINIfile(db, "Varie", "ByteFattXmlNelDB")) <> 0


        ' The manual due-item frame stays hidden until pNuovaScadenza is clicked.
        FrameRiga.Visible = False
    End Sub

    Private Sub WinRibaNew_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        db.mClose()
    End Sub

    Private Sub OptRiba_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles OptRiba.CheckedChanged
        OptCambiate()

    End Sub

    Private Sub OptBonif_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles OptBonif.CheckedChanged
        OptCambiate()
    End Sub

    ''' <summary>
    ''' Both CheckedChanged handlers call this, so it runs for the option losing the check too; only
    ''' the branch of the option now checked runs, so the fields end up matching the current mode.
    ''' nDistinta is the bank's last batch number plus one: a stored NUltDistRiba of 12 proposes 13.
    ''' </summary>
    Private Sub OptCambiate()
        ' Under Mono the option is checked as soon as it gets focus, before Load opens the database:
        ' Load applies it then.
        If Not db.Aperto Then Exit Sub
        If OptRiba.Checked Then
            Banca.Value = Ge.ReadINIfile(db, "WinRiba", "BancaRiba")
            Cartella.Text = Ge.ReadINIfile(db, "WinRiba", "CartellaRiba")
            ContoBanca.Value = Ge.ReadINIfile(db, "WinRiba", "ContoBancaRiba")
            Causale.Value = Ge.ReadINIfile(db, "WinRiba", "CausaleRiba")
            nDistinta.Value = db.RicTabN("banche", "NUltDistRiba", "cod", Banca.Value) + 1
        End If
        If OptBonif.Checked Then
            Banca.Value = Ge.ReadINIfile(db, "WinRiba", "BancaBonif")
            Cartella.Text = Ge.ReadINIfile(db, "WinRiba", "CartellaBonif")
            ' For transfers the ledger account is read from the bank record, not from the INI file
            ' as it is for Riba.
            ContoBanca.Value = db.RicTabN("BANCHE", "Conto", "COD", Banca.Value)
            Causale.Value = Ge.ReadINIfile(db, "WinRiba", "CausaleBonif")
            nDistinta.Value = db.RicTabN("banche", "NUltDistBonif", "cod", Banca.Value) + 1
        End If

        ' If no folder is saved for the mode, a Riba or Bonifici subfolder of the current company
        ' directory is used.
        If Cartella.Text = "" Then
            If OptRiba.Checked Then
                Cartella.Text = DbDitta.DirDittaCorrente & "\Riba"
            Else
                Cartella.Text = DbDitta.DirDittaCorrente & "\Bonifici"
            End If
        End If

    End Sub

    ''' <summary>
    ''' Saves the chosen bank under the key of the current mode, so OptCambiate reloads it the next
    ''' time that mode is picked.
    ''' </summary>
    Private Sub Banca_Trovato_1(ID As Long, Descr As String, CampoIngresso As String) Handles Banca.Trovato
        If OptRiba.Checked Then Ge.WriteINIfile(db, "WinRiba", "BancaRiba", Banca.Value)
        If OptBonif.Checked Then Ge.WriteINIfile(db, "WinRiba", "BancaBonif", Banca.Value)
    End Sub

    ''' <summary>
    ''' The wizard moves on only when a mode and a bank are chosen, the bank's IBAN passes TestIban,
    ''' and the bank has a SIA code for Riba or a CUC code for transfers.
    ''' </summary>
    Private Sub pAvanti1_Click(sender As System.Object, e As System.EventArgs) Handles pAvanti1.Click
        If Not OptRiba.Checked And Not OptBonif.Checked Then
            MsgBox("Selezionare Riba o Bonifici", MsgBoxStyle.Information)
            Exit Sub
        End If


        If Banca.Value = "" Then
            MsgBox("Selezionare banca", MsgBoxStyle.Information)
            Exit Sub
        End If

        If TestIban(db.RicTabN("BANCHE", "iban", "COD", Banca.Value), db, True, False, True) Then

            If OptRiba.Checked Then
                If db.RicTabN("BANCHE", "CODsia", "COD", Banca.Value) = "" Then
                    MsgBox("Manca il codice SIA sulla banca " + Banca.Value, MsgBoxStyle.Information)
                    Exit Sub
                End If
                ' Riba draws on customers ("C"), transfers on suppliers ("F"); the account is
                ' cleared so the filter starts empty.
                Cfp.Value = "C"
                Conto.Value = ""
            End If
            If OptBonif.Checked Then
                If db.RicTabN("BANCHE", "CODCUC", "COD", Banca.Value) = "" Then
                    MsgBox("Manca il codice CUC sulla banca " + Banca.Value, MsgBoxStyle.Information)
                    Exit Sub
                End If
                ' The transfer account is read again from the bank record, overriding any value
                ' typed on the page.
                ContoBanca.Value = db.RicTabN("BANCHE", "Conto", "COD", Banca.Value)
                Cfp.Value = "F"
                Conto.Value = ""
            End If

            CkRaggruppo.Checked = False
            Cursor = Cursors.WaitCursor
            ' Clears every flag left from earlier runs. CalcolaTotale1 sums flagged rows over the
            ' whole table, so the total only matches the grid if no old flags remain.
            db.Execute("Update Scadenze Set selezionato='' where selezionato='X'")

            ' pAvanti2 builds its query with the same Wherex filter, so the batch holds only rows
            ' the grid could show.
            GrigliaRiba.ZRecordSource = "select * from R_zScadenzePerDistintaRiba" & Wherex()

            GrigliaRiba.ZOrderBy = "CONTO"
            GrigliaRiba.McRefresh1()
            Cursor = Cursors.Default
            TotImporto1.Value = 0

            Wizard1.ActivatePage(1)
        End If

    End Sub

    ''' <summary>
    ''' Each grid row is flagged through its own Scadenze record found by ID, which costs one query
    ''' per row; the grid and the total are refreshed once at the end.
    ''' </summary>
    Private Sub pSelezTutto_Click(sender As System.Object, e As System.EventArgs) Handles pSelezTutto.Click
        Cursor = Cursors.WaitCursor
        Dim rsSeleziona As New Recordset
        Dim rsdef As New Recordset
        rsSeleziona.Open(db, GrigliaRiba.ZRecordSource, False, "")
        Do Until rsSeleziona.NoMatch
            rsdef.Open(db, "Select * from Scadenze where " & Ge.Cw("id", "=", rsSeleziona.Field("ID").Value))
            rsdef.Field("Selezionato").Value = "X"
            rsdef.Update()
            rsdef.Dispose()
            rsSeleziona.MoveNext()

        Loop
        rsSeleziona.Dispose()
        GrigliaRiba.McRefresh1()
        CalcolaTotale1()
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The same loop as select-all, but it writes an empty flag.
    ''' </summary>
    Private Sub pDeselezTutto_Click(sender As System.Object, e As System.EventArgs) Handles pDeselezTutto.Click
        Cursor = Cursors.WaitCursor
        Dim rsSeleziona As New Recordset
        Dim rsdef As New Recordset
        rsSeleziona.Open(db, GrigliaRiba.ZRecordSource, False, "")
        Do Until rsSeleziona.NoMatch
            rsdef.Open(db, "Select * from Scadenze where " & Ge.Cw("id", "=", rsSeleziona.Field("ID").Value))
            rsdef.Field("Selezionato").Value = ""
            rsdef.Update()
            rsdef.Dispose()
            rsSeleziona.MoveNext()

        Loop
        rsSeleziona.Dispose()
        GrigliaRiba.McRefresh1()
        CalcolaTotale1()
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' A click toggles the flag of the clicked item between "X" and "". A missing ID gives a
    ''' message instead of an update. Only that row of the grid is redrawn, then the total is
    ''' recomputed.
    ''' </summary>
    Private Sub GrigliaRiba_Trovato(ID As Long) Handles GrigliaRiba.Trovato
        Cursor = Cursors.WaitCursor
        Dim rs As New Recordset
        Dim rsdef As New Recordset
        rs.Open(db, "Select * from R_zScadenzePerDistintaRiba where " & Ge.Cw("id", "=", ID))
        rsdef.Open(db, "Select * from Scadenze where " & Ge.Cw("id", "=", ID))
        If Not rsdef.NoMatch Then
            If rsdef.Field("Selezionato").Value = "" Then
                rsdef.Field("Selezionato").Value = "X"
            Else
                rsdef.Field("Selezionato").Value = ""
            End If
            rsdef.Update()
        Else

            MsgBox("GrigliaRiba_Trovato: NON TROVO ID " & ID.ToString)
        End If
        rs.Dispose()
        rsdef.Dispose()

        GrigliaRiba.AggiornaRiga(ID)
        CalcolaTotale1()
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Adds the gross importo of every Scadenze row flagged "X", without the GiaPagato deduction
    ''' that pAvanti2 applies.
    ''' </summary>
    Private Sub CalcolaTotale1()
        Dim rsArr As New Recordset
        TotImporto1.Value = 0
        rsArr.Open(db, "select * from scadenze where " & Ge.Cw("Selezionato", "=", "X"))

        Do Until rsArr.NoMatch
            TotImporto1.Value += rsArr.Field("importo").Value

            rsArr.MoveNext()
        Loop
        rsArr.Dispose()
    End Sub


    ''' <summary>
    ''' With nothing selected, a manual due item can be added and grouping is switched off; with a
    ''' selection, manual entry is disabled.
    ''' </summary>
    Private Sub pAvanti2_Click(sender As System.Object, e As System.EventArgs) Handles pAvanti2.Click
        If Not AlmenoUnaScadenzaSelezionata() Then
            pNuovaScadenza.Enabled = True
            CkRaggruppo.Checked = False
        Else
            pNuovaScadenza.Enabled = False
        End If
        Cursor = Cursors.WaitCursor

        ' TmpRiba is emptied on every pass, so going back and forward again does not duplicate
        ' rows.
        db.Execute("Truncate Table TmpRiBa")

        ' PRENDE DAL RECORDSET QUELLO CHE è VISUALIZZATO NELLA GRIGLIA

        Dim rsTmpRB As New Recordset
        ' The TmpRiba recordset is opened only as the write target handed to InserisceInTmpRiba.
        rsTmpRB.Open(db, "select * from TmpRiba where 1=1", False, "")
        Dim rsRS As New Recordset
        Dim q As String = ""
        q = "select * from R_zScadenzePerDistintaRiba "
        q &= Wherex() & " AND " & Ge.Cw("SELEZIONATO", "=", "X")
        ' The sort puts cfp and Conto first, then the other key fields, so rows with equal
        ' grouping keys are adjacent, which the merge loop below relies on.
        q &= " Order By cfp, Conto, DataScad,IbanFatt, BancaFatt,IbanAnag, BancaAnag, PaCig, PaCup"

        rsRS.Open(db, q)
        Dim IbanX As String = ""
        Dim BancaX As String = ""

        If CkRaggruppo.Checked = False Then

            Do Until rsRS.NoMatch
                ' Riba takes the IBAN and bank from the invoice and falls back to the registry
                ' IBAN when the invoice has none; transfers always use the registry IBAN and bank.
                If OptRiba.Checked Then
                    IbanX = rsRS.Field("IbanFatt").Value
                    BancaX = rsRS.Field("BancaFatt").Value
                    If IbanX = "" Then IbanX = rsRS.Field("IbanAnag").Value
                Else
                    IbanX = rsRS.Field("IbanAnag").Value
                    BancaX = rsRS.Field("BancaAnag").Value
                End If

                ' For example: "fat. 15 del " followed by the formatted document date.
                Dim Note As String = "fat. " + rsRS.Field("ndoc").Value + " del " + Ge.DtToString(rsRS.Field("dtdoc").Value)

                ' Only the unpaid residual is sent: Importo 1000 with GiaPagato 400 gives 600.
                InserisceInTmpRiba(rsRS.Field("cfp").Value,
                rsRS.Field("conto").Value,
                rsRS.Field("nome").Value,
                rsRS.Field("piva").Value,
                rsRS.Field("CODFISC").Value,
                rsRS.Field("Localita").Value,
                rsRS.Field("IdPaese").Value,
                rsRS.Field("T").Value,
                rsRS.Field("Tipo").Value,
                rsRS.Field("ndoc").Value,
                rsRS.Field("dtdoc").Value,
                rsRS.Field("datascad").Value,
                rsRS.Field("ap").Value,
                rsRS.Field("Importo").Value - rsRS.Field("GiaPagato").Value,
                Note,
                IbanX,
                BancaX,
                rsRS.Field("PaCup").Value,
                rsRS.Field("PaCig").Value,
                rsRS.Field("nl").Value,
                "", rsRS.Field("nreg").Value, "", rsTmpRB)
                rsRS.MoveNext()
            Loop
            rsRS.Dispose()
            rsTmpRB.Dispose()
        Else
            ' Grouping merges consecutive rows that share a key into one TmpRiba row, flushing the
            ' previous group whenever the key changes.
            Dim CfpConto As String = ""
            Dim CfpContoLast As String = ""

            Dim n As Integer = 0
            Dim FNl As String = ""
            Dim FNreg As String = ""
            Dim Note As String = ""
            Dim CFP As String = ""
            Dim Conto As String = ""
            Dim Nome As String = ""
            Dim PIva As String = ""
            Dim INumFisc As String = ""
            Dim Localita As String = ""
            Dim IdPaese As String = ""
            Dim TT As String = ""
            Dim Tipo As String = ""
            Dim NDoc As String = ""
            Dim Dtdoc As Date
            Dim DataScad As Date
            Dim AP As String = ""
            Dim ImportoX As Decimal
            Dim PaCup As String = ""
            Dim PaCig As String = ""

            Do Until rsRS.NoMatch

                ' 30/11/17 se cambia o cid o conto a equilibrare
                CfpConto = rsRS.Field("cfp").Value + rsRS.Field("Conto").Value
                If OptRiba.Checked Then
                    CfpConto = CfpConto & rsRS.Field("DataScad").Value.ToString

                    CfpConto = CfpConto + rsRS.Field("IbanFatt").Value + rsRS.Field("BancaFatt").Value + rsRS.Field("PaCig").Value + rsRS.Field("PaCup").Value
                Else
                    CfpConto = CfpConto + rsRS.Field("IbanAnag").Value + rsRS.Field("BancaAnag").Value
                End If
                If CfpContoLast <> CfpConto Then

                    ' On the first row CfpContoLast is still empty, so there is nothing to flush
                    ' yet.
                    If CfpContoLast <> "" Then
                        InserisceInTmpRiba(CFP,
                        Conto,
                        Nome,
                        PIva,
                        INumFisc,
                        Localita,
                        IdPaese,
                        TT,
                        Tipo,
                        NDoc,
                        Dtdoc,
                        DataScad,
                        AP,
                        ImportoX,
                        Note,
                        IbanX,
                        BancaX,
                        PaCup,
                        PaCig, 0, FNl, 0, FNreg, rsTmpRB)
                    End If
                    CfpContoLast = CfpConto
                    ImportoX = 0
                    n = 0
                    FNl = ""
                    FNreg = ""
                    Note = ""

                End If
                ' These fields are overwritten on every row, so a merged row carries the document,
                ' dates and IBAN of its last item.
                CFP = rsRS.Field("CFP").Value
                Conto = rsRS.Field("CONTO").Value
                Nome = rsRS.Field("NOME").Value
                PIva = rsRS.Field("PIVA").Value
                INumFisc = rsRS.Field("CODFISC").Value
                Localita = rsRS.Field("LOCALITA").Value
                IdPaese = rsRS.Field("IdPaese").Value
                TT = rsRS.Field("T").Value
                Tipo = rsRS.Field("TIPO").Value
                NDoc = rsRS.Field("NDOC").Value
                Dtdoc = rsRS.Field("DTDOC").Value
                DataScad = rsRS.Field("DATASCAD").Value
                AP = rsRS.Field("AP").Value
                PaCup = rsRS.Field("PACUP").Value
                PaCig = rsRS.Field("PACIG").Value
                If OptRiba.Checked Then
                    IbanX = rsRS.Field("IbanFatt").Value
                    BancaX = rsRS.Field("BancaFatt").Value
                    If IbanX = "" Then IbanX = rsRS.Field("IbanAnag").Value
                Else
                    IbanX = rsRS.Field("IbanAnag").Value
                    BancaX = rsRS.Field("BancaAnag").Value
                End If

                n += 1
                If FNl <> "" Then
                    FNl &= "_"
                End If



                ' The row numbers are joined with "_": items with nl 5 and 7 give "5_7". FNreg is
                ' built the same way.
                FNl &= rsRS.Field("nl").Value.ToString
                If FNreg <> "" Then
                    FNreg &= "_"
                End If

                FNreg &= rsRS.Field("nreg").Value.ToString
                Note = Note & "N." & rsRS.Field("Ndoc").Value & " del " & Ge.DtToString(rsRS.Field("DtDoc").Value) & " "
                ' The merged amount adds the residuals: 600 plus 250 gives 850.
                ImportoX += rsRS.Field("Importo").Value - rsRS.Field("GiaPagato").Value
                If Len(Note) > 255 Then 'max lunghezza stringa "note" del recordset tmpRiba
                    ' 248 characters plus the 7 of " ECC..." make exactly 255.
                    Note = Mid(Note, 1, 248) & " ECC..."
                End If
                rsRS.MoveNext()
            Loop
            rsRS.Dispose()

            ' Flushes the last group; when no rows were selected CfpContoLast stays empty and
            ' nothing is written.
            If CfpContoLast <> "" Then
                InserisceInTmpRiba(CFP,
                Conto,
                Nome,
                PIva,
                INumFisc,
                Localita,
                IdPaese,
                TT,
                Tipo,
                NDoc,
                Dtdoc,
                DataScad,
                AP,
                ImportoX,
                Note,
                IbanX,
                BancaX,
                PaCup,
                PaCig, 0, FNl, 0, FNreg, rsTmpRB)
            End If
            rsTmpRB.Dispose()
        End If

        ' The second grid reads zTmpRiBa, so it shows what was just written to TmpRiba.
        GrigliaSelezionate.ZRecordSource = "Select * from zTmpRiBa where 1= 1"
        GrigliaSelezionate.ZOrderBy = "conto"
        GrigliaSelezionate.McRefresh1()
        CalcolaTotale2()
        Cursor = Cursors.Default
        Wizard1.ActivatePage(2)
    End Sub

    Private Sub pIndietro2_Click(sender As System.Object, e As System.EventArgs) Handles Pindietro2.Click

        ' Back goes to the first page, so the bank checks and flag reset in pAvanti1 run again
        ' before the next selection.
        Wizard1.ActivatePage(0)
    End Sub

    ''' <summary>
    ''' Prepares the manual entry frame with defaults for the mode: type "03", "A" and customers for
    ''' Riba, type "04", "P" and suppliers for transfers.
    ''' </summary>
    Private Sub pNuovaScadenza_Click(sender As System.Object, e As System.EventArgs) Handles pNuovaScadenza.Click
        FrameRiga.Visible = True
        Nome.Value = ""
        If OptRiba.Checked Then
            TipoScad.Value = "03"
            AP.Value = "A"
            Cfp.Value = "C"
            Conto.Value = ""
        Else
            TipoScad.Value = "04"
            AP.Value = "P"
            Cfp.Value = "F"
            Conto.Value = ""
        End If
        Estremi.Value = ""
        DataScad.Value = Now
        Importo.Value = 0
        Iban.Value = ""
        BancaInChiaro.Value = ""
        Piva.Value = ""
        CodFisc.Value = ""
        Localita.Value = ""
        PaCig.Value = ""
        PaCup.Value = ""

    End Sub

    Private Sub Cfp_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles Cfp.Trovato
        ' Passes the chosen type and the Conto control to the shared handler.
        FunzioniComuni.CFPTrovato(Cfp.Value, Conto, True)
    End Sub


End Class
