' Drives a form for entering payment registrations of type RegPagA or RegPagP. The Load handler
' opens the database and sets defaults. Changes to year, A/P type or register rebuild the SQL of
' the two lookup fields. Keystrokes in the external protocol field start a search for a
' registration. Leaving the data-entry tab, or closing the form, asks about the open document
' before the table adapters are disposed; leaving the tab also rolls back the open transaction.
Imports MdbSQL
Imports BrariZa
Imports GeneralCls
Imports Selnora

Partial Public Class RegistrazioniPagamNew
    Inherits System.Windows.Forms.Form

    Private Sub RegistrazioniPagamento_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        McHelp1.zCaption = "clicca qui per istruzioni su " & Text

        ' The connection must be open before it is handed to the controls and grids below.
        db.Open(EN, DbDitta.StrConn, Start, Me)

        Ge.SettaDbSuTuttiGliRt(Me, db)
        GrigliaRigheMov.Db = db
        GrigliaRighePag.Db = db
        GrigliaRigheXXX.Db = db

        VideataIniziale(1)

        ' Takes the year flagged predef = -1 in the "anni" table as the default.
        AnnoX.Value = db.RicTabN("anni", "anno", "predef", -1)
        RIvaX.Value = ""
        ' Cleared only after the defaults above are set, so later changes rebuild the lookups in
        ' SettaRecordSourceNProtX.
        NonFareTrovatoNelFormLoad = False

        APX.Value = "A"


        InfoLicN1.Visible = False
        If Not Ge.LicenzaValida(100) Then

            VisualizzInfoLicSeNonCeNessunaLicenza(InfoLicN1)

        End If

        ' Any nonzero value in the INI entry turns the flag on. A missing entry gives Val("") = 0,
        ' which leaves it off.
        ByteFattXmlNelDB = Val(Ge.ReadINIfile(db, "Varie", "ByteFattXmlNelDB", "")) <> 0

    End Sub

    Private Sub RegistrazioniPagamento_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only the data-entry tab (index 1) has a document that may need confirming.
        If TabControl1.SelectedIndex = 1 Then
            ' A result of 1 cancels the close and leaves the adapters and connection open.
            If MsgDocApertoX(TabInserimentoDati.zText, Text) = 1 Then
                e.Cancel = True
                Exit Sub
            Else
                TaInte.Dispose()
                TaRigheMov.Dispose()
                TaRighePag.Dispose()
            End If
        End If
        db.mClose()
    End Sub

    Private Sub TabControl1_AfterSwitchPages(ByVal sender As Object, ByVal e As BrariZa.McTab.AfterSwitchPagesEventArgs) Handles TabControl1.AfterSwitchPages
        If TabControl1.SelectedPage Is TabNuovoApri Then
            'PROC. ANNULLA
            If MsgDocApertoX(TabInserimentoDati.zText, Text) = 1 Then
                TabControl1.SelectedPage = TabInserimentoDati
                Exit Sub
            End If
            TaInte.Dispose()
            TaRigheMov.Dispose()
            TaRighePag.Dispose()
            ' Drops everything written since the document was opened, so returning to the first
            ' tab acts as a cancel.
            db.TransactionRollback()


            VideataIniziale(1)
        End If
    End Sub

    ''' <summary>
    ''' A value of 1 ends with focus on PNuovo. Any other value leaves it on NprotEst.
    ''' </summary>
    Sub VideataIniziale(ByVal SettaFocus As Integer)
        ' Starts at 1, so only the first page stays enabled.
        For t As Integer = 1 To TabControl1.zPages.Count - 1
            TabControl1.zPages(t).zEnabled = False
        Next
        TabControl1.SelectedIndex = 0
        TabInserimentoDati.zText = ""
        NprotEst.Focus()
        If SettaFocus = 1 Then
            PNuovo.Focus()
        End If
        If SettaFocus = 2 Then
            NprotEst.Focus()
        End If
    End Sub


    Private Sub AnnoX_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles AnnoX.Trovato
        DataR = SettaDatarInAnnox_Trovato(AnnoX.Value)
        SettaRecordSourceNProtX()
    End Sub

    Private Sub APX_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles APX.Trovato
        SettaRecordSourceNProtX()
        ' Caption shows whether the cash or bank account is posted as debit (A) or credit (P).
        If APX.Value = "A" Then ContoCassaBanca.zCaption = "Conto cassa o banca (dare)"
        If APX.Value = "P" Then ContoCassaBanca.zCaption = "Conto cassa o banca (avere)"
    End Sub

    Private Sub RIvaX_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles RIvaX.Trovato
        If RIvaX.Value = "" Then
        End If
    End Sub

    Private Sub SettaRecordSourceNProtX()
        If Not NonFareTrovatoNelFormLoad Then
            NprotEst.Value = ""
            NprotX.Value = ""
            ArticoloX.Value = ""

            LabelDescrArt.zText = ""
            NprotX.zTitolo = "Ricerca registrazioni pagamento per N.protocollo"
            ' Both lookups use the same filter (register, year and either payment type) and differ
            ' only in title.
            NprotX.zRecordSource = "select * from zArticoliNonIva where " & Ge.Cw("riva", "=", RIvaX.Value) & " and " & Ge.Cw("anno", "=", AnnoX.Value) & " and (TipoArtCorrelato ='RegPagA' OR TipoArtCorrelato='RegPagP')"

            ArticoloX.zTitolo = "Ricerca registrazioni pagamento per N.registrazione"
            ArticoloX.zRecordSource = "Select * from zArticoliNonIva where " & Ge.Cw("riva", "=", RIvaX.Value) & " And " & Ge.Cw("anno", "=", AnnoX.Value) & " and (TipoArtCorrelato ='RegPagA' OR TipoArtCorrelato='RegPagP')"
        End If
    End Sub

    Private Sub NprotEst_zKeyUp1(ByVal sender As Object, ByVal e As System.EventArgs) Handles NprotEst.zKeyUp
        ArticoloX.Value = ""
        NprotX.Value = ""
        LabelDescrArt.zText = ""
        ' The type code is "RegPag" plus the A/P value. For example, "A" gives "RegPagA", matching
        ' the types in the lookup query.
        NprotEstzKeyUp1(RIvaX.Value, "", AnnoX.Value, NprotEst.Value, "RegPag" + APX.Value, ArticoloX.Value, NprotX.Value, LabelDescrArt.zText, db)
    End Sub

    Private Sub NprotEst_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles NprotEst.zLeave
        ' A zero registration means no match, so the typed protocol is discarded.
        If ArticoloX.Value = 0 Then
            NprotEst.Value = ""
        End If
    End Sub

    Private Sub NprotX_zIDgriglia(ByVal ID As Long) Handles NprotX.zIDgriglia
        NprotXzIDgriglia(ID, ArticoloX.Value, NprotX.Value, NprotEst.Value, db)
    End Sub

    Private Sub NprotX_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles NprotX.Trovato

    End Sub

End Class
