' Declares the designer-managed half of the zCodiciIva form: the cleanup override, the component
' container and the WithEvents fields holding its BrariZa and Windows Forms controls. Dispose
' first releases the container's components and then always hands off to the base Form, which
' tears down the window and its child controls. The fields are shared with the class's other
' partial declarations, so event handlers and logic elsewhere reach the controls through these
' names. The closing constants and the logger are class-level state, not controls.
Imports System.ComponentModel
Imports Extensions
Imports Utility

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class zCodiciIva
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure MyBase.Dispose still runs if disposing the component
        ' container throws, so the form's own resources are not left behind.
        Try
            ' Components are released only on an explicit Dispose (disposing True), not during
            ' finalization. The container stays Nothing when no component needing it was created,
            ' hence the null check.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form call disposes the window handle and the child controls in its Controls
            ' collection.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each field is declared WithEvents, so a method with a Handles clause naming one of these
    ''' fields stays attached to whatever control the field holds. Assigning a new control to a
    ''' field moves those handlers to the new instance.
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
    Friend WithEvents Ventilazione As BrariZa.iDatiText
    Friend WithEvents PercInd As BrariZa.iDatiText
    Friend WithEvents Perc As BrariZa.iDatiText
    Friend WithEvents CampoElenco As BrariZa.iDatiText
    Friend WithEvents Descrizione As BrariZa.iDatiText
    Friend WithEvents Predef As BrariZa.iDatiText
    Friend WithEvents TabControl1 As BrariZa.McTab
    Friend WithEvents TabInserimentoDati As BrariZa.McTabPage
    Friend WithEvents TabNuovoApri As BrariZa.McTabPage
    Friend WithEvents TabControlInserimentoDati As BrariZa.McTab
    Friend WithEvents TabDati1 As BrariZa.McTabPage
    Friend WithEvents Frame5 As BrariZa.Frame
    Friend WithEvents PConfermaStCodiva As BrariZa.Bottone
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents McHelp2 As BrariZa.McHelp
    Friend WithEvents PercCostoNonDed As BrariZa.iDatiText
    Friend WithEvents ContoCostiNonDed As BrariZa.Rt
    Friend WithEvents NoSpesom As BrariZa.iDatiText
    Friend WithEvents AV As BrariZa.iDatiText
    Friend WithEvents Natura As BrariZa.Rt
    Friend WithEvents pStampa As System.Windows.Forms.Button
    Friend WithEvents Deducibile As BrariZa.iDatiText
    Friend WithEvents Detraibile As BrariZa.iDatiText
    Friend WithEvents NoComunLiqIva As BrariZa.iDatiText
    Friend WithEvents LabelMultiLine2 As BrariZa.LabelMultiLine
    Friend WithEvents SplitPayCodRitA As BrariZa.Rt
    Friend WithEvents LabelMultiLine1 As BrariZa.LabelMultiLine
    Friend WithEvents Frame6 As BrariZa.Frame
    Friend WithEvents GrigliaRighi_r As BrariZa.GrigliaX
    Friend WithEvents LabelMultiLine3 As BrariZa.LabelMultiLine
    Friend WithEvents Note As BrariZa.iDatiText
    Friend WithEvents pDuplica As System.Windows.Forms.Button
    Friend WithEvents btnVisualizza As System.Windows.Forms.Button
    Friend WithEvents Bollo As BrariZa.iDatiText
    Friend WithEvents Frame2 As BrariZa.Frame
    Friend WithEvents Frame9 As BrariZa.Frame
    Friend WithEvents pConfermaImportazione As System.Windows.Forms.Button
    Friend WithEvents OptImportazDefinitiva As System.Windows.Forms.RadioButton
    Friend WithEvents AdeguoCodiciIvaX As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As BrariZa.Label
    Friend WithEvents OptImportazSimulata As System.Windows.Forms.RadioButton
    Friend WithEvents ListDitteX As System.Windows.Forms.ListBox
    Friend WithEvents LabelMultiLine4 As BrariZa.LabelMultiLine
    Friend WithEvents AnnoX As BrariZa.Rt
    Friend WithEvents AcqVend As BrariZa.Rt
    Friend WithEvents ApreRighi As System.Windows.Forms.Button
    Friend WithEvents Refresh As System.Windows.Forms.Button
    Friend WithEvents MarcaDaBollo As BrariZa.iDatiText
    Friend WithEvents SpBollo As BrariZa.Rt
    Friend WithEvents AnnoRighi As BrariZa.Rt
    Friend WithEvents TuttiGliAnnoRighi As BrariZa.iDatiText
    Friend WithEvents Frame4 As BrariZa.Frame
    Friend WithEvents ListDitteY As System.Windows.Forms.ListBox
    Friend WithEvents AnnoY As BrariZa.Rt
    Friend WithEvents pImportaCodiceIva As System.Windows.Forms.Button
    Friend WithEvents Label2 As BrariZa.Label
    Friend WithEvents AnnoZ As BrariZa.Rt
    Friend WithEvents ImportSingoloCodice As BrariZa.iDatiText
    Friend WithEvents PredefPerImportXml As BrariZa.iDatiText
    Friend WithEvents PredefPerImportXmlRicevute As BrariZa.iDatiText

    ''' <summary>
    ''' A Const without an access modifier is Private, so these two strings are fixed at compile
    ''' time and visible only inside zCodiciIva, across all its partial declarations.
    ''' </summary>
    Const Tabe As String = "CodiciIva"
    Const Scritta As String = "CODICE IVA"
    ''' <summary>
    ''' Shared means one logger reference is held for every instance of the form. It is read from
    ''' LOGGERINIT.myLogger once, when the class is initialized, so a later reassignment of that
    ''' member is not seen here.
    ''' </summary>
    Private Shared myLogger As Logger = LOGGERINIT.myLogger
End Class
