' Designer-generated partial class for a Windows Forms form that declares its child controls as
' fields and disposes them with the form. The controls are custom library types (text fields,
' combos, frames, buttons, tabs, grids, totals, help and labels) plus a few standard WinForms
' controls. Disposal tears down the designer's component container before handing off to the base
' form. Three private fields (a date, a flag and a shared logger) are declared here but not used
' in this part.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ResistrazioniPagamento
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form's Dispose still runs if disposing the component
        ' container throws, so the window handle and child controls are released in every case.
        Try
            ' Managed components are released only when disposing is True, which means an explicit
            ' Dispose call; a finalizer call passes False. The Nothing check covers forms whose
            ' designer never created a component container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form.Dispose releases the window handle and disposes the child controls
            ' added to the form's Controls collection.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with a Handles clause on these fields receive the controls' events.
    ''' Assigning a new instance to a field moves those handlers onto the new control, and Friend
    ''' makes the fields reachable from anywhere in the assembly.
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
    ''' This is the standard WinForms CheckBox, not a library control, so it raises the usual
    ''' CheckedChanged and Click events.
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
    ''' <summary>
    ''' Label4, Button1 and pVerifPagamenti use unqualified type names, so they resolve through the
    ''' file's imports rather than naming BrariZa explicitly as the other labels do.
    ''' </summary>
    Friend WithEvents Label4 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents NoRegCont As BrariZa.iDatiText
    Friend WithEvents pVerifPagamenti As Button
    Friend WithEvents CkNoDescrScad As BrariZa.iDatiText

    ''' <summary>
    ''' Being a Date value type, DataR holds Date.MinValue until something assigns it.
    ''' </summary>
    Private DataR As Date
    ''' <summary>
    ''' This flag starts as False for each new form instance.
    ''' </summary>
    Private ByteFattXmlNelDB As Boolean
    ''' <summary>
    ''' Because the field is Shared, every instance of the form uses one logger. That logger is read
    ''' from Utility.LOGGERINIT.myLogger once, when the class's shared fields are initialized, so a
    ''' later change to that source is not reflected here.
    ''' </summary>
    Private Shared mylogger As Extensions.Logger = Utility.LOGGERINIT.myLogger

End Class
