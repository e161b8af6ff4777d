Imports System.IO
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Access.Dao
Imports DAO = Microsoft.Office.Interop.Access.Dao
Imports System.Data.SqlClient


Public Class ImportaDaAccessFrm

    ''' <summary>
    ''' A single DAO engine, created with the form, serves every OpenDatabase call, including each
    ''' folder in ImportaXXX.
    ''' </summary>
    Dim DbE As Microsoft.Office.Interop.Access.Dao.DBEngine = New Microsoft.Office.Interop.Access.Dao.DBEngineClass

    ''' <summary>
    ''' Raised with each table name just before that table is recreated, so a listener can follow
    ''' progress.
    ''' </summary>
    Public Event Stato(ByVal T As String)

    ''' <summary>
    ''' One connection object is reused: ApreDb first points it at the server to create the
    ''' database, then at the new database. Its ConnectionString can only be changed while it is
    ''' closed.
    ''' </summary>
    Dim DbDest As New SqlClient.SqlConnection
    Dim DbOrig As Microsoft.Office.Interop.Access.Dao.Database
    Dim CartellaDB As String
    Public NomeDbOrig As String
    Public StrConn As String
    Dim PercorsoDb As String
    Dim DirArchivi As String
    Dim NomeDitta As String
    Public StrConnDbDest As String

    ''' <summary>
    ''' The whole single import (ImportaSingoloArchivio) runs synchronously inside Load. Show and
    ''' Refresh are needed to paint the progress, because the UI thread gets no idle time until the
    ''' import ends. ImportaXXX sets no company: its Show only shows the form, and it imports each
    ''' folder itself.
    ''' </summary>
    Private Sub ImportaDaAccessFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.Text = ""
        ' NomeDitta is set only by ImportaSingoloArchivio, so when ImportaXXX is used the form
        ' loads without importing anything.
        If NomeDitta Is Nothing Then Exit Sub
        Me.Show()
        ProgressBar1.Value = 5
        Me.Refresh()
        If Not ApreDb(DirArchivi, NomeDitta) Then
            Me.Close()
            Exit Sub
        End If
        ProgressBar1.Value = 7
        Me.Refresh()
        VerificaTabelle()
        ProgressBar1.Value = 99
        Me.Refresh()
        DbDest.Close()
        ' The Access file must be released by DAO before the move below can rename it.
        DbOrig.Close()
        ' After the rename, a second run for this company finds no WinCoge.accdb, and ApreDb fails
        ' at OpenDatabase. File.Move throws if WinCogeACCESS.accdb already exists.
        IO.File.Move(DirArchivi & "\" & NomeDitta & "\WinCoge.accdb", DirArchivi & "\" & NomeDitta & "\WinCogeACCESS.accdb")
        Me.Close()
    End Sub

    ''' <summary>
    ''' Leaves the Access file in place and keeps the progress bar where the previous folder left
    ''' it, since VerificaTabelle starts counting from the current value.
    ''' </summary>
    Public Sub ImportaXXX(ByVal DirArchivi As String)
        Me.Show()
        Dim DirInfo As New DirectoryInfo(DirArchivi)
        Dim FileIt() As DirectoryInfo = DirInfo.GetDirectories("*.DIT")

        For X As Integer = 0 To FileIt.Length - 1
            ' Mid is 1-based, so starting at Len-3 takes the last four characters. For "ROSSI.DIT"
            ' (length 9) that is characters 6 to 9, ".DIT". This keeps only exact .DIT endings,
            ' which the wildcard alone does not guarantee.
            If Mid(FileIt(X).Name.ToUpper, Len(FileIt(X).Name) - 3, 4) = ".DIT" Then
                NomeDbOrig = DirArchivi & "\" & FileIt(X).Name & "\WinCoge.accdb"
                ' Server-level connection string with no catalog; ApreDb uses it to run CREATE
                ' DATABASE.
                StrConn = GetSetting("TalreDor", "Cartelle", "DbGenerico")
                StrConnDbDest = StrConn & ";Initial Catalog=" & FileIt(X).Name
                If ApreDb(DirArchivi, FileIt(X).Name) Then
                    VerificaTabelle()
                    DbOrig.Close()
                End If
                ' Closed even when ApreDb failed, because the failure may come after DbDest was
                ' opened.
                DbDest.Close()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Only stores names; the import itself runs when the form's Load fires, so this must be called
    ''' before the form is shown.
    ''' </summary>
    Public Sub ImportaSingoloArchivio(ByVal DirArchivix As String, ByVal NomeDittax As String, ByVal StrConnx As String)
        DirArchivi = DirArchivix
        NomeDitta = NomeDittax
        StrConn = StrConnx
        ' The suffix is added here, so callers pass the bare company name. The result is both the
        ' folder name and the SQL Server database name.
        NomeDitta &= ".DIT"
        NomeDbOrig = DirArchivi & "\" & NomeDitta & "\WinCoge.accdb"
        StrConnDbDest = StrConn & ";Initial Catalog=" & NomeDitta
    End Sub

    ''' <summary>
    ''' Requires DbDest to be open. Each view's definition is appended to DefViewSQL followed by GO
    ''' and a line break, building a batch-separated script.
    ''' </summary>
    Public Sub LeggeViste()
        Dim DefViewSQL As String = ""
        Dim Sqlc As SqlClient.SqlCommand
        Dim dtTb As DataTable
        dtTb = DbDest.GetSchema("views")


        For Each dr As DataRow In dtTb.Rows
            Dim SCmd As String = "SELECT OBJECT_DEFINITION (OBJECT_ID(@NomeVista)) AS ObjectDefinition"
            Sqlc = New SqlClient.SqlCommand(SCmd, DbDest)
            Sqlc.Parameters.AddWithValue("@NomeVista", dr("TABLE_NAME"))
            Dim SRes = Sqlc.ExecuteScalar
            DefViewSQL &= SRes & "GO" & vbNewLine

        Next


    End Sub


    ''' <summary>
    ''' Each qualifying Access table is recreated in turn. A failure is reported per table and does
    ''' not stop the others.
    ''' </summary>
    Public Sub VerificaTabelle()
        Dim Tb As TableDef
        Dim Con As Decimal = ProgressBar1.Value
        For Each Tb In DbOrig.TableDefs
            ' Skips names starting with ~ or MSys, the table Contatore, and names containing the
            ' listed words. Only CEEX and LOCK are matched regardless of case; the other words
            ' must match exactly.
            If Mid(Tb.Name, 1, 1) <> "~" And _
            Mid(Tb.Name, 1, 4).ToUpper <> "MSYS" And _
            Tb.Name.ToUpper <> "CONTATORE" AndAlso _
            (Not Tb.Name.Contains("DOVREBBE") And _
            Not Tb.Name.Contains("incollamento") And _
            Not Tb.Name.Contains("salvataggio") And _
            Not Tb.Name.Contains("Importazione") And _
            Not Tb.Name.ToUpper.Contains("CEEX") And _
            Not Tb.Name.ToUpper.Contains("LOCK")) Then
                Try
                    RaiseEvent Stato(Tb.Name)
                    CreaTabella(Tb.Name)
                    Label1.Text = Tb.Name
                    ' Con is Decimal, so the steps stay exact. Starting from 7, five tables give
                    ' 12.5, which CInt rounds to even, giving 12. The value is capped at the bar's
                    ' Maximum.
                    Con += 1.1
                    ProgressBar1.Value = Math.Min(CInt(Con), ProgressBar1.Maximum)
                    Me.Refresh()

                Catch ex As Exception
                    MsgBox("Ditta: " & NomeDbOrig & vbNewLine & " Tabella: " & Tb.Name & vbNewLine & ex.Message)
                End Try

            End If
        Next
        ' Access tables containing LOCK were skipped above; this creates an empty Lock table
        ' instead, keyed on its own IDENTITY column Num.
        Dim Sql As String = "CREATE TABLE [dbo].[Lock](" & vbCrLf &
            "        [Tabella] [nvarchar](50) NOT NULL," & vbCrLf &
            vbTab & "    [ID] [int] NOT NULL," & vbCrLf &
            vbTab & "    [Utente] [nvarchar](50) NOT NULL," & vbCrLf &
            vbTab & "    [SessioneLock] [int] NULL," & vbCrLf &
            vbTab & "    [Num] [int] IDENTITY(1,1) NOT NULL," & vbCrLf &
            "        CONSTRAINT [PK_Lock] PRIMARY KEY CLUSTERED ([Num] ASC)WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]) ON [PRIMARY]"
        Dim cmd As New SqlCommand(Sql, DbDest)
        cmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Every imported table must have an ID column, because the primary key below is declared on
    ''' [ID]. The Access recordset opened here supplies both the column types and the rows.
    ''' </summary>
    Public Sub CreaTabella(ByVal NomeTaOrig As String)
        Dim Tb As TableDef = DbOrig.TableDefs(NomeTaOrig)
        Dim Rs As Recordset2 = DbOrig.OpenRecordset("Select * from [" & NomeTaOrig & "]")

        Dim Sql As String
        Sql = "CREATE TABLE [" & Tb.Name & "](" & vbNewLine

        For Each FI As Field2 In Tb.Fields
            Sql &= CreaSqlField(FI, Rs)
            Sql &= "," & vbNewLine
        Next
        Sql &= "Constraint [PK_" & NomeTaOrig & "] PRIMARY KEY CLUSTERED ([ID] Asc)" & _
                  "With (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = On, ALLOW_PAGE_LOCKS = On) On [PRIMARY]) On [PRIMARY]"
        Dim cmd As New SqlCommand(Sql, DbDest)
        cmd.ExecuteNonQuery()

        ' The table was just created, so the fill returns no rows; dt only takes the destination
        ' schema, and the copied rows are then all in the Added state.
        Dim Sqlc As New SqlClient.SqlCommand("Select * from [" & NomeTaOrig & "]", DbDest)

        Dim da As New SqlClient.SqlDataAdapter(Sqlc)
        Dim dt As New DataTable
        da.Fill(dt)
        Dim dr As DataRow

        ' Each Access row becomes a new DataRow, matched by column name, so the destination
        ' columns must carry the Access field names.
        Do While Not Rs.EOF
            dr = dt.Rows.Add()
            For Each FI As Field2 In Rs.Fields
                ' Access stores True as -1, and the column is smallint, so -1
                ' and 0 keep the Access convention.
                If Rs.Fields(FI.Name).Type = DAO.DataTypeEnum.dbBoolean Then
                    If FI.Value = True Then
                        dr(FI.Name) = -1
                    Else
                        dr(FI.Name) = 0
                    End If
                Else
                    ' ID keeps its Access value, which the insert below writes into the IDENTITY column.
                    dr(FI.Name) = FI.Value
                End If
            Next
            Rs.MoveNext()
        Loop
        Rs.Close()

  
        ' The builder derives its commands from the SELECT in da. The 360-second timeout allows
        ' for large tables.
        Dim SCb As New SqlCommandBuilder(da)
        SCb.GetUpdateCommand().CommandTimeout = 360
        SCb.GetInsertCommand().CommandTimeout = 360
        da.UpdateCommand = SCb.GetUpdateCommand
        ' SqlCommandBuilder leaves the IDENTITY column ID out of its INSERT, so a copy of it takes ID
        ' too, under IDENTITY_INSERT: the rows keep their Access IDs, which other tables refer to.
        da.InsertCommand = SCb.GetInsertCommand.Clone
        da.InsertCommand.Parameters.Add("@ID", SqlDbType.Int, 0, "ID")
        ' Lists each parameter's column and name in the same order. Mid(...,3) drops the leading
        ' ", ", so ", [Nome], [ID]" becomes "[Nome], [ID]".
        Dim Campi As String = "", Valori As String = ""
        For Each P As SqlParameter In da.InsertCommand.Parameters
            Campi &= ", [" & P.SourceColumn & "]"
            Valori &= ", " & P.ParameterName
        Next
        ' IDENTITY_INSERT is switched on and off within the same batch for each row, so the
        ' explicit ID is accepted for this table only.
        da.InsertCommand.CommandText = "SET IDENTITY_INSERT [" & NomeTaOrig & "] ON; INSERT INTO [" & NomeTaOrig & "] (" & Mid(Campi, 3) & ") VALUES (" & Mid(Valori, 3) & "); SET IDENTITY_INSERT [" & NomeTaOrig & "] OFF"
        ' Only inserts run, since every row in dt was added rather than modified.
        da.Update(dt)

    End Sub

    ''' <summary>
    ''' The type is read from the recordset field, so text length comes from the open recordset.
    ''' Only a field named ID (any case) becomes NOT NULL; all others allow NULL.
    ''' </summary>
    Public Function CreaSqlField(ByVal Fi As Field2, ByVal Rs As DAO.Recordset2) As String
        Dim FiSql As String = ""

        FiSql &= "[" & Fi.Name & "] "
        Select Case Rs.Fields(Fi.Name).Type

            Case DAO.DataTypeEnum.dbDate
                FiSql &= "[DateTime] "
            Case DAO.DataTypeEnum.dbByte
                FiSql &= "[tinyint] "

            ' Both Access integer sizes map to int. An ID column gets IDENTITY only when it is an
            ' integer, which CreaTabella's key needs.
            Case DAO.DataTypeEnum.dbLong, DAO.DataTypeEnum.dbInteger
                FiSql &= "[int] "
                If Fi.Name.ToUpper = "ID" Then
                    FiSql &= "IDENTITY(1,1) "
                End If

            Case DAO.DataTypeEnum.dbBoolean
                FiSql &= "[smallint] "
            Case DAO.DataTypeEnum.dbText
                FiSql &= "[NVARCHAR] (" & Rs.Fields(Fi.Name).Size.ToString & ") "
            Case DAO.DataTypeEnum.dbMemo
                ' A memo can exceed 4000 characters, the largest fixed NVARCHAR length, so it takes max.
                FiSql &= "[NVARCHAR] (max) "
            Case DAO.DataTypeEnum.dbCurrency, DAO.DataTypeEnum.dbDouble, DAO.DataTypeEnum.dbDecimal
                ' Currency, Double and Decimal all keep two decimal places, so a Double such as
                ' 3.14159 is stored with scale 2.
                FiSql &= "[Decimal] (" & 18.ToString & "," & 2.ToString & ") "
            Case DAO.DataTypeEnum.dbSingle
                FiSql &= "[real] "
            Case DAO.DataTypeEnum.dbGUID
                FiSql &= "[uniqueidentifier] "
            Case DAO.DataTypeEnum.dbBinary, DAO.DataTypeEnum.dbLongBinary
                FiSql &= "[varbinary] (max) "
            ' An unmapped type only shows a message, and the column is written with no type.
            Case Else
                MsgBox("ConfrDb: Tipo non previsto" & vbNewLine &
                       Fi.Type.ToString & vbNewLine &
                       Fi.Name)
        End Select

        If Fi.Name.ToUpper = "ID" Then
            FiSql &= "Not NULL "
        Else
            FiSql &= "NULL"
        End If

        Return FiSql
    End Function

    ''' <summary>
    ''' NomeDbOrig must already be set; cartella and Ditta only decide the SQL Server database name
    ''' and where its data and log files go.
    ''' </summary>
    Public Function ApreDb(ByVal cartella As String, ByVal Ditta As String) As Boolean
        Try
            DbOrig = DbE.OpenDatabase(NomeDbOrig)
        Catch ex As Runtime.InteropServices.COMException
            MsgBox("Impossibile aprire il database origine" & vbNewLine &
                    ex.Message)
            Return False
        End Try

        Try
            ' ] is doubled inside the bracketed name, and ' is doubled in the quoted file path, so
            ' these characters in the folder name do not end the literal.
            Dim DittaSql As String = Replace(Ditta, "]", "]]")
            Dim PercorsoSql As String = Replace(cartella & "\" & Ditta, "'", "''")
            Dim Sql As String
            ' The data and log files are placed in the company's own folder, next to the Access
            ' file.
            Sql = "CREATE DATABASE [" & DittaSql & "]" &
              "On  PRIMARY  (" &
             " NAME =N'WinCoge', " &
             "FILENAME = N'" & PercorsoSql & "\WinCoge.mdf' , " &
             "SIZE = 5120KB , MAXSIZE = UNLIMITED, FILEGROWTH = 1024KB )Log ON (" &
             " NAME = N'WinCoge_log'," &
             " FILENAME = N'" & PercorsoSql & "\WinCoge.ldf' , " &
             "SIZE = 1024KB , MAXSIZE = 2048GB , FILEGROWTH = 10%)"

            Dim sqlALT As String = "ALTER DATABASE [" & DittaSql & "] SET COMPATIBILITY_LEVEL = 120
            IF (1 = FULLTEXTSERVICEPROPERTY('IsFullTextInstalled'))
            begin
            EXEC [" & DittaSql & "].[dbo].[sp_fulltext_database] @action = 'enable'
            end
            ALTER DATABASE [" & DittaSql & "] SET ANSI_NULL_DEFAULT OFF 
            ALTER DATABASE [" & DittaSql & "] SET ANSI_NULLS OFF 
            ALTER DATABASE [" & DittaSql & "] SET ANSI_PADDING OFF 
            ALTER DATABASE [" & DittaSql & "] SET ANSI_WARNINGS OFF 
            ALTER DATABASE [" & DittaSql & "] SET ARITHABORT OFF 
            ALTER DATABASE [" & DittaSql & "] SET AUTO_CLOSE ON 
            ALTER DATABASE [" & DittaSql & "] SET AUTO_SHRINK OFF 
            ALTER DATABASE [" & DittaSql & "] SET AUTO_UPDATE_STATISTICS ON 
            ALTER DATABASE [" & DittaSql & "] SET CURSOR_CLOSE_ON_COMMIT OFF 
            ALTER DATABASE [" & DittaSql & "] SET CURSOR_DEFAULT  GLOBAL 
            ALTER DATABASE [" & DittaSql & "] SET CONCAT_NULL_YIELDS_NULL OFF 
            ALTER DATABASE [" & DittaSql & "] SET NUMERIC_ROUNDABORT OFF 
            ALTER DATABASE [" & DittaSql & "] SET QUOTED_IDENTIFIER OFF 
            ALTER DATABASE [" & DittaSql & "] SET RECURSIVE_TRIGGERS OFF 
            ALTER DATABASE [" & DittaSql & "] SET  DISABLE_BROKER 
            ALTER DATABASE [" & DittaSql & "] SET AUTO_UPDATE_STATISTICS_ASYNC OFF 
            ALTER DATABASE [" & DittaSql & "] SET DATE_CORRELATION_OPTIMIZATION OFF 
            ALTER DATABASE [" & DittaSql & "] SET TRUSTWORTHY OFF 
            ALTER DATABASE [" & DittaSql & "] SET ALLOW_SNAPSHOT_ISOLATION OFF 
            ALTER DATABASE [" & DittaSql & "] SET PARAMETERIZATION SIMPLE 
            ALTER DATABASE [" & DittaSql & "] SET READ_COMMITTED_SNAPSHOT ON 
            ALTER DATABASE [" & DittaSql & "] SET HONOR_BROKER_PRIORITY OFF 
            ALTER DATABASE [" & DittaSql & "] SET RECOVERY SIMPLE 
            ALTER DATABASE [" & DittaSql & "] SET  MULTI_USER 
            ALTER DATABASE [" & DittaSql & "] SET PAGE_VERIFY CHECKSUM  
            ALTER DATABASE [" & DittaSql & "] SET DB_CHAINING OFF 
            ALTER DATABASE [" & DittaSql & "] SET FILESTREAM( NON_TRANSACTED_ACCESS = READ_ONLY ) 
            ALTER DATABASE [" & DittaSql & "] SET TARGET_RECOVERY_TIME = 0 SECONDS 
            ALTER DATABASE [" & DittaSql & "] SET DELAYED_DURABILITY = DISABLED 
            ALTER DATABASE [" & DittaSql & "] SET  READ_WRITE 
            "

            DbDest.ConnectionString = StrConn
            DbDest.Open()

            Dim cmd As New SqlCommand(Sql, DbDest)
            Dim res As Integer = cmd.ExecuteNonQuery()
            ' The database now exists, so the connection is reopened with Initial Catalog set to
            ' it before the settings are applied.
            DbDest.Close()
            DbDest.ConnectionString = StrConnDbDest
            DbDest.Open()

            ' The settings batch runs against the new database, where the fulltext procedure is
            ' called only if full-text is installed.
            cmd = New SqlCommand(sqlALT, DbDest)
            res = cmd.ExecuteNonQuery

        Catch ex As Exception
            MsgBox("Impossibile aprire il database destinazione" & vbNewLine &
                    ex.Message)
            DbOrig.Close()
            Return False
        End Try


        ' Returns False when the Access file or the database on SQL Server cannot be opened.
        Return True

    End Function

End Class
