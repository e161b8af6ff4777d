' A data-entry form for recording daily receipts into a VAT register, for one year and one
' register chosen at the top. Load opens the shared db connection, hands it to every lookup
' control and the three row grids, then shows the start page with only its first tab usable.
' Choosing a register reads its type, enables the detail tabs and shapes the panels. Choosing a
' year or register rebuilds the protocol and registration lookups through SettaRecordSourceNProtX,
' and the remaining handlers pass their field values to shared helpers. Leaving the data-entry tab
' or closing the form asks MsgDocApertoX first; an answer of 1 keeps the open document.
Imports BrariZa
Imports GeneralCls.GeneralCls
Imports Microsoft.VisualBasic.MsgBoxResult
Imports Microsoft.VisualBasic.MsgBoxStyle
Imports MdbSQL.Mdb
Imports Selnora
Imports Utility.Utility
Imports WincogeXml.WincogeXml
Imports Mpu.Mpu

Partial Public Class RegistrazioneCorrispettivi
    Inherits System.Windows.Forms.Form

    Private Sub RegistrazioneCorrispettivi_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        McHelp1.zCaption = "clicca qui per istruzioni su " & Text
        ' The connection opened here is the one given to the lookups and grids below and closed in
        ' FormClosing, so it must be open before any of them runs a query.
        db.Open(EN, DbDitta.StrConn, Start, Me, Nothing, False, False)
        Ge.SettaDbSuTuttiGliRt(Me, db)
        GrigliaRigheIva.Db = db
        GrigliaRigheMov.Db = db
        GrigliaRigheScad.Db = db

        ' The default year is the anni row whose predef equals -1, which is how a VB True is
        ' stored.
        AnnoX.Value = db.RicTabN("anni", "anno", "predef", -1)

        ' Until this flag is False, SettaRecordSourceNProtX returns at once, so no lookup sources
        ' are built before the year is set.
        NonFareTrovatoNelFormLoad = False

        ' Only after the default year: under Mono the focus this moves leaves a field already
        ' filled. The register comes after, as its check may give it the focus.
        VideataIniziale(1)
        RIvaX.Value = "2"

        ' Val of an empty or missing INI entry gives 0, so the control-total field stays disabled
        ' unless the setting is present and nonzero.
        ObbligoTotFatDiControllo.Value = Val(Ge.ReadINIfile(db, "RegistrazioniIva", "ObbligoTotFatDiControllo", ""))
        If ObbligoTotFatDiControllo.Value = True Then
            TotDiControllo.Enabled = True
        Else
            TotDiControllo.Enabled = False
        End If

        Mese.zRecordSource = "Select * from mesi where tipo='M' "
        InfoLicN1.Visible = False
        If Not Ge.LicenzaValida(GeneralCls.GeneralCls.TipiLic.Coge) Then
            VisualizzInfoLicSeNonCeNessunaLicenza(InfoLicN1)
        End If

        ' Any nonzero INI value turns the flag on; a missing entry reads as 0 and leaves it off.
        ByteFattXmlNelDB = Val(Ge.ReadINIfile(db, "Varie", "ByteFattXmlNelDB", "")) <> 0

    End Sub
    Private Sub RegistrazioneCorrispettivi_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Risp As Integer
        ' Only the data-entry tab (index 1) can hold an open document, so the close is confirmed
        ' only there. Answer 1 cancels the close and keeps the table adapters alive.
        If TabControl1.SelectedIndex = 1 Then
            Risp = MsgDocApertoX(TabInserimentoDati.zText, Text)
            If Risp = 1 Then
                e.Cancel = True
                Exit Sub
            Else
                TaInte.Dispose()
                TaRigheIva.Dispose()
                TaRigheMov.Dispose()
                TaRigheScad.Dispose()
            End If
        End If
        ' Reached on every close that is not cancelled, including when the start tab is showing
        ' and nothing was asked.
        db.mClose()
    End Sub
    Private Sub TabControl1_AfterSwitchPages(ByVal sender As Object, ByVal e As McTab.AfterSwitchPagesEventArgs) Handles TabControl1.AfterSwitchPages
        If TabControl1.SelectedPage Is TabNuovoApri Then
            ' Same confirmation as on close. Answer 1 sends the user back to the data-entry tab.
            ' Any other answer drops the adapters and rolls back the pending transaction, so
            ' nothing typed on the detail tabs is saved.
            If MsgDocApertoX(TabInserimentoDati.zText, Text) = 1 Then
                TabControl1.SelectedPage = TabInserimentoDati
            Else
                TaInte.Dispose()
                TaRigheIva.Dispose()
                TaRigheMov.Dispose()
                TaRigheScad.Dispose()

                db.TransactionRollback()
                VideataIniziale(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' SettaFocus 1 focuses the New button and 2 the external-protocol field; any other value
    ''' leaves the focus where it is.
    ''' </summary>
    Public Sub VideataIniziale(ByVal SettaFocus As Integer)
        Dim i As Integer
        ' Starts at index 1, so the first page stays enabled and every later tab is locked until a
        ' register is chosen again.
        For i = 1 To TabControl1.zPages.Count - 1
            TabControl1.zPages(i).zEnabled = False
        Next
        TabControl1.SelectedPage = TabNuovoApri
        TabInserimentoDati.zText = ""
        If SettaFocus = 1 Then PNuovo.Focus()
        If SettaFocus = 2 Then NprotEst.Focus()
    End Sub
    Private Sub AnnoX_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) _
    Handles AnnoX.Trovato
        ' The register date is recomputed from the year before the lookups are rebuilt, because
        ' both depend on the chosen year.
        DataR = SettaDatarInAnnox_Trovato(AnnoX.Value)
        SettaRecordSourceNProtX()
    End Sub

    Private Sub RIvaX_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles RIvaX.Enter
        ' Re-entering the register field clears the current protocol, registration and
        ' description, so they cannot stay paired with a different register.
        NprotX.Value = ""
        ArticoloX.Value = ""
        LabelDescrArt.zText = ""
    End Sub

    Private Sub RIvaX_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles RIvaX.Trovato
        ' The type read here also drives ArticoloX_Trovato, which receives TipoRiva when a
        ' registration is opened.
        TipoRiva = db.RicTabN("registriIva", "tipo", "cod", RIvaX.Value)
        SettaRecordSourceNProtX()
        TabDati1.zText = "dati intestazione"
        TabDati1.zEnabled = True
        TabDati2.zText = "righe con incassi giornalieri"
        TabDati2.zEnabled = True
        TabDati4.zText = "reverse charge"
        TabDati4.zEnabled = True
        RevCh.Visible = True
        TabDati5.zText = "pagamento e scadenze"
        TabDati5.zEnabled = True
        PNuovo.Enabled = True
        PApri.Enabled = True
        ' Only register types 02, 07 and 09 get past this check. The tabs and buttons enabled
        ' above stay enabled, but the register is cleared when the message is shown.
        If TipoRiva <> "02" And TipoRiva <> "07" And TipoRiva <> "09" Then
            MsgBox("Sono accettati solo registri iva di tipo 'corrispettivi' (tipi 02,07 e 09)", MsgBoxStyle.Information)
            RIvaX.Value = ""
            RIvaX.Focus()
            Exit Sub
        Else
            Dim Messaggio As String
            Select Case TipoRiva
                Case "01"
                    PanelTotLordo.Visible = True
                    PanelImponibileIva.Visible = True
                    PanelIvaInd.Visible = False
                    CheckRit.Visible = True
                    CodIva.Enabled = True
                    ep.Visible = True
                    PanelDtIncasso.Visible = True
                    TabDati4.zText = ""
                    TabDati4.zEnabled = False
                    RevCh.Visible = False
                    Pagamento.Visible = True
                    PanelControp.Enabled = True
                ' Type 02 shows only the gross total; the reverse-charge and payment tabs are
                ' switched off again and the counterpart panel is disabled.
                Case "02"
                    PanelTotLordo.Visible = True
                    PanelImponibileIva.Visible = False
                    PanelIvaInd.Visible = False
                    CheckRit.Visible = False
                    CodIva.Enabled = True
                    ep.Visible = False
                    PanelDtIncasso.Visible = False
                    TabDati4.zText = ""
                    TabDati4.zEnabled = False
                    RevCh.Visible = False
                    TabDati5.zText = ""
                    TabDati5.zEnabled = False
                    Pagamento.Visible = False
                    PanelControp.Enabled = False
                ' Same layout as 02 except that the VAT code field is also disabled.
                Case "07"
                    PanelTotLordo.Visible = True
                    PanelImponibileIva.Visible = False
                    PanelIvaInd.Visible = False
                    CheckRit.Visible = False
                    CodIva.Enabled = False
                    ep.Visible = False
                    PanelDtIncasso.Visible = False
                    TabDati4.zText = ""
                    TabDati4.zEnabled = False
                    RevCh.Visible = False
                    TabDati5.zText = ""
                    TabDati5.zEnabled = False
                    Pagamento.Visible = False
                    PanelControp.Enabled = False
                Case "03"
                    PanelTotLordo.Visible = True
                    PanelImponibileIva.Visible = True
                    PanelIvaInd.Visible = True
                    CheckRit.Visible = True
                    CodIva.Enabled = True
                    ep.Visible = True
                    PanelDtIncasso.Visible = True
                    Pagamento.Visible = True
                    PanelControp.Enabled = True

                Case "04"
                    Messaggio = "Registro iva di tipo 04 riservato alle autofatture reverse charge:" & vbCrLf
                    Messaggio = Messaggio & "non si deve registrare direttamente su su questo registro. Bisogna registrare su un registro iva acquisti di tipo 03"
                    Messaggio = Messaggio & " ed il programma crea automaticamente la registrazione dell'autofattura sul registro di tipo 04"
                    MsgBox(Messaggio, MsgBoxStyle.Information)
                    PNuovo.Enabled = False
                    PApri.Enabled = False
                Case "05"
                    PanelTotLordo.Visible = True
                    PanelImponibileIva.Visible = True
                    PanelIvaInd.Visible = False
                    CheckRit.Visible = False
                    CodIva.Enabled = True
                    ep.Visible = False
                    PanelDtIncasso.Visible = False
                    Pagamento.Visible = True
                    PanelControp.Enabled = True
                    Dim rivaAutofatt As String
                    rivaAutofatt = db.RicTabN("registriiva", "RivaautofattureRevCharge", "cod", RIvaX.Value)
                    Messaggio = "Registro iva di tipo 05 riservato alle fatture passive da registrare con sistema del reverse charge:" & vbLf
                    If rivaAutofatt = "" Then
                        Messaggio = Messaggio + "sul registro " + RIvaX.Value + " manca il codice del registro iva autofatture (tipo 04)"
                        MsgBox(Messaggio, MsgBoxStyle.Information)
                        RIvaX.Value = ""
                        RIvaX.Focus()
                        Exit Sub

                    Else
                        Messaggio = Messaggio & "le registrazioni su questo registro generano automaticamente l'autofattura sul registro " & _
                        rivaAutofatt & " (tipo 04)"
                        MsgBox(Messaggio, MsgBoxStyle.Information)
                    End If
                Case "08", "08A"
                    MsgBox("non si può registrare su un registro di tipo " & TipoRiva & "!" & vbCrLf & " viene aggiornato automaticamente inserendo la data pagamento sulle fatture in sospensione iva", MsgBoxStyle.Information)
                    RIvaX.Value = ""
                    RIvaX.Focus()
                    Exit Sub
                ' Type 09 adds the taxable-and-VAT panel and keeps the counterpart panel enabled,
                ' while the reverse-charge and payment tabs stay off as for 02.
                Case "09"
                    PanelTotLordo.Visible = True
                    PanelImponibileIva.Visible = True
                    PanelIvaInd.Visible = False
                    CheckRit.Visible = False
                    CodIva.Enabled = True
                    ep.Visible = False
                    PanelDtIncasso.Visible = False
                    TabDati4.zText = ""
                    TabDati4.zEnabled = False
                    RevCh.Visible = False
                    TabDati5.zText = ""
                    TabDati5.zEnabled = False
                    Pagamento.Visible = False
                    PanelControp.Enabled = True
                Case "AV"
                    MsgBox("non si può registrare su un registro di tipo " & TipoRiva & "!" & vbCrLf & "(è un registro fittizio per il calcolo automatico iva in base all'art.74 ter agenzie viaggi)", MsgBoxStyle.Information)

                    RIvaX.Value = ""
                    RIvaX.Focus()
                    Exit Sub

                Case Else
                    MsgBox("tipo registro iva " & TipoRiva & " non previsto", MsgBoxStyle.Information)
                    RIvaX.Value = ""
                    RIvaX.Focus()
                    Exit Sub
            End Select
            ' This check runs after the layout is set. A register with an empty contoIva is still
            ' refused: the register is cleared and refocused.
            If db.RicTabN("registriIva", "contoIva", "cod", RIvaX.Value) = "" Then
                MsgBox("Sul registro iva " + RIvaX.Value + " " +
                     db.RicTabN("RegistriIva", "descrizione", "cod", RIvaX.Value) + vbCrLf + "bisogna inserire il conto iva per poter effettuare le registrazioni", MsgBoxStyle.Information)
                RIvaX.Value = ""
                RIvaX.Focus()
                Exit Sub
            End If

        End If
    End Sub

    Private Sub SettaRecordSourceNProtX()
        ' Skips the rebuild while the load flag is set, so lookups fired during start-up do not
        ' clear fields or query with an incomplete year and register.
        If NonFareTrovatoNelFormLoad = True Then
            Exit Sub
        End If

        ' All four fields are emptied first, because a protocol or registration found under the
        ' old year or register would not match the new filter.
        NprotEst.Value = ""
        NprotX.Value = ""
        ArticoloX.Value = ""
        LabelDescrArt.zText = ""
        NprotX.zTitolo = "Ricerca per N.protocollo del registro iva " + db.RicTabN("registriiva", "descrizione", "cod", RIvaX.Value)

        ' Both lookups search the same zarticoliiva rows, filtered by register and year through
        ' Ge.Cw. They differ only in their titles and in the field the user searches by.
        NprotX.zRecordSource = "select * from zarticoliiva where " & Ge.Cw("riva", "=", RIvaX.Value) & " and " & Ge.Cw("anno", "=", AnnoX.Value)
        ArticoloX.zTitolo = "Ricerca per N.registrazione del registro iva " + db.RicTabN("registriiva", "descrizione", "cod", RIvaX.Value)
        ArticoloX.zRecordSource = "select * from zarticoliiva where " & Ge.Cw("riva", "=", RIvaX.Value) & " and " & Ge.Cw("anno", "=", AnnoX.Value)

        ' Receives the register, the year and the three fields just emptied, plus the db
        ' connection.
        UltimaRegistrazione(RIvaX.Value, "", AnnoX.Value, "", ArticoloX.Value, NprotX.Value, NprotEst.Value, db)


    End Sub

    Private Sub NprotEst_zKeyUp1(ByVal sender As Object, ByVal e As System.EventArgs) Handles NprotEst.zKeyUp

        ' Each keystroke in the external protocol clears the registration, protocol and
        ' description before the helper looks the typed value up again. A partial entry therefore
        ' never leaves a stale match on screen.
        ArticoloX.Value = ""
        NprotX.Value = ""
        LabelDescrArt.zText = ""
        NprotEstzKeyUp1(RIvaX.Value, "", AnnoX.Value, NprotEst.Value, "", ArticoloX.Value, NprotX.Value, LabelDescrArt.zText, db)

    End Sub

    Private Sub NprotEst_zLeave(Valore As Object, ValorePrec As Object) Handles NprotEst.zLeave
        ' When no registration number is set on leaving the field, the external protocol is
        ' emptied, so it is not left standing without a registration.
        If ArticoloX.Value = 0 Then
            NprotEst.Value = ""
        End If
    End Sub

    Private Sub NprotX_zIDgriglia(ByVal ID As Long) Handles NprotX.zIDgriglia
        ' A row picked in the protocol grid passes its ID to the shared helper, together with the
        ' registration and both protocol fields.
        NprotXzIDgriglia(ID, ArticoloX.Value, NprotX.Value, NprotEst.Value, db)
    End Sub

    Private Sub ArticoloX_Trovato(ByVal ID As Long, ByVal Descr As String, ByVal CampoIngresso As String) Handles ArticoloX.Trovato
        ' The empty argument fills the same position that other forms use for a second code.
        ' TipoRiva comes from RIvaX_Trovato, so the register must be chosen before a registration
        ' can be opened.
        ArticoloXTrovato(ID, ArticoloX.Value, AnnoX.Value, "", RIvaX.Value, TipoRiva, NprotX.Value, NprotEst.Value, LabelDescrArt.zText, db)

    End Sub


End Class
