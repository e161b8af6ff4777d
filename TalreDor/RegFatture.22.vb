' Backs part of the invoice register form: it shows the electronic-invoice XML linked to a
' document, opens lookup forms from the three-dot buttons of code fields, and fills description
' fields once a code is found. The XML path runs from the first FATTURE record matching type, year
' and Articolo, to its articoli record, to a file path taken from the company's active e-invoice
' folder or loaded from the database. If the file exists, e-mail recipient data is set and
' everything goes to ShowFileXml. The description helpers read from lookup tables through RicTabN
' and share the NuovoDoc and SettaDatiInCorso flags.
Imports GeneralCls.GeneralCls
Imports TalreDor.FunzioniComuni
Imports EngineXml


Partial Public Class RegFatture
    Inherits System.Windows.Forms.Form

    Private Sub pVisualizzaFatXml_Click(sender As Object, e As EventArgs) Handles pVisualizzaFatXml.Click
        Dim rs As New MdbSQL.Recordset
        Dim rs1 As New MdbSQL.Recordset
        ' Ordered by Nprot then Est, so the fields read below come from the first record in that
        ' order.
        rs1.Open(db, "Select * from FATTURE where " & Ge.Cw("tipodoc", "=", TipoDocX.Value) &
                 " and " & Ge.Cw("anno", "=", AnnoX.Value) &
                 " and " & Ge.Cw("Articolo", "=", ArticoloX.Value) &
                 " Order by Nprot,Est")
        If Not rs1.NoMatch Then
            rs.Open(db, "Select * from articoli where " & Ge.Cw("Articolo", "=", rs1("Articolo").Value))
            ' An empty NomeFileXml leaves nothing to show; both recordsets are disposed here
            ' because Exit Sub skips the disposals at the end.
            If rs("NomeFileXml").Value = "" Then
                MsgBox("Il 'NomeFileXml' non è presente", MsgBoxStyle.Information)
                rs.Dispose()
                rs1.Dispose()
                Exit Sub
            End If
            ' Default location: the active e-invoice folder of the current company directory plus
            ' the stored file name.
            Dim NF As String = Ge.CartFattElettrAttive(FunzioniComuni.DbDitta.DirDittaCorrente) + "\" + rs("NomeFileXml").Value
            Dim StrOut As String = ""
            ' With the XML kept in the database, NF is replaced by the path that
            ' CaricaFileXmlDalDB returns, and "DB" is added to the viewer caption.
            If ByteFattXmlNelDB Then
                NF = FunzioniComuni.CaricaFileXmlDalDB(ArticoloX.Value, db)
                StrOut = "DB"
            End If
            ' Checked after the path is resolved, so it covers both the folder file and the file
            ' loaded from the database.
            If Not Ge.EsisteFile(NF) Then
                MsgBox("il file" & vbCrLf & NF & vbCrLf & "non esiste", MsgBoxStyle.Exclamation)
                rs.Dispose()
                rs1.Dispose()
                Exit Sub
            End If

            Dim cert As Object = Nothing
            Dim signedBytes() As Byte = {}
            Dim MAPI As New MAPIobjects

            ' MAPI gets the recipient data for this document before ShowFileXml receives it, so
            ' the viewer can send the file by mail.
            FunzioniComuni.SettaDatiEmailDestinatarioNew(MAPI, rs1("TipoDoc").Value, rs("Ndoc").Value, rs("DtDoc").Value,
                                                      rs("CFP").Value, rs("Conto").Value, db)
            ' Val of the INI string: "1" gives True, while "0", "" or non-numeric text give 0 and
            ' so False.
            Dim ApriConSSL As Boolean = (Val(Ge.ReadINIfile(db, "Varie", "OpenSSL", "")) <> 0)
            ' The caption is StrOut, a space, then cfp and Conto joined with no separator, e.g.
            ' "DB " followed by both codes.
            FunzioniComuni.ShowFileXml(Me, NF, StrOut + " " + rs("cfp").Value + rs("Conto").Value, cert, ApriConSSL,
                                       "", MAPI, False)
            ' rs is opened only inside this branch, so it is disposed here; rs1 is disposed in
            ' every case below.
            rs.Dispose()
        End If
        rs1.Dispose()
    End Sub

