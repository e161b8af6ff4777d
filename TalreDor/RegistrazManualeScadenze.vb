' Declares the controls of a Windows Forms window as WithEvents fields, plus a few per-instance
' state fields and one logger shared by the class. Dispose releases the designer's component
' container before handing off to the base Form. The controls include text inputs, combo boxes,
' buttons, frames, two grids, nested tab controls, labels, help and totals controls.
Imports System.Data.OleDb
Imports MdbSQL
Imports Mpu.MPU
Imports Mpu
Imports BrariZa
Imports GeneralCls
Imports Utility
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class RegistrazManualeScadenze
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if disposing the component container throws,
        ' so the window handle and child controls are still released.
        Try
            ' When disposing is False the call comes from finalization, where other managed
            ' objects must not be touched. The container is also Nothing if no component was ever
            ' registered in it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form disposal releases the native window and disposes the controls in its
            ' Controls collection.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets any method declared with Handles on these fields receive their events.
    ''' Assigning a different control to a field moves those handlers from the old control to the
    ''' new one, and assigning Nothing detaches them. Friend access exposes each control to the
    ''' whole assembly.
    ''' </summary>
    Friend WithEvents Data As BrariZa.iDatiText
    Friend WithEvents Descrizione As BrariZa.iDatiText
    Friend WithEvents CausaleArt As BrariZa.Rt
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
    Friend WithEvents NDoc As BrariZa.iDatiText
    Friend WithEvents DtDoc As BrariZa.iDatiText
    Friend WithEvents RIvaX As BrariZa.Rt
    Friend WithEvents PNuovaRiga As BrariZa.Bottone
    Friend WithEvents FrameTotali As BrariZa.Frame
    Friend WithEvents TotAvere As BrariZa.iDatiText
    Friend WithEvents Sbilancio As BrariZa.iDatiText
    Friend WithEvents TotDare As BrariZa.iDatiText
    Friend WithEvents ContropAutomatiche As BrariZa.iDatiText
    Friend WithEvents NprotX As BrariZa.Rt
    Friend WithEvents ArticoloX As BrariZa.Rt
    Friend WithEvents TabControl1 As BrariZa.McTab
    Friend WithEvents TabNuovoApri As BrariZa.McTabPage
    Friend WithEvents TabInserimentoDati As BrariZa.McTabPage
    Friend WithEvents TabControlInserimentoDati As BrariZa.McTab
    Friend WithEvents TabDati2 As BrariZa.McTabPage
    Friend WithEvents TabDati1 As BrariZa.McTabPage
    Friend WithEvents Articolo As BrariZa.iDatiText
    Friend WithEvents Anno As BrariZa.iDatiText
    Friend WithEvents NProt As BrariZa.iDatiText
    Friend WithEvents Est As BrariZa.iDatiText
    Friend WithEvents Pagamento As BrariZa.Rt
    Friend WithEvents pImpostaPagamento_e_scadenze As BrariZa.Bottone
    Friend WithEvents FrameRigaScad As BrariZa.Frame
    Friend WithEvents Saldo As BrariZa.iDatiText
    Friend WithEvents nlScad As BrariZa.iDatiText
    Friend WithEvents AP As BrariZa.RtCombo
    Friend WithEvents pEliminaRigaScad As BrariZa.Bottone
    Friend WithEvents TipoScad As BrariZa.Rt
    Friend WithEvents pConfermaRigaScad As BrariZa.Bottone
    Friend WithEvents PosiScad As BrariZa.iDatiText
    Friend WithEvents DescrizioneScad As BrariZa.iDatiText
    Friend WithEvents DataScad As BrariZa.iDatiText
    Friend WithEvents ImportoScad As BrariZa.iDatiText
    Friend WithEvents PNuovaRigaScad As BrariZa.Bottone
    Friend WithEvents CFPInte As BrariZa.RtCombo
    Friend WithEvents ContoInte As BrariZa.Rt
    Friend WithEvents ImportoPerScadenze As BrariZa.iDatiText
    Friend WithEvents APX As BrariZa.RtCombo
    Friend WithEvents Contropartita As BrariZa.Rt
    Friend WithEvents NoRegCont As BrariZa.iDatiText
    Friend WithEvents GrigliaRigheScad As BrariZa.GrigliaX
    Friend WithEvents GrigliaRigheMov As BrariZa.GrigliaX
    Friend WithEvents AutoScad As BrariZa.iDatiText
    Friend WithEvents LabelDescrArt As BrariZa.LabelMultiLine
    Friend WithEvents NprotEst As BrariZa.iDatiText
    Friend WithEvents LabelPagamenti As BrariZa.LabelMultiLine
    Friend WithEvents Frame6 As BrariZa.Frame
    Friend WithEvents TotDaPagare As BrariZa.McTotali
    Friend WithEvents TotScad As BrariZa.McTotali
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents McHelp3 As BrariZa.McHelp
    Friend WithEvents McHelp2 As BrariZa.McHelp
    Friend WithEvents ImportoTotale As BrariZa.iDatiText
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LabelRegCorrelate As BrariZa.LabelMultiLine
    Friend WithEvents DiSc As BrariZa.iDatiText
    Friend WithEvents NSc As BrariZa.iDatiText
    Friend WithEvents LabelDA As BrariZa.Label
    Friend WithEvents ArcDoc1 As BrariZa.ArcDoc
    Friend WithEvents InfoLicN1 As BrariZa.InfoLicN

    ''' <summary>
    ''' Holds DateTime.MinValue until something assigns it.
    ''' </summary>
    Dim DataR As DateTime
    ''' <summary>
    ''' Boolean fields start as False on each new instance of the form, independently of any other
    ''' open instance.
    ''' </summary>
    Dim ImpostaPagamentoPremuto As Boolean
    Dim ByteFattXmlNelDB As Boolean

    ''' <summary>
    ''' Shared, so every instance of the form uses one logger reference. LOGGERINIT.myLogger is
    ''' evaluated once, when the class's shared fields are initialized before first use, not each
    ''' time a form is created.
    ''' </summary>
    Private Shared mylogger As Extensions.Logger = LOGGERINIT.myLogger

End Class
