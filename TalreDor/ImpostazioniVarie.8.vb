' Deletes accounting registrations (ARTICOLI rows) in a chosen number range, optionally limited to
' one year, as either a simulated or a definitive run. The button handler asks for confirmation
' and opens a transaction. It then walks the rows from the highest number down and tests each one
' against blocking conditions: linked invoice lines, paid due dates, payments, withholdings,
' reconciliations and correlated registration types. Eligible rows are deleted together with their
' correlated registrations and archived attachments. Each outcome goes into a text report that is
' saved at the end. A simulated run rolls the transaction back, a definitive run commits it, and
' any exception in the loop rolls back and saves the report so far.
Imports System.Data.OleDb
Imports GeneralCls
Imports Declarations
Imports System.IO
Imports MdbSQL
Imports Utility
Partial Public Class ImpostazioniVarie
    Inherits System.Windows.Forms.Form

#Region "pEliminaRegistrazioni_Click"

    ''' <summary>
    ''' Handles the delete button. The range comes from DaArticolo and AaArticolo, the optional year
    ''' from SoloAnno, and the mode from OptSimulata.
    ''' </summary>
    Private Sub pEliminaRegistrazioni_Click(sender As System.Object, e As System.EventArgs) Handles pEliminaRegistrazioni.Click

        ' A backup is offered only for a definitive run, because a simulated run rolls back every
        ' database change at the end.
        If OptSimulata.Checked = False Then
            'ATTENZIONE
            Dim Risposta As Integer

            ' DefaultButton2 makes No the default answer, so pressing Enter skips the backup.
            Risposta = MsgBox("E'consigliabile effettuare il backup dei dati prima di proseguire con l'eliminazione definitiva." & vbCrLf & "Si vuole effettuare un bakup adesso?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2)
            If Risposta = MsgBoxResult.Yes Then
                Ge.Backup(DbDitta.NomeDitta, DbDitta.DirDittaCorrente)
            End If
        End If
        'ATTENZIONE
        Dim Msg As String
        Msg = ""
        Msg = "Si vuole procedere con l'eliminazione "
        If OptSimulata.Checked = True Then
            Msg = Msg & " SIMULATA"
        Else
            Msg = Msg & " DEFINITIVA"
        End If
        Msg = Msg & " delle registrazioni dal n. " & DaArticolo.Value.ToString & " a n. " & AaArticolo.Value.ToString & "?"
        Dim Risp As Integer
        Risp = MsgBox(Msg, MsgBoxStyle.YesNo + MsgBoxStyle.Information + MsgBoxStyle.DefaultButton2)
        ' Answering No leaves before the cursor, the label or the transaction are touched, so
        ' nothing needs undoing.
        If Risp = MsgBoxResult.No Then Exit Sub
        ' Logs the confirmed choice, including the mode and range text, before any work starts.
        Track("", DbDitta, Name & " > Premuto SI ad msgbox " & Msg, OperazioneTracciatura.Nessuna)

#Region "Inizio"

        Dim StringaReport As String = ""
        Dim StringaSql As String = ""

        Dim IDart As Long = 0
        Dim KeyRiva As String = ""
        Dim KeyDocTipoDoc As String = ""

        Dim ArchFileArcDoc As String = ""
        Dim TipoArcDoc As String = ""
        Dim KeyCausaleArt As String = ""

        Dim TipoArtCorrelato As String = ""

        Me.Cursor = Cursors.WaitCursor
        LabelAvanzamento.Text = "Attendere..."
        LabelAvanzamento.Visible = True
        LabelAvanzamento.Refresh()

        StringaReport = "Eliminazione registrazioni"
        If OptSimulata.Checked = True Then
            StringaReport = StringaReport & " SIMULATA"
        Else
            StringaReport = StringaReport & " DEFINITIVA"
        End If
        StringaReport = StringaReport & "  da n.registrazione " & DaArticolo.Value.ToString & " a n.registrazione " & AaArticolo.Value.ToString

        ' Val turns the typed year into a number; text with no leading digits gives 0, which no
        ' row's ANNO is likely to match.
        If SoloAnno.Value <> "" Then
            Dim AnnoScelto As Integer = Val(SoloAnno.Value)
            StringaReport = StringaReport & " SOLO ANNO " & AnnoScelto.ToString
        End If
        CC(StringaReport, "-------------------------------------------------------------------------")

        ' Everything from here to the commit or rollback at the end, or in the Catch, runs inside
        ' this transaction; simulated deletions rely on it being rolled back.
        db.TransactionBegin()

#End Region

#Region "SqlGrezzo"

        Dim R As New Recordset

        Try
        ' The always-true 1=1 lets every further condition be appended with a leading And.
        StringaSql = "Select * FROM ARTICOLI where 1=1"
        StringaSql = StringaSql & " And " & Ge.Cw("Articolo", ">=", DaArticolo.Value) & " And " & Ge.Cw("Articolo", "<=", AaArticolo.Value)
        ' Descending order processes the highest numbers first; for the range 10 to 20 the rows
        ' come as 20, 19, … 10.
        StringaSql = StringaSql & " order by Articolo desc"
        R.Open(db, StringaSql, False, "", Nothing, False, True, Nothing, 30)
        While Not R.NoMatch

            ' Rows from other years are only reported and skipped; the jump to salta still writes
            ' the separator and advances the recordset.
            If SoloAnno.Value <> "" Then
                Dim ConfrAnno As Integer = Val(SoloAnno.Value)
                If R.Field("ANNO").Value <> ConfrAnno Then
                    CC(StringaReport, "Registrazione " + R.Field("Articolo").Value.ToString + " non compresa nell'anno " + SoloAnno.Value)
                    GoTo salta
                End If
            End If

            IDart = R.Field("Articolo").Value
            KeyRiva = R.Field("Riva").Value
            KeyCausaleArt = R.Field("CausaleArt").Value
            TipoArtCorrelato = R.Field("TipoArtCorrelato").Value
            ArchFileArcDoc = ""
            TipoArcDoc = ""
            Dim IDDoc As Long = 0

            ' If no invoice row refers to this registration, IDDoc falls back to the
            ' registration's own ID and KeyDocTipoDoc stays empty. Otherwise the invoice's ID and
            ' type are used, and IDDoc later names the archived PDF.
            Dim RecFatture As New Recordset
            RecFatture.Open(db, "Select * from Fatture where " & Ge.Cw("Articolo", "=", IDart), False, "", Nothing, False, False, Nothing, 30)
            If RecFatture.NoMatch Then
                KeyDocTipoDoc = ""
                IDDoc = R.Field("ID").Value
            Else
                KeyDocTipoDoc = RecFatture.Field("TipoDoc").Value
                IDDoc = RecFatture.Field("ID").Value
            End If
            RecFatture.Dispose()

            ' Builds the header line for this registration: number, protocol with suffix and date,
            ' then the invoice type, VAT register, cause and correlated type, each only when
            ' present.
            Dim Descr0 As String = "REG. n." + IDart.ToString + " n.prot. " + R.Field("Nprot").Value.ToString + R.Field("Est").Value + " " + Ge.DtToString(CDate(R.Field("dt").Value))
            If KeyDocTipoDoc <> "" Then
                Descr0 = Descr0 + "TipoDoc=" + KeyDocTipoDoc + " " + db.RicTabN("TipiFatture", "Descrizione", "Cod", KeyDocTipoDoc) + " "
            End If
            If KeyRiva <> "" Then
                Descr0 = Descr0 + " Registro iva=" & KeyRiva & " "
            End If
            If KeyCausaleArt <> "" Then
                Descr0 = Descr0 + " Causale=" + KeyCausaleArt + " " + db.RicTabN("CausaliArt", "Descrizione", "Cod", KeyCausaleArt) + " "
            End If
            If TipoArtCorrelato <> "" Then
                Descr0 = Descr0 & " TipoReg.correlata=" & TipoArtCorrelato & " "
            End If
            CC(StringaReport, Descr0)

            Dim Eliminabile As Boolean = True

            ' VAT branch: the registration has a VAT register or an issued-invoice type. All other
            ' registrations go to the non-VAT branch below.
            If KeyRiva <> "" Or KeyDocTipoDoc <> "" Then
                'FATTURE  E FATTURE 1,2,3  

                If KeyDocTipoDoc <> "" Then
                    ' For each invoice line of this registration, CiSonoScarichi receives the
                    ' column name, a label, the current line, the eligibility flag and the report,
                    ' once for each of the DDT, order and lot link columns.
                    Dim RecFat_R As New Recordset
                    RecFat_R.Open(db, "Select * FROM Fatture_R where " & Ge.Cw("Articolo", "=", IDart), False, "", Nothing, False, False, Nothing, 30)
                    While Not RecFat_R.NoMatch
                        CiSonoScarichi("ArtDdtFat", "fatturato Ddt", RecFat_R, Eliminabile, StringaReport)
                        CiSonoScarichi("ArtOrdFat", "scaricato Ordine", RecFat_R, Eliminabile, StringaReport)
                        CiSonoScarichi("ArtlottoScar", "caricato un Lotto", RecFat_R, Eliminabile, StringaReport)
                        RecFat_R.MoveNext()
                    End While
                    RecFat_R.Dispose()

                    'fatture_R
                    Dim CiSonoScarichiNelleFatture_R As Boolean = False
                    ' Reverse check: any invoice line elsewhere whose DDT, order or lot column
                    ' points back to this registration blocks deletion.
                    RecFat_R.Open(db, "Select * FROM Fatture_R where " & Ge.Cw("ArtDdtFat", "=", IDart) & " Or " &
                                                                                Ge.Cw("ArtOrdFat", "=", IDart) & " Or " &
                                                                                Ge.Cw("ArtlottoScar", "=", IDart), False, "", Nothing, False, False, Nothing, 30)
                    While Not RecFat_R.NoMatch
                        CiSonoScarichiNelleFatture_R = True
                        RecFat_R.MoveNext()
                    End While
                    RecFat_R.Dispose()
                    If CiSonoScarichiNelleFatture_R = True Then
                        CC(StringaReport, "     registrazione che ha scaricato ordini/ddt/lotti NON ELIMINATA")
                        Eliminabile = False
                    End If
                End If

                ' Issued invoices are archived under EmissioneFatture, other VAT registrations
                ' under RegistrazioniIva. Both are keyed by IDDoc, and an empty string means no
                ' file was found.
                If KeyDocTipoDoc <> "" Then
                    TipoArcDoc = "EmissioneFatture"
                    ArchFileArcDoc = EsisteFileArcDoc(IDDoc, TipoArcDoc)
                Else
                    TipoArcDoc = "RegistrazioniIva"
                    ArchFileArcDoc = EsisteFileArcDoc(IDDoc, TipoArcDoc)
                End If

                ' A nonzero ArtCorrelato counts as True here. The registration is always kept, and
                ' the report only says whether its partner falls inside the range.
                If R.Field("ArtCorrelato").Value Then
                    CC(StringaReport, "     reg. automatica di tipo " & TipoArtCorrelato)
                    If R.Field("ArtCorrelato").Value >= DaArticolo.Value And R.Field("ArtCorrelato").Value <= AaArticolo.Value Then
                        ' This text is appended straight onto the report string rather than
                        ' through CC, so it extends whatever was last written.
                        StringaReport = StringaReport & ": verrà eliminata nel corso di questa operazione insieme alla reg.n " & R.Field("ArtCorrelato").Value.ToString
                    Else
                        StringaReport = StringaReport & ": non verrà eliminata nel corso di questa operazione in quanto la reg.n " & R.Field("ArtCorrelato").Value.ToString & " non è compresa nell'intervallo da n. a n."
                    End If
                    Eliminabile = False
                End If


                ' A due date of this registration that has any payment referring to its NL blocks
                ' deletion; each such due date adds its own report line.
                Dim RecScadenze As New Recordset
                RecScadenze.Open(db, "SELECT * FROM SCADENZE where " & Ge.Cw("Articolo", "=", IDart), False, "", Nothing, False, False, Nothing, 30)
                While Not RecScadenze.NoMatch
                    If db.Esiste("Pagamenti", "NlScadenza", RecScadenze.Field("NL").Value) Then
                        Eliminabile = False
                        CC(StringaReport, "     'fattura con scadenze pagate' NON ELIMINATA")
                    End If
                    RecScadenze.MoveNext()
                End While
                RecScadenze.Dispose()

                ' Payments recorded against this invoice under either of these two NlScadenza
                ' values also block deletion.
                StringaSql = "select * from pagamenti where " & Ge.Cw("ARTICOLOFATTPAGATA", "=", IDart) & " AND (NLSCADENZA=888888888 or NLSCADENZA=777777777)"
                Dim RecPagamenti As New Recordset
                RecPagamenti.Open(db, StringaSql, False, "", Nothing, False, False, Nothing, 30)
                If Not RecPagamenti.NoMatch Then
                    Eliminabile = False
                    CC(StringaReport, "     'fattura con pagamenti o anticipi collegati' NON ELIMINATA")
                End If
                RecPagamenti.Dispose()

                Dim RecMovApag As New Recordset
                ' A movement of this registration with a nonzero ArtPagRit blocks deletion.
                RecMovApag.Open(db, "SELECT * FROM MOVIMENTI where " & Ge.Cw("Articolo", "=", IDart) & " and " & Ge.Cw("ArtPagRit", "<>", 0), False, "", Nothing, False, False, Nothing, 30)
                If Not RecMovApag.NoMatch Then
                    Eliminabile = False
                    CC(StringaReport, "     'fattura con ritenuta e relativo pagamento della ritenuta' NON ELIMINATA")
                End If
                RecMovApag.Dispose()

                'ELIMINAZIONE RECORD
                If Eliminabile = True Then
                    ' Order of removal: the registration itself, then every registration whose
                    ' ArtCorrelato points to it (even outside the range), then the archived
                    ' attachment, then the XML file.
                    EliminaArticolo(IDart, StringaReport)
                    CC(StringaReport, "ELIMINATA reg. n. " & IDart.ToString)

                    Dim RecArticoliR As New Recordset
                    RecArticoliR.Open(db, "SELECT * FROM ARTICOLI where " & Ge.Cw("ArtCorrelato", "=", IDart), False, "", Nothing, False, False, Nothing, 30)
                    While Not RecArticoliR.NoMatch
                        EliminaArticolo(RecArticoliR.Field("Articolo").Value, StringaReport)
                        CC(StringaReport, "ELIMINATA reg. correlata n. " + RecArticoliR.Field("Articolo").Value.ToString + " tipo " + RecArticoliR.Field("TipoArtCorrelato").Value)
                        RecArticoliR.MoveNext()
                    End While
                    RecArticoliR.Dispose()

                    EliminaFileArcDoc(IDDoc, TipoArcDoc, ArchFileArcDoc, StringaReport)

                    EliminaFileXml(R.Field("Articolo").Value, R.Field("NomeFileXml").Value, StringaReport)
                End If

            Else
                'ALTRE REGISTRAZIONI NON IVA
                'CAUSE DI IMPOSSIBILITA DI ELIMINAZIONE
                Dim RecMovAntFatt As New Recordset
                ' Non-VAT branch: a movement flagged AntFatt, or one that has a RiconColleg row
                ' for its id, blocks deletion; each movement is checked for both.
                RecMovAntFatt.Open(db, "SELECT * FROM MOVIMENTI where " & Ge.Cw("Articolo", "=", IDart), False, "", Nothing, False, False, Nothing, 30)
                While Not RecMovAntFatt.NoMatch
                    If RecMovAntFatt.Field("AntFatt").Value = True Then
                        Eliminabile = False
                        CC(StringaReport, "     'registrazione che contiene anticipi già attribuiti a fatture' NON ELIMINATA")
                    End If
                    If db.Esiste("RiconColleg", "IdMov", RecMovAntFatt.Field("id").Value) Then
                        Eliminabile = False
                        CC(StringaReport, "     'registrazione già riconciliata' NON ELIMINATA")
                    End If
                    RecMovAntFatt.MoveNext()
                End While
                RecMovAntFatt.Dispose()

                If R.Field("ArtCorrelato").Value Then
                    CC(StringaReport, "     reg. automatica di tipo " & TipoArtCorrelato)
                    If R.Field("ArtCorrelato").Value >= DaArticolo.Value And R.Field("ArtCorrelato").Value <= AaArticolo.Value Then
                        StringaReport = StringaReport & ": verrà eliminata nel corso di questa operazione insieme alla reg.n " & R.Field("ArtCorrelato").Value.ToString
                    Else
                        StringaReport = StringaReport & ": non verrà eliminata nel corso di uesta operazione in quanto la reg.n " & R.Field("ArtCorrelato").Value.ToString & " non è compresa nell'intervallo da n. a n."
                    End If
                    Eliminabile = False
                End If

                ' The correlated type either blocks deletion or picks the archive folder.
                ' REVCHARGECOSTO, PAGAM, GIROCORRISP and PagRiten stay eligible with no folder, so
                ' no attachment is looked for. DispRiba is blocked without a report line.
                Select Case TipoArtCorrelato
                    Case "" 'CASO GENERICO DI REGISTRAZIONE NON IVA SENZA TIPOREGISTRAZIONE CORRELATA
                        TipoArcDoc = "RegistrazioniNonIva"
                        ' Here the archive file is keyed by the registration's own id, not by an
                        ' invoice ID.
                        ArchFileArcDoc = EsisteFileArcDoc(R.Field("id").Value, TipoArcDoc)
                    Case "RITEN1", "RITEN2"
                        CC(StringaReport, "     reg. di tipo " & TipoArtCorrelato & "='ritenute vecchio sistema' NON ELIMINATA (vecchio sistema)")
                        Eliminabile = False
                    Case "StRegistriIva"
                        CC(StringaReport, "     reg. di tipo " & TipoArtCorrelato & "='stampa definitiva registri iva' NON ELIMINATA (si elimina tramite 'stampa registri iva')")
                        Eliminabile = False
                    Case "Aperture", "ChiusEcon", "ChiusPatr", "ChiusPP", "Chiusure" 'CHIUSURE
                        CC(StringaReport, "     reg. di tipo " & TipoArtCorrelato & "='chiusure/aperture automatiche' NON ELIMINATA (si elimina tramite 'operazioni automatiche chiusura ed apertura')")
                        Eliminabile = False
                    Case "REVCHARGECOSTO" 'REVERSE CHARGE 
                    Case "PAGAM", "GIROCORRISP", "PagRiten"
                    Case "DispRiba"
                        Eliminabile = False
                    Case "InsManScadA", "InsManScadP"
                        ' When the check returns True, Exit Select keeps the registration
                        ' eligible; otherwise it is reported and kept.
                        If VerificaSeNonEsistonoPagamentiInContoDiScadenzeSaldate(IDart, TipoArtCorrelato, StringaReport) Then
                            Exit Select
                        End If
                        CC(StringaReport, "     reg. di tipo " & TipoArtCorrelato & "='pagamento in acconto di scadenze inserite manualmente' NON ELIMINATA (eliminare prima la registrazione di pagamento a saldo)")
                        Eliminabile = False
                    Case Else
                        ' Every type containing RegPag is tested for partial payments on settled
                        ' due dates. The folder is RegistrazioniPagamento in both branches below.
                        If TipoArtCorrelato.Contains("RegPag") Then
                            If VerificaSeNonEsistonoPagamentiInContoDiScadenzeSaldate(IDart, TipoArtCorrelato, StringaReport) = False Then
                                CC(StringaReport, "     reg. di tipo " & TipoArtCorrelato & "='pagamento in acconto di scadenze saldate' NON ELIMINATA (eliminare prima la registrazione di pagamento a saldo)")
                                Eliminabile = False
                            End If
                            If TipoArtCorrelato = "RegPagA" Or TipoArtCorrelato = "RegPagP" Then
                                TipoArcDoc = "RegistrazioniPagamento"
                                ArchFileArcDoc = EsisteFileArcDoc(R.Field("id").Value, TipoArcDoc)
                            Else
                                TipoArcDoc = "RegistrazioniPagamento"
                                ArchFileArcDoc = EsisteFileArcDoc(R.Field("id").Value, TipoArcDoc)
                            End If

                        Else
                            ' An unknown type shows a message box for that row, pausing the loop
                            ' while the transaction is open, and the row is kept.
                            MsgBox("TipoArtCorrelato" & TipoArtCorrelato & "non previsto")
                            CC(StringaReport, "     reg. di tipo " & TipoArtCorrelato & "='non riconosciuto' NON ELIMINATA ")
                            Eliminabile = False
                        End If

                End Select

                If Eliminabile = True Then
                    If TipoArtCorrelato.Contains("RegPag") Then
                        ' For RegPag types this runs with IDart before EliminaArticolo, while the
                        ' registration's rows still exist.
                        ToglieSaldoSulleScadenze(IDart)
                    End If
                    EliminaArticolo(IDart, StringaReport)
                    CC(StringaReport, "ELIMINATA reg. n. " & IDart.ToString)
                    EliminaFileArcDoc(R.Field("id").Value, TipoArcDoc, ArchFileArcDoc, StringaReport)

                End If

            End If
' Both skipped and processed rows end here, so each row is followed by a separator line.
salta:
            CC(StringaReport, "-------------------------------------------------------------------------")
            R.MoveNext()
        End While
        R.Dispose()
        Catch ex As Exception
            ' The database changes are rolled back, but files already removed by Kill in a
            ' definitive run are outside the transaction. The partial report is still saved.
            R.Dispose()
            db.TransactionRollback()
            CC(StringaReport, "Operazione interrotta per errore: " & ex.Message)
            Me.Cursor = Cursors.Default
            LabelAvanzamento.Visible = False
            SalvaReport(StringaReport, "EliminazioneRegistrazioni", True)
            MsgBox(ex.Message)
            Exit Sub
        End Try

#End Region

        ' The counts are taken inside the still-open transaction, so they reflect deletions even
        ' in a simulated run. An empty table writes no line because of the NoMatch test.
        If ConteggioRecordRimanenti.Value = True Then

            Dim RecConta As New Recordset
            RecConta.Open(db, "SELECT * FROM ARTICOLI", False, "", Nothing, False, False, Nothing, 30)
            If RecConta.NoMatch = False Then CC(StringaReport, "Tabella ARTICOLI record rimanenti " & RecConta.RecordCount.ToString)
            RecConta.Dispose()

            RecConta.Open(db, "SELECT * FROM MOVIVA", False, "", Nothing, False, False, Nothing, 30)
            If RecConta.NoMatch = False Then CC(StringaReport, "Tabella MOVIVA record rimanenti " & RecConta.RecordCount.ToString)
            RecConta.Dispose()

            RecConta.Open(db, "SELECT * FROM MOVIMENTI", False, "", Nothing, False, False, Nothing, 30)
            If RecConta.NoMatch = False Then CC(StringaReport, "Tabella MOVIMENTI record rimanenti " & RecConta.RecordCount.ToString)
            RecConta.Dispose()

            RecConta.Open(db, "SELECT * FROM SCADENZE", False, "", Nothing, False, False, Nothing, 30)
            If RecConta.NoMatch = False Then CC(StringaReport, "Tabella SCADENZE record rimanenti " & RecConta.RecordCount.ToString)
            RecConta.Dispose()

            RecConta.Open(db, "SELECT * FROM PAGAMENTI", False, "", Nothing, False, False, Nothing, 30)
            If RecConta.NoMatch = False Then CC(StringaReport, "Tabella PAGAMENTI record rimanenti " & RecConta.RecordCount.ToString)
            RecConta.Dispose()

            RecConta.Open(db, "SELECT * FROM FATTURE", False, "", Nothing, False, False, Nothing, 30)
            If RecConta.NoMatch = False Then CC(StringaReport, "Tabella FATTURE record rimanenti " & RecConta.RecordCount.ToString)
            RecConta.Dispose()

            RecConta.Open(db, "SELECT * FROM FATTURE_R", False, "", Nothing, False, False, Nothing, 30)
            If RecConta.NoMatch = False Then CC(StringaReport, "Tabella FATTURE_R record rimanenti " & RecConta.RecordCount.ToString)
            RecConta.Dispose()

            RecConta.Open(db, "SELECT * FROM DATEINCASSO", False, "", Nothing, False, False, Nothing, 30)
            If RecConta.NoMatch = False Then CC(StringaReport, "Tabella DATEINCASSO record rimanenti " & RecConta.RecordCount.ToString)
            RecConta.Dispose()

        End If

#Region "Fine"

        ' Rolling back discards every deletion, so a simulated run leaves only the report showing
        ' what would have been removed.
        If OptSimulata.Checked = True Then
            db.TransactionRollback()
            CC(StringaReport, "Fine operazione SIMULATA")
            Track("", DbDitta, Name & " > Fine operazione SIMULATA", OperazioneTracciatura.Nessuna)
        Else
            db.TransactionCommit()
            CC(StringaReport, "Fine operazione DEFINITIVA")
            Track("", DbDitta, Name & " > Fine operazione DEFINITIVA", OperazioneTracciatura.Nessuna)
        End If


        Me.Cursor = Cursors.Default
        LabelAvanzamento.Visible = False
        ' The report is saved whether the run was simulated or definitive.
        SalvaReport(StringaReport, "EliminazioneRegistrazioni", True)

#End Region

    End Sub
#End Region

#Region "EsisteFileArcDoc"

    ''' <summary>
    ''' Returns the full path DirArcDoc\Cartella\ID.pdf if that file exists, otherwise an empty
    ''' string. For example, ID 57 with EmissioneFatture gives DirArcDoc\EmissioneFatture\57.pdf.
    ''' </summary>
    Private Function EsisteFileArcDoc(ByVal ID As Long, ByVal Cartella As String) As String
        Dim Archivio As String = DbDitta.DirArcDoc & "\" & Cartella & "\" & ID.ToString & ".pdf"
        If Ge.EsisteFile(Archivio) = True Then
            EsisteFileArcDoc = Archivio
        Else
            EsisteFileArcDoc = ""
        End If
    End Function

#End Region

#Region "EliminaFileArcDoc"

    ''' <summary>
    ''' Does nothing in a simulated run. Otherwise ByteFattXmlNelDB chooses how the attachment is
    ''' removed: a file on disk is deleted with Kill, or the ByteArcDoc row matching IdTipo and Tipo
    ''' is deleted inside the transaction.
    ''' </summary>
    Private Sub EliminaFileArcDoc(ByVal IdTipo As Long, ByVal Tipo As String, ByVal FileArcDoc As String, ByRef StringaReport As String)

        If OptSimulata.Checked = True Then GoTo salta

        ' With disk storage, an empty path means EsisteFileArcDoc found no file, so nothing is
        ' deleted.
        If FileArcDoc <> "" And ByteFattXmlNelDB.Value = False Then
            Kill(FileArcDoc)
            CC(StringaReport, "     eliminato file allegato " & FileArcDoc)
        End If
        If ByteFattXmlNelDB.Value = True Then
            ' The DELETE runs only when a matching row exists, so the report names only
            ' attachments that were actually present.
            If db.Esiste("ByteArcDoc", "IdTipo", IdTipo, "Tipo", Tipo) Then
                db.Execute("DELETE FROM ByteArcDoc Where " & Ge.Cw("IdTipo", "=", IdTipo) & " and " & Ge.Cw("Tipo", "=", Tipo), True)
                CC(StringaReport, "     eliminato file allegato " & IdTipo.ToString & " " & Tipo)
            End If
        End If
salta:
    End Sub

#End Region

End Class
