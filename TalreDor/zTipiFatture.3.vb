' Maintains the rows of the TipiFatture table in a two-page form: a start page where a code is
' picked, and a data page where one row is created, opened or duplicated. Load runs init once to
' open the connection, fill the three image combos and read settings. PNuovo, PApri and pDuplica
' all lead to SettaDati, which begins a transaction and loads TaInte into the controls. Leaving
' the data page for the start page, or closing the form, asks for confirmation, then disposes
' TaInte; the page switch also rolls back and returns to the start view. NuovoDoc and TaInte are
' the state these handlers share.
Imports MdbSQL
Imports GeneralCls
Imports BrariZa
Partial Public Class zTipiFatture
    Inherits System.Windows.Forms.Form

    Private Sub zTipiFatture_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        McHelp1.zCaption = "clicca qui per istruzioni su " & Me.Text

        init()
    End Sub

    ''' <summary>
    ''' Guards init so that a second call, from Load or from outside, does not reopen the connection
    ''' or fill the combos again.
    ''' </summary>
    Dim Inizializzato As Boolean
    Public Sub init() '---------------------------------------------------------------------------------------
        If Inizializzato Then Exit Sub
        Inizializzato = True


        db.Open(EN, DbDitta.StrConn, Start, Me)

        Ge.SettaDbSuTuttiGliRt(Me, db)

        VideataIniziale(1)

        Rt1.zRecordSource = "select * from ZTipiFatture"

        ' Val gives 0 for a missing or non-numeric setting, so only a nonzero number switches the
        ' image list from disk files to rows of ByteFiles.
        ByteFilesImmaginiNelDb = Val(Ge.ReadINIfile(db, "Varie", "ByteFilesImmaginiNelDb")) <> 0

        ComboImmagini.Items.Clear()
        ' The blank first entry lets SettaDati fall back to "no image" when a saved name is not
        ' found.
        ComboImmagini.Items.Add("")
        If ByteFilesImmaginiNelDb = False Then
            Dim NomeDir As String
            NomeDir = DbDitta.DirDittaCorrente

            Dim files() As String = IO.Directory.GetFiles(NomeDir, "*.bmp")
            For Each sFile As String In files
                ' Keeps only the part after the last backslash and uppercases it, so items match
                ' the UCase comparison made in SettaDati.
                ComboImmagini.Items.Add(sFile.Remove(0, sFile.LastIndexOf("\") + 1).ToUpper)
            Next

            files = IO.Directory.GetFiles(NomeDir, "*.jpg")
            For Each sFile As String In files
                ComboImmagini.Items.Add(sFile.Remove(0, sFile.LastIndexOf("\") + 1).ToUpper)
            Next
        Else
            Dim TaByte As Recordset = New Recordset
            ' Database mode lists the NomeFILE of each ByteFiles row whose tipofile equals "INTE",
            ' in ID order.
            TaByte.Open(db, "select * from ByteFiles where " & Ge.Cw("tipofile", "=", "INTE") & " Order by ID")
            Do While TaByte.NoMatch = False
                ComboImmagini.Items.Add(TaByte("NomeFILE").Value.ToString.ToUpper)
                TaByte.MoveNext()
            Loop
            TaByte.Dispose()
        End If

        ComboImmagini2.Items.Clear()
        ComboImmagini2.Items.Add("")
        If ByteFilesImmaginiNelDb = False Then
            Dim NomeDir As String
            NomeDir = DbDitta.DirDittaCorrente

            Dim files() As String = IO.Directory.GetFiles(NomeDir, "*.bmp")
            For Each sFile As String In files
                ComboImmagini2.Items.Add(sFile.Remove(0, sFile.LastIndexOf("\") + 1).ToUpper)
            Next

            files = IO.Directory.GetFiles(NomeDir, "*.jpg")
            For Each sFile As String In files
                ComboImmagini2.Items.Add(sFile.Remove(0, sFile.LastIndexOf("\") + 1).ToUpper)
            Next
        Else
            Dim TaByte As Recordset = New Recordset
            TaByte.Open(db, "select * from ByteFiles where " & Ge.Cw("tipofile", "=", "INTE") & " Order by ID")
            Do While TaByte.NoMatch = False
                ComboImmagini2.Items.Add(TaByte("NomeFILE").Value.ToString.ToUpper)
                TaByte.MoveNext()
            Loop
            TaByte.Dispose()
        End If

        ComboImmagini3.Items.Clear()
        ComboImmagini3.Items.Add("")
        If ByteFilesImmaginiNelDb = False Then
            Dim NomeDir As String
            NomeDir = DbDitta.DirDittaCorrente

            Dim files() As String = IO.Directory.GetFiles(NomeDir, "*.bmp")
            For Each sFile As String In files
                ComboImmagini3.Items.Add(sFile.Remove(0, sFile.LastIndexOf("\") + 1).ToUpper)
            Next

            files = IO.Directory.GetFiles(NomeDir, "*.jpg")
            For Each sFile As String In files
                ComboImmagini3.Items.Add(sFile.Remove(0, sFile.LastIndexOf("\") + 1).ToUpper)
            Next
        Else
            Dim TaByte As Recordset = New Recordset
            TaByte.Open(db, "select * from ByteFiles where " & Ge.Cw("tipofile", "=", "INTE") & " Order by ID")
            Do While TaByte.NoMatch = False
                ComboImmagini3.Items.Add(TaByte("NomeFILE").Value.ToString.ToUpper)
                TaByte.MoveNext()
            Loop
            TaByte.Dispose()
        End If


        ' The Mag control stays usable only when the Magazzini setting is a nonzero number.
        Magazzini = Val(Ge.ReadINIfile(db, "Varie", "Magazzini")) <> 0
        If Magazzini = False Then
            Mag.Enabled = False
        End If

        Rt1.zSt = New MpuRe2.Mpu

        UtenteFunzioniPersonalizzate = Ge.ReadINIfile(db, "DatiDitta", "UtenteFunzioniPersonalizzate")

    End Sub

    Private Sub zTipiFatture_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Page index 1 is the data page; only there is a row open in TaInte, so only then is
        ' confirmation asked and TaInte disposed.
        If Me.TabControl1.SelectedIndex = 1 Then
            ' A result of 1 keeps the form open and the row untouched.
            If MsgDocApertoX(TabInserimentoDati.zText, Me.Text) = 1 Then
                e.Cancel = True
                Exit Sub
            End If
            TaInte.Dispose()
        End If

        db.mClose()
    End Sub


    Private Sub zTipiFatture_Shown(sender As System.Object, e As System.EventArgs) Handles Me.Shown

    End Sub

    Private Sub TabControl1_AfterSwitchPages(ByVal sender As Object, ByVal e As BrariZa.McTab.AfterSwitchPagesEventArgs) Handles TabControl1.AfterSwitchPages
        ' Returning to the start page drops the open row: unless the user answers 1, TaInte is
        ' disposed and the transaction begun in SettaDati is rolled back.
        If TabControl1.SelectedPage Is TabNuovoApri Then
            If MsgDocApertoX(TabInserimentoDati.zText, Me.Text) = 1 Then
                TabControl1.SelectedPage = TabInserimentoDati
                Exit Sub
            End If
            TaInte.Dispose()
            db.TransactionRollback()
            VideataIniziale(1)
        End If
    End Sub

    Public Sub VideataIniziale(ByVal SettaFocus As Integer) 'SettaFocus 0 NON setta il focus 1 setta il focus
        Dim i As Integer
        ' Starts at 1 so page 0, the start page, stays enabled while every later page is disabled
        ' until SettaDati enables the data page.
        For i = 1 To TabControl1.zPages.Count - 1
            TabControl1.zPages(i).zEnabled = False
        Next

        TabControl1.SelectedPage = TabNuovoApri
        TabInserimentoDati.zText = ""

        ' Only 1 moves focus; the error paths in SettaDati pass 2 to skip it.
        If SettaFocus = 1 Then
            PNuovo.Focus()
        End If
    End Sub

    Private Sub PNuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PNuovo.Click
        NuovoDoc = True
        SettaDati()
    End Sub

    Private Sub PApri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PApri.Click
        ' Refuses to open a code that TestLockTabella reports as in use, before any transaction
        ' starts.
        If db.TestLockTabella("Select * from TipiFatture where " & Ge.Cw("COD", "=", Rt1.Value)) Then
            MsgBox("Tipo documento per Fatture, ddt, ordini e movimentazione magazzino " + Rt1.Value + " già aperto da altro utente", vbInformation)
            Exit Sub
        End If
        NuovoDoc = False
        SettaDati()
    End Sub

    Private Sub pDuplica_Click(sender As System.Object, e As System.EventArgs) Handles pDuplica.Click
        If Rt1.Value = "" Then
            MsgBlu(Rt1, "Selezionare un tipo documento", Me)
            Exit Sub
        End If

        Dim Ris As String
        Do
            Ris = InputBox("Creazione di un nuovo Tipo documento per Fatture, ddt, ordini e movimentazione magazzino duplicando i dati del codice " + Rt1.Value + vbCrLf + vbCrLf + "Inserire un nuovo codice", "Duplicazione tipo documento", "")
            If Ris = "" Then Exit Sub
            Ris = Ris.ToUpper
            ' Checked after uppercasing: "ab12" becomes "AB12" and is accepted, "ABCDE" is
            ' rejected and the prompt repeats; an empty answer cancels.
            If Ris.Length <= 4 Then 'se è lungo <= 4 caratteri esce
                Exit Do
            Else
                MsgBox("Lunghezza massima codice 4 caratteri")
            End If
        Loop
        ' Stops before copying if the new code already exists in Tipifatture.
        If db.Esiste("Tipifatture", "COD", Ris) Then
            MsgBox("Codice " & Ris & " già esistente", vbExclamation)
            Exit Sub
        End If

        TaInte.Open(db, "Select * from TipiFatture where " & Ge.Cw("cod", "=", Rt1.Value))
        ' On success the new code goes into Rt1 and PApri is clicked, so the copy passes the same
        ' lock test and opens in edit mode.
        If TaInte.DuplicaRecord("Cod", Ris) Then
            TaInte.Dispose()
            Rt1.Value = Ris
            PApri.PerformClick()

        Else
            TaInte.Dispose()
        End If
    End Sub

    Public Sub SettaDati(Optional ByVal Duplicazione As Boolean = False)
        ' Duplication is only meaningful for a new row, so the combination NuovoDoc False with
        ' Duplicazione True is rejected before a transaction is begun.
        If NuovoDoc = False And Duplicazione Then
            MsgBox("Err. NuovoDoc=False And Duplicazione =True ")
            Exit Sub
        End If
        db.TransactionBegin()

        If NuovoDoc = True And Duplicazione = False Then
            ' The condition 1=0 returns no rows, giving an empty set with the table's columns to
            ' which AddNew appends the new row.
            TaInte.Open(db, "Select * from TipiFatture where 1=0")
            TaInte.AddNew()
            TabInserimentoDati.zText = " NUOVO : Tipo documento per Fatture, ddt, ordini e movimentazione magazzino"
            Riva.Enabled = True
        Else
            TaInte.Open(db, "Select * from TipiFatture where " & Ge.Cw("cod", "=", Rt1.Value), True)
            ' Every early exit below disposes TaInte, resets the view and rolls back, so no
            ' transaction stays open after a failed open.
            If TaInte.NoMatch Then
                MsgBox("Tipo documento per Fatture, ddt, ordini e movimentazione magazzino non esistente", vbInformation)
                TaInte.Dispose()
                VideataIniziale(2)
                db.TransactionRollback()
                Exit Sub
            Else
                If Duplicazione = False Then
                    ' A row flagged fisso cannot be edited; the message is still shown when
                    ' Ge.DaNoi() is True, but the row then opens anyway.
                    If db.RicTabN(Tabe, "fisso", "cod", Rt1.Value) = True Then
                        MsgBox("Impossibile modificare Tipo documento per Fatture, ddt, ordini e movimentazione magazzino fissa", vbInformation)
                        If Ge.DaNoi = False Then
                            TaInte.Dispose()
                            VideataIniziale(2)
                            db.TransactionRollback()
                            Exit Sub
                        End If
                    End If

                    TabInserimentoDati.zText = " - MODIFICA Tipo documento per Fatture, ddt, ordini e movimentazione magazzino " + Rt1.Value
                    ' Once any row in fatture uses this code as tipodoc, Riva is locked so
                    ' existing documents keep their link.
                    If db.Esiste("fatture", "tipodoc", TaInte("cod").Value) Then
                        Riva.Enabled = False
                    Else
                        Riva.Enabled = True
                    End If

                Else
                    TabInserimentoDati.zText = " NUOVO da duplicazione : Tipo documento per Fatture, ddt, ordini e movimentazione magazzino"
                End If
            End If
        End If

        TabInserimentoDati.zEnabled = True
        TabControl1.SelectedPage = TabInserimentoDati
        TabControlInserimentoDati.SelectedPage = TabDati1


        ' Values are loaded from the opened row first; for a duplication AddNew then starts the
        ' new row and Fisso is cleared for it.
        TaInte.CaricaDati(Me)
        If Duplicazione = True Then
            TaInte.AddNew()
            Fisso.Value = False
        End If

        ' An empty NotaVar is stored as "0".
        If NotaVar.Value = "" Then
            NotaVar.Value = "0"
        End If
        If Ge.DaNoi() = False Then Fisso.Visible = False

        If Duplicazione = False Then
            If NuovoDoc = True Then
                ' New rows start with 0 quantity decimals, 2 price decimals, 1 copy, Cfp "C" and
                ' CfpFatture "P"; opened rows only get C/P filled in when blank.
                DecQ.Value = 0
                DecP.Value = 2
                Copie.Value = 1
                Cfp.Value = "C"
                CfpFatture.Value = "P"
                Cod.Focus()
            Else
                If Cfp.Value = "" Then
                    Cfp.Value = "C"
                End If
                If CfpFatture.Value = "" Then
                    CfpFatture.Value = "P"
                End If
                PConferma.Focus()
            End If
        End If

        ' Setting index 0 first matters: if the saved name is not among the items the blank entry
        ' stays selected, the comparison differs and the missing image name is cleared. An empty
        ' saved name matches the blank entry and shows no message.
        ComboImmagini.SelectedIndex = 0
        ComboImmagini.SelectedItem = UCase(ImmagineIntestazione.Value)
        If ComboImmagini.SelectedItem <> UCase(ImmagineIntestazione.Value) Then
            MsgBox("ComboImmagini Non esiste più l'immagine " + ImmagineIntestazione.Value + " di intestazione", vbInformation)
            ImmagineIntestazione.Value = ""
        End If

        ComboImmagini2.SelectedIndex = 0
        ComboImmagini2.SelectedItem = UCase(ImmagineIntestazione2.Value)
        If ComboImmagini2.SelectedItem <> UCase(ImmagineIntestazione2.Value) Then
            MsgBox("ComboImmagini2 Non esiste più l'immagine " + ImmagineIntestazione2.Value + " di intestazione", vbInformation)
            ImmagineIntestazione2.Value = ""
        End If

        ComboImmagini3.SelectedIndex = 0
        ComboImmagini3.SelectedItem = UCase(ImmagineIntestazione3.Value)
        If ComboImmagini3.SelectedItem <> UCase(ImmagineIntestazione3.Value) Then
            MsgBox("ComboImmagini3 Non esiste più l'immagine " + ImmagineIntestazione3.Value + " di intestazione", vbInformation)
            ImmagineIntestazione3.Value = ""
        End If

        ' Frame6 is editable only while no Riva value is set; Riva_Trovato disables it once one is
        ' chosen.
        If Riva.Value = "" Then
            Frame6.Enabled = True
        Else
            Frame6.Enabled = False
        End If
    End Sub

    Private Sub TabControlInserimentoDati_Selecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs)
        ' Keeps disabled pages of TabControlInserimentoDati from being selected.
        If e.TabPage.Enabled = False Then
            e.Cancel = True
        End If
    End Sub

    Private Sub Riva_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles Riva.Trovato
        ' Only new rows copy cfp, CONTO, cfpFATTURE and ContropFatture from the chosen registriiva
        ' row, so opened rows keep their saved values; Frame6 is locked in both cases.
        If NuovoDoc = True Then
            Cfp.Value = db.RicTabN("registriiva", "cfp", "cod", Riva.Value)
            Conto.Value = db.RicTabN("registriiva", "CONTO", "cod", Riva.Value)
            CfpFatture.Value = db.RicTabN("registriiva", "cfpFATTURE", "cod", Riva.Value)
            ContropFatture.Value = db.RicTabN("registriiva", "ContropFatture", "cod", Riva.Value)
        End If
        Frame6.Enabled = False
    End Sub
End Class
