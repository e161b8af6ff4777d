' Holds the designer-side declarations of a Windows Forms window: its controls, declared
' WithEvents so event handlers can bind to them, and the per-form working state (flags, database
' helpers, two recordsets and a filter string). The constructor builds the controls through
' InitializeComponent, and Dispose releases the component container before the base form.
Imports GeneralCls
Imports Docs
Imports NuoveCollezioniGen
Imports Pulsanti
Imports System.Windows.Forms
Imports Utility
Imports Extensions
Imports WincogeXml
Imports MdbSQL

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class zOrdiniSettimanali
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label10 As BrariZa.Label
    Friend WithEvents CercaOrdSett As BrariZa.Rt
    Friend WithEvents LabelUm As BrariZa.Label
    Friend WithEvents Frame2 As BrariZa.Frame
    Friend WithEvents pConfermaCreazDdt As BrariZa.Bottone
    Friend WithEvents LabelMultiLine1 As BrariZa.LabelMultiLine
    Friend WithEvents LabelMultiLine2 As BrariZa.LabelMultiLine
    Friend WithEvents Frame5 As BrariZa.Frame
    Friend WithEvents pAzzeroTemporaneo As BrariZa.Bottone
    Friend WithEvents pAttivoTemporaneo As BrariZa.Bottone
    Friend WithEvents GrigliaOrdSet_r As BrariZa.GrigliaX
    Friend WithEvents pEsportaCsv As System.Windows.Forms.Button
    Friend WithEvents Frame6 As BrariZa.Frame
    Friend WithEvents pVisualizza As System.Windows.Forms.Button
    Friend WithEvents pDisAttivoTemporaneo As BrariZa.Bottone
    Friend WithEvents NGiorno As BrariZa.RtCombo
    Friend WithEvents ChiusoAal As BrariZa.iDatiText
    Friend WithEvents ChiusoDal As BrariZa.iDatiText
    Friend WithEvents pAzzeraChiusoDalAal As System.Windows.Forms.Button

    ''' <summary>
    ''' Shared, so every instance of the form writes through the one logger read from LOGGERINIT
    ''' when the class is first initialized.
    ''' </summary>
    Private Shared mylogger As Logger = LOGGERINIT.myLogger

    Dim NuovoDoc     As Boolean = False
    Dim NuovaRiga   As Boolean = False

    Dim EN As New Mengine
    Dim db As New Mdb
    Dim Ge As New GeneralCls.GeneralCls
    Dim TaInte As New Recordset("TaInte")

    Dim TaRigheX As New Recordset("TaRigheX")
    Dim Wherexxx As String = ""

    Dim ByteFattXmlNelDB As Boolean

    ''' <summary>
    ''' Field initializers, including the Recordset objects, run before this body, so they exist
    ''' before any control is created.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally guarantees the base form is disposed even if disposing the components throws.
        Try
            ' Components are released only on an explicit Dispose call, not from finalization, and
            ' only if the container was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
