Imports BrariZa.Varie
Imports Extensions
Public Class ImpostazioniUtenti
    Dim EN As New MdbSQL.Mengine
    Dim db As New MdbSQL.Mdb
    Dim Ge As New GeneralCls.GeneralCls
    Dim Fi As IO.StreamWriter
    Dim StrCon As String = ""
    Dim NomeFileCont32 As String = ""
    Dim NomeFileScad32 As String = ""
    Dim CartellaTIContabilita As String = ""
    Dim TaRigheDB As New MdbSQL.Recordset("TaRigheDB")
    Dim NuovaRiga As Boolean = False
    Shared mylogger As Logger = Utility.LOGGERINIT.myLogger
    ''' <summary>
    ''' Opens the connection and hands it to the form's controls, then fills the grid from Upt
    ''' joined to TipiUtenti on T = COD, ordered by id. TaRigheDB holds every Upt row, and the other
    ''' handlers use it to find, add, update and delete the row being edited.
    ''' </summary>
    Private Sub StMov_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        db.Open(EN, DbDitta.StrConn, Start, Me, Nothing, False, False)
        Ge.SettaDbSuTuttiGliRt(Me, db)
        GrigliaRighe.Db = db
        Dim St As String = "Select dbo.Upt.U As Utente, dbo.Upt.T As Tipo, dbo.TipiUtenti.Descrizione,  dbo.Upt.ID ,dbo.Upt.NUM"
        St = St & " From dbo.Upt INNER Join "
        St = St & " dbo.TipiUtenti ON dbo.Upt.T = dbo.TipiUtenti.COD "
        GrigliaRighe.ZRecordSource = St
        GrigliaRighe.ZOrderBy = "id"
        GrigliaRighe.McRefresh1(False)
        TaRigheDB.Open(db, "select * from Upt  order by id", False)
    End Sub


    ''' <summary>
    ''' The recordset is disposed before the connection it was opened on is closed.
    ''' </summary>
    Private Sub StMov_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        TaRigheDB.Dispose()
        db.mClose()
    End Sub


    Private Sub pNuovaRigaDB_Click(sender As System.Object, e As System.EventArgs) Handles pNuovaRigaDB.Click
        ' A non-zero result from RigaAperta stops the handler before any edit state changes.
        If RigaAperta(FrameRiga, TaRigheDB, "Distinta Base", True) <> 0 Then Exit Sub
        NuovaRiga = True
        SettaDatiRiga()
        Dim RS As New MdbSQL.Recordset
        ' The where 1=1 clause returns every row, so NoMatch means Upt is empty. In that case T is
        ' prefilled with "100", which the confirm handler requires for the first user.
        RS.Open(db, "SELECT * FROM Upt where 1=1")
        If RS.NoMatch Then Me.T.Value = "100"
        RS.Dispose()
        ' The grid and the new button stay disabled until confirm, delete or close enables them
        ' again.
        GrigliaRighe.Enabled = False
        Me.pNuovaRigaDB.Enabled = False
    End Sub

    Private Sub GrigliaRigheDB_Trovato(ID As Long) Handles GrigliaRighe.Trovato
        If RigaAperta(FrameRiga, TaRigheDB, "Distinta Base", True) <> 0 Then Exit Sub
        NuovaRiga = False
        TaRigheDB.Find("id", ID)

        SettaDatiRiga(ID)
    End Sub

    ''' <summary>
    ''' ID is used only when NuovaRiga is false. A new row is added after Refresh and MoveLast. Both
    ''' password boxes receive the same decrypted text, so the match check on confirm passes unless
    ''' the user edits one of them.
    ''' </summary>
    Private Sub SettaDatiRiga(Optional ID As Long = 0)
        If NuovaRiga Then
            TaRigheDB.Refresh()
            TaRigheDB.MoveLast()
            TaRigheDB.AddNew()
            FrameRiga.zCaption = "Inserimento nuovo utente"
        Else
            TaRigheDB.Find("id", ID)
            FrameRiga.zCaption = "Modifica impostazioni utente"
        End If
        TaRigheDB.CaricaDati(Me)
        Me.Password.Text = DeCriptaUt(Me.U.Value, Me.P.Value)
        Me.Password2.Text = DeCriptaUt(Me.U.Value, Me.P.Value)
        FrameRiga.Visible = True

    End Sub

    Private Sub GrigliaUtenti_Trovato(ID As Long)

    End Sub

    ''' <summary>
    ''' The checks run in order: first-user rule, unchanged admin type, T not empty, U and password
    ''' given, unique name, matching passwords. Any failure exits with the frame still open and the
    ''' grid still disabled. For example, on an empty table with T = "5", the first check refuses
    ''' the save.
    ''' </summary>
    Private Sub pConfermaRigaDB_Click(sender As System.Object, e As System.EventArgs) Handles pConfermaRiga.Click
        If NuovaRiga Then
            Dim RS As New MdbSQL.Recordset
            RS.Open(db, "SELECT * FROM UPt ORDER BY ID")
            If RS.NoMatch AndAlso Me.T.Value <> "100" Then
                MsgBox("Il primo utente deve essere amministratore (tipo=100)", MsgBoxStyle.Information)
                RS.Dispose()
                Exit Sub
            End If
            RS.Dispose()
        Else
            ' This compares the stored T with the control's value. A stored "100" changed to any
            ' other value is refused.
            If TaRigheDB.Field("T").Value = "100" And TaRigheDB.Field("T").Value <> Me.T.Value Then
                MsgBox("Non si possono cambiare i permessi all'amministratore", MsgBoxStyle.Information)
                Exit Sub
            End If
        End If
        If Me.T.Value = "" Then
            MsgBox("selezionare i permessi", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Me.U.Value = "" Or Me.Password.Text = "" Then
            MsgBox("inserire nome utente e/o password", MsgBoxStyle.Information)
            Exit Sub
        End If


        ' VerificaValoreDoppio passes over a name that is the row's own.
        If TaRigheDB.VerificaValoreDoppio("U", Me.U.Value, TaRigheDB.Field("U").Value) Then
            MsgBox("utente già presente", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Me.Password.Text <> Me.Password2.Text Then
            MsgBox("le password immesse sono diverse", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The password is encrypted from U together with the text, so renaming a user re-encrypts
        ' it under the new name. SettaDatiRiga decrypts it with the same pair.
        Me.P.Value = CriptaUt(Me.U.Value, Me.Password.Text)
        TaRigheDB.AggiornaDati(Me)

        ' The ID returned by Update is used to reposition the grid after the refresh.
        Dim ID As Long = TaRigheDB.Update

        GrigliaRighe.McRefresh1(False)
        FrameRiga.Visible = False
        GrigliaRighe.Posiziona(ID, "ID")
        GrigliaRighe.Enabled = True
        Me.pNuovaRigaDB.Enabled = True
    End Sub

    Private Sub pEliminaRigaDB_Click(sender As System.Object, e As System.EventArgs) Handles pEliminaRiga.Click
        Dim EliminatiTutti As Boolean = False
        ' An unsaved new row deletes nothing; the handler only closes the frame.
        If Not NuovaRiga Then
            Dim RS As New MdbSQL.Recordset
            RS.Open(db, "SELECT * FROM UPt ORDER BY ID")
            ' Only the row with the lowest ID triggers this branch. Answering Yes deletes every
            ' Upt row, and the single-row Delete below is then skipped.
            If Not RS.NoMatch AndAlso TaRigheDB.Field("ID").Value = RS.Field("ID").Value Then
                Dim ris As MsgBoxResult
                ris = MsgBox("Eliminado l'utente " & Me.U.Value & " amministratore" & vbCrLf & " verranno eliminati anche tutti gli altri utenti e chiunque potrà accedere" & vbCrLf & "proseguo con l'eliminazione)", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2)
                If ris = MsgBoxResult.Yes Then
                    db.Execute("Delete from UPT where 1=1", True)
                    RS.Dispose()
                    EliminatiTutti = True
                Else
                    RS.Dispose()
                    Exit Sub
                End If
            Else
                RS.Dispose()
            End If
        End If
        If Not NuovaRiga AndAlso Not EliminatiTutti Then TaRigheDB.Delete()
        GrigliaRighe.McRefresh1(False)
        FrameRiga.Visible = False
        GrigliaRighe.Enabled = True
        Me.pNuovaRigaDB.Enabled = True
    End Sub

    ''' <summary>
    ''' Closes the frame without saving and enables the grid and the new button again.
    ''' </summary>
    Private Sub pChiudiRigaDB_Click(sender As System.Object, e As System.EventArgs) Handles pChiudiRiga.Click
        FrameRiga.Visible = False
        GrigliaRighe.Enabled = True
        Me.pNuovaRigaDB.Enabled = True
    End Sub

End Class
