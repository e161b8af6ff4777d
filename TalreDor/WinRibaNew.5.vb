' Builds a bank remittance for the due dates staged in tmpriba and, in the same run, posts the
' matching accounting entry. It writes either a fixed-width RiBa text file or a CBI SEPA
' credit-transfer XML file, depending on which option button is checked. The click handler reads
' tmpriba up to three times: once to reject negative amounts, once to count rows, and once to
' build the file, the report and the movimenti and Pagamenti rows together. A text report is
' turned into a PDF and opened for review. The user then either confirms, which commits the
' registration and writes the final file, or declines, which rolls back so the list can be redone.
Imports VB = Microsoft.VisualBasic
Imports System.Xml
Imports System.IO
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html

Partial Public Class WinRibaNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks run in a fixed order: causale flags, negative amounts, licences, bank account,
    ''' causale, total, folder, confirmation and journal checks. Only after all of them are the
    ''' table lock and the transaction taken, so any earlier Exit Sub leaves the database untouched.
    ''' </summary>
    Private Sub PConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PConferma.Click

        Dim Report As String = ""
        Dim StrFileXmlBonif As String = ""
        Dim Causale As String
        Dim NomePdfRegPaga As String = ""

        ' The same recordset object is opened and disposed three times on tmpriba: for the
        ' negative scan, for the row count and for the main loop.
        Dim rs As New MdbSQL.Recordset
        ' Set by any blocking error found in the main loop. The file, report and PDF are still
        ' produced so the user can see every problem, but the registration is then rolled back
        ' instead of being offered for confirmation.
        Dim LimiteRaggruppamento As Boolean = False


        ' The chosen folder is remembered in a separate INI key for each option, so switching
        ' between RiBa and transfers restores each option's own destination.
        If OptRiba.Checked Then
            Ge.WriteINIfile(db, "WinRiba", "CartellaRiba", Cartella.Text)
        End If

        If OptBonif.Checked Then
            Ge.WriteINIfile(db, "WinRiba", "CartellaBonif", Cartella.Text)
        End If

        ' The two flags are looked up only when the causale has autoprimanota set, and they stay
        ' False otherwise. AntA is used for RiBa and AntD for transfers, both in the warning below
        ' and in the "Ant" field of each movement.
        Dim GliFacevoRegAuto As Boolean = False
        Dim GliFacevoRegAutoAnz As Boolean = False
        If db.RicTabN("causaliart", "autoprimanota", New Object() {"cod", Me.Causale.Value}) = True Then
            GliFacevoRegAuto = CBool(db.RicTabN("CausaliArt", "AntD", New Object() {"Cod", Me.Causale.Value}))
            GliFacevoRegAutoAnz = CBool(db.RicTabN("CausaliArt", "AntA", New Object() {"Cod", Me.Causale.Value}))
        End If
        ' A manually entered due date has no stored SCADENZE row. Without the matching flag, no
        ' Pagamenti row is written for it later (see the pNuovaScadenza branch in the loop), so
        ' the user is asked to accept that. The default button is No.
        If Me.pNuovaScadenza.Enabled Then
            If (Me.OptRiba.Checked And Not GliFacevoRegAutoAnz) Then
                If MsgBox("Scadenza inserita manualmente: non è stata selezionata una causale per la registrazione di anticipi" & vbCrLf &
                          "proseguo ugualmente", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) <> vbYes Then Exit Sub
            End If
            If (Me.OptBonif.Checked And Not GliFacevoRegAuto) Then
                If MsgBox("Scadenza inserita manualmente: non è stata selezionata una causale per la registrazione di anticipi" & vbCrLf &
                          "proseguo ugualmente", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) <> vbYes Then Exit Sub
            End If
        End If

        Dim ImportoNegativo As Boolean = False
        Dim sSQL As String

        ' Scans every staged row before any other check. A single negative importo anywhere stops
        ' the whole run.
        sSQL = "Select * from tmpriba Order By cfp, Conto, DataScad, iban, PaCig, PaCup"
        rs.Open(db, sSQL, False, "", Nothing, False, False, Nothing, 30)
        While Not rs.NoMatch
            If rs.Field("importo").Value < 0 Then
                ImportoNegativo = True
            End If
            rs.MoveNext()
        End While
        rs.Dispose()

        If ImportoNegativo Then
            MsgBox("Non sono ammessi importi negativi", MsgBoxStyle.Information)
            Exit Sub
        End If

        If InfoLicN1.Visible Then
            MsgBox("Per generare il file della distinta riba o bonifici occorre la licenza opzionale WinRiba oppure il pacchetto FULL", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Me.AllegoDistinta.Value = True AndAlso Not Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.ArcDoc) Then
            MsgBox("Per allegare automaticamente alla regiastrazione contabile il pdf con la distinta occorre la licenza opzionale ArcDoc", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' The bank's IBAN is read three times, once for each variable that needs it. ABI takes the
        ' five characters after the first five (zero-based 5 to 9). An IBAN shorter than ten
        ' characters makes Substring throw here, before any validation message.
        Dim Iban, ABI As String, bb As Object
        Iban = CStr(db.RicTabN("BANCHE", "IBAN", New Object() {"COD", Banca.Value}))
        ABI = db.RicTabN("BANCHE", "IBAN", New Object() {"COD", Banca.Value}).ToString.Substring(5, 5)
        bb = db.RicTabN("BANCHE", "CODSIA", New Object() {"COD", Banca.Value})
        ' Distinta name shared by MsgId, PmtInfId and each EndToEndId. It is the bank code, the
        ' distinta number, a dash and a timestamp to the second. For example, bank "01" and
        ' distinta 7 give "017-" followed by the timestamp.
        Dim NomeDistBb As String = Banca.Value + nDistinta.Value.ToString + "-" + Format(Now, "yyyy-MM-dd-HH-mm-ss")
        Dim PIVA As String = Ge.ReadINIfile(db, "DatiDitta", "PIVA", "")
        Dim IbanBanca As String = db.RicTabN("Banche", "Iban", New Object() {"COD", Banca.Value})
        Dim CodCuc As String = db.RicTabN("Banche", "CODCUC", New Object() {"COD", Banca.Value})
        Dim RagSoc As String = Ge.ReadINIfile(db, "DatiDitta", "PaRagSoc", "")

        Dim NomeFileXml As String = ""
        Dim NomeFileXmlTmp As String = ""
        Dim NomeFileReportTmp As String = ""
        Dim NomeFileReport As String = NomeFileReportTmp
        Dim DataOra As String = Now.ToString("yyMMdd_HHmmss")
        Dim Cl As String

        ' The final name sits in the chosen folder, and a ".tmp" twin goes to the system temp
        ' path. Only the twin is written before the user confirms, so an unconfirmed run never
        ' overwrites the file meant for the bank.
        If OptRiba.Checked Then
            Cl = "RB_"
            NomeFileXml = Cartella.Text & "\" & Cl + Banca.Value + nDistinta.Value.ToString + ".txt"
            NomeFileXmlTmp = System.IO.Path.GetTempPath & "\" + Cl + Banca.Value + nDistinta.Value.ToString + ".txt.tmp"
        Else
            Cl = "BB_"
            NomeFileXml = Cartella.Text & "\" & Cl + Banca.Value + nDistinta.Value.ToString + ".xml"
            NomeFileXmlTmp = System.IO.Path.GetTempPath & "\" + Cl + Banca.Value + nDistinta.Value.ToString + ".xml.tmp"
        End If

        ' The report text file always uses the same temp name per bank and type. The PDF name adds
        ' DataOra, so every run creates a new PDF in the destination folder instead of replacing
        ' the previous one.
        NomeFileReportTmp = System.IO.Path.GetTempPath & "\" + Cl + Banca.Value + "Report.txt"
        NomePdfRegPaga = Cartella.Text & "\" & Cl + Banca.Value + nDistinta.Value.ToString + DataOra + ".pdf"

        If OptRiba.Checked Then
            Causale = "Riba"
        Else
            Causale = "Bonifici"
        End If
        Track("", DbDitta, "WinRibaNew" & Causale & " > PConferma_Click()", Utility.OperazioneTracciatura.Stampa)

        ' The following checks validate the contra account, the causale, a non-zero total and the
        ' destination folder, creating the folder on request. A failure to create the folder ends
        ' the run with a message instead of an exception.
        If Not EsisteConto("P", ContoBanca, db, Me, 0, 0, False) Then
            MsgBlu(ContoBanca, " inserire conto banca)", Me, 0, 0)
            Exit Sub
        End If

        If Not db.Esiste("causaliart", New Object() {"COD", Me.Causale.Value}) Then
            MsgBox("inserire causale", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Me.TotImporto2.Value = 0 Then
            MsgBox("L'importo scadenze selezionate/inserite è pari a zero", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Me.Cartella.Text = "" Then
            MsgBox("Devi scegliere la cartella di destinazione del file", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Not Ge.EsisteCartella(Cartella.Text) Then
            If MsgBox("Il percorso della cartella di destinazione " & Cartella.Text & " non esiste" & vbCrLf &
                      "Si vuole creare la cartella?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            Else
                Try
                    System.IO.Directory.CreateDirectory(Cartella.Text)
                Catch ex As Exception
                    MsgBox("Impossibile creare la cartella " & Cartella.Text, MsgBoxStyle.Information)
                    Exit Sub
                End Try
            End If
        End If

        Dim Opz As String
        Opz = "Conferma creazione distinta"
        If OptRiba.Checked Then
            Opz += " RiBa"
        Else
            Opz += " bonifici "
        End If
        Opz += Chr(13) & Chr(10) & "(verrà visualizzato un report e si potrà confermare come definitiva o ripetere la distinta)"
        ' No is the default answer. When GiaStampSuGiornale returns True the run stops, and
        ' nothing has been locked or opened yet.
        If MsgBox(Opz, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = vbYes Then
            If GiaStampSuGiornale(Dt.Value, AnnoX.Value, False, Me.Text, db) Then
                Exit Sub
            End If

            If ControlliAllaConfermaDelleRegistrazioniN(False, Dt, Dt, AnnoX.Value, Me.Causale, db, Me, 0, 0) Then


                Me.Cursor = Cursors.WaitCursor

                Dim rsMov As New MdbSQL.Recordset
                Dim rsArt As New MdbSQL.Recordset
                Dim rsPag As New MdbSQL.Recordset
                Dim nArt As Long
                Dim NProt As Long
                Dim nRec As Integer
                Dim posi As Integer
                Dim nPagam As Integer
                Dim posiP As Integer
                Dim nReg As Long
                Dim TotImportoRib As Decimal
                Dim PrimoConto, PrimoCfp As String


                ' The report header records which file is produced and with which bank
                ' identifiers. RiBa shows the SIA code and transfers show the CUC code. A bank
                ' IBAN that fails TestIban is flagged in the report but does not block the run.
                Report = ""
                If OptRiba.Checked Then
                    Report += "Report distinta RIBA " + NomeFileXml + Chr(13) & Chr(10)
                    Report += "File " + NomeFileXml + Chr(13) & Chr(10)
                    Report += "     (se la distinta non è definitiva il file ha estensione .txt.tmp)" + Chr(13) & Chr(10)
                Else
                    Report += "Report distinta BONIFICI " + NomeFileXml + Chr(13) & Chr(10)
                    Report += "File " + NomeFileXml
                    Report += " (se la distinta non è definitiva il file ha estensione .xml.tmp)" + Chr(13) & Chr(10)
                    Report += "Nome distinta   : " + NomeDistBb + Chr(13) & Chr(10)
                End If
                Report += Chr(13) & Chr(10)
                Report += "Data Creazione      : " + Ge.DtToString(DtCreaz.Value) + Chr(13) & Chr(10)
                Report += "Banca presentazione : " + db.RicTabN("BANCHE", "Descrizione", New Object() {"COD", Banca.Value}) + Chr(13) & Chr(10)
                Report += "Iban                : " + IbanBanca + Chr(13) & Chr(10)
                If Not TestIban(IbanBanca, db, False, False, False) Then
                    Report += "                    : IBAN ERRATO" + Chr(13) & Chr(10)
                End If
                If OptRiba.Checked Then
                    Report += "Cod. SIA            : " + bb + Chr(13) & Chr(10)
                Else
                    Report += "Cod. CUC            : " + CodCuc + Chr(13) & Chr(10)
                End If
                Report += "Azienda             : " + RagSoc + Chr(13) & Chr(10)
                Report += "Numero Distinta     : " + nDistinta.Value.ToString + Chr(13) & Chr(10)
                Report += Chr(13) & Chr(10)

                ' The articoli table is locked and the transaction opened before the next article
                ' and protocol numbers are taken, so that nArt and NProt stay reserved until
                ' commit or rollback. Each exit from here on has to roll back and unlock: the
                ' blocking-error exit, the "not definitive" answer and any exception do so.
                db.LockTabella("articoli")
                db.TransactionBegin()
                Dim Confermata As Boolean = False
                Dim Sbloccata As Boolean = False
                Try

                ' The "where 1=0" queries return no rows and are opened only as targets for
                ' AddNew. Rows for the movements, the article header and the payments are appended
                ' through them inside the open transaction.
                rsMov.Open(db, "select * from movimenti where 1=0", False, "", Nothing, False, False, Nothing, 30)
                rsArt.Open(db, "Select * from Articoli where 1=0", True, "", Nothing, False, False, Nothing, 30)
                rsPag.Open(db, "select * from Pagamenti  where 1=0", False, "", Nothing, False, False, Nothing, 30)

                ' *****  calcola numero articolo
                nArt = db.UltimoValore("Articoli", "Articolo", New Object() {}, False)
                ' The next article number is the highest stored one plus one. For example, a last
                ' article of 1540 gives 1541. This is safe only because the articoli lock is
                ' already held.
                nArt = nArt + 1
                ' *****
                NProt = AssegnaNProt(AnnoX.Value, "", "", db)

                ' Counts the rows in advance. The count is needed for NbOfTxs in the XML header,
                ' which is written before the rows themselves, and for the DiversiControp choice
                ' on each movement.
                sSQL = "Select * from tmpriba Order By cfp, Conto, DataScad, iban, PaCig, PaCup"
                rs.Open(db, sSQL, False, "", Nothing, False, False, Nothing, 30)
                While Not rs.NoMatch
                    nRec += 1
                    rs.MoveNext()
                End While
                rs.Dispose()

                TotImportoRib = 0

                PrimoConto = ""
                PrimoCfp = ""

                ' RiBa file header record " IB": SIA code, ABI of the presenting bank, creation
                ' date, company name, filler and the "E" marker, each padded to a fixed width by
                ' creaspazisetroppocorta.
                If OptRiba.Checked Then
                    StrFileXmlBonif = " IB"
                    StrFileXmlBonif += creaspazisetroppocorta(db.RicTabN("BANCHE", "CODSIA", New Object() {"COD", Banca.Value}), 5)
                    Dim vIban As Object = db.RicTabN("BANCHE", "IBAN", New Object() {"COD", Banca.Value})
                    StrFileXmlBonif += creaspazisetroppocorta(ABI, 5)
                    ' In a .NET format string, '' is an empty quoted literal, so this gives
                    ' ddMMyy. For example, the 5th of March of year 24 becomes "050324".
                    StrFileXmlBonif += Format(DtCreaz.Value, "dd''MM''yy")
                    StrFileXmlBonif += creaspazisetroppocorta(RagSoc, 26)
                    StrFileXmlBonif += creaspazisetroppocorta("", 68)
                    StrFileXmlBonif += "E"
                    StrFileXmlBonif += creaspazisetroppocorta("", 6)
                Else
                    ' The transfer XML is built as text with CRLF breaks, not through an XML
                    ' writer. Text fields pass through X_SostCarNonAmmessi before they are
                    ' inserted, but the IBANs, the VAT number and the distinta name are inserted
                    ' as they are.
                    StrFileXmlBonif = "<?xml version=""1.0"" encoding=""UTF-8""?>"
                    StrFileXmlBonif += Chr(13) & Chr(10) & "   <CBIPaymentRequest xmlns=""urn:CBI:xsd:CBIPaymentRequest.00.04.00"">"

                    StrFileXmlBonif += Chr(13) & Chr(10) & "     <GrpHdr>"
                    StrFileXmlBonif += Chr(13) & Chr(10) + "         <MsgId>" + NomeDistBb + "</MsgId>"
                    StrFileXmlBonif += Chr(13) & Chr(10) + "        <CreDtTm>" + DataIso(Now) + "</CreDtTm>"
                    StrFileXmlBonif += Chr(13) & Chr(10) + "         <NbOfTxs>" + CStr(nRec) + "</NbOfTxs>"
                    ' CtrlSum comes from the form's TotImporto2 total, while each InstdAmt comes
                    ' from its own row. Both are formatted with two decimals and a dot separator.
                    StrFileXmlBonif += Chr(13) & Chr(10) + "         <CtrlSum>" + FormattaNumeroConDueDecimaliSeparatiDaPunto(TotImporto2.Value) + "</CtrlSum>"
                    StrFileXmlBonif += Chr(13) & Chr(10) + "         <InitgPty>"
                    StrFileXmlBonif += Chr(13) & Chr(10) + "             <Nm>" + X_SostCarNonAmmessi(Mid(RagSoc, 1, 70)) + "</Nm>"
                    StrFileXmlBonif += Chr(13) & Chr(10) + "             <Id>"
                    StrFileXmlBonif += Chr(13) & Chr(10) + "                 <OrgId>"
                    StrFileXmlBonif += Chr(13) & Chr(10) + "                     <Othr>"
                    StrFileXmlBonif += Chr(13) & Chr(10) + "             <Id>" + X_SostCarNonAmmessi(CodCuc) + "</Id>"
                    StrFileXmlBonif += Chr(13) & Chr(10) + "                         <Issr>CBI</Issr>"
                    StrFileXmlBonif += Chr(13) & Chr(10) + "                     </Othr>"
                    StrFileXmlBonif += Chr(13) & Chr(10) + "                 </OrgId>"
                    StrFileXmlBonif += Chr(13) & Chr(10) + "             </Id>"
                    StrFileXmlBonif += Chr(13) & Chr(10) + "         </InitgPty>"
                    StrFileXmlBonif += Chr(13) & Chr(10) + "     </GrpHdr>"
                    StrFileXmlBonif += Chr(13) & Chr(10) + "     <PmtInf>"
                    StrFileXmlBonif += Chr(13) & Chr(10) + "          <PmtInfId>" + NomeDistBb + "</PmtInfId>"
                    StrFileXmlBonif += Chr(13) & Chr(10) + "          <PmtMtd>TRF</PmtMtd>"
                    StrFileXmlBonif += Chr(13) & Chr(10) + "          <PmtTpInf>"
                    StrFileXmlBonif += Chr(13) & Chr(10) + "             <InstrPrty>NORM</InstrPrty>"
                    StrFileXmlBonif += Chr(13) & Chr(10) + "             <SvcLvl>"
                    StrFileXmlBonif += Chr(13) & Chr(10) + "                 <Cd>SEPA</Cd>"
                    StrFileXmlBonif += Chr(13) & Chr(10) + "             </SvcLvl>"
                    StrFileXmlBonif += Chr(13) & Chr(10) + "          </PmtTpInf>"
                    StrFileXmlBonif += Chr(13) & Chr(10) + "          <ReqdExctnDt>" + DataLong(CDate(DtCreaz.Value)) + "</ReqdExctnDt>"
                    StrFileXmlBonif += Chr(13) & Chr(10) + "          <Dbtr>"
                    StrFileXmlBonif += Chr(13) & Chr(10) + "                 <Nm>" + X_SostCarNonAmmessi(Mid(RagSoc, 1, 70)) + "</Nm>"
                    StrFileXmlBonif += Chr(13) & Chr(10) + "                 <Id>"
                    StrFileXmlBonif += Chr(13) & Chr(10) + "                      <OrgId>"
                    StrFileXmlBonif += Chr(13) & Chr(10) + "                          <Othr>"
                    StrFileXmlBonif += Chr(13) & Chr(10) + "                              <Id>" + PIVA + "</Id>"
                    StrFileXmlBonif += Chr(13) & Chr(10) + "                              <Issr>ADE</Issr>"
                    StrFileXmlBonif += Chr(13) & Chr(10) + "                          </Othr>"
                    StrFileXmlBonif += Chr(13) & Chr(10) + "                      </OrgId>"
                    StrFileXmlBonif += Chr(13) & Chr(10) + "                 </Id>"
                    StrFileXmlBonif += Chr(13) & Chr(10) + "          </Dbtr>"
                    StrFileXmlBonif += Chr(13) & Chr(10) + "          <DbtrAcct>"
                    StrFileXmlBonif += Chr(13) & Chr(10) + "                 <Id>"
                    StrFileXmlBonif += Chr(13) & Chr(10) + "                     <IBAN>" + IbanBanca + "</IBAN>"
                    StrFileXmlBonif += Chr(13) & Chr(10) + "                  </Id>"
                    StrFileXmlBonif += Chr(13) & Chr(10) + "          </DbtrAcct>"
                    StrFileXmlBonif += Chr(13) & Chr(10) + "          <DbtrAgt>"
                    StrFileXmlBonif += Chr(13) & Chr(10) + "                 <FinInstnId>"
                    StrFileXmlBonif += Chr(13) & Chr(10) + "                      <ClrSysMmbId>"
                    StrFileXmlBonif += Chr(13) & Chr(10) + "                          <MmbId>" + Mid(IbanBanca, 6, 5) + "</MmbId>"
                    StrFileXmlBonif += Chr(13) & Chr(10) + "                      </ClrSysMmbId>"
                    StrFileXmlBonif += Chr(13) & Chr(10) + "                  </FinInstnId>"
                    StrFileXmlBonif += Chr(13) & Chr(10) + "          </DbtrAgt>"
                    StrFileXmlBonif += Chr(13) & Chr(10) + "          <ChrgBr>SLEV</ChrgBr>"
                End If

                Report += Chr(13) & Chr(10)

                ' Main loop, in the same order as the earlier scans. Each row adds a report block
                ' and its file records, updates or creates Pagamenti and SCADENZE entries, and
                ' adds one movimenti row. nPagam numbers the rows from 1.
                nPagam = 0
                sSQL = "Select * from tmpriba Order By cfp, Conto, DataScad, iban, PaCig, PaCup"
                rs.Open(db, sSQL, False, "", Nothing, False, False, Nothing, 30)
                While Not rs.NoMatch
                    nPagam += 1
                    ' testo joins the invoice details with the CUP and CIG when present. It feeds
                    ' only RiBa record 50, which is cut to 80 characters, so the report warns when
                    ' the combined length exceeds 80.
                    Dim testo As String = rs.Field("estremi").Value
                    If rs.Field("pacup").Value <> "" Then
                        testo += " CUP " + rs.Field("pacup").Value
                    End If
                    If rs.Field("pacig").Value <> "" Then
                        testo += " CIG " + rs.Field("pacig").Value
                    End If
                    Report += Chr(13) & Chr(10) + "--------------------------------------------------------------------------------------------------"
                    Report += Chr(13) & Chr(10) + "Data Scadenza:  " & Ge.DtToString(rs.Field("DataScad").Value) + "   N:" & nPagam.ToString
                    Report += Chr(13) & Chr(10) + "Importo      : " & Format(rs.Field("Importo").Value, "########0.00")
                    Report += Chr(13) & Chr(10) + "Estremi fatt.: " + rs.Field("estremi").Value
                    If testo.Length > 80 Then
                        Report += Chr(13) & Chr(10) + "Campo descrittivo estremi fatt. troppo lungo: viene troncato a 80 caratteri"
                    End If
                    Report += Chr(13) & Chr(10) + "Iban         : " + rs.Field("IBAN").Value

                    '' ***** crea file xml
                    Dim AbiB As String = "     "
                    Dim CabB As String = "     "

                    If Not TestIban(rs.Field("IBAN").Value, db, False, False, False) Then
                        Report += " ******* IBAN ERRATO ******"
                    Else
                        If OptRiba.Checked Then
                            AbiB = rs.Field("IBAN").Value.Substring(5, 5)
                            CabB = rs.Field("IBAN").Value.Substring(10, 5)
                        End If
                    End If

                    Dim NC As String = ""

                    ' non voleva la ragione sociale, ho messo nome e partita iva
                    NC = rs.Field("Nome").Value + " " + rs.Field("Piva").Value
                    Report += Chr(13) & Chr(10) + "             : " & NC

                    If OptRiba.Checked Then
                        StrFileXmlBonif += Chr(13) & Chr(10)
                        StrFileXmlBonif += " 14"
                        StrFileXmlBonif += inseriscizeriprimadelnumero(nPagam, 7)
                        StrFileXmlBonif += creaspazisetroppocorta("", 12)
                        StrFileXmlBonif += Format(rs.Field("DataScad").Value, "dd''MM''yy")
                        StrFileXmlBonif += "30000"
                        ' The amount is passed in cents with its sign reversed. The earlier
                        ' negative check means importo here is zero or positive.
                        StrFileXmlBonif += ZeriaSX1(rs.Field("importo").Value * 100 * (-1), 14, -1, "IMPORTO RICEVUTA")

                        ' The presenting bank's IBAN is read again for each row to take its ABI
                        ' (positions 5 to 9) and CAB (positions 10 to 14) for record 14.
                        Dim vAbi As String = db.RicTabN("banche", "iban", New Object() {"COD", Banca.Value})

                        Dim AbiA As String = vAbi.Substring(5, 5)
                        StrFileXmlBonif += creaspazisetroppocorta(AbiA, 5)

                        Dim CabA As String = vAbi.Substring(10, 5)
                        StrFileXmlBonif += creaspazisetroppocorta(CabA, 5)

                        StrFileXmlBonif += creaspazisetroppocorta("", 12)

                        StrFileXmlBonif += creaspazisetroppocorta(AbiB, 5)
                        StrFileXmlBonif += creaspazisetroppocorta(CabB, 5)

                        StrFileXmlBonif += creaspazisetroppocorta("", 12)

                        StrFileXmlBonif += creaspazisetroppocorta(bb, 5)
                        StrFileXmlBonif += "4"

                        StrFileXmlBonif += creaspazisetroppocorta("", 22)
                        StrFileXmlBonif += "E"

                        StrFileXmlBonif += Chr(13) & Chr(10)
                        StrFileXmlBonif += " "
                        StrFileXmlBonif += "20"
                        StrFileXmlBonif += inseriscizeriprimadelnumero(nPagam, 7)

                        ' Record 20 holds the creditor company: name, address, postcode with
                        ' locality, and province. Each field is read from the INI on every row and
                        ' padded to 24 characters.
                        StrFileXmlBonif += creaspazisetroppocorta(Ge.ReadINIfile(db, "DatiDitta", "PaRagSoc", ""), 24)
                        StrFileXmlBonif += creaspazisetroppocorta(Ge.ReadINIfile(db, "DatiDitta", "PaIndirizzo", ""), 24)
                        StrFileXmlBonif += creaspazisetroppocorta(Ge.ReadINIfile(db, "DatiDitta", "PaCap", "") & " " & Ge.ReadINIfile(db, "DatiDitta", "PaLocalita", ""), 24)
                        StrFileXmlBonif += creaspazisetroppocorta(" " & Ge.ReadINIfile(db, "DatiDitta", "PaProv", ""), 24)
                        StrFileXmlBonif += creaspazisetroppocorta("", 14)

                        StrFileXmlBonif += Chr(13) & Chr(10)
                        StrFileXmlBonif += " "
                        StrFileXmlBonif += "30"
                        StrFileXmlBonif += inseriscizeriprimadelnumero(nPagam, 7)
                        ' Records 30 and 40 read the debtor's name, VAT number, address and bank
                        ' from anagrafiche by CFP and cod, with one lookup per field.
                        StrFileXmlBonif += creaspazisetroppocorta(db.RicTabN("anagrafiche", "ragsoc1", New Object() {"CFP", rs.Field("CFP").Value, "cod", rs.Field("conto").Value}), 30)
                        StrFileXmlBonif += creaspazisetroppocorta(db.RicTabN("anagrafiche", "ragsoc2", New Object() {"CFP", rs.Field("CFP").Value, "cod", rs.Field("conto").Value}), 30)
                        StrFileXmlBonif += creaspazisetroppocorta(db.RicTabN("anagrafiche", "piva", New Object() {"CFP", rs.Field("CFP").Value, "cod", rs.Field("conto").Value}), 11)
                        StrFileXmlBonif += creaspazisetroppocorta("", 39)

                        StrFileXmlBonif += Chr(13) & Chr(10)
                        StrFileXmlBonif += " "
                        StrFileXmlBonif += "40"
                        StrFileXmlBonif += inseriscizeriprimadelnumero(nPagam, 7)
                        StrFileXmlBonif += creaspazisetroppocorta(db.RicTabN("anagrafiche", "indirizzo", New Object() {"CFP", rs.Field("CFP").Value, "cod", rs.Field("conto").Value}), 30)
                        StrFileXmlBonif += creaspazisetroppocorta(db.RicTabN("anagrafiche", "cap", New Object() {"CFP", rs.Field("CFP").Value, "cod", rs.Field("conto").Value}), 5)
                        Dim pp As Object = db.RicTabN("anagrafiche", "prov", New Object() {"CFP", rs.Field("CFP").Value, "conto", rs.Field("conto").Value})

                        StrFileXmlBonif += creaspazisetroppocorta(db.RicTabN("anagrafiche", "localita", New Object() {"CFP", rs.Field("CFP").Value, "cod", rs.Field("conto").Value}), 23)
                        StrFileXmlBonif += creaspazisetroppocorta(db.RicTabN("anagrafiche", "prov", New Object() {"CFP", rs.Field("CFP").Value, "cod", rs.Field("conto").Value}), 2)

                        StrFileXmlBonif += creaspazisetroppocorta(db.RicTabN("anagrafiche", "banca", New Object() {"CFP", rs.Field("CFP").Value, "cod", rs.Field("conto").Value}), 50)

                        StrFileXmlBonif += Chr(13) & Chr(10)
                        StrFileXmlBonif += " "
                        StrFileXmlBonif += "50"
                        StrFileXmlBonif += inseriscizeriprimadelnumero(nPagam, 7)
                        StrFileXmlBonif += creaspazisetroppocorta(testo, 80)
                        StrFileXmlBonif += creaspazisetroppocorta("", 10)
                        StrFileXmlBonif += creaspazisetroppocorta(Ge.ReadINIfile(db, "DatiDitta", "piva", ""), 16)
                        StrFileXmlBonif += creaspazisetroppocorta("", 4)

                        StrFileXmlBonif += Chr(13) & Chr(10)
                        StrFileXmlBonif += " "
                        StrFileXmlBonif += "51"
                        StrFileXmlBonif += inseriscizeriprimadelnumero(nPagam, 7)
                        ' Record 51 carries the staged row id padded to 10 digits. CInt fails on
                        ' an id beyond the Integer range.
                        StrFileXmlBonif += inseriscizeriprimadelnumero(CInt(rs.Field("id").Value), 10)
                        Dim aa As String = (Ge.ReadINIfile(db, "DatiDitta", "PaRagSoc", ""))
                        aa = Mid(aa, 1, 20)
                        StrFileXmlBonif += creaspazisetroppocorta(aa, 100)

                        StrFileXmlBonif += Chr(13) & Chr(10)
                        StrFileXmlBonif += " "
                        StrFileXmlBonif += "70"
                        StrFileXmlBonif += inseriscizeriprimadelnumero(nPagam, 7)
                        StrFileXmlBonif += creaspazisetroppocorta("", 110)

                    Else

                        '' **** crea file xml SDD
                        Dim Nome As String = rs.Field("nome").Value
                        Dim LocB As String = rs.Field("localita").Value
                        Dim CfPiva As String

                        If rs.Field("piva").Value <> "" Then
                            CfPiva = rs.Field("piva").Value
                        Else
                            CfPiva = rs.Field("codfisc").Value
                        End If

                        ' A missing name, identifier, locality or IBAN is a blocking error. The
                        ' row is still written so the report lists every problem, and the
                        ' transaction is rolled back after the PDF is shown.
                        If Nome = "" Then
                            Report += Chr(13) & Chr(10) + "Errore bloccante: soggetto " + rs.Field("CFP").Value + rs.Field("conto").Value + " " + Nome + " manca la ragione sociale o il nome"
                            LimiteRaggruppamento = True
                        End If
                        If CfPiva = "" Then
                            Report += Chr(13) & Chr(10) + "Errore bloccante: soggetto " + rs.Field("CFP").Value + rs.Field("conto").Value + " " + Nome + " manca Partita IVA o Codice fiscale"
                            LimiteRaggruppamento = True
                        End If
                        If LocB = "" Then
                            LimiteRaggruppamento = True
                            Report += Chr(13) & Chr(10) + "Errore bloccante: soggetto " + rs.Field("CFP").Value + rs.Field("conto").Value + " " + Nome + " manca la Località"
                        End If

                        If rs.Field("IBAN").Value = "" Then
                            Report += Chr(13) & Chr(10) + "Errore bloccante: soggetto " + rs.Field("CFP").Value + rs.Field("conto").Value + " " + Nome + " manca il codice iban"
                            LimiteRaggruppamento = True
                        End If

                        ' One CdtTrfTxInf per row. InstrId is the plain sequence number, and
                        ' EndToEndId is the distinta name plus the sequence padded to four digits.
                        ' For example, row 3 gives "...-0003".
                        StrFileXmlBonif += Chr(13) & Chr(10) + "          <CdtTrfTxInf>"
                        StrFileXmlBonif += Chr(13) & Chr(10) + "             <PmtId>"
                        StrFileXmlBonif += Chr(13) & Chr(10) + "                 <InstrId>" + CStr(nPagam) + "</InstrId>"
                        StrFileXmlBonif += Chr(13) & Chr(10) + "                 <EndToEndId>" + NomeDistBb + "-" + Ge.RiempieDiZeriSx(nPagam, 4) + "</EndToEndId>"
                        StrFileXmlBonif += Chr(13) & Chr(10) + "             </PmtId>"
                        StrFileXmlBonif += Chr(13) & Chr(10) + "             <PmtTpInf>"
                        StrFileXmlBonif += Chr(13) & Chr(10) + "                 <CtgyPurp>"
                        StrFileXmlBonif += Chr(13) & Chr(10) + "                     <Cd>CASH</Cd>"
                        StrFileXmlBonif += Chr(13) & Chr(10) + "                 </CtgyPurp>"
                        StrFileXmlBonif += Chr(13) & Chr(10) + "             </PmtTpInf>"
                        StrFileXmlBonif += Chr(13) & Chr(10) + "             <Amt>"
                        StrFileXmlBonif += Chr(13) & Chr(10) + "                 <InstdAmt Ccy=""EUR"">" + FormattaNumeroConDueDecimaliSeparatiDaPunto(CDec(rs.Field("Importo").Value)) + "</InstdAmt>"
                        StrFileXmlBonif += Chr(13) & Chr(10) + "             </Amt>"
                        StrFileXmlBonif += Chr(13) & Chr(10) + "             <Cdtr>"
                        StrFileXmlBonif += Chr(13) & Chr(10) + "               <Nm>" + X_SostCarNonAmmessi(Nome) + "</Nm>"
                        StrFileXmlBonif += Chr(13) & Chr(10) + "               <PstlAdr>"

                        StrFileXmlBonif += Chr(13) & Chr(10) + "               <TwnNm>" + X_SostCarNonAmmessi(LocB) + "</TwnNm>"

                        StrFileXmlBonif += Chr(13) & Chr(10) + "               <Ctry>" + X_SostCarNonAmmessi(rs.Field("idpaese").Value) + "</Ctry>"
                        StrFileXmlBonif += Chr(13) & Chr(10) + "               </PstlAdr>"
                        StrFileXmlBonif += Chr(13) & Chr(10) + "               <Id>"
                        StrFileXmlBonif += Chr(13) & Chr(10) + "                <OrgId>"
                        StrFileXmlBonif += Chr(13) & Chr(10) + "                  <Othr>"
                        StrFileXmlBonif += Chr(13) & Chr(10) + "                    <Id>" + X_SostCarNonAmmessi(CfPiva) + "</Id>"
                        StrFileXmlBonif += Chr(13) & Chr(10) + "                  </Othr>"
                        StrFileXmlBonif += Chr(13) & Chr(10) + "                </OrgId>"
                        StrFileXmlBonif += Chr(13) & Chr(10) + "               </Id>"
                        StrFileXmlBonif += Chr(13) & Chr(10) + "             </Cdtr>"

                        StrFileXmlBonif += Chr(13) & Chr(10) + "             <CdtrAcct>"
                        StrFileXmlBonif += Chr(13) & Chr(10) + "                 <Id>"
                        StrFileXmlBonif += Chr(13) & Chr(10) + "                     <IBAN>" & rs.Field("IBAN").Value & "</IBAN>"
                        StrFileXmlBonif += Chr(13) & Chr(10) + "                 </Id>"
                        StrFileXmlBonif += Chr(13) & Chr(10) + "             </CdtrAcct>"
                        StrFileXmlBonif += Chr(13) & Chr(10) + "             <RmtInf>"
                        ' The 140-character check is made on the text after X_SostCarNonAmmessi,
                        ' and exceeding it is also a blocking error.
                        Dim Estr As String = X_SostCarNonAmmessi(rs.Field("Estremi").Value)

                        If Estr.Length > 140 Then
                            Report += Chr(13) & Chr(10) + "La descrizione " & Chr(13) & Chr(10) + rs.Field("Estremi").Value + Chr(13) & Chr(10) +
                                " (campo < Ustrd > del file xml) è troppo lunga e viene troncata: " + Chr(13) & Chr(10) + Estr
                            LimiteRaggruppamento = True
                        End If
                        StrFileXmlBonif += Chr(13) & Chr(10) + "                 <Ustrd>" + X_SostCarNonAmmessi(rs.Field("Estremi").Value) + "</Ustrd>"

                        StrFileXmlBonif += Chr(13) & Chr(10) + "             </RmtInf>"
                        StrFileXmlBonif += Chr(13) & Chr(10) + "          </CdtTrfTxInf>"

                    End If
                    '' ******
                    If Not CkRaggruppo.Checked Then
                        If Not Me.pNuovaScadenza.Enabled Then
                            posiP = posiP + 10
                            rsPag.AddNew()

                            rsPag.Field("anno").Value = AnnoX.Value
                            rsPag.Field("articolo").Value = nArt
                            rsPag.Field("importopagato").Value = rs.Field("importo").Value
                            rsPag.Field("arrot").Value = 0
                            rsPag.Field("saldo").Value = True
                            rsPag.Field("nlscadenza").Value = rs.Field("nl").Value
                            rsPag.Field("xxcfp").Value = ""
                            rsPag.Field("xxconto").Value = ""
                            rsPag.Field("ArticoloFattPagata").Value = rs.Field("nreg").Value
                            rsPag.Field("posi").Value = posiP
                            rsPag.Update()

                            Dim rsSca2 As New MdbSQL.Recordset
                            ' The SCADENZE row is opened by the staged nl and its SALDO is set, so
                            ' the due date no longer counts as open once the transaction commits.
                            rsSca2.Open(db, "Select * from SCADENZE where " & Ge.Cw("NL", "=", rs.Field("nl").Value), False, "", Nothing, False, False, Nothing, 30)
                            rsSca2.Field("SALDO").Value = True
                            rsSca2.Update()
                            rsSca2.Dispose()
                        Else
                            ' No SCADENZE row is touched on this path, since the due date was
                            ' entered by hand. The payment row has saldo False and
                            ' ArticoloFattPagata 0.
                            If (OptRiba.Checked And GliFacevoRegAutoAnz) Or (OptBonif.Checked And GliFacevoRegAuto) Then

                                posiP = posiP + 10
                                rsPag.AddNew()

                                rsPag.Field("anno").Value = AnnoX.Value
                                rsPag.Field("Articolo").Value = nArt
                                rsPag.Field("importopagato").Value = rs.Field("importo").Value
                                rsPag.Field("arrot").Value = 0
                                rsPag.Field("saldo").Value = False
                                rsPag.Field("nlscadenza").Value = 888888888
                                rsPag.Field("xxcfp").Value = ""
                                rsPag.Field("xxconto").Value = ""
                                rsPag.Field("ArticoloFattPagata").Value = 0
                                rsPag.Field("posi").Value = posiP
                                rsPag.Update()
                            End If
                        End If
                    Else
                        ' Nl_raggr and Nreg_raggr are underscore-separated lists read in parallel
                        ' by index. They must list the same number of items in the same order, or
                        ' the lookup of NonNumArt(cou) fails or pairs the wrong invoice.
                        Dim nonnum As String() = rs.Field("Nl_raggr").Value.split("_")
                        Dim NonNumArt As String() = rs.Field("Nreg_raggr").Value.split("_")
                        For cou As Integer = 0 To nonnum.Count - 1

                            posiP = posiP + 10
                            rsPag.AddNew()

                            rsPag.Field("anno").Value = AnnoX.Value
                            rsPag.Field("articolo").Value = nArt
                            ' The row's importo is the group total; each due date is paid its own
                            ' residual, the part pAvanti2 added to that total for it.
                            rsPag.Field("importopagato").Value = db.RicTabN("R_zScadenzePerDistintaRiba", "Importo", "Nl", CLng(Val(nonnum(cou)))) - db.RicTabN("R_zScadenzePerDistintaRiba", "GiaPagato", "Nl", CLng(Val(nonnum(cou))))
                            rsPag.Field("arrot").Value = 0
                            rsPag.Field("saldo").Value = True
                            rsPag.Field("nlscadenza").Value = Val(nonnum(cou))
                            rsPag.Field("xxcfp").Value = ""
                            rsPag.Field("xxconto").Value = ""
                            rsPag.Field("ArticoloFattPagata").Value = Val(NonNumArt(cou))
                            rsPag.Field("posi").Value = posiP
                            rsPag.Update()

                            Dim rsSca2 As New MdbSQL.Recordset
                            Dim NLS2 As Long = CLng(Val(nonnum(cou)))
                            sSQL = "Select * from SCADENZE where " & Ge.Cw("NL", "=", NLS2)
                            rsSca2.Open(db, sSQL, False, "", Nothing, False, False, Nothing, 30)
                            rsSca2.Field("SALDO").Value = True
                            rsSca2.Update()
                            rsSca2.Dispose()
                        Next

                    End If


                    ' The running total feeds both the bank movement and the RiBa trailer. The
                    ' first row's account is kept as the bank movement's counterpart.
                    TotImportoRib = TotImportoRib + rs.Field("importo").Value
                    If PrimoConto = "" Then
                        PrimoConto = rs.Field("conto").Value
                        PrimoCfp = rs.Field("cfp").Value
                    End If

                    ' posi advances by 10, so the movements are numbered 10, 20, 30 and so on, and
                    ' the bank row added after the loop takes the next step.
                    posi = posi + 10
                    rsMov.AddNew()

                    rsMov.Field("anno").Value = AnnoX.Value
                    rsMov.Field("articolo").Value = nArt
                    rsMov.Field("cfp").Value = rs.Field("cfp").Value
                    rsMov.Field("conto").Value = rs.Field("conto").Value
                    ' RiBa credits the customer (avere) and debits the bank. Transfers debit the
                    ' supplier (dare) and credit the bank. The "Ant" flag is set only for manually
                    ' entered due dates.
                    If OptRiba.Checked Then
                        rsMov.Field("impodare").Value = 0
                        rsMov.Field("impoavere").Value = rs.Field("importo").Value
                        If Me.pNuovaScadenza.Enabled Then
                            rsMov.Field("Ant").Value = GliFacevoRegAutoAnz
                        End If
                    Else
                        rsMov.Field("impoavere").Value = 0
                        rsMov.Field("impodare").Value = rs.Field("importo").Value
                        If Me.pNuovaScadenza.Enabled Then
                            rsMov.Field("Ant").Value = GliFacevoRegAuto
                        End If
                    End If
                    rsMov.Field("CFPControp").Value = "P"
                    rsMov.Field("ContoControp").Value = ContoBanca.Value
                    If nRec > 1 Then
                        rsMov.Field("DiversiControp").Value = False
                    Else
                        rsMov.Field("DiversiControp").Value = True
                    End If

                    Dim DescrMov As String
                    DescrMov = rs.Field("estremi").Value
                    ' The description is first capped at 255 characters. The " Riba scad." suffix
                    ' with the date is added only below 230 characters, so the result stays within
                    ' 255.
                    If Len(DescrMov) > 255 Then DescrMov = Mid(DescrMov, 1, 255)
                    If OptRiba.Checked AndAlso Len(DescrMov) < 230 Then
                        DescrMov += " Riba scad." & Ge.DtToString(rs.Field("DataScad").Value)
                    End If
                    rsMov.Field("Descrizione").Value = DescrMov

                    rsMov.Field("posi").Value = posi
                    rsMov.Update()

                    rs.MoveNext()

                End While

                Report += Chr(13) & Chr(10) + "--------------------------------------------------------------------------------------------------"

                ' RiBa trailer " EF": it repeats the header identifiers and adds the payment
                ' count, the total in cents, a zero second total, and the record count. For
                ' transfers, the two open elements are closed.
                If OptRiba.Checked Then
                    StrFileXmlBonif += Chr(13) & Chr(10)
                    StrFileXmlBonif += " EF"
                    StrFileXmlBonif += creaspazisetroppocorta(db.RicTabN("BANCHE", "CODSIA", New Object() {"COD", Banca.Value}), 5)
                    StrFileXmlBonif += creaspazisetroppocorta(ABI, 5)
                    StrFileXmlBonif += Format(DtCreaz.Value, "dd''MM''yy")
                    StrFileXmlBonif += creaspazisetroppocorta(Ge.ReadINIfile(db, "DatiDitta", "PaRagSoc", ""), 26)
                    StrFileXmlBonif += inseriscizeriprimadelnumero(nPagam, 7)
                    ' The total is written in cents, padded with zeros to 15 digits.
                    StrFileXmlBonif += inseriscizeriprimadelnumero(CLng(TotImportoRib * 100), 15)
                    StrFileXmlBonif += inseriscizeriprimadelnumero(0, 15)
                    ' Seven records per payment plus the IB header and the EF trailer. For
                    ' example, 3 payments give 7 × 3 + 2 = 23.
                    StrFileXmlBonif += inseriscizeriprimadelnumero(7 * nPagam + 2, 7)
                    StrFileXmlBonif += creaspazisetroppocorta("", 24)
                    StrFileXmlBonif += "E"
                    StrFileXmlBonif += creaspazisetroppocorta("", 6)
                    StrFileXmlBonif += Chr(13) & Chr(10)
                Else
                    StrFileXmlBonif += Chr(13) & Chr(10) + "     </PmtInf>"
                    StrFileXmlBonif += Chr(13) & Chr(10) + "   </CBIPaymentRequest>"
                End If


                rs.Dispose()


                '' *******
                posi = posi + 10
                rsMov.AddNew()

                rsMov.Field("anno").Value = AnnoX.Value
                rsMov.Field("articolo").Value = nArt
                rsMov.Field("cfp").Value = "P"
                rsMov.Field("conto").Value = ContoBanca.Value
                If OptRiba.Checked Then
                    rsMov.Field("impodare").Value = TotImportoRib
                    rsMov.Field("impoavere").Value = 0
                Else
                    rsMov.Field("impoavere").Value = TotImportoRib
                    rsMov.Field("impodare").Value = 0
                End If
                rsMov.Field("CFPControp").Value = PrimoCfp
                rsMov.Field("ContoControp").Value = PrimoConto
                ' posi is 20 only when exactly one detail movement preceded the bank row, which is
                ' the case where the bank has a single counterpart.
                If posi = 20 Then
                    rsMov.Field("DiversiControp").Value = False
                Else
                    rsMov.Field("DiversiControp").Value = True
                End If
                rsMov.Field("posi").Value = posi
                rsMov.Update()

                CreaContropAutomaticheNuovo(rsMov, True)

                ' The four strings start empty and are filled by DiversiX_Sql from the movements
                ' already saved for nArt. They are then stored as the article header's debit and
                ' credit accounts.
                Dim CFPDiversiD As String
                Dim ContoDiversiD As String
                Dim CFPDiversiA As String
                Dim ContoDiversiA As String
                CFPDiversiD = ""
                ContoDiversiD = ""
                CFPDiversiA = ""
                ContoDiversiA = ""
                DiversiX_Sql(nArt, CFPDiversiD, ContoDiversiD, CFPDiversiA, ContoDiversiA, db)

                ' The article header is written last, after all its movements. It takes the
                ' reserved protocol number, and NDoc is built from the option prefix, the bank and
                ' the distinta number.
                rsArt.AddNew()

                rsArt.Field("anno").Value = AnnoX.Value
                rsArt.Field("articolo").Value = nArt
                rsArt.Field("riva").Value = ""
                rsArt.Field("nprot").Value = NProt
                rsArt.Field("est").Value = ""
                rsArt.Field("Dt").Value = Dt.Value
                rsArt.Field("DtDoc").Value = Dt.Value
                If OptRiba.Checked Then
                    rsArt.Field("NDoc").Value = "RB_" + Banca.Value + "_" + nDistinta.Value.ToString
                Else
                    rsArt.Field("NDoc").Value = "BB_" + Banca.Value + "_" + nDistinta.Value.ToString
                End If
                ' Only registrations that settle stored due dates are tagged RegPagA (RiBa) or
                ' RegPagP (transfers). A manual due date leaves the tag empty.
                If Me.pNuovaScadenza.Enabled = False Then
                    If OptRiba.Checked Then
                        rsArt.Field("TipoArtCorrelato").Value = "RegPagA"
                    Else
                        rsArt.Field("TipoArtCorrelato").Value = "RegPagP"
                    End If
                Else
                    rsArt.Field("TipoArtCorrelato").Value = ""
                End If
                rsArt.Field("causaleart").Value = Me.Causale.Value
                rsArt.Field("descrizione").Value = Descrizione.Value
                rsArt.Field("ArtCorrelato").Value = 0
                rsArt.Field("CfpD").Value = CFPDiversiD
                rsArt.Field("ContoD").Value = ContoDiversiD
                rsArt.Field("CfpA").Value = CFPDiversiA
                rsArt.Field("ContoA").Value = ContoDiversiA

                ' The value returned by Update is kept as nReg. It keys the PDF attachment and its
                ' file name in the archive.
                nReg = rsArt.Update()

                rsMov.Dispose()
                rsArt.Dispose()
                rsPag.Dispose()

                SettaNlDappertutto(db)

                ' *** crea file report
                File.WriteAllText(NomeFileXmlTmp, StrFileXmlBonif)
                File.WriteAllText(NomeFileReportTmp, Report)

                Dim ReportPDF As String = File.ReadAllText(NomeFileReportTmp)

                Using fs As New FileStream(NomePdfRegPaga, FileMode.Create)
                    Using doc As New Document()
                        Using w As PdfWriter = PdfWriter.GetInstance(doc, fs)
                            doc.Open()
                            Dim par As New Paragraph(ReportPDF)
                            doc.Add(par)
                            doc.Close()
                        End Using
                    End Using
                End Using
                File.WriteAllText(NomeFileReportTmp, Report)
                Utility.Util.ApriConSistema(NomePdfRegPaga)

                ' ********************

                If LimiteRaggruppamento Then
                    db.TransactionRollback()
                    db.UnLockTabella("articoli")
                    Me.Cursor = Cursors.Default
                    MsgBox("Verificare gli errori bloccanti", MsgBoxStyle.Information)
                    Exit Sub
                End If

                ' file definitivo o report???
                If MessageBox.Show("Distinta definitiva?", "TalreDor", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly) = DialogResult.Yes Then
                    If ByteFattXmlNelDB Then
                        If Me.AllegoDistinta.Value = True Then
                            ArcodocSalvaSpecialePerRiBa(nReg, NomePdfRegPaga)
                        End If
                    End If

                    db.TransactionCommit()
                    Confermata = True


                    If Not ByteFattXmlNelDB Then
                        If Me.AllegoDistinta.Value = True Then
                            ArcDoc1.Init(DbDitta.DirArcDoc, Ge, "RegistrazioniPagamento", 0, nReg, ByteFattXmlNelDB, db)
                            FileCopy(NomePdfRegPaga, DbDitta.DirArcDoc + "\RegistrazioniPagamento\" + nReg.ToString + ".pdf")
                            ArcDoc1.Salva(nReg)
                        End If
                    End If

                    db.UnLockTabella("articoli")
                    Sbloccata = True

                    Dim Report2 As String = ""
                    Try
                        ' The final bank file and the bank's last distinta number are written only
                        ' after the commit. If this fails, the message is shown but the
                        ' registration stays committed, and Report2 may be incomplete.
                        File.WriteAllText(NomeFileXml, StrFileXmlBonif)
                        If OptRiba.Checked Then
                            db.UpDtTabN("banche", "NUltDistRiba", nDistinta.Value, New Object() {"COD", Banca.Value})
                        Else
                            db.UpDtTabN("banche", "NUltDistBonif", nDistinta.Value, New Object() {"COD", Banca.Value})
                        End If

                        Report2 = "- Generato File " & vbCrLf & NomeFileXml & " da trasmettere alla banca"

                        Report2 = Report2 + Chr(13) + Chr(10) + Chr(13) + Chr(10) + "- Creata registrazione contabile" + Chr(10) + "N.Protocollo NI " + NProt.ToString
                        If Me.AllegoDistinta.Value = True Then
                            Report2 = Report2 + Chr(13) + Chr(10) + Chr(13) + Chr(10) + "- Allegato alla registrazione contabile il pdf con la distinta" + Chr(10) + "N.Protocollo NI " + NProt.ToString
                        End If

                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try

                    Me.Cursor = Cursors.Default
                    MessageBox.Show(Report2, "TalreDor", MessageBoxButtons.OK, MessageBoxIcon.None, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)

                    ' The form closes after a confirmed run. On the "not definitive" path below,
                    ' it stays open so the distinta can be regenerated.
                    Me.Dispose()

                Else
                    db.TransactionRollback()
                    db.UnLockTabella("articoli")
                    Me.Cursor = Cursors.Default
                End If
                Catch ex As Exception
                    ' The two flags keep an exception from rolling back a committed transaction or
                    ' unlocking twice. The exception is then re-thrown to the caller.
                    If Not Confermata Then db.TransactionRollback()
                    If Not Sbloccata Then db.UnLockTabella("articoli")
                    Me.Cursor = Cursors.Default
                    Throw
                End Try
            End If
        End If
    End Sub
End Class
