' Declares the designer half of a Windows Forms form: its child controls, the per-instance state
' used for paging and for caching lists of JSON tokens, and shared settings, counters and lock
' objects that every instance of the form sees. The constructor only calls InitializeComponent,
' which creates the controls declared here. Dispose releases the designer's component container
' before handing off to the base form.
Imports Selnora
Imports Database
Imports MdbSQL
Imports Utility
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports GeneralCls
Imports wincogeXml


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class InvioRicezione
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes MyBase.Dispose run even if disposing the components throws, so the
        ' form's own resources are still released.
        Try
            ' Components are disposed only on an explicit Dispose call, not during finalisation,
            ' and only when the designer actually created a container.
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
    ''' WithEvents lets event handlers declared with Handles clauses elsewhere in the class attach
    ''' to these controls.
    ''' </summary>
    Friend WithEvents LabelAvanzamentoFatRic As BrariZa.Label
    Friend WithEvents LabelAvanzamentoFatInv As BrariZa.Label
    Friend WithEvents LabelAvanzamentoFatDaInv As BrariZa.Label
    Friend WithEvents pLeggeSuSelnoraFattureEmesse As System.Windows.Forms.Button
    Friend WithEvents Label5 As BrariZa.Label
    Friend WithEvents Anno As BrariZa.Rt
    Friend WithEvents SoloTipoDocY As BrariZa.Rt
    Friend WithEvents CercaPerPaginaBtn As System.Windows.Forms.Button
    Friend WithEvents PagText As BrariZa.iDatiText
    Friend WithEvents OptDtInvio As System.Windows.Forms.RadioButton
    Friend WithEvents OptNumDoc As System.Windows.Forms.RadioButton
    Friend WithEvents Label8 As BrariZa.Label
    Friend WithEvents pInvioManuale As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents SoloIdPaese As System.Windows.Forms.TextBox
    Friend WithEvents SoloPiva As System.Windows.Forms.TextBox
    Friend WithEvents LblAzzera As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents PrimaPag As System.Windows.Forms.Button
    Friend WithEvents CarcaPiva As System.Windows.Forms.Button
    Friend WithEvents LeggoRicevuteConsegnaWeldefenDaDirLocale As System.Windows.Forms.CheckBox
    Friend WithEvents pCartellaCommercialista As System.Windows.Forms.Button
    Friend WithEvents btnInviate As System.Windows.Forms.Button
    Friend WithEvents NoRefreshFattureInviateAutomatico As BrariZa.iDatiText
    Friend WithEvents PanelSelnoraWinCoge As Panel
    Friend WithEvents OptWinCogeSDI As RadioButton
    Friend WithEvents OptSelnora As RadioButton
    Friend WithEvents LabelInRosso As BrariZa.Label
    Friend WithEvents PanelFiltroRicSdi As Panel
    Friend WithEvents RadTutteLeFatture As RadioButton
    Friend WithEvents RadSoloDaContab As RadioButton

    ''' <summary>
    ''' Each form instance gets its own engine, database object and helper, created before the
    ''' constructor body runs.
    ''' </summary>
    Private EN As New MdbSQL.Mengine
    Private db As New MdbSQL.Mdb
    Private Ge As New GeneralCls.GeneralCls
    Private ServizioAttivo As Boolean = False
    Private PaginaCorrente As Integer
    Private ServizioDtFrom As Date
    Private ServizioDtTo As Date
    Private PartnerScelto As Integer
    Private ByteFattXmlNelDB As Boolean
    ''' <summary>
    ''' The field is typed Object but starts as the Boolean False, so code reading it receives a
    ''' boxed value.
    ''' </summary>
    Private UsoAmbienteDiTest As Object = False
    ''' <summary>
    ''' Each list is paired with a flag on the next line. Both start empty or False, so a newly
    ''' opened form holds nothing cached.
    ''' </summary>
    Private _ncAllNonContab As New List(Of JToken)
    Private _ncCacheValid As Boolean = False
    Private _tutteAllFatture As New List(Of JToken)
    Private _tutteCacheValid As Boolean = False
    Private _suppressRadioChangeEvent As Boolean = False
    Private _goToLastPageAfterScan As Boolean = False
    Private Ricerca As Selnora.TipoRicerca = 0
    Private elementi As Short = 0

    Private Shared mylogger As Extensions.Logger = Utility.LOGGERINIT.myLogger

    ''' <summary>
    ''' Shared fields live for the whole process and are common to every instance of the form. The
    ''' two counts start at -1, a value no count can take, while the loaded flag is False.
    ''' </summary>
    Private Shared _selnoraLimitiCaricati As Boolean = False
    Private Shared _selnoraLimitiClic As Integer = -1
    Private Shared _selnoraLimitiPagine As Integer = -1
    Private Shared _selnoraLimitiMsg As String = ""

    Private Shared _selnoraCodiceSdi As String = ""
    Private Shared _selnoraSdiIntest As String = ""
    Private Shared _selnoraPromoTitolo As String = ""
    Private Shared _selnoraPromoTesto As String = ""
    Private Shared _selnoraFormTitolo As String = ""
    Private Shared _selnoraHeaderIntest As String = ""
    Private Shared _selnoraHeaderTitolo As String = ""
    Private Shared _selnoraAttesaMsg As String = ""
    Private Shared _selnoraPulsanteOk As String = ""
    ''' <summary>
    ''' The defaults of 60 and 5000 apply until other code assigns new values.
    ''' </summary>
    Private Shared _selnoraFinestraSec As Integer = 60
    Private Shared _selnoraAttesaMs As Integer = 5000
    Private Shared _selnoraCaricaPagMs As Integer = 0
    Private Shared _selnoraCaricaPagMsg As String = ""
    'Limiti per P.IVA
    Private Shared _selnoraLimitiPerPiva As New Dictionary(Of String, Dictionary(Of String, Integer))

    ''' <summary>
    ''' ReadOnly keeps the lock reference fixed, because every thread must lock on the same object
    ''' instance.
    ''' </summary>
    Private Shared ReadOnly _selnoraLimitiLock As New Object()
    ''' <summary>
    ''' Queue(Of T) is not thread-safe, so these shared queues of timestamps must not be touched by
    ''' several threads at once without a lock.
    ''' </summary>
    Private Shared _selnoraQueueClic As New Queue(Of DateTime)
    Private Shared _selnoraQueuePagine As New Queue(Of DateTime)

    'mutex
    Private Shared ReadOnly _selnoraCountLock As New Object()

    ''' <summary>
    ''' Field initialisers run before InitializeComponent, so the controls are built after the state
    ''' above has been set.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
