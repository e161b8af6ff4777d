' Imports a company's archives from another accounting program's database files into the current
' company database. On load the form opens `db` for the current company and fills in default
' values. The import button checks the company and asks for confirmation, then reads the selected
' INI file to find the accounting and due-date files and stores them in `NomeFileCont32` and
' `NomeFileScad32`. It then runs a fixed sequence of import routines, which share `db`, the log
' writer `Fi` and `Label1` for progress. The connection opened on load is closed in `FormClosing`.
Partial Public Class zImportazioni
  Inherits System.Windows.Forms.Form

  ' Variabili usate tra le varie funzioni


  Private Sub StMov_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
    db.Open(EN, DbDitta.StrConn, My.Forms.Start, Me)
    Ge.SettaDbSuTuttiGliRt(Me, db)
    ' The default year is the `anni` row whose `predef` equals -1, which is how Access stores a
    ' True boolean.
    AnnoX.Value = db.RicTabN("anni", "anno", "predef", -1)
    CartellaTI.Value = "C:\TI"
    SoloCliForProdotti.Value = True
    Label1.Text = ""
    ' The customer summary-account picker lists only `zconti` rows with cfp 'p' and ContoRiepCF
    ' 'C'. Its starting value is looked up from `anagrafiche` filtered on cfp 'P' and contoriepcf
    ' 'C'. The supplier picker below does the same with 'F'.
    ContoRiepCli.zRecordSource = "select * from zconti where cfp='p' and " & Ge.Cw("ContoRiepCF", "=", "C")
    ContoRiepCli.Value = db.PrimoValore("anagrafiche", "Cod", "cfp", "P", "contoriepcf", "C")
    ContoRiepFor.zRecordSource = "select * from zconti where cfp='p' and " & Ge.Cw("ContoRiepCF", "=", "F")
    ContoRiepFor.Value = db.PrimoValore("anagrafiche", "Cod", "cfp", "P", "contoriepcf", "F")
  End Sub

  Private Sub PEseguiImportazione_Click(sender As System.Object, e As System.EventArgs) Handles PEseguiImportazione.Click

    Track("", DbDitta, "zimportazioni>PEseguiImportazione_click", Utility.OperazioneTracciatura.Apre)

    ' The check ignores case, so any company folder whose path contains DITTAESEMPIO in any casing
    ' is refused before anything is deleted.
    If UCase(DbDitta.DirDittaCorrente).Contains("DITTAESEMPIO") Then
      MsgBox("Sulla ditta " & DbDitta.DirDittaCorrente & " non è consentita l'importazione", MsgBoxStyle.Information)
      Exit Sub
    End If

    If SoloCliForProdotti.Value = False Then
      ' `DefaultButton2` makes No the default button, so pressing Enter cancels. The warning names
      ' a wider set of data when the full import is chosen.
      If MsgBox("ATTENZIONE: se ci sono dati inseriti (clienti, fonitori, prodotti, causali, registrazioni contabili, fatture, ecc.) sulla ditta " & DbDitta.DirDittaCorrente & vbLf & "VERRANNO ELIMINATI" & vbLf & vbLf & "si vuole procedere ?", MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo) = vbNo Then Exit Sub
    Else
      If MsgBox("ATTENZIONE: gli eventuali clienti, fonitori e prodotti già inseriti sulla ditta " & DbDitta.DirDittaCorrente & vbLf & "VERRANNO ELIMINATI" & vbLf & vbLf & "si vuole procedere ?", MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo) = vbNo Then Exit Sub
    End If
    ' dinamico path ditta
    If Ge.EsisteFile(CartellaTIContabilita + "\" + ComboDitte.SelectedItem) = False Then
      MsgBox("Non è stata selezionata una ditta valida (file " + CartellaTIContabilita + "\" + ComboDitte.SelectedItem + " non esistente)", MsgBoxStyle.Information)
      Exit Sub
    End If
    ' File number 1 stays open until `FileClose(1)`, so every early exit below closes it before
    ' leaving.
    FileOpen(1, CartellaTIContabilita + "\" + ComboDitte.SelectedItem, OpenMode.Binary)
    Try
    ' The INI file must start with three lines in this order: [ARCHIVI], CONTABILITA=...,
    ' SCADENZARIO=... Anything else is rejected as incompatible.
    Dim Linea As String = LineInput(1)
    If UCase(Linea) <> "[ARCHIVI]" Then
      FileClose(1)
      MsgBox("file incompatibile", MsgBoxStyle.Information)
      Exit Sub
    End If
    Linea = LineInput(1)
    If UCase(Mid(Linea, 1, 12)) <> "CONTABILITA=" Then
      FileClose(1)
      MsgBox("file incompatibile", MsgBoxStyle.Information)
      Exit Sub
    End If
    ' A value with no backslash is a relative name and is resolved against the parent folder of
    ' `CartellaTIContabilita` plus a subfolder named after the INI file. For example, folder
    ' C:\TI\DATI, item DITTA1.INI and line CONTABILITA=CONT.MDB give C:\TI\DITTA1\CONT.MDB,
    ' because `Mid(...,13,...)` skips the 12-character key.
    If Linea.LastIndexOf("\") = -1 Then
      NomeFileCont32 = Mid(CartellaTIContabilita, 1, CartellaTIContabilita.ToString.LastIndexOf("\")) + "\" + Mid(ComboDitte.SelectedItem, 1, ComboDitte.SelectedItem.ToString.LastIndexOf(".INI")) + "\" & Mid(Linea, 13, 1000)
    Else
      NomeFileCont32 = Mid(Linea, 13, 1000)
    End If
    Linea = LineInput(1)
    If UCase(Mid(Linea, 1, 12)) <> "SCADENZARIO=" Then
      FileClose(1)
      MsgBox("file incompatibile", MsgBoxStyle.Information)
      Exit Sub
    End If
    If Linea.LastIndexOf("\") = -1 Then
      NomeFileScad32 = Mid(CartellaTIContabilita, 1, CartellaTIContabilita.ToString.LastIndexOf("\")) + "\" + Mid(ComboDitte.SelectedItem, 1, ComboDitte.SelectedItem.ToString.LastIndexOf(".INI")) + "\" & Mid(Linea, 13, 1000)
    Else
      NomeFileScad32 = Mid(Linea, 13, 1000)
    End If
    FileClose(1)
    Catch ex As IO.EndOfStreamException
      FileClose(1)
      MsgBox("file incompatibile", MsgBoxStyle.Information)
      Exit Sub
    End Try

    If Ge.EsisteFile(NomeFileCont32) = False Then
      MsgBox("Il file " & NomeFileCont32 & " non esiste", MsgBoxStyle.Information)
      Exit Sub
    End If
    If Ge.EsisteFile(NomeFileScad32) = False Then
      MsgBox("Il file " & NomeFileScad32 & " non esiste", MsgBoxStyle.Information)
      Exit Sub
    End If
    ' A False result stops the import before any log file is created or any data is touched.
    If PreparaMdbOrigineAccess2000(True) = False Then
      Exit Sub
    Else
      Dim NomeFileLog As String
      Try
        ' This is the first read of the source database. Any exception here is reported as a file
        ' that cannot be opened, and the import stops.
        LeggeAnniVecchio()
      Catch ex As Exception
        MsgBox("Impossibile aprire " & NomeFileCont32 & vbLf _
               & "potrebbe essere protetto da password, un file non valido oppure Access 97 non convertibile su questo PC", MsgBoxStyle.Information)
        Exit Sub
      End Try
      ' The log goes to the user's Documents folder and is named after the INI file without its
      ' .INI extension.
      NomeFileLog = Environment.GetFolderPath(Environment.SpecialFolder.Personal) + "\Importazione " + Mid(ComboDitte.SelectedItem, 1, ComboDitte.SelectedItem.ToString.LastIndexOf(".INI")) + ".txt"
      Me.Cursor = Cursors.WaitCursor
      ' False overwrites the log from a previous import of the same company.
      Fi = New IO.StreamWriter(NomeFileLog, False)
      ' `Finally` closes the log and restores the cursor even if a step throws. The exception
      ' still propagates, so the completion message is not shown in that case.
      Try
      Fi.WriteLine("Importazione da WinCoge a TALREDOR")
      Fi.WriteLine("File origine " + NomeFileCont32)
      Fi.WriteLine("File origine " + NomeFileScad32)
      Fi.WriteLine("Destinazione " + DbDitta.DirDittaCorrente)
      Fi.WriteLine("")
      Fi.WriteLine("i principali errori di importazione vengono evidenziati con *** ")
      Fi.WriteLine("")
      If SoloCliForProdotti.Value = True Then
        Fi.WriteLine("SOLO CLIENTI, FORNITORI e PRODOTTI " + ContoRiepCli.Value + " " + ContoRiepFor.Value)
      End If


      MemLog("", 0, "", 0)

      ' Chart of accounts, causals, VAT codes, registers and withholdings run before payment codes
      ' and customers/suppliers. In the customers/suppliers/products-only mode, these steps and
      ' the final two are skipped.
      If SoloCliForProdotti.Value = False Then
        PianoDeiConti()
        CausaliArt()
        CodiciIva()
        RegistriIva()
        Ritenute()
      End If
      CodiciPagamento()
      Clienti_e_Fornitori("C")
      Clienti_e_Fornitori("F")

      Vettori()
      Prodotti()
      DistintaBase()
      ListiniFornitori()
      ListiniClienti()
      ListiniClienti_r()

      If SoloCliForProdotti.Value = False Then
        ' Runs after the imports, so the settings it blanks and the `TipiFatture` accounts are
        ' left empty rather than pointing at codes from before the import.
        EliminaDatiPreidefiniti()
        ArticoliContabili()
      End If

      Fi.WriteLine("Importazione completata")
      Finally
      Fi.Close()
      Me.Cursor = Cursors.Default
      End Try
      MsgBox("Importazione completata" & vbLf & "Verificare il file " + NomeFileLog + vbLf + "contenente il report dell'importazione", MsgBoxStyle.Information)
      Label1.Text = "Importazione completata"
      ' apro il file
      GeneralCls.GeneralCls.Execute(NomeFileLog)
    End If

  End Sub

  Private Sub StMov_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    db.mClose()
  End Sub

  ''' <summary>
  ''' Blanks a fixed list of INI settings for registers, closings/openings, automatic coding, manual
  ''' due dates and withholding payments. It also resets the account fields on every `TipiFatture`
  ''' row, since `where 1=1` matches all of them.
  ''' </summary>
  Private Sub EliminaDatiPreidefiniti()
    Dim delDb As New MdbSQL.Recordset

    Ge.WriteINIfile(db, "RegistriIva", "AnchePagam", "")
    Ge.WriteINIfile(db, "ChiusureAperture", "ContoProfittiPerdite", "")
    Ge.WriteINIfile(db, "ChiusureAperture", "CausaleProfittiPerdite", "")
    Ge.WriteINIfile(db, "ChiusureAperture", "ContoUtilePerdita", "")
    Ge.WriteINIfile(db, "ChiusureAperture", "CausaleUtilePerdita", "")
    Ge.WriteINIfile(db, "ChiusureAperture", "ContropApertura", "")
    Ge.WriteINIfile(db, "ChiusureAperture", "ContropApertPatrimoniali", "")
    Ge.WriteINIfile(db, "ChiusureAperture", "CausaleChiusEcon", "")
    Ge.WriteINIfile(db, "ChiusureAperture", "CausaleGiroUtilePerdita", "")
    Ge.WriteINIfile(db, "ChiusureAperture", "ContropChiusPatrimoniali", "")
    Ge.WriteINIfile(db, "ChiusureAperture", "CausaleChiusPatrimoniali", "")
    Ge.WriteINIfile(db, "ImpostazioniVarie", "CodificaAutoCliFor", "")
    Ge.WriteINIfile(db, "ImpostazioniVarie", "CodificaAutoCliForLunCod", "")
    Ge.WriteINIfile(db, "InserimManualeScadenze", "Contropartita", "")
    Ge.WriteINIfile(db, "PagamRitenute", "Banca", "")
    Ge.WriteINIfile(db, "PagamRitenute", "Causale", "")
    Ge.WriteINIfile(db, "PagamRitenute", "SoloRit", "")
    Ge.WriteINIfile(db, "RegistriIva", "ContoIvaProRata", "")
    Ge.WriteINIfile(db, "RegistriIva", "TotPerControp", "")
    Ge.WriteINIfile(db, "RegistriIva", "ContoErario", "")
    Ge.WriteINIfile(db, "RegistriIva", "CausaleErario", "")
    Ge.WriteINIfile(db, "RegistriIva", "ContoInteressi", "")
    Ge.WriteINIfile(db, "RegistriIva", "PercProRata", "")
    Ge.WriteINIfile(db, "RegistriIva", "AnchePagam", "")
    db.Execute("update TipiFatture set conto='',cfpfatture='P', contropfatture='' where 1=1", True)
  End Sub

  ''' <summary>
  ''' Deletes the non-fixed causals, then copies the source CAUSALI table sorted by COD. Account
  ''' fields are left empty with cfp 'P', and a "0000" varie causal is added at the end.
  ''' </summary>
  Private Sub CausaliArt()
    ' importo i codici causale aggiuntivi

    db.Execute("delete from CAUSALIART  where fisso=false", True)
    Dim tabDestin As String = "CausaliArt"
    Dim dtOrigin As DataTable = EN.ConverteInDataTable(StrCon & NomeFileCont32, "CAUSALI")
    Dim dv As DataView = New DataView(dtOrigin)
    dv.RowFilter = ""
    dv.Sort = "COD"
    Dim rs As New MdbSQL.Recordset
    ' `where 1=0` opens an empty recordset that is used only to add rows.
    rs.Open(db, "select * from " & tabDestin & " where 1=0")
    MemLog("Importazione CAUSALI CONTABILI", 0, "", 0)
    Dim conta As Integer
    For i As Integer = 0 To dv.Count - 1
      ' verifico se già esiste nella tabella
      If db.Esiste(tabDestin, "cod", dv.Item(i)("Cod")) Then
        If db.RicTabN(tabDestin, "Fisso", "cod", dv.Item(i)("Cod")) = False Then
          MemLog("***   NON IMPORTATO Causale codice " + dv.Item(i)("Cod") + ": già esistente", 0, "", 0)
        End If
        Continue For
      End If

      Dim chiave = dv.Item(i)("COD")
      rs.AddNew()
      rs.Field("Cod").Value = dv.Item(i)("Cod")
      rs.Field("Ripete").Value = dv.Item(i)("Ripete")
      rs.Field("Descrizione").Value = dv.Item(i)("Descrizione")
      rs.Field("CFPd").Value = "P"
      rs.Field("Contod").Value = ""

      rs.Field("CFPa").Value = "P"
      rs.Field("Contoa").Value = ""

      rs.Field("ContoCassaBanca").Value = ""
      rs.Field("ContoArrot").Value = ""
      rs.Field("ContoSpese").Value = ""
      rs.Field("ImportoSpese").Value = 0

      rs.Update()
      conta += 1
      ' Refreshing the label on every row is needed because the loop runs on the UI thread and the
      ' form would not repaint otherwise.
      Label1.Text = "CAUSALI CONTABILI " & conta.ToString
      Label1.Refresh()
    Next
    ' This row is added after the loop without an existence check and with `Fisso` explicitly
    ' False.
    rs.AddNew()
    rs.Field("Cod").Value = "0000"
    rs.Field("Fisso").Value = False
    rs.Field("Ripete").Value = False
    rs.Field("Descrizione").Value = "varie"
    rs.Field("CFPd").Value = "P"
    rs.Field("Contod").Value = ""

    rs.Field("CFPa").Value = "P"
    rs.Field("Contoa").Value = ""

    rs.Field("ContoCassaBanca").Value = ""
    rs.Field("ContoArrot").Value = ""
    rs.Field("ContoSpese").Value = ""
    rs.Field("ImportoSpese").Value = 0
    rs.Update()

    rs.Dispose()
    dv.Dispose()
    dtOrigin.Dispose()
    MemLog("CAUSALI CONTABILI n.rec.importati " & conta.ToString & "        ", 0, "", 0)
    MemLog("", 0, "", 0)
  End Sub


  ''' <summary>
  ''' Follows the same pattern as `CausaliArt`: fixed codes are kept, the others are deleted, and
  ''' the source codiciiva rows are copied in COD order, skipping codes already present.
  ''' </summary>
  Private Sub CodiciIva()
    db.Execute("delete from CODICIIVA  where fisso=false", True)
    Dim tabDestin As String = "CodiciIva"
    Dim dtOrigin As DataTable = EN.ConverteInDataTable(StrCon & NomeFileCont32, "codiciiva")
    Dim dv As DataView = New DataView(dtOrigin)
    dv.RowFilter = ""
    dv.Sort = "COD"
    Dim rs As New MdbSQL.Recordset
    rs.Open(db, "select * from " & tabDestin & " where 1=0")
    MemLog("Importazione CODICI IVA", 0, "", 0)
    Dim conta As Integer
    For i As Integer = 0 To dv.Count - 1
      ' verifico se già esiste nella tabella
      If db.Esiste(tabDestin, "cod", dv.Item(i)("Cod")) Then
        If db.RicTabN(tabDestin, "Fisso", "cod", dv.Item(i)("Cod")) = False Then
          MemLog("***   NON IMPORTATO Codice Iva " + dv.Item(i)("Cod") + ": già esistente", 0, "", 0)
        End If
        Continue For
      End If
      Dim chiave = dv.Item(i)("COD")
      rs.AddNew()
      rs.Field("Cod").Value = dv.Item(i)("Cod")
      rs.Field("Descrizione").Value = dv.Item(i)("Descrizione")
      rs.Field("Perc").Value = dv.Item(i)("Perc")
      rs.Field("PercInd").Value = dv.Item(i)("PercInd")
      rs.Field("Ventilazione").Value = dv.Item(i)("Ventilazione")
      rs.Field("CampoElenco").Value = dv.Item(i)("CampoElenco")
      ' The source column `EscludoDaTrasmFat` feeds the destination `Nospesom` field. The other
      ' fields are copied under the same names.
      rs.Field("Nospesom").Value = dv.Item(i)("EscludoDaTrasmFat")
      rs.Field("Natura").Value = dv.Item(i)("Natura")
      rs.Field("Detraibile").Value = dv.Item(i)("Detraibile")
      rs.Field("Deducibile").Value = dv.Item(i)("Deducibile")

      ' A code is marked as the default only when both conditions hold. For example, Perc 22 with
      ' PercInd 0 gets `Predef` True, while Perc 22 with PercInd 40 is left unchanged. Every code
      ' that matches is marked, not just the first.
      If rs.Field("Perc").Value = 22 And rs.Field("PercInd").Value = 0 Then
        rs.Field("Predef").Value = True
      End If
      rs.Update()
      conta += 1
      Label1.Text = "CODICI IVA " & conta.ToString
      Label1.Refresh()
    Next
    rs.Dispose()
    dv.Dispose()
    dtOrigin.Dispose()
    ' The count covers only the rows actually inserted, not the codes that were skipped.
    MemLog("CODICI IVA n.rec.importati " & conta.ToString & "        ", 0, "", 0)
    MemLog("", 0, "", 0)
  End Sub

End Class
