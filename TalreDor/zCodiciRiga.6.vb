' Drives the row-editing frame of a price list: it starts a new row, opens an existing row picked
' in a grid, and switches a row between a single price and quantity-break prices. CFpListini picks
' the table: "C" uses TaRigheListCli (sales rows), and anything else uses TaRigheListFor (purchase
' rows). Both tables feed the same FrameRigaList controls with the same field list. NuovaRigaList
' records whether the frame holds a freshly added record (True) or one found by Id (False).
' PrPerQList decides which controls are editable and whether PanelPrPerQ is shown.
Imports MdbSQL
Imports GeneralCls

Imports ClsProgressBar
Imports ClsContab
Imports System.Environment
Imports System.Data.OleDb
Imports NameValue
Imports ClsPagamenti

Partial Public Class zCodiciRiga
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both row tables are passed to RigaAperta whatever CFpListini holds, so a pending row in
    ''' either table stops the handler before any AddNew. The grid handler below checks only the
    ''' table that matches CFpListini.
    ''' </summary>
    Private Sub pNuovaiRigaList_Click(sender As System.Object, e As System.EventArgs) Handles pNuovaiRigaList.Click
        If RigaAperta(FrameRigaList, TaRigheListCli, "Riga listino vendita", True) Then Exit Sub
        If RigaAperta(FrameRigaList, TaRigheListFor, "Riga listino acquisto", True) Then Exit Sub
        ' Set before the frame opens so that later code can tell an added record from one opened
        ' through GrigliaListini_r_Trovato, which sets it to False.
        NuovaRigaList = True
        If CFpListini = "C" Then
            ' The controls are filled from the fields of the record AddNew just created rather
            ' than cleared by hand. The frame therefore shows the new record's starting values and
            ' nothing left over from the previous row edited.
            TaRigheListCli.AddNew()

            CodList.Value = TaRigheListCli.Field("Cod").Value
            PrezzoList.Value = TaRigheListCli.Field("Prezzo").Value
            PrPerQList.Value = TaRigheListCli.Field("PrPerQ").Value
            Q01List.Value = TaRigheListCli.Field("Q01").Value
            Q02List.Value = TaRigheListCli.Field("Q02").Value
            Q03List.Value = TaRigheListCli.Field("Q03").Value
            Q04List.Value = TaRigheListCli.Field("Q04").Value
            Q05List.Value = TaRigheListCli.Field("Q05").Value
            Q06List.Value = TaRigheListCli.Field("Q06").Value
            Q07List.Value = TaRigheListCli.Field("Q07").Value
            Q08List.Value = TaRigheListCli.Field("Q08").Value
            Q09List.Value = TaRigheListCli.Field("Q09").Value
            Q10List.Value = TaRigheListCli.Field("Q10").Value
            PrezzoQ01List.Value = TaRigheListCli.Field("PrezzoQ01").Value
            PrezzoQ02List.Value = TaRigheListCli.Field("PrezzoQ02").Value
            PrezzoQ03List.Value = TaRigheListCli.Field("PrezzoQ03").Value
            PrezzoQ04List.Value = TaRigheListCli.Field("PrezzoQ04").Value
            PrezzoQ05List.Value = TaRigheListCli.Field("PrezzoQ05").Value
            PrezzoQ06List.Value = TaRigheListCli.Field("PrezzoQ06").Value
            PrezzoQ07List.Value = TaRigheListCli.Field("PrezzoQ07").Value
            PrezzoQ08List.Value = TaRigheListCli.Field("PrezzoQ08").Value
            PrezzoQ09List.Value = TaRigheListCli.Field("PrezzoQ09").Value
            PrezzoQ10List.Value = TaRigheListCli.Field("PrezzoQ10").Value
            PrPrecList.Value = TaRigheListCli.Field("PrPrec").Value
            Sc1List.Value = TaRigheListCli.Field("Sc1").Value
            Sc2List.Value = TaRigheListCli.Field("Sc2").Value
            Sc3List.Value = TaRigheListCli.Field("Sc3").Value
            ProvvList.Value = TaRigheListCli.Field("Provv").Value
            CodPrCliList.Value = TaRigheListCli.Field("CodPrCli").Value
            DescrizioneList.Value = TaRigheListCli.Field("Descrizione").Value
            DtAggLIst.Value = TaRigheListCli.Field("DtAgg").Value
            IvaInclusaList.Value = TaRigheListCli.Field("IvaInclusa").Value
            PosiList.Value = TaRigheListCli.Field("Posi").Value

        Else
            ' Same field-to-control copy as the sales branch, read from the purchase table. When a
            ' column is added, both branches here and both branches in GrigliaListini_r_Trovato
            ' need the same line.
            TaRigheListFor.AddNew()

            CodList.Value = TaRigheListFor.Field("Cod").Value
            PrezzoList.Value = TaRigheListFor.Field("Prezzo").Value
            PrPerQList.Value = TaRigheListFor.Field("PrPerQ").Value
            Q01List.Value = TaRigheListFor.Field("Q01").Value
            Q02List.Value = TaRigheListFor.Field("Q02").Value
            Q03List.Value = TaRigheListFor.Field("Q03").Value
            Q04List.Value = TaRigheListFor.Field("Q04").Value
            Q05List.Value = TaRigheListFor.Field("Q05").Value
            Q06List.Value = TaRigheListFor.Field("Q06").Value
            Q07List.Value = TaRigheListFor.Field("Q07").Value
            Q08List.Value = TaRigheListFor.Field("Q08").Value
            Q09List.Value = TaRigheListFor.Field("Q09").Value
            Q10List.Value = TaRigheListFor.Field("Q10").Value
            PrezzoQ01List.Value = TaRigheListFor.Field("PrezzoQ01").Value
            PrezzoQ02List.Value = TaRigheListFor.Field("PrezzoQ02").Value
            PrezzoQ03List.Value = TaRigheListFor.Field("PrezzoQ03").Value
            PrezzoQ04List.Value = TaRigheListFor.Field("PrezzoQ04").Value
            PrezzoQ05List.Value = TaRigheListFor.Field("PrezzoQ05").Value
            PrezzoQ06List.Value = TaRigheListFor.Field("PrezzoQ06").Value
            PrezzoQ07List.Value = TaRigheListFor.Field("PrezzoQ07").Value
            PrezzoQ08List.Value = TaRigheListFor.Field("PrezzoQ08").Value
            PrezzoQ09List.Value = TaRigheListFor.Field("PrezzoQ09").Value
            PrezzoQ10List.Value = TaRigheListFor.Field("PrezzoQ10").Value
            PrPrecList.Value = TaRigheListFor.Field("PrPrec").Value
            Sc1List.Value = TaRigheListFor.Field("Sc1").Value
            Sc2List.Value = TaRigheListFor.Field("Sc2").Value
            Sc3List.Value = TaRigheListFor.Field("Sc3").Value
            ProvvList.Value = TaRigheListFor.Field("Provv").Value
            CodPrCliList.Value = TaRigheListFor.Field("CodPrCli").Value
            DescrizioneList.Value = TaRigheListFor.Field("Descrizione").Value
            DtAggLIst.Value = TaRigheListFor.Field("DtAgg").Value
            IvaInclusaList.Value = TaRigheListFor.Field("IvaInclusa").Value
            PosiList.Value = TaRigheListFor.Field("Posi").Value

        End If
        ' Puts the controls in line with the loaded PrPerQ flag without clearing any values. When
        ' the flag is off, the quantity-break panel is hidden and the single price and three
        ' discounts can be edited. When it is on, the panel shows and those four controls are
        ' locked. PrPerQList_zChange does the same switching but also zeroes values.
        If PrPerQList.Value = False Then
            PanelPrPerQ.Visible = False
            PrezzoList.Enabled = True
            Sc1List.Enabled = True
            Sc2List.Enabled = True
            Sc3List.Enabled = True
        Else
            PanelPrPerQ.Visible = True
            PrezzoList.Enabled = False
            Sc1List.Enabled = False
            Sc2List.Enabled = False
            Sc3List.Enabled = False
        End If
        PosiDB.Value = 0
        FrameRigaList.zCaption = "aggiungi listino"
        FrameRigaList.Visible = True
        ' The code is editable only for a new row. GrigliaListini_r_Trovato disables CodList, so
        ' an existing row keeps its code from this frame.
        CodList.Enabled = True
        CodList.Focus()
    End Sub

    ''' <summary>
    ''' Opens the row whose Id the grid reports. The list code is read from Listini_R first. The
    ''' grid of Anagrafiche records whose Listino equals that code and whose cfp equals CFpListini
    ''' is refreshed before any lock or open-row check, so that grid updates even when the edit is
    ''' then refused.
    ''' </summary>
    Private Sub GrigliaListini_r_Trovato(ID As Long) Handles GrigliaListini_r.Trovato
        Dim CodListino As String

        CodListino = db.RicTabN("Listini_R", "Cod", "Id", ID)
        Dim sql As String = "select Cod, RagSoc1,Id from Anagrafiche "
        sql += " where " + Ge.Cw("Listino", "=", CodListino)
        sql += " And " + Ge.Cw("cfp", "=", CFpListini)
        GrigliaSoggettiConListino.zRecordSource = sql
        GrigliaSoggettiConListino.McRefresh1(False)
        GrigliaSoggettiConListino.zCaption = "Soggetti ai quali è attribuito il listino " + CodListino

        ' The same code is looked up again for the lock test. If TestLockTabella reports the
        ' Listini header with this code and CFpListini as locked, a message names the list and the
        ' row is not opened.
        Dim CodListiniDR As String = db.RicTabN("Listini_R", "Cod", "Id", ID)
        If db.TestLockTabella("Select * from Listini where " + Ge.Cw("COD", "=", CodListiniDR) + " And " + Ge.Cw("CFP", "=", CFpListini)) Then
            MsgBox("Listino " + CodListiniDR + " già aperto da altro utente", vbInformation)
            Exit Sub
        End If
        ' Only the table selected by CFpListini is checked here. A pending row in the other table
        ' does not block opening this one.
        If CFpListini = "C" Then
            If RigaAperta(FrameRigaList, TaRigheListCli, "Riga listino vendita", True) Then Exit Sub
        Else
            If RigaAperta(FrameRigaList, TaRigheListFor, "Riga listino acquisto", True) Then Exit Sub
        End If
        Me.FrameRigaList.Visible = True
        ' Marks the frame as editing a stored row. This is the counterpart of the True set in
        ' pNuovaiRigaList_Click.
        NuovaRigaList = False
        If CFpListini = "C" Then
            ' Find moves the sales table to the record with this Id, and every Field read that
            ' follows takes its value from that position. The purchase branch relies on Find in
            ' the same way.
            TaRigheListCli.Find("id", ID)
            CodList.Value = TaRigheListCli.Field("Cod").Value
            PrezzoList.Value = TaRigheListCli.Field("Prezzo").Value
            PrPerQList.Value = TaRigheListCli.Field("PrPerQ").Value
            Q01List.Value = TaRigheListCli.Field("Q01").Value
            Q02List.Value = TaRigheListCli.Field("Q02").Value
            Q03List.Value = TaRigheListCli.Field("Q03").Value
            Q04List.Value = TaRigheListCli.Field("Q04").Value
            Q05List.Value = TaRigheListCli.Field("Q05").Value
            Q06List.Value = TaRigheListCli.Field("Q06").Value
            Q07List.Value = TaRigheListCli.Field("Q07").Value
            Q08List.Value = TaRigheListCli.Field("Q08").Value
            Q09List.Value = TaRigheListCli.Field("Q09").Value
            Q10List.Value = TaRigheListCli.Field("Q10").Value
            PrezzoQ01List.Value = TaRigheListCli.Field("PrezzoQ01").Value
            PrezzoQ02List.Value = TaRigheListCli.Field("PrezzoQ02").Value
            PrezzoQ03List.Value = TaRigheListCli.Field("PrezzoQ03").Value
            PrezzoQ04List.Value = TaRigheListCli.Field("PrezzoQ04").Value
            PrezzoQ05List.Value = TaRigheListCli.Field("PrezzoQ05").Value
            PrezzoQ06List.Value = TaRigheListCli.Field("PrezzoQ06").Value
            PrezzoQ07List.Value = TaRigheListCli.Field("PrezzoQ07").Value
            PrezzoQ08List.Value = TaRigheListCli.Field("PrezzoQ08").Value
            PrezzoQ09List.Value = TaRigheListCli.Field("PrezzoQ09").Value
            PrezzoQ10List.Value = TaRigheListCli.Field("PrezzoQ10").Value
            PrPrecList.Value = TaRigheListCli.Field("PrPrec").Value
            Sc1List.Value = TaRigheListCli.Field("Sc1").Value
            Sc2List.Value = TaRigheListCli.Field("Sc2").Value
            Sc3List.Value = TaRigheListCli.Field("Sc3").Value
            ProvvList.Value = TaRigheListCli.Field("Provv").Value
            CodPrCliList.Value = TaRigheListCli.Field("CodPrCli").Value
            DescrizioneList.Value = TaRigheListCli.Field("Descrizione").Value
            DtAggLIst.Value = TaRigheListCli.Field("DtAgg").Value
            IvaInclusaList.Value = TaRigheListCli.Field("IvaInclusa").Value
            PosiList.Value = TaRigheListCli.Field("Posi").Value
        Else
            TaRigheListFor.Find("id", ID)
            CodList.Value = TaRigheListFor.Field("Cod").Value
            PrezzoList.Value = TaRigheListFor.Field("Prezzo").Value
            PrPerQList.Value = TaRigheListFor.Field("PrPerQ").Value
            Q01List.Value = TaRigheListFor.Field("Q01").Value
            Q02List.Value = TaRigheListFor.Field("Q02").Value
            Q03List.Value = TaRigheListFor.Field("Q03").Value
            Q04List.Value = TaRigheListFor.Field("Q04").Value
            Q05List.Value = TaRigheListFor.Field("Q05").Value
            Q06List.Value = TaRigheListFor.Field("Q06").Value
            Q07List.Value = TaRigheListFor.Field("Q07").Value
            Q08List.Value = TaRigheListFor.Field("Q08").Value
            Q09List.Value = TaRigheListFor.Field("Q09").Value
            Q10List.Value = TaRigheListFor.Field("Q10").Value
            PrezzoQ01List.Value = TaRigheListFor.Field("PrezzoQ01").Value
            PrezzoQ02List.Value = TaRigheListFor.Field("PrezzoQ02").Value
            PrezzoQ03List.Value = TaRigheListFor.Field("PrezzoQ03").Value
            PrezzoQ04List.Value = TaRigheListFor.Field("PrezzoQ04").Value
            PrezzoQ05List.Value = TaRigheListFor.Field("PrezzoQ05").Value
            PrezzoQ06List.Value = TaRigheListFor.Field("PrezzoQ06").Value
            PrezzoQ07List.Value = TaRigheListFor.Field("PrezzoQ07").Value
            PrezzoQ08List.Value = TaRigheListFor.Field("PrezzoQ08").Value
            PrezzoQ09List.Value = TaRigheListFor.Field("PrezzoQ09").Value
            PrezzoQ10List.Value = TaRigheListFor.Field("PrezzoQ10").Value
            PrPrecList.Value = TaRigheListFor.Field("PrPrec").Value
            Sc1List.Value = TaRigheListFor.Field("Sc1").Value
            Sc2List.Value = TaRigheListFor.Field("Sc2").Value
            Sc3List.Value = TaRigheListFor.Field("Sc3").Value
            ProvvList.Value = TaRigheListFor.Field("Provv").Value
            CodPrCliList.Value = TaRigheListFor.Field("CodPrCli").Value
            DescrizioneList.Value = TaRigheListFor.Field("Descrizione").Value
            DtAggLIst.Value = TaRigheListFor.Field("DtAgg").Value
            IvaInclusaList.Value = TaRigheListFor.Field("IvaInclusa").Value
            PosiList.Value = TaRigheListFor.Field("Posi").Value
        End If
        ' Same enable/disable rule as after AddNew, driven by the stored PrPerQ of the opened row.
        If PrPerQList.Value = False Then
            PanelPrPerQ.Visible = False
            PrezzoList.Enabled = True
            Sc1List.Enabled = True
            Sc2List.Enabled = True
            Sc3List.Enabled = True
        Else
            PanelPrPerQ.Visible = True
            PrezzoList.Enabled = False
            Sc1List.Enabled = False
            Sc2List.Enabled = False
            Sc3List.Enabled = False
        End If
        ' Besides the caption, the only difference from a new row is that CodList stays disabled,
        ' so the key of an existing row cannot be retyped.
        FrameRigaList.zCaption = "modifica listino"
        FrameRigaList.Visible = True
        CodList.Enabled = False
        CodList.Focus()
    End Sub

    ''' <summary>
    ''' Runs whenever PrPerQList changes, with the new and previous values. Quantity pricing may be
    ''' switched on only when the Listini record whose cod equals CodList has
    ''' NoAggListinoDaDocumenti set.
    ''' </summary>
    Private Sub PrPerQList_zChange(Valore As Object, ValorePrec As Object) Handles PrPerQList.zChange
        If PrPerQList.Value = True Then
            ' The flag is read through RicTabN on the Listini table, matched by code alone, each
            ' time the box is ticked.
            If db.RicTabN("Listini", "NoAggListinoDaDocumenti", "cod", CodList.Value) = False Then
                MsgBox("Prima di inserire prezzi per quantità bisogna inserire la spunta nella casella 'Non aggiorna lisino da documenti' sul listino ", MsgBoxStyle.Information)
                ' On refusal the box goes back to its previous value, and the handler exits before
                ' the panel or any price field is touched.
                PrPerQList.Value = ValorePrec
                Exit Sub
            End If
        End If
        ' From here the new value (Valore) decides the layout. Switching on zeroes and locks the
        ' single price and the three discounts, so only the quantity breaks carry a price.
        ' Example: Prezzo 12.50 and Sc1 10 both become 0 once the box is ticked.
        If Valore = True Then
            PanelPrPerQ.Visible = True
            PrezzoList.Value = 0
            PrezzoList.Enabled = False
            Sc1List.Value = 0
            Sc1List.Enabled = False
            Sc2List.Value = 0
            Sc2List.Enabled = False
            Sc3List.Value = 0
            Sc3List.Enabled = False
            Exit Sub
        Else
            ' Switching off clears all ten quantity thresholds and their prices before the single
            ' price and discounts are unlocked. Prezzo is not restored, so a row switched on and
            ' back off in one edit keeps Prezzo at 0 until it is retyped. Example: Q01 100 with
            ' PrezzoQ01 4.20 becomes 0 and 0.
            Q01List.Value = 0
            Q02List.Value = 0
            Q03List.Value = 0
            Q04List.Value = 0
            Q04List.Value = 0
            Q05List.Value = 0
            Q06List.Value = 0
            Q07List.Value = 0
            Q08List.Value = 0
            Q09List.Value = 0
            Q10List.Value = 0
            PrezzoQ01List.Value = 0
            PrezzoQ02List.Value = 0
            PrezzoQ03List.Value = 0
            PrezzoQ04List.Value = 0
            PrezzoQ05List.Value = 0
            PrezzoQ06List.Value = 0
            PrezzoQ07List.Value = 0
            PrezzoQ08List.Value = 0
            PrezzoQ09List.Value = 0
            PrezzoQ10List.Value = 0
            PrezzoList.Enabled = True
            Sc1List.Enabled = True
            Sc2List.Enabled = True
            Sc3List.Enabled = True
            ' Hiding the panel last leaves the frame in the same state the load handlers produce
            ' for a row whose PrPerQ is off.
            PanelPrPerQ.Visible = False
            Exit Sub
        End If
    End Sub

End Class
