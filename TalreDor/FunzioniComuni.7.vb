' Formats document numbers for display and builds a document's payment data and installment rows
' from a payment code. The two formatting functions pad with zeros, add a prefix and a suffix, and
' optionally append a slash and the year. pImpostaPagamento_e_scadenzeClick checks the payment
' code and the open-row state. It then fills the caller's ByRef payment fields, replaces the
' existing installments through CreaScadenze, and recomputes totals with TotaliScadenze.
' CreaRegistrazionePagamento later turns those ByRef values into a separate non-VAT entry made of
' movements, a header and a Pagamenti row. When the document is not new, it first removes the
' entry's earlier rows.
Imports BrariZa.GrigliaX
Imports MdbSQL
Imports GeneralCls


Partial Module FunzioniComuni

    ''' <summary>
    ''' Builds the display number from the registriiva row whose cod is RivaX. Padding is applied
    ''' before the prefix, so the prefix does not count toward the width. Example: NDoc "45" with
    ''' RiempioDiZeri 5 becomes "00045". Prefix "A" gives "A00045" and suffix "B" gives "A00045B".
    ''' If BarraAnno is set, "/" and Anno are added last.
    ''' </summary>
    Public Function SettaPrefissoSuffisso(ByVal NDoc As String, ByVal RivaX As String, ByVal Anno As Integer,
                                   ByVal db As Mdb) As String

        Dim NDocXVista As String = NDoc
        Dim appoCar, appoCar1 As String
        Dim ValNum As Integer
        ' A width of 0 means no padding. A number already at least as long as the width is left
        ' unchanged, because azzeri is then zero or negative.
        ValNum = db.RicTabN("registriiva", "RiempioDiZeri", "cod", RivaX)

        If ValNum <> 0 Then
            Dim azzeri As Integer = ValNum - Len(NDoc)
            If azzeri > 0 Then
                Dim QualeZeri As String = ""
                For y As Integer = 1 To azzeri
                    QualeZeri = QualeZeri & "0"
                Next
                NDocXVista = QualeZeri & NDocXVista
            End If
        End If


        appoCar = db.RicTabN("registriiva", "prefisso", "cod", RivaX)
        If appoCar <> "" Then NDocXVista = appoCar & NDocXVista

        appoCar1 = db.RicTabN("registriiva", "suffisso", "cod", RivaX)
        If appoCar1 <> "" Then NDocXVista = NDocXVista & appoCar1

        ' The BarraAnno value from the lookup is used directly as the condition.
        If db.RicTabN("registriiva", "BarraAnno", "cod", RivaX) Then
            NDocXVista = NDocXVista & "/" & Anno.ToString
        End If
        Return NDocXVista
    End Function

    ''' <summary>
    ''' Same padding, prefix and suffix as SettaPrefissoSuffisso, but read from the current row of
    ''' RsTipiFatture, and no year is ever appended. The caller must position the recordset on the
    ''' right row first.
    ''' </summary>
    Public Function SettaPrefissoSuffissoNoRiva(ByVal NDoc As String, ByVal TipoDoc As String,
                                   ByVal RsTipiFatture As Recordset) As String

        Dim NDocXVista As String = NDoc
        Dim appoCar, appoCar1 As String
        Dim ValNum As Integer
        ValNum = RsTipiFatture.Field("RiempioDiZeri").Value

        If ValNum <> 0 Then
            Dim azzeri As Integer = ValNum - Len(NDoc)
            If azzeri > 0 Then
                Dim QualeZeri As String = ""
                For y As Integer = 1 To azzeri
                    QualeZeri = QualeZeri & "0"
                Next
                NDocXVista = QualeZeri & NDocXVista
            End If
        End If


        appoCar = RsTipiFatture.Field("prefisso").Value
        If appoCar <> "" Then NDocXVista = appoCar & NDocXVista

        appoCar1 = RsTipiFatture.Field("suffisso").Value
        If appoCar1 <> "" Then NDocXVista = NDocXVista & appoCar1

        Return NDocXVista
    End Function
    ''' <summary>
    ''' When StTipoNum is set for TipoDoc in TIPIFATTURE, the type code and a slash are prepended.
    ''' Example: TipoDoc "FT" and NDoc "12" give "FT/12".
    ''' </summary>
    Public Function AggiungeTipoDocAlNdoc(ByVal NDoc As String, ByVal TipoDoc As String, ByVal db As Mdb) As String
        Dim NDocTD As String = NDoc
        ' se sta tipo il tipo doc al numfatt
        If CStr(db.RicTabN("TIPIFATTURE", "StTipoNum", "cod", TipoDoc)) Then
            NDocTD = TipoDoc + "/" + NDocTD
        End If
        Return NDocTD

    End Function
    ''' <summary>
    ''' Runs the steps in a fixed order: validate the payment code, stop on an open row, fill the
    ''' ByRef payment fields, then rebuild the installments. Results return to the caller only
    ''' through the ByRef parameters and the recordsets.
    ''' </summary>
    Public Sub pImpostaPagamento_e_scadenzeClick(ByVal Pagamento As String,
                                                 ByVal Data As Date,
                                                 ByVal TotDaPagare As Decimal,
                                                 ByVal TotAnticipi As Decimal,
                                                 ByVal NotaVar As String,
                                                 ByVal NDoc As String,
                                                 ByVal DtDoc As Date,
                                                 ByVal TipoRiva As String,
                                                 ByVal GrigliaRigheScad As BrariZa.GrigliaX,
                                                 ByVal FrameRigaIva As BrariZa.Frame,
                                                 ByVal FrameRigaScad As BrariZa.Frame,
                                                 ByVal TarigheIva As Recordset,
                                                 ByVal TarigheScad As Recordset,
                                                 ByRef CKPagamentoChecked As Boolean,
                                                 ByRef ContoPagamento As String,
                                                 ByRef CausalePagamento As String,
                                                 ByRef ImpPagamento As Decimal,
                                                 ByRef DescrizionePagamento As String,
                                                 ByRef DataPagamento As Date,
                                                 ByRef TotScad As Decimal,
                                                 ByRef LabelScadenzeCreateText As String,
                                                 ByVal TaInte As Recordset,
                                                 ByVal db As Mdb,
                                                 ByVal CFP As String)
        Dim CreoRegstrPagamento As Boolean
        Dim noScadPagamento As Boolean
        Dim Perc As Decimal
        If Pagamento = "" Then
            MsgBox("Per compilare automaticamente il pagamento e/o le scadenze è necessario INSERIRE IL CODICE PAGAMENTO nella videata 'dati intestazione'", vbInformation)
            Exit Sub
        Else
            ' The procedure goes on only if the payment code creates a payment registration or has
            ' rate rows in pagamento_r. If it has neither, nothing can be compiled.
            CreoRegstrPagamento = db.RicTabN("pagamento", "creoregistrazpagamento", "cod", Pagamento)
            noScadPagamento = db.Esiste("pagamento_r", "cod", Pagamento)
            If CreoRegstrPagamento = False And noScadPagamento = False Then
                MsgBox("Per compilare automaticamente il pagamento e/o le scadenze è necessario INSERIRE, nella videata 'dati intestazione', UN CODICE PAGAMENTO con le opportune impostazioni", vbInformation)
                Exit Sub
            End If
        End If


        ' The procedure stops unless RigaAperta returns 0 for both the IVA rows and the
        ' installment rows. The IVA check runs first.
        Dim rivax As Integer = RigaAperta(FrameRigaIva, TarigheIva, "con imponibile, Iva e contropartite", True)
        If rivax <> 0 Then Exit Sub
        Dim rigax As Integer = RigaAperta(FrameRigaScad, TarigheScad, "scadenza", True)
        If rigax <> 0 Then Exit Sub

        CKPagamentoChecked = db.RicTabN("pagamento", "creoregistrazpagamento", "cod", Pagamento)
        If CKPagamentoChecked = True Then

            ' If any payment field already holds a value, the user is asked first. Answering No
            ' also skips the installment rebuild below.
            If ContoPagamento <> "" Or
                CausalePagamento <> "" Or
                ImpPagamento <> 0 Or
                DescrizionePagamento <> "" Then
                If MsgBox("I dati della registrazione del pagamento sono già impostati: " & vbCrLf & " elimino e reimposto i dati?", vbQuestion + vbYesNo) = vbNo Then Exit Sub
            End If

