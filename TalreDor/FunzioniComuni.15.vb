' Shared helpers for a document-management program: deleting backup files, saving table forms,
' showing a SQL query in a grid, auto-numbering customer and supplier codes, saving text reports,
' showing electronic-invoice XML, and checking how far DDT, ORD and OFF documents, their lines and
' their lots have been carried into Fatture_r rows. The checks build on one another.
' VerficaSeDocumentoFatturato calls RigaGiaFatturata once per document line and turns the 0/1/2
' codes into a document status. RestituisceSuQualiFattureDocumentoFatturato, RigaGiaFatturata and
' LottoGiaScaricato format invoice references through EstremiInStringa. Several methods show
' message boxes, so they wait for the user before returning.
Imports GeneralCls.GeneralCls
Imports MdbSQL
Imports BrariZa
Imports EngineXml

Partial Module FunzioniComuni

  ''' <summary>
  ''' Collects every *.Bak file under Percorso, subfolders included, then deletes them in a second
  ''' pass. Paths containing "DittaEsempio.DIT" are kept. Any error shows its message and ends the
  ''' method; files deleted before the failure stay deleted, and the success message is not shown.
  ''' </summary>
  Sub EliminaFileBak(Percorso As String)
    Try
      Dim files As New List(Of String)
      For Each f As String In IO.Directory.EnumerateFiles(Percorso, "*.Bak", IO.SearchOption.AllDirectories)
        ' String.Contains is case-sensitive, so the exclusion only matches this exact spelling of
        ' the folder name.
        If f.Contains("DittaEsempio.DIT") Then Continue For
        files.Add(f)
      Next
      For Each f As String In files
        IO.File.Delete(f)
      Next
      MsgBox("Eliminazione file avvenuta con successo")
    Catch ex As Exception
      MsgBox(ex.Message)
    End Try
  End Sub
  ''' <summary>
  ''' The save of a table form: writes the form's fields into Rs, updates and commits, and releases
  ''' the table's lock whether or not that succeeded; an error goes on to the caller.
  ''' </summary>
  Public Sub SalvaRecordTabella(Rs As Recordset, db As Mdb, Frm As Form, Tabe As String)
    Try
      Rs.AggiornaDati(Frm)
      Rs.Update()
      db.TransactionCommit()
    Finally
      db.UnLockTabella(Tabe)
    End Try
  End Sub
  ''' <summary>
  ''' Frm is typed as Object, so setting Cursor is late-bound; any object with a Cursor property can
  ''' be passed.
  ''' </summary>
  Public Sub TabellaAllaGriglia(Frm As Object, TitoloGriglia As String, TabellaPerAprireConDoppioClick As String, StringaSql As String, db As MdbSQL.Mdb)

    Frm.Cursor = Cursors.WaitCursor

    ApreVisGriglia(TitoloGriglia)
    VisGriglia.GrigliaMov.Db = db
    VisGriglia.GrigliaMov.zCaption = TitoloGriglia

    Dim ConfigurazioneGriglia As String = String.Empty
    VisGriglia.TabellaPerAprireConDoppioClick.Text = ""

    ' The record source must be set before McRefresh1 so the refresh loads this query rather than
    ' the grid's previous one.
    VisGriglia.GrigliaMov.ZRecordSource = StringaSql
    VisGriglia.GrigliaMov.zValoreIniziale = Nothing
    VisGriglia.GrigliaMov.McRefresh1(False)
    VisGriglia.GrigliaMov.Visible = True

    Frm.Cursor = Cursors.Default
  End Sub
  ''' <summary>
  ''' Returns the next automatic code, or "" when automatic coding is off or a code cannot be made.
  ''' Val of a missing setting is 0, so a missing CodificaAutoCliFor means off, and a missing length
  ''' means 0.
  ''' </summary>
  Friend Function AssegnaCodiceCliFor(cfp As String, db As MdbSQL.Mdb) As Object
    Dim GiaVerificatoBlocco As Boolean = Val(Ge.ReadINIfile(db, "ImpostazioniVarie", "CodificaAutoCliFor", "")) <> 0
    Dim Lun As Integer = CInt(Val(Ge.ReadINIfile(db, "ImpostazioniVarie", "CodificaAutoCliForLunCod", "")))
    Dim CodAssegnato As String = ""
    If GiaVerificatoBlocco Then
      ' Fetches the value UltimoValore returns for cod among anagrafiche rows with this cfp, as
      ' the base to increment.
      Dim cod As String = CStr(db.UltimoValore("anagrafiche", "cod", New Object() {"cfp", cfp}, False))
      ' An empty result means no existing code, so Val gives 0 and the first code is 1 padded to
      ' Lun. Any non-numeric code blocks numbering and shows the message below.
      If IsNumeric(cod) Or cod = "" Then
        Dim d As Integer = CInt(Val(cod))
        ' If the current number already has more than Lun digits, the method returns "" with no
        ' message.
        If Len(d.ToString) <= Lun Then
          CodAssegnato = RiempieDiZeriSx(d + 1, Lun).ToString
          ' The padded result is accepted only when it is exactly Lun characters long; otherwise
          ' the user is warned and "" is returned.
          If Len(CodAssegnato) <> Lun Then
            MsgBox("Inserimento nuovo cliente o fornitore:" & vbCrLf & "impossibile assegnare automaticamente il codice")
            CodAssegnato = ""
          End If
        End If
      Else
        MsgBox("Inserimento nuovo cliente o fornitore:" & vbCrLf & "impossibile assegnare automaticamente il codice numerico in quanto esistono già elementi con codifica alfanumerica")
        CodAssegnato = ""
      End If
    End If
    Return CodAssegnato
  End Function
  ''' <summary>
  ''' Shows a preview of the report, then writes the full text to a timestamped file under
  ''' Documents\TalreDorReport and opens it with Execute.
  ''' </summary>
  Public Sub SalvaReport(StringaReport As String, NomeFileTxt As String, Optional MostraOperazEseguita As Boolean = True)
    Dim StringaRidotta As String = ""
    Dim StringaMessaggio As String = ""
    ' Reports under 200 characters are shown whole. A 250-character report shows its first 199
    ' characters plus "......", and the message then calls the file the "completo" report.
    If StringaReport.Length < 200 Then
      StringaRidotta = StringaReport
    Else
      StringaRidotta = StringaReport.Substring(0, 199) & "......"
      StringaMessaggio = "completo"
    End If
    If MostraOperazEseguita Then StringaRidotta = "OPERAZIONE ESEGUITA" & vbCrLf & vbCrLf & StringaRidotta
    MsgBox(StringaRidotta & vbCrLf & vbCrLf & "premendo Ok viene mostrato il report " & StringaMessaggio, MsgBoxStyle.Information)
    Dim FilePathName As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\TalreDorReport\"
    If Not Ge.EsisteCartella(FilePathName) Then IO.Directory.CreateDirectory(FilePathName)
    ' Month, day, hour and minute are not zero-padded. 1:15 and 11:05 both give "115", and
    ' WriteAllText replaces an existing file, so a later report with the same name and stamp
    ' overwrites the earlier one.
    Dim MeData As String = Now.Year.ToString & "-" & Now.Month.ToString & "-" & Now.Day.ToString & "-" & Now.Hour.ToString & Now.Minute.ToString
    Dim PathFile As String = FilePathName & NomeFileTxt & "-" & MeData & ".txt"
    IO.File.WriteAllText(PathFile, StringaReport)
    Execute(PathFile)
  End Sub
  ''' <summary>
  ''' Sets a wait cursor and hands the XML file to FrontendXml.FrontEnd.ShowFile together with the
  ''' StampaFE setting and the MDI parent. It returns the bytes that call produces.
  ''' </summary>
  Public Function ShowFileXml(ByRef MeForm As Form, FileNameOriginale As String, scritta As String, ByRef Eccezione As Object, OpenSSL As Boolean, Optional Intestazione As String = "", Optional mapi As MAPIobjects = Nothing, Optional NoShow As Boolean = False) As Byte()
    MeForm.Cursor = Cursors.WaitCursor
    ' DoEvents lets the cursor change repaint before the long-running ShowFile call blocks the UI
    ' thread.
    Application.DoEvents()
    Dim BestSeverity As XmlEnums.Severity = XmlEnums.Severity.Information
    Dim ListErrori As List(Of String) = Nothing
    Dim StampaFE As Database.Database_INIFILE = Database.Database_INIFILE.readValue("DatiDitta", "StampaFE", Nothing)
    Dim Exc As Exception = Nothing
    Dim ss As String = ""
    Dim Ris() As Byte = FrontendXml.FrontEnd.ShowFile(MeForm, StampaFE, FileNameOriginale, scritta, MeForm.MdiParent, BestSeverity, ss, Exc, ListErrori, OpenSSL, True, Intestazione, mapi, NoShow)
    ' Only the error list goes back to the caller. Eccezione keeps its incoming value when
    ' ShowFile returns no list.
    If Not IsNothing(ListErrori) Then
      Eccezione = ListErrori
    End If
    MeForm.Cursor = Cursors.Default
    Application.DoEvents()
    ' Any message ShowFile puts in ss is shown after the cursor is restored.
    If ss <> "" Then
      MsgBox(ss, MsgBoxStyle.Exclamation, "Fattura Elettronica")
    End If
    Return Ris
  End Function
  ''' <summary>
  ''' Appends text as a new line. Stringa "" plus "A" gives "A", and then adding "B" gives "A" &amp;
  ''' vbCrLf &amp; "B", with no leading blank line.
  ''' </summary>
  Public Sub CC(ByRef Stringa As String, ByVal StringaDaAccodare As String)
    If Stringa <> "" Then Stringa = Stringa & vbCrLf
    Stringa = Stringa & StringaDaAccodare
  End Sub
  Public Function DeCriptaUt(Utente As String, Stringa As String) As String

    Dim MeStringaDecript As String = Stringa
    Return MeStringaDecript
  End Function
  Public Function CriptaUt(Utente As String, Stringa As String) As String
    Dim MeStringaCript As String = Stringa
    Return MeStringaCript
  End Function
  ''' <summary>
  ''' Returns 0 for an unknown TipologiaDoc and also when every line returns 0 from
  ''' RigaGiaFatturata. It returns 3 or 4 on the whole-document path and 5 when the document has no
  ''' lines. When some lines return 1 or 2, it returns 2 if every line returns 2 and 1 otherwise.
  ''' </summary>
  Function VerficaSeDocumentoFatturato(ByVal ArticoloDelDocumentoDaFatturare As Long, ByVal TipologiaDoc As String,
                                       db As MdbSQL.Mdb, Optional ByVal AnchePrezzi As Boolean = False) As Integer
    Dim Stato As Integer = 0
    Dim DbLoc As MdbSQL.Mdb = db
    Dim TabEpAdeguata As String = ""
    Dim TabNlAdeguata As String = ""

    ' The c- and f- prefixes map to the same Fatture_r link columns. Any other value jumps to fine
    ' and returns 0.
    Select Case TipologiaDoc
      Case "c-DDT", "f-DDT"
        TabEpAdeguata = "ArtDdtFat"
        TabNlAdeguata = "NLDdtFat"
      Case "c-ORD", "f-ORD"
        TabEpAdeguata = "ArtOrdFat"
        TabNlAdeguata = "NLOrdFat"
      Case "c-OFF", "f-OFF"
        TabEpAdeguata = "ArtOffFat"
        TabNlAdeguata = "NLOffFat"
      Case Else
        GoTo fine
    End Select

    Dim Rs As New MdbSQL.Recordset

    ' se la Tabella FattureR NON ha il campo TabEpAdeguata, allora NON dovra essere verificato anche il contenuto del campo TabNlAdeguata
    If DbLoc.Esiste("Fatture_r", TabEpAdeguata, ArticoloDelDocumentoDaFatturare, TabNlAdeguata, 0) Then
      Rs.Open(DbLoc, "SELECT * from Fatture_r WHERE " & Ge.Cw(TabEpAdeguata, ArticoloDelDocumentoDaFatturare) & " And " & TabNlAdeguata & "<>0")
      If Rs.NoMatch Then Stato = 3 Else Stato = 4
      Rs.Dispose()
    Else

      Dim NumRigheDelDocumento As Integer = 0
      Dim NumRigheNonFatturate As Integer = 0
      Dim NumRigheSoloParzFatturate As Integer = 0

      Dim StrSql As String
      ' The document's own lines are Fatture_r rows whose Articolo is the document, excluding rows
      ' flagged Escludo, taken in posi order. Each row's NL is checked on its own.
      StrSql = "SELECT * from Fatture_r WHERE " & Ge.Cw("Articolo", ArticoloDelDocumentoDaFatturare) & " And " & Ge.Cw("Escludo", False) & " order by posi"
      Rs.Open(DbLoc, StrSql)
      Do Until Rs.NoMatch
        NumRigheDelDocumento += 1
        Select Case RigaGiaFatturata(ArticoloDelDocumentoDaFatturare, Rs("NL").Value, False, TipologiaDoc, db, , , AnchePrezzi)
          Case 2 : NumRigheNonFatturate += 1
          Case 1 : NumRigheSoloParzFatturate += 1
        End Select
        Rs.MoveNext()
      Loop
      Rs.Dispose()

      ' Example: three lines returning 2, 1 and 0 give one count of each, so Stato is 1. Three
      ' lines all returning 2 give Stato 2.
      If NumRigheDelDocumento = 0 Then
        Stato = 5
      ElseIf NumRigheNonFatturate = 0 And NumRigheSoloParzFatturate = 0 Then
        Stato = 0
      ElseIf NumRigheNonFatturate < NumRigheDelDocumento Then
        Stato = 1
      ElseIf NumRigheNonFatturate = NumRigheDelDocumento Then
        Stato = 2
      ElseIf NumRigheNonFatturate > NumRigheDelDocumento Then
        Stato = 9999
        MsgBox("Attenzione: n.righe fatturate > n.righe del documento")
      End If
    End If
fine:
    Return Stato
  End Function
  ''' <summary>
  ''' Accepts only the bare "DDT" or "ORD", with no c-/f- prefix. Any other value returns False.
  ''' </summary>
  Public Function VerficaSeDocumentoTuttoSaldato(ByVal Articolo As Long, ByVal OFF_o_ORD_o_DDT As String, ByVal db As MdbSQL.Mdb) As Boolean
    'verifica se un documento(OFF_o_ORD_o_DDT) è Saldato
    Dim StatoDocSaldabileOpositivoInFattura As Boolean = False
    Dim StrSql As String = ""
    Dim DbLoc As MdbSQL.Mdb = db
    Dim TabellaScarichiDaVerificare As String = ""
    ' Serve a mettere i risultati della verifica
    Dim RsConta As MdbSQL.Recordset
    Dim TabTestEffAdeguata As String = ""
    Dim CampoNLDocAdeguato As String = ""
    Dim CampoSaldoDocAdeguato As String = ""

    ' Determino su quale precarico lavorare
    Select Case OFF_o_ORD_o_DDT
      Case "DDT"
        CampoNLDocAdeguato = "NLDdtFat"
        CampoSaldoDocAdeguato = "SaldoDdt"
        TabellaScarichiDaVerificare = "[A_0_Ddt_r_e_Scarichi]"
        TabTestEffAdeguata = "A_0_DdtAPluto"
      Case "ORD"
        CampoNLDocAdeguato = "NLOrdFat"
        CampoSaldoDocAdeguato = "SaldoOrd"
        TabellaScarichiDaVerificare = "[A_0_Ordini_r_e_Scarichi]"
        TabTestEffAdeguata = "A_0_OrdiniAPluto"
      Case Else
        Return StatoDocSaldabileOpositivoInFattura
    End Select

    RsConta = New MdbSQL.Recordset

    ' The query lists the document's scarichi rows still open. Only whether it returns any row is
    ' used, so the selected columns matter only for grouping.
    StrSql = "Select distinct dbo." & TabellaScarichiDaVerificare & ".Articolo, dbo.Fatture.TipoDoc, dbo.TipiFatture.TipologiaDoc, dbo.Fatture.Fatturo, dbo.Articoli.DtDoc, dbo.Articoli.NDoc, dbo.Articoli.CFP, dbo.Articoli.Conto "
    StrSql = StrSql & " From dbo.TipiFatture LEFT OUTER Join  dbo.Fatture ON dbo.TipiFatture.Cod = dbo.Fatture.TipoDoc "
    StrSql = StrSql & " Right OUTER Join  dbo." & TabellaScarichiDaVerificare & " LEFT OUTER Join "
    StrSql = StrSql & " dbo.Articoli On dbo." & TabellaScarichiDaVerificare & ".Articolo = dbo.Articoli.Articolo On dbo.Fatture.Articolo = dbo." & TabellaScarichiDaVerificare & ".Articolo "
    StrSql = StrSql & " Where " & Ge.Cw("Articoli.Articolo", "=", Articolo)
    StrSql = StrSql & " Group By dbo." & TabellaScarichiDaVerificare & ".Articolo, dbo." & TabellaScarichiDaVerificare & "." & CampoNLDocAdeguato & ", dbo." & TabellaScarichiDaVerificare & "." & CampoSaldoDocAdeguato & ", "
    StrSql = StrSql & " dbo.Fatture.TipoDoc, dbo.TipiFatture.TipologiaDoc, dbo.Fatture.Fatturo, dbo.Articoli.DtDoc, dbo.Articoli.NDoc, dbo.Articoli.CFP, dbo.Articoli.Conto "
    ' AND binds tighter than OR, so a row qualifies when its NL column is NULL, or when its saldo
    ' is 0 and the document is not in TabTestEffAdeguata.
    StrSql = StrSql & " HAVING(dbo." & TabellaScarichiDaVerificare & "." & CampoNLDocAdeguato & " Is NULL) Or  (dbo." & TabellaScarichiDaVerificare & "." & CampoSaldoDocAdeguato & " = 0) And (dbo." & TabellaScarichiDaVerificare & ".Articolo "
    StrSql = StrSql & "       Not In  (Select  Articolo  From " & TabTestEffAdeguata & ")) "

    RsConta.Open(DbLoc, StrSql)
    ' No qualifying row means every line is settled, so the result is True.
    If RsConta.NoMatch Then
      ' OK, il documento E' TUTTO SALDATO
      StatoDocSaldabileOpositivoInFattura = True
    Else
      ' NO, il documento NON E' TUTTO SALDATO
      StatoDocSaldabileOpositivoInFattura = False
    End If
    RsConta.Dispose()

    Return StatoDocSaldabileOpositivoInFattura
  End Function
  ''' <summary>
  ''' Builds a text listing the invoices that link to the document. Each entry starts with vbCrLf
  ''' and gives the invoice identification and the linked quantity.
  ''' </summary>
  Public Function RestituisceSuQualiFattureDocumentoFatturato(ByVal ArticoloDelDocumentoDaFatturare As Long,
                                                              ByVal TipologiaDoc As String, db As MdbSQL.Mdb) As String
    Dim Ris As String = ""
    Dim DbLoc As MdbSQL.Mdb = db

    ' Codice aggiunto successivamente per indicare il n.fattura nel precarico 
    ' in cui sono riportati scarichi eseguiti per Riferimento Incrociato in Carichi
    Dim TabEpAdeguata, TabNlAdeguata As String
    Select Case TipologiaDoc
      Case "c-DDT", "f-DDT"
        TabEpAdeguata = "ArtDdtFat"
        TabNlAdeguata = "NLDdtFat"
      Case "c-ORD", "f-ORD"
        TabEpAdeguata = "ArtOrdFat"
        TabNlAdeguata = "NLOrdFat"
      Case "c-OFF", "f-OFF"
        TabEpAdeguata = "ArtOffFat"
        TabNlAdeguata = "NLOffFat"
      Case Else
        Return Ris
    End Select

    Dim Rs As New MdbSQL.Recordset
    Dim Rs1 As New MdbSQL.Recordset
    Dim Rs2 As New MdbSQL.Recordset
    Dim StrSql As String

    ' se la Tabella FattureR NON ha il campo TabEpAdeguata, allora NON dovra essere verificato anche il contenuto del campo TabNlAdeguata
    If DbLoc.Esiste("Fatture_r", TabEpAdeguata, ArticoloDelDocumentoDaFatturare, TabNlAdeguata, 0) Then
      StrSql = "Select * from fatture_r Where " & Ge.Cw(TabEpAdeguata, "=", ArticoloDelDocumentoDaFatturare) & " And " & Ge.Cw(TabNlAdeguata, "=", 0)
      Rs1.Open(DbLoc, StrSql)
      If Not Rs1.NoMatch Then
        StrSql = "Select Articoli.nprot,Articoli.est,Articoli.ndoc,Articoli.DtDoc,Fatture.tipodoc from Articoli "
        StrSql = StrSql & "INNER Join Fatture On Articoli.Articolo = Fatture.Articolo"
        ' Rs1's Articolo is the invoice's own header, joined with Fatture to read its type,
        ' protocol, number and date.
        StrSql = StrSql & " Where " & Ge.Cw("Articoli.Articolo", "=", Rs1("Articolo").Value)
        Rs2.Open(DbLoc, StrSql)
        If Not Rs2.NoMatch Then
          Ris = Ris & vbCrLf & EstremiInStringa(Rs2("Tipodoc").Value, CLng(Rs2("Nprot").Value.ToString), Rs2("est").Value, Rs2("Ndoc").Value, Rs2("DtDoc").Value)
          Ris = Ris & " q." & Format(Rs1("quantita").Value, "#.#")
        End If
        Rs2.Dispose()
      End If
      Rs1.Dispose()
    End If

    ' Then, for each line of the document in posi order, every invoice row linked to that line
    ' number is appended.
    StrSql = "Select * from Fatture_r WHERE " & Ge.Cw("Articolo", ArticoloDelDocumentoDaFatturare) & " order by posi"
    Rs.Open(DbLoc, StrSql)
    Do Until Rs.NoMatch
      StrSql = "Select * from fatture_r Where " & Ge.Cw(TabEpAdeguata, "=", ArticoloDelDocumentoDaFatturare) & " And " & Ge.Cw(TabNlAdeguata, "=", Rs("NL").Value)
      Rs1.Open(DbLoc, StrSql)
      Do Until Rs1.NoMatch
        StrSql = "Select Articoli.nprot,Articoli.est,Articoli.ndoc,Articoli.DtDoc,Fatture.tipodoc from Articoli "
        StrSql = StrSql & "INNER Join Fatture On Articoli.Articolo = Fatture.Articolo"
        StrSql = StrSql & " Where " & Ge.Cw("Articoli.Articolo", "=", Rs1("Articolo").Value)
        Rs2.Open(DbLoc, StrSql)
        If Not Rs2.NoMatch Then
          Ris = Ris & vbCrLf & EstremiInStringa(Rs2("Tipodoc").Value, CLng(Rs2("Nprot").Value.ToString), Rs2("est").Value, Rs2("Ndoc").Value, Rs2("DtDoc").Value)
          Ris = Ris & " q." & Format(Rs1("quantita").Value, "#.#")
        End If
        Rs2.Dispose()
        ' The length is checked after each entry is added, so the text can pass 250 characters by
        ' one entry before " ..." ends it. Rs1 is disposed here because the code after Fine only
        ' disposes Rs.
        If Len(Ris) > 250 Then
          Ris = Ris & " ..."
          Rs1.Dispose()
          GoTo Fine
        End If
        Rs1.MoveNext()
      Loop
      Rs1.Dispose()
      Rs.MoveNext()
    Loop
