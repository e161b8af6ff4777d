' Part of the IVA registers print form: it fills the temporary TmpStUnico table with adjustment
' rows (X codes that reduce the payment, Y codes that increase it), lets the user override
' protocol ranges and adjustment amounts from the grids, and drives the print. Conferma_Click
' walks the non-adjustment rows of TmpStUnico in RIVA order and prints each register into one
' shared Mpu job, passing along an empty TmpLiqIva recordset. It then prints the settlement and
' may save the run as definitive. When the period was already printed, adjustment rows are
' reloaded from LiqIva instead of recomputed, so a reprint shows the saved figures. The previous
' period's Z10 row in LiqIva supplies both the carried credit and the starting page number.
#Region "Imports"
Imports BrariZa
Imports Extensions
Imports MpuRe2
Imports System.Windows.Forms
Imports Utility
Imports System.Linq
#End Region

Partial Public Class StRegistriIvaN
    Inherits System.Windows.Forms.Form

#Region "Util"
    ''' <summary>
    ''' Appends eight fixed rows flagged altriimporti to the TmpStUnico recordset: five X codes with
    ''' piumeno -1 that reduce the payment and three Y codes with piumeno 1 that increase it. Each
    ''' row starts from a default description and a zero amount, which
    ''' LeggeAltriImportiSeGiaStamp_e_UltPag replaces with LiqIva values when GiaStampato is true. X
    ''' amounts are written negated, so a value read as -200 appears here as 200, while Y amounts
    ''' are written as read.
    ''' </summary>
    Private Sub AggiungeImportiVariSuTmpStUnico(ByVal RsTmpStUnico As MdbSQL.Recordset, ByVal GiaStampato As Boolean)
        Dim Descrizione As String = ""
        Dim Importo As Decimal = 0D
        Dim Riva As String = ""
        ' Filled only for the first month or quarter and consumed by the X21 row below, so the X10
        ' block must run before the X21 block.
        Dim CreditoPrecedente As Decimal = 0D

        'credito mese/trimestre precedente nella sezione interessi
        Riva = "X10"
        Descrizione = "Credito mese/trimestre precedente"
        Importo = 0D
        LeggeAltriImportiSeGiaStamp_e_UltPag(GiaStampato, Riva, Descrizione, Importo)

        RsTmpStUnico.AddNew()
        RsTmpStUnico("riva").Value = Riva
        RsTmpStUnico("altriimporti").Value = True
        RsTmpStUnico("descrizione").Value = Descrizione
        RsTmpStUnico("aumdim").Value = "diminuisce il versamento"
        RsTmpStUnico("Importo").Value = Importo * -1
        ' For a fresh print outside Z the carried credit is recomputed. In 01 or T1 it comes from
        ' the previous year and goes to X21 instead, so X10 keeps 0; in any other period it
        ' overwrites the X10 amount. The call also resets NPrimaPag as a side effect.
        If MeseTrim.Value <> "Z" Then
            If Not GiaStampato Then
                Dim CrediMesePre As Decimal = LeggeCreditoPrecedente_e_UltPag()
                If MeseTrim.Value = "01" Or MeseTrim.Value = "T1" Then
                    CreditoPrecedente = CrediMesePre
                Else
                    RsTmpStUnico("Importo").Value = CrediMesePre
                End If
            End If
        End If
        RsTmpStUnico("piumeno").Value = -1
        RsTmpStUnico.Update()

        'acconto dicembre versato
        Riva = "X20"
        Descrizione = "Acconto dicembre versato"
        Importo = 0D
        LeggeAltriImportiSeGiaStamp_e_UltPag(GiaStampato, Riva, Descrizione, Importo)
        ' Only a fresh December or T4 print collects the acconto. Every VersamIva row of the year
        ' with Acconto true is summed negated and then negated again on the row, so payments of
        ' 100 and 50 give Importo -150 and a stored 150. The description becomes that of the last
        ' row read; with no rows the amount stays 0 and the default description is kept.
        If Not GiaStampato AndAlso (MeseTrim.Value = "12" Or MeseTrim.Value = "T4") Then
            Dim RsAcconto As New MdbSQL.Recordset
            RsAcconto.Open(db, "select * from VersamIva where " & Ge.Cw("VersamIva.anno", "=", AnnoX.Value) &
                                " and " & Ge.Cw("Acconto", "=", True), False, "", Nothing, False, False, Nothing, 30)
            Do While Not RsAcconto.NoMatch
                Importo += RsAcconto("importo").Value * -1
                Descrizione = RsAcconto("Descrizione").Value
                RsAcconto.MoveNext()
            Loop
            RsAcconto.Dispose()
        End If
        RsTmpStUnico.AddNew()
        RsTmpStUnico("riva").Value = Riva
        RsTmpStUnico("altriimporti").Value = True
        RsTmpStUnico("descrizione").Value = Descrizione
        RsTmpStUnico("Importo").Value = Importo * -1
        RsTmpStUnico("aumdim").Value = "diminuisce il versamento"
        RsTmpStUnico("piumeno").Value = -1
        RsTmpStUnico.Update()

        'credito anno precedente
        Riva = "X21"
        Descrizione = "Credito anno precedente"
        Importo = 0D
        LeggeAltriImportiSeGiaStamp_e_UltPag(GiaStampato, Riva, Descrizione, Importo)
        RsTmpStUnico.AddNew()
        RsTmpStUnico("riva").Value = Riva
        RsTmpStUnico("altriimporti").Value = True
        RsTmpStUnico("descrizione").Value = Descrizione
        RsTmpStUnico("Importo").Value = Importo * -1
        ' Outside Z a fresh print takes the credit captured in the X10 block, which is set only
        ' for 01 or T1; any other fresh period writes 0 here.
        If MeseTrim.Value <> "Z" Then
            If Not GiaStampato Then RsTmpStUnico("Importo").Value = CreditoPrecedente
        End If
        RsTmpStUnico("aumdim").Value = "diminuisce il versamento"
        RsTmpStUnico("piumeno").Value = -1
        RsTmpStUnico.Update()

        'altro
        Riva = "X30"
        Descrizione = "Altro"
        Importo = 0D
        LeggeAltriImportiSeGiaStamp_e_UltPag(GiaStampato, Riva, Descrizione, Importo)
        RsTmpStUnico.AddNew()
        RsTmpStUnico("riva").Value = Riva
        RsTmpStUnico("altriimporti").Value = True
        RsTmpStUnico("descrizione").Value = Descrizione
        RsTmpStUnico("Importo").Value = Importo * -1
        RsTmpStUnico("aumdim").Value = "diminuisce il versamento"
        RsTmpStUnico("piumeno").Value = -1
        RsTmpStUnico.Update()

        'vesr. auto UE
        Riva = "X40"
        Descrizione = "Vesr. auto UE"
        Importo = 0D
        LeggeAltriImportiSeGiaStamp_e_UltPag(GiaStampato, Riva, Descrizione, Importo)
        RsTmpStUnico.AddNew()
        RsTmpStUnico("riva").Value = Riva
        RsTmpStUnico("altriimporti").Value = True
        RsTmpStUnico("descrizione").Value = Descrizione
        RsTmpStUnico("Importo").Value = Importo * -1
        RsTmpStUnico("aumdim").Value = "diminuisce il versamento"
        RsTmpStUnico("piumeno").Value = -1
        RsTmpStUnico.Update()

        'leggo se è già stata fatta una stampa definitiva
        'in liqiva, con righe Y... in tal caso successiva stampa con readlock deve poter rileggere solo le salvate
        'credito in compensazione
        Riva = "Y10"
        Descrizione = "Credito utilizzato per altre imposte"
        Importo = 0D
        LeggeAltriImportiSeGiaStamp_e_UltPag(GiaStampato, Riva, Descrizione, Importo)
        RsTmpStUnico.AddNew()
        RsTmpStUnico("riva").Value = Riva
        RsTmpStUnico("altriimporti").Value = True
        RsTmpStUnico("descrizione").Value = Descrizione
        RsTmpStUnico("Importo").Value = Importo
        RsTmpStUnico("aumdim").Value = "aumenta il versamento"
        RsTmpStUnico("piumeno").Value = 1
        RsTmpStUnico.Update()

        'altro
        Riva = "Y20"
        Descrizione = "Altro"
        Importo = 0D
        LeggeAltriImportiSeGiaStamp_e_UltPag(GiaStampato, Riva, Descrizione, Importo)
        RsTmpStUnico.AddNew()
        RsTmpStUnico("riva").Value = Riva
        RsTmpStUnico("altriimporti").Value = True
        RsTmpStUnico("descrizione").Value = Descrizione
        RsTmpStUnico("Importo").Value = Importo
        RsTmpStUnico("aumdim").Value = "aumenta il versamento"
        RsTmpStUnico("piumeno").Value = 1
        RsTmpStUnico.Update()

        'altro
        Riva = "Y30"
        Descrizione = "Altro"
        Importo = 0D
        LeggeAltriImportiSeGiaStamp_e_UltPag(GiaStampato, Riva, Descrizione, Importo)
        RsTmpStUnico.AddNew()
        RsTmpStUnico("riva").Value = Riva
        RsTmpStUnico("altriimporti").Value = True
        RsTmpStUnico("descrizione").Value = Descrizione
        RsTmpStUnico("Importo").Value = Importo
        RsTmpStUnico("aumdim").Value = "aumenta il versamento"
        RsTmpStUnico("piumeno").Value = 1
        RsTmpStUnico.Update()
    End Sub
    ''' <summary>
    ''' Returns the credit left at the end of the previous period, read from its Z10 row in LiqIva:
    ''' a Z10 importo of -320 yields 320, while a zero or positive importo yields 0. It also sets
    ''' NPrimaPag to that period's last page plus one, or to 1 when no Z10 row exists, so page
    ''' numbering continues across periods.
    ''' </summary>
    Private Function LeggeCreditoPrecedente_e_UltPag() As Decimal
        'legge credito nella Z10 mese/Trimestre precedente
        Dim MeseTrimPre As String = ""
        Dim AnnoPre As Integer = AnnoX.Value
        ' January steps back to December and T1 to T4 of the previous year; other months and
        ' quarters step back one within AnnoX.
        Select Case MeseTrim.Value
            Case "01"
                MeseTrimPre = "12"
                AnnoPre = AnnoX.Value - 1
            Case "02"
                MeseTrimPre = "01"
            Case "03"
                MeseTrimPre = "02"
            Case "04"
                MeseTrimPre = "03"
            Case "05"
                MeseTrimPre = "04"
            Case "06"
                MeseTrimPre = "05"
            Case "07"
                MeseTrimPre = "06"
            Case "08"
                MeseTrimPre = "07"
            Case "09"
                MeseTrimPre = "08"
            Case "10"
                MeseTrimPre = "09"
            Case "11"
                MeseTrimPre = "10"
            Case "12"
                MeseTrimPre = "11"

            Case "T1"
                MeseTrimPre = "T4"
                AnnoPre = AnnoX.Value - 1
            Case "T2"
                MeseTrimPre = "T1"
            Case "T3"
                MeseTrimPre = "T2"
            Case "T4"
                MeseTrimPre = "T3"
        End Select

        Dim CreditoPre As Decimal = 0
        ' Default first page when the previous period has no Z10 row.
        NPrimaPag.Value = 1
        Dim Sql As String = "SELECT Importo, MeseTrim,UltPag FROM LiqIva"
        Sql += " WHERE " & Ge.Cw("MeseTrim", "=", MeseTrimPre) & " AND " & Ge.Cw("anno", "=", AnnoPre) &
            " and " & Ge.Cw("Riva", "=", "Z10")
        Dim Rs As New MdbSQL.Recordset
        Rs.Open(db, Sql, False, "", Nothing, False, False, Nothing, 30)
        If Not Rs.NoMatch Then
            NPrimaPag.Value = Rs("ultpag").Value + 1
            If Rs("importo").Value < 0 Then CreditoPre = Rs("importo").Value * -1
        End If
        Rs.Dispose()
        Return CreditoPre
    End Function
    ''' <summary>
    ''' Does nothing on a fresh print. When the register was already printed, it looks up the LiqIva
    ''' row with the same MeseTrim, anno and Riva and overwrites the ByRef Descrizione and Importo;
    ''' if no row matches, the caller's defaults stay.
    ''' </summary>
    Private Sub LeggeAltriImportiSeGiaStamp_e_UltPag(ByVal GiaStampato As Boolean, ByVal Riva As String,
                                                     ByRef Descrizione As String, ByRef Importo As Decimal)
        'se registro già stampato leggo in liqiva quella x
        If GiaStampato Then
            Dim Sql As String = "SELECT Descrizione,Importo,MeseTrim,anno,Riva FROM LiqIva"
            Sql += " WHERE " & Ge.Cw("MeseTrim", "=", MeseTrim.Value)
            Sql += " AND " & Ge.Cw("anno", "=", AnnoX.Value)
            Sql += " and " & Ge.Cw("Riva", "=", Riva)
            Dim Rs As New MdbSQL.Recordset
            Rs.Open(db, Sql, False, "", Nothing, False, False, Nothing, 30)
            If Not Rs.NoMatch Then
                Descrizione = Rs("descrizione").Value
                Importo = Rs("importo").Value
            End If
            Rs.Dispose()
        End If
    End Sub
#End Region
#Region "Eventi"
    ''' <summary>
    ''' Writes the protocol range typed in the override frame (from and to number with extensions)
    ''' onto the TmpStUnico rows of the selected register code. It then refreshes GrigliaRiva, so
    ''' Conferma_Click later reads the forced DaNprot, DaEst, AaNprot and AaEst.
    ''' </summary>
    Private Sub ConfermaDaNprotAaNprot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfermaDaNprotAaNprot.Click
        Dim StrSql As String = "update TmpStUnico set "
        StrSql += Ge.Cw("danprot", "=", DaNprot.Value)
        StrSql += " , " & Ge.Cw("daest", "=", DaEst.Value)
        StrSql += " , " & Ge.Cw("aanprot", "=", AaNprot.Value)
        StrSql += " , " & Ge.Cw("aaest", "=", AaEst.Value)
        StrSql += " where " & Ge.Cw("riva", "=", Riva.Value)
        db.Execute(StrSql, True)
        GrigliaRiva.McRefresh1(False)
        FrameForzaturaProt.Visible = False
    End Sub
    ''' <summary>
    ''' Loads the picked adjustment row, found by ID, into the edit frame. The caption follows
    ''' piumeno: -1 (X rows) reads as an amount deducted from the payment, 1 (Y rows) as an amount
    ''' added to it.
    ''' </summary>
    Private Sub GrigliaAltriImporti_Trovato(ByVal ID As Long) Handles GrigliaAltriImporti.Trovato
        IdImp.Value = db.RicTabN("TmpStUnico", "id", "ID", ID)
        CodAltroImporto.Value = db.RicTabN("TmpStUnico", "riva", "ID", ID)
        DescrizioneAltroImporto.Value = db.RicTabN("TmpStUnico", "descrizione", "ID", ID)
        AltroImporto.Value = db.RicTabN("TmpStUnico", "importo", "ID", ID)
        If db.RicTabN("TmpStUnico", "piumeno", "ID", ID) < 1 Then
            AltroImporto.zCaption = "Importo da dedurre dal versamento"
        Else
            AltroImporto.zCaption = "Importo da sommare al versamento"
        End If
        FrameForzImporti.Visible = True
    End Sub
    ''' <summary>
    ''' Saves the edited description and amount onto TmpStUnico rows matched by riva code, not by
    ''' IdImp. The amount is stored as typed, with no sign change.
    ''' </summary>
    Private Sub ConfermaForzImporti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfermaForzImporti.Click
        Dim StrSql As String = "update TmpStUnico set "
        StrSql += Ge.Cw("descrizione", "=", DescrizioneAltroImporto.Value)
        StrSql += " , " & Ge.Cw("importo", "=", AltroImporto.Value)
        StrSql += " where " & Ge.Cw("riva", "=", CodAltroImporto.Value)
        db.Execute(StrSql, True)
        GrigliaAltriImporti.McRefresh1(False)
        FrameForzImporti.Visible = False
    End Sub
    ''' <summary>
    ''' Keeps the controls consistent with the print type. A totals-only print, and any print of the
    ''' Z period, disables the address option and the first page number, because NPrimaPag only
    ''' feeds the full register print in Conferma_Click.
    ''' </summary>
    Private Sub SoloTotali_zChange(ByVal Valore As Object, ByVal ValorePrec As Object) Handles SoloTotali.zChange
        If SoloTotali.Value = True Then
            StampoIndirizzo.Enabled = False
            NPrimaPag.Enabled = False
            Conferma.Text = "Conferma stampa solo totali"
        ElseIf MeseTrim.Value <> "Z" Then
            StampoIndirizzo.Enabled = True
            NPrimaPag.Enabled = True
            Conferma.Text = "Conferma stampa registri iva"
        Else
            StampoIndirizzo.Enabled = False
            NPrimaPag.Enabled = False
            Conferma.Text = "Conferma stampa"
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Runs the whole print: opens one Mpu job, prints every non-adjustment TmpStUnico row as a
    ''' register, appends the settlement and closes the job. For a full print outside Z it then
    ''' offers to save the run as definitive. That save is refused until the erario account and
    ''' giroconto causale exist, plus the pro-rata and interest accounts where they are needed.
    ''' </summary>
    Private Sub Conferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Conferma.Click
        Dim sw As Stopwatch = Stopwatch.StartNew()
        Dim AnchePag As Boolean = AnchePagam.Value = True
        ' Cleared before the registers are checked, so the warning further down reflects only
        ' anomalies flagged during this run.
        NoDef = False
        Cursor = Cursors.WaitCursor
        Dim StampaMpu As New MpuRe2.Mpu
        'devo fare 2 stampe: registri iva e totali liquidazioni iva (ma ho parametro solo totali)
        Dim Npag As Integer
        ' Only a full print that is not split per register starts at NPrimaPag, which
        ' LeggeCreditoPrecedente_e_UltPag set to continue the previous period; per-register and
        ' totals-only prints start at page 1.
        If SoloTotali.Value = False Then
            If Not RivaSingoli.Checked Then
                StampaMpu.Apri(FunzioniComuni.DbDitta, "StRegistriIva", "base", False, NPrimaPag.Value, "Registri iva", 1, False, False, False, False)
            Else
                StampaMpu.Apri(FunzioniComuni.DbDitta, "StRegistriIva", "base", False, 1, "Registri iva", 1, False, True, False, False)
            End If
        Else
            StampaMpu.Apri(FunzioniComuni.DbDitta, "StRegistriIva", "base", False, 1, "Registri va solo totali", 1, False, False, False, False)
        End If

        'svuoto tabelle temporanee che contengono dati anche di altre ditte
        db.Execute("Truncate Table TmpLiqIva", True)
        ' RivaSezioni (30 slots) and NSezioni are reset too, so sections from an earlier run do
        ' not carry into this print.
        db.Execute("Truncate Table TmpRivaDettaglio", True)
        For n As Integer = 0 To 29
            RivaSezioni(n) = ""
        Next
        NSezioni = 0
        Dim RsLiq As New MdbSQL.Recordset
        ' The 1=0 filter opens TmpLiqIva with no rows, giving an empty recordset with the table's
        ' columns that is shared by every StampaRegistro call.
        RsLiq.Open(db, "select * from TmpLiqIva where 1=0", False, "", Nothing, False, False, Nothing, 30)

        Dim RsUnico As New MdbSQL.Recordset
        ' Adjustment rows are excluded. Registers are taken in RIVA order, and each is checked by
        ' VerificaProtocolli_e_DataRegistrazione before its fields are read.
        RsUnico.Open(db, "select * from TmpStUnico where altriimporti=false order by RIVA", False, "", Nothing,
                     False, True, Nothing, 30)
        Do While Not RsUnico.NoMatch
            VerificaProtocolli_e_DataRegistrazione(RsUnico, True)

            Dim Riva As String = RsUnico("RIVA").Value
            Dim DaNprot As Long = RsUnico("DaNprot").Value
            Dim DaEst As String = RsUnico("DaEst").Value
            Dim AaNprot As Long = RsUnico("AaNprot").Value
            Dim AaEst As String = RsUnico("AaEst").Value
            Dim piumeno As Integer = RsUnico("piumeno").Value
            Dim DaPag As Integer = RsUnico("DaPag").Value

            StampaRegistro(Riva, DaNprot, DaEst, AaNprot, AaEst, RsLiq, piumeno, DaPag, StampaMpu)

            RsUnico.MoveNext()
        Loop
        RsUnico.Dispose()
        RsLiq.Dispose()

        StampaLiquidazione(StampaMpu)

        ' Milliseconds divided by 1000 give seconds, so 2350 ms shows as 2.35.
        Dim Tempo As Decimal = sw.ElapsedMilliseconds / 1000
        Start.LabelTempo.Text = "sec." & Tempo.ToString
        Start.LabelTempo.Visible = True

        ' FineStampa closes the job and returns the page count, which is later passed to
        ' MemorizzaStampaDefinitiva.
        Npag = StampaMpu.FineStampa(True, "", "", "", False)
        Cursor = Cursors.Default
        If SoloTotali.Value = False And MeseTrim.Value <> "Z" Then
            Dim StrBut As String = ""
            ' No is the default button. When NoDef is set, the prompt gains a warning text and a
            ' critical icon in place of the question icon.
            Dim Butt As Integer = CInt(MsgBoxStyle.YesNo) + CInt(MsgBoxStyle.DefaultButton2)
            If NoDef Then
                StrBut = "Sono stati rilevati errori (incongruenze protocolli/date registrazioni, o altre anomalie)"
                StrBut += " di conseguenza sarebbe opportuno NON confermare la stampa definitiva" & vbNewLine & vbNewLine
                Butt += CInt(MsgBoxStyle.Critical)
            Else
                Butt += CInt(MsgBoxStyle.Question)
            End If
            ' Prints made for the IVA acconto never offer the definitive save.
            If StPerAccontoIva.Value <> True AndAlso
                MsgBox(StrBut + "Stampa registri iva del periodo " + MeseTrim.Value + " " + DescrMeseTrim + vbLf +
                       " DEFINITIVA ", Butt, Me.Text) = MsgBoxResult.Yes Then
                Dim StrMsg As String = ""
                ' Each missing setting is appended to StrMsg; a non-empty list stops the
                ' definitive save and leaves the form open.
                If Not db.Esiste("anagrafiche", "cfp", "P", "COD", ContoErario.Value) Then _
                    StrMsg += vbLf & "- conto 'erario c/to iva"

                If ProRata.Value = True Then
                    If Not db.Esiste("anagrafiche", "cfp", "P", "COD", ContoIvaProRata.Value) _
                        Then StrMsg += vbLf & "- conto 'prorata: conto iva non detraibile"
                End If

                If Not db.Esiste("causaliart", "COD", CausaleErario.Value) Then _
                    StrMsg += vbLf & "- causale contabile per giroconto erario"

                ' The interest account is required only when PercInteressi is non-zero, just as
                ' the pro-rata account is required only with ProRata enabled.
                If PercInteressi.Value <> 0 AndAlso
                    Not db.Esiste("anagrafiche", "cfp", "P", "COD", ContoInteressi.Value) Then _
                    StrMsg += vbLf & "- conto 'interessi passivi indeducibili"

                If StrMsg <> "" Then
                    MsgBox("Per confermare la stampa definitiva è necessario inserire: " & StrMsg,
                           MsgBoxStyle.Information, Me.Text)
                    Exit Sub
                End If

                ' The form closes only after the definitive save completes.
                Cursor = Cursors.WaitCursor
                MemorizzaStampaDefinitiva(Npag, StampaMpu)
                Cursor = Cursors.Default
                Me.Close()
            End If
        End If
    End Sub
End Class
