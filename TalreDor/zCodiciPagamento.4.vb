' Works out and describes the payment terms of a payment code on this form. Test takes an invoice
' date and moves it forward through month and day offsets, an optional month-end or fixed-day
' rule, and up to two skip windows, then writes the due date and has CreaDescrizioneRate rebuild
' the one-row text. CreaDescrizione summarises every row in TaRigheX into Descrizione and always
' ends in CreaDescrizioneEstesa, which lists the payment registration and the due dates. The leave
' and change handlers call CreaDescrizione again, so the extended text follows the current field
' values.
Imports BrariZa
Imports MpuRe2
Imports MdbSQL

Partial Public Class zCodiciPagamento
    Inherits System.Windows.Forms.Form

    Public Sub Test()
        Dim drPaga As Date
        Dim drGFisso As Integer
        Dim mmFis As Integer, aaFis As Integer
        Dim gg As Integer


        '
        ' importante inizia a calcolre la data previa fine mese, dopo sposta a fine mese senno' se impostava il giorno finemese della
        ' data iniziale sbaglia
        drPaga = DtFat.Value
        ' Months are added before days. For example, 15 Jan with DopoMesi 1 and DopoGiorni 10
        ' gives 15 Feb and then 25 Feb.
        drPaga = DateAdd("m", DopoMesi.Value, drPaga)
        drPaga = DateAdd("d", DopoGiorni.Value, drPaga)

        ' FineMese takes priority. GiornoFisso is used only when neither FineMese nor DataFattura
        ' is set.
        If FineMese.Value = True Then
            drGFisso = DatePart("d", drPaga)
            mmFis = DatePart("m", drPaga)
            aaFis = DatePart("yyyy", drPaga)

            gg = RestGiorno_31_30_29_28(31, mmFis, aaFis)
            ' Adding gg minus the current day sets the day of the month to gg and keeps the month.
            ' For example, on 25 Feb with gg 28 it adds 3 days.
            drPaga = DateAdd("d", gg - drGFisso, drPaga)
        ElseIf DataFattura.Value <> True Then
            If GiornoFisso.Value = True Then
                ' Fixed day in the following month. For example, 25 Feb becomes 25 Mar, and with
                ' GGFisso 10 it then adds 10 - 25 = -15, giving 10 Mar.
                drPaga = DateAdd("m", 1, drPaga)
                drGFisso = CInt(DatePart("d", drPaga))
                mmFis = CInt(DatePart("m", drPaga))
                drPaga = DateAdd("d", GGFisso.Value - drGFisso, drPaga)
            End If
        End If


        Dim AaMmIniSci As Integer, Gg1Sci As Integer, Gg2Sci As Integer
        If GGSpost.Value <> 0 Then
            drGFisso = CInt(DatePart("d", drPaga))
            mmFis = CInt(DatePart("m", drPaga))
            aaFis = CInt(DatePart("yyyy", drPaga))

            ' Builds a month*100+day key that ignores the year, so 31 Aug becomes 831. It is
            ' compared with the window bounds built the same way, such as 801 to 831. A window
            ' whose start key is above its end key matches no date.
            AaMmIniSci = mmFis * 100 + drGFisso

            Gg1Sci = Damm.Value * 100 + DaGG.Value
            Gg2Sci = Aamm.Value * 100 + AaGG.Value
            If AaMmIniSci >= Gg1Sci And AaMmIniSci <= Gg2Sci Then
                ' First steps one day at a time to the 1st of the next month. Then it moves on
                ' until the day reaches GGSpost. For example, 31 Aug with GGSpost 10 becomes 1 Sep
                ' and then 10 Sep.
                Do While DatePart("m", drPaga) = mmFis
                    drPaga = DateAdd("d", 1, drPaga)
                Loop

                Do While DatePart("d", drPaga) < GGSpost.Value
                    drPaga = DateAdd("d", 1, drPaga)
                Loop
            End If
        End If

        ' The second window is checked against the date the first window may already have moved,
        ' so the order of the two blocks changes the result.
        If GGSpost2.Value <> 0 Then
            drGFisso = CInt(DatePart("d", drPaga))
            mmFis = CInt(DatePart("m", drPaga))
            aaFis = CInt(DatePart("yyyy", drPaga))

            AaMmIniSci = mmFis * 100 + drGFisso

            Gg1Sci = Damm2.Value * 100 + DaGG2.Value
            Gg2Sci = Aamm2.Value * 100 + AaGG2.Value
            If AaMmIniSci >= Gg1Sci And AaMmIniSci <= Gg2Sci Then
                Do While DatePart("m", drPaga) = mmFis
                    drPaga = DateAdd("d", 1, drPaga)
                Loop

                Do While DatePart("d", drPaga) < GGSpost2.Value
                    drPaga = DateAdd("d", 1, drPaga)
                Loop
            End If
        End If

        DtScad.Value = drPaga

        ' The row text is rebuilt after each recalculation, so it always matches the current field
        ' values.
        Me.CreaDescrizioneRate()

    End Sub

    Public Sub CreaDescrizioneRate()
        Dim strtmp As String

        ' Row text is built in this order: percentage when not 100, type description, offsets,
        ' then flags. DopoMesi 2 with DopoGiorni 10 gives "60gg+10gg ", because each month is
        ' written as 30 days.
        DescrizioneRighe.Value = ""
        If PercImporto_r.Value <> 100 Then
            DescrizioneRighe.Value = DescrizioneRighe.Value + Format(PercImporto_r.Value, "###.###") + "% "
        End If

        ' Looks up the description of code Tipo in the TipiPagamento table. An empty result adds
        ' nothing.
        strtmp = db.RicTabN("TipiPagamento", "Descrizione", "Cod", Tipo.Value)
        If strtmp <> "" Then
            DescrizioneRighe.Value = DescrizioneRighe.Value + strtmp
        End If

        If DopoMesi.Value <> 0 Then
            DescrizioneRighe.Value = DescrizioneRighe.Value + CStr(DopoMesi.Value * 30) + "gg"
        End If

        If DopoMesi.Value <> 0 And DopoGiorni.Value <> 0 Then
            DescrizioneRighe.Value = DescrizioneRighe.Value + "+"
        End If

        If DopoGiorni.Value <> 0 Then
            DescrizioneRighe.Value = DescrizioneRighe.Value + CStr(DopoGiorni.Value) + "gg"
        End If

        If DopoMesi.Value <> 0 Or DopoGiorni.Value <> 0 Then
            DescrizioneRighe.Value = DescrizioneRighe.Value + " "
        End If

        If FineMese.Value = True Then
            DescrizioneRighe.Value = DescrizioneRighe.Value + "fine mese" + " "
        End If

        If DataFattura.Value = True Then
            DescrizioneRighe.Value = DescrizioneRighe.Value + "data fatt." + " "
        End If

        If GiornoFisso.Value = True AndAlso GGFisso.Value <> 0 Then
            DescrizioneRighe.Value = DescrizioneRighe.Value + "al " + CStr(GGFisso.Value) + " m.succ"
        End If

        If GGSpost.Value <> 0 Then
            ' Each window goes on its own line after a CRLF. CreaDescrizione cuts a single row's
            ' text at the first CRLF, so these lines stay out of the short description.
            DescrizioneRighe.Value = DescrizioneRighe.Value + vbCrLf


            ' Days are passed to RiempieDiZeriSx with width 2, while the month is written as
            ' stored.
            DescrizioneRighe.Value = DescrizioneRighe.Value + "(se " + RiempieDiZeriSx(DaGG.Value, 2) + "/" + Damm.Value.ToString
            DescrizioneRighe.Value = DescrizioneRighe.Value + "-" + RiempieDiZeriSx(AaGG.Value, 2) + "/" + Aamm.Value.ToString
            DescrizioneRighe.Value = DescrizioneRighe.Value + " sposta al " + CStr(GGSpost.Value) + " mese succ)"
        End If


        If GGSpost2.Value <> 0 Then

            DescrizioneRighe.Value = DescrizioneRighe.Value + vbCrLf


            DescrizioneRighe.Value = DescrizioneRighe.Value + "(se " + RiempieDiZeriSx(DaGG2.Value, 2) + "/" + Damm2.Value.ToString
            DescrizioneRighe.Value = DescrizioneRighe.Value + "-" + RiempieDiZeriSx(AaGG2.Value, 2) + "/" + Aamm2.Value.ToString
            DescrizioneRighe.Value = DescrizioneRighe.Value + " sposta al " + CStr(GGSpost2.Value) + " mese succ)"
        End If
    End Sub
    Private Sub pTest_Click(sender As Object, e As EventArgs) Handles pTest.Click
        Test()
    End Sub

    Private Sub CreaDescrizione()
        Dim AddTmp As String
        Dim tipotext As String

        ' Rebuilds only when Descrizione is empty. The leave handlers do not clear it, so from
        ' them usually only the extended text changes.
        If Descrizione.Value = "" Then
            TaRigheX.Refresh()
            If TaRigheX.Eof = True Then
                Descrizione.Value = "nessuna rata"
            Else
                Dim pi As Integer
                TaRigheX.Refresh()
                ' Moves to the last record before reading RecordCount. With a single row, the
                ' fields read next come from that row.
                TaRigheX.MoveLast()
                If TaRigheX.RecordCount() = 1 Then
                    AddTmp = TaRigheX.Field("Descrizione").Value
                    pi = InStr(AddTmp, vbCrLf)
                    If pi <> 0 Then
                        AddTmp = Mid(AddTmp, 1, pi - 1)
                    End If
                    ' Keeps the first line of the row text, cut to 35 characters.
                    Descrizione.Value = Mid(AddTmp, 1, 35)

                End If
                If TaRigheX.RecordCount() > 1 Then
                    AddTmp = ""
                    TaRigheX.Refresh()
                    ' The type starts as the first row's value. If any row has a different type it
                    ' becomes "05", and that code is what gets looked up at the end.
                    tipotext = TaRigheX.Field("tipo").Value

                    Do While TaRigheX.Eof = False
                        If TaRigheX.Field("Tipo").Value <> tipotext Then
                            tipotext = "05"
                        End If

                        ' Each row adds a compact form: percentage, offsets, "fm" for month end,
                        ' "df" for invoice date, "al N" for a fixed day, then a space. For
                        ' example, a row with 50, 1 month and month end gives "50%30gg fm ".
                        AddTmp = AddTmp + Format(TaRigheX.Field("PercImporto").Value, "###.###") + "%"
                        If TaRigheX.Field("DopoMesi").Value <> 0 Then
                            AddTmp = AddTmp + CStr(TaRigheX.Field("DopoMesi").Value * 30) + "gg"
                        End If
                        If TaRigheX.Field("DopoMesi").Value <> 0 And TaRigheX.Field("DopoGiorni").Value <> 0 Then
                            AddTmp = AddTmp + "+"
                        End If
                        If TaRigheX.Field("DopoGiorni").Value <> 0 Then
                            AddTmp = AddTmp + CStr(TaRigheX.Field("DopoGiorni").Value) + "gg"
                        End If

                        If TaRigheX.Field("DopoMesi").Value <> 0 Or TaRigheX.Field("DopoGiorni").Value <> 0 Then
                            AddTmp = AddTmp + ""
                        End If

                        If TaRigheX.Field("FineMese").Value = True Then
                            AddTmp = AddTmp + "fm"
                        End If

                        If TaRigheX.Field("DataFattura").Value = True Then
                            AddTmp = AddTmp + "df"
                        End If

                        If TaRigheX.Field("GiornoFisso").Value = True Then
                            AddTmp = AddTmp + "al "
                            If TaRigheX.Field("GGFisso").Value <> 0 Then
                                AddTmp = AddTmp + CStr(TaRigheX.Field("GGFisso").Value)
                            End If
                        End If
                        AddTmp = AddTmp + " "

                        TaRigheX.MoveNext()
                    Loop
                    ' The type description goes in front of the row list, and the whole text is
                    ' cut to 50 characters.
                    AddTmp = db.RicTabN("tipipagamento", "DESCRIZIONE", "COD", tipotext) + " " + AddTmp
                    Descrizione.Value = Mid(AddTmp, 1, 50)
                End If
            End If
        End If

        ' Runs even when Descrizione was left as it was, so the extended text is always refreshed.
        CreaDescrizioneEstesa()
    End Sub

    Private Sub PCreaDescrizione_Click(sender As Object, e As EventArgs) Handles PCreaDescrizione.Click
        ' Clearing Descrizione forces CreaDescrizione to rebuild it. The result is then copied to
        ' DescrPerFat.
        Descrizione.Value = ""
        CreaDescrizione()
        DescrPerFat.Value = Descrizione.Value
    End Sub

    Private Sub CreaDescrizioneEstesa()
        DescrizioneEstesa.Value = ""
        ' The registration part is written only when CreoRegistrazPagamento is set. The percentage
        ' line is left out at 100.
        If CreoRegistrazPagamento.Value = True Then
            DescrizioneEstesa.Value = DescrizioneEstesa.Value + "- crea, contestualmente alla fattura la registrazione del pagamento:"
            If PercImporto.Value <> 100 Then
                DescrizioneEstesa.Value = DescrizioneEstesa.Value + vbCrLf + "    sul " + Format(PercImporto.Value, "###.###") + "% dell'importo"
            End If
            ' The account description comes from anagrafiche rows with cfp "P" and the matching
            ' cod.
            DescrizioneEstesa.Value = DescrizioneEstesa.Value + vbCrLf + "    conto " + Conto.Value + " " + db.RicTabN("anagrafiche", "descrizione1", "cfp", "P", "cod", Conto.Value)
            DescrizioneEstesa.Value = DescrizioneEstesa.Value + vbCrLf + "    causale " + CausaleArt.Value + " " + db.RicTabN("causaliart", "descrizione", "cod", CausaleArt.Value)
        End If

        TaRigheX.MoveLast()
        If TaRigheX.RecordCount() <> 0 Then
            If DescrizioneEstesa.Value <> "" Then
                DescrizioneEstesa.Value = DescrizioneEstesa.Value + vbCrLf
            End If

            DescrizioneEstesa.Value = DescrizioneEstesa.Value + "- crea scadenze:"
            TaRigheX.Refresh()
            Do While TaRigheX.Eof = False
                ' Uses each row's full descrizione, including the skip-window lines built by
                ' CreaDescrizioneRate.
                DescrizioneEstesa.Value = DescrizioneEstesa.Value + vbCrLf + "    " + TaRigheX.Field("descrizione").Value
                TaRigheX.MoveNext()
            Loop
        End If

        ' Cuts long text to 255 characters: the first 248 characters plus the 7 of " ECC...".
        If Len(DescrizioneEstesa.Value) > 255 Then
            DescrizioneEstesa.Value = Mid(DescrizioneEstesa.Value, 1, 248) + " ECC..."
        End If

        ' With no registration and no rows, the text falls back to this fixed sentence.
        If DescrizioneEstesa.Value = "" Then
            DescrizioneEstesa.Value = "Non crea registazione pagamento ne scadenze"
        End If

        Label15.zText = DescrizioneEstesa.Value
    End Sub


    Private Sub Conto_zBinocolo() Handles Conto.zBinocolo
        ContoZbinocolo(Conto, True)
    End Sub

    Private Sub Conto_zLeave(Valore As Object, ValorePrec As Object, Esiste As Boolean) Handles Conto.zLeave
        CreaDescrizione()
    End Sub

    Private Sub CreoRegistrazPagamento_zChange(ByVal Valore As Object, ByVal ValorePrec As Object) Handles CreoRegistrazPagamento.zChange
        If CreoRegistrazPagamento.Value = True Then
            FrameRegPagamento.Enabled = True
            ' Defaults to 100% only for a new document whose percentage is still 0. Unchecking
            ' resets the percentage to 0 and disables the frame.
            If NuovoDoc = True And PercImporto.Value = 0 Then
                PercImporto.Value = 100
            End If
        Else
            FrameRegPagamento.Enabled = False
            PercImporto.Value = 0
        End If
        CreaDescrizione()
    End Sub

    Private Sub CausaleArt_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object, ByVal Esiste As Boolean) Handles CausaleArt.zLeave
        CreaDescrizione()
    End Sub

    Private Sub PercImporto_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles PercImporto.zLeave
        CreaDescrizione()
    End Sub

    Private Sub Conto_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles Conto.Trovato
    End Sub

    Private Sub Conto_zTrePtPremuto() Handles Conto.zTrePtPremuto
        ApreAnagrafiche("P", Conto.Value, MdiParent)
    End Sub

    Private Sub CausaleArt_zTrePtPremuto() Handles CausaleArt.zTrePtPremuto
        ApreCausaliArt(CausaleArt.Value, MdiParent)
    End Sub

    Private Sub DtFat_zKeyUp(sender As Object, e As EventArgs) Handles DtFat.zKeyUp
        ' Each key release in the invoice date recalculates the test due date.
        pTest_Click(Nothing, Nothing)
    End Sub

    Private Sub TabControlInserimentoDati_AfterSwitchPages(sender As Object, e As BrariZa.McTab.AfterSwitchPagesEventArgs) Handles TabControlInserimentoDati.AfterSwitchPages

    End Sub

    Private Sub PInserimentoRate_Click(sender As Object, e As EventArgs) Handles PInserimentoRate.Click
        TabControlInserimentoDati.SelectedPage = TabDati2

    End Sub

    Private Sub Rt1_LostFocus(sender As Object, e As EventArgs) Handles Rt1.LostFocus
        If Rt1.Value = "" Then
            LabelMultiLine1.zText = ""
        End If
    End Sub

    Private Sub Rt1_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles Rt1.Trovato
        ' Shows the stored extended description of the payment code found in Rt1, read from the
        ' pagamento table.
        LabelMultiLine1.zText = "impostazioni del codice di pagamento " + Rt1.Value + " :" + vbLf + db.RicTabN("pagamento", "descrizioneestesa", "cod", Rt1.Value)

    End Sub

    Private Sub Label15_Load(sender As Object, e As EventArgs) Handles Label15.Load

    End Sub

    Private Sub CreoRegistrazPagamento_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles CreoRegistrazPagamento.zLeave

    End Sub

    Private Sub TabControlInserimentoDati_Load(sender As Object, e As EventArgs) Handles TabControlInserimentoDati.Load

    End Sub

    Private Sub LabelMultiLine1_Load(sender As Object, e As EventArgs) Handles LabelMultiLine1.Load

    End Sub

    Private Sub pStampa_Click(sender As Object, e As EventArgs) Handles pStampa.Click
        Dim mpu As New MpuRe2.Mpu

        ' Prints the table behind Rt1's record source, passing the form's Text.
        mpu.StampaTabella(db, Rt1.zRecordSource, 8.25, True, Text, "")
    End Sub

    ''' <summary>
    ''' The body is empty, so showing the form does not compute anything.
    ''' </summary>
    Private Sub zCodiciPagamento_Shown(sender As Object, e As EventArgs) Handles Me.Shown

    End Sub
End Class
