' Runs destructive maintenance and field checks for the settings form. It deletes the current
' company (detaching its SQL Server database and removing its folders), deletes the definitive VAT
' register prints of a year, or deletes a year. It also checks tax-code fields when focus leaves
' them and sets the range of registrations to cover all registrations or a single year. All of
' these share the form-level `db` connection and `DbDitta`. The delete handlers close the form
' when they succeed, and company deletion also ends the application.
Imports System.IO
Imports MdbSQL
Imports MdbSQL.Mdb
Imports MdbSQL.Mengine
Imports MdbSQL.Recordset
Imports GeneralCls.GeneralCls
Imports BrariZa.IDatiText
Imports Utility

Partial Public Class ImpostazioniVarie
    Inherits System.Windows.Forms.Form

#Region "dichiarazioni"
#End Region

    Private Sub PeliminaDitta_Click(sender As Object, e As EventArgs) Handles PeliminaDitta.Click
        Dim Risp As MsgBoxResult
        Dim Riga As String

        ' The check ignores case, so any company directory whose path contains DITTAESEMPIO in any
        ' casing is refused before any prompt is shown.
        If UCase(DbDitta.DirDittaCorrente).Contains("DITTAESEMPIO") Then
            MsgBox("Non è consentito eliminare " & DbDitta.DirDittaCorrente, MsgBoxStyle.Information) : Exit Sub
        End If

        Riga = ""
        Riga += vbLf & "Per eliminare definitivamente digitare" & vbLf & DbDitta.NomeDitta & vbLf & "nella casella sotto"
        ' The user must retype the company name exactly, and then confirm again in a Yes/No box.
        ' This makes two deliberate steps before anything is touched.
        Dim nome As String = InputBox(Riga, "Conferma eliminazione ditta " & DbDitta.NomeDitta, "", -1, -1)

        If nome <> DbDitta.NomeDitta Then MsgBox("Il nome ditta inserito è errato", vbInformation) : Exit Sub

        Riga = "Sei SICURO di ELIMINARE DEFINITIVAMENTE la ditta " & DbDitta.NomeDitta
        ' vbDefaultButton2 makes No the default button, so pressing Enter cancels the deletion.
        Risp = MsgBox(Riga, vbQuestion + vbYesNo + vbDefaultButton2)
        If Risp = vbNo Then Exit Sub
        Track("", DbDitta, Name & " > Premuto SI ad msgbox " & Riga)

        Cursor = Cursors.WaitCursor

        ' The connection is closed and reopened with DbDitta.DB rather than DbDitta.StrConn. On
        ' the failure path, ToExit reopens it with StrConn.
        db.mClose()
        db.Open(EN, DbDitta.DB, Nothing, Nothing, Nothing, True, False)

        Try
            ' The database name is the company name plus ".DIT". Any ']' is doubled so the
            ' bracketed identifier stays valid; for example, Rossi]X becomes [Rossi]]X.DIT].
            ' ROLLBACK IMMEDIATE rolls back other sessions' open transactions and disconnects
            ' them, so the detach below can proceed.
            db.Execute("ALTER DATABASE [" & Replace(DbDitta.NomeDitta, "]", "]]") & ".DIT] SET  SINGLE_USER WITH ROLLBACK IMMEDIATE", True)
        Catch ex As Exception
            MsgBox("ALTER DATABASE Non riesco a eliminare la ditta : [" & DbDitta.DirDittaCorrente & "]" & vbCrLf & ex.Message) : GoTo ToExit
        End Try

        Try
            ' Single quotes in the name are doubled for the N'...' literal. The database is only
            ' detached from the server here; its files are removed below.
            db.Execute("EXEC master.dbo.sp_detach_db @dbname = N'" & Replace(DbDitta.NomeDitta, "'", "''") & ".DIT'", True)
        Catch ex As Exception
            Try
                ' If detach fails, the database is put back to MULTI_USER so other users can
                ' reconnect. Any error from this restore step is swallowed, so the detach error is
                ' the one reported.
                db.Execute("ALTER DATABASE [" & Replace(DbDitta.NomeDitta, "]", "]]") & ".DIT] SET MULTI_USER", True)
            Catch
            End Try
            MsgBox("DETACH Non riesco a eliminare la ditta : [" & DbDitta.DirDittaCorrente & "]" & vbCrLf & ex.Message) : GoTo ToExit
        End Try
        Try
            ' From here on, each delete failure only shows a message and execution continues. A
            ' partially removed company still reaches the success message.
            File.Delete(DbDitta.DirDittaCorrente & "\WinCoge.mdf")
        Catch ex As Exception
            MsgBox("Non riesco ad eseguire l'operazione DELETE " & DbDitta.DirDittaCorrente & "\WinCoge.mdf" & vbCrLf & ex.Message)
        End Try
        Try
            File.Delete(DbDitta.DirDittaCorrente & "\WinCoge.ldf")
        Catch ex As Exception
            MsgBox("Non riesco ad eseguire l'operazione DELETE " & DbDitta.DirDittaCorrente & "\WinCoge.ldf" & vbCrLf & ex.Message)
        End Try
        Try
            ' The recursive delete removes the company directory together with anything left after
            ' the two file deletes above.
            Directory.Delete(DbDitta.DirDittaCorrente, True)
        Catch ex As Exception
            MsgBox("Non riesco ad eseguire l'operazione DELETE " & DbDitta.DirDittaCorrente & vbCrLf & ex.Message)
        End Try

        Try
            ' Failures deleting the document archive directory are ignored without any message.
            Directory.Delete(DbDitta.DirArcDoc, True) 'Elimina Directory ArcDoc - documenti ditta
        Catch ex As Exception
        End Try

        Cursor = Cursors.Default
        MsgBox("Eliminata ditta " & DbDitta.DirDittaCorrente)
        Track("", DbDitta, Name & " > Eliminata ditta " & DbDitta.DirDittaCorrente)
        ' On success the form closes and End terminates the whole application. ToExit is therefore
        ' reached only through the GoTo statements after a SQL failure.
        Close()
        End

