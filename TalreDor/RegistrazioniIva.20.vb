' Builds the reverse-charge companions of the registration shown on this form: a self-invoice in
' the IVA register chosen in RivaRevCharge and, if requested, a non-IVA cost entry, and opens the
' electronic-invoice file for the self-invoice. CreaRegistrazioneRevChargeAutofattura copies the
' source article's MovIva and Movimenti rows to a new article and keeps only the reverse-charge
' lines. It then swaps debit and credit, rebuilds the VAT and total rows, and writes the header
' through TaInte. The cost entry is built from the self-invoice's plain movement lines, so it is
' created after them. CreaAutofatturaXml reads the article number stored in
' ArticoloRevChargeAutofattura, so it depends on the first method having run.
Imports MdbSQL
Imports System.IO
Imports TalreDor.FunzioniVarie
Imports TalreDor.FunzioniComuniReport
Imports TalreDor.FunzioniComuni
Imports TalreDor.FunzioniDDT
Imports TalreDor.FunzioniDocumenti
Imports TalreDor.FunzioniParcelle
Imports TalreDor.FunzioniRegOrd
Imports Database
Imports EngineXml
Imports FrontendXml


Partial Public Class RegistrazioniIva
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Regenerates both companion registrations on each save; MsgSalvato is passed ByRef and one
    ''' summary line is appended for each record created.
    ''' </summary>
    Private Sub CreaRegistrazioneRevChargeAutofattura(ByRef MsgSalvato As String)
        Dim SQL As String
        Dim MSMOVIMENTI As Recordset
        Dim MSMOVIVA As Recordset
        Dim Natura As String
        Dim Rec As Recordset
        Dim TotImpoLordo As Decimal
        Dim TotIva As Decimal
        Dim TotIvai As Decimal
        Dim TotImponibile As Decimal
        Dim NProtV As Long
        Dim Dare As Decimal
        Dim Avere As Decimal

        ' Natura is the type code of the reverse-charge register; further down, codes "02" and
        ' "07" switch the total row to the gross amount.
        Natura = db.RicTabN("registriIva", "tipo", "cod", RivaRevCharge.Value)
        ' When an existing document is edited, the previously generated self-invoice rows (VAT,
        ' movements, header, fatture) and cost rows are removed so they can be rebuilt below.
        If Not NuovoDoc Then
            db.Delete("moviva", "articolo", ArticoloRevChargeAutofattura.Value)
            db.Delete("movimenti", "articolo", ArticoloRevChargeAutofattura.Value)
            db.Delete("articoli", "articolo", ArticoloRevChargeAutofattura.Value)

            db.Delete("fatture", "articolo", ArticoloRevChargeAutofattura.Value)
            db.Delete("movimenti", "articolo", ArticoloRevChargeCosto.Value)
            db.Delete("articoli", "articolo", ArticoloRevChargeCosto.Value)
        End If
        If CKRevChargeAutofattura.Checked Then
            ' A new article takes the highest Articolo plus one, e.g. 1520 becomes 1521; the
            ' protocol is the highest NProt for that year and register plus one, unless the user
            ' has typed one.
            If NuovoDoc Or ArticoloRevChargeAutofattura.Value = 0 Then
                ArticoloRevChargeAutofattura.Value = db.UltimoValore("articoli", "Articolo", New Object() {}, False) + 1
                If NprotRevChargeAutofattura.Value = 0 Then
                    NprotRevChargeAutofattura.Value = db.UltimoValore("articoli", "NProt", New Object() {"Anno", AnnoX.Value, "riva", RivaRevCharge.Value}, False) + 1
                    EstRevChargeAutofattura.Value = ""
                Else
                    ' A typed protocol plus Est that already exists for the same year and register
                    ' is replaced by the next free number, Est is cleared and the user is told.
                    If db.Esiste("articoli", "Anno", AnnoX.Value, "riva", RivaRevCharge.Value, "NProt", NprotRevChargeAutofattura.Value, "Est", EstRevChargeAutofattura.Value) Then
                        NProtV = db.UltimoValore("articoli", "NProt", New Object() {"Anno", AnnoX.Value, "riva", RivaRevCharge.Value}, False) + 1
                        MsgBox("Sulla registrazione autofattura reverse non è possibile inserire il numero prorotocollo " & NprotRevChargeAutofattura.Value.ToString + EstRevChargeAutofattura.Value + " in quanto esiste già !" + vbCrLf + "Verrà assegnato il n." + NProtV.ToString, MsgBoxStyle.Information)
                        NprotRevChargeAutofattura.Value = NProtV
                        EstRevChargeAutofattura.Value = ""
                    End If
                End If
            Else
                ' The same duplicate check applies when an existing article is reused; its own
                ' header was deleted above, so it cannot collide with itself.
                If db.Esiste("articoli", "Anno", AnnoX.Value, "riva", RivaRevCharge.Value, "NProt", NprotRevChargeAutofattura.Value, "Est", EstRevChargeAutofattura.Value) Then
                    NProtV = db.UltimoValore("articoli", "NProt", New Object() {"Anno", AnnoX.Value, "riva", RivaRevCharge.Value}, False) + 1
                    MsgBox("Sulla registrazione autofattura reverse non è possibile inserire il numero prorotocollo " & NprotRevChargeAutofattura.Value.ToString + EstRevChargeAutofattura.Value + " in quanto esiste già !" + vbCrLf + "Verrà assegnato il n." + NProtV.ToString, MsgBoxStyle.Information)
                    NprotRevChargeAutofattura.Value = NProtV
                    EstRevChargeAutofattura.Value = ""
                End If
            End If

            ' Copies every VAT line of the source article under the new article number, with NL
            ' set to 0 to mark the rows just inserted.
            SQL = " INSERT INTO MovIva "
            SQL &= " (          Articolo,                                        Anno, Posi, TotLordo, Imponibile, Iva, Ivaind, Descrizione, CodIva, RevCh,  NL) "
            SQL &= " Select " & CStr(ArticoloRevChargeAutofattura.Value) & ", Anno, Posi, TotLordo, Imponibile, Iva, Ivaind, Descrizione, CodIva, RevCh,  0   "
            SQL &= " From MovIva As MovIva_1 "
            SQL &= " where " & Ge.Cw("Articolo", "=", Articolo.Value)
            db.Execute(SQL, True)

            ' Each row still marked 0, in any article, gets NL from its own Id, e.g. Id 57 gives
            ' 10057.
            db.Execute("Update MovIva Set Nl=Id+10000 where Nl=0", True)

            ' In the self-invoice the non-deductible VAT is folded into Iva: Iva 10 and IvaInd 12
            ' become Iva 22 and IvaInd 0.
            db.Execute("Update MovIva Set Iva=Iva+Ivaind, IvaInd=0 where " & Ge.Cw("Articolo", "=", ArticoloRevChargeAutofattura.Value), True)

            ' Movement lines are copied the same way with NL 0; they are renumbered by the final
            ' update at the end of the method.
            SQL = " INSERT INTO Movimenti "
            SQL &= " (Articolo, Anno, Posi, CFP, Conto, ImpoDare, ImpoAvere, Descrizione, TipoRiga, CFPControp, ContoControp, DiversiControp, PosiRigaIva, Rit, AntFatt, Ant, ArtPagRit, PosiPagRit,  nl) "
            SQL &= " Select " & CStr(ArticoloRevChargeAutofattura.Value) & ", Anno, Posi, CFP, Conto, ImpoDare, ImpoAvere, Descrizione, TipoRiga, CFPControp, ContoControp, DiversiControp, PosiRigaIva, Rit, AntFatt, Ant, ArtPagRit, PosiPagRit,  0 "
            SQL &= " From Movimenti As Movimenti_1 "
            SQL &= " where " & Ge.Cw("Articolo", "=", Articolo.Value)
            db.Execute(SQL, True)


            ' Ripulisce per inserire solo i quelle che sono REVERCH
            MSMOVIVA = New Recordset()
            ' Drops the copied VAT lines that are not reverse-charge, together with the movements
            ' tied to them through PosiRigaIva equal to the line's Posi.
            SQL = "Select top 99999 * from MovIva where " & Ge.Cw("Articolo", "=", ArticoloRevChargeAutofattura.Value) & " And " & Ge.Cw("RevCh", "=", False)
            MSMOVIVA.Open(db, SQL, False, "", Nothing, False, False, Nothing, 30)
            Do Until MSMOVIVA.NoMatch
                ' Elimina il Movimento inserito nel temporaneo della reg. iva già presente nel doc.
                db.Execute("delete from movimenti WHERE " & Ge.Cw("Articolo", "=", ArticoloRevChargeAutofattura.Value) & " And " & Ge.Cw("PosiRigaIva", "=", MSMOVIVA.Field("Posi").Value), True)
                ' elimina il movimento normale
                db.Execute("delete from MovIva WHERE " & Ge.Cw("Id", "=", MSMOVIVA.Field("Id").Value), True)
                MSMOVIVA.MoveNext()
            Loop
            MSMOVIVA.Dispose()


            ' Swaps the debit and credit amounts of every movement in the self-invoice, so each
            ' copied line sits on the opposite side from the source document.
            db.Execute("update movimenti Set impodare=impoavere, impoavere=impodare WHERE " & Ge.Cw("Articolo", "=", ArticoloRevChargeAutofattura.Value), True)

            ' elimina  le 40,50 
            db.Execute("delete from movimenti where " & Ge.Cw("Articolo", "=", ArticoloRevChargeAutofattura.Value) & " And ( tiporiga = 4 Or tiporiga = 5  Or tiporiga=6  ) ", True)

            ' Crea La reg.Iva Normale
            '------------------------------------------------
            MSMOVIMENTI = New Recordset()
            ' This recordset is used only to append rows (AddNew); its contents are not read.
            MSMOVIMENTI.Open(db, "Select * from movimenti order by posi", False, "", Nothing, False, False, Nothing, 30)

            Dim Test As Boolean = False

            ' Totals come from the source article's reverse-charge lines, whose IvaInd is still
            ' separate. TotImponibile is gross: imponibile 100, iva 22 and ivaInd 0 add 122;
            ' TotImpoLordo sums TotLordo.
            SQL = "Select top 99999 * from MovIva where " & Ge.Cw("Articolo", "= ", Articolo.Value) & " And " & Ge.Cw("RevCh", "=", True)
            MSMOVIVA.Open(db, SQL, False, "", Nothing, False, False, Nothing, 30)
            Do Until MSMOVIVA.NoMatch
                Test = True
                TotImpoLordo = TotImpoLordo + MSMOVIVA.Field("totlordo").Value
                TotIva = TotIva + MSMOVIVA.Field("iva").Value
                TotIvai = TotIvai + MSMOVIVA.Field("ivaInd").Value
                TotImponibile = TotImponibile + MSMOVIVA.Field("imponibile").Value + MSMOVIVA.Field("iva").Value + MSMOVIVA.Field("ivaInd").Value

                ' AGGIORNA IVA DETRAIBILE A ZERO
                Rec = New Recordset()
                ' The matching self-invoice movement loses the IvaInd amount on whichever side is
                ' nonzero, e.g. a debit of 122 with IvaInd 22 becomes 100, because that VAT is now
                ' carried in Iva.
                SQL = "Select * from movimenti where " & Ge.Cw("Articolo", "=", ArticoloRevChargeAutofattura.Value) & " And " & Ge.Cw("PosiRigaIva", "=", MSMOVIVA.Field("Posi").Value)
                Rec.Open(db, SQL, False, "", Nothing, False, False, Nothing, 30)
                If Not Rec.NoMatch Then
                    Rec.Edit()
                    If Rec.Field("Impodare").Value <> 0 Then Rec.Field("Impodare").Value = Rec.Field("Impodare").Value - MSMOVIVA.Field("ivaInd").Value
                    If Rec.Field("ImpoAvere").Value <> 0 Then Rec.Field("ImpoAvere").Value = Rec.Field("ImpoAvere").Value - MSMOVIVA.Field("ivaInd").Value
                    Rec.Update()
                End If
                Rec.Dispose()

                MSMOVIVA.MoveNext()
            Loop
            MSMOVIVA.Dispose()

            ' Test is True only when at least one reverse-charge line exists; otherwise no VAT or
            ' total row is written.
            If Test Then
                Dim Posi As Long

                ' A VAT row is added only when deductible plus non-deductible VAT is nonzero;
                ' tiporiga 4 is one of the row types the copy step strips, so this row is rebuilt
                ' on each save.
                If TotIva + TotIvai <> 0 Then
                    Posi = 400000000

                    MSMOVIMENTI.AddNew()
                    MSMOVIMENTI.Field("Articolo").Value = ArticoloRevChargeAutofattura.Value
                    MSMOVIMENTI.Field("Anno").Value = Anno.Value
                    MSMOVIMENTI.Field("Posi").Value = Posi
                    MSMOVIMENTI.Field("CFP").Value = "P"

                    ' The suspended-VAT flag only triggers a warning; the row is still written.
                    If ep.Value = True Then
                        MsgBox("le fatt. rev charge non possono essere In sospensione iva")
                    End If
                    MSMOVIMENTI.Field("Conto").Value = db.RicTabN("registriIva", "contoIva", "cod", RivaRevCharge.Value)
                    ' DareAvereFattureN decides from the "IVA" role, NotaVar and Natura which side
                    ' gets the VAT total, returning the amounts in Dare and Avere.
                    FunzioniComuni.DareAvereFattureN("IVA", NotaVar.Value, TotIva + TotIvai, Natura, Dare, Avere)
                    MSMOVIMENTI.Field("impodare").Value = Dare
                    MSMOVIMENTI.Field("impoavere").Value = Avere
                    MSMOVIMENTI.Field("tiporiga").Value = 4
                    MSMOVIMENTI.Field("descrizione").Value = ""
                    MSMOVIMENTI.Field("CFPControp").Value = CFPInte.Value
                    MSMOVIMENTI.Field("ContoControp").Value = ContoInte.Value
                    MSMOVIMENTI.Field("DiversiControp").Value = True
                    MSMOVIMENTI.Update()
                End If
                ' mette  scrivi totale fattura
                Posi = 500000000
                MSMOVIMENTI.AddNew()
                MSMOVIMENTI.Field("Articolo").Value = ArticoloRevChargeAutofattura.Value
                MSMOVIMENTI.Field("Anno").Value = Anno.Value
                MSMOVIMENTI.Field("Posi").Value = Posi
                MSMOVIMENTI.Field("CFP").Value = CFPInte.Value
                MSMOVIMENTI.Field("Conto").Value = ContoInte.Value

                ' For Natura "02" or "07" the counterparty total uses the summed TotLordo; for
                ' every other type it uses the gross imponibile-plus-VAT total.
                If Natura = "02" Or Natura = "07" Then
                    FunzioniComuni.DareAvereFattureN("CLIFOR", NotaVar.Value, TotImpoLordo, Natura, Dare, Avere)
                Else
                    FunzioniComuni.DareAvereFattureN("CLIFOR", NotaVar.Value, TotImponibile, Natura, Dare, Avere)

                End If
                MSMOVIMENTI.Field("impodare").Value = Dare
                MSMOVIMENTI.Field("impoavere").Value = Avere
                MSMOVIMENTI.Field("tiporiga").Value = 5
                MSMOVIMENTI.Field("descrizione").Value = ""
                MSMOVIMENTI.Field("CFPControp").Value = cfpR1.Value
                MSMOVIMENTI.Field("ContoControp").Value = ContoR1.Value

                MSMOVIMENTI.Field("DiversiControp").Value = True
                MSMOVIMENTI.Update()
            End If

            ' AggiornaDati(Me) fills the header from the form first, so the explicit assignments
            ' that follow override those values for the self-invoice.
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
            TaInte.Field("TotDaPagare").Value = TotImponibile
            TaInte.Field("Quadro").Value = QuadroRevChargeAutofattura.Value

            TaInte.Field("NomeFileXml").Value = NomeFileXmlRevChargeAutofattura.Value
            TaInte.Field("StatoXml").Value = StatoXmlRevChargeAutofattura.Value


            ' ArtCorrelato and TipoArtCorrelato link the self-invoice back to the source article
            ' and tag its kind.
            TaInte.Field("ArtCorrelato").Value = Articolo.Value
            TaInte.Field("TipoArtCorrelato").Value = "REVCHARGEAUTOFATTURA"

            DiversiX_Sql(ArticoloRevChargeAutofattura.Value, TaInte.Field("CfpD").Value, TaInte.Field("ContoD").Value, TaInte.Field("CfpA").Value, TaInte.Field("ContoA").Value, db)

            TaInte.Update()

            ' The summary shows the protocol number, register and generated article number.
            MsgSalvato &= vbCrLf + "- Autofattura N.Protocollo " + NprotRevChargeAutofattura.Value.ToString + " del registro iva " + RivaRevCharge.Value + "  (" + ArticoloRevChargeAutofattura.Value.ToString + ")"


            ' FASE 2
            ' COSTO FORNITORE 
            If Not NuovoDoc Then
                db.Delete("movimenti", "articolo", ArticoloRevChargeCosto.Value)
                db.Delete("articoli", "articolo", ArticoloRevChargeCosto.Value)
            End If

            ' The cost entry is nested inside the self-invoice branch, so it is only created when
            ' the self-invoice is also requested. Its protocol counts among rows of the year with
            ' an empty register, with no duplicate check.
            If CKRevChargeCosto.Checked Then
                If NuovoDoc Or ArticoloRevChargeCosto.Value = 0 Then
                    ArticoloRevChargeCosto.Value = db.UltimoValore("articoli", "Articolo", New Object() {}, False) + 1
                    NProtRevChargeCosto.Value = db.UltimoValore("articoli", "nprot", New Object() {"Anno", AnnoX.Value, "riva", ""}, False) + 1
                End If

                Dim CC As Integer = 0
                Dim Rec2 As New Recordset()
                ' Reads the self-invoice's plain lines (tiporiga 0) in Posi order, after the swap,
                ' and copies each back with debit and credit swapped again. Posi runs 10, 20, 30,
                ' and tot accumulates debit minus credit.
                SQL = "Select * from MOVIMENTI  where " & Ge.Cw("ARTICOLO", "= ", ArticoloRevChargeAutofattura.Value)
                SQL &= " And TIPORIGA = 0 order by POSI"
                Rec2.Open(db, SQL, False, "", Nothing, False, False, Nothing, 30)
                Dim tot As Decimal = 0
                Do Until Rec2.NoMatch
                    MSMOVIMENTI.AddNew()
                    MSMOVIMENTI.Field("articolo").Value = ArticoloRevChargeCosto.Value
                    MSMOVIMENTI.Field("anno").Value = Anno.Value
                    MSMOVIMENTI.Field("cfp").Value = Rec2.Field("CFP").Value
                    MSMOVIMENTI.Field("conto").Value = Rec2.Field("CONTO").Value
                    MSMOVIMENTI.Field("impoavere").Value = Rec2.Field("IMPODARE").Value
                    MSMOVIMENTI.Field("impodare").Value = Rec2.Field("IMPOAVERE").Value
                    tot = tot + MSMOVIMENTI.Field("impodare").Value - MSMOVIMENTI.Field("impoavere").Value
                    MSMOVIMENTI.Field("CFPControp").Value = CFPInte.Value
                    MSMOVIMENTI.Field("ContoControp").Value = ContoInte.Value
                    MSMOVIMENTI.Field("DiversiControp").Value = False
                    CC += 10
                    MSMOVIMENTI.Field("posi").Value = CC

                    MSMOVIMENTI.Update()
                    Rec2.MoveNext()
                Loop
                Rec2.Dispose()
                ' chiude col conto x
                MSMOVIMENTI.AddNew()
                MSMOVIMENTI.Field("articolo").Value = ArticoloRevChargeCosto.Value
                MSMOVIMENTI.Field("anno").Value = Anno.Value
                MSMOVIMENTI.Field("cfp").Value = CFPInte.Value
                MSMOVIMENTI.Field("conto").Value = ContoInte.Value
                ' The closing line on CFPInte/ContoInte takes the opposite balance so the entry
                ' nets to zero: lines with debits of 100 and 20 give tot 120 and a credit of 120;
                ' a tot of -50 gives a debit of 50; zero gives a zero credit.
                If tot < 0 Then
                    MSMOVIMENTI.Field("impodare").Value = tot * -1
                    MSMOVIMENTI.Field("impoavere").Value = 0
                Else
                    MSMOVIMENTI.Field("impodare").Value = 0
                    MSMOVIMENTI.Field("impoavere").Value = tot
                End If
                MSMOVIMENTI.Field("CFPControp").Value = cfpR1.Value
                MSMOVIMENTI.Field("ContoControp").Value = ContoR1.Value
                ' CC is 10 times the number of lines copied, so the counterpart is marked as
                ' multiple only when two or more lines were copied.
                If CC > 10 Then
                    MSMOVIMENTI.Field("DiversiControp").Value = True
                Else
                    MSMOVIMENTI.Field("DiversiControp").Value = False
                End If
                CC += 10
                MSMOVIMENTI.Field("posi").Value = CC
                MSMOVIMENTI.Update()

                ' The cost header does not call AggiornaDati; it has an empty register and Est,
                ' and a default description built from NotaVar, NDoc and DtDoc is written back to
                ' the form when the field is blank.
                TaInte.AddNew()
                TaInte.Field("anno").Value = Anno.Value
                TaInte.Field("articolo").Value = ArticoloRevChargeCosto.Value
                TaInte.Field("riva").Value = ""
                TaInte.Field("nprot").Value = NProtRevChargeCosto.Value
                TaInte.Field("est").Value = ""
                TaInte.Field("Dt").Value = DataRevChargeCosto.Value
                TaInte.Field("DtDoc").Value = TaInte.Field("Dt").Value
                TaInte.Field("causaleart").Value = CausaleArtRevCharge.Value
                If DescrizioneRevCharge.Value = "" Then
                    DescrizioneRevCharge.Value = FunzioniComuni.SettaDescrizioneConNfatDtFat(NotaVar.Value, NDoc.Value, DtDoc.Value)
                End If
                TaInte.Field("descrizione").Value = DescrizioneRevCharge.Value

                TaInte.Field("ArtCorrelato").Value = Articolo.Value
                TaInte.Field("TipoArtCorrelato").Value = "REVCHARGECOSTO"

                DiversiX_Sql(ArticoloRevChargeCosto.Value, TaInte.Field("CfpD").Value, TaInte.Field("ContoD").Value, TaInte.Field("CfpA").Value, TaInte.Field("ContoA").Value, db)
                TaInte.Update()
                MsgSalvato &= vbCrLf + "- 'Costo a Fornitore' N.Protocollo " + NProtRevChargeCosto.Value.ToString + " dei movimenti non iva   (" + ArticoloRevChargeCosto.Value.ToString + ")"
            End If

            MSMOVIMENTI.Dispose()
            ' Gives the NL value to every movement row still at 0, including the copied lines, the
            ' VAT and total rows and the cost rows added through MSMOVIMENTI.
            db.Execute("Update Movimenti set Nl=Id+10000 where Nl=0", True)
        End If

    End Sub

    ''' <summary>
    ''' Creates the electronic-invoice file for the self-invoice article and opens it in the viewer;
    ''' ArticoloRevChargeAutofattura must already hold that article.
    ''' </summary>
    Private Sub CreaAutofatturaXml()
        ' Runs with the FattureXml licence, or when the company name matches a fixed name compared
        ' in upper case.
        If Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.FattureXml) Or DbDitta.NomeDitta.ToUpper = "Dittaesempio".ToUpper Then
            ' An empty returned file name means no file was produced, and nothing is shown.
            Dim FileZZW As String = CreaFileXmlFatturaElettronica(ArticoloRevChargeAutofattura.Value)
            Dim Key As Byte() = New Byte() {}
            Dim MyExternalAPI As MAPIobjects = New MAPIobjects
            MyExternalAPI = Nothing
            ' OpenSSL is enabled when the Varie/OpenSSL setting parses to a nonzero number; a
            ' missing value gives Val("") = 0, so it stays off.
            Dim UseOpenSSL As Boolean = Val(Ge.ReadINIfile(db, "Varie", "OpenSSL", "")) <> 0
            Dim DBX As Database_INIFILE = Database_INIFILE.readValue("DatiDitta", "StampaFE", Nothing)
            Dim PickLayout As XmlEnums.FormatoStampa
            ' The counterparty code and account, joined by a space, are passed to the viewer as a
            ' single text value.
            If FileZZW <> "" Then
                FrontendXml.FrontEnd.ShowInvoice(Me, DBX, FileZZW, PickLayout, MdiParent, UseOpenSSL, True, CStr(CFPInte.Value + " " + ContoInte.Value), "", MyExternalAPI)
            End If
        Else
            MsgBox("Per generare il file della fattura elettronica ed effettuare il controllo formale occorre la licenza 'opzionale FattureXml'" & vbCrLf &
                   "senza tale licenza puoi comunque utilizzare 'funzione beta gratuita' presente a fianco del bottone 'Apri registrazione'", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Creazione file GetXmlNamespace e controllo formale AdE")

        End If
    End Sub

End Class
