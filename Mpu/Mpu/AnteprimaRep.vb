Imports System.Drawing.Printing

Namespace Mpu
''' <summary>
''' Preview of a print made with Mpu. Init replays the calls recorded in TaMpu on MpuAnte, which puts
''' every field of the model on its page; the form then shows the pages one at a time, prints them and
''' saves them as PDF through McPdfCls.
''' </summary>
Public Class AnteprimaRep
    Inherits Form

    ''' <summary>
    ''' Init reads the rows in order through their Funzione and Param columns, so this table must be
    ''' set before Init is called. Rows whose Funzione matches no Case are skipped.
    ''' </summary>
    Public TaMpu As DataTable
    Public MpuAnte As New MpuAnteprimaN
    ''' <summary>
    ''' Highest nPagina among the row fields. It stays 0 until Impagina runs. Init, page navigation,
    ''' printing and SalvaPdf all stop at this page.
    ''' </summary>
    Public UltPagina As Integer
    Private Ge As New GeneralCls.GeneralCls
    Private Campi As New List(Of CampoStampa)
    ''' <summary>
    ''' 1-based page now shown. VaiAPagina keeps it at 1 or more, even when UltPagina is 0.
    ''' </summary>
    Private nPagina As Integer = 1
    ''' <summary>
    ''' Sheet size in 96 dpi pixels, converted from the millimetres stored in the Foglio table.
    ''' </summary>
    Private LarghezzaFoglio, AltezzaFoglio As Integer
    Private WithEvents Barra As New ToolStrip
    Private LabelPagina As New ToolStripLabel
    Private WithEvents Foglio As New Panel

    ''' <summary>
    ''' One thing to draw: a text (with its border), a line or a picture, in pixels on its page.
    ''' </summary>
    Private Class CampoStampa
        Public Pagina As Integer
        Public Tipo As RepProp.Tipi
        Public Testo As String
        Public Rett As Rectangle
        Public FontX As Font
        Public Colore As Color
        Public Bordo As Integer
        Public BordoColore As Color
        Public Immagine As String
    End Class

    Public Sub New()
        Width = 900
        Height = 800
        Foglio.Dock = DockStyle.Fill
        Foglio.AutoScroll = True
        Foglio.BackColor = SystemColors.AppWorkspace
        Barra.Items.Add("Stampa", Nothing, AddressOf Stampa_Click)
        Barra.Items.Add("Pdf", Nothing, AddressOf Pdf_Click)
        ' The lambdas read nPagina when clicked, and VaiAPagina clamps the result, so "<" on page
        ' 1 stays on page 1.
        Barra.Items.Add("<", Nothing, Sub() VaiAPagina(nPagina - 1))
        Barra.Items.Add(LabelPagina)
        Barra.Items.Add(">", Nothing, Sub() VaiAPagina(nPagina + 1))
        Controls.Add(Foglio)
        ' Barra is added last, so it sits at the back of the z-order and docks first. Foglio then
        ' fills the space left below it.
        Controls.Add(Barra)
    End Sub

    ''' <summary>
    ''' Returns False when the calls cannot be replayed, for example when the model does not exist.
    ''' </summary>
    Public Function Init() As Boolean
        Try
            For Each R As DataRow In TaMpu.Rows
                Select Case R("Funzione")
                    ' Param6 is not passed, and the fourth argument is always False.
                    Case "Apri" : MpuAnte.Apri(R("Param1"), R("Param2"), R("Param3"), False, R("Param4"), R("Param5"), R("Param7"))
                    Case "NuovaRiga" : MpuAnte.NuovaRiga()
                    Case "FineRiga" : MpuAnte.FineRiga()
                    Case "InizioSezione" : MpuAnte.InizioSezione(R("Param1"))
                    Case "FineSezione" : MpuAnte.FineSezione()
                    ' A NULL Param2 is passed as "".
                    Case "StCampo" : MpuAnte.StCampo(R("Param1"), If(IsDBNull(R("Param2")), "", R("Param2")), R("Param3"))
                    Case "SaltaRighe" : MpuAnte.SaltaRighe(R("Param1"))
                    Case "FineStampa" : MpuAnte.FineStampa(R("Param1"), R("Param2"))
                End Select
            Next
            ' This runs inside the Try, so a layout error also shows the message and makes Init
            ' return False.
            Impagina()
        Catch ex As Exception
            MsgBox("Mpu: " & ex.Message, MsgBoxStyle.Exclamation)
            Return False
        End Try
        VaiAPagina(1)
        ' True only when at least one row field was given a positive page.
        Return UltPagina > 0
    End Function

    ''' <summary>
    ''' Row fields go on the page FineRiga gave them. Sheet fields and row headings go on every page of
    ''' their section that their Stampa setting allows. Row positions are inside the Righe area.
    ''' </summary>
    Private Sub Impagina()
        Dim Ds As DataSet = MpuAnte.DsStampa
        Dim TaFoglio As DataTable = Ds.Tables("Foglio")
        Dim Righe As DataRow = Ds.Tables("Righe").Rows(0)
        ' For example, 210 mm / 25.4 * 96 = 793.7, stored as 794, and 297 mm gives 1122.5, stored
        ' as 1123.
        LarghezzaFoglio = TaFoglio(0)("Width") / 25.4 * 96
        AltezzaFoglio = TaFoglio(0)("Height") / 25.4 * 96
        Dim PrimaPagina As Integer = TaFoglio(0)("nPrimaPagina")
        Dim PerSezione As Boolean = TaFoglio(0)("NumerazionePagineSezione")

        For Each R As DataRow In Ds.Tables("Controlli_R").Rows
            ' Rows with nPagina 0 or less are not drawn. A row's Top is relative to the Righe
            ' area, so that area's Top is added.
            If R("nPagina") > 0 Then Campi.Add(NuovoCampo(R, R("nPagina"), R("Top") + Righe("Top")))
            ' This loop must finish before the Controlli_I loop, because Solo_ultima_pagina and
            ' Totale read UltPagina.
            If R("nPagina") > UltPagina Then UltPagina = R("nPagina")
        Next

        For Each R As DataRow In Ds.Tables("Controlli_I").Rows
            ' A section's pages are the span from the lowest to the highest page of its placed
            ' rows.
            Dim Pagine = From C As DataRow In Ds.Tables("Controlli_R").Rows Where C("nSezione") = R("nSezione") AndAlso C("nPagina") > 0 Select CInt(C("nPagina"))
            ' A section with no placed rows gets no headings.
            If Not Pagine.Any Then Continue For
            Dim Prima As Integer = Pagine.Min, Ultima As Integer = Pagine.Max
            Dim Top As Integer = R("Top")
            ' The Contenitore match ignores case. Other headings are positioned from the top of
            ' the sheet.
            If R("Contenitore").ToString.ToUpper = "RIGHE" Then Top += Righe("Top")
            For P As Integer = Prima To Ultima
                Select Case CInt(R("Stampa"))
                    ' This compares with page 1 of the whole document, so a section that starts on
                    ' page 3 never prints such a field.
                    Case RepProp.StampaX.Solo_prima_pagina : If P <> 1 Then Continue For
                    Case RepProp.StampaX.Solo_ultima_pagina : If P <> UltPagina Then Continue For
                    Case RepProp.StampaX.Solo_inizio_sezione : If P <> Prima Then Continue For
                    Case RepProp.StampaX.Solo_fine_sezione : If P <> Ultima Then Continue For
                End Select
                Dim Campo As CampoStampa = NuovoCampo(R, P, Top)
                ' Page numbers count from nPrimaPagina, or within the section plus the pages to add.
                Dim Numero As Integer = If(PerSezione, P - Prima + 1 + R("nPagineDaSommareAsezione"), P + PrimaPagina - 1)
                ' Example with PerSezione, a section on pages 3 to 5 and 2 pages to add: P = 4
                ' gives 4/5. Without PerSezione, with PrimaPagina 10 and UltPagina 5, P = 2 gives
                ' 11/14.
                Dim Totale As Integer = If(PerSezione, Ultima - Prima + 1 + R("nPagineDaSommareAsezione"), UltPagina + PrimaPagina - 1)
                If Campo.Tipo = RepProp.Tipi.Pagina Then Campo.Testo = Numero.ToString
                If Campo.Tipo = RepProp.Tipi.PaginaDiPagine Then Campo.Testo = Numero & "/" & Totale
                Campi.Add(Campo)
            Next
        Next
    End Sub

    Private Function NuovoCampo(R As DataRow, Pagina As Integer, Top As Integer) As CampoStampa
        Dim Campo As New CampoStampa
        Campo.Pagina = Pagina
        Campo.Tipo = R("Tipo")
        Campo.Rett = New Rectangle(R("Left"), Top, R("Width"), R("Height"))
        Campo.FontX = Funzioni.DecodificaFont(R("FontX"))
        Campo.Colore = Color.FromArgb(CInt(R("Colore")))
        Campo.Bordo = R("Bordo")
        Campo.BordoColore = Color.FromArgb(CInt(R("BordoColore")))
        ' A field with no value prints its mask, which is then the text written on the model.
        Campo.Testo = R("ValoreFormattato").ToString
        ' A field that has an ID but an empty value prints nothing.
        If Campo.Testo = "" And R("ID").ToString = "" Then Campo.Testo = R("Maschera").ToString
        If Campo.Tipo = RepProp.Tipi.Immagine Then
            Campo.Immagine = R("Immagine").ToString
            ' A relative image path is resolved against the DirTi folder of MpuAnte.DbDitta.
            If Not IO.Path.IsPathRooted(Campo.Immagine) Then Campo.Immagine = MpuAnte.DbDitta.dirti & "\" & Campo.Immagine
        End If
        Return Campo
    End Function

    Private Sub VaiAPagina(P As Integer)
        ' Example with UltPagina 3: P = 4 gives 3 and P = 0 gives 1.
        nPagina = Math.Max(1, Math.Min(P, UltPagina))
        LabelPagina.Text = nPagina & " / " & UltPagina
        ' The extra 20 pixels give the 10-pixel margin used in Foglio_Paint on each side.
        Foglio.AutoScrollMinSize = New Size(LarghezzaFoglio + 20, AltezzaFoglio + 20)
        Foglio.Invalidate()
    End Sub

    Private Sub Foglio_Paint(sender As Object, e As PaintEventArgs) Handles Foglio.Paint
        ' AutoScrollPosition is negative when scrolled. Adding it plus the margin lets fields be
        ' drawn in page pixels.
        e.Graphics.TranslateTransform(Foglio.AutoScrollPosition.X + 10, Foglio.AutoScrollPosition.Y + 10)
        e.Graphics.FillRectangle(Brushes.White, 0, 0, LarghezzaFoglio, AltezzaFoglio)
        Disegna(e.Graphics, nPagina, 1)
    End Sub

    ''' <summary>
    ''' Scala turns the model's pixels into the units of G (1 on screen, 100/96 on a printer).
    ''' </summary>
    Private Sub Disegna(G As Graphics, Pagina As Integer, Scala As Single)
        ' Fields are drawn in Campi order, so headings, which Impagina adds after the rows, are
        ' painted over them.
        For Each C In Campi.Where(Function(x) x.Pagina = Pagina)
            Dim R As New RectangleF(C.Rett.X * Scala, C.Rett.Y * Scala, C.Rett.Width * Scala, C.Rett.Height * Scala)
            Select Case C.Tipo
                Case RepProp.Tipi.Linea
                    Using Penna As New Pen(C.BordoColore, Math.Max(1, C.Bordo))
                        ' A line is horizontal along the top of its rectangle, and its height is
                        ' ignored.
                        G.DrawLine(Penna, R.Left, R.Top, R.Right, R.Top)
                    End Using
                Case RepProp.Tipi.Immagine
                    ' A missing image file is skipped without a message.
                    If IO.File.Exists(C.Immagine) Then
                        ' Disposing the image releases the file after each draw.
                        Using Im As Image = Image.FromFile(C.Immagine)
                            G.DrawImage(Im, R)
                        End Using
                    End If
                Case Else
                    ' The border is drawn first and the text over it. DrawString wraps the text
                    ' inside R.
                    If C.Bordo > 0 Then
                        Using Penna As New Pen(C.BordoColore, C.Bordo)
                            G.DrawRectangle(Penna, R.X, R.Y, R.Width, R.Height)
                        End Using
                    End If
                    Using Pennello As New SolidBrush(C.Colore)
                        G.DrawString(C.Testo, C.FontX, Pennello, R)
                    End Using
            End Select
        Next
    End Sub

    Private Sub Stampa_Click(sender As Object, e As EventArgs)
        Dim Documento As New PrintDocument
        Documento.DocumentName = Text
        Dim Pagina As Integer = 1
        AddHandler Documento.PrintPage, Sub(s As Object, a As PrintPageEventArgs)
                                            ' Display units are 1/100 inch on a printer, so the
                                            ' 100/96 scale maps 96 pixels to 100 units, one inch.
                                            a.Graphics.PageUnit = GraphicsUnit.Display
                                            Disegna(a.Graphics, Pagina, 100 / 96)
                                            ' The lambda captures Pagina and advances it once per
                                            ' printed page. With UltPagina 0, one empty page is
                                            ' printed.
                                            Pagina += 1
                                            a.HasMorePages = Pagina <= UltPagina
                                        End Sub
        Using Dialogo As New PrintDialog
            Dialogo.Document = Documento
            ' Documento uses the printer settings chosen in the dialog.
            If Dialogo.ShowDialog() = DialogResult.OK Then Documento.Print()
        End Using
    End Sub

    Private Sub Pdf_Click(sender As Object, e As EventArgs)
        Using Dialogo As New SaveFileDialog
            Dialogo.Filter = "Pdf (*.pdf)|*.pdf"
            ' Cancelling the dialog writes nothing.
            If Dialogo.ShowDialog() = DialogResult.OK Then SalvaPdf(Dialogo.FileName)
        End Using
    End Sub

    ''' <summary>
    ''' Without the export (XPdf) licence, MergePDF writes on every page that the licence is needed.
    ''' </summary>
    Public Sub SalvaPdf(NomeFile As String)
        ' GetTempFileName creates an empty file, which ApreScrittura then overwrites.
        Dim Temporaneo As String = IO.Path.GetTempFileName()
        Dim Pdf As New McPdfCls
        Pdf.ApreScrittura(Temporaneo)
        For P As Integer = 1 To UltPagina
            ' ApreScrittura already opened page 1, so only the later pages need AddPage.
            If P > 1 Then Pdf.AddPage()
            For Each C In Campi.Where(Function(x) x.Pagina = P)
                Select Case C.Tipo
                    Case RepProp.Tipi.Linea
                        ' Coordinates stay in pixels. McPdfCls converts them to points and flips
                        ' y.
                        Pdf.DrawLine(Math.Max(1, C.Bordo), C.BordoColore, C.Rett.Left, C.Rett.Top, C.Rett.Right, C.Rett.Top)
                    Case RepProp.Tipi.Immagine
                        If IO.File.Exists(C.Immagine) Then Pdf.DrawImage(C.Immagine, C.Rett)
                    Case Else
                        Pdf.DrawText(C.Testo, C.Rett, C.FontX, C.Colore, C.Bordo, C.BordoColore)
                End Select
            Next
        Next
        ' Closing before MergePDF completes the temp file so that it can be read.
        Pdf.Chiudi()
        ' MergePDF appends to an existing destination, so deleting it first leaves only the new
        ' pages.
        If IO.File.Exists(NomeFile) Then IO.File.Delete(NomeFile)
        ' The third argument is True when the XPDF licence is not valid.
        Pdf.MergePDF(Temporaneo, NomeFile, Not Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.XPDF))
        ' MergePDF copies its own temp file over NomeFile, so this file is no longer needed.
        IO.File.Delete(Temporaneo)
    End Sub
End Class
End Namespace
