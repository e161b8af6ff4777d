' Checks the invoices of one VAT register in a chosen period, writes one row per VAT line into the
' work table TmpGrDatiFatture, shows that table in a grid, and can turn it into a
' semicolon-separated file for the embedded ComunFattureDll control. PVisualizzaSuGriglia_Click
' validates the parameters and opens the log Fi, then calls RiempieGriglia. For each invoice that
' passes the filters, RiempieGriglia calls AnagraficaEdEstremi on the first VAT line and runs the
' Test functions, which append problems to the log. The send button is enabled only after a
' completed fill with the selection option, and entering the main parameter fields disables it
' again, so CreaFileCsv always reads the table built by the last run. The register lookup sets the
' TipoRiva and RivaSplitPayment fields, which the fill step reads, so a register has to be picked
' before filling.
Imports MdbSQL
Imports System.IO

Public Class TrasmissioneDatiFatture
    Private Shared mylogger As Extensions.Logger = Utility.LOGGERINIT.myLogger
    Dim EN As Mengine = New Mengine
    Dim db As Mdb = New Mdb()
    Dim Ge As GeneralCls.GeneralCls = New GeneralCls.GeneralCls()
    Dim TaInte As Recordset = New Recordset("TaInte")
    Dim TaRigheMov As Recordset = New Recordset("TaRigheMov")
    ''' <summary>
    ''' Set by RIvaX_Trovato from the register's TIPO and read by AnagraficaEdEstremi when the
    ''' document type is computed; RiempieGriglia declares its own local with the same name, which
    ''' does not change this field.
    ''' </summary>
    Private TipoRiva As String
    ''' <summary>
    ''' Register flag read in RiempieGriglia: when it is True, every non reverse-charge line gets
    ''' EsigibilitaIVA "S", whatever the invoice's EP value.
    ''' </summary>
    Private RivaSplitPayment As Boolean
    ''' <summary>
    ''' Form size saved at load, so ComunFattureDll_Chiudi can restore it after
    ''' pApreComunFatture_Click has resized the form to the embedded control.
    ''' </summary>
    Dim WidthOrig As Integer
    Dim HeightOrig As Integer
    Private Fi As StreamWriter
    Private UltimoAttivo As Control

    Private Sub TrasmissioneDatiFatture_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        WidthOrig = Me.Width
        HeightOrig = Me.Height
        ' The form also runs without the optional licence; only the information panel is shown,
        ' and pApreComunFatture_Click later marks the embedded control as "in prova".
        If Not Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.ComunFatture) Then
            InfoLicN1.zText = "Senza licenza questa funzione si può utilizzare in prova."
            InfoLicN1.zText += vbCrLf & "Per inserire dati reali e generare files"
            InfoLicN1.zText += vbCrLf & "della Trasmissione dati fatture"
            InfoLicN1.zText += vbCrLf & "occorre la licenza opzionale 'B2 - ComunicazioniAE'."
            InfoLicN1.zText += vbCrLf & "oppure il pacchetto Full."
            InfoLicN1.Visible = True
        End If

        McHelp1.zCaption = "clicca qui per istruzioni su " & Me.Text

        ' The connection has to be open before the register, year and lookup fields are bound to
        ' it on the next line, and before the default year is read.
        db.Open(EN, DbDitta.StrConn, Start, Me, Nothing, False, False)

        Ge.SettaDbSuTuttiGliRt(Me, db)

        ' Preselects the year flagged as predefined in the anni table; RiempieGriglia filters both
        ' moviva and Articoli on this value.
        AnnoX.Value = db.RicTabN("anni", "anno", "predef", -1)

        RIvaX.Value = ""
        ' "T" means all subjects: RiempieGriglia adds a CFP condition only when the value differs
        ' from "T".
        CFP.Value = "T"

        ' Empties the work table left by an earlier session, so pApreComunFatture_Click finds no
        ' rows until a new fill has been run.
        db.Execute("Truncate Table TmpGrDatiFatture", True)

        ' Both dates start at the Dt010180 value, which PVisualizzaSuGriglia_Click treats as not
        ' yet entered and rejects.
        DaData.Value = Ge.Dt010180()
        AaData.Value = Ge.Dt010180()

        ' Disabled until PVisualizzaSuGriglia_Click completes a fill with the selection option.
        pApreComunFatture.Enabled = False
    End Sub

    Private Sub TrasmissioneDatiFatture_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        db.mClose()
    End Sub

    Private Sub RIvaX_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles RIvaX.Trovato
        ' TipoRiva is stored before the check, so for a register of type "08" or "08A" it keeps
        ' that value while RivaSplitPayment and CFP keep whatever they held before.
        TipoRiva = db.RicTabN("REGISTRIIVA", "TIPO", "COD", RIvaX.Value)
        If TipoRiva = "08" Or TipoRiva = "08A" Then
            FunzioniComuni.MsgBlu(RIvaX, "Registro " + RIvaX.Value + ": è un registro fittizio per le fatture in sospensione iva", Me, 0, 0)
            Exit Sub
        End If
        RivaSplitPayment = db.RicTabN("REGISTRIIVA", "SplitPay", "COD", RIvaX.Value)
        ' The register decides whether it holds customers or suppliers; CFP_Trovato then fires and
        ' passes that value to the account field.
        CFP.Value = db.RicTabN("registriIva", "cfp", "cod", RIvaX.Value)
    End Sub

    Private Sub CFP_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles CFP.Trovato
        FunzioniComuni.CFPTrovato(CFP.Value, Conto, True)
    End Sub

    Private Sub Conto_zBinocolo() Handles Conto.zBinocolo
        FunzioniComuni.ContoZbinocolo(Conto, True)
    End Sub

    Private Sub TrasmissioneDatiFatture_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        RIvaX.Focus()
    End Sub

    Private Sub PVisualizzaSuGriglia_Click(sender As Object, e As EventArgs) Handles PVisualizzaSuGriglia.Click
        Track("", DbDitta, "TrasmissioneDatiFatture>PVisualizzaSuGriglia_Click", Utility.OperazioneTracciatura.SoloTalreDor)
        ' Only the Esterometro option changes the filtering in RiempieGriglia; the Spesometro
        ' option just satisfies this check.
        If Not OptSpesometro.Checked And Not OptEsterometro.Checked Then
            FunzioniComuni.MsgBlu(OptEsterometro, "selezionare l'opzione 'Spesometro' oppure 'Esterometro'", Me, 0, 0)
            Exit Sub
        End If

        If RIvaX.Value = "" Then
            FunzioniComuni.MsgBlu(RIvaX, "selezionare un registro iva", Me, 0, 0)
            Exit Sub
        End If

        Dim tipo = db.RicTabN("registriiva", "tipo", "cod", RIvaX.Value)

        If (tipo = "08") Or (tipo = "08A") Then
            FunzioniComuni.MsgBlu(RIvaX, "Registro " + RIvaX.Value + ": è un registro fittizio per le fatture in sospensione iva", Me, 0, 0)
            Exit Sub
        End If

        ' Only register types "01", "03" and "05" go on; pApreComunFatture_Click later preselects
        ' DTE for "01" and DTR for "03", and leaves the choice open for "05".
        If (tipo <> "01") And (tipo <> "03") And (tipo <> "05") Then
            FunzioniComuni.MsgBlu(RIvaX, "Registro " + RIvaX.Value + ": è un registro di tipo non previsto per l'esportazione dati TrasmissioneDatiFatture", Me, 0, 0)
            Exit Sub
        End If

        ' Dt010180 is the value Load puts in both dates, so an unchanged date stops the run before
        ' the log file is created.
        If DaData.Value = Ge.Dt010180 Then
            FunzioniComuni.MsgBlu(DaData, "selezionare il periodo da data... a data...", Me, 0, 0)
            Exit Sub
        End If
        If AaData.Value = Ge.Dt010180 Then
            FunzioniComuni.MsgBlu(AaData, "selezionare il periodo da data... a data...", Me, 0, 0)
            Exit Sub
        End If

        Cursor = Cursors.WaitCursor

        ' apertura file di log
        Dim LogNF As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\LogTrasmissioneDatiFatture" & ".txt"
        ' The log in My Documents is overwritten on each run. Fi stays open until the Finally
        ' below, because every check function called from RiempieGriglia writes to it.
        Fi = New StreamWriter(LogNF, False)
        ' The Try has no Catch, so an error from the database or the log still closes the file and
        ' restores the cursor, but it skips the completion message and leaves the send button
        ' disabled.
        Try

        Fi.WriteLine("TALREDOR")
        Fi.WriteLine(Me.Text + " Registro Iva " + RIvaX.Value + " dal " + Ge.DtToString(DaData.Value) + " al " + Ge.DtToString(AaData.Value))

        Fi.WriteLine("Report errori (se non sono segnalate fatture significa che non ci sono errori)")
        Fi.WriteLine(" gli errori segnalati con X - sono relativi all'anagrafica")
        Fi.WriteLine(" gli errori segnalati con n - sono relativi ai codici iva sui quali bisogna impostare N1, N2, N3 (esente, non imponibile, ecc.)")

        ' Fills TmpGrDatiFatture and writes the invoice problems to the log; the grid below only
        ' reads the table, so the fill has to come first.
        RiempieGriglia(RIvaX.Value)

        Dim Titolo As String = "Dati per trasmissione fatture - registro iva " + RIvaX.Value
        ' The account filter is added to the title only when a single customer or supplier side is
        ' selected and an account is entered, although RiempieGriglia filters on Conto whenever it
        ' is filled.
        If CFP.Value <> "T" AndAlso Conto.Value <> "" Then
            Titolo = Titolo + " - solo " + CFP.Value + " " + Conto.Value
        End If
        If OptTutte.Checked Then
            Titolo += " (tutte le fatture, anche quelle escluse)"
        End If
        If OptSoloFattureXTrasmissioneDatiFatture.Checked Then
            Titolo += " (solo fatture da inserire sulla TrasmissioneDatiFatture)"
        End If
        FunzioniComuni.ApreVisGriglia(Titolo)

        VisGriglia.GrigliaMov.Db = db
        VisGriglia.PEsportaCsv.Visible = False

        Dim Sql As String

        ' Without the address data, the grid reads the view without the address columns;
        ' CreaFileCsv follows the same check box and writes empty address fields.
        If CkAncheDatiSede.Checked = False Then
            Sql = "select * from zTmpGrDatiFattureSenzaDatiAnagrafici "
        Else
            Sql = "select * from zTmpGrDatiFatture "
        End If

        VisGriglia.TabellaPerAprireConDoppioClick.Text = "TmpGrDatiFatture"
        VisGriglia.GrigliaMov.ZRecordSource = Sql
        VisGriglia.GrigliaMov.zValoreIniziale = Nothing

        VisGriglia.GrigliaMov.zAdattaColonneAlTitolo = True
        VisGriglia.Label1.Text = "doppio click per aprire le registrazioni"

        VisGriglia.GrigliaMov.McRefresh1(False)
        VisGriglia.GrigliaMov.Visible = True


        ' Soggetti esclusi
        Dim RsAnagrafiche As Recordset = New Recordset
        ' Lists the subjects flagged noelenco for the selected CFP value; RiempieGriglia skips
        ' their invoices unless OptTutte is checked.
        RsAnagrafiche.Open(db, "Select * from Anagrafiche where " + Ge.Cw("CFP", "=", CFP.Value) + " And noelenco=True", False, "", Nothing, False, False, Nothing, 30)

        Fi.WriteLine("Soggetti esclusi dall'esportazione:")
        If Not RsAnagrafiche.NoMatch Then
            Do Until RsAnagrafiche.NoMatch
                Fi.WriteLine("     - " + RsAnagrafiche.Field("cod").Value + " " + RsAnagrafiche.Field("descrizione1").Value + " escluso dall'esportazione")
                RsAnagrafiche.MoveNext()
            Loop
        Else
            Fi.WriteLine("     - Nessun soggetto escluso dall'esportazione")
        End If
        RsAnagrafiche.Dispose()

        Fi.WriteLine("Fine controllo errori")
        Finally
        Fi.Close()

        Cursor = Cursors.Default
        End Try

        ' Reached only when the Try block ends without an error; it then opens the log so the user
        ' can read the report.
        MsgBox("completato" & vbLf & "Verificare il file " & LogNF & vbLf & "contenente il report degli errori", MsgBoxStyle.Information)
        GeneralCls.GeneralCls.Execute(LogNF)

        ' The send button stays disabled after a run with OptTutte, because that table also holds
        ' excluded invoices and VAT codes, which must not go into the file.
        If Not OptTutte.Checked Then pApreComunFatture.Enabled = True
    End Sub

    ''' <summary>
    ''' Rebuilds TmpGrDatiFatture from scratch: every invoice of the register and period that passes
    ''' the filters adds one row per VAT line, and only the first row of each invoice carries the
    ''' counterpart and document data. Riga numbers rows across the whole run, so CreaFileCsv can
    ''' read them back in insertion order.
    ''' </summary>
    Private Sub RiempieGriglia(ByVal Riva As String)

        Dim TipoRiva = db.RicTabN("registriiva", "tipo", "cod", Riva)

        Dim n1 As Long, conta As Long

        Dim RsTmpGrDatiFatture As Recordset = New Recordset

        db.Execute("Truncate Table TmpGrDatiFatture", True)


        ' The "1=0" condition opens an empty recordset whose only use is adding new rows to the
        ' work table.
        RsTmpGrDatiFatture.Open(db, "select * from TmpGrDatiFatture where 1=0", False, "", Nothing, False, False, Nothing, 30)
        n1 = 0
        conta = 0

        Dim Sql As String

        '------------ RIGHE IVA -----------------

        Sql = "SELECT CodiciIva.NoSpesom, * FROM moviva LEFT JOIN CodiciIva ON moviva.CodIva = CodiciIva.Cod"
        ' All VAT lines of the year are loaded once, ordered by ARTICOLO and POSI; the inner loop
        ' relies on that order, because it walks from the first match for an invoice only while
        ' ARTICOLO stays the same.
        Sql += " WHERE " + Ge.Cw("anno", "=", AnnoX.Value)
        Sql += "ORDER BY moviva.ARTICOLO, moviva.POSI"

        Dim RsRigheIva As Recordset = New Recordset
        RsRigheIva.Open(db, Sql, False, "", Nothing, False, False, Nothing, 30)

        '--------------- ARTICOLI ------------------

        Sql = "SELECT * from Articoli where " _
            + Ge.Cw("Articoli.riva", RIvaX.Value) + " and " _
            + Ge.Cw("Articoli.anno", AnnoX.Value)

        Sql += " AND " _
            + Ge.Cw("Articoli.Dt", ">=", DaData.Value) + " AND " _
            + Ge.Cw("Articoli.Dt", "<=", AaData.Value)

        If CFP.Value <> "T" Then
            Sql += " AND " + Ge.Cw("Articoli.CFP", CFP.Value)
        End If

        If Conto.Value <> "" Then
            Sql += " AND " + Ge.Cw("Articoli.CONTO", Conto.Value)
        End If

        ' Ordering by protocol or by customer/supplier changes only the sequence of invoices, and
        ' so the Riga numbers and the order of lines in the CSV.
        If OptPerNprot.Checked Then
            Sql += " Order by Articoli.Riva,Articoli.NProt, Articoli.Est "
        Else
            Sql += " Order by Articoli.CFP, Articoli.CONTO, Articoli.Riva,Articoli.NProt, Articoli.Est "
        End If

        Dim RsArticoli As Recordset = New Recordset
        RsArticoli.Open(db, Sql, False, "", Nothing, False, True, Nothing, 30)

        Do Until RsArticoli.NoMatch

            If RsArticoli.Field("NOTAVAR").Value = "1" Then
            End If
            ' The Esterometro option keeps only foreign counterparts: an empty or "IT" IdPaese, or
            ' a CodDestFatXml equal to "XXXXXXX", skips the invoice.
            If OptEsterometro.Checked Then
                If db.RicTabN("anagrafiche", "IdPaese", "cfp", RsArticoli.Field("Cfp").Value, "cod", RsArticoli.Field("Conto").Value) = "IT" Then
                    ' LABEL_SoggettoEsteroECliente is the common skip target for every filter;
                    ' jumping there moves to the next invoice without counting it in conta.
                    GoTo LABEL_SoggettoEsteroECliente
                End If

                If db.RicTabN("anagrafiche", "IdPaese", "cfp", RsArticoli.Field("Cfp").Value, "cod", RsArticoli.Field("Conto").Value) = "" Then
                    GoTo LABEL_SoggettoEsteroECliente
                End If

                If db.RicTabN("anagrafiche", "CodDestFatXml", "cfp", RsArticoli.Field("Cfp").Value, "cod", RsArticoli.Field("Conto").Value) = "XXXXXXX" Then
                    GoTo LABEL_SoggettoEsteroECliente
                End If
            End If

            ' With the selection option, invoices with Quadro "TD00" and invoices of subjects
            ' flagged NoElenco are left out; OptTutte keeps them.
            If Not OptTutte.Checked Then
                If RsArticoli.Field("Quadro").Value = "TD00" Then
                    GoTo LABEL_SoggettoEsteroECliente
                End If
                If db.RicTabN("anagrafiche", "NoElenco", "cfp", RsArticoli.Field("Cfp").Value, "cod", RsArticoli.Field("Conto").Value) = True Then
                    ' il soggetto è escluso dall'elenco quindi la fattura non va considerata.
                    GoTo LABEL_SoggettoEsteroECliente
                End If
            End If

            If CkEscludoSoggettiSenzaPiva.Checked Then
                If db.RicTabN("anagrafiche", "PIva", "cfp", RsArticoli.Field("Cfp").Value, "cod", RsArticoli.Field("Conto").Value) = "" Then
                    GoTo LABEL_SoggettoEsteroECliente
                End If
            End If

            ' conta counts only the invoices that passed every filter, and it is the number
            ' reported at the end of the log.
            conta = conta + 1

            ' Makes sure that AnagraficaEdEstremi and TestNotaVar run once per invoice, on its
            ' first written VAT line, even when earlier lines were skipped for an excluded code.
            Dim PrimaCopiaFile As Boolean = True

            RsRigheIva.Find("ARTICOLO", RsArticoli.Field("articolo").Value)

            Dim Progr As Integer = 0

            Do While Not RsRigheIva.NoMatch And RsRigheIva.Field("ARTICOLO").Value = RsArticoli.Field("articolo").Value
                ' Progr counts every VAT line of the invoice, including lines later skipped for an
                ' excluded code, and TestNRigheDiImponibili receives that count.
                Progr = Progr + 1
                Dim CodIvaEscluso As Boolean = db.RicTabN("CodiciIva", "NoSpesom", "COD", RsRigheIva.Field("CodIva").Value)
                If OptTutte.Checked = False Then
                    ' With the selection option, lines whose VAT code has NoSpesom set are
                    ' skipped; if every line is skipped, the invoice gets no row but is still
                    ' counted in conta.
                    If CodIvaEscluso Then GoTo LABEL_Next1
                End If

                Dim Natura As String = db.RicTabN("CodiciIva", "Natura", "COD", RsRigheIva.Field("CodIva").Value)

                n1 = n1 + 1
                RsTmpGrDatiFatture.AddNew()

                RsTmpGrDatiFatture.Field("Riga").Value = n1

                Dim TipoDoc As String = ""

                If PrimaCopiaFile Then

                    ' anagrafica ed estremi
                    TipoDoc = AnagraficaEdEstremi(RsArticoli, RsTmpGrDatiFatture, n1)

                    Dim Estremi As String = TestNotaVar(n1, TipoDoc, RsArticoli)

                    PrimaCopiaFile = False

                End If

                RsTmpGrDatiFatture.Field("CodIvaEscluso").Value = CodIvaEscluso


                ' codice iva
                RsTmpGrDatiFatture.Field("CodIva").Value = RsRigheIva.Field("CodIva").Value

                ' imponibile ed iva
                RsTmpGrDatiFatture.Field("imponibile").Value = RsRigheIva.Field("imponibile").Value
                ' Deductible and non-deductible VAT are summed into one amount; for example, IVA
                ' 22 plus IVAIND 0 gives 22, and IVA 10 plus IVAIND 12 also gives 22.
                RsTmpGrDatiFatture.Field("iva").Value = RsRigheIva.Field("IVA").Value + RsRigheIva.Field("IVAIND").Value
                RsTmpGrDatiFatture.Field("Aliq").Value = db.RicTabN("CodiciIva", "Perc", "COD", RsRigheIva.Field("CodIva").Value)

                ' Without reverse charge, Natura comes from the VAT code, and the collectability
                ' is "S" for a split-payment register, otherwise "D" when the invoice's EP flag is
                ' set and "I" when it is not.
                If RsRigheIva.Field("RevCh").Value = False Then
                    RsTmpGrDatiFatture.Field("Natura").Value = Natura
                    If Not RivaSplitPayment Then
                        If RsArticoli.Field("EP").Value = False Then
                            RsTmpGrDatiFatture.Field("EsigibilitaIVA").Value = "I"
                        Else
                            RsTmpGrDatiFatture.Field("EsigibilitaIVA").Value = "D"
                        End If
                    Else
                        RsTmpGrDatiFatture.Field("EsigibilitaIVA").Value = "S"
                    End If
                Else
                    ' Reverse Charge
                    If Year(RsArticoli.Field("DT").Value) < 2021 Then
                        RsTmpGrDatiFatture.Field("Natura").Value = "N6"
                    End If
                    RsTmpGrDatiFatture.Field("EsigibilitaIVA").Value = "I"
                End If

                ' The VAT code's own Natura is passed here, not the forced "N6", so a
                ' reverse-charge line with zero VAT and rate on a code without Natura is still
                ' reported in the log.
                TestNatura(n1, RsArticoli, Natura, RsTmpGrDatiFatture.Field("iva").Value, RsTmpGrDatiFatture.Field("CodIva").Value, RsTmpGrDatiFatture.Field("Aliq").Value)

                RsTmpGrDatiFatture.Field("Detraibile").Value = db.RicTabN("CodiciIva", "Detraibile", "COD", RsRigheIva.Field("CodIva").Value)
                RsTmpGrDatiFatture.Field("Deducibile").Value = db.RicTabN("CodiciIva", "Deducibile", "COD", RsRigheIva.Field("CodIva").Value)

                RsTmpGrDatiFatture.Field("Nreg").Value = RsArticoli.Field("Articolo").Value
                ' AspRiga is always written as 0 here; no VAT line of this process is written with
                ' any other value.
                RsTmpGrDatiFatture.Field("AspRiga").Value = 0
                RsTmpGrDatiFatture.Update()

LABEL_Next1:
                RsRigheIva.MoveNext()
            Loop
            ' Checked after the inner loop, so with more than four VAT lines the invoice is
            ' reported once, under the current Riga value.
            Dim stTestNrigheDiImponibili As String = TestNRigheDiImponibili(n1, RsArticoli, Progr)

LABEL_SoggettoEsteroECliente:
            RsArticoli.MoveNext()

        Loop

        '-------------------------------------------------------------------------------
        RsArticoli.Dispose()
        RsRigheIva.Dispose()
        RsTmpGrDatiFatture.Dispose()

        Fi.WriteLine("--------------------------------------------------------------")
        Fi.WriteLine("Analizzate " + conta.ToString + " fatture")

    End Sub

    ''' <summary>
    ''' Reads the counterpart from anagrafiche by Cfp and Conto, normalises the country, name and
    ''' address, runs the identity and address checks against the log, and writes the header fields
    ''' into the current work row. It returns the document type from SettaQuadro2017, which the
    ''' caller passes on to TestNotaVar.
    ''' </summary>
    Private Function AnagraficaEdEstremi(ByVal RsArticoli As Recordset, ByVal RsTmpGrDatiFatture As Recordset, ByVal Riga As Long) As String

        Dim st As String = ""
        Dim Boolerrore As Boolean = False

        Dim IdPaese As String
        Dim Denominazione, Nome, Cognome As String
        Dim Indirizzo As String = ""
        Dim Cap As String = ""
        Dim Comune As String = ""
        Dim Prov As String = ""
        Dim PartitaIva As String
        Dim CodiceFiscale As String
        Dim Estremi As String
        Dim NoElenco As Boolean

        Dim SiglaNazione As String = ""
        Dim stErrore As String

        IdPaese = db.RicTabN("anagrafiche", "IdPaese", "cfp", RsArticoli.Field("Cfp").Value, "cod", RsArticoli.Field("Conto").Value)
        ' An empty country defaults to "IT", but it is cleared again below when there is no VAT
        ' number. So IdPaese ends up "" exactly when the Partita IVA is empty.
        If IdPaese = "" Then
            IdPaese = "IT"
        End If

        PartitaIva = db.RicTabN("anagrafiche", "PIva", "cfp", RsArticoli.Field("Cfp").Value, "cod", RsArticoli.Field("Conto").Value)
        CodiceFiscale = db.RicTabN("anagrafiche", "CodFisc", "cfp", RsArticoli.Field("Cfp").Value, "cod", RsArticoli.Field("Conto").Value)
        ' A tax code starting with a Chr(0) character is treated as empty.
        If Mid(CodiceFiscale, 1, 1) = Chr(0) Then
            CodiceFiscale = ""
        End If

        If PartitaIva = "" Then
            IdPaese = ""
        End If

        ' Companies get Denominazione from ragsoc1 and ragsoc2 joined with a space, and Nome and
        ' Cognome stay empty. Natural persons get the reverse: Cognome from ragsoc1, Nome from
        ' ragsoc2, and no Denominazione.
        If db.RicTabN("anagrafiche", "PersonaFisica", "cfp", RsArticoli.Field("Cfp").Value, "cod", RsArticoli.Field("Conto").Value) = False Then
            Denominazione = db.RicTabN("anagrafiche", "ragsoc1", "cfp", RsArticoli.Field("Cfp").Value, "cod", RsArticoli.Field("Conto").Value)
            Dim Ragsoc2 As String = db.RicTabN("anagrafiche", "ragsoc2", "cfp", RsArticoli.Field("Cfp").Value, "cod", RsArticoli.Field("Conto").Value)
            If Ragsoc2 <> "" Then Denominazione += " " + Ragsoc2
            Nome = ""
            Cognome = ""
        Else
            ' Persona Fisica
            Denominazione = ""
            Cognome = db.RicTabN("anagrafiche", "ragsoc1", "cfp", RsArticoli.Field("Cfp").Value, "cod", RsArticoli.Field("Conto").Value)
            Nome = db.RicTabN("anagrafiche", "ragsoc2", "cfp", RsArticoli.Field("Cfp").Value, "cod", RsArticoli.Field("Conto").Value)
        End If

        Indirizzo = db.RicTabN("anagrafiche", "Indirizzo", "cfp", RsArticoli.Field("Cfp").Value, "cod", RsArticoli.Field("Conto").Value)
        Cap = db.RicTabN("anagrafiche", "Cap", "cfp", RsArticoli.Field("Cfp").Value, "cod", RsArticoli.Field("Conto").Value)
        Comune = db.RicTabN("anagrafiche", "Localita", "cfp", RsArticoli.Field("Cfp").Value, "cod", RsArticoli.Field("Conto").Value)
        Prov = db.RicTabN("anagrafiche", "Prov", "cfp", RsArticoli.Field("Cfp").Value, "cod", RsArticoli.Field("Conto").Value)

        ' Foreign subjects lose their CAP and province. Example: IdPaese "FR" with a VAT number
        ' blanks both, while "FR" without a VAT number was already turned into "" and keeps them.
        If IdPaese <> "IT" And IdPaese <> "" Then
            Cap = ""
            Prov = ""
        End If

        ' Estremi identifies the invoice in every log message: document number, document date,
        ' protocol, account and company name.
        Estremi = RsArticoli.Field("NDoc").Value + " " + Ge.DtToString(RsArticoli.Field("DtDoc").Value) + " n.prot. " + RsArticoli.Field("NProt").Value.ToString + " cli/for " + RsArticoli.Field("Conto").Value + " " + Denominazione

        stErrore = TestPivaCf(Riga, Estremi, IdPaese, PartitaIva, CodiceFiscale, Fi, db, True)

        If stErrore <> "" Then
            Boolerrore = True
        End If

        ' The address check below decides nothing more for the error flag, but both identity
        ' checks are concatenated here, so a message from either one sets Boolerrore.
        If CStr(stErrore + TestDenominazione(Riga, Estremi, Denominazione, Nome, Cognome, Fi, db, True)) <> "" Then
            Boolerrore = True
        End If

        ' bug: il codice iva nazione dovrebbe essere estratto anche quando l'idpaese e la piva sono vuoti,
        ' ma se cosi fosse verrebbe segnalato l'errore : Sigla nazione errata 
        ' (con la sigla nazione vuota)
        ' quindi si estrae prima la sigla nazione e poi si verifica l'idpaese

        SiglaNazione = IdPaese
        ' SiglaNazione stays the real country when there is one and falls back to "IT" otherwise.
        ' For example, an anagrafica with no VAT number gets IdPaese "" but SiglaNazione "IT".
        If SiglaNazione = "" Then
            SiglaNazione = "IT"
        End If


        ' The address is checked only when the address data are included, matching the columns
        ' that CreaFileCsv writes.
        If CkAncheDatiSede.Checked = True Then
            If CStr(TestSede(Riga, Estremi, IdPaese, Denominazione, Indirizzo, Cap, Comune, Prov, SiglaNazione, Fi, db, True)) <> "" Then
                Boolerrore = True
            End If
        End If

        RsTmpGrDatiFatture.Field("Riva").Value = RsArticoli.Field("Riva").Value
        RsTmpGrDatiFatture.Field("NProt").Value = RsArticoli.Field("NProt").Value
        RsTmpGrDatiFatture.Field("Est").Value = RsArticoli.Field("est").Value
        NoElenco = db.RicTabN("anagrafiche", "NoElenco", "cfp", RsArticoli.Field("Cfp").Value, "cod", RsArticoli.Field("Conto").Value)
        RsTmpGrDatiFatture.Field("SoggettoEscluso").Value = NoElenco

        RsTmpGrDatiFatture.Field("IdPaese").Value = IdPaese
        RsTmpGrDatiFatture.Field("Piva").Value = PartitaIva
        RsTmpGrDatiFatture.Field("CodFisc").Value = CodiceFiscale
        ' A single flag marks the row whenever any identity or address check returned a message,
        ' so the grid can show invoices with anagrafica problems.
        RsTmpGrDatiFatture.Field("Piva-CF-Errato").Value = Boolerrore
        RsTmpGrDatiFatture.Field("RagSoc").Value = Denominazione
        RsTmpGrDatiFatture.Field("Cognome").Value = Cognome
        RsTmpGrDatiFatture.Field("Nome").Value = Nome
        RsTmpGrDatiFatture.Field("Indirizzo").Value = Indirizzo
        RsTmpGrDatiFatture.Field("Cap").Value = Cap
        RsTmpGrDatiFatture.Field("Comune").Value = Comune
        RsTmpGrDatiFatture.Field("Prov").Value = Prov
        RsTmpGrDatiFatture.Field("SiglaNazione").Value = SiglaNazione

        RsTmpGrDatiFatture.Field("ndoc").Value = RsArticoli.Field("nDoc").Value
        RsTmpGrDatiFatture.Field("dtdoc").Value = RsArticoli.Field("DtDoc").Value.date
        RsTmpGrDatiFatture.Field("dtreg").Value = RsArticoli.Field("Dt").Value.date

        ' The document type depends on Quadro, the year, the counterpart's country, the register
        ' type from the TipoRiva field and the NotaVar flag.
        st = SettaQuadro2017(RsArticoli.Field("Quadro").Value, AnnoX.Value, IdPaese, TipoRiva, RsArticoli.Field("NotaVar").Value, db)
        RsTmpGrDatiFatture.Field("TipoDoc").Value = st

        ' Only the first row of an invoice gets cfp and conto; CreaFileCsv uses a non-empty cfp to
        ' recognise where a new invoice starts.
        RsTmpGrDatiFatture.Field("cfp").Value = RsArticoli.Field("Cfp").Value
        RsTmpGrDatiFatture.Field("conto").Value = RsArticoli.Field("Conto").Value

        Return st

    End Function

    ''' <summary>
    ''' Applies the identity rules to a counterpart and returns the messages it also writes to the
    ''' log. An Italian subject needs a valid VAT number and tax code, and a subject with no country
    ''' needs a valid tax code and no VAT number. A foreign subject needs a VAT number and no tax
    ''' code, and in every case the name must be a company name or both first and last name.
    ''' </summary>
    Private Function XXXXTestPivaCfDenominazione(ByVal Riga As Long, ByVal RsArticoli As Recordset, ByVal Estremi As String _
    , ByVal IdPaese As String _
    , ByVal PartitaIva As String _
    , ByVal CodiceFiscale As String _
    , ByVal Denominazione As String _
    , ByVal Nome As String _
    , ByVal Cognome As String _
    )
        Dim st As String = ""
        Dim PreCar As String
        ' Riga 0 drops the "X" marker from the prefix; any other row gets the "X - " prefix that
        ' the log header describes as an anagrafica error.
        If Riga <> 0 Then
            PreCar = "X - "
        Else
            PreCar = "- "
        End If

        Select Case IdPaese
            Case "IT"
                If PartitaIva = "" Then
                    st += vbCrLf & PreCar & "Essendo valorizzato IdPaese bisogna anche valorizzare la Partita IVA"
                End If
                If Ge.CheckPivaOppureCodFisc(PartitaIva, 0, "", False) = False Then
                    st += vbCrLf & PreCar & "Partita iva " & PartitaIva & " errata"
                End If
                If Ge.CheckPivaOppureCodFisc(CodiceFiscale, 0, "", False) = False Then
                    st += vbCrLf & PreCar & "Codice fiscale " & CodiceFiscale & " errato"
                End If
            Case ""
                If PartitaIva <> "" Then
                    st += vbCrLf & PreCar & "Non essendo valorizzato IdPaese non bisogna valorizzare la Partita IVA"
                End If
                If CodiceFiscale = "" Then
                    st += vbCrLf & PreCar & "Non essendo valorizzato IdPaese il sogetto viene considerato come italiano senza partita iva: in questo caso bisogna valorizzare il codice fiscale"
                End If
                If Ge.CheckPivaOppureCodFisc(CodiceFiscale, 0, "", False) = False Then
                    st += vbCrLf & PreCar & "Codice fiscale " & CodiceFiscale & " errato"
                End If
            Case Else
                If PartitaIva = "" Then
                    st += vbCrLf & PreCar & "Soggetto estero: Essendo valorizzato IdPaese bisogna anche valorizzare la Partita IVA"
                End If

                If CodiceFiscale <> "" Then
                    st += vbCrLf & PreCar & "Soggetto estero: Non bisogna valorizzare il codice fiscale"
                End If
        End Select

        ' Company name and first/last name exclude each other, and a first or last name alone is
        ' reported as incomplete.
        If Denominazione <> "" Then
            If Nome + Cognome <> "" Then
                st += vbCrLf & PreCar & "Quando è compilata la denominazione non bisogna compilare Nome e Cognome (che sono alternativi alla denominazione)"
            End If
        End If
        If Nome + Cognome <> "" Then
            If Nome = "" Or Cognome = "" Then
                st += vbCrLf & PreCar & "Nome e cognome: bisogna compilare entrambi i campi"
            End If
        End If


        If Denominazione + Nome + Cognome = "" Then
            st += vbCrLf & PreCar & "Bisogna compilare la denominazione oppure il nome e cognome"
        End If

        ' The invoice heading is added only when there is at least one message, so an empty string
        ' always means no problem and nothing written to the log.
        If st <> "" Then
            st = "riga " + CStr(Riga) + "   Fattura " + Estremi + st

            Fi.WriteLine("----------------------------------------------------------------------------")
            Fi.WriteLine(st)
        End If

        Return st

    End Function

    ''' <summary>
    ''' Applies the address rules and returns the messages it also writes to the log. Italian or
    ''' countryless subjects need an address, a locality, a province found in Province and a country
    ''' found in Nazioni, and a CAP, when given, of exactly five characters. Foreign subjects need
    ''' an address and a locality, and must not have a CAP or province.
    ''' </summary>
    Private Function XXXXTestSede(ByVal Riga As Long, ByVal RsArticoli As Recordset, ByVal Estremi As String _
, ByVal IdPaese As String _
, ByVal Denominazione As String _
, ByVal indirizzo As String _
, ByVal cap As String _
, ByVal Comune As String _
, ByVal Provincia As String _
, ByVal SiglaNazione As String _
)
        Dim st As String = String.Empty
        Dim PreCar As String
        If Riga <> 0 Then
            PreCar = "X - "
        Else
            PreCar = "- "
        End If

        If IdPaese = "IT" Or IdPaese = "" Then
            If indirizzo = "" Then
                st += vbCrLf & PreCar & "Manca Indirizzo"
            End If

            ' An empty CAP passes; only a filled CAP whose length is not 5 is reported, for
            ' example "2010" but not "20100".
            If cap <> "" And (Not Len(cap) = 5) Then
                st += vbCrLf & PreCar & "CAP " & cap & " errato"
            End If

            If Comune = "" Then
                st += vbCrLf & PreCar & "Manca località (o comune)"
            End If
            If Provincia = "" Then
                st += vbCrLf & PreCar & "Manca Provincia"
            End If
            If db.Esiste("Province", "Cod", Provincia) Then
            Else
                st += vbCrLf & PreCar & "Sigla provincia " & Provincia & " errata"
            End If
            If SiglaNazione = "" Then
                st += vbCrLf & PreCar & "Manca Sigla Nazione"
            End If
            If db.Esiste("Nazioni", "Cod", SiglaNazione) Then
            Else
                st += vbCrLf & PreCar & "Sigla nazione " & SiglaNazione & " errata"
            End If
        Else
            ' SiglaNazione <> IT

            If indirizzo = "" Then
                st += vbCrLf & PreCar & "Manca Indirizzo"
            End If
            If Comune = "" Then
                st += vbCrLf & PreCar & "Manca località (o comune)"
            End If
            If cap <> "" Then
                st += vbCrLf & PreCar & "Il Cap non si deve compilare per i soggetti non italiani"
            End If
            If Provincia <> "" Then
                st += vbCrLf & PreCar & "La provincia non si deve compilare per i soggetti non italiani"
            End If

            ' cap e provincia non si devono compilare

        End If

        If st <> "" Then
            st = "riga " + CStr(Riga) + "   Fattura " + Estremi + st
            Fi.WriteLine("----------------------------------------------------------------------------")
            Fi.WriteLine(st)
        End If

        Return st

    End Function


    ''' <summary>
    ''' Reports a VAT line that has zero VAT, a zero rate and a VAT code without Natura, because
    ''' such a line cannot be classified; a line with a non-zero amount or rate is never reported
    ''' here.
    ''' </summary>
    Private Function TestNatura(ByVal Riga As Long, ByVal RsArticoli As Recordset, ByVal Natura As String, ByVal Iva As Decimal, ByVal CodIva As String, ByVal Aliq As Decimal) As String
        Dim st As String = ""

        If Iva = 0 And Aliq = 0 And Natura = "" Then
            st += "n- Sul codice iva " + CodIva + " è obbligatorio impostare il campo 'Natura' (N1=operazioni escluse, N2=non soggette, N3=non imponibili, ecc) "
        End If

        If st <> "" Then
            Dim Estremi As String = RsArticoli.Field("NDoc").Value + " " + Ge.DtToString(RsArticoli.Field("DtDoc").Value) + " n.prot. " + RsArticoli.Field("NProt").Value.ToString + " cli/for " + RsArticoli.Field("Conto").Value
            st = "riga " & Riga & "   Fattura " & Estremi & vbCrLf & st
            Fi.WriteLine("----------------------------------------------------------------------------")
            Fi.WriteLine(st)
        End If

        Return st

    End Function

    ''' <summary>
    ''' Reports a credit note, with NOTAVAR equal to 1, whose computed document type is neither
    ''' "TD04" nor "TD08".
    ''' </summary>
    Private Function TestNotaVar(ByVal Riga As Long, ByVal TipoDoc As String, ByVal RsArticoli As Recordset) As String
        Dim st As String = ""

        If RsArticoli.Field("NOTAVAR").Value = 1 Then
            If TipoDoc <> "TD04" And TipoDoc <> "TD08" Then
                st += "Si tratta di nota di variazione in  diminuzione è necessario impostare tipo documento=TD04"
            End If
        End If

        If st <> "" Then
            Dim Estremi As String = RsArticoli.Field("NDoc").Value + " " + Ge.DtToString(RsArticoli.Field("DtDoc").Value) + " n.prot. " + RsArticoli.Field("NProt").Value.ToString + " cli/for " + RsArticoli.Field("Conto").Value
            st = "riga " & Riga & "   Fattura " & Estremi & vbCrLf & st
            Fi.WriteLine("----------------------------------------------------------------------------")
            Fi.WriteLine(st)
        End If

        Return st

    End Function

    ''' <summary>
    ''' NrigheIva is the count of all VAT lines of the invoice, skipped ones included; five or more
    ''' lines produce the message.
    ''' </summary>
    Private Function TestNRigheDiImponibili(ByVal Riga As Long, ByVal RsArticoli As Recordset, ByVal NrigheIva As Integer)
        Dim st As String = String.Empty

        If NrigheIva > 4 Then
            st += "Eistono più di 4 diversi codici iva: non può essere esportata correttamente "
        End If

        If st <> "" Then
            Dim Estremi As String = RsArticoli.Field("NDoc").Value + " " + Ge.DtToString(RsArticoli.Field("DtDoc").Value) + " n.prot. " + RsArticoli.Field("NProt").Value.ToString + " cli/for " + RsArticoli.Field("Conto").Value
            st = "riga " & Riga & "   Fattura " & Estremi & vbNewLine & st
            Fi.WriteLine("----------------------------------------------------------------------------")
            Fi.WriteLine(st)
        End If

        Return st
    End Function

    ''' <summary>
    ''' Builds a date string from the day and the month, each passed through RiempieDiZeriSx with
    ''' width 2, followed by the year.
    ''' </summary>
    Private Function ConverteDateInGGMMAAAA(ByVal dt As Date) As String
        Dim gg As Integer = dt.Day
        Dim mm As Integer = dt.Month
        Dim aaaa As Integer = dt.Year
        Return Ge.RiempieDiZeriSx(gg, 2) & Ge.RiempieDiZeriSx(mm, 2) & aaaa.ToString
    End Function

    Private Sub pApreComunFatture_Click(sender As Object, e As EventArgs) Handles pApreComunFatture.Click


        ' The file may be built only from a table filled with the selection option; a table filled
        ' with OptTutte also holds excluded invoices.
        If OptTutte.Checked Then
            MsgBox("Bisogna selezionare l'opzione 'solo fatture da inserire su TrasmissioneDatiFatture'", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim RsTmpGrDatiFatture As Recordset = New Recordset
        RsTmpGrDatiFatture.Open(db, "select * from TmpGrDatiFatture", False, "", Nothing, False, False, Nothing, 30)

        ' An empty table means either no fill in this session, since Load truncated it, or no
        ' invoice passed the filters.
        If RsTmpGrDatiFatture.NoMatch Then
            MsgBox("Non e stato premuto 'Visualizza su griglia' oppure non esistono fatture del registro selezionato", MsgBoxStyle.Information)
            RsTmpGrDatiFatture.Dispose()
            Exit Sub
        End If

        RsTmpGrDatiFatture.Dispose()

        ' An empty name stops here before the form is resized, although CreaFileCsv as shown
        ' always returns a path.
        Dim NomeFileCSV As String = CreaFileCsv()

        If NomeFileCSV = "" Then Exit Sub

        ' The form takes on the size of the embedded control, and the parameter panel is hidden
        ' until ComunFattureDll_Chiudi restores both.
        Me.Width = ComunFattureDll.Width
        Me.Height = ComunFattureDll.Height

        Panel2.Visible = False
        ComunFattureDll.Top = 3
        ComunFattureDll.Left = 3
        ComunFattureDll.Visible = True

        If Not Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.ComunFatture) _
        Then ' questa licenza è opzionale quindi si deve mostrare comunfattureDll solo se correttamente licenziato
            ComunFattureDll.Licenza.Text = "in prova"
        Else
            ComunFattureDll.Licenza.Text = "OK"
        End If

        ' hotfix aggiunto il 30-11-2020 per attivare automaticamente D T E oppure D T R
        Dim tipo = db.RicTabN("registriiva", "tipo", "cod", RIvaX.Value)

        ' Register type "01" preselects the DTE option and "03" the DTR option; type "05" changes
        ' neither.
        If tipo = "01" Then ComunFattureDll.OptDTEx.Checked = True
        If tipo = "03" Then ComunFattureDll.OptDTRx.Checked = True

        ComunFattureDll.NomeFileCsvDaTalreDor.Text = NomeFileCSV
        ' The click handler is called directly, so the import of the new file starts as soon as
        ' the control is shown.
        ComunFattureDll.pImportaCsv_Click(Nothing, Nothing)

    End Sub

    ''' <summary>
    ''' Builds the whole file in memory and writes it to the company folder, named after the
    ''' register and the period, replacing any file of the same name. The first line describes the
    ''' company with 15 fields; each following line is one invoice with 17 header fields plus 7 for
    ''' each of its VAT lines. Example: a customer invoice with three VAT lines gives 17 + 3 × 7 =
    ''' 38 fields, each ended by ";".
    ''' </summary>
    Private Function CreaFileCsv() As String

        Dim StringaFileCsv = ""

        Dim piva As String = Ge.ReadINIfile(db, "DatiDitta", "piva", "")
        Dim codfisc As String = Ge.ReadINIfile(db, "DatiDitta", "codfisc", "")
        ' A tax code equal to the VAT number is written as empty.
        If codfisc = piva Then
            codfisc = ""
        End If
        StringaFileCsv += CampoCsv("DITTA")
        StringaFileCsv += CampoCsv("")
        StringaFileCsv += CampoCsv("")
        StringaFileCsv += CampoCsv("IT")
        StringaFileCsv += CampoCsv(piva)
        StringaFileCsv += CampoCsv(codfisc)
        StringaFileCsv += CampoCsv(Ge.ReadINIfile(db, "DatiDitta", "PaRagSoc", ""))
        StringaFileCsv += CampoCsv("")
        StringaFileCsv += CampoCsv("")
        StringaFileCsv += CampoCsv("")
        StringaFileCsv += CampoCsv("")
        StringaFileCsv += CampoCsv("")
        StringaFileCsv += CampoCsv("")
        StringaFileCsv += CampoCsv("")
        StringaFileCsv += CampoCsv("")
        StringaFileCsv += vbNewLine

        Dim RsTmpGrDatiFatture As Recordset = New Recordset

        RsTmpGrDatiFatture.Open(db, "select * from TmpGrDatiFatture order by riga", False, "", Nothing, False, False, Nothing, 30)

        Do Until RsTmpGrDatiFatture.NoMatch

            ' The line opens with "DTE" for customers and "DTR" for suppliers; with any other cfp
            ' value no such field is written and the line is one field shorter.
            If RsTmpGrDatiFatture.Field("CFP").Value = "C" Then
                StringaFileCsv += CampoCsv("DTE")
            End If
            If RsTmpGrDatiFatture.Field("CFP").Value = "F" Then
                StringaFileCsv += CampoCsv("DTR")
            End If
            StringaFileCsv += CampoCsv(RsTmpGrDatiFatture.Field("IdPaese").Value)
            StringaFileCsv += CampoCsv(RsTmpGrDatiFatture.Field("piva").Value)
            StringaFileCsv += CampoCsv(RsTmpGrDatiFatture.Field("codfisc").Value)
            StringaFileCsv += CampoCsv(RsTmpGrDatiFatture.Field("ragsoc").Value)
            StringaFileCsv += CampoCsv(RsTmpGrDatiFatture.Field("nome").Value)
            StringaFileCsv += CampoCsv(RsTmpGrDatiFatture.Field("cognome").Value)

            If CkAncheDatiSede.Checked Then
                StringaFileCsv += CampoCsv(RsTmpGrDatiFatture.Field("indirizzo").Value)
            Else
                StringaFileCsv += CampoCsv("")
            End If


            ' Both branches write an empty field, so this column stays empty whether or not
            ' address data are included.
            If CkAncheDatiSede.Checked Then
                StringaFileCsv += CampoCsv("")
            Else
                StringaFileCsv += CampoCsv("")
            End If


            If CkAncheDatiSede.Checked Then
                StringaFileCsv += CampoCsv(RsTmpGrDatiFatture.Field("cap").Value)
            Else
                StringaFileCsv += CampoCsv("")
            End If

            If CkAncheDatiSede.Checked Then
                StringaFileCsv += CampoCsv(RsTmpGrDatiFatture.Field("comune").Value)
            Else
                StringaFileCsv += CampoCsv("")
            End If

            If CkAncheDatiSede.Checked Then
                StringaFileCsv += CampoCsv(RsTmpGrDatiFatture.Field("prov").Value)
            Else
                StringaFileCsv += CampoCsv("")
            End If

            If CkAncheDatiSede.Checked Then
                StringaFileCsv += CampoCsv(RsTmpGrDatiFatture.Field("siglanazione").Value)
            Else
                StringaFileCsv += CampoCsv("")
            End If

            StringaFileCsv += CampoCsv(RsTmpGrDatiFatture.Field("tipodoc").Value)

            StringaFileCsv += CampoCsv(RsTmpGrDatiFatture.Field("dtdoc").Value)
            StringaFileCsv += CampoCsv(RsTmpGrDatiFatture.Field("dtreg").Value)
            StringaFileCsv += CampoCsv(RsTmpGrDatiFatture.Field("ndoc").Value)

            ScriveSuCsvDatiImponibile(RsTmpGrDatiFatture, StringaFileCsv)

            RsTmpGrDatiFatture.MoveNext()

            ' Continuation rows, whose cfp the fill step leaves unset, belong to the same invoice,
            ' and their VAT fields go on the same line. The first row with a cfp ends the inner
            ' loop without being read, so the outer loop starts the next line from it.
            If RsTmpGrDatiFatture.NoMatch Then
            Else
                Do Until RsTmpGrDatiFatture.NoMatch
                    If RsTmpGrDatiFatture.Field("cfp").Value <> "" Then
                        Exit Do
                    End If
                    ScriveSuCsvDatiImponibile(RsTmpGrDatiFatture, StringaFileCsv)
                    RsTmpGrDatiFatture.MoveNext()
                Loop
            End If

            StringaFileCsv += vbNewLine

        Loop

        RsTmpGrDatiFatture.Dispose()

        Dim NomeFileCsv As String = "TrasmFatt RegIva " + RIvaX.Value + " dal " + Ge.ConvValoreInStringa(DaData.Value, -1) + " al " + Ge.ConvValoreInStringa(AaData.Value, -1) + ".CSV"
        NomeFileCsv = DbDitta.DirDittaCorrente + "\" + NomeFileCsv

        My.Computer.FileSystem.WriteAllText(NomeFileCsv, StringaFileCsv, False)

        Return NomeFileCsv

    End Function

    ''' <summary>
    ''' Appends the seven fields of one VAT line: taxable amount, rate, Natura, VAT, Detraibile, an
    ''' "X" only when the line is deductible, and collectability. StringaFileCsv is ByRef because it
    ''' accumulates the whole file.
    ''' </summary>
    Private Sub ScriveSuCsvDatiImponibile(ByVal RsTmpGrDatiFatture As Recordset, ByRef StringaFileCsv As String)

        StringaFileCsv += CampoCsv(RsTmpGrDatiFatture.Field("Imponibile").Value)
        StringaFileCsv += CampoCsv(RsTmpGrDatiFatture.Field("ALIQ").Value)
        StringaFileCsv += CampoCsv(RsTmpGrDatiFatture.Field("Natura").Value)
        StringaFileCsv += CampoCsv(RsTmpGrDatiFatture.Field("Iva").Value)
        StringaFileCsv += CampoCsv(RsTmpGrDatiFatture.Field("Detraibile").Value)
        If RsTmpGrDatiFatture.Field("Deducibile").Value = False Then
            StringaFileCsv += CampoCsv("")
        Else
            StringaFileCsv += CampoCsv("X")
        End If
        StringaFileCsv += CampoCsv(RsTmpGrDatiFatture.Field("EsigibilitaIVA").Value)

    End Sub

    ''' <summary>
    ''' Each value ends with ";", including the last one on a line. A value that already contains
    ''' ";" triggers a warning, but it is still written unchanged.
    ''' </summary>
    Private Function CampoCsv(ByVal Valore As Object) As String
        Dim Str = Ge.ConvValoreInStringa(Valore, 2)

        If InStr(Str, ";") Then
            MsgBox("Nella stringa " + Str + vbLf & "è presente il simbolo ; (punto e virgola) che non è ammesso ed è necessario rimuoverlo per procedere")
        End If

        Str = Str + ";"

        Return Str

    End Function

    ''' <summary>
    ''' Restores the layout and the size saved at load, undoing what pApreComunFatture_Click
    ''' changed.
    ''' </summary>
    Private Sub ComunFattureDll_Chiudi() Handles ComunFattureDll.Chiudi
        ComunFattureDll.Visible = False
        Panel2.Visible = True
        InfoLicN1.Visible = True
        ComunFattureDll.Visible = False
        Me.Height = HeightOrig
        Me.Width = WidthOrig
    End Sub

    ' Mono empties ActiveControl when another MDI window (the grid) takes the focus, and gives it back
    ' to the first field, the year, whose Enter disables sending: as on .NET, the control that had
    ' the focus gets it back.
    Private Sub TrasmissioneDatiFatture_Deactivate(sender As Object, e As EventArgs) Handles MyBase.Deactivate
        UltimoAttivo = ActiveControl
    End Sub

    Private Sub TrasmissioneDatiFatture_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        ' Focus is restored only when ActiveControl has been emptied, so a normal activation keeps
        ' whatever control already has the focus.
        If ActiveControl Is Nothing Then ActiveControl = UltimoAttivo
    End Sub

    Private Sub AnnoX_Enter(sender As Object, e As EventArgs) Handles AnnoX.Enter
        ' Entering the year, the dates, the register or the selection and ordering options
        ' disables sending until the grid is rebuilt, so the file never mixes new parameters with
        ' an old table.
        pApreComunFatture.Enabled = False
    End Sub

    Private Sub DaData_Enter(sender As Object, e As EventArgs) Handles DaData.Enter
        pApreComunFatture.Enabled = False
    End Sub

    Private Sub RIvaX_Enter(sender As Object, e As EventArgs) Handles RIvaX.Enter
        pApreComunFatture.Enabled = False
    End Sub
    Private Sub AaData_Enter(sender As Object, e As EventArgs) Handles AaData.Enter
        pApreComunFatture.Enabled = False
    End Sub
    Private Sub OptTutte_Enter(sender As Object, e As EventArgs) Handles OptTutte.Enter
        pApreComunFatture.Enabled = False
    End Sub
    Private Sub OptSoloFattureXTrasmissioneDatiFatture_Enter(sender As Object, e As EventArgs) Handles OptSoloFattureXTrasmissioneDatiFatture.Enter
        pApreComunFatture.Enabled = False
    End Sub
    Private Sub OptPerNprot_Enter(sender As Object, e As EventArgs) Handles OptPerNprot.Enter
        pApreComunFatture.Enabled = False
    End Sub
    Private Sub OptPerCliFor_Enter(sender As Object, e As EventArgs) Handles OptPerCliFor.Enter
        pApreComunFatture.Enabled = False
    End Sub

    Private Sub ComunFattureDll_Load(sender As Object, e As EventArgs) Handles ComunFattureDll.Load

    End Sub
    Private Sub ComunFattureDll_FineLavoro() Handles ComunFattureDll.FineLavoro
        ' When the embedded control reports that its work is finished, the whole form closes, and
        ' FormClosing closes the database connection.
        Me.Close()
    End Sub

    Private Sub AnnoX_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles AnnoX.Trovato

    End Sub

    Private Sub CkAncheDatiSede_CheckedChanged(sender As Object, e As EventArgs) Handles CkAncheDatiSede.CheckedChanged

    End Sub

    Private Sub OptPerNprot_CheckedChanged(sender As Object, e As EventArgs) Handles OptPerNprot.CheckedChanged

    End Sub

    Private Sub OptPerCliFor_CheckedChanged(sender As Object, e As EventArgs) Handles OptPerCliFor.CheckedChanged

    End Sub

    Private Sub InfoLicN1_Load(sender As Object, e As EventArgs) Handles InfoLicN1.Load

    End Sub

    Private Sub OptSoloFattureXTrasmissioneDatiFatture_CheckedChanged(sender As Object, e As EventArgs) Handles OptSoloFattureXTrasmissioneDatiFatture.CheckedChanged

    End Sub
End Class
