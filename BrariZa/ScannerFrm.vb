' Lists the TWAIN scanners found by a Vintasoft DeviceManager, scans an image or loads one from
' disk, and previews it as a JPEG. It then appends that image as a page to the PDF named by
' NomePdfTmp. Scandisci_Click starts the acquisition and waits in a message loop until a
' scan-ending event clears InCorso, while ImageAcquired fills Images. AggiornaImmagine encodes the
' last item in Images to one fixed temp JPEG. Both the preview and AddPagina_Click read that file,
' so a page can be added only after it has been written. The scanner name, DPI, quality and
' compression are kept between runs with GetSetting and SaveSetting.
Imports Vintasoft.Twain.ImageEncoders
Imports System.IO

Public Class ScannerFrm
    Dim RappA4 As Double = 0.706
    ''' <summary>
    ''' Base pixel size of the preview box P1, which Zoom_Scroll scales down from.
    ''' </summary>
    Dim WidthP1 As Long = 793
    Dim HeightP1 As Long = 1122
    ''' <summary>
    ''' Target PDF that each added page is merged into. Ge is passed unchanged to the McPdfCls
    ''' constructor.
    ''' </summary>
    Public NomePdfTmp As String
    Public Ge As Object

    Private DevMan As Vintasoft.Twain.DeviceManager
    Private WithEvents Device As Vintasoft.Twain.Device
    ''' <summary>
    ''' True while an acquisition runs; the ScanFinished, ScanCanceled and ScanFailed handlers set
    ''' it back to False.
    ''' </summary>
    Private InCorso As Boolean
    ''' <summary>
    ''' Holds the scanned or loaded images; only the last one is previewed and saved.
    ''' </summary>
    Dim Images As New Vintasoft.Twain.AcquiredImageCollection

    Private Sub ScannerFrm_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Errors are ignored so the form still closes when P1 has no image or the device manager
        ' never opened.
        On Error Resume Next
        P1.Image.Dispose()
        P1.Invalidate()
        DevMan.Close()
        On Error GoTo 0
    End Sub

    Private Sub ScannerFrm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim idx As Integer
        Dim NomeScanner$
        Dim Risoluzione As Vintasoft.Twain.TwainEnumValueContainer

        Dim tsg = New Vintasoft.Twain.TwainGlobalSettings()
        tsg.Register("Example User", "support@vendor.example", "YOUR_REGISTRATION_KEY")

        DevMan = New Vintasoft.Twain.DeviceManager

        Sorgenti.Items.Clear()
        ' Initialize the DeviceManager and acquire the devices.
        DevMan.Open()

        Dim devCollection As Vintasoft.Twain.DeviceCollection
        devCollection = DevMan.Devices

        ' Devices are listed by product name in collection order, and that name is later used to
        ' find the device again.
        For idx = 0 To devCollection.Count - 1
            Sorgenti.Items.Add(devCollection(idx).Info.ProductName)
        Next idx

        ' Scanning is possible only when at least one device was found.
        If Sorgenti.Items.Count > 0 Then
            Sorgenti.SelectedIndex = 0
            Scandisci.Enabled = True
        Else
            Scandisci.Enabled = False
        End If
        NomeScanner = Sorgenti.SelectedItem

        ' Open the Device.
        Device = DevMan.Devices.Find(NomeScanner)
        Try
            ' Any failure to open the device ends Load here, leaving DPI empty and the saved
            ' settings unrestored.
            Device.Open()
        Catch ex As Exception
            MsgBox("Non risulta disponibile uno scanner" & vbCrLf & ex.Message)
            Exit Sub
        End Try

        ' Enumerate all the resolutions.
        Risoluzione = Device.GetSupportedVerticalResolutions
        ' The DPI list comes from the device's supported vertical resolutions, and the first is
        ' the default. The device is closed again because each scan reopens it.
        For idx = 0 To Risoluzione.Values.Length - 1
            DPI.Items.Add(Risoluzione.Values(idx).ToString)
        Next
        DPI.SelectedIndex = 0

        Device.Close()

        Try
            ' Removes a preview file left over from an earlier session.
            File.Delete(Environ("Temp") & "\immJalroRen.jpg")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        Sorgenti.SelectedItem = GetSetting("TalreDor", "ArcDoc", "ScannerNome", "")
        DPI.SelectedItem = GetSetting("TalreDor", "ArcDoc", "ScannerDPI", "")
        ' Val turns the stored strings into slider values, with 50 as the default when nothing was
        ' saved.
        Qualita.Value = Val(GetSetting("TalreDor", "ArcDoc", "ScannerQualita", "50"))
        Compressione.Value = Val(GetSetting("TalreDor", "ArcDoc", "ScannerCompressione", "50"))

        AddPagina.Enabled = False
    End Sub

    Private Sub Scandisci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Scandisci.Click
        Dim NomeScanner$
        NomeScanner = Sorgenti.SelectedItem

        Device = DevMan.Devices.Find(NomeScanner)

        If Device Is Nothing Then
            MsgBox("Non esiste scanner")
        Else
            ' Emptied first so only pages from this scan are kept.
            Images.Clear()
            ' Open the Device.
            Try
                Device.Open()
            Catch ex As Exception
                MsgBox("Non risulta disponibile uno scanner" & vbCrLf & ex.Message)
                Exit Sub
            End Try

            ' Set current resolution.
            Device.Resolution = New Vintasoft.Twain.Resolution(CSng(DPI.SelectedItem), CSng(DPI.SelectedItem))

            ' Show the system dialog during scanning.
            Device.ShowIndicators = True

            ' Start acquisition.
            Device.Acquire()
            InCorso = True

            ' Polls every 200 ms; DoEvents keeps the form responsive while the scan-ending events
            ' are awaited.
            While (InCorso)
                Application.DoEvents()
                System.Threading.Thread.Sleep(200)
            End While
        End If

        ' Close the device.
        If Device IsNot Nothing Then Device.Close()
        ' If nothing was acquired, AggiornaImmagine returns at once and the old preview stays.
        AggiornaImmagine()
        AddPagina.Enabled = True
    End Sub

    Public Sub AggiornaImmagine()
        Dim Nx As Integer = Int(1716 * Qualita.Value / 100)
        Dim Ny As Integer = Int(2464 * Qualita.Value / 100)

        ' With no image there is nothing to encode, and the current preview and temp file are
        ' kept.
        If Images.Count = 0 Then Exit Sub

        Try
            ' Image.FromFile keeps its file locked, so the old preview is disposed before Kill
            ' deletes the JPEG. On the first call P1.Image is Nothing, and the Catch swallows the
            ' error.
            P1.Image.Dispose()
            P1.Image = Nothing
            P1.Refresh()
            Kill(Environ("Temp") & "\immJalroRen.jpg")
        Catch ex As Exception
        End Try

        Dim encoderSettings As Vintasoft.Twain.ImageEncoders.TwainImageEncoderSettings = Nothing

        encoderSettings = New TwainJpegEncoderSettings()
        ' JPEG quality is taken straight from the Qualita slider, for example 50.
        CType(encoderSettings, TwainJpegEncoderSettings).JpegQuality = Qualita.Value
        Images(Images.Count - 1).Save(Environ("Temp") & "\immJalroRen.jpg", encoderSettings)

        ' The preview locks the temp file until the next AggiornaImmagine disposes it.
        P1.Image = Image.FromFile(Environ("Temp") & "\immJalroRen.jpg")
        P1.SizeMode = PictureBoxSizeMode.Zoom
        P1.Refresh()
        Dim F As New FileInfo(Environ("Temp") & "\immJalroRen.jpg")

        ' Bytes are divided by 1000, so 123456 bytes shows as "123.456 " Kb.
        Dim S As String = " Dimensione file Kb " & Format$(F.Length / 1000, "###.### ")
        LabelDimensione.Text = S
    End Sub

    Private Sub Qualita_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles Qualita.Scroll
        Label3.Text = "Qualità " & Qualita.Value
        ' Each scroll step re-encodes and rewrites the temp JPEG, so the size label follows the
        ' quality.
        AggiornaImmagine()
    End Sub

    Private Sub Zoom_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles Zoom.Scroll
        LabelZoom.Text = "Zoom " & Zoom.Value.ToString & "%"
        ' Zoom.Value 10 keeps the base size; 20 halves it, giving 793 / 2 = 396 pixels wide.
        P1.Width = WidthP1 / (Zoom.Value / 10)
        P1.Height = HeightP1 / (Zoom.Value / 10)
    End Sub

    Private Sub Compressione_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles Compressione.Scroll
        Label4.Text = "Compressione " & Compressione.Value
        AggiornaImmagine()
    End Sub

    Private Sub Sorgenti_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Sorgenti.SelectedIndexChanged

    End Sub

    Private Sub AddPagina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddPagina.Click
        Static Pag2 As Integer
        Pag2 += 1

        Dim McPdfTmp As New McPdfCls(Ge)

        Dim NomePdfScansione As String
        ' Each page is first written to its own temp PDF, then merged into NomePdfTmp.
        NomePdfScansione = Environ("Temp") & "\ArcDoc2TmpScanner.pdf"

        If Images.Count > 0 Then

            McPdfTmp.ApreScrittura(NomePdfScansione)

            Dim ImmagineTmp As Image
            ImmagineTmp = Image.FromFile(Environ("Temp") & "\immJalroRen.jpg")

            ' Scales the image to the page width while keeping its aspect ratio. A 1716x2464 image
            ' on a page 595 wide gives perc ≈ 2.884, Nx = 595 and Ny ≈ 854.
            Dim perc As Double = ImmagineTmp.Width / McPdfTmp.Document.PageSize.Width

            Dim Nx As Integer = ImmagineTmp.Width / perc
            Dim Ny As Integer = ImmagineTmp.Height / perc


            ' Disposed before DrawImage reads the same file, so its lock is released.
            ImmagineTmp.Dispose()


            ' The page uses the encoded preview JPEG, not the raw scan. Chiudi runs before
            ' MergePDF uses the temp PDF.
            McPdfTmp.DrawImage(Environ("Temp") & "\immJalroRen.jpg", New Rectangle(0, 0, Nx, Ny))
            McPdfTmp.Chiudi()

            McPdfTmp.MergePDF(NomePdfScansione, NomePdfTmp)
            MsgBox("Pagina aggiunta")

            Using g As Graphics = P1.CreateGraphics()
                g.Clear(P1.BackColor)
            End Using

            ' Emptying Images and disabling the button keeps the same image from being appended
            ' twice. Only a new scan enables the button again.
            Images.Clear()
        Else

            MsgBox("bisogna fare prima la scansione")
        End If
        AddPagina.Enabled = False
    End Sub

    Private Sub Esci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Esci.Click
        ' The scanner name is saved only if a device was listed.
        If Sorgenti.Items.Count > 0 Then SaveSetting("TalreDor", "ArcDoc", "ScannerNome", Sorgenti.SelectedItem)

        ' If any save throws, a message is shown and the form stays open.
        Try
            SaveSetting("TalreDor", "ArcDoc", "ScannerDPI", DPI.SelectedItem)
            SaveSetting("TalreDor", "ArcDoc", "ScannerQualita", Qualita.Value)
            SaveSetting("TalreDor", "ArcDoc", "ScannerCompressione", Compressione.Value)
        Catch ex As Exception
            MsgBox("Non risulta disponibile uno scanner" & vbCrLf & ex.Message)
            Exit Sub
        End Try
        Me.Close()
    End Sub

    Private Sub ApriImmagine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApriImmagine.Click
        Dim openFileDialog1 As New OpenFileDialog()
        openFileDialog1.Filter = "Immagini(*.BMP;*.JPG;*.GIF)|*.BMP;*.JPG;*.GIF"
        openFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        openFileDialog1.FileName = ""
        If openFileDialog1.ShowDialog() = DialogResult.OK Then
            Try
                ' A picked file replaces whatever was scanned. AggiornaImmagine runs even when Add
                ' failed, and it returns early if Images is empty.
                Images.Clear()
                Images.Add(openFileDialog1.FileName)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

            AggiornaImmagine()
        End If
    End Sub

    Private Sub Device_ScanFinished(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Device.ScanFinished
        ' Ends the wait loop in Scandisci_Click.
        InCorso = False
    End Sub

    ' Occurs during the scanning (when the indicators are visible).
    Private Sub Device_ImageAcquiring(ByVal sender As System.Object, ByVal e As Vintasoft.Twain.ImageAcquiringEventArgs) Handles Device.ImageAcquiring

    End Sub
    ' Occurs when the image is acquired.
    Private Sub Device_ImageAcquired(ByVal sender As System.Object, ByVal e As Vintasoft.Twain.ImageAcquiredEventArgs) Handles Device.ImageAcquired
        ' Called once per acquired page, so a multi-page scan adds several images. Only the last
        ' one is previewed and added.
        Images.Add(e.Image)
    End Sub
    ' Occurs when scanning is canceled.
    Private Sub Device_ScanCanceled(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Device.ScanCanceled
        ' A cancelled scan also ends the wait loop; any images already acquired stay in Images.
        InCorso = False
    End Sub
    ' Occurs when scanning is stopped by error.
    Private Sub Device_ScanFailed(ByVal sender As System.Object, ByVal e As Vintasoft.Twain.ScanFailedEventArgs) Handles Device.ScanFailed
        ' A failed scan ends the wait loop the same way.
        InCorso = False

    End Sub

    Private Sub Bottone1_Click(sender As Object, e As EventArgs) Handles Bottone1.Click
        Dim ImmaginiAcquis As New Vintasoft.Twain.AcquiredImageCollection



    End Sub
End Class
