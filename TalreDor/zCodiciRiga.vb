' Declares the designer-managed part of a Windows Forms window: each control is a Friend
' WithEvents field, so Handles clauses in any part of the partial class can bind to its events,
' and two constants and two private fields hold shared state. Because the class is Partial, these
' members are visible to every declaration of zCodiciRiga.
Imports MdbSQL
Imports GeneralCls
Imports BrariZa.Fun
Imports BrariZa.mcGriglia
Imports Mpu.Fun

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class zCodiciRiga
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Assigning a new instance to a WithEvents field detaches Handles-based event wiring from the
    ''' old control and attaches it to the new one.
    ''' </summary>
    Friend WithEvents Rt1 As BrariZa.Rt
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents Frame3 As BrariZa.Frame
    Friend WithEvents PNuovo As BrariZa.Bottone
    Friend WithEvents PApri As BrariZa.Bottone
    Friend WithEvents PConferma As BrariZa.Bottone
    Friend WithEvents PElimina As BrariZa.Bottone
    Friend WithEvents Cod As BrariZa.iDatiText
    Friend WithEvents Fisso As BrariZa.iDatiText
    Friend WithEvents Frame1 As BrariZa.Frame
    Friend WithEvents Descrizione As BrariZa.iDatiText
    Friend WithEvents Predef As BrariZa.iDatiText
    ''' <summary>
    ''' TabControl1 and TabControlInserimentoDati are two separate tab controls; their field types
    ''' alone do not fix which page hosts which.
    ''' </summary>
    Friend WithEvents TabControl1 As BrariZa.McTab
    Friend WithEvents TabInserimentoDati As BrariZa.McTabPage
    Friend WithEvents TabNuovoApri As BrariZa.McTabPage
    Friend WithEvents TabControlInserimentoDati As BrariZa.McTab
    Friend WithEvents TabDati1 As BrariZa.McTabPage
    Friend WithEvents Sc1 As BrariZa.iDatiText
    Friend WithEvents Prezzo As BrariZa.iDatiText
    Friend WithEvents Um As BrariZa.iDatiText
    Friend WithEvents CodIvaFatture As BrariZa.Rt
    Friend WithEvents CfpFatture As BrariZa.RtCombo
    Friend WithEvents ContropFatture As BrariZa.Rt
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents McHelp2 As BrariZa.McHelp
    Friend WithEvents Frame5 As BrariZa.Frame
    Friend WithEvents PConfermaStampaElenco As BrariZa.Bottone
    Friend WithEvents PrezzoCalcolatoInPerc As BrariZa.iDatiText
    Friend WithEvents ArcDoc1 As BrariZa.ArcDoc
    Friend WithEvents FrameImpostazioni As BrariZa.Frame
    Friend WithEvents PConfermaImpostazioni As BrariZa.Bottone
    Friend WithEvents DecP As BrariZa.iDatiText
    Friend WithEvents Provv As BrariZa.iDatiText
    Friend WithEvents GrigliaListini_r As BrariZa.GrigliaX
    Friend WithEvents GrigliaSoggettiConListino As BrariZa.GrigliaX
    Friend WithEvents FrameRigaList As BrariZa.Frame
    Friend WithEvents Label3 As BrariZa.Label
    Friend WithEvents Label4 As BrariZa.Label
    Friend WithEvents DescrizioneList As BrariZa.iDatiText
    Friend WithEvents Sc2List As BrariZa.iDatiText
    Friend WithEvents Sc1List As BrariZa.iDatiText
    Friend WithEvents PrezzoList As BrariZa.iDatiText
    Friend WithEvents CodPrCliList As BrariZa.iDatiText
    Friend WithEvents pEliminaRigaList As BrariZa.Bottone
    Friend WithEvents pConfermaRigaList As BrariZa.Bottone
    Friend WithEvents PosiList As BrariZa.iDatiText
    Friend WithEvents CodList As BrariZa.Rt
    ''' <summary>
    ''' Unlike the BrariZa.Bottone buttons, pChiudiRigaList and pNuovaiRigaList are plain
    ''' System.Windows.Forms.Button controls, so they expose only the standard Button members.
    ''' </summary>
    Friend WithEvents pChiudiRigaList As System.Windows.Forms.Button
    Friend WithEvents Label5 As BrariZa.Label
    Friend WithEvents pNuovaiRigaList As System.Windows.Forms.Button
    Friend WithEvents IvaInclusaList As BrariZa.iDatiText
    Friend WithEvents CategoriaMag As BrariZa.Rt
    Friend WithEvents TVCategoriaMag As System.Windows.Forms.TreeView
    Friend WithEvents Label6 As BrariZa.Label
    Friend WithEvents FrameList As BrariZa.Frame

    ''' <summary>
    ''' Const values are substituted at compile time wherever they are used within the class.
    ''' </summary>
    Private Const Tabe As String = "CodiciRiga"
    Private Const Scritta As String = "Codice"
    ''' <summary>
    ''' Calls through a variable typed as Object are late-bound and resolved only at run time, which
    ''' Visual Basic permits only with Option Strict Off.
    ''' </summary>
    Private mMdb As Object

    ''' <summary>
    ''' Starts as False until code in the class assigns it.
    ''' </summary>
    Private ByteFattXmlNelDB As Boolean

End Class
