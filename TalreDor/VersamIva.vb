' A form for keeping the VersamIVA payment rows of one year. Loading opens the database and
' selects a default year. Choosing a year reopens both the recordset and the grid. Picking a grid
' row or pressing Nuovo puts the shared recordset into Edit or AddNew and shows the edit frame.
' Conferma validates the input and writes it back, and Elimina deletes the current row. Because of
' that shared pending state, Conferma and Elimina depend on a row having been picked or started
' first.
Imports Db = MdbSQL.Mdb
Imports Rs = MdbSQL.Recordset
Imports Eng = MdbSQL.Mengine
Imports GC = GeneralCls.GeneralCls
Imports Utility

Imports TalreDor.FunzioniComuni

Public Class VersamIva

    Shared mylogger As Extensions.Logger = LOGGERINIT.myLogger

    Dim EN As New Eng, db As New Db, Ge As New GC

    ''' <summary>
    ''' Holds the selected year's rows; every handler acts on its current record.
    ''' </summary>
    Dim rsVersamIVA As New Rs

    Private Sub VersamIva_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        db.Open(EN, DbDitta.StrConn, Start, Me)
        Ge.SettaDbSuTuttiGliRt(Me, db)

        ' Default year is the anni row flagged with predef = -1.
        AnnoX.Value = db.RicTabN("anni", "anno", "predef", -1)

    End Sub

    Private Sub AnnoX_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles AnnoX.Trovato

        ' Hiding the frame stops a pending edit from the previous year being confirmed against the
        ' new recordset.
        FrameVersamIVA.Visible = False
        ' A non-empty Name is taken as an already open recordset, released before reopening.
        If rsVersamIVA.Name <> "" Then rsVersamIVA.Dispose()
        rsVersamIVA.Open(db, "select * from VersamIVA where " & Ge.Cw("Anno", "=", AnnoX.Value) & " ORDER BY ANNO,DATA")

        ' The grid runs its own query, and its Trovato event returns the Id used to locate the row
        ' in rsVersamIVA.
        GrigliaVersamIVA.ZRecordSource = "select Descrizione,Data,Importo,Acconto, Id  from VersamIVA where " & Ge.Cw("Anno", AnnoX.Value)
        GrigliaVersamIVA.ZOrderBy = "Data"
        GrigliaVersamIVA.Db = db
        GrigliaVersamIVA.McRefresh1()

    End Sub

    Private Sub VersamIva_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        rsVersamIVA.Dispose()
        db.mClose()
    End Sub

    Private Sub GrigliaVersamIVA_Trovato(ID As Long) Handles GrigliaVersamIVA.Trovato
        rsVersamIVA.Find("id", ID)

        ' With no match nothing changes and the frame stays hidden.
        If Not rsVersamIVA.NoMatch Then
            ' Edit is set before filling the fields so that Conferma's Update rewrites this row.
            rsVersamIVA.Edit()
            Idx.Value = rsVersamIVA.Field("Id").Value
            Data.Value = rsVersamIVA.Field("Data").Value
            Importo.Value = rsVersamIVA.Field("Importo").Value
            Acconto.Value = rsVersamIVA.Field("acconto").Value
            Anno.Value = rsVersamIVA.Field("Anno").Value
            Descrizione.Value = rsVersamIVA.Field("Descrizione").Value

            FrameVersamIVA.zCaption = "Modifica dati versamento IVA"
            FrameVersamIVA.Visible = True
        End If
    End Sub

    Private Sub Nuovo_Click(sender As Object, e As EventArgs) Handles Nuovo.Click
        rsVersamIVA.AddNew()
        Idx.Value = 0
        ' Dt010180 marks an unset date, which Conferma rejects.
        Data.Value = Ge.Dt010180
        Importo.Value = 0
        Acconto.Value = False
        Anno.Value = AnnoX.Value
        Descrizione.Value = ""
        FrameVersamIVA.zCaption = "Nuovo versamento IVA"
        FrameVersamIVA.Visible = True
    End Sub

    Private Sub Conferma_Click(sender As Object, e As EventArgs) Handles Conferma.Click
        Track("", DbDitta, "Versamiva>conferma_click")
        ' Only earlier years are refused: with AnnoX 2023, 15/12/2022 fails, while a date in 2024
        ' passes.
        If Data.Value = Ge.Dt010180 Then
            MsgBox("inserire la data del versamento", MsgBoxStyle.Information)
            Exit Sub
        ElseIf Year(Data.Value) < AnnoX.Value Then
            MsgBox("Data antecedente all'anno", MsgBoxStyle.Information)
            Exit Sub
        ElseIf Importo.Value = 0 Then
            MsgBox("inserire importo del versamento", MsgBoxStyle.Information)
            Exit Sub
        End If

        rsVersamIVA.Field("Data").Value = Data.Value
        rsVersamIVA.Field("Importo").Value = Importo.Value
        rsVersamIVA.Field("Acconto").Value = Acconto.Value
        rsVersamIVA.Field("Anno").Value = Anno.Value
        rsVersamIVA.Field("Descrizione").Value = Descrizione.Value
        rsVersamIVA.Update()
        rsVersamIVA.Refresh()
        ' Idx 0 marks a new row, so its ID is read back to position the grid on it.
        If Idx.Value = 0 Then Idx.Value = db.UltimoValore("VersamIVA", "ID")
        GrigliaVersamIVA.McRefresh1()
        GrigliaVersamIVA.Posiziona(Idx.Value)

        FrameVersamIVA.Visible = False

    End Sub

    Private Sub Elimina_Click(sender As Object, e As EventArgs) Handles Elimina.Click
        Dim rs As New Rs
        ' For an unsaved new row (Idx 0) nothing is deleted, but the grid still refreshes and the
        ' frame closes.
        If Not Idx.Value = 0 Then rsVersamIVA.Delete()
        rsVersamIVA.Refresh()
        GrigliaVersamIVA.McRefresh1()
        FrameVersamIVA.Visible = False
    End Sub

    Private Sub pChiudi_Click(sender As Object, e As EventArgs) Handles pChiudi.Click
        ' Closing skips Update, so the pending edit or new row is not written.
        FrameVersamIVA.Visible = False

    End Sub
End Class
