' Manages the body lines of an invoice form: preparing a blank line, loading a line picked in the
' grid, showing the lot panel, and validating and saving the edited line. A new line starts in
' FunzNuovaRigaCorpo and an existing one in GrigliaRighecorpo_Trovato. Each fills TaRigheCorpo and
' TaRigheADG, loads them into the form, and sets which controls may be edited.
' PConfermaRigaCorpo_Click then runs its checks and calls FunzConfermaRigaCorpo, and after a save
' it refreshes the grid and the totals. The NuovaRigaCorpo flag, shared across the handlers, tells
' a new line from an edited one.
Imports Microsoft.VisualBasic.Compatibility
Imports System.Data.SqlClient
Imports System
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop
Imports System.Web.Mail
Imports System.Xml.XPath
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports System.Drawing.Drawing2D
Imports Microsoft.VisualBasic.ApplicationServices
Imports Microsoft.Win32
Imports MdbSQL.Cartella1
Imports System.Net.Mail
Imports System.Web
Imports System.Threading.Thread
Imports System.Net.WebRequestMethods
Imports System.Net.Mime.MediaTypeNames
Imports SelriTix.PdfReporting
Imports System.Web.HttpUtility

Partial Public Class RegFatture
    Inherits Form

    ''' <summary>
    ''' Prepares the row editor for a new line: adds and loads a record in each table object, resets
    ''' the fields, refills IVA code and account, and enables every editing control. It does not
    ''' change NuovaRigaCorpo, so the TD17/TD18/TD19 description default applies only when the flag
    ''' is already True.
    ''' </summary>
    Friend Sub FunzNuovaRigaCorpo()

        GiacenzaReale.Value = 0

        TaRigheCorpo.AddNew()
        ' The resets below run after CaricaDati, so they override whatever it loaded into the
        ' controls.
        TaRigheCorpo.CaricaDati(Me)

        ' The position is 10 past the value db.UltimoValore returns for FATTURE_R.Posi filtered on
        ' the header's Articolo. For example, 30 gives 40, which leaves gaps for lines inserted
        ' later.
        PosiCorpo.Value = db.UltimoValore("FATTURE_R", "Posi", New Object() {"Articolo", TaInte.Field("Articolo").Value}, False) + 10
        TipoDocCorpo.Value = TipoDocX.Value

        CodiceRigaCorpo.Value = ""
        DescrizioneCorpo.Value = ""
        UMCorpo.Value = ""
        QuantitaCorpo.Value = 0
        PrezzoCorpo.Value = 0
        Sc1Corpo.Value = 0
        Sc2Corpo.Value = 0
        Sc3Corpo.Value = 0
        ImportoCorpo.Value = 0
        CodIvaCorpo.Value = ""
        ' CfpCorpo and ContoCorpo are passed to LeggeCodiva_e_Controp as controls, so the call can
        ' replace these defaults using the header values.
        CfpCorpo.Value = "P"
        ContoCorpo.Value = ""
        RitACorpo.Value = ""
        ImpRitACorpo.Value = 0
        ContoRitACorpo.Value = ""
        RitBCorpo.Value = ""
        ImpRitBCorpo.Value = 0
        ContoRitBCorpo.Value = ""

        FunzioniComuni.LeggeCodiva_e_Controp(CodIvaCorpo.Value, CfpCorpo, ContoCorpo, CodRipAcq,
                                             RIvaX.Value,
                                             TipoRiva, TipoDocX.Value, CFPInte.Value, ContoInte.Value, db)

        TaRigheADG.AddNew()
        TaRigheADG.CaricaDati(Me)

        ' Commission is looked up only when the header has an agent.
        If Agente.Value <> "" Then
            ProvvCorpo.Value = db.RicTabN("WAgenti", "Provv", "Cod", Agente.Value)
        End If

        ' CSCorpo must be set before PanelLottoVisible below, because that method lays out the lot
        ' panel from it.
        CSCorpo.Value = CS
        MagCorpo.Value = Mag

        LottoCorpo.Enabled = True
        DtScadCorpo.Enabled = True

        ' TD17 defaults the description to SERVIZI, and TD18 or TD19 to BENI; any other Quadro
        ' leaves it empty.
        If NuovaRigaCorpo Then
            If Quadro.Value = "TD17" Then
                DescrizioneCorpo.Value = "SERVIZI"
            End If
            If Quadro.Value = "TD18" Or Quadro.Value = "TD19" Then
                DescrizioneCorpo.Value = "BENI"
            End If
        End If

        PanelLottoVisible()

        LDuplicaRigaPrec.Visible = True
        ScrittaScarichi.zText = ""

        LabelEstremiLotto.Text = ""

        CodiceRigaCorpo.Enabled = True
        pSelezioneLotto.Enabled = True
        PConfermaRigaCorpo.Enabled = True
        PEliminaRigaCorpo.Enabled = True
    End Sub

    Private Sub TabControlDatiRiga_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControlDatiRiga.SelectedIndexChanged
        ' A tab captioned with a single dot cannot stay selected, because the selection snaps back
        ' to the main data tab.
        If TabControlDatiRiga.SelectedTab.Text = "." Then
            TabControlDatiRiga.SelectedTab = TabPageDatiPrincipali
        End If
    End Sub

    ''' <summary>
    ''' Opens the grid's chosen line for editing. When RigaAperta returns True nothing else happens.
    ''' Otherwise the line is loaded and the controls are locked according to any delivery note,
    ''' order, lot or invoice already linked to it.
    ''' </summary>
    Private Sub GrigliaRighecorpo_Trovato(ID As Long) Handles GrigliaRigheCorpo.Trovato

        If FunzioniComuni.RigaAperta(FrameRigaCorpo, TaRigheCorpo, "con prodotti e servizi", True) Then

        Else

            FrameRigaCorpo.Visible = True
            NuovaRigaCorpo = False

            CodIvaCorpo.Value = "" : TbDescrCodIva.Text = ""
            ContoCorpo.Value = "" : LabelDescrContoCorpo.Text = ""
            VediPrezzi.Visible = False
            PanelRitCorpo.AutoScroll = False
            PanelRitCorpo.AutoScroll = True

            ' Both record sets are located with the same ID, as id and IdRigafattura, so they
            ' describe the same invoice line.
            TaRigheCorpo.Find("id", ID)
            TaRigheCorpo.CaricaDati(Me)
            TaRigheADG.Find("IdRigafattura", ID)
            TaRigheADG.CaricaDati(Me)
            ' The withholding panel opens when either withholding code is filled.
            If RitACorpo.Value <> "" Or RitBCorpo.Value <> "" Then
                CheckRitCorpo.Checked = True
                PanelRitCorpo.Visible = True
            Else
                CheckRitCorpo.Checked = False
                PanelRitCorpo.Visible = False
            End If

            FrameRigaCorpo.zCaption = "Modifica riga"

            CodiceRigaCorpo.Enabled = True
            pSelezioneLotto.Enabled = True
            PConfermaRigaCorpo.Enabled = True
            PEliminaRigaCorpo.Enabled = True
            LottoCorpo.Enabled = True
            DtScadCorpo.Enabled = True

            TabControlDatiRiga.SelectedTab = TabPageDatiPrincipali

            LDuplicaRigaPrec.Visible = False

            ' EstremiOrdineScaricato collects each link that is found, each prefixed by a new line
            ' and "- ". EstremiDdtFatturato is reused as the buffer for every single lookup.
            Dim EstremiOrdineScaricato As String = ""
            Dim EstremiDdtFatturato As String = ""

            ' A linked delivery note locks the product code.
            EstremiDdtFatturato = FunzioniComuni.RestEstremiDdtFatturato(TaRigheCorpo.Field("ArtDdtFat").Value, TaRigheCorpo.Field("SaldoDdt").Value, db, False)
            If EstremiDdtFatturato <> "" Then
                EstremiOrdineScaricato = EstremiOrdineScaricato & vbCrLf & "- " & EstremiDdtFatturato
                CodiceRigaCorpo.Enabled = False
            End If

            ' Order links are checked only while NonSegnaloSeRigaHaScaricatoOrdine is False.
            If NonSegnaloSeRigaHaScaricatoOrdine = False Then
                EstremiDdtFatturato = FunzioniComuni.RestEstremiOrdineScaricato(TaRigheCorpo.Field("ArtOrdFat").Value, TaRigheCorpo.Field("SaldoOrd").Value, db)
                If EstremiDdtFatturato <> "" Then
                    EstremiOrdineScaricato = EstremiOrdineScaricato & vbCrLf & "- " & EstremiDdtFatturato
                    CodiceRigaCorpo.Enabled = False
                End If
            End If

            ' A lot link locks both the code and the lot selection button.
            EstremiDdtFatturato = FunzioniComuni.RestEstremiLottoScaricato(TaRigheCorpo.Field("ArtLottoScar").Value, TaRigheCorpo.Field("NlLottoScar").Value, db)
            If EstremiDdtFatturato <> "" Then
                EstremiOrdineScaricato = EstremiOrdineScaricato & vbCrLf & "- " & EstremiDdtFatturato
                CodiceRigaCorpo.Enabled = False
                pSelezioneLotto.Enabled = False
            End If

            ' An already invoiced line cannot be confirmed or deleted. Its text is appended only
            ' when the call filled it.
            If FunzioniComuni.RigaGiaFatturata(Articolo.Value, TaRigheCorpo.Field("Nl").Value, _
                                                False, TipoLogiaDoc, db, EstremiDdtFatturato, 0, False) Then
                If EstremiDdtFatturato <> "" Then
                    EstremiOrdineScaricato = EstremiOrdineScaricato & vbCrLf & "- " & EstremiDdtFatturato
                End If
                PConfermaRigaCorpo.Enabled = False
                PEliminaRigaCorpo.Enabled = False
            End If

            ' When the lot has already been used, the code, lot number, expiry and delete are
            ' locked, but confirm stays available.
            If FunzioniComuni.LottoGiaScaricato(Articolo.Value, TaRigheCorpo.Field("Nl").Value, _
            TaRigheCorpo.Field("Quantita").Value, False, db, EstremiDdtFatturato) Then
                If EstremiDdtFatturato <> "" Then
                    EstremiOrdineScaricato = EstremiOrdineScaricato & vbCrLf & "- " & EstremiDdtFatturato
                End If
                CodiceRigaCorpo.Enabled = False
                LottoCorpo.Enabled = False
                DtScadCorpo.Enabled = False
                PEliminaRigaCorpo.Enabled = False
            End If

            ' A line whose id appears in Fatture_r.IDlottoCar cannot be deleted.
            If db.Esiste("Fatture_r", "IDlottoCar", TaRigheCorpo.Field("id").Value) Then
                PEliminaRigaCorpo.Enabled = False
            End If


            ScrittaScarichi.zText = ""
            ' The collected links go to the label, without their leading separator characters, and
            ' to a message box headed by the line code.
            If EstremiOrdineScaricato <> "" Then
                ScrittaScarichi.zText = EstremiOrdineScaricato.Substring(3)
                MsgBox(TaRigheCorpo.Field("Codiceriga").Value + _
                       vbCrLf + EstremiOrdineScaricato, MsgBoxStyle.Information)
            End If

            LabelEstremiLotto.Text = ""
            PanelLottoVisible()
            PanelRetInv.Visible = False

            PConfermaRigaCorpo.Focus()

        End If

    End Sub


    Private Sub GrigliaRigheCorpo_TrovatoClick(ID As Long) Handles GrigliaRigheCorpo.TrovatoClick

    End Sub

    ''' <summary>
    ''' Lays out the lot panel from CSCorpo. Empty hides the panel. C shows lot number, expiry, the
    ''' generate button and Label18, but not selection. S shows only lot selection. Any other value
    ''' leaves visibility as it was.
    ''' </summary>
    Private Sub PanelLottoVisible()
        Select Case CSCorpo.Value
            Case ""
                PanelLotto.Visible = False
            Case "C"
                PanelLotto.Visible = True
                LottoCorpo.Visible = True
                DtScadCorpo.Visible = True
                pGeneraNLotto.Visible = True
                Label18.Visible = True
                pSelezioneLotto.Visible = False
            Case "S"
                PanelLotto.Visible = True
                LottoCorpo.Visible = False
                DtScadCorpo.Visible = False
                pGeneraNLotto.Visible = False
                Label18.Visible = False
                pSelezioneLotto.Visible = True
        End Select
    End Sub

    Private Sub AltezzaDescrizioneCorpo(AltaO_Bassa1 As Integer)
        Exit Sub
    End Sub


    ''' <summary>
    ''' Runs the checks in order, and any failing check shows a message and returns before saving.
    ''' When all pass, it recomputes ImportoCorpo, saves, and repositions the grid on the saved
    ''' line.
    ''' </summary>
    Private Sub PConfermaRigaCorpo_Click(sender As Object, e As EventArgs) Handles PConfermaRigaCorpo.Click

        ' The product's transport cause fills an empty header cause. If the header already holds a
        ' different cause, the line is refused.
        If TipoLogiaDoc = "c-ORD" Or TipoLogiaDoc = "c-OFF" And AttivoDatiTrasp Then
            Dim CauTraspCodice As String = db.RicTabN("CodiciRiga", "CauTrasp", "Cod", CodiceRigaCorpo.Value)
            If CauTraspCodice <> "" Then
                If CauTrasp.Value = "" Then
                    CauTrasp.Value = CauTraspCodice
                    MsgBox("Inserita causale trasporto " + CauTraspCodice + " in base all'anagrafica prodotto " + CodiceRigaCorpo.Value, MsgBoxStyle.Information)
                Else
                    If CauTraspCodice <> CauTrasp.Value Then
                        MsgBox("non è consentito inserire il prodotto " + CodiceRigaCorpo.Value + " perchè in anagrafica ha causale trasporto " + CauTraspCodice + " diversa da " + CauTrasp.Value, MsgBoxStyle.Exclamation)
                        Exit Sub
                    End If
                End If
            End If
        End If

        ' The more-than-10-lot-lines warning applies only to new lines.
        If LottoCorpo.Value <> "" And NuovaRigaCorpo Then
            If SegnalaOltre10RigheConLotto() Then : Exit Sub : End If
        End If

        ' A lot with zero or negative quantity needs an explicit Yes, and the default button is
        ' No.
        If LottoCorpo.Value <> "" And QuantitaCorpo.Value <= 0 Then
            If MsgBox("La gestione di un lotto con quantità negativa o zero crea discordanze tra rimanenza calcolata sul dettaglio lotti e giacenza totale." &
                      vbCrLf & vbCrLf & "Si vuole proseguire ugualmente?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then Exit Sub
        End If

        ' The three ADG sets are checked in order, so the first failing set stops confirmation
        ' with a single message from ADGControlli.
        If ADGControlli(ADG_TipoDato1.Value, ADG_RiferimentoTesto1.Value, ADG_RiferimentoNumero1.Value, ADG_RiferimentoData1.Value) = True Then
            If ADGControlli(ADG_TipoDato2.Value, ADG_RiferimentoTesto2.Value, ADG_RiferimentoNumero2.Value, ADG_RiferimentoData2.Value) = True Then
                If ADGControlli(ADG_TipoDato3.Value, ADG_RiferimentoTesto3.Value, ADG_RiferimentoNumero3.Value, ADG_RiferimentoData3.Value) = True Then

                Else
                    Exit Sub
                End If
            Else
                Exit Sub
            End If
        Else
            Exit Sub
        End If


        ' With TipoRiva set and both quantity and price nonzero, an IVA code at 0% must have a
        ' Natura. For example, perc 0 with an empty natura blocks the save.
        If TipoRiva <> "" Then
            If QuantitaCorpo.Value <> 0 And PrezzoCorpo.Value <> 0 Then
                If db.RicTabN("codiciiva", "perc", "Cod", CodIvaCorpo.Value) = 0 Then
                    If db.RicTabN("codiciiva", "natura", "Cod", CodIvaCorpo.Value) = "" Then
                        MsgBox("Sui codici iva esenti, non imponibili, ecc. è necessario inserire il campo 'Natura'",
                               MsgBoxStyle.Information)
                        Exit Sub
                    End If
                End If
            End If
        End If


        ' Changing a saldo flag needs confirmation only when the line is linked to a delivery
        ' note, or in the next check to an order, with both link fields nonzero.
        If TaRigheCorpo.Field("SaldoDdt").Value <> SaldoDdt.Value AndAlso
        (TaRigheCorpo.Field("ArtDdtFat").Value <> 0 AndAlso TaRigheCorpo.Field("NLDdtFat").Value <> 0) Then
            If MsgBox("Sicuro di voler modificare la casella 'a saldo ddt' ?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then Exit Sub
        End If
        If TaRigheCorpo.Field("SaldoOrd").Value <> SaldoOrd.Value AndAlso
        (TaRigheCorpo.Field("ArtOrdFat").Value <> 0 AndAlso TaRigheCorpo.Field("NLOrdFat").Value <> 0) Then
            If MsgBox("Sicuro di voler modificare la casella 'a saldo ordine' ?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Yes Then Exit Sub
        End If


        If Not NuovaRiga Then
            ' When an edited line's quantity has dropped, for example from 10 to 6, the user
            ' decides whether the linked order or delivery note line counts as settled. The answer
            ' overwrites the matching flag.
            If TaRigheCorpo.Field("Quantita").Value > QuantitaCorpo.Value Then
                If TaRigheCorpo.Field("ArtOrdFat").Value <> 0 Then
                    If MsgBox("Hai modificato la quantita scaricata da un ordine:" & vbCrLf & _
                              "considero la riga ordine saldata?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                        SaldoOrd.Value = True
                    Else
                        SaldoOrd.Value = False
                    End If
                End If
                If TaRigheCorpo.Field("ArtDdtFat").Value <> 0 Then
                    If MsgBox("Hai modificato la quantita fatturata da ddt:" & vbCrLf & _
                              "considero la riga ddt fatturata?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                        SaldoDdt.Value = True
                    Else
                        SaldoDdt.Value = False
                    End If
                End If
            End If
        End If


        ' For taxable lines with an amount, a split payment invoice needs a withholding code
        ' flagged SplitPay in either slot. Any other invoice must not use such a code.
        If ImportoCorpo.Value <> 0 AndAlso db.RicTabN("codiciiva", "perc", "Cod", CodIvaCorpo.Value) <> 0 Then

            Dim RitenutaSpeciale As Boolean = False
            If db.RicTabN("Ritenute", "SplitPay", "Cod", RitACorpo.Value) Then RitenutaSpeciale = True
            If db.RicTabN("Ritenute", "SplitPay", "Cod", RitBCorpo.Value) Then RitenutaSpeciale = True

            If RivaSplitPayment And Not RitenutaSpeciale Then
                MsgBox("Si tratta di fattura 'split payment'" & vbLf &
                       "il codice ritenuta per lo storno iva deve essere impostato con la spunta nella casella:" & vbCrLf &
                           "'Codice ritenuta speciale riservato alle fatture SplitPayment' ", MsgBoxStyle.Information)
                Exit Sub
            End If
            If Not RivaSplitPayment And RitenutaSpeciale Then
                MsgBox("Non è consentito inserire un codice ritenuta riservato alle fatture soggette allo split payment", MsgBoxStyle.Information)
                Exit Sub
            End If

        End If

        ' An empty CSCorpo falls back to the form-level CS.
        If CSCorpo.Value = "" Then CSCorpo.Value = CS

        ' The amount is recomputed from quantity, price, three discounts and ImportoScCorpo, so
        ' the saved value does not depend on earlier manual edits.
        ImportoCorpo.Value = CalcolaImporto(QuantitaCorpo.Value, PrezzoCorpo.Value,
                                            Sc1Corpo.Value, Sc2Corpo.Value,
                                            Sc3Corpo.Value, ImportoScCorpo.Value)

        ' When SiCdC is set, a line with nonzero quantity needs a cost centre.
        If SiCdC And QuantitaCorpo.Value <> 0 AndAlso CdCCorpo.Value = "" Then
            MsgBox("Il tipo documento " + TipoDocX.Value + " impone l'inserimento del centro di costo", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim Segnalazione As String = ""
        ' FunzConfermaRigaCorpo returns the saved line's id. A result of 0 means nothing was
        ' saved, so the editor stays open.
        Dim RigaRitornata As Long = FunzConfermaRigaCorpo("", False, Segnalazione, False, False)

        If RigaRitornata = 0 Then : Exit Sub : End If

        ' The grid is refreshed before Posiziona so that a newly saved line is already present to
        ' select.
        GrigliaRigheCorpo.McRefresh1(False)
        FrameRigaCorpo.Visible = False
        GrigliaRigheCorpo.Posiziona(RigaRitornata, "ID")
        TotaliFattura()

        PNuovaRigaCorpo.Focus()

        ' For new lines, when CreaRigheDaDb is set, FunzCreaRigheDaDb receives the product code
        ' and quantity just saved.
        If NuovaRigaCorpo And CreaRigheDaDb Then
            FunzCreaRigheDaDb(CodiceRigaCorpo.Value, QuantitaCorpo.Value)
        End If

    End Sub

    ''' <summary>
    ''' Returns False and warns when a reference text, number or date is filled without a Tipo dato.
    ''' The date counts as filled when it differs from Ge.Dt010180. An empty set, or one with a
    ''' type, returns True.
    ''' </summary>
    Private Function ADGControlli(ADG_TipoDato As String, ADG_RiferimentoTesto As String,
                                  ADG_RiferimentoNumero As String, ADG_RiferimentoData As DateTime) As Boolean
        ADGControlli = True
        If ADG_TipoDato = "" And (ADG_RiferimentoTesto <> "" Or ADG_RiferimentoNumero <> 0 Or ADG_RiferimentoData <> Ge.Dt010180) Then
            MsgBox("Altri dati gestionali fattura elettronica: se si inserisce 'Rif.testo oppure 'Rif.numero' oppure 'Rif.data' bisogna interire il 'Tipo dato' ", MsgBoxStyle.Information)
            ADGControlli = False
        End If
    End Function

End Class
