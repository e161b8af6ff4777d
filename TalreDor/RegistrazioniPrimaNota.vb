' Declares the designer-generated part of a Windows Forms form class. Its Dispose override
' releases the designer's components container before handing off to the base Form's disposal. The
' control fields are declared WithEvents, so any Handles clause in this class binds to the events
' of whatever instance each field currently holds. Two private instance fields and a shared logger
' round out the class state.
Imports MentalManager
Imports MdbSQL
Imports GeneralCls
Imports Utility
Imports BrariZa
Imports EngineXml
Imports Estrazioni
Imports System.Collections.Generic
Imports Utility.LineIO
Imports System.Windows.Forms
Imports Extensions


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class RegistrazioniPrimaNota
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes MyBase.Dispose run even if disposing the container throws, so the
        ' form's window handle and child controls are still released.
        Try
            ' Only an explicit Dispose call passes disposing as True, and the container is touched
            ' only then. AndAlso short-circuits, so a form whose container was never created skips
            ' the call instead of raising NullReferenceException.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The same flag is passed on, so the base Form decides for itself whether managed
            ' resources are released on this path.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' With WithEvents, assigning a new control to one of these fields moves every Handles-bound
    ''' handler from the old instance to the new one. Friend access exposes the controls to the rest
    ''' of the assembly.
    ''' </summary>
    Friend WithEvents Data As BrariZa.iDatiText
    Friend WithEvents Descrizione As BrariZa.iDatiText
    Friend WithEvents CausaleArt As BrariZa.Rt
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents Frame1 As BrariZa.Frame
    Friend WithEvents Frame3 As BrariZa.Frame
    Friend WithEvents PApri As BrariZa.Bottone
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
    Friend WithEvents FrameRigaMov As BrariZa.Frame
    Friend WithEvents ImpoDare As BrariZa.iDatiText
    Friend WithEvents Posi As BrariZa.iDatiText
    Friend WithEvents ImpoAvere As BrariZa.iDatiText
    Friend WithEvents pEliminaRiga As BrariZa.Bottone
    Friend WithEvents PConfermaRiga As BrariZa.Bottone
    Friend WithEvents ContoR1 As BrariZa.Rt
    Friend WithEvents cfpR1 As BrariZa.RtCombo
    Friend WithEvents DescrizioneMov As BrariZa.iDatiText
    Friend WithEvents CfpControp As BrariZa.RtCombo
    Friend WithEvents ContoControp As BrariZa.Rt
    Friend WithEvents FrameControp As BrariZa.Frame
    Friend WithEvents DiversiControp As BrariZa.iDatiText
    Friend WithEvents ContropAutomatiche As BrariZa.iDatiText
    Friend WithEvents NprotX As BrariZa.Rt
    Friend WithEvents nl As BrariZa.iDatiText
    Friend WithEvents ArticoloX As BrariZa.Rt
    Friend WithEvents TabControl1 As BrariZa.McTab
    Friend WithEvents TabNuovoApri As BrariZa.McTabPage
    Friend WithEvents TabInserimentoDati As BrariZa.McTabPage
    Friend WithEvents TabControlInserimentoDati As BrariZa.McTab
    Friend WithEvents TabDati1 As BrariZa.McTabPage
    Friend WithEvents Articolo As BrariZa.iDatiText
    Friend WithEvents Anno As BrariZa.iDatiText
    Friend WithEvents NProt As BrariZa.iDatiText
    Friend WithEvents Est As BrariZa.iDatiText
    Friend WithEvents GrigliaRigheMov As BrariZa.GrigliaX
    Friend WithEvents Label2 As BrariZa.Label
    Friend WithEvents Label1 As BrariZa.Label
    Friend WithEvents Frame2 As BrariZa.Frame
    Friend WithEvents Sbilancio As BrariZa.McTotali
    Friend WithEvents TotAvere As BrariZa.McTotali
    Friend WithEvents TotDare As BrariZa.McTotali
    Friend WithEvents AntFatt As BrariZa.iDatiText
    Friend WithEvents Ant As BrariZa.iDatiText
    ''' <summary>
    ''' This is a standard framework Button, unlike PConferma and the other BrariZa.Bottone fields.
    ''' Its Click and other events therefore carry the framework Button signatures.
    ''' </summary>
    Friend WithEvents InserisciSbilancio As System.Windows.Forms.Button
    Friend WithEvents NprotEst As BrariZa.iDatiText
    Friend WithEvents LabelDescrArt As BrariZa.LabelMultiLine
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents McHelp3 As BrariZa.McHelp
    Friend WithEvents McHelp2 As BrariZa.McHelp
    Friend WithEvents LabelCausale As BrariZa.LabelMultiLine
    Friend WithEvents LabelRegCorrelate As BrariZa.LabelMultiLine
    Friend WithEvents FrameRiprotocollo As BrariZa.Frame
    Friend WithEvents McHelp6 As BrariZa.McHelp
    Friend WithEvents PConfermaRiprot As BrariZa.Bottone
    Friend WithEvents RiprotAaNProt As BrariZa.Rt
    Friend WithEvents RiprotDaNProt As BrariZa.Rt
    Friend WithEvents ArcDoc1 As BrariZa.ArcDoc
    ''' <summary>
    ''' Button1 through Button7, pNuovo, pInserisciSaldo and ForzaAfrticolo are also plain framework
    ''' Buttons, so the same note applies to them.
    ''' </summary>
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents McHelp4 As BrariZa.McHelp
    Friend WithEvents InfoLicN1 As BrariZa.InfoLicN
    Friend WithEvents CdCR1 As BrariZa.Rt
    Friend WithEvents Label12 As BrariZa.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents pNuovo As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents SalvoRegistrazionePreimpostata As System.Windows.Forms.CheckBox
    Friend WithEvents pInserisciSaldo As System.Windows.Forms.Button
    Friend WithEvents ForzaAfrticolo As System.Windows.Forms.Button

    ''' <summary>
    ''' Dim at class level makes the field Private. It holds DateTime.MinValue until something
    ''' assigns it.
    ''' </summary>
    Dim DataR As DateTime
    ''' <summary>
    ''' Private like DataR, and False until assigned.
    ''' </summary>
    Dim ByteFattXmlNelDB As Boolean
    ''' <summary>
    ''' As a Shared field, it is read from Utility.LOGGERINIT.myLogger once, when the class's shared
    ''' fields are initialized. Every instance of the form then uses that same value.
    ''' </summary>
    Private Shared mylogger As Extensions.Logger = Utility.LOGGERINIT.myLogger
End Class
