' Validates and saves one body row of the invoice-entry form, and applies the lot checks and the
' lot-row limit for a document type. FunzConfermaRigaCorpo first runs every check on the row's
' controls and keeps a single error flag, then saves the row and its management-data record only
' if no check failed. It returns the saved row id, or 0 when the row was rejected. VerificheLotti
' performs lot checks that depend on the load/unload value CS. SegnalaOltre10RigheConLotto counts
' the lot rows already stored for the current document type and blocks or warns near a limit.
Imports TalreDor.FunzioniComuni
Imports MdbSQL.modMdbSQL
Imports Extensions.Convert
Imports Extensions.ConvStringToNum

Partial Public Class RegFatture
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Every check below can only set RigaImpostataInErrore to True and never back to False, so one
    ''' failure makes the function return 0 without saving. MsgRest collects a text of every failure
    ''' and comes back through ByRef.
    ''' </summary>
    Friend Function FunzConfermaRigaCorpo(Optional Scritta As String = "", Optional NoVerifLottiSeScarOrdCli As Boolean = False, Optional ByRef MsgRest As String = "", Optional NoAggListino As Boolean = False, Optional NoMsgLettIntento As Boolean = False) As Long
        Dim RigaImpostataInErrore As Boolean = False

        ' A non-empty Scritta is used as a prefix for every message, so a line feed is added here
        ' to put the caller's heading on its own line.
        If Scritta <> "" Then Scritta &= ControlChars.Lf

        ' The lot checks supply the starting error state, and the checks that follow can only add
        ' failures to it.
        RigaImpostataInErrore = VerificheLottiNew(CodiceRigaCorpo.Value,
                       QuantitaCorpo.Value,
                       LottoCorpo.Value,
                       NLlottoScar.Value,
                       CSCorpo.Value,
                       NuovoDoc,
                       pSelezioneLotto,
                       Me, EN, db,
                       Scritta,
                       NoVerifLottiSeScarOrdCli
                       )


        ' The amount is recalculated from quantity, price and the three discounts before any check
        ' reads ImportoCorpo, because the withholding, VAT and commission rules below depend on
        ' it.
        ImportoCorpo.Value = CalcolaImporto(QuantitaCorpo.Value,
                                            PrezzoCorpo.Value,
                                            Sc1Corpo.Value,
                                            Sc2Corpo.Value,
                                            Sc3Corpo.Value,
                                            ImportoScCorpo.Value)

        ' Both the position typed in and the Posi value of the current record are passed, so the
        ' duplicate check can tell the row apart from another row at the same position.
        If TaRigheCorpo.VerificaPosiDoppia(PosiCorpo.Value, TaRigheCorpo.Field("Posi").Value) Then RigaImpostataInErrore = True

        If VerificaCheNonSiaUnContoIva(CfpCorpo.Value, ContoCorpo, db) Then RigaImpostataInErrore = True

        ' The account, VAT and withholding checks in this block run only for rows with a non-zero
        ' amount, and the VAT code and account must exist only when TipoRiva is set.
        If ImportoCorpo.Value <> 0 Then

            If TipoRiva <> "" Then

                If Not db.Esiste("codiciiva", "cod", CodIvaCorpo.Value) Then
                    MsgRest &= ControlChars.CrLf & "manca codice iva " & CodIvaCorpo.Value
                    MsgBlu(CodIvaCorpo, Scritta & "manca codice iva", Me, 0, 0)
                    RigaImpostataInErrore = True
                End If

                If Not EsisteConto(CfpCorpo.Value, ContoCorpo, db, Me, 0, 0, False) Then
                    MsgRest &= ControlChars.CrLf & "manca contropartita " & CfpCorpo.Value & ContoCorpo.Value
                    MsgBlu(ContoCorpo, Scritta & "manca contropartita", Me, 0, 0)
                    RigaImpostataInErrore = True
                End If
            End If

            ' The two withholding slots, A and B, are stored in three dictionaries with the same
            ' keys, so one loop can check code, amount and account for both. The key also picks
            ' which control MsgBlu highlights.
            Dim TipiRit As New Dictionary(Of String, String)

            Dim CodRit As String
            Dim ImpRit As Decimal
            Dim ContoRit As Object

            TipiRit.Add("A", RitACorpo.Value)
            TipiRit.Add("B", RitBCorpo.Value)

            Dim ImportoRitenuta As New Dictionary(Of String, Decimal)

            Dim ContoRitenuta As New Dictionary(Of String, Object)

            ImportoRitenuta.Add("A", ImpRitACorpo.Value)
            ImportoRitenuta.Add("B", ImpRitBCorpo.Value)

            ContoRitenuta.Add("A", ContoRitACorpo)
            ContoRitenuta.Add("B", ContoRitBCorpo)

            For Each key In TipiRit.Keys

                CodRit = TipiRit(key)
                ImpRit = ImportoRitenuta(key)
                ContoRit = ContoRitenuta(key)

                If CodRit <> "" Then
                    If Not db.Esiste("ritenute", "cod", CodRit) Then
                        MsgRest &= vbCrLf & "codice ritenuta " & CodRit & " non esistente"
                        MsgBlu(If(key = "A", RitACorpo, RitBCorpo), Scritta & "codice ritenuta non esistente", Me, 0, 0)
                        RigaImpostataInErrore = True
                    Else
                        ' Register type "01" accepts only withholding codes that have a
                        ' DescrPerFat value, and type "03" accepts only codes without one. Any
                        ' other register type skips this check.
                        Select Case TipoRiva
                            Case "01"
                                If db.RicTabN("ritenute", "DescrPerFat", "cod", CodRit) = "" Then
                                    MsgRest &= vbCrLf & "codice ritenuta " & CodRit & " non adatto per registro iva di tipo " & TipoRiva
                                    MsgBlu(If(key = "A", RitACorpo, RitBCorpo), Scritta & "codice ritenuta " & CodRit & " non adatto per registro iva di tipo " & TipoRiva, Me, 0, 0)
                                    RigaImpostataInErrore = True
                                End If
                            Case "03"
                                If db.RicTabN("ritenute", "DescrPerFat", "cod", CodRit) <> "" Then
                                    MsgRest &= vbCrLf & "codice ritenuta " & CodRit & " non adatto per registro iva di tipo " & TipoRiva
                                    MsgBlu(If(key = "A", RitACorpo, RitBCorpo), Scritta & "codice ritenuta " & CodRit & " non adatto per registro iva di tipo " & TipoRiva, Me, 0, 0)
                                    RigaImpostataInErrore = True
                                End If
                        End Select
                    End If
                End If
                ' An amount with no withholding code is rejected on its own, whatever the lookup
                ' above found.
                If CodRit = "" AndAlso ImpRit <> 0 Then
                    MsgRest &= vbCrLf & "se si inserisce l'importo ritenuta bisogna anche inserire il codice ritenuta"
                    MsgBlu(If(key = "A", ImpRitACorpo, ImpRitBCorpo), Scritta & "se si inserisce l'importo ritenuta bisogna anche inserire il codice ritenuta", Me, 0, 0)
                    RigaImpostataInErrore = True
                End If
                ' Both branches require the account under "P" to exist. The SplitPay flag of the
                ' withholding code changes only the message shown.
                If ImpRit <> 0 And TipoRiva <> "" Then

                    If db.RicTabN("Ritenute", "SplitPay", "Cod", CodRit) = False Then
                        If Not EsisteConto("P", ContoRit, db, Me, 0, 0, False) Then
                            MsgRest &= vbCrLf & "se si inserisce l'importo ritenuta " & key & " bisogna anche inserire la contropartita"
                            MsgBlu(ContoRit, Scritta & "se si inserisce l'importo ritenuta " & key & " bisogna anche inserire la contropartita", Me, 0, 0)
                            RigaImpostataInErrore = True
                        End If
                    Else
                        If Not EsisteConto("P", ContoRit, db, Me, 0, 0, False) Then
                            MsgRest &= vbCrLf & "bisogna anche inserire la contropartita iva split payment"
                            MsgBlu(ContoRit, Scritta & "bisogna anche inserire la contropartita iva split payment", Me, 0, 0)
                            RigaImpostataInErrore = True
                        End If
                    End If


                End If

            Next

        End If

        ' With a zero amount, any withholding amount in slot 1 or 2 is an error, because there is
        ' nothing to withhold from.
        If ImportoCorpo.Value = 0 Then

            If ImpRitACorpo.Value <> 0 Then
                MsgRest &= vbCrLf & "se si inserisce l'importo ritenuta 1 bisogna anche inserire quantità e prezzo"
                MsgBlu(ImpRitACorpo, Scritta & "se si inserisce l'importo ritenuta 1 bisogna anche inserire quantità e prezzo", Me, 0, 0)
                RigaImpostataInErrore = True
            End If

            If ImpRitBCorpo.Value <> 0 Then
                MsgRest &= vbCrLf & "se si inserisce l'importo ritenuta 2 bisogna anche inserire quantità e prezzo"
                MsgBlu(ImpRitBCorpo, Scritta & "se si inserisce l'importo ritenuta 2 bisogna anche inserire quantità e prezzo", Me, 0, 0)
                RigaImpostataInErrore = True
            End If

        End If

        ' A row marked as VAT-only needs a VAT code with a non-zero rate and a zero non-deductible
        ' rate.
        If SolaIva.Value = True Then

            If db.RicTabN("codiciiva", "perc", "cod", CodIvaCorpo.Value) = 0 Then
                MsgRest &= vbCrLf & "con la spunta nella casella 'solo iva' non si può manca un codice iva con % = 0 "
                MsgBlu(CodIvaCorpo, Scritta & "con la spunta nella casella 'solo iva' non si può manca un codice iva con % = 0 ", Me, 0, 0)
                RigaImpostataInErrore = True
            End If

            If db.RicTabN("codiciiva", "percind", "cod", CodIvaCorpo.Value) <> 0 Then
                MsgRest &= vbCrLf & "con la spunta nella casella 'solo iva' non si può manca un codice iva con % indetraibile"
                MsgBlu(CodIvaCorpo, Scritta & "con la spunta nella casella 'solo iva' non si può manca un codice iva con % indetraibile", Me, 0, 0)
                RigaImpostataInErrore = True
            End If

        End If

        ' The withholding amounts entered are compared with the ones CalcoloRitenutaN computes,
        ' and this comparison is skipped for split-payment registers. A mismatch only asks the
        ' user. No is the default button, and answering anything but Yes marks the row as wrong.
        ' For example, an entered 20.00 against a computed 19.50 shows the prompt.
        If ImportoCorpo.Value <> 0 And Not RivaSplitPayment Then
            Dim Ritenuta As Decimal = CalcoloRitenutaN(ImportoCorpo.Value, RitACorpo.Value, db)
            If ImpRitACorpo.Value <> Ritenuta Then
                MsgRest &= "importo ritenuta " & RitACorpo.Value & " errato, proseguo ugualmente ?"
                If MsgBox(Scritta & "importo ritenuta " & RitACorpo.Value & " errato, proseguo ugualmente ?", MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then
                    MsgRest &= "       NO"
                    RigaImpostataInErrore = True
                End If
            End If
            Ritenuta = CalcoloRitenutaN(ImportoCorpo.Value, RitBCorpo.Value, db)
            If ImpRitBCorpo.Value <> Ritenuta Then
                MsgRest &= "importo ritenuta " & RitBCorpo.Value & " errato, proseguo ugualmente ?"
                If MsgBox(Scritta & "importo ritenuta " & RitBCorpo.Value & " errato, proseguo ugualmente ?", MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then
                    MsgRest &= "       NO"
                    RigaImpostataInErrore = True
                End If
            End If
        End If

        ' This applies only to new rows with a quantity on document types c-FF or c-FA. A VAT code
        ' with nature N3.5 tries to load the letter-of-intent details into the management data,
        ' unless the first management field already holds "INTENTO".
        If QuantitaCorpo.Value <> 0 AndAlso NuovaRigaCorpo Then
            If TipoLogiaDoc = "c-FF" OrElse TipoLogiaDoc = "c-FA" Then
                If CStr(db.RicTabN("CodiciIva", "Natura", "Cod", CodIvaCorpo.Value)) = "N3.5" AndAlso ADG_TipoDato1.Value <> "INTENTO" Then
                    If Not CaricaLetteraIntento() Then
                        MsgRest &= "Impossibile inserire lettera d'intento: proseguo ugualmente ?"
                        If MsgBox(Scritta & "Impossibile inserire lettera d'intento: proseguo ugualmente ?", MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then
                            MsgRest &= "       NO"
                            RigaImpostataInErrore = True
                        End If
                    Else
                        ' The confirmation is not shown when the caller asks for silence or while
                        ' an automatic operation is running, so batch runs are not interrupted.
                        If Not NoMsgLettIntento AndAlso OperazAutomInCorso = 0 Then MsgBox("Estremi lettera d'intento inseriti in 'Altri dati gestionali'", MsgBoxStyle.Information)
                    End If
                End If
            End If
        End If

        ' For these two PivaDitta values, and only on document types c-FF or c-FA, an extra
        ' management-data loader runs for each confirmed row.
        Select Case PivaDitta
            Case "03740811207"
                If TipoLogiaDoc = "c-FF" Or TipoLogiaDoc = "c-FA" Then
                    CaricaADGUnipol()
                End If
            Case "01971010184"
                If TipoLogiaDoc = "c-FF" Or TipoLogiaDoc = "c-FA" Then
                    CaricaADGpiva01971010184()
                End If
        End Select

        ' The description is upper-cased first, so "bollo virtuale" in any case matches and clears
        ' the commission. These resets run before the error return, so the controls change even
        ' when the row is rejected.
        If InStr(DescrizioneCorpo.Value.ToUpper, "BOLLO VIRTUALE") > 0 OrElse InStr(DescrizioneCorpo.Value.ToUpper, "-BOLLO") > 0 Then ProvvCorpo.Value = 0

        If ImportoCorpo.Value = 0 Then
            ProvvCorpo.Value = 0
        End If

        ' 0 is the rejection result, and nothing has been written to the database up to this
        ' point.
        If RigaImpostataInErrore Then Return 0

        ' The price list is updated only for rows that are not excluded, outside automatic
        ' operations and when the caller allows it. It then runs for new rows, or for every row
        ' when UtenteFunzioniPersonalizzate is "42875".
        If Not Escludo.Value AndAlso OperazAutomInCorso = 0 AndAlso Not NoAggListino Then
            If NuovaRigaCorpo OrElse UtenteFunzioniPersonalizzate = "42875" Then AggiornaListino(UtenteFunzioniPersonalizzate)
        End If

        ' The row takes its Articolo value from the header record before the form values are
        ' copied in and saved.
        TaRigheCorpo.Field("Articolo").Value = TaInte.Field("Articolo").Value

        TaRigheCorpo.AggiornaDati(Me)

        ' The id returned by Update is the link key for the management-data row and the function's
        ' result.
        Dim IdRF As Long = TaRigheCorpo.Update

        ' If any of the three management fields has a value, the ADG_R record linked to the row is
        ' created or updated. If all three are empty, an existing linked record is deleted.
        If ADG_TipoDato1.Value <> "" OrElse ADG_TipoDato2.Value <> "" OrElse ADG_TipoDato3.Value <> "" Then 'Dati gestionali

            ' AddNew is called only when no linked record exists. Otherwise the record currently
            ' loaded in TaRigheADG is overwritten, which relies on it being the one for this row.
            If Not db.Esiste("ADG_R", "IdRigaFattura", IdRF) Then TaRigheADG.AddNew()

            TaRigheADG.Field("Articolo").Value = TaInte.Field("Articolo").Value
            TaRigheADG.Field("IdRigaFattura").Value = IdRF
            TaRigheADG.AggiornaDati(Me)
            TaRigheADG.Update()

        Else
            If db.Esiste("ADG_R", "IdRigaFattura", IdRF) Then
                TaRigheADG.Delete()
            End If
        End If

        Return IdRF

    End Function

    ''' <summary>
    ''' Returns True when a lot rule fails. An empty row code returns False at once, because there
    ''' is no product whose lot setting could be read.
    ''' </summary>
    Private Function VerificheLotti(CodiceRiga As String, Lotto As String, NLlottoScar As Long, Optional Scritta As String = "", Optional NoVerifLottiSeScarOrdCli As Boolean = False) As Boolean

        If CodiceRiga = "" Then Return False

        Dim RigaImpostataInErrore As Boolean = False

        ' GestLotti is the product's lot-management flag, and every case below compares the lot
        ' data entered against it.
        Dim GestLotti As Boolean = db.RicTabN("CodiciRiga", "GestLotti", "Cod", CodiceRiga)


        ' CS picks the check: "" checks nothing, "C" checks the lot number typed in, and "S"
        ' checks the lot chosen to unload.
        Select Case CS
            Case ""
            Case "C"
                If Not GestLotti And Lotto <> "" Then
                    MsgBlu(CodiceRiga, Scritta & " Se si indica il n.lotto è necessario che in anagrafica prodotti sia selezionata la casella 'Movimentazione magazzino a lotti'", Me, 0, 0)
                    RigaImpostataInErrore = True
                ElseIf GestLotti And Lotto = "" Then
                    MsgBlu(Lotto, Scritta & " E' obbligatorio inserire il numero lotto in quanto in anagrafica prodotti è selezionata la casella 'Movimentazione magazzino a lotti'", Me, 0, 0)
                    RigaImpostataInErrore = True
                ElseIf NuovoDoc AndAlso GestLotti Then
                    Dim dbt As New MdbSQL.Mdb
                    dbt.Open(EN, DbDitta.StrConn, Nothing, Nothing, Nothing, False, False)
                    If dbt.Esiste("Fatture_r", "CodiceRiga", CodiceRiga, "Lotto", Lotto) Then
                        If MsgBox("Esiste già un altro carico del prodotto " & CodiceRiga & " che riporta il n.lotto " & Lotto & ControlChars.NewLine & "proseguo ugualmente?", MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then
                            RigaImpostataInErrore = True
                        End If
                    End If
                    dbt.mClose()
                End If
            Case "S"
                ' Choosing a lot to unload is allowed only for products managed by lot.
                If Not GestLotti And NLlottoScar <> 0 Then
                    MsgBlu(CodiceRiga, Scritta & " Non si può selezionare un lotto da scaricare in quanto in anagrafica prodotti non è selezionata la casella 'Movimentazione magazzino a lotti'", Me, 0, 0)
                    RigaImpostataInErrore = True
                End If
                ' A lot-managed product must have a lot chosen to unload, unless the caller turns
                ' this off. Focus moves to the selector so the user can pick one.
                If Not NoVerifLottiSeScarOrdCli AndAlso GestLotti And NLlottoScar = 0 Then
                    MsgBlu(pSelezioneLotto, Scritta & " E' obbligatorio selezionare un lotto da scaricare in quanto in anagrafica prodotti è selezionata la casella 'Movimentazione magazzino a lotti'", Me, 0, 0)
                    pSelezioneLotto.Focus()
                    RigaImpostataInErrore = True
                End If
        End Select

        Return RigaImpostataInErrore
    End Function

    ''' <summary>
    ''' Returns True when lot rows must be blocked. Reaching End Function without a Return gives
    ''' False, so the warning path and the under-limit path both allow the row.
    ''' </summary>
    Public Function SegnalaOltre10RigheConLotto() As Boolean
        Dim Scritta As String
        Dim MaxRighe As Integer
        Dim MaxRigheAvviso As Integer
        Dim rsT As New MdbSQL.Recordset

        MaxRighe = 10
        ' The limit is 10 rows with a lot per document type, lowered to 8 when Ge.DaNoi() is true.
        If Ge.DaNoi() Then MaxRighe = 8

        ' A valid license of this type bypasses the count and the messages completely.
        If Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.ClienteBusiness) Then Return False

        Dim NRigheLotti As Integer

        ' Counts the rows of the current document type that have a non-empty lot number.
        Dim SSql As String = "Select COUNT(*) As Espr1 " &
                             "From Fatture_R " &
                             "Where " & Ge.Cw("TipoDoc", "=", TipoDocX.Value) & " " &
                             "And Lotto <> ''"

        rsT.Open(db, SSql, False, "", Nothing, False, False, Nothing, 30)
        NRigheLotti = rsT.Field(0).Value
        rsT.Dispose()

        Scritta = "Tipo documento " + TipoDocX.Value + " " +
            db.RicTabN("tipifatture", "Descrizione", "Cod", TipoDocX.Value)
        Scritta &= " (movimentazione lotti) :" & ControlChars.Lf

        ' The warning band is 20% of the limit, rounded down. With 10 rows that is Int(2) = 2, so
        ' counts of 8 and 9 warn. With 8 rows it is Int(1.6) = 1, so only a count of 7 warns.
        MaxRigheAvviso = Int(MaxRighe * 20 / 100)

        ' At or above the limit the user is told a license is required, and True stops the
        ' insertion.
        If NRigheLotti >= MaxRighe Then
            Scritta += "Per inserire righe con N.LOTTO è necessario inserire o rinnovare la licenza GOLD o superiore"
            MsgBox(Scritta, MsgBoxStyle.Information, "TalreDor")
            Return True
        Else
            ' Inside the warning band the message shows how many rows remain. For example, with a
            ' count of 9 and a limit of 10, one more row is allowed.
            If NRigheLotti >= MaxRighe - MaxRigheAvviso And NRigheLotti < MaxRighe Then
                Scritta &= "Si possono inserire ancora " & MaxRighe - NRigheLotti & " righe con il n.LOTTO" &
                    " poi sarà necessario inserire la licenza GOLD o superiore"
                MsgBox(Scritta, MsgBoxStyle.Information, "TalreDor")
            End If
        End If

    End Function

End Class