PagamentoDt:
            DataPagamento = Data
            If NotaVar <> "1" Then
                ' NotaVar "1" selects the credit-note causal instead of the normal one.
                CausalePagamento = db.RicTabN("pagamento", "causaleArt", "cod", Pagamento)
            Else
                CausalePagamento = db.RicTabN("pagamento", "causaleArtNotaVar", "cod", Pagamento)
            End If

            ContoPagamento = db.RicTabN("pagamento", "conto", "cod", Pagamento)

            Perc = db.RicTabN("pagamento", "PercImporto", "cod", Pagamento)
            ' Adding 0.005 and then truncating to cents rounds half up for positive amounts.
            ' Example: net 10.01 at 50% gives 5.005, plus 0.005 gives 5.01, and Int(501)/100 gives
            ' 5.01.
            ImpPagamento = (((TotDaPagare - TotAnticipi) * Perc) / 100) + 0.005
            ImpPagamento = Int(ImpPagamento * 100) / 100


            DescrizionePagamento = ""
            ' A percentage below 100 marks the description as a partial payment.
            If Perc < 100 Then DescrizionePagamento = DescrizionePagamento & " In conto "
            DescrizionePagamento = DescrizionePagamento & SettaDescrizioneConNfatDtFat(NotaVar, NDoc, DtDoc)

        End If

