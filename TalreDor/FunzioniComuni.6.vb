' Helpers for posting purchase and sales invoices with VAT: they choose the VAT code and
' counter-account, split amounts into debit and credit, and build the standard description. They
' also check registration dates against related entries, against periods already printed for good
' on the VAT registers, and against the deferred-VAT collection schedule. Each routine reads or
' writes tables through the Mdb passed to it, and none shares state with the others. Checks that
' end a save return True to block it, except the two date-verification functions, which return
' True to let it continue. MemorizzaDtIncasso_e_PercPag writes the collection schedule that
' VerifSeGiaStampSuRegistri08e08A later reads back from DATEINCASSO.
Imports Microsoft.VisualBasic
Imports MdbSQL
Imports CertificazioneUnica
Imports ComunicazioniAEdll
Imports ServiziTSInvio
Imports System.Web
Imports BrariZa
Imports Database
Imports Newtonsoft.Json.Linq

Partial Module FunzioniComuni

    Public Sub LeggeCodiva_e_Controp(ByRef CodIva As String,
                                 Cfp As BrariZa.RtCombo, Conto As BrariZa.Rt, CodRipAcq As BrariZa.Rt,
                                 RivaX As String, TipoRiva As String, TipoDocx As String, _
                                 CfpInte As String, ContoInte As String, _
                                 db As MdbSQL.Mdb)

        ' All three recordsets are opened before the register-type branch, even where a branch
        ' reads only some of them, and all three are disposed at the end.
        Dim TaTipoDocu As New Recordset
        TaTipoDocu.Open(db, "Select * from TIPIFATTURE where " + Ge.Cw("COD", TipoDocx))

        Dim TaRiva As New Recordset
        TaRiva.Open(db, "Select * from registriIva where " + Ge.Cw("COD", RivaX))

        Dim TaInte As New Recordset
        TaInte.Open(db, "Select * from anagrafiche where " + Ge.Cw("COD", ContoInte) + " and " + Ge.Cw("cfp", CfpInte))

        ' For register type "07" the VAT code is fixed and the counter-account comes only from the
        ' register. Document type and registry settings are ignored in this case.
        If TipoRiva = "07" Then 'Corrispettivi

            CodIva = "ZCOR"

            Cfp.Value = TaRiva.Field("cfpfatture").Value
            Conto.Value = TaRiva.Field("contropfatture").Value

        Else

            ' The VAT code is resolved in rising priority: the register first, then the document
            ' type, then the registry record. Each later source overrides only when its value is
            ' not empty.
            CodIva = TaRiva.Field("codivafatture").Value

            'se inserito su tipo documento
            If TipoDocx <> "" Then

                Dim CodIvaDocu As String = TaTipoDocu.Field("CodIvaFatture").Value
                If CodIvaDocu <> "" Then
                    CodIva = CodIvaDocu
                End If

            End If

            Dim CodIvaInt As String = TaInte.Field("codivafatture").Value
            If CodIvaInt <> "" Then
                CodIva = CodIvaInt
            End If

            ' Last fallback: when no source supplied a code, the code-table row whose predef
            ' equals -1 is used.
            If CodIva = "" Then
                CodIva = db.RicTabN("codiciiva", "cod", "predef", -1)
            End If


            Cfp.Value = TaRiva.Field("cfpfatture").Value
            Conto.Value = TaRiva.Field("contropfatture").Value

            ' The register's cfp defaults to "P" when blank. This default is applied before the
            ' document-type and registry overrides, which can still replace it.
            If Cfp.Value = "" Then
                Cfp.Value = "P"
            End If

            If TipoDocx <> "" Then

                Dim CfpDocu As String = TaTipoDocu.Field("cfpfatture").Value
                Dim ContoDocu As String = TaTipoDocu.Field("contropfatture").Value
                ' The override tests only the account, yet copies cfp and account as a pair. A
                ' document type with an account but blank cfp therefore sets Cfp to blank.
                If ContoDocu <> "" Then
                    Cfp.Value = CfpDocu
                    Conto.Value = ContoDocu
                End If

            End If


            Dim CfpInt As String = TaInte.Field("cfpfatture").Value
            Dim ContoInt As String = TaInte.Field("contropfatture").Value
            If ContoInt <> "" Then
                Cfp.Value = CfpInt
                Conto.Value = ContoInt
            End If

            ' CodRipAcq is assigned only for register type "03". For other types the caller's
            ' control keeps its previous value.
            If TipoRiva = "03" Then
                CodRipAcq.Value = TaInte.Field("CodRipAcq").Value
            End If

        End If

        TaTipoDocu.Dispose()
        TaRiva.Dispose()
        TaInte.Dispose()

    End Sub

    ''' <summary>
    ''' Puts Importo on the debit (impodare) or credit (impoavere) side, and zeroes the other side.
    ''' Steps run in order: base side by posting role, swap for register types "03"/"05", swap again
    ''' for a reduction note (NotaVar "1"), then swap with sign change for a negative amount.
    ''' Example: role "IVA", 100, type "03", note "1" gives credit 100, then swaps to debit 100,
    ''' then swaps back to credit 100.
    ''' </summary>
    Public Sub DareAvereFattureN(IMP_IVA_CLIFOR As String, NotaVar As String, Importo As Decimal, TipoRiva As String, ByRef impodare As Decimal, ByRef impoavere As Decimal)


        Dim Stornare As Boolean
        If NotaVar = "1" Then
            Stornare = True
        Else
            Stornare = False
        End If


        ' Nothing on a Decimal is 0, so an unrecognised role leaves both sides at zero.
        impodare = Nothing
        impoavere = Nothing

        'dovuta 02
        If IMP_IVA_CLIFOR = "IMP" Then
            impoavere = Importo
        End If

        If IMP_IVA_CLIFOR = "RIT" Then
            impodare = Importo
        End If

        'detraibile-------------------------
        If IMP_IVA_CLIFOR = "IVA" Then
            impoavere = Importo
        End If

        'totaleDocu---------------------
        If IMP_IVA_CLIFOR = "CLIFOR" Then
            impodare = Importo
        End If

        If IMP_IVA_CLIFOR = "RITCLIFOR" Then
            impoavere = Importo
        End If

        If IMP_IVA_CLIFOR = "PAGAMCLIFOR" Then
            impoavere = Importo
        End If

        If IMP_IVA_CLIFOR = "PAGAMCONTROP" Then
            impodare = Importo
        End If

        If IMP_IVA_CLIFOR = "RITENUTACLIFOR" Then
            MsgBox("NON DEVE PIù ESSERCI  DareAvereFattureN RITENUTACLIFOR")
            impoavere = Importo
        End If

        If IMP_IVA_CLIFOR = "RITENUTACONTROP" Then
            MsgBox("NON DEVE PIù ESSERCI  DareAvereFattureN RITENUTACLIFOR")
            impodare = Importo
        End If


        ' Any register type not listed in either case shows an error box but leaves the amounts
        ' unswapped, and execution continues.
        Select Case TipoRiva
            Case "01", "11", "02", "07", "04", "06", "09"
                'nulla da fare
            Case "03", "05" 'acquisti da split payment , acquisto intracomuntario beni ammortizzabili -al contrario
                Dim impodaretmp As Decimal = impodare
                Dim impoaveretmp As Decimal = impoavere
                impodare = impoaveretmp
                impoavere = impodaretmp
            Case Else
                MsgBox("Impostazione dare e avere: tipo registro iva " + TipoRiva + " ERRATO", MsgBoxStyle.Critical)
        End Select


        If Stornare = True Then
            Dim impodaretmp As Decimal = impodare
            Dim impoaveretmp As Decimal = impoavere
            impodare = impoaveretmp
            impoavere = impodaretmp
        End If

        ' A negative amount is moved to the opposite side and made positive. Example: "IVA", -100,
        ' type "01", no note gives credit -100, which becomes debit 100 and credit 0.
        If Importo < 0 Then
            Dim impodaretmp As Decimal = impodare
            Dim impoaveretmp As Decimal = impoavere
            impodare = impoaveretmp * -1
            impoavere = impodaretmp * -1
        End If

    End Sub

    ''' <summary>
    ''' Compares a related entry's registration date with the document's. A different year always
    ''' rejects the entry. A different day in the same year asks the user, with "No" as the default
    ''' button. Returns True only when the dates match or the user confirms.
    ''' </summary>
    Public Function VerificaDataRegistrazCorrelate(DataRegistraz As Date, DataRegCorrelata As Date, Scritta As String, db As Mdb) As Boolean

        Dim Ok As Boolean = True

        If DataRegCorrelata.Year <> DataRegistraz.Year Then
            MsgBox(Scritta + ":" + vbNewLine + "data registrazione " + Ge.DtToString(DataRegCorrelata) + " relativa ad anno diverso dalla data registrazione del documento " + Ge.DtToString(DataRegistraz), MsgBoxStyle.Exclamation)
            Ok = False
            ' Exit Function returns the function's default value False, which agrees with Ok at
            ' this point.
            Exit Function
        End If

        If DataRegCorrelata <> DataRegistraz Then

            Dim ritorno As Integer = MsgBox("data registrazione " + Scritta + " " + Ge.DtToString(DataRegCorrelata) + " diversa da" + vbLf +
                                            "data registrazione " + Ge.DtToString(DataRegistraz) + vbLf +
                                            " proseguo ugualmente ", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2)

            If ritorno = MsgBoxResult.No Then
                Ok = False
                Exit Function
            End If


        End If

        Return Ok

    End Function

    ''' <summary>
    ''' Unlike VerificaDataRegistrazCorrelate, this check does not stop at the first failure. A year
    ''' mismatch or a refused prompt still falls through to the open-year check, so the user may see
    ''' two messages. The result is False if any check fails.
    ''' </summary>
    Public Function VerificaDataRegistrazPagamento(DataRegistraz As Date, DataRegPagamento As Date, Scritta As String, db As Mdb) As Boolean

        Dim Ok As Boolean = True

        If DataRegPagamento.Year <> DataRegistraz.Year Then
            MsgBox(Scritta + ":" + vbNewLine + "data registrazione " + Ge.DtToString(DataRegPagamento) + " relativa ad anno diverso dalla data registrazione del documento " + Ge.DtToString(DataRegistraz), MsgBoxStyle.Information)
            Ok = False
        ElseIf DataRegPagamento <> DataRegistraz Then

            Dim ritorno As Integer = MsgBox("data registrazione " + Scritta + " " + Ge.DtToString(DataRegPagamento) + " diversa da" + vbLf +
                                            "data registrazione " + Ge.DtToString(DataRegistraz) + vbLf +
                                            " proseguo ugualmente ", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2)

            If ritorno = MsgBoxResult.No Then
                Ok = False
            End If


        End If

        ' The payment's year must exist in table anni, even when it equals the document's year.
        If db.Esiste("anni", "anno", DataRegPagamento.Year) = False Then
            MsgBox(Scritta + ":" + vbNewLine + "è necessario aprire l'anno " + DataRegPagamento.Year.ToString, MsgBoxStyle.Exclamation)
            Ok = False
        End If

        Return Ok

    End Function


    ''' <summary>
    ''' NotaVar "0" means invoice, "1" a reduction note and "2" an increase note. Any other value
    ''' returns an empty description.
    ''' </summary>
    Public Function SettaDescrizioneConNfatDtFat(NotaVar As String, Ndoc As String, DtDoc As Date) As String

        If NotaVar = "0" Then
            Return ("fatt." + Ndoc + " del " + Ge.DtToString(DtDoc))
        End If

        If NotaVar = "1" Then
            Return ("nota variaz.in diminuz." + Ndoc + " del " + Ge.DtToString(DtDoc))
        End If

        If NotaVar = "2" Then
            Return ("nota variaz.in aumento" + Ndoc + " del " + Ge.DtToString(DtDoc))
        End If

        Return String.Empty

    End Function


    ''' <summary>
    ''' Returns True when the save must stop. That happens when the date's month is not after the
    ''' last month of the latest LiqIva period for the year, and the user declines the prompt. A
    ''' later month returns False without asking.
    ''' </summary>
    Public Function ControllaSeGiaStampSuRegistri(Data As Date, Anno As Integer, db As Mdb) As Boolean

        Dim FrasePerc As String = ""
        Dim Mese As String

        If db.RicTabN("ANNI", "IvaTrimestrale", "ANNO", Anno) = False Then   'trimestre
            Mese = db.UltimoValore("LiqIva", "MESETRIM", "ANNO", Anno)
        Else
            Mese = db.UltimoValore("LiqIva", "MESETRIM", "ANNO", Anno)
        End If

        Dim Da As Integer, Aa As Integer
        ' Da_Aa_Mese fills Da and Aa from the period code, and Aa is compared below as a month
        ' number. Example: with Aa = 3, a March date is "inclusa", a February date is
        ' "antecedente", and an April date passes silently.
        Da_Aa_Mese(Mese, Da, Aa)
        If Month(Data) <= Aa Then

            FrasePerc = "Attenzione : "
            If Month(Data) = Aa Then
                FrasePerc += vbLf + "DATA REGISTRAZIONE " + Ge.DtToString(Data) + " inclusa nel periodo "
            Else
                FrasePerc += vbLf + "DATA REGISTRAZIONE " + Ge.DtToString(Data) + " antecedente al periodo "
            End If

            FrasePerc = FrasePerc + Mese + " " + db.RicTabN("mesi", "descrizione", "COD", Mese) + " già stampato in DEFINITIVA sui registri iva."
            FrasePerc = FrasePerc & vbLf & vbLf & "SI VUOLE PROSEGUIRE UGUALMENTE?" & vbLf
            FrasePerc = FrasePerc & vbLf & "(potrebbe essere necessaria la ristampa dei registri iva)"

            If MsgBox(FrasePerc, MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.Critical _
                               Or MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then
                ' Any answer other than Yes blocks. The default button is No.
                Return True
            End If

            Return False

        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Returns True when the protocol number and its suffix fall inside the printed range of any
    ''' LiqIva row for that year and register. Every row is scanned and there is no early exit.
    ''' </summary>
    Public Function VerifSeGiaStampSuRegistriIva(Nprot As Long, Est As String, Annox As Integer, Rivax As String, db As Mdb) As Boolean

        Dim ok As Boolean = False
        Dim RsPeriodo As New Recordset
        Dim SqlPeriodo As String
        Dim DaNprot As Long
        Dim AaNprot As Long
        Dim DaEst As String
        Dim AaEst As String

        SqlPeriodo = "SELECT Anno, riva, MeseTrim, DaNprot, DaEst, AaNprot, AaEst " &
                    "FROM LiqIva "
        SqlPeriodo = SqlPeriodo & " where " & Ge.Cw("Anno", "=", Annox) & " AND " & Ge.Cw("Riva", "=", Rivax)
        SqlPeriodo = SqlPeriodo & "ORDER BY MeseTrim"
        RsPeriodo.Open(db, SqlPeriodo)

        Do Until RsPeriodo.NoMatch

            DaNprot = RsPeriodo.Field("danprot").Value
            DaEst = RsPeriodo.Field("daest").Value
            AaNprot = RsPeriodo.Field("aanprot").Value
            AaEst = RsPeriodo.Field("aaest").Value

            ' Number and suffix are tested independently. The suffix uses string comparison.
            ' Example: Nprot 15, Est "" with range 10 to 20 and both suffix bounds "" gives True.
            If Nprot >= DaNprot And Nprot <= AaNprot And _
                            Est >= DaEst And Est <= AaEst Then
                ok = True
            End If

            RsPeriodo.MoveNext()

        Loop

        RsPeriodo.Dispose()

        Return ok

    End Function

    ''' <summary>
    ''' Used for deferred-VAT invoices: a non-deferred invoice (Ep False) returns False at once.
    ''' Otherwise it returns True if any recorded collection date's month lies within the month span
    ''' of any LiqIva period of the year.
    ''' </summary>
    Public Function VerifSeGiaStampSuRegistri08e08A(Ep As Boolean, ArticoloFattPagata As Long, Annox As Integer, db As Mdb) As Boolean

        If Ep = False Then
            Return False
        End If

        Dim RsIncasso As New Recordset
        RsIncasso.Open(db, "select * from DATEINCASSO where " + Ge.Cw("ArticoloFattPagata", "=", ArticoloFattPagata))

        Dim ok As Boolean = False
        Dim Da As Integer
        Dim Aa As Integer
        Do Until RsIncasso.Eof

            ' The same period query runs again for every collection row. It groups on MeseTrim so
            ' each period is tested once, whatever the register.
            Dim RsPeriodo As New Recordset
            Dim SqlPeriodo As String = "SELECT MeseTrim FROM LiqIva "
            SqlPeriodo = SqlPeriodo & " where " & Ge.Cw("Anno", "=", Annox)
            SqlPeriodo = SqlPeriodo & " GROUP BY MESETRIM ORDER BY MeseTrim"
            RsPeriodo.Open(db, SqlPeriodo)

            Do Until RsPeriodo.NoMatch

                Da_Aa_Mese(RsPeriodo.Field("MeseTrim").Value, Da, Aa)
                If Month(RsIncasso.Field("dtincasso").Value) >= Da And Month(RsIncasso.Field("dtincasso").Value) <= Aa Then
                    ok = True
                End If

                RsPeriodo.MoveNext()

            Loop

            RsPeriodo.Dispose()

            RsIncasso.MoveNext()

        Loop

        RsIncasso.Dispose()

        Return ok

    End Function


    ''' <summary>
    ''' Replaces the whole collection schedule of the invoice. Existing DATEINCASSO rows are deleted
    ''' first, so saving again never duplicates them. Then one row is added per slot whose date
    ''' differs from Ge.Dt010180, the value this code treats as "no date".
    ''' </summary>
    Public Sub MemorizzaDtIncasso_e_PercPag(ArticoloFattPagata As Long, DtIncasso1 As Date, DtIncasso2 As Date, DtIncasso3 As Date, DtIncasso4 As Date, DtIncasso5 As Date,
                               PercPag1 As Decimal, PercPag2 As Decimal, PercPag3 As Decimal, PercPag4 As Decimal, PercPag5 As Decimal, db As Mdb)

        db.Execute("DELETE from DATEINCASSO where " & Ge.Cw("ArticoloFattPagata", "=", ArticoloFattPagata), True)

        Dim RsIncasso As New Recordset
        ' The recordset is opened on the whole table only to append rows through AddNew/Update.
        RsIncasso.Open(db, "select * from DATEINCASSO")

        ' The five slots are independent. An empty slot in the middle is skipped, and later slots
        ' are still saved.
        If DtIncasso1 <> Ge.Dt010180 Then
            RsIncasso.AddNew()
            RsIncasso.Field("ArticoloFattPagata").Value = ArticoloFattPagata
            RsIncasso.Field("DtIncasso").Value = DtIncasso1
            RsIncasso.Field("PercPag").Value = PercPag1
            RsIncasso.Update()
        End If

        If DtIncasso2 <> Ge.Dt010180 Then
            RsIncasso.AddNew()
            RsIncasso.Field("ArticoloFattPagata").Value = ArticoloFattPagata
            RsIncasso.Field("DtIncasso").Value = DtIncasso2
            RsIncasso.Field("PercPag").Value = PercPag2
            RsIncasso.Update()
        End If

        If DtIncasso3 <> Ge.Dt010180 Then
            RsIncasso.AddNew()
            RsIncasso.Field("ArticoloFattPagata").Value = ArticoloFattPagata
            RsIncasso.Field("DtIncasso").Value = DtIncasso3
            RsIncasso.Field("PercPag").Value = PercPag3
            RsIncasso.Update()
        End If

        If DtIncasso4 <> Ge.Dt010180 Then
            RsIncasso.AddNew()
            RsIncasso.Field("ArticoloFattPagata").Value = ArticoloFattPagata
            RsIncasso.Field("DtIncasso").Value = DtIncasso4
            RsIncasso.Field("PercPag").Value = PercPag4
            RsIncasso.Update()
        End If

        If DtIncasso5 <> Ge.Dt010180 Then
            RsIncasso.AddNew()
            RsIncasso.Field("ArticoloFattPagata").Value = ArticoloFattPagata
            RsIncasso.Field("DtIncasso").Value = DtIncasso5
            RsIncasso.Field("PercPag").Value = PercPag5
            RsIncasso.Update()
        End If

        RsIncasso.Dispose()

    End Sub


    ''' <summary>
    ''' Removes every collection row for the invoice. The same delete runs at the start of
    ''' MemorizzaDtIncasso_e_PercPag.
    ''' </summary>
    Public Sub EliminaDtIncasso_e_PercPag(ArticoloFattPagata As Long, db As Mdb)
        db.Execute("DELETE from DATEINCASSO where " + Ge.Cw("ArticoloFattPagata", "=", ArticoloFattPagata), True)
    End Sub

    ''' <summary>
    ''' Validates the deferred-VAT collection fields before saving. It returns True and shows a
    ''' message as soon as one rule fails, and returns False when all pass. The rules for existing
    ''' documents run only when NuovoDoc is False. With ep False on a new document, nothing is
    ''' checked.
    ''' </summary>
    Public Function ControllaDtIncasso_e_PercPag(NuovoDoc As Boolean, _
                                   DtDoc As Date, TaInte As Recordset, ep As Boolean, _
                                 DtIncasso1 As Date, DtIncasso2 As Date, DtIncasso3 As Date, DtIncasso4 As Date, DtIncasso5 As Date, _
                                PercPag1 As Decimal, PercPag2 As Decimal, PercPag3 As Decimal, PercPag4 As Decimal, PercPag5 As Decimal, db As Mdb) As Boolean

        Dim Scritta As String = "Iva differita :" & vbLf

        If NuovoDoc = False Then

            ' Collection dates without the deferred flag are rejected. As the message says, unused
            ' dates must stay at Ge.Dt010180.
            If ep = False And (DtIncasso1 <> Ge.Dt010180 Or DtIncasso2 <> Ge.Dt010180 Or DtIncasso3 <> Ge.Dt010180 Or
                               DtIncasso4 <> Ge.Dt010180 Or DtIncasso5 <> Ge.Dt010180) Then
                MsgBox(Scritta + "se si imposta una data di posticipo iva (data incasso) bisogna che la casella 'iva differita' sia spuntata, oppure le date di posticipo iva devono essere a 01/01/80", MsgBoxStyle.Information)
                Return True
            End If

            ' TaInte holds the saved document, so its EP field is the stored flag. Changing it on
            ' an existing document needs confirmation, and "No" is the default.
            If TaInte.Field("EP").Value <> ep Then

                Dim Rit As Integer = MsgBox(Scritta + "è stata modificata la casella " + _
                                  "FATTURA CON IVA AD ESIGIBILITA' DIFFERITA: " + _
                                  "sei sicuro che la fattura non sia già stata stampata sui registri iva, o già pagata? " + _
                                   vbLf & vbLf + "proseguo ugualmente", MsgBoxStyle.YesNo Or MsgBoxStyle.Information Or _
                                   MsgBoxStyle.DefaultButton2)

                If Rit = MsgBoxResult.No Then
                    Return True
                End If
            End If

        End If

        If ep Then

            ' No collection date may come before the document date. Unused slots equal Ge.Dt010180
            ' and are skipped.
            If DtIncasso1 <> Ge.Dt010180 And DtIncasso1 < DtDoc Then
                MsgBox(Scritta + "la data di posticipo iva (data incasso) non può essere antecedente la data registrazione", MsgBoxStyle.Information)
                Return True
            End If

            If DtIncasso2 <> Ge.Dt010180 And DtIncasso2 < DtDoc Then
                MsgBox(Scritta + "la data di posticipo iva (data incasso) non può essere antecedente la data registrazione", MsgBoxStyle.Information)
                Return True
            End If

            If DtIncasso3 <> Ge.Dt010180 And DtIncasso3 < DtDoc Then
                MsgBox(Scritta + "la data di posticipo iva (data incasso) non può essere antecedente la data registrazione", MsgBoxStyle.Information)
                Return True
            End If
            If DtIncasso4 <> Ge.Dt010180 And DtIncasso4 < DtDoc Then
                MsgBox("la data di posticipo iva (data incasso) non può essere antecedente la data registrazione", MsgBoxStyle.Information)
                Return True
            End If
            If DtIncasso5 <> Ge.Dt010180 And DtIncasso5 < DtDoc Then
                MsgBox("la data di posticipo iva (data incasso) non può essere antecedente la data registrazione", MsgBoxStyle.Information)
                Return True
            End If
            ' A percentage compared with Nothing is compared with 0. A date with a zero percentage
            ' is rejected, and below, a non-zero percentage without a date is rejected too.
            If DtIncasso1 <> Ge.Dt010180 And PercPag1 = Nothing Then
                MsgBox(Scritta + "se si inserisce una data di posticipo iva bisogna anche inserire la percentuale incassata", _
                        MsgBoxStyle.Information)
                Return True
            End If
            If DtIncasso2 <> Ge.Dt010180 And PercPag2 = Nothing Then
                MsgBox(Scritta + "se si inserisce una data di posticipo iva bisogna anche inserire la percentuale incassata", _
                        MsgBoxStyle.Information)
                Return True
            End If
            If DtIncasso3 <> Ge.Dt010180 And PercPag3 = Nothing Then
                MsgBox(Scritta + "se si inserisce una data di posticipo iva bisogna anche inserire la percentuale incassata", _
                        MsgBoxStyle.Information)
                Return True
            End If
            If DtIncasso4 <> Ge.Dt010180 And PercPag4 = Nothing Then
                MsgBox(Scritta + "se si inserisce una data di posticipo iva bisogna anche inserire la percentuale incassata", _
                        MsgBoxStyle.Information)
                Return True
            End If
            If DtIncasso5 <> Ge.Dt010180 And PercPag5 = Nothing Then
                MsgBox(Scritta + "se si inserisce una data di posticipo iva bisogna anche inserire la percentuale incassata", _
                        MsgBoxStyle.Information)
                Return True
            End If

            If DtIncasso1 = Ge.Dt010180 And PercPag1 <> Nothing Then
                MsgBox(Scritta + "se si inserisce una percentuale incassata bisogna anche inserire la data di posticipo", _
                        MsgBoxStyle.Information)
                Return True
            End If
            If DtIncasso2 = Ge.Dt010180 And PercPag2 <> Nothing Then
                MsgBox(Scritta + "se si inserisce una percentuale incassata bisogna anche inserire la data di posticipo", _
                        MsgBoxStyle.Information)
                Return True
            End If
            If DtIncasso3 = Ge.Dt010180 And PercPag3 <> Nothing Then
                MsgBox(Scritta + "se si inserisce una percentuale incassata bisogna anche inserire la data di posticipo", _
                        MsgBoxStyle.Information)
                Return True
            End If
            If DtIncasso4 = Ge.Dt010180 And PercPag4 <> Nothing Then
                MsgBox(Scritta + "se si inserisce una percentuale incassata bisogna anche inserire la data di posticipo", _
                        MsgBoxStyle.Information)
                Return True
            End If
            If DtIncasso5 = Ge.Dt010180 And PercPag5 <> Nothing Then
                MsgBox(Scritta + "se si inserisce una percentuale incassata bisogna anche inserire la data di posticipo", _
                        MsgBoxStyle.Information)
                Return True
            End If


            ' Only the upper bound of the total is checked. Example: 60 + 50 = 110 is rejected,
            ' while 60 + 30 = 90 passes.
            If (PercPag1 + PercPag2 + PercPag3 + PercPag4 + PercPag5) > 100 Then
                MsgBox("Iva differita: la percentuale incassata supera il 100%", MsgBoxStyle.Information)
                Return True
            End If
        End If

        Return False

    End Function

End Module
