' Declares the designer-managed half of the WinRibaNew form: the control fields, the component
' container and the disposal of both. Most controls belong to a four-page Wizard, and each page
' has its own Avanti/Indietro buttons. Two GrigliaX grids and a pair of date fields sit alongside
' a frame of single-line fields. Three private fields hold state for the form: a date, a flag and
' a shared logger.
Imports BrariZa
Imports MpuRe2
Imports MdbSQL

Imports EngineXml
Imports SelriTix
Imports Utility
Imports Newtonsoft.Json
Imports MdbSQL.MdbEnum
Imports System.Xml.Serialization
Imports Extensions

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class WinRibaNew
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes the base Form disposal run even when disposing the component
        ' container throws.
        Try
            ' The container is released only on an explicit Dispose call (disposing True), never
            ' from the finalizer path. The Nothing check covers a form whose container was never
            ' created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form releases its window handle and child controls here, and this line is
            ' reached whether or not the step above succeeded.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods of this class subscribe to a control's events through Handles
    ''' clauses. Assigning a new control to the field moves those handlers to it. Friend makes each
    ''' control reachable from other code in the same assembly.
    ''' </summary>
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TotImporto1 As BrariZa.McTotali
    Friend WithEvents InfoLicN1 As BrariZa.InfoLicN
    Friend WithEvents OptRiba As System.Windows.Forms.RadioButton
    Friend WithEvents OptBonif As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GrigliaRiba As BrariZa.GrigliaX
    Friend WithEvents Pindietro2 As System.Windows.Forms.Button
    Friend WithEvents pAvanti2 As System.Windows.Forms.Button
    Friend WithEvents PConferma As System.Windows.Forms.Button
    Friend WithEvents pIndietro4 As System.Windows.Forms.Button
    ''' <summary>
    ''' Wizard1 owns the pages, and WizardPage4 is declared further down with the fields that belong
    ''' to it.
    ''' </summary>
    Friend WithEvents Wizard1 As BrariZa.Wizard
    Friend WithEvents WizardPage1 As BrariZa.WizardPage
    Friend WithEvents WizardPage2 As BrariZa.WizardPage
    Friend WithEvents WizardPage3 As BrariZa.WizardPage
    Friend WithEvents CkRaggruppo As System.Windows.Forms.CheckBox
    Friend WithEvents GrigliaSelezionate As BrariZa.GrigliaX
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents pSelezTutto As System.Windows.Forms.Button
    Friend WithEvents pDeselezTutto As System.Windows.Forms.Button
    Friend WithEvents AaDataSc As BrariZa.iDatiText
    Friend WithEvents DaDataSc As BrariZa.iDatiText
    Friend WithEvents pAvanti1 As System.Windows.Forms.Button
    Friend WithEvents WizardPage4 As BrariZa.WizardPage
    Friend WithEvents Frame2 As BrariZa.Frame
    Friend WithEvents Label1 As BrariZa.Label
    Friend WithEvents ContoBanca As BrariZa.Rt
    Friend WithEvents Causale As BrariZa.Rt
    Friend WithEvents Dt As BrariZa.iDatiText
    Friend WithEvents Descrizione As BrariZa.iDatiText
    Friend WithEvents AnnoX As BrariZa.Rt
    Friend WithEvents Frame1 As BrariZa.Frame
    Friend WithEvents Sfoglia As System.Windows.Forms.Button
    Friend WithEvents Cartella As System.Windows.Forms.TextBox
    Friend WithEvents pIndietro3 As System.Windows.Forms.Button
    Friend WithEvents pAvanti3 As System.Windows.Forms.Button
    Friend WithEvents Banca As BrariZa.Rt
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DtCreaz As BrariZa.iDatiText
    Friend WithEvents nDistinta As BrariZa.iDatiText
    Friend WithEvents ArcDoc1 As BrariZa.ArcDoc
    Friend WithEvents AllegoDistinta As BrariZa.iDatiText
    Friend WithEvents pNuovaScadenza As System.Windows.Forms.Button
    ''' <summary>
    ''' FrameRiga groups the fields from Conto through AP with the pConfermaScadenza and
    ''' pChiudiScadenza buttons.
    ''' </summary>
    Friend WithEvents FrameRiga As BrariZa.Frame
    Friend WithEvents Conto As BrariZa.Rt
    Friend WithEvents Cfp As BrariZa.RtCombo
    Friend WithEvents Importo As BrariZa.iDatiText
    Friend WithEvents DataScad As BrariZa.iDatiText
    Friend WithEvents Nome As BrariZa.iDatiText
    Friend WithEvents Estremi As BrariZa.iDatiText
    Friend WithEvents TipoScad As BrariZa.Rt
    Friend WithEvents PaCup As BrariZa.iDatiText
    Friend WithEvents PaCig As BrariZa.iDatiText
    Friend WithEvents IdPaese As BrariZa.iDatiText
    Friend WithEvents Localita As BrariZa.iDatiText
    Friend WithEvents CodFisc As BrariZa.iDatiText
    Friend WithEvents Piva As BrariZa.iDatiText
    Friend WithEvents BancaInChiaro As BrariZa.iDatiText
    Friend WithEvents Iban As BrariZa.iDatiText
    Friend WithEvents pConfermaScadenza As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents AP As BrariZa.iDatiText
    Friend WithEvents pChiudiScadenza As System.Windows.Forms.Button
    Friend WithEvents TotImporto2 As BrariZa.McTotali
    Friend WithEvents pAvantiInsMan As System.Windows.Forms.Button

    ''' <summary>
    ''' Until it is assigned, DataR holds the default Date value of 1 January 0001.
    ''' </summary>
    Private DataR As Date
    ''' <summary>
    ''' This flag starts as False in every new form instance.
    ''' </summary>
    Private ByteFattXmlNelDB As Boolean
    ''' <summary>
    ''' Because the field is Shared, every WinRibaNew instance writes to one Logger, read from
    ''' LOGGERINIT.myLogger when the class is first initialized.
    ''' </summary>
    Private Shared mylogger As Logger = LOGGERINIT.myLogger
End Class
