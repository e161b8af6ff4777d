' Holds per-instance state for a Windows form split across partial class files: four Boolean
' flags, MdbSQL engine and database objects, four named recordsets and a filter string, plus a
' constructor that builds the designer controls.
Imports GeneralCls
Imports BrariZa

Partial Public Class zzAnagrafiche
    Inherits System.Windows.Forms.Form

	Dim Scritta As String = "CLIENTE / FORNITORE /CONTO"

	Dim NuovoDoc As Boolean = False
	Dim NuovaRiga As Boolean = False
	Dim NuovaRigaNote As Boolean = False
	Dim NuovaRigaAutoAppr As Boolean = False

   Dim EN As New MdbSQL.Mengine
	Dim db As New MdbSQL.Mdb
   Dim Ge As New GeneralCls.GeneralCls

   Dim TaInte As New MdbSQL.Recordset ("TaInte")
	Dim TaRigheX As New MdbSQL.Recordset ("TaRigheX")
	Dim TaRigheNote As New MdbSQL.Recordset ("TaRigheNote")
	Dim TaRigheAutoAppr As New MdbSQL.Recordset ("TaRigheAutoAppr")

	Dim WhereRighe As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
