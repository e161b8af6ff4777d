' Event handlers of a Windows form that create documents in batch and keep a few payment and lot
' fields in step. The two batch procedures follow the same sequence for each document.
' pNuovo_Click starts it, then FunzNuovaRigaCorpo and FunzConfermaRigaCorpo run for each body row,
' then TotaliFattura, then FunzConferma or FunzElimina. The whole run sits inside one transaction,
' which is committed only for a non-simulated run that confirmed at least one document and is
' rolled back otherwise. Both procedures set the shared Simulata and OperazAutomInCorso fields for
' the run, write their report to LogCreazioneDDT.txt in the user's Personal folder, open that file
' and return the form to its initial screen.
Imports System.Data.OleDb
Imports BrariZa
Imports Extensions
Imports MdbSQL
Imports GeneralCls
Imports Database
Imports EngineXml
Imports System.IO

Partial Public Class RegFatture
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Creates one ddt per OrdSett header row for the weekday of DtCreaDdt. The quantities come
    ''' from that day's columns of the matching OrdSett_r rows. Headers are visited by conto, then
    ''' coddest.
    ''' </summary>
    Private Sub pConfermaCreaDdt_Click(sender As System.Object, e As System.EventArgs) Handles pConfermaCreaDdt.Click
        ' conferma creazione ddt da ordini settimanali
        Dim ResLog As String = ""
        ' Becomes True only once FunzConferma succeeds for some document; it decides between
        ' commit and rollback and whether the protocol range is printed.
        Dim DdtCreato As Boolean = False
        ' NProtDa keeps the protocol of the first confirmed document and NProtA that of the last;
        ' 0 in NProtDa means none has been confirmed yet.
        Dim NProtDa As Long = 0
        Dim NProtA As Long = 0
        ' Despite its name, this variable holds the SQL text of each query built below.
        Dim NProtLungNumerico As String = ""

        ChiudeTabelle()
        ' The weekday is computed once, before the loop, because every order in the run uses the
        ' same date; the call also refreshes the GiornoSett label.
        Dim Giorno As Integer = EstraeNGiornoDaData(DtCreaDdt.Value)

        Me.Cursor = Cursors.WaitCursor
        db.TransactionBegin()
        ' indica che è in atto un'operazione automatica (no F9 ecc.)
        OperazAutomInCorso = 2
        If OptCreaDdtSimulata.Checked Then
            ' Simulata is a form-level field, so the same value is seen by the document routines
            ' called during the run.
            Simulata = True
        Else
            Simulata = False
        End If
        ResLog &= Frame12.zCaption & vbCrLf
        If Simulata Then
            ResLog &= "CREAZIONE SIMULATA DDT DA ORDINI SETTIMANALI " & vbCrLf
        Else
            ResLog &= "CREAZIONE DEFINITIVA DDT DA ORDINI SETTIMANALI " & vbCrLf
        End If

        Dim RsTesta As New Recordset

        NProtLungNumerico = "Select * from OrdSett "
        ' Only the cfp typed in CfpCreaDdt is processed; the optional conto filter is added just
        ' below.
        NProtLungNumerico &= " WHERE " & Ge.Cw("cfp", "=", CfpCreaDdt.Value)
        ' se non è stato specificato il conto c'è per tutti i conti
        If ContoCreaDdt.Value <> "" Then
            NProtLungNumerico &= " And " & Ge.Cw("conto", "=", ContoCreaDdt.Value)
        End If
        ' Ordering by conto and coddest fixes the order in which documents, and so their
        ' protocols, are created.
        NProtLungNumerico &= " order by conto,coddest"
        RsTesta.Open(db, NProtLungNumerico, False, "", Nothing, False, True, Nothing, 30)
        ' An order is skipped only when both ChiusoDal and ChiusoAal differ from the value
        ' Ge.Dt010180 returns and DtCreaDdt lies between them, both ends included; MoveNext must
        ' run before Continue Do or the loop would repeat the same row.
        Do Until RsTesta.NoMatch
            ' se è chiuso non esegue
            If (RsTesta("ChiusoDal").Value <> Ge.Dt010180() And RsTesta("ChiusoAal").Value <> Ge.Dt010180()) AndAlso _
                    (DtCreaDdt.Value >= RsTesta("ChiusoDal").Value _
                    And DtCreaDdt.Value <= RsTesta("ChiusoAal").Value) Then
                ' non crea il ddt 
                RsTesta.MoveNext()
                Continue Do
            End If
            ' aggiorna il campo avanzamento della creazione
            LabelAvanzamCreazDdt.Text = "Creazione ddt in corso ... "
            LabelAvanzamCreazDdt.Refresh()
            ' The New button handler is reused to start a blank document, and the header fields
            ' are then filled from the current order.
            Me.pNuovo_Click(Nothing, Nothing)
            Data.Value = DtCreaDdt.Value
            DtDoc.Value = DtCreaDdt.Value
            ' inserisce il CFP globale
            CFPInte.Value = CfpCreaDdt.Value
            ContoInte.Value = RsTesta("Conto").Value
            CodDest.Value = RsTesta("CodDest").Value
            If Simulata Then
                ' In a simulated run the note is put in front of whatever Varie1 already holds
                ' after pNuovo_Click.
                Varie1.Value = "(CREAZIONE DDT SIMULATA)" + vbCrLf + Varie1.Value
            End If
            ' Built once per document, after pNuovo_Click has set NDoc, and used as a prefix for
            ' every log line about this document.
            Dim TestoMessaggioCorpoRigheGenerate As String = " Documento " + _
                    NDoc.Value + " del " + _
                    DtDoc.Value + " "
            ' legge il corpo
            Dim ImportoDoc As Decimal = 0
            ' indica se sono state scritte righe corpo nel documento corrente
            Dim RigaScritta As Boolean
            RigaScritta = False
            Dim RsCorpo As New Recordset
            NProtLungNumerico = "Select * from OrdSett_r "
            ' Body rows are those of OrdSett_r with the same cfp, conto and CodDest as the current
            ' header, so each header and destination gives at most one document.
            NProtLungNumerico &= " WHERE " & Ge.Cw("cfp", "=", CfpCreaDdt.Value) & " And " _
                    & Ge.Cw("conto", "=", RsTesta("Conto").Value)
            NProtLungNumerico &= " And " & Ge.Cw("CodDest", RsTesta("CodDest").Value)
            NProtLungNumerico &= " order by CodiceRiga"
            RsCorpo.Open(db, NProtLungNumerico, False, "", Nothing, False, True, Nothing, 30)
            While Not RsCorpo.NoMatch
                ' attenzione: devo creare SOLO UN DDT per codice destinazione
                ' purchè non sia quantità zero
                Dim FileTemporaneo As Boolean = False
                ' The caller must start FileTemporaneo as False, because QuantDelGiorno only ever
                ' sets it to True.
                Dim QuantitaOrigine As Decimal = QuantDelGiorno(RsCorpo, Giorno, FileTemporaneo)
                If QuantitaOrigine = 0 Then
                    ' Rows with zero quantity for the day jump straight to MoveNext, so they add
                    ' nothing to the document or the log.
                    GoTo NonInserireRigaCorpo
                End If
                RigaScritta = True
                NuovaRigaCorpo = True
                FunzNuovaRigaCorpo()
                CodiceRigaCorpo.Value = RsCorpo("codiceriga").Value
                QuantitaCorpo.Value = QuantitaOrigine
                ' The price is checked after the row code has been set; a zero price is only
                ' logged, and the row is still written with that price.
                If PrezzoCorpo.Value = 0 Then
                    ResLog = ResLog + vbCrLf _
                        + TestoMessaggioCorpoRigheGenerate _
                        + "Manca prezzo " + " " _
                        + " (" + CodiceRigaCorpo.Value + " " _
                        + DescrizioneCorpo.Value + ")"
                End If
                CalcolaImporto(QuantitaCorpo.Value, PrezzoCorpo.Value, Sc1Corpo.Value, Sc2Corpo.Value, Sc3Corpo.Value, ImportoScCorpo.Value)

                ImportoDoc = ImportoDoc + ImportoCorpo.Value
                Dim Osserv As String = ""
                ' A return of 0 means the row could not be confirmed; Osserv carries the reason,
                ' and the half-built row is removed before leaving the loop.
                If FunzConfermaRigaCorpo(TestoMessaggioCorpoRigheGenerate, False, Osserv, False, False) = 0 Then
                    ResLog = ResLog + vbCrLf _
                                    + TestoMessaggioCorpoRigheGenerate _
                                    + Osserv + " impossibile inserire riga " + " (" + CodiceRigaCorpo.Value _
                                    + " " + DescrizioneCorpo.Value + ")"
                    FunzEliminaRigaCorpo()
                    ' Exit While leaves only the loop over this order's body rows, so the document
                    ' is completed with the rows already written and the next order is processed.
                    Exit While
                End If
                ' A confirmed row may still return remarks in Osserv, and these are logged against
                ' the document.
                If Osserv <> "" Then
                    ResLog = ResLog + vbCrLf _
                        + TestoMessaggioCorpoRigheGenerate _
                        + Osserv _
                        + " (" + DescrizioneCorpo.Value + ")"
                End If
NonInserireRigaCorpo:
                RsCorpo.MoveNext()
            End While
            RsCorpo.Dispose()

            ' Totals are recalculated before deciding whether the document is kept.
            TotaliFattura()
            If RigaScritta = False Then
                ' No body row was written, so the document opened by pNuovo_Click is discarded
                ' instead of being confirmed empty.
                FunzElimina()
            Else
                Dim ConfOsserv As String = ""
                If FunzConferma(ConfOsserv) Then
                    ResLog = ResLog + vbCrLf _
                         + TestoMessaggioCorpoRigheGenerate + " CREATO " + ConfOsserv + vbCrLf
                    DdtCreato = True
                    Dim NProtDoc As Long
                    NProtDoc = NProt.Value
                    ' Example: if documents are confirmed with protocols 120, then 121, then 125,
                    ' NProtDa stays 120 and NProtA ends at 125.
                    If NProtDa = 0 Then
                        NProtDa = NProtDoc
                    End If
                    NProtA = NProtDoc
                Else
                    ' la cancella poichè non sono state già salvate le righe corpo scritte 
                    FunzElimina()
                    ResLog = ResLog + vbCrLf _
                         + TestoMessaggioCorpoRigheGenerate + " NON CREATO " + ConfOsserv + vbCrLf
                End If
            End If
            RsTesta.MoveNext()
        Loop
        RsTesta.Dispose()
        Dim desc As String = ""
        Dim FileLogDiTesto As String
        If Not DdtCreato Then
            desc = "Nessun documento ddt creato"
            ResLog = ResLog & vbCrLf & desc & vbCrLf
            ' Nothing was created, so everything written during the run, including discarded
            ' headers, is rolled back.
            db.TransactionRollback()
        Else
            ' memorizza i numeri di protocollo d-a
            DaNprot.Value = NProtDa
            AaNprot.Value = NProtA
            ' The range is printed while the transaction is still open, so a simulated run prints
            ' documents that are rolled back right after.
            pStampaDaA_Nuovo2_Click(Nothing, Nothing)
            DaNprot.Value = ""
            AaNprot.Value = ""
            desc = "Creati ddt da n. protocollo " & NProtDa.ToString & " a " & NProtA.ToString

            If Simulata Then
                ' A simulated run always ends in rollback, even when documents were confirmed;
                ' only the log and the printout remain.
                db.TransactionRollback()
                NprotEst.Value = ""
                ' lo segnala nel log
                desc = "Creazione simulata ddt" & vbCrLf & desc
                ResLog = ResLog & vbCrLf & "Creati ddt da n. protocollo " & NProtDa.ToString & " a " & NProtA.ToString
            Else
                db.TransactionCommit()
                desc = desc & "Creati ddt eseguita" & vbCrLf & desc
            End If
        End If
        FileLogDiTesto = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\LogCreazioneDDT.txt"
        ' The False argument overwrites the file, and the scarico procedure uses the same file
        ' name, so each run replaces the previous report.
        Dim sw As New StreamWriter(FileLogDiTesto, False)
        sw.Write(ResLog)
        sw.Close()
        LabelAvanzamCreazDdt.Text = ""
        ' Clearing the flag ends the automatic-operation state set at the start of the run.
        OperazAutomInCorso = 0
        Me.Cursor = Cursors.Default
        ' chiude le tabelle del suo tab
        If DdtCreato Then ChiudeTabelle()
        If Simulata Then
            MsgBox("Creazione ddt simulata:" & vbLf _
                    & "Verificare il file " & FileLogDiTesto & vbLf _
                   & "contenente il report del lavoro effettuato ed eventuali errori", MsgBoxStyle.Information)
        Else
            MsgBox("Creazione ddt definitiva:" & vbLf _
                    & "Verificare il file " & FileLogDiTesto & vbLf _
                    & "contenente del lavoro effettuato ed eventuali errori", MsgBoxStyle.Information)
        End If
        ' lancia apertura file log
        GeneralCls.GeneralCls.Execute(FileLogDiTesto)
        ' videata iniziale
        NprotEst.Value = ""
        NprotX.Value = ""
        ArticoloX.Value = ""
        LabelDescrArt.zText = ""
        ' The lookup fields are cleared before returning to the initial screen, and the creation
        ' tab is then re-enabled and reselected.
        VideataIniziale(1)
        TabCreaDdt.zEnabled = True
        TabControl1.SelectedPage = TabCreaDdt
    End Sub

    ''' <summary>
    ''' Reads the quantity for day Giorno, from 1 for Monday to 7 for Sunday, from columns whose
    ''' names are built from the number. Example: with Giorno 3, if CkT3 is False it returns Qd3.
    ''' Otherwise it sets Temporaneo and returns Qt3. It returns 0 when the chosen column is 0.
    ''' </summary>
    Private Function QuantDelGiorno(RsOrdSett_r As Recordset, Giorno As Integer, ByRef Temporaneo As Boolean) As Decimal
        Dim Rit As Decimal = 0
        Dim TipoFatt As String
        TipoFatt = RsOrdSett_r("Qd1").Value
        If RsOrdSett_r("CkT" & Giorno.ToString).Value = False Then
            If RsOrdSett_r("Qd" & Giorno.ToString).Value <> 0 Then
                Rit = RsOrdSett_r("Qd" & Giorno.ToString).Value
            End If
        Else
            Temporaneo = True
            If RsOrdSett_r("Qt" & Giorno.ToString).Value <> 0 Then
                Rit = RsOrdSett_r("Qt" & Giorno.ToString).Value
            End If
        End If
        Return Rit
    End Function


    Private Sub DtCreaDdt_zChange(ByVal Valore As Object, ByVal ValorePrec As Object) Handles DtCreaDdt.zChange
        ' The returned number is ignored; the call is made only so the GiornoSett label follows
        ' the date as it is edited.
        EstraeNGiornoDaData(DtCreaDdt.Value)
    End Sub

    Private Sub DtCreaDdt_zKeyUp(sender As Object, e As System.EventArgs) Handles DtCreaDdt.zKeyUp
        EstraeNGiornoDaData(DtCreaDdt.Value)
    End Sub

    ''' <summary>
    ''' Weekday with Sunday as first day gives Sunday 1 through Saturday 7. Subtracting 1 and
    ''' mapping 0 to 7 gives Monday 1 through Sunday 7, which is the numbering QuantDelGiorno
    ''' expects. Example: a Wednesday gives 4, then 3, which shows MERCOLEDI'.
    ''' </summary>
    Private Function EstraeNGiornoDaData(Dt As Date) As Integer
        Dim nGiorno As Integer
        nGiorno = DateAndTime.Weekday(Dt, FirstDayOfWeek.Sunday)
        nGiorno = nGiorno - 1
        If nGiorno = 0 Then nGiorno = 7
        Select Case nGiorno
            Case 1
                GiornoSett.Text = "LUNEDI'"
            Case 2
                GiornoSett.Text = "MARTEDI'"
            Case 3
                GiornoSett.Text = "MERCOLEDI'"
            Case 4
                GiornoSett.Text = "GIOVEDI'"
            Case 5
                GiornoSett.Text = "VENERDI'"
            Case 6
                GiornoSett.Text = "SABATO"
            Case 7
                GiornoSett.Text = "DOMENICA"
        End Select
        Return nGiorno
    End Function

    Private Sub pChiudiCreaDdt_Click(sender As System.Object, e As System.EventArgs) Handles pChiudiCreaDdt.Click
        ChiudeTabelle()
        VideataIniziale(1)
    End Sub


    ''' <summary>
    ''' Only TotDaPagare and the immediate payment change sign for a note (NotaVar "1"); advances
    ''' and due amounts are used as stored. Example: 100 to pay, 30 paid now, 20 in advances and 50
    ''' due gives 100 - (20 + 30 + 50) = 0, shown in green.
    ''' </summary>
    Private Sub CalcoloDifferenzaPagamento()
        Dim A As Decimal
        Dim B As Decimal
        A = TotDaPagare.Value
        B = TotPagamentoContestuale.Value
        If NotaVar.Value = "1" Then
            A = -A
            B = -B
        End If
        Differenza.Value = A - (TotAnticipi.Value + B + TotScad.Value)

        If Differenza.Value = 0 Then
            Differenza.ForeColor = Color.Green
        Else
            Differenza.ForeColor = Color.Red
        End If
    End Sub

    Private Sub ImpPagamento_zChange(ByVal Valore As Object, ByVal ValorePrec As Object) Handles ImpPagamento.zChange
        ' modifica del totale pagamento contestuale
        TotPagamentoContestuale.Value = ImpPagamento.Value
        CalcoloDifferenzaPagamento()
    End Sub


    ''' <summary>
    ''' Each Dispose has its own Try, so a table that fails to dispose does not stop the ones after
    ''' it from being closed.
    ''' </summary>
    Private Sub ChiudeTabelle()
        ' potrebbero non essere aperte
        Try : TaInte.Dispose() : Catch : End Try
        Try : TaInteFatt.Dispose() : Catch : End Try
        Try : TaRigheCorpo.Dispose() : Catch : End Try
        Try : TaRigheADG.Dispose() : Catch : End Try
        Try : TaRigheIva.Dispose() : Catch : End Try
        Try : TaRigheMov.Dispose() : Catch : End Try
        Try : TaRigheScad.Dispose() : Catch : End Try
    End Sub


    ''' <summary>
    ''' Collects the body rows of every document of type TipoDocCollegato whose Articoli.Dt equals
    ''' ScaricoDBData into one new document. Unlike the ddt run, a row that fails is skipped and the
    ''' loop goes on.
    ''' </summary>
    Private Sub pConfermaScaricoDb_Click(sender As System.Object, e As System.EventArgs) Handles pConfermaScaricoDb.Click
        ' conferma scarico distinta basse su documenti interni
        Dim ResLog As String = ""
        Dim DocCreato As Boolean = False
        Dim RigaScritta As Boolean = False
        Dim NProtLungNumerico As String = ""
        Dim FileLogDiTesto As String
        ' The linked document type is checked before any table is closed or any transaction is
        ' begun, so an unknown type leaves the form untouched.
        If Not db.Esiste("TipiFatture", "Cod", TipoDocCollegato.Value) Then
            MsgBox("il tipo documento collegato " + TipoDocCollegato.Value + " non esiste", MsgBoxStyle.Information)
            Exit Sub
        End If
        ChiudeTabelle()
        Me.Cursor = Cursors.WaitCursor
        db.TransactionBegin()
        ' indica che è in atto un'operazione automatica (no F9 ecc.)
        OperazAutomInCorso = 2
        If OptScaricoDbSimulata.Checked Then
            Simulata = True
        Else
            Simulata = False
        End If
        If Simulata Then
            CC(ResLog, "SCARICO DISTINTA BASE SIMULATO ")
        Else
            CC(ResLog, "SCARICO DISTINTA BASE DEFINITIVO ")
        End If
        CC(ResLog, "Tipo documento " + TipoDocCollegato.Value + " data " + Ge.DtToString(ScaricoDBData.Value))

        LabelAvanzamScaricoDB.Text = "Scarico Distinta Base in corso ... "
        LabelAvanzamScaricoDB.Refresh()
        Dim Rs As New Recordset

        NProtLungNumerico = "Select Fatture.TipoDoc , Fatture.Articolo , Fatture.NProt, Fatture.Est, Articoli.Dt, Fatture_R.*"
        NProtLungNumerico = NProtLungNumerico & " From Fatture INNER Join "
        NProtLungNumerico = NProtLungNumerico & " Articoli ON Fatture.Articolo = Articoli.Articolo RIGHT OUTER Join "
        NProtLungNumerico = NProtLungNumerico & " Fatture_R ON Fatture.Articolo = Fatture_R.Articolo "
        ' Rows come from Fatture_R joined on Articolo to the document header and the article. They
        ' are ordered by protocol, extension and position, so the new document keeps the source
        ' row order.
        NProtLungNumerico = NProtLungNumerico & " WHERE " & Ge.Cw("Fatture.TipoDoc", "=", TipoDocCollegato.Value) & " and " & Ge.Cw("Dt", "=", ScaricoDBData.Value)
        NProtLungNumerico = NProtLungNumerico & " order By nprot,est,Fatture_r.posi"
        Rs.Open(db, NProtLungNumerico, False, "", Nothing, False, True, Nothing, 30)
        ' The early exit must undo what the normal tail would do: roll back, clear the label,
        ' reset OperazAutomInCorso and restore the cursor.
        If Rs.NoMatch Then
            Rs.Dispose()
            db.TransactionRollback()
            LabelAvanzamScaricoDB.Text = ""
            OperazAutomInCorso = 0
            Me.Cursor = Cursors.Default

            MsgBox("In data " + Ge.DtToString(ScaricoDBData.Value) + " non esiste alcun documento di tipo " + TipoDocCollegato.Value, MsgBoxStyle.Information)
            Exit Sub
        End If
        Me.pNuovo_Click(Nothing, Nothing)
        Data.Value = ScaricoDBData.Value
        DtDoc.Value = ScaricoDBData.Value
        ' The document number is taken from the protocol that pNuovo_Click has just assigned.
        NDoc.Value = NProt.Value.ToString
        ' Cfp and conto of the new document come from the TipiFatture row for TipoDocX.
        CFPInte.Value = db.RicTabN("TipiFatture", "cfp", "Cod", TipoDocX.Value)
        ContoInte.Value = db.RicTabN("TipiFatture", "conto", "Cod", TipoDocX.Value)

        Dim TestoMessaggio As String = " Documento " + _
                NDoc.Value + " del " + _
                DtDoc.Value + " "
        Do Until Rs.NoMatch
            ' legge il corpo
            ' non esegue il controllo di arti compatibili perchè è una giacenza
            NuovaRigaCorpo = True
            FunzNuovaRigaCorpo()
            CodiceRigaCorpo.Value = Rs("codiceriga").Value
            QuantitaCorpo.Value = Rs("quantita").Value
            DescrizioneCorpo.Value = Rs("Descrizione").Value
            CalcolaImporto(QuantitaCorpo.Value, PrezzoCorpo.Value, Sc1Corpo.Value, Sc2Corpo.Value, Sc3Corpo.Value, ImportoScCorpo.Value)
            CC(ResLog, "--------------------------------------------------------------------------------------")
            CC(ResLog, "Codice " + CodiceRigaCorpo.Value + " quantità " + QuantitaCorpo.Value.ToString)
            Dim Osserv As String = ""
            ' A failed row is logged and removed, but RigaScritta is set only by a confirmed row,
            ' so a document whose rows all fail is deleted below.
            If FunzConfermaRigaCorpo(TestoMessaggio, False, Osserv, False, False) = 0 Then
                ' riga già esistente o non inseribile 
                CC(ResLog, Osserv & vbCrLf & " RIGA NON INSERITA")
                FunzEliminaRigaCorpo()
            Else
                RigaScritta = True
                If Osserv <> "" Then
                    CC(ResLog, TestoMessaggio & Osserv)
                End If
            End If

            Rs.MoveNext()
        Loop
        Rs.Dispose()
        CC(ResLog, "--------------------------------------------------------------------------------------")
        ' Totals are computed only when the document has rows to keep.
        If RigaScritta = False Then
            FunzElimina()
        Else
            TotaliFattura()
            Dim ConfOsserv As String = ""
            If FunzConferma(ConfOsserv) Then
                CC(ResLog, TestoMessaggio & " CREATO " & ConfOsserv & vbCrLf)
                DocCreato = True
            Else
                ' la cancella poichè non sono state già salvate le righe corpo scritte 
                FunzElimina()
                CC(ResLog, TestoMessaggio & " NON CREATO " & ConfOsserv & vbCrLf)
            End If
        End If
        Dim desc As String = ""
        If Not DocCreato Then
            desc = "Scarico DB non eseguito"
            CC(ResLog, desc)
            db.TransactionRollback()
        Else
            ' As in the ddt run, a simulated scarico rolls back even a confirmed document and
            ' clears NprotEst.
            If Simulata Then
                db.TransactionRollback()
                NprotEst.Value = ""
                desc = "Scarico DB simulato eseguito" & vbCrLf & desc
                CC(ResLog, desc)
            Else
                db.TransactionCommit()
                desc = desc & "Scarico DB definitivo eseguito" & vbCrLf & desc
            End If
        End If
        ' Writes to the same LogCreazioneDDT.txt used by the ddt creation, overwriting it.
        FileLogDiTesto = System.Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\LogCreazioneDDT.txt"
        Dim sw As New StreamWriter(FileLogDiTesto, False)
        sw.Write(ResLog)
        sw.Close()
        LabelAvanzamScaricoDB.Text = ""
        OperazAutomInCorso = 0
        Me.Cursor = Cursors.Default
        ' chiude le tabelle del suo tab
        If DocCreato Then ChiudeTabelle()
        If Simulata Then
            MsgBox("Scarico DB simulato:" & vbLf _
                    & "Verificare il file " & FileLogDiTesto & vbLf _
                   & "contenente il report del lavoro effettuato ed eventuali errori", MsgBoxStyle.Information)
        Else
            MsgBox("Scarico DB definitivo:" & vbLf _
                    & "Verificare il file " & FileLogDiTesto & vbLf _
                    & "contenente del lavoro effettuato ed eventuali errori", MsgBoxStyle.Information)
        End If
        ' lancia apertura file log
        GeneralCls.GeneralCls.Execute(FileLogDiTesto)
        ' videata iniziale
        NprotEst.Value = ""
        NprotX.Value = ""
        ArticoloX.Value = ""
        LabelDescrArt.zText = ""
        VideataIniziale(1)
        TabScaricoDB.zEnabled = True
        TabControl1.SelectedPage = TabScaricoDB
    End Sub

    Private Sub pChiudiScaricoDb_Click(sender As System.Object, e As System.EventArgs) Handles pChiudiScaricoDb.Click
        ' Closes the tab's tables and returns to initial screen 1 without touching the
        ' transaction, which only the confirm handlers open.
        ChiudeTabelle()
        VideataIniziale(1)
    End Sub

    Private Sub RitbCorpo_zLeave(sender As Object, e As System.EventArgs) Handles RitBCorpo.Leave
    End Sub

    Private Sub RitACorpo_zLeave(sender As Object, e As System.EventArgs) Handles RitACorpo.Leave
    End Sub

    Private Sub PaForzare_zLeave(Valore As Object, ValorePrec As Object) Handles PaForzare.zLeave
    End Sub

    Private Sub ContoPagamento_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles ContoPagamento.Trovato
        ' quando un conto è inserito dalla ricerca

    End Sub

    Private Sub PaForzare_zChange(Valore As Object, ValorePrec As Object) Handles PaForzare.zChange
        ' When forcing is switched on, the forced total starts from the current document total.
        ' When it is switched off, the forced causale, discount and total are cleared and the
        ' panel is disabled.
        If Valore = True Then
            PanelImportoTotaleDocumento.Enabled = True
            PaImportoTotDoc.Value = TotFat.Value
        Else
            PaCausale.Value = ""
            PaImportoSc.Value = 0
            PaImportoTotDoc.Value = 0
            PanelImportoTotaleDocumento.Enabled = False
        End If
    End Sub

    Private Sub ContoPaImportoSc_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles ContoPaImportoSc.Trovato
        ' quando un conto è inserito dalla ricerca

    End Sub

    Private Sub ContoPagamento_zBinocolo() Handles ContoPagamento.zBinocolo
        ' Both binocular buttons delegate to ContoZbinocolo, passing their own account field and
        ' True.
        ContoZbinocolo(ContoPagamento, True)
    End Sub


    Private Sub Frame14_Load(sender As System.Object, e As System.EventArgs) Handles Frame14.Load
    End Sub

    Private Sub ContoPaImportoSc_zBinocolo() Handles ContoPaImportoSc.zBinocolo
        ContoZbinocolo(ContoPaImportoSc, True)
    End Sub

    Private Sub pGeneraNLotto_Click(sender As System.Object, e As System.EventArgs) Handles pGeneraNLotto.Click
        ' The lot number comes from FunzioniComuni.GeneraNumeroLotto, which receives the form's
        ' db.
        LottoCorpo.Value = FunzioniComuni.GeneraNumeroLotto(db)
    End Sub

    Private Sub PrezziIvati_zLeave(Valore As Object, ValorePrec As Object) Handles PrezziIvati.zLeave
    End Sub

    Private Sub CercaPerChiaveRic_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles CercaPerChiaveRic.Trovato
        ' quando un conto è inserito dalla ricerca
    End Sub

    Private Sub pAbilitaIdLottoCar_Click(sender As System.Object, e As System.EventArgs) Handles pAbilitaIdLottoCar.Click
        ' IDlottoCarCorpo is enabled only when the text typed at the prompt equals the constant
        ' compared here. Any other input leaves it as it was.
        If InputBox("psw") = "⌂" Then
            IDlottoCarCorpo.Enabled = True
        End If
    End Sub

    Private Sub pVisualizzaLotto_Click(sender As System.Object, e As System.EventArgs) Handles pVisualizzaLotto.Click
        Dim LottoProd As String
        Dim DtScad As Date
        ' Lot and expiry date are two separate lookups in fatture_r by the same nl value.
        LottoProd = db.RicTabN("fatture_r", "Lotto", "nl", NLlottoScar.Value)
        DtScad = db.RicTabN("fatture_r", "DtScad", "nl", NLlottoScar.Value)
        LabelEstremiLotto.Text = "Lotto " & LottoProd
        ' The expiry date is shown only when it differs from the value Ge.Dt010180 returns.
        If DtScad <> Ge.Dt010180() Then
            LabelEstremiLotto.Text = LabelEstremiLotto.Text & " data scad. " & Ge.DtToString(DtScad)
        End If
    End Sub

    Private Sub pRicListino_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub CodPagDaCliente_zLeave(Valore As Object, ValorePrec As Object) Handles CodPagDaCliente.zLeave
    End Sub

End Class
