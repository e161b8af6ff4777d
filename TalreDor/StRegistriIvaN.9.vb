' Checks and summarises the VAT register data in the articoli table for the year in AnnoX and for
' months DaMese to AaMese, and feeds an Mpu report. It works out the end date of the selected
' month or quarter, and for each register it checks that protocol numbers have no gaps and that
' registration dates never go backwards. It also stores the first and last protocol in a temporary
' recordset and prints totals grouped by counterpart account. The two register routines first
' position the shared RsRiva on the register code and then read its tipo. The checks raise the
' shared NoDef flag, and several option controls can save their value as a default in the
' RegistriIva INI section.
Imports System.Data.OleDb
Imports Microsoft.VisualBasic
Imports System.Math
Imports MdbSQL
Imports GeneralCls

Partial Public Class StRegistriIvaN
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Maps the MeseTrim code to the last day of the chosen period in year AnnoX: T1 to T4 end on
    ''' Mar 31, Jun 30, Sep 30 and Dec 31, each month code ends on its own last day, and Z gives Dec
    ''' 31.
    ''' </summary>
    Private Function SettaDataRegistrazione() As Date
        Dim DTstart As Date
        Select Case MeseTrim.Value
            Case "T1"
                DTstart = DateSerial(AnnoX.Value, 3, 31)
            Case "T2"
                DTstart = DateSerial(AnnoX.Value, 6, 30)
            Case "T3"
                DTstart = DateSerial(AnnoX.Value, 9, 30)
            Case "T4"
                DTstart = DateSerial(AnnoX.Value, 12, 31)
            Case "01"
                DTstart = DateSerial(AnnoX.Value, 1, 31)
            Case "02"
                ' DateSerial with day 0 rolls back to the last day of the previous month, so this
                ' gives Feb 29 for 2024 and Feb 28 for 2023, with no leap-year test.
                DTstart = DateSerial(AnnoX.Value, 3, 0)
            Case "03"
                DTstart = DateSerial(AnnoX.Value, 3, 31)
            Case "04"
                DTstart = DateSerial(AnnoX.Value, 4, 30)
            Case "05"
                DTstart = DateSerial(AnnoX.Value, 5, 31)
            Case "06"
                DTstart = DateSerial(AnnoX.Value, 6, 30)
            Case "07"
                DTstart = DateSerial(AnnoX.Value, 7, 31)
            Case "08"
                DTstart = DateSerial(AnnoX.Value, 8, 31)
            Case "09"
                DTstart = DateSerial(AnnoX.Value, 9, 30)
            Case "10"
                DTstart = DateSerial(AnnoX.Value, 10, 31)
            Case "11"
                DTstart = DateSerial(AnnoX.Value, 11, 30)
            Case "12"
                DTstart = DateSerial(AnnoX.Value, 12, 31)
            Case "Z"
                DTstart = DateSerial(AnnoX.Value, 12, 31)
            ' Any other code leaves DTstart at the Date default (Jan 1 of year 1), and that value
            ' is returned.
            Case Else
        End Select
        SettaDataRegistrazione = DTstart
    End Function

    ' setta primo e ultimo protocollo total-mese
    Private Sub SettaDaNprotAaNprot(RsTmpStUnico As Recordset)
        ' Writes the lowest and highest protocol (with its est suffix) of the selected months into
        ' the current RsTmpStUnico row, then calls Update on that row.
        Dim Rs As New Recordset
        Dim SQL As String

        ' Find moves RsRiva to the register of the current temporary row, and the tipo test below
        ' reads from that position.
        RsRiva.Find(New Object() {"cod", RsTmpStUnico!riva.Value})
        Select Case RsRiva!tipo.Value
            ' For these two tipo values no query runs and the temporary row is left unchanged.
            Case "08", "08A" ' solo per acquisti
            Case Else
                SQL = "SELECT * FROM articoli"
                SQL = SQL & " WHERE " & Ge.Cw("riva", RsTmpStUnico!riva.Value)
                SQL = SQL & " AND " & Ge.Cw("anno", AnnoX.Value)
                ' The anno field and the year and month of Dt must all match, and DaMese and
                ' AaMese are both inclusive.
                SQL = SQL & " AND Year(Dt)=" & AnnoX.Value.ToString
                SQL = SQL & " AND Month(Dt)>=" & DaMese.ToString
                SQL = SQL & " AND Month(Dt)<=" & AaMese.ToString
                If StPerAccontoIva.Value = True Then
                    ' With StPerAccontoIva set, entries dated after Dec 20 of AnnoX are left out,
                    ' so AaNprot stops at the last protocol up to that day.
                    Dim Dt As New Date(CInt(AnnoX.Value), 12, 20)
                    SQL = SQL & " AND " & Ge.Cw("dt", "<=", Dt)
                End If
                ' Sorting by nprot, est makes the first row the lowest protocol and the row
                ' reached by MoveLast the highest.
                SQL = SQL & " ORDER BY nprot,est"
                Rs.Open(db, SQL, False, "", Nothing, False, False, Nothing, 30)
                ' When the query returns no rows, nothing is written and Update is not called.
                If Not Rs.NoMatch Then
                    RsTmpStUnico!DaNprot.Value = Rs!nprot.Value
                    RsTmpStUnico!DaEst.Value = Rs!est.Value
                    Rs.MoveLast()
                    If Not Rs.Eof Then
                        RsTmpStUnico!AaNprot.Value = Rs!nprot.Value
                        RsTmpStUnico!AaEst.Value = Rs!est.Value
                    End If
                    RsTmpStUnico.Update()
                End If
                Rs.Dispose()
        End Select
    End Sub
    '*************************************************************************************
    ' ******** controlla SOLO una volta a pena di segnalazioni multiple
    ' ** che i protocolli siano tutti registrati e in ordine giusto (numero e data registraz.)
    ' ******** setta primo e ultimo protocollo per singoli
    Private Sub VerificaProtocolli_e_DataRegistrazione(RsTmpStUnico As Recordset, TuttoLanno As Boolean)
        ' Walks a register's entries in protocol order and shows a message box for each gap in
        ' numbering and for each registration date earlier than the one before it. When TuttoLanno
        ' is False, only the selected months are checked.
        Dim Rs As New Recordset
        Dim SQL As String
        Dim ProtPrec As Long
        Dim Msg As String
        Dim DtPrec As Date

        RsRiva.Find(New Object() {"cod", RsTmpStUnico!riva.Value})
        Select Case RsRiva!tipo.Value
            Case "08", "08A" ' solo per acquisti
            Case Else
                SQL = "SELECT * FROM articoli"
                SQL = SQL & " WHERE " & Ge.Cw("riva", RsTmpStUnico!riva.Value)
                SQL = SQL & " AND " & Ge.Cw("anno", AnnoX.Value)
                SQL = SQL & " AND Year(Dt)=" & AnnoX.Value.ToString
                ' With TuttoLanno True the month filter is dropped, so the whole year of AnnoX is
                ' checked whatever the selected period.
                If TuttoLanno = False Then
                    SQL = SQL & " AND Month(Dt)>=" & DaMese.ToString
                    SQL = SQL & " AND Month(Dt)<=" & AaMese.ToString
                End If
                SQL = SQL & " ORDER BY nprot,est"
                Rs.Open(db, SQL, False, "", Nothing, False, False, Nothing, 30)
                If Not Rs.NoMatch Then
                    ' Setting ProtPrec one below the first protocol and DtPrec to its date lets
                    ' the first row pass every check.
                    ProtPrec = Rs!Nprot.Value - 1
                    DtPrec = Rs!Dt.Value
                    ' The loop runs until the recordset wrapper sets NoMatch after MoveNext.
                    Do Until Rs.NoMatch
                        ' Example: protocols 5, 6, 9. At 9, ProtPrec is 6 and 9 > 7, so protocol 7
                        ' is reported with the date of protocol 6. The test is skipped when
                        ' ProtPrec is -1.
                        If (Rs!nprot.Value > ProtPrec + 1) AndAlso ProtPrec + 1 <> 0 Then
                            Msg = "registro " & RsRiva!descrizione.Value
                            Msg = Msg & vbLf & "N.protocollo " & (ProtPrec + 1).ToString & " del " & Ge.DtToString(DtPrec) & " : mancante o con data registrazione non inclusa nel periodo selezionato"
                            MsgBox(Msg, MsgBoxStyle.Exclamation, "protocolli mancanti o non cronologici")
                            ' NoDef is only ever set to True here, never cleared, so one flagged
                            ' entry leaves it raised after the call returns.
                            NoDef = True
                        End If
                        ' The same gap also meets this condition, so for 5, 6, 9 a second message
                        ' names the range 7 to 9.
                        If Rs!nprot.Value - ProtPrec > 1 AndAlso ProtPrec + 1 <> 0 Then
                            Msg = "registro " & RsTmpStUnico!riva.Value & RsRiva!descrizione.Value
                            Msg = Msg & vbLf & "potrebbero mancare registrazioni tra i numeri protocollo " & (ProtPrec + 1).ToString & " e " & Rs!nprot.Value.ToString
                            Msg = Msg & vbLf & "oppure numerazione di protocollo non ordinata per data registrazione"
                            MsgBox(Msg, MsgBoxStyle.Exclamation, "protocolli mancanti o non cronologici")
                            NoDef = True
                        End If
                        ' Two rows with the same nprot and a different est give a difference of 0
                        ' and raise no gap message.
                        ProtPrec = Rs!nprot.Value
                        ' Dates are compared in protocol order, so a protocol dated before its
                        ' predecessor is flagged even when both dates fall inside the period.
                        If Rs!dt.Value < DtPrec Then
                            Msg = "registro " & RsTmpStUnico!riva.Value & RsRiva!descrizione.Value
                            Msg = Msg & vbLf & "N.protocollo " & Rs!nprot.Value.ToString & " del " & Ge.DtToString(Rs!Dt.Value) & " : data registrazione antecedente alla data del protocollo precedente"
                            MsgBox(Msg, MsgBoxStyle.Exclamation, Me.Text)
                            NoDef = True
                        End If
                        DtPrec = Rs!dt.Value
                        Rs.MoveNext
                    Loop
                End If
                Rs.Dispose()
        End Select
    End Sub
    Private Sub ContoErario_zBinocolo() Handles ContoErario.zBinocolo
        ContoZbinocolo(ContoErario, True)
    End Sub
    Private Sub ContoErario_zTrePtPremuto() Handles ContoErario.zTrePtPremuto
        ApreAnagrafiche("P", ContoErario.Value, Me.MdiParent)
    End Sub
    Private Sub CausaleErario_zTrePtPremuto() Handles CausaleErario.zTrePtPremuto
        ApreCausaliArt(CausaleErario.Value, Me.MdiParent)
    End Sub
    Private Sub ContoInteressi_zBinocolo() Handles ContoInteressi.zBinocolo
        ContoZbinocolo(ContoInteressi, True)
    End Sub
    Private Sub ContoInteressi_zTrePtPremuto() Handles ContoInteressi.zTrePtPremuto
        ApreAnagrafiche("P", ContoInteressi.Value, Me.MdiParent)
    End Sub
    Private Sub StRegistriIvaN_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Avanti0.Focus()
    End Sub
    ''' <summary>
    ''' When the user leaves the control with a changed value, offers to save it as the default
    ''' under RegistriIva/AnchePagam. Because of DefaultButton2, pressing Enter answers No.
    ''' </summary>
    Private Sub AnchePagam_zLeave(Valore As Object, ValorePrec As Object) Handles AnchePagam.zLeave
        Dim V As Object
        If Valore <> ValorePrec Then
            If Valore = True Then
                V = "SI"
            Else
                V = "NO"
            End If
            If MsgBox("Salvo " + AnchePagam.zCaption + " " + V + vbLf + "come valore preimpostato", _
                      MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2) _
                = MsgBoxResult.Yes Then
                Ge.WriteINIfile(db, "RegistriIva", "AnchePagam", Val(AnchePagam.Value))
            End If
        End If
    End Sub
    ''' <summary>
    ''' Prints one section of totals from TmpPerContoElenchiFatture, grouped by cfp, account and
    ''' rit, which must be filled before this is called. Each group prints its dare sum as a
    ''' positive amount and its avere sum as a negative amount.
    ''' </summary>
    Private Sub StampaTotaliPerContropartita(DescrRegistro As String, DescrCriteri As String, ByVal st As MpuRe2.Mpu)
        Dim Sql, S1 As String
        Dim Gia As Boolean

        ' Gia ensures the separator line and the section title are printed once, before the first
        ' group, and that an empty table prints nothing at all.
        Gia = False
        '****************************************************
        Sql = "SELECT TmpPerContoElenchiFatture.Cfp,TmpPerContoElenchiFatture.Conto,TmpPerContoElenchiFatture.rit," _
            & " Sum(TmpPerContoElenchiFatture.IMPODare) AS sIMPODare," _
            & " Sum(TmpPerContoElenchiFatture.IMPOAvere) AS sIMPOAvere "
        Sql = Sql & " FROM TmpPerContoElenchiFatture "
        Sql = Sql & " GROUP BY TmpPerContoElenchiFatture.cfp,TmpPerContoElenchiFatture.conto,TmpPerContoElenchiFatture.rit"
        Sql = Sql & " order by RIT,cfp, conto"
        '****************************************************

        Dim SDare, SAvere As Decimal
        Dim Rs As New Recordset
        Rs.Open(db, Sql, False, "", Nothing, False, False, Nothing, 30)
        While Not Rs.NoMatch
            If Not Gia Then
                st.SaltaRighe(3)
                st.NuovaRiga()
                st.StCampo("lineaX", New String("_", 140))
                st.FineRiga()
                st.SaltaRighe(5)
                st.NuovaRiga()
                st.StCampo("estremiarticolo", "TOTALI PER CONTROPARTITA ")
                st.FineRiga()
            End If
            Gia = True
            If Rs!SImpoDare.Value <> 0 Then
                st.NuovaRiga()
                ' The description is the account code followed by its anagrafiche description in
                ' lower case, looked up by cfp and code, plus the ritenute description on a new
                ' line when rit is not empty.
                S1 = Rs!Conto.Value & " " & db.RicTabN("anagrafiche", "descrizione1", _
                                                       New Object() {"cfp", Rs!cfp.Value, _
                                                                     "cod", Rs!Conto.Value}).ToString.ToLower

                If Rs!Rit.Value <> "" Then
                    S1 = S1 & vbCrLf & db.RicTabN("ritenute", "descrizione", _
                        New Object() {"cod", Rs!Rit.Value})
                End If
                st.StCampo("DESCRLIQUIDAZIONE", S1)
                st.StCampo("IMPORTOLIQUIDAZIONE", Rs!SImpoDare.Value)
                st.StCampo("RitSuTotali", Rs!Rit.Value)
                st.FineRiga()
            End If
            ' Example: a group with dare 100 and avere 40 prints two lines, 100 and -40. A group
            ' with both sums at 0 prints no line but still adds to the totals.
            If Rs!SImpoAvere.Value <> 0 Then
                st.NuovaRiga()
                S1 = Rs!Conto.Value & " " & db.RicTabN("anagrafiche", "descrizione1", _
                                                       New Object() {"cfp", Rs!cfp.Value, _
                                                                     "cod", Rs!Conto.Value}).ToString.ToLower

                If Rs!Rit.Value <> "" Then
                    S1 = S1 & vbCrLf & db.RicTabN("ritenute", "descrizione", _
                        New Object() {"cod", Rs!Rit.Value})
                End If
                st.StCampo("DESCRLIQUIDAZIONE", S1)
                st.StCampo("IMPORTOLIQUIDAZIONE", -1 * CDec(Rs!SImpoAvere.Value))
                st.StCampo("RitSuTotali", Rs!Rit.Value)
                st.FineRiga()
            End If
            ' SDare and SAvere start at the Decimal default of 0 and collect the sums of every
            ' group.
            SDare = SDare + CDec(Rs!SImpoDare.Value)
            SAvere = SAvere + CDec(Rs!SImpoAvere.Value)
            Rs.MoveNext
        End While
        Rs.Dispose()
        ' Each grand total line is printed only when its total is not 0, and the avere total is
        ' negated to match the group lines.
        If Gia Then
            If SDare <> 0 Then
                st.NuovaRiga()
                st.StCampo("DESCRLIQUIDAZIONE", "TOTALI dare")
                st.StCampo("IMPORTOLIQUIDAZIONE", SDare)
                st.FineRiga()
            End If
            If SAvere <> 0 Then
                st.NuovaRiga()
                st.StCampo("DESCRLIQUIDAZIONE", "TOTALI avere")
                st.StCampo("IMPORTOLIQUIDAZIONE", -1 * SAvere)
                st.FineRiga()
            End If
            st.SaltaRighe(3)
            st.NuovaRiga()
            st.StCampo("lineaX", New String("_", 140))
            st.FineRiga()
            st.SaltaRighe(5)
        End If
    End Sub
    ''' <summary>
    ''' Same save-as-default prompt as AnchePagam, stored under the TotPerControp key.
    ''' </summary>
    Private Sub TotPerControp_zLeave(Valore As Object, ValorePrec As Object) Handles TotPerControp.zLeave
        Dim V As String
        If Valore <> ValorePrec Then
            If Valore = True Then
                V = "SI"
            Else
                V = "NO"
            End If
            If MsgBox("Salvo " + TotPerControp.zCaption + " " + V + vbLf + "come valore preimpostato", _
                      MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2) _
                = MsgBoxResult.Yes Then
                Ge.WriteINIfile(db, "RegistriIva", "TotPerControp", Val(TotPerControp.Value))
            End If
        End If
    End Sub
    Private Sub StampoIndirizzo_zLeave(Valore As Object, ValorePrec As Object) Handles StampoIndirizzo.zLeave
    End Sub
    ''' <summary>
    ''' Same save-as-default prompt, stored under the NonCreoRegCont key.
    ''' </summary>
    Private Sub NonCreoRegCont_zLeave(Valore As Object, ValorePrec As Object) Handles NonCreoRegCont.zLeave
        Dim V As Object
        If Valore <> ValorePrec Then
            If Valore = True Then
                V = "SI"
            Else
                V = "NO"
            End If
            If MsgBox("Salvo " + NonCreoRegCont.zCaption + " " + V + vbLf + "come valore preimpostato", _
                      MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2) _
                = MsgBoxResult.Yes Then
                Ge.WriteINIfile(db, "RegistriIva", "NonCreoRegCont", Val(NonCreoRegCont.Value))
            End If
        End If
    End Sub
    Private Sub ContoIvaProRata_zBinocolo() Handles ContoIvaProRata.zBinocolo
        ContoZbinocolo(ContoIvaProRata, True)
    End Sub
    Private Sub ContoIvaProRata_zTrePtPremuto() Handles ContoIvaProRata.zTrePtPremuto
        ApreAnagrafiche("P", ContoIvaProRata.Value, Me.MdiParent)
    End Sub
    ''' <summary>
    ''' Same save-as-default prompt, stored under the SoloTotaliCorrispettivi key.
    ''' </summary>
    Private Sub SoloTotaliCorrispettivi_zLeave(Valore As Object, ValorePrec As Object) Handles SoloTotaliCorrispettivi.zLeave
        Dim V As Object
        If Valore <> ValorePrec Then
            If Valore = True Then
                V = "SI"
            Else
                V = "NO"
            End If
            If MsgBox("Salvo " + SoloTotaliCorrispettivi.zCaption + " " + V + vbLf + "come valore preimpostato", _
                      MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2) _
                = MsgBoxResult.Yes Then
                Ge.WriteINIfile(db, "RegistriIva", "SoloTotaliCorrispettivi", Val(SoloTotaliCorrispettivi.Value))
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same save-as-default prompt, stored under the StampoDtRic key.
    ''' </summary>
    Private Sub StampoDtRic_zLeave(Valore As Object, ValorePrec As Object) Handles StampoDtRic.zLeave
        Dim V As Object
        If Valore <> ValorePrec Then
            If Valore = True Then
                V = "SI"
            Else
                V = "NO"
            End If
            If MsgBox("Salvo " + StampoDtRic.zCaption + " " + V + vbLf + "come valore preimpostato", _
                      MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2) _
                = MsgBoxResult.Yes Then
                Ge.WriteINIfile(db, "RegistriIva", "StampoDtRic", Val(StampoDtRic.Value))
            End If
        End If
    End Sub

    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click
    End Sub

    Private Sub RivaSingoli_CheckedChanged(sender As Object, e As EventArgs) Handles RivaSingoli.CheckedChanged
    End Sub

    Private Sub DaPagLiq_zLeave(Valore As Object, ValorePrec As Object) Handles DaPagLiq.zLeave

    End Sub


    Private Sub ChiudiForzImporti_Click(sender As Object, e As EventArgs) Handles ChiudiForzImporti.Click
        FrameForzImporti.Visible = False
    End Sub
    ''' <summary>
    ''' Fills two report header fields: dittaanno holds the company name followed by SCRITTA, and
    ''' datiditta holds the DatiDitta text, the P.IVA and the cod.fisc. All of these are read from
    ''' the INI storage of the db passed in, not from the form's own db.
    ''' </summary>
    Public Sub StDittaAnnoLocale(SCRITTA As String, ByVal db As Mdb, ByVal St As MpuRe2.Mpu)
        Dim S1 As String
        ' azienda:
        S1 = "Ditta " & DbDitta.NomeDitta & " " & SCRITTA ' scritta è del tipo "deducibilità"
        St.StCampo("dittaanno", S1)
        S1 = Ge.ReadINIfile(db, "DatiDitta", "DatiDitta")
        S1 = S1 & vbCrLf & "P.IVA " & Ge.ReadINIfile(db, "DatiDitta", "piva")
        S1 = S1 & "  cod.fisc." & Ge.ReadINIfile(db, "DatiDitta", "codfisc")
        St.StCampo("datiditta", S1)
    End Sub

    Private Sub Frame1_Load(sender As Object, e As EventArgs) Handles Frame1.Load

    End Sub

    Private Sub McHelp1_Load(sender As Object, e As EventArgs) Handles McHelp1.Load

    End Sub

    Private Sub ProRata_zLeave(Valore As Object, ValorePrec As Object) Handles ProRata.zLeave

    End Sub

    Private Sub ContoErario_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles ContoErario.Trovato

    End Sub

    Private Sub StPerAccontoIva_zLeave(Valore As Object, ValorePrec As Object) Handles StPerAccontoIva.zLeave

    End Sub
End Class
