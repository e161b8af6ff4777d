' Builds the old-style reverse-charge self-invoice for the current IVA registration, plus an
' optional linked non-IVA cost entry. On an edit it first deletes the earlier self-invoice rows by
' their article number. It then assigns or checks a protocol number and copies the source
' article's MovIva and Movimenti rows under the new article. Lines that are not reverse charge are
' dropped, debit and credit are swapped, and the VAT and customer/supplier closing rows are
' rebuilt from the copied totals. Headers go through TaInte, the RiGm recordset is shared by both
' entries, and a summary is appended to the by-reference MsgSalvato.
Imports MdbSQL
Imports GeneralCls
Imports BrariZa
Partial Public Class RegistrazioniIva
    Inherits System.Windows.Forms.Form

    Private Sub CreaRegistrazioneRevChargeAutofatturaVecchio(ByRef MsgSalvato As String)
        'GESTIONE AUTOFATTURA REVCHARGE vecchio stile
        Dim CodRevCharge As String = db.RicTabN("registriIva", "tipo", "cod", RivaRevCharge.Value).ToString
        ' The deletion runs whether or not the checkbox is ticked, so unticking it on an edit
        ' removes the existing self-invoice without creating a new one.
        If Not NuovoDoc Then
            db.Delete("moviva", "articolo", ArticoloRevChargeAutofattura.Value)
            db.Delete("movimenti", "articolo", ArticoloRevChargeAutofattura.Value)
            db.Delete("articoli", "articolo", ArticoloRevChargeAutofattura.Value)
            db.Delete("fatture", "articolo", ArticoloRevChargeAutofattura.Value)
        End If
        If CKRevChargeAutofattura.Checked Then
            ' A new article number is the highest in articoli plus one. A zero protocol gets the
            ' next number for this year and reverse-charge register, with the extension cleared.
            If NuovoDoc Or ArticoloRevChargeAutofattura.Value = 0 Then
                ArticoloRevChargeAutofattura.Value = db.UltimoValore("articoli", "Articolo") + 1
                If NprotRevChargeAutofattura.Value = 0 Then
                    NprotRevChargeAutofattura.Value = db.UltimoValore("articoli", "NProt", "Anno", AnnoX.Value, "riva", RivaRevCharge.Value) + 1
                    EstRevChargeAutofattura.Value = ""
                Else
                    ' A protocol typed in by hand that already exists for the same year, register
                    ' and extension is replaced by the next free number, and the user is told.
                    If db.Esiste("articoli", "Anno", AnnoX.Value, "riva", RivaRevCharge.Value, "NProt", NprotRevChargeAutofattura.Value, "Est", EstRevChargeAutofattura.Value) Then
                        Dim NuovoNprot As Long = db.UltimoValore("articoli", "NProt", "Anno", AnnoX.Value, "riva", RivaRevCharge.Value) + 1
                        MsgBox("Sulla registrazione autofattura reverse non è possibile inserire il numero prorotocollo " + NprotRevChargeAutofattura.Value.ToString + EstRevChargeAutofattura.Value + " in quanto esiste già !" + vbCrLf + "Verrà assegnato il n." + NuovoNprot.ToString, MsgBoxStyle.Information)
                        NprotRevChargeAutofattura.Value = NuovoNprot
                        EstRevChargeAutofattura.Value = ""
                    End If
                End If
            Else 'modifica della prima registrazione 
                ' The old articoli row for this article was deleted above, so this check cannot
                ' match the self-invoice's own previous protocol.
                If db.Esiste("articoli", "Anno", AnnoX.Value, "riva", RivaRevCharge.Value, "NProt", NprotRevChargeAutofattura.Value, "Est", EstRevChargeAutofattura.Value) Then
                    Dim NuovoNprot As Long = db.UltimoValore("articoli", "NProt", "Anno", AnnoX.Value, "riva", RivaRevCharge.Value) + 1
                    MsgBox("Sulla registrazione autofattura reverse non è possibile inserire il numero prorotocollo " + NprotRevChargeAutofattura.Value.ToString + EstRevChargeAutofattura.Value + " in quanto esiste già !" + vbCrLf + "Verrà assegnato il n." + NuovoNprot.ToString, MsgBoxStyle.Information)
                    NprotRevChargeAutofattura.Value = NuovoNprot
                    EstRevChargeAutofattura.Value = ""
                End If
            End If
            ' The self-invoice starts as a copy of every VAT line of the source article. NL is
            ' written as 0 so the next statement can find the new rows.
            Dim sC As String = " INSERT INTO MovIva "
            sC = sC & " (          Articolo,                                        Anno, Posi, TotLordo, Imponibile, Iva, Ivaind, Descrizione, CodIva, RevCh,  NL) "
            sC = sC & " Select " & ArticoloRevChargeAutofattura.Value.ToString & ", Anno, Posi, TotLordo, Imponibile, Iva, Ivaind, Descrizione, CodIva, RevCh,  0   "
            sC = sC & " From MovIva As MovIva_1 "
            sC = sC & " where " & Ge.Cw("Articolo", "=", Articolo.Value)
            db.Execute(sC, True)
            ' This renumbers every MovIva row still at Nl 0 in the whole table, not only the
            ' copies. For example, Id 57 becomes Nl 10057.
            db.Execute("Update MovIva Set Nl=Id+10000 where Nl=0", True)
            ' The accounting rows are copied the same way with nl 0; they are renumbered only at
            ' the end of the checked branch.
            sC = " INSERT INTO Movimenti "
            sC = sC & " (Articolo, Anno, Posi, CFP, Conto, ImpoDare, ImpoAvere, Descrizione, TipoRiga, CFPControp, ContoControp, DiversiControp, PosiRigaIva, Rit, AntFatt, Ant, ArtPagRit, PosiPagRit,  nl) "
            sC = sC & " Select " & ArticoloRevChargeAutofattura.Value.ToString & ", Anno, Posi, CFP, Conto, ImpoDare, ImpoAvere, Descrizione, TipoRiga, CFPControp, ContoControp, DiversiControp, PosiRigaIva, Rit, AntFatt, Ant, ArtPagRit, PosiPagRit,  0 "
            sC = sC & " From Movimenti As Movimenti_1 "
            sC = sC & " where " & Ge.Cw("Articolo", "=", Articolo.Value)
            db.Execute(sC, True)

            ' Only reverse-charge VAT lines are kept. For each other copied line, the Movimenti
            ' rows tied to it through PosiRigaIva = Posi are deleted, then the VAT line itself.
            Dim Ri As New Recordset
            Ri.Open(db, "Select top 99999 * from MovIva where " & Ge.Cw("Articolo", "=", ArticoloRevChargeAutofattura.Value) & " And " & Ge.Cw("RevCh", "=", False))
            Do While Not Ri.NoMatch
                db.Execute("delete from movimenti WHERE " & Ge.Cw("Articolo", "=", ArticoloRevChargeAutofattura.Value) & " And " & Ge.Cw("PosiRigaIva", "=", Ri.Field("Posi").Value))
                Ri.Delete()
                Ri.MoveNext()
            Loop
            Ri.Dispose()
            ' Debit and credit are swapped on every copied row, so the self-invoice runs opposite
            ' to the source purchase.
            db.Execute("update movimenti Set impodare=impoavere, impoavere=impodare WHERE " & Ge.Cw("Articolo", "=", ArticoloRevChargeAutofattura.Value))
            ' Rows of types 4, 5 and 6 are removed. Types 4 and 5 are rebuilt below from the
            ' remaining VAT lines.
            db.Execute("delete from movimenti where " & Ge.Cw("Articolo", "=", ArticoloRevChargeAutofattura.Value) & " And ( tiporiga = 4 Or tiporiga = 5  Or tiporiga=6  ) ")
            Dim RiGm As New Recordset
            ' This recordset spans the whole movimenti table and is used only to append rows for
            ' both entries. It stays open until the end of the checked branch.
            RiGm.Open(db, "Select * from movimenti order by posi")
            Dim Pr As Boolean = False

            Dim Rit As New Recordset
            ' The totals are taken over the remaining reverse-charge lines. RitImp adds
            ' imponibile, iva and ivaInd per line, so 100 + 22 + 0 gives 122. Pr records whether
            ' any line exists; with none, no closing rows are written.
            Rit.Open(db, "Select top 99999 * from MovIva where " & Ge.Cw("Articolo", "= ", ArticoloRevChargeAutofattura.Value))
            Dim RitTotLordo As Decimal = 0
            Dim RitIva As Decimal = 0
            Dim RitIvaInd As Decimal = 0
            Dim RitImp As Decimal = 0
            Do While Not Rit.NoMatch
                Pr = True
                RitTotLordo += Rit.Field("totlordo").Value
                RitIva += Rit.Field("iva").Value
                RitIvaInd += Rit.Field("ivaInd").Value
                RitImp += Rit.Field("imponibile").Value + Rit.Field("iva").Value + Rit.Field("ivaInd").Value
                Rit.MoveNext()
            Loop
            Rit.Dispose()
            Dim Posi As Long
            If Pr Then
                Dim Dare As Decimal
                Dim Avere As Decimal

                ' The VAT row is written only when there is VAT. It is fixed at posi 400000000,
                ' uses the register's contoIva, and DareAvereFattureN splits the amount by
                ' NotaVar.
                If RitIva <> 0 Then
                    Posi = 400000000
                    RiGm.AddNew()
                    RiGm.Field("Articolo").Value = ArticoloRevChargeAutofattura.Value
                    RiGm.Field("Anno").Value = Anno.Value
                    RiGm.Field("Posi").Value = Posi
                    RiGm.Field("CFP").Value = "P"
                    ' Suspended VAT only produces a message; the row is still written.
                    If ep.Value = True Then
                        MsgBox("le fatt. rev charge non possono essere In sospensione iva")
                    End If
                    RiGm.Field("Conto").Value = db.RicTabN("registriIva", "contoIva", "cod", RivaRevCharge.Value)
                    DareAvereFattureN("IVA", NotaVar.Value, RitIva, CodRevCharge, Dare, Avere)
                    RiGm.Field("impodare").Value = Dare
                    RiGm.Field("impoavere").Value = Avere
                    RiGm.Field("tiporiga").Value = 4
                    RiGm.Field("descrizione").Value = ""
                    RiGm.Field("CFPControp").Value = CFPInte.Value
                    RiGm.Field("ContoControp").Value = ContoInte.Value
                    RiGm.Field("DiversiControp").Value = True
                    RiGm.Update()
                End If
                ' The customer/supplier row always sits at posi 500000000 and closes the entry
                ' against CFPInte/ContoInte.
                Posi = 500000000
                RiGm.AddNew()
                RiGm.Field("Articolo").Value = ArticoloRevChargeAutofattura.Value
                RiGm.Field("Anno").Value = Anno.Value
                RiGm.Field("Posi").Value = Posi
                RiGm.Field("CFP").Value = CFPInte.Value
                RiGm.Field("Conto").Value = ContoInte.Value
                If CodRevCharge = "02" Or CodRevCharge = "07" Then
                    DareAvereFattureN("CLIFOR", NotaVar.Value, RitTotLordo, CodRevCharge, Dare, Avere)
                Else
                    DareAvereFattureN("CLIFOR", NotaVar.Value, RitImp, CodRevCharge, Dare, Avere)
                End If
                RiGm.Field("impodare").Value = Dare
                RiGm.Field("impoavere").Value = Avere
                RiGm.Field("tiporiga").Value = 5
                RiGm.Field("descrizione").Value = ""
                RiGm.Field("CFPControp").Value = cfpR1.Value
                RiGm.Field("ContoControp").Value = ContoR1.Value
                RiGm.Field("DiversiControp").Value = True
                RiGm.Update()
            End If

            ' AggiornaDati(Me) fills the new header from the form first, and the fields after it
            ' override those values. DtDoc ends up as DtDocRevChargeAutofattura.
            TaInte.AddNew()
            TaInte.AggiornaDati(Me)
            TaInte.Field("articolo").Value = ArticoloRevChargeAutofattura.Value
            TaInte.Field("nprot").Value = NprotRevChargeAutofattura.Value
            TaInte.Field("est").Value = EstRevChargeAutofattura.Value
            TaInte.Field("est").Value = EstRevChargeAutofattura.Value
            TaInte.Field("Riva").Value = RivaRevCharge.Value
            TaInte.Field("Dt").Value = DataRevChargeAutofattura.Value
            TaInte.Field("DtDoc").Value = TaInte.Field("Dt").Value
            TaInte.Field("NDoc").Value = NDocRevChargeAutofattura.Value
            TaInte.Field("DtDoc").Value = DtDocRevChargeAutofattura.Value
            TaInte.Field("causaleart").Value = CausaleRevChargeAutofattura.Value
            TaInte.Field("TotDaPagare").Value = RitImp
            TaInte.Field("Quadro").Value = QuadroRevChargeAutofattura.Value
            TaInte.Field("NomeFileXml").Value = NomeFileXmlRevChargeAutofattura.Value
            TaInte.Field("StatoXml").Value = StatoXmlRevChargeAutofattura.Value
            ' ArtCorrelato and TipoArtCorrelato link this header back to the source article.
            TaInte.Field("ArtCorrelato").Value = Articolo.Value
            TaInte.Field("TipoArtCorrelato").Value = "REVCHARGEAUTOFATTURA"
            ' The header's CfpD, ContoD, CfpA and ContoA fields are handed to DiversiX_Sql before
            ' Update, together with the self-invoice article number.
            DiversiX_Sql(ArticoloRevChargeAutofattura.Value, TaInte.Field("CfpD").Value, TaInte.Field("ContoD").Value, TaInte.Field("CfpA").Value, TaInte.Field("ContoA").Value, db)
            TaInte.Update()
            MsgSalvato += vbCrLf & "- Autofattura N.Protocollo " & NprotRevChargeAutofattura.Value.ToString & " del registro iva " & RivaRevCharge.Value & "  (" & ArticoloRevChargeAutofattura.Value.ToString & ")"
            ' The earlier cost entry is removed on every edit while the self-invoice is ticked,
            ' even if the cost checkbox is now unticked.
            If Not NuovoDoc Then
                db.Delete("movimenti", "articolo", ArticoloRevChargeCosto.Value)
                db.Delete("articoli", "articolo", ArticoloRevChargeCosto.Value)
            End If

            If CKRevChargeCosto.Checked Then
                ' The cost entry is non-IVA, so its protocol is the next number for the year among
                ' articles with an empty register.
                If NuovoDoc Or ArticoloRevChargeCosto.Value = 0 Then
                    ArticoloRevChargeCosto.Value = db.UltimoValore("articoli", "Articolo") + 1
                    NProtRevChargeCosto.Value = db.UltimoValore("articoli", "nprot", "Anno", AnnoX.Value, "riva", "") + 1
                End If
                Dim PosiCosto As Integer = 0
                Dim Rs As New Recordset
                ' The source is the type 0 rows of the self-invoice, which were already swapped.
                ' Swapping them again below restores the original direction.
                Dim strSql As String = "Select * from MOVIMENTI  where " & Ge.Cw("ARTICOLO", "= ", ArticoloRevChargeAutofattura.Value)
                strSql += " And TIPORIGA = 0 order by POSI"
                Rs.Open(db, strSql)
                Dim DareAvere As Decimal = 0
                Do While Not Rs.NoMatch
                    RiGm.AddNew()   'registrazione NON iva
                    RiGm.Field("articolo").Value = ArticoloRevChargeCosto.Value
                    RiGm.Field("anno").Value = Anno.Value
                    RiGm.Field("cfp").Value = Rs.Field("CFP").Value
                    RiGm.Field("conto").Value = Rs.Field("CONTO").Value
                    RiGm.Field("impoavere").Value = Rs.Field("IMPODARE").Value
                    RiGm.Field("impodare").Value = Rs.Field("IMPOAVERE").Value
                    ' DareAvere collects debit minus credit of the written rows, and the closing
                    ' row balances it.
                    DareAvere += RiGm.Field("impodare").Value - RiGm.Field("impoavere").Value
                    RiGm.Field("CFPControp").Value = CFPInte.Value
                    RiGm.Field("ContoControp").Value = ContoInte.Value
                    RiGm.Field("DiversiControp").Value = False
                    ' Rows get posi 10, 20, 30 and so on in source order.
                    PosiCosto += 10
                    RiGm.Field("posi").Value = PosiCosto
                    RiGm.Update()
                    Rs.MoveNext()
                Loop
                Rs.Dispose()
                RiGm.AddNew() ' quadratura registrazione NON iva
                RiGm.Field("articolo").Value = ArticoloRevChargeCosto.Value
                RiGm.Field("anno").Value = Anno.Value
                RiGm.Field("cfp").Value = CFPInte.Value
                RiGm.Field("conto").Value = ContoInte.Value
                ' The closing row takes the opposite side. If DareAvere is -150 it books 150 in
                ' dare; if it is +150 it books 150 in avere.
                If DareAvere < 0 Then
                    RiGm.Field("impodare").Value = DareAvere * -1
                    RiGm.Field("impoavere").Value = 0
                Else
                    RiGm.Field("impodare").Value = 0
                    RiGm.Field("impoavere").Value = DareAvere
                End If
                RiGm.Field("CFPControp").Value = cfpR1.Value
                RiGm.Field("ContoControp").Value = ContoR1.Value
                ' After n source rows PosiCosto is 10n, so the counterpart is marked as several
                ' accounts only when two or more rows were written.
                If PosiCosto > 10 Then
                    RiGm.Field("DiversiControp").Value = True
                Else
                    RiGm.Field("DiversiControp").Value = False
                End If
                PosiCosto += 10
                RiGm.Field("posi").Value = PosiCosto
                RiGm.Update()
                ' The cost header has no register and no extension, which matches the protocol
                ' lookup above.
                TaInte.AddNew()
                TaInte.Field("anno").Value = Anno.Value
                TaInte.Field("articolo").Value = ArticoloRevChargeCosto.Value
                TaInte.Field("riva").Value = ""
                TaInte.Field("nprot").Value = NProtRevChargeCosto.Value
                TaInte.Field("est").Value = ""
                TaInte.Field("Dt").Value = DataRevChargeCosto.Value
                TaInte.Field("DtDoc").Value = TaInte.Field("Dt").Value
                TaInte.Field("causaleart").Value = CausaleArtRevCharge.Value
                ' An empty description is built from NotaVar, NDoc and DtDoc and also written back
                ' to the form control.
                If DescrizioneRevCharge.Value = "" Then DescrizioneRevCharge.Value = SettaDescrizioneConNfatDtFat(NotaVar.Value, NDoc.Value, DtDoc.Value)
                TaInte.Field("descrizione").Value = DescrizioneRevCharge.Value
                TaInte.Field("ArtCorrelato").Value = Articolo.Value
                TaInte.Field("TipoArtCorrelato").Value = "REVCHARGECOSTO"
                DiversiX_Sql(ArticoloRevChargeCosto.Value, TaInte.Field("CfpD").Value, TaInte.Field("ContoD").Value, TaInte.Field("CfpA").Value, TaInte.Field("ContoA").Value, db)
                TaInte.Update()
                MsgSalvato += vbCrLf & "- 'Costo a Fornitore' N.Protocollo " & NProtRevChargeCosto.Value.ToString & " dei movimenti non iva   (" & ArticoloRevChargeCosto.Value.ToString & ")"
            End If
            RiGm.Dispose()
            ' This renumbers every Movimenti row still at Nl 0, including the copied ones. It runs
            ' only inside the checked self-invoice branch.
            db.Execute("Update Movimenti set Nl=Id+10000 where Nl=0", True)
        End If
    End Sub


End Class
