' Holds the settings form's helpers for deleting accounting registrations, and its handlers for
' miscellaneous options. A registration is identified by its article number. CiSonoScarichi and
' VerificaSeNonEsistonoPagamentiInContoDiScadenzeSaldate only read data; they report their verdict
' through a ByRef flag or a return value and append lines to a shared report string.
' ToglieSaldoSulleScadenze, EliminaArticolo and EliminaFileXml change data: settled deadlines,
' rows in the related tables, and the electronic invoice XML, which lives on disk or in
' ByteFattXml depending on ByteFattXmlNelDB. The region handlers put a password prompt in front of
' some options, and one button moves XML files from disk into ByteFattXml and then switches that
' setting on.
Imports MdbSQL
Imports cc = TalreDor.FunzioniComuni



Partial Public Class ImpostazioniVarie
    Inherits System.Windows.Forms.Form

    '====================================================================================================
    Private Sub EliminaFileXml(ByVal Articolo As Long, ByVal NomeFileXml As String, ByRef StringaReport As String)
        ' rSt collects one "Eliminato file" line for each copy actually deleted, so if it is still
        ' empty after the five folders, no copy was found.
        Dim rSt As String = ""
        Dim PercFileXmlFatturaElettronica As String
        ' With an empty file name the method returns at once and adds nothing to the report.
        If NomeFileXml = "" Then
            Exit Sub
        End If

        ' When OptSimulata is checked, nothing is deleted and no report line is written, in either
        ' storage mode.
        If Not OptSimulata.Checked Then

            ' With XML kept on disk, the name is tried in five folders under the current company
            ' directory: active, active posted, active sent, passive and passive posted. A copy is
            ' deleted from every folder that has one, not just the first folder where it is found.
            If ByteFattXmlNelDB.Value = False Then
                ' ## nome file xml su disco
                PercFileXmlFatturaElettronica = Ge.CartFattElettrAttive(DbDitta.DirDittaCorrente) + "\" + NomeFileXml
                If Ge.EsisteFile(PercFileXmlFatturaElettronica) = True Then
                    Kill(PercFileXmlFatturaElettronica)
                    ' Only this first assignment has no leading vbCrLf. If the file is found only
                    ' in the sent folder, rSt becomes vbCrLf & "Eliminato file <path>", so the
                    ' report line then wraps straight after its prefix.
                    rSt = "Eliminato file " & PercFileXmlFatturaElettronica
                End If
                PercFileXmlFatturaElettronica = Ge.CartFattElettrAttiveContabilizzate(DbDitta.DirDittaCorrente) + "\" + NomeFileXml
                If Ge.EsisteFile(PercFileXmlFatturaElettronica) = True Then
                    Kill(PercFileXmlFatturaElettronica)
                    rSt = rSt & vbCrLf & "Eliminato file " & PercFileXmlFatturaElettronica
                End If

                PercFileXmlFatturaElettronica = Ge.CartFattElettrAttiveInviate(DbDitta.DirDittaCorrente) + "\" + NomeFileXml
                If Ge.EsisteFile(PercFileXmlFatturaElettronica) = True Then
                    Kill(PercFileXmlFatturaElettronica)
                    rSt = rSt & vbCrLf & "Eliminato file " & PercFileXmlFatturaElettronica
                End If

                PercFileXmlFatturaElettronica = Ge.CartFattElettrPassive(DbDitta.DirDittaCorrente) + "\" + NomeFileXml
                If Ge.EsisteFile(PercFileXmlFatturaElettronica) = True Then
                    Kill(PercFileXmlFatturaElettronica)
                    rSt = rSt & vbCrLf & "Eliminato file " & PercFileXmlFatturaElettronica
                End If

                PercFileXmlFatturaElettronica = Ge.CartFattElettrPassiveContabilizzate(DbDitta.DirDittaCorrente) + "\" + NomeFileXml
                If Ge.EsisteFile(PercFileXmlFatturaElettronica) = True Then
                    Kill(PercFileXmlFatturaElettronica)
                    rSt = rSt & vbCrLf & "Eliminato file " & PercFileXmlFatturaElettronica
                End If

                ' All deletions are reported as one report entry. A miss is reported with the bare
                ' file name, not with any path.
                If rSt <> "" Then

                    FunzioniComuni.CC(StringaReport, "     eliminato file fattura elettronica " + rSt)
                Else

                    FunzioniComuni.CC(StringaReport, "     impossibile trovare il file fattura elettronica " + NomeFileXml + " nelle cartelle predisposte")

                End If
            Else    ' ByteFattXmlNelDb
                ' In database mode the row is found by article number alone. NomeFileXml is used
                ' only in the report text, so a row whose stored name differs is still deleted.
                If db.Esiste("ByteFattXml", "Articolo", Articolo) Then
                    db.Execute("DELETE FROM ByteFattXml Where " & Ge.Cw("Articolo", "=", Articolo), True)

                    FunzioniComuni.CC(StringaReport, "     eliminato file fattura elettronica " + NomeFileXml)
                Else

                    FunzioniComuni.CC(StringaReport, "     impossibile trovare file fattura elettronica " & NomeFileXml & " in ByteFattXml")
                End If
            End If
        End If
    End Sub

    '================================
    Private Sub CiSonoScarichi(ByVal ArtXXFat As String, ByVal Descr As String, ByVal RsFatture_R As Recordset, ByRef OkEliminazione As Boolean, ByRef StringaReport As String)
        ' ArtXXFat names a numeric field of the current FATTURE_R row that holds a linked
        ' registration number, and 0 means there is no link. A link inside DaArticolo..AaArticolo
        ' (inclusive) is only noted, because that registration is deleted in the same run. A link
        ' outside the range blocks the deletion. Example: with a range of 100–120, a value of 115
        ' is only noted, while 130 sets OkEliminazione to False.
        If RsFatture_R.Field(ArtXXFat).Value <> 0 Then
            If (RsFatture_R.Field(ArtXXFat).Value >= DaArticolo.Value) And (RsFatture_R.Field(ArtXXFat).Value <= AaArticolo.Value) Then

                FunzioniComuni.CC(StringaReport, "     " & Descr & " (reg." & RsFatture_R.Field(ArtXXFat).Value.ToString & ") che verrà eliminato nel corso di questa operazione")
            Else

                FunzioniComuni.CC(StringaReport, "     " & Descr & " (reg." & RsFatture_R.Field(ArtXXFat).Value.ToString & ") che  non è compresa nell'intervallo da n. a n. NON ELIMINATA")
                ' OkEliminazione is only ever cleared here, never set to True. The caller must
                ' initialise it, and several calls combine into one verdict.
                OkEliminazione = False
            End If
        End If
    End Sub
    '===================================
    Private Function VerificaSeNonEsistonoPagamentiInContoDiScadenzeSaldate(ByVal Articolo As Long, ByVal TipoArtCorrelato As String, ByRef StringaReport As String) As Boolean
        Dim RsPagamenti As Recordset
        Dim RsScadenze As Recordset
        Dim rTmp1 As Boolean
        ' The result starts as True and turns False at the first down payment whose deadline is
        ' settled. The loop still goes on, so every blocking payment gets its own report line.
        rTmp1 = True

        RsPagamenti = New Recordset
        RsPagamenti.Open(db, "select * from Pagamenti where " & Ge.Cw("Articolo", "=", Articolo), False, "", Nothing, False, False, Nothing, 30)
        Do While Not RsPagamenti.NoMatch
            ' Payments marked as balance (SALDO True) are skipped here. Only down payments can
            ' block the deletion.
            If RsPagamenti.Field("SALDO").Value = False Then 'è un pagamento in acconto
                RsScadenze = New Recordset
                ' The deadline is found by matching SCADENZE.NL against the payment's NLSCADENZA,
                ' and one recordset is opened and disposed for each down payment.
                RsScadenze.Open(db, "Select * from SCADENZE where " & Ge.Cw("NL", "=", RsPagamenti.Field("NLSCADENZA").Value), False, "", Nothing, False, False, Nothing, 30)
                If RsScadenze.Field("SALDO").Value = True Then
                    'è una scadenza saldata

                    FunzioniComuni.CC(StringaReport, "     reg. di tipo " & TipoArtCorrelato & "pagamento in acconto di scadenze saldate NON ELIMINATA (eliminare prima la registrazione di pagamento a saldo)")
                    rTmp1 = False
                End If
                RsScadenze.Dispose()
            End If
            RsPagamenti.MoveNext()
        Loop
        RsPagamenti.Dispose()
        ' True means the article has no down payment on a settled deadline, so the check does not
        ' prevent deleting it.
        VerificaSeNonEsistonoPagamentiInContoDiScadenzeSaldate = rTmp1
    End Function
    '=========================================
    Private Sub EliminaArticolo(ByVal Articolo As Long, ByRef StringaReport As String)

        ' Rows are removed from seven tables by Articolo, and DATEINCASSO rows are matched on
        ' Articolofattpagata instead. No checks are made here, so the verifications above have to
        ' be done before this runs.
        db.Execute("DELETE FROM ARTICOLI Where " & Ge.Cw("Articolo", "=", Articolo), True)
        db.Execute("DELETE FROM MOVIVA Where " & Ge.Cw("Articolo", "=", Articolo), True)
        db.Execute("DELETE FROM MOVIMENTI Where " & Ge.Cw("Articolo", "=", Articolo), True)
        db.Execute("DELETE FROM SCADENZE Where " & Ge.Cw("Articolo", "=", Articolo), True)
        db.Execute("DELETE FROM PAGAMENTI Where " & Ge.Cw("Articolo", "=", Articolo), True)
        db.Execute("DELETE FROM FATTURE Where " & Ge.Cw("Articolo", "=", Articolo), True)
        db.Execute("DELETE FROM FATTURE_R Where " & Ge.Cw("Articolo", "=", Articolo), True)
        db.Execute("delete from DATEINCASSO Where " & Ge.Cw("Articolofattpagata", "=", Articolo), True)
        StringaReport = _
        StringaReport
    End Sub
    '===============================================
    Private Sub ToglieSaldoSulleScadenze(ByVal Articolo As Long)
        Dim RsPagamenti As Recordset
        Dim RsScadenze As Recordset

        ' For every payment of the article that is marked as a balance (SALDO True), the SALDO
        ' flag of the linked deadline is set back to False. Deadlines reached only through down
        ' payments keep their flag.
        RsPagamenti = New Recordset
        RsPagamenti.Open(db, "select * from Pagamenti where " & Ge.Cw("Articolo", "=", Articolo), False, "", Nothing, False, False, Nothing, 30)
        Do While Not RsPagamenti.NoMatch
            RsScadenze = New Recordset
            RsScadenze.Open(db, "Select * from SCADENZE where " & Ge.Cw("NL", "=", RsPagamenti.Field("NLSCADENZA").Value), False, "", Nothing, False, False, Nothing, 30)
            ' A payment whose NLSCADENZA matches no deadline is skipped, and the recordset is
            ' still disposed at the end of the iteration.
            If RsScadenze.NoMatch = False Then
                If RsPagamenti.Field("SALDO").Value = True Then
                    RsScadenze.Field("SALDO").Value = False
                    RsScadenze.Update()
                End If
            End If
            RsScadenze.Dispose()
            RsPagamenti.MoveNext()
        Loop
        RsPagamenti.Dispose()
    End Sub


