Imports System.Threading

''' <summary>
''' Uses the same Lock-table protocol as SqlLock, built on the same four fields. It reuses one
''' command per wait loop and reads the count with ExecuteScalar, without NOLOCK. It removes rows
''' with direct DELETE statements and adds UnLockVVVV, which merges both unlock variants.
''' </summary>
Public Class SqlLockVVV

    Dim WhereID As String = ""
    ''' <summary>
    ''' Opened lazily by LockTabella or LockRecord and then shared by every later call; Trans is
    ''' begun on it right after opening.
    ''' </summary>
    Dim CnLock As New SqlClient.SqlConnection
    ''' <summary>
    ''' Random per-instance number from New that tags this instance's Lock rows and excludes them
    ''' from the wait counts.
    ''' </summary>
    Dim SessioneLock As Integer
    Dim Trans As SqlClient.SqlTransaction
    Dim TransTipo As IsolationLevel = IsolationLevel.ReadCommitted

    Public Function LockTabella(ByVal Tabella As String, ByVal CnString As String) As Boolean
        If CnLock.State <> ConnectionState.Open Then
            CnLock.ConnectionString = CnString
            CnLock.Open()
            Trans = CnLock.BeginTransaction(TransTipo)

        End If
        Dim Sql As String

        'Controlla se questo documento è già in uso da un altro utente
        Dim Cm As New SqlClient.SqlCommand
        Cm.Connection = CnLock
        Cm.Transaction = Trans
        Cm.Parameters.AddWithValue("@Tabella", If(Tabella, ""))
        Dim Num As Integer = 0
        Dim Ris As Integer = 1
        Do While (Ris > 0)
            Sql = "SELECT top 99999 count(*) FROM Lock where ID=-1 AND Tabella=@Tabella AND SessioneLock<>" & SessioneLock.ToString
            Cm.CommandText = Sql
            ' ExecuteScalar returns the first column of the first row, here the count, converted
            ' implicitly to Integer.
            Ris = Cm.ExecuteScalar
            If Ris > 0 Then Thread.Sleep(400)
            Num += 1
            ' After 11 passes, about 4.4 s of 400 ms sleeps, the warning blocks until dismissed
            ' and the counter restarts.
            If Num > 10 Then
                MsgBox("LockTabella2: Documento o tabella in uso da un altro utente")
                Num = 0
            End If
        Loop

        'Ora la inserisce nella tabella lock  per tenerla bloccata
        Sql = "INSERT INTO [dbo].[Lock] (Tabella,ID,Utente,SessioneLock) "
        Sql = Sql & "VALUES(@Tabella,-1,@Utente," & SessioneLock & ")"
        Dim Ins As New SqlClient.SqlCommand(Sql, CnLock, Trans)
        Ins.Parameters.AddWithValue("@Tabella", If(Tabella, ""))
        Ins.Parameters.AddWithValue("@Utente", My.User.Name)
        Ins.ExecuteNonQuery()
        Return True
    End Function

    ''' <summary>
    ''' When UnLockRecord is False, deletes only this session's table-level row for NomeTabella.
    ''' When it is True, deletes all of this session's rows for that table. Only Nothing triggers
    ''' the rollback and close. An empty string goes through the DELETE path with an empty
    ''' parameter, unlike UnLockTabella, where "" and Nothing both roll back.
    ''' </summary>
    Public Function UnLockVVVV(ByVal NomeTabella As String, Optional UnLockRecord As Boolean = False) As Boolean
        ' On a closed connection this returns the default False.
        If CnLock.State = ConnectionState.Closed Then Exit Function
        Try
            Dim Sql As String
            If NomeTabella IsNot Nothing Then
                If UnLockRecord = False Then
                    Sql = "delete from Lock where SessioneLock=" & SessioneLock & " AND ID=-1 and Tabella=@Tabella"
                    Dim Cmd As New SqlClient.SqlCommand(Sql, CnLock, Trans)
                    Cmd.Parameters.AddWithValue("@Tabella", NomeTabella)
                    Cmd.ExecuteNonQuery()
                Else
                    Sql = "delete from Lock where SessioneLock=" & SessioneLock & " AND Tabella=@Tabella"
                    Dim Cmd As New SqlClient.SqlCommand(Sql, CnLock, Trans)
                    Cmd.Parameters.AddWithValue("@Tabella", NomeTabella)
                    Cmd.ExecuteNonQuery()
                End If
            Else
                Sql = "ROLLBACK TRANSACTION;"
                Dim Upd As New SqlClient.SqlCommand(Sql, CnLock, Trans)
                Upd.ExecuteNonQuery()
                CnLock.Close()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Same record locking as SqlLock.LockRecord, except that the wait runs even when no record
    ''' matched. With WhereLock empty, the count covers every Lock row other sessions hold for
    ''' Tabella, including table-level ones. The call therefore waits for the whole table to be free
    ''' and then returns without inserting anything.
    ''' </summary>
    Public Function LockRecord(ByVal Tabella As String, ByVal Where As String, ByVal CnString As String) As Boolean
        If CnLock.State <> ConnectionState.Open Then
            CnLock.ConnectionString = CnString
            CnLock.Open()
            Trans = CnLock.BeginTransaction(TransTipo)
        End If


        Dim Sql As String

        'Legge tutti i record utilizzati e costruisce lo whereID per crearne la condizione per bloccarli
        Dim Cm As New SqlClient.SqlCommand
        Cm.Connection = CnLock
        Cm.Transaction = Trans
        Dim WhereLock As String = ""
        Sql = "Select top 99999 ID from " & Tabella & " "
        If Where <> "" Then Sql = Sql & " where " & Where
        Cm.CommandText = Sql
        Dim Dr As SqlClient.SqlDataReader = Cm.ExecuteReader
        Do While Dr.Read = True
            WhereLock = WhereLock & " OR ID=" & Dr(0)
        Loop
        ' The reader is closed before Cm runs again, since a connection without MARS allows only
        ' one open reader.
        Dr.Close()
        Dr.Dispose()
        WhereLock = Mid(WhereLock, 5)


        'Controlla se guesti documenti erano già utilizzati da un altro utente
        Cm.Parameters.AddWithValue("@Tabella", Tabella)
        Dim Num As Integer = 0
        Dim Ris As Integer = 1
        Do While (Ris > 0)
            Sql = "SELECT top 99999 count(*) FROM Lock where Tabella=@Tabella AND SessioneLock<>" & SessioneLock.ToString
            If WhereLock <> "" Then Sql = Sql & " and (" & WhereLock & ")"
            Cm.CommandText = Sql
            Ris = Cm.ExecuteScalar
            If Ris > 0 Then Thread.Sleep(400)
            Num += 1
            If Num > 10 Then
                MsgBox("LockRecord2: Documento o tabella in uso da un altro utente")
                Num = 0
            End If
        Loop

        'Ora li inserisce nella tabella lock  per tenerli bloccati
        If WhereLock <> "" Then
            Sql = "INSERT INTO [dbo].[Lock] (Tabella,ID,Utente,SessioneLock) "
            Sql = Sql & "SELECT @Tabella, ID,@Utente, SessioneLock=" & SessioneLock & " FROM " & Tabella
            Sql = Sql & " WHERE " & WhereLock
            Dim Ins As New SqlClient.SqlCommand(Sql, CnLock, Trans)
            Ins.Parameters.AddWithValue("@Tabella", Tabella)
            Ins.Parameters.AddWithValue("@Utente", My.User.Name)
            Ris = Ins.ExecuteNonQuery
        End If


        Return True
    End Function

    ''' <summary>
    ''' Deletes this session's ID=-1 row for the table directly. Nothing and "" both compare equal
    ''' to "", so both roll back the transaction and close the connection.
    ''' </summary>
    Public Function UnLockTabella(ByVal NomeTabella As String) As Boolean
        If CnLock.State = ConnectionState.Closed Then Return True
        Try
            Dim Sql As String
            If NomeTabella <> "" Then
                Sql = "delete from Lock where SessioneLock=" & SessioneLock & " AND ID=-1 and Tabella=@Tabella"
                Dim Cmd As New SqlClient.SqlCommand(Sql, CnLock, Trans)
                Cmd.Parameters.AddWithValue("@Tabella", NomeTabella)
                Cmd.ExecuteNonQuery()
            Else
                Sql = "ROLLBACK TRANSACTION;"
                Dim Upd As New SqlClient.SqlCommand(Sql, CnLock, Trans)
                Upd.ExecuteNonQuery()
                CnLock.Close()
            End If


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Deletes every row this session holds for the table, record or table-level. The
    ''' closed-connection exit returns False.
    ''' </summary>
    Public Function UnLockRecord(ByVal NomeTabella As String) As Boolean
        If CnLock.State = ConnectionState.Closed Then Exit Function
        Try
            Dim Sql As String
            If NomeTabella <> "" Then
                Sql = "delete from Lock where SessioneLock=" & SessioneLock & " AND Tabella=@Tabella"
                Dim Cmd As New SqlClient.SqlCommand(Sql, CnLock, Trans)
                Cmd.Parameters.AddWithValue("@Tabella", NomeTabella)
                Cmd.ExecuteNonQuery()
            Else
                Sql = "ROLLBACK TRANSACTION;"
                Dim Upd As New SqlClient.SqlCommand(Sql, CnLock, Trans)
                Upd.ExecuteNonQuery()
                CnLock.Close()
            End If


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Picks the session number from 1 to 9999998 with a Guid-seeded Random, so each instance
    ''' normally gets a different value.
    ''' </summary>
    Public Sub New()
        'Mette a valore il numero di sessione del lock non dovrà mai collidere,
        'ma metto un numero alto per risicare
        Dim Ra As New Random(Guid.NewGuid().GetHashCode())
        SessioneLock = Ra.Next(1, 9999999)
    End Sub

End Class
