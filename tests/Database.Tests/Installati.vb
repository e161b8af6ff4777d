Imports System.IO
Imports System.Reflection

' DittaEsempio.DIT e MPU installati da ./start sullo stesso sostituto di SQL Server: i test che ripristinano
' la ditta d'esempio li sostituiscono (RestoreFromBak ne fa il DROP, che cancella i loro file) e ./start
' mostrerebbe poi l'installazione. Questa fixture li copia prima e alla fine li rimette, coi loro file.
Public Class Installati
    Implements IDisposable

    Const Server As String = "Data Source=.\SQLEXPRESS;Integrated Security=False;User Id=sa;Password=x"
    ' Per ogni database installato: nome, copia, file dati e file log.
    ReadOnly Salvati As New List(Of String())

    Public Sub New()
        Using Cn As New SqlClient.SqlConnection(Server)
            Cn.Open()
            For Each Nome In {"DittaEsempio.DIT", "MPU"}
                Dim Cmd As New SqlClient.SqlCommand("SELECT physical_name FROM sys.master_files WHERE database_id = DB_ID(@Nome) ORDER BY file_id", Cn)
                Cmd.Parameters.AddWithValue("@Nome", Nome)
                Dim S As New List(Of String) From {Nome, Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".bak")}
                Using R = Cmd.ExecuteReader()
                    While R.Read() : S.Add(R.GetString(0)) : End While
                End Using
                If S.Count < 4 Then Continue For
                Cmd = New SqlClient.SqlCommand("BACKUP DATABASE [" & Nome & "] TO DISK = @Copia", Cn)
                Cmd.Parameters.AddWithValue("@Copia", S(1))
                Cmd.ExecuteNonQuery()
                Salvati.Add(S.ToArray)
            Next
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dim Restore As MethodInfo = GetType(ConfrDb.FrmNewInstaller).GetMethod("RestoreFromBak", BindingFlags.NonPublic Or BindingFlags.Static)
        For Each S In Salvati
            Restore.Invoke(Nothing, {Server, S(1), Path.GetDirectoryName(S(2)), S(0), Path.GetFileName(S(2)), Path.GetFileName(S(3))})
            File.Delete(S(1))
        Next
    End Sub
End Class
