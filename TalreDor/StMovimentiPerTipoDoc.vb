' Builds a report of document movements by document type for one customer/supplier group, an
' account or account range, and a date window. Either grid button empties the work table
' TmpGrMovimentiPerTipoDoc and fills it with a header row per document, optional line rows, a
' per-document "Tot." row and a closing grand-total row, then opens VisGriglia on that table.
' pVisualizzaSuGriglia reads one query whose rows are document lines and finds document boundaries
' by comparing keys. pVisualizzaSuGrigliaNuovo reads one row per document and loads each
' document's lines in a nested query. The filter controls, the open connection db and the decimal
' settings DecQ and DecP are shared by both paths.
Imports BrariZa
Imports MdbSQL
Imports MpuRe2

Public Class StMovimentiPerTipoDoc
    Private Const Tabe As String = "Articoli"
    Dim EN As New Mengine
    ''' <summary>
    ''' Connection opened in Load and closed in FormClosing; every lookup, query and work-table
    ''' write in this form goes through it.
    ''' </summary>
    Dim db As New Mdb
    Dim Ge As New GeneralCls.GeneralCls

    Private Shared mylogger As Extensions.Logger = Utility.LOGGERINIT.myLogger
    Private SuGriglia As Boolean
    ''' <summary>
    ''' Price and quantity decimals of the selected document type, set in TipoDocX_Trovato; they
    ''' format the grid columns and are passed to LeggeCosti, so both keep the last type chosen.
    ''' </summary>
    Private DecP As Integer
    Private DecQ As Integer

    ''' <summary>
    ''' Opens the connection, binds it to the form's lookup controls, preselects the year and type
    ''' marked as default, and starts in line-detail mode.
    ''' </summary>
    Private Sub StMovimentiPerTipoDoc_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        McHelp1.zCaption = "clicca qui per istruzioni su " & Text
        db.Open(EN, DbDitta.StrConn, Start, Me, Nothing, False, False)
        ' Must come after db.Open, because the controls it configures need the open connection
        ' before they can resolve codes.
        Ge.SettaDbSuTuttiGliRt(Me, db)

        ' Both lookups pick the row whose predef column equals -1, the default flag; if no row
        ' carries it the control is left with whatever RicTabN returns.
        AnnoX.Value = db.RicTabN("anni", "anno", "predef", -1)
        TipoDocX.Value = db.RicTabN("tipifatture", "cod", "predef", -1)

        AncheEstremiScarichi.Value = False
        ' Setting detail mode here fires OptDettaglioRighe_CheckedChanged, which enables the
        ' line-detail options panel.
        OptDettaglioRighe.Checked = True
    End Sub

    Private Sub StMovimentiPerTipoDoc_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        db.mClose()
    End Sub

    ''' <summary>
    ''' A chosen year resets the date window to the whole calendar year, e.g. 2023 gives 1 Jan 2023
    ''' to 31 Dec 2023, then refreshes everything that depends on the document type.
    ''' </summary>
    Private Sub AnnoX_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles AnnoX.Trovato
        DaData.Value = New DateTime(CInt(AnnoX.Value), 1, 1)
        AaData.Value = New DateTime(CInt(AnnoX.Value), 12, 31)
        ' Called directly with empty arguments because the type handler reads only control values
        ' and ignores its parameters.
        TipoDocX_Trovato(0, vbNullString, vbNullString)
    End Sub

    ''' <summary>
    ''' Refreshes the settings that depend on the document type: the info label, whether the "only
    ''' documents still to be discharged" filter is allowed, the decimal places and the
    ''' customer/supplier group.
    ''' </summary>
    Private Sub TipoDocX_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles TipoDocX.Trovato
        LabelImpostazioniTipoDoc.zText = FunzioniComuni.SettaLabelImpostazioniTipoDoc(TipoDocX.Value, AnnoX.Value, db)

        ' The filter is cleared on every type change, so a value picked for an earlier type cannot
        ' stay applied to a type that does not allow it.
        SoloDocumentiDaScaricare.Value = False
        SoloDocumentiDaScaricare.Enabled = False
        ' Only the six TipoLogiaDoc values listed enable the filter (transport documents, orders
        ' and offers on either side); any other value, including an unknown type, leaves it off.
        Select Case CStr(db.RicTabN("TIPIFATTURE", "TipoLogiaDoc", "COD", TipoDocX.Value))
            Case "c-DDT", "c-ORD", "c-OFF", "f-DDT", "f-ORD", "f-OFF"
                SoloDocumentiDaScaricare.Enabled = True
            Case Else
        End Select

        ' DecQ and DecP are read afresh on every type change; the grid columns built later take
        ' whichever values were read last.
        DecQ = db.RicTabN("TIPIFATTURE", "DecQ", "COD", TipoDocX.Value)
        DecP = db.RicTabN("TIPIFATTURE", "DecP", "COD", TipoDocX.Value)

        ' Writing CFP may fire CFP_Trovato, which sets up the account range for the new group.
        CFP.Value = db.RicTabN("TIPIFATTURE", "CFP", "COD", TipoDocX.Value)

    End Sub

    ''' <summary>
    ''' Clearing the type code by hand does not fire Trovato, so this resets the label and the
    ''' discharge filter to match an empty type.
    ''' </summary>
    Private Sub TipoDocX_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TipoDocX.Leave
        If TipoDocX.Value = "" Then
            LabelImpostazioniTipoDoc.zText = ""
            SoloDocumentiDaScaricare.Value = False
            SoloDocumentiDaScaricare.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Fills the account range with the first and last Cod of the current CFP group in Anagrafiche,
    ''' so the report spans the whole group.
    ''' </summary>
    Private Sub pTutti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pTutti.Click
        DaConto.Value = db.PrimoValore("Anagrafiche", "Cod", "CFP", CFP.Value)
        AaConto.Value = db.UltimoValore("Anagrafiche", "Cod", New Object() {"CFP", CFP.Value}, False)
    End Sub

    ''' <summary>
    ''' Points both account lookups at the chosen group, prefixes their captions with "Da " and "A
    ''' ", then presets the full range through pTutti.
    ''' </summary>
    Private Sub CFP_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles CFP.Trovato
        FunzioniComuni.CFPTrovato(CFP.Value, DaConto, True)
        DaConto.zCaption = "Da " & DaConto.zCaption
        FunzioniComuni.CFPTrovato(CFP.Value, AaConto, True)
        AaConto.zCaption = "A " & AaConto.zCaption
        ' PerformClick runs pTutti_Click, so the range defaults to every account in the group as
        ' soon as the group is known.
        pTutti.PerformClick()
    End Sub

    ''' <summary>
    ''' Limits the destination lookup to the Anagrafiche_R rows of the selected group and starting
    ''' account, so a destination can only be chosen from that account's own addresses.
    ''' </summary>
    Private Sub DaConto_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles DaConto.Trovato
        SoloCodDest.zRecordSource = "SELECT  CodDest ,ragsocb as Indirizzo" _
        & " ,  tipo,posi, id" _
        & " from Anagrafiche_R where " & _
        Ge.Cw("cfp", CFP.Value) & _
        " and " & Ge.Cw("cod", "=", DaConto.Value)
    End Sub

    ''' <summary>
    ''' A filled end account means a range of accounts, where a single destination code has no
    ''' meaning, so the destination filter is cleared and locked.
    ''' </summary>
    Private Sub AaConto_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles AaConto.Trovato
        SoloCodDest.Value = ""
        SoloCodDest.Enabled = False
    End Sub

    ''' <summary>
    ''' An empty end account means a single account again, so the destination filter can be used.
    ''' </summary>
    Private Sub AaConto_zInBianco() Handles AaConto.zInBianco
        SoloCodDest.Enabled = True
    End Sub

    ''' <summary>
    ''' Summary mode has no line rows, so it forces valuation at the document price and turns off
    ''' discharge details, which only line rows can show.
    ''' </summary>
    Private Sub OptDettaglioRighe_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptDettaglioRighe.CheckedChanged
        If OptDettaglioRighe.Checked Then
            PanelDettaglioRighe.Enabled = True
        Else
            PanelDettaglioRighe.Enabled = False
            OptValPrezzoDocumento.Checked = True
            AncheEstremiScarichi.Value = False

        End If
    End Sub

    ''' <summary>
    ''' Row-based report: clears the work table, fills it through LeggeRigheDocumenti, then builds
    ''' the grid caption and chooses the columns for the current mode.
    ''' </summary>
    Private Sub pVisualizzaSuGriglia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pVisualizzaSuGriglia.Click
        Dim Mpu As New MpuRe2.Mpu

        Me.Cursor = Cursors.WaitCursor

        Dim RsTmpGrRsMovimentiPerTipoDoc As New Recordset
        ' The table is truncated before filling, so each run shows only its own rows and nothing
        ' from the previous report.
        db.Execute("Truncate Table TmpGrMovimentiPerTipoDoc", True)
        ' The where 1=0 clause returns no rows; the recordset serves only to append new records
        ' through AddNew and Update.
        RsTmpGrRsMovimentiPerTipoDoc.Open(db, "select * from TmpGrMovimentiPerTipoDoc where 1=0", False, "", Nothing, False, False, Nothing, 30)

        LeggeRigheDocumenti(RsTmpGrRsMovimentiPerTipoDoc, Mpu)
        RsTmpGrRsMovimentiPerTipoDoc.Dispose()

        Me.Cursor = Cursors.Default

        Dim C As String = ""

        ' The caption repeats the chosen filters: type code and description, the discharge filter
        ' caption, the date window, the account or account range, and in detail mode the valuation
        ' used.
        C = Text + vbCrLf _
        + TipoDocX.Value + " " _
        + db.RicTabN("TIPIFATTURE", "descrizione", "cod", TipoDocX.Value)

        If SoloDocumentiDaScaricare.Value = True Then
            C = C & SoloDocumentiDaScaricare.zCaption
        End If

        C = C + " dal " _
        + DaData.Value.DATE + " al " _
        + AaData.Value.DATE

        ' An empty end account means one account, so its name is looked up and shown; a range
        ' shows only its two ends.
        If AaConto.Value = "" Then

            C = C + " " + CFP.Value _
            + " " + DaConto.Value _
            + " " + db.RicTabN("anagrafiche", "descrizione1", "cfp", CFP.Value, "cod", DaConto.Value)

        Else

            C = C + " " + CFP.Value _
            + " da " + DaConto.Value _
            + " a " + AaConto.Value

        End If


        If OptDettaglioRighe.Checked Then
            If OptValPrezzoDocumento.Checked Then
                C = C & " valorizzato al prezzo inserito sul documento"
            End If
            If OptValPrezzoUltimoAcq.Checked Then
                C = C & " valorizzato a " & OptValPrezzoUltimoAcq.Text
            End If
            If OptValPrezzoMedioAcq.Checked Then
                C = C & " valorizzato a " & OptValPrezzoMedioAcq.Text
            End If
            If OptValPrezzoUltimoVend.Checked Then
                C = C & " valorizzato a " & OptValPrezzoUltimoVend.Text
            End If
            If OptValPrezzoMedioVend.Checked Then
                C = C & " valorizzato a " & OptValPrezzoMedioVend.Text
            End If
        End If

        FunzioniComuni.ApreVisGriglia(C)
        VisGriglia.GrigliaMov.Db = db

        VisGriglia.TabellaPerAprireConDoppioClick.Text = "TmpGrMovimentiPerTipoDoc"
        ' Detail mode lists line columns; summary mode lists the header fields that
        ' IntestaDocumento writes together with the importo carried by the "Tot." rows.
        If OptDettaglioRighe.Checked Then

            ' Discharged and remaining quantities are shown only when discharge details were asked
            ' for and the type allows the discharge filter, i.e. one of the six TipoLogiaDoc
            ' values.
            If AncheEstremiScarichi.Value = True And SoloDocumentiDaScaricare.Enabled = True Then
                VisGriglia.GrigliaMov.ZRecordSource = "Select tipo, NProt,DT as Data," _
                & "EstremiDocumento,Codiceriga as Codice,Descrizione,um as um_," _
                & "quantita,scarico,rimanenza,Prezzo,Sconti,Importo,nreg" & _
                ",id,aspriga" & _
                " from TmpGrMovimentiPerTipoDoc "
            Else
                VisGriglia.GrigliaMov.ZRecordSource = "Select tipo, NProt,DT as Data," _
                & "EstremiDocumento,Codiceriga as Codice,Descrizione,um as um_," _
                & "quantita,Prezzo,Sconti,Importo,nreg" & _
                ",id,aspriga" & _
                " from TmpGrMovimentiPerTipoDoc "
            End If
        Else
            ' Summary columns: every header row leaves importo empty, so in this mode amounts
            ' appear only on the "Tot." rows.
            VisGriglia.GrigliaMov.ZRecordSource = "Select tipo, NProt,DT as Data," _
            & "Ndoc,DtDoc,Conto,DescrConto,coddest,cautrasp,importo,nreg" & _
            ",id,aspriga" & _
            " from TmpGrMovimentiPerTipoDoc "

        End If

        VisGriglia.GrigliaMov.zValoreIniziale = Nothing

        ' Sets decimals per column: quantity, discharged and remaining use DecQ and price uses
        ' DecP, all taken from the document type last selected.
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Quantita", DecQ))
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Scarico", DecQ))
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Rimanenza", DecQ))
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Prezzo", DecP))
        VisGriglia.GrigliaMov.McRefresh1(False)
        VisGriglia.GrigliaMov.Visible = True

    End Sub

    ''' <summary>
    ''' Reads the lines of every matching document in key order and writes the rows in sequence: a
    ''' header when a new document starts, a line row per line in detail mode, and a "Tot." row when
    ''' the document ends. The work table is filled purely by append order, so the grid relies on
    ''' the order of these writes.
    ''' </summary>
    Private Sub LeggeRigheDocumenti(ByVal RsTmpGrRsMovimentiPerTipoDoc As Recordset, ByVal St As MpuRe2.Mpu)

        Dim ImpC As Decimal = 0.0
        Dim UMc As String = ""
        Dim PuMC As Decimal = 0.0
        Dim UMvC As String = ""
        Dim PUUvC As Decimal = 0.0
        Dim PuMvC As Decimal = 0.0

        Me.Cursor = Cursors.WaitCursor


        Dim TipoDocPrec As String = ""
        Dim ContaDoc As Decimal = 0
        Dim TotImporto As Decimal = 0

        Dim RsArt As New Recordset
        Dim C2 As String

        ' Each filter is a Ge.Cw clause joined with " and "; year, date window and group always
        ' apply, the remaining ones only when their control is filled or set.
        C2 = "select * from Q_MovimentiPerTipoDoc "
        C2 = C2 & " where " & Ge.Cw("Anno", "=", AnnoX.Value)
        C2 = C2 & " and " & Ge.Cw("dt", ">=", DaData.Value) _
        & " and " & Ge.Cw("dt", "<=", AaData.Value)

        C2 = C2 & " And " & Ge.Cw("CFP", "=", CFP.Value)
        ' An empty end account means a single account (Conto = DaConto); otherwise Conto must fall
        ' between the two ends, both included.
        If AaConto.Value = "" Then
            C2 = C2 & " And " & Ge.Cw("Conto", "=", DaConto.Value)
        Else
            C2 = C2 & " And " & Ge.Cw("Conto", ">=", DaConto.Value) _
            & " And " & Ge.Cw("Conto", "<=", AaConto.Value)
        End If

        If TipoDocX.Value <> "" Then
            C2 = C2 & " and " & Ge.Cw("TipoDoc", "=", TipoDocX.Value)
        End If

        If SoloDocumentiDaScaricare.Value = True Then
            C2 = C2 & " and " & Ge.Cw("Fatturo", "=", True)
        End If

        If SoloCauTrasp.Value <> "" Then
            C2 = C2 & " and " & Ge.Cw("CauTrasp", "=", SoloCauTrasp.Value)
        End If

        ' The ordering keeps every line of a document together and in position order, which the
        ' key comparison in the loop needs to detect where a document begins and ends.
        C2 = C2 & " ORDER BY TipoDoc, Anno, Nprot, Est, Posi"


        RsArt.Open(db, C2, False, "", Nothing, False, True, Nothing, 30)

        Dim DocumentoIntestato As Boolean = False

        ' The loop runs until NoMatch reports that no record is left; if no row matches, only the
        ' closing blank and grand-total rows get written.
        While Not RsArt.NoMatch

            ' The key is TipoDoc, Nprot and Est joined together, e.g. "DDT" with 12 and "B" gives
            ' "DDT12B"; any change starts a new document.
            If TipoDocPrec <> RsArt.Field("TipoDoc").Value & RsArt.Field("Nprot").Value.ToString & RsArt.Field("Est").Value Then
                ' The previous document is closed only if it was actually headed, so a document
                ' skipped by a filter never gets a "Tot." row.
                If TipoDocPrec <> "" And DocumentoIntestato = True Then
                    ChiudeDocumento(RsTmpGrRsMovimentiPerTipoDoc, ContaDoc)
                End If
                DocumentoIntestato = False
                ' The destination filter is checked per document here rather than in the query; a
                ' skipped document leaves TipoDocPrec unchanged, so each of its lines fails the
                ' key test again and is skipped the same way.
                If SoloCodDest.Value <> "" Then
                    If RsArt.Field("CODDEST").Value <> SoloCodDest.Value Then
                        GoTo proxriga
                    End If
                End If

                ' Asks how far this document has already been invoiced; the code 0 to 5 is turned
                ' into a note, and any other value gives "non previsto".
                Dim GiaFatturato As Integer = FunzioniComuni.VerficaSeDocumentoFatturato(RsArt.Field("articolo").Value, RsArt.Field("TipologiaDoc").Value, db, False)

                Dim C As String

                Select Case GiaFatturato
                    Case "0"
                        C = ""
                    Case "1"
                        C = "Documento già parzialmente fatturato"
                    Case "2"
                        C = "Documento già fatturato"
                    Case "3"
                        C = "Documento già fatturato con raggruppamento righe"
                    Case "4"
                        C = "Documento già fatturato in parte senza raggruppamento righe ed in parte con raggruppamento righe"
                    Case "5"
                        C = "Documento con sole righe da non fatturare"
                    Case Else
                        C = "non previsto"
                End Select

                ' Only code 3, invoiced with grouped lines, appends the list of invoices that
                ' contain the document.
                If GiaFatturato <> 0 And GiaFatturato = 3 Then
                    C = C & FunzioniComuni.RestituisceSuQualiFattureDocumentoFatturato(RsArt.Field("articolo").Value, RsArt.Field("TipologiaDoc").Value, db)
                End If

                ' With the discharge filter on, a document marked fatturo that is fully invoiced
                ' (code 2 or 3) is dropped; its lines are skipped one by one as described above.
                If SoloDocumentiDaScaricare.Value = True Then
                    If RsArt.Field("fatturo").Value = True Then
                        If GiaFatturato = 2 Or GiaFatturato = 3 Then
                            GoTo proxriga
                        End If
                    End If
                End If

                IntestaDocumento(RsArt, RsTmpGrRsMovimentiPerTipoDoc, C)

                DocumentoIntestato = True

                ' The key is stored only after the header is written, and ContaDoc restarts, so
                ' the document total counts only this document's lines.
                TipoDocPrec = RsArt.Field("TipoDoc").Value & RsArt.Field("Nprot").Value.ToString & RsArt.Field("Est").Value

                ContaDoc = 0.0
            End If

            Dim EstremiDocumento As String = ""
            Dim ScaricoRest As Decimal = 0
            ' Discharge details are read only on request; ScaricoRest stays 0 otherwise, which
            ' makes Rimanenza equal the full quantity.
            If AncheEstremiScarichi.Value = True Then

                EstremiDocumento = LeggeEstremiDdtOrdiniLotti(RsArt, RsArt.Field("TipologiaDoc").Value, ScaricoRest)

            End If

            Dim NomeLotto As String = FunzioniComuni.LeggeLotto(RsArt, db)

            ' When NOTAVAR is "1" the price and amount of every line of that document change sign,
            ' e.g. quantity 3 at 10 writes Prezzo -10 and Importo -30, and both totals drop by 30;
            ' the quantity keeps its sign.
            Dim VarXNota As Integer = 1
            If RsArt.Field("NOTAVAR").Value = "1" Then
                VarXNota = -1
            End If

            Dim PrezzoP As Decimal = 0
            Dim ImportoP As Decimal = 0
            ' Document price uses the amount stored on the line; any other option reprices the
            ' line and recomputes the amount as quantity times the chosen price.
            If OptValPrezzoDocumento.Checked Then

                PrezzoP = RsArt.Field("Prezzo").Value
                ImportoP = RsArt.Field("Importo").Value
            Else


                ' Reads the article's purchase and sales costs as of now into the ByRef variables;
                ' DecP sets the precision, so the same line can value differently from day to day.
                FunzioniComuni.LeggeCosti(RsArt.Field("Codiceriga").Value, Now, DecP, UMc, ImpC, PuMC, UMvC, PUUvC, PuMvC, db)

                If OptValPrezzoUltimoAcq.Checked Then
                    PrezzoP = ImpC
                    ' e.g. quantity 4 at a last purchase cost of 2.5 gives an amount of 10, before
                    ' the sign from VarXNota is applied.
                    ImportoP = RsArt.Field("Quantita").Value * PrezzoP
                End If
                If OptValPrezzoMedioAcq.Checked Then
                    PrezzoP = PuMC
                    ImportoP = RsArt.Field("Quantita").Value * PrezzoP
                End If
                If OptValPrezzoUltimoVend.Checked Then
                    PrezzoP = PUUvC
                    ImportoP = RsArt.Field("Quantita").Value * PrezzoP
                End If
                If OptValPrezzoMedioVend.Checked Then
                    PrezzoP = PuMvC
                    ImportoP = RsArt.Field("Quantita").Value * PrezzoP
                End If

            End If

            ' ContaDoc is the total of the current document and TotImporto the grand total. Both
            ' keep summing in summary mode too, where ChiudeDocumento and the grand total row
            ' below are the only rows that carry amounts.
            ContaDoc += ImportoP * VarXNota
            TotImporto += ImportoP * VarXNota

            ' Summary mode writes nothing per line; the line still counts toward ContaDoc and
            ' TotImporto above.
            If OptDettaglioRighe.Checked Then

                RsTmpGrRsMovimentiPerTipoDoc.AddNew()
                RsTmpGrRsMovimentiPerTipoDoc.Field("codiceriga").Value = RsArt.Field("Codiceriga").Value
                RsTmpGrRsMovimentiPerTipoDoc.Field("descrizione").Value = RsArt.Field("Descrizione").Value
                RsTmpGrRsMovimentiPerTipoDoc.Field("um").Value = RsArt.Field("um").Value
                If NomeLotto <> "" Then
                    ' A lot name is placed on a new line under the description, after the word
                    ' "Lotto".
                    RsTmpGrRsMovimentiPerTipoDoc.Field("descrizione").Value = RsTmpGrRsMovimentiPerTipoDoc.Field("descrizione").Value _
                    & vbCrLf & "Lotto" & NomeLotto
                End If

                If AncheEstremiScarichi.Value = True Then
                    RsTmpGrRsMovimentiPerTipoDoc.Field("EstremiDocumento").Value = EstremiDocumento
                End If
                RsTmpGrRsMovimentiPerTipoDoc.Field("Quantita").Value = RsArt.Field("Quantita").Value

                ' Rimanenza is quantity minus the discharged quantity, e.g. 10 ordered with 4
                ' discharged leaves 6.
                RsTmpGrRsMovimentiPerTipoDoc.Field("Scarico").Value = ScaricoRest
                RsTmpGrRsMovimentiPerTipoDoc.Field("Rimanenza").Value = RsArt.Field("Quantita").Value - ScaricoRest

                RsTmpGrRsMovimentiPerTipoDoc.Field("Prezzo").Value = PrezzoP * VarXNota

                If OptValPrezzoDocumento.Checked Then
                    ' Discounts are shown only at document price, where they were applied, and are
                    ' cut to the first 10 characters.
                    RsTmpGrRsMovimentiPerTipoDoc.Field("sconti").Value = Mid(StringaSconti(RsArt, db), 1, 10)
                Else
                    RsTmpGrRsMovimentiPerTipoDoc.Field("sconti").Value = ""
                End If

                RsTmpGrRsMovimentiPerTipoDoc.Field("Importo").Value = ImportoP * VarXNota

                ' nreg holds the document's articolo key, which ties each grid row back to its
                ' document.
                RsTmpGrRsMovimentiPerTipoDoc.Field("nreg").Value = RsArt.Field("articolo").Value
                RsTmpGrRsMovimentiPerTipoDoc.Update()

            End If

