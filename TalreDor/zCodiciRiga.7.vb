' Code for a product-code form that manages price-list rows for the code, lists the invoice rows
' where the code appears, and changes or restores sale prices in bulk. The price-list handlers
' share form state: CFpListini picks the adapter ("C" uses TaRigheListCli, any other value
' TaRigheListFor), TaInte("Cod") supplies the product code and NuovaRigaList marks a row being
' added. Bulk variation and restore both select rows through SqlCodiciFiltrati. Variation copies
' Prezzo into PrPrec before changing it, and restore swaps the two. Running them out of order
' therefore changes which price ends up where.
Imports MdbSQL
Imports GeneralCls
Imports BrariZa

Partial Public Class zCodiciRiga
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs a sequence of checks and stops at the first one that fails, before anything is written.
    ''' Only then does it copy the frame's fields into one adapter, save, refresh the row grid,
    ''' position it and hide the frame.
    ''' </summary>
    Private Sub PConfermaRigaListino_Click(sender As Object, e As EventArgs) Handles pConfermaRigaList.Click
        Dim Valore As Long


        ' Checks the header Listini row matching COD and CFP for a lock. If another user holds it,
        ' the row is not saved.
        If db.TestLockTabella("Select * from Listini where " & Ge.Cw("COD", "=", CodList.Value) & " And " & Ge.Cw("CFP", "=", CFpListini)) Then
            MsgBox("Listino " + CodList.Value + " già aperto da altro utente", vbInformation)
            Exit Sub
        End If

        ' The header list must exist for this Cfp and Cod before any of its rows can be saved.
        If db.Esiste("Listini", "Cfp", CFpListini, "Cod", CodList.Value) = False Then
            MsgBlu(CodList, "Inserire un codice listino", Me, 0, 0)
            Exit Sub
        End If

        If NuovaRigaList Then
            ' The duplicate check runs only for new rows, so saving an existing row does not clash
            ' with its own key.
            If db.Esiste("Listini_r", "Cfp", CFpListini, "Cod", CodList.Value, "Codiceriga", TaInte("Cod").Value) Then
                MsgBlu(CodList, "già inserito", Me, 0, 0)
                Exit Sub
            End If
        End If

        ' Q01 to Q10 are passed in that order, and the save stops if VerificaOrdineCrescente
        ' returns False.
        If VerificaOrdineCrescente(CDec(Q01List.Value), CDec(Q02List.Value), CDec(Q03List.Value), CDec(Q04List.Value), CDec(Q05List.Value), CDec(Q06List.Value), CDec(Q07List.Value), CDec(Q08List.Value), CDec(Q09List.Value), CDec(Q10List.Value)) = False Then
            MsgBox("Quantità non in ordine crescente", vbInformation)
            Exit Sub
        End If

        If NuovaRigaList Then
            ' A new row is placed after the existing ones. If db.UltimoValore returns 5 for Posi
            ' within this Cfp and Cod, the row gets Posi 6. Edited rows keep the Posi they already
            ' have.
            PosiList.Value = db.UltimoValore("Listini_r", "Posi", New Object() {"Cfp", CFpListini, "Cod", CodList.Value}, False) + 1
        End If

        Valore = 0

        ' Both branches set the same fields, so any column added to one must also be added to the
        ' other.
        If CFpListini = "C" Then
            TaRigheListCli("CodiceRiga").Value = TaInte("Cod").Value
            TaRigheListCli("cfp").Value = CFpListini
            TaRigheListCli("Cod").Value = CodList.Value
            TaRigheListCli("Prezzo").Value = PrezzoList.Value
            TaRigheListCli("PrPerQ").Value = PrPerQList.Value
            TaRigheListCli("Q01").Value = Q01List.Value
            TaRigheListCli("Q02").Value = Q02List.Value
            TaRigheListCli("Q03").Value = Q03List.Value
            TaRigheListCli("Q04").Value = Q04List.Value
            TaRigheListCli("Q05").Value = Q05List.Value
            TaRigheListCli("Q06").Value = Q06List.Value
            TaRigheListCli("Q07").Value = Q07List.Value
            TaRigheListCli("Q08").Value = Q08List.Value
            TaRigheListCli("Q09").Value = Q09List.Value
            TaRigheListCli("Q10").Value = Q10List.Value
            TaRigheListCli("PrezzoQ01").Value = PrezzoQ01List.Value
            TaRigheListCli("PrezzoQ02").Value = PrezzoQ02List.Value
            TaRigheListCli("PrezzoQ03").Value = PrezzoQ03List.Value
            TaRigheListCli("PrezzoQ04").Value = PrezzoQ04List.Value
            TaRigheListCli("PrezzoQ05").Value = PrezzoQ05List.Value
            TaRigheListCli("PrezzoQ06").Value = PrezzoQ06List.Value
            TaRigheListCli("PrezzoQ07").Value = PrezzoQ07List.Value
            TaRigheListCli("PrezzoQ08").Value = PrezzoQ08List.Value
            TaRigheListCli("PrezzoQ09").Value = PrezzoQ09List.Value
            TaRigheListCli("PrezzoQ10").Value = PrezzoQ10List.Value
            TaRigheListCli("PrPrec").Value = PrPrecList.Value
            TaRigheListCli("Sc1").Value = Sc1List.Value
            TaRigheListCli("Sc2").Value = Sc2List.Value
            TaRigheListCli("Sc3").Value = Sc3List.Value
            TaRigheListCli("Provv").Value = ProvvList.Value
            TaRigheListCli("CodPrCli").Value = CodPrCliList.Value
            TaRigheListCli("Descrizione").Value = DescrizioneList.Value
            TaRigheListCli("DtAgg").Value = DtAggLIst.Value
            TaRigheListCli("IvaInclusa").Value = IvaInclusaList.Value
            TaRigheListCli("Posi").Value = PosiList.Value
            ' The value returned by Update is kept in Valore and used afterwards to find the saved
            ' row in the grid.
            Valore = TaRigheListCli.Update()
        Else
            TaRigheListFor("CodiceRiga").Value = TaInte("Cod").Value
            TaRigheListFor("cfp").Value = CFpListini
            TaRigheListFor("Cod").Value = CodList.Value
            TaRigheListFor("Prezzo").Value = PrezzoList.Value
            TaRigheListFor("PrPerQ").Value = PrPerQList.Value
            TaRigheListFor("Q01").Value = Q01List.Value
            TaRigheListFor("Q02").Value = Q02List.Value
            TaRigheListFor("Q03").Value = Q03List.Value
            TaRigheListFor("Q04").Value = Q04List.Value
            TaRigheListFor("Q05").Value = Q05List.Value
            TaRigheListFor("Q06").Value = Q06List.Value
            TaRigheListFor("Q07").Value = Q07List.Value
            TaRigheListFor("Q08").Value = Q08List.Value
            TaRigheListFor("Q09").Value = Q09List.Value
            TaRigheListFor("Q10").Value = Q10List.Value
            TaRigheListFor("PrezzoQ01").Value = PrezzoQ01List.Value
            TaRigheListFor("PrezzoQ02").Value = PrezzoQ02List.Value
            TaRigheListFor("PrezzoQ03").Value = PrezzoQ03List.Value
            TaRigheListFor("PrezzoQ04").Value = PrezzoQ04List.Value
            TaRigheListFor("PrezzoQ05").Value = PrezzoQ05List.Value
            TaRigheListFor("PrezzoQ06").Value = PrezzoQ06List.Value
            TaRigheListFor("PrezzoQ07").Value = PrezzoQ07List.Value
            TaRigheListFor("PrezzoQ08").Value = PrezzoQ08List.Value
            TaRigheListFor("PrezzoQ09").Value = PrezzoQ09List.Value
            TaRigheListFor("PrezzoQ10").Value = PrezzoQ10List.Value
            TaRigheListFor("PrPrec").Value = PrPrecList.Value
            TaRigheListFor("Sc1").Value = Sc1List.Value
            TaRigheListFor("Sc2").Value = Sc2List.Value
            TaRigheListFor("Sc3").Value = Sc3List.Value
            TaRigheListFor("Provv").Value = ProvvList.Value
            TaRigheListFor("CodPrCli").Value = CodPrCliList.Value
            TaRigheListFor("Descrizione").Value = DescrizioneList.Value
            TaRigheListFor("DtAgg").Value = DtAggLIst.Value
            TaRigheListFor("IvaInclusa").Value = IvaInclusaList.Value
            TaRigheListFor("Posi").Value = PosiList.Value
            Valore = TaRigheListFor.Update
        End If

        GrigliaListini_r.McRefresh1(False)
        ' The grid is reloaded first, then positioned on the row whose ID equals Valore.
        GrigliaListini_r.Posiziona(Valore, "ID")
        FrameRigaList.Visible = False
    End Sub

    Private Sub pEliminaRigaListino_Click(sender As Object, e As EventArgs) Handles pEliminaRigaList.Click
        ' A row is deleted only when CodList is disabled. Otherwise nothing is deleted, but the
        ' grid is still refreshed and the frame closed.
        If CodList.Enabled = False Then
            If CFpListini = "C" Then
                TaRigheListCli.Delete()
            Else
                TaRigheListFor.Delete()
            End If
        End If
        GrigliaListini_r.McRefresh1(False)
        FrameRigaList.Visible = False

    End Sub

    Private Sub pChiudiRigaListino_Click(sender As Object, e As EventArgs) Handles pChiudiRigaList.Click
        FrameRigaList.Visible = False

    End Sub


    Private Sub pVediDoveMovimentato_Click(sender As Object, e As EventArgs) Handles pVediDoveMovimentato.Click
        ' Lists the fatture_r rows whose CodiciRiga matches the current code. Articolo is shown
        ' under the alias Nreg, and ID is kept so GrigliaMov_Trovato can fetch the full row.
        GrigliaMov.ZRecordSource = "SELECT        Anno,TipoDoc, Articolo AS Nreg, Posi,  CodiceRiga,Quantita,Prezzo, nl, NLDdtFat, NLOrdFat, ArtlottoScar, NLlottoScar, CS, ID from fatture_r where " & Ge.Cw("CodiceRiga", "=", TaInte("Cod").Value)
        GrigliaMov.ZOrderBy = "Codiceriga"

        GrigliaMov.zNomeCampoIngresso = "CodiceRiga"
        GrigliaMov.McRefresh1(False)

    End Sub

    ''' <summary>
    ''' Reloads the chosen invoice row by its ID and opens the registration named by its Articolo
    ''' value.
    ''' </summary>
    Private Sub GrigliaMov_Trovato(ID As Long) Handles GrigliaMov.Trovato
        Dim Rec As New Recordset
        Rec.Open(db, "Select * from FATTURE_R  where " & Ge.Cw("ID", "=", ID), False, "", Nothing, False, False, Nothing, 30)
        ' The recordset is disposed on both the not-found path and the normal path.
        If Rec.NoMatch Then
            MsgBox("Non trovo ID " & ID.ToString & " nella tabella", vbCritical)
            Rec.Dispose()
            Exit Sub
        End If
        AperturaRegistrazioneDaGriglia(Rec("Articolo").Value, db, False)
        Rec.Dispose()

    End Sub

    ''' <summary>
    ''' Raises or lowers Prezzo by Perc percent on every row chosen by SqlCodiciFiltrati, after the
    ''' user confirms. Each row's old price is saved in PrPrec so pRipristina can restore it.
    ''' </summary>
    Private Sub pConfermaVariazPrezzi_Click(sender As Object, e As EventArgs) Handles pConfermaVariazPrezzi.Click
        Dim Errore As String = ""
        Dim p As Integer
        Dim rec As Recordset
        Dim Str As String
        Dim CodProdotto As String


        ' Errore does not hold an error. It holds the range and category description shown in the
        ' confirmation prompt.
        Errore = " da codice " + DaProdotto.Value + " a " + AaProdotto.Value
        If SoloCategoriaMag.Value <> "" Then
            Errore = Errore + " solo categoria " + SoloCategoriaMag.Value
        End If


        ' vbDefaultButton2 makes No the default button, so pressing Enter cancels the variation.
        If MsgBox("Procedo con la variazione in % " & Perc.Value.ToString() & " del prezzo vendita in anagrafica prodotti " & Errore, vbQuestion + vbYesNo + vbDefaultButton2) <> vbYes Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        ' p is the number of decimals read from the DecP setting, and it is used to round the new
        ' price.
        p = Val(Ge.ReadINIfile(db, "ImpostazioniVarie", "DecP", ""))

        rec = New Recordset


        rec.Open(db, SqlCodiciFiltrati(), False, "", Nothing, False, True, Nothing, 30)


        Do While rec.NoMatch = False
            CodProdotto = rec("cod").Value
            ' PrPrec must be set before Prezzo is recalculated, because the formula reads it. For
            ' example, with Prezzo 10 and Perc 5, PrPrec becomes 10 and Prezzo becomes 10 +
            ' 10*5/100 = 10.5. With Perc -10, Prezzo becomes 9.
            rec("PrPrec").Value = rec("Prezzo").Value
            rec("Prezzo").Value = rec("PrPrec").Value + ((rec("PrPrec").Value * Perc.Value) / 100)
            ' The raw result is rounded to p decimals with Arrotonda, mode 3, before it is
            ' written.
            rec("Prezzo").Value = Arrotonda(CDec(rec("Prezzo").Value), p, 3)

            ' The new values reach the table through an UPDATE keyed on ID. The changed recordset
            ' fields only supply the values for that statement.
            Str = "Update CodiciRiga "
            Str = Str & " SET " & Ge.Cw("PrPrec", rec("PrPrec").Value)
            Str = Str & " , " & Ge.Cw("Prezzo", rec("Prezzo").Value)
            Str = Str & " where " & Ge.Cw("ID", rec("ID").Value)
            db.Execute(Str, True)
            rec.MoveNext()
        Loop
        rec.Dispose()
        Me.Cursor = Cursors.Default
        MsgBox("variazione prezzi eseguita", vbInformation)

    End Sub

    ''' <summary>
    ''' The rows of Codiciriga in the code range and category set in the filter fields, by code.
    ''' </summary>
    Private Function SqlCodiciFiltrati() As String
        Dim Str As String = "select * from Codiciriga "
        Str = Str & " WHERE " & Ge.Cw("Cod", ">=", DaProdotto.Value) & " And " & Ge.Cw("Cod", "<=", AaProdotto.Value)
        ' The category condition is added only when SoloCategoriaMag has a value. Without it,
        ' every code from DaProdotto to AaProdotto is included, with both ends inclusive.
        If SoloCategoriaMag.Value <> "" Then
            Str = Str & " and " & Ge.Cw("CategoriaMag", "=", SoloCategoriaMag.Value)
        End If
        ' Rows are ordered by cod, so both bulk operations process codes in ascending order.
        Str = Str & " order by cod"
        Return Str
    End Function

    ''' <summary>
    ''' Swaps Prezzo and PrPrec on every filtered row, after the user confirms.
    ''' </summary>
    Private Sub pRipristina_Click(sender As Object, e As EventArgs) Handles pRipristina.Click
        Dim rec As Recordset
        Dim Str As String


        If MsgBox("Procedo con il ripristino dei prezzi vendita in anagrafica prodotti ", vbQuestion + vbYesNo + vbDefaultButton2) <> vbYes Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        Dim p As Integer = Val(Ge.ReadINIfile(db, "ImpostazioniVarie", "DecP", ""))

        rec = New Recordset
        ' The restore covers the code range and category currently set in the filter fields, as
        ' the variation does.
        rec.Open(db, SqlCodiciFiltrati(), False, "", Nothing, False, True, Nothing, 30)


        Do While rec.NoMatch = False
            Str = "Update CodiciRiga "
            ' Both SET values are read from rec before the statement runs, so the UPDATE exchanges
            ' the two prices. After a +5% change on 10, the row holds Prezzo 10.5 and PrPrec 10,
            ' and restoring gives Prezzo 10 and PrPrec 10.5. Running restore a second time puts
            ' 10.5 back into Prezzo.
            Str = Str & " SET " & Ge.Cw("Prezzo", rec("PrPrec").Value)
            Str = Str & " , " & Ge.Cw("PrPrec", rec("Prezzo").Value)
            Str = Str & " where " & Ge.Cw("ID", rec("ID").Value)
            db.Execute(Str, True)
            rec.MoveNext()
        Loop
        rec.Dispose()
        Me.Cursor = Cursors.Default
        MsgBox("ripristino prezzi eseguita", vbInformation)

    End Sub

    Private Sub SoloCategoriaMag_zBinocolo() Handles SoloCategoriaMag.zBinocolo
        ' Opens the category picker positioned on the current value, then writes back the code it
        ' returns.
        VisCategorieMag.CodFiglioSuCuiPosizionare = SoloCategoriaMag.Value
        VisCategorieMag.ShowDialog()
        SoloCategoriaMag.Value = VisCategorieMag.CodFiglioRestituito
    End Sub

    Private Sub PrPerQList_zLeave(Valore As Object, ValorePrec As Object) Handles PrPerQList.zLeave

    End Sub


    Private Sub CodList_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles CodList.Trovato

    End Sub


    Private Sub FrameRigaList_Load(sender As Object, e As EventArgs) Handles FrameRigaList.Load

    End Sub

    Private Sub TabControlInserimentoDati_Load(sender As Object, e As EventArgs) Handles TabControlInserimentoDati.Load

    End Sub

    Private Sub CauTrasp_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles CauTrasp.Trovato

    End Sub

    Private Sub TabControl1_Load(sender As Object, e As EventArgs) Handles TabControl1.Load

    End Sub
End Class
