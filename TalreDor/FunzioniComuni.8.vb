' Builds and reads back the correlated registrations attached to a document and picks the
' document-type code used for invoice data transmission. CreaRegistrazioneGiroCorrisp writes a
' non-VAT entry of up to three movement rows (posi 10, 20, 30) plus a header tagged "GIROCORRISP".
' LeggeArticoliCorrelati_e_Scadenze later finds every article whose ArtCorrelato points at the
' current document and reads the posi 10 and 20 rows back into the caller's fields. The writer and
' the reader therefore depend on the same positions and the same tag. ImpostaDatiSpesometro and
' SettaQuadro2017 derive the Quadro code from the VAT register type, the country, the credit-note
' flag and the year. VerifRegimeDiCassa checks the cash-accounting setting of a payment reason
' code.
Imports MdbSQL

Partial Module FunzioniComuni

    ''' <summary>
    ''' The article and protocol numbers are passed ByVal, so numbers allocated here do not reach
    ''' the caller. Only the text appended to MsgSalvato reports them.
    ''' </summary>
    Public Sub CreaRegistrazioneGiroCorrisp(ByVal NuovoDoc As Boolean, ByVal ArticoloGiroCorrisp As Long, ByVal NProtGiroCorrisp As Long, ByVal CKGiroCorrispChecked As Boolean, _
                                              ByVal Conto1GiroCorrisp As String, ByVal Conto2GiroCorrisp As String, ByVal NotaVar As String, _
                                              ByVal Importo1GiroCorrisp As Decimal, ByVal Importo2GiroCorrisp As Decimal, ByVal TipoRiva As String, ByVal CfpInte As String, ByVal ContoInte As String, _
                                              ByVal DataGiroCorrisp As Date, ByVal CausaleGiroCorrisp As String, ByVal DescrizioneGiroCorrisp As String, ByVal ArticoloCorrelato As Long, _
                                              ByRef MsgSalvato As String, ByVal Tainte As Recordset, ByVal TaRigheMov As Recordset, ByVal db As Mdb)
        ' The year of the registration date is used both as the row year and as the filter for
        ' protocol numbering.
        Dim Anno As Integer = Year(DataGiroCorrisp)
        If NuovoDoc = False Then
            ' Movements are deleted before the header, both by article number. This runs even when
            ' the checkbox is cleared, so clearing it on an existing document removes the
            ' correlated entry and writes nothing new.
            db.Delete("movimenti", "articolo", ArticoloGiroCorrisp)
            db.Delete("articoli", "articolo", ArticoloGiroCorrisp)
        End If

        If CKGiroCorrispChecked Then
            ' A new document, or an edit that had no entry yet, gets fresh numbers. The article is
            ' the value UltimoValore returns for all articles plus one. The protocol is the value
            ' it returns for the same year with empty TipoDoc and riva, plus one. For example, a
            ' returned 41 in 2024 gives protocol 42. On an edit with an existing article, the old
            ' numbers are reused after the delete, so the entry keeps its identity.
            If NuovoDoc = True Or ArticoloGiroCorrisp = 0 Then
                ArticoloGiroCorrisp = db.UltimoValore("articoli", "Articolo") + 1
                NProtGiroCorrisp = db.UltimoValore("articoli", "Nprot", "Anno", Anno, "TipoDoc", "", "riva", "") + 1
            End If
            ' The first account becomes the posi 10 row with cfp "P".
            ' LeggeArticoliCorrelati_e_Scadenze reads this position to refill Conto1 and Importo1.
            If Conto1GiroCorrisp <> "" Then
                TaRigheMov.AddNew()
                TaRigheMov("anno").Value = Anno
                TaRigheMov("articolo").Value = ArticoloGiroCorrisp
                TaRigheMov("cfp").Value = "P"
                TaRigheMov("conto").Value = Conto1GiroCorrisp
                ' NotaVar "1" moves the amount to the credit side. Importo1 = 100 gives impodare
                ' 100 and impoavere 0 normally, and impodare 0 and impoavere 100 when NotaVar is
                ' "1".
                If NotaVar <> "1" Then
                    TaRigheMov("impodare").Value = Importo1GiroCorrisp
                    TaRigheMov("impoavere").Value = 0
                Else
                    TaRigheMov("impodare").Value = 0
                    TaRigheMov("impoavere").Value = Importo1GiroCorrisp
                End If
                TaRigheMov("CFPControp").Value = CfpInte
                TaRigheMov("ContoControp").Value = ContoInte
                TaRigheMov("DiversiControp").Value = False
                TaRigheMov("TipoRiga").Value = 10
                TaRigheMov("posi").Value = 10
                TaRigheMov.Update()
            End If

            ' The second account uses the same layout at posi 20. It is skipped when Conto2 is
            ' empty.
            If Conto2GiroCorrisp <> "" Then
                TaRigheMov.AddNew()
                TaRigheMov("anno").Value = Anno
                TaRigheMov("articolo").Value = ArticoloGiroCorrisp
                TaRigheMov("cfp").Value = "P"
                TaRigheMov("conto").Value = Conto2GiroCorrisp
                If NotaVar <> "1" Then
                    TaRigheMov("impodare").Value = Importo2GiroCorrisp
                    TaRigheMov("impoavere").Value = 0
                Else
                    TaRigheMov("impodare").Value = 0
                    TaRigheMov("impoavere").Value = Importo2GiroCorrisp
                End If
                TaRigheMov("CFPControp").Value = CfpInte
                TaRigheMov("ContoControp").Value = ContoInte
                TaRigheMov("DiversiControp").Value = False
                TaRigheMov("TipoRiga").Value = 10
                TaRigheMov("posi").Value = 20
                TaRigheMov.Update()
            End If

            ' The balancing row at posi 30 is always written, on the counterpart account, for the
            ' total on the opposite side. For example, 100 + 50 debited on the two accounts gives
            ' impoavere 150 here, so the entry balances.
            TaRigheMov.AddNew()
            TaRigheMov("anno").Value = Anno
            TaRigheMov("articolo").Value = ArticoloGiroCorrisp
            TaRigheMov("cfp").Value = CfpInte
            TaRigheMov("conto").Value = ContoInte
            If NotaVar <> "1" Then
                TaRigheMov("impodare").Value = 0
                TaRigheMov("impoavere").Value = Importo1GiroCorrisp + Importo2GiroCorrisp
            Else
                TaRigheMov("impodare").Value = Importo1GiroCorrisp + Importo2GiroCorrisp
                TaRigheMov("impoavere").Value = 0
            End If
            TaRigheMov("CFPControp").Value = "P"
            ' The counterpart shown is Conto1 when set, otherwise Conto2. DiversiControp marks the
            ' case where both accounts are present, so this row's counterpart is more than one
            ' account.
            TaRigheMov("ContoControp").Value = If(Conto1GiroCorrisp <> "", Conto1GiroCorrisp, Conto2GiroCorrisp)
            TaRigheMov("TipoRiga").Value = 0
            If Conto1GiroCorrisp <> "" And Conto2GiroCorrisp <> "" Then
                TaRigheMov("DiversiControp").Value = True
            Else
                TaRigheMov("DiversiControp").Value = False
            End If
            TaRigheMov("posi").Value = 30
            TaRigheMov.Update()


            'TAINTE
            Tainte.AddNew()

            ' The header record carries the same year and article as the movement rows just added.
            Tainte("anno").Value = Anno
            Tainte("articolo").Value = ArticoloGiroCorrisp
            ' riva is left empty, matching the riva "" filter used when the next protocol number
            ' is computed. This keeps these entries in their own numbering sequence.
            Tainte("riva").Value = ""
            Tainte("nprot").Value = NProtGiroCorrisp
            Tainte("est").Value = ""
            Tainte("Dt").Value = DataGiroCorrisp
            Tainte("DtDoc").Value = Tainte("Dt").Value 'in DtDoc inserisco il giorno non la sola data 

            Tainte("causaleart").Value = CausaleGiroCorrisp
            Tainte("descrizione").Value = DescrizioneGiroCorrisp

            ' ArtCorrelato and the "GIROCORRISP" tag are exactly what
            ' LeggeArticoliCorrelati_e_Scadenze matches on when it reloads the source document.
            Tainte("ArtCorrelato").Value = ArticoloCorrelato
            Tainte("TipoArtCorrelato").Value = "GIROCORRISP"
            ' DiversiX_Sql runs after all movement rows for the article are saved and before the
            ' header is written. It receives the article number and the header's four debit/credit
            ' account fields.
            DiversiX_Sql(ArticoloGiroCorrisp, Tainte("CfpD").Value, Tainte("ContoD").Value, Tainte("CfpA").Value, Tainte("ContoA").Value, db)
            Tainte.Update()
            ' The new line is appended, so messages from other saves done in the same operation
            ' are kept.
            MsgSalvato = MsgSalvato & vbCrLf & "- GiroCorrisp N.Protocollo " & NProtGiroCorrisp.ToString & " dei movimenti non iva  (" & ArticoloGiroCorrisp.ToString & ")"
        End If
    End Sub
    ''' <summary>
    ''' The function fills the caller's fields for each kind of correlated registration and returns
    ''' a warning text. The text is empty when no linked article and no payment schedule exist.
    ''' Fields for kinds not found are left untouched.
    ''' </summary>
    Public Function LeggeArticoliCorrelati_e_Scadenze(ByRef ArticoloRevChargeAutofattura As Long, ByRef NprotRevChargeAutofattura As Long, ByRef EstRevChargeAutofattura As String, ByRef RivaRevCharge As String, ByRef CausaleRevChargeAutofattura As String, ByRef DataRevChargeAutofattura As String _
                                                      , ByRef FrameRevChargeAutofatturaVisible As Boolean, ByRef RivaRevChargeEnabled As Boolean, ByRef NDocRevChargeAutofattura As String, ByRef DtDocRevChargeAutofattura As Date _
                                                      , ByRef QuadroRevChargeAutofattura As String, ByRef NomeFileXmlRevChargeAutofattura As String, ByRef StatoXmlRevChargeAutofattura As String, ByRef CKRevChargeAutofatturaChecked As Boolean _
                                                      , ByRef ArticoloRevChargeCosto As Long, ByRef NProtRevChargeCosto As Long, ByRef CausaleArtRevCharge As String, ByRef DescrizioneRevCharge As String, ByRef DataRevChargeCosto As Date, ByRef FrameRevChargeCostoVisible As Boolean, ByRef CKRevChargeCostoChecked As Boolean _
                                                      , ByRef ArticoloPagamento As Long, ByRef NProtPagamento As Long, ByRef CausalePagamento As String, ByRef DescrizionePagamento As String, ByRef DataPagamento As Date, ByRef ContoPagamento As String _
                                                      , ByRef ImpPagamento As Decimal, ByRef CKPagamentoChecked As Boolean, ByRef FramePagamentoVisible As Boolean _
                                                      , ByRef CKGiroCorrisp As Boolean, ByRef ArticoloGiroCorrisp As Long, ByRef NProtGiroCorrisp As Long, ByRef CausaleGiroCorrisp As String, ByRef DescrizioneGiroCorrisp As String _
                                                      , ByRef Conto1GiroCorrisp As String, ByRef Importo1GiroCorrisp As Decimal, ByRef Conto2GiroCorrisp As String, ByRef Importo2GiroCorrisp As Decimal, ByVal Data As Date, ByVal TaInte As Recordset, ByVal db As Mdb) As String
        Dim RV As String = String.Empty
        Dim Trovato As Boolean = False
        Dim TaArtCorrelati As New Recordset
        ' Every article whose ArtCorrelato equals the current document's article is visited. The
        ' loop runs until NoMatch, so several linked entries of different kinds are all handled.
        TaArtCorrelati.Open(db, "Select * from Articoli where " & Ge.Cw("ArtCorrelato", "=", TaInte.Field("ARTICOLO").Value), False, "")
        Do While Not TaArtCorrelati.NoMatch
            Trovato = True

            Select Case CStr(TaArtCorrelati.Field("TipoArtCorrelato").Value)
                Case "RITEN1", "RITEN2"
                    ' These kinds only raise the message. No field is filled for them.
                    MsgBox("NON DEVE PIù PASSARE DI QUà altrimenti e una registrazione fatta con il vecchio sistema che salvava la ritenuta in una registrazione a parte")
                Case "REVCHARGEAUTOFATTURA"

                    ' The self-invoice fields copy numbering, register, dates, document data and
                    ' XML status. The register field is disabled so it cannot be changed against
                    ' the stored entry.
                    ArticoloRevChargeAutofattura = TaArtCorrelati.Field("articolo").Value
                    NprotRevChargeAutofattura = TaArtCorrelati.Field("nprot").Value
                    EstRevChargeAutofattura = TaArtCorrelati.Field("est").Value
                    RivaRevCharge = TaArtCorrelati.Field("riva").Value
                    RivaRevChargeEnabled = False
                    CausaleRevChargeAutofattura = TaArtCorrelati.Field("causaleart").Value
                    DataRevChargeAutofattura = TaArtCorrelati.Field("dt").Value

                    NDocRevChargeAutofattura = TaArtCorrelati.Field("NDOC").Value
                    DtDocRevChargeAutofattura = TaArtCorrelati.Field("dtDOC").Value
                    QuadroRevChargeAutofattura = TaArtCorrelati.Field("Quadro").Value
                    NomeFileXmlRevChargeAutofattura = TaArtCorrelati.Field("NomeFileXml").Value
                    StatoXmlRevChargeAutofattura = TaArtCorrelati.Field("StatoXml").Value

                    FrameRevChargeAutofatturaVisible = True
                    CKRevChargeAutofatturaChecked = True
                    RV = RV & "- Registrazione REVERSE CHARGE AUTOFATTURA prot.n°" & NprotRevChargeAutofattura & EstRevChargeAutofattura & vbCrLf
                ' The reverse-charge cost entry fills numbering, reason code, description and
                ' date, and makes its panel visible.
                Case "REVCHARGECOSTO"
                    ArticoloRevChargeCosto = TaArtCorrelati.Field("articolo").Value
                    NProtRevChargeCosto = TaArtCorrelati.Field("nprot").Value

                    CausaleArtRevCharge = TaArtCorrelati.Field("causaleArt").Value
                    DescrizioneRevCharge = TaArtCorrelati.Field("descrizione").Value
                    DataRevChargeCosto = TaArtCorrelati.Field("dt").Value

                    FrameRevChargeCostoVisible = True
                    CKRevChargeCostoChecked = True
                    RV = RV & "- Registrazione REVERSE CHARGE COSTO" & vbCrLf

                Case "PAGAM"
                    ArticoloPagamento = TaArtCorrelati.Field("articolo").Value
                    NProtPagamento = TaArtCorrelati.Field("nprot").Value

                    CausalePagamento = TaArtCorrelati.Field("causaleArt").Value
                    DescrizionePagamento = TaArtCorrelati.Field("descrizione").Value
                    DataPagamento = TaArtCorrelati.Field("dt").Value
                    ' The payment account and amount both come from the posi 10 movement row. The
                    ' account lookup is not filtered by year, while the amounts are filtered by
                    ' the current document's year.
                    ContoPagamento = db.RicTabN("movimenti", "conto", "Articolo", ArticoloPagamento, "posi", 10)
                    ' Debit and credit are added, so the amount comes out the same whichever side
                    ' the row was posted on.
                    ImpPagamento = db.RicTabN("movimenti", "impodare", "Articolo", ArticoloPagamento, "anno", TaInte.Field("anno").Value, "posi", 10) + db.RicTabN("movimenti", "impoavere", "Articolo", ArticoloPagamento, "anno", TaInte.Field("anno").Value, "posi", 10)
                    CKPagamentoChecked = True
                    FramePagamentoVisible = True

                    RV = RV & "- Registrazione PAGAMENTO " & vbCrLf

                Case "GIROCORRISP"

                    ArticoloGiroCorrisp = TaArtCorrelati.Field("articolo").Value
                    NProtGiroCorrisp = TaArtCorrelati.Field("nprot").Value

                    CausaleGiroCorrisp = TaArtCorrelati.Field("causaleArt").Value
                    DescrizioneGiroCorrisp = TaArtCorrelati.Field("descrizione").Value
                    ' Positions 10 and 20 are the rows CreaRegistrazioneGiroCorrisp writes for the
                    ' first and second account.
                    Conto1GiroCorrisp = db.RicTabN("movimenti", "conto", "Articolo", ArticoloGiroCorrisp, "posi", 10)
                    ' Adding both sides undoes the NotaVar swap. A credit note row with impoavere
                    ' 100 and impodare 0 still gives back Importo1 = 100.
                    Importo1GiroCorrisp = db.RicTabN("movimenti", "impodare", "Articolo", ArticoloGiroCorrisp, "anno", TaInte.Field("anno").Value, "posi", 10) + db.RicTabN("movimenti", "impoavere", "Articolo", ArticoloGiroCorrisp, "anno", TaInte.Field("anno").Value, "posi", 10)

                    Conto2GiroCorrisp = db.RicTabN("movimenti", "conto", "Articolo", ArticoloGiroCorrisp, "posi", 20)
                    Importo2GiroCorrisp = db.RicTabN("movimenti", "impodare", "Articolo", ArticoloGiroCorrisp, "anno", TaInte.Field("anno").Value, "posi", 20) + db.RicTabN("movimenti", "impoavere", "Articolo", ArticoloGiroCorrisp, "anno", TaInte.Field("anno").Value, "posi", 20)
                    CKGiroCorrisp = True


                    RV = RV & "- Registrazione corrispettivi contanti/elettronici  " & vbCrLf

            End Select
            TaArtCorrelati.MoveNext()
        Loop
        TaArtCorrelati.Dispose()
        ' The schedule check uses the document's own article, not a linked one.
        If db.Esiste("Scadenze", "Articolo", TaInte.Field("articolo").Value) Then RV = RV & "- SCADENZE di PAGAMENTO " & vbCrLf
        ' The list of found items is wrapped with a header and a closing note only when at least
        ' one item was found.
        If RV <> "" Then RV = "Questa registrazione include registrazioni correlate" & vbCrLf & RV & "In caso di variazioni dati della fattura potrebbe essere necessario rettificare anche le registrazioni correlate"
        ' With no linked article at all, the payment, self-invoice and cost dates start from Data,
        ' so new linked entries default to the given date.
        If Trovato = False Then
            DataPagamento = Data
            DataRevChargeAutofattura = Data
            DataRevChargeCosto = Data
        End If
        Return RV
    End Function
    ''' <summary>
    ''' Quadro is touched only when it is still empty, the register type is "01", "03" or "05", and
    ''' either the type is "01" or the country is "IT". From 2017 a TD code is chosen after
    ''' confirmation. Earlier years get the older codes, along with DocRiep and OpRevCh.
    ''' </summary>
    Public Sub ImpostaDatiSpesometro(ByVal Anno As Integer, ByVal nuovodoc As Boolean, ByVal TipoRiva As String, ByVal IdPaese As String _
                                         , ByVal ContoInte As String, ByVal CfpInte As String, ByVal Notavar As String, ByVal CeRigaRevCh As Boolean, ByVal CiSonoDDT As Boolean _
                                         , ByRef Quadro As String _
                                         , ByRef OpRevCh As Boolean, ByRef DocRiep As Boolean, ByVal db As Mdb, Optional ByVal ImpostoAutomaticamenteTipoTrasmDatFatt As Boolean = False)

        If TipoRiva = "01" Or TipoRiva = "03" Or TipoRiva = "05" Then
            If TipoRiva = "01" OrElse IdPaese = "IT" Then
                If Quadro = "" Then
                    If Anno >= 2017 Then

                        Dim RispImposta As Integer
                        ' The Yes/No prompt is skipped when the caller asks for automatic setting,
                        ' which is treated as a Yes.
                        If ImpostoAutomaticamenteTipoTrasmDatFatt = False Then
                            RispImposta = MsgBox("In 'dati per trasmissione fatture' non è stato selezionato il 'Tipo documento'" & vbCrLf & _
                                                "Lo imposto automaticamente?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
                        Else
                            RispImposta = vbYes
                        End If
                        If RispImposta = vbYes Then
                            ' NotaVar "1" selects TD04. Any other value selects TD01.
                            If Notavar <> "1" Then
                                Quadro = "TD01"
                            Else
                                Quadro = "TD04"
                            End If
                            If (TipoRiva = "03" Or TipoRiva = "05") And Quadro = "TD01" Then
                                If IdPaese <> "" And IdPaese <> "IT" Then Quadro = "TD10"
                            End If


                            ' TD24 overrides TD01 for register "01" when DDTs are present. For
                            ' example, TipoRiva "01", NotaVar "0" and CiSonoDDT True end as TD24.
                            If TipoRiva = "01" And Notavar <> "1" Then
                                If CiSonoDDT = True Then Quadro = "TD24"
                            End If

                        End If


                    Else
                        ' For years before 2017 the code depends on the party's non-resident flag
                        ' in the registry, looked up by account and cfp.
                        Dim nres As Boolean = db.RicTabN("anagrafiche", "nonres", "cod", ContoInte, "cfp", CfpInte)
                        If TipoRiva = "01" Then
                            'Quadro FE 
                            ' C       operazioni effettuate con i soggetti di cui all'articolo 7-bis, comma 3, del decreto del Presidente della Repubblica 26 ottobre 1972, n. 633
                            If nres = False Then
                                ' This branch tests NotaVar against "0", not "1", so any value
                                ' other than "0", empty included, gives NE.
                                If Notavar = "0" Then
                                    Quadro = "FE"
                                Else
                                    Quadro = "NE"
                                End If
                            Else
                                Quadro = "FN"
                            End If
                        End If
                        ' Register "03" maps to FR, NR or SE. Register "05" matches neither branch
                        ' and leaves Quadro empty.
                        If TipoRiva = "03" Then
                            'Quadro FR 

                            If nres = False Then
                                If Notavar = "0" Then
                                    Quadro = "FR"
                                Else
                                    Quadro = "NR"
                                End If
                            Else
                                Quadro = "SE"
                            End If

                        End If

                        ' DocRiep and OpRevCh are written only in this pre-2017 branch. From 2017
                        ' on they keep the caller's values.
                        If db.RicTabN("anagrafiche", "docriep", "cod", ContoInte, "cfp", CfpInte) Then
                            DocRiep = True
                        Else
                            DocRiep = False
                        End If
                        If CeRigaRevCh = True Then
                            OpRevCh = True
                        Else
                            OpRevCh = False
                        End If
                    End If


                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Like the 2017 part of ImpostaDatiSpesometro, but without a prompt. An empty code or one not
    ''' starting with "TD" is replaced, and a TD code already set is kept. For example, "FE" with
    ''' NotaVar "0", TipoRiva "03" and IdPaese "FR" becomes TD01 and then TD10. Years before 2017
    ''' return Quadro unchanged.
    ''' </summary>
    Public Function SettaQuadro2017(ByVal Quadro As String, Anno As Integer, ByVal IdPaese As String _
                                    , ByVal TipoRiva As String, ByVal NotaVar As String, ByVal db As Mdb) As String
        If Anno >= 2017 Then
            If Quadro = "" OrElse Quadro.Substring(0, 2) <> "TD" Then
                If NotaVar <> "1" Then
                    Quadro = "TD01"
                Else
                    Quadro = "TD04"
                End If
                If (TipoRiva = "03" Or TipoRiva = "05") And Quadro = "TD01" Then
                    If IdPaese <> "" And IdPaese <> "IT" Then
                        Quadro = "TD10"
                    End If
                End If
            End If
        End If
        Return Quadro
    End Function

    ''' <summary>
    ''' The result is True unless three conditions all hold. The year has cash accounting enabled,
    ''' the reason code has an empty RegimeDiCassa, and the user answers No.
    ''' </summary>
    Public Function VerifRegimeDiCassa(ByVal Anno As Integer, ByVal CausalePagamento As String, ByVal db As Mdb) As Boolean
        Dim RV As Boolean = True

        If db.RicTabN("ANNI", "RegimeDiCassa", "ANNO", Anno) = True Then
            If db.RicTabN("causaliart", "RegimeDiCassa", "cod", CausalePagamento) = "" Then
                ' DefaultButton2 makes No the default answer, so confirming the dialog without
                ' choosing blocks the save.
                If MsgBox("Regime di cassa:" & vbCrLf _
                               & "Sulla causale " & CausalePagamento & "  non è impostata la casella 'Regime di cassa' con IN=incasso o PA=Pagamento" & vbCrLf _
                               & vbCrLf _
                               & "Proseguo ugualmente ?" & vbCrLf _
                               & vbCrLf _
                               & "(proseguendo, la registrazione non verrà presa in consederazione nel bilancio incassi/pagamenti)",
                                                 MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = vbNo Then


                    RV = False


                End If
            End If
        End If

        Return RV
    End Function

End Module
