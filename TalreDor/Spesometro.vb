' Gathers the invoices of the chosen year and VAT register into the TmpGrSpesometro work table,
' then either shows them on the shared VisGriglia grid, exports them as a semicolon-separated CSV,
' or rewrites the spesometro fields on each invoice. RiempieGrigliaNuovo is the core: each button
' that needs invoice rows calls it first, and the export and reset paths then read back
' TmpGrSpesometro instead of the source tables. RiempieGrigliaElencoFatture is a parallel fill for
' a plain invoice list in TmpGrElencoRegistrazioniIva. Both fills read the form controls (AnnoX,
' RIvaX, CFP, Conto and the option buttons) directly. NumPiveErrate carries the count of invalid
' VAT numbers or tax codes from a fill to the message shown after it.
Imports MdbSQL
Imports GeneralCls

Public Class Spesometro
    Private Shared mylogger As Extensions.Logger = Utility.LOGGERINIT.myLogger
    Dim EN As New Mengine
    Dim db As New Mdb
    Dim Ge As New GeneralCls.GeneralCls
    Dim TaInte As New Recordset("TaInte")
    Dim TaRigheMov As New Recordset("TaRigheMov")
    ''' <summary>
    ''' Holds the tipo of the register picked in RIvaX and is set only by RIvaX_Trovato.
    ''' PimpostaAutomaticamente passes it to ImpostaDatiSpesometro, so the register must have gone
    ''' through that lookup first.
    ''' </summary>
    Dim TipoRiva As String
    ''' <summary>
    ''' Counts invoice rows whose VAT number or tax code failed validation. Each grid fill resets
    ''' and recounts it, and the export recounts it from the err column.
    ''' </summary>
    Dim NumPiveErrate As Integer = 0
    ''' <summary>
    ''' The database is opened first because SettaDbSuTuttiGliRt and the RicTabN lookups below
    ''' depend on it. The defaults are the year and register rows with predef = -1, and CFP "T",
    ''' which every query in this form treats as no CFP filter.
    ''' </summary>
    Private Sub Spesometro_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        McHelp1.zCaption = "clicca qui per istruzioni su " + Me.Text

        db.Open(EN, FunzioniComuni.DbDitta.StrConn, Start, Me, Nothing, False, False)

        Ge.SettaDbSuTuttiGliRt(Me, db)

        AnnoX.Value = db.RicTabN("anni", "anno", {"predef", -1})

        RIvaX.Value = db.RicTabN("registriiva", "cod", {"predef", -1})

        CFP.Value = "T"
    End Sub

    ''' <summary>
    ''' Closes the connection opened in Load, which the fills use until the form closes.
    ''' </summary>
    Private Sub Spesometro_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        db.mClose()
    End Sub

    ''' <summary>
    ''' Caches the register tipo in TipoRiva. Types 08 and 08A only get a warning here, while the
    ''' grid buttons refuse them outright.
    ''' </summary>
    Private Sub RIvaX_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles RIvaX.Trovato
        TipoRiva = db.RicTabN("REGISTRIIVA", "TIPO", {"COD", RIvaX.Value})
        If TipoRiva = "08" Or TipoRiva = "08A" Then
            FunzioniComuni.MsgBlu(RIvaX, "Registro " + RIvaX.Value + ": è un registro fittizio per le fatture in sospensione iva", Me, 0, 0)
        End If
    End Sub

    Private Sub CFP_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles CFP.Trovato
        FunzioniComuni.CFPTrovato(CFP.Value, Conto, True)
    End Sub

    Private Sub Conto_zBinocolo() Handles Conto.zBinocolo
        FunzioniComuni.ContoZbinocolo(Conto, True)
    End Sub

    ''' <summary>
    ''' Focuses the register field, which is the first thing the grid buttons check.
    ''' </summary>
    Private Sub Spesometro_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown
        RIvaX.Focus()
    End Sub

    ''' <summary>
    ''' Rebuilds TmpGrSpesometro with one row per invoice of the year and register, each holding the
    ''' summed VAT lines of that invoice. When OptPerCliFor is checked, it also writes a subtotal
    ''' row and a blank row after each cfp+conto group. The Riva argument only feeds the
    ''' TipoRegistro lookup; the invoice query filters on RIvaX.Value. VAT lines are matched by
    ''' walking one moviva recordset ordered by ARTICOLO.
    ''' </summary>
    Private Sub RiempieGrigliaNuovo(ByVal Riva As String)
        Dim rip As String

        Dim TipoRegistro = db.RicTabN("registriiva", "tipo", {"cod", Riva})

        Dim TaArtFat2 As New Recordset

        ' Emptying the table first means the grid, the export and the reset read only what this
        ' run writes.
        db.Execute("Truncate Table TmpGrSpesometro", True)
        ' The 1=0 condition returns no rows, giving an empty recordset that is used only to append
        ' rows.
        TaArtFat2.Open(db, "select * from TmpGrSpesometro where 1=0", False, "", Nothing, False, False, Nothing, 30)

        Dim st As String = String.Empty
        ' Reads all VAT lines of the year, joined to CodiciIva for its NoSpesom flag. Ordering by
        ' ARTICOLO and POSI keeps each invoice's lines together for the forward scan below.
        st = "SELECT CodiciIva.NoSpesom, *"
        st &= " FROM moviva LEFT JOIN CodiciIva ON moviva.CodIva = CodiciIva.Cod"
        st &= " WHERE " & Ge.Cw("anno", "=", AnnoX.Value)
        st &= "ORDER BY moviva.ARTICOLO, moviva.POSI"

        Dim RsMovIva As New Recordset
        RsMovIva.Open(db, st, False, "", Nothing, False, False, Nothing, 30)


        ' Reads the invoice headers with the causale description and the Anagrafiche record. The
        ' LEFT JOINs keep an invoice even when either lookup finds no match.
        st = "SELECT CausaliArt.Descrizione as CausaliArtDescrizione, Anagrafiche.Descrizione1, Anagrafiche.Descrizione2, " _
                  & " Anagrafiche.noelenco, Anagrafiche.piva,Anagrafiche.codfisc," _
                  & " Articoli.Anno, Articoli.Articolo, Articoli.Dt, Articoli.CausaleArt, Articoli.Riva, Articoli.NProt, Articoli.Est, " _
                  & " Articoli.NDoc, Articoli.DtDoc, Articoli.CFP, Articoli.Conto, Articoli.NotaVar, Articoli.Descrizione as ArticoliDescrizione, " _
                  & " Articoli.Quadro, Articoli.OpRevCh, Articoli.Autofat, Articoli.DocRiep, Articoli.IvaNonEsp, Articoli.Noleggio, " _
                  & " Articoli.totdapagare " _
                  & " FROM (Articoli LEFT JOIN CausaliArt ON Articoli.CausaleArt = CausaliArt.Cod) LEFT JOIN Anagrafiche ON (Articoli.Conto = Anagrafiche.Cod) AND (Articoli.CFP = Anagrafiche.CFP)"
        st &= " WHERE " & Ge.Cw("Articoli.riva", RIvaX.Value)
        st &= " AND " & Ge.Cw("Articoli.anno", AnnoX.Value)

        ' "T" stands for every CFP value, so no condition is added.
        If CFP.Value <> "T" Then
            st &= " AND " & Ge.Cw("Articoli.CFP", CFP.Value)
        End If

        If Conto.Value <> "" Then
            st &= " AND " & Ge.Cw("Articoli.CONTO", Conto.Value)
        End If


        ' Unless all invoices are wanted, this drops accounts with noelenco set and invoices whose
        ' quadro is empty or NN.
        If Not OptTutte.Checked Then
            st &= " and " & Ge.Cw("Anagrafiche.noelenco", "=", False)
            st &= " and  " & Ge.Cw("Articoli.quadro", "<>", "") + " AND " & Ge.Cw("Articoli.quadro", "<>", "NN")
        End If

        ' Ordering by CFP and then CONTO keeps each account's invoices contiguous, which the
        ' cfp+conto break test in the loop relies on.
        If OptPerNprot.Checked Then
            st &= " ORDER BY Articoli.Riva,Articoli.NProt, Articoli.Est "
        Else
            st &= " ORDER BY Articoli.CFP, Articoli.CONTO, Articoli.Riva,Articoli.NProt, Articoli.Est "
        End If

        Dim RsFatt As New Recordset
        RsFatt.Open(db, st, False, "", Nothing, False, True, Nothing, 30)

        Dim TotImpCliFor As Decimal
        Dim TotIvaCliFor As Decimal
        rip = ""
        ' Reset here so the count covers only this fill.
        NumPiveErrate = 0
        While Not RsFatt.NoMatch
            ' rip holds the cfp+conto of the previous invoice. For example, cfp C and conto 000123
            ' give rip C000123, which splits back into Mid(rip,1,1) = C and Mid(rip,2,12) =
            ' 000123.
            If OptPerCliFor.Checked Then
                If rip <> "" Then
                    ' When the key changes, the finished group is closed with a subtotal row
                    ' (Anagrafiche descrizione1, the accumulated imponibile and IVA, AspRiga 2)
                    ' followed by an empty separator row. The totals then restart at zero.
                    If RsFatt.Field("cfp").Value + RsFatt.Field("conto").Value <> rip Then
                        ''''inserisco riga cli-for
                        TaArtFat2.AddNew()
                        TaArtFat2.Field("cliente-fornitore").Value = db.RicTabN("anagrafiche", "descrizione1", {"cfp", Mid(rip, 1, 1), "cod", Mid(rip, 2, 12)})
                        TaArtFat2.Field("imponibile").Value = TotImpCliFor
                        TaArtFat2.Field("iva").Value = TotIvaCliFor
                        TaArtFat2.Field("cfp").Value = Mid(rip, 1, 1)
                        TaArtFat2.Field("conto").Value = Mid(rip, 2, 12)
                        TaArtFat2.Field("AspRiga").Value = 2
                        TaArtFat2.Update()
                        TaArtFat2.AddNew()
                        TaArtFat2.Update()
                        TotImpCliFor = 0
                        TotIvaCliFor = 0
                    End If
                End If
                ' Set after the break test, so the first invoice never triggers a subtotal.
                rip = RsFatt.Field("cfp").Value + RsFatt.Field("conto").Value
            End If
            Dim TotImp As Decimal = 0
            Dim TotLord As Decimal = 0
            Dim TotIva As Decimal = 0
            Dim TotIvaInd As Decimal = 0
            ' NOTAVAR "1" flips the sign of every amount on this invoice: a line with imponibile
            ' 100 and iva 22 adds -100 and -22.
            Dim SegnoNotavar As Integer = 1
            If RsFatt.Field("NOTAVAR").Value = "1" Then
                SegnoNotavar = -1
            End If

            ' The part of imponibile on VAT codes flagged NoSpesom, which is later subtracted from
            ' the reported imponibile.
            Dim CampoUslNoNbSp As Decimal = 0
            Dim RevChField As Boolean = False

            Dim RMI As New Recordset
            ' Positions on the invoice's first VAT line, then reads forward while ARTICOLO still
            ' matches.
            RsMovIva.Find("ARTICOLO", RsFatt.Field("articolo").Value)
            While Not RsMovIva.NoMatch And RsMovIva.Field("ARTICOLO").Value = RsFatt.Field("articolo").Value
                ' imponibile goes into TotLord, iva into TotImp, ivaind into TotIvaInd and
                ' totlordo into TotIva. Only the first three reach the output.
                TotLord += (RsMovIva.Field("imponibile").Value * SegnoNotavar)
                TotImp += (RsMovIva.Field("iva").Value * SegnoNotavar)
                TotIvaInd += (RsMovIva.Field("ivaind").Value * SegnoNotavar)
                TotIva += (RsMovIva.Field("totlordo").Value * SegnoNotavar)

                If RsMovIva.Field("NoSpesom").Value = True Then
                    CampoUslNoNbSp += (RsMovIva.Field("imponibile").Value * SegnoNotavar)
                End If
                ' A single line with REVCH set marks the whole invoice.
                If RsMovIva.Field("REVCH").Value = True Then
                    RevChField = True
                End If

                RsMovIva.MoveNext()
            End While
            ' With OptTutte every invoice is written; otherwise an invoice is written only if
            ' something remains to report. For example, imponibile 100 entirely on NoSpesom codes
            ' with no VAT gives 100 - 100 = 0 and 0, so the invoice is skipped.
            If OptTutte.Checked OrElse (TotLord - CampoUslNoNbSp <> 0 Or TotIvaInd + TotImp <> 0) Then
                TaArtFat2.AddNew()
                TaArtFat2.Field("NProt").Value = RsFatt.Field("NProt").Value
                TaArtFat2.Field("Est").Value = RsFatt.Field("est").Value
                ' .date drops the time part of both dates.
                TaArtFat2.Field("dtreg").Value = RsFatt.Field("Dt").Value.date
                TaArtFat2.Field("dtdoc").Value = RsFatt.Field("DtDoc").Value.date
                TaArtFat2.Field("ndoc").Value = RsFatt.Field("nDoc").Value
                TaArtFat2.Field("NoSpesom").Value = RsFatt.Field("NoElenco").Value
                TaArtFat2.Field("err").Value = False
                TaArtFat2.Field("piva-cf").Value = ""
                ' Validation runs only for accounts without noelenco and for rows without docriep.
                ' All other rows keep an empty piva-cf and err False.
                If RsFatt.Field("NoElenco").Value = False And RsFatt.Field("docriep").Value = False Then
                    ' A non-empty VAT number takes precedence over the tax code. Whichever one is
                    ' used gets validated, and a failure sets err and increments NumPiveErrate.
                    If RsFatt.Field("piva").Value <> "" Then
                        TaArtFat2.Field("piva-cf").Value = RsFatt.Field("piva").Value
                        If Not Ge.CheckPartitaIva(TaArtFat2.Field("piva-cf").Value, 0, "PARTITA IVA", True) Then
                            TaArtFat2.Field("err").Value = True
                            NumPiveErrate = NumPiveErrate + 1
                        End If
                    Else
                        TaArtFat2.Field("piva-cf").Value = RsFatt.Field("codfisc").Value
                        If Not Ge.CheckCodiceFiscale(TaArtFat2.Field("piva-cf").Value, 0, "CODICE FISCALE", True) Then
                            TaArtFat2.Field("err").Value = True
                            NumPiveErrate = NumPiveErrate + 1
                        End If
                    End If
                End If
                ' Joins the causale, the invoice's own description (if present) and descrizione1
                ' on separate lines, keeping only the first 255 characters.
                Dim ds As String
                ds = RsFatt.Field("CausaliArtDescrizione").Value
                If RsFatt.Field("articolidescrizione").Value <> "" Then
                    ds = ds + vbCrLf + RsFatt.Field("articolidescrizione").Value
                End If
                ds = ds + vbCrLf + RsFatt.Field("Descrizione1").Value
                TaArtFat2.Field("cliente-fornitore").Value = Mid(ds, 1, 255)

                ' The row shows imponibile minus the NoSpesom part, and iva plus ivaind. The same
                ' figures are added to the group totals used by the subtotal row.
                TaArtFat2.Field("imponibile").Value = TotLord - CampoUslNoNbSp
                TaArtFat2.Field("iva").Value = TotImp + TotIvaInd
                TotImpCliFor = TotImpCliFor + TotLord - CampoUslNoNbSp
                TotIvaCliFor = TotIvaCliFor + TotImp + TotIvaInd

                TaArtFat2.Field("quadro").Value = RsFatt.Field("quadro").Value
                TaArtFat2.Field("autofat").Value = RsFatt.Field("autofat").Value
                TaArtFat2.Field("oprevch").Value = RsFatt.Field("oprevch").Value
                TaArtFat2.Field("docriep").Value = RsFatt.Field("docriep").Value

                TaArtFat2.Field("ivanonesp").Value = RsFatt.Field("ivanonesp").Value
                TaArtFat2.Field("noleggio").Value = RsFatt.Field("noleggio").Value
                TaArtFat2.Field("ImportoNoSpesom").Value = CampoUslNoNbSp
                TaArtFat2.Field("revch").Value = RevChField
                TaArtFat2.Field("riva").Value = RsFatt.Field("riva").Value
                ' nreg stores the invoice's articolo key, which PimpostaAutomaticamente uses to
                ' find the invoice again.
                TaArtFat2.Field("nreg").Value = RsFatt.Field("articolo").Value

                TaArtFat2.Field("cfp").Value = RsFatt.Field("cfp").Value
                TaArtFat2.Field("conto").Value = RsFatt.Field("conto").Value

                TaArtFat2.Update()
            End If
            RsFatt.MoveNext()
        End While

        ' The last group never sees a key change inside the loop, so its subtotal is written here.
        ' If no invoice was read, rip is still empty and nothing is written.
        If OptPerCliFor.Checked Then
            If rip <> "" Then
                ''''inserisco riga cli-for
                TaArtFat2.AddNew()
                TaArtFat2.Field("cliente-fornitore").Value = db.RicTabN("anagrafiche", "descrizione1", {"cfp", Mid(rip, 1, 1), "cod", Mid(rip, 2, 12)})
                TaArtFat2.Field("imponibile").Value = TotImpCliFor
                TaArtFat2.Field("iva").Value = TotIvaCliFor
                TaArtFat2.Field("cfp").Value = Mid(rip, 1, 1)
                TaArtFat2.Field("conto").Value = Mid(rip, 2, 12)
                TaArtFat2.Field("AspRiga").Value = 2
                TaArtFat2.Update()
                TaArtFat2.AddNew()
                TaArtFat2.Update()
                TotImpCliFor = 0
                TotIvaCliFor = 0
            End If
        End If

        RsFatt.Dispose()
        RsMovIva.Dispose()
        TaArtFat2.Dispose()
    End Sub

    Private Sub SettaAutomaticamente_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Refills TmpGrSpesometro, copies its invoice rows into TmpEsportazSpesometro in export
    ''' layout, writes that table out as CSV, and reports how many rows failed validation. OptTutte
    ''' must be off, so only rows that pass the spesometro filter in RiempieGrigliaNuovo are
    ''' exported.
    ''' </summary>
    Private Sub EsportaPerWinSpesometro_Click(sender As Object, e As EventArgs) Handles EsportaPerWinSpesometro.Click
        If OptTutte.Checked Then
            MsgBox("Bigona selezionare l'opzione 'solo fatture da inserire su spesometro'", MsgBoxStyle.Information)
            Exit Sub
        End If

        If MsgBox("Esportazione per WinSpesometro " + vbLf _
                  + " documenti del registro iva " + RIvaX.Value + " " + db.RicTabN("registriiva", "descrizione", {"cod", RIvaX.Value}) _
                  + vbLf + vbLf + " PROCEDO ", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        ' The export reads only the work table, so the table is rebuilt here from the current form
        ' choices.
        RiempieGrigliaNuovo(RIvaX.Value)

        Cursor = Cursors.WaitCursor

        Dim q As String
        ' 1=1 matches every row, so the export table starts empty.
        db.Execute("delete  from TmpEsportazSpesometro where 1=1", True)

        Dim TaEsportazioneSpesometro As New Recordset

        TaEsportazioneSpesometro.Open(db, "select * from TmpEsportazSpesometro where 1=0", False, "", Nothing, False, False, Nothing, 30)
        ' Recounted below from the err column instead of keeping the value from the fill.
        NumPiveErrate = 0
        Dim TaGrs As New Recordset
        ' Invoice rows always carry riva, while subtotal and separator rows are written without
        ' it, so this query reads invoices only.
        q = "select * from TmpGrSpesometro where riva<>''"
        TaGrs.Open(db, q, False, "", Nothing, False, False, Nothing, 30)
        While Not TaGrs.NoMatch
            If TaGrs.Field("err").Value = True Then
                NumPiveErrate = NumPiveErrate + 1
            End If
            TaEsportazioneSpesometro.AddNew()
            TaEsportazioneSpesometro.Field("quadro").Value = TaGrs.Field("quadro").Value

            TaEsportazioneSpesometro.Field("piva-cf").Value = TaGrs.Field("piva-cf").Value
            ' Rows with docriep set get "X", no document date and only the registration date. All
            ' other rows carry both dates.
            If TaGrs.Field("docriep").Value = False Then
                TaEsportazioneSpesometro.Field("docriep").Value = ""
                TaEsportazioneSpesometro.Field("dtdoc").Value = ConverteDateInGGMMAAAA(TaGrs.Field("dtdoc").Value)
                TaEsportazioneSpesometro.Field("dtreg").Value = ConverteDateInGGMMAAAA(TaGrs.Field("dtreg").Value)
            Else
                TaEsportazioneSpesometro.Field("docriep").Value = "X"
                TaEsportazioneSpesometro.Field("dtdoc").Value = ""
                TaEsportazioneSpesometro.Field("dtreg").Value = ConverteDateInGGMMAAAA(TaGrs.Field("dtreg").Value)
            End If
            TaEsportazioneSpesometro.Field("ndoc").Value = TaGrs.Field("ndoc").Value


            ' Int keeps the whole part, rounding down: 1234.56 becomes 1234 and -99.50 becomes
            ' -100.
            TaEsportazioneSpesometro.Field("imponibile").Value = Int(TaGrs.Field("imponibile").Value)
            TaEsportazioneSpesometro.Field("iva").Value = Int(TaGrs.Field("iva").Value)
            ' Boolean flags become "X" or an empty string; noleggio is copied unchanged.
            If TaGrs.Field("ivanonesp").Value = True Then
                TaEsportazioneSpesometro.Field("ivanonesp").Value = "X"
            Else
                TaEsportazioneSpesometro.Field("ivanonesp").Value = ""
            End If
            If TaGrs.Field("autofat").Value = True Then
                TaEsportazioneSpesometro.Field("autofat").Value = "X"
            Else
                TaEsportazioneSpesometro.Field("autofat").Value = ""
            End If

            If TaGrs.Field("oprevch").Value = True Then
                TaEsportazioneSpesometro.Field("oprevch").Value = "X"
            Else
                TaEsportazioneSpesometro.Field("oprevch").Value = ""
            End If
            TaEsportazioneSpesometro.Field("noleggio").Value = TaGrs.Field("noleggio").Value
            TaEsportazioneSpesometro.Update()
            TaGrs.MoveNext()
        End While
        TaGrs.Dispose()
        TaEsportazioneSpesometro.Dispose()

        Cursor = Cursors.Default

        ' Reopened on the whole table in ID order before EsportaCSV writes it out with ";" as the
        ' separator and csv as the extension.
        TaEsportazioneSpesometro.Open(db, "select * from TmpEsportazSpesometro ORDER BY ID", False, "", Nothing, False, False, Nothing, 30)
        TaEsportazioneSpesometro.MoveFirst()
        TaEsportazioneSpesometro.EsportaCSV("", "", False, True, False, ";", True, "csv", False)
        TaEsportazioneSpesometro.Dispose()

        If NumPiveErrate <> 0 Then
            MsgBox("Ci sono " + NumPiveErrate.ToString + " fatture con partita iva o codice fiscale errato", MsgBoxStyle.Critical)
        End If

    End Sub

    ''' <summary>
    ''' Checks the register, rebuilds TmpGrSpesometro and shows it on VisGriglia under a title that
    ''' records the filters used. Only register types 01, 03 and 05 pass, and 08 and 08A get their
    ''' own message first. The grid reads zTmpGrSpesometro, while TmpGrSpesometro is the table named
    ''' for double-click.
    ''' </summary>
    Private Sub PVisualizzaSuGriglia_Click(sender As Object, e As EventArgs) Handles PVisualizzaSuGriglia.Click
        Dim Q As String
        If RIvaX.Value = "" Then
            FunzioniComuni.MsgBlu(RIvaX, "selezionare un registro iva", Me, 0, 0)
            Exit Sub
        End If
        Dim TipoRegistro = db.RicTabN("registriiva", "tipo", {"cod", RIvaX.Value})
        If TipoRegistro = "08" Or TipoRegistro = "08A" Then
            FunzioniComuni.MsgBlu(RIvaX, "Registro " + RIvaX.Value + ": è un registro fittizio per le fatture in sospensione iva", Me, 0, 0)
            Exit Sub
        End If

        If TipoRegistro <> "01" And TipoRegistro <> "03" And TipoRegistro <> "05" Then
            FunzioniComuni.MsgBlu(RIvaX, "Registro " + RIvaX.Value + ": è un registro di tipo non previsto per l'esportazione dati spesometro", Me, 0, 0)
            Exit Sub
        End If

        Cursor = Cursors.WaitCursor

        RiempieGrigliaNuovo(RIvaX.Value)

        Q = "Verifica dati per Spesometro - registro iva " + RIvaX.Value

        ' The account is added to the title only when both CFP and Conto narrow the selection.
        If CFP.Value <> "T" AndAlso Conto.Value <> "" Then
            Q = Q + " - solo " + CFP.Value + " " + Conto.Value
        End If

        If OptTutte.Checked Then
            Q = Q + " (tutte le fatture)"
        End If
        If OptSoloFattureXSpesometro.Checked Then
            Q = Q + " (solo fatture da inserire sullo spesometro)"
        End If

        FunzioniComuni.ApreVisGriglia(Q)
        VisGriglia.GrigliaMov.Db = db
        VisGriglia.TabellaPerAprireConDoppioClick.Text = "TmpGrSpesometro"
        VisGriglia.GrigliaMov.ZRecordSource = "select * from zTmpGrSpesometro "
        VisGriglia.GrigliaMov.zValoreIniziale = Nothing
        VisGriglia.GrigliaMov.McRefresh1(False)
        VisGriglia.GrigliaMov.Visible = True

        Cursor = Cursors.Default


        ' This is the count left by the fill just above.
        If NumPiveErrate <> 0 Then
            MsgBox("Le fatture (" + NumPiveErrate.ToString + ") con partita iva o cod.fisc. errato" + vbLf + " vengono evidenziate con spunta nella colonna 'err' della griglia", MsgBoxStyle.Information)
        End If

    End Sub


    ''' <summary>
    ''' After confirmation, refills TmpGrSpesometro and, for each listed invoice, finds it in
    ''' articoli by nreg, blanks Quadro, calls FunzioniComuni.ImpostaDatiSpesometro with the
    ''' invoice's fields and saves the record. It runs only with OptTutte checked, so invoices the
    ''' spesometro filter would drop, such as zero-amount or quadro NN ones, are reset too.
    ''' </summary>
    Private Sub PimpostaAutomaticamente_Click(sender As Object, e As EventArgs) Handles PimpostaAutomaticamente.Click
        If MsgBox("I dati per lo spesometro vengono inseriti automaticamente o manualmente nel momento in cui si registrano le fatture. Dovrebbero, quindi, essere già impostati. " + vbLf + vbLf _
          + "Tramite questa funzione verranno reimpostati i principali dati per lo spesometro (quadro FE-FR-NE-NR, docum.riep., reverse charge ...)" _
        + " su tutte le fatture del registro iva " + RIvaX.Value + " " + db.RicTabN("registriiva", "descrizione", {"cod", RIvaX.Value}) _
          + vbLf + vbLf + "Successivamente, sarà ancora possiblile aprire le singole fatture e modificare manualmente i dati." _
          + vbLf + vbLf + " PROCEDO ", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then
            Exit Sub
        End If
        If Not OptTutte.Checked Then
            MsgBox("Bigona selezionare l'opzione 'tutte le fatture'", MsgBoxStyle.Information)
            Exit Sub
        End If

        RiempieGrigliaNuovo(RIvaX.Value)
        Cursor = Cursors.WaitCursor
        Dim Arti As New Recordset
        ' All invoices in articolo order, searched with Find once per work-table row.
        Arti.Open(db, "select * from articoli order by articolo", False, "", Nothing, False, True, Nothing, 30)
        Dim TA As New Recordset
        TA.Open(db, "select * from TmpGrSpesometro where riva<>''", False, "", Nothing, False, False, Nothing, 30)
        While Not TA.NoMatch
            ' Comparing the key after Find confirms the invoice was located. Otherwise the user is
            ' told and that row is skipped.
            Arti.Find("ARTICOLO", TA.Field("nreg").Value)
            If Arti.Field("articolo").Value = TA.Field("nreg").Value Then

                ' Quadro is cleared before the call and the record is saved after it, so whatever
                ' the fields hold after ImpostaDatiSpesometro is what gets written.
                Arti.Field("Quadro").Value = ""
                FunzioniComuni.ImpostaDatiSpesometro(AnnoX.Value, False, TipoRiva, "", Arti.Field("Conto").Value, Arti.Field("cfp").Value, Arti.Field("notavar").Value, False, False, Arti.Field("Quadro").Value, Arti.Field("OpRevCh").Value, Arti.Field("DocRiep").Value, db, True)

                Arti.Update()
            Else
                MsgBox("Non trovo registrazione " + TA.Field("nreg").Value.ToString)
            End If
            TA.MoveNext()
        End While
        TA.Dispose()
        Arti.Dispose()
        Cursor = Cursors.Default
        MsgBox("Operazione eseguita" + vbLf + "verrà ora visualizzato l'elenco delle fatture", MsgBoxStyle.Information)
        ' Shows the result through the normal grid path, which runs the register checks and the
        ' fill again.
        PVisualizzaSuGriglia.PerformClick()

    End Sub

    ''' <summary>
    ''' Builds day, month and year text with no separators. Day and month each go through
    ''' RiempieDiZeriSx with length 2, and the year is appended as plain ToString text.
    ''' </summary>
    Private Function ConverteDateInGGMMAAAA(dt As Date) As String
        Dim gg As Integer = dt.Day
        Dim mm As Integer = dt.Month
        Dim aa As Integer = dt.Year

        Return Ge.RiempieDiZeriSx(CLng(gg), 2) + Ge.RiempieDiZeriSx(CLng(mm), 2) + aa.ToString()
    End Function

    Private Sub LabelMultiLine2_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub LabelMultiLine2_Enter(sender As Object, e As EventArgs)

    End Sub

    Private Sub LabelMultiLine2_Load(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Opens the instructions document through Utility.Util.ApriConSistema; Label3 does the same.
    ''' </summary>
    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click

        Dim handle = New System.Diagnostics.Process
        handle.StartInfo.UseShellExecute = True
        handle.StartInfo.FileName = "http://www.istruzioni-contabilita.example/aggiornamenti/Istruzioni%20Spesometro%202014%20relativo%20ad%20operazioni%20rilevanti%20del%202013.pdf"
        Utility.Util.ApriConSistema(handle.StartInfo.FileName)

    End Sub

    Private Sub Label3_Click(sender As Object, e As EventArgs) Handles Label3.Click
        Dim handle = New System.Diagnostics.Process
        handle.StartInfo.UseShellExecute = True
        handle.StartInfo.FileName = "http://www.istruzioni-contabilita.example/aggiornamenti/Istruzioni%20Spesometro%202014%20relativo%20ad%20operazioni%20rilevanti%20del%202013.pdf"
        Utility.Util.ApriConSistema(handle.StartInfo.FileName)

    End Sub

    Private Sub OptSoloFattureXSpesometro_CheckedChanged(sender As Object, e As EventArgs) Handles OptSoloFattureXSpesometro.CheckedChanged

    End Sub


    Private Sub OptTutte_CheckedChanged(sender As Object, e As EventArgs) Handles OptTutte.CheckedChanged

    End Sub

    ''' <summary>
    ''' Checks the register like the grid view does, except that every type other than 08 and 08A is
    ''' accepted. It then fills TmpGrElencoRegistrazioniIva and shows it on VisGriglia.
    ''' </summary>
    Private Sub pElencoFattureSuGriglia_Click(sender As Object, e As EventArgs) Handles pElencoFattureSuGriglia.Click

        If RIvaX.Value = "" Then
            FunzioniComuni.MsgBlu(RIvaX, "selezionare un registro iva", Me, 0, 0)
            Exit Sub
        End If
        Dim TipoRegistro = db.RicTabN("registriiva", "tipo", {"cod", RIvaX.Value})
        If TipoRegistro = "08" Or TipoRegistro = "08A" Then
            FunzioniComuni.MsgBlu(RIvaX, "Registro " + RIvaX.Value + ": è un registro fittizio per le fatture in sospensione iva", Me, 0, 0)
            Exit Sub
        End If

        Cursor = Cursors.WaitCursor

        RiempieGrigliaElencoFatture(RIvaX.Value)

        FunzioniComuni.ApreVisGriglia("Elenco fatture - registro iva " + RIvaX.Value)
        VisGriglia.GrigliaMov.Db = db
        VisGriglia.TabellaPerAprireConDoppioClick.Text = "TmpGrElencoRegistrazioniIva"
        VisGriglia.GrigliaMov.ZRecordSource = "select * from zTmpGrElencoRegistrazioniIva "
        VisGriglia.GrigliaMov.zValoreIniziale = Nothing
        VisGriglia.GrigliaMov.McRefresh1(False)
        VisGriglia.GrigliaMov.Visible = True

        Cursor = Cursors.Default

    End Sub


    ''' <summary>
    ''' Follows the same walk as RiempieGrigliaNuovo but writes to TmpGrElencoRegistrazioniIva. Here
    ''' moviva is read without the CodiciIva join, and the noelenco and quadro filters are never
    ''' added. Nothing adds to CampoUslNoNbSp, so imponibile is the full sum and ImportoNoSpesom is
    ''' always 0; autofat is not copied.
    ''' </summary>
    Private Sub RiempieGrigliaElencoFatture(ByVal Riva As String)
        ' 1=1 matches every row, so the list holds only this run's rows.
        db.Execute("delete  from TmpGrElencoRegistrazioniIva where 1=1", True)
        Dim rip As String

        Dim TipoRegistro = db.RicTabN("registriiva", "tipo", {"cod", Riva})

        Dim TaArtFat2 As New Recordset

        TaArtFat2.Open(db, "select * from TmpGrElencoRegistrazioniIva where 1=0", False, "", Nothing, False, False, Nothing, 30)

        Dim st As String = "SELECT * FROM moviva "
        st &= " WHERE " & Ge.Cw("anno", "=", AnnoX.Value)
        st &= "ORDER BY moviva.ARTICOLO, moviva.POSI"

        Dim RsMovIva As New Recordset
        RsMovIva.Open(db, st, False, "", Nothing, False, False, Nothing, 30)


        st = "SELECT CausaliArt.Descrizione as CausaliArtDescrizione, Anagrafiche.Descrizione1, Anagrafiche.Descrizione2, " _
                  & " Anagrafiche.noelenco, Anagrafiche.piva,Anagrafiche.codfisc," _
                  & " Articoli.Anno, Articoli.Articolo, Articoli.Dt, Articoli.CausaleArt, Articoli.Riva, Articoli.NProt, Articoli.Est, " _
                  & " Articoli.NDoc, Articoli.DtDoc, Articoli.CFP, Articoli.Conto, Articoli.NotaVar, Articoli.Descrizione as ArticoliDescrizione, " _
                  & " Articoli.Quadro, Articoli.OpRevCh, Articoli.Autofat, Articoli.DocRiep, Articoli.IvaNonEsp, Articoli.Noleggio, " _
                  & " Articoli.totdapagare " _
                  & " FROM (Articoli LEFT JOIN CausaliArt ON Articoli.CausaleArt = CausaliArt.Cod) LEFT JOIN Anagrafiche ON (Articoli.Conto = Anagrafiche.Cod) AND (Articoli.CFP = Anagrafiche.CFP)"

        st &= " WHERE " & Ge.Cw("Articoli.riva", RIvaX.Value)
        st &= " AND " & Ge.Cw("Articoli.anno", AnnoX.Value)

        If CFP.Value <> "T" Then
            st &= " AND " & Ge.Cw("Articoli.CFP", CFP.Value)
        End If

        If Conto.Value <> "" Then
            st &= " AND " & Ge.Cw("Articoli.CONTO", Conto.Value)
        End If

        ' As in the other fill, the CFP-then-CONTO order keeps each group contiguous for the break
        ' test below.
        If OptPerNprot.Checked Then
            st &= " ORDER BY Articoli.Riva,Articoli.NProt, Articoli.Est "
        Else
            st &= " ORDER BY Articoli.CFP, Articoli.CONTO, Articoli.Riva,Articoli.NProt, Articoli.Est "
        End If

        Dim RsFatt As New Recordset
        RsFatt.Open(db, st, False, "", Nothing, False, True, Nothing, 30)

        Dim TotImpCliFor As Decimal
        Dim TotIvaCliFor As Decimal
        rip = ""
        NumPiveErrate = 0
        While Not RsFatt.NoMatch
            If OptPerCliFor.Checked Then
                If rip <> "" Then
                    ' When the cfp+conto key changes, the previous group gets its subtotal row and
                    ' a blank separator row, and the totals restart.
                    If RsFatt.Field("cfp").Value + RsFatt.Field("conto").Value <> rip Then
                        ''''inserisco riga cli-for
                        TaArtFat2.AddNew()
                        TaArtFat2.Field("cliente-fornitore").Value = db.RicTabN("anagrafiche", "descrizione1", {"cfp", Mid(rip, 1, 1), "cod", Mid(rip, 2, 12)})
                        TaArtFat2.Field("imponibile").Value = TotImpCliFor
                        TaArtFat2.Field("iva").Value = TotIvaCliFor
                        TaArtFat2.Field("cfp").Value = Mid(rip, 1, 1)
                        TaArtFat2.Field("conto").Value = Mid(rip, 2, 12)
                        TaArtFat2.Field("AspRiga").Value = 2
                        TaArtFat2.Update()
                        TaArtFat2.AddNew()
                        TaArtFat2.Update()
                        TotImpCliFor = 0
                        TotIvaCliFor = 0
                    End If
                End If
                rip = RsFatt.Field("cfp").Value + RsFatt.Field("conto").Value
            End If
            Dim TotImp As Decimal = 0
            Dim TotLord As Decimal = 0
            Dim TotIva As Decimal = 0
            Dim TotIvaInd As Decimal = 0
            Dim SegnoNotavar As Integer = 1
            ' NOTAVAR "1" turns every amount of the invoice negative, as in RiempieGrigliaNuovo.
            If RsFatt.Field("NOTAVAR").Value = "1" Then
                SegnoNotavar = -1
            End If

            Dim CampoUslNoNbSp As Decimal = 0
            Dim RevChField As Boolean = False

            Dim RMI As New Recordset
            RsMovIva.Find("ARTICOLO", RsFatt.Field("articolo").Value)
            While Not RsMovIva.NoMatch And RsMovIva.Field("ARTICOLO").Value = RsFatt.Field("articolo").Value
                TotLord += (RsMovIva.Field("imponibile").Value * SegnoNotavar)
                TotImp += (RsMovIva.Field("iva").Value * SegnoNotavar)
                TotIvaInd += (RsMovIva.Field("ivaind").Value * SegnoNotavar)
                TotIva += (RsMovIva.Field("totlordo").Value * SegnoNotavar)

                If RsMovIva.Field("REVCH").Value = True Then
                    RevChField = True
                End If

                RsMovIva.MoveNext()
            End While
            ' Because CampoUslNoNbSp stays 0 here, outside OptTutte the test reduces to imponibile
            ' or total VAT being non-zero.
            If OptTutte.Checked OrElse (TotLord - CampoUslNoNbSp <> 0 Or TotIvaInd + TotImp <> 0) Then
                TaArtFat2.AddNew()
                TaArtFat2.Field("NProt").Value = RsFatt.Field("NProt").Value
                TaArtFat2.Field("Est").Value = RsFatt.Field("est").Value
                TaArtFat2.Field("dtreg").Value = RsFatt.Field("Dt").Value.date
                TaArtFat2.Field("dtdoc").Value = RsFatt.Field("DtDoc").Value.date
                TaArtFat2.Field("ndoc").Value = RsFatt.Field("nDoc").Value
                TaArtFat2.Field("NoSpesom").Value = RsFatt.Field("NoElenco").Value
                TaArtFat2.Field("err").Value = False
                TaArtFat2.Field("piva-cf").Value = ""
                ' Same validation rule as the other fill: only accounts without noelenco and rows
                ' without docriep are checked.
                If RsFatt.Field("NoElenco").Value = False And RsFatt.Field("docriep").Value = False Then
                    If RsFatt.Field("piva").Value <> "" Then
                        TaArtFat2.Field("piva-cf").Value = RsFatt.Field("piva").Value
                        If Not Ge.CheckPartitaIva(TaArtFat2.Field("piva-cf").Value, 0, "PARTITA IVA", True) Then
                            TaArtFat2.Field("err").Value = True
                            NumPiveErrate = NumPiveErrate + 1
                        End If
                    Else
                        TaArtFat2.Field("piva-cf").Value = RsFatt.Field("codfisc").Value
                        If Not Ge.CheckCodiceFiscale(TaArtFat2.Field("piva-cf").Value, 0, "CODICE FISCALE", True) Then
                            TaArtFat2.Field("err").Value = True
                            NumPiveErrate = NumPiveErrate + 1
                        End If
                    End If
                End If
                Dim ds As String
                ds = RsFatt.Field("CausaliArtDescrizione").Value
                If RsFatt.Field("articolidescrizione").Value <> "" Then
                    ds = ds + vbCrLf + RsFatt.Field("articolidescrizione").Value
                End If
                ds = ds + vbCrLf + RsFatt.Field("Descrizione1").Value
                TaArtFat2.Field("cliente-fornitore").Value = Mid(ds, 1, 255)

                TaArtFat2.Field("imponibile").Value = TotLord - CampoUslNoNbSp
                TaArtFat2.Field("iva").Value = TotImp + TotIvaInd
                TotImpCliFor = TotImpCliFor + TotLord - CampoUslNoNbSp
                TotIvaCliFor = TotIvaCliFor + TotImp + TotIvaInd

                TaArtFat2.Field("quadro").Value = RsFatt.Field("quadro").Value
                TaArtFat2.Field("oprevch").Value = RsFatt.Field("oprevch").Value
                TaArtFat2.Field("docriep").Value = RsFatt.Field("docriep").Value

                TaArtFat2.Field("ivanonesp").Value = RsFatt.Field("ivanonesp").Value
                TaArtFat2.Field("noleggio").Value = RsFatt.Field("noleggio").Value
                TaArtFat2.Field("ImportoNoSpesom").Value = CampoUslNoNbSp
                TaArtFat2.Field("revch").Value = RevChField
                TaArtFat2.Field("riva").Value = RsFatt.Field("riva").Value
                TaArtFat2.Field("nreg").Value = RsFatt.Field("articolo").Value

                TaArtFat2.Field("cfp").Value = RsFatt.Field("cfp").Value
                TaArtFat2.Field("conto").Value = RsFatt.Field("conto").Value

                TaArtFat2.Update()
            End If
            RsFatt.MoveNext()
        End While

        ' Writes the subtotal of the last group, which the loop never closes. Nothing is written
        ' when no invoice was read.
        If OptPerCliFor.Checked Then
            If rip <> "" Then
                ''''inserisco riga cli-for
                TaArtFat2.AddNew()
                TaArtFat2.Field("cliente-fornitore").Value = db.RicTabN("anagrafiche", "descrizione1", {"cfp", Mid(rip, 1, 1), "cod", Mid(rip, 2, 12)})
                TaArtFat2.Field("imponibile").Value = TotImpCliFor
                TaArtFat2.Field("iva").Value = TotIvaCliFor
                TaArtFat2.Field("cfp").Value = Mid(rip, 1, 1)
                TaArtFat2.Field("conto").Value = Mid(rip, 2, 12)
                TaArtFat2.Field("AspRiga").Value = 2
                TaArtFat2.Update()
                TaArtFat2.AddNew()
                TaArtFat2.Update()
                TotImpCliFor = 0
                TotIvaCliFor = 0
            End If
        End If

        RsFatt.Dispose()
        RsMovIva.Dispose()
        TaArtFat2.Dispose()
    End Sub

    Private Sub OptPerCliFor_CheckedChanged(sender As Object, e As EventArgs) Handles OptPerCliFor.CheckedChanged

    End Sub

    Private Sub OptPerNprot_CheckedChanged(sender As Object, e As EventArgs) Handles OptPerNprot.CheckedChanged

    End Sub
End Class
