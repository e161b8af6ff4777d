' Opens the data-entry form that matches a record of ARTICOLI. The form is chosen from that row's
' Riva, tipodoc and TipoArtCorrelato fields and, for some kinds, from FATTURE or
' ScadenzePagamentiHelper; the code clicks the matching menu item on Start and then writes the
' year and record number into the form. Other routines expand a CategorieMag tree, read through
' CodPadre and CodFiglio, depth-first and capped at 20 levels, into either an OR chain of SQL
' conditions or a flat array. Small lookups return the lot caption of a line code and the lot of a
' document line, and the last pair moves FrmRiconNew and reloads its grid on a Movimenti row. The
' module holds no fields of its own; everything goes through the db passed in and through form
' default instances such as Start, RegFatture and FrmRiconNew.
Partial Module FunzioniComuni

    ''' <summary>
    ''' Returns True only when a form was brought up and given the year and record number. It
    ''' returns False when the ARTICOLI row is missing, the user declines the prompt, the target
    ''' form already shows a different record, the form's AnnoX is not visible after the menu click,
    ''' or the kind is DispRiba. With NoMsgBox True the Yes/No prompts are skipped and treated as
    ''' Yes, but error boxes still appear.
    ''' </summary>
    Public Function AperturaRegistrazioneDaGriglia(ByVal ArticoloX As Long, ByVal db As MdbSQL.Mdb, Optional ByVal NoMsgBox As Boolean = False) As Boolean
        Dim Rs As New MdbSQL.Recordset
        Dim RivaS As String
        Dim TipoDoc As String
        Dim TipoArtCorrelato As String
        Dim ArtCorrelato As Long
        Dim AnnoX As Integer
        Rs.Open(db, "Select * from ARTICOLI where " & Ge.Cw("Articolo", "=", ArticoloX))
        If Rs.NoMatch Then
            MsgBox("Non trovo la registrazione nella tabella articoli", MsgBoxStyle.Critical)
            Rs.Dispose()
            AperturaRegistrazioneDaGriglia = False
            Exit Function
        Else
            RivaS = Rs.Field("Riva").Value
            TipoDoc = Rs.Field("tipodoc").Value
            ArtCorrelato = Rs.Field("ArtCorrelato").Value
            TipoArtCorrelato = Rs.Field("TipoArtCorrelato").Value
            AnnoX = Rs.Field("Anno").Value
            Rs.Dispose()
            ' A non-zero ArtCorrelato redirects to the linked row: the form opens on that record
            ' number and uses its Riva. TipoDoc, TipoArtCorrelato and AnnoX keep the values of the
            ' row the caller named.
            If ArtCorrelato <> 0 Then
                ArticoloX = ArtCorrelato
                Rs.Open(db, "Select * from ARTICOLI where " & Ge.Cw("Articolo", "=", ArticoloX))
                If Rs.NoMatch Then
                    MsgBox("Non trovo la registrazione nella tabella articoli", MsgBoxStyle.Critical)
                    Rs.Dispose()
                    AperturaRegistrazioneDaGriglia = False
                    Exit Function
                Else
                    RivaS = Rs.Field("Riva").Value
                    Rs.Dispose()
                End If
            End If
            ' Without Riva and tipodoc the kind is decided by TipoArtCorrelato. A value matched by
            ' none of the branches below leaves this block without returning and ends in the Else
            ' branch at the bottom, which opens RegFatture.
            If RivaS = "" And TipoDoc = "" Then
                If TipoArtCorrelato = "" Or _
                    TipoArtCorrelato = "StRegistriIva" Or _
                    TipoArtCorrelato = "PagRiten" Or _
                    TipoArtCorrelato = "Aperture" Or _
                    TipoArtCorrelato = "ChiusEcon" Or _
                    TipoArtCorrelato = "ChiusPatr" Or _
                    TipoArtCorrelato = "ChiusPP" Then
                    ' The four opening and closing kinds only get a different prompt text; they
                    ' open the same RegistrazioniPrimaNota form as the other listed kinds.
                    If TipoArtCorrelato <> "Aperture" And TipoArtCorrelato <> "ChiusEcon" And TipoArtCorrelato <> "ChiusPatr" And TipoArtCorrelato <> "ChiusPP" Then
                        ' This is a single-line nested If: when NoMsgBox is True no question is
                        ' asked and execution carries on as if Yes had been chosen. DefaultButton2
                        ' makes No the default, so pressing Enter declines; every prompt below
                        ' works the same way.
                        If Not NoMsgBox Then If MsgBox(ArticoloX.ToString & _
                                                       "  Registrazione effettuata con 'movimenti non iva e scritture varie primanota'" & Chr(10) & Chr(13) & _
                                                       "Vuoi aprirla ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then _
                            AperturaRegistrazioneDaGriglia = False : Exit Function
                    Else
                        If Not NoMsgBox Then If MsgBox(ArticoloX.ToString & _
                                                       "  Registrazione automatica apertura o chiusura'" & Chr(10) & Chr(13) & _
                                                       "Vuoi aprirla ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then _
                            AperturaRegistrazioneDaGriglia = False : Exit Function
                    End If
                    ' The check runs before the menu click so that an open form holding another
                    ' record is not switched over. The same record already open is accepted and
                    ' simply filled again.
                    If RegistrazioniPrimaNota.TabControlInserimentoDati.Visible Then
                        If RegistrazioniPrimaNota.Articolo.Value <> ArticoloX Then
                            MsgBox("La finestra 'registrazioni non iva prima nota' è già aperta su di un altra registrazione")
                            AperturaRegistrazioneDaGriglia = False
                            Exit Function
                        End If
                    End If
                    ' The Start menu item brings the form up. If AnnoX is hidden afterwards, the
                    ' form is treated as not ready for the keys and the function returns False
                    ' without writing anything.
                    Start.RegistrazioniNonIvascrittureVariePrimaNotaToolStripMenuItem.PerformClick()
                    If Not RegistrazioniPrimaNota.AnnoX.Visible Then AperturaRegistrazioneDaGriglia = False : Exit Function
                    RegistrazioniPrimaNota.AnnoX.Value = AnnoX
                    RegistrazioniPrimaNota.ArticoloX.Value = ArticoloX
                    AperturaRegistrazioneDaGriglia = True
                    Exit Function
                ElseIf TipoArtCorrelato = "RegPagA" Or TipoArtCorrelato = "RegPagP" Then
                    ' LeggeDaForm on this record picks the form: DaFormPiuScad selects
                    ' RegistrazioniPrimaNotaPiuScad, and any other result selects
                    ' ResistrazioniPagamento.
                    If ScadenzePagamentiHelper.LeggeDaForm(db, ArticoloX) = ScadenzePagamentiHelper.DaFormPiuScad Then
                        If Not NoMsgBox Then If MsgBox(ArticoloX.ToString & _
                                                       "  Registrazione effettuata con 'Prima nota + scadenze'" & Chr(10) & Chr(13) & _
                                                       "Vuoi aprirla ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then _
                            AperturaRegistrazioneDaGriglia = False : Exit Function
                        If RegistrazioniPrimaNotaPiuScad.TabControlInserimentoDati.Visible Then
                            If RegistrazioniPrimaNotaPiuScad.Articolo.Value <> ArticoloX Then
                                MsgBox("La finestra 'Prima nota + scadenze' è già aperta su di un altra registrazione")
                                AperturaRegistrazioneDaGriglia = False
                                Exit Function
                            End If
                        End If
                        Start.PrimaNotaPiuScadenzeToolStripMenuItem.PerformClick()
                        If Not RegistrazioniPrimaNotaPiuScad.AnnoX.Visible Then AperturaRegistrazioneDaGriglia = False : Exit Function
                        RegistrazioniPrimaNotaPiuScad.AnnoX.Value = AnnoX
                        RegistrazioniPrimaNotaPiuScad.ArticoloX.Value = ArticoloX
                        AperturaRegistrazioneDaGriglia = True
                        Exit Function
                    Else
                        If Not NoMsgBox Then If MsgBox(ArticoloX.ToString & _
                                                       "  Registrazione effettuata con 'registrazione pagamenti con scarico scadenze'" & Chr(10) & Chr(13) & _
                                                       "Vuoi aprirla ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then _
                            AperturaRegistrazioneDaGriglia = False : Exit Function
                        If ResistrazioniPagamento.TabControlInserimentoDati.Visible Then
                            If ResistrazioniPagamento.Articolo.Value <> ArticoloX Then
                                MsgBox("La finestra 'registrazione pagamenti' è già aperta su di un altra registrazione")
                                AperturaRegistrazioneDaGriglia = False
                                Exit Function
                            End If
                        End If
                        Start.RegistrazionePagamentiConScaricoScadenzeEPartiteAperteToolStripMenuItem.PerformClick()
                        If Not ResistrazioniPagamento.AnnoX.Visible Then AperturaRegistrazioneDaGriglia = False : Exit Function
                        ResistrazioniPagamento.AnnoX.Value = AnnoX
                        ' Mid is 1-based, so character 7 of "RegPagA" or "RegPagP" is the final
                        ' letter, which gives APX "A" or "P".
                        ResistrazioniPagamento.APX.Value = Mid(TipoArtCorrelato, 7, 1)
                        ResistrazioniPagamento.ArticoloX.Value = ArticoloX
                        AperturaRegistrazioneDaGriglia = True
                        Exit Function
                    End If
                ElseIf TipoArtCorrelato.Length >= 9 AndAlso TipoArtCorrelato.Substring(0, 9) = "RegPagFat" Then
                    If Not NoMsgBox Then If MsgBox(ArticoloX.ToString & _
                                                   "  Registrazione effettuata con 'registrazione pagamenti da selezione fatture'" & Chr(10) & Chr(13) & _
                                                   "Vuoi aprirla ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then _
                        AperturaRegistrazioneDaGriglia = False : Exit Function
                    If RegistrazioniPagSenzaScad.TabControlInserimentoDati.Visible Then
                        If RegistrazioniPagSenzaScad.Articolo.Value <> ArticoloX Then
                            MsgBox("La finestra 'registrazione pagamenti' è già aperta su di un altra registrazione")
                            AperturaRegistrazioneDaGriglia = False
                            Exit Function
                        End If
                    End If
                    Start.RegistrazionePagamentiConScaricoScadenzeEPartiteAperteToolStripMenuItem1.PerformClick()
                    If Not RegistrazioniPagSenzaScad.AnnoX.Visible Then AperturaRegistrazioneDaGriglia = False : Exit Function
                    ' RivaY takes the characters at positions 16 and 17 of TipoArtCorrelato. When
                    ' the value is shorter, Mid returns fewer characters or "" instead of failing.
                    RegistrazioniPagSenzaScad.RivaY.Value = Mid(TipoArtCorrelato, 16, 2)
                    RegistrazioniPagSenzaScad.AnnoX.Value = AnnoX
                    RegistrazioniPagSenzaScad.ArticoloX.Value = ArticoloX
                    AperturaRegistrazioneDaGriglia = True
                    Exit Function

                ElseIf TipoArtCorrelato = "DispRiba" Then
                    ' This box is shown even when NoMsgBox is True, and no form is opened.
                    MsgBox(ArticoloX.ToString & "  Registrazione effettuata con funzione 'riba' obsoleta", MsgBoxStyle.OkOnly)
                    AperturaRegistrazioneDaGriglia = False : Exit Function
                ElseIf TipoArtCorrelato = "InsManScadA" Or TipoArtCorrelato = "InsManScadP" Then
                    If Not NoMsgBox Then If MsgBox(ArticoloX.ToString & _
                                                   "  Registrazione effettuata con 'inserimento manuale saldi apertura e scadenze'" & Chr(10) & Chr(13) & _
                                                   "Vuoi aprirla ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then _
                        AperturaRegistrazioneDaGriglia = False : Exit Function
                    If RegistrazManualeScadenze.TabControlInserimentoDati.Visible Then
                        If RegistrazManualeScadenze.Articolo.Value <> ArticoloX Then
                            MsgBox("La finestra 'inserimento manuale saldi apertura e scadenze' è già aperta su di un altra registrazione")
                            AperturaRegistrazioneDaGriglia = False
                            Exit Function
                        End If
                    End If
                    Start.InserimentoManualeSaldiAperturaScadenzePartiteAperteToolStripMenuItem.PerformClick()
                    If Not RegistrazManualeScadenze.AnnoX.Visible Then AperturaRegistrazioneDaGriglia = False : Exit Function
                    RegistrazManualeScadenze.AnnoX.Value = AnnoX
                    ' Character 11 of "InsManScadA" or "InsManScadP" is the last letter, so APX
                    ' again receives "A" or "P".
                    RegistrazManualeScadenze.APX.Value = Mid(TipoArtCorrelato, 11, 1)
                    RegistrazManualeScadenze.ArticoloX.Value = ArticoloX
                    AperturaRegistrazioneDaGriglia = True
                    Exit Function

                End If
            End If
            ' This point is reached with RivaS set, with RivaS empty but TipoDoc set, or with a
            ' TipoArtCorrelato that no branch above handled. With Riva set, a FATTURE row for the
            ' (possibly redirected) record number sends it to RegFatture with tipodoc taken from
            ' FATTURE. No such row sends it to RegistrazioniIva with RivaS as RIvaX.
            If RivaS <> "" Then
                Dim RsF As New MdbSQL.Recordset
                RsF.Open(db, "Select * from FATTURE where " & Ge.Cw("Articolo", "=", ArticoloX))
                If RsF.NoMatch Then
                    RsF.Dispose()
                    If Not NoMsgBox Then If MsgBox(ArticoloX.ToString & _
                                                   "  Registrazione effettuata con 'registrazioni iva'" & Chr(10) & Chr(13) & _
                                                   "Vuoi aprirla ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then _
                        AperturaRegistrazioneDaGriglia = False : Exit Function
                    If RegistrazioniIva.TabControlInserimentoDati.Visible Then
                        If RegistrazioniIva.Articolo.Value <> ArticoloX Then
                            MsgBox("La finestra 'registrazioni iva' è già aperta su di un altra registrazione")
                            AperturaRegistrazioneDaGriglia = False
                            Exit Function
                        End If
                    End If
                    Start.RegistrazioniIVAfattureCorrispettiviToolStripMenuItem.PerformClick()
                    If Not RegistrazioniIva.AnnoX.Visible Then AperturaRegistrazioneDaGriglia = False : Exit Function
                    RegistrazioniIva.AnnoX.Value = AnnoX
                    RegistrazioniIva.RIvaX.Value = RivaS
                    RegistrazioniIva.ArticoloX.Value = ArticoloX
                    AperturaRegistrazioneDaGriglia = True
                Else
                    ' The tipodoc passed to RegFatture comes from FATTURE, not from the ARTICOLI
                    ' value read earlier.
                    Dim TipoDocX As String = RsF.Field("tipodoc").Value
                    RsF.Dispose()
                    If Not NoMsgBox Then If MsgBox(ArticoloX.ToString & _
                                                       "  Registrazione effettuata con 'emissione fatture'" & Chr(10) & Chr(13) & _
                                                       "Vuoi aprirla ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then _
                        AperturaRegistrazioneDaGriglia = False : Exit Function
                    If RegFatture.TabControlInserimentoDati.Visible Then
                        If RegFatture.Articolo.Value <> ArticoloX Then
                            MsgBox("La finestra 'emissione fatture' è già aperta su di un altra registrazione")
                            AperturaRegistrazioneDaGriglia = False
                            Exit Function
                        End If
                    End If
                    Start.EmissioneFattureToolStripMenuItem1.PerformClick()
                    If Not RegFatture.AnnoX.Visible Then AperturaRegistrazioneDaGriglia = False : Exit Function
                    RegFatture.AnnoX.Value = AnnoX
                    RegFatture.TipoDocX.Value = TipoDocX
                    RegFatture.ArticoloX.Value = ArticoloX
                    AperturaRegistrazioneDaGriglia = True
                End If
            Else
                ' As in the branch above, RegFatture receives the tipodoc of the FATTURE row for
                ' this record number.
                Dim RsF As New MdbSQL.Recordset
                RsF.Open(db, "Select * from FATTURE where " & Ge.Cw("Articolo", "=", ArticoloX))
                Dim TipoDocX As String = RsF.Field("tipodoc").Value
                RsF.Dispose()
                If Not NoMsgBox Then If MsgBox(ArticoloX.ToString & _
                                                  "  Registrazione effettuata con 'fatture, ddt, ordini e movimentazione magazzino'" & Chr(10) & Chr(13) & _
                                                  "Vuoi aprirla ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then _
                    AperturaRegistrazioneDaGriglia = False : Exit Function
                If RegFatture.TabControlInserimentoDati.Visible Then
                    If RegFatture.Articolo.Value <> ArticoloX Then
                        MsgBox("La finestra 'emissione fatture' è già aperta su di un altra registrazione")
                        AperturaRegistrazioneDaGriglia = False
                        Exit Function
                    End If
                End If
                Start.EmissioneFattureToolStripMenuItem1.PerformClick()
                If Not RegFatture.AnnoX.Visible Then AperturaRegistrazioneDaGriglia = False : Exit Function
                RegFatture.AnnoX.Value = AnnoX
                RegFatture.TipoDocX.Value = TipoDocX
                RegFatture.ArticoloX.Value = ArticoloX
                AperturaRegistrazioneDaGriglia = True
            End If

        End If
    End Function

    ''' <summary>
    ''' Returns True as soon as one CategorieMag row has a CodPadre other than the literal
    ''' "Categorie", meaning some category hangs under another category. An empty table gives False.
    ''' </summary>
    Public Function CiSonoPiuLivellidiCategorie(ByVal db As MdbSQL.Mdb) As Boolean
        Dim rs As New MdbSQL.Recordset
        CiSonoPiuLivellidiCategorie = False
        rs.Open(db, "select * from CategorieMag where " & Ge.Cw("CodPadre", "<>", "Categorie"))
        If Not rs.NoMatch Then CiSonoPiuLivellidiCategorie = True
        rs.Dispose()
    End Function
    ''' <summary>
    ''' Builds a WHERE fragment matching the category and all its descendants. Example: A with
    ''' children B then C (by posi), where B has child D, gives " CategoriaMag ='A' OR  CategoriaMag
    ''' ='B' OR  CategoriaMag ='D' OR  CategoriaMag ='C'". The fragment has no enclosing
    ''' parentheses, so a caller joining it with AND has to add them.
    ''' </summary>
    Public Function EsplodeCategorieMag_RestSql(ByVal CategoriaMag As String, ByVal db As MdbSQL.Mdb) As String

        Dim SqlCategorie As String = ""
        ' Doubling single quotes keeps a code such as O'X valid inside the SQL literal; the
        ' children are escaped the same way.
        SqlCategorie = " CategoriaMag ='" & Replace(CategoriaMag, "'", "''") & "'"
        Dim livello As Integer = 0

        LetturaCategorieRecursive_RestSql(CategoriaMag, livello, SqlCategorie, db)

        Return SqlCategorie
    End Function
    ''' <summary>
    ''' The walk is depth-first: each child is appended and then its own children before the next
    ''' sibling, so the order follows posi within each parent.
    ''' </summary>
    Public Sub LetturaCategorieRecursive_RestSql(ByVal CodPadre As String, ByVal livello As Integer, ByRef SqlCategorie As String, ByVal db As MdbSQL.Mdb)
        Dim CodFiglio As String
        Dim rs As New MdbSQL.Recordset()

        rs.Open(db, "select * from CategorieMag where " & Ge.Cw("CodPadre", "=", CodPadre) & " order by posi")
        Do While Not rs.NoMatch
            CodFiglio = rs.Field("CodFiglio").Value
            ' The caller seeds SqlCategorie with the root condition, so every child is preceded by
            ' " OR ".
            If SqlCategorie <> "" Then SqlCategorie += " OR "
            SqlCategorie += " CategoriaMag ='" & Replace(CodFiglio, "'", "''") & "'"
            db.Esiste("CategorieMag", "CodPadre", CodFiglio)
            ' livello is ByVal, so the increment only sets the depth handed to this call's
            ' recursion, and the decrement below restores it for the next sibling. Trace: the top
            ' call at 0 recurses with 1, 2 and so on; in the call holding 19, a child raises it to
            ' 20. That child is already in the SQL but is not expanded, and its later siblings are
            ' skipped.
            livello += 1
            ' The cap stops endless recursion when a category is, directly or through others, its
            ' own parent. The warning can appear once for each call that hits the cap.
            If livello = 20 Then
                MsgBox("troppi livelli di Categorie (potrebbe esitere una categoria che contiene se stessa)")
                livello -= 1
                Exit Do
            Else
                LetturaCategorieRecursive_RestSql(CodFiglio, livello, SqlCategorie, db)
            End If
            livello -= 1
            rs.MoveNext()
        Loop
        rs.Dispose()
    End Sub
    ''' <summary>
    ''' Fills CategorieRest with the category in slot 0 and its descendants in the same depth-first
    ''' order as the SQL version. The array needs at least 21 elements (indexes 0 to 20) or the
    ''' clearing loop throws. Arrays are reference types, so the caller's array is filled in place
    ''' despite ByVal.
    ''' </summary>
    Public Sub EsplodeCategorieMag_RestArray(ByVal CategoriaMag As String, ByVal CategorieRest() As String, ByVal db As MdbSQL.Mdb)
        For I As Integer = 0 To 20
            CategorieRest(I) = ""
        Next
        CategorieRest(0) = CategoriaMag
        Dim livello As Integer = 0

        LetturaCategorieRecursive_RestVettore(CategoriaMag, livello, CategorieRest, db)

    End Sub
    Public Sub LetturaCategorieRecursive_RestVettore(ByVal CodPadre As String, ByVal livello As Integer, ByVal CategorieRest() As String, ByVal db As MdbSQL.Mdb)
        Dim CodFiglio As String
        Dim rs As New MdbSQL.Recordset()

        rs.Open(db, "select * from CategorieMag where " & Ge.Cw("CodPadre", "=", CodPadre) & " order by posi")
        Do While Not rs.NoMatch
            CodFiglio = rs.Field("CodFiglio").Value
            For I As Integer = 0 To 20
                ' An empty string marks a free slot. Once all 21 slots are taken, further children
                ' are dropped without notice, though the walk still goes down through them.
                If CategorieRest(I) = "" Then
                    CategorieRest(I) = CodFiglio
                    Exit For
                End If
            Next
            db.Esiste("CategorieMag", "CodPadre", CodFiglio)
            livello += 1
            ' Same 20-level cap and ByVal livello bookkeeping as in
            ' LetturaCategorieRecursive_RestSql.
            If livello = 20 Then
                MsgBox("troppi livelli di Categorie (potrebbe esitere una categoria che contiene se stessa)")
                livello -= 1
                Exit Do
            Else
                LetturaCategorieRecursive_RestVettore(CodFiglio, livello, CategorieRest, db)
            End If
            livello -= 1
            rs.MoveNext()
        Loop
        rs.Dispose()
    End Sub
    ''' <summary>
    ''' Reads the lot caption from column Scrittalotto of CodiciRIga where Cod equals CodiceRiga.
    ''' When that gives an empty string, the default "Lotto " is used, trailing space included.
    ''' </summary>
    Public Function CaricaScrittaLotto(ByVal CodiceRiga As String, ByVal db As MdbSQL.Mdb) As String

        Dim TestoScritta As String
        TestoScritta = db.RicTabN("CodiciRIga", "Scrittalotto", "Cod", CodiceRiga)
        If TestoScritta = "" Then TestoScritta = "Lotto "

        CaricaScrittaLotto = TestoScritta

    End Function
    ''' <summary>
    ''' The lot of a document line, found again on Fatture_R by the line's Nl: a line that loads goods
    ''' holds its own lot, a line that takes goods from a lot points at the loading line through
    ''' NlLottoScar. "" when the line has no lot.
    ''' </summary>
    Public Function LeggeLotto(ByVal Rs As MdbSQL.Recordset, ByVal db As MdbSQL.Mdb) As String
        Dim Nl As Long = Rs.Field("Nl").Value
        LeggeLotto = db.RicTabN("Fatture_R", "Lotto", "Nl", Nl)
        If LeggeLotto = "" Then
            Dim NlLottoScar As Long = db.RicTabN("Fatture_R", "NlLottoScar", "Nl", Nl)
            ' Only one hop is followed. NlLottoScar 0 leaves the result "", and if the referenced
            ' line has no Lotto of its own, "" is returned without following that line's
            ' NlLottoScar.
            If NlLottoScar <> 0 Then LeggeLotto = db.RicTabN("Fatture_R", "Lotto", "Nl", NlLottoScar)
        End If
    End Function
    ''' <summary>
    ''' Does nothing unless FrmRiconNew is visible and a Movimenti row exists with this Articolo,
    ''' Cfp "P" and Conto equal to LbConto's text. Otherwise it moves the form into place, points it
    ''' at that row's ID, reloads it and raises it.
    ''' </summary>
    Public Sub AggiornaFrmRiconNew(ByVal Articolo As Long, ByVal db As MdbSQL.Mdb)
        Dim ID As Long

        If Not FrmRiconNew.Visible Then Exit Sub

        ID = db.RicTabN("Movimenti", "ID", "Articolo", Articolo, "Cfp", "P", "Conto", FrmRiconNew.LbConto.Text)
        If ID = 0 Then Exit Sub

        PosizionaFrmRiconNew()
        ' UltIdGrigliaRegCont is set before the refresh is called, so the new ID is already in
        ' place when the refresh runs. The click handler is invoked directly with Nothing as
        ' sender and arguments, so it must not use them.
        FrmRiconNew.UltIdGrigliaRegCont = ID
        FrmRiconNew.pRefreshRegCont_Click(Nothing, Nothing)
        FrmRiconNew.BringToFront()

    End Sub
    ''' <summary>
    ''' Puts the form's right edge PanelSx's width plus 50 inside Start's width, and its bottom 115
    ''' above Start's height. Example: Start 1600 by 900, FrmRiconNew 800 by 400 and PanelSx 200
    ''' wide give Left 1600-800-200-50 = 550 and Top 900-400-115 = 385.
    ''' </summary>
    Public Sub PosizionaFrmRiconNew()
        FrmRiconNew.Left = Start.Width - FrmRiconNew.Width - Start.PanelSx.Width - 50
        FrmRiconNew.Top = Start.Height - FrmRiconNew.Height - 115
    End Sub

End Module
