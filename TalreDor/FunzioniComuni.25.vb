' Builds electronic-invoice XML as plain text, with one function per block of elements, each
' returning a string that the caller concatenates into the full document. Every element goes
' through X_X, which formats the value by its runtime type, decides whether to emit it, and wraps
' it in an opening and closing tag on its own tab-indented line. Several block builders return an
' empty string when all their key fields are empty, so the result can be appended without a check.
' The functions share no state; their common rules are X_X's formatting and the Ge.Dt010180 value
' treated as an unset date.
Imports GeneralCls
Imports CertificazioneUnica.CU_Gestore
Imports itextsharp.text
Imports itextsharp.text.pdf
Partial Module FunzioniComuni

    ''' <summary>
    ''' Produces the DatiGeneraliDocumento block. Type, currency, date and number are always
    ''' written. Withholding, stamp, fund, discount and cause elements are written only when their
    ''' own gating values are present. Elements are appended in a fixed order, and that order is the
    ''' order they appear in the output.
    ''' </summary>
    Public Function DatiGeneraliDocumento(TipoDocumento As String, Divisa As String, Data As Date, Numero As String,
                                          ImportoTotaleDocumento As Decimal,
                                          Causale As String,
                                          TipoRitenuta1 As String, ImportoRitenuta1 As Decimal, AliquotaRitenuta1 As Decimal, CausalePagamento1 As String,
                                          TipoRitenuta2 As String, ImportoRitenuta2 As Decimal, AliquotaRitenuta2 As Decimal, CausalePagamento2 As String,
                                          BolloVirtuale As String, ImportoBollo As Decimal,
                                          TipoCassa As String, AlCassa As Decimal, ImportoContributoCassa As Decimal, AliquotaIVACassa As Decimal, NaturaCassa As String,
                                          Sc_Importo As Decimal, Sc_Tipo As String) As String

        Dim Stringa As String
        Stringa = "<DatiGeneraliDocumento>" & vbNewLine
        Stringa += FunzioniComuni.X_X(TipoDocumento, "TipoDocumento", , True)
        Stringa += FunzioniComuni.X_X(Divisa, "Divisa", , True)
        Stringa += FunzioniComuni.X_X(Data, "Data", , True)
        Stringa += FunzioniComuni.X_X(Numero, "Numero", , True)
        ' Outer gate for withholdings: the summed amounts and rates must be nonzero and at least
        ' one type or payment cause must be non-empty. If both slots are zero or blank, no
        ' DatiRitenuta element is produced at all.
        If ImportoRitenuta1 + AliquotaRitenuta1 + ImportoRitenuta2 + AliquotaRitenuta2 <> 0 And CausalePagamento1 & TipoRitenuta1 & CausalePagamento2 & TipoRitenuta2 <> "" Then
            ' Each slot is tested on its own. For example, ImportoRitenuta1 = 100,
            ' AliquotaRitenuta1 = 20, TipoRitenuta1 = "X" and slot 2 all zero and blank gives
            ' exactly one DatiRitenuta element.
            If ImportoRitenuta1 + AliquotaRitenuta1 <> 0 And CausalePagamento1 & TipoRitenuta1 <> "" Then
                Stringa += "<DatiRitenuta>" & vbNewLine
                ' Ndecimali is read only for Decimal values, so the -1 passed with this String has
                ' no effect.
                Stringa += FunzioniComuni.X_X(TipoRitenuta1, "TipoRitenuta", -1)
                Stringa += FunzioniComuni.X_X(ImportoRitenuta1, "ImportoRitenuta", 2)
                ' Marked mandatory, so a zero rate is still written, as "0.00".
                Stringa += FunzioniComuni.X_X(AliquotaRitenuta1, "AliquotaRitenuta", 2, True)
                Stringa += FunzioniComuni.X_X(CausalePagamento1, "CausalePagamento", , True)
                Stringa += "</DatiRitenuta>" & vbNewLine
            End If
            If ImportoRitenuta2 + AliquotaRitenuta2 <> 0 And CausalePagamento2 & TipoRitenuta2 <> "" Then
                Stringa += "<DatiRitenuta>" & vbNewLine
                Stringa += FunzioniComuni.X_X(TipoRitenuta2, "TipoRitenuta", -1)
                Stringa += FunzioniComuni.X_X(ImportoRitenuta2, "ImportoRitenuta", 2)
                Stringa += FunzioniComuni.X_X(AliquotaRitenuta2, "AliquotaRitenuta", 2, True)
                Stringa += FunzioniComuni.X_X(CausalePagamento2, "CausalePagamento", , True)
                Stringa += "</DatiRitenuta>" & vbNewLine
            End If
        End If
        ' The stamp block depends only on BolloVirtuale being non-empty. ImportoBollo is then
        ' written only if nonzero, because it is not mandatory.
        If BolloVirtuale <> "" Then
            Stringa += "<DatiBollo>" & vbNewLine
            Stringa += FunzioniComuni.X_X(BolloVirtuale, "BolloVirtuale")
            Stringa += FunzioniComuni.X_X(ImportoBollo, "ImportoBollo", 2)
            Stringa += "</DatiBollo>" & vbNewLine
        End If
        ' Both conditions must hold: a fund type, and a nonzero sum of rate, contribution and VAT
        ' rate. Inside the block, only AliquotaIVA is forced out when zero.
        If TipoCassa <> "" And ImportoContributoCassa + AlCassa + AliquotaIVACassa <> 0 Then
            Stringa += "<DatiCassaPrevidenziale>" & vbNewLine
            Stringa += FunzioniComuni.X_X(TipoCassa, "TipoCassa")
            Stringa += FunzioniComuni.X_X(AlCassa, "AlCassa", 2)
            Stringa += FunzioniComuni.X_X(ImportoContributoCassa, "ImportoContributoCassa", 2)
            Stringa += FunzioniComuni.X_X(AliquotaIVACassa, "AliquotaIVA", 2, True)
            Stringa += FunzioniComuni.X_X(NaturaCassa, "Natura")
            Stringa += "</DatiCassaPrevidenziale>"
        End If
        ' A document-level discount or surcharge is emitted only when its amount is nonzero. The
        ' type alone does not trigger it.
        If Sc_Importo <> 0 Then
            Stringa += "<ScontoMaggiorazione>" & vbNewLine
            Stringa += FunzioniComuni.X_X(Sc_Tipo, "Tipo")
            Stringa += FunzioniComuni.X_X(Sc_Importo, "Importo", 2)
            Stringa += "</ScontoMaggiorazione>" & vbNewLine
        End If
        ' Not mandatory, so a zero total leaves only a blank line in the output.
        Stringa += FunzioniComuni.X_X(ImportoTotaleDocumento, "ImportoTotaleDocumento", 2)
        Stringa += FunzioniComuni.X_X(Causale, "Causale")
        Stringa += "</DatiGeneraliDocumento>" & vbNewLine

        Return Stringa

    End Function
    ''' <summary>
    ''' Returns an empty string when the document id and all three codes are empty. Data is not part
    ''' of the test, so a date alone never produces the block.
    ''' </summary>
    Public Function DatiOrdineAcquisto(IdDocumento As String, Data As Date,
                                       CodiceCUP As String, CodiceCIG As String, CodiceCommessaConvenzione As String) As String
        Dim Stringa As String = ""

        If IdDocumento & CodiceCIG & CodiceCUP & CodiceCommessaConvenzione <> "" Then
            Stringa = "<DatiOrdineAcquisto>" & vbNewLine

            Stringa += FunzioniComuni.X_X(IdDocumento, "IdDocumento")
            ' Dates are not mandatory here, so X_X writes nothing for a date equal to Ge.Dt010180.
            Stringa += FunzioniComuni.X_X(Data, "Data")
            Stringa += FunzioniComuni.X_X(CodiceCommessaConvenzione, "CodiceCommessaConvenzione")
            Stringa += FunzioniComuni.X_X(CodiceCUP, "CodiceCUP")
            Stringa += FunzioniComuni.X_X(CodiceCIG, "CodiceCIG")
            Stringa += "</DatiOrdineAcquisto>" & vbNewLine
        End If

        Return Stringa
    End Function
    ''' <summary>
    ''' Same gate and layout as DatiOrdineAcquisto, without the commission/agreement code, under the
    ''' DatiFattureCollegate tag.
    ''' </summary>
    Public Function DatiFattureCollegate(IdDocumento As String, Data As Date,
                                        CodiceCUP As String, CodiceCIG As String) As String
        Dim Stringa As String = ""

        If IdDocumento & CodiceCIG & CodiceCUP <> "" Then
            Stringa = "<DatiFattureCollegate>" & vbNewLine

            Stringa += FunzioniComuni.X_X(IdDocumento, "IdDocumento")
            Stringa += FunzioniComuni.X_X(Data, "Data")

            Stringa += FunzioniComuni.X_X(CodiceCUP, "CodiceCUP")
            Stringa += FunzioniComuni.X_X(CodiceCIG, "CodiceCIG")
            Stringa += "</DatiFattureCollegate>" & vbNewLine
        End If


        Return Stringa
    End Function
    ''' <summary>
    ''' Builds a DatiContratto block and returns an empty string when the id and both codes are
    ''' empty.
    ''' </summary>
    Public Function DatiOrdineContratto(IdDocumento As String, Data As Date,
                                        CodiceCUP As String, CodiceCIG As String) As String
        Dim Stringa As String = ""

        If IdDocumento & CodiceCIG & CodiceCUP & CodiceCIG <> "" Then
            Stringa = "<DatiContratto>" & vbNewLine

            Stringa += FunzioniComuni.X_X(IdDocumento, "IdDocumento")
            Stringa += FunzioniComuni.X_X(Data, "Data")

            Stringa += FunzioniComuni.X_X(CodiceCUP, "CodiceCUP")
            Stringa += FunzioniComuni.X_X(CodiceCIG, "CodiceCIG")

            Stringa += "</DatiContratto>" & vbNewLine
        End If
        Return Stringa
    End Function
    ''' <summary>
    ''' Unlike the other reference blocks, this one has no gate. The wrapper tags are always
    ''' returned, even when number and date are both unset.
    ''' </summary>
    Public Function DatiDdt(NumeroDDT As String, DataDDT As Date) As String
        Dim Stringa As String
        Stringa = "<DatiDDT>" & vbNewLine
        Stringa += FunzioniComuni.X_X(NumeroDDT, "NumeroDDT")
        Stringa += FunzioniComuni.X_X(DataDDT, "DataDDT")
        Stringa += "</DatiDDT>" & vbNewLine
        Return Stringa
    End Function
    ''' <summary>
    ''' Builds one DettaglioLinee block per invoice line. Line number, description, unit price,
    ''' total price and VAT rate are always written. Article code, up to three discounts and up to
    ''' four AltriDatiGestionali groups are added only when their gating fields are set.
    ''' </summary>
    Public Function DettaglioLinee(
                                   NumeroLinea As Integer,
                                   CodiceTipo As String, CodiceValore As String,
                                   Descrizione As String, Quantita As Decimal, UnitaMisura As String,
                                   PrezzoUnitario As Decimal,
                                   Sc_Tipo1 As String, Sc_Percentuale1 As Decimal, Sc_Importo1 As Decimal,
                                   Sc_Tipo2 As String, Sc_Percentuale2 As Decimal, Sc_Importo2 As Decimal,
                                   Sc_Tipo3 As String, Sc_Percentuale3 As Decimal, Sc_Importo3 As Decimal,
                                   PrezzoTotale As Decimal, AliquotaIVA As Decimal, Natura As String,
                                   RiferimentoAmministrazione As String,
                                   TipoDato As String, RiferimentoTesto As String, RiferimentoNumero As Decimal, RiferimentoData As Date,
                                   ADG_TipoDato1 As String, ADG_RiferimentoTesto1 As String, ADG_RiferimentoNumero1 As Decimal, ADG_RiferimentoData1 As Date,
                                   ADG_TipoDato2 As String, ADG_RiferimentoTesto2 As String, ADG_RiferimentoNumero2 As Decimal, ADG_RiferimentoData2 As Date,
                                   ADG_TipoDato3 As String, ADG_RiferimentoTesto3 As String, ADG_RiferimentoNumero3 As Decimal, ADG_RiferimentoData3 As Date,
                                   DecQ As Integer) As String
        Dim Stringa As String
        Stringa = "<DettaglioLinee>" & vbNewLine
        ' NumeroLinea is an Integer, so X_X takes its integer branch and writes it with ToString.
        Stringa += FunzioniComuni.X_X(NumeroLinea, "NumeroLinea", , True)
        ' The article code group is written when either the type or the value is non-empty. Inside
        ' it, an empty part is left out.
        If CodiceTipo & CodiceValore <> "" Then
            Stringa += "<CodiceArticolo>" & vbNewLine
            Stringa += FunzioniComuni.X_X(CodiceTipo, "CodiceTipo")
            Stringa += FunzioniComuni.X_X(CodiceValore, "CodiceValore")
            Stringa += "</CodiceArticolo>" & vbNewLine
        End If
        Stringa += FunzioniComuni.X_X(Descrizione, "Descrizione", , True)
        ' Quantity has at least two decimals. DecQ = 0 gives 3 as "3.00", while DecQ = 4 gives
        ' "3.0000".
        If DecQ <= 2 Then
            Stringa += FunzioniComuni.X_X(Quantita, "Quantita", 2)
        Else
            Stringa += FunzioniComuni.X_X(Quantita, "Quantita", DecQ)
        End If

        Stringa += FunzioniComuni.X_X(UnitaMisura, "UnitaMisura")
        ' Unit price is always written with five decimals, so 12.5 becomes "12.50000".
        Stringa += FunzioniComuni.X_X(PrezzoUnitario, "PrezzoUnitario", 5, True)
        ' A discount slot needs a type and a nonzero percentage or amount. Within the block,
        ' whichever of the two is zero is left out, because neither is mandatory.
        If Sc_Tipo1 <> "" AndAlso (Sc_Percentuale1 <> 0 Or Sc_Importo1 <> 0) Then
            Stringa += "<ScontoMaggiorazione>" & vbNewLine
            Stringa += FunzioniComuni.X_X(Sc_Tipo1, "Tipo")
            Stringa += FunzioniComuni.X_X(Sc_Percentuale1, "Percentuale", 2)
            Stringa += FunzioniComuni.X_X(Sc_Importo1, "Importo", 2)
            Stringa += "</ScontoMaggiorazione>" & vbNewLine
        End If
        If Sc_Tipo2 <> "" AndAlso (Sc_Percentuale2 <> 0 Or Sc_Importo2 <> 0) Then
            Stringa += "<ScontoMaggiorazione>" & vbNewLine
            Stringa += FunzioniComuni.X_X(Sc_Tipo2, "Tipo")
            Stringa += FunzioniComuni.X_X(Sc_Percentuale2, "Percentuale", 2)
            Stringa += FunzioniComuni.X_X(Sc_Importo2, "Importo", 2)
            Stringa += "</ScontoMaggiorazione>" & vbNewLine
        End If
        If Sc_Tipo3 <> "" AndAlso (Sc_Percentuale3 <> 0 Or Sc_Importo3 <> 0) Then
            Stringa += "<ScontoMaggiorazione>" & vbNewLine
            Stringa += FunzioniComuni.X_X(Sc_Tipo3, "Tipo")
            Stringa += FunzioniComuni.X_X(Sc_Percentuale3, "Percentuale", 2)
            Stringa += FunzioniComuni.X_X(Sc_Importo3, "Importo", 2)
            Stringa += "</ScontoMaggiorazione>" & vbNewLine
        End If
        ' Total price and VAT rate are forced out even when zero, so a zero-rated line still
        ' carries "0.00" for both.
        Stringa += FunzioniComuni.X_X(PrezzoTotale, "PrezzoTotale", 2, True)
        Stringa += FunzioniComuni.X_X(AliquotaIVA, "AliquotaIVA", 2, True)
        Stringa += FunzioniComuni.X_X(Natura, "Natura")

        Stringa += FunzioniComuni.X_X(RiferimentoAmministrazione, "RiferimentoAmministrazione")

        ' Each of the four AltriDatiGestionali groups is gated only by its TipoDato. Text, number
        ' and date inside it are written only when non-empty, nonzero or not Ge.Dt010180.
        If TipoDato <> "" Then
            Stringa += "<AltriDatiGestionali>" & vbNewLine
            Stringa += FunzioniComuni.X_X(TipoDato, "TipoDato")
            Stringa += FunzioniComuni.X_X(RiferimentoTesto, "RiferimentoTesto")
            Stringa += FunzioniComuni.X_X(RiferimentoNumero, "RiferimentoNumero", 2)
            Stringa += FunzioniComuni.X_X(RiferimentoData, "RiferimentoData")
            Stringa += "</AltriDatiGestionali>" & vbNewLine
        End If
        If ADG_TipoDato1 <> "" Then
            Stringa += "<AltriDatiGestionali>" & vbNewLine
            Stringa += FunzioniComuni.X_X(ADG_TipoDato1, "TipoDato")
            Stringa += FunzioniComuni.X_X(ADG_RiferimentoTesto1, "RiferimentoTesto")
            Stringa += FunzioniComuni.X_X(ADG_RiferimentoNumero1, "RiferimentoNumero", 2)
            Stringa += FunzioniComuni.X_X(ADG_RiferimentoData1, "RiferimentoData")
            Stringa += "</AltriDatiGestionali>" & vbNewLine
        End If
        If ADG_TipoDato2 <> "" Then
            Stringa += "<AltriDatiGestionali>" & vbNewLine
            Stringa += FunzioniComuni.X_X(ADG_TipoDato2, "TipoDato")
            Stringa += FunzioniComuni.X_X(ADG_RiferimentoTesto2, "RiferimentoTesto")
            Stringa += FunzioniComuni.X_X(ADG_RiferimentoNumero2, "RiferimentoNumero", 2)
            Stringa += FunzioniComuni.X_X(ADG_RiferimentoData2, "RiferimentoData")
            Stringa += "</AltriDatiGestionali>" & vbNewLine
        End If
        If ADG_TipoDato3 <> "" Then
            Stringa += "<AltriDatiGestionali>" & vbNewLine
            Stringa += FunzioniComuni.X_X(ADG_TipoDato3, "TipoDato")
            Stringa += FunzioniComuni.X_X(ADG_RiferimentoTesto3, "RiferimentoTesto")
            Stringa += FunzioniComuni.X_X(ADG_RiferimentoNumero3, "RiferimentoNumero", 2)
            Stringa += FunzioniComuni.X_X(ADG_RiferimentoData3, "RiferimentoData")
            Stringa += "</AltriDatiGestionali>" & vbNewLine
        End If

        Stringa += "</DettaglioLinee>"

        Return Stringa

    End Function
    ''' <summary>
    ''' Builds one DatiRiepilogo block. Rate, taxable amount and tax are always written, so a
    ''' zero-rate summary still shows "0.00" for each.
    ''' </summary>
    Public Function DatiRiepilogo(AliquotaIVA As Decimal, ImponibileImporto As Decimal, Imposta As Decimal, Natura As String, EsigibilitaIVA As String, RiferimentoNormativo As String) As String
        Dim Stringa As String
        Stringa = "<DatiRiepilogo>" & vbNewLine
        Stringa += FunzioniComuni.X_X(AliquotaIVA, "AliquotaIVA", 2, True)
        'se l'aliquota IVA è 0,00 la natura deve essere valorizzata
        Stringa += FunzioniComuni.X_X(Natura, "Natura")
        Stringa += FunzioniComuni.X_X(ImponibileImporto, "ImponibileImporto", 2, True)
        Stringa += FunzioniComuni.X_X(Imposta, "Imposta", 2, True)
        Stringa += FunzioniComuni.X_X(EsigibilitaIVA, "EsigibilitaIVA")
        Stringa += FunzioniComuni.X_X(RiferimentoNormativo, "RiferimentoNormativo")
        Stringa += "</DatiRiepilogo>" & vbNewLine
        Return Stringa
    End Function
    ''' <summary>
    ''' Builds one DettaglioPagamento block, or an empty string when the block is not fully
    ''' qualified.
    ''' </summary>
    Public Function DettaglioPagamento(ModalitaPagamento As String,
                                       DataRiferimentoTerminiPagamento As Date, GiorniTerminiPagamento As Integer, DataScadenzaPagamento As Date,
                                       ImportoPagamento As Decimal,
                                       IBAN As String, BIC As String) As String
        Dim Stringa As String = ""

        ' All three must hold: a payment method, a nonzero amount, and a due date different from
        ' Ge.Dt010180. A missing due date therefore drops the whole instalment.
        If ModalitaPagamento <> "" And ImportoPagamento <> 0 And DataScadenzaPagamento <> Ge.Dt010180 Then
            Stringa = "<DettaglioPagamento>" & vbNewLine
            Stringa += FunzioniComuni.X_X(ModalitaPagamento, "ModalitaPagamento", , True)
            Stringa += FunzioniComuni.X_X(DataRiferimentoTerminiPagamento, "DataRiferimentoTerminiPagamento")
            ' GiorniTerminiPagamento is an Integer, so a value of 0 is omitted instead of written
            ' as "0".
            Stringa += FunzioniComuni.X_X(GiorniTerminiPagamento, "GiorniTerminiPagamento")
            Stringa += FunzioniComuni.X_X(DataScadenzaPagamento, "DataScadenzaPagamento")
            Stringa += FunzioniComuni.X_X(ImportoPagamento, "ImportoPagamento", 2, True)
            Stringa += FunzioniComuni.X_X(IBAN, "IBAN")
            Stringa += FunzioniComuni.X_X(BIC, "BIC")
            Stringa += "</DettaglioPagamento>" & vbNewLine
        End If

        Return Stringa
    End Function
    ''' <summary>
    ''' Formats one value as a single tagged line, or as a bare line break when the value is empty
    ''' and not mandatory. The branch is chosen from var's runtime type, so var must not be Nothing,
    ''' since GetType is called on it. The result is always a String despite the Object return type.
    ''' </summary>
    Public Function X_X(var As Object, nome As String, Optional Ndecimali As Integer = 0,
                        Optional Obbligatorio As Boolean = False) As Object
        Dim Stringa As String = ""

        ' Types not listed, such as Double or Boolean, leave Stringa empty and produce only a line
        ' break.
        Select Case (var.GetType)
            Case GetType(String)
                ' Non-empty strings, or mandatory empty ones, are passed through
                ' X_SostCarNonAmmessi before tagging. An empty mandatory string gives Stringa =
                ' "", which the final check turns into a bare line break.
                If var <> "" Or Obbligatorio = True Then
                    Stringa = var
                    Stringa = X_SostCarNonAmmessi(Stringa)
                Else
                    Stringa = ""
                End If
            Case GetType(Date)
                ' Ge.Dt010180 acts as the "no date" value. Any other date is written as
                ' yyyy-MM-dd, so 5 March 2024 becomes "2024-03-05".
                If var <> Ge.Dt010180 Or Obbligatorio = True Then
                    Stringa = Format(var, "yyyy-MM-dd")
                Else
                    Stringa = ""
                End If
            Case GetType(Decimal)
                If var <> 0 Or Obbligatorio = True Then
                    ' Builds the pattern "0." followed by Ndecimali zeros. For example, Ndecimali
                    ' = 2 gives "0.00", and 12.5 formats as "12.50".
                    Dim D As String = New String("0"c, Ndecimali)
                    Stringa = Format(var, "0." & D)
                    ' Format uses the current culture, which may use a comma as the decimal
                    ' separator. The pattern has no grouping, so the only comma possible is the
                    ' decimal one, and it is turned into a dot.
                    Stringa = Stringa.Replace(",", ".")
                Else
                    Stringa = ""
                End If
            ' Short, Integer and Long are written with ToString, so no decimal separator is
            ' involved.
            Case GetType(Short), GetType(Integer), GetType(Long)
                If var <> 0 Or Obbligatorio = True Then

                    Stringa = var.ToString
                Else
                    Stringa = ""
                End If

        End Select

        ' Only a non-empty value is wrapped, as tab, open tag, value, close tag and line break.
        ' With nome = "Divisa" and "EUR", this gives a tab followed by "<Divisa>EUR</Divisa>".
        If Stringa <> "" Then
            Stringa = vbTab & "<" & nome & ">" & Stringa & "</" & nome & ">" & vbNewLine
        Else
            ' An omitted element still adds a line break, so callers' output can contain blank
            ' lines where optional elements were skipped.
            Stringa += vbNewLine
        End If


        Return Stringa
    End Function

End Module
