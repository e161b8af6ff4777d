' Windows form that holds data-engine objects and recordsets over the TaArticoli and TaRigheMov
' tables for each instance.
Partial Public Class CertifCU
    Inherits System.Windows.Forms.Form

	Private EN As New MdbSQL.Mengine
	Private db As New MdbSQL.Mdb
	Dim Ge As New GeneralCls.GeneralCls
	Private TaArticoli As New MdbSQL.Recordset("TaArticoli")
	Private RsMov As New MdbSQL.Recordset("TaRigheMov")

	''' <summary>
	''' The field objects above are created before InitializeComponent builds the controls.
	''' </summary>
	Public Sub New()
		InitializeComponent()
	End Sub
End Class
