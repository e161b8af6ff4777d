' A form that exports document rows to a semicolon-separated CSV file, filtered by year, date
' range, document type and an account range. Load sets default values and restores the saved
' export code. The lookup handlers then cascade: the year sets the dates and reruns the
' document-type handler, and a CFP change resets the account range. The export button validates
' its inputs and fills the TmpGrMovimentiPerTipoDoc table through LeggeRigheDocumenti. It then
' reads that table back with renamed columns and exports it.
Imports MdbSQL
Imports Extensions
Imports GeneralCls
Imports MpuRe2
Imports BrariZa
Imports Utility

Public Class ReportPersonalizzati
    Const Tabe As String = "Articoli"
    Dim EN As New Mengine
    Dim db As New Mdb
    Dim Ge As New GeneralCls.GeneralCls
    ''' <summary>
    ''' Decimal settings read from TIPIFATTURE whenever the document type is chosen.
    ''' </summary>
    Private DecP As Integer
    Private DecQ As Integer
    Private Shared mylogger As Logger = LOGGERINIT.myLogger

    Private Sub MovimentiPerTipoDoc_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        McHelp1.zCaption = "clicca qui per istruzioni su " & Me.Text
        db.Open(EN, DbDitta.StrConn, Start, Me, Nothing, False, False)
        Ge.SettaDbSuTuttiGliRt(Me, db)
        ' Year and document type start from the row whose predef column is -1.
        AnnoX.Value = db.RicTabN("anni", "anno", "predef", -1)
        TipoDocX.Value = db.RicTabN("tipifatture", "cod", "predef", -1)
        Dim User As String = Ge.ReadINIfile(db, "DatiDitta", "UtenteFunzioniPersonalizzate", "")

        ' The lookup offers only FunzioniPersonalizzate rows of type EsportaDDT for the user
        ' stored in the DatiDitta settings. The last code chosen is then restored from the section
        ' named after this form.
        CodImportazione.zRecordSource = "Select * from FunzioniPersonalizzate where " & Ge.Cw("tipo", "=", "EsportaDDT") & " and " & Ge.Cw("utente", "=", User)
        CodImportazione.Value = Ge.ReadINIfile(db, Name, "CodImportazione", "")
        CodImportazione.Focus()

    End Sub

    Private Sub MovimentiPerTipoDoc_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        db.mClose()
    End Sub

    Private Sub AnnoX_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles AnnoX.Trovato
        ' Choosing a year sets the whole calendar year, e.g. 2024 gives 01/01/2024 to 31/12/2024.
        ' The document-type handler then runs again so DecQ, DecP and CFP follow the current type.
        DaData.Value = New Date(CInt(AnnoX.Value), 1, 1)
        AaData.Value = New Date(CInt(AnnoX.Value), 12, 31)
        TipoDocX_Trovato(0, Nothing, Nothing)
    End Sub

    Private Sub TipoDocX_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles TipoDocX.Trovato
        ' All three values are looked up by the same COD. Assigning CFP feeds the account range
        ' used in the query filter.
        DecQ = db.RicTabN("TIPIFATTURE", "DecQ", "COD", TipoDocX.Value)
        DecP = db.RicTabN("TIPIFATTURE", "DecP", "COD", TipoDocX.Value)
        CFP.Value = db.RicTabN("TIPIFATTURE", "CFP", "COD", TipoDocX.Value)

    End Sub

    Private Sub TipoDocX_Leave(sender As Object, e As EventArgs) Handles TipoDocX.Leave
        If TipoDocX.Value = "" Then Exit Sub
    End Sub



    Private Sub pTutti_Click(sender As Object, e As EventArgs) Handles pTutti.Click
        ' The range becomes the first and last Cod in Anagrafiche for the current CFP, so every
        ' account of that CFP is included.
        DaConto.Value = db.PrimoValore("Anagrafiche", "Cod", "CFP", CFP.Value)
        AaConto.Value = db.UltimoValore("Anagrafiche", "Cod", New Object() {"CFP", CFP.Value}, False)
    End Sub

    Private Sub CFP_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles CFP.Trovato
        ' Both account lookups are reconfigured and relabelled for the new CFP. The range is then
        ' reset through pTutti, so each CFP change discards a range typed by hand.
        CFPTrovato(CStr(CFP.Value), DaConto, True)
        DaConto.zCaption = "Da " & DaConto.zCaption
        CFPTrovato(CStr(CFP.Value), AaConto, True)
        AaConto.zCaption = "A " & AaConto.zCaption
        pTutti.PerformClick()
    End Sub

    Private Sub pVisualizzaSuGriglia_Click(sender As Object, e As EventArgs) Handles pVisualizzaSuGriglia.Click
        ' The export code must exist before the document type is checked; either failure stops
        ' before any table is touched.
        If Not db.Esiste("FunzioniPersonalizzate", "Cod", CodImportazione.Value) Then
            MsgBox("Selezionare un codice importazione", MsgBoxStyle.Information)
            Exit Sub
        End If


        If TipoDocX.Value = "" Then
            MsgBox("Selezionare un tipo documento", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim St As New MpuRe2.Mpu
        Cursor = Cursors.WaitCursor
        Dim RsTmpGrMovimentiPerTipoDoc As New Recordset
        ' The temp table is emptied on every export. Opening it with "where 1=0" gives an empty
        ' recordset that only receives new rows.
        db.Execute("Truncate Table TmpGrMovimentiPerTipoDoc", True)
        RsTmpGrMovimentiPerTipoDoc.Open(db, "select * from TmpGrMovimentiPerTipoDoc where 1=0", False, "", Nothing, False, False, Nothing, 30)
        LeggeRigheDocumenti(RsTmpGrMovimentiPerTipoDoc, St)
        RsTmpGrMovimentiPerTipoDoc.Dispose()
        ' CodDistributore joins Cfp and Conto, e.g. "C" and "00123" give "C00123" when both are
        ' text.
        Dim t As String = "Select NDoc as Ndocumento,DtDoc as DataDocumento,(Cfp+Conto) as CodDistributore,CodDest as CodRivendita,Codiceriga as CodLavorazione,Descrizione,Quantita,Prezzo,Sc1 as Sconto,Importo,id,aspriga from TmpGrMovimentiPerTipoDoc "
        Dim RsApp As New Recordset
        RsApp.Open(db, t, False, "", Nothing, False, True, Nothing, 30)
        Dim Lic As Boolean = Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.uMpuWebReport)
        ' The license check result is passed into the CSV export, which uses ";" as the separator.
        RsApp.EsportaCSV("", "", True, Lic, False, ";", True, "csv", False)

        Cursor = Cursors.Default
        RsApp.Dispose()
    End Sub

    Private Sub LeggeRigheDocumenti(RsTmpGrRsMovimentiPerTipoDoc As Recordset, St As MpuRe2.Mpu)
        Cursor = Cursors.WaitCursor
        Dim RsDoc As New Recordset
        Dim s As String = "select * from Q_MovimentiPerTipoDoc "
        s += " where " & Ge.Cw("Anno", "=", AnnoX.Value)
        s += " and " & Ge.Cw("dt", ">=", DaData.Value) & " and " & Ge.Cw("dt", "<=", AaData.Value)
        s += " And " & Ge.Cw("CFP", "=", CFP.Value)
        ' An empty upper account selects the single DaConto account; otherwise the range is
        ' inclusive at both ends.
        If AaConto.Value = "" Then
            s += " And " & Ge.Cw("Conto", "=", DaConto.Value)
        Else
            s += " And " & Ge.Cw("Conto", ">=", DaConto.Value) & " And " & Ge.Cw("Conto", "<=", AaConto.Value)
        End If

        If TipoDocX.Value <> "" Then s += " and " & Ge.Cw("TipoDoc", "=", TipoDocX.Value)
        ' The sort fixes the order in which rows are appended, grouping each document's rows by
        ' position.
        s += " ORDER BY TipoDoc, Anno, Nprot, Est, Posi"
        RsDoc.Open(db, s, False, "", Nothing, False, True, Nothing, 30)

        Do Until RsDoc.NoMatch
            ' Credit-note rows (NOTAVAR "1") are negated: Prezzo 10 and Importo 50 become -10 and
            ' -50. Quantita and discounts keep their sign.
            Dim Segno As Integer = 1
            If RsDoc.Field("NOTAVAR").Value = "1" Then
                Segno = -1
            End If
            RsTmpGrRsMovimentiPerTipoDoc.AddNew()
            RsTmpGrRsMovimentiPerTipoDoc.Field("Tipo").Value = RsDoc.Field("TipoDoc").Value
            RsTmpGrRsMovimentiPerTipoDoc.Field("Ndoc").Value = RsDoc.Field("NDoc").Value
            ' Only the date part of Dtdoc is stored.
            RsTmpGrRsMovimentiPerTipoDoc.Field("DtDoc").Value = RsDoc.Field("Dtdoc").Value.date
            RsTmpGrRsMovimentiPerTipoDoc.Field("Cfp").Value = RsDoc.Field("Cfp").Value
            RsTmpGrRsMovimentiPerTipoDoc.Field("Conto").Value = RsDoc.Field("Conto").Value
            ' A missing destination code shows a message for that row, but the row is still copied
            ' with the empty code.
            If RsDoc.Field("CODDEST").Value = "" Then
                MsgBox("Documento" & RsDoc.Field("TipoDoc").Value & " " & RsDoc.Field("NDoc").Value & vbCrLf & "Codice destinazione mancante")
            End If
            RsTmpGrRsMovimentiPerTipoDoc.Field("CodDest").Value = RsDoc.Field("CODDEST").Value
            RsTmpGrRsMovimentiPerTipoDoc.Field("Codiceriga").Value = RsDoc.Field("Codiceriga").Value
            RsTmpGrRsMovimentiPerTipoDoc.Field("Descrizione").Value = RsDoc.Field("Descrizione").Value
            RsTmpGrRsMovimentiPerTipoDoc.Field("Quantita").Value = RsDoc.Field("Quantita").Value
            RsTmpGrRsMovimentiPerTipoDoc.Field("Prezzo").Value = RsDoc.Field("Prezzo").Value * Segno
            RsTmpGrRsMovimentiPerTipoDoc.Field("SC1").Value = RsDoc.Field("sC1").Value
            RsTmpGrRsMovimentiPerTipoDoc.Field("SC2").Value = RsDoc.Field("sC2").Value
            RsTmpGrRsMovimentiPerTipoDoc.Field("SC3").Value = RsDoc.Field("sC3").Value
            RsTmpGrRsMovimentiPerTipoDoc.Field("Importo").Value = RsDoc.Field("Importo").Value * Segno
            RsTmpGrRsMovimentiPerTipoDoc.Update()
            RsDoc.MoveNext()
        Loop
        RsDoc.Dispose()
    End Sub

    Private Sub SoloDocumentiDaScaricare_zLeave(Valore As Object, ValorePrec As Object)

    End Sub

    Private Sub CodImportazione_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles CodImportazione.Trovato
        ' Saves the chosen code under this form's name so the next Load restores it.
        Ge.WriteINIfile(db, Name, "CodImportazione", CodImportazione.Value.ToString)
    End Sub
End Class
