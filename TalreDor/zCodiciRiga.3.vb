' Drives the form for editing product codes: the CodiciRiga record, its price lists, its
' bill-of-materials rows and its stock category. Load runs its setup once, then VideataIniziale
' leaves only the start page usable. PNuovo or PApri set NuovoDoc and call SettaDati, which calls
' TransactionBegin, opens TaInte plus the row record sets and grids, and loads the fields. Leaving
' the editing page or closing the form first asks MsgDocApertoX; if the answer is not 1, the
' record sets are disposed. RiempieTVCategoriaMag rebuilds the category tree whenever CategoriaMag
' changes.
Imports MdbSQL
Imports MpuRe2
Imports System.IO
Imports GeneralCls
Partial Public Class zCodiciRiga
    Inherits System.Windows.Forms.Form


    Private Sub zCodiciRiga_Load(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles MyBase.Load
        ' The Static flag keeps its value between calls, so the setup block below runs only on the
        ' first Load even if the event fires again.
        Static am As Boolean
        McHelp1.zCaption = "clicca qui per istruzioni su " & Text
        If Not am Then
            am = True
            ' Every later step in this block passes db, so the Open call has to come first.
            db.Open(EN, DbDitta.StrConn, My.Forms.Start, Me)


            Ge.SettaDbSuTuttiGliRt(Me, db)

            VideataIniziale(1)
            Rt1.zRecordSource = "select * from ZCodiciRiga"
            Rt1.zTitolo = "Ricerca CodiciRiga"

            GrigliaRigheDB.Db = db

            ConsentiNuoviProdottiDaMovimentazione.Value = Val(Ge.ReadINIfile(db, "ImpostazioniVarie", "ConsentiNuoviProdottiDaMovimentazione", ""))


            ' ImpostaDec runs before the PREZZO column on the next lines is built, so DecP.Value
            ' already holds its final count there.
            ImpostaDec()


            ' Any nonzero stored number makes the flag True; SettaDati later passes it to
            ' ArcDoc1.Init.
            ByteFattXmlNelDB = Val(Ge.ReadINIfile(db, "Varie", "ByteFattXmlNelDB", "")) <> 0
            GrigliaListini_r.Db = db
            GrigliaListini_r.zColonne.Add(New BrariZa.GrigliaX.Colonne("PREZZO", DecP.Value))
            GrigliaSoggettiConListino.Db = db

            QuantitaDaProdurre.Value = 1
            Rt1.zSt = New Mpu

            ' The option is checked on the line above, so on load CFpListini always starts as "C".
            OptListiniVendita.Checked = True
            If OptListiniVendita.Checked Then
                CFpListini = "C"
            Else
                CFpListini = "F"
            End If

            DaProdotto.Value = ""
            ' The product range starts empty and runs up to the value UltimoValore returns for the
            ' Cod column of Tabe.
            AaProdotto.Value = db.UltimoValore(Tabe, "Cod")


        End If
    End Sub

    Private Sub zCodiciRiga_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Record sets are only disposed when the editing page (index 1) is selected, and a
        ' MsgDocApertoX answer of 1 cancels the close. mClose runs in every case that is not
        ' cancelled.
        If TabControl1.SelectedIndex = 1 Then
            If MsgDocApertoX(TabInserimentoDati.zText, Text) = 1 Then
                e.Cancel = True
                Exit Sub
            End If
            TaInte.Dispose()

            TaRigheDB.Dispose()

            TaRigheListCli.Dispose()
            TaRigheListFor.Dispose()
        End If
        db.mClose()
    End Sub
    ''' <summary>
    ''' Sets decimal places from stored settings. If DecP reads as 0, it becomes 2 and is written
    ''' back, so the next read finds 2. With DecP 3, the price fields accept 3 decimals, while the
    ''' Q01-Q10 quantity breaks allow none and discounts and commission stay at 2. DecQ gets no
    ''' default, so a stored 0 leaves quantity fields whole.
    ''' </summary>
    Private Sub ImpostaDec()
        DecP.Value = Val(Ge.ReadINIfile(db, "ImpostazioniVarie", "DecP", ""))
        If DecP.Value = 0 Then
            DecP.Value = 2
            Ge.WriteINIfile(db, "ImpostazioniVarie", "DecP", Val(DecP.Value))
        End If

        Prezzo.zMaxDecimali = DecP.Value
        PrPrec.zMaxDecimali = DecP.Value
        AcqPrezzo.zMaxDecimali = DecP.Value
        PrezzoList.zMaxDecimali = DecP.Value

        Q01List.zMaxDecimali = 0
        Q02List.zMaxDecimali = 0
        Q03List.zMaxDecimali = 0
        Q04List.zMaxDecimali = 0
        Q05List.zMaxDecimali = 0
        Q06List.zMaxDecimali = 0
        Q07List.zMaxDecimali = 0
        Q08List.zMaxDecimali = 0
        Q09List.zMaxDecimali = 0
        Q10List.zMaxDecimali = 0

        PrezzoQ01List.zMaxDecimali = DecP.Value
        PrezzoQ02List.zMaxDecimali = DecP.Value
        PrezzoQ03List.zMaxDecimali = DecP.Value
        PrezzoQ04List.zMaxDecimali = DecP.Value
        PrezzoQ05List.zMaxDecimali = DecP.Value
        PrezzoQ06List.zMaxDecimali = DecP.Value
        PrezzoQ07List.zMaxDecimali = DecP.Value
        PrezzoQ08List.zMaxDecimali = DecP.Value
        PrezzoQ09List.zMaxDecimali = DecP.Value
        PrezzoQ10List.zMaxDecimali = DecP.Value

        PrPrecList.zMaxDecimali = DecP.Value
        Sc1List.zMaxDecimali = 2
        Sc2List.zMaxDecimali = 2
        Sc3List.zMaxDecimali = 2
        ProvvList.zMaxDecimali = 2


        XAcqPrezzo.zMaxDecimali = DecP.Value

        ' Grid columns are formatted by name with the decimal count read above.
        GrigliaListini_r.zColonne.Add(New BrariZa.GrigliaX.Colonne("PREZZO", DecP.Value))
        GrigliaListini_r.zColonne.Add(New BrariZa.GrigliaX.Colonne("PRPREC", DecP.Value))

        DecQ.Value = Val(Ge.ReadINIfile(db, "ImpostazioniVarie", "DecQ", ""))

        GrigliaRigheDB.zColonne.Add(New BrariZa.GrigliaX.Colonne("QuantitaDb", DecQ.Value))
        GrigliaImplosioneDB.zColonne.Add(New BrariZa.GrigliaX.Colonne("QuantitaDb", DecQ.Value))

        QuantitaDB.zMaxDecimali = DecQ.Value
        XGiacenza.zMaxDecimali = DecQ.Value

        QuantitaDaProdurre.zMaxDecimali = DecQ.Value
    End Sub
    Private Sub TabControl1_AfterSwitchPages(ByVal sender As System.Object, _
    ByVal e As BrariZa.McTab.AfterSwitchPagesEventArgs) Handles TabControl1.AfterSwitchPages
        ' Going back to the start page asks the same question as closing. An answer of 1 sends the
        ' user back to the editing page; otherwise the record sets are disposed and
        ' TransactionRollback pairs with the TransactionBegin in SettaDati.
        If TabControl1.SelectedPage Is TabNuovoApri Then
            If MsgDocApertoX(TabInserimentoDati.zText, Text) = 1 Then
                TabControl1.SelectedPage = TabInserimentoDati
                Exit Sub
            End If
            TaInte.Dispose()

            TaRigheDB.Dispose()

            TaRigheListCli.Dispose()
            TaRigheListFor.Dispose()
            db.TransactionRollback()
            VideataIniziale(1)
        End If
    End Sub
    ''' <summary>
    ''' Disables pages 1 through Count-1, leaving page 0 as it is. Only SettaFocus = 1 moves focus
    ''' to PNuovo; SettaDati passes 2 after a missing code, so focus is not moved.
    ''' </summary>
    Public Sub VideataIniziale(ByVal SettaFocus As Integer)

        Dim a As Integer
        For a = 1 To TabControl1.zPages.Count - 1
            TabControl1.zPages(a).zEnabled = False
        Next
        TabControl1.SelectedPage = TabNuovoApri
        TabInserimentoDati.zText = ""

        If SettaFocus = 1 Then PNuovo.Focus()

    End Sub

    Private Sub PNuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PNuovo.Click
        NuovoDoc = True
        SettaDati()
    End Sub

    Private Sub PApri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PApri.Click

        ' A code reported as locked stops the open with a message, and NuovoDoc and the page stay
        ' unchanged.
        If db.TestLockTabella("Select * from CodiciRiga where " & Ge.Cw("COD", "=", Rt1.Value)) Then
            MsgBox("Codice " + Rt1.Value + " già aperto da altro utente", MsgBoxStyle.Information)
            Exit Sub
        End If

        NuovoDoc = False
        SettaDati()
    End Sub

    Public Sub SettaDati()
        Dim Str As String

        ' Each early exit below disposes TaInte and calls TransactionRollback, balancing this
        ' call.
        db.TransactionBegin()
        If NuovoDoc Then
            ' The 1=0 filter returns no rows, giving an empty set with the table's columns for
            ' AddNew.
            TaInte.Open(db, "Select * from CodiciRiga where 1=0")
            TaInte.AddNew()
            TabInserimentoDati.zText = " NUOVO : Codice"
        Else
            ' Single quotes are doubled so the code stays inside the SQL literal, e.g. O'K becomes
            ' 'O''K'.
            TaInte.Open(db, "Select * from CodiciRiga where cod='" & Replace(CStr(Rt1.Value), "'", "''") & "'", True)

            If TaInte.NoMatch Then
                MsgBox("Codice non esistente", MsgBoxStyle.Information)
                TaInte.Dispose()
                VideataIniziale(2)
                db.TransactionRollback()
                Exit Sub
            End If

            ' The message always appears for a fixed code, but when DaNoi is true editing
            ' continues instead of returning to the start page.
            If db.RicTabN(Tabe, "fisso", "cod", Rt1.Value) = True Then
                MsgBox("Impossibile modificare Codice fissa", MsgBoxStyle.Information)

                If Not Ge.DaNoi Then
                    TaInte.Dispose()
                    VideataIniziale(1)
                    db.TransactionRollback()
                    Exit Sub
                End If
            End If


            Dim St As String = Sost1310(db.RicTabN(Tabe, "Descrizione", "Cod", Rt1.Value))
            ' A 55-character description shows as its first 40 characters plus " ...".
            If St.Length > 40 Then St = St.Substring(0, 40) & " ..."
            TabInserimentoDati.zText = " - MODIFICA Codice " + Rt1.Value + " " + St
        End If

        ' For a new code, the id passed is that of the row just added by AddNew.
        ArcDoc1.Init(DbDitta.DirArcDoc, Ge, "AnagraficaProdotti", 0, TaInte.Field("id").Value, ByteFattXmlNelDB, db)

        TabInserimentoDati.zEnabled = True
        TabControl1.SelectedPage = TabInserimentoDati
        TabControlInserimentoDati.SelectedPage = TabDati1

        ' The same default is applied again after CaricaDati, because loading the record can leave
        ' the field empty.
        If CfpFornitore.Value = "" Then CfpFornitore.Value = "F"

        Str = ""


        SettaGrigliaListini_rZRecordSource()

        ' The 1=0 filter shows the grid with its columns but no rows until it is filled elsewhere.
        GrigliaSoggettiConListino.ZRecordSource = "select Cod, RagSoc1,id from Anagrafiche where 1=0"
        GrigliaSoggettiConListino.ZOrderBy = "Cod"
        GrigliaSoggettiConListino.McRefresh1()


        ' Customer ("C") and supplier ("F") price-list rows for this code are kept in separate
        ' record sets, both ordered by cod.
        TaRigheListCli.Open(db, "select * from Listini_r where " & Ge.Cw("CFP", "=", "C") & " and " & Ge.Cw("CodiceRiga", "=", TaInte.Field("Cod").Value) & " order by cod")
        TaRigheListFor.Open(db, "select * from Listini_r where " & Ge.Cw("CFP", "=", "F") & " and " & Ge.Cw("CodiceRiga", "=", TaInte.Field("Cod").Value) & " order by cod")


        FrameRigaList.Visible = False

        Str = "SELECT * from zrighedb where " & Ge.Cw("CodPadre", "=", TaInte.Field("Cod").Value)
        GrigliaRigheDB.ZRecordSource = Str
        GrigliaRigheDB.ZOrderBy = "POSI"
        GrigliaRigheDB.McRefresh1()


        ' Edits the same DB_r rows the grid above shows, in the same POSI order.
        TaRigheDB.Open(db, "select * from DB_r where " & Ge.Cw("CodPadre", "=", TaInte.Field("Cod").Value) & " order by posi")

        FrameRigaDB.Visible = False

        ' Implosion view: DB_r rows in which this code is the child, joined to CodiciRiga to show
        ' each parent's description.
        GrigliaImplosioneDB.ZRecordSource = "SELECT  dbo.DB_r.CodPadre, dbo.CodiciRiga.Descrizione,dbo.DB_r.QuantitaDB,dbo.DB_r.NoteDb,dbo.DB_r.Posi,dbo.DB_r.ID" & _
        " FROM dbo.DB_r INNER JOIN dbo.CodiciRiga ON dbo.DB_r.Codpadre = dbo.CodiciRiga.Cod and " & Ge.Cw("CodFiglio", "=", TaInte.Field("Cod").Value)
        GrigliaImplosioneDB.ZOrderBy = "CodPadre"
        GrigliaImplosioneDB.McRefresh1()
        pNuovaRigaDB.Enabled = True


        ' Fields are loaded only after every record set is open; the checks that follow fill only
        ' values left empty, e.g. a blank CfpFatture becomes "P".
        TaInte.CaricaDati(Me)

        If CfpFatture.Value = "" Then
            CfpFatture.Value = "P"
        End If

        If AcqCfpFatture.Value = "" Then
            AcqCfpFatture.Value = "P"
        End If

        If CfpFornitore.Value = "" Then
            CfpFornitore.Value = "F"
        End If

        RiempieTVCategoriaMag(CategoriaMag.Value)

        ' Fisso stays visible only when DaNoi is true.
        If Ge.DaNoi = False Then Fisso.Visible = False

        If NuovoDoc Then
            Cod.Focus()
        Else
            PConferma.Focus()
        End If


        TV.Nodes.Clear()

        QdaProd.Value = 1
        ' Starts the movements grid empty through the 1=0 filter while fixing its columns and
        ' lookup field.
        GrigliaMov.ZRecordSource = "SELECT        Anno, Articolo AS Nreg, Posi, TipoDoc, CodiceRiga, nl, NLDdtFat, NLOrdFat, ArtlottoScar, NLlottoScar, CS, IDlottoCar, ID from Fatture_r where 1=0"
        GrigliaMov.ZOrderBy = "Codiceriga"
        GrigliaMov.zNomeCampoIngresso = "CodiceRiga"

        GrigliaMov.McRefresh1()
    End Sub

    Private Sub TabControlInserimentoDati_Selecting(ByVal sender As System.Object, _
    ByVal e As System.Windows.Forms.TabControlCancelEventArgs)
        ' Blocks switching to any page whose Enabled is False, such as pages that VideataIniziale
        ' has disabled.
        If e.TabPage.Enabled = False Then
            e.Cancel = True
        End If
    End Sub

    Private Sub CfpFatture_Trovato(ByVal ID As Int64, ByVal Descr As String, ByVal CampoIngresso As String) Handles CfpFatture.Trovato
        ' The found type code and the matching account field go to CFPTrovato, so the account
        ' lookup follows the chosen type.
        CFPTrovato(CfpFatture.Value, ContropFatture, True)
    End Sub

    Private Sub AcqCfpFatture_Trovato(ByVal ID As Int64, ByVal Descr As String, ByVal CampoIngresso As String) Handles AcqCfpFatture.Trovato
        CFPTrovato(AcqCfpFatture.Value, AcqContropFatture, True)
    End Sub

    Private Sub ContropFatture_zBinocolo() Handles ContropFatture.zBinocolo
        FunzioniComuni.ContoZbinocolo(ContropFatture, True)
    End Sub

    Private Sub AcqContropFatture_zBinocolo() Handles AcqContropFatture.zBinocolo
        ContoZbinocolo(AcqContropFatture, True)
    End Sub

    Private Sub AcqContropFatture_Trovato(ByVal ID As Int64, ByVal Descr As String, ByVal CampoIngresso As String) Handles AcqContropFatture.Trovato

    End Sub

    Private Sub ContropFatture_zTrePtPremuto() Handles ContropFatture.zTrePtPremuto
        ApreAnagrafiche("P", ContropFatture.Value, MdiParent)
    End Sub

    Private Sub AcqContropFatture_zTrePtPremuto() Handles AcqContropFatture.zTrePtPremuto
        ApreAnagrafiche("P", AcqContropFatture.Value, MdiParent)
    End Sub

    Private Sub CodIvaFatture_zTrePtPremuto() Handles CodIvaFatture.zTrePtPremuto
        Aprecodiciiva(CodIvaFatture.Value, MdiParent)
    End Sub
    Private Sub CfpFornitore_Trovato(ByVal ID As Int64, ByVal Descr As String, ByVal CampoIngresso As String) Handles CfpFornitore.Trovato
        CFPTrovato(CfpFornitore.Value, Fornitore, True)
        ' The caption is set after CFPTrovato, so this text is what ends up shown.
        Fornitore.zCaption = "Fornitore principale"

    End Sub

    Private Sub CategoriaMag_zBinocolo() Handles CategoriaMag.zBinocolo
        ' The dialog opens on the current category, its returned code replaces the value, and the
        ' tree is rebuilt from it.
        VisCategorieMag.CodFiglioSuCuiPosizionare = CategoriaMag.Value
        VisCategorieMag.ShowDialog()
        CategoriaMag.Value = VisCategorieMag.CodFiglioRestituito
        RiempieTVCategoriaMag(CategoriaMag.Value)
    End Sub
    Private Sub CategoriaMag_zTrePtPremuto() Handles CategoriaMag.zTrePtPremuto
        ApreCategorieMag("", MdiParent)
    End Sub
    Private Sub CategoriaMag_Trovato(ByVal ID As Int64, ByVal Descr As String, ByVal CampoIngresso As String) Handles CategoriaMag.Trovato
        ' The event supplies a row ID, so the category code is looked up from that ID before the
        ' tree is rebuilt.
        Dim codCategoria As String = db.RicTabN("CategorieMag", "CodFiglio", "ID", ID)
        CategoriaMag.Value = codCategoria
        RiempieTVCategoriaMag(codCategoria)
    End Sub
    Private Sub CategoriaMag_zInBianco() Handles CategoriaMag.zInBianco
        RiempieTVCategoriaMag("")
    End Sub
    Private Sub CategoriaMag_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object, ByVal Esiste As Boolean) Handles CategoriaMag.zLeave
        ' Leaving the field blank, or with only spaces, clears the tree.
        If Trim(CategoriaMag.Value) = "" Then
            RiempieTVCategoriaMag("")
        End If
    End Sub

    ''' <summary>
    ''' Walks from CodFiglio up through the CodPadre links, inserting each level at the front so the
    ''' path runs root-first, then builds one node per level. Example: A with parent B, and B with
    ''' parent CATEGORIE, gives the path "B - descB", "A - descA", a tree B &gt; A, and A
    ''' highlighted.
    ''' </summary>
    Private Sub RiempieTVCategoriaMag(ByVal CodFiglio As String)


        ' EndUpdate sits in the Finally block, so redrawing resumes even after Exit Try or an
        ' exception.
        TVCategoriaMag.BeginUpdate()
        TVCategoriaMag.Nodes.Clear()


        Try
            ' If() turns Nothing into an empty string before Trim.
            CodFiglio = Trim(If(CodFiglio, ""))
            If CodFiglio = "" Then
                TVCategoriaMag.BackColor = Drawing.SystemColors.Control
                Exit Try
            End If


            TVCategoriaMag.BackColor = System.Drawing.Color.FromArgb(245, 245, 245)
            Dim path As New List(Of String)

            Dim cur As String = CodFiglio
            Dim guard As Integer = 0

            ' The walk stops at an empty code or "CATEGORIE" in any case, and guard caps it at 20
            ' levels, so a cycle in CodPadre cannot loop forever.
            Do While cur <> "" AndAlso UCase(cur) <> "CATEGORIE" AndAlso guard < 20
                Dim descEstesa As String = db.RicTabN("CategorieMag", "DescrizioneEstesa", "CodFiglio", cur)
                Dim codPadre As String = db.RicTabN("CategorieMag", "CodPadre", "CodFiglio", cur)

                ' Se non trovo nulla ed è il primo giro, esco
                If descEstesa = "" AndAlso codPadre = "" AndAlso guard = 0 AndAlso
                   Not db.Esiste("CategorieMag", "CodFiglio", cur) Then
                    ' Only on the first pass is a missing code dropped. A missing ancestor later
                    ' still gets a node with its bare code, and its empty CodPadre then ends the
                    ' walk.
                    Exit Do
                End If

                ' se c'è la Descr estesa la metto altrimenti solo il codice
                Dim display As String = cur
                If descEstesa <> "" Then display = cur & " - " & descEstesa
                path.Insert(0, display)

                ' se il codPadre è vuoto o è il capostipite esco
                If codPadre = "" OrElse UCase(codPadre) = "CATEGORIE" Then Exit Do

                cur = codPadre
                guard += 1
            Loop

            If path.Count = 0 Then Exit Try

            Dim parent As TreeNode = Nothing
            ' Each node is added under the previous one, giving a single chain; parent ends as the
            ' deepest node, the starting category.
            For i As Integer = 0 To path.Count - 1
                Dim node As TreeNode
                If parent Is Nothing Then
                    node = TVCategoriaMag.Nodes.Add(path(i))
                Else
                    node = parent.Nodes.Add(path(i))
                End If
                parent = node
            Next

            TVCategoriaMag.ExpandAll()

            ' Vado al nodo selezionato (a fine gerarchia)
            If parent IsNot Nothing Then
                parent.BackColor = Drawing.Color.LightSteelBlue
                parent.EnsureVisible()
            End If

        Finally
            TVCategoriaMag.EndUpdate()
        End Try
    End Sub
    Private Sub PLeggeGiacenzaX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PLeggeGiacenzaX.Click
        ' Opens the stock view for the cod of the record currently loaded in TaInte.
        ApreVisualizzaGiacenza(TaInte.Field("cod").Value, MdiParent)
    End Sub


End Class
