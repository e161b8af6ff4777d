Imports System.Threading

Public Class SqlLock

    Dim WhereID As String = ""
    ''' <summary>
    ''' Created once per instance and opened only by the first LockTabella or LockRecord call, so
    ''' the connection string passed to later calls is ignored while this connection stays open.
    ''' </summary>
    Dim CnLock As New SqlClient.SqlConnection
    ''' <summary>
    ''' Set once in New and written into every Lock row this instance inserts, so the wait queries
    ''' can skip this instance's own rows and count only those of other sessions.
    ''' </summary>
    Dim SessioneLock As Integer
    ''' <summary>
    ''' Begun as soon as CnLock opens, and every command of the class is enlisted in it; inserted
    ''' Lock rows stay uncommitted until the transaction ends.
    ''' </summary>
    Dim Trans As SqlClient.SqlTransaction
    Dim TransTipo As IsolationLevel = IsolationLevel.ReadCommitted

    ''' <summary>
    ''' Waits until no other session holds a table-level row (ID=-1) for Tabella, then inserts its
    ''' own such row. It returns True only after the insert, and has no path that returns False. A
    ''' second call on the same table by the same instance inserts another row, since its own rows
    ''' are never counted.
    ''' </summary>
    Public Function LockTabella(ByVal Tabella As String, ByVal CnString As String) As Boolean
        ' Only the first call opens the connection and starts the transaction; later calls reuse
        ' both.
        If CnLock.State <> ConnectionState.Open Then
            CnLock.ConnectionString = CnString
            CnLock.Open()
            Trans = CnLock.BeginTransaction(TransTipo)

        End If
        Dim Sql As String

        'Controlla se questo documento è già in uso da un altro utente
        Dim Cm As SqlClient.SqlCommand
        Dim Da As SqlClient.SqlDataAdapter
        Dim Dt As DataTable
        Dim Num As Integer = 0
        Dim Ris As Integer = 1
        ' Ris starts at 1 so the count runs at least once. Each pass sleeps 400 ms only when
        ' foreign rows were found.
        Do While (Ris > 0)
            ' WITH (NOLOCK) lets the count see Lock rows that other sessions inserted inside their
            ' still-open transactions.
            Sql = "SELECT top 99999 count(*) as Num FROM Lock with (NOLOCK) where ID=-1 AND Tabella=@Tabella AND SessioneLock<>" & SessioneLock.ToString
            Cm = New SqlClient.SqlCommand(Sql, CnLock, Trans)
            ' If(Tabella, "") turns Nothing into an empty string so the parameter always carries a
            ' value.
            Cm.Parameters.AddWithValue("@Tabella", If(Tabella, ""))
            Da = New SqlClient.SqlDataAdapter(Cm)
            Dt = New DataTable
            Da.Fill(Dt)

            Ris = Dt.Rows(0)("Num")
            Dt.Clear()
            Da.Dispose()
            If Ris > 0 Then Thread.Sleep(400)
            Num += 1
            ' Num reaches 101 after 101 passes, about 40 s of sleeping. The modal warning then
            ' blocks the thread until it is dismissed, and the counter restarts, so the warning
            ' repeats while the wait lasts.
            If Num > 100 Then
                MsgBox("LockTabella1 " & Tabella & ":" & vbCrLf & "Tabella In uso da un altro utente", MsgBoxStyle.Exclamation)
                Num = 0
            End If
        Loop

        'Ora la inserisce nella tabella lock  per tenerla bloccata
        Sql = "INSERT INTO [dbo].[Lock] (Tabella, ID, Utente, SessioneLock) "
        Sql = Sql & "VALUES(@Tabella,-1,@Utente," & SessioneLock & ")"
        Dim Ins As New SqlClient.SqlCommand(Sql, CnLock, Trans)
        Ins.Parameters.AddWithValue("@Tabella", If(Tabella, ""))
        Ins.Parameters.AddWithValue("@Utente", My.User.Name)
        Ins.ExecuteNonQuery()
        Return True
    End Function

    ''' <summary>
    ''' Reads the IDs of the Tabella rows matched by Where, which is raw SQL placed after WHERE; an
    ''' empty Where takes every row, up to 99999. It then waits while other sessions hold Lock rows
    ''' for any of those IDs, and inserts one Lock row per matched record under this session.
    ''' </summary>
    Public Function LockRecord(ByVal Tabella As String, ByVal Where As String, ByVal CnString As String) As Boolean
        If CnLock.State <> ConnectionState.Open Then
            CnLock.ConnectionString = CnString
            CnLock.Open()
            Trans = CnLock.BeginTransaction(TransTipo)
        End If


        Dim Sql As String

        Dim WhereLock As String = ""

        'Legge tutti i record utilizzati e costruisce lo whereID per crearne la condizione per bloccarli
        Sql = "Select top 99999 ID from " & Tabella & " WITH (NOLOCK) "
        If Where <> "" Then Sql = Sql & " where " & Where
        Dim Cm2 As New SqlClient.SqlCommand(Sql, CnLock, Trans)
        Dim Da2 As New SqlClient.SqlDataAdapter(Cm2)
        Dim Dt2 As New DataTable
        Da2.Fill(Dt2)

        ' Example: IDs 5 and 9 build " OR ID=5 OR ID=9". Mid from position 5 drops the leading "
        ' OR ", giving "ID=5 OR ID=9".
        For i As Integer = 0 To Dt2.Rows.Count - 1
            WhereLock = WhereLock & " OR ID=" & Dt2(i)("ID")
        Next
        Dt2.Clear()
        Da2.Dispose()
        WhereLock = Mid(WhereLock, 5)

        ' When no record matched, WhereLock is empty, so both the wait and the insert are skipped
        ' and the call returns True at once.
        If WhereLock <> "" Then
            'Controlla se guesti documenti erano già utilizzati da un altro utente
            Dim Num As Integer = 0
            Dim Ris As Integer = 1
            Do While (Ris > 0)
                ' Only Lock rows whose ID is among the selected IDs are counted, so another
                ' session's table-level row (ID=-1) counts here only if a selected record has ID
                ' -1.
                Sql = "SELECT top 99999 count(*) as Num FROM Lock with (NOLOCK) where Tabella=@Tabella AND SessioneLock<>" & SessioneLock.ToString
                If WhereLock <> "" Then Sql = Sql & " and (" & WhereLock & ")"
                Dim Cm As New SqlClient.SqlCommand(Sql, CnLock, Trans)
                Cm.Parameters.AddWithValue("@Tabella", Tabella)
                Dim Da As New SqlClient.SqlDataAdapter(Cm)
                Dim Dt As New DataTable
                Da.Fill(Dt)

                Ris = Dt(0)("Num")
                Dt.Clear()
                Da.Dispose()
                If Ris > 0 Then Thread.Sleep(400)
                Num += 1
                ' The threshold here is 11 passes, about 4.4 s of sleeping between warnings.
                If Num > 10 Then
                    MsgBox("LockRecord1: Documento o tabella in uso da un altro utente")
                    Num = 0
                End If
                Dt2.Clear()
                Da2.Dispose()
            Loop

            'Ora li inserisce nella tabella lock  per tenerli bloccati
            Sql = "INSERT INTO [dbo].[Lock] (Tabella,ID,Utente,SessioneLock) "
            ' INSERT…SELECT re-reads Tabella with the same ID condition and writes one Lock row
            ' per record found. "SessioneLock=<n>" in the select list is a column alias carrying
            ' the constant session number.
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
    ''' Given a table name, deletes this session's table-level rows for it. Given Nothing or an
    ''' empty string, both of which compare equal to "" in VB, it rolls back the transaction, which
    ''' discards every uncommitted Lock row of this instance, and closes the connection so the next
    ''' Lock call starts afresh. Errors only raise a message box, and it returns True.
    ''' </summary>
    Public Function UnLockTabella(ByVal NomeTabella As String) As Boolean
        If CnLock.State = ConnectionState.Closed Then Return True
        Try
            Dim Sql As String
            If NomeTabella <> "" Then
                ' SELECT * from the single Lock table lets SqlCommandBuilder derive the DELETE.
                ' That needs a primary key or unique column in Lock; otherwise GetDeleteCommand
                ' throws and the catch shows the message.
                Sql = "select * from Lock where SessioneLock=" & SessioneLock & " AND ID=-1 and Tabella=@Tabella"
                Dim Cm As New SqlClient.SqlCommand(Sql, CnLock, Trans)
                Cm.Parameters.AddWithValue("@Tabella", NomeTabella)
                Dim Da As New SqlClient.SqlDataAdapter(Cm)
                Dim Dt As New DataTable
                Da.Fill(Dt)
                ' Rows are walked backwards because AcceptChanges removes each deleted row from
                ' Dt. Update sends that row's DELETE before the next index is used.
                For r As Integer = Dt.Rows.Count - 1 To 0 Step -1
                    Dt.Rows(r).Delete()
                    Dim Cb As New SqlClient.SqlCommandBuilder(Da)
                    Da.DeleteCommand = Cb.GetDeleteCommand()
                    Da.Update(Dt)
                    Dt.AcceptChanges()
                Next
                Dt.Clear()
                Da.Dispose()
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
    ''' Same as UnLockTabella, but without the ID=-1 filter, so it removes every Lock row this
    ''' session holds for the table, both record and table-level. On a closed connection, Exit
    ''' Function returns the default False, not True.
    ''' </summary>
    Public Function UnLockRecord(ByVal NomeTabella As String) As Boolean
        If CnLock.State = ConnectionState.Closed Then Exit Function
        Try
            Dim Sql As String
            If NomeTabella <> "" Then
                Sql = "select * from Lock where SessioneLock=" & SessioneLock & " AND Tabella=@Tabella"
                Dim Cm As New SqlClient.SqlCommand(Sql, CnLock, Trans)
                Cm.Parameters.AddWithValue("@Tabella", NomeTabella)
                Dim Da As New SqlClient.SqlDataAdapter(Cm)
                Dim Dt As New DataTable
                Da.Fill(Dt)
                For r As Integer = Dt.Rows.Count - 1 To 0 Step -1
                    Dt.Rows(r).Delete()
                    Dim Cb As New SqlClient.SqlCommandBuilder(Da)
                    Da.DeleteCommand = Cb.GetDeleteCommand()
                    Da.Update(Dt)
                    Dt.AcceptChanges()
                Next
                Dt.Clear()
                Da.Dispose()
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
    ''' Seeding Random from a fresh Guid hash keeps instances created within the same clock tick
    ''' from getting the same seed. Next(1, 9999999) excludes its upper bound, giving 1 to 9999998.
    ''' </summary>
    Public Sub New()
        'Mette a valore il numero di sessione del lock non dovrà mai collidere,
        'ma metto un numero alto per risicare
        Dim Ra As New Random(Guid.NewGuid().GetHashCode())
        SessioneLock = Ra.Next(1, 9999999)
    End Sub

End Class
