''' <summary>
''' Builds a printed statement for one account or a range of accounts of the type in CFP, over the
''' window DaData to AaData. On load the form opens db, reads the saved heading and footer texts,
''' and lists the header images, taken either from the DirDittaCorrente folder or from the ByteFiles
''' table. The print button turns the chosen image into a file path. It then hands the report to
''' LeggeAnagrafiche, which runs the Q_StScad, Q_StFattureDaPagare and Ant-movement sections for
''' each account, as the options choose. Each section writes into the same MpuRe2.Mpu, writes the
''' account heading through IntestaConto only before its first printed row, and ends with a totals
''' line. The db connection opened on load serves every handler until FormClosing closes it.
''' </summary>
Public Class StEstrattoConto
    ''' <summary>
    ''' Table name passed to db.RicTabN when the Q_StScad section looks up NotaVar for an article;
    ''' nothing else in this form reads it.
    ''' </summary>
    Const Tabe = "Articoli"
    Dim EN As New MdbSQL.Mengine
    Dim db As New MdbSQL.Mdb
    Dim Ge As New GeneralCls.GeneralCls
    Dim TaInte As New MdbSQL.Recordset("TaInte")
    Dim TaRigheMov As New MdbSQL.Recordset("TaRigheMov")
    ''' <summary>
    ''' True when the setting Varie/ByteFilesImmaginiNelDb is a nonzero number. On load and when
    ''' printing, it decides whether header images come from ByteFiles rows or from .bmp and .jpg
    ''' files in the DirDittaCorrente folder.
    ''' </summary>
    Dim ByteFilesImmaginiNelDb As Boolean
    Private Shared mylogger As Extensions.Logger = Utility.LOGGERINIT.myLogger
    Private Sub StEstrattoConto_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        McHelp1.zCaption = "clicca qui per istruzioni su " & Text

        ' The connection must be open before anything below, since every settings read, lookup and
        ' query in this form goes through db.
        db.Open(EN, FunzioniComuni.DbDitta.StrConn, My.Forms.Start, Me, Nothing, False, False)
        Ge.SettaDbSuTuttiGliRt(Me, db)
        CFP.Value = "C"
        FunzioniComuni.SettaDalAlScad("", DaData.Value, AaData.Value, db)
        DataEmissione.Value = Now

        ' The four texts are read from section ImpostazioniVarie with an empty default. The
        ' pSalva* buttons write them back under the same keys, so a key renamed here must be
        ' renamed there too.
        ECScrittaIntesta.Value = Ge.ReadINIfile(db, "ImpostazioniVarie", "ECScrittaIntesta", "")
        ECNoteIntesta.Value = Ge.ReadINIfile(db, "ImpostazioniVarie", "ECNoteIntesta", "")
        ECNoteFinali.Value = Ge.ReadINIfile(db, "ImpostazioniVarie", "ECNoteFinali", "")
        ECScrittaFinale.Value = Ge.ReadINIfile(db, "ImpostazioniVarie", "ECScrittaFinale", "")
        ' Val turns the stored text into a number, so "1" gives True, while an empty or
        ' non-numeric value gives 0 and selects folder mode.
        ByteFilesImmaginiNelDb = Val(Ge.ReadINIfile(db, "Varie", "ByteFilesImmaginiNelDb", "")) <> 0
        ComboImmagini.Items.Clear()
        ' The empty first entry stands for "no header image" in both modes; index 0 falls back to
        ' this entry.
        ComboImmagini.Items.Add("")
        If ByteFilesImmaginiNelDb = False Then
            Dim dirDitta As String = FunzioniComuni.DbDitta.DirDittaCorrente
            ' Folder mode lists .bmp files first, then .jpg files.
            Dim files() As String = IO.Directory.GetFiles(dirDitta, "*.bmp")
            For Each file As String In files
                ' Keeps only the part after the last backslash and upper-cases it, e.g.
                ' ...\logo.jpg becomes LOGO.JPG, so it can be compared with the upper-cased saved
                ' name below.
                Dim filename As String = file.Remove(0, file.LastIndexOf("\") + 1).ToUpper
                ComboImmagini.Items.Add(filename)
            Next
            files = IO.Directory.GetFiles(dirDitta, "*.jpg")
            For Each file As String In files
                Dim filename As String = file.Remove(0, file.LastIndexOf("\") + 1).ToUpper
                ComboImmagini.Items.Add(filename)
            Next
        Else
            Dim rs As New MdbSQL.Recordset
            ' Database mode lists the names of ByteFiles rows whose tipofile is INTE, in ID order,
            ' upper-cased like the folder names.
            rs.Open(db, "select * from ByteFiles where " & Ge.Cw("tipofile", "=", "INTE") & " Order by ID", False, "", Nothing, False, False, Nothing, 30)
            ' The recordset signals its end through NoMatch; the MoveNext after each row is what
            ' ends the loop.
            While Not rs.NoMatch
                ComboImmagini.Items.Add(rs.Field("NomeFILE").Value.ToString.ToUpper)
                rs.MoveNext()
            End While
            rs.Dispose()
        End If
        '
        EcImmagineIntestazione.Value = Ge.ReadINIfile(db, "ImpostazioniVarie", "EcImmagineIntestazione", "")
        ' Selecting index 0 first gives the fallback noted above; the next line moves the
        ' selection only to an item equal to the upper-cased saved name.
        ComboImmagini.SelectedIndex = 0
        ComboImmagini.SelectedItem = UCase(EcImmagineIntestazione.Value)
        If ByteFilesImmaginiNelDb = False Then
            ' A saved name missing from the list leaves the empty entry selected, so the two
            ' differ and a warning is shown. The field is cleared, but the stored setting changes
            ' only through pSalvaIntestazione. An empty saved name matches the empty entry and
            ' gives no warning; database mode skips this check.
            If ComboImmagini.SelectedItem <> UCase(EcImmagineIntestazione.Value) Then
                MsgBox("Non esiste più l'immagine " + EcImmagineIntestazione.Value + " di intestazione", MsgBoxStyle.Information)
                EcImmagineIntestazione.Value = ""
            End If
        End If
    End Sub
    '
    Private Sub StEstrattoConto_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Closes the connection opened on load; every handler depends on db, so none can do useful
        ' work after this.
        db.mClose()
    End Sub
    ''' <summary>
    ''' Runs when a CFP value is found. Both account fields are set up for that type, get a "Da " or
    ''' "A " caption prefix and are cleared, and the range is then reset to every account of the
    ''' type.
    ''' </summary>
    Private Sub CFP_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles CFP.Trovato
        FunzioniComuni.CFPTrovato(CFP.Value, DaConto, True)
        ' The prefix is added after CFPTrovato, so it goes onto whatever caption that call leaves.
        DaConto.zCaption = "Da " & DaConto.zCaption
        DaConto.Value = ""
        FunzioniComuni.CFPTrovato(CFP.Value, AaConto, True)
        AaConto.Value = ""
        AaConto.zCaption = "A " & AaConto.zCaption
        ' PerformClick runs pTutti_Click, which fills the cleared fields with the first and last
        ' code for the new CFP.
        pTutti.PerformClick()
    End Sub
    Private Sub DaConto_zBinocolo() Handles DaConto.zBinocolo
        FunzioniComuni.ContoZbinocolo(DaConto, True)
    End Sub
    Private Sub AaConto_zBinocolo() Handles AaConto.zBinocolo
        FunzioniComuni.ContoZbinocolo(AaConto, True)
    End Sub
    Private Sub pTutti_Click(sender As Object, e As EventArgs) Handles pTutti.Click
        ' First and last Cod in Anagrafiche restricted to the current CFP, so the range covers
        ' every account of that type.
        DaConto.Value = db.PrimoValore("Anagrafiche", "Cod", New Object() {"CFP", CFP.Value})
        AaConto.Value = db.UltimoValore("Anagrafiche", "Cod", New Object() {"CFP", CFP.Value}, False)
    End Sub
    ''' <summary>
    ''' Each save button stores one text under the key it was loaded from, then confirms with a
    ''' message.
    ''' </summary>
    Private Sub pSalvaScrittaIntesta_Click(sender As Object, e As EventArgs) Handles pSalvaScrittaIntesta.Click
        Ge.WriteINIfile(db, "ImpostazioniVarie", "ECScrittaIntesta", ECScrittaIntesta.Value)
        MsgBox("Testo salvato", MsgBoxStyle.Information)
    End Sub
    Private Sub pSalvaNoteIntesta_Click(sender As Object, e As EventArgs) Handles pSalvaNoteIntesta.Click
        Ge.WriteINIfile(db, "ImpostazioniVarie", "ECNoteIntesta", ECNoteIntesta.Value)
        MsgBox("Testo salvato", MsgBoxStyle.Information)
    End Sub
    Private Sub pSalvaNoteFinali_Click(sender As Object, e As EventArgs) Handles pSalvaNoteFinali.Click
        Ge.WriteINIfile(db, "ImpostazioniVarie", "ECNoteFinali", ECNoteFinali.Value)
        MsgBox("Testo salvato", MsgBoxStyle.Information)
    End Sub
    Private Sub pSalvaScrittaFinale_Click(sender As Object, e As EventArgs) Handles pSalvaScrittaFinale.Click
        Ge.WriteINIfile(db, "ImpostazioniVarie", "ECScrittaFinale", ECScrittaFinale.Value)
        MsgBox("Testo salvato", MsgBoxStyle.Information)
    End Sub
    Private Sub pSalvaIntestazione_Click(sender As Object, e As EventArgs) Handles pSalvaIntestazione.Click
        ' The selection goes into the field and is then saved; choosing the empty entry stores an
        ' empty name, which printing treats as no header image.
        EcImmagineIntestazione.Value = ComboImmagini.SelectedItem
        Ge.WriteINIfile(db, "ImpostazioniVarie", "EcImmagineIntestazione", EcImmagineIntestazione.Value)
        MsgBox("Intestazione salvata", MsgBoxStyle.Information)
    End Sub
    ''' <summary>
    ''' Opens the report, resolves the header image to a file path, lets LeggeAnagrafiche add every
    ''' account, then finishes the print. The button is disabled meanwhile and re-enabled both on
    ''' the early exit and before the report is finished.
    ''' </summary>
    Private Sub pStampaScadPerConto_Click(sender As Object, e As EventArgs) Handles pStampaScadPerConto.Click
        Me.Cursor = Cursors.WaitCursor
        pStampaScadPerConto.Enabled = False
        Dim StX As New MpuRe2.Mpu
        StX.Apri(FunzioniComuni.DbDitta, "StEstrattoConto", "base", False, 1, "Estratto conto nostre fatture", 1, False, True, False, False)
        ' The row opened here carries the ImmagineIntestazione field and is closed by the FineRiga
        ' after LeggeAnagrafiche returns.
        StX.NuovaRiga()
        Dim immagine As String = CStr(ComboImmagini.SelectedItem)
        If immagine <> "" Then
            ' Folder mode: the file already sits in DirDittaCorrente, so only the full path is
            ' built.
            If ByteFilesImmaginiNelDb = False Then
                If immagine <> "" Then
                    immagine = FunzioniComuni.DbDitta.DirDittaCorrente & "\" & immagine
                Else
                    immagine = ""
                End If
            Else
                Dim rs As New MdbSQL.Recordset
                ' Database mode: the bytes are fetched by name among INTE rows. With no match the
                ' print is abandoned, after the cursor and button are restored.
                rs.Open(db, "Select * from ByteFiles where TipoFile='INTE' and " & Ge.Cw("NomeFile", "=", immagine), False, "", Nothing, False, False, Nothing, 30)
                If rs.NoMatch Then
                    MsgBox("Non trovo ImmagineIntestazione=" & immagine, MsgBoxStyle.Critical)
                    rs.Dispose()
                    Me.Cursor = Cursors.Default
                    pStampaScadPerConto.Enabled = True
                    Exit Sub
                End If
                Dim bb As Byte() = rs.Field("Bytex").Value
                rs.Dispose()
                ' The bytes are written under the same name in the temporary folder, so that, as
                ' in folder mode, the report field receives a file path.
                immagine = System.IO.Path.GetTempPath & "\" & immagine
                Try
                    IO.File.WriteAllBytes(immagine, bb)
                Catch ex As Exception
                    MsgBox(immagine & vbCrLf & ex.Message, MsgBoxStyle.Exclamation)
                    immagine = ""
                End Try

            End If
        Else
            immagine = ""
        End If
        ' An empty string here means the report has no header image.
        StX.StCampo("ImmagineIntestazione", immagine, "", True)
        LeggeAnagrafiche(StX)
        ' Cursor and button are restored before FineRiga and FineStampa run.
        Me.Cursor = Cursors.Default
        pStampaScadPerConto.Enabled = True
        StX.FineRiga()
        StX.FineStampa(False, "", "", "", False)
    End Sub
    Private Sub LeggeAnagrafiche(StX As MpuRe2.Mpu)
        ' Account query for the current CFP, ordered by code.
        Dim SqlAna As String = "select Cod,Descrizione1,CFP,Email from anagrafiche Where " & Ge.Cw("cfp", "=", CFP.Value)
        ' With AaConto empty, only the account in DaConto is read. Otherwise both bounds are
        ' inclusive, e.g. C001 and C005 take every code from C001 to C005 in the database's
        ' ordering.
        If AaConto.Value = "" Then
            SqlAna &= " And " & Ge.Cw("COD", "=", DaConto.Value)
        Else
            SqlAna &= " And " & Ge.Cw("COD", ">=", DaConto.Value) & " And " & Ge.Cw("COD", "<=", AaConto.Value)
        End If
        SqlAna &= " order by cod"
        '
        Dim RsAnagrafiche As New MdbSQL.Recordset
        RsAnagrafiche.Open(db, SqlAna, False, "", Nothing, False, True, Nothing, 30)
        '
        While Not RsAnagrafiche.NoMatch
            ' An e-mail address is set only when a single account is selected, meaning equal
            ' bounds or an empty AaConto; a range prints without one.
            If DaConto.Value = AaConto.Value Or AaConto.Value = "" Then
                StX.Email(RsAnagrafiche.Field("Email").Value, "Invio estratto conto", "")
            End If
            ' OptTutto runs all three sections, OptSoloScadenze only Q_StScad and
            ' OptSoloFattNoScad only Q_StFattureDaPagare; Ant movements print only with OptTutto.
            ' The balances the two functions return are not used here.
            If OptTutto.Checked Or OptSoloScadenze.Checked Then LeggeScadPerConto(RsAnagrafiche, StX)
            If OptTutto.Checked Or OptSoloFattNoScad.Checked Then LeggeFatturePerConto(RsAnagrafiche, StX)
            If OptTutto.Checked Then LeggeAnticipiPerConto(RsAnagrafiche, StX)
            RsAnagrafiche.MoveNext()
        End While
        RsAnagrafiche.Dispose()
    End Sub

    ''' <summary>
    ''' Prints the Q_StScad rows of one account. Rows due before DaData are only summed into the
    ''' Periodo totals and shown as one carried-forward line. Rows from DaData onward are printed
    ''' one by one and summed into the Stampa totals. Returns the balance over both: amounts minus
    ''' paid and rounding.
    ''' </summary>
    Private Function LeggeScadPerConto(rsAnagrafiche As MdbSQL.Recordset, St As MpuRe2.Mpu) As Decimal
        Dim TotStampaImporto As Decimal = 0
        Dim TotStampaPagato As Decimal = 0
        Dim TotPeriodoImporto As Decimal = 0
        Dim TotPeriodoPagato As Decimal = 0
        '
        Dim RsScad As New MdbSQL.Recordset
        Dim Sql = "select * from Q_StScad "
        ' Only the upper date bound is in the query, because earlier rows must reach the loop to
        ' build the carried-forward totals.
        Sql &= " where " & Ge.Cw("DataScad", "<=", AaData.Value)
        Sql &= " and " & Ge.Cw("cfp", "=", CFP.Value) & " and " & Ge.Cw("conto", rsAnagrafiche("cod").Value)
        If SoloTipoScad.Value <> "" Then
            Sql &= " and " & Ge.Cw("TipoScadenza", SoloTipoScad.Value)
        End If
        ' Without AnchePagate, only rows with saldo false are read, and each is also checked
        ' against its payments inside the loop.
        If AnchePagate.Value = False Then
            Sql &= " and " & Ge.Cw("saldo", "=", False)
        End If
        ' Ordering by DataScad puts every row before DaData ahead of the first printed one, so the
        ' carried-forward line written at that point already holds their full totals.
        Sql &= " Order by DataScad,NPROT,posi"
        RsScad.Open(db, Sql, False, "", Nothing, False, True, Nothing, 30)
        '
        Dim PrimaRiga As Boolean = True
        Dim descrizione As String
        '
        While Not RsScad.NoMatch
            ' Rows whose TipoRiva is 04 are left out of both printing and totals.
            If RsScad("TipoRiva").Value <> "04" Then
                If AnchePagate.Value = False Then
                    Dim ImportoTot As Decimal = 0
                    Dim ImportoPagato As Decimal = 0
                    ' NotaVar is looked up for this NART and passed with it to the helper. When
                    ' the total and paid amounts it gives back are equal, including both left at
                    ' zero, the row is skipped through Prossimo.
                    Dim SqlRicNota As Object = db.RicTabN(Tabe, "NotaVar", New Object() {"Articolo", RsScad("NART").Value})
                    FunzioniComuni.VerficaSeFatturaPagataNuovo(RsScad("NART").Value, SqlRicNota, db, ImportoTot, ImportoPagato, False)
                    If ImportoTot = ImportoPagato Then GoTo Prossimo
                End If
                Dim ValSegno As Integer = 1
                ' AP equal to P reverses the sign of amount, paid and rounding; e.g. IMPORTO 100,
                ' paid 40, rounding 0 give -100, -40 and a balance of -60.
                If RsScad("AP").Value = "P" Then ValSegno = -1
                Dim ImportoART As Decimal = RsScad("IMPORTO").Value * ValSegno
                Dim PagatoART As Decimal = RsScad("sommadiImportoPAGATO").Value * ValSegno
                Dim ArrATTSommaPAGATO As Decimal = RsScad("sommadiARROT").Value * ValSegno
                ' Rows due before DaData feed only the carried totals, with rounding counted as
                ' paid.
                If RsScad("datascad").Value < DaData.Value Then
                    TotPeriodoImporto += ImportoART
                    TotPeriodoPagato = TotPeriodoPagato + PagatoART + ArrATTSommaPAGATO
                Else
                    '
                    If PrimaRiga Then
                        ' The first printed row brings the account heading, followed by the
                        ' carried-forward line only if either carried total is nonzero. If every
                        ' row falls before DaData, nothing is printed, not even the totals line,
                        ' yet the returned balance still includes those rows.
                        St.NuovaRiga()
                        IntestaConto(rsAnagrafiche, St)
                        If TotPeriodoImporto <> 0 Or TotPeriodoPagato <> 0 Then
                            St.NuovaRiga()
                            St.StCampo("descrizione", "periodo precedente", "", False)
                            St.StCampo("Importo", TotPeriodoImporto, "", False)
                            St.StCampo("Pagato", TotPeriodoPagato, "", False)
                            St.StCampo("DaPagare", TotPeriodoImporto - TotPeriodoPagato, "", False)
                            St.FineRiga()
                        End If
                    End If
                    PrimaRiga = False
                    '
                    TotStampaImporto += ImportoART
                    TotStampaPagato = TotStampaPagato + PagatoART + ArrATTSommaPAGATO
                    '
                    descrizione = RsScad("CausaleArt").Value + " " + RsScad("DescrizioneCausale").Value
                    ' The description is built from the causale code and text, then the document
                    ' number and date on a new line when the helper returns any, then " del " with
                    ' DtDoc. The article and due-date descriptions follow on lines of their own
                    ' when present.
                    Dim dd As String = FunzioniComuni.N_e_DT_Doc3(RsScad)
                    If dd <> "" Then descrizione &= vbCrLf & dd

                    descrizione &= "  del " & Ge.DtToString(RsScad.Field("DtDoc").Value)
                    If RsScad("DescrizioneArt").Value <> "" Then
                        descrizione = descrizione + vbCrLf + RsScad("DescrizioneArt").Value
                    End If
                    If RsScad("DescrScadenza").Value <> "" Then
                        descrizione = descrizione + vbCrLf + RsScad("DescrScadenza").Value
                    End If
                    St.NuovaRiga()
                    St.StCampo("Nprot", RsScad("NPROT").Value, "", False)
                    St.StCampo("Est", RsScad("EST").Value, "", False)
                    ' An empty RIVA is printed as NI.
                    If RsScad("RIVA").Value <> "" Then
                        St.StCampo("riva", RsScad("RIVA").Value, "", False)
                    Else
                        St.StCampo("riva", "NI", "", False)
                    End If
                    St.StCampo("DataReg", Ge.DtToString(CDate(RsScad.Field("Dt").Value)), "", False)
                    St.StCampo("descrIZIONE", descrizione, "", False)
                    St.StCampo("DataScad", Ge.DtToString(CDate(RsScad.Field("DATASCAD").Value)), "", False)
                    St.StCampo("tipo", RsScad.Field("DescrTipoScadenza").Value, "", False)
                    St.StCampo("Importo", ImportoART, "", False)
                    St.StCampo("Pagato", PagatoART, "", False)
                    ' The Pagato column leaves rounding out, while DaPagare subtracts both; e.g.
                    ' 100 with 99.98 paid and 0.02 rounding shows Pagato 99.98 and DaPagare 0.
                    St.StCampo("DaPagare", ImportoART - (PagatoART + ArrATTSommaPAGATO), "", False)
                    If RsScad.Field("SALDO").Value = True Then
                        St.StCampo("Saldo", "X", "", False)
                    Else
                        St.StCampo("Saldo", "", "", False)
                    End If
                    St.StCampo("AP", RsScad("AP").Value.ToString, "", False)
                    ' The days column is filled only when GGritardo is checked; IntestaConto
                    ' writes its label under the same condition.
                    If GGritardo.Value = True Then
                        ' Whole days, times dropped. It is negative when the due date is later than
                        ' the emission date.
                        Dim PP = GiorniTraDate(RsScad.Field("DATASCAD").Value, DataEmissione.Value)
                        St.StCampo("GGritardo", PP.ToString, "", False)
                    End If
                    St.FineRiga()
                End If
            End If
Prossimo:
            RsScad.MoveNext()
        End While
        ' The totals line is written only if some row was printed, and adds the carried-forward
        ' amounts to the printed ones.
        If Not PrimaRiga Then
            St.StCampo("Totdescrizione", "totale scadenze al " + AaData.Value.date, "", False)
            St.StCampo("TotImporto", TotStampaImporto + TotPeriodoImporto, "", False)
            St.StCampo("TotPagato", TotStampaPagato + TotPeriodoPagato, "", False)
            St.StCampo("TotDaPagare", TotStampaImporto + TotPeriodoImporto - (TotStampaPagato + TotPeriodoPagato), "", False)
            St.StCampo("ECNoteFinali", ECNoteFinali.Value, "", False)
            St.StCampo("ECScrittaFinale", ECScrittaFinale.Value, "", False)
            St.FineRiga()
        End If
        RsScad.Dispose()
        '
        Return TotStampaImporto + TotPeriodoImporto - (TotStampaPagato + TotPeriodoPagato)
    End Function
    ''' <summary>
    ''' Whole days from dataInizio to dataFine; e.g. a due date of the 10th at 23:00 and an emission
    ''' date of the 12th at 01:00 give 2.
    ''' </summary>
    Public Function GiorniTraDate(ByVal dataInizio As Date, ByVal dataFine As Date) As Integer
        ' Normalizzo le date rimuovendo l'ora
        Dim d1 As Date = dataInizio.Date
        Dim d2 As Date = dataFine.Date

        ' Calcolo la differenza in giorni
        Dim differenza As TimeSpan = d2 - d1

        ' Both dates sit at midnight, so TotalDays is a whole number and CInt does no rounding.
        Return CInt(differenza.TotalDays)
    End Function

    ''' <summary>
    ''' Prints the Q_StFattureDaPagare rows of one account. It keeps the same carried-forward and
    ''' printed totals as the Q_StScad section, but splits rows on Dt instead of a due date, and
    ''' returns the same kind of balance.
    ''' </summary>
    Private Function LeggeFatturePerConto(rsAnagrafiche As MdbSQL.Recordset, St As MpuRe2.Mpu) As Decimal
        Dim TotStampaImporto As Decimal = 0
        Dim TotStampaPagato As Decimal = 0
        Dim TotPeriodoImporto As Decimal = 0
        Dim TotPeriodoPagato As Decimal = 0
        Dim RsFatt As New MdbSQL.Recordset
        Dim sql = "select * from Q_StFattureDaPagare "
        sql &= " where " & Ge.Cw("Dt", "<=", AaData.Value)
        sql &= " and " & Ge.Cw("cfp", "=", CFP.Value) & " and " & Ge.Cw("conto", rsAnagrafiche("cod").Value)
        If AnchePagate.Value = False Then
            ' A null SALDO counts as not settled, so such rows are kept when only unpaid ones are
            ' wanted.
            sql &= " and ( SALDO IS NULL OR " & Ge.Cw("saldo", "=", False) & ")"
        End If
        sql &= " Order by Dt,NPROT"
        RsFatt.Open(db, sql, False, "", Nothing, False, True, Nothing, 30)
        '
        Dim PrimaRiga As Boolean = True
        While Not RsFatt.NoMatch
            ' Tiporiva 04 rows are skipped as in the Q_StScad section; the paid check here uses
            ' the row's own NotaVar instead of a lookup.
            If RsFatt.Field("Tiporiva").Value <> "04" Then
                If AnchePagate.Value = False Then
                    Dim ImportoTot As Decimal = 0
                    Dim ImportoPagato As Decimal = 0
                    FunzioniComuni.VerficaSeFatturaPagataNuovo(RsFatt("Articolo").Value, RsFatt("NotaVar").Value, db, ImportoTot, ImportoPagato, False)
                    If ImportoTot = ImportoPagato Then GoTo Prossimo
                End If
                Dim tiporiga As String = RsFatt("Tiporiva").Value
                If RsFatt("dt").Value < DaData.Value Then
                    Dim ImportoART As Decimal = RsFatt("IMPORTO").Value
                    ' Rounding is added to paid from the start, so here the Pagato column includes
                    ' it.
                    Dim PagatoART As Decimal = RsFatt("sommadiImportoPAGATO").Value + RsFatt("sommadiARROT").Value
                    ' Two independent sign flips apply: NotaVar 1 negates, and Tiporiva 03 or 05
                    ' negates again, so a row with both stays positive. E.g. IMPORTO 50 with
                    ' NotaVar 1 and any other Tiporiva counts as -50.
                    If RsFatt("NotaVar").Value = "1" Then
                        ImportoART = -ImportoART
                        PagatoART = -PagatoART
                    End If
                    If tiporiga = "03" Or tiporiga = "05" Then
                        ImportoART = -ImportoART
                        PagatoART = -PagatoART
                    End If
                    TotPeriodoImporto += ImportoART
                    TotPeriodoPagato += PagatoART
                Else
                    '
                    If PrimaRiga Then
                        ' First printed row: heading, then the carried-forward line if nonzero,
                        ' its label here going into descrizioneart.
                        St.NuovaRiga()
                        IntestaConto(rsAnagrafiche, St)
                        If TotPeriodoImporto <> 0 Or TotPeriodoPagato <> 0 Then
                            St.NuovaRiga()
                            St.StCampo("descrizioneart", "periodo precedente", "", False)
                            St.StCampo("Importo", TotPeriodoImporto, "", False)
                            St.StCampo("Pagato", TotPeriodoPagato, "", False)
                            St.StCampo("DaPagare", TotPeriodoImporto - TotPeriodoPagato, "", False)
                            St.FineRiga()
                        End If
                    End If
                    PrimaRiga = False
                    '
                    Dim ImportoART As Decimal = RsFatt("IMPORTO").Value
                    Dim PagatoART As Decimal = RsFatt("sommadiImportoPAGATO").Value + RsFatt("sommadiARROT").Value
                    ' The printed rows follow the same sign rules as the carried ones.
                    If RsFatt("NotaVar").Value = "1" Then
                        ImportoART = -ImportoART
                        PagatoART = -PagatoART
                    End If
                    If tiporiga = "03" Or tiporiga = "05" Then
                        ImportoART = -ImportoART
                        PagatoART = -PagatoART
                    End If
                    '
                    TotStampaImporto += ImportoART
                    TotStampaPagato += PagatoART
                    '
                    Dim CRT As String
                    Dim descrizione As String

                    ' CRT is the causale code followed directly by its CausaliArt description. The
                    ' document number and date and the row's Descrizione are added on new lines
                    ' when present.
                    CRT = RsFatt("CausaleArt").Value + db.RicTabN("CausaliArt", "descrizione", New Object() {"Cod", RsFatt("CausaleArt").Value})
                    descrizione = FunzioniComuni.N_e_DT_Doc3(RsFatt)
                    If descrizione <> "" Then
                        CRT = CRT & vbCrLf & descrizione
                    End If
                    If RsFatt("Descrizione").Value <> "" Then
                        CRT = CRT + vbCrLf + RsFatt("Descrizione").Value
                    End If

                    St.NuovaRiga()
                    St.StCampo("Nprot", RsFatt("NPROT").Value, "", False)
                    St.StCampo("Est", RsFatt("EST").Value, "", False)
                    If RsFatt("RIVA").Value <> "" Then
                        St.StCampo("riva", RsFatt("RIVA").Value, "", False)
                    Else
                        St.StCampo("riva", "NI", "", False)
                    End If
                    St.StCampo("DataReg", Ge.DtToString(CDate(RsFatt.Field("Dt").Value)), "", False)
                    St.StCampo("caudescr", CRT, "", False)
                    ' The tipo column stays blank in this section.
                    St.StCampo("tipo", "", "", False)
                    St.StCampo("Importo", ImportoART, "", False)
                    St.StCampo("Pagato", PagatoART, "", False)
                    St.StCampo("DaPagare", ImportoART - PagatoART, "", False)
                    If RsFatt.Field("SALDO").Value = True Then
                        St.StCampo("Saldo", "X", "", False)
                    Else
                        St.StCampo("Saldo", "", "", False)
                    End If
                    St.FineRiga()
                End If
            End If
