' Declares the controls of a Windows Forms window as one part of a partial class, along with a
' single Boolean field. Every control field is declared WithEvents, so event handlers written with
' Handles clauses in the class's other part attach to whatever instance is assigned to the field.
' Each field stays Nothing until code elsewhere creates the control and assigns it.
Imports MdbSQL
Imports GeneralCls
Imports Extensions
Imports WincogeXml

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ImpostazioniVarie
    Inherits System.Windows.Forms.Form

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes these controls reachable from any code in the same assembly, not only from this
    ''' form. With WithEvents, assigning a new instance to a field detaches the Handles-bound
    ''' handlers from the old instance and attaches them to the new one.
    ''' </summary>
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents AnnoX As BrariZa.Rt
    Friend WithEvents PSalvaImpostazioni As BrariZa.Bottone
    Friend WithEvents Frame2 As BrariZa.Frame
    ''' <summary>
    ''' RadioButtons uncheck each other automatically only when they share a parent container. Which
    ''' options exclude each other therefore depends on the parent each one is placed in, not on the
    ''' order of these declarations.
    ''' </summary>
    Friend WithEvents OptMensile As System.Windows.Forms.RadioButton
    Friend WithEvents OptTrimestrale As System.Windows.Forms.RadioButton
    Friend WithEvents PEliminaRegistrazioniContabili As BrariZa.Bottone
    Friend WithEvents Frame3 As BrariZa.Frame
    Friend WithEvents AnnoPredef As BrariZa.iDatiText
    Friend WithEvents McTab1 As BrariZa.McTab
    Friend WithEvents McTabPage3 As BrariZa.McTabPage
    Friend WithEvents McTabPage2 As BrariZa.McTabPage
    Friend WithEvents McTabPage1 As BrariZa.McTabPage
    Friend WithEvents McTabPage4 As BrariZa.McTabPage
    Friend WithEvents McTabPage5 As BrariZa.McTabPage
    Friend WithEvents McTabPage6 As BrariZa.McTabPage
    Friend WithEvents DatiDitta As BrariZa.iDatiText
    Friend WithEvents Frame4 As BrariZa.Frame
    Friend WithEvents PeliminaDitta As BrariZa.Bottone
    Friend WithEvents CodFisc As BrariZa.iDatiText
    Friend WithEvents Piva As BrariZa.iDatiText
    Friend WithEvents Frame1 As BrariZa.Frame
    Friend WithEvents AnnoY As BrariZa.Rt
    Friend WithEvents PEliminaTutteLeLiquidazioni As BrariZa.Bottone
    Friend WithEvents Frame5 As BrariZa.Frame
    Friend WithEvents AnnoZ As BrariZa.Rt
    Friend WithEvents PEliminaAnno As BrariZa.Bottone
    Friend WithEvents McHelp2 As BrariZa.McHelp
    Friend WithEvents McHelp3 As BrariZa.McHelp
    Friend WithEvents Frame6 As BrariZa.Frame
    ''' <summary>
    ''' P1, P2 and P3 are standard PictureBoxes, and assigning a new Image to a PictureBox does not
    ''' dispose the image it replaces.
    ''' </summary>
    Friend WithEvents P1 As System.Windows.Forms.PictureBox
    Friend WithEvents PSalvaIntestazDocumenti As BrariZa.Bottone
    ''' <summary>
    ''' AggiornaAnteprima, like the other System.Windows.Forms.Button fields further down, is a
    ''' standard button, so its handlers bind to the standard Click event.
    ''' </summary>
    Friend WithEvents AggiornaAnteprima As System.Windows.Forms.Button
    Friend WithEvents CodFiscInt As BrariZa.iDatiText
    Friend WithEvents PivaInt As BrariZa.iDatiText
    Friend WithEvents DatiDittaInt As BrariZa.iDatiText
    Friend WithEvents AltroInt As BrariZa.iDatiText
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Frame8 As BrariZa.Frame
    Friend WithEvents Frame7 As BrariZa.Frame
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As BrariZa.Label
    ''' <summary>
    ''' This pair and the OptRivaUnico/OptRivaSingoli pair keep separate selections only if each
    ''' pair sits in a different parent container, such as one of the Panel fields declared nearby.
    ''' </summary>
    Friend WithEvents OptOrdinaria As System.Windows.Forms.RadioButton
    Friend WithEvents OptSemplificata As System.Windows.Forms.RadioButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents UgualeAnnoSolare As BrariZa.iDatiText
    Friend WithEvents Label4 As BrariZa.Label
    Friend WithEvents OptRivaUnico As System.Windows.Forms.RadioButton
    Friend WithEvents OptRivaSingoli As System.Windows.Forms.RadioButton
    Friend WithEvents PanelWeldefen As System.Windows.Forms.Panel
    Friend WithEvents pInserisciNuovaImm As System.Windows.Forms.Button
    ''' <summary>
    ''' TabControlImmagini is a standard TabControl, while McTab1 and McTab2 are BrariZa.McTab.
    ''' The two kinds are not interchangeable, and Tab0 and Tab1 belong to the standard one.
    ''' </summary>
    Friend WithEvents TabControlImmagini As System.Windows.Forms.TabControl
    ''' <summary>
    ''' A TabPage is shown only after it is added to a TabControl's TabPages collection, and
    ''' declaring it here does not place it anywhere.
    ''' </summary>
    Friend WithEvents Tab0 As System.Windows.Forms.TabPage
    Friend WithEvents LabelID As BrariZa.Label
    Friend WithEvents pEliminaImmagine As System.Windows.Forms.Button
    Friend WithEvents P2 As System.Windows.Forms.PictureBox
    Friend WithEvents pScaricaImmagine As System.Windows.Forms.Button
    Friend WithEvents LabelPathCompleto As BrariZa.Label
    Friend WithEvents LabelNomeFile As BrariZa.Label
    Friend WithEvents Tab1 As System.Windows.Forms.TabPage
    Friend WithEvents pCreaImm As System.Windows.Forms.Button
    Friend WithEvents DatiDittaIntXX As BrariZa.iDatiText
    Friend WithEvents CodFiscIntXX As BrariZa.iDatiText
    Friend WithEvents PivaIntXX As BrariZa.iDatiText
    Friend WithEvents AltroIntXX As BrariZa.iDatiText
    Friend WithEvents P3 As System.Windows.Forms.PictureBox
    Friend WithEvents pSalvaImmagineSemplice As System.Windows.Forms.Button
    Friend WithEvents LabelMultiLine4 As BrariZa.LabelMultiLine
    Friend WithEvents LabelMultiLine3 As BrariZa.LabelMultiLine
    Friend WithEvents ByteFilesImmaginiNelDb As BrariZa.iDatiText
    Friend WithEvents pAggiornaByteImmagini As System.Windows.Forms.Button
    Friend WithEvents McHelp7 As BrariZa.McHelp
    ''' <summary>
    ''' CheckedChanged fires whenever Checked changes, including when code sets it. A Handles-bound
    ''' handler therefore also runs while values are loaded into the form programmatically.
    ''' </summary>
    Friend WithEvents ckAtivaAggiornaByteFattXml As System.Windows.Forms.CheckBox
    Friend WithEvents NoDatiDdtSeTd01 As BrariZa.iDatiText
    Friend WithEvents UsoCodIvaPredefPerImportXmlRicevute As BrariZa.iDatiText
    Friend WithEvents NoAggiornoAutoApprFattXmlEmesse As BrariZa.iDatiText
    Friend WithEvents NoRefreshFattureInviateAutomatico As BrariZa.iDatiText
    Friend WithEvents Magazzini As BrariZa.iDatiText
    Friend WithEvents Contenitori As BrariZa.iDatiText
    Friend WithEvents Label35 As BrariZa.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents CodFiscDatiTrasm As BrariZa.iDatiText
    Friend WithEvents TipoDocPerSegnaDdtFatt As BrariZa.Rt
    Friend WithEvents VisXmlFuori As BrariZa.iDatiText
    Friend WithEvents ImportMassivaDefinitiva As BrariZa.iDatiText
    Friend WithEvents CkNoDescrScad As BrariZa.iDatiText
    Friend WithEvents SoloAnno As BrariZa.iDatiText
    Friend WithEvents PaNazioneCed As BrariZa.Rt

    ''' <summary>
    ''' Dim at class level declares a Private field. It is shared by every method of this form
    ''' across both partial parts and holds False until code assigns it.
    ''' </summary>
    Dim RegimeDiCassaPrec As Boolean
End Class
