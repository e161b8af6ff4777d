' Builds an invoice on this form from delivery documents read through Recordset. The header is
' taken from the source document's record, and the user is asked before its payment and bank data
' replace the values already on the form. The source's rows in Fatture_r are then copied into new
' body rows. Every body row goes through the same sequence: set NuovaRigaCorpo, call
' FunzNuovaRigaCorpo, fill the *Corpo fields, then commit with FunzConfermaRigaCorpo, where zero
' means the row was rejected and is removed with FunzEliminaRigaCorpo. RagruppoRighe can then
' merge the invoice's rows, and Ddt_n_del builds the reference text for a source document.
Imports MdbSQL, GeneralCls

Partial Public Class RegFatture
    Inherits System.Windows.Forms.Form


    Private Function CreaIntestazioneFatturaDaDdt(ByVal ArticoloDocumentoDaFatturare As Long, ByVal RsDocumento As Recordset, ByVal EstremiDoc As String) As Boolean
        Dim Result As Boolean = True

        ' The invoice date comes from DtFatture, not from the source document.
        Data.Value = DtFatture.Value
        CFPInte.Value = RsDocumento("cfp").Value
        ContoInte.Value = RsDocumento("conto").Value
        RagSocA.Value = RsDocumento("RagSocA").Value

        Dim RagSocBdaCliente As Object = RagSocB.Value
        ' The four payment and bank checks are skipped only when an automatic run
        ' (OperazAutomInCorso = 1) and CodPagDaCliente are both true; the non-short-circuit And
        ' evaluates both sides.
        If Not (OperazAutomInCorso = 1 And CodPagDaCliente.Value = True) Then

            ' An empty source value never overwrites the form's value. A different non-empty value
            ' replaces it only if the user answers Yes. The IBAN and bank blocks below follow the
            ' same pattern.
            If RsDocumento("pagamento").Value <> "" Then
                If Pagamento.Value <> RsDocumento("pagamento").Value Then
                    If MsgBox("cliente " & RsDocumento("conto").Value & vbNewLine &
                       "       - campo " & Pagamento.zCaption & " :   " & Pagamento.Value & vbLf &
                       "       - lo modifico con quello del " & EstremiDoc & " : " & RsDocumento("pagamento").Value,
                       vbApplicationModal + vbYesNo + vbQuestion, ) = vbYes Then
                        Pagamento.Value = RsDocumento("pagamento").Value
                    End If
                End If
            End If

            If RsDocumento("descrpagamento").Value <> "" Then
                If DescrPagamento.Value <> RsDocumento("descrpagamento").Value Then
                    If MsgBox("cliente " & RsDocumento("conto").Value & vbNewLine &
                       "       - campo " & DescrPagamento.zCaption & " :   " & DescrPagamento.Value & vbLf &
                       "       - lo modifico con quello del " & EstremiDoc & " : " & RsDocumento("descrpagamento").Value,
                       vbApplicationModal + vbYesNo + vbQuestion, ) = vbYes Then
                        DescrPagamento.Value = RsDocumento("descrpagamento").Value
                    End If
                End If
            End If

            If RsDocumento("iban").Value <> "" Then
                If Iban.Value <> RsDocumento("iban").Value Then
                    If MsgBox("cliente " & RsDocumento("conto").Value & vbNewLine &
                       "       - campo " & Iban.zCaption & " :   " & Iban.Value & vbLf &
                       "       - lo modifico con quello del " & EstremiDoc & " : " & RsDocumento("iban").Value,
                       vbApplicationModal + vbYesNo + vbQuestion, ) = vbYes Then
                        Iban.Value = RsDocumento("iban").Value
                    End If
                End If
            End If

            If RsDocumento("Banca").Value <> "" Then
                If Banca.Value <> RsDocumento("Banca").Value Then
                    ' Unlike the three blocks above, this prompt names the client by RagSocA
                    ' instead of conto.
                    If MsgBox("cliente " & RsDocumento("RagSocA").Value.ToString & vbNewLine &
                       "       - campo " & Banca.zCaption & " :   " & Banca.Value & vbLf &
                       "       - lo modifico con quello del " & EstremiDoc & " : " & RsDocumento("Banca").Value,
                       vbApplicationModal + vbYesNo + vbQuestion, ) = vbYes Then
                        Banca.Value = RsDocumento("Banca").Value
                    End If
                End If
            End If

        End If

        ' This notice appears for every source document with PrezziIvati set, whatever the form
        ' currently holds.
        If RsDocumento("PrezziIvati").Value = True Then
            MsgBox("il documento " & RsDocumento("tipodoc").Value & "/" & RsDocumento("NDOC").Value & " e'impostato con prezzi ivati e scorporo, altri documenti da fatturare devono essere impostati allo stesso modo, altrimenti la fattura non sarà calcolata correttamente", MsgBoxStyle.Information)
        End If
        ' The comparison must run before the next line overwrites the flag. When several documents
        ' are invoiced in sequence, the flag of the last one processed remains on the invoice.
        If PrezziIvati.Value <> RsDocumento("PrezziIvati").Value Then
            MsgBox("il documento " & RsDocumento("tipodoc").Value & "/" & RsDocumento("NDOC").Value & " ha la casella 'prezzi ivati' impostata diversamente dalla fattura (la fattura potrebbe non essere calcolata correttamente)",
                        vbApplicationModal + MsgBoxStyle.Information)
        End If
        PrezziIvati.Value = RsDocumento("PrezziIvati").Value
        Varie2.Value = RsDocumento("varie2").Value
        Return Result
    End Function


    ''' <summary>
    ''' Returns True on every path, including when a row is rejected. xQuantResiInVarieUmx selects
    ''' whether the quantity in VarieUmx is subtracted from each copied row.
    ''' </summary>
    Private Function CreaRigheFatturaDaDdt(ByVal ArticoloDocumentoDaFatturare As Long, ByVal RsDocumento As Recordset, ByVal EstremiDoc As String, ByVal xQuantResiInVarieUmx As Boolean) As Boolean
        Dim Result As Boolean = True
        Dim rs As New Recordset
        Dim mess As String

        ' When rows are not grouped, a separate descriptive row holding EstremiDoc is inserted
        ' first, so the copied rows follow their document reference.
        If RaggruppoRigheDdt.Value = False Then

            NuovaRigaCorpo = True
            FunzNuovaRigaCorpo()

            DescrizioneCorpo.Value = EstremiDoc
            ' If the reference row is rejected, it is removed and all of the document's rows are
            ' skipped. The jump still reaches the Dispose of rs.
            If FunzConfermaRigaCorpo(EstremiDoc, False, "", False, False) = 0 Then
                MsgBox(EstremiDoc & vbNewLine & "impossibile inserire riga con estremi ddt ")
                FunzEliminaRigaCorpo()
                GoTo fuori
            End If
        End If

        ' Reads only the source rows not flagged Escludo, in their original posi order.
        rs.Open(db, "Select * from fatture_r" &
                 " Where " & Ge.Cw("Fatture_r.Articolo", "=", ArticoloDocumentoDaFatturare) & " and " & Ge.Cw("Fatture_r.Escludo", "=", False) & " order by posi", False, "", Nothing, False, False, Nothing, 30)
        While Not rs.NoMatch
            ' A source row is skipped if some Fatture_r row already points to it through
            ' ArtDdtFat/NLDdtFat. Because of this, repeating the import does not bill the same row
            ' twice.
            If Not db.Esiste("Fatture_r", {"ArtDdtFat", rs("Articolo").Value, "NLDdtFat", rs("NL").Value}) Then
                ' AndAlso skips the check when the option is off. A row with quantity 5 and price
                ' 0 raises the notice but is still inserted.
                If SegnaloPrezziMancanti.Value = True AndAlso (rs("Quantita").Value <> 0 And rs("Prezzo").Value = 0) Then
                    MsgBox(EstremiDoc & vbNewLine &
                           rs("CodiceRiga").Value & vbNewLine & rs("Descrizione").Value & vbNewLine &
                            "è inserita la quantità " & Format(rs("Quantita").Value, "#.#") & " ma manca il prezzo", vbInformation)
                End If
                NuovaRigaCorpo = True
                FunzNuovaRigaCorpo()

                CodiceRigaCorpo.Value = rs("CodiceRiga").Value
                CodPrCliCorpo.Value = rs("CodPrCli").Value
                If DescrDaAnagraficaProdotti.Value = False Then
                    DescrizioneCorpo.Value = rs("Descrizione").Value
                Else
                    ' With DescrDaAnagraficaProdotti set, the description is looked up in
                    ' CodiciRiga by the row code, replacing the document's text.
                    DescrizioneCorpo.Value = db.RicTabN("CodiciRiga", "Descrizione", {"Cod", CodiceRigaCorpo.Value})
                End If
                If SoloPrimaRigaDescr.Value = True Then
                    ' Keeps only the text before the first line break of the description.
                    Dim s() As String = DescrizioneCorpo.Value.ToString.Split(vbNewLine)
                    DescrizioneCorpo.Value = s(0)
                End If
                UMCorpo.Value = rs("UM").Value

                If xQuantResiInVarieUmx = False Then
                    QuantitaCorpo.Value = rs("Quantita").Value
                Else
                    ' Example: Quantita 10 and VarieUmx 3 give 7, and " -r" is appended to the
                    ' description. When VarieUmx is 0 the quantity is unchanged and nothing is
                    ' appended.
                    QuantitaCorpo.Value = rs("Quantita").Value - rs("VarieUmx").Value
                    If rs("VarieUmx").Value <> 0 Then
                        DescrizioneCorpo.Value += " -r"
                    End If
                End If

                PrezzoCorpo.Value = rs("Prezzo").Value
                Sc1Corpo.Value = rs("Sc1").Value
                Sc2Corpo.Value = rs("Sc2").Value
                Sc3Corpo.Value = rs("Sc3").Value
                ' The stored Importo is copied as is, not recalculated from quantity, price and
                ' discounts.
                ImportoCorpo.Value = rs("Importo").Value

                CodIvaCorpo.Value = rs("CodIva").Value
                CfpCorpo.Value = rs("Cfp").Value
                ContoCorpo.Value = rs("Conto").Value
                RitACorpo.Value = rs("RitA").Value
                ImpRitACorpo.Value = rs("ImpRitA").Value
                ContoRitACorpo.Value = rs("ContoRitA").Value
                RitBCorpo.Value = rs("RitB").Value
                ImpRitBCorpo.Value = rs("ImpRitB").Value
                ContoRitBCorpo.Value = rs("ContoRitB").Value
                SolaIva.Value = rs("SolaIva").Value

                ArtDdtFat.Value = RsDocumento("ARTICOLO").Value
                NLDdtFat.Value = rs("NL").Value

                ' Every row copied by this routine is marked with SaldoDdt.
                SaldoDdt.Value = True
                If FunzConfermaRigaCorpo(EstremiDoc, False, "", False, False) = 0 Then
                    MsgBox(EstremiDoc & vbNewLine & "impossibile inserire riga" & vbNewLine & rs("CodiceRiga").Value & vbNewLine & rs("Descrizione").Value)
                    FunzEliminaRigaCorpo()
                    ' A rejected row stops the loop, so the source rows after it are not copied.
                    Exit While
                End If
            End If

            rs.MoveNext()
        End While
