' Configures the invoice form for the selected VAT register and wires the lookup fields that find
' existing registrations by protocol or registration number. SettaggiInBaseAlRegistroIva reads the
' register type into the form field TipoRiva, shows or hides panels and tabs for that type, and
' returns False for types that cannot be posted to. SettaRecordSourceNProtX then builds the search
' queries for the protocol fields and preselects the last registration. The lookup event handlers
' pass the current values to FunzioniComuni, and ArticoloX_Trovato also passes TipoRiva, so it
' relies on the register settings having run first.
Imports MdbSQL
Imports BrariZa

Partial Public Class RegFatture
    Inherits System.Windows.Forms.Form

#Region "settaggi iniziali"
    Private Function SettaggiInBaseAlRegistroIva() As Boolean
        ' Defaults to True. Each rejecting branch sets False and exits at once, so the VAT-account
        ' check, the panel settings and the decimal setup below run only for accepted register
        ' types.
        SettaggiInBaseAlRegistroIva = True

        ' TipoRiva is a form-level field, kept for later handlers such as ArticoloX_Trovato.
        TipoRiva = db.RicTabN("registriIva", "tipo", New Object() {"cod", RIvaX.Value})

        ' All four tabs are reset to their labels and enabled before the Select. Each type then
        ' only switches off what it does not use, and a tab disabled for a previously chosen
        ' register does not stay disabled.
        TabDati1.zText = "dati intestazione"
        TabDati1.zEnabled = True
        TabDati4.zText = "imponibile, Iva e contropartite"
        TabDati4.zEnabled = True
        TabDati6.zText = "reverse charge"
        TabDati6.zEnabled = True
        TabDati7.zText = "pagamento e scadenze"
        TabDati7.zEnabled = True

        ' Types 01 and 03 show taxable amount and withholding checks, and 03 adds the indirect VAT
        ' panel. Types 02, 07 and 09 hide the withholding checks and ep, and 07 also locks both
        ' VAT code fields.
        Select Case TipoRiva
            Case "01"
                PanelTotLordo.Visible = True
                PanelImponibileIva.Visible = True
                PanelIvaInd.Visible = False
                CheckRit.Visible = True
                CheckRitCorpo.Visible = True
                CodIva.Enabled = True
                CodIvaCorpo.Enabled = True
                ep.Visible = True

                TabDati6.zText = ""
                TabDati6.zEnabled = False

            Case "02"
                PanelTotLordo.Visible = True
                PanelImponibileIva.Visible = False
                PanelIvaInd.Visible = False
                CheckRit.Visible = False
                CheckRitCorpo.Visible = False
                CodIva.Enabled = True
                CodIvaCorpo.Enabled = True
                ep.Visible = False

                TabDati6.zText = ""
                TabDati6.zEnabled = False

                TabDati7.zText = ""
                TabDati7.zEnabled = False
            Case "07"
                PanelTotLordo.Visible = True
                PanelImponibileIva.Visible = False
                PanelIvaInd.Visible = False
                CheckRit.Visible = False
                CheckRitCorpo.Visible = False
                CodIva.Enabled = False
                CodIvaCorpo.Enabled = False
                ep.Visible = False

                TabDati6.zText = ""
                TabDati6.zEnabled = False

                TabDati7.zText = ""
                TabDati7.zEnabled = False
            Case "03"
                PanelTotLordo.Visible = True
                PanelImponibileIva.Visible = True
                PanelIvaInd.Visible = True
                CheckRit.Visible = True
                CheckRitCorpo.Visible = True
                CodIva.Enabled = True
                CodIvaCorpo.Enabled = True
                ep.Visible = True

                TabDati6.zText = ""
                TabDati6.zEnabled = False
            Case "04"
                ' Types 04, 05, 08 and 08A are refused with a message, and the caller receives
                ' False.
                MsgBox("Registro iva di tipo 04 non consentito", MsgBoxStyle.Information)
                SettaggiInBaseAlRegistroIva = False
                Exit Function
            Case "05"
                MsgBox("Registro iva di tipo 05 non consentito", MsgBoxStyle.Information)
                SettaggiInBaseAlRegistroIva = False
                Exit Function
            Case "08", "08A"
                MsgBox("non si può registrare su un registro di tipo " & TipoRiva & "!" & vbCrLf & " viene aggiornato automaticamente inserendo la data pagamento sulle fatture In sospensione iva", MsgBoxStyle.Information)
                SettaggiInBaseAlRegistroIva = False
                Exit Function
            Case "09"
                PanelTotLordo.Visible = True
                PanelImponibileIva.Visible = True
                PanelIvaInd.Visible = False
                CheckRit.Visible = False
                CheckRitCorpo.Visible = False
                CodIva.Enabled = True
                CodIvaCorpo.Enabled = True
                ep.Visible = False

                TabDati6.zText = ""
                TabDati6.zEnabled = False

                TabDati7.zText = ""
                TabDati7.zEnabled = False
            ' An empty type means the register is excluded. It passes the Select untouched and is
            ' handled by the Else branch further down.
            Case "" 'se il registro iva è escluso

            Case Else
                ' Any type not listed, for example "06", is refused as unexpected.
                MsgBox("tipo registro iva " & TipoRiva & " non previsto", MsgBoxStyle.Information)
                SettaggiInBaseAlRegistroIva = False
                Exit Function
        End Select

        ' Applies only when a register is chosen. A register whose contoIva is empty blocks
        ' posting even when its type was accepted above.
        If RIvaX.Value <> "" AndAlso db.RicTabN("registriIva", "contoIva", New Object() {"cod", RIvaX.Value}) = "" Then
            MsgBox("Sul registro iva " + RIvaX.Value + " " + db.RicTabN("RegistriIva", "descrizione", New Object() {"cod", RIvaX.Value}) + vbCrLf + "bisogna inserire il conto iva per poter effettuare le registrazioni", MsgBoxStyle.Information)
            SettaggiInBaseAlRegistroIva = False
            Exit Function
        End If

        'Setta la disponibilità dell'imponibile e del codice iva:
        If TipoRiva <> "" Then 'Se il registro iva è gestito:
            PanelDatiContabili.Enabled = True
            TabDati7.zEnabled = True
            TabDati7.zText = "pagamento e scadenze"
            Fatturo.Visible = False
            TuttoSaldato.Visible = False
        Else 'Se il registro iva è escluso:
            PanelDatiContabili.Enabled = False
            TabDati6.zText = ""
            TabDati6.zEnabled = False
            TabDati7.zEnabled = False
            TabDati7.zText = ""
            Fatturo.Visible = True
            TuttoSaldato.Visible = True
        End If

        ' The XML data panel is enabled only for typology c-FF or c-FA, and only when NoFatXml is
        ' False.
        If TipoLogiaDoc = "c-FF" Or TipoLogiaDoc = "c-FA" Then
            If Not NoFatXml Then
                PanelDatiXml.Enabled = True
            Else
                PanelDatiXml.Enabled = False
            End If
        Else
            PanelDatiXml.Enabled = False
        End If

        ' Quantity and price inputs, and the matching grid columns for quantity, delivered
        ' quantity and price, get the decimals from DecQ and DecP. The Umx fields accept whole
        ' numbers only.
        QuantitaCorpo.zMaxDecimali = DecQ
        PrezzoCorpo.zMaxDecimali = DecP
        GrigliaRigheCorpo.zColonne.Add(New GrigliaX.Colonne("QUANTITA", DecQ))
        GrigliaRigheCorpo.zColonne.Add(New GrigliaX.Colonne("Q.Cons.", DecQ))
        GrigliaRigheCorpo.zColonne.Add(New GrigliaX.Colonne("PREZZO", DecP))
        QuantitaUmx.zMaxDecimali = 0
        ConvUmx.zMaxDecimali = 0
        VarieUmx.zMaxDecimali = 0
        Giacenza.zMaxDecimali = DecQ
        GiacenzaReale.zMaxDecimali = DecQ

        Return SettaggiInBaseAlRegistroIva
    End Function

    ''' <summary>
    ''' Clears the current selection and rebuilds the query behind the protocol lookup.
    ''' </summary>
    Private Sub SettaRecordSourceNProtX()
        ' Skipped while the form is loading, so these fields are not reset during load.
        If NonFareTrovatoNelFormLoad Then Exit Sub
        NprotEst.Value = ""
        NprotX.Value = ""
        ArticoloX.Value = ""
        LabelDescrArt.zText = ""

        Dim RecSource As String = ""

        ' With no register, the table depends on the document typology: "c-DDT" searches zDDT,
        ' "f-MOV" searches zMOV, orders and offers search zOrdini, and anything else searches
        ' zFatture. Each query is filtered by tipodoc and anno.
        If RIvaX.Value = "" Then
            NprotX.zTitolo = "Ricerca per N.protocollo del tipo documento " + TipoDocX.Value + " " + UCase(db.RicTabN("tipifatture", "descrizione", New Object() {"cod", TipoDocX.Value}))
            Select Case TipoLogiaDoc
                Case "c-ORD", "f-ORD", "c-OFF", "f-OFF"
                    RecSource = "Select * from zOrdini where " & Ge.Cw("tipodoc", "=", TipoDocX.Value) & " And " & Ge.Cw("anno", "=", AnnoX.Value)
                Case "c-DDT", "f-DDT"
                    RecSource = "Select * from zDDT where " & Ge.Cw("tipodoc", "=", TipoDocX.Value) & " And " & Ge.Cw("anno", "=", AnnoX.Value)
                Case "f-MOV"
                    RecSource = "Select * from zMOV where " & Ge.Cw("tipodoc", "=", TipoDocX.Value) & " And " & Ge.Cw("anno", "=", AnnoX.Value)
                Case Else
                    RecSource = "Select * from zFatture where " & Ge.Cw("tipodoc", "=", TipoDocX.Value) & " And " & Ge.Cw("anno", "=", AnnoX.Value)
            End Select
        Else
            NprotX.zTitolo = "Ricerca per N.protocollo del registro iva " + RIvaX.Value + " " + UCase(db.RicTabN("registriiva", "descrizione", New Object() {"cod", RIvaX.Value}))
            ' With a register chosen, the search is by register and year in zFatture, regardless
            ' of the document type.
            RecSource = "Select * from zFatture where " & Ge.Cw("RIVA", "=", RIvaX.Value) & " And " & Ge.Cw("anno", "=", AnnoX.Value)
        End If

        NprotX.zRecordSource = RecSource
        ' The registration-number lookup always queries zFatture by type and year, even for order
        ' or DDT typologies.
        ArticoloX.zTitolo = "Ricerca per N.registrazione del tipo documento " + UCase(db.RicTabN("tipifatture", "descrizione", New Object() {"cod", TipoDocX.Value}))
        ArticoloX.zRecordSource = "Select * from zFatture where " & Ge.Cw("tipodoc", "=", TipoDocX.Value) & " And " & Ge.Cw("anno", "=", AnnoX.Value)

        'Seleziona l'ultima registrazione inserita:
        FunzioniComuni.UltimaRegistrazione(RIvaX.Value, TipoDocX.Value, AnnoX.Value, "", ArticoloX.Value, NprotX.Value, NprotEst.Value, db)

        ' The from/to range fields copy title and source only after NprotX is final, so all three
        ' search the same set.
        DaNprot.Value = ""
        DaNprot.zTitolo = NprotX.zTitolo
        DaNprot.zRecordSource = NprotX.zRecordSource
        AaNprot.Value = ""
        AaNprot.zTitolo = NprotX.zTitolo
        AaNprot.zRecordSource = NprotX.zRecordSource
    End Sub

    ''' <summary>
    ''' Sets the range fields from the document type and year alone, ignoring the register.
    ''' </summary>
    Private Sub SettaRecordSourceDaAaNProtXXXX()
        If NonFareTrovatoNelFormLoad Then Exit Sub
        DaNprot.Value = ""
        DaNprot.zTitolo = "Ricerca per N.protocollo del tipo documento " + UCase(db.RicTabN("tipifatture", "descrizione", New Object() {"cod", TipoDocX.Value}))
        DaNprot.zRecordSource = "Select * from zFatture where " & Ge.Cw("tipodoc", "=", TipoDocX.Value) & " And " & Ge.Cw("anno", "=", AnnoX.Value)

        AaNprot.Value = ""
        AaNprot.zTitolo = "Ricerca per N.protocollo del tipo documento " + UCase(db.RicTabN("tipifatture", "descrizione", New Object() {"cod", TipoDocX.Value}))
        AaNprot.zRecordSource = "Select * from zFatture where " & Ge.Cw("tipodoc", "=", TipoDocX.Value) & " And " & Ge.Cw("anno", "=", AnnoX.Value)
    End Sub

