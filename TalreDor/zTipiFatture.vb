' Declares the designer-managed part of a Windows Forms form: controls from the BrariZa library
' and standard WinForms, a few private settings fields, two string constants and the Dispose
' override. The controls are declared WithEvents so that handler methods can subscribe to their
' events through Handles clauses. Dispose releases the components container before letting the
' Form base class release its own resources.
Imports MdbSQL
Imports GeneralCls

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class zTipiFatture
    Inherits System.Windows.Forms.Form

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend scope lets code in the same assembly reach these controls directly, and WithEvents
    ''' makes assigning a new instance to a field move any Handles-bound handlers onto that new
    ''' instance.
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
    Friend WithEvents TabControl1 As BrariZa.McTab
    Friend WithEvents TabInserimentoDati As BrariZa.McTabPage
    Friend WithEvents TabNuovoApri As BrariZa.McTabPage
    Friend WithEvents TabControlInserimentoDati As BrariZa.McTab
    Friend WithEvents TabDati1 As BrariZa.McTabPage
    Friend WithEvents PrezziIvati As BrariZa.iDatiText
    Friend WithEvents DecQ As BrariZa.iDatiText
    Friend WithEvents DecP As BrariZa.iDatiText
    Friend WithEvents Copie As BrariZa.iDatiText
    Friend WithEvents Trasporto As BrariZa.Rt
    Friend WithEvents CauTrasp As BrariZa.Rt
    Friend WithEvents Porto As BrariZa.Rt
    Friend WithEvents Aspetto As BrariZa.Rt
    Friend WithEvents Vettore As BrariZa.Rt
    Friend WithEvents ImmagineIntestazione As BrariZa.iDatiText
    Friend WithEvents ComboImmagini As System.Windows.Forms.ComboBox
    Friend WithEvents DescrPerFat As BrariZa.iDatiText
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents McHelp2 As BrariZa.McHelp
    Friend WithEvents StTipoNum As BrariZa.iDatiText
    Friend WithEvents StScadPag As BrariZa.iDatiText
    Friend WithEvents NotaVar As BrariZa.RtCombo
    Friend WithEvents Cfp As BrariZa.RtCombo
    Friend WithEvents Conto As BrariZa.Rt
    Friend WithEvents CfpFatture As BrariZa.RtCombo
    Friend WithEvents ContropFatture As BrariZa.Rt
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Fatturo As BrariZa.iDatiText
    Friend WithEvents DdtConPrezzi As BrariZa.iDatiText
    Friend WithEvents Varie4 As BrariZa.iDatiText
    Friend WithEvents Varie3 As BrariZa.iDatiText
    Friend WithEvents McTabPage1 As BrariZa.McTabPage
    Friend WithEvents Frame7 As BrariZa.Frame
    Friend WithEvents RiferimPerFatturazione As BrariZa.iDatiText
    Friend WithEvents ModelloStampa As BrariZa.Rt
    Friend WithEvents Riva As BrariZa.Rt
    Friend WithEvents TipoStampa As BrariZa.Rt
    Friend WithEvents CS As BrariZa.RtCombo
    Friend WithEvents NoVal As BrariZa.iDatiText
    Friend WithEvents TipoLogiaDoc As BrariZa.Rt
    Friend WithEvents CodIvaFatture As BrariZa.Rt
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents McHelp3 As BrariZa.McHelp
    Friend WithEvents pImmaginePsuTutti As System.Windows.Forms.Button
    Friend WithEvents SiCdC As BrariZa.iDatiText
    Friend WithEvents SegnaDdtFatt As BrariZa.iDatiText
    Friend WithEvents QuantResiInVarieUmx As BrariZa.iDatiText
    Friend WithEvents McTabPage2 As BrariZa.McTabPage
    Friend WithEvents Frame10 As BrariZa.Frame
    Friend WithEvents ComboImmagini2 As System.Windows.Forms.ComboBox
    Friend WithEvents ImmagineIntestazione2 As BrariZa.iDatiText
    Friend WithEvents TipoStampa2 As BrariZa.Rt
    Friend WithEvents ModelloStampa2 As BrariZa.Rt
    Friend WithEvents LabelMultiLine2 As BrariZa.LabelMultiLine
    Friend WithEvents ComboImmagini3 As System.Windows.Forms.ComboBox
    Friend WithEvents ImmagineIntestazione3 As BrariZa.iDatiText
    Friend WithEvents TipoStampa3 As BrariZa.Rt
    Friend WithEvents ModelloStampa3 As BrariZa.Rt

    ''' <summary>
    ''' Fixed at compile time, so its value cannot be changed while the form runs.
    ''' </summary>
    Private Const Tabe As String = "TipiFatture"
    ''' <summary>
    ''' Caption text meaning a document type for invoices, delivery notes, orders and warehouse
    ''' movements.
    ''' </summary>
    Private Const Scritta As String = "Tipo documento per Fatture, ddt, ordini e movimentazione magazzino"

    ''' <summary>
    ''' A Boolean field starts as False until the class assigns it.
    ''' </summary>
    Private ByteFilesImmaginiNelDb As Boolean


    Private Magazzini As Boolean
    ''' <summary>
    ''' Starts as Nothing, not as an empty string, until it is assigned.
    ''' </summary>
    Private UtenteFunzioniPersonalizzate As String

    ''' <summary>
    ''' The debugger steps over this method by default.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base Form disposal runs even if disposing the container
        ' throws.
        Try
            ' When disposing is False the call comes from finalization, so managed children are
            ' left alone, and components stays Nothing if no container was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
