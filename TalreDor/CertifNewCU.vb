' Collects purchase invoices of one VAT register and date range whose suppliers are marked SoggCU,
' with their withholding-tax figures, into the work table TmpCertifRiten, and lists them in
' GrigliaMov for marking. PAggiorna rebuilds the table. Grid clicks and the select buttons toggle
' its Selezionato column. In F24 mode PConfermaRegPag turns the marked rows into one accounting
' entry that pays the withholdings. In CU mode pConfermaCU groups the marked rows by supplier and
' writes a Certificazione Unica file. Focusing any filter field empties the grid and disables
' OggettoTab, so PAggiorna must run again before anything can be confirmed; InfoLicN1's visibility
' doubles as the licence flag for both confirmations.
Imports Certificazione_Unica
Imports Extensions
Imports GeneralCls
Imports MdbSQL
Imports Microsoft.VisualBasic.FileIO
Imports MpuRe2
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.IO
Imports System.Text
Imports Utility

Public Class CertifNewCU
    Dim EN As New Mengine
    Dim db As New Mdb
    Dim Ge As New GeneralCls.GeneralCls

    Dim TaArticoli As New Recordset("TaArticoli")
    Dim RsMov As New Recordset("TaRigheMov")
    Dim DataR As Date
    ''' <summary>
    ''' Collects one line per missing mandatory setting, added by ControllaCampo during pConfermaCU.
    ''' It is reset there before each round of checks, and a non-empty value stops the file from
    ''' being written.
    ''' </summary>
    Dim MessaggioErrore As String
    Private Shared myLogger As Logger = LOGGERINIT.myLogger

    Private Sub CertifNewCU_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        McHelp1.zCaption = "clicca qui per istruzioni su " & Me.Text

        ' db.Open comes first because every RicTabN and ReadINIfile call below, and the lookup
        ' fields set up next, take db.
        db.Open(EN, DbDitta.StrConn, Start, Me, Nothing, False, False)
        ' The lookup fields get the database and the default year before the page switch moves the
        ' focus (under Mono a field of the page left loses it, and looks its value up, already in Load).
        Ge.SettaDbSuTuttiGliRt(Me, db)
        ' AnnoX takes the anno of the anni row whose predef is -1, and register "3" is
        ' preselected.
        AnnoX.Value = db.RicTabN("anni", "anno", "predef", -1)
        RIvaX.Value = "3"
        OggettoTab.SelectedPage = TabCU

        ' The bank account and cause come from the CertifNewCU section read through ReadINIfile,
        ' with "" as the fallback; nothing in this form writes them back.
        ContoBancaCertifNewCU.Value = Ge.ReadINIfile(db, "CertifNewCU", "Banca", "")
        CausaleCertifNewCU.Value = Ge.ReadINIfile(db, "CertifNewCU", "Causale", "")

        ' ID is both the sort and the entry field, so GrigliaMov_Trovato receives the ID of the
        ' clicked TmpCertifRiten row.
        GrigliaMov.ZOrderBy = "ID"
        GrigliaMov.zNomeCampoIngresso = "ID"
        GrigliaMov.Db = db
        ' Starts with an empty grid and OggettoTab disabled, so no confirmation is possible before
        ' PAggiorna has filled the table.
        AzzeraGrigliaMov()
        Start.Riduci_Click(Nothing, Nothing)
        ' The default range runs from Ge.Dt010180 to today, so every invoice up to now is taken
        ' unless the user narrows it.
        DaData.Value = Ge.Dt010180
        AaData.Value = Now
        InfoLicN1.Visible = False
        ' Without any of the three base licences the info panel explains this and Load stops here,
        ' before the A3CU check.
        If Not Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.GestioneAziende) And Not Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.FatturazioneFatture) And Not Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.FatturazioneDdt) Then
            FunzioniComuni.VisualizzInfoLicSeNonCeNessunaLicenza(InfoLicN1)
            Exit Sub
        End If

        ' Missing only the A3CU licence shows the panel; PConfermaRegPag and pConfermaCU both test
        ' InfoLicN1.Visible to refuse posting or writing the file.
        If Not (Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.A3CU)) Then
            InfoLicN1.zText = "Per utilizzare la funzione per generare le disposizioni di incasso occorre"
            InfoLicN1.zText += vbCrLf & "la licenza opzionale 'CU certificazione unica'"
            InfoLicN1.zText += vbCrLf & "oppure il pacchetto FULL"
            InfoLicN1.Visible = True
        End If

    End Sub
    Private Sub CertifNewCU_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' db.mClose runs on closing, including when pConfermaCU closes the form because of a
        ' missing Codice Carica.
        db.mClose()
    End Sub
    Private Sub CertifNewCU_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        PAggiorna.Focus()
    End Sub
    Private Sub AnnoX_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles AnnoX.Trovato
        ' The date in Dt is derived from the chosen year; PConfermaRegPag writes it as both Dt and
        ' DtDoc of the payment entry and checks it against the printed journal.
        Dt.Value = FunzioniComuni.SettaDatarInAnnox_Trovato(CInt(AnnoX.Value))
    End Sub
    Private Sub RIvaX_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles RIvaX.Trovato
        Dim Tipo As String = db.RicTabN("REGISTRIIVA", "TIPO", "COD", RIvaX.Value)

        ' Registers of type 08 or 08A only raise a warning and leave CFP unchanged. Any other
        ' register copies its cfp into CFP, which the invoice query uses together with Conto.
        If Tipo = "08" Or Tipo = "08A" Then
            FunzioniComuni.MsgBlu(RIvaX, "Registro " + RIvaX.Value + ": è un registro fittizio per le fatture in sospensione iva", Me, 0, 0)
        Else
            CFP.Value = db.RicTabN("registriIva", "cfp", "cod", RIvaX.Value)
        End If
    End Sub
    Private Sub CFP_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles CFP.Trovato
        FunzioniComuni.CFPTrovato(CFP.Value, Conto, True)
    End Sub
    Private Sub Conto_zBinocolo() Handles Conto.zBinocolo
        FunzioniComuni.ContoZbinocolo(Conto, True)
    End Sub
    ''' <summary>
    ''' Toggles the mark of one listed row. In F24 mode it first refuses rows whose withholding is
    ''' flagged as already paid and rows of forfettario suppliers, and then recomputes TotRitenute,
    ''' which is what PConfermaRegPag checks. Either mode redraws only the clicked row at the end.
    ''' </summary>
    Private Sub GrigliaMov_Trovato(ID As Long) Handles GrigliaMov.Trovato
        Dim RsTmpCertifRit As New Recordset

        If OptF24.Checked = True Then
            RsTmpCertifRit.Open(db, "select * from TmpCertifRiten where " & Ge.Cw("id", "=", ID), False, "", Nothing, False, False, Nothing, 30)
            If Not RsTmpCertifRit.NoMatch Then
                ' The TOTALI summary row that PAggiorna appends can never be marked.
                If RsTmpCertifRit.Field("FORNITORE").Value = "TOTALI" Then
                    RsTmpCertifRit.Dispose()
                    Exit Sub
                End If

                ' A row flagged RitGiaVersata is refused either way; the message only tells apart
                ' a non-zero ImpRit (already paid) from a zero one (nothing to pay).
                If RsTmpCertifRit.Field("RitGiaVersata").Value = True Then
                    If RsTmpCertifRit.Field("ImpRit").Value <> 0 Then
                        MsgBox("Impossibile selezionare questa fattura: Ritenuta già versata", MsgBoxStyle.Exclamation)
                        RsTmpCertifRit.Dispose()
                        Exit Sub
                    Else
                        MsgBox("Impossibile selezionare questa fattura: non bisogna versare ritenuta", MsgBoxStyle.Exclamation)
                        RsTmpCertifRit.Dispose()
                        Exit Sub
                    End If
                End If

                If RsTmpCertifRit.Field("Forfettario").Value = True Then
                    MsgBox("Impossibile selezionare questa fattura: Si tratta di un soggetto forfettario", MsgBoxStyle.Exclamation)
                    RsTmpCertifRit.Dispose()
                    Exit Sub
                End If

                ' Selezionato holds "X" when marked and "" otherwise; each click flips it.
                If RsTmpCertifRit.Field("Selezionato").Value = "" Then
                    RsTmpCertifRit.Field("Selezionato").Value = "X"
                Else
                    RsTmpCertifRit.Field("Selezionato").Value = ""
                End If

                RsTmpCertifRit.Update()
            Else
                MsgBox("TmpCertifRiten: NON TROVO ID " & ID.ToString)
            End If
            RsTmpCertifRit.Dispose()

            'calcolo il totale marcato
            TotRitenute.Value = 0.0
            ' The total is rebuilt from every marked row rather than adjusted by the clicked one:
            ' marked rows with imprit 40 and 60 give TotRitenute = 100, and unmarking the 60 row
            ' gives 40.
            RsTmpCertifRit.Open(db, "select * from TmpCertifRiten where " & Ge.Cw("Selezionato", "=", "X"), False, "", Nothing, False, False, Nothing, 30)
            Do While Not RsTmpCertifRit.NoMatch
                TotRitenute.Value += RsTmpCertifRit.Field("imprit").Value
                RsTmpCertifRit.MoveNext()
            Loop
            RsTmpCertifRit.Dispose()
        End If

        If OptCU.Checked = True Then
            ' CU mode applies none of the F24 refusals: any row except TOTALI can be toggled, and
            ' TotRitenute is left as it is.
            RsTmpCertifRit.Open(db, "select * from TmpCertifRiten where " & Ge.Cw("id", "=", ID), False, "", Nothing, False, False, Nothing, 30)
            If RsTmpCertifRit.Field("FORNITORE").Value = "TOTALI" Then
                RsTmpCertifRit.Dispose()
                Exit Sub
            End If
            If Not RsTmpCertifRit.NoMatch Then
                If RsTmpCertifRit.Field("Selezionato").Value = "" Then
                    RsTmpCertifRit.Field("Selezionato").Value = "X"
                Else
                    RsTmpCertifRit.Field("Selezionato").Value = ""
                End If
                RsTmpCertifRit.Update()
            Else
                MsgBox("TmpCertifRiten: NON TROVO ID " & ID.ToString)
            End If
            RsTmpCertifRit.Dispose()
        End If

        ' Only this row is redrawn; the rest of the grid is not reloaded.
        GrigliaMov.AggiornaRiga(ID)
    End Sub
    ''' <summary>
    ''' Reopens the grid's current query and marks each listed row except TOTALI one row at a time
    ''' through UpDtTabN, then reloads the whole grid. SettaF24CU disables this button in F24 mode,
    ''' so there rows are marked only through GrigliaMov_Trovato and its checks.
    ''' </summary>
    Private Sub pSelezionaTutto_Click(sender As Object, e As EventArgs) Handles pSelezionaTutto.Click
        Cursor = Cursors.WaitCursor
        Dim RsTmpCertifRit As New Recordset

        RsTmpCertifRit.Open(db, GrigliaMov.ZRecordSource, False, "", Nothing, False, False, Nothing, 30)
        Do Until RsTmpCertifRit.NoMatch
            If Not RsTmpCertifRit.Field("FORNITORE").Value = "TOTALI" Then
                db.UpDtTabN("TmpCertifRiten", "Selezionato", "X", "ID", RsTmpCertifRit.Field("Id").Value)
            End If
            RsTmpCertifRit.MoveNext()
        Loop
        RsTmpCertifRit.Dispose()
        GrigliaMov.McRefresh1(False)
        Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Clears the mark of every row the grid's current query lists, then reloads the grid.
    ''' </summary>
    Private Sub pDeSelezionaTutto_Click(sender As Object, e As EventArgs) Handles pDeSelezionaTutto.Click
        Cursor = Cursors.WaitCursor
        Dim RsTmpCertifRit As New Recordset

        RsTmpCertifRit.Open(db, GrigliaMov.ZRecordSource, False, "", Nothing, False, False, Nothing, 30)
        Do Until RsTmpCertifRit.NoMatch
            db.UpDtTabN("TmpCertifRiten", "Selezionato", "", "ID", RsTmpCertifRit.Field("Id").Value)
            RsTmpCertifRit.MoveNext()
        Loop
        RsTmpCertifRit.Dispose()
        GrigliaMov.McRefresh1(False)
        Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Rebuilds TmpCertifRiten from scratch: for each invoice of the register and range it sums the
    ''' withholding rows, the amounts subject to withholding and the amounts not subject, writes one
    ''' row per accepted invoice plus a TOTALI row, and then points the grid at the table. Any marks
    ''' made before are lost.
    ''' </summary>
    Private Sub PAggiorna_Click(sender As Object, e As EventArgs) Handles PAggiorna.Click
        Dim Cmq As Object
        ' A register is required because the invoice query always filters on riva.
        If RIvaX.Value = "" Then
            FunzioniComuni.MsgBlu(RIvaX, "selezionare un registro iva", Me, 0, 0)
            Exit Sub
        End If
        Cmq = db.RicTabN("registriiva", "tipo", "cod", RIvaX.Value)

        ' One of the two modes must be chosen; the mode changes both which invoices are kept and
        ' the year proposed for the CU.
        If OptF24.Checked = False And OptCU.Checked = False Then
            MsgBox("Selezionare una delle opzioni F24 o CU", MsgBoxStyle.Information)
            Exit Sub
        End If
        If OptCU.Checked = True Then
            If Not DaData.Value = Ge.Dt010180 Then
                ' AnnoCU is the two-digit year after DaData's year: for DaData in 2023 it is 2023
                ' - Int(20.23) * 100 + 1 = 2023 - 2000 + 1 = 24. With DaData still at Ge.Dt010180
                ' the previous AnnoCU is kept.
                AnnoCU.Value = Year(DaData.Value) - Int(Year(DaData.Value) / 100) * 100 + 1
            End If
        Else
            ' F24 mode sets AnnoCU to 0, which pConfermaCU rejects.
            AnnoCU.Value = 0
        End If
        OggettoTab.Enabled = True

        Cursor = Cursors.WaitCursor

        'elimino fatture e ritenute dalla tabella temporanea dei preconteggi delle certificazioni uniche eventualmente residue da prima
        db.Execute("Truncate Table TmpCertifRiten", True)

        Dim RsTmpCertifRit As New Recordset
        ' The 1=0 condition opens TmpCertifRiten with no rows; the recordset is only used to
        ' append rows with AddNew.
        RsTmpCertifRit.Open(db, "select * from TmpCertifRiten where 1=0", False, "", Nothing, False, False, Nothing, 30)

        Dim Visto As Boolean = False

        'Inizio
        Dim RsElencoFatture As New Recordset
        RsElencoFatture.Open(db, "select * from TmpPerContoElenchiFatture where 1=0", False, "", Nothing, False, False, Nothing, 30)

        Dim Sql As String
        ' Invoices are filtered on register and invoice date; the payment date is checked later
        ' inside the loop.
        Sql = "SELECT * FROM articoli"
        Sql = Sql & " WHERE " & Ge.Cw("riva", RIvaX.Value)
        Sql = Sql & " AND " & Ge.Cw("DT", ">=", DaData.Value) & " AND " & Ge.Cw("DT", "<=", AaData.Value)
        ' CFP and Conto filter only when Conto is filled; a CFP alone does not narrow the list.
        If Not Conto.Value = "" Then Sql = Sql & " AND " & Ge.Cw("CFP", CFP.Value) & " AND " & Ge.Cw("CONTO", Conto.Value)
        Sql = Sql & " ORDER BY RIVA,CFP,CONTO,DT DESC,nprot DESC,est"

        Dim Rs As New Recordset
        Dim filtro As String

        Rs.Open(db, Sql, False, "", Nothing, False, True, Nothing, 30)

        Dim sommaRiteGiaPagate As Decimal
        Dim SommaImpDaPagare As Decimal
        Dim SommaNonSoggDaSottraImporto As Decimal

        sommaRiteGiaPagate = 0.0
        SommaImpDaPagare = 0.0
        SommaNonSoggDaSottraImporto = 0

        ' Each articoli row is one invoice. Every skip jumps to Fine, which only moves to the next
        ' invoice, so a skipped invoice adds nothing to the totals.
        Do Until Rs.NoMatch
            Visto = False
            ' Only suppliers whose Anagrafiche row has SoggCU set are considered at all.
            Dim SoggCU As Boolean = db.RicTabN("Anagrafiche", "SoggCU", "cod", Rs("conto").Value, "cfp", Rs("cfp").Value)
            If SoggCU = True Then
                Dim Forfettario As Boolean = db.RicTabN("Anagrafiche", "Forfettario", "cod", Rs("conto").Value, "cfp", Rs("cfp").Value)

                ' Forfettario suppliers are dropped here only when EscludoForfettari is ticked;
                ' otherwise they go on and are handled by the per-mode rules below.
                If Not (EscludoForfettari.Value = True And Forfettario = True) Then
                    'controllo se la fattura è stata pagata in data interessata
                    Dim ArtPagamento As Long = db.RicTabN("Pagamenti", "Articolo", "ArticoloFattPagata", Rs("Articolo").Value)
                    Dim DtArtPagamento As Date = db.RicTabN("Articoli", "dt", "Articolo", ArtPagamento)

                    ' When a payment date is found it must lie in DaData..AaData, even though the
                    ' query already kept only invoices dated in range. An invoice dated in March
                    ' but paid the following January is dropped from a range ending in December.
                    ' When the lookup gives Ge.Dt010180, the invoice date decides.
                    If Not DtArtPagamento = Ge.Dt010180 Then
                        If DtArtPagamento < DaData.Value Or DtArtPagamento > AaData.Value Then GoTo Fine
                    Else
                        If Rs("DT").Value < DaData.Value Or Rs("DT").Value > AaData.Value Then GoTo Fine
                    End If

                    Dim NotaVar As Boolean = (Rs("NOTAVAR").Value = "1")

                    Dim SommaRite As Decimal
                    Dim RiteGiaPagate As Decimal
                    Dim NoSoggRit As Decimal
                    Dim TipRit As String
                    Dim ArtPagRit As String
                    Dim PresentePIUdiUnTipoRit As Boolean
                    Dim SoggRit As Boolean

                    Dim ImponibileRitenute As Decimal

                    ' Per-invoice accumulators are reset here because they are declared inside the
                    ' loop but must not carry values from the previous invoice.
                    SommaRite = 0
                    RiteGiaPagate = 0
                    NoSoggRit = 0
                    TipRit = ""
                    ArtPagRit = ""
                    PresentePIUdiUnTipoRit = False
                    SoggRit = False

                    Dim rsrighevat As New Recordset
                    ' VAT rows of the invoice in posi order; rows flagged NoCu are left out and
                    ' contribute to no sum.
                    filtro = "Select * from moviva where " & Ge.Cw("anno", "=", Rs("anno").Value) & " And " & Ge.Cw("articolo", "=", Rs("articolo").Value) & " And NoCu = False ORDER BY POSI"
                    rsrighevat.Open(db, filtro, False, "", Nothing, False, False, Nothing, 30)
                    Do While Not rsrighevat.NoMatch
                        'PER OGNI RIGA IVA
                        SoggRit = False
                        'cerco il movimento di righa di riva
                        Dim RsMov1 As New Recordset
                        ' tiporiga 3 movements tied to the VAT row through PosiRigaIva are the
                        ' withholding rows of that VAT row.
                        filtro = "Select * from movimenti where " & Ge.Cw("anno", "=", Rs("anno").Value) & " And " & Ge.Cw("articolo", "=", Rs("articolo").Value)
                        filtro &= " And " & Ge.Cw("PosiRigaIva", "=", rsrighevat("posi").Value) & " and tiporiga=3 ORDER BY POSI"
                        RsMov1.Open(db, filtro, False, "", Nothing, False, False, Nothing, 30)
                        Do While Not RsMov1.NoMatch
                            ' The sign is flipped so that a withholding held in avere counts as
                            ' positive: impodare 0 and impoavere 40 give 40.
                            ImponibileRitenute = (RsMov1("impodare").Value - RsMov1("impoavere").Value) * (-1)

                            ' A withholding type different from one seen earlier on the same
                            ' invoice sets the flag that marks the row as anomalous.
                            If TipRit <> "" And RsMov1("Rit").Value <> TipRit Then
                                PresentePIUdiUnTipoRit = True
                            End If
                            TipRit = RsMov1("Rit").Value
                            ' SoggRit records that this VAT row has at least one withholding row,
                            ' which decides below where its cost lines are added.
                            SoggRit = True

                            ' A non-zero artpagrit means the withholding was already paid;
                            ' ArtPagRit then holds the date of that payment entry as text, and the
                            ' last such row read wins.
                            If Not RsMov1("artpagrit").Value = 0 Then
                                Dim NRegPagRit As Long = RsMov1("artpagrit").Value
                                ArtPagRit = Ge.DtToString(db.RicTabN("articoli", "dt", "articolo", RsMov1("artpagrit").Value))
                            End If

                            SommaRite += ImponibileRitenute
                            RsMov1.MoveNext()

                        Loop
                        RsMov1.Dispose()

                        'SOMMA TUTTO TRANNE Cassaprev
                        Dim RsMov2 As New Recordset
                        ' tiporiga 0 movements of the same VAT row are the cost lines; their dare
                        ' minus avere is distributed below.
                        filtro = "Select * from movimenti where " & Ge.Cw("anno", "=", Rs("anno").Value) & " And " & Ge.Cw("articolo", "=", Rs("articolo").Value)
                        filtro &= " And " & Ge.Cw("PosiRigaIva", "=", rsrighevat("posi").Value) & " and tiporiga=0 ORDER BY POSI"
                        RsMov2.Open(db, filtro, False, "", Nothing, False, False, Nothing, 30)
                        Do While Not RsMov2.NoMatch
                            Dim ImpoMovimento As Decimal
                            ImpoMovimento = (RsMov2("impodare").Value) - (RsMov2("impoavere").Value)
                            ' For a non-forfettario supplier, lines that are not CassaPrev go to
                            ' RiteGiaPagate when the VAT row has a withholding and to NoSoggRit
                            ' otherwise. A 1000 dare line on a VAT row with a withholding adds
                            ' 1000 to RiteGiaPagate. Despite its name, RiteGiaPagate is the amount
                            ' subject to withholding; it is stored as SogRit and listed as
                            ' ImponibileRit.
                            If Forfettario = False Then
                                If RsMov2("CassaPrev").Value = False Then
                                    If SoggRit = True Then
                                        RiteGiaPagate += ImpoMovimento
                                    Else
                                        NoSoggRit += ImpoMovimento
                                    End If
                                End If
                            Else 'Se fornitore forfettario 
                                ' For a forfettario supplier every cost line, CassaPrev included,
                                ' counts as not subject to withholding.
                                NoSoggRit = NoSoggRit + ImpoMovimento
                            End If
                            RsMov2.MoveNext()
                        Loop
                        RsMov2.Dispose()

                        rsrighevat.MoveNext()
                    Loop
                    rsrighevat.Dispose()

                    ' Both anomalies only warn and set Visto; the invoice is still written, drawn
                    ' with AspRiga 4.
                    If PresentePIUdiUnTipoRit = True Then
                        MsgBox("anno " & Rs.Field("anno").Value.ToString & " reg.iva " & Rs.Field("RIva").Value & " N.Prot. " & Rs.Field("Nprot").Value.ToString & Rs.Field("Est").Value & vbCrLf & "è presente più di un tipo ritenuta!", MsgBoxStyle.Critical)
                        Visto = True
                    End If

                    If Forfettario = True And Not SommaRite = 0 Then
                        MsgBox("reg.iva " & Rs.Field("RIva").Value & " N.Prot. " & Rs.Field("Nprot").Value.ToString & Rs.Field("Est").Value & vbCrLf & "Sui forfettari non dovrebbe esistere la ritenuta!!!!!", MsgBoxStyle.Critical)
                        Visto = True
                    End If

                    ' In F24 mode invoices with nothing to pay are skipped: forfettario ones with
                    ' no withholding, and any whose withholding already has a payment entry.
                    If OptF24.Checked = True And ((Forfettario = True And SommaRite = 0) Or Not ArtPagRit = "") Then
                        GoTo Fine
                    End If

                    ' The totals grow only for invoices that reach this point, so they match the
                    ' rows written and the TOTALI row.
                    sommaRiteGiaPagate += RiteGiaPagate
                    SommaNonSoggDaSottraImporto += NoSoggRit
                    SommaImpDaPagare += SommaRite

                    RsTmpCertifRit.AddNew()

                    RsTmpCertifRit("NProt").Value = Rs("NProt").Value
                    RsTmpCertifRit("Est").Value = Rs("Est").Value

                    ' .date drops any time part of the invoice date.
                    RsTmpCertifRit("dt").Value = Rs("Dt").Value.date
                    Dim NoteCausale As String
                    ' The cause code is followed by its description, and the invoice's own
                    ' description goes on a second line when there is one.
                    NoteCausale = Rs("CausaleArt").Value & " " & db.RicTabN("causaliart", "descrizione", "cod", Rs("causaleart").Value)
                    If Rs("descrizione").Value <> "" Then NoteCausale = NoteCausale & vbCrLf & Rs("descrizione").Value
                    RsTmpCertifRit("caudescr").Value = NoteCausale

                    Dim NomeFornitore As String = ""
                    ' For cfp "P" the name comes from descrizione1; otherwise it is ragsoc1 and
                    ' ragsoc2 joined by a space.
                    If Not Rs("cfp").Value = "P" Then
                        NomeFornitore = NomeFornitore & db.RicTabN("anagrafiche", "ragsoc1", "cfp", Rs("cfp").Value, "cod", Rs("conto").Value)
                        NomeFornitore = NomeFornitore & " " & db.RicTabN("anagrafiche", "ragsoc2", "cfp", Rs("cfp").Value, "cod", Rs("conto").Value)
                    Else
                        NomeFornitore = NomeFornitore & db.RicTabN("anagrafiche", "descrizione1", "cfp", Rs("cfp").Value, "cod", Rs("conto").Value)
                    End If
                    NomeFornitore = NomeFornitore & vbCrLf & "n.doc." & Rs("ndoc").Value & " del " & Ge.DtToString(Rs("dtdoc").Value)
                    RsTmpCertifRit("fornitore").Value = NomeFornitore
                    RsTmpCertifRit("notavar").Value = Rs("notavar").Value

                    ' NoSogRit takes the amount not subject to withholding, SogRit the subject
                    ' amount and imprit the withholding itself; pConfermaCU sums these three
                    ' columns per supplier.
                    RsTmpCertifRit("NoSogRit").Value = NoSoggRit
                    RsTmpCertifRit("SogRit").Value = RiteGiaPagate
                    RsTmpCertifRit("imprit").Value = SommaRite
                    RsTmpCertifRit("TipoRit").Value = TipRit
                    RsTmpCertifRit("dtpag").Value = Ge.DtToString(DtArtPagamento)
                    RsTmpCertifRit("dtpagrit").Value = ArtPagRit
                    RsTmpCertifRit("riva").Value = Rs("riva").Value
                    RsTmpCertifRit("nreg").Value = Rs("articolo").Value

                    RsTmpCertifRit("cfp").Value = Rs("cfp").Value
                    RsTmpCertifRit("conto").Value = Rs("conto").Value
                    RsTmpCertifRit("Forfettario").Value = Forfettario
                    ' AspRiga 4 marks the rows that raised one of the warnings above; rows with no
                    ' warning keep the default.
                    If Visto = True Then
                        RsTmpCertifRit("AspRiga").Value = 4
                    End If
                    RsTmpCertifRit.Update()
                End If
            End If
