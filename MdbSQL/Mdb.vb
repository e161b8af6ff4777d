Imports System.Data.SqlClient
Imports System.Runtime.InteropServices

''' <summary>
''' Holds one SqlConnection and an optional current transaction, and builds SQL text from a table
''' name plus alternating field name/value arguments. Almost every command runs on Cn with Trans, so
''' it joins any open transaction. TestLockTabella is the exception: it opens its own connection.
''' </summary>
Public Class Mdb
    ''' <summary>
    ''' Opened by Open and closed by mClose; every command built in this class except the one in
    ''' TestLockTabella runs on it.
    ''' </summary>
    Public Cn As System.Data.SqlClient.SqlConnection
    Public UserName As String = My.User.Name
    Public MmEng As Mengine
    ''' <summary>
    ''' mClose disposes every item in this collection and stops with error 2153 at the first one
    ''' whose _RsGriglia is False.
    ''' </summary>
    Public MRecordsets As New Collection
    ''' <summary>
    ''' Key under which Open registers this instance in MmEng.mDbs; mClose removes the entry by the
    ''' same key.
    ''' </summary>
    Public MdbsItem As String
    Public FrmMdi As Object
    Public Frm As Object
    Friend ProgressNum As New Collection
    Friend nH As Integer
    Public Aperto As Boolean = False
    ''' <summary>
    ''' Open raises an error when a value is supplied here, so after a successful Open it is always
    ''' Nothing.
    ''' </summary>
    Public DbServer As MdbSQL.Mdb
    Public StrConn As String
    ''' <summary>
    ''' Set by TransactionBegin and passed to each SqlCommand built on Cn; while it is Nothing,
    ''' commands run outside any transaction.
    ''' </summary>
    Public Trans As System.Data.SqlClient.SqlTransaction
    Public Event Avanzamento(ByVal Str As String)
    ''' <summary>
    ''' Isolation level that TransactionBegin uses; ReadCommitted unless changed.
    ''' </summary>
    Private TransTipo As IsolationLevel = IsolationLevel.ReadCommitted
    Public Lo As New SqlLock


    ''' <summary>
    ''' Stores the arguments, takes the next MmEng.I value as this instance's key, opens Cn and
    ''' registers the instance in MmEng.mDbs under that key. If the connection fails, the user sees
    ''' a message box and the call ends with error 2151 instead of returning.
    ''' </summary>
    Public Function Open(ByVal MmEngx As Mengine, ByVal StrConnx As String, Optional ByVal FrmMdiX As Object = Nothing, Optional ByVal FrmX As Object = Nothing, Optional ByVal DbServerx As Mdb = Nothing, Optional ByVal Esclusivo As Boolean = False, Optional ByVal ReadOnlyx As Boolean = False) As Boolean
        Dim S As String

        MmEng = MmEngx
        Frm = FrmX
        StrConn = StrConnx
        DbServer = DbServerx

        ' The counter moves forward before any check, so a failed Open still uses up a number.
        MmEng.I = MmEng.I + 1

        If DbServer IsNot Nothing Then
            Err.Raise(99999, "Si sta cercando di aprire un DbLocale")
        End If
        Try
            Cn = New System.Data.SqlClient.SqlConnection(StrConn)
            Cn.Open()
            Aperto = True

            FrmMdi = FrmMdiX
            Frm = Frm
            MdbsItem = MmEng.I

            ' mClose later removes the entry with this same key through MdbsItem.
            MmEng.mDbs.Add(Me, MmEng.I)
        Catch excp As Exception
            S = "Mdb.Open: Impossibile aprire l'archivio " & StrConn & vbLf & "(2151 - " & excp.Message & ")"
            MsgBox(S, MsgBoxStyle.Exclamation, "TalreDor")
            Err.Raise(2151, "MEngine", S)
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Runs Sql, whose result must have an ID column, then counts Lock rows for the table named
    ''' after FROM whose ID is among those returned. Example: "select ID from Ordini where X=1"
    ''' returning IDs 3 and 7 gives Tabella "ORDINI" (upper-cased) and " ID=3 OR ID=7". If Sql
    ''' returns no rows, the method returns False without querying Lock.
    ''' </summary>
    Public Function TestLockTabella(ByVal Sql As String) As Boolean
        Dim S As String = Mid(Sql.ToUpper, InStr(Sql.ToUpper, "FROM") + 5, 1000)
        If InStr(S, " ") > 0 Then S = Mid(S, 1, InStr(S, " ") - 1)
        Dim T As String = S
        Dim W As String = ""

        ' A separate connection keeps this check out of Trans; the Finally block disposes it.
        Dim Cn As New SqlClient.SqlConnection
        Cn.ConnectionString = StrConn
        Cn.Open()
        Try

        Dim CMD As New SqlCommand(Sql, Cn)
        Dim R As SqlDataReader = CMD.ExecuteReader()

        Do While R.Read()
            If W <> "" Then W = W & " OR"
            W = W & " ID=" & CStr(R("ID"))
        Loop
        ' The reader must be closed before the same command and connection run the count query.
        R.Close()

        If W <> "" Then
            Sql = "SELECT count(*) FROM Lock with (NOLOCK) WHERE Tabella=@Tabella AND ( " & W & " )"
            CMD.CommandText = Sql
            CMD.Parameters.AddWithValue("@Tabella", T)
            Return CInt(CMD.ExecuteScalar()) > 0
        Else
            Return False
        End If
        Finally
            Cn.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Commit and rollback act on the transaction from TransactionBegin; neither one sets Trans
    ''' back to Nothing.
    ''' </summary>
    Public Sub TransactionCommit()
        Me.Trans.Commit()
    End Sub

    Public Sub TransactionRollback()
        Me.Trans.Rollback()
    End Sub

    ''' <summary>
    ''' Starts a transaction on Cn and stores it in Trans, so later commands built with Me.Trans
    ''' enlist in it.
    ''' </summary>
    Public Function TransactionBegin() As SqlTransaction
        Me.Trans = Me.Cn.BeginTransaction(TransTipo, "talredor")
        Return Me.Trans
    End Function

    ''' <summary>
    ''' Arguments after the table come in name/value pairs joined with " And "; an odd count fails
    ''' with index out of range. Example: Delete("Righe","Ordine",5,"Riga",2) produces two
    ''' conditions. Without pairs the statement has no WHERE. It goes straight to ExecuteNonQuery,
    ''' not through Execute, and returns the rows affected.
    ''' </summary>
    Public Function Delete(ByVal Tabella As String, ByVal ParamArray NomeCampo() As Object) As Integer
        Dim Where As String = ""

        Dim RsTmp As New Recordset

        Dim Sql As String = "delete from " & Tabella
        If NomeCampo IsNot Nothing AndAlso NomeCampo.Length > 0 Then
            Where = " WHERE "
            For I As Integer = 0 To UBound(NomeCampo) Step 2
                Where = Where & Cw(NomeCampo(I), "=", NomeCampo(I + 1)) & " And "
            Next
            ' Cutting 4 characters turns the final " And " into a single trailing space.
            Where = Mid(Where, 1, Len(Where) - 4)
        End If
        Sql = Sql & Where

        Delete = New System.Data.SqlClient.SqlCommand(Sql, Me.Cn, Me.Trans).ExecuteNonQuery()
    End Function
    ''' <summary>
    ''' Reads CampoRitorno from the first row the server returns for the pair conditions. When there
    ''' is no row, or the value is NULL, it returns a default chosen by column type instead:
    ''' 1980-01-01, "", 0D, 0 or False. Any other type raises an error. Only a COMException from the
    ''' open is wrapped as 2154.
    ''' </summary>
    Public Function RicTabN(ByVal Tabella As String, ByVal CampoRitorno As String, ByVal ParamArray NomeCampo() As Object)
        Dim Where As String = ""
        Dim I As Integer

        Dim RsTmp As Recordset

        Dim Sql As String = "Select top 1 " & CampoRitorno & " FROM " & Tabella & " "
        If NomeCampo IsNot Nothing AndAlso NomeCampo.Length > 0 Then
            Where = " WHERE "
            For I = 0 To UBound(NomeCampo) Step 2
                Where = Where & Cw(NomeCampo(I), "=", NomeCampo(I + 1)) & " And "
            Next
            Where = Mid(Where, 1, Len(Where) - 4)
        End If
        Sql = Sql & Where

        RsTmp = New Recordset
        Try
            RsTmp.Open(Me, Sql, False, "")
        Catch ex As COMException
            Err.Raise(2154, "Mdb", "RicTabN: " & Tabella & vbCrLf & "Campo ritorno: " & CampoRitorno & vbCrLf & vbCrLf & ex.Message)
        End Try
        Dim Val

        ' With no row, the column type from the recordset still picks the default.
        If RsTmp.NoMatch = True Then
            Dim Tipo As System.Type = RsTmp(0).Tipo
            If Tipo Is GetType(Date) Then
                Val = New Date(1980, 1, 1)
            ElseIf Tipo Is GetType(String) Then
                Val = ""
            ElseIf Tipo Is GetType(Decimal) Then
                Val = 0D
            ElseIf Tipo Is GetType(Short) OrElse Tipo Is GetType(Long) OrElse Tipo Is GetType(Integer) Then
                Val = 0
            ElseIf Tipo Is GetType(Boolean) Then
                Val = False
            Else
                Err.Raise(2155, "Mdb", "RicTabN: Tipo non previsto" & Tabella & vbCrLf & "Campo ritorno: " & CampoRitorno)
            End If
        Else
            Val = RsTmp(0).Value
        End If

        ' Covers a row that was found but holds NULL; the default comes from the same type table.
        If Val Is DBNull.Value Then
            Dim Tipo As System.Type = RsTmp(0).Tipo
            If Tipo Is GetType(Date) Then
                Val = New Date(1980, 1, 1)
            ElseIf Tipo Is GetType(String) Then
                Val = ""
            ElseIf Tipo Is GetType(Decimal) Then
                Val = 0D
            ElseIf Tipo Is GetType(Short) OrElse Tipo Is GetType(Long) OrElse Tipo Is GetType(Integer) Then
                Val = 0
            ElseIf Tipo Is GetType(Boolean) Then
                Val = False
            Else
                Err.Raise(2156, "Mdb", "RicTabN: Tipo non previsto" & Tabella & vbCrLf & "Campo ritorno: " & CampoRitorno)
            End If
        End If
        RsTmp.Dispose()
        Return Val
    End Function

    ''' <summary>
    ''' Same defaults as RicTabN, keyed on the type read from the schema. It returns Nothing when
    ''' the type cannot be read or is not in the list.
    ''' </summary>
    Private Function GetDefaultForFieldType(Tabella As String, Campo As String) As Object
        Dim colType As System.Type = GetColumnType(Tabella, Campo)

        If colType Is Nothing Then
            Return Nothing
        ElseIf colType Is GetType(String) Then
            Return ""
        ElseIf colType Is GetType(Integer) OrElse colType Is GetType(Short) OrElse colType Is GetType(Long) Then
            Return 0
        ElseIf colType Is GetType(Decimal) Then
            Return 0D
        ElseIf colType Is GetType(DateTime) Then
            Return New DateTime(1980, 1, 1)
        ElseIf colType Is GetType(Boolean) Then
            Return False
        ElseIf colType Is GetType(DBNull) Then
            Return DBNull.Value
        Else
            Return Nothing
        End If
    End Function


    ''' <summary>
    ''' A SchemaOnly reader returns column metadata without fetching rows; the first schema row's
    ''' DataType is the .NET type of Campo. Any failure is swallowed and gives Nothing.
    ''' </summary>
    Private Function GetColumnType(Tabella As String, Campo As String) As System.Type
        Try
            Using cmd As New SqlCommand("SELECT TOP 1 [" & Campo & "] FROM [" & Tabella & "]", Cn)
                ' A command on a connection with a pending transaction must carry that
                ' transaction, or ADO.NET refuses to run it.
                If Trans IsNot Nothing Then cmd.Transaction = Trans
                Using rdr = cmd.ExecuteReader(CommandBehavior.SchemaOnly)
                    If rdr.FieldCount > 0 Then
                        Dim schema As DataTable = rdr.GetSchemaTable()
                        If schema.Rows.Count > 0 Then
                            Return CType(schema.Rows(0)("DataType"), System.Type)
                        End If
                    End If
                End Using
            End Using
        Catch ex As Exception
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Counts the rows that match the pairs and returns True for any count above zero; with no
    ''' pairs it asks whether the table has any row. Unlike the other builders, each value passes
    ''' through RestApicidoppi first.
    ''' </summary>
    Public Function Esiste(ByVal Tabella As String, ByVal ParamArray NomeCampo() As Object) As Boolean
        Dim Sql As String = ""
        Dim I As Integer

        If NomeCampo.Length > 0 Then
            Sql = "Select count(*) from " & Tabella & " Where "
            For I = 0 To UBound(NomeCampo) Step 2
                Sql = Sql & Cw(NomeCampo(I), "=", RestApicidoppi(NomeCampo(I + 1))) & " and "
            Next
            Sql = Mid(Sql, 1, Len(Sql) - 4)
        Else
            Sql = "Select count(*) from " & Tabella
        End If

        Dim Rs As New Recordset
        Rs.Open(Me, Sql, False, "")
        Dim Num = Rs(0).Value
        Rs.Dispose(True)

        If Num = 0 Then
            Return False
        Else
            Return True
        End If

    End Function
    ''' <summary>
    ''' Doubles single quotes only in String values, so "O'Neil" becomes "O''Neil"; other values are
    ''' just converted with ToString.
    ''' </summary>
    Private Function RestApicidoppi(ByVal valore) As String
        If TypeOf valore Is String Then
            Return valore.ToString.Replace("'", "''")
        End If
        Return valore.ToString
    End Function
    ''' <summary>
    ''' Passes the table name and this instance's connection string on to Lo.
    ''' </summary>
    Public Sub LockTabella(ByVal NomeTabella As String)
        Lo.LockTabella(NomeTabella, StrConn)
    End Sub

    Public Sub UnLockTabella(ByVal NomeTabella As String)
        Lo.UnLockTabella(NomeTabella)
    End Sub

    ''' <summary>
    ''' For UPDATE and DELETE, the original condition is first used to select matching IDs inside
    ''' Trans. Everything after WHERE is then replaced with an explicit ID list. Example: "UPDATE
    ''' Art SET P=1 WHERE Cat=3" matching IDs 4 and 9 runs as "UPDATE Art SET P=1 WHERE ID=4 OR
    ''' ID=9". Returns the rows affected.
    ''' </summary>
    Public Function Execute(ByVal sql As String, Optional ByVal CambiaCanTabTemp As Boolean = True) As Integer
        sql = ToglieTrueFalse(sql)
        If Mid(sql.ToUpper, 1, 6) = "UPDATE" Or Mid(sql.ToUpper, 1, 6) = "DELETE" Then
            Dim Where As String
            Dim X = InStr(sql.ToUpper, "WHERE")
            Dim S As String = sql.ToUpper
            ' Without WHERE, only the upper-cased copy gets "WHERE 1=1", so the ID selection
            ' covers every row.
            If X = 0 Then S = S & " WHERE 1=1"
            Where = Mid(S, InStr(S, "WHERE") + 6, 9999)
            ' "UPDATE " is 7 characters, so the table name starts at position 8 and is cut at the
            ' next space, keeping that space.
            Dim NomeTab As String = Mid(sql.ToUpper, 8, 9999)
            If Mid(sql.ToUpper, 1, 6) = "UPDATE" Then
                NomeTab = Mid(NomeTab, 1, InStr(NomeTab, " "))
            End If
            ' For DELETE, the table is the word after FROM, taken the same way as in
            ' TestLockTabella.
            If Mid(sql.ToUpper, 1, 6) = "DELETE" Then
                Dim S8 As String = Mid(sql.ToUpper, InStr(sql.ToUpper, "FROM") + 5, 1000)
                If InStr(S8, " ") > 0 Then S8 = Mid(S8, 1, InStr(S8, " ") - 1)
                NomeTab = S8
            End If
            Dim St = "Select ID from " & NomeTab & " where " & Where
            Dim CMD2 = New System.Data.SqlClient.SqlCommand(St, Me.Cn, Me.Trans)
            Dim Da = New SqlClient.SqlDataAdapter(CMD2)
            Dim table = New DataTable()
            Da.Fill(table)
            Dim Idout As String = ""
            For I = 0 To table.Rows.Count - 1
                Idout = Idout & " OR ID=" & CStr(table(I)("ID"))
            Next
            If Idout = "" Then
                ' No matching rows gives "1=0", so the rewritten statement touches nothing.
                Idout = "1=0"
            Else
                ' Drops the leading " OR" of the first term.
                Idout = Mid(Idout, 4, 999999)
            End If
            ' Only UPDATE gets a WHERE appended here. A DELETE without WHERE is left unrewritten
            ' and is stopped by the check below.
            If X = 0 And Mid(sql.ToUpper, 1, 6) = "UPDATE" Then sql = sql & " WHERE "
            ' Keeps the text through "WHERE" and the character after it, then appends the ID list.
            If InStr(sql.ToUpper, "WHERE") > 0 Then sql = Mid(sql, 1, InStr(sql.ToUpper, "WHERE") + 5) & Idout
        End If
        ' Refuses, with message box and error 9999, any statement that mentions DELETE anywhere
        ' but has no WHERE.
        If sql.ToUpper.Contains("WHERE") = False And sql.ToUpper.Contains("DELETE") Then
            MsgBox("MDB.EXECUTE senza where: " & sql)
            Err.Raise(9999, "MDB.EXECUTE senza where: " & sql)
        End If
        Return New System.Data.SqlClient.SqlCommand(sql, Me.Cn, Me.Trans).ExecuteNonQuery()

    End Function

    ''' <summary>
    ''' Returns the largest CampoRitorno (DESC) or, with PrimoValore True, the smallest (ASC) among
    ''' rows that match the pairs. It uses the same type-based defaults as RicTabN for no row or
    ''' NULL.
    ''' </summary>
    Public Function UltimoValore(ByVal Tabella As String, ByVal CampoRitorno As String, Optional ByVal NomeCampo() As Object = Nothing, Optional ByVal PrimoValore As Boolean = False)
        Dim Where As String = ""
        Dim I As Integer

        Dim Sql As String = "SELECT top 1 " & CampoRitorno
        Sql = Sql & " FROM " & Tabella
        If NomeCampo IsNot Nothing AndAlso NomeCampo.Length > 0 Then
            Where = " WHERE "
            For I = 0 To UBound(NomeCampo) Step 2
                Where = Where & Cw(NomeCampo(I), "=", NomeCampo(I + 1)) & " and "
            Next
            Where = Mid(Where, 1, Len(Where) - 4)
        End If
        Sql = Sql & Where

        Sql = Sql & " ORDER BY " & CampoRitorno
        If PrimoValore = False Then
            Sql = Sql & " DESC"
        Else
            Sql = Sql & " ASC"
        End If


        Dim RsTmp As New Recordset
        RsTmp.Open(Me, Sql, False, "")
        Dim Val

        If RsTmp.NoMatch = True Then
            Dim Tipo As System.Type = RsTmp(0).Tipo
            If Tipo Is GetType(Date) Then
                Val = New Date(1980, 1, 1)
            ElseIf Tipo Is GetType(String) Then
                Val = ""
            ElseIf Tipo Is GetType(Decimal) Then
                Val = 0D
            ElseIf Tipo Is GetType(Short) OrElse Tipo Is GetType(Long) OrElse Tipo Is GetType(Integer) Then
                Val = 0
            ElseIf Tipo Is GetType(Boolean) Then
                Val = False
            Else
                Err.Raise(2155, "Mdb", "RicTabN: Tipo non previsto" & Tabella & vbCrLf & "Campo ritorno: " & CampoRitorno)
            End If
        Else
            Val = RsTmp(0).Value
        End If


        If Val Is DBNull.Value Then
            Dim Tipo As System.Type = RsTmp(0).Tipo
            If Tipo Is GetType(Date) Then
                Val = New Date(1980, 1, 1)
            ElseIf Tipo Is GetType(String) Then
                Val = ""
            ElseIf Tipo Is GetType(Decimal) Then
                Val = 0D
            ElseIf Tipo Is GetType(Short) OrElse Tipo Is GetType(Long) OrElse Tipo Is GetType(Integer) Then
                Val = 0
            ElseIf Tipo Is GetType(Boolean) Then
                Val = False
            Else
                Err.Raise(2156, "Mdb", "RicTabN: Tipo non previsto" & Tabella & vbCrLf & "Campo ritorno: " & CampoRitorno)
            End If
        End If
        RsTmp.Dispose()
        Return Val
    End Function

    ''' <summary>
    ''' ParamArray form for the largest value.
    ''' </summary>
    Public Function UltimoValore(ByVal Tabella As String, ByVal CampoRitorno As String, ByVal ParamArray NomeCampo() As Object)
        Return UltimoValore(Tabella, CampoRitorno, NomeCampo, False)
    End Function

    ''' <summary>
    ''' ParamArray form for the smallest value.
    ''' </summary>
    Public Function PrimoValore(ByVal Tabella As String, ByVal CampoRitorno As String, ByVal ParamArray NomeCampo() As Object)
        Return UltimoValore(Tabella, CampoRitorno, NomeCampo, True)
    End Function


    ''' <summary>
    ''' Builds "update ... set" from the pairs and runs it through Execute, so it gets the ID
    ''' rewrite. Without pairs it updates every row. Any failure is raised again as 2155 with the
    ''' table and field names.
    ''' </summary>
    Public Sub UpDtTabN(ByVal Tabella As String, ByVal NomeCampoDaAggiornare As String, ByVal ValoreCampoDaAggiornare As Object, ByVal ParamArray NomeCampo() As Object)
        Static CreatetempTableCounter As Integer
        Dim I As Integer
        CreatetempTableCounter += 1

        Dim s = Tabella & NomeCampoDaAggiornare & CStr(CreatetempTableCounter) & Int(Rnd() * 1000).ToString

        Dim Sql = "update " & Tabella & " set " & Cw(NomeCampoDaAggiornare, "=", ValoreCampoDaAggiornare) & " "

        If NomeCampo IsNot Nothing AndAlso NomeCampo.Length > 0 Then
            Sql = Sql & "where "
            For I = 0 To UBound(NomeCampo) Step 2
                Sql = Sql & Cw(NomeCampo(I), "=", NomeCampo(I + 1)) & " and "
            Next
            Sql = Mid(Sql, 1, Len(Sql) - 4)
        End If
        Try
            Execute(Sql)
        Catch ex As Exception
            Err.Raise(2155, "Mdb", "UpDtTabN: " & Tabella & vbCrLf & "Nome campo da aggiornare: " & NomeCampoDaAggiornare & vbCrLf & vbCrLf & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Releases locks, disposes open recordsets and any transaction, closes and clears the pool,
    ''' then deregisters this instance. The recordset loop only ends when MRecordsets is empty, so
    ''' each dispose has to remove its item. An error 2153 leaves the connection open.
    ''' </summary>
    Public Sub mClose()
        Me.Lo.UnLockTabella("")

        If Not MRecordsets Is Nothing Then
            If Not MRecordsets Is Nothing Then
                Do Until MRecordsets.Count() = 0
                    If MRecordsets.Item(1)._RsGriglia = False Then Err.Raise(2153, "Mdb", "MDB.MCLOSE: Recordset aperto: " & MRecordsets.Item(1).name) : Exit Do
                    MRecordsets.Item(1).dispose()
                Loop
            End If
        End If

        If Me.Trans IsNot Nothing Then
            Me.Trans.Dispose()
        End If

        Me.Cn.Close()
        ' Clears the pooled physical connections for this connection string, so the next open
        ' makes a fresh one.
        SqlConnection.ClearPool(Me.Cn)

        Aperto = False
        MmEng.mDbs.Remove(Me.MdbsItem)

        Me.Finalize()
    End Sub

    Public Sub CopiaSUtemp(ByVal X As String, ByVal y As String)
        MsgBox("CopiaSUtemp da non usare")
    End Sub

    Private Sub Mdb_Avanzamento(ByVal Str As String) Handles Me.Avanzamento

    End Sub

    ''' <summary>
    ''' Drops the table if OBJECT_ID finds it in tempdb, then appends an ID column and creates the
    ''' table with a clustered primary key on ID. Example: with two TabTemp entries, S grows to
    ''' three, the third being ID. ReDim Preserve allocates a new array, so the caller's array stays
    ''' unchanged. Always returns Nothing.
    ''' </summary>
    Public Function CreaTabellaTmp(ByVal Nome As String, ByVal S() As TabTemp)
        Static TemptableCounter As Integer
        TemptableCounter += 1

        Dim Res = New SqlCommand("IF OBJECT_ID(N'TempDB.dbo." & Nome & "', N'U') IS NOT NULL BEGIN select 1 as res END ELSE select 0 as res", Me.Cn, Me.Trans).ExecuteScalar

        If Res = 1 Then
            'lo cancello
            Call New SqlCommand("DROP TABLE " & Nome, Me.Cn, Me.Trans).ExecuteNonQuery()
        End If

        ReDim Preserve S(S.Length)


        S(S.Length - 1).Nome = "ID"
        ' CreaSqlField turns an integer field named ID into int IDENTITY(1,1) NOT NULL.
        S(S.Length - 1).Tipo = GetType(Short)

        Dim Sql As String = "CREATE TABLE [" & Nome & "](" & vbCrLf
        For Each Campo In S
            Sql = Sql & Me.CreaSqlField(Campo)
            Sql = Sql & "," & vbCrLf
        Next
        ' The constraint name gets a random number plus the static counter, so repeated creations
        ' do not reuse the same PK name.
        Dim R As New Random(TimeOfDay.Millisecond + TimeOfDay.Second + TemptableCounter)

        Sql = Sql & "Constraint [PK_" & (R.Next(1, 9999990) + TemptableCounter).ToString & "] PRIMARY KEY CLUSTERED ([ID] Asc)With (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = On, ALLOW_PAGE_LOCKS = On) On [PRIMARY]) On [PRIMARY]"

        ' On failure the user sees the generated SQL before the exception is rethrown.
        Try
            Call New System.Data.SqlClient.SqlCommand(Sql, Me.Cn, Me.Trans).ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message & vbCrLf & vbCrLf & Sql)
            Throw
        End Try

        Return Nothing
    End Function
    ''' <summary>
    ''' Creates an empty local temp table "#" + name with the source table's columns, dropping any
    ''' earlier one first. Example: "Articoli" gives "#Articoli". A local temp table belongs to the
    ''' session that creates it, so only Cn sees it. Returns Nothing.
    ''' </summary>
    Public Function CreaTabellaTmpDaTabella(ByVal ExistingTableName As String)
        Dim S = "#" & ExistingTableName
        Dim Df = String.Format(vbCrLf &
            "            IF OBJECT_ID('tempdb..{0}') IS NOT NULL" & vbCrLf &
            "                DROP TABLE {1};" & vbCrLf &
            "            SELECT TOP 0 *" & vbCrLf &
            "            INTO {2}" & vbCrLf &
            "            FROM {3}; ", S, S, S, ExistingTableName)

        Call New System.Data.SqlClient.SqlCommand(Df, Me.Cn, Me.Trans).ExecuteNonQuery()

        Return Nothing
    End Function

    ''' <summary>
    ''' Produces one column definition. Short, Long and Integer all map to int, Boolean to smallint,
    ''' Decimal to (18,2), and String to NVARCHAR of Lun. Example: TabTemp("Qta", Decimal, 0) gives
    ''' "[Qta] [Decimal] (18,2) NULL". An unlisted type shows a message and still returns the name
    ''' with its nullability.
    ''' </summary>
    Private Function CreaSqlField(ByVal S As TabTemp) As String
        Dim ss As String = ""

        ss = ss & "[" & S.Nome & "] "
        Select Case S.Tipo
            Case GetType(Date)
                ss = ss & "[Date] "
            Case GetType(Short), GetType(Long), GetType(Integer)
                ss = ss & "[int] "
                If S.Nome.ToUpper = "ID" Then
                    ss = ss & "IDENTITY(1,1) "
                End If
            Case GetType(Boolean)
                ss = ss & "[smallint] "
            Case GetType(String)
                ss = ss & "[NVARCHAR] (" & S.Lun.ToString & ") "
            Case GetType(Decimal)
                ss = ss & "[Decimal] (" & 18.ToString & "," & 2.ToString & ") "
            Case Else
                MsgBox("ConfrDb: Tipo non previsto" & vbCrLf & S.Tipo.ToString & vbCrLf & S.Nome)
        End Select

        If S.Nome.ToUpper = "ID" Then
            ss = ss & "Not NULL "
        Else
            ss = ss & "NULL"
        End If

        Return ss

    End Function

    ''' <summary>
    ''' Describes one column for CreaTabellaTmp; Lun is used only as the NVARCHAR length for String.
    ''' </summary>
    Public Structure TabTemp
        Dim Nome As String
        Dim Tipo As System.Type
        Dim Lun As Integer
        Public Sub New(ByVal Nomex As String, ByVal Tipox As System.Type, ByVal Lunx As Integer)
            Nome = Nomex
            Tipo = Tipox
            Lun = Lunx
        End Sub
    End Structure



End Class
