' Saves the definitive VAT register print and period liquidation, and posts the related journal
' entries. VerificaSeCiSonoFattureEPConDataIncasso marks summary rows for the collected
' suspended-VAT invoices and sets NoDef when a needed register is missing.
' AggiungeImportivariSuTmpLiqIva copies the signed other-amount rows into TmpLiqIva.
' MemorizzaStampaDefinitiva then replaces the stored data for year AnnoX and period MeseTrim with
' the temporary tables and, unless NonCreoRegCont is set, writes entries through CreaArticolo, so
' the temporary tables must be filled first. All methods share the form's db connection and period
' selectors.
Imports MdbSQL
Imports MpuRe2
Imports GeneralCls
Imports System.IO
Imports WincogeXml
Imports WincogeXml.Comunicazione

Partial Public Class StRegistriIvaN
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Finds each register that has EP-flagged invoices with a collection date in year AnnoX and
    ''' months DaMese to AaMese. The grouping returns each register code once. For a tipo 01
    ''' register the tipo 08 register is required, and for a tipo 03 register the tipo 08A one. If
    ''' that register is missing, the user is told and NoDef is set. Otherwise the TmpStUnico rows
    ''' of the target register, not the source one, are marked.
    ''' </summary>
    Private Sub VerificaSeCiSonoFattureEPConDataIncasso()
        Dim SLimit As String
        SLimit = "Select articoli.RIVA "
        SLimit = SLimit & " FROM (articoli LEFT JOIN RegistriIva On articoli.Riva = RegistriIva.Cod)"
        SLimit = SLimit & " INNER JOIN DATEINCASSO On articoli.Articolo = DATEINCASSO.ArticoloFattPagata"
        SLimit = SLimit & " WHERE " & Ge.Cw("articoli.EP", "=", True)
        ' Both month bounds are inclusive: DaMese 4 and AaMese 6 cover April, May and June of the
        ' chosen year.
        SLimit = SLimit & " And Year(DATEINCASSO.DtIncasso)=" & AnnoX.Value.ToString
        SLimit = SLimit & " And Month(DATEINCASSO.DtIncasso)>=" & DaMese.ToString
        SLimit = SLimit & " And Month(DATEINCASSO.DtIncasso)<=" & AaMese.ToString
        SLimit = SLimit & " group by ARTICOLI.Riva"
        SLimit = SLimit & " ORDER BY ARTICOLI.riva"

        Dim RsArt As New Recordset
        RsArt.Open(db, SLimit)
        Do While Not RsArt.NoMatch
            ' Registers of any tipo other than 01 or 03 pass through the loop with no effect.
            Dim TipoReg As Object = db.RicTabN("registriiva", "tipo", "cod", RsArt.Field("riva").Value)
            Dim Riva As Object
            If TipoReg = "01" Then  'reg corrispettivi
                Riva = db.RicTabN("registriiva", "cod", "tipo", "08")
                ' A missing tipo 08 register is detected by comparing the lookup result with an
                ' empty string.
                If Riva = "" Then
                    MsgBox("ci sono fatture vendita In sospensione iva pagate:" & vbLf & "è necessario predisporre un registro iva di tipo 08", MsgBoxStyle.Information, Text)
                    NoDef = True
                Else
                    ' Prefixes the description with "* " and appends the period text. Single
                    ' quotes in the period text are doubled so the SQL literal stays valid.
                    SLimit = "update TmpStUnico set descrizione='* '+descrizione+' " & Replace(DescrMeseTrim, "'", "''") & "'"
                    SLimit = SLimit & " , " & Ge.Cw("CiSonoFatPagate", "=", True)
                    SLimit = SLimit & " where " & Ge.Cw("riva", "=", Riva)
                    db.Execute(SLimit, True)
                End If
            End If

            If TipoReg = "03" Then  'reg fatture acquisto
                Dim Riva08A As Object
                Riva08A = db.RicTabN("registriiva", "cod", "tipo", "08A")
                ' Same check as for sales, but against the tipo 08A purchase register.
                If Riva08A = "" Then
                    MsgBox("ci sono fatture acquisto in sospensione iva pagate:" & vbLf & "è necessario predisporre un registro iva di tipo 08A", MsgBoxStyle.Information, Text)
                    NoDef = True
                Else
                    SLimit = "update TmpStUnico set descrizione='* '+descrizione+' " & Replace(DescrMeseTrim, "'", "''") & "'"
                    SLimit = SLimit & " , " & Ge.Cw("CiSonoFatPagate", "=", True)
                    SLimit = SLimit & " where " & Ge.Cw("riva", "=", Riva08A)
                    db.Execute(SLimit, True)
                End If
            End If
            RsArt.MoveNext()
        Loop
        RsArt.Dispose()
    End Sub
    ''' <summary>
    ''' Copies each TmpStUnico row flagged altriimporti with a nonzero amount into TmpLiqIva as a
    ''' liquidation row, with its sign applied.
    ''' </summary>
    Private Sub AggiungeImportivariSuTmpLiqIva()
        Dim RsLiq = New Recordset
        ' The always-false condition opens the table without loading rows, only to get a recordset
        ' that AddNew can append to.
        RsLiq.Open(db, "select * from TmpLiqIva where 1=0")
        Dim RsTmpI = New Recordset
        RsTmpI.Open(db, "select * from TmpStUnico where altriimporti=true and importo<>0 order by RIVA")
        Do While Not RsTmpI.NoMatch
            RsLiq.AddNew()
            RsLiq.Field("RIVA").Value = RsTmpI.Field("RIVA").Value
            RsLiq.Field("ep").Value = False
            RsLiq.Field("altriimporti").Value = True
            RsLiq.Field("prorata").Value = False
            RsLiq.Field("percprorata").Value = 0
            RsLiq.Field("descrizione").Value = RsTmpI.Field("descrizione").Value
            RsLiq.Field("danprot").Value = 0
            RsLiq.Field("daest").Value = ""
            RsLiq.Field("aanprot").Value = 0
            RsLiq.Field("aaest").Value = ""
            ' piumeno carries the sign: importo 150 with piumeno -1 is stored as -150.
            RsLiq.Field("importo").Value = RsTmpI.Field("importo").Value * RsTmpI.Field("piumeno").Value
            ' These rows stay out of the accounting pass, which selects only rows with
            ' CreaRegistrazContabile true.
            RsLiq.Field("CreaRegistrazContabile").Value = False
            RsLiq.Update()
            RsTmpI.MoveNext()
        Loop
        RsTmpI.Dispose()
        RsLiq.Dispose()
    End Sub
    ''' <summary>
    ''' Writes the definitive liquidation for the selected period and optionally posts its journal
    ''' entries, all inside one transaction with the articoli table locked until the end.
    ''' </summary>
    Private Sub MemorizzaStampaDefinitiva(UltPag As Integer, St As Mpu)
        Dim SLimit As String
        Dim RsRigDett As New Recordset

        Dim Riva As String
        Dim Rt As String
        Dim StampaRisumRegContabili As String = ""
        db.LockTabella("articoli")
        db.TransactionBegin()
        ' Removes any stored liquidation for the same year and period first, so saving again
        ' replaces the data instead of duplicating it.
        EliminaLiquidazioneDefinitiva(False, AnnoX.Value, MeseTrim.Value, db)
        ' Totals TmpRivaDettaglio by register, EP flag, reverse charge and VAT code, and stamps
        ' each group with the year and period as literals.
        SLimit = "INSERT INTO TotaliIvaPerRegistro ( Riva, Ep,RevCh, CodIva, TotLordo, Imponibile, Iva, Ivaind, Anno, MeseTrim )"
        SLimit = SLimit + " SELECT TmpRivaDettaglio.Riva, TmpRivaDettaglio.Ep, TmpRivaDettaglio.RevCh, TmpRivaDettaglio.CodIva, Sum(TmpRivaDettaglio.TotLordo) AS STotLordo, Sum(TmpRivaDettaglio.Imponibile) AS SImponibile, Sum(TmpRivaDettaglio.Iva) AS SiIva, Sum(TmpRivaDettaglio.Ivaind) AS SIvaind, " + AnnoX.Value.ToString + ", '" + Replace(MeseTrim.Value, "'", "''") + "'"
        SLimit = SLimit & " FROM TmpRivaDettaglio "
        SLimit = SLimit & " GROUP BY TmpRivaDettaglio.Riva, TmpRivaDettaglio.Ep, TmpRivaDettaglio.RevCh, TmpRivaDettaglio.CodIva"
        db.Execute(SLimit, True)
        ' Copies every TmpLiqIva row unchanged into LiqIva, adding the year and period.
        SLimit = "INSERT INTO LiqIva (   Riva,           EP,           RevCh,           ProRata, PercProRata,                    AltriImporti,           Descrizione,           DaNprot,           DaEst,           AaNprot,           AaEst,           Imponibile,           Importo,           CreaRegistrazContabile,                             Anno,             MeseTrim )"
        SLimit = SLimit + " SELECT TmpLiqIva.Riva, TmpLiqIva.EP, TmpLiqIva.RevCh, TmpLiqIva.ProRata, TmpLiqIva.PercProRata,TmpLiqIva.AltriImporti, TmpLiqIva.Descrizione, TmpLiqIva.DaNprot, TmpLiqIva.DaEst, TmpLiqIva.AaNprot, TmpLiqIva.AaEst, TmpLiqIva.Imponibile, TmpLiqIva.Importo, TmpLiqIva.CreaRegistrazContabile, " + AnnoX.Value.ToString + ", '" + Replace(MeseTrim.Value, "'", "''") + "'"
        SLimit = SLimit & " FROM TmpLiqIva;"
        db.Execute(SLimit, True)
        If RivaSingoli.Checked = True Then
            Dim RsUltPag As New Recordset
            RsUltPag.Open(db, "select * from UltPagRiva where 1=1")
            ' The loop stops one row short. Every page group except the last goes to UltPagRiva,
            ' and the last row's page number replaces UltPag, which is later stored on the Z10
            ' row.
            For I As Integer = 0 To St.TaPagine.Rows.Count - 1 - 1
                With St.TaPagine.Rows(I)
                    RsUltPag.AddNew()
                    RsUltPag.Field("Anno").Value = AnnoX.Value
                    RsUltPag.Field("MeseTrim").Value = MeseTrim.Value
                    RsUltPag.Field("Riva").Value = .Item("Riva")
                    RsUltPag.Field("UltPag").Value = .Item("NumeroPaginaGruppo")
                    RsUltPag.Update()
                End With
            Next
            RsUltPag.Dispose()
            UltPag = St.TaPagine.Rows(St.TaPagine.Rows.Count - 1).Item("NumeroPaginaGruppo")
        End If

        If (NonCreoRegCont.Value = False) Then
            GiaStampSuGiornale(SettaDataRegistrazione(), AnnoX.Value, True, Text, db)
            Dim TaMov = New Recordset
            TaMov.Open(db, "select * from movimenti where 1=0")
            Dim TaArt As New Recordset
            TaArt.Open(db, "Select * from Articoli where 1=0", True)
            ' Articolo and Nprot start at the values returned here. CreaArticolo raises them by
            ' one through ByRef before each entry, so the first entry gets the returned value plus
            ' one.
            Dim Articolo As Long = db.UltimoValore("Articoli", "Articolo", New Object() {}, False)
            Dim Nprot As Long = AssegnaNProt(AnnoX.Value, "", "", db)


            SLimit = "select * from LiqIva where " & Ge.Cw("anno", "=", AnnoX.Value) & " AND " & Ge.Cw("MESETRIM", "=", MeseTrim.Value)
            SLimit = SLimit & " AND " & Ge.Cw("CreaRegistrazContabile", "=", True)
            ' Rows with altriimporti come first, then rows are taken register by register.
            SLimit = SLimit & "  order by altriimporti desc,RIVA,EP desc,RevCh desc, ProRata desc"
            RsRigDett.Open(db, SLimit, False)
            Do While Not RsRigDett.NoMatch
                ' Z20 marks the interest row. It skips the register lookup and is posted by the
                ' branch further down.
                If RsRigDett.Field("riva").Value <> "Z20" Then
                    RsRiva.Find("cod", RsRigDett.Field("riva").Value)
                    Riva = RsRiva.Field("tipo").Value
                    ' Tipo 02 and 07 registers get an extra split-off entry from the register's
                    ' invoice account to its VAT account. It is made only if the CorrispCauGiro
                    ' posting reason exists in causaliart.
                    If Riva = "02" Or Riva = "07" Then
                        Dim CFPfatture As String = RsRiva.Field("CFPfatture").Value
                        Dim ContoFatt As String = RsRiva.Field("contropfatture").Value
                        Dim CorrispCauGiro As String = RsRiva.Field("CorrispCauGiro").Value
                        Dim MsgCau As String = ""
                        If Not db.Esiste("causaliart", "cod", CorrispCauGiro) Then
                            MsgCau = MsgCau + vbLf + "Sul registro corrispettivi " + RsRigDett.Field("riva").Value + " non è impostata la causale per il giroconto scorporo "
                        End If
                        If MsgCau = "" Then
                            Rt = "reg.iva " + RsRigDett.Field("riva").Value + " " + RsRiva.Field("descrizione").Value
                            If CreaArticolo(Articolo, Nprot, CFPfatture, ContoFatt, "P", RsRiva.Field("contoiva").Value, RsRigDett.Field("Importo").Value, RsRiva.Field("CorrispCauGiro").Value, Rt, "StRegistriIva", TaMov, TaArt) Then
                                ' Stores the new entry number on the liquidation row, linking the
                                ' row to the entry it produced.
                                RsRigDett.Field("ArticoloScorporo").Value = Articolo
                                RsRigDett.Update()
                                StampaRisumRegContabili = StampaRisumRegContabili & vbLf & "- " & Rt & "- Scorporo  N.prot. NI " & Nprot.ToString & " (" & Articolo.ToString & ")"
                            End If
                        Else
                            MsgBox(MsgCau & vbLf & "non è possibile generare la registrazione contabile dello scorporo corrispettivi (ricavi a iva vendite)", MsgBoxStyle.Information)
                        End If

                    End If
                    ' Tipo AV registers get the 74ter transfer entry, which needs Causale74Ter to
                    ' exist in causaliart.
                    If Riva = "AV" Then
                        Dim Controp74Ter As String = RsRiva.Field("Controp74Ter").Value
                        Dim CausaleF As String = RsRiva.Field("Causale74Ter").Value
                        Dim MsgCau As String = ""
                        If Not db.Esiste("causaliart", "cod", CausaleF) Then
                            MsgCau = MsgCau + vbLf + "Sul registro " + RsRigDett.Field("riva").Value + " non è impostata la causale per il giro iva 74ter "
                        End If
                        If MsgCau = "" Then
                            Rt = "reg.iva " + RsRigDett.Field("riva").Value + " " + RsRiva.Field("descrizione").Value
                            If CreaArticolo(Articolo, Nprot, "P", Controp74Ter, "P", RsRiva.Field("contoiva").Value, RsRigDett.Field("Importo").Value, RsRiva.Field("Causale74Ter").Value, Rt, "StRegistriIva", TaMov, TaArt) Then
                                RsRigDett.Field("ArticoloScorporo").Value = Articolo
                                RsRigDett.Update()
                                StampaRisumRegContabili = StampaRisumRegContabili & vbLf & "- " & Rt & "- Scorporo  N.prot. NI " & Nprot.ToString & " (" & Articolo.ToString & ")"
                            End If
                        Else
                            MsgBox(MsgCau & vbLf & "non è possibile generare la registrazione contabile del giro iva 74ter (ricavi a iva vendite)", MsgBoxStyle.Information)
                        End If
                    End If
                    Dim ContoIva As String = ""
                    Dim RevCh As String = ""
                    Dim ContoIvaDouno As String
                    Dim ImponibileIva As Decimal
                    ' Reverse-charge rows use contoivarevch, except on tipo 04 registers, which
                    ' keep contoiva.
                    If RsRigDett.Field("REVCH").Value = False Then
                        ContoIva = RsRiva.Field("contoiva").Value
                        RevCh = ""
                    Else
                        RevCh = "rev.charge "
                        If Riva <> "04" Then
                            ContoIva = RsRiva.Field("contoivarevch").Value
                        Else
                            ContoIva = RsRiva.Field("contoiva").Value
                        End If
                    End If
                    Rt = "reg.iva " + RevCh + RsRigDett.Field("riva").Value
                    ContoIvaDouno = ContoErario.Value
                    ImponibileIva = RsRigDett.Field("Importo").Value
                    ' With pro rata on a tipo 03 register and an amount of 100, a row without the
                    ' prorata flag debits ContoIva and credits ContoIvaProRata. A flagged row is
                    ' negated to -100, so CreaArticolo swaps sides: it debits ContoIvaProRata and
                    ' credits ContoErario. Without pro rata, ContoIva is debited and ContoErario
                    ' credited.
                    If ProRata.Value = True And Riva = "03" Then
                        If RsRigDett.Field("prorata").Value = False Then
                            Rt = Rt & vbNewLine & "iva pro rata indetraibile"
                            ContoIvaDouno = ContoIvaProRata.Value
                        Else
                            Rt = Rt & vbNewLine & "iva pro rata detraibile"
                            ContoIvaDouno = ContoIvaProRata.Value
                            ImponibileIva = ImponibileIva * -1
                            ContoIva = ContoErario.Value
                        End If
                    End If
                    If (CreaArticolo(Articolo, Nprot, "P", ContoIva, "P", ContoIvaDouno, ImponibileIva, CausaleErario.Value, Rt, "StRegistriIva", TaMov, TaArt)) Then
                        RsRigDett.Field("Articoloerario").Value = Articolo
                        RsRigDett.Update()
                        StampaRisumRegContabili = StampaRisumRegContabili & vbLf & "- " & Rt & " giro iva a erario " & vbNewLine & "   N.prot. NI " & Nprot.ToString & " (" & Articolo.ToString & ")"
                    End If
                End If
                ' Posts the interest amount from ContoInteressi against ContoErario.
                If RsRigDett.Field("riva").Value = "Z20" Then
                    Rt = " interessi passivi iva " & DescrMeseTrim
                    If CreaArticolo(Articolo, Nprot, "P", ContoInteressi.Value, "P", ContoErario.Value, RsRigDett.Field("Importo").Value, CausaleErario.Value, Rt, "StRegistriIva", TaMov, TaArt) Then
                        RsRigDett.Field("Articolointeressi").Value = Articolo
                    End If
                    ' The update and the summary line run whether or not an entry was created.
                    RsRigDett.Update()
                    StampaRisumRegContabili = StampaRisumRegContabili & vbLf & "-" & Rt & " giro iva a erario " & vbNewLine & "   N.prot. NI " & Nprot.ToString & " (" & Articolo.ToString & ")"
                End If
                RsRigDett.MoveNext()
            Loop
            RsRigDett.Dispose()
            TaMov.Dispose()
            TaArt.Dispose()
        End If
        ' Reuses RsRigDett to store the final page number on the period's Z10 liquidation row.
        SLimit = "select * from LiqIva where " & Ge.Cw("anno", "=", AnnoX.Value) & " AND " & Ge.Cw("MESETRIM", "=", MeseTrim.Value)
        SLimit = SLimit & " AND " & Ge.Cw("riva", "=", "Z10")
        RsRigDett.Open(db, SLimit, False)
        RsRigDett.Field("UltPag").Value = UltPag
        RsRigDett.Update()
        RsRigDett.Dispose()

        ' Only for this user code, a text file named after the year and period is written to
        ' CartellaCsv, replacing any existing file.
        If UtenteFunzioniPersonalizzate = "188708" Then
            '04/03/2022 csv
            Dim NomeFile As String = CartellaCsv + AnnoX.Value.ToString + "periodo" + MeseTrim.Value + "_Definitivo" + ".csv"
            Dim TestoFile As String = ""
            If Ge.EsisteFile(NomeFile) Then
                TestoFile = TestoFile & "Il file " & NomeFile & " esiste già e viene sostituito" & vbNewLine
            End If
            Try
                TestoFile = TestoFile & ("creato file " & NomeFile)
                ' A write failure only shows a message; the transaction still continues to commit.
                File.WriteAllText(NomeFile, TestoFile)
            Catch ex As Exception
                MsgBox("Impossibile scrivere il file " & NomeFile, MsgBoxStyle.Exclamation)
            End Try
        End If

        ' Committing and unlocking only here makes the liquidation, the page numbers and the
        ' journal entries land together.
        db.TransactionCommit()
        db.UnLockTabella("articoli")
        If StampaRisumRegContabili <> "" Then StampaRisumRegContabili = vbLf & "create le seguenti registrazioni contabili:" & vbLf & StampaRisumRegContabili
        MsgBox("Stampa registri iva e liquidazione SALVATA IN DEFINITIVA" & vbLf & StampaRisumRegContabili, MsgBoxStyle.Information, Text)
    End Sub
    ''' <summary>
    ''' Posts one balanced journal entry for Importo. It returns 0 for a zero amount, and otherwise
    ''' returns the result of saving the header row, which callers treat as success.
    ''' </summary>
    Private Function CreaArticolo(ByRef Articolo As Long, ByRef Nprot As Long, ByVal CfpD As String, ByVal ContoD As String, ByVal CfpA As String, ByVal ContoA As String, ByVal Importo As Decimal, ByVal CausaleArt As String, ByVal Descrizione As String, ByVal TipoArtCorrelato As String, ByVal TaRigheMov As Recordset, ByVal TaInte As Recordset) As Long
        ' A zero amount creates nothing and leaves the caller's Articolo and Nprot counters
        ' unchanged.
        If Importo = 0 Then Return 0
        ' A negative amount is made positive and the sides are swapped. For example, -250 with
        ' debit X and credit Y becomes debit Y 250 and credit X 250.
        If Importo < 0 Then
            Importo = Importo * -1
            Dim s As String = CfpD
            Dim ss As String = ContoD
            CfpD = CfpA
            ContoD = ContoA
            CfpA = s
            ContoA = ss
        End If
        ' Both counters advance before use, and the caller sees the new values because they are
        ' passed ByRef.
        Articolo += 1
        Nprot += 1
        ' Debit line at position 10, naming the credit account as its counterpart.
        TaRigheMov.AddNew()
        TaRigheMov.Field("anno").Value = AnnoX.Value
        TaRigheMov.Field("articolo").Value = Articolo
        TaRigheMov.Field("cfp").Value = CfpD
        TaRigheMov.Field("conto").Value = ContoD
        TaRigheMov.Field("impodare").Value = Importo
        TaRigheMov.Field("impoavere").Value = 0
        TaRigheMov.Field("CFPControp").Value = CfpA
        TaRigheMov.Field("ContoControp").Value = ContoA
        TaRigheMov.Field("DiversiControp").Value = False
        TaRigheMov.Field("posi").Value = 10
        TaRigheMov.Update()
        ' Credit line at position 20, mirroring the debit line, so debit and credit totals match.
        TaRigheMov.AddNew()
        TaRigheMov.Field("anno").Value = AnnoX.Value
        TaRigheMov.Field("articolo").Value = Articolo
        TaRigheMov.Field("cfp").Value = CfpA
        TaRigheMov.Field("conto").Value = ContoA
        TaRigheMov.Field("impodare").Value = 0
        TaRigheMov.Field("impoavere").Value = Importo
        TaRigheMov.Field("CFPControp").Value = CfpD
        TaRigheMov.Field("ContoControp").Value = ContoD
        TaRigheMov.Field("DiversiControp").Value = False
        TaRigheMov.Field("posi").Value = 20
        TaRigheMov.Update()

        ' Header row for the entry. It has no register code, and both its registration date and
        ' document date come from SettaDataRegistrazione.
        TaInte.AddNew()
        TaInte.Field("anno").Value = AnnoX.Value
        TaInte.Field("articolo").Value = Articolo
        TaInte.Field("riva").Value = ""
        TaInte.Field("nprot").Value = Nprot
        TaInte.Field("est").Value = ""
        TaInte.Field("Dt").Value = SettaDataRegistrazione()
        TaInte.Field("DtDoc").Value = TaInte.Field("Dt").Value
        TaInte.Field("causaleart").Value = CausaleArt
        TaInte.Field("descrizione").Value = Descrizione
        TaInte.Field("ArtCorrelato").Value = 0
        TaInte.Field("TipoArtCorrelato").Value = TipoArtCorrelato
        TaInte.Field("CfpD").Value = CfpD
        TaInte.Field("ContoD").Value = ContoD
        TaInte.Field("CfpA").Value = CfpA
        TaInte.Field("ContoA").Value = ContoA
        Return TaInte.Update()
    End Function
    ''' <summary>
    ''' Deletes the stored definitive liquidation for the current year and period inside a
    ''' transaction, after the user confirms.
    ''' </summary>
    Private Sub PEliminaLiquidazionePeriodo_Click(sender As Object, e As EventArgs) Handles PEliminaLiquidazionePeriodo.Click
        ' DefaultButton2 makes No the default answer, so pressing Enter does not delete.
        If MsgBox("Conferma eliminazione della stampa registri iva definitiva del periodo " & DescrMeseTrim & " anno " & AnnoX.Value.ToString & " e delle registrazioni contabili correlate", MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo, Text) = MsgBoxResult.Yes Then
            Me.Cursor = Cursors.WaitCursor
            db.TransactionBegin()
            EliminaLiquidazioneDefinitiva(False, AnnoX.Value, MeseTrim.Value, db)
            db.TransactionCommit()
            MsgBox("eliminazione effettuata", MsgBoxStyle.Information, Text)
            Me.Cursor = Cursors.Default
            MeseTrim.Value = MeseTrim.Value
        End If
    End Sub
End Class