ToExit:

        Cursor = Cursors.Default
        ' ToExit restores the default cursor and reopens the connection with StrConn, so the user
        ' can keep working on the company that was not deleted.
        db.Open(EN, DbDitta.StrConn, My.Forms.Start, Me, Nothing, False, False)
    End Sub


    Private Sub PEliminaTutteLeLiquidazioni_Click(sender As Object, e As EventArgs) Handles PEliminaTutteLeLiquidazioni.Click
        Dim daelim As String
        daelim = InputBox("Eliminazione delle stampe registri iva definitive dell'anno " & AnnoY.Value.ToString() & " e delle registrazioni contabili correlate" &
               vbLf & "SE SI VUOLE CONFERMARE DIGITARE " & AnnoY.Value.ToString() & " nella casella sotto", "Conferma eliminazione delle stampe registri iva definitive", "", -1, -1)

        ' Anything other than the exact year text, including a cancelled InputBox, aborts without
        ' changes.
        If daelim <> AnnoY.Value.ToString() Then Exit Sub

        Cursor = Cursors.WaitCursor

        db.TransactionBegin()

        ' The same `db` is passed, so the deletion runs inside the transaction begun just above
        ' and is committed as one unit.
        EliminaLiquidazioneDefinitiva(True, CInt(AnnoY.Value), "", db)

        db.TransactionCommit()

        Cursor = Cursors.Default
        MsgBox("eliminazione effettuata", vbInformation, Text)

        Close()
    End Sub


    Private Sub PEliminaAnno_Click(sender As Object, e As EventArgs) Handles PEliminaAnno.Click
        Dim ric As New Recordset
        Dim RicAnni As Recordset


        ' A year that still has rows in Articoli cannot be deleted.
        If db.Esiste("Articoli", "ANNO", AnnoZ.Value) Then
            MsgBox("Impossibile eliminare anno " & CType(AnnoZ.Value, String) & " perchè esistono registrazioni", vbInformation)
            Exit Sub
        End If

        RicAnni = New Recordset
        RicAnni.Open(db, "select * from Anni", False, "", Nothing, False, False, Nothing, 30)
        RicAnni.MoveLast()
        ' At least one row must remain in Anni, so deleting the only year is refused.
        If RicAnni.RecordCount = 1 Then MsgBox("impossibile eliminare l'unico anno esistente (deve esistere almeno un anno)") : RicAnni.Dispose() : Exit Sub
        RicAnni.Dispose()

        If MsgBox("Conferma eliminazione anno " & CType(AnnoZ.Value, String), vbQuestion + vbYesNo + vbDefaultButton2) = MsgBoxResult.No Then Exit Sub

        Cursor = Cursors.WaitCursor
        db.TransactionBegin()

        ' The PREDEF flag is read before the delete, because the row no longer exists afterwards.
        Dim Predef As Boolean = db.RicTabN("ANNI", "PREDEF", "ANNO", AnnoZ.Value)

        db.Execute("delete from Anni Where " & Ge.Cw("anno", "=", AnnoZ.Value), True)

        If Predef Then
            ' Sorting by year descending makes the first record the latest remaining year, and
            ' that year becomes the default. For example, with 2022, 2023 (default) and 2024,
            ' deleting 2023 makes 2024 the default.
            ric.Open(db, "SELECT * FROM ANNI order by anno desc", False, "", Nothing, False, False, Nothing, 30)
            If ric.NoMatch Then
                MsgBox("dovrebbe asistere almeno un altro anno")
            Else
                ric.Field("predef").Value = True 'setta predef per l'ultimo anno in lista
            End If
            ric.Update()
            ric.Dispose()
        End If

        ' Definitive VAT liquidations of the deleted year are removed in the same transaction as
        ' the Anni row.
        EliminaLiquidazioneDefinitiva(True, CInt(AnnoZ.Value), "", db)

        db.TransactionCommit()

        Cursor = Cursors.Default
        MsgBox("ELIMINATO ANNO " & CType(AnnoZ.Value, String) & vbCrLf & "note:" & vbCrLf & "- normalmente, quando l'esercizio contabile corrisponde all'anno solare, è necessario eliminare anche l'esercizio contabile (dal menu impostazioni > esercizi contabili)", vbOKOnly)
        ' The year selector moves to the current default year, looked up with predef = -1, which
        ' is VB's True.
        AnnoZ.Value = db.RicTabN("anni", "anno", "predef", -1)
        Close()
    End Sub


    Private Sub McTab1_AfterSwitchPages(sender As Object, e As BrariZa.McTab.AfterSwitchPagesEventArgs) Handles McTab1.AfterSwitchPages

    End Sub

    Private Sub Frame4_Load(sender As Object, e As EventArgs) Handles Frame4.Load
    End Sub

    Private Sub Frame5_Load(sender As Object, e As EventArgs) Handles Frame5.Load
    End Sub

    Private Sub Frame3_Load(sender As Object, e As EventArgs) Handles Frame3.Load
    End Sub

    Private Sub Frame1_Load(sender As Object, e As EventArgs) Handles Frame1.Load
    End Sub

    Private Sub Frame6_Load(sender As Object, e As EventArgs) Handles Frame6.Load
    End Sub

    Private Sub Label8_Click(sender As Object, e As EventArgs) Handles Label8.Click
    End Sub

    Private Sub McTab1_Load(sender As Object, e As EventArgs) Handles McTab1.Load
    End Sub

    Private Sub AnnoPredef_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles AnnoPredef.zLeave
    End Sub

    Private Sub OptMensile_CheckedChanged(sender As Object, e As EventArgs) Handles OptMensile.CheckedChanged
    End Sub

    Private Sub LabelCiSonoRegistriIvaDefinitivi_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub OptOrdinaria_CheckedChanged(sender As Object, e As EventArgs) Handles OptOrdinaria.CheckedChanged
    End Sub

    Private Sub Piva_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles Piva.zLeave
        ' The VAT number and the fiscal code pass True as the last argument; the intermediary,
        ' declarant and CU fields below pass False.
        Ge.CheckPartitaIva(Piva.Value, -1, Piva.zCaption, True)
    End Sub

    Private Sub CodFisc_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles CodFisc.zLeave
        Ge.CheckPivaOppureCodFisc(CodFisc.Value, -1, CodFisc.zCaption, True)
    End Sub

    Private Sub CodFiscIntermediario_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles CodFiscIntermediario.zLeave
        Ge.CheckPivaOppureCodFisc(CodFiscIntermediario.Value, -1, CodFiscIntermediario.zCaption, False)
    End Sub

    Private Sub CodFiscDichiarante_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles CodFiscDichiarante.zLeave
        Ge.CheckPivaOppureCodFisc(CodFiscDichiarante.Value, -1, CodFiscDichiarante.zCaption, False)
    End Sub

    Private Sub CuCodFiscFornitore_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles CuCodFiscFornitore.zLeave
        Ge.CheckPivaOppureCodFisc(CuCodFiscFornitore.Value, -1, CuCodFiscFornitore.zCaption, False)
    End Sub

    Private Sub CuCodFiscSostituto_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles CuCodFiscSostituto.zLeave
        Ge.CheckPivaOppureCodFisc(CuCodFiscSostituto.Value, -1, CuCodFiscSostituto.zCaption, False)
    End Sub

    Private Sub CuCodFiscIntermediario_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles CuCodFiscIntermediario.zLeave
        Ge.CheckPivaOppureCodFisc(CuCodFiscIntermediario.Value, -1, CuCodFiscIntermediario.zCaption, False)
    End Sub

    Private Sub CuCodFiscRappresentante_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles CuCodFiscRappresentante.zLeave
        Ge.CheckPivaOppureCodFisc(CuCodFiscRappresentante.Value, -1, CuCodFiscRappresentante.zCaption, False)
    End Sub



    Private Sub TutteLeReg_Click(sender As Object, e As EventArgs) Handles TutteLeReg.Click

        ' Both ends are reset before their record sources change, so no value filtered by a
        ' previous year stays selected.
        DaArticolo.Value = 0
        AaArticolo.Value = 0

        DaArticolo.zRecordSource = "select anno,* from zarticoli"
        AaArticolo.zRecordSource = "select anno, * from zarticoli"
        ' The range spans the first and last Articolo of the whole Articoli table, without any
        ' year filter.
        DaArticolo.Value = db.PrimoValore("Articoli", "Articolo", Nothing)
        AaArticolo.Value = db.UltimoValore("Articoli", "Articolo", Nothing, False)
        ' If clearing SoloAnno raises zChange, the empty-value guard in that handler leaves the
        ' range just set unchanged.
        SoloAnno.Value = ""
    End Sub

    Private Sub SoloAnno_zChange(ByVal Valore As Object, ByVal ValorePrec As Object) Handles SoloAnno.zChange

        If SoloAnno.Value <> "" Then
            DaArticolo.Value = ""
            AaArticolo.Value = ""

            ' Val reads the leading digits, so "2023x" gives 2023 and text with no leading digits
            ' gives 0.
            Dim Anno As Integer = Val(SoloAnno.Value)

            ' Both selectors share the same year-filtered query, so only registrations of that
            ' year can be picked at either end.
            Dim SqlArticoli As String = "select anno,*  from zarticoli where " & Ge.Cw("anno", Anno)

            DaArticolo.zRecordSource = SqlArticoli
            AaArticolo.zRecordSource = SqlArticoli
            ' The range defaults to the first and last Articolo that carry the chosen ANNO.
            DaArticolo.Value = db.PrimoValore("Articoli", "Articolo", New Object() {"ANNO", Anno})
            AaArticolo.Value = db.UltimoValore("Articoli", "Articolo", New Object() {"ANNO", Anno}, False)
        End If

    End Sub
End Class
