' Gathers the values of a print job, call by call, into three DataTables and then hands them to
' the report preview or designer. TaReport holds one row of report-wide values, TaInte one row per
' section, and TaRighe the detail lines, each tagged with its section's RelReport number. Apri
' runs once first. Each section is InizioSezione, StCampo calls, NuovaRiga/StCampo/FineRiga per
' line, then FineSezione, while IntestaReport/FineIntestaReport bracket report-wide fields. The
' NRiga and InteReport flags choose where StCampo writes; FineStampa sorts and relates the tables
' into a DataSet, and Varie adds columns a layout expects.
Imports FastReport
Imports MdbSQL
Imports System.IO

Public Class Mpu
    Public DbDitta
    Public Tipo As String
    Public Modello As String
    Dim TitoloFinestra As String = ""
    Dim nPrimaPagina As Integer
    Public db As New Mdb
    Public En As New Mengine
    Dim RelReport As Integer = 0
    'tabella che contiene i dati salvati senza uso di relazioni 
    Dim TaReport As New DataTable("TaReport")
    Dim TaInte As New DataTable("TaInte")
    Dim TaRighe As New DataTable("TaRighe")
    Public UltimePagineSezioni as integer()
    Dim RiRow As DataRow
    Dim NRiga As Boolean = False
    Dim InteReport As Boolean = False
    Dim InteReportRow As DataRow
    Dim nPagina As Integer
    Dim nSezione As Integer = 0
    Dim SezioneIniziata As Boolean = False
    Dim nPagineDaSommareAsezione As Decimal = 0
    Dim InteRow As DataRow


    Public Sub Apri(ByVal DbDittax As Object, ByVal Tipox As String, ByVal Modellox As String, Optional ByVal SelezionaModello As Boolean = False, Optional ByVal nPrimaPagina As Integer = 1, Optional ByVal TitoloFinestraX As String = "", Optional ByVal NumeroCopie As Integer = 1, Optional ByVal Attendere As Boolean = True, Optional ByVal NumerazionePagineSezione As Boolean = False)
        DbDitta = DbDittax
        Modello = Modellox
        Me.Tipo = Tipox
        nPrimaPagina = nPrimaPagina
        TitoloFinestra = TitoloFinestraX
        Dim Dc As DataColumn
        ' Every table gets an auto-numbered Int16 ID primary key starting at 0. It records
        ' insertion order and breaks ties when FineStampa sorts. Apri can run only once per
        ' instance, since adding the ID columns again throws.
        Dc = TaRighe.Columns.Add("ID", Type.GetType("System.Int16"))
        Dc.AutoIncrement = True
        Dc.AutoIncrementStep = 1
        Dc.AllowDBNull = False
        TaRighe.PrimaryKey = New DataColumn() {Dc}

        Dc = TaInte.Columns.Add("ID", Type.GetType("System.Int16"))
        Dc.AutoIncrement = True
        Dc.AutoIncrementStep = 1
        Dc.AllowDBNull = False
        TaInte.PrimaryKey = New DataColumn() {Dc}

        Dc = TaReport.Columns.Add("ID", Type.GetType("System.Int16"))
        Dc.AutoIncrement = True
        Dc.AutoIncrementStep = 1
        Dc.AllowDBNull = False
        TaReport.PrimaryKey = New DataColumn() {Dc}

        Dc = TaInte.Columns.Add("RelReport", Type.GetType("System.Int16"))
        Dc = TaRighe.Columns.Add("RelReport", Type.GetType("System.Int16"))

        ' The single TaReport row carries nPrimaPagina, which FrmAnteprima reads as the first page
        ' number; IntestaReport later reuses this same row.
        TaReport.Columns.Add("nPrimaPagina", Type.GetType("System.Int16"))
        Dim rw As DataRow = TaReport.NewRow()
        TaReport.Rows.Add(rw)
        rw("nPrimaPagina") = nPrimaPagina
    End Sub
    ''' <summary>
    ''' Adds a detail line to the current section and routes the following StCampo calls to it until
    ''' FineRiga or a LINEA field. Inside an IntestaReport block it only warns and still adds the
    ''' row.
    ''' </summary>
    Public Sub NuovaRiga()
        If InteReport = True Then MsgBox("MPU: NuovaRiga con IntestaReport=True !!!!!!!!")
        RiRow = TaRighe.NewRow()
        RiRow("RelReport") = RelReport
        TaRighe.Rows.Add(RiRow)
        NRiga = True
    End Sub

    Public Function FineRiga() As Decimal
        NRiga = False
    End Function


    Public Sub IntestaReport()
        InteReport = True
        If TaReport.Rows.Count = 0 Then
            InteReportRow = TaReport.NewRow
            TaReport.Rows.Add(InteReportRow)
        Else
            InteReportRow = TaReport.Rows(0)
        End If
    End Sub
    Public Sub FineIntestaReport()
        InteReport = False
    End Sub

    Public Sub InizioSezione(Optional ByVal nPagineDaSommareAsezioneX As Decimal = 1)
        If SezioneIniziata = True Then
            Err.Raise(2002, "MPU", "MPU: Attenzione 'InizioSezione' ma senza 'FineSezione' precedente")
        End If
        SezioneIniziata = True
        ' From the second section on, the live section row's values from column 1 onward (ID
        ' skipped, RelReport included) are copied into a new TaInte row that keeps the finished
        ' section. The live row is then renumbered and reused, so unset fields carry over. After
        ' three sections, live row ID 0 has RelReport 3, and copies ID 1 and 2 have RelReport 1
        ' and 2.
        If RelReport > 0 Then
            Dim rigapx As DataRow
            rigapx = TaInte.NewRow
            With InteRow
                For Iz As Integer = 1 To .ItemArray.Count - 1
                    rigapx.Item(TaInte.Columns.Item(Iz).Caption) = .ItemArray(Iz)

                Next
            End With
            TaInte.Rows.Add(rigapx)
        Else
            InteRow = TaInte.NewRow
            TaInte.Rows.Add(InteRow)
        End If

        RelReport = RelReport + 1
        InteRow("RelReport") = RelReport
        SezioneIniziata = True
    End Sub

    ''' <summary>
    ''' Raises error 2002 when no section is open; with InizioSezione's check, sections cannot nest.
    ''' </summary>
    Public Sub FineSezione()

        If SezioneIniziata = False Then
            Err.Raise(2002, "MPU", "MPU: Attenzione 'FineoSezione' ma senza 'InizioSezione' precedente")
        End If
        SezioneIniziata = False
    End Sub


    Public Function StCampo(ByVal NomeCampo As String, ByVal Valore As Object, Optional ByVal Maschera As String = "", Optional ByVal Immagine As Boolean = False)
        Dim tabella As DataTable
        Dim RigaSet As DataRow


        ' A LINEA field, in any letter case, stores nothing. If a detail line is open, that line
        ' is deleted and closed; a row only added and never accepted leaves the table entirely.
        If NomeCampo.ToUpper = "LINEA" Then
            If NRiga = True Then
                TaRighe.Rows(TaRighe.Rows.Count - 1).Delete()
                NRiga = False
            End If
            Exit Function
        End If

        ' With no open detail line and no report header, the value goes to the live section row,
        ' so InizioSezione must have run first.
        If NRiga = False And InteReport = False Then
            tabella = TaInte
            RigaSet = InteRow
        End If

        If NRiga = True And InteReport = False Then
            tabella = TaRighe
            RigaSet = RiRow
        End If

        If InteReport = True Then
            tabella = TaReport
            RigaSet = InteReportRow
        End If


        If Immagine = False Then
            ' The column type is taken from the first value stored under that name, so Valore must
            ' not be Nothing and later values must convert to that type.
            If tabella.Columns.Contains(NomeCampo) = False Then tabella.Columns.Add(NomeCampo, Valore.GetType)
            RigaSet.Item(NomeCampo) = Valore
        Else
            If tabella.Columns.Contains(NomeCampo) = False Then tabella.Columns.Add(NomeCampo, Type.GetType("System.Byte[]"))
            Dim Fs As System.IO.FileStream
            Try
                Fs = New System.IO.FileStream(Valore, IO.FileMode.Open, IO.FileAccess.Read)
                Dim MyData(Fs.Length - 1) As Byte
                Dim Risultato As Integer = Fs.Read(MyData, 0, Fs.Length)
                RigaSet.Item(NomeCampo) = MyData
                Fs.Close()

            Catch ex As Exception
                Dim X As New Bitmap(250, 150)
                Dim g As Graphics
                g = Graphics.FromImage(X)

                g.FillRectangle(Brushes.Black, 1, 1, 245, 145)
                Using Fnt As New Font("Arial", 11)
                    g.DrawString(ex.Message, Fnt, Brushes.White, New Rectangle(0, 0, 245, 145))
                End Using
                g.Dispose()

                Dim ms = New MemoryStream()
                X.Save(ms, System.Drawing.Imaging.ImageFormat.Jpeg)
                X.Dispose()
                RigaSet.Item(NomeCampo) = ms.ToArray
                ms.Close()
            End Try

        End If

    End Function

    Public Function FineStampa(Optional ByVal ShowDialogX As Boolean = False, _
                        Optional ByVal ValoreIMM As String = "", Optional ByVal PercorsoIMM As String = "") As Integer

        ' The file goes into a new Immagine column of TaReport's first row, with the same
        ' error-image fallback as StCampo.
        If PercorsoIMM <> "" Then
            TaReport.Columns.Add("Immagine", Type.GetType("System.Byte[]"))

            If TaReport.Rows.Count = 0 Then TaReport.Rows.Add()
            Dim Fs As System.IO.FileStream
            Try
                Fs = New System.IO.FileStream(PercorsoIMM, IO.FileMode.Open, IO.FileAccess.Read)
                Dim MyData(Fs.Length - 1) As Byte
                Dim Risultato As Integer = Fs.Read(MyData, 0, Fs.Length)
                TaReport.AsEnumerable()(0).Item("Immagine") = MyData
                Fs.Close()

            Catch ex As Exception
                Dim X As New Bitmap(250, 150)
                Dim g As Graphics
                g = Graphics.FromImage(X)

                g.FillRectangle(Brushes.Black, 1, 1, 245, 145)
                Using Fnt As New Font("Arial", 11)
                    g.DrawString(ex.Message, Fnt, Brushes.White, New Rectangle(0, 0, 245, 145))
                End Using
                g.Dispose()

                Dim ms = New MemoryStream()
                X.Save(ms, System.Drawing.Imaging.ImageFormat.Jpeg)
                X.Dispose()
                TaReport.AsEnumerable()(0).Item("Immagine") = ms.ToArray
                ms.Close()
            End Try

        End If
        ' Sorting by RelReport then ID puts sections in order even though the live section row has
        ' the lowest ID. It also keeps detail lines in insertion order within each section.
        TaInte.DefaultView.Sort = "RelReport,ID"
        TaRighe.DefaultView.Sort = "RelReport,ID"
        db.Open(En, DbDitta.MpuStrConn)
        Dim Rs As New MdbSQL.Recordset
        ' Any saved layout for this Tipo, under any Modello, sends the data to the preview instead
        ' of the designer.
        Rs.Open(db, "Select ID,Tipo from Report where Tipo='" & Replace(Tipo, "'", "''") & "'")
        Dim VecchioFast As Boolean = Not Rs.Eof
        Rs.Dispose()
        db.mClose()
        Dim Ds As New DataSet
        Ds.Tables.Add(TaInte.DefaultView.ToTable)
        Ds.Tables.Add(TaRighe.DefaultView.ToTable())
        ' TaReport is added itself, not copied, so the Ds.Clear at the end also empties its rows.
        Ds.Tables.Add(TaReport)
        Dim ColonnaInte(0) As DataColumn

        Dim ColonnaRighe(0) As DataColumn

        ColonnaInte(0) = Ds.Tables("TaInte").Columns.Item("RelReport")
        ColonnaRighe(0) = Ds.Tables("TaRighe").Columns.Item("RelReport")
        Dim rel As DataRelation
        ' Relazione links each section to its detail lines by RelReport. With the default
        ' constraints, RelReport must be unique in TaInte and every detail line needs a matching
        ' section.
        rel = New DataRelation("Relazione", ColonnaInte, ColonnaRighe)
        Ds.Relations.Add(rel)


        ' Each form gets a copy of the DataSet, because the tables here are cleared right after.
        If VecchioFast = False Then
            Dim FrmX As New FrmDesigner
            FrmX.DbDitta = DbDitta
            FrmX.Tipo = Tipo
            FrmX.Ds = Ds.Copy
            FrmX.Show()
        End If


        If VecchioFast = True Then
            Dim FA As New FrmAnteprima
            FA.Tipo = Tipo
            FA.modello = Modello
            FA.DbDitta = DbDitta
            FA.Ds = Ds.Copy
            FA.Show()
        End If


        TaInte.Clear()
        TaRighe.Clear()
        Ds.Clear()
    End Function


    Public Sub SaltaRighe(Optional ByVal RigheSeparazione As Integer = 10)

    End Sub

    Public Sub DesignerShow()
    End Sub

