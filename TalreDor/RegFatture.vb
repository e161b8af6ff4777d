Imports System.IO
Imports MdbSQL
Imports GeneralCls
Imports BrariZa
Imports Utility.Costanti
Imports Utility.Versione
Imports Utility.Azioni
Imports CertificazioneUnica
Imports WincogeXml
Imports Newtonsoft.Json
Imports System.Web.Script.Serialization

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class RegFatture
    Inherits System.Windows.Forms.Form

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents FrameTestEltero As BrariZa.Frame
    Friend WithEvents LabelAvanzamentoEltero As System.Windows.Forms.Label
    Friend WithEvents pConfermaEltero As BrariZa.Bottone
    Friend WithEvents pChiudiEltero As BrariZa.Bottone

    ''' <summary>
    ''' These new-record flags start False, like every Boolean field in VB, until code sets them.
    ''' </summary>
    Private NuovoDoc As Boolean
    ''' <summary>
    ''' Of the four flags, only NuovaRigaCorpo is Public, so code outside this class can change it
    ''' as well.
    ''' </summary>
    Public NuovaRigaCorpo As Boolean
    Private NuovaRiga As Boolean
    Private NuovaRigaScad As Boolean

    ''' <summary>
    ''' EN and db are Public and stay Nothing until assigned. Any member that dereferences them
    ''' before that throws NullReferenceException.
    ''' </summary>
    Public EN As Mengine
    Public db As Mdb
    Private Ge As GeneralCls.GeneralCls

    ''' <summary>
    ''' All seven Recordset fields are Nothing until opened. Being Friend, they can be read and
    ''' moved by other code in the same assembly, so their current row is not owned by this form
    ''' alone.
    ''' </summary>
    Friend TaInte, TaInteFatt, TaRigheCorpo, TaRigheADG, TaRigheIva, TaRigheMov, TaRigheScad As Recordset
    ''' <summary>
    ''' String fields start as Nothing, not "". VB's "=" and String.IsNullOrEmpty treat the two
    ''' alike, but calling .Length or .Trim on an unassigned field throws.
    ''' </summary>
    Private TipoRiva As String
    Public RivaSplitPayment As Boolean
    Public TipoLogiaDoc As String
    Private OFF_o_ORD_o_DDT As String ' serve per sapere se D=DDT, O=ordine, F=offerta, mentre si caricano le righe dei documenti destinazione delle funzioni prepara automatico o carichi e scarichi (in fondo a questo modulo e nel modulo generalFunzionIni)
    ''' <summary>
    ''' The three lists are declared without New. Each stays Nothing until assigned, and Add or
    ''' Count on one before that throws NullReferenceException.
    ''' </summary>
    Private ListaArtOffFat, ListaArtOrdFat, ListaArtDdtFat As List(Of Long)

    ''' <summary>
    ''' CS and Mag are Public and start as Nothing, so code outside this class may set them before
    ''' this form uses them.
    ''' </summary>
    Public CS, Mag As String
    Private Magazzini As Boolean
    ''' <summary>
    ''' Until assigned, DataR holds Date.MinValue (01/01/0001), not today's date.
    ''' </summary>
    Private DataR As Date  ' data riferimento giac alla quale è visualizzata la giacenza nella stamapa da a (nella griglia delle righe)
    Private SettaDatiInCorso As Boolean
    Private NonFareTrovatoNelFormLoad As Boolean
    ''' <summary>
    ''' DecP and DecQ are Public Integers that start at 0 until assigned.
    ''' </summary>
    Public DecP, DecQ As Integer
    Private CfpInteTrovatoInCorso As Boolean
    ''' <summary>
    ''' This is an Integer, not a Boolean, and starts at 0.
    ''' </summary>
    Private OperazAutomInCorso As Integer
    Private Simulata As Boolean
    ''' <summary>
    ''' Both strings start as Nothing. A change check written with VB's "=" or "&lt;&gt;" sees
    ''' Nothing and "" as equal, while String.Equals does not.
    ''' </summary>
    Private ContoIntePrec, CfpIntePrec As String 'serve durante la ricerca del tipodoc_invio per capire se il Conto_inte o il Cfp_inte 'sono cambiati nel backgroundworker quindi serve un qualcosa di Accessibile alla funzione del backgroundworker stesso
    ''' <summary>
    ''' NoFatXml and RiservatoAutofatture both start False.
    ''' </summary>
    Private NoFatXml, RiservatoAutofatture As Boolean

    Private OKSpRiba As Boolean  '--> serve per dire se stampante+programma corretti (Puo andare anche per EPSON FX870 ausiliari libero con otto aghi o con corriere 132 colonne)
    Private OkBollo As Boolean
    Private IvaAutotrasportatori As Boolean
    Private CreaRigheDaDb As Boolean
    Private DocRettScar As Boolean
    Private RetInv As Boolean
    Private UtenteFunzioniPersonalizzate As String
    Private NonSegnaloSeRigaHaScaricatoOrdine As Boolean
    Private TotPesoAuto As Boolean
    Private PesoAutoSuQuantitaUmx As Boolean
    Private TotColliAuto As Boolean
    Private PivaDitta As String
    ''' <summary>
    ''' ByteFattXmlNelDB and ByteFilesImmaginiNelDb both start False until set.
    ''' </summary>
    Private ByteFattXmlNelDB, ByteFilesImmaginiNelDb As Boolean
    ''' <summary>
    ''' NoCodiceRigaTrovato is Public, so it can be set from outside this class as well.
    ''' </summary>
    Public NoCodiceRigaTrovato As Boolean
    Private AttivoDatiTrasp, SiCdC As Boolean
    Private QuantResiInVarieUmx As Boolean
End Class
