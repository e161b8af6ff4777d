' Drives a form for entering or reopening manual due-date registrations, as payable or receivable,
' for a chosen register and year. Load opens the connection, fills the defaults and shows the
' start page. Changing the year or the A/P type rebuilds the lookup queries for registrations. New
' or Open leads to the data entry page. Leaving that page, or closing the form, asks for
' confirmation; once confirmed, the recordsets are released, and leaving the page also rolls back
' the transaction.
Imports System.Math
Imports System.Convert
Imports System.Data.OleDb
Imports vb = Microsoft.VisualBasic

Imports MdbSQL
Imports GeneralCls
Imports FunzioniComuni


Partial Public Class RegistrazManualeScadenze
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Private Sub RegistrazManualeScadenze_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        McHelp1.zCaption = "clicca qui per istruzioni su " & Text
        ' Every later lookup and grid uses this connection, so it must open before the grids
        ' receive it.
        db.Open(EN, DbDitta.StrConn, My.Forms.Start, Me, Nothing, False, False)
        Ge.SettaDbSuTuttiGliRt(Me, db)
        GrigliaRigheMov.Db = db
        GrigliaRigheScad.Db = db

        APX.Value = "A"
        NonFareTrovatoNelFormLoad = False
        ' The default year is read from the anni row whose predef is -1.
        AnnoX.Value = db.RicTabN("anni", "anno", "predef", -1)
        Contropartita.Value = Ge.ReadINIfile(db, "InserimManualeScadenze", "Contropartita", "")
        ' Only after the defaults: under Mono the focus this moves leaves a field already filled.
        VideataIniziale(1)
        InfoLicN1.Visible = False
        If Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.StampaRegistri) = False Then
            VisualizzInfoLicSeNonCeNessunaLicenza(InfoLicN1)
        End If
        ' A missing or non-numeric INI value gives Val 0, so the flag is False.
        ByteFattXmlNelDB = (Val(Ge.ReadINIfile(db, "Varie", "ByteFattXmlNelDB", "")) <> 0)
    End Sub

    Private Sub RegistrazManualeScadenze_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Recordsets are released only when the data tab is active, the connection on every close.
        ' A result of 1 from the prompt keeps the form open.
        If TabControl1.SelectedIndex = 1 Then
            ' Returning before mClose keeps the connection open while the form stays open.
            If MsgDocApertoX(TabInserimentoDati.zText, Me.Text) = 1 Then
                e.Cancel = True
                Exit Sub
            End If
            TaInte.Dispose()
            TaRigheMov.Dispose()
            TaRigheScad.Dispose()
        End If
        db.mClose()
    End Sub

    Private Sub TabControl1_AfterSwitchPages(ByVal sender As Object, ByVal e As BrariZa.McTab.AfterSwitchPagesEventArgs) Handles TabControl1.AfterSwitchPages
        If TabControl1.SelectedPage Is TabNuovoApri Then
            ' Result 1 sends the user back to the data page, so nothing is discarded.
            If MsgDocApertoX(TabInserimentoDati.zText, Me.Text) = 1 Then
                TabControl1.SelectedPage = TabInserimentoDati
            Else
                TaInte.Dispose()
                TaRigheMov.Dispose()
                TaRigheScad.Dispose()
                ' Only after the recordsets are released is the open transaction rolled back, so
                ' unsaved edits are dropped.
                db.TransactionRollback()
                VideataIniziale(1)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Every page after the first is disabled, so the data page can be reached only through New or
    ''' Open.
    ''' </summary>
    Sub VideataIniziale(ByVal SettaFocus As Integer)
        Dim i As Integer
        For i = 1 To TabControl1.zPages.Count - 1
            TabControl1.zPages(i).zEnabled = False
        Next i
        TabControl1.SelectedIndex = 0
        TabInserimentoDati.zText = ""
        NprotEst.Focus()
        ' NprotEst always gets focus first, and a value of 1 moves it on to the New button.
        If SettaFocus = 1 Then
            PNuovo.Focus()
        End If
    End Sub
    Private Sub AnnoX_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles AnnoX.Trovato
        DataR = SettaDatarInAnnox_Trovato(AnnoX.Value)
        SettaRecordSourceNProtX()
    End Sub
    Private Sub APX_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles APX.Trovato
        SettaRecordSourceNProtX()
        ' A marks a receivable and P a payable, and each puts the counter-account on the opposite
        ' side.
        If APX.Value = "A" Then
            Contropartita.zCaption = "Contropartita (avere)"
            LabelDA.Text = "(dare)"
        End If
        If APX.Value = "P" Then
            Contropartita.zCaption = "Contropartita (dare)"
            LabelDA.Text = "(avere)"
        End If
    End Sub
    Private Sub RIvaX_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles RIvaX.Trovato
        If RIvaX.Value = "" Then
        End If
    End Sub
    ''' <summary>
    ''' The flag blocks this while the form is loading, so defaults can be set without clearing
    ''' fields.
    ''' </summary>
    Private Sub SettaRecordSourceNProtX()
        If NonFareTrovatoNelFormLoad = True Then
            Exit Sub
        End If
        'non resetto RIvaX.value, servira' per fare Trovato oBinocolo su articoloX
        NprotEst.Value = ""
        NprotX.Value = ""
        ArticoloX.Value = ""
        LabelDescrArt.zText = ""
        NprotX.zTitolo = "Ricerca movimenti non iva-primanota " & " per N.protocollo"
        ' The type filter joins the prefix and the A/P value, so A searches only "InsManScadA"
        ' rows; both lookups use the same filter.
        NprotX.zRecordSource = "select * from zArticoliInsManScadenze where " & Ge.Cw("riva", "=", RIvaX.Value) & " and " & Ge.Cw("anno", "=", AnnoX.Value) & " and " & Ge.Cw("TipoArtCorrelato", "=", "InsManScad" + APX.Value)
        ArticoloX.zTitolo = "Ricerca registrazioni pagamento per N.registrazione"
        ArticoloX.zRecordSource = "select * from zArticoliInsManScadenze where " & Ge.Cw("riva", "=", RIvaX.Value) & " and " & Ge.Cw("anno", "=", AnnoX.Value) & " and " & Ge.Cw("TipoArtCorrelato", "=", "InsManScad" + APX.Value)
        ' After the clear, UltimaRegistrazione receives the same register, year and type with the
        ' cleared fields.
        UltimaRegistrazione(RIvaX.Value, "", AnnoX.Value, "InsManScad" + APX.Value, ArticoloX.Value, NprotX.Value, NprotEst.Value, db)
    End Sub
    Private Sub NprotEst_zKeyUp1(ByVal sender As Object, ByVal e As EventArgs) Handles NprotEst.zKeyUp
        ' Earlier results are cleared before the search, so a failed match leaves nothing stale.
        ArticoloX.Value = ""
        NprotX.Value = ""
        LabelDescrArt.zText = ""
        NprotEstzKeyUp1(RIvaX.Value, "", AnnoX.Value, NprotEst.Value, "InsManScad" + APX.Value, ArticoloX.Value, NprotX.Value, LabelDescrArt.zText, db)
    End Sub
    Private Sub NprotEst_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles NprotEst.zLeave
        ' A value of 0 means no registration matched, so the typed external number is discarded.
        If ArticoloX.Value = 0 Then
            NprotEst.Value = ""
        End If
    End Sub
    Private Sub NprotX_zIDgriglia(ByVal ID As Long) Handles NprotX.zIDgriglia
        NprotXzIDgriglia(ID, ArticoloX.Value, NprotX.Value, NprotEst.Value, db)
    End Sub
    Private Sub NprotX_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles NprotX.Trovato
    End Sub
    Private Sub ArticoloX_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles ArticoloX.Trovato
        ArticoloXTrovato(ID, ArticoloX.Value, AnnoX.Value, "", RIvaX.Value, "", NprotX.Value, NprotEst.Value, LabelDescrArt.zText, db)
    End Sub
#End Region


    Private Sub PNuovo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PNuovo.Click
        Dim strMess As String = ""
        Dim bTest As Boolean
        ' bTest True blocks a new registration, and any message is shown either way.
        bTest = SegnalaOltre100Articoli(db, Me.Name, GeneralCls.GeneralCls.TipiLic.StampaRegistri, "", "", False, strMess)
        If strMess <> "" Then
            MsgBox(strMess, MsgBoxStyle.Information)
        End If
        If bTest = False Then
            NuovoDoc = True
            SettaDati()
        End If
    End Sub
    Private Sub PApri_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PApri.Click
        ' A registration is identified by article and year, and one locked by another user is not
        ' opened.
        If db.TestLockTabella("Select * from articoli where " & Ge.Cw("Articolo", "=", ArticoloX.Value) & " and " & Ge.Cw("anno", AnnoX.Value)) = True Then
            MsgBox("Registrazione già aperta da altro utente", MsgBoxStyle.Information)
            Exit Sub
        End If
        NuovoDoc = False
        SettaDati()
    End Sub
End Class
