' Lists the invoices of one VAT register within a date range and exports their XML files to a
' folder the user picks, either every row shown in the grid or a single row chosen from it. On
' load the form opens the company database, fills the date range from the articoli table and reads
' an INI flag that decides where the XML comes from: the ByteFattXml table or the company's
' invoice folders. Choosing a register fills TipoRiva, which only the folder-based export uses to
' choose between active and passive folders. The bulk export walks whatever rows the last
' Visualizza query bound to the grid and writes a text report of skipped rows into the target
' folder.
Option Strict Off
Imports System.IO
Imports MdbSQL
Imports System.Xml


Public Class ScaricaFattXml

    Const Tabe As String = "Articoli"
    Dim EN As New Mengine
    ''' <summary>
    ''' The connection is opened in Load and closed in FormClosing, and every handler runs its
    ''' queries and recordsets through it.
    ''' </summary>
    Dim db As New Mdb
    Dim Ge As New GeneralCls.GeneralCls
    ''' <summary>
    ''' Holds the register type code read from registriIva.tipo. Until Riva.Trovato fires it is
    ''' Nothing, which VB string comparison treats as equal to "", so it matches the Case ""
    ''' branches in the folder-based export.
    ''' </summary>
    Dim TipoRiva As String

    Private Shared mylogger As Extensions.Logger = Utility.LOGGERINIT.myLogger

    Private Sub ScaricaFattXml_Load(sender As Object, e As EventArgs) Handles Me.Load
        McHelp1.zCaption = "clicca qui per istruzioni su " & Me.Text
        ' The connection has to be open before the next lines, because they read the date range
        ' and the INI flag through db.
        db.Open(EN, FunzioniComuni.DbDitta.StrConn, My.Forms.Start, Me, Nothing, False, False)
        Ge.SettaDbSuTuttiGliRt(Me, db)
        DaData.Value = db.PrimoValore("articoli", "dt", Nothing)
        AaData.Value = db.UltimoValore("articoli", "dt", Nothing, False)
        Riva.Value = "1"
        CkSoloXml.Checked = True
        ' A missing or empty INI key gives Val("") = 0, which the exports read as folder mode, not
        ' database mode.
        ByteFattXmlNelDB.Value = Val(Ge.ReadINIfile(db, "Varie", "ByteFattXmlNelDB", ""))
    End Sub

    Private Sub ScaricaFattXml_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        db.mClose()
    End Sub

    ''' <summary>
    ''' Each filter control hides the grid when it gets focus, so the grid never shows results for
    ''' criteria that have since changed; Visualizza makes it visible again.
    ''' </summary>
    Private Sub Riva_Enter(sender As Object, e As EventArgs) Handles Riva.Enter
        PanelGriglia.Visible = False
    End Sub

    ''' <summary>
    ''' Looks up the type code of the chosen register by its cod; the value is kept for later
    ''' exports.
    ''' </summary>
    Private Sub Riva_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles Riva.Trovato
        TipoRiva = db.RicTabN("registriIva", "tipo",
                                       New Object() {"cod", Riva.Value})
    End Sub

    Private Sub DaData_Enter(sender As Object, e As EventArgs) Handles DaData.Enter
        PanelGriglia.Visible = False
    End Sub

    Private Sub AaData_Enter(sender As Object, e As EventArgs) Handles AaData.Enter
        PanelGriglia.Visible = False
    End Sub

    Private Sub CkSoloXml_Enter(sender As Object, e As EventArgs) Handles CkSoloXml.Enter
        PanelGriglia.Visible = False
    End Sub

    Private Sub Visualizza_Click(sender As Object, e As EventArgs) Handles Visualizza.Click
        PanelGriglia.Visible = True
        Cursor = Cursors.WaitCursor
        ' Ge.Cw builds each condition from field, operator and value, and the parts are joined
        ' with "and" into a query on zarticoliiva.
        Dim Tb As String = "select * from zarticoliiva where " & Ge.Cw("riva", "=", Riva.Value)
        Tb &= " and " & Ge.Cw("dt", ">=", DaData.Value) & " and " & Ge.Cw("dt", "<=", AaData.Value)
        If CkSoloXml.Checked Then
            ' With the check box ticked, rows with an empty nomefilexml are filtered out.
            ' Otherwise they still appear, and the bulk export skips them.
            Tb &= " and " & Ge.Cw("nomefilexml", "<>", "")
        End If
        ' Sorting by date, protocol number and suffix gives the export and its report
        ' chronological protocol order.
        Tb &= " order by dt,nprot,est"
        GrigliaFatture.ZRecordSource = Tb
        GrigliaFatture.McRefresh1(False)
        GrigliaFatture.Focus()
        Cursor = Cursors.Default
    End Sub

    Private Sub AaData_zLeave(Valore As Object, ValorePrec As Object) Handles AaData.zLeave
    End Sub

    Private Sub CkSoloXml_CheckedChanged(sender As Object, e As EventArgs) Handles CkSoloXml.CheckedChanged
    End Sub

    Private Sub pScaricaFilesXml_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pScaricaFilesXml.Click
        Dim Stampa As String = "REPORT Scarica files xml dal registro iva " & Riva.Value & "  dal " &
            Ge.DtToString(DaData.Value) & " a " & Ge.DtToString(AaData.Value)
        ' The report header records which source was used, so a reader can tell database bytes
        ' from folder copies.
        If ByteFattXmlNelDB.Value = True Then
            Stampa &= vbCrLf & "files xml estratti dal database" & vbCrLf
        Else
            Stampa &= vbCrLf & "files xml estratti dalle cartelle di TalreDor" & vbCrLf
        End If
        Dim NomeCartella As String = ""
        NomeCartella = Ge.SfogliaCartelle(NomeCartella, "Selezionare una cartella")
        ' If the folder dialog is cancelled, the method returns before any file or report is
        ' written.
        If NomeCartella = "" Then Exit Sub
        Cursor = Cursors.WaitCursor
        Dim Num As Integer = 0
        ' Copies the bound DataRowView rows into an array, so the loop sees exactly the rows in
        ' the grid's current view.
        For Each rw As DataRow In (From drv As DataRowView In DirectCast(GrigliaFatture.G1.DataSource, 
                    BindingSource) Select drv.Row).ToArray
            If rw("nomefilexml").ToString = "" Then Continue For
            Dim FileDaCopiare As String = NomeCartella & "\" & rw("nomefilexml").ToString
            If File.Exists(FileDaCopiare) Then
                ' The replace prompt defaults to No. Declining skips the row silently, with no
                ' report line and no count.
                If MsgBox("Il file " & FileDaCopiare & vbCrLf & "esiste già" & vbCrLf & "Sostituirlo?",
                    MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question + MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Continue For
            End If
            If ByteFattXmlNelDB.Value = True Then
                Dim Rs As New Recordset
                ' Here the XML bytes are matched on the row's nreg value against the Articolo
                ' column.
                Rs.Open(db, "SELECT * FROM ByteFattXml WHERE " & Ge.Cw("Articolo", "=", rw("nreg").ToString), False, "", Nothing, False, False, Nothing, 30)
                If Rs.NoMatch = False Then
                    Dim Xml() As Byte = DirectCast(Rs.Field("ByteXml2").Value, Byte())
                    ' A record with no bytes is reported with its file name, protocol number plus
                    ' suffix and date, so it can be found in the register.
                    If Xml Is Nothing Then
                        Stampa &= vbCrLf & "- Byte non presenti per: " & rw("nomefilexml").ToString & " — N.prot. " & rw("nprot").ToString & rw("est").ToString & " del " & Ge.DtToString(CDate(rw("dt")))
                    Else
                        Try
                            ' Only successful writes increase Num. A write error is added to the
                            ' report and the loop goes on to the next row.
                            File.WriteAllBytes(FileDaCopiare, Xml)
                            Num += 1
                        Catch ex As Exception
                            Stampa &= vbCrLf & "- Errore scrittura: " & FileDaCopiare &
                                " — N.prot. " & rw("nprot").ToString & rw("est").ToString & " del " & Ge.DtToString(CDate(rw("dt")))
                        End Try
                    End If
                Else
                    Stampa &= vbCrLf & "- Nessun record ByteFattXml per: " & rw("nomefilexml").ToString & " — N.prot. " & rw("nprot").ToString & rw("est").ToString & " del " & Ge.DtToString(CDate(rw("dt")))
                End If
                Rs.Dispose()
            Else
                Dim NomeCartellaSpecifica As String = ""
                ' A non-empty TipoDoc marks an electronic invoice. Register type "01", or an unset
                ' type, points to the active-invoices folder, and any other type is only reported.
                If rw("TipoDoc").ToString <> "" Then
                    'è una fattura elettronica
                    Select Case TipoRiva
                        Case "01"
                            NomeCartellaSpecifica = Ge.CartFattElettrAttive(FunzioniComuni.DbDitta.DirDittaCorrente) & "\" & rw("nomefilexml").ToString
                        Case ""
                            NomeCartellaSpecifica = Ge.CartFattElettrAttive(FunzioniComuni.DbDitta.DirDittaCorrente) & "\" & rw("nomefilexml").ToString
                        Case Else
                            Stampa &= vbCrLf & "Registro iva di tipo " & TipoRiva & " per il quale non è previsto collegamento con fatture elettroniche"
                    End Select
                Else 'non è elettronica
                    ' Non-electronic rows go to the passive accounted folder for types "03" and
                    ' "04" and to the active accounted folder for "01".
                    Select Case TipoRiva
                        Case "03"
                            NomeCartellaSpecifica = Ge.CartFattElettrPassiveContabilizzate(FunzioniComuni.DbDitta.DirDittaCorrente) & "\" & rw("nomefilexml").ToString
                        Case "01"
                            NomeCartellaSpecifica = Ge.CartFattElettrAttiveContabilizzate(FunzioniComuni.DbDitta.DirDittaCorrente) & "\" & rw("nomefilexml").ToString
                        Case "04"
                            NomeCartellaSpecifica = Ge.CartFattElettrPassiveContabilizzate(FunzioniComuni.DbDitta.DirDittaCorrente) & "\" & rw("nomefilexml").ToString
                        Case Else
                            Stampa &= vbCrLf & "Registro iva di tipo " & TipoRiva & " per il quale non è previsto collegamento con fatture elettroniche"
                    End Select
                End If
                If Ge.EsisteFile(NomeCartellaSpecifica) Then
                    ' The copy keeps the source file name, which matches FileDaCopiare when
                    ' nomefilexml holds only a file name.
                    FileCopy(NomeCartellaSpecifica, NomeCartella & "\" & Path.GetFileName(NomeCartellaSpecifica))
                    Num += 1
                Else
                    Stampa &= vbCrLf & "Non trovo il file " & NomeCartellaSpecifica
                End If
            End If
        Next
        Cursor = Cursors.Default
        ' The same count is shown in a message box and written at the end of the report.
        MsgBox(Num.ToString & " files scaricati nella cartella " & NomeCartella, vbInformation)
        Stampa &= vbCrLf & Num.ToString & " files scaricati nella cartella " & NomeCartella
        Dim NomeFile As String = NomeCartella & "\REPORT Scarica files xml dal registro iva " &
            Riva.Value & " " & FunzioniComuni.DbDitta.NomeDitta & ".txt"
        ' The report name contains only the register and the company, so a later run for the same
        ' pair overwrites it.
        File.WriteAllText(NomeFile, Stampa)
        GeneralCls.GeneralCls.Execute(NomeFile)
        Process.Start("Explorer.exe", NomeCartella)
    End Sub


    ''' <summary>
    ''' Exports the XML of the single grid row whose ID is raised by Trovato, reading the full
    ''' record from Articoli. Problems are shown as message boxes, not collected in a report.
    ''' </summary>
    Private Sub GrigliaFatture_Trovato(ID As Long) Handles GrigliaFatture.Trovato
        Dim Rs As New Recordset
        Rs.Open(db, "Select * From Articoli Where " & Ge.Cw("id", "=", ID), False, "", Nothing, False, False, Nothing, 30)
        If Rs.NoMatch Then
            MsgBox("tabella fatture ID " & ID.ToString & "NON TROVATO")
            Rs.Dispose()
            Exit Sub
        End If
        Dim NomeCartella As String = "c:\HP"
        NomeCartella = Ge.SfogliaCartelle(NomeCartella, "Selezionare una cartella")
        If NomeCartella = "" Then
            Rs.Dispose()
            Exit Sub
        End If
        ' Segnalato is set as soon as an error message has been shown. It suppresses the final
        ' success message, and in folder mode it also stops the copy after an unsupported register
        ' type.
        Dim Segnalato As Boolean = False
        Cursor = Cursors.WaitCursor
        Dim FileDaCopiare As String = NomeCartella & "\" & Rs.Field("nomefilexml").Value
        If File.Exists(FileDaCopiare) Then
            If MsgBox("Il file " & FileDaCopiare & vbCrLf & "esiste già" & vbCrLf & "Sostituirlo?",
                MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question + MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then
                Cursor = Cursors.Default
                ' Declining the replacement jumps past the export and the success message, but Rs
                ' is still disposed and the folder still opens.
                GoTo jmp1
            End If
        End If
        If ByteFattXmlNelDB.Value = True Then
            Dim Rs1 As New Recordset
            ' Unlike the bulk export, this lookup uses the record's articolo field as the
            ' ByteFattXml key.
            Rs1.Open(db, "SELECT * FROM ByteFattXml WHERE " & Ge.Cw("Articolo", "=", Rs.Field("articolo").Value.ToString), False, "", Nothing, False, False, Nothing, 30)
            If Rs1.NoMatch = False Then
                Dim Xml() As Byte = DirectCast(Rs1.Field("ByteXml2").Value, Byte())
                If Xml Is Nothing Then
                    MsgBox("Byte non presenti per: " & Rs.Field("nomefilexml").Value)
                    Segnalato = True
                Else
                    Try
                        File.WriteAllBytes(FileDaCopiare, Xml)
                    Catch ex As Exception
                        MsgBox("Errore scrittura: " & FileDaCopiare & "" & Rs.Field("nomefilexml").Value)
                        Segnalato = True
                    End Try
                End If
            Else
                MsgBox("Nessun record ByteFattXml per: " & Rs.Field("nomefilexml").Value)
                Segnalato = True
            End If
            Rs1.Dispose()
        Else
            Dim NomeCartellaSpecifica As String = ""
            If Rs.Field("nomefilexml").Value <> "" Then
                'è una fattura elettronica
                Select Case TipoRiva
                    Case "01"
                        NomeCartellaSpecifica = Ge.CartFattElettrAttive(FunzioniComuni.DbDitta.DirDittaCorrente) & "\" & Rs.Field("nomefilexml").Value
                    Case ""
                        NomeCartellaSpecifica = Ge.CartFattElettrAttive(FunzioniComuni.DbDitta.DirDittaCorrente) & "\" & Rs.Field("nomefilexml").Value
                    Case Else
                        MsgBox("Registro iva di tipo " & TipoRiva & " per il quale non è previsto collegamento con fatture elettroniche")
                        Segnalato = True
                End Select
            Else 'non è elettronica
                Select Case TipoRiva
                    Case "03"
                        NomeCartellaSpecifica = Ge.CartFattElettrPassiveContabilizzate(FunzioniComuni.DbDitta.DirDittaCorrente) & "\" & Rs.Field("nomefilexml").Value
                    Case "01"
                        NomeCartellaSpecifica = Ge.CartFattElettrAttiveContabilizzate(FunzioniComuni.DbDitta.DirDittaCorrente) & "\" & Rs.Field("nomefilexml").Value
                    Case "04"
                        NomeCartellaSpecifica = Ge.CartFattElettrPassiveContabilizzate(FunzioniComuni.DbDitta.DirDittaCorrente) & "\" & Rs.Field("nomefilexml").Value
                    Case Else
                        MsgBox("Registro iva di tipo " & TipoRiva & " per il quale non è previsto collegamento con fatture elettroniche")
                        Segnalato = True
                End Select
            End If
            If Segnalato = False Then
                ' The copy runs only when no earlier branch has already shown an error, so the
                ' user sees at most one error message.
                If Ge.EsisteFile(NomeCartellaSpecifica) Then
                    FileCopy(NomeCartellaSpecifica, NomeCartella & "\" & Path.GetFileName(NomeCartellaSpecifica))
                Else
                    MsgBox("Non trovo il file " & NomeCartellaSpecifica)
                    Segnalato = True
                End If
            End If
        End If
        Cursor = Cursors.Default
        If Segnalato = False Then MsgBox("file scaricato nella cartella " & NomeCartella, vbInformation)
jmp1:
        Rs.Dispose()
        ' Explorer opens on the chosen folder both after an export and after a declined
        ' replacement.
        Process.Start("Explorer.exe", NomeCartella)
    End Sub

End Class
