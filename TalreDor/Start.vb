' Declares the controls and private state of the application's start window, a Windows Forms form
' whose Partial declaration lets other files of the same class add its code. A menu strip holds
' nested menu items for master data, settings, invoices and orders, accounting and VAT, lot
' tracking, reports and chat. A status strip, labels, picture boxes and a quick-links panel sit
' beside it. Every control field is declared WithEvents, so handlers can attach to it through
' Handles clauses. The form also keeps a splash form reference, two private helper objects and two
' registry constants.
Imports BrariZa
Imports GeneralCls
Imports ConfrDb
Imports System.Runtime.InteropServices
Imports Microsoft.Win32

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Start
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend visibility lets other code in the same assembly reach these controls directly.
    ''' WithEvents means renaming a field also requires renaming every Handles clause that refers to
    ''' it, or the build fails.
    ''' </summary>
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    ''' <summary>
    ''' Top-level menu entries and their sub-items are separate fields; the nesting between them is
    ''' set when the controls are built, not by these declarations.
    ''' </summary>
    Friend WithEvents Menu_Anagrafiche_tabelle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents Menu_Impostazioni As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuzzAnagrafiche As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CodiciPagamentoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportazioneDaWinCogeVecchioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelezioneDittaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AperturaNuovoAnnoEdImpostazioniEsercizioContabileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreazioneNuovaDittaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImpostazioniEsercizioContabileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IvaMensileOTrimestraleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EliminazioneRegistrazioniToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Menu_Fatture_Ddt_Ordini As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EmissioneFattureToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    ''' <summary>
    ''' Riduci and Ingrandisci are plain Label controls, so any reaction to them has to come from
    ''' Label events such as Click handled in the class.
    ''' </summary>
    Friend WithEvents Riduci As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ModificaIntestazioneDocumentiEmessiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Ingrandisci As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents LabelVer As System.Windows.Forms.Label
    Friend WithEvents LabelLicenza As System.Windows.Forms.Label
    ''' <summary>
    ''' Component type from the imported BrariZa library, held as a field like the standard controls
    ''' so its events can also be handled with Handles clauses.
    ''' </summary>
    Friend WithEvents McHelp1 As BrariZa.McHelp
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Container panel; controls placed inside it move and hide together with it.
    ''' </summary>
    Friend WithEvents PanelCollegamentiVeloci As System.Windows.Forms.Panel
    Friend WithEvents Menu_Contabilità_ed_Iva As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RegistrazioniContabiliToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StampeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RegistriIvaEGiornaleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MovimentiPerContopartitariToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SubMenuLotti_Fatture As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SubMenuLotti_AnagraficaProdotti As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SubMenuLotti_AnagraficheCliFor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TracciabilitàERintracciabilitàToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportMovimentazioneMagazzinoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ElencoProdottiDatiAnagraficiGiacenzaEccToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChatToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MagazziniToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ElencoDocumentiPerTipoNewToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel

#Region " Dichiarazioni "

	''' <summary>
	''' Holds a splash form instance; it is only declared here and stays Nothing until some code in
	''' the class assigns it.
	''' </summary>
	Private frmspl As frmSplash
	Private Co As ConfrDb.ConfrDb
	Private Ge As GeneralCls.GeneralCls

	' Chiavi di registro
	Const SubKey As String = "SOFTWARE\WinCoge Evolution\TalreDor"
	''' <summary>
	''' Name of a single value stored under SubKey; reading and writing code must use this same
	''' constant so both sides refer to the same entry.
	''' </summary>
	Const AdminValueName As String = "RichiediAmministratore"

#End Region
End Class
