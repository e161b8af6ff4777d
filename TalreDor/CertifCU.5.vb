' Builds a temporary table of invoices with withholding for one VAT register, year and party type,
' and shows it in a grid. From the rows marked as selected it then creates one accounting entry
' that pays the withheld amounts out of a bank account. RiempieGrigliaFattureXCertifCU empties
' TmpCertifRiten, reads each articoli entry, and totals its moviva lines and its movimenti
' withholding rows (tiporiga 3) into one table row per invoice. PConfermaRegPag_Click reads back
' the rows of TmpCertifRiten whose Selezionato is "X", writes reversed movimenti lines plus a bank
' line under a new articolo number, and stamps the source rows with that number, all inside a
' transaction with articoli locked. The export and print handlers both reuse the grid's
' ZRecordSource query.
Imports MdbSQL
Imports MpuRe2
Imports Utility
Partial Public Class CertifCU
    Inherits System.Windows.Forms.Form

#Region "Griglie"

    ''' <summary>
    ''' Returns True only if at least one row was written to TmpCertifRiten. An empty Conto means
    ''' every account of the given CfpRif is read. AnchePagam appends the payment text to the
    ''' description columns. SoloFattureSaldate drops invoices whose paid amount differs from
    ''' totdapagare.
    ''' </summary>
    Private Function RiempieGrigliaFattureXCertifCU(ByVal Riva As String _
                                                    , ByVal AnnoRif As Integer _
                                                          , ByVal AnchePagam As Boolean _
                                                          , ByVal SoloFattureSaldate As Boolean _
                                                          , ByVal GrigliaMov As BrariZa.GrigliaX _
                                                          , ByVal CfpRif As String _
                                                          , ByVal Conto As String _
                                                          , ByVal db As Mdb) As Boolean
        RiempieGrigliaFattureXCertifCU = False
        ' The table is emptied first, so the grid shows only this selection and not rows left from
        ' an earlier call.
        db.Execute("Truncate Table TmpCertifRiten", True)
        Dim TipoCalcoloIva As Object = db.RicTabN("registriiva", "tipo", "cod", Riva)
        Dim R As New Recordset   ' tmp Sql
        ' The "where 1=0" query returns no rows and opens the table only so that rows can be
        ' appended through AddNew.
        R.Open(db, "select * from TmpCertifRiten where 1=0", False, "")
        Dim Rt As New Recordset  ' tmp Sql per fatture
        Rt.Open(db, "select * from TmpPerContoElenchiFatture where 1=0", False, "")
        'una registrazione contabile può avere più codici ritenute ad esempio il dottore che fa prima una 
        'terapia giacche e poi una dentiera
        'Gli inserimenti nella griglia sono però uno per fattura:
        ' bisogna allora mettere un carattere che lo riveli. Lo mettiamo in TipoRit
        Dim s As String = String.Empty
        s = "SELECT * FROM articoli"
        s = s & " WHERE " & Ge.Cw("riva", Riva)
        s = s & " AND " & Ge.Cw("CFP", CfpRif)
        s = s & " AND " & Ge.Cw("anno", "=", AnnoRif)
        If Conto <> "" Then s = s & " AND " & Ge.Cw("CONTO", Conto)
        ' Ordering by protocol keeps the rows and the multiple-code warnings in register order.
        s = s & " ORDER BY RIVA,CFP,CONTO,nprot,est"
        Dim A As New Recordset
        Dim B As New Recordset
        A.Open(db, s, False, "", Nothing, False, True)
        While Not A.NoMatch

            ' Entries whose anagrafica does not have SoggCU set are skipped entirely, with no row
            ' and no warning.
            If CBool(db.RicTabN("Anagrafiche", "SoggCU", "cod", A.Field("conto").Value, "cfp", A.Field("cfp").Value)) Then
                Dim Pagato As Decimal = 0
                Dim ArtPagam As Long = A.Field("ARTICOLO").Value
                Dim EstZ As String = A.Field("notavar").Value
                ' Pagato starts at 0 and is compared with totdapagare after this call. The
                ' returned text is used only when AnchePagam is set.
                Dim Pagamenti As String = VerficaSeFatturaPagataNuovo(ArtPagam,
                                                                        EstZ,
                                                                        db,
                                                                        Pagato, -1, False)
                ' When SoloFattureSaldate is False every entry passes. When it is True, an invoice
                ' with totdapagare 1000 and Pagato 600 is skipped.
                If Not SoloFattureSaldate OrElse Not (Pagato <> A.Field("totdapagare").Value) Then

                    Dim ImponibileTot As Decimal = 0


                    Dim TipoRit As String = ""
                    Dim ImpRit As Decimal = 0
                    Dim RitPagata As Boolean = False
                    Dim ArtPagRit As Long = 0
                    Dim DtPagRit As String = ""

                    Dim Segno As Integer = 1
                    ' NOTAVAR "1" marks a credit note, so every summed amount is negated: an
                    ' imponibile of 200 adds -200.
                    If A.Field("NOTAVAR").Value = "1" Then
                        Segno = -1
                    End If
                    Dim TotLordo As Decimal = 0
                    Dim ivato As Decimal = 0
                    Dim imposto As Decimal = 0
                    Dim ImpNonSogRit As Decimal = 0
                    Dim ImpSogRit As Decimal = 0
                    Dim B1 As New Recordset
                    ' The VAT lines of this entry are read in POSI order. Each line's posi is
                    ' matched against PosiRigaIva on the withholding movements.
                    s = "select * from moviva where " & Ge.Cw("anno", "=", A.Field("anno").Value) & " and " & Ge.Cw("articolo", "=", A.Field("articolo").Value) & " ORDER BY POSI"
                    Dim Bc As New Recordset
                    Bc.Open(db, s, False, "")
                    While Not Bc.NoMatch
                        ImponibileTot += (Bc.Field("imponibile").Value) * Segno
                        ivato += (Bc.Field("iva").Value) * Segno
                        imposto += (Bc.Field("ivaind").Value) * Segno
                        TotLordo += (Bc.Field("totlordo").Value) * Segno
                        ' A VAT line with no tiporiga-3 movement pointing at it by PosiRigaIva
                        ' counts as not subject to withholding.
                        If Not db.Esiste("movimenti", "articolo", A.Field("articolo").Value,
                                     "PosiRigaIva", Bc.Field("posi").Value,
                                     "tiporiga", 3) Then
                            'quanto non è una riga di sogg ritenuta lo sommo a ImpnonSogRit
                            'poi alla sua ritenuta sommo a ImpSogRit
                            ImpNonSogRit += (Bc.Field("imponibile").Value * Segno)
                        End If
                        ' A line that has tiporiga-3 movements but only empty rit codes is added
                        ' to neither ImpNonSogRit nor ImpSogRit.
                        s = "select rit, impodare, impoavere from movimenti "
                        s &= " where " & Ge.Cw("anno", "=", A.Field("anno").Value) & " and " & Ge.Cw("articolo", "=", A.Field("articolo").Value)
                        s &= " and " & Ge.Cw("tiporiga", "=", 3) & " and " & Ge.Cw("PosiRigaIva", "=", Bc.Field("posi").Value)
                        B1.Open(db, s, False, "")
                        ' The line's imponibile is added once if any withholding movement on it
                        ' carries a code.
                        While Not B1.NoMatch
                            If B1.Field("Rit").Value <> "" Then
                                ImpSogRit += (Bc.Field("imponibile").Value * Segno)
                                Exit While
                            End If
                            B1.MoveNext()
                        End While
                        ' B1 is reopened for each VAT line, so it is disposed at the end of every
                        ' pass.
                        B1.Dispose()
                        Bc.MoveNext()
                    End While
                    Bc.Dispose()
                    ImpRit = 0
                    ' Grouping by rit gives one row per withholding code. ImpRit adds dare minus
                    ' avere over all groups, and TipoRit keeps the last code read.
                    s = "select rit,SUM (impodare) AS SommaDiImpodare,SUM (impoavere) AS SommaDiImpoavere from movimenti "
                    s &= " where " & Ge.Cw("anno", "=", A.Field("anno").Value) & " and " & Ge.Cw("articolo", "=", A.Field("articolo").Value)
                    s &= " and " & Ge.Cw("tiporiga", "=", 3)
                    s &= " group by RIT"
                    B.Open(db, s, False, "")

                    While Not B.NoMatch
                        TipoRit = B.Field("rit").Value
                        ' Withholding rows with dare 0 and avere 200 give ImpRit -200 on an
                        ' invoice. The same rows give +200 on a credit note.
                        ImpRit += (B.Field("SommaDiImpodare").Value - B.Field("SommaDiImpoavere").Value) * Segno

                        B.MoveNext()
                    End While
                    B.MoveLast()
                    ' More than one group means several codes on one entry. TipoRit then becomes
                    ' ">1", which marks the row as carrying more than one code.
                    If B.RecordCount > 1 Then
                        TipoRit = ">1"
                        MsgBox("Attenzione: protocollo " + A.Field("nprot").Value.ToString + A.Field("est").Value + vbLf + " cè più di un codice ritenuta", MsgBoxStyle.Exclamation)
                    End If
                    B.Dispose()

                    ' This looks for any coded withholding row already linked to a payment entry.
                    ' The first one found supplies ArtPagRit and that entry's date.
                    s = "select artpagrit from movimenti "
                    s &= " where " & Ge.Cw("anno", "=", A.Field("anno").Value) & " and " & Ge.Cw("articolo", "=", A.Field("articolo").Value)
                    s &= " and " & Ge.Cw("tiporiga", "=", 3) & " and " & Ge.Cw("artpagrit", "<>", 0)
                    s &= " and " & Ge.Cw("rit", "<>", "")
                    B.Open(db, s, False, "")
                    If Not B.NoMatch Then
                        RitPagata = True
                        ArtPagRit = CLng(B.Field("artpagrit").Value)
                        DtPagRit = Ge.DtToString(db.RicTabN("articoli", "dt", "articolo", B.Field("artpagrit").Value))
                    End If
                    B.Dispose()
                    ' An invoice with no withholding amount counts as paid. It therefore shows
                    ' under the only-to-insert option and is hidden under the only-not-paid
                    ' option.
                    If ImpRit = 0 Then RitPagata = True
                    ' The two empty branches skip the row. With OptTutte checked, or with neither
                    ' filter option matching, the row is written.
                    If OptTutte.Checked = False AndAlso OptSoloDaInserireInCU.Checked = True AndAlso RitPagata = False Then
                    ElseIf OptTutte.Checked = False AndAlso OptSoloRitenNONPagata.Checked = True AndAlso RitPagata = True Then
                    Else
                        R.AddNew()
                        R.Field("NProt").Value = A.Field("NProt").Value
                        R.Field("Est").Value = A.Field("est").Value
                        ' Only the date part is stored, with the time dropped.
                        R.Field("dt").Value = A.Field("Dt").Value.date
                        Dim CausDescr As String = A.Field("CausaleArt").Value + " " + db.RicTabN("causaliart", "descrizione", "cod", A.Field("causaleart").Value)
                        If A.Field("descrizione").Value <> "" Then
                            CausDescr = CausDescr + ControlChars.CrLf + A.Field("descrizione").Value
                        End If
                        If AnchePagam = True Then
                            CausDescr = CausDescr & vbLf & "Pagamento:" & vbLf & Pagamenti
                        End If
                        R.Field("caudescr").Value = CausDescr
                        Dim Fornitore As String = A.Field("cfp").Value + A.Field("conto").Value + ControlChars.CrLf
                        If A.Field("cfp").Value <> "P" Then
                            Fornitore = Fornitore + db.RicTabN("anagrafiche", "ragsoc1", "cfp", A.Field("cfp").Value, "cod", A.Field("conto").Value)
                        Else ' anche se per pers fisica bisogna scrivere ragsoc1, forse ragsoc1 è vuoto e quindi verrebbe msg di effettuare conversione
                            Fornitore = Fornitore + db.RicTabN("anagrafiche", "descrizione1", "cfp", A.Field("cfp").Value, "cod", A.Field("conto").Value)
                        End If
                        ' The document number and date are appended after the name on a new line.
                        Fornitore = Fornitore + ControlChars.CrLf + "n.doc." + A.Field("ndoc").Value + " del " + Ge.DtToString(A.Field("dtdoc").Value)

                        R.Field("fornitore").Value = Fornitore
                        R.Field("lordo").Value = TotLordo
                        R.Field("NoSogRit").Value = ImpNonSogRit
                        R.Field("SogRit").Value = ImpSogRit
                        R.Field("imprit").Value = ImpRit
                        R.Field("TipoRit").Value = TipoRit
                        R.Field("ritgiaversata").Value = RitPagata
                        R.Field("dtpagrit").Value = DtPagRit
                        R.Field("imponibile").Value = ImponibileTot
                        R.Field("iva").Value = ivato
                        R.Field("ivaind").Value = imposto
                        ' Netto adds the signed withholding to the gross: TotLordo 1220 with
                        ' ImpRit -200 gives 1020.
                        R.Field("netto").Value = TotLordo + ImpRit
                        R.Field("notavar").Value = A.Field("notavar").Value
                        R.Field("artpagrit").Value = ArtPagRit
                        R.Field("riva").Value = A.Field("riva").Value
                        ' Nreg holds the articolo number of the invoice entry.
                        ' PConfermaRegPag_Click uses it to find the withholding movements to pay.
                        R.Field("nreg").Value = A.Field("articolo").Value
                        R.Field("cfp").Value = A.Field("cfp").Value
                        R.Field("conto").Value = A.Field("conto").Value
                        ' EstremiPerCertif repeats the document reference without the party name.
                        ' It also carries the payment text when AnchePagam is set.
                        Dim s1 As String = "n.doc." + A.Field("ndoc").Value + " del " + Ge.DtToString(A.Field("dtdoc").Value)
                        If AnchePagam = True Then
                            s1 = s1 & vbLf & "Pagamento:" & vbLf & Pagamenti
                        End If
                        R.Field("EstremiPerCertif").Value = s1

                        R.Update()
                        ' The return value turns True on the first written row and never goes back
                        ' to False.
                        RiempieGrigliaFattureXCertifCU = True
                    End If
                End If
            End If
            A.MoveNext()
        End While
        A.Dispose()
        R.Dispose()
        Rt.Dispose()
        s = "select * from TmpCertifRiten "
        ' The grid reads this column list from the temporary table. Selezionato is the column the
        ' payment handler filters on "X".
        s = "Select Selezionato, Dt, NProt, Est, CauDescr, Fornitore, Lordo, NoSogRit, ImpRit, SogRit, TipoRit, RitGiaVersata,DtPag, DtPagRit, Imponibile, Iva, Ivaind, NotaVar, Netto, Riva, ArtPagRit, Nreg, ID, CFP, Conto, AspRiga, EstremiPerCertif From TmpCertifRiten"
        GrigliaMov.ZRecordSource = s
        GrigliaMov.zValoreIniziale = Nothing
        ' The grid is refreshed without a starting value, so it shows the freshly written rows.
        GrigliaMov.McRefresh1(False)


    End Function


