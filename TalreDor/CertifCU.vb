' Declares the controls of the CertifCU form as fields, along with two private state fields and a
' shared logger, and releases the form's component container when the form is disposed. Each
' control field is Friend WithEvents, so any handler bound with a Handles clause is attached to
' whichever instance is currently assigned to the field.
Imports BrariZa
Imports Extensions
Imports MdbSQL
Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class CertifCU
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally ensures the base form is disposed even if disposing the component container
        ' throws.
        Try
            ' The container is touched only on explicit disposal, because when disposing is False
            ' the call comes from finalization and other managed objects may already be gone; it
            ' is Nothing when no component was ever added.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Assigning a new instance to any of these WithEvents fields detaches the Handles-bound
    ''' handlers from the old control and attaches them to the new one.
    ''' </summary>
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents AnnoX As BrariZa.Rt
    Friend WithEvents RIvaX As BrariZa.Rt
    Friend WithEvents CFP As BrariZa.RtCombo
    Friend WithEvents Conto As BrariZa.Rt
    Friend WithEvents AnchePagam As BrariZa.iDatiText
    Friend WithEvents SoloFattureSaldate As BrariZa.iDatiText
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents GrigliaMov As BrariZa.GrigliaX
    Friend WithEvents Frame1 As BrariZa.Frame
    Friend WithEvents ContoBancaCertifCU As BrariZa.Rt
    Friend WithEvents CausaleCertifCU As BrariZa.Rt
    Friend WithEvents TotRitenute As BrariZa.McTotali
    Friend WithEvents Descrizione As BrariZa.iDatiText
    Friend WithEvents Dt As BrariZa.iDatiText
    Friend WithEvents OptSoloRitenNONPagata As System.Windows.Forms.RadioButton
    Friend WithEvents OptSoloDaInserireInCU As System.Windows.Forms.RadioButton
    Friend WithEvents OptTutte As System.Windows.Forms.RadioButton
    Friend WithEvents PConfermaRegPag As System.Windows.Forms.Button
    Friend WithEvents Label2 As BrariZa.Label
    Friend WithEvents pEsportaXls As System.Windows.Forms.Button
    Friend WithEvents pStampa As System.Windows.Forms.Button
    Friend WithEvents OptCU As System.Windows.Forms.RadioButton
    Friend WithEvents OptF24 As System.Windows.Forms.RadioButton
    Friend WithEvents pAvanzate As System.Windows.Forms.Button
    Friend WithEvents PanelAvanzate As System.Windows.Forms.Panel
    Friend WithEvents pSelezionaTutto As System.Windows.Forms.Button
    Friend WithEvents pDeSelezionaTutto As System.Windows.Forms.Button
    Friend WithEvents CalcoloSoggRitPerDifferenza As BrariZa.iDatiText
    Friend WithEvents DaData As BrariZa.iDatiText
    Friend WithEvents AaData As BrariZa.iDatiText
    Friend WithEvents InfoLicN1 As BrariZa.InfoLicN
    Friend WithEvents OggettoTab As BrariZa.McTab
    Friend WithEvents TabCU As BrariZa.McTabPage
    Friend WithEvents LabelMultiLine3 As BrariZa.LabelMultiLine
    Friend WithEvents pConfermaCU As System.Windows.Forms.Button
    Friend WithEvents LabelMultiLine2 As BrariZa.LabelMultiLine
    Friend WithEvents TabF24 As BrariZa.McTabPage
    Friend WithEvents PAggiorna As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As BrariZa.Label
    Friend WithEvents LabelMultiLine1 As BrariZa.LabelMultiLine
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents PanelSelezionaTutto As System.Windows.Forms.Panel
    Friend WithEvents PAggiornaNew As System.Windows.Forms.Button

    ''' <summary>
    ''' Unassigned, this holds the Date default of midnight on 1 January of year 1.
    ''' </summary>
    Private DataR As Date
    ''' <summary>
    ''' Starts as Nothing rather than an empty string until something assigns it.
    ''' </summary>
    Private MessaggioErrore As String

    ''' <summary>
    ''' Shared, so all instances use one logger, read from Utility.LOGGERINIT.myLogger once when the
    ''' class is first initialized; later changes to that source are not seen here.
    ''' </summary>
    Private Shared myLogger As Extensions.Logger = Utility.LOGGERINIT.myLogger

End Class
