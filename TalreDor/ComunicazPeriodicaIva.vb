' Prepares the periodic VAT settlement communication for up to three periods of a chosen year. On
' load it opens the company database, stops if the LiqIva table is already locked, and otherwise
' locks it until the form closes. Choosing a year limits the three period combos to month or
' quarter entries, and each chosen period must already have LiqIva rows for that year. The button
' hides the selection frame and shows CL sized to the form. It then fills the header from the
' company settings, zeroes the three modules and reloads the totals of each selected period from
' LiqIva.
Imports MdbSQL
Imports GeneralCls
Imports Utility


Public Class ComunicazPeriodicaIva
    Shared mylogger As Extensions.Logger = Utility.LOGGERINIT.myLogger

    Private EN As New Mengine
    Private db As New Mdb
    Private Ge As New GeneralCls.GeneralCls
    Private TaInte As New Recordset("TaInte")
    Private DaMese As Integer
    Private AaMese As Integer
    ''' <summary>
    ''' Set by MeseTrimTrovato. It reflects only the most recently checked combo, not all three.
    ''' </summary>
    Private GiaStampato As Boolean
    ''' <summary>
    ''' Form size saved at load. The button resizes the form to CL, and CL_Chiudi restores these
    ''' values.
    ''' </summary>
    Private WidthOrig, HeightOrig As Integer

    Private Sub ComunicazPeriodicaIva_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        WidthOrig = Me.Width
        HeightOrig = Me.Height

        If Not Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.Opzionale2) Then
            InfoLicN1.zText = "Senza licenza questa funzione si può utilizzare in prova."
            InfoLicN1.zText += vbCrLf & "Per inserire dati reali e generare files"
            InfoLicN1.zText += vbCrLf & "della Comunicazione liquidazioni periodiche iva"
            InfoLicN1.zText += vbCrLf & "occorre la licenza opzionale 'B2 - ComunicazioniAE'"
            InfoLicN1.Visible = True
        End If

        McHelp1.zCaption = "clicca qui per istruzioni su " & Me.Text

        db.Open(EN, DbDitta.StrConn, Start, Me, Nothing, False, False)

        ' When another window already holds LiqIva, the database is closed and the form disposed
        ' before any lock is taken or any control is bound.
        If VerificaSeTabellaLockkata(db, "LiqIva", Me.Text) Then
            db.mClose()
            MyBase.Dispose()
            Exit Sub
        End If

        ' Released in FormClosing together with closing the database, so the lock lasts as long as
        ' the form.
        db.LockTabella("LiqIva")

        Ge.SettaDbSuTuttiGliRt(Me, db)
        ' Starts on the anno of the anni row whose predef equals -1, the Access value for True.
        AnnoX.Value = db.RicTabN("anni", "anno", "predef", -1)

    End Sub

    Private Sub ComunicazPeriodicaIva_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        db.UnLockTabella("LiqIva")
        db.mClose()
    End Sub


    Private Sub AnnoX_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles AnnoX.Trovato
        CL.AnnoImposta.Value = AnnoX.Value
        ' When the year's IvaTrimestrale is False, the combos offer month rows (Tipo not T, G or
        ' X). Otherwise they offer quarter rows (Tipo not M, G or X).
        If db.RicTabN("ANNI", "IvaTrimestrale", "ANNO", AnnoX.Value) = False Then
            L1MeseTrim.zRecordSource = "Select * from mesi where (Tipo <> 'T') AND (Tipo <> 'G') AND (Tipo <> 'X') "
            L2MeseTrim.zRecordSource = "Select * from mesi where (Tipo <> 'T') AND (Tipo <> 'G') AND (Tipo <> 'X') "
            L3MeseTrim.zRecordSource = "Select * from mesi where (Tipo <> 'T') AND (Tipo <> 'G') AND (Tipo <> 'X') "
        Else
            L1MeseTrim.zRecordSource = "Select * from mesi where (Tipo <> 'M') AND (Tipo <> 'G') AND (Tipo <> 'X') "
            L2MeseTrim.zRecordSource = "Select * from mesi where (Tipo <> 'M') AND (Tipo <> 'G') AND (Tipo <> 'X') "
            L3MeseTrim.zRecordSource = "Select * from mesi where (Tipo <> 'M') AND (Tipo <> 'G') AND (Tipo <> 'X') "
        End If
        ' Each combo is requeried and cleared, so a period picked under the previous year cannot
        ' carry over to the new one.
        L1MeseTrim.McRefresh()
        L1MeseTrim.Value = ""
        L2MeseTrim.McRefresh()
        L2MeseTrim.Value = ""
        L3MeseTrim.McRefresh()
        L3MeseTrim.Value = ""
    End Sub

    Private Sub L1MeseTrim_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles L1MeseTrim.Trovato
        MeseTrimTrovato("L1")
    End Sub

    Private Sub L2MeseTrim_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles L2MeseTrim.Trovato
        MeseTrimTrovato("L2")
    End Sub

    Private Sub L3MeseTrim_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles L3MeseTrim.Trovato
        MeseTrimTrovato("L3")
    End Sub

    ''' <summary>
    ''' Shared by the three combos, with Lx choosing which combo on Frame1 to check. A period with
    ''' no LiqIva row for the selected year is rejected with a message and cleared, so only periods
    ''' whose registers were printed in final form reach the load step.
    ''' </summary>
    Private Sub MeseTrimTrovato(ByVal Lx As String)
        GiaStampato = False
        Dim MeseTrim As BrariZa.RtCombo = Frame1.Controls(Lx & "MeseTrim")
        If Not db.Esiste("LiqIva", "mesetrim", MeseTrim.Value, "anno", AnnoX.Value) Then
            MsgBox(CStr("La stampa registri iva del periodo " + MeseTrim.Value + " " + AnnoX.Value.ToString() + " non è stata effettuata in definitiva." + vbCrLf), MsgBoxStyle.Information, Me.Text)
            MeseTrim.Value = ""
            GiaStampato = False
        Else
            GiaStampato = True
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Track("", DbDitta, "ComunicazionePperiodicaIva>Button1_Click", Utility.OperazioneTracciatura.Inizio)

        ' The form takes CL's size. CL_Chiudi later restores the size saved at load.
        Me.Width = CL.Width
        Me.Height = CL.Height

        Frame1.Visible = False
        InfoLicN1.Visible = False

        CL.Top = 3
        CL.Left = 3
        CL.pSalvaDati.Visible = False
        CL.pCaricaDati.Visible = False
        CL.btnOpenFile.Visible = False
        CL.pImporta.Visible = False
        CL.Visible = True
        ' Shows "OK" when either optional licence is valid and "in prova" only when both are
        ' missing. The notice at load checks Opzionale2 alone.
        If Not Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.Opzionale1) And Not Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.Opzionale2) Then
            CL.Licenza.Text = "in prova"
        Else
            CL.Licenza.Text = "OK"
        End If


        CaricaDatiFrontespizio()

        ' All three modules are zeroed before loading because the load step adds with +=. A second
        ' click therefore starts from zero, and a module whose combo is empty stays at zero.
        AzzeraImporti("L1")
        AzzeraImporti("L2")
        AzzeraImporti("L3")
        If L1MeseTrim.Value <> "" Then
            CaricaImportiDaStamparegistriIvaDefinitiva("L1")
        End If
        If L2MeseTrim.Value <> "" Then
            CaricaImportiDaStamparegistriIvaDefinitiva("L2")
        End If
        If L3MeseTrim.Value <> "" Then
            CaricaImportiDaStamparegistriIvaDefinitiva("L3")
        End If

        If L1MeseTrim.Value <> "" Or L2MeseTrim.Value <> "" Or L3MeseTrim.Value <> "" Then
            MsgBox("Attenzione: il programma carica i dati dalla stampa dei registri iva:" & ChrW(10) _
                   & "Verificare ATTENTAMENTE gli importi che il programma propone: se necessario, correggere o completare." & ChrW(10) _
                   & "(ad esempio il codice iva E00 potrebbe essere incluso nel totale operazioni attive " &
                   "o passive nel caso in cui non ci sia la spunta su 'codice iva da escludere da comunicazione liquidazioni')" _
                            , MsgBoxStyle.Exclamation)
        End If

    End Sub
    Private Sub CaricaDatiFrontespizio()

        CL.CodiceFornitura.Value = "IVP18" '  (2)
        CL.IdentificativoProdSoftware.Value = "00000000000"  '(4)
        CL.IdSistema.Value = "" ' (n) solo per softwares house se conservano archivio ricevute 

        CL.CodiceFiscale.Value = Ge.ReadINIfile(db, "DatiDitta", "codfisc", "")
        CL.AnnoImposta.Value = AnnoX.Value

        CL.PartitaIVA.Value = Ge.ReadINIfile(db, "DatiDitta", "piva", "")
        CL.FirmaDichiarazione.Value = True

        CL.CFIntermediario.Value = Ge.ReadINIfile(db, "DatiDitta", "codfiscIntermediario", "")
        ' With an intermediary tax code, the commitment flag becomes "1" and the intermediary
        ' signature is set. Without one, both are cleared. The commitment date is set to now in
        ' either case.
        If CL.CFIntermediario.Value <> "" Then
            CL.ImpegnoPresentazione.Value = "1"
            CL.DataImpegno.Value = Now
            CL.FirmaIntermediario.Value = True
        Else
            CL.ImpegnoPresentazione.Value = ""
            CL.DataImpegno.Value = Now
            CL.FirmaIntermediario.Value = False
        End If
        CL.FlagConferma.Value = False  'solo per intermediari

        CL.PIVAControllante.Value = "" ' (1)
        CL.UltimoMese.Value = "" '(1)
        CL.LiquidazioneGruppo.Value = False ' Selezionare  controllante

        ' Only when the company tax code passes CheckPartitaIva are the declarant tax code read
        ' from settings and the carica code set to "1".
        If Ge.CheckPartitaIva(CL.CodiceFiscale.Value, 0, "PARTITA IVA", True) Then
            CL.CFDichiarante.Value = Ge.ReadINIfile(db, "DatiDitta", "codfiscDichiarante", "")
            CL.CodiceCaricaDichiarante.Value = "1"
        End If
        CL.CodiceFiscaleDichiarante.Value = ""
        CL.CodiceCarica.Value = ""

        CL.CodiceFiscaleSocieta.Value = "" ' (4) selezionare la/le società

    End Sub

    Private Sub AzzeraImporti(ByVal Lx As String)
        ' The module number is the digit after "L", so "L2" gives Mid = "2" and Val = 2.
        x(Lx, "NumeroModulo").Value = Val(Mid(Lx, 2, 1))
        x(Lx, "Mese").Value = ""
        x(Lx, "Trimestre").Value = ""
        x(Lx, "Subfornitura").Value = False
        x(Lx, "EventiEccezionali").Value = ""
        x(Lx, "TotaleOperazioniAttive").Value = 0
        x(Lx, "TotaleOperazioniPassive").Value = 0
        x(Lx, "IvaEsigibile").Value = 0
        x(Lx, "IvaDetratta").Value = 0
        x(Lx, "IvaDovuta").Value = 0
        x(Lx, "IvaCredito").Value = 0
        x(Lx, "DebitoPrecedente").Value = 0
        x(Lx, "CreditoPeriodoPrecedente").Value = 0
        x(Lx, "CreditoAnnoPrecedente").Value = 0
        x(Lx, "VersamentiAutoUE").Value = 0
        x(Lx, "CreditiImposta").Value = 0
        x(Lx, "InteressiDovuti").Value = 0
        x(Lx, "Acconto").Value = 0
        x(Lx, "ImportoDaVersare").Value = 0
        x(Lx, "ImportoACredito").Value = 0
    End Sub

    Private Sub CaricaImportiDaStamparegistriIvaDefinitiva(ByVal Lx As String)

        Dim SqlLiq As String = String.Empty
        Dim rs As New Recordset
        ' Month codes "01" to "12" fill Mese without the leading zero, and quarter codes fill
        ' Trimestre. Any other value leaves both empty, as AzzeraImporti set them.
        Select Case xCombo(Lx, "MeseTrim").Value
            Case "01"
                x(Lx, "Mese").Value = "1"
            Case "02"
                x(Lx, "Mese").Value = "2"
            Case "03"
                x(Lx, "Mese").Value = "3"
            Case "04"
                x(Lx, "Mese").Value = "4"
            Case "05"
                x(Lx, "Mese").Value = "5"
            Case "06"
                x(Lx, "Mese").Value = "6"
            Case "07"
                x(Lx, "Mese").Value = "7"
            Case "08"
                x(Lx, "Mese").Value = "8"
            Case "09"
                x(Lx, "Mese").Value = "9"
            Case "10"
                x(Lx, "Mese").Value = "10"
            Case "11"
                x(Lx, "Mese").Value = "11"
            Case "12"
                x(Lx, "Mese").Value = "12"
            Case "T1"
                x(Lx, "Trimestre").Value = "1"
            Case "T2"
                x(Lx, "Trimestre").Value = "2"
            Case "T3"
                x(Lx, "Trimestre").Value = "3"
            Case "T4"
                ' T4 is stored as "5". The Z10 and Z30 checks below test for this value to leave
                ' the credit and payable amounts unset.
                x(Lx, "Trimestre").Value = "5"
        End Select

        Dim RsLiqVuoto As New Recordset
        SqlLiq = "Select * from LiqIva "
        ' Reads this period's rows for the selected year with Ep=False, ordered by VAT code.
        SqlLiq += " where " & Ge.Cw("mesetrim", "=", xCombo(Lx, "MeseTrim").Value)
        SqlLiq += " And " & Ge.Cw("anno", "=", AnnoX.Value)
        SqlLiq += " And Ep=False"
        SqlLiq += " order by RIVA, EP, revch desc, ProRata desc"

        Dim rsLIq As New Recordset

        rsLIq.Open(db, SqlLiq, False, "", Nothing, False, False, Nothing, 30)

        ' Computed once for the whole recordset before the loop, then passed to every row's amount
        ' calculation.
        Dim SiaProrata As Boolean = RestituisceSeCeProrata(rsLIq, db)

        While Not rsLIq.NoMatch

            ' A signed VAT amount per row. The branches below treat a positive value as VAT due
            ' and a negative one as deductible or credit.
            Dim DaSommare As Decimal = CalcolaImportoIvaDaSommare(rsLIq, SiaProrata, db)

            Dim DescrRivaX As String = RestituisceDecrizioneLiqIva(rsLIq, db)


            ' Ordinary codes such as E00 compare below "X" as strings, so rows whose codes start
            ' with X or Z stay out of the running totals and are handled by the exact-code checks
            ' below.
            If rsLIq("Riva").Value < "X" Then
                ' A positive taxable amount counts as an active operation unless the register's
                ' TIPO is "04". A zero or negative amount is added to passive operations with its
                ' sign flipped, so -1000 adds 1000.
                If rsLIq("Imponibile").Value > 0 Then
                    If CStr(db.RicTabN("REGISTRIIVA", "TIPO", "COD", rsLIq("Riva").Value)) <> "04" Then  'iva su acquisto auto aziendale
                        x(Lx, "TotaleOperazioniAttive").Value += rsLIq("Imponibile").Value
                    End If
                Else
                    x(Lx, "TotaleOperazioniPassive").Value += (rsLIq("Imponibile").Value * (-1))
                    Dim TotPassive As Decimal = CDec(x(Lx, "TotaleOperazioniPassive").Value)
                End If
                ' The same sign rule applies to the VAT. For example, 220 adds to IvaEsigibile and
                ' -220 adds 220 to IvaDetratta.
                If DaSommare > 0 Then
                    x(Lx, "IvaEsigibile").Value += DaSommare
                    Dim TotEsigibile As Decimal = CDec(x(Lx, "IvaEsigibile").Value)
                Else
                    x(Lx, "IvaDetratta").Value += (DaSommare * (-1))
                    Dim TotDetratta As Decimal = CDec(x(Lx, "IvaDetratta").Value)
                End If
            End If

            ' These summary codes assign instead of adding, so when one code appears on several
            ' rows, the last row in query order decides the value.
            If rsLIq("Riva").Value = "X00" Then
                If DaSommare > 0 Then
                    x(Lx, "IvaDovuta").Value = DaSommare
                Else
                    x(Lx, "IvaCredito").Value = DaSommare * -1
                End If
            End If

            ' Reset on every row, so DebitoPrecedente is always zero after the load.
            x(Lx, "DebitoPrecedente").Value = 0


            If rsLIq("Riva").Value = "X10" Then
                ' Credits are stored as positive values by negating the amount, so a DaSommare of
                ' -150 gives 150.
                x(Lx, "CreditoPeriodoPrecedente").Value = DaSommare * -1
            End If

            If rsLIq("Riva").Value = "X21" Then
                x(Lx, "CreditoAnnoPrecedente").Value = DaSommare * -1
            End If

            If rsLIq("Riva").Value = "X30" Then
                x(Lx, "CreditiImposta").Value = DaSommare * -1
            End If

            If rsLIq("Riva").Value = "X40" Then
                x(Lx, "VersamentiAutoUE").Value = DaSommare * -1
            End If

            If rsLIq("Riva").Value = "Z20" Then
                x(Lx, "InteressiDovuti").Value = DaSommare
            End If

            If rsLIq("Riva").Value = "X20" Then
                x(Lx, "Acconto").Value = DaSommare * -1
            End If


            ' The credit amount is filled only when Z10 is negative and the period is not T4,
            ' which is stored as "5".
            If rsLIq("Riva").Value = "Z10" AndAlso DaSommare < 0 Then
                If x(Lx, "Trimestre").Value <> "5" Then
                    x(Lx, "ImportoACredito").Value = DaSommare * -1
                End If
            End If

            If rsLIq("Riva").Value = "Z30" Then
                If x(Lx, "Trimestre").Value <> "5" Then
                    x(Lx, "ImportoDaVersare").Value = DaSommare
                End If
            End If

            rsLIq.MoveNext()
        End While
        rsLIq.Dispose()
    End Sub

    ''' <summary>
    ''' Finds a field of module Lx by the name Lx &amp; NomeControllo: L1 on CL.Panel1, L2 on Panel2
    ''' and L3 on Panel3. Any other Lx returns Nothing.
    ''' </summary>
    Private Function x(ByVal Lx As String, ByVal NomeControllo As String) As BrariZa.iDatiText
        Select Case Lx
            Case "L1"
                Return CL.Panel1.Controls(Lx & NomeControllo)
            Case "L2"
                Return CL.Panel2.Controls(Lx & NomeControllo)
            Case "L3"
                Return CL.Panel3.Controls(Lx & NomeControllo)
            Case Else
                Return Nothing
        End Select
    End Function
    Private Sub CL_Load(sender As Object, e As EventArgs)

    End Sub

    Private Sub CL_Load_1(sender As Object, e As EventArgs) Handles CL.Load

    End Sub

    ''' <summary>
    ''' Returns the combo named Lx &amp; "MeseTrim" on Frame1 for L1, L2 or L3, and Nothing
    ''' otherwise. The result depends only on Lx.
    ''' </summary>
    Private Function xCombo(ByVal Lx As String, ByVal NomeControllo As String) As BrariZa.RtCombo
        Dim MeseTrim As BrariZa.RtCombo = Frame1.Controls(Lx & "MeseTrim")

        Select Case Lx
            Case "L1"
                Return MeseTrim
            Case "L2"
                Return MeseTrim
            Case "L3"
                Return MeseTrim
            Case Else
                Return Nothing
        End Select
    End Function

    ''' <summary>
    ''' Undoes the button's layout: hides CL, shows the selection frame again, re-checks the licence
    ''' notice and restores the size saved at load.
    ''' </summary>
    Private Sub CL_Chiudi() Handles CL.Chiudi
        CL.Visible = False
        Frame1.Visible = True
        InfoLicN1.Visible = Not Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.Opzionale2)
        CL.Visible = False
        Me.Height = HeightOrig
        Me.Width = WidthOrig

    End Sub
End Class
