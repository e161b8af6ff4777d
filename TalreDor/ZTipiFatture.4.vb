' Validates and saves a document-type record (invoices, delivery notes, orders, offers and stock
' movements) when the confirm button is pressed. Checks run in a fixed order, and the first one
' that fails shows a message and leaves the handler without saving. The checks compare the
' on-screen controls with the field values in TaInte, which is also the record that
' SalvaRecordTabella writes. The table is locked only just before the duplicate-code and
' referential checks, and the final save happens under that lock.
Imports TalreDor.FunzioniComuni
Partial Public Class zTipiFatture
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Some rules only warn and still save: the warning about the first letter of the typology and
    ''' the one about the linked type. Yes/No prompts default to No, so pressing Enter cancels the
    ''' save.
    ''' </summary>
    Sub PConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PConferma.Click

        ' Z1, Z2 and Z3 are reserved types. Their code and typology must match the loaded values,
        ' and they may have neither a VAT register nor stock movement. Or is used here, so all
        ' three comparisons are always evaluated.
        If TaInte("cod").Value = "Z1" Or TaInte("cod").Value = "Z2" Or TaInte("cod").Value = "Z3" Then
            If cod.Value <> TaInte("cod").Value Then
                MsgBox("I tipi documento Z1,Z2 e Z3 non possono essere modificati", MsgBoxStyle.Information)
                Exit Sub
            End If
            If Riva.Value <> "" Then
                MsgBox("I tipi documento Z1,Z2 e Z3 non possono essere collegati al registro iva", MsgBoxStyle.Information)
                Exit Sub
            End If
            If CS.Value <> "" Then
                MsgBox("I tipi documento Z1,Z2 e Z3 non possono movimentare il magazzino", MsgBoxStyle.Information)
                Exit Sub
            End If
            If TaInte("TipoLogiaDoc").Value <> TipoLogiaDoc.Value Then
                MsgBox("I tipi documento Z1,Z2 e Z3 non possono essere modificati", MsgBoxStyle.Information)
                Exit Sub
            End If
        End If

        If cod.Value = "" Then MsgBlu(cod, "Inserire il codice", Me) : Exit Sub

        If TipoLogiaDoc.Value = "" Then MsgBlu(TipoLogiaDoc, "Selezionare un tipo", Me) : Exit Sub
        ' Saving a new type without a VAT register needs an explicit Yes. Existing types skip this
        ' prompt.
        If NuovoDoc = True AndAlso Riva.Value = "" Then
            If MsgBox("Non è stato impostato il registro iva: i documenti emessi non verrano contabilizzati" & vbLf &
    "vuoi proseguire ugualmente?",
                MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then Exit Sub
        End If

        ' A VAT register is allowed only for the four invoice typologies, and never on a type
        ' reserved for self-invoices. On rejection Riva is cleared, so the user must choose again.
        If Riva.Value <> "" Then
            If TipoLogiaDoc.Value <> "c-FA" And
               TipoLogiaDoc.Value <> "c-FF" And
               TipoLogiaDoc.Value <> "f-FA" And
               TipoLogiaDoc.Value <> "f-FF" Then
                MsgBlu(Riva, "Sulla tipologia " + TipoLogiaDoc.Value + " non bisogna impostare il registro iva", Me) : Riva.Value = "" : Exit Sub
            End If
            If RiservatoAutofatture.Value = True Then
                MsgBlu(Riva, "Sul tipo documento 'riservato autofatture' " + TipoLogiaDoc.Value + " non bisogna impostare il registro iva", Me) : Riva.Value = "" : Exit Sub
            End If
            ' The register's type is read from the registriIva table by its code. A code that is
            ' not found cannot pass unless the lookup happens to return one of the accepted
            ' values.
            Dim tipoRegistro As String = db.RicTabN("registriIva", "tipo", "cod", Riva.Value)
            ' Only VAT registers of type 01, 03 or 09 are accepted.
            If tipoRegistro <> "01" And tipoRegistro <> "03" And tipoRegistro <> "09" Then
                MsgBlu(Riva, "tipo di registro iva non consentito", Me)
                Exit Sub
            End If

            ' Poiche' il tipo '09' rappresenta i corrispettivi il doc di TD04XX viene trattato come IVATO
            If tipoRegistro = "09" Then
                PrezziIvati.Value = True
            End If
        End If

        ' Any NotaVar value other than "0" needs a VAT register, and SegnaDdtFatt is allowed only
        ' when there is no register.
        If Riva.Value = "" And NotaVar.Value <> "0" Then : MsgBox("NON SI PUO'SELEZIONARE 'NOTA DI VARIAZIONE' PERCHE SI TRATTA DI UN TIPO DOCUMENTO NON COLLEGATO CON REGISTRO IVA", MsgBoxStyle.Information) : Exit Sub : End If
        If SegnaDdtFatt.Value = True And Riva.Value <> "" Then : MsgBox("Non si può spuntare la casella '" & SegnaDdtFatt.zCaption & "' perchè il tipo documento è collegato ad un registro iva", MsgBoxStyle.Information) : Exit Sub : End If
        ' Orders and offers (c-ORD, f-ORD, c-OFF, f-OFF) must not move stock. Fatturo is accepted
        ' only on delivery notes, orders and offers.
        If (TipoLogiaDoc.Value = "c-ORD" Or TipoLogiaDoc.Value = "f-ORD" Or TipoLogiaDoc.Value = "c-OFF" Or TipoLogiaDoc.Value = "f-OFF") And
            CS.Value <> "" Then
            MsgBlu(CS, "Sulla tipologia " + TipoLogiaDoc.Value + " non bisogna impostare la movimentazione magazino", Me)
            Exit Sub
        End If
        If Fatturo.Value = True AndAlso Not (TipoLogiaDoc.Value = "c-DDT" Or TipoLogiaDoc.Value = "f-DDT" Or
                                             TipoLogiaDoc.Value = "c-ORD" Or TipoLogiaDoc.Value = "f-ORD" Or TipoLogiaDoc.Value = "c-OFF" Or TipoLogiaDoc.Value = "f-OFF") Then : MsgBox("La possibilità di scaricare o fatturare è prevista solo per le tipologie c-DDT, f-DDT, c-ORD , f-ORD c-OFF , f-OFF", MsgBoxStyle.Information) : Exit Sub : End If

        ' A linked type is accepted only with typology f-MOV. Even then, the second message only
        ' informs the user and does not stop the save.
        If TipoDocCollegato.Value <> "" Then
            If TipoLogiaDoc.Value <> "f-MOV" Then : MsgBox("Il tipo documento collegato non è possibile inserirlo se tipologia diversa da 'c-MOV'", MsgBoxStyle.Information) : Exit Sub : End If
            MsgBox("Il tipo documento collegato è gestibile solo nel caso in cui siano state implementata apposite funzioni personalizzate", MsgBoxStyle.Information)
        End If
        ' This comparison only matters when TipoDocCollegato is set, because an empty cod has
        ' already been rejected above.
        If TipoDocCollegato.Value = cod.Value Then : MsgBox("Il tipo documento collegato non può essere il tipo documento stesso", MsgBoxStyle.Information) : Exit Sub : End If

        ' The first letter of the typology, upper-cased, is compared with Cfp. For example "c-FA"
        ' gives "C", so Cfp "F" raises this warning. The save still goes ahead, and self-invoice
        ' types are exempt.
        If UCase(Mid(TipoLogiaDoc.Value, 1, 1)) <> Cfp.Value AndAlso
            RiservatoAutofatture.Value = False Then
            MsgBox("Per la tipologia " + TipoLogiaDoc.Value + " normalmente bisognerebbe impostare C=clienti, solo in casi eccezionali F=fornitori " + Cfp.Value)
        End If
        ' ScaricoDb and ScaricoUnoCaricoMolti exclude each other, and both need f-MOV. ScaricoDb
        ' is refused with CS "S", and ScaricoUnoCaricoMolti with CS "C".
        If ScaricoDb.Value = True And ScaricoUnoCaricoMolti.Value = True Then : MsgBox("Non è possibile selezionare sia 'scarico distinta base' che 'ScaricoUnoCaricoMolti' ", MsgBoxStyle.Information) : Exit Sub : End If
        If ScaricoDb.Value = True Then ' TipoLogiaDoc = f-MOV e CS deve essere diverso da S
            If TipoLogiaDoc.Value <> "f-MOV" Then : MsgBox("'Consenti scarico distinta base' può essere selezionato solo per la tipologia f-MOV", MsgBoxStyle.Information) : Exit Sub : End If
            If CS.Value = "S" Then : MsgBox("'Consenti scarico distinta base' non può essere selezionato se CS=S", MsgBoxStyle.Information) : Exit Sub : End If
        End If
        If ScaricoUnoCaricoMolti.Value = True Then ' TipoLogiaDoc = f-MOV e CS deve essere diverso da C
            If TipoLogiaDoc.Value <> "f-MOV" Then : MsgBox("'ScaricoUnoCaricoMolti' può essere selezionato solo per la tipologia f-MOV", MsgBoxStyle.Information) : Exit Sub : End If
            If CS.Value = "C" Then : MsgBox("'ScaricoUnoCaricoMolti' non può essere selezionato se CS=C", MsgBoxStyle.Information) : Exit Sub : End If
        End If
        ' DocRettScar is accepted only when CS is "S" or empty.
        If DocRettScar.Value = True AndAlso (CS.Value <> "S" And CS.Value <> "") Then : MsgBox("La spunta su " & ControlChars.CrLf & "''" & DocRettScar.zCaption & "''" & ControlChars.CrLf & " è consentita solo se scarico di magazzino o documento senza movimentazione magazzino", MsgBoxStyle.Information) : Exit Sub : End If

        ' The stricter rules apply only to an existing type that already has rows in fatture,
        ' looked up by the loaded code. For typology, CS, Mag and linked type, the control is
        ' reset to the stored value before leaving. For Riva, DocRettScar and RetInv, the save is
        ' simply refused and the control keeps the user's value.
        If NuovoDoc = False AndAlso db.Esiste("fatture", "tipodoc", TaInte("cod").Value) Then
            If TaInte("TipoLogiaDoc").Value <> TipoLogiaDoc.Value Then : MsgBox("NON SI PUO'MODIFICARE IL TIPO IN QUANTO SONO GIA' INSERITI DOCUMENTI SU QUESTO TIPO", MsgBoxStyle.Information) : TipoLogiaDoc.Value = TaInte("TipoLogiaDoc").Value : Exit Sub : End If
            If TaInte("CS").Value <> CS.Value Then : MsgBox("NON SI PUO'MODIFICARE IL TIPO MOVIMENTAZIONE MAGAZZINO IN QUANTO SONO GIA' INSERITI DOCUMENTI SU QUESTO TIPO", MsgBoxStyle.Information) : CS.Value = TaInte("CS").Value : Exit Sub : End If
            If TaInte("Mag").Value <> Mag.Value Then : MsgBox("NON SI PUO'MODIFICARE IL MAGAZZINO DI MOVIMENTAZIONE IN QUANTO SONO GIA' INSERITI DOCUMENTI SU QUESTO TIPO", MsgBoxStyle.Information) : Mag.Value = TaInte("MAG").Value : Exit Sub : End If
            If TaInte("TipoDocCollegato").Value <> TipoDocCollegato.Value Then : MsgBox("NON SI PUO'MODIFICARE IL 'TIPO DOCUMENTO COLLEGATO' IN QUANTO SONO GIA' INSERITI DOCUMENTI SU QUESTO TIPO", MsgBoxStyle.Information) : TipoDocCollegato.Value = TaInte("TipoDocCollegato").Value : Exit Sub : End If
            If TaInte("RIVA").Value <> Riva.Value Then : MsgBox("NON SI PUO'MODIFICARE IL REGISTRO IVA IN QUANTO CI SONO GIA'REGISTRAZIONI SU QUESTO TIPO DOCUMENTO", MsgBoxStyle.Information) : Exit Sub : End If
            If TaInte("DocRettScar").Value <> DocRettScar.Value Then : MsgBox("NON SI PUO'MODIFICARE LA SPUNTA SU " & ControlChars.CrLf & "''" & DocRettScar.zCaption & "''" & ControlChars.CrLf & "IN QUANTO CI SONO GIA'REGISTRAZIONI SU QUESTO TIPO DOCUMENTO", MsgBoxStyle.Information) : Exit Sub : End If
            ' Changing decimals, TotColliAuto or TotPesoAuto on a type already in use only asks
            ' for confirmation. The And-also makes the prompt appear only when the value actually
            ' differs.
            If (TaInte("DECP").Value <> DecP.Value Or TaInte("DECQ").Value <> DecQ.Value) AndAlso _
                MsgBox("SE SI MODIFICANO LE IMPOSTAZIONI DEI DECIMALI" & vbLf & _
                       "i documenti precedentemente registrati potebbero perdere i decimali inseriti nelle quantità o nei prezzi" & vbLf & _
                       "proseguo ugualmente", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Information) = MsgBoxResult.No Then Exit Sub

            If TaInte("RetInv").Value <> RetInv.Value Then : MsgBox("NON SI PUO'MODIFICARE la casella " & RetInv.zCaption & " IN QUANTO CI SONO GIA'REGISTRAZIONI SU QUESTO TIPO DOCUMENTO", MsgBoxStyle.Information) : Exit Sub : End If

            If TaInte("TotColliAuto").Value <> TotColliAuto.Value AndAlso _
                MsgBox("SE SI MODIFICA TotColliAuto " & vbLf & _
                       "i documenti già registrati potebbero presentare dei problemi" & vbLf & _
                       "proseguo ugualmente", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Information) = MsgBoxResult.No Then Exit Sub

            If TaInte("TotPesoAuto").Value <> TotPesoAuto.Value AndAlso _
                MsgBox("SE SI MODIFICA TotPesoAuto " & vbLf & _
                       "i documenti già registrati potebbero presentare dei problemi" & vbLf & _
                       "proseguo ugualmente", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Information) = MsgBoxResult.No Then Exit Sub
        End If

        ' NoOrdImp is accepted only on order and offer typologies.
        If NoOrdImp.Value = True AndAlso (TipoLogiaDoc.Value <> "c-ORD" And
                                          TipoLogiaDoc.Value <> "f-ORD" And
                                          TipoLogiaDoc.Value <> "c-OFF" And
                                          TipoLogiaDoc.Value <> "f-OFF") Then
            MsgBox("La casella" & ControlChars.CrLf & " '" & NoOrdImp.zCaption & "'" & ControlChars.CrLf & "si può spuntare solamente sui documenti della tipologia ordine", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' The three header images are copied from the combo boxes before the remaining checks. If
        ' a later check fails, the fields already hold the new selections, but nothing has been
        ' saved.
        ImmagineIntestazione.Value = ComboImmagini.SelectedItem
        ImmagineIntestazione2.Value = ComboImmagini2.SelectedItem
        ImmagineIntestazione3.Value = ComboImmagini3.SelectedItem

        ' These confirmations apply to every existing type, whether or not documents exist on it.
        ' Any No answer stops the save.
        If NuovoDoc = False Then
            If (TaInte("tipostampa").Value <> TipoStampa.Value Or
               TaInte("modellostampa").Value <> ModelloStampa.Value) AndAlso _
               MsgBox("SE SI MODIFICANO TIPO O MODELLO STAMPA" & vbLf & _
                      "i documenti già registrati potebbero presentare dei problemi" & vbLf & _
                      "proseguo ugualmente", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Information) = MsgBoxResult.No Then Exit Sub
            If TaInte("notavar").Value <> NotaVar.Value AndAlso _
               MsgBox("SE SI MODIFICA la casella NOTA DI VARIAZIONE " & vbLf & _
                      "i documenti già registrati potebbero presentare dei problemi" & vbLf & _
                      "proseguo ugualmente", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Information) = MsgBoxResult.No Then Exit Sub
            If TaInte("descrperfat").Value <> DescrPerFat.Value AndAlso _
               MsgBox("SE SI MODIFICA la 'scritta che appare in stampa' " & vbLf & _
                      "i documenti già registrati, se ristampati, evidenzieranno una scritta diversa" & vbLf & _
                      "proseguo ugualmente", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Information) = MsgBoxResult.No Then Exit Sub
        End If

        ' A print type needs a print model. Prices must have 2 to 4 decimals and quantities 0 to
        ' 4, so DecP 1 or DecQ 5 is rejected.
        If TipoStampa.Value <> "" And ModelloStampa.Value = "" Then
            MsgBox("Bisogna impostare il modello stampa", MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        If DecP.Value < 2 Or
           DecP.Value > 4 Then : MsgBlu(DecP, "Decimali prezzi: valore errato", Me) : Exit Sub : End If

        If DecQ.Value < 0 Or
           DecQ.Value > 4 Then : MsgBlu(DecQ, "Decimali quantità: valore errato", Me) : Exit Sub : End If

        ' A warehouse makes sense only with stock movement. Without CS, Mag is cleared and the
        ' save is refused.
        If CS.Value = "" And Mag.Value <> "" Then : MsgBlu(Mag, "Il magazzino di movimentazione si può inserire solo se è impostata la movimentazione di magazzino", Me) : Mag.Value = "" : Exit Sub : End If
        ' RetInv needs f-MOV and NoVal. It cannot be combined with either unloading option, with a
        ' VAT register or with Fatturo.
        If RetInv.Value = True Then ' retinv = per cedere il prodotto alla rivendita occorre uno scarico tanto varrebbe sputare il documento di scarico
            If ScaricoDb.Value = True Then : MsgBlu(RetInv, "La spunta su " & RetInv.zCaption & " non è consentita su documenti di scarico distinta base", Me) : Exit Sub : End If
            If ScaricoUnoCaricoMolti.Value = True Then : MsgBlu(RetInv, "La spunta su " & RetInv.zCaption & " non è consentita su documenti di ScaricoUnoCaricoMolti", Me) : Exit Sub : End If
            If Riva.Value <> "" Then : MsgBlu(RetInv, "La spunta su " & RetInv.zCaption & " non è consentita su documenti collegati con registro iva", Me) : Exit Sub : End If
            If Fatturo.Value = True Then : MsgBlu(RetInv, "La spunta su " & RetInv.zCaption & " non è consentito su documenti da fatturare", Me) : Exit Sub : End If
            If NoVal.Value = False Then : MsgBlu(RetInv, "Con la spunta su " & RetInv.zCaption & " bisogna anche selezionare " & NoVal.zCaption, Me) : Exit Sub : End If
            If TipoLogiaDoc.Value <> "f-MOV" Then : MsgBox("La spunta su " & RetInv.zCaption & " può essere selezionata solo per la tipologia f-MOV", MsgBoxStyle.Information) : Exit Sub : End If
        End If


        ' DdtConPrezzi is limited to delivery notes and StScadPag to the four invoice typologies.
        ' AttivoDatiTrasp is limited to orders and offers.
        If DdtConPrezzi.Value = True And (TipoLogiaDoc.Value <> "c-DDT" And TipoLogiaDoc.Value <> "f-DDT") Then : MsgBlu(DdtConPrezzi, "Impossibile selezionare " & DdtConPrezzi.zCaption & " con la tipologia " + TipoLogiaDoc.Value, Me) : Exit Sub : End If
        If StScadPag.Value = True And (TipoLogiaDoc.Value <> "c-FA" And
                                       TipoLogiaDoc.Value <> "c-FF" And
                                       TipoLogiaDoc.Value <> "f-FA" And
                                       TipoLogiaDoc.Value <> "f-FF") Then : MsgBlu(StScadPag, "Impossibile selezionare " & StScadPag.zCaption & " con la tipologia " + TipoLogiaDoc.Value, Me) : Exit Sub : End If
        If AttivoDatiTrasp.Value = True And (TipoLogiaDoc.Value <> "c-ORD" And
                                             TipoLogiaDoc.Value <> "f-ORD" And
                                             TipoLogiaDoc.Value <> "c-OFF" And
                                             TipoLogiaDoc.Value <> "f-OFF") Then : MsgBlu(AttivoDatiTrasp, "Impossibile selezionare " & AttivoDatiTrasp.zCaption & " con la tipologia " + TipoLogiaDoc.Value, Me) : Exit Sub : End If

        ' The check for another default element runs before the lock, so leaving here needs no
        ' unlock.
        If EsisteGiaAltroElementoPredefinito(Predef, Tabe, TaInte("cod").Value, db, Me) Then Exit Sub
        ' From here until the save, every early exit must release the table lock first. The two
        ' exits below do so.
        db.LockTabella(Tabe)
        ' The duplicate-code and referential checks run only when the code has changed. An
        ' unchanged code is just overwritten in its own record.
        If cod.Value <> TaInte("cod").Value Then
            If db.Esiste(Tabe, "cod", cod.Value) Then
                MsgBlu(cod, "E' stato inserito un codice già esistente", Me)
                db.UnLockTabella(Tabe)
                Exit Sub
            End If
            ' A True result from IntegritaReferenziale blocks the rename. Focus goes back to the
            ' code field.
            If IntegritaReferenziale() = True Then
                db.UnLockTabella(Tabe)
                cod.Focus()
                Exit Sub
            End If
        End If
        SalvaRecordTabella(TaInte, db, Me, Tabe)
        ' TaInte is disposed right after saving, so any later use of it in this handler would be
        ' invalid.
        TaInte.Dispose()
        MsgBox("Salvato Tipo documento per Fatture, ddt, ordini e movimentazione magazzino " + cod.Value, MsgBoxStyle.Information)
        ' Rt1 is cleared before cod is assigned, so its value really changes even when it already
        ' held the same code.
        Rt1.Value = ""
        Rt1.Value = cod.Value
        VideataIniziale(1)
    End Sub
End Class