#Region "GESTIONE Z3PT"

    Private Sub CausaleArt_zTrePtPremuto() Handles CausaleArt.zTrePtPremuto
        ' Each three-dot handler opens the matching form for the field's current code, under the
        ' same MDI parent as this form.
        ApreCausaliArt(CausaleArt.Value, MdiParent)
    End Sub
    Private Sub CodIva_zTrePtPremuto() Handles CodIva.zTrePtPremuto
        Aprecodiciiva(CodIva.Value, MdiParent)
    End Sub
    Private Sub RitR1_zTrePtPremuto() Handles RitR1.zTrePtPremuto
        ApreRitenute(RitR1.Value, MdiParent)
    End Sub
    Private Sub RitR2_zTrePtPremuto() Handles RitR2.zTrePtPremuto
        ApreRitenute(RitR2.Value, MdiParent)
    End Sub
    Private Sub RitR3_zTrePtPremuto() Handles RitR3.zTrePtPremuto
        ApreRitenute(RitR3.Value, MdiParent)
    End Sub
    Private Sub CausaleRevChargeAutofattura_zTrePtPremuto() Handles CausaleRevChargeAutofattura.zTrePtPremuto
        ApreCausaliArt(CausaleRevChargeAutofattura.Value, MdiParent)
    End Sub


    Private Sub ContoRevCharge_zBinocolo() Handles ContoRevCharge.zBinocolo
        ContoZbinocolo(ContoRevCharge, True)
    End Sub
    Private Sub ContoRevCharge_zTrePtPremuto() Handles ContoRevCharge.zTrePtPremuto
        ApreAnagrafiche("P", ContoRevCharge.Value, MdiParent)
    End Sub

    Private Sub CausaleArtRevCharge_zTrePtPremuto() Handles CausaleArtRevCharge.zTrePtPremuto
        ApreCausaliArt(CausaleArtRevCharge.Value, MdiParent)
    End Sub

    ''' <summary>
    ''' Neither of these two handlers has a Handles clause, so this declaration binds it to no
    ''' event.
    ''' </summary>
    Private Sub ContoPagamento_zTrePtPremuto()
        ApreAnagrafiche("P", ContoPagamento.Value, MdiParent)
    End Sub
    Private Sub CausalePagamento_zTrePtPremuto()
        ApreCausaliArt(CausalePagamento.Value, MdiParent)
    End Sub

    Private Sub ContoCorpo_zBinocolo() Handles ContoCorpo.zBinocolo
        ContoZbinocolo(ContoCorpo, True)
    End Sub
    Private Sub ContoCorpo_zTrePtPremuto() Handles ContoCorpo.zTrePtPremuto
        ' CfpCorpo supplies the register type here, where the other account fields pass "P".
        ApreAnagrafiche(CfpCorpo.Value, ContoCorpo.Value, MdiParent)
    End Sub

    Private Sub CodIvaCorpo_zTrePtPremuto() Handles CodIvaCorpo.zTrePtPremuto
        Aprecodiciiva(CodIvaCorpo.Value, MdiParent)
    End Sub
    Private Sub Agente_zTrePtPremuto() Handles Agente.zTrePtPremuto
        ApreAgenti(Agente.Value, MdiParent)
    End Sub

    Private Sub CauTrasp_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles CauTrasp.Trovato
        ' Each Trovato handler refreshes its description from the "descrizione" column of its
        ' table, keyed on COD.
        ImpostaDescrizione2(CauTrasp.Value, "descrizione", DescrCauTrasp, "wCauTrasp")
    End Sub
    Private Sub Vettore_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles Vettore.Trovato
        ImpostaDescrizione2(Vettore.Value, "descrizione", DescrVettore, "wVettori")
    End Sub
    Private Sub Aspetto_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles Aspetto.Trovato
        ImpostaDescrizione2(Aspetto.Value, "descrizione", DescrAspetto, "wAspetto")
    End Sub


    ''' <summary>
    ''' Skipped only while data is being set into an existing document, so stored descriptions
    ''' survive loading; otherwise Descr always ends equal to the table text, with no prompt.
    ''' </summary>
    Private Sub ImpostaDescrizione2(ByVal Cod As String, ByVal NomeCampoDescrizione As String, ByRef Descr As BrariZa.iDatiText, ByVal Tabella As String)
        Dim Testo As String
        If Not (NuovoDoc = False And SettaDatiInCorso = True) Then
            Testo = db.RicTabN(Tabella, NomeCampoDescrizione, "COD", Cod)
            If Descr.Value = "" Then
                Descr.Value = Testo
            Else
                If Descr.Value <> Testo Then
                    Descr.Value = Testo
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same guard as ImpostaDescrizione2, but a non-empty description that differs is replaced only
    ''' if the user answers Yes; an empty one is filled silently.
    ''' </summary>
    Private Sub ImpostaDescrizione(ByVal Cod As String, ByVal NomeCampoDescrizione As String, ByRef Descr As BrariZa.iDatiText, ByVal Tabella As String)
        Dim Testo As String
        If Not (NuovoDoc = False And SettaDatiInCorso = True) Then
            Testo = db.RicTabN(Tabella, NomeCampoDescrizione, "COD", Cod)
            If Descr.Value = "" Then
                Descr.Value = Testo
            Else
                If Descr.Value <> Testo Then
                    If MsgBox("       - campo " & Descr.zCaption & vbLf & Descr.Value & vbLf & "       - lo modifico con : " & vbLf & Testo, MsgBoxStyle.Question + vbYesNo) = vbYes Then
                        Descr.Value = Testo
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub ImpostaCampiVari(ByVal ScrittaDaInserire As String, ByRef Descr As BrariZa.iDatiText)
        ' Unlike the description helpers, this guard ignores NuovoDoc: nothing is written while
        ' data is being set, for new and existing documents alike.
        If SettaDatiInCorso = False Then
            If Descr.Value = "" Then
                Descr.Value = ScrittaDaInserire
            Else
                If Descr.Value <> ScrittaDaInserire Then
                    If MsgBox("       - il campo " & Descr.zCaption & " è già impostato : " & vbLf & Descr.Value & vbLf & "        - lo modifico con : " & vbLf & ScrittaDaInserire, MsgBoxStyle.Question + vbYesNo) = vbYes Then
                        Descr.Value = ScrittaDaInserire
                    End If
                End If
            End If
        End If
    End Sub


    Private Sub InserisciData_Click(sender As Object, e As EventArgs) Handles InserisciData.Click
        ' Date only, always in dd/MM/yyyy form; the next handler uses Now.ToString, which includes
        ' the time in the current culture's format.
        DataOraInizio.Value = Format(Now.Date, "dd/MM/yyyy")
    End Sub
    Private Sub InserisciDataOra_Click(sender As Object, e As EventArgs) Handles InserisciDataOra.Click
        DataOraInizio.Value = Now.ToString
    End Sub

    Private Sub CauTrasp_zTrePtPremuto() Handles CauTrasp.zTrePtPremuto
        ApreCauTrasp(CauTrasp.Value, MdiParent)
    End Sub
    Private Sub Vettore_zTrePtPremuto() Handles Vettore.zTrePtPremuto
        ApreVettori(Vettore.Value, MdiParent)
    End Sub
    Private Sub Aspetto_zTrePtPremuto() Handles Aspetto.zTrePtPremuto
        ApreAspetto(Aspetto.Value, MdiParent)
    End Sub

    Private Sub GrigliaAnticipi_Trovato(ID As Long) Handles GrigliaAnticipi.Trovato
        GrigliaAnticipiTrovato(ID, TotDaPagare.Value, TotAnticipi.Value, GrigliaAnticipi, db)
        ' The difference is recalculated after the grid selection has been processed, because it
        ' depends on the totals that selection touches.
        CalcoloDifferenzaPagamento()
    End Sub

    Private Sub SoloTipoDoc_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles SoloTipoDoc.Trovato
        ' Only c-DDT or f-DDT tipologies are kept; any other result from TipiFatture, including
        ' one for an unknown code, clears the field after the message.
        Dim TipologiaDoc = db.RicTabN("TipiFatture", "TipologiaDoc", "Cod", SoloTipoDoc.Value)
        If TipologiaDoc <> "c-DDT" And TipologiaDoc <> "f-DDT" Then
            MsgBox("Si possono selezionare solo TipiDocumento di tipologia 'c-DDT' oppure 'f-DDT'", MsgBoxStyle.Information)
            SoloTipoDoc.Value = ""
        End If
    End Sub

#End Region

End Class
