' Holds the designer-side half of a Windows Forms form. It declares the form's controls as Friend
' WithEvents fields, so that Handles clauses can bind to their events. It also overrides Dispose
' to release the component container before the base form. Private fields carry the form's own
' state, and one logger is shared by every instance.
Imports MdbSQL
Imports GeneralCls
Imports Microsoft.VisualBasic.FileIO
Imports Base64
Imports Newtonsoft.Json.Linq
Imports System.Web.Script.Serialization

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class StRegistriIvaN
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Stays Nothing until a container is assigned, which is why Dispose tests it before calling
    ''' Dispose on it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base Form release its handle and child controls even if disposing the
        ' container throws.
        Try
            ' The container is released only when disposing is True, meaning Dispose was called
            ' explicitly. When the object is finalized, other managed objects may already be gone
            ' and must not be touched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new instance to one moves any Handles-bound
    ''' handlers to that instance. Setting one to Nothing detaches them.
    ''' </summary>
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents AnnoX As BrariZa.Rt
    Friend WithEvents Conferma As BrariZa.Bottone
    Friend WithEvents DaNprot As BrariZa.iDatiText
    Friend WithEvents DaEst As BrariZa.iDatiText
    Friend WithEvents AaNprot As BrariZa.iDatiText
    Friend WithEvents AaEst As BrariZa.iDatiText
    Friend WithEvents MeseTrim As BrariZa.RtCombo
    Friend WithEvents FrameForzaturaProt As BrariZa.Frame
    Friend WithEvents GrigliaRiva As BrariZa.GrigliaX
    Friend WithEvents ConfermaDaNprotAaNprot As BrariZa.Bottone
    Friend WithEvents FrameMeseTrim As BrariZa.Frame
    Friend WithEvents FrameForzImporti As BrariZa.Frame
    Friend WithEvents ConfermaForzImporti As BrariZa.Bottone
    Friend WithEvents DescrizioneAltroImporto As BrariZa.iDatiText
    Friend WithEvents AltroImporto As BrariZa.iDatiText
    Friend WithEvents GrigliaAltriImporti As BrariZa.GrigliaX
    Friend WithEvents CodAltroImporto As BrariZa.iDatiText
    Friend WithEvents VentilFinoADt As BrariZa.iDatiText
    Friend WithEvents PercProRata As BrariZa.iDatiText
    Friend WithEvents PercInteressi As BrariZa.iDatiText
    Friend WithEvents NPrimaPag As BrariZa.iDatiText
    Friend WithEvents SoloTotali As BrariZa.iDatiText
    Friend WithEvents StampoIndirizzo As BrariZa.iDatiText
    Friend WithEvents Label1 As BrariZa.Label
    Friend WithEvents IdReg As BrariZa.iDatiText
    Friend WithEvents Riva As BrariZa.Rt
    Friend WithEvents IdImp As BrariZa.iDatiText
    Friend WithEvents CausaleErario As BrariZa.Rt
    Friend WithEvents ContoErario As BrariZa.Rt
    Friend WithEvents ContoInteressi As BrariZa.Rt
    Friend WithEvents PEliminaLiquidazionePeriodo As BrariZa.Bottone
    Friend WithEvents FrameConti As BrariZa.Frame
    Friend WithEvents Wizard1 As BrariZa.Wizard
    Friend WithEvents WizardPage1 As BrariZa.WizardPage
    Friend WithEvents WizardPage2 As BrariZa.WizardPage
    Friend WithEvents WizardPage3 As BrariZa.WizardPage
    Friend WithEvents Avanti0 As BrariZa.Bottone
    Friend WithEvents Avanti1 As BrariZa.Bottone
    Friend WithEvents Indietro1 As BrariZa.Bottone
    Friend WithEvents Indietro2 As BrariZa.Bottone
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents McHelp4 As BrariZa.McHelp
    Friend WithEvents McHelp3 As BrariZa.McHelp
    Friend WithEvents McHelp2 As BrariZa.McHelp
    Friend WithEvents Frame1 As BrariZa.Frame
    Friend WithEvents FrameAltriImporti As BrariZa.Frame
    Friend WithEvents Frame2 As BrariZa.Frame
    Friend WithEvents FrameNprimaPag As BrariZa.Frame
    Friend WithEvents ChiudiForzImporti As BrariZa.Bottone
    Friend WithEvents AnchePagam As BrariZa.iDatiText
    Friend WithEvents TotPerControp As BrariZa.iDatiText
    Friend WithEvents NonCreoRegCont As BrariZa.iDatiText
    Friend WithEvents ContoIvaProRata As BrariZa.Rt
    Friend WithEvents LabelTotaliAnno As BrariZa.Label
    Friend WithEvents SoloTotaliCorrispettivi As BrariZa.iDatiText
    ''' <summary>
    ''' Unlike the BrariZa controls around it, this one is the standard WinForms CheckBox, so only
    ''' its stock properties and events apply.
    ''' </summary>
    Friend WithEvents RivaSingoli As Windows.Forms.CheckBox
    Friend WithEvents DaPagLiq As BrariZa.iDatiText
    Friend WithEvents Label2 As BrariZa.Label
    Friend WithEvents ProRata As BrariZa.iDatiText
    Friend WithEvents StampoDtRic As BrariZa.iDatiText
    Friend WithEvents StPerAccontoIva As BrariZa.iDatiText

    ''' <summary>
    ''' Like the fields below, these start at their type defaults until assigned: 0 for Integer,
    ''' False for Boolean and Nothing for String.
    ''' </summary>
    Private DaMese As Integer
    Private AaMese As Integer
    Private GiaStampato As Boolean
    Private DescrMeseTrim As String
    Private NoDef As Boolean
    Private NSezioni As Integer
    Private CodAttivitaDitta As String
    Private CodFiscDitta As String
    Private UtenteFunzioniPersonalizzate As String
    Private CartellaCsv As String
    ''' <summary>
    ''' The Shared initializer runs once, before the class is first used, so every form instance
    ''' writes through the same logger object.
    ''' </summary>
    Private Shared mylogger As Extensions.Logger = Utility.LOGGERINIT.myLogger
End Class