#End Region

#Region "eventi ritornati da altre classi"
    ''' <summary>
    ''' Needs a document type. It clears the previous match before the external protocol is
    ''' resolved.
    ''' </summary>
    Friend Sub NprotEst_zKeyUp1(sender As Object, e As EventArgs) Handles NprotEst.zKeyUp
        If TipoDocX.Value = "" Then
            MsgBlu(TipoDocX, "selezionare un tipo documento", Me, 0, 0)
            Exit Sub
        End If
        ArticoloX.Value = ""
        NprotX.Value = ""
        LabelDescrArt.zText = ""

        ' With a register, an empty document type is passed, so the match is by register and year.
        ' Without a register, the match is by document type and year.
        If RIvaX.Value <> "" Then
            FunzioniComuni.NprotEstzKeyUp1(RIvaX.Value, "", AnnoX.Value, NprotEst.Value, "", ArticoloX.Value, NprotX.Value, LabelDescrArt.zText, db)
        Else
            FunzioniComuni.NprotEstzKeyUp1(RIvaX.Value, TipoDocX.Value, AnnoX.Value, NprotEst.Value, "", ArticoloX.Value, NprotX.Value, LabelDescrArt.zText, db)
        End If
    End Sub

    Private Sub NprotEst_zLeave(Valore As Object, ValorePrec As Object) Handles NprotEst.zLeave
        ' If no registration was found (ArticoloX is 0), the typed external protocol is cleared on
        ' leaving the field.
        If ArticoloX.Value = 0 Then NprotEst.Value = ""
    End Sub

    ''' <summary>
    ''' A row picked from the protocol grid is resolved by its ID, which fills the registration,
    ''' protocol and external protocol.
    ''' </summary>
    Private Sub NprotX_zIDgriglia(ID As Long) Handles NprotX.zIDgriglia
        FunzioniComuni.NprotXzIDgriglia(ID, ArticoloX.Value, NprotX.Value, NprotEst.Value, db)
    End Sub

    ''' <summary>
    ''' Changing the year or the document type of the copy section clears the chosen protocol. Both
    ''' lookups are then rebuilt on the new type and year pair.
    ''' </summary>
    Private Sub AnnoDupl_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles AnnoDupl.Trovato
        NprotDupl.Value = ""
        NprotDupl.zRecordSource = "Select * from zFatture where " & Ge.Cw("tipodoc", "=", TipoDocDupl.Value) & " And " & Ge.Cw("anno", "=", AnnoDupl.Value)
        ArticoloDupl.zRecordSource = "Select * from zFatture where " & Ge.Cw("tipodoc", "=", TipoDocDupl.Value) & " And " & Ge.Cw("anno", "=", AnnoDupl.Value)
    End Sub

    Private Sub TipoDocDupl_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles TipoDocDupl.Trovato
        NprotDupl.Value = ""
        NprotDupl.zRecordSource = "Select * from zFatture where " & Ge.Cw("tipodoc", "=", TipoDocDupl.Value) & " And " & Ge.Cw("anno", "=", AnnoDupl.Value)
        ArticoloDupl.zRecordSource = "Select * from zFatture where " & Ge.Cw("tipodoc", "=", TipoDocDupl.Value) & " And " & Ge.Cw("anno", "=", AnnoDupl.Value)
    End Sub

    Private Sub NprotDupl_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles NprotDupl.Trovato
        ' The registration value is read from the Articoli row whose id matches the picked ID.
        ArticoloDupl.Value = db.RicTabN("Articoli", "Articolo", New Object() {"id", ID})
    End Sub

    Private Sub ArticoloDupl_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles ArticoloDupl.Trovato

    End Sub

    Private Sub ArticoloX_Trovato(ID As Long, Descr As String, CampoIngresso As String) Handles ArticoloX.Trovato
        ' TipoRiva here is the value stored by the last SettaggiInBaseAlRegistroIva call.
        FunzioniComuni.ArticoloXTrovato(ID, ArticoloX.Value, AnnoX.Value, TipoDocX.Value, RIvaX.Value, TipoRiva, NprotX.Value, NprotEst.Value, LabelDescrArt.zText, db)
    End Sub

#End Region

    Private Sub PNuovo_Click(sender As Object, e As EventArgs) Handles PNuovo.Click
        ' A new document is not started when SegnalaOltre10Documenti returns True. NuovoDoc is set
        ' before SettaDati runs with the current type, registration, protocol and year.
        If SegnalaOltre10Documenti() Then Exit Sub
        NuovoDoc = True
        SettaDati(TipoDocX.Value, ArticoloX.Value, NprotX.Value, AnnoX.Value)
    End Sub


    Private Sub pFaiVedereDuplica_Click(sender As Object, e As EventArgs) Handles pFaiVedereDuplica.Click
        ' Only shows the copy frame; pChiudiDuplica hides it again.
        FrameDupl.Visible = True
    End Sub

    Private Sub pChiudiDuplica_Click(sender As Object, e As EventArgs) Handles pChiudiDuplica.Click
        FrameDupl.Visible = False
    End Sub

End Class