proxriga:
            RsArt.MoveNext()
        End While


        ' The loop closes a document only when the next one starts, so the last headed document
        ' gets its "Tot." row here.
        If TipoDocPrec <> "" And DocumentoIntestato = True Then
            ChiudeDocumento(RsTmpGrRsMovimentiPerTipoDoc, ContaDoc)
        End If

        RsArt.Dispose()

        ' An empty record goes in first as a blank separator before the grand-total row.
        RsTmpGrRsMovimentiPerTipoDoc.AddNew()
        RsTmpGrRsMovimentiPerTipoDoc.Update()
        RsTmpGrRsMovimentiPerTipoDoc.AddNew()

        RsTmpGrRsMovimentiPerTipoDoc.Field("sconti").Value = "Tot."
        RsTmpGrRsMovimentiPerTipoDoc.Field("importo").Value = TotImporto
        ' AspRiga 2 marks the grand-total row, as it marks header rows in detail mode.
        RsTmpGrRsMovimentiPerTipoDoc.Field("AspRiga").Value = 2
        RsTmpGrRsMovimentiPerTipoDoc.Update()

    End Sub

    ''' <summary>
    ''' Writes a document's header row: a text of several lines made of type description, account
    ''' and name, number and date, and the destination when there is one, plus the document fields
    ''' the summary columns show. In detail mode the row is flagged with AspRiga 2; an invoicing
    ''' note gets its own row only when discharge details were requested.
    ''' </summary>
    Private Sub IntestaDocumento(ByVal RsMovimentiPerTipoDoc As Recordset, ByVal RsTmpGrRsMovimentiPerTipoDoc As Recordset, ByVal GF As String)
        Dim RagSoc1 As String = db.RicTabN("Anagrafiche", "Descrizione1", "cfp", RsMovimentiPerTipoDoc.Field("cfp").Value, "cod", RsMovimentiPerTipoDoc.Field("conto").Value)

        Dim EstremiDocumento As String
        EstremiDocumento = db.RicTabN("TipiFatture", "Descrizione", "cod", RsMovimentiPerTipoDoc.Field("tipodoc").Value)
        EstremiDocumento = EstremiDocumento & vbCrLf & RsMovimentiPerTipoDoc.Field("conto").Value & " " & RagSoc1
        ' N_e_DT_Doc3 formats the document number and date from the current record.
        EstremiDocumento = EstremiDocumento & vbCrLf & " " & FunzioniComuni.N_e_DT_Doc3(RsMovimentiPerTipoDoc)
        ' The destination line is added when either its code or its name is filled.
        If RsMovimentiPerTipoDoc.Field("CODDEST").Value <> "" Or RsMovimentiPerTipoDoc.Field("RAGSOCB").Value <> "" Then
            EstremiDocumento = EstremiDocumento & vbCrLf & "Dest. " _
            & RsMovimentiPerTipoDoc.Field("CODDEST").Value & " " _
            & RsMovimentiPerTipoDoc.Field("RAGSOCB").Value
        End If

        RsTmpGrRsMovimentiPerTipoDoc.AddNew()
        RsTmpGrRsMovimentiPerTipoDoc.Field("tipo").Value = RsMovimentiPerTipoDoc.Field("TipoDoc").Value
        RsTmpGrRsMovimentiPerTipoDoc.Field("dt").Value = RsMovimentiPerTipoDoc.Field("Dt").Value.date
        ' NProt holds the number followed by its extension, e.g. 12 and "B" give "12B", the same
        ' pieces the document key is made of.
        RsTmpGrRsMovimentiPerTipoDoc.Field("NProt").Value = RsMovimentiPerTipoDoc.Field("NProt").Value.ToString & RsMovimentiPerTipoDoc.Field("est").Value

        RsTmpGrRsMovimentiPerTipoDoc.Field("EstremiDocumento").Value = EstremiDocumento
        RsTmpGrRsMovimentiPerTipoDoc.Field("ndoc").Value = RsMovimentiPerTipoDoc.Field("ndoc").Value
        RsTmpGrRsMovimentiPerTipoDoc.Field("dtdoc").Value = RsMovimentiPerTipoDoc.Field("dtdoc").Value

        RsTmpGrRsMovimentiPerTipoDoc.Field("cfp").Value = RsMovimentiPerTipoDoc.Field("cfp").Value
        RsTmpGrRsMovimentiPerTipoDoc.Field("conto").Value = RsMovimentiPerTipoDoc.Field("conto").Value
        RsTmpGrRsMovimentiPerTipoDoc.Field("DescrConto").Value = RagSoc1
        RsTmpGrRsMovimentiPerTipoDoc.Field("coddest").Value = RsMovimentiPerTipoDoc.Field("coddest").Value
        RsTmpGrRsMovimentiPerTipoDoc.Field("cautrasp").Value = RsMovimentiPerTipoDoc.Field("cautrasp").Value

        RsTmpGrRsMovimentiPerTipoDoc.Field("nreg").Value = RsMovimentiPerTipoDoc.Field("articolo").Value

        If OptDettaglioRighe.Checked Then
            RsTmpGrRsMovimentiPerTipoDoc.Field("AspRiga").Value = 2
        End If
        RsTmpGrRsMovimentiPerTipoDoc.Update()

        ' The invoicing note from VerficaSeDocumentoFatturato is written under the header as a row
        ' of its own, only when it is not empty and discharge details are shown.
        If GF <> "" And AncheEstremiScarichi.Value = True Then
            RsTmpGrRsMovimentiPerTipoDoc.AddNew()

            RsTmpGrRsMovimentiPerTipoDoc.Field("EstremiDocumento").Value = GF
            RsTmpGrRsMovimentiPerTipoDoc.Update()
        End If

    End Sub

    ''' <summary>
    ''' Writes the per-document "Tot." row, in both modes: in summary mode the header row has no
    ''' importo, so this row carries the document's amount.
    ''' </summary>
    Private Sub ChiudeDocumento(ByVal RsTmpGrRsMovimentiPerTipoDoc As Recordset, ByVal TotImporto As Decimal)
        RsTmpGrRsMovimentiPerTipoDoc.AddNew()
        RsTmpGrRsMovimentiPerTipoDoc.Field("sconti").Value = "Tot."
        RsTmpGrRsMovimentiPerTipoDoc.Field("importo").Value = TotImporto
        RsTmpGrRsMovimentiPerTipoDoc.Update()
    End Sub

    ''' <summary>
    ''' Collects, one per line, what the current line points to: the transport document it was
    ''' invoiced from, the order it discharged, the lot it discharged, its own invoicing and its own
    ''' lot discharges. The first three pieces start with "- "; an empty piece adds nothing, so a
    ''' line with no links returns an empty string.
    ''' </summary>
    Private Function LeggeEstremiDdtOrdiniLotti(ByVal TaRigheCorpo As Recordset, ByVal TipologiaDoc As String, Optional ByRef ScaricoRest As Decimal = 0) As String
        Dim B As String
        Dim C As String = ""
        Dim E As String = ""

        ' Each lookup overwrites E, and a line break goes in only when C already holds text, so
        ' there is never a leading blank line.
        E = FunzioniComuni.RestEstremiDdtFatturato(TaRigheCorpo.Field("ArtDdtFat").Value, TaRigheCorpo.Field("SaldoDdt").Value, db, False)
        If E <> "" Then
            If C <> "" Then
                C = C & vbCrLf
            End If
            C = C & "- " & E
        End If

        E = FunzioniComuni.RestEstremiOrdineScaricato(TaRigheCorpo.Field("ArtOrdFat").Value, TaRigheCorpo.Field("SaldoOrd").Value, db)
        If E <> "" Then
            If C <> "" Then
                C = C & vbCrLf
            End If
            C = C & "- " & E
        End If

        E = FunzioniComuni.RestEstremiLottoScaricato(TaRigheCorpo.Field("ArtLottoScar").Value, TaRigheCorpo.Field("NlLottoScar").Value, db)
        If E <> "" Then
            If C <> "" Then
                C = C & vbCrLf
            End If
            C = C & "- " & E
        End If

        ' ScaricoRest is handed to RigaGiaFatturata, the only call here that receives it; whatever
        ' it leaves there reaches the caller's Scarico and Rimanenza columns.
        If FunzioniComuni.RigaGiaFatturata(TaRigheCorpo.Field("Articolo").Value, TaRigheCorpo.Field("Nl").Value, False, TipologiaDoc, db, E, ScaricoRest, False) <> 0 Then
            If C <> "" Then
                C = C & vbCrLf
            End If
            C = C & E
        End If

        ' LottoGiaScaricato gets the line's quantity as well as its key, and its text is appended
        ' without the "- " prefix.
        If FunzioniComuni.LottoGiaScaricato(TaRigheCorpo.Field("Articolo").Value, TaRigheCorpo.Field("Nl").Value, TaRigheCorpo.Field("Quantita").Value, False, db, E) <> 0 Then
            If C <> "" Then
                C = C & vbCrLf
            End If
            C = C & E
        End If

        B = C

        Return B


    End Function

    'Nuova versione Iva dei master per elenco fatture sul nuovo modello dati

    Private Sub pVisualizzaSuGrigliaNuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pVisualizzaSuGrigliaNuovo.Click

        ' The document-based path needs a customer/supplier group and stops with a message when
        ' none is chosen.
        If CFP.Value = "" Then
            MsgBox("Selezionare clienti/fornitori", vbInformation)
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        Dim RsTmpGrRsMovimentiPerTipoDoc As New Recordset
        ' As in the row-based path, the table is emptied and opened with no rows so that the fill
        ' only appends.
        db.Execute("Truncate Table TmpGrMovimentiPerTipoDoc", True)
        RsTmpGrRsMovimentiPerTipoDoc.Open(db, "select * from TmpGrMovimentiPerTipoDoc where 1=0", False, "", Nothing, False, False, Nothing, 30)

        LeggeDocumentiNuovo(RsTmpGrRsMovimentiPerTipoDoc)
        RsTmpGrRsMovimentiPerTipoDoc.Dispose()

        Me.Cursor = Cursors.Default

        Dim C As String = ""

        C = Text + vbCrLf _
        + TipoDocX.Value + " " _
        + db.RicTabN("TIPIFATTURE", "descrizione", "cod", TipoDocX.Value)

        If SoloDocumentiDaScaricare.Value = True Then
            C = C & SoloDocumentiDaScaricare.zCaption
        End If

        C = C + " dal " _
        + DaData.Value.DATE + " al " _
        + AaData.Value.DATE

        If AaConto.Value = "" Then

            C = C + " " + CFP.Value _
            + " " + DaConto.Value _
            + " " + db.RicTabN("anagrafiche", "descrizione1", "cfp", CFP.Value, "cod", DaConto.Value)

        Else

            C = C + " " + CFP.Value _
            + " da " + DaConto.Value _
            + " a " + AaConto.Value

        End If

        If OptDettaglioRighe.Checked Then
            If OptValPrezzoDocumento.Checked Then
                C = C & " valorizzato al prezzo inserito sul documento"
            End If
            If OptValPrezzoUltimoAcq.Checked Then
                C = C & " valorizzato a " & OptValPrezzoUltimoAcq.Text
            End If
            If OptValPrezzoMedioAcq.Checked Then
                C = C & " valorizzato a " & OptValPrezzoMedioAcq.Text
            End If
            If OptValPrezzoUltimoVend.Checked Then
                C = C & " valorizzato a " & OptValPrezzoUltimoVend.Text
            End If
            If OptValPrezzoMedioVend.Checked Then
                C = C & " valorizzato a " & OptValPrezzoMedioVend.Text
            End If
        End If

        FunzioniComuni.ApreVisGriglia(C)
        VisGriglia.GrigliaMov.Db = db

        VisGriglia.TabellaPerAprireConDoppioClick.Text = "TmpGrMovimentiPerTipoDoc"
        If OptDettaglioRighe.Checked Then

            If AncheEstremiScarichi.Value = True And SoloDocumentiDaScaricare.Enabled = True Then
                VisGriglia.GrigliaMov.ZRecordSource = "Select tipo, NProt,DT as Data," _
                & "EstremiDocumento,Codiceriga as Codice,Descrizione,um as um_," _
                & "quantita,scarico,rimanenza,Prezzo,Sconti,Importo,nreg" & _
                ",id,aspriga" & _
                " from TmpGrMovimentiPerTipoDoc "
            Else
                VisGriglia.GrigliaMov.ZRecordSource = "Select tipo, NProt,DT as Data," _
                & "EstremiDocumento,Codiceriga as Codice,Descrizione,um as um_," _
                & "quantita,Prezzo,Sconti,Importo,nreg" & _
                ",id,aspriga" & _
                " from TmpGrMovimentiPerTipoDoc "
            End If
        Else
            VisGriglia.GrigliaMov.ZRecordSource = "Select tipo, NProt,DT as Data," _
            & "Ndoc,DtDoc,Conto,DescrConto,coddest,cautrasp,importo,nreg" & _
            ",id,aspriga" & _
            " from TmpGrMovimentiPerTipoDoc "

        End If

        VisGriglia.GrigliaMov.zValoreIniziale = Nothing

        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Quantita", DecQ))
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Scarico", DecQ))
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Rimanenza", DecQ))
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Prezzo", DecP))
        VisGriglia.GrigliaMov.McRefresh1(False)

        ' With a single account (same ends or an empty end) the grid also shows that account's
        ' email from Anagrafiche.
        If DaConto.Value = AaConto.Value Or AaConto.Value = "" Then
            VisGriglia.LabelEmailDest.Text = db.RicTabN("anagrafiche", "Email", "CFP", CFP.Value, "COD", DaConto.Value)
            VisGriglia.LabelEmailDest.Visible = True
        End If
        VisGriglia.GrigliaMov.Visible = True

    End Sub

    ''' <summary>
    ''' Document-based fill: each row of the main query is handled as one document, and its lines
    ''' are read from Fatture_r by articolo in position order. In detail mode the header is written
    ''' before the lines and the "Tot." row after them; in summary mode the header is written after
    ''' the lines, because only then is the document total known, and it carries the total itself.
    ''' </summary>
    Private Sub LeggeDocumentiNuovo(ByVal RsTmpGrRsMovimentiPerTipoDoc As Recordset)

        Dim ImpC As Decimal = 0.0
        Dim UMc As String = ""
        Dim PuMC As Decimal = 0.0
        Dim UMvC As String = ""
        Dim PUUvC As Decimal = 0.0
        Dim PuMvC As Decimal = 0.0

        Dim TotImpFattura As Decimal = 0

        Dim RsArt As New Recordset
        Dim C2 As String


        ' Articoli is joined to Fatture on Articolo, and TipiFatture is left-joined so a document
        ' whose type has no TipiFatture row is still returned, with TipologiaDoc left null.
        C2 = "Select TipiFatture.TipologiaDoc, Fatture.*, dbo.Articoli.Anno, dbo.Articoli.Articolo, dbo.Fatture.TipoDoc, dbo.Articoli.Dt, dbo.Fatture.NProt, dbo.Fatture.Est, dbo.Articoli.Riva, dbo.Articoli.NDoc, dbo.Articoli.DtDoc, dbo.Articoli.CFP, dbo.Articoli.Conto, dbo.Articoli.NotaVar "
        C2 += " From dbo.Articoli INNER Join "
        C2 += " dbo.Fatture ON dbo.Articoli.Articolo = dbo.Fatture.Articolo LEFT OUTER Join "
        C2 += "dbo.TipiFatture ON dbo.Fatture.TipoDoc = dbo.TipiFatture.Cod "



        C2 = C2 & " where " & Ge.Cw("Articoli.Anno", "=", AnnoX.Value)
        C2 = C2 & " and " & Ge.Cw("Articoli.dt", ">=", DaData.Value) _
        & " and " & Ge.Cw("Articoli.dt", "<=", AaData.Value)

        C2 = C2 & " And " & Ge.Cw("Articoli.CFP", "=", CFP.Value)
        If AaConto.Value = "" Then
            C2 = C2 & " And " & Ge.Cw("Articoli.Conto", "=", DaConto.Value)
        Else
            C2 = C2 & " And " & Ge.Cw("Articoli.Conto", ">=", DaConto.Value) _
            & " And " & Ge.Cw("Articoli.Conto", "<=", AaConto.Value)
        End If

        If TipoDocX.Value <> "" Then
            C2 = C2 & " and " & Ge.Cw("Fatture.TipoDoc", "=", TipoDocX.Value)
        End If

        If SoloDocumentiDaScaricare.Value = True Then
            C2 = C2 & " and " & Ge.Cw("Fatture.Fatturo", "=", True)
        End If

        If SoloCauTrasp.Value <> "" Then
            C2 = C2 & " and " & Ge.Cw("Fatture.CauTrasp", "=", SoloCauTrasp.Value)
        End If

        ' Unlike the row-based path, the destination filter is part of the query here, so excluded
        ' documents never reach the loop.
        If SoloCodDest.Value <> "" Then
            C2 = C2 & " and " & Ge.Cw("Fatture.CodDest", "=", SoloCodDest.Value)
        End If

        ' Documents come out grouped by type and then by protocol number and extension; no key
        ' comparison is needed because each row is handled as a complete document.
        C2 = C2 & " ORDER BY Fatture.TipoDoc,Articoli.Nprot, Articoli.Est"

        RsArt.Open(db, C2, False, "", Nothing, False, True, Nothing, 30)

        While Not RsArt.NoMatch

            'la funz. rilegge ogni volta i dati e la cosa rallenta un pò, ma l'uso dei cicli for è difficoltoso per via
            'dei parametri errori che possono essere richiesti, poi il tempo di elaborazione ho visto che è poco
            Dim GiaFatturato As Integer = FunzioniComuni.VerficaSeDocumentoFatturato(RsArt.Field("articolo").Value, RsArt.Field("TipologiaDoc").Value, db, False)

            Dim C As String

            Select Case GiaFatturato
                Case "0"
                    C = ""
                Case "1"
                    C = "Documento già parzialmente fatturato"
                Case "2"
                    C = "Documento già fatturato"
                Case "3"
                    C = "Documento già fatturato con raggruppamento righe"
                Case "4"
                    C = "Documento già fatturato in parte senza raggruppamento righe ed in parte con raggruppamento righe"
                Case "5"
                    C = "Documento con sole righe da non fatturare"
                Case Else
                    C = "non previsto"
            End Select

            ' Code 3 appends the list of invoices that contain the document, as in the row-based
            ' path.
            If GiaFatturato = 3 Then
                C = C & FunzioniComuni.RestituisceSuQualiFattureDocumentoFatturato(RsArt.Field("articolo").Value, RsArt.Field("TipologiaDoc").Value, db)
            End If

            ' Fully invoiced documents marked fatturo are skipped while the discharge filter is
            ' on; the jump lands on the next document and writes nothing for this one.
            If SoloDocumentiDaScaricare.Value = True Then
                If RsArt.Field("fatturo").Value = True Then
                    If GiaFatturato = 2 Or GiaFatturato = 3 Then
                        GoTo proxriga
                    End If
                End If
            End If

            ' Declared with an initializer inside the loop, so it restarts at 0 for each document;
            ' the header written in detail mode therefore carries 0 as its amount.
            Dim TotImporto As Decimal = 0.0
            If OptDettaglioRighe.Checked Then
                IntestaDocumentoNuovo(RsArt, RsTmpGrRsMovimentiPerTipoDoc, C, TotImporto)
            End If

            ' Lines of the current document, read by its articolo in Posi order; a document
            ' without lines gets a header and a "Tot." row of 0 in detail mode, or a header with 0
            ' in summary mode.
            Dim RsRiarg As New Recordset
            C2 = "Select * from Fatture_r "
            C2 = C2 & " where " & Ge.Cw("Articolo", "=", RsArt.Field("Articolo").Value)

            C2 = C2 & " ORDER BY Posi"

            RsRiarg.Open(db, C2, False, "", Nothing, False, True, Nothing, 30)

            While Not RsRiarg.NoMatch

                Dim EstremiDocumento As String = ""
                Dim ScaricoRest As Decimal = 0
                If AncheEstremiScarichi.Value = True Then

                    EstremiDocumento = LeggeEstremiDdtOrdiniLotti(RsRiarg, RsArt.Field("TipologiaDoc").Value, ScaricoRest)

                End If

                Dim NomeLotto As String = FunzioniComuni.LeggeLotto(RsRiarg, db)

                ' The sign comes from the document row, so every line of one document is reversed
                ' together.
                Dim VarXNota As Integer = 1
                If RsArt.Field("NOTAVAR").Value = "1" Then
                    VarXNota = -1
                End If

                Dim PrezzoP As Decimal = 0
                Dim ImportoP As Decimal = 0
                If OptValPrezzoDocumento.Checked Then

                    PrezzoP = RsRiarg.Field("Prezzo").Value
                    ImportoP = RsRiarg.Field("Importo").Value
                Else


                    FunzioniComuni.LeggeCosti(RsRiarg.Field("Codiceriga").Value, Now, DecP, UMc, ImpC, PuMC, UMvC, PUUvC, PuMvC, db)

                    If OptValPrezzoUltimoAcq.Checked Then
                        PrezzoP = ImpC
                        ImportoP = RsRiarg.Field("Quantita").Value * PrezzoP
                    End If
                    If OptValPrezzoMedioAcq.Checked Then
                        PrezzoP = PuMC
                        ImportoP = RsRiarg.Field("Quantita").Value * PrezzoP
                    End If
                    If OptValPrezzoUltimoVend.Checked Then
                        PrezzoP = PUUvC
                        ImportoP = RsRiarg.Field("Quantita").Value * PrezzoP
                    End If
                    If OptValPrezzoMedioVend.Checked Then
                        PrezzoP = PuMvC
                        ImportoP = RsRiarg.Field("Quantita").Value * PrezzoP
                    End If

                End If

                ' TotImporto totals the current document; TotImpFattura totals every document and
                ' feeds the final grand-total row.
                TotImporto += ImportoP * VarXNota
                TotImpFattura += ImportoP * VarXNota

                If OptDettaglioRighe.Checked Then

                    RsTmpGrRsMovimentiPerTipoDoc.AddNew()
                    RsTmpGrRsMovimentiPerTipoDoc.Field("codiceriga").Value = RsRiarg.Field("Codiceriga").Value
                    RsTmpGrRsMovimentiPerTipoDoc.Field("descrizione").Value = RsRiarg.Field("Descrizione").Value
                    RsTmpGrRsMovimentiPerTipoDoc.Field("um").Value = RsRiarg.Field("um").Value
                    If NomeLotto <> "" Then
                        RsTmpGrRsMovimentiPerTipoDoc.Field("descrizione").Value = RsTmpGrRsMovimentiPerTipoDoc.Field("descrizione").Value _
                        & vbCrLf & "Lotto" & NomeLotto
                    End If

                    If AncheEstremiScarichi.Value = True Then
                        RsTmpGrRsMovimentiPerTipoDoc.Field("EstremiDocumento").Value = EstremiDocumento
                    End If
                    RsTmpGrRsMovimentiPerTipoDoc.Field("Quantita").Value = RsRiarg.Field("Quantita").Value

                    RsTmpGrRsMovimentiPerTipoDoc.Field("Scarico").Value = ScaricoRest
                    RsTmpGrRsMovimentiPerTipoDoc.Field("Rimanenza").Value = RsRiarg.Field("Quantita").Value - ScaricoRest

                    RsTmpGrRsMovimentiPerTipoDoc.Field("Prezzo").Value = PrezzoP * VarXNota

                    If OptValPrezzoDocumento.Checked Then
                        RsTmpGrRsMovimentiPerTipoDoc.Field("sconti").Value = Mid(StringaSconti(RsRiarg, db), 1, 10)
                    Else
                        RsTmpGrRsMovimentiPerTipoDoc.Field("sconti").Value = ""
                    End If

                    RsTmpGrRsMovimentiPerTipoDoc.Field("Importo").Value = ImportoP * VarXNota

                    RsTmpGrRsMovimentiPerTipoDoc.Field("nreg").Value = RsRiarg.Field("articolo").Value
                    RsTmpGrRsMovimentiPerTipoDoc.Update()

                End If

                RsRiarg.MoveNext()


            End While

            RsRiarg.Dispose()

            ' Detail mode closes with a "Tot." row after the lines; summary mode writes the one
            ' header row here, carrying the total just computed.
            If OptDettaglioRighe.Checked Then
                ChiudeDocumentoNuovo(RsTmpGrRsMovimentiPerTipoDoc, TotImporto)
            Else
                IntestaDocumentoNuovo(RsArt, RsTmpGrRsMovimentiPerTipoDoc, C, TotImporto)
            End If

