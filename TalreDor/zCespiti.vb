' Declares the designer-managed side of the zCespiti Windows Forms window: its child controls, the
' container that owns its non-visual components, and a logger shared by every instance. The fields
' are declared WithEvents, so any event handler that uses a Handles clause for one of them is
' connected when a control is assigned to that field. Dispose is the teardown path: it releases
' the component container first and then lets the base Form release its window and child controls.
Imports MdbSQL

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class zCespiti
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base Dispose still runs when disposing the component
        ' container throws.
        Try
            ' When disposing is False the call comes from the finalizer, so managed objects are
            ' left alone. The components field stays Nothing when no non-visual component was ever
            ' placed in the container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Form's own Dispose frees the window handle and disposes the child controls, so it
            ' must run in every case.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' With WithEvents, assigning a different control to one of these fields detaches any
    ''' Handles-bound handlers from the old object and attaches them to the new one.
    ''' </summary>
    Friend WithEvents Rt1 As BrariZa.Rt
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents Frame1 As BrariZa.Frame
    Friend WithEvents Frame3 As BrariZa.Frame
    Friend WithEvents PNuovo As BrariZa.Bottone
    Friend WithEvents PApri As BrariZa.Bottone
    Friend WithEvents PConfermaRigaX As BrariZa.Bottone
    Friend WithEvents pEliminaRigaX As BrariZa.Bottone
    Friend WithEvents FrameRigaX As BrariZa.Frame
    Friend WithEvents PConferma As BrariZa.Bottone
    Friend WithEvents PElimina As BrariZa.Bottone
    Friend WithEvents Descrizione As BrariZa.iDatiText
    Friend WithEvents Fisso As BrariZa.iDatiText
    Friend WithEvents Cod As BrariZa.iDatiText
    Friend WithEvents CausaleArt As BrariZa.Rt
    Friend WithEvents Conto As BrariZa.Rt
    Friend WithEvents AnnoRiga As BrariZa.iDatiText
    Friend WithEvents Causale As BrariZa.Rt
    Friend WithEvents Posi As BrariZa.iDatiText
    Friend WithEvents TabControl1 As BrariZa.McTab
    Friend WithEvents TabNuovoApri As BrariZa.McTabPage
    Friend WithEvents TabInserimentoDati As BrariZa.McTabPage
    Friend WithEvents TabControlInserimentoDati As BrariZa.McTab
    Friend WithEvents TabDati2 As BrariZa.McTabPage
    Friend WithEvents TabDati1 As BrariZa.McTabPage
    ''' <summary>
    ''' This grid and GrigliaSkCesp share the same BrariZa.GrigliaX type, so code written for one
    ''' grid's type also fits the other.
    ''' </summary>
    Friend WithEvents GrigliaRigheX As BrariZa.GrigliaX
    Friend WithEvents PNuovaRigaX As BrariZa.Bottone
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents McHelp3 As BrariZa.McHelp
    Friend WithEvents McHelp2 As BrariZa.McHelp
    Friend WithEvents LabelDescrizioneInDettaglio As BrariZa.LabelMultiLine
    Friend WithEvents Categoria As BrariZa.Rt
    Friend WithEvents UltAnno As BrariZa.iDatiText
    Friend WithEvents Dismesso As BrariZa.iDatiText
    Friend WithEvents AmmCompl As BrariZa.iDatiText
    Friend WithEvents DataEntrInFunz As BrariZa.iDatiText
    Friend WithEvents DescrizioneEstesa As BrariZa.iDatiText
    Friend WithEvents DescrAgg As BrariZa.iDatiText
    Friend WithEvents Estremi As BrariZa.iDatiText
    Friend WithEvents Importo As BrariZa.iDatiText
    Friend WithEvents StornoFondoDismParz As BrariZa.iDatiText
    Friend WithEvents Perc As BrariZa.iDatiText
    Friend WithEvents LabelIstruzRiga As BrariZa.LabelMultiLine
    Friend WithEvents LabelMultiLine1 As BrariZa.LabelMultiLine
    Friend WithEvents GrigliaSkCesp As BrariZa.GrigliaX
    ''' <summary>
    ''' This is a standard WinForms Button rather than the BrariZa.Bottone type used by most buttons
    ''' here, so it only exposes the standard Button members.
    ''' </summary>
    Friend WithEvents PSchedaAmmortamento As System.Windows.Forms.Button
    Friend WithEvents Anno390 As BrariZa.iDatiText
    Friend WithEvents Anno200 As BrariZa.iDatiText
    Friend WithEvents Anno300 As BrariZa.iDatiText
    Friend WithEvents Anno100 As BrariZa.iDatiText
    Friend WithEvents Anno400 As BrariZa.iDatiText
    Friend WithEvents Anno500 As BrariZa.iDatiText
    Friend WithEvents pEliminaTutteLeRighe As BrariZa.Bottone
    Friend WithEvents ImportoAltro As BrariZa.iDatiText
    Friend WithEvents PanelImporto400 As System.Windows.Forms.Panel
    Friend WithEvents Importo400 As BrariZa.iDatiText
    Friend WithEvents pCalcolaImporto As BrariZa.Bottone
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Residuo As BrariZa.iDatiText
    Friend WithEvents Costo As BrariZa.iDatiText
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents FrameImpostazioniCespiti As BrariZa.Frame
    Friend WithEvents PConfermaImpostazioniCespiti As BrariZa.Bottone
    Friend WithEvents CodificaAutoCespitiLunCod As BrariZa.iDatiText
    Friend WithEvents CodificaAutoCespiti As BrariZa.iDatiText
    Friend WithEvents Frame2 As BrariZa.Frame
    Friend WithEvents LabelUltAnno As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents pChiudiRigaX As BrariZa.Bottone
    ''' <summary>
    ''' Inside this class, an unqualified Err resolves to this control and not to Visual Basic's Err
    ''' object, which then has to be written Microsoft.VisualBasic.Err.
    ''' </summary>
    Friend WithEvents Err As BrariZa.iDatiText
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents InfoLicN1 As BrariZa.InfoLicN
    Friend WithEvents Frame4 As BrariZa.Frame
    Friend WithEvents AnnoCalcAut As BrariZa.iDatiText
    Friend WithEvents pCalocoAutoQuote As System.Windows.Forms.Button
    Friend WithEvents LabelOperazAutomInCorso As BrariZa.Label
    ''' <summary>
    ''' When OptSimulata and OptDefinitiva share a parent container, checking one automatically
    ''' unchecks the other.
    ''' </summary>
    Friend WithEvents OptSimulata As System.Windows.Forms.RadioButton
    Friend WithEvents OptDefinitiva As System.Windows.Forms.RadioButton
    Friend WithEvents LabelMultiLine2 As BrariZa.LabelMultiLine
    Friend WithEvents Frame5 As BrariZa.Frame
    Friend WithEvents pEliminaQuote As System.Windows.Forms.Button
    Friend WithEvents AnnoEliminAut As BrariZa.iDatiText
    Friend WithEvents LabelMultiLine3 As BrariZa.LabelMultiLine
    Friend WithEvents StornoCostoStorico As BrariZa.iDatiText
    Friend WithEvents CeRival As BrariZa.iDatiText
    Friend WithEvents Cdc As BrariZa.iDatiText
    Friend WithEvents ImportoAgFisc As BrariZa.iDatiText
    Friend WithEvents NoAmm As BrariZa.iDatiText
    Friend WithEvents PercAgFisc As BrariZa.iDatiText
    Friend WithEvents TipoAgFisc As BrariZa.iDatiText
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' As a Shared field it is read once from Utility.LOGGERINIT.myLogger when the type is
    ''' initialized, and every zCespiti instance then uses that same reference.
    ''' </summary>
    Private Shared myLogger As Extensions.Logger = Utility.LOGGERINIT.myLogger

End Class
