''' <summary>
''' TalreDor in rete: imposta questo pc come CLIENT degli archivi di un altro pc (il server), cioè la
''' cartella di rete che contiene Db.ini e le ditte. La nuova cartella vale dal prossimo avvio, per
''' cui ExitWithOperation dice al chiamante di chiudere il programma.
''' </summary>
Public Class InstallaInRete
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set by the caller before the form is shown; Load copies it into the label and uses it as the
    ''' starting text of the folder box.
    ''' </summary>
    Public DirTi As String = ""
    ''' <summary>
    ''' Becomes True only after a folder has passed the test and been saved; closing through
    ''' Annulla, Esc or the window leaves it False, so the caller can tell a real change from a
    ''' cancel.
    ''' </summary>
    Public ExitWithOperation As Boolean = False

    Friend WithEvents LblAttuale As Label
    Friend WithEvents TxtCartellaServer As TextBox
    Friend WithEvents BtnSfoglia As Button
    Friend WithEvents BtnConferma As Button
    Friend WithEvents BtnAnnulla As Button

    Public Sub New()
        LblAttuale = New Label With {.Location = New Point(12, 12), .Size = New Size(520, 40)}
        Dim LblServer As New Label With {.Text = "Cartella degli archivi sul server (es. \\SERVER\TalreDor):", .Location = New Point(12, 60), .AutoSize = True}
        TxtCartellaServer = New TextBox With {.Location = New Point(12, 82), .Width = 420}
        BtnSfoglia = New Button With {.Text = "Sfoglia...", .Location = New Point(440, 80), .Size = New Size(90, 26)}
        BtnConferma = New Button With {.Text = "Imposta come client", .Location = New Point(290, 125), .Size = New Size(140, 30)}
        BtnAnnulla = New Button With {.Text = "Annulla", .Location = New Point(440, 125), .Size = New Size(90, 30)}
        Controls.AddRange({LblAttuale, LblServer, TxtCartellaServer, BtnSfoglia, BtnConferma, BtnAnnulla})
        Text = "TalreDor in rete"
        ClientSize = New Size(545, 170)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        StartPosition = FormStartPosition.CenterParent
        ' Esc runs BtnAnnulla, which closes the form without touching any setting.
        CancelButton = BtnAnnulla
    End Sub

    Private Sub InstallaInRete_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LblAttuale.Text = "Cartella degli archivi attuale: " & DirTi
        TxtCartellaServer.Text = DirTi
    End Sub

    Private Sub BtnSfoglia_Click(sender As Object, e As EventArgs) Handles BtnSfoglia.Click
        ' The browser opens at whatever is typed in the box; a cancelled dialog leaves the text as
        ' it was.
        Using fbd As New FolderBrowserDialog With {.SelectedPath = TxtCartellaServer.Text, .ShowNewFolderButton = False}
            If fbd.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then TxtCartellaServer.Text = fbd.SelectedPath
        End Using
    End Sub

    Private Sub BtnConferma_Click(sender As Object, e As EventArgs) Handles BtnConferma.Click
        ' Trimming keeps stray spaces out of both the folder test and the saved values.
        Dim Cartella As String = TxtCartellaServer.Text.Trim()
        ' La cartella condivisa del server deve contenere gli archivi (Db.ini, DittaEsempio, MPU).
        If Not Utility.Util.TestFolderArchivi(Cartella, False) Then
            MsgBox(Utility.Util.ErroreDiRete(Cartella), MsgBoxStyle.Exclamation, "TalreDor in rete")
            Exit Sub
        End If

        ' The folder goes to the store that Utility.Util reads and to two VB registry settings
        ' under TalreDor\Cartelle, and USO is marked CLIENT; none of this is written when
        ' TestFolderArchivi fails.
        Utility.Util.DirTxtScrive(Cartella)
        SaveSetting("TalreDor", "Cartelle", "DirTxt", Cartella)
        SaveSetting("TalreDor", "Cartelle", "USO", "CLIENT")
        MsgBox("Questo pc è collegato agli archivi di " & Cartella & vbCrLf & "TalreDor ora si chiude: riaprirlo per lavorare in rete.", MsgBoxStyle.Information, "TalreDor in rete")
        ' Set before Close so the caller can read it once the dialog returns.
        ExitWithOperation = True
        Close()
    End Sub

    Private Sub BtnAnnulla_Click(sender As Object, e As EventArgs) Handles BtnAnnulla.Click
        Close()
    End Sub
End Class
