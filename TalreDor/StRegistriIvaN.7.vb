Imports MdbSQL
Imports GeneralCls
Imports Progressbar
Imports BrariZa
Imports Utility
Imports WincogeXml

Partial Public Class StRegistriIvaN
    Inherits System.Windows.Forms.Form

    '-----------------------------------------------------------------
    '
    '               SCORPORA I CORRISPETTIVI DI UN REGISTRO DI TIPO O7
    '
    '-----------------------------------------------------------------

    Private Function ScorporaCorrispettivi07(Riva As String, Ep As Boolean) As String

        Dim TipoRiva As String
        Dim ScorporoOk As String = ""
        Dim Messaggio As String = String.Empty
        Dim TotCorrispettivo As Decimal
        Dim TotAcquisti As Decimal
        Dim StringaSql As String
        Dim CodIvaTotAcquisti As String

        Dim TotLordo As Decimal
        Dim Imponibile As Decimal

        RsRiva.Find("cod", Riva)
        TipoRiva = RsRiva("tipo").Value

        StringaSql = "SELECT TmpRivaDettaglio.CodIva, Sum(TmpRivaDettaglio.TotLordo) AS STotLordo, Sum(TmpRivaDettaglio.Imponibile) AS SImponibile, Sum(TmpRivaDettaglio.Iva) AS SIva, Sum(TmpRivaDettaglio.Ivaind) AS SIvaind "
        StringaSql &= " FROM TmpRivaDettaglio "
        StringaSql &= " GROUP BY TmpRivaDettaglio.riva, TmpRivaDettaglio.Ep, TmpRivaDettaglio.CodIva"
        ' HAVING runs after grouping by register, Ep and code, so each returned row is one VAT
        ' code for this register and Ep.
        StringaSql &= " HAVING " & Ge.Cw("TmpRivaDettaglio.riva", "=", Riva)
        StringaSql &= " AND " & Ge.Cw("TmpRivaDettaglio.Ep", "=", Ep)

        Dim RsTmpRivaDettaglio As New Recordset
        RsTmpRivaDettaglio.Open(db, StringaSql)
        If RsTmpRivaDettaglio.NoMatch = False Then  'cioè se ci sono movimenti
            ' Only the first row is checked against ZCOR. A second row of any code is caught after
            ' MoveNext.
            If RsTmpRivaDettaglio("codiva").Value <> "ZCOR" Then
                MsgBox("su registo iva di tipo 07 (corrispettivi ventilati) si può usare solo codice iva ZCOR", MsgBoxStyle.Exclamation, Me.Text)
                NoDef = True
            End If
            TotCorrispettivo = RsTmpRivaDettaglio("Stotlordo").Value
        End If
        RsTmpRivaDettaglio.MoveNext()
        If RsTmpRivaDettaglio.NoMatch = False Then
            MsgBox("impossibile che sui totali di registro di tipo 07 (corrispettivi ventilati) ci sia più di un codice iva", MsgBoxStyle.Exclamation, Me.Text)
            NoDef = True
        End If
        RsTmpRivaDettaglio.Dispose()

        ' The ZCOR rows for this register and Ep are removed before the purchase checks below. If
        ' any check fails, nothing replaces them.
        db.Execute("delete from TmpRivaDettaglio where " & Ge.Cw("riva", "=", Riva) & " AND " & Ge.Cw("Ep", "=", Ep), True)

        ' With no rows or zero takings, nothing is inserted and an empty string is returned.
        If TotCorrispettivo <> 0 Then

            ' Rows whose article has NotaVar = '1' are subtracted. Purchases are weighted by gross
            ' amount, net plus VAT.
            StringaSql = "SELECT Sum(IIf(Articoli.NotaVar<>'1',imponibile,imponibile*-1)) AS simponibile,"
            StringaSql &= " Sum(IIf(Articoli.NotaVar<>'1',iva,iva*-1)) AS siva, MovIva.CodIva"
            StringaSql &= " FROM ((MovIva LEFT JOIN Articoli ON MovIva.Articolo = Articoli.Articolo) LEFT JOIN CodiciIva ON MovIva.CodIva = CodiciIva.Cod) LEFT JOIN RegistriIva ON Articoli.Riva = RegistriIva.Cod"
            StringaSql &= " WHERE (RegistriIva.Tipo='03' Or RegistriIva.Tipo='05') "
            StringaSql &= " AND (" & Ge.Cw("MovIva.Anno", "=", AnnoX.Value) & ") "
            ' Only purchases registered up to VentilFinoADt count, so the split depends on that
            ' date as well as on the year.
            StringaSql &= " AND (" & Ge.Cw("Articoli.Dt", "<=", VentilFinoADt.Value) & ")"
            StringaSql &= " AND (CodiciIva.Ventilazione=True)"        'voluto True e non male false (lasciato male)
            StringaSql &= " GROUP BY MovIva.CodIva"

            Dim Codici As String = ""
            Dim RsTotAcquisti As New Recordset
            RsTotAcquisti.Open(db, StringaSql)
            If RsTotAcquisti.NoMatch Then
                Messaggio = "ATTENZIONE " & vbCrLf & "sono stati registrati corrispettivi con ventilazione, ma sul registro acquisti fino al " & VentilFinoADt.Value.date() & " non ci sono registrazioni con codice iva per la ventilazione :"
                Messaggio &= vbCrLf & "NON E'POSSIBILE EFFETTUARE LA VENTILAZIONE DEI CORRISPETTIVI"
                MsgBox(Messaggio, MsgBoxStyle.Exclamation, Me.Text)
                NoDef = True
                ScorporoOk = Messaggio & vbCrLf & vbCrLf
            End If
            Do Until RsTotAcquisti.NoMatch
                Dim Aliq As Decimal
                ' A negative total for one code blocks the ventilation but is still added to
                ' TotAcquisti, so the zero check below sees the net sum.
                If RsTotAcquisti("SImponibile").Value + RsTotAcquisti("SIva").Value < 0 Then        'gli imponibili possono essere negativi ma il totale dei due casomai no
                    Messaggio &= vbLf & "ATTENZIONE " & vbCrLf & "Il totale acquisti " & (RsTotAcquisti("SImponibile").Value + RsTotAcquisti("SIva").Value).ToString & " del codice iva " & RsTotAcquisti("codiva").Value & " è minore di zero:"
                    Messaggio &= vbCrLf & "NON E'POSSIBILE EFFETTUARE LA VENTILAZIONE DEI CORRISPETTIVI"
                    MsgBox(Messaggio, MsgBoxStyle.Exclamation, Me.Text)
                    NoDef = True
                    ScorporoOk = Messaggio & vbCrLf & vbCrLf
                End If
                TotAcquisti = TotAcquisti + RsTotAcquisti("SImponibile").Value + RsTotAcquisti("SIva").Value
                Codici &= RsTotAcquisti("codiva").Value
                Codici &= " - "
                RsTotAcquisti.MoveNext()
            Loop
            RsTotAcquisti.Dispose()
            ' Guards the division by TotAcquisti below. When no purchase rows exist, this message
            ' is added after the one already in Messaggio, so both are shown.
            If TotAcquisti = 0 Then
                Messaggio &= vbLf & "ATTENZIONE " & vbCrLf & "sono stati registrati corrispettivi con ventilazione, ma il totale acquisti fino al " & VentilFinoADt.Value.date() & " è uguale a zero :"
                Messaggio &= vbCrLf & "NON E'POSSIBILE EFFETTUARE LA VENTILAZIONE DEI CORRISPETTIVI"
                MsgBox(Messaggio, MsgBoxStyle.Exclamation, Me.Text)
                NoDef = True
                ScorporoOk = Messaggio & vbCrLf & vbCrLf
            End If

            ' An empty ScorporoOk means no check failed. Any warning above skips all inserts, and
            ' the warning text is returned instead of the ventilation report.
            If ScorporoOk = "" Then
                ScorporoOk &= vbCrLf & "VENTILAZIONE DEI CORRISPETTIVI "
                ScorporoOk &= vbCrLf & "in base agli acquisti registrati fino al " & Ge.DtToString(VentilFinoADt.Value)
                ScorporoOk &= vbCrLf & "con codici iva " & Codici
                ScorporoOk &= vbCrLf & "importo totale acquisti " & TotAcquisti.ToString
                ScorporoOk &= vbCrLf

                ScorporoOk &= vbCrLf & "Coefficienti di ripartizione: "
                'incredibile ma vero ripeti la stessa query
                RsTotAcquisti.Open(db, StringaSql)
                Dim Perc As Decimal
                Dim RsCol As New Recordset
                Dim AcqCumulati As Decimal = 0
                Dim LordoPrec As Decimal = 0
                ' Opens an empty recordset on the table only so that AddNew has its columns.
                RsCol.Open(db, "select * from TmpRivaDettaglio where 1=0")
                Do Until RsTotAcquisti.NoMatch
                    ' Share of each VAT code in the ventilated purchases. With purchases of 600
                    ' and 400 (total 1000), Perc is 60 and 40, and takings of 1220 become gross
                    ' rows of 732 and 488.
                    Perc = (RsTotAcquisti("SImponibile").Value + RsTotAcquisti("SIva").Value) * 100 / TotAcquisti
                    Dim IvaPerc As Decimal
                    IvaPerc = db.RicTabN("codiciiva", "perc", "cod", RsTotAcquisti("codiva").Value)
                    ' The shown percentage is cut, not rounded, to 4 decimals: 33.333333 is shown
                    ' as 33.3333.
                    ScorporoOk &= vbCrLf & "codice iva " & RsTotAcquisti("codiva").Value & " %iva=" & IvaPerc.ToString & "   importo=" & (RsTotAcquisti("SImponibile").Value + RsTotAcquisti("SIva").Value).ToString & "   % ripartizione=" & (Int(Perc * 10000) / 10000).ToString & "%"
                    RsCol.AddNew()
                    RsCol("riva").Value = Riva
                    RsCol("ep").Value = Ep
                    RsCol("codiva").Value = RsTotAcquisti("codiva").Value
                    'TotCorrispettivo calcolato dal registro di tipo 07
                    'Codici iva trovati nelle registrazioni fino alla data richiesta e raggruppati 
                    'per codice iva e ripartiti con la loro % di incidenza sul totale acquisti richiesto (=Perc)
                    'In questo caso dovrebbe sempre essere uguale a 100 perchè tutti gli acquisti sono ssupposti essere ventilabili,
                    'se non si arriva a 100 significa che alcuni acquisti sono per errore con codice senza ventilazione,
                    ' oppure che alcuni acquisti sono più recenti della data richiesta
                    AcqCumulati += RsTotAcquisti("SImponibile").Value + RsTotAcquisti("SIva").Value
                    Dim LordoCum As Decimal = Arrotonda(TotCorrispettivo * AcqCumulati / TotAcquisti, 2, 3)
                    TotLordo = LordoCum - LordoPrec                          'questo è il totalordo della riga
                    LordoPrec = LordoCum
                    ' The running total is rounded to 2 decimals and each row takes the difference,
                    ' so the row totals add up to TotCorrispettivo. For example, 100 split into three
                    ' equal shares gives 33.33, 33.34 and 33.33.
                    RsCol("totlordo").Value = TotLordo
                    'scorpora
                    Imponibile = Arrotonda(TotLordo / (1 + (IvaPerc * 0.01)), 2, 3)
                    ' The net amount is taken out of the gross at the code's rate, e.g. 732 at 22%
                    ' gives 600. The VAT is then recalculated from that net amount, so net plus
                    ' VAT need not equal TotLordo exactly.
                    RsCol("imponibile").Value = Imponibile
                    RsCol("iva").Value = CalcoloIva(RsCol("imponibile").Value, IvaPerc)
                    RsCol("ivaind").Value = 0
                    RsCol.Update()
                    RsTotAcquisti.MoveNext()
                Loop
                ScorporoOk &= vbCrLf & vbCrLf
                RsTotAcquisti.Dispose()
                RsCol.Dispose()
            End If
        End If
        Return ScorporoOk
    End Function

    Private Sub IntestaArticolo(ByVal RsArticoli As Recordset, ByVal TipoRiva As String, ByVal St As MpuRe2.Mpu)
        Dim Str As String
        Dim RagSocConto As String = ""

        RagSocConto = RsArticoli("conto").Value

        ' For accounts with cfp "P", descrizione1 is printed instead of the company name, and no
        ' address or tax codes are added.
        If RsArticoli("cfp").Value <> "P" Then      'soggetto tercerista
            RsAnagrafiche.Find(New Object() {"cfp", RsArticoli("cfp").Value, "cod", RsArticoli("conto").Value})
            RagSocConto &= " " & RsAnagrafiche("ragsoc1").Value
            If StampoIndirizzo.Value = True Then      'aggiunge anagrafica e indirizzo completo ed eventuali codici fiscali della ditta fornitrice
                Dim Str2 As String = ""
                Str2 = RsAnagrafiche("ragsoc2").Value
                If Str2 <> "" Then RagSocConto &= " " & Str2
                Str2 = RsAnagrafiche("INDIRIZZO").Value
                If Str2 <> "" Then RagSocConto &= vbNewLine & Str2
                Str2 = RsAnagrafiche("CAP").Value
                If Str2 <> "" Then RagSocConto &= " " & Str2
                Str2 = RsAnagrafiche("LOCALITA").Value
                If Str2 <> "" Then RagSocConto &= " " & Str2
                Str2 = RsAnagrafiche("PROV").Value
                If Str2 <> "" Then RagSocConto &= " " & Str2

                Dim IdPaese As String = RsAnagrafiche("IdPaese").Value
                Dim P_Iva = RsAnagrafiche("PIVA").Value
                Dim CodFisc As String = RsAnagrafiche("CodFisc").Value
                Dim CodFiscPiva As String = ""
                ' The VAT number is printed with its country prefix, e.g. IT plus the number. It
                ' is skipped only when both are empty.
                If (IdPaese & P_Iva) <> "" Then CodFiscPiva = "P.Iva " & IdPaese & P_Iva
                If CodFisc <> "" Then
                    If CodFiscPiva <> "" Then CodFiscPiva &= " "
                    CodFiscPiva &= "C.F. " & CodFisc
                End If
                ' This line break is added even when both tax codes are empty, which leaves an
                ' empty line.
                RagSocConto &= vbNewLine & CodFiscPiva
            End If
        Else
            RsAnagrafiche.Find(New Object() {"cfp", RsArticoli("cfp").Value, "cod", RsArticoli("conto").Value})
            RagSocConto &= " " & RsAnagrafiche("descrizione1").Value
        End If
        St.NuovaRiga()

        Str = RsArticoli("NProt").Value.ToString() & RsArticoli("Est").Value & " - " & RsArticoli("Dt").Value.date()

        ' Dt010180 is treated as "no receipt date". The date is printed only when it differs from
        ' that and StampoDtRic is checked.
        If RsArticoli("DtRic").Value <> Ge.Dt010180() And StampoDtRic.Value = True Then
            'stampa anche Dt ricezione se più di zero e se StampoDtRic=True
            Str &= " ricevuta il " & RsArticoli("DtRic").Value.date
        End If
        St.StCampo("estremiarticolo", Str)
        St.FineRiga()

        'scrive Fattura ad esigiblità iva differita se Ep
        If RsArticoli("EP").Value = True And TipoRiva <> "08" And TipoRiva <> "08A" Then
            'deve scrivere la data incasso se registro di tipo 08 o 08A era già sopra ora non più
            St.NuovaRiga()
            ' Registers 08 and 08A are left out here because they print their own deferral line
            ' below.
            St.StCampo("estremiarticolo", "Fattura ad esigiblità iva differita")
            St.FineRiga()
        End If
        'scrive Ep e data incasso se registro di tipo 08 o 08A
        If TipoRiva = "08" Or TipoRiva = "08A" Then
            St.NuovaRiga()
            ' The "#.#" format drops a trailing zero decimal, e.g. 50 prints as "50" and 33.33 as
            ' "33.3".
            St.StCampo("estremiarticolo", "Data differim. IVA " & Ge.DtToString(RsArticoli("dtincasso").Value) & " " & Format(RsArticoli("PERCPAG").Value, "#.#") & " %")
            St.FineRiga()
        End If
        St.NuovaRiga()
        St.StCampo("descrclifor", RagSocConto)
        St.FineRiga()

        St.NuovaRiga()
        Str = N_e_DT_Doc(RsArticoli)
        ' The cause description comes from a Find on the article's causale code, so the article
        ' must have a code that exists in RsCausaliArt.
        RsCausaliArt.Find("cod", RsArticoli("causaleart").Value)
        Str &= RsArticoli("CausaleArt").Value & " " & RsCausaliArt("descrizione").Value
        If RsArticoli("descrizione").Value <> "" Then
            Str &= vbNewLine & RsArticoli("descrizione").Value
        End If
        St.StCampo("CausaleDescrizione", Str)
        ' end riga
        St.FineRiga()

    End Sub

    '-------------------------------------------------------------------------
    '
    '               CREA RIGA PER ESPORTAZIONE
    '
    '-------------------------------------------------------------------------
    Private Sub CreaRigaCsv(ByRef StringaCsv As String, ByVal RsTmpRivaDettaglio As Recordset, ByVal RsArticoli As Recordset, ByVal TipoRiva As String, ByVal RifSez As String, ByVal nc As Integer)
        Dim Tipo As String = ""
        Dim Tipo2 As String = ""
        Dim NumComp As String
        Dim RagSoc1 As String
        Dim PIVA As String
        Dim CODFISC As Object
        Dim CodAttivita As String
        Dim DescrizioneIva As String
        Dim PercIva As String

        ' Only register types 01 and 03 are mapped. For any other type no row is written.
        Select Case TipoRiva
            Case "01"       'fattura
                Tipo = "MWS"
                Tipo2 = "V"
            Case "03"       'nota credito
                Tipo = "VST"        'serve per cambiare di segno e imponibile e iva
                Tipo2 = "A"
            Case Else
                MsgBox("Impossibile creare esportazione per registro di tipo" & TipoRiva)
                Exit Sub
        End Select

        RagSoc1 = db.RicTabN("anagrafiche", "ragsoc1", "cfp", RsArticoli("cfp").Value, "cod", RsArticoli("conto").Value)
        PIVA = db.RicTabN("anagrafiche", "PIVA", "cfp", RsArticoli("cfp").Value, "cod", RsArticoli("conto").Value)
        CODFISC = db.RicTabN("anagrafiche", "CODFISC", "cfp", RsArticoli("cfp").Value, "cod", RsArticoli("conto").Value)
        CodAttivita = db.RicTabN("anagrafiche", "CodAttivita", "cfp", RsArticoli("cfp").Value, "cod", RsArticoli("conto").Value)
        DescrizioneIva = db.RicTabN("codiciiva", "Descrizione", "cod", RsTmpRivaDettaglio("codiva").Value)
        PercIva = db.RicTabN("codiciiva", "perc", "cod", RsTmpRivaDettaglio("codiva").Value)
        Dim CodIva = RsTmpRivaDettaglio("codiva").Value


        AggiungeCampoCsv(StringaCsv, ("1"))    'codice SIA?
        AggiungeCampoCsv(StringaCsv, ("59"))   'Codice SIA?
        AggiungeCampoCsv(StringaCsv, (RifSez)) 'Rif. sezionale

        AggiungeCampoCsv(StringaCsv, RsArticoli("NPROT").Value)            'NPROT Numero protocollo interno
        AggiungeCampoCsv(StringaCsv, RsArticoli("anno").Value.ToString)    'Anno
        AggiungeCampoCsv(StringaCsv, MeseTrim.Value)                       'Mese o trimestre

        AggiungeCampoCsv(StringaCsv, "")
        'codice iva
        AggiungeCampoCsv(StringaCsv, RsTmpRivaDettaglio("codiva").Value)
        'codice attivita
        AggiungeCampoCsv(StringaCsv, CodAttivitaDitta)
        'codice attivita esercitata dal cliente/fornit.
        AggiungeCampoCsv(StringaCsv, CodAttivita)
        AggiungeCampoCsv(StringaCsv, "")
        AggiungeCampoCsv(StringaCsv, "")
        AggiungeCampoCsv(StringaCsv, CodFiscDitta)
        AggiungeCampoCsv(StringaCsv, Tipo)
        '3 filler
        AggiungeCampoCsv(StringaCsv, "")

        'data registrazione
        AggiungeCampoCsv(StringaCsv, Ge.DtToString(RsArticoli("dt").Value))
        'data documento
        AggiungeCampoCsv(StringaCsv, Ge.DtToString(RsArticoli("dtdoc").Value))
        'filler
        AggiungeCampoCsv(StringaCsv, "")

        ' Both branches write 10 fields, with the account block at a different position. Keep the
        ' widths equal or the later columns shift.
        Select Case TipoRiva
            Case "01"  'se Fattura
                AggiungeCampoCsv(StringaCsv, "")
                AggiungeCampoCsv(StringaCsv, "")
                AggiungeCampoCsv(StringaCsv, "")
                AggiungeCampoCsv(StringaCsv, "")
                AggiungeCampoCsv(StringaCsv, "")
                AggiungeCampoCsv(StringaCsv, RsArticoli("cfp").Value & RsArticoli("conto").Value)        'codice conto
                AggiungeCampoCsv(StringaCsv, RagSoc1)
                AggiungeCampoCsv(StringaCsv, PIVA)
                AggiungeCampoCsv(StringaCsv, CODFISC)
                AggiungeCampoCsv(StringaCsv, "")

            Case "03"  'se Nota di credito
                AggiungeCampoCsv(StringaCsv, RsArticoli("cfp").Value & RsArticoli("conto").Value)        'codice conto
                AggiungeCampoCsv(StringaCsv, RagSoc1)
                AggiungeCampoCsv(StringaCsv, PIVA)
                AggiungeCampoCsv(StringaCsv, CODFISC)
                AggiungeCampoCsv(StringaCsv, "")
                AggiungeCampoCsv(StringaCsv, "")
                AggiungeCampoCsv(StringaCsv, "")
                AggiungeCampoCsv(StringaCsv, "")
                AggiungeCampoCsv(StringaCsv, "")
                AggiungeCampoCsv(StringaCsv, "")
        End Select

        'N documento fattura/nota di credito
        AggiungeCampoCsv(StringaCsv, RsArticoli("Ndoc").Value)
        AggiungeCampoCsv(StringaCsv, DescrizioneIva)
        'percentuale iva
        AggiungeCampoCsv(StringaCsv, PercIva)
        AggiungeCampoCsv(StringaCsv, Tipo2)
        AggiungeCampoCsv(StringaCsv, "")
        AggiungeCampoCsv(StringaCsv, "EUR")
        'Totale documento in riga
        AggiungeCampoCsv(StringaCsv, RsTmpRivaDettaglio("totlordo").Value.ToString)
        'Totale documento in riga non rettificabile
        AggiungeCampoCsv(StringaCsv, 0)
        'Imponibile in Euro
        AggiungeCampoCsv(StringaCsv, RsTmpRivaDettaglio("imponibile").Value.ToString)
        'Imponibile in Euro non rettificabile
        AggiungeCampoCsv(StringaCsv, 0)
        'Imposta in Euro
        AggiungeCampoCsv(StringaCsv, RsTmpRivaDettaglio("iva").Value)
        'Imposta in Euro non rettificabile
        AggiungeCampoCsv(StringaCsv, 0)

        ' Invoices write 12 fields here and credit notes 14, so columns after this block sit at
        ' different positions for the two types.
        Select Case TipoRiva
            Case "01"
                AggiungeCampoCsv(StringaCsv, 0)    'imponibile non agevolab. indetr a credito
                AggiungeCampoCsv(StringaCsv, 0)    'imponibile non agevolab. indetr a debito
                AggiungeCampoCsv(StringaCsv, 0)    'imponibile non agevolab. indetr. non rettif. credito
                AggiungeCampoCsv(StringaCsv, 0)    'imponibile non agevolab. indetr. non rettif. debito
                AggiungeCampoCsv(StringaCsv, 0)    'imponibile non agevolab. totalmente detr.
                AggiungeCampoCsv(StringaCsv, 0)    'imponibile non agevolab. totalmente indetr.
                AggiungeCampoCsv(StringaCsv, RsTmpRivaDettaglio("iva").Value) 'Imps Totalmente indetr.
                AggiungeCampoCsv(StringaCsv, 0)    'Imposta stampa non rettif. totalmente indetr.
                AggiungeCampoCsv(StringaCsv, RsTmpRivaDettaglio("iva").Value)    'Imposta totalmente detraibile
                AggiungeCampoCsv(StringaCsv, 0)    'Imposta stampa non rettif.totalmente detr.
                AggiungeCampoCsv(StringaCsv, 0)    'Imposta parzialmente indetr. a credito
                AggiungeCampoCsv(StringaCsv, 0)    'Imposta parzialmente indetr. a debito
            Case "03"
                'Caso in cui la formula iva preveda detraibilità completa.
                AggiungeCampoCsv(StringaCsv, RsTmpRivaDettaglio("iva").Value + RsTmpRivaDettaglio("ivaind").Value)
                AggiungeCampoCsv(StringaCsv, 0)
                AggiungeCampoCsv(StringaCsv, RsTmpRivaDettaglio("iva").Value)
                AggiungeCampoCsv(StringaCsv, 0)
                'Caso in cui la formula iva preveda indetraibilità completa.
                AggiungeCampoCsv(StringaCsv, RsTmpRivaDettaglio("ivaind").Value)
                AggiungeCampoCsv(StringaCsv, 0)
                'Caso in cui la formula iva preveda indetraibilità parziale.
                AggiungeCampoCsv(StringaCsv, 0)
                AggiungeCampoCsv(StringaCsv, 0)
                AggiungeCampoCsv(StringaCsv, 0)
                AggiungeCampoCsv(StringaCsv, 0)
                'Casi in cui la formula iva preveda la detraibilità differita.
                AggiungeCampoCsv(StringaCsv, 0)
                AggiungeCampoCsv(StringaCsv, 0)
                AggiungeCampoCsv(StringaCsv, 0)
                AggiungeCampoCsv(StringaCsv, 0)
        End Select
        'PERCENTUALE AGEVOLAZIONE (non lo trova nell'esempio come scorporare la perc agevolazione)
        AggiungeCampoCsv(StringaCsv, "")
        ''CODICE ESENZIONE IVA
        AggiungeCampoCsv(StringaCsv, "")
        'CODICE ARTICOLO PRODOTTO/SERVIZIO
        AggiungeCampoCsv(StringaCsv, "")
        'CODICE ESENZIONE DOGANALE
        AggiungeCampoCsv(StringaCsv, "")
        'NUMERO LINEA DI DETTAGLIO ARTICOLO
        AggiungeCampoCsv(StringaCsv, "", True)


        'Fine riga!
    End Sub

    'è uguale alla sub della soluz. OLD
    Private Sub AggiungeCampoCsv(ByRef StringaCsv As String, ByVal Valore As String, Optional UltimaColonna As Boolean = False)
        ' Values are appended as they are, with no quoting. A semicolon or line break inside a
        ' value would split it into extra columns.
        StringaCsv &= Valore
        If UltimaColonna = False Then
            StringaCsv &= ";"
        Else
            ' Only the final field of a row passes True, which ends the row with a line break
            ' instead of a separator.
            StringaCsv &= vbNewLine
        End If
    End Sub

End Class
