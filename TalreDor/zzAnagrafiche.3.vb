' Maintains the records of the Anagrafiche table that share the code chosen in CFPX, through a
' tabbed form whose first page starts or opens a record and whose later pages edit it. Init opens
' the database once and calls VideataIniziale, which resets the form to that first page. Leaving
' the edit page, by switching tabs or closing the form, goes through MsgDocApertoX: an answer of 1
' keeps the user editing, and any other answer disposes TaInte, TaRigheX, TaRigheNote and
' TaRigheAutoAppr. The form also prints a list of the records, shows them in a grid, and starts a
' new record with an assigned code.
Imports MdbSQL
Imports MpuRe2
Imports GeneralCls

Partial Public Class zzAnagrafiche
    Inherits System.Windows.Forms.Form

    ''''''''''''''''''''''''''''''''''''''
    '--- INIZIO Variabili generali
    ''''''''''''''''''''''''''''''''''''''
    '--- FINE Variabili generali
    ''''''''''''''''''''''''''''''''''''''

    Dim Inizializzato As Boolean

    ''' <summary>
    ''' Load calls Init, and the Inizializzato flag makes any later call do nothing, so the database is opened
    ''' only once per form.
    ''' </summary>
    Public Sub Init()
        If Not Inizializzato Then
            ' The flag is set before any other step, so a second call does nothing even if a step
            ' below throws.
            Inizializzato = True
            db.Open(EN, FunzioniComuni.DbDitta.StrConn, My.Forms.Start, Me, Nothing, False, False)
            ' Runs after db.Open so that every Rt control on the form gets the database that is
            ' already open.
            Ge.SettaDbSuTuttiGliRt(Me, db)
            GrigliaRigheX.Db = db
            VideataIniziale(1)
            CFPX.Value = "C"
            ' Val of a missing or non-numeric setting gives 0, so an absent key leaves both values
            ' at zero.
            CodificaAutoCliFor.Value = Val(Ge.ReadINIfile(db, "ImpostazioniVarie", "CodificaAutoCliFor", ""))
            CodificaAutoCliForLunCod.Value = Val(Ge.ReadINIfile(db, "ImpostazioniVarie", "CodificaAutoCliForLunCod", ""))
            Rt1.zSt = New Mpu
            PivaDitta = Ge.ReadINIfile(db, "DatiDitta", "piva", "")
            ' The extra fields appear only when the company VAT number read from settings equals
            ' one of these fixed values; otherwise they keep the visibility set in the designer.
            If PivaDitta = "00000000011" Then
                CodAttivita.Visible = True
            End If
            If PivaDitta = "00000000022" Then
                ADG_TipoDato.Visible = True
            End If
            If PivaDitta = "00000000022" Then
                ADG_RiferimentoTesto.Visible = True
            End If
            ' Any non-zero number stored under this key turns the flag on, and a missing key gives
            ' False.
            ByteFattXmlNelDB = (Val(Ge.ReadINIfile(db, "Varie", "ByteFattXmlNelDB", "")) <> 0)
        End If
    End Sub

    Private Sub zzAnagrafiche_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The caption is set before Init, so the help text uses the form title even when Init has
        ' already run.
        McHelp1.zCaption = "clicca qui per istruzioni su " & Me.Text
        Init()
    End Sub
    'PER GESTIRE LA CHIUSURA CON UN DOCUMENTO ANCORA NEL PATEMM CHE NON SIA TAB NUOVO APRI
    Private Sub zzAnagrafiche_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' On the second page an answer of 1 cancels the close and skips db.mClose. Any other
        ' answer disposes the four objects first.
        If TabControl1.SelectedIndex = 1 Then
            If MsgDocApertoX(TabInserimentoDati.zText, Me.Text) = 1 Then
                e.Cancel = True
                Exit Sub
            Else
                TaInte.Dispose()
                TaRigheX.Dispose()
                TaRigheNote.Dispose()
                TaRigheAutoAppr.Dispose()
            End If
        End If
        ' The database is closed on every close that is not cancelled above.
        db.mClose()
    End Sub
    Private Sub TabControl1_AfterSwitchPages(sender As System.Object, e As BrariZa.McTab.AfterSwitchPagesEventArgs) Handles TabControl1.AfterSwitchPages
        ' Only a switch back to TabNuovoApri is checked. If the answer is 1, the user is sent back
        ' to TabInserimentoDati.
        If TabControl1.SelectedPage Is TabNuovoApri Then
            If MsgDocApertoX(TabInserimentoDati.zText, Me.Text) = 1 Then
                TabControl1.SelectedPage = TabInserimentoDati
                Exit Sub
            Else
                TaInte.Dispose()
                TaRigheX.Dispose()
                TaRigheNote.Dispose()
                TaRigheAutoAppr.Dispose()
                ' The rollback discards uncommitted database changes before the form is reset to
                ' its starting page.
                db.TransactionRollback()
                VideataIniziale(1)
            End If
        End If
    End Sub

    Public Sub VideataIniziale(SettaFocus As Integer)
        ' The loop starts at 1, so the first page stays enabled. With a single page, the loop body
        ' never runs.
        For i As Integer = 1 To TabControl1.zPages.Count - 1
            TabControl1.zPages.Item(i).zEnabled = False
        Next i
        TabControl1.SelectedPage = TabNuovoApri
        ' The data page title is cleared, which is the text that MsgDocApertoX is given later.
        TabInserimentoDati.zText = ""
        If SettaFocus = 1 Then
            PNuovo.Focus()
        End If
    End Sub

    Private Sub CFPX_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles CFPX.Trovato
        ' After a code is found, the list query for Listino is rebuilt so that it shows only the
        ' price lists whose Cfp equals that code.
        CFPTrovato(CFPX.Value, Rt1, True)
        Scritta = db.RicTabN("cfp", "descrizione", "cod", CFPX.Value)
        Listino.zRecordSource = "Select Cod, Descrizione,Id from Listini where " & Ge.Cw("Cfp", "=", CFPX.Value)
    End Sub

    Private Sub pStampa_Click(sender As System.Object, e As System.EventArgs) Handles pStampa.Click
        Dim Riga1 As String
        Dim st As New Mpu
        ' The report title uses the plural description of the current code, looked up in table
        ' cfp.
        st.Apri(DbDitta, "StCliFor", "base", False, 1, db.RicTabN("cfp", "descrplurale", "cod", CFPX.Value), 1, False, False, False, False)
        st.NuovaRiga()
        IntestaFoglio2(db, st, "Elenco anagrafica " + db.RicTabN("cfp", "descrplurale", "cod", CFPX.Value), "", "", "", "Pag.", False, False)
        Cursor = Cursors.WaitCursor
        Dim SQLX As String
        Dim TbTmp As New Recordset
        SQLX = "SELECT * FROM Anagrafiche "
        SQLX += " WHERE " + Ge.Cw("CFP", CFPX.Value)
        ' OptPerCod chooses sorting by code; otherwise the list is sorted by the first
        ' company-name line.
        If OptPerCod.Checked Then
            SQLX += " ORDER BY COD"
        Else
            SQLX += " ORDER BY RAGSOC1"
        End If
        TbTmp.Open(db, SQLX, False, "", Nothing, False, True, Nothing, 30)
        ' Each record becomes one report row with four columns: conto, ragsoc, pagamento and
        ' altro. Each column holds several lines joined with vbCrLf.
        Do Until TbTmp.NoMatch
            st.NuovaRiga()
            st.StCampo("conto", TbTmp.Field("cod").Value, "", False)
            ' For example, name, second name and address come first, then one line such as cap,
            ' localita and prov separated by spaces.
            Riga1 = TbTmp.Field("ragsoc1").Value
            Riga1 += vbCrLf + TbTmp.Field("ragsoc2").Value
            Riga1 += vbCrLf + TbTmp.Field("Indirizzo").Value
            Riga1 += vbCrLf + TbTmp.Field("cap").Value
            Riga1 += " " + TbTmp.Field("localita").Value
            Riga1 += " " + TbTmp.Field("prov").Value
            If TbTmp.Field("Nazione").Value <> "" Then
                Riga1 += vbCrLf + TbTmp.Field("Nazione").Value
            End If
            If TbTmp.Field("pseudonimo").Value <> "" Then
                Riga1 += vbCrLf + "'" + TbTmp.Field("pseudonimo").Value + "'"
            End If
            ' The birth line appears when either the birth place or the birth date is filled in,
            ' and sex is added at its end.
            If TbTmp.Field("LuogoNascita").Value <> "" Or TbTmp.Field("DataNascita").Value <> "" Then
                Riga1 += vbCrLf + "nato a " + TbTmp.Field("LuogoNascita").Value + " il " + TbTmp.Field("DataNascita").Value + " " + TbTmp.Field("Sesso").Value
            End If
            If TbTmp.Field("NonRes").Value = True Then
                Riga1 += vbCrLf + "non residente"
            End If
            st.StCampo("ragsoc", Riga1, "", False)
            ' The payment code is followed by its description from table pagamento.
            Riga1 = TbTmp.Field("pagamento").Value + " " + db.RicTabN("pagamento", "descrizione", "cod", TbTmp.Field("pagamento").Value)
            ' When IbanDaPagamento is set, the record's own iban, banca and bic are not printed.
            If TbTmp.Field("IbanDaPagamento").Value = True Then
                Riga1 += vbCrLf + "iban e banca da codice di pagamento"
            Else
                If TbTmp.Field("iban").Value <> "" Then
                    Riga1 += vbCrLf + "iban " + TbTmp.Field("iban").Value
                End If
                If TbTmp.Field("banca").Value <> "" Then
                    Riga1 += vbCrLf + TbTmp.Field("banca").Value
                End If
                If TbTmp.Field("bic").Value <> "" Then
                    Riga1 += vbCrLf + "bic " + TbTmp.Field("bic").Value
                End If
            End If
            If TbTmp.Field("telef").Value <> "" Or TbTmp.Field("fax").Value <> "" Then
                Riga1 += vbCrLf + "telef. " + TbTmp.Field("telef").Value + " fax " + TbTmp.Field("fax").Value
            End If
            If TbTmp.Field("email").Value <> "" Or TbTmp.Field("sito").Value <> "" Then
                Riga1 += vbCrLf + TbTmp.Field("email").Value + " sito " + TbTmp.Field("sito").Value
            End If
            If TbTmp.Field("sig").Value <> "" Then
                Riga1 += vbCrLf + "sig. " + TbTmp.Field("sig").Value
            End If
            If TbTmp.Field("note").Value <> "" Then
                Riga1 += vbCrLf + "NOTE: " + TbTmp.Field("note").Value
            End If
            st.StCampo("pagamento", Riga1, "", False)
            ' The summary account description is looked up among the Anagrafiche rows whose cfp is
            ' "P".
            Riga1 = "conto riep." + TbTmp.Field("conto").Value + " " + db.RicTabN("anagrafiche", "descrizione1", "cfp", "P", "cod", TbTmp.Field("conto").Value)
            If TbTmp.Field("NoElenco").Value = True Then
                Riga1 += vbCrLf + "soggetto escluso da spesometro"
            End If
            If TbTmp.Field("ep").Value <> False Then
                Riga1 += vbCrLf + "fatture ad edigibilità iva differita"
            End If
            If TbTmp.Field("contropfatture").Value <> "" Then
                Riga1 += vbCrLf + "controp.fatture " + TbTmp.Field("contropfatture").Value + " " + db.RicTabN("anagrafiche", "descrizione1", "cfp", "P", "cod", TbTmp.Field("contropfatture").Value)
            End If
            If TbTmp.Field("codivafatture").Value <> "" Then
                Riga1 += vbCrLf + "cod.iva " + TbTmp.Field("codivafatture").Value + " " + db.RicTabN("codiciiva", "descrizione", "cod", TbTmp.Field("codivafatture").Value)
            End If
            st.StCampo("altro", Riga1, "", False)
            st.FineRiga()
            TbTmp.MoveNext()
        Loop
        TbTmp.Dispose()
        ' The wait cursor is restored only after every record has been written.
        Cursor = Cursors.Default
        st.FineRiga()
        st.FineStampa(False, "", "", "", False)

    End Sub

    Private Sub pVisualizza_Click(sender As System.Object, e As System.EventArgs) Handles pVisualizza.Click
        Dim SQLX As String = ""
        ' The grid reads the export table zTmpGrEsportazAnagrafiche, filtered by the same CFP code
        ' as the printout.
        SQLX = "SELECT * FROM zTmpGrEsportazAnagrafiche WHERE " + Ge.Cw("CFP", CFPX.Value)
        TabellaAllaGriglia(Me, "Anagrafica " + CFPX.Value, "zTmpGrEsportazAnagrafiche", SQLX, db)
    End Sub

    Private Sub PNuovo_Click(sender As System.Object, e As System.EventArgs) Handles PNuovo.Click
        Dim TestoXSuperamentoMaxUsoDidattico As String
        ' Under the teaching licence, the count of existing records with the current code must not
        ' exceed 25. With 25 records a new one is still allowed, and with 26 the message appears
        ' and nothing changes.
        If Ge.Didattico() Then
            Dim TbTmp1 As New Recordset
            TbTmp1.Open(db, "SELECT Count(*) AS Espr1 FROM anagrafiche where " + Ge.Cw("cfp", CFPX.Value), False, "", Nothing, False, False, Nothing, 30)
            If TbTmp1.Field(0).Value > 25 Then
                TestoXSuperamentoMaxUsoDidattico = ""
                MsgBox("Con la licenza per uso didattico " + TestoXSuperamentoMaxUsoDidattico + "si possono inserire massimo 25 clienti e 25 fornitori", MsgBoxStyle.Information)
                TbTmp1.Dispose()
                Exit Sub
            End If
            TbTmp1.Dispose()
        End If
        ' NuovoDoc is set before SettaDati, and the code is assigned after it.
        NuovoDoc = True
        SettaDati()
        Cod.Value = AssegnaCodiceCliFor(CFPX.Value, db)
        ' An empty assigned code sends focus to Cod for manual entry. Otherwise entry continues at
        ' the first name line.
        If Cod.Value = "" Then
            Cod.Focus()
        Else
            RagSoc1.Focus()
        End If
    End Sub

End Class
