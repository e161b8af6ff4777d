' Lets the user enter, check and save the program's license keys: a tax code plus one key per
' edition or module. On load, each key is read through `GeneralCls` and its expiry is shown next
' to it. Leaving a key field refreshes that expiry label. Confirm checks the tax code, the server
' key, that at most one edition key is filled, and then either the regular keys or the educational
' key. Keys are written through `LicenzaScrive`, and only then are the tax code and, for the
' educational case, the key saved with `SaveSetting` under "TalreDor"/"Licenze".
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports GeneralCls.GeneralCls

Public Class FrmLicenze
    ''' <summary>
    ''' Set from `Utility.Util.DirTxtLegge` when the form is constructed.
    ''' </summary>
    Dim DirArchivi As String = Utility.Util.DirTxtLegge
    ''' <summary>
    ''' Shared helper that every license read, check, write, expiry lookup and delete in this form
    ''' goes through.
    ''' </summary>
    Dim Ge As New GeneralCls
    Dim Ta As New DataTable

    ''' <summary>
    ''' Fills every key field from stored licenses and sets each expiry label. Also shows the value
    ''' produced by `GeneraSnHd`.
    ''' </summary>
    Private Sub FrmLicenze_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim DtScad As Date

        TxTLicStandard.Text = ""
        TxTLicCPS.Text = ""
        TxTLicPDF.Text = ""
        ScadLicDidattico.Text = ""


        ' Settings are kept with GetSetting/SaveSetting under application "TalreDor", section
        ' "Licenze". The tax code comes back empty on first run.
        TxTPI.Text = GetSetting("TalreDor", "Licenze", "PartitaIva")


        ' Shown read-only in a label; nothing else in this form reads it back.
        LblSnHd.Text = Ge.GeneraSnHd()

        ' Each regular key is read with `True` as the second argument, and its label is set by
        ' `VisualizzaDtScad`, which shows "in prova" when the key has no expiry date.
        TxTLicStandard.Text = Ge.LicenzaLeggeTipo(TipiLic.Standard, True)
        VisualizzaDtScad(Label4, TxTLicStandard.Text, ScadLicStandard)

        TxTLicSilver.Text = Ge.LicenzaLeggeTipo(TipiLic.Silver, True)
        VisualizzaDtScad(Nothing, TxTLicSilver.Text, ScadLicSilver)

        TxTLicGold.Text = Ge.LicenzaLeggeTipo(TipiLic.Gold, True)
        VisualizzaDtScad(Nothing, TxTLicGold.Text, ScadLicGold)

        TxTLicFull.Text = Ge.LicenzaLeggeTipo(TipiLic.Full, True)
        VisualizzaDtScad(Nothing, TxTLicFull.Text, ScadLicFull)

        TxTLicCPS.Text = Ge.LicenzaLeggeTipo(TipiLic.COMPENSI, True)
        VisualizzaDtScad(Label5, TxTLicCPS.Text, ScadLicCPS)

        TxTLicPDF.Text = Ge.LicenzaLeggeTipo(TipiLic.PDF, True)
        VisualizzaDtScad(Label7, TxTLicPDF.Text, ScadLicPDF)

        TxtLicCentriDiCosto.Text = Ge.LicenzaLeggeTipo(TipiLic.CentriDiCosto, True)
        VisualizzaDtScad(Label21, TxtLicCentriDiCosto.Text, ScadLicCentridiCosto)

        TxTLicWinRiba.Text = Ge.LicenzaLeggeTipo(TipiLic.WinRiba, True)
        VisualizzaDtScad(Label19, TxTLicWinRiba.Text, ScadLicWinRiba)

        TxTLicLiqIva.Text = Ge.LicenzaLeggeTipo(TipiLic.LIQIVA, True)
        VisualizzaDtScad(Label7, TxTLicLiqIva.Text, ScadLicLiqIva)

        TxTLicComunicazioniAE.Text = Ge.LicenzaLeggeTipo(TipiLic.ComunicazioniAE, True)
        VisualizzaDtScad(Label7, TxTLicComunicazioniAE.Text, ScadLicComunicazioniAE)

        TxTLicArcDoc.Text = Ge.LicenzaLeggeTipo(TipiLic.ARCDOC, True)
        VisualizzaDtScad(Label11, TxTLicArcDoc.Text, ScadLicArcDoc)

        TxTLicAgenti.Text = Ge.LicenzaLeggeTipo(TipiLic.AGENTI, True)
        VisualizzaDtScad(Label17, TxTLicAgenti.Text, ScadLicAgenti)

        TxTLicCespiti.Text = Ge.LicenzaLeggeTipo(TipiLic.CESPITI, True)
        VisualizzaDtScad(Label12, TxTLicCespiti.Text, ScadLicCespiti)

        TxTLicFattureXML.Text = Ge.LicenzaLeggeTipo(TipiLic.FattureXML, True)
        VisualizzaDtScad(Label18, TxTLicFattureXML.Text, ScadLicFattureXML)

        TxtLicRicon.Text = Ge.LicenzaLeggeTipo(TipiLic.Ricon, True)
        VisualizzaDtScad(Label22, TxtLicRicon.Text, ScadLicRicon)

        ' The educational key is the only one read with `False`. Its label is set inline rather
        ' than through `VisualizzaDtScad`, so a key without an expiry date leaves the label blank
        ' (cleared above) instead of showing "in prova".
        TxTLicDidattico.Text = Ge.LicenzaLeggeTipo(TipiLic.DIDATTICO, False)

        DtScad = Ge.LicenzaScad(TxTLicDidattico.Text).Date
        ' The date #1/1/1980# is what `LicenzaScad` yields when this form treats a key as having
        ' no expiry date. Every expiry label in the form compares against it.
        If DtScad <> #1/1/1980# Then
            ScadLicDidattico.Text = "Scade " & DtScad
        End If
        ' For this one hard-coded key the expiry text is blanked even if `LicenzaScad` returned a
        ' real date. The `LostFocus` handler below repeats the same test.
        If TxTLicDidattico.Text = "207509DD00101305199999" Then
            ScadLicDidattico.Text = ""
        End If

        ' Like the educational key, the server label goes blank rather than "in prova" when there
        ' is no expiry date.
        TxTLicServer.Text = Ge.LicenzaLeggeTipo(TipiLic.SERVER, True)
        DtScad = Ge.LicenzaScad(TxTLicServer.Text).Date
        If DtScad <> #1/1/1980# Then
            ScadLicServer.Text = "Scade " & DtScad
        Else
            ScadLicServer.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Runs the checks in order and leaves on the first failure with a message. On a failure
    ''' neither the tax code nor the educational setting is saved and the form stays open. The
    ''' messages returned by `LicenzaScrive` are joined into `sScr` and shown in one box.
    ''' </summary>
    Private Sub Conferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Conferma.Click
        Dim sScr As String = ""
        Dim NrLic As Integer = 0

        ' A 16-character entry is checked as a codice fiscale; any other length as a partita IVA.
        ' The -1 and `True` arguments are passed unchanged to both checks.
        If Len(TxTPI.Text) = 16 Then
            If Not Ge.CheckCodiceFiscale(TxTPI.Text, -1, "CODICE FISCALE", True) Then Exit Sub
        Else
            If Not Ge.CheckPartitaIva(TxTPI.Text, -1, "PARTITA IVA", True) Then Exit Sub
        End If

        ' An empty server field skips validation. `LicenzaScrive` is still called with the empty
        ' text.
        If TxTLicServer.Text <> "" Then
            If Not Ge.LicenzaValida(TxTLicServer.Text, TipiLic.SERVER) Then
                MsgBox("Licenza SERVER non valida")
                Exit Sub
            End If
        End If
        ' The server key is written before the edition and module checks. Any effect of this call
        ' therefore stays in place even if a later check exits.
        sScr = sScr & Ge.LicenzaScrive(TxTLicServer.Text, TipiLic.SERVER)

        ' Counts how many of the four edition fields are filled. For example, Standard and Gold
        ' both filled gives `NrLic` = 2, which is rejected. One or none passes.
        If TxTLicStandard.Text <> "" Then NrLic = NrLic + 1
        If TxTLicSilver.Text <> "" Then NrLic = NrLic + 1
        If TxTLicGold.Text <> "" Then NrLic = NrLic + 1
        If TxTLicFull.Text <> "" Then NrLic = NrLic + 1
        If NrLic > 1 Then
            MsgBox("Inserire solamente una licenza Standard oppure Silver oppure Gold oppure Full", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Inserimento licenze TalreDor")
            Exit Sub
        End If

        ' An empty educational field selects the regular path. Any text in it selects the
        ' educational path, and the regular keys are then neither validated nor written.
        If TxTLicDidattico.Text = "" Then
            ' `And` is not short-circuiting, so `LicenzaValida` is also called for an empty field.
            ' The empty-text test still decides the outcome. The same holds for every check in
            ' this block.
            If TxTLicStandard.Text <> "" And Not Ge.LicenzaValida(TxTLicStandard.Text, TipiLic.Standard) Then
                MsgBox("Licenza Standard non valida", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Inserimento licenze TalreDor")
                Exit Sub
            End If

            If TxTLicSilver.Text <> "" And Not Ge.LicenzaValida(TxTLicSilver.Text, TipiLic.Silver) Then
                MsgBox("Licenza Silver non valida", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Inserimento licenze TalreDor")
                Exit Sub
            End If

            If TxTLicGold.Text <> "" And Not Ge.LicenzaValida(TxTLicGold.Text, TipiLic.Gold) Then
                MsgBox("Licenza Gold non valida", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Inserimento licenze TalreDor")
                Exit Sub
            End If

            If TxTLicFull.Text <> "" And Not Ge.LicenzaValida(TxTLicFull.Text, TipiLic.Full) Then
                MsgBox("Licenza Full non valida", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Inserimento licenze TalreDor")
                Exit Sub
            End If


            If TxTLicCPS.Text <> "" And Not Ge.LicenzaValida(TxTLicCPS.Text, TipiLic.COMPENSI) Then
                MsgBox("Licenza COMPENSI non valida", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Inserimento licenze TalreDor")
                Exit Sub
            End If


            If TxTLicPDF.Text <> "" And Not Ge.LicenzaValida(TxTLicPDF.Text, TipiLic.PDF) Then
                MsgBox("Licenza PDF non valida", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Inserimento licenze TalreDor")
                Exit Sub
            End If

            If TxtLicCentriDiCosto.Text <> "" And Not Ge.LicenzaValida(TxtLicCentriDiCosto.Text, TipiLic.CentriDiCosto) Then
                MsgBox("Licenza Centri di Costo non valida", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Inserimento licenze TalreDor")
                Exit Sub
            End If
            If TxTLicLiqIva.Text <> "" And Not Ge.LicenzaValida(TxTLicLiqIva.Text, TipiLic.LIQIVA) Then
                MsgBox("Licenza Comunicaz.Liqidazioni Iva non valida", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Inserimento licenze TalreDor")
                Exit Sub
            End If

            If TxTLicWinRiba.Text <> "" And Not Ge.LicenzaValida(TxTLicWinRiba.Text, TipiLic.WinRiba) Then
                MsgBox("Licenza Win Riba non valida", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Inserimento licenze TalreDor")
                Exit Sub
            End If

            If TxTLicComunicazioniAE.Text <> "" And Not Ge.LicenzaValida(TxTLicComunicazioniAE.Text, TipiLic.ComunicazioniAE) Then
                MsgBox("Licenza Comunicaz.Liqidazioni Iva non valida", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Inserimento licenze TalreDor")
                Exit Sub
            End If

            If TxTLicArcDoc.Text <> "" And Not Ge.LicenzaValida(TxTLicArcDoc.Text, TipiLic.ARCDOC) Then
                MsgBox("Licenza ArcDoc non valida", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Inserimento licenze TalreDor")
                Exit Sub
            End If
            If TxTLicAgenti.Text <> "" And Not Ge.LicenzaValida(TxTLicAgenti.Text, TipiLic.AGENTI) Then
                MsgBox("Licenza Agenti non valida", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Inserimento licenze TalreDor")
                Exit Sub
            End If

            If TxTLicCespiti.Text <> "" And Not Ge.LicenzaValida(TxTLicCespiti.Text, TipiLic.CESPITI) Then
                MsgBox("Licenza Cespiti non valida", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Inserimento licenze TalreDor")

                Exit Sub
            End If
            If TxTLicFattureXML.Text <> "" And Not Ge.LicenzaValida(TxTLicFattureXML.Text, TipiLic.FattureXML) Then
                MsgBox("Licenza FattureXML non valida", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Inserimento licenze TalreDor")
                Exit Sub
            End If
            If TxtLicRicon.Text <> "" And Not Ge.LicenzaValida(TxtLicRicon.Text, TipiLic.Ricon) Then
                MsgBox("Licenza Riconciliazione bancaria non valida", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Inserimento licenze TalreDor")
                Exit Sub
            End If
            ' Reached only when every filled key has passed validation, so no edition or module
            ' key is written while another one is invalid. Each call receives its field's text,
            ' empty or not.
            sScr = sScr & Ge.LicenzaScrive(TxTLicStandard.Text, TipiLic.Standard)
            sScr = sScr & Ge.LicenzaScrive(TxTLicSilver.Text, TipiLic.Silver)
            sScr = sScr & Ge.LicenzaScrive(TxTLicGold.Text, TipiLic.Gold)
            sScr = sScr & Ge.LicenzaScrive(TxTLicFull.Text, TipiLic.Full)

            sScr = sScr & Ge.LicenzaScrive(TxTLicCPS.Text, TipiLic.COMPENSI)

            sScr = sScr & Ge.LicenzaScrive(TxTLicPDF.Text, TipiLic.PDF)
            sScr = sScr & Ge.LicenzaScrive(TxtLicCentriDiCosto.Text, TipiLic.CentriDiCosto)
            sScr = sScr & Ge.LicenzaScrive(TxTLicWinRiba.Text, TipiLic.WinRiba)
            sScr = sScr & Ge.LicenzaScrive(TxTLicLiqIva.Text, TipiLic.LIQIVA)
            sScr = sScr & Ge.LicenzaScrive(TxTLicComunicazioniAE.Text, TipiLic.ComunicazioniAE)
            sScr = sScr & Ge.LicenzaScrive(TxTLicArcDoc.Text, TipiLic.ARCDOC)
            sScr = sScr & Ge.LicenzaScrive(TxTLicAgenti.Text, TipiLic.AGENTI)
            sScr = sScr & Ge.LicenzaScrive(TxTLicCespiti.Text, TipiLic.CESPITI)
            sScr = sScr & Ge.LicenzaScrive(TxTLicFattureXML.Text, TipiLic.FattureXML)
            sScr = sScr & Ge.LicenzaScrive(TxtLicRicon.Text, TipiLic.Ricon)
            ' Shows the combined result text only if at least one call returned something.
            If sScr <> "" Then
                MsgBox(sScr, MsgBoxStyle.Information, "Inserimento licenze TalreDor")
            End If
            ' Clears the stored educational key, because the regular path has just been chosen.
            SaveSetting("TalreDor", "Licenze", "LicenzaDidattica", "")
        Else
            ' Rejects the educational key when any of these nine fields is filled. The LIQIVA,
            ' ComunicazioniAE, ArcDoc, Agenti, Cespiti and FattureXML fields are not part of this
            ' test. They are also not written on this path.
            If TxTLicStandard.Text <> "" Or
            TxTLicSilver.Text <> "" Or
            TxTLicGold.Text <> "" Or
            TxTLicFull.Text <> "" Or
            TxTLicWinRiba.Text <> "" Or
            TxTLicCPS.Text <> "" Or
            TxTLicPDF.Text <> "" Or
            TxtLicCentriDiCosto.Text <> "" Or
            TxtLicRicon.Text <> "" Then
                MsgBox("Se si inserisce una licenza didattica non si devono inserire altre licenze", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Inserimento licenze TalreDor")
                Exit Sub
            End If

            ' Only a key accepted by `LicenzaValida` as `DIDATTICO` is stored in the
            ' "LicenzaDidattica" setting. A rejected key exits before the tax code is saved.
            If Ge.LicenzaValida(TxTLicDidattico.Text, TipiLic.DIDATTICO) Then
                SaveSetting("TalreDor", "Licenze", "LicenzaDidattica", TxTLicDidattico.Text)
                MsgBox("Licenza didattica inserita correttamente", MsgBoxStyle.Information, "Inserimento licenze TalreDor")
            Else
                MsgBox("Licenza didattica errata", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Inserimento licenze TalreDor")
                Exit Sub
            End If
        End If

        ' Reached only after every check on the chosen path has passed. The tax code is stored and
        ' the form closes, so a failed confirmation keeps the previous tax code.
        SaveSetting("TalreDor", "Licenze", "PartitaIva", TxTPI.Text)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Writes "Scade " followed by the date part of the key's expiry into `ScadLic`, or "in prova"
    ''' when `LicenzaScad` returns #1/1/1980#. Only `TxTLic` and `ScadLic` affect the result.
    ''' </summary>
    Public Sub VisualizzaDtScad(ByVal LblLic As Label, ByVal TxTLic As String, ByVal ScadLic As Label)
        Dim DtScad As Date

        ' `.Date` drops any time part, so the comparison and the displayed text use the day only.
        DtScad = Ge.LicenzaScad(TxTLic).Date
        If DtScad <> #1/1/1980# Then
            ScadLic.Text = "Scade " & DtScad
        Else
            ScadLic.Text = "in prova"
        End If
    End Sub

    ''' <summary>
    ''' Closes without saving anything. Keys, tax code and the educational setting keep their stored
    ''' values unless a delete button was used first.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each `LostFocus` handler refreshes one expiry label from the field's current text, so a key
    ''' that was just typed shows its expiry before Confirm is pressed.
    ''' </summary>
    Private Sub TxTLicStandard_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxTLicStandard.LostFocus
        VisualizzaDtScad(Label4, TxTLicStandard.Text, ScadLicStandard)
    End Sub

    ''' <summary>
    ''' Uses `VisualizzaDtScad`, so a server key without an expiry shows "in prova" here, whereas on
    ''' load the same key leaves the label blank.
    ''' </summary>
    Private Sub TxTLicServer_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxTLicServer.LostFocus
        VisualizzaDtScad(Nothing, TxTLicServer.Text, ScadLicServer)
    End Sub

    ''' <summary>
    ''' After a Yes, the stored server license is removed through `LicenzaElimina` using the field's
    ''' current text, and the field is emptied. The expiry label is left as it was.
    ''' </summary>
    Private Sub EliminaLicServer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EliminaLicServer.Click
        If MsgBox("Vuoi eliminare la licenza Server", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            Ge.LicenzaElimina(TxTLicServer.Text)
            TxTLicServer.Text = ""
        End If
    End Sub

    Private Sub TxTLicCPS_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        VisualizzaDtScad(Label5, TxTLicCPS.Text, ScadLicCPS)
    End Sub

    Private Sub TxTLicPDF_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        VisualizzaDtScad(Label7, TxTLicPDF.Text, ScadLicPDF)
    End Sub

    ''' <summary>
    ''' Mirrors the load logic. A key without an expiry shows "in prova", but the hard-coded key
    ''' always ends with a blank label.
    ''' </summary>
    Private Sub TxTLicDidattico_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        VisualizzaDtScad(Label10, TxTLicDidattico.Text, ScadLicDidattico)
        If TxTLicDidattico.Text = "207509DD00101305199999" Then
            ScadLicDidattico.Text = ""
        End If
    End Sub

    Private Sub TxTLicArcDoc_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        VisualizzaDtScad(Label11, TxTLicArcDoc.Text, ScadLicArcDoc)
    End Sub
    Private Sub TxtLicCentriDiCosto_LostFocus(sender As Object, e As EventArgs) Handles TxtLicCentriDiCosto.LostFocus
        VisualizzaDtScad(Label21, TxtLicCentriDiCosto.Text, ScadLicCentridiCosto)
    End Sub


    ''' <summary>
    ''' Refreshes the reconciliation label; the `Label21` argument has no effect on the result.
    ''' </summary>
    Private Sub TxtLicRicon_LostFocus(sender As Object, e As EventArgs) Handles TxtLicRicon.LostFocus
        VisualizzaDtScad(Label21, TxtLicRicon.Text, ScadLicRicon)
    End Sub

    Private Sub TxTLicSilver_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxTLicSilver.LostFocus

        VisualizzaDtScad(Nothing, TxTLicSilver.Text, ScadLicSilver)
    End Sub

    Private Sub TxTLicGold_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxTLicGold.LostFocus

        VisualizzaDtScad(Nothing, TxTLicGold.Text, ScadLicGold)
    End Sub

    Private Sub TxTLicFull_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxTLicFull.LostFocus

        VisualizzaDtScad(Nothing, TxTLicFull.Text, ScadLicFull)

    End Sub

    ''' <summary>
    ''' Refreshes the IVA settlement label from the field's current text.
    ''' </summary>
    Private Sub TxTLicLiqIva_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxTLicLiqIva.LostFocus
        VisualizzaDtScad(Label7, TxTLicLiqIva.Text, ScadLicLiqIva)
    End Sub

    Private Sub TxTLicComunicazioniAE_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxTLicComunicazioniAE.LostFocus
        VisualizzaDtScad(Label7, TxTLicComunicazioniAE.Text, ScadLicComunicazioniAE)
    End Sub

    Private Sub TxTLicCespiti_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxTLicCespiti.LostFocus
        VisualizzaDtScad(Label12, TxTLicCespiti.Text, ScadLicCespiti)
    End Sub

    ''' <summary>
    ''' Refreshes the agents label; `ScadLicAgenti` is the label actually updated.
    ''' </summary>
    Private Sub TxTLicAgenti_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxTLicAgenti.LostFocus
        VisualizzaDtScad(Label12, TxTLicAgenti.Text, ScadLicAgenti)
    End Sub

    Private Sub TxTLicFattureXML_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxTLicFattureXML.LostFocus
        VisualizzaDtScad(Label12, TxTLicFattureXML.Text, ScadLicFattureXML)
    End Sub

    Private Sub TxTLicWinRiba_TextChanged(sender As Object, e As EventArgs) Handles TxTLicWinRiba.TextChanged

    End Sub

    ''' <summary>
    ''' Refreshes the WinRiba label whenever the field loses focus.
    ''' </summary>
    Private Sub TxTLicWinRiba_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxTLicWinRiba.LostFocus
        VisualizzaDtScad(Label19, TxTLicWinRiba.Text, ScadLicWinRiba)
    End Sub

    Private Sub Panel2_Paint(sender As Object, e As PaintEventArgs) Handles Panel2.Paint

    End Sub



    ''' <summary>
    ''' After a Yes, this only clears the stored "LicenzaDidattica" setting and the expiry label.
    ''' The text stays in the educational field, so pressing Confirm afterwards would validate and
    ''' store it again.
    ''' </summary>
    Private Sub EliminaLicDidattico_Click(sender As Object, e As EventArgs) Handles EliminaLicDidattico.Click

        If MsgBox("Vuoi eliminare la licenza didattiva", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            SaveSetting("TalreDor", "Licenze", "LicenzaDidattica", "")

            ScadLicDidattico.Text = ""
        End If
    End Sub

    Private Sub Label11_Click(sender As Object, e As EventArgs) Handles Label11.Click

    End Sub
End Class
