' Holds the form's state fields and window-placement flag constants; the constructor builds the
' designer-defined controls before anything else runs.
Imports Extensions
Imports BrariZa
Imports Utility

Partial Public Class FrmRiconNew
    Dim Ge As New GeneralCls.GeneralCls
    Dim EN As New MdbSQL.Mengine
    Dim db As New MdbSQL.Mdb

    Private EsercizioContabileDaData As Date
    Private EsercizioContabileAaData As Date
    ''' <summary>
    ''' Public, unlike the other grid id, so code outside the form can read or set it; starts at 0.
    ''' </summary>
    Public UltIdGrigliaRegCont As Long = 0
    Private UltIdGrigliaRicon As Long = 0
    Private RiconInProva As Boolean = False
    Private Norefresh As Boolean = True
    ''' <summary>
    ''' Starts empty; keys are controls and values their recorded Enabled flags.
    ''' </summary>
    Private StatoEnabledPrimaUtilita As New Dictionary(Of Control, Boolean)

    Private Const HWND_BOTTOM As Integer = 1
    Private Const SWP_NOSIZE As Integer = 1
    Private Const SWP_NOMOVE As Integer = 2

    Private Shared mylogger As Logger = LOGGERINIT.myLogger

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
