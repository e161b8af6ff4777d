' Declares, as one part of a partial and designer-generated Windows Forms user control, the child
' controls it hosts and the table, row, flag and string fields that hold its working state.
Imports GeneralCls

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ComunFattureDll
    Inherits System.Windows.Forms.UserControl

    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Declared WithEvents so that methods can bind to these controls' events with Handles clauses,
    ''' and assigning a new instance to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents ImponibileImporto4 As ComunicazioniAEdll.iDatiX
    Friend WithEvents Imposta4 As ComunicazioniAEdll.iDatiX
    Friend WithEvents LabelIstruzioniCSV As System.Windows.Forms.Label
    Friend WithEvents FrameAnnullamento As BrariZa.Frame
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents pAnnuallamento As System.Windows.Forms.Button
    Friend WithEvents DirectorySearcher1 As System.DirectoryServices.DirectorySearcher
    ''' <summary>
    ''' These two use BrariZa.iDatiText, unlike the other data fields, which are iDatiX.
    ''' </summary>
    Friend WithEvents IdFileAnnullamento As BrariZa.iDatiText
    Friend WithEvents PivaAnnullamento As BrariZa.iDatiText
    Friend WithEvents Descrizione As ComunicazioniAEdll.iDatiX
    Friend WithEvents GrdFiles As System.Windows.Forms.DataGridView
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents pNuovaRiga As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label

    Dim Ds As DataSet
    Dim TaInte As DataTable
    Dim TaRighe As DataTable
    Dim DataRowR As DataRow
    Dim DataRowI As DataRow
    ''' <summary>
    ''' Both flags start as False, because Visual Basic sets Boolean fields to False until they are
    ''' assigned.
    ''' </summary>
    Dim NuovoDoc As Boolean
    Dim NuovaRiga As Boolean
    ''' <summary>
    ''' Holds Nothing until it is assigned, so any code that reads it must allow for that.
    ''' </summary>
    Dim EstensioneDTEDTR As String
    Dim Fi As System.IO.StreamWriter
End Class
