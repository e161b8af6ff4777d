' Builds a reclassified balance sheet from the CEE table for a chosen accounting year and,
' optionally, a previous year, either as a printed report or as grid rows that can also be
' exported. Loading the form selects the default year in both selectors, and picking a year copies
' its dates into the date fields and sets the closing-entry options. ElaboraNuovo checks the
' dates, zeroes every CEE amount, and fills Importo and ImportoPrec through CalcolaSaldiCee (or
' fixed test values). It then walks CEE in code order, totalling "/T" rows with CalcolaTot and
' writing each row either to the report or to the temporary table #TmpGrCEE. SuGriglia, set by
' each button handler before the call, picks the output, and the CEE amounts are overwritten on
' every run.
Imports BrariZa.EditX
Imports BrariZa
Imports MpuRe2
Imports MdbSQL
Imports System.Windows.Forms.Cursors
Imports System.Windows.Forms.Application
Imports Extensions
Imports Utility
Imports System.Data.OleDb

Public Class StCee
    Inherits System.Windows.Forms.Form
    Private EN As New Mengine
    Private db As New Mdb
    Private Ge As New GeneralCls.GeneralCls
    ''' <summary>
    ''' Start and end dates of the selected year, read in EsercizioContabileX_Trovato; ElaboraNuovo
    ''' rejects a DaData outside this range.
    ''' </summary>
    Private EsercizioContabileDaData As Date
    Private EsercizioContabileAaData As Date

    ''' <summary>
    ''' Same dates for the previous year; AaDataPrec is checked against them only once
    ''' LabelApertPrec has been made visible by choosing a previous year.
    ''' </summary>
    Private EsercizioContabileDaDataPrec As Date
    Private EsercizioContabileAaDataPrec As Date
    Dim Nprog As Integer
    Dim NProgD, NprogA As Integer
    ''' <summary>
    ''' Chooses the output of ElaboraNuovo: True writes rows to #TmpGrCEE for the grid or the
    ''' export, False builds the printed report. Each caller sets it immediately before calling.
    ''' </summary>
    Private SuGriglia As Boolean
    Private Shared mylogger As Logger = LOGGERINIT.myLogger

    ''' <summary>
    ''' The connection is opened first because the default-year lookups below, and the Trovato
    ''' handlers they trigger, read through it. Both selectors start on the EserciziContabili row
    ''' whose predef is True.
    ''' </summary>
    Private Sub StBilSezContrap_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        McHelp1.zCaption = "clicca qui per istruzioni su " & Me.Text
        db.Open(EN, DbDitta.StrConn, Start, Me, Nothing, False, False)
        Ge.SettaDbSuTuttiGliRt(Me, db)
        EsercizioContabileX.Value = db.RicTabN("EserciziContabili", "cod", "predef", True)
        EsercizioContabileXPrec.Value = db.RicTabN("EserciziContabili", "cod", "predef", True)
    End Sub

    Private Sub StBilSezContrap_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        db.mClose()
    End Sub

    ''' <summary>
    ''' When a year is found, its dal and al dates become the range limits and the date field
    ''' values. pChiusure is hidden only when both ChiusEcon and ChiusPatr closing entries exist in
    ''' the range. Otherwise it stays visible and EscludoChiusure is forced on; that flag later
    ''' reaches cwChiusureAutomatiche in CalcolaSaldiCee.
    ''' </summary>
    Private Sub EsercizioContabileX_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles EsercizioContabileX.Trovato
        EsercizioContabileDaData = db.RicTabN("esercizicontabili", "dal", "cod", EsercizioContabileX.Value)
        EsercizioContabileAaData = db.RicTabN("esercizicontabili", "al", "cod", EsercizioContabileX.Value)
        DaData.Value = EsercizioContabileDaData
        AaData.Value = EsercizioContabileAaData
        SettaLabelApert(LabelApert, EsercizioContabileDaData, EsercizioContabileAaData, db)
        SettaLabelChius(LabelChius, EscludoChiusure, EsercizioContabileDaData, EsercizioContabileAaData, db)
        pChiusure.Visible = True
        ' And, not AndAlso, so both checks always run; the button is hidden only when both return
        ' True.
        If VerifSeCiSonoRegistrazioniAutomaticheChiusura("ChiusEcon", EsercizioContabileDaData, EsercizioContabileAaData, db) And VerifSeCiSonoRegistrazioniAutomaticheChiusura("ChiusPatr", EsercizioContabileDaData, EsercizioContabileAaData, db) Then
            pChiusure.Visible = False
        End If
        If pChiusure.Visible Then
            EscludoChiusure.Value = True
        End If

    End Sub
    ''' <summary>
    ''' Previous-year counterpart of EsercizioContabileX_Trovato. It also reveals the Prec labels
    ''' and checkbox; ElaboraNuovo reads that visibility to decide whether to validate AaDataPrec.
    ''' pChiusure is shared with the current year, so whichever year was chosen last decides whether
    ''' it is shown.
    ''' </summary>
    Private Sub EsercizioContabileXPrec_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles EsercizioContabileXPrec.Trovato
        Select Case LabelApertPrec.zDimensione
        End Select
        LabelApertPrec.Visible = True
        LabelChiusPrec.Visible = True
        EscludoChiusurePrec.Visible = True
        EsercizioContabileDaDataPrec = db.RicTabN("esercizicontabili", "dal", "cod", EsercizioContabileXPrec.Value)
        EsercizioContabileAaDataPrec = db.RicTabN("esercizicontabili", "al", "cod", EsercizioContabileXPrec.Value)
        DaDataPrec.Value = EsercizioContabileDaDataPrec
        AaDataPrec.Value = EsercizioContabileAaDataPrec
        SettaLabelApert(LabelApertPrec, EsercizioContabileDaDataPrec, EsercizioContabileAaDataPrec, db)
        SettaLabelChius(LabelChiusPrec, EscludoChiusurePrec, EsercizioContabileDaDataPrec, EsercizioContabileAaDataPrec, db)

        pChiusure.Visible = True
        If VerifSeCiSonoRegistrazioniAutomaticheChiusura("ChiusEcon", EsercizioContabileDaDataPrec, EsercizioContabileAaDataPrec, db) And VerifSeCiSonoRegistrazioniAutomaticheChiusura("ChiusPatr", EsercizioContabileDaDataPrec, EsercizioContabileAaDataPrec, db) Then
            pChiusure.Visible = False
        End If
        If pChiusure.Visible Then
            EscludoChiusurePrec.Value = True
        End If
    End Sub

    ''' <summary>
    ''' Grid output: SuGriglia must be True before ElaboraNuovo so the rows go to #TmpGrCEE, and the
    ''' default argument makes ElaboraNuovo open the grid afterwards.
    ''' </summary>
    Private Sub pVisualizzaSuGriglia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pVisualizzaSuGriglia.Click
        SuGriglia = True
        ElaboraNuovo()
    End Sub

    ''' <summary>
    ''' Runs only after a Yes on a prompt that shows both end dates; No is the default button.
    ''' ElaboraNuovo(True) fills #TmpGrCee without opening the grid, and those rows are then read
    ''' back for the export.
    ''' </summary>
    Private Sub EsportaXbrl_Click(sender As Object, e As EventArgs) Handles EsportaXbrl.Click
        If MsgBox("Esportazione XBRL bilancio riclassificato " + AaData.Value.ToString + "  " + AaDataPrec.Value.ToString + "" + vbLf + vbLf + " PROCEDO ", MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then

            SuGriglia = True
            ElaboraNuovo(True)
            Cursor = System.Windows.Forms.Cursors.WaitCursor
            Dim rsb As New Recordset
            Cursor = System.Windows.Forms.Cursors.Default


            ' Reads back only the columns needed for the export, ordered by ID, from the table
            ' ElaboraNuovo has just filled.
            rsb.Open(db, "select CodXbrl,Descrizione,Importo,ImportoPrec from #TmpGrCee ORDER BY ID", False, "", Nothing, False, False, Nothing, 30)
            rsb.MoveFirst()
            ' Hands the rows to EsportaCSV with "," as separator and "xls" as the extension
            ' argument.
            rsb.EsportaCSV("", "", True, True, False, ",", False, "xls", False)


            rsb.Dispose()

        End If

    End Sub

    ''' <summary>
    ''' Main routine shared by the print, grid and export paths. Validation failures show a message
    ''' and return before any table is touched. The steps are: reset the amounts, recompute the
    ''' balances, then make one pass over CEE that writes either report rows (st) or grid rows
    ''' (rsb). With EsportazioneXbrl True, the grid path stops after writing the rows.
    ''' </summary>
    Private Sub ElaboraNuovo(Optional ByVal EsportazioneXbrl As Boolean = False)

        Dim st As New Mpu
        ' Only DaData is checked against the current year; AaData is used as given.
        If DaData.Value < EsercizioContabileDaData Or DaData.Value > EsercizioContabileAaData Then
            MsgBlu(DaData, "dalla data " + DaData.Value.DATE + " non compresa nell'esercizio contabile", Me, 0, 0)
            Exit Sub
        End If
        If LabelApertPrec.Visible AndAlso (AaDataPrec.Value < EsercizioContabileDaDataPrec Or AaDataPrec.Value > EsercizioContabileAaDataPrec) Then
            MsgBlu(AaDataPrec, "alla data " + AaDataPrec.Value.DATE + " non compresa nell'esercizio contabile", Me, 0, 0)
            Exit Sub
        End If

        ' A control print always includes the codes, so StampoCodici is forced on.
        If StampaDiControllo.Value = True Then
            StampoCodici.Value = True
        End If

        ' Every amount is cleared first because CalcolaSaldiCee adds each balance onto the stored
        ' value. Without this reset, a second run would double the figures, for example 270
        ' becoming 540.
        db.Execute("Update Cee set importo=0,ImportoPrec=0 where 1=1", True)
        ' Test mode skips the movements and writes fixed values by DA on non-fixed rows: 2 for D,
        ' -1 for A, 3 for DA. ImportoPrec stays 0.
        If Test.Value = False Then


            ' Current year first, then the previous one; the EsercizioPrec flag makes each call
            ' write only its own column.
            CalcolaSaldiCee(DaData.Value, AaData.Value, False)
            CalcolaSaldiCee(DaDataPrec.Value, AaDataPrec.Value, True)

        Else
            db.Execute("update CEE set IMPORTO=2 where FISSO=FALSE AND DA='D'", True)
            db.Execute("update CEE set IMPORTO=-1 where FISSO=FALSE AND DA='A'", True)
            db.Execute("update CEE set IMPORTO=3 where FISSO=FALSE AND DA='DA'", True)
        End If


        Dim rsb As New Recordset ' per pvisualizzasugriglia
        Dim Note As String = ""
        Dim rs As Recordset
        ' Grid path: empties TmpGrCEE, creates the local #TmpGrCEE, and opens it with an
        ' always-false filter so rsb starts empty and only receives the rows added below.
        If SuGriglia Then
            db.Execute("Truncate Table TmpGrCEE", True)

            CreaTabellaLocale(db, "#TmpGrCEE", "")
            'apro aggiornabile
            rsb.Open(db, "select * from #TmpGrCEE where 1=0", False, "", Nothing, False, False, Nothing, 30)
        Else
            ' Report path: the header note lists each year's date range. It adds a warning when
            ' provisional automatic openings exist or when closing entries are missing.
            st.Apri(DbDitta, "StCee", "base", False, 1, "Bilancio riclassificato cee", 1, False, False, False, False)
            st.NuovaRiga()
            Dim VoceNote As String = "Esercizio contabile" + " dal " + DaData.Value.DATE + " al " + AaData.Value.DATE
            If VerifSeCiSonoRegistrazioniAutomaticheChiusura("AperProvv", EsercizioContabileDaData, EsercizioContabileAaData, db) Then
                VoceNote = VoceNote & vbCrLf & "(ci sono aperture automatiche provvisorie)"
            End If

            If VerifSeCiSonoRegistrazioniAutomaticheChiusura("SiaChiusEconChepatr", EsercizioContabileDaData, EsercizioContabileAaData, db) = False Then
                VoceNote = VoceNote & vbCrLf & "(non ci sono le scritture di chiusura esercizio contabile)"
            End If

            ' An empty previous-year selector prints "non selezionato" instead of a second date
            ' range.
            If EsercizioContabileXPrec.Value <> "" Then


                VoceNote = VoceNote + vbCrLf + "Esercizio precedente" + " dal " + DaDataPrec.Value.DATE + " al " + AaDataPrec.Value.DATE
                If VerifSeCiSonoRegistrazioniAutomaticheChiusura("AperProvv", EsercizioContabileDaDataPrec, EsercizioContabileAaDataPrec, db) Then
                    VoceNote = VoceNote & vbCrLf & "(ci sono aperture automatiche provvisorie)"
                End If
                If VerifSeCiSonoRegistrazioniAutomaticheChiusura("SiaChiusEconChepatr", EsercizioContabileDaDataPrec, EsercizioContabileAaDataPrec, db) = False Then
                    VoceNote = VoceNote & vbCrLf & "(non ci sono le scritture di chiusura esercizio contabile)"
                End If

            Else
                VoceNote = VoceNote & vbCrLf + "Esercizio precedente" + ": non selezionato"
            End If
            IntestaFoglio2(db, st, "Bilancio riclassificato", VoceNote, "", db.RicTabN("esercizicontabili", "descrizione", "cod", EsercizioContabileX.Value), "", False, False)
            If StampaDiControllo.Value = True Then
                Note = "STAMPA DI CONTROLLO:"
                Note = Note + vbCrLf + "vengono visulizzati in BLU i collegamenti con il piano dei conti"
                Note = Note + vbCrLf + "in ultima pagima vengono elencati i conti non collegati con la riclassificazione"
                Note = Note + vbCrLf + "vengono visulizzati in ROSSO: "
                Note = Note + vbCrLf + " - collegamenti errati"
                Note = Note + vbCrLf + " - saldo risultante dal piano dei conti con segno inverso (dare o avere) "

                st.StCampo("Note", Note, "", False)
            End If
            st.StCampo("Esercizio", Ge.DtToString(db.RicTabN("EserciziContabili", "al", "cod", EsercizioContabileX.Value)), "", False)
            st.StCampo("EsercizioPrec", Ge.DtToString(db.RicTabN("EserciziContabili", "al", "cod", EsercizioContabileXPrec.Value)), "", False)
            st.NuovaRiga()
        End If

        Cursor = WaitCursor
        rs = New Recordset
        ' The row order from ORDER BY COD is the layout order. Separators, total rows and the "/T"
        ' subtotal placement all rely on codes sorting parents before their children.
        rs.Open(db, "Select * FROM CEE WHERE 1=1 ORDER BY COD", False, "", Nothing, False, True, Nothing, 30)

        While Not rs.NoMatch
            ' A fixed row with a non-zero amount only raises a message; the row is still output.
            If rs.Field("FISSO").Value = True And rs.Field("importo").Value <> 0 Then
                MsgBox(rs.Field("cod").Value + " essendo fisso l'importo deve essere zero", MsgBoxStyle.Information)
            End If

            'STAMPO LE RIGHE PER RAGGRUPPARE
            Dim sDelimitatore As String = "▪"
            ' The glyph marks fixed rows apart from others and is used only in the printed
            ' description.
            If rs.Field("FISSO").Value = True Then sDelimitatore = "▫"
            If SuGriglia Then
                If rs.Field("tirarigaprima").Value = True Then 'questo è prima
                    rsb.AddNew()
                    rsb.Update()
                End If

            Else
                If rs.Field("nuovasezione").Value = True Then
                    st.FineRiga()
                    st.NuovaRiga()
                End If
                If rs.Field("SpazioPrima").Value <> 0 Then
                End If
                If rs.Field("tirarigaprima").Value = True Then 'questo è prima
                    st.NuovaRiga()
                    st.StCampo("lineaX", New String("_"c, 170), "", False)
                    st.FineRiga()
                End If
            End If
            Dim RicavoCod As String = String.Empty
            Dim k1 As Integer
            Dim k2 As Integer
            Dim Cod As String = rs.Field("cod").Value
            ' The level is the count of dots in cod. For example, "B.II.1" becomes "II.1" and then
            ' "1", so k2 = 2 and the field suffix is LIV2. More than six dots gives a message and
            ' leaves RicavoCod empty, so the description goes to the plain "descrizione" field.
            k1 = Cod.IndexOf(".")
            k2 = 0
            Do Until k1 = -1
                k2 = k2 + 1
                Cod = Mid(Cod, k1 + 2, Len(Cod))
                k1 = Cod.IndexOf(".")
            Loop
            Select Case k2
                Case 0
                    RicavoCod = "LIV0"
                Case 1
                    RicavoCod = "LIV1"
                Case 2
                    RicavoCod = "LIV2"
                Case 3
                    RicavoCod = "LIV3"
                Case 4
                    RicavoCod = "LIV4"
                Case 5
                    RicavoCod = "LIV5"
                Case 6
                    RicavoCod = "LIV6"
                Case Else
                    MsgBox("livello " + k2.ToString + " errato")
            End Select


            Dim k As Integer
            Dim Aaa As String = ""
            Dim TotImporto = New Decimal
            Dim TotImportoPrec = New Decimal

            ' A code containing "/T" is a total row: its amount is recomputed by CalcolaTot from
            ' the prefix before the last "/T". For example, "B.II/T" gives k = 4 and the prefix
            ' "B.II". Aaa then marks the row as a total for layout.
            k = rs.Field("cod").Value.ToString.LastIndexOf("/T")
            If k <> -1 Then
                Aaa = "► "
                TotImporto = CalcolaTot(Mid(rs.Field("cod").Value, 1, k) & "", False)
                TotImportoPrec = CalcolaTot(Mid(rs.Field("cod").Value, 1, k) & "", True)
            Else
                Aaa = ""
                TotImporto = rs.Field("importo").Value
                TotImportoPrec = rs.Field("importoPrec").Value
            End If

            ' Sign warnings use the raw totals before any sign change. A D row with a negative
            ' total, or an A row with a positive one, means the linked accounts sit on the
            ' opposite side. DA rows are never flagged. The previous-year warning is kept in
            ' sNoteAvere.
            Dim sNoteDare As String = ""
            Select Case rs.Field("DA").Value
                Case "D"
                    If TotImporto < 0 Then
                        sNoteDare = rs.Field("cod").Value + vbCrLf + rs.Field("descrizione").Value + " :" + vbCrLf + "è riferito a conti il cui saldo è in AVERE anzichè in DARE"
                    End If
                Case "A"
                    If TotImporto > 0 Then
                        sNoteDare = rs.Field("cod").Value + vbCrLf + rs.Field("descrizione").Value + " :" + vbCrLf + "è riferito a conti il cui saldo è in DARE anzichè in AVERE"
                    End If
            End Select

            Dim sNoteAvere As String = ""
            Select Case rs.Field("DA").Value
                Case "D"
                    If TotImportoPrec < 0 Then
                        sNoteAvere = rs.Field("cod").Value + vbCrLf + rs.Field("descrizione").Value + " :" + vbCrLf + "(prec) è riferito a conti il cui saldo è in AVERE anzichè in DARE"
                    End If
                Case "A"
                    If TotImportoPrec > 0 Then
                        sNoteAvere = rs.Field("cod").Value + vbCrLf + rs.Field("descrizione").Value + " :" + vbCrLf + "(prec) è riferito a conti il cui saldo è in DARE anzichè in AVERE"
                    End If
            End Select
            ' The warnings are printed only on paper; grid rows carry no notes.
            If SuGriglia = False Then
                If sNoteDare <> "" Then
                    st.NuovaRiga()
                    st.StCampo("Note", sNoteDare, "", False)
                    st.FineRiga()
                End If
                If sNoteAvere <> "" Then
                    st.NuovaRiga()
                    st.StCampo("Note", sNoteAvere, "", False)
                    st.FineRiga()
                End If
            End If

            ' Unless MantengoSegnoInPD is set, A rows are negated so avere balances show as
            ' positive. InvertiSegno then negates again on its own. For example, an A row at -500
            ' becomes 500, and with InvertiSegno it becomes -500.
            If MantengoSegnoInPD.Value = False Then
                Select Case rs.Field("DA").Value
                    Case "D"
                        TotImporto = TotImporto
                        TotImportoPrec = TotImportoPrec
                    Case "A"
                        TotImporto = TotImporto * -1
                        TotImportoPrec = TotImportoPrec * -1
                    Case "DA"
                        TotImporto = TotImporto
                        TotImportoPrec = TotImportoPrec
                End Select
            End If

            If rs.Field("InvertiSegno").Value = True Then
                TotImporto = TotImporto * -1
                TotImportoPrec = TotImportoPrec * -1
            End If

            ' Int rounds down, not toward zero: -1234.56 is stored as -1235 and 1234.56 as 1234.
            ' AspRiga 2 marks rows at LIV1 or LIV2.
            If SuGriglia Then
                rsb.AddNew()
                rsb.Field("cod").Value = rs.Field("cod").Value
                rsb.Field("codxbrl").Value = rs.Field("codxbrl").Value
                rsb.Field("descrizione").Value = rs.Field("descrizione").Value
                rsb.Field("importo").Value = Int(TotImporto)
                rsb.Field("importoprec").Value = Int(TotImportoPrec)
                If RicavoCod = "LIV1" Or RicavoCod = "LIV2" Then
                    rsb.Field("AspRiga").Value = 2
                End If

                rsb.Update()
                ' Empty rows act as grid separators after a total row and where tirarigaDOPO is
                ' set, matching the printed rules.
                If Aaa <> "" Then
                    rsb.AddNew()
                    rsb.Update()
                End If
                If rs.Field("tirarigaDOPO").Value = True Then
                    rsb.AddNew()
                    rsb.Update()
                End If

            Else

                ' On paper, total rows put their values in the importoTOT columns and other rows
                ' in importo, so totals sit in their own column.
                st.NuovaRiga()
                If StampoCodici.Value = True Then
                    st.StCampo("conto", rs.Field("cod").Value, "", False)
                End If
                st.StCampo("descrizione" + RicavoCod, sDelimitatore + Aaa + rs.Field("descrizione").Value, "", False)
                If Aaa <> "► " Then
                    st.StCampo("importo", TotImporto, "", False)
                    st.StCampo("importoPrec", TotImportoPrec, "", False)
                Else
                    st.StCampo("importoTOT", TotImporto, "", False)
                    st.StCampo("importoTOTPrec", TotImportoPrec, "", False)
                End If
                If StampoCodici.Value = True Then
                    st.StCampo("DA", LCase(rs.Field("DA").Value), "", False)
                    If rs.Field("InvertiSegno").Value = True Then
                        st.StCampo("InvertiSegno", "i", "", False)
                    End If
                End If
                st.FineRiga()

                ' A control print lists, under each row, the accounts linked to that code.
                If StampaDiControllo.Value = True Then
                    CollegamentiConPdcNuovo(rs.Field("cod").Value, RicavoCod, rs.Field("fisso").Value, st)
                End If
                If Aaa <> "" Then
                    st.NuovaRiga()
                    st.StCampo("lineaX", New String("_"c, 170), "", False)
                    st.FineRiga()

                End If
                If rs.Field("tirarigaDOPO").Value = True Then 'questo è dopo
                    st.NuovaRiga()
                    st.StCampo("lineaX", New String("_"c, 170), "", False)
                    st.FineRiga()
                End If
            End If
            rs.MoveNext()
        End While
        rs.Dispose()
        Cursor = Cursors.Default
        If SuGriglia = False Then
            st.FineRiga()
        End If


        If SuGriglia = False Then
            If StampaDiControllo.Value = True Then


                ' Appendix of the control print: accounts with CFP='P' whose ceedare is empty.
                st.NuovaRiga()
                st.NuovaRiga()
                st.StCampo("descrizioneLIV3", "Elenco conti non collegati con riclassificazione", "", False)
                st.FineRiga()
                Dim rs2 As New Recordset
                rs2.Open(db, "SELECT * FROM ANAGRAFICHE WHERE CFP='P'  ORDER BY COD", False, "", Nothing, False, True, Nothing, 30)
                While Not rs2.NoMatch
                    If rs2.Field("ceedare").Value = "" Then

                        st.NuovaRiga()
                        st.StCampo("CONTOPdc", rs2.Field("COD").Value, "", False)
                        st.StCampo("DESCRIZIONEPdc", rs2.Field("DESCRIZIONE1").Value, "", False)
                        st.FineRiga()

                    End If
                    rs2.MoveNext()
                End While

                rs2.Dispose()

                st.NuovaRiga()
                st.StCampo("descrizioneLIV3", "  ", "", False)
                st.FineRiga()

                st.NuovaRiga()

                st.StCampo("descrizioneLIV3", "Elenco conti collegati con codici riclassificazione non esistenti " & vbCrLf & "oppure con codici fissi ai quali non può essere collegato un conto", "", False)
                st.FineRiga()


                ' Second pass over the same accounts. It lists links to a code missing from CEE,
                ' and links to a code whose fisso is True.
                rs2.Open(db, "SELECT * FROM ANAGRAFICHE WHERE CFP='P'  ORDER BY COD", False, "", Nothing, False, True, Nothing, 30)
                While Not rs2.NoMatch
                    If rs2.Field("ceedare").Value <> "" Then
                        If Not db.Esiste("cee", "cod", rs2.Field("ceedare").Value) Then
                            st.NuovaRiga()
                            st.StCampo("CONTOPdc", rs2.Field("COD").Value, "", False)
                            st.StCampo("DESCRIZIONEPdc", rs2.Field("DESCRIZIONE1").Value + " collegato con " + rs2.Field("ceedare").Value + " non esistente", "", False)
                            st.FineRiga()
                        Else
                            If db.RicTabN("cee", "fisso", "cod", rs2.Field("ceedare").Value) Then
                                st.NuovaRiga()
                                st.StCampo("CONTOPdc", rs2.Field("COD").Value, "", False)
                                st.StCampo("DESCRIZIONEPdc", rs2.Field("DESCRIZIONE1").Value + " collegato con " + rs2.Field("ceedare").Value + " (collegamento con codice fisso)", "", False)
                                st.FineRiga()
                            End If

                        End If

                    End If
                    rs2.MoveNext()
                End While
                rs2.Dispose()

                st.FineRiga()
            End If
        End If


        ' rsb is closed before the grid opens. The grid query is taken from the view zTmpGrCee and
        ' redirected to the temporary table; Replace is case-sensitive, so only text spelled
        ' exactly "TmpGrCee" is changed.
        If SuGriglia Then
            rsb.Dispose()
            If EsportazioneXbrl = False Then
                ApreVisGriglia(Me.Text)

                VisGriglia.GrigliaMov.Db = db
                Note = EstraeStringaSqlDaVista(db, "zTmpGrCee")
                Note = Note.Replace("TmpGrCee", "#TmpGrCee")

                VisGriglia.TabellaPerAprireConDoppioClick.Text = "TmpGrCee"

                VisGriglia.GrigliaMov.ZRecordSource = Note
                VisGriglia.GrigliaMov.zValoreIniziale = Nothing

                VisGriglia.GrigliaMov.McRefresh1(False)
                VisGriglia.GrigliaMov.Visible = True
            End If

        Else
            st.FineRiga()
            st.FineStampa(False, "", "", "", False)
        End If

    End Sub
    ''' <summary>
    ''' Sums Importo, or ImportoPrec when EsercizioPrec is True, over the CEE codes strictly between
    ''' Cod and Cod+"Z". Rows containing "/T" are skipped so nested subtotals are not counted twice.
    ''' For example, with Cod "B.II", the rows "B.II.1" at 100 and "B.II.2" at 50 give 150, while
    ''' "B.II" itself is excluded by the strict "&gt;".
    ''' </summary>
    Private Function CalcolaTot(ByVal Cod As String, ByVal EsercizioPrec As Boolean) As Decimal
        CalcolaTot = 0
        Dim rs As New Recordset
        Dim Importo As Decimal = 0
        Dim Sql As String
        Sql = "SELECT * FROM CEE"
        Sql = Sql + " where " + Ge.Cw("cod", ">", Cod)
        Sql = Sql + " and " + Ge.Cw("cod", "<", Cod + "Z")
        rs.Open(db, Sql, False, "", Nothing, False, True, Nothing, 30)
        While Not rs.NoMatch
            Dim C1B As String = rs.Field("COD").Value
            Dim k As Integer = 0
            k = rs.Field("cod").Value.ToString.LastIndexOf("/T")

            If k = -1 Then
                If EsercizioPrec = False Then
                    Importo += rs.Field("importo").Value
                Else
                    Importo += rs.Field("importoPrec").Value
                End If
            End If
            rs.MoveNext()
        End While
        CalcolaTot = Importo
        rs.Dispose()
    End Function
    ''' <summary>
    ''' Recomputes balances for one date range and posts them into CEE. It first runs two grouped
    ''' movement queries: opening entries (CausaleArt APE or APEX), and all other entries. Closing
    ''' entries are filtered by the year's exclusion flag. It then walks each MASTRI code, adds each
    ''' account's balance onto the CEE row named in its CeeDare, and writes that total back.
    ''' </summary>
    Private Sub CalcolaSaldiCee(ByVal DaData As Date, ByVal AaData As Date, ByVal EsercizioPrec As Boolean)
        Cursor = WaitCursor

        Dim Sql As String
        Dim rs As New Recordset
        Sql = "SELECT Movimenti.cfp,Movimenti.conto, Sum(Movimenti.ImpoDare) AS SommaDiImpoDare, Sum(Movimenti.ImpoAvere) AS SommaDiImpoAvere"
        Sql = Sql + " FROM Movimenti LEFT JOIN Articoli ON (Movimenti.Articolo = Articoli.Articolo)"
        Sql = Sql + " WHERE " + Ge.Cw("Articoli.dt", ">=", DaData)
        Sql = Sql + " AND " + Ge.Cw("Articoli.dt", "<=", AaData)
        If EsercizioPrec = False Then
            Sql = Sql + cwChiusureAutomatiche(EscludoChiusure.Value)
        Else
            Sql = Sql + cwChiusureAutomatiche(EscludoChiusurePrec.Value)
        End If
        Sql = Sql + " AND ( " + Ge.Cw("Articoli.CausaleArt", "=", "APE")
        Sql = Sql + " or " + Ge.Cw("Articoli.CausaleArt", "=", "APEX") + ")"
        ' Grouping also by CausaleArt means APE and APEX give separate rows for the same account.
        Sql = Sql + " GROUP BY Movimenti.CFP, Movimenti.Conto, Articoli.CausaleArt"
        rs.Open(db, Sql, False, "", Nothing, False, False, Nothing, 30)

        Dim rs0 As New Recordset
        Sql = "SELECT Movimenti.cfp,Movimenti.conto,Sum(Movimenti.ImpoDare) AS SommaDiImpoDare, Sum(Movimenti.ImpoAvere) AS SommaDiImpoAvere"
        Sql = Sql + " FROM Movimenti LEFT JOIN Articoli ON (Movimenti.Articolo = Articoli.Articolo)"
        Sql = Sql + " WHERE " + Ge.Cw("Articoli.dt", ">=", DaData)
        Sql = Sql + " AND " + Ge.Cw("Articoli.dt", "<=", AaData)
        If EsercizioPrec = False Then
            Sql = Sql + cwChiusureAutomatiche(EscludoChiusure.Value)
        Else
            Sql = Sql + cwChiusureAutomatiche(EscludoChiusurePrec.Value)
        End If

        Sql = Sql + " AND " + Ge.Cw("Articoli.CausaleArt", "<>", "APE")
        Sql = Sql + " AND " + Ge.Cw("Articoli.CausaleArt", "<>", "APEX")
        Sql = Sql + " GROUP BY Movimenti.CFP, Movimenti.Conto"
        rs0.Open(db, Sql, False, "", Nothing, False, False, Nothing, 30)

        Dim SommaDare As Decimal
        Dim SommaAvere As Decimal
        Dim Saldo As Decimal
        Dim SaldoMastro As Decimal
        Dim SaldoDaRegistraz As Decimal

        Dim BilancioAperturaImp As Boolean


        Dim rsm As New Recordset
        ' The account range runs from the mastro code to the code plus ".zzzzzzzz", which takes in
        ' the accounts filed under that code.
        rsm.Open(db, "SELECT Cod, patrecon, DESCRIZIONE FROM MASTRI ORDER BY COD", False, "", Nothing, False, True, Nothing, 30)

        While Not rsm.NoMatch
            Dim rs1 As New Recordset
            Sql = "SELECT Cod,descrizione1,CFP, ContoRiepCF, PatrEcon,CEEDARE FROM ANAGRAFICHE WHERE CFP='P' "
            Sql = Sql + " and " + Ge.Cw("COD", ">=", rsm.Field("COD").Value)
            Sql = Sql + " AND " + Ge.Cw("COD", "<=", rsm.Field("COD").Value + ".zzzzzzzz")
            Sql = Sql + " ORDER BY COD"
            rs1.Open(db, Sql, False, "", Nothing, False, True, Nothing, 30)
            While Not rs1.NoMatch
                ' Accounts with CONTORIEPCF "P" are read directly; LeggeSommatorie receives both
                ' grouped recordsets and the account row.
                If rs1.Field("CONTORIEPCF").Value = "P" Then
                    LeggeSommatorie(SommaDare, SommaAvere, Saldo, SaldoMastro, rs, rs0, rs1, BilancioAperturaImp)
                End If

                If rs1.Field("CONTORIEPCF").Value <> "P" Then
                    ' Any other account is summed over the anagrafiche rows whose conto is this
                    ' code. The reset stops the previous account's total from carrying over; for
                    ' example, rows at 100 and -30 post 70.
                    SaldoMastro = 0
                    Dim rs11 As New Recordset
                    Sql = "select Cod,Descrizione1,CFP, ContoRiepCF from anagrafiche  Where " +
                        Ge.Cw("conto", "=", rs1.Field("cod").Value) + " order by cod"

                    rs11.Open(db, Sql, False, "", Nothing, False, True, Nothing, 30)
                    While Not rs11.NoMatch
                        LeggeSommatorie(SommaDare, SommaAvere, Saldo, SaldoDaRegistraz, rs, rs0, rs11, BilancioAperturaImp)
                        SaldoMastro = SaldoMastro + SaldoDaRegistraz
                        rs11.MoveNext()
                    End While
                    rs11.Dispose()
                End If
                ' A zero balance writes nothing. Otherwise it is added to the stored amount of the
                ' CeeDare row: a row already at 200 plus 70 becomes 270. Several accounts can feed
                ' the same row this way.
                If SaldoMastro <> 0 Then
                    Dim Cod As String = rs1.Field("cod").Value
                    'qui devo sommare all'importo già esistente
                    Dim importo As Decimal
                    If EsercizioPrec = False Then
                        importo = db.RicTabN("CEE", "Importo", "COD", rs1.Field("CeeDare").Value)
                    Else
                        importo = db.RicTabN("CEE", "ImportoPrec", "COD", rs1.Field("CeeDare").Value)
                    End If
                    importo = importo + SaldoMastro

                    If EsercizioPrec = False Then
                        db.UpDtTabN("CEE", "Importo", importo, "COD", rs1.Field("CeeDare").Value)
                    Else
                        db.UpDtTabN("CEE", "ImportoPrec", importo, "COD", rs1.Field("CeeDare").Value)
                    End If

                End If
                rs1.MoveNext()
            End While
            rs1.Dispose()
            rsm.MoveNext()
        End While
        rsm.Dispose()
        rs.Dispose()
        rs0.Dispose()
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Control-print detail: lists every CFP='P' account whose CEEDARE equals CodCee. For a fixed
    ''' code, a heading first says these links should not exist.
    ''' </summary>
    Private Sub CollegamentiConPdcNuovo(ByVal CodCee As String, ByVal Liv As String, ByVal Fisso As Boolean, ByVal St As Mpu)
        Dim rs As New Recordset
        rs.Open(db, "SELECT * FROM ANAGRAFICHE WHERE CFP='P' AND " + Ge.Cw("CEEDARE", "=", CodCee) + " ORDER BY COD", False, "", Nothing, False, True, Nothing, 30)
        If rs.NoMatch = False Then
            If Fisso Then
                St.NuovaRiga()
                St.StCampo("Note", CodCee + " non deve essere collegato con i seguenti conti:", "", False)
                St.FineRiga()

            End If
        End If

        While Not rs.NoMatch

                St.NuovaRiga()
                St.StCampo("CONTOPdc", rs.Field("COD").Value, "", False)
                St.StCampo("DESCRIZIONEPdc", rs.Field("DESCRIZIONE1").Value, "", False)
                St.FineRiga()
            rs.MoveNext()
        End While
        rs.Dispose()

    End Sub

    Private Sub AaData_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles AaData.zLeave

    End Sub

    Private Sub DaData_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles DaData.zLeave

    End Sub

    Private Sub EscludoChiusure_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object)

    End Sub
    Private Sub StampaDiControllo_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles StampaDiControllo.zLeave

    End Sub

    Private Sub LabelApertChius_Load(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' The button is disabled while the report is built and re-enabled once ElaboraNuovo returns.
    ''' </summary>
    Private Sub PConfermaStampaNuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PConfermaStampaNuovo.Click
        SuGriglia = False
        PConfermaStampaNuovo.Enabled = False
        ElaboraNuovo()
        PConfermaStampaNuovo.Enabled = True
    End Sub

    Private Sub LabelChiusure_Load(sender As Object, e As EventArgs)

    End Sub

    Private Sub PConfermaStampaVecchio_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Bottone1_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Opens the Chius form and then disposes this one.
    ''' </summary>
    Private Sub Label1_Click(sender As Object, e As EventArgs)
        ApreForm(TalreDor.Chius, Start, True, True)
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Opens the Chius form and keeps this form open.
    ''' </summary>
    Private Sub pChiusure_Click(sender As Object, e As EventArgs) Handles pChiusure.Click
        ApreForm(TalreDor.Chius, Start, True, True)
    End Sub

    Private Sub EscludoChiusure_zLeave_1(ByVal Valore As Object, ByVal ValorePrec As Object) Handles EscludoChiusure.zLeave

    End Sub
End Class
