' Declares the shared state of a Windows form split across partial class files: a database object,
' four recordsets each created with a table name, text settings, and Boolean flags, plus a
' constructor that builds the form's controls.
Imports MdbSQL

Partial Public Class RegistrazioniIva
    Inherits System.Windows.Forms.Form

    Dim NuovoDoc As Boolean = False
    Dim NuovaRiga As Boolean = False
    Dim NuovaRigaScad As Boolean = False
    Dim EN As New Mengine
    ''' <summary>
    ''' Public, so code outside the form can reach this database object.
    ''' </summary>
    Public db As New Mdb

    Dim Ge As New GeneralCls.GeneralCls

    Private TaInte As New Recordset("TaInte")
    Private TaRigheIva As New Recordset("TaRigheIva")
    Private TaRigheMov As New Recordset("TaRigheMov")
    Private TaRigheScad As New Recordset("TaRigheScad")

    Dim SettaDatiInCorso As Boolean = False
    ''' <summary>
    ''' Unlike the other flags, this one starts True.
    ''' </summary>
    Dim NonFareTrovatoNelFormLoad As Boolean = True
    Dim OperazAutomInCorso As Boolean = False
    Dim Simulata As Boolean = False
    Dim AccettataDiscordanzaProtocollo As Boolean = False

    Dim UtenteFunzioniPersonalizzate As String = ""
    Dim NoAggiornoAutoApprFattXmlEmesse As Boolean = False

    Dim TipoDocPerSegnaDdtFatt As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub
End Class