' Target of every skip above; both the accepted and the skipped path move on from here.
Fine:
            Rs.MoveNext()
        Loop

        ' The summary row is recognised elsewhere only by the text TOTALI in FORNITORE, which is
        ' why the handlers that mark rows test for that value; AspRiga 1 sets it apart in the
        ' grid.
        RsTmpCertifRit.AddNew()
        RsTmpCertifRit("FORNITORE").Value = "TOTALI"
        RsTmpCertifRit("NoSogRit").Value = SommaNonSoggDaSottraImporto
        RsTmpCertifRit("SogRit").Value = sommaRiteGiaPagate
        RsTmpCertifRit("imprit").Value = SommaImpDaPagare
        RsTmpCertifRit("AspRiga").Value = 1
        RsTmpCertifRit.Update()

        Rs.Dispose()
        RsTmpCertifRit.Dispose()
        RsElencoFatture.Dispose()

        ' The grid now reads TmpCertifRiten with short column aliases; str(NProt)+Est shows number
        ' and suffix in one column.
        filtro = "Select Selezionato, Dt, str(NProt)+Est as Nprot,cfp as f,Conto, Fornitore, Forfettario as Forf, NotaVar as NVar, DtPag as DtPagFat, NoSogRit as NoSogRit, TipoRit, SogRit as ImponibileRit, ImpRit as ImportoRit, DtPagRit, Riva, Nreg, ID, AspRiga From TmpCertifRiten"
        GrigliaMov.ZRecordSource = filtro
        GrigliaMov.zValoreIniziale = Nothing
        GrigliaMov.McRefresh1(False)

        Cursor = Cursors.Default
        ' The rebuilt table has no marked rows, so the marked total restarts at zero.
        TotRitenute.Value = 0.0
    End Sub
    ''' <summary>
    ''' Empties the grid and disables OggettoTab. It runs at load and whenever a filter field takes
    ''' focus, so a confirmation always works on a table built with the filters on screen.
    ''' </summary>
    Private Sub AzzeraGrigliaMov()
        OggettoTab.Enabled = False
        GrigliaMov.ZRecordSource = "Select Selezionato, Dt, NProt, Est, CauDescr, Fornitore, NotaVar, Netto,DtPag,Imponibile as AmmontareLordo,  NoSogRit as SommeNoSggRit, TipoRit, SogRit as ImponibileRit, ImpRit as ImportoRit, RitGiaVersata, DtPagRit,Iva+Ivaind as iva, Riva, NRigheIva,ArtPag  as NregPag, ArtPagRit as NregPagRit, Nreg, ID, CFP, Conto, AspRiga From TmpCertifRiten where 1=0 "
        GrigliaMov.McRefresh1(False)
    End Sub
    Private Sub ContoBancaCertifNewCU_zBinocolo() Handles ContoBancaCertifNewCU.zBinocolo
        FunzioniComuni.ContoZbinocolo(ContoBancaCertifNewCU, True)
    End Sub
    Private Sub ContoBancaCertifNewCU_zTrePtPremuto() Handles ContoBancaCertifNewCU.zTrePtPremuto
        FunzioniComuni.ApreAnagrafiche("P", ContoBancaCertifNewCU.Value, Me.MdiParent)
    End Sub
    Private Sub CausaleCertifNewCU_zTrePtPremuto() Handles CausaleCertifNewCU.zTrePtPremuto
        FunzioniComuni.ApreCausaliArt(CausaleCertifNewCU.Value, Me.MdiParent)
    End Sub
    ''' <summary>
    ''' Builds one accounting entry paying the withholdings of the marked invoices: a mirror row for
    ''' each unpaid withholding row, then a bank row for the total, then the articoli header row. It
    ''' links each original withholding row to the new entry, all inside a transaction, and finally
    ''' reruns PAggiorna.
    ''' </summary>
    Private Sub PConfermaRegPag_Click(sender As Object, e As EventArgs) Handles PConfermaRegPag.Click
        ' The bank account and the cause are checked before anything else, since both go into the
        ' entry.
        If Not FunzioniComuni.EsisteConto("P", ContoBancaCertifNewCU, db, Me, 0, 0, False) Then
            FunzioniComuni.MsgBlu(ContoBancaCertifNewCU, " inserire conto banca)", Me, 0, 0)
            Exit Sub
        End If

        If Not db.Esiste("causaliart", "COD", CausaleCertifNewCU.Value) Then
            MsgBox("inserire causale", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' TotRitenute is maintained only by grid clicks in F24 mode; zero means no marked row with
        ' a withholding.
        If TotRitenute.Value = 0 Then
            MsgBox("Non sono state selezionate fatture delle quali bisogna pagare la ritenuta", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' No is the default button; any answer other than No goes on.
        If Not MsgBox("CONFERMA CREAZIONE REGISTRAZIONE CONTABILE:" & vbLf & "VERSAMENTO RITENUTE", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then

            Dim filtro As String
            Dim DescrMov As String
            ' A visible InfoLicN1 means the A3CU licence is missing.
            If InfoLicN1.Visible = True Then
                MsgBox("Per generare la registrazione contabile CU necessaria a licenza opzionale A3 CU oppure il pacchetto FULL", MsgBoxStyle.Information)
                Exit Sub
            End If

            ' The entry is created only when the date is not already printed in the journal for
            ' the year and the shared confirmation checks on date and cause pass.
            If Not FunzioniComuni.GiaStampSuGiornale(Dt.Value, CInt(AnnoX.Value), False, Me.Text, db) Then
                If FunzioniComuni.ControlliAllaConfermaDelleRegistrazioniN(False, Dt, Dt, CInt(AnnoX.Value), CausaleCertifNewCU, db, Me, 0, 0) Then

                    Cursor = Cursors.WaitCursor

                    ' The articoli lock is taken before the next Articolo number is read and is
                    ' released in Finally whatever the outcome.
                    db.LockTabella("articoli")
                    db.TransactionBegin()
                    Dim RsMovimenti As New Recordset
                    RsMovimenti.Open(db, "select * from movimenti where 1=0", False, "", Nothing, False, False, Nothing, 30)

                    Dim RsArticoli As New Recordset
                    RsArticoli.Open(db, "Select * from Articoli where 1=0", True, "", Nothing, False, False, Nothing, 30)

                    ' The new entry's number is the last Articolo plus one; every row below uses
                    ' it.
                    Dim ArticoloX As Long = db.UltimoValore("Articoli", "Articolo", New Object() {}, False)
                    ArticoloX = ArticoloX + 1

                    ' The protocol number is assigned for AnnoX's year and shown in the final
                    ' message.
                    Dim NProtX As Long = FunzioniComuni.AssegnaNProt(CInt(AnnoX.Value), "", "", db)
                    Try

                    Dim Somma As Decimal
                    Somma = 0

                    Dim PosiRiga As Integer

                    Dim RsTmpCertifRit As New Recordset

                    Dim ContoG As String = ""
                    Dim CfpG As String = ""

                    ' For each marked row, the invoice's withholding rows (tiporiga 3) with
                    ' artpagrit = 0 are those not yet paid; a row paid since PAggiorna ran is not
                    ' paid twice.
                    RsTmpCertifRit.Open(db, "select * from TmpCertifRiten where " & Ge.Cw("Selezionato", "=", "X"), False, "", Nothing, False, False, Nothing, 30)
                    Do Until RsTmpCertifRit.NoMatch
                        Dim RsMovRitenute As New Recordset
                        filtro = "select * from movimenti where " & Ge.Cw("articolo", "=", RsTmpCertifRit("nreg").Value)
                        filtro = filtro & " and " & Ge.Cw("tiporiga", "=", 3) & " and " & Ge.Cw("artpagrit", "=", 0)
                        filtro = filtro & " ORDER BY POSI"

                        RsMovRitenute.Open(db, filtro, False, "", Nothing, False, False, Nothing, 30)

                        Do Until RsMovRitenute.NoMatch
                            ' Somma totals avere minus dare over all these rows and becomes the
                            ' bank row's avere.
                            Somma = Somma + RsMovRitenute.Field("impoAvere").Value - RsMovRitenute.Field("impoDare").Value
                            ' The first withholding row's account becomes the counterpart of the
                            ' bank row.
                            If ContoG = "" Then
                                ContoG = RsMovRitenute.Field("conto").Value
                                CfpG = RsMovRitenute.Field("cfp").Value
                            End If

                            'Registrazione versamenti
                            PosiRiga = PosiRiga + 10
                            ' Each withholding row gets a mirror row in the new entry, at posi 10,
                            ' 20, 30 and so on, with dare and avere swapped and the bank account
                            ' as counterpart, which balances the original row.
                            RsMovimenti.AddNew()
                            RsMovimenti.Field("anno").Value = AnnoX.Value
                            RsMovimenti.Field("articolo").Value = ArticoloX
                            RsMovimenti.Field("cfp").Value = RsMovRitenute.Field("cfp").Value
                            RsMovimenti.Field("conto").Value = RsMovRitenute.Field("conto").Value
                            RsMovimenti.Field("impodare").Value = RsMovRitenute.Field("impoAvere").Value
                            RsMovimenti.Field("impoavere").Value = RsMovRitenute.Field("impoDare").Value
                            RsMovimenti.Field("CFPControp").Value = "P"
                            RsMovimenti.Field("ContoControp").Value = ContoBancaCertifNewCU.Value
                            RsMovimenti.Field("DiversiControp").Value = False

                            ' The description names the invoice's document number and date and, on
                            ' a second line, its supplier, read from the invoice's articoli row.
                            DescrMov = "fat. " & db.RicTabN("Articoli", "Ndoc", "articolo", RsTmpCertifRit("nreg").Value)
                            DescrMov &= " del " & Ge.DtToString(db.RicTabN("Articoli", "Dtdoc", "articolo", RsTmpCertifRit("nreg").Value)) & vbCrLf
                            Dim bCfp As String = db.RicTabN("Articoli", "cfp", "articolo", RsTmpCertifRit("nreg").Value)
                            Dim bConto As String = db.RicTabN("Articoli", "conto", "articolo", RsTmpCertifRit("nreg").Value)

                            If Not bCfp = "P" Then
                                DescrMov &= " " & db.RicTabN("anagrafiche", "ragsoc1", "cfp", bCfp, "cod", bConto)
                            Else
                                DescrMov &= " " & db.RicTabN("anagrafiche", "descrizione1", "cfp", bCfp, "cod", bConto)
                            End If


                            RsMovimenti.Field("Descrizione").Value = DescrMov
                            RsMovimenti.Field("posi").Value = PosiRiga
                            RsMovimenti.Update()

                            'Aggiornamento movimenti delle ritenute
                            RsMovRitenute("ArtPagRit").Value = ArticoloX
                            ' Linking the original row to this entry and position is what the
                            ' artpagrit = 0 filter excludes next time and what PAggiorna reads as
                            ' already paid.
                            RsMovRitenute("PosiPagRit").Value = PosiRiga

                            RsMovRitenute.Update()

                            RsMovRitenute.MoveNext()
                        Loop
                        RsMovRitenute.Dispose()
                        RsTmpCertifRit.MoveNext()
                    Loop
                    RsTmpCertifRit.Dispose()

                    ' The bank row closes the entry: withholding rows with avere 40 and 60 get
                    ' rows at posi 10 and 20, and the bank row goes to posi 30 with avere 100.
                    PosiRiga = PosiRiga + 10
                    RsMovimenti.AddNew()
                    RsMovimenti.Field("anno").Value = AnnoX.Value
                    RsMovimenti.Field("articolo").Value = ArticoloX
                    RsMovimenti.Field("cfp").Value = "P"
                    RsMovimenti.Field("conto").Value = ContoBancaCertifNewCU.Value
                    RsMovimenti.Field("impodare").Value = 0
                    RsMovimenti.Field("impoavere").Value = Somma
                    RsMovimenti.Field("CFPControp").Value = CfpG
                    RsMovimenti.Field("ContoControp").Value = ContoG

                    ' PosiRiga is 20 here only when exactly one withholding row was mirrored; then
                    ' the bank row has a single counterpart, otherwise it is marked as having
                    ' several.
                    If PosiRiga = 20 Then
                        RsMovimenti.Field("DiversiControp").Value = False
                    Else
                        RsMovimenti.Field("DiversiControp").Value = True
                    End If

                    RsMovimenti.Field("posi").Value = PosiRiga
                    RsMovimenti.Update()
                    FunzioniComuni.CreaContropAutomaticheNuovo(RsMovimenti, True)

                    Dim CfpD As String = ""
                    Dim ContoD As String = ""
                    Dim CfpA As String = ""
                    Dim ContoA As String = ""
                    ' DiversiX_Sql receives CfpD, ContoD, CfpA and ContoA, and their values are
                    ' then written to the header row.
                    FunzioniComuni.DiversiX_Sql(ArticoloX, CfpD, ContoD, CfpA, ContoA, db)

                    ' The header row has no register and carries TipoArtCorrelato "PagRiten"; its
                    ' date and document date are both the Dt value.
                    RsArticoli.AddNew()
                    RsArticoli.Field("anno").Value = AnnoX.Value
                    RsArticoli.Field("articolo").Value = ArticoloX
                    RsArticoli.Field("riva").Value = ""
                    RsArticoli.Field("nprot").Value = NProtX
                    RsArticoli.Field("est").Value = ""
                    RsArticoli.Field("Dt").Value = Dt.Value
                    RsArticoli.Field("DtDoc").Value = Dt.Value
                    RsArticoli.Field("causaleart").Value = CausaleCertifNewCU.Value
                    RsArticoli.Field("descrizione").Value = Descrizione.Value
                    RsArticoli.Field("ArtCorrelato").Value = 0
                    RsArticoli.Field("TipoArtCorrelato").Value = "PagRiten"
                    RsArticoli.Field("CfpD").Value = CfpD
                    RsArticoli.Field("ContoD").Value = ContoD
                    RsArticoli.Field("CfpA").Value = CfpA
                    RsArticoli.Field("ContoA").Value = ContoA
                    RsArticoli.Update()

                    RsMovimenti.Dispose()
                    RsArticoli.Dispose()

                    db.TransactionCommit()
                    Catch ex As Exception
                        ' On any failure the transaction is rolled back and the exception passed
                        ' on, so the success message and the refresh below do not run.
                        db.TransactionRollback()
                        Throw
                    Finally
                        db.UnLockTabella("articoli")
                        Cursor = Cursors.Default
                    End Try

                    MsgBox("CREATA REGISTRAZIONE CONTABILE PAGAMENTO RITENUTE" + vbLf + "N.Protocollo NI " + NProtX.ToString, MsgBoxStyle.Information)
                    ' Resetting the grid and clicking PAggiorna rebuild the table, so the rows
                    ' just paid now show their payment date.
                    GrigliaMov.ZRecordSource = "select * from TmpCertifRiten where 1=0 "
                    PAggiorna.PerformClick()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Exports whatever query the grid currently shows as a semicolon-separated csv file; the
    ''' EsportaSuExcel licence result is passed on to EsportaCSV.
    ''' </summary>
    Private Sub pEsportaXls_Click(sender As Object, e As EventArgs) Handles pEsportaXls.Click
        Dim RsTmpCertifRit As New Recordset
        RsTmpCertifRit.Open(db, GrigliaMov.ZRecordSource, False, "", Nothing, False, False, Nothing, 30)
        Dim LicEsportazione As Boolean = Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.EsportaSuExcel)

        Cursor = Cursors.WaitCursor

        RsTmpCertifRit.EsportaCSV("", "CU", True, LicEsportazione, True, ";", True, "csv", False)

        Cursor = Cursors.Default
        RsTmpCertifRit.Dispose()
    End Sub
    ''' <summary>
    ''' Prints the grid's current query with a title that follows the chosen mode; the print time is
    ''' appended only when the Varie/DataStampa setting reads -1.
    ''' </summary>
    Private Sub pStampa_Click(sender As Object, e As EventArgs) Handles pStampa.Click
        Dim Mpu As New MpuRe2.Mpu
        Dim c As String = ""
        If OptCU.Checked Then
            c = "Elenco di controllo per Certificazione Unica"
        Else
            c = "Elenco di controllo per F24"
        End If
        If Val(Ge.ReadINIfile(db, "Varie", "DataStampa", "")) = -1 Then c = c & "   " & Now.ToString


        Mpu.StampaTabella(db, GrigliaMov.ZRecordSource, 8.25, True, c, "")
    End Sub
    ''' <summary>
    ''' Adds one line to MessaggioErrore when a mandatory value is empty; it never clears the text,
    ''' so callers reset MessaggioErrore before a round of checks.
    ''' </summary>
    Private Sub ControllaCampo(campo As String, dato As String, obbligatorio As Boolean)
        If obbligatorio Then
            If dato = "" Then
                MessaggioErrore &= vbCrLf & "Il campo " & campo & " è obbligatorio"
            End If
        End If
    End Sub
    ''' <summary>
    ''' Writes the CU file. It validates the year and the marks, checks the company's CU settings,
    ''' and fills the header. It then sums the marked rows per supplier, builds a D and an H record
    ''' for each supplier not excluded, and finally builds the A, B and Z records with the count and
    ''' writes everything to the chosen path.
    ''' </summary>
    Private Sub pConfermaCU_Click(sender As Object, e As EventArgs) Handles pConfermaCU.Click
        ' AnnoCU must be a two-digit year from 20 to 99; the 0 left by F24 mode fails here.
        If AnnoCU.Value = 0 Or AnnoCU.Value < 20 Or AnnoCU.Value > 99 Then
            MsgBox("Impostare anno", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim RsCU As New Recordset
        ' At least one marked row is required; this recordset is reused below for the grouped
        ' query.
        RsCU.Open(db, "Select * From TmpCertifRiten where Selezionato = 'x'", False, "", Nothing, False, True, Nothing, 30)
        If RsCU.NoMatch Then
            MsgBox("Non è stato selezionato nulla", MsgBoxStyle.Information)
            RsCU.Dispose()
            Exit Sub
        End If
        ' A marked non-forfettario row without a withholding payment date does not block the file;
        ' it only adds a note to the confirmation question.
        Dim DtpagRit As Boolean = False
        Do While RsCU.NoMatch = False
            If RsCU("Forfettario").Value = False And RsCU.Field("DtpagRit").Value = "" Then
                DtpagRit = True
            End If
            RsCU.MoveNext()
        Loop
        RsCU.Dispose()

        Dim Msg As String = ""
        If DtpagRit = True Then
            Msg &= vbCrLf & vbCrLf & "Nota: non risultano scritture contabili di pagamento delle ritenute d'acconto"
        End If

        ' No is the default answer.
        If MsgBox("CONFERMA CU" & vbCrLf & "(il file può essere rigenerato più volte)" & Msg, MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
        If InfoLicN1.Visible = True Then
            MsgBox("Per generare il file della CU è necessaria a licenza opzionale A3-CU oppure il pacchetto FULL", MsgBoxStyle.Information)
            Exit Sub
        End If

        FunzioniComuni.Track("", DbDitta, "CertifNewCU>pConfermaCU_Click", OperazioneTracciatura.Esecuzione)
        Dim PercorsoFile As String
        ' An empty path means the user chose no file, and nothing is written.
        PercorsoFile = Ge.SfogliaFile(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "", "cur", False, "")
        If PercorsoFile = "" Then
            MsgBox("Seleziona un percorso valido")
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        Dim CuHeader As New CertificazioneUnicaHeader

        'controllo i dati della ditta: dati per l'invio (tab. Intermediariabilitati)
        'dati per la compilazione modello (impostazioni ditta->dati CU->Dichiarazione fiscale)
        MessaggioErrore = ""

        'controllo i dati della ditta: dati per l'invio (tab. Intermediariabilitati)
        ControllaCampo("Codice Fiscale Fornitore", Ge.ReadINIfile(db, "DatiCU", "CuCodFiscFornitore", ""), True)

        ' With an intermediary's fiscal code in the settings it becomes the header's CodFisc and
        ' CodFiscIntermediario; otherwise the supplier's code is used.
        If Not Ge.ReadINIfile(db, "DatiCU", "CuCodFiscIntermediario", "") = "" Then
            CuHeader.CodFisc = Ge.ReadINIfile(db, "DatiCU", "CuCodFiscIntermediario", "")
            ' The header's cur is built from AnnoCU: for 24 it is "CUR" & "24" & "10" = "CUR2410".
            CuHeader.cur = "CUR" & AnnoCU.Value.ToString & "10"
            CuHeader.CodFiscIntermediario = Ge.ReadINIfile(db, "DatiCU", "CuCodFiscIntermediario", "")
        Else
            CuHeader.cur = "CUR" & AnnoCU.Value.ToString & "10"
            CuHeader.CodFisc = Ge.ReadINIfile(db, "DatiCU", "CuCodFiscFornitore", "")
        End If
        CuHeader.CodFiscSostituto = Ge.ReadINIfile(db, "DatiCU", "CuCodFiscSostituto", "")
        ControllaCampo("Denominazione Sostituto", Ge.ReadINIfile(db, "DatiCU", "CuDenominazione", ""), True)
        CuHeader.DenominazioneSostituto = Ge.ReadINIfile(db, "DatiCU", "CuDenominazione", "")
        CuHeader.ProvinciaSostituto = Ge.ReadINIfile(db, "DatiCU", "CuProvSostituto", "")
        CuHeader.ComuneSostituto = Ge.ReadINIfile(db, "DatiCU", "CuComuneSostituto", "")
        CuHeader.CapSostituto = Ge.ReadINIfile(db, "DatiCU", "CuCapSostituto", "")
        CuHeader.CodAttiviaSostituto = Ge.ReadINIfile(db, "DatiCU", "CuCodAttivita", "")
        CuHeader.IndirizzoLocazioneSostituto = Ge.ReadINIfile(db, "DatiCU", "CuIndirizzoSostituto", "")
        CuHeader.ComuneSostituto = Ge.ReadINIfile(db, "DatiCU", "CuComuneSostituto", "")
        ' The signing date is today as DataLunga gives it, with the slashes removed: 5 March 2024
        ' becomes "05032024".
        CuHeader.DataFirmaSostituto = DataLunga(Now).Replace("/", "")

        'controllo dati dichiarazione
        ControllaCampo("Codice Fiscale Rappresentate", Ge.ReadINIfile(db, "DatiCU", "CuCodFiscRappresentante", ""), True)
        CuHeader.CodFiscRappresentante = Ge.ReadINIfile(db, "DatiCU", "CuCodFiscRappresentante", "")
        CuHeader.CodCaricaRappresentante = Ge.ReadINIfile(db, "DatiCU", "CuCodiceCarica", "")

        ControllaCampo("Cognome Rappresentate", Ge.ReadINIfile(db, "DatiCU", "CuCognomeRappresentante", ""), True)
        ControllaCampo("Nome Rappresentate", Ge.ReadINIfile(db, "DatiCU", "CuNomeRappresentante", ""), True)
        CuHeader.CognomeRappresentante = Ge.ReadINIfile(db, "DatiCU", "CuCognomeRappresentante", "")
        CuHeader.NomeRappresentante = Ge.ReadINIfile(db, "DatiCU", "CuNomeRappresentante", "")

        ControllaCampo("Codice Fiscale Dichiarante", Ge.ReadINIfile(db, "DatiCU", "CuCodFiscDichiarante", ""), True)
        CuHeader.CodiceFiscaledichiarante = Ge.ReadINIfile(db, "DatiCU", "CuCodFiscDichiarante", "")

        ' An empty Codice Carica stops the procedure and closes the form; "0" and any other value
        ' each run their own set of mandatory checks.
        Dim CodiceCaricaSostituto As String = Ge.ReadINIfile(db, "DatiCU", "CuCodiceCarica", "")
        CuHeader.CodCaricaSostituto = CodiceCaricaSostituto
        If CodiceCaricaSostituto = "" Then
            Me.Cursor = Cursors.Default
            MsgBox("E' necessario impostare il campo 'Codice Carica' che si trova nelle impostazioni ditta ---> 'Dati CU''", MsgBoxStyle.OkOnly)
            Me.Close()
            Exit Sub
        ElseIf CodiceCaricaSostituto = "0" Then
            ' Resetting MessaggioErrore throws away the results of the checks above. Only the
            ' checks in this branch, and the Sostituto check after it, decide whether the file is
            ' built.
            MessaggioErrore = ""
            ControllaCampo("Codice Fiscale Dichiarante", Ge.ReadINIfile(db, "DatiCU", "CuCodFiscFornitore", ""), True)
            ControllaCampo("Cognome ", Ge.ReadINIfile(db, "DatiCU", "CuCognomeRappresentante", ""), True)
            ControllaCampo("Nome", Ge.ReadINIfile(db, "DatiCU", "CuNomeRappresentante", ""), True)
        Else
            MessaggioErrore = ""
            ControllaCampo("Codice Fiscale Dichiarante", Ge.ReadINIfile(db, "DatiCU", "CuCodFiscFornitore", ""), True)
            ControllaCampo("Denominazione ", Ge.ReadINIfile(db, "DatiCU", "CuDenominazione", ""), True)
            ControllaCampo("Codice Fiscale Rappresentate", Ge.ReadINIfile(db, "DatiCU", "CuCodFiscRappresentante", ""), True)
            ControllaCampo("Cognome Rappresentate", Ge.ReadINIfile(db, "DatiCU", "CuCognomeRappresentante", ""), True)
            ControllaCampo("Nome Rappresentate", Ge.ReadINIfile(db, "DatiCU", "CuNomeRappresentante", ""), True)
            ControllaCampo("Partita IVA Dichiarante", Ge.ReadINIfile(db, "DatiCU", "CuCodFiscDichiarante", ""), True)
        End If
        ' This check runs after either branch, so a missing Sostituto code always blocks the file.
        ControllaCampo("Codice Fiscale Sostituto", Ge.ReadINIfile(db, "DatiCU", "CuCodFiscSostituto", ""), True)

        ' Any missing value blocks the file, and the message lists each one.
        If Not MessaggioErrore = "" Then
            Me.Cursor = Cursors.Default
            MessaggioErrore &= vbCrLf & vbCrLf & "E' necessario impostare il campo 'Codice Carica' che si trova nelle impostazioni ditta ---> 'Dati CU''"
            MsgBox(MessaggioErrore, MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        'end controllo dati

        Cursor = Cursors.WaitCursor

        Dim Sql As String
        ' Marked rows are summed per supplier and forfettario flag, so one supplier with both
        ' kinds of row gives two groups and two sets of records. The TOTALI row is not marked by
        ' select-all, so only real invoices are summed.
        Sql = "Select CFP,conto,Forfettario, sum(nosogrit) As SommeNonSoggetteaRitenuta, sum(sogrit) As Imponibile, sum(ImpRit) As ImportoRit From TmpCertifRiten where Selezionato = 'x' Group By CFP, Conto,Forfettario"
        RsCU.Open(db, Sql, False, "", Nothing, False, True, Nothing, 30)
        Dim NumRecordSoggCU As Integer = 0

        Dim strBuilder As New System.Text.StringBuilder
        Dim StrSoggettiEscluiCU As String = ""

        Do Until RsCU.NoMatch
            NumRecordSoggCU = NumRecordSoggCU + 1
            ' One data object per group, built on the shared header.
            Dim CuHdati As New CertificazioneUnicaDati(CuHeader)

            Dim Persfisica As Object = db.RicTabN("Anagrafiche", "PersonaFisica", "Cod", RsCU.Field("Conto").Value, "Cfp", RsCU.Field("Cfp").Value)
            Dim CodFisc As String = db.RicTabN("Anagrafiche", "CodFisc", "Cod", RsCU.Field("Conto").Value, "Cfp", RsCU.Field("Cfp").Value)
            Dim PartIva As String = db.RicTabN("Anagrafiche", "Piva", "Cod", RsCU.Field("Conto").Value, "Cfp", RsCU.Field("Cfp").Value)
            Dim Escluso As Boolean = False
            ' A 16-character fiscal code makes the supplier a natural person whatever the
            ' PersonaFisica flag says.
            If CodFisc.Length = 16 Then Persfisica = True
            If Persfisica Then

                CuHdati.CognomePercettore = db.RicTabN("Anagrafiche", "RagSoc1", "Cod", RsCU.Field("Conto").Value, "Cfp", RsCU.Field("Cfp").Value)
                CuHdati.CodFiscPercettore = CodFisc
                CuHdati.NomePercettore = db.RicTabN("Anagrafiche", "RagSoc2", "Cod", RsCU.Field("Conto").Value, "Cfp", RsCU.Field("Cfp").Value)
                CuHdati.SessoPercettore = db.RicTabN("Anagrafiche", "Sesso", "Cod", RsCU.Field("Conto").Value, "Cfp", RsCU.Field("Cfp").Value)
                ' If reading or formatting the birth date fails, the birth date is left unset and
                ' this is listed in the final message.
                Try
                    Dim datanascita As Date = db.RicTabN("Anagrafiche", "DataNascita", "Cod", RsCU.Field("Conto").Value, "Cfp", RsCU.Field("Cfp").Value)
                    CuHdati.DataNascitaPercettore = DataLunga(datanascita).Replace("/", "").Replace("/", "")
                Catch ex As Exception
                    StrSoggettiEscluiCU &= vbCrLf & " Il conto " & RsCU.Field("conto").Value & " " & CuHdati.CognomePercettore & ": Manca la data di nascita oppure non è valida"
                End Try
                ' Birth place and province come from LuogoNascita and ProvNascita; they are filled
                ' before the checks below, which only decide exclusion.
                CuHdati.ComunePercettore = db.RicTabN("Anagrafiche", "LuogoNascita", "Cod", RsCU.Field("Conto").Value, "Cfp", RsCU.Field("Cfp").Value)
                CuHdati.ProvinciaPercettore = db.RicTabN("Anagrafiche", "ProvNascita", "Cod", RsCU.Field("Conto").Value, "Cfp", RsCU.Field("Cfp").Value)
                ' These checks add text to the final message and mark the supplier, so its records
                ' are not written.
                If CodFisc = "" Then
                    StrSoggettiEscluiCU &= vbCrLf & " Il conto " & RsCU.Field("conto").Value & " " & CuHdati.CognomePercettore & " viene escluso dalla CU: Manca il codice fiscale"
                    Escluso = True
                End If
                If CodFisc.Contains(" ") Then
                    StrSoggettiEscluiCU &= vbCrLf & " Il conto " & RsCU.Field("conto").Value & " " & CuHdati.CognomePercettore & " viene escluso dalla CU: Il codice fiscale contiene degli spazi."
                    Escluso = True
                End If
            Else
                ' For a supplier that is not a natural person the VAT number takes the place of
                ' the fiscal code, and an empty one excludes the supplier.
                CuHdati.CodFiscPercettore = PartIva
                CuHdati.CognomePercettore = db.RicTabN("Anagrafiche", "RagSoc1", "Cod", RsCU.Field("Conto").Value, "Cfp", RsCU.Field("Cfp").Value)
                ' RagSoc2 is appended to the name only when RagSoc1 is not empty.
                If Not db.RicTabN("Anagrafiche", "RagSoc1", "Cod", RsCU.Field("Conto").Value, "Cfp", RsCU.Field("Cfp").Value) = "" Then CuHdati.CognomePercettore = CuHdati.CognomePercettore & " " & db.RicTabN("Anagrafiche", "RagSoc2", "Cod", RsCU.Field("Conto").Value, "Cfp", RsCU.Field("Cfp").Value)
                If PartIva = "" Then
                    StrSoggettiEscluiCU &= vbCrLf & " Il conto " & RsCU.Field("conto").Value & " " & CuHdati.CognomePercettore & " viene escluso dalla CU: Manca la partita IVA oppure non è selezionato persona fisica"
                    Escluso = True
                End If
            End If

            ' Sesso is set for every supplier, natural person or not.
            CuHdati.SessoPercettore = db.RicTabN("Anagrafiche", "Sesso", "Cod", RsCU.Field("Conto").Value, "Cfp", RsCU.Field("Cfp").Value)
            If Not db.RicTabN("Anagrafiche", "CausaleCU", "Cod", RsCU.Field("Conto").Value, "Cfp", RsCU.Field("Cfp").Value) = "" Then
                CuHdati.Causale = db.RicTabN("Anagrafiche", "CausaleCU", "Cod", RsCU.Field("Conto").Value, "Cfp", RsCU.Field("Cfp").Value)
            Else
                CuHdati.Causale = "A" 'essendo una riepilogativa il campo casuale sarà fisso su A
            End If

            ' The year written in the data records is DaData's full year, not AnnoCU.
            CuHdati.anno = Year(DaData.Value)

            ' Forfettario groups get Codice "24". Other groups get "22" only when they have an
            ' amount not subject to withholding, and otherwise keep whatever the data object
            ' starts with.
            If RsCU.Field("Forfettario").Value = False Then 'Soggetto non forfettario
                If Not Format(RsCU.Field("SommeNonSoggetteaRitenuta").Value, "########0.00") = 0 Then
                    CuHdati.Codice = "22"
                End If
            Else 'Soggetto forfettario
                CuHdati.Codice = "24"
            End If

            ' Amounts are formatted with two decimals, and each field is set only when its
            ' formatted value differs from "0,00", so zero amounts are not written.
            If Not Format(RsCU.Field("SommeNonSoggetteaRitenuta").Value, "########0.00") = "0,00" Then CuHdati.AltreSommeNonRit = Format(RsCU.Field("SommeNonSoggetteaRitenuta").Value, "########0.00")

            If Not Format(RsCU.Field("Imponibile").Value, "########0.00") = "0,00" Then CuHdati.Imponibile = Format(RsCU.Field("Imponibile").Value, "########0.00")
            ' AmmontareLordo is always set: the subject amount plus the amount not subject, e.g.
            ' 1000 + 200 gives "1200,00" under a comma decimal separator.
            Dim AmmLordo As Object = RsCU.Field("Imponibile").Value + RsCU.Field("SommeNonSoggetteaRitenuta").Value
            CuHdati.AmmontareLordo = Format(AmmLordo, "########0.00")

            If Not Format(RsCU.Field("ImportoRit").Value, "########0.00") = "0,00" Then CuHdati.Ritenuta = Format(RsCU.Field("ImportoRit").Value, "########0.00")
            ' An excluded supplier gives back its number, so the records stay consecutive: with
            ' three groups and the second excluded, the others are numbered 1 and 2.
            If Escluso Then
                NumRecordSoggCU = NumRecordSoggCU - 1
                RsCU.MoveNext()
                Continue Do
            End If
            ' The D and H records of a supplier share its sequence number and are appended one
            ' after the other.
            Dim StrRecD As String = CuHdati.CreaRecordD(NumRecordSoggCU)

            'e qui anche il record H.....
            Dim StrRecH As String = CuHdati.CreaRecordH(NumRecordSoggCU)

            strBuilder.AppendLine(StrRecD)
            strBuilder.AppendLine(StrRecH)

            RsCU.MoveNext()
        Loop

        ' If nothing was grouped, or every supplier was excluded, the method returns without
        ' writing a file.
        If NumRecordSoggCU = 0 Then
            If Not StrSoggettiEscluiCU = "" Then MsgBox(StrSoggettiEscluiCU, MsgBoxStyle.OkOnly)
            RsCU.Dispose()
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        'TORNO A CREARE IL RECORD 'A' e il record 'B' per avare gli ultimi dati
        CuHeader.CreaRecordA()
        CuHeader.CreaRecordB(NumRecordSoggCU)

        CuHeader.CreaRecordZ(1, NumRecordSoggCU)
        CuHeader.CreaFileCu(strBuilder, PercorsoFile)

        Cursor = Cursors.Default
        ' With exclusions the file is still written, but the folder is not opened and the user is
        ' told that the file contains errors.
        If Not StrSoggettiEscluiCU = "" Then
            MsgBox(StrSoggettiEscluiCU, MsgBoxStyle.OkOnly)
            MsgBox("Il file della Certificazione Unica è stato creato con degli errori in " & PercorsoFile, MsgBoxStyle.OkOnly)
        Else
            MsgBox("Il file della Certificazione Unica è stato creato in " & PercorsoFile, MsgBoxStyle.OkOnly)
            Try
                ' Opening the folder is optional; any failure is ignored.
                Utility.Util.ApriConSistema(System.IO.Path.GetDirectoryName(PercorsoFile))
            Catch ex As Exception
            End Try
        End If

        RsCU.Dispose()
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Always day/month/year with zero padding: 5 March 2024 gives "05/03/2024".
    ''' </summary>
    Public Function DataLunga(Dt As Date) As String
        Return Format(Dt.Day, "00") & "/" & Format(Dt.Month, "00") & "/" & Format(Dt.Year, "0000")
    End Function

    Private Sub OptF24_CheckedChanged(sender As Object, e As EventArgs) Handles OptF24.CheckedChanged
        SettaF24CU()
    End Sub
    Private Sub OptCU_CheckedChanged(sender As Object, e As EventArgs) Handles OptCU.CheckedChanged
        SettaF24CU()
    End Sub
    ''' <summary>
    ''' Each mode selects and enables its own tab. The select-all buttons are available only in CU
    ''' mode. With neither option checked nothing changes.
    ''' </summary>
    Private Sub SettaF24CU()

        If OptF24.Checked = True Then
            OggettoTab.SelectedPage = TabF24
            TabF24.zEnabled = True
            TabCU.zEnabled = False
            pSelezionaTutto.Enabled = False
            pDeSelezionaTutto.Enabled = False
        End If
        If OptCU.Checked = True Then
            OggettoTab.SelectedPage = TabCU
            TabF24.zEnabled = False
            TabCU.zEnabled = True
            pSelezionaTutto.Enabled = True
            pDeSelezionaTutto.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' These Enter handlers empty the grid whenever a filter gets the focus, so the listed rows
    ''' always match the filters shown.
    ''' </summary>
    Private Sub Conto_Enter(sender As Object, e As EventArgs) Handles Conto.Enter
        AzzeraGrigliaMov()
    End Sub
    Private Sub RIvaX_Enter(sender As Object, e As EventArgs) Handles RIvaX.Enter
        AzzeraGrigliaMov()
    End Sub
    Private Sub AnchePagam_Enter(sender As Object, e As EventArgs)
        AzzeraGrigliaMov()
    End Sub
    Private Sub SoloFattureSaldate_Enter(sender As Object, e As EventArgs)
        AzzeraGrigliaMov()
    End Sub
    Private Sub AaData_Enter(sender As Object, e As EventArgs) Handles AaData.Enter
        AzzeraGrigliaMov()
    End Sub
    Private Sub DaData_Enter(sender As Object, e As EventArgs) Handles DaData.Enter
        AzzeraGrigliaMov()
    End Sub
    Private Sub OptTutte_Enter(sender As Object, e As EventArgs)
        AzzeraGrigliaMov()
    End Sub
    Private Sub OptSoloDaInserireInCU_Enter(sender As Object, e As EventArgs)
        AzzeraGrigliaMov()
    End Sub
    Private Sub OptSoloRitenNONPagata_Enter(sender As Object, e As EventArgs)
        AzzeraGrigliaMov()
    End Sub
    Private Sub OptF24_Enter(sender As Object, e As EventArgs) Handles OptF24.Enter
        AzzeraGrigliaMov()
    End Sub
    Private Sub OptCU_Enter(sender As Object, e As EventArgs) Handles OptCU.Enter
        AzzeraGrigliaMov()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        MsgBox("Il controllo e la stampa si effettuano tramite la procedura che si scarica dal sito www.agenziaentrate.gov.it" & vbCrLf &
               " L'invio si puo effettuare tramite cassetto fiscale 'FiscoOnLine' o tramite il commercialista 'Entratel'", vbInformation)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' The Process object only holds the address; ApriConSistema is what opens it.
        Dim myProcess As New Process()
        myProcess.StartInfo.UseShellExecute = True
        myProcess.StartInfo.FileName = "https://www.agenziaentrate.gov.it/portale/web/guest/certificazione-unica-2024/procedura-di-controllo-certificazione-unica-2024"
        Utility.Util.ApriConSistema(myProcess.StartInfo.FileName)

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Maximises the Start window, then moves OggettoTab near its bottom, puts the select panel
        ' just above it and stretches the grid to fill the space between FramePippo and the panel.
        Start.WindowState = FormWindowState.Maximized
        OggettoTab.Top = Start.Height - OggettoTab.Height - 100
        PanelSelezionaTutto.Top = OggettoTab.Top - PanelSelezionaTutto.Height - 5
        GrigliaMov.Height = PanelSelezionaTutto.Top - FramePippo.Height - FramePippo.Top - 10
    End Sub
    Private Sub TabF24_Click(sender As Object, e As EventArgs) Handles TabF24.Click

    End Sub
    Private Sub DaData_zLeave(Valore As Object, ValorePrec As Object) Handles DaData.zLeave

    End Sub
    Private Sub CkTrascuroSeFatture_e_RitenutePagate_zLeave(Valore As Object, ValorePrec As Object)

    End Sub
    Private Sub CkTrascuroSeFatture_e_RitenutePagate_zChange(Valore As Object, ValorePrec As Object)

    End Sub
    Private Sub OggettoTab_Load(sender As Object, e As EventArgs) Handles OggettoTab.Load

    End Sub
End Class
