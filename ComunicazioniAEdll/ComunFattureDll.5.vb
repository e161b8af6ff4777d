' Validates a document row and the intermediary section of the form, and rebuilds the row grid.
' ControlliRiga and ControlliInte each return one error string built from the checks TestPivaCf,
' TestDenominazione, TestSedeNuovo and ControllaIdatixConCombo. Every message is appended as a new
' line starting with "- ", so an empty string means every check passed. AggiornaGriglia shows a
' filtered copy of the shared TaRighe through Bs, repositioned on DataRowR. pOrdinaPerPiva_Click
' sorts TaRighe before calling it, and CaricaDatiRiga copies DataRowR into the iDatiX controls of
' PanelRiga.
Imports GeneralCls.GeneralCls
Imports GeneralCls

Partial Public Class ComunFattureDll
    Inherits System.Windows.Forms.UserControl


    ''' <summary>
    ''' Runs every row check and never stops at the first failure, so the user sees all problems at
    ''' once, in the order the checks run. The four Natura, Detraibile/Deducibile, Imposta and
    ''' EsigibilitaIVA groups repeat the same test for slots 1 to 4.
    ''' </summary>
    Private Function ControlliRiga() As String
        Dim Ris As String = ""

        Ris += TestPivaCf(IdPaese.Value, PartitaIva.Value, CodiceFiscale.Value, TipoDocumento.Value)
        Ris += TestDenominazione(Denominazione.Value, Nome.Value, Cognome.Value, TipoDocumento.Value)
        Ris += TestSedeNuovo(IdPaese.Value, Indirizzo.Value, CAP.Value, Comune.Value, NumeroCivico.Value, Provincia.Value, Nazione.Value, IdPaese, Provincia, TipoDocumento.Value)

        Dim s As String = ""
        s = ControllaIdatixConCombo(TipoDocumento, ComboTipoDocumento)
        If s <> "" Then
            Ris += vbCrLf & "- " & s
        End If

        If Me.Numero.Value = "" Then Ris += vbCrLf & "- inserire numero documento"

        If Me.Data.Value = Ge.Dt010180 Then
            Ris += vbCrLf & "- inserire una data valida"
        End If

        ' The registration date is required only when OptDTRx is selected.
        If Me.OptDTRx.Checked = True Then
            If Me.DataRegistrazione.Value = Ge.Dt010180 Then
                Ris += vbCrLf & "- inserire una data registrazione valida"
            End If
        End If

        s = ControllaIdatixConCombo(Natura1, ComboNatura1)
        If s <> "" Then
            Ris += vbCrLf & "- " & s
        End If

        s = ControllaIdatixConCombo(Natura2, ComboNatura2)
        If s <> "" Then
            Ris += vbCrLf & "- " & s
        End If

        s = ControllaIdatixConCombo(Natura3, ComboNatura3)
        If s <> "" Then
            Ris += vbCrLf & "- " & s
        End If

        s = ControllaIdatixConCombo(Natura4, ComboNatura4)
        If s <> "" Then
            Ris += vbCrLf & "- " & s
        End If

        If OptDTEx.Checked Then
        End If
        If OptDTRx.Checked Then
        End If

        ' The "-1" to "-4" prefix tells the user which of the four tax slots has a non-zero
        ' Detraibile together with Deducibile ticked.
        If Detraibile1.Value <> 0 And Deducibile1.Value = True Then
            Ris += vbCrLf & "-1 Detraibile e deducibile non possono essere presenti contemporaneamente"
        End If

        If Detraibile2.Value <> 0 And Deducibile2.Value = True Then
            Ris += vbCrLf & "-2 Detraibile e deducibile non possono essere presenti contemporaneamente"
        End If

        If Detraibile3.Value <> 0 And Deducibile3.Value = True Then
            Ris += vbCrLf & "-3 Detraibile e deducibile non possono essere presenti contemporaneamente"
        End If

        If Detraibile4.Value <> 0 And Deducibile4.Value = True Then
            Ris += vbCrLf & "-4 Detraibile e deducibile non possono essere presenti contemporaneamente"
        End If

        ' A slot with Imposta 0 must not have Deducibile ticked, whatever its Detraibile value.
        If Imposta1.Value = 0 And Deducibile1.Value = True Then
            Ris += vbCrLf & "-1 Se l'imposta è zero il campo Deducibile non deve essere selezionato"
        End If
        If Imposta2.Value = 0 And Deducibile2.Value = True Then
            Ris += vbCrLf & "-2 Se l'imposta è zero il campo Deducibile non deve essere selezionato"
        End If
        If Imposta3.Value = 0 And Deducibile3.Value = True Then
            Ris += vbCrLf & "-3 Se l'imposta è zero il campo Deducibile non deve essere selezionato"
        End If
        If Imposta4.Value = 0 And Deducibile4.Value = True Then
            Ris += vbCrLf & "-4 Se l'imposta è zero il campo Deducibile non deve essere selezionato"
        End If

        s = ControllaIdatixConCombo(EsigibilitaIVA1, ComboEsigibilitaIVA1)
        If s <> "" Then
            Ris += vbCrLf & "- " & s
        End If
        s = ControllaIdatixConCombo(EsigibilitaIVA2, ComboEsigibilitaIVA2)
        If s <> "" Then
            Ris += vbCrLf & "- " & s
        End If
        s = ControllaIdatixConCombo(EsigibilitaIVA3, ComboEsigibilitaIVA3)
        If s <> "" Then
            Ris += vbCrLf & "- " & s
        End If
        s = ControllaIdatixConCombo(EsigibilitaIVA4, ComboEsigibilitaIVA4)
        If s <> "" Then
            Ris += vbCrLf & "- " & s
        End If

        Return Ris
    End Function
    ''' <summary>
    ''' Checks the intermediary fields. Passing "" as TipoDocumento means the TD12 exemptions in the
    ''' shared tests never apply here.
    ''' </summary>
    Private Function ControlliInte() As String
        Dim Ris As String = ""

        If Ge.CheckCodiceFiscale(Me.InteCodiceFiscaleDichiarante.Value, 0, "", False) = False Then
            Ris += vbCrLf & "- Codice fiscale dichiarante errato"
        End If
        Dim s As String = ""
        s = ControllaIdatixConCombo(InteCodiceCarica, ComboCodicecarica)
        If s <> "" Then
            Ris += vbCrLf & "- " & s
        End If

        ' These two checks make the declarant's fiscal code and the office code all-or-nothing:
        ' both filled or both empty.
        If Me.InteCodiceFiscaleDichiarante.Value <> "" And Me.InteCodiceCarica.Value = "" Then
            Ris += vbCrLf & "- Quando è inserito il codice fiscale dichiarante bisogna inserire anche il codice carica"
        End If
        If Me.InteCodiceFiscaleDichiarante.Value = "" And Me.InteCodiceCarica.Value <> "" Then
            Ris += vbCrLf & "- Quando non è inserito il codice fiscale dichiarante non bisogna inserire il codice carica"
        End If

        Ris += TestPivaCf(InteIdPaese.Value, IntePartitaIva.Value, InteCodiceFiscale.Value, "")
        Ris += TestDenominazione(InteDenominazione.Value, InteNome.Value, InteCognome.Value, "")
        Ris += TestSedeNuovo(InteIdPaese.Value, InteIndirizzo.Value, InteCap.Value, InteComune.Value, InteNumeroCivico.Value, InteProvincia.Value, InteNazione.Value, InteIdPaese, InteProvincia, "")
        Return Ris
    End Function
    ''' <summary>
    ''' Checks Partita IVA and fiscal code against the country code. With TD12 it returns "" without
    ''' checking anything.
    ''' </summary>
    Private Function TestPivaCf(ByVal IdPaese As String, ByVal PartitaIva As String, ByVal CodiceFiscale As String, ByVal TipoDocumento As String)
        Dim Ris As String = ""
        If TipoDocumento = "TD12" Then

        Else
            Select Case IdPaese
                ' For Italy both numbers go through Ge.CheckPivaOppureCodFisc. Any exception it
                ' throws becomes an "incompatibile" message instead of escaping to the caller.
                Case "IT"
                    If PartitaIva = "" Then Ris += vbCrLf & "- Essendo valorizzato IdPaese bisogna anche valorizzare la Partita IVA"

                    Try
                        If Ge.CheckPivaOppureCodFisc(PartitaIva, 0, "", False) = False Then
                            Ris += vbCrLf & "- Partita iva " & PartitaIva & " errata"
                        End If
                    Catch ex As Exception
                        Ris += vbCrLf & "- Partita iva " & PartitaIva & " incompatibile"
                    End Try

                    Try
                        If Ge.CheckPivaOppureCodFisc(CodiceFiscale, 0, "", False) = False Then
                            Ris += vbCrLf & "- Codice fiscale " & CodiceFiscale & " errato"
                        End If
                    Catch ex As Exception
                        Ris += vbCrLf & "- Codice fiscale " & CodiceFiscale & " incompatibile"
                    End Try

                ' With no country code the Partita IVA must be empty and the fiscal code must be
                ' present and valid.
                Case "", Nothing
                    If PartitaIva <> "" Then Ris += vbCrLf & "- Non essendo valorizzato IdPaese non bisogna valorizzare la Partita IVA"
                    If CodiceFiscale = "" Then Ris += vbCrLf & "- Non essendo valorizzato IdPaese bisogna valorizzare il codice fiscale "

                    Try
                        If Ge.CheckPivaOppureCodFisc(CodiceFiscale, 0, "", False) = False Then
                            Ris += vbCrLf & "- Codice fiscale " & CodiceFiscale & " errato"
                        End If
                    Catch ex As Exception
                        Ris += vbCrLf & "- Codice fiscale " & CodiceFiscale & " incompatibile"
                    End Try

                ' Any other country: the Partita IVA is required and the fiscal code forbidden.
                ' For example, IdPaese "FR", PartitaIva "" and CodiceFiscale "X" produce both
                ' messages.
                Case Else
                    If PartitaIva = "" Then Ris += vbCrLf & "- Soggetto estero: Essendo valorizzato IdPaese bisogna anche valorizzare la Partita IVA"
                    If CodiceFiscale <> "" Then Ris += vbCrLf & "- Soggetto estero: Essendo valorizzato IdPaese diverso da IT non bisogna valorizzare il codice fiscale"
            End Select
        End If
        Return Ris
    End Function
    ''' <summary>
    ''' Enforces that the company name and the first name/surname pair are alternatives. For TD12
    ''' all three fields must be empty.
    ''' </summary>
    Private Function TestDenominazione(ByVal Denominazione As String, ByVal Nome As String, ByVal Cognome As String, ByVal TipoDocumento As String)
        Dim Ris As String = ""
        If TipoDocumento = "TD12" Then
            Dim s As String = Denominazione & Nome & Cognome
            If s <> "" Then
                Ris += vbCrLf & "- Si tratta di documento riepilogativo TD12: non bisogna valorizzare denominazione o nome e cognome"
            End If
        Else

            ' With CkObbligoDatiSede ticked exactly one form is required. Unticked, only a
            ' half-filled pair is reported, e.g. Nome "A" with Cognome "".
            If CkObbligoDatiSede.Checked = True Then
                If Denominazione <> "" Then
                    If Nome & Cognome <> "" Then Ris += vbCrLf & "- Quando è compilata la denominazione non bisogna compilare Nome e Cognome (che sono alternativi alla denominazione)"
                End If

                If Nome & Cognome <> "" Then
                    If Nome = "" Or Cognome = "" Then Ris += vbCrLf & "- Nome e cognome: bisogna compilare entrambi i campi"
                End If
                If Denominazione & Nome & Cognome = "" Then Ris += vbCrLf & "- Bisogna compilare la denominazione (oppure il nome e cognome)"
            Else
                If Nome & Cognome <> "" Then
                    If Nome = "" Or Cognome = "" Then Ris += vbCrLf & "- Nome e cognome: se si valorizza uno dei due campi, bisogna compilare entrambi i campi"
                End If
            End If

        End If
        Return Ris
    End Function
    ''' <summary>
    ''' The string parameters are the values to test. IdpaeseOgg and IdProvinciaOgg are the controls
    ''' themselves, needed by ControllaIdatixConCombo for its lookup and caption.
    ''' </summary>
    Private Function TestSedeNuovo(ByVal IdPaese As String, ByVal Indirizzo As String, ByVal Cap As String, ByVal Comune As String, ByVal NumeroCivico As String, ByVal Provincia As String, ByVal Nazione As String, _
                                   ByVal IdpaeseOgg As Object, ByVal IdProvinciaOgg As Object, ByVal TipoDocumento As String)
        Dim Ris As String = ""
        If TipoDocumento = "TD12" Then
            Dim s As String = Indirizzo & Cap & Comune & NumeroCivico & Provincia & Nazione
            If s <> "" Then
                Ris += vbCrLf & "- Si tratta di documento riepilogativo TD12: non bisogna valorizzare Indirizzo, Cap, Comune,NumeroCivico, Provincia, Nazione"
            End If
        Else

            ' Outside TD12 the country code is always looked up in ComboIdPaese, even when it is
            ' empty.
            Dim s As String = ControllaIdatixConCombo(IdpaeseOgg, ComboIdPaese)
            If s <> "" Then
                Ris += vbCrLf & "- " & s
            End If
            ' A blank country is treated like Italy for the address rules.
            If IdPaese = "IT" Or IdPaese = "" Then
                If CkObbligoDatiSede.Checked = True Then
                    s = ControllaIdatixConCombo(IdProvinciaOgg, ComboProvincia)
                    If s <> "" Then
                        Ris += vbCrLf & "- " & s
                    End If
                    ' Only the length of the CAP is tested, and only when it is not empty. "0010"
                    ' (4 characters) is rejected; any 5 characters pass.
                    If Cap <> "" And Len(Cap) <> 5 Then Ris += vbCrLf & "- CAP " & Cap & " errato"
                    If Indirizzo = "" Then Ris += vbCrLf & "- Manca Indirizzo"
                    If Comune = "" Then Ris += vbCrLf & "- Manca Comune"
                    If Provincia = "" Then Ris += vbCrLf & "- Manca Provincia"
                    If Nazione = "" Then Ris += vbCrLf & "- Manca Nazione"
                Else
                    ' With CkObbligoDatiSede unticked the address is all-or-nothing. Cap can
                    ' trigger the check but is not itself required, and NumeroCivico is ignored. A
                    ' lone Cap "00100" reports all four missing fields.
                    Dim s1 As String = Indirizzo & Cap & Comune & Provincia & Nazione
                    If s1 <> "" Then
                        If Indirizzo = "" Or Comune = "" Or Provincia = "" Or Nazione = "" Then
                            Ris += vbCrLf & "- Se viene valorizzato uno dei seguenti dati: Indirizzo, comune, provincia e nazione bisogna valorizzare anche gli altri"
                            If Indirizzo = "" Then Ris += vbCrLf & "- Manca Indirizzo"
                            If Comune = "" Then Ris += vbCrLf & "- Manca Comune"
                            If Provincia = "" Then Ris += vbCrLf & "- Manca Provincia"
                            If Nazione = "" Then Ris += vbCrLf & "- Manca Nazione"
                        End If
                    End If
                End If
            Else
                ' Foreign subjects must leave both Cap and Provincia empty.
                If Cap <> "" Then
                    Ris += vbCrLf & "- Il Cap non si deve compilare per i soggetti non italiani"
                End If
                If Provincia <> "" Then
                    Ris += vbCrLf & "- La provincia non si deve compilare per i soggetti non italiani"
                End If
            End If
        End If
        Return Ris
    End Function

    Private Function LeggeNazione_NonUsato() As String
        Dim s As String
        Dim A() As String

        s = System.IO.File.ReadAllText("Nazioni")
        A = s.Split(vbCrLf, 99999, StringSplitOptions.RemoveEmptyEntries)
        Return ""
    End Function

    ''' <summary>
    ''' Accepts the value only if it equals the trimmed text before the first "-" of some combo
    ''' item. For example, item "TD01 - text" yields "TD01". An empty combo therefore rejects every
    ''' value, and the message uses the control's zCaption.
    ''' </summary>
    Private Function ControllaIdatixConCombo(ByVal Idatix As iDatiX, ByVal Combo As ComboBox) As String
        Dim Trovato As Boolean = False
        Dim j As Integer
        For j = 0 To Combo.Items.Count - 1
            ' Items are used late-bound, so each item must be a string for split to work.
            Dim Riga() As String = Combo.Items(j).split("-")
            If (Idatix.Value).ToString = Trim(Riga(0)) Then
                Trovato = True
            End If
        Next

        If Trovato = False Then
            Return Idatix.zCaption & " " & (Idatix.Value).ToString & " " & "non ammesso"
        End If
        Return ""
    End Function

    Public Sub AggiornaGriglia()
        Dim ta As New DataTable
        Dim Dtr_Dte As String
        ' Working on a copy keeps TaRighe intact, with all its columns, for editing and later
        ' refreshes.
        ta = TaRighe.Copy

        'Rimuovo le colonne non utilizzate nella griglia 
        ta.Columns("Riga").AutoIncrement = False
        ' The loop walks TaRighe.Columns rather than ta.Columns because columns are removed from
        ' ta inside it. Riga is always kept so Bs.Find can locate rows later.
        For Each R As DataColumn In TaRighe.Columns
            If R.ColumnName <> "Riga" Then
                If TaRighe.Columns(R.ColumnName).ExtendedProperties.Item("GrigliaSiNo") = False Then
                    ta.Columns.Remove(R.ColumnName)
                Else
                    If R.ColumnName = "Denominazione" Then
                    End If
                End If
            End If
        Next

        ' When OptDTEx is not checked the DTE rows are removed, and when it is checked the DTR
        ' rows are removed. The grid therefore lists only rows of the selected kind. The DteDtr
        ' column must survive the column trimming for this Select to work.
        If OptDTEx.Checked = False Then
            Dtr_Dte = "DTE"
        Else
            Dtr_Dte = "DTR"
        End If

        ' Select returns a fixed array first, so rows can be removed from ta without disturbing
        ' the enumeration.
        Dim dr() As DataRow = ta.Select("DteDtr='" & Dtr_Dte & "'")
        For i As Integer = 0 To dr.Count - 1
            ta.Rows.Remove(dr(i))
        Next

        ' The old column set is cleared and the grid unbound, so it builds its columns again from
        ' the trimmed table (rebound to the same Bs, Mono generates no columns otherwise).
        GrRighe.Columns.Clear()
        GrRighe.DataSource = Nothing

        ' The new copy becomes the binding source before positioning, so Find searches the
        ' filtered rows. If DataRowR's row was filtered out, Find returns -1.
        Me.Bs.DataSource = ta
        If Not (DataRowR Is Nothing) Then
            ' A Riga below zero skips repositioning and leaves Bs at its default position.
            If DataRowR("Riga") >= 0 Then
                Me.Bs.Position = Bs.Find("Riga", DataRowR("Riga"))
            End If
        End If

        ' The grid is rebound only after the position is set, so it opens on the current row.
        Me.GrRighe.DataSource = Me.Bs

        ' After a refresh the row editor is hidden and the new-row button and grid are enabled
        ' again.
        Me.FrameRiga.Visible = False
        Me.pNuovaRiga.Enabled = True
        Me.GrRighe.Enabled = True


    End Sub

    ''' <summary>
    ''' Sorts by PartitaIva, then CodiceFiscale for equal values, e.g. rows with ("", "B") and ("",
    ''' "A") end up as A before B.
    ''' </summary>
    Private Sub pOrdinaPerPiva_Click(sender As Object, e As EventArgs) Handles pOrdinaPerPiva.Click

        Dim Ta As New DataTable
        Dim DV As DataView


        Ta = TaRighe.Copy
        DV = Ta.DefaultView
        DV.Sort = "PartitaIva,CodiceFiscale"

        ' ToTable replaces TaRighe with a sorted table, so the order persists in every later copy
        ' made by AggiornaGriglia.
        TaRighe = DV.ToTable

        AggiornaGriglia()
    End Sub


    ''' <summary>
    ''' Requires DataRowR to be set and to have a column named after each matching control.
    ''' </summary>
    Public Sub CaricaDatiRiga()
        For Each obj As Object In PanelRiga.Controls
            ' The test uses the exact type, so controls of types derived from iDatiX are not
            ' filled.
            If obj.GetType Is GetType(iDatiX) Then
                obj.value = DataRowR.Item(obj.name)
            End If
        Next
        ' NumRigaCorrente records which row number the editor now holds.
        NumRigaCorrente = DataRowR.Item("Riga")
    End Sub


End Class
