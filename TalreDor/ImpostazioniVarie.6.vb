' Builds and manages the document header image in two ways, plus a full wipe of a company's
' transactions. In the file-based path, text fields are rendered onto a 2000x452 bitmap, previewed
' live on each key release, and saved over IntestazioneDocumenti.jpg in the company folder, with
' the field values stored through Ge.WriteINIfile. In the database path, header images are kept as
' bytes in ByteFiles rows with tipofile 'INTE', and every write handler first checks
' ByteFilesImmaginiNelDb. GrigliaImm_TrovatoClick fills LabelID and LabelNomeFile, and the
' download and delete handlers read the selected record back from those labels. The wipe closes
' and reopens the connection, then truncates the transaction tables and resets per-year data
' inside one transaction.
Imports System.IO
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Drawing.Imaging
Imports Microsoft.VisualBasic
Imports MdbSQL

Partial Public Class ImpostazioniVarie
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Loads the current header into P1 only when images are kept as files, then fills the four
    ''' editable fields from the DatiDitta section.
    ''' </summary>
    Private Sub InitModifIntestazDocumenti()


        Dim f As String
        If Me.ByteFilesImmaginiNelDb.Value = False Then
            f = DbDitta.DirDittaCorrente & "\IntestazioneDocumenti.jpg"

            ' X is never assigned, so it stays 0 and the copy is always named
            ' IntestazioneDocumenti0.jpg in the temp folder.
            Dim X As Integer
            Try
                Dim Destinazione = My.Computer.FileSystem.SpecialDirectories.Temp & "\IntestazioneDocumenti" & X.ToString & ".jpg"
                ' The image is loaded from a copy because Image.FromFile keeps its file locked
                ' while the image lives, and a lock on the original would block CreaBmp from
                ' overwriting it on save.
                FileCopy(f, Destinazione)

                ' GDI+ opens the path as given: GetFullPath turns the '\' into the system's separator.
                Me.P1.Image = Image.FromFile(IO.Path.GetFullPath(Destinazione))
            Catch ex As Exception
                ' A missing or unreadable header file only warns the user, and the fields below
                ' are still loaded.
                MsgBox("Impossibile trovare " & f, MsgBoxStyle.Critical)
            End Try
        End If


        Dim cartelladelladitta = DbDitta.DirDittaCorrente
        Me.Label8.Text = "- salvarlo nella cartella:  " & cartelladelladitta
        ' These keys are the "...int" variants, separate from the plain DatiDitta/piva/codfisc
        ' keys that InitIntestazDocumentiNuovo reads.
        Me.DatiDittaInt.Value = Ge.ReadINIfile(db, "DatiDitta", "DatiDittaint", "")
        ' The save writes the field as shown, so a value stored with its IT prefix gets no second one.
        Dim PivaSalvata As String = Ge.ReadINIfile(db, "DatiDitta", "pivaint", "")
        ' Example: a stored "12345" shows as "IT 12345", and a stored "IT 12345" shows unchanged.
        Me.PivaInt.Value = If(Mid(PivaSalvata, 1, 2) = "IT", "", "IT ") & PivaSalvata
        Me.CodFiscInt.Value = Ge.ReadINIfile(db, "DatiDitta", "codfiscint", "")
        Me.AltroInt.Value = Ge.ReadINIfile(db, "DatiDitta", "AltroInt", "")

    End Sub

    Private Sub AggiornaAnteprima_Click(sender As Object, e As EventArgs) Handles AggiornaAnteprima.Click

        ' The preview is passed False, so CreaBmp paints a PeachPuff background and puts the
        ' bitmap in P1 without touching the file.
        CreaBmp(False, DbDitta.DirDittaCorrente, DatiDittaInt.Value, PivaInt.Value, CodFiscInt.Value, AltroInt.Value)
    End Sub

    Private Sub PSalvaIntestazDocumenti_Click(sender As Object, e As EventArgs) Handles PSalvaIntestazDocumenti.Click
        Dim msg = ""
        msg = msg & "Conferma modifica intestazione documenti emessi"
        msg = msg & vbLf & "Attenzione il file IntestazioneDocumenti.jpg verrà sovrascritto"
        ' DefaultButton2 makes No the default, so pressing Enter does not overwrite the file.
        If MsgBox(msg, MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
        ' The image is saved before the INI values are written. If Bmp.Save throws, the handler
        ' ends before any field is stored.
        CreaBmp(True, DbDitta.DirDittaCorrente, DatiDittaInt.Value, PivaInt.Value, CodFiscInt.Value, AltroInt.Value)
        Ge.WriteINIfile(db, "DatiDitta", "DatiDittaInt", DatiDittaInt.Value.ToString)
        Ge.WriteINIfile(db, "DatiDitta", "PivaInt", PivaInt.Value.ToString)
        Ge.WriteINIfile(db, "DatiDitta", "CodFiscInt", CodFiscInt.Value.ToString)
        Ge.WriteINIfile(db, "DatiDitta", "AltroInt", AltroInt.Value)

        MsgBox("intestazione documenti modificata", MsgBoxStyle.Information)

    End Sub

    ''' <summary>
    ''' Renders the header text onto a fixed 2000x452 canvas. With Salva = False the result goes to
    ''' P1 as a preview; with True it is written as JPEG over IntestazioneDocumenti.jpg in
    ''' CartellaDellaDitta.
    ''' </summary>
    Private Sub CreaBmp(ByVal Salva As Boolean, ByVal CartellaDellaDitta As String, ByVal DatiDitta As String, ByVal Piva As String, ByVal CodFisc As String, ByVal Altro As String)
        Dim w, h As Integer

        w = 2000
        h = 452

        Dim Bmp = New Bitmap(w, h)
        Dim Gfx As Graphics = Graphics.FromImage(Bmp)
        Gfx.PixelOffsetMode = PixelOffsetMode.HighQuality
        Gfx.TextRenderingHint = TextRenderingHint.AntiAlias

        Dim TESTO As String, Testo1 As String, Testo2 As String
        ' The P.IVA and Cod.Fisc. lines are always appended to DatiDitta, so with a one-line
        ' DatiDitta all three lines go into Testo1 and are drawn at the large size.
        TESTO = DatiDitta & vbNewLine & "P.IVA " & Piva & vbNewLine & "Cod.Fisc. " & CodFisc
        ' A break in DatiDitta splits the header. The first line goes large at the top, and the
        ' rest plus P.IVA and Cod.Fisc. goes smaller below it. The split is at the first LF, so a
        ' CR+LF break (Windows) and an LF-only one (Mono's multi-line TextBox) give the same lines:
        ' with "Ditta" CRLF "Via 1", Testo1 is "Ditta" and Testo2 starts at "Via 1".
        If DatiDitta.Contains(vbLf) Then
            Testo1 = Mid(TESTO, 1, InStr(TESTO, vbLf) - 1).TrimEnd(ControlChars.Cr)
            ' Mid with length 999 takes everything after the first LF, up to 999 characters, which
            ' covers the rest of a normal header.
            Testo2 = Mid(TESTO, InStr(TESTO, vbLf) + 1, 999)
        Else
            Testo1 = TESTO
            Testo2 = ""
        End If

        If Salva = False Then
            ' The preview background differs from the white one used for saving, so the user can
            ' tell an unsaved preview from the stored image.
            Gfx.Clear(Color.PeachPuff)
        Else
            Gfx.Clear(Color.White)
        End If

        ' Testo1 starts at y 70 in 30pt, and the smaller block starts at y 150. The rectangles
        ' keep the left text within x 20..1020 and put Altro in a column from x 1150, where it
        ' wraps by itself.
        Gfx.DrawString(Testo1, New Font("Verdana", 30), Brushes.Black, 20, 70)
        Gfx.DrawString(Testo2, New Font("Verdana", 24), Brushes.Black, New Rectangle(20, 150, 1000, 2000))
        Gfx.DrawString(Altro, New Font("Verdana", 24), Brushes.Black, New Rectangle(1150, 150, 1000, 2000))

        If Salva = False Then
            ' The bitmap stays referenced by P1 and is not disposed here. Only the Graphics object
            ' is released below.
            P1.Image = Bmp
            P1.Refresh()
        Else
            Dim P = CartellaDellaDitta & "\IntestazioneDocumenti.jpg"
            ' Bmp.Save overwrites any existing file at that path, which is why the save handler
            ' asks for confirmation first.
            Bmp.Save(P, ImageFormat.Jpeg)
        End If

        Gfx.Dispose()


    End Sub

    ''' <summary>
    ''' Each of these four key-release handlers rebuilds the preview by clicking AggiornaAnteprima,
    ''' so P1 follows every keystroke.
    ''' </summary>
    Private Sub DatiDittaInt_zKeyUp(sender As Object, e As EventArgs) Handles DatiDittaInt.zKeyUp
        Me.AggiornaAnteprima.PerformClick()
    End Sub

    Private Sub AltroInt_zKeyUp(sender As Object, e As EventArgs) Handles AltroInt.zKeyUp
        Me.AggiornaAnteprima.PerformClick()
    End Sub

    Private Sub PivaInt_zKeyUp(sender As Object, e As EventArgs) Handles PivaInt.zKeyUp
        Me.AggiornaAnteprima.PerformClick()
    End Sub

    Private Sub CodFiscInt_zKeyUp(sender As Object, e As EventArgs) Handles CodFiscInt.zKeyUp
        Me.AggiornaAnteprima.PerformClick()
    End Sub

    ''' <summary>
    ''' Sets up the database-image page. The grid is reloaded, the detail tabs are hidden until a
    ''' row is chosen, and the XX fields are filled from the plain DatiDitta keys.
    ''' </summary>
    Private Sub InitIntestazDocumentiNuovo()
        Me.TabControlImmagini.Visible = False
        pRefreshGrigliaImm_Click(Nothing, Nothing)
        Me.DatiDittaIntXX.Value = Ge.ReadINIfile(db, "DatiDitta", "DatiDitta", "")
        ' Unlike the file-based loader, "IT " is always prefixed here, whatever the stored piva
        ' value holds.
        Me.PivaIntXX.Value = "IT " & Ge.ReadINIfile(db, "DatiDitta", "piva", "")
        Me.CodFiscIntXX.Value = Ge.ReadINIfile(db, "DatiDitta", "codfisc", "")
        Me.AltroIntXX.Value = Ge.ReadINIfile(db, "DatiDitta", "Altro", "")

    End Sub
    Private Sub pRefreshGrigliaImm_Click(sender As Object, e As EventArgs) Handles pRefreshGrigliaImm.Click
        ' The grid shows only header images, meaning rows whose tipofile is 'INTE'.
        GrigliaImm.ZRecordSource = "Select TipoFile, NomeFile,PathCompleto, id From ByteFiles where tipofile='INTE'"
        GrigliaImm.McRefresh1(False)
        ' After a refresh no row is selected, so the detail tabs are hidden until
        ' GrigliaImm_TrovatoClick shows them again.
        Me.TabControlImmagini.Visible = False

    End Sub


    Private Sub pInserisciNuovaImm_Click(sender As Object, e As EventArgs) Handles pInserisciNuovaImm.Click
        If Not Me.ByteFilesImmaginiNelDb.Value Then
            MsgBox("Per inserire le immagini nel data base bisogna impostare la spunta nella casella 'ByteFilesImmaginiNelDb' ", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim Ris As New MdbSQL.Recordset
        ' An empty Path means the user cancelled the file dialog, and nothing is stored.
        Dim Path = Ge.SfogliaFile("", "", "jpg", True, "")
        Dim nomefile As String
        Dim IdInserito As Long
        Dim X As Byte()
        If Path <> "" Then

            nomefile = IO.Path.GetFileName(Path)
            ' The existence check matches on file name alone. Choosing a file with a name already
            ' stored leads to the replace branch instead of adding a duplicate row.
            Dim esiste = db.Esiste("ByteFiles", "nomefile", nomefile)
            If Not esiste Then


                Ris.Open(db, "select * from ByteFiles where " & Ge.Cw("tipofile", "=", "INTE"), False, "", Nothing, False, False, Nothing, 30)
                Ris.AddNew()
                Ris.Field("TipofILE").Value = "INTE"
                Ris.Field("NomeFILE").Value = nomefile
                Ris.Field("PathCompleto").Value = Path

                X = File.ReadAllBytes(Path)
                Ris.Field("ByteX").Value = X
                ' The value returned by Update is kept as the new row's ID, so the record just
                ' added can be shown below.
                IdInserito = Ris.Update

                Ris.Dispose()
            Else
                Dim risposta = MsgBox("Un file denominato " & nomefile & " è già caricato" & vbNewLine & "lo sostituisco?", MsgBoxStyle.YesNo)
                If risposta = MsgBoxResult.No Then Exit Sub
                ' The replace branch reopens the 'INTE' row with the same name and overwrites its
                ' path and bytes in place, keeping its ID.
                Ris.Open(db, "select * from ByteFiles where " & Ge.Cw("tipofile", "=", "INTE") & " and " & Ge.Cw("nomefile", nomefile), False, "", Nothing, False, False, Nothing, 30)
                Ris.Edit()
                Ris.Field("NomeFILE").Value = IO.Path.GetFileName(Path)
                Ris.Field("PathCompleto").Value = Path
                X = File.ReadAllBytes(Path)
                Ris.Field("ByteX").Value = X
                GrigliaImm_TrovatoClick(Ris.Field("ID").Value)
                IdInserito = Ris.Field("ID").Value
                Ris.Update()
                Ris.Dispose()


            End If

            ' Shows the stored image and its labels, then reloads the grid so a new name appears
            ' in the list.
            GrigliaImm_TrovatoClick(IdInserito)
            pRefreshGrigliaImm_Click(Nothing, Nothing)

        End If


    End Sub

    Private Sub GrigliaImm_Trovato(ID As Long) Handles GrigliaImm.Trovato
    End Sub

    ''' <summary>
    ''' Loads the ByteFiles row with this ID and decodes its bytes into P2. It shows the Tab0 panel
    ''' and puts the ID, name and path into the labels that the download and delete handlers read
    ''' back.
    ''' </summary>
    Private Sub GrigliaImm_TrovatoClick(ID As Long) Handles GrigliaImm.TrovatoClick


        Dim Ris As New MdbSQL.Recordset
        Ris.Open(db, "Select * from ByteFiles where " & Ge.Cw("ID", "=", ID), False, "", Nothing, False, False, Nothing, 30)

        ' If the ID has no row, the handler warns and returns, leaving the labels and image as
        ' they were.
        If Ris.NoMatch Then
            MsgBox("Non trovo id " & ID.ToString, MsgBoxStyle.Critical)
            Ris.Dispose()
            Exit Sub
        End If
        Dim X = CType(Ris.Field("Bytex").Value, Byte())
        Try

            ' The stream is left open because Image.FromStream needs its source stream for as long
            ' as the image is in use.
            Dim _MemoryStream As New System.IO.MemoryStream(X)

            P2.SizeMode = PictureBoxSizeMode.Zoom
            P2.Image = Image.FromStream(_MemoryStream)
            P2.Refresh()
        Catch ex As Exception
            ' Bytes that are not a readable image only show the error. The labels below are still
            ' filled, so the record can still be downloaded or deleted.
            MsgBox(ex.Message)
        End Try


        Me.TabControlImmagini.Visible = True
        Me.TabControlImmagini.SelectedTab = Tab0

        Me.LabelID.Text = ID.ToString
        Me.LabelNomeFile.Text = Ris.Field("NomeFile").Value
        Me.LabelPathCompleto.Text = Ris.Field("PathCompleto").Value
        Ris.Dispose()

    End Sub

    ''' <summary>
    ''' Builds a new header from the XX fields in P3 and switches to Tab1, where
    ''' pSalvaImmagineSemplice can store it.
    ''' </summary>
    Private Sub pCreaImm_Click(sender As Object, e As EventArgs) Handles pCreaImm.Click
        If Not Me.ByteFilesImmaginiNelDb.Value Then
            MsgBox("Per inserire le immagini nel data base bisogna impostare la spunta nella casella 'ByteFilesImmaginiNelDb' ", MsgBoxStyle.Information)
            Exit Sub
        End If
        Me.CreaBmpP3()
        Me.TabControlImmagini.Visible = True
        Me.TabControlImmagini.SelectedTab = Tab1


    End Sub

    Private Sub pScaricaImmagine_Click(sender As Object, e As EventArgs) Handles pScaricaImmagine.Click
        Dim Ris As New MdbSQL.Recordset
        Dim ID As Long
        ' The record to export is the one last shown by GrigliaImm_TrovatoClick. Val turns an
        ' empty label into 0.
        ID = Val(Me.LabelID.Text)
        Ris.Open(db, "Select * from ByteFiles where " & Ge.Cw("ID", "=", ID), False, "", Nothing, False, False, Nothing, 30)

        If Ris.NoMatch Then
            MsgBox("Non trovo id " & Me.LabelID.Text, MsgBoxStyle.Critical)
            Ris.Dispose()
            Exit Sub
        End If

        Dim DirRipartenza As String
        Dim X As Byte()
        ' The loop repeats the folder choice until the write succeeds or the user cancels. A
        ' failed write goes back to the folder dialog, starting from the directory of the stored
        ' path.
        Do
            DirRipartenza = ""
            If Ris.Field("PathCompleto").Value <> "" Then

                DirRipartenza = IO.Path.GetDirectoryName(Ris.Field("PathCompleto").Value)
            End If
            ' SfogliaCartelle returning an empty string is taken as a cancel, and the handler ends
            ' without writing.
            DirRipartenza = Ge.SfogliaCartelle(DirRipartenza, "")
            If DirRipartenza = "" Then
                Ris.Dispose()
                Exit Sub
            End If
            ' The target keeps the stored file name inside the chosen folder. For example, folder
            ' C:\Temp and name logo.jpg give C:\Temp\logo.jpg.
            Ris.Field("PathCompleto").Value = DirRipartenza & "\" & Ris.Field("NomeFile").Value
            If IO.File.Exists(Ris.Field("PathCompleto").Value) Then
                Dim risposta = MsgBox("Il file " & Ris.Field("PathCompleto").Value.ToString & vbCrLf & " esiste già" & vbCrLf & vbCrLf & "sostituisco ?", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo + MsgBoxStyle.Question)
                ' Any answer other than Yes to the overwrite prompt ends the handler, with No as
                ' the default button.
                If risposta <> MsgBoxResult.Yes Then
                    Ris.Dispose()
                    Exit Sub
                End If

            End If

            X = CType(Ris.Field("Bytex").Value, Byte())
            Try
                System.IO.File.WriteAllBytes(Ris.Field("PathCompleto").Value, X)
                MsgBox("Immagine scaricata nel path " & vbNewLine & Ris.Field("PathCompleto").Value & vbNewLine & vbNewLine & "ora è possibile modificarla liberamente con una applicazione tipo Paint", MsgBoxStyle.Information)
                Exit Do
            Catch ex As Exception
                MsgBox(ex.Message & vbNewLine & "(Il percorso potrebbe non essere disponibile)", MsgBoxStyle.Exclamation)
                Continue Do
            End Try
        Loop

        Ris.Dispose()
        pRefreshGrigliaImm_Click(Nothing, Nothing)

    End Sub

    Private Sub pEliminaImmagine_Click(sender As Object, e As EventArgs) Handles pEliminaImmagine.Click

        ' An image is kept while any TipiFatture row names it as ImmagineIntestazione.
        Dim esiste = db.Esiste("TipiFatture", "ImmagineIntestazione", Me.LabelNomeFile.Text)
        If esiste Then
            MsgBox("Impossibile eliminare l'immagine in quanto è collegata a tipi documento", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' The comparison uses UCase on both sides, so the statement-of-account image matches
        ' regardless of letter case.
        If UCase(Ge.ReadINIfile(db, "ImpostazioniVarie", "EcImmagineIntestazione", "")) = UCase(Me.LabelNomeFile.Text) Then
            MsgBox("Impossibile eliminare l'immagine in quanto è collegata a: 'estratto conto'", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim msg = "Conferma eliminazione ?"
        Dim risposta = MsgBox(msg, MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
        If risposta = MsgBoxResult.No Then Exit Sub
        Dim ID As Long
        ID = Val(Me.LabelID.Text)
        ' The row is removed by the ID shown in LabelID. The detail tabs are then hidden, since
        ' that record no longer exists.
        db.Delete("ByteFiles", "Id", ID)
        pRefreshGrigliaImm_Click(Nothing, Nothing)
        Me.TabControlImmagini.Visible = False

    End Sub

    ''' <summary>
    ''' Each of these four key-release handlers redraws P3 from the XX fields on every keystroke.
    ''' </summary>
    Private Sub DatiDittaIntXX_zKeyUp(sender As Object, e As EventArgs) Handles DatiDittaIntXX.zKeyUp
        Me.CreaBmpP3()
    End Sub

    Private Sub PivaIntXX_zKeyUp(sender As Object, e As EventArgs) Handles PivaIntXX.zKeyUp
        Me.CreaBmpP3()
    End Sub

    Private Sub CodFiscIntXX_zKeyUp(sender As Object, e As EventArgs) Handles CodFiscIntXX.zKeyUp
        Me.CreaBmpP3()
    End Sub

    Private Sub AltroIntXX_zKeyUp(sender As Object, e As EventArgs) Handles AltroIntXX.zKeyUp
        Me.CreaBmpP3()
    End Sub
    ''' <summary>
    ''' Uses the same layout and line split as CreaBmp, but reads the XX fields and never clears the
    ''' canvas. A new Bitmap starts fully transparent, so only the text is opaque.
    ''' </summary>
    Private Sub CreaBmpP3()
        Dim w, h As Integer

        w = 2000
        h = 452

        Dim Bmp = New Bitmap(w, h)
        Dim Gfx As Graphics = Graphics.FromImage(Bmp)
        Gfx.PixelOffsetMode = PixelOffsetMode.HighQuality
        Gfx.TextRenderingHint = TextRenderingHint.AntiAlias

        Dim TESTO As String, Testo1 As String, Testo2 As String
        TESTO = Me.DatiDittaIntXX.Value & vbNewLine & "P.IVA " & Me.PivaIntXX.Value & vbNewLine & "Cod.Fisc. " & Me.CodFiscIntXX.Value
        If Me.DatiDittaIntXX.Value.Contains(ControlChars.Lf) Then
            Testo1 = Mid(TESTO, 1, InStr(TESTO, vbLf) - 1).TrimEnd(ControlChars.Cr)
            Testo2 = Mid(TESTO, InStr(TESTO, vbLf) + 1, 999)
        Else
            Testo1 = TESTO
            Testo2 = ""
        End If


        Gfx.DrawString(Testo1, New Font("Verdana", 30), Brushes.Black, 20, 70)
        Gfx.DrawString(Testo2, New Font("Verdana", 24), Brushes.Black, New Rectangle(20, 150, 1000, 2000))
        Gfx.DrawString(Me.AltroIntXX.Value, New Font("Verdana", 24), Brushes.Black, New Rectangle(1150, 150, 1000, 2000))


        Me.P3.Image = Bmp
        Me.P3.Refresh()

        Gfx.Dispose()

    End Sub


    ''' <summary>
    ''' Stores the P3 image as a new 'INTE' row under the first name not already taken in ByteFiles.
    ''' </summary>
    Private Sub pSalvaImmagineSemplice_Click(sender As Object, e As EventArgs) Handles pSalvaImmagineSemplice.Click
        If Not Me.ByteFilesImmaginiNelDb.Value Then
            MsgBox("Per inserire le immagini nel data base bisogna impostare la spunta nella casella 'ByteFilesImmaginiNelDb' ", MsgBoxStyle.Information)
            Exit Sub
        End If


        Dim Ris As New MdbSQL.Recordset
        Dim path = ""
        Dim nomefile = "IntestazioneDocumenti"
        Dim IdInserito As Long
        Dim esiste As Boolean
        Do
            ' Each clash appends "1" to the name, giving IntestazioneDocumenti.jpg, then
            ' IntestazioneDocumenti1.jpg, then IntestazioneDocumenti11.jpg, and so on.
            esiste = db.Esiste("ByteFiles", "nomefile", nomefile & ".jpg")
            If Not esiste Then
                Ris.Open(db, "select * from ByteFiles where " & Ge.Cw("tipofile", "=", "INTE"), False, "", Nothing, False, False, Nothing, 30)
                Ris.AddNew()
                Ris.Field("TipofILE").Value = "INTE"
                Ris.Field("NomeFILE").Value = nomefile & ".jpg"
                ' path is always empty here, because the image comes from P3 and not from a file
                ' on disk.
                Ris.Field("PathCompleto").Value = path
                Dim X As Byte()
                X = ImageToByte(Me.P3.Image)
                Ris.Field("ByteX").Value = X
                IdInserito = Ris.Update
                Ris.Dispose()
                GrigliaImm_TrovatoClick(IdInserito)
                Exit Do
            End If
            nomefile = nomefile & "1"
        Loop

        ' The new row was already shown inside the loop, so this second call reloads the same ID
        ' before the grid refresh.
        GrigliaImm_TrovatoClick(IdInserito)
        pRefreshGrigliaImm_Click(Nothing, Nothing)
    End Sub

    Private Sub InitEliminazioneRegistrazioni()

    End Sub
    ''' <summary>
    ''' Erases every transaction of the current company after two checks: the company name typed
    ''' exactly, then a Yes on a prompt whose default button is No.
    ''' </summary>
    Private Sub PEliminaRegistrazioniContabili_Click(sender As Object, e As EventArgs) Handles PEliminaRegistrazioniContabili.Click
        Dim c, msg As String
        msg = "Eliminazione di tutte le registrazioni"
        msg = msg & vbLf & "SE SI VUOLE CONFERMARE DIGITARE '" & DbDitta.NomeDitta & "' nella casella sotto"
        c = InputBox(msg, "Conferma eliminazione di tutte le registrazioni contabil")
        If c <> DbDitta.NomeDitta Then
            MsgBox("Il nome ditta inserito è errato", MsgBoxStyle.Information)
            Exit Sub
        End If
        msg = "Sei SICURO di ELIMINARE DEFINITIVAMENTE TUTTE LE REGISTRAZIONI " & vbNewLine
        msg = msg & "(registrazioni contabili, ddt, fatture, ordini, movimentazione magazzino, scadenzario, cespiti, ecc. della ditta " & DbDitta.NomeDitta
        If MsgBox(msg, MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = vbYes Then
            Track("", DbDitta, Name & " > Premuto SI ad msgbox " & msg & "", Utility.OperazioneTracciatura.Altro)

            ' The connection is closed and reopened with different arguments for the wipe. If that
            ' reopen throws, nothing is deleted.
            db.mClose()
            Dim Aperto As Boolean = False
            Try
                db.Open(EN, DbDitta.StrConn, Start, Me, Nothing, True, False)
                Aperto = True
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            End Try
            If Aperto Then
                Me.Cursor = Cursors.WaitCursor
                ' The truncates and the per-year resets share one transaction, committed only
                ' after the loop over ANNI ends.
                db.TransactionBegin()
                db.Execute("Truncate Table ARTICOLI", True)
                db.Execute("Truncate Table MOVIVA", True)
                db.Execute("Truncate Table MOVIMENTI", True)
                db.Execute("Truncate Table SCADENZE", True)
                db.Execute("Truncate Table PAGAMENTI", True)
                db.Execute("Truncate Table FATTURE", True)
                db.Execute("Truncate Table FATTURE_R", True)
                db.Execute("Truncate Table DATEINCASSO", True)
                db.Execute("Truncate Table LIQIVA", True)
                db.Execute("Truncate Table MovCesp_r", True)
                db.Execute("Truncate Table FattureXmlInviate", True)
                db.Execute("Truncate Table FattureXmlPassive", True)
                Dim risanni As New Recordset
                risanni.Open(db, "SELECT * FROM ANNI", False, "", Nothing, False, False, Nothing, 30)
                ' For each year, the definitive VAT settlement is removed, UltDataLibro is reset
                ' to Ge.Dt010180 and UltPagLibro to 0.
                Do Until risanni.NoMatch
                    EliminaLiquidazioneDefinitiva(True, risanni.Field("ANNO").Value, "", db)
                    db.Execute("update anni set " & Ge.Cw("UltDataLibro", "=", Ge.Dt010180) & " where " & Ge.Cw("anno", "=", risanni.Field("ANNO").Value), True)
                    db.Execute("update anni set " & Ge.Cw("UltPagLibro", "=", 0) & " where " & Ge.Cw("anno", "=", risanni.Field("ANNO").Value), True)
                    risanni.MoveNext()
                Loop
                risanni.Dispose()
                db.TransactionCommit()
                Me.Cursor = Cursors.Default
                MsgBox("Eliminate tutte le registrazioni", MsgBoxStyle.OkOnly)
                Track("", DbDitta, Name & " > FEliminate tutte le registrazioni", Utility.OperazioneTracciatura.Altro)
                db.mClose()
            End If
            ' The connection is reopened with the normal arguments whether or not the wipe ran, so
            ' the form keeps a usable db afterwards.
            db.Open(EN, DbDitta.StrConn, Start, Me, Nothing, False, False)
        End If

    End Sub
End Class
