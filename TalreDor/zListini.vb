' Declares the designer-managed half of the zListini Windows Forms form: the controls it hosts,
' the container that owns its non-visual components, and a few form-level fields. Controls are
' held in WithEvents fields, so any handler declared with a Handles clause attaches to whichever
' instance is currently assigned to that field. Disposal releases the component container first
' and then the base form. One logger is shared by every instance of the form.
Imports BrariZa
Imports Extensions
Imports SelriTix
Imports CGEPCMsg
Imports WincogeGenPag
Imports ConfrDb
Imports Renci.SshNet

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class zListini
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally guarantees the base form is disposed even if disposing the component
        ' container throws.
        Try
            ' When disposing is False the call comes from finalization, so managed components are
            ' left alone. The components field stays Nothing if no component was ever placed in
            ' the container, and AndAlso stops before dereferencing it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs last so the form's own handle and child controls are released after the
            ' components they may still reference.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because every control field is WithEvents, assigning a new instance to a field detaches the
    ''' Handles-bound handlers from the old instance and attaches them to the new one.
    ''' </summary>
    Friend WithEvents Rt1 As BrariZa.Rt
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents Frame1 As BrariZa.Frame
    Friend WithEvents Frame3 As BrariZa.Frame
    Friend WithEvents PApri As BrariZa.Bottone
    Friend WithEvents Frame4 As BrariZa.Frame
    Friend WithEvents Frame99 As BrariZa.Frame
    Friend WithEvents PConferma As BrariZa.Bottone
    Friend WithEvents PElimina As BrariZa.Bottone
    Friend WithEvents Fisso As BrariZa.iDatiText
    Friend WithEvents Cod As BrariZa.iDatiText
    Friend WithEvents CFPX As BrariZa.RtCombo
    Friend WithEvents Descrizione As BrariZa.iDatiText
    Friend WithEvents TabControl1 As BrariZa.McTab
    Friend WithEvents TabInserimentoDati As BrariZa.McTabPage
    Friend WithEvents TabNuovoApri As BrariZa.McTabPage
    Friend WithEvents TabControlInserimentoDati As BrariZa.McTab
    Friend WithEvents TabDati1 As BrariZa.McTabPage
    Friend WithEvents TabDati2 As BrariZa.McTabPage
    Friend WithEvents PNuovo As BrariZa.Bottone
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents McHelp2 As BrariZa.McHelp
    Friend WithEvents ArcDoc1 As BrariZa.ArcDoc
    Friend WithEvents McTabPage1 As BrariZa.McTabPage
    Friend WithEvents FrameRigaX As BrariZa.Frame
    Friend WithEvents pEliminaRigaX As BrariZa.Bottone
    Friend WithEvents PConfermaRigaX As BrariZa.Bottone
    Friend WithEvents Posi As BrariZa.iDatiText
    Friend WithEvents GrigliaRigheX As BrariZa.GrigliaX
    Friend WithEvents PNuovaRigaX As BrariZa.Bottone
    Friend WithEvents CFP As BrariZa.RtCombo
    Friend WithEvents Predef As BrariZa.iDatiText
    Friend WithEvents CodiceRiga As BrariZa.Rt
    Friend WithEvents CodPrCli As BrariZa.iDatiText
    Friend WithEvents Prezzo As BrariZa.iDatiText
    Friend WithEvents Sc2 As BrariZa.iDatiText
    Friend WithEvents Sc1 As BrariZa.iDatiText
    Friend WithEvents DescrizioneRiga As BrariZa.iDatiText
    Friend WithEvents LabelDescr As BrariZa.LabelMultiLine
    Friend WithEvents Label1 As BrariZa.Label
    Friend WithEvents Provv As BrariZa.iDatiText
    Friend WithEvents Label2 As BrariZa.Label
    Friend WithEvents Label3 As BrariZa.Label
    Friend WithEvents IvaInclusa As BrariZa.iDatiText
    Friend WithEvents btnVisualizza As System.Windows.Forms.Button
    Friend WithEvents Sc3 As BrariZa.iDatiText
    Friend WithEvents DtAgg As BrariZa.iDatiText
    Friend WithEvents Label4 As BrariZa.Label
    Friend WithEvents GrigliaSoggettiConListino As BrariZa.GrigliaX
    Friend WithEvents Soggetto As BrariZa.Rt
    Friend WithEvents PrPrec As BrariZa.iDatiText
    Friend WithEvents FrameVariazPrezzi As BrariZa.Frame
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents pVariazionePrezzi As System.Windows.Forms.Button
    Friend WithEvents pConfermaVariazPrezzi As System.Windows.Forms.Button
    Friend WithEvents Perc As BrariZa.iDatiText
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents LabelMultiLine6 As BrariZa.LabelMultiLine
    Friend WithEvents pRipristina As System.Windows.Forms.Button
    Friend WithEvents CercaCodiceRiga As BrariZa.Rt
    Friend WithEvents pChiudiRiga As System.Windows.Forms.Button
    Friend WithEvents NoAggListinoDaDocumenti As BrariZa.iDatiText
    Friend WithEvents Label7 As BrariZa.Label
    Friend WithEvents Label11 As BrariZa.Label
    Friend WithEvents PanelPrPerQ As System.Windows.Forms.Panel
    ''' <summary>
    ''' Quantity fields Q01 to Q10 each pair with the PrezzoQ field of the same suffix. Declaration
    ''' order has no effect, so PrezzoQ08 sitting next to Q09 changes nothing.
    ''' </summary>
    Friend WithEvents Q06 As BrariZa.iDatiText
    Friend WithEvents PrezzoQ06 As BrariZa.iDatiText
    Friend WithEvents Q05 As BrariZa.iDatiText
    Friend WithEvents PrezzoQ05 As BrariZa.iDatiText
    Friend WithEvents Q04 As BrariZa.iDatiText
    Friend WithEvents PrezzoQ04 As BrariZa.iDatiText
    Friend WithEvents Q03 As BrariZa.iDatiText
    Friend WithEvents PrezzoQ03 As BrariZa.iDatiText
    Friend WithEvents Q02 As BrariZa.iDatiText
    Friend WithEvents PrezzoQ02 As BrariZa.iDatiText
    Friend WithEvents Q01 As BrariZa.iDatiText
    Friend WithEvents PrezzoQ01 As BrariZa.iDatiText
    Friend WithEvents Label8 As BrariZa.Label
    Friend WithEvents Label5 As BrariZa.Label
    Friend WithEvents PrPerQ As BrariZa.iDatiText
    Friend WithEvents Label6 As BrariZa.Label
    Friend WithEvents Q10 As BrariZa.iDatiText
    Friend WithEvents PrezzoQ10 As BrariZa.iDatiText
    Friend WithEvents Q09 As BrariZa.iDatiText
    Friend WithEvents PrezzoQ08 As BrariZa.iDatiText
    Friend WithEvents Q08 As BrariZa.iDatiText
    Friend WithEvents PrezzoQ09 As BrariZa.iDatiText
    Friend WithEvents Q07 As BrariZa.iDatiText
    Friend WithEvents PrezzoQ07 As BrariZa.iDatiText

#Region " Dichiarazioni "

    ''' <summary>
    ''' A class-level Dim is Private, so this field is visible only inside the form. It starts as
    ''' Nothing until code assigns it.
    ''' </summary>
    Dim Scritta As String
    ''' <summary>
    ''' Private like the field above, and False until something sets it.
    ''' </summary>
    Dim ByteFattXmlNelDB As Boolean

    ''' <summary>
    ''' Shared, so all instances of the form use one field. Its initializer runs once, when the type
    ''' is initialized, and stores whatever Utility.LOGGERINIT.myLogger holds at that moment. A
    ''' later reassignment of that member does not reach this field.
    ''' </summary>
    Private Shared mylogger As Extensions.Logger = Utility.LOGGERINIT.myLogger
#End Region

End Class
