' Editing logic for one body row of an invoice register form: it picks a tiered price from a
' price-list row, recomputes the row amount whenever quantity, price or a discount field is left,
' and converts between the main quantity and an alternate unit. It also validates a chosen VAT
' code against the register type and fills withholding-tax fields from the VAT code or the
' account. It can write the row's price, discounts and customer reference back to the customer's
' price list. The members share state only through the form's controls, the form-level db
' connection and flags such as TipoRiva, RivaSplitPayment and NuovaRigaCorpo. Every amount
' recalculation goes through CalcolaImporto.
Imports System.Data.OleDb
Imports System.Math
Imports MdbSQL
Imports BrariZa
Partial Public Class RegFatture
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Walks the ten quantity tiers Q01..Q10 in order. A tier whose threshold is 0 is skipped; each
    ''' non-zero tier first becomes the current price, and the method returns as soon as Quantita is
    ''' within that tier's threshold. Example: Q01=10/price 5, Q02=50/price 4, Q03..Q10=0. Quantity
    ''' 30 passes Q01 (30&gt;10) and returns 4 at Q02; quantity 80 also returns 4, the last non-zero
    ''' tier. If every threshold is 0, the Decimal default 0 is returned. The first threshold at or
    ''' above Quantita wins, so the result fits a volume scale only if the tiers ascend.
    ''' </summary>
    Private Function PrendePrezzoInBaseAllaQuantita(ByVal RsRigaListino As MdbSQL.Recordset, ByVal Quantita As Decimal) As Decimal
        Dim prezzo As Decimal
        If RsRigaListino.Field("Q01").Value <> 0 Then
            prezzo = RsRigaListino.Field("PrezzoQ01").Value
            If Quantita <= RsRigaListino.Field("Q01").Value Then
                Return prezzo
            End If
        End If
        If RsRigaListino.Field("Q02").Value <> 0 Then
            prezzo = RsRigaListino.Field("PrezzoQ02").Value
            If Quantita <= RsRigaListino.Field("Q02").Value Then
                Return prezzo
            End If
        End If
        If RsRigaListino.Field("Q03").Value <> 0 Then
            prezzo = RsRigaListino.Field("PrezzoQ03").Value
            If Quantita <= RsRigaListino.Field("Q03").Value Then
                Return prezzo
            End If
        End If
        If RsRigaListino.Field("Q04").Value <> 0 Then
            prezzo = RsRigaListino.Field("PrezzoQ04").Value
            If Quantita <= RsRigaListino.Field("Q04").Value Then
                Return prezzo
            End If
        End If
        If RsRigaListino.Field("Q05").Value <> 0 Then
            prezzo = RsRigaListino.Field("PrezzoQ05").Value
            If Quantita <= RsRigaListino.Field("Q05").Value Then
                Return prezzo
            End If
        End If
        If RsRigaListino.Field("Q06").Value <> 0 Then
            prezzo = RsRigaListino.Field("PrezzoQ06").Value
            If Quantita <= RsRigaListino.Field("Q06").Value Then
                Return prezzo
            End If
        End If
        If RsRigaListino.Field("Q07").Value <> 0 Then
            prezzo = RsRigaListino.Field("PrezzoQ07").Value
            If Quantita <= RsRigaListino.Field("Q07").Value Then
                Return prezzo
            End If
        End If
        If RsRigaListino.Field("Q08").Value <> 0 Then
            prezzo = RsRigaListino.Field("PrezzoQ08").Value
            If Quantita <= RsRigaListino.Field("Q08").Value Then
                Return prezzo
            End If
        End If
        If RsRigaListino.Field("Q09").Value <> 0 Then
            prezzo = RsRigaListino.Field("PrezzoQ09").Value
            If Quantita <= RsRigaListino.Field("Q09").Value Then
                Return prezzo
            End If
        End If
        If RsRigaListino.Field("Q10").Value <> 0 Then
            prezzo = RsRigaListino.Field("PrezzoQ10").Value
            If Quantita <= RsRigaListino.Field("Q10").Value Then
                Return prezzo
            End If
        End If
        Return prezzo

    End Function
    ''' <summary>
    ''' Appends stringa followed by a CRLF only when it is non-empty, so optional lines can be
    ''' accumulated without producing blank lines; an empty stringa returns partenza unchanged.
    ''' </summary>
    Private Function concatena(ByVal partenza As String, ByVal stringa As String) As String
        If stringa <> "" Then
            partenza = partenza & stringa & vbCrLf
        End If
        Return partenza
    End Function

    Private Sub VediPrezzi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VediPrezzi.Click
        ' With no row code entered there is nothing to look up, so the price view is not opened.
        If CodiceRigaCorpo.Value <> "" Then
            ApreVisualizzaPrezzi(CodiceRigaCorpo.Value, Me.MdiParent, Me.Name)
        End If
    End Sub
    ''' <summary>
    ''' Offers to copy the row's price, discounts and customer reference into the account's price
    ''' list. It runs only when the argument is not "42875", NLOrdFat or NLDdtFat is non-zero, the
    ''' account has a list code and the row code exists in CodiciRiga. Nothing is written if the
    ''' list is flagged NoAggListinoDaDocumenti, or if the user answers No.
    ''' </summary>
    Private Sub AggiornaListino(ByVal UtenteFunzioniPersonalizzate As String)
        Dim listino As String
        listino = db.RicTabN("anagrafiche", "Listino", "cod", ContoInte.Value, "cfp", CFPInte.Value)
        If UtenteFunzioniPersonalizzate <> "42875" AndAlso (NLOrdFat.Value <> 0 OrElse NLDdtFat.Value <> 0) AndAlso listino <> "" AndAlso db.Esiste("CodiciRiga", "COD", CodiceRigaCorpo.Value) Then

            ' A second connection is opened for this recordset. Every exit inside this block,
            ' including each GoTo, ends at uscire, where both the recordset and db2 are released.
            Dim db2 As New Mdb
            db2.Open(EN, DbDitta.StrConn, Start, Me)
            ' The list row is identified by three keys together: row code, list code and the
            ' account's CFP.
            Dim s As String = "SELECT * from Listini_R where " & Ge.Cw("Codiceriga", "=", CodiceRigaCorpo.Value) & " And " & Ge.Cw("Cod", "=", listino) & " And " & Ge.Cw("cfp", "=", CFPInte.Value)

            Dim rsListRigaDocumento As New Recordset
            rsListRigaDocumento.Open(db2, s)
            If db.RicTabN("Listini", "NoAggListinoDaDocumenti", "cod", listino) = False Then
                If Not rsListRigaDocumento.NoMatch Then
                    ' Collects the names of the fields that differ, each with a leading space,
                    ' e.g. " prezzo sconto1". The result is shown in the prompt, and an empty
                    ' result means there is nothing to update.
                    Dim modificaFatto As String = ""
                    If rsListRigaDocumento.Field("Prezzo").Value <> PrezzoCorpo.Value Then
                        modificaFatto = modificaFatto & " prezzo"
                    End If
                    If rsListRigaDocumento.Field("codprcli").Value <> CodPrCliCorpo.Value Then
                        modificaFatto = modificaFatto & " rif.cliente"
                    End If
                    If rsListRigaDocumento.Field("sc1").Value <> Sc1Corpo.Value Then
                        modificaFatto = modificaFatto & " sconto1"
                    End If
                    If rsListRigaDocumento.Field("sc2").Value <> Sc2Corpo.Value Then
                        modificaFatto = modificaFatto & " sconto2"
                    End If
                    If rsListRigaDocumento.Field("sc3").Value <> Sc3Corpo.Value Then
                        modificaFatto = modificaFatto & " sconto3"
                    End If
                    If modificaFatto <> "" Then
                        ' DefaultButton2 makes No the default answer, so pressing Enter never
                        ' changes the list.
                        If MsgBox("Si vuole aggiornare sul listino " & listino & vbCrLf & "il " & modificaFatto, MsgBoxStyle.YesNo + MsgBoxStyle.Information + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
                            GoTo uscire
                        End If
                        rsListRigaDocumento.Edit()
                    Else
                        GoTo uscire
                    End If
                Else
                    ' A row code flagged NoAggListino is never added to a list automatically,
                    ' although an existing list row for it can still be updated.
                    If db.RicTabN("CodiciRiga", "NoAggListino", "Cod", CodiceRigaCorpo.Value) = True Then
                        GoTo uscire
                    End If
                    If MsgBox("Si vuole inserire il codice " & CodiceRigaCorpo.Value & " sul listino " & listino, MsgBoxStyle.YesNo + MsgBoxStyle.Information + MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
                        GoTo uscire
                    End If
                    rsListRigaDocumento.AddNew()
                    ' The new position is the highest POSI already used for this list and CFP plus
                    ' one; e.g. a highest value of 12 gives 13.
                    Dim lRec As Long = db2.UltimoValore("listini_r", "posi", "cod", listino, "Cfp", CFPInte.Value) + 1
                    rsListRigaDocumento.Field("POSI").Value = lRec
                    rsListRigaDocumento.Field("CFP").Value = CFPInte.Value
                    rsListRigaDocumento.Field("cod").Value = listino
                    rsListRigaDocumento.Field("CodiceRiga").Value = CodiceRigaCorpo.Value
                End If
                ' These assignments serve both the Edit and the AddNew path, and Update commits
                ' whichever mode was started above.
                rsListRigaDocumento.Field("Prezzo").Value = PrezzoCorpo.Value
                rsListRigaDocumento.Field("Sc1").Value = Sc1Corpo.Value
                rsListRigaDocumento.Field("Sc2").Value = Sc2Corpo.Value
                rsListRigaDocumento.Field("Sc3").Value = Sc3Corpo.Value
                rsListRigaDocumento.Field("codprcli").Value = CodPrCliCorpo.Value
                ' The update date is taken from the form's Data control rather than from the
                ' system clock.
                rsListRigaDocumento.Field("dtagg").Value = Data.Value
                rsListRigaDocumento.Update()
            End If
uscire:
            rsListRigaDocumento.Dispose()
            db2.mClose()
        End If

    End Sub
    Private Sub CodiceRigaCorpo_zTrePtPremuto() Handles CodiceRigaCorpo.zTrePtPremuto
        ApreCodiciRiga(CodiceRigaCorpo.Value, Me.MdiParent)
    End Sub
    Private Sub QuantitaCorpo_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles QuantitaCorpo.zLeave
        ' The amount is recomputed first, because the unit conversion below only touches
        ' QuantitaUmx.
        ImportoCorpo.Value = CalcolaImporto(QuantitaCorpo.Value, PrezzoCorpo.Value, Sc1Corpo.Value, Sc2Corpo.Value, Sc3Corpo.Value, ImportoScCorpo.Value)
        If (PanelUmx.Visible And PanelUmx.Enabled) Then
            ' A zero factor would divide by zero, so in that case the alternate quantity is left
            ' as it is.
            If ConvUmx.Value <> 0 Then
                Dim num As Decimal = QuantitaCorpo.Value / ConvUmx.Value
                ' The result is rounded to QuantitaUmx's allowed decimals, and the user is warned
                ' if that changes it. Example: quantity 10 with ConvUmx 3 gives 3.333…, which with
                ' 2 decimals becomes 3.33 and triggers the warning.
                Dim Numa As Decimal = Arrotonda(num, QuantitaUmx.zMaxDecimali, 3)
                If num <> Numa Then
                    MsgBox("Il risultato della conversione QuantitàUmx=Quantita/ConvUmx viene arrotondato", MsgBoxStyle.Exclamation)
                End If
                QuantitaUmx.Value = Numa
            End If
        End If
    End Sub

    ''' <summary>
    ''' This is the inverse of the conversion in QuantitaCorpo_zLeave: quantity = QuantitaUmx ×
    ''' ConvUmx, rounded to QuantitaCorpo's allowed decimals. Example: 3.33 × 3 = 9.99, which is not
    ''' rounded and raises no warning.
    ''' </summary>
    Private Sub QuantitaUmx_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles QuantitaUmx.zLeave
        If (PanelUmx.Visible And PanelUmx.Enabled) Then
            If ConvUmx.Value <> 0 Then
                Dim num As Decimal = QuantitaUmx.Value * ConvUmx.Value
                Dim Numa As Decimal = Arrotonda(num, QuantitaCorpo.zMaxDecimali, 3)
                If num <> Numa Then MsgBox("Il risultato della conversione Quantità=QuantitaUmx*ConvUmx viene arrotondato", MsgBoxStyle.Exclamation)
                QuantitaCorpo.Value = Numa
            End If
        End If
    End Sub

    ''' <summary>
    ''' Changing the factor keeps QuantitaUmx fixed and recalculates the main quantity from it. A
    ''' zero factor leaves the quantity unchanged.
    ''' </summary>
    Private Sub ConvUmx_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles ConvUmx.zLeave
        If (PanelUmx.Visible And PanelUmx.Enabled) Then
            If ConvUmx.Value <> 0 Then
                Dim num As Decimal = QuantitaUmx.Value * ConvUmx.Value
                Dim Numa As Decimal = Arrotonda(num, QuantitaCorpo.zMaxDecimali, 3)
                If num <> Numa Then MsgBox("Il risultato della conversione Quantità=QuantitaUmx*ConvUmx viene arrotondato", MsgBoxStyle.Exclamation)
                QuantitaCorpo.Value = Numa
            End If
        End If
    End Sub
    Private Sub PrezzoCorpo_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles PrezzoCorpo.zLeave
        ' Price and each of the three discount fields trigger the same recalculation on leave, so
        ' the amount always reflects the current set of values. Passing ImportoScCorpo.Value ByRef
        ' writes the per-unit discount back into that control.
        ImportoCorpo.Value = CalcolaImporto(QuantitaCorpo.Value, PrezzoCorpo.Value, Sc1Corpo.Value, Sc2Corpo.Value, Sc3Corpo.Value, ImportoScCorpo.Value)
    End Sub
    Private Sub Sc1Corpo_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles Sc1Corpo.zLeave
        ImportoCorpo.Value = CalcolaImporto(QuantitaCorpo.Value, PrezzoCorpo.Value, Sc1Corpo.Value, Sc2Corpo.Value, Sc3Corpo.Value, ImportoScCorpo.Value)
    End Sub
    Private Sub Sc2Corpo_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles Sc2Corpo.zLeave
        ImportoCorpo.Value = CalcolaImporto(QuantitaCorpo.Value, PrezzoCorpo.Value, Sc1Corpo.Value, Sc2Corpo.Value, Sc3Corpo.Value, ImportoScCorpo.Value)
    End Sub
    Private Sub Sc3Corpo_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles Sc3Corpo.zLeave
        ImportoCorpo.Value = CalcolaImporto(QuantitaCorpo.Value, PrezzoCorpo.Value, Sc1Corpo.Value, Sc2Corpo.Value, Sc3Corpo.Value, ImportoScCorpo.Value)
    End Sub
    Private Sub GiacenzaReale_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles GiacenzaReale.LostFocus
        ' The quantity becomes the stock adjustment needed, real stock minus book stock. Example:
        ' real 8 against book 10 gives -2.
        QuantitaCorpo.Value = GiacenzaReale.Value - Giacenza.Value
    End Sub
    ''' <summary>
    ''' Applies the three discounts in cascade, each on the already discounted unit price. Example:
    ''' price 100 with discounts 10, 5 and 0 gives 100→90→85.5→85.5. ImportoScCorpo then receives
    ''' 14.5, and quantity 3 returns 256.50, rounded to 2 decimals. The parameters shadow the
    ''' control names, so inside this method they are plain values.
    ''' </summary>
    Private Function CalcolaImporto(ByVal QuantitaCorpo As Decimal, ByVal PrezzoCorpo As Decimal, ByVal Sc1Corpo As Decimal, ByVal Sc2Corpo As Decimal, ByVal Sc3Corpo As Decimal, ByRef ImportoScCorpo As Decimal) As Decimal
        Dim importospunitario As Decimal
        importospunitario = PrezzoCorpo
        importospunitario = importospunitario - (importospunitario * Sc1Corpo / 100)
        importospunitario = importospunitario - (importospunitario * Sc2Corpo / 100)
        importospunitario = importospunitario - (importospunitario * Sc3Corpo / 100)
        ImportoScCorpo = PrezzoCorpo - importospunitario
        Return Arrotonda(QuantitaCorpo * importospunitario, 2, 3)
    End Function

    Private Sub CodIvaCorpo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        ' A blank VAT code leaves nothing to describe, so the stale description is cleared.
        If CodIvaCorpo.Value = "" Then
            TbDescrCodIva.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Reloads the VAT code's record, builds its description and then applies the register checks
    ''' in turn. Each failed check clears CodIvaCorpo, but the later checks still read the same
    ''' loaded record.
    ''' </summary>
    Private Sub CodIvaCorpo_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles CodIvaCorpo.Trovato
        Dim Rs As New Recordset
        Rs.Open(db, "Select * from CODICIIVA where " & Ge.Cw("COD", CodIvaCorpo.Value))

        TbDescrCodIva.Text = Rs.Field("DESCRIZIONE").Value
        Dim natura As String = Rs.Field("Natura").Value
        If natura <> "" Then
            ' When the code carries a Natura, its code and its description from PA_NATURA are
            ' appended to the text.
            TbDescrCodIva.Text = TbDescrCodIva.Text & " Natura=" & natura & " " & db.RicTabN("PA_NATURA", "Descrizione", "COD", natura)
        End If
        ' Descriptions longer than 30 characters get a vertical scrollbar so the whole text can be
        ' read.
        If TbDescrCodIva.Text.Length > 30 Then
            TbDescrCodIva.ScrollBars = ScrollBars.Vertical
        Else
            TbDescrCodIva.ScrollBars = ScrollBars.None
        End If

        ' When the indeductible panel is hidden and the register type is 01, only codes with a
        ' zero indeductible percentage are accepted.
        If Not PanelIvaInd.Visible Then
            If (TipoRiva <> "") Then
                If TipoRiva = "01" Then
                    If Rs.Field("percind").Value <> 0 Then
                        MsgBox("sul registro iva " & RIvaX.Value & " è possibile usare solo codici iva con % indetraibile =0 ", MsgBoxStyle.Information)
                        CodIvaCorpo.Value = ""
                    End If
                End If
            End If
        End If
        ' Codes marked for ventilation are accepted only on register types 03 and 05.
        If TipoRiva <> "03" And TipoRiva <> "05" Then
            If Rs.Field("ventilazione").Value = True Then
                MsgBox("sul registro iva " & RIvaX.Value & " non è possibile usare codici riservati agli acquisti con ventilazione dei corrispettivi", MsgBoxStyle.Information)
                CodIvaCorpo.Value = ""
            End If
        End If
        ' ZCOR is rejected on every register type except 07.
        If TipoRiva <> "07" And CodIvaCorpo.Value = "ZCOR" Then
            MsgBox("il codice iva ZCOR è riservato ai registri iva di tipo 07 per i corrispettivi con ventilazione", MsgBoxStyle.Information)
            CodIvaCorpo.Value = ""
        End If
        ' On a new row in a split-payment register, withholding A comes from the VAT code's
        ' SplitPayCodRitA and withholding B is blanked. The withholding panel is forced open.
        If RivaSplitPayment And NuovaRigaCorpo Then
            RitACorpo.Value = Rs.Field("SplitPayCodRitA").Value
            RitBCorpo.Value = ""
            CheckRitCorpo.Checked = True
            PanelRitCorpo.Visible = True
        End If
        Rs.Dispose()
    End Sub
    Private Sub CfpCorpo_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles CfpCorpo.Trovato
        ' Delegates to CFPTrovato, passing ContoCorpo as the account field tied to this CFP.
        CFPTrovato(CfpCorpo.Value, ContoCorpo, True)
    End Sub

    Private Sub ContoCorpo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        If ContoCorpo.Value = "" Then
            LabelDescrContoCorpo.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Loads the account by CFP and code and shows its first description. Default withholding codes
    ''' are applied only on a new row outside split payment, and only when the withholding checkbox
    ''' is visible.
    ''' </summary>
    Private Sub ContoCorpo_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles ContoCorpo.Trovato
        Dim Rs As New Recordset
        Rs.Open(db, "Select * from anagrafiche where " & Ge.Cw("CFP", CfpCorpo.Value) & " and " & Ge.Cw("COD", ContoCorpo.Value))

        LabelDescrContoCorpo.Text = Rs.Field("DESCRIZIONE1").Value
        If NuovaRigaCorpo And Not RivaSplitPayment Then
            PanelRitCorpo.Visible = False
            If Not CheckRitCorpo.Visible Then
            Else
                RitACorpo.Value = Rs.Field("ritenutaAfatture").Value
                RitBCorpo.Value = Rs.Field("ritenutaBfatture").Value
                If RitACorpo.Value <> "" Or RitBCorpo.Value <> "" Then
                    MsgBox("Il conto " & ContoCorpo.Value & " prevede la ritenuta d'acconto", MsgBoxStyle.Information)
                    ' Setting Checked raises CheckRitCorpo_CheckedChanged when the state actually
                    ' changes. Unchecking therefore also clears the withholding amounts and
                    ' accounts there.
                    CheckRitCorpo.Checked = True
                    PanelRitCorpo.Visible = True
                Else
                    CheckRitCorpo.Checked = False
                    PanelRitCorpo.Visible = False
                End If
            End If
        End If
        Rs.Dispose()
    End Sub
    Private Sub CheckRitCorpo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckRitCorpo.CheckedChanged
        If CheckRitCorpo.Checked Then
            PanelRitCorpo.Visible = True
        Else
            ' Unchecking clears all six withholding fields, so no code, amount or account from an
            ' earlier choice remains on the row.
            PanelRitCorpo.Visible = False
            RitACorpo.Value = ""
            ImpRitACorpo.Value = 0
            ContoRitACorpo.Value = ""
            RitBCorpo.Value = ""
            ImpRitBCorpo.Value = 0
            ContoRitBCorpo.Value = ""
        End If
    End Sub
    Private Sub RitACorpo_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles RitACorpo.Leave
        ' Each withholding amount is derived from ImportoCorpo as it stands when the field is
        ' left, using the selected code. A later change to the amount is reflected only when this
        ' field is left again.
        ImpRitACorpo.Value = CalcoloRitenutaN(ImportoCorpo.Value, RitACorpo.Value, db)
    End Sub
    Private Sub RitbCorpo_zLeave(ByVal Valore As Object, ByVal ValorePrec As Object) Handles RitBCorpo.Leave
        ImpRitBCorpo.Value = CalcoloRitenutaN(ImportoCorpo.Value, RitBCorpo.Value, db)
    End Sub
End Class
