' Edits a causal code record (table CausaliArt) together with its movement rows (CausaliArt_r)
' inside one database transaction. The first tab picks or searches a code; PNuovo or PApri calls
' SettaDati, which begins the transaction, opens the header table TaInte and the row table
' TaRigheMov, and loads them into the controls. Rows are edited in FrameRigaMov, and every row
' save or delete recomputes the totals with Tot. Leaving the data tab through the first tab rolls
' the transaction back and resets the screen with VideataIniziale.
Option Explicit On

Imports Microsoft.VisualBasic.Strings
Imports System.Math
Imports Wincoge
Imports BrariZa

Partial Public Class zCausaliArticoli
    Inherits System.Windows.Forms.Form


    'MEMO:PER LE DATE USARE Clng(New Date(AnnoModificaDati, mese , 1).fine, mese , 1).tounivtime()) 
    Public Sub init()
        ' The static flag makes init run once per form instance, so a second call does not reopen
        ' the database.
        Static Inizializzato As Boolean
        If Inizializzato Then Exit Sub
        Inizializzato = True

        db.Open(EN, DbDitta.StrConn, Start, Me, Nothing, False, False)
        Ge.SettaDbSuTuttiGliRt(Me, db)


        ' Starts on the first tab with the other pages disabled and focus on PNuovo.
        VideataIniziale(1)


        Rt1.zRecordSource = "select * from ZCausaliArt"
        Rt1.zTitolo = "Ricerca CausaliArt"

        ' The results of the lookups in ScadenzeAP for the codes A and P are stored in the two
        ' controls.
        CauPagScadAttive.Value = db.RicTabN("ScadenzeAP", "causaleart", "cod", "A")
        CauPagScadPassive.Value = db.RicTabN("ScadenzeAP", "causaleart", "cod", "P")

        Rt1.zSt = New MpuRe2.Mpu()
    End Sub

    Private Sub zCausaliArticoli_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        McHelp1.zCaption = "clicca qui per istruzioni su " & Text
        init()
    End Sub

    Private Sub zCausaliArticoli_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Index 1 is the data-entry page. An Ok answer keeps the form open with the record still
        ' loaded; otherwise the tables are released before the connection closes.
        If TabControl1.SelectedIndex = 1 Then
            If MsgDocApertoX(TabInserimentoDati.zText, Me.Text) = MsgBoxResult.Ok Then
                e.Cancel = True
                Exit Sub
            Else
                TaInte.Dispose()
                TaRigheMov.Dispose()
            End If
        End If
        db.MClose()
    End Sub

    Private Sub TabControl1_AfterSwitchPages(ByVal sender As System.Object, ByVal e As BrariZa.McTab.AfterSwitchPagesEventArgs) Handles TabControl1.AfterSwitchPages
        ' Returning to the first tab while a record is open: Ok sends the user back to the entry
        ' page; otherwise the transaction begun in SettaDati is rolled back.
        If TabControl1.SelectedPage Is TabNuovoApri Then

            If MsgDocApertoX(TabInserimentoDati.zText, Me.Text) = MsgBoxResult.Ok Then
                TabControl1.SelectedPage = TabInserimentoDati
            Else
                TaInte.Dispose()
                TaRigheMov.Dispose()
                db.TransactionRollback()
                VideataIniziale(1)
            End If
        End If
    End Sub

    Sub VideataIniziale(ByVal SettaFocus As Integer)
        Dim i As Integer
        ' The loop starts at 1, so the page at index 0 stays enabled.
        For i = 1 To TabControl1.zPages.Count - 1
            TabControl1.zPages.Item(i).zEnabled = False
        Next
        TabControl1.SelectedPage = TabNuovoApri
        TabInserimentoDati.zText = ""
        ' Only 1 moves the focus; SettaDati passes 2 on its failure paths.
        If SettaFocus = 1 Then Me.PNuovo.Focus()
    End Sub

    Private Sub PNuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PNuovo.Click
        NuovoDoc = True
        Me.SettaDati()
    End Sub

    Private Sub PApri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PApri.Click
        ' Refuses to open the code when another user holds a lock on its row.
        If db.TestLockTabella("Select * from CausaliArt where " & Ge.Cw("COD", "=", Rt1.Value)) = True Then
            MsgBox("CAUSALE CONTABILE " + Rt1.Value + " già aperto da altro utente", MsgBoxStyle.Information)
            Exit Sub
        End If
        NuovoDoc = False
        SettaDati()
    End Sub

    Sub SettaDati(Optional ByVal Duplicazione As Boolean = False)
        ' Duplication needs an existing source record, so this combination is rejected before any
        ' transaction starts.
        If NuovoDoc = False And Duplicazione = True Then
            MsgBox("Err. NuovoDoc=False And Duplicazione =True ")
            Exit Sub
        End If
        ' Every early exit below disposes TaInte and rolls back this transaction.
        db.TransactionBegin()

        If NuovoDoc = True And Duplicazione = False Then
            ' The filter 1=0 opens an empty set with the table's columns, ready for AddNew.
            TaInte.Open(db, "Select * from CausaliArt where 1=0", False, "", Nothing, False, False, Nothing, 30)
            TaInte.AddNew()
            TabInserimentoDati.zText = " NUOVO : CAUSALE CONTABILE"
        Else
            ' Single quotes in the code are doubled so the literal stays valid SQL.
            TaInte.Open(db, "Select * from CausaliArt where cod='" & Replace(Convert.ToString(Rt1.Value), "'", "''") & "'", True, "", Nothing, False, False, Nothing, 30)
            If TaInte.NoMatch Then
                MsgBox("CAUSALE CONTABILE non esistente", MsgBoxStyle.Information)
                TaInte.Dispose()
                VideataIniziale(2)
                db.TransactionRollback()
                Exit Sub
            End If
            If Duplicazione = False Then
                ' A fixed record shows the message to everyone, but only when Ge.DaNoi is true
                ' does editing continue.
                If db.RicTabN(Tabe, "fisso", "cod", Rt1.Value) = True Then
                    MsgBox("Impossibile modificare CAUSALE CONTABILE fissa", MsgBoxStyle.Information)
                    If Ge.DaNoi = False Then
                        TaInte.Dispose()
                        VideataIniziale(2)
                        db.TransactionRollback()
                        Exit Sub
                    End If
                End If
                TabInserimentoDati.zText = " - MODIFICA CAUSALE CONTABILE " + Rt1.Value
            Else
                TabInserimentoDati.zText = " NUOVO da duplicazione : CAUSALE CONTABILE"
            End If
        End If
        TabInserimentoDati.zEnabled = True
        TabControl1.SelectedPage = TabInserimentoDati
        TabControlInserimentoDati.SelectedPage = TabDati1

        ' A duplicate uses an always-false filter, so the grid and row table start empty and the
        ' source rows are not copied.
        If Duplicazione = False Then
            WhereRighe = Ge.Cw("Cod", "=", TaInte.Field("Cod").Value)
        Else
            WhereRighe = " 1=2"
        End If
        GrigliaRigheMov.ZRecordSource = "SELECT * from zCausaliArt_r where " & WhereRighe
        GrigliaRigheMov.ZOrderBy = "POSI"
        GrigliaRigheMov.McRefresh1(False)

        TaRigheMov.Open(db, "select * from CausaliArt_r where " & WhereRighe & " order by posi", False, "", Nothing, False, False, Nothing, 30)

        'SE DA NOI SI VEDE IL FISSO
        TaInte.CaricaDati(Me)
        'sistemo il record
        If Duplicazione = True Then
            ' The source values are already in the controls, so the new record starts from them;
            ' Fisso is cleared so the copy is not fixed.
            TaInte.AddNew()
            Fisso.Value = False
        End If

        If Ge.DaNoi = False Then Fisso.Visible = False

        If Duplicazione = False Then
            ' A new record gets P as the default type on both sides, and automatic counter-entries
            ' are on.
            If NuovoDoc = True Then
                CfpD.Value = "P"
                CfpA.Value = "P"
                Ripete.Value = True
                Cod.Focus()
                ContropAutomatiche.Value = True
            Else
                ContropAutomatiche.Value = False
                PConferma.Focus()
            End If
        End If
        FrameRigaMov.Visible = False
        ContropAutomatiche.Enabled = True

    End Sub

    Private Sub TabControlInserimentoDati_Selecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs)
        ' Cancels selection of a disabled inner page.
        If e.TabPage.Enabled = False Then
            e.Cancel = True
        End If
    End Sub

    Private Sub CfpD_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles CfpD.Trovato
        CFPTrovato(CfpD.Value, ContoD, True)
    End Sub
    Private Sub CfpA_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles CfpA.Trovato
        CFPTrovato(CfpA.Value, ContoA, True)
    End Sub

    Private Sub AutoPrimaNota_zChange(ByVal Valore As Object, ByVal ValorePrec As Object) Handles AutoPrimaNota.zChange
        ' The automation panel is usable only while AutoPrimaNota is checked.
        If AutoPrimaNota.Value = True Then
            PanelAutomatismi.Enabled = True
        Else
            PanelAutomatismi.Enabled = False
        End If
    End Sub


    '######################################RIGHME MOV

    Private Sub pNuovaRigaMov_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PNuovaRigaMov.Click
        ' A new row opens only when RigaAperta returns 0.
        If RigaAperta(FrameRigaMov, TaRigheMov, "riga", True) = 0 Then
            FrameRigaMov.Visible = True
            ContropAutomatiche.Enabled = False
            NuovaRigaMov = True

            Dim cont As Integer = 1
            TaRigheMov.Refresh()
            Do Until TaRigheMov.NoMatch
                cont += 1
                TaRigheMov.MoveNext()
            Loop
            TaRigheMov.AddNew()

            TaRigheMov.CaricaDati(Me)

            ' The position is the highest Posi stored for this Cod plus 10; for example, rows at
            ' 10 and 20 give 30.
            Posi.Value = db.UltimoValore("CausaliArt_r", "Posi", New Object() {"Cod", TaInte.Field("Cod").Value}, False) + 10

            cfpR1.Value = "P"

            ContoR1.Value = ""


            ImpoAvere.Value = 0
            CfpControp.Value = "P"
            ContoControp.Value = ""

            ImpoDare.Enabled = True
            ImpoAvere.Enabled = True

            If ContoR1.Value = "" Then
                ContoR1.Focus()
            Else
                If ImpoDare.Enabled Then ImpoDare.Focus()
                If ImpoAvere.Enabled Then ImpoAvere.Focus()
            End If

            FrameRigaMov.zCaption = "Inserimento nuova riga"
        End If
    End Sub
    Private Sub SettaDatiRigaMov(Optional ByVal ID As Long = 0)
        If NuovaRigaMov Then
            TaRigheMov.Refresh()
            TaRigheMov.MoveLast()
            ' This path numbers the new row as the last row's Posi plus 1; for example, a last row
            ' at 30 gives 31.
            Dim Posix As Integer = TaRigheMov.Field("Posi").Value + 1
            TaRigheMov.AddNew()
            TaRigheMov.CaricaDati(Me)
            Posi.Value = Posix
        Else
            ' An existing row is located by its id and loaded into the controls.
            TaRigheMov.Find("id", ID)
            TaRigheMov.CaricaDati(Me)
            PConfermaRigaMov.Focus()
        End If
        FrameRigaMov.Visible = True
    End Sub
    Private Sub PConfermaRigaMov_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PConfermaRigaMov.Click
        ' The account is checked only for type P; a failed check leaves the row unsaved.
        If cfpR1.Value = "P" Then
            If EsisteConto(cfpR1.Value, ContoR1, db, Me, 0, 0, True) = False Then Exit Sub
        End If
        ' The entered Posi is compared with the row's current one; a duplicate aborts the save.
        If TaRigheMov.VerificaPosiDoppia(Posi.Value, TaRigheMov.Field("Posi").Value) Then Exit Sub

        ' Ties the row to the header's code before the control values are written and saved.
        TaRigheMov.Field("Cod").Value = TaInte.Field("Cod").Value


        TaRigheMov.AggiornaDati(Me)
        TaRigheMov.Update()

        ' After each save, counter-entries are regenerated, but only while the checkbox is
        ' visible.
        If ContropAutomatiche.Visible Then CreaContropAutomaticheNuovo(TaRigheMov, ContropAutomatiche.Value)

        GrigliaRigheMov.McRefresh1(False)

        FrameRigaMov.Visible = False
        ContropAutomatiche.Enabled = True
        Tot()

        PNuovaRigaMov.Focus()
    End Sub
    Private Sub pEliminaRigaMov_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pEliminaRigaMov.Click
        ' Deletes the current row, then follows the same regenerate, refresh and total steps as a
        ' confirm.
        TaRigheMov.Delete()
        If ContropAutomatiche.Visible Then CreaContropAutomaticheNuovo(TaRigheMov, ContropAutomatiche.Value)

        GrigliaRigheMov.McRefresh1(False)


        FrameRigaMov.Visible = False
        ContropAutomatiche.Enabled = True
        Tot()
    End Sub

    ''' <summary>
    ''' Scans every row from the start and sums both columns; Sbilancio is Dare minus Avere, so 100
    ''' and 70 give 30.
    ''' </summary>
    Public Sub Tot()
        TotDare.Value = 0
        TotAvere.Value = 0
        Sbilancio.Value = 0
        TaRigheMov.Refresh()
        Do Until TaRigheMov.NoMatch
            TotDare.Value = CType(TotDare.Value + TaRigheMov.Field("impodare").Value, Decimal)
            TotAvere.Value = CType(TotAvere.Value + TaRigheMov.Field("impoavere").Value, Decimal)
            TaRigheMov.MoveNext()
        Loop
        Sbilancio.Value = (Decimal.Subtract(TotDare.Value, TotAvere.Value))
    End Sub

    Private Sub ContropAutomatiche_zChange(ByVal Valore As Object, ByVal ValorePrec As Object) Handles ContropAutomatiche.zChange
        ' Turning automation on disables manual counter-entry editing and rebuilds the rows at
        ' once.
        If ContropAutomatiche.Value = True Then
            FrameControp.Enabled = False
            If ContropAutomatiche.Visible Then CreaContropAutomaticheNuovo(TaRigheMov, ContropAutomatiche.Value)

            GrigliaRigheMov.McRefresh1(False)

        Else
            FrameControp.Enabled = True
        End If

    End Sub

    Private Sub InserisciSbilancio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InserisciSbilancio.Click
        ' Puts the difference on the short side: Dare 100 and Avere 70 sets ImpoAvere to 30. Avere
        ' 100 and Dare 70 sets ImpoDare to 30. Equal totals change nothing.
        If Decimal.Subtract(TotDare.Value, TotAvere.Value) > 0 Then
            ImpoAvere.Value = (Decimal.Subtract(TotDare.Value, TotAvere.Value))
        End If
        If Decimal.Subtract(TotDare.Value, TotAvere.Value) < 0 Then
            ImpoDare.Value = Decimal.Multiply(Decimal.Subtract(TotDare.Value, TotAvere.Value), -1)
        End If

    End Sub

End Class
