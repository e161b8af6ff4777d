' Form handlers for a registry record: deleting it or discarding a new one, checking the birth
' date format, exporting the address grid rows to CSV and opening an email window. Deletion uses
' the form's shared db connection and TaInte header recordset. It deletes child rows, header and
' archived documents in one transaction. It then disposes the row recordsets and resets the form.
Imports MpuRe2
Imports MdbSQL
Imports System.Globalization
Imports System.Windows.Forms

Partial Public Class zzAnagrafiche
    Inherits System.Windows.Forms.Form

#Region "Dichiarazione Variabili Pubbliche"

#End Region

    Private Sub PElimina_Click(sender As System.Object, e As System.EventArgs) Handles PElimina.Click
        ' A nonzero result from RigaAperta ends the handler, checked in turn for the address, note
        ' and AutoAppr row frames.
        If FunzioniComuni.RigaAperta(FrameRigaX, TaRigheX, "Indirizzo", True) <> 0 Then Exit Sub
        If FunzioniComuni.RigaAperta(FrameRigaNote, TaRigheX, "Note", True) <> 0 Then Exit Sub
        If FunzioniComuni.RigaAperta(FrameRigaAutoAppr, TaRigheAutoAppr, "AutoAppr", True) <> 0 Then Exit Sub

        Dim m_msg As String
        ' For a saved record the rows are deleted and committed; for a new one the pending
        ' transaction is rolled back instead.
        If Not NuovoDoc Then

            m_msg = ""
            ' OrElse short-circuits: when the referential integrity check returns True no dialog
            ' is shown and the handler jumps to Esci; otherwise only a Yes answer continues, and
            ' DefaultButton2 makes No the default.
            If FunzioniComuni.IntegritaReferenzialeAnagrafica(CFP.Value, TaInte.Field("cod").Value, db, m_msg, True) OrElse MsgBox("CONFERMA ELIMINAZIONE " + Scritta + " " + TaInte.Field("cod").Value + vbLf, MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then GoTo Esci

            ' Child rows in Anagrafiche_R and AutoApprFattXml_r are matched on the header's cfp
            ' and cod before the header row itself is deleted.
            db.Delete("Anagrafiche_R", {"cfp", TaInte.Field("cfp").Value, "COD", TaInte.Field("Cod").Value})

            db.Delete("AutoApprFattXml_r", {"cfp", TaInte.Field("cfp").Value, "COD", TaInte.Field("Cod").Value})

            TaInte.Delete()

            ArcDoc1.Elimina()


            db.TransactionCommit()
        Else
            If MsgBox("Conferma eliminazione nuovo inserimento " + Scritta, MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then GoTo Esci
            db.TransactionRollback()
        End If

        ' Reached only after a confirmed delete or discard, since every refusal jumps to Esci past
        ' this cleanup.
        TaRigheX.Dispose()
        TaRigheNote.Dispose()
        TaRigheAutoAppr.Dispose()

        TaInte.Dispose()

        Rt1.Value = ""
        Me.VideataIniziale(1)

Esci:
    End Sub

    Private Sub DataNascita_LostFocus(sender As Object, e As EventArgs) Handles DataNascita.LostFocus
        If Me.DataNascita.Value <> "" Then

            Try
                ' ParseExact demands two-digit day and month, so a value with a one-digit day
                ' fails; the message is only a warning and the value is kept.
                DateTime.ParseExact(Me.DataNascita.Value, "dd/MM/yyyy", CultureInfo.InvariantCulture)
            Catch ex As Exception
                MsgBox("Data nascita non valida(" + Me.DataNascita.Value + ")")
            End Try


        End If
    End Sub


    Private Sub TabControl1_Load(sender As Object, e As EventArgs) Handles TabControl1.Load

    End Sub

    Private Sub FrameRigaX_Load(sender As Object, e As EventArgs) Handles FrameRigaX.Load

    End Sub


    Private Sub pEsportaDestinazioni_Click(sender As Object, e As EventArgs) Handles pEsportaDestinazioni.Click
        Dim TaRigheBank As Recordset = New Recordset
        ' A separate recordset runs the grid's own record source, so the CSV holds the grid's
        ' rows, separated by semicolons.
        TaRigheBank.Open(db, Me.GrigliaRigheX.ZRecordSource, False, "", Nothing, False, False, Nothing, 30)


        TaRigheBank.EsportaCSV("", "", True, True, True, ";", True, "csv", False)

        TaRigheBank.Dispose()

    End Sub

    Private Sub zzAnagrafiche_Shown(sender As Object, e As EventArgs) Handles Me.Shown


    End Sub


    Private Sub pInviaMail_Click(sender As Object, e As EventArgs) Handles pInviaMail.Click
        Dim sendMail As New EmailDesktop
        Cursor = Cursors.WaitCursor
        ' With no address on the form the recipient field gets placeholder text for the user to
        ' overwrite.
        If Email.Value <> "" Then
            sendMail.EmailDestinatario = Email.Value
        Else
            sendMail.EmailDestinatario = "Inserire Email"
        End If

        sendMail.EmailOggetto = ""
        sendMail.EmailMessaggio = ""
        sendMail.EmailAllegato = System.IO.Path.GetTempPath + "\Allegato.pdf"

        sendMail.Show()
        sendMail.Close()
        Cursor = Cursors.Default
    End Sub

    Private Sub Listino_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles Listino.Trovato

    End Sub

    Private Sub Sc2_zLeave(Valore As Object, ValorePrec As Object) Handles Sc2.zLeave

    End Sub

    Private Sub SpRiba_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles SpRiba.Trovato

    End Sub

    Private Sub CauTrasp_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles CauTrasp.Trovato

    End Sub

    Private Sub IdNazione_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles IdNazione.Trovato

    End Sub

    Private Sub TabControlInserimentoDati_Load(sender As Object, e As EventArgs) Handles TabControlInserimentoDati.Load

    End Sub
End Class
