' Holds the designer-managed part of a Windows Forms window: the control fields, a shared logger
' and the Dispose override. The eight tab-page fields, buttons, combo boxes, text inputs, grid,
' check boxes, panels and labels mostly come from the BrariZa library. They are declared without
' New, so each stays Nothing until it is assigned. Dispose releases the components container
' before handing off to the base Form.
Imports WnDataLayer
Imports System.Data.OleDb
Imports System.Exception
Imports MD = GeneralCls.MetodiDB
Imports System.Globalization.CultureInfo
Imports System.Globalization.NumberStyles
Imports BrariZa
Imports Utility

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ImportazioniDaCsv
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handler methods in any part of this partial class bind to these controls'
    ''' events through Handles clauses, and assigning a different control to a field moves those
    ''' handlers onto it.
    ''' </summary>
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents McTab1 As BrariZa.McTab
    Friend WithEvents McTabPage3 As BrariZa.McTabPage
    Friend WithEvents McTabPage2 As BrariZa.McTabPage
    Friend WithEvents McTabPage1 As BrariZa.McTabPage
    Friend WithEvents McTabPage4 As BrariZa.McTabPage
    Friend WithEvents McTabPage5 As BrariZa.McTabPage
    Friend WithEvents McTabPage6 As BrariZa.McTabPage
    Friend WithEvents FileCsv As BrariZa.iDatiText
    Friend WithEvents Sfoglia As BrariZa.Bottone
    Friend WithEvents pConfermaProdotti As BrariZa.Bottone
    Friend WithEvents LabelAvanzamento As System.Windows.Forms.Label
    Friend WithEvents pConfermaImportazCostoProdottiSolvonor As BrariZa.Bottone
    Friend WithEvents PImportaCliFor As BrariZa.Bottone
    Friend WithEvents PanelContiRiep As System.Windows.Forms.Panel
    Friend WithEvents ContoRiepCli As BrariZa.Rt
    Friend WithEvents ContoRiepFor As BrariZa.Rt
    Friend WithEvents McHelp15 As BrariZa.McHelp
    Friend WithEvents pImportaSaldi As BrariZa.Bottone
    Friend WithEvents Label1 As BrariZa.Label
    Friend WithEvents pConfermaCategorie As BrariZa.Bottone
    Friend WithEvents pConfermaVasrie As BrariZa.Bottone
    Friend WithEvents CodList As BrariZa.Rt
    Friend WithEvents Cfp As BrariZa.RtCombo
    Friend WithEvents pConfermaDatoPers1 As BrariZa.Bottone
    Friend WithEvents Bottone1 As BrariZa.Bottone
    Friend WithEvents CheckEscludoPrimaRiga As System.Windows.Forms.CheckBox
    Friend WithEvents pConfermaProdottiElrinix As BrariZa.Bottone
    Friend WithEvents pImportaCespiti As BrariZa.Bottone
    Friend WithEvents pElimCespiti As System.Windows.Forms.Button
    Friend WithEvents pImportaCategorieCespiti As BrariZa.Bottone
    Friend WithEvents pElimCategorieCespiti As System.Windows.Forms.Button
    Friend WithEvents apri As System.Windows.Forms.Button
    Friend WithEvents pCaricaRiconciliazione As System.Windows.Forms.Button
    Friend WithEvents CkAzzeroRicon As System.Windows.Forms.CheckBox
    Friend WithEvents NomeFileDaBanca As System.Windows.Forms.Label
    Friend WithEvents pSelezioneFile As System.Windows.Forms.Button
    Friend WithEvents McTabPage7 As BrariZa.McTabPage
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents DaRiga As BrariZa.iDatiText
    Friend WithEvents GrigliaX1 As BrariZa.GrigliaX
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As BrariZa.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As BrariZa.Label
    Friend WithEvents pImportaCespitiCalvelin As BrariZa.Bottone
    Friend WithEvents McTabPage8 As BrariZa.McTabPage
    Friend WithEvents ImportAnagraficheXls178547 As System.Windows.Forms.Button
    Friend WithEvents ImportListiniXls178547 As System.Windows.Forms.Button

    ''' <summary>
    ''' Shared, so every instance of the form writes through the same logger, read once from
    ''' Utility.LOGGERINIT when the class is first initialized.
    ''' </summary>
    Private Shared mylogger As Extensions.Logger = Utility.LOGGERINIT.myLogger

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Form disposal run even when disposing the container throws.
        Try
            ' The container is released only on an explicit Dispose call; when disposing is False,
            ' as on a finalizer path, managed objects are left alone, and a Nothing container is
            ' skipped.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
