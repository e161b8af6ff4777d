' Builds two cost-centre reports for the chosen cost-centre, date and product ranges, optionally
' limited to one account: invoice lines grouped by document type, and accounting entries grouped
' by register. The load handler opens the shared database, reads decimal settings, fills default
' ranges and checks licences. Each confirm handler empties a temporary table and opens an empty
' recordset on it. It passes that recordset to a reader method that fills the table one cost
' centre at a time, then shows the table in a grid window. For each cost centre that has
' movements, the readers write one header row through intesta, then a heading row, detail rows and
' a totals row for each group.
Imports System.Collections.Generic
Imports Extensions
Imports Utility
Public Class MovimentiPerCommessa
    Private Shared mylogger As Logger = LOGGERINIT.myLogger
    Const Tabe = "Articoli"
    ''' <summary>
    ''' The connection is opened in the load handler and closed when the form closes; every query,
    ''' lookup and temporary-table write in the form goes through db.
    ''' </summary>
    Dim EN As New MdbSQL.Mengine
    Dim db As New MdbSQL.Mdb
    Dim Ge As New GeneralCls.GeneralCls
    ''' <summary>
    ''' Decimal places for the quantity and price columns, read once on load and applied to the
    ''' product grid's columns.
    ''' </summary>
    Dim DecP, DecQ As Integer


    ''' <summary>
    ''' Opens the database before anything else, because the lookups that fill the default ranges
    ''' and the licence checks below need it.
    ''' </summary>
    Private Sub MovimentiPerCommessa_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        McHelp1.zCaption = "clicca qui per istruzioni su " & Me.Text
        db.Open(EN, DbDitta.StrConn, Start, Me, Nothing, False, False)
        Ge.SettaDbSuTuttiGliRt(Me, db)

        ' If the setting comes back empty, Val returns 0, so the grid column shows no decimals.
        DecQ = CInt(Val(Ge.ReadINIfile(db, "ImpostazioniVarie", "DecQ", "")))
        DecP = CInt(Val(Ge.ReadINIfile(db, "ImpostazioniVarie", "DecP", "")))

        ' The default period runs from Dt010180 to the last dt value found in articoli.
        DaData.Value = Ge.Dt010180
        AaData.Value = db.UltimoValore("articoli", "dt", Nothing, False)

        ' Clicking the two buttons in code reuses their handlers, so the form opens with the full
        ' cost-centre and product ranges.
        pTuttiCdC.PerformClick()
        pTutti.PerformClick()
        CFP.Value = "C"
        InfoLicN1.Visible = False
        ' With none of the licence levels 100, 110 or 120, the generic licence notice is shown.
        ' Otherwise, without level 9, a notice about the optional cost-centre licence is shown
        ' instead.
        If Not Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.livello100) _
            And Not Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.livello110) _
            And Not Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.livello120) Then
            VisualizzInfoLicSeNonCeNessunaLicenza(InfoLicN1)
        Else
            If Not Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.livello9) Then
                InfoLicN1.zText = "Per utilizzare i Centri di Costo occorre"
                InfoLicN1.zText &= vbCrLf & "la licenza opzionale 'A9 Centri di Costo'"
                InfoLicN1.Visible = True
            End If
        End If
    End Sub

    Private Sub MovimentiPerCommessa_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        db.mClose()
    End Sub
    ''' <summary>
    ''' Sets the range from the first to the last code in the cdc table, so every cost centre is
    ''' selected.
    ''' </summary>
    Private Sub pTuttiCdC_Click(sender As Object, e As System.EventArgs) Handles pTuttiCdC.Click
        DaCdC.Value = db.PrimoValore("cdc", "Cod")
        AaCdC.Value = db.UltimoValore("cdc", "Cod", New Object() {}, False)
    End Sub

    ''' <summary>
    ''' An empty lower bound with the last code as upper bound selects all products. An empty upper
    ''' bound instead means an exact match on DaProdotto in the reader.
    ''' </summary>
    Private Sub pTutti_Click(sender As System.Object, e As System.EventArgs) Handles pTutti.Click
        DaProdotto.Value = ""
        AaProdotto.Value = db.UltimoValore("CodiciRiga", "Cod", New Object() {}, False)
    End Sub


    ''' <summary>
    ''' Passes the chosen CFP value and the SoloConto control to CFPTrovato when the lookup finds a
    ''' match.
    ''' </summary>
    Private Sub CFP_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles CFP.Trovato
        CFPTrovato(CFP.Value, SoloConto, True)
    End Sub

    ''' <summary>
    ''' Without licence level 9, counts FATTURE_R rows that have a cost centre. For example, 22 or
    ''' more stops the report, 11 to 19 only warns, and 20 or 21 continues with no message.
    ''' </summary>
    Private Sub pConfermaMag_Click(sender As System.Object, e As System.EventArgs) Handles pConfermaMag.Click
        If Not Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.livello9) Then
            InfoLicN1.zText = "Per utilizzare i Centri di Costo occorre"
            InfoLicN1.zText &= vbCrLf & "la licenza opzionale 'A9 Centri di Costo'"
            InfoLicN1.Visible = True

            Dim Ses As Long = 0
            Dim sel As String = "SELECT COUNT (CdC) AS NCDC FROM FATTURE_R WHERE CDC<>'' "
            Dim Cur As New MdbSQL.Recordset
            Cur.Open(db, sel, , , , , , , 30)
            Ses = Cur.Field("NCDC").Value
            Cur.Dispose()
            If Ses > 21 Then
                MsgBox("E'stato raggiunto il numero massimo di operazioni collegate ai CentriDiCosto che si possono inserire in prova senza la licenza licenza opzionale 'A9 Centri di Costo'", MsgBoxStyle.Information)
                Exit Sub
            Else
                If (Ses > 10 And Ses < 20) Then
                    MsgBox("Si segnala che il programma in prova, senza la licenza licenza opzionale 'A9 Centri di Costo', consente massimo 20 operazioni relative ai Centri di Costo", MsgBoxStyle.Information)

                End If
            End If
        End If
        Dim St = New MpuRe2.Mpu
        Me.Cursor = Cursors.WaitCursor

        ' '---------------------------------------------------
        Dim RsTmpGrMovimentiPerProdottoNoCS As New MdbSQL.Recordset
        ' The table is emptied first, so the grid shows only the rows written by this run.
        db.Execute("Truncate Table TmpGrMovimentiPerProdotto", True)
        ' The 1=0 condition returns no rows; the recordset only serves to add new rows through
        ' AddNew and Update.
        RsTmpGrMovimentiPerProdottoNoCS.Open(db, "select * from TmpGrMovimentiPerProdotto where 1=0", False, "", Nothing, False, False, Nothing, 30)
        LeggeMovimentiDaRegFatture(RsTmpGrMovimentiPerProdottoNoCS, St)
        RsTmpGrMovimentiPerProdottoNoCS.Dispose()
        ' '---------------------------------------------------

        Me.Cursor = Cursors.Default

        Dim stmp As String = ""
        ' An empty upper bound means a single product, so the title also shows that product's
        ' description looked up in codiciriga.
        If AaProdotto.Value = "" Then
            stmp = Me.Text & " " & DaProdotto.Value & " " & db.RicTabN("codiciriga", "descrizione", "cod", DaProdotto.Value)
        Else
            stmp = Me.Text & " da " & DaProdotto.Value & " a " & AaProdotto.Value
        End If
        stmp &= vbCrLf
        ' Only the date part of AaData goes into the title.
        stmp &= "  periodo " & DaData.Value & " - " & AaData.Value.DATE


        ApreVisGriglia(stmp)
        VisGriglia.GrigliaMov.Db = db
        VisGriglia.TabellaPerAprireConDoppioClick.Text = "TmpGrMovimentiPerProdotto"



        ' Cfp and Conto are concatenated into a single CliFor column. The nreg, id and aspriga
        ' columns are also selected.
        VisGriglia.GrigliaMov.ZRecordSource = "Select CdC,DescrCdC,Tipo,DescrTipo,CS,Cfp+Conto as CliFor,NProt,Dt as Data,CodiceRiga,Descrizione,Quantita,Prezzo,Sconti,Importo,nreg,id,aspriga from TmpGrMovimentiPerProdotto"
        VisGriglia.GrigliaMov.zValoreIniziale = Nothing


       
        ' Quantity and price columns are formatted with the decimals read at load time.
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Quantita", DecQ))
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Prezzo", DecP))


        VisGriglia.GrigliaMov.McRefresh1(False)
        VisGriglia.GrigliaMov.Visible = True
    End Sub

    ''' <summary>
    ''' First collects the matching cost-centre codes, then queries Q_MovimentiPerProdotto once per
    ''' code. Rows are written to the recordset passed in. Rows come sorted by document type, so
    ''' each change of type closes one group and opens the next.
    ''' </summary>
    Sub LeggeMovimentiDaRegFatture(RsTmpGrMovimentiPerProdottoNoCS As MdbSQL.Recordset, StX As MpuRe2.Mpu)
        Dim ElencoConti As New List(Of String)

        Dim Qta As Decimal = 0
        Dim Imp As Decimal = 0
        Dim sql = ""


        sql = "select * from cdc where 1=1"
        ' With an account given, only cost centres linked to that CFP type and account are
        ' included.
        If SoloConto.Value <> "" Then
            sql &= " and " & Ge.Cw("cfp", "= ", CFP.Value) & " And " & Ge.Cw("conto", "=", SoloConto.Value)
        End If

        ' An empty upper bound means only the cost centre equal to DaCdC.
        If AaCdC.Value = "" Then
            sql &= " And " & Ge.Cw("Cod", "=", DaCdC.Value)
        Else
            sql &= " And " & Ge.Cw("Cod", ">=", DaCdC.Value) _
                & " And " & Ge.Cw("Cod", "<=", AaCdC.Value)
        End If


        Dim Cur As New MdbSQL.Recordset
        ' The codes are copied into a list and the cursor is closed before the per-code queries
        ' are opened.
        Cur.Open(db, sql, , , , , True, , 30)
        Do While Not Cur.NoMatch
            ElencoConti.Add(Cur.Field("Cod").Value)
            Cur.MoveNext()
        Loop
        Cur.Dispose()

        ' If no cost centre matches, nothing is written and the grid shows an empty table.
        If ElencoConti.Any Then
            For Each cod As String In ElencoConti
                ' Ensures the cost-centre header row is written once, and only when that cost
                ' centre has at least one movement.
                Dim CiSonoMovimenti As Boolean = False
                sql = "select * from Q_MovimentiPerProdotto where 1=1 " _
                   & " And " & Ge.Cw("CdC", "=", cod)
                If SoloTipoDocX.Value <> "" Then
                    sql &= " and " & Ge.Cw("TipoDoc", "=", SoloTipoDocX.Value)
                End If
                sql &= " and " & Ge.Cw("dt", ">=", DaData.Value)
                sql &= " and " & Ge.Cw("dt", "<=", AaData.Value)
                ' Same rule as for cost centres: an empty upper product bound means an exact match
                ' on DaProdotto.
                If AaProdotto.Value = "" Then
                    sql &= " And " & Ge.Cw("CodiceRiga", "=", DaProdotto.Value)
                Else
                    sql &= " And " & Ge.Cw("CodiceRiga", ">=", DaProdotto.Value) _
                        & " And " & Ge.Cw("CodiceRiga", "<=", AaProdotto.Value)
                End If

                ' The group-break logic below depends on this order. Without it, one document type
                ' could produce several heading and totals rows.
                sql &= " order by tipodoc,nprot"


                Dim Rs As New MdbSQL.Recordset
                Rs.Open(db, sql, , , , , True, , 30)

                ' Running totals restart for each cost centre.
                Qta = 0
                Imp = 0

                Dim UltTipoDoc As String = ""
                Dim UtlDescrTipoDoc As String = ""

                Do While Not Rs.NoMatch

                    If Not CiSonoMovimenti Then
                        intesta(RsTmpGrMovimentiPerProdottoNoCS, Rs)
                        CiSonoMovimenti = True
                    End If

                    ' On a change of type, writes the totals for the previous group (if any) and
                    ' then a heading row. For example, types FA, FA, NC give: heading FA, two
                    ' details, totals FA, heading NC, one detail, and totals NC after the loop.
                    If UltTipoDoc <> Rs.Field("tipodoc").Value Then
                        If UltTipoDoc <> "" Then
                            RsTmpGrMovimentiPerProdottoNoCS.AddNew()
                            RsTmpGrMovimentiPerProdottoNoCS.Field("DescrTipo").Value = "totali " & UtlDescrTipoDoc
                            RsTmpGrMovimentiPerProdottoNoCS.Field("Quantita").Value = Qta
                            RsTmpGrMovimentiPerProdottoNoCS.Field("Importo").Value = Imp
                            RsTmpGrMovimentiPerProdottoNoCS.Update()

                        End If
                        RsTmpGrMovimentiPerProdottoNoCS.AddNew()
                        RsTmpGrMovimentiPerProdottoNoCS.Field("Tipo").Value = Rs.Field("tipodoc").Value
                        RsTmpGrMovimentiPerProdottoNoCS.Field("DescrTipo").Value = Rs.Field("DescrTipoDoc").Value
                        RsTmpGrMovimentiPerProdottoNoCS.Field("CS").Value = Rs.Field("CS").Value
                        RsTmpGrMovimentiPerProdottoNoCS.Update()
                        Qta = 0
                        Imp = 0
                    End If
                    ' Saved after the break check, so a totals row always carries the description
                    ' of the group it closes.
                    UltTipoDoc = Rs.Field("tipodoc").Value
                    UtlDescrTipoDoc = Rs.Field("DescrTipoDoc").Value

                    Qta += Rs.Field("Quantita").Value
                    Imp += Rs.Field("Importo").Value

                    RsTmpGrMovimentiPerProdottoNoCS.AddNew()
                    ' The protocol number and its est suffix are joined into one text field.
                    RsTmpGrMovimentiPerProdottoNoCS.Field("NProt").Value = Rs.Field("NProt").Value.ToString + Rs.Field("est").Value
                    RsTmpGrMovimentiPerProdottoNoCS.Field("dt").Value = Rs.Field("Dt").Value.date()
                    RsTmpGrMovimentiPerProdottoNoCS.Field("CodiceRiga").Value = Rs.Field("CodiceRiga").Value
                    RsTmpGrMovimentiPerProdottoNoCS.Field("Descrizione").Value = Rs.Field("Descrizione").Value
                    RsTmpGrMovimentiPerProdottoNoCS.Field("Cfp").Value = Rs.Field("Cfp").Value
                    RsTmpGrMovimentiPerProdottoNoCS.Field("Conto").Value = Rs.Field("Conto").Value
                    RsTmpGrMovimentiPerProdottoNoCS.Field("Quantita").Value = Rs.Field("Quantita").Value
                    RsTmpGrMovimentiPerProdottoNoCS.Field("Prezzo").Value = Rs.Field("Prezzo").Value
                    ' The discount text from StringaSconti is cut to its first 10 characters.
                    RsTmpGrMovimentiPerProdottoNoCS.Field("sconti").Value = Mid(StringaSconti(Rs, db), 1, 10)
                    RsTmpGrMovimentiPerProdottoNoCS.Field("Importo").Value = Rs.Field("Importo").Value
                    RsTmpGrMovimentiPerProdottoNoCS.Update()

                    Rs.MoveNext()
                Loop
                Rs.Dispose()

                ' Writes the totals of the last group, which the loop cannot close because no
                ' further type change occurs.
                If UltTipoDoc <> "" Then
                    RsTmpGrMovimentiPerProdottoNoCS.AddNew()
                    RsTmpGrMovimentiPerProdottoNoCS.Field("DescrTipo").Value = "totali " & UtlDescrTipoDoc
                    RsTmpGrMovimentiPerProdottoNoCS.Field("Quantita").Value = Qta
                    RsTmpGrMovimentiPerProdottoNoCS.Field("Importo").Value = Imp
                    RsTmpGrMovimentiPerProdottoNoCS.Update()
                    Qta = 0
                    Imp = 0

                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Same trial check as for the product report, but counts MOVIMENTI rows with a cost centre.
    ''' For example, 22 or more stops the report and 11 to 19 only warns.
    ''' </summary>
    Private Sub pConfermaCont_Click(sender As Object, e As System.EventArgs) Handles pConfermaCont.Click
        If Not Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.livello9) Then
            InfoLicN1.zText = "Per utilizzare i Centri di Costo occorre"
            InfoLicN1.zText &= vbCrLf & "la licenza opzionale 'A9 Centri di Costo'"
            InfoLicN1.Visible = True

            Dim Ses As Long = 0
            Dim sel As String = "SELECT COUNT (CdC) AS NCDC FROM MOVIMENTI WHERE CDC<>'' "
            Dim Cur As New MdbSQL.Recordset
            Cur.Open(db, sel, , , , , , , 30)
            Ses = Cur.Field("NCDC").Value
            Cur.Dispose()
            If Ses > 21 Then
                MsgBox("E'stato raggiunto il numero massimo di operazioni collegate ai CentriDiCosto che si possono inserire in prova senza la licenza licenza opzionale 'A9 Centri di Costo'", MsgBoxStyle.Information)
                Exit Sub
            Else
                If (Ses > 10 And Ses < 20) Then
                    MsgBox("Si segnala che il programma in prova, senza la licenza licenza opzionale 'A9 Centri di Costo', consente massimo 20 operazioni relative ai Centri di Costo", MsgBoxStyle.Information)
                End If
            End If
        End If

        Dim St = New MpuRe2.Mpu
        Me.Cursor = Cursors.WaitCursor

        ' '---------------------------------------------------
        Dim TmpGrMovimentiContCdC As New MdbSQL.Recordset
        ' The table is emptied so the grid shows only this run's rows. The 1=0 recordset is opened
        ' empty and used only to append rows.
        db.Execute("Truncate Table TmpGrMovimentiContCdC", True)
        TmpGrMovimentiContCdC.Open(db, "select * from TmpGrMovimentiContCdC where 1=0", False, "", Nothing, False, False, Nothing, 30)
        LeggeMovimentiContCdC(TmpGrMovimentiContCdC, St)
        TmpGrMovimentiContCdC.Dispose()
        ' '---------------------------------------------------

        Me.Cursor = Cursors.Default

        Dim stmp As String = ""
        If AaProdotto.Value = "" Then
            stmp = Me.Text & " " & DaProdotto.Value & " " & db.RicTabN("codiciriga", "descrizione", "cod", DaProdotto.Value)
        Else
            stmp = Me.Text & " da " & DaProdotto.Value & " a " & AaProdotto.Value
        End If
        stmp &= vbCrLf
        stmp &= "  periodo " & DaData.Value & " - " & AaData.Value.DATE


        ApreVisGriglia(stmp)
        VisGriglia.GrigliaMov.Db = db
        VisGriglia.TabellaPerAprireConDoppioClick.Text = "TmpGrMovimentiContCdC"



        ' DescrConto is shown as Conto, and the debit and credit amounts as Dare and Avere.
        VisGriglia.GrigliaMov.ZRecordSource = "Select CdC,DescrCdc, Riva,DescrRiva,Dt as Data, NProt,CauDescr, DescrConto as Conto,ImpoDare as Dare,ImpoAvere as Avere,DescrControp as Contropartita,Nreg,Id,AspRiga from TmpGrMovimentiContCdC "
        VisGriglia.GrigliaMov.zValoreIniziale = Nothing



        VisGriglia.GrigliaMov.McRefresh1(False)
        VisGriglia.GrigliaMov.Visible = True
    End Sub


    ''' <summary>
    ''' Follows the same pattern as the product reader, on Q_MovimentiContCdC. Entries are grouped
    ''' by register, and each group's totals hold debit and credit separately.
    ''' </summary>
    Sub LeggeMovimentiContCdC(TmpGrMovimentiContCdC As MdbSQL.Recordset, StX As MpuRe2.Mpu)
        Dim sql = ""
        Dim ClientiFornitori As New MdbSQL.Recordset
        Dim ElencoCliFor As New List(Of String)

        ' The cost-centre filter is built exactly as in the product reader, including the account
        ' restriction and the single-code case.
        sql = "select * from cdc where 1=1"
        If SoloConto.Value <> "" Then
            sql &= " and " & Ge.Cw("cfp", "= ", CFP.Value) & " And " & Ge.Cw("conto", "=", SoloConto.Value)
        End If

        If AaCdC.Value = "" Then
            sql &= " And " & Ge.Cw("Cod", "=", DaCdC.Value)
        Else
            sql &= " And " & Ge.Cw("Cod", ">=", DaCdC.Value) _
                & " And " & Ge.Cw("Cod", "<=", AaCdC.Value)
        End If

        ClientiFornitori.Open(db, sql, , , , , True, , 30)
        Do While Not ClientiFornitori.NoMatch
            ElencoCliFor.Add(ClientiFornitori.Field("Cod").Value)
            ClientiFornitori.MoveNext()
        Loop
        ClientiFornitori.Dispose()

        If ElencoCliFor.Any Then
            For Each cod As String In ElencoCliFor
                Dim CiSonoMovimenti As Boolean = False
                sql = "select * from Q_MovimentiContCdC where 1=1"
                sql &= " and " & Ge.Cw("CdC", "=", cod)
                sql &= " and " & Ge.Cw("dt", ">=", DaData.Value)
                sql &= " and " & Ge.Cw("dt", "<=", AaData.Value)
                ' With either option checked, only entries with a non-zero debit, or a non-zero
                ' credit, are read.
                If OptSoloDare.Checked Then
                    sql &= " and " & Ge.Cw("impodare", "<>", 0)
                End If
                If OptSoloAvere.Checked Then
                    sql &= " and " & Ge.Cw("impoavere", "<>", 0)
                End If
                ' Sorting by register keeps each group together; est orders entries that share a
                ' protocol number.
                sql &= " order by riva,nprot,est"

                Dim Rs As New MdbSQL.Recordset
                Rs.Open(db, sql, , , , , True, , 30)
                Dim ImpoDare As Decimal = 0
                Dim ImpoAvere As Decimal = 0

                Dim UltRiva As String = ""
                Dim RivaAttuale As String

                Dim UtlDescrRiva As String = ""

                Dim DescrRivaAttuale As String = ""
                Do While Not Rs.NoMatch
                    If Not CiSonoMovimenti Then
                        intesta(TmpGrMovimentiContCdC, Rs)
                        CiSonoMovimenti = True
                    End If

                    ' An empty register becomes NI. Without this, entries with no register would
                    ' compare equal to the empty starting value and get no heading or totals row.
                    If Rs.Field("Riva").Value <> "" Then
                        RivaAttuale = Rs.Field("Riva").Value
                        DescrRivaAttuale = Rs.Field("Descrriva").Value
                    Else
                        RivaAttuale = "NI"
                        DescrRivaAttuale = "non iva"
                    End If

                    If UltRiva <> RivaAttuale Then
                        If UltRiva <> "" Then
                            TmpGrMovimentiContCdC.AddNew()
                            TmpGrMovimentiContCdC.Field("DescrConto").Value = "totali " & UtlDescrRiva
                            TmpGrMovimentiContCdC.Field("ImpoDare").Value = ImpoDare
                            TmpGrMovimentiContCdC.Field("ImpoAvere").Value = ImpoAvere
                            ' Totals rows get AspRiga 1 here, while intesta gives header rows 2.
                            ' Detail rows leave the field unset.
                            TmpGrMovimentiContCdC.Field("AspRiga").Value = 1
                            TmpGrMovimentiContCdC.Update()
                        End If
                        TmpGrMovimentiContCdC.AddNew()
                        TmpGrMovimentiContCdC.Field("Riva").Value = RivaAttuale
                        TmpGrMovimentiContCdC.Field("DescrRiva").Value = DescrRivaAttuale
                        TmpGrMovimentiContCdC.Update()
                        ImpoDare = 0
                        ImpoAvere = 0
                    End If
                    UltRiva = RivaAttuale
                    UtlDescrRiva = DescrRivaAttuale


                    ImpoDare += Rs.Field("Impodare").Value
                    ImpoAvere += Rs.Field("ImpoAvere").Value

                    TmpGrMovimentiContCdC.AddNew()
                    TmpGrMovimentiContCdC.Field("dt").Value = Rs.Field("Dt").Value.date
                    TmpGrMovimentiContCdC.Field("NProt").Value = Rs.Field("NProt").Value.ToString + Rs.Field("est").Value
                    ' Builds a multi-line text from the causal code and its description, then the
                    ' document number and date from N_e_DT_Doc3, then the entry description. Empty
                    ' parts are skipped.
                    Dim Art As String = Rs.Field("CausaleArt").Value & " " & db.RicTabN("CausaliArt", "Descrizione", "Cod", Rs.Field("CausaleArt").Value)
                    Dim DtN = N_e_DT_Doc3(Rs)
                    If DtN <> "" Then
                        Art &= vbCrLf & DtN
                    End If
                    If Rs.Field("Descrizione").Value <> "" Then
                        Art &= vbCrLf & Rs.Field("Descrizione").Value
                    End If
                    TmpGrMovimentiContCdC.Field("CauDescr").Value = Art

                    ' Account and counterpart columns each join the type, code and description
                    ' into one text.
                    TmpGrMovimentiContCdC.Field("DescrConto").Value = Rs.Field("Cfp").Value & Rs.Field("Conto").Value & " " & Rs.Field("DescrConto").Value
                    TmpGrMovimentiContCdC.Field("ImpoDare").Value = Rs.Field("ImpoDare").Value
                    TmpGrMovimentiContCdC.Field("ImpoAvere").Value = Rs.Field("ImpoAvere").Value
                    TmpGrMovimentiContCdC.Field("DescrControp").Value = Rs.Field("CfpControp").Value & Rs.Field("ContoControp").Value & " " & Rs.Field("DescrControp").Value
                    ' Nreg is filled from the entry's Articolo field.
                    TmpGrMovimentiContCdC.Field("Nreg").Value = Rs.Field("Articolo").Value
                    TmpGrMovimentiContCdC.Update()

                    Rs.MoveNext()

                Loop
                Rs.Dispose()

                ' Closes the last register group, since the loop ends without another change of
                ' register.
                If UltRiva <> "" Then
                    TmpGrMovimentiContCdC.AddNew()
                    TmpGrMovimentiContCdC.Field("DescrConto").Value = "totali " & UtlDescrRiva
                    TmpGrMovimentiContCdC.Field("ImpoDare").Value = ImpoDare
                    TmpGrMovimentiContCdC.Field("ImpoAvere").Value = ImpoAvere
                    TmpGrMovimentiContCdC.Field("AspRiga").Value = 1
                    TmpGrMovimentiContCdC.Update()
                End If
            Next


        End If
    End Sub

    ''' <summary>
    ''' Writes one header row for the movement's cost centre into whichever temporary table it is
    ''' given, so both readers use it. The description gets a second line with the linked account's
    ''' name from Anagrafiche when the cost centre has an account. The row is marked with AspRiga 2.
    ''' </summary>
    Private Sub intesta(RsTmpGrMovimentiPerProdottoNoCS As MdbSQL.Recordset, RsMovCommessa As MdbSQL.Recordset)


        RsTmpGrMovimentiPerProdottoNoCS.AddNew()
        RsTmpGrMovimentiPerProdottoNoCS.Field("CdC").Value = RsMovCommessa.Field("CdC").Value

        Dim StrCdC As String = db.RicTabN("CdC", "Descrizione", "Cod", RsMovCommessa.Field("CdC").Value)
        Dim Conto As String = db.RicTabN("CdC", "Conto", "Cod", RsMovCommessa.Field("CdC").Value)
        Dim CFP As String = db.RicTabN("CdC", "Cfp", "Cod", RsMovCommessa.Field("CdC").Value)
        If Conto <> "" Then
            StrCdC &= vbCrLf & db.RicTabN("Anagrafiche", "Descrizione1", "Cod", Conto, "Cfp", CFP)
        End If

        RsTmpGrMovimentiPerProdottoNoCS.Field("DescrCdC").Value = StrCdC
        RsTmpGrMovimentiPerProdottoNoCS.Field("AspRiga").Value = 2

        RsTmpGrMovimentiPerProdottoNoCS.Update()

    End Sub

    Private Sub InfoLicN1_Load(sender As System.Object, e As System.EventArgs) Handles InfoLicN1.Load

    End Sub
End Class