End Class

Module Varie
    ''' <summary>
    ''' Adds, as text columns, every field that the report text references through [TaInte.,
    ''' [TaRighe. or [TaReport. and that the table lacks. The three tables must already be in Ds.
    ''' </summary>
    Sub AggiungeCampiInDs(ByVal R As String, ByVal Ds As DataSet)
        Dim Campi() As String
        Campi = EstraeCampi(R, "[TaInte.")
        Dim Ta As DataTable
        Ta = Ds.Tables("TaInte")
        For tc As Integer = 0 To Campi.Length - 1
            If Ta.Columns.Contains(Campi(tc)) = False Then
                Ta.Columns.Add(Campi(tc))
            End If
        Next

        Campi = EstraeCampi(R, "[TaRighe.")
        Ta = Ds.Tables("TaRighe")

        For tc As Integer = 0 To Campi.Length - 1
            If Ta.Columns.Contains(Campi(tc)) = False Then
                Ta.Columns.Add(Campi(tc))
            End If
        Next

        Campi = EstraeCampi(R, "[TaReport.")
        Ta = Ds.Tables("TaReport")

        For tc As Integer = 0 To Campi.Length - 1
            If Ta.Columns.Contains(Campi(tc)) = False Then
                Ta.Columns.Add(Campi(tc))
            End If
        Next

    End Sub
    ''' <summary>
    ''' Collects the text after each occurrence of St, up to the next ] and at most 99 characters.
    ''' For R = "a [TaInte.Nome] b [TaInte.Citta]" and St = "[TaInte." the result is {Nome, Citta},
    ''' and no match gives an empty array. A name referenced twice appears twice, which callers
    ''' absorb with Columns.Contains.
    ''' </summary>
    Function EstraeCampi(ByVal R As String, ByVal St As String) As String()
        'estrae la lista dei campi nota la prima parte

        Dim Campo As String = ""
        Dim Ris() As String
        Dim Ln As Integer = Len(St)
        For Iz As Integer = 0 To R.Length - 1
            If R.IndexOf(St, Iz) >= 0 Then
                Dim StBuffer As String = ""
                StBuffer = Mid(R, R.IndexOf(St, Iz) + Ln + 1, 99)
                StBuffer = Mid(StBuffer, 1, StBuffer.IndexOf("]"))
                Iz = R.IndexOf(St, Iz) + Ln + 1
                Campo = Campo & StBuffer & "|"
            End If
        Next
        If Len(Campo) > 0 Then Campo = Mid(Campo, 1, Len(Campo) - 1)
        Ris = Campo.Split("|")
        If Ris(0) = "" Then Ris = {}
        EstraeCampi = Ris
    End Function
End Module