#End Region

    ''' <summary>
    ''' The lookup and three-dot handlers open the search for the bank account, or the anagrafica or
    ''' causale form for the typed value.
    ''' </summary>
    Private Sub ContoBancaCertifCU_zBinocolo() Handles ContoBancaCertifCU.zBinocolo
        ContoZbinocolo(ContoBancaCertifCU, True)
    End Sub
    Private Sub ContoBancaCertifCU_zTrePtPremuto() Handles ContoBancaCertifCU.zTrePtPremuto
        ApreAnagrafiche("P", ContoBancaCertifCU.Value, MdiParent)
    End Sub
    Private Sub CausaleCertifCU_zTrePtPremuto() Handles CausaleCertifCU.zTrePtPremuto
        ApreCausaliArt(CausaleCertifCU.Value, MdiParent)
    End Sub

    ''' <summary>
    ''' The checks run in this order, and each failure returns before anything is written. The bank
    ''' account, the causale and a nonzero TotRitenute are checked before the confirmation prompt.
    ''' The license and the journal checks come after it.
    ''' </summary>
    Private Sub PConfermaRegPag_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PConfermaRegPag.Click

        If Not EsisteConto("P", ContoBancaCertifCU, db, Me) Then
            MsgBlu(ContoBancaCertifCU, " inserire conto banca)", Me)
            Return
        End If
        If Not db.Esiste("causaliart", "COD", CausaleCertifCU.Value) Then
            MsgBox("inserire causale", MsgBoxStyle.Information)
            Return
        End If
        If TotRitenute.Value = 0 Then
            MsgBox("Non sono state selezionate fatture delle quali bisogna pagare la ritenuta", MsgBoxStyle.Information)
            Return
        End If
        If MsgBox("CONFERMA CREAZIONE REGISTRAZIONE CONTABILE:" & vbLf & "VERSAMENTO RITENUTE", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then Return
        ' When InfoLicN1 is visible the entry is refused, even after the user has confirmed.
        If InfoLicN1.Visible Then
            MsgBox("Per generare la registrazione contabile CU necessaria a licenza opzionale A3 CU oppure il pacchetto FULL", MsgBoxStyle.Information)
            Return
        End If
        ' The handler returns early when GiaStampSuGiornale reports true for the chosen date and
        ' year.
        If GiaStampSuGiornale(Dt.Value, CInt(AnnoX.Value), False, Me.Text, db) Then Return
        If Not ControlliAllaConfermaDelleRegistrazioniN(False, Dt, Dt,
                                                        AnnoX.Value, CausaleCertifCU, db, Me) Then Return
        Me.Cursor = Cursors.WaitCursor
        ' The articoli lock and the transaction are started before the last articolo number is
        ' read. The +1 value is therefore taken while the table is locked, and no early return
        ' occurs between here and the commit.
        db.LockTabella("articoli")
        db.TransactionBegin()
        Dim Rm As New Recordset
        'apre movimenti con append 
        Rm.Open(db, "select * from movimenti where 1=0", False, "")
        Dim RsArticoli As New Recordset
        Dim ArtPagam As Long = 0
        RsArticoli.Open(db, "Select * from Articoli where 1=0", True, "")
        ' If the highest articolo is 4517, the new payment entry gets 4518. That number is used
        ' both for the lines and for the header.
        ArtPagam = db.UltimoValore("Articoli", "Articolo")
        ArtPagam += 1
        Dim NprotGenerato As Long = AssegnaNProt(AnnoX.Value, "", "", db)
        Dim TotalePagatoRitenuta As Decimal = 0

        Dim RsQ As New Recordset
        Dim CfpConto As String = ""
        Dim CfpContoF As String = ""
        Dim PosiMov As Integer = 0

        Dim s As String
        ' Only the rows marked "X" in the temporary table are paid. The grid edits those same
        ' rows.
        s = "select * from TmpCertifRiten where " & Ge.Cw("Selezionato", "=", "X")
        RsQ.Open(db, s, False, "")
        '  è iterativo sulla tmp che in condizioni generali è sincronizzata con la griglia
        While Not RsQ.NoMatch
            ' Only withholding rows not yet linked to a payment (artpagrit 0) are taken. A second
            ' confirmation therefore never pays the same row twice.
            s = "select * from movimenti where " & Ge.Cw("articolo", "=", RsQ.Field("nreg").Value)
            s &= " and " & Ge.Cw("tiporiga", "=", 3) & " and " & Ge.Cw("artpagrit", "=", 0)
            s = s & " ORDER BY POSI"
            Dim RsMovR As New Recordset
            RsMovR.Open(db, s, False, "")
            While Not RsMovR.NoMatch
            ' The total adds avere minus dare: two invoices withholding 200 and 150 give 350 to
            ' credit the bank.
            TotalePagatoRitenuta = TotalePagatoRitenuta + RsMovR.Field("impoAvere").Value - RsMovR.Field("impoDare").Value
            ' The first withholding account met becomes the counterparty of the final bank line.
            If CfpConto = "" Then
                CfpConto = RsMovR.Field("conto").Value
                CfpContoF = RsMovR.Field("cfp").Value
            End If
            ' Line positions advance by 10: 10, 20, 30 and so on. The bank line takes the next
            ' step after the last one.
            PosiMov = PosiMov + 10

                Rm.AddNew()
                Rm.Field("anno").Value = AnnoX.Value
                Rm.Field("articolo").Value = ArtPagam
                Rm.Field("cfp").Value = RsMovR.Field("cfp").Value
                Rm.Field("conto").Value = RsMovR.Field("conto").Value
                ' Dare and avere are swapped, so each new line reverses the original withholding
                ' balance.
                Rm.Field("impodare").Value = RsMovR.Field("impoAvere").Value
                Rm.Field("impoavere").Value = RsMovR.Field("impoDare").Value
                Rm.Field("CFPControp").Value = "P"
                Rm.Field("ContoControp").Value = ContoBancaCertifCU.Value
                Rm.Field("DiversiControp").Value = False
                ' The description is built from the invoice's document number, its date and its
                ' party name. The party name uses descrizione1 for cfp "P" and ragsoc1 otherwise.
                s = "fat. " + db.RicTabN("Articoli", "Ndoc", "articolo", RsQ.Field("nreg").Value) + " del " + Ge.DtToString(db.RicTabN("Articoli", "Dtdoc", "articolo", RsQ.Field("nreg").Value)) + ControlChars.CrLf
                Dim FCfp As String = db.RicTabN("Articoli", "cfp", "articolo", RsQ.Field("nreg").Value)
                Dim FConto As String = db.RicTabN("Articoli", "conto", "articolo", RsQ.Field("nreg").Value)
                If FCfp <> "P" Then
                    s = s + " " + db.RicTabN("anagrafiche", "ragsoc1", "cfp", FCfp, "cod", FConto)
                Else
                    s = s + " " + db.RicTabN("anagrafiche", "descrizione1", "cfp", FCfp, "cod", FConto)
                End If

                Rm.Field("Descrizione").Value = s
                Rm.Field("posi").Value = PosiMov
                Rm.Update()

                ' Stamping the source row with the payment entry and position excludes it from
                ' later payments. It also makes the grid report the withholding as paid.
                RsMovR.Field("ArtPagRit").Value = ArtPagam
                RsMovR.Field("PosiPagRit").Value = PosiMov
                RsMovR.Update()
                RsMovR.MoveNext()
            End While
            RsMovR.Dispose()
            RsQ.MoveNext()
        End While
        RsQ.Dispose()

        PosiMov = PosiMov + 10

        Rm.AddNew()
        Rm.Field("anno").Value = AnnoX.Value
        Rm.Field("articolo").Value = ArtPagam
        Rm.Field("cfp").Value = "P"
        Rm.Field("conto").Value = ContoBancaCertifCU.Value
        Rm.Field("impodare").Value = 0
        ' The bank is credited with the total of the reversed withholding amounts.
        Rm.Field("impoavere").Value = TotalePagatoRitenuta
        Rm.Field("CFPControp").Value = CfpContoF
        Rm.Field("ContoControp").Value = CfpConto
        ' Position 20 means exactly one withholding line was written at 10. In that case the bank
        ' line has a single counterparty; otherwise it is flagged as diversi.
        If PosiMov = 20 Then
            Rm.Field("DiversiControp").Value = False
        Else
            Rm.Field("DiversiControp").Value = True
        End If
        Rm.Field("posi").Value = PosiMov
        Rm.Update() ' necessario per creare controp
        'non si puo fare CreaContropAutomativeNuovo senza update perchè impoTot è solo in mvivca e solo al
        ' primo update la riga a cui si ricorre é identificata e quindi anche i campi costo,iva etc.
        CreaContropAutomaticheNuovo(Rm, True)

        Dim Cfpd As String = ""
        Dim Contod As String = ""
        Dim Cfpa As String = ""
        Dim Contoa As String = ""
        ' DiversiX_Sql is called only after all lines of the new articolo are saved. The four
        ' variables passed to it are then stored on the header.
        DiversiX_Sql(ArtPagam, Cfpd, Contod, Cfpa, Contoa, db)
        ' The header row is written last, with an empty riva, the generated protocol and
        ' TipoArtCorrelato "PagRiten".
        RsArticoli.AddNew()
        RsArticoli.Field("anno").Value = AnnoX.Value
        RsArticoli.Field("articolo").Value = ArtPagam
        RsArticoli.Field("riva").Value = ""

        RsArticoli.Field("nprot").Value = NprotGenerato

        RsArticoli.Field("est").Value = ""
        RsArticoli.Field("Dt").Value = Dt.Value
        RsArticoli.Field("DtDoc").Value = Dt.Value
        RsArticoli.Field("causaleart").Value = CausaleCertifCU.Value
        RsArticoli.Field("descrizione").Value = Descrizione.Value
        RsArticoli.Field("ArtCorrelato").Value = 0
        RsArticoli.Field("TipoArtCorrelato").Value = "PagRiten"
        RsArticoli.Field("CfpD").Value = cfpd
        RsArticoli.Field("ContoD").Value = contod
        RsArticoli.Field("CfpA").Value = cfpa
        RsArticoli.Field("ContoA").Value = contoa

        RsArticoli.Update()


        Rm.Dispose()
        RsArticoli.Dispose()
        ' The transaction is committed before the articoli lock is released, and only then is the
        ' success message shown.
        db.TransactionCommit()
        db.UnLockTabella("articoli")
        Me.Cursor = Cursors.Default
        MsgBox("CREATA REGISTRAZIONE CONTABILE PAGAMENTO RITENUTE" & vbLf & "N.Protocollo NI " & NprotGenerato.ToString, MsgBoxStyle.Information)
        ' The grid is pointed at an empty query and then refilled through PAggiorna. The just-paid
        ' invoices then show with their new state.
        GrigliaMov.ZRecordSource = "select * from TmpCertifRiten where 1=0 "
        PAggiorna.PerformClick()

    End Sub


    ''' <summary>
    ''' The export runs the grid's current query again and writes the result as a
    ''' semicolon-separated CSV. V6 passes whether the A3 license is valid.
    ''' </summary>
    Private Sub pEsportaXls_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pEsportaXls.Click
        Dim Rs As New Recordset
        Rs.Open(db, GrigliaMov.ZRecordSource, False, "")
        Dim V6 As Boolean = Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.A3)
        Cursor = Cursors.WaitCursor
        Rs.EsportaCSV("", "CU", True, V6, True, ";", True, "csv", False)
        Cursor = Cursors.Default
        Rs.Dispose()
    End Sub


    ''' <summary>
    ''' The print prints the grid's current query. Its title depends on whether the CU option or the
    ''' F24 option is chosen.
    ''' </summary>
    Private Sub pStampa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pStampa.Click
        Dim M As New MpuRe2.Mpu
        Dim Testata As String = ""
        If OptCU.Checked Then
            Testata = "Elenco di controllo per Certificazione Unica"
        Else
            Testata = "Elenco di controllo per F24"
        End If
        Dim Flag As String = Ge.ReadINIfile(db, "Varie", "DataStampa", "")

        ' Only a DataStampa value of "-1" appends the current date and time. A missing or empty
        ' key gives Val 0, and nothing is added.
        If Val(Flag) = -1 Then
            Testata = Testata & "   " & Now.ToString
        End If

        M.StampaTabella(db, GrigliaMov.ZRecordSource, 8.25, True, Testata)
    End Sub
    ''' <summary>
    ''' An error line is appended to MessaggioErrore only when the field is required and empty.
    ''' Messages from several calls accumulate there.
    ''' </summary>
    Private Sub ControllaCampo(ByVal campo As String, ByVal dato As String, ByVal obbligatorio As Boolean)
        If obbligatorio = True AndAlso dato = "" Then
            MessaggioErrore = MessaggioErrore & ControlChars.CrLf & "Il campo " & campo & " è obbligatorio"
        End If
    End Sub

End Class
