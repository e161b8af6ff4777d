Imports FastReport
Imports FastReport.Export
Imports FastReport.Export.Pdf
Imports FastReport.Export.Email
Imports GeneralCls.Business
Imports System.IO
Imports System.Drawing.Printing
Imports PdfiumViewer

Partial Public Class FrmAnteprima
    Public DbDitta
    Public db As MdbSQL.Mdb
    Public En As MdbSQL.Mengine
    Public Tipo As String = ""
    Public modello As String = ""
    Public Ds As New DataSet
    Public ReportPerTabella1 As Report
    Public StrReportSenzaSQL As String = ""
    Private Fr As Report
    Public PdfConsentiNoLic As Boolean
    Private Ge As GeneralCls.GeneralCls
    Public EmailDestinatario As String
    Public EmailOggetto As String
    Public EmailMessaggio As String
    Public EmailMittente As String
    Public StampaEchiudo As Boolean = False
    Private documentoPdf As PdfDocument
    Public UltimaPagina As Integer
    Public Sub New()
        InitializeComponent()
        ' Skips creating the database and report objects when the form is hosted in the Visual
        ' Studio designer. LicenseManager catches the constructor case, where DesignMode is still
        ' False.
        If System.ComponentModel.LicenseManager.UsageMode <> ComponentModel.LicenseUsageMode.Designtime AndAlso Not Me.DesignMode Then
            db = New MdbSQL.Mdb
            En = New MdbSQL.Mengine
            Fr = New Report
            Ge = New GeneralCls.GeneralCls
        End If
        AddHandler Load, AddressOf FrmAnteprima_Load
    End Sub

    ''' <summary>
    ''' A table report from StampaTabella comes ready in ReportPerTabella1. Otherwise the layout is read
    ''' from the MPU Report table by Tipo and modello, or without a DbDitta taken from StrReportSenzaSQL,
    ''' and Ds is joined to it. The report is shown in Pc1 and its tool bar gets the export and e-mail menus.
    ''' </summary>
    Private Sub FrmAnteprima_Load(sender As Object, e As EventArgs)
        If ReportPerTabella1 IsNot Nothing Then
            Fr = ReportPerTabella1
        Else
            Fr = New Report
            If DbDitta IsNot Nothing Then
                db.Open(En, DbDitta.MpuStrConn)
                Dim Cmd As New SqlClient.SqlCommand("SELECT Report FROM Report WHERE Tipo=@Tipo and Modello=@Modello", db.Cn)
                Cmd.Parameters.AddWithValue("@Tipo", Tipo)
                Cmd.Parameters.AddWithValue("@Modello", modello)
                Dim Layout As String = Cmd.ExecuteScalar()
                db.mClose()
                Fr.LoadFromString(Layout)
            Else
                Fr.LoadFromString(StrReportSenzaSQL)
            End If
            ' Tables and fields that the layout names but the print left out are added empty, before
            ' the data is registered, so that every source and column of the layout exists.
            Varie.AggiungeTabelleInDs(Fr, Ds)
            Varie.AggiungeCampiInDs(Fr.SaveToString, Ds)
            Fr.RegisterData(Ds, "Dati")
            For Each Source As FastReport.Data.DataSourceBase In Fr.Dictionary.DataSources
                Source.Enabled = True
            Next
            For Each Relazione As FastReport.Data.Relation In Fr.Dictionary.Relations
                Relazione.Enabled = True
            Next
            ' nPrimaPagina is written by Mpu.Apri in the level-0 row.
            If Ds.Tables.Count > 0 AndAlso Ds.Tables(0).Columns.Contains("nPrimaPagina") AndAlso Ds.Tables(0).Rows.Count > 0 Then
                Fr.InitialPageNumber = Ds.Tables(0).Rows(0).Item("nPrimaPagina")
            End If
        End If

        Fr.Preview = Pc1
        Fr.Show()
        Modifica.Visible = Ge.DaNoi
        Modifica.BringToFront()
        PrintNew.BringToFront()
        ' Saving from the preview is not offered: MenuClick leaves btnSave without effect.
        Pc1.ToolBar.Items.Item("btnSave").Visible = False
        AddHandler Pc1.ToolBar.Items.Item("btnSave").Click, AddressOf MenuClick
        AddHandler Pc1.ToolBar.Items.Item("btnPrint").Click, AddressOf StampaClick

        Dim Esporta As New DevComponents.DotNetBar.ButtonItem("Esporta")
        Esporta.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Esporta.AutoExpandOnClick = True
        Pc1.ToolBar.Items.Add(Esporta)
        Dim Oggetti As New List(Of FastReport.Utils.ObjectInfo)()
        FastReport.Utils.RegisteredObjects.Objects.EnumItems(Oggetti)
        For Each i In Oggetti
            If i.[Object] IsNot Nothing AndAlso i.[Object].IsSubclassOf(GetType(ExportBase)) Then
                Dim Voce As New DevComponents.DotNetBar.ButtonItem(FastReport.Utils.Res.TryGet(i.Text) + "...")
                Voce.Tag = i
                AddHandler Voce.Click, AddressOf Export_Click
                Esporta.SubItems.Add(Voce)
            End If
        Next

        Dim Email As New DevComponents.DotNetBar.ButtonItem("Email")
        Email.AutoExpandOnClick = True
        Pc1.ToolBar.Items.Add(Email)
        Dim VoceEmail As New DevComponents.DotNetBar.ButtonItem("Email", "Invia con il server di posta...")
        AddHandler VoceEmail.Click, AddressOf Email_Click
        Email.SubItems.Add(VoceEmail)
        Dim VoceMapi As New DevComponents.DotNetBar.ButtonItem("EmailMapi", "Invia con MAPI...")
        AddHandler VoceMapi.Click, AddressOf EmailMapi_Click
        Email.SubItems.Add(VoceMapi)
        Dim VoceDesktop As New DevComponents.DotNetBar.ButtonItem("EmailDesktop", "Apri nel programma di posta...")
        AddHandler VoceDesktop.Click, AddressOf EmailDesktop_Click
        Email.SubItems.Add(VoceDesktop)

        ' Mpu.FineStampa with StampoEChiudo: the report goes to the printer and the preview closes.
        If StampaEchiudo Then
            PrintNew_Click(PrintNew, EventArgs.Empty)
            BeginInvoke(New MethodInvoker(AddressOf Close))
        End If
    End Sub

    Private Sub StampaClick(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Sub MenuClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If sender.name.toupper <> "BTNSAVE" Then
            Exit Sub
        Else
            Exit Sub
        End If
    End Sub
    Private Sub Modifica_Click(sender As Object, e As EventArgs) Handles Modifica.Click
        Dim f As Form
        For Each f In Application.OpenForms
            If TypeOf f Is FrmDesigner Then
                ' Appending "" turns Nothing into "", so the comparison is case-insensitive and a
                ' missing Tipo or modello matches an empty one.
                If (CType(f, FrmDesigner).Tipo & "").ToUpper = (Tipo & "").ToUpper And
                    (CType(f, FrmDesigner).Modello & "").ToUpper = (modello & "").ToUpper Then
                    MsgBox("Il designer per tipo '" & Tipo & "' modello '" & modello & "' è già aperto", MsgBoxStyle.Exclamation)
                    CType(f, FrmDesigner).BringToFront()
                    Exit Sub
                End If
            End If
        Next
        Dim frm As New FrmDesigner
        frm.DbDitta = DbDitta
        frm.Tipo = Tipo
        frm.Modello = modello
        ' The designer gets its own copy, because Ds is disposed right after.
        frm.Ds = Ds.Copy
        ' The report is passed exactly as shown in the preview, so the designer opens what the
        ' user is looking at.
        frm.StrReportSenzaSQL = Pc1.Report.SaveToString()
        Ds.Dispose()
        frm.Show()
        Me.Close()
    End Sub
    Private Sub PrintNew_Click(sender As Object, e As EventArgs) Handles PrintNew.Click
        Try
            Dim esportazionePdf As New PDFExport()
            ' The file name is fixed, so each print overwrites the previous temp PDF.
            Dim tempFilePath As String = Path.Combine(System.IO.Path.GetTempPath(), "Allegato.pdf")
            Pc1.Report.Export(esportazionePdf, tempFilePath)
            Using document = PdfiumViewer.PdfDocument.Load(tempFilePath)
                documentoPdf = document
                ' Stampa il PDF
                PrintPdfDocument(document)
            End Using
        Catch ex As Exception
            MessageBox.Show("Errore durante la stampa del nuovo documento: " & ex.Message)
        End Try
    End Sub

    Private Function CreatePrintDocument() As PrintDocument
        Dim docStampa As PrintDocument = Nothing

        Try
            ' Verifica che il documento PDF sia inizializzato
            If documentoPdf Is Nothing Then
                Throw New InvalidOperationException("Nessun documento caricato.")
            End If

            ' Creazione del PrintDocument
            docStampa = documentoPdf.CreatePrintDocument()
        Catch ex As Exception
            MessageBox.Show("Errore durante la creazione del documento di stampa: " & ex.Message)
        End Try

        Return docStampa
    End Function

    Private Sub PrintPdfDocument(ByVal documento As PdfDocument)
        Try
            ' Creazione di un documento per la stampa
            Dim docStampa As PrintDocument = documento.CreatePrintDocument()
            AddHandler docStampa.PrintPage, AddressOf PrintPageHandler
            ' Avvia la finestra di dialogo di stampa
            Using dlgStampa As New PrintDialog()
                dlgStampa.Document = docStampa
                ' Lets the user choose a page range in the print dialog.
                dlgStampa.AllowSomePages = True
                If dlgStampa.ShowDialog() = DialogResult.OK Then
                    docStampa.Print()
                End If
            End Using
        Catch ex As Exception
            MessageBox.Show("Errore durante la stampa del documento PDF: " & ex.Message)
        End Try
    End Sub

    ' Gestore per PrintPage (facoltativo, per casi specifici)
    Private Sub PrintPageHandler(sender As Object, e As PrintPageEventArgs)
    End Sub

    Public Sub Export_Click(sender As Object, e As EventArgs)
        Dim f As ExportBase
        ' This is late-bound. The sender's Tag must expose an Object holding an ExportBase-derived
        ' type. For any other type, f is Nothing.
        f = TryCast(Activator.CreateInstance(sender.tag.Object), ExportBase)
        ' Export runs without the watermark if the XPdf licence is valid or PdfConsentiNoLic is
        ' True.
        If Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.XPDF) Or PdfConsentiNoLic Then
            f.CurPage = Pc1.PageNo
            f.Export(Pc1.Report)
        Else
            MsgBox("Per l'esportazione " & f.BaseName & " occorre la licenza opzionale XPdf che consente di esportare in vari formati incluso ll pdf", , "Informazione")
            Dim ws As New Watermark
            ws.Enabled = True
            ws.Text = "Versione demo Per utilizzare questa esportazione occorre la licenza opzionale XPdf"
            ws.Font = New Font(Me.Font.FontFamily, 20)
            ws.TextFill = New SolidFill(Color.Red)
            ' The watermark goes on the first report page. It is switched off again after the
            ' export so the preview returns to normal.
            CType(Pc1.Report.Pages(0), ReportPage).Watermark = ws
            Pc1.RefreshReport()
            f.CurPage = Pc1.PageNo
            f.OpenAfterExport = True
            Pc1.RefreshReport()
            f.Export(Fr)
            CType(Pc1.Report.Pages(0), ReportPage).Watermark.Enabled = False
            Pc1.RefreshReport()
        End If
    End Sub
    Private Sub FrmAnteprima_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' This is the number of the last page printed. For example, 3 pages with InitialPageNumber
        ' 10 gives 12.
        UltimaPagina = Pc1.PageCount + Fr.InitialPageNumber - 1
    End Sub

    Private Sub Email_Click(sender As Object, e As EventArgs)
        Dim mailExp As New EmailExport
        Dim pdfExp As New PDFExport
        mailExp.Export = pdfExp
        ' Unlike Export_Click, PdfConsentiNoLic does not waive the watermark here.
        If Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.XPDF) = False Then
            Dim ws As New Watermark
            ws.Enabled = True
            ws.Text = "Versione demo Per utilizzare questa esportazione occorre la licenza opzionale XPdf"
            ws.Font = New Font(Me.Font.FontFamily, 20)
            ws.TextFill = New SolidFill(Color.Red)
            CType(Pc1.Report.Pages(0), ReportPage).Watermark = ws
        End If
        Pc1.RefreshReport()
        mailExp.Address = EmailDestinatario
        mailExp.Subject = EmailOggetto
        mailExp.MessageBody = EmailMessaggio
        mailExp.ShowDialog()
        Try
            ' An empty address after the dialog means nothing is sent.
            If mailExp.Address <> "" Then
                mailExp.SendEmail(Fr)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
        CType(Pc1.Report.Pages(0), ReportPage).Watermark.Enabled = False
        Pc1.RefreshReport()
    End Sub

    Private Sub EmailMapi_Click(sender As Object, e As EventArgs)
        ' Crea un'istanza di EmailExport
        Dim mailExp As New EmailExport()
        ' Crea un'istanza di PDFExport
        Dim pdfExp As New PDFExport()
        ' Assegna l'esportazione PDF come esportazione di default
        mailExp.Export = pdfExp
        ' Controlla la licenza e applica un filigrana se necessario
        If Not Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.XPDF) Then
            Dim ws As New Watermark()
            ws.Enabled = True
            ws.Text = "Versione demo Per utilizzare questa esportazione occorre la licenza opzionale XPdf"
            ws.Font = New Font(Me.Font.FontFamily, 20)
            ws.TextFill = New SolidFill(Color.Red)
            CType(Pc1.Report.Pages(0), ReportPage).Watermark = ws
        End If
        ' Aggiorna il report
        Pc1.RefreshReport()
        ' Imposta l'uso di MAPI
        FastReport.Utils.Config.EmailSettings.UseMAPI = True
        ' MAPI is set both globally and on this export's account.
        mailExp.Account.UseMAPI = True
        Pc1.Report.Export(mailExp.Export, Path.Combine(Path.GetTempPath(), "xxx.pdf"))
        ' Invia l'e-mail utilizzando MAPI
        mailExp.SendEmail(Pc1.Report)
        ' Disabilita la filigrana dopo l'invio
        CType(Pc1.Report.Pages(0), ReportPage).Watermark.Enabled = False
        Pc1.RefreshReport()
    End Sub
    Function FileToBase64(ByVal filePath As String) As String
        Return Convert.ToBase64String(System.IO.File.ReadAllBytes(filePath))
    End Function

    Private Sub EmailDesktop_Click(sender As Object, e As EventArgs)
        Cursor = Cursors.WaitCursor

        ' The connection is opened only to read the sender address from the company settings, then
        ' closed.
        ' Without a DbDitta (reports from StrReportSenzaSQL) there are no company settings to read.
        If DbDitta IsNot Nothing Then
            db.Open(En, DbDitta.StrConn, Nothing, Nothing, Nothing, False, False)
            EmailMittente = Ge.ReadINIfile(db, "DatiDitta", "EmailDesktopMittente", "")
            db.mClose()
        End If

        ' Crea un'istanza di PDFExport
        Dim pdfExp As PDFExport = New PDFExport()
        pdfExp.ShowProgress = False
        pdfExp.Subject = ""
        pdfExp.Title = ""
        pdfExp.Compressed = True
        pdfExp.AllowPrint = True
        pdfExp.EmbeddingFonts = True
        ' Esporta il report in formato PDF nella directory temporanea del sistema
        Dim NomeAllegato As String = "Allegato.pdf"
        Pc1.Report.Export(pdfExp, System.IO.Path.GetTempPath() + "\" + NomeAllegato)
        ' The PDF has already been exported, so closing here is safe. The rest of the method uses
        ' only fields and the temp file.
        Me.Close()
        Try
            Dim mm As New System.Net.Mail.MailMessage()
            ' MailAddress rejects an empty string, so a placeholder sender is used when none is
            ' configured.
            If EmailMittente = "" Then
                mm.From = New System.Net.Mail.MailAddress("emailmittente@xxx.it")
                MsgBox("Se lo desideri puoi impostare l'indirizzo predefinito email mittente in 'Modifica impostazioni ditta --> Varie'", MsgBoxStyle.Information)
            Else
                mm.From = New System.Net.Mail.MailAddress(EmailMittente)
            End If
            If EmailDestinatario = "" Then
                EmailDestinatario = "emaildestinatario@xxx.it"
                mm.To.Add(EmailDestinatario)
            Else
                For Each indirizzo In Split(EmailDestinatario, ";")
                    If Trim(indirizzo) <> "" Then
                        mm.To.Add(Trim(indirizzo)) ' Destinatario
                    End If
                Next
            End If
            mm.Subject = EmailOggetto
            ' A print with no text leaves EmailMessaggio Nothing, which Mono's MailMessage keeps (and its
            ' SmtpClient then fails on) where .NET reads it as empty.
            mm.Body = EmailMessaggio & ""
            ' Allego il file al messaggio
            mm.Attachments.Add(New System.Net.Mail.Attachment(System.IO.Path.GetTempPath() + "\" + NomeAllegato))
            ' With X-Unsent set to 1, the desktop mail client opens the .eml as an editable draft
            ' for the user to send, rather than as a received message.
            mm.Headers.Add("X-Unsent", "1")
            Dim emlFilePath As String = Path.Combine(System.IO.Path.GetTempPath(), "test.eml")
            ' Save the MailMessage object as an EML file
            SaveMailMessage(mm, emlFilePath)
            ' Open the EML file with the default email client
            Utility.Util.ApriConSistema(emlFilePath)
        Catch ex As Exception
            MessageBox.Show("Dati non corretti, il documento non può essere inviato" & vbCrLf & ex.ToString())
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' SmtpClient with SpecifiedPickupDirectory writes the message to disk as an .eml file instead
    ''' of sending it, so no SMTP server is contacted. This is how a MailMessage is turned into a
    ''' file.
    ''' </summary>
    Public Shared Sub ToEMLStream(ByVal msg As System.Net.Mail.MailMessage, ByVal str As Stream)
        Using client = New System.Net.Mail.SmtpClient()
            ' Set SmtpClient options to write file to disk instead of sending
            ' Create temp folder if need be
            Dim tempGuid As Guid = Guid.NewGuid()
            Dim tempFolder As String = Path.Combine(Path.GetTempPath(), System.Reflection.Assembly.GetExecutingAssembly().GetName().Name)
            tempFolder = Path.Combine(tempFolder, "MailMessageToEMLTemp")
            ' Each call gets a new GUID folder under temp\<assembly name>\MailMessageToEMLTemp, so
            ' the pickup folder holds exactly the one file written below.
            tempFolder = Path.Combine(tempFolder, tempGuid.ToString())
            If Not Directory.Exists(tempFolder) Then
                Directory.CreateDirectory(tempFolder)
            End If
            ' Mono's SmtpClient refuses default credentials, which a pickup folder does not use.
            If Type.GetType("Mono.Runtime") Is Nothing Then client.UseDefaultCredentials = True
            client.DeliveryMethod = System.Net.Mail.SmtpDeliveryMethod.SpecifiedPickupDirectory
            client.PickupDirectoryLocation = tempFolder
            ' Send the MailMessage file to disk
            client.Send(msg)
            ' Find the file we just created
            Dim fileName As String = Directory.GetFiles(tempFolder).Single()
            ' Create a new Stream from the file we just created
            Using eml = New FileStream(fileName, FileMode.Open)
                eml.CopyTo(str)
            End Using
        End Using
    End Sub

    Public Shared Sub SaveMailMessage(ByVal msg As System.Net.Mail.MailMessage, ByVal filePath As String)
        ' FileMode.Create overwrites any existing file at this path.
        Using outStream As New FileStream(filePath, FileMode.Create)
            ToEMLStream(msg, outStream)
        End Using
    End Sub
End Class
