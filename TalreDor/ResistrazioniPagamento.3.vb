' Manages the payment registration form: loading opens the company database and hands the
' connection to the lookups and the three row grids, then picks defaults for year, purchase or
' sale type and options. The form-level db and the TaInte, TaRigheMov and TaRighePag tables are
' shared by every handler. Closing the form or returning to the first tab asks for confirmation
' while a document is open, then disposes those tables. VideataIniziale puts the form back to its
' first tab, and the year and type lookups refresh the protocol-number source whenever they
' change.
Imports MdbSQL

Imports FunzioniComuni

Imports GeneralCls

Partial Public Class ResistrazioniPagamento
    Inherits System.Windows.Forms.Form

#Region " acadcod e FORM"


    ''' <summary>
    ''' Order matters: the connection opens before the lookups and grids are given it, and
    ''' VideataIniziale runs after the year is filled and before the type field is.
    ''' </summary>
    Private Sub RegistrazioniPagamento_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If Ge.DaNoi() = False Then
            Button1.Visible = False
        End If

        McHelp1.zCaption = "clicca qui per istruzioni su " & Me.Text

        db.Open(EN, DbDitta.StrConn, My.Forms.Start, Me, Nothing, False, False)

        Ge.SettaDbSuTuttiGliRt(Me, db)

        GrigliaRigheMov.Db = db
        GrigliaRighePag.Db = db
        GrigliaRigheXXX.Db = db

        AnnoX.Value = db.RicTabN("anni", "anno", "predef", -1)
        RIvaX.Value = ""

        ' Only after the default year: under Mono the focus this moves leaves a field already filled.
        VideataIniziale(1)

        'settaggio valore predefinito per la scelta se si tratta di un acquisto o di una vendita
        NonFareTrovatoNelFormLoad = False
        ' With FrmRiconNew hidden the type is always "A"; when it is shown, the sign of its
        ' LbImporto amount decides, so -120 gives "P" and 0 or 120 give "A".
        If My.Forms.FrmRiconNew.Visible = False Then
            APX.Value = "A" 'pagamento acquisto
        Else
            If CommonExtend.ToDecimal(My.Forms.FrmRiconNew.LbImporto.Text) < 0 Then
                APX.Value = "P"
            Else
                APX.Value = "A"
            End If
        End If

        InfoLicN1.Visible = False
        If Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.ContabilitaFul) = False Then
            Call VisualizzInfoLicSeNonCeNessunaLicenza(InfoLicN1)
        End If

        If Ge.DaNoi() = False Then
            Button1.Visible = False
        End If

        ' Any nonzero numeric setting turns the flag on, so "1" gives True.
        ByteFattXmlNelDB = Val(Ge.ReadINIfile(db, "Varie", "ByteFattXmlNelDB", "")) <> 0

        CkNoDescrScad.Value = Val(Ge.ReadINIfile(db, "RegistrazioniPagamento", "CkNoDescrScad", ""))

    End Sub

#End Region

#Region "funz. comuni ai tre tab che seguono"
    'bottoni form ---------------------------------------------------------------------------------------------

    Private Sub RegistrazioniPagamento_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Index 1 is the data-entry tab; if MsgDocApertoX answers 1 the close is cancelled before
        ' the connection is closed.
        If TabControl1.SelectedIndex = 1 Then 'se sono in insrimento dati
            If FunzioniComuni.MsgDocApertoX(TabInserimentoDati.zText, Me.Text) = 1 Then
                e.Cancel = True
                Exit Sub
            Else
                TaInte.Dispose()
                TaRigheMov.Dispose()
                TaRighePag.Dispose()
            End If
        End If

        ' Runs on every close that was not cancelled, including from the first tab, where the
        ' tables are not disposed.
        db.mClose()

    End Sub

    Private Sub TabControl1_AfterSwitchPages(ByVal sender As Object, ByVal e As BrariZa.McTab.AfterSwitchPagesEventArgs) Handles TabControl1.AfterSwitchPages
        If TabControl1.SelectedPage Is TabNuovoApri Then
            If FunzioniComuni.MsgDocApertoX(TabInserimentoDati.zText, Me.Text) = 1 Then
                TabControl1.SelectedPage = TabInserimentoDati
                Exit Sub
            End If

            TaInte.Dispose()
            TaRigheMov.Dispose()
            TaRighePag.Dispose()

            ' Rolling back discards the unsaved changes of the abandoned document before the form
            ' is reset.
            db.TransactionRollback()

            Call VideataIniziale(1)
        End If
    End Sub

    ''' <summary>
    ''' Every page after the first is disabled, so the user must start again from the first tab.
    ''' SettaFocus 1 focuses PNuovo, 2 NprotEst; any other value keeps the focus NprotEst gets
    ''' unconditionally.
    ''' </summary>
    Sub VideataIniziale(ByVal SettaFocus As Integer)
        Dim i As Integer

        'disabilita tutte le tab  tranne la prima
        For i = 1 To TabControl1.zPages.Count - 1
            TabControl1.zPages.Item(i).zEnabled = False
        Next

        TabControl1.SelectedIndex = 0

        ' The emptied caption is the text MsgDocApertoX receives on closing and tab switch.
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
        ' DataR is derived from the chosen year before the protocol list is rebuilt for it.
        DataR = SettaDatarInAnnox_Trovato(CInt(AnnoX.Value))

        Call SettaRecordSourceNProtX()
    End Sub

    Private Sub APX_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles APX.Trovato
        Call SettaRecordSourceNProtX()

        ' Only "A" and "P" change the caption; any other value leaves the previous one.
        If APX.Value = "A" Then
            ContoCassaBanca.zCaption = "Conto cassa o banca (dare)"
        End If
        If APX.Value = "P" Then
            ContoCassaBanca.zCaption = "Conto cassa o banca (avere)"
        End If
    End Sub

#End Region


End Class
