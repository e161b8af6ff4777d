' Builds a withholding-tax certificate list for one VAT register. PAggiorna_Click checks the
' filters and empties TmpCertifRiten. It then reads the matching invoices from articoli, with
' their VAT rows from moviva and the linked movements from movimenti, and appends one summary row
' per invoice that passes the filters. The grid GrigliaMov is then bound to TmpCertifRiten, with a
' column set chosen by AnchePagam. AzzeraGrigliaMov binds the same grid to an empty query of that
' table and disables OggettoTab. The temporary table carries the data from filling to display, so
' the grid is refreshed only after the whole loop has written its rows.
Partial Public Class CertifCU
    Inherits System.Windows.Forms.Form

    Private Sub PAggiorna_Click(sender As System.Object, e As System.EventArgs) Handles PAggiorna.Click
        ' Validation stops at the first failed check, so the register check always wins over the
        ' others.
        If RIvaX.Value = "" Then
            MsgBlu(RIvaX, "selezionare un registro iva", Me, 0, 0) : Exit Sub
        End If
        ' Only in CU mode must both bounds fall in one calendar year, and only the years are
        ' compared; F24 mode accepts any span.
        If OptCU.Checked Then
            If Year(CDate(DaData.Value)) <> Year(CDate(AaData.Value)) Then
                MsgBlu(DaData, "l'intervallo date deve appartenere al medesimo anno", Me, 0, 0) : Exit Sub
            End If
        End If
        ' This runs after the register and year checks, so with neither option set a CU year error
        ' can never appear.
        If Not OptF24.Checked And Not OptCU.Checked Then
            MsgBox("Selezionare una delle opzioni F24 o CU", vbInformation) : Exit Sub
        End If
        OggettoTab.Enabled = True
        Me.Cursor = Cursors.WaitCursor
        ' The table is emptied on every run, so the grid only ever shows the latest run's rows.
        db.Execute("Truncate Table TmpCertifRiten", True)
        Dim rs As New MdbSQL.Recordset
        ' The "1=0" query opens the table with no rows; it is used only to append results through
        ' AddNew and Update.
        rs.Open(db, "select * from TmpCertifRiten where 1=0", False, "", Nothing, False, False, Nothing, 30)
        ' The register type is read once here and is used later to decide whether movement amounts
        ' get their sign flipped.
        Dim tipoReg = db.RicTabN("registriiva", "tipo", New Object() {"cod", RIvaX.Value})
        Dim rsE As New MdbSQL.Recordset
        rsE.Open(db, "select * from TmpPerContoElenchiFatture where 1=0", False, "", Nothing, False, False, Nothing, 30)
        Dim strsql = "SELECT * FROM articoli"
        ' Register and CFP always filter the invoices, and CONTO only when it is filled; within an
        ' account, the newest date and protocol come first.
        strsql += " WHERE " & Ge.Cw("riva", RIvaX.Value)
        strsql += " AND " & Ge.Cw("CFP", CFP.Value)
        If Conto.Value <> "" Then strsql += " AND " & Ge.Cw("CONTO", Conto.Value)
        strsql += " ORDER BY RIVA,CFP,CONTO,DT DESC,nprot DESC,est"
        Dim rsM As New MdbSQL.Recordset
        rsM.Open(db, strsql, False, "", Nothing, False, True, Nothing, 30)
        ' On any error the wait cursor is restored before rethrowing, and Finally disposes the
        ' recordsets. On success the cursor is reset only after the grid refresh.
        Try
        Dim tot As Decimal, totImp As Decimal, totIva As Decimal, totIvaInd As Decimal
        Dim segno As Integer
        Dim TipoRit As String
        Dim ArtPagRit As Long
        Dim DtPagRit As String
        Dim ritgiaversata As Boolean
        While Not rsM.NoMatch
            ' Two lookups per invoice by conto and cfp: invoices not subject to CU are skipped,
            ' and in F24 mode flat-rate ones are skipped too.
            Dim Soggcu As Boolean = db.RicTabN("Anagrafiche", "SoggCU", "cod", rsM.Field("conto").Value, "cfp", rsM.Field("cfp").Value)
            Dim Forfettario As Boolean = db.RicTabN("Anagrafiche", "Forfettario", "cod", rsM.Field("conto").Value, "cfp", rsM.Field("cfp").Value)
            If Not Soggcu Then GoTo NonSoggCU
            If OptF24.Checked And Forfettario Then GoTo nonCalcolanteF24
            Dim ImpPerDareFatturaPagata As Decimal
            Dim TestoRitenutaFatturaPagata As String
            ImpPerDareFatturaPagata = 0
            TestoRitenutaFatturaPagata = ""
            ' ImpPerDareFatturaPagata is passed in at zero, and it is the value the next line
            ' compares with totdapagare. The returned text is shown only when AnchePagam is set.
            TestoRitenutaFatturaPagata = VerficaSeFatturaPagataNuovo(rsM.Field("ARTICOLO").Value, rsM.Field("notavar").Value, db, ImpPerDareFatturaPagata, -1, False)
            ' With SoloFattureSaldate, an invoice is kept only when totdapagare matches that
            ' amount exactly.
            If ((SoloFattureSaldate.Value = True) AndAlso rsM.Field("totdapagare").Value <> ImpPerDareFatturaPagata) Then GoTo NonMostrareRigaxFatturaPagata
            segno = 1
            ' NOTAVAR "1" gives segno -1, so every sum below is negated for that invoice.
            If rsM.Field("NOTAVAR").Value = "1" Then segno = -1
            ' These accumulators are declared outside the loop, so they must be reset for each
            ' invoice or values would carry over.
            tot = 0 : totImp = 0 : totIva = 0 : totIvaInd = 0
            ArtPagRit = 0 : DtPagRit = "" : ritgiaversata = False : TipoRit = ""
            Dim ImponibileSoggRit, ImponibileSoggRitCalcolato, SoggRitCalcolato As Decimal
            ImponibileSoggRit = 0 : ImponibileSoggRitCalcolato = 0 : SoggRitCalcolato = 0 : Dim ImportoSoggRit As Decimal = 0
            Dim ImportoRit As Decimal
            ImportoRit = 0
            strsql = "select * from moviva where " & Ge.Cw("anno", "=", rsM.Field("anno").Value) & " and " & Ge.Cw("articolo", "=", rsM.Field("articolo").Value)
            strsql += " ORDER BY POSI"
            Dim rsRig As New MdbSQL.Recordset
            rsRig.Open(db, strsql, False, "", Nothing, False, False, Nothing, 30)
            While Not rsRig.NoMatch
                ' Rows flagged NoCu add nothing to any total, but they are still counted in
                ' RecordCount further down.
                If rsRig.Field("NoCu").Value = True Then GoTo NonMettereInCU
                totImp += rsRig.Field("imponibile").Value * segno
                totIva += rsRig.Field("iva").Value * segno
                totIvaInd += rsRig.Field("ivaind").Value * segno
                tot += rsRig.Field("totlordo").Value * segno
                Dim rsz As New MdbSQL.Recordset
                ' A VAT row with no tiporiga 3 movement counts fully as not subject: imponibile
                ' 1000 with segno 1 adds 1000 to ImponibileSoggRitCalcolato.
                If Not db.Esiste("movimenti", "articolo", rsM.Field("articolo").Value, "PosiRigaIva", rsRig.Field("posi").Value, "tiporiga", 3) Then
                    ImponibileSoggRitCalcolato += rsRig.Field("imponibile").Value * segno
                End If
                ' This first pass reads only the withholding movements (tiporiga 3) tied to this
                ' VAT row's position.
                strsql = "select rit, impodare, impoavere from movimenti "
                strsql += " where " & Ge.Cw("anno", "=", rsM.Field("anno").Value) & " and " & Ge.Cw("articolo", "=", rsM.Field("articolo").Value)
                strsql += " and " & Ge.Cw("tiporiga", "=", 3) & " and " & Ge.Cw("PosiRigaIva", "=", rsRig.Field("posi").Value)
                rsz.Open(db, strsql, False, "", Nothing, False, False, Nothing, 30)
                While Not rsz.NoMatch
                    ' The row's taxable amount is added once if any withholding movement on it
                    ' carries a code.
                    If rsz.Field("Rit").Value <> "" Then SoggRitCalcolato += rsRig.Field("imponibile").Value * segno : Exit While
                    rsz.MoveNext()
                End While
                rsz.Dispose()
                Dim ImpiRit As Integer, ImpiNoRit As Integer
                ImpiRit = 0 : ImpiNoRit = 0
                ' Imp, ImpR and TipoR are used from index 1. Movements beyond three tiporiga 0 or
                ' two non-Enasarco withholding ones are added into the last slot.
                Dim Imp(3) As Decimal
                Imp(1) = 0 : Imp(2) = 0 : Imp(3) = 0
                Dim TipoR(2) As String
                TipoR(1) = "" : TipoR(2) = ""
                Dim ImpR(2) As Decimal
                ImpR(1) = 0 : ImpR(2) = 0
                strsql = "select * from movimenti where " & Ge.Cw("anno", "=", rsM.Field("anno").Value) & " and " & Ge.Cw("articolo", "=", rsM.Field("articolo").Value)
                strsql += " and " & Ge.Cw("PosiRigaIva", "=", rsRig.Field("posi").Value) & " ORDER BY POSI"
                rsz.Open(db, strsql, False, "", Nothing, False, False, Nothing, 30)
                While Not rsz.NoMatch
                    ' Any movement with artpagrit marks the invoice's withholding as paid. With
                    ' several, the last one read sets ArtPagRit and DtPagRit.
                    If rsz.Field("artpagrit").Value <> 0 Then
                        ritgiaversata = True
                        ArtPagRit = rsz.Field("artpagrit").Value
                        Dim ControlloDt1 As DateTime = db.RicTabN("articoli", "dt", "articolo", rsz.Field("artpagrit").Value)
                        DtPagRit = Ge.DtToString(ControlloDt1)
                    End If
                    Dim Importo As Decimal, ImporToSegnato As Decimal
                    ' The movement amount is impodare plus impoavere, then multiplied by segno.
                    Importo = (rsz.Field("impodare").Value + rsz.Field("impoavere").Value)
                    ImporToSegnato = Importo * segno
                    Dim TipoRegx = tipoReg
                    ' For these register types the sign is flipped again: a credit note amount of
                    ' 100 becomes -100 with segno, then 100 here.
                    If TipoRegx = "01" OrElse TipoRegx = "02" OrElse TipoRegx = "04" OrElse TipoRegx = "07" OrElse TipoRegx = "09" Then
                        ImporToSegnato = ImporToSegnato * -1
                    End If
                    ' Tiporiga 0 amounts fill Imp(1), Imp(2) and Imp(3) in POSI order; the fourth
                    ' and later all add into Imp(3).
                    If rsz.Field("tiporiga").Value = 0 Then
                        ImpiNoRit += 1
                        Imp(Math.Min(ImpiNoRit, 3)) += ImporToSegnato
                    End If
                    If rsz.Field("tiporiga").Value = 3 Then
                        ' Only codes whose Enasarco flag is False go into ImpR and TipoR; Enasarco
                        ' withholdings add nothing to these totals.
                        If db.RicTabN("Ritenute", "Enasarco", "Cod", rsz.Field("rit").Value) = False Then
                            ImpiRit += 1
                            ImpR(Math.Min(ImpiRit, 2)) += ImporToSegnato
                            ' The first two codes are always stored. From the third on, slot 2 is
                            ' overwritten only while both stored codes are equal.
                            If ImpiRit <= 2 OrElse TipoR(2) = TipoR(1) Then TipoR(Math.Min(ImpiRit, 2)) = rsz.Field("rit").Value
                        End If
                    End If
                    rsz.MoveNext()
                End While
                rsz.Dispose()
                ' When the row carries any withholding, its first tiporiga 0 amount is the subject
                ' base; otherwise it counts as not subject. Example: Imp 800/200/0 with ImpR(1)
                ' 160 gives SoggRit +800, NoSogRit +200, ImportoRit +160.
                If ImpR(1) + ImpR(2) <> 0 Then
                    ImponibileSoggRit += Imp(1) 'deve essere Imp(1) e non += ImponibileSoggRit + Imp(1) + Imp(2)
                Else
                    ImportoSoggRit += Imp(1)
                End If
                ImportoSoggRit = ImportoSoggRit + Imp(2) + Imp(3)
                ImportoRit = ImportoRit + ImpR(1) + ImpR(2)
                ' Two different codes on the same VAT row set TipoRit to "Err".
                If ImpiRit > 1 Then
                    If TipoR(1) <> TipoR(2) Then
                        MsgBox("Attenzione: protocollo " + rsM.Field("nprot").Value.ToString + rsM.Field("est").Value + "(" + rsM.Field("Articolo").Value.ToString + " " + rsM.Field("Anno").Value.ToString + ")" + vbLf + " cè più di un codice ritenuta (" + TipoR(1) + " " + TipoR(2) + ")" + vbCrLf + "la CU potrebbe non risultare corretta", vbExclamation)
                        TipoRit = "Err"
                    End If
                End If
                ' Across VAT rows, the first code found sets TipoRit, and a different code on a
                ' later row sets it to "Err" and warns.
                If TipoR(1) <> "" Then
                    If TipoRit = "" Then
                        TipoRit = TipoR(1)
                    Else
                        If TipoRit <> TipoR(1) Then
                            MsgBox("Attenzione: protocollo " + rsM.Field("nprot").Value.ToString + rsM.Field("est").Value + vbLf + " cè più di un codice ritenuta (" + TipoRit + " " + TipoR(1) + ")" + vbCrLf + "la CU potrebbe non risultare corretta", vbExclamation)
                            TipoRit = "Err"
                        End If
                    End If
                End If