#Region "VARIE"
    Private Sub VisualizzoPanelUmx_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles VisualizzoPanelUmx.zLeave
        ' The password is asked only when the option is switched on, and a wrong answer switches
        ' it off again. Switching it off needs no password.
        If VisualizzoPanelUmx.Value = True Then
            Dim psw As String = InputBox("psw", "Inserire psw per visualizzare su righe documenti i campi Umx,ConvUmx, Quantitax, PesoUmx")
            If psw = "⌂" Then
            Else
                VisualizzoPanelUmx.Value = False
            End If
        End If
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub pAggiornaByteFattXml_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pAggiornaByteFattXml.Click
        ' The migration copies only the invoice XML files into the database. ArcDoc files stay
        ' where they are, even though ByteFattXmlNelDB affects them too.
        MsgBox("Attenzione: ByteFattXmlNelDB serve anche per ArcDoc." + vbCrLf + "Il pulsante pAggiornaByteFattXml sposta nel db i files xml ma non sposta i files di arcdoc", MsgBoxStyle.Information)

        Dim psw As String = InputBox("qualora un file xml non esista nella cartella ti2/fattureelettroniche/..." & vbCr & " " & "viene aggiunto ? davanti al nome file nel campo NomeFileXml della tabella Articoli " & vbCrLf & "(psw 127)", "Inserisce nella tabella ByteFattXml i files xml")

        ' Unless the answer equals the fixed password literal, the handler ends without any
        ' change.
        If psw = "⌂" Then
            Me.Cursor = Cursors.WaitCursor
            Dim CntByteFattXml As Integer = 0
            Dim CntNonByteFattXml As Integer = 0
            Dim StringaFileLog As String
            Dim StringaReport As String = "REPORT AggiornaByteFattXml " + DbDitta.NomeDitta
            StringaReport = StringaReport & vbCrLf & vbCrLf & "anno - articolo - tipodoc - tiporiva - Percorso_e_NomeFileXml"
            ' Answering Yes empties ByteFattXml before the scan. Answering No keeps existing rows,
            ' and the names already stored there are skipped below.
            If MsgBox("Cancello tutto dalla tabella ByteFattXml? " & vbCrLf & _
                      "(qualora ci fossero già file buoni nella tabella ByteFattXml non bisogna cancallare tutto", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                db.Execute("Delete  from ByteFattXml where 1=1", True)

            End If
            Dim RsArticoli As Recordset
            Dim NomeFileBase As String = ""
            Dim PercFileXmlFattureElettroniche As String = ""

            RsArticoli = New Recordset
            Dim SqlSt As String
            ' The left outer join keeps articles that have no matching VAT register. The
            ' descending order is the order of the report lines.
            SqlSt = "Select RegistriIva.Tipo As TipoRiva, Articoli.Articolo,Articoli.Anno,Articoli.TipoDoc, Articoli.NomeFileXml "
            SqlSt = SqlSt & " From Articoli LEFT OUTER Join "
            SqlSt = SqlSt & " RegistriIva ON Articoli.Riva = RegistriIva.Cod "
            SqlSt = SqlSt & " ORDER BY TipoDoc desc,Tiporiva desc, Articoli.Articolo desc"
            RsArticoli.Open(db, SqlSt, False, "", Nothing, False, True, Nothing, 30)
            Do While Not RsArticoli.NoMatch
                If RsArticoli.Field("NomeFileXml").Value <> "" Then
                    Dim NomeFileXml As String = RsArticoli.Field("NomeFileXml").Value
                    ' A leading "?" is the not-found marker written by an earlier run. Stripping
                    ' it means a rerun tries those files again, and a name found later is saved
                    ' back without the marker.
                    If NomeFileXml.IndexOf("?") <> -1 Then
                        NomeFileXml = NomeFileXml.Replace("?", "")
                    End If
                    ' The lookup uses the name as stored in Articoli. A name already in
                    ' ByteFattXml is not imported again, and a message appears only when no
                    ' ByteFattXml row carries this article number.
                    If db.Esiste("ByteFattXml", "NomeFileXml", RsArticoli.Field("NomeFileXml").Value) Then
                        ' esiste il file buono nella tabella ByteFattXml nel campo nome file xml
                        If Not db.Esiste("ByteFattXml", "Articolo", RsArticoli.Field("Articolo").Value) Then
                            MsgBox("Anomamia: il file xml " & RsArticoli.Field("NomeFileXml").Value & " esiste nella tabella ByteFattXml ma il n. articolo " & RsArticoli.Field("Articolo").Value.ToString & " NON CORRISPONDE")
                        End If

                    Else
                        Dim MsgFileXml As String
                        ' non esiste il file buono  nella tabella ByteFattXml nel campo nome file xml
                        ''' vediamo se esiste in qualche cartella del disco
                        Select Case RsArticoli.Field("tiporiva").Value
                            ' Only one folder is tried for each article. Registers of type "03" or
                            ' "04" go to the passive posted folder. Other articles go to the
                            ' active folder if they still have a Fatture row, otherwise to the
                            ' active posted folder.
                            Case "03", "04"
                                PercFileXmlFattureElettroniche = Ge.CartFattElettrPassiveContabilizzate(DbDitta.DirDittaCorrente) + "\" + NomeFileXml
                            Case Else
                                If db.Esiste("Fatture", "Articolo", RsArticoli.Field("Articolo").Value) Then
                                    PercFileXmlFattureElettroniche = Ge.CartFattElettrAttive(DbDitta.DirDittaCorrente) + "\" + NomeFileXml
                                Else
                                    PercFileXmlFattureElettroniche = Ge.CartFattElettrAttiveContabilizzate(DbDitta.DirDittaCorrente) + "\" + NomeFileXml
                                End If
                        End Select
                        ' When the file exists, it is stored in ByteFattXml under the article
                        ' number and the Articoli name is rewritten without the marker. When it is
                        ' missing, "?" is put in front of the name, so "a.xml" is stored as
                        ' "?a.xml".
                        If Ge.EsisteFile(PercFileXmlFattureElettroniche) Then
                            ' qui li sposto nel db ma non sposto i files di arcdoc
                            FunzioniComuni.SalvaFileXmlNelDB(RsArticoli.Field("Articolo").Value, PercFileXmlFattureElettroniche, NomeFileBase, db)
                            CntByteFattXml = CntByteFattXml + 1
                            db.UpDtTabN("Articoli", "NomeFileXml", NomeFileXml, "articolo", RsArticoli.Field("Articolo").Value)

                            ' This blank prefix has the same width as "NON ESISTE FILE ", so the
                            ' report columns stay aligned.
                            MsgFileXml = "                "
                        Else
                            ' non esiste nelle cartelle lo marco con ? davanti

                            db.UpDtTabN("Articoli", "NomeFileXml", "?" + NomeFileXml, "articolo", RsArticoli.Field("Articolo").Value)

                            CntNonByteFattXml = CntNonByteFattXml + 1
                            MsgFileXml = "NON ESISTE FILE "

                        End If
                        ' One report line is written only for articles checked against disk.
                        ' Articles skipped because their name is already in ByteFattXml do not
                        ' appear.
                        StringaReport = StringaReport & vbCrLf & MsgFileXml & RsArticoli.Field("Anno").Value.ToString & "-" & RsArticoli.Field("Articolo").Value.ToString & "-" & RsArticoli.Field("tipodoc").Value & "-" & RsArticoli.Field("tiporiva").Value & "-" & PercFileXmlFattureElettroniche

                    End If
                End If
                RsArticoli.MoveNext()

            Loop
            RsArticoli.Dispose()

            ' After a run the setting is forced to True and saved in section "Varie". The button
            ' then stays disabled until ckAtivaAggiornaByteFattXml enables it again.
            ByteFattXmlNelDB.Value = True
            Ge.WriteINIfile(db, "Varie", "ByteFattXmlNelDB", Val(ByteFattXmlNelDB.Value))
            pAggiornaByteFattXml.Enabled = False
            MsgBox("lavoro eseguito" & vbCrLf & CntByteFattXml.ToString & " file inseriti nel db" & vbCrLf & CntNonByteFattXml.ToString & " file non inseriti nel db")
            Me.Cursor = Cursors.Default
            ' fai il file di log e aprilo
            StringaReport = StringaReport & vbCrLf & CntByteFattXml.ToString & " file inseriti nel db"
            StringaReport = StringaReport & vbCrLf & CntNonByteFattXml.ToString & " file non inseriti nel db"
            ' The log is written to the user's Documents folder, one file per company name, and
            ' each run overwrites the previous file.
            StringaFileLog = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\LogAggiornaByteFattXml " + DbDitta.NomeDitta + ".txt"
            Dim sw As New System.IO.StreamWriter(StringaFileLog, False)
            sw.Write(StringaReport)
            sw.Close()
            GeneralCls.GeneralCls.Execute(StringaFileLog)
        End If


    End Sub

    Private Sub Label36_Click(sender As System.Object, e As System.EventArgs) Handles Label36.Click

    End Sub

    Private Sub Frame2_Load(sender As System.Object, e As System.EventArgs) Handles Frame2.Load

    End Sub

    Private Sub McTab2_Load(sender As System.Object, e As System.EventArgs) Handles McTab2.Load

    End Sub

    Private Sub pAggiornaByteImmagini_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pAggiornaByteImmagini.Click
        ' The image grid is refreshed only on success, by calling its click handler directly with
        ' Nothing arguments.
        If Not FunzioniComuni.AggiornaByteImmagini(db) Then
            MsgBox("impossibile eseguire AggiornaByteImmagini", MsgBoxStyle.Critical)
        Else
            MsgBox("importazione immagini eseguita", MsgBoxStyle.Information)
            pRefreshGrigliaImm_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub LabelMultiLine1_Load(sender As System.Object, e As System.EventArgs) Handles LabelMultiLine1.Load

    End Sub

    Private Sub McHelp7_Load(sender As System.Object, e As System.EventArgs) Handles McHelp7.Load

    End Sub

    Private Sub Frame7_Load(sender As System.Object, e As System.EventArgs) Handles Frame7.Load

    End Sub

    Private Sub ByteFattXmlNelDB_zLeave(Valore As Object, ValorePrec As Object) Handles ByteFattXmlNelDB.zLeave

    End Sub

    Private Sub ckAtivaAggiornaByteFattXml_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ckAtivaAggiornaByteFattXml.CheckedChanged
        Dim psw As String
        Dim Msg As String
        Msg = "Vuoi attivare il bottone pAggiornaByteFattXml per trasportare nella tabella ByteFattXml altri files xml?" & vbCrLf & _
        "Inserire pwd"
        ' The prompt appears on every change of the checkbox, whether it is checked or unchecked.
        ' A correct password only enables the button, and nothing here disables it.
        psw = InputBox(Msg, Msg)
        If psw = "⌂" Then
            pAggiornaByteFattXml.Enabled = True
        End If
    End Sub

    Private Sub NuoveFunzioniCespiti_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles NuoveFunzioniCespiti.zLeave

    End Sub

    Private Sub UsoCodIvaPredefPerImportXml_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles UsoCodIvaPredefPerImportXml.zLeave

    End Sub

    Private Sub UnaCartellaPerAnno_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles UnaCartellaPerAnno.zLeave

    End Sub

    Private Sub No1310_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles No1310.zLeave

    End Sub

    Private Sub DataInizioMovMag_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles DataInizioMovMag.zLeave

    End Sub

    Private Sub Magazzini_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles Magazzini.zLeave
        ' Unticking asks for confirmation first, with No as the default. No restores the previous
        ' value and skips the password.
        If (ValorePrec = True And Valore = False) Then
            If MsgBox("Se sono già stati movimentati magazzini <>'' non bisognerebbe togliere la spunta" + vbCrLf + "proseguo togliendo la spunta?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
                Magazzini.Value = ValorePrec
                Exit Sub
            End If
        End If
        ' The password is asked on every zLeave, whatever the value. A wrong answer restores
        ' ValorePrec, which undoes either a tick or an untick.
        Dim psw As String = InputBox("psw", "Inserire psw per gestire i magazzini")
        If psw = "⌂" Then
        Else
            Magazzini.Value = ValorePrec
        End If
    End Sub

    Private Sub Contenitori_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles Contenitori.zLeave
        ' The rule is the same as for VisualizzoPanelUmx: a password is needed only to switch the
        ' option on, and a wrong one switches it off.
        If Contenitori.Value = True Then
            Dim psw As String = InputBox("psw", "Inserire psw per attivare situazione contenitori")
            If psw = "⌂" Then
            Else
                Contenitori.Value = False
            End If
        End If
    End Sub

#End Region

End Class