PagamentoScad:

        'sistemiamo le scadenze
        'a seconda del tipo cliente/fornitore faremo scadenze attive o passive

        TarigheScad.Refresh()
        ' Rows present after Refresh mean installments already exist. This check happens after the
        ' payment fields were overwritten, so answering No here keeps the new payment values and
        ' leaves the old installments. Answering Yes deletes every SCADENZE row for the header's
        ' Articolo and refreshes both the recordset and the grid, so CreaScadenze starts from an
        ' empty set.
        If TarigheScad.NoMatch = False Then
            If MsgBox("Le scadenze sono già impostate " & vbCrLf & " elimino e reimposto i dati?", vbYesNo + vbQuestion) <> vbYes Then Exit Sub
            db.Execute("delete from SCADENZE WHERE " & Ge.Cw("Articolo", "=", TaInte.Field("Articolo").Value), True)
            TarigheScad.Refresh()
            GrigliaRigheScad.McRefresh1(False)
        End If

        ' When no payment registration is created, ImpPagamento keeps the value passed in and is
        ' not counted against the rates' total.
        CreaScadenze(TotDaPagare - TotAnticipi,
                     If(CKPagamentoChecked, ImpPagamento, 0D),
                     DtDoc,
                     CLng(TaInte.Field("Articolo").Value),
                     TipoRiva,
                     NotaVar,
                     Pagamento,
                     TarigheScad,
                     db,
                     CFP)
        ' The grid and the totals are refreshed only after the new rows are written, so TotScad
        ' and the label reflect the rebuilt installments.
        GrigliaRigheScad.McRefresh1(False)
        TotaliScadenze(TotScad, LabelScadenzeCreateText, TarigheScad)

    End Sub

    ''' <summary>
    ''' Sums Importo over the recordset after Refresh and builds a space-separated list of the due
    ''' dates. With no rows it yields 0 and an empty label.
    ''' </summary>
    Public Sub TotaliScadenze(ByRef TotScad As Decimal,
                             ByRef LabelScadenzeCreateText As String,
                             ByVal TaRigheScad As Recordset)
        TotScad = 0
        LabelScadenzeCreateText = ""
        TaRigheScad.Refresh()
        Do Until TaRigheScad.NoMatch
            TotScad = TotScad + TaRigheScad.Field("Importo").Value
            LabelScadenzeCreateText = LabelScadenzeCreateText & " " & Ge.DtToString(TaRigheScad.Field("datascad").Value)
            TaRigheScad.MoveNext()
        Loop
    End Sub

    ''' <summary>
    ''' Makes two passes over the Pagamento_R rows for the code. The first pass computes each rate's
    ''' amount, due date, type and mode into arrays indexed from 1; slot 0 is never used. The second
    ''' pass writes one Scadenze row per rate. It returns False only when the code has no rate rows.
    ''' </summary>
    Public Function CreaScadenze(ByVal TotDaPagare As Decimal,
                                 ByVal ImportoRegistrazionePagamento As Decimal,
                                 ByVal DtDoc As Date,
                                 ByVal Articolo As Long,
                                 ByVal TipoRiva As String,
                                 ByVal NotaVar As String,
                                 ByVal Pagamento As String,
                                 ByVal TaRigheScad As Recordset,
                                 ByVal db As Mdb,
                                 ByVal CFP As String) As Boolean
        Dim TaPagRate As Recordset
        Dim TipoPag(50) As String
        Dim Nd_ As String = String.Empty  'data italiana xSdv
        Dim n As Integer
        Dim Perc As Decimal
        Dim ImpDaPagare(50) As Decimal
        Dim DtScad(50) As Date
        Dim SommaImportoCalcolato As Decimal
        Dim DiSc As Integer = 0
        Dim ModoPagamentoSCadenze(50) As String

        TaPagRate = New Recordset
        TaPagRate.Open(db, "Select * from Pagamento_R where " & Ge.Cw("cod", "=", Pagamento))
        n = 0
        ' The sum starts from the payment registration amount, so the registered payment counts
        ' toward the total and any gap falls on the last rate. Example: total 1000, payment 300,
        ' two 50% rates of 500 give a sum of 1300. The last rate then becomes 500 - 300 = 200.
        SommaImportoCalcolato = ImportoRegistrazionePagamento

        If TaPagRate.NoMatch Then ' non ci sono righe nella tabella Pagamento_r
            TaPagRate.Dispose()
            CreaScadenze = False
            Exit Function
        End If
        Do Until TaPagRate.NoMatch
            n = n + 1
            Perc = TaPagRate.Field("PercImporto").Value
            ImpDaPagare(n) = (TotDaPagare * Perc) / 100
            ' The rounded value is what gets summed, so any rounding residue also ends up in the
            ' last-rate adjustment.
            ImpDaPagare(n) = Arrotonda(ImpDaPagare(n), 2, 2)
            SommaImportoCalcolato = SommaImportoCalcolato + ImpDaPagare(n)
            DtScad(n) = CalcoloDataScad(TaPagRate, DtDoc)
            TipoPag(n) = TaPagRate.Field("Tipo").Value
            ModoPagamentoSCadenze(n) = TaPagRate.Field("ModoPagamento").Value
            ' When the rate row has no ModoPagamento, it is derived from Tipo. Any other Tipo
            ' leaves the mode empty.
            If ModoPagamentoSCadenze(n) = "" Then
                Select Case TipoPag(n)
                    Case "04" 'cartaCredito
                        ModoPagamentoSCadenze(n) = "MP05"
                    Case "03" 'BUD
                        ModoPagamentoSCadenze(n) = "MP12"
                End Select
            End If
            TaPagRate.MoveNext()
        Loop
        DiSc = n
        TaPagRate.Dispose()
        ' Warns only when the two amounts differ in whole tens after adding 0.49. Example: sum
        ' 1000 against total 1005 gives 100 on both sides, so no message appears, but the 5 is
        ' still added to the last rate below. Against 1010 the sides give 100 and 101, so the
        ' message appears.
        If Int((SommaImportoCalcolato + 0.49) / 10) <> Int((TotDaPagare + 0.49) / 10) Then
            MsgBox("l'importo delle scadenze calcolato in base alle rate impostate sul codice pagamento non corrisponde al totale, la differenza verrà inserita sull'ultima rata", vbInformation)
        End If
        If SommaImportoCalcolato <> TotDaPagare Then
            ' At this point n is the index of the last rate, so the whole difference goes to that
            ' rate.
            ImpDaPagare(n) = ImpDaPagare(n) + (TotDaPagare - SommaImportoCalcolato)
        End If

        ' The query is reopened and walked in the same order, so index n here points at the same
        ' rate computed in the first pass.
        TaPagRate.Open(db, "Select * from Pagamento_R where " & Ge.Cw("cod", "=", Pagamento))
        n = 0
        TaPagRate.MoveFirst()
        Do Until TaPagRate.NoMatch
            n = n + 1
            Nd_ = Nd_ & DtScad(n) & " "
            TaRigheScad.AddNew()
            TaRigheScad.Field("DataScad").Value = DtScad(n)
            TaRigheScad.Field("Tipo").Value = TipoPag(n)
            TaRigheScad.Field("ModoPagamento").Value = ModoPagamentoSCadenze(n)
            TaRigheScad.Field("Auto").Value = True
            ' A customer gets AP "A" and a supplier gets AP "P". A credit note (NotaVar "1")
            ' stores the amount negated. Importo is written only in the C and F branches.
            Select Case CFP
                Case "C"
                    TaRigheScad.Field("AP").Value = "A"
                    If NotaVar <> "1" Then
                        TaRigheScad.Field("Importo").Value = ImpDaPagare(n)
                    Else
                        TaRigheScad.Field("Importo").Value = -ImpDaPagare(n)
                    End If
                Case "F"
                    TaRigheScad.Field("AP").Value = "P"
                    If NotaVar <> "1" Then
                        TaRigheScad.Field("Importo").Value = ImpDaPagare(n)
                    Else
                        TaRigheScad.Field("Importo").Value = -ImpDaPagare(n)
                    End If
                Case "P"
                    TaRigheScad.Field("AP").Value = "P"
                    Select Case TipoRiva
                        ' For these register types, AP is "A" for a normal document and "P" for a
                        ' credit note. For "03" and "05" the mapping is reversed. Any other
                        ' TipoRiva keeps "P".
                        Case "01", "11", "02", "07", "04", "06", "09"
                            If NotaVar <> "1" Then
                                TaRigheScad.Field("AP").Value = "A"
                            Else
                                TaRigheScad.Field("AP").Value = "P"
                            End If
                        Case "03", "05"
                            If NotaVar <> "1" Then
                                TaRigheScad.Field("AP").Value = "P"
                            Else
                                TaRigheScad.Field("AP").Value = "A"
                            End If
                    End Select
            End Select

            TaRigheScad.Field("Pagamento").Value = Pagamento
            TaRigheScad.Field("Descrizione").Value = ""
            ' Posi is the current highest Posi for this Articolo plus 10, queried again for each
            ' new row.
            TaRigheScad.Field("posi").Value = db.UltimoValore("Scadenze", "Posi", New Object() {"Articolo", Articolo}, False) + 10
            ' NSc is this rate's ordinal from 1 and DiSc is the rate count from the first pass, so
            ' each row records "rate n of DiSc".
            TaRigheScad.Field("NSc").Value = n
            TaRigheScad.Field("DiSc").Value = DiSc
            TaRigheScad.Field("Articolo").Value = Articolo
            TaRigheScad.Update()
            CreaScadenze = True
            TaPagRate.MoveNext()
        Loop
        TaPagRate.Dispose()
        CreaScadenze = True

    End Function

    ''' <summary>
    ''' When editing an existing document, the earlier movimenti, articoli and pagamenti rows for
    ''' ArticoloPagamento are deleted first. If the payment is unchecked, that removal is all that
    ''' happens. If checked, it writes two mirrored movement rows, a header row in Tainte and a
    ''' Pagamenti row, and appends a line to MsgSalvato.
    ''' </summary>
    Public Sub CreaRegistrazionePagamento(ByVal NuovoDoc As Boolean,
                                          ByVal ArticoloPagamento As Long,
                                          ByVal NProtPagamento As Long,
                                          ByVal CKPagamentoChecked As Boolean,
                                          ByVal AnnoDellaFattura As Integer,
                                          ByVal ContoPagamento As String,
                                          ByVal NotaVar As String,
                                          ByVal ImpPagamento As Decimal,
                                          ByVal TipoRiva As String,
                                          ByVal CfpInte As String,
                                          ByVal ContoInte As String,
                                          ByVal DataPagamento As Date,
                                          ByVal CausalePagamento As String,
                                          ByVal DescrizionePagamento As String,
                                          ByVal Articolo As Long,
                                          ByVal TotDaPagare As Decimal,
                                          ByVal TotAnticipi As Decimal,
                                          ByRef MsgSalvato As String,
                                          ByVal Tainte As Recordset,
                                          ByVal TaRigheMov As Recordset,
                                          ByVal db As Mdb)
        ' The entry's year comes from the payment date, not from the invoice.
        Dim AnnoPagamento As Integer = Year(DataPagamento)


        If NuovoDoc = False Then
            db.Delete("movimenti", "articolo", ArticoloPagamento)
            db.Delete("articoli", "articolo", ArticoloPagamento)
            db.Delete("pagamenti", "articolo", ArticoloPagamento)
        End If
        If CKPagamentoChecked = True Then
            ' The new Articolo is the highest in articoli plus 1. The protocol is the highest
            ' Nprot for the payment year among rows with empty TipoDoc and riva, plus 1. Both
            ' parameters are ByVal, so these new numbers are not returned to the caller.
            If NuovoDoc = True Or ArticoloPagamento = 0 Then
                ArticoloPagamento = db.UltimoValore("articoli", "Articolo", New Object() {}, False) + 1
                NProtPagamento = db.UltimoValore("articoli", "Nprot", New Object() {"Anno", AnnoPagamento, "TipoDoc", "", "riva", ""}, False) + 1
            End If
            TaRigheMov.AddNew()
            TaRigheMov.Field("anno").Value = AnnoPagamento
            TaRigheMov.Field("articolo").Value = ArticoloPagamento
            TaRigheMov.Field("cfp").Value = "P"
            TaRigheMov.Field("conto").Value = ContoPagamento
            ' First row: the payment account, with the customer/supplier as counterparty. The
            ' debit/credit split comes from DareAvereFattureN using the "PAGAMCONTROP" role.
            DareAvereFattureN("PAGAMCONTROP",
                              NotaVar,
                              ImpPagamento,
                              TipoRiva,
                              TaRigheMov.Field("impodare").Value,
                              TaRigheMov.Field("impoavere").Value)

            TaRigheMov.Field("CFPControp").Value = CfpInte
            TaRigheMov.Field("ContoControp").Value = ContoInte
            TaRigheMov.Field("TipoRiga").Value = 10
            TaRigheMov.Field("posi").Value = 10


            TaRigheMov.Update()


            ' Second row: the customer/supplier account, with the payment account as counterparty,
            ' at posi 20 so it sorts after the first row.
            TaRigheMov.AddNew()
            TaRigheMov.Field("anno").Value = AnnoPagamento
            TaRigheMov.Field("articolo").Value = ArticoloPagamento
            TaRigheMov.Field("cfp").Value = CfpInte
            TaRigheMov.Field("conto").Value = ContoInte
            DareAvereFattureN("PAGAMCLIFOR",
                              NotaVar,
                              ImpPagamento,
                              TipoRiva,
                              TaRigheMov.Field("impodare").Value,
                              TaRigheMov.Field("impoavere").Value)
            TaRigheMov.Field("CFPControp").Value = "P"
            TaRigheMov.Field("ContoControp").Value = ContoPagamento
            TaRigheMov.Field("TipoRiga").Value = 0
            TaRigheMov.Field("DiversiControp").Value = False
            TaRigheMov.Field("posi").Value = 20


            TaRigheMov.Update()

            Tainte.AddNew()
            Tainte.Field("anno").Value = AnnoPagamento
            Tainte.Field("articolo").Value = ArticoloPagamento
            Tainte.Field("riva").Value = ""
            Tainte.Field("nprot").Value = NProtPagamento
            Tainte.Field("est").Value = ""
            Tainte.Field("Dt").Value = DataPagamento
            ' DtDoc is copied from Dt, so both hold the payment date.
            Tainte.Field("DtDoc").Value = Tainte.Field("Dt").Value
            Tainte.Field("causaleart").Value = CausalePagamento
            Tainte.Field("descrizione").Value = DescrizionePagamento
            ' Links the payment entry back to the invoice's Articolo, tagged "PAGAM".
            Tainte.Field("ArtCorrelato").Value = Articolo
            Tainte.Field("TipoArtCorrelato").Value = "PAGAM"
            DiversiX_Sql(ArticoloPagamento,
                         Tainte.Field("CfpD").Value,
                         Tainte.Field("ContoD").Value,
                         Tainte.Field("CfpA").Value,
                         Tainte.Field("ContoA").Value,
                         db
                         )
            Tainte.Update()
            Dim TaRighePag As New Recordset("TaRighePag")
            TaRighePag.Open(db, "select * from Pagamenti")

            TaRighePag.AddNew()
            TaRighePag.Field("anno").Value = AnnoPagamento
            TaRighePag.Field("articolo").Value = ArticoloPagamento
            TaRighePag.Field("posi").Value = 10
            TaRighePag.Field("importopagato").Value = ImpPagamento
            TaRighePag.Field("arrot").Value = 0
            'saldo determina se la fattura è totalmente pagata
            If ImpPagamento = TotDaPagare - TotAnticipi Then
                TaRighePag.Field("saldo").Value = True
            Else
                TaRighePag.Field("saldo").Value = False
            End If


            TaRighePag.Field("nlscadenza").Value = 999999999
            TaRighePag.Field("ArticoloFattPagata").Value = Articolo
            TaRighePag.Update()
            TaRighePag.Dispose()
            ' MsgSalvato is appended to, not replaced, so it accumulates with what the caller
            ' already collected.
            MsgSalvato = MsgSalvato & vbCrLf & "- Pagamento N.Protocollo " & NProtPagamento.ToString & " dei movimenti non iva  (" & ArticoloPagamento.ToString & ")"
        End If
    End Sub

End Module
