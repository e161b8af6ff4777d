' Builds a fatture summary XML file from a range of invoice rows and keeps the form's code combos
' in step with their stored values. CreaFileXML reads the declarant from the Inte* fields and
' writes it once as the header subject. It then walks the rows of TaRighe, loads each one through
' DataRowR and SettaDatiRiga, and writes one counterpart block per row with up to four
' DatiRiepilogo groups. The shared McXML instance in xml collects the elements, and only
' afterwards is the text wrapped in the root element and saved. The combo handlers copy the
' leading code of the selected item into the matching field and widen the combo only while it has
' focus.
Imports System.Data.OleDb
Imports System.IO

Imports System.Net.Mail

Imports System.Drawing.Printing

Imports System.Xml
Imports System.Xml.Schema
Imports System.Text

Imports BrariZa
Imports MpuRe2

Imports ComunicazioniAEdll.FunzioniComuni
Imports ComunicazioniAEdll.ComunicazioniAE

Partial Public Class ComunFattureDll
    Inherits UserControl

    ''' <summary>
    ''' Returns True only when the file is written. A write failure reports the error, then shows
    ''' the "not saved" message and returns False. Rows DaRow through AaRow are read inclusively
    ''' from TaRighe, so the caller must pass valid row indexes.
    ''' </summary>
    Private Function CreaFileXML(DaRow As Integer, AaRow As Integer, NomeFileXml As String) As Boolean
        Dim RitornoXml As Boolean = False
        Dim TestoXml As String

        ' A fresh McXML is assigned to the shared field xml on every call, so elements from an
        ' earlier export cannot leak into this file.
        xml = New McXML

        Dim TipoXml As String = ""
        ' OptDTEx is tested last, so it decides the type if both options were ever checked.
        If OptDTRx.Checked Then TipoXml = "DTR"
        If OptDTEx.Checked Then TipoXml = "DTE"

        ' The header is written and closed before the root element opens, so it sits beside that
        ' element in the output rather than inside it.
        xml.Elemento("DatiFatturaHeader", "")
        XmlElementoSenzaLivelli("Fatt", InteProgressivoInvio, False, xml)
        xml.Chiudi("DatiFatturaHeader")

        xml.Elemento(TipoXml, "")
        ' The declarant's role depends on the type. For DTE it is written as CedentePrestatore,
        ' for DTR as CessionarioCommittente. Each row's counterpart later takes the opposite role.
        If TipoXml = "DTE" Then
            xml.Elemento("CedentePrestatore" & TipoXml, "")
        Else
            xml.Elemento("CessionarioCommittente" & TipoXml, "")
        End If

        xml.Elemento("IdentificativiFiscali", "")
        xml.Elemento("IdFiscaleIVA", "")
        XmlElementoSenzaLivelli("Fatt", InteIdPaese, False, xml)
        XmlElementoSenzaLivelli("Fatt", IntePartitaIva, False, xml)
        xml.Chiudi("IdFiscaleIVA")
        XmlElementoSenzaLivelli("Fatt", InteCodiceFiscale, False, xml)
        xml.Chiudi("IdentificativiFiscali")


        ' AltriDatiIdentificativi is written only when one of these seven fields is filled.
        ' NumeroCivico and Provincia are not tested, so either one alone does not produce the
        ' block.
        If InteDenominazione.Value <> "" _
        Or InteNome.Value <> "" _
        Or InteCognome.Value <> "" _
        Or InteIndirizzo.Value <> "" _
        Or InteCap.Value <> "" _
        Or InteComune.Value <> "" _
        Or InteNazione.Value <> "" Then
            xml.Elemento("AltriDatiIdentificativi", "")
            XmlElementoSenzaLivelli("Fatt", InteDenominazione, False, xml)
            XmlElementoSenzaLivelli("Fatt", InteNome, False, xml)
            XmlElementoSenzaLivelli("Fatt", InteCognome, False, xml)
            ' Sede is nested only when an address field is present. Denominazione, Nome or Cognome
            ' alone give AltriDatiIdentificativi without a Sede.
            If InteIndirizzo.Value <> "" _
            Or InteCap.Value <> "" _
            Or InteComune.Value <> "" _
            Or InteNazione.Value <> "" Then
                xml.Elemento("Sede", "")
                XmlElementoSenzaLivelli("Fatt", InteIndirizzo, False, xml)
                XmlElementoSenzaLivelli("Fatt", InteNumeroCivico, False, xml)
                XmlElementoSenzaLivelli("Fatt", InteCap, False, xml)
                XmlElementoSenzaLivelli("Fatt", InteComune, False, xml)
                XmlElementoSenzaLivelli("Fatt", InteProvincia, False, xml)
                XmlElementoSenzaLivelli("Fatt", InteNazione, False, xml)
                xml.Chiudi("Sede")
            End If
            xml.Chiudi("AltriDatiIdentificativi")
        End If

        ' The declarant element is closed here, before the rows. Every counterpart below is
        ' therefore a sibling of it under the root element, not a child.
        If TipoXml = "DTE" Then
            xml.Chiudi("CedentePrestatore" & TipoXml)
        Else
            xml.Chiudi("CessionarioCommittente" & TipoXml)
        End If

        For RwF As Integer = DaRow To AaRow
            ' Label13 shows the current row index, and Refresh repaints it at once, because this
            ' loop runs synchronously on the UI thread.
            Label13.Text = RwF.ToString
            Label13.Refresh()

            ' The check fires only when the index reaches 4 and Licenza does not start with "OK".
            ' Exit For then ends the loop, so the file keeps just the rows from DaRow up to 3.
            If RwF = 4 Then
                If Mid(Licenza.Text, 1, 2) <> "OK" Then
                    MsgBox("Per creare il file xml completo occorre la licenza d'uso. In prova l'esportazione è limitata a 5 fatture.", MsgBoxStyle.Information)
                    Exit For
                End If
            End If

            ' DataRowR and NuovaRiga are set before SettaDatiRiga is called. The field values read
            ' below (IdPaese, Denominazione, the amounts and so on) are taken only after that
            ' call.
            DataRowR = TaRighe.Rows(RwF)
            NuovaRiga = False
            SettaDatiRiga(0, True)
            ' The counterpart element is the mirror of the header role, so it is
            ' CessionarioCommittente for DTE and CedentePrestatore for DTR.
            If TipoXml = "DTE" Then
                xml.Elemento("CessionarioCommittente" & TipoXml, "")
            Else
                xml.Elemento("CedentePrestatore" & TipoXml, "")
            End If


            xml.Elemento("IdentificativiFiscali", "")
            ' The counterpart's IdFiscaleIVA is optional and is written only if the country or the
            ' VAT number is set. The header always writes it. CodiceFiscale is still passed either
            ' way.
            If IdPaese.Value <> "" Or PartitaIva.Value <> "" Then
                xml.Elemento("IdFiscaleIVA", "")
                XmlElementoSenzaLivelli("Fatt", IdPaese, False, xml)
                XmlElementoSenzaLivelli("Fatt", PartitaIva, False, xml)
                xml.Chiudi("IdFiscaleIVA")
            End If
            XmlElementoSenzaLivelli("Fatt", CodiceFiscale, False, xml)
            xml.Chiudi("IdentificativiFiscali")

            If Denominazione.Value <> "" _
            Or Nome.Value <> "" _
            Or Cognome.Value <> "" _
            Or Indirizzo.Value <> "" _
            Or CAP.Value <> "" _
            Or Comune.Value <> "" _
            Or Nazione.Value <> "" Then
                xml.Elemento("AltriDatiIdentificativi", "")
                XmlElementoSenzaLivelli("Fatt", Denominazione, False, xml)
                XmlElementoSenzaLivelli("Fatt", Nome, False, xml)
                XmlElementoSenzaLivelli("Fatt", Cognome, False, xml)
                If Indirizzo.Value <> "" _
                Or CAP.Value <> "" _
                Or Comune.Value <> "" _
                Or Nazione.Value <> "" Then
                    xml.Elemento("Sede", "")
                    XmlElementoSenzaLivelli("Fatt", Indirizzo, False, xml)
                    XmlElementoSenzaLivelli("Fatt", NumeroCivico, False, xml)
                    XmlElementoSenzaLivelli("Fatt", CAP, False, xml)
                    XmlElementoSenzaLivelli("Fatt", Comune, False, xml)
                    XmlElementoSenzaLivelli("Fatt", Provincia, False, xml)
                    XmlElementoSenzaLivelli("Fatt", Nazione, False, xml)
                    xml.Chiudi("Sede")
                End If
                xml.Chiudi("AltriDatiIdentificativi")
            End If


            ' DatiFatturaBody opens inside the counterpart element and is closed before it, so
            ' each invoice body stays nested under its own counterpart.
            xml.Elemento("DatiFatturaBody" & TipoXml, "")
            xml.Elemento("DatiGenerali", "")
            XmlElementoSenzaLivelli("Fatt", TipoDocumento, False, xml)
            XmlElementoSenzaLivelli("Fatt", Data, False, xml)
            XmlElementoSenzaLivelli("Fatt", Numero, False, xml)
            ' DataRegistrazione is written only for DTR; DTE bodies carry just type, date and
            ' number.
            If TipoXml = "DTR" Then
                XmlElementoSenzaLivelli("Fatt", DataRegistrazione, False, xml)
            End If
            xml.Chiudi("DatiGenerali")

            ' The first DatiRiepilogo group is always written, even when its amounts are zero.
            ' Groups 2 to 4 are added only when their taxable amount or their tax is non-zero.
            xml.Elemento("DatiRiepilogo", "")
            XmlElementoSenzaLivelli("Fatt", ImponibileImporto1, False, xml)
            xml.Elemento("DatiIVA", "")
            XmlElementoSenzaLivelli("Fatt", Imposta1, False, xml)
            XmlElementoSenzaLivelli("Fatt", Aliquota1, False, xml)
            xml.Chiudi("DatiIVA")
            XmlElementoSenzaLivelli("Fatt", Natura1, False, xml)

            ' Detraibile is left out entirely when it is zero, unlike Deducibile and
            ' EsigibilitaIVA, which are always passed on.
            If Detraibile1.Value <> 0 Then                                      '' solo da modello 1.2
                XmlElementoSenzaLivelli("Fatt", Detraibile1, False, xml)
            End If
            XmlElementoSenzaLivelli("Fatt", Deducibile1, False, xml)
            XmlElementoSenzaLivelli("Fatt", EsigibilitaIVA1, False, xml)
            xml.Chiudi("DatiRiepilogo")
            ' Group 2 is written if either amount is non-zero. For example, ImponibileImporto2 = 0
            ' with Imposta2 = 22 still writes the group.
            If ImponibileImporto2.Value <> 0 Or Imposta2.Value <> 0 Then
                xml.Elemento("DatiRiepilogo", "")
                XmlElementoSenzaLivelli("Fatt", ImponibileImporto2, False, xml)
                xml.Elemento("DatiIVA", "")
                XmlElementoSenzaLivelli("Fatt", Imposta2, False, xml)
                XmlElementoSenzaLivelli("Fatt", Aliquota2, False, xml)
                xml.Chiudi("DatiIVA")
                XmlElementoSenzaLivelli("Fatt", Natura2, False, xml)

                If Detraibile2.Value <> 0 Then                                  '' solo da modello 1.2
                    XmlElementoSenzaLivelli("Fatt", Detraibile2, False, xml)
                End If

                XmlElementoSenzaLivelli("Fatt", Deducibile2, False, xml)
                XmlElementoSenzaLivelli("Fatt", EsigibilitaIVA2, False, xml)
                xml.Chiudi("DatiRiepilogo")
            End If

            If ImponibileImporto3.Value <> 0 Or Imposta3.Value <> 0 Then
                xml.Elemento("DatiRiepilogo", "")
                XmlElementoSenzaLivelli("Fatt", ImponibileImporto3, False, xml)
                xml.Elemento("DatiIVA", "")
                XmlElementoSenzaLivelli("Fatt", Imposta3, False, xml)
                XmlElementoSenzaLivelli("Fatt", Aliquota3, False, xml)
                xml.Chiudi("DatiIVA")
                XmlElementoSenzaLivelli("Fatt", Natura3, False, xml)

                If Detraibile3.Value <> 0 Then                                  '' solo da modello 1.2
                    XmlElementoSenzaLivelli("Fatt", Detraibile3, False, xml)
                End If

                XmlElementoSenzaLivelli("Fatt", Deducibile3, False, xml)
                XmlElementoSenzaLivelli("Fatt", EsigibilitaIVA3, False, xml)
                xml.Chiudi("DatiRiepilogo")
            End If

            ' Group 4 follows the same rule as groups 2 and 3, so at most four summary groups can
            ' appear per invoice.
            If ImponibileImporto4.Value <> 0 Or Imposta4.Value <> 0 Then
                xml.Elemento("DatiRiepilogo", "")
                XmlElementoSenzaLivelli("Fatt", ImponibileImporto4, False, xml)
                xml.Elemento("DatiIVA", "")
                XmlElementoSenzaLivelli("Fatt", Imposta4, False, xml)
                XmlElementoSenzaLivelli("Fatt", Aliquota4, False, xml)
                xml.Chiudi("DatiIVA")
                XmlElementoSenzaLivelli("Fatt", Natura4, False, xml)

                If Detraibile4.Value <> 0 Then
                    XmlElementoSenzaLivelli("Fatt", Detraibile4, False, xml)
                End If

                XmlElementoSenzaLivelli("Fatt", Deducibile4, False, xml)
                XmlElementoSenzaLivelli("Fatt", EsigibilitaIVA4, False, xml)
                xml.Chiudi("DatiRiepilogo")
            End If

            xml.Chiudi("DatiFatturaBody" & TipoXml)

            If TipoXml = "DTE" Then
                xml.Chiudi("CessionarioCommittente" & TipoXml)
            Else
                xml.Chiudi("CedentePrestatore" & TipoXml)
            End If

        Next RwF
        ' This closes the DTE/DTR element opened before the declarant, wrapping every row written
        ' in the loop.
        xml.Chiudi(TipoXml)


        ' The XML declaration and the namespaced DatiFattura root with its versione attribute are
        ' added as plain text around xml.St. Whatever xml.St holds becomes the root's content.
        TestoXml = "<?xml version=""1.0"" encoding=""UTF-8"" standalone=""yes""?>"
        TestoXml = TestoXml & vbCrLf & "<ns2:DatiFattura xmlns:ns2=""http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2"" versione=""DAT20"">"
        TestoXml = TestoXml & vbCrLf & xml.St & vbCrLf
        TestoXml = TestoXml & "</ns2:DatiFattura>"

        Dim Messaggio As String

        Label13.Text = ""
        Label13.Refresh()

        Try
            ' StreamWriter(path) creates or overwrites the file and writes UTF-8 without a byte
            ' order mark, which matches the encoding named in the declaration.
            Using Sw As StreamWriter = New StreamWriter(NomeFileXml)
                Sw.Write(TestoXml)
            End Using
        Catch ex As Exception

            Messaggio = ex.Message & vbCrLf & "non riesco a scrivere il file " & NomeFileXml

            MsgBox(Messaggio)
            RitornoXml = False
            ' The jump skips building the trial notice and going straight to the outcome message.
            ' Avviso is read only on the success branch.
            GoTo MostraEsito
        End Try

        Dim Avviso As String = ""
        ' The trial notice is appended whenever Licenza does not start with "OK", even when fewer
        ' than five rows were selected.
        If Mid(Licenza.Text, 1, 2) <> "OK" Then
            Avviso = vbCrLf & vbCrLf & "Si tratta di prova, per creare il file reale occorre la licenza d'uso."
        End If

        RitornoXml = True

MostraEsito:
        If RitornoXml Then
            Messaggio = "Il file" _
                            & vbCrLf & Path.GetFileName(NomeFileXml) _
                            & vbCrLf & "E' stato creato ed è pronto per l'invio" _
                            & vbCrLf & vbCrLf & "(normalmente si trova nella cartella Documenti\ComunicazioniAE)" _
                            & vbCrLf & Avviso
            MsgBox(Messaggio, MsgBoxStyle.Information)
        Else
            Messaggio = "Il file xml " & NomeFileXml & " non è stato salvato"
            MsgBox(Messaggio, MsgBoxStyle.Exclamation)
        End If
        CreaFileXML = RitornoXml
    End Function

    ''' <summary>
    ''' Writes one value as a single element, choosing the format from zTipo. The element name is
    ''' zNomeCampoField when that is set, otherwise the control's Name. Unless Obbligatorio is True,
    ''' an "empty" value writes nothing. Empty means "" for strings, False for booleans, Ge.Dt010180
    ''' for dates and 0 for Short and Decimal.
    ''' </summary>
    Private Sub XmlElementoSenzaLivelliOld(ByVal OggettoIdati As iDatiText, ByVal Obbligatorio As Boolean, Xml As McXML)
        Dim NomeCampo As String = OggettoIdati.Name
        If OggettoIdati.zNomeCampoField <> "" Then
            NomeCampo = OggettoIdati.zNomeCampoField
        End If

        Dim TipoCodice As Type = OggettoIdati.zTipo

        If TipoCodice Is GetType(String) Then

            If Obbligatorio _
            Or OggettoIdati.Value <> "" Then
                Xml.Elemento(NomeCampo, "", OggettoIdati.Value)
                Xml.Chiudi(NomeCampo)
            End If


        ElseIf TipoCodice Is GetType(Boolean) Then

            ' A boolean is written as "0" or "1". Since False is skipped unless required, "0" only
            ' appears when Obbligatorio is True.
            If Obbligatorio _
            Or OggettoIdati.Value = True Then
                If OggettoIdati.Value = False Then
                    Xml.Elemento(NomeCampo, "", "0")
                Else
                    Xml.Elemento(NomeCampo, "", "1")
                End If
                Xml.Chiudi(NomeCampo)
            End If

        ElseIf TipoCodice Is GetType(DateTime) Then

            If Obbligatorio _
            Or OggettoIdati.Value <> Ge.Dt010180 Then
                ' Dates are written as yyyy-MM-dd whatever the current culture is.
                Xml.Elemento(NomeCampo, "", Format(OggettoIdati.Value, "yyyy-MM-dd"))
                Xml.Chiudi(NomeCampo)
            End If

        ElseIf TipoCodice Is GetType(Short) Then

            If Obbligatorio _
            Or OggettoIdati.Value <> 0 Then
                Xml.Elemento(NomeCampo, "", OggettoIdati.Value.ToString)
                Xml.Chiudi(NomeCampo)
            End If


        ElseIf TipoCodice Is GetType(Decimal) Then

            If Obbligatorio _
            Or OggettoIdati.Value <> 0 Then
                ' The format has exactly zMaxDecimali decimals. With zMaxDecimali = 2, the value
                ' 1234.5 becomes "1234.50", or "1234,50" under a comma culture. The Replace then
                ' turns that into "1234.50", so the output always uses a dot.
                Dim Dato As String = Format(OggettoIdati.Value, "0." & New String("0"c, OggettoIdati.zMaxDecimali))
                Dato = Dato.Replace(",", ".")
                Xml.Elemento(NomeCampo, "", Dato)
                Xml.Chiudi(NomeCampo)
            End If


        Else
            ' Any other zTipo writes no element and shows a critical message, but the caller's XML
            ' build carries on.
            MsgBox(OggettoIdati.zCaption & " ztipo " & OggettoIdati.zTipo.ToString & " non previsto", MsgBoxStyle.Critical)

        End If

    End Sub


    Private Sub ComboNatura1_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ComboNatura1.SelectedIndexChanged
        ' The first four characters of the selected item are the code. Trim drops padding, so an
        ' item starting "AB  " stores "AB" in Natura1.
        Natura1.Value = Trim(Mid(ComboNatura1.SelectedItem, 1, 4))
    End Sub
    Private Sub ComboNatura2_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ComboNatura2.SelectedIndexChanged
        Natura2.Value = Trim(Mid(ComboNatura2.SelectedItem, 1, 4))
    End Sub
    Private Sub ComboNatura3_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ComboNatura3.SelectedIndexChanged
        Natura3.Value = Trim(Mid(ComboNatura3.SelectedItem, 1, 4))
    End Sub
    Private Sub ComboNatura4_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ComboNatura4.SelectedIndexChanged
        Natura4.Value = Trim(Mid(ComboNatura4.SelectedItem, 1, 4))
    End Sub

    Private Sub ComboNatura1_Enter(sender As Object, e As System.EventArgs) Handles ComboNatura1.Enter
        ' The combo is widened to 150 while focused so item descriptions are readable. On Leave it
        ' shrinks back to 21, which leaves room for the code only.
        ComboNatura1.Width = 150
    End Sub

    Private Sub ComboNatura1_Leave(sender As Object, e As System.EventArgs) Handles ComboNatura1.Leave
        ComboNatura1.Width = 21
    End Sub

    Private Sub ComboNatura2_Enter(sender As Object, e As System.EventArgs) Handles ComboNatura2.Enter
        ComboNatura2.Width = 150
    End Sub

    Private Sub ComboNatura2_Leave(sender As Object, e As System.EventArgs) Handles ComboNatura2.Leave
        ComboNatura2.Width = 21
    End Sub

    Private Sub ComboNatura3_Enter(sender As Object, e As System.EventArgs) Handles ComboNatura3.Enter
        ComboNatura3.Width = 150
    End Sub

    Private Sub ComboNatura3_Leave(sender As Object, e As System.EventArgs) Handles ComboNatura3.Leave
        ComboNatura3.Width = 21
    End Sub

    Private Sub ComboNatura4_Enter(sender As Object, e As System.EventArgs) Handles ComboNatura4.Enter
        ComboNatura4.Width = 150
    End Sub

    Private Sub ComboNatura4_Leave(sender As Object, e As System.EventArgs) Handles ComboNatura4.Leave
        ComboNatura4.Width = 21
    End Sub

    ''' <summary>
    ''' An empty code selects item 0. Otherwise the first item whose four leading characters equal
    ''' Natura exactly is selected. That comparison is not trimmed, so a shorter code matches only
    ''' if it carries the same trailing spaces as the item.
    ''' </summary>
    Private Sub PosizionaComboNatura(ComboNatura As ComboBox, ByVal Natura As String)
        If Natura = "" Then
            ComboNatura.SelectedIndex = 0
        Else
            For Rndx As Integer = 0 To ComboNatura.Items.Count - 1
                If Natura = Mid(ComboNatura.Items(Rndx), 1, 4) Then
                    ComboNatura.SelectedIndex = Rndx
                    Exit Sub
                End If
            Next
            ' These lines run only when no item matched, and they leave the selection unchanged.
            ' They clear whichever of Natura1 to Natura4 holds exactly two spaces, whichever combo
            ' was passed in.
            If Natura1.Value = "  " Then Natura1.Value = ""
            If Natura2.Value = "  " Then Natura2.Value = ""
            If Natura3.Value = "  " Then Natura3.Value = ""
            If Natura4.Value = "  " Then Natura4.Value = ""
        End If
    End Sub


    Private Sub ComboEsigibilitaIVA1_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ComboEsigibilitaIVA1.SelectedIndexChanged
        ' Esigibilità codes are one character long, so only the first character of the selected
        ' item is kept.
        EsigibilitaIVA1.Value = Trim(Mid(ComboEsigibilitaIVA1.SelectedItem, 1, 1))
    End Sub
    Private Sub ComboEsigibilitaIVA2_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ComboEsigibilitaIVA2.SelectedIndexChanged
        EsigibilitaIVA2.Value = Trim(Mid(ComboEsigibilitaIVA2.SelectedItem, 1, 1))
    End Sub
    Private Sub ComboEsigibilitaIVA3_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ComboEsigibilitaIVA3.SelectedIndexChanged
        EsigibilitaIVA3.Value = Trim(Mid(ComboEsigibilitaIVA3.SelectedItem, 1, 1))
    End Sub
    Private Sub ComboEsigibilitaIVA4_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles ComboEsigibilitaIVA4.SelectedIndexChanged
        EsigibilitaIVA4.Value = Trim(Mid(ComboEsigibilitaIVA4.SelectedItem, 1, 1))
    End Sub


    Private Sub ComboEsigibilitaIVA1_Enter(sender As Object, e As System.EventArgs) Handles ComboEsigibilitaIVA1.Enter
        ComboEsigibilitaIVA1.Width = 150
    End Sub

    Private Sub ComboEsigibilitaIVA1_Leave(sender As Object, e As System.EventArgs) Handles ComboEsigibilitaIVA1.Leave
        ComboEsigibilitaIVA1.Width = 21
    End Sub

    Private Sub ComboEsigibilitaIVA2_Enter(sender As Object, e As System.EventArgs) Handles ComboEsigibilitaIVA2.Enter
        ComboEsigibilitaIVA2.Width = 150
    End Sub

    Private Sub ComboEsigibilitaIVA2_Leave(sender As Object, e As System.EventArgs) Handles ComboEsigibilitaIVA2.Leave
        ComboEsigibilitaIVA2.Width = 21
    End Sub

    Private Sub ComboEsigibilitaIVA3_Enter(sender As Object, e As System.EventArgs) Handles ComboEsigibilitaIVA3.Enter
        ComboEsigibilitaIVA3.Width = 150
    End Sub

    Private Sub ComboEsigibilitaIVA3_Leave(sender As Object, e As System.EventArgs) Handles ComboEsigibilitaIVA3.Leave
        ComboEsigibilitaIVA3.Width = 21
    End Sub

    Private Sub ComboEsigibilitaIVA4_Enter(sender As Object, e As System.EventArgs) Handles ComboEsigibilitaIVA4.Enter
        ComboEsigibilitaIVA4.Width = 150
    End Sub

    Private Sub ComboEsigibilitaIVA4_Leave(sender As Object, e As System.EventArgs) Handles ComboEsigibilitaIVA4.Leave
        ComboEsigibilitaIVA4.Width = 21
    End Sub

    ''' <summary>
    ''' This works like PosizionaComboNatura but matches on a single leading character. An empty
    ''' value selects item 0, and a match selects the first item whose first character equals
    ''' EsigibilitaIVA.
    ''' </summary>
    Private Sub PosizionaComboEsigibilitaIVA(ComboEsigibilitaIVA As ComboBox, ByVal EsigibilitaIVA As String)
        If EsigibilitaIVA = "" Then
            ComboEsigibilitaIVA.SelectedIndex = 0
        Else
            For Rndx As Integer = 0 To ComboEsigibilitaIVA.Items.Count - 1
                If EsigibilitaIVA = Mid(ComboEsigibilitaIVA.Items(Rndx), 1, 1) Then
                    ComboEsigibilitaIVA.SelectedIndex = Rndx
                    Exit Sub
                End If
            Next

            ' These run only when nothing matched, and they reset all four EsigibilitaIVA fields
            ' that hold exactly two spaces. A value read from a one-character item can never equal
            ' two spaces, so this only affects values set elsewhere.
            If EsigibilitaIVA1.Value = "  " Then EsigibilitaIVA1.Value = ""
            If EsigibilitaIVA2.Value = "  " Then EsigibilitaIVA2.Value = ""
            If EsigibilitaIVA3.Value = "  " Then EsigibilitaIVA3.Value = ""
            If EsigibilitaIVA4.Value = "  " Then EsigibilitaIVA4.Value = ""
        End If
    End Sub

End Class
