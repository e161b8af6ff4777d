' Edits a price list, made of a header record in TaInte and its rows in TaRigheX, both keyed by
' the list code and the CFPX value. Rows are edited in FrameRigaX and written one at a time by the
' row confirm button. The main confirm button checks the header, moves the rows to a changed code,
' saves, commits and releases the table lock it took. Several handlers keep the 'no update from
' documents' checkbox ticked while any row uses quantity prices. Other handlers assign the list to
' subjects in Anagrafiche, apply or undo a percentage price change, and find a row by item code.
Imports MdbSQL
Imports Utility
Imports Utility_vb_net
Imports System.Windows
Imports XMLDocumenti
Imports System.Drawing.Drawing2D
Imports System.Security.Cryptography.X509Certificates
Imports BrariZa
Imports GeneralCls
Imports WincogeXml
Imports System.Xml.Serialization
Imports Renci.SshNet
Imports System.Web.Script.Serialization
Imports System.Xml.XPath
Imports System.Web

Partial Public Class zListini
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Turning on quantity prices is refused unless NoAggListinoDaDocumenti is already ticked, and
    ''' the checkbox is set back to ValorePrec. When it is allowed, the single price and the three
    ''' discounts are zeroed and locked, so a row never holds both kinds of price. Turning it off
    ''' zeroes all ten quantity thresholds and their prices and unlocks the single-price fields.
    ''' </summary>
    Private Sub PrPerQ_zChange(ByVal Valore As Object, ByVal ValorePrec As Object) Handles PrPerQ.zChange
        If PrPerQ.Value = True AndAlso NoAggListinoDaDocumenti.Value = False Then
            MsgBox("Bisogna inserire la spunta nella casella 'Non aggiorna lisino da documenti'", MsgBoxStyle.Information)
            PrPerQ.Value = ValorePrec
            Exit Sub
        End If
        If Valore = True Then
            PanelPrPerQ.Visible = True
            Prezzo.Value = 0
            Prezzo.Enabled = False
            Sc1.Value = 0
            Sc1.Enabled = False
            Sc2.Value = 0
            Sc2.Enabled = False
            Sc3.Value = 0
            Sc3.Enabled = False
        Else
            Q01.Value = 0
            Q02.Value = 0
            Q03.Value = 0
            Q04.Value = 0
            Q04.Value = 0
            Q05.Value = 0
            Q06.Value = 0
            Q07.Value = 0
            Q08.Value = 0
            Q09.Value = 0
            Q10.Value = 0
            PrezzoQ01.Value = 0
            PrezzoQ02.Value = 0
            PrezzoQ03.Value = 0
            PrezzoQ04.Value = 0
            PrezzoQ05.Value = 0
            PrezzoQ06.Value = 0
            PrezzoQ07.Value = 0
            PrezzoQ08.Value = 0
            PrezzoQ09.Value = 0
            PrezzoQ10.Value = 0
            Prezzo.Enabled = True
            Sc1.Enabled = True
            Sc2.Enabled = True
            Sc3.Enabled = True
            PanelPrPerQ.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Checks run in order: duplicate position, empty code, duplicate item code in the list, then
    ''' thresholds in ascending order. Any failure leaves the frame open and nothing is written.
    ''' </summary>
    Private Sub PConfermaRigaX_Click(sender As Object, e As EventArgs) Handles PConfermaRigaX.Click
        Dim ID As Long
        If TaRigheX.VerificaPosiDoppia(Posi.Value, TaRigheX.Field("posi").Value) Then Exit Sub
        If CodiceRiga.Value = "" Then
            FunzioniComuni.MsgBlu(CodiceRiga, "Inserire codice", Me, 0, 0)
            Exit Sub
        End If
        If NuovaRiga = True Then
            ' For a new row, the duplicate check is done by TaRigheX itself on the CodiceRiga
            ' column.
            If TaRigheX.VerificaValoreDoppio("CodiceRiga", CodiceRiga.Value, TaRigheX.Field("CodiceRiga").Value) Then
                MsgBox("prodotto già inserito", MsgBoxStyle.Information)
                Exit Sub
            End If
        Else
            ' For an existing row, the database is searched for the same item code in this list. A
            ' match counts as a duplicate only when its Posi differs from the current row's Posi,
            ' so re-saving the row under its own code passes. On a duplicate the code field gets
            ' back the stored value.
            If Not db.RicTabN("Listini_r", "Posi", "Cod", TaInte.Field("Cod").Value, "CodiceRiga", CodiceRiga.Value) = False Then
                If Not db.RicTabN("Listini_r", "Posi", "Cod", TaInte.Field("Cod").Value, "CodiceRiga", CodiceRiga.Value) = TaRigheX.Field("Posi").Value Then
                    FunzioniComuni.MsgBlu(CodiceRiga, "Codice già inserito", Me, 0, 0)
                    CodiceRiga.Value = TaRigheX.Field("Codiceriga").Value
                    Exit Sub
                End If
            End If
        End If
        ' Quantity thresholds must be in ascending order, for example 10, 50, 100. The check
        ' passes all ten values, including unused ones left at zero.
        If Not FunzioniComuni.VerificaOrdineCrescente(Q01.Value, Q02.Value, Q03.Value, Q04.Value, Q05.Value, Q06.Value, Q07.Value, Q08.Value, Q09.Value, Q10.Value) Then
            MsgBox("Quantità non in ordine crescente", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The row is tied to the header's current code and to CFPX before the form values are
        ' copied in. The ID returned by Update is used to select the saved row again after the
        ' grid refresh.
        TaRigheX.Field("Cod").Value = TaInte.Field("Cod").Value
        TaRigheX.Field("CFP").Value = CFPX.Value
        TaRigheX.AggiornaDati(Me)
        ID = TaRigheX.Update()
        GrigliaRigheX.McRefresh1(False)
        FrameRigaX.Visible = False
        GrigliaRigheX.Posiziona(ID, "ID")
        CercaCodiceRiga.Visible = True
    End Sub

    Private Sub pEliminaRigax_Click(sender As Object, e As EventArgs) Handles pEliminaRigaX.Click
        TaRigheX.Delete()
        GrigliaRigheX.McRefresh1(False)
        FrameRigaX.Visible = False
        CercaCodiceRiga.Visible = True
    End Sub

    Private Sub pChiudiRiga_Click(sender As Object, e As EventArgs) Handles pChiudiRiga.Click
        GrigliaRigheX.McRefresh1(False)
        FrameRigaX.Visible = False
        CercaCodiceRiga.Visible = True
    End Sub

    ''' <summary>
    ''' Saving is refused while a row frame is still open, when the code is empty, or when a row has
    ''' quantity prices without the 'no update from documents' checkbox ticked.
    ''' </summary>
    Private Sub PConferma_Click(sender As Object, e As EventArgs) Handles PConferma.Click
        Dim ID As Long
        If FunzioniComuni.RigaAperta(FrameRigaX, TaRigheX, "Riga listino", True) Then Exit Sub
        If Cod.Value = "" Then
            FunzioniComuni.MsgBlu(Cod, "Inserire il codice", Me, 0, 0)
            Exit Sub
        End If
        If VerificaSeCiSonoPrezziPerQuantita() Then
            MsgBox("Essendoci 'prezzi per quantità' è necessaria la spunta sulla casella " & NoAggListinoDaDocumenti.zCaption, MsgBoxStyle.Information)
            Exit Sub
        End If

        ' The table is locked before the code checks. Every early exit from here on unlocks it
        ' before leaving.
        db.LockTabella(Tabe)
        ' Only a changed code is checked. The new code must not already exist for this CFP, and
        ' the old code must not be in use as a list in Anagrafiche; renaming a used list would
        ' leave those subjects pointing at a missing code.
        If Not Cod.Value = TaInte.Field("cod").Value Then
            If db.Esiste(Tabe, "cod", Cod.Value, "CFP", CFP.Value) Then
                FunzioniComuni.MsgBlu(Cod, "E' stato inserito un codice già esistente", Me, 0, 0)
                db.UnLockTabella(Tabe)
                Exit Sub
            Else
                If IntegritaReferenziale(CFP.Value, TaInte.Field("cod").Value, db, True) Then
                    db.UnLockTabella(Tabe)
                    Cod.Focus()
                    Exit Sub
                End If
            End If
        End If
        ' Rows stored under the old header code are moved to Cod.Value before the header itself is
        ' updated.
        db.Execute("update Listini_R set " + Ge.Cw("Cod", "=", Cod.Value) + " where " + Ge.Cw("cod", TaInte.Field("cod").Value) + " and " + Ge.Cw("CFP", "=", CFPX.Value), True)
        TaInte.AggiornaDati(Me)
        ID = TaInte.Update()
        TaRigheX.Dispose()
        SettaNlDappertutto(db)

        ' The document archive is saved before the commit when ByteFattXmlNelDB is set, and after
        ' it otherwise. The same call runs on either path; only its order relative to
        ' TransactionCommit changes.
        If ByteFattXmlNelDB Then ArcDoc1.Salva(ID)
        db.TransactionCommit()
        If Not ByteFattXmlNelDB Then ArcDoc1.Salva(ID)
        db.UnLockTabella(Tabe)
        TaInte.Dispose()
        MsgBox("Salvato " + Scritta + " " + Cod.Value, MsgBoxStyle.Information)
        ' Rt1 is cleared before the code is assigned, so the assignment is a change even when Rt1
        ' already held that code.
        Rt1.Value = ""
        Rt1.Value = Cod.Value
        VideataIniziale(1)

    End Sub


    ''' <summary>
    ''' A new, unsaved list is dropped by rolling back the transaction after confirmation. An
    ''' existing list is first checked for use in Anagrafiche, then deleted together with its rows
    ''' and archive, and committed.
    ''' </summary>
    Private Sub PElimina_Click(sender As Object, e As EventArgs) Handles PElimina.Click
        If FunzioniComuni.RigaAperta(FrameRigaX, TaRigheX, "Riga listino", True) Then Exit Sub
        If NuovoDoc Then
            If MsgBox("Conferma eliminazione nuovo inserimento " + Scritta, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then Exit Sub
            db.TransactionRollback()
        Else
            If IntegritaReferenziale(CFP.Value, TaInte.Field("cod").Value, db, True) _
            OrElse MsgBox("CONFERMA ELIMINAZIONE " + Scritta + " " + TaInte.Field("cod").Value + vbLf, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
                Exit Sub
            End If
            db.Delete("Listini_R", "COD", TaInte.Field("Cod").Value, "CFP", CFPX.Value)
            TaInte.Delete()
            ArcDoc1.Elimina()
            db.TransactionCommit()

        End If
        TaRigheX.Dispose()
        TaInte.Dispose()
        Rt1.Value = ""
        VideataIniziale(1)
    End Sub
    ''' <summary>
    ''' Walks every row of TaRigheX from the first. It returns True at the first row with PrPerQ set
    ''' while the checkbox is unticked; with the checkbox ticked it always returns False. It moves
    ''' the current record of TaRigheX, so callers should not rely on its position afterwards.
    ''' </summary>
    Private Function VerificaSeCiSonoPrezziPerQuantita() As Boolean
        TaRigheX.MoveFirst()
        While Not TaRigheX.NoMatch
            If TaRigheX.Field("PrPerQ").Value = True And NoAggListinoDaDocumenti.Value = False Then Return True
            TaRigheX.MoveNext()
        End While
        Return False
    End Function

    ''' <summary>
    ''' Changing CFPX restricts the Rt1 search to lists of that value, clears the selected list and
    ''' the subject grid, and prefixes the subject field caption.
    ''' </summary>
    Private Sub CFPX_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles CFPX.Trovato
        Scritta = "Listino " + db.RicTabN("cfp", "descrizione", "cod", CFPX.Value)
        Rt1.zRecordSource = "select * from ZListini WHERE " + Ge.Cw("Cfp", "=", CFPX.Value)
        Rt1.zTitolo = "Ricerca " + Scritta
        Rt1.Value = ""
        AzzeraGrigliaSoggetti()
        CFPTrovato(CFPX.Value, Soggetto, True)      '<<<--------il true serve solo per il listino

        Soggetto.zCaption = "Assegno il listino al " + Soggetto.zCaption
    End Sub

    ''' <summary>
    ''' The description is always refreshed. Price and first discount are filled from the item only
    ''' for a new row: sales columns when CFPX is "C", purchase (Acq) columns when it is "F". With
    ''' any other value, or for an existing row, the values already on the form stay.
    ''' </summary>
    Private Sub CodiceRiga_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles CodiceRiga.Trovato
        LabelDescr.zText = db.RicTabN("CODICIRIGA", "Descrizione", "COD", CodiceRiga.Value)
        If NuovaRiga = True Then
            If CFPX.Value = "C" Then
                Prezzo.Value = db.RicTabN("CODICIRIGA", "PREZZO", "COD", CodiceRiga.Value)
                Sc1.Value = db.RicTabN("CODICIRIGA", "SC1", "COD", CodiceRiga.Value)
            End If
            If CFPX.Value = "F" Then
                Prezzo.Value = db.RicTabN("CODICIRIGA", "AcqPREZZO", "COD", CodiceRiga.Value)
                Sc1.Value = db.RicTabN("CODICIRIGA", "AcqSC1", "COD", CodiceRiga.Value)
            End If
        End If
    End Sub

    Private Sub CodiceRiga_zTrePtPremuto() Handles CodiceRiga.zTrePtPremuto
        ApreCodiciRiga(CodiceRiga.Value, Me.MdiParent)
    End Sub
    ''' <summary>
    ''' An empty code returns False without a query. Otherwise it returns True when any Anagrafiche
    ''' record with this CFP uses the code as its list, and it can show a message listing where the
    ''' code is used.
    ''' </summary>
    Private Function IntegritaReferenziale(ByVal Cfp As String, ByVal TaInte_cod As String, ByVal db As Mdb, Optional ByVal VisualizzoMessaggio As Boolean = True) As Boolean
        Dim MessaggioErrore As String = String.Empty
        If TaInte_cod = "" Then Return False
        If db.Esiste("anagrafiche", "cfp", Cfp, "listino", TaInte_cod) Then MessaggioErrore += vbLf + "- anagrafica clienti o fornitiìori "
        If MessaggioErrore <> "" Then
            If VisualizzoMessaggio Then MsgBox("il codice non si può modificare o eliminare perchè è stato utilizzato in:" + MessaggioErrore, MsgBoxStyle.Exclamation)
            Return True
        End If
        Return False
    End Function

    Private Sub Rt1_Trovato(ByVal ID As Long, ByVal Descr As String, CampoIngresso As String) Handles Rt1.Trovato
        AggiornaGrigliaSoggetti()
    End Sub
    ''' <summary>
    ''' Fills the grid with the subjects of the same CFPX whose Listino equals the list in Rt1, then
    ''' selects the subject currently in the Soggetto field, if it is among them.
    ''' </summary>
    Private Sub AggiornaGrigliaSoggetti()
        Dim Filtro As String = "select Cod, RagSoc1,Id from Anagrafiche "
        Filtro += " where " + Ge.Cw("Listino", "=", Rt1.Value)
        Filtro += " And " + Ge.Cw("cfp", "=", CFPX.Value)
        GrigliaSoggettiConListino.ZRecordSource = Filtro
        GrigliaSoggettiConListino.McRefresh1(False)

        GrigliaSoggettiConListino.Posiziona(db.RicTabN("Anagrafiche", "id", "Cfp", CFPX.Value, "Cod", Soggetto.Value), "ID")
    End Sub
    Private Sub btnVisualizza_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVisualizza.Click
        Dim Filtro As String = ""
        Dim Titolo As String
        ' The LEFT OUTER JOIN keeps list rows whose item code has no match in CodiciRiga; those
        ' rows show an empty description and category.
        Filtro = "SELECT Listini_r.Codiceriga as Codice,CodiciRiga.Descrizione,Listini_r.CodPrCli as RifCliFor,Listini_r.PrPerQ as Prezzi_Quantita, Listini_r.Prezzo,Listini_r.sc1,Listini_r.sc2,Listini_r.sc3,Listini_r.dtagg,Listini_r.PrPrec,Listini_r.provv,Listini_r.Descrizione as DescrizioneAlternativa,CodiciRiga.CategoriaMag as categoria,posi, Listini_r.id "
        Filtro += " from Listini_R "
        Filtro += "LEFT OUTER JOIN CodiciRiga ON Listini_r.Codiceriga = CodiciRiga.Cod "
        Filtro += " where " + Ge.Cw("Listini_r.Cod", "=", Rt1.Value) + " And " + Ge.Cw("cfp", "=", CFPX.Value)
        Titolo = "Listino " + CFPX.Value + " " + Rt1.Value + " " + db.RicTabN(Tabe, "Descrizione", "Cod", Rt1.Value)
        TabellaAllaGriglia(Me, Titolo, "zCodiciRiga", Filtro, db)
    End Sub

    Private Sub zListini_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
    End Sub

    Private Sub TabNuovoApri_Click(sender As Object, e As EventArgs) Handles TabNuovoApri.Click
    End Sub

    Private Sub Rt1_zLeave(Valore As Object, ValorePrec As Object, Esiste As Boolean) Handles Rt1.zLeave

    End Sub

    ''' <summary>
    ''' Assigning needs a selected list in Rt1. A subject that already has this list gets a message
    ''' and is not updated. After each outcome the Soggetto field is cleared for the next entry.
    ''' </summary>
    Private Sub Soggetto_Trovato(ByVal ID As Long, ByVal Descr As String, CampoIngresso As String) Handles Soggetto.Trovato
        ' Aggiunge il soggetto al listino corrente
        If Rt1.Value = "" Then
            FunzioniComuni.MsgBlu(Rt1, "Bisogna selezionare un listino", Me, 0, 0)
            Soggetto.Value = ""
            Exit Sub
        End If
        If db.RicTabN("Anagrafiche", "Listino", "Cfp", CFPX.Value, "Cod", Soggetto.Value) = Rt1.Value Then
            MsgBox("Listino gia assegnato al soggetto " + CFPX.Value + Soggetto.Value, MsgBoxStyle.Information)
            Soggetto.Value = ""
            Exit Sub
        End If
        db.UpDtTabN("Anagrafiche", "Listino", Rt1.Value, "Cfp", CFPX.Value, "Cod", Soggetto.Value)
        AggiornaGrigliaSoggetti()
        Soggetto.Value = ""
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If FunzioniComuni.RigaAperta(FrameRigaX, TaRigheX, "Riga listino", False) Then Exit Sub
        MsgBox("Non disponibile in questa versione", MsgBoxStyle.Information)
    End Sub

    Private Sub pVariazionePrezzi_Click(sender As Object, e As EventArgs) Handles pVariazionePrezzi.Click
        If FunzioniComuni.RigaAperta(FrameRigaX, TaRigheX, "Riga listino", False) Then Exit Sub
        FrameVariazPrezzi.Visible = True
    End Sub

    ''' <summary>
    ''' Only rows without quantity prices are changed. Each row's old price goes to PrPrec and the
    ''' new price is rounded to the decimal count read from the settings. Example: price 10 and Perc
    ''' 5 give PrPrec 10 and Prezzo 10 + 10*5/100 = 10.5. A negative Perc lowers prices the same
    ''' way.
    ''' </summary>
    Private Sub pConfermaVariazPrezzi_Click(sender As Object, e As EventArgs) Handles pConfermaVariazPrezzi.Click
        Dim rec As New Recordset
        Dim Filtro As String = ""
        If MsgBox("Procedo con la variazione in % " + Perc.Value.ToString + " del listino " + TaInte.Field("Cod").Value, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then Exit Sub
        Dim DecZ As Integer = Val(Ge.ReadINIfile(db, "ImpostazioniVarie", "DecP", ""))
        Me.Cursor = Cursors.WaitCursor
        Filtro = "select * from Listini_R where " + Ge.Cw("Cod", "=", TaInte.Field("Cod").Value) + " And " + Ge.Cw("cfp", "=", CFPX.Value)
        Filtro += " and PrPerQ=false "
        Filtro += " order by posi"
        rec.Open(db, Filtro, False, "", Nothing, False, True, Nothing, 30)
        While Not rec.NoMatch
            Dim Cr As String = rec.Field("codiceriga").Value
            rec.Field("PrPrec").Value = rec.Field("Prezzo").Value
            rec.Field("Prezzo").Value = rec.Field("PrPrec").Value + (rec.Field("PrPrec").Value * Perc.Value) / 100
            rec.Field("Prezzo").Value = Arrotonda(rec.Field("Prezzo").Value, DecZ, 3)
            ' The values are set on the recordset fields and then written by an explicit UPDATE
            ' keyed on the row ID.
            rec.Field("DtAgg").Value = Now
            Dim aa As String
            aa = "Update Listini_r "
            aa += " SET " + Ge.Cw("PrPrec", rec.Field("PrPrec").Value)
            aa += " , " + Ge.Cw("Prezzo", rec.Field("Prezzo").Value)
            aa += " , " + Ge.Cw("DtAgg", rec.Field("DtAgg").Value)
            aa += " where " + Ge.Cw("ID", rec.Field("ID").Value)
            db.Execute(aa, True)
            rec.MoveNext()
        End While
        rec.Dispose()
        GrigliaRigheX.McRefresh1(False)
        Me.Cursor = Cursors.Default
        MsgBox("variazione prezzi eseguita" + vbCrLf + "è necessario premere Salva per salvare il listino aggiornato", MsgBoxStyle.Information)
        FrameVariazPrezzi.Visible = False

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        FrameVariazPrezzi.Visible = False
    End Sub

    ''' <summary>
    ''' Swaps Prezzo and PrPrec on each row without quantity prices. After the example above, Prezzo
    ''' 10.5 and PrPrec 10 become Prezzo 10 and PrPrec 10.5, so a second run swaps them back. The
    ''' two SET values are both read from the record before it is updated, so the swap does not lose
    ''' a value.
    ''' </summary>
    Private Sub pRipristina_Click(sender As Object, e As EventArgs) Handles pRipristina.Click
        Dim rec As New Recordset
        Dim Filtro As String = ""
        If MsgBox("Procedo con il ripristino dei prezzi " + TaInte.Field("Cod").Value, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then Exit Sub
        Dim DecZ As Integer = Val(Ge.ReadINIfile(db, "ImpostazioniVarie", "DecP", ""))
        Me.Cursor = Cursors.WaitCursor
        Filtro = "select * from Listini_R where " + Ge.Cw("Cod", "=", TaInte.Field("Cod").Value) + " And " + Ge.Cw("cfp", "=", CFPX.Value)
        Filtro += " and PrPerQ=false "
        Filtro += " order by posi"

        rec.Open(db, Filtro, False, "", Nothing, True, False, Nothing, 30)
        While Not rec.NoMatch
            Dim aa As String
            aa = "Update Listini_r "
            aa += " SET " + Ge.Cw("Prezzo", rec.Field("PrPrec").Value)
            aa += " , " + Ge.Cw("PrPrec", rec.Field("Prezzo").Value)
            aa += " where " + Ge.Cw("ID", rec.Field("ID").Value)
            db.Execute(aa, True)
            rec.MoveNext()
        End While
        rec.Dispose()
        GrigliaRigheX.McRefresh1(False)
        Me.Cursor = Cursors.Default
        MsgBox("ripristino prezzi eseguita" + vbCrLf + "è necessario premere Salva per salvare il listino aggiornato", MsgBoxStyle.Information)
        FrameVariazPrezzi.Visible = False

    End Sub

    ''' <summary>
    ''' Scans the list's rows in position order and selects the first row whose item code matches.
    ''' If no row matches, the grid selection is left unchanged.
    ''' </summary>
    Private Sub CercaCodiceRiga_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles CercaCodiceRiga.Trovato
        Dim rec As New Recordset
        rec.Open(db, "select * from Listini_R where " & Ge.Cw("Cod", "=", TaInte.Field("Cod").Value) & " And " & Ge.Cw("cfp", "=", CFPX.Value) & " order by posi", False, "", Nothing, True, False, Nothing, 30)
        While Not rec.NoMatch
            If rec.Field("Codiceriga").Value = CercaCodiceRiga.Value Then
                GrigliaRigheX.Posiziona(rec.Field("id").Value, "Id")
                Exit While
            End If
            rec.MoveNext()
        End While
        rec.Dispose()
    End Sub

    Private Sub TabControl1_Load(sender As Object, e As EventArgs) Handles TabControl1.Load

    End Sub

    Private Sub FrameRigaX_Load(sender As Object, e As EventArgs) Handles FrameRigaX.Load

    End Sub

    Private Sub PrPrec_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles PrPrec.zLeave

    End Sub

    Private Sub Label11_Click(sender As Object, e As EventArgs) Handles Label11.Click

    End Sub
    Private Sub DtAgg_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles DtAgg.zLeave

    End Sub
    Private Sub NoAggListinoDaDocumenti_zLeave(Valore As Object, ValorePrec As Object) Handles NoAggListinoDaDocumenti.zLeave

    End Sub
    ''' <summary>
    ''' Unticking the checkbox is undone at once when any row has quantity prices. It works together
    ''' with PrPerQ_zChange and with the check made on save.
    ''' </summary>
    Private Sub NoAggListinoDaDocumenti_zChange(Valore As Object, ValorePrec As Object) Handles NoAggListinoDaDocumenti.zChange
        If NoAggListinoDaDocumenti.Value = False Then
            If VerificaSeCiSonoPrezziPerQuantita() Then NoAggListinoDaDocumenti.Value = True
        End If
    End Sub
    Private Sub PanelPrPerQ_Paint(sender As Object, e As PaintEventArgs) Handles PanelPrPerQ.Paint

    End Sub
End Class
