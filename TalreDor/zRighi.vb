' Maintains, year by year, the rows of the annual VAT declaration stored in Righi and their links
' to VAT codes stored in Righi_R. It can also delete or copy a whole year and build a flat listing
' for display. The form works in two steps. On the search page the user picks a year in AnnoX and
' then a row in Rt1, or asks for a new row; SettaDati then begins a database transaction, loads
' the header into TaInte and its links into TaRigheX, and switches to the edit page. That
' transaction stays open while the user edits, and it is ended by PConferma_Click (commit), by
' PElimina_Click (commit or rollback) or by going back to the search page (rollback). Links are
' edited one at a time in FrameRigaX, and the header cannot be saved or deleted while a link is
' still open there.
Imports System.Linq
Public Class zRighi
    ''' <summary>
    ''' Table name used for the lock, the existence checks and the lookups on header rows.
    ''' </summary>
    Const Tabe As String = "Righi"
    ''' <summary>
    ''' Label built in AnnoX_Trovato from the chosen year; it prefixes the messages and the
    ''' edit-page caption.
    ''' </summary>
    Dim Scritta As String
    ''' <summary>
    ''' Set by PNuovo_Click or PApri_Click just before SettaDati. It chooses between a blank AddNew
    ''' record and a loaded one, and in PElimina_Click it chooses between rollback and delete.
    ''' </summary>
    Dim NuovoDoc As Boolean = False
    ''' <summary>
    ''' Same role for link rows: it is read by SettaDatiRiga and by the duplicate check in
    ''' PConfermaRigaX_Click.
    ''' </summary>
    Dim NuovaRiga As Boolean = False
    Dim EN As New MdbSQL.Mengine
    Dim db As New MdbSQL.Mdb
    Dim Ge As New GeneralCls.GeneralCls
    ''' <summary>
    ''' TaInte holds the single header record being edited, and TaRigheX holds that header's links.
    ''' Both are opened in SettaDati and disposed when editing ends.
    ''' </summary>
    Dim TaInte As New MdbSQL.Recordset("TaInte")
    Dim TaRigheX As New MdbSQL.Recordset("TaRigheX")
    ''' <summary>
    ''' When False, the zLeave handlers put Cod, Descrizione, Note, Anno and Tipo back to their
    ''' previous values, which makes those fields read-only. It is set True both on load and by
    ''' pAbilita.
    ''' </summary>
    Dim ConsentiModifiche As Boolean = False
    Shared mylogger As Extensions.Logger = Utility.LOGGERINIT.myLogger
    Private Sub zRighi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        McHelp1.zCaption = "clicca qui per istruzioni su " & Me.Text
        pNuovo.Enabled = True
        PElimina.Visible = True
        PanelImpIva.Visible = True
        PanelFormula.Visible = True
        ConsentiModifiche = True
        ' The connection must be open before the controls and the grid receive db, and before any
        ' lookup below runs.
        db.Open(EN, FunzioniComuni.DbDitta.StrConn, My.Forms.Start, Me)
        Ge.SettaDbSuTuttiGliRt(Me, db)
        GrigliaRigheX.Db = db
        VideataIniziale(1)
        ' The default year is the last Anno in RIGHI. When that gives 0, the code falls back to
        ' the anni row whose predef is -1.
        AnnoX.Value = db.UltimoValore("RIGHI", "Anno")
        If AnnoX.Value = 0 Then
            AnnoX.Value = db.RicTabN("anni", "anno", "predef", -1)
        End If
    End Sub

    Private Sub zRighi_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Closing while the edit page (index 1) is active asks MsgDocApertoX first. A result of 1
        ' cancels the close; otherwise the recordsets are disposed. The connection is closed on
        ' every close that goes ahead.
        If TabControl1.SelectedIndex = 1 Then
            If FunzioniComuni.MsgDocApertoX(TabInserimentoDati.zText, Me.Text) = 1 Then
                e.Cancel = True
                Exit Sub
            Else
                TaInte.Dispose()
                TaRigheX.Dispose()
            End If
        End If
        db.mClose()
    End Sub
    '*****************************************************************************
    Private Sub TabControl1_AfterSwitchPages(ByVal sender As Object, ByVal e As BrariZa.McTab.AfterSwitchPagesEventArgs) _
       Handles TabControl1.AfterSwitchPages
        ' Going back to the search page either returns the user to editing (MsgDocApertoX = 1) or
        ' discards the edit. Discarding rolls back the transaction begun in SettaDati, so nothing
        ' typed is kept.
        If TabControl1.SelectedPage Is TabNuovoApri Then
            If FunzioniComuni.MsgDocApertoX(TabInserimentoDati.zText, Me.Text) = 1 Then
                TabControl1.SelectedPage = TabInserimentoDati
            Else
                TaInte.Dispose()
                TaRigheX.Dispose()
                db.TransactionRollback()
                VideataIniziale(1)
            End If
        End If
    End Sub
    '*****************************************************************************
    Sub VideataIniziale(ByVal SettaFocus As Integer)
        Dim nn As Integer
        ' Starts at 1 so that page 0, the search page, stays enabled while every later page is
        ' disabled.
        For nn = 1 To TabControl1.zPages.Count - 1
            TabControl1.zPages(nn).zEnabled = False
        Next
        TabControl1.SelectedPage = TabNuovoApri
        TabInserimentoDati.zText = ""
        If SettaFocus = 1 Then pNuovo.Focus()
    End Sub

    Private Sub pAbilita_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pAbilita.Click
        pNuovo.Enabled = True
        PElimina.Visible = True
        PanelImpIva.Visible = True
        PanelFormula.Visible = True
        ConsentiModifiche = True
    End Sub

    ''' <summary>
    ''' Runs when a year is found in AnnoX. It rebuilds Scritta and limits the Rt1 search to zRighi
    ''' rows of that year. Clearing Rt1 drops any row picked under the previous year.
    ''' </summary>
    Private Sub AnnoX_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles AnnoX.Trovato
        Scritta = "Rigo iva annuale " & AnnoX.Value.ToString

        Rt1.zRecordSource = "select * from ZRighi WHERE " & Ge.Cw("ANNO", "=", AnnoX.Value)

        Rt1.zTitolo = "Ricerca " & Scritta
        Rt1.Value = ""

        Select Case True
            Case True
                Me.Frame2.zCaption = "Funzioni automatiche per adeguare righi e collegamenti dichiarazione iva dell'anno " _
                    & AnnoX.Value.ToString

        End Select
    End Sub

    '*****************************************************************************
    '*****************************************************************************
    Private Sub PNuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pNuovo.Click
        NuovoDoc = True
        SettaDati()
    End Sub

    '*****************************************************************************
    '*****************************************************************************
    Private Sub PApri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pApri.Click
        ' A row that the lock test reports as held by another user is not opened. The check runs
        ' before SettaDati, so no transaction is begun in that case.
        If db.TestLockTabella("Select * from Righi where " & Ge.Cw("COD", "=", Rt1.Value) & " and " & Ge.Cw("ANNO", "=", AnnoX.Value)) = True Then
            MsgBox(Scritta & " " & Rt1.Value & " già aperto da altro utente", MsgBoxStyle.Information)
            Exit Sub
        End If
        NuovoDoc = False
        SettaDati()
    End Sub
    '*****************************************************************************
    '*****************************************************************************
    Sub SettaDati()
        ' The transaction begun here stays open through all header and link edits, and every path
        ' that leaves the edit page must commit or roll it back.
        db.TransactionBegin()
        If NuovoDoc = True Then
            ' The condition 1=0 returns no rows, giving an empty recordset with Righi's columns
            ' for AddNew to fill.
            TaInte.Open(db, "Select * from Righi where 1=0")
            TaInte.AddNew()
            TabInserimentoDati.zText = " NUOVO " & Scritta
        Else
            TaInte.Open(db, "Select * from Righi where " & Ge.Cw("COD", "=", Rt1.Value) & " and " & Ge.Cw("ANNO", "=", AnnoX.Value), True, , , , , , 30)
            ' When COD plus ANNO finds no row, the form goes back to the search page and the
            ' transaction just begun is rolled back.
            If TaInte.NoMatch = True Then
                MsgBox(Scritta & " non esistente", MsgBoxStyle.Information)
                TaInte.Dispose()
                VideataIniziale(2)
                db.TransactionRollback()
                Exit Sub
            End If
            If db.RicTabN(Tabe, "fisso", "cod", Rt1.Value, "ANNO", AnnoX.Value) = True Then
            End If
            TabInserimentoDati.zText = " MODIFICA " & Scritta & " " & Rt1.Value

        End If
        TabInserimentoDati.zEnabled = True
        TabControl1.SelectedPage = TabInserimentoDati
        TabControlInserimentoDati.SelectedPage = TabDati1
        ' The grid lists this header's links from zRighi_r for the chosen year, ordered by POSI.
        ' For a new header the filter uses the Cod of the freshly added record.
        GrigliaRigheX.ZRecordSource = "SELECT * from zRighi_r where " & Ge.Cw("Cod", "=", TaInte.Field("Cod").Value) & _
        " And " & Ge.Cw("ANNO", "=", AnnoX.Value)
        GrigliaRigheX.ZOrderBy = "POSI"
        GrigliaRigheX.McRefresh1()
        ' The editable copy of the same links is ordered by posi, so MoveLast in SettaDatiRiga
        ' lands on the highest position.
        TaRigheX.Open(db, "select * from Righi_R where " & Ge.Cw("Cod", "=", TaInte.Field("Cod").Value) & _
        " And " & Ge.Cw("ANNO", "=", AnnoX.Value) & " order by posi")
        TaInte.CaricaDati(Me)
        ' The Fisso control is shown only when Ge.DaNoi is true.
        If Not Ge.DaNoi Then
            Fisso.Visible = False
        End If

        ' A new header takes its year from AnnoX and puts focus on Cod; an existing one puts focus
        ' on the confirm button.
        If NuovoDoc = True Then
            Anno.Value = AnnoX.Value
            Cod.Focus()
        Else
            PConferma.Focus()
        End If
        FrameRigaX.Visible = False
    End Sub

    '*********************************************************************************************
    '*********************************************************************************************
    Private Sub pEliminaRighiEcollegamenti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
          Handles pEliminaRighiEcollegamenti.Click
        ' The default button is No. Both deletes run in one transaction, so the year's rows and
        ' links are removed together.
        If MsgBox("Conferma eliminazione righi e collegamenti relativi all' anno " & AnnoX.Value.ToString, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = vbNo Then Exit Sub
        Cursor = Cursors.WaitCursor
        db.TransactionBegin()
        db.Execute("delete from Righi where " & Ge.Cw("Anno", AnnoX.Value), True)
        db.Execute("delete from Righi_r where " & Ge.Cw("Anno", AnnoX.Value), True)
        db.TransactionCommit()
        Cursor = Cursors.Default
        MsgBox("Eliminazione righi e collegamenti relativi all' anno " & AnnoX.Value.ToString & " ESEGUITA", MsgBoxStyle.Information)
    End Sub
    '*********************************************************************************************
    '*********************************************************************************************
    Private Sub pDuplica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pDuplica.Click
        ' Copies the previous year onto the one chosen: if AnnoX is N, the rows and links of N-1
        ' are duplicated with Anno set to N.
        Dim AnnoPrec As Integer = AnnoX.Value - 1
        If MsgBox("Conferma duplicazione righi e collegamenti dall' anno " & (AnnoPrec).ToString & " sull'anno " & AnnoX.Value.ToString, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = vbNo Then Exit Sub
        ' All three preconditions are checked before any transaction begins: the source year
        ' exists in Anni, and the target year has no rows and no links. Because of this, a copy
        ' never mixes with data already there.
        If db.Esiste("Anni", "Anno", AnnoPrec) = False Then
            MsgBox("Impossibile procedere in quanto l'anno " & AnnoPrec.ToString & " non è stato esiste")

            Exit Sub
        End If
        If db.Esiste(Tabe, "Anno", AnnoX.Value) = True Then
            MsgBox("Impossibile procedere in quanto esistono già righi dell'anno " & AnnoX.Value.ToString)
            Exit Sub
        End If
        If db.Esiste("Righi_r", "Anno", AnnoX.Value) = True Then
            MsgBox("Impossibile procedere in quanto esistono già collegamenti dell'anno " & AnnoX.Value.ToString)
            Exit Sub
        End If


        Cursor = Cursors.WaitCursor
        db.TransactionBegin()
        Dim RS1 As New MdbSQL.Recordset
        ' RS1 is opened on the whole table only so new records can be appended, while Rs2 reads
        ' the source year ordered by COD.
        RS1.Open(db, "Select * from Righi")
        Dim Rs2 As New MdbSQL.Recordset
        Rs2.Open(db, "Select * from Righi where " & Ge.Cw("Anno", AnnoPrec) & " order by COD", , , , , True)
        ' Each source row is copied field by field with Anno replaced. Any column not assigned
        ' here is not carried over to the new row.
        Do While Not Rs2.NoMatch
            RS1.AddNew()
            RS1.Field("Anno").Value = AnnoX.Value
            RS1.Field("Cod").Value = Rs2.Field("Cod").Value
            RS1.Field("Tipo").Value = Rs2.Field("Tipo").Value
            RS1.Field("Descrizione").Value = Rs2.Field("Descrizione").Value
            RS1.Field("Note").Value = Rs2.Field("Note").Value
            RS1.Field("Formula").Value = Rs2.Field("Formula").Value
            RS1.Field("Fisso").Value = Rs2.Field("Fisso").Value
            RS1.Field("CkImponibile").Value = Rs2.Field("CkImponibile").Value
            RS1.Field("CkIva").Value = Rs2.Field("CkIva").Value
            RS1.Field("CkImponibileInd").Value = Rs2.Field("CkImponibileInd").Value
            RS1.Field("CkIvaInd").Value = Rs2.Field("CkIvaInd").Value
            RS1.Update()
            Rs2.MoveNext()
        Loop
        Rs2.Dispose()
        RS1.Dispose()

        ' Links are copied the same way, including Posi, so their order within each row is kept.
        Dim Rs3 As New MdbSQL.Recordset
        Rs3.Open(db, "Select * from Righi_r")
        Dim Rs4 As New MdbSQL.Recordset
        Rs4.Open(db, "Select * from Righi_R where " & Ge.Cw("Anno", AnnoPrec))
        Do While Not Rs4.NoMatch
            Rs3.AddNew()
            Rs3.Field("Anno").Value = AnnoX.Value
            Rs3.Field("TipoRiva").Value = Rs4.Field("TipoRiva").Value
            Rs3.Field("SplitPay").Value = Rs4.Field("SplitPay").Value
            Rs3.Field("Cod").Value = Rs4.Field("Cod").Value
            Rs3.Field("CodIva").Value = Rs4.Field("CodIva").Value
            Rs3.Field("Note").Value = Rs4.Field("Note").Value
            Rs3.Field("Fisso").Value = Rs4.Field("Fisso").Value
            Rs3.Field("Posi").Value = Rs4.Field("Posi").Value
            Rs3.Field("Num").Value = Rs4.Field("Num").Value
            Rs3.Update()
            Rs4.MoveNext()
        Loop
        Rs4.Dispose()
        Rs3.Dispose()

        ' A single commit covers both tables, so the rows and their links appear together.
        db.TransactionCommit()
        Cursor = Cursors.Default
        MsgBox("Duplicazione ESEGUITA", MsgBoxStyle.Information)
    End Sub

    '*****************************************************************************
    Private Sub TabControlInserimentoDati_AfterSwitchPages(ByVal sender As Object, _
        ByVal e As BrariZa.McTab.AfterSwitchPagesEventArgs) _
        Handles TabControlInserimentoDati.AfterSwitchPages
        ' While the inner tab control is disabled, any page switch is sent back to TabDati1.
        If sender.Enabled = False Then
            TabControlInserimentoDati.SelectedPage = TabDati1
        End If

    End Sub
    '*****************************************************************************
    Private Sub Tipo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tipo.LostFocus
        ' Only the empty value, Titolo, Formula and Flag are accepted. An invalid entry is
        ' replaced by the value stored in TaInte, and focus goes back to the field.
        Dim Val As Object = Tipo.Value
        If Not (Val = "" OrElse Val = "Titolo" OrElse Val = "Formula" OrElse Val = "Flag") Then
            MsgBox("Il tipo non può essere diverso da '' , 'Titolo' , 'Formula' o 'Flag'")
            Tipo.Value = TaInte.Field("tipo").Value
            Tipo.Focus()
        End If
    End Sub
    '*****************************************************************************
    Private Sub Rigo_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles Rigo.Trovato
        ' Appends the picked row code to Formula with the chosen sign. For example, Formula "+A",
        ' then picking B with "-", gives "+A-B". Any other answer, including a cancelled prompt,
        ' leaves Formula as it is.
        Dim newString As String
        newString = InputBox("selezionare +=somma -=sottrae ''=niente")
        If newString = "+" Then
            Formula.Value = Formula.Value & "+" & Rigo.Value
        ElseIf newString = "-" Then
            Formula.Value = Formula.Value & "-" & Rigo.Value
        End If
    End Sub
    ''' <summary>
    ''' Same guard in every zLeave handler below: without ConsentiModifiche the previous value is
    ''' put back, so edits to the field are discarded on leave.
    ''' </summary>
    Private Sub Cod_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles Cod.zLeave
        If ConsentiModifiche = False Then
            If Cod.Value <> ValorePrec Then Cod.Value = ValorePrec
        End If
    End Sub
    '*****************************************************************************
    Private Sub Descrizione_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles Descrizione.zLeave
        If ConsentiModifiche = False Then
            If Descrizione.Value <> ValorePrec Then Descrizione.Value = ValorePrec
        End If
    End Sub
    '*****************************************************************************
    '*****************************************************************************
    Private Sub Note_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles Note.zLeave
        If ConsentiModifiche = False Then
            If Note.Value <> ValorePrec Then Note.Value = ValorePrec
        End If
    End Sub
    '*****************************************************************************
    '*****************************************************************************
    Private Sub Anno_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles Anno.zLeave
        If ConsentiModifiche = False Then
            If Anno.Value <> ValorePrec Then Anno.Value = ValorePrec
        End If
    End Sub
    '*****************************************************************************
    '*****************************************************************************
    Private Sub Tipo_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles Tipo.zLeave
        If ConsentiModifiche = False Then
            If Tipo.Value <> ValorePrec Then Tipo.Value = ValorePrec
        End If
    End Sub
    '*********************************************************************************************
    '*********************************************************************************************
    Private Sub pNuovaRigaX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                   Handles PNuovaRigaX.Click
        ' Links can only be added to rows whose Tipo is empty.
        If Tipo.Value <> "" Then
            MsgBox("Sul tipo " & Tipo.Value & " non è cosentito inserire collegamenti")
            Exit Sub
        End If

        ' A nonzero result from RigaAperta stops a new link from being started.
        If FunzioniComuni.RigaAperta(FrameRigaX, TaRigheX, "Indirizzo") <> 0 Then Exit Sub

        FrameRigaX.Visible = True
        NuovaRiga = True
        SettaDatiRiga()
    End Sub
    '*********************************************************************************************
    Private Sub GrigliaRigheX_Trovato(ByVal ID As Long) Handles GrigliaRigheX.Trovato
        ' Opens the chosen grid link for editing by placing TaRigheX on its id; SettaDatiRiga
        ' repeats the Find with the same id.
        If FunzioniComuni.RigaAperta(FrameRigaX, TaRigheX, "Collegamento codice iva") <> 0 Then Exit Sub
        FrameRigaX.Visible = True
        NuovaRiga = False
        TaRigheX.Find("id", ID)
        SettaDatiRiga(ID)

    End Sub
    '*********************************************************************************************
    '*********************************************************************************************
    Private Sub SettaDatiRiga(Optional ByVal ID As Long = 0)
        ' For a new link, Refresh picks up links saved earlier, and MoveLast reaches the highest
        ' Posi because of the order by posi. The next position is that value plus 1: a last Posi
        ' of 4 gives 5. It is read before AddNew, which moves to the blank record.
        If NuovaRiga = True Then
            TaRigheX.Refresh()
            TaRigheX.MoveLast()
            Dim N As Integer = TaRigheX.Field("Posi").Value + 1

            TaRigheX.AddNew()
            TaRigheX.CaricaDati(Me)
            ' Posi is set after CaricaDati so that loading the blank record does not overwrite it.
            Posi.Value = N
            CodIva.Focus()
        Else
            TaRigheX.Find("id", ID)
            TaRigheX.CaricaDati(Me)
            PConfermaRigaX.Focus()
        End If
        FrameRigaX.Visible = True
    End Sub
    '*********************************************************************************************
    '*********************************************************************************************
    Private Sub PConfermaRigaX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PConfermaRigaX.Click
        ' The entered Posi is checked against the current record's Posi; a True result aborts the
        ' save.
        If TaRigheX.VerificaPosiDoppia(Posi.Value, TaRigheX.Field("posi").Value) = True Then Exit Sub

        ' The checks run in order: register type present, VAT code present, and the VAT code not
        ' flagged NoComunLiqIva in Codiciiva.
        If TipoRiva.Value = "" Then
            FunzioniComuni.MsgBlu(TipoRiva, "Inserire tipo registro iva", Me)
            Exit Sub
        End If
        If CodIva.Value = "" Then
            FunzioniComuni.MsgBlu(CodIva, "Inserire codice iva", Me)
            Exit Sub
        End If
        If db.RicTabN("Codiciiva", "NoComunLiqIva", "cod", CodIva.Value) = True Then
            FunzioniComuni.MsgBlu(CodIva, "Codice non collegabile in quanto iva escluso da LiPe e dichiarazione iva", Me)
            Exit Sub
        End If
        ' A link is identified by Cod, Anno, TipoRiva, SplitPay and CodIva. A new link is rejected
        ' if that combination already exists. An edited one is rejected only when the match sits
        ' at another Posi: editing Posi 3 with a match at 3 passes, while a match at 5 fails and
        ' CodIva is set back to the stored code.
        If NuovaRiga = True Then
            If db.Esiste("Righi_r", "Cod", TaInte.Field("Cod").Value, "ANNO", AnnoX.Value, "TipoRiva", TipoRiva.Value, "Splitpay", SplitPay.Value, "Codiva", CodIva.Value) = True Then
                FunzioniComuni.MsgBlu(CodIva, "Codice iva già inserito", Me)
                Exit Sub
            End If
        Else
            Dim NumRiga As Integer = db.RicTabN("Righi_r", "Posi", "Cod", TaInte.Field("Cod").Value, "Anno", AnnoX.Value, "TipoRiva", TipoRiva.Value, "Splitpay", SplitPay.Value, "Codiva", CodIva.Value)
            If NumRiga <> 0 Then
                If NumRiga <> TaRigheX.Field("Posi").Value Then
                    FunzioniComuni.MsgBlu(CodIva, "Codice iva già inserito", Me)
                    CodIva.Value = TaRigheX.Field("Codiva").Value
                    Exit Sub
                End If
            End If
        End If
        ' The key fields are forced from the open header and AnnoX, so the link always belongs to
        ' the header being edited.
        TaRigheX.Field("Cod").Value = TaInte.Field("Cod").Value
        TaRigheX.Field("ANNO").Value = AnnoX.Value
        TaRigheX.AggiornaDati(Me)
        ' Update returns the position that the grid then selects again after the refresh.
        Dim Pos As Long = TaRigheX.Update()
        GrigliaRigheX.McRefresh1()
        FrameRigaX.Visible = False
        GrigliaRigheX.Posiziona(Pos)
    End Sub

    '*********************************************************************************************
    '*********************************************************************************************
    Private Sub pEliminaRigax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
     Handles pEliminaRigaX.Click
        ' Removes whichever link is loaded in the frame. The delete is part of the open
        ' transaction and disappears if the edit is rolled back.
        TaRigheX.Delete()
        GrigliaRigheX.McRefresh1()
        FrameRigaX.Visible = False
    End Sub
    '*****************************************************************************
    Private Sub PConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PConferma.Click
        ' Saving the header is refused while a link frame is open or Cod is empty.
        If FunzioniComuni.RigaAperta(FrameRigaX, TaRigheX, "Collegamento codice iva") <> 0 Then Exit Sub
        If Cod.Value = "" Then FunzioniComuni.MsgBlu(Cod, "Inserire il codice", Me) : Exit Sub

        ' Righi stays locked across the duplicate check and the save, and both exit paths below
        ' release the lock.
        db.LockTabella(Tabe)
        ' The existence check runs only when Cod differs from the value held in TaInte, so saving
        ' an unchanged code does not collide with itself.
        If Cod.Value <> TaInte.Field("cod").Value Then
            If db.Esiste(Tabe, "cod", Cod.Value, "ANNO", Anno.Value) = True Then
                FunzioniComuni.MsgBlu(Cod, "E' stato inserito un codice già esistente", Me)
                db.UnLockTabella(Tabe)
                Exit Sub
            End If
        End If

        ' Links that point to the old code for this year are moved to the new code. This must run
        ' before AggiornaDati, while TaInte still holds the old code; when the code is unchanged
        ' it rewrites the same value.
        db.Execute("update Righi_R set " & Ge.Cw("Cod", "=", Cod.Value) & " where " & Ge.Cw("cod", TaInte.Field("cod").Value) & " and " & Ge.Cw("ANNO", "=", AnnoX.Value), True)
        TaInte.AggiornaDati(Me)
        TaInte.Update()
        TaRigheX.Dispose()
        FunzioniComuni.SettaNlDappertutto(db)
        ' The commit ends the transaction begun in SettaDati and includes every link change made
        ' during the edit.
        db.TransactionCommit()
        db.UnLockTabella(Tabe)
        TaInte.Dispose()
        MsgBox("Salvato " & Scritta & " " & Cod.Value, MsgBoxStyle.Information)
        ' Rt1 is cleared and then set to the saved code, leaving it on the row just saved.
        Rt1.Value = ""
        Rt1.Value = Cod.Value
        VideataIniziale(1)
    End Sub

    '*********************************************************************************************
    '*********************************************************************************************
    Private Sub PElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PElimina.Click
        If FunzioniComuni.RigaAperta(FrameRigaX, TaRigheX, "Collegamento codice iva") <> 0 Then Exit Sub
        ' For a stored header, a True result from IntegritaReferenziale blocks the delete. After
        ' confirmation, its links for the year are deleted and then the header, followed by a
        ' commit. For a new header nothing is stored yet, so a rollback discards it along with any
        ' links added.
        If NuovoDoc = False Then
            If IntegritaReferenziale(Anno.Value, TaInte.Field("cod").Value, db, True) = True Then Exit Sub
            If MsgBox("CONFERMA ELIMINAZIONE " & Scritta & " " & TaInte.Field("cod").Value & vbLf,
                      MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question) = vbNo Then Exit Sub
            db.Delete("Righi_R", "COD", TaInte.Field("Cod").Value, "ANNO", AnnoX.Value)
            TaInte.Delete()
            db.TransactionCommit()
        Else
            If MsgBox("Conferma eliminazione nuovo inserimento " & Scritta, MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question) = vbNo Then Exit Sub
            db.TransactionRollback()
        End If
        TaRigheX.Dispose()
        TaInte.Dispose()
        Rt1.Value = ""
        VideataIniziale(1)
    End Sub


    '*****************************************************************************
    Private Function IntegritaReferenziale(ByVal Anno As Integer, ByVal TaInte_cod As String,
                                           ByVal db As MdbSQL.Mdb, Optional ByVal VisualizzoMessaggio As Boolean = True) As Boolean
        ' True means the code must not be changed or deleted. When VisualizzoMessaggio is set, the
        ' usages gathered in msg are shown. An empty code returns False at once.
        Dim msg As String
        msg = ""

        If TaInte_cod = "" Then
            Return False
        End If


        If msg <> "" Then
            If VisualizzoMessaggio = True Then MsgBox("il codice non si può modificare o eliminare perchè è stato utilizzato in:" & msg, MsgBoxStyle.Exclamation)
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Rebuilds the TmpGrRighi work table for the chosen year and shows it in the VisGriglia grid.
    ''' </summary>
    Private Sub btnVisualizza_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVisualizza.Click
        Dim RsTmpGrRighi As New MdbSQL.Recordset
        Dim StX As New MpuRe2.Mpu
        Dim Tit1 As String = "Collegamenti dichiarazione IVA annuale " & AnnoX.Value.ToString
        ' The work table is emptied on each run, so only the current year's listing is shown.
        db.Execute("delete  from TmpGrRighi where 1=1", True)
        RsTmpGrRighi.Open(db, "select * from TmpGrRighi where 1=0")
        LeggeRighidiRighi(RsTmpGrRighi, StX)
        RsTmpGrRighi.Dispose()
        My.Forms.VisGriglia.GrigliaMov.ZRecordSource = "select Rigo,Descrizione,Tipo,TipoRiva,Splitpay,CodIva,DescrCodIva,CkImponibile,CkIva,CkImponibileInd,CkIvaInd,AspRiga,id from TmpGrRighi"
        My.Forms.VisGriglia.GrigliaMov.Visible = True
        FunzioniComuni.ApreVisGriglia(Tit1)
        ' The grid receives db before the refresh that loads it.
        My.Forms.VisGriglia.GrigliaMov.Db = db
        My.Forms.VisGriglia.GrigliaMov.McRefresh1()
    End Sub
    '*********************************************************************************************
    '*********************************************************************************************
    Private Sub LeggeRighidiRighi(ByVal RsTmpGrRighi As MdbSQL.Recordset, ByVal StX As MpuRe2.Mpu)
        ' For each row of the year it writes a heading line through intesta, then one line per
        ' link with the VAT description looked up, then a blank separator line. For example, two
        ' rows with 3 and 0 links give 1+3+1 plus 1+0+1, which is 7 lines.
        Dim str As String = ""
        str = "select * from Righi where 1=1 " & " And " & Ge.Cw("Anno", "=", AnnoX.Value)
        Dim Rs1 As New MdbSQL.Recordset
        Rs1.Open(db, str, , , , , True)
        Do While Not Rs1.NoMatch
            str = "select * from Righi_R where 1=1 " & " And " & Ge.Cw("Cod", "=", Rs1.Field("cod").Value) & _
                    " And " & Ge.Cw("Anno", "=", AnnoX.Value)
            Dim RsR As New MdbSQL.Recordset
            intesta(RsTmpGrRighi, Rs1)
            RsR.Open(db, str, , , , , True)
            Do While Not RsR.NoMatch
                RsTmpGrRighi.AddNew()
                RsTmpGrRighi.Field("CodIva").Value = RsR.Field("CodIva").Value
                RsTmpGrRighi.Field("TipoRiva").Value = RsR.Field("TipoRiva").Value
                RsTmpGrRighi.Field("SplitPay").Value = RsR.Field("SplitPay").Value
                RsTmpGrRighi.Field("CodIva").Value = RsR.Field("CodIva").Value
                RsTmpGrRighi.Field("DescrCodIva").Value = db.RicTabN("CodiciIva", "Descrizione", "cod", RsR.Field("CodIva").Value)
                RsTmpGrRighi.Update()
                RsR.MoveNext()
            Loop
            RsTmpGrRighi.AddNew() : RsTmpGrRighi.Update()
            RsR.Dispose()
            Rs1.MoveNext()
        Loop
        Rs1.Dispose()

    End Sub
    ''' <summary>
    ''' Writes the heading line for one row. Only this line sets AspRiga, to 3; link lines and
    ''' separators leave it unassigned.
    ''' </summary>
    Private Sub intesta(ByVal RsTmpGrRighi As MdbSQL.Recordset, ByVal RsCodiciRighi As MdbSQL.Recordset)
        RsTmpGrRighi.AddNew()
        RsTmpGrRighi.Field("Rigo").Value = RsCodiciRighi.Field("Cod").Value
        RsTmpGrRighi.Field("Descrizione").Value = RsCodiciRighi.Field("Descrizione").Value
        RsTmpGrRighi.Field("CkImponibile").Value = RsCodiciRighi.Field("CkImponibile").Value
        RsTmpGrRighi.Field("CkIva").Value = RsCodiciRighi.Field("CkIva").Value
        RsTmpGrRighi.Field("CkImponibileInd").Value = RsCodiciRighi.Field("CkImponibileInd").Value
        RsTmpGrRighi.Field("CkIvaInd").Value = RsCodiciRighi.Field("CkIvaInd").Value
        RsTmpGrRighi.Field("Tipo").Value = RsCodiciRighi.Field("Tipo").Value
        RsTmpGrRighi.Field("AspRiga").Value = 3
        RsTmpGrRighi.Update()
    End Sub

    Private Sub zRighi_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

    End Sub
End Class
