' Code-behind for a form that saves or deletes a manual registration of due-date rows, with or
' without accounting movements. PConferma_Click validates the header, due rows and accounts. It
' then uses CreaMovimentiApertura and DareAvereInserimScadenze to rebuild the movement rows from
' the due rows and re-files the movimenti and Scadenze records under the form's Articolo and Anno.
' Finally it saves TaInte and commits the transaction held in db. PElimina_Click either deletes
' the stored registration and commits, or rolls back a new one. Both end by disposing the row
' tables and TaInte and resetting the form through VideataIniziale.
Imports MdbSQL

Partial Public Class RegistrazManualeScadenze
    Inherits System.Windows.Forms.Form



    Private Sub PConferma_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PConferma.Click

        ' Any nonzero result from RigaAperta on the due-row frame stops the save before anything
        ' else is checked.
        If Not RigaAperta(FrameRigaScad, TaRigheScad, "scadenza", True) = 0 Then Exit Sub


        ' Any residual imbalance blocks the save.
        If Not Sbilancio.Value = 0 Then
            MsgBox("sbilancio: il totale dare deve essere uguale all'avere", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' With accounting movements the full registration checks, the journal-print check and the
        ' existence of the contra account apply; without them only the year and document-date
        ' rules below are enforced.
        If NoRegCont.Value = False Then
            If Not ControlliAllaConfermaDelleRegistrazioniN(False, Data, DtDoc, AnnoX.Value, CausaleArt, db, Me, 0, 0) Then Exit Sub
            If GiaStampSuGiornale(Data.Value, AnnoX.Value, False, Me.Text, db) Then Exit Sub
            If Not EsisteConto("P", Contropartita, db, Me, 0, 0, True) Then
                Contropartita.Focus()
                Exit Sub
            End If
        Else
            If Not Data.Value.year = AnnoX.Value Then
                MsgBlu(Data, "data registrazione " & Data.Value.ToString & " riferita ad anno diverso da " & AnnoX.Value.ToString, Me, 0, 0)
                Exit Sub
            End If
            ' The document date may equal the registration date but not follow it.
            If DtDoc.Value > Data.Value Then
                MsgBlu(DtDoc, "data documento successiva alla data registrazione", Me, 0, 0)
                Exit Sub
            End If
        End If

        If Not EsisteConto(CFPInte.Value, ContoInte, db, Me, 0, 0, True) Then
            ContoInte.Focus()
            Exit Sub
        End If

        ' An empty payment code is accepted; a non-empty one must exist in the Pagamento table.
        If Not Pagamento.Value = "" Then
            If db.Esiste("Pagamento", "COD", Pagamento.Value) = False Then
                MsgBlu(Pagamento, "Pagamento non esistente", Me, 0, 0)
                Exit Sub
            End If
        End If


        ' verifica scadenze  input
        TaRigheScad.Refresh()
        ' With no due rows, a new document with a nonzero total gets one row created automatically
        ' through the row buttons, carrying the whole total; an existing document must already
        ' have at least one row.
        If TaRigheScad.NoMatch Then
            If NuovoDoc Then
                If ImportoTotale.Value = 0 Then
                    MsgBox("inserire importo", MsgBoxStyle.Information)
                    Exit Sub
                End If

            Else
                MsgBox("inserire almeno una partita", MsgBoxStyle.Information)
                Exit Sub
            End If
            PNuovaRigaScad.PerformClick()
            ImportoScad.Value = ImportoTotale.Value
            pConfermaRigaScad.PerformClick()
        End If

        ' Example: a total of 1000 against due rows of 600 and 300 (TotScad 900) is rejected.
        If Not ImportoTotale.Value = TotScad.Value Then
            MsgBox("Importo totale divero da importo scadenze", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' An active entry for a supplier or a passive one for a customer only asks for
        ' confirmation, defaulting to No.
        If APX.Value = "A" And CFPInte.Value = "F" Then
            If Not MsgBox("Si sta inserendo una partita ATTIVA relativa ad un FORINITORE" & vbLf & "si vuole proseguire", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then Exit Sub
        End If

        If APX.Value = "P" And CFPInte.Value = "C" Then
            If Not MsgBox("Si sta inserendo una partita PASSIVA relativa ad un CLIENTE" & vbLf & "si vuole proseguire", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then Exit Sub
        End If

        ' Builds one text line per due row (date and amount), joined by CRLF; it is cut to 255
        ' characters when stored at the TipoArtCorrelato step.
        Dim RegCorr As String = ""
        TaRigheScad.Refresh()
        Do While Not TaRigheScad.NoMatch
            If Not RegCorr = "" Then RegCorr += vbCrLf
            RegCorr += "data scad." & Ge.DtToString(TaRigheScad("datascad").Value)
            RegCorr += "  importo " & TaRigheScad("importo").Value.ToString

            TaRigheScad.MoveNext()
        Loop


        ' Movements are rebuilt from the current due rows before the article checks and the save.
        CreaMovimentiApertura()

        ' The articoli table stays locked until after the commit; the failed article check unlocks
        ' it before leaving.
        db.LockTabella("articoli")
        If Not ControlliNArticolo(NuovoDoc, Articolo.Value, TaInte, AnnoX.Value, db) Then
            db.UnLockTabella("articoli")
            TabControlInserimentoDati.ActivatePage(TabDati1)
            Exit Sub
        End If

        If VerificaProtGiaEsistente(NuovoDoc, AnnoX.Value, RIvaX.Value, "", NProt, Est, TaInte, db) Then
            TabControlInserimentoDati.ActivatePage(TabDati1)
            Exit Sub
        End If

        TaInte("TipoArtCorrelato").Value = "InsManScad" + APX.Value
        TaInte("RegistrazioniCorrelate").Value = Mid(RegCorr, 1, 255)
        'solo le righe non iva
        db.Execute("update movimenti set Articolo=" & Articolo.Value.ToString & ", Anno=" & Anno.Value.ToString & " where " & Ge.Cw("Articolo", TaInte("Articolo").Value), True)
        db.Execute("update Scadenze set " & Ge.Cw("Articolo", Articolo.Value) & "," & Ge.Cw("Anno", Anno.Value) & "," & Ge.Cw("CFP", CFPInte.Value) & "," & Ge.Cw("conto", "=", ContoInte.Value) & " Where " & Ge.Cw("Articolo", "=", TaInte("Articolo").Value), True)
        ' Without accounting movements the causal and contra account are blanked before the header
        ' is saved.
        If NoRegCont.Value = True Then
            CausaleArt.Value = ""
            Contropartita.Value = ""
        End If

        TaInte.AggiornaDati(Me)

        DiversiX_Sql(Articolo.Value, TaInte("CfpD").Value, TaInte("ContoD").Value, TaInte("CfpA").Value, TaInte("ContoA").Value, db)

        TaInte("TotDaPagare").Value = TotDaPagare.Value

        ' The id returned by Update is the key under which ArcDoc1 stores the attached document.
        Dim idA As Long = TaInte.Update()

        Dim Msg As String


        ' Example: protocol 12 with extension "B" and accounting gives "- N.Protocollo 12B dei
        ' movimenti non iva (article)".
        Msg = "Salvata registrazione: " & vbCrLf & _
                "- N.Protocollo " & NProt.Value.ToString + Est.Value
        If NoRegCont.Value = False Then
            Msg += " dei movimenti non iva"
        Else
            Msg += " senza registrazione contabile"
        End If
        Msg += "  (" & Articolo.Value.ToString & ")"

        TaRigheMov.Dispose()
        TaRigheScad.Dispose()
        SettaNlDappertutto(db)
        ' The archived document is saved inside the transaction when ByteFattXmlNelDB is set,
        ' otherwise only after the commit at the next ArcDoc1.Salva call.
        If ByteFattXmlNelDB Then ArcDoc1.Salva(idA)
        db.TransactionCommit()


        If Not ByteFattXmlNelDB Then ArcDoc1.Salva(idA)

        db.UnLockTabella("articoli")
        TaInte.Dispose()

        MsgBox(Msg, MsgBoxStyle.Information, Me.Text)

        VideataIniziale(1)

        ' DataR keeps the date of a newly saved registration.
        If NuovoDoc Then DataR = Data.Value
        ' Rebuilds the protocol search text, e.g. 12 and "B" give "12/B", and reruns its key
        ' handler to reload the saved registration.
        NprotEst.Value = NProt.Value.ToString
        If Not Est.Value = "" Then
            NprotEst.Value += "/" + Est.Value
        End If

        NprotEst_zKeyUp1(Nothing, Nothing)


    End Sub
    Private Sub PElimina_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PElimina.Click
        If Not RigaAperta(FrameRigaScad, TaRigheScad, "scadenza", True) = 0 Then Exit Sub

        ' A stored registration is deleted and committed; a new, unsaved one is discarded by
        ' rolling back the transaction.
        If Not NuovoDoc Then
            If NoRegCont.Value = False Then
                ' The journal-print check applies only when the registration has accounting
                ' movements.
                If GiaStampSuGiornale(TaInte("Dt").Value, AnnoX.Value, False, Me.Text, db) Then Exit Sub
            End If
            If MsgBox("CONFERMA ELIMINAZIONE N.PROTOCOLLO " & NProt.Value.ToString & Est.Value, MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.No Then Exit Sub

            TaInte.Delete()

            ' Movements and due rows are removed by the Articolo in ArticoloX, together with the
            ' archived document, before the commit.
            db.Delete("movimenti", "Articolo", ArticoloX.Value)
            db.Delete("scadenze", "Articolo", ArticoloX.Value)
            ArcDoc1.Elimina()
            TaRigheMov.Dispose()
            TaRigheScad.Dispose()
            db.TransactionCommit()

        Else
            If Not MsgBox("Conferma eliminazione nuova registrazione", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, Me.Text) = MsgBoxResult.Yes Then Exit Sub
            TaRigheMov.Dispose()
            TaRigheScad.Dispose()
            db.TransactionRollback()
        End If

        TaInte.Dispose()
        NprotEst.Value = ""
        NprotX.Value = ""
        ' The deleted article code is kept so the reconciliation form can be refreshed after the
        ' fields are cleared.
        Dim ArtEliminato = ArticoloX.Value
        ArticoloX.Value = ""
        LabelDescrArt.zText = ""
        VideataIniziale(1)


        AggiornaFrmRiconNew(ArtEliminato, db)

    End Sub

    ''' <summary>
    ''' Replaces all movement rows of the current Articolo: one customer/supplier row per due row
    ''' plus one balancing contra row. With NoRegCont set the old rows are still deleted but none
    ''' are written.
    ''' </summary>
    Public Sub CreaMovimentiApertura()

        db.Execute("delete from movimenti where " & Ge.Cw("Articolo", "=", TaInte("Articolo").Value), True)

        Dim ImpoDare As Decimal
        Dim ImpoAvere As Decimal
        ' Positions continue from the highest stored Posi plus 10, and each row adds 10 more; e.g.
        ' a last Posi of 30 gives 40, so the first new row gets 50.
        Dim Posi As Integer = db.UltimoValore("movimenti", "Posi", New Object() {"Articolo", TaInte("Articolo").Value}, False) + 10

        Dim ImportoTotE As Decimal


        If NoRegCont.Value = False Then
            ' inserimenti scadenze clifor
            TaRigheScad.Refresh()
            Do While Not TaRigheScad.NoMatch
                ImportoTotE += TaRigheScad("importo").Value
                Posi += 10
                TaRigheMov.AddNew()
                TaRigheMov("Posi").Value = Posi
                TaRigheMov("posirigaiva").Value = 0
                TaRigheMov("CFP").Value = CFPInte.Value
                TaRigheMov("CONTO").Value = ContoInte.Value
                ' Each due row uses its own AP flag, while the contra row below uses the header's
                ' APX.
                DareAvereInserimScadenze("CLIFOR", TaRigheScad("IMPORTO").Value, TaRigheScad("AP").Value, ImpoDare, ImpoAvere)

                TaRigheMov("impodare").Value = ImpoDare
                TaRigheMov("impoavere").Value = ImpoAvere
                TaRigheMov("Rit").Value = ""
                ' Due-date rows are written with tiporiga 7 and the contra row with tiporiga 0.
                TaRigheMov("tiporiga").Value = 7

                TaRigheMov("descrizione").Value = "n.doc." & NDoc.Value & " del " & DtDoc.Value.date & " " & TaRigheScad("descrizione").Value

                TaRigheMov("CFPControp").Value = ""
                TaRigheMov("ContoControp").Value = ""
                TaRigheMov("DiversiControp").Value = True
                TaRigheMov("Articolo").Value = TaInte("Articolo").Value

                TaRigheMov.Update()

                TaRigheScad.MoveNext()

            Loop

            ' The contra row carries the sum of all due amounts and is skipped when that sum is
            ' zero.
            If Not ImportoTotE = 0 Then

                Posi += 10
                TaRigheMov.AddNew()
                TaRigheMov("Posi").Value = Posi
                TaRigheMov("CFP").Value = "P"
                TaRigheMov("Conto").Value = Contropartita.Value
                ' CONTROP inverts the CLIFOR side, so each contra row mirrors the due rows and the
                ' movement balances.
                DareAvereInserimScadenze("CONTROP", ImportoTotE, APX.Value, ImpoDare, ImpoAvere)


                TaRigheMov("impodare").Value = ImpoDare
                TaRigheMov("impoavere").Value = ImpoAvere
                TaRigheMov("tiporiga").Value = 0
                TaRigheMov("descrizione").Value = ""

                TaRigheMov("CFPControp").Value = ""
                TaRigheMov("ContoControp").Value = ""
                TaRigheMov("DiversiControp").Value = True
                TaRigheMov("Articolo").Value = TaInte("Articolo").Value

                TaRigheMov.Update()

            End If
        End If

        ' After the rows are written, CreaContropAutomaticheNuovo runs on TaRigheMov, then the
        ' movement grid is refreshed.
        CreaContropAutomaticheNuovo(TaRigheMov, True)

        GrigliaRigheMov.McRefresh1(False)

    End Sub

    ''' <summary>
    ''' Maps a signed amount to dare/avere by row kind and AP flag. CLIFOR with "P" puts 100 in
    ''' avere and -50 as 50 in dare; "A" does the reverse. CONTROP and ARROT invert CLIFOR, so "P"
    ''' puts 100 in dare. Any other kind or flag leaves both outputs as the caller passed them.
    ''' </summary>
    Public Sub DareAvereInserimScadenze(ByVal CLIFOR_CONTROP As String, ByVal Importo As Decimal, ByVal AP As String, ByRef impodare As Decimal, ByRef impoavere As Decimal)

        If CLIFOR_CONTROP = "CLIFOR" Then

            Select Case AP
                Case "P"
                    If Importo >= 0 Then
                        impoavere = Importo
                        impodare = 0
                    Else
                        impoavere = 0
                        impodare = Importo * -1
                    End If
                Case "A"
                    If Importo >= 0 Then
                        impoavere = 0
                        impodare = Importo
                    Else
                        impoavere = Importo * -1
                        impodare = 0
                    End If
            End Select
        End If

        If CLIFOR_CONTROP = "CONTROP" Or CLIFOR_CONTROP = "ARROT" Then

            Select Case AP
                Case "P"
                    If Importo >= 0 Then
                        impodare = Importo
                        impoavere = 0
                    Else
                        impodare = 0
                        impoavere = Importo * -1
                    End If
                Case "A"
                    If Importo >= 0 Then
                        impodare = 0
                        impoavere = Importo
                    Else
                        impodare = Importo * -1
                        impoavere = 0
                    End If
            End Select
        End If

    End Sub


    Private Sub CausaleArt_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles CausaleArt.Trovato

    End Sub

    Private Sub Contropartita_zBinocolo() Handles Contropartita.zBinocolo
        ContoZbinocolo(Contropartita, True)
    End Sub

    Private Sub Contropartita_zTrePtPremuto() Handles Contropartita.zTrePtPremuto
        ' Opens the account records with type "P", the same type used for the contra account check
        ' at save time.
        ApreAnagrafiche("P", Contropartita.Value, MdiParent)
    End Sub

    Private Sub ContoInte_zBinocolo() Handles ContoInte.zBinocolo
        ContoZbinocolo(ContoInte, True)
    End Sub

    Private Sub ContoInte_zTrePtPremuto() Handles ContoInte.zTrePtPremuto
        ' Uses the header's customer/supplier type so the account is opened in the matching
        ' records.
        ApreAnagrafiche(CFPInte.Value, ContoInte.Value, MdiParent)
    End Sub

    Private Sub Pagamento_zTrePtPremuto() Handles Pagamento.zTrePtPremuto
        ApreCodiciiPagamento(Pagamento.Value, MdiParent)
    End Sub

    Private Sub nlScad_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles nlScad.zLeave

    End Sub

    Private Sub TotDaPagare_Load(sender As Object, e As EventArgs) Handles TotDaPagare.Load

    End Sub

    Private Sub Contropartita_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles Contropartita.Trovato

    End Sub

    Private Sub TabNuovoApri_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabNuovoApri.Click

    End Sub

    Private Sub RegistrazManualeScadenze_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' On first display focus goes to the new-registration button.
        PNuovo.Focus()
    End Sub

    Private Sub TabControl1_Load(sender As Object, e As EventArgs) Handles TabControl1.Load

    End Sub

    Private Sub DataScad_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles DataScad.zLeave
        Dim S As Object
        S = DataScad.Value

    End Sub

End Class
