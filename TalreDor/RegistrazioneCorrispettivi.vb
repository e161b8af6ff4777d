' Declares the designer-managed part of a Windows Forms form: one WithEvents field for each
' control on the form, followed by a few form-level state fields. Most controls are input, combo,
' frame, label and button controls from the BrariZa namespace, with a few standard CheckBox, Panel
' and Label controls. Because the class is Partial, every field here is shared with all other
' parts of the same class. The WithEvents declarations let methods anywhere in the class bind to
' control events through Handles clauses. The designer rewrites these declarations whenever the
' form is edited visually.
Imports Microsoft.VisualBasic.FileIO
Imports Utility.Utils

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class RegistrazioneCorrispettivi
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' With WithEvents, assigning a new instance to one of these fields detaches Handles-bound
    ''' handlers from the old control and attaches them to the new one, so replacing a control by
    ''' assignment keeps its event wiring.
    ''' </summary>
    Friend WithEvents Articolo As BrariZa.iDatiText
    Friend WithEvents Data As BrariZa.iDatiText
    Friend WithEvents Descrizione As BrariZa.iDatiText
    Friend WithEvents CausaleArt As BrariZa.Rt
    Friend WithEvents Posi As BrariZa.iDatiText
    Friend WithEvents DescrizioneMov As BrariZa.iDatiText
    Friend WithEvents Anno As BrariZa.iDatiText
    Friend WithEvents Est As BrariZa.iDatiText
    Friend WithEvents NProt As BrariZa.iDatiText
    Friend WithEvents ContoInte As BrariZa.Rt
    Friend WithEvents DtDoc As BrariZa.iDatiText
    Friend WithEvents CodIva As BrariZa.Rt
    Friend WithEvents IvaInd As BrariZa.iDatiText
    Friend WithEvents Iva As BrariZa.iDatiText
    Friend WithEvents Imponibile As BrariZa.iDatiText
    Friend WithEvents TotLordo As BrariZa.iDatiText
    Friend WithEvents Pagamento As BrariZa.Rt
    Friend WithEvents ContoPagamento As BrariZa.Rt
    Friend WithEvents CausalePagamento As BrariZa.Rt
    Friend WithEvents DescrizionePagamento As BrariZa.iDatiText
    Friend WithEvents ArticoloPagamento As BrariZa.iDatiText
    Friend WithEvents ImpPagamento As BrariZa.iDatiText
    Friend WithEvents DataPagamento As BrariZa.iDatiText
    ''' <summary>
    ''' CKPagamento and CKRevChargeCosto are standard framework CheckBox controls, so their Checked
    ''' property and CheckedChanged event follow normal WinForms behaviour rather than the BrariZa
    ''' controls.
    ''' </summary>
    Friend WithEvents CKPagamento As System.Windows.Forms.CheckBox
    Friend WithEvents RitR1A As BrariZa.Rt
    Friend WithEvents RivaRevCharge As BrariZa.Rt
    Friend WithEvents CausaleArtRevCharge As BrariZa.Rt
    Friend WithEvents ArticoloRevChargeCosto As BrariZa.iDatiText
    Friend WithEvents DescrizioneRevCharge As BrariZa.iDatiText
    Friend WithEvents CKRevChargeCosto As System.Windows.Forms.CheckBox
    Friend WithEvents DataRevChargeAutofattura As BrariZa.iDatiText
    Friend WithEvents CFPInte As BrariZa.RtCombo
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents RIvaX As BrariZa.Rt
    Friend WithEvents ep As BrariZa.iDatiText
    Friend WithEvents Frame1 As BrariZa.Frame
    Friend WithEvents Frame3 As BrariZa.Frame
    Friend WithEvents PNuovo As BrariZa.Bottone
    Friend WithEvents PApri As BrariZa.Bottone
    Friend WithEvents Frame4 As BrariZa.Frame
    Friend WithEvents PNuovaRiga As BrariZa.Bottone
    Friend WithEvents PConfermaRiga As BrariZa.Bottone
    Friend WithEvents pEliminaRiga As BrariZa.Bottone
    Friend WithEvents FrameRigaIva As BrariZa.Frame
    Friend WithEvents FrameRevChargeCosto As BrariZa.Frame
    Friend WithEvents FramePagamento As BrariZa.Frame
    Friend WithEvents DescrizioneScad As BrariZa.iDatiText
    Friend WithEvents ImportoScad As BrariZa.iDatiText
    Friend WithEvents DataScad As BrariZa.iDatiText
    Friend WithEvents TipoScad As BrariZa.Rt
    Friend WithEvents PosiScad As BrariZa.iDatiText
    Friend WithEvents PercPag1 As BrariZa.iDatiText
    Friend WithEvents DtIncasso1 As BrariZa.iDatiText
    Friend WithEvents DiSc As BrariZa.iDatiText
    Friend WithEvents NSc As BrariZa.iDatiText
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As BrariZa.Label
    Friend WithEvents Quadro As BrariZa.Rt
    Friend WithEvents DocRiep As BrariZa.iDatiText
    Friend WithEvents AutoFat As BrariZa.iDatiText
    Friend WithEvents IvaNonEsp As BrariZa.iDatiText
    Friend WithEvents Noleggio As BrariZa.iDatiText
    Friend WithEvents OpRevCh As BrariZa.iDatiText
    Friend WithEvents McHelp7 As BrariZa.McHelp
    Friend WithEvents LabelDA As BrariZa.Label
    Friend WithEvents Label6 As BrariZa.Label
    Friend WithEvents ArcDoc1 As BrariZa.ArcDoc
    Friend WithEvents LabelNoElenco As System.Windows.Forms.Label
    Friend WithEvents McHelp8 As BrariZa.McHelp
    Friend WithEvents DtCorrisp As BrariZa.iDatiText
    Friend WithEvents Label9 As BrariZa.Label
    Friend WithEvents ObbligoTotFatDiControllo As BrariZa.iDatiText
    Friend WithEvents Mese As BrariZa.RtCombo
    Friend WithEvents InfoLicN1 As BrariZa.InfoLicN
    Friend WithEvents CodRipAcq As BrariZa.Rt

    ''' <summary>
    ''' A class-level Dim field is Private, and TipoRiva holds Nothing until some member assigns it.
    ''' </summary>
    Dim TipoRiva As String
    ''' <summary>
    ''' DataR and DtCorrispR start at DateTime.MinValue, so code that reads them before assignment
    ''' gets that value rather than an error.
    ''' </summary>
    Dim DataR As DateTime
    Dim DtCorrispR As DateTime

    ''' <summary>
    ''' Both flags start False and keep their value across events for as long as the form instance
    ''' exists, because they are form-scoped rather than local.
    ''' </summary>
    Dim ImpostaPagamentoPremuto As Boolean
    Dim ByteFattXmlNelDB As Boolean
End Class