fuori:
        rs.Dispose()


        Return Result
    End Function


    ''' <summary>
    ''' Merges the current invoice's rows that share code, description, unit, price, discounts, VAT
    ''' and withholding data, summing their quantities. The rows are appended after the existing
    ''' ones, and then every row up to the previously recorded position is deleted.
    ''' </summary>
    Private Sub RagruppoRighe()
        Dim Posi As Integer
        Dim rs As New Recordset
        Dim s As String

        ' Reads the position value of the rows present before grouping. Only rows up to this value
        ' are deleted at the end, so the grouped rows inserted afterwards must lie above it.
        Posi = db.UltimoValore("FATTURE_R", "Posi", {"Articolo", TaInte("Articolo").Value}, False)

        'Raggruppo le righe della fattura
        s = "Select         CodiceRiga, CodPrCli, Descrizione, SUM(Quantita) As Quantita, um, Prezzo, sc1, sc2, sc3, SolaIva, CodIva, CFP, Conto, RitA, ImpRitA, RitB, ImpRitB, ContoRitA, ContoRitB"
        s += " From Fatture_R"
        s += " where " & Ge.Cw("articolo", "=", TaInte("Articolo").Value)
        s += " Group By CodiceRiga, CodPrCli, Descrizione,                                     um, Prezzo, sc1, sc2, sc3, SolaIva, CodIva, CFP, Conto, RitA, ImpRitA, RitB, ImpRitB, ContoRitA, ContoRitB"
        s += " order by CodiceRiga, Descrizione"

        rs.Open(db, s, False, "", Nothing, False, False, Nothing, 30)
        While Not rs.NoMatch
            NuovaRigaCorpo = True
            FunzNuovaRigaCorpo()

            CodiceRigaCorpo.Value = rs("CodiceRiga").Value
            CodPrCliCorpo.Value = ""
            DescrizioneCorpo.Value = rs("Descrizione").Value
            UMCorpo.Value = rs("UM").Value
            QuantitaCorpo.Value = rs("Quantita").Value
            PrezzoCorpo.Value = rs("Prezzo").Value
            Sc1Corpo.Value = rs("Sc1").Value
            Sc2Corpo.Value = rs("Sc2").Value
            Sc3Corpo.Value = rs("Sc3").Value
            ' The amount is recomputed from the summed quantity, because stored amounts are not
            ' part of the grouping. Example: two rows with quantity 2 and 3 at the same price
            ' become one row of quantity 5, priced by CalcolaImporto.
            ImportoCorpo.Value = CalcolaImporto(QuantitaCorpo.Value, PrezzoCorpo.Value, Sc1Corpo.Value, Sc2Corpo.Value, Sc3Corpo.Value, ImportoScCorpo.Value)
            CodIvaCorpo.Value = rs("CodIva").Value
            CfpCorpo.Value = rs("Cfp").Value
            ContoCorpo.Value = rs("Conto").Value
            RitACorpo.Value = rs("RitA").Value
            ImpRitACorpo.Value = rs("ImpRitA").Value
            ContoRitACorpo.Value = rs("ContoRitA").Value
            RitBCorpo.Value = rs("RitB").Value
            ImpRitBCorpo.Value = rs("ImpRitB").Value
            ContoRitBCorpo.Value = rs("ContoRitB").Value
            SolaIva.Value = rs("SolaIva").Value

            ArtDdtFat.Value = 0
            NLDdtFat.Value = 0

            ' A rejected grouped row is removed, but the loop continues and the originals are
            ' still deleted afterwards.
            If FunzConfermaRigaCorpo("", False, "", False, False) = 0 Then
                MsgBox("Raggruppamento righe: impossibile inserire riga " & vbNewLine & rs("CodiceRiga").Value & vbNewLine & rs("Descrizione").Value, vbInformation)
                FunzEliminaRigaCorpo()
            End If
            rs.MoveNext()
        End While
        rs.Dispose()
        db.Execute("Delete from fatture_r  where " & Ge.Cw("articolo", "=", TaInte("Articolo").Value) & " and " & Ge.Cw("posi", "<=", Posi), True)  'Elimino le righe finché non ho inserito le nuove così aggiorno anche eventuali tabelle collegate
    End Sub


    ''' <summary>
    ''' FormatoDdt is Empty whenever the Select statements run, so the result is "DDT n.", then
    ''' TipoDoc/NumDoc, then " del " and the date converted to text. For example, TipoDoc "B" and
    ''' NumDoc 12 give "DDT n.B/12 del " followed by the date.
    ''' </summary>
    Private Function Ddt_n_del(ByVal TipoDoc As String, ByVal NumDoc As Long, ByVal DtDoc As Date) As String
        Dim Result As String
        Dim NDocX As String
        Dim FormatoDdt As VariantType = VariantType.Empty

        NDocX = TipoDoc & "/" & NumDoc

        Select Case FormatoDdt
            Case VariantType.Empty
                NDocX = TipoDoc & "/" & NumDoc
            Case Else
                NDocX = NumDoc
        End Select
        FormatoDdt = VariantType.Empty
        Select Case FormatoDdt
            Case VariantType.Empty
                Result = "DDT n." & NDocX & " del " & DtDoc
            Case Else
                If Len(FormatoDdt + " " + CStr(NumDoc) + " del " + Ge.DtToString(DtDoc)) < 41 Then
                    Result = FormatoDdt + " " + CStr(NumDoc) + " del " + CStr(DtDoc)
                Else
                    Result = FormatoDdt + " " + CStr(NumDoc) + vbNewLine + "del " + Ge.DtToString(DtDoc)
                End If
        End Select

        Return Result
    End Function


End Class
