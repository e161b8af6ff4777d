''' <summary>
''' Keeps payment rows (table PAGAMENTI) that tie a registration, identified by Articolo and
''' movement position Posi, to due dates (table SCADENZE), and keeps the SCADENZE.SALDO flag in line
''' with them. RigaPagamentoScad carries one payment between the loader CaricaPagamentiDiPosi and
''' the writer ScriviPagamentiDiPosi, which validates each row with ValidaPagamentoSuScadenza before
''' replacing the stored rows. The SALDO flags this registration set must be reset first
''' (RipristinaSaldiPrimaDiRiscrivere or RipristinaSaldiInEliminazione), because
''' ApplicaSaldiDaPagamenti rejects a settling payment whose due date is already flagged as settled.
''' DeterminaApDaPagamenti and the rounding totals supply the side and amount that
''' AggiornaRigaArrotondamento writes as an automatic row in Movimenti.
''' </summary>
Public Class RigaPagamentoScad
    ''' <summary>
    ''' Key of the due date in SCADENZE (column nl); the code treats only values from 1 to 777777776
    ''' as a real due date.
    ''' </summary>
    Public NlScadenza As Long
    Public ArticoloFattPagata As Long
    Public ImportoPagato As Decimal
    ''' <summary>
    ''' Rounding amount; ValidaPagamentoSuScadenza accepts a nonzero value only when Saldo is True.
    ''' </summary>
    Public Arrot As Decimal
    Public Saldo As Boolean
    Public CFP As String
    Public Conto As String
    Public DescrizioneScad As String
    ''' <summary>
    ''' Amount still open on the due date after payments from other registrations; only
    ''' CaricaPagamentiDiPosi fills it, and validation compares against it.
    ''' </summary>
    Public Residuo As Decimal
