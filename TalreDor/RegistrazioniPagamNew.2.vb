' Holds the form's field state (three Boolean flags, engine and helper objects, three recordsets
' opened by table name, two more flags) and a constructor that builds the designer controls.
Imports MdbSQL
Imports CodiceFiscale
Imports GeneralCls
Imports System.Web.Script.Serialization
Imports Newtonsoft.Json
Imports System.Web
Imports System.Data.SqlTypes
Imports Extensions


Partial Public Class RegistrazioniPagamNew
    Inherits System.Windows.Forms.Form

    Private NuovoDoc As Boolean = False
    Private NuovaRiga As Boolean = False
    Private NuovaRigaPagamento As Boolean = False
    Private EN As New Mengine
    Private db As New Mdb
    Private Ge As New GeneralCls.GeneralCls
    ''' <summary>
    ''' Field initializers run during construction, before InitializeComponent.
    ''' </summary>
    Private TaInte As New Recordset("TaInte")
    Private TaRigheMov As New Recordset("TaRigheMov")
    Private TaRighePag As New Recordset("TaRighePag")

    Private NoTrovato As Boolean = True
    Private NonFareTrovatoNelFormLoad As Boolean = True

    ''' <summary>
    ''' InitializeComponent builds the designer-made controls when the form is created.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
