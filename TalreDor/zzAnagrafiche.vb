Imports GeneralCls
Imports BrariZa
Imports MdbSQL

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class zzAnagrafiche
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These fields are Friend WithEvents, so a Sub in this class can bind to a control's events
    ''' with a Handles clause on the field name. Renaming or retyping a field breaks every handler
    ''' that names it. Assigning a different control to a field moves those handlers to the new
    ''' control.
    ''' </summary>
    Friend WithEvents Rt1 As BrariZa.Rt
    ''' <summary>
    ''' None of these fields has an initializer, so each holds Nothing until some code assigns a
    ''' control to it. Reading a member through a field before then raises a NullReferenceException.
    ''' Any Handles-bound handler on that field stays detached until the assignment.
    ''' </summary>
    Friend WithEvents RtCombo1 As BrariZa.RtCombo
    Friend WithEvents RtCombo2 As BrariZa.RtCombo
    Friend WithEvents Frame1 As BrariZa.Frame
    Friend WithEvents Frame3 As BrariZa.Frame
    ''' <summary>
    ''' Setting a WithEvents field such as this one to Nothing removes its Handles-bound handlers
    ''' from the old control but does not dispose that control.
    ''' </summary>
    Friend WithEvents PApri As BrariZa.Bottone
    Friend WithEvents Frame4 As BrariZa.Frame
    Friend WithEvents Frame99 As BrariZa.Frame
    Friend WithEvents PConferma As BrariZa.Bottone
    Friend WithEvents PElimina As BrariZa.Bottone
    Friend WithEvents Descrizione1 As BrariZa.iDatiText
    Friend WithEvents Fisso As BrariZa.iDatiText
    Friend WithEvents Cod As BrariZa.iDatiText
    Friend WithEvents CFPX As BrariZa.RtCombo
    Friend WithEvents CFP As BrariZa.RtCombo
    Friend WithEvents CfpFatture As BrariZa.RtCombo
    Friend WithEvents ContropFatture As BrariZa.Rt
    Friend WithEvents CodIvaFatture As BrariZa.Rt
    Friend WithEvents Pagamento As BrariZa.Rt
    Friend WithEvents Nazione As BrariZa.iDatiText
    Friend WithEvents Localita As BrariZa.iDatiText
    Friend WithEvents Cap As BrariZa.iDatiText
    Friend WithEvents Indirizzo As BrariZa.iDatiText
    Friend WithEvents RagSoc2 As BrariZa.iDatiText
    Friend WithEvents RagSoc1 As BrariZa.iDatiText
    Friend WithEvents CodFisc As BrariZa.iDatiText
    Friend WithEvents Piva As BrariZa.iDatiText
    Friend WithEvents Conto As BrariZa.Rt
    Friend WithEvents EP As BrariZa.iDatiText
    ''' <summary>
    ''' TabControl1 and TabControlInserimentoDati share the McTab type, and the four page fields
    ''' share McTabPage. A Handles clause can list several fields of one type, and then the same Sub
    ''' runs for each of them, so its sender argument is the only way to tell which one raised the
    ''' event.
    ''' </summary>
    Friend WithEvents TabControl1 As BrariZa.McTab
    Friend WithEvents TabInserimentoDati As BrariZa.McTabPage
    Friend WithEvents TabNuovoApri As BrariZa.McTabPage
    Friend WithEvents TabControlInserimentoDati As BrariZa.McTab
    Friend WithEvents TabDati1 As BrariZa.McTabPage
    Friend WithEvents TabDati2 As BrariZa.McTabPage
    Friend WithEvents PLeggeSaldo As BrariZa.Bottone
    Friend WithEvents Iban As BrariZa.iDatiText
    Friend WithEvents Banca As BrariZa.iDatiText
    Friend WithEvents PatrEcon As BrariZa.RtCombo
    Friend WithEvents Frame9 As BrariZa.Frame
    Friend WithEvents Label15 As BrariZa.LabelMultiLine
    Friend WithEvents FrameImpostazioniAnagrafica As BrariZa.Frame
    Friend WithEvents CodificaAutoCliForLunCod As BrariZa.iDatiText
    Friend WithEvents CodificaAutoCliFor As BrariZa.iDatiText
    Friend WithEvents PConfermaImpostazioniAnagrafica As BrariZa.Bottone
    Friend WithEvents RitenutaBFatture As BrariZa.Rt
    Friend WithEvents RitenutaAFatture As BrariZa.Rt
    Friend WithEvents LuogoNascita As BrariZa.iDatiText
    Friend WithEvents sesso As BrariZa.iDatiText
    Friend WithEvents DataNascita As BrariZa.iDatiText
    Friend WithEvents PNuovo As BrariZa.Bottone
    Friend WithEvents Frame5 As BrariZa.Frame
    ''' <summary>
    ''' Label2 is the WinForms Label, unlike Label4, Label11 and Label12, which use the BrariZa
    ''' Label type. Code that casts or handles one of these kinds may not fit the other.
    ''' </summary>
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' With the default AutoCheck, checking one of these RadioButtons clears any other RadioButton
    ''' in the same parent container. CheckedChanged fires on both the button being checked and the
    ''' one being cleared. A Sub that handles both OptPerRagSoc and OptPerCod therefore runs twice
    ''' per switch unless it tests Checked.
    ''' </summary>
    Friend WithEvents OptPerRagSoc As System.Windows.Forms.RadioButton
    Friend WithEvents OptPerCod As System.Windows.Forms.RadioButton
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents McHelp2 As BrariZa.McHelp
    Friend WithEvents McHelp3 As BrariZa.McHelp
    Friend WithEvents Frame2 As BrariZa.Frame
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents StPrezziCli As BrariZa.iDatiText
    Friend WithEvents Obsoleto As BrariZa.iDatiText
    Friend WithEvents CodRipAcq As BrariZa.Rt
    Friend WithEvents GruppoIva As BrariZa.iDatiText
    Friend WithEvents NoImportiSuOrdini As BrariZa.iDatiText
    Friend WithEvents Frame11 As BrariZa.Frame
    Friend WithEvents Varie1Ddt As BrariZa.iDatiText
    Friend WithEvents RifCliDdt As BrariZa.iDatiText
    Friend WithEvents Varie2Ddt As BrariZa.iDatiText
    Friend WithEvents AttenzDdt As BrariZa.iDatiText
    Friend WithEvents Label4 As BrariZa.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents AbilitoVarieDdt As BrariZa.iDatiText
    Friend WithEvents Label11 As BrariZa.Label
    Friend WithEvents TdPredefAutofatt As BrariZa.Rt
    Friend WithEvents Sc3 As BrariZa.iDatiText
    Friend WithEvents Sc2 As BrariZa.iDatiText
    Friend WithEvents CodAttivita As BrariZa.iDatiText
    Friend WithEvents ADG_TipoDato As BrariZa.iDatiText
    Friend WithEvents ADG_RiferimentoTesto As BrariZa.iDatiText
    ''' <summary>
    ''' Panel1 is a plain WinForms Panel. RadioButtons placed directly inside it form an exclusive
    ''' group of their own, apart from those in any other container.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label12 As BrariZa.Label
    Friend WithEvents Moroso As BrariZa.iDatiText
    Friend WithEvents IdNazione As BrariZa.Rt
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents LabelPippo As BrariZa.LabelMultiLine
    ''' <summary>
    ''' Mobile, like the other iDatiText fields, is typed to the BrariZa class. Any member used
    ''' through it must exist on that type.
    ''' </summary>
    Friend WithEvents Mobile As BrariZa.iDatiText

    ' Scritte

    Dim PivaDitta As String
    ''' <summary>
    ''' Starts False like the other Boolean fields and holds its value until the form instance is
    ''' released.
    ''' </summary>
    Dim ByteFattXmlNelDB As Boolean

End Class
