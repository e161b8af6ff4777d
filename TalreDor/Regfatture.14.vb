' Fills the fields of a new invoice body row once its row code is recognised. The product record
' from CODICIRIGA is the source for the description, price, discounts, units, VAT code and
' counterpart account. LeggePrezzi layers values from three sources in order: the product, the
' client's price list, and then the client's own discounts. It returns a text that names the
' source of each value, and that text becomes the tooltip of VediPrezzi. In return mode, items
' without lot management are first checked against rows already on the document, and their current
' stock is shown. Edits to the code of an existing row are handled separately and only ask the
' user to confirm.
Imports MdbSQL
Imports GeneralCls
Imports System.Data.OleDb

Partial Public Class RegFatture
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs only for new rows. Every early exit must dispose the recordsets that are open at that
    ''' point, as the duplicate branch does.
    ''' </summary>
    Private Sub CodiceRigaCorpo_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles CodiceRigaCorpo.Trovato
        Dim RsCodiciRiga As Recordset, PrSotto As String, PrSopra As String, PrezzoIvaInc As String, PrezzoIvaEs As String, DataA As Date
        Dim Prov As Decimal, RsRigheCorpo As Recordset, DataDa As Date, Fino As Date

        If NoCodiceRigaTrovato = True Then Exit Sub
        If NuovaRigaCorpo = False Then Exit Sub
        ' The return/stock panel is hidden first. Only the non-lot return branch below shows it
        ' again, so it stays hidden for every other code.
        PanelRetInv.Visible = False
        RsCodiciRiga = New Recordset
        ' The product record stays open until the end of the method, because the unit, VAT,
        ' account and percentage-price steps all read from it.
        RsCodiciRiga.Open(db, "Select * from CODICIRIGA where " & Ge.Cw("COD", CodiceRigaCorpo.Value), False, "", Nothing, False, False, Nothing, 30)
        ' The duplicate check and the stock display apply only in return mode and only when a code
        ' has been entered.
        If RetInv = True And CodiceRigaCorpo.Value <> "" Then
            ' Items with lot management skip this block entirely, so they get neither the
            ' duplicate check nor the stock figure.
            If RsCodiciRiga.Field("GestLotti").Value = False Then
                RsRigheCorpo = New Recordset("TaRigheCorpo")
                ' Reads the body rows saved under the same Articolo as the current header, ordered
                ' by position. These rows are scanned for the code just entered.
                RsRigheCorpo.Open(db, "select * from FATTURE_R  where " & Ge.Cw("articolo", "=", TaInte.Field("Articolo").Value) & " order by posi", False, "", Nothing, False, False, Nothing, 30)
                RsRigheCorpo.MoveFirst()
                ' Scans until NoMatch. On the first row with the same code the user is told, the
                ' code is cleared and both recordsets are disposed before leaving. The row is then
                ' never filled.
                Do Until RsRigheCorpo.NoMatch
                    If RsRigheCorpo.Field("Codiceriga").Value = CodiceRigaCorpo.Value Then
                        MsgBox("Codice " + CodiceRigaCorpo.Value + " già inserito", vbInformation)
                        RsRigheCorpo.Dispose()
                        CodiceRigaCorpo.Value = ""
                        RsCodiciRiga.Dispose()
                        Exit Sub
                    End If
                    RsRigheCorpo.MoveNext()
                Loop
                RsRigheCorpo.Dispose()

                PanelRetInv.Visible = True
                'imposto la data alla vecchia
                FunzioniComuni.RestPrimaEdUltimaDataMovMag(DataDa, Fino, DataA, "CS", db)
                DataA = Data.Value
                LabelGiacenzaAl.Text = "giacenza al " + Ge.DtToString(DataA)
                ' The stock object is built for this code and date range, read once for Giacenza,
                ' and then disposed.
                Dim sitm As New SituazMagCls(db, CodiceRigaCorpo.Value, DataDa, DataA, "")
                Dim aaa As SituazMagCls.SituazMagStruct
                aaa = sitm.LeggeSituazMag(CodiceRigaCorpo.Value)
                Giacenza.Value = aaa.Giacenza
                sitm.Dispose()
            End If
        End If

        ' The unit of measure is always copied from the product, whatever the mode.
        UMCorpo.Value = RsCodiciRiga.Field("UM").Value

        ' The alternate unit, its conversion and its weight are copied only when their panel is
        ' both visible and enabled.
        If PanelUmx.Visible = True And PanelUmx.Enabled = True Then
            Umx.Value = RsCodiciRiga.Field("Umx").Value
            ConvUmx.Value = RsCodiciRiga.Field("ConvUmx").Value
            PesoUmx.Value = RsCodiciRiga.Field("PesoUmx").Value
        End If

        ' The exclusion flag is taken from the product only when the user is allowed to change it.
        If Escludo.Enabled = True Then
            Escludo.Value = RsCodiciRiga.Field("EscludoDaFatt").Value
        End If

        ' Besides returning the source text, LeggePrezzi writes the description, price, discounts,
        ' client reference and commission. It must run before the VAT step, which reads the
        ' description it sets.
        DescrPrezzi.Text = LeggePrezzi(RsCodiciRiga)
        Start.ToolTip.SetToolTip(VediPrezzi, DescrPrezzi.Text)
        VediPrezzi.Visible = True

        Dim CodIvaF As String = String.Empty
        'cod iva anagrafica
        If InStr(DescrizioneCorpo.Value.toupper, "Bollo Virtuale".ToUpper) = 0 Then
            CodIvaF = db.RicTabN("anagrafiche", "codivafatture", "cod", ContoInte.Value, "cfp", CFPInte.Value)
        Else
            CodIvaF = RsCodiciRiga.Field("codivafatture").Value
        End If
        If CodIvaF <> "" Then
            CodIvaCorpo.Value = CodIvaF
        Else
            'cod iva codice
            CodIvaF = RsCodiciRiga.Field("codivafatture").Value
            If CodIvaF <> "" Then
                CodIvaCorpo.Value = CodIvaF
            End If
        End If

        ' When TipoRiva is "05", the counterpart account is not touched at all.
        If TipoRiva <> "05" Then
            ' Clients use the sales account fields and suppliers use the Acq fields. The row's
            ' account is replaced only when both parts are non-empty, otherwise the existing
            ' account stays.
            If CFPInte.Value = "C" Then
                PrSopra = RsCodiciRiga.Field("CFPFATTURE").Value
                If PrSopra <> "" Then
                    PrSotto = RsCodiciRiga.Field("CONTROPFATTURE").Value
                    ' In a single-line If, both statements after Then, including the one after the
                    ' colon, run only when PrSotto is non-empty.
                    If PrSotto <> "" Then CfpCorpo.Value = PrSopra : ContoCorpo.Value = PrSotto
                End If
            End If
            If CFPInte.Value = "F" Then
                PrSopra = RsCodiciRiga.Field("AcqCFPFATTURE").Value
                If PrSopra <> "" Then
                    PrSotto = RsCodiciRiga.Field("AcqCONTROPFATTURE").Value
                    If PrSotto <> "" Then CfpCorpo.Value = PrSopra : ContoCorpo.Value = PrSotto
                End If
            End If
        End If

        ' A non-zero percentage turns the row into a charge computed on the taxable total of the
        ' rows entered so far. For example, a total of 1,250.00 and a percentage of 4 give
        ' quantity 1 and price 50.00.
        Prov = RsCodiciRiga.Field("PrezzoCalcolatoInPerc").Value
        If Prov <> 0 Then

            QuantitaCorpo.Value = 1
            PrezzoCorpo.Value = Arrotonda(TotImponibile.Value * Prov / 100, 2, 3)
            Dim Msg As String = RsCodiciRiga.Field("TipoCassa").Value
            ' The cassa type is added to the message only when the product has one.
            If Msg <> "" Then Msg = "Tipo Cassa previdenziale " + Msg
            MsgBox("prezzo calcolato sul " + Prov.ToString + "% del totale imponibile delle righe precedentemente inserite" + vbCrLf + Msg, vbInformation)
        End If

        ' Disposed only here on the normal path; the duplicate branch disposes it itself.
        RsCodiciRiga.Dispose()

    End Sub

    ''' <summary>
    ''' Applies to existing rows only, because new rows are filled by the Trovato handler. Changing
    ''' the code does not reload the product data. Any answer other than Yes, including the default
    ''' No, puts back the previous code.
    ''' </summary>
    Private Sub CodiceRigaCorpo_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object, ByVal Esiste As Boolean) Handles CodiceRigaCorpo.zLeave
        If NuovaRigaCorpo = True Then Exit Sub
        If Valore <> ValorePrec Then
            If MsgBox("Hai modificato il codice da '" + ValorePrec + "' a '" + Valore + "'" + vbCrLf + "i dati come descrizione, prezzo, ecc. non vengono ripresi dall'anagrafica, se sicuro di modificare il codice? ", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then CodiceRigaCorpo.Value = ValorePrec
        End If
    End Sub

    Private Sub CodiceRigaCorpo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodiceRigaCorpo.Leave

    End Sub

    Private Sub CodiceRigaCorpo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CodiceRigaCorpo.LostFocus
        ' Clearing the code hides the price-source button, since there is no source text left to
        ' show.
        If CodiceRigaCorpo.Value = "" Then VediPrezzi.Visible = False
    End Sub

    Private Sub DescrizioneCorpo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DescrizioneCorpo.GotFocus
    End Sub

    Private Sub DescrizioneCorpo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DescrizioneCorpo.LostFocus
    End Sub

    ''' <summary>
    ''' Values are layered in order: product registry, then the client's price list, then the client
    ''' registry discounts, which fill only empty discount slots. Each source that sets a value
    ''' records a note. The notes are joined in a fixed order and returned.
    ''' </summary>
    Private Function LeggePrezzi(ByVal RsCodiciRiga As Recordset) As String

        Dim Prezzo1F As String = "", Prezzo2F As String = "", Prezzo3F As String = "", PrezzoDescrizioneF As String = ""
        Dim PrezzoProvenienteDaAnagraficaF As String = "", SconteFornitori2 As String = "", SconteFornitori3 As String = "", SconteFornitori1 As String = ""
        Dim ScontoCli3 As String = "", ScontoCli2 As String = "", ScontoCli1 As String = ""
        Dim Scontofamiglia As String = "", scontogruppo As String = "", ScontoPsr As String = ""
        Dim Scontosottofamiglia As String = ""
        Dim LeggeSconto3 As Decimal, LeggeSconto2 As Decimal, LeggeSconto1 As Decimal
        Dim LeggeAgente As String
        Dim descrizione As String = "", prezzo As String = "", sconto1 As String = "", sconto2 As String = "", sconto3 As String = "", provvigione As String = "", riffornitore As String = ""
        Dim RifCliente As String = "", ScontiDaAnagrafica As String = ""

        ' The description always starts from the product. A non-empty description on the price
        ' list row can replace it later.
        DescrizioneCorpo.Value = RsCodiciRiga.Field("DESCRIZIONE").Value
        descrizione = "descrizione: da anagrafica prodotto"

        'rif. articolo 
        If RsCodiciRiga.Field("CodPrCli").Value <> "" Then
            CodPrCliCorpo.Value = RsCodiciRiga.Field("CodPrCli").Value
            RifCliente = "rif.cliente : da anagrafica prodotto "
        End If

        ' For clients the sales price and all three discounts are copied, even when zero. A source
        ' note is written only for the discounts that are non-zero.
        If CFPInte.Value = "C" Then

            'leggo PREZZO
            PrezzoCorpo.Value = RsCodiciRiga.Field("PREZZO").Value
            prezzo = "prezzo: da anagrafica prodotto (C)"
            'leggo gli sconti
            Dim Sconti As Decimal
            Sc1Corpo.Value = RsCodiciRiga.Field("SC1").Value
            Sc2Corpo.Value = RsCodiciRiga.Field("SC2").Value
            Sc3Corpo.Value = RsCodiciRiga.Field("SC3").Value
            If Sc1Corpo.Value <> 0 Then sconto1 = "sconto 1: da anagrafica prodotto (C)"
            If Sc2Corpo.Value <> 0 Then sconto2 = "sconto 2: da anagrafica prodotto (C)"
            If Sc3Corpo.Value <> 0 Then sconto3 = "sconto 3: da anagrafica prodotto (C)"
            'leggo agente se c'è
            If Agente.Value <> "" Then
                Dim Prov As Decimal
                Prov = RsCodiciRiga.Field("provv").Value
                If Prov <> 0 Then
                    ProvvCorpo.Value = Prov
                    provvigione = "provvigione: da anagrafica prodotto"
                End If
            End If
        End If


        ' For suppliers the purchase price and discounts are copied, with a single note covering
        ' all three discounts. No commission is read.
        If CFPInte.Value = "F" Then
            'leggo PREZZO
            PrezzoCorpo.Value = RsCodiciRiga.Field("AcqPREZZO").Value
            prezzo = "prezzo: da anagrafica prodotto (F)"
            'leggo gli sconti
            Dim Sconti As Decimal
            Sc1Corpo.Value = RsCodiciRiga.Field("AcqSC1").Value
            Sc2Corpo.Value = RsCodiciRiga.Field("AcqSC2").Value
            Sc3Corpo.Value = RsCodiciRiga.Field("AcqSC3").Value
            sconto1 = "sconti: da anagrafica prodotto (F)"
        End If

        'LISTINO da anagrafica cliente
        Dim ListinoCliente As String = db.RicTabN("anagrafiche", "Listino", "cod", ContoInte.Value, "cfp", CFPInte.Value)

        ' The price list is looked up by row code, list code and the header's client/supplier
        ' type. An empty list code skips this whole step.
        If ListinoCliente <> "" Then
            Dim Sql As String = ""
            Sql = "SELECT * from Listini_R where " & Ge.Cw("Codiceriga", "=", CodiceRigaCorpo.Value) & " And " & Ge.Cw("Cod", "=", ListinoCliente) & " And " & Ge.Cw("cfp", "=", CFPInte.Value)
            Dim RsRigaListinoCliente As New Recordset
            RsRigaListinoCliente.Open(db, Sql, False, "", Nothing, False, False, Nothing, 30)
            ' The VAT-included check only warns the user. It changes neither the prices nor the
            ' invoice's PrezziIvati setting.
            If RsRigaListinoCliente.NoMatch = False Then
                'verifico veridicità dati
                If RsRigaListinoCliente.Field("IvaInclusa").Value = False Then
                    If PrezziIvati.Value = True Then
                        MsgBox("Sul listino " & ListinoCliente & " è indicato il prezzo esclusa iva ma sulla fattura è selezionata la casella 'prezzi ivati'", MsgBoxStyle.Exclamation)
                    End If
                Else
                    If PrezziIvati.Value = False Then
                        MsgBox("Sul listino " & ListinoCliente & " è indicato il prezzo inclusa iva ma sulla fattura non è selezionata la casella 'prezzi ivati'", MsgBoxStyle.Exclamation)
                    End If
                End If
                ' For a flat price list row, the price replaces the product price only when it is
                ' non-zero. The three discounts are always overwritten, even with zero, so product
                ' discounts do not survive.
                If RsRigaListinoCliente.Field("PrPerQ").Value = False Then
                    If RsRigaListinoCliente.Field("Prezzo").Value <> 0 Then PrezzoCorpo.Value = RsRigaListinoCliente.Field("Prezzo").Value : prezzo = "prezzo: da listino " & ListinoCliente
                    Sc1Corpo.Value = RsRigaListinoCliente.Field("Sc1").Value : sconto1 = "sconto1:  da listino " & ListinoCliente
                    Sc2Corpo.Value = RsRigaListinoCliente.Field("Sc2").Value : sconto2 = "sconto2:  da listino " & ListinoCliente
                    Sc3Corpo.Value = RsRigaListinoCliente.Field("Sc3").Value : sconto3 = "sconto3:  da listino " & ListinoCliente
                Else
                    ' For a tiered list the user is asked for a quantity and shown the list of
                    ' tiers. An empty answer or Cancel leaves the product values unchanged. Val
                    ' reads only a leading number, so input such as "abc" gives 0.
                    Dim q As String = InputBox("sul prodotto " + CodiceRigaCorpo.Value + " sono impostati prezzi per scaglioni di quantità:" + MetteQePrezziInStringa(RsRigaListinoCliente) + vbCrLf + vbCrLf + "Impostare la quantità" + vbCrLf + " ", "Listino " & ListinoCliente & " associato al cliente " + CFPInte.Value + ContoInte.Value)
                    If q <> "" Then
                        Dim QQ As Decimal = Val(q)
                        QuantitaCorpo.Value = QQ
                        ' The price comes from the tier for the typed quantity. All discounts are
                        ' cleared, because the tier price replaces them.
                        PrezzoCorpo.Value = PrendePrezzoInBaseAllaQuantita(RsRigaListinoCliente, QQ)
                        Sc1Corpo.Value = 0
                        Sc2Corpo.Value = 0
                        Sc3Corpo.Value = 0
                        prezzo = "prezzo: da listino per q." & ListinoCliente
                    End If
                End If
                ' The price list's client reference and commission replace the product values only
                ' when they are non-empty or non-zero.
                If RsRigaListinoCliente.Field("codprcli").Value <> "" Then
                    CodPrCliCorpo.Value = RsRigaListinoCliente.Field("codprcli").Value
                    If CodPrCliCorpo.Value <> "" Then RifCliente = "rif.cliente : da listino " & ListinoCliente
                End If
                If Agente.Value <> "" Then
                    If RsRigaListinoCliente.Field("provv").Value <> 0 Then
                        ProvvCorpo.Value = RsRigaListinoCliente.Field("provv").Value
                        provvigione = "Provvigione: da listino " & ListinoCliente
                    End If
                End If
                'descrizione
                If RsRigaListinoCliente.Field("Descrizione").Value <> "" Then
                    DescrizioneCorpo.Value = RsRigaListinoCliente.Field("Descrizione").Value
                    descrizione = "Descrizione: da listino " & ListinoCliente
                End If
            End If
            RsRigaListinoCliente.Dispose()
        End If

        'anagrafica cliente - la metto dopo il listino
        LeggeSconto1 = db.RicTabN("Anagrafiche", "sc1", "cod", ContoInte.Value, "cfp", CFPInte.Value)
        LeggeSconto2 = db.RicTabN("Anagrafiche", "sc2", "cod", ContoInte.Value, "cfp", CFPInte.Value)
        LeggeSconto3 = db.RicTabN("Anagrafiche", "sc3", "cod", ContoInte.Value, "cfp", CFPInte.Value)

        ' Each client discount goes into the first empty slot. For example, with Sc1=10 from the
        ' list, Sc2=0 and Sc3=0, client discounts of 5 and 3 end up as Sc2=5 and Sc3=3. A third
        ' client discount would find no free slot and only trigger a warning. Because this runs
        ' after the price list, discounts from the list keep their slots.
        If LeggeSconto1 <> 0 Then
            If Sc1Corpo.Value = 0 Then
                Sc1Corpo.Value = LeggeSconto1 : ScontoCli1 = "Sconto1: da AnagraficaCliente"
            ElseIf Sc2Corpo.Value = 0 Then
                Sc2Corpo.Value = LeggeSconto1 : ScontoCli1 = "Sconto2: da AnagraficaCliente"
            ElseIf Sc3Corpo.Value = 0 Then
                Sc3Corpo.Value = LeggeSconto1 : ScontoCli1 = "Sconto3: da AnagraficaCliente"
            Else
                MsgBox("Attenzione: in anagrafica cliente è indicato lo sconto 1 " + LeggeSconto1.ToString + " ma tre sconti sono già impegnati", MsgBoxStyle.Exclamation)
            End If
        End If
        If LeggeSconto2 <> 0 Then
            If Sc1Corpo.Value = 0 Then
                Sc1Corpo.Value = LeggeSconto2 : ScontoCli2 = "Sconto1: da AnagraficaCliente"
            ElseIf Sc2Corpo.Value = 0 Then
                Sc2Corpo.Value = LeggeSconto2 : ScontoCli2 = "Sconto2: da AnagraficaCliente"
            ElseIf Sc3Corpo.Value = 0 Then
                Sc3Corpo.Value = LeggeSconto2 : ScontoCli2 = "Sconto3: da AnagraficaCliente"
            Else
                MsgBox("Attenzione: in anagrafica cliente è indicato lo sconto 2 " + LeggeSconto2.ToString + " ma tre sconti sono già impegnati", MsgBoxStyle.Exclamation)
            End If
        End If
        If LeggeSconto3 <> 0 Then
            If Sc1Corpo.Value = 0 Then
                Sc1Corpo.Value = LeggeSconto3 : ScontoCli3 = "Sconto1: da AnagraficaCliente"
            ElseIf Sc2Corpo.Value = 0 Then
                Sc2Corpo.Value = LeggeSconto3 : ScontoCli3 = "Sconto2: da AnagraficaCliente"
            ElseIf Sc3Corpo.Value = 0 Then
                Sc3Corpo.Value = LeggeSconto3 : ScontoCli3 = "Sconto3: da AnagraficaCliente"
            Else
                MsgBox("Attenzione: in anagrafica cliente è indicato lo sconto 3 " + LeggeSconto3.ToString + " ma tre sconti sono già impegnati", MsgBoxStyle.Exclamation)
            End If
        End If

        ' The notes are joined in a fixed order: description, reference, price, the three
        ' discounts, the three client discounts, then commission.
        Dim pPrezzoProv As String = ""
        pPrezzoProv = concatena(pPrezzoProv, descrizione)
        pPrezzoProv = concatena(pPrezzoProv, RifCliente)
        pPrezzoProv = concatena(pPrezzoProv, prezzo)
        pPrezzoProv = concatena(pPrezzoProv, sconto1)
        pPrezzoProv = concatena(pPrezzoProv, sconto2)
        pPrezzoProv = concatena(pPrezzoProv, sconto3)
        pPrezzoProv = concatena(pPrezzoProv, ScontoCli1)
        pPrezzoProv = concatena(pPrezzoProv, ScontoCli2)
        pPrezzoProv = concatena(pPrezzoProv, ScontoCli3)
        pPrezzoProv = concatena(pPrezzoProv, provvigione)

        Return pPrezzoProv
    End Function

    ''' <summary>
    ''' Lists the ten quantity/price pairs Q01..Q10 in order. Each pair appears on its own line only
    ''' when its quantity or its price is non-zero.
    ''' </summary>
    Private Function MetteQePrezziInStringa(ByVal RsRigaListino As Recordset) As String
        Return "" _
        & RigaQuantitaPrezzo(RsRigaListino.Field("Q01").Value, RsRigaListino.Field("PrezzoQ01").Value) _
        & RigaQuantitaPrezzo(RsRigaListino.Field("Q02").Value, RsRigaListino.Field("PrezzoQ02").Value) _
        & RigaQuantitaPrezzo(RsRigaListino.Field("Q03").Value, RsRigaListino.Field("PrezzoQ03").Value) _
        & RigaQuantitaPrezzo(RsRigaListino.Field("Q04").Value, RsRigaListino.Field("PrezzoQ04").Value) _
        & RigaQuantitaPrezzo(RsRigaListino.Field("Q05").Value, RsRigaListino.Field("PrezzoQ05").Value) _
        & RigaQuantitaPrezzo(RsRigaListino.Field("Q06").Value, RsRigaListino.Field("PrezzoQ06").Value) _
        & RigaQuantitaPrezzo(RsRigaListino.Field("Q07").Value, RsRigaListino.Field("PrezzoQ07").Value) _
        & RigaQuantitaPrezzo(RsRigaListino.Field("Q08").Value, RsRigaListino.Field("PrezzoQ08").Value) _
        & RigaQuantitaPrezzo(RsRigaListino.Field("Q09").Value, RsRigaListino.Field("PrezzoQ09").Value) _
        & RigaQuantitaPrezzo(RsRigaListino.Field("Q10").Value, RsRigaListino.Field("PrezzoQ10").Value)
    End Function
    ''' <summary>
    ''' A pair with both values zero returns an empty string, so unused tiers leave no line.
    ''' Otherwise the line starts with a line break, and the price is shown with two decimals and
    ''' group separators.
    ''' </summary>
    Private Function RigaQuantitaPrezzo(ByVal Q As Decimal, ByVal P As Decimal) As String
        RigaQuantitaPrezzo = ""
        If Q <> 0 Or P <> 0 Then
            RigaQuantitaPrezzo = vbCrLf & "fino a q. " + Format(Q, "########.") + " prezzo " + Format(P, "###,###,##0.00")
        End If
    End Function
End Class
