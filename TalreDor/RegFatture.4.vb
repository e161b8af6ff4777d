' Sets up and navigates an invoice registration form: on load it opens the company database, hands
' that connection to the grids, resets the tabs and loads many options from the INIfile table into
' controls. It also picks the default year and document type from rows flagged predef. The buttons
' each enable one work tab, such as deferred automatic invoicing, import from external files, DDT
' creation or bill-of-materials unloading, and label that tab with the current document type.
' Leaving the data-entry tab or closing the form asks about an open document, then disposes the
' shared Ta* recordsets. VideataIniziale is the common reset that disables every tab except the
' first.
Imports Microsoft.VisualBasic
Imports System
Imports System.Convert
Imports System.Data.SqlClient
Imports System.Math
Imports System.IO
Imports BrariZa
Imports MdbSQL
Imports Newtonsoft.Json
Partial Public Class RegFatture
    Inherits System.Windows.Forms.Form

#Region " Load Form Principale "

    ''' <summary>
    ''' The stopwatch times the whole load, and the result is shown on the Start form's LabelTempo.
    ''' </summary>
    Private Sub RegFatture_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim s As Stopwatch = Stopwatch.StartNew
        Start.ToolTip.SetToolTip(LabelVarieUmx, "campo personalizzabile a richiesta")

        LabelImpostazioniTipoDoc.zText = ""
        McHelp1.zCaption = "clicca qui per istruzioni su " & Me.Text
        ' The connection must be opened before the controls and grids below are given db, and
        ' before VideataIniziale and the settings reads use it.
        db.Open(EN, DbDitta.StrConn, Start, Me, Nothing, False, False)
        Ge.SettaDbSuTuttiGliRt(Me, db)
        GrigliaRigheCorpo.Db = db
        GrigliaRigheIva.Db = db
        GrigliaRigheMov.Db = db
        GrigliaRigheScad.Db = db

        Call VideataIniziale(1)
        ' All settings in the first block are read through this one recordset on INIfile, ordered
        ' by section and name, which is disposed once they are read.
        Dim Tai As Recordset = New Recordset
        Tai.Open(db, "SELECT * FROM INIfile order by sezione,nome", False, "", Nothing, False, False, Nothing, 30)
        ' The default year is the anno of the anni row whose predef equals -1, the value VB uses
        ' for True; NonFareTrovatoNelFormLoad is cleared only after AnnoX has been assigned.
        AnnoX.Value = db.RicTabN("anni", "anno", "predef", -1)
        NonFareTrovatoNelFormLoad = False
        AnnoDupl.Value = AnnoX.Value
        TipoDocX.Value = db.RicTabN("tipifatture", "cod", "predef", -1)
        TipoDocDupl.Value = TipoDocX.Value
        SegnaloPrezziMancanti.Value = True
        ' An empty or missing key turns AproFatturaPA on; otherwise the stored number decides, so
        ' "0" turns it off.
        Dim AproFatt As String = Ge.ReadINIfileNew(Tai, "ImpostazioniVarie", "AproFatturaPA", "")
        If AproFatt = "" Then
            AproFatturaPA.Value = True
        Else
            AproFatturaPA.Value = Val(AproFatt)
        End If
        ' Val of an empty string is 0, so a key missing from INIfile leaves these options off.
        NonSegnaloSeMancaTipoTrasmDatFatt.Value = Val(Ge.ReadINIfileNew(Tai, "RegFatture", "NonSegnaloSeMancaTipoTrasmDatFatt", ""))
        ImpostoAutomaticamenteTipoTrasmDatFatt.Value = Val(Ge.ReadINIfileNew(Tai, "RegFatture", "ImpostoAutomaticamenteTipoTrasmDatFatt", ""))
        ' Any nonzero stored number gives True and 0 or a missing key gives False.
        NonSegnaloSeRigaHaScaricatoOrdine = IIf(Val(Ge.ReadINIfileNew(Tai, "RegFatture", "NonSegnaloSeRigaHaScaricatoOrdine", "")) = 0, False, True)
        PanelUmx.Enabled = IIf(Val(Ge.ReadINIfileNew(Tai, "RegFatture", "VisualizzoPanelUmx", "")) = 0, False, True)
        ' Richiamo dal menu Registrazioni = Duplica su.... lanciato da RegFatture Apri
        FrameDupl.Visible = False
        NomenclaturaAe.Value = Val(Ge.ReadINIfileNew(Tai, "RegFatture", "NomenclaturaAe", ""))
        NoNumDataNelNomeFile.Value = Val(Ge.ReadINIfileNew(Tai, "RegFatture", "NoNumDataNelNomeFile", ""))
        EscludoRIgheDescrittive.Value = Val(Ge.ReadINIfileNew(Tai, "RegFatture", "EscludoRIgheDescrittive", ""))
        No1310.Value = Val(Ge.ReadINIfileNew(Tai, "RegFatture", "No1310", ""))
        VisualizzoSdi.Value = Val(Ge.ReadINIfileNew(Tai, "RegFatture", "VisualizzoSdi", ""))
        VisualizzoWinCoge.Value = Val(Ge.ReadINIfileNew(Tai, "RegFatture", "VisualizzoWinCoge", ""))
        IvaAutotrasportatori = IIf(Val(Ge.ReadINIfileNew(Tai, "Varie", "IvaAutotrasportatori", "")) = 0, False, True)
        AllFattCort.Value = Val(Ge.ReadINIfileNew(Tai, "RegFatture", "AllFattCort", ""))
        UtenteFunzioniPersonalizzate = Ge.ReadINIfileNew(Tai, "DatiDitta", "UtenteFunzioniPersonalizzate", "")
        PivaDitta = Ge.ReadINIfileNew(Tai, "DatiDitta", "piva", "")

        ByteFattXmlNelDB = IIf(Val(Ge.ReadINIfileNew(Tai, "Varie", "ByteFattXmlNelDB", "")) = 0, False, True)
        ByteFilesImmaginiNelDb = IIf(Val(Ge.ReadINIfileNew(Tai, "Varie", "ByteFilesImmaginiNelDb", "")) = 0, False, True)

        CkXmlSubito.Value = True

        StBloccoSoloCfp.Value = "C"
        StBloccoSoloConto.Value = ""

        If Not Ge.DaNoi Then
            pBarcode.Visible = False
        End If
        If Not Ge.DaNoi Then
            FrameTestServipack.Visible = False
        End If
        Tai.Dispose()
        ' Milliseconds are converted to seconds, for example 1234 ms shows as "sec.1.234".
        Dim Secondi = New Decimal(s.ElapsedMilliseconds / 1000)
        Start.LabelTempo.Text = "sec." & Secondi.ToString
        Start.LabelTempo.Visible = True
        ' This option is read after Tai is disposed, so it goes through ReadINIfile with the
        ' connection rather than the recordset.
        Magazzini = IIf(Val(Ge.ReadINIfile(db, "Varie", "Magazzini", "")) = 0, False, True)

    End Sub

    ''' <summary>
    ''' The open-document check and the disposal of the Ta* recordsets happen only when tab index 1
    ''' is selected; if MsgDocApertoX returns 1 the close is cancelled and db stays open.
    ''' </summary>
    Private Sub RegFatture_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Me.TabControl1.SelectedIndex = 1 Then
            If FunzioniComuni.MsgDocApertoX(TabInserimentoDati.zText, Me.Text) = 1 Then
                e.Cancel = True : Exit Sub
            End If
            TaInte.Dispose()
            TaInteFatt.Dispose()
            TaRigheCorpo.Dispose()
            TaRigheADG.Dispose()
            TaRigheIva.Dispose()
            TaRigheMov.Dispose()
            TaRigheScad.Dispose()
        End If
        db.mClose()

    End Sub

    Private Sub RegFatture_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        PNuovo.Focus()
    End Sub

    Private Sub pFatturazAutom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pFatturazAutom.Click

        ' The cfp field of the current document type sets the caption: "C" means customer
        ' invoicing, and any other value is treated as supplier invoicing.
        SoloCFP.Value = db.RicTabN("TIPIFATTURE", "cfp", "cod", TipoDocX.Value)
        If SoloCFP.Value = "C" Then
            SoloCFP.zCaption = "Fatturo solo cliente"
        Else
            SoloCFP.zCaption = "Fatturo solo fornitore"
        End If
        ' Each time this tab is opened, the simulated run is preselected.
        OptSimulata.Checked = True

        TabFatturazAutom.zEnabled = True
        TabControl1.SelectedPage = TabFatturazAutom
        TabFatturazAutom.zText = " tipo documento " & TipoDocX.Value & " " & db.RicTabN("TIPIFATTURE", "descrizione", "cod", TipoDocX.Value) & ": Fatturazione automatica differita ddt emessi"

    End Sub

    Private Sub pImportazioneFatture_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pImportazioneFatture.Click
        LabelAvanzamentoImportaz.Text = ""
        ' The summary account is limited to zconti rows with cfp 'p' and ContoRiepCF 'C', and it
        ' defaults to the first matching anagrafiche code.
        ContoRiepCli.zRecordSource = "select * from zconti where cfp='p' and " & Ge.Cw("ContoRiepCF", "=", "C")
        ContoRiepCli.Value = db.PrimoValore("anagrafiche", "Cod", "cfp", "P", "contoriepcf", "C")

        TabImportazione.zEnabled = True
        TabControl1.SelectedPage = TabImportazione
        TabImportazione.zText = " tipo documento " & TipoDocX.Value & " " & db.RicTabN("TIPIFATTURE", "descrizione", "cod", TipoDocX.Value) & ": Importazione fatture da file esterno"

        ' This local variable hides the field of the same name, so the value is read again from
        ' the database here.
        Dim UtenteFunzioniPersonalizzate As String
        UtenteFunzioniPersonalizzate = Ge.ReadINIfile(db, "DatiDitta", "UtenteFunzioniPersonalizzate", "")
        ' For every value except "3962", only the ImportXmSuRegFatture functions of that user are
        ' listed; for "3962" all of them are listed.
        If UtenteFunzioniPersonalizzate <> "3962" Then
            CodImportazione.zRecordSource = "Select * from FunzioniPersonalizzate where " & Ge.Cw("tipo", "=", "ImportXmSuRegFatture") & " and " & Ge.Cw("utente", "=", UtenteFunzioniPersonalizzate)
        Else
            CodImportazione.zRecordSource = "Select * from FunzioniPersonalizzate where " & Ge.Cw("tipo", "=", "ImportXmSuRegFatture")
        End If

        ' The last import choices are restored from the INIfile section named after this form.
        CodImportazione.Value = Ge.ReadINIfile(db, Me.Name, "CodImportazioneImportXmSuRegFatture", "")
        FileCsv.Value = Ge.ReadINIfile(db, Me.Name, "FileCsvImportazioneFatture", "")
        CartellaXml.Value = Ge.ReadINIfile(db, Me.Name, "CartellaXmlImportazioneFatture", "")
        SpostoInImportati.Value = Val(Ge.ReadINIfile(db, Me.Name, "SpostoInImportati", ""))

        X()
    End Sub


    Private Sub pCreaDdt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pCreaDdt.Click
        CfpCreaDdt.Value = "C"
        LabelAvanzamCreazDdt.Text = ""
        TabCreaDdt.zEnabled = True
        TabControl1.SelectedPage = TabCreaDdt
        TabCreaDdt.zText = "Creazione automatica ddt da ordini settimanali"
    End Sub

    Private Sub pScaricoDB_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pScaricoDB.Click
        LabelAvanzamScaricoDB.Text = ""
        TabScaricoDB.zEnabled = True
        TabControl1.SelectedPage = TabScaricoDB
        TabScaricoDB.zText = "Tipo documento: " & TipoDocX.Value & " " & db.RicTabN("TipiFatture", "Descrizione", "Cod", TipoDocX.Value)
        TipoDocCollegato.Value = db.RicTabN("TipiFatture", "TipoDocCollegato", "Cod", TipoDocX.Value)
        ' A missing linked document type only raises a warning; the tab still opens and the
        ' description below then holds an empty code.
        If TipoDocCollegato.Value = "" Then MsgBox("Sul tipo documento " & TipoDocX.Value & " non è impostato il 'tipo documento collegato' che è necessario per effettuare lo scarico automatico distinta base ", vbCritical)
        LabelMultiLine4.zText = "Questa funzione genera un documento di tipo " & vbCrLf & "'" & LabelDescrTipoDoc.Text & "'" & vbCrLf & ""
        LabelMultiLine4.zText = LabelMultiLine4.zText & "tramite elaborazione della distinta base dei prodotti inseriti sui documenti di tipo " & vbCrLf & "'" & TipoDocCollegato.Value & " " & db.RicTabN("TipiFatture", "descrizione", "Cod", TipoDocCollegato.Value) & "'"

        ScaricoDBData.Value = Now
    End Sub

    Private Sub pModifIntestazDocumenti_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pModifIntestazDocumenti.Click
        ' The settings form opens on its page 2, and closing this form then runs
        ' RegFatture_FormClosing.
        ApreForm(ImpostazioniVarie, Start, True, True)
        ImpostazioniVarie.McTab1.ActivatePage(2)
        Me.Close()
    End Sub

    Private Sub pModifImpostazTipoDoc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pModifImpostazTipoDoc.Click
        ApreForm(zTipiFatture, Start, True, True)
        ' The document-types form is positioned on the current document type.
        zTipiFatture.Rt1.Value = TipoDocX.Value

    End Sub

    Private Sub NonSegnaloSeMancaTipoTrasmDatFatt_zChange(ByVal Valore As Object, ByVal ValorePrec As Object) Handles NonSegnaloSeMancaTipoTrasmDatFatt.zChange
        ' Each change is saved right away to INIfile as a number, which Load reads back with Val.
        Ge.WriteINIfile(db, "RegFatture", "NonSegnaloSeMancaTipoTrasmDatFatt", Val(NonSegnaloSeMancaTipoTrasmDatFatt.Value))
    End Sub
    Private Sub ImpostoAutomaticamenteTipoTrasmDatFatt_zChange(ByVal Valore As Object, ByVal ValorePrec As Object) Handles ImpostoAutomaticamenteTipoTrasmDatFatt.zChange
        Ge.WriteINIfile(db, "RegFatture", "ImpostoAutomaticamenteTipoTrasmDatFatt", Val(ImpostoAutomaticamenteTipoTrasmDatFatt.Value))
    End Sub

    Private Sub StBloccoSoloCfp_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles StBloccoSoloCfp.Trovato
        ' The found customer/supplier type is passed to CFPTrovato together with the account
        ' control it affects.
        CFPTrovato(StBloccoSoloCfp.Value, StBloccoSoloConto, True)
    End Sub


    Private Sub pCercaNelleRighe_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pCercaNelleRighe.Click
        Dim F As New FrmProdottiRecenti
        F.Text = pCercaNelleRighe.Text
        ' The dialog receives a reference back to this form and a marker telling it it was opened
        ' from the invoices form.
        F.FrmRegFatture = Me
        F.LabelDaDoveVieneRichiamato.Text = "DaFatture"
        F.ShowDialog()
    End Sub

    Private Sub TabControl1_BeforeSwitchPages(ByVal sender As Object, ByVal e As BrariZa.McTab.BeforeSwitchPagesEventArgs) Handles TabControl1.BeforeSwitchPages

    End Sub

    Private Sub TabControl1_AfterSwitchPages(ByVal sender As Object, ByVal e As BrariZa.McTab.AfterSwitchPagesEventArgs) Handles TabControl1.AfterSwitchPages
        ' Returning to the first tab discards the open document; if MsgDocApertoX returns 1 the
        ' selection is sent back to data entry.
        If TabControl1.SelectedPage Is TabNuovoApri Then
            If MsgDocApertoX(TabInserimentoDati.zText, Me.Text) = 1 Then
                TabControl1.SelectedPage = TabInserimentoDati
                Exit Sub
            End If
            ' An exception in any disposal skips the later disposals and the rollback, but it is
            ' swallowed, so VideataIniziale still runs.
            Try
                TaInte.Dispose()
                TaInteFatt.Dispose()
                TaRigheCorpo.Dispose()
                TaRigheADG.Dispose()
                TaRigheIva.Dispose()
                TaRigheMov.Dispose()
                TaRigheScad.Dispose()
                db.TransactionRollback()
            Catch ex As Exception
            End Try
            Call VideataIniziale(1)
        End If
    End Sub

    ''' <summary>
    ''' Every page from index 1 onward is disabled, so only page 0 stays usable, and all tab
    ''' captions are blanked.
    ''' </summary>
    Sub VideataIniziale(ByVal SettaFocus As Integer)
        For i = 1 To TabControl1.zPages.Count - 1
            TabControl1.zPages.Item(i).zEnabled = False
        Next
        TabControl1.SelectedPage = TabNuovoApri
        TabInserimentoDati.zText = ""
        TabFatturazAutom.zText = ""
        TabImportazione.ZText = ""
        TabCreaDdt.zText = ""
        TabScaricoDB.zText = ""
        ' SettaFocus 1, 2 and 3 move the focus to new, external number and document type; any
        ' other value leaves the focus where it is.
        If SettaFocus = 1 Then PNuovo.Focus()
        If SettaFocus = 2 Then NprotEst.Focus()
        If SettaFocus = 3 Then TipoDocX.Focus()
        LabelDescrTipoDoc.Visible = False
    End Sub

    Private Sub AnnoX_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles AnnoX.Trovato
        ' DataR is derived from the chosen year and becomes the default for the invoice,
        ' DDT-creation and DDT-end dates; the DDT start date goes back to Ge.Dt010180.
        DataR = SettaDatarInAnnox_Trovato(AnnoX.Value)
        DtFatture.Value = DataR
        DtCreaDdt.Value = DataR
        DdtFinoAl.Value = DataR
        DdtDal.Value = Ge.Dt010180
        SettaRecordSourceNProtX()
        ' TipoDocX_Trovato is called with empty arguments to refresh whatever depends on the
        ' document type for the new year.
        TipoDocX_Trovato(0, Nothing, Nothing)
        ' For years before 2017 the quadri lookup lists rows up to that year, for example Anno <=
        ' 2015; from 2017 on it lists every row with Anno >= 2017, whatever the chosen year.
        If AnnoX.Value < 2017 Then
            Quadro.zRecordSource = "Select * from Quadri where " & Ge.Cw("Anno", "<=", AnnoX.Value)
        Else
            Quadro.zRecordSource = "Select * from Quadri where " & Ge.Cw("Anno", ">=", 2017)
        End If
        LabelImpostazioniTipoDoc.zText = ""
    End Sub

#End Region
    Private Sub TipoDocX_Enter(sender As Object, e As EventArgs) Handles TipoDocX.Enter

    End Sub
End Class
