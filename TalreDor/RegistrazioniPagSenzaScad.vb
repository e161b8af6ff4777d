' Partial Windows Forms class holding the designer half of a form: it declares the form's
' controls, mostly types from the BrariZa library (text fields, combos, buttons, frames, grids,
' tab pages, totals and help controls), plus a few private state fields and a shared logger. Its
' only method is the Dispose override, which releases the designer's component container before
' handing off to the base form's disposal.
Imports WincogeXml
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports MdbSQL
Imports GeneralCls
Imports BrariZa
Imports Utility
Imports Extensions

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class RegistrazioniPagSenzaScad
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes MyBase.Dispose run even if disposing the component container
        ' throws, so the form's own window and resources are still released.
        Try
            ' Managed components are released only on an explicit Dispose (disposing = True), not
            ' when called from a finalizer. The Nothing check covers a form whose designer created
            ' no components needing the container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base call comes last so the container's components are gone before the Form
            ' tears down its own handle.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every control field is declared WithEvents, so handlers can attach through Handles clauses.
    ''' Assigning a new instance to one of these fields moves those handlers from the old control to
    ''' the new one.
    ''' </summary>
    Friend WithEvents Articolo As BrariZa.iDatiText
    Friend WithEvents Data As BrariZa.iDatiText
    Friend WithEvents Descrizione As BrariZa.iDatiText
    Friend WithEvents CausaleArt As BrariZa.Rt
    Friend WithEvents Anno As BrariZa.iDatiText
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents Frame1 As BrariZa.Frame
    Friend WithEvents Frame3 As BrariZa.Frame
    Friend WithEvents PNuovo As BrariZa.Bottone
    Friend WithEvents PApri As BrariZa.Bottone
    Friend WithEvents Frame4 As BrariZa.Frame
    Friend WithEvents Frame5 As BrariZa.Frame
    Friend WithEvents PConferma As BrariZa.Bottone
    Friend WithEvents PElimina As BrariZa.Bottone
    Friend WithEvents ContoA As BrariZa.iDatiText
    Friend WithEvents ContoD As BrariZa.iDatiText
    Friend WithEvents CfpA As BrariZa.iDatiText
    Friend WithEvents CfpD As BrariZa.iDatiText
    Friend WithEvents Riva As BrariZa.iDatiText
    Friend WithEvents AnnoX As BrariZa.Rt
    Friend WithEvents NProt As BrariZa.iDatiText
    Friend WithEvents Est As BrariZa.iDatiText
    Friend WithEvents NDoc As BrariZa.iDatiText
    Friend WithEvents DtDoc As BrariZa.iDatiText
    Friend WithEvents RIvaX As BrariZa.Rt
    Friend WithEvents PNuovaRiga As BrariZa.Bottone
    Friend WithEvents FrameTotali As BrariZa.Frame
    Friend WithEvents TotAvere As BrariZa.iDatiText
    Friend WithEvents Sbilancio As BrariZa.iDatiText
    Friend WithEvents TotDare As BrariZa.iDatiText
    Friend WithEvents FrameRigaMov As BrariZa.Frame
    Friend WithEvents ImpoDare As BrariZa.iDatiText
    Friend WithEvents Posi As BrariZa.iDatiText
    Friend WithEvents ImpoAvere As BrariZa.iDatiText
    Friend WithEvents pEliminaRiga As BrariZa.Bottone
    Friend WithEvents PConfermaRiga As BrariZa.Bottone
    Friend WithEvents ContoR1 As BrariZa.Rt
    Friend WithEvents cfpR1 As BrariZa.RtCombo
    Friend WithEvents DescrizioneMov As BrariZa.iDatiText
    Friend WithEvents Label3 As BrariZa.Label
    Friend WithEvents Label2 As BrariZa.Label
    Friend WithEvents Label1 As BrariZa.Label
    Friend WithEvents Frame2 As BrariZa.Frame
    Friend WithEvents CfpControp As BrariZa.RtCombo
    Friend WithEvents ContoControp As BrariZa.Rt
    Friend WithEvents FrameControp As BrariZa.Frame
    Friend WithEvents DiversiControp As BrariZa.iDatiText
    Friend WithEvents ContropAutomatiche As BrariZa.iDatiText
    Friend WithEvents ContoInte As BrariZa.Rt
    Friend WithEvents CFPInte As BrariZa.RtCombo
    Friend WithEvents Framexxx As BrariZa.Frame
    Friend WithEvents FrameRigaPagamento As BrariZa.Frame
    Friend WithEvents Arrot As BrariZa.iDatiText
    Friend WithEvents PosiPagamento As BrariZa.iDatiText
    Friend WithEvents pEliminaRigaPagamento As BrariZa.Bottone
    Friend WithEvents ImportoPagato As BrariZa.iDatiText
    Friend WithEvents PConfermaRigaPagamento As BrariZa.Bottone
    Friend WithEvents Saldo As BrariZa.iDatiText
    Friend WithEvents nlScadenza As BrariZa.iDatiText
    Friend WithEvents Importo As BrariZa.iDatiText
    Friend WithEvents Descrizioney As BrariZa.Label
    Friend WithEvents Frame7 As BrariZa.Frame
    Friend WithEvents ContoArrot As BrariZa.Rt
    Friend WithEvents ContoCassaBanca As BrariZa.Rt
    Friend WithEvents FrameConti As BrariZa.Frame
    Friend WithEvents ContoSpese As BrariZa.Rt
    Friend WithEvents ImportoSpese As BrariZa.iDatiText
    Friend WithEvents NprotX As BrariZa.Rt
    Friend WithEvents DaScadAP As BrariZa.iDatiText
    Friend WithEvents nl As BrariZa.iDatiText
    ''' <summary>
    ''' This is the one check box and the two labels at the end of the list that use the standard
    ''' System.Windows.Forms types instead of BrariZa controls.
    ''' </summary>
    Friend WithEvents CheckRaggruppo As System.Windows.Forms.CheckBox
    Friend WithEvents ArticoloX As BrariZa.Rt
    Friend WithEvents TabControl1 As BrariZa.McTab
    Friend WithEvents TabInserimentoDati As BrariZa.McTabPage
    Friend WithEvents TabNuovoApri As BrariZa.McTabPage
    Friend WithEvents TabControlInserimentoDati As BrariZa.McTab
    Friend WithEvents TabDati1 As BrariZa.McTabPage
    Friend WithEvents TabDati3 As BrariZa.McTabPage
    Friend WithEvents TabDati2 As BrariZa.McTabPage
    Friend WithEvents GrigliaFatturedaPagare As BrariZa.GrigliaX
    Friend WithEvents GrigliaRighePag As BrariZa.GrigliaX
    Friend WithEvents GrigliaRigheMov As BrariZa.GrigliaX
    Friend WithEvents McTotali1 As BrariZa.McTotali
    Friend WithEvents TotArrot As BrariZa.McTotali
    Friend WithEvents LabelDescrArt As BrariZa.LabelMultiLine
    Friend WithEvents NprotEst As BrariZa.iDatiText
    Friend WithEvents ArticoloFattPagata As BrariZa.iDatiText
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents McHelp2 As BrariZa.McHelp
    Friend WithEvents McHelp4 As BrariZa.McHelp
    Friend WithEvents McHelp3 As BrariZa.McHelp
    Friend WithEvents GrigliaRigheXXX As BrariZa.GrigliaX
    Friend WithEvents LabelRegistrazioneNonNuova As BrariZa.LabelMultiLine
    Friend WithEvents ArcDoc1 As BrariZa.ArcDoc
    Friend WithEvents Nomey As BrariZa.Label
    Friend WithEvents InfoLicN1 As BrariZa.InfoLicN
    Friend WithEvents RivaY As BrariZa.Rt
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label

    ''' <summary>
    ''' Until assigned, DataR holds Date's default value (midnight of 1 January of year 1), so
    ''' comparing it before it is set gives that value rather than an error.
    ''' </summary>
    Private DataR As Date
    Private TipoRiva As String
    ''' <summary>
    ''' TipoRiva and AP start as Nothing, so string members called on them before assignment would
    ''' throw NullReferenceException.
    ''' </summary>
    Private AP As String
    ''' <summary>
    ''' Unlike TipoRiva and AP, RegPagAPriva is initialised to an empty string, so comparisons and
    ''' string calls on it work before any assignment.
    ''' </summary>
    Private RegPagAPriva As String = ""
    ''' <summary>
    ''' Defaults to False until code sets it.
    ''' </summary>
    Private ByteFattXmlNelDB As Boolean

    ''' <summary>
    ''' Shared means a single logger reference serves every instance of the form. It is read from
    ''' LOGGERINIT.myLogger once, when the type is initialised, so a later change to that source is
    ''' not picked up here.
    ''' </summary>
    Private Shared mylogger As Logger = LOGGERINIT.myLogger
End Class
