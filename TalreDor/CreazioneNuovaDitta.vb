' Creates a new company archive, either as an emptied copy of the current company or as a full
' duplicate of it. The form-level db is opened on the current company in Load, supplies the
' defaults, and is closed in FormClosing. PConfermaNuovaDitta_Click checks the name and makes sure
' neither target folder exists. It then creates or copies the folders and backs up the current SQL
' Server database to a .bak, which it restores under the new name. For a new company only, it
' opens the restored database, clears its data inside one transaction, writes the year, exercise
' and settings rows, draws the header image and sets the cash-regime causals, then saves the new
' default archive and ends the program.
Imports BrariZa
Imports System.Drawing
Imports MdbSQL
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Drawing.Imaging
Imports System.Drawing.Printing

Public Class CreazioneNuovaDitta
    Dim EN As New Mengine
    ''' <summary>
    ''' Opened on the current company's connection in Load and closed in FormClosing; the defaults
    ''' and the BACKUP/RESTORE commands go through it, while the new company's own clean-up uses a
    ''' separate Mdb.
    ''' </summary>
    Dim db As new Mdb
    Dim Ge As New GeneralCls.GeneralCls
    Private Shared mylogger As Extensions.Logger = Utility.LOGGERINIT.myLogger

    Public Sub New()
        InitializeComponent()
    End Sub


    ''' <summary>
    ''' db must be open before InitNuovaDitta, because every default it sets is read from the
    ''' current company.
    ''' </summary>
    Private Sub CreazioneNuovaDitta_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FunzioniComuni.FormImpostazioniAperto = Me.Text
        Ge.SettaDbSuTuttiGliRt(me, db)
        db.Open(EN, FunzioniComuni.DbDitta.StrConn, Start, Me, Nothing, False, False)
        InitNuovaDitta()
    End Sub

    ''' <summary>
    ''' Undoes Load: db is closed and FormImpostazioniAperto is set back from the form's title to an
    ''' empty value.
    ''' </summary>
    Private Sub CreazioneNuovaDitta_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        db.mClose()
        FunzioniComuni.FormImpostazioniAperto = ""
        P1 = Nothing
    End Sub

    ''' <summary>
    ''' Defaults come from the current company's default year, the ANNI row with predef = -1 (VB
    ''' True). If that year has IvaTrimestrale False, the monthly option is preselected; otherwise
    ''' the quarterly one is.
    ''' </summary>
    Private Sub InitNuovaDitta()
        Dim anno As Integer = db.RicTabN("anni", "anno", "predef", -1)
        If db.RicTabN("ANNI", "IvaTrimestrale", "ANNO", anno) = False Then
            OptMensile1.Checked = True
        Else
            OptTrimestrale1.Checked = True
        End If
        If db.RicTabN("ANNI", "Semplif", "ANNO", anno) = False Then
            OptOrdinaria1.Checked = True
        Else
            OptSemplificata1.Checked = True
        End If
        RegimeDiCassa.Value = db.RicTabN("ANNI", "RegimeDiCassa", "ANNO", anno)
        ' The new year starts as the current calendar year and can be changed on the form.
        NuovoAnno1.Value = Year(Now())
        UgualeAnnoSolare1.Value = True
        ' Val turns the stored setting text into the number shown. It is written back with Val
        ' again at the end of the new-company branch.
        ByteFattXmlNelDB.Value = Val(Ge.ReadINIfile(db, "Varie", "ByteFattXmlNelDB", ""))
        OptNuovaDitta.Checked = True
    End Sub

    ''' <summary>
    ''' Checks the name as soon as the field is left, stopping at the first character that is not a
    ''' space, A–Z in either case, or a digit. For example, "Ditta-2" stops at '-' and returns
    ''' focus. The regex in PConfermaNuovaDitta_Click applies the same rule and is the check that
    ''' actually blocks creation.
    ''' </summary>
    Private Sub NomeNuovaDitta_zLeave(Valore As Object, ValorePrec As Object) Handles NomeNuovaDitta.zLeave
        Dim n As String = NomeNuovaDitta.Value
        For i As Integer = 1 To Len(n)
            Dim c As String = Mid(n, i, 1)
            If c <> " " Then
                If (UCase(c) < "A" Or UCase(c) > "Z") And (c < "0" Or c > "9") Then
                    MsgBox("Attenzione '" & c & "' carattere nn ammesso")
                    NomeNuovaDitta.Focus()
                    Exit Sub
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Panel1 holds the year, VAT and company-data inputs, which are applied only in the
    ''' new-company branch; a duplicate keeps the copied values.
    ''' </summary>
    Private Sub OptNuovaDitta_CheckedChanged(sender As Object, e As EventArgs) Handles OptNuovaDitta.CheckedChanged
        If OptNuovaDitta.Checked = True Then
            Panel1.Enabled = True
            Exit Sub
        End If
        Panel1.Enabled = False

    End Sub

    Private Sub PConfermaNuovaDitta_Click(sender As Object, e As EventArgs) Handles PConfermaNuovaDitta.Click
        Track("", DbDitta, "CreazioneNuovaDitta nuova ditta>PConfermaNuovaDitta_Click nuovaditta=" & NomeNuovaDitta.Value, Utility.OperazioneTracciatura.Click)
        Dim rs As New Recordset

        If NomeNuovaDitta.Value = "" Then
            MsgBox("inserire un nome per la nuova ditta",MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The whole name must match, because it becomes folder names, database names and SQL text:
        ' "Ditta 2" passes, "Ditta_2" is refused.
        If Not System.Text.RegularExpressions.Regex.IsMatch(CStr(NomeNuovaDitta.Value), "^[A-Za-z0-9 ]+$") Then
            MsgBox("Il nome della nuova ditta può contenere solo lettere, numeri e spazi", MsgBoxStyle.Information)
            Exit Sub
        End If

        If OptNuovaDitta.Checked = True Then
            ' vbDefaultButton2 makes No the default answer, so pressing Enter cancels.
            If MsgBox("Conferma creazione nuova ditta" & vbLf & NomeNuovaDitta.Value, vbYesNo + vbQuestion + vbDefaultButton2) = vbNo Then
                Exit Sub
            End If
        Else
            If MsgBox("Conferma dupicazione ditta: " & vbLf & FunzioniComuni.DbDitta.DirDittaCorrente & vbLf & "su nuova ditta:" & vbLf & NomeNuovaDitta.Value, vbYesNo + vbQuestion + vbDefaultButton2) = vbNo Then
                Exit Sub
            End If
        End If
        Me.Cursor = Cursors.WaitCursor
        ' For the name "Alfa", this gives the folder "Alfa.DIT" under DirTi, and the restored
        ' database is also named [Alfa.DIT].
        Dim DirNewDitta As String = NomeNuovaDitta.Value & ".DIT"
        ' Both folder checks run before anything is created, so a refusal here leaves the disk
        ' untouched.
        If IO.Directory.Exists(FunzioniComuni.DbDitta.DirTi & "\" & DirNewDitta) Then
            MsgBox("La cartella " & DirNewDitta & " esiste già", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        ' The ".ArcDoc" folder is checked in both branches but created only when duplicating.
        Dim DirNewArcDoc As String = NomeNuovaDitta.Value & ".ArcDoc"
        If IO.Directory.Exists(FunzioniComuni.DbDitta.DirTi & "\" & DirNewArcDoc) Then
            MsgBox("La cartella " & DirNewArcDoc & " esiste già", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        If OptNuovaDitta.Checked = True Then
            Try
                ' The new-company folder starts empty; its database files arrive with the RESTORE
                ' below.
                IO.Directory.CreateDirectory(FunzioniComuni.DbDitta.DirTi & "\" & DirNewDitta)
            Catch ex As Exception
                MsgBox("Non riesco a creare la cartella: " & FunzioniComuni.DbDitta.DirTi & "\" & DirNewDitta & vbCrLf & ex.Message)
                Me.Cursor = Cursors.Default
                Exit Sub
            End Try
        Else
            Try
                ' Data and log files (.mdf/.ldf) are not copied as files; the database reaches the
                ' new company only through backup and restore.
                CopiaDirectory(FunzioniComuni.DbDitta.DirDittaCorrente, FunzioniComuni.DbDitta.DirTi & "\" & DirNewDitta, {".ldf", ".mdf"})
            Catch ex As Exception
                MsgBox("Non riesco a copiare da " & FunzioniComuni.DbDitta.DirDittaCorrente & " a " & FunzioniComuni.DbDitta.DirTi & "\" & DirNewDitta & vbCrLf & ex.Message)
                Me.Cursor = Cursors.Default
                Exit Sub
            End Try
            Try
                ' The document archive is copied with the same exclusions into Name.ArcDoc.
                CopiaDirectory(FunzioniComuni.DbDitta.DirArcDoc, FunzioniComuni.DbDitta.DirTi & "\" & DirNewArcDoc, {".ldf", ".mdf"})
            Catch ex As Exception
                MsgBox("Non riesco a copiare da " & FunzioniComuni.DbDitta.DirArcDoc & " a " & FunzioniComuni.DbDitta.DirTi & "\" & DirNewArcDoc & vbCrLf & ex.Message)
                Me.Cursor = Cursors.Default
                Exit Sub
            End Try
        End If
        'Copio il database
        Try
            Dim cmd As String = ""
            ' Both branches back up the current company's database [NomeDitta.DIT] and restore it
            ' as [DirNewDitta], relocating the logical files named in MOVE. They differ only in
            ' where the .bak and the new files live.
            If Ge.DaNoiCloud() = False Then

                ' FORMAT and INIT overwrite any earlier backup set in the file, so the restore's
                ' FILE = 1 always reads this backup. The .bak is left inside the new company
                ' folder.
                cmd = "BACKUP DATABASE [" & FunzioniComuni.DbDitta.NomeDitta & ".DIT] TO  " & _
                  "DISK = N'" & FunzioniComuni.DbDitta.DirTi & "\" & DirNewDitta & "\backup.bak' " & _
                  "WITH FORMAT, INIT, " & _
                  " NAME = N'" & DirNewDitta & "-Completo Database Backup', SKIP, NOREWIND, NOUNLOAD, " & _
                  " STATS = 10"
                db.Execute(cmd, True)

                cmd = "RESTORE DATABASE [" & DirNewDitta & "] FROM  " & _
                  "DISK = N'" & FunzioniComuni.DbDitta.DirTi & "\" & DirNewDitta & "\backup.bak' WITH  FILE = 1, " & _
                  " MOVE N'WinCoge' TO N'" & FunzioniComuni.DbDitta.DirTi & "\" & DirNewDitta & "\WinCoge.mdf', " & _
                  " MOVE N'WinCoge_log' TO N'" & FunzioniComuni.DbDitta.DirTi & "\" & DirNewDitta & "\WinCoge.ldf', " & _
                  " NOUNLOAD,  STATS = 5"
                db.Execute(cmd, True)
            Else
                ' In this branch the .bak and the new database files go under the fixed folder
                ' C:\TI2 on the server side.
                Dim NomeBackupNewDitta As String = "C:\TI2\" & FunzioniComuni.DbDitta.NomeDitta & ".bak"

                cmd = "BACKUP DATABASE [" & FunzioniComuni.DbDitta.NomeDitta & ".DIT] To " & _
                      "DISK = N'" & NomeBackupNewDitta & "' " &
                      "WITH FORMAT, INIT," &
                      " NAME = N'" & DirNewDitta & "-Completo Database Backup', SKIP, NOREWIND, NOUNLOAD," &
                      " STATS = 10"
                db.Execute(cmd, True)

                ' Prepare environment for command shell execution; the setting found is put back
                ' after the mkdir.
                Dim XpCmdShellPrima As Integer = db.RicTabN("sys.configurations", "value_in_use", "name", "xp_cmdshell")
                ' 'show advanced options' must be on before xp_cmdshell can be enabled, and each
                ' RECONFIGURE makes the change take effect at once.
                cmd = "EXEC sp_configure 'show advanced options', 1; RECONFIGURE; " &
                      "EXEC sp_configure 'xp_cmdshell', 1; RECONFIGURE;"
                db.Execute(cmd, True)
                ' Create necessary new directory
                Dim directoryToCreate As String = "C:\TI2\" & DirNewDitta
                ' RESTORE ... MOVE needs the target folder to exist where the server runs, so the
                ' server creates it with mkdir. The quotes keep a name containing spaces as one
                ' argument.
                cmd = "EXEC xp_cmdshell 'mkdir " & ControlChars.Quote & directoryToCreate & ControlChars.Quote & "'"
                db.Execute(cmd, True)
                ' xp_cmdshell is switched off again only if it was off before; 'show advanced
                ' options' stays at 1.
                If XpCmdShellPrima = 0 Then db.Execute("EXEC sp_configure 'xp_cmdshell', 0; RECONFIGURE;", True)
                ' Restore DB
                cmd = "RESTORE DATABASE [" & DirNewDitta & "] FROM " & _
                      "DISK = N'" & NomeBackupNewDitta & "' WITH FILE = 1," & _
                      " MOVE N'WinCoge' TO N'" & directoryToCreate & "\WinCoge.mdf'," & _
                      " MOVE N'WinCoge_log' TO N'" & directoryToCreate & "\WinCoge.ldf'," & _
                      " NOUNLOAD, STATS = 5"
                db.Execute(cmd, True)
            End If

        Catch ex As Exception
            ' Any failing statement in either branch ends up here; folders already created or
            ' copied above stay in place.
            MsgBox("Non riesco a copiare l'archivio: " & FunzioniComuni.DbDitta.DirTi & "\" & DirNewDitta & vbCrLf & ex.Message)
            Me.Cursor = Cursors.Default
            Exit Sub
        End Try
        ' Only a new company is cleared; a duplicate keeps the restored data untouched.
        If OptNuovaDitta.Checked = True Then
            Dim dbNewDitta As New Mdb
            ' The restored database is reached by appending its name as initial catalog to the
            ' base connection string in DbDitta.DB.
            dbNewDitta.Open(EN, FunzioniComuni.DbDitta.DB & ";initial catalog=" & DirNewDitta, Start, Me, Nothing, False, False)
            ' The truncates, deletes, inserts and settings below commit together at
            ' TransactionCommit. ImpostaCausaliRegimeDiCassa runs after the commit, outside this
            ' transaction.
            dbNewDitta.TransactionBegin()
            ' Tables holding movements, invoices, VAT and year data are emptied. anni and
            ' esercizicontabili are then refilled below with one row each.
            dbNewDitta.Execute("Truncate Table ARTICOLI", True)
            dbNewDitta.Execute("Truncate Table MOVIVA", True)
            dbNewDitta.Execute("Truncate Table MOVIMENTI", True)
            dbNewDitta.Execute("Truncate Table SCADENZE", True)
            dbNewDitta.Execute("Truncate Table PAGAMENTI", True)
            dbNewDitta.Execute("Truncate Table FATTURE", True)
            dbNewDitta.Execute("Truncate Table FATTURE_R", True)
            dbNewDitta.Execute("Truncate Table DATEINCASSO", True)
            dbNewDitta.Execute("Truncate Table ByteArcDoc", True)
            dbNewDitta.Execute("Truncate Table ByteFattXml", True)
            dbNewDitta.Execute("Truncate Table Cdc", True)
            dbNewDitta.Execute("Truncate Table FattureXmlInviate", True)
            dbNewDitta.Execute("Truncate Table FattureXmlPassive", True)
            dbNewDitta.Execute("Truncate Table OrdSett", True)
            dbNewDitta.Execute("Truncate Table OrdSett_r", True)
            dbNewDitta.Execute("Truncate Table UltPagRiva", True)
            dbNewDitta.Execute("Truncate Table Upt", True)
            dbNewDitta.Execute("Truncate Table LIQIVA", True)
            dbNewDitta.Execute("Truncate Table VersamIva", True)
            dbNewDitta.Execute("Truncate Table esercizicontabili", True)
            dbNewDitta.Execute("Truncate Table anni", True)
            dbNewDitta.Execute("Truncate Table WAgenti", True)
            dbNewDitta.Execute("Truncate Table TotaliIvaPerRegistro", True)
            dbNewDitta.Execute("Truncate Table Listini", True)
            dbNewDitta.Execute("Truncate Table Listini_r", True)
            dbNewDitta.Execute("Truncate Table MovCesp_r", True)

            ' Only customer ('C') and supplier ('F') rows are removed; registry rows with any
            ' other CFP value are kept.
            If CopioCliFor.Value = False Then
                dbNewDitta.Execute("DELETE FROM ANAGRAFICHE where CFP='C' Or CFP='F'", True)
                dbNewDitta.Execute("DELETE FROM Anagrafiche_R where CFP='C'", True)
                dbNewDitta.Execute("DELETE FROM Anagrafiche_R where CFP='F'", True)
                dbNewDitta.Execute("DELETE FROM AnagraficheNote_r where CFP='C'", True)
                dbNewDitta.Execute("DELETE FROM AnagraficheNote_r where CFP='F'", True)
                dbNewDitta.Execute("DELETE FROM AutoApprFattXml_r where CFP='C'", True)
                dbNewDitta.Execute("DELETE FROM AutoApprFattXml_r where CFP='F'", True)
            End If
            ' Product detail tables are emptied only when copying products is unchecked, and the
            ' same rule applies to Cespiti just below.
            If CopioProdotti.Value = False Then
                dbNewDitta.Execute("Truncate Table CODICIRIGA", True)
                dbNewDitta.Execute("Truncate Table DB_R", True)
            End If
            If CopioCespiti.Value = False Then
                dbNewDitta.Execute("Truncate Table Cespiti", True)
            End If
            rs.Open(dbNewDitta, "SELECT * FROM ANNI", False, "", Nothing, False, False, Nothing, 30)
            Do Until rs.NoMatch
                EliminaLiquidazioneDefinitiva(True, rs.Field("ANNO").Value, "", dbNewDitta)
                rs.MoveNext()
            Loop
            rs.Dispose()
            ' Writes the single year row for the new company. predef True marks it as default,
            ' which is the row InitNuovaDitta looks up. IvaTrimestrale is True unless the monthly
            ' option is checked, and semplif is True unless the ordinary option is.
            rs.Open(dbNewDitta, "Select * from anni", False, "", Nothing, False, False, Nothing, 30)
            rs.AddNew()
            rs.Field("anno").Value = NuovoAnno1.Value
            rs.Field("predef").Value = True
            If OptMensile1.Checked = True Then
                rs.Field("IvaTrimestrale").Value = False
            Else
                rs.Field("IvaTrimestrale").Value = True
            End If
            If OptOrdinaria1.Checked = True Then
                rs.Field("semplif").Value = False
            Else
                rs.Field("semplif").Value = True
            End If
            rs.Field("RegimeDiCassa").Value = RegimeDiCassa.Value

            rs.Field("Solare").Value = UgualeAnnoSolare1.Value
            rs.Update()
            rs.Dispose()
            Dim rsES As New Recordset()
            ' One exercise coded "1" spans the whole new year; for 2025 that is 01/01/2025 to
            ' 31/12/2025. The strings are day-first, so they parse as intended under a day-first
            ' culture.
            rsES.Open(dbNewDitta, "Select * from EserciziContabili", False, "", Nothing, False, False, Nothing, 30)
            rsES.AddNew()
            rsES.Field("cod").Value = "1"
            rsES.Field("predef").Value = True
            rsES.Field("dal").Value = DateValue("01/01/" & NuovoAnno1.Value.ToString)
            rsES.Field("al").Value = DateValue("31/12/" & NuovoAnno1.Value.ToString)
            Dim descr As String = rsES.Field("dal").Value.date + " " + rsES.Field("al").Value.date
            rsES.Field("descrizione").Value = descr
            rsES.Update()
            rsES.Dispose()
            Dim rsTipoFatt As New Recordset()
            ' Every invoice type is pointed at IntestazioneDocumenti.jpg, the file CreaBmp saves
            ' into the new company folder below.
            rsTipoFatt.Open(dbNewDitta, "Select * from TipiFatture order by cod", False, "", Nothing, False, False, Nothing, 30)
            Do While rsTipoFatt.NoMatch = False
                Dim TipoFatt As String = rsTipoFatt.Field("COD").Value
                rsTipoFatt.Field("ImmagineIntestazione").Value = "IntestazioneDocumenti.jpg"
                rsTipoFatt.Update()
                rsTipoFatt.MoveNext()
            Loop
            rsTipoFatt.Dispose()
            ' The company data is stored twice with the same values, under plain keys and under
            ' "Int" keys, with AltroInt left blank.
            Ge.WriteINIfile(dbNewDitta, "DatiDitta", "DatiDitta", DatiDitta1.Value.ToString)
            Ge.WriteINIfile(dbNewDitta, "DatiDitta", "Piva", Piva1.Value.ToString)
            Ge.WriteINIfile(dbNewDitta, "DatiDitta", "CodFisc", CodFisc1.Value.ToString)

            Ge.WriteINIfile(dbNewDitta, "DatiDitta", "DatiDittaInt", DatiDitta1.Value.ToString)
            Ge.WriteINIfile(dbNewDitta, "DatiDitta", "PivaInt", Piva1.Value.ToString)
            Ge.WriteINIfile(dbNewDitta, "DatiDitta", "CodFiscInt", CodFisc1.Value.ToString)
            Ge.WriteINIfile(dbNewDitta, "DatiDitta", "AltroInt", "")

            ' Warehouse movements start on 1 January of the new year, the same date as the
            ' exercise start.
            Ge.WriteINIfile(dbNewDitta, "DatiDitta", "DataInizioMovMag", DateValue("01/01/" & NuovoAnno1.Value.ToString))

            ' The restore carried over the current company's electronic-invoice and transmission
            ' settings, so each one is blanked here.
            Ge.WriteINIfile(dbNewDitta, "DatiDitta", "PaRagSoc", "")
            Ge.WriteINIfile(dbNewDitta, "DatiDitta", "PaIndirizzo", "")
            Ge.WriteINIfile(dbNewDitta, "DatiDitta", "PaCap", "")
            Ge.WriteINIfile(dbNewDitta, "DatiDitta", "PaLocalita", "")
            Ge.WriteINIfile(dbNewDitta, "DatiDitta", "PaProv", "")
            Ge.WriteINIfile(dbNewDitta, "DatiDitta", "IscrizRea", "")
            Ge.WriteINIfile(dbNewDitta, "DatiDitta", "RegimeFiscale", "")
            Ge.WriteINIfile(dbNewDitta, "DatiDitta", "DittaInLiquidazione", Val(0))
            Ge.WriteINIfile(dbNewDitta, "DatiDitta", "CodFiscDatiTrasm", "")
            Ge.WriteINIfile(dbNewDitta, "DatiDitta", "DenominazioneTerzo", "")
            Ge.WriteINIfile(dbNewDitta, "DatiDitta", "PivaTerzo", "")
            Ge.WriteINIfile(dbNewDitta, "DatiDitta", "CodFiscTerzo", "")
            Ge.WriteINIfile(dbNewDitta, "DatiDitta", "SoggettoEmittente", "")
            Ge.WriteINIfile(dbNewDitta, "DatiDitta", "codfiscIntermediario", "")
            Ge.WriteINIfile(dbNewDitta, "DatiDitta", "CodFiscDichiarante", "")
            Ge.WriteINIfile(dbNewDitta, "Varie", "ByteFattXmlNelDB", Val(ByteFattXmlNelDB.Value))
            ' The header is the file CreaBmp writes below, not the copied company's image in ByteFiles.
            Ge.WriteINIfile(dbNewDitta, "Varie", "ByteFilesImmaginiNelDb", Val(0))

            ' Salva = True draws on a white background and saves the JPEG instead of showing a
            ' preview.
            CreaBmp(True, FunzioniComuni.DbDitta.DirTi & "\" & DirNewDitta, DatiDitta1.Value, Piva1.Value, CodFisc1.Value, "")
            dbNewDitta.TransactionCommit()
            ' Passing dbNewDitta makes the causal updates land in the new company, not the current
            ' one.
            ImpostaCausaliRegimeDiCassa(dbNewDitta)
            dbNewDitta.mClose()
        End If
        ' Both options make the new archive the default, stored with SaveSetting under
        ' TalreDor\Cartelle in the user's VB program settings.
        SaveSetting("TalreDor", "Cartelle", "ArchivioPredefinito", NomeNuovaDitta.Value)
        ' The extra text tells the user to reopen the program and enter the electronic-invoicing
        ' data, because the program ends right after this message.
        Dim AggCon2 As String = vbLf & vbLf & "Riapri TalreDor per lavorare sulla nuova ditta." & vbCrLf & vbCrLf &
            "Dal menu 'Impostazioni ed utilità' > 'Modifica impostazioni ditta' dovrai inserire i dati per la fatturazione elettronica"
        ' When the exercise does not follow the calendar year, the user is also told to fix the
        ' dates, since the row written above always runs from 1 January to 31 December.
        If UgualeAnnoSolare1.Value = True Then
            MsgBox("Creata ditta" & vbLf & NomeNuovaDitta.Value & AggCon2, MsgBoxStyle.Information)
        Else
            MsgBox("Creata ditta" & vbLf & NomeNuovaDitta.Value & vbLf & vbLf &
                   "bisognerà inserire l'intervallo temporale dalla data... alla data... dell'esercizio contabile (dal menu impostazioni > esercizi contabili)" & AggCon2, MsgBoxStyle.Information)
        End If
        ' Close runs FormClosing, which closes db; End then terminates the whole program, as the
        ' message tells the user.
        Me.Close()
        End
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' The db parameter shadows the form field, so every update here goes to the database passed
    ''' in.
    ''' </summary>
    Private Sub ImpostaCausaliRegimeDiCassa(db as mdb)
        Dim cmd As String
        ' With cash accounting on, causals 010, 014 and R2 get 'IN' and 020 and 024 get 'PA';
        ' other causals keep their value for manual setting. With it off, WHERE 1=1 clears the
        ' column on every causal row.
        If RegimeDiCassa.Value = True Then
            MsgBox("E' stato selezionato 'Regime di Cassa':" & vbCrLf &
                   "Sulle causali relative ad incassi o pagamenti è necessario impostare:" & vbCrLf & vbCrLf &
                "Regime di cassa=Incasso o Regime di cassa=Pagamento" & vbCrLf & vbCrLf &
                   "Sulle principali causali (010 Incasso fattura,014 Anticipo da cliente, 020 Pagamento fattura forn., 24 Anticipo a forn., R2 Corrispettivi) viene impostato automaticamente." & vbCrLf &
                   "Su altre causali bisognerà inseririlo manualmente.", vbInformation)
            cmd = "Update CausaliArt set RegimeDiCassa='IN' where " &
                Ge.Cw("cod", "=", "010") & " or " &
                Ge.Cw("cod", "=", "014") & " or " &
                Ge.Cw("cod", "=", "R2")
            db.Execute(cmd, True)
            cmd = "Update CausaliArt set RegimeDiCassa='PA' where " &
                Ge.Cw("cod", "=", "020") & " or " &
                Ge.Cw("cod", "=", "024")
            db.Execute(cmd, True)
        Else
            cmd = "Update CausaliArt set RegimeDiCassa='" & "" & "' WHERE 1=1"
            db.Execute(cmd, True)
        End If
    End Sub
    Private Sub OptDuplicaDitta_CheckedChanged(sender As Object, e As EventArgs) Handles OptDuplicaDitta.CheckedChanged

    End Sub
    ''' <summary>
    ''' Draws the company header on a 2000×452 bitmap. The first line of DatiDitta goes in a 30pt
    ''' font; the rest, with the P.IVA and Cod.Fisc. lines, goes in 24pt from y=150; Altro goes in a
    ''' second column from x=1150.
    ''' </summary>
    Private Sub CreaBmp(ByVal Salva As Boolean, ByVal CartellaDellaDitta As String, ByVal DatiDitta As String, Piva As String, CodFisc As String,
                        ByVal Altro As String)
        Dim width As Integer = 2000
        Dim height As Integer = 452
        Dim image As New Bitmap(width, height)
        Dim g = Graphics.FromImage(image)
        g.PixelOffsetMode = PixelOffsetMode.HighQuality
        g.TextRenderingHint = TextRenderingHint.AntiAlias
        Dim S As String, S1, S2 As String
        S = DatiDitta & vbCrLf & "P.IVA " & Piva & vbCrLf & "Cod.Fisc. " & CodFisc
        ' The split is at the first LF, with or without the CR before it (Mono's multi-line TextBox
        ' gives LF only): "Ditta Alfa" & vbCrLf & "Via Uno 1" gives S1 = "Ditta Alfa" and S2 =
        ' "Via Uno 1" followed by the P.IVA and Cod.Fisc. lines. Without a break everything is drawn
        ' in the large font.
        If DatiDitta.Contains(vbLf) Then
            S1 = Mid(S, 1, InStr(S, vbLf) - 1).TrimEnd(ControlChars.Cr)
            S2 = Mid(S, InStr(S, vbLf) + 1, 999)
        Else
            S1 = S
            S2 = ""
        End If

        ' PeachPuff marks the on-screen preview, while the saved file always has a white
        ' background.
        If Salva = False Then
            g.Clear(Color.PeachPuff)
        Else
            g.Clear(Color.White)
        End If
        g.DrawString(S1, New Font("Verdana", 30), Brushes.Black, 20, 70)
        g.DrawString(S2, New Font("Verdana", 24), Brushes.Black, New Rectangle(20, 150, 1000, 2000))
        g.DrawString(Altro, New Font("Verdana", 24), Brushes.Black, New Rectangle(1150, 150, 1000, 2000))
        If Salva = False Then
            ' The preview is assigned to P1 and repainted at once.
            P1.Image = image
            P1.Refresh()
        Else
            Dim BmpComp As String = CartellaDellaDitta & "\IntestazioneDocumenti" & ".jpg"
            ' GDI+ saves on the path as given: GetFullPath turns the '\' into the system's separator.
            image.Save(IO.Path.GetFullPath(BmpComp), ImageFormat.Jpeg)
        End If
        g.Dispose()
    End Sub

    Private Sub UgualeAnnoSolare1_zLeave(Valore As Object, ValorePrec As Object) Handles UgualeAnnoSolare1.zLeave

    End Sub

    Private Sub NuovoAnno1_zLeave(Valore As Object, ValorePrec As Object) Handles NuovoAnno1.zLeave

    End Sub
    ''' <summary>
    ''' Copies DirOrig into DirDest one level deep. Top-level files and subfolders are skipped when
    ''' their extension matches ExtEscluse, ignoring case: "WinCoge.MDF" is skipped for ".mdf". Each
    ''' kept subfolder is copied whole, so excluded extensions inside it are copied too. If DirOrig
    ''' does not exist, nothing is copied and no error is raised.
    ''' </summary>
    Sub CopiaDirectory(ByVal DirOrig As String, ByVal DirDest As String, ByVal ExtEscluse As String())
        If My.Computer.FileSystem.DirectoryExists(DirOrig) Then
            For Each NomeFile In My.Computer.FileSystem.GetFiles(DirOrig, FileIO.SearchOption.SearchTopLevelOnly, "*.*")
                Dim T As Boolean = False
                Dim i As Integer
                For i = 0 To ExtEscluse.Count - 1
                    ' ToUpper on both sides makes the comparison case-insensitive; T stays True
                    ' once any excluded extension matches.
                    If System.IO.Path.GetExtension(NomeFile).ToUpper = ExtEscluse(i).ToUpper Then
                        T = True
                    End If
                Next
                If T = False Then
                    My.Computer.FileSystem.CopyFile(NomeFile,
                                                    DirDest & "\" & System.IO.Path.GetFileName(NomeFile))
                End If
            Next
            For Each NomeCartella In My.Computer.FileSystem.GetDirectories(DirOrig, FileIO.SearchOption.SearchTopLevelOnly, "*.*")
                Dim T As Boolean = False
                Dim i As Integer
                For i = 0 To ExtEscluse.Count - 1
                    If System.IO.Path.GetExtension(NomeCartella).ToUpper = ExtEscluse(i).ToUpper Then
                        T = True
                    End If
                Next
                If T = False Then
                    My.Computer.FileSystem.CopyDirectory(NomeCartella,
                                                         DirDest & "\" & System.IO.Path.GetFileName(NomeCartella))
                End If
            Next
        End If
    End Sub

    Private Sub Piva1_zLeave(Valore As Object, ValorePrec As Object) Handles Piva1.zLeave
        Dim Corretto As Boolean
        Corretto = Ge.CheckPartitaIva(Piva1.Value, -1, "PARTITA IVA", True)
    End Sub

    ''' <summary>
    ''' The value is accepted either as a codice fiscale or, failing that, as a partita IVA. The
    ''' message appears only when both checks fail, and focus is not taken back.
    ''' </summary>
    Private Sub CodFisc1_zLeave(Valore As Object, ValorePrec As Object) Handles CodFisc1.zLeave
        Dim Corretto As Boolean
        Corretto = Ge.CheckCodiceFiscale(CodFisc1.Value, 0, "CODICE FISCALE", True)
        If Corretto = False Then
            Corretto = Ge.CheckPartitaIva(CodFisc1.Value, 0, "PARTITA IVA", True)
            If Corretto = False Then
                MsgBox("codice fiscale errato", vbInformation)
            End If
        End If

    End Sub

    Private Sub OptOrdinaria1_CheckedChanged(sender As Object, e As EventArgs) Handles OptOrdinaria1.CheckedChanged

    End Sub


End Class
