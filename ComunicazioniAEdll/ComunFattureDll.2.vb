' Manages an archive of invoice-communication datasets for either issued or received invoices; the
' chosen option sets the file extension, which drives both the archive list and the imports.
' RiempieGrdFiles reads each archived XML dataset into the shared Ds and shows its header fields
' in GrdFiles, newest first. A new document takes its progressive number from the stored user
' setting plus one. CSV data can be imported one file at a time or a whole folder at once; the log
' writer Fi is opened before each import run, closed once it ends, and the log is then opened for
' the user.
Imports GeneralCls.GeneralCls
Partial Public Class ComunFattureDll
    Inherits System.Windows.Forms.UserControl

    Public WithEvents CkDuplicoFattura As System.Windows.Forms.CheckBox

    Public Event Chiudi As ChiudiEventHandler

    'Event ---------------------------------------------------------------------------------------
    Private Sub ComunFattureDll_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call Init()
    End Sub

    ''' <summary>
    ''' Clearing the preset CSV path makes the next single import ask the user to browse for a file.
    ''' </summary>
    Public Sub Init()
        Call VideataIniziale()
        NomeFileCsvDaTalreDor.Text = ""
    End Sub

    ''' <summary>
    ''' The grid is rebuilt on every change, including when this option is being unchecked, so one
    ''' switch refills it twice and one of those refills may still use the previous extension.
    ''' </summary>
    Private Sub OptDTEx_CheckedChanged(sender As Object, e As EventArgs) Handles OptDTEx.CheckedChanged
        If OptDTEx.Checked Then
            EstensioneDTEDTR = ".DTEcomfat"
        End If
        Call RiempieGrdFiles("")
    End Sub

    Private Sub OptDTRx_CheckedChanged(sender As Object, e As EventArgs) Handles OptDTRx.CheckedChanged
        If OptDTRx.Checked Then
            EstensioneDTEDTR = ".DTRcomfat"
        End If
        Call RiempieGrdFiles("")
    End Sub

    ''' <summary>
    ''' PosizionatiSulFile is a file key, the name without its extension, to reselect after the
    ''' refill; an empty string selects nothing.
    ''' </summary>
    Private Sub RiempieGrdFiles(ByVal PosizionatiSulFile As String)
        Cursor = Cursors.WaitCursor

        ' DirArchivi is joined to the file name without a separator at the read below, so it must
        ' already end with one.
        Dim MyDir As New IO.DirectoryInfo(DirArchivi)
        Dim MyFiles As IO.FileInfo() = MyDir.GetFiles("*" & EstensioneDTEDTR)

        Dim MyFiles2 As IO.FileInfo() = (From f In MyFiles
                                            Order By f.CreationTime).ToArray


        Dim TaFile As New DataTable
        Dim DcFile As New DataColumn
        DcFile.DataType = Type.GetType("System.String")
        DcFile.ColumnName = "File"
        TaFile.Columns.Add(DcFile)
        DcFile = New DataColumn
        DcFile.DataType = Type.GetType("System.String")
        DcFile.ColumnName = "Denominazione"
        TaFile.Columns.Add(DcFile)
        DcFile = New DataColumn
        DcFile.DataType = Type.GetType("System.String")
        DcFile.ColumnName = "Descrizione"
        TaFile.Columns.Add(DcFile)
        DcFile = New DataColumn
        DcFile.DataType = Type.GetType("System.String")
        DcFile.ColumnName = "IdPaese"
        TaFile.Columns.Add(DcFile)
        DcFile = New DataColumn
        DcFile.DataType = Type.GetType("System.String")
        DcFile.ColumnName = "PartitaIva"
        TaFile.Columns.Add(DcFile)
        ' Walking the creation-time order backwards puts the newest file in the first row.
        For k As Integer = MyFiles2.Count - 1 To 0 Step -1
            ' Ds is replaced on every pass, so after the loop it holds the oldest file listed.
            Ds = New DataSet
            Ds.ReadXml(DirArchivi & MyFiles2(k).Name, XmlReadMode.ReadSchema)
            Dim xr As DataRow
            xr = TaFile.NewRow
            ' The key is the name up to the first dot, so "00012.DTEcomfat" gives "00012"; a name
            ' without a dot makes IndexOf return -1 and Substring throw.
            xr.Item("File") = MyFiles2(k).Name.Substring(0, (MyFiles2(k).Name.IndexOf(".")))
            xr.Item("Denominazione") = Ds.Tables(0).Rows(0).Item("InteDenominazione")
            ' A dataset without a Descrizione column gets an empty description rather than
            ' stopping the listing.
            Try
                xr.Item("Descrizione") = Ds.Tables(0).Rows(0).Item("Descrizione")
            Catch ex As Exception
                xr.Item("Descrizione") = ""
            End Try
            xr.Item("IdPaese") = Ds.Tables(0).Rows(0).Item("InteIdPaese")
            xr.Item("PartitaIva") = Ds.Tables(0).Rows(0).Item("IntePartitaIva")
            TaFile.Rows.Add(xr)
        Next

        ' Old columns are cleared so the rebound grid shows exactly TaFile's five columns, in the
        ' order the width settings below assume.
        GrdFiles.Columns.Clear()
        GrdFiles.DataSource = TaFile

        GrdFiles.Columns.Item(0).Width = 40
        GrdFiles.Columns.Item(1).Width = 220
        GrdFiles.Columns.Item(2).Width = 300
        GrdFiles.Columns.Item(3).Width = 20
        GrdFiles.Columns.Item(4).Width = 90
        ' Only the first row whose key matches is selected.
        If PosizionatiSulFile <> "" Then
            For I As Integer = 0 To GrdFiles.Rows.Count - 1
                If GrdFiles.Rows(I).Cells(0).Value = PosizionatiSulFile Then

                    GrdFiles.Rows(I).Selected = True
                    Exit For
                End If
            Next
        End If

        Cursor = Cursors.Default
    End Sub

    Private Sub pNuovoFile_Click(sender As Object, e As EventArgs) Handles pNuovoFile.Click
        ' A type must be chosen first, because the extension and archive depend on it.
        If OptDTEx.Checked = False And OptDTRx.Checked = False Then
            MsgBox("Selezionare 'Fatture emesse' oppure 'Fatture ricevute'", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        NuovoDoc = True
        ' Val of an empty setting is 0, so the very first document gets progressive 1.
        InteProgressivoInvio.Value = Val(GetSetting("TalreDor", "Cartelle", "ProgressivoInvioFileFatture", "")) + 1
        NomeFileDs.Value = Ge.RiempieDiZeriSx(CLng(InteProgressivoInvio.Value.ToString), 5)
        InteProgressivoInvio.Enabled = True


        ' The structures must exist before the grid is bound and before TaInte can supply the new
        ' header row.
        Ds = New DataSet
        Call CreaStrutturaInte()
        Call CreaStrutturaRighe()
        Call AggiornaGriglia()
        Call AdattaColonne(GrRighe)
        DataRowI = TaInte.NewRow

        Call CaricaDatiInte()

        InteIdPaese.Value = "IT"
        Descrizione.Value = "inserire ad esempio" & vbCrLf & "fatt.emesse dal 01/01/xx al 30/03/xx"

        Call SettaTabQuandoSiPremeNuovoApri()

    End Sub

    Public Sub pImportaCsv_Click(sender As Object, e As EventArgs) Handles pImportaCsv.Click
        Dim RisOk, tutteOk As Boolean

        tutteOk = True

        If OptDTEx.Checked = False And OptDTRx.Checked = False Then
            MsgBox("Selezionare 'Fatture emesse' oppure 'Fatture ricevute'", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        Dim NomeFile1 As String
        ' A path already placed in NomeFileCsvDaTalreDor skips the file browser.
        If NomeFileCsvDaTalreDor.Text = "" Then
            NomeFile1 = Ge.SfogliaFile("", "", "csv", True, "")
        Else
            NomeFile1 = NomeFileCsvDaTalreDor.Text
        End If

        If NomeFile1 = "" Then
            Call VideataIniziale()
            Exit Sub
        Else
            If Not Ge.EsisteFile(NomeFile1) Then
                Dim dialog As MsgBoxResult
                dialog = MsgBox("Il file " & NomeFile1 & " non esiste", MsgBoxStyle.Information)
                Call VideataIniziale()
                Exit Sub
            End If
        End If

        Cursor = Cursors.WaitCursor
        Dim NomeFileLog As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\LogImportazioneDatiFatture.txt"
        ' False overwrites the log, so it holds only this run's errors.
        Fi = New IO.StreamWriter(NomeFileLog, False)


        RisOk = FunzImportaCsv(NomeFile1)
        If Not RisOk Then
            tutteOk = False
        End If

        Fi.WriteLine("Fine controllo errori")
        Fi.Close()
        Dim txt As String

        ' The message depends on whether the file was browsed or preset.
        If NomeFileCsvDaTalreDor.Text = "" Then
            txt = "operazione completata" & vbLf & "Verificare il report degli errori"
        Else
            txt = "Creazione file XML" & vbLf & " verificare il report con eventuali errori"
        End If

        MsgBox(txt, MsgBoxStyle.Information)

        Call Execute(NomeFileLog)

        Cursor = Cursors.Default

        ' After a failed import the screen is reset; after a successful one the tabs are set up as
        ' for a new or opened document.
        If Not tutteOk Then
            Call VideataIniziale()
            Label13.Text = ""
        Else
            Label13.Text = ""
            Call SettaTabQuandoSiPremeNuovoApri()
        End If

    End Sub

    ''' <summary>
    ''' Imports every CSV in a chosen folder with one shared log; a failure only marks tutteOk and
    ''' the loop goes on with the next file.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim RisOk, tutteOk As Boolean
        Dim FileI As IO.FileInfo
        tutteOk = True

        If OptDTEx.Checked = False And OptDTRx.Checked = False Then
            MsgBox("Selezionare 'Fatture emesse' oppure 'Fatture ricevute'", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            Exit Sub
        End If


        Dim NomeCartella As String
        NomeCartella = Ge.SfogliaCartelle("C:\", "")

        If NomeCartella = "" Then
            Call VideataIniziale()
            Exit Sub
        End If


        Cursor = Cursors.WaitCursor

        Dim NomeFileLog As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\LogImportazioneDatiFatture.txt"
        Fi = New IO.StreamWriter(NomeFileLog, False)

        Dim DiCart As New IO.DirectoryInfo(NomeCartella)
        For Each FileI In DiCart.GetFiles("*.csv")
            RisOk = FunzImportaCsv(NomeCartella & "\" & FileI.Name)
            If RisOk Then
                ' Each file that imports cleanly is confirmed right away, before the next file is
                ' loaded.
                pConferma.PerformClick()
            Else
                tutteOk = False
            End If
        Next

        Fi.WriteLine("Fine controllo errori")
        Fi.Close()

        MsgBox("operazione completata" & vbLf & "Verificare il file " & NomeFileLog & vbLf & "contenente il report degli errori", MsgBoxStyle.Information)
        Call Execute(NomeFileLog)

        Cursor = Cursors.Default

        ' The screen is reset at the end whether or not any file failed.
        Call VideataIniziale()
        Label13.Text = ""

    End Sub


End Class
