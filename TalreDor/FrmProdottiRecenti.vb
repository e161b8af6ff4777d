' Lists earlier invoice rows in a grid, newest first, so one can be picked for the calling invoice
' form. Before loading, the caller sets FrmRegFatture and the label text that chooses the mode.
' Load copies the caller's connection and filters, then builds the row-code lookup and fills the
' grid. Every filter change rebuilds both from the same controls. Picking a grid row either copies
' that row into the caller's body fields or opens its source document in the caller, and then
' closes this form.
Imports System.Windows.Forms
Imports Extensions
Imports MdbSQL
Imports Utility

Public Class FrmProdottiRecenti
    ''' <summary>
    ''' Must be set before the form loads: Load reads its connection and filter fields, and picking
    ''' a row writes back into its controls.
    ''' </summary>
    Public FrmRegFatture As RegFatture
    Dim EN As New MdbSQL.Mengine
    Dim db As New MdbSQL.Mdb
    Dim Ge As New GeneralCls.GeneralCls
    Private Shared mylogger As Logger = LOGGERINIT.myLogger

    Private Sub FrmProdottiRecenti_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The form's own Mdb is replaced by the caller's, so every query here runs on the caller's
        ' database.
        db = FrmRegFatture.db
        Ge.SettaDbSuTuttiGliRt(Me, db)
        GrigliaRighe.Db = db
        GrigliaRighe.St = New MpuRe2.Mpu

        TipoDoc.Value = FrmRegFatture.TipoDocX.Value
        ' The label text chooses the mode. Text other than the three handled values leaves Cfp,
        ' Conto and CodiceRiga empty, so only the document type filters the grid.
        Select Case Me.LabelDaDoveVieneRichiamato.Text
            Case "DaProdottiRecenti", "RigheDaPrecedentiDocumenti"
                Cfp.Value = FrmRegFatture.CFPInte.Value
                Conto.Value = FrmRegFatture.ContoInte.Value
                If LabelDaDoveVieneRichiamato.Text = "DaProdottiRecenti" Then
                    ' Only in this mode is the grid narrowed to the row code being typed in the
                    ' caller's body.
                    CodiceRiga.Value = FrmRegFatture.CodiceRigaCorpo.Value

                End If
            ' The Cfp filter is the cfp value stored in TipiFatture for the caller's document
            ' type, and Conto stays empty. The grid therefore lists rows for every account of that
            ' kind.
            Case "DaFatture"
                'Select tutti i cfp di quel tipo documento
                Cfp.Value = db.RicTabN("TipiFatture", "cfp", "Cod", FrmRegFatture.TipoDocX.Value)
        End Select
        ' Both steps read the same filter controls, so the lookup source and the grid always agree
        ' on the filters.
        CodiceRigazRecordSource()
        RiempiGriglia()
    End Sub


    Private Sub FrmProdottiRecenti_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
    End Sub
    Private Sub TipoDoc_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles TipoDoc.Trovato
        CodiceRigazRecordSource()
        RiempiGriglia()
    End Sub
    Private Sub TipoDoc_zInBianco() Handles TipoDoc.zInBianco
        CodiceRigazRecordSource()
        RiempiGriglia()
    End Sub
    Private Sub Cfp_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles Cfp.Trovato
        FunzioniComuni.CFPTrovato(Cfp.Value, Conto, True)
        CodiceRigazRecordSource()
        RiempiGriglia()
    End Sub
    Private Sub Conto_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles Conto.Trovato
        CodiceRigazRecordSource()
        RiempiGriglia()
    End Sub
    Private Sub Conto_zInBianco() Handles Conto.zInBianco
        CodiceRigazRecordSource()
        RiempiGriglia()
    End Sub
    ''' <summary>
    ''' The row-code lookup's source does not depend on its own value, so only the grid is refilled
    ''' here.
    ''' </summary>
    Private Sub CodiceRiga_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles CodiceRiga.Trovato
        RiempiGriglia()
    End Sub
    Private Sub CodiceRiga_zInBianco() Handles CodiceRiga.zInBianco
        CodiceRigazRecordSource()
        RiempiGriglia()
    End Sub
    Private Sub RefreshBtn_Click(sender As Object, e As EventArgs) Handles RefreshBtn.Click
        RiempiGriglia()
    End Sub
    Private Sub CkRighe_CheckedChanged(sender As Object, e As EventArgs) Handles CkRighe.CheckedChanged
        ' A checked box shows only rows with an empty CodiceRiga. The code filter is cleared and
        ' locked because both conditions together would be on the same column and could not both
        ' hold.
        If CkRighe.Checked Then
            CodiceRiga.Value = ""
            CodiceRiga.Enabled = False
            RiempiGriglia()
        Else
            CodiceRiga.Enabled = True
            RiempiGriglia()
        End If
    End Sub
    ''' <summary>
    ''' ID is the Fatture_R.ID that the grid query selects last. The full row is read again by that
    ''' ID.
    ''' </summary>
    Private Sub GrigliaRighe_Trovato(ID As Long) Handles GrigliaRighe.Trovato
        Dim Ct As New MdbSQL.Recordset
        Ct.Open(db, "Select * From Fatture_R  Where " & Ge.Cw("id", "=", ID), False, "", Nothing, False, False, Nothing, 30)
        ' If the row no longer exists, nothing is copied, but the form still closes below.
        If Ct.tabella.Length > 0 Then
            Select Case Me.LabelDaDoveVieneRichiamato.Text
                ' Every stored column of the row is copied into the matching body control of the
                ' caller, so the new line repeats the old one with its price, discounts, VAT,
                ' accounts and withholdings.
                Case "DaProdottiRecenti" 'prependo le rige di documenti inseriti
                    FrmRegFatture.CodiceRigaCorpo.Value = Ct.Field("CodiceRiga").Value
                    FrmRegFatture.CodPrCliCorpo.Value = Ct.Field("CodPrCli").Value
                    FrmRegFatture.DescrizioneCorpo.Value = Ct.Field("Descrizione").Value
                    FrmRegFatture.UMCorpo.Value = Ct.Field("UM").Value
                    FrmRegFatture.QuantitaCorpo.Value = Ct.Field("Quantita").Value
                    FrmRegFatture.PrezzoCorpo.Value = Ct.Field("Prezzo").Value
                    FrmRegFatture.Sc1Corpo.Value = Ct.Field("sc1").Value
                    FrmRegFatture.Sc2Corpo.Value = Ct.Field("sc2").Value
                    FrmRegFatture.ImportoCorpo.Value = Ct.Field("Importo").Value
                    FrmRegFatture.CodIvaCorpo.Value = Ct.Field("CodIva").Value
                    FrmRegFatture.CfpCorpo.Value = Ct.Field("cfp").Value
                    FrmRegFatture.ContoCorpo.Value = Ct.Field("conto").Value
                    FrmRegFatture.SolaIva.Value = Ct.Field("SolaIva").Value
                    FrmRegFatture.ProvvCorpo.Value = Ct.Field("Provv").Value
                    FrmRegFatture.RitACorpo.Value = Ct.Field("RitA").Value
                    FrmRegFatture.RitBCorpo.Value = Ct.Field("RitB").Value
                    FrmRegFatture.ImpRitACorpo.Value = Ct.Field("ImpRitA").Value
                    FrmRegFatture.ImpRitBCorpo.Value = Ct.Field("ImpRitB").Value
                    FrmRegFatture.ContoRitACorpo.Value = Ct.Field("ContoRitA").Value
                    FrmRegFatture.ContoRitBCorpo.Value = Ct.Field("ContoRitB").Value
                    FrmRegFatture.ImportoScCorpo.Value = Ct.Field("ImportoSc").Value
                    FrmRegFatture.CSCorpo.Value = Ct.Field("CS").Value
                ' In this mode the row is used only to find its header in Articoli. The caller is
                ' then moved to that document by setting the year and protocol.
                Case "DaFatture" 'seleziona le informazioni sottostanti alla fattura selezionata
                    Dim ArtDaFatture As New MdbSQL.Recordset
                    ArtDaFatture.Open(db, "Select * From Articoli Where " & Ge.Cw("Articolo", "=", Ct.Field("Articolo").Value), False, "", Nothing, False, False, Nothing, 30)
                    FrmRegFatture.AnnoX.Value = Ct.Field("Anno").Value
                    ' The protocol number is written as it is typed, with "/" before a suffix (125 and
                    ' Est "A" give "125/A"), and the document is then selected as typing it does.
                    FrmRegFatture.NprotEst.Value = (ArtDaFatture.Field("Nprot").Value).ToString + If(ArtDaFatture.Field("Est").Value <> "", "/" + ArtDaFatture.Field("Est").Value, "")
                    FrmRegFatture.NprotEst_zKeyUp1(Nothing, EventArgs.Empty)
                    ArtDaFatture.Dispose()
            End Select
        End If
        Ct.Dispose()
        ' Runs in every mode and also when no row was found, so a click always returns to the
        ' caller.
        Close()
    End Sub

    '------------------------------------------- metodi------------------------
    Private Sub RiempiGriglia()

        ' The wait cursor stays until the grid refresh returns.
        Me.Cursor = Cursors.WaitCursor
        ' The grid shows header and row fields together. Fatture_R.Conto is aliased Controp so it
        ' does not clash with the header's Articoli.Conto.
        Dim SQL As String = "Select Fatture.TipoDoc,Articoli.DT,Articoli.Ndoc,Fatture_R.CodiceRiga,Fatture_R.Descrizione,Fatture_R.Um,Fatture_R.Quantita,Fatture_R.Prezzo,Fatture_R.SC1,Fatture_R.SC2,Articoli.Cfp,Articoli.Conto,Anagrafiche.RagSoc1,Fatture_R.CodIva,Fatture_R.Conto as Controp,Fatture_R.Provv,Articoli.Nprot,Articoli.Est,Fatture_R.ID "
        SQL += " From dbo.Fatture_R INNER Join"
        SQL += " dbo.Articoli ON dbo.Fatture_R.Articolo = dbo.Articoli.Articolo INNER Join "
        SQL += " dbo.Fatture ON dbo.Articoli.Articolo = dbo.Fatture.Articolo INNER Join "
        ' Because this is an inner join on both CFP and Cod, a row whose header account has no
        ' Anagrafiche entry never appears.
        SQL += " dbo.Anagrafiche ON dbo.Articoli.CFP = dbo.Anagrafiche.CFP And dbo.Articoli.Conto = dbo.Anagrafiche.Cod "
        ' This WHERE lets each optional filter below be appended as "and" plus a condition. With
        ' no filters set, the grid holds every invoice row.
        SQL += " where Fatture_R.Articolo=Articoli.Articolo and Articoli.Articolo=Fatture.Articolo "
        If CodiceRiga.Value <> "" Then
            SQL += "and " & Ge.Cw("Fatture_R.CodiceRiga", "=", CodiceRiga.Value)
        End If
        If CkRighe.Checked Then
            SQL += "and " & Ge.Cw("Fatture_R.CodiceRiga", "=", "")
        End If
        If TipoDoc.Value <> "" Then
            SQL += "and " & Ge.Cw("Fatture.TipoDoc", "=", TipoDoc.Value)
        End If
        If Cfp.Value <> "" Then
            SQL += "and " & Ge.Cw("Articoli.Cfp", "=", Cfp.Value)
        End If
        If Conto.Value <> "" Then
            SQL += "and " & Ge.Cw("Articoli.Conto", "=", Conto.Value)
        End If

        GrigliaRighe.ZRecordSource = SQL
        ' The grid sorts on DT descending, so the most recent documents come first. For example, a
        ' row dated in March is listed above one dated in January.
        GrigliaRighe.ZOrderBy = "DT"
        GrigliaRighe.zOrdineDescrescente = True
        ' The grid is reloaded from the new source, order and direction set just above.
        GrigliaRighe.McRefresh1(False)
        GrigliaRighe.Visible = True
        Me.Cursor = Cursors.Default

    End Sub
    ''' <summary>
    ''' Builds the source of the row-code lookup from the same filters as the grid. It lists each
    ''' code actually used, with MAX of Fatture_R.ID as the ID of its most recent row.
    ''' </summary>
    Private Sub CodiceRigazRecordSource()
        Dim SQL As String = "Select dbo.Fatture_R.CodiceRiga AS Cod, dbo.CodiciRiga.Descrizione, dbo.CodiciRiga.um, MAX(DISTINCT dbo.Fatture_R.ID) AS ID "
        SQL += "From dbo.Fatture INNER Join "
        SQL += " dbo.Fatture_R ON dbo.Fatture.Articolo = dbo.Fatture_R.Articolo INNER Join "
        SQL += "dbo.CodiciRiga ON dbo.Fatture_R.CodiceRiga = dbo.CodiciRiga.Cod INNER Join "
        SQL += "dbo.Articoli ON dbo.Fatture_R.Articolo = dbo.Articoli.Articolo "
        ' Each active filter column is added to the GROUP BY so the HAVING clause can test it. For
        ' example, with Cfp "C" and TipoDoc "FV", groups become code, description, um, Cfp and
        ' TipoDoc, and HAVING keeps only Cfp C and TipoDoc FV.
        SQL += "GROUP BY dbo.Fatture_R.CodiceRiga, dbo.CodiciRiga.Descrizione, dbo.CodiciRiga.um "
        If Cfp.Value <> "" Then
            SQL += ", dbo.Articoli.Cfp "
        End If
        If Conto.Value <> "" Then
            SQL += ", dbo.Articoli.Conto "
        End If
        If TipoDoc.Value <> "" Then
            SQL += ", dbo.Fatture.TipoDoc "
        End If
        ' HAVING 1=1 lets each filter be appended as "and" plus a condition, whether or not an
        ' earlier filter is set.
        SQL += " HAVING 1=1 "
        If Cfp.Value <> "" Then
            SQL += " and " & Ge.Cw("Articoli.Cfp", "=", Cfp.Value)
        End If
        If Conto.Value <> "" Then
            SQL += " and " & Ge.Cw("Articoli.Conto", "=", Conto.Value)
        End If
        If TipoDoc.Value <> "" Then
            SQL += " and " & Ge.Cw("Fatture.TipoDoc", "=", TipoDoc.Value)
        End If
        ' Wrapped, so the lookup can add its WHERE on Cod to the grouped query.
        CodiceRiga.zRecordSource = "Select * From (" & SQL & ") Codici"

    End Sub
End Class
