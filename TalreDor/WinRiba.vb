' This form turns open payment schedules into a fixed-width bank batch file, either collection
' orders (RiBa mode) or transfers (Bonif mode), and into the matching accounting entry. Load opens
' the database, restores the bank, folder, account and causal code saved for the checked mode,
' checks licences and fills the grid. Clicking a grid row toggles the Selezionato flag of that row
' in the Scadenze table and recomputes the total from every flagged row. PConferma then reads the
' flagged rows inside a lock and transaction. It builds the file text, a readable report and the
' Pagamenti, Movimenti and Articoli rows, then commits or rolls back according to the user's
' answers.
Imports MdbSQL
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.IO
Imports Newtonsoft.Json
Imports BrariZa.Controllo
Imports generalcls.GeneralCls

Imports Extensions
Imports Utility


Public Class WinRiba
    ''' <summary>
    ''' db is opened in WinRiba_Load and closed in FormClosing; every query, lock and transaction in
    ''' the form goes through this one connection object.
    ''' </summary>
    Dim EN As Mengine = New Mengine()
    Dim db As Mdb = New Mdb()

    Dim Ge As New GeneralCls.GeneralCls

    Dim TaArticoli As New Recordset("TaArticoli")
    Dim TaRigheMov As New Recordset("TaRigheMov")

    Dim DataR As Date

    Private Shared mylogger As Extensions.Logger = LOGGERINIT.myLogger

    Public Sub New()

        ' Chiamata richiesta da Progettazione.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata InitializeComponent().

    End Sub
    ''' <summary>
    ''' Steps run in a fixed order: the connection must be open before the controls get it and
    ''' before any lookup, saved setting or grid query that follows.
    ''' </summary>
    Private Sub WinRiba_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        McHelp1.zCaption = "clicca qui per istruzioni su " & Me.Text

        db.Open(EN, DbDitta.StrConn, My.Forms.Start, Me, Nothing, False, False)
        Ge.SettaDbSuTuttiGliRt(Me, db)

        ' Preselects the year whose predef column equals -1 in the anni table.
        AnnoX.Value = db.RicTabN("anni", "anno", "predef", -1)

        LeggeDalFileIni()


        ' The visibility of InfoLicN1 set here is the only licence gate that PConferma_Click
        ' checks later. If no Full, OnlyTest or Azienda licence is valid, the generic notice is
        ' shown; otherwise a missing WinRiba licence gets its own message.
        InfoLicN1.Visible = False
        If Not Ge.LicenzaValida(TipiLic.Full) And
            Not Ge.LicenzaValida(TipiLic.OnlyTest) And
            Not Ge.LicenzaValida(TipiLic.Azienda) Then
            VisualizzInfoLicSeNonCeNessunaLicenza(InfoLicN1)
        ElseIf Not Ge.LicenzaValida(TipiLic.WinRiba) Then
            InfoLicN1.zText = "Per utilizzare la funzione per generare le disposizioni di incasso occorre"

            InfoLicN1.zText &= vbCrLf & "la licenza opzionale 'A7 WinRiba'"
            InfoLicN1.zText &= vbCrLf & "oppure il pacchetto FULL"
            InfoLicN1.Visible = True
        End If

        ' Runs the refresh handler directly, so the grid is filled and any leftover X flags are
        ' cleared as soon as the form opens.
        pRefresh_Click(pRefresh, EventArgs.Empty)
    End Sub
    ''' <summary>
    ''' Each setting has two keys in the WinRiba section, one ending in Riba and one in Bonif, so
    ''' each mode keeps its own bank, folder, account and causal code. Nothing is read while the
    ''' connection is closed.
    ''' </summary>
    Private Sub LeggeDalFileIni()
        If db.Aperto Then
            If OptRiba.Checked Then

                Banca.Value = Ge.ReadINIfile(db, "WinRiba", "BancaRiba", "")
                Cartella.Text = Ge.ReadINIfile(db, "WinRiba", "CartellaRiba", "")
                ContoBanca.Value = Ge.ReadINIfile(db, "WinRiba", "ContoBancaRiba", "")
                Causale.Value = Ge.ReadINIfile(db, "WinRiba", "CausaleRiba", "")

            End If
            If OptBonif.Checked Then

                Banca.Value = Ge.ReadINIfile(db, "WinRiba", "BancaBonif", "")
                Cartella.Text = Ge.ReadINIfile(db, "WinRiba", "CartellaBonif", "")
                ContoBanca.Value = Ge.ReadINIfile(db, "WinRiba", "ContoBancaBonif", "")
                Causale.Value = Ge.ReadINIfile(db, "WinRiba", "CausaleBonif", "")
            End If
            ' An empty saved folder falls back to the user's Documents folder, so the destination
            ' check in PConferma_Click has a path to test.
            If Cartella.Text = "" Then Cartella.Text = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Personal)
        End If
    End Sub
    Private Sub WinRiba_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        db.mClose()
    End Sub
    ''' <summary>
    ''' Keeps the registration date in line with the year chosen in AnnoX.
    ''' </summary>
    Private Sub AnnoX_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles AnnoX.Trovato
        Dt.Value = FunzioniComuni.SettaDatarInAnnox_Trovato(AnnoX.Value)
    End Sub
    ''' <summary>
    ''' A mode switch raises CheckedChanged on both option buttons, and each call reloads the
    ''' settings of whichever button is checked at that moment. The grid is not reloaded here; it
    ''' changes only when pRefresh runs.
    ''' </summary>
    Private Sub OptRiba_CheckedChanged(sender As Object, e As EventArgs) Handles OptRiba.CheckedChanged
        LeggeDalFileIni()
    End Sub

    Private Sub OptBonif_CheckedChanged(sender As Object, e As EventArgs) Handles OptBonif.CheckedChanged
        LeggeDalFileIni()
    End Sub

    ''' <summary>
    ''' Saves the chosen bank under the key of the current mode, so LeggeDalFileIni restores it the
    ''' next time this mode is selected.
    ''' </summary>
    Private Sub Banca_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles Banca.Trovato
        If OptRiba.Checked Then
            Ge.WriteINIfile(db, "WinRiba", "BancaRiba", Banca.Value)
        End If
        If OptBonif.Checked Then
            Ge.WriteINIfile(db, "WinRiba", "BancaBonif", Banca.Value)
        End If

    End Sub
    ''' <summary>
    ''' Clears every X flag in the whole Scadenze table, not only the rows shown, so a new query
    ''' always starts with no selection. The total is reset to match.
    ''' </summary>
    Private Sub pRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pRefresh.Click

        Me.Cursor = Cursors.WaitCursor
        db.Execute("Update Scadenze set selezionato='' where selezionato='X'")

        ' RiBa mode lists rows with T='03' and AP='A'; Bonif mode lists rows with T='04' and
        ' AP='P'. In both modes only rows with SALDO False appear, so schedules settled by a
        ' confirmed batch drop out on the next refresh.
        If OptRiba.Checked Then
            GrigliaRigheScad.ZRecordSource = "select * from R_zScadenzePerDistintaRiba" &
                                              " WHERE T='03'" &
                                              " AND " & Ge.Cw("AP", "=", "A") &
                                              " AND " & Ge.Cw("SALDO", "=", False)
            GrigliaRigheScad.ZOrderBy = "datascad"
        End If
        If OptBonif.Checked Then
            GrigliaRigheScad.ZRecordSource = "select * from R_zScadenzePerDistintaRiba" &
                                              " WHERE T='04'" &
                                              " AND " & Ge.Cw("AP", "=", "P") &
                                              " AND " & Ge.Cw("SALDO", "=", False)
            GrigliaRigheScad.ZOrderBy = "datascad"

        End If
        GrigliaRigheScad.McRefresh1()

        Me.Cursor = Cursors.Default
        TotImporto.Value = 0

    End Sub
    Private Sub ContoBancaWinRiba_zBinocolo() Handles ContoBanca.zBinocolo
        ContoZbinocolo(ContoBanca)
    End Sub
    Private Sub ContoBancaWinRiba_zTrePtPremuto() Handles ContoBanca.zTrePtPremuto
        ApreAnagrafiche("P", ContoBanca.Value, Me.MdiParent)
    End Sub
    Private Sub CausaleWinRiba_zTrePtPremuto() Handles Causale.zTrePtPremuto
        ApreCausaliArt(Causale.Value, Me.MdiParent)
    End Sub

    ''' <summary>
    ''' Toggles the Selezionato flag of the clicked schedule between "" and "X" and writes it back
    ''' at once. The flag in the database, not the grid, is what PConferma_Click later reads.
    ''' </summary>
    Private Sub GrigliaRigheScad_Trovato(ByVal ID As Long) Handles GrigliaRigheScad.Trovato
        Dim Rs As New Recordset
        Rs.Open(db, "select * from Scadenze where " & Ge.Cw("id", "=", ID))
        If Not Rs.NoMatch Then

            If Rs("Selezionato").Value = "" Then
                Rs("Selezionato").Value = "X"
            Else
                Rs("Selezionato").Value = ""
            End If
            Rs.Update()
        Else
            MsgBox("GrigliaRigheScad_Trovato: NON TROVO ID " & ID.ToString())
        End If
        Rs.Dispose()
        'Totale Impegni
        TotImporto.Value = 0
        Rs.Open(db, "select * from scadenze where " & Ge.Cw("Selezionato", "=", "X"))
        While Not Rs.NoMatch
            TotImporto.Value += Rs("importo").Value
            Rs.MoveNext()
        End While
        Rs.Dispose()
        ' The grid is requeried to show the new flag, then repositioned on the same ID so the user
        ' stays on the row just clicked.
        GrigliaRigheScad.McRefresh1()
        GrigliaRigheScad.Posiziona(ID, "ID")
    End Sub
    ''' <summary>
    ''' Returns a string of exactly n characters: shorter input is padded on the right with spaces,
    ''' longer input is cut to its first n characters. For example ("AB", 5) gives "AB   " and
    ''' ("ABCDEFG", 5) gives "ABCDE". stringa must not be Nothing, because its Length is read.
    ''' </summary>
    Function creaspazisetroppocorta(ByVal stringa As String, ByVal n As Integer) As String
        Dim i As Integer
        Dim spazi As String
        spazi = " "
        If stringa.Length <= n Then
            For i = 0 To n - stringa.Length - 1
                stringa = stringa + spazi
            Next
        Else
            stringa = stringa.Substring(0, n)
        End If
        Return stringa
    End Function
    ''' <summary>
    ''' Left-pads the decimal text of n with zeros up to nmax digits; text already nmax or longer is
    ''' returned unchanged, never cut. For example (42, 7) gives "0000042".
    ''' </summary>
    Function inseriscizeriprimadelnumero(ByVal n As Long, ByVal nmax As Integer) As String
        Dim numeroTesto As String
        Dim lungned As Integer
        Dim i As Integer
        Dim risultato As String
        numeroTesto = n.ToString()
        lungned = numeroTesto.Length
        risultato = numeroTesto
        For i = 0 To nmax - lungned - 1
            risultato = 0 & risultato
        Next
        Return risultato

    End Function
    Private Sub PConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PConferma.Click
        ' InfoLicN1 is visible only when Load found the licences insufficient, so this blocks
        ' generation without checking the licences again.
        If InfoLicN1.Visible = True Then
            MsgBox("Per generare il file delle RiBa occorre la licenza opzionale WinRiba oppure il pacchetto FULL", MsgBoxStyle.Information)
            Exit Sub
        End If
        Track("", DbDitta, "WinRiba>" & "PConferma_Click", Utility.OperazioneTracciatura.Stampa)

        ' Every check from here to the IBAN and folder tests exits before anything is locked or
        ' written, so a failed check leaves the database untouched.
        If Banca.Value = "" Then
            MsgBox("Selezionare Banca", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Not EsisteConto("P", ContoBanca, db, Me) Then
            MsgBlu(ContoBanca, " inserire conto banca)", Me)
            Exit Sub
        End If
        If Not db.Esiste("causaliart", "COD", Causale.Value) Then
            MsgBox("inserire causale", MsgBoxStyle.Information)
            Exit Sub
        End If
        If TotImporto.Value = 0 Then
            MsgBox("L'importo scadenze selezionate è pari a zero", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' vbDefaultButton2 makes No the default answer, so pressing Enter cancels.
        If MsgBox("CONFERMA DISPOSIZIONE DI INCASSO RIBA", vbDefaultButton2 + vbYesNo + vbQuestion) = vbNo Then Exit Sub

        ' Stops without any further message here when GiaStampSuGiornale returns True for the
        ' registration date and year.
        If GiaStampSuGiornale(Dt.Value, AnnoX.Value, False, Me.Text, db) Then Exit Sub
        If Not ControlliAllaConfermaDelleRegistrazioniN(False, Dt, Dt, AnnoX.Value, Causale, db, Me) Then
            Exit Sub
        End If
        If Cartella.Text = "" Then
            MsgBox("Devi scegliere la cartella di destinazione del file")
            Exit Sub
        End If
        ' The bank IBAN is required because the ABI and CAB are later cut from it at offsets 5 and
        ' 10. An Italian IBAN holds the ABI at characters 6–10 and the CAB at 11–15.
        If db.RicTabN("BANCHE", "IBAN", "COD", Banca.Value) = "" Then
            MsgBox("L'iban della banca " + db.RicTabN("BANCHE", "Descrizione", "COD", Banca.Value) + " è vuoto")
            Exit Sub
        End If

        If Not Ge.EsisteCartella(Cartella.Text) Then
            MsgBox("Il percorso della cartella di destinazione del file RIBA non esiste, Inserire una cartella valida")
            Exit Sub
        End If

        Dim dittaramsco As String
        Dim ndistinta = 0
        dittaramsco = Ge.ReadINIfile(db, "DatiDitta", "DatiDitta", "")
        ' The batch number is the last stored number for this bank and mode plus one. It is
        ' written back to banche only after the file is saved on the confirmed path, so a
        ' cancelled run reuses the same number next time.
        If OptRiba.Checked Then
            ndistinta = db.RicTabN("banche", "NUltDistRiba", "cod", Banca.Value) + 1

        End If
        If OptBonif.Checked Then
            ndistinta = db.RicTabN("banche", "NUltDistBonif", "cod", Banca.Value) + 1

        End If

        Me.Cursor = Cursors.WaitCursor
        ' reportRiba is a plain-text summary for the user. It is built alongside the file text but
        ' kept apart from it, and it is saved only if the user asks to see it.
        Dim reportRiba = ""
        reportRiba = "Ordinante" & vbCrLf
        reportRiba = reportRiba & dittaramsco & vbCrLf
        reportRiba = reportRiba + "Banca            : " + db.RicTabN("BANCHE", "Descrizione", "COD", Banca.Value) + vbCrLf
        reportRiba = reportRiba + "Iban             : " + db.RicTabN("BANCHE", "IBAN", "COD", Banca.Value) + vbCrLf
        reportRiba = reportRiba & "Numero Distinta  : " & ndistinta.ToString & vbCrLf
        reportRiba = reportRiba & "Data Creazione   : " & System.DateTime.Today.ToShortDateString

        reportRiba = reportRiba & vbCrLf

        reportRiba = reportRiba & vbCrLf & "Disposizioni"


        ' From here on the articoli table is locked and a transaction is open. Every path below
        ' ends in TransactionCommit or TransactionRollback followed by UnLockTabella; if an
        ' exception comes first, the Finally block releases both. nart is read after the lock is taken.
        db.LockTabella("articoli")
        db.TransactionBegin()
        Dim transazioneAperta As Boolean = True
        Try
        Dim TaMovimenti As New Recordset
        ' Each "where 1=0" query returns no rows; the recordsets are opened only to append new
        ' rows with AddNew.
        TaMovimenti.Open(db, "select * from movimenti where 1=0")

        Dim TaArticoli As New Recordset
        TaArticoli.Open(db, "Select * from Articoli where 1=0", True)

        Dim TaPagM As New Recordset
        TaPagM.Open(db, "select * from Pagamenti  where 1=0")

        ' Every Pagamenti and Movimenti row added below carries this same article number. The
        ' Articoli header inserted at the end uses it as well, which ties the whole entry
        ' together.
        Dim nart As Long = db.UltimoValore("Articoli", "Articolo")
        nart = nart + 1
        Dim nprot As Long
        nprot = FunzioniComuni.AssegnaNProt(AnnoX.Value, "", "", db)
        ' posi starts at 0 and grows by 10 for each schedule, so movement lines are numbered 10,
        ' 20, 30 and so on, with the bank line last.
        Dim posi As Integer

        'creazione registrazione contabile
        Dim imptot As Decimal = 0
        Dim Rs As New Recordset
        ' K and W keep the cfp and conto of the first selected schedule; they become the
        ' counterpart of the bank line.
        Dim K, W As String
        K = ""
        W = ""
        Rs.Open(db, "select * from Scadenze where " & Ge.Cw("Selezionato", "=", "X"))

        ' testa_f accumulates the whole file. Every record begins with a space and a two-character
        ' code. The "IB" opening record holds the bank's CODSIA (5), the ABI (5), the date, the
        ' company name (26), 68 spaces, "E" and 6 spaces.
        Dim testa_f As String
        testa_f = ""
        testa_f = testa_f & " "
        testa_f = testa_f & "IB"
        testa_f = testa_f & creaspazisetroppocorta(db.RicTabN("BANCHE", "CODSIA", "COD", Banca.Value), 5)

        Dim abicab = db.RicTabN("BANCHE", "IBAN", "COD", Banca.Value).ToString.Substring(5, 5)
        Dim sss = db.RicTabN("BANCHE", "IBAN", "COD", Banca.Value)
        testa_f = testa_f & creaspazisetroppocorta(abicab, 5)

        Dim data_creaz_file As Date
        data_creaz_file = System.DateTime.Today
        ' In a .NET custom format, '' is an empty quoted literal, so "dd''MM''yy" gives six
        ' digits: two each for day, month and year, with no separators.
        testa_f = testa_f & data_creaz_file.ToString("dd''MM''yy")
        testa_f = testa_f & creaspazisetroppocorta(Ge.ReadINIfile(db, "DatiDitta", "PaRagSoc", ""), 26)
        testa_f = testa_f & creaspazisetroppocorta("", 68)

        testa_f = testa_f & "E"
        testa_f = testa_f & creaspazisetroppocorta("", 6)

        Dim NumRiba As Integer = 0
        ' Each flagged schedule writes seven records tagged 14, 20, 30, 40, 50, 51 and 70. Each
        ' record carries the 1-based progressive NumRiba padded to 7 digits, so the first
        ' schedule's records all carry "0000001".
        Do Until Rs.NoMatch

            NumRiba = NumRiba + 1

            posi = posi + 10

            testa_f = testa_f & vbCrLf
            testa_f = testa_f & ""
            testa_f = testa_f & " 14"
            testa_f = testa_f & inseriscizeriprimadelnumero(NumRiba, 7)
            testa_f = testa_f & creaspazisetroppocorta("", 12)

            Dim dataoggi As Date
            ' DataScad is parsed with the current culture's date rules.
            dataoggi = Date.Parse(Rs("DataScad").Value)
            testa_f = testa_f & dataoggi.ToString("dd''MM''yy")
            testa_f = testa_f & "30000"
            ' The amount goes in as cents with its sign reversed, then through ZeriaSX1 with sign
            ' mode -1, which yields 13 digits followed by a sign character.
            testa_f = testa_f & ZeriaSX1(Rs("importo").Value * 100 * -1, 14, -1, "IMPORTO RICEVUTA")  'importo del singolo effetto

            Dim iban As String

            ' The ABI and CAB of the company's own bank are cut from its IBAN at offsets 5 and 10.
            iban = db.RicTabN("banche", "iban", "COD", Banca.Value)
            Dim abi = iban.Substring(5, 5)
            testa_f = testa_f & creaspazisetroppocorta(abi, 5) 'abi della banca d'appoggio

            Dim cab = iban.Substring(10, 5)
            testa_f = testa_f & creaspazisetroppocorta(cab, 5) 'cab della banca d'appoggio

            testa_f = testa_f & creaspazisetroppocorta("", 12)

            Dim ibanCli As String
            ' The customer IBAN is looked up on the invoice row linked to the schedule's article.
            ibanCli = db.RicTabN("fatture", "iban", "articolo", Rs("articolo").Value)

            reportRiba = reportRiba & vbCrLf & "--------------------------------------------------------------------------------------------------"
            reportRiba = reportRiba & vbCrLf & "Data Scadenza: " & dataoggi.ToString("dd/MM/yy") & "   N:" + NumRiba.ToString
            reportRiba = reportRiba & vbCrLf & "Importo      : " & Rs("importo").Value.ToString
            reportRiba = reportRiba + vbCrLf + "Fattura      : fat. " + db.RicTabN("Articoli", "Ndoc", "articolo", Rs("articolo").Value) + " del " + Ge.DtToString(db.RicTabN("Articoli", "Dtdoc", "articolo", Rs("articolo").Value))
            Dim CupDaFattura As String = db.RicTabN("Fatture", "PaCUP", "articolo", Rs("articolo").Value)
            Dim CigDaFattura As String = db.RicTabN("Fatture", "PaCIG", "articolo", Rs("articolo").Value)
            ' CUP and CIG lines appear in the report only when the invoice has them.
            If CupDaFattura <> "" Then
                reportRiba = reportRiba & vbCrLf & "CUP " & CupDaFattura
            End If
            If CigDaFattura <> "" Then
                reportRiba = reportRiba & vbCrLf & "CIG " & CigDaFattura
            End If

            reportRiba = reportRiba & vbCrLf & "Iban         : " & ibanCli

            Dim ragsoc As Object
            ' The customer's name lines, VAT number and address pieces are looked up in
            ' anagrafiche by the schedule's CFP and conto. They are concatenated without
            ' separators, for the report only.
            ragsoc = db.RicTabN("anagrafiche", "ragsoc1", "CFP", Rs("CFP").Value, "cod", Rs("conto").Value) + db.RicTabN("anagrafiche", "ragsoc2", "CFP", Rs("CFP").Value, "cod", Rs("conto").Value) + db.RicTabN("anagrafiche", "piva", "CFP", Rs("CFP").Value, "cod", Rs("conto").Value)
            Dim cliind As Object
            cliind = db.RicTabN("anagrafiche", "indirizzo", "CFP", Rs("CFP").Value, "cod", Rs("conto").Value) + db.RicTabN("anagrafiche", "cap", "CFP", Rs("CFP").Value, "cod", Rs("conto").Value) + db.RicTabN("anagrafiche", "localita", "CFP", Rs("CFP").Value, "cod", Rs("conto").Value) + db.RicTabN("anagrafiche", "Prov", "CFP", Rs("CFP").Value, "cod", Rs("conto").Value)

            reportRiba = reportRiba + vbCrLf + "Cliente:" + ragsoc
            reportRiba = reportRiba + vbCrLf + " " + cliind

            ' The customer ABI and CAB default to five spaces each, and are taken from the
            ' customer IBAN only when it is longer than 5 characters.
            Dim abi1 = "     "
            Dim cab1 = "     "
            If ibanCli.Length > 5 Then
                abi1 = ibanCli.Substring(5, 5)
                cab1 = ibanCli.Substring(10, 5)
            End If

            testa_f = testa_f & creaspazisetroppocorta(abi1, 5) 'abi della banca d'appoggio cliente
            testa_f = testa_f & creaspazisetroppocorta(cab1, 5) 'cab della banca d'appoggio cliente

            testa_f = testa_f & creaspazisetroppocorta("", 12) 'conto corrente


            testa_f = testa_f & creaspazisetroppocorta(db.RicTabN("BANCHE", "CODSIA", "COD", Banca.Value), 5) 'codi siadella banca d'appoggio
            testa_f = testa_f & "4"
            testa_f = testa_f & creaspazisetroppocorta("", 22)
            testa_f = testa_f & "E"
            testa_f = testa_f & vbCrLf

            ' Record 20 holds the company's own name, address, postcode plus town, and province,
            ' each padded or cut to 24 characters.
            testa_f = testa_f & " "
            testa_f = testa_f & "20"
            testa_f = testa_f & inseriscizeriprimadelnumero(NumRiba, 7)
            testa_f = testa_f & creaspazisetroppocorta(Ge.ReadINIfile(db, "DatiDitta", "PaRagSoc", ""), 24)
            testa_f = testa_f & creaspazisetroppocorta(Ge.ReadINIfile(db, "DatiDitta", "PaIndirizzo", ""), 24)
            testa_f = testa_f & creaspazisetroppocorta(Ge.ReadINIfile(db, "DatiDitta", "PaCap", "") + " " + Ge.ReadINIfile(db, "DatiDitta", "PaLocalita", ""), 24)
            testa_f = testa_f & creaspazisetroppocorta(" " + Ge.ReadINIfile(db, "DatiDitta", "PaProv", ""), 24)
            testa_f = testa_f & creaspazisetroppocorta("", 14)
            testa_f = testa_f & vbCrLf
            testa_f = testa_f & " "
            ' Record 30 holds the customer's two name lines (30 each), the VAT number (11) and 39
            ' spaces.
            testa_f = testa_f & "30"
            testa_f = testa_f & inseriscizeriprimadelnumero(NumRiba, 7)
            testa_f = testa_f & creaspazisetroppocorta(db.RicTabN("anagrafiche", "ragsoc1", "CFP", Rs("CFP").Value, "cod", Rs("conto").Value), 30)
            testa_f = testa_f & creaspazisetroppocorta(db.RicTabN("anagrafiche", "ragsoc2", "CFP", Rs("CFP").Value, "cod", Rs("conto").Value), 30)
            testa_f = testa_f & creaspazisetroppocorta(db.RicTabN("anagrafiche", "piva", "CFP", Rs("CFP").Value, "cod", Rs("conto").Value), 11)
            testa_f = testa_f & creaspazisetroppocorta("", 39)
            testa_f = testa_f & vbCrLf

            testa_f = testa_f & " "
            ' Record 40 holds the customer's address (30), postcode (5), town (23), province (2)
            ' and bank (50).
            testa_f = testa_f & "40"
            testa_f = testa_f & inseriscizeriprimadelnumero(NumRiba, 7)
            testa_f = testa_f & creaspazisetroppocorta(db.RicTabN("anagrafiche", "indirizzo", "CFP", Rs("CFP").Value, "cod", Rs("conto").Value), 30)
            testa_f = testa_f & creaspazisetroppocorta(db.RicTabN("anagrafiche", "cap", "CFP", Rs("CFP").Value, "cod", Rs("conto").Value), 5)
            Dim provx = db.RicTabN("anagrafiche", "prov", "CFP", Rs("CFP").Value, "conto", Rs("conto").Value)
            testa_f = testa_f & creaspazisetroppocorta(db.RicTabN("anagrafiche", "localita", "CFP", Rs("CFP").Value, "cod", Rs("conto").Value), 23)

            testa_f = testa_f & creaspazisetroppocorta(db.RicTabN("anagrafiche", "prov", "CFP", Rs("CFP").Value, "cod", Rs("conto").Value), 2)
            testa_f = testa_f & creaspazisetroppocorta(db.RicTabN("anagrafiche", "banca", "CFP", Rs("CFP").Value, "cod", Rs("conto").Value), 50)
            testa_f = testa_f & vbCrLf

            testa_f = testa_f & " "
            testa_f = testa_f & "50"
            testa_f = testa_f & inseriscizeriprimadelnumero(NumRiba, 7)

            ' The description field holds the invoice reference plus any CUP and CIG. Text over 80
            ' characters is flagged in the report, and creaspazisetroppocorta then cuts it to 80
            ' in the file.
            Dim causaleRiga As String
            causaleRiga = "fat. " + db.RicTabN("Articoli", "Ndoc", "articolo", Rs("articolo").Value) + " del " + Ge.DtToString(db.RicTabN("Articoli", "Dtdoc", "articolo", Rs("articolo").Value))
            If CupDaFattura <> "" Then
                causaleRiga = causaleRiga & " CUP " & CupDaFattura
            End If
            If CigDaFattura <> "" Then
                causaleRiga = causaleRiga & " CIG " & CigDaFattura
            End If
            If causaleRiga.Length > 80 Then
                reportRiba = reportRiba & vbCrLf & "Campo desrittivo estremi documento + cg + cup (" & causaleRiga & ") troppo lungo"
            End If

            testa_f = testa_f & creaspazisetroppocorta(causaleRiga, 80)
            testa_f = testa_f & creaspazisetroppocorta("", 10)
            testa_f = testa_f & creaspazisetroppocorta(Ge.ReadINIfile(db, "DatiDitta", "piva", ""), 16)
            testa_f = testa_f & creaspazisetroppocorta("", 4)

            testa_f = testa_f & vbCrLf
            testa_f = testa_f & " "
            ' Record 51 holds the schedule ID as 10 zero-padded digits, then the company name cut
            ' to 20 characters and padded with spaces to 100.
            testa_f = testa_f & "51"
            testa_f = testa_f & inseriscizeriprimadelnumero(NumRiba, 7)
            testa_f = testa_f & inseriscizeriprimadelnumero(Rs("id").Value, 10)
            Dim ditta As String
            ditta = Ge.ReadINIfile(db, "DatiDitta", "PaRagSoc", "")
            ditta = Mid(ditta, 1, 20)
            testa_f = testa_f & creaspazisetroppocorta(ditta, 100)
            testa_f = testa_f & vbCrLf


            testa_f = testa_f & " "
            testa_f = testa_f & "70"
            testa_f = testa_f & inseriscizeriprimadelnumero(NumRiba, 7)
            testa_f = testa_f & creaspazisetroppocorta("", 110)

            ' One Pagamenti row per schedule records the full amount as paid and settled, with no
            ' rounding. It is linked to the schedule through nlscadenza and to the invoice article
            ' through ArticoloFattPagata.
            TaPagM.AddNew()
            TaPagM("anno").Value = AnnoX.Value
            TaPagM("articolo").Value = nart

            TaPagM("importopagato").Value = Rs("importo").Value
            TaPagM("arrot").Value = 0
            TaPagM("saldo").Value = True

            TaPagM("nlscadenza").Value = Rs("nl").Value

            TaPagM("xxcfp").Value = ""
            TaPagM("xxconto").Value = ""
            TaPagM("ArticoloFattPagata").Value = Rs("articolo").Value

            TaPagM("posi").Value = posi
            TaPagM.Update()

            Dim RsScad As New Recordset
            ' Marks the schedule settled inside the open transaction; a rollback restores SALDO
            ' False, and the schedule shows in the grid again.
            RsScad.Open(db, "select * from SCADENZE where " & Ge.Cw("NL", "=", Rs("nl").Value))
            RsScad("SALDO").Value = True
            RsScad.Update()
            RsScad.Dispose()

            imptot = imptot + Rs("importo").Value

            If W = "" Then
                W = Rs("conto").Value
                K = Rs("cfp").Value
            End If
            ' Each schedule gets a credit line (impoavere) on the customer's account, with the
            ' chosen bank account as its counterpart.
            TaMovimenti.AddNew()
            TaMovimenti("anno").Value = AnnoX.Value
            TaMovimenti("articolo").Value = nart

            TaMovimenti("cfp").Value = Rs("cfp").Value
            TaMovimenti("conto").Value = Rs("conto").Value
            TaMovimenti("impodare").Value = 0

            TaMovimenti("impoavere").Value = Rs("importo").Value

            TaMovimenti("CFPControp").Value = "P"
            TaMovimenti("ContoControp").Value = ContoBanca.Value
            TaMovimenti("DiversiControp").Value = False

            Dim descrMov As String
            descrMov = "fat. " + db.RicTabN("Articoli", "Ndoc", "articolo", Rs("articolo").Value) + " del " + Ge.DtToString(db.RicTabN("Articoli", "Dtdoc", "articolo", Rs("articolo").Value)) + vbCrLf

            descrMov = descrMov & " Riba scad." & Ge.DtToString(Rs("DataScad").Value)
            TaMovimenti("Descrizione").Value = descrMov

            TaMovimenti("posi").Value = posi

            TaMovimenti.Update()

            Rs.MoveNext()
        Loop

        ' The "EF" closing record repeats the SIA, ABI, date and name of the opening record, then
        ' gives the count of schedules, the total and 15 zeros.
        testa_f = testa_f & vbCrLf
        testa_f = testa_f & " "
        testa_f = testa_f & "EF"
        testa_f = testa_f & creaspazisetroppocorta(db.RicTabN("BANCHE", "CODSIA", "COD", Banca.Value), 5)
        testa_f = testa_f & creaspazisetroppocorta(abicab, 5)
        testa_f = testa_f & data_creaz_file.ToString("dd''MM''yy")
        testa_f = testa_f & creaspazisetroppocorta(Ge.ReadINIfile(db, "DatiDitta", "PaRagSoc", ""), 26)

        testa_f = testa_f & inseriscizeriprimadelnumero(NumRiba, 7)
        ' The batch total is written in cents, padded with zeros to 15 digits.
        testa_f = testa_f & inseriscizeriprimadelnumero(imptot * 100, 15)
        testa_f = testa_f & inseriscizeriprimadelnumero(0, 15)
        ' The record count is 7 per schedule plus the IB and EF records; three schedules give
        ' 7*3+2 = 23, written as "0000023".
        testa_f = testa_f & inseriscizeriprimadelnumero(7 * NumRiba + 2, 7)

        testa_f = testa_f & creaspazisetroppocorta("", 24)
        Dim Numrecord As String
        Numrecord = inseriscizeriprimadelnumero(7 * NumRiba + 2, 7)
        testa_f = testa_f & "E"
        testa_f = testa_f & creaspazisetroppocorta("", 6)
        testa_f = testa_f & vbCrLf
        Rs.Dispose()
        ' The bank line takes the next position, 10*N+10. With one schedule posi is 20, so the
        ' bank line has a single counterpart (DiversiControp False); any larger batch marks the
        ' counterparts as multiple.
        posi = posi + 10

        TaMovimenti.AddNew()
        TaMovimenti("anno").Value = AnnoX.Value
        TaMovimenti("articolo").Value = nart

        TaMovimenti("cfp").Value = "P"
        TaMovimenti("conto").Value = ContoBanca.Value

        ' The debit on the bank account equals the sum of all the customer credits, so the entry
        ' balances.
        TaMovimenti("impodare").Value = imptot
        TaMovimenti("impoavere").Value = 0
        TaMovimenti("CFPControp").Value = K
        TaMovimenti("ContoControp").Value = W

        If posi = 20 Then
            TaMovimenti("DiversiControp").Value = False
        Else
            TaMovimenti("DiversiControp").Value = True
        End If

        TaMovimenti("posi").Value = posi
        TaMovimenti.Update()

        'contropartite automatiche
        CreaContropAutomaticheNuovo(TaMovimenti, True)

        'art correlato
        Dim CfpD As String
        Dim ContoD As String
        Dim CfpA As String
        Dim ContoA As String
        CfpD = ""
        ContoD = ""
        CfpA = ""
        ContoA = ""
        ' The four D/A variables are passed in empty, and whatever they hold afterwards is stored
        ' on the Articoli header.
        FunzioniComuni.DiversiX_Sql(nart, CfpD, ContoD, CfpA, ContoA, db)


        ' The header row is added after all its movement lines. The registration date doubles as
        ' the document date, and the causal code and description come from the form.
        TaArticoli.AddNew()
        TaArticoli("anno").Value = AnnoX.Value
        TaArticoli("articolo").Value = nart
        TaArticoli("riva").Value = ""
        TaArticoli("nprot").Value = nprot
        TaArticoli("est").Value = ""
        TaArticoli("Dt").Value = Dt.Value
        TaArticoli("DtDoc").Value = Dt.Value
        TaArticoli("causaleart").Value = Causale.Value
        TaArticoli("descrizione").Value = Descrizione.Value
        TaArticoli("ArtCorrelato").Value = 0
        TaArticoli("TipoArtCorrelato").Value = "RegPagA"
        TaArticoli("CfpD").Value = CfpD
        TaArticoli("ContoD").Value = ContoD
        TaArticoli("CfpA").Value = CfpA
        TaArticoli("ContoA").Value = ContoA

        TaArticoli.Update()

        TaMovimenti.Dispose()
        TaArticoli.Dispose()
        TaPagM.Dispose()

        FunzioniComuni.SettaNlDappertutto(db)


        ' Three outcomes follow. Refusing the report rolls everything back and writes no file.
        ' Viewing it and confirming commits, then writes the final file. Viewing it and declining
        ' rolls back, but still writes the file text to RibaNonDefinitivo.txt in the destination
        ' folder.
        If MsgBox("Visualizzare report", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Dim pathsapit As String
            pathsapit = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Personal)
            pathsapit = pathsapit + "\ReportRiba.txt"
            ' The report always goes to ReportRiba.txt in the user's Documents folder, replacing
            ' any earlier copy, and is then opened.
            File.WriteAllText(pathsapit, reportRiba)

            GeneralCls.GeneralCls.Execute(pathsapit)

            If MsgBox("Distinta riba definitiva?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                db.TransactionCommit()
                db.UnLockTabella("articoli")
                transazioneAperta = False

                Dim messaggiocreazionefile As String = ""
                ' This runs after the commit, so a failure writing the file is only shown in a
                ' message; the accounting entry stays saved, and the batch counter is not
                ' advanced.
                Try

                    Dim nomefile As String
                    ' The file name is the bank code followed by the batch number; bank B01 with
                    ' batch 7 gives B017.txt in the chosen folder.
                    nomefile = Cartella.Text + "\" + Banca.Value + ndistinta.ToString + ".txt"

                    File.WriteAllText(nomefile, testa_f)

                    If OptBonif.Checked Then
                        db.UpDtTabN("banche", "NUltDistBonif", ndistinta, "COD", Banca.Value)
                    Else
                        db.UpDtTabN("banche", "NUltDistRiba", ndistinta, "COD", Banca.Value)
                    End If

                    messaggiocreazionefile = "File riba creato con successo in" & vbCrLf & nomefile

                Catch ex As Exception

                    MsgBox(ex.Message)
                End Try

                Me.Cursor = Cursors.Default
                MsgBox("CREATA REGISTRAZIONE CONTABILE disposizione incasso RiBa" & vbLf & "N.Protocollo NI " & nprot.ToString & vbCrLf & vbCrLf & messaggiocreazionefile, MsgBoxStyle.Information)
                ' Refreshing clears the X flags; the schedules just settled have SALDO True and no
                ' longer match the grid filter.
                pRefresh.PerformClick()
            Else
                db.TransactionRollback()
                db.UnLockTabella("articoli")
                transazioneAperta = False

                Dim pathtemp As String
                pathtemp = Cartella.Text + "\" + "RibaNonDefinitivo" + ".txt"
                File.WriteAllText(pathtemp, testa_f)
                Me.Cursor = Cursors.Default

            End If
        Else
            db.TransactionRollback()
            db.UnLockTabella("articoli")
            transazioneAperta = False
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        Finally
            ' transazioneAperta is still True only if an exception left the transaction open; each
            ' normal path has already committed or rolled back and unlocked the table.
            If transazioneAperta Then
                db.TransactionRollback()
                db.UnLockTabella("articoli")
                Me.Cursor = Cursors.Default
            End If
        End Try

    End Sub
    Private Function X(ByVal StringaPrec As String, ByVal stringa As String) As String
        Return StringaPrec + stringa
    End Function
    ''' <summary>
    ''' Writes a number as a zero-padded digit string of Lun characters. With segno -1 it keeps one
    ''' character for a trailing sign. For example, -12345 with Lun 14 gives "0000000012345-", and a
    ''' positive value gets "+".
    ''' </summary>
    Private Function ZeriaSX1(ByVal Numero As Double, ByVal Lun As Integer, ByVal segno As Integer, ByVal Descr As String) As String
        Dim s As String
        ' Str puts a leading space before a non-negative number or a minus before a negative one;
        ' starting at character 2 drops that character, and Mid keeps at most 20 characters.
        s = Mid(Str(Numero), 2, 20)
        If segno = -1 Then
            Lun = Lun - 1
        End If

        ' Digits beyond the allowed width are reported in a message and cut from the right,
        ' keeping the leftmost Lun characters.
        If s.Length > Lun Then
            MsgBox("dato numerico " & Descr & " " & Str(Numero) & " più lungo di" & Str(Lun) & " verrà troncato")
            s = Mid(s, 1, Lun)
        End If
        If s.Length < Lun Then
            s = Ge.RiempieDiZeriSx(s, Lun)
        End If
        If segno = -1 Then
            If Numero < 0 Then
                s = s + "-"
            Else
                s = s + "+"
            End If
        End If
        Return s
    End Function

    ''' <summary>
    ''' Removes trailing spaces only and leaves leading ones; "AB  " gives "AB", and a string of
    ''' only spaces gives "".
    ''' </summary>
    Private Function togliespazi(ByVal stringa) As String
        Dim s As String
        Dim i As Integer
        s = stringa
        i = Len(stringa)
        Do Until i < 1
            If Mid(stringa, i, 1) <> " " Then
                Exit Do
            End If
            i = i - 1
        Loop
        s = Mid(stringa, 1, i)
        Return s
    End Function
    ''' <summary>
    ''' Trims trailing spaces, then fits the text to exactly Lun characters: longer text is cut
    ''' after a warning, and shorter text is padded with spaces on the right. Empty text raises a
    ''' "missing" message unless Segnalo is False; for example ("AB", 5) gives "AB   ".
    ''' </summary>
    Private Function SpaziaDX1(ByVal s As Object, ByVal Lun As Integer, ByVal Descr As String, Optional ByVal Segnalo As Boolean = True) As String
        Dim Tot As String
        Tot = togliespazi(s)

        If Len(Tot) > Lun Then
            MsgBox("dato : " & Descr & vbLf & Tot & vbLf & " più lungo di" & Str(Lun) & " verrà troncato")
            Tot = Mid(Tot, 1, Lun)
        End If
        If Len(Tot) = 0 Then
            If Segnalo Then MsgBox("dato : " & Descr & vbLf & Tot & vbLf & " mancante ")
            Tot = Mid(Tot, 1, Lun)
        End If
        If Len(Tot) < Lun Then
            Tot = Tot + Space(Lun - Len(Tot))
        End If
        Return Tot
    End Function
    ''' <summary>
    ''' Browsing starts at C:\. A chosen folder is shown and saved under the current mode's key;
    ''' cancelling, which returns "", leaves the folder as it was.
    ''' </summary>
    Private Sub Sfoglia_Click(sender As System.Object, e As System.EventArgs) Handles Sfoglia.Click
        Dim pathscelto As String = Ge.SfogliaCartelle("C:\", "")
        If pathscelto <> "" Then
            Cartella.Text = pathscelto
            If OptRiba.Checked Then
                Ge.WriteINIfile(db, "WinRiba", "CartellaRiba", Cartella.Text)
            End If
            If OptBonif.Checked Then
                Ge.WriteINIfile(db, "WinRiba", "CartellaBonif", Cartella.Text)
            End If
        End If
    End Sub
    Private Sub InfoLicN1_Load(sender As Object, e As EventArgs) Handles InfoLicN1.Load

    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs)
    End Sub
    ''' <summary>
    ''' Saves the causal code under the current mode's key in the WINRIBA section.
    ''' </summary>
    Private Sub Causale_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles Causale.Trovato
        If OptRiba.Checked Then
            Ge.WriteINIfile(db, "WINRIBA", "CausaleRiba", Causale.Value.ToString)

        End If
        If OptBonif.Checked Then
            Ge.WriteINIfile(db, "WINRIBA", "CausaleBonif", Causale.Value.ToString)

        End If

    End Sub
    ''' <summary>
    ''' Saves the bank account under the current mode's key in the WINRIBA section, so each mode
    ''' keeps its own account.
    ''' </summary>
    Private Sub ContoBanca_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles ContoBanca.Trovato
        If OptRiba.Checked Then
            Ge.WriteINIfile(db, "WINRIBA", "ContoBancaRiba", ContoBanca.Value.ToString)

        End If
        If OptBonif.Checked Then
            Ge.WriteINIfile(db, "WINRIBA", "ContoBancaBonif", ContoBanca.Value.ToString)
        End If
    End Sub

    Private Sub WinRiba_Shown(sender As Object, e As EventArgs) Handles Me.Shown

    End Sub
End Class