End Class
''' <summary>
''' Funzioni di manutenzione dei pagamenti su scadenze.
''' </summary>
Public Module ScadenzePagamentiHelper

    ''' <summary>
    ''' Value written to Movimenti.tiporiga to mark the automatic rounding row, so
    ''' AggiornaRigaArrotondamento can find and delete it by that value.
    ''' </summary>
    Public Const TiporigaArrotPiuScad As Integer = 25
    Public Const DaFormPiuScad As Integer = 1

    Public Sub AssicuraCampoDaForm(db As MdbSQL.Mdb)
        Try
            ' The column is added only if COL_LENGTH reports it missing, so repeated calls do
            ' nothing; any exception is caught and discarded, so the caller gets no outcome.
            db.Execute("IF COL_LENGTH('dbo.Articoli','DaForm') IS NULL ALTER TABLE dbo.Articoli ADD [DaForm] [smallint] NULL", True)
        Catch ex As Exception

        End Try
    End Sub

    Public Function LeggeDaForm(db As MdbSQL.Mdb, Articolo As Long) As Integer
        LeggeDaForm = 0
        Try
            Dim riga As Object
            riga = db.RicTabN("Articoli", "DaForm", "Articolo", Articolo)
            If (riga Is Nothing) Then Return 0
            If IsDBNull(riga) Then Return 0
            ' Val reads the leading number of the text, so a value that does not start with digits
            ' gives 0; a missing row, DBNull or any exception also gives 0.
            LeggeDaForm = CInt(Val(riga.ToString))
        Catch ex As Exception
            LeggeDaForm = 0
        End Try
    End Function

    ''' <summary>
    ''' Maps the due date's CFP to a side: "C" gives "A", "F" gives "P", and anything else,
    ''' including an empty value, gives "" which callers treat as invalid.
    ''' </summary>
    Public Function ApDaCfp(cfp As String) As String
        If (cfp = "C") Then
            Return "A"
        ElseIf (cfp = "F") Then
            Return "P"
        Else
            Return ""
        End If
    End Function

    Public Function LeggePagatoPrecedente(db As MdbSQL.Mdb, NlScadenza As Long, ArticoloCorrente As Long) As Decimal
        LeggePagatoPrecedente = 0
        Dim RsP As MdbSQL.Recordset = New MdbSQL.Recordset
        Dim cg As New GeneralCls.GeneralCls
        ' Rows of the current registration are excluded, so editing a registration does not count
        ' its own earlier payments against the residual.
        RsP.Open(db, "select * from PAGAMENTI where " & cg.Cw("NLSCADENZA", "=", NlScadenza) & " and " & cg.Cw("Articolo", "<>", ArticoloCorrente))
        Do While Not RsP.NoMatch
            ' Rounding counts as paid: a row with 98 paid and 2 rounding reduces the due date by
            ' 100.
            LeggePagatoPrecedente += RsP.Field("importoPagato").value + RsP.Field("Arrot").value
            RsP.MoveNext()
        Loop
        RsP.Dispose()
    End Function

    ''' <summary>
    ''' Rules for one payment against residual R. Settling: paid plus rounding must equal R exactly
    ''' (R=100: 98+2 passes, 98+0 fails). Partial: rounding must be 0, paid must be positive and
    ''' strictly below R (R=100: 40 passes, 100 is refused with a request to tick settled, 120 is
    ''' refused as over the residual). Msg is set only on failure.
    ''' </summary>
    Public Function ValidaPagamentoSuScadenza(ImportoPagato As Decimal, Arrot As Decimal, _
                                          Residuo As Decimal, ASaldo As Boolean, ByRef Msg As String) As Boolean
        Msg = ""
        If ASaldo Then
            If (ImportoPagato + Arrot <> Residuo) Then
                Msg = "importo pagato+arrotondamento diverso da importo da saldare"
                Return False
            End If
        Else
            If (Arrot <> 0) Then
                Msg = "l'arrotondamento è valido solo se la scadenza è saldata"
                Return False
            End If
            If (ImportoPagato <= 0) Then
                Msg = "importo pagato non valido"
                Return False
            End If
            If (ImportoPagato = Residuo) Then
                Msg = "se l'importo pagato è uguale all'importo scadenza inserire spunta su 'scadenza saldata'"
                Return False
            End If
            If (ImportoPagato > Residuo) Then
                Msg = "importo pagato superiore al residuo della scadenza"
                Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Default-side split for side "A": a positive amount goes to Avere, a negative one to Dare as
    ''' its absolute value; side "P" is the mirror. With "A" and -50 the result is Dare 50, Avere 0.
    ''' Any other side leaves both zero.
    ''' </summary>
    Public Sub DareAvereDefaultDaAp(AP As String, Importo As Decimal, ByRef ImpoDare As Decimal, ByRef ImpoAvere As Decimal)
        ImpoDare = 0
        ImpoAvere = 0
        If (AP = "A") Then
            If Importo >= 0 Then
                ImpoAvere = Importo
            Else
                ImpoDare = Importo * -1
            End If
        ElseIf (AP = "P") Then
            If Importo >= 0 Then
                ImpoDare = Importo
            Else
                ImpoAvere = Importo * -1
            End If
        End If
    End Sub
    
    ''' <summary>
    ''' Counterpart split, the exact mirror of DareAvereDefaultDaAp: with "A" and 2 the result is
    ''' Dare 2, Avere 0; with "P" and 2 it is Avere 2. Any other side leaves both zero.
    ''' </summary>
    Public Sub DareAvereContropDaAp(AP As String, Importo As Decimal, ByRef ImpoDare As Decimal, ByRef ImpoAvere As Decimal)
        ImpoDare = 0
        ImpoAvere = 0
        If (AP = "A") Then
            If Importo >= 0 Then
                ImpoDare = Importo
            Else
                ImpoAvere = Importo * -1
            End If
        ElseIf (AP = "P") Then
            If Importo >= 0 Then
                ImpoAvere = Importo
            Else
                ImpoDare = Importo * -1
            End If
        End If
    End Sub


    ' ============================================================================
    '  GESTIONE SALDI SCADENZE DA TABELLA PAGAMENTI
    ' ============================================================================
    ' La tabella PAGAMENTI (campo SALDO) è la fonte del saldo delle scadenze.
    ' L'aggiornamento del campo SALDO nella tabella SCADENZE è centralizzato
    ' in questo modulo.

    ''' <summary>
    ''' Azzera il campo SALDO su tutte le scadenze alle quali punta la registrazione
    ''' (i nlScadenza associati ai pagamenti della registrazione). Serve a evitare
    ''' lo stato "saldata a metà" prima della riscrittura dei pagamenti.
    ''' </summary>
    ''' <param name="db">Database</param>
    ''' <param name="Articolo">Articolo della registrazione</param>
    ''' <returns>True se è andato tutto bene</returns>
    Public Function RipristinaSaldiPrimaDiRiscrivere(db As MdbSQL.Mdb, Articolo As Long, ByRef MsgErr As String) As Boolean
        MsgErr = ""
        Dim cg As New GeneralCls.GeneralCls

        ' Primo passaggio: VERIFICA. Se trova un pagamento in acconto su una scadenza
        ' che risulta già saldata, ferma tutto e restituisce l'errore.
        Dim RsC As New MdbSQL.Recordset
        ' The check pass finishes over every row before anything is written, so a refusal leaves
        ' SCADENZE unchanged.
        RsC.Open(db, "select * from Pagamenti where " & cg.Cw("Articolo", "=", Articolo) & " order by posi")
        Do While Not RsC.NoMatch
            Dim NlCtrl As Long = RsC.Field("nlScadenza").Value
            ' Only partial payments (Saldo False) on a valid key are checked; if their due date is
            ' already flagged settled, the registration is refused.
            If (NlCtrl > 0 AndAlso NlCtrl < 777777777) AndAlso RsC.Field("Saldo").Value = False Then
                If CBool(db.RicTabN("Scadenze", "Saldo", "nl", NlCtrl)) Then
                    MsgErr = "non è possibile modificare/eliminare un pagamento in acconto su scadenze che risultano già saldate"
                    RsC.Dispose()
                    Return False
                End If
            End If
            RsC.MoveNext()
        Loop
        RsC.Dispose()

        ' Secondo passaggio: AZZERAMENTO del saldo delle scadenze saldate dalla registrazione.
        Dim Rs As New MdbSQL.Recordset
        Rs.Open(db, "select * from Pagamenti where " & cg.Cw("Articolo", "=", Articolo) & " order by posi")
        Do While Not Rs.NoMatch
            Dim Nl As Long = Rs.Field("nlScadenza").Value
            ' Only settling rows reset the flag; rows with an out-of-range key or a due date that
            ' no longer exists are skipped without error.
            If (Nl > 0 AndAlso Nl < 777777777) AndAlso Rs.Field("Saldo").Value = True Then
                Dim RsS As New MdbSQL.Recordset
                RsS.Open(db, "select * from SCADENZE where " & cg.Cw("NL", "=", Nl))
                If Not RsS.NoMatch Then
                    RsS.Field("SALDO").Value = False
                    RsS.Update()
                End If
                RsS.Dispose()
            End If
            Rs.MoveNext()
        Loop
        Rs.Dispose()
        Return True
    End Function
    
    ''' <summary>
    ''' Aggiorna il campo SALDO sulle scadenze leggendolo dalla tabella PAGAMENTI di questa registrazione.
    ''' </summary>
    Public Function ApplicaSaldiDaPagamenti(db As MdbSQL.Mdb, Articolo As Long, ByRef MsgErr As String) As Boolean
        MsgErr = ""
        Dim cg As New GeneralCls.GeneralCls
        Dim Rs As New MdbSQL.Recordset
        Rs.Open(db, "select * from Pagamenti where " & cg.Cw("Articolo", "=", Articolo) & " order by posi")
        Do While Not Rs.NoMatch
            Dim Nl As Long = Rs.Field("nlScadenza").Value
            ' Unlike the reset passes, an out-of-range key or a missing due date is an error here;
            ' processing stops at the first failing row and rows already handled keep their
            ' update.
            If (Nl <= 0 OrElse Nl >= 777777777) Then
                MsgErr = "Pagamento con nlScadenza non valido (nl=" & Nl.ToString & ")"
                Rs.Dispose()
                Return False
            End If
            Dim RsS As New MdbSQL.Recordset
            RsS.Open(db, "select * from SCADENZE where " & cg.Cw("NL", "=", Nl))
            If RsS.NoMatch Then
                MsgErr = "Scadenza nl=" & Nl.ToString & " non trovata: impossibile aggiornare il saldo"
                RsS.Dispose()
                Rs.Dispose()
                Return False
            End If
            Dim Saldata As Boolean = Rs.Field("Saldo").Value
            ' Un pagamento in saldo non dovrebbe trovare la scadenza già saldata da un'altra
            ' registrazione, è sempre un errore di integrità da segnalare.
            If Saldata AndAlso CBool(RsS.Field("SALDO").Value) Then
                MsgErr = "La scadenza nl=" & Nl.ToString & " risulta già saldata da un'altra registrazione"
                RsS.Dispose()
                Rs.Dispose()
                Return False
            End If
            ' A partial row writes False and a settling row writes True, so the flag follows this
            ' registration's payment on that due date.
            RsS.Field("SALDO").Value = Saldata
            RsS.Update()
            RsS.Dispose()
            Rs.MoveNext()
        Loop
        Rs.Dispose()
        Return True
    End Function

    ''' <summary>
    ''' Prima di eliminare la registrazione: ripristina il SALDO = False sulle scadenze
    ''' alle quali puntava, così tornano da pagare.
    ''' </summary>
    Public Function RipristinaSaldiInEliminazione(db As MdbSQL.Mdb, Articolo As Long, ByRef MsgErr As String) As Boolean
        ' Same check and reset as RipristinaSaldiPrimaDiRiscrivere, with a deletion-specific
        ' message: partial payments on settled due dates block the deletion, and settling rows
        ' have their due date set back to unsettled.
        MsgErr = ""
        Dim cg As New GeneralCls.GeneralCls

        ' Primo passaggio: VERIFICA. Se trova un pagamento in acconto su una scadenza
        ' che risulta già saldata, ferma tutto e restituisce l'errore.
        Dim RsC As New MdbSQL.Recordset
        RsC.Open(db, "select * from Pagamenti where " & cg.Cw("Articolo", "=", Articolo) & " order by posi")
        Do While Not RsC.NoMatch
            Dim NlCtrl As Long = RsC.Field("nlScadenza").Value
            If (NlCtrl > 0 AndAlso NlCtrl < 777777777) AndAlso RsC.Field("Saldo").Value = False Then
                If CBool(db.RicTabN("Scadenze", "Saldo", "nl", NlCtrl)) Then
                    MsgErr = "non è possibile eliminare un pagamento in acconto su scadenze che sono saldate"
                    RsC.Dispose()
                    Return False
                End If
            End If
            RsC.MoveNext()
        Loop
        RsC.Dispose()

        ' Secondo passaggio: RIPRISTINO del saldo delle scadenze saldate dalla registrazione.
        Dim Rs As New MdbSQL.Recordset
        Rs.Open(db, "select * from Pagamenti where " & cg.Cw("Articolo", "=", Articolo) & " order by posi")
        Do While Not Rs.NoMatch
            Dim Nl As Long = Rs.Field("nlScadenza").Value
            If (Nl > 0 AndAlso Nl < 777777777) AndAlso Rs.Field("Saldo").Value = True Then
                Dim RsS As New MdbSQL.Recordset
                RsS.Open(db, "select * from SCADENZE where " & cg.Cw("NL", "=", Nl))
                If Not RsS.NoMatch Then
                    RsS.Field("SALDO").Value = False
                    RsS.Update()
                End If
                RsS.Dispose()
            End If
            Rs.MoveNext()
        Loop
        Rs.Dispose()
        Return True
    End Function

    ''' <summary>
    ''' Legge dalla tabella Pagamenti il totale pagato e il totale arrotondamenti
    ''' esistenti sul movimento (identificato da Articolo + Posi).
    ''' </summary>
    Public Function TotalePagatoEArrotSuPosi(db As MdbSQL.Mdb, Articolo As Long, Posi As Integer, _
                                             ByRef TotPagato As Decimal, ByRef TotArrot As Decimal) As Boolean
        ' Totals start at zero, so a position with no payment rows returns 0 and 0; the function
        ' always returns True.
        TotPagato = 0
        TotArrot = 0
        Dim cg As New GeneralCls.GeneralCls
        Dim Rs As New MdbSQL.Recordset
        Rs.Open(db, "select * from Pagamenti where " & cg.Cw("Articolo", "=", Articolo) & " and " & cg.Cw("Posi", "=", Posi))
        Do While Not Rs.NoMatch
            TotPagato += Rs.Field("ImportoPagato").Value
            TotArrot += Rs.Field("Arrot").Value
            Rs.MoveNext()
        Loop
        Rs.Dispose()
        Return True
    End Function

    ''' <summary>
    ''' Totale degli arrotondamenti già registrati in tutte le righe pagamento di una registrazione.
    ''' </summary>
    Public Function TotaleArrotRegistrazione(db As MdbSQL.Mdb, Articolo As Long) As Decimal
        TotaleArrotRegistrazione = 0
        Dim cg As New GeneralCls.GeneralCls
        Dim Rs As New MdbSQL.Recordset
        Rs.Open(db, "select * from Pagamenti where " & cg.Cw("Articolo", "=", Articolo))
        Do While Not Rs.NoMatch
            ' Sums rounding over every position of the registration, unlike
            ' TotalePagatoEArrotSuPosi which filters by Posi.
            TotaleArrotRegistrazione += Rs.Field("Arrot").Value
            Rs.MoveNext()
        Loop
        Rs.Dispose()
    End Function

    ''' <summary>
    ''' Dalle scadenze referenziate nei pagamenti determina l'AP della riga arrotondamento.
    ''' Non permette di mescolare scadenze attive e passive nella stessa registrazione.
    ''' </summary>
    Public Function DeterminaApDaPagamenti(db As MdbSQL.Mdb, Articolo As Long, ByRef AP As String, ByRef MsgErr As String) As Boolean
        AP = ""
        MsgErr = ""
        Dim cg As New GeneralCls.GeneralCls
        Dim Rs As New MdbSQL.Recordset
        Rs.Open(db, "select * from Pagamenti where " & cg.Cw("Articolo", "=", Articolo))
        Do While Not Rs.NoMatch
            Dim Nl As Long = Rs.Field("nlScadenza").Value
            ' Rows with an out-of-range key take no part in choosing the side.
            If (Nl > 0 AndAlso Nl < 777777777) Then
                Dim Ap2 As String = ApDaCfp(db.RicTabN("Scadenze", "CFP", "nl", Nl))
                If Ap2 = "" Then
                    MsgErr = "CFP non valido sulla scadenza nl=" & Nl.ToString
                    Rs.Dispose()
                    Return False
                End If
                ' The first valid due date fixes AP and each later one must match: CFP "C","C"
                ' gives "A", while "C" then "F" is refused as mixing.
                If AP = "" Then
                    AP = Ap2
                ElseIf AP <> Ap2 Then
                    MsgErr = "Nella stessa registrazione non è consentito mescolare scadenze attive (clienti) e passive (fornitori)."
                    Rs.Dispose()
                    Return False
                End If
            End If
            Rs.MoveNext()
        Loop
        Rs.Dispose()
        ' Also fails when there are no rows or all keys are out of range, since AP is then still
        ' empty.
        If AP = "" Then
            MsgErr = "non è stata selezionata alcuna scadenza"
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Aggiorna o cancella la riga arrotondamento automatico (TiporigaArrotPiuScad=25)
    ''' scrivendo direttamente su Movimenti.
    ''' </summary>
    Public Sub AggiornaRigaArrotondamento(db As MdbSQL.Mdb, _
                                          TaRigheMov As MdbSQL.Recordset, _
                                          Articolo As Long, _
                                          Anno As Integer, _
                                          ContoArrot As String, _
                                          TotArrot As Decimal, _
                                          AP As String)
        Dim cg As New GeneralCls.GeneralCls
        ' The old rounding row is always removed first, so at most one row of this type remains
        ' per registration after the call.
        db.Execute("delete from Movimenti where " & cg.Cw("Articolo", "=", Articolo) & _
            " and tiporiga=" & TiporigaArrotPiuScad.ToString, True)
        ' Refresh keeps the caller's recordset from still holding the row just deleted before
        ' AddNew.
        TaRigheMov.Refresh()
        ' A zero total stops after the deletion, leaving no rounding row.
        If TotArrot <> 0 Then
            Dim ImpoDare As Decimal
            Dim ImpoAvere As Decimal
            ' The counterpart split is used, so the rounding lands opposite the due dates' default
            ' side; AP other than "A" or "P" would give a row with both amounts zero.
            DareAvereContropDaAp(AP, TotArrot, ImpoDare, ImpoAvere)
            ' The new row goes after the last existing position: a last Posi of 30 gives 40.
            Dim Posi As Integer = CInt(db.UltimoValore("Movimenti", "Posi", New Object() {"Articolo", Articolo}, False)) + 10
            TaRigheMov.AddNew()
            TaRigheMov.Field("Articolo").Value = Articolo
            TaRigheMov.Field("Anno").Value = Anno
            TaRigheMov.Field("Posi").Value = Posi
            TaRigheMov.Field("CFP").Value = "P"
            TaRigheMov.Field("Conto").Value = ContoArrot
            TaRigheMov.Field("ImpoDare").Value = ImpoDare
            TaRigheMov.Field("ImpoAvere").Value = ImpoAvere
            TaRigheMov.Field("tiporiga").Value = TiporigaArrotPiuScad
            TaRigheMov.Field("Descrizione").Value = "Arrotondamento su scadenze"
            TaRigheMov.Field("CFPControp").Value = ""
            TaRigheMov.Field("ContoControp").Value = ""
            TaRigheMov.Field("DiversiControp").Value = True
            TaRigheMov.Update()
        End If
    End Sub


    ''' <summary>
    ''' Legge dalla tabella PAGAMENTI le righe relative al movimento con posizione Posi,
    ''' e per ciascuna riga calcola anche il residuo della scadenza al netto dei pagamenti
    ''' registrati su di essa da altre registrazioni.
    ''' </summary>
    Public Function CaricaPagamentiDiPosi(db As MdbSQL.Mdb, Articolo As Long, Posi As Integer) As List(Of RigaPagamentoScad)
        Dim Risultato As New List(Of RigaPagamentoScad)
        Dim cg As New GeneralCls.GeneralCls
        Dim Rs As New MdbSQL.Recordset
        Rs.Open(db, "select * from Pagamenti where " & cg.Cw("Articolo", "=", Articolo) & " and " & cg.Cw("Posi", "=", Posi) & " order by ID")
        Do While Not Rs.NoMatch
            Dim riga As New RigaPagamentoScad
            riga.NlScadenza = Rs.Field("nlScadenza").Value
            riga.ArticoloFattPagata = CLng(Val(Rs.Field("ArticoloFattPagata").Value.ToString))
            riga.ImportoPagato = Rs.Field("ImportoPagato").Value
            riga.Arrot = Rs.Field("Arrot").Value
            riga.Saldo = Rs.Field("Saldo").Value
            ' Rows with an out-of-range key are still returned, but CFP, Conto and DescrizioneScad
            ' stay unset and Residuo stays 0.
            If riga.NlScadenza > 0 AndAlso riga.NlScadenza < 777777777 Then
                riga.CFP = db.RicTabN("Scadenze", "CFP", "nl", riga.NlScadenza)
                riga.Conto = db.RicTabN("Scadenze", "Conto", "nl", riga.NlScadenza)
                riga.DescrizioneScad = db.RicTabN("Scadenze", "Descrizione", "nl", riga.NlScadenza)
                Dim Importo As Decimal = db.RicTabN("Scadenze", "Importo", "nl", riga.NlScadenza)
                ' Residual excludes this registration's own payments: due date 1000 with 300 paid
                ' plus 0 rounding elsewhere gives 700.
                riga.Residuo = Importo - LeggePagatoPrecedente(db, riga.NlScadenza, Articolo)
            End If
            Risultato.Add(riga)
            Rs.MoveNext()
        Loop
        Rs.Dispose()
        Return Risultato
    End Function

    ''' <summary>
    ''' Scrive nella tabella PAGAMENTI le righe relative al movimento con posizione Posi,
    ''' dopo averle validate.
    ''' </summary>
    Public Function ScriviPagamentiDiPosi(db As MdbSQL.Mdb, Articolo As Long, Anno As Integer, Posi As Integer, _
                                          selezione As List(Of RigaPagamentoScad), _
                                          ByRef MsgErr As String) As Boolean
        MsgErr = ""
        Dim cg As New GeneralCls.GeneralCls
        ' Verifica di coerenza prima di scrivere su Pagamenti
        For Each Riga As RigaPagamentoScad In selezione
            Dim Msg As String = ""
            If Not ValidaPagamentoSuScadenza(Riga.ImportoPagato, Riga.Arrot, Riga.Residuo, Riga.Saldo, Msg) Then
                MsgErr = "Scadenza nl=" & Riga.NlScadenza.ToString & ": " & Msg
                Return False
            End If
            If Riga.NlScadenza <= 0 OrElse Riga.NlScadenza >= 777777777 Then
                MsgErr = "nlScadenza non valido"
                Return False
            End If
            If Not db.Esiste("Scadenze", "nl", Riga.NlScadenza) Then
                MsgErr = "Scadenza nl=" & Riga.NlScadenza.ToString & " inesistente"
                Return False
            End If
        Next
        ' Existing rows of this position are replaced wholesale; an empty selection only deletes
        ' them. SCADENZE.SALDO is not touched here, so the reset and apply steps must surround
        ' this call.
        db.Execute("delete from Pagamenti where " & cg.Cw("Articolo", "=", Articolo) & " and " & cg.Cw("Posi", "=", Posi), True)
        Dim RsPag As New MdbSQL.Recordset
        ' The condition matches no rows, giving an empty recordset used only to append the new
        ' rows.
        RsPag.Open(db, "select * from Pagamenti where 1=0")
        For Each Riga As RigaPagamentoScad In selezione
            RsPag.AddNew()
            RsPag.Field("Articolo").Value = Articolo
            RsPag.Field("Anno").Value = Anno
            RsPag.Field("Posi").Value = Posi
            RsPag.Field("ImportoPagato").Value = Riga.ImportoPagato
            RsPag.Field("Arrot").Value = Riga.Arrot
            RsPag.Field("Saldo").Value = Riga.Saldo
            RsPag.Field("nlScadenza").Value = Riga.NlScadenza
            RsPag.Field("ArticoloFattPagata").Value = Riga.ArticoloFattPagata
            RsPag.Update()
        Next
        RsPag.Dispose()
        Return True
    End Function


End Module