NonMettereInCU:
                rsRig.MoveNext()
            End While
            ' RecordCount is read after the loop and includes the NoCu rows skipped above.
            Dim rgTotali As Integer = rsRig.RecordCount
            rsRig.Dispose()
            ' OptTutte keeps every invoice; the other two options filter on ritgiaversata only
            ' after all sums are built.
            If OptTutte.Checked Then
            ElseIf OptSoloDaInserireInCU.Checked And ritgiaversata = False Then
                GoTo NonMostrareRigaInsExNonTutte
            ElseIf OptSoloRitenNONPagata.Checked And ritgiaversata = True Then
                GoTo NonMostrareRigaNoRitNonPagata
            End If
            ' Recalculation needs a single known code. With TipoRit empty or "Err", the row-based
            ' calculated figures are kept.
            If CalcoloSoggRitPerDifferenza.Value = True Then
                If TipoRit <> "" AndAlso TipoRit <> "Err" Then
                    'prende le perc dalla tabella Ritenute
                    Dim Rit As Decimal = db.RicTabN("Ritenute", "Perc", "Cod", TipoRit)
                    Dim PercImp As Decimal = db.RicTabN("Ritenute", "PercImp", "Cod", TipoRit)
                    Dim ImportoSoggRitRecordSet As Decimal
                    ImportoSoggRitRecordSet = 0
                    ' Example: ImportoRit 200 with Perc 20 gives 1000, and PercImp 100 keeps it at
                    ' 1000. If SoggRitCalcolato was 1005, the 5 moves to
                    ' ImponibileSoggRitCalcolato, so their sum stays the same. With Perc 0 the
                    ' base is 0 and all of it moves.
                    If Rit <> 0 Then ImportoSoggRitRecordSet = ImportoRit * 100 / Rit
                    ImportoSoggRitRecordSet = (ImportoSoggRitRecordSet * PercImp) / 100
                    ImportoSoggRitRecordSet = Arrotonda(ImportoSoggRitRecordSet, 2, 3)
                    Dim importoSoggRitDaEliminareArrotondamento As Decimal = SoggRitCalcolato - ImportoSoggRitRecordSet
                    SoggRitCalcolato = ImportoSoggRitRecordSet
                    ImponibileSoggRitCalcolato += importoSoggRitDaEliminareArrotondamento
                End If
            End If

            Dim Avvertenza As String = ""
            ' Each mismatch between the movement-based and the row-based figures adds a warning;
            ' the text itself is used only to decide AspRiga below.
            If ImportoSoggRit <> ImponibileSoggRitCalcolato Then
                Avvertenza += "Attenzione: protocollo " + rsM.Field("nprot").Value.ToString + rsM.Field("est").Value + vbLf
                Avvertenza += " NoSogRit=" + ImportoSoggRit.ToString
                Avvertenza += " NoSogRitCalcolato=" + ImponibileSoggRitCalcolato.ToString
            End If
            If ImponibileSoggRit <> SoggRitCalcolato Then
                Avvertenza += vbCrLf + vbCrLf + "Attenzione: protocollo " + rsM.Field("nprot").Value.ToString + rsM.Field("est").Value + vbLf
                Avvertenza += " SogRit=" + ImponibileSoggRit.ToString
                Avvertenza += " SogRitCalcolato=" + SoggRitCalcolato.ToString
            End If
            Dim TotSoggRit As Decimal = 0, TotNoSogRit As Decimal = 0
            ' CalcoloSoggRitPerDifferenza chooses which pair is written: the row-based figures or
            ' the movement-based ones.
            If CalcoloSoggRitPerDifferenza.Value = True Then
                TotSoggRit = SoggRitCalcolato
                TotNoSogRit = ImponibileSoggRitCalcolato
            Else
                TotSoggRit = ImponibileSoggRit
                TotNoSogRit = ImportoSoggRit
            End If
            'Visualizza solo gli estremini pagamento il cui art pag x fatt pagata
            'cade nell'intervallo di date inserito
            Dim ArtPagFP As Long
            ' The linked payment's date decides the range check when it differs from Ge.Dt010180;
            ' otherwise the invoice's own DT is used. This check runs last, after all the sums.
            ArtPagFP = db.RicTabN("Pagamenti", "Articolo", "ArticoloFattPagata", rsM.Field("Articolo").Value)
            Dim ControlloDtArtFatteraPagata As DateTime = db.RicTabN("Articoli", "dt", "Articolo", ArtPagFP)
            If ControlloDtArtFatteraPagata <> Ge.Dt010180 Then
                If ControlloDtArtFatteraPagata < DaData.Value Or ControlloDtArtFatteraPagata > AaData.Value Then GoTo FuoriIntervalloDate
            Else
                If rsM.Field("DT").Value < DaData.Value Or rsM.Field("DT").Value > AaData.Value Then GoTo FuoriIntervalloDate
            End If

            ' One output row per invoice; its VAT rows are summed into it.
            rs.AddNew()
            rs.Field("NProt").Value = rsM.Field("NProt").Value
            rs.Field("Est").Value = rsM.Field("est").Value
            rs.Field("dt").Value = rsM.Field("Dt").Value.date
            Dim txt As String = rsM.Field("CausaleArt").Value + " " + db.RicTabN("causaliart", "descrizione", "cod", rsM.Field("causaleart").Value)
            If rsM.Field("descrizione").Value <> "" Then txt += vbCrLf & rsM.Field("descrizione").Value
            If AnchePagam.Value = True Then txt += vbLf & "Pagamento:" + vbLf & TestoRitenutaFatturaPagata
            rs.Field("caudescr").Value = txt
            txt = ""
            ' Accounts with cfp "P" use descrizione1 as their name; the others join ragsoc1 and
            ' ragsoc2.
            If rsM.Field("cfp").Value <> "P" Then
                txt += db.RicTabN("anagrafiche", "ragsoc1", "cfp", rsM.Field("cfp").Value, "cod", rsM.Field("conto").Value)
                txt += " " & db.RicTabN("anagrafiche", "ragsoc2", "cfp", rsM.Field("cfp").Value, "cod", rsM.Field("conto").Value)
            Else
                txt += db.RicTabN("anagrafiche", "descrizione1", "cfp", rsM.Field("cfp").Value, "cod", rsM.Field("conto").Value)
            End If
            txt += vbCrLf + "n.doc." + rsM.Field("ndoc").Value + " del " + Ge.DtToString(rsM.Field("dtdoc").Value)
            rs.Field("fornitore").Value = txt
            rs.Field("lordo").Value = tot
            rs.Field("NoSogRit").Value = TotNoSogRit
            rs.Field("SogRit").Value = TotSoggRit
            rs.Field("imprit").Value = ImportoRit
            rs.Field("TipoRit").Value = TipoRit
            rs.Field("ritgiaversata").Value = ritgiaversata
            rs.Field("dtpag").Value = Ge.DtToString(ControlloDtArtFatteraPagata) 'dtpag
            rs.Field("dtpagrit").Value = DtPagRit
            rs.Field("imponibile").Value = totImp
            rs.Field("iva").Value = totIva
            rs.Field("ivaind").Value = totIvaInd
            ' The net amount is the signed gross minus the withholding amount, both taken from the
            ' totals above.
            rs.Field("netto").Value = tot - ImportoRit
            rs.Field("notavar").Value = rsM.Field("notavar").Value
            rs.Field("artpagrit").Value = ArtPagRit
            rs.Field("artpag").Value = ArtPagFP
            rs.Field("riva").Value = rsM.Field("riva").Value
            rs.Field("nreg").Value = rsM.Field("articolo").Value
            rs.Field("cfp").Value = rsM.Field("cfp").Value
            rs.Field("conto").Value = rsM.Field("conto").Value
            rs.Field("NRigheIva").Value = rgTotali
            Dim Estremi As String = "n.doc." + rsM.Field("ndoc").Value + " del " + Ge.DtToString(rsM.Field("dtdoc").Value)
            If AnchePagam.Value = True Then Estremi += vbLf & "Pagamento:" + vbLf & TestoRitenutaFatturaPagata
            rs.Field("EstremiPerCertif").Value = Estremi

            rs.Field("Forfettario").Value = Forfettario
            ' Invoices with any warning or an "Err" code get AspRiga 4; the others keep the
            ' column's default.
            If Avvertenza <> "" Or TipoRit = "Err" Then
                rs.Field("AspRiga").Value = 4
            End If
            rs.Update()
