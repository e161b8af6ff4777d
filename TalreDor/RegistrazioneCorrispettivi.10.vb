' Handles deletion and reverse-charge bookkeeping for a journal registration form, plus small
' lookup and focus handlers. Deleting a saved registration first checks for open row editors and
' printed registers, then removes the header, its VAT, ledger and due-date rows and the linked
' registrations, and commits the open transaction on db; an unsaved new registration is simply
' rolled back. The reverse-charge routine copies the main registration's VAT and ledger rows under
' a new article number, keeps only reverse-charge VAT rows, mirrors debit and credit, rebuilds
' total lines, writes the header, and can derive a further non-VAT cost registration from it. The
' routines share the db transaction, the NuovoDoc flag, the TaInte header recordset and the
' article-number fields on the form.
Imports TalreDor.RegistrazioneCorrispettivi
Imports MdbSQL
Imports TalreDor.Ge
Imports TalreDor.FunzioniComuni
Imports TalreDor.FunzioniComuniControlli
Imports TalreDor.FunzioniFatturaEle
Imports System.Windows.Forms
Imports TalreDor.mdlAggArtInSt

Partial Public Class RegistrazioneCorrispettivi
    Inherits System.Windows.Forms.Form

    'pelimina
    Private Sub PElimina_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PElimina.Click
        ' Holds the extra confirmation text shown only when correlated registrations are listed on
        ' the form.
        Dim TestoCorrelate As String

        ' A True result from RigaAperta abandons the deletion while the VAT-row frame still has a
        ' row open; the next check does the same for the due-date frame.
        If RigaAperta(FrameRigaIva, TaRigheIva, "con incassi giornalieri", True) Then Exit Sub

        If RigaAperta(FrameRigaScad, TaRigheScad, "scadenza", True) Then Exit Sub

        ' A saved registration has committed rows to remove and a transaction to commit; a new one
        ' only has uncommitted rows, which the rollback in the Else branch discards.
        If Not NuovoDoc Then

            ' Both checks use the header date Dt and the year, and a True result stops the
            ' deletion before anything is removed.
            If ControllaSeGiaStampSuRegistri(TaInte.Field("Dt").Value, AnnoX.Value, db) Then Exit Sub

            If GiaStampSuGiornale(TaInte.Field("Dt").Value, AnnoX.Value, False, Me.Text, db) Then Exit Sub

            TestoCorrelate = String.Empty
            ' A non-empty LabelRegCorrelate adds a warning that the linked registrations are
            ' deleted too.
            If LabelRegCorrelate.zText <> "" Then
                TestoCorrelate = vbLf & "INCLUSE LE REGISTRAZIONI CORRELATE"
            End If
            ' vbDefaultButton2 makes No the default, so pressing Enter cancels.
            If MsgBox("CONFERMA ELIMINAZIONE N.PROTOCOLLO " + NProt.Value.ToString() + Est.Value + TestoCorrelate, vbQuestion + vbYesNo + vbDefaultButton2, Me.Text) = vbNo Then Exit Sub
            ' The header goes first; the child tables are then cleared by the article number held
            ' in ArticoloX.
            TaInte.Delete()

            db.Delete("moviva", "Articolo", ArticoloX.Value)
            db.Delete("movimenti", "Articolo", ArticoloX.Value)
            db.Delete("scadenze", "Articolo", ArticoloX.Value)

            ' Must run before the article fields are cleared at the end of this handler, because
            ' it reads the linked article numbers from them.
            EliminaRgistrazioniCorrelate()

            EliminaDtIncasso_e_PercPag(ArticoloX.Value, db)
            ' Resets the advance flag in the #TmpAnticipi temporary table for this article before
            ' ScaricaAnticipi processes the advances.
            db.Execute("UPDATE #TmpAnticipi SET ANTFATT=FALSE where " & Ge.Cw("Articolo", "=", TaInte.Field("Articolo").Value), True)
            ScaricaAnticipi(Articolo.Value, db)

            ArcDoc1.Elimina()

            ' The row recordsets are released before the commit so no open cursor remains on the
            ' rows just deleted.
            TaRigheIva.Dispose()
            TaRigheMov.Dispose()
            TaRigheScad.Dispose()

            db.TransactionCommit()
        Else

            If MsgBox("Conferma eliminazione nuova registrazione", vbQuestion + vbYesNo + vbDefaultButton2, Me.Text) = vbNo Then Exit Sub
            TaRigheIva.Dispose()
            TaRigheMov.Dispose()
            TaRigheScad.Dispose()

            db.TransactionRollback()
        End If

        ' Both branches end here: the header recordset is released and the key fields are cleared
        ' so no registration stays selected before the form is reset.
        TaInte.Dispose()

        NprotEst.Value = ""
        NprotX.Value = ""
        ArticoloX.Value = ""
        LabelDescrArt.zText = ""

        VideataIniziale(1)

    End Sub

    ''' <summary>
    ''' Removes the self-invoice (VAT rows, ledger rows, header), the cost registration (ledger
    ''' rows, header) and the payment registration (ledger rows, header, payment rows); only saved
    ''' registrations can have them.
    ''' </summary>
    Private Sub EliminaRgistrazioniCorrelate()
        If Not NuovoDoc Then

            db.Delete("moviva", "articolo", ArticoloRevChargeAutofattura.Value)
            db.Delete("movimenti", "articolo", ArticoloRevChargeAutofattura.Value)
            db.Delete("articoli", "articolo", ArticoloRevChargeAutofattura.Value)

            db.Delete("movimenti", "articolo", ArticoloRevChargeCosto.Value)
            db.Delete("articoli", "articolo", ArticoloRevChargeCosto.Value)

            db.Delete("movimenti", "articolo", ArticoloPagamento.Value)
            db.Delete("articoli", "articolo", ArticoloPagamento.Value)
            db.Delete("pagamenti", "articolo", ArticoloPagamento.Value)
        End If
    End Sub

    ''' <summary>
    ''' Keeps the ledger rows in step with the header's client/supplier: row types 0, 3 and 4 get it
    ''' as contra-party, while types 5 and 6 get it as their own account.
    ''' </summary>
    Private Sub CambiaCliFor()
        Dim Sql As String

        Sql = "update movimenti set "
        Sql = Sql & Ge.Cw("CFPControp", CFPInte.Value) & "," & Ge.Cw("ContoControp", ContoInte.Value)
        Sql = Sql & " where ( tiporiga=0 or tiporiga=4 or tiporiga=3 )"
        Sql = Sql & " and " & Ge.Cw("Articolo", "=", TaInte.Field("Articolo").Value)

        db.Execute(Sql, True)

        Sql = "update movimenti set "
        Sql = Sql & Ge.Cw("CFP", CFPInte.Value) & "," & Ge.Cw("Conto", ContoInte.Value)
        Sql = Sql & " where (tiporiga=5 or tiporiga=6) "
        Sql = Sql & " and " & Ge.Cw("Articolo", "=", TaInte.Field("Articolo").Value)

        db.Execute(Sql, True)

    End Sub

    ''' <summary>
    ''' Rebuilds the reverse-charge self-invoice, and optionally the cost registration, from the
    ''' main registration's rows and appends a line per created registration to MsgSalvato.
    ''' </summary>
    Private Sub CreaRegistrazioneRevChargeAutofattura(ByRef MsgSalvato As String)
        Dim Sql As String
        Dim TipoRegIva As String

        ' The register type decides below whether the client/supplier line uses the gross total or
        ' the summed amounts.
        TipoRegIva = db.RicTabN("registriIva", "tipo", "cod", RivaRevCharge.Value)

        ' For a saved registration the old linked registrations are removed so they are rebuilt
        ' from scratch; if the box is unchecked they stay deleted.
        If Not NuovoDoc Then
            db.Delete("moviva", "articolo", ArticoloRevChargeAutofattura.Value)
            db.Delete("movimenti", "articolo", ArticoloRevChargeAutofattura.Value)
            db.Delete("articoli", "articolo", ArticoloRevChargeAutofattura.Value)
            db.Delete("movimenti", "articolo", ArticoloRevChargeCosto.Value)
            db.Delete("articoli", "articolo", ArticoloRevChargeCosto.Value)
        End If

        If CKRevChargeAutofattura.Checked Then

            ' A new number is the highest article plus one; the protocol is the highest NProt for
            ' the year and register plus one, e.g. last article 1500 gives 1501.
            If NuovoDoc Or ArticoloRevChargeAutofattura.Value = 0 Then
                ArticoloRevChargeAutofattura.Value = db.UltimoValore("articoli", "Articolo") + 1
                NprotRevChargeAutofattura.Value = db.UltimoValore("articoli", "NProt", "Anno", AnnoX.Value, "riva", RivaRevCharge.Value) + 1
                EstRevChargeAutofattura.Value = ""
            End If

            ' Copies every VAT row of the main registration under the self-invoice article, with
            ' NL set to 0 to mark the new rows.
            Sql = " INSERT INTO MovIva "
            Sql = Sql & " (          Articolo,                                        Anno, Posi, TotLordo, Imponibile, Iva, Ivaind, Descrizione, CodIva, RevCh,  NL) "
            Sql = Sql & " Select " & ArticoloRevChargeAutofattura.Value.ToString() & ", Anno, Posi, TotLordo, Imponibile, Iva, Ivaind, Descrizione, CodIva, RevCh,  0   "
            Sql = Sql & " From MovIva As MovIva_1 "
            Sql = Sql & " where " & Ge.Cw("Articolo", "=", Articolo.Value)

            db.Execute(Sql, True)

            ' Gives each row still marked 0 the value Id plus 10000, e.g. Id 37 becomes NL 10037.
            db.Execute("Update MovIva set Nl=Id+10000 where Nl=0", True)

            ' Copies all ledger rows the same way, again with NL 0.
            Sql = " INSERT INTO Movimenti "
            Sql = Sql & " (Articolo, Anno, Posi, CFP, Conto, ImpoDare, ImpoAvere, Descrizione, TipoRiga, CFPControp, ContoControp, DiversiControp, PosiRigaIva, Rit, AntFatt, Ant, ArtPagRit, PosiPagRit,  nl) "
            Sql = Sql & " Select " & ArticoloRevChargeAutofattura.Value.ToString() & ", Anno, Posi, CFP, Conto, ImpoDare, ImpoAvere, Descrizione, TipoRiga, CFPControp, ContoControp, DiversiControp, PosiRigaIva, Rit, AntFatt, Ant, ArtPagRit, PosiPagRit,  0 "
            Sql = Sql & " From Movimenti As Movimenti_1 "
            Sql = Sql & " where " & Ge.Cw("Articolo", "=", Articolo.Value)

            db.Execute(Sql, True)

            Dim TaIva As New Recordset
            ' Drops the copied VAT rows that are not reverse-charge, together with the ledger
            ' lines whose PosiRigaIva points at their Posi.
            TaIva.Open(db, "Select top 99999 * from MovIva where " & Ge.Cw("Articolo", "=", ArticoloRevChargeAutofattura.Value) & " And " & Ge.Cw("RevCh", "=", False))
            While Not TaIva.NoMatch
                db.Execute("delete from movimenti WHERE " & Ge.Cw("Articolo", "=", ArticoloRevChargeAutofattura.Value) & " and " & Ge.Cw("PosiRigaIva", "=", TaIva.Field("Posi").Value), True)
                TaIva.Delete()
                TaIva.MoveNext()
            End While


            TaIva.Dispose()

            ' Swaps debit and credit on every copied line, so each amount moves to the opposite
            ' side.
            db.Execute("update movimenti Set impodare=impoavere, impoavere=impodare WHERE " & Ge.Cw("Articolo", "=", ArticoloRevChargeAutofattura.Value), True)

            ' Removes line types 4, 5 and 6; types 4 and 5 are rebuilt below from the VAT totals.
            db.Execute("delete from movimenti where " & Ge.Cw("Articolo", "=", ArticoloRevChargeAutofattura.Value) & " AND ( tiporiga = 4 Or tiporiga = 5  or tiporiga=6  ) ", True)

            Dim TaMov As New Recordset
            Dim ConMovIva As Boolean
            Dim TotLordo As Decimal
            Dim Iva As Decimal
            Dim IvaInd As Decimal
            Dim Imponibile As Decimal


            ' TaMov is only used here to append new ledger rows.
            TaMov.Open(db, "select * from movimenti order by posi")
            ConMovIva = False

            ' Sums the remaining reverse-charge VAT rows; Imponibile also adds both VAT amounts,
            ' e.g. base 100, VAT 22 and indeductible VAT 0 give 122.
            TaIva.Open(db, "Select top 99999 * from MovIva where " & Ge.Cw("Articolo", "= ", ArticoloRevChargeAutofattura.Value))
            While Not TaIva.NoMatch
                ConMovIva = True

                TotLordo = TotLordo + TaIva.Field("totlordo").Value
                Iva = Iva + TaIva.Field("iva").Value
                IvaInd = IvaInd + TaIva.Field("ivaInd").Value

                Imponibile = Imponibile + TaIva.Field("imponibile").Value + TaIva.Field("iva").Value + TaIva.Field("ivaInd").Value

                TaIva.MoveNext()
            End While

            TaIva.Dispose()

            Dim ImpoDare As Decimal
            Dim ImpoAvere As Decimal
            Dim Posi As Long

            ' Without reverse-charge VAT rows no total lines are written.
            If ConMovIva Then

                ' The VAT total line is skipped when VAT is zero; Posi 400000000 places it after
                ' the copied detail lines.
                If Iva <> 0 Then

                    Posi = 4 * 10 ^ 8 'TOTALE
                    TaMov.AddNew()
                    TaMov.Field("Articolo").Value = ArticoloRevChargeAutofattura.Value
                    TaMov.Field("Anno").Value = Anno.Value
                    TaMov.Field("Posi").Value = Posi
                    TaMov.Field("CFP").Value = "P"
                    ' Only a warning: the line is still written when ep is set.
                    If ep.Value = True Then
                        MsgBox("le fatt. rev charge non possono essere In sospensione iva")
                    End If
                    TaMov.Field("Conto").Value = db.RicTabN("registriIva", "contoIva", "cod", RivaRevCharge.Value)
                    ' DareAvereFattureN supplies the debit and credit amounts for the VAT total
                    ' according to NotaVar and the register type.
                    FunzioniComuni.DareAvereFattureN("IVA", NotaVar.Value, Iva, TipoRegIva, ImpoDare, ImpoAvere)
                    TaMov.Field("impodare").Value = ImpoDare
                    TaMov.Field("impoavere").Value = ImpoAvere

                    TaMov.Field("tiporiga").Value = 4
                    TaMov.Field("descrizione").Value = ""
                    TaMov.Field("CFPControp").Value = CFPInte.Value
                    TaMov.Field("ContoControp").Value = ContoInte.Value
                    TaMov.Field("DiversiControp").Value = True

                    TaMov.Update()

                End If


                ' The client/supplier line goes at Posi 500000000, after the VAT total, with
                ' cfpR1/ContoR1 as contra-party.
                Posi = 5 * 10 ^ 8 'CLIFOR

                TaMov.AddNew()
                TaMov.Field("Articolo").Value = ArticoloRevChargeAutofattura.Value
                TaMov.Field("Anno").Value = Anno.Value
                TaMov.Field("Posi").Value = Posi
                TaMov.Field("CFP").Value = CFPInte.Value
                TaMov.Field("Conto").Value = ContoInte.Value
                ' Register types "02" and "07" post the summed gross totals; other types post the
                ' summed base plus VAT.
                If TipoRegIva = "02" Or TipoRegIva = "07" Then
                    FunzioniComuni.DareAvereFattureN("CLIFOR", NotaVar.Value, TotLordo, TipoRegIva, ImpoDare, ImpoAvere)
                Else
                    FunzioniComuni.DareAvereFattureN("CLIFOR", NotaVar.Value, Imponibile, TipoRegIva, ImpoDare, ImpoAvere)
                End If
                TaMov.Field("impodare").Value = ImpoDare
                TaMov.Field("impoavere").Value = ImpoAvere
                TaMov.Field("tiporiga").Value = 5
                TaMov.Field("descrizione").Value = ""
                TaMov.Field("CFPControp").Value = cfpR1.Value
                TaMov.Field("ContoControp").Value = ContoR1.Value
                TaMov.Field("DiversiControp").Value = True

                TaMov.Update()

            End If

            ' *********** Righa Intestazione fatt. rev charge autofatt

            TaInte.AddNew()
            ' AggiornaDati fills the new header from the form, then the key fields are overwritten
            ' so it gets its own article, protocol, register, date and causal.
            TaInte.AggiornaDati(Me)

            TaInte.Field("articolo").Value = ArticoloRevChargeAutofattura.Value
            TaInte.Field("nprot").Value = NprotRevChargeAutofattura.Value
            TaInte.Field("est").Value = EstRevChargeAutofattura.Value
            TaInte.Field("est").Value = EstRevChargeAutofattura.Value
            TaInte.Field("Riva").Value = RivaRevCharge.Value
            TaInte.Field("Dt").Value = DataRevChargeAutofattura.Value
            TaInte.Field("DtDoc").Value = TaInte.Field("Dt").Value
            TaInte.Field("causaleart").Value = CausaleRevChargeAutofattura.Value
            ' ArtCorrelato and TipoArtCorrelato link this header back to the main registration and
            ' mark what kind of linked record it is.
            TaInte.Field("ArtCorrelato").Value = Articolo.Value
            TaInte.Field("TipoArtCorrelato").Value = "REVCHARGEAUTOFATTURA"

            DiversiX_Sql(ArticoloRevChargeAutofattura.Value, TaInte.Field("CfpD").Value, TaInte.Field("ContoD").Value, TaInte.Field("CfpA").Value, TaInte.Field("ContoA").Value, db)

            TaInte.Update()

            ' Appends a line with the protocol, register and article number to the save message.
            MsgSalvato = MsgSalvato + vbCrLf + "- Autofattura" + " N.Protocollo " + NprotRevChargeAutofattura.Value.ToString() + " del registro iva " + RivaRevCharge.Value + "  (" + ArticoloRevChargeAutofattura.Value.ToString() + ")"
            ' *********** Righa Intestazione fatt. rev charge costo fornitore

            If Not NuovoDoc Then
                db.Delete("movimenti", "articolo", ArticoloRevChargeCosto.Value)
                db.Delete("articoli", "articolo", ArticoloRevChargeCosto.Value)
            End If

            ' The cost registration is built only inside the self-invoice branch, so it also needs
            ' the self-invoice box checked.
            If CKRevChargeCosto.Checked Then

                If NuovoDoc Or ArticoloRevChargeCosto.Value = 0 Then
                    ArticoloRevChargeCosto.Value = db.UltimoValore("articoli", "Articolo") + 1
                    ' Cost registrations use an empty register code, so their protocol counts
                    ' separately from the VAT registers.
                    NProtRevChargeCosto.Value = db.UltimoValore("articoli", "nprot", "Anno", AnnoX.Value, "riva", "") + 1
                End If

                Dim i As Integer

                i = 0


                Dim TaRiga As New Recordset
                Dim SqlRiga As String


                ' Reads the self-invoice's type-0 lines, already mirrored, and swaps them again,
                ' so the cost lines return to the original sides.
                SqlRiga = "Select * from MOVIMENTI  where " & Ge.Cw("ARTICOLO", "= ", ArticoloRevChargeAutofattura.Value)
                SqlRiga = SqlRiga & " And TIPORIGA = 0 order by POSI"


                TaRiga.Open(db, SqlRiga, False)

                Dim diff As Decimal

                diff = 0

                While Not TaRiga.NoMatch

                    TaMov.AddNew()

                    TaMov.Field("articolo").Value = ArticoloRevChargeCosto.Value
                    TaMov.Field("anno").Value = Anno.Value
                    TaMov.Field("cfp").Value = TaRiga.Field("CFP").Value
                    TaMov.Field("conto").Value = TaRiga.Field("CONTO").Value

                    TaMov.Field("impoavere").Value = TaRiga.Field("IMPODARE").Value
                    TaMov.Field("impodare").Value = TaRiga.Field("IMPOAVERE").Value

                    ' diff collects debit minus credit, e.g. a copied line with credit 100 becomes
                    ' debit 100 and adds 100.
                    diff = diff + TaMov.Field("impodare").Value - TaMov.Field("impoavere").Value


                    TaMov.Field("CFPControp").Value = CFPInte.Value
                    TaMov.Field("ContoControp").Value = ContoInte.Value

                    TaMov.Field("DiversiControp").Value = False


                    ' Lines get Posi 10, 20, 30 and so on; the balancing line takes the next step.
                    i = i + 10

                    TaMov.Field("posi").Value = i

                    TaMov.Update()
                    TaRiga.MoveNext()
                End While

                TaRiga.Dispose()


                TaMov.AddNew()

                TaMov.Field("articolo").Value = ArticoloRevChargeCosto.Value
                TaMov.Field("anno").Value = Anno.Value
                TaMov.Field("cfp").Value = CFPInte.Value
                TaMov.Field("conto").Value = ContoInte.Value

                ' The balancing line puts diff on the opposite side, e.g. diff 100 becomes credit
                ' 100 and diff -40 becomes debit 40, so the registration balances.
                If diff < 0 Then
                    TaMov.Field("impodare").Value = diff * -1
                    TaMov.Field("impoavere").Value = 0
                Else
                    TaMov.Field("impodare").Value = 0
                    TaMov.Field("impoavere").Value = diff
                End If
                TaMov.Field("CFPControp").Value = cfpR1.Value
                TaMov.Field("ContoControp").Value = ContoR1.Value

                ' i above 10 means more than one detail line, so the contra-party is marked as
                ' several accounts; with one line (i = 10) or none (i = 0) it is not.
                If i > 10 Then
                    TaMov.Field("DiversiControp").Value = True
                Else
                    TaMov.Field("DiversiControp").Value = False
                End If
                i = i + 10

                TaMov.Field("posi").Value = i

                TaMov.Update()

                ' TaMov is released here or in the Else branch, so both paths free it.
                TaMov.Dispose()

                TaInte.AddNew()

                TaInte.Field("anno").Value = Anno.Value
                TaInte.Field("articolo").Value = ArticoloRevChargeCosto.Value
                TaInte.Field("riva").Value = ""
                TaInte.Field("nprot").Value = NProtRevChargeCosto.Value
                TaInte.Field("est").Value = ""
                TaInte.Field("Dt").Value = DataRevChargeCosto.Value
                TaInte.Field("DtDoc").Value = TaInte.Field("Dt").Value
                TaInte.Field("causaleart").Value = CausaleArtRevCharge.Value

                ' An empty description is filled from the document's note, number and date before
                ' being stored.
                If DescrizioneRevCharge.Value = "" Then DescrizioneRevCharge.Value = SettaDescrizioneConNfatDtFat(NotaVar.Value, NDoc.Value, DtDoc.Value)
                TaInte.Field("descrizione").Value = DescrizioneRevCharge.Value

                TaInte.Field("ArtCorrelato").Value = Articolo.Value
                TaInte.Field("TipoArtCorrelato").Value = "REVCHARGECOSTO"

                DiversiX_Sql(ArticoloRevChargeCosto.Value, TaInte.Field("CfpD").Value, TaInte.Field("ContoD").Value, TaInte.Field("CfpA").Value, TaInte.Field("ContoA").Value, db)


                TaInte.Update()

                MsgSalvato = MsgSalvato & vbCrLf & "- 'Costo a Fornitore'" & " N.Protocollo " & NProtRevChargeCosto.Value.ToString() & " dei movimenti non iva   (" & ArticoloRevChargeCosto.Value.ToString() & ")"

            Else
                TaMov.Dispose()
            End If

            ' Gives the new ledger rows, still marked 0, their NL value as done for the VAT rows
            ' above.
            db.Execute("Update Movimenti set Nl=Id+10000 where Nl=0", True)

        End If

    End Sub

    ''' <summary>
    ''' Each zTrePtPremuto handler below passes its field's current value and the MDI parent to the
    ''' matching Apre helper; each zBinocolo handler passes its control and True to ContoZbinocolo.
    ''' </summary>
    Private Sub CausaleArt_zTrePtPremuto() Handles CausaleArt.zTrePtPremuto
        ApreCausaliArt(CausaleArt.Value, MdiParent)
    End Sub

    Private Sub CodIva_zTrePtPremuto() Handles CodIva.zTrePtPremuto
        Aprecodiciiva(CodIva.Value, MdiParent)
    End Sub

    Private Sub CausaleRevChargeAutofattura_zTrePtPremuto() Handles CausaleRevChargeAutofattura.zTrePtPremuto
        ApreCausaliArt(CausaleRevChargeAutofattura.Value, MdiParent)
    End Sub

    Private Sub CausaleArtRevCharge_zTrePtPremuto() Handles CausaleArtRevCharge.zTrePtPremuto
        ApreCausaliArt(CausaleArtRevCharge.Value, MdiParent)
    End Sub

    Private Sub ContoPagamento_zBinocolo() Handles ContoPagamento.zBinocolo
        ContoZbinocolo(ContoPagamento, True)
    End Sub

    Private Sub ContoPagamento_zTrePtPremuto() Handles ContoPagamento.zTrePtPremuto
        ApreAnagrafiche("P", ContoPagamento.Value, MdiParent)
    End Sub

    Private Sub CausalePagamento_zTrePtPremuto() Handles CausalePagamento.zTrePtPremuto
        ApreCausaliArt(CausalePagamento.Value, MdiParent)
    End Sub

    ''' <summary>
    ''' Forwards the found ID with the amount due, the advance total and the grid to
    ''' GrigliaAnticipiTrovato.
    ''' </summary>
    Private Sub GrigliaAnticipi_Trovato(ID As Long) Handles GrigliaAnticipi.Trovato
        GrigliaAnticipiTrovato(ID, TotDaPagare.Value, TotAnticipi.Value, GrigliaAnticipi, db)
    End Sub

    Private Sub ContoRitR1A_zBinocolo() Handles ContoRitR1A.zBinocolo
        ContoZbinocolo(ContoRitR1A, True)
    End Sub

    Private Sub ContoRitR1B_zBinocolo() Handles ContoRitR1B.zBinocolo
        ContoZbinocolo(ContoRitR1B, True)
    End Sub

    ''' <summary>
    ''' Puts focus on PNuovo when the form is first shown.
    ''' </summary>
    Private Sub RegistrazioneCorrispettivi_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        PNuovo.Focus()
    End Sub

    ''' <summary>
    ''' TotDiControllo is enabled only while ObbligoTotFatDiControllo is True.
    ''' </summary>
    Private Sub ObbligoTotFatDiControllo_zLeave(Valore As Object, ValorePrec As Object)
        If ObbligoTotFatDiControllo.Value = True Then
            TotDiControllo.Enabled = True
        Else
            TotDiControllo.Enabled = False
        End If
    End Sub

End Class
