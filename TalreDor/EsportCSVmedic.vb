' Gathers invoice totals that match a document type, VAT code, date range and excluded payment
' into the work table TmpTS, shows them in GridTS, and lets the user export them as CSV or send
' them one by one to the TS system through ServiziTSInvio.Invio730. The load handler opens db and
' fills the filters from saved settings. pVisualizzaSuGriglia_Click truncates and refills TmpTS
' through LeggeRigheDocumenti, so it must run before sending or exporting. The send, reset and
' mark-as-sent buttons each walk TmpTS, write a TsProt value onto Fatture using the Articolo kept
' in Nreg, click the view button again to rebuild TmpTS, and save a text report.
Imports System.Security.Cryptography.X509Certificates
Imports System.IO
Imports System.Web
Imports WincogeXml


Public Class EsportCSVmedic
    Const Tabe As String = "Articoli"
    Dim EN As New MdbSQL.Mengine ' Engine per collegare Tabella temporanea piena con quella attuale
    Dim db As New MdbSQL.Mdb
    Dim Ge As New GeneralCls.GeneralCls

    ''' <summary>
    ''' Set to True once pVisualizzaSuGriglia_Click has started refilling TmpTS.
    ''' </summary>
    Dim SuGriglia As Boolean

    Dim DecP As Integer
    Dim DecQ As Integer
    '———————————————————————————————————————
    '  EVENTI GENERICI DELLA FORM 
    '———————————————————————————————————————
    Private Sub EsportCSVmedic_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '——— connetto global_xx
        db.Open(EN, DbDitta.StrConn, Start, Me)
        Ge.SettaDbSuTuttiGliRt(Me, db)
        '
        AnnoX.Value = db.RicTabN("anni", "anno", "predef", -1)
        ' The three filters read here under section "TS" feed the HAVING clause built in
        ' LeggeRigheDocumenti.
        SoloTipoDoc.Value = Ge.ReadINIfile(db, "TS", "SoloTipoDoc")

        SoloCodIva.Value = Ge.ReadINIfile(db, "TS", "SoloCodIva")
        NoPagamento.Value = Ge.ReadINIfile(db, "TS", "NoPagamento")

    End Sub

    Private Sub PanelParametri_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PanelParametri.Enter
        ' The condition 1=0 returns no rows, so entering the panel leaves the grid with its
        ' columns but empty until the view button is pressed again.
        GridTS.ZRecordSource = "Select Tipodoc,TsProt,Ndoc,DtDoc,cfp,conto,codfisc,personafisica,importo,codiva,nreg,id,aspriga from TmpTS where 1=0"
        GridTS.McRefresh1()
    End Sub


    Private Sub AnnoX_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles AnnoX.Trovato
        ' Any chosen year sets the range from the first of January to the thirty-first of December
        ' of that year, and both ends are used as inclusive bounds on Articoli.DtDoc.
        DaData.Value = New DateTime(CInt(AnnoX.Value), 1, 1)
        AaData.Value = New DateTime(CInt(AnnoX.Value), 12, 31)
    End Sub


    Private Sub CodFiscale_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles CodFiscale.zLeave
        Ge.CheckPivaOppureCodFisc(CodFiscale.Value, -1, CodFiscale.zCaption)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim Styp As Boolean = False

        ' In Visual Basic a String compared with = Nothing is also true when it is empty, so both
        ' an unset and a blank source stop the export.
        If GridTS.ZRecordSource = Nothing Then
            MsgBox("Premere prima il bottone conferma.", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim Rs As New MdbSQL.Recordset
        ' Reopens the grid's own query, so the CSV holds the same columns and rows the grid shows.
        Rs.Open(db, GridTS.ZRecordSource)
        Styp = Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.MedicoCentro)

        Me.Cursor = Cursors.WaitCursor
        ' Fields are separated by semicolons and the file gets the csv extension; the license
        ' check from above is passed as the fourth argument.
        Rs.EsportaCSV("", "", True, Styp, False, ";", True, "csv")
        Me.Cursor = Cursors.Default

        Rs.Dispose()
    End Sub

    '———————————————————————————————————————
    '  EVENTI COGLIENDELLA FORM 
    '———————————————————————————————————————
    '    Creazione del file per i medici di base
    Private Sub pVisualizzaSuGriglia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pVisualizzaSuGriglia.Click
        Dim Rs As New MdbSQL.Recordset
        Dim Stml As New MpuRe2.Mpu 'stringa multilinea
        Dim pathTs As String

        If Me.SoloTipoDoc.Value = "" Then
            MsgBox("Selezionare un tipo documento", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Only a VAT code whose Natura in CodiciIVa is N4 is accepted, which matches the Item
        ' value "N4" sent for every row in pInvioTS_Click.
        If db.RicTabN("CodiciIVa", "Natura", "cod", SoloCodIva.Value) <> "N4" Then
            MsgBox("Selezionare un codice iva con natura =N4", MsgBoxStyle.Information)
            Exit Sub
        End If

        pathTs = Ge.ReadINIfile(db, "DatiDitta", "piva")

        If pathTs <> "" Then
        End If
        Me.Cursor = Cursors.WaitCursor
        ' Emptying TmpTS on every view keeps rows from piling up; the send, reset and mark
        ' handlers rely on this when they click the view button to show the new TsProt values.
        db.Execute("Truncate Table TmpTS", True)

        ' apro la TmpTs per variare il contenuto
        Rs.Open(db, "select * from TmpTS where 1=0")
        SuGriglia = True


        ' The recordset was opened with 1=0 only to get the TmpTS column layout, so every row it
        ' holds afterwards is one added by LeggeRigheDocumenti.
        LeggeRigheDocumenti(Rs, Stml)
        Rs.Dispose()
        Me.Cursor = Cursors.Default

        GridTS.Db = db

        ' Unlike the empty layout set on entering the panel, this list also includes pagamento and
        ' tipospesa.
        GridTS.ZRecordSource = "Select Tipodoc,TsProt,Ndoc,DtDoc,pagamento,cfp,conto,codfisc,personafisica,importo,codiva,tipospesa,nreg,id,aspriga from TmpTS"
        GridTS.McRefresh1()
        GridTS.Focus()

        Exit Sub

    End Sub
    '   Legge le righe dei documenti da inserire nella TmpTS,la quale è una mirror TS zlite
    Private Sub LeggeRigheDocumenti(ByVal RsTmpTS As MdbSQL.Recordset, ByVal St As MpuRe2.Mpu)
        Dim Rs As New MdbSQL.Recordset
        Me.Cursor = Cursors.WaitCursor

        Dim St1 As String = ""

        ' Invoice lines in Fatture_R are joined to their document in Articoli and Fatture and to
        ' the customer in Anagrafiche. Importo is summed per document and VAT code, so a document
        ' with lines on two VAT codes gives two rows, of which the CodIva filter keeps one.
        St1 = "Select dbo.Fatture.TipoDoc, dbo.Fatture.TsProt, dbo.Articoli.NDoc, dbo.Articoli.DtDoc, dbo.Articoli.Pagamento, dbo.Articoli.CFP, dbo.Articoli.Conto, dbo.Anagrafiche.CodFisc, dbo.Anagrafiche.PersonaFisica, SUM(dbo.Fatture_R.Importo) AS Importo, dbo.Fatture_R.CodIva, dbo.Articoli.Articolo "
        St1 = St1 & " From dbo.Fatture_R LEFT OUTER Join "
        St1 = St1 & " dbo.Articoli INNER Join "
        St1 = St1 & " dbo.Fatture ON dbo.Articoli.Articolo = dbo.Fatture.Articolo LEFT OUTER Join "
        St1 = St1 & " dbo.Anagrafiche ON dbo.Articoli.CFP = dbo.Anagrafiche.CFP And dbo.Articoli.Conto = dbo.Anagrafiche.Cod ON dbo.Fatture_R.Articolo = dbo.Fatture.Articolo "
        St1 = St1 & " Group By dbo.Fatture.TipoDoc, dbo.Fatture.TsProt, dbo.Articoli.NDoc, dbo.Articoli.DtDoc, dbo.Articoli.Pagamento, dbo.Articoli.CFP, dbo.Articoli.Conto, dbo.Anagrafiche.CodFisc, dbo.Anagrafiche.PersonaFisica, dbo.Fatture_R.CodIva, dbo.Articoli.Articolo "

        ' Every filtered column is also in the GROUP BY, so these HAVING conditions keep or drop
        ' whole groups exactly as a WHERE on the same values would.
        St1 = St1 & " HAVING " & Ge.Cw("Fatture.TipoDoc", "=", SoloTipoDoc.Value)

        St1 = St1 & " And " & Ge.Cw("Fatture_R.CodIva", "=", SoloCodIva.Value)

        St1 = St1 & " And " & Ge.Cw("Articoli.DtDoc", ">=", DaData.Value)
        St1 = St1 & " And " & Ge.Cw("Articoli.DtDoc", "<=", AaData.Value)
        St1 = St1 & " And " & Ge.Cw("Articoli.Pagamento", "<>", NoPagamento.Value)

        ' Ordering by Articolo gives TmpTS ids in document order, and the send, reset and mark
        ' loops later walk the rows by id.
        St1 = St1 & " ORDER BY dbo.Articoli.Articolo "

        Rs.Open(db, St1, False, "", Nothing, , True)
        Do While Not Rs.NoMatch
            'registro sulla TmpTs dei campi generici prima di dividere il documento nelle diverse spese
            RsTmpTS.AddNew()
            RsTmpTS.Field("TipoDoc").Value = Rs.Field("TipoDoc").Value
            RsTmpTS.Field("TsProt").Value = Rs.Field("TsProt").Value
            RsTmpTS.Field("NDoc").Value = Rs.Field("NDoc").Value
            RsTmpTS.Field("DtDoc").Value = Rs.Field("DtDoc").Value
            RsTmpTS.Field("Pagamento").Value = Rs.Field("Pagamento").Value
            RsTmpTS.Field("cfp").Value = Rs.Field("cfp").Value
            RsTmpTS.Field("conto").Value = Rs.Field("conto").Value
            RsTmpTS.Field("codfisc").Value = Rs.Field("codfisc").Value
            RsTmpTS.Field("personafisica").Value = Rs.Field("personafisica").Value

            RsTmpTS.Field("importo").Value = Rs.Field("importo").Value
            RsTmpTS.Field("codiva").Value = Rs.Field("codiva").Value
            ' A fiscal code that is not 16 characters long, for example an 11-character one, or a
            ' customer not flagged as a natural person, sets Aspriga to 4; any other row leaves
            ' Aspriga unset.
            If Len(Rs.Field("codfisc").Value) <> 16 Or RsTmpTS.Field("personafisica").Value = False Then
                RsTmpTS.Field("Aspriga").Value = 4
            End If
            ' Nreg holds the Articolo key, which the send, reset and mark handlers use to update
            ' Fatture and GridTS_Trovato uses to open the record.
            RsTmpTS.Field("Nreg").Value = Rs.Field("Articolo").Value 'serve a collegamento
            RsTmpTS.Update()


            Rs.MoveNext()

        Loop

        Rs.Dispose()

        Exit Sub

    End Sub



    Private Sub pInvioTS_Click(sender As System.Object, e As System.EventArgs) Handles pInvioTS.Click
        If MsgBox("Procedo con l'INVIO al SISTEMA TS delle fatture", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then Exit Sub
        Dim con As Integer = 0
        Dim non As Integer = 0
        Dim TsProt As String = ""
        Dim St As String = "Report" & " INVIO SISTEMA TS " & Now.ToString
        Dim PercorsoCert As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SanitelCF.cer") ' il certificato del Sistema TS, accanto al programma

        Dim Invio As New ServiziTSInvio.Invio730
        ' Only element 0 is created, and it is refilled for every row; element 1 stays Nothing.
        Dim ElencoDatiFatture(0 To 1) As documentoSpesaVoceSpesa
        ElencoDatiFatture(0) = New documentoSpesaVoceSpesa

        Invio.Username = "<USERNAME>"
        Invio.Password = "<PASSWORD>"
        Invio.Pincode = "<PINCODE>"
        Invio.CFfproprietario = "<CF_PROPRIETARIO>" 'codice fiscale di prova cittadino
        Invio.codiceASL = "090" 'tre zeri in più
        Invio.codiceRegione = "601"
        Invio.CodiceSSA = "<CODICE_SSA>" 'tre zeri in più --id dell'applicativo
        Me.Cursor = Cursors.WaitCursor

        Dim RsTmp As New MdbSQL.Recordset
        'apre la tmpts dai record che sono stati registrati nella tabella fatture
        RsTmp.Open(db, "Select * from TmpTS where TsProt='' order by id")

        ' Only rows with an empty TsProt are sent, so rows that already hold a protocol, an "err."
        ' code or InvioManuale are skipped until they are reset.
        Do Until RsTmp.NoMatch

            Invio.CFcittadino = RsTmp.Field("codfisc").Value
            ' The document date is used for both the issue date and the payment date.
            Invio.DataEmissione = DateTime.Parse(RsTmp.Field("DtDoc").Value)
            Invio.DataPagamento = DateTime.Parse(RsTmp.Field("DtDoc").Value)
            Invio.PagamentoAnticipato = 0
            Invio.Dispositivo = "1" ' GTDL (Gestione tessera da lavoro): 0 - GTDL Rimborso
            Invio.PIVA = "<PARTITA_IVA>"
            Invio.PercorsoCert = PercorsoCert
            Invio.NumeroProgressivo = RsTmp.Field("nDoc").Value

            ElencoDatiFatture(0).tipoSpesa = documentoSpesaVoceSpesaTipoSpesa._4 'sostituisce le voci quattri e cinque
            ElencoDatiFatture(0).flagTipoSpesa = documentoSpesaVoceSpesaFlagTipoSpesa._0
            ' Double.Parse follows the current culture's decimal separator when it reads the
            ' stored amount.
            ElencoDatiFatture(0).importo = Double.Parse(RsTmp.Field("importo").Value) 'sostituisce le voci due e sei
            ElencoDatiFatture(0).Item = "N4"
            ' Each row is sent as its own request, and the outcome is read afterwards from
            ' ValoreEsito, Protocollo and DescrizioneEsito.
            Invio.RichiamaRequest(ElencoDatiFatture)

            St = St + vbCrLf + "Nreg" + RsTmp.Field("Nreg").Value.ToString + " Fattura n. " + RsTmp.Field("nDoc").Value + " del " + Ge.DtToString(RsTmp.Field("DtDoc").Value)

            ' An outcome of "0" stores the returned protocol. Any other value stores "err." plus
            ' the code, so outcome 1 gives "err.1". Because that text is not empty, the row is not
            ' sent again until pResetTsProt clears it.
            If Invio.ValoreEsito = "0" Then
                TsProt = Invio.Protocollo
                St = St + " protocollo TS=" + Invio.Protocollo
                con = con + 1

            Else
                TsProt = "err." + Invio.ValoreEsito
                St = St + " esito errato " + Invio.ValoreEsito + " " + Invio.DescrizioneEsito
                non = non + 1

            End If
            ' The result is written to Fatture and not to TmpTS; the refresh below rebuilds TmpTS
            ' so the grid shows it.
            db.UpDtTabN("Fatture", "TsProt", TsProt, "Articolo", RsTmp.Field("nreg").Value)

            RsTmp.MoveNext()
        Loop


        RsTmp.Dispose()

        ' Refresh
        pVisualizzaSuGriglia.PerformClick()

        Me.Cursor = Cursors.Default
        St = St + vbCrLf + "n.fatture inviate " & con.ToString
        St = St + vbCrLf + "n.fatture non inviate " & non.ToString
        ' The total is the sum of sent and failed rows, which is every row the loop read.
        St = St + vbCrLf + "n.fatture totale " & (con + non).ToString
        St = St + vbCrLf + "---------------------------------------------------------------------"
        FunzioniComuni.SalvaReport(St, "InvioFattureXml", True)
        MsgBox("Invio al sisgtem TS eseguito, verificare il report")
    End Sub

    Private Sub pResetTsProt_Click(sender As System.Object, e As System.EventArgs) Handles pResetTsProt.Click
        If MsgBox("Sei sicuro di voler " + pResetTsProt.Text, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then Exit Sub
        Dim con As Integer = 0
        Dim St As String = pResetTsProt.Text + "SISTEMA TS " & Now.ToString

        Me.Cursor = Cursors.WaitCursor

        Dim RsTmp As New MdbSQL.Recordset
        'apre la tmpts dai record che sono stati registrati nella tabella fatture
        RsTmp.Open(db, "Select * from TmpTS where TsProt<>'' order by id")

        Do Until RsTmp.NoMatch


            St = St + vbCrLf + "Nreg" + RsTmp.Field("Nreg").Value.ToString + " Fattura n. " + RsTmp.Field("nDoc").Value + " del " + Ge.DtToString(RsTmp.Field("DtDoc").Value)


            ' Clears TsProt on every Fatture row whose Articolo matches the stored Nreg.
            db.UpDtTabN("Fatture", "TsProt", "", "Articolo", RsTmp.Field("nreg").Value)
            con = con + 1

            RsTmp.MoveNext()
        Loop


        RsTmp.Dispose()

        ' Refresh
        pVisualizzaSuGriglia.PerformClick()

        Me.Cursor = Cursors.Default
        St = St + vbCrLf + "n.fatture aggiornate " & con.ToString
        St = St + vbCrLf + "---------------------------------------------------------------------"
        FunzioniComuni.SalvaReport(St, pResetTsProt.Text + " eseguito", True)
    End Sub
    Private Sub pGiaInviateTsProt_Click(sender As System.Object, e As System.EventArgs) Handles pGiaInviateTsProt.Click
        If MsgBox("Sei sicuro di voler " + pGiaInviateTsProt.Text, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then Exit Sub
        Dim con As Integer = 0
        Dim St As String = pGiaInviateTsProt.Text + "SISTEMA TS " & Now.ToString

        Me.Cursor = Cursors.WaitCursor
        Dim RsTmp As New MdbSQL.Recordset
        'apre la tmpts dai record che sono stati registrati nella tabella fatture
        RsTmp.Open(db, "Select * from TmpTS where TsProt='' order by id")
        Do Until RsTmp.NoMatch
            St = St + vbCrLf + "Nreg" + RsTmp.Field("Nreg").Value.ToString + " Fattura n. " + RsTmp.Field("nDoc").Value + " del " + Ge.DtToString(RsTmp.Field("DtDoc").Value)


            db.UpDtTabN("Fatture", "TsProt", "InvioManuale", "Articolo", RsTmp.Field("nreg").Value)
            con = con + 1

            RsTmp.MoveNext()
        Loop


        RsTmp.Dispose()

        ' Refresh
        pVisualizzaSuGriglia.PerformClick()

        Me.Cursor = Cursors.Default
        St = St + vbCrLf + "n.fatture aggiornate " & con.ToString
        St = St + vbCrLf + "---------------------------------------------------------------------"
        FunzioniComuni.SalvaReport(St, pGiaInviateTsProt.Text + " eseguito", True)

    End Sub

    ''' <summary>
    ''' When a grid row is chosen, its TmpTS id is looked up and the record is opened through the
    ''' Articolo key kept in Nreg; an id with no matching row does nothing.
    ''' </summary>
    Private Sub GridTS_Trovato(ByVal ID As Long) Handles GridTS.Trovato
        Dim Rs As New MdbSQL.Recordset

        Rs.Open(db, "Select * from TmpTS where " & Ge.Cw("ID", "=", ID))

        If Rs.NoMatch = False Then
            AperturaRegistrazioneDaGriglia(Rs.Field("Nreg").Value, db, False)


        End If
        Rs.Dispose()
    End Sub

    Private Sub PanelParametri_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles PanelParametri.Paint

    End Sub

End Class
