''' <summary>
''' NEW INSTALLER - Implementazione Dark Blue Theme
''' Basato sul design professionale dark-mode
''' Versione 2.1 - Con animazione avanzanta barra progresso
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmNewInstaller
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets any member with a Handles clause bind to these sidebar controls'
    ''' events, and assigning a new control to one of these fields moves those handlers to it.
    ''' </summary>
    Friend WithEvents pnlSidebar As Panel
    Friend WithEvents picLogo As PictureBox
    Friend WithEvents lblBrandName As Label
    Friend WithEvents lblVersion As Label
    Friend WithEvents pnlSteps As Panel
    Friend WithEvents lblStep1 As Label
    Friend WithEvents lblStep2 As Label
    Friend WithEvents lblStep3 As Label
    Friend WithEvents pnlStep1Indicator As Panel
    Friend WithEvents pnlStep2Indicator As Panel
    Friend WithEvents pnlStep3Indicator As Panel

    ''' <summary>
    ''' The main area fields follow the same WithEvents rule as the sidebar fields above.
    ''' </summary>
    Friend WithEvents pnlMain As Panel
    Friend WithEvents pnlHeader As Panel
    Friend WithEvents lblTitle As Label
    Friend WithEvents lblSubtitle As Label

    Friend WithEvents pnlContent As Panel
    Friend WithEvents grpInstallazione As GroupBox
    Friend WithEvents lblPathLabel As Label
    Friend WithEvents txtInstallPath As TextBox
    Friend WithEvents btnBrowse As Button
    Friend WithEvents pnlPathContainer As Panel

    Friend WithEvents grpOpzioni As GroupBox
    Friend WithEvents chkVisualizzaSQL As CheckBox

    Friend WithEvents pnlInfo As Panel
    Friend WithEvents lblInfoIcon As Label
    Friend WithEvents lblInfoText As Label

    ''' <summary>
    ''' Because these buttons are WithEvents fields, any Click handler attached with Handles binds
    ''' to the control object held in the field at that moment.
    ''' </summary>
    Friend WithEvents btnInstall As Button
    Friend WithEvents btnCancel As Button

    Friend WithEvents pnlProgress As Panel
    Friend WithEvents lblProgressTitle As Label
    Friend WithEvents progressBar As ProgressBar
    Friend WithEvents lblProgressStatus As Label
    Friend WithEvents lblProgressPercent As Label

    Friend WithEvents pnlFooter As Panel
    Friend WithEvents lblCompany As Label
    Friend WithEvents lblContact As Label
    Friend WithEvents lnkSupport As LinkLabel
    Friend WithEvents lnkManual As LinkLabel
    Friend WithEvents lnkWebsite As LinkLabel

    ''' <summary>
    ''' The two timers are separate fields, so each can be started, stopped and given an interval
    ''' independently.
    ''' </summary>
    Friend WithEvents TimerProgress As Timer
    Friend WithEvents TimerAnimation As Timer
    Friend WithEvents LabelAcquista As LinkLabel
    Friend WithEvents LbAssistenza As LinkLabel

#Region "Controlli form"
    ''' <summary>
    ''' Declare Auto picks the ANSI or Unicode shell export at run time; the returned item-ID list
    ''' pointer is IntPtr.Zero when the dialog is cancelled, and otherwise must go through
    ''' SHGetPathFromIDList and then CoTaskMemFree.
    ''' </summary>
    Private Declare Auto Function SHBrowseForFolder Lib "shell32.dll" (ByRef lpbi As BROWSEINFO) As IntPtr
    ''' <summary>
    ''' The StringBuilder must already have a capacity of at least 260 characters; the call returns
    ''' False when the chosen item has no file-system path, such as a virtual folder.
    ''' </summary>
    Private Declare Auto Function SHGetPathFromIDList Lib "shell32.dll" (ByVal pidl As IntPtr, ByVal pszPath As System.Text.StringBuilder) As Boolean
    ''' <summary>
    ''' This frees a non-zero pointer from SHBrowseForFolder once, only after the path has been read
    ''' from it.
    ''' </summary>
    Private Declare Sub CoTaskMemFree Lib "ole32.dll" (ByVal pidl As IntPtr)

#End Region
#Region "Declare"

    ' Costanti per BROWSEINFO
    Private Const BIF_RETURNONLYFSDIRS As UInteger = &H1
    ''' <summary>
    ''' Each flag is a distinct bit to be combined with Or into the BROWSEINFO flags, for example
    ''' BIF_RETURNONLYFSDIRS Or BIF_NEWDIALOGSTYLE gives &amp;H1 Or &amp;H40 = &amp;H41.
    ''' </summary>
    Private Const BIF_DONTGOBELOWDOMAIN As UInteger = &H2
    Private Const BIF_STATUSTEXT As UInteger = &H4
    Private Const BIF_RETURNFSANCESTORS As UInteger = &H8
    Private Const BIF_EDITBOX As UInteger = &H10
    Private Const BIF_VALIDATE As UInteger = &H20
    Private Const BIF_NEWDIALOGSTYLE As UInteger = &H40
    ''' <summary>
    ''' This combined value is &amp;H40 Or &amp;H10 = &amp;H50, the new-style dialog together with
    ''' the edit box.
    ''' </summary>
    Private Const BIF_USENEWUI As UInteger = BIF_NEWDIALOGSTYLE Or BIF_EDITBOX
    Private Const BIF_BROWSEINCLUDEURLS As UInteger = &H80
    Private Const BIF_UAHINT As UInteger = &H100
    Private Const BIF_NONEWFOLDERBUTTON As UInteger = &H200
    Private Const BIF_NOTRANSLATETARGETS As UInteger = &H400
    Private Const BIF_BROWSEFORCOMPUTER As UInteger = &H1000
    Private Const BIF_BROWSEFORPRINTER As UInteger = &H2000
    Private Const BIF_BROWSEINCLUDEFILES As UInteger = &H4000
    Private Const BIF_SHAREABLE As UInteger = &H8000UI
    Private Const BIF_BROWSEFILEJUNCTIONS As UInteger = &H10000

    ' Variabili private


    ' Nome istanza SQL predefinito per l'installazione Express
    Private Const DefaultInstanceName As String = "TiSqlExpress"

    ' INIZIO ANIMAZIONE BARRA PROGRESSO LUNGA
    ' Variabili per animazione fluida della barra di progresso
    ' FINE ANIMAZIONE BARRA PROGRESSO LUNGA

    ' INIZIO ROTAZIONE MESSAGGI DESCRITTIVI
    ' FINE ROTAZIONE MESSAGGI DESCRITTIVI

#End Region


End Class
