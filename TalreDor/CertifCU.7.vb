' Builds a work table of withholding-tax invoices for the chosen VAT register and CFP value, and
' shows it in a grid for the CU or F24 option. The click handler first empties TmpCertifRitenNew.
' It then walks the registrations in articoli in descending date order. For each registration that
' passes the subject, settlement, date and paid-withholding filters, it reads the VAT lines in
' moviva and the journal rows in movimenti tied to each line. It writes one table row per
' registration with signed totals, the withholding amount and code, and payment references. Only
' after the loop is the grid's record source set and refreshed, so the table is filled before the
' grid query runs.
Imports GeneralCls
Imports MdbSQL
Imports Utility.ConvertiDato
Imports Utility.GestioneFiles
Imports FunzioniComuni
Imports System.Data.OleDb
Imports System.String
Imports MccFunzioniFatture
Imports System.Linq

Partial Public Class CertifCU
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The guards run first and return before the work table is touched: a register must be chosen,
    ''' F24 or CU must be checked, and under CU both dates must fall in one calendar year, so a
    ''' December start with a January end is refused.
    ''' </summary>
    Private Sub PAggiornaNew_Click(sender As System.Object, e As System.EventArgs) Handles PAggiornaNew.Click
        Dim Dat As Recordset
        Dim Aus As Recordset
        Dim Sql As String
        ' Holds the type code of the chosen register; the Select Case on it below decides the sign
        ' of each withholding amount.
        Dim RegistroIvaArticoliPerRit As Object
        Dim TotDare As Decimal
        Dim TestoAssociatiDaVisFatt As String
        ' Holds the whole non-Enasarco withholding of the current registration. It is reset per
        ' registration, summed over all its VAT lines, and feeds imprit, netto and the derived
        ' taxable base.
        Dim ImpRitArticolo As Decimal
        Dim NoSogRit As Decimal
        Dim SogRit As Decimal
        ' Set to True once any journal row of the registration has a nonzero ArtPagRit; it drives
        ' the paid/unpaid filter and the ritgiaversata column.
        Dim RitGiaVersata As Boolean
        ' Stays empty until a withholding code is found, then holds the first code found, and
        ' becomes Err when two different codes are seen.
        Dim TipoRit As String
        Dim ImpRit As Decimal
        Dim RigheIva As Integer
        Dim RigheRit As Integer
        Dim TipoIva As Integer
        Dim Lordo As Decimal

        Dim Imponibile As Decimal
        Dim Iva As Decimal
        Dim Ivaind As Decimal
        Dim DtPagRit As DateTime
        Dim ArtRit As Long
        Dim ArtPag As Long
        Dim Dtp As DateTime
        Dim MovIva As Recordset
        Dim MovIvaT As Recordset
        Dim CauEstr As String
        Dim EstremiPerCertif As String
        Dim Forf As Boolean

        Dim Imp As String
        Dim SogRitApplicata As Decimal

        Dim SoggCU As Boolean


        If RIvaX.Value = "" Then
            FunzioniComuni.MsgBlu(RIvaX, "selezionare un registro iva", Me, 0, 0)
            Exit Sub
        End If
        If Not OptF24.Checked And Not OptCU.Checked Then
            MsgBox("Selezionare una delle opzioni F24 o CU", MsgBoxStyle.Information)
            Exit Sub
        End If
        If OptCU.Checked Then
            If Year(CDate(DaData.Value)) <> Year(CDate(AaData.Value)) Then
                FunzioniComuni.MsgBlu(DaData, "l'intervallo date deve appartenere al medesimo anno", Me, 0, 0)
                Exit Sub
            End If
        End If
        OggettoTab.Enabled = True

        Cursor = Cursors.WaitCursor

        ' The table is emptied on every run, so the grid shows only the rows this pass writes; the
        ' 1=0 selection opens Dat empty, just for appending.
        db.Execute("Truncate Table TmpCertifRitenNew", True)
        Dat = New Recordset

        Dat.Open(db, "select * from TmpCertifRitenNew where 1=0", False, "", Nothing, False, False, Nothing, 30)
        RegistroIvaArticoliPerRit = db.RicTabN("registriiva", "tipo", "cod", RIvaX.Value)

        Sql = "SELECT * FROM articoli"
        Sql = Sql & " WHERE " & Ge.Cw("riva", RIvaX.Value)
        Sql = Sql & " AND " & Ge.Cw("CFP", CFP.Value)
        If Conto.Value <> "" Then
            Sql = Sql & " AND " & Ge.Cw("CONTO", Conto.Value)
        End If
        ' Rows are appended in this order: register, CFP, account, then newest date and protocol
        ' first.
        Sql = Sql & " ORDER BY RIVA,CFP,CONTO,DT DESC,nprot DESC,est"
        MovIva = New Recordset

        MovIva.Open(db, Sql, False, "", Nothing, False, True, Nothing, 30)
        Try
        Do While Not MovIva.NoMatch

            ' Both flags come from the registry record matching the row's account and CFP. A
            ' registration is processed only when SoggCU is set; under F24, Forfettario parties
            ' are also left out, while under CU they stay.
            SoggCU = db.RicTabN("Anagrafiche", "SoggCU", "cod", MovIva.Field("conto").Value, "cfp", MovIva.Field("cfp").Value)
            Forf = db.RicTabN("Anagrafiche", "Forfettario", "cod", MovIva.Field("conto").Value, "cfp", MovIva.Field("cfp").Value)

            If SoggCU And Not (OptF24.Checked And Forf) Then
                TotDare = 0
                TestoAssociatiDaVisFatt = ""
                ' Returns the payment text used in the descriptions and is given TotDare, which
                ' the check below compares with the registration's totdapagare.
                TestoAssociatiDaVisFatt = VerficaSeFatturaPagataNuovo(MovIva.Field("ARTICOLO").Value, MovIva.Field("notavar").Value, db, TotDare, -1D, False)

                ' With SoloFattureSaldate on, only registrations whose TotDare equals totdapagare
                ' exactly are kept; any other jumps to pperr and the next registration.
                If SoloFattureSaldate.Value = True Then
                    If TotDare = MovIva.Field("totdapagare").Value Then

                    Else
                        GoTo pperr
                    End If
                End If


                ' ArtPag is the payment registration whose ArticoloFattPagata points at this
                ' invoice, and Dtp is its date, later stored as dtpag.
                ArtPag = db.RicTabN("Pagamenti", "Articolo", "ArticoloFattPagata", MovIva.Field("Articolo").Value)
                Dtp = db.RicTabN("Articoli", "dt", "Articolo", ArtPag)

                ImpRitArticolo = 0
                NoSogRit = 0
                SogRit = 0

                ArtRit = 0

                Aus = New Recordset
                ' The first journal row with a nonzero ArtPagRit gives the withholding payment
                ' registration; ArtRit stays 0 when there is none. The per-line loop below may
                ' replace both this value and its date.
                Sql = "select ArtPagRit from movimenti where " & Ge.Cw("anno", "=", MovIva.Field("anno").Value) & " and " & Ge.Cw("articolo", "=", MovIva.Field("articolo").Value) & " and " & Ge.Cw("ArtPagRit", "<>", 0)
                Aus.Open(db, Sql, False, "", Nothing, False, False, Nothing, 30)
                If Not Aus.NoMatch Then
                    ArtRit = Aus.Field("ArtPagRit").Value
                End If
                Aus.Dispose()

                DtPagRit = Ge.DtToString(db.RicTabN("articoli", "dt", "articolo", ArtRit))
                ' The date range is tested only here, after the lookups above, so registrations
                ' outside DaData..AaData still run those queries before being skipped.
                If MovIva.Field("DT").Value < DaData.Value Or MovIva.Field("DT").Value > AaData.Value Then
                    GoTo pperr
                End If

                ' Credit notes (notavar 1) get a factor of -1, so every amount summed below is
                ' negated; a credit-note line with imponibile 100 adds -100.
                If MovIva.Field("NOTAVAR").Value = "1" Then
                    TipoIva = -1
                Else
                    TipoIva = 1
                End If

                Lordo = 0
                Imponibile = 0
                Iva = 0
                Ivaind = 0
                RitGiaVersata = False
                TipoRit = ""
                ImpRit = 0

                ' Only VAT lines not flagged NoCU count, read in POSI order; the journal rows of
                ' each line are matched through PosiRigaIva.
                Sql = "select * from moviva where " & Ge.Cw("anno", "=", MovIva.Field("anno").Value) & " and " & Ge.Cw("articolo", "=", MovIva.Field("articolo").Value)
                Sql = Sql & " and " & Ge.Cw("NoCU", "=", False) & " ORDER BY POSI"

                MovIvaT = New Recordset


                MovIvaT.Open(db, Sql, False, "", Nothing, False, False, Nothing, 30)
                Do While Not MovIvaT.NoMatch
                    Imponibile = Imponibile + MovIvaT.Field("imponibile").Value * TipoIva
                    Iva = Iva + MovIvaT.Field("iva").Value * TipoIva
                    Ivaind = Ivaind + MovIvaT.Field("ivaind").Value * TipoIva
                    Lordo = Lordo + MovIvaT.Field("totlordo").Value * TipoIva

                    Sql = "select rit, impodare, impoavere from movimenti "
                    Sql = Sql & " where " & Ge.Cw("anno", "=", MovIva.Field("anno").Value) & " and " & Ge.Cw("articolo", "=", MovIva.Field("articolo").Value) & " and " & Ge.Cw("tiporiga", "=", 3) & " and " & Ge.Cw("PosiRigaIva", "=", MovIvaT.Field("posi").Value)
                    Sql = Sql & " and Rit<>''"
                    Aus.Open(db, Sql, False, "", Nothing, False, False, Nothing, 30)

                    Do While Not Aus.NoMatch
                        Aus.MoveNext()
                    Loop
                    Aus.Dispose()


                    RigheIva = 0
                    RigheRit = 0
                    ' Per VAT line, RitFam/ImpRitFam hold the withholding rows from slot 1 on (slots 1
                    ' and 2, grown when there are more). Slot 0 is never used, and all slots restart
                    ' at zero for each VAT line.
                    Dim RitFam(2) As String
                    RitFam(1) = ""
                    RitFam(2) = ""
                    Dim ImpRitFam(2) As Decimal
                    ImpRitFam(1) = 0
                    ImpRitFam(2) = 0
                    ' Reads all journal rows attached to this VAT line. Type 3 rows are
                    ' withholdings, and only those whose Ritenute code is not Enasarco go into the
                    ' slots.
                    Sql = "select * from movimenti where " & Ge.Cw("anno", "=", MovIva.Field("anno").Value) & " and " & Ge.Cw("articolo", "=", MovIva.Field("articolo").Value)
                    Sql = Sql & " and " & Ge.Cw("PosiRigaIva", "=", MovIvaT.Field("posi").Value)
                    Sql = Sql & " ORDER BY POSI"
                    Aus.Open(db, Sql, False, "", Nothing, False, False, Nothing, 30)
                    Do While Not Aus.NoMatch

                        ' A row with a payment link marks the registration as paid and takes over
                        ' ArtRit and its date, so the last such row read wins.
                        If Aus.Field("artpagrit").Value <> 0 Then
                            RitGiaVersata = True
                            ArtRit = Aus.Field("artpagrit").Value

                            DtPagRit = Ge.DtToString(db.RicTabN("articoli", "dt", "articolo", Aus.Field("artpagrit").Value))
                        End If

                        ' The amount is dare plus avere, signed by TipoIva, and negated again for
                        ' register types 01, 02, 04, 07 and 09. Example: avere 200 on a plain
                        ' invoice in a type 01 register gives -200; in a type 03 register it stays
                        ' 200.
                        ImpRit = (Aus.Field("impodare").Value + Aus.Field("impoavere").Value) * TipoIva
                        Select Case RegistroIvaArticoliPerRit
                            Case "01", "02", "04", "07", "09"
                                ImpRit = ImpRit * -1
                            Case "03", "05"

                        End Select
                        If Aus.Field("tiporiga").Value = 0 Then

                            RigheIva = RigheIva + 1
                        End If

                        If Aus.Field("tiporiga").Value = 3 Then
                            If db.RicTabN("Ritenute", "Enasarco", "Cod", Aus.Field("rit").Value) = False Then
                                RigheRit = RigheRit + 1
                                ' Both arrays grow when a line has more than two withholding rows,
                                ' so slot RigheRit always exists; a third row resizes both to
                                ' index 3.
                                If RigheRit > UBound(RitFam) Then
                                    ReDim Preserve RitFam(RigheRit)
                                    ReDim Preserve ImpRitFam(RigheRit)
                                End If
                                ImpRitFam(RigheRit) = ImpRit
                                RitFam(RigheRit) = Aus.Field("rit").Value
                            End If

                        End If
                        Aus.MoveNext()
                    Loop
                    Aus.Dispose()

                    ' ImpRitArticolo adds every slot of every VAT line, so it is the invoice's
                    ' whole non-Enasarco withholding. Example: 100 on one line and 50 on another
                    ' gives 150.
                    ImpRitArticolo = ImpRitArticolo + ImpRitFam.Sum()
                    ' Only slots 1 and 2 are compared. When two rows on one line carry different
                    ' codes, the user is warned that the CU may be wrong, and the registration is
                    ' marked Err.
                    Select Case RigheRit
                        Case Is > 1
                            If RitFam(1) <> RitFam(2) Then
                                MsgBox("Attenzione: protocollo " & MovIva.Field("nprot").Value.ToString & MovIva.Field("est").Value & vbLf & " cè più di un codice ritenuta (" & RitFam(1) & " " & RitFam(2) & ")" & vbCrLf & "la CU potrebbe non risultare corretta", MsgBoxStyle.Exclamation)
                                TipoRit = "Err"
                            End If
                    End Select

                    ' Across VAT lines, TipoRit keeps the first code found; a later line whose
                    ' first code differs raises the same warning and sets Err.
                    If RitFam(1) <> "" Then

                        If TipoRit = "" Then
                            TipoRit = RitFam(1)
                        Else
                            If TipoRit <> RitFam(1) Then
                                MsgBox("Attenzione: protocollo " & MovIva.Field("nprot").Value.ToString & MovIva.Field("est").Value & vbLf & " cè più di un codice ritenuta (" & TipoRit & " " & RitFam(1) & ")" & vbCrLf & "la CU potrebbe non risultare corretta", MsgBoxStyle.Exclamation)
                                TipoRit = "Err"
                            End If
                        End If
                    End If


                    MovIvaT.MoveNext()
                Loop
                ' NRigheIva ends up as the number of VAT lines read, replacing the per-line
                ' counter above.
                RigheIva = MovIvaT.RecordCount
                MovIvaT.Dispose()
                ' OptTutte keeps every registration. OptSoloDaInserireInCU keeps only those whose
                ' withholding is already paid, and OptSoloRitenNONPagata only those not yet paid.
                If OptTutte.Checked OrElse (Not (OptSoloDaInserireInCU.Checked And RitGiaVersata = False) AndAlso Not (OptSoloRitenNONPagata.Checked And RitGiaVersata = True)) Then
                    ' Rebuilds the taxable base from the withholding: divide by the rate, then
                    ' apply the taxable share. Example: withholding 200, Perc 20 and PercImp 50
                    ' give 200*100/20 = 1000, then 1000*50/100 = 500. A zero rate leaves 0.
                    If CalcoloSoggRitPerDifferenza.Value = True Then
                        If TipoRit <> "" Then
                            Dim PercRit As Decimal, PercImp As Decimal
                            PercRit = db.RicTabN("Ritenute", "Perc", "Cod", TipoRit)
                            PercImp = db.RicTabN("Ritenute", "PercImp", "Cod", TipoRit)
                            SogRitApplicata = 0
                            If PercRit <> 0 Then SogRitApplicata = (ImpRitArticolo * 100) / PercRit


                            SogRitApplicata = (SogRitApplicata * PercImp) / 100
                            SogRitApplicata = Arrotonda(SogRitApplicata, 2, 3)
                        End If
                    End If

                    ' NoSogRit is written as 0. SogRit carries the derived base only when the
                    ' derivation ran for a found code; otherwise it is 0 too.
                    Imp = ""
                    NoSogRit = 0
                    SogRit = 0
                    If CalcoloSoggRitPerDifferenza.Value = True And TipoRit <> "" Then SogRit = SogRitApplicata
                    Dat.AddNew()
                    Dat.Field("NProt").Value = MovIva.Field("NProt").Value
                    Dat.Field("Est").Value = MovIva.Field("est").Value
                    Dat.Field("dt").Value = MovIva.Field("Dt").Value.date
                    ' caudescr joins the causal code and its description, then the registration
                    ' description on a new line if present, then the payment text when AnchePagam
                    ' is on.
                    CauEstr = MovIva.Field("CausaleArt").Value & " " & db.RicTabN("causaliart", "descrizione", "cod", MovIva.Field("causaleart").Value)
                    If MovIva.Field("descrizione").Value <> "" Then
                        CauEstr = CauEstr & vbCrLf & MovIva.Field("descrizione").Value
                    End If
                    If AnchePagam.Value = True Then
                        CauEstr = CauEstr & vbLf & "Pagamento:" & vbLf & TestoAssociatiDaVisFatt
                    End If
                    Dat.Field("caudescr").Value = CauEstr
                    CauEstr = ""
                    ' For CFP P the party name comes from descrizione1; for any other CFP it comes
                    ' from ragsoc1 and ragsoc2. The document number and date follow on a second
                    ' line.
                    If MovIva.Field("cfp").Value <> "P" Then
                        CauEstr = CauEstr & db.RicTabN("anagrafiche", "ragsoc1", "cfp", MovIva.Field("cfp").Value, "cod", MovIva.Field("conto").Value)
                        CauEstr = CauEstr & " " & db.RicTabN("anagrafiche", "ragsoc2", "cfp", MovIva.Field("cfp").Value, "cod", MovIva.Field("conto").Value)
                    Else
                        CauEstr = CauEstr & db.RicTabN("anagrafiche", "descrizione1", "cfp", MovIva.Field("cfp").Value, "cod", MovIva.Field("conto").Value)
                    End If
                    CauEstr = CauEstr & vbCrLf & "n.doc." & MovIva.Field("ndoc").Value & " del " & Ge.DtToString(MovIva.Field("dtdoc").Value)
                    Dat.Field("fornitore").Value = CauEstr
                    Dat.Field("lordo").Value = Lordo
                    Dat.Field("NoSogRit").Value = NoSogRit
                    Dat.Field("SogRit").Value = SogRit


                    Dat.Field("imprit").Value = ImpRitArticolo
                    Dat.Field("TipoRit").Value = TipoRit
                    Dat.Field("ritgiaversata").Value = RitGiaVersata
                    Dat.Field("dtpag").Value = Ge.DtToString(Dtp)
                    Dat.Field("dtpagrit").Value = DtPagRit
                    Dat.Field("imponibile").Value = Imponibile
                    Dat.Field("iva").Value = Iva
                    Dat.Field("ivaind").Value = Ivaind
                    ' Net is gross minus the whole withholding; lordo 1220 with withholding 200
                    ' gives 1020.
                    Dat.Field("netto").Value = Lordo - ImpRitArticolo
                    Dat.Field("notavar").Value = MovIva.Field("notavar").Value
                    Dat.Field("artpagrit").Value = ArtRit
                    Dat.Field("artpag").Value = ArtPag
                    Dat.Field("riva").Value = MovIva.Field("riva").Value
                    ' nreg keeps the registration number, so a grid row can be traced back to
                    ' articoli.
                    Dat.Field("nreg").Value = MovIva.Field("articolo").Value
                    Dat.Field("cfp").Value = MovIva.Field("cfp").Value
                    Dat.Field("conto").Value = MovIva.Field("conto").Value
                    Dat.Field("NRigheIva").Value = RigheIva


                    EstremiPerCertif = "n.doc." & MovIva.Field("ndoc").Value & " del " & Ge.DtToString(MovIva.Field("dtdoc").Value)
                    If AnchePagam.Value = True Then
                        EstremiPerCertif = EstremiPerCertif & vbLf & "Pagamento:" & vbLf & TestoAssociatiDaVisFatt
                    End If
                    Dat.Field("EstremiPerCertif").Value = EstremiPerCertif

                    Dat.Field("Forfettario").Value = Forf
                    ' Imp is not assigned after being cleared above, so only an Err code sets
                    ' AspRiga to 4.
                    If Imp <> "" Or TipoRit = "Err" Then
                        Dat.Field("AspRiga").Value = 4
                    End If
                    Dat.Update()
                End If
            End If
' Every skip jumps here, so the loop still advances to the next registration.
pperr:
            MovIva.MoveNext()
        Loop
        Catch
            Cursor = Cursors.Default
            Throw
        Finally
            MovIva.Dispose()
            Dat.Dispose()
        End Try


        ' Both grid queries read the same table and differ only in that, with AnchePagam on,
        ' CauDescr also appears as EstremiPagam. Columns are renamed for display: Imponibile shows
        ' as Lordo, and iva is the sum of Iva and Ivaind.
        If AnchePagam.Value = False Then
            Sql = "Select Selezionato, Dt, NProt+Est as Nprot,Conto, Fornitore, Forfettario as Forf, NotaVar as NVar, Netto,DtPag,Imponibile as Lordo,  NoSogRit as NoSggRit, TipoRit, SogRit as ImponibileRit, ImpRit as ImportoRit, RitGiaVersata as RitGiaVers, DtPagRit,Iva+Ivaind as iva, Riva, NRigheIva,ArtPag  as NregPag, ArtPagRit as NregPagRit, Nreg, ID, CFP, CauDescr, AspRiga From TmpCertifRitenNew"
        Else
            Sql = "Select Selezionato, Dt, NProt+Est as Nprot,Conto, Fornitore, Forfettario as Forf,CauDescr as EstremiPagam, NotaVar as NVar, Netto,DtPag,Imponibile as Lordo,  NoSogRit as NoSggRit, TipoRit, SogRit as ImponibileRit, ImpRit as ImportoRit, RitGiaVersata as RitGiaVers, DtPagRit,Iva+Ivaind as iva, Riva, NRigheIva,ArtPag  as NregPag, ArtPagRit as NregPagRit, Nreg, ID, CFP, CauDescr, AspRiga From TmpCertifRitenNew"
        End If
        ' Setting the record source and refreshing shows the rows just written; TotRitenute is
        ' then reset to 0.
        GrigliaMov.ZRecordSource = Sql
        GrigliaMov.zValoreIniziale = Nothing
        GrigliaMov.McRefresh1(False)

        Cursor = Cursors.Default
        TotRitenute.Value = 0


    End Sub


End Class
