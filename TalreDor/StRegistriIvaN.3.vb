' Runs a three-page wizard that prepares the printing of the VAT registers for a chosen year and
' period. Loading opens the company database, quits if the lock check on LiqIva reports it busy,
' otherwise locks LiqIva and reads settings from the INI store; closing undoes all of this.
' Picking a year chooses monthly or quarterly periods and proposes the next period after the value
' stored in LiqIva. Picking a period rebuilds the TmpStUnico work table, with one row per register
' holding protocol ranges and first pages, and binds both grids to it. Period "Z" switches the
' form to year-totals mode.
Imports System.IO
Imports System.Data.OleDb
Imports MdbSQL
Imports BrariZa
Imports GeneralCls
Imports Extensions
Imports System.Data.Common
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Imports Database
Imports System.Xml.Serialization
Imports Utility

Partial Public Class StRegistriIvaN
    Inherits System.Windows.Forms.Form

    Private Sub StRegistriIvaN_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        McHelp1.zCaption = "clicca qui per istruzioni su " & Text

        ' The connection is opened first because every check, lock and lookup that follows goes
        ' through db.
        db.Open(EN, DbDitta.StrConn, Start, Me)
        ' When the check returns True, the form closes its connection and disposes itself before
        ' taking the lock or opening any recordset.
        If VerificaSeTabellaLockkata(db, "LiqIva", Me.Text) Then
            db.mClose()
            Dispose()
            Return
        End If
        ' The lock on LiqIva stays held for the whole life of the form and is released only in
        ' FormClosing.
        db.LockTabella("LiqIva")
        RsAnagrafiche.Open(db, "Select * from Anagrafiche order by Cfp,Cod")
        RsCausaliArt.Open(db, "Select * from CausaliArt order by Cod")
        RsRiva.Open(db, "Select * from RegistriIva order by Cod")

        Ge.SettaDbSuTuttiGliRt(Me, db)
        ' The proposed year is the ANNI row whose predef field equals -1.
        AnnoX.Value = db.RicTabN("anni", "anno", "predef", -1)
        ContoErario.Value = Ge.ReadINIfile(db, "RegistriIva", "ContoErario", "")
        ContoIvaProRata.Value = Ge.ReadINIfile(db, "RegistriIva", "ContoIvaProRata", "")
        CausaleErario.Value = Ge.ReadINIfile(db, "RegistriIva", "CausaleErario", "")
        ContoInteressi.Value = Ge.ReadINIfile(db, "RegistriIva", "ContoInteressi", "")
        ' Val of a missing or empty INI value gives 0, so flags that were never saved start off.
        AnchePagam.Value = Val(Ge.ReadINIfile(db, "RegistriIva", "AnchePagam", ""))
        TotPerControp.Value = Val(Ge.ReadINIfile(db, "RegistriIva", "TotPerControp", ""))
        NonCreoRegCont.Value = Val(Ge.ReadINIfile(db, "RegistriIva", "NonCreoRegCont", ""))

        SoloTotaliCorrispettivi.Value = Val(Ge.ReadINIfile(db, "RegistriIva", "SoloTotaliCorrispettivi", "")) ' 01 11 2017

        StampoDtRic.Value = Val(Ge.ReadINIfile(db, "RegistriIva", "StampoDtRic", ""))
        StampoIndirizzo.Value = True
        CodAttivitaDitta = Ge.ReadINIfile(db, "DatiDitta", "CodiceAttivita", "")
        CodFiscDitta = Ge.ReadINIfile(db, "DatiDitta", "codfisc", "")
        UtenteFunzioniPersonalizzate = Ge.ReadINIfile(db, "DatiDitta", "UtenteFunzioniPersonalizzate", "")

        ' The CSV output folder sits under the current company directory and is created on first
        ' use.
        CartellaCsv = DbDitta.DirDittaCorrente & "\CsvRegistriIvaSezionali\" ' 05/12/2013
        If Not Ge.EsisteCartella(CartellaCsv) Then
            Directory.CreateDirectory(CartellaCsv)
        End If
    End Sub


    ''' <summary>
    ''' Mirrors Load: disposes the three recordsets opened there, releases the LiqIva lock and
    ''' closes the connection.
    ''' </summary>
    Private Sub StRegistriIvaN_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        RsAnagrafiche.Dispose()
        RsCausaliArt.Dispose()
        RsRiva.Dispose()
        db.UnLockTabella("LiqIva")
        db.mClose()
    End Sub


    Private Sub Avanti0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Avanti0.Click
        Wizard1.ActivatePage(1)
    End Sub


    Private Sub Avanti1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Avanti1.Click
        ' The wizard cannot move past page 1 while FrameForzImporti is still visible, meaning an
        ' extra amount has not been confirmed.
        If FrameForzImporti.Visible Then
            MsgBlu(AltroImporto, "è necessario confermare l'importo da sommare o detrarre dal versamento.", Me)
            Return
        End If
        Wizard1.ActivatePage(2)
    End Sub

    Private Sub Indietro1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Indietro1.Click
        Wizard1.ActivatePage(0)
    End Sub

    Private Sub Indietro2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Indietro2.Click
        Wizard1.ActivatePage(1)

    End Sub


    ''' <summary>
    ''' Reads two per-year flags from ANNI. RivaSingoli selects a shared page numbering or a
    ''' separate one per register, and IvaTrimestrale selects monthly or quarterly periods.
    ''' </summary>
    Private Sub AnnoX_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles AnnoX.Trovato

        StPerAccontoIva.Value = False ' 25/09/2020
        RivaSingoli.Checked = db.RicTabN("ANNI", "RivaSIngoli", "ANNO", AnnoX.Value)

        If Not RivaSingoli.Checked Then
            FrameNprimaPag.Visible = True
            DaPagLiq.Visible = False
            Label2.Text = "Registro iva unico: unica numerazione pagine per tutti i registri" & Chr(10) & "(per modificare il sistema di numerazione andare su 'modifica impostazioni ditta')"
        Else

            FrameNprimaPag.Visible = False
            DaPagLiq.Visible = True
            DaPagLiq.Enabled = False
            Label2.Text = "Numerazione pagine per singoli registri" & Chr(10) & "(per modificare il sistema di numerazione andare su 'modifica impostazioni ditta')"
        End If

        Dim StrMeseTrim As String
        ' Monthly mode limits the period list to rows of mesi whose Tipo is neither T nor G and
        ' sets PercInteressi to 0. Quarterly mode excludes M and G instead and sets it to 1.
        If db.RicTabN("ANNI", "IvaTrimestrale", "ANNO", AnnoX.Value) = False Then
            PercInteressi.Value = 0
            MeseTrim.zRecordSource = "Select * from mesi where (Tipo <> 'T') AND (Tipo <> 'G') "
            MeseTrim.McRefresh()

            ' Proposes the period after the MESETRIM that UltimoValore returns for this year. For
            ' example "05" gives "06", an empty result gives "01", and "12" gives "Z", the
            ' year-totals period. Any other value is proposed unchanged.
            StrMeseTrim = db.UltimoValore("LiqIva", "MESETRIM", "ANNO", AnnoX.Value)
            Select Case StrMeseTrim
                Case ""
                    StrMeseTrim = "01"
                Case "01"
                    StrMeseTrim = "02"
                Case "02"
                    StrMeseTrim = "03"
                Case "03"
                    StrMeseTrim = "04"
                Case "04"
                    StrMeseTrim = "05"
                Case "05"
                    StrMeseTrim = "06"
                Case "06"
                    StrMeseTrim = "07"
                Case "07"
                    StrMeseTrim = "08"
                Case "08"
                    StrMeseTrim = "09"
                Case "09"
                    StrMeseTrim = "10"
                Case "10"
                    StrMeseTrim = "11"
                Case "11"
                    StrMeseTrim = "12"

                Case "12"
                    StrMeseTrim = "Z"
            End Select

        Else
            PercInteressi.Value = 1
            MeseTrim.zRecordSource = "Select * from mesi where (Tipo <> 'M') AND (Tipo <> 'G') "
            StrMeseTrim = db.UltimoValore("LiqIva", "MESETRIM", "ANNO", AnnoX.Value)

            MeseTrim.McRefresh()
            ' The quarterly chain works the same way: empty gives T1, and each quarter steps to
            ' the next up to T4, which gives "Z".
            Select Case StrMeseTrim
                Case ""
                    StrMeseTrim = "T1"
                Case "T1"
                    StrMeseTrim = "T2"
                Case "T2"
                    StrMeseTrim = "T3"
                Case "T3"
                    StrMeseTrim = "T4"
                Case "T4"
                    StrMeseTrim = "Z"
            End Select
        End If
        MeseTrim.Value = StrMeseTrim

    End Sub


    Private Sub MeseTrim_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MeseTrim.GotFocus
        StPerAccontoIva.Value = False
    End Sub

    ''' <summary>
    ''' Rebuilds the whole wizard for the chosen period. It sets mode controls, checks whether the
    ''' period is already printed, refills TmpStUnico, computes first pages and rebinds both grids.
    ''' </summary>
    Private Sub MeseTrim_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles MeseTrim.Trovato

        Cursor = Cursors.WaitCursor

        ' @@@ 07/11/2016
        StPerAccontoIva.Enabled = False
        ' The advance-payment option can be enabled only for the last period of the year, "12" or
        ' "T4".
        If MeseTrim.Value = "T4" OrElse MeseTrim.Value = "12" Then
            StPerAccontoIva.Enabled = True ' 04/05/2020
        End If

        DescrMeseTrim = db.RicTabN("mesi", "descrizione", "cod", MeseTrim.Value)

        ' In "Z" mode only totals are printed, so the amounts and accounts frames are hidden, the
        ' first page is fixed at 1, and NonCreoRegCont is hidden.
        If MeseTrim.Value = "Z" Then ' se Z solo totali , cambiare grafica 22/01/2020
            NPrimaPag.Value = 1
            FrameAltriImporti.Visible = False
            FrameConti.Visible = False
            NPrimaPag.Enabled = False
            PercInteressi.Enabled = False

            ' 13/01/2020
            SoloTotali.Value = True ' 01 11 2017
            NonCreoRegCont.Visible = False

            LabelTotaliAnno.Visible = True ' 22/01/2020
            Conferma.Text = "Conferma stampa totali anno"


        Else
            PEliminaLiquidazionePeriodo.Text = "Elimina stampa definitiva del periodo " & DescrMeseTrim

            NPrimaPag.Value = 1
            FrameAltriImporti.Visible = True
            FrameConti.Visible = True
            NPrimaPag.Enabled = True
            PercInteressi.Enabled = True

            SoloTotali.Value = False ' 01 11 2017
            NonCreoRegCont.Visible = True

            LabelTotaliAnno.Visible = False ' 22/01/2020
            Conferma.Text = "Conferma stampa registri iva"

        End If


        GiaStampato = False
        Da_Aa_Mese(MeseTrim.Value, DaMese, AaMese)
        ' A LiqIva row for this period and year means a definitive print already exists. In that
        ' case the user is warned, deletion is enabled, and GiaStampato is later passed to
        ' AggiungeImportiVariSuTmpStUnico.
        If db.Esiste("LiqIva", "mesetrim", MeseTrim.Value, "anno", AnnoX.Value) Then
            MsgBox("La stampa registri iva del periodo " + MeseTrim.Value + " " + DescrMeseTrim + " è già stata effettuata in definitiva." + vbCrLf + vbCrLf + _
                   "E'possibile ristampare e riconfermare in definitiva." + vbCrLf + vbCrLf + _
                   "- Attenzione: se sono stati già stampati in definiiva i registri di periodi successivi al periodo " + _
                              MeseTrim.Value + " " + DescrMeseTrim _
                     + " potebbe essere necessario ripetere le stampe in definitiva dei periodi successivi" + vbCrLf + _
                    "- l'eventuale credito precedente ed altri importi da sommare o dedurre dal versamento potrebbero essere da forzare" + vbCrLf + _
                   "- il numero prima pagina deve essere forzato", MsgBoxStyle.Information, Me.Text)
            GiaStampato = True
            PEliminaLiquidazionePeriodo.Enabled = True
        Else
            GiaStampato = False
            PEliminaLiquidazionePeriodo.Enabled = False
        End If

        If True Then
            ' TmpStUnico is emptied and refilled with one row for each register whose tipo is not
            ' '99'. AltriImporti starts False, and PiuMeno comes from the register type through a
            ' LEFT JOIN, so a register with no matching type still gets a row with a null PiuMeno.
            db.Execute("Truncate Table TmpStUnico", True)
            Dim StrSql As String
            StrSql = "INSERT INTO TmpStUnico ( Riva, Descrizione, AltriImporti, PiuMeno ) "
            StrSql += " SELECT RegistriIva.Cod, RegistriIva.Descrizione, False AS Espr1, TipiRegistriIva.PiuMeno "
            StrSql += " FROM RegistriIva LEFT JOIN TipiRegistriIva ON RegistriIva.Tipo = TipiRegistriIva.Cod "
            StrSql += " where tipo<>'99'"
            db.Execute(StrSql, True)
            Dim RsStUnico As New Recordset
            RsStUnico.Open(db, "select * from TmpStUnico where 1=1 order by riva")
            ' First pass: SettaDaNprotAaNprot fills each row's protocol range, and the loop stops
            ' when NoMatch is reached.
            While Not RsStUnico.NoMatch
                SettaDaNprotAaNprot(RsStUnico)
                RsStUnico.MoveNext()
            End While
            RsStUnico.Dispose()


            ' The recordset is reopened because the first pass disposed it and left it at the end.
            RsStUnico.Open(db, "select * from TmpStUnico order by riva")
            ' For each register, DaPag is one past the UltPag of the latest earlier period in
            ' UltPagRiva. For example, an UltPag of 12 stored for "04" gives DaPag 13 when
            ' printing "05"; with no earlier period DaPag is 1. "Z" skips this step.
            If MeseTrim.Value <> "Z" Then

                Dim RsUltPagRiv As New Recordset

                While Not RsStUnico.NoMatch
                    RsUltPagRiv.Open(db, "select * from UltPagRiva where " _
                                     + Ge.Cw("anno", "=", AnnoX.Value) + " and " _
                                     + Ge.Cw("Riva", "=", RsStUnico!Riva.Value) + " and " _
                                     + Ge.Cw("MeseTrim", "<", MeseTrim.Value) + " order by mesetrim desc")
                    If Not RsUltPagRiv.NoMatch Then
                        RsStUnico!DaPag.Value = RsUltPagRiv!UltPag.Value + 1
                    Else
                        RsStUnico!DaPag.Value = 1
                    End If
                    RsStUnico.Update()
                    RsUltPagRiv.Dispose()

                    RsStUnico.MoveNext()
                End While
            End If

            ' The first page of the shared numbering is one past the UltPag of the latest earlier
            ' LiqIva row with Riva "Z10", or 1 if there is none.
            DaPagLiq.Value = 1
            Dim RsLiqIva As New Recordset
            RsLiqIva.Open(db, "select * from LiqIva where " _
                             + Ge.Cw("anno", "=", AnnoX.Value) + " and " _
                             + Ge.Cw("Riva", "=", "Z10") + " and " _
                             + Ge.Cw("MeseTrim", "<", MeseTrim.Value) + " order by mesetrim desc")
            If Not RsLiqIva.NoMatch Then
                DaPagLiq.Value = RsLiqIva!ultpag.Value + 1
            End If

            RsLiqIva.Dispose()

            ' This runs before the grids are bound, so whatever it writes to TmpStUnico is shown
            ' by them.
            AggiungeImportiVariSuTmpStUnico(RsStUnico, GiaStampato)

            RsStUnico.Dispose()

            VerificaSeCiSonoFattureEPConDataIncasso()

            ' The register grid shows the DaPag column only when each register has its own page
            ' numbering.
            If Not RivaSingoli.Checked Then
                GrigliaRiva.ZRecordSource = "select riva as Registro,descrizione, danprot as [da_N_prot], daest as est, aanprot as [a_N_prot],aaest As est_, id from TmpStUnico where " + Ge.Cw("AltriImporti", "=", False)
            Else

                GrigliaRiva.ZRecordSource = "select riva as Registro,descrizione, danprot as [da_N_prot], daest as est, aanprot as [a_N_prot],aaest As est_,DaPag, id from TmpStUnico where " + Ge.Cw("AltriImporti", "=", False)

            End If
            GrigliaRiva.ZOrderBy = "registro"
            GrigliaRiva.zNomeCampoIngresso = "registro"
            GrigliaRiva.Db = db
            GrigliaRiva.McRefresh1(False)
            FrameForzaturaProt.Visible = False

            ' The second grid lists only rows with AltriImporti True, which are the amounts to add
            ' to or subtract from the payment.
            GrigliaAltriImporti.ZRecordSource = "select riva as cod ,descrizione,importo, aumdim as ad,id from TmpStUnico where " + Ge.Cw("AltriImporti", "=", True)
            GrigliaAltriImporti.ZOrderBy = "cod"
            GrigliaAltriImporti.zNomeCampoIngresso = "cod"
            GrigliaAltriImporti.Db = db
            GrigliaAltriImporti.McRefresh1(False)
            FrameForzImporti.Visible = False

            VentilFinoADt.Value = SettaDataRegistrazione()


            ' perc pro rata letto in anni

            PercProRata.Value = db.RicTabN("ANNI", "PercProrata", "ANNO", AnnoX.Value)
            ProRata.Value = db.RicTabN("ANNI", "Prorata", "ANNO", AnnoX.Value)

            ' After any rebuild the wizard goes back to page 0, so the user reviews the new values
            ' from the start.
            Wizard1.ActivatePage(0)
            Cursor = Cursors.Default
        End If

    End Sub


    ''' <summary>
    ''' Ticking the advance-payment option re-runs the whole period rebuild; unticking does nothing.
    ''' The option is cleared again when the period field gets focus or a new year is chosen.
    ''' </summary>
    Private Sub StPerAccontoIva_zChange(ByVal Valore As Object, ByVal ValorePrec As Object) Handles StPerAccontoIva.zChange

        ' @@@ 07/11/2016 sotto
        ' 03/07/2018 sotto
        If Valore = True Then

            MeseTrim_Trovato(0, vbNullString, vbNullString)

        End If

    End Sub

End Class
