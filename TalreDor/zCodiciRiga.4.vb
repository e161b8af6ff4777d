' Handles saving, deleting and checking a product code record held in TaInte, editing its
' bill-of-materials rows in TaRigheDB, storing decimal preferences, printing, and showing the bill
' of materials as a tree. Saving runs a chain of checks, any of which ends the handler early. It
' then requires no open row editor, locks the table, re-points rows tied to the old code, updates
' the record, commits on db and reloads the screen through Rt1. The tree is built by
' pEsplodeDB_Click, which adds the root and calls LetturaDbRecursive. That routine walks db_r by
' parent code and places each node through InserisceNodoX, using a shared array of node keys.
Imports TalreDor.FunzioniComuni
Imports MdbSQL

Partial Public Class zCodiciRiga
    Inherits System.Windows.Forms.Form

    'Listino

#Region "DB"

    ''' <summary>
    ''' Each check either passes or shows a message and leaves with Exit Sub, so nothing is written
    ''' until every check below has passed.
    ''' </summary>
    Private Sub PConferma_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PConferma.Click

        If Cod.Value = "" Then
            MsgBlu(Me.Cod, "Inserire il codice", Me, 0, 0)
            Exit Sub
        End If

        ' Discount must lie between 0 and 100 inclusive: 100 is accepted, 100.5 or -1 is rejected.
        If Sc1.Value < 0 Or Sc1.Value > 100 Then
            MsgBlu(Me.Sc1, "sconto errato", Me, 0, 0)
            Exit Sub
        End If

        ' AndAlso binds tighter than OrElse, so a new document skips all three prompts. For an
        ' existing record, each prompt appears only when its field differs from the stored value,
        ' and answering No to any one makes the whole condition False, so nothing is saved. The
        ' second prompt appears if either UMx or its conversion factor changed.
        If NuovoDoc OrElse (TaInte.Field("UM").Value = Um.Value OrElse MsgBox("Se si modifica l'unità di misura e si gestisce la movimentazione di magazzino si verificheranno incongruenze" & vbLf & "proseguo ugualmente", vbYesNo Or vbDefaultButton2 Or vbInformation) <> vbNo) AndAlso
            (Not (TaInte.Field("UMx").Value <> Umx.Value Or TaInte.Field("ConvUMx").Value <> ConvUmx.Value) OrElse MsgBox("Se si modifica l'unità di misura UMx o il fattore conversione si potrebbero verificare incongruenze" & vbLf & "proseguo ugualmente", vbYesNo Or vbDefaultButton2 Or vbInformation) <> vbNo) AndAlso
            (TaInte.Field("NoMovMag").Value = NoMovMag.Value OrElse MsgBox("Se si modifica la casella '" & NoMovMag.zCaption & "' si potrebbero verificare incongruenze se il magazzino è già stato movimentato o viceversa" & vbLf & "proseguo ugualmente", vbYesNo Or vbDefaultButton2 Or vbInformation) <> vbNo) Then

            ' The invoice percentage cannot coexist with a price, a discount or any Listini_r row
            ' for the stored code. The lookup uses TaInte's code, not the edited Cod box.
            If PrezzoCalcolatoInPerc.Value <> 0 Then
                If Prezzo.Value <> 0 Or Sc1.Value <> 0 Or db.Esiste("Listini_r", "Codiceriga", TaInte.Field("cod").Value) Then
                    MsgBox("La casella 'Percentuale per calcolo in % su fatture' è alternativa a prezzo e sconto", vbInformation)
                    Exit Sub
                End If
            End If
            ' This reverse check counts only Listini_r rows whose cfp is "C", together with price
            ' and discount.
            If Prezzo.Value <> 0 Or Sc1.Value <> 0 Or db.Esiste("Listini_r", "Codiceriga", TaInte.Field("cod").Value, "cfp", "C") Then
                If PrezzoCalcolatoInPerc.Value <> 0 Then
                    MsgBox("Le caselle 'Prezzo' e 'Sconto' sono alternative a 'Percentuale per calcolo in % su fatture'", vbInformation)
                    Exit Sub
                End If
            End If

            If ContropFatture.Value <> "" Then
                ' When EsisteConto returns False, focus is moved back to the account box so the
                ' user can correct it.
                If Not EsisteConto(CfpFatture.Value, ContropFatture, db, Me, 0, 0, True) Then
                    Me.ContropFatture.Focus()
                    Exit Sub
                End If
            End If

            If CodIvaFatture.Value <> "" Then
                If Not db.Esiste("codiciiva", "COD", CodIvaFatture.Value) Then
                    MsgBlu(CodIvaFatture, "codice iva non esistente", Me, 0, 0)
                    Exit Sub
                End If
            End If

            'setto i predefiniti a false su tutti tranne che sul record in esame
            If EsisteGiaAltroElementoPredefinito(Me.Predef, Tabe, Me.TaInte.Field("cod").Value, db, Me, 0, 0) Then
                ' The save stops whenever EsisteGiaAltroElementoPredefinito returns True for the
                ' Predef box.
                Exit Sub
            End If


            '***CONTROLLO ARTICOLI GESTITI A LOTTI
            If Not NuovoDoc Then ' se non è una conferma da aggiungi scegli
                ' The lot flag may change only if the code has no stock movement. Because the
                ' WHERE clause filters on TipiFatture columns, invoice rows whose TipoDoc has no
                ' match in TipiFatture fail the comparisons and are not counted, just like the
                ' order, offer and FF document types listed.
                If GestLotti.Value <> TaInte.Field("GestLotti").Value Then
                    Dim xTaMovC As New MdbSQL.Recordset
                    Dim xSQLc As String = ""

                    xSQLc = "Select TipiFatture.TipologiaDoc, Fatture_R.CodiceRiga, Fatture_R.TipoDoc "
                    xSQLc += " From Fatture_R LEFT OUTER Join "
                    xSQLc += " TipiFatture ON Fatture_R.TipoDoc = TipiFatture.Cod "
                    xSQLc += " Where TipiFatture.TipologiaDoc <> 'f-ORD' and TipiFatture.TipologiaDoc <> 'f-OFF' AND TipiFatture.TipologiaDoc <> 'c-ORD'AND TipiFatture.TipologiaDoc <> 'c-OFF'  AND TipiFatture.TipologiaDoc <> 'c-FF' AND TipiFatture.TipologiaDoc <> 'f-FF'"
                    xSQLc += " And " & Ge.Cw("CodiceRiga", TaInte.Field("COD").Value)

                    xTaMovC.Open(db, xSQLc, False, "", Nothing, False, False, Nothing, 30)
                    ' NoMatch False means at least one movement row exists, so the change is
                    ' refused.
                    If Not xTaMovC.NoMatch Then
                        MsgBlu(Me.GestLotti, "Impossibile modificare la casella 'Movimentazione magazzino a lotti' in quanto il codice è già stato movimentato", Me, 0, 0)
                        xTaMovC.Dispose()
                        Exit Sub
                    Else
                        xTaMovC.Dispose()
                        xTaMovC.Open(db, "SELECT * FROM OrdSett_r WHERE " & Ge.Cw("CodiceRiga", "=", TaInte.Field("COD").Value), False, "", Nothing, False, False, Nothing, 30)
                        ' A second block applies when the code appears on any weekly order row.
                        If Not xTaMovC.NoMatch Then
                            MsgBlu(Me.GestLotti, "Impossibile modificare la casella 'Movimentazione magazzino a lotti' in quanto il codice è inserito sugli ordini settimanali", Me, 0, 0)
                            xTaMovC.Dispose()
                            Exit Sub
                        End If
                    End If

                    xTaMovC.Dispose()
                End If
            End If

            ' Lot handling and exclusion from stock movement cannot both be ticked.
            If GestLotti.Value = True And NoMovMag.Value = True Then
                MsgBlu(Me.GestLotti, "Impossibile selezionare entrambe le caselle:" & vbCrLf & "'Movimentazione magazzino a lotti' e 'Da non considerare nella movimentazione magazzino'", Me, 0, 0)
                Exit Sub
            End If

            ' Serial numbers require lot handling: GestSN ticked with GestLotti clear is refused.
            If GestSN.Value = True And GestLotti.Value = False Then
                MsgBlu(Me.GestLotti, "Con la spunta su 'gestione serial number' occorre anche la spunta su 'movimentazione a lotti'", Me, 0, 0)
                Exit Sub
            End If

            'salvataggio
            If RigaAperta(FrameRigaDB, TaRigheDB, "Distinta base", True) = 0 Then
                ' Saving goes on only when RigaAperta returns 0 for the bill-of-materials editor
                ' and for both price-list recordsets, which share FrameRigaList. Any other value
                ' leaves the form as it is.
                If RigaAperta(FrameRigaList, TaRigheListCli, "Riga listino vendite", True) = 0 Then
                    If RigaAperta(FrameRigaList, TaRigheListFor, "Riga listino acquisto", True) = 0 Then

                        Dim Id As Long

                        ' The table stays locked from the duplicate check through the update, and
                        ' every exit path below releases it with UnLockTabella.
                        db.LockTabella(Tabe)

                        ' On a rename, the new code must not exist, and the old code, still in
                        ' TaInte, must not be referenced anywhere, as IntegritaReferenziale
                        ' checks.
                        If Cod.Value <> TaInte.Field("cod").Value Then
                            'verifico che il figlio non esista già
                            If db.Esiste(Tabe, "cod", Cod.Value) Then
                                MsgBlu(Me.Cod, "E' stato inserito un codice già esistente", Me, 0, 0)
                                db.UnLockTabella(Tabe)
                                Exit Sub
                            Else
                                If IntegritaReferenziale() Then
                                    db.UnLockTabella(Tabe)
                                    Cod.Focus()
                                    Exit Sub
                                End If
                            End If
                        End If

                        'update dei listini
                        db.Execute("Update Listini_r set " & Ge.Cw("CodiceRiga", "=", Me.Cod.Value) & " where Codiceriga=''", True)

                        ' Runs before TaInte.Update so that BOM rows whose parent was the old code
                        ' follow the new code. The previous statement likewise assigns price-list
                        ' rows with an empty Codiceriga to the new code.
                        db.Execute("update db_r set " & Ge.Cw("CodPadre", "=", Me.Cod.Value) & " where " & Ge.Cw("CodPadre", "=", Me.TaInte.Field("cod").Value), True)

                        'update dei dati
                        TaInte.AggiornaDati(Me)

                        'salvataggio
                        Id = TaInte.Update()

                        'setto i prodotti non "da non considerare nella movimentazione magazzino"
                        SettaNlDappertutto(db)

                        ' ArcDoc1.Salva runs exactly once with the Id returned by Update. When
                        ' ByteFattXmlNelDB is True it runs inside the transaction, before the
                        ' commit; otherwise it runs after the commit.
                        If ByteFattXmlNelDB = True Then
                            ArcDoc1.Salva(Id)
                        End If

                        db.TransactionCommit()

                        If ByteFattXmlNelDB = False Then
                            ArcDoc1.Salva(Id)
                        End If

                        TaRigheDB.Dispose()
                        TaRigheListCli.Dispose()
                        TaRigheListFor.Dispose()

                        db.UnLockTabella(Tabe)
                        TaInte.Dispose()
                        MsgBox("Salvato Codice " + Me.Cod.Value, vbInformation)

                        'vado a rileggere la ta
                        'IL TRUCCO DI METTERLO A BLANK FUNZIONA
                        Rt1.Value = ""
                        'riposiziono la ta dove sono
                        Rt1.Value = Me.Cod.Value
                        VideataIniziale(1)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' For an existing record, deletion is blocked if the code is referenced anywhere; after
    ''' confirmation it removes the BOM rows where the code is the parent, then the record and its
    ''' archive, then commits. A new, unsaved record is discarded by rolling back instead. Both
    ''' paths dispose the recordsets and return to the initial screen.
    ''' </summary>
    Private Sub PElimina_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PElimina.Click
        If RigaAperta(FrameRigaDB, TaRigheDB, "Distinta base", True) = 0 Then
            If RigaAperta(FrameRigaList, TaRigheListCli, "Riga listino vendite", True) = 0 Then
                If RigaAperta(FrameRigaList, TaRigheListFor, "Riga listino acquisto", True) = 0 Then
                    If Not NuovoDoc Then
                        If IntegritaReferenziale() Then
                            Exit Sub
                        ElseIf MsgBox("CONFERMA ELIMINAZIONE Codice " + Me.TaInte.Field("cod").Value + vbLf, vbDefaultButton2 + vbYesNo + vbQuestion) = vbNo Then
                            Exit Sub
                        End If

                        db.Delete("Db_r", "CodPadre", Me.TaInte.Field("Cod").Value)
                        Me.TaInte.Delete()
                        ArcDoc1.Elimina()
                        db.TransactionCommit()
                    Else
                        If MsgBox("Conferma eliminazione nuovo inserimento Codice", vbDefaultButton2 + vbYesNo + vbQuestion) = vbNo Then
                            Exit Sub
                        End If
                        db.TransactionRollback()
                    End If

                    TaRigheDB.Dispose()
                    TaRigheListCli.Dispose()
                    TaRigheListFor.Dispose()
                    TaInte.Dispose()

                    Rt1.Value = ""
                    VideataIniziale(1)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The new row's position is the last row's Posi plus 10: if the last row has Posi 30, the new
    ''' one gets 40. Refresh comes first so that MoveLast reaches rows saved in the meantime.
    ''' </summary>
    Private Sub pNuovaRigaDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pNuovaRigaDB.Click
        If RigaAperta(FrameRigaDB, TaRigheDB, "Distinta Base", True) = 0 Then
            Me.FrameRigaDB.Visible = True
            Me.NuovaRigaDb = True

            Dim CodPosi As Integer

            Me.LblUnitaMisura.Text = ""

            Me.TaRigheDB.Refresh()
            Me.TaRigheDB.MoveLast()
            CodPosi = Me.TaRigheDB.Field("Posi").Value + 10
            Me.TaRigheDB.AddNew()

            ' CaricaDati fills the form from the blank new row, so PosiDB has to be set after it
            ' or it would be overwritten.
            Me.TaRigheDB.CaricaDati(Me)

            Me.PosiDB.Value = CodPosi
            Me.CodFiglio.Focus()

            Me.FrameRigaDB.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Opens the editor on the row picked in the grid, located by its ID, and marks it as an
    ''' existing row.
    ''' </summary>
    Private Sub GrigliaDB_r_Trovato(ByVal ID As Long) Handles GrigliaRigheDB.Trovato
        If RigaAperta(FrameRigaDB, TaRigheDB, "Distinta Base", True) = 0 Then
            Me.FrameRigaDB.Visible = True
            Me.NuovaRigaDb = False

            Me.TaRigheDB.Find("id", ID)
            Me.TaRigheDB.Find("id", ID)
            Me.TaRigheDB.CaricaDati(Me)

            Me.FrameRigaDB.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Checks that a code is present, then that the position is not repeated (the row's stored
    ''' position is passed as well as the new one), then that the component is not the product
    ''' itself. The duplicate-component prompt is shown only for new rows; edits skip it.
    ''' </summary>
    Private Sub pConfermaRigaDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pConfermaRigaDB.Click
        Dim ID As Long

        If Me.CodFiglio.Value = "" Then
            MsgBlu(Me.CodFiglio, "Inserire un Codice", Me, 0, 0)
            Exit Sub
        End If

        If Not Me.TaRigheDB.VerificaPosiDoppia(Me.PosiDB.Value, Me.TaRigheDB.Field("posi").Value) Then
            If Me.CodFiglio.Value = Me.TaInte.Field("Cod").Value Then
                MsgBlu(Me.CodFiglio, "Non può contenere se stesso", Me, 0, 0)
            ElseIf Not NuovaRigaDb OrElse Not Me.TaRigheDB.VerificaValoreDoppio("CodFiglio", Me.CodFiglio.Value, Me.TaRigheDB.Field("CodFiglio").Value) OrElse MsgBox("prodotto già inserito: lo inserisco ugualmente", vbYesNo Or vbDefaultButton2) <> vbNo Then
                ' The parent is set explicitly from the stored code before AggiornaDati copies the
                ' form fields, so every row saved here belongs to the current product.
                Me.TaRigheDB.Field("CodPadre").Value = TaInte.Field("cod").Value
                Me.TaRigheDB.AggiornaDati(Me)
                ' The ID returned by Update is used to reselect the saved row once the grid has
                ' refreshed.
                ID = Me.TaRigheDB.Update()
                Me.GrigliaRigheDB.McRefresh1(False)
                Me.FrameRigaDB.Visible = False
                Me.GrigliaRigheDB.Posiziona(ID, "ID")
            End If
        End If
    End Sub

    Private Sub pEliminaRigaDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pEliminaRigaDB.Click
        ' A new row has never been written, so only an existing row is deleted; in both cases the
        ' grid is refreshed and the editor is hidden.
        If NuovaRigaDb = False Then
            Me.TaRigheDB.Delete()
        End If
        Me.GrigliaRigheDB.McRefresh1(False)
        Me.FrameRigaDB.Visible = False
    End Sub

    Private Sub pChiudiRigaDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pChiudiRigaDB.Click
        Me.FrameRigaDB.Visible = False
    End Sub

#End Region

#Region "IntegR"

    'integrità referenziale

    Private Function IntegritaReferenziale() As Boolean
        ' Builds one message line for each table that references the stored code: invoices, price
        ' lists, weekly orders, BOM rows as a component, VAT codes as the stamp-duty code, and
        ' customer records as the bank-fee code. It returns True and shows the list if any line
        ' was added. For example, a code used in price lists and as a component gives two lines
        ' and True. With an empty code, or no reference, it returns False.
        Const msg As String = "il codice non si può modificare o eliminare perchè è stato utilizzato in:"
        Dim xMes As String = String.Empty

        'controllo
        If Me.TaInte.Field("cod").Value = "" Then
            'in questo caso il codice è ancora vuoto (controllo inutile qui ma lo metto lo stesso)
            Return False
        End If
        'Fatture
        If db.Esiste("fatture_r", "codiceriga", Me.TaInte.Field("cod").Value) Then xMes += vbLf + "- fatture, ddt, movimentazione magazzino"

        'Listini
        If db.Esiste("Listini_r", "codiceriga", Me.TaInte.Field("cod").Value) Then xMes += vbLf + "- listini"

        'OrdSett
        If db.Esiste("OrdSett_r", "codiceriga", Me.TaInte.Field("cod").Value) Then xMes += vbLf + "- ordini settimanali"

        'Distinta base
        If db.Esiste("DB_r", "CodFiglio", Me.TaInte.Field("cod").Value) Then xMes += vbLf + "- Distinta base"

        'codiciiva
        If db.Esiste("codiciiva", "SPBOLLO", Me.TaInte.Field("cod").Value) Then xMes += vbLf + "- codici iva (codice per bollo)"

        'anagrafiche
        If db.Esiste("anagrafiche", "SPRIBA", Me.TaInte.Field("cod").Value) Then xMes += vbLf + "- anagrafiche (codice per spese riba)"

        'risultato
        If xMes = "" Then
            Return False
        Else
            MsgBox(msg + xMes, MsgBoxStyle.Exclamation)
            Return True
        End If

    End Function

#End Region

    Private Sub PConfermaStampaElenco_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PConfermaStampaElenco.Click
    End Sub

#Region "PREFERENZE"

    Private Sub PConfermaImpostazioni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PConfermaImpostazioni.Click
        'controlli
        If MsgBox("SE SI MODIFICANO LE IMPOSTAZIONI DEI DECIMALI" + vbLf + "i prezzi attualmente inseriti su anagrafica prodotti o listini potebbero perdere i decimali" + vbLf + "proseguo ugualmente", vbYesNo Or vbDefaultButton2 Or MsgBoxStyle.Information) = vbNo Then
            Exit Sub
        End If

        'campi decimali
        If Me.DecP.Value < 2 Or Me.DecP.Value > 4 Then
            MsgBlu(Me.DecP, "Decimali prezzi: valore errato", Me, 0, 0)
            Exit Sub
        End If

        ' Each value goes through Val before WriteINIfile stores it as a number under
        ' ImpostazioniVarie. ImpostaDec then applies the new settings.
        Ge.WriteINIfile(db, "ImpostazioniVarie", "DecP", Val(Me.DecP.Value))
        Ge.WriteINIfile(db, "ImpostazioniVarie", "DecQ", Val(Me.DecQ.Value))
        Ge.WriteINIfile(db, "ImpostazioniVarie", "ConsentiNuoviProdottiDaMovimentazione", Val(Me.ConsentiNuoviProdottiDaMovimentazione.Value))
        ImpostaDec()
    End Sub

#End Region

#Region "Stampe"

    Private Sub pStampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pStampa.Click
        Dim Mpu1 As New MpuRe2.Mpu()
        ' Prints whatever table Rt1's record source currently selects, titled with the form
        ' caption.
        Mpu1.StampaTabella(db, Rt1.zRecordSource, 8.25, True, Me.Text, "")
    End Sub

#End Region

#Region "Visualizzazioni"
    Private Sub btnVisualizza_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVisualizza.Click
        FunzioniComuni.ApreForm(ElencoProdotti, Start, True, True)
    End Sub


    ''' <summary>
    ''' Each array has 21 slots indexed by tree level. QDb holds the cumulative quantity and KeyXy
    ''' the node key at each level. Level 0 is the product itself, keyed "ID=0", and its quantity is
    ''' the amount to produce.
    ''' </summary>
    Private Sub pEsplodeDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pEsplodeDB.Click
        Dim TotValoreDb As Decimal = 0
        'risorse
        Dim QDb(20) As Decimal

        Dim KeyXy(20) As String
        Dim KeyTemp(20) As String

        Dim Stringazza As String = ""
        Dim livello As Integer = 0

        ' BeginUpdate and EndUpdate hold back redrawing while the whole tree is rebuilt from
        ' scratch.
        Me.TV.BeginUpdate()
        Me.TV.Nodes.Clear()

        'pulisco
        Dim I As Integer
        For I = 0 To 20
            QDb(I) = 0
            KeyTemp(I) = ""
        Next I

        'setto le quantità iniziali
        QDb(0) = Me.QuantitaDaProdurre.Value
        'esplodo l'articolo principale
        'codice primo livello
        Dim desq, UMm As String
        desq = db.RicTabN("Codiciriga", "descrizione", "COD", Me.TaInte.Field("cod").Value)
        UMm = db.RicTabN("Codiciriga", "um", "COD", Me.TaInte.Field("cod").Value)

        'uso la KeyXy(0) per inserire l'articolo principale che non ha il padre
        Dim testoz As String = Me.TaInte.Field("cod").Value + " " + desq + " " + UMm

        KeyXy(0) = "ID=0"
        InserisceNodoX(livello, testoz, KeyXy, False, "CodPadre", "CodFiglio")

        livello = 1

        LetturaDbRecursive(Me.TaInte.Field("cod").Value, livello, QDb, KeyXy, TotValoreDb, Stringazza)

        Me.TV.EndUpdate()
        If Me.TV.Nodes.Count > 0 Then
            Me.TV.ExpandAll()
        End If
    End Sub

    ''' <summary>
    ''' Reads the children of codicePadre in position order. It adds each child at this level and
    ''' recurses into it one level deeper. The arrays are passed ByVal, but arrays are reference
    ''' types, so every call writes into the same QDb and KeyX. TotValore and Stringazza are ByRef
    ''' and accumulate across the whole walk.
    ''' </summary>
    Private Sub LetturaDbRecursive(ByVal codicePadre As String, ByVal livello As Integer, ByVal QDb() As Decimal, ByVal KeyX() As String, ByRef TotValore As Decimal, ByRef Stringazza As String)
        Dim ValX, ValX2 As String
        Dim ValoreUnitario As Decimal = 0
        Dim TaDB As New MdbSQL.Recordset
        Dim QQ As Decimal = 0, Q As Decimal = 0
        Dim AnAlfa As String = ""
        Dim AnnoProx As Decimal = 0, PrezzoMatAcq As Decimal = 0, PrezzoCostoLavora As Decimal = 0
        Dim AnAlfaX As String = ""
        Dim PrezzoOutSource As Decimal = 0


        TaDB.Open(db, "select * from db_r where " & Ge.Cw("CodPadre", "=", codicePadre) & " order by posi", False, "", Nothing, False, False, Nothing, 30)
        Do While Not TaDB.NoMatch
            'LEGGO IL CODICE FIGLIO
            ValX = TaDB.Field("CodFiglio").Value
            Q = TaDB.Field("quantitaDB").Value
            'imposto la quantità
            Try
                ' Each level's quantity is the parent level's quantity times the row quantity. For
                ' 10 to produce, a component with quantity 2 gives 20, and its own component with
                ' quantity 0.5 gives 10. If the multiplication throws, the level quantity becomes
                ' 0.
                QDb(livello) = QDb(livello - 1) * Q
            Catch ex As Exception
                QDb(livello) = 0
            End Try

            db.Esiste("db_r", "CodPadre", ValX)
            LeggeCosti(ValX, Now, DecP.Value, AnAlfa, PrezzoMatAcq, PrezzoCostoLavora, AnAlfaX, PrezzoOutSource, AnnoProx, db)

            'inizializzo il valore unitario
            ValoreUnitario = db.RicTabN("Codiciriga", "AcqPrezzo", "COD", ValX)

            ' The running value adds the component's purchase price times its cumulative quantity:
            ' a price of 1.5 at a quantity of 20 adds 30.
            QQ = ValoreUnitario * QDb(livello)
            TotValore += QQ

            'inserisco nella chiave
            KeyX(livello) = "ID=" & TaDB.Field("ID").Value

            'trovo codice e descrizione articolo
            Dim Descrizione As String
            Dim UMFiglio As String
            Descrizione = db.RicTabN("Codiciriga", "descrizione", "COD", ValX)
            UMFiglio = db.RicTabN("Codiciriga", "um", "COD", ValX)

            'confeziono la stringa
            ValX2 = ValX & " " & Descrizione & " " & UMFiglio & " q." & Format(Q, "0.0000")

            InserisceNodoX(livello, ValX2, KeyX, False, TaDB.Field("CodPadre").Value, TaDB.Field("CodFiglio").Value)

            livello += 1

            'controllo che livello non sia troppo alto (puo crearsi la ricorsione infinita)
            If livello = 20 Then
                MsgBox("troppi livelli di DB (potrebbe esitere un prodotto che contiene se stesso)")
                livello -= 1
            Else
                LetturaDbRecursive(ValX, livello, QDb, KeyX, TotValore, Stringazza)
                livello -= 1
            End If

            TaDB.MoveNext()
        Loop

        TaDB.Dispose()

    End Sub

    ''' <summary>
    ''' Finds the parent by walking the named nodes from Keyx(0) down to Keyx(Liv-1), then adds a
    ''' node named Keyx(Liv). Afterwards it blanks slots Liv+1 to 8 so that keys from an earlier,
    ''' deeper branch are not reused. Only levels 0 to 8 are supported: a deeper node shows a
    ''' message, is not added, and the clearing is skipped.
    ''' </summary>
    Private Sub InserisceNodoX(ByVal Liv As Integer, ByVal Testo As String, ByVal Keyx() As String, ByVal Colore As Boolean, ByVal Padre As String, ByVal Figlio As String)
        Dim I As Integer
        Select Case Liv
            Case 0
                TV.Nodes.Add(Keyx(0), Testo)
            Case 1
                TV.Nodes(Keyx(0)).Nodes.Add(Keyx(1), Testo)
            Case 2
                TV.Nodes(Keyx(0)).Nodes(Keyx(1)).Nodes.Add(Keyx(2), Testo)
            Case 3
                TV.Nodes(Keyx(0)).Nodes(Keyx(1)).Nodes(Keyx(2)).Nodes.Add(Keyx(3), Testo)
            Case 4
                TV.Nodes(Keyx(0)).Nodes(Keyx(1)).Nodes(Keyx(2)).Nodes(Keyx(3)).Nodes.Add(Keyx(4), Testo)
            Case 5
                TV.Nodes(Keyx(0)).Nodes(Keyx(1)).Nodes(Keyx(2)).Nodes(Keyx(3)).Nodes(Keyx(4)).Nodes.Add(Keyx(5), Testo)
            Case 6
                TV.Nodes(Keyx(0)).Nodes(Keyx(1)).Nodes(Keyx(2)).Nodes(Keyx(3)).Nodes(Keyx(4)).Nodes(Keyx(5)).Nodes.Add(Keyx(6), Testo)
            Case 7
                TV.Nodes(Keyx(0)).Nodes(Keyx(1)).Nodes(Keyx(2)).Nodes(Keyx(3)).Nodes(Keyx(4)).Nodes(Keyx(5)).Nodes(Keyx(6)).Nodes.Add(Keyx(7), Testo)
            Case 8
                TV.Nodes(Keyx(0)).Nodes(Keyx(1)).Nodes(Keyx(2)).Nodes(Keyx(3)).Nodes(Keyx(4)).Nodes(Keyx(5)).Nodes(Keyx(6)).Nodes(Keyx(7)).Nodes.Add(Keyx(8), Testo)
            Case Else
                MsgBox("livello " + Liv.ToString + " errato")
                Exit Sub
        End Select

        For I = Liv + 1 To 8
            Keyx(I) = ""
        Next I
    End Sub

    Private Sub Valorizzazione_Click(sender As Object, e As EventArgs)

    End Sub

#End Region

End Class
