' Lists or prints accounting registrations for one year and date range. In list mode, Visualizza
' fills the temporary table #TmpGrMovPerArticolo from Q_MovPerArticolo and shows it in VisGriglia.
' The two print handlers read Q_starticoli and Q_stmovimenti and print through MpuRe2.Mpu, one in
' a detailed layout and one in a compact layout. The option buttons choose the register filter,
' the protocol range and the sort order, and SettaDate and SettaNprotDaA refill the defaults
' whenever the year, mode or register changes. A definitive libro giornale print stores the last
' date, page and row in the anni table, and SettaDate reads them back so the next run continues
' the numbering; PAzzera resets the stored date and page.
Imports Extensions
Imports BrariZa
Imports MdbSQL
Imports Utility

Public Class StArticoli
    ''' <summary>
    ''' Table name used by SettaNprotDaA for the first and last NProt of an IVA register.
    ''' </summary>
    Const Tabe As String = "Articoli"
    Dim EN As New Mengine
    ''' <summary>
    ''' The connection opened in StArticoli_Load and closed in FormClosing. Every query, lookup and
    ''' update in the form goes through it, and the grid shares it so it can see the local temporary
    ''' table.
    ''' </summary>
    Dim db As New Mdb
    Dim Ge As New GeneralCls.GeneralCls
    Dim TaInte As New Recordset("TaInte")
    Dim TaRigheMov As New Recordset("TaRigheMov")

    Private Shared mylogger As Logger = LOGGERINIT.myLogger

    ''' <summary>
    ''' Startup order matters. The connection must be opened before Ge.SettaDbSuTuttiGliRt and
    ''' before any RicTabN lookup, and the year must be set before SettaDate derives the date range
    ''' from it.
    ''' </summary>
    Private Sub StArticoli_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        McHelp1.zCaption = "clicca qui per istruzioni su " & Text

        db.Open(EN, DbDitta.StrConn, Start, Me, Nothing, False, False)
        Ge.SettaDbSuTuttiGliRt(Me, db)
        ' The default year is the anno of the anni row whose predef is -1.
        AnnoX.Value = db.RicTabN("anni", "anno", {"predef", -1})
        ' Checking OptElenco fires OptElenco_CheckedChanged, which enables the list frame and
        ' calls SettaDate. The direct SettaDate call below still sets the dates when the check
        ' state did not actually change.
        OptElenco.Checked = True

        SettaDate()

        ' The flag for hiding protocols on non-IVA registrations in the libro giornale is restored
        ' from the INI section Varie. NoNprotNonIvaLibrogiorn_zLeave writes it back under the same
        ' key.
        NoNprotNonIvaLibrogiorn.Value = Val(Ge.ReadINIfile(db, "Varie", "NoNprotNonIvaLibrogiorn", ""))
    End Sub

    Private Sub StArticoli_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        db.mClose()
    End Sub

    ''' <summary>
    ''' Runs when a year is picked. It recomputes the date range and shows a notice when the year
    ''' has no articoli rows with a non-empty causaleart.
    ''' </summary>
    Private Sub AnnoX_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles AnnoX.Trovato
        SettaDate()
        Dim RsUl As New Recordset
        RsUl.Open(db, "SELECT Count(*) AS Espr1 FROM articoli where causaleart<>'' and " & Ge.Cw("anno", "=", AnnoX.Value))
        If RsUl(0).Value = 0 Then
            LabelNoReg.zText = "Non ci sono registrazioni inserite sull'anno " & AnnoX.Value.ToString
        Else
            LabelNoReg.zText = ""
        End If
        RsUl.Dispose()
        ' Forcing OptTutto clears the register, protocol and causale filters through the
        ' CheckedChanged handlers of the option buttons involved.
        OptTutto.Checked = True
    End Sub

    ''' <summary>
    ''' CheckedChanged fires on both checking and unchecking. SoloRiva and the protocol range are
    ''' therefore cleared on every transition, while the controls are enabled or disabled only for
    ''' the button being checked.
    ''' </summary>
    Private Sub OptTutto_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptTutto.CheckedChanged
        SoloRiva.Value = ""
        Azzera()
        If OptTutto.Checked Then
            SoloRiva.Enabled = False
            DaNProt.Enabled = False
            AaNProt.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' SettaNprotDaA runs here with SoloRiva already emptied, so it takes the non-IVA branch and
    ''' fills the protocol range from zArticoliNonIva.
    ''' </summary>
    Private Sub OptSoloNonIva_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptSoloNonIva.CheckedChanged
        SoloRiva.Value = ""
        Azzera()
        If OptSoloNonIva.Checked Then
            SoloRiva.Enabled = False
            DaNProt.Enabled = True
            AaNProt.Enabled = True
        End If
        SettaNprotDaA()
    End Sub

    ''' <summary>
    ''' No protocol range is filled yet. It is filled only after a register is chosen, through
    ''' SoloRiva_Trovato.
    ''' </summary>
    Private Sub OptSoloIva_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptSoloIva.CheckedChanged
        SoloRiva.Value = ""
        Azzera()
        If OptSoloIva.Checked Then
            SoloRiva.Enabled = True
            DaNProt.Enabled = True
            AaNProt.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Choosing a register recomputes the protocol lookup sources and the default Da/Aa range for
    ''' that register and the current year.
    ''' </summary>
    Private Sub SoloRiva_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles SoloRiva.Trovato
        SettaNprotDaA()
    End Sub

    ''' <summary>
    ''' Raising zInBianco on SoloRiva clears the protocol range and the causale filter, just as
    ''' switching between option buttons does.
    ''' </summary>
    Private Sub SoloRiva_zInBianco() Handles SoloRiva.zInBianco
        Azzera()
    End Sub

    ''' <summary>
    ''' The lookup sources are set to queries with 1=0. The protocol lookups then offer no rows
    ''' until SettaNprotDaA assigns a real source.
    ''' </summary>
    Private Sub Azzera()
        DaNProt.Value = ""
        AaNProt.Value = ""

        DaNProt.zRecordSource = "select * from zarticoliiva where 1=0"
        AaNProt.zRecordSource = "select * from zarticoliiva where 1=0"

        SoloCausaleArt.Value = ""

    End Sub

    ''' <summary>
    ''' Configures the two protocol lookups and their default values. With a register selected, they
    ''' search zarticoliiva and start from PrimoValore/UltimoValore of NProt in Articoli for that
    ''' year and register. Without one, they search zArticoliNonIva for the year with empty riva and
    ''' tipodoc.
    ''' </summary>
    Private Sub SettaNprotDaA()
        If SoloRiva.Value <> "" Then

            ' The lookup title appends the register's descrizione from registriiva.
            DaNProt.zTitolo = "Ricerca per N.protocollo del registro iva " + db.RicTabN("registriiva", "descrizione", {"cod", SoloRiva.Value})
            DaNProt.zRecordSource = "select * from zarticoliiva where " & Ge.Cw("riva", "=", SoloRiva.Value) & " and " & Ge.Cw("anno", "=", AnnoX.Value)

            AaNProt.zTitolo = "Ricerca per N.protocollo del registro iva " + db.RicTabN("registriiva", "descrizione", {"cod", SoloRiva.Value})
            AaNProt.zRecordSource = "select * from zarticoliiva where " & Ge.Cw("riva", "=", SoloRiva.Value) & " and " & Ge.Cw("anno", "=", AnnoX.Value)

            ' Da and Aa start from whatever PrimoValore and UltimoValore return for the same year
            ' and register keys. The default range therefore spans what those calls report, and
            ' the user can narrow it afterwards.
            DaNProt.Value = db.PrimoValore(Tabe, "NProt", {"Anno", AnnoX.Value, "Riva", SoloRiva.Value})
            AaNProt.Value = db.UltimoValore(Tabe, "NProt", {"Anno", AnnoX.Value, "Riva", SoloRiva.Value}, False)

        Else

            DaNProt.zTitolo = "Ricerca registrazioni non iva"
            ' SoloRiva.Value is empty in this branch, so the riva condition selects rows with an
            ' empty register.
            DaNProt.zRecordSource = "select * from zArticoliNonIva where " & Ge.Cw("riva", "=", SoloRiva.Value) & " and " & Ge.Cw("anno", "=", AnnoX.Value) & " and " & Ge.Cw("tipodoc", "=", "")

            AaNProt.zTitolo = "Ricerca registrazioni non iva"
            AaNProt.zRecordSource = "select * from zArticoliNonIva where " & Ge.Cw("riva", "=", SoloRiva.Value) & " and " & Ge.Cw("anno", "=", AnnoX.Value) & " and " & Ge.Cw("tipodoc", "=", "")

            ' The defaults use the same three keys as the lookup source above (Anno, Riva empty,
            ' TipoDoc empty), so the suggested range matches what the lookup can show.
            DaNProt.Value = db.PrimoValore("zArticoliNonIva", "NProt", {"Anno", AnnoX.Value, "Riva", SoloRiva.Value, "TipoDoc", ""})
            AaNProt.Value = db.UltimoValore("zArticoliNonIva", "NProt", {"Anno", AnnoX.Value, "Riva", SoloRiva.Value, "TipoDoc", ""}, False)

        End If
    End Sub

    ''' <summary>
    ''' List mode enables the filter frame and the grid button and hides the reset button. Because
    ''' OptLibro is unchecked, SettaDate puts the first page and first row back to 1.
    ''' </summary>
    Private Sub OptElenco_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptElenco.CheckedChanged
        If OptElenco.Checked Then
            FrameElenco.Enabled = True
            FrameLibro.Enabled = False
            PAzzera.Visible = False

            Visualizza.Enabled = True
            SettaDate()
        End If
    End Sub

    ''' <summary>
    ''' Libro mode disables list filters and the grid. It forces OptTutto and OptPerData, matching
    ''' the print handlers, which in this mode use only year and dates and sort by DT, nart.
    ''' OptLibro is already checked when SettaDate runs, so the continuation values are loaded.
    ''' </summary>
    Private Sub OptLibro_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptLibro.CheckedChanged

        If OptLibro.Checked Then
            FrameElenco.Enabled = False
            FrameLibro.Enabled = True
            PAzzera.Visible = True
            Visualizza.Enabled = False
            SettaDate()
            SoloRiva.Value = ""
            Azzera()
            OptTutto.Checked = True
            SoloRiva.Value = ""
            OptPerData.Checked = True
        End If
    End Sub


    ''' <summary>
    ''' Sets DaData/AaData through FunzioniComuni.SettaDalAl for the year, then resets first page
    ''' and row to 1. In libro mode it continues from the anni row instead. For example, ultpaglibro
    ''' 12, ultrigalibro 340 and ultdatalibro 31 March give page 13, row 341 and DaData 1 April.
    ''' </summary>
    Private Sub SettaDate()
        FunzioniComuni.SettaDalAl(DaData.Value, AaData.Value, AnnoX.Value, db)

        NPrimaPag.Value = 1
        NPrimaRiga.Value = 1
        If OptLibro.Checked Then
            NPrimaPag.Value = db.RicTabN("anni", "ultpaglibro", {"anno", AnnoX.Value}) + 1
            NPrimaRiga.Value = db.RicTabN("anni", "ultrigalibro", {"anno", AnnoX.Value}) + 1
            Dim Dt As Date = CDate(db.RicTabN("anni", "ultdatalibro", {"anno", AnnoX.Value}))
            ' Ge.Dt010180 is the value PAzzera writes as the stored last date. When it is found,
            ' DaData keeps the start date from SettaDalAl.
            If Dt <> Ge.Dt010180 Then
                DaData.Value = DateAdd("d", 1, Dt)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Rejects a start date outside the selected year and restores the previous value. In libro
    ''' mode the message says the journal is already printed for that year.
    ''' </summary>
    Private Sub DaData_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles DaData.zLeave
        If Year(DaData.Value) <> AnnoX.Value Then
            If Not OptLibro.Checked Then
                MsgBox("data non inclusa nell'anno " & AnnoX.Value.ToString, MsgBoxStyle.Information, Text)
            Else
                MsgBox("il libro giornale risulta già stampato per l'anno " & AnnoX.Value.ToString, MsgBoxStyle.Information, Text)
            End If
            DaData.Value = ValorePrec
        Else
            ' A start date on or before the stored last printed date only triggers a warning and
            ' is kept. This allows a definitive reprint, with the start page adjusted by hand. For
            ' example, a last date of 31 March and an entry of 15 March gives the warning and
            ' keeps 15 March.
            If OptLibro.Checked Then
                Dim Dt As Date = CDate(db.RicTabN("anni", "ultdatalibro", {"anno", AnnoX.Value}))
                If Dt <> Ge.Dt010180 Then
                    If DaData.Value <= Dt Then
                        MsgBox("da data " & Ge.DtToString(DaData.Value) & " già stampata in definitiva sul libro giornale" & vbLf &
                            "se sono state modificate registrazioni contabili è possibile ristampare in definitiva forzando il numero di pagina di partenza", MsgBoxStyle.Information, Text)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The end date must fall in the selected year; otherwise the previous value is restored.
    ''' </summary>
    Private Sub AaData_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles AaData.zLeave
        If Year(AaData.Value) <> AnnoX.Value Then
            MsgBox("data non inclusa nell'anno " & AnnoX.Value.ToString, MsgBoxStyle.Information, Text)
            AaData.Value = ValorePrec
        End If
    End Sub

    ''' <summary>
    ''' The confirmation defaults to No. On Yes, UltDataLibro is set to Ge.Dt010180 and UltPagLibro
    ''' to 0, so SettaDate then gives page 1 and the SettaDalAl start date. UltRigaLibro is not
    ''' changed here, so NPrimaRiga still continues from the stored row.
    ''' </summary>
    Private Sub PAzzera_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PAzzera.Click
        If MsgBox("Si vuole azzerare l'ultima data stampata aul giornale e la numerazione delle pagine ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, Nothing) = MsgBoxResult.Yes Then

            db.Execute("update anni set " & Ge.Cw("UltDataLibro", "=", Ge.Dt010180) & " where " & Ge.Cw("anno", "=", AnnoX.Value), True)
            db.Execute("update anni set " & Ge.Cw("UltPagLibro", "=", 0) & " where " & Ge.Cw("anno", "=", AnnoX.Value), True)

            SettaDate()
        End If
    End Sub

    ''' <summary>
    ''' Runs only when the checkbox value changed. It offers to save the new value as the default,
    ''' and StArticoli_Load reads that default back at the next opening.
    ''' </summary>
    Private Sub NoNprotNonIvaLibrogiorn_zLeave(Valore As Object, ValorePrec As Object) Handles NoNprotNonIvaLibrogiorn.zLeave
        If Valore <> ValorePrec Then
            Dim SiNo As Object
            If Valore = True Then SiNo = "SI" Else SiNo = "NO"
            If MsgBox("Salvo " & SiNo & " come valore preimpostato sulla casella" & vbCrLf & "''" & NoNprotNonIvaLibrogiorn.zCaption & "''", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, Nothing) = MsgBoxResult.Yes Then
                Ge.WriteINIfile(db, "Varie", "NoNprotNonIvaLibrogiorn", Val(NoNprotNonIvaLibrogiorn.Value))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the on-screen list. Each registration (articolo) in Q_MovPerArticolo becomes an empty
    ''' separator row, a header row with AspRiga 2 and one row per movement with AspRiga 1. A
    ''' SBILANCIO row with AspRiga 5 is added when the registration's dare and avere sums differ.
    ''' </summary>
    Private Sub Visualizza_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Visualizza.Click
        ' A specific register is required when OptSoloIva is checked.
        If OptSoloIva.Checked Then
            If SoloRiva.Value = "" Then
                MsgBox("Con spunta su '" & OptSoloIva.Text & "' bisogna selezionare un registro IVA", vbOKOnly + vbInformation)
                Exit Sub
            End If
        End If
        Cursor = Cursors.WaitCursor
        Dim st As String = ""
        ' Text of the grid caption. The filter branches below extend it.
        st = " dal " & Ge.DtToString(DaData.Value) & " al " & Ge.DtToString(AaData.Value)

        Dim Rs As New Recordset
        Dim Rd As New Recordset
        ' The permanent table is emptied and a local temporary copy is created. Rd is opened on
        ' the temporary table with 1=0 to get an empty recordset that accepts AddNew.
        db.Execute("Truncate Table TmpGrMovPerArticolo")
        CreaTabellaLocale(db, "#TmpGrMovPerArticolo")
        Rd.Open(db, "select * from #TmpGrMovPerArticolo where 1=0")
        Dim Sql As String = "select * from Q_MovPerArticolo "
        Sql = Sql & " where " & Ge.Cw("dt", ">=", DaData.Value)
        Sql = Sql & " and " & Ge.Cw("dt", "<=", AaData.Value)
        If SoloCausaleArt.Value <> "" Then
            Sql = Sql & " and " & Ge.Cw("causaleart", "=", SoloCausaleArt.Value)
        End If
        If OptSoloNonIva.Checked Then
            Sql = Sql & " and " & Ge.Cw("riva", "=", "")
        End If
        If OptSoloIva.Checked Then
            Sql = Sql & " and " & Ge.Cw("riva", "<>", "")
            If SoloRiva.Value <> "" Then
                Sql = Sql & " and " & Ge.Cw("riva", "=", SoloRiva.Value)
            End If
        End If
        ' The protocol range applies only when a register filter mode is active.
        If OptSoloNonIva.Checked Or OptSoloIva.Checked Then
            Sql = Sql & " and " & Ge.Cw("nprot", ">=", DaNProt.Value)
            Sql = Sql & " and " & Ge.Cw("nprot", "<=", AaNProt.Value)
        End If

        If OptSoloNonIva.Checked Then
            st = st & " solo scritture 'non iva' "
        End If
        If OptSoloIva.Checked Then
            st = st & " solo scritture 'iva' "
        End If

        If SoloCausaleArt.Value <> "" Then
            Sql = Sql & " and " & Ge.Cw("causaleart", "=", SoloCausaleArt.Value)
            st = st + " solo causale " + SoloCausaleArt.Value
        End If
        If SoloRiva.Value <> "" Then
            st = st + " solo reg,iva " + SoloRiva.Value
            Sql = Sql & " and " & Ge.Cw("riva", "=", SoloRiva.Value)
        End If

        ' Only the checked sort option adds an ORDER BY. In every variant posi is the last key, so
        ' movements inside a registration keep their position order.
        If OptPerData.Checked Then Sql = Sql & " ORDER BY DT,articolo,posi"
        If OptPerRivaNprot.Checked Then Sql = Sql & " ORDER BY riva, nprot, est ,posi"
        If OptNreg.Checked Then Sql = Sql & " ORDER BY articolo,posi"

        Dim caudescr As String
        Dim Nd As String
        ' Nreg 0 means no registration is open yet. The first row therefore always starts a group
        ' and no imbalance check runs before it.
        Dim Nreg As Long
        Dim Sbilancio As Decimal = 0
        Dim TotaleDare As Decimal = 0

        ' The last argument is presumably a timeout of 30 seconds for this query.
        Rs.Open(db, Sql, False, "", Nothing, False, True, Nothing, 30)

        Dim TestoSbil As String
        While Not Rs.NoMatch

            ' A change of articolo closes the previous registration and opens a new one.
            If Rs("articolo").Value <> Nreg Then
                If Nreg <> 0 Then
                    ' Sbilancio holds the summed IMPODare and TotaleDare the summed IMPOavere of
                    ' the closing registration. For example, dare 100 against avere 100 adds
                    ' nothing, while dare 100 against avere 90 shows a message and adds a
                    ' SBILANCIO row.
                    If Sbilancio <> TotaleDare Then
                        TestoSbil = "Registrazione " & Nreg.ToString & ": SBILANCIO"
                        MsgBox(TestoSbil, vbOKOnly)
                        Rd.AddNew()
                        Rd("nreg").Value = Nreg
                        Rd("caudescr").Value = "SBILANCIO"
                        Rd("AspRiga").Value = 5
                        Rd.Update()
                    End If
                End If

                ' Assigning Nothing to a Decimal sets it to 0, which resets both sums for the new
                ' registration.
                Sbilancio = Nothing
                TotaleDare = Nothing

                ' An AddNew/Update pair with no fields set inserts the empty separator row before
                ' each header.
                Rd.AddNew()
                Rd.Update()
                Rd.AddNew()

                If Rs("riva").Value <> "" Then
                    Rd("riva").Value = Rs("riva").Value
                Else
                    ' Registrations without a register are labelled NI.
                    Rd("riva").Value = "NI"
                End If

                Rd("NProt").Value = Rs("NProt").Value
                Rd("Est").Value = Rs("est").Value
                ' The Date property drops the time part of the registration date.
                Rd("dt").Value = Rs("Dt").Value.date
                Rd("nreg").Value = Rs("articolo").Value
                ' The header text joins causale and its description, the document number and date
                ' from N_e_DT_Doc3, and the registration's own description, on separate lines.
                caudescr = Rs("CausaleArt").Value + " " + Rs("DescrCau").Value
                Nd = N_e_DT_Doc3(Rs)
                If Nd <> "" Then caudescr = caudescr & vbCrLf & Nd
                If Rs("DescrizioneArt").Value <> "" Then
                    caudescr = caudescr + vbCrLf + Rs("DescrizioneArt").Value
                End If
                ' The header text is cut to its first 255 characters.
                Rd("caudescr").Value = Mid(caudescr, 1, 255)
                Rd("AspRiga").Value = 2
                Rd.Update()
            End If

            Rd.AddNew()

            ' Accumulation happens after any group break, so the current row counts toward the
            ' registration it belongs to.
            Sbilancio += Rs("IMPODare").Value
            TotaleDare += Rs("IMPOavere").Value

            Rd("contodescr").Value = Rs("cfp").Value + " " + Rs("conto").Value + " " + Rs("descrconto").Value
            Rd("DescrAggiuntiva").Value = Rs("DescrizioneMov").Value

            Rd("dare").Value = Rs("IMPODare").Value
            Rd("avere").Value = Rs("IMPOavere").Value

            Rd("CdC").Value = Rs("Cdc").Value
            Rd("DescrCdc").Value = Rs("DescrCdc").Value

            Rd("cfp").Value = Rs("cfp").Value
            Rd("conto").Value = Rs("conto").Value

            Rd("controp").Value = Rs("contocontrop").Value
            Rd("diversicontrop").Value = Rs("diversicontrop").Value

            Rd("AspRiga").Value = 1

            Rd.Update()

            Nreg = Rs("articolo").Value
            Rs.MoveNext()
        End While
        ' The last registration has no following row to trigger its check, so it is checked here
        ' after the loop.
        If Nreg <> 0 Then
            If Sbilancio <> TotaleDare Then
                TestoSbil = "Registrazione " & Nreg.ToString & ": SBILANCIO"
                MsgBox(TestoSbil, vbOKOnly)
                Rd.AddNew()
                Rd("nreg").Value = Nreg
                Rd("caudescr").Value = "SBILANCIO"
                Rd("AspRiga").Value = 5
                Rd.Update()
            End If
        End If
        Rs.Dispose()
        Rd.Dispose()

        ApreVisGriglia("Elenco scritture contabili " & st)
        ' The grid must use this same connection because a #-prefixed table is a local temporary
        ' table that only its own SQL Server connection can see.
        VisGriglia.GrigliaMov.Db = db

        ' The grid query is the text of the view zTmpGrMovPerArticolo, redirected from the
        ' permanent table to the local temporary one.
        Sql = EstraeStringaSqlDaVista(db, "zTmpGrMovPerArticolo")
        Sql = Sql.Replace("TmpGrMovPerArticolo", "#TmpGrMovPerArticolo")
        VisGriglia.TabellaPerAprireConDoppioClick.Text = "#TmpGrMovPerArticolo"
        VisGriglia.GrigliaMov.ZRecordSource = Sql
        VisGriglia.GrigliaMov.zValoreIniziale = Nothing
        VisGriglia.Label1.Text = "doppio click per aprire le registrazioni"
        VisGriglia.GrigliaMov.McRefresh1(False)

        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Prints the detailed layout StArticoli. List mode uses the filtered and sorted Q_starticoli
    ''' query, while libro mode uses only year and dates. Each registration gets a header row and
    ''' then one row per movement from Q_stmovimenti. In libro mode a confirmed definitive print
    ''' stores the last date, page and row in anni.
    ''' </summary>
    Private Sub ConfermaStampaNuovo_Click(sender As Object, e As EventArgs) Handles ConfermaStampaNuovo.Click
        If OptSoloIva.Checked Then
            If SoloRiva.Value = "" Then
                MsgBox("Con spunta su '" & OptSoloIva.Text & "' bisogna selezionare un registro IVA", vbOKOnly + vbInformation)
                Exit Sub
            End If
        End If

        Cursor = Cursors.WaitCursor
        ' The button is disabled while printing and re-enabled once FineStampa returns.
        ConfermaStampaNuovo.Enabled = False
        Dim Testata As String
        Dim Ndoc As String
        Dim SqlG As String
        Dim Riga As New MpuRe2.Mpu
        If OptElenco.Checked Then
            ' Printing starts at NPrimaPag, which SettaDate sets to 1 in list mode or continues
            ' from anni in libro mode.
            Riga.Apri(DbDitta, "StArticoli", "Base",
                      False,
                      NPrimaPag.Value,
                      "Elenco registrazioni contabili",
                      1,
                      False)
            ' The filters repeat the ones Visualizza builds, but on Q_starticoli, where the
            ' registration number is nart.
            SqlG = "Select * from Q_starticoli where " & Ge.Cw("anno", "=", AnnoX.Value)
            SqlG = SqlG & " And " & Ge.Cw("dt", ">=", DaData.Value)
            SqlG = SqlG & " And " & Ge.Cw("dt", "<=", AaData.Value)
            If SoloCausaleArt.Value <> "" Then
                SqlG = SqlG & " And " & Ge.Cw("causaleart", "=", SoloCausaleArt.Value)
            End If
            If OptSoloNonIva.Checked Then
                SqlG = SqlG & " And " & Ge.Cw("riva", "=", "")
            End If
            If OptSoloIva.Checked Then
                SqlG = SqlG & " And " & Ge.Cw("riva", "<>", "")
                If SoloRiva.Value <> "" Then
                    SqlG = SqlG & " And " & Ge.Cw("riva", "=", SoloRiva.Value)
                End If
            End If
            If OptSoloNonIva.Checked Or OptSoloIva.Checked Then
                SqlG = SqlG & " And " & Ge.Cw("nprot", ">=", DaNProt.Value)
                SqlG = SqlG & " And " & Ge.Cw("nprot", "<=", AaNProt.Value)
            End If

            If OptPerData.Checked Then SqlG = SqlG & " ORDER BY DT, nart"
            If OptPerRivaNprot.Checked Then SqlG = SqlG & " ORDER BY riva, nprot, est "
            If OptNreg.Checked Then SqlG = SqlG & " ORDER BY nart"
        Else
            Riga.Apri(DbDitta, "StArticoli", "Base",
                      False,
                      NPrimaPag.Value,
                      "LibroGiornale",
                      1,
                      False)
            ' In libro mode all registrations of the period are printed, ignoring register,
            ' causale and protocol filters.
            SqlG = "Select * from Q_starticoli where " & Ge.Cw("anno", "=", AnnoX.Value)
            SqlG = SqlG & " And " & Ge.Cw("dt", ">=", DaData.Value)
            SqlG = SqlG & " And " & Ge.Cw("dt", "<=", AaData.Value)
            SqlG = SqlG & " ORDER BY DT, nart"
        End If

        Dim Rs As New Recordset
        Rs.Open(db, SqlG, False, "", Nothing, False, True, Nothing, 30)

        Riga.NuovaRiga()

        If OptElenco.Checked Then
            Testata = ""
            If OptTutto.Checked Then
                Testata = Testata & ""
            End If
            If OptSoloNonIva.Checked Then
                Testata = Testata & "solo registrazioni non iva"
            End If
            If OptSoloIva.Checked Then
                Testata = Testata & "Solo registrazioni iva"
                If SoloRiva.Value <> "" Then
                    Testata = Testata + " del registro " + SoloRiva.Value + " " + db.RicTabN("registriiva", "descrizione", {"cod", SoloRiva.Value})
                End If
            End If

            If SoloCausaleArt.Value <> "" Then
                Testata = Testata + vbCrLf + "solo causale " + SoloCausaleArt.Value + " " + db.RicTabN("causaliart", "descrizione", {"cod", SoloCausaleArt.Value})
            End If
            Testata = Testata + vbCrLf + "dal " + DaData.Value.DATE + " al " + AaData.Value.DATE

            ' The list heading describes the active filters and the period. The libro heading
            ' prefixes page numbers with the year, and its last argument is True only in this
            ' mode.
            IntestaFoglio2(db, Riga, "ELENCO REGISTRAZIONI CONTABILI", Testata, AnnoX.Value.ToString, "", "Pag.", False, False)
        Else
            Testata = vbCrLf + "dal " + DaData.Value.DATE + " al " + AaData.Value.DATE
            IntestaFoglio2(db, Riga, "LIBRO GIORNALE", Testata, AnnoX.Value.ToString, "", "Anno/Pagina  " & AnnoX.Value.ToString & " / ", False, True)
        End If

        Dim rRiga As Decimal = 0
        Dim TotDare As Decimal = 0
        Dim TotAvere As Decimal = 0
        ' Row numbering continues from NPrimaRiga. For example, NPrimaRiga 341 makes the first
        ' printed registration number 341. After 20 registrations rRiga is 360, which a definitive
        ' print stores as UltRigaLibro.
        rRiga = NPrimaRiga.Value - 1
        Dim EspostoSegnalazioneApex As Boolean = False
        Dim SqlM As String
        While Not Rs.NoMatch
            ' Registrations with no Movimenti rows are skipped entirely and do not consume a row
            ' number.
            If db.Esiste("Movimenti", {"Articolo", Rs("nart").Value}) Then
                ' APEX registrations are only flagged here. The warning is shown once after the
                ' loop.
                If Rs("CausaleArt").Value = "APEX" Then EspostoSegnalazioneApex = True
                Riga.NuovaRiga()

                rRiga = rRiga + 1
                Riga.StCampo("NRiga", rRiga, "")

                ' The DiversiAdiversi field shows ContoDARE "a" ContoAVERE, wrapped in double
                ' quotes.
                Riga.StCampo("DiversiAdiversi", Chr(34) + Rs("ContoDARE").Value + "  a  " + Rs("ContoAVERE").Value + Chr(34), "")

                Riga.StCampo("DataReg", Ge.DtToString(Rs("Dt").Value), "")
                If Rs("RIVA").Value <> "" Then
                    Riga.StCampo("riva", Rs("RIVA").Value, "")
                Else
                    Riga.StCampo("riva", "NI", "")
                End If
                ' Only in libro mode, and only for registrations without a register, the
                ' NoNprotNonIvaLibrogiorn checkbox replaces protocol and suffix with 0 and blank.
                ' List mode always prints the stored values.
                If OptLibro.Checked Then
                    If Rs("RIVA").Value <> "" Then
                        Riga.StCampo("Nprot", Rs("NPROT").Value, "")
                        Riga.StCampo("est", Rs("EST").Value, "")
                    Else
                        If NoNprotNonIvaLibrogiorn.Value = False Then
                            Riga.StCampo("Nprot", Rs("NPROT").Value, "")
                            Riga.StCampo("est", Rs("EST").Value, "")
                        Else
                            Riga.StCampo("Nprot", 0, "")
                            Riga.StCampo("est", "", "")
                        End If
                    End If
                Else
                    Riga.StCampo("Nprot", Rs("NPROT").Value, "")
                    Riga.StCampo("est", Rs("EST").Value, "")
                End If

                Testata = Rs("CausaleArt").Value + " " + Rs("DescrCau").Value
                Ndoc = N_e_DT_Doc3(Rs)
                If Ndoc <> "" Then Testata = Testata & " " & Ndoc
                If Rs("descrizione").Value <> "" Then
                    Testata = Testata + vbCrLf + Rs("descrizione").Value
                End If
                ' For ep registrations, every DATEINCASSO row linked through ArticoloFattPagata
                ' appends its collection date and percentage to the header text.
                If Rs("ep").Value = True Then
                    Testata = Testata & " Fattura ad esigiblità iva differita"
                    Dim RsDI As New Recordset
                    RsDI.Open(db, "select * from DATEINCASSO where " & Ge.Cw("ArticoloFattPagata", "=", Rs("nart").Value))
                    While Not RsDI.Eof
                        Testata = Testata & "  pagata " & Ge.DtToString(RsDI("DtIncasso").Value) & " " & RsDI("percpag").Value.ToString & "%"
                        RsDI.MoveNext()
                    End While
                    RsDI.Dispose()
                End If

                Riga.StCampo("CauDescr", Testata, "")
                Riga.StCampo("ArtAuto", ArtAuto(Rs, db), "")

                Dim SbilancioEpex As Decimal = 0
                Dim TotDareEpex As Decimal = 0
                Dim DescrAux As String
                Dim nprot As Long = Rs("nprot").Value

                ' Movements are read per registration and year, ordered by POSI, with nart aliased
                ' as Articolo.
                SqlM = "select *,NArt as Articolo from Q_stmovimenti where " & Ge.Cw("anno", "=", Rs("anno").Value)
                SqlM = SqlM & " and " & Ge.Cw("nart", "=", Rs("nart").Value)
                SqlM = SqlM & " ORDER BY POSI"
                Dim Rp As New Recordset
                Rp.Open(db, SqlM, , , )
                While Not Rp.NoMatch

                    ' The per-registration sums drive the imbalance check, while TotDare/TotAvere
                    ' build the grand totals printed at the end.
                    SbilancioEpex += Rp("Dare").Value
                    TotDareEpex += Rp("Avere").Value

                    TotDare += Rp("Dare").Value
                    TotAvere += Rp("Avere").Value

                    Riga.NuovaRiga()
                    DescrAux = Rp("Conto").Value + " " + Rp("Nome").Value
                    If Rp("Descrizione").Value <> "" Then DescrAux = DescrAux + vbCrLf + Rp("Descrizione").Value
                    Riga.StCampo("Conto_e_Descrizione", DescrAux, "")

                    ' Lines with both amounts at zero go to DareZero/AvereZero instead of
                    ' Dare/Avere, so the layout can print them apart.
                    If Rp("Dare").Value <> 0 Or Rp("Avere").Value <> 0 Then
                        Riga.StCampo("Dare", Rp("Dare").Value, "")
                        Riga.StCampo("Avere", Rp("Avere").Value, "")
                    Else
                        Riga.StCampo("DareZero", "0", "")
                        Riga.StCampo("AvereZero", "0", "")
                    End If

                    DescrAux = ""
                    ' ANT marks the line as ANT. and ANTFATT adds FATT. In list mode the
                    ' counter-account follows after " - ".
                    If Rp("ANT").Value = True Then
                        DescrAux = "ANT."
                        If Rp("ANTFATT").Value = True Then
                            DescrAux = DescrAux & "FATT."
                        End If
                    End If

                    If OptElenco.Checked Then
                        DescrAux = DescrAux + " - " + Rp("CONTOCONTROP").Value
                    End If
                    Riga.StCampo("Controp", DescrAux, "")

                    Riga.FineRiga()

                    Rp.MoveNext()
                End While
                Rp.Dispose()

                ' An unbalanced registration gets a blocking message and an extra print row
                ' showing both sums.
                If SbilancioEpex <> TotDareEpex Then

                    Dim StMsg As String
                    StMsg = "Attenzione: Sbilancio sulla registrazione N.PROT. " + Rs("NPROT").Value.ToString + Rs("EST").Value
                    If Rs("riva").Value <> "" Then StMsg = StMsg + " registro iva" + Rs("riva").Value
                    MsgBox(StMsg, vbCritical + vbOKOnly, Nothing)

                    Riga.NuovaRiga()
                    Riga.StCampo("Conto_e_Descrizione", "Sbilancio!!!", "")
                    Riga.StCampo("Dare", SbilancioEpex, "")
                    Riga.StCampo("Avere", TotDareEpex, "")
                    Riga.FineRiga()
                End If

                ' This FineRiga balances the NuovaRiga opened for the registration's header
                ' fields.
                Riga.FineRiga()
            End If

            Rs.MoveNext()
        End While
        ' The same APEX warning is informational for lists and critical for the libro giornale.
        If EspostoSegnalazioneApex Then
            If OptElenco.Checked Then

                MsgBox("Attenzione: sono presenti scritture contabili di apertura provvisoria (APEX)", vbInformation + vbOKOnly, Nothing)
            Else
                MsgBox("Attenzione: sono presenti scritture contabili di apertura provvisoria (APEX)", vbCritical + vbOKOnly, Nothing)
            End If
        End If

        ' The total fields are set after the loop, so they land on the last row, which is closed
        ' just before FineStampa.
        Riga.StCampo("TotDescrizione", "Totali dal " & Ge.DtToString(DaData.Value) & " al " & Ge.DtToString(AaData.Value), "")
        Riga.StCampo("TotDare", TotDare, "")
        Riga.StCampo("TotAvere", TotAvere, "")

        Rs.Dispose()

        Dim UltimaPag As Integer
        ' FineStampa is called with True only in libro mode. Its return value is kept as UltimaPag
        ' for the definitive update.
        If OptElenco.Checked Then
            Riga.FineRiga()
            Riga.FineStampa(False,
                            "",
                            "",
                            "",
                            False)
        Else
            Riga.FineRiga()
            UltimaPag = Riga.FineStampa(True,
                        "",
                        "",
                        "",
                        False)
        End If
        Cursor = Cursors.Default
        ConfermaStampaNuovo.Enabled = True

        ' The confirmation defaults to No. On Yes, the anni row stores AaData, the last page and
        ' the last row number, and the form closes. For example, AaData 30 June, UltimaPag 25 and
        ' rRiga 512 make the next libro run start on 1 July at page 26, row 513.
        If Not OptElenco.Checked Then
            If MsgBox("Stampa libro giornale dal " & Ge.DtToString(DaData.Value) & " al " & Ge.DtToString(AaData.Value) & vbLf & " DEFINITIVA ", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, Text) = MsgBoxResult.Yes Then
                db.Execute("update anni set " & Ge.Cw("UltDataLibro", "=", AaData.Value) & " where " & Ge.Cw("anno", "=", AnnoX.Value))
                db.Execute("update anni set " & Ge.Cw("UltPagLibro", "=", UltimaPag) & " where " & Ge.Cw("anno", "=", AnnoX.Value))
                db.Execute("update anni set " & Ge.Cw("UltRigaLibro", "=", rRiga) & " where " & Ge.Cw("anno", "=", AnnoX.Value))
                Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Prints the compact layout StArticoliCompatta with the same queries, totals, imbalance rows
    ''' and definitive update as the detailed print. Here the registration header shares the print
    ''' row of its first movement, ArtAuto is not printed, amounts are always printed even when
    ''' zero, and no counter-account is appended in list mode.
    ''' </summary>
    Private Sub ConfermaStampaCompattaNuovo_Click(sender As Object, e As EventArgs) Handles ConfermaStampaCompattaNuovo.Click
        If OptSoloIva.Checked Then
            If SoloRiva.Value = "" Then
                MsgBox("Con spunta su '" & OptSoloIva.Text & "' bisogna selezionare un registro IVA", vbOKOnly + vbInformation)
                Exit Sub
            End If
        End If

        Cursor = Cursors.WaitCursor
        ConfermaStampaCompattaNuovo.Enabled = False
        Dim Testata As String
        Dim Ndoc As String
        Dim SqlG As String
        Dim Riga As New MpuRe2.Mpu
        If OptElenco.Checked Then
            ' Apart from the layout name, the start page and the query are built exactly as in the
            ' detailed print.
            Riga.Apri(DbDitta, "StArticoliCompatta", "Base",
                      False,
                      NPrimaPag.Value,
                      "Elenco registrazioni contabili",
                      1,
                      False)
            SqlG = "select * from Q_starticoli where " & Ge.Cw("anno", "=", AnnoX.Value)
            SqlG = SqlG & " AND " & Ge.Cw("dt", ">=", DaData.Value)
            SqlG = SqlG & " and " & Ge.Cw("dt", "<=", AaData.Value)
            If SoloCausaleArt.Value <> "" Then
                SqlG = SqlG & " and " & Ge.Cw("causaleart", "=", SoloCausaleArt.Value)
            End If
            If OptSoloNonIva.Checked Then
                SqlG = SqlG & " and " & Ge.Cw("riva", "=", "")
            End If
            If OptSoloIva.Checked Then
                SqlG = SqlG & " and " & Ge.Cw("riva", "<>", "")
                If SoloRiva.Value <> "" Then
                    SqlG = SqlG & " and " & Ge.Cw("riva", "=", SoloRiva.Value)
                End If
            End If
            If OptSoloNonIva.Checked Or OptSoloIva.Checked Then
                SqlG = SqlG & " and " & Ge.Cw("nprot", ">=", DaNProt.Value)
                SqlG = SqlG & " and " & Ge.Cw("nprot", "<=", AaNProt.Value)
            End If

            If OptPerData.Checked Then SqlG = SqlG & " ORDER BY DT,nart"
            If OptPerRivaNprot.Checked Then SqlG = SqlG & " ORDER BY riva, nprot, est "
            If OptNreg.Checked Then SqlG = SqlG & " ORDER BY nart"
        Else
            Riga.Apri(DbDitta, "StArticoliCompatta", "Base",
                      False,
                      NPrimaPag.Value,
                      "LibroGiornale",
                      1,
                      False)
            SqlG = "select * from Q_starticoli where " & Ge.Cw("anno", "=", AnnoX.Value)
            SqlG = SqlG & " AND " & Ge.Cw("dt", ">=", DaData.Value)
            SqlG = SqlG & " and " & Ge.Cw("dt", "<=", AaData.Value)
            SqlG = SqlG & " ORDER BY DT,nart"
        End If

        Dim Rs As New Recordset
        Rs.Open(db, SqlG, False, "", Nothing, False, True, Nothing, 30)

        Riga.NuovaRiga()

        If OptElenco.Checked Then
            Testata = ""
            If OptTutto.Checked Then
                Testata = Testata & ""
            End If
            If OptSoloNonIva.Checked Then
                Testata = Testata & "solo registrazioni non iva"
            End If
            If OptSoloIva.Checked Then
                Testata = Testata & "Solo registrazioni iva"
                If SoloRiva.Value <> "" Then
                    Testata = Testata + " del registro " + SoloRiva.Value + " " + db.RicTabN("registriiva", "descrizione", {"cod", SoloRiva.Value})
                End If
            End If

            If SoloCausaleArt.Value <> "" Then
                Testata = Testata + vbCrLf + "solo causale " + SoloCausaleArt.Value + " " + db.RicTabN("causaliart", "descrizione", {"cod", SoloCausaleArt.Value})
            End If
            Testata = Testata + vbCrLf + "dal " + DaData.Value.DATE + " al " + AaData.Value.DATE

            IntestaFoglio2(db, Riga, "ELENCO REGISTRAZIONI CONTABILI", Testata, AnnoX.Value.ToString, "", "Pag.", False, False)
        Else
            Testata = vbCrLf + "dal " + DaData.Value.DATE + " al " + AaData.Value.DATE
            IntestaFoglio2(db, Riga, "LIBRO GIORNALE", Testata, AnnoX.Value.ToString, "", "Anno/Pagina  " & AnnoX.Value.ToString & " / ", False, True)
        End If

        Dim rRiga As Decimal = 0
        Dim TotDare As Decimal = 0
        Dim TotAvere As Decimal = 0
        ' Row numbering continues from NPrimaRiga, as in the detailed print. Here rRiga advances
        ' only when the first movement line is printed, so a registration whose Q_stmovimenti
        ' query returns no rows consumes no number.
        rRiga = NPrimaRiga.Value - 1
        Dim EspostoSegnalazioneApex As Boolean = False
        Dim SqlM As String
        While Not Rs.NoMatch
            ' Registrations without Movimenti rows are skipped, and APEX registrations are flagged
            ' for the warning after the loop.
            If db.Esiste("Movimenti", {"Articolo", Rs("nart").Value}) Then
                If Rs("CausaleArt").Value = "APEX" Then EspostoSegnalazioneApex = True
                Riga.NuovaRiga()

                Dim SbilancioEpex As Decimal = 0
                Dim TotDareEpex As Decimal = 0
                Dim DescrAux As String
                Dim nprot As Long = Rs("nprot").Value


                SqlM = "select *,NArt as Articolo from Q_stmovimenti where " & Ge.Cw("anno", "=", Rs("anno").Value)
                SqlM = SqlM & " and " & Ge.Cw("nart", "=", Rs("nart").Value)
                SqlM = SqlM & " ORDER BY POSI"
                Dim Rp As New Recordset
                Rp.Open(db, SqlM, , , )
                ' The header is written together with the first movement line instead of on a
                ' print row of its own.
                Dim TestataScritta As Boolean = False
                While Not Rp.NoMatch

                    SbilancioEpex += Rp("Dare").Value
                    TotDareEpex += Rp("Avere").Value

                    TotDare += Rp("Dare").Value
                    TotAvere += Rp("Avere").Value

                    Riga.NuovaRiga()

                    ' TestataScritta stays False until the first account line, so number, date, register,
                    ' protocol and description are written only once per registration.
                    If Not TestataScritta Then
                        rRiga = rRiga + 1
                        Riga.StCampo("NRiga", rRiga, "")

                        Riga.StCampo("DiversiAdiversi", Chr(34) + Rs("ContoDARE").Value + "  a  " + Rs("ContoAVERE").Value + Chr(34), "")

                        Riga.StCampo("DataReg", Ge.DtToString(Rs("Dt").Value), "")
                        If Rs("RIVA").Value <> "" Then
                            Riga.StCampo("riva", Rs("RIVA").Value, "")
                        Else
                            Riga.StCampo("riva", "NI", "")
                        End If
                        If OptLibro.Checked Then
                            If Rs("RIVA").Value <> "" Then
                                Riga.StCampo("Nprot", Rs("NPROT").Value, "")
                                Riga.StCampo("est", Rs("EST").Value, "")
                            Else
                                If NoNprotNonIvaLibrogiorn.Value = False Then
                                    Riga.StCampo("Nprot", Rs("NPROT").Value, "")
                                    Riga.StCampo("est", Rs("EST").Value, "")
                                Else
                                    Riga.StCampo("Nprot", 0, "")
                                    Riga.StCampo("est", "", "")
                                End If
                            End If
                        Else
                            Riga.StCampo("Nprot", Rs("NPROT").Value, "")
                            Riga.StCampo("est", Rs("EST").Value, "")
                        End If

                        Testata = Rs("CausaleArt").Value + " " + Rs("DescrCau").Value
                        Ndoc = N_e_DT_Doc3(Rs)
                        If Ndoc <> "" Then Testata = Testata & " " & Ndoc
                        If Rs("descrizione").Value <> "" Then
                            Testata = Testata + vbCrLf + Rs("descrizione").Value
                        End If
                        If Rs("ep").Value = True Then
                            Testata = Testata & " Fattura ad esigiblità iva differita"
                            Dim RsDI As New Recordset
                            RsDI.Open(db, "select * from DATEINCASSO where " & Ge.Cw("ArticoloFattPagata", "=", Rs("nart").Value))
                            While Not RsDI.Eof
                                Testata = Testata & "  pagata " & Ge.DtToString(RsDI("DtIncasso").Value) & " " & RsDI("percpag").Value.ToString & "%"
                                RsDI.MoveNext()
                            End While
                            RsDI.Dispose()
                        End If

                        Riga.StCampo("CauDescr", Testata, "")
                        TestataScritta = True
                    End If

                    DescrAux = Rp("Conto").Value + " " + Rp("Nome").Value
                    If Rp("Descrizione").Value <> "" Then DescrAux = DescrAux + vbCrLf + Rp("Descrizione").Value
                    Riga.StCampo("Conto_e_Descrizione", DescrAux, "")

                    ' Unlike the detailed layout, zero amounts are printed in Dare/Avere directly.
                    Riga.StCampo("Dare", Rp("Dare").Value, "")
                    Riga.StCampo("Avere", Rp("Avere").Value, "")

                    DescrAux = ""
                    If Rp("ANT").Value = True Then
                        DescrAux = "ANT."
                        If Rp("ANTFATT").Value = True Then
                            DescrAux = DescrAux & "FATT."
                        End If
                    End If
                    ' Only the ANT/FATT marks go in Controp; no counter-account is added in either
                    ' mode.
                    Riga.StCampo("Controp", DescrAux, "")

                    Riga.FineRiga()

                    Rp.MoveNext()
                End While
                Rp.Dispose()

                ' An unbalanced registration gets a blocking message and an extra row with the
                ' dare and avere sums.
                If SbilancioEpex <> TotDareEpex Then

                    Dim StMsg As String
                    StMsg = "Attenzione: Sbilancio sulla registrazione N.PROT. " + Rs("NPROT").Value.ToString + Rs("EST").Value
                    If Rs("riva").Value <> "" Then StMsg = StMsg + " registro iva" + Rs("riva").Value
                    MsgBox(StMsg, vbCritical + vbOKOnly, Nothing)

                    Riga.NuovaRiga()
                    Riga.StCampo("Conto_e_Descrizione", "Sbilancio!!!", "")
                    Riga.StCampo("Dare", SbilancioEpex, "")
                    Riga.StCampo("Avere", TotDareEpex, "")
                    Riga.FineRiga()
                End If

                Riga.FineRiga()
            End If

            Rs.MoveNext()
        End While
        ' The APEX warning is critical only in libro mode.
        If EspostoSegnalazioneApex Then
            If OptElenco.Checked Then
                MsgBox("Attenzione: sono presenti scritture contabili di apertura provvisoria (APEX)", vbInformation + vbOKOnly, Nothing)
            Else
                MsgBox("Attenzione: sono presenti scritture contabili di apertura provvisoria (APEX)", vbCritical + vbOKOnly, Nothing)
            End If
        End If

        ' Totals are set on the last row before it is closed and the print ends.
        Riga.StCampo("TotDescrizione", "Totali dal " & Ge.DtToString(DaData.Value) & " al " & Ge.DtToString(AaData.Value), "")
        Riga.StCampo("TotDare", TotDare, "")
        Riga.StCampo("TotAvere", TotAvere, "")

        Rs.Dispose()

        Dim UltimaPag As Integer
        If OptElenco.Checked Then
            Riga.FineRiga()
            Riga.FineStampa(False,
                            "",
                            "",
                            "",
                            False)
        Else
            Riga.FineRiga()
            ' Only the libro run keeps the last page returned by FineStampa, for the definitive
            ' update.
            UltimaPag = Riga.FineStampa(True,
                        "",
                        "",
                        "",
                        False)
        End If
        Cursor = Cursors.Default
        ConfermaStampaCompattaNuovo.Enabled = True

        ' A confirmed definitive print stores end date, last page and last row number in anni for
        ' the next libro run, then closes the form.
        If Not OptElenco.Checked Then
            If MsgBox("Stampa libro giornale dal " & Ge.DtToString(DaData.Value) & " al " & Ge.DtToString(AaData.Value) & vbLf & " DEFINITIVA ", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, Text) = MsgBoxResult.Yes Then
                db.Execute("update anni set " & Ge.Cw("UltDataLibro", "=", AaData.Value) & " where " & Ge.Cw("anno", "=", AnnoX.Value))
                db.Execute("update anni set " & Ge.Cw("UltPagLibro", "=", UltimaPag) & " where " & Ge.Cw("anno", "=", AnnoX.Value))
                db.Execute("update anni set " & Ge.Cw("UltRigaLibro", "=", rRiga) & " where " & Ge.Cw("anno", "=", AnnoX.Value))
                Close()
            End If
        End If
    End Sub


End Class
