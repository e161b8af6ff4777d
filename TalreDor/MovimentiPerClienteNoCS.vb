' Builds a per-account movement report for one customer/supplier type and shows it in a grid. Load
' opens the database and sets defaults; picking a year or document type resets the date range,
' decimals and account type, and picking the type fills the account range through pTutti.
' Confirming empties TmpGrMovimentiPerProdotto and fills it through
' LeggeMovPerClientePiuProdottoNuovo, which calls IntestaConto and ChiudeConto on each account
' change. It then points VisGriglia at that table. The temp table is shared state, so each confirm
' rebuilds it from scratch.
Imports MdbSQL
Imports MdbSQL.Mdb
Imports MdbSQL.Mengine


Public Class MovimentiPerClienteNoCS
    Inherits System.Windows.Forms.Form
    Const Tabe As String = "Articoli"
    Dim EN As New Mengine
    Dim db As New Mdb
    Dim Ge As New GeneralCls.GeneralCls

    ''' <summary>
    ''' Decimal places for the Prezzo and Quantita grid columns; read from the INI at load and
    ''' overwritten by the document type's own settings whenever SoloTipoDocX_Trovato runs.
    ''' </summary>
    Dim DecP As Integer
    Dim DecQ As Integer

    Private Shared mylogger As Extensions.Logger = Utility.LOGGERINIT.myLogger

    Private Sub MovimentiPerClienteNoCS_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        McHelp1.zCaption = "clicca qui per istruzioni su " & Me.Text

        db.Open(EN, DbDitta.StrConn, Start, Me, Nothing, False, False)
        Ge.SettaDbSuTuttiGliRt(Me, db)
        DecQ = Val(Ge.ReadINIfile(db, "ImpostazioniVarie", "DecQ", ""))
        DecP = Val(Ge.ReadINIfile(db, "ImpostazioniVarie", "DecP", ""))

        ' Default document type is the TIPIFATTURE row whose predef column is -1; the year default
        ' below uses the same convention on the anni table.
        SoloTipoDocX.Value = db.RicTabN("tipifatture", "cod", "predef", -1) ' solo fatture
        ' The start date becomes January 1 of whatever year AaData currently holds, so the default
        ' range runs from the start of that year to AaData.
        Dim Au As Date = AaData.Value
        DaData.Value = New Date(Au.Year, 1, 1)
        AnnoX.Value = db.RicTabN("anni", "anno", "predef", -1)
        SuddivPerPrezzo.Value = True

    End Sub

    Private Sub MovimentiPerClienteNoCS_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        db.mClose()
    End Sub

    Private Sub AnnoX_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles AnnoX.Trovato

        ' A chosen year always replaces the range with the full calendar year, discarding any
        ' dates typed before.
        DaData.Value = New Date(AnnoX.Value, 1, 1)
        AaData.Value = New Date(AnnoX.Value, 12, 31)

        ' Calls the document-type handler directly with dummy arguments so decimals and CFP are
        ' reloaded after the year changes.
        SoloTipoDocX_Trovato(0, Nothing, Nothing)

    End Sub

    Private Sub SoloTipoDocX_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles SoloTipoDocX.Trovato

        ' The document type's own decimal settings replace the INI values read at load.
        DecQ = db.RicTabN("TIPIFATTURE", "DecQ", "COD", SoloTipoDocX.Value)
        DecP = db.RicTabN("TIPIFATTURE", "DecP", "COD", SoloTipoDocX.Value)

        ' The document type also decides the account type, which drives the account range through
        ' CFP_Trovato.
        CFP.Value = db.RicTabN("TIPIFATTURE", "CFP", "COD", SoloTipoDocX.Value)

    End Sub

    Private Sub pTutti_Click(sender As Object, e As EventArgs) Handles pTutti.Click

        ' Sets the range to the lowest and highest Anagrafiche codes that belong to the current
        ' CFP, so the report covers every account of that type.
        DaConto.Value = db.PrimoValore("Anagrafiche", "Cod", "CFP", CFP.Value)
        AaConto.Value = db.UltimoValore("Anagrafiche", "Cod", New Object() {"CFP", CFP.Value}, False)

    End Sub

    Private Sub CFP_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles CFP.Trovato

        ' Both account pickers are reconfigured for the new CFP before the range is filled; the
        ' "Da"/"A" prefixes are added after CFPTrovato sets the caption.
        CFPTrovato(CFP.Value, DaConto, True)
        DaConto.zCaption = "Da " & DaConto.zCaption
        CFPTrovato(CFP.Value, AaConto, True)
        AaConto.zCaption = "A " & AaConto.zCaption

        ' Triggers pTutti_Click so a new account type immediately defaults to its full account
        ' range.
        pTutti.PerformClick()

    End Sub

    Private Sub DaConto_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles DaConto.Trovato

    End Sub

    Private Sub AaConto_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles AaConto.Trovato

    End Sub

    Private Sub AaConto_zInBianco() Handles AaConto.zInBianco

    End Sub

    Private Sub pConferma1_Click(sender As Object, e As EventArgs) Handles pConferma1.Click

        Dim Corpo As String

        ' Only a warning: the report still runs, summing rows of all document types together.
        If SoloTipoDocX.Value = "" Then
            MsgBox("Non è stato selezionato un tipo documento conseguentemente vengono sommati quantità ed importi di tipo diverso!", MsgBoxStyle.Information)
        End If

        Dim Ma As New MpuRe2.Mpu

        Cursor = Cursors.WaitCursor

        Dim RsTmpGrMovimentiPerProdotto As New Recordset

        ' The temp table is emptied first so rows from a previous run never mix with this one.
        db.Execute(("Truncate Table TmpGrMovimentiPerProdotto"), True)

        ' The always-false filter opens the table with no rows, giving a recordset usable only for
        ' AddNew inserts.
        RsTmpGrMovimentiPerProdotto.Open(db, ("select * from TmpGrMovimentiPerProdotto where 1=0"), False, "", Nothing, False, False, Nothing, 30)

        LeggeMovPerClientePiuProdottoNuovo(RsTmpGrMovimentiPerProdotto)

        RsTmpGrMovimentiPerProdotto.Dispose()

        Cursor = Cursors.Default

        Corpo = Me.Text

        ' The caption text passed to the grid window lists the filters in use: document type with
        ' its CS value, dates, the account or account range, province and country.
        Corpo = Corpo + "TipoDoc=" + SoloTipoDocX.Value + " " + db.RicTabN("TIPIFATTURE", "CS", "COD", SoloTipoDocX.Value)
        Corpo = Corpo & " dal " & Ge.DtToString(DaData.Value) & " al " & Ge.DtToString(AaData.Value)

        ' An empty AaConto means a single account, so its name is added; otherwise only the range
        ' bounds are shown.
        If AaConto.Value = "" Then
            Corpo = Corpo + " " + CFP.Value + " " + DaConto.Value + " " + db.RicTabN("anagrafiche", "descrizione1", "cfp", CFP.Value, "cod", DaConto.Value)
        Else
            Corpo = Corpo + " " + CFP.Value + " da " + DaConto.Value + " a " + AaConto.Value
        End If

        If SoloProv.Value <> "" Then
            Corpo = Corpo + " provincia=" + SoloProv.Value
        End If

        If SoloIdPaese.Value <> "" Then
            Corpo = Corpo + " nazione=" + SoloIdPaese.Value
        End If

        ApreVisGriglia(Corpo)

        VisGriglia.GrigliaMov.Db = db
        VisGriglia.TabellaPerAprireConDoppioClick.Text = "TmpGrMovimentiPerProdotto"
        ' Column set follows the mode used to fill the table: detail columns when rows per product
        ' were written, only account and totals otherwise. Nrighe, Prezzo and discounts exist only
        ' when price splitting added them.
        If SoloTotali.Value = False Then
            VisGriglia.GrigliaMov.ZRecordSource = "Select Cfp,Conto,DescrConto as Nome,Codiceriga as Codice,DescrModificata,DescrProdotto,Descrizione as DescrDocumento,DtUltMov,Quantita, "
            If SuddivPerPrezzo.Value = True Then
                VisGriglia.GrigliaMov.ZRecordSource &= " Nrighe, Prezzo, Sc1,Sc2,Sc3, "
            End If
            VisGriglia.GrigliaMov.ZRecordSource &= " Importo, id, aspriga from TmpGrMovimentiPerProdotto"
        Else
            VisGriglia.GrigliaMov.ZRecordSource = "Select Cfp,Conto,DescrConto as Nome,Quantita,Importo,id,aspriga from TmpGrMovimentiPerProdotto"
        End If
        VisGriglia.GrigliaMov.zValoreIniziale = Nothing
        ' Quantity and price columns are formatted with the decimals chosen by the document type.
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Quantita", DecQ))
        VisGriglia.GrigliaMov.zColonne.Add(New BrariZa.GrigliaX.Colonne("Prezzo", DecP))

        VisGriglia.GrigliaMov.McRefresh1(False)

        VisGriglia.GrigliaMov.Visible = True

    End Sub

    ''' <summary>
    ''' Reads grouped movements and writes them into the temp table with a control break on CFP plus
    ''' Conto. Before the first row of each new account the previous account is closed with its
    ''' totals and the new one is headed. Rows flagged in notavar are subtracted. Example: for one
    ''' account, rows of 10 units/100 and 2 units/20 with notavar "1" give account totals of 8 and
    ''' 80, and add 80 to the grand total.
    ''' </summary>
    Private Sub LeggeMovPerClientePiuProdottoNuovo(RsTmpGrMovimentiPerProdotto As Recordset)

        Dim Sql As String
        Dim Cfp As String
        Dim Conto As String
        Dim TotQuaConto As Decimal
        Dim TotImpConto As Decimal
        Dim TotImporto As Decimal
        Dim RsMove As New Recordset
        Dim Sgn As Integer
        Dim Qua As Decimal
        Dim Imp As Decimal

        ' One result row per account, product code, description, unit and notavar value; SUM and
        ' MAX collapse the individual movements into total quantity, total amount and the latest
        ' date.
        Sql = "Select CFP, Conto, CodiceRiga,notavar, SUM(Quantita) As SommaDiQuantita , MAX(Dt) AS DtUltMov, "
        Sql &= " Descrizione, um, "

        If SuddivPerPrezzo.Value = True Then
            ' With price splitting, price and the three discounts become grouping keys too, so the
            ' same product sold at two prices yields two rows, and Nrighe counts the movements in
            ' each.
            Sql &= " COUNT(CodiceRiga) AS Nrighe, Prezzo, sc1, sc2, sc3,"
        End If

        Sql &= "SUM(Importo) As SommaDiImporto "
        Sql &= " From dbo.Q_MovimentiPerProdotto "

        ' The always-true condition lets every later filter be appended with " and " without
        ' checking whether it is the first.
        Sql &= " where 1=1 "

        If SoloTipoDocX.Value <> "" Then
            Sql &= " and " & Ge.Cw("TipoDoc", "=", SoloTipoDocX.Value)
        End If

        Sql &= " and " & Ge.Cw("dt", ">=", DaData.Value)
        Sql &= " and " & Ge.Cw("dt", "<=", AaData.Value)

        If SoloProv.Value <> "" Then
            Sql &= " and " & Ge.Cw("Prov", "=", SoloProv.Value)
        End If

        If SoloIdPaese.Value <> "" Then
            Sql &= " and " & Ge.Cw("IdPaese", "=", SoloIdPaese.Value)
        End If

        Sql &= " And " & Ge.Cw("CFP", "=", Me.CFP.Value)

        ' An empty AaConto restricts to exactly DaConto; otherwise both bounds are inclusive.
        If AaConto.Value = "" Then
            Sql &= " And " & Ge.Cw("Conto", "=", DaConto.Value)
        Else
            Sql &= " And " & Ge.Cw("Conto", ">=", DaConto.Value) & " And " & Ge.Cw("Conto", "<=", AaConto.Value)
        End If

        Sql &= " GROUP BY CFP, Conto, CodiceRiga, Descrizione, um, CFP, Conto , notavar "
        If SuddivPerPrezzo.Value = True Then
            Sql &= ", Prezzo, sc1, sc2, sc3"
        End If

        ' Ordering by CFP and Conto keeps each account's rows contiguous, which the control break
        ' below relies on; without it an account would be headed and totalled more than once.
        Sql &= " ORDER BY CFP,CONTO,CODICERIGA, notavar"

        RsMove.Open(db, Sql, False, "", Nothing, False, True, Nothing, 30)

        Cfp = ""
        Conto = ""
        TotImporto = 0
        TotQuaConto = 0
        TotImpConto = 0
        While (RsMove.NoMatch = False)
            If RsMove.Field("CFP").Value <> Cfp Or RsMove.Field("Conto").Value <> Conto Then
                ' Both trackers start empty, so no account is closed before the first row is read.
                If Cfp & Conto <> "" Then
                    ChiudeConto(Cfp, Conto, RsTmpGrMovimentiPerProdotto, TotQuaConto, TotImpConto)
                End If
                TotQuaConto = 0
                TotImpConto = 0
                IntestaConto(RsMove.Field("cfp").Value, RsMove.Field("conto").Value, RsTmpGrMovimentiPerProdotto)
                Cfp = RsMove.Field("cfp").Value
                Conto = RsMove.Field("conto").Value
            End If

            Sgn = 1
            ' A notavar value of "1" negates both quantity and amount for that grouped row.
            If RsMove.Field("NOTAVAR").Value = "1" Then Sgn = -1

            Qua = RsMove.Field("SommaDiQuantita").Value * Sgn
            Imp = RsMove.Field("SommaDiImporto").Value * Sgn

            TotQuaConto += Qua
            TotImpConto += Imp

            TotImporto += Imp

            ' In totals-only mode the rows still feed the account and grand totals, but no detail
            ' line is written.
            If SoloTotali.Value = False Then

                RsTmpGrMovimentiPerProdotto.AddNew()

                ' In single-row mode each detail line carries its own account and name, since no
                ' header row is written by IntestaConto.
                If DatiSuUnicaRiga.Value = True Then
                    RsTmpGrMovimentiPerProdotto.Field("cfp").Value = RsMove.Field("CFP").Value
                    RsTmpGrMovimentiPerProdotto.Field("conto").Value = RsMove.Field("Conto").Value
                    RsTmpGrMovimentiPerProdotto.Field("DescrConto").Value = db.RicTabN("Anagrafiche", "Descrizione1", "cfp", RsMove.Field("CFP").Value, "cod", RsMove.Field("Conto").Value)
                End If

                RsTmpGrMovimentiPerProdotto.Field("CodiceRiga").Value = RsMove.Field("Codiceriga").Value

                ' The catalog description of the product code, with its unit in brackets when one
                ' exists, is compared with the document's own description and unit built the same
                ' way.
                Dim DescrArt As String = db.RicTabN("CODICIRIGA", "descrizione", "cod", RsTmpGrMovimentiPerProdotto.Field("CodiceRiga").Value)
                Dim UmArt As String = db.RicTabN("CODICIRIGA", "um", "cod", RsTmpGrMovimentiPerProdotto.Field("CodiceRiga").Value)

                If UmArt <> "" Then
                    DescrArt &= "  (" & UmArt & ")"
                End If

                RsTmpGrMovimentiPerProdotto.Field("DescrProdotto").Value = DescrArt

                Dim DescrRig As String = RsMove.Field("Descrizione").Value
                If RsMove.Field("UM").Value <> "" Then
                    DescrRig = DescrRig + "  (" + RsMove.Field("UM").Value + ")"
                End If
                RsTmpGrMovimentiPerProdotto.Field("Descrizione").Value = DescrRig

                ' Any difference between catalog and document text marks the line as having a
                ' modified description.
                If RsTmpGrMovimentiPerProdotto.Field("DescrProdotto").Value <> RsTmpGrMovimentiPerProdotto.Field("Descrizione").Value Then
                    RsTmpGrMovimentiPerProdotto.Field("DescrModificata").Value = True
                End If
                RsTmpGrMovimentiPerProdotto.Field("Quantita").Value = Qua
                RsTmpGrMovimentiPerProdotto.Field("DtUltMov").Value = RsMove.Field("DtUltMov").Value
                If SuddivPerPrezzo.Value = True Then
                    RsTmpGrMovimentiPerProdotto.Field("Nrighe").Value = RsMove.Field("Nrighe").Value
                    RsTmpGrMovimentiPerProdotto.Field("Prezzo").Value = RsMove.Field("Prezzo").Value
                    RsTmpGrMovimentiPerProdotto.Field("sc1").Value = RsMove.Field("sc1").Value
                    RsTmpGrMovimentiPerProdotto.Field("sc2").Value = RsMove.Field("sc2").Value
                    RsTmpGrMovimentiPerProdotto.Field("sc3").Value = RsMove.Field("sc3").Value
                End If
                RsTmpGrMovimentiPerProdotto.Field("Importo").Value = Imp
                RsTmpGrMovimentiPerProdotto.Update()

                ' In multi-row mode the modification is also shown as an extra line holding only a
                ' note text.
                If DatiSuUnicaRiga.Value = False And DescrArt <> DescrRig Then
                    RsTmpGrMovimentiPerProdotto.AddNew()
                    RsTmpGrMovimentiPerProdotto.Field("Descrizione").Value = "descrizione modificata sul documento"
                    RsTmpGrMovimentiPerProdotto.Update()
                End If

            End If

            RsMove.MoveNext()

        End While
        RsMove.Dispose()
        ' Closes the last account, which the loop never reaches a change for; skipped when no rows
        ' were read.
        If Cfp & Conto <> "" Then
            ChiudeConto(Cfp, Conto, RsTmpGrMovimentiPerProdotto, TotQuaConto, TotImpConto)
        End If
        ' The grand total line is written even when no movements matched, then holding an amount
        ' of 0; it carries the amount only, not quantity.
        RsTmpGrMovimentiPerProdotto.AddNew()
        RsTmpGrMovimentiPerProdotto.Field("descrizione").Value = "totale generale"
        RsTmpGrMovimentiPerProdotto.Field("Importo").Value = TotImporto
        RsTmpGrMovimentiPerProdotto.Field("AspRiga").Value = 2
        RsTmpGrMovimentiPerProdotto.Update()

    End Sub

    ''' <summary>
    ''' Writes an account header line (AspRiga 2) only in multi-row detail mode; in the other modes
    ''' account data goes on detail or summary lines instead.
    ''' </summary>
    Private Sub IntestaConto(Cfp As String, Conto As String, RsTmpGrMovimentiPerProdotto As Recordset)

        If DatiSuUnicaRiga.Value = False AndAlso SoloTotali.Value = False Then
            RsTmpGrMovimentiPerProdotto.AddNew()
            RsTmpGrMovimentiPerProdotto.Field("cfp").Value = Cfp
            RsTmpGrMovimentiPerProdotto.Field("conto").Value = Conto
            RsTmpGrMovimentiPerProdotto.Field("DescrConto").Value = db.RicTabN("Anagrafiche", "Descrizione1", "cfp", Cfp, "cod", Conto)
            RsTmpGrMovimentiPerProdotto.Field("AspRiga").Value = 2
            RsTmpGrMovimentiPerProdotto.Update()
        End If

    End Sub

    ''' <summary>
    ''' In multi-row mode, either writes a "totali" line followed by an empty spacer record (detail
    ''' mode) or one line per account with its totals (totals-only mode). With DatiSuUnicaRiga set,
    ''' nothing is written here, so only the detail lines and the grand total carry amounts.
    ''' </summary>
    Private Sub ChiudeConto(Cfp As String, Conto As String, RsTmpGrMovimentiPerProdotto As Recordset, TotQuaConto As Decimal, TotImpConto As Decimal)

        If DatiSuUnicaRiga.Value = False Then
            If SoloTotali.Value = False Then
                RsTmpGrMovimentiPerProdotto.AddNew()
                RsTmpGrMovimentiPerProdotto.Field("descrizione").Value = "totali"
                RsTmpGrMovimentiPerProdotto.Field("Quantita").Value = TotQuaConto
                RsTmpGrMovimentiPerProdotto.Field("Importo").Value = TotImpConto
                RsTmpGrMovimentiPerProdotto.Field("AspRiga").Value = 2
                RsTmpGrMovimentiPerProdotto.Update()
                RsTmpGrMovimentiPerProdotto.AddNew()
                RsTmpGrMovimentiPerProdotto.Update()
            Else
                RsTmpGrMovimentiPerProdotto.AddNew()
                RsTmpGrMovimentiPerProdotto.Field("cfp").Value = Cfp
                RsTmpGrMovimentiPerProdotto.Field("conto").Value = Conto
                RsTmpGrMovimentiPerProdotto.Field("DescrConto").Value = db.RicTabN("Anagrafiche", "Descrizione1", "cfp", Cfp, "cod", Conto)
                RsTmpGrMovimentiPerProdotto.Field("Quantita").Value = TotQuaConto
                RsTmpGrMovimentiPerProdotto.Field("Importo").Value = TotImpConto
                RsTmpGrMovimentiPerProdotto.Update()
            End If

        End If
    End Sub


    ''' <summary>
    ''' Joins up to three reference texts for one document line: DDT, order, and already-invoiced
    ''' status. Each is prefixed with "- " and separated by CRLF, so an empty result means none
    ''' applied.
    ''' </summary>
    Private Function LeggeEstremiDdtOrdini(TaRigheCorpo As Recordset) As String

        Dim Rigo As String = ""
        Dim RigoTemp As String = ""
        Rigo = RestEstremiDdtFatturato(TaRigheCorpo.Field("ArtDdtFat").Value, TaRigheCorpo.Field("SaldoDdt").Value, db, False)
        If Rigo <> "" Then
            If RigoTemp <> "" Then
                RigoTemp &= vbCrLf
            End If
            RigoTemp &= "- " & Rigo
        End If
        Rigo = RestEstremiOrdineScaricato(TaRigheCorpo.Field("ArtOrdFat").Value, TaRigheCorpo.Field("SaldoOrd").Value, db)
        If Rigo <> "" Then
            If RigoTemp <> "" Then
                RigoTemp &= vbCrLf
            End If
            RigoTemp &= "- " & Rigo
        End If
        Dim Articolo As Long = TaRigheCorpo.Field("Articolo").Value
        Dim Nl As Long = TaRigheCorpo.Field("Nl").Value
        ' The text appended for an invoiced line is whatever Rigo holds after RigaGiaFatturata
        ' returns, not the order text assigned above.
        Dim RigaFatturata As Boolean = RigaGiaFatturata(Articolo, Nl, False, TaRigheCorpo.Field("TipologiaDoc").Value, db, Rigo, 0, False)
        If RigaFatturata Then
            If RigoTemp <> "" Then
                RigoTemp &= vbCrLf
            End If
            RigoTemp &= "- " & Rigo
        End If

        LeggeEstremiDdtOrdini = RigoTemp

    End Function

    ''' <summary>
    ''' Same joining scheme for lot references: the lot the line drew from, then the text Rigo holds
    ''' when LottoGiaScaricato reports the lot as already drawn and that text is not empty.
    ''' </summary>
    Private Function LeggeEstremiLotti(TaRigheCorpo As Recordset) As String


        Dim Rigo As String = ""
        Dim RigoTemp As String = ""

        Rigo = RestEstremiLottoScaricato(TaRigheCorpo.Field("ArtLottoScar").Value, TaRigheCorpo.Field("NlLottoScar").Value, db)
        If Rigo <> "" Then
            If RigoTemp <> "" Then
                RigoTemp &= vbCrLf
            End If
            RigoTemp &= "- " & Rigo
        End If

        If LottoGiaScaricato(TaRigheCorpo.Field("Articolo").Value, TaRigheCorpo.Field("Nl").Value, TaRigheCorpo.Field("Quantita").Value, False, db, Rigo) AndAlso Rigo <> "" Then
            If RigoTemp <> "" Then
                RigoTemp &= vbCrLf
            End If
            RigoTemp &= "- " & Rigo
        End If
        LeggeEstremiLotti = RigoTemp
    End Function


End Class
