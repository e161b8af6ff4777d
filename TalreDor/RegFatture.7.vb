' Handles duplicating an existing document into the one being entered, the document-count limit
' check tied to license type, and opening a stored registration for editing. Duplication first
' validates the selection, then calls SegnalaOltre10Documenti, which may stop it. It then resets
' the form through the New button and copies header fields from the "articoli" and FATTURE records
' of the source. Finally it appends each FATTURE_R row to TaRigheCorpo and refreshes the grid.
' Opening checks the record lock and then hands the keys to SettaDati.
Imports BrariZa.Griglia
Imports GeneralCls.GeneralCls

Partial Public Class RegFatture
    Inherits System.Windows.Forms.Form

    Private Sub pDuplica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
Handles pDuplica.Click
        ' A protocol number of 0 means no source document has been chosen, so nothing is copied.
        If NprotDupl.Value = 0 Then
            MsgBox("Selezionare un n.protocollo da duplicare", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        ' The count limit is checked before anything on the form is changed, so a blocked
        ' duplication leaves the current entry untouched.
        If SegnalaOltre10Documenti() Then Exit Sub
        Dim Errore As String = ""
        ' Mismatches in document typology or VAT register only build a warning text; the
        ' duplication still goes on after the message.
        If db.RicTabN("TIPIFATTURE", "TipoLogiaDoc", "COD", TipoDocDupl.Value) <> TipoLogiaDoc Then
            Errore = "- Il tipo documento " + TipoDocDupl.Value + " non è della medesima tipologia del tipo documento " + TipoDocX.Value
        End If
        Dim RivaDocX As String = db.RicTabN("TIPIFATTURE", "Riva", "COD", TipoDocX.Value)
        Dim RivaDupl As String = db.RicTabN("TIPIFATTURE", "Riva", "COD", TipoDocDupl.Value)
        If RivaDupl <> RivaDocX Then
            If RivaDupl = "" Then
                Errore = Errore + vbCrLf + "- Il tipo documento " + TipoDocDupl.Value + " non è collegato ad un registro iva"
            Else
                Errore = Errore + vbCrLf + "Il tipo documento " + TipoDocDupl.Value + " è collegato al registro iva " + RivaDupl
            End If
            If RivaDocX = "" Then
                Errore = Errore + vbCrLf + "invece il tipo documento " + TipoDocX.Value + " non è collegato ad un registro iva"
            Else
                Errore = Errore + vbCrLf + "invece tipo documento " + TipoDocX.Value + " è collegato al registro iva " + RivaDocX
            End If
        End If
        If Errore <> "" Then
            Errore += (vbCrLf & vbCrLf & "la duplicazione è consentita, ma, è opportuno controllare attentamente i dati trasportati da un tipo documento all'altro")
            Errore += (vbCrLf & vbCrLf & "Ad esempio bisogna controllare attentamente se si duplica un documento di carico su uno di scarico, o duplicando un documento in arrivo da fornitore su uno destinato a cliente, ")
            Errore += (vbCrLf & vbCrLf & "una proforma si duplica in fattura, ecc.")
            MsgBox(Errore, MsgBoxStyle.Exclamation, Nothing)
        End If

        ' Clicking New resets the form to an empty new document before the source values are
        ' written over it, so it must come before the field copies below.
        PNuovo.PerformClick()
        '--------------------------------------------------------
        'carica la testata
        '--------------------------------------------------------
        Dim TaArticoli As New MdbSQL.Recordset
        ' Both header recordsets use the source's "Articolo" key: "articoli" supplies the
        ' accounting fields (CFP, conto, Pagamento, NotaVar, Ndoc, dtdoc), and FATTURE supplies
        ' the addressee, payment, transport and public-administration fields.
        TaArticoli.Open(db, "Select * from articoli where " & Ge.Cw("Articolo", "=", ArticoloDupl.Value), True)
        Dim TaFatture As New MdbSQL.Recordset
        TaFatture.Open(db, "Select * from FATTURE where " & Ge.Cw("Articolo", "=", ArticoloDupl.Value), True)
        CFPInte.Value = TaArticoli("CFP").Value
        ContoInte.Value = TaArticoli("conto").Value
        RagSocA.Value = TaFatture("RagSocA").Value
        CodDest.Value = TaFatture("CodDest").Value
        RagSocB.Value = TaFatture("RagSocB").Value

        Pagamento.Value = TaArticoli("Pagamento").Value
        StScadPag.Value = TaFatture("StScadPag").Value
        DescrPagamento.Value = TaFatture("DescrPagamento").Value
        Iban.Value = TaFatture("Iban").Value
        Banca.Value = TaFatture("banca").Value
        Agente.Value = TaFatture("Agente").Value
        ' The note and the causale are copied only when both document types share the same VAT
        ' register, because they belong to that register's context.
        If RivaDupl = RivaDocX Then
            NotaVar.Value = TaArticoli("NotaVar").Value
            CausaleArt.Value = TaArticoli("CausaleArt").Value
        End If
        Descrizione.Value = TaArticoli("Descrizione").Value
        ep.Value = TaArticoli("ep").Value
        ' These status fields are cleared instead of copied, so the new document starts without
        ' the source's values for them.
        Quadro.Value = ""
        StatoXml.Value = ""
        InvioManuale.Value = False
        NomeFileXml.Value = ""
        IdDocumentoFatColl.Value = TaFatture("IdDocumentoFatColl").Value
        ChiaveRic.Value = TaFatture("ChiaveRic").Value

        Attenz.Value = TaFatture("Attenz").Value
        RifCli.Value = TaFatture("RifCli").Value
        Varie1.Value = TaFatture("Varie1").Value
        Varie2.Value = TaFatture("Varie2").Value
        Varie3.Value = TaFatture("Varie3").Value
        Varie4.Value = TaFatture("Varie4").Value

        ' Unless the target type has this flag set, Varie5 records where the copy came from. For
        ' example, type "FT" becomes "da FT <description> <Ndoc> del <date>". The tab caption
        ' below reuses whatever Varie5 holds.
        If db.RicTabN("TIPIFATTURE", "NonInseriscoEstremiDuplicazInVarie5", "cod", TipoDocX.Value) = False Then
            Varie5.Value = "da " + TipoDocDupl.Value + " " + db.RicTabN("Tipifatture", "descrizione", "cod", TipoDocDupl.Value) + " "
            Varie5.Value = Varie5.Value + TaArticoli("Ndoc").Value + " del " + Ge.DtToString(TaArticoli("dtdoc").Value)
        End If
        TabInserimentoDati.zText = "Duplicazione " + Varie5.Value

        PaOrdine.Value = TaFatture("PaOrdine").Value
        PaDataOrdine.Value = TaFatture("PaDataOrdine").Value
        PaCup.Value = TaFatture("PaCup").Value
        PaCig.Value = TaFatture("PaCig").Value
        PaCommessa.Value = TaFatture("PaCommessa").Value
        CauTrasp.Value = TaFatture("CauTrasp").Value
        DescrCauTrasp.Value = TaFatture("DescrCauTrasp").Value
        Trasporto.Value = TaFatture("Trasporto").Value
        Porto.Value = TaFatture("Porto").Value
        Vettore.Value = TaFatture("Vettore").Value
        DescrVettore.Value = TaFatture("DescrVettore").Value
        Aspetto.Value = TaFatture("Aspetto").Value
        DescrAspetto.Value = TaFatture("DescrAspetto").Value
        DataOraInizio.Value = TaFatture("DataOraInizio").Value
        StDataOra.Value = TaFatture("StDataOra").Value
        Colli.Value = TaFatture("Colli").Value
        Peso.Value = TaFatture("Peso").Value
        TaArticoli.Dispose()
        TaFatture.Dispose()
        '---
        'duplica il corpo della fattura
        '---
        Dim TaPre As New MdbSQL.Recordset
        ' Source rows are read in "posi" order, and "posi" is copied as well, so the new body
        ' keeps the original line sequence.
        TaPre.Open(db, "Select * from FATTURE_R  where " & Ge.Cw("articolo", "=", ArticoloDupl.Value) & " order by posi", False)
        Do Until TaPre.NoMatch
            TaRigheCorpo.AddNew()
            TaRigheCorpo("CodiceRiga").Value = TaPre("CodiceRiga").Value
            TaRigheCorpo("CodPrCli").Value = TaPre("CodPrCli").Value
            TaRigheCorpo("Descrizione").Value = TaPre("Descrizione").Value
            TaRigheCorpo("UM").Value = TaPre("UM").Value
            TaRigheCorpo("Quantita").Value = TaPre("Quantita").Value
            TaRigheCorpo("VarieUmx").Value = TaPre("VarieUmx").Value
            TaRigheCorpo("Prezzo").Value = TaPre("Prezzo").Value
            TaRigheCorpo("sc1").Value = TaPre("sc1").Value
            TaRigheCorpo("sc2").Value = TaPre("sc2").Value
            TaRigheCorpo("sc3").Value = TaPre("sc3").Value
            TaRigheCorpo("UMX").Value = TaPre("UMX").Value
            TaRigheCorpo("QUANTITAUMX").Value = TaPre("QUANTITAUMX").Value
            TaRigheCorpo("CONVUMX").Value = TaPre("CONVUMX").Value
            TaRigheCorpo("PESOUMX").Value = TaPre("PESOUMX").Value
            TaRigheCorpo("VARIEUMX").Value = TaPre("VARIEUMX").Value
            TaRigheCorpo("Importo").Value = TaPre("Importo").Value
            Dim CodIva As String = TaPre("CodIva").Value
            Dim Conto As String = TaPre("conto").Value
            Dim cfp As String = TaPre("cfp").Value
            ' When the VAT registers differ, blank VAT codes and accounts on a source row are
            ' filled from the defaults of the current register RIvaX. The cfp and the conto are
            ' replaced together only when the conto is blank. Values that are already filled are
            ' kept even across registers.
            If RivaDupl <> RivaDocX Then
                If CodIva = "" Then
                    CodIva = db.RicTabN("registriIva", "CODIVAFATTURE", "cod", RIvaX.Value)
                End If
                If Conto = "" Then
                    cfp = db.RicTabN("registriIva", "cfpfatture", "cod", RIvaX.Value)
                    Conto = db.RicTabN("registriIva", "contropfatture", "cod", RIvaX.Value)
                End If
            End If
            TaRigheCorpo("CodIva").Value = CodIva
            TaRigheCorpo("cfp").Value = cfp
            TaRigheCorpo("conto").Value = Conto
            TaRigheCorpo("Escludo").Value = TaPre("Escludo").Value
            TaRigheCorpo("SolaIva").Value = TaPre("SolaIva").Value
            TaRigheCorpo("Provv").Value = TaPre("Provv").Value
            TaRigheCorpo("RitA").Value = TaPre("RitA").Value
            TaRigheCorpo("RitB").Value = TaPre("RitB").Value
            TaRigheCorpo("ImpRitA").Value = TaPre("ImpRitA").Value
            TaRigheCorpo("ImpRitB").Value = TaPre("ImpRitB").Value
            TaRigheCorpo("ContoRitA").Value = TaPre("ContoRitA").Value
            TaRigheCorpo("ContoRitB").Value = TaPre("ContoRitB").Value
            TaRigheCorpo("ImportoSc").Value = TaPre("ImportoSc").Value
            TaRigheCorpo("posi").Value = TaPre("posi").Value
            TaRigheCorpo("CdC").Value = TaPre("CdC").Value
            TaRigheCorpo("CassaPrev").Value = TaPre("CassaPrev").Value
            ' Lot number and expiry are carried over only when the lot panel is shown for this
            ' document type.
            If PanelLotto.Visible Then
                TaRigheCorpo("lotto").Value = TaPre("lotto").Value
                TaRigheCorpo("DtScad").Value = TaPre("DtScad").Value
            End If
            ' Document type, CS and Mag come from the document being entered, not from the source,
            ' so stock movement follows the target type.
            TaRigheCorpo("tipodoc").Value = TipoDocX.Value
            TaRigheCorpo("CS").Value = CS
            TaRigheCorpo("Mag").Value = Mag
            ' The order, DDT and lot-unload link fields are zeroed on every row before Update, so
            ' a copied row is not tied to the source's orders, delivery notes or lots.
            ArtOrdFat.Value = 0
            NLOrdFat.Value = 0
            SaldoOrd.Value = False
            NLDdtFat.Value = 0
            ArtDdtFat.Value = 0
            SaldoDdt.Value = False
            ArtlottoScar.Value = 0
            NLlottoScar.Value = 0

            TaRigheCorpo.Update()
            TaPre.MoveNext()
        Loop

        TaPre.Dispose()
        ' The grid is refreshed once, after all rows are appended.
        GrigliaRigheCorpo.McRefresh1()
    End Sub
    ''' <summary>
    ''' Returns True only when the count of documents already stored for TipoDocX has reached the
    ''' limit, which blocks new entry. It returns False as soon as the license tier required by the
    ''' document's category is valid. In the near-limit and below-limit cases it also ends up False:
    ''' the near-limit branch returns it explicitly, and the last branch falls through to the
    ''' default value of a Boolean function.
    ''' </summary>
    Function SegnalaOltre10Documenti() As Boolean
        'settare a true segnala e false non segnala
        Dim StTipo As String
        Dim Ta As New MdbSQL.Recordset
        Dim MaxNumDoc As Integer = 10
        ' The base limit is 10, or 8 when Ge.DaNoi is set. It can become 20 further down for one
        ' specific company name.
        If Ge.DaNoi Then MaxNumDoc = 8
        Dim NomeLicenza As String = ""
        ' Categories: no stock movement and not an order or offer requires STANDARD; any stock
        ' movement (CS not empty) requires SILVER; customer or supplier orders and offers require
        ' GOLD. When CS is not empty and the document is also an order, the SILVER check runs
        ' first and a valid SILVER license already returns False.
        If CS = "" And TipoLogiaDoc <> "c-ORD" And TipoLogiaDoc <> "f-ORD" And TipoLogiaDoc <> "c-OFF" And TipoLogiaDoc <> "f-OFF" Then
            'nessun movimento di magazzino e non ordini
            Dim Tip As GeneralCls.GeneralCls.TipiLic = TipiLic.Standard
            If Ge.LicenzaValida(Tip) = False Then
                NomeLicenza = "STANDARD"
                If DbDitta.NomeDitta.ToUpper = "Dittaesempio".ToUpper Then MaxNumDoc = 20
            Else
                Return False
            End If
        End If
        If CS <> "" Then
            'movimento di magazzino
            Dim Tip As GeneralCls.GeneralCls.TipiLic = TipiLic.Silver
            If Ge.LicenzaValida(Tip) = False Then
                NomeLicenza = "SILVER"
            Else
                Return False
            End If
        End If
        If TipoLogiaDoc = "c-ORD" Or TipoLogiaDoc = "f-ORD" Or TipoLogiaDoc = "c-OFF" Or TipoLogiaDoc = "f-OFF" Then
            'ordini
            Dim Tip As GeneralCls.GeneralCls.TipiLic = TipiLic.Gold
            If Ge.LicenzaValida(Tip) = False Then
                NomeLicenza = "GOLD"
            Else
                Return False
            End If
        End If

        'conta il numero dei documenti inseriti a db
        Dim Conta As Integer
        ' Counts every FATTURE record with this document type, regardless of year, and compares
        ' that total with MaxNumDoc.
        Dim SqlSt As String = "Select COUNT(*) As Espr1 From Fatture Where " & Ge.Cw("TipoDoc", "= ", TipoDocX.Value)
        Ta.Open(db, SqlSt, False)
        Conta = Ta(0).Value
        Ta.Dispose()
        StTipo = "Tipo documento " + TipoDocX.Value + " " + db.RicTabN("tipifatture", "Descrizione", "Cod", TipoDocX.Value)
        If CS = "" Then StTipo &= " (no movimentaz.magazzino)"
        If CS = "C" Then StTipo &= " (carico magazzino)"
        If CS = "S" Then StTipo &= " (scarico magazzino)"
        If TipoLogiaDoc = "c-ORD" Or TipoLogiaDoc = "f-ORD" Then StTipo &= " (ordini)"
        If TipoLogiaDoc = "c-OFF" Or TipoLogiaDoc = "f-OFF" Then StTipo &= " (offerte)"

        StTipo &= " :" & vbLf
        ' The warning band is the last 20% of the limit, truncated by Int. With 10 the band is 2,
        ' so 8 or 9 stored documents warn and 10 blocks. With 8 it is Int(1.6)=1, so only 7 warns.
        ' With 20 it is 4, so 16 to 19 warn.
        Dim MaxNumDocScad As Integer = Int(MaxNumDoc * 20 / 100)
        If Conta >= MaxNumDoc Then
            StTipo &= "Per inserire nuovi documenti è necessario inserire o rinnovare la licenza " & NomeLicenza & " o superiore"
            MsgBox(StTipo, MsgBoxStyle.Information, "TalreDor")
            Return True
        ElseIf Conta >= (MaxNumDoc - MaxNumDocScad) And Conta < MaxNumDoc Then
            ' In the warning band the user is told how many documents remain (MaxNumDoc - Conta),
            ' but entry is still allowed.
            StTipo &= "Si possono inserire ancora " & (MaxNumDoc - Conta) & " documenti poi sarà necessario inserire la licenza " & NomeLicenza & " o superiore"
            MsgBox(StTipo, MsgBoxStyle.Information, "TalreDor")
            Return False
        Else
            ' Below the warning band nothing is shown to the user; the unlicensed use is only
            ' logged as a warning entry.
            Track("", DbDitta, "RegFatture>NOLIC TipoDoc=" + TipoDocX.Value, Utility.OperazioneTracciatura.Avviso)
        End If
    End Function
    Private Sub PApri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PApri.Click
        ' The lock test works on the "articoli" row matching both the article key and the year. If
        ' another user holds the registration, it is not loaded.
        If db.TestLockTabella("Select * from articoli where " & Ge.Cw("Articolo", "=", ArticoloX.Value) & " And " & Ge.Cw("anno", AnnoX.Value)) Then
            MsgBox("Registrazione già aperta da altro utente", MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
            Exit Sub
        End If
        ' NuovoDoc must be set to False before SettaDati, so the loaded registration is handled as
        ' an existing document rather than a new one.
        NuovoDoc = False
        SettaDati(TipoDocX.Value, ArticoloX.Value, NprotX.Value, AnnoX.Value)

    End Sub


End Class
