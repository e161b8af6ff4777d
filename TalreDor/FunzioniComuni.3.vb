' Shared helpers for the accounting screens, built on the MdbSQL recordset wrapper over the
' Articoli, Movimenti, Pagamenti and anagrafiche tables, that turn query results into label texts,
' message boxes or values returned through ByRef parameters. SettaLabelApert and SettaLabelChius
' summarise which opening and closing entries exist in a fiscal-year date range; SettaLabelChius
' does it by calling VerifSeCiSonoRegistrazioniAutomaticheChiusura once per closing kind.
' ArticoloXTrovato, NprotEstzKeyUp1 and NprotXzIDgriglia move between an entry and its "Nprot/est"
' protocol text, the same format in all three. The payment helpers read Pagamenti rows tied to an
' invoice through ArticoloFattPagata and treat the NlScadenza values 999999999, 888888888 and
' 777777777 as special cases.
Partial Module FunzioniComuni

    Public Sub SettaLabelApert(LabelApert As BrariZa.LabelMultiLine, EsercizioContabileDaData As Date, EsercizioContabileAaData As Date, db As MdbSQL.Mdb)
        ' The text is cleared first so that each query that finds rows can append one line, and
        ' the final test can tell from an empty text that none did.
        LabelApert.zText = ""
        Dim Rs As New MdbSQL.Recordset
        Dim sql As String
        ' Four existence checks share the dt range, crossing TipoArtCorrelato equal to or
        ' different from "Aperture" (automatic vs manual) with causaleart APEX (provisional) or
        ' APE (definitive). Only NoMatch is read: one matching row is enough.
        sql = "Select Articolo from Articoli where " & Ge.Cw("dt", ">=", EsercizioContabileDaData) & " and " & Ge.Cw("dt", "<=", EsercizioContabileAaData)
        sql = sql & " and " & Ge.Cw("TipoArtCorrelato", "=", "Aperture")
        sql = sql & " and " & Ge.Cw("causaleart", "=", "APEX")
        Rs.Open(db, sql)
        If Rs.NoMatch = False Then LabelApert.zText = LabelApert.zText & vbCrLf & "- ci sono scritture automatiche di apertura provvisoria"
        Rs.Dispose()

        sql = "Select Articolo from Articoli where " & Ge.Cw("dt", ">=", EsercizioContabileDaData) & " and " & Ge.Cw("dt", "<=", EsercizioContabileAaData)
        sql = sql & " and " & Ge.Cw("TipoArtCorrelato", "=", "Aperture")
        sql = sql & " and " & Ge.Cw("causaleart", "=", "APE")
        Rs.Open(db, sql)
        If Rs.NoMatch = False Then LabelApert.zText = LabelApert.zText & vbCrLf & "- ci sono scritture automatiche di apertura DEFINITIVA"
        Rs.Dispose()

        sql = "Select Articolo from Articoli where " & Ge.Cw("dt", ">=", EsercizioContabileDaData) & " and " & Ge.Cw("dt", "<=", EsercizioContabileAaData)
        sql = sql & " and " & Ge.Cw("TipoArtCorrelato", "<>", "Aperture")
        sql = sql & " and " & Ge.Cw("causaleart", "=", "APEX")
        Rs.Open(db, sql)
        If Rs.NoMatch = False Then LabelApert.zText = LabelApert.zText & vbCrLf & "- ci sono scritture inserite manualmente di apertura provvisoria"
        Rs.Dispose()

        sql = "Select Articolo from Articoli where " & Ge.Cw("dt", ">=", EsercizioContabileDaData) & " and " & Ge.Cw("dt", "<=", EsercizioContabileAaData)
        sql = sql & " and " & Ge.Cw("TipoArtCorrelato", "<>", "Aperture")
        sql = sql & " and " & Ge.Cw("causaleart", "=", "APE")
        Rs.Open(db, sql)
        If Rs.NoMatch = False Then LabelApert.zText = LabelApert.zText & vbCrLf & "- ci sono scritture inserite manualmente di apertura DEFINITIVA"
        Rs.Dispose()

        ' The header is prepended only if something was appended. Example: only an automatic APE
        ' entry exists, so zText is vbCrLf & "- ... DEFINITIVA", and the leading vbCrLf puts that
        ' line under the header.
        If LabelApert.zText <> "" Then
            LabelApert.zText = "Scritture di APERTURA già effettuate:" & LabelApert.zText
        Else
            LabelApert.zText = "Scritture di APERTURA non ancora effettuate"
        End If
    End Sub

    Public Sub SettaLabelChius(LabelChius As BrariZa.LabelMultiLine, EscludoChiusure As BrariZa.iDatiText, EsercizioContabileDaData As Date, EsercizioContabileAaData As Date, db As MdbSQL.Mdb)
        ' The exclusion control stays disabled unless at least one kind of closing entry is found
        ' below.
        EscludoChiusure.Enabled = False
        LabelChius.zText = "Scritture di CHIUSURA non ancora effettuate"
        Dim ChiusEconFatta As Boolean = False

        ' The default label is replaced outright when economic closing entries exist.
        If VerifSeCiSonoRegistrazioniAutomaticheChiusura("ChiusEcon", EsercizioContabileDaData, EsercizioContabileAaData, db) = True Then
            LabelChius.zText = "Scritture di CHIUSURA conto economico già effettuate"
            ChiusEconFatta = True
            EscludoChiusure.Enabled = True
        End If

        If VerifSeCiSonoRegistrazioniAutomaticheChiusura("ChiusPatr", EsercizioContabileDaData, EsercizioContabileAaData, db) = True Then
            ' The patrimonial line is appended with vbLf only when the economic line already
            ' replaced the default text; otherwise it replaces the default. Example: both found
            ' gives two lines, only ChiusPatr gives one.
            If ChiusEconFatta = True Then
                LabelChius.zText = LabelChius.zText & vbLf & "Scritture di CHIUSURA patrimoniali già effettuate"
            Else
                LabelChius.zText = "Scritture di CHIUSURA patrimoniali già effettuate"
            End If
            EscludoChiusure.Enabled = True
        End If

    End Sub

    Public Sub ApreVisGriglia(TitoloGriglia As String)
        ' An open grid form is closed first, so the title, ordering and filter settings below are
        ' applied before it is opened again.
        If VisGriglia.Created = True Then VisGriglia.Close()
        VisGriglia.LabelTitoloGriglia.zText = TitoloGriglia
        VisGriglia.GrigliaMov.ZOrderBy = "id"
        VisGriglia.GrigliaMov.zNomeCampoIngresso = "id"
        VisGriglia.GrigliaMov.zAbilitaFiltra = False
        ApreForm(VisGriglia, Start, False, True)
        ' The click handler is called directly with Nothing for sender and arguments, so it must
        ' not rely on them.
        Start.Riduci_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Returns True if at least one Articoli row in the date range matches the filter chosen by the
    ''' key. A key that matches no Case shows "ERR" and still runs the query with only the date
    ''' filter, so any entry in the range then yields True.
    ''' </summary>
    Public Function VerifSeCiSonoRegistrazioniAutomaticheChiusura(ChiusEcon_ChiusPatr_SiaChiusEconChePatr_AperProvv_AperDef As String, EsercizioContabileDaData As Date, EsercizioContabileAaData As Date, db As MdbSQL.Mdb) As Boolean
        Dim trovato As Boolean = False
        Dim sql As String = ""

        Dim Rs As New MdbSQL.Recordset
        sql = "Select Articolo,Anno from Articoli "
        sql = sql & " where " & Ge.Cw("dt", ">=", EsercizioContabileDaData) & " and " & Ge.Cw("dt", "<=", EsercizioContabileAaData)

        Select Case ChiusEcon_ChiusPatr_SiaChiusEconChePatr_AperProvv_AperDef
            Case "ChiusEcon"
                sql = sql & " and ("
                sql = sql & Ge.Cw("TipoArtCorrelato", "=", "ChiusEcon")
                sql = sql & " or " & Ge.Cw("TipoArtCorrelato", "=", "ChiusPP")
                ' Written directly into the SQL text; it matches any TipoArtCorrelato whose first
                ' 8 characters are "Chiusure", in addition to the two exact values above.
                sql = sql & " or " & " SUBSTRING(TipoArtCorrelato,1,8) = 'Chiusure'"
                sql = sql & " )"
            Case "ChiusPatr"
                sql = sql & " and ("
                sql = sql & Ge.Cw("TipoArtCorrelato", "=", "ChiusPatr")
                sql = sql & " )"
            Case "SiaChiusEconChepatr"
                sql = sql & " and ("
                sql = sql & Ge.Cw("TipoArtCorrelato", "=", "ChiusEcon")
                sql = sql & " or " & Ge.Cw("TipoArtCorrelato", "=", "ChiusPP")
                sql = sql & " or " & " SUBSTRING(TipoArtCorrelato,1,8) = 'Chiusure'"
                sql = sql & " or " & Ge.Cw("TipoArtCorrelato", "=", "ChiusPatr")
                sql = sql & " )"
            ' The two opening keys repeat the automatic-opening filters used by SettaLabelApert:
            ' APEX for provisional, APE for definitive.
            Case "AperProvv"
                sql = sql & " and " & Ge.Cw("TipoArtCorrelato", "=", "Aperture")
                sql = sql & " and " & Ge.Cw("causaleart", "=", "APEX")
            Case "AperDef"
                sql = sql & " and " & Ge.Cw("TipoArtCorrelato", "=", "Aperture")
                sql = sql & " and " & Ge.Cw("causaleart", "=", "APE")
            Case Else
                MsgBox("ERR")
        End Select
        Rs.Open(db, sql)
        If Rs.NoMatch = False Then
            trovato = True

        End If
        Rs.Dispose()

        VerifSeCiSonoRegistrazioniAutomaticheChiusura = trovato
    End Function

    Public Function StringaSconti(RsFatt_r As MdbSQL.Recordset, db As MdbSQL.Mdb) As String
        Dim StrSco As String = ""
        ' Joins the nonzero discounts Sc1, Sc2 and Sc3 with "+", skipping zeros without leaving
        ' gaps. Example: Sc1=10, Sc2=0, Sc3=5 gives "10+5"; all zero gives "".
        If RsFatt_r.Field("Sc1").Value <> 0 Then StrSco = CStr(Val(RsFatt_r.Field("Sc1").Value))
        If RsFatt_r.Field("Sc2").Value <> 0 Then StrSco = StrSco + If(StrSco = "", "", "+") + CStr(Val(RsFatt_r.Field("Sc2").Value))
        If RsFatt_r.Field("Sc3").Value <> 0 Then StrSco = StrSco + If(StrSco = "", "", "+") + CStr(Val(RsFatt_r.Field("Sc3").Value))
        StringaSconti = StrSco
    End Function

    Public Sub StDittaAnnoVecchio(SCRITTA As String, db As MdbSQL.Mdb, St As MpuRe2.Mpu)
        Dim str As String

        ' The first field holds "Ditta", the company name and the caller's SCRITTA. The second
        ' holds the company data text, then "P.IVA" and "cod.fisc." on the next line.
        str = "Ditta " + DbDitta.NomeDitta + " " + SCRITTA
        St.StCampo("dittaanno", str)

        str = Ge.ReadINIfile(db, "DatiDitta", "DatiDitta", "")
        str = str & vbCrLf & "P.IVA " & Ge.ReadINIfile(db, "DatiDitta", "piva", "")
        str = str & "  cod.fisc." & Ge.ReadINIfile(db, "DatiDitta", "codfisc", "")
        St.StCampo("datiditta", str)
    End Sub

    Public Sub ArticoloXTrovato(ID As Long, Articolox As Long, Annox As Integer, TipoDocx As String, Rivax As String, TipoRiva As String, ByRef Nprotx As String, ByRef NprotEst As String, ByRef LabelDescrArtzText As String, db As MdbSQL.Mdb)
        Dim TaArt As New MdbSQL.Recordset
        ' The whole Articoli row is loaded once and reused: est is read from it here, and the same
        ' recordset is handed to SettaLabelDescrArt.
        TaArt.Open(db, "Select * from articoli where " & Ge.Cw("Articolo", "=", Articolox))

        Dim est As String = TaArt.Field("est").Value
        ' The protocol number is looked up by both Articolo and est.
        Nprotx = db.RicTabN("Articoli", "Nprot", "Articolo", Articolox, "est", est)

        '== attenzione: se si modifica questo, si deve modificare anche in "NprotXzIDgriglia" e in "NprotEstzKeyUp1"
        LabelDescrArtzText = SettaLabelDescrArt(Articolox, Annox, TipoDocx, Rivax, TipoRiva, TaArt, db)
        '==

        NprotEst = Nprotx.ToString
        ' Example: Nprot 15 with est "B" gives "15/B"; an empty est gives just "15".
        If est <> "" Then NprotEst = NprotEst + "/" + est
        TaArt.Dispose()
    End Sub

    Public Sub NprotEstzKeyUp1(Rivax As String, TipoDocx As String, Annox As Integer, NprotEst As String, TipoArtCorrelato As String, ByRef Articolox As Long, ByRef Nprotx As Long, ByRef LabelDescrArtzText As String, db As MdbSQL.Mdb)
        Dim Nprot As Long = 0
        Dim Est As String = ""
        ' Splits the typed "Nprot/Est" text at the first slash. Example: "15/B" gives posi=3, the
        ' number from "15" and Est "B"; "15" has no slash and gives Nprot 15 with Est "". A
        ' non-numeric number part leaves Nprot at 0.
        Dim posi As Integer = InStr(NprotEst, "/")
        If posi = 0 Then
            If IsNumeric(NprotEst) Then Nprot = Val(NprotEst)
        Else
            If IsNumeric(Mid(NprotEst, 1, posi - 1)) Then Nprot = Val(Mid(NprotEst, 1, posi - 1))
            ' Everything after the slash, up to 100 characters, is taken as the suffix.
            Est = Mid(NprotEst, posi + 1, 100)
        End If
        ' When Nprot is 0 the ByRef outputs are not touched, so Articolox and Nprotx keep the
        ' caller's values.
        If Nprot <> 0 Then

            ' The entry is identified by year, document type, VAT register, protocol number and
            ' suffix together.
            Dim ArticoloTrovato As Long = db.RicTabN("Articoli", "ARTICOLO", "ANNO", Annox, "TIPODOC", TipoDocx, _
                                                           "RIVA", Rivax, "NPROT", Nprot, "EST", Est)
            Articolox = ArticoloTrovato
            Nprotx = Nprot
        End If
    End Sub

    Public Sub NprotXzIDgriglia(ID As Long, ByRef ArticoloX As Long, ByRef Nprotx As String, ByRef NprotEst As String, db As MdbSQL.Mdb)
        ' Three separate lookups by ID. NprotEst is then built in the same "Nprot/est" form as in
        ' ArticoloXTrovato.
        ArticoloX = db.RicTabN("Articoli", "ARTICOLO", "ID", ID)
        Nprotx = db.RicTabN("Articoli", "NPROT", "ID", ID)
        Dim est As String = db.RicTabN("Articoli", "EST", "ID", ID)
        NprotEst = Nprotx.ToString
        If est <> "" Then NprotEst = NprotEst + "/" + est

    End Sub

    ''' <summary>
    ''' Returns True only in confirm mode when the user answers No, meaning the caller should stop.
    ''' In message-only mode it just warns and returns False. No check is made when ultdatalibro
    ''' equals Ge.Dt010180.
    ''' </summary>
    Public Function GiaStampSuGiornale(DtReg As Date, Annox As Integer, SoloMessaggio As Boolean, Me_Text As String, db As MdbSQL.Mdb) As Boolean
        GiaStampSuGiornale = False

        Dim ultdatalibro As Date = db.RicTabN("anni", "ultdatalibro", "anno", Annox)
        If ultdatalibro <> Ge.Dt010180 Then
            ' The comparison is inclusive: a registration dated exactly on ultdatalibro also
            ' counts as already printed.
            If DtReg <= ultdatalibro Then
                Dim stmsg As String
                stmsg = "data registrazione " & Ge.DtToString(DtReg) & " relativa a periodo già stampato in definitiva sul libro giornale"
                If SoloMessaggio = True Then
                    MsgBox(stmsg, MsgBoxStyle.Exclamation, Me_Text)
                End If
                If SoloMessaggio = False Then
                    stmsg = stmsg + Chr(10) + "se sono state effettuate correzioni potrebbe essere necessario ristampare il libro giornale"
                    stmsg = stmsg + Chr(10) + Chr(10) + "proseguo ugualmente"
                    ' DefaultButton2 makes No the default answer of the Yes/No box, so pressing
                    ' Enter stops the operation.
                    If MsgBox(stmsg, MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, Me_Text) = MsgBoxResult.No Then
                        GiaStampSuGiornale = True
                    End If
                End If
            End If
        End If
    End Function

    Public Function SettaDatarInAnnox_Trovato(Anno As Integer) As Date
        ' The current year gets the current date and time. Any other year gets 1 January; because
        ' day and month are both 01, the parsed string reads the same in day-first and month-first
        ' formats.
        If Anno = Year(Now) Then
            SettaDatarInAnnox_Trovato = Now
        Else
            SettaDatarInAnnox_Trovato = DateValue("01/01/" + CStr(Anno))
        End If
    End Function

    Public Function EsisteConto(Cfp As String, Conto As Object, db As MdbSQL.Mdb, Frm As Form, Optional Xspost As Integer = 0, Optional Yspost As Integer = 0, Optional VisualizzoMsg As Boolean = True) As Boolean
        '26/06/2017 tolto cfp "C" ed aggiunto "conto", perché ora si può scegliere anche "F"
        Dim Contox As String = ""
        ' Conto is late bound: it can be a plain string or an object whose VALUE property holds
        ' the code.
        If Conto.GetType.Name.ToUpper = "STRING" Then
            Contox = Conto
        Else
            Contox = Conto.VALUE
        End If

        ' An empty code is reported, with the description of the Cfp kind, only when VisualizzoMsg
        ' is True, and always returns False.
        If Contox = "" Then

            If VisualizzoMsg = True Then
                MsgBlu(Conto, "inserire codice " & db.RicTabN("cfp", "descrizione", "cod", Cfp), Frm, 0, 0)
            End If
            EsisteConto = False
        Else
            ' Existence is checked on the pair cfp and cod, so the same code registered under
            ' another Cfp kind does not count.
            If db.Esiste("anagrafiche", "cfp", Cfp, "cod", Contox) = False Then
                Dim valoreCfp As String = db.RicTabN("cfp", "descrizione", "cod", Cfp)
                If VisualizzoMsg = True Then
                    MsgBlu(Conto, db.RicTabN("cfp", "descrizione", "cod", Cfp) _
                                + " " + Contox + " non esistente", Frm, 0, 0)
                End If
                EsisteConto = False
            Else
                EsisteConto = True
            End If
        End If

    End Function

    Public Function VerficaSeFatturaPagataNuovo(Articolo As Long, NotaVar As String, db As MdbSQL.Mdb,
                                             ByRef TotPagato As Decimal, ByRef TotDaPagare As Decimal,
                                             Optional NoCommenti As Boolean = False) As String

        Dim sql As String
        Dim RsMov As New MdbSQL.Recordset

        Dim StrPagam As String = ""
        Dim StStrontz As String = ""
        Dim Npagam As Integer = 0
        ' TotPagato is reset because it is a ByRef accumulator. TotDaPagare is assigned after the
        ' loop.
        TotPagato = 0
        Dim NoteVar As Boolean = False

        Dim StPagam As String
        If CStr(NotaVar) = "1" Then
            NoteVar = True

        End If
        ' The LEFT JOIN starts from Pagamenti, so payments for this invoice are listed even
        ' without a matching Articoli row. Rows are ordered by payment date, then by entry.
        sql = "Select Articoli.Dt, Articoli.articolo, Pagamenti.ImportoPagato, Pagamenti.Arrot, Pagamenti.nlScadenza, Pagamenti.ArticoloFattPagata "
        sql = sql & "FROM Pagamenti LEFT JOIN Articoli On Pagamenti.Articolo = Articoli.Articolo "

        sql = sql & "WHERE " & Ge.Cw("ArticoloFattPagata", Articolo) & " order by Articoli.dt, articoli.articolo"
        Dim Rs As New MdbSQL.Recordset
        Rs.Open(db, sql)
        Do While Not Rs.NoMatch
            If StrPagam <> "" Then
                StrPagam = StrPagam & vbLf
            End If
            ' A row whose Articolo reads 0 gets a warning prefix, then its date and amount as
            ' usual.
            If Rs.Field("Articolo").Value = 0 Then
                StrPagam = StrPagam + "(incongruenza tra pagamento e scadenza: registrazione pagamento eliminata dall'utente)"
            End If
            StrPagam = StrPagam & Ge.DtToString(Rs.Field("DT").Value) & " " & Format(Rs.Field("IMPORTOPAGATO").Value, "###,###,##0.00")
            If Rs.Field("ARROT").Value <> 0 Then
                StrPagam = StrPagam & " (arrot. " & Format(Rs.Field("ARROT").Value, "###,###,##0.00") & ")"
            End If

            If NoCommenti = False Then
                ' The " contestuale alla fattura" tag depends on NoCommenti. The " anticipo" and "
                ' -" tags for the other two special values are added either way.
                If Rs.Field("NLSCADENZA").Value = 999999999 Then
                    StrPagam = StrPagam & " contestuale alla fattura"
                Else
                    StrPagam = StrPagam & ""
                End If
            End If

            If Rs.Field("NLSCADENZA").Value = 888888888 Then
                StrPagam = StrPagam & " anticipo"
            Else
                StrPagam = StrPagam & ""
            End If
            If Rs.Field("NLSCADENZA").Value = 777777777 Then
                StrPagam = StrPagam & " -"
            Else
                StrPagam = StrPagam & ""
            End If
            ' The total includes rounding. Example: a payment of 100.00 with arrot 0.50 adds
            ' 100.50.
            TotPagato = TotPagato + Rs.Field("IMPORTOPAGATO").Value + Rs.Field("ARROT").Value

            Npagam = Npagam + 1
            Rs.MoveNext()
        Loop
        Rs.Dispose()
        TotDaPagare = db.RicTabN("Articoli", "TotDaPagare", "ARTICOLO", Articolo)

        If NoteVar = True Then
            ' When NotaVar is "1", the amount due is negated before it is compared with the total
            ' paid.
            TotDaPagare = TotDaPagare * (-1)
        End If

        Dim StrinaInContoASaldo As String = ""
        ' "a saldo" requires an exact match between the total paid and the amount due; any
        ' difference gives "In conto", and a zero total gives "nessun pagamento registrato".
        If TotPagato <> 0 Then
            If TotDaPagare <> TotPagato Then
                StrinaInContoASaldo = " " & "In conto"
            Else
                StrinaInContoASaldo = " " & "a saldo"
            End If
        Else
            StrinaInContoASaldo = "nessun pagamento registrato"
        End If

        ' With no payments, only the status is shown. With one, the status follows it on the same
        ' line. With more, an indented total line is added. Example: due 200 and two payments of
        ' 100 gives two lines plus "200,00 Totale pagato a saldo".
        Select Case (Npagam)

            Case 0

                StrPagam = StrinaInContoASaldo

            Case 1

                StrPagam = StrPagam _
                & " " & StrinaInContoASaldo

            Case Else
                StrPagam = StrPagam _
                & vbCrLf & "                " & Format(TotPagato, "###,###,##0.00") _
                & " " & "Totale pagato" _
                & " " & StrinaInContoASaldo
        End Select

        StPagam = "Pagamenti:" & vbCrLf & StrPagam
        If StStrontz <> "" Then
            StPagam = StPagam & vbCrLf & StStrontz
        End If
        VerficaSeFatturaPagataNuovo = StPagam
    End Function

    Public Function VerficaSeScadenzePagate(ArticoloFattura As Long, TaRigheScad As MdbSQL.Recordset, db As MdbSQL.Mdb) As Boolean
        VerficaSeScadenzePagate = False

        TaRigheScad.Refresh()
        ' Every schedule row is scanned even after a match, and the caller's recordset is left at
        ' its end (NoMatch) on return.
        Do While Not TaRigheScad.NoMatch
            If db.Esiste("Pagamenti", "NlScadenza", TaRigheScad.Field("NL").Value) = True Then
                VerficaSeScadenzePagate = True
            End If
            TaRigheScad.MoveNext()
        Loop

        ' Independently of the schedule rows, any payment on the invoice marked 888888888 or
        ' 777777777 also makes the result True.
        Dim SqlSelect As String = "select * from pagamenti where " & Ge.Cw("ARTICOLOFATTPAGATA", "=", ArticoloFattura)
        SqlSelect = SqlSelect & " AND (NLSCADENZA=888888888 or NLSCADENZA=777777777)"
        Dim Rs As New MdbSQL.Recordset
        Rs.Open(db, SqlSelect)
        If Rs.NoMatch = False Then
            VerficaSeScadenzePagate = True
        End If
        Rs.Dispose()

    End Function

    Public Function VerficaSeEsistonoPagamDaSelezioneFatture(ArticoloFattura As Long, db As MdbSQL.Mdb) As Boolean
        VerficaSeEsistonoPagamDaSelezioneFatture = False

        ' True only if the invoice has at least one payment with NlScadenza 777777777.
        Dim SqlSelect As String = "select * from pagamenti where " & Ge.Cw("ARTICOLOFATTPAGATA", "=", ArticoloFattura) & " AND NLSCADENZA=777777777"
        Dim Rs As New MdbSQL.Recordset
        Rs.Open(db, SqlSelect)
        If Rs.NoMatch = False Then
            VerficaSeEsistonoPagamDaSelezioneFatture = True
        End If
        Rs.Dispose()
    End Function

    Public Function VerficaSeAnticipoSuFatturaGiaPagata(TaRigheMov As MdbSQL.Recordset, Anno As Integer, Articolo As Long, db As MdbSQL.Mdb) As String
        VerficaSeAnticipoSuFatturaGiaPagata = ""
        Dim SqlSelect As String = ""
        Dim stiInfo As String = ""


        TaRigheMov.Refresh()
        Do While Not TaRigheMov.NoMatch
            ' Only movement lines flagged AntFatt are checked. Each one is matched to Pagamenti by
            ' entry and posi, and only the current (first) payment row found is used.
            If TaRigheMov.Field("AntFatt").Value = True Then
                SqlSelect = "select * from pagamenti where " & Ge.Cw("ARTICOLO", Articolo) & " and " & Ge.Cw("posi", TaRigheMov.Field("posi").Value)
                Dim Rs As New MdbSQL.Recordset
                Rs.Open(db, SqlSelect)
                If Rs.NoMatch = False Then
                    Dim RsFat As New MdbSQL.Recordset

                    Dim sqlf As String
                    sqlf = "select * from articoli where " & Ge.Cw("articolo", Rs.Field("ARTICOLOFATTPAGATA").Value)
                    RsFat.Open(db, sqlf)
                    ' When no invoice row is found for the payment, the line adds nothing to the
                    ' result.
                    If RsFat.NoMatch = False Then
                        ' References are separated by Chr(10); the result is "" when no flagged
                        ' line leads to an invoice.
                        If stiInfo <> "" Then stiInfo = stiInfo & Chr(10)
                        stiInfo = stiInfo + "n. " + RsFat.Field("ndoc").Value + " del " + Ge.DtToString(RsFat.Field("dtdoc").Value) + " n.prot." + RsFat.Field("nprot").Value.ToString() + " reg.iva " + RsFat.Field("riva").Value
                    Else 'ho trovato un pagamento ma non trovo la fattura pagata
                    End If

                    RsFat.Dispose()

                End If
                Rs.Dispose()
            End If
            TaRigheMov.MoveNext()
        Loop
        Return stiInfo

    End Function

    Public Sub DiversiX_Sql(Articolo As Long, ByRef CfpD As String, ByRef ContoD As String, ByRef CfpA As String, ByRef ContoA As String, db As MdbSQL.Mdb)
        Dim IdDare As Long, IdAvere As Long
        Dim MaxDare As Decimal, MaxAvere As Decimal
        Dim NDare As Integer, NAvere As Integer
        ' The lines are read twice. The first pass finds the largest debit and credit lines and
        ' counts the nonzero ones; the second pass, after MoveFirst, needs those counts to decide
        ' between a single account and "Diversi".
        Dim Rs As New MdbSQL.Recordset(db, "Select * from movimenti where " & Ge.Cw("Articolo", "=", Articolo) & " order by Posi")
        Do While Not Rs.NoMatch
            ' Strict > with maxima starting at 0 keeps the first of equal amounts in Posi order
            ' and ignores lines that are not positive. Without any positive debit, IdDare stays 0.
            If Rs.Field("impodare").Value > MaxDare Then
                MaxDare = Rs.Field("impodare").Value
                IdDare = Rs.Field("id").Value
            End If
            If Rs.Field("impoavere").Value > MaxAvere Then
                MaxAvere = Rs.Field("impoavere").Value
                IdAvere = Rs.Field("id").Value
            End If
            If Rs.Field("impodare").Value <> 0 Then
                NDare = NDare + 1
            End If
            If Rs.Field("impoavere").Value <> 0 Then
                NAvere = NAvere + 1
            End If
            Rs.MoveNext()
        Loop
        ' The outputs are cleared so that caller values do not survive when no line is selected.
        CfpD = ""
        ContoD = ""
        ContoA = ""
        CfpA = ""
        Rs.MoveFirst()
        Do While Not Rs.NoMatch
            If Rs.Field("id").Value = IdDare Then
                ' Example: debits of 100 on account A and 50 on B give NDare=2, so ContoD becomes
                ' "Diversi" and CfpD stays "".
                If NDare = 1 Then
                    ContoD = Rs.Field("conto").Value
                    CfpD = Rs.Field("cfp").Value
                Else
                    ContoD = "Diversi"
                End If
            End If
            If Rs.Field("id").Value = IdAvere Then
                If NAvere = 1 Then
                    ContoA = Rs.Field("conto").Value
                    CfpA = Rs.Field("cfp").Value
                Else
                    ContoA = "Diversi"
                End If
            End If
            Rs.MoveNext()
        Loop
        Rs.Dispose()
    End Sub

    ''' <summary>
    ''' For a payment line of an account statement (Articolo and Posi of the movement), the
    ''' references of the invoices it paid, read from Pagamenti through ArticoloFattPagata, one per
    ''' line. "" when Anche is False or the line paid no invoice.
    ''' </summary>
    Public Function EvidenziaEstremiFatturePagate(ByVal RsMov As MdbSQL.Recordset, ByVal Anche As Boolean, ByVal db As MdbSQL.Mdb) As String
        EvidenziaEstremiFatturePagate = ""
        If Not Anche Then Exit Function
        Dim Pagate As New DataTable
        ' The command runs on the db connection with its transaction attached, as SqlCommand
        ' requires when a transaction is pending on that connection. Only rows with a nonzero
        ' ArticoloFattPagata are returned, ordered by ID.
        Dim Cmd As New SqlClient.SqlCommand("select ArticoloFattPagata from pagamenti where Articolo=@Articolo and Posi=@Posi and ArticoloFattPagata<>0 order by ID", db.Cn, db.Trans)
        Cmd.Parameters.AddWithValue("@Articolo", RsMov.Field("Articolo").Value)
        Cmd.Parameters.AddWithValue("@Posi", RsMov.Field("Posi").Value)
        Call New SqlClient.SqlDataAdapter(Cmd).Fill(Pagate)
        For Each R As DataRow In Pagate.Rows
            Dim ArtFat As Long = R("ArticoloFattPagata")
            ' Each invoice line starts with vbCrLf, so a non-empty result begins with a line
            ' break. Number, date, protocol and register come from four separate lookups per
            ' invoice.
            EvidenziaEstremiFatturePagate &= vbCrLf & "n. " & db.RicTabN("Articoli", "NDoc", "Articolo", ArtFat) &
                " del " & Ge.DtToString(db.RicTabN("Articoli", "DtDoc", "Articolo", ArtFat)) &
                " n.prot." & db.RicTabN("Articoli", "NProt", "Articolo", ArtFat).ToString &
                " reg.iva " & db.RicTabN("Articoli", "Riva", "Articolo", ArtFat)
        Next
    End Function

End Module
