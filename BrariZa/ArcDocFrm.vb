' Manages one working PDF at the path in NomePdfTmp. The user can add pages through the scanner
' dialog or by merging a chosen PDF, delete one page or the whole file, attach it to an email, or
' open it in the system viewer. After each change, Anteprima counts the pages again, sets the
' scrollbar range and enables or disables the buttons. When there are pages, it calls
' Pagine_Scroll, which copies the current page into a new temporary PDF and shows it in Wb1. Ge
' and NomePdfTmp must be set before the form is shown, because Load already uses both.
Imports System.IO
Imports BrariZa.Varie
Imports McPdf.McPdfCls

Public Class ArcDocFrm

    Public Ge As Object
    Public Ctrl As ArcDoc
    Public NomePdfTmp As String
    Public Licenza As Boolean

    Private Shared myLogger As Extensions.Logger = Utility.LOGGERINIT.myLogger

    Private Sub ArcDocFrm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        myLogger.Debug("ArcDocFrm_FormClosing", "")
        ' Points Wb1 away from the temporary page before the form goes away.
        Wb1.Navigate("")
    End Sub

    Private Sub ArcDocFrm_Load(sender As Object, e As EventArgs) Handles Me.Load
        LabelPagine.Text = "0 di 0"
        Me.Anteprima()
        Licenza = CBool(Ge.LicenzaValida(4))
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.LiberaWb1()

        Dim FormScanner = New ScannerFrm
        ' The scanner dialog works on the same file, so the preview is rebuilt once it closes.
        FormScanner.NomePdfTmp = Me.NomePdfTmp
        FormScanner.Ge = Me.Ge
        FormScanner.ShowDialog()
        FormScanner.Dispose()
        Me.Anteprima()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim f As New OpenFileDialog

        f.Filter = "(*.PDF)|*.PDF"
        f.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        f.FileName = ""
        If f.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.LiberaWb1()
            Dim n As New McPdfCls(Me.Ge)
            ' Merges the chosen file with the working PDF, then rebuilds the preview.
            n.MergePDF(f.FileName, Me.NomePdfTmp)
            Me.Anteprima()
        End If
    End Sub

    Public Sub LiberaWb1()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Me.LiberaWb1()
        If MsgBox("Conferma eliminazione documento", MsgBoxStyle.YesNo Or _
           MsgBoxStyle.DefaultButton2, "ArcDoc") = MsgBoxResult.Yes Then

            Dim Pacco As Integer
            ' Makes up to eleven attempts, each after a 150 ms pause, ignoring errors, and stops
            ' once Ge.esistefile no longer finds the file. For example, a lock lasting 400 ms
            ' clears by the third attempt, 450 ms in.
            For Pacco = 0 To 10
                Try
                    System.Threading.Thread.Sleep(150)
                    Kill(Me.NomePdfTmp)
                    If Ge.esistefile(Me.NomePdfTmp) = False Then Exit For
                Catch ex As Exception

                End Try
            Next
            Me.Anteprima()
        End If

    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim f = New FrmEmail()
        f.Allegato = Me.NomePdfTmp
        f.ShowDialog()
        f.Dispose()
    End Sub

    Public Sub Anteprima()
        Dim MiaPdf As New McPdfCls(Me.Ge)

        ' A missing file is never opened, so the count then comes from a reader that was never
        ' opened. Only a count above zero enables the page controls.
        If File.Exists(Me.NomePdfTmp) Then _
            MiaPdf.ApreLettura(Me.NomePdfTmp)

        Dim Tot = MiaPdf.TotPagine
        MiaPdf.Chiudi()

        If Tot > 0 Then
            Pagine.Minimum = 1
            Pagine.Maximum = MiaPdf.TotPagine
            ' Setting Minimum to 1 keeps Value at least 1, so the direct call shows a real page.
            Pagine_Scroll(Nothing, Nothing)
            Label5.Visible = False
            Visualizza.Enabled = True
            Button4.Enabled = True
            Button3.Enabled = True
        Else
            Label5.Visible = True
            Visualizza.Enabled = False
            Button4.Enabled = False
            Button3.Enabled = False
            ' A zero range forces Value to 0, which Button5_Click treats as having no page to
            ' delete.
            Pagine.Minimum = 0
            Pagine.Maximum = 0
            Wb1.Navigate("")
        End If
    End Sub

    Private Sub Pagine_Scroll(sender As Object, e As ScrollEventArgs) Handles Pagine.Scroll
        If File.Exists(Me.NomePdfTmp) Then
            Me.LiberaWb1()

            Dim NomePagTmp = Me.CreaTmpPagina()

            Dim MiaPdf As New McPdfCls(Me.Ge)
            ' Value is 1-based here, matching the scrollbar range set in Anteprima.
            MiaPdf.CopiaPaginaSuNuovoPDF(Me.NomePdfTmp, NomePagTmp, Pagine.Value)

            Wb1.Navigate(NomePagTmp)

            LabelPagine.Text = Pagine.Value.ToString + " di " + Pagine.Maximum.ToString

            Button5.Text = "Elimina pagina " + Pagine.Value.ToString()
        End If
    End Sub

    ''' <summary>
    ''' Creates the PagArcDoc folder under Temp if needed and tries to empty it, skipping files that
    ''' cannot be deleted. It then returns the first PagArcDocN.pdf, with N from 1 to 1000, that is
    ''' not on disk. For example, if PagArcDoc1.pdf is still in use, it returns PagArcDoc2.pdf. It
    ''' returns Nothing when all 1000 names exist.
    ''' </summary>
    Function CreaTmpPagina() As String
        If Not IO.Directory.Exists(Environ("Temp") + "\PagArcDoc") Then _
            IO.Directory.CreateDirectory(Environ("Temp") + "\PagArcDoc")

        Dim Pag = Environ("Temp") + "\PagArcDoc\PagArcDoc"
        'Pulisce la cartella
        For Each f As String In IO.Directory.GetFiles(Environ("Temp") + "\PagArcDoc")
            Try
                IO.File.Delete(f)
            Catch ex As Exception

            End Try
        Next

        For i = 1 To 1000
            If Not File.Exists(Pag + CStr(i) + ".pdf") Then
                Return Pag + CStr(i) + ".pdf"
            End If
        Next
        Return Nothing
    End Function

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        If Pagine.Value > 0 Then
            If MsgBox("Conferma eliminazione pagina", MsgBoxStyle.YesNo Or _
                MsgBoxStyle.DefaultButton2, "ArcDoc") = MsgBoxResult.Yes Then

                Dim MiaPdf As New McPdfCls(Me.Ge)
                MiaPdf.DeletePage(Pagine.Value, Me.NomePdfTmp)
            End If
            ' The preview is rebuilt even when the user declines the deletion.
            Me.Anteprima()
        End If
    End Sub

    Private Sub Visualizza_Click(sender As Object, e As EventArgs) Handles Visualizza.Click
        Try
            ' The Process only supplies a ProcessStartInfo to hold the file name. The opening
            ' itself is done by Utility.Util.ApriConSistema, and any exception shows a message
            ' naming the file.
            Dim n As New Process(), f As ProcessStartInfo
            f = n.StartInfo()
            f.UseShellExecute = True
            ' Indica il file da aprire
            f.FileName = Me.NomePdfTmp
            ' Apre il file
            Utility.Util.ApriConSistema(f.FileName)
        Catch Ex As Exception
            MsgBox("Impossibile trovare " + Me.NomePdfTmp, MsgBoxStyle.Information, "TalreDor")
        End Try
    End Sub
End Class
