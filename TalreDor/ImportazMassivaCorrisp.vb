' A dialog where the user picks an import code from FunzioniPersonalizzate rows of type
' ImportCorrispXml and a folder of XML receipt files, with a label showing how many XML files the
' folder holds. On load it restores the last code and folder from INI settings and drops a saved
' code that the filtered query no longer returns. OK validates both, sets ChiusoDaCodice and
' closes. FormClosing then saves the folder or, for any other close, blanks it, so after closing
' Cartella.Value is empty unless OK succeeded.
Imports MdbSQL
Imports Extensions
Imports System.IO
Imports GeneralCls
Imports Database

Public Class ImportazMassivaCorrisp

    Private EN As New Mengine
    Private db As New Mdb
    Private Ge As New GeneralCls.GeneralCls

    ''' <summary>
    ''' Set only by pOK_Click; FormClosing reads it to tell a validated OK close from any other
    ''' close.
    ''' </summary>
    Private ChiusoDaCodice

    Private Shared mylogger As Logger = Utility.LOGGERINIT.myLogger

    Private Sub ImportazMassivaCorrisp_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = Start.Height / 3
        Me.Left = Start.Width / 3
        db.Open(EN, FunzioniComuni.DbDitta.StrConn, Start, Me, Nothing, False, False)
        Ge.SettaDbSuTuttiGliRt(Me, db)

        Dim Utente As String = Ge.ReadINIfile(db, "DatiDitta", "UtenteFunzioniPersonalizzate", "")
        CodImportazione.zRecordSource = "Select * from FunzioniPersonalizzate where tipo='ImportCorrispXml' and 1=0"
        ' One specific user value sees every import code; any other user sees only the codes whose
        ' utente matches.
        If Utente <> "3962" Then
            CodImportazione.zRecordSource = "Select * from FunzioniPersonalizzate where " & Ge.Cw("tipo", "=", "ImportCorrispXml") & " and " & Ge.Cw("utente", "=", Utente)
        Else
            CodImportazione.zRecordSource = "Select * from FunzioniPersonalizzate where " & Ge.Cw("tipo", "=", "ImportCorrispXml")
        End If
        CodImportazione.Value = Ge.ReadINIfile(db, Me.Name, "CodImportazione", "")
        Dim RsTest As New Recordset
        ' Re-runs the filtered query limited to the saved code; with no row back, the saved code
        ' is cleared so a code outside the user's list is never preselected.
        RsTest.Open(db, CodImportazione.zRecordSource & " AND " & Ge.Cw("COD", CodImportazione.Value), False, "", Nothing, False, False, Nothing, 30)

        If RsTest.NoMatch Then
            CodImportazione.Value = ""
        End If

        ' Folder is restored only for register types 02, 07 and 09; for these an empty saved value
        ' falls back to the default XML receipt folder of the current company directory.
        Select Case RegistrazioniIva.TipoRiva
            Case "02", "07", "09"
                Cartella.Value = Ge.ReadINIfile(db, Me.Name, "CartellaCorrispettiviXml", "")
                If Cartella.Value = "" Then
                    Cartella.Value = Ge.CartCorrispettiviXml(FunzioniComuni.DbDitta.DirDittaCorrente)
                End If
        End Select

        QuantiXmlFileNellaCartella()

    End Sub

    Private Sub ImportazMassivaCorrisp_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Any close not coming from a successful OK blanks the folder, marking the dialog as
        ' cancelled.
        If Not ChiusoDaCodice Then
            Cartella.Value = ""
            QuantiXmlFileNellaCartella()
        Else
            'Salvo la cartella
            QuantiXmlFileNellaCartella()

            ' Saved only for the same register types it is restored for on load.
            Select Case RegistrazioniIva.TipoRiva
                Case "02", "07", "09"
                    Ge.WriteINIfile(db, Me.Name, "CartellaCorrispettiviXml", Cartella.Value)
            End Select

        End If
    End Sub

    Private Sub pOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pOK.Click

        If Not db.Esiste("FunzioniPersonalizzate", "Cod", CodImportazione.Value) Then
            MsgBox("Selezionare un codice importazione", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Cartella.Value = "" Then
            MsgBox("Selezionare una cartella", MsgBoxStyle.Information)
            Exit Sub
        Else
            If Not Ge.EsisteCartella(Cartella.Value) Then
                MsgBox("La cartella " + Cartella.Value + " non esiste", MsgBoxStyle.Information)
                Exit Sub
            End If
        End If

        ' A True result aborts without closing, leaving the user in the dialog.
        If FunzioniComuni.VerificaSeCartellaFattElettDiversa(Cartella.Value, "", RegistrazioniIva.TipoRiva) Then
            Exit Sub
        End If

        ' Must be set before Close, because Close raises FormClosing, which reads this flag.
        ChiusoDaCodice = True

        Close()

    End Sub


    Private Sub CodImportazione_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles CodImportazione.Trovato
        ' Saved on every lookup hit, so the code is remembered even if the dialog is then
        ' cancelled.
        Ge.WriteINIfile(db, Me.Name, "CodImportazione", CodImportazione.Value.ToString)
    End Sub

    Private Sub Sfoglia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Sfoglia.Click
        Cartella.Value = Ge.SfogliaCartelle(Cartella.Value, "")
        QuantiXmlFileNellaCartella()
    End Sub
    Private Sub Cartella_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles Cartella.zLeave
        QuantiXmlFileNellaCartella()

    End Sub
    Private Sub QuantiXmlFileNellaCartella()

        If Cartella.Value = "" Then
            Label1.Text = ""
        Else
            Try
                Dim di As New System.IO.DirectoryInfo(Cartella.Value)
                ' The pattern also counts names such as .xml.p7m; any exception, not just a
                ' missing folder, is shown as "La cartella non esiste".
                Dim FileXml As System.IO.FileInfo() = di.GetFiles("*.xml*")
                Label1.Text = "Nella cartella sono presenti n. " + FileXml.Length.ToString + " files xml"
            Catch ex As Exception 'la cartella non esiste
                Label1.Text = "La cartella non esiste"
            End Try

        End If
    End Sub

    Private Sub Label4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label4.Click
        ' An empty folder is refused before the file browser opens on it.
        If Cartella.Value = "" Then
            MsgBox("Selezionare una cartella")
            Exit Sub
        End If
        Ge.SfogliaFile(Cartella.Value, "", "*", True, "")
    End Sub
End Class
