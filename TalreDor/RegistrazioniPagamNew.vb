' Designer-generated half of a partial Windows Forms form class: it declares one field per control
' on the form, almost all of them BrariZa types, plus a shared logger, two private state fields
' and the Dispose override. Every control field is Friend WithEvents, so code in the same assembly
' can reach the controls directly, and any method of this class can bind to their events with a
' Handles clause. The components container held here is released first in Dispose, and the base
' Form's own cleanup runs afterwards.
Imports BrariZa
Imports WincogeXml
Imports WincogeXml.fatturaOrdinariaType
Imports Utility

Imports System.IO.Compression

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class RegistrazioniPagamNew
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Assigning a different instance to a WithEvents field detaches every Handles-bound handler
    ''' from the old control and attaches it to the new one. Replacing one of these controls at run
    ''' time therefore moves its event wiring too.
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
    ''' A standard Windows Forms CheckBox rather than a BrariZa control, so only the Framework's
    ''' own members, such as Checked and CheckedChanged, are available on it.
    ''' </summary>
    Friend WithEvents CheckRaggruppo As System.Windows.Forms.CheckBox
    Friend WithEvents APX As BrariZa.RtCombo
    Friend WithEvents ArticoloX As BrariZa.Rt
    Friend WithEvents TabControl1 As BrariZa.McTab
    Friend WithEvents TabInserimentoDati As BrariZa.McTabPage
    Friend WithEvents TabNuovoApri As BrariZa.McTabPage
    Friend WithEvents TabControlInserimentoDati As BrariZa.McTab
    Friend WithEvents TabDati1 As BrariZa.McTabPage
    Friend WithEvents TabDati3 As BrariZa.McTabPage
    Friend WithEvents TabDati2 As BrariZa.McTabPage
    Friend WithEvents GrigliaRigheScad As BrariZa.GrigliaX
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
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label

    ''' <summary>
    ''' Shared, so all instances of this form write through a single logger. It is read from
    ''' Utility.LOGGERINIT.myLogger once, when the class is first initialized, so a later change to
    ''' that property is not picked up here.
    ''' </summary>
    Private Shared mylogger As Extensions.Logger = Utility.LOGGERINIT.myLogger

    ''' <summary>
    ''' A class-level Dim is Private. Until code assigns it, it holds the Date default of midnight,
    ''' 1 January of year 1.
    ''' </summary>
    Dim DataR As Date
    ''' <summary>
    ''' Private instance flag that stays False until some code of this class sets it.
    ''' </summary>
    Dim ByteFattXmlNelDB As Boolean

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes MyBase.Dispose run even if disposing the component container throws.
        ' The form's window handle and child controls are therefore still released.
        Try
            ' When disposing is False, the call comes from finalization, where other managed
            ' objects may already have been finalized. The container is therefore touched only on
            ' an explicit Dispose, and only if it was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Passing the same disposing flag on lets the base Form apply the same
            ' managed-versus-finalizer distinction to its own resources, after this class's
            ' container is gone.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