Prossimo:
            RsFatt.MoveNext()
        End While
        If Not PrimaRiga Then
            ' Totals line, written only if some row was printed.
            St.StCampo("Totdescrizione", "totale fatture non scadenziate", "", False)
            St.StCampo("TotImporto", TotStampaImporto + TotPeriodoImporto, "", False)
            St.StCampo("TotPagato", TotStampaPagato + TotPeriodoPagato, "", False)
            St.StCampo("TotDaPagare", TotStampaImporto + TotPeriodoImporto - (TotStampaPagato + TotPeriodoPagato), "", False)
            St.StCampo("ECNoteFinali", ECNoteFinali.Value, "", False)
            St.StCampo("ECScrittaFinale", ECScrittaFinale.Value, "", False)
            St.FineRiga()
        End If
        RsFatt.Dispose()
        '
        Return TotStampaImporto + TotPeriodoImporto - (TotStampaPagato + TotPeriodoPagato)
    End Function
    ''' <summary>
    ''' Prints one account's movements flagged Ant but not AntFatt. There is no date filter, so they
    ''' appear whatever window is chosen. Each movement needs a Pagamenti row matching on Posi and
    ''' Articolo, while the Articoli columns come from an outer join.
    ''' </summary>
    Private Sub LeggeAnticipiPerConto(rsAnagrafiche As MdbSQL.Recordset, St As MpuRe2.Mpu)
        Dim rsAntPra As New MdbSQL.Recordset
        Dim TotPerConto As Decimal = 0
        '
        Dim sql = "Select Pagamenti.ArticoloFattPagata As Expr3,Articoli.dt, Articoli.nprot, Articoli.est,  Articoli.riva, Articoli.causaleart,  "
        sql &= " Movimenti.* "
        sql &= "From Movimenti INNER Join "
        sql &= "Pagamenti ON Movimenti.Posi = Pagamenti.Posi And Movimenti.Articolo = Pagamenti.Articolo LEFT OUTER Join "
        sql &= "Articoli ON Movimenti.Articolo = Articoli.Articolo "
        sql &= " where " & Ge.Cw("Movimenti.Ant", "=", True) & " AND " & Ge.Cw("Movimenti.AntFatt", "=", False) & " and " & Ge.Cw("Movimenti.cfp", "=", CFP.Value) & " and " & Ge.Cw("Movimenti.conto", rsAnagrafiche("cod").Value)
        sql &= " Order by Dt"
        rsAntPra.Open(db, sql, False, "", Nothing, False, False, Nothing, 30)
        '
        Dim PrimaRiga As Boolean = True
        While Not rsAntPra.NoMatch
            If PrimaRiga Then
                St.NuovaRiga()
                IntestaConto(rsAnagrafiche, St)
            End If
            PrimaRiga = False
            '
            Dim PagatoART As Decimal = rsAntPra("impodare").Value - rsAntPra("impoavere").Value
            ' Each movement counts only as paid, impodare minus impoavere, e.g. 500 and 0 give
            ' 500; Importo and DaPagare are printed as 0.
            TotPerConto += PagatoART
            Dim CRT As String = rsAntPra("causaleart").Value + " " + db.RicTabN("CausaliArt", "descrizione", New Object() {"Cod", rsAntPra("causaleart").Value})
            St.NuovaRiga()
            St.StCampo("Nprot", rsAntPra("NPROT").Value, "", False)
            St.StCampo("Est", rsAntPra("EST").Value, "", False)
            If rsAntPra("RIVA").Value <> "" Then
                St.StCampo("riva", rsAntPra("RIVA").Value, "", False)
            Else
                St.StCampo("riva", "NI", "", False)
            End If
            St.StCampo("DataReg", Ge.DtToString(CDate(rsAntPra.Field("Dt").Value)), "", False)
            St.StCampo("caudescr", CRT, "", False)
            St.StCampo("tipo", "Anticipo", "", False)
            St.StCampo("Importo", 0, "", False)
            St.StCampo("Pagato", PagatoART, "", False)
            St.StCampo("DaPagare", 0, "", False)
            ' Unlike the other sections, these rows also carry CFP and CONTO.
            St.StCampo("CFP", rsAntPra("CFP").Value, "", False)
            St.StCampo("CONTO", rsAntPra("CONTO").Value, "", False)
            St.FineRiga()
            rsAntPra.MoveNext()
        End While
        rsAntPra.Dispose()
        ' This totals line carries only TotPagato and is written only if some row was printed; no
        ' closing notes are added here.
        If Not PrimaRiga Then
            St.StCampo("Totdescrizione", "totale anticipi non ancora attribuiti a fatture", "", False)
            St.StCampo("TotPagato", TotPerConto, "", False)
            St.FineRiga()
        End If
    End Sub
    ''' <summary>
    ''' Fills the row the caller has just opened with NuovaRiga: date window, emission date, account
    ''' code, the name from ImpostaRagSocA, and the heading texts.
    ''' </summary>
    Private Sub IntestaConto(RsAnagrafiche As MdbSQL.Recordset, st As MpuRe2.Mpu)
        st.StCampo("DaData", DaData.Value, "", False)
        st.StCampo("AaData", AaData.Value, "", False)
        st.StCampo("DataEmissione", DataEmissione.Value, "", False)
        st.StCampo("Conto", RsAnagrafiche.Field("cod").Value, "", False)
        st.StCampo("RagSocA", FunzioniComuni.ImpostaRagSocA(CFP.Value, RsAnagrafiche("cod").Value, db), "", False)
        st.StCampo("EcScrittaIntesta", ECScrittaIntesta.Value, "", False)
        st.StCampo("ECNoteIntesta", ECNoteIntesta.Value, "", False)
        ' The label is added only when the Q_StScad section also fills the days column.
        If GGritardo.Value = True Then
            st.StCampo("ScrittaGGritardo", "GG ritardo", "", False)
        End If
    End Sub

    Private Sub ComboImmagini_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboImmagini.SelectedIndexChanged

    End Sub

    Private Sub ComboImmagini_LostFocus(sender As Object, e As EventArgs) Handles ComboImmagini.LostFocus

    End Sub
End Class
