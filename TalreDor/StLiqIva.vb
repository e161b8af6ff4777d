' Builds the annual VAT reports for the year chosen in AnnoX. Load opens db, gives up if the
' LiqIva table is already locked, and otherwise holds that lock until FormClosing releases it.
' PRiepilogoLiquidazioniIva_Click prints a multi-section summary from LiqIva, VersamIva,
' TotaliIvaPerRegistro and the MovIva movements. pDichiarazioneIVA_Click zeroes and re-accumulates
' the amounts in Righi and Righi_R, then fills the session table #TmpGrRighi through
' ElencoCodiciIvaNonCollegati, LeggeRighidiRighi and intesta, and shows it in VisGriglia. All
' helpers read the year from AnnoX and work through the same form-level db.
Imports MdbSQL

Public Class StLiqIva
    Dim EN As New MdbSQL.Mengine
    Dim db As New Mdb

    Dim Ge As New GeneralCls.GeneralCls

    Dim TaInte As New MdbSQL.Recordset("TaInte")
    Dim TaRigheMov As New MdbSQL.Recordset("TaRigheMov")
    Dim DaMese As Int32
    Dim AaMese As Integer
    Dim GiaStampato As Boolean
    Dim DescrMeseTrim As String
    Private Shared mylogger As Extensions.Logger = Utility.LOGGERINIT.myLogger

    Private Sub StLiqIva_Load(sender As Object, e As EventArgs) Handles Me.Load


        ' When the licence check fails, the notice is made visible, and pDichiarazioneIVA_Click
        ' later reads InfoLicN1.Visible to trim its output, so this flag also drives behaviour and
        ' is not only cosmetic.
        If Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.ComunicazioneLiquidazioniIva) = False Then
            InfoLicN1.zText = "Elaborazione dati per dichiarazione IVA annuale: "
            InfoLicN1.zText &= vbCrLf & "occorre la licenza opzionale 'B2 - ComunicazioniAE'"
            InfoLicN1.zText &= vbCrLf & "oppure il pacchetto FULL"
            InfoLicN1.zText &= vbCrLf & "In prova senza licenza fornisce un elaborato parziale."
            InfoLicN1.Visible = True
        End If

        McHelp1.zCaption = "clicca qui per istruzioni su " & Me.Text
        ' db must be opened before the lock check, because VerificaSeTabellaLockkata receives db.
        db.Open(EN, DbDitta.StrConn, Start, Me)
        ' If another session already holds the LiqIva lock, the form closes db, disposes itself
        ' and returns before taking a lock of its own.
        If VerificaSeTabellaLockkata(db, "LiqIva", Me.Text) Then
            db.mClose()
            Dispose()
            Return
        End If
        ' The lock taken here is released only in StLiqIva_FormClosing, so these two handlers must
        ' stay paired.
        db.LockTabella("LiqIva")
        Ge.SettaDbSuTuttiGliRt(Me, db)
        ' The default year comes from the anni row whose predef field is -1.
        AnnoX.Value = db.RicTabN("anni", "anno", "predef", -1)

        ' The periodic-settlement section of the summary report is on by default.
        AncheLiquidazioniPeriodiche.Value = True
    End Sub

    Private Sub StLiqIva_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Releases the lock taken in Load before db is closed; reversing the two calls would leave
        ' the unlock without an open db.
        db.UnLockTabella("LiqIva")
        db.mClose()
    End Sub

    Private Sub AncheLiquidazioniPeriodiche_zChange(Valore As Object, ValorePrec As Object) Handles AncheLiquidazioniPeriodiche.zChange

    End Sub

    Public Sub New()

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().

    End Sub

    ''' <summary>
    ''' Prints the report sections in a fixed order: yearly amounts per Riva code, the X00
    ''' cross-check, adjustment rows, the Z10 total, payments and interest, the final balance, the
    ''' optional periodic settlements, the totals per register, and the purchase split. Each printed
    ''' row is opened with NuovaRiga and closed with FineRiga.
    ''' </summary>
    Private Sub PRiepilogoLiquidazioniIva_Click(sender As Object, e As EventArgs) Handles PRiepilogoLiquidazioniIva.Click
        Dim St As String
        Dim StMeseTrim As String

        Cursor = Cursors.WaitCursor
        Dim Mp As New MpuRe2.Mpu
        Dim RsLip As New Recordset
        Mp.Apri(DbDitta, "StLiqIva", "base", False, 1, "Riepilogo liquidazioni iva", 1, False, False, False, False)
        Mp.NuovaRiga()
        IntestaFoglio2(db, Mp, "RIEPILOGO IVA ANNUALE anno " & AnnoX.Value.ToString & vbCrLf & "(basato su liquidazioni iva stampate in definitiva)",
                       "CONTEGGIO IVA ANNUALE", AnnoX.Value.ToString)
        Mp.StCampo("REGISTRO", "")
        Mp.SaltaRighe(10)
        Dim StLiqDefinitive As String
        ' A non-empty result lists periods not printed as definitive, and the report is then
        ' marked as a partial count before any amounts are printed.
        StLiqDefinitive = VerificaLiqDefinitive(AnnoX.Value, db)
        If StLiqDefinitive <> "" Then
            Mp.NuovaRiga()
            Mp.StCampo("descrliquidazione", "Conteggio parziale in quanto le seguenti liquidazioni periodiche:")
            Mp.FineRiga()
            Mp.NuovaRiga()
            Mp.StCampo("descrliquidazione", StLiqDefinitive)
            Mp.FineRiga()
            Mp.NuovaRiga()
            Mp.StCampo("descrliquidazione", "non sono state stampate in definitiva")
            Mp.FineRiga()
            Mp.SaltaRighe(10)
        End If

        Dim RsiRep As New Recordset

        Dim TotDebAnn As Decimal = 0
        Dim TotDebPeriodiche As Decimal = 0

        Dim VerTot As Decimal = 0
        Dim VerTot1 As Decimal = 0
        Dim VerTot3 As Decimal = 0

        Dim RsrepoP As New Recordset
        Dim DebCredAnn As Decimal

        Mp.NuovaRiga()
        Mp.StCampo("segnomeno", "(importi a credito")
        Mp.FineRiga()
        Mp.NuovaRiga()
        Mp.StCampo("segnomeno", " con segno meno)")
        Mp.FineRiga()
        Mp.SaltaRighe(10)
        Mp.NuovaRiga()
        Mp.StCampo("lineaX", New String("_", 140))
        Mp.FineRiga()

        Dim DebitoAnnuale As Decimal = 0
        Dim CreditoAnnuale As Decimal = 0

        ' Sums LiqIva for the year over rows whose Riva sorts below "X", grouped by code, EP,
        ' revch, ProRata and description. Codes starting with X and Z are totals and adjustments
        ' that later queries read separately.
        St = "select LiqIva.RIVA,LiqIva.EP,LiqIva.revch,LiqIva.ProRata,LiqIva.PercProRata," & _
             " LiqIva.DESCRIZIONE, sum(LiqIva.Imponibile) as imponibile , sum(LiqIva.Importo) as importo from LiqIva "
        St = St & " where " & Ge.Cw("LiqIva.anno", "=", AnnoX.Value) & " and " & Ge.Cw("Riva", "<", "X")
        St = St & " group by LiqIva.RIVA,LiqIva.EP,LiqIva.revch,LiqIva.ProRata,LiqIva.PercProRata, LiqIva.DESCRIZIONE"
        St = St & " order by LiqIva.RIVA,LiqIva.EP,LiqIva.revch desc,LiqIva.ProRata desc"
        RsiRep.Open(db, St)
        ' Whether prorata applies is decided once from the grouped recordset, and the result is
        ' passed to every CalcolaImportoIvaDaSommare call in the loop below.
        Dim ServeProrata = RestituisceSeCeProrata(RsiRep, db)

        Mp.NuovaRiga()
        Mp.StCampo("titoloimponibile", "Importo al netto dell'IVA")
        Mp.FineRiga()

        Dim ImportoIvaDaSommare As Decimal
        ' DebCredAnn keeps the signed sum, while debits and credits are also kept apart as
        ' positive magnitudes. For example, +500 and -200 give DebCredAnn 300, DebitoAnnuale 500
        ' and CreditoAnnuale 200; a zero amount changes neither split total.
        Do Until RsiRep.NoMatch
            ImportoIvaDaSommare = CalcolaImportoIvaDaSommare(RsiRep, ServeProrata, db)
            DebCredAnn += ImportoIvaDaSommare
            If ImportoIvaDaSommare > 0 Then
                DebitoAnnuale += ImportoIvaDaSommare
            End If
            If ImportoIvaDaSommare < 0 Then
                CreditoAnnuale += (ImportoIvaDaSommare * -1)
            End If

            Dim Descrizione = RestituisceDecrizioneLiqIva(RsiRep, db)

            Mp.NuovaRiga()
            Mp.StCampo("riva", RsiRep.Field("RIVA").value)
            Mp.StCampo("descrliquidazione", Descrizione)
            ' The taxable amount is printed only when non-zero. XImportoLiquidazione shows the raw
            ' summed importo, and ImportoLiquidazione shows the value adjusted by
            ' CalcolaImportoIvaDaSommare.
            If RsiRep.Field("imponibile").Value <> 0 Then
                Mp.StCampo("ImponibileLiquidazione", RsiRep.Field("imponibile").Value)
            End If
            Mp.StCampo("XImportoLiquidazione", RsiRep.Field("importo").Value)
            Mp.StCampo("ImportoLiquidazione", ImportoIvaDaSommare)
            Mp.FineRiga()
            RsiRep.MoveNext()
        Loop
        RsiRep.Dispose()

        ' The X00 row holds the stored yearly total, and only the first grouped row is read into
        ' TotDebPeriodiche.
        St = "select LiqIva.RIVA,LiqIva.EP,LiqIva.revch,LiqIva.ProRata,LiqIva.PercProRata," & _
             " LiqIva.DESCRIZIONE, sum(LiqIva.Importo) as importo from LiqIva "
        St = St & " where " & Ge.Cw("LiqIva.anno", "=", AnnoX.Value) & " and " & Ge.Cw("Riva", "=", "X00")
        St = St & " group by LiqIva.RIVA,LiqIva.EP,LiqIva.revch,LiqIva.ProRata,LiqIva.PercProRata, LiqIva.DESCRIZIONE"
        St = St & " order by LiqIva.RIVA,LiqIva.EP,LiqIva.revch desc,LiqIva.ProRata desc"
        RsiRep.Open(db, St)
        If RsiRep.NoMatch = False Then
            TotDebPeriodiche = RsiRep.Field("importo").Value
            Mp.NuovaRiga()
            Mp.StCampo("riva", RsiRep.Field("RIVA").value)
            Mp.StCampo("descrliquidazione", "Totale IVA a debito/credito dell'anno")
            Mp.StCampo("ImportoLiquidazione", TotDebPeriodiche)
            Mp.FineRiga()
        End If
        RsiRep.Dispose()

        ' The cross-check runs only when X00 is non-zero. If the stored total differs from the
        ' recomputed DebCredAnn, a message box appears and the recomputed figure is printed under
        ' it.
        If TotDebPeriodiche <> 0 Then
            If TotDebPeriodiche <> DebCredAnn Then
                MsgBox("tot. X00 ERRATO")
                Mp.NuovaRiga()
                Mp.StCampo("descrliquidazione", "totale X00 calcolato diverso")
                Mp.StCampo("ImportoLiquidazione", DebCredAnn)
                Mp.FineRiga()
            End If
            Mp.SaltaRighe(5)
            Mp.NuovaRiga()
            Mp.StCampo("lineaX", New String("_", 140))
            Mp.FineRiga()
        End If
        ' Takes the individual rows whose Riva sorts strictly between "X10" and "Z". Each one is
        ' added to TotDebAnn and printed with the Mesi description of the period it was counted
        ' in.
        St = "select LiqIva.RIVA,LiqIva.MeseTrim,LiqIva.EP,LiqIva.revch,LiqIva.ProRata,LiqIva.PercProRata," & _
            " LiqIva.DESCRIZIONE, LiqIva.Importo from LiqIva "
        St = St & " where " & Ge.Cw("LiqIva.anno", "=", AnnoX.Value) & " and " & Ge.Cw("Riva", ">", "X10") & " and " & Ge.Cw("Riva", "<", "Z")
        St = St & " order by LiqIva.RIVA,LiqIva.MeseTrim,LiqIva.EP,LiqIva.revch desc,LiqIva.ProRata desc"
        RsiRep.Open(db, St)

        Do Until RsiRep.NoMatch
            StMeseTrim = RsiRep.Field("riva").value
            TotDebAnn = TotDebAnn + RsiRep.Field("importo").Value
            Dim st1 As String
            st1 = RsiRep.Field("Descrizione").value
            st1 = st1 + " (conteggiato in liquidaz." + db.RicTabN("Mesi", "Descrizione", "Cod", RsiRep.Field("MeseTrim").Value) + ")"

            Mp.NuovaRiga()
            Mp.StCampo("riva", RsiRep.Field("RIVA").value)
            Mp.StCampo("descrliquidazione", st1)
            Mp.StCampo("ImportoLiquidazione", RsiRep.Field("importo").Value)
            Mp.FineRiga()
            RsiRep.MoveNext()
        Loop
        RsiRep.Dispose()

        ' The yearly total uses the stored X00 figure, not DebCredAnn, plus the adjustments. For
        ' example, X00 1000 and adjustments -150 give 850.
        VerTot1 = TotDebPeriodiche + TotDebAnn

        Mp.NuovaRiga()
        Mp.StCampo("riva", "Z10")
        Mp.StCampo("descrliquidazione", "Totale IVA a debito/credito")
        Mp.StCampo("ImportoLiquidazione", VerTot1)
        Mp.FineRiga()

        Mp.NuovaRiga()
        Mp.StCampo("lineaX", New String("_", 140))
        Mp.FineRiga()

        St = "select LiqIva.RIVA,LiqIva.MeseTrim,LiqIva.EP,LiqIva.revch,LiqIva.ProRata,LiqIva.PercProRata," & _
           " LiqIva.DESCRIZIONE, LiqIva.Importo from LiqIva "
        St = St & " where " & Ge.Cw("LiqIva.anno", "=", AnnoX.Value) & " and " & Ge.Cw("Riva", "=", "Z10")
        St = St & " order by LiqIva.RIVA,LiqIva.MeseTrim,LiqIva.EP,LiqIva.revch desc,LiqIva.ProRata desc"
        RsiRep.Open(db, St)

        Do Until RsiRep.NoMatch
            ' Only positive Z10 amounts are accumulated into VerTot.
            If RsiRep.Field("importo").Value > 0 Then
                VerTot = VerTot + RsiRep.Field("importo").Value
            End If
            RsiRep.MoveNext()
        Loop
        RsiRep.Dispose()

        Mp.SaltaRighe(5)
        Mp.NuovaRiga()
        Mp.StCampo("riva", "")
        Mp.StCampo("descrliquidazione", "Versamenti effettuati")
        Mp.FineRiga()


        Dim TotVersamento As Decimal
        TotVersamento = 0
        Dim RsVersam As New Recordset
        Dim St3 As String
        ' Payments for the year are listed one by one, excluding rows marked as Acconto.
        St3 = "select * from VersamIva where " & Ge.Cw("anno", "=", AnnoX.Value) & " and Acconto=false"
        RsVersam.Open(db, St3)

        Do Until RsVersam.NoMatch
            TotVersamento = TotVersamento + RsVersam.Field("importo").Value
            Dim St1 As String
            St1 = Ge.DtToString(RsVersam.Field("data").Value) + " " + RsVersam.Field("descrizione").Value
            Mp.NuovaRiga()
            Mp.StCampo("riva", "")
            Mp.StCampo("descrliquidazione", St1)
            Mp.StCampo("xImportoLiquidazione", RsVersam.Field("importo").Value)
            Mp.FineRiga()

            RsVersam.MoveNext()
        Loop
        RsVersam.Dispose()

        Mp.NuovaRiga()
        Mp.StCampo("riva", "   ")
        Mp.StCampo("descrliquidazione", "Totale versamenti effettuati")
        Mp.StCampo("ImportoLiquidazione", TotVersamento)
        Mp.FineRiga()

        Dim InteressiVers As Decimal
        InteressiVers = 0
        ' Z20 rows of the year are summed as the interest part of the payments.
        St = "select * from LiqIva where " & Ge.Cw("LiqIva.anno", "=", AnnoX.Value) & " and " & Ge.Cw("Riva", "=", "Z20")
        RsiRep.Open(db, St)
        Do Until RsiRep.NoMatch
            InteressiVers = InteressiVers + RsiRep.Field("importo").Value
            RsiRep.MoveNext()
        Loop
        RsiRep.Dispose()

        If InteressiVers <> 0 Then
            Mp.NuovaRiga()
            Mp.StCampo("riva", "")
            Mp.StCampo("descrliquidazione", "                                      di cui interessi")
            Mp.StCampo("ImportoLiquidazione", InteressiVers)
            Mp.FineRiga()
        End If

        Mp.NuovaRiga()
        Mp.StCampo("lineaX", New String("_", 140))
        Mp.FineRiga()

        Dim Credito As Decimal
        ' Interest is taken out of the payments before they are set against the tax due. For
        ' example, VerTot1 850 and payments 900 that include 20 of interest give 850 - 880 = -30,
        ' a credit, since credits are printed with a minus sign.
        Credito = VerTot1 - (TotVersamento - InteressiVers)

        Mp.NuovaRiga()
        Mp.StCampo("riva", "   ")
        Mp.StCampo("descrliquidazione", "Debito o credito")
        Mp.StCampo("ImportoLiquidazione", Credito)
        Mp.FineRiga()


        Mp.SaltaRighe(5)
        Mp.NuovaRiga()
        Mp.StCampo("lineaX", New String("_", 140))
        Mp.FineRiga()

        Mp.SaltaRighe(15)
        Mp.FineRiga()

        ' stampa delle liquidazioni mensili/trimestrali
        If AncheLiquidazioniPeriodiche.Value <> False Then
            Mp.NuovaRiga()
            IntestaFoglio2(db, Mp, "RIEPILOGO IVA ANNUALE anno " & AnnoX.Value.ToString & vbCrLf & "(basato su liquidazioni iva stampate in definitiva)",
                           "RIEPILOGO LIQUIDAZIONI PERIODICHE IVA", AnnoX.Value.ToString)

            Mp.SaltaRighe(5)
            Mp.NuovaRiga()
            Mp.StCampo("segnomeno", "(importi a credito")
            Mp.FineRiga()
            Mp.NuovaRiga()
            Mp.StCampo("segnomeno", " con segno meno)")
            Mp.FineRiga()

            ' The year's IvaTrimestrale flag in ANNI chooses whether the Mesi rows of type M or of
            ' type T are walked, ordered by cod.
            If db.RicTabN("ANNI", "IvaTrimestrale", "ANNO", AnnoX.Value) = False Then
                St = "Select * from mesi where tipo='M' "
            Else
                St = "Select * from mesi where tipo='T' "
            End If
            St = St + " order by cod"
            RsLip.Open(db, St)
            Do Until RsLip.NoMatch
                Mp.NuovaRiga()
                Mp.StCampo("MeseTrimestre", " ")
                Mp.FineRiga()

                Mp.NuovaRiga()
                Mp.StCampo("MeseTrimestre", "LIQUIDAZIONE " + RsLip.Field("DESCRIZIONE").value)
                Mp.FineRiga()

                St = "select * from LiqIva "
                St = St + " where " & Ge.Cw("mesetrim", "=", RsLip.Field("cod").value)
                St = St + " and " & Ge.Cw("anno", "=", AnnoX.Value)
                St = St + " order by RIVA,EP,revch desc,ProRata desc"

                ' StampaLiquidazioneIva returns False when a period's settlement was not printed
                ' as definitive, and a note line is then added for that period.
                If StampaLiquidazioneIva(St, db, Mp, False) = False Then
                    Mp.NuovaRiga()
                    Mp.StCampo("descrliquidazione", RsLip.Field("DESCRIZIONE").value + " non stamp.in definitiva")
                    Mp.FineRiga()
                End If
                Mp.SaltaRighe(5)
                RsLip.MoveNext()

            Loop
            RsLip.Dispose()

            ' A second pass over the same periods adds the first Z30 row of each period to
            ' VerTot3.
            If db.RicTabN("ANNI", "IvaTrimestrale", "ANNO", AnnoX.Value) = False Then
                St = "Select * from mesi where tipo='M' "
            Else
                St = "Select * from mesi where tipo='T' "
            End If
            St = St + " order by cod"
            RsLip.Open(db, St)

            Do Until RsLip.NoMatch
                RsiRep.Open(db, "select * from LiqIva where " & Ge.Cw("LiqIva.anno", "=", AnnoX.Value) & " and " & Ge.Cw("MeseTrim", "=", RsLip.Field("COD").Value) & " and " & Ge.Cw("Riva", "=", "Z10"))

                If RsiRep.NoMatch = False Then
                End If
                RsiRep.Dispose()

                RsiRep.Open(db, "select * from LiqIva where " & Ge.Cw("LiqIva.anno", "=", AnnoX.Value) & " and " & Ge.Cw("MeseTrim", "=", RsLip.Field("COD").Value) & " and " & Ge.Cw("Riva", "=", "Z30"))
                If RsiRep.NoMatch = False Then
                    VerTot3 = VerTot3 + RsiRep.Field("importo").Value
                End If
                RsiRep.Dispose()

                RsLip.MoveNext()
            Loop
            RsLip.Dispose()

            Mp.SaltaRighe(5)
            Mp.FineRiga()
        End If
        ' fine stampa delle liquidazioni mensili/trimestrali

        Mp.NuovaRiga()
        IntestaFoglio2(db, Mp, "RIEPILOGO IVA ANNUALE anno " & AnnoX.Value.ToString & vbCrLf & "(basato su liquidazioni iva stampate in definitiva)",
                          "TOTALI PER CODICE IVA ", AnnoX.Value.ToString)

        Mp.NuovaRiga()
        Mp.StCampo("DescrizioneVentilazione", "                                        tot.Lordo        Imponibile                    Iva       Iva n.d.   cod.iva")
        Mp.FineRiga()

        Dim RsReg As New Recordset
        ' For each register, the whole-year totals ("Z") are printed for ordinary rows.
        ' Deferred-VAT rows (EP True) are printed as well, except for register types 02 and 07.
        ' Type 07 also gets a warning line and a refill of TmpRivaDettaglio.
        RsReg.Open(db, "Select * from RegistriIva order by cod", , , , , True)
        Do Until RsReg.NoMatch
            StampaTotaliRegistro("Z", RsReg.Field("cod").Value, False, Mp)
            If RsReg.Field("tipo").Value <> "02" And RsReg.Field("tipo").Value <> "07" Then
                StampaTotaliRegistro("Z", RsReg.Field("cod").Value, True, Mp)
            End If
            If RsReg.Field("tipo").Value = "07" Then
                Mp.NuovaRiga()
                St = "*** Ventilazione: gli importi sopra riportati sono riferiti alla somma delle liquidazioni periodiche; "
                St = St & "e'necessario confrontare tali importi con la 'stampa totali iva annuali' "
                St = St & "(che riconteggia la ventilazione su base annua)"
                St = St & " per determinare la differenza a conguaglio ***"
                Mp.StCampo("CausaleDescrizione", St)
                Mp.FineRiga()

                VentilazioneEstraeDatiInTmpRivaDettaglio(RsReg.Field("cod").Value)
            End If
            RsReg.MoveNext()
        Loop
        RsReg.Dispose()

        Mp.FineRiga()


        Mp.NuovaRiga()
        IntestaFoglio2(db, Mp, "RIEPILOGO IVA ANNUALE anno " & AnnoX.Value.ToString,
                       "RIPARTIZIONE ACQUISTI ", AnnoX.Value.ToString)
        Dim RsCom As New Recordset
        Dim TotRip As Decimal
        Dim RsCodiciRip As New Recordset


        ' For each purchase-split code, sums the taxable amounts of type 03 register movements in
        ' the year, skipping VAT codes flagged NoComunLiqIva. Rows with NotaVar "1" are
        ' subtracted, so a 1000 invoice and a 200 credit note give 800.
        RsCodiciRip.Open(db, "Select * from CodiciRipAcq")
        Do Until RsCodiciRip.NoMatch
            Dim Codice = RsCodiciRip.Field("Cod").Value
            TotRip = 0


            St = "Select dbo.Articoli.Anno, dbo.Articoli.Riva, dbo.RegistriIva.Tipo As TipoRiva, dbo.MovIva.CodRipAcq, dbo.MovIva.CodIva, dbo.MovIva.Imponibile, dbo.Articoli.NotaVar, dbo.Articoli.NProt, dbo.CodiciIva.NoComunLiqIva "
            St = St & " From dbo.MovIva "
            St = St & " LEFT OUTER Join "
            St = St & " dbo.CodiciIva ON dbo.MovIva.CodIva = dbo.CodiciIva.Cod "
            St = St & "      LEFT OUTER Join "
            St = St & "      dbo.Articoli ON dbo.MovIva.Articolo = dbo.Articoli.Articolo FULL OUTER Join "
            St = St & "      dbo.RegistriIva ON dbo.Articoli.Riva = dbo.RegistriIva.Cod "
            St = St & " Where (RegistriIva.Tipo = '03')  and " & Ge.Cw("CodRipAcq", "=", Codice)
            St = St & " and " & Ge.Cw("Articoli.Anno", "= ", AnnoX.Value)
            St = St & " AND (dbo.CodiciIva.NoComunLiqIva = FALSE) "
            St = St & " ORDER BY dbo.Articoli.Riva, dbo.Articoli.NProt "

            RsCom.Open(db, St, , , , , True)
            Do Until RsCom.NoMatch
                If RsCom.Field("NotaVar").Value <> "1" Then
                    TotRip = TotRip + RsCom.Field("Imponibile").Value
                Else
                    TotRip = TotRip + (RsCom.Field("Imponibile").Value * -1)
                End If
                RsCom.MoveNext()
            Loop
            RsCom.Dispose()

            Mp.NuovaRiga()
            Mp.StCampo("riva", Codice)
            Mp.StCampo("descrliquidazione", db.RicTabN("CodiciRipAcq", "descrizione", "Cod", RsCodiciRip.Field("Cod").Value))
            Mp.StCampo("ImponibileLiquidazione", TotRip)
            Mp.FineRiga()

            RsCodiciRip.MoveNext()
        Loop
        RsCodiciRip.Dispose()

        ' The same query again, for movements whose CodRipAcq is empty, so unassigned purchases
        ' get their own total line.
        TotRip = 0
        St = "Select dbo.Articoli.Anno, dbo.Articoli.Riva, dbo.RegistriIva.Tipo As TipoRiva, dbo.MovIva.CodRipAcq, dbo.MovIva.CodIva, dbo.MovIva.Imponibile, dbo.Articoli.NotaVar, dbo.Articoli.NProt, dbo.CodiciIva.NoComunLiqIva "
        St = St & " From dbo.MovIva "
        St = St & " LEFT OUTER Join "
        St = St & " dbo.CodiciIva ON dbo.MovIva.CodIva = dbo.CodiciIva.Cod "
        St = St & "      LEFT OUTER Join "
        St = St & "      dbo.Articoli ON dbo.MovIva.Articolo = dbo.Articoli.Articolo FULL OUTER Join "
        St = St & "      dbo.RegistriIva ON dbo.Articoli.Riva = dbo.RegistriIva.Cod "
        St = St & " Where (RegistriIva.Tipo = '03')  and " & Ge.Cw("CodRipAcq", "=", "")
        St = St & " and " & Ge.Cw("Articoli.Anno", "= ", AnnoX.Value)
        St = St & " AND (dbo.CodiciIva.NoComunLiqIva = FALSE) "
        St = St & " ORDER BY dbo.Articoli.Riva, dbo.Articoli.NProt "

        RsCom.Open(db, St, , , , , True)
        Do Until RsCom.NoMatch
            If RsCom.Field("NotaVar").Value <> "1" Then
                TotRip = TotRip + RsCom.Field("Imponibile").Value
            Else
                TotRip = TotRip + (RsCom.Field("Imponibile").Value * -1)
            End If
            RsCom.MoveNext()
        Loop
        RsCom.Dispose()

        Mp.NuovaRiga()
        Mp.StCampo("riva", "-----")
        Mp.StCampo("descrliquidazione", "Fatture senza l'indicazione della ripartizione acquisti")
        Mp.StCampo("ImponibileLiquidazione", TotRip)
        Mp.FineRiga()


        Mp.NuovaRiga()
        Mp.FineRiga()
        Mp.NuovaRiga()
        Mp.StCampo("descrliquidazione", "(nota: negli importi non vengono ovviamente sommati quelli relativi ai codici iva esclusi da LiPe e dichiarazione IVA)")
        Mp.FineRiga()

        Mp.FineRiga()
        Mp.FineStampa()
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Rebuilds TmpRivaDettaglio from the movements of one register for the year. The table is
    ''' truncated first, so each call leaves only the rows of the register passed in. Every MovIva
    ''' row of every Articoli record is copied, with amounts sign-flipped for credit notes.
    ''' </summary>
    Private Sub VentilazioneEstraeDatiInTmpRivaDettaglio(Riva As String)

        Dim Tipo = db.RicTabN("registriiva", "tipo", "cod", Riva)
        Dim RsLord As New Recordset
        db.Execute("Truncate Table TmpRivaDettaglio", True)

        ' The 1=0 condition returns no rows and only opens the table layout, ready for AddNew.
        RsLord.Open(db, "select * from TmpRivaDettaglio where 1=0")

        Dim St As String
        Dim RsArt As New Recordset

        St = "SELECT * FROM articoli"
        St = St & " WHERE " & Ge.Cw("riva", Riva) & " AND " & Ge.Cw("anno", AnnoX.Value)
        St = St & " ORDER BY nprot,est"

        RsArt.Open(db, St, , , , , True)
        Do Until RsArt.NoMatch
            Dim TotLordoDiArticolo As Decimal = 0
            St = "select * from moviva where " & Ge.Cw("articolo", "=", RsArt.Field("articolo").Value)
            St += " ORDER BY POSI"
            Dim RsIvaTemp As New Recordset
            RsIvaTemp.Open(db, St)
            Do Until RsIvaTemp.NoMatch
                Dim Ncm As Integer = 1
                ' Ncm is -1 for credit notes (NOTAVAR "1"), so their totals, taxable amounts and
                ' VAT are stored as negatives.
                If RsArt.Field("NOTAVAR").Value = "1" Then Ncm = -1

                Dim Totlordo As Decimal = RsIvaTemp.Field("totlordo").Value
                Dim Imponibile As Decimal = RsIvaTemp.Field("imponibile").Value
                Dim Iva As Decimal = RsIvaTemp.Field("iva").Value
                Dim IvaInd As Decimal = RsIvaTemp.Field("ivaind").Value

                TotLordoDiArticolo += (Totlordo * Ncm)

                RsLord.AddNew()
                RsLord.Field("riva").Value = Riva
                RsLord.Field("ep").Value = RsArt.Field("EP").Value
                RsLord.Field("codiva").Value = RsIvaTemp.Field("codiva").Value
                RsLord.Field("totlordo").Value = Totlordo * Ncm
                RsLord.Field("imponibile").Value = Imponibile * Ncm
                RsLord.Field("iva").Value = Iva * Ncm
                RsLord.Field("revch").Value = RsIvaTemp.Field("revch").Value
                RsLord.Field("ivaind").Value = IvaInd * Ncm
                RsLord.Update()
                RsIvaTemp.MoveNext()
            Loop

            RsIvaTemp.Dispose()
            RsArt.MoveNext()
        Loop
        RsArt.Dispose()
        RsLord.Dispose()
    End Sub

    Private Sub StLiqIva_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        PRiepilogoLiquidazioniIva.Focus()
    End Sub


    ''' <summary>
    ''' Prints one register's VAT totals by code for the year, or for one period when MeseTrim is
    ''' not "Z". The register title appears only before the first row, so a register with no rows
    ''' prints nothing, not even a TOTALI line. Filtering uses HAVING on grouped columns; grouping
    ''' by MeseTrim only when a period is given keeps the yearly mode summed across periods.
    ''' </summary>
    Private Sub StampaTotaliRegistro(MeseTrim As String, Riva As String, Ep As Boolean, St As MpuRe2.Mpu)

        Dim RsIva As New Recordset

        Dim Etichetta As String
        Dim TLordo As Decimal
        Dim TImponibile As Decimal
        Dim TIva As Decimal
        Dim TIvaNonDetraibile As Decimal
        Dim TIvaDiffeita As Decimal
        Dim EscTitolo As Boolean = False
        Dim Tipo As String = db.RicTabN("registriiva", "tipo", "cod", Riva)

        Dim St1 As String
        St1 = "Select CodIva, revch, Sum(TotLordo) As STotLordo, Sum(Imponibile) As SImponibile, Sum(Iva) As SIva, Sum(Ivaind) As SIvaind "
        St1 += " FROM TotaliIvaPerRegistro "

        If MeseTrim = "Z" Then
            St1 += " GROUP BY Anno,Riva, Ep, CodIva, revch"
        Else
            St1 += " GROUP BY Anno,Riva, Ep,MeseTrim, CodIva, revch"
        End If
        St1 += " HAVING " + Ge.Cw("anno", "= ", AnnoX.Value)
        St1 += " And " + Ge.Cw("Riva", "=", Riva)
        St1 += " And " + Ge.Cw("Ep", "=", Ep)
        If MeseTrim <> "Z" Then
            St1 += " And " + Ge.Cw("MeseTrim", "=", MeseTrim)
        End If
        St1 += " ORDER BY CodIva,revch DESC"
        RsIva.Open(db, St1)
        Do Until RsIva.NoMatch

            If EscTitolo = False Then
                Etichetta = Riva + "  " + db.RicTabN("registriiva", "descrizione", "cod", Riva)
                If Ep = True Then
                    Etichetta = Etichetta & " esigibilità iva differita"
                End If

                St.NuovaRiga()
                St.StCampo("TITOLOLIQUIDAZIONE", Etichetta)
                St.FineRiga()
            End If

            EscTitolo = True

            St.NuovaRiga()
            Etichetta = db.RicTabN("codiciiva", "descrizione", "cod", RsIva.Field("codiva").Value)
            ' Reverse-charge rows are relabelled only for type 03 registers. For type 04 a space
            ' is appended to the description.
            If RsIva.Field("revch").Value = True Then
                If Tipo = "03" Then
                    Etichetta = "Reverse charge  " + db.RicTabN("codiciiva", "descrizione", "cod", RsIva.Field("codiva").Value)
                End If
                If Tipo = "04" Then
                    Etichetta = Etichetta + " "
                End If
            End If

            ' Codes flagged NoComunLiqIva are printed with a note and a leading "*", but are left
            ' out of every total below.
            Dim DaEscludere As Boolean = db.RicTabN("codiciiva", "NoComunLiqIva", "cod", RsIva.Field("codiva").Value)
            If DaEscludere Then
                Etichetta = Etichetta & vbCrLf & "  * escluso dalla comunicaz.liquidaz.iva"
            End If

            St.StCampo("CausaleDescrizione", Etichetta)
            St.StCampo("totlordo", RsIva.Field("Stotlordo").Value)
            St.StCampo("imponibile", RsIva.Field("Simponibile").Value)
            St.StCampo("iva", RsIva.Field("Siva").Value)
            St.StCampo("ivaind", RsIva.Field("Sivaind").Value)
            If DaEscludere = False Then
                St.StCampo("codiva", RsIva.Field("codiva").Value)
            Else
                St.StCampo("codiva", "*" & RsIva.Field("codiva").Value)
            End If
            St.FineRiga()

            If DaEscludere = False Then
                TLordo = TLordo + RsIva.Field("Stotlordo").Value
                TImponibile = TImponibile + RsIva.Field("Simponibile").Value
                ' Reverse-charge VAT goes into a separate accumulator. The printed VAT total adds
                ' both back, so the split only separates the two running sums.
                If RsIva.Field("revch").Value = False Then
                    TIva = TIva + RsIva.Field("Siva").Value
                Else
                    TIvaNonDetraibile = TIvaNonDetraibile + RsIva.Field("Siva").Value
                End If

                TIvaDiffeita = TIvaDiffeita + RsIva.Field("Sivaind").Value
            End If
            RsIva.MoveNext()
        Loop
        RsIva.Dispose()

        If EscTitolo = True Then
            St.NuovaRiga()
            St.StCampo("CausaleDescrizione", "TOTALI")
            St.StCampo("totlordo", TLordo)
            St.StCampo("imponibile", TImponibile)
            St.StCampo("iva", TIva + TIvaNonDetraibile)
            St.StCampo("ivaind", TIvaDiffeita)
            St.FineRiga()
        End If
    End Sub

    ''' <summary>
    ''' Lists the year's movements from Q_MovIvaPerDichiarazioneIva in the grid, ordered by register
    ''' type, register, code and protocol. It first zeroes the amount columns of Righi and Righi_R,
    ''' so they stay at zero until pDichiarazioneIVA_Click recomputes them.
    ''' </summary>
    Private Sub pElencoFatturePerCodiceIva_Click(sender As Object, e As EventArgs) Handles pElencoFatturePerCodiceIva.Click


        Cursor = Cursors.WaitCursor

        db.Execute("Update RIGHI set Imponibile=0, Iva=0, ImponibileInd=0, IvaInd=0 where 1=1", True)
        db.Execute("Update RIGHI_R set Imponibile=0, Iva=0, ImponibileInd=0, IvaInd=0 where 1=1", True)

        Dim St As String
        Dim RsA As New Recordset

        St = "Select * from Q_MovIvaPerDichiarazioneIva where " & Ge.Cw("Anno", "=", AnnoX.Value) & " order by TipoRiva,RIVA,CodIva,Nprot,Est"
        VisGriglia.GrigliaMov.ZRecordSource = (St)
        ' An empty table name leaves the grid with no table to open on double click.
        VisGriglia.TabellaPerAprireConDoppioClick.Text = ""

        VisGriglia.GrigliaMov.Visible = True
        ApreVisGriglia("Elenco fatture per codice iva anno " & AnnoX.Value.ToString)
        VisGriglia.GrigliaMov.Db = db
        VisGriglia.GrigliaMov.McRefresh1(False)

        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Zeroes Righi and Righi_R before accumulating, because the amounts below are added with +=;
    ''' skipping the reset would add the movements again on every run. Each movement is matched to
    ''' every Righi_R row with the same year, CodIva, TipoRiva and SplitPay, so one movement can
    ''' feed several rows.
    ''' </summary>
    Private Sub pDichiarazioneIVA_Click(sender As Object, e As EventArgs) Handles pDichiarazioneIVA.Click


        Cursor = Cursors.WaitCursor

        db.Execute("Update RIGHI set Imponibile=0, Iva=0, ImponibileInd=0, IvaInd=0 where 1=1", True)
        db.Execute("Update RIGHI_R set Imponibile=0, Iva=0, ImponibileInd=0, IvaInd=0 where 1=1", True)

        Dim St As String
        Dim RsA As New Recordset

        RsA.Open(db, "Select * from Q_MovIvaPerDichiarazioneIva where " & Ge.Cw("Anno", "=", AnnoX.Value) & " order by RIVA,CodIva,Nprot,Est", , , , , True)

        Do Until RsA.NoMatch
            Dim CodRigo = ""
            Dim Rsr As New Recordset

            Dim cod = RsA.Field("Articolo").Value
            St = "Select * from Righi_r where " & Ge.Cw("Anno", "=", AnnoX.Value)
            St = St & " and " & Ge.Cw("CodIva", "=", RsA.Field("CodIva").Value)
            St = St & " and " & Ge.Cw("TipoRiva", "=", RsA.Field("TipoRiva").Value)
            St = St & " and " & Ge.Cw("SplitPay", "=", RsA.Field("SplitPay").Value)


            Rsr.Open(db, St)
            Do Until Rsr.NoMatch

                CodRigo = Rsr.Field("Cod").Value

                Dim rsRighi = New Recordset
                St = "Select * from Righi where " & Ge.Cw("Anno", "=", AnnoX.Value) + " and " & Ge.Cw("Cod", "=", CodRigo)
                rsRighi.Open(db, St)

                ' Each Righi_R row must point to exactly one Righi row of the same year. With zero
                ' or several matches a message is shown and that link is skipped without adding
                ' anything.
                If rsRighi.RecordCount = 0 Then
                    MsgBox("Errore: CodIva=" & RsA.Field("CodIva").Value & "TipoRiva=" & RsA.Field("TipoRiva").Value & "SplitPay=" & RsA.Field("SplitPay").Value.ToString & " rigo " & CodRigo & " il RsRighi.RecordCount è " & rsRighi.RecordCount.ToString)
                End If
                If rsRighi.RecordCount > 1 Then
                    MsgBox("Errore rigo " + CodRigo + " RsRighi.RecordCount=" & rsRighi.RecordCount.ToString)
                End If

                If rsRighi.RecordCount = 1 Then
                    Dim Ncm As Integer = 1
                    If RsA.Field("NOTAVAR").Value = "1" Then Ncm = -1
                    Dim tImponibile, tIva, tImponibileInd, tIvaInd As Decimal
                    ' The signed amounts and their deductible and non-deductible split come from
                    ' CalcolaImponibileInd, and the same four values are then added to both the
                    ' Righi row and the Righi_R row.
                    CalcolaImponibileInd(Ncm, RsA.Field("Imponibile").Value, RsA.Field("Iva").Value, RsA.Field("IvaInd").Value, tImponibile, tImponibileInd, tIva, tIvaInd)

                    rsRighi.Edit()
                    rsRighi.Field("Imponibile").Value += tImponibile
                    rsRighi.Field("Iva").Value += tIva
                    rsRighi.Field("IvaInd").Value += tIvaInd
                    rsRighi.Field("ImponibileInd").Value += tImponibileInd
                    rsRighi.Update()

                    Rsr.Edit()
                    Rsr.Field("Imponibile").Value += tImponibile
                    Rsr.Field("Iva").Value += tIva
                    Rsr.Field("IvaInd").Value += tIvaInd
                    Rsr.Field("ImponibileInd").Value += tImponibileInd
                    Rsr.Update()
                End If
                rsRighi.Dispose()
                Rsr.MoveNext()
            Loop
            Rsr.Dispose()
            RsA.MoveNext()
        Loop
        RsA.Dispose()


        Dim StX As New MpuRe2.Mpu
        Dim NomeSt = "Elaborazione importi per dichiarazione IVA annuale " & AnnoX.Value.ToString
        Dim RsTmpGrRighi As New Recordset

        ' TmpGrRighi is emptied and #TmpGrRighi is created for this session. The unlinked-code
        ' list is written before the rows, so it appears at the top of the grid.
        db.Execute("Truncate Table TmpGrRighi", True)
        CreaTabellaLocale(db, "#TmpGrRighi", "")
        RsTmpGrRighi.Open(db, "select * from #TmpGrRighi where 1=0")
        ElencoCodiciIvaNonCollegati(RsTmpGrRighi)

        LeggeRighidiRighi(RsTmpGrRighi, StX)


        RsTmpGrRighi.Dispose()


        If InfoLicN1.Visible = True Then
            ' Without a valid licence, rows whose Rigo sorts below 'VF' are deleted, which gives
            ' the partial output the licence notice mentions.
            db.Execute("DELETE from #TmpGrRighi where RIGO<'VF' ", True)
        End If

        ' Invoice detail adds the date, protocol, account and register columns to the grid query.
        If OptDettaglioFatture.Checked Then
            VisGriglia.GrigliaMov.ZRecordSource = ("select Rigo,Descrizione,Tipo,TipoRiva,Splitpay,CodIva,DescrCodIva,Imponibile,Iva,ImponibileInd,IvaInd,DT,NPROT,EST,CONTO,Riva,AspRiga,nreg,id from #TmpGrRighi")
        Else
            VisGriglia.GrigliaMov.ZRecordSource = ("select Rigo,Descrizione,Tipo,TipoRiva,Splitpay,CodIva,DescrCodIva,Imponibile,Iva,ImponibileInd,IvaInd,AspRiga,nreg,id from #TmpGrRighi")
        End If

        ' Double clicking in the grid opens #TmpGrRighi.
        VisGriglia.TabellaPerAprireConDoppioClick.Text = "#TmpGrRighi"
        VisGriglia.GrigliaMov.Visible = True

        ApreVisGriglia(NomeSt)
        VisGriglia.GrigliaMov.Db = db
        VisGriglia.GrigliaMov.McRefresh1(False)

        Cursor = Cursors.Default

        MsgBox("Operazione eseguita")
    End Sub

    ''' <summary>
    ''' Adds to #TmpGrRighi each VAT code that has movements in the year but no Righi_R link for
    ''' that year. A heading row is written once before the first such code, and one blank row is
    ''' added after the list only if it is not empty. AspRiga 6 is the value given to these detail
    ''' rows.
    ''' </summary>
    Private Sub ElencoCodiciIvaNonCollegati(RsTmpGrRighi As Recordset)

        Dim RsCod As New Recordset

        RsCod.Open(db, "Select * from CodiciIva order by COD", , , , , False)

        Dim StampatiCodici As Boolean

        Do Until RsCod.NoMatch
            If db.Esiste("Righi_r", "CodIva", RsCod.Field("Cod").Value, "Anno", AnnoX.Value) = False AndAlso db.Esiste("Q_MovIvaPerDichiarazioneIva", "CodIva", RsCod.Field("Cod").Value, "Anno", AnnoX.Value) Then
                If StampatiCodici = False Then
                    RsTmpGrRighi.AddNew()
                    RsTmpGrRighi.Field("Descrizione").Value = "Elenco Codici IVA senza collegamenti ai righi ma dei quali si rilevano registrazioni iva:"
                    RsTmpGrRighi.Field("AspRiga").Value = 6
                    RsTmpGrRighi.Update()

                    StampatiCodici = True
                End If

                RsTmpGrRighi.AddNew()
                RsTmpGrRighi.Field("Descrizione").Value = "Codice iva " & RsCod.Field("Cod").Value & " " & db.RicTabN("CodiciIva", "Descrizione", "Cod", RsCod.Field("Cod").Value)

                RsTmpGrRighi.Field("AspRiga").Value = 6
                RsTmpGrRighi.Update()
            End If
            RsCod.MoveNext()
        Loop
        RsCod.Dispose()
        If StampatiCodici = True Then
            RsTmpGrRighi.AddNew()
            RsTmpGrRighi.Update()
        End If
    End Sub

    ''' <summary>
    ''' Walks the Righi rows of the year in Cod order. For each one, intesta writes the header, then
    ''' the linked Righi_R rows are added when code or invoice detail is selected, and with invoice
    ''' detail each matching movement is added as well.
    ''' </summary>
    Private Sub LeggeRighidiRighi(RsTmpGrRighi As Recordset, StX As MpuRe2.Mpu)

        Dim st1 As String = ""
        st1 = "select * from Righi where 1=1 " & " And " & Ge.Cw("Anno", "=", AnnoX.Value)
        st1 = st1 & " order by Cod"

        Dim lstCodIvaDaSaltare As New List(Of String)

        Dim RsCodiciRighi As New Recordset
        RsCodiciRighi.Open(db, st1, , , , , True)
        Do Until RsCodiciRighi.NoMatch
            st1 = "select * from Righi_R where 1=1 " & " And " & Ge.Cw("Cod", "=", RsCodiciRighi.Field("cod").value) & " And " & Ge.Cw("Anno", "=", AnnoX.Value)
            Dim RsCodiciIva As New Recordset
            intesta(RsTmpGrRighi, RsCodiciRighi)
            RsCodiciIva.Open(db, st1, , , , , True)
            Do Until RsCodiciIva.NoMatch


                ' With OptSoloRighi the Righi_R recordset is still read, but nothing is written
                ' for its rows.
                If OptDettaglioCodiciIva.Checked Or OptDettaglioFatture.Checked Then

                    RsTmpGrRighi.AddNew()
                    RsTmpGrRighi.Field("CodIva").Value = RsCodiciIva.Field("CodIva").Value
                    RsTmpGrRighi.Field("TipoRiva").Value = RsCodiciIva.Field("TipoRiva").Value
                    RsTmpGrRighi.Field("SplitPay").Value = RsCodiciIva.Field("SplitPay").Value
                    RsTmpGrRighi.Field("CodIva").Value = RsCodiciIva.Field("CodIva").Value
                    RsTmpGrRighi.Field("DescrCodIva").Value = db.RicTabN("CodiciIva", "Descrizione", "cod", RsCodiciIva.Field("CodIva").Value)

                    RsTmpGrRighi.Field("Imponibile").Value = RsCodiciIva.Field("Imponibile").Value
                    RsTmpGrRighi.Field("Iva").Value = RsCodiciIva.Field("Iva").Value

                    RsTmpGrRighi.Field("ImponibileInd").Value = RsCodiciIva.Field("ImponibileInd").Value
                    RsTmpGrRighi.Field("IvaInd").Value = RsCodiciIva.Field("IvaInd").Value
                    RsTmpGrRighi.Update()

                    If OptDettaglioFatture.Checked Then
                        'con tipoRiva
                        st1 = "Select * from Q_MovIvaPerDichiarazioneIva where " & Ge.Cw("Anno", "=", AnnoX.Value)
                        st1 = st1 & " and " & Ge.Cw("CodIva", "=", RsCodiciIva.Field("CodIva").Value)
                        st1 = st1 & " and " & Ge.Cw("TipoRiva", "=", RsCodiciIva.Field("TipoRiva").Value)
                        st1 = st1 & " and " & Ge.Cw("SplitPay", "=", RsCodiciIva.Field("SplitPay").Value)
                        st1 = st1 & " order by Nprot,Est"

                        Dim RsA As New Recordset
                        RsA.Open(db, st1, , , , , True)
                        Do Until RsA.NoMatch

                            Dim Ncm As Integer = 1
                            If RsA.Field("NOTAVAR").Value = "1" Then Ncm = -1
                            Dim tImponibile, tIva, tImponibileInd, tIvaInd As Decimal
                            ' Invoice rows are split with CalcolaImponibileInd, the same way
                            ' pDichiarazioneIVA_Click accumulated them, so the detail lines add up
                            ' to the code line above them.
                            CalcolaImponibileInd(Ncm, RsA.Field("Imponibile").Value, RsA.Field("Iva").Value, RsA.Field("IvaInd").Value, tImponibile, tImponibileInd, tIva, tIvaInd)


                            RsTmpGrRighi.AddNew()

                            RsTmpGrRighi.Field("Dt").Value = RsA.Field("Dt").Value
                            RsTmpGrRighi.Field("Nprot").Value = RsA.Field("Nprot").Value
                            RsTmpGrRighi.Field("Est").Value = RsA.Field("Est").Value
                            ' The account column joins Cfp, the account code and the Descrizione1
                            ' name found in anagrafiche for that code and Cfp.
                            RsTmpGrRighi.Field("Conto").Value = RsA.Field("Cfp").Value + RsA.Field("Conto").Value + " " + db.RicTabN("anagrafiche", "Descrizione1", "cod", RsA.Field("Conto").Value, "cfp", RsA.Field("Cfp").Value)
                            RsTmpGrRighi.Field("Imponibile").Value = tImponibile
                            RsTmpGrRighi.Field("Iva").Value = tIva

                            RsTmpGrRighi.Field("ImponibileInd").Value = tImponibileInd
                            RsTmpGrRighi.Field("IvaInd").Value = tIvaInd

                            RsTmpGrRighi.Field("Riva").Value = RsA.Field("Riva").Value
                            RsTmpGrRighi.Field("nreg").Value = RsA.Field("articolo").Value


                            RsTmpGrRighi.Field("AspRiga").Value = 6
                            RsTmpGrRighi.Update()

                            RsA.MoveNext()
                        Loop
                        RsA.Dispose()

                    End If
                End If
                RsCodiciIva.MoveNext()
            Loop
            ' In rows-only mode without the movements filter, a blank row separates consecutive
            ' Righi entries.
            If OptSoloRighi.Checked Then
                If CkSoloMovimentati.Checked = False Then
                    RsTmpGrRighi.AddNew()
                    RsTmpGrRighi.Update()
                End If
            End If
            RsCodiciIva.Dispose()
            RsCodiciRighi.MoveNext()
        Loop
        RsCodiciRighi.Dispose()
    End Sub

#Region "dipendenze libri riproducibili - - rigo iva"

    ''' <summary>
    ''' Writes a Righi header row with AspRiga 2. In rows-only mode with the movements filter, a row
    ''' whose four amounts are all zero is skipped.
    ''' </summary>
    Private Sub intesta(RsTmpGrRighi As Recordset, RsCodiciRighi As Recordset)
        If OptSoloRighi.Checked Then
            If CkSoloMovimentati.Checked Then
                If RsCodiciRighi.Field("Imponibile").Value = 0 And
                   RsCodiciRighi.Field("Iva").Value = 0 And
                   RsCodiciRighi.Field("ImponibileInd").Value = 0 And
                   RsCodiciRighi.Field("IvaInd").Value = 0 Then
                    Exit Sub
                End If
            End If
        End If
        RsTmpGrRighi.AddNew()


        RsTmpGrRighi.Field("Rigo").Value = RsCodiciRighi.Field("Cod").Value
        RsTmpGrRighi.Field("Descrizione").Value = RsCodiciRighi.Field("Descrizione").Value
        RsTmpGrRighi.Field("Imponibile").Value = RsCodiciRighi.Field("Imponibile").Value
        RsTmpGrRighi.Field("Iva").Value = RsCodiciRighi.Field("Iva").Value

        RsTmpGrRighi.Field("ImponibileInd").Value = RsCodiciRighi.Field("ImponibileInd").Value
        RsTmpGrRighi.Field("IvaInd").Value = RsCodiciRighi.Field("IvaInd").Value
        RsTmpGrRighi.Field("Tipo").Value = RsCodiciRighi.Field("Tipo").Value


        RsTmpGrRighi.Field("AspRiga").Value = 2
        RsTmpGrRighi.Update()
    End Sub

#End Region

    Private Sub CkDettaglio_CheckedChanged(sender As Object, e As EventArgs)


    End Sub

    Private Sub InfoLicN1_Load(sender As Object, e As EventArgs) Handles InfoLicN1.Load

    End Sub

    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim startInfo As ProcessStartInfo

        ' Create a new process.
        Dim myProcess = New Process()
        ' The address is passed to Utility.Util.ApriConSistema, and myProcess itself is never
        ' started here; only its StartInfo holds the file name.
        startInfo = myProcess.StartInfo
        startInfo.UseShellExecute = True
        startInfo.FileName = "https://www.agenziaentrate.gov.it/portale/web/guest/iva-2022/software-di-compilazione-iva-2022"
        ' Start a process.
        Utility.Util.ApriConSistema(startInfo.FileName)
    End Sub

    ''' <summary>
    ''' Returns signed amounts and splits the taxable amount in proportion to the non-deductible VAT
    ''' share. For example, with Imponibile 100, Iva 22, IvaInd 11: pre = 0.5, ImponibileRest = 100
    ''' / 1.5 = 66.67 and ImponibileIndRest = 33.33. With Nc = -1 every result is negated.
    ''' </summary>
    Private Sub CalcolaImponibileInd(Nc As Integer, Imponibile As Decimal, Iva As Decimal, IvaInd As Decimal, ByRef ImponibileRest As Decimal, ByRef ImponibileIndRest As Decimal, ByRef IvaRest As Decimal, ByRef IvaIndRest As Decimal)
        Imponibile = Imponibile * Nc
        Iva = Iva * Nc
        IvaInd = IvaInd * Nc
        ' With no non-deductible VAT, the whole taxable amount stays deductible.
        If IvaInd = 0 Then

            ImponibileRest = Imponibile
            ImponibileIndRest = 0
        Else
            If Iva <> 0 Then
                Dim pre = IvaInd / Iva
                ImponibileRest = Imponibile / (1 + pre)
                ImponibileIndRest = Imponibile - ImponibileRest
            Else
                ImponibileRest = 0
                ImponibileIndRest = Imponibile
            End If
        End If

        IvaRest = Iva
        IvaIndRest = IvaInd
    End Sub
End Class
