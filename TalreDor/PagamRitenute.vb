' Lets the user pick invoices with withholding tax from a VAT register and year, then posts one
' accounting entry that pays the selected withholdings from a bank account. PAggiorna_Click fills
' the temporary table TmpCertifRiten shown in GrigliaMov. Clicking a grid row toggles its
' Selezionato mark and recomputes TotRitenute. PConferma_Click reads the marked rows, reverses
' their type-3 movement lines into a new entry balanced by one bank line, stamps the source lines
' with the new entry number and writes the Articoli header, all inside one transaction. Frame1
' holds the search criteria and Frame2 the selection, and the handlers switch between them.
Imports Microsoft.VisualBasic
Imports System.Data.SqlClient

Imports MdbSQL
Imports Extensions
Imports Utility


Public Class PagamRitenute
    Dim EN As New Mengine
    Dim db As New Mdb
    Dim Ge As New GeneralCls.GeneralCls
    Dim TaArticoli As New Recordset("TaArticoli")
    Dim TaRigheMov As New Recordset("TaRigheMov")
    Dim DataR As Date


    Private Shared myLogger As Logger = LOGGERINIT.myLogger

    ''' <summary>
    ''' Sets up the form before first use: picks the year row whose predef is -1, defaults the
    ''' register to 3, and restores the bank account, causal and SoloRit filter saved under the
    ''' PagamRitenute settings section.
    ''' </summary>
    Private Sub PagamRitenute_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        McHelp1.zCaption = "clicca qui per istruzioni su " & Me.Text
        db.Open(EN, DbDitta.StrConn, Start, Me)
        Ge.SettaDbSuTuttiGliRt(Me, db)
        AnnoX.Value = db.RicTabN("anni", "anno", New Object() {"predef", -1})
        GrigliaMov.Visible = False
        RIvaX.Value = "3"
        ContoBancaPagamRitenute.Value = Ge.ReadINIfile(db, "PagamRitenute", "Banca", "")
        CausalePagamRitenute.Value = Ge.ReadINIfile(db, "PagamRitenute", "Causale", "")
        SoloRit.Value = Ge.ReadINIfile(db, "PagamRitenute", "SoloRit", "")
        SoloFattureSaldate.Value = True
        OptSoloRitenNONPagata.Checked = True
        Start.Riduci_Click(Nothing, Nothing)
    End Sub

    Private Sub PagamRitenute_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        db.mClose()
    End Sub

    Private Sub AnnoX_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles AnnoX.Trovato
        Dt.Value = SettaDatarInAnnox_Trovato(AnnoX.Value)
    End Sub

    ''' <summary>
    ''' Registers of type 08 or 08A are refused with a message and CFP is left unchanged; any other
    ''' register copies its cfp into CFP, whose own handler then runs CFPTrovato on Conto.
    ''' </summary>
    Private Sub RIvaX_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles RIvaX.Trovato
        Dim Tip As String
        Tip = db.RicTabN("REGISTRIIVA", "TIPO", New Object() {"COD", RIvaX.Value})
        If Tip = "08" Or Tip = "08A" Then
            MsgBlu(RIvaX, "Registro " + RIvaX.Value + ": è un registro fittizio per le fatture in sospensione iva", Me, 0, 0)
            Exit Sub
        End If
        CFP.Value = db.RicTabN("registriIva", "cfp", New Object() {"cod", RIvaX.Value})
    End Sub

    Private Sub CFP_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles CFP.Trovato
        CFPTrovato(CFP.Value, Conto, True)
    End Sub

    Private Sub Conto_zBinocolo() Handles Conto.zBinocolo
        ContoZbinocolo(Conto, True)
    End Sub

    Private Sub PagamRitenute_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        PAggiorna.Focus()
    End Sub

    ''' <summary>
    ''' A register is required before searching. On success the criteria frame is locked and the
    ''' selection frame enabled, and the total restarts at zero because nothing is marked yet.
    ''' </summary>
    Private Sub PAggiorna_Click(sender As Object, e As EventArgs) Handles PAggiorna.Click
        Dim Ris As Boolean
        If RIvaX.Value = "" Then
            MsgBlu(RIvaX, "selezionare un registro iva", Me, 0, 0)
            Exit Sub
        End If
        Cursor = Cursors.WaitCursor
        Ris = RiempieGrigliaFattureConRitenuta(RIvaX.Value, AnnoX.Value, SoloRit.Value, AnchePagam.Value, SoloFattureSaldate.Value, _
                OptSoloRitenGiaPagata.Checked, OptSoloRitenNONPagata.Checked, GrigliaMov, CFP.Value, Conto.Value, db)
        Cursor = Cursors.Default
        If Ris = False Then
            MsgBox("Non risultano fatture, in base ai criteri selezionati, delle quali ci sia da pagare la ritenuta", MsgBoxStyle.Information)
            Exit Sub
        End If
        Frame1.Enabled = False
        Frame2.Enabled = True
        TotRitenute.Value = 0
    End Sub

    ''' <summary>
    ''' The query with 1=0 returns no rows, so the grid is emptied while keeping its columns, and
    ''' the form goes back to the criteria frame.
    ''' </summary>
    Private Sub Chiudi_Click(sender As Object, e As EventArgs) Handles Chiudi.Click
        GrigliaMov.ZRecordSource = "select * from TmpCertifRiten where 1=0 "
        GrigliaMov.McRefresh1()
        Frame1.Enabled = True
        Frame2.Enabled = False
        TotRitenute.Value = 0
    End Sub

    ''' <summary>
    ''' Toggles the Selezionato mark between "X" and empty on the clicked TmpCertifRiten row; rows
    ''' flagged RitGiaVersata cannot be marked.
    ''' </summary>
    Private Sub GrigliaMov_Trovato(ID As Long) Handles GrigliaMov.Trovato
        Dim Tr As New Recordset
        Tr.Open(db, "select * from TmpCertifRiten where " & Ge.Cw("id", "=", ID))
        If Tr.NoMatch = False Then
            If Tr("RitGiaVersata").Value = True Then
                MsgBox("Impssibile selezionare questa fattura: Ritenuta già versata", MsgBoxStyle.Exclamation)
                Tr.Dispose()
                Exit Sub
            End If
            If Tr("Selezionato").Value = "" Then
                Tr("Selezionato").Value = "X"
            Else
                Tr("Selezionato").Value = ""
            End If
            Tr.Update()
        Else
            MsgBox("TmpCertifRiten: NON TROVO ID " + ID.ToString)
        End If
        ' The total is rebuilt from every marked row rather than adjusted by the clicked row, so
        ' it always matches the table; PConferma_Click relies on it being nonzero.
        Tr.Dispose()
        TotRitenute.Value = 0
        Tr.Open(db, "select * from TmpCertifRiten where " & Ge.Cw("Selezionato", "=", "X"))
        Do Until Tr.NoMatch
            TotRitenute.Value = TotRitenute.Value + Tr("imprit").Value
            Tr.MoveNext()
        Loop
        Tr.Dispose()
        ' The grid is refreshed to show the new mark, then repositioned on the same ID so the user
        ' keeps their place.
        GrigliaMov.McRefresh1()
        GrigliaMov.Posiziona(ID, "ID")
    End Sub

    Private Sub ContoBancaPagamRitenute_zBinocolo() Handles ContoBancaPagamRitenute.zBinocolo
        ContoZbinocolo(ContoBancaPagamRitenute, True)
    End Sub

    Private Sub ContoBancaPagamRitenute_zTrePtPremuto() Handles ContoBancaPagamRitenute.zTrePtPremuto
        ApreAnagrafiche("P", ContoBancaPagamRitenute.Value, MdiParent)
    End Sub

    Private Sub CausalePagamRitenute_zTrePtPremuto() Handles CausalePagamRitenute.zTrePtPremuto
        ApreCausaliArt(CausalePagamRitenute.Value, MdiParent)
    End Sub

    ''' <summary>
    ''' Creates the payment entry. Checks run in this order: the bank account exists, the causal
    ''' exists, at least one withholding is selected, the user confirms, the journal check for the
    ''' date passes, and the registration checks pass. Any failure exits before anything is written.
    ''' </summary>
    Private Sub PConferma_Click(sender As Object, e As EventArgs) Handles PConferma.Click
        Dim A, CfpConto As String
        Dim TT As Recordset, Art, NProt As Long, I As Integer
        Dim Conto As String
        Dim S As String
        If EsisteConto("P", ContoBancaPagamRitenute, db, Me, 0, 0, False) = False Then
            MsgBlu(ContoBancaPagamRitenute, " inserire conto banca)", Me, 0, 0)
            Exit Sub
        End If
        If Not db.Esiste("causaliart", New Object() {"COD", CausalePagamRitenute.Value}) Then
            MsgBox("inserire causale", MsgBoxStyle.Information)
            Exit Sub
        End If
        If TotRitenute.Value = 0 Then
            MsgBox("selezionare fatture", MsgBoxStyle.Information)
            Exit Sub
        End If
        S = "CONFERMA CREAZIONE REGISTRAZIONE CONTABILE:" + vbLf + "VERSAMENTO RITENUTE"
        If MsgBox(S, MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        If GiaStampSuGiornale(Dt.Value, AnnoX.Value, False, Me.Text, db) = True Then Exit Sub
        If ControlliAllaConfermaDelleRegistrazioniN(False, Dt, Dt, AnnoX.Value, CausalePagamRitenute, db, Me, 0, 0) = False Then Exit Sub
        Cursor = Cursors.WaitCursor
        ' The articoli lock is taken before the last Articolo number is read and released only in
        ' Finally, so numbering Art as last+1 and inserting the header happen while it is held.
        db.LockTabella("articoli")

        db.TransactionBegin()
        Dim TT1 As New Recordset
        Dim TA As New Recordset
        Dim TTC As New Recordset
        Try
        TT1.Open(db, "select * from movimenti where 1=0")
        TA.Open(db, "Select * from Articoli where 1=0", True)
        ' Example: if the highest existing Articolo is 500, the new entry becomes 501, and every
        ' movement line written below carries 501.
        Art = db.UltimoValore("Articoli", "Articolo", New Object() {})
        Art = Art + 1

        NProt = AssegnaNProt(AnnoX.Value, "", "", db)

        Dim SumImpoVersata As Decimal = 0

        Dim CFP1 As String = ""
        Dim CONTO1 As String = ""
        ' Each marked invoice contributes its movement lines with tiporiga 3 and artpagrit 0,
        ' optionally filtered on rit. Lines already paid carry a nonzero artpagrit, so they are
        ' never picked up twice.
        TTC.Open(db, "select * from TmpCertifRiten where " + Ge.Cw("Selezionato", "=", "X"))
        Do Until TTC.NoMatch
            S = "select * from movimenti where " + Ge.Cw("articolo", "=", TTC("nreg").Value)
            S = S + " and " + Ge.Cw("tiporiga", "=", 3)
            S = S + " and " + Ge.Cw("artpagrit", "=", 0)
            If SoloRit.Value <> "" Then S = S + " and " & Ge.Cw("rit", "=", SoloRit.Value)
            S = S + " ORDER BY POSI"
            TT = New Recordset
            TT.Open(db, S)
            Do Until TT.NoMatch
                ' Each line is copied with dare and avere swapped so it reverses the original.
                ' SumImpoVersata collects avere minus dare as the amount the bank line must
                ' credit: lines of 100 and 50 in avere become 100 and 50 in dare, with the bank
                ' crediting 150.
                SumImpoVersata = SumImpoVersata + TT("impoAvere").Value - TT("impoDare").Value
                ' The first copied line's account is kept as the bank line's counterpart.
                If CONTO1 = "" Then
                    CONTO1 = TT("conto").Value
                    CFP1 = TT("cfp").Value
                End If
                I = I + 10
                TT1.AddNew()
                TT1("anno").Value = AnnoX.Value
                TT1("articolo").Value = Art
                TT1("cfp").Value = TT("cfp").Value
                TT1("conto").Value = TT("conto").Value
                TT1("impodare").Value = TT("impoAvere").Value
                TT1("impoavere").Value = TT("impoDare").Value
                TT1("CFPControp").Value = "P"
                TT1("ContoControp").Value = ContoBancaPagamRitenute.Value
                TT1("DiversiControp").Value = False
                ' The description reads as "fat. <Ndoc> del <DtDoc>", a line break, then the
                ' invoice account's ragsoc1, or descrizione1 when the account type is P.
                A = "fat. " + db.RicTabN("Articoli", "Ndoc", New Object() {"articolo", TTC("nreg").Value})
                A = A + " del " + Ge.DtToString(CDate(db.RicTabN("Articoli", "Dtdoc", New Object() {"articolo", TTC("nreg").Value})))
                A = A + vbCrLf
                CfpConto = db.RicTabN("Articoli", "cfp", New Object() {"articolo", TTC("nreg").Value})
                Conto = db.RicTabN("Articoli", "conto", New Object() {"articolo", TTC("nreg").Value})
                If CfpConto <> "P" Then
                    A = A + " " + db.RicTabN("anagrafiche", "ragsoc1", New Object() {"cfp", CfpConto, "cod", Conto})
                Else
                    A = A + " " + db.RicTabN("anagrafiche", "descrizione1", New Object() {"cfp", CfpConto, "cod", Conto})
                End If
                TT1("Descrizione").Value = A
                TT1("posi").Value = I
                TT1.Update()

                ' Links the source line to the new entry and position, which also excludes it from
                ' later payments through the artpagrit = 0 filter.
                TT("ArtPagRit").Value = Art
                TT("PosiPagRit").Value = I
                TT.Update()
                TT.MoveNext()
            Loop
            TT.Dispose()
            TTC.MoveNext()
        Loop
        TTC.Dispose()

        I = I + 10
        TT1.AddNew()
        TT1("anno").Value = AnnoX.Value
        TT1("articolo").Value = Art
        TT1("cfp").Value = "P"
        TT1("conto").Value = ContoBancaPagamRitenute.Value
        TT1("impodare").Value = 0
        TT1("impoavere").Value = SumImpoVersata
        TT1("CFPControp").Value = CFP1
        TT1("ContoControp").Value = CONTO1
        If I = 20 Then
            TT1("DiversiControp").Value = False
        Else
            TT1("DiversiControp").Value = True
        End If
        TT1("posi").Value = I
        TT1.Update()
        CreaContropAutomaticheNuovo(TT1, True)

        Dim CfpD As String = ""
        Dim ContoD As String = ""
        Dim CfpA As String = ""
        Dim ContoA As String = ""
        ' Called only after all movement lines for Art are written; the four strings it fills
        ' become the header's CfpD, ContoD, CfpA and ContoA.
        DiversiX_Sql(Art, CfpD, ContoD, CfpA, ContoA, db)

        ' Writes the Articoli header for the new entry, dated Dt with no VAT register, the
        ' assigned protocol number and TipoArtCorrelato "PagRiten".
        TA.AddNew()
        TA("anno").Value = AnnoX.Value
        TA("articolo").Value = Art
        TA("riva").Value = ""
        TA("nprot").Value = NProt
        TA("est").Value = ""
        TA("Dt").Value = Dt.Value
        TA("DtDoc").Value = Dt.Value
        TA("causaleart").Value = CausalePagamRitenute.Value
        TA("descrizione").Value = Descrizione.Value
        TA("ArtCorrelato").Value = 0
        TA("TipoArtCorrelato").Value = "PagRiten"
        TA("CfpD").Value = CfpD
        TA("ContoD").Value = ContoD
        TA("CfpA").Value = CfpA
        TA("ContoA").Value = ContoA
        TA.Update()

        TT1.Dispose()
        TA.Dispose()

        db.TransactionCommit()
        Catch ex As Exception
            ' Any failure undoes every insert and stamp made in the transaction, then rethrows so
            ' the success message and grid reset below are skipped.
            db.TransactionRollback()
            ' Only recordsets still open are disposed; Dispose fails on one closed or never opened.
            If TT IsNot Nothing AndAlso TT.Name <> "" Then TT.Dispose()
            If TTC.Name <> "" Then TTC.Dispose()
            If TT1.Name <> "" Then TT1.Dispose()
            If TA.Name <> "" Then TA.Dispose()
            Throw
        Finally
            db.UnLockTabella("articoli")
            Cursor = Cursors.Default
        End Try
        ' Reached only after a commit. The grid is emptied and the form returns to the criteria
        ' frame, as in Chiudi_Click.
        MsgBox("CREATA REGISTRAZIONE CONTABILE PAGAMENTO RITENUTE" & vbLf & "N.Protocollo NI " & NProt.ToString, MsgBoxStyle.Information)
        GrigliaMov.ZRecordSource = "select * from TmpCertifRiten where 1=0 "
        GrigliaMov.McRefresh1()
        Frame1.Enabled = True
        Frame2.Enabled = False
        TotRitenute.Value = 0
    End Sub



End Class
