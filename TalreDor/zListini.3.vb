' Edits price lists stored in Listini and their rows in Listini_R, with each list identified by a
' Cod and Cfp pair. Init runs once from Load, and VideataIniziale returns the form to the new/open
' page. PNuovo and PApri set NuovoDoc and hand off to SettaDati, which begins a transaction, loads
' the header into TaInte and fills both the row grid and TaRigheX for that list. Clicking a grid
' row or the new-row button goes through SettaDatiRiga. Leaving the data page rolls back the
' transaction after confirmation, while closing the form disposes both tables and then calls
' db.mClose.
Partial Public Class zListini
    Inherits System.Windows.Forms.Form

    Private Const Tabe As String = "Listini"
    ''' <summary>
    ''' Makes Init run its body once, even though Load and possibly other callers invoke it.
    ''' </summary>
    Private Inizializzato As Boolean

    Public Sub Init()
        If Inizializzato Then Exit Sub
        Inizializzato = True

        db.Open(EN, FunzioniComuni.DbDitta.StrConn, Start, Me, Nothing, False, False)
        Ge.SettaDbSuTuttiGliRt(Me, db)

        GrigliaRigheX.Db = db

        VideataIniziale(1)
        CFPX.Value = "C"

        ' Val("") is 0, so a missing DecP setting becomes 2 and is written back, and later opens
        ' read 2.
        Dim xDecP As Integer = Val(Ge.ReadINIfile(db, "ImpostazioniVarie", "DecP", ""))
        If xDecP = 0 Then xDecP = 2 : Ge.WriteINIfile(db, "ImpostazioniVarie", "DecP", Val(xDecP))
        Prezzo.zMaxDecimali = xDecP
        PrPrec.zMaxDecimali = xDecP
        ' The grid's PREZZO and PRPREC columns get the same decimal count as the Prezzo and PrPrec
        ' edit fields.
        GrigliaRigheX.zColonne.Add(New BrariZa.GrigliaX.Colonne("PREZZO", xDecP))
        GrigliaRigheX.zColonne.Add(New BrariZa.GrigliaX.Colonne("PRPREC", xDecP))
        Rt1.zSt = New MpuRe2.Mpu
        ' Any nonzero stored value sets the flag, which SettaDati later passes to ArcDoc1.Init.
        ByteFattXmlNelDB = If(Val(Ge.ReadINIfile(db, "Varie", "ByteFattXmlNelDB", "")) = 0, False, True)

        FrameVariazPrezzi.Visible = False

    End Sub

    Private Sub AzzeraGrigliaSoggetti()
        ' The condition 1=0 returns no rows but keeps the Cod, RagSoc1 and id columns, so the grid
        ' shows an empty structure.
        GrigliaSoggettiConListino.ZRecordSource = "select Cod, RagSoc1,id from Anagrafiche where 1=0"
        GrigliaSoggettiConListino.ZOrderBy = "Cod"
        GrigliaSoggettiConListino.McRefresh1()
    End Sub

    Private Sub zListini_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        McHelp1.zCaption = "clicca qui per istruzioni su " + Me.Text
        Init()
    End Sub

    Private Sub zListini_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Confirmation is asked only while page index 1 is selected; an answer of 1 cancels the
        ' close and keeps the tables open.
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

    Private Sub TabControl1_AfterSwitchPages(sender As Object, e As BrariZa.McTab.AfterSwitchPagesEventArgs) Handles TabControl1.AfterSwitchPages
        ' Going back to TabNuovoApri discards the edit by rolling back the transaction that
        ' SettaDati began; an answer of 1 returns to the data page instead.
        If TabControl1.SelectedPage Is TabNuovoApri Then
            If FunzioniComuni.MsgDocApertoX(TabInserimentoDati.zText, Me.Text) = 1 Then
                TabControl1.SelectedPage = TabInserimentoDati
                Exit Sub
            Else
                TaInte.Dispose()
                TaRigheX.Dispose()
                db.TransactionRollback()
                VideataIniziale(1)
            End If
        End If
    End Sub

    Public Sub VideataIniziale(SettaFocus As Integer)
        ' The loop starts at index 1, so the first page keeps its enabled state; SettaDati
        ' re-enables the data page.
        For i As Integer = 1 To TabControl1.zPages.Count - 1
            TabControl1.zPages(i).zEnabled = False
        Next
        TabControl1.SelectedPage = TabNuovoApri
        TabInserimentoDati.zText = ""
        ' SettaDati passes 2 on its failure paths, so focus is not moved to PNuovo there.
        If SettaFocus = 1 Then PNuovo.Focus()
    End Sub

    Private Sub PNuovo_Click(sender As Object, e As System.EventArgs) Handles PNuovo.Click
        ' Without the production licence, only one list per CFPX value is allowed: a count of 1
        ' shows the message and stops, while a count of 0 goes on.
        If Not Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.ePRODUZIONE) Then
            Dim sql = "Select COUNT(*) As Espr1 From Listini Where " & Ge.Cw("Cfp", "=", CFPX.Value)
            Dim Rs As New MdbSQL.Recordset
            Rs.Open(db, sql)
            If Not Rs.NoMatch AndAlso Rs.Field(0).Value >= 1 Then
                MsgBox("Per gestire più di un listino è necessaria la licenza GOLD o FULL", MsgBoxStyle.Information)
                Rs.Dispose()
                Exit Sub
            End If
            Rs.Dispose()
            FunzioniComuni.Track("", FunzioniComuni.DbDitta, "zListini>PNuovo_Click", Utility.OperazioneTracciatura.Modifica)
        End If

        ' NuovoDoc must be set before SettaDati, which uses it to choose between AddNew and
        ' loading an existing record.
        NuovoDoc = True
        SettaDati()

        Dim xCodificaAutoCliFor As Boolean = If(Val(Ge.ReadINIfile(db, "ImpostazioniVarie", "CodificaAutoCliFor", "")) = 0, False, True)
        Dim xCodificaAutoCliForLunCod As Integer = Val(Ge.ReadINIfile(db, "ImpostazioniVarie", "CodificaAutoCliForLunCod", ""))
        Cod.Focus()
    End Sub

    Private Sub PApri_Click(sender As Object, e As System.EventArgs) Handles PApri.Click


        ' The open is refused when TestLockTabella reports the Cod/CFP record as locked.
        If db.TestLockTabella("Select * from Listini where " + Ge.Cw("COD", "=", Rt1.Value) + " and " + Ge.Cw("CFP", "=", CFPX.Value)) Then
            MsgBox(Scritta + " " + Rt1.Value + " già aperto da altro utente", MsgBoxStyle.Information)
            Exit Sub
        End If
        NuovoDoc = False

        SettaDati()

    End Sub
    Sub SettaDati()
        ' Every early exit below rolls this transaction back; on success it stays open until the
        ' user leaves the data page.
        db.TransactionBegin()
        If NuovoDoc Then
            TaInte.Open(db, "Select * from Listini where 1=0")
            TaInte.AddNew()
            TabInserimentoDati.zText = " NUOVO " + Scritta
        Else
            TaInte.Open(db, "Select * from Listini where " + Ge.Cw("COD", "=", Rt1.Value) + " and " + Ge.Cw("CFP", "=", CFPX.Value), True)
            If TaInte.NoMatch Then
                MsgBox(Scritta + " non esistente", MsgBoxStyle.Information)
                TaInte.Dispose()
                VideataIniziale(2)
                db.TransactionRollback()
                Exit Sub
            End If


            ' For a list marked fisso, editing stops unless Ge.DaNoi() returns True, in which case
            ' it continues after the message.
            If db.RicTabN(Tabe, "fisso", "cod", Rt1.Value, "CFP", CFPX.Value) = True Then
                MsgBox("Impossibile modificare " & (Scritta) & " fissa", MsgBoxStyle.Information)
                If Not Ge.DaNoi() Then TaInte.Dispose() : VideataIniziale(2) : db.TransactionRollback() : Exit Sub
            End If
            TabInserimentoDati.zText = " MODIFICA " & (Scritta) & " " + Rt1.Value
        End If
        ' For a new list, the id comes from the row just added by AddNew.
        ArcDoc1.Init(FunzioniComuni.DbDitta.DirArcDoc, Ge, Tabe, 0, TaInte.Field("id").Value, ByteFattXmlNelDB, db)

        TabInserimentoDati.zEnabled = True
        TabControl1.SelectedPage = TabInserimentoDati
        TabControlInserimentoDati.SelectedPage = TabDati1

        ' The LEFT OUTER JOIN keeps rows whose Codiceriga has no CodiciRiga match, leaving their
        ' Descrizione empty.
        Dim X As String = "SELECT Listini_r.Codiceriga as Codice,CodiciRiga.Descrizione,Listini_r.CodPrCli as RifCliFor,PrPerQ as Prezzi_Quantita, Listini_r.Prezzo,Listini_r.PrPerQ as Prezzi_Quantita," _
                    & "    Listini_r.sc1,Listini_r.sc2,Listini_r.sc3,Listini_r.dtagg,Listini_r.PrPrec,Listini_r.provv,Listini_r.Descrizione as DescrizioneAlternativa,posi, Listini_r.id "
        X = X & " from Listini_R "
        X = X & "LEFT OUTER JOIN CodiciRiga ON Listini_r.Codiceriga = CodiciRiga.Cod "
        X = X & " where " & Ge.Cw("Listini_r.Cod", "=", TaInte.Field("Cod").Value) & " And " & Ge.Cw("cfp", "=", CFPX.Value)
        GrigliaRigheX.ZRecordSource = X
        GrigliaRigheX.ZOrderBy = "POSI"
        GrigliaRigheX.McRefresh1()

        ' The rows are ordered by posi so that MoveLast in SettaDatiRiga lands on the highest
        ' position.
        TaRigheX.Open(db, "select * from Listini_R where " & Ge.Cw("Cod", "=", TaInte.Field("Cod").Value) + " And " + Ge.Cw("cfp", "=", CFPX.Value) & " order by posi")

        TaInte.CaricaDati(Me)
        If Not Ge.DaNoi() Then Fisso.Visible = False
        ' A new header takes its CFP from the selector, so its rows and later reopen filters
        ' match.
        If NuovoDoc Then CFP.Value = CFPX.Value
        If NuovoDoc Then Cod.Focus() Else PConferma.Focus()

        FrameRigaX.Visible = False
    End Sub

    Private Sub TabControlInserimentoDati_AfterSwitchPages(sender As Object, e As BrariZa.McTab.AfterSwitchPagesEventArgs) Handles TabControlInserimentoDati.AfterSwitchPages
        If sender.Enabled = False Then TabControlInserimentoDati.SelectedPage = TabDati1
    End Sub
    Private Sub pNuovaRigaX_Click(sender As System.Object, e As System.EventArgs) Handles PNuovaRigaX.Click
        ' When RigaAperta returns True, a row is already being edited and no new one is started.
        If FunzioniComuni.RigaAperta(FrameRigaX, TaRigheX, "Riga listino", True) Then Exit Sub
        FrameRigaX.Visible = True
        NuovaRiga = True
        SettaDatiRiga()
    End Sub
    Private Sub GrigliaRigheX_Trovato(ID As Long) Handles GrigliaRigheX.Trovato
        If FunzioniComuni.RigaAperta(FrameRigaX, TaRigheX, "Riga listino", True) Then Exit Sub
        FrameRigaX.Visible = True
        NuovaRiga = False
        TaRigheX.Find("id", ID)
        SettaDatiRiga(ID)
    End Sub

    Private Sub SettaDatiRiga(Optional ID As Long = 0)
        LabelDescr.zText = ""
        If NuovaRiga Then
            Dim prox As Integer
            ' The next position is the last row's Posi plus 1; for rows at 1, 2 and 5, the last is
            ' 5, so prox is 6. Refresh first picks up rows saved since the table was opened.
            TaRigheX.Refresh()
            TaRigheX.MoveLast()
            prox = TaRigheX.Field("Posi").Value + 1
            TaRigheX.AddNew()

            TaRigheX.CaricaDati(Me)
            ' Posi is set after CaricaDati so the loaded blank values do not overwrite it.
            Posi.Value = prox
            CodiceRiga.Focus()

        Else 'modifica
            TaRigheX.Find("id", ID)
            TaRigheX.CaricaDati(Me)
            ' The label shows the CodiciRiga description for the loaded code.
            LabelDescr.zText = db.RicTabN("CODICIRIGA", "Descrizione", "COD", CodiceRiga.Value)
            PConfermaRigaX.Focus()

        End If

        ' When prices by quantity are on, the quantity panel replaces the single price and the
        ' three discounts, which are disabled.
        If PrPerQ.Value = False Then
            PanelPrPerQ.Visible = False
            Prezzo.Enabled = True
            Sc1.Enabled = True
            Sc2.Enabled = True
            Sc3.Enabled = True
        Else
            PanelPrPerQ.Visible = True
            Prezzo.Enabled = False
            Sc1.Enabled = False
            Sc2.Enabled = False
            Sc3.Enabled = False
        End If

        FrameRigaX.Visible = True
        ' The code search box is cleared and hidden every time a row is loaded.
        CercaCodiceRiga.Value = ""
        CercaCodiceRiga.Visible = False
    End Sub

End Class
