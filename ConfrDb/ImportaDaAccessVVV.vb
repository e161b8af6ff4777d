' Copies company archives from Access into SQL Server. For each company folder ending in .DIT,
' ApreDb opens the folder's WinCoge.accdb through DAO, creates a SQL Server database with the same
' name and leaves the shared DbDest connection open on it. VerificaTabelle then walks the Access
' tables, and CreaTabella recreates each one with CreaSqlField's column types and copies its rows.
' NomeDbOrig, StrConn and StrConnDbDest must be set before ApreDb reads them. DbOrig and DbDest
' are closed by the caller after each archive, and progress goes out through Stato one table name
' at a time.
Imports System.IO
Imports Microsoft.Office.Interop.Access
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop.Access.Dao
Public Class ImportaDaAccessVVV
    Public Event Stato(ByVal T As String)
    ''' <summary>
    ''' Created with the instance and used by ApreDb to open each Access file.
    ''' </summary>
    Private DbE As DBEngine = New DBEngineClass
    ''' <summary>
    ''' One connection is reused for every archive. ApreDb points it first at StrConn to create the
    ''' database, then at StrConnDbDest, and the importing methods run their commands on it while it
    ''' stays open.
    ''' </summary>
    Private DbDest As New SqlConnection
    Private DbOrig As Database
    Private CartellaDB As String
    Public NomeDbOrig As String
    Public StrConn As String
    Private PercorsoDb As String
    Public StrConnDbDest As String
    Public Sub Importa(ByVal DirArchivi As String)
        Dim di As New IO.DirectoryInfo(DirArchivi)
        Dim aryFi As IO.DirectoryInfo() = di.GetDirectories("*.DIT")
        Dim fi As IO.DirectoryInfo
        For Each fi In aryFi
            ' Mid is 1-based, so starting at Len - 3 takes the last four characters: "ROSSI.DIT"
            ' has length 9, giving characters 6 to 9, ".DIT". Only names ending exactly in .DIT go
            ' on.
            If Mid(fi.ToString.ToUpper, Len(fi.ToString) - 3, 4) = ".DIT" Then
                NomeDbOrig = DirArchivi + "\" + fi.ToString + "\WinCoge.accdb"
                ' The server connection string comes from the user's saved application settings.
                ' The destination catalog takes the folder name, extension included.
                StrConn = GetSetting("TalreDor", "Cartelle", "DbGenerico", "")
                StrConnDbDest = StrConn + ";Initial Catalog=" + fi.ToString
                If ApreDb(DirArchivi, fi.ToString) Then
                    VerificaTabelle()
                    DbOrig.Close()
                End If
                ' Runs even when ApreDb returned False, closing DbDest in whatever state it was
                ' left.
                DbDest.Close()
            End If
        Next
    End Sub
    Public Sub ImportaSingoloArchivio(ByVal DirArchivi As String, ByVal NomeDitta As String, ByVal StrConnx As String)
        StrConn = StrConnx
        ' The name arrives without extension, so ".DIT" is appended to match the folder and
        ' catalog names that Importa builds.
        NomeDitta += ".DIT"
        NomeDbOrig = DirArchivi + "\" + NomeDitta + "\WinCoge.accdb"
        StrConnDbDest = StrConn + ";Initial Catalog=" + NomeDitta
        If ApreDb(DirArchivi, NomeDitta) Then
            VerificaTabelle()
            DbOrig.Close()
        End If
        DbDest.Close()

    End Sub

    ''' <summary>
    ''' Needs DbDest open. Each view's definition text is fetched by name and appended to ris,
    ''' followed by a GO line.
    ''' </summary>
    Public Sub LeggeViste()
        Dim ris As String = ""
        Dim Schema As DataTable = DbDest.GetSchema("views")
        For Each r As System.Data.DataRow In Schema.Rows

            Dim stmt As String = "SELECT OBJECT_DEFINITION (OBJECT_ID(@Nome)) AS ObjectDefinition"
            Dim cmd As New SqlCommand(stmt, DbDest)
            cmd.Parameters.AddWithValue("@Nome", r("TABLE_NAME"))
            Dim v = cmd.ExecuteScalar()
            ris = ris + v + "GO" + vbCrLf
        Next


    End Sub
    Public Sub VerificaTabelle()
        Dim te As TableDef
        ' Skips temporary (~), system (MSys) and CONTATORE tables, and names of 20 characters or
        ' more. It also skips names containing DOVREBBE, incollamento or Importazione (matched
        ' case-sensitively) or CEEX or LOCK (in any case).
        For Each te In DbOrig.TableDefs
            If Mid(te.Name, 1, 1) <> "~" And Mid(te.Name, 1, 4).ToUpper <> "MSYS" And te.Name.ToUpper <> "CONTATORE" Then
                If Not te.Name.Contains("DOVREBBE") And Not te.Name.Contains("incollamento") And Not te.Name.Contains("Importazione") And Not te.Name.ToUpper.Contains("CEEX") And Not te.Name.ToUpper.Contains("LOCK") And te.Name.Length < 20 Then
                    Try
                        RaiseEvent Stato(te.Name)
                        ' A failure in one table is shown with the archive path and the loop moves
                        ' on, so the remaining tables are still imported.
                        CreaTabella(te.Name)
                    Catch ex As Exception

                        MsgBox("Ditta: " + NomeDbOrig + vbCrLf + ex.Message)
                    End Try
                End If
            End If
        Next
        ' Created after all imported tables. Access tables whose names contain LOCK were skipped,
        ' so none of them can collide with this one. Its Num column is the key, filled by the
        ' server.
        Dim sql As String = "CREATE TABLE [dbo].[Lock](
        [Tabella] [nvarchar](50) NOT NULL,
	    [ID] [int] NOT NULL,
	    [Utente] [nvarchar](50) NOT NULL,
	    [SessioneLock] [int] NULL,
	    [Num] [int] IDENTITY(1,1) NOT NULL,
        CONSTRAINT [PK_Lock] PRIMARY KEY CLUSTERED ([Num] ASC)WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]) ON [PRIMARY]"
        Dim cmdX As New SqlCommand(sql, DbDest)
        cmdX.ExecuteNonQuery()

    End Sub
    Public Sub CreaTabella(ByVal NomeTaOrig As String)
        ' The recordset supplies the field types that CreaSqlField reads and, later, the rows
        ' copied across.
        Dim te As TableDef = DbOrig.TableDefs(NomeTaOrig)
        Dim rs As Recordset2 = DbOrig.OpenRecordset("Select * from [" + NomeTaOrig + "]")
        Dim dc As String = "CREATE TABLE [" + te.Name.Replace("]", "]]") + "](" + vbCrLf
        Dim f As Field2
        For Each f In te.Fields
            dc += CreaSqlField(f, rs)
            dc += "," + vbCrLf
        Next
        ' The key is declared on [ID], so every imported table needs an ID column. Without one the
        ' CREATE TABLE fails and the error reaches VerificaTabelle's handler.
        dc += "Constraint [PK_" + NomeTaOrig.Replace("]", "]]") + "] PRIMARY KEY CLUSTERED ([ID] Asc)" +
        "With (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = On, ALLOW_PAGE_LOCKS = On) On [PRIMARY]" +
        ") On [PRIMARY]"
        Dim cmdX As New SqlCommand(dc, DbDest)
        cmdX.ExecuteNonQuery()

        ' Reading the freshly created, empty table gives a DataTable with the server's column
        ' schema. Rows added to it are in the Added state, so Update sends each one through
        ' InsertCommand.
        Dim TaDe As New SqlCommand("Select * from [" + NomeTaOrig.Replace("]", "]]") + "]", DbDest)
        Dim DsDe As New SqlDataAdapter(TaDe)
        Dim td As New DataTable
        DsDe.Fill(td)
        While Not rs.EOF
            Dim rd As DataRow = td.Rows.Add

            With rs
                For Each fc As Field2 In .Fields
                    ' Type 1 is a DAO Boolean, created as smallint by CreaSqlField. True becomes
                    ' -1 and False becomes 0, the values Access uses.
                    If .Fields(fc.Name).Type = 1 Then
                        If fc.Value = True Then
                            rd(fc.Name) = -1
                        Else
                            rd(fc.Name) = 0
                        End If
                    Else
                        ' ID keeps its Access value, which the INSERT below writes into the
                        ' identity column.
                        rd(fc.Name) = fc.Value
                    End If
                Next
                .MoveNext()
            End With
        End While
        rs.Close()
        Dim cb As New SqlCommandBuilder(DsDe)
        DsDe.UpdateCommand = cb.GetUpdateCommand
        ' SqlCommandBuilder leaves the identity column ID out of its INSERT, so a copy of it takes ID
        ' too, under IDENTITY_INSERT: the rows keep their Access IDs, which other tables refer to.
        Dim Ta As String = "[" + NomeTaOrig.Replace("]", "]]") + "]"
        ' Cloning lets the text and parameters be changed without altering the command the builder
        ' generated.
        DsDe.InsertCommand = cb.GetInsertCommand.Clone
        ' Binds @ID to each row's ID column, so the loop below lists ID alongside the other
        ' fields.
        DsDe.InsertCommand.Parameters.Add("@ID", SqlDbType.Int, 0, "ID")
        Dim Campi As String = "", Valori As String = ""
        For Each p As SqlParameter In DsDe.InsertCommand.Parameters
            Campi += ", [" + p.SourceColumn.Replace("]", "]]") + "]"
            Valori += ", " + p.ParameterName
        Next
        ' Mid(..., 3) drops the leading ", ". For example, with parameters @p1 for Nome and @ID,
        ' Campi ", [Nome], [ID]" becomes "[Nome], [ID]" and Valori becomes "@p1, @ID".
        DsDe.InsertCommand.CommandText = "SET IDENTITY_INSERT " + Ta + " ON; INSERT INTO " + Ta + " (" + Mid(Campi, 3) + ") VALUES (" + Mid(Valori, 3) + "); SET IDENTITY_INSERT " + Ta + " OFF"
        DsDe.Update(td)
    End Sub
    ''' <summary>
    ''' Maps DAO types: Byte to tinyint, Integer and Long to int, Text keeps its declared size, Memo
    ''' becomes nvarchar(max), Currency, Double and Decimal become decimal(18,2). Only ID is NOT
    ''' NULL.
    ''' </summary>
    Public Function CreaSqlField(ByVal Fi As Field2, ByVal Rs As Recordset2) As String
        Dim St As String = ""
        St += "[" + Fi.Name + "] "

        ' Types are read from the recordset field as DAO codes: 1 Boolean, 2 Byte, 3 Integer, 4
        ' Long, 5 Currency, 6 Single, 7 Double, 8 Date, 9 Binary, 10 Text, 11 Long Binary, 12
        ' Memo, 15 GUID, 20 Decimal.
        Select Case Rs.Fields(Fi.Name).Type
            Case 8
                St += "[DateTime] "
            Case 2
                St += "[tinyint] "
            Case 3, 4
                St += "[int] "
                ' ID gets IDENTITY only when it is an Integer or Long field. The key and the
                ' IDENTITY_INSERT copy in CreaTabella rely on it.
                If Fi.Name.ToUpper = "ID" Then
                    St += "IDENTITY(1,1) "
                End If
            Case 1
                St += "[smallint] "
            Case 10
                St += "[NVARCHAR] (" + Rs.Fields(Fi.Name).Size.ToString + ") "
            Case 12
                St += "[NVARCHAR] (max) "
            Case 5, 7, 20
                St += "[Decimal] (" + 18.ToString + "," + 2.ToString + ") "
            Case 6
                St += "[real] "
            Case 15
                St += "[uniqueidentifier] "
            Case 9, 11
                St += "[varbinary] (max) "
            Case Else
                ' An unknown type is reported and the column is left without a type.
                MsgBox("ConfrDb: Tipo non previsto" + vbCrLf + Fi.Type.ToString + vbCrLf + Fi.Name)
        End Select
        If Fi.Name.ToUpper = "ID" Then
            St += "Not NULL "
        Else
            St += "NULL"
        End If
        Return (St)
    End Function
    ''' <summary>
    ''' Returns False when the source or the destination cannot be opened; a destination error is
    ''' also shown.
    ''' </summary>
    Public Function ApreDb(ByVal cartella As String, ByVal Ditta As String) As Boolean
        Try
            ' Only COM errors from DAO are caught here; any other exception reaches the caller.
            DbOrig = DbE.OpenDatabase(NomeDbOrig)
        Catch ex As COMException
            MsgBox("Impossibile aprire il database origine" + vbCrLf + ex.Message)
            Return False
        End Try
        Try
            ' Closing brackets are doubled for use inside [ ] identifiers, and single quotes are
            ' doubled for use inside N'...' literals. A name such as Rossi's therefore stays a
            ' single token.
            Dim DittaId As String = Ditta.Replace("]", "]]")
            Dim DittaTxt As String = Ditta.Replace("'", "''")
            Dim CartellaTxt As String = cartella.Replace("'", "''")
            ' The data and log files go in the company's own folder under cartella, next to its
            ' Access file.
            Dim dmf As String = "CREATE DATABASE [" + DittaId + "]" +
            "On  PRIMARY  " +
            "( NAME =N'" + DittaTxt + "', FILENAME = N'" + CartellaTxt + "\" + DittaTxt + "\WinCoge.mdf' , SIZE = 5120KB , MAXSIZE = UNLIMITED, FILEGROWTH = 1024KB )" +
            "Log ON " +
            "( NAME = N'" + DittaTxt + "_log', FILENAME = N'" + CartellaTxt + "\" + DittaTxt + "\WinCoge.ldf' , SIZE = 1024KB , MAXSIZE = 2048GB , FILEGROWTH = 10%)"

            Dim stmt As String = "ALTER DATABASE [" + DittaId + "] SET COMPATIBILITY_LEVEL = 120
            IF (1 = FULLTEXTSERVICEPROPERTY('IsFullTextInstalled'))
            begin
            EXEC [" + DittaId + "].[dbo].[sp_fulltext_database] @action = 'enable'
            end
            ALTER DATABASE [" + DittaId + "] SET ANSI_NULL_DEFAULT OFF 
            ALTER DATABASE [" + DittaId + "] SET ANSI_NULLS OFF 
            ALTER DATABASE [" + DittaId + "] SET ANSI_PADDING OFF 
            ALTER DATABASE [" + DittaId + "] SET ANSI_WARNINGS OFF 
            ALTER DATABASE [" + DittaId + "] SET ARITHABORT OFF 
            ALTER DATABASE [" + DittaId + "] SET AUTO_CLOSE ON 
            ALTER DATABASE [" + DittaId + "] SET AUTO_SHRINK OFF 
            ALTER DATABASE [" + DittaId + "] SET AUTO_UPDATE_STATISTICS ON 
            ALTER DATABASE [" + DittaId + "] SET CURSOR_CLOSE_ON_COMMIT OFF 
            ALTER DATABASE [" + DittaId + "] SET CURSOR_DEFAULT  GLOBAL 
            ALTER DATABASE [" + DittaId + "] SET CONCAT_NULL_YIELDS_NULL OFF 
            ALTER DATABASE [" + DittaId + "] SET NUMERIC_ROUNDABORT OFF 
            ALTER DATABASE [" + DittaId + "] SET QUOTED_IDENTIFIER OFF 
            ALTER DATABASE [" + DittaId + "] SET RECURSIVE_TRIGGERS OFF 
            ALTER DATABASE [" + DittaId + "] SET  DISABLE_BROKER 
            ALTER DATABASE [" + DittaId + "] SET AUTO_UPDATE_STATISTICS_ASYNC OFF 
            ALTER DATABASE [" + DittaId + "] SET DATE_CORRELATION_OPTIMIZATION OFF 
            ALTER DATABASE [" + DittaId + "] SET TRUSTWORTHY OFF 
            ALTER DATABASE [" + DittaId + "] SET ALLOW_SNAPSHOT_ISOLATION OFF 
            ALTER DATABASE [" + DittaId + "] SET PARAMETERIZATION SIMPLE 
            ALTER DATABASE [" + DittaId + "] SET READ_COMMITTED_SNAPSHOT ON 
            ALTER DATABASE [" + DittaId + "] SET HONOR_BROKER_PRIORITY OFF 
            ALTER DATABASE [" + DittaId + "] SET RECOVERY SIMPLE 
            ALTER DATABASE [" + DittaId + "] SET  MULTI_USER 
            ALTER DATABASE [" + DittaId + "] SET PAGE_VERIFY CHECKSUM  
            ALTER DATABASE [" + DittaId + "] SET DB_CHAINING OFF 
            ALTER DATABASE [" + DittaId + "] SET FILESTREAM( NON_TRANSACTED_ACCESS = READ_ONLY ) 
            ALTER DATABASE [" + DittaId + "] SET TARGET_RECOVERY_TIME = 0 SECONDS 
            ALTER DATABASE [" + DittaId + "] SET DELAYED_DURABILITY = DISABLED 
            ALTER DATABASE [" + DittaId + "] SET  READ_WRITE 
            "
            ' CREATE DATABASE runs on the base connection. Only once the database exists can the
            ' connection be reopened with the new catalog, where the options are then set. DbDest
            ' stays open on it for VerificaTabelle and CreaTabella.
            DbDest.ConnectionString = StrConn
            DbDest.Open()
            Dim cmd1 As New SqlCommand(dmf, DbDest)
            ' Fails when a database with that name already exists, which ends this archive's
            ' import with False.
            cmd1.ExecuteNonQuery()
            DbDest.Close()
            DbDest.ConnectionString = StrConnDbDest
            DbDest.Open()
            Dim cmd As New SqlCommand(stmt, DbDest)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' DbOrig was opened above, so it is closed here; the caller still closes DbDest.
            MsgBox("Impossibile aprire il database destinazione" + vbCrLf + ex.Message)
            DbOrig.Close()
            Return False
        End Try
        Return True
    End Function
End Class
