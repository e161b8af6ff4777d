' Declares the fields of a designer-generated Windows Forms form. First come the controls it lays
' out: input boxes, lookup and combo controls, frames, buttons, a tab page and total displays.
' After them come non-control fields that carry state from one event handler to the next. The
' controls fall into areas by name: document header, VAT line, payment, reverse charge with its
' XML self-invoice, pension contribution and receipts transfer. Because the class is Partial, it
' is merged at compile time with any other Partial declaration of RegistrazioniIva, and every
' field here is shared with that code.
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class RegistrazioniIva
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every control below is declared WithEvents. Any method of this class with a Handles clause
    ''' on one of them is attached when the field is assigned, and detached when the field is
    ''' replaced or set to Nothing. Renaming a field breaks those Handles clauses at compile time.
    ''' Friend scope lets other code in the same assembly read and replace these controls directly.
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
    Friend WithEvents TotPagamentoContestuale As BrariZa.McTotali
    Friend WithEvents Differenza As BrariZa.McTotali
    Friend WithEvents pChiudiRigaScad As BrariZa.Bottone
    Friend WithEvents CartellaImportazMassiva As System.Windows.Forms.TextBox
    Friend WithEvents Label1ImprotMassivaInCorso As BrariZa.Label
    Friend WithEvents NoCU As BrariZa.iDatiText
    Friend WithEvents LabelMultiLine1 As BrariZa.LabelMultiLine
    Friend WithEvents LabelRighi As System.Windows.Forms.Label
    Friend WithEvents TbDescrCodIva As System.Windows.Forms.TextBox
    Friend WithEvents QuadroRevChargeAutofattura As BrariZa.Rt
    Friend WithEvents NomeFileXmlRevChargeAutofattura As BrariZa.iDatiText
    Friend WithEvents StatoXmlRevChargeAutofattura As BrariZa.Rt
    Friend WithEvents PanelAutofatturaXml As System.Windows.Forms.Panel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents NDocRevChargeAutofattura As BrariZa.iDatiText
    Friend WithEvents DtDocRevChargeAutofattura As BrariZa.iDatiText
    Friend WithEvents McHelp10 As BrariZa.McHelp
    Friend WithEvents pCollegaTD16 As System.Windows.Forms.Button
    Friend WithEvents NomeFileXmlOriginaleRevChargeAutofattura As System.Windows.Forms.TextBox
    Friend WithEvents TmpNomeFileXmlOriginale As System.Windows.Forms.TextBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents pVisualizzaXmlRevChargeAutofattura As System.Windows.Forms.Button
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents xDtRic As BrariZa.iDatiText
    Friend WithEvents Label18 As BrariZa.Label
    Friend WithEvents CassaPrevR1 As BrariZa.iDatiText
    Friend WithEvents CassaPrevR3 As BrariZa.iDatiText
    Friend WithEvents CassaPrevR2 As BrariZa.iDatiText
    Friend WithEvents LabelMultiLine2 As BrariZa.LabelMultiLine
    Friend WithEvents LabelMultiLine3 As BrariZa.LabelMultiLine
    Friend WithEvents pChiudiRiga As System.Windows.Forms.Button
    Friend WithEvents pApreRegFatture As System.Windows.Forms.Button
    Friend WithEvents TabDati6 As BrariZa.McTabPage
    Friend WithEvents CkGiroCorrisp As System.Windows.Forms.CheckBox
    Friend WithEvents Frame2 As BrariZa.Frame
    Friend WithEvents Conto2GiroCorrisp As BrariZa.Rt
    Friend WithEvents Importo2GiroCorrisp As BrariZa.iDatiText
    Friend WithEvents DescrizioneGiroCorrisp As BrariZa.iDatiText
    Friend WithEvents nProtGiroCorrisp As BrariZa.iDatiText
    Friend WithEvents Conto1GiroCorrisp As BrariZa.Rt
    Friend WithEvents Importo1GiroCorrisp As BrariZa.iDatiText
    Friend WithEvents ArticoloGiroCorrisp As BrariZa.iDatiText
    Friend WithEvents CausaleGiroCorrisp As BrariZa.Rt
    Friend WithEvents TotGiroCorrisp As BrariZa.McTotali
    Friend WithEvents pImportazCorrisp As System.Windows.Forms.Button
    Friend WithEvents SbloccaNomeFileXml As System.Windows.Forms.Button

    ''' <summary>
    ''' This field is Friend, unlike the Private fields after it, so other code in the same assembly
    ''' can set it before or while the form is shown. As a String it holds Nothing until assigned,
    ''' not an empty string.
    ''' </summary>
    Friend TipoRiva As String
    Private RivaSplitPayment As Boolean ' In automatico mi dice se la registrazione è di tipo SplitPayment
    Private RivaRiservatoRevCharge As Boolean   ' In automatico mi dice se la registrazione è di tipo RiservatoRevCharge
    ''' <summary>
    ''' A Date field starts at the type's default of midnight, 1 January of year 1, until code
    ''' assigns it. In Visual Basic, comparing it with Nothing is true only while it still holds
    ''' that default.
    ''' </summary>
    Private DataR As Date
    Private ImpostaPagamentoPremuto As Boolean
    Private SpostaCartContabilizzate As Boolean ' Ad uso della prima nota, mi dice se l'utente ha l'ha già chiesto
    Private NonDataRegAuto As Boolean
    Private Partner As Integer
    ''' <summary>
    ''' These two Long fields, named first and last for mass import, both start at 0 until assigned.
    ''' Before any assignment they are therefore equal.
    ''' </summary>
    Private PrimaRegImportazMassiva As Long
    Private UltimaRegImportazMassiva As Long
    ''' <summary>
    ''' Like every Boolean field in this block, these start False. Whatever behaviour each one
    ''' switches on stays off until code in the form sets it to True.
    ''' </summary>
    Private UsoCodIvaPredefPerImportXml As Boolean
    Private UsoCodIvaPredefPerImportXmlRicevute As Boolean
    Private ByteFattXmlNelDB As Boolean
End Class