proxriga:
            RsArt.MoveNext()
        End While

        RsArt.Dispose()

        ' This path writes the grand total in both modes, as the row-based path does.
        RsTmpGrRsMovimentiPerTipoDoc.AddNew()
        RsTmpGrRsMovimentiPerTipoDoc.Update()
        RsTmpGrRsMovimentiPerTipoDoc.AddNew()

        RsTmpGrRsMovimentiPerTipoDoc.Field("sconti").Value = "Tot."
        RsTmpGrRsMovimentiPerTipoDoc.Field("importo").Value = TotImpFattura
        RsTmpGrRsMovimentiPerTipoDoc.Field("AspRiga").Value = 2
        RsTmpGrRsMovimentiPerTipoDoc.Update()

    End Sub


    ''' <summary>
    ''' Same header row as IntestaDocumento, plus an importo field holding the amount it receives: 0
    ''' when written before the lines in detail mode, the document total in summary mode.
    ''' </summary>
    Private Sub IntestaDocumentoNuovo(ByVal RsDocumenti As Recordset, ByVal RsTmpGrRsMovimentiPerTipoDoc As Recordset, ByVal GF As String, ByVal TotImporto As Decimal)
        Dim RagSoc1 As String = db.RicTabN("Anagrafiche", "Descrizione1", _
                                           "cfp", RsDocumenti.Field("cfp").Value, _
                                           "cod", RsDocumenti.Field("conto").Value)

        Dim EstremiDocumento As String
        EstremiDocumento = db.RicTabN("TipiFatture", "Descrizione", _
                                      "cod", RsDocumenti.Field("tipodoc").Value)
        EstremiDocumento = EstremiDocumento & _
        vbCrLf & RsDocumenti.Field("conto").Value & " " & RagSoc1
        EstremiDocumento = EstremiDocumento & vbCrLf & " " & FunzioniComuni.N_e_DT_Doc3(RsDocumenti)
        If RsDocumenti.Field("CODDEST").Value <> "" Or RsDocumenti.Field("RAGSOCB").Value <> "" Then
            EstremiDocumento = EstremiDocumento & vbCrLf & "Dest. " _
            & RsDocumenti.Field("CODDEST").Value & " " _
            & RsDocumenti.Field("RAGSOCB").Value
        End If

        RsTmpGrRsMovimentiPerTipoDoc.AddNew()
        RsTmpGrRsMovimentiPerTipoDoc.Field("tipo").Value = RsDocumenti.Field("TipoDoc").Value
        RsTmpGrRsMovimentiPerTipoDoc.Field("dt").Value = RsDocumenti.Field("Dt").Value.date
        RsTmpGrRsMovimentiPerTipoDoc.Field("NProt").Value = RsDocumenti.Field("NProt").Value.ToString & RsDocumenti.Field("est").Value

        RsTmpGrRsMovimentiPerTipoDoc.Field("EstremiDocumento").Value = EstremiDocumento
        RsTmpGrRsMovimentiPerTipoDoc.Field("ndoc").Value = RsDocumenti.Field("ndoc").Value
        RsTmpGrRsMovimentiPerTipoDoc.Field("dtdoc").Value = RsDocumenti.Field("dtdoc").Value

        RsTmpGrRsMovimentiPerTipoDoc.Field("cfp").Value = RsDocumenti.Field("cfp").Value
        RsTmpGrRsMovimentiPerTipoDoc.Field("conto").Value = RsDocumenti.Field("conto").Value
        RsTmpGrRsMovimentiPerTipoDoc.Field("DescrConto").Value = RagSoc1
        RsTmpGrRsMovimentiPerTipoDoc.Field("coddest").Value = RsDocumenti.Field("coddest").Value
        RsTmpGrRsMovimentiPerTipoDoc.Field("cautrasp").Value = RsDocumenti.Field("cautrasp").Value
        ' This is the only place a header row gets an amount, and only the summary-mode call
        ' passes a total other than 0.
        RsTmpGrRsMovimentiPerTipoDoc.Field("importo").Value = TotImporto
        RsTmpGrRsMovimentiPerTipoDoc.Field("nreg").Value = RsDocumenti.Field("articolo").Value
        If OptDettaglioRighe.Checked Then
            RsTmpGrRsMovimentiPerTipoDoc.Field("AspRiga").Value = 2
        End If
        RsTmpGrRsMovimentiPerTipoDoc.Update()

        If GF <> "" And AncheEstremiScarichi.Value = True Then
            RsTmpGrRsMovimentiPerTipoDoc.AddNew()

            RsTmpGrRsMovimentiPerTipoDoc.Field("EstremiDocumento").Value = GF
            RsTmpGrRsMovimentiPerTipoDoc.Update()
        End If

    End Sub

    ''' <summary>
    ''' Writes the per-document "Tot." row with the document amount for the document-based path in
    ''' detail mode.
    ''' </summary>
    Private Sub ChiudeDocumentoNuovo(ByVal RsTmpGrRsMovimentiPerTipoDoc As Recordset, ByVal TotImporto As Decimal)

        RsTmpGrRsMovimentiPerTipoDoc.AddNew()
        RsTmpGrRsMovimentiPerTipoDoc.Field("sconti").Value = "Tot."
        RsTmpGrRsMovimentiPerTipoDoc.Field("importo").Value = TotImporto
        RsTmpGrRsMovimentiPerTipoDoc.Update()

    End Sub

    Private Sub OptNoDettaglio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptNoDettaglio.CheckedChanged

    End Sub

    ''' <summary>
    ''' Moves focus back to the year field and makes Enter in the form trigger the document-based
    ''' grid button.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AnnoX.Focus()
        Me.AcceptButton = Me.pVisualizzaSuGrigliaNuovo
    End Sub
End Class
