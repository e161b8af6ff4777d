' A Windows form that lists a supplier's invoices carrying withholding tax for a chosen VAT
' register and year, lets the user mark those whose withholding has been paid, and prints a
' compensation certificate for them. Load opens the company database and presets the filters.
' PAggiorna_Click fills the grid from the temporary table TmpCertifRiten and swaps the filter
' frame for the selection frame. Grid clicks toggle a Selezionato mark in that table and recompute
' the withholding total, and ConfermaStampa_Click reads the marked rows back to build the report.
' The connection stays open for the form's lifetime and is closed on FormClosing.
Imports MdbSQL

Public Class CertifRiten
    Inherits System.Windows.Forms.Form
    Private Shared myLogger As Extensions.Logger = Utility.LOGGERINIT.myLogger
    Dim EN As New MdbSQL.Mengine
    Dim db As New Mdb
    Dim Ge As New GeneralCls.GeneralCls

    Dim TaArticoli As New Recordset("TaArticoli")
    Dim TaRigheMov As New Recordset("TaRigheMov")

    Private Sub CertifRiten_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        McHelp1.zCaption = "clicca qui per istruzioni su " & Me.Text

        ' The connection must be open before the next line and before any RicTabN lookup below,
        ' since all of them read through db.
        db.Open(EN, FunzioniComuni.DbDitta.StrConn,
                Start, Me, Nothing, False, False)
        ' Hands the open db to the form's lookup controls, so it has to follow Open.
        Ge.SettaDbSuTuttiGliRt(Me, db)

        ' Default year is the anni row whose predef flag equals -1.
        AnnoX.Value = db.RicTabN("anni", "anno", "predef", -1)
        GrigliaMov.Visible = False
        RIvaX.Value = "3"
        SoloRit.Value = Ge.ReadINIfile(db, "PagamRitenute", "SoloRit", "")
        SoloFattureSaldate.Value = True
        OptSoloRitenGiaPagata.Checked = True
        DtDoc.Value = Now
        ' Without the GDR licence the generic licence notice is shown. With GDR but no
        ' CertifCompensi a specific notice appears. Printing stays possible in both cases, but
        ' ConfermaStampa_Click then adds a facsimile row.
        If Not Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.GDR) Then
            FunzioniComuni.VisualizzInfoLicSeNonCeNessunaLicenza(InfoLicN1)
        ElseIf Not Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.CertifCompensi) Then
            InfoLicN1.zText = "Per utilizzare la Certificazione dei Compensi occorre"
            InfoLicN1.zText = InfoLicN1.zText & vbCrLf & "la licenza opzionale 'Certificazione dei Compensi'"
            InfoLicN1.Visible = True
        End If
        Start.Riduci_Click(Nothing, Nothing)
    End Sub
    Private Sub CertifRiten_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        db.mClose()
    End Sub

    Private Sub RIvaX_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles RIvaX.Trovato
        ' Registers of type 08 or 08A hold suspended-VAT invoices, so only a warning is shown and
        ' CFP is left unchanged. Any other type copies the register's cfp into CFP.
        Select Case CStr(db.RicTabN("REGISTRIIVA", "TIPO", "COD", RIvaX.Value))
            Case "08", "08A"
                FunzioniComuni.MsgBlu(RIvaX, "Registro " + RIvaX.Value + ": è un registro fittizio per le fatture in sospensione iva", Me, 0, 0)
            Case Else
                CFP.Value = db.RicTabN("registriIva", "cfp", "cod", RIvaX.Value)
        End Select
    End Sub
    Private Sub CFP_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles CFP.Trovato
        FunzioniComuni.CFPTrovato(CFP.Value, Conto, True)
    End Sub
    Private Sub Conto_zBinocolo() Handles Conto.zBinocolo
        FunzioniComuni.ContoZbinocolo(Conto, True)
    End Sub

    Private Sub CertifRiten_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        PAggiorna.Focus()
    End Sub

    Private Sub PAggiorna_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PAggiorna.Click
        ' Checks run in order: register, withholding type, then supplier. The first empty one gets
        ' a message beside its field, and the query is not run.
        If RIvaX.Value = "" Then
            FunzioniComuni.MsgBlu(RIvaX, "selezionare un registro iva", Me, 0, 0)
            Exit Sub
        End If

        If SoloRit.Value = "" Then
            FunzioniComuni.MsgBlu(SoloRit, "selezionare un tipo di ritenuta", Me, 0, 0)
            Exit Sub
        End If
        If Conto.Value = "" Then
            FunzioniComuni.MsgBlu(Conto, "non è stato selezionato un soggetto (fornitore)", Me, 0, 0)
            Exit Sub
        End If
        Cursor = Cursors.WaitCursor
        ' The shared helper fills GrigliaMov from TmpCertifRiten using every filter, including
        ' both payment option buttons. It returns False when no row qualifies.
        Dim RiturnAnyRowFromGrigliamov As Boolean =
            FunzioniComuni.RiempieGrigliaFattureConRitenuta(RIvaX.Value, AnnoX.Value, SoloRit.Value, AnchePagam.Value,
                                                            SoloFattureSaldate.Value, OptSoloRitenGiaPagata.Checked,
                                                            OptSoloRitenNONPagata.Checked, GrigliaMov,
                                                            CFP.Value, Conto.Value,
                                                             db)

        Cursor = Cursors.Default

        If Not RiturnAnyRowFromGrigliamov Then
            MsgBox("Non risultano fatture, in base ai criteri selezionati, delle quali ci sia da stampare la certificazione dei compensi", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' While rows are being selected, the filters are locked so the grid cannot drift from
        ' them. The total starts at 0 because nothing is marked yet.
        Frame1.Enabled = False
        Frame2.Enabled = True
        TotRitenute.Value = 0
    End Sub
    Private Sub Chiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chiudi.Click
        ' The always-false condition returns no rows, so the grid empties but keeps its column
        ' layout.
        GrigliaMov.ZRecordSource = "select * from TmpCertifRiten where 1=0 "
        GrigliaMov.McRefresh1(False)
        Frame1.Enabled = True
        Frame2.Enabled = False
        TotRitenute.Value = 0
    End Sub

    ''' <summary>
    ''' Toggles the clicked row's mark and then recomputes TotRitenute from every marked row, rather
    ''' than adjusting it by a difference.
    ''' </summary>
    Private Sub GrigliaMov_Trovato(ID As Long) Handles GrigliaMov.Trovato
        Dim Rs As New Recordset
        Rs.Open(db, "select * from TmpCertifRiten where " & Ge.Cw("id", "=", ID), False, "", Nothing, False, False, Nothing, 30)
        If Not Rs.NoMatch Then
            ' Rows whose withholding is not yet paid cannot be marked. The jump to esci skips the
            ' total, which stays correct because nothing changed.
            If Rs.Field("RitGiaVersata").Value = False Then
                MsgBox("Impssibile selezionare questa fattura: Ritenuta non ancora versata", MsgBoxStyle.Exclamation)
                Rs.Dispose()
                GoTo esci
            End If

            ' Selezionato holds either "" or "X". Each click flips it.
            If Rs.Field("Selezionato").Value = "" Then
                Rs.Field("Selezionato").Value = "X"
            Else
                Rs.Field("Selezionato").Value = ""
            End If
            Rs.Update()
        Else
            MsgBox("TmpCertifRiten: NON TROVO ID " & ID.ToString)
        End If

        Rs.Dispose()
        TotRitenute.Value = 0
        ' Example: marked rows with imprit 200 and 50 give a total of 250. Unmarking the 50 row
        ' gives 200 on the next click.
        Rs.Open(db, "select * from TmpCertifRiten where " & Ge.Cw("Selezionato", "=", "X"), False, "", Nothing, False, False, Nothing, 30)
        Do While Not Rs.NoMatch
            TotRitenute.Value += Rs.Field("imprit").Value
            Rs.MoveNext()
        Loop
        Rs.Dispose()
' Refreshing reloads the changed mark. Repositioning keeps the cursor on the clicked row.
esci:   GrigliaMov.McRefresh1(False)
        GrigliaMov.Posiziona(ID, "ID")
    End Sub

    Private Sub ConfermaStampa_Click(sender As Object, e As EventArgs) Handles ConfermaStampa.Click
        Dim TotImponibiliLORDI As Decimal, TotImponibiliNETTI As Decimal, TotIva As Decimal, lordoFinale As Decimal, TotNetti As Decimal, documento As String, logo As String

        ' A zero total is treated as nothing selected, so marked rows whose imprit values sum to 0
        ' also block printing.
        If TotRitenute.Value = 0 Then
            MsgBox("selezionare fatture", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' DefaultButton2 makes No the default, so pressing Enter cancels.
        If MsgBox("CONFERMA STAMPA CERTIFICAZIONE COMPENSI",
                  MsgBoxStyle.Question +
                  MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
            Exit Sub
        End If
        Cursor = Cursors.WaitCursor
        Dim mpu As New SelriTix.Mpu
        mpu.Apri(FunzioniComuni.DbDitta, "CertRiten", "Base", False, 1, "Certificazione dei compensi", 2, False, False)
        mpu.InizioSezione(1)

        ' Header image name comes from the invoice type with code "A". It is turned into a path at
        ' the end.
        Dim ImmgIntestazione As String = db.RicTabN("TIPIFATTURE", "ImmagineIntestazione", "COD", "A")

        mpu.StCampo("cfp", CFP.Value, "", False)
        mpu.StCampo("conto", Conto.Value, "", False)
        ' The recipient block is read from the anagrafiche row keyed by both CFP and Conto. Name
        ' lines and address each go on their own line, then postcode, town and province on one
        ' line, then the nation.
        Dim RagSoc As String = db.RicTabN("anagrafiche", "ragsoc1", "CFP", CFP.Value, "COD", Conto.Value)
        RagSoc &= vbCrLf & db.RicTabN("anagrafiche", "ragsoc2", "CFP", CFP.Value, "COD", Conto.Value)
        RagSoc &= vbCrLf & db.RicTabN("anagrafiche", "Indirizzo", "CFP", CFP.Value, "COD", Conto.Value)
        RagSoc &= vbCrLf & db.RicTabN("anagrafiche", "Cap", "CFP", CFP.Value, "COD", Conto.Value)
        RagSoc &= " " & db.RicTabN("anagrafiche", "Localita", "CFP", CFP.Value, "COD", Conto.Value)
        RagSoc &= " " & db.RicTabN("anagrafiche", "Prov", "CFP", CFP.Value, "COD", Conto.Value)
        RagSoc &= vbCrLf & db.RicTabN("anagrafiche", "Nazione", "CFP", CFP.Value, "COD", Conto.Value)

        mpu.StCampo("RagSoc", RagSoc, "", False)
        mpu.StCampo("anno", AnnoX.Value, "", False)
        mpu.StCampo("Piva", db.RicTabN("anagrafiche", "PIVA", "CFP", CFP.Value, "COD", Conto.Value), "", False)
        mpu.StCampo("CODFISC", db.RicTabN("anagrafiche", "CODFISC", "CFP", CFP.Value, "COD", Conto.Value), "", False)
        mpu.StCampo("DATANASCITA", db.RicTabN("anagrafiche", "DATANASCITA", "CFP", CFP.Value, "COD", Conto.Value), "", False)
        mpu.StCampo("LUOGONASCITA", db.RicTabN("anagrafiche", "LUOGONASCITA", "CFP", CFP.Value, "COD", Conto.Value), "", False)

        Dim t As New Recordset
        t.Open(db, "select * from TmpCertifRiten where " & Ge.Cw("Selezionato", "=", "X"), False, "", Nothing, False, False, Nothing, 30)

        ' One detail row per marked record. Printed VAT is iva plus ivaind, and the withholding is
        ' printed with its sign flipped.
        Do While Not t.NoMatch

            mpu.NuovaRiga()
            mpu.StCampo("EstremiPerCertif", t.Field("EstremiPerCertif").Value, "", False)
            mpu.StCampo("lordo", t.Field("lordo").Value, "", False)
            mpu.StCampo("imponibile", t.Field("imponibile").Value, "", False)
            mpu.StCampo("iva", t.Field("iva").Value + t.Field("ivaind").Value, "", False)
            mpu.StCampo("NoSogRit", t.Field("NoSogRit").Value, "", False)
            mpu.StCampo("TipoRit", t.Field("TipoRit").Value, "", False)
            mpu.StCampo("SogRit", t.Field("SogRit").Value, "", False)
            mpu.StCampo("imprit", t.Field("imprit").Value * -1, "", False)
            mpu.StCampo("dtpag", t.Field("dtpag").Value, "", False)
            mpu.StCampo("Netto", t.Field("netto").Value, "", False)
            ' The names differ from the contents: TotImponibiliNETTI sums NoSogRit, TotIva sums
            ' SogRit, and lordoFinale sums the flipped withholding. For example, imprit -120 and
            ' -80 give lordoFinale 200.
            TotImponibiliLORDI += t.Field("lordo").Value
            TotImponibiliNETTI += t.Field("NoSogRit").Value
            TotIva += t.Field("SogRit").Value
            lordoFinale += t.Field("imprit").Value * -1
            TotNetti += t.Field("netto").Value

            mpu.FineRiga()
            t.MoveNext()
        Loop
        t.Dispose()
        ' Without the CertifCompensi licence an extra row carrying a facsimile notice is added
        ' before the totals.
        If Not Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.CertifCompensi) Then
            mpu.NuovaRiga()
            RagSoc = "Documento FACSIMILE" & vbCrLf
            RagSoc &= "per eliminare questa scritta occorre la licenza 'Certificazione dei compensi' opzionale di TalreDor" & vbCrLf & "puoi contattare supporto@software.example"
            mpu.StCampo("facsimile", RagSoc, "", False)
            mpu.FineRiga()
        End If

        ' The totals row reuses the detail columns, with the leading spaces indenting its label.
        ' The iva and imponibile columns have no total.
        mpu.NuovaRiga()
        mpu.StCampo("EstremiPerCertif", "          Totali", "", False)
        mpu.StCampo("lordo", TotImponibiliLORDI, "", False)
        mpu.StCampo("NoSogRit", TotImponibiliNETTI, "", False)
        mpu.StCampo("SogRit", TotIva, "", False)
        mpu.StCampo("imprit", lordoFinale, "", False)
        mpu.StCampo("Netto", TotNetti, "", False)
        mpu.FineRiga()

        ' The withholding is described as its code followed by the RITENUTE description.
        mpu.StCampo("DESCRRIT", SoloRit.Value & " " & db.RicTabN("RITENUTE", "DESCRIZIONE", "COD", SoloRit.Value), "", False)
        mpu.StCampo("DtDoc", DtDoc.Value, "", False)
        ' The issuing company block comes from the DatiDitta section of the INI settings: company
        ' data, then VAT number and tax code.
        documento = Ge.ReadINIfile(db, "DatiDitta", "DatiDitta", "")
        documento &= vbCrLf & "P.IVA " & Ge.ReadINIfile(db, "DatiDitta", "piva", "")
        documento &= "  cod.fisc." & Ge.ReadINIfile(db, "DatiDitta", "codfisc", "")
        mpu.StCampo("soggettoerogante", documento, "", False)
        mpu.FineSezione()
        ' The logo path is the current company folder plus the image name. It stays empty when the
        ' invoice type has no image.
        If ImmgIntestazione <> "" Then
            logo = FunzioniComuni.DbDitta.DirDittaCorrente & "\" & ImmgIntestazione
        Else
            logo = ""
        End If
        mpu.FineStampa(False, "ImmagineIntestazione", logo)
        Cursor = Cursors.Default

    End Sub
    Private Sub AnnoX_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles AnnoX.Trovato

    End Sub

    Private Sub InfoLicN1_Load(sender As Object, e As EventArgs) Handles InfoLicN1.Load

    End Sub
End Class
