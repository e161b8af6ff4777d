' Handles the invoice body rows of the invoice registration form and the figures derived from
' them, all keyed on TaInte.Field("Articolo"). Deleting, duplicating or expanding
' bill-of-materials rows edits the body table, and each of these paths then calls TotaliFattura to
' recompute totals from Fatture_R. CreaRigheContabili rebuilds the VAT rows (moviva) and
' accounting movements (movimenti) from the same rows, grouped by VAT code, cost centre and cassa
' previdenziale. PrezziIvati decides everywhere whether stored amounts include VAT, so both
' calculations must split taxable and VAT the same way.
Imports System.Math
Imports MdbSQL
Imports Extensions
Imports GeneralCls
Imports System.Text.RegularExpressions
Imports System.Collections.Generic
Imports EngineXml
Partial Public Class RegFatture
    Inherits System.Windows.Forms.Form

    Private Sub PEliminaRigaCorpo_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PEliminaRigaCorpo.Click
        ' A non-zero ArtDdtFat with a zero NLDdtFat marks a service row that links grouped
        ' invoiced DDTs, so it is refused outright; with a line number it only needs confirmation.
        If TaRigheCorpo.Field("ArtDdtFat").Value <> 0 Then
            If TaRigheCorpo.Field("NLDdtFat").Value <> 0 Then
                If MsgBox("Sicuro di voler eliminare una riga riferita a ddt fatturato ?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then Exit Sub
            Else
                MsgBox("riga di servizio per il collegamento ai ddt fatturati con raggruppamento: non è possibile eliminarla", MsgBoxStyle.Information)
                Exit Sub
            End If
        End If
        If TaRigheCorpo.Field("ArtOrdFat").Value <> 0 Then
            If TaRigheCorpo.Field("NLOrdFat").Value <> 0 Then
                If MsgBox("Sicuro di voler eliminare una riga riferita ad un ordine fatturato ?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then Exit Sub
            Else
                MsgBox("riga di servizio per il collegamento agli ordini fatturati con raggruppamento: non è possibile eliminarla", MsgBoxStyle.Information)
                Exit Sub
            End If
        End If
        ' These two checks look the other way: whether some Fatture_R row names this row
        ' (Articolo, NlCorpo) as its source DDT or order, meaning it has already been invoiced.
        If db.Esiste("Fatture_r", "ArtDdtFat", Articolo.Value, "NLDdtFat", NlCorpo.Value) Then
            If MsgBox("Sicuro di voler eliminare una riga che è già stata fatturata ?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then
                Exit Sub
            End If
        End If
        If db.Esiste("Fatture_r", "ArtOrdFat", Articolo.Value, "NLOrdFat", NlCorpo.Value) Then
            If MsgBox("Sicuro di voler eliminare una riga che è già stata fatturata ?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then
                Exit Sub
            End If
        End If
        ' Refresh, hiding the edit frame and recomputing totals follow the delete so the grid and
        ' totals no longer include the removed row.
        FunzEliminaRigaCorpo()
        GrigliaRigheCorpo.McRefresh1(False)
        FrameRigaCorpo.Visible = False
        TotaliFattura()
        PNuovaRigaCorpo.Focus()
    End Sub
    Friend Sub FunzEliminaRigaCorpo()
        ' The id is read before Delete because the current record is gone afterwards and is needed
        ' to find linked ADG_R rows.
        Dim Id As Object = TaRigheCorpo.Field("id").Value
        TaRigheCorpo.Delete()
        ' Only TaRigheADG's current record is deleted, so this relies on that table already being
        ' positioned on the row linked to this invoice line.
        If db.Esiste("ADG_R", "IdRigaFattura", Id) Then TaRigheADG.Delete()
    End Sub

    Private Sub CreaRigheContabili()
        Me.Cursor = Cursors.WaitCursor
        Dim ss As String
        Dim RsSql As New Recordset
        Dim RsSql2 As New Recordset
        ' Existing VAT and movement rows for the document are deleted first, so the procedure can
        ' be rerun without duplicating entries.
        db.Execute("delete from moviva where " & Ge.Cw("Articolo", "=", TaInte.Field("Articolo").Value), True)
        db.Execute("delete from movimenti where " & Ge.Cw("Articolo", "=", TaInte.Field("Articolo").Value), True)

        ss = "SELECT CodIva,SolaIva,CdC,CassaPrev, " _
            & "Sum(Importo) AS SommaDiImporto from Fatture_R where "
        ss = ss & Ge.Cw("Articolo", "=", TaInte.Field("Articolo").Value)
        ' Rows with zero quantity or zero price, such as description lines, are left out of the
        ' VAT groups.
        ss = ss & " and (Quantita<>0 and Prezzo<>0)"
        ss = ss & " GROUP BY CodIva,solaiva,CdC,CassaPrev order by CodIva,solaiva,CdC,CassaPrev desc"
        RsSql.Open(db, ss)
        Dim NumeroRigaIvaInCorso As Integer
        Do While Not RsSql.NoMatch
            Dim CdCInCorso As String = RsSql.Field("CdC").Value

            ' Each VAT row is numbered as the value returned by db.UltimoValore for this
            ' document's moviva Posi, plus 10, and that number is later passed to every
            ' counter-entry of the group.
            NumeroRigaIvaInCorso = db.UltimoValore("moviva", "Posi", New Object() {"Articolo", TaInte.Field("Articolo").Value}, False) + 10

            TaRigheIva.AddNew()
            TaRigheIva.CaricaDati(Me)

            TaRigheIva.Field("POSI").Value = NumeroRigaIvaInCorso
            TaRigheIva.Field("CODIVA").Value = RsSql.Field("codiva").Value
            Dim ImponibileRigaIva As Decimal = 0
            Dim IvaRigaIva As Decimal
            Dim TotIvaRigaIva As Decimal
            TotIvaRigaIva = 0
            Dim TotLordoRigaIva As Decimal
            TotLordoRigaIva = 0
            Dim ImponibileInd As Decimal = 0
            Dim IvaInd As Decimal
            Dim PercIva As Decimal
            Dim PercIvaInd As Decimal

            If RsSql.Field("solaiva").Value = False Then
                PercIva = db.RicTabN("codiciiva", "perc", "cod", RsSql.Field("codiva").Value)
                PercIvaInd = db.RicTabN("codiciiva", "percind", "cod", RsSql.Field("codiva").Value)

                If PrezziIvati.Value = False Then
                    ImponibileInd = RsSql.Field("SommaDiImporto").Value
                    IvaRigaIva = FunzioniComuni.CalcoloIva(RsSql.Field("SommaDiImporto").Value, PercIva)
                Else
                    ' With VAT-inclusive prices the taxable part is split out: a group of 122 at
                    ' 22% gives 122 / 1.22 = 100, rounded by Arrotonda, and VAT 22 is the
                    ' remainder, so taxable plus VAT always equals the stored sum.
                    ImponibileInd = (RsSql.Field("SommaDiImporto").Value / (1 + (PercIva / 100)))
                    ImponibileInd = FunzioniComuni.Arrotonda(ImponibileInd, 2, 3)
                    IvaRigaIva = (RsSql.Field("SommaDiImporto").Value - ImponibileInd)
                End If
            Else
                ' A VAT-only group has no taxable amount and its whole sum is VAT.
                ImponibileInd = 0
                IvaRigaIva = RsSql.Field("SommaDiImporto").Value
            End If


            ImponibileRigaIva = ImponibileRigaIva + ImponibileInd

            IvaInd = ((IvaRigaIva * PercIvaInd) / 100)
            ' Non-deductible VAT is cut to cents with Int, which rounds down: VAT 10.01 at 50%
            ' gives 5.005, becomes 5.00, and deductible VAT is 5.01. For negative amounts Int
            ' moves away from zero, so -5.005 becomes -5.01.
            IvaInd = Int(IvaInd * 100) / (100)
            IvaRigaIva = IvaRigaIva - IvaInd

            TaRigheIva.Field("IMPONIBILE").Value = ImponibileInd
            TaRigheIva.Field("IVA").Value = IvaRigaIva
            TaRigheIva.Field("IVAIND").Value = IvaInd
            ' The gross total adds back the non-deductible part, because it was taken out of
            ' IvaRigaIva just before.
            TaRigheIva.Field("TOTLORDO").Value = ImponibileInd + IvaRigaIva + IvaInd

            TaRigheIva.Field("Articolo").Value = TaInte.Field("Articolo").Value
            TaRigheIva.Update()

            ImponibileRigaIva = ImponibileRigaIva + ImponibileInd
            TotIvaRigaIva = TotIvaRigaIva + IvaRigaIva
            TotLordoRigaIva = TotLordoRigaIva + IvaRigaIva

            ' Counter-entries are created only when TipoRiva is set; otherwise only moviva rows
            ' are written.
            If TipoRiva <> "" Then
                Dim NumeroRigaContInCorso As Integer = 0
                ss = "SELECT Cfp, Conto, RitA, RitB, ContoRitA, ContoRitB,SolaIva,CdC,CassaPrev, " _
                    & "Sum(Importo) AS SommaDiImporto, Sum(ImpRitA) AS SommaDiImpRitA, " _
                    & "Sum(ImpRitB) AS SommaDiImpRitB from Fatture_R "
                ss = ss & " where " & Ge.Cw("Articolo", "=", TaInte.Field("Articolo").Value)
                ' The second query narrows to the same VAT code, VAT-only flag, cost centre and
                ' cassa previdenziale as the outer group, then splits by Cfp, account and
                ' retention settings, so one VAT row can get several counter-entries.
                ss = ss & " and " & Ge.Cw("CODIVA", "=", RsSql.Field("codiva").Value)
                ss = ss & " and " & Ge.Cw("SOLAIVA", "=", RsSql.Field("SOLAIVA").Value)
                ss = ss & " and " & Ge.Cw("CdC", "=", RsSql.Field("CdC").Value)
                ss = ss & " and " & Ge.Cw("CassaPrev", "=", RsSql.Field("CassaPrev").Value)
                ss = ss & " GROUP BY Cfp, Conto, RitA, RitB, ContoRitA, ContoRitB,solaiva,CdC,CassaPrev"
                RsSql2.Open(db, ss)

                Do While Not RsSql2.NoMatch
                    Dim ImponibileRigaCont As Decimal
                    ImponibileRigaCont = 0
                    If RsSql2.Field("solaiva").Value = False Then

                        If PrezziIvati.Value = False Then
                            ImponibileRigaCont = RsSql2.Field("SommaDiImporto").Value
                        Else
                            ' PercIva from the outer group is reused here, so each account's share
                            ' is split out at the same rate as its VAT row.
                            ImponibileRigaCont = (RsSql2.Field("SommaDiImporto").Value / (1 + (PercIva / 100)))
                            ImponibileRigaCont = FunzioniComuni.Arrotonda(ImponibileRigaCont, 2, 3)
                        End If

                    Else
                        ImponibileRigaCont = 0
                    End If
                    ' A description row (no account, no amount) gives no counter-entry, as in CreaMovimentiX_Nuovo.
                    If RsSql2.Field("CONTO").Value = "" And ImponibileRigaCont = 0 Then RsSql2.MoveNext() : Continue Do
                    ' Counter-entry numbers restart at 1 for each VAT group and are tied to that
                    ' group through NumeroRigaIvaInCorso.
                    NumeroRigaContInCorso = NumeroRigaContInCorso + 1

                    FunzioniComuni.CreaRigheContropartiteX_Nuovo(NumeroRigaContInCorso, RsSql2.Field("CFP").Value, RsSql2.Field("CONTO").Value, ImponibileRigaCont, RsSql.Field("CdC").Value, RsSql.Field("CassaPrev").Value, RsSql2.Field("RitA").Value, RsSql2.Field("SommaDiImpRitA").Value, RsSql2.Field("ContoRitA").Value, RsSql2.Field("RitB").Value, RsSql2.Field("SommaDiImpRitB").Value, RsSql2.Field("ContoRitB").Value, NumeroRigaIvaInCorso, TipoRiva, NotaVar.Value, CFPInte.Value, ContoInte.Value, DescrizioneMov.Value, TaRigheMov, TaInte.Field("Articolo").Value)

                    RsSql2.MoveNext()
                Loop
                RsSql2.Dispose()
            End If

            RsSql.MoveNext()
        Loop
        RsSql.Dispose()
        If TipoRiva <> "" Then
            ' The customer or supplier side is written once, after all groups, and receives the
            ' movement and VAT tables it needs to total them.
            FunzioniComuni.CreaRigheIvaCliFor_Nuovo(Riva.Value, TipoRiva, CFPInte.Value, ContoInte.Value, ep.Value, NotaVar.Value, PaImportoSc.Value, ContoPaImportoSc.Value, TaRigheMov, TaRigheIva, db, TaInte.Field("Articolo").Value)
        End If


        GrigliaRigheIva.McRefresh1(False)
        GrigliaRigheMov.McRefresh1(False)

        ' Totals are recomputed last so the header reflects the rows just written.
        TotaliFattura()

        Me.Cursor = Cursors.Default
    End Sub

    Friend Sub TotaliFattura()
        Dim ss As String
        Me.Cursor = Cursors.WaitCursor
        ' Every total is zeroed before summing because the loop below only adds to them.
        TotFat.Value = 0
        TotIva.Value = 0
        TotIvaInd.Value = 0
        TotImponibile.Value = 0
        TotDovuto.Value = 0
        TotDaPagare.Value = 0
        TotRitenuta.Value = 0

        ' The payment difference is computed once here against the zeroed totals and again at the
        ' end with the new ones.
        CalcoloDifferenzaPagamento()

        ' Carica Aliquote IVA in dizionario
        Dim aliquoteIva As New Dictionary(Of String, Decimal)(StringComparer.OrdinalIgnoreCase)
        ' The rates are loaded once into case-insensitive dictionaries instead of querying per
        ' group. A VAT code that is missing keeps 0% for both rates.
        Dim aliquoteIvaInd As New Dictionary(Of String, Decimal)(StringComparer.OrdinalIgnoreCase)
        Dim rsIva As New Recordset()
        rsIva.Open(db, "SELECT cod, perc, percind FROM codiciiva")
        Do While Not rsIva.NoMatch
            Dim codice = rsIva.Field("cod").Value.ToString()
            aliquoteIva(codice) = Convert.ToDecimal(rsIva.Field("perc").Value)
            aliquoteIvaInd(codice) = Convert.ToDecimal(rsIva.Field("percind").Value)
            rsIva.MoveNext()
        Loop
        rsIva.Dispose()

        ' Somma raggruppando direttamente per codice IVA
        ss = "SELECT CodIva, SolaIva, " _
            & "Sum(Importo) As SommaDiImporto, Sum(ImpRitA) As SommaDiImpRitA, Sum(ImpRitB) As SommaDiImpRitB " _
            & "FROM Fatture_R " _
            & "WHERE " & Ge.Cw("Articolo", "=", TaInte.Field("Articolo").Value) _
            & " GROUP BY CodIva, SolaIva " _
            & "ORDER BY CodIva, SolaIva"

        Dim rsSql As New Recordset
        rsSql.Open(db, ss)

        ' Elabora i dati presi direttamente dalla query raggruppata
        Do While Not rsSql.NoMatch
            Dim Importo As Decimal = rsSql.Field("SommaDiImporto").Value
            Dim Ritenuta As Decimal = rsSql.Field("SommaDiImpRitA").Value
            Dim RitCas As Decimal = rsSql.Field("SommaDiImpRitB").Value
            Dim SolaIva As Boolean = rsSql.Field("SolaIva").Value
            Dim CodiceIva As String = rsSql.Field("CodIva").Value.ToString()

            ' Se importo e ritenuta sono zero, salta al prossimo record
            If Importo = 0 And Ritenuta = 0 Then
                rsSql.MoveNext()
                Continue Do
            End If

            Dim PercIva As Decimal = 0
            Dim PercIvaInd As Decimal = 0
            Dim Imponibile As Decimal = 0
            Dim Iva As Decimal = 0
            Dim IvaInd As Decimal = 0

            ' Calcola Imponibile e IVA in base al tipo (SolaIva/PrezziIvati)
            If Not SolaIva Then
                ' Cerca le aliquote nel dizionario caricato all'inizio
                If aliquoteIva.ContainsKey(CodiceIva) Then PercIva = aliquoteIva(CodiceIva)
                If aliquoteIvaInd.ContainsKey(CodiceIva) Then PercIvaInd = aliquoteIvaInd(CodiceIva)

                If Not PrezziIvati.Value Then
                    ' Prezzi netti: L'importo è l'imponibile
                    Imponibile = Importo
                    Iva = FunzioniComuni.CalcoloIva(Importo, PercIva)
                Else
                    ' Prezzi lordi: Calcola imponibile e IVA scorporando
                    Imponibile = Importo / (1 + (PercIva / 100))
                    Imponibile = FunzioniComuni.Arrotonda(Imponibile, 2, 3)
                    Iva = Importo - Imponibile
                End If
            Else
                ' Solo IVA
                Imponibile = 0
                Iva = Importo
            End If

            ' Calcola IVA Indetraibile
            IvaInd = (Iva * PercIvaInd) / 100
            IvaInd = Int(IvaInd * 100) / 100 ' Tronca a 2 decimali
            Iva = Iva - IvaInd ' Sottrai l'indetraibile dall'IVA totale

            ' Somma ai totali complessivi per la fattura
            TotImponibile.Value += Imponibile
            ' Fed the same inputs, this block follows the VAT row calculation in
            ' CreaRigheContabili step for step, so the header total matches the sum of the VAT
            ' rows' TOTLORDO.
            TotIva.Value += Iva
            TotIvaInd.Value += IvaInd
            TotFat.Value += Imponibile + Iva + IvaInd
            ' Retention A and retention B (cassa) are summed into one withholding total.
            TotRitenuta.Value += Ritenuta + RitCas ' Somma sia ritenuta A che Cassa

            rsSql.MoveNext()
        Loop
        rsSql.Dispose()

        ' Calcola totale da pagare
        TotDaPagare.Value = TotFat.Value - TotRitenuta.Value - PaImportoSc.Value

        TotDovuto.Value = TotDaPagare.Value
        PaImportoTotDoc.Value = TotFat.Value

        CalcoloDifferenzaPagamento() ' Ricalcola differenza pagamento con i nuovi totali

        ' During automatic operations the wait cursor is left on, so the calling routine can
        ' restore it after all its steps.
        If OperazAutomInCorso = 0 Then
            Me.Cursor = Cursors.Default
        End If
        Return
    End Sub

    Private Sub SolaIva_zChange(ByVal Valore As Object, ByVal ValorePrec As Object) Handles SolaIva.zChange
        If SolaIva.Value = False Then
            Sc1Corpo.Enabled = True
            Sc2Corpo.Enabled = True
            Sc3Corpo.Enabled = True
            QuantitaCorpo.Enabled = True
        Else
            ' A VAT-only row has its discounts zeroed and its quantity forced to 1 so the row
            ' amount equals the entered VAT amount. The controls are locked to keep it that way.
            Sc1Corpo.Value = 0
            Sc2Corpo.Value = 0
            Sc3Corpo.Value = 0
            Sc1Corpo.Enabled = False
            Sc2Corpo.Enabled = False
            Sc3Corpo.Enabled = False
            QuantitaCorpo.Value = 1
            QuantitaCorpo.Enabled = False
        End If

    End Sub

    Private Sub PrezziIvati_zChange(ByVal Valore As Object, ByVal ValorePrec As Object) Handles PrezziIvati.zChange
        ' No recompute while SettaDatiInCorso is set, so loading a document does not trigger
        ' totals on every field.
        If Me.SettaDatiInCorso = False Then
            TotaliFattura()
        End If
    End Sub

    Private Sub PSelezioneDocumentiDaScaricare_Click(sender As Object, e As EventArgs) Handles PSelezioneDocumentiDaScaricare.Click
        Dim VisDoc As New FrmSelezioneBolleNuovo3
        ' Each dialog receives this form through FrmRegFatture so it can act on this invoice.
        ' ShowDialog blocks until it closes.
        VisDoc.FrmRegFatture = Me
        VisDoc.ShowDialog()
    End Sub

    Private Sub pScaricoDBlotti_Click(sender As Object, e As EventArgs) Handles pScaricoDBlotti.Click
        Dim VisDoc As New FrmScaricoDB
        VisDoc.FrmRegFatture = Me
        VisDoc.ShowDialog()
    End Sub

    Private Sub pScaricoUnoCaricoMolti_Click(sender As Object, e As EventArgs) Handles pScaricoUnoCaricoMolti.Click
        Dim VisDoc As New FrmScaricoXX
        VisDoc.FrmRegFatture = Me
        VisDoc.ShowDialog()
    End Sub

    Private Sub pBarcode_Click(sender As Object, e As EventArgs) Handles pBarcode.Click
        Dim VisDoc As New FrmBarcode
        VisDoc.FrmRegFatture = Me
        VisDoc.ShowDialog()
    End Sub

    Private Sub LDuplicaRigaPrec_Click(sender As Object, e As EventArgs) Handles LDuplicaRigaPrec.Click
        Dim rs As New Recordset
        Dim ss As String

        ' The body table's own query is reopened and its last record is taken as the previous row,
        ' so the order is whatever TaRigheCorpo.SqlString defines.
        ss = TaRigheCorpo.SqlString

        rs.Open(db, ss)
        If Not rs.NoMatch Then
            rs.MoveLast()
            ' Values are only copied into the edit controls. Nothing is saved until the row is
            ' confirmed, and the management data of the source row is not copied.
            CodiceRigaCorpo.Value = rs.Field("CodiceRiga").Value
            DescrizioneCorpo.Value = rs.Field("Descrizione").Value
            CodPrCliCorpo.Value = rs.Field("CodPrCli").Value
            UMCorpo.Value = rs.Field("UM").Value
            QuantitaCorpo.Value = rs.Field("Quantita").Value
            PrezzoCorpo.Value = rs.Field("Prezzo").Value
            Sc1Corpo.Value = rs.Field("Sc1").Value
            Sc2Corpo.Value = rs.Field("Sc2").Value
            Sc3Corpo.Value = rs.Field("Sc3").Value
            CodIvaCorpo.Value = rs.Field("CodIva").Value
            ContoCorpo.Value = rs.Field("Conto").Value
            DtConsPrevCorpo.Value = rs.Field("DtConsPrev").Value
            CdCCorpo.Value = rs.Field("CdC").Value
            CassaPrevCorpo.Value = rs.Field("CassaPrev").Value
            ProvvCorpo.Value = rs.Field("Provv").Value
            'Che non duplica Altri dati gestionali
        End If
        If Ge.DaNoi Then
            MsgBox("Qui deve segnalare che non duplica Altri dati gestionali")
        End If
        rs.Dispose()
    End Sub
    Private Sub FunzCreaRigheDaDb(ByVal Codice As String, ByVal Quantita As Decimal)
        Dim rs As New Recordset
        Dim Id As Long
        Dim CodicePadre As String = Codice
        ' Components are read from DB_r by parent code, and nothing happens when the code has no
        ' bill of materials or the user declines.
        rs.Open(db, "select * from DB_r where " & Ge.Cw("CodPadre", "=", Codice))
        If Not rs.NoMatch Then
            If MsgBox("Il codice " & Codice & "ha la distinta base:" & vbCrLf & "inserisco I componenti ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                FunzNuovaRigaCorpo()
                ' A header description row opens the component block, and the blank row confirmed
                ' after the loop closes it.
                DescrizioneCorpo.Value = "------ distinta base: -------"
                Id = FunzConfermaRigaCorpo("", False, "", False, False)

                Do While Not rs.NoMatch
                    ' NuovaRigaCorpo is set before each component so FunzNuovaRigaCorpo starts a
                    ' fresh row.
                    NuovaRigaCorpo = True
                    FunzNuovaRigaCorpo()
                    CodiceRigaCorpo.Value = rs.Field("CodFiglio").Value
                    ' Component quantity scales with the parent quantity: 3 parents with
                    ' QuantitaDB 2.5 give 7.5. Price and discounts are zeroed for components.
                    QuantitaCorpo.Value = Quantita * rs.Field("QuantitaDB").Value
                    PrezzoCorpo.Value = 0
                    Sc1Corpo.Value = 0
                    Sc2Corpo.Value = 0
                    Sc3Corpo.Value = 0
                    ' Components are confirmed with the parent code, unlike the header and closing
                    ' rows, which pass an empty string.
                    Id = FunzConfermaRigaCorpo(CodicePadre, False, "", True, False)
                    ' An Id of 0 means the row was not saved, so the current row is deleted and
                    ' the expansion stops, keeping the rows already inserted.
                    If Id = 0 Then
                        MsgBox(CodicePadre & vbLf & "impossibile inserire la riga", MsgBoxStyle.Information)
                        FunzEliminaRigaCorpo()
                        Me.Cursor = Cursors.Default
                        rs.Dispose()
                        Exit Sub
                    End If
                    rs.MoveNext()
                Loop
                FunzNuovaRigaCorpo()

                Id = FunzConfermaRigaCorpo("", False, "", False, False)

                GrigliaRigheCorpo.McRefresh1(False)
                FrameRigaCorpo.Visible = False
                ' The grid is positioned on the closing row's Id after the refresh.
                GrigliaRigheCorpo.Posiziona(Id, "ID")
                TotaliFattura()

                PNuovaRigaCorpo.Focus()
            End If
        End If
        rs.Dispose()
    End Sub
End Class