Fine:
    Rs.Dispose()
    Return Ris
  End Function
  ''' <summary>
  ''' Returns 0 when NL is 0, when the type is unknown, or when no invoice row links to this line.
  ''' It returns 1 when rows exist but none has the saldo flag set, and 2 when at least one has it.
  ''' ScaricoRest receives the sum of the linked quantities.
  ''' </summary>
  Public Function RigaGiaFatturata(ByVal Articolo As Long, ByVal NL As Long, ByVal Segnalo As Boolean,
                                   ByVal TipologiaDoc As String, db As MdbSQL.Mdb,
                                   Optional ByRef ScrittaRest As String = "", Optional ByRef ScaricoRest As Decimal = 0, Optional ByVal AnchePrezzi As Boolean = False) As Integer

    Dim StatoRigaFatturata As Integer = 0
    ScaricoRest = 0
    ' ScaricoRest is reset before this early return, but ScrittaRest is not, so on these paths the
    ' caller's text is left unchanged.
    If NL = 0 Then Return StatoRigaFatturata

    Dim Articoli_r_Soggetta1, Articoli_r_Soggetta2, Articoli_r_Soggetta3 As String
    Select Case TipologiaDoc
      Case "c-DDT", "f-DDT"
        Articoli_r_Soggetta1 = "ArtDdtFat"
        Articoli_r_Soggetta2 = "NLDdtFat"
        Articoli_r_Soggetta3 = "SaldoDdt"
      Case "c-ORD", "f-ORD"
        Articoli_r_Soggetta1 = "ArtOrdFat"
        Articoli_r_Soggetta2 = "NLOrdFat"
        Articoli_r_Soggetta3 = "SaldoOrd"
      Case "c-OFF", "f-OFF"   'però oltre ad essere senza senso ... non è possibile che non darebbe problemi in Fatture_r
        Articoli_r_Soggetta1 = "ArtOffFat"
        Articoli_r_Soggetta2 = "NLOffFat"
        Articoli_r_Soggetta3 = "SaldoOff"
      Case Else
        Return StatoRigaFatturata
    End Select

    ScrittaRest = ""
    Dim Rs As New MdbSQL.Recordset
    Dim StrSql As String
    Dim EsisteProtEN As Boolean = False
    Dim Reg As String

    Reg = ""
    StrSql = "Select Fatture_r.*,Articoli.* from Fatture_r "
    StrSql = StrSql & " Left OUTER JOIN Articoli On Fatture_R.Articolo = Articoli.Articolo "
    StrSql = StrSql & " where " & Ge.Cw(Articoli_r_Soggetta1, "=", Articolo) & " And " & Ge.Cw(Articoli_r_Soggetta2, "=", NL)
    Rs.Open(db, StrSql)
    ' Example: two linked rows with quantities 3 and 2, one of them flagged saldo, give
    ' ScaricoRest 5 and return 2, with "Riga fatturata tramite:" above both entries.
    If Not Rs.NoMatch Then
      Do Until Rs.NoMatch
        If ScrittaRest <> "" Then ScrittaRest = ScrittaRest & vbCrLf
        ' An empty Ndoc is labelled as the document currently being edited.
        If Rs("Ndoc").Value <> "" Then
          ScrittaRest = ScrittaRest & EstremiInStringa(Rs("Tipodoc").Value, Rs("Nprot").Value, Rs("Est").Value, Rs("Ndoc").Value, Rs("DtDoc").Value)
        Else
          ScrittaRest = ScrittaRest & " documento corrente"
        End If
        ScrittaRest = ScrittaRest & " q." & Format(Rs("quantita").Value, "#.#")
        If Rs(Articoli_r_Soggetta3).Value = True Then
          EsisteProtEN = True
        End If
        ScaricoRest = ScaricoRest + Rs("quantita").Value
        ' With AnchePrezzi each entry also shows the price, any discount text from StringaSconti,
        ' and the line amount.
        If AnchePrezzi Then
          ScrittaRest = ScrittaRest & " prezzo " & Format(Rs("prezzo").Value, "###,###,##0.00")
          Dim MeStr As String = StringaSconti(Rs, db)
          If MeStr <> "" Then ScrittaRest = ScrittaRest & " sc." & MeStr
          ScrittaRest = ScrittaRest & " importo " & Format(Rs("importo").Value, "###,###,##0.00")
        End If
        Rs.MoveNext()
      Loop

      Dim Giudizio As String = "fatturata"
      ' Characters 3 to 5 of TipologiaDoc give the type, so "c-ORD" and "f-OFF" are reported as
      ' "scaricata" rather than "fatturata".
      If Mid(TipologiaDoc, 3, 3) = "ORD" Or Mid(TipologiaDoc, 3, 3) = "OFF" Then
        Giudizio = "scaricata"
      End If
      If EsisteProtEN Then
        StatoRigaFatturata = 2
        ScrittaRest = "Riga " & Giudizio & " tramite:" & vbCrLf & ScrittaRest
      Else
        StatoRigaFatturata = 1
        ScrittaRest = "Riga " & Giudizio & " parzialmente tramite:" & vbCrLf & ScrittaRest
      End If
    Else
      StatoRigaFatturata = 0
    End If
    ' The message box appears only when Segnalo is set and the line is linked to at least one
    ' invoice row.
    If Segnalo And StatoRigaFatturata <> 0 Then MsgBox(ScrittaRest, MsgBoxStyle.Information)
    Rs.Dispose()
    Return StatoRigaFatturata
  End Function
  ''' <summary>
  ''' Checks a load line against the rows that draw from it through ArtLottoScar/NlLottoScar. It
  ''' compares the summed quantity with QuantitaCarico and returns 0 (none), 1 (partial or excess)
  ''' or 2 (exact).
  ''' </summary>
  Public Function LottoGiaScaricato(ByVal Articolo As Long, ByVal NL As Long, ByVal QuantitaCarico As Decimal, ByVal Segnalo As Boolean, db As MdbSQL.Mdb, Optional ByRef ScrittaRest As String = "") As Integer
    Dim StatoLottoGiaScaricato As Integer = 0
    Dim Rs As New MdbSQL.Recordset
    Dim ScaricoRest As Decimal = 0
    Dim StrSql As String

    ScrittaRest = ""
    StrSql = "Select Fatture_r.*,Articoli.* from Fatture_r "
    StrSql = StrSql & " Left OUTER JOIN Articoli On Fatture_R.Articolo = Articoli.Articolo "
    StrSql = StrSql & " where " & Ge.Cw("ArtLottoScar", "=", Articolo) & " And " & Ge.Cw("NlLottoScar", "=", NL)
    Rs.Open(db, StrSql)
    If Not Rs.NoMatch Then
      Do Until Rs.NoMatch
        ScaricoRest = ScaricoRest + Rs("Quantita").Value
        If ScrittaRest <> "" Then ScrittaRest = ScrittaRest & vbCrLf
        If Rs("Ndoc").Value <> "" Then
          ScrittaRest = ScrittaRest & EstremiInStringa(Rs("Tipodoc").Value, Rs("Nprot").Value, Rs("Est").Value, Rs("Ndoc").Value, Rs("DtDoc").Value)
        Else
          ScrittaRest = ScrittaRest & " corrente"
        End If
        ScrittaRest = ScrittaRest & " q." & Format(Rs("quantita").Value, "#.#")
        Rs.MoveNext()
      Loop
      ' Example: a load of 10 with draws of 4 and 6 gives 2. Draws of 4 and 8 give 12, so the
      ' result is 1 with the "superiore al carico" text.
      If ScaricoRest < QuantitaCarico Then
        StatoLottoGiaScaricato = 1
        ScrittaRest = "Lotto scaricato parzialmente tramite:" & vbCrLf & ScrittaRest
      End If
      If ScaricoRest = QuantitaCarico Then
        StatoLottoGiaScaricato = 2
        ScrittaRest = "Lotto scaricato totalmente tramite:" & vbCrLf & ScrittaRest
      End If
      If ScaricoRest > QuantitaCarico Then
        StatoLottoGiaScaricato = 1
        ScrittaRest = "Lotto scaricato in quantità superiore al carico tramite " & vbCrLf & ScrittaRest
      End If
    Else
      ScrittaRest = "Lotto non scaricato"
      StatoLottoGiaScaricato = 0
    End If
    ' Unlike RigaGiaFatturata, this shows the message whenever Segnalo is set, including the
    ' "Lotto non scaricato" case.
    If Segnalo Then MsgBox(ScrittaRest, MsgBoxStyle.Information)
    Rs.Dispose()
    Return StatoLottoGiaScaricato
  End Function
  ''' <summary>
  ''' Nprot and Est are joined without a space, so protocol 12 with suffix "/A" reads "N.prot.
  ''' 12/A".
  ''' </summary>
  Private Function EstremiInStringa(ByVal TipoDoc As String, ByVal Nprot As Long, ByVal Est As String, ByVal NDoc As String, ByVal DtDoc As Date) As String
    Return "Tipodoc. " & TipoDoc & " N.prot. " & Nprot.ToString & Est & " N.doc. " & NDoc & " del " & Ge.DtToString(DtDoc)
  End Function

End Module
