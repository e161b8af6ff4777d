' Maintains document types used for invoices, delivery notes, orders and stock movements. It
' deletes the current type only after checking that its code is not used, and lets the user open
' the related lookup tables. It filters the print models offered to the user and applies bulk
' changes to every type or every document. The handlers share the open record TaInte, the NuovoDoc
' flag, the db connection and the Rt1 grid. Deletion ends with a transaction commit and the bulk
' type updates end by clicking PConferma.
Partial Public Class zTipiFatture
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' For a stored record, deletion is refused when IntegritaReferenziale finds the code in use.
    ''' Otherwise the user must confirm with No as the default button. For a new, unsaved record
    ''' only the confirmation is asked and no Delete call is made.
    ''' </summary>
    Private Sub PElimina_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PElimina.Click

        Dim Risposta As MsgBoxResult

        If NuovoDoc = False Then
            If IntegritaReferenziale() = True Then
                Exit Sub
            End If
            Risposta = MsgBox("CONFERMA ELIMINAZIONE Tipo documento per Fatture, ddt, ordini e movimentazione magazzino " + TaInte.Field("cod").Value + vbLf, MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question)
            If Risposta = MsgBoxResult.No Then Exit Sub
            TaInte.Delete()
        Else
            Risposta = MsgBox("Conferma eliminazione nuovo inserimento Tipo documento per Fatture, ddt, ordini e movimentazione magazzino", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question)
            If Risposta = MsgBoxResult.No Then Exit Sub
        End If
        ' Both branches reach here, so the delete becomes permanent only through this commit. The
        ' grid value is then cleared and VideataIniziale(1) is called.
        TaInte.Dispose()
        db.TransactionCommit()
        Rt1.Value = ""
        VideataIniziale(1)
    End Sub

    ''' <summary>
    ''' Returns True and lists each place where the current code is used; returns False when nothing
    ''' is found. For example, code "FT1" that appears in fatture.tipodoc and is also the INI value
    ''' produces a message with two lines and returns True.
    ''' </summary>
    Private Function IntegritaReferenziale() As Boolean

        Dim Str As String = String.Empty
        Dim VetIr As String


        ' An empty code skips every check without a message, so a record with no code can always
        ' be deleted.
        If TaInte.Field("cod").Value = "" Then Return False

        If db.Esiste("fatture", "tipodoc", TaInte.Field("cod").Value) Then
            Str = Str + vbLf + "- fatture,ddt,ordini,movimentazione magazzino"
        End If

        ' The INI lookup falls back to an empty string, and an empty code never gets this far.
        VetIr = Ge.ReadINIfile(db, "ImpostazioniVarie", "TipoDocPerSegnaDdtFatt", "")
        If VetIr = TaInte.Field("cod").Value Then
            Str = Str + vbLf + "- IniFile > ImpostazioniVarie > TipoDocPerSegnaDdtFatt"
        End If

        ' Str collects one line per usage, so any non-empty text means at least one reference was
        ' found.
        If Str <> "" Then
            MsgBox("il codice non si può modificare o eliminare perchè è stato utilizzato in:" + Str, MsgBoxStyle.Exclamation)
            IntegritaReferenziale = True
        Else
            IntegritaReferenziale = False
        End If

    End Function

    ''' <summary>
    ''' Each three-dot button opens its table form, starting from the field's current value, under
    ''' the same MDI parent.
    ''' </summary>
    Private Sub CauTrasp_zTrePtPremuto() Handles CauTrasp.zTrePtPremuto
        ApreCauTrasp(CauTrasp.Value, MdiParent)
    End Sub

    Private Sub Vettore_zTrePtPremuto() Handles Vettore.zTrePtPremuto
        ApreVettori(Vettore.Value, MdiParent)
    End Sub

    Private Sub Aspetto_zTrePtPremuto() Handles Aspetto.zTrePtPremuto
        ApreAspetto(Aspetto.Value, MdiParent)
    End Sub

    Private Sub TabInserimentoDati_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabInserimentoDati.Click

    End Sub

    Private Sub PrezziIvati_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles PrezziIvati.zLeave
    End Sub

    Private Sub Cfp_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles Cfp.Trovato
        ' The found code is passed together with the account field it is paired with, Conto here
        ' and ContropFatture in the next handler.
        CFPTrovato(Cfp.Value, Conto, True)
    End Sub

    Private Sub CfpFatture_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles CfpFatture.Trovato
        CFPTrovato(CfpFatture.Value, ContropFatture, True)
    End Sub

    Private Sub ContropFatture_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles ContropFatture.Trovato
    End Sub

    Private Sub ContropFatture_zBinocolo() Handles ContropFatture.zBinocolo
        ' The binoculars on both account fields use the same search helper with the same True
        ' flag.
        ContoZbinocolo(ContropFatture, True)
    End Sub

    Private Sub Conto_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles Conto.Trovato
    End Sub

    Private Sub Conto_zBinocolo() Handles Conto.zBinocolo
        ContoZbinocolo(Conto, True)
    End Sub

    Private Sub Frame4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TabControlInserimentoDati_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlInserimentoDati.Load

    End Sub

    Private Sub TipoStampa_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles TipoStampa.Trovato
        VerificaSeTipoModelloAbilitatoPerUtente(TipoStampa.Value, ModelloStampa)
    End Sub

    Private Sub TipoStampa2_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles TipoStampa2.Trovato
        VerificaSeTipoModelloAbilitatoPerUtente(TipoStampa2.Value, ModelloStampa2)
    End Sub

    Private Sub TipoStampa3_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles TipoStampa3.Trovato
        VerificaSeTipoModelloAbilitatoPerUtente(TipoStampa3.Value, ModelloStampa3)
    End Sub

    ''' <summary>
    ''' Builds the record source of a model field: reports whose Tipo matches the chosen print type.
    ''' For most users, only reports with an empty UtFunzPers or one equal to their own value are
    ''' included. The three TipoStampa handlers each drive their own ModelloStampa field through
    ''' this method.
    ''' </summary>
    Private Sub VerificaSeTipoModelloAbilitatoPerUtente(ByVal TipoStampa As String, ByVal ModelloStampa As Object)
        Dim Str As String

        Str = "Select Modello,ID from Mpu.Dbo.Report "
        Str += "where " & Ge.Cw("Tipo", "=", TipoStampa)
        ' When UtenteFunzioniPersonalizzate is "3962" the user filter is skipped, and every model
        ' of that type is offered.
        If UtenteFunzioniPersonalizzate <> "3962" Then
            Str += " and ("
            Str += "UtFunzPers = '' "
            Str += " or " & Ge.Cw("UtFunzPers", "=", UtenteFunzioniPersonalizzate)
            Str += " )"
        End If
        ModelloStampa.zRecordSource = Str
    End Sub

    Private Sub TipoLogiaDoc_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles TipoLogiaDoc.Trovato
        ' Only new records get a default. Fatturo is set True for c-DDT, c-ORD and c-OFF and False
        ' for any other value, while stored records keep their saved flag.
        If NuovoDoc = True Then
            If TipoLogiaDoc.Value = "c-DDT" Or TipoLogiaDoc.Value = "c-ORD" Or TipoLogiaDoc.Value = "c-OFF" Then
                Fatturo.Value = True
            Else
                Fatturo.Value = False
            End If
        End If
    End Sub

    Private Sub TabNuovoApri_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabNuovoApri.Click

    End Sub

    Private Sub McHelp3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles McHelp3.Load

    End Sub

    Private Sub pStampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pStampa.Click

        Dim Mg As MpuRe2.Mpu

        Mg = New MpuRe2.Mpu()
        ' Prints the same query that feeds the Rt1 grid, titled with the form caption.
        Mg.StampaTabella(db, Rt1.zRecordSource, 8.25, True, Me.Text, "")

    End Sub

    Private Sub pDecQsuTutti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pDecQsuTutti.Click
        Dim Str As String

        ' Quantity decimals are accepted from 0 to 4. Price decimals, below, are accepted only
        ' from 2 to 4.
        If DecQ.Value < 0 Or DecQ.Value > 4 Then
            MsgBlu(DecQ, "Decimali quantità: valore errato", Me, 0, 0)
            Exit Sub
        End If
        If MsgBox("Imposto " & DecQ.Value & " decimali quantità su tutti i tipi documento ?" & vbNewLine & "Attenzione: i documenti precedentemente registrati potebbero subire degli arrondamenti o troncamenti nei decimali!", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question, DecQ.zCaption) = MsgBoxResult.Yes Then
            ' "where 1=1" applies the value to every row of TipiFatture, not just the open one.
            ' PConferma is then clicked so the form runs its normal confirm step.
            Str = "update TipiFatture set " + Ge.Cw("DecQ", DecQ.Value) + " where 1=1"
            db.Execute(Str, True)
            MsgBox("Decimali quantità modificati su tutti i tipi documento")
            PConferma.PerformClick()
        End If
    End Sub

    Private Sub pDecPsuTutti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pDecPsuTutti.Click
        Dim Str As String

        If DecP.Value < 2 Or DecP.Value > 4 Then
            MsgBlu(DecP, "Decimali prezzi: valore errato", Me, 0, 0)
            Exit Sub
        End If
        If MsgBox("Imposto " & DecP.Value & " decimali prezzi su tutti i tipi documento ?" & vbNewLine & "Attenzione: i documenti precedentemente registrati potebbero subire degli arrondamenti o troncamenti nei decimali!", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question, DecP.zCaption) = MsgBoxResult.Yes Then
            Str = "update TipiFatture set " + Ge.Cw("decp", DecP.Value) + " where 1=1"
            db.Execute(Str, True)
            MsgBox("Decimali prezzi modificati su tutti i tipi documento")
            PConferma.PerformClick()
        End If
    End Sub

    Private Sub pImmaginePsuTutti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pImmaginePsuTutti.Click

        Dim Str As String

        If MsgBox("Imposto l'immagine intestazione " + ComboImmagini.SelectedItem + " su tutti i tipi documento ?" + vbNewLine + "Attenzione: ristamopando documenti precedentemente registrati apparirà l'attuale intestazione", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question, DecP.zCaption) = MsgBoxResult.Yes Then
            ' Writes the combo's selected item as the header image of every document type.
            Str = "update TipiFatture set " + Ge.Cw("ImmagineIntestazione", ComboImmagini.SelectedItem) + " where 1=1"
            db.Execute(Str, True)
            MsgBox("Immagine intestazione " + ComboImmagini.SelectedItem + " impostata su tutti i tipi documento")
            PConferma.PerformClick()
        End If
    End Sub

    Private Sub pSettaTuttoSaldatoSuiDocumenti_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pSettaTuttoSaldatoSuiDocumenti.Click
        SettaTuttoSaldatoSuiDocumenti()
    End Sub
    ''' <summary>
    ''' Recomputes the TuttoSaldato flag of documents whose type tipologia is "c-" or "f-" followed
    ''' by ORD or DDT. If both options are checked, DDT wins. If neither is checked, the suffix is
    ''' empty and only the bare "c-" and "f-" tipologie match.
    ''' </summary>
    Private Sub SettaTuttoSaldatoSuiDocumenti()
        Dim Str As String
        Dim rec As MdbSQL.Recordset
        Dim strOrdDdt As String

        Cursor = Cursors.WaitCursor

        Str = ""
        strOrdDdt = ""
        If OptORD.Checked = True Then
            strOrdDdt = "ORD"
        End If
        If OptDDT.Checked = True Then
            strOrdDdt = "DDT"
        End If
        Str = "SELECT Fatture.Articolo, Fatture.TuttoSaldato, TipiFatture.TipologiaDoc "
        Str += " From TipiFatture INNER Join "
        Str += " Fatture ON TipiFatture.Cod = Fatture.TipoDoc "
        Str += " Where " & Ge.Cw("TipiFatture.TipologiaDoc", "=", "c-" & strOrdDdt)
        Str += " Or " & Ge.Cw("TipiFatture.TipologiaDoc", "=", "f-" & strOrdDdt)
        ' Ordering by Articolo keeps the rows of one document together.
        Str += " ORDER BY Fatture.Articolo"

        rec = New MdbSQL.Recordset
        rec.Open(db, Str, False, "", Nothing, False, True, Nothing, 30)
        ' Above 1000 rows the user may cancel. In that case the recordset is released and the
        ' cursor restored before leaving.
        If rec.RecordCount > 1000 Then
            Dim resp As MsgBoxResult
            resp = MsgBox("L'operazione potrebbe richiedere alcuni minuti" & vbNewLine & "proseguo ugualmente", MsgBoxStyle.YesNo)
            If resp = MsgBoxResult.No Then
                rec.Dispose()
                Cursor = Cursors.Default
                Exit Sub
            End If
        End If

        ' The flag is recomputed and written for every row, so a document with several rows is
        ' updated once per row. Each update targets all Fatture rows sharing that Articolo.
        Do Until rec.NoMatch
            'stabilisco se il documento è tutto saldato
            Dim ditutto As Boolean
            ditutto = VerficaSeDocumentoTuttoSaldato(rec.Field("Articolo").Value, strOrdDdt, db)
            Str = "UPDATE FATTURE SET " & Ge.Cw("TuttoSaldato", "=", ditutto) & " WHERE " & Ge.Cw("Articolo", "=", rec.Field("Articolo").Value)
            db.Execute(Str, True)
            rec.MoveNext()
        Loop
        rec.Dispose()
        Cursor = Cursors.Default
        MsgBox("lavoro eseguito")
    End Sub

    Private Sub pAzzeraTuttoSaldato_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pAzzeraTuttoSaldato.Click

        Cursor = Cursors.WaitCursor
        ' Clears TuttoSaldato on every Fatture row without asking for confirmation.
        db.Execute("UPDATE FATTURE SET " & Ge.Cw("TuttoSaldato", "=", False) & " where 1=1 ", True)
        Cursor = Cursors.Default
        MsgBox("lavoro eseguito")
    End Sub
End Class
