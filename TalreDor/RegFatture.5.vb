' Handlers that react when a document type is chosen on the RegFatture form. When TipoDocX reports
' a found code, its TIPIFATTURE row and the matching registriIva row are read. Their values are
' copied into form-level settings that other code reads later, such as decimals, document kind,
' transport and split-payment flags. Panels, buttons and captions are then switched on or off to
' match that type and the user's permissions. Leaving TipoDocX blanks any code not found in
' tipifatture, and entering RIvaX clears the protocol and article fields.
Imports BrariZa.Utility
Imports Mdbsql
Imports GeneralCls
Imports WincogeXml
Imports Utility
Imports BrariZa
Imports EngineXml
Imports System.IO

Partial Public Class RegFatture
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs each time TipoDocX reports a found code. The RsX row drives almost every setting below,
    ''' and the RsY row supplies only the register's split-payment flag and type.
    ''' </summary>
    Private Sub TipoDocX_Trovato(ID As System.Int64, Descr As String, CampoIngresso As String) Handles TipoDocX.Trovato
        Dim RsX As Recordset
        Dim RsY As Recordset
        ' An empty code skips everything, so the previous settings and panel states stay as they
        ' were.
        If TipoDocX.Value <> "" Then
            RsX = New Recordset
            RsX.Open(db, "Select * from TIPIFATTURE where " & Ge.Cw("COD", TipoDocX.Value), False, "", Nothing, False, False, Nothing, 30)

            ' RIvaX must be set before RsY is opened, because the registriIva query is built from
            ' RIvaX.Value.
            RIvaX.Value = RsX.Field("RIVA").Value

            TotPesoAuto = RsX.Field("TotPesoAuto").Value
            PesoAutoSuQuantitaUmx = RsX.Field("PesoAutoSuQuantitaUmx").Value
            TotColliAuto = RsX.Field("TotColliAuto").Value
            AttivoDatiTrasp = RsX.Field("AttivoDatiTrasp").Value

            RsY = New Recordset
            RsY.Open(db, "Select * from registriIva where " & Ge.Cw("COD", RIvaX.Value), False, "", Nothing, False, False, Nothing, 30)

            ' A protocol number, article and external protocol kept from the previous type would
            ' not match the new type and register, so they are blanked.
            NprotX.Value = ""
            ArticoloX.Value = ""
            NprotEst.Value = ""
            Me.LabelDescrArt.zText = ""

            TipoRiva = ""
            RivaSplitPayment = RsY.Field("SplitPay").Value

            TipoRiva = RsY.Field("tipo").Value

            NoFatXml = RsX.Field("NoFatXml").Value
            RiservatoAutofatture = RsX.Field("RiservatoAutofatture").Value


            DecQ = RsX.Field("DECQ").Value
            DecP = RsX.Field("DECP").Value
            TipoLogiaDoc = RsX.Field("TipoLogiaDoc").Value

            ' Each pair of TipoLogiaDoc values maps to one of three keys, and any other value
            ' gives an empty key. For example, both "c-ORD" and "f-ORD" give "ORD".
            Select Case TipoLogiaDoc
                Case "c-DDT", "f-DDT"
                    OFF_o_ORD_o_DDT = "DDT"
                Case "c-ORD", "f-ORD"
                    OFF_o_ORD_o_DDT = "ORD"
                Case "c-OFF", "f-OFF"
                    OFF_o_ORD_o_DDT = "OFF"
                Case Else
                    OFF_o_ORD_o_DDT = ""
            End Select

            CreaRigheDaDb = RsX.Field("CreaRigheDaDb").Value

            ' Called only after TipoLogiaDoc, OFF_o_ORD_o_DDT and the register values above have
            ' been set.
            Call SettaRecordSourceNProtX()

            Me.LabelImpostazioniTipoDoc.zText = SettaLabelImpostazioniTipoDoc(TipoDocX.Value, AnnoX.Value, db)
            Me.TipoDocX.zToolTipDescrizione = Me.LabelImpostazioniTipoDoc.zText


            CS = RsX.Field("CS").Value
            Mag = RsX.Field("Mag").Value

            ' zEsceAncheSeNonEsiste is True only when CS is empty and False otherwise.
            If CS = "" Then
                CodiceRigaCorpo.zEsceAncheSeNonEsiste = True
            Else
                CodiceRigaCorpo.zEsceAncheSeNonEsiste = False
            End If

            ' Every e-invoice control is first reset to off, so switching from an e-invoice type
            ' to another type never leaves them enabled. They are turned back on only for "c-FF"
            ' or "c-FA" with NoFatXml False. CkXmlSubito stays hidden on both paths.
            PanelFatturaPA.Enabled = False
            PanelFatturaElettronica.Enabled = False
            LabelDatiFatturaElettronica.Visible = False
            CkXmlSubito.Visible = False
            AllFattCort.Visible = False
            pVisualizzaFatXml.Enabled = False
            Me.P_StampaDocumento.Text = "Stampa"
            TabPageDatiGestionali.Text = "."
            If TipoLogiaDoc = "c-FF" Or TipoLogiaDoc = "c-FA" Then
                If NoFatXml = True Then
                Else
                    PanelFatturaPA.Enabled = True
                    PanelFatturaElettronica.Enabled = True
                    LabelDatiFatturaElettronica.Visible = True
                    CkXmlSubito.Visible = False
                    AllFattCort.Visible = True
                    pVisualizzaFatXml.Enabled = True

                    Me.P_StampaDocumento.Text = "Stampa di cortesia"
                    TabPageDatiGestionali.Visible = True
                    TabPageDatiGestionali.Text = "dati gestionali"
                End If
            End If

            ' Each of the next three blocks resets its button to disabled before the TipoLogiaDoc
            ' test, so it is enabled only for the listed kinds.
            pFatturazAutom.Enabled = False
            If TipoLogiaDoc = "c-FF" Or TipoLogiaDoc = "f-FF" Then
                pFatturazAutom.Enabled = True
            End If

            pImportazioneFatture.Enabled = False
            If TipoLogiaDoc = "c-FF" Or TipoLogiaDoc = "f-FF" Or TipoLogiaDoc = "c-ORD" Or TipoLogiaDoc = "c-OFF" Then
                pImportazioneFatture.Enabled = True
            End If

            pCreaDdt.Enabled = False
            If TipoLogiaDoc = "c-DDT" Or TipoLogiaDoc = "f-DDT" Then
                pCreaDdt.Enabled = True
            End If

            ' This only warns. The code "OC" is kept even when its TipoLogiaDoc is not "c-ORD" or
            ' "c-OFF".
            If TipoDocX.Value = "OC" And
               TipoLogiaDoc <> "c-ORD" And
               TipoLogiaDoc <> "c-OFF" Then
                MsgBox("OC tipologia errata")
            End If

            PanelDtConsPrev.Visible = False
            If TipoLogiaDoc = "c-ORD" Or TipoLogiaDoc = "f-ORD" Or TipoLogiaDoc = "c-OFF" Or TipoLogiaDoc = "f-OFF" Then
                PanelDtConsPrev.Visible = True
            End If

            LabelDescrTipoDoc.Text = TipoDocX.Value + " - " + RsX.Field("descrizione").Value
            Frame11.zCaption = "Importazione " + LabelDescrTipoDoc.Text + " da file esterno"


            InfoLicN1.Visible = False
            ' When the Bronze check fails, only VisualizzInfoLicSeNonCeNessunaLicenza runs. The
            ' Silver, Gold and autofatture checks are reached only when it passes. If the Silver
            ' and Gold blocks both apply, the Gold text replaces the Silver text in InfoLicN1.
            If Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.Bronze) = False Then
                VisualizzInfoLicSeNonCeNessunaLicenza(Me.InfoLicN1)
            Else
                If Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.Silver) = False AndAlso CS <> "" Then
                    Me.InfoLicN1.zText = "Per utilizzare il tipo documento " + TipoDocX.Value + " " + RsX.Field("descrizione").Value
                    Me.InfoLicN1.zText = Me.InfoLicN1.zText + vbCrLf + "occorre la licenza SILVER, GOLD oppure FULL ."
                    Me.InfoLicN1.zText = Me.InfoLicN1.zText + vbCrLf + "Senza licenza puoi inserire In prova un numero"
                    Me.InfoLicN1.zText = Me.InfoLicN1.zText + vbCrLf + "limitato di documenti."
                    InfoLicN1.Visible = True
                End If

                If Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.Gold) = False _
            AndAlso (TipoLogiaDoc = "c-ORD" Or TipoLogiaDoc = "f-ORD" Or TipoLogiaDoc = "c-OFF" Or TipoLogiaDoc = "f-OFF") Then
                    Me.InfoLicN1.zText = "Per utilizzare il tipo documento " + TipoDocX.Value + " " + RsX.Field("descrizione").Value
                    Me.InfoLicN1.zText = Me.InfoLicN1.zText + vbCrLf + "occorre la licenza GOLD o FULL ."
                    Me.InfoLicN1.zText = Me.InfoLicN1.zText + vbCrLf + "Senza licenza puoi inserire In prova un numero"
                    Me.InfoLicN1.zText = Me.InfoLicN1.zText + vbCrLf + "limitato di documenti."
                    InfoLicN1.Visible = True
                End If


                If RiservatoAutofatture Then
                    If Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.ComunicazioniAE) = False Then
                        MsgBox("Tipo documento " + TipoDocX.Value + " riservato alle autofatture: per generare le fatture integrazione e le autofatture occore la licenza Full oppure la licenza ComunicazioniAE", MsgBoxStyle.Information)
                        ' TipoDocX.Value is replaced, so the Track call below logs the replacement
                        ' code rather than the one chosen.
                        TipoDocX.Value = "C10"
                    End If

                    Track("", DbDitta, "RegFatture> Selezionato TipoDoc=" + TipoDocX.Value + "RiservatoAutofatture", Utility.OperazioneTracciatura.Informazione)
                End If
            End If

            LabelMultiLineInfoFatXml.Visible = False
            If TipoLogiaDoc = "c-FF" Or TipoLogiaDoc = "c-FA" Then
                Dim XX As String = ""
                Dim DtScad As Date
                Dim DtBlocco As Date

                Cursor = Cursors.WaitCursor
                ' Partner, VAT number, username and password are read from the DatiDitta section
                ' through ReadINIfile. XX is shown in LabelMultiLineInfoFatXml right after, and
                ' DtScad and DtBlocco are not used in this method. The wait cursor covers only
                ' this call.
                VerificaDelegaNew(Val(Ge.ReadINIfile(db, "DatiDitta", "Partner", "")), Ge.ReadINIfile(db, "DatiDitta", "piva", ""), Ge.ReadINIfile(db, "DatiDitta", "Username", ""), Ge.ReadINIfile(db, "DatiDitta", "Password", ""), XX, DtScad, DtBlocco, "")
                Cursor = Cursors.Default
                Me.LabelMultiLineInfoFatXml.zText = "Info fattura elettronica:" + vbCrLf + XX
                LabelMultiLineInfoFatXml.Visible = True
            End If

            ' Keeps TipoDocDupl in step with the type just chosen.
            Me.TipoDocDupl.Value = Me.TipoDocX.Value


            ' Duplication stays disabled when either the scaricodb flag or the
            ' ScaricoUnoCaricoMolti flag is set on the type.
            If RsX.Field("scaricodb").Value = True _
                Or RsX.Field("ScaricoUnoCaricoMolti").Value = True Then
                pDuplica.Enabled = False
            Else
                pDuplica.Enabled = True
            End If

            RetInv = RsX.Field("RetInv").Value

            DocRettScar = RsX.Field("DocRettScar").Value
            ' All six lot, order and DDT row controls follow DocRettScar together.
            If DocRettScar = False Then
                NLlottoScar.Enabled = False
                ArtlottoScar.Enabled = False
                NLOrdFat.Enabled = False
                ArtOrdFat.Enabled = False
                NLDdtFat.Enabled = False
                ArtDdtFat.Enabled = False
            Else
                NLlottoScar.Enabled = True
                ArtlottoScar.Enabled = True
                NLOrdFat.Enabled = True
                ArtOrdFat.Enabled = True
                NLDdtFat.Enabled = True
                ArtDdtFat.Enabled = True
            End If


            If RsX.Field("BinocChiaveRic").Value = False Then
                CercaPerChiaveRic.Visible = False
            Else
                CercaPerChiaveRic.Visible = True
            End If

            ' Attivo starts True, so a user with an empty TipoUt is never restricted. Without
            ' PermessiUtentiSpecifici, the comparison with "050" is done on strings. For example,
            ' TipoUt "030" on a "c-FF" type shows the message and disables the frames. With
            ' PermessiUtentiSpecifici, a user in that group is allowed only when the name matches
            ' one of Ut1 to Ut5, ignoring case.
            Dim Attivo As Boolean
            Attivo = True
            If TipoDocX.Value <> "" Then
                If DbDitta.TipoUt <> "" Then
                    If RsX.Field("PermessiUtentiSpecifici").Value = False Then
                        If (DbDitta.TipoUt < "050" Or DbDitta.TipoUt = "200") AndAlso (TipoLogiaDoc = "c-FF" Or TipoLogiaDoc = "c-FA" Or TipoLogiaDoc = "f-FF" Or TipoLogiaDoc = "f-FA") Then
                            MsgUtenteNonAbilitato(Me, "")
                            Attivo = False
                        End If
                    Else 'Permessi per utenti
                        If DbDitta.TipoUt < 100 Or (DbDitta.TipoUt = "200") Then 'amministratore 'amministratore secondario
                            If RsX.Field("Ut1").Value.ToString.ToUpper = DbDitta.Utente.ToUpper Or
                                RsX.Field("Ut2").Value.ToString.ToUpper = DbDitta.Utente.ToUpper Or
                                RsX.Field("Ut3").Value.ToString.ToUpper = DbDitta.Utente.ToUpper Or
                                RsX.Field("Ut4").Value.ToString.ToUpper = DbDitta.Utente.ToUpper Or
                                RsX.Field("Ut5").Value.ToString.ToUpper = DbDitta.Utente.ToUpper Then
                                Attivo = True
                            Else
                                MsgUtenteNonAbilitato(Me, "")
                                Attivo = False
                            End If
                        End If
                    End If
                End If

                ' Frame1, Frame14 and FrameImpostazioni are enabled or disabled together according
                ' to Attivo.
                If Attivo = True Then
                    Frame1.Enabled = True
                    Frame14.Enabled = True
                    FrameImpostazioni.Enabled = True
                Else
                    Frame1.Enabled = False
                    Frame14.Enabled = False
                    FrameImpostazioni.Enabled = False
                End If

            End If

            SiCdC = RsX.Field("SiCdC").Value

            QuantResiInVarieUmx = RsX.Field("QuantResiInVarieUmx").Value
            ' LabelVarieUmx shows "RESO" only while QuantResiInVarieUmx is True, and "..."
            ' otherwise.
            If QuantResiInVarieUmx = True Then
                LabelVarieUmx.Text = "RESO"
            Else
                LabelVarieUmx.Text = "..."
            End If

            ' Both recordsets are disposed only at the end of the method, because RsX fields are
            ' still read as late as the line above.
            RsY.Dispose()
            RsX.Dispose()
        End If
    End Sub

    Private Sub TipoDocX_zLostFocus() Handles TipoDocX.zLostFocus
        ' A typed code with no row in tipifatture is blanked when focus leaves the field. The
        ' label is then cleared, but the settings made by the last Trovato stay in place.
        If db.Esiste("tipifatture", "cod", TipoDocX.Value) = False Then
            TipoDocX.Value = ""
        End If

        If Me.TipoDocX.Value = "" Then
            Me.LabelImpostazioniTipoDoc.zText = ""
        End If
    End Sub

    ''' <summary>
    ''' Entering the register field blanks the protocol number and article, because they belong to
    ''' the register chosen earlier.
    ''' </summary>
    Private Sub RIvaX_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RIvaX.Enter
        Me.NprotX.Value = ""
        Me.ArticoloX.Value = ""
        Me.LabelDescrArt.zText = ""
    End Sub

End Class