' All skip labels end here, so every path still calls MoveNext; a new GoTo target placed elsewhere
' could leave the loop stuck on one invoice.
NonMostrareRigaInsExNonTutte:
NonMostrareRigaNoRitNonPagata:
NonSoggCU:
NonMostrareRigaxFatturaPagata:
nonCalcolanteF24:
FuoriIntervalloDate:
            rsM.MoveNext()
        End While
        Catch
            Me.Cursor = Cursors.Default
            Throw
        Finally
            rsM.Dispose()
            rs.Dispose()
            rsE.Dispose()
        End Try
        ' The two column sets differ only in the extra EstremiPagam column, which repeats
        ' CauDescr.
        If AnchePagam.Value = False Then
            strsql = "Select Selezionato, Dt, NProt+Est as Nprot,Conto, Fornitore, Forfettario as Forf, NotaVar as NVar, Netto,DtPag,Imponibile as Lordo,  NoSogRit as NoSggRit, TipoRit, SogRit as ImponibileRit, ImpRit as ImportoRit, RitGiaVersata as RitGiaVers, DtPagRit,Iva+Ivaind as iva, Riva, NRigheIva,ArtPag  as NregPag, ArtPagRit as NregPagRit, Nreg, ID, CFP, CauDescr, AspRiga From TmpCertifRiten"
        Else
            strsql = "Select Selezionato, Dt, NProt+Est as Nprot,Conto, Fornitore, Forfettario as Forf,CauDescr as EstremiPagam, NotaVar as NVar, Netto,DtPag,Imponibile as Lordo,  NoSogRit as NoSggRit, TipoRit, SogRit as ImponibileRit, ImpRit as ImportoRit, RitGiaVersata as RitGiaVers, DtPagRit,Iva+Ivaind as iva, Riva, NRigheIva,ArtPag  as NregPag, ArtPagRit as NregPagRit, Nreg, ID, CFP, CauDescr, AspRiga From TmpCertifRiten"
        End If

        GrigliaMov.ZRecordSource = strsql
        GrigliaMov.zValoreIniziale = Nothing
        GrigliaMov.McRefresh1(False)
        Me.Cursor = Cursors.Default
        ' The withholding total is reset to zero after each refresh.
        TotRitenute.Value = 0
    End Sub


    ''' <summary>
    ''' Binds the grid to a "1=0" query, so it shows its columns with no rows, and disables
    ''' OggettoTab until PAggiorna_Click enables it again.
    ''' </summary>
    Private Sub AzzeraGrigliaMov()
        OggettoTab.Enabled = False
        GrigliaMov.ZRecordSource = "Select Selezionato, Dt, NProt, Est, CauDescr, Fornitore, NotaVar, Netto,DtPag,Imponibile as AmmontareLordo,  NoSogRit as SommeNoSggRit, TipoRit, SogRit as ImponibileRit, ImpRit as ImportoRit, RitGiaVersata, DtPagRit,Iva+Ivaind as iva, Riva, NRigheIva,ArtPag  as NregPag, ArtPagRit as NregPagRit, Nreg, ID, CFP, Conto, AspRiga From TmpCertifRiten where 1=0 "
        GrigliaMov.McRefresh1(False)

    End Sub


    Private Sub PAggiornaNuovo_Click(sender As System.Object, e As System.EventArgs)

    End Sub


End Class
